''' <summary>
''' Keeps the list of material application records and drives the windows that create them. AddForm
''' and AddForm_Inventario open a MovForm. Its add button appends item rows to Panel3, and its save
''' button runs FormSave or FormSave_Inventario. Each save first calls Validar, then creates one
''' record through Add. For each usable packaging row it then calls aplicMat once per pallet,
''' linking every returned item ID to the record and the record ID back to the item. Write and Read
''' persist the list as a count followed by each record, so their order must match.
''' </summary>
Public Class AplicMatClassControl
    Inherits GenericClassControl(Of AplicClass)

    Public Sub New(ByVal Name As String, ByVal controle As MasterControl)
        MyBase.New(Name, controle)
        SetHead(New String() {"Item", "Tipo", "Descrição", "(S\N)", "Data", "", _
                              "Almoxaridado de Destino", "Almoxaridado de Origem"}, New MovimentMaterialObj)
    End Sub

    Public Overloads Function getElement(ByVal id As Integer) As AplicClass
        ' Finds the record with a matching ID by passing a predicate to the base getElement; the
        ' save handlers rely on it to reach the record they have just created.
        Return getElement(Function(item) item.ID = id)

    End Function

    ''' <summary>
    ''' Returns one more than the highest ID in the list, so a new ID never collides even when the
    ''' list has gaps: IDs 3, 7 and 5 give 8, and an empty list gives 1.
    ''' </summary>
    Private Function getNewID() As Integer
        Dim id As Integer = 0
        For Each item As AplicClass In Lista
            If id <= item.ID Then
                id = item.ID
            End If
        Next

        Return id + 1
    End Function

    ''' <summary>
    ''' Creates a record with a fresh ID, fills it from the form header and appends it. The returned
    ''' ID is what the save handlers use to fetch the record and attach items to it.
    ''' </summary>
    Public Overloads Function Add(ByVal tipo As String, ByVal data As String, ByVal almoxarifadoOrigem As String, ByVal equipamentoDestino As String) As Integer
        Dim newID As Integer = 0
        newID = getNewID()
        Dim it As New AplicClass(newID, mControl)
        it.AlmoxarifadoOrigem = almoxarifadoOrigem
        it.EquipamentoDestino = equipamentoDestino
        it.Data = data
        ' The application type chosen on the form is stored as the record's description.
        it.Description = tipo
        Add(it)
        Return newID
    End Function

#Region "File Manipulation"

    ''' <summary>
    ''' Grava no arquivo as informações do controle
    ''' </summary>
    Public Overrides Function Write(ByVal writer As System.IO.BinaryWriter) As Boolean
        ' The count goes first so Read knows how many empty records to create before each one
        ' reads its own fields.
        writer.Write(Length)
        IOFunction(Function(c) c.Write(writer))
        Return True
    End Function

#End Region

#Region "IO"
    ''' <summary>
    ''' Lê as informações do arquivo
    ''' </summary>
    Public Overrides Function Read(ByVal reader As System.IO.BinaryReader) As Boolean
        ' Empties the current list so the file contents replace it rather than being appended to
        ' it.
        Clear()
        Dim tam As Integer = reader.ReadInt32
        For i As Integer = 0 To tam - 1
            ' Placeholders start with ID 0 and are then filled in list order by IOFunction, so
            ' records must be read back in the same order Write emitted them.
            Add(New AplicClass(0, mControl))
        Next
        IOFunction(Function(c) c.Read(reader))

        Return True
    End Function

#Region "GUI"

    ''' <summary>
    ''' Handler for each row's update button; it only re-lays out the rows in Panel3.
    ''' </summary>
    Public Sub FormAddSubItem(ByVal sender As Object, ByVal e As EventArgs)
        ' sender is used late-bound here; the form found from its Owner is taken as the MovForm
        ' holding the rows.
        Dim frm As MovForm = sender.Owner.FindForm

        Organizar(frm.Panel3)

    End Sub

    ''' <summary>
    ''' Appends an issue row (entradaType False) preloaded with the material list and the origin
    ''' warehouse currently typed in the header, then re-lays out the panel.
    ''' </summary>
    Public Sub FormAdd(ByVal sender As Object, ByVal e As EventArgs)
        Dim frm As MovForm = sender.Owner.FindForm
        Dim newMov As New EntradaItemObj
        mControl.ControlMaterial.AddComboBox(newMov.MatDescription)
        newMov.mControle = mControl
        newMov.entradaType = False
        newMov.AlmoxarifadoOrigem = frm.Almo_Origem.Text
        ' Hooking the update button lets a refreshed row trigger the panel layout again.
        AddHandler newMov.btAtualizar.Click, AddressOf FormAddSubItem
        frm.Panel3.Controls.Add(newMov)
        Organizar(frm.Panel3)
    End Sub

    ''' <summary>
    ''' Tally of rows sharing one material description, used only by Validar's duplicate check; a
    ''' new tally starts at 1 for the row that created it.
    ''' </summary>
    Private Class itDis
        Public description As String
        Public cout As Integer = 0
        Public Sub New(ByVal d As String)
            description = d
            cout = 1
        End Sub
    End Class

    ''' <summary>
    ''' Runs its checks in order and stops at the first failure, showing a message. It checks that
    ''' the header is filled and the origin differs from the destination. The origin must exist as a
    ''' warehouse and the destination as an equipment type. No material may repeat across rows, each
    ''' named material must exist, the packaging fields must parse, and at least one packaging line
    ''' must be usable.
    ''' </summary>
    Public Overrides Function Validar(ByVal p As Panel) As Boolean

        Dim frm As MovForm = p.FindForm
        If frm.tipoEntrada.Text = "" Or frm.Data.Text = "" _
            Or frm.Almo_Origem.Text = "" Or frm.Almo_Destino.Text = "" Then
            MsgBox("Ops ocorreu algum erro." & vbNewLine _
                   & "Dados de entrada estão incompletos!")
            Return False
        End If

        If frm.Almo_Origem.Text = frm.Almo_Destino.Text Then
            MsgBox("Ops ocorreu algum erro." & vbNewLine _
                   & "Almoxarida de origem e destino iguais!")
            Return False
        End If

        If Not mControl.ControlAlmoxarifado.Exist(frm.Almo_Origem.Text) Then
            MsgBox("Ops ocorreu algum erro." & vbNewLine _
                   & "Almoxarida de origem não existe!")
            Return False
        End If

        If Not mControl.ControlTipoEquipamento.Exist(frm.Almo_Destino.Text) Then
            MsgBox("Ops ocorreu algum erro." & vbNewLine _
                   & "Equipamento de destino não existe!")
            Return False
        End If

        ' Counts rows per description, so two rows for the same material give a tally of 2 and
        ' reject the whole form.
        Dim itemList As New List(Of itDis)
        For Each dItem As EntradaItemObj In frm.Panel3.Controls
            Dim addItem As Boolean = True
            For Each item As itDis In itemList
                If item.description = dItem.MatDescription.Text Then
                    item.cout += 1
                    addItem = False
                End If
            Next

            If addItem Then itemList.Add(New itDis(dItem.MatDescription.Text))
        Next


        For Each item As itDis In itemList
            If item.cout > 1 Then
                MsgBox("O item  não pode ser aplicado pois " & _
                       " existe mais de um item com essa descrição! [" _
                       & item.description & "]")
                itemList.Clear()
                Return False
            End If
        Next
        itemList.Clear()

        Dim counterControls As Integer = 0
        For Each dItem As EntradaItemObj In frm.Panel3.Controls
            ' Rows with no material are skipped here, and the save handlers skip them too.
            If Not dItem.MatDescription.Text = "" Then
                If Not mControl.ControlMaterial.Exist(dItem.MatDescription.Text) Then
                    MsgBox("Ops ocorreu algum erro." & vbNewLine _
                           & "Material não existe!")
                    Return False
                End If
                ' Each row holds one or more packaging lines, and each is checked on its own.
                For Each embItem As UserControl1 In dItem.Panel1.Controls
                    Dim multiEmb As Integer = 0
                    Dim nPal As Integer = 0
                    Try
                        multiEmb = Convert.ToInt32(embItem.multiploEmbalagem.Text)
                    Catch ex As Exception
                        MsgBox("Erro no item: " & _
                               dItem.MatDescription.Text & vbNewLine _
                               & "Campos multiplo de embalagem inválido!")
                        Return False
                    End Try

                    Try
                        nPal = Convert.ToInt32(embItem.qtdPalhetes.Text)
                    Catch ex As Exception
                        MsgBox("Erro no item: " & _
                              dItem.MatDescription.Text & vbNewLine _
                              & "Campos quantidade de palhetes inválido!")
                        Return False
                    End Try

                    ' The pallet count may not exceed the number of entries in the pallet list
                    ' minus one; with 6 entries, 5 is the highest accepted value.
                    If (nPal > embItem.qtdPalhetes.Items.Count - 1) Then
                        MsgBox("Erro no item: " & _
                               dItem.MatDescription.Text & vbNewLine _
                               & "Campos quantidade de palhetes superior ao estoque!")
                        Return False
                    End If

                    ' Rows with a zero or negative multiple or pallet count pass validation but do
                    ' not count as usable, except a counted zero in an inventory, which consumes
                    ' all the stock.
                    If multiEmb > 0 And (nPal > 0 Or (frm.inventario And nPal = 0)) Then
                        counterControls += 1
                    End If
                Next
            End If

        Next

        If counterControls = 0 Then
            MsgBox("Ops ocorreu algum erro." & vbNewLine _
                   & "Nenhum item adicionado ao formulário!")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Saves an ordinary application: after validation, each packaging line with a positive
    ''' multiple and pallet count is applied pallet by pallet.
    ''' </summary>
    Public Function FormSave(ByVal sender As Object, ByVal e As EventArgs) As Boolean
        Dim frm As MovForm = sender.Owner.FindForm
        If Not Validar(frm.Panel3) Then
            Return False
        End If

        Dim idAplicacao As Integer = 0
        ' The record is created before its items so that its ID exists when each item is linked.
        idAplicacao = Add(frm.tipoEntrada.Text, frm.Data.Text, frm.Almo_Origem.Text, frm.Almo_Destino.Text)

        For Each item As EntradaItemObj In frm.Panel3.Controls
            If Not item.MatDescription.Text = "" Then
                For Each ctrlItem As UserControl1 In item.Panel1.Controls

                    Dim multiEmb As Integer = 0
                    Dim nPal As Integer = 0
                    multiEmb = Convert.ToInt32(ctrlItem.multiploEmbalagem.Text)
                    nPal = Convert.ToInt32(ctrlItem.qtdPalhetes.Text)
                    ' A line with multiple 12 and 3 pallets makes three aplicMat calls of 12 each,
                    ' yielding three item IDs.
                    If multiEmb > 0 And nPal > 0 Then
                        For I As Integer = 0 To Convert.ToInt32(ctrlItem.qtdPalhetes.Text) - 1
                            Dim itemID As Integer = 0
                            itemID = mControl.ControlMaterial_Item.aplicMat(item.MatDescription.Text, _
                                                                            Convert.ToInt32(ctrlItem.multiploEmbalagem.Text), _
                                                                            frm.Almo_Origem.Text, frm.Almo_Destino.Text)
                            ' The link is kept on both sides: the record lists the item, and the
                            ' item lists this application as a consumption.
                            mControl.ControlAplicMaterial.getElement(idAplicacao).Add(itemID)
                            mControl.ControlMaterial_Item.getElement(itemID).Add_Consumo(idAplicacao)
                        Next
                    End If
                Next
            End If
        Next

        ' Clearing the rows after saving keeps a second click from applying the same items again.
        frm.Panel3.Controls.Clear()

        Return True
    End Function


    ''' <summary>
    ''' Saves an inventory application, where the entered pallet count is what remains on hand, not
    ''' what is consumed.
    ''' </summary>
    Public Function FormSave_Inventario(ByVal sender As Object, ByVal e As EventArgs) As Boolean
        Dim frm As MovForm = sender.Owner.FindForm
        If Not Validar(frm.Panel3) Then
            Return False
        End If

        Dim idAplicacao As Integer = 0
        idAplicacao = Add(frm.tipoEntrada.Text, frm.Data.Text, frm.Almo_Origem.Text, frm.Almo_Destino.Text)

        For Each item As EntradaItemObj In frm.Panel3.Controls
            If Not item.MatDescription.Text = "" Then
                For Each ctrlItem As UserControl1 In item.Panel1.Controls

                    Dim multiEmb As Integer = 0
                    Dim nPal As Integer = 0
                    multiEmb = Convert.ToInt32(ctrlItem.multiploEmbalagem.Text)
                    If multiEmb > 0 Then

                        Dim palEstoque As Integer = 0

                        ' The last entry in the pallet list is taken as the stock on hand.
                        palEstoque = Convert.ToInt32(ctrlItem.qtdPalhetes.Items(ctrlItem.qtdPalhetes.Items.Count - 1).ToString)

                        ' Pallets applied are stock minus the counted quantity. Stock 10 with a
                        ' count of 4 applies 6, and a count of 0 applies all 10. A count at or
                        ' above stock makes the loop below run zero times.
                        nPal = palEstoque - CDbl(ctrlItem.qtdPalhetes.Text)

                        For I As Integer = 0 To nPal - 1
                            Dim itemID As Integer = 0
                            itemID = mControl.ControlMaterial_Item.aplicMat(item.MatDescription.Text, _
                                                                            Convert.ToInt32(ctrlItem.multiploEmbalagem.Text), _
                                                                            frm.Almo_Origem.Text, frm.Almo_Destino.Text)
                            mControl.ControlAplicMaterial.getElement(idAplicacao).Add(itemID)
                            mControl.ControlMaterial_Item.getElement(itemID).Add_Consumo(idAplicacao)
                        Next
                    End If
                Next
            End If
        Next

        frm.Panel3.Controls.Clear()

        Return True
    End Function

    ''' <summary>
    ''' Builds the header labels. Each one starts 2 pixels after the previous one ends (0+90+2=92,
    ''' 92+500+2=594, 594+44+2=640, 640+100+2=742), so changing a width means shifting every later
    ''' position.
    ''' </summary>
    Public Sub Head(ByVal p As Panel)
        Dim lbl As New Label
        lbl.Text = "Código"
        lbl.BorderStyle = BorderStyle.FixedSingle
        lbl.TextAlign = ContentAlignment.MiddleCenter
        lbl.Location = New Point(0, 0)
        lbl.Size = New Size(90, p.Height)
        p.Controls.Add(lbl)

        lbl = New Label
        lbl.Text = "Material"
        lbl.BorderStyle = BorderStyle.FixedSingle
        lbl.TextAlign = ContentAlignment.MiddleCenter
        lbl.Location = New Point(92, 0)
        lbl.Size = New Size(500, p.Height)
        p.Controls.Add(lbl)

        lbl = New Label
        lbl.Text = ""
        lbl.BorderStyle = BorderStyle.FixedSingle
        lbl.TextAlign = ContentAlignment.MiddleCenter
        lbl.Location = New Point(594, 0)
        lbl.Size = New Size(44, p.Height)
        p.Controls.Add(lbl)

        lbl = New Label
        lbl.Text = "Unidade"
        lbl.BorderStyle = BorderStyle.FixedSingle
        lbl.TextAlign = ContentAlignment.MiddleCenter
        lbl.Location = New Point(640, 0)
        lbl.Size = New Size(100, p.Height)
        p.Controls.Add(lbl)

        lbl = New Label
        lbl.Text = "Total"
        lbl.BorderStyle = BorderStyle.FixedSingle
        lbl.TextAlign = ContentAlignment.MiddleCenter
        lbl.Location = New Point(742, 0)
        lbl.Size = New Size(60, p.Height)
        p.Controls.Add(lbl)
    End Sub

    ''' <summary>
    ''' Opens the ordinary application window as an MDI child of f, with save wired to FormSave and
    ''' the three application types offered.
    ''' </summary>
    Public Sub AddForm(ByVal f As Form)
        Dim childForm As New MovForm
        childForm.MdiParent = f
        childForm.Text = "Aplicação de Materiais"
        childForm.mControl = mControl
        AddHandler childForm.btAdd.Click, AddressOf FormAdd
        AddHandler childForm.btSave.Click, AddressOf FormSave
        Head(childForm.Panel2)
        ' The origin combo lists warehouses, while the destination combo lists equipment types,
        ' matching what Validar checks each against.
        mControl.ControlAlmoxarifado.AddComboBox(childForm.Almo_Origem)
        mControl.ControlTipoEquipamento.AddComboBox(childForm.Almo_Destino)
        childForm.Label10.Text = "Equipamento Destino"
        childForm.Label1.Text = "Tipo Aplicação"
        childForm.tipoEntrada.Items.Clear()
        childForm.tipoEntrada.Items.Add("Consumo")
        childForm.tipoEntrada.Items.Add("Ajuste")
        childForm.tipoEntrada.Items.Add("Descarte")
        childForm.Show()
    End Sub
    Public Sub AddForm_Inventario(ByVal f As Form)
        Dim childForm As New MovForm
        childForm.MdiParent = f
        childForm.Text = "Aplicação de Materiais por Inventário"
        childForm.mControl = mControl
        ' Makes Validar accept packaging lines whose counted pallets are zero.
        childForm.inventario = True
        AddHandler childForm.btAdd.Click, AddressOf FormAdd
        AddHandler childForm.btSave.Click, AddressOf FormSave_Inventario
        Head(childForm.Panel2)
        mControl.ControlAlmoxarifado.AddComboBox(childForm.Almo_Origem)
        mControl.ControlTipoEquipamento.AddComboBox(childForm.Almo_Destino)
        childForm.Label10.Text = "Equipamento Destino"
        childForm.Label1.Text = "Tipo Aplicação"
        childForm.tipoEntrada.Items.Clear()
        childForm.tipoEntrada.Items.Add("Consumo")
        childForm.tipoEntrada.Items.Add("Ajuste")
        childForm.tipoEntrada.Items.Add("Descarte")
        childForm.Show()
    End Sub

    ''' <summary>
    ''' Opens the ordinary application window prefilled with an origin warehouse and one row for the
    ''' given material.
    ''' </summary>
    Public Sub AddForm(ByVal matDescription As String, ByVal almoDescription As String)
        Dim childForm As New MovForm
        childForm.MdiParent = Main
        childForm.Text = "Aplicação de Materiais"
        childForm.mControl = mControl
        AddHandler childForm.btAdd.Click, AddressOf FormAdd
        AddHandler childForm.btSave.Click, AddressOf FormSave
        Head(childForm.Panel2)
        mControl.ControlAlmoxarifado.AddComboBox(childForm.Almo_Origem)
        mControl.ControlTipoEquipamento.AddComboBox(childForm.Almo_Destino)

        childForm.Almo_Origem.Text = almoDescription
        childForm.Label10.Text = "Equipamento Destino"
        childForm.Label1.Text = "Tipo Aplicação"
        childForm.tipoEntrada.Items.Clear()
        childForm.tipoEntrada.Items.Add("Consumo")
        childForm.tipoEntrada.Items.Add("Ajuste")
        childForm.tipoEntrada.Items.Add("Descarte")

        Dim newMov As New EntradaItemObj
        mControl.ControlMaterial.AddComboBox(newMov.MatDescription)
        newMov.MatDescription.Text = matDescription
        newMov.mControle = mControl
        newMov.entradaType = False
        newMov.AlmoxarifadoOrigem = almoDescription
        newMov.AutoCheck()
        newMov.Resend()
        ' The click happens before the handler on the next step is attached, and before the row is
        ' placed in Panel3, so FormAddSubItem does not run for it.
        newMov.btAtualizar.PerformClick()

        AddHandler newMov.btAtualizar.Click, AddressOf FormAddSubItem
        childForm.Panel3.Controls.Add(newMov)
        Organizar(childForm.Panel3)
        childForm.Show()
    End Sub

#End Region

#End Region

#Region "Controles"
    ''' <summary>
    ''' Adiciona à tabela os itens da classe.
    ''' </summary>
    Public Overrides Sub AddControls(ByVal p As Panel)
        ' The panel is emptied first so repeated calls do not stack duplicate rows.
        p.Controls.Clear()
        IOFunction(Function(c) c.AddControl(p))

        Organizar(p)
    End Sub

#End Region
End Class
