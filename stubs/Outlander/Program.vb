' Stand-in for the Cyvonia Outlander web service, which can't be had here.
'
'   mono Outlander.exe [url] [data file]
'
' url defaults to http://localhost:8731/Outlander/Sync.asmx (the URL in TalriNex's App.config);
' the data file defaults to outlander.xml in the working folder.
Module Program
    Sub Main(ByVal args As String())
        Dim url As String = If(args.Length > 0, args(0), "http://localhost:8731/Outlander/Sync.asmx")
        Dim dataFile As String = If(args.Length > 1, args(1), "outlander.xml")
        Dim server As New Server(url, dataFile)
        server.Start()
        Console.WriteLine("Outlander stand-in listening on " & url & ", data in " & IO.Path.GetFullPath(dataFile))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
