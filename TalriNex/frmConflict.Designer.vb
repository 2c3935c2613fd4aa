<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConflict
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
        Me.dgvConflicts = New System.Windows.Forms.DataGridView
        Me.btnChooseCyvonia = New System.Windows.Forms.Button
        Me.btnChooseNeither = New System.Windows.Forms.Button
        Me.btnChooseLocal = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.local_value = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.field_name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cyvonia_value = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgvConflicts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvConflicts
        '
        Me.dgvConflicts.AllowUserToAddRows = False
        Me.dgvConflicts.AllowUserToDeleteRows = False
        Me.dgvConflicts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvConflicts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvConflicts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.local_value, Me.field_name, Me.cyvonia_value})
        Me.dgvConflicts.Location = New System.Drawing.Point(12, 43)
        Me.dgvConflicts.Name = "dgvConflicts"
        Me.dgvConflicts.ReadOnly = True
        Me.dgvConflicts.RowHeadersVisible = False
        Me.dgvConflicts.Size = New System.Drawing.Size(603, 223)
        Me.dgvConflicts.TabIndex = 2
        '
        'btnChooseCyvonia
        '
        Me.btnChooseCyvonia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChooseCyvonia.Location = New System.Drawing.Point(490, 277)
        Me.btnChooseCyvonia.Name = "btnChooseCyvonia"
        Me.btnChooseCyvonia.Size = New System.Drawing.Size(125, 23)
        Me.btnChooseCyvonia.TabIndex = 3
        Me.btnChooseCyvonia.Text = "Choose Cyvonia's"
        Me.btnChooseCyvonia.UseVisualStyleBackColor = True
        '
        'btnChooseNeither
        '
        Me.btnChooseNeither.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnChooseNeither.Location = New System.Drawing.Point(247, 277)
        Me.btnChooseNeither.Name = "btnChooseNeither"
        Me.btnChooseNeither.Size = New System.Drawing.Size(133, 23)
        Me.btnChooseNeither.TabIndex = 4
        Me.btnChooseNeither.Text = "Choose Neither (Ignore)"
        Me.btnChooseNeither.UseVisualStyleBackColor = True
        '
        'btnChooseLocal
        '
        Me.btnChooseLocal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnChooseLocal.Location = New System.Drawing.Point(12, 277)
        Me.btnChooseLocal.Name = "btnChooseLocal"
        Me.btnChooseLocal.Size = New System.Drawing.Size(125, 23)
        Me.btnChooseLocal.TabIndex = 5
        Me.btnChooseLocal.Text = "Choose Local"
        Me.btnChooseLocal.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(13, 13)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(566, 13)
        Me.lblTitle.TabIndex = 6
        Me.lblTitle.Text = "Both the local version and the Cyvonia version of this record have changed.  Pl" & _
            "ease select which version to keep.  "
        '
        'local_value
        '
        Me.local_value.HeaderText = "Local Value"
        Me.local_value.MinimumWidth = 250
        Me.local_value.Name = "local_value"
        Me.local_value.ReadOnly = True
        Me.local_value.Width = 250
        '
        'field_name
        '
        Me.field_name.HeaderText = "Field Name"
        Me.field_name.MinimumWidth = 100
        Me.field_name.Name = "field_name"
        Me.field_name.ReadOnly = True
        '
        'cyvonia_value
        '
        Me.cyvonia_value.HeaderText = "Cyvonia Value"
        Me.cyvonia_value.MinimumWidth = 250
        Me.cyvonia_value.Name = "cyvonia_value"
        Me.cyvonia_value.ReadOnly = True
        Me.cyvonia_value.Width = 250
        '
        'frmConflict
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(627, 312)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnChooseLocal)
        Me.Controls.Add(Me.btnChooseNeither)
        Me.Controls.Add(Me.btnChooseCyvonia)
        Me.Controls.Add(Me.dgvConflicts)
        Me.Name = "frmConflict"
        Me.Text = "We found a conflict!"
        CType(Me.dgvConflicts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvConflicts As System.Windows.Forms.DataGridView
    Friend WithEvents btnChooseCyvonia As System.Windows.Forms.Button
    Friend WithEvents btnChooseNeither As System.Windows.Forms.Button
    Friend WithEvents btnChooseLocal As System.Windows.Forms.Button
    Friend WithEvents local_value As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents field_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cyvonia_value As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblTitle As System.Windows.Forms.Label
End Class
