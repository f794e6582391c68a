''' <summary>
''' Represents one stock movement: a date text, an origin and a destination warehouse ID, and the
''' IDs of the material items moved. It also builds the movement's list row and its detail view.
''' Read and Write stream these fields in one fixed order before handing off to the base class, so
''' the two must change together. The warehouse properties convert between stored IDs and
''' descriptions through the master control's warehouse collection. AddControl wires each list row's
''' Modificar button to ItemShow, which resolves every stored item ID through the material item
''' collection to rebuild a grouped, read-only form.
''' </summary>
Public Class MovimentClass
    Inherits BaseClass
    ''' <summary>
    ''' The date is kept as the entered text, not parsed. ItemShow copies it into both the form's
    ''' text box and its date picker.
    ''' </summary>
    Private _data As String
    ''' <summary>
    ''' Warehouse IDs are resolved to descriptions only on demand, by the AlmoxarifadoOrigem and
    ''' AlmoxarifadoDestino properties.
    ''' </summary>
    Private _id_almoxaridado_origem As Integer
    Private _id_almoxaridado_destino As Integer
    ''' <summary>
    ''' Material item IDs are kept in insertion order, and duplicates are allowed. In ItemShow each
    ''' entry counts as one pallet.
    ''' </summary>
    Private _itens As New List(Of Integer)
    Private mControle As MasterControl

    Public Sub New(ByVal id As Integer, ByVal m As MasterControl)
        MyBase.New(id)
        mControle = m
    End Sub


    ''' <summary>
    ''' Only appends: nothing checks that the ID exists or is already in the list.
    ''' </summary>
    Public Sub Add(ByVal id_mat As Integer)
        _itens.Add(id_mat)
    End Sub


    ''' <summary>
    ''' Field order must mirror Write: date, origin, destination, item count, item IDs, then the
    ''' base fields. Both warehouse IDs take 4 bytes as written.
    ''' </summary>
    Public Overrides Function Read(ByVal reader As System.IO.BinaryReader) As Boolean
        _data = reader.ReadString
        _id_almoxaridado_origem = reader.ReadUInt32
        _id_almoxaridado_destino = reader.ReadUInt32
        '***
        _itens.Clear()
        ' The list is cleared first so that a repeated Read replaces the items rather than
        ' appending. A count of 0 or less reads no IDs.
        Dim c As Integer = reader.ReadInt32
        For i As Integer = 0 To c - 1
            _itens.Add(reader.ReadInt32)
        Next
        '***
        Return MyBase.Read(reader)

    End Function

    ''' <summary>
    ''' The length prefix tells Read how many Int32 IDs follow. For example, items {4, 9} are
    ''' written as 2, 4, 9.
    ''' </summary>
    Public Overrides Function Write(ByVal writer As System.IO.BinaryWriter) As Boolean
        writer.Write(_data)
        writer.Write(_id_almoxaridado_origem)
        writer.Write(_id_almoxaridado_destino)
        '***
        writer.Write(_itens.Count)
        For Each i As Integer In _itens
            writer.Write(i)
        Next
        '***
        Return MyBase.Write(writer)
    End Function

    ''' <summary>
    ''' Hands out the live list, so changes made by the caller alter this movement directly.
    ''' </summary>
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

    ''' <summary>
    ''' The getter looks up the stored ID in the warehouse collection and returns its description.
    ''' If nothing is found it shows a message box and returns the fixed text "Objeto está nulo!".
    ''' The setter looks up the given text and stores the found ID; if nothing is found it shows a
    ''' message and keeps the previous ID.
    ''' </summary>
    Public Property AlmoxarifadoOrigem() As String
        Get
            Dim almo As BaseClass = Nothing
            almo = mControle.ControlAlmoxarifado.getElement(_id_almoxaridado_origem)
            If IsNothing(almo) = True Then
                MsgBox("Objeto é nulo!")
            Else
                Return almo.Description
            End If
            Return "Objeto está nulo!"
        End Get
        Set(ByVal value As String)
            Dim almo As BaseClass = Nothing
            almo = mControle.ControlAlmoxarifado.getElement(value)
            If IsNothing(almo) = True Then
                MsgBox("Objeto é nulo!")
            Else
                _id_almoxaridado_origem = almo.ID
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same lookup and fallback as AlmoxarifadoOrigem, applied to the destination ID.
    ''' </summary>
    Public Property AlmoxarifadoDestino() As String
        Get
            Dim almo As BaseClass = Nothing
            almo = mControle.ControlAlmoxarifado.getElement(_id_almoxaridado_destino)
            If IsNothing(almo) = True Then
                MsgBox("Objeto é nulo!")
            Else
                Return almo.Description
            End If
            Return "Objeto está nulo!"
        End Get
        Set(ByVal value As String)
            Dim almo As BaseClass = Nothing
            almo = mControle.ControlAlmoxarifado.getElement(value)
            If IsNothing(almo) = True Then
                MsgBox("Objeto é nulo!")
            Else
                _id_almoxaridado_destino = almo.ID
            End If
        End Set
    End Property

 
    ''' <summary>
    ''' Builds one list row with every field disabled; the only live control is Modificar, which
    ''' opens ItemShow for this movement. Reading the warehouse properties here can pop up one
    ''' message box per row when an ID no longer resolves. Always returns True.
    ''' </summary>
    Public Overrides Function AddControl(ByVal p As System.Windows.Forms.Panel) As Boolean
        Dim m As New MovimentMaterialObj
        m.Item.Text = Me.ID.ToString
        m.Item.Enabled = False
        m.Tipo.Text = Me.Description
        m.Data.Text = Data
        m.CheckBox1.Checked = True
        m.Almo_Origem.Text = AlmoxarifadoOrigem
        m.Almo_Destino.Text = AlmoxarifadoDestino
        m.Tipo.Enabled = False
        m.Data.Enabled = False
        m.Detalhe.Enabled = False
        m.CheckBox1.Enabled = False
        m.Almo_Origem.Enabled = False
        m.Almo_Destino.Enabled = False
        '***
        AddHandler m.Modificar.Click, AddressOf ItemShow
        '***
        p.Controls.Add(m)
        Return True
    End Function

    ''' <summary>
    ''' Lays out five bordered column labels from left to right, each as tall as the panel, with
    ''' 2-pixel gaps. The widths are 90, 500, 44, 100 and 60 at x = 0, 92, 594, 640 and 742 (for
    ''' example, 92 + 500 + 2 = 594).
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

    Public Sub FormAddSubItem(ByVal sender As Object, ByVal e As EventArgs)
        ' The sender is late-bound, and the form found through its Owner must be a MovForm or the
        ' conversion throws. This handler only re-lays out Panel3.
        Dim f As MovForm = sender.Owner.FindForm
        f.Organizar(f.Panel3)
    End Sub

    ''' <summary>
    ''' Groups this movement's items by material description, then by package multiple
    ''' (QuantidadeInicial), with each stored item ID adding one pallet. For example, items of one
    ''' material with multiples 50, 50 and 20 give one row with a sub-row of 50 holding 2 pallets
    ''' and a sub-row of 20 holding 1.
    ''' </summary>
    Public Sub ItemShow(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim f As New MovForm
        f.MdiParent = Main
        f.Text = "Movimentação de Materiais [ " & Me.ID & " ]"
        f.tipoEntrada.Text = Me.Description
        f.Almo_Origem.Text = Me.AlmoxarifadoOrigem
        f.Almo_Destino.Text = Me.AlmoxarifadoDestino
        f.Data.Text = Me.Data
        f.DateTimePicker1.Text = Me.Data
        '***
        f.tipoEntrada.Enabled = False
        f.Almo_Origem.Enabled = False
        f.Almo_Destino.Enabled = False
        f.Data.Enabled = False
        f.DateTimePicker1.Enabled = False
        ' The header goes into Panel2 so that Panel3 holds only EntradaItemObj rows, which the
        ' loop below casts every control to.
        Head(f.Panel2)
        '***
        For Each i As Integer In _itens
            Dim mat As MaterialItemClass

            mat = mControle.ControlMaterial_Item.getElement(i)
            Dim flag_adicionar As Boolean = True
            ' Scans the existing rows for one with the same material description; flag_adicionar
            ' stays True only if none matches. SomarTotal runs on every row visited, whether it
            ' matched or not.
            For Each m As EntradaItemObj In f.Panel3.Controls
                If m.MatDescription.Text = mat.Material Then
                    flag_adicionar = False
                    Dim flag As Boolean = True
                    'Existe o material
                    For Each u As UserControl1 In m.Panel1.Controls
                        If u.multiploEmbalagem.Text = mat.QuantidadeInicial.ToString Then
                            Dim c As Integer = 0
                            c = Convert.ToInt32(u.qtdPalhetes.Text)
                            c = c + 1
                            u.qtdPalhetes.Text = c.ToString
                            flag = False
                        End If
                    Next


                    ' No sub-row had this multiple, so one is added with 1 pallet. PerformClick
                    ' fires the row's btAtualizar handlers, including the FormAddSubItem handler
                    ' attached when the row was created.
                    If flag = True Then
                        Dim u As New UserControl1
                        u.Enabled = False
                        u.qtdPalhetes.Text = "1"
                        u.multiploEmbalagem.Text = mat.QuantidadeInicial.ToString
                        u.Unidade.Text = mat.Unidade
                        m.Panel1.Controls.Add(u)
                        m.btAtualizar.PerformClick()
                        f.Organizar(f.Panel3)
                        flag = False
                    End If

                End If

                m.SomarTotal()
            Next

            ' This is the first item of this material, so a new row is created with one 1-pallet
            ' sub-row. Its btAtualizar is hooked to FormAddSubItem so that later refreshes re-lay
            ' out Panel3.
            If flag_adicionar = True Then
                Dim m As New EntradaItemObj
                m.MatDescription.Text = mat.Material
                m.CodText.Text = mat.CodigoCliente
                m.UndText.Text = mat.Unidade
                m.mControle = mControle
                AddHandler m.btAtualizar.Click, AddressOf FormAddSubItem
                Dim u As New UserControl1
                u.Enabled = False
                u.qtdPalhetes.Text = "1"
                u.multiploEmbalagem.Text = mat.QuantidadeInicial.ToString
                m.Panel1.Controls.Add(u)
                u.Unidade.Text = mat.Unidade
                f.Panel3.Controls.Add(m)
                f.Organizar(f.Panel3)
            End If


        Next

        f.Show()



    End Sub


    Public Sub Show()
        Dim mens As String
        ' Builds one line per item: ID, material, quantity and unit. mens starts as Nothing, which
        ' VB string concatenation treats as empty.
        For Each i As Integer In _itens
            Dim m As MaterialItemClass
            m = mControle.ControlMaterial_Item.getElement(i)
            mens = mens & "Item: " & i.ToString & " - " & m.Material & " " & m.Quantidade.ToString & " " & m.Unidade & vbNewLine
        Next

        MsgBox(mens, MsgBoxStyle.OkOnly, "Movimentação ID: " & Me.ID.ToString)
    End Sub


End Class
