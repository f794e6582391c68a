''' <summary>
''' A bordered material form whose Item field is centered and locked on load. Ticking CheckBox1
''' flips the enabled state of six fields, so they match each other only if they start in the same
''' state.
''' </summary>
Public Class MaterialObj

    Private Sub MaterialObj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Item.Enabled = False
        Item.TextAlign = HorizontalAlignment.Center
        Me.BorderStyle = Windows.Forms.BorderStyle.FixedSingle

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        Description.Enabled = Not Description.Enabled
        Codigo.Enabled = Not Codigo.Enabled
        FCodigo.Enabled = Not FCodigo.Enabled
        Fornecedor.Enabled = Not Fornecedor.Enabled
        Peso.Enabled = Not Peso.Enabled
        Und.Enabled = Not Und.Enabled

    End Sub
End Class
