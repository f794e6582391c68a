''' <summary>
''' Starts the program on the default instance of Main, the one that the other forms reach as Main.
''' </summary>
Friend Class Program
    <STAThread()> _
    Shared Sub Main()
        Application.Run(My.Forms.Main)
    End Sub
End Class
