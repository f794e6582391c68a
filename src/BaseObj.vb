Public Class BaseObj

    Private Sub BaseObj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Item.Enabled = False
        Item.TextAlign = HorizontalAlignment.Center
        Me.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
    End Sub

    ''' <summary>
    ''' The description starts enabled, so ticking the box locks it and unticking unlocks it.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Description.Enabled = Not Description.Enabled
    End Sub
End Class
