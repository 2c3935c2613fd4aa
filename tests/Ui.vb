Imports System.IO
Imports System.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the TalriNex tests share: fresh settings and Outlook data for each test, and a way to
''' answer a modal dialog that the program opens.
''' </summary>
Friend Module Ui
    ''' <summary>
    ''' Puts the settings back to their defaults and gives the Outlook stand-in a new file in a new
    ''' folder, made from the given XML (none: no file). Returns the folder.
    ''' </summary>
    Function Fresh(Optional ByVal outlookXml As String = Nothing) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "talrinex-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Environment.SetEnvironmentVariable("TALRINEX_OUTLOOK_FILE", Path.Combine(dir, "outlook.xml"))
        If outlookXml IsNot Nothing Then File.WriteAllText(Path.Combine(dir, "outlook.xml"), outlookXml)
        ' Mono's Reset saves only the values already read: without this read, the first Reset of a
        ' test run would keep what the last run saved.
        Dim loaded As String = TalriNex.My.MySettings.Default.ServiceKey
        TalriNex.My.MySettings.Default.Reset()
        Return dir
    End Function

    ''' <summary>
    ''' Runs start, which opens a modal dialog of type T, and hands that dialog to answer, which
    ''' must close it. A failure inside answer is thrown here after the dialog is closed.
    ''' </summary>
    Sub WithDialog(Of T As Form)(ByVal start As Action, ByVal answer As Action(Of T))
        Dim timer As New Timer With {.Interval = 100}
        Dim failure As Exception = Nothing
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If TypeOf f Is T AndAlso f.Visible AndAlso f.Modal Then
                                           timer.Stop()
                                           Try
                                               answer(CType(f, T))
                                           Catch ex As Exception
                                               failure = ex
                                               f.Close()
                                           End Try
                                           Return
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            start()
        Finally
            timer.Stop()
        End Try
        If failure IsNot Nothing Then Throw New Exception("In the dialog: " & failure.Message, failure)
    End Sub
End Module
