' A settings dialog that copies the stored application settings into its controls when the form
' first loads, and writes them back when Save is pressed. Two checklists are filled on load:
' folders come from OutlookBO.GetTopFolders and fields from OutlookBO.FieldChoices. An entry is
' checked when its key is in the stored selection, and Save rebuilds that selection from the
' checked entries. SetListsOrReg enables or disables the download and conflict controls to match
' the lists or people choice; it runs at load and again whenever either radio button changes.
Imports System.Collections.Specialized
Imports System.Collections

Public Class frmSettings
    ''' <summary>
    ''' The checklist displays Name through ToString, while Value holds the string that is stored in
    ''' settings; for folders Name is the dictionary value and Value its key, and for fields both
    ''' hold the same field name.
    ''' </summary>
    Private Class CheckListItem
        Public Name As String
        Public Value As String
        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            txtServiceKey.Text = My.Settings.ServiceKey
            chkUpload.Checked = My.Settings.Upload
            chkDownload.Checked = My.Settings.Download
            chkResults.Checked = My.Settings.Results
            ' Any stored value other than the three names tested here selects Ask, and Save then
            ' writes "Ask" back.
            Select Case My.Settings.ConflictResolution
                Case "Cyvonia"
                    rbConflictUseCyvonia.Checked = True
                Case "Nothing"
                    rbConflictDoNothing.Checked = True
                Case "Local"
                    rbConflictUseLocal.Checked = True
                Case Else
                    rbConflictAsk.Checked = True
            End Select
            txtMaxTransferAmount.Text = My.Settings.MaxTransferAmount
            txtLastUploadTime.Text = My.Settings.LastUploadTime.ToString
            txtLastDownloadTime.Text = My.Settings.LastDownloadTime.ToString

            rbLists.Checked = My.Settings.CreateSeperateLists
            rbPeople.Checked = Not My.Settings.CreateSeperateLists
            txtSyncURL.Text = My.Settings.TalriNex_Outlander_Sync
            chkDumpTextFiles.Checked = My.Settings.CreateListTextFiles

            ' Called directly because assigning Checked its current value raises no
            ' CheckedChanged, so the radio handlers may not have run.
            SetListsOrReg()

            ' Each loader catches its own errors, so a failure in one still lets the other fill
            ' its list and is reported under its own prefix rather than "Load:".
            LoadFolders()
            LoadFields()

        Catch ex As Exception
            MsgBox("Load: " & ex.Message)
        End Try


    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        My.Settings.ServiceKey = txtServiceKey.Text

        My.Settings.Upload = chkUpload.Checked
        My.Settings.Download = chkDownload.Checked

        My.Settings.Results = chkResults.Checked

        If rbConflictUseCyvonia.Checked Then
            My.Settings.ConflictResolution = "Cyvonia"
        ElseIf rbConflictDoNothing.Checked Then
            My.Settings.ConflictResolution = "Nothing"
        ElseIf rbConflictUseLocal.Checked Then
            My.Settings.ConflictResolution = "Local"
        Else
            My.Settings.ConflictResolution = "Ask"
        End If


        Try
            ' CDate reads the text using the current culture, the same way the reset buttons'
            ' "1/1/1970 00:00:00" is read.
            My.Settings.LastUploadTime = CDate(txtLastUploadTime.Text)
            My.Settings.LastDownloadTime = CDate(txtLastDownloadTime.Text)
            My.Settings.MaxTransferAmount = CInt(txtMaxTransferAmount.Text)
        Catch ex As Exception
            ' A value that can't be read, such as a number too large, leaves the settings as last
            ' saved and the dialog open.
            My.Settings.Reload()
            MsgBox("Save: " & ex.Message)
            Exit Sub
        End Try

        ' The stored selection is rebuilt from the listed items only. A stored folder that is not
        ' listed in the box is dropped; with no folders listed (they could not be read) it stays.
        Dim folders As New StringCollection
        For Each f As CheckListItem In clbFolders.CheckedItems
            folders.Add(f.Value)
        Next
        If clbFolders.Items.Count > 0 Then My.Settings.SelectedFolders = folders

        Dim fields As New StringCollection
        For Each f As CheckListItem In clbFields.CheckedItems
            fields.Add(f.Value)
        Next
        ' Unlike folders, the field selection is always replaced, so with nothing listed in
        ' clbFields it is saved as empty.
        My.Settings.SelectedFields = fields

        My.Settings.CreateSeperateLists = rbLists.Checked
        My.Settings.CreateListTextFiles = chkDumpTextFiles.Checked

        My.Settings.Save()

        ' Hide keeps this instance alive. Load runs only on the first Show, so a later Show
        ' displays the control values as last left, not reread settings. The dialog result ends
        ' ShowDialog as Cancel's does, which under Mono is what enables the main window again.
        Me.DialogResult = DialogResult.OK
        Me.Hide()

    End Sub


    Private Sub LoadFolders()
        Dim olBO As OutlookBO
        Dim folders As Specialized.ListDictionary
        Dim entry As DictionaryEntry
        Dim listEntry As CheckListItem
        Dim n As Integer

        olBO = New OutlookBO
        Try
            folders = New Specialized.ListDictionary
            ' GetTopFolders fills the dictionary passed in and reports failure by returning False
            ' with ErrorMessage set; exiting here leaves the checklist untouched.
            If Not olBO.GetTopFolders(folders) Then
                MsgBox(olBO.ErrorMessage)
                Exit Sub
            End If


            ' A missing collection is created and saved at once so that the Contains call below
            ' has something to search.
            If My.Settings.SelectedFolders Is Nothing Then
                My.Settings.SelectedFolders = New Specialized.StringCollection
                My.Settings.Save()
            End If

            clbFolders.Items.Clear()
            For Each entry In folders
                listEntry = New CheckListItem
                listEntry.Name = CStr(entry.Value)
                listEntry.Value = CStr(entry.Key)
                n = clbFolders.Items.Add(listEntry, My.Settings.SelectedFolders.Contains(CStr(entry.Key)))
            Next
        Catch ex As Exception
            MsgBox("LoadFolders: " & ex.Message)
        End Try

    End Sub
    Private Sub LoadFields()
        Dim olBO As OutlookBO
        Dim field As String
        Dim entry As CheckListItem
        Dim n As Integer

        olBO = New OutlookBO
        Try


            ' On first use, three fields default to checked; they are saved immediately, so they
            ' persist even if the dialog is then cancelled.
            If My.Settings.SelectedFields Is Nothing Then
                My.Settings.SelectedFields = New Specialized.StringCollection
                My.Settings.SelectedFields.Add("Email1Address")
                My.Settings.SelectedFields.Add("FirstName")
                My.Settings.SelectedFields.Add("LastName")
                My.Settings.Save()
            End If
            clbFields.Items.Clear()
            For Each field In olBO.FieldChoices
                entry = New CheckListItem
                entry.Name = field
                entry.Value = field
                n = clbFields.Items.Add(entry, My.Settings.SelectedFields.Contains(field))
            Next
        Catch ex As Exception
            MsgBox("LoadFields: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Only hides the form, so nothing in the controls is written to settings.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Hide()
    End Sub

    Private Sub btnResetLastUploadTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetLastUploadTime.Click
        ' Only changes the text box; the stored time changes only when Save parses it.
        txtLastUploadTime.Text = "1/1/1970 00:00:00"
    End Sub

    ''' <summary>
    ''' Keeps only the characters 0 through 9, so "12a5" becomes "125" and text with no digits
    ''' becomes "1". Assigning Text runs this handler again, and that second pass finds only digits.
    ''' </summary>
    Private Sub txtMaxTransferAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaxTransferAmount.TextChanged
        Dim testString As String
        Dim testChar As Char
        Dim stringi As Integer
        Dim digitString As String

        testString = txtMaxTransferAmount.Text
        Try
            digitString = ""
            For stringi = 0 To testString.Length - 1
                testChar = CChar(testString.Substring(stringi, 1))
                If (testChar >= "0") And (testChar <= "9") Then
                    digitString = digitString & testChar
                End If
            Next
            If digitString = "" Then
                digitString = "1"
            End If
            txtMaxTransferAmount.Text = digitString
        Catch ex As Exception
            ' The fallback if filtering throws.
            txtMaxTransferAmount.Text = "5"
        End Try

    End Sub

    Private Sub btnResetLastDownloadTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetLastDownloadTime.Click
        txtLastDownloadTime.Text = "1/1/1970 00:00:00"
    End Sub

    Private Sub rbLists_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbLists.CheckedChanged
        SetListsOrReg()
    End Sub

    Private Sub rbPeople_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPeople.CheckedChanged
        SetListsOrReg()
    End Sub

    ''' <summary>
    ''' Lists mode disables the download check box and the conflict group, but Save still stores
    ''' whatever values they show.
    ''' </summary>
    Private Sub SetListsOrReg()

        If rbLists.Checked Then
            'If Lists, then no fancy conflict reporting, no downloads...
            chkDownload.Enabled = False
            grpConflict.Enabled = False
        Else
            'If people, download enabled...
            chkDownload.Enabled = True
            grpConflict.Enabled = True
        End If
    End Sub


End Class
