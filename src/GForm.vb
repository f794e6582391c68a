''' <summary>
''' The register and report window: a toolbar, a header over the columns and a scrolling panel of rows.
''' </summary>
Public Class GForm

    ''' <summary>
    ''' When the search text equals a value shown in a row, that row is scrolled into view.
    ''' </summary>
    Private Sub PesquisaText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PesquisaText.TextChanged
        If PesquisaText.Text = "" Then Return
        For Each row As Control In Panel1.Controls
            For Each c As Control In row.Controls
                If c.Text = PesquisaText.Text Then
                    Panel1.ScrollControlIntoView(row)
                    Return
                End If
            Next
        Next
    End Sub

    Public Sub updateLastPage()
        If Panel1.Controls.Count > 0 Then
            Panel1.ScrollControlIntoView(Panel1.Controls(Panel1.Controls.Count - 1))
        End If
    End Sub
End Class
