''' <summary>
''' Keeps the list of material entries (EntradaClass) and drives the "Entrada de Materiais" form
''' that creates them. AddForm wires the form's buttons: FormAdd appends an item row to Panel3, and
''' FormSave runs Validar before it creates anything. On save, Add creates the entry header. Each
''' pallet of each valid row then becomes one material item through ControlMaterial_Item, and that
''' item's ID is attached to the entry. Write stores the entry count before the entry data; Read
''' depends on that same order to rebuild the list.
''' </summary>
Public Class EntradaClassControl
    Inherits GenericClassControl(Of EntradaClass)
    Sub New(ByVal Name As String, ByVal controle As MasterControl)
        MyBase.New(Name, controle)
        ' Registers the column titles together with a sample EntradaMaterialObj row that serves as
        ' the header reference.
        SetHead({"Item", "Tipo", "Descrição", "(S\N)", "Data", "", "Almoxarido de Destino"}, New EntradaMaterialObj())
    End Sub
    ''' <summary>
    ''' Looks up an entry by exact ID through the base predicate search.
    ''' </summary>
    Public Overloads Function getElement(id As Integer) As EntradaClass
        Return MyBase.getElement(Function(item As EntradaClass) item.ID = id)
    End Function
    ''' <summary>
    ''' Returns the highest existing ID plus one, so IDs 3, 7 and 5 give 8 and an empty list gives
    ''' 1; gaps left by removed entries are never reused.
    ''' </summary>
    Private Function getNewID() As Integer
        Dim maior = 0
        For Each i In Lista
            If maior <= i.ID Then
                maior = i.ID
            End If
        Next
        Return maior + 1
    End Function
    ''' <summary>
    ''' Returns the new ID so FormSave can attach material items to this entry; an empty description
    ''' is replaced by a placeholder text.
    ''' </summary>
    Public Overloads Function Add(tipo As String, description As String, data As String, almoxarifado As String) As Integer
        Dim newID As Integer = 0
        newID = getNewID()
        Dim item As New EntradaClass(newID, mControl())
        item.Almoxarifado = almoxarifado
        item.Data = data
        item.Tipo = tipo
        If description = "" Then
            item.Description = "[Nenhuma Informação Adicional]"
        Else
            item.Description = description
        End If
        MyBase.Add(item)
        Return newID
    End Function
    Public Overrides Function Write(writer As System.IO.BinaryWriter) As Boolean
        ' The count goes first because Read needs it to know how many placeholder entries to
        ' create before their data is read.
        writer.Write(Length)
        IOFunction(Function(c As EntradaClass) c.Write(writer))
        Return True
    End Function
    Public Overrides Function Read(reader As System.IO.BinaryReader) As Boolean
        ' Clearing first makes a load replace the list rather than append to it.
        Clear()
        Dim len As Integer = reader.ReadInt32()
        For i = 0 To len - 1
            ' The single-argument call resolves to the base Add; ID 0 is a placeholder until the
            ' entry's own Read fills it in.
            Add(New EntradaClass(0, mControl()))
        Next
        IOFunction(Function(c As EntradaClass) c.Read(reader))
        Return True
    End Function

    ''' <summary>
    ''' Holds a material description and how many rows use it, for the duplicate check in Validar.
    ''' </summary>
    Private Class itDis
        Public description As String
        Public cout As Integer = 0
        Public Sub New(d As String)
            description = d
            cout = 1
        End Sub
    End Class

    Sub FormAdd(sender As Object, e As EventArgs)
        ' sender is late-bound, and its Owner's form must be an EntradaForm or the assignment
        ' fails.
        Dim f As EntradaForm = sender.Owner.FindForm()
        Dim it As New EntradaItemObj()
        ' Fills the new row's material combo with the registered materials.
        mControl().ControlMaterial.AddComboBox(it.MatDescription)
        it.mControle = mControl()
        ' The row's update button only re-lays out Panel3.
        AddHandler it.btAtualizar.Click, AddressOf FormAddSubItem
        f.Panel3.Controls.Add(it)

        Organizar(f.Panel3)
    End Sub
    Sub FormAddSubItem(sender As Object, e As EventArgs)
        Dim f As EntradaForm = sender.Owner.FindForm()
        Organizar(f.Panel3)

    End Sub
    Public Overrides Function Validar(p As Panel) As Boolean
        Dim f As EntradaForm = Nothing
        Try
            ' If the owning form can't be found, validation fails without a message.
            f = p.FindForm()
        Catch ex As Exception
            Return False
        End Try

        If f.tipoEntrada.Text = "" Or f.Data.Text = "" Or f.ALMO.Text = "" Then
            MsgBox("Ops ocorreu algum erro." + vbNewLine + "Dados de entrada estão incompletos!")
            Return False
        End If
        If mControl().ControlAlmoxarifado.Exist(f.ALMO.Text) = False Then
            MsgBox("Ops ocorreu algum erro." + vbNewLine + "Almoxarida de destino não existe!")
            Return False
        End If
        ' Counts each description across rows; rows "A", "B", "A" give A a count of 2 and reject
        ' the save. Two blank rows also count as a duplicate of "".
        Dim lst As New List(Of itDis)
        ' Every control in Panel3 is cast to EntradaItemObj, so any other control type there
        ' throws.
        For Each i As EntradaItemObj In f.Panel3.Controls
            Dim addItem As Boolean = True
            For Each it In lst
                If it.description = i.MatDescription.Text Then
                    it.cout += 1
                    addItem = False
                End If
            Next
            If addItem Then
                lst.Add(New itDis(i.MatDescription.Text))
            End If
        Next
        For Each i In lst
            If i.cout > 1 Then
                MsgBox("O item  não pode ser aplicado pois existe mais de um item com essa descrição! [" + i.description + "]")
                lst.Clear()
                Return False
            End If
        Next
        lst.Clear()
        ' c counts pallet lines that have a positive package multiple and a positive pallet count.
        ' Rows with a blank description are skipped. Non-numeric text rejects the save, while zero
        ' or negative values only leave the line uncounted.
        Dim c As Integer = 0
        For Each i As EntradaItemObj In f.Panel3.Controls
            If i.MatDescription.Text <> "" Then
                If mControl().ControlMaterial.Exist(i.MatDescription.Text) = False Then
                    MsgBox("Ops ocorreu algum erro." + vbNewLine + "Material não existe!")
                    Return False
                End If
                For Each pl As UserControl1 In i.Panel1.Controls
                    Dim multiplo As Integer = 0
                    Try
                        multiplo = Convert.ToInt32(pl.multiploEmbalagem.Text)
                    Catch ex As Exception
                        MsgBox("Erro no item: " + i.MatDescription.Text + vbNewLine + "Campos multiplo de embalagem inválido!")
                        Return False
                    End Try
                    Dim palhetes As Integer = 0
                    Try
                        palhetes = Convert.ToInt32(pl.qtdPalhetes.Text)
                    Catch ex As Exception
                        MsgBox("Erro no item: " + i.MatDescription.Text + vbNewLine + "Campos quantidade de palhetes inválido!")
                        Return False
                    End Try
                    If multiplo > 0 And palhetes > 0 Then
                        c += 1
                    End If
                Next
            End If
        Next
        ' At least one usable pallet line is required for the save to go ahead.
        If c = 0 Then
            MsgBox("Ops ocorreu algum erro." + vbNewLine + "Nenhum item adicionado ao formulário!")
            Return False
        End If
        Return True
    End Function
    Public Function FormSave(sender As Object, e As EventArgs) As Boolean


        Dim f As EntradaForm = sender.Owner.FindForm()
        ' A failed validation leaves the form's rows untouched so the user can correct them.
        If Validar(f.Panel3) = False Then
            Return False
        End If

        Dim codigoEntrada As Integer = 0
        ' The Referencia text is stored as the entry's description.
        codigoEntrada = Add(f.tipoEntrada.Text, f.Referencia.Text, f.Data.Text, f.ALMO.Text)
        For Each it As EntradaItemObj In f.Panel3.Controls
            If it.MatDescription.Text <> "" Then
                For Each pl As UserControl1 In it.Panel1.Controls
                    If Convert.ToInt32(pl.multiploEmbalagem.Text) > 0 And Convert.ToInt32(pl.qtdPalhetes.Text) > 0 Then
                        ' One material item is created per pallet. For example, multiple 12 with 3
                        ' pallets creates three items, each holding 12, and each ID is added to
                        ' the entry.
                        For i = 0 To Convert.ToInt32(pl.qtdPalhetes.Text) - 1
                            Dim elementID As Integer = 0
                            elementID = mControl().ControlMaterial_Item.Add(it.MatDescription.Text, Convert.ToInt32(pl.multiploEmbalagem.Text), f.ALMO.Text, codigoEntrada)
                            mControl().ControlEntradaMaterial.getElement(codigoEntrada).Add(elementID)
                        Next
                    End If
                Next
            End If
        Next
        ' Removes the rows once they are saved, so saving again cannot duplicate them.
        f.Panel3.Controls.Clear()
        Return True
    End Function

    ''' <summary>
    ''' Hides the base Head and lays out five fixed columns. Each one starts 2 pixels after the
    ''' previous one ends, so 0+90+2 gives 92 and 92+500+2 gives 594.
    ''' </summary>
    Public Shadows Sub Head(p As Panel)
        Dim l As Label = New Label()
        l.Text = "Código"
        l.BorderStyle = BorderStyle.FixedSingle
        l.TextAlign = ContentAlignment.MiddleCenter
        l.Location = New Point(0, 0)
        l.Size = New Size(90, p.Height)
        p.Controls.Add(l)
        l = New Label()
        l.Text = "Material"
        l.BorderStyle = BorderStyle.FixedSingle
        l.TextAlign = ContentAlignment.MiddleCenter
        l.Location = New Point(92, 0)
        l.Size = New Size(500, p.Height)
        p.Controls.Add(l)
        l = New Label()
        l.Text = ""
        l.BorderStyle = BorderStyle.FixedSingle
        l.TextAlign = ContentAlignment.MiddleCenter
        l.Location = New Point(594, 0)
        l.Size = New Size(44, p.Height)
        p.Controls.Add(l)
        l = New Label()
        l.Text = "Unidade"
        l.BorderStyle = BorderStyle.FixedSingle
        l.TextAlign = ContentAlignment.MiddleCenter
        l.Location = New Point(640, 0)
        l.Size = New Size(100, p.Height)
        p.Controls.Add(l)
        l = New Label()
        l.Text = "Total"
        l.BorderStyle = BorderStyle.FixedSingle
        l.TextAlign = ContentAlignment.MiddleCenter
        l.Location = New Point(742, 0)
        l.Size = New Size(60, p.Height)
        p.Controls.Add(l)
    End Sub

    Public Sub AddForm(f As Form)
        Dim f1 As EntradaForm = New EntradaForm()
        f1.MdiParent = f
        f1.Text = "Entrada de Materiais"
        f1.mControl = mControl()
        AddHandler f1.btAdd.Click, AddressOf FormAdd
        AddHandler f1.btSave.Click, AddressOf FormSave
        Head(f1.Panel2)
        ' Fills the destination combo with the warehouses that Validar later checks against.
        mControl().ControlAlmoxarifado.AddComboBox(f1.ALMO)
        f1.Show()
    End Sub

    Public Overrides Sub AddControls(p As Panel)
        ' Clears the panel, then lets each entry add its own control, then re-lays out the panel.
        p.Controls.Clear()
        IOFunction(Function(c As EntradaClass) c.AddControl(p))
        Organizar(p)
    End Sub
End Class
