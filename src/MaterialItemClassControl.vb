' Keeps the collection of MaterialItemClass records, assigns their ids, and moves or consumes an
' item found by its material description, storeroom and exact quantity. Write and Read store the
' collection as a count followed by each item's own record. AddControls and AddItem render the
' items as rows in a panel.
Imports System.IO
Public Class MaterialItemClassControl
    Inherits GenericClassControl(Of MaterialItemClass)
    Sub New(ByVal Name As String, ByVal controle As MasterControl)
        MyBase.New(Name, controle)
        SetHead(New String() {"Item", "Código", "Código Fornecedor", "Descrição", "Fornecedor", "Qtd", "(S\N)", "Und.", "Almoxarifado"}, New MaterialObj_Item)
    End Sub

    Overloads Function getElement(ByVal id As Integer) As MaterialItemClass
        Return MyBase.getElement(Function(item As MaterialItemClass) item.ID = id)
    End Function

    ''' <summary>
    ''' The next id is one past the largest in use, so an empty list gives 1 and ids 3 and 7 give 8.
    ''' </summary>
    Private Function getNewID() As Integer
        Dim maxid As Integer = 0

        For Each item As MaterialItemClass In Lista
            If maxid <= item.ID Then maxid = item.ID
        Next
        Return maxid + 1
    End Function

    ''' <summary>
    ''' Moves the first item whose description, storeroom and current quantity all match, so a
    ''' partial quantity never matches; returns 0 when nothing matches. VB And evaluates both sides,
    ''' so both description getters run for every item of that material.
    ''' </summary>
    Function moveMat(ByVal matDescription As String, ByVal qtd As Integer, _
                     ByVal almoOrigem As String, ByVal almoDestino As String) As Integer
        For Each m As MaterialItemClass In Lista
            If m.Material = matDescription Then
                If m.Almoxarifado = almoOrigem And _
                    m.Quantidade = qtd Then
                    m.Almoxarifado = almoDestino
                    Return m.ID
                End If
            End If
        Next

        Return 0
    End Function

    ''' <summary>
    ''' Uses the same match as moveMat, but the item is used up: its quantity is set to 0 and it is
    ''' disabled, while its id and storeroom stay as they were.
    ''' </summary>
    Function aplicMat(ByVal matDescription As String, ByVal qtd As Integer, _
                     ByVal almoOrigem As String, ByVal almoDestino As String) As Integer
        For Each m As MaterialItemClass In Lista
            If m.Material = matDescription Then
                If m.Almoxarifado = almoOrigem And _
                    m.Quantidade = qtd Then
                    m.Quantidade = 0
                    m.Enable = False
                    Return m.ID
                End If
            End If
        Next

        Return 0
    End Function

    Overloads Function Add(ByVal MaterialDescription As String, ByVal Quantidade As Integer, _
                            ByVal AlmoxaridadoDescription As String, ByVal id_Entrada As Integer) As Integer
        Dim id As Integer = 0
        id = getNewID()

        Dim mMaterialItem As New MaterialItemClass(id, mControl)
        With mMaterialItem
            ' The setters resolve descriptions to ids, so an unknown description leaves that id at
            ' 0 after a message box.
            .Material = MaterialDescription
            .Quantidade = Quantidade
            .QuantidadeInicial = Quantidade
            .Almoxarifado = AlmoxaridadoDescription
            .ID_Entrada = id_Entrada
        End With
        MyBase.Add(mMaterialItem)

        Return id

    End Function

    Public Overrides Function Write(ByVal writer As BinaryWriter) As Boolean
        writer.Write(Length)
        IOFunction(Function(c As MaterialItemClass) c.Write(writer))
        Return True
    End Function

    Public Overrides Function Read(ByVal reader As BinaryReader) As Boolean
        ' Clears first, then creates qtd blank items with id 0, and each one reads its own record
        ' in the order Write produced them.
        Clear()

        Dim qtd As Integer = reader.ReadInt32

        For i As Integer = 0 To qtd - 1
            Add(New MaterialItemClass(0, mControl))
        Next

        IOFunction(Function(c As MaterialItemClass) c.Read(reader))

        Return True
    End Function

    Public Overrides Sub AddItem(ByVal p As System.Windows.Forms.Panel)
        Dim mMaterialObj_Item As New MaterialObj_Item
        mMaterialObj_Item.mControl = mControl
        mControl.ControlMaterial.AddComboBox(mMaterialObj_Item.Description)
        mControl.ControlAlmoxarifado.AddComboBox(mMaterialObj_Item.Almo)
        p.Controls.Add(mMaterialObj_Item)
        ' Organizar lays out the panel again after adding the new empty row, whose combo boxes
        ' were filled from the material and storeroom collections.
        Organizar(p)
    End Sub

    Public Overrides Sub AddControls(ByVal p As Panel)
        p.Controls.Clear()
        IOFunction(Function(c As MaterialItemClass) c.AddControl(p))
        Organizar(p)

    End Sub
End Class
