' Holds material records (description, weight, unit, client code, supplier and supplier code) and
' the collection that lists, edits, validates, stores and exchanges them through a panel of
' MaterialObj rows. MaterialClass keeps unit, client code and supplier as numeric IDs into other
' collections reached through the shared MasterControl, and its string properties translate
' between those IDs and the descriptions shown in the rows. MaterialClassControl rebuilds the
' panel from its items and serialises all items to a binary stream as a count followed by each
' item's fields. The panel rows are the working copy: Validar checks them, Save turns them into
' new, updated or deactivated items, and CSV import and export use the same six columns.
Imports System.IO
Imports System.Text

Public Class MaterialClass
    Inherits BaseClass
    ''' <summary>
    ''' Free text stored as typed; unlike the fields below it is not resolved against another
    ''' collection.
    ''' </summary>
    Dim _codigo_fornecedor As String = ""
    ''' <summary>
    ''' This and the next two IDs point into the client-code, supplier and unit collections of
    ''' mControle; the matching properties turn them into descriptions.
    ''' </summary>
    Private _id_codigo_cliente As Int32
    Private _id_fornecedor As Int32
    Private _id_und As Int32
    Private _peso As Double
    ''' <summary>
    ''' Shared registry of the other collections; every lookup property depends on it, so it must be
    ''' supplied at construction.
    ''' </summary>
    Private mControle As MasterControl

    Public Sub New(ByVal id As Int32, ByVal m As MasterControl)
        MyBase.New(id)
        mControle = m
    End Sub

    ''' <summary>
    ''' Fields are read in exactly the order Write emits them, and the base part comes last in both,
    ''' so the two methods must change together.
    ''' </summary>
    Public Overrides Function Read(reader As BinaryReader) As Boolean
        _id_codigo_cliente = reader.ReadUInt32
        _codigo_fornecedor = reader.ReadString
        _id_fornecedor = reader.ReadUInt32
        _id_und = reader.ReadUInt32
        _peso = reader.ReadDouble
        Return MyBase.Read(reader)
    End Function

    ''' <summary>
    ''' Emits the material fields first and then delegates to the base class for the shared part;
    ''' Read expects this same layout.
    ''' </summary>
    Public Overrides Function Write(writer As BinaryWriter) As Boolean
        writer.Write(_id_codigo_cliente)
        writer.Write(_codigo_fornecedor)
        writer.Write(_id_fornecedor)
        writer.Write(_id_und)
        writer.Write(_peso)
        Return MyBase.Write(writer)
    End Function

    ''' <summary>
    ''' Define o Objeto Material
    ''' </summary>
    ''' <param name="description">Descrição do material</param>
    ''' <param name="peso">Peso do item</param>
    ''' <param name="id_und">ID da unidade</param>
    ''' <param name="codigo_fornecedor">Código do Fornecedor</param>
    ''' <param name="id_codigo_cliente">ID do Código Cliente</param>
    ''' <param name="id_fornecedor">ID do Fornecedor</param>
    Public Sub Define(ByVal description As String, ByVal peso As Double, ByVal id_und As Int32, ByVal codigo_fornecedor As String, ByVal id_codigo_cliente As Int32, ByVal id_fornecedor As Int32)
        ' Stores the raw IDs directly, without the lookups and error messages that the Fornecedor,
        ' CodigoCliente and Und setters perform.
        _id_codigo_cliente = id_codigo_cliente
        _codigo_fornecedor = codigo_fornecedor
        _id_fornecedor = id_fornecedor
        _id_und = id_und
        _peso = peso
        Me.Description = description
    End Sub

    ''' <summary>
    ''' Returns False and adds nothing for a disabled item, which is how AddControls hides
    ''' deactivated materials.
    ''' </summary>
    Public Overrides Function AddControl(p As Panel) As Boolean
        Dim mObj As MaterialObj
        If Not (Me.Enable) Then Return False
        mObj = New MaterialObj

        ' Only the supplier combo is filled here; the row then shows the item's resolved
        ' descriptions, not its stored IDs.
        mControle.ControlFornecedor.AddComboBox(mObj.Fornecedor)
        mObj.Description.Text = Me.Description
        mObj.Item.Text = Me.ID
        mObj.Codigo.Text = Me.CodigoCliente
        mObj.FCodigo.Text = Me.CodigoFornecedor
        mObj.Fornecedor.Text = Me.Fornecedor
        mObj.Peso.Text = Me.Peso.ToString
        mObj.Und.Text = Me.Und
        ' Rows for existing items start checked and with their data fields locked, so an untouched
        ' row is saved back unchanged.
        mObj.CheckBox1.Checked = True
        mObj.Description.Enabled = False
        mObj.Codigo.Enabled = False
        mObj.FCodigo.Enabled = False
        mObj.Fornecedor.Enabled = False
        mObj.Peso.Enabled = False
        mObj.Und.Enabled = False
        p.Controls.Add(mObj)
        Return True
    End Function

    ''' <summary>
    ''' Obtem ou Define o Codigo Fornecedor
    ''' </summary>
    ''' <value>Valores em formato de texto</value>
    ''' <returns>Retorna o Codigo do Fornecedor</returns>
    Public Property CodigoFornecedor() As String
        Get
            Return _codigo_fornecedor
        End Get
        Set(ByVal value As String)
            _codigo_fornecedor = value
        End Set
    End Property

    ''' <summary>
    ''' Obtem ou Define o Fornecedor
    ''' </summary>
    ''' <value>Valores em formato de texto</value>
    ''' <returns>Retorna a Descrição do Codigo do Fornecedor</returns>
    Public Property Fornecedor() As String
        Get
            Dim LocOBJ As BaseClass = Nothing
            ' Resolves the stored supplier ID to its record; a missing record shows an error and
            ' the getter falls through to the fixed text below.
            LocOBJ = mControle.ControlFornecedor.getElement(_id_fornecedor)
            If IsNothing(LocOBJ) Then
                MsgError("Fornecedor não existe ou está nulo!")
            Else
                Return LocOBJ.Description
            End If
            ' Reached only when the lookup failed, so callers receive this text in place of a
            ' description.
            Return "Objeto está nulo!"
        End Get
        Set(ByVal value As String)
            Dim LocOBJ As BaseClass = Nothing
            ' Looks the supplier up by the given text; on a miss the stored ID keeps its previous
            ' value.
            LocOBJ = mControle.ControlFornecedor.getElement(value)
            If IsNothing(LocOBJ) Then
                MsgError("Fornecedor não existe ou está nulo!")
            Else
                _id_fornecedor = LocOBJ.ID
            End If
        End Set
    End Property

    ''' <summary>
    ''' Obtem ou Define o Codigo Cliente
    ''' </summary>
    ''' <value>Valores em formato de texto</value>
    ''' <returns>Retorna a Descrição do Codigo Cliente</returns>
    Public Property CodigoCliente() As String
        Get
            Dim LocOBJ As BaseClass = Nothing
            ' Same lookup-and-fallback pattern as Fornecedor, against the client-code collection.
            LocOBJ = mControle.ControlCodigoCliente.getElement(_id_codigo_cliente)
            If IsNothing(LocOBJ) Then
                MsgError("Codigo Clienter não existe ou está nulo!")
            Else
                Return LocOBJ.Description
            End If
            Return "Objeto está nulo!"
        End Get
        Set(ByVal value As String)
            Dim LocOBJ As BaseClass = Nothing
            LocOBJ = mControle.ControlCodigoCliente.getElement(value)
            If IsNothing(LocOBJ) Then
                MsgError("Codigo Clienter não existe ou está nulo!")
            Else
                _id_codigo_cliente = LocOBJ.ID
            End If
        End Set
    End Property

    ''' <summary>
    ''' Obtem ou Define Und
    ''' </summary>
    ''' <value>Valores em formato de texto</value>
    ''' <returns>Retorna a Descrição da Und</returns>
    Public Property Und() As String
        Get
            Dim LocOBJ As BaseClass = Nothing
            ' Same lookup-and-fallback pattern as Fornecedor, against the unit collection.
            LocOBJ = mControle.ControlUnidade.getElement(_id_und)
            If IsNothing(LocOBJ) Then
                MsgError("Unidade não existe ou está nulo!")
            Else
                Return LocOBJ.Description
            End If
            Return "Objeto está nulo!"
        End Get
        Set(ByVal value As String)
            Dim LocOBJ As BaseClass = Nothing
            LocOBJ = mControle.ControlUnidade.getElement(value)
            If IsNothing(LocOBJ) Then
                MsgError("Unidade não existe ou está nulo!")
            Else
                _id_und = LocOBJ.ID
            End If
        End Set
    End Property

    ''' <summary>
    ''' Obtem ou Define o Peso do item
    ''' </summary>
    ''' <value>Valores em Double ex: 1.325</value>
    ''' <returns>Retorna o Peso do item</returns>
    Public Property Peso() As Double
        Get
            Return _peso
        End Get
        Set(ByVal value As Double)
            ' Zero or a negative weight is refused with a message and the previous weight is kept;
            ' for example setting -2 after 1.5 leaves 1.5.
            If (value > 0) Then
                _peso = value
            Else
                MsgError("O valor do peso não pode ser menor ou igual a zero!")
            End If
        End Set
    End Property
End Class

''' <summary>
''' Classe de Controle
''' </summary>
Public Class MaterialClassControl
    Inherits GenericClassControl(Of MaterialClass)
    Sub New(ByVal Name As String, ByVal controle As MasterControl)
        MyBase.New(Name, controle)
        ' Eight column titles are paired with a MaterialObj template for the panel header.
        SetHead(New String() {"Item", "Código", "Código Fornecedor", "Descrição", "Fornecedor", "Peso", "(S\N)", "Und."}, New MaterialObj)
    End Sub

    ''' <summary>
    ''' Verifica se o item já existe no controle
    ''' </summary>
    ''' <param name="description">Descrição do material</param>
    ''' <returns>Retorna TRUE se o item for encontrado ou FALSE se o não for encontrado.</returns>
    Overloads Function Exist(ByVal description As String) As Boolean
        ' Matches on exact description equality through the base-class predicate search.
        Return MyBase.Exist(Function(item As MaterialClass)
                                Return (item.Description = description)
                            End Function)
    End Function

    ''' <summary>
    ''' Verifica se o item já existe no controle
    ''' </summary>
    ''' <param name="id">ID do material</param>
    ''' <returns>Retorna TRUE se o item for encontrado ou FALSE se o não for encontrado.</returns>
    Overloads Function Exist(ByVal id As Integer) As Boolean
        Return MyBase.Exist(Function(item As MaterialClass)
                                Return (item.ID = id)
                            End Function)
    End Function

    ''' <summary>
    ''' Obtem um objeto baseado no ID passado por parametro
    ''' </summary>
    ''' <param name="id">ID do material</param>
    ''' <returns>Retorna o Objeto com o ID especificado, mas se não encontrar um item com aquele ID ele retornará NOTHING</returns>
    Overloads Function getElement(ByVal id As Integer) As MaterialClass
        ' Returns Nothing when no item has the ID; Remove and ValidRemove call this without
        ' checking, so their callers must ensure the ID exists.
        Return MyBase.getElement(Function(item As MaterialClass)
                                     Return (item.ID = id)
                                 End Function)
    End Function

    ''' <summary>
    ''' Obtem um objeto baseado na descrição passada por parametro
    ''' </summary>
    ''' <param name="description">Descrição do material</param>
    ''' <returns>Retorna o Objeto com a descrição especificada, mas se não encontrar um item com aquele ID ele retornará NOTHING</returns>
    Overloads Function getElement(ByVal description As String) As MaterialClass
        Return MyBase.getElement(Function(item As MaterialClass)
                                     Return (item.Description = description)
                                 End Function)
    End Function

#Region "IO Romanel"

    ''' <summary>
    ''' Escreve o Controle
    ''' </summary>
    ''' <param name="writer">Variável de escrita binária</param>
    ''' <returns>Retorna TRUE se ocorrer tudo bem</returns>
    Overrides Function Write(writer As System.IO.BinaryWriter) As Boolean
        ' The item count goes first so Read knows how many placeholders to create before the items
        ' read themselves.
        writer.Write(Me.Length)
        IOFunction(Function(c As MaterialClass)
                       Return c.Write(writer)
                   End Function)
        Return True
    End Function

    ''' <summary>
    ''' Lê o Controle
    ''' </summary>
    ''' <param name="reader">Variável de leitura binária</param>
    ''' <returns>Retorna TRUE se ocorrer tudo bem</returns>
    Overrides Function Read(reader As System.IO.BinaryReader) As Boolean
        ' Existing items are discarded, so the stream fully replaces the collection.
        Clear()
        Dim i As Integer
        ' Builds one placeholder per stored item with ID 0; a stored count of 3 gives three
        ' placeholders.
        For i = 0 To (reader.ReadInt32 - 1)
            Add(New MaterialClass(0, mControl))
        Next
        ' Each placeholder then reads its own fields in list order, which must match the order
        ' Write used.
        IOFunction(Function(c As MaterialClass)
                       Return c.Read(reader)
                   End Function)
        Return True
    End Function

#End Region

    ''' <summary>
    ''' Adiciona um objeto {MaterialClass} ao controle
    ''' </summary>
    ''' <param name="description">Descrição do material</param>
    ''' <param name="peso">Peso do item</param>
    ''' <param name="id_und">ID da unidade</param>
    ''' <param name="codigo_fornecedor">Código do Fornecedor</param>
    ''' <param name="id_codigo_cliente">ID do Código Cliente</param>
    ''' <param name="id_fornecedor">ID do Fornecedor</param>
    Public Overloads Sub Add(ByVal description As String, ByVal peso As Double, ByVal id_und As Int32, ByVal codigo_fornecedor As String, ByVal id_codigo_cliente As Int32, ByVal id_fornecedor As Int32)
        Dim LocMat As MaterialClass
        ' Takes the next free ID and fills the raw fields through Define.
        LocMat = New MaterialClass(getNewID, mControl)
        LocMat.Define(description, peso, id_und, codigo_fornecedor, id_codigo_cliente, id_fornecedor)
        Add(LocMat)
    End Sub

    ''' <summary>
    ''' Returns one more than the highest ID in Lista, including disabled items; IDs 1, 4 and 2 give
    ''' 5, and an empty list gives 1.
    ''' </summary>
    Private Function getNewID() As Integer
        Dim maior As Integer = 0
        For Each oItem As MaterialClass In Lista
            If maior <= oItem.ID Then
                maior = oItem.ID
            End If
        Next
        Return (maior + 1)
    End Function

    ''' <summary>
    ''' Classe para verifica duplicados
    ''' </summary>
    Private Class itDis
        ''' <summary>
        ''' Counts how many checked rows share one description; the first sighting creates the entry
        ''' with a count of 1.
        ''' </summary>
        Public description As String
        Public cout As Integer = 0
        Sub New(ByVal d As String)
            description = d
            cout = 1
        End Sub
    End Class

    ''' <summary>
    ''' Runs three passes over the rows and returns False at the first problem, after showing a
    ''' message.
    ''' </summary>
    Public Overrides Function Validar(p As Panel) As Boolean
        Dim DIS As New List(Of itDis)
        Dim c As Object
        Dim c2 As Object
        Dim CoutError As Integer

        For Each c In p.Controls
            ' Every control on the panel is expected to be a MaterialObj; the implicit conversion
            ' fails for anything else.
            Dim cMaterial As MaterialObj = c
            If cMaterial.CheckBox1.Checked Then
                Dim _getAdd As Boolean = True
                For Each itD As itDis In DIS
                    If itD.description = cMaterial.Description.Text Then
                        itD.cout += 1
                        _getAdd = False
                    End If
                Next
                If (_getAdd) Then
                    DIS.Add(New itDis(cMaterial.Description.Text))
                End If
            End If
        Next
        ' Any description counted more than once fails; two checked rows both described "Parafuso"
        ' give a count of 2 and focus moves to that description.
        For Each Ditem As itDis In DIS
            If Ditem.cout > 1 Then
                MsgBox("O item  não pode ser alterado para " & Ditem.description & " pois já existe um item com essa descrição!")
                DIS.Clear()
                GFormSetFocus(Ditem.description, p)
                Return False
            End If
        Next
        GFormResetFocus(p)
        DIS.Clear()

        ' Compares every row against every row; the inner row is not filtered by its checkbox, so
        ' a checked row clashing with an unchecked one also fails.
        For Each c In p.Controls
            For Each c2 In p.Controls
                Dim cMaterial As MaterialObj = c
                Dim cMaterial2 As MaterialObj = c2
                If cMaterial.CheckBox1.Checked Then
                    If cMaterial.Description.Text = "" Then
                        MsgBox("A  descrição do item " & cMaterial.Item.Text & " não pode ser nulo!")
                        Return False
                    Else
                        Dim peso As Integer
                        Try
                            ' Only tests that the weight text converts to a number; the converted
                            ' value itself is not used.
                            peso = Convert.ToDouble(cMaterial.Peso.Text)
                        Catch ex As Exception
                            MsgBox("O peso do item " & cMaterial.Item.Text & " não pode ser nulo!")
                            GFormSetFocus(cMaterial.Description.Text, p)
                            Return False
                        End Try
                    End If
                    ' A row always matches itself, so the differing Item text is what limits this
                    ' to two distinct rows sharing a description.
                    If (cMaterial.Item.Text <> cMaterial2.Item.Text And cMaterial.Description.Text = cMaterial2.Description.Text) Then
                        MsgBox("O item " & cMaterial.Item.Text & " não pode ser alterado para " & cMaterial.Description.Text & " pois já existe um item com essa descrição!")
                        Return False
                    End If
                End If
            Next
        Next

        ' CoutError starts at 1. For each missing lookup, it drops by one and is restored when
        ' QuestAndAdd adds the missing record. A single declined addition therefore brings it to 0
        ' and rejects the form.
        CoutError = 1
        For Each c In p.Controls
            Dim cMaterial As MaterialObj = c
            If cMaterial.CheckBox1.Checked Then
                ' Empty required fields reject the form before any lookups or additions are
                ' attempted.
                If cMaterial.Codigo.Text = "" Or cMaterial.Und.Text = "" Or cMaterial.Fornecedor.Text = "" Or cMaterial.Peso.Text = "" Then
                    MsgBox("Campos obrigatórios vazios!")
                    Return False
                End If

                ' A client code not yet registered triggers QuestAndAdd, which may add it to its
                ' collection before the form is even saved.
                If Not (mControl.ControlCodigoCliente.Exist(cMaterial.Codigo.Text)) Then
                    CoutError -= 1
                    If (mControl.ControlCodigoCliente.QuestAndAdd(cMaterial.Codigo.Text)) Then
                        CoutError += 1
                    End If
                End If

                If Not (mControl.ControlUnidade.Exist(cMaterial.Und.Text)) Then
                    CoutError -= 1
                    If (mControl.ControlUnidade.QuestAndAdd(cMaterial.Und.Text)) Then
                        CoutError += 1
                    End If
                End If

                If Not (mControl.ControlFornecedor.Exist(cMaterial.Fornecedor.Text)) Then
                    CoutError -= 1
                    If (mControl.ControlFornecedor.QuestAndAdd(cMaterial.Fornecedor.Text)) Then
                        CoutError += 1
                    End If
                End If
            End If
        Next

        ' A declined addition in any row leaves the counter at zero or below, so the whole form is
        ' rejected.
        If CoutError <= 0 Then
            MsgBox("Ocorreu alguns erros o formulário não será salvo!")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Asks for confirmation with OK/Cancel and returns True only on OK.
    ''' </summary>
    Public Overrides Function ValidRemove(id As Integer) As Boolean
        Dim RMaterial As MaterialClass
        RMaterial = getElement(id)
        If Not (MsgBox("O material id: " & id & " - " & RMaterial.Description & " poder ter alguns vinculos!" & vbCrLf & "Deseja realmente desativar?", MsgBoxStyle.OkCancel, "Aviso") = MsgBoxResult.Ok) Then
            Return False
        End If
        Return True
    End Function

    Public Overrides Function Remove(id As Integer) As Boolean
        Dim RMaterial As MaterialClass
        RMaterial = getElement(id)
        ' Deactivation only: the item stays in the list with its ID, so getNewID still counts it
        ' and Exist still finds it.
        RMaterial.Enable = False
        Return True
    End Function

    ''' <summary>
    ''' Walks the rows and applies each one: checked rows are created or updated, unchecked rows
    ''' that carry an ID are deactivated after confirmation.
    ''' </summary>
    Public Overrides Sub Save(p As Panel)
        Dim c As Object
        For Each c In p.Controls
            Dim cMaterial As MaterialObj = c

            If cMaterial.CheckBox1.Checked Then
                ' A row with an Item number is an existing material; its setters resolve supplier,
                ' client code and unit text into IDs.
                If Not (cMaterial.Item.Text = "") Then
                    Dim LocMaterial As MaterialClass
                    LocMaterial = getElement(Convert.ToInt32(cMaterial.Item.Text))
                    LocMaterial.CodigoCliente = cMaterial.Codigo.Text
                    LocMaterial.Description = cMaterial.Description.Text
                    LocMaterial.Fornecedor = cMaterial.Fornecedor.Text
                    LocMaterial.CodigoFornecedor = cMaterial.FCodigo.Text
                    LocMaterial.Und = cMaterial.Und.Text
                    LocMaterial.Enable = True
                    ' The text was already confirmed convertible by Validar's weight check when
                    ' that ran first.
                    LocMaterial.Peso = Convert.ToDouble(cMaterial.Peso.Text)
                Else
                    Dim NMaterial As MaterialClass
                    ' A row without an Item number is new and gets the next ID before being added.
                    NMaterial = New MaterialClass(getNewID, mControl)
                    NMaterial.CodigoCliente = cMaterial.Codigo.Text
                    NMaterial.Description = cMaterial.Description.Text
                    NMaterial.Fornecedor = cMaterial.Fornecedor.Text
                    NMaterial.CodigoFornecedor = cMaterial.FCodigo.Text
                    NMaterial.Und = cMaterial.Und.Text
                    NMaterial.Peso = Convert.ToDouble(cMaterial.Peso.Text)
                    NMaterial.Enable = True
                    Add(NMaterial)
                End If
            Else
                If Not (cMaterial.Item.Text = "") Then
                    ' Non-numeric Item text falls back to ID 0, which then goes through Exist like
                    ' any other ID.
                    Dim ID As Integer = 0
                    Try
                        ID = Convert.ToInt32(cMaterial.Item.Text)
                    Catch ex As Exception
                        MsgBox("O valor do item [" & cMaterial.Item.Text & "] não é um valor numérico")
                        ID = 0
                    End Try

                    If Exist(ID) Then
                        If ValidRemove(ID) Then
                            Remove(ID)
                        End If
                    End If
                End If
            End If
        Next
        ' Rebuilding the panel from the stored items drops deactivated materials and locks the
        ' saved rows again.
        AddControls(p)
    End Sub

    ''' <summary>
    ''' Clears the panel, adds one row per enabled item and then lays the rows out.
    ''' </summary>
    Public Overrides Sub AddControls(p As Panel)
        p.Controls.Clear()
        IOFunction(Function(c As MaterialClass)
                       Return c.AddControl(p)
                   End Function)
        Organizar(p)
    End Sub

    ''' <summary>
    ''' Adds a blank row with supplier and unit combos filled; its empty Item text makes Save treat
    ''' it as a new material.
    ''' </summary>
    Overrides Sub AddItem(p As Panel)
        Dim mObj As New MaterialObj
        mControl.ControlFornecedor.AddComboBox(mObj.Fornecedor)
        mControl.ControlUnidade.AddComboBox(mObj.Und)
        p.Controls.Add(mObj)
        Organizar(p)
    End Sub

    ''' <summary>
    ''' Refills the combo with the description of every item in Lista, disabled ones included.
    ''' </summary>
    Overloads Sub AddComboBox(ByVal cbox As ComboBox)
        cbox.Items.Clear()
        Dim cI As MaterialClass
        For Each cI In Lista
            cbox.Items.Add(cI.Description)
        Next
    End Sub

    ''' <summary>
    ''' Same refill as the ComboBox overload, for toolbar combo boxes.
    ''' </summary>
    Overloads Sub AddComboBox(ByVal cbox As ToolStripComboBox)
        cbox.Items.Clear()
        Dim cI As MaterialClass
        For Each cI In Lista
            cbox.Items.Add(cI.Description)
        Next
    End Sub

    ''' <summary>
    ''' Appends one checked, unnumbered row per usable line, so Save later creates them as new
    ''' materials; existing rows are kept.
    ''' </summary>
    Overrides Sub Importar(p As Panel)
        Dim oDialog As New OpenFileDialog()
        oDialog.Filter = "CSV Files (*.csv)|*.csv|All Files (*.*)|*.*"
        Dim LinhaRead As String
        Dim ImportFile As StreamReader

        If oDialog.ShowDialog(Main) = DialogResult.OK Then
            Dim FileName As String = oDialog.FileName

            ' The file is decoded as UTF-8, as Exportar writes it.
            ImportFile = My.Computer.FileSystem.OpenTextFileReader(FileName, Encoding.UTF8)
            Do
                LinhaRead = ImportFile.ReadLine()
                ' At end of file ReadLine gives Nothing and Split throws; the empty Catch swallows
                ' that and any other failing line, and the loop condition then ends the read.
                Try
                    Dim Itens As String() = (LinhaRead.Split(";"c))

                    ' Columns are code, supplier code, description, supplier, weight and unit,
                    ' matching Exportar; a line from Exportar such as "A;B;C;D;1.5;kg;" splits
                    ' into seven pieces.
                    If Itens.Length > 4 Then
                        Dim cMaterial As New MaterialObj
                        cMaterial.Codigo.Text = Itens(0)
                        cMaterial.FCodigo.Text = Itens(1)
                        cMaterial.Description.Text = Itens(2)
                        cMaterial.Fornecedor.Text = Itens(3)
                        cMaterial.Peso.Text = Itens(4)
                        cMaterial.Und.Text = Itens(5)
                        ' Imported rows are checked so Validar and Save process them.
                        cMaterial.CheckBox1.Checked = True

                        p.Controls.Add(cMaterial)
                    End If
                Catch ex As Exception

                End Try
            Loop Until LinhaRead Is Nothing
            ImportFile.Close()
            Organizar(p)
            MsgBox("Importado!")
        End If
    End Sub

    ''' <summary>
    ''' Writes every row on the panel, checked or not, as one semicolon-separated line.
    ''' </summary>
    Overrides Sub Exportar(p As Panel)
        Dim oDialog As New SaveFileDialog()

        oDialog.Filter = "CSV Files (*.csv)|*.csv|All Files (*.*)|*.*"
        If oDialog.ShowDialog(Main) = DialogResult.OK Then
            Dim FileName As String = oDialog.FileName

            Dim NewFile As StreamWriter
            ' The second argument is False, so exporting to an existing file replaces its content.
            NewFile = My.Computer.FileSystem.OpenTextFileWriter(FileName, False)

            Dim c As Object
            For Each c In p.Controls
                Dim cMaterial As MaterialObj = c
                ' The trailing semicolon adds an empty seventh field, which Importar ignores.
                NewFile.WriteLine(cMaterial.Codigo.Text & ";" & cMaterial.FCodigo.Text & ";" & cMaterial.Description.Text & ";" & cMaterial.Fornecedor.Text & ";" & cMaterial.Peso.Text & ";" & cMaterial.Und.Text & ";")
            Next

            NewFile.Close()
            MsgBox("Exportado!")
        End If
    End Sub

End Class
