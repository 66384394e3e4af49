<global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class main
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main))
        Me.table = New System.Windows.Forms.DataGridView()
        Me.actName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.actTrigger = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.actPath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.addB = New System.Windows.Forms.Button()
        Me.removeB = New System.Windows.Forms.Button()
        Me.editB = New System.Windows.Forms.Button()
        Me.optionsB = New System.Windows.Forms.Button()
        Me.optionsM = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PauseScheduledEventsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UninstallShortcutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseProgramCompletelyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutThisProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.table, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.optionsM.SuspendLayout()
        Me.SuspendLayout()
        '
        'table
        '
        Me.table.AllowUserToAddRows = False
        Me.table.AllowUserToDeleteRows = False
        Me.table.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.table.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.table.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.table.ColumnHeadersHeight = 24
        Me.table.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.table.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.actName, Me.actTrigger, Me.actPath})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.table.DefaultCellStyle = DataGridViewCellStyle2
        Me.table.Location = New System.Drawing.Point(12, 41)
        Me.table.Name = "table"
        Me.table.RowHeadersVisible = False
        Me.table.RowHeadersWidth = 4
        Me.table.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.table.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.table.Size = New System.Drawing.Size(460, 449)
        Me.table.TabIndex = 0
        '
        'actName
        '
        Me.actName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.actName.HeaderText = "Name"
        Me.actName.Name = "actName"
        Me.actName.ReadOnly = True
        '
        'actTrigger
        '
        Me.actTrigger.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.actTrigger.HeaderText = "Trigger"
        Me.actTrigger.Name = "actTrigger"
        Me.actTrigger.ReadOnly = True
        '
        'actPath
        '
        Me.actPath.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.actPath.HeaderText = "Image Path"
        Me.actPath.Name = "actPath"
        Me.actPath.ReadOnly = True
        '
        'addB
        '
        Me.addB.Location = New System.Drawing.Point(12, 12)
        Me.addB.Name = "addB"
        Me.addB.Size = New System.Drawing.Size(88, 23)
        Me.addB.TabIndex = 1
        Me.addB.Text = "Add Event"
        Me.addB.UseVisualStyleBackColor = True
        '
        'removeB
        '
        Me.removeB.Location = New System.Drawing.Point(129, 12)
        Me.removeB.Name = "removeB"
        Me.removeB.Size = New System.Drawing.Size(102, 23)
        Me.removeB.TabIndex = 2
        Me.removeB.Text = "Remove Event"
        Me.removeB.UseVisualStyleBackColor = True
        Me.removeB.Visible = False
        '
        'editB
        '
        Me.editB.Location = New System.Drawing.Point(237, 12)
        Me.editB.Name = "editB"
        Me.editB.Size = New System.Drawing.Size(102, 23)
        Me.editB.TabIndex = 3
        Me.editB.Text = "Edit Event"
        Me.editB.UseVisualStyleBackColor = True
        Me.editB.Visible = False
        '
        'optionsB
        '
        Me.optionsB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optionsB.BackColor = System.Drawing.Color.White
        Me.optionsB.Location = New System.Drawing.Point(397, 12)
        Me.optionsB.Name = "optionsB"
        Me.optionsB.Size = New System.Drawing.Size(75, 23)
        Me.optionsB.TabIndex = 4
        Me.optionsB.Text = "Options"
        Me.optionsB.UseVisualStyleBackColor = False
        '
        'optionsM
        '
        Me.optionsM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PauseScheduledEventsToolStripMenuItem, Me.UninstallShortcutToolStripMenuItem, Me.AboutThisProgramToolStripMenuItem, Me.CloseProgramCompletelyToolStripMenuItem})
        Me.optionsM.Name = "optionsM"
        Me.optionsM.Size = New System.Drawing.Size(218, 114)
        '
        'PauseScheduledEventsToolStripMenuItem
        '
        Me.PauseScheduledEventsToolStripMenuItem.Name = "PauseScheduledEventsToolStripMenuItem"
        Me.PauseScheduledEventsToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.PauseScheduledEventsToolStripMenuItem.Text = "Pause Scheduled Events"
        '
        'UninstallShortcutToolStripMenuItem
        '
        Me.UninstallShortcutToolStripMenuItem.Name = "UninstallShortcutToolStripMenuItem"
        Me.UninstallShortcutToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.UninstallShortcutToolStripMenuItem.Text = "Uninstall Program Shortcut"
        '
        'CloseProgramCompletelyToolStripMenuItem
        '
        Me.CloseProgramCompletelyToolStripMenuItem.Name = "CloseProgramCompletelyToolStripMenuItem"
        Me.CloseProgramCompletelyToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.CloseProgramCompletelyToolStripMenuItem.Text = "Close Program Completely"
        '
        'AboutThisProgramToolStripMenuItem
        '
        Me.AboutThisProgramToolStripMenuItem.Name = "AboutThisProgramToolStripMenuItem"
        Me.AboutThisProgramToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.AboutThisProgramToolStripMenuItem.Text = "About This Program"
        '
        'main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 502)
        Me.Controls.Add(Me.optionsB)
        Me.Controls.Add(Me.editB)
        Me.Controls.Add(Me.removeB)
        Me.Controls.Add(Me.addB)
        Me.Controls.Add(Me.table)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(500, 115)
        Me.Name = "main"
        Me.Text = "Wallpaper Change Scheduler"
        CType(Me.table, System.ComponentModel.ISupportInitialize).EndInit()
        Me.optionsM.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents table As System.Windows.Forms.DataGridView
    Friend WithEvents actName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents actTrigger As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents actPath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents addB As System.Windows.Forms.Button
    Friend WithEvents removeB As System.Windows.Forms.Button
    Friend WithEvents editB As System.Windows.Forms.Button
    Friend WithEvents optionsB As System.Windows.Forms.Button
    Friend WithEvents optionsM As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PauseScheduledEventsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UninstallShortcutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseProgramCompletelyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutThisProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
