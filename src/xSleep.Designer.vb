<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xSleep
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xSleep))
        Me.xSleepFolderBD1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.xSleepUpDown = New System.Windows.Forms.NumericUpDown()
        Me.MinutesLabel = New System.Windows.Forms.Label()
        Me.IntervalLabel = New System.Windows.Forms.Label()
        Me.xSleepMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PathLabel = New System.Windows.Forms.Label()
        Me.xSleepTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ControlButton = New System.Windows.Forms.Button()
        Me.FolderButton = New System.Windows.Forms.Button()
        Me.MultiDriveGroup = New System.Windows.Forms.GroupBox()
        Me.Drive4LinkLabel = New System.Windows.Forms.LinkLabel()
        Me.Drive3LinkLabel = New System.Windows.Forms.LinkLabel()
        Me.Drive2LinkLabel = New System.Windows.Forms.LinkLabel()
        Me.Drive4ComboBox = New System.Windows.Forms.ComboBox()
        Me.Drive3ComboBox = New System.Windows.Forms.ComboBox()
        Me.Drive2ComboBox = New System.Windows.Forms.ComboBox()
        Me.MultiDriveCheckBox = New System.Windows.Forms.CheckBox()
        Me.Drive4CheckBox = New System.Windows.Forms.CheckBox()
        Me.Drive3CheckBox = New System.Windows.Forms.CheckBox()
        Me.Drive2CheckBox = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.XSleepNotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.xSleepToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.DebugLabel = New System.Windows.Forms.Label()
        Me.xContTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.xSleepUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xSleepMenuStrip.SuspendLayout()
        Me.MultiDriveGroup.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'xSleepUpDown
        '
        Me.xSleepUpDown.Location = New System.Drawing.Point(12, 287)
        Me.xSleepUpDown.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.xSleepUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.xSleepUpDown.Name = "xSleepUpDown"
        Me.xSleepUpDown.Size = New System.Drawing.Size(75, 20)
        Me.xSleepUpDown.TabIndex = 1
        Me.xSleepUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'MinutesLabel
        '
        Me.MinutesLabel.AutoSize = True
        Me.MinutesLabel.Location = New System.Drawing.Point(90, 294)
        Me.MinutesLabel.Name = "MinutesLabel"
        Me.MinutesLabel.Size = New System.Drawing.Size(50, 13)
        Me.MinutesLabel.TabIndex = 2
        Me.MinutesLabel.Text = "Minute(s)"
        '
        'IntervalLabel
        '
        Me.IntervalLabel.AutoSize = True
        Me.IntervalLabel.Location = New System.Drawing.Point(9, 273)
        Me.IntervalLabel.Name = "IntervalLabel"
        Me.IntervalLabel.Size = New System.Drawing.Size(42, 13)
        Me.IntervalLabel.TabIndex = 4
        Me.IntervalLabel.Text = "Interval"
        '
        'xSleepMenuStrip
        '
        Me.xSleepMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.xSleepMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.xSleepMenuStrip.Name = "xSleepMenuStrip"
        Me.xSleepMenuStrip.Size = New System.Drawing.Size(144, 24)
        Me.xSleepMenuStrip.TabIndex = 7
        Me.xSleepMenuStrip.Text = "Menu"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'PathLabel
        '
        Me.PathLabel.AutoSize = True
        Me.PathLabel.Location = New System.Drawing.Point(13, 85)
        Me.PathLabel.Name = "PathLabel"
        Me.PathLabel.Size = New System.Drawing.Size(22, 13)
        Me.PathLabel.TabIndex = 8
        Me.PathLabel.Text = "C:\"
        '
        'xSleepTimer
        '
        Me.xSleepTimer.Interval = 60000
        '
        'ControlButton
        '
        Me.ControlButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlButton.ForeColor = System.Drawing.Color.Green
        Me.ControlButton.Image = Global.xSleep.My.Resources.Resources.Drive1
        Me.ControlButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ControlButton.Location = New System.Drawing.Point(12, 315)
        Me.ControlButton.Name = "ControlButton"
        Me.ControlButton.Size = New System.Drawing.Size(128, 30)
        Me.ControlButton.TabIndex = 6
        Me.ControlButton.Text = "Start"
        Me.ControlButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ControlButton.UseVisualStyleBackColor = True
        '
        'FolderButton
        '
        Me.FolderButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FolderButton.Image = Global.xSleep.My.Resources.Resources.Folder1
        Me.FolderButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.FolderButton.Location = New System.Drawing.Point(12, 52)
        Me.FolderButton.Name = "FolderButton"
        Me.FolderButton.Size = New System.Drawing.Size(128, 30)
        Me.FolderButton.TabIndex = 0
        Me.FolderButton.Text = "Path"
        Me.FolderButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FolderButton.UseVisualStyleBackColor = True
        '
        'MultiDriveGroup
        '
        Me.MultiDriveGroup.Controls.Add(Me.Drive4LinkLabel)
        Me.MultiDriveGroup.Controls.Add(Me.Drive3LinkLabel)
        Me.MultiDriveGroup.Controls.Add(Me.Drive2LinkLabel)
        Me.MultiDriveGroup.Controls.Add(Me.Drive4ComboBox)
        Me.MultiDriveGroup.Controls.Add(Me.Drive3ComboBox)
        Me.MultiDriveGroup.Controls.Add(Me.Drive2ComboBox)
        Me.MultiDriveGroup.Controls.Add(Me.MultiDriveCheckBox)
        Me.MultiDriveGroup.Controls.Add(Me.Drive4CheckBox)
        Me.MultiDriveGroup.Controls.Add(Me.Drive3CheckBox)
        Me.MultiDriveGroup.Controls.Add(Me.Drive2CheckBox)
        Me.MultiDriveGroup.Location = New System.Drawing.Point(12, 115)
        Me.MultiDriveGroup.Name = "MultiDriveGroup"
        Me.MultiDriveGroup.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.MultiDriveGroup.Size = New System.Drawing.Size(128, 152)
        Me.MultiDriveGroup.TabIndex = 9
        Me.MultiDriveGroup.TabStop = False
        '
        'Drive4LinkLabel
        '
        Me.Drive4LinkLabel.AutoSize = True
        Me.Drive4LinkLabel.Location = New System.Drawing.Point(102, 123)
        Me.Drive4LinkLabel.Name = "Drive4LinkLabel"
        Me.Drive4LinkLabel.Size = New System.Drawing.Size(13, 13)
        Me.Drive4LinkLabel.TabIndex = 18
        Me.Drive4LinkLabel.TabStop = True
        Me.Drive4LinkLabel.Text = "+"
        Me.Drive4LinkLabel.Visible = False
        '
        'Drive3LinkLabel
        '
        Me.Drive3LinkLabel.AutoSize = True
        Me.Drive3LinkLabel.Location = New System.Drawing.Point(102, 79)
        Me.Drive3LinkLabel.Name = "Drive3LinkLabel"
        Me.Drive3LinkLabel.Size = New System.Drawing.Size(13, 13)
        Me.Drive3LinkLabel.TabIndex = 17
        Me.Drive3LinkLabel.TabStop = True
        Me.Drive3LinkLabel.Text = "+"
        Me.Drive3LinkLabel.Visible = False
        '
        'Drive2LinkLabel
        '
        Me.Drive2LinkLabel.AutoSize = True
        Me.Drive2LinkLabel.Location = New System.Drawing.Point(102, 37)
        Me.Drive2LinkLabel.Name = "Drive2LinkLabel"
        Me.Drive2LinkLabel.Size = New System.Drawing.Size(13, 13)
        Me.Drive2LinkLabel.TabIndex = 16
        Me.Drive2LinkLabel.TabStop = True
        Me.Drive2LinkLabel.Text = "+"
        Me.Drive2LinkLabel.Visible = False
        '
        'Drive4ComboBox
        '
        Me.Drive4ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Drive4ComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Drive4ComboBox.FormattingEnabled = True
        Me.Drive4ComboBox.Location = New System.Drawing.Point(11, 123)
        Me.Drive4ComboBox.Name = "Drive4ComboBox"
        Me.Drive4ComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Drive4ComboBox.Size = New System.Drawing.Size(87, 21)
        Me.Drive4ComboBox.TabIndex = 15
        Me.Drive4ComboBox.Visible = False
        '
        'Drive3ComboBox
        '
        Me.Drive3ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Drive3ComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Drive3ComboBox.FormattingEnabled = True
        Me.Drive3ComboBox.Location = New System.Drawing.Point(11, 79)
        Me.Drive3ComboBox.Name = "Drive3ComboBox"
        Me.Drive3ComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Drive3ComboBox.Size = New System.Drawing.Size(87, 21)
        Me.Drive3ComboBox.TabIndex = 14
        Me.Drive3ComboBox.Visible = False
        '
        'Drive2ComboBox
        '
        Me.Drive2ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Drive2ComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Drive2ComboBox.FormattingEnabled = True
        Me.Drive2ComboBox.Location = New System.Drawing.Point(11, 37)
        Me.Drive2ComboBox.Name = "Drive2ComboBox"
        Me.Drive2ComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Drive2ComboBox.Size = New System.Drawing.Size(87, 21)
        Me.Drive2ComboBox.TabIndex = 13
        Me.Drive2ComboBox.Visible = False
        '
        'MultiDriveCheckBox
        '
        Me.MultiDriveCheckBox.AutoSize = True
        Me.MultiDriveCheckBox.Location = New System.Drawing.Point(7, -1)
        Me.MultiDriveCheckBox.Name = "MultiDriveCheckBox"
        Me.MultiDriveCheckBox.Size = New System.Drawing.Size(112, 17)
        Me.MultiDriveCheckBox.TabIndex = 3
        Me.MultiDriveCheckBox.Text = "Enable Multi-Drive"
        Me.MultiDriveCheckBox.UseVisualStyleBackColor = True
        '
        'Drive4CheckBox
        '
        Me.Drive4CheckBox.AutoSize = True
        Me.Drive4CheckBox.Enabled = False
        Me.Drive4CheckBox.Location = New System.Drawing.Point(11, 106)
        Me.Drive4CheckBox.Name = "Drive4CheckBox"
        Me.Drive4CheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Drive4CheckBox.Size = New System.Drawing.Size(87, 17)
        Me.Drive4CheckBox.TabIndex = 2
        Me.Drive4CheckBox.Text = "More drives  "
        Me.Drive4CheckBox.UseVisualStyleBackColor = True
        '
        'Drive3CheckBox
        '
        Me.Drive3CheckBox.AutoSize = True
        Me.Drive3CheckBox.Enabled = False
        Me.Drive3CheckBox.Location = New System.Drawing.Point(11, 63)
        Me.Drive3CheckBox.Name = "Drive3CheckBox"
        Me.Drive3CheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Drive3CheckBox.Size = New System.Drawing.Size(84, 17)
        Me.Drive3CheckBox.TabIndex = 1
        Me.Drive3CheckBox.Text = "More drives "
        Me.Drive3CheckBox.UseVisualStyleBackColor = True
        '
        'Drive2CheckBox
        '
        Me.Drive2CheckBox.AutoSize = True
        Me.Drive2CheckBox.Enabled = False
        Me.Drive2CheckBox.Location = New System.Drawing.Point(11, 21)
        Me.Drive2CheckBox.Name = "Drive2CheckBox"
        Me.Drive2CheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Drive2CheckBox.Size = New System.Drawing.Size(84, 17)
        Me.Drive2CheckBox.TabIndex = 0
        Me.Drive2CheckBox.Text = "More drives "
        Me.Drive2CheckBox.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "USB Drive"
        '
        'XSleepNotifyIcon
        '
        Me.XSleepNotifyIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.XSleepNotifyIcon.BalloonTipText = "xSleep "
        Me.XSleepNotifyIcon.BalloonTipTitle = "xSleep"
        Me.XSleepNotifyIcon.ContextMenuStrip = Me.ContextMenuStrip1
        Me.XSleepNotifyIcon.Icon = CType(resources.GetObject("XSleepNotifyIcon.Icon"), System.Drawing.Icon)
        Me.XSleepNotifyIcon.Text = "xSleep"
        Me.XSleepNotifyIcon.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowToolStripMenuItem, Me.ExitToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(104, 48)
        '
        'ShowToolStripMenuItem
        '
        Me.ShowToolStripMenuItem.Name = "ShowToolStripMenuItem"
        Me.ShowToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.ShowToolStripMenuItem.Text = "&Show"
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(103, 22)
        Me.ExitToolStripMenuItem1.Text = "E&xit"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(5, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(140, 73)
        Me.Panel1.TabIndex = 11
        '
        'DebugLabel
        '
        Me.DebugLabel.AutoSize = True
        Me.DebugLabel.Location = New System.Drawing.Point(48, 345)
        Me.DebugLabel.Name = "DebugLabel"
        Me.DebugLabel.Size = New System.Drawing.Size(39, 13)
        Me.DebugLabel.TabIndex = 12
        Me.DebugLabel.Text = "Debug"
        Me.DebugLabel.Visible = False
        '
        'xSleep
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(144, 356)
        Me.Controls.Add(Me.DebugLabel)
        Me.Controls.Add(Me.MultiDriveGroup)
        Me.Controls.Add(Me.PathLabel)
        Me.Controls.Add(Me.ControlButton)
        Me.Controls.Add(Me.IntervalLabel)
        Me.Controls.Add(Me.MinutesLabel)
        Me.Controls.Add(Me.xSleepUpDown)
        Me.Controls.Add(Me.FolderButton)
        Me.Controls.Add(Me.xSleepMenuStrip)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.xSleepMenuStrip
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(160, 394)
        Me.MinimumSize = New System.Drawing.Size(160, 394)
        Me.Name = "xSleep"
        Me.ShowInTaskbar = False
        Me.Text = "xSleep v0.8"
        CType(Me.xSleepUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xSleepMenuStrip.ResumeLayout(False)
        Me.xSleepMenuStrip.PerformLayout()
        Me.MultiDriveGroup.ResumeLayout(False)
        Me.MultiDriveGroup.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FolderButton As System.Windows.Forms.Button
    Friend WithEvents xSleepFolderBD1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents xSleepUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents MinutesLabel As System.Windows.Forms.Label
    Friend WithEvents IntervalLabel As System.Windows.Forms.Label
    Friend WithEvents ControlButton As System.Windows.Forms.Button
    Friend WithEvents xSleepMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PathLabel As System.Windows.Forms.Label
    Friend WithEvents xSleepTimer As System.Windows.Forms.Timer
    Friend WithEvents MultiDriveGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Drive4CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Drive3CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Drive2CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MultiDriveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Drive4ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Drive3ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Drive2ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Drive4LinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents Drive3LinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents Drive2LinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XSleepNotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents xSleepToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebugLabel As System.Windows.Forms.Label
    Friend WithEvents xContTimer As System.Windows.Forms.Timer

End Class
