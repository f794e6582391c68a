' Builds a stock movement between an origin and a destination warehouse and prints it. Panel3
' holds one EntradaItemObj per material. Picking an origin pushes it into every item and rebuilds
' the item's rows. Printing goes through PrintDoc: each page gets PrintHeader, then PrintItem for
' as many items as fit. printedItems carries the position from one page to the next.
Imports System.Drawing

Public Class MovForm
    Public mControl As MasterControl
    ' Set by AplicMatClassControl.AddForm_Inventario: its Validar then takes a counted zero as usable.
    Public inventario As Boolean = False

    Private Sub MovForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Data label copies the picker's text here and in DateTimePicker1_ValueChanged, so the
        ' header prints the date shown.
        Data.Text = DateTimePicker1.Text

    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Panel3.Controls.Clear()
    End Sub

    Private Sub Almo_Origem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Almo_Origem.SelectedIndexChanged

        ' Each control is cast to EntradaItemObj, so any other control type placed in Panel3 would
        ' throw InvalidCastException.
        For Each k As EntradaItemObj In Panel3.Controls


            k.AlmoxarifadoOrigem = sender.Text
            ' The item's Panel1 rows are dropped before Resend, so rows made for the previous
            ' origin are not kept beside the new ones.
            k.Panel1.Controls.Clear()
            k.Resend()
        Next
    End Sub


    Sub Organizar(ByVal p As Panel)
        ' esta sub serve pra organizar
        p.AutoScroll = False
        Dim loc As Integer = 0  ' posições alinhadas
        For Each k As Control In p.Controls
            k.Location = New Point(k.Location.X, loc)
            ' Controls stack with a 4-pixel gap: heights 50 and 30 give tops 0 and 54, and loc
            ' ends at 88.
            loc = loc + (k.Height + 4)
        Next
        p.AutoScroll = True
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        Data.Text = sender.Text
    End Sub

    ''' <summary>
    ''' Items of Panel3 drawn on the earlier pages of the document being printed.
    ''' </summary>
    Private printedItems As Integer = 0

    ''' <summary>
    ''' Each page has the header, then the items that fit above the bottom margin; an item taller
    ''' than a page still gets a page of its own.
    ''' </summary>
    Private Sub PrintDoc_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage

        Dim nextY As Double = e.MarginBounds.Top
        nextY = PrintHeader(Me, New Point(0, nextY), e)
        ' firstY marks where items start on this page and tells the loop whether the page has any
        ' item yet.
        Dim firstY As Double = nextY

        For Each k As EntradaItemObj In Panel3.Controls
            ' Items drawn on earlier pages are skipped by their index in Panel3.
            If Panel3.Controls.IndexOf(k) >= printedItems Then
                ' While no item is on the page, nextY equals firstY and the overflow test is
                ' false, so an oversized item is still printed. Because And does not
                ' short-circuit, ItemBottom is called even then.
                If nextY > firstY And EntradaForm.ItemBottom(e.Graphics, Function() PrintItem(k, New Point(0, nextY), e)) > e.MarginBounds.Bottom Then
                    ' printedItems is left at the first unprinted item, and the next PrintPage
                    ' call resumes from there.
                    e.HasMorePages = True
                    Return
                End If
                nextY = PrintItem(k, New Point(0, nextY), e)
                printedItems += 1
            End If
        Next

        e.HasMorePages = False
        ' The counter goes back to zero so the next print or preview run starts again at the first
        ' item.
        printedItems = 0
    End Sub

    ''' <summary>
    ''' Draws a rule, then the title and the date in 10-point type (2 pixels apart), then the origin
    ''' and destination in 8-point type. It returns the y that lies 6 pixels below the last line.
    ''' </summary>
    Function PrintHeader(ByVal item As MovForm, ByVal pos As Point, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Double

        Dim lineFont As Font = New Font("Arial", 10)
        Dim linePen As Pen = New Pen(Color.Black)
        Dim margin As Double = e.MarginBounds.Left
        Dim marginRight As Double = e.MarginBounds.Right

        Dim nextY As Double = 0.0
        Dim str As String
        Dim strFormat As StringFormat

        ' draw header line
        nextY = pos.Y
        e.Graphics.DrawLine(linePen, New Point(margin, nextY), New Point(marginRight, nextY))
        ' offset a little before printing text
        nextY += 2

        ' draw header text
        str = item.tipoEntrada.Text
        strFormat = New StringFormat()
        e.Graphics.DrawString(str, lineFont, System.Drawing.Brushes.Black, margin, nextY, strFormat)
        nextY += lineFont.GetHeight(e.Graphics) + 2

        str = "Data: " & item.Data.Text
        strFormat = New StringFormat()
        e.Graphics.DrawString(str, lineFont, System.Drawing.Brushes.Black, margin, nextY, strFormat)
        nextY += lineFont.GetHeight(e.Graphics)

        lineFont = New Font("Arial", 8)

        str = "Almoxaridado de Origem: " & item.Almo_Origem.Text
        strFormat = New StringFormat()
        e.Graphics.DrawString(str, lineFont, System.Drawing.Brushes.Black, margin, nextY, strFormat)
        nextY += lineFont.GetHeight(e.Graphics)

        str = "Almoxaridado de Destino: " & item.Almo_Destino.Text
        strFormat = New StringFormat()
        e.Graphics.DrawString(str, lineFont, System.Drawing.Brushes.Black, margin, nextY, strFormat)
        nextY += lineFont.GetHeight(e.Graphics)

        nextY += 6
        Return nextY
    End Function

    ''' <summary>
    ''' Draws the code and description in 10-point type, then one 8-point row per UserControl1 in
    ''' Panel1, then a closing rule. It returns that rule's y, so the next item's top rule is drawn
    ''' over it.
    ''' </summary>
    Function PrintItem(ByVal item As EntradaItemObj, ByVal pos As Point, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Double

        Dim lineFont As Font = New Font("Arial", 10)
        Dim linePen As Pen = New Pen(Color.Black)
        Dim margin As Double = e.MarginBounds.Left
        Dim marginRight As Double = e.MarginBounds.Right

        Dim nextY As Double = 0.0
        Dim str As String
        Dim strFormat As StringFormat

        ' draw header line
        nextY = pos.Y
        e.Graphics.DrawLine(linePen, New Point(margin, nextY), New Point(marginRight, nextY))
        ' offset a little before printing text
        nextY += 2

        ' draw header text
        str = item.CodText.Text & " - " & item.MatDescription.Text
        strFormat = New StringFormat()
        e.Graphics.DrawString(str, lineFont, System.Drawing.Brushes.Black, margin, nextY, strFormat)
        nextY += lineFont.GetHeight(e.Graphics)

        lineFont = New Font("Arial", 8)

        For Each k As UserControl1 In item.Panel1.Controls
            ' Each row sits 4 pixels below the previous one. From y=100, two rows end at
            ' 100+2+h10+2×(4+h8), plus 2 for the closing rule.
            nextY += 4
            str = "Múltipo de Embalagem: " & k.multiploEmbalagem.Text
            e.Graphics.DrawString(str, lineFont, System.Drawing.Brushes.Black, margin, nextY, New StringFormat())

            str = "Qtd. de Palhetes: " & k.qtdPalhetes.Text
            ' The fields share one row and sit at fixed offsets of 0, 200, 400 and 480 from the
            ' left margin, so long texts can overlap.
            e.Graphics.DrawString(str, lineFont, System.Drawing.Brushes.Black, margin + 200, nextY, New StringFormat())

            str = "Total: " & k.TextBox1.Text
            e.Graphics.DrawString(str, lineFont, System.Drawing.Brushes.Black, margin + 400, nextY, New StringFormat())

            str = k.Unidade.Text
            e.Graphics.DrawString(str, lineFont, System.Drawing.Brushes.Black, margin + 480, nextY, New StringFormat())

            nextY += lineFont.GetHeight(e.Graphics)
        Next


        ' draw line
        nextY += 2

        e.Graphics.DrawLine(linePen, New Point(margin, nextY), New Point(marginRight, nextY))
        Return nextY
    End Function


    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The preview dialog runs PrintDoc's page events, so the preview is paginated like a
        ' print.
        PrintPreviewDialog1.Document = PrintDoc
        PrintPreviewDialog1.ShowDialog()
    End Sub
End Class
