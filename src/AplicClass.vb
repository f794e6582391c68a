''' <summary>
''' An application of material: lots taken from a warehouse and consumed into an equipment type. It
''' keeps the date as text, the warehouse and equipment IDs and the IDs of the lots applied. The
''' application type lives in the base Description.
''' </summary>
Public Class AplicClass
    Inherits BaseClass
    Private _data As String
    Private _id_almoxaridado_origem As Integer
    Private _id_equipamento_destino As Integer
    Private _itens As New List(Of Integer)
    Private mControle As MasterControl

    Public Sub New(ByVal id As Integer, ByVal m As MasterControl)
        MyBase.New(id)
        mControle = m
    End Sub

    Public Sub Add(ByVal id_mat As Integer)
        _itens.Add(id_mat)
    End Sub

    ''' <summary>
    ''' Reads in the order Write puts them: date, warehouse, equipment, item count, item IDs, then the
    ''' base fields.
    ''' </summary>
    Public Overrides Function Read(ByVal reader As System.IO.BinaryReader) As Boolean
        _data = reader.ReadString
        _id_almoxaridado_origem = reader.ReadInt32
        _id_equipamento_destino = reader.ReadInt32
        _itens.Clear()
        Dim c As Integer = reader.ReadInt32
        For i As Integer = 0 To c - 1
            _itens.Add(reader.ReadInt32)
        Next
        Return MyBase.Read(reader)
    End Function

    Public Overrides Function Write(ByVal writer As System.IO.BinaryWriter) As Boolean
        writer.Write(_data)
        writer.Write(_id_almoxaridado_origem)
        writer.Write(_id_equipamento_destino)
        writer.Write(_itens.Count)
        For Each i As Integer In _itens
            writer.Write(i)
        Next
        Return MyBase.Write(writer)
    End Function

    Public ReadOnly Property ListaID_Itens As List(Of Integer)
        Get
            Return _itens
        End Get
    End Property

    Public Property Data() As String
        Get
            Return _data
        End Get
        Set(ByVal value As String)
            _data = value
        End Set
    End Property

    Public Property AlmoxarifadoOrigem() As String
        Get
            Dim almo As BaseClass = mControle.ControlAlmoxarifado.getElement(_id_almoxaridado_origem)
            If IsNothing(almo) Then
                MsgBox("Objeto é nulo!")
                Return "Objeto está nulo!"
            End If
            Return almo.Description
        End Get
        Set(ByVal value As String)
            Dim almo As BaseClass = mControle.ControlAlmoxarifado.getElement(value)
            If IsNothing(almo) Then
                MsgBox("Objeto é nulo!")
            Else
                _id_almoxaridado_origem = almo.ID
            End If
        End Set
    End Property

    Public Property EquipamentoDestino() As String
        Get
            Dim equip As BaseClass = mControle.ControlTipoEquipamento.getElement(_id_equipamento_destino)
            If IsNothing(equip) Then
                MsgBox("Objeto é nulo!")
                Return "Objeto está nulo!"
            End If
            Return equip.Description
        End Get
        Set(ByVal value As String)
            Dim equip As BaseClass = mControle.ControlTipoEquipamento.getElement(value)
            If IsNothing(equip) Then
                MsgBox("Objeto é nulo!")
            Else
                _id_equipamento_destino = equip.ID
            End If
        End Set
    End Property

    ''' <summary>
    ''' One read-only row: ID, type, date, equipment under the destination header and the warehouse
    ''' under the origin header.
    ''' </summary>
    Public Overrides Function AddControl(ByVal p As System.Windows.Forms.Panel) As Boolean
        Dim m As New MovimentMaterialObj
        m.Item.Text = Me.ID.ToString
        m.Tipo.Text = Me.Description
        m.Data.Text = Data
        m.CheckBox1.Checked = True
        m.Almo_Origem.Text = AlmoxarifadoOrigem
        m.Almo_Destino.Text = EquipamentoDestino
        m.Item.Enabled = False
        m.Tipo.Enabled = False
        m.Data.Enabled = False
        m.Detalhe.Enabled = False
        m.CheckBox1.Enabled = False
        m.Almo_Origem.Enabled = False
        m.Almo_Destino.Enabled = False
        m.Modificar.Enabled = False
        p.Controls.Add(m)
        Return True
    End Function
End Class
