Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program as a user does: starts Main, clicks, and answers the modal message boxes and
''' file dialogs from a timer while the click runs.
''' </summary>
Public Module Ui
    ''' <summary>
    ''' Closes any running Main, moves to an empty working folder (or the given one) and shows a new
    ''' default instance of Main, so its Load runs as at start.
    ''' </summary>
    Public Function Start(Optional ByVal folder As String = Nothing) As Hyper.Main
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        If folder Is Nothing Then folder = NewFolder()
        Environment.CurrentDirectory = folder
        Dim m As Hyper.Main = Global.Hyper.My.MyProject.Forms.Main
        m.Show()
        Application.DoEvents()
        Return m
    End Function

    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "hyper-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Runs action and answers each modal window it opens, in order: a String answers a file dialog
    ''' with that path, a DialogResult answers a message box; with no answer left a message box gets
    ''' OK, a file dialog Cancel and any other modal form its accept button. Returns the texts of the
    ''' message boxes and the titles of the other modal forms.
    ''' </summary>
    Public Function Answer(ByVal action As Action, ByVal ParamArray answers() As Object) As List(Of String)
        Dim seen As New List(Of String)
        Dim queue As New Queue(Of Object)(answers)
        Dim handled As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not f.Modal OrElse Not f.Visible OrElse handled.Contains(f) Then Continue For
                    handled.Add(f)
                    Dim nextAnswer As Object = If(queue.Count > 0, queue.Peek(), Nothing)
                    Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If field IsNot Nothing Then
                        seen.Add(CStr(field.GetValue(f)))
                        If TypeOf nextAnswer Is DialogResult Then queue.Dequeue() Else nextAnswer = DialogResult.OK
                        f.DialogResult = CType(nextAnswer, DialogResult)
                    ElseIf f.GetType().Name = "DialogForm" Then
                        seen.Add(f.Text)
                        Dim buttons As List(Of Button) = f.Controls.OfType(Of Button)().ToList()
                        If TypeOf nextAnswer Is String Then
                            queue.Dequeue()
                            f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = CStr(nextAnswer)
                            ' Clicked after this tick, so that the next tick can answer the
                            ' overwrite question that Save may ask.
                            f.BeginInvoke(New Action(AddressOf buttons.First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick))
                        Else
                            buttons.First(Function(b) b.Text = "Cancel").PerformClick()
                        End If
                    Else
                        seen.Add(f.Text)
                        ' Painted first: Mono's print preview renders its pages on its first paint.
                        For Each c As Control In f.Controls
                            c.Refresh()
                        Next
                        If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.Close()
                    End If
                Next
            End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>
    ''' The newest open form of type T.
    ''' </summary>
    Public Function Last(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function
End Module

Public Module Files
    ''' <summary>
    ''' Runs an export click. Under Mono the program's last step, Process.Start on the written file,
    ''' fails with Win32Exception since Mono has no file associations; the file is written before it.
    ''' Returns the lines of the written file.
    ''' </summary>
    Public Function Export(ByVal click As Action, ByVal fileName As String) As List(Of String)
        Try
            Answer(click, fileName)
        Catch ex As System.ComponentModel.Win32Exception
        End Try
        Return File.ReadAllLines(fileName).ToList()
    End Function
End Module
