Imports System.IO
Imports System.Windows.Forms
Imports TalriNex

''' <summary>
''' These tests drive frmMain and its dialogs through their real controls. Each one calls Fresh
''' first, so settings and the contact data file start from their defaults.
''' </summary>
Public Class MainWindowTests
    Inherits ConfiguredTest

    ''' <summary>
    ''' The data has two top-level stores. The first holds a contacts folder with one contact, and
    ''' the second holds an empty contacts folder. The settings dialog therefore lists two entries,
    ''' and the first reads "appx. 1 contacts".
    ''' </summary>
    Private Const TwoStores As String = "<outlook><folder name='Personal Folders'><folder name='Contacts' type='olContactItem'>" & _
        "<item class='ContactItem'><property name='Email1Address'>ann@example.com</property></item></folder></folder>" & _
        "<folder name='Archive'><folder name='Old Contacts' type='olContactItem' /></folder></outlook>"

    <Fact>
    Public Sub MainWindowOpensWithItsParts()
        Fresh()
        Using frm As New frmMain
            frm.Show()
            ' Pending window messages are handled here, so the form's load work is done before the
            ' asserts.
            Application.DoEvents()
            Assert.Equal("TalriNex", frm.Text)
            Assert.NotNull(frm.pbLogo.Image)
            Assert.True(frm.rtbStatus.Visible And frm.pbStatus.Visible And frm.btnSync.Visible And frm.btnSettings.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsListsStoresAndFieldsAndSavesEveryValue()
        Fresh(TwoStores)
        Using frm As New frmMain
            frm.Show()
            ' PerformClick opens the settings dialog modally. The lambda runs from WithDialog's
            ' timer while that dialog blocks, and any failed assert is rethrown after it closes.
            WithDialog(Of frmSettings)(AddressOf frm.btnSettings.PerformClick,
                Sub(dlg)
                    Assert.Equal(2, dlg.clbFolders.Items.Count)
                    Assert.Equal("Personal Folders (appx. 1 contacts)", dlg.clbFolders.Items(0).ToString)
                    ' Of the 25 fields, 3 are checked by default. Checking one more below makes
                    ' the 4 that are saved.
                    Assert.Equal(25, dlg.clbFields.Items.Count)
                    Assert.Equal(3, dlg.clbFields.CheckedItems.Count)
                    ' The text is parsed and formatted again, so the check holds whatever display
                    ' format the dialog uses.
                    Assert.Equal("01/01/1970 00:00:00", CDate(dlg.txtLastUploadTime.Text).ToString("MM/dd/yyyy HH:mm:ss"))
                    dlg.txtServiceKey.Text = "key-1"
                    dlg.chkResults.Checked = False
                    dlg.rbConflictUseLocal.Checked = True
                    dlg.txtMaxTransferAmount.Text = "7"
                    dlg.txtLastDownloadTime.Text = "2/3/2020 04:05:06"
                    ' Only the second store is checked. The saved list then has one entry, and
                    ' reopening the dialog shows index 1 checked.
                    dlg.clbFolders.SetItemChecked(1, True)
                    dlg.clbFields.SetItemChecked(1, True)
                    dlg.chkDumpTextFiles.Checked = True
                    dlg.btnSave.PerformClick()
                End Sub)
            Dim s = TalriNex.My.MySettings.Default
            ' The main window must be enabled again once the modal dialog has closed.
            Assert.True(frm.Enabled)
            Assert.Equal("key-1", s.ServiceKey)
            Assert.False(s.Results)
            Assert.Equal("Local", s.ConflictResolution)
            Assert.Equal(7, s.MaxTransferAmount)
            ' The typed download time is parsed back into the same moment.
            Assert.Equal(#2/3/2020 4:05:06 AM#, s.LastDownloadTime)
            Assert.Equal(1, s.SelectedFolders.Count)
            Assert.Equal(4, s.SelectedFields.Count)
            Assert.True(s.CreateListTextFiles)

            ' View > Settings shows the saved values again; Cancel hides the dialog.
            WithDialog(Of frmSettings)(AddressOf frm.SettingsToolStripMenuItem.PerformClick,
                Sub(dlg)
                    Assert.Equal("key-1", dlg.txtServiceKey.Text)
                    Assert.True(dlg.rbConflictUseLocal.Checked)
                    Assert.Equal("7", dlg.txtMaxTransferAmount.Text)
                    ' CheckedIndices is cast to an Integer array so it can be compared with an
                    ' array literal.
                    Assert.Equal({1}, dlg.clbFolders.CheckedIndices.Cast(Of Integer).ToArray)
                    dlg.btnCancel.PerformClick()
                    Assert.False(dlg.Visible)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SaveKeepsTheStoredValuesThatTheDialogCouldNotRead()
        ' The XML is cut off, so the contact data cannot be parsed.
        Fresh("<outlook")
        Dim s = TalriNex.My.MySettings.Default
        ' A folder is saved before the dialog opens. This shows that saving keeps it even though
        ' the dialog lists no folders.
        s.SelectedFolders = New Specialized.StringCollection From {"STORE1"}
        s.Save()
        ' The Outlook data can't be read, so the folders are not listed; the error is shown.
        Dim dlg As New frmSettings
        ' The dialog itself opens non-modally. The only modal form is the error box raised while
        ' it loads, and closing that box lets Show return.
        WithDialog(Of Form)(AddressOf dlg.Show, Sub(box) box.Close())
        Assert.Equal(0, dlg.clbFolders.Items.Count)
        ' A transfer amount too large for a number is shown, and nothing is kept.
        dlg.txtServiceKey.Text = "key-2"
        dlg.txtMaxTransferAmount.Text = "99999999999"
        ' The error box about the amount is closed. The dialog stays visible, and the service key
        ' keeps its reset value.
        WithDialog(Of Form)(AddressOf dlg.btnSave.PerformClick, Sub(box) box.Close())
        Assert.True(dlg.Visible)
        Assert.Equal("", s.ServiceKey)
        dlg.txtMaxTransferAmount.Text = "9"
        dlg.btnSave.PerformClick()
        Assert.Equal("key-2", s.ServiceKey)
        ' The stored folder survives even though the folder list in the dialog was empty.
        Assert.Equal({"STORE1"}, s.SelectedFolders.Cast(Of String))
        dlg.Close()
    End Sub

    <Fact>
    Public Sub SettingsResetButtonsTransferBoxAndModeSwitch()
        Fresh()
        Dim dlg As New frmSettings
        dlg.Show()
        dlg.txtLastUploadTime.Text = "x"
        ' The reset buttons overwrite any text, even invalid text, with a fixed initial time.
        dlg.btnResetLastUploadTime.PerformClick()
        Assert.Equal("1/1/1970 00:00:00", dlg.txtLastUploadTime.Text)
        dlg.btnResetLastDownloadTime.PerformClick()
        Assert.Equal("1/1/1970 00:00:00", dlg.txtLastDownloadTime.Text)
        dlg.txtMaxTransferAmount.Text = "a1b2"
        ' The box drops non-digits as they are typed, so "a1b2" becomes "12".
        Assert.Equal("12", dlg.txtMaxTransferAmount.Text)
        dlg.rbLists.Checked = True
        ' Lists mode disables downloading and conflict handling, and People mode enables both
        ' again.
        Assert.False(dlg.chkDownload.Enabled Or dlg.grpConflict.Enabled)
        dlg.rbPeople.Checked = True
        Assert.True(dlg.chkDownload.Enabled And dlg.grpConflict.Enabled)
        dlg.Close()
    End Sub

    <Fact>
    Public Sub AboutShowsTheAssemblyInformation()
        Fresh()
        Using frm As New frmMain
            frm.Show()
            WithDialog(Of frmAbout)(AddressOf frm.AboutTalriNexToolStripMenuItem.PerformClick,
                Sub(dlg)
                    Assert.Equal("About TalriNex", dlg.Text)
                    Assert.Equal("TalriNex", dlg.LabelProductName.Text)
                    Assert.Equal("Version 1.0.0.0", dlg.LabelVersion.Text)
                    Assert.Contains("Copyright", dlg.LabelCopyright.Text)
                    Assert.Equal("Cyvonia", dlg.LabelCompanyName.Text)
                    Assert.Contains("Outlook", dlg.TextBoxDescription.Text)
                    dlg.OKButton.PerformClick()
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub HelpLinksHandTheirUrlToTheBrowser()
        Dim dir As String = Fresh()
        Dim opened As String = Path.Combine(dir, "opened.txt")
        ' The script appends its first argument to opened.txt. Putting its folder first on PATH
        ' means a launched xdg-open finds this script.
        File.WriteAllText(Path.Combine(dir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & opened & "'" & vbLf)
        ' The script must be executable, or the shell cannot run it.
        Process.Start("chmod", "+x " & Path.Combine(dir, "xdg-open")).WaitForExit()
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", dir & ":" & oldPath)
        Try
            Using frm As New frmMain
                frm.TalriNexHomeToolStripMenuItem.PerformClick()
                frm.TalriNexFAQToolStripMenuItem.PerformClick()
                frm.CyvoniaHomeToolStripMenuItem.PerformClick()
            End Using
            ' The browser launches run in other processes, so the test polls for up to 10 seconds
            ' until three lines exist.
            Dim deadline As Date = Now.AddSeconds(10)
            While (Not File.Exists(opened) OrElse File.ReadAllLines(opened).Length < 3) And Now < deadline
                Threading.Thread.Sleep(100)
            End While
            Dim expected = {"http://www.syncvendor.example/Info/TalriNex", "http://wiki.syncvendor.example/index.php/TalriNex_FAQ", "http://www.syncvendor.example/default.aspx"}
            ' Both sides are sorted because the three launches may append in any order.
            Assert.Equal(expected.OrderBy(Function(l) l), File.ReadAllLines(opened).OrderBy(Function(l) l))
        Finally
            ' PATH is restored even when an assert fails, since tests share the process.
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Sub

    <Fact>
    Public Sub ExitClosesTheProgram()
        Fresh()
        ' The form is not in a Using block because Exit is what must close it.
        Dim frm As New frmMain
        frm.Show()
        frm.ExitToolStripMenuItem.PerformClick()
        Application.DoEvents()
        ' With no forms left open, Exit has closed every window.
        Assert.Equal(0, Application.OpenForms.Count)
    End Sub

    <Fact>
    Public Sub CopyPutsTheStatusLinesOnTheClipboard()
        Fresh()
        Using frm As New frmMain
            frm.Show()
            frm.PostStatus = "first"
            frm.PostWarning = "second"
            frm.CopyStatusToClipboardToolStripMenuItem1.PerformClick()
            ' The first copy command writes each of the two status lines followed by CRLF, then
            ' one more CRLF.
            Assert.Equal(frm.rtbStatus.Lines(0) & vbCrLf & frm.rtbStatus.Lines(1) & vbCrLf & vbCrLf, Clipboard.GetText)
            ' The clipboard is cleared so the next check cannot pass on the earlier text.
            Clipboard.Clear()
            frm.CopyStatusToClipboardToolStripMenuItem.PerformClick()
            ' Warning lines carry a WARNING prefix in the copied text.
            Assert.Contains("WARNING: second", Clipboard.GetText)
        End Using
    End Sub

    <Fact>
    Public Sub SyncWithoutKeyOrFolderOnlyPostsWhatIsMissing()
        Fresh()
        Using frm As New frmMain
            frm.Show()
            frm.btnSync.PerformClick()
            Assert.Contains("enter your ServiceKey", frm.rtbStatus.Text)
            ' A key is now set but no folder is chosen, so the next click stops at the folder
            ' check.
            TalriNex.My.MySettings.Default.ServiceKey = "key-1"
            TalriNex.My.MySettings.Default.SelectedFolders = New Specialized.StringCollection
            frm.btnSync.PerformClick()
            Assert.Contains("choose at least one folder", frm.rtbStatus.Text)
            ' "Initializing" never appears, so neither click started a sync.
            Assert.DoesNotContain("Initializing", frm.rtbStatus.Text)
        End Using
    End Sub
End Class
