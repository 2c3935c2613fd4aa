''' <summary>
''' Opens web pages for desktop programs.
''' </summary>
Public Class BrowserExec
    ''' <summary>
    ''' Hands the URL to the shell, which opens it in the system's browser: xdg-open on Linux
    ''' (Mono's shell execute does not open URLs there), the URL itself on Windows.
    ''' </summary>
    Public Shared Sub LaunchNewBrowser(ByVal url As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            System.Diagnostics.Process.Start("xdg-open", """" & url & """")
        Else
            System.Diagnostics.Process.Start(url)
        End If
    End Sub
End Class
