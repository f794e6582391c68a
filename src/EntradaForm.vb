''' <summary>
''' A form for one entry: it holds a type, a date copied from a date picker, a destination warehouse
''' field, and a panel (Panel3) of item controls that it can stack vertically. Printing goes through
''' a preview dialog. On each page it draws the header, then draws the items that are still
''' unprinted until one would run past the bottom margin. The printedItems count carries progress
''' from one PrintPage call to the next and resets once the last item is drawn. Each item's height
''' is measured first by running its print code under an empty clip.
''' </summary>
Public Class EntradaForm

    Public mControl As MasterControl '//Pai
    
    Private Sub EntradaForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The label shows the picker's starting value, so a date appears even if the picker is
        ' never changed.
        Data.Text = DateTimePicker1.Text
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps each child's X and stacks the children top-down with a 4-pixel gap, e.g. heights 30
    ''' and 50 give Y 0 and 34.
    ''' </summary>
    Public Sub Organizar(ByVal p As Panel)
        p.AutoScroll = False
        Dim Espaco As Integer = 0

        For Each p2 As Control In p.Controls
            p2.Location = New Point(p2.Location.X, Espaco)
            Espaco += p2.Height + 4
        Next

        p.AutoScroll = True
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAdd.Click

      
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' This does not reset printedItems, so it is only consistent between print jobs.
        Panel3.Controls.Clear()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ' The sender here is always DateTimePicker1, and its Text is read late-bound.
        Data.Text = sender.Text
    End Sub


    ''' <summary>
    ''' Draws a top rule, then the type and date in 10-point font, then the warehouse in 8-point
    ''' font. It returns the Y six pixels below the last line, where the first item starts.
    ''' </summary>
    Public Function PrintHeader(ByVal item As EntradaForm, ByVal pos As Point, ByVal e As Printing.PrintPageEventArgs) As Double

        Dim lineFont As New Font("Arial", 10)
        Dim linePen As New Pen(Color.Black)

        Dim startX As Double = e.MarginBounds.Left
        Dim endX As Double = e.MarginBounds.Right
        Dim startY As Double = 0
        startY = pos.Y
        ' The Double coordinates are converted implicitly to Integer when the Points are built.
        e.Graphics.DrawLine(linePen, New Point(startX, startY), New Point(endX, startY))
        startY += 2

        Dim texto As String = item.tipoEntrada.Text
        e.Graphics.DrawString(texto, lineFont, Brushes.Black, startX, startY, New StringFormat)


        startY += lineFont.GetHeight(e.Graphics) + 2
        texto = "Data: " & item.Data.Text
        e.Graphics.DrawString(texto, lineFont, Brushes.Black, startX, startY, New StringFormat)


        startY += lineFont.GetHeight(e.Graphics)

        lineFont = New Font("Arial", 8)

        texto = "Almoxaridado de Destino: " & item.ALMO.Text
        e.Graphics.DrawString(texto, lineFont, Brushes.Black, startX, startY, New StringFormat)
        startY += lineFont.GetHeight(e.Graphics)

        startY += 6

        Return startY

    End Function


    ''' <summary>
    ''' Returns the Y of its closing rule, so the next item's opening rule is drawn over it.
    ''' </summary>
    Public Function PrintItem(ByVal item As EntradaItemObj, ByVal pos As Point, ByVal e As Printing.PrintPageEventArgs) As Double
        Dim lineFont As New Font("Arial", 10)
        Dim linePen As New Pen(Color.Black)


        Dim startX As Double = e.MarginBounds.Left
        Dim endX As Double = e.MarginBounds.Right
        Dim startY As Double = 0
        startY = pos.Y
        e.Graphics.DrawLine(linePen, New Point(startX, startY), New Point(endX, startY))
        startY += 2


        Dim texto As String = item.CodText.Text & " - " & item.MatDescription.Text
        e.Graphics.DrawString(texto, lineFont, Brushes.Black, startX, startY, New StringFormat)

        startY += lineFont.GetHeight(e.Graphics)

        '//Info
        lineFont = New Font("Arial", 8)
        ' Each child of the item's Panel1 must be a UserControl1, or the loop's conversion fails.
        ' Each child becomes one 8-point row with columns at 0, 200, 400 and 480 pixels from the
        ' left margin.
        For Each v As UserControl1 In item.Panel1.Controls
            startY += 4
           
            texto = "Múltipo de Embalagem: " & v.multiploEmbalagem.Text
            e.Graphics.DrawString(texto, lineFont, Brushes.Black, startX, startY, New StringFormat)

            texto = "Qtd. de Palhetes: " & v.qtdPalhetes.Text
            e.Graphics.DrawString(texto, lineFont, Brushes.Black, startX + 200, startY, New StringFormat)

            texto = "Total: " & v.TextBox1.Text
            e.Graphics.DrawString(texto, lineFont, Brushes.Black, startX + 400, startY, New StringFormat)

            texto = v.Unidade.Text
            e.Graphics.DrawString(texto, lineFont, Brushes.Black, startX + 480, startY, New StringFormat)
            
            startY += lineFont.GetHeight(e.Graphics)

        Next
        startY += 2
        e.Graphics.DrawLine(linePen, New Point(startX, startY), New Point(endX, startY))
        Return startY
    End Function


    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Showing the preview makes PrintDoc raise PrintPage once per page until HasMorePages is
        ' False.
        PrintPreviewDialog1.Document = PrintDoc
        PrintPreviewDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Items of Panel3 drawn on the earlier pages of the document being printed.
    ''' </summary>
    Private printedItems As Integer = 0

    Private Sub PrintDoc_PrintPage_1(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage
        Dim PointY As Double = e.MarginBounds.Top
        PointY = Me.PrintHeader(Me, New Point(0, PointY), e)
        Dim firstY As Double = PointY

        ' Every control in Panel3 must be an EntradaItemObj for the call to convert it. An item
        ' that would pass the bottom margin starts the next page, unless it is the first one here.
        For Each item As Control In Panel3.Controls
            ' Items drawn on earlier pages are skipped by their index.
            If Panel3.Controls.IndexOf(item) >= printedItems Then
                ' Because the first item on a page is never deferred, an item taller than a page
                ' is still printed and overflows the margin instead of repeating pages without
                ' end.
                If PointY > firstY And ItemBottom(e.Graphics, Function() Me.PrintItem(item, New Point(0, PointY), e)) > e.MarginBounds.Bottom Then
                    e.HasMorePages = True
                    Return
                End If
                PointY = Me.PrintItem(item, New Point(0, PointY), e)
                printedItems += 1
            End If
        Next

        e.HasMorePages = False
        ' The reset lets a later preview or print start again from the first item.
        printedItems = 0

    End Sub

    ''' <summary>
    ''' The Y that an item's print function returns, found by running it with everything clipped
    ''' away. MovForm pages its items with it too.
    ''' </summary>
    Public Shared Function ItemBottom(ByVal g As Graphics, ByVal print As Func(Of Double)) As Double
        ' Saving and restoring the state puts the caller's clip back after the dry run.
        Dim state As Drawing2D.GraphicsState = g.Save()
        ' With an empty clip nothing the print function draws shows up, but its returned Y is
        ' still computed.
        g.SetClip(Rectangle.Empty)
        ItemBottom = print()
        g.Restore(state)
    End Function
End Class
