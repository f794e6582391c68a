''' <summary>
''' One package size of a material line: package multiple x pallet count = total (TextBox1).
''' </summary>
Public Class UserControl1
    Public Father As EntradaItemObj

    Private Sub Valores_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles multiploEmbalagem.TextChanged, qtdPalhetes.TextChanged
        Dim multiplo As Integer = 0
        Dim palhetes As Integer = 0
        Integer.TryParse(multiploEmbalagem.Text, multiplo)
        Integer.TryParse(qtdPalhetes.Text, palhetes)
        TextBox1.Text = (multiplo * palhetes).ToString
        ' The rows that ItemShow builds have no Father; it sums their totals itself.
        If Not IsNothing(Father) Then Father.SomarTotal()
    End Sub
End Class
