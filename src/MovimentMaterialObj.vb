''' <summary>
''' Row for a movement or an application, centring its ID text and bordering itself when loaded.
''' </summary>
Public Class MovimentMaterialObj

    Private Sub MovimentMaterialObj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Item.TextAlign = HorizontalAlignment.Center
        Me.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
    End Sub
End Class
