''' <summary>
''' The help page, Help.htm, is copied beside the program.
''' </summary>
Public Class HelpFile

    ''' <summary>
    ''' Opens the help page in the system's default handler. Throws when that fails.
    ''' </summary>
    Public Shared Sub Open()
        Process.Start(IO.Path.Combine(Application.StartupPath, "Help.htm"))
    End Sub

End Class
