''' <summary>
''' About box whose label shows the application title and, on a new line, its version.
''' </summary>
Public Class Sobre

    Private Sub Sobre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = My.Application.Info.Title & vbNewLine & "Versão " & My.Application.Info.Version.ToString
    End Sub
End Class
