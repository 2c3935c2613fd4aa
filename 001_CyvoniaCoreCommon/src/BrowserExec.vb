''' <summary>
''' Opens web pages for desktop programs.
''' </summary>
Public Class BrowserExec
    ''' <summary>
    ''' Hands the URL to the shell, which opens it in the system's browser.
    ''' </summary>
    Public Shared Sub LaunchNewBrowser(ByVal url As String)
        System.Diagnostics.Process.Start(url)
    End Sub
End Class
