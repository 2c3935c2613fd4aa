<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.tcSettings = New System.Windows.Forms.TabControl
        Me.tpGeneral = New System.Windows.Forms.TabPage
        Me.btnResetLastDownloadTime = New System.Windows.Forms.Button
        Me.lblLastDownloadTime = New System.Windows.Forms.Label
        Me.txtLastDownloadTime = New System.Windows.Forms.TextBox
        Me.lblMaxCount = New System.Windows.Forms.Label
        Me.txtMaxTransferAmount = New System.Windows.Forms.TextBox
        Me.btnResetLastUploadTime = New System.Windows.Forms.Button
        Me.lblLastUploadTime = New System.Windows.Forms.Label
        Me.txtLastUploadTime = New System.Windows.Forms.TextBox
        Me.txtServiceKey = New System.Windows.Forms.TextBox
        Me.lblServiceKey = New System.Windows.Forms.Label
        Me.tpTransfer = New System.Windows.Forms.TabPage
        Me.gbListsOrReg = New System.Windows.Forms.GroupBox
        Me.rbPeople = New System.Windows.Forms.RadioButton
        Me.rbLists = New System.Windows.Forms.RadioButton
        Me.chkResults = New System.Windows.Forms.CheckBox
        Me.grpConflict = New System.Windows.Forms.GroupBox
        Me.rbConflictDoNothing = New System.Windows.Forms.RadioButton
        Me.rbConflictAsk = New System.Windows.Forms.RadioButton
        Me.rbConflictUseCyvonia = New System.Windows.Forms.RadioButton
        Me.rbConflictUseLocal = New System.Windows.Forms.RadioButton
        Me.chkDownload = New System.Windows.Forms.CheckBox
        Me.chkUpload = New System.Windows.Forms.CheckBox
        Me.tpFolders = New System.Windows.Forms.TabPage
        Me.clbFolders = New System.Windows.Forms.CheckedListBox
        Me.lblFolders = New System.Windows.Forms.Label
        Me.tpFields = New System.Windows.Forms.TabPage
        Me.clbFields = New System.Windows.Forms.CheckedListBox
        Me.lblFields = New System.Windows.Forms.Label
        Me.tpAdvanced = New System.Windows.Forms.TabPage
        Me.txtSyncURL = New System.Windows.Forms.TextBox
        Me.lblSyncURL = New System.Windows.Forms.Label
        Me.chkDumpTextFiles = New System.Windows.Forms.CheckBox
        Me.tcSettings.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.tpTransfer.SuspendLayout()
        Me.gbListsOrReg.SuspendLayout()
        Me.grpConflict.SuspendLayout()
        Me.tpFolders.SuspendLayout()
        Me.tpFields.SuspendLayout()
        Me.tpAdvanced.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(12, 336)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(271, 336)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'tcSettings
        '
        Me.tcSettings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcSettings.Controls.Add(Me.tpGeneral)
        Me.tcSettings.Controls.Add(Me.tpTransfer)
        Me.tcSettings.Controls.Add(Me.tpFolders)
        Me.tcSettings.Controls.Add(Me.tpFields)
        Me.tcSettings.Controls.Add(Me.tpAdvanced)
        Me.tcSettings.Location = New System.Drawing.Point(12, 12)
        Me.tcSettings.Name = "tcSettings"
        Me.tcSettings.SelectedIndex = 0
        Me.tcSettings.Size = New System.Drawing.Size(334, 318)
        Me.tcSettings.TabIndex = 29
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.btnResetLastDownloadTime)
        Me.tpGeneral.Controls.Add(Me.lblLastDownloadTime)
        Me.tpGeneral.Controls.Add(Me.txtLastDownloadTime)
        Me.tpGeneral.Controls.Add(Me.lblMaxCount)
        Me.tpGeneral.Controls.Add(Me.txtMaxTransferAmount)
        Me.tpGeneral.Controls.Add(Me.btnResetLastUploadTime)
        Me.tpGeneral.Controls.Add(Me.lblLastUploadTime)
        Me.tpGeneral.Controls.Add(Me.txtLastUploadTime)
        Me.tpGeneral.Controls.Add(Me.txtServiceKey)
        Me.tpGeneral.Controls.Add(Me.lblServiceKey)
        Me.tpGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGeneral.Size = New System.Drawing.Size(326, 292)
        Me.tpGeneral.TabIndex = 0
        Me.tpGeneral.Text = "General"
        Me.tpGeneral.UseVisualStyleBackColor = True
        '
        'btnResetLastDownloadTime
        '
        Me.btnResetLastDownloadTime.Location = New System.Drawing.Point(242, 119)
        Me.btnResetLastDownloadTime.Name = "btnResetLastDownloadTime"
        Me.btnResetLastDownloadTime.Size = New System.Drawing.Size(45, 23)
        Me.btnResetLastDownloadTime.TabIndex = 31
        Me.btnResetLastDownloadTime.Text = "Reset"
        Me.btnResetLastDownloadTime.UseVisualStyleBackColor = True
        '
        'lblLastDownloadTime
        '
        Me.lblLastDownloadTime.AutoSize = True
        Me.lblLastDownloadTime.Location = New System.Drawing.Point(6, 124)
        Me.lblLastDownloadTime.Name = "lblLastDownloadTime"
        Me.lblLastDownloadTime.Size = New System.Drawing.Size(107, 13)
        Me.lblLastDownloadTime.TabIndex = 30
        Me.lblLastDownloadTime.Text = "Last Download Time:"
        '
        'txtLastDownloadTime
        '
        Me.txtLastDownloadTime.Location = New System.Drawing.Point(115, 121)
        Me.txtLastDownloadTime.Name = "txtLastDownloadTime"
        Me.txtLastDownloadTime.ReadOnly = True
        Me.txtLastDownloadTime.Size = New System.Drawing.Size(121, 20)
        Me.txtLastDownloadTime.TabIndex = 29
        '
        'lblMaxCount
        '
        Me.lblMaxCount.AutoSize = True
        Me.lblMaxCount.Location = New System.Drawing.Point(6, 62)
        Me.lblMaxCount.Name = "lblMaxCount"
        Me.lblMaxCount.Size = New System.Drawing.Size(247, 13)
        Me.lblMaxCount.TabIndex = 28
        Me.lblMaxCount.Text = "Maximum number of records to transfer at one time:"
        '
        'txtMaxTransferAmount
        '
        Me.txtMaxTransferAmount.Location = New System.Drawing.Point(259, 59)
        Me.txtMaxTransferAmount.Name = "txtMaxTransferAmount"
        Me.txtMaxTransferAmount.Size = New System.Drawing.Size(38, 20)
        Me.txtMaxTransferAmount.TabIndex = 27
        Me.txtMaxTransferAmount.Text = "10"
        Me.txtMaxTransferAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnResetLastUploadTime
        '
        Me.btnResetLastUploadTime.Location = New System.Drawing.Point(242, 88)
        Me.btnResetLastUploadTime.Name = "btnResetLastUploadTime"
        Me.btnResetLastUploadTime.Size = New System.Drawing.Size(45, 23)
        Me.btnResetLastUploadTime.TabIndex = 26
        Me.btnResetLastUploadTime.Text = "Reset"
        Me.btnResetLastUploadTime.UseVisualStyleBackColor = True
        '
        'lblLastUploadTime
        '
        Me.lblLastUploadTime.AutoSize = True
        Me.lblLastUploadTime.Location = New System.Drawing.Point(6, 93)
        Me.lblLastUploadTime.Name = "lblLastUploadTime"
        Me.lblLastUploadTime.Size = New System.Drawing.Size(93, 13)
        Me.lblLastUploadTime.TabIndex = 25
        Me.lblLastUploadTime.Text = "Last Upload Time:"
        '
        'txtLastUploadTime
        '
        Me.txtLastUploadTime.Location = New System.Drawing.Point(115, 90)
        Me.txtLastUploadTime.Name = "txtLastUploadTime"
        Me.txtLastUploadTime.ReadOnly = True
        Me.txtLastUploadTime.Size = New System.Drawing.Size(121, 20)
        Me.txtLastUploadTime.TabIndex = 24
        '
        'txtServiceKey
        '
        Me.txtServiceKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtServiceKey.Location = New System.Drawing.Point(9, 30)
        Me.txtServiceKey.Multiline = True
        Me.txtServiceKey.Name = "txtServiceKey"
        Me.txtServiceKey.Size = New System.Drawing.Size(303, 19)
        Me.txtServiceKey.TabIndex = 6
        '
        'lblServiceKey
        '
        Me.lblServiceKey.AutoSize = True
        Me.lblServiceKey.Location = New System.Drawing.Point(6, 14)
        Me.lblServiceKey.Name = "lblServiceKey"
        Me.lblServiceKey.Size = New System.Drawing.Size(67, 13)
        Me.lblServiceKey.TabIndex = 5
        Me.lblServiceKey.Text = "Service Key:"
        '
        'tpTransfer
        '
        Me.tpTransfer.Controls.Add(Me.gbListsOrReg)
        Me.tpTransfer.Controls.Add(Me.chkResults)
        Me.tpTransfer.Controls.Add(Me.grpConflict)
        Me.tpTransfer.Controls.Add(Me.chkDownload)
        Me.tpTransfer.Controls.Add(Me.chkUpload)
        Me.tpTransfer.Location = New System.Drawing.Point(4, 22)
        Me.tpTransfer.Name = "tpTransfer"
        Me.tpTransfer.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTransfer.Size = New System.Drawing.Size(326, 292)
        Me.tpTransfer.TabIndex = 1
        Me.tpTransfer.Text = "Transfer"
        Me.tpTransfer.UseVisualStyleBackColor = True
        '
        'gbListsOrReg
        '
        Me.gbListsOrReg.Controls.Add(Me.rbPeople)
        Me.gbListsOrReg.Controls.Add(Me.rbLists)
        Me.gbListsOrReg.Location = New System.Drawing.Point(20, 42)
        Me.gbListsOrReg.Name = "gbListsOrReg"
        Me.gbListsOrReg.Size = New System.Drawing.Size(289, 66)
        Me.gbListsOrReg.TabIndex = 32
        Me.gbListsOrReg.TabStop = False
        Me.gbListsOrReg.Text = "Use Lists or Registration Database?"
        '
        'rbPeople
        '
        Me.rbPeople.AutoSize = True
        Me.rbPeople.Location = New System.Drawing.Point(18, 43)
        Me.rbPeople.Name = "rbPeople"
        Me.rbPeople.Size = New System.Drawing.Size(243, 17)
        Me.rbPeople.TabIndex = 1
        Me.rbPeople.Text = "Use central registration database with groups?"
        Me.rbPeople.UseVisualStyleBackColor = True
        '
        'rbLists
        '
        Me.rbLists.AutoSize = True
        Me.rbLists.Checked = True
        Me.rbLists.Location = New System.Drawing.Point(18, 19)
        Me.rbLists.Name = "rbLists"
        Me.rbLists.Size = New System.Drawing.Size(204, 17)
        Me.rbLists.TabIndex = 0
        Me.rbLists.TabStop = True
        Me.rbLists.Text = "Use a seperate list for each category?"
        Me.rbLists.UseVisualStyleBackColor = True
        '
        'chkResults
        '
        Me.chkResults.AutoSize = True
        Me.chkResults.Checked = True
        Me.chkResults.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkResults.Location = New System.Drawing.Point(10, 261)
        Me.chkResults.Name = "chkResults"
        Me.chkResults.Size = New System.Drawing.Size(289, 17)
        Me.chkResults.TabIndex = 31
        Me.chkResults.Text = "Download job results (opens, clicks, etc.) into my journal"
        Me.chkResults.UseVisualStyleBackColor = True
        '
        'grpConflict
        '
        Me.grpConflict.Controls.Add(Me.rbConflictDoNothing)
        Me.grpConflict.Controls.Add(Me.rbConflictAsk)
        Me.grpConflict.Controls.Add(Me.rbConflictUseCyvonia)
        Me.grpConflict.Controls.Add(Me.rbConflictUseLocal)
        Me.grpConflict.Location = New System.Drawing.Point(20, 134)
        Me.grpConflict.Name = "grpConflict"
        Me.grpConflict.Size = New System.Drawing.Size(289, 123)
        Me.grpConflict.TabIndex = 30
        Me.grpConflict.TabStop = False
        Me.grpConflict.Text = "If both my local version and Cyvonia's version of the same contact has changed:"& _ 
            ":"
        '
        'rbConflictDoNothing
        '
        Me.rbConflictDoNothing.AutoSize = True
        Me.rbConflictDoNothing.Location = New System.Drawing.Point(18, 99)
        Me.rbConflictDoNothing.Name = "rbConflictDoNothing"
        Me.rbConflictDoNothing.Size = New System.Drawing.Size(77, 17)
        Me.rbConflictDoNothing.TabIndex = 17
        Me.rbConflictDoNothing.Text = "Do nothing"
        Me.rbConflictDoNothing.UseVisualStyleBackColor = True
        '
        'rbConflictAsk
        '
        Me.rbConflictAsk.AutoSize = True
        Me.rbConflictAsk.Location = New System.Drawing.Point(18, 76)
        Me.rbConflictAsk.Name = "rbConflictAsk"
        Me.rbConflictAsk.Size = New System.Drawing.Size(60, 17)
        Me.rbConflictAsk.TabIndex = 16
        Me.rbConflictAsk.Text = "Ask me"
        Me.rbConflictAsk.UseVisualStyleBackColor = True
        '
        'rbConflictUseCyvonia
        '
        Me.rbConflictUseCyvonia.AutoSize = True
        Me.rbConflictUseCyvonia.Location = New System.Drawing.Point(18, 53)
        Me.rbConflictUseCyvonia.Name = "rbConflictUseCyvonia"
        Me.rbConflictUseCyvonia.Size = New System.Drawing.Size(180, 17)
        Me.rbConflictUseCyvonia.TabIndex = 15
        Me.rbConflictUseCyvonia.Text = "Use Cyvonia's version always"
        Me.rbConflictUseCyvonia.UseVisualStyleBackColor = True
        '
        'rbConflictUseLocal
        '
        Me.rbConflictUseLocal.AutoSize = True
        Me.rbConflictUseLocal.Checked = True
        Me.rbConflictUseLocal.Location = New System.Drawing.Point(18, 30)
        Me.rbConflictUseLocal.Name = "rbConflictUseLocal"
        Me.rbConflictUseLocal.Size = New System.Drawing.Size(141, 17)
        Me.rbConflictUseLocal.TabIndex = 14
        Me.rbConflictUseLocal.TabStop = True
        Me.rbConflictUseLocal.Text = "Use local version always"
        Me.rbConflictUseLocal.UseVisualStyleBackColor = True
        '
        'chkDownload
        '
        Me.chkDownload.AutoSize = True
        Me.chkDownload.Checked = True
        Me.chkDownload.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDownload.Location = New System.Drawing.Point(10, 110)
        Me.chkDownload.Name = "chkDownload"
        Me.chkDownload.Size = New System.Drawing.Size(307, 17)
        Me.chkDownload.TabIndex = 29
        Me.chkDownload.Text = "Download any new and changed contacts from Cyvonia"
        Me.chkDownload.UseVisualStyleBackColor = True
        '
        'chkUpload
        '
        Me.chkUpload.AutoSize = True
        Me.chkUpload.Checked = True
        Me.chkUpload.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUpload.Location = New System.Drawing.Point(10, 18)
        Me.chkUpload.Name = "chkUpload"
        Me.chkUpload.Size = New System.Drawing.Size(314, 17)
        Me.chkUpload.TabIndex = 28
        Me.chkUpload.Text = "Upload all of my contacts with email addresses to Cyvonia"
        Me.chkUpload.UseVisualStyleBackColor = True
        '
        'tpFolders
        '
        Me.tpFolders.Controls.Add(Me.clbFolders)
        Me.tpFolders.Controls.Add(Me.lblFolders)
        Me.tpFolders.Location = New System.Drawing.Point(4, 22)
        Me.tpFolders.Name = "tpFolders"
        Me.tpFolders.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFolders.Size = New System.Drawing.Size(326, 292)
        Me.tpFolders.TabIndex = 2
        Me.tpFolders.Text = "Folders"
        Me.tpFolders.UseVisualStyleBackColor = True
        '
        'clbFolders
        '
        Me.clbFolders.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbFolders.FormattingEnabled = True
        Me.clbFolders.Location = New System.Drawing.Point(9, 29)
        Me.clbFolders.Name = "clbFolders"
        Me.clbFolders.Size = New System.Drawing.Size(311, 244)
        Me.clbFolders.TabIndex = 28
        '
        'lblFolders
        '
        Me.lblFolders.AutoSize = True
        Me.lblFolders.Location = New System.Drawing.Point(6, 13)
        Me.lblFolders.Name = "lblFolders"
        Me.lblFolders.Size = New System.Drawing.Size(139, 13)
        Me.lblFolders.TabIndex = 27
        Me.lblFolders.Text = "Select The Folders To Sync"
        '
        'tpFields
        '
        Me.tpFields.Controls.Add(Me.clbFields)
        Me.tpFields.Controls.Add(Me.lblFields)
        Me.tpFields.Location = New System.Drawing.Point(4, 22)
        Me.tpFields.Name = "tpFields"
        Me.tpFields.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFields.Size = New System.Drawing.Size(326, 292)
        Me.tpFields.TabIndex = 3
        Me.tpFields.Text = "Fields"
        Me.tpFields.UseVisualStyleBackColor = True
        '
        'clbFields
        '
        Me.clbFields.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbFields.FormattingEnabled = True
        Me.clbFields.Location = New System.Drawing.Point(9, 26)
        Me.clbFields.Name = "clbFields"
        Me.clbFields.Size = New System.Drawing.Size(311, 244)
        Me.clbFields.TabIndex = 30
        '
        'lblFields
        '
        Me.lblFields.AutoSize = True
        Me.lblFields.Location = New System.Drawing.Point(6, 10)
        Me.lblFields.Name = "lblFields"
        Me.lblFields.Size = New System.Drawing.Size(132, 13)
        Me.lblFields.TabIndex = 29
        Me.lblFields.Text = "Select The Fields To Sync"
        '
        'tpAdvanced
        '
        Me.tpAdvanced.Controls.Add(Me.txtSyncURL)
        Me.tpAdvanced.Controls.Add(Me.lblSyncURL)
        Me.tpAdvanced.Controls.Add(Me.chkDumpTextFiles)
        Me.tpAdvanced.Location = New System.Drawing.Point(4, 22)
        Me.tpAdvanced.Name = "tpAdvanced"
        Me.tpAdvanced.Size = New System.Drawing.Size(326, 292)
        Me.tpAdvanced.TabIndex = 4
        Me.tpAdvanced.Text = "Advanced"
        Me.tpAdvanced.UseVisualStyleBackColor = True
        '
        'txtSyncURL
        '
        Me.txtSyncURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSyncURL.Location = New System.Drawing.Point(12, 26)
        Me.txtSyncURL.Multiline = True
        Me.txtSyncURL.Name = "txtSyncURL"
        Me.txtSyncURL.ReadOnly = True
        Me.txtSyncURL.Size = New System.Drawing.Size(303, 19)
        Me.txtSyncURL.TabIndex = 31
        '
        'lblSyncURL
        '
        Me.lblSyncURL.AutoSize = True
        Me.lblSyncURL.Location = New System.Drawing.Point(9, 10)
        Me.lblSyncURL.Name = "lblSyncURL"
        Me.lblSyncURL.Size = New System.Drawing.Size(129, 13)
        Me.lblSyncURL.TabIndex = 30
        Me.lblSyncURL.Text = "Web Services Sync URL:"
        '
        'chkDumpTextFiles
        '
        Me.chkDumpTextFiles.AutoSize = True
        Me.chkDumpTextFiles.Location = New System.Drawing.Point(12, 64)
        Me.chkDumpTextFiles.Name = "chkDumpTextFiles"
        Me.chkDumpTextFiles.Size = New System.Drawing.Size(199, 17)
        Me.chkDumpTextFiles.TabIndex = 29
        Me.chkDumpTextFiles.Text = "Create list text files for each category"
        Me.chkDumpTextFiles.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(358, 371)
        Me.ControlBox = False
        Me.Controls.Add(Me.tcSettings)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Settings"
        Me.tcSettings.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        Me.tpTransfer.ResumeLayout(False)
        Me.tpTransfer.PerformLayout()
        Me.gbListsOrReg.ResumeLayout(False)
        Me.gbListsOrReg.PerformLayout()
        Me.grpConflict.ResumeLayout(False)
        Me.grpConflict.PerformLayout()
        Me.tpFolders.ResumeLayout(False)
        Me.tpFolders.PerformLayout()
        Me.tpFields.ResumeLayout(False)
        Me.tpFields.PerformLayout()
        Me.tpAdvanced.ResumeLayout(False)
        Me.tpAdvanced.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents tcSettings As System.Windows.Forms.TabControl
    Friend WithEvents tpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tpTransfer As System.Windows.Forms.TabPage
    Friend WithEvents tpFolders As System.Windows.Forms.TabPage
    Friend WithEvents tpFields As System.Windows.Forms.TabPage
    Friend WithEvents tpAdvanced As System.Windows.Forms.TabPage
    Friend WithEvents btnResetLastDownloadTime As System.Windows.Forms.Button
    Friend WithEvents lblLastDownloadTime As System.Windows.Forms.Label
    Friend WithEvents txtLastDownloadTime As System.Windows.Forms.TextBox
    Friend WithEvents lblMaxCount As System.Windows.Forms.Label
    Friend WithEvents txtMaxTransferAmount As System.Windows.Forms.TextBox
    Friend WithEvents btnResetLastUploadTime As System.Windows.Forms.Button
    Friend WithEvents lblLastUploadTime As System.Windows.Forms.Label
    Friend WithEvents txtLastUploadTime As System.Windows.Forms.TextBox
    Friend WithEvents txtServiceKey As System.Windows.Forms.TextBox
    Friend WithEvents lblServiceKey As System.Windows.Forms.Label
    Friend WithEvents gbListsOrReg As System.Windows.Forms.GroupBox
    Friend WithEvents rbPeople As System.Windows.Forms.RadioButton
    Friend WithEvents rbLists As System.Windows.Forms.RadioButton
    Friend WithEvents chkResults As System.Windows.Forms.CheckBox
    Friend WithEvents grpConflict As System.Windows.Forms.GroupBox
    Friend WithEvents rbConflictDoNothing As System.Windows.Forms.RadioButton
    Friend WithEvents rbConflictAsk As System.Windows.Forms.RadioButton
    Friend WithEvents rbConflictUseCyvonia As System.Windows.Forms.RadioButton
    Friend WithEvents rbConflictUseLocal As System.Windows.Forms.RadioButton
    Friend WithEvents chkDownload As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpload As System.Windows.Forms.CheckBox
    Friend WithEvents clbFolders As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblFolders As System.Windows.Forms.Label
    Friend WithEvents chkDumpTextFiles As System.Windows.Forms.CheckBox
    Friend WithEvents clbFields As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblFields As System.Windows.Forms.Label
    Friend WithEvents txtSyncURL As System.Windows.Forms.TextBox
    Friend WithEvents lblSyncURL As System.Windows.Forms.Label
End Class
