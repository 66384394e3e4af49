<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class addevent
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.triggerC = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.daytimeG = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.time2 = New System.Windows.Forms.NumericUpDown()
        Me.time1 = New System.Windows.Forms.NumericUpDown()
        Me.day2 = New System.Windows.Forms.ComboBox()
        Me.day1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mouseG = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.mouse2 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mouse1 = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pathT = New System.Windows.Forms.TextBox()
        Me.browseB = New System.Windows.Forms.Button()
        Me.nameT = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.styleC = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.daytimeG.SuspendLayout()
        CType(Me.time2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.time1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mouseG.SuspendLayout()
        CType(Me.mouse2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mouse1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 274)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Create"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'triggerC
        '
        Me.triggerC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.triggerC.FormattingEnabled = True
        Me.triggerC.Items.AddRange(New Object() {"Weekly", "Daily", "On mouse idle", "On mouse move", "At logon"})
        Me.triggerC.Location = New System.Drawing.Point(58, 17)
        Me.triggerC.Name = "triggerC"
        Me.triggerC.Size = New System.Drawing.Size(189, 21)
        Me.triggerC.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Trigger"
        '
        'daytimeG
        '
        Me.daytimeG.Controls.Add(Me.Label4)
        Me.daytimeG.Controls.Add(Me.time2)
        Me.daytimeG.Controls.Add(Me.time1)
        Me.daytimeG.Controls.Add(Me.day2)
        Me.daytimeG.Controls.Add(Me.day1)
        Me.daytimeG.Controls.Add(Me.Label2)
        Me.daytimeG.Location = New System.Drawing.Point(15, 44)
        Me.daytimeG.Name = "daytimeG"
        Me.daytimeG.Size = New System.Drawing.Size(232, 108)
        Me.daytimeG.TabIndex = 4
        Me.daytimeG.TabStop = False
        Me.daytimeG.Text = "Day and time"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(94, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(12, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = ":"
        '
        'time2
        '
        Me.time2.Location = New System.Drawing.Point(111, 73)
        Me.time2.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.time2.Name = "time2"
        Me.time2.Size = New System.Drawing.Size(61, 20)
        Me.time2.TabIndex = 7
        Me.time2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'time1
        '
        Me.time1.Location = New System.Drawing.Point(29, 73)
        Me.time1.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.time1.Name = "time1"
        Me.time1.Size = New System.Drawing.Size(61, 20)
        Me.time1.TabIndex = 6
        Me.time1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.time1.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'day2
        '
        Me.day2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.day2.FormattingEnabled = True
        Me.day2.Items.AddRange(New Object() {"Sundays", "Mondays", "Tuesdays", "Wednesdays", "Thursdays", "Fridays", "Saturdays"})
        Me.day2.Location = New System.Drawing.Point(33, 31)
        Me.day2.Name = "day2"
        Me.day2.Size = New System.Drawing.Size(151, 21)
        Me.day2.TabIndex = 5
        '
        'day1
        '
        Me.day1.AutoSize = True
        Me.day1.Location = New System.Drawing.Point(6, 34)
        Me.day1.Name = "day1"
        Me.day1.Size = New System.Drawing.Size(21, 13)
        Me.day1.TabIndex = 1
        Me.day1.Text = "On"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "At"
        '
        'mouseG
        '
        Me.mouseG.Controls.Add(Me.Label5)
        Me.mouseG.Controls.Add(Me.mouse2)
        Me.mouseG.Controls.Add(Me.Label3)
        Me.mouseG.Controls.Add(Me.mouse1)
        Me.mouseG.Controls.Add(Me.Label6)
        Me.mouseG.Location = New System.Drawing.Point(12, 44)
        Me.mouseG.Name = "mouseG"
        Me.mouseG.Size = New System.Drawing.Size(232, 108)
        Me.mouseG.TabIndex = 9
        Me.mouseG.TabStop = False
        Me.mouseG.Text = "Mouse Idle"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(110, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "seconds"
        '
        'mouse2
        '
        Me.mouse2.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.mouse2.Location = New System.Drawing.Point(43, 60)
        Me.mouse2.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.mouse2.Name = "mouse2"
        Me.mouse2.Size = New System.Drawing.Size(61, 20)
        Me.mouse2.TabIndex = 9
        Me.mouse2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(110, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "minutes"
        '
        'mouse1
        '
        Me.mouse1.Location = New System.Drawing.Point(43, 34)
        Me.mouse1.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.mouse1.Name = "mouse1"
        Me.mouse1.Size = New System.Drawing.Size(61, 20)
        Me.mouse1.TabIndex = 7
        Me.mouse1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "After"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 195)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(188, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Change desktop background to image"
        '
        'pathT
        '
        Me.pathT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pathT.Location = New System.Drawing.Point(12, 214)
        Me.pathT.Name = "pathT"
        Me.pathT.Size = New System.Drawing.Size(348, 20)
        Me.pathT.TabIndex = 11
        '
        'browseB
        '
        Me.browseB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.browseB.Location = New System.Drawing.Point(366, 212)
        Me.browseB.Name = "browseB"
        Me.browseB.Size = New System.Drawing.Size(57, 23)
        Me.browseB.TabIndex = 12
        Me.browseB.Text = "Browse"
        Me.browseB.UseVisualStyleBackColor = True
        '
        'nameT
        '
        Me.nameT.Location = New System.Drawing.Point(12, 268)
        Me.nameT.MaxLength = 20
        Me.nameT.Name = "nameT"
        Me.nameT.Size = New System.Drawing.Size(188, 20)
        Me.nameT.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 249)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Name this event"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.styleC)
        Me.GroupBox1.Location = New System.Drawing.Point(253, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(170, 100)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Wallpaper Style"
        '
        'styleC
        '
        Me.styleC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.styleC.FormattingEnabled = True
        Me.styleC.Items.AddRange(New Object() {"Tile", "Centre", "Stretch", "Fit", "Fill"})
        Me.styleC.Location = New System.Drawing.Point(6, 28)
        Me.styleC.Name = "styleC"
        Me.styleC.Size = New System.Drawing.Size(158, 21)
        Me.styleC.TabIndex = 16
        '
        'addevent
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 315)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.nameT)
        Me.Controls.Add(Me.browseB)
        Me.Controls.Add(Me.pathT)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.mouseG)
        Me.Controls.Add(Me.daytimeG)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.triggerC)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "addevent"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Schedule New Event"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.daytimeG.ResumeLayout(False)
        Me.daytimeG.PerformLayout()
        CType(Me.time2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.time1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mouseG.ResumeLayout(False)
        Me.mouseG.PerformLayout()
        CType(Me.mouse2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mouse1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents triggerC As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents daytimeG As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents time2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents time1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents day2 As System.Windows.Forms.ComboBox
    Friend WithEvents day1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mouseG As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents mouse2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mouse1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pathT As System.Windows.Forms.TextBox
    Friend WithEvents browseB As System.Windows.Forms.Button
    Friend WithEvents nameT As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents styleC As System.Windows.Forms.ComboBox

End Class
