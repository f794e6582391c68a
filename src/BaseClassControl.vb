''' <summary>
''' Keeps a list of BaseClass items, each an integer ID plus a non-empty, unique description, and
''' edits it through a Panel of BaseObj rows. AddControls fills the panel from the list. After the
''' user edits, Validar checks the rows and Save applies them, adding, renaming or removing items
''' and then rebuilding the panel. Write and Read store the list as a count followed by the items.
''' Exportar and Importar move panel rows to and from a semicolon-separated text file, and
''' AddComboBox fills selectors with the descriptions.
''' </summary>
Public Class BaseClassControl
    Inherits GenericClassControl(Of BaseClass)

    Public Sub New(Name As String, controle As MasterControl)
        MyBase.New(Name, controle)

        SetHead({"Código", "Nome", "(S\N)"}, New BaseObj)
    End Sub

    Public Overrides Function Write(writer As IO.BinaryWriter) As Boolean
        ' The count goes first so Read can create that many items before the reader is handed on
        ' through IOFunction; Write and Read must keep this order.
        writer.Write(Me.Length)
        IOFunction(Function(c As BaseClass) c.Write(writer))
        Return True
    End Function

    Public Overrides Function Read(reader As IO.BinaryReader) As Boolean
        Clear()
        ' Expects the Int32 count written by Write; a count of zero or less creates no items,
        ' since the loop runs from 0 to b - 1.
        Dim b As Integer = reader.ReadInt32
        For i As Integer = 0 To b - 1
            ' Placeholders created with ID 0, one per stored record, so the following IOFunction
            ' call has an item for each record in the stream.
            Add(New BaseClass(0))
        Next
        IOFunction(Function(c As BaseClass) c.Read(reader))
        Return True
    End Function

    Public Function Exist(description As String) As Boolean        'Checa se existe um item com o mesmo nome
        Return MyBase.Exist(Function(item As BaseClass) item.Description = description)
    End Function

    Public Function Exist(id As Integer) As Boolean
        Return MyBase.Exist(Function(item As BaseClass) item.ID = id)
    End Function

    Public Function getElement(id As Integer) As BaseClass
        Return MyBase.getElement(Function(item As BaseClass) item.ID = id)
    End Function

    Public Function getElement(description As String) As BaseClass
        ' An unknown description triggers a prompt; if the user accepts, the item is added with a
        ' new ID before the lookup below runs, so a caller can receive a freshly created item.
        If Not (Exist(description)) Then
            QuestAndAdd(description)
        End If
        Return MyBase.getElement(Function(item As BaseClass) item.Description = description)
    End Function

    Private Function getNewID() As Integer        'Pega o maior ID e retorna +1
        Dim a As Integer = 0
        For Each v As BaseClass In Me.Lista
            ' Example: IDs 3, 7 and 5 leave a at 7, so the new ID is 8; an empty list gives 1. If
            ' the item holding the highest ID was removed, that ID is handed out again.
            If a <= v.ID Then a = v.ID
        Next
        Return a + 1
    End Function

    Public Function QuestAndAdd(description As String) As Boolean
        ' Returns True whenever the user clicks OK, even if Add then refuses the description as
        ' empty or duplicate.
        If MsgBox(Name & " : " & description & " não está cadastrado!" & vbCrLf & "Deseja adicionar e editar depois?", MsgBoxStyle.OkCancel, "Aviso") = MsgBoxResult.Ok Then
            Me.Add(description)
            Return True
        End If
        Return False
    End Function

    Public Overloads Sub Add(description As String)
        ' Descriptions must be non-empty and not already present; a rejection is reported only by
        ' a message box.
        If description <> "" Then
            If Not Exist(description) Then
                MyBase.Add(New BaseClass(getNewID, description))
            Else
                MsgBox("Já existe um item com essa descrição: [" & description & "]" & vbCrLf & "O item não será adicionado!")
            End If
        Else
            MsgBox("A descrição do item não pode ser nula: [" & description & "]" & vbCrLf & "O item não será adicionado!")
        End If
    End Sub

    Public Overrides Function Remove(id As Integer) As Boolean
        ' Returns right after removing, so the For Each never continues over the list it has just
        ' changed, which would throw.
        For Each b As BaseClass In Me.Lista
            If b.ID = id Then
                Lista.Remove(b)
                Return True
            End If
        Next
        Return False
    End Function

    Public Overrides Sub AddControls(p As Panel)
        p.Controls.Clear()
        IOFunction(Function(c As BaseClass) c.AddControl(p))
        Organizar(p)
    End Sub

    Public Overrides Sub AddItem(p As Panel)
        p.Controls.Add(New BaseObj)
        Organizar(p)
    End Sub

    Public Overrides Function Validar(p As Panel) As Boolean
        ' Compares every checked row against every row in the panel; a different Item text with
        ' the same description is a conflict. Example: rows 1 "Aço" (checked) and 2 "Aço" fail,
        ' while a row compared with itself passes because its Item text matches.
        For Each b As BaseObj In p.Controls
            For Each c As BaseObj In p.Controls
                If b.CheckBox1.Checked Then
                    If b.Description.Text = "" Then MsgBox("A  descrição do item " & b.Item.Text & " não pode ser nulo!") : Return False
                    If b.Item.Text <> c.Item.Text And b.Description.Text = c.Description.Text Then
                        MsgBox("O item " & b.Item.Text & " não pode ser alterado para " & b.Description.Text & " pois já existe um item com essa descrição!")
                        Return False
                    End If
                End If
            Next
        Next
        Return True
    End Function

    Public Overrides Sub Save(p As Panel)
        ' Each row acts by its check box and Item text: checked with an ID renames that item,
        ' checked without an ID adds a new item, and unchecked with an ID removes it if
        ' ValidRemove allows. Checked rows with an empty description are skipped.
        For Each b As BaseObj In p.Controls
            If b.CheckBox1.Checked Then
                If b.Description.Text <> "" Then
                    If b.Item.Text <> "" Then
                        Dim g As Integer = 0
                        Try
                            ' After the message, non-numeric text falls back to 0, so the row then
                            ' acts only if an item with ID 0 exists.
                            g = Convert.ToInt32(b.Item.Text)
                        Catch ex As Exception
                            MsgBox("O valor do item [" & b.Item.Text & "] não é um valor numérico")
                            g = 0
                        End Try
                        If Exist(g) Then
                            getElement(g).Description = b.Description.Text
                        Else
                            MsgBox("Item " & b.Item.Text & "não existe!")
                        End If
                    Else
                        Me.Add(b.Description.Text)
                    End If
                End If
            Else
                If b.Item.Text <> "" Then
                    Dim g As Integer = 0
                    Try
                        g = Convert.ToInt32(b.Item.Text)
                    Catch ex As Exception
                        MsgBox("O valor do item [" & b.Item.Text & "] não é um valor numérico")
                        g = 0
                    End Try
                    If Exist(g) Then
                        If Me.ValidRemove(g) Then
                            Me.Remove(g)
                        End If
                    End If
                End If
            End If
        Next
        ' Rebuilds the panel from the list so the rows show newly assigned IDs and drop removed
        ' items.
        AddControls(p)
    End Sub

    Public Sub AddComboBox(cbox As ComboBox)
        cbox.Items.Clear()
        For Each itens As BaseClass In Lista
            cbox.Items.Add(itens.Description)
        Next
    End Sub
    Public Sub AddComboBox(cbox As ToolStripComboBox)
        cbox.Items.Clear()
        For Each itens As BaseClass In Lista
            cbox.Items.Add(itens.Description)
        Next
    End Sub

    ''' <summary>
    ''' Writes the panel rows, not the stored list, so edits not yet saved are exported too.
    ''' </summary>
    Public Overrides Sub Exportar(p As Panel)
        Dim fs1 As New SaveFileDialog
        fs1.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        If fs1.ShowDialog(Main) = Windows.Forms.DialogResult.OK Then
            Dim filename As String = fs1.FileName

            ' Opened with append set to False, so an existing file is replaced. Each line has the
            ' form "ID;Description;".
            Dim h As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(filename, False)
            For Each bo As BaseObj In p.Controls
                h.WriteLine(bo.Item.Text & ";" & bo.Description.Text & ";")
            Next
            h.Close()
            MsgBox("Exportado!")
        End If
    End Sub

    Public Overrides Sub Importar(p As Panel)
        Dim ops1 As New OpenFileDialog
        ops1.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        If ops1.ShowDialog(Main) = Windows.Forms.DialogResult.OK Then
            Dim filename As String = ops1.FileName
            ' The file is read as UTF-8, as Exportar writes it.
            Dim a As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(filename, System.Text.Encoding.UTF8)
            Dim t As String
            ' The last ReadLine returns Nothing, so Split throws; the empty Catch absorbs that and
            ' Loop Until then ends the loop. Lines with fewer than two fields are ignored.
            Do
                t = a.ReadLine
                Try
                    Dim strCollection() As String
                    strCollection = t.Split(";")
                    If strCollection.Length > 1 Then
                        Dim g As New BaseObj
                        ' Only the second field, the description, is used; the ID field is not
                        ' copied. The row is checked so that a later Save processes it.
                        g.Description.Text = strCollection(1)
                        g.CheckBox1.Checked = True
                        p.Controls.Add(g)
                    End If
                Catch ex As Exception

                End Try
            Loop Until t Is Nothing
            a.Close()
            Organizar(p)
            MsgBox("Importado!")
        End If
    End Sub
End Class
