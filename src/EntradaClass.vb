''' <summary>
''' Holds one entry record on top of BaseClass: a date, a stored almoxarifado ID, a type and a list
''' of material item IDs, with MasterControl used to resolve those IDs. Write and Read handle these
''' fields before the BaseClass data, so both must keep the same order. AddControl adds a read-only
''' summary row to a panel, and its Modificar button opens ItemShow. ItemShow fills an EntradaForm,
''' grouping the listed items by material and by package quantity. Show lists the items in a message
''' box.
''' </summary>
Public Class EntradaClass
    Inherits BaseClass

    Private _data_entrada As String
    ''' <summary>
    ''' Only the ID is stored; the Almoxarifado property converts between it and a description
    ''' through ControlAlmoxarifado.
    ''' </summary>
    Private _id_almoxaridado As Integer
    Private _tipo As String
    ''' <summary>
    ''' IDs of entries in ControlMaterial_Item; duplicates are allowed, and ItemShow counts them as
    ''' extra packages.
    ''' </summary>
    Private _itens As New List(Of Integer)

    ''' <summary>
    ''' Used by the Almoxarifado property, ItemShow and Show for lookups; it is not serialized, so
    ''' it can only come from the constructor.
    ''' </summary>
    Private mControle As MasterControl
    Public Sub New(id As Integer, m As MasterControl)
        MyBase.New(id)
        mControle = m
    End Sub

    Public Sub Add(id_mat As Integer)
        _itens.Add(id_mat)
    End Sub

    Public Overrides Function Read(reader As IO.BinaryReader) As Boolean
        _data_entrada = reader.ReadString
        _id_almoxaridado = reader.ReadUInt32

        _tipo = reader.ReadString
        'Itens
        _itens.Clear()
        ' The count precedes the IDs; for example, items 4 and 9 are stored as 2, 4, 9.
        Dim c As Integer = reader.ReadInt32
        For i As Integer = 0 To c - 1
            _itens.Add(reader.ReadInt32)
        Next

        ' BaseClass data follows this class's fields, mirroring the order in Write.
        Return MyBase.Read(reader)
    End Function

    Public Overrides Function Write(writer As IO.BinaryWriter) As Boolean
        writer.Write(_data_entrada)
        writer.Write(_id_almoxaridado)
        writer.Write(_tipo)
        'Itens
        writer.Write(_itens.Count)
        For Each i As Integer In _itens
            writer.Write(i)
        Next
        Return MyBase.Write(writer)
    End Function
    ''' <summary>
    ''' Returns the internal list itself, so changes made through it alter what Write stores.
    ''' </summary>
    Public ReadOnly Property ListaID_Itens As List(Of Integer)
        Get
            Return Me._itens
        End Get
    End Property

    Public Property Data As String
        Get
            Return Me._data_entrada
        End Get
        Set(value As String)
            Me._data_entrada = value
        End Set
    End Property

    Public Property Tipo As String
        Get
            Return Me._tipo

        End Get
        Set(value As String)
            Me._tipo = value
        End Set
    End Property

    Public Property Almoxarifado() As String
        Get
            ' When the lookup returns Nothing, an error is shown and the placeholder text below is
            ' returned instead of a description.
            Dim g As BaseClass = Nothing
            g = mControle.ControlAlmoxarifado.getElement(_id_almoxaridado)
            If IsNothing(g) Then
                MsgError("Almoxarifado não existe ou está nulo!")
            Else
                Return g.Description
            End If
            Return "Objeto está nulo!"
        End Get
        Set(value As String)
            Dim g As BaseClass = Nothing
            ' Looks up by description; if the lookup returns Nothing, the stored ID stays
            ' unchanged after the error.
            g = mControle.ControlAlmoxarifado.getElement(value)
            If IsNothing(g) Then
                MsgError("Almoxarifado não existe ou está nulo!")
            Else
                _id_almoxaridado = g.ID
            End If
        End Set
    End Property


    Public Overrides Function AddControl(p As Panel) As Boolean
        ' Every field and the check box are disabled, so the row is view-only; details are reached
        ' through the Modificar button.
        Dim b As New EntradaMaterialObj
        b.Item.Text = ID.ToString
        b.Item.Enabled = False
        b.Tipo.Text = Tipo
        b.Detalhe.Text = Description
        b.Data.Text = Data
        b.Almo_Destino.Text = Almoxarifado
        b.CheckBox1.Checked = True
        b.Tipo.Enabled = False
        b.Data.Enabled = False
        b.Detalhe.Enabled = False
        b.Almo_Destino.Enabled = False
        b.CheckBox1.Enabled = False
        AddHandler b.Modificar.Click, AddressOf ItemShow
        p.Controls.Add(b)
        Return True
    End Function

    ''' <summary>
    ''' Columns sit left to right with 2-pixel gaps: 0+90 ends at 90, so the next starts at 92;
    ''' 92+500 leads to 594, 594+44 to 640, and 640+100 to 742. Each label spans the panel's full
    ''' height.
    ''' </summary>
    Sub Head(p As Panel)
        Dim b As New Label
        b.Text = "Código"
        b.BorderStyle = BorderStyle.FixedSingle
        b.TextAlign = ContentAlignment.MiddleCenter
        b.Location = New Point(0, 0)
        b.Size = New Size(90, p.Height)
        p.Controls.Add(b)

        b = New Label
        b.Text = "Material"
        b.BorderStyle = BorderStyle.FixedSingle
        b.TextAlign = ContentAlignment.MiddleCenter
        b.Location = New Point(92, 0)
        b.Size = New Size(500, p.Height)
        p.Controls.Add(b)

        b = New Label
        b.Text = ""
        b.BorderStyle = BorderStyle.FixedSingle
        b.TextAlign = ContentAlignment.MiddleCenter
        b.Location = New Point(594, 0)
        b.Size = New Size(44, p.Height)
        p.Controls.Add(b)

        b = New Label
        b.Text = "Unidade"
        b.BorderStyle = BorderStyle.FixedSingle
        b.TextAlign = ContentAlignment.MiddleCenter
        b.Location = New Point(640, 0)
        b.Size = New Size(100, p.Height)
        p.Controls.Add(b)

        b = New Label
        b.Text = "Total"
        b.BorderStyle = BorderStyle.FixedSingle
        b.TextAlign = ContentAlignment.MiddleCenter
        b.Location = New Point(742, 0)
        b.Size = New Size(60, p.Height)
        p.Controls.Add(b)
    End Sub

    ''' <summary>
    ''' Handler for btAtualizar on rows created by ItemShow; it re-lays out Panel3 of the
    ''' EntradaForm that holds the clicked control.
    ''' </summary>
    Sub FormAddSubItem(sender As Object, e As EventArgs)
        Dim f As EntradaForm = sender.Owner.FindForm
        f.Organizar(f.Panel3)
    End Sub


    Sub ItemShow(sender As Object, e As EventArgs)
        Dim f As New EntradaForm
        f.MdiParent = Main
        f.Text = "Entrada de Materiais [ " & ID & " ]"
        f.tipoEntrada.Text = Tipo
        f.ALMO.Text = Almoxarifado
        f.Data.Text = Data
        f.Referencia.Text = Description
        f.DateTimePicker1.Text = Data
        f.tipoEntrada.Enabled = False
        f.ALMO.Enabled = False
        f.Data.Enabled = False
        f.Referencia.Enabled = False
        f.DateTimePicker1.Enabled = False

        Head(f.Panel2)

        'Show Items
        For Each i As Integer In _itens
            Dim m As MaterialItemClass = mControle.ControlMaterial_Item.getElement(i)
            Dim isNewMat As Boolean = True
            For Each entradaItem As EntradaItemObj In f.Panel3.Controls
                If entradaItem.MatDescription.Text = m.Material Then
                    isNewMat = False
                    Dim isNewEmb As Boolean = True
                    For Each pn As UserControl1 In entradaItem.Panel1.Controls
                        If pn.multiploEmbalagem.Text = m.QuantidadeInicial.ToString Then
                            Dim v As Integer = 0
                            ' qtdPalhetes is only ever set from an integer in this method, so the
                            ' conversion reads back the running count.
                            v = Convert.ToInt32(pn.qtdPalhetes.Text)
                            v += 1
                            pn.qtdPalhetes.Text = v.ToString
                            isNewEmb = False
                        End If
                    Next
                    If isNewEmb Then
                        Dim v2 As New UserControl1
                        v2.Enabled = False
                        v2.qtdPalhetes.Text = "1"
                        v2.multiploEmbalagem.Text = m.QuantidadeInicial.ToString
                        v2.Unidade.Text = m.Unidade

                        entradaItem.Panel1.Controls.Add(v2)
                        ' Runs the row's click handlers, which for rows built below include
                        ' FormAddSubItem.
                        entradaItem.btAtualizar.PerformClick()
                        f.Organizar(f.Panel3)
                        isNewEmb = False
                    End If
                End If
                ' Totals are recalculated for every row in the panel on each scan, not only for
                ' the matched one.
                entradaItem.SomarTotal()
            Next
            If isNewMat Then
                Dim a As New EntradaItemObj
                a.MatDescription.Text = m.Material
                a.CodText.Text = m.CodigoCliente
                a.UndText.Text = m.Unidade
                a.mControle = mControle

                AddHandler a.btAtualizar.Click, AddressOf FormAddSubItem

                Dim d As New UserControl1
                d.Enabled = False
                d.qtdPalhetes.Text = "1"
                d.multiploEmbalagem.Text = m.QuantidadeInicial.ToString
                a.Panel1.Controls.Add(d)

                d.Unidade.Text = m.Unidade

                f.Panel3.Controls.Add(a)
                f.Organizar(f.Panel3)
            End If
        Next
        f.Show()
    End Sub
    Public Sub Show()
        Dim m As String
        For Each i As Integer In _itens
            Dim g As MaterialItemClass
            g = mControle.ControlMaterial_Item.getElement(i)
            ' Adds one line per item ID, in list order, with its material, quantity and unit.
            m &= ("Item: " & i.ToString & " - " & g.Material & " " & g.Quantidade.ToString & " " & g.Unidade & vbCrLf)
        Next
        MsgBox(m, , "Entrada " & ID.ToString)
    End Sub
End Class
