''' <summary>
''' Holds the ID, description and enabled flag shared by derived records, along with an error
''' prompt, binary persistence of the three fields and a display row. Write and Read handle the
''' fields in the same order: an Int32, a length-prefixed string and a Boolean. Any override must
''' keep the two in step.
''' </summary>
Public Class BaseClass
    Private _id As Integer
    Private _description As String = ""
    Private _enable As Boolean = True
    Public Sub New(ByVal id As Integer)
        _id = id
    End Sub

    Public Sub New(ByVal id As Integer, ByVal description As String)
        _id = id
        _description = description
    End Sub

    Public Sub MsgError(ByVal description As String)
        ' Prefixes the caller's text with this record's ID and stored description.
        MsgBox("Ocorreu um erro no item " & ID & " [" & _description & "] " & vbNewLine & description, , "Error")
    End Sub

    Public ReadOnly Property ID() As Integer
        Get
            Return _id
        End Get
    End Property

    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal Value As String)
            ' An empty value is refused with a message, and the description becomes the text
            ' "Null". The two-argument constructor sets the field directly and skips this check.
            If Not Value = "" Then

                _description = Value
            Else
                MsgBox("O valor da descrição do item " & _id & " não pode ser nulo!" & vbNewLine &
                        "O valor não será atribuido ao item!")
                _description = "Null"
            End If
        End Set
    End Property


    Public Property Enable() As Boolean
        Get
            Return _enable
        End Get
        Set(ByVal Value As Boolean)
            _enable = Value
        End Set
    End Property

#Region "IO"
    Public Overridable Function Write(ByVal writer As System.IO.BinaryWriter) As Boolean
        writer.Write(_id)
        writer.Write(_description)
        writer.Write(_enable)
        Return True
    End Function

    Public Overridable Function Read(ByVal reader As System.IO.BinaryReader) As Boolean
        _id = reader.ReadInt32
        _description = reader.ReadString
        _enable = reader.ReadBoolean
        Return True
    End Function

    Public Overridable Function AddControl(ByVal p As System.Windows.Forms.Panel) As Boolean
        Dim newControl As New BaseObj
        newControl.Description.Text = _description
        newControl.Item.Text = _id
        newControl.CheckBox1.Checked = True
        newControl.Description.Enabled = False
        p.Controls.Add(newControl)
        Return True
    End Function
#End Region


End Class
