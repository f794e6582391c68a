Public Class GFormClass
    Private sHeader As String()
    Private HeadReference As Control
    'Virtual para ser implementada
    Public Overridable Function Validar(p As Panel) As Boolean
        MsgBox("Nenhuma validadção foi aplicada!")
        Return True
    End Function
    'Virtual para ser implementada
    Public Overridable Sub Save(p As Panel)
        MsgBox("Indisponível!")
        Return
    End Sub
    'Virtual para ser implementada
    Public Overridable Sub AddControls(p As Panel)
        MsgBox("Indisponível!")
        Return
    End Sub
    'Virtual para ser implementada
    Public Overridable Sub AddItem(p As Panel)
        MsgBox("Indisponível!")
        Return
    End Sub
    'Virtual para ser implementada
    Public Overridable Sub Importar(p As Panel)
        MsgBox("Indisponível!")
        Return
    End Sub
    'Virtual para ser implementada
    Public Overridable Sub Exportar(p As Panel)
        MsgBox("Indisponível!")
        Return
    End Sub
    'Eventos do formulário | Para adicionar um controle a sua classe no formulário
    'bastar chamar o devido método e passar como parametro o formulário da sua escolha
    'Evento base para importar
    Sub GFormImportar(sender As Object, e As EventArgs)
        Dim f As GForm = sender.Owner.FindForm()
        Importar(f.Panel1)
    End Sub
    'Evento base para exportar
    Sub GFormExportar(sender As Object, e As EventArgs)
        Dim f As GForm = sender.Owner.FindForm()
        Exportar(f.Panel1)
    End Sub
    'Evento base para salvar
    Sub GFormSave(sender As Object, e As EventArgs)
        Dim f As GForm = sender.Owner.FindForm()
        If Validar(f.Panel1) Then
            Save(f.Panel1)
        End If
    End Sub
    'Evento base reload
    Sub GFormAddControls(sender As Object, e As EventArgs)
        Dim f As GForm = sender.Owner.FindForm()
        AddControls(f.Panel1)
    End Sub
    'Evento add
    Sub GFormAdd(sender As Object, e As EventArgs)
        Dim f As GForm = sender.Owner.FindForm()
        AddItem(f.Panel1)
        ' Moves to the last page so the newly added item is visible.
        f.updateLastPage()
    End Sub
    'Alguns eventos forms minimos
    Sub GFormSetFocus(description As String, c As Control)
        Dim f As GForm = c.FindForm()
        f.PesquisaText.Text = description
    End Sub
    Sub GFormResetFocus(c As Control)
        Dim f As GForm = c.FindForm()
        f.PesquisaText.Text = ""
    End Sub
    'Forms class
    Public Overridable Sub AddGForm(f As Form, _name As String)
        Dim f1 As GForm = New GForm()
        f1.MdiParent = f
        f1.Text = _name
        AddHandler f1.btAdd.Click, AddressOf GFormAdd
        AddHandler f1.btReload.Click, AddressOf GFormAddControls
        AddHandler f1.btSave.Click, AddressOf GFormSave
        AddHandler f1.btImportar.Click, AddressOf GFormImportar
        AddHandler f1.btExportar.Click, AddressOf GFormExportar
        f1.Header.AutoSize = True
        Header(f1.Header)
        f1.Size = New Size(f1.Header.Width + 50, f1.Height)
        AddControls(f1.Panel1)
        f1.Show()
    End Sub
    'Header class
    Public Sub SetHead(s As String(), c As Control)
        sHeader = s
        HeadReference = c
    End Sub
    ''' <summary>
    ''' Texts are assigned in reverse: the first child control gets the last text. With 7 texts and
    ''' 5 children, texts 7 down to 3 are used. The header is refused only when there are fewer
    ''' texts than children.
    ''' </summary>
    Public Overridable Sub Header(p As Panel)
        p.Controls.Clear()
        Dim c = sHeader.Length - 1
        If c < HeadReference.Controls.Count - 1 Then
            MsgBox("O cabeçalho apresentou alguns erros.")
            Return
        End If
        For Each i As Control In HeadReference.Controls

            Dim ss As Label = New Label()
            ss.Text = sHeader(c)
            ss.BorderStyle = BorderStyle.FixedSingle
            ss.TextAlign = ContentAlignment.MiddleCenter
            ss.Location = New Point(i.Location.X, ss.Location.Y)
            ss.Size = New Size(i.Width, ss.Height)
            p.Controls.Add(ss)
            c -= 1
        Next
    End Sub
    ''' <summary>
    ''' Stacks the controls vertically in collection order with a 4-pixel gap and keeps each X.
    ''' Heights 30 and 40 give Y positions 0 and 34. AutoScroll is switched back on afterwards so
    ''' the scroll range follows the new total height.
    ''' </summary>
    Public Sub Organizar(p As Panel)
        p.AutoScroll = False
        Dim c = 0
        For Each myc As Control In p.Controls
            myc.Location = New Point(myc.Location.X, c)
            c += myc.Height + 4
        Next
        p.AutoScroll = True
    End Sub


End Class
