' Holds one stock line of a material in an almoxarifado: current and initial quantity, the entry
' it came from, and lists of movement and consumption ids. It writes itself to a binary stream
' ahead of the BaseClass data. It uses the MasterControl collections given at construction to turn
' its stored ids into descriptions and to turn descriptions back into ids. AddControl and
' ShowMoviments present it in the UI.
Imports System.IO

Public Class MaterialItemClass
    Inherits BaseClass
    Dim _id_material As Integer
    Dim _id_almoxarifado As Integer
    Dim _qtd_inicial As Integer
    Dim _qtd_atual As Integer
    Dim _id_entrada As Integer
    ''' <summary>
    ''' Ids of movement records, resolved through ControlMovimentMaterial in ShowMoviments; kept in
    ''' the order added, with duplicates allowed.
    ''' </summary>
    Dim _moviment_id As New List(Of Integer)
    Dim _consumo_id As New List(Of Integer)

    ''' <summary>
    ''' Shared MasterControl behind every lookup below; it is set only in New.
    ''' </summary>
    Dim mControle As MasterControl

    Sub New(ByVal id As Integer, ByVal m As MasterControl)
        MyBase.New(id)
        mControle = m
    End Sub

    Sub Add(ByVal id_mat_mov As Integer)
        _moviment_id.Add(id_mat_mov)
    End Sub

    Sub Add_Consumo(ByVal id_consumo As Integer)
        _consumo_id.Add(id_consumo)
    End Sub

    ''' <summary>
    ''' Reads in exactly the order Write emits: five Int32 values, a count and that many movement
    ''' ids, a count and that many consumption ids, then the BaseClass part. Both lists are cleared
    ''' first, so reading into a reused object does not append to old ids.
    ''' </summary>
    Public Overrides Function Read(ByVal reader As BinaryReader) As Boolean
        _id_material = reader.ReadInt32
        _id_almoxarifado = reader.ReadInt32
        _qtd_inicial = reader.ReadInt32
        _qtd_atual = reader.ReadInt32
        _id_entrada = reader.ReadInt32

        _moviment_id.Clear()
        Dim qtd_mov As Integer = reader.ReadInt32
        For i As Integer = 0 To qtd_mov - 1
            _moviment_id.Add(reader.ReadInt32)
        Next

        _consumo_id.Clear()
        qtd_mov = reader.ReadInt32
        For i As Integer = 0 To qtd_mov - 1
            _consumo_id.Add(reader.ReadInt32)
        Next

        Return MyBase.Read(reader)
    End Function

    ''' <summary>
    ''' Layout must stay in step with Read; for example, two movements and no consumptions produce
    ''' five values, then 2, the two ids, 0, and finally the base data.
    ''' </summary>
    Public Overrides Function Write(ByVal writer As BinaryWriter) As Boolean
        writer.Write(_id_material)
        writer.Write(_id_almoxarifado)
        writer.Write(_qtd_inicial)
        writer.Write(_qtd_atual)
        writer.Write(_id_entrada)

        writer.Write(_moviment_id.Count)
        For Each m As Integer In _moviment_id
            writer.Write(m)
        Next

        writer.Write(_consumo_id.Count)
        For Each m As Integer In _consumo_id
            writer.Write(m)
        Next

        Return MyBase.Write(writer)
    End Function

    Public Property ID_Material() As Integer
        Get
            Return _id_material
        End Get
        Set(ByVal value As Integer)
            _id_material = value
        End Set
    End Property

    Public Property ID_Entrada() As Integer
        Get
            Return _id_entrada
        End Get
        Set(ByVal value As Integer)
            _id_entrada = value
        End Set
    End Property

    Public Property ID_Almoxarifado() As Integer
        Get
            Return _id_almoxarifado
        End Get
        Set(ByVal value As Integer)
            _id_almoxarifado = value
        End Set
    End Property

    Public Property Almoxarifado() As String
        Get
            Dim mAlmoxarifado As BaseClass = Nothing
            ' When the stored id is not found, the user sees a message box and the getter falls
            ' through to the placeholder text, which moveMat and aplicMat then compare as if it
            ' were a description.
            mAlmoxarifado = mControle.ControlAlmoxarifado.getElement(_id_almoxarifado)

            If IsNothing(mAlmoxarifado) Then
                MsgBox("Objeto é nulo!")
            Else
                Return mAlmoxarifado.Description
            End If

            Return "Objeto está nulo!"
        End Get
        Set(ByVal value As String)
            Dim mAlmoxarifado As BaseClass = Nothing
            ' The setter looks up by description, not by id; an unknown description shows a
            ' message box and leaves _id_almoxarifado unchanged.
            mAlmoxarifado = mControle.ControlAlmoxarifado.getElement(value)

            If IsNothing(mAlmoxarifado) Then
                MsgBox("Objeto é nulo!")
            Else
                _id_almoxarifado = mAlmoxarifado.ID
            End If
        End Set
    End Property

    Public Property Quantidade() As Integer
        Get
            Return _qtd_atual
        End Get
        Set(ByVal value As Integer)
            _qtd_atual = value
        End Set
    End Property

    Public Property QuantidadeInicial() As Integer
        Get
            Return _qtd_inicial
        End Get
        Set(ByVal value As Integer)
            _qtd_inicial = value
        End Set
    End Property

    ''' <summary>
    ''' Looks the material up by its description, taken from Material, not by _id_material. With no
    ''' such material it gives Material's placeholder text.
    ''' </summary>
    Public ReadOnly Property Unidade As String
        Get
            Dim mMaterial As MaterialClass = mControle.ControlMaterial.getElement(Material)
            If IsNothing(mMaterial) Then Return "Objeto está nulo!"
            Return mMaterial.Und
        End Get
    End Property

    ''' <summary>
    ''' Resolves through the Material description, the same way Unidade does, so an unknown
    ''' _id_material first raises the message box in the Material getter.
    ''' </summary>
    Public ReadOnly Property CodigoCliente As String
        Get
            Dim mMaterial As MaterialClass = mControle.ControlMaterial.getElement(Material)
            If IsNothing(mMaterial) Then Return "Objeto está nulo!"
            Return mMaterial.CodigoCliente
        End Get
    End Property

    Public Property Material() As String
        Get
            Dim mMaterial As MaterialClass = Nothing
            mMaterial = mControle.ControlMaterial.getElement(_id_material)

            If IsNothing(mMaterial) Then
                MsgBox("Objeto é nulo!")
            Else
                Return mMaterial.Description
            End If

            Return "Objeto está nulo!"
        End Get
        Set(ByVal value As String)
            Dim mMaterial As MaterialClass = Nothing
            ' The setter matches by description; the collection's Add relies on this to set
            ' _id_material, which stays as it was when nothing matches.
            mMaterial = mControle.ControlMaterial.getElement(value)

            If IsNothing(mMaterial) Then
                MsgBox("Objeto é nulo!")
            Else
                _id_material = mMaterial.ID
            End If
        End Set
    End Property

    ''' <summary>
    ''' Builds one display row from the resolved descriptions, so a dangling material or storeroom
    ''' id pops a message box during rendering; the row starts checked and the function always
    ''' returns True.
    ''' </summary>
    Public Overrides Function AddControl(ByVal p As System.Windows.Forms.Panel) As Boolean
        Dim mObj As New MaterialObj_Item
        mObj.Description.Text = Material
        mObj.Qtd.Text = Quantidade.ToString
        mObj.Almo.Text = Almoxarifado
        mObj.Item.Text = ID
        mObj.CheckBox1.Checked = True
        mObj.mControl = mControle

        p.Controls.Add(mObj)

        Return True
    End Function

    Sub ShowMoviments()
        Dim mov As MovimentClass

        ' Shows one message box per movement id, in stored order; ids with no matching movement
        ' are reported rather than skipped.
        For Each id As Integer In _moviment_id
            mov = mControle.ControlMovimentMaterial.getElement(id)
            If IsNothing(mov) Then
                MsgBox("ID: " & id & " Objeto é nulo!")
            Else
                MsgBox("ID: " & id & " " & mov.Data & " " & mov.Description & " [" & mov.AlmoxarifadoOrigem _
                       & " --> " & mov.AlmoxarifadoDestino & "]")
            End If

        Next

        ' Checked after the loop, so an item with no movements gets exactly one message.
        If _moviment_id.Count = 0 Then
            MsgBox("Nenhuma movimentação para esse item!")
        End If

    End Sub
End Class
