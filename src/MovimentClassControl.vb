''' <summary>
''' Holds all movements and drives the movement form: opening it, adding material rows, validating
''' it and saving it as a new movement. Saving runs Validar first, then Add creates the movement
''' header with the next free ID. Each pallet of each filled sub-row is then moved through the
''' material item collection, and the movement and the moved item are linked to each other. Write
''' stores a count followed by each movement's record, and Read rebuilds that many placeholders and
''' lets each one read itself in the same order. AddControls renders every movement as a row in a
''' panel.
''' </summary>
Public Class MovimentClassControl
    Inherits GenericClassControl(Of MovimentClass)
    Public Sub New(ByVal Name As String, ByVal controle As MasterControl)
        MyBase.New(Name, controle)
        ' Column titles for the list header, passed together with MovimentMaterialObj, the same
        ' row type that MovimentClass.AddControl creates.
        SetHead(New String() {"Item", "Tipo", "Descrição", "(S\N)", "Data", "", "Almoxaridado de Destino", "Almoxaridado de Origem"}, New MovimentMaterialObj)
    End Sub

    ''' <summary>
    ''' Looks up a movement by ID through the base class's predicate overload.
    ''' </summary>
    Public Overloads Function getElement(ByVal id As Integer) As MovimentClass
        Return MyBase.getElement(Function(item As MovimentClass) item.ID = id)
    End Function

    ''' <summary>
    ''' Takes the highest existing ID plus one, so IDs 3, 7 and 5 give 8, and an empty list gives 1.
    ''' Gaps below the maximum are never reused.
    ''' </summary>
    Private Function getNewID() As Integer
        Dim Novo_ID As Integer = 0
        For Each c As MovimentClass In Lista
            If Novo_ID <= c.ID Then
                Novo_ID = c.ID
            End If
        Next
        Novo_ID = Novo_ID + 1
        Return Novo_ID
    End Function

    ''' <summary>
    ''' The warehouse descriptions pass through MovimentClass's property setters, which turn them
    ''' into IDs. An unknown description shows a message and leaves that ID at 0 on the new
    ''' movement. tipo becomes the Description, and the returned ID is what FormSave links items to.
    ''' </summary>
    Public Overloads Function Add(ByVal tipo As String, ByVal data As String, ByVal almoxarifadoOrigem As String, ByVal almoxarifadoDestino As String) As Integer
        Dim _new_id As Integer = 0
        _new_id = getNewID()
        Dim c As New MovimentClass(_new_id, mControl)
        c.AlmoxarifadoOrigem = almoxarifadoOrigem
        c.AlmoxarifadoDestino = almoxarifadoDestino
        c.Data = data
        c.Description = tipo
        MyBase.Add(c)
        Return _new_id
    End Function

    ''' <summary>
    ''' The count must come before the records because Read sizes the list from it before reading
    ''' any record.
    ''' </summary>
    Public Overrides Function Write(ByVal writer As System.IO.BinaryWriter) As Boolean
        writer.Write(Length)
        Me.IOFunction(Function(c) c.Write(writer))
        Return True
    End Function

    ''' <summary>
    ''' Discards the current movements, adds count placeholders with ID 0, then lets IOFunction call
    ''' Read on each in list order. That order must match the order Write produced.
    ''' </summary>
    Public Overrides Function Read(ByVal reader As System.IO.BinaryReader) As Boolean
        Clear()
        Dim c As Integer = reader.ReadInt32
        For i As Integer = 0 To c - 1
            Me.Add(New MovimentClass(0, mControl))
        Next
        Me.IOFunction(Function(x) x.Read(reader))
        Return True
    End Function


    ''' <summary>
    ''' Late-bound sender; re-lays out the form's Panel3 after a row refresh.
    ''' </summary>
    Public Sub FormAddSubItem(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As MovForm = sender.Owner.FindForm
        Organizar(f.Panel3)
    End Sub


    ''' <summary>
    ''' Adds one empty material row for an outgoing movement (entradaType False). The row takes the
    ''' origin warehouse text currently selected on the form, and its combo is filled with the known
    ''' materials.
    ''' </summary>
    Public Sub FormAdd(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As MovForm = sender.Owner.FindForm
        Dim n As New EntradaItemObj
        mControl().ControlMaterial.AddComboBox(n.MatDescription)
        n.mControle = mControl()
        n.entradaType = False
        n.AlmoxarifadoOrigem = f.Almo_Origem.Text
        AddHandler n.btAtualizar.Click, AddressOf FormAddSubItem
        f.Panel3.Controls.Add(n)
        Organizar(f.Panel3)
    End Sub


    ''' <summary>
    ''' Tally of how many rows use one material description; it starts at 1 for the row that created
    ''' it.
    ''' </summary>
    Private Class itDis
        Public description As String
        Public cout As Integer

        Public Sub New(ByVal d As String)
            description = d
            cout = 1
        End Sub
    End Class

    ''' <summary>
    ''' Stops with a message at the first failed check. The checks run in this order: header fields
    ''' filled, origin different from destination, both warehouses exist, no material description
    ''' repeated, each named material exists, each sub-row's numbers parse, pallets within stock,
    ''' and at least one sub-row with a positive multiple and positive pallets.
    ''' </summary>
    Public Overrides Function Validar(ByVal p As Panel) As Boolean
        Dim F As MovForm = p.FindForm
        '***
        If F.tipoEntrada.Text = "" Or F.Data.Text = "" Or F.Almo_Origem.Text = "" Or F.Almo_Destino.Text = "" Then
            MsgBox("Ops ocorreu algum erro." & vbNewLine & "Dados de entrada estão incompletos!")
            Return False
        End If
        '***
        If F.Almo_Origem.Text = F.Almo_Destino.Text Then
            MsgBox("Ops ocorreu algum erro." & vbNewLine & "Almoxarida de origem e destino iguais!")
            Return False
        End If

        If mControl().ControlAlmoxarifado.Exist(F.Almo_Origem.Text) = False Then
            MsgBox("Ops ocorreu algum erro." & vbNewLine & "Almoxarida de origem não existe!")
            Return False
        End If

        If mControl().ControlAlmoxarifado.Exist(F.Almo_Destino.Text) = False Then
            MsgBox("Ops ocorreu algum erro." & vbNewLine & "Almoxarida de destino não existe!")
            Return False
        End If
       '***
        Dim lista_item As New List(Of itDis)
        ' Counts rows per description, blank rows included. Rows A, B, A give A a count of 2 and
        ' fail, and two blank rows fail the same way.
        For Each m As EntradaItemObj In F.Panel3.Controls
            Dim add_flag As Boolean = True
            For Each i As itDis In lista_item
                If i.description = m.MatDescription.Text Then
                    i.cout = i.cout + 1
                    add_flag = False
                End If
            Next
            If add_flag = True Then
                lista_item.Add(New itDis(m.MatDescription.Text))
            End If
        Next

        For Each i As itDis In lista_item
            If i.cout > 1 Then
                MsgBox("O item  não pode ser aplicado pois  existe mais de um item com essa descrição! [" & i.description & "]")
                lista_item.Clear()
                Return False
            End If
        Next

        lista_item.Clear()

        Dim counter_item_add As Integer = 0
        For Each m As EntradaItemObj In F.Panel3.Controls
            ' Blank rows are skipped from here on, so they never add to counter_item_add.
            If m.MatDescription.Text = "" Then
                Continue For
            End If
            'Material não existe
            If mControl().ControlMaterial.Exist(m.MatDescription.Text) = False Then
                MsgBox("Ops ocorreu algum erro." & vbNewLine & "Material não existe!")
                Return False
            End If
            For Each u As UserControl1 In m.Panel1.Controls
                Dim multiplo As Integer = 0
                Dim palhetes As Integer = 0
                Try
                    multiplo = Convert.ToInt32(u.multiploEmbalagem.Text)
                Catch ex As Exception
                    MsgBox("Erro no item: " & m.MatDescription.Text & vbNewLine & "Campos multiplo de embalagem inválido!")
                    Return False
                End Try

                Try
                    palhetes = Convert.ToInt32(u.qtdPalhetes.Text)
                Catch ex As Exception
                    MsgBox("Erro no item: " & m.MatDescription.Text & vbNewLine & "Campos quantidade de palhetes inválido!")
                    Return False
                End Try

                ' The pallet combo's entry count acts as the stock limit: with 6 entries, at most
                ' 5 pallets pass.
                If palhetes > u.qtdPalhetes.Items.Count - 1 Then
                    MsgBox("Erro no item: " & m.MatDescription.Text & vbNewLine & "Campos quantidade de palhetes superior ao estoque!")
                    Return False
                End If


                ' Zero or negative values pass validation but count for nothing, matching the
                ' sub-rows that FormSave skips.
                If multiplo > 0 And palhetes > 0 Then
                    counter_item_add += 1
                End If
            Next
        Next

        ' Rejects a form in which every sub-row is blank or zero.
        If counter_item_add = 0 Then
            MsgBox("Ops ocorreu algum erro." & vbNewLine & "Nenhum item adicionado ao formulário!")
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Nothing is created unless Validar passes. After that, the movement header is added before
    ''' any material is moved.
    ''' </summary>
    Public Function FormSave(ByVal sender As Object, ByVal e As EventArgs) As Boolean
        Dim f As MovForm = sender.Owner.FindForm
        '***************
        If Validar(f.Panel3) = False Then
            Return False
        End If
        Dim idMoviment As Integer = 0
        idMoviment = Add(f.tipoEntrada.Text, f.Data.Text, f.Almo_Origem.Text, f.Almo_Destino.Text)
        '***
        For Each m As EntradaItemObj In f.Panel3.Controls
            If m.MatDescription.Text = "" Then
                Continue For
            End If

            For Each u As UserControl1 In m.Panel1.Controls
                If Convert.ToInt32(u.multiploEmbalagem.Text) > 0 And Convert.ToInt32(u.qtdPalhetes.Text) > 0 Then
                    ' One moveMat call is made per pallet, each for the full package multiple. For
                    ' example, a multiple of 50 with 3 pallets moves 50 three times and yields
                    ' three new item IDs. Each returned item ID is added to the movement, and the
                    ' movement ID is added to that item.
                    For i As Integer = 0 To Convert.ToInt32(u.qtdPalhetes.Text) - 1
                        Dim new_item_Mov As Integer = 0
                        new_item_Mov = mControl.ControlMaterial_Item.moveMat(m.MatDescription.Text, Convert.ToInt32(u.multiploEmbalagem.Text), f.Almo_Origem.Text, f.Almo_Destino.Text)
                        'Item movimentado foi adicionado na movimentação
                        mControl.ControlMovimentMaterial.getElement(idMoviment).Add(new_item_Mov)
                        mControl.ControlMaterial_Item.getElement(new_item_Mov).Add(idMoviment)
                    Next
                End If
            Next
        Next

        ' Clearing the rows means a second Save click moves nothing: Validar then fails because no
        ' items are left.
        f.Panel3.Controls.Clear()

        Return True
    End Function


    ''' <summary>
    ''' Same five-column layout as MovimentClass.Head, so forms opened from either class have
    ''' identical header positions.
    ''' </summary>
    Public Sub Head(ByVal p As Panel)
        Dim t As Label
        t = New Label
        t.Text = "Código"
        t.BorderStyle = BorderStyle.FixedSingle
        t.TextAlign = ContentAlignment.MiddleCenter
        t.Location = New Point(0, 0)
        t.Size = New Size(90, p.Height)
        p.Controls.Add(t)

        t = New Label
        t.Text = "Material"
        t.BorderStyle = BorderStyle.FixedSingle
        t.TextAlign = ContentAlignment.MiddleCenter
        t.Location = New Point(92, 0)
        t.Size = New Size(500, p.Height)
        p.Controls.Add(t)

        t = New Label
        t.Text = ""
        t.BorderStyle = BorderStyle.FixedSingle
        t.TextAlign = ContentAlignment.MiddleCenter
        t.Location = New Point(92 + 502, 0)
        t.Size = New Size(44, p.Height)
        p.Controls.Add(t)

        t = New Label
        t.Text = "Unidade"
        t.BorderStyle = BorderStyle.FixedSingle
        t.TextAlign = ContentAlignment.MiddleCenter
        t.Location = New Point(92 + 548, 0)
        t.Size = New Size(100, p.Height)
        p.Controls.Add(t)

        t = New Label
        t.Text = "Total"
        t.BorderStyle = BorderStyle.FixedSingle
        t.TextAlign = ContentAlignment.MiddleCenter
        t.Location = New Point(92 + 548 + 102, 0)
        t.Size = New Size(60, p.Height)
        p.Controls.Add(t)
    End Sub

    ''' <summary>
    ''' Opens an empty movement form as an MDI child of f. Its add and save buttons are bound to
    ''' this control, and both warehouse combos are filled.
    ''' </summary>
    Public Sub AddForm(ByVal f As Form)
        Dim n As New MovForm
        n.MdiParent = f
        n.Text = "Movimentação de Materiais"
        n.mControl = mControl()
        AddHandler n.btAdd.Click, AddressOf FormAdd
        AddHandler n.btSave.Click, AddressOf FormSave
        Me.Head(n.Panel2)
        mControl().ControlAlmoxarifado.AddComboBox(n.Almo_Origem)
        mControl().ControlAlmoxarifado.AddComboBox(n.Almo_Destino)
        n.Show()
    End Sub

    ''' <summary>
    ''' Same form, but parented to Main and preset with one row for the given material, taken from
    ''' the given warehouse.
    ''' </summary>
    Public Sub AddForm(ByVal matDescription As String, ByVal almoDescription As String)
        Dim n As New MovForm
        n.MdiParent = Main
        n.Text = "Movimentação de Materiais"
        n.mControl = mControl()
        AddHandler n.btAdd.Click, AddressOf FormAdd
        AddHandler n.btSave.Click, AddressOf FormSave
        Me.Head(n.Panel2)
        mControl().ControlAlmoxarifado.AddComboBox(n.Almo_Origem)
        mControl().ControlAlmoxarifado.AddComboBox(n.Almo_Destino)
        n.Almo_Origem.Text = almoDescription
        '***

        Dim m As New EntradaItemObj
        mControl().ControlMaterial.AddComboBox(m.MatDescription)
        m.MatDescription.Text = matDescription
        m.mControle = mControl()
        m.entradaType = False
        m.AlmoxarifadoOrigem = almoDescription
        ' AutoCheck, Resend and PerformClick run before FormAddSubItem is attached, so this click
        ' does not re-lay out the panel. Organizar below does that once the row is in Panel3.
        m.AutoCheck()
        m.Resend()
        m.btAtualizar.PerformClick()
        AddHandler m.btAtualizar.Click, AddressOf FormAddSubItem
        n.Panel3.Controls.Add(m)
        Organizar(n.Panel3)
        '***
        n.Show()

    End Sub

    ''' <summary>
    ''' Rebuilds the panel from scratch: one row per movement, then Organizar positions them.
    ''' </summary>
    Public Overrides Sub AddControls(ByVal p As System.Windows.Forms.Panel)
        p.Controls.Clear()
        Me.IOFunction(Function(c) c.AddControl(p))
        Organizar(p)
    End Sub


End Class
