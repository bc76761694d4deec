<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xSleepOpt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xSleepOpt))
        Me.AutoRSGroupBox = New System.Windows.Forms.GroupBox
        Me.AutoStartCheckBox = New System.Windows.Forms.CheckBox
        Me.CloseButton = New System.Windows.Forms.Button
        Me.WDGroupBox = New System.Windows.Forms.GroupBox
        Me.xSleepPictureBox = New System.Windows.Forms.PictureBox
        Me.AMLabel = New System.Windows.Forms.Label
        Me.AltWDLabel = New System.Windows.Forms.Label
        Me.AltNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.WDCheckBox = New System.Windows.Forms.CheckBox
        Me.XSleepOptToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.continuousCheckBox = New System.Windows.Forms.CheckBox
        Me.AutoRSGroupBox.SuspendLayout()
        Me.WDGroupBox.SuspendLayout()
        CType(Me.xSleepPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AltNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AutoRSGroupBox
        '
        Me.AutoRSGroupBox.Controls.Add(Me.AutoStartCheckBox)
        Me.AutoRSGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.AutoRSGroupBox.Name = "AutoRSGroupBox"
        Me.AutoRSGroupBox.Size = New System.Drawing.Size(128, 50)
        Me.AutoRSGroupBox.TabIndex = 0
        Me.AutoRSGroupBox.TabStop = False
        Me.AutoRSGroupBox.Text = "Autorun"
        '
        'AutoStartCheckBox
        '
        Me.AutoStartCheckBox.AutoSize = True
        Me.AutoStartCheckBox.Location = New System.Drawing.Point(6, 19)
        Me.AutoStartCheckBox.Name = "AutoStartCheckBox"
        Me.AutoStartCheckBox.Size = New System.Drawing.Size(67, 17)
        Me.AutoStartCheckBox.TabIndex = 0
        Me.AutoStartCheckBox.Text = "Disabled"
        Me.XSleepOptToolTip.SetToolTip(Me.AutoStartCheckBox, "Start with windows.")
        Me.AutoStartCheckBox.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(65, 187)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 1
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'WDGroupBox
        '
        Me.WDGroupBox.Controls.Add(Me.continuousCheckBox)
        Me.WDGroupBox.Controls.Add(Me.xSleepPictureBox)
        Me.WDGroupBox.Controls.Add(Me.AMLabel)
        Me.WDGroupBox.Controls.Add(Me.AltWDLabel)
        Me.WDGroupBox.Controls.Add(Me.AltNumericUpDown)
        Me.WDGroupBox.Controls.Add(Me.WDCheckBox)
        Me.WDGroupBox.Location = New System.Drawing.Point(12, 68)
        Me.WDGroupBox.Name = "WDGroupBox"
        Me.WDGroupBox.Size = New System.Drawing.Size(128, 113)
        Me.WDGroupBox.TabIndex = 2
        Me.WDGroupBox.TabStop = False
        Me.WDGroupBox.Text = "Working Day"
        '
        'xSleepPictureBox
        '
        Me.xSleepPictureBox.Image = Global.xSleep.My.Resources.Resources.alarmclock48x
        Me.xSleepPictureBox.InitialImage = Nothing
        Me.xSleepPictureBox.Location = New System.Drawing.Point(74, 39)
        Me.xSleepPictureBox.Name = "xSleepPictureBox"
        Me.xSleepPictureBox.Size = New System.Drawing.Size(48, 48)
        Me.xSleepPictureBox.TabIndex = 4
        Me.xSleepPictureBox.TabStop = False
        '
        'AMLabel
        '
        Me.AMLabel.AutoSize = True
        Me.AMLabel.Location = New System.Drawing.Point(47, 62)
        Me.AMLabel.Name = "AMLabel"
        Me.AMLabel.Size = New System.Drawing.Size(26, 13)
        Me.AMLabel.TabIndex = 3
        Me.AMLabel.Text = "A.M"
        Me.AMLabel.Visible = False
        '
        'AltWDLabel
        '
        Me.AltWDLabel.AutoSize = True
        Me.AltWDLabel.Location = New System.Drawing.Point(6, 39)
        Me.AltWDLabel.Name = "AltWDLabel"
        Me.AltWDLabel.Size = New System.Drawing.Size(49, 13)
        Me.AltWDLabel.TabIndex = 2
        Me.AltWDLabel.Text = "Alternate"
        Me.XSleepOptToolTip.SetToolTip(Me.AltWDLabel, "Default day starts at 9am.")
        Me.AltWDLabel.Visible = False
        '
        'AltNumericUpDown
        '
        Me.AltNumericUpDown.Location = New System.Drawing.Point(6, 55)
        Me.AltNumericUpDown.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.AltNumericUpDown.Name = "AltNumericUpDown"
        Me.AltNumericUpDown.ReadOnly = True
        Me.AltNumericUpDown.Size = New System.Drawing.Size(40, 20)
        Me.AltNumericUpDown.TabIndex = 1
        Me.AltNumericUpDown.Value = New Decimal(New Integer() {6, 0, 0, 0})
        Me.AltNumericUpDown.Visible = False
        '
        'WDCheckBox
        '
        Me.WDCheckBox.AutoSize = True
        Me.WDCheckBox.Location = New System.Drawing.Point(6, 19)
        Me.WDCheckBox.Name = "WDCheckBox"
        Me.WDCheckBox.Size = New System.Drawing.Size(67, 17)
        Me.WDCheckBox.TabIndex = 0
        Me.WDCheckBox.Text = "Disabled"
        Me.XSleepOptToolTip.SetToolTip(Me.WDCheckBox, "Disables xSleep outside working hours (8 hour day).")
        Me.WDCheckBox.UseVisualStyleBackColor = True
        '
        'continuousCheckBox
        '
        Me.continuousCheckBox.AutoSize = True
        Me.continuousCheckBox.Location = New System.Drawing.Point(9, 90)
        Me.continuousCheckBox.Name = "continuousCheckBox"
        Me.continuousCheckBox.Size = New System.Drawing.Size(79, 17)
        Me.continuousCheckBox.TabIndex = 5
        Me.continuousCheckBox.Text = "Continuous"
        Me.XSleepOptToolTip.SetToolTip(Me.continuousCheckBox, "For those that leave there Computer on 24/7.")
        Me.continuousCheckBox.UseVisualStyleBackColor = True
        Me.continuousCheckBox.Visible = False
        '
        'xSleepOpt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(144, 222)
        Me.Controls.Add(Me.WDGroupBox)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.AutoRSGroupBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(160, 260)
        Me.MinimumSize = New System.Drawing.Size(160, 260)
        Me.Name = "xSleepOpt"
        Me.ShowInTaskbar = False
        Me.Text = " xOptions"
        Me.AutoRSGroupBox.ResumeLayout(False)
        Me.AutoRSGroupBox.PerformLayout()
        Me.WDGroupBox.ResumeLayout(False)
        Me.WDGroupBox.PerformLayout()
        CType(Me.xSleepPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AltNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AutoRSGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents AutoStartCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents WDGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents AMLabel As System.Windows.Forms.Label
    Friend WithEvents AltWDLabel As System.Windows.Forms.Label
    Friend WithEvents AltNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents WDCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents XSleepOptToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents xSleepPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents continuousCheckBox As System.Windows.Forms.CheckBox
End Class
