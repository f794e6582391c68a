''' <summary>
''' Base of every register: keeps the records of one kind in a list, with the register's name and the
''' MasterControl that holds all registers.
''' </summary>
Public MustInherit Class GenericClassControl(Of T As BaseClass)
    Inherits GFormClass
    Private _name As String
    Private _controle As MasterControl
    Private _lista As New List(Of T)

    Public Sub New(ByVal Name As String, ByVal controle As MasterControl)
        _name = Name
        _controle = controle
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return _name
        End Get
    End Property

    Public ReadOnly Property mControl() As MasterControl
        Get
            Return _controle
        End Get
    End Property

    Public ReadOnly Property Lista() As List(Of T)
        Get
            Return _lista
        End Get
    End Property

    Public ReadOnly Property Length() As Integer
        Get
            Return _lista.Count
        End Get
    End Property

    Public Sub Clear()
        _lista.Clear()
    End Sub

    Public Sub Add(ByVal item As T)
        _lista.Add(item)
    End Sub

    Public Function Exist(ByVal predicate As Predicate(Of T)) As Boolean
        Return _lista.Exists(predicate)
    End Function

    ''' <summary>
    ''' The first record that matches, or Nothing when none does.
    ''' </summary>
    Public Function getElement(ByVal predicate As Predicate(Of T)) As T
        Return _lista.Find(predicate)
    End Function

    ''' <summary>
    ''' Calls func on every record in list order, the order that Write, Read and AddControls rely on.
    ''' </summary>
    Public Sub IOFunction(ByVal func As Func(Of T, Boolean))
        For Each item As T In _lista
            func(item)
        Next
    End Sub

    Public MustOverride Function Write(ByVal writer As System.IO.BinaryWriter) As Boolean

    Public MustOverride Function Read(ByVal reader As System.IO.BinaryReader) As Boolean

    Public Overridable Function Remove(ByVal id As Integer) As Boolean
        Return _lista.RemoveAll(Function(item As T) item.ID = id) > 0
    End Function

    Public Overridable Function ValidRemove(ByVal id As Integer) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Opens the register window, titled with the register's name.
    ''' </summary>
    Public Overloads Sub AddGForm(ByVal f As Form)
        AddGForm(f, _name)
    End Sub
End Class
