''' <summary>
''' Receipt list row that centres its ID text and draws a single border when loaded.
''' </summary>
Public Class EntradaMaterialObj

    Private Sub EntradaMaterialObj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Item.TextAlign = HorizontalAlignment.Center
        Me.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
    End Sub
End Class
