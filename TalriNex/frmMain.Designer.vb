<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnSync = New System.Windows.Forms.Button
        Me.pbLogo = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyStatusToClipboardToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutTalriNexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TalriNexHomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TalriNexFAQToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CyvoniaHomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.msMain = New System.Windows.Forms.MenuStrip
        Me.lblStatus = New System.Windows.Forms.Label
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel
        Me.rtbStatus = New System.Windows.Forms.RichTextBox
        Me.pbStatus = New System.Windows.Forms.ProgressBar
        Me.btnSettings = New System.Windows.Forms.Button
        Me.btnStop = New System.Windows.Forms.Button
        Me.cmsStatusPopup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyStatusToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.msMain.SuspendLayout()
        Me.cmsStatusPopup.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSync
        '
        Me.btnSync.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSync.Location = New System.Drawing.Point(6, 355)
        Me.btnSync.Name = "btnSync"
        Me.btnSync.Size = New System.Drawing.Size(75, 23)
        Me.btnSync.TabIndex = 0
        Me.btnSync.Text = "Sync"
        Me.btnSync.UseVisualStyleBackColor = True
        '
        'pbLogo
        '
        Me.pbLogo.Image = CType(resources.GetObject("pbLogo.Image"), System.Drawing.Image)
        Me.pbLogo.Location = New System.Drawing.Point(0, 27)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(312, 84)
        Me.pbLogo.TabIndex = 2
        Me.pbLogo.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Franklin Gothic Heavy", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(10, 119)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(341, 24)
        Me.lblTitle.TabIndex = 3
        Me.lblTitle.Text = "Client Database Synchronization Tool"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyStatusToClipboardToolStripMenuItem1})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'CopyStatusToClipboardToolStripMenuItem1
        '
        Me.CopyStatusToClipboardToolStripMenuItem1.Name = "CopyStatusToClipboardToolStripMenuItem1"
        Me.CopyStatusToClipboardToolStripMenuItem1.Size = New System.Drawing.Size(206, 22)
        Me.CopyStatusToClipboardToolStripMenuItem1.Text = "Copy Status to Clipboard"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutTalriNexToolStripMenuItem, Me.TalriNexHomeToolStripMenuItem, Me.TalriNexFAQToolStripMenuItem, Me.CyvoniaHomeToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutTalriNexToolStripMenuItem
        '
        Me.AboutTalriNexToolStripMenuItem.Name = "AboutTalriNexToolStripMenuItem"
        Me.AboutTalriNexToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.AboutTalriNexToolStripMenuItem.Text = "About TalriNex"
        '
        'TalriNexHomeToolStripMenuItem
        '
        Me.TalriNexHomeToolStripMenuItem.Name = "TalriNexHomeToolStripMenuItem"
        Me.TalriNexHomeToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.TalriNexHomeToolStripMenuItem.Text = "TalriNex Home"
        '
        'TalriNexFAQToolStripMenuItem
        '
        Me.TalriNexFAQToolStripMenuItem.Name = "TalriNexFAQToolStripMenuItem"
        Me.TalriNexFAQToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.TalriNexFAQToolStripMenuItem.Text = "TalriNex FAQ"
        '
        'CyvoniaHomeToolStripMenuItem
        '
        Me.CyvoniaHomeToolStripMenuItem.Name = "CyvoniaHomeToolStripMenuItem"
        Me.CyvoniaHomeToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.CyvoniaHomeToolStripMenuItem.Text = "Cyvonia Home"
        '
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(376, 24)
        Me.msMain.TabIndex = 5
        Me.msMain.Text = "MenuStrip1"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(4, 191)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(40, 13)
        Me.lblStatus.TabIndex = 7
        Me.lblStatus.Text = "Status:"
        '
        'tlpMain
        '
        Me.tlpMain.AutoSize = True
        Me.tlpMain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMain.ColumnCount = 1
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.tlpMain.Location = New System.Drawing.Point(78, 296)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 2
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.91908!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 82.08092!))
        Me.tlpMain.Size = New System.Drawing.Size(0, 0)
        Me.tlpMain.TabIndex = 8
        '
        'rtbStatus
        '
        Me.rtbStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbStatus.AutoWordSelection = True
        Me.rtbStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rtbStatus.Location = New System.Drawing.Point(7, 207)
        Me.rtbStatus.MinimumSize = New System.Drawing.Size(200, 30)
        Me.rtbStatus.Name = "rtbStatus"
        Me.rtbStatus.ReadOnly = True
        Me.rtbStatus.ShowSelectionMargin = True
        Me.rtbStatus.Size = New System.Drawing.Size(363, 137)
        Me.rtbStatus.TabIndex = 9
        Me.rtbStatus.Text = ""
        '
        'pbStatus
        '
        Me.pbStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbStatus.Location = New System.Drawing.Point(7, 155)
        Me.pbStatus.Name = "pbStatus"
        Me.pbStatus.Size = New System.Drawing.Size(363, 23)
        Me.pbStatus.TabIndex = 10
        '
        'btnSettings
        '
        Me.btnSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSettings.Location = New System.Drawing.Point(295, 355)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(75, 23)
        Me.btnSettings.TabIndex = 11
        Me.btnSettings.Text = "Settings"
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'btnStop
        '
        Me.btnStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStop.Location = New System.Drawing.Point(6, 355)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(75, 23)
        Me.btnStop.TabIndex = 12
        Me.btnStop.Text = "Stop"
        Me.btnStop.UseVisualStyleBackColor = True
        Me.btnStop.Visible = False
        '
        'cmsStatusPopup
        '
        Me.cmsStatusPopup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyStatusToClipboardToolStripMenuItem})
        Me.cmsStatusPopup.Name = "cmsStatusPopup"
        Me.cmsStatusPopup.ShowImageMargin = False
        Me.cmsStatusPopup.ShowItemToolTips = False
        Me.cmsStatusPopup.Size = New System.Drawing.Size(182, 48)
        '
        'CopyStatusToClipboardToolStripMenuItem
        '
        Me.CopyStatusToClipboardToolStripMenuItem.Name = "CopyStatusToClipboardToolStripMenuItem"
        Me.CopyStatusToClipboardToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.CopyStatusToClipboardToolStripMenuItem.Text = "Copy Status to Clipboard"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(376, 387)
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.pbStatus)
        Me.Controls.Add(Me.rtbStatus)
        Me.Controls.Add(Me.tlpMain)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.pbLogo)
        Me.Controls.Add(Me.btnSync)
        Me.Controls.Add(Me.msMain)
        Me.Controls.Add(Me.btnStop)
        Me.MainMenuStrip = Me.msMain
        Me.MinimumSize = New System.Drawing.Size(333, 350)
        Me.Name = "frmMain"
        Me.Text = "TalriNex"
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.cmsStatusPopup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSync As System.Windows.Forms.Button
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutTalriNexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rtbStatus As System.Windows.Forms.RichTextBox
    Friend WithEvents pbStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents TalriNexHomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TalriNexFAQToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CyvoniaHomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsStatusPopup As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyStatusToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyStatusToClipboardToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

End Class
