''' <summary>
''' The help page, Help.htm, is copied beside the program.
''' </summary>
Public Class HelpFile

    ''' <summary>
    ''' Opens the help page in the system's default handler. Throws when that fails.
    ''' </summary>
    Public Shared Sub Open()
        Dim page As String = IO.Path.Combine(Application.StartupPath, "Help.htm")
        ' Mono's shell execute does not fall back to xdg-open, so it is named there.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & page & """")
        Else
            Process.Start(page)
        End If
    End Sub

End Class
