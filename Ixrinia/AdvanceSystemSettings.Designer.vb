<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdvanceSystemSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.IxriniaGroupBoxSettings = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.LabelAcqInterval = New System.Windows.Forms.Label()
        Me.TextBoxAcqInterval = New System.Windows.Forms.TextBox()
        Me.CheckBoxContAutoDisc = New System.Windows.Forms.CheckBox()
        Me.LabelTransToDiscover = New System.Windows.Forms.Label()
        Me.NumericUpDownTransToDiscover = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxGlobalUnit = New System.Windows.Forms.CheckBox()
        Me.ComboBoxGlobalLevelUnit = New System.Windows.Forms.ComboBox()
        Me.ComboBoxGlobalTempUnit = New System.Windows.Forms.ComboBox()
        Me.LabelPort = New System.Windows.Forms.Label()
        Me.ComboBoxPort = New System.Windows.Forms.ComboBox()
        Me.LabelBaudRate = New System.Windows.Forms.Label()
        Me.ComboBoxBaudRate = New System.Windows.Forms.ComboBox()
        Me.CheckBoxConstantBaud = New System.Windows.Forms.CheckBox()
        Me.LabelCmdTimeOut = New System.Windows.Forms.Label()
        Me.ComboBoxCmdTimeOut = New System.Windows.Forms.ComboBox()
        Me.CheckBoxHighSpeed = New System.Windows.Forms.CheckBox()
        Me.LabelServerPath = New System.Windows.Forms.Label()
        Me.TextBoxServerPath = New System.Windows.Forms.TextBox()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.PictureBoxClose = New System.Windows.Forms.PictureBox()
        Me.IxriniaGroupBoxSettings.SuspendLayout()
        CType(Me.NumericUpDownTransToDiscover, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IxriniaGroupBoxSettings
        '
        Me.IxriniaGroupBoxSettings.BackgroundColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxSettings.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxSettings.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.DiagonalLinear
        Me.IxriniaGroupBoxSettings.BorderColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxSettings.BorderThickness = 1.0!
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.LabelAcqInterval)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.TextBoxAcqInterval)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.CheckBoxContAutoDisc)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.LabelTransToDiscover)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.NumericUpDownTransToDiscover)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.CheckBoxGlobalUnit)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.ComboBoxGlobalLevelUnit)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.ComboBoxGlobalTempUnit)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.LabelPort)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.ComboBoxPort)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.LabelBaudRate)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.ComboBoxBaudRate)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.CheckBoxConstantBaud)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.LabelCmdTimeOut)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.ComboBoxCmdTimeOut)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.CheckBoxHighSpeed)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.LabelServerPath)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.TextBoxServerPath)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.ButtonSave)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.ButtonCancel)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.PictureBoxClose)
        Me.IxriniaGroupBoxSettings.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxSettings.ForeColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxSettings.GroupImage = Nothing
        Me.IxriniaGroupBoxSettings.GroupTitle = "Advance System Settings"
        Me.IxriniaGroupBoxSettings.PaintGroupBox = False
        Me.IxriniaGroupBoxSettings.RoundCorners = 10
        Me.IxriniaGroupBoxSettings.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxSettings.Location = New System.Drawing.Point(0, 0)
        Me.IxriniaGroupBoxSettings.Name = "IxriniaGroupBoxSettings"
        Me.IxriniaGroupBoxSettings.Size = New System.Drawing.Size(585, 396)
        Me.IxriniaGroupBoxSettings.TabIndex = 0
        '
        'LabelAcqInterval
        '
        Me.LabelAcqInterval.Location = New System.Drawing.Point(40, 48)
        Me.LabelAcqInterval.Name = "LabelAcqInterval"
        Me.LabelAcqInterval.Size = New System.Drawing.Size(230, 20)
        Me.LabelAcqInterval.Text = "Data acquisition interval (s)"
        '
        'TextBoxAcqInterval
        '
        Me.TextBoxAcqInterval.Location = New System.Drawing.Point(275, 45)
        Me.TextBoxAcqInterval.Name = "TextBoxAcqInterval"
        Me.TextBoxAcqInterval.Size = New System.Drawing.Size(120, 23)
        Me.TextBoxAcqInterval.TabIndex = 1
        '
        'CheckBoxContAutoDisc
        '
        Me.CheckBoxContAutoDisc.Location = New System.Drawing.Point(40, 78)
        Me.CheckBoxContAutoDisc.Name = "CheckBoxContAutoDisc"
        Me.CheckBoxContAutoDisc.Size = New System.Drawing.Size(300, 23)
        Me.CheckBoxContAutoDisc.TabIndex = 2
        Me.CheckBoxContAutoDisc.Text = "Continuous auto-discovery"
        Me.CheckBoxContAutoDisc.UseVisualStyleBackColor = True
        '
        'LabelTransToDiscover
        '
        Me.LabelTransToDiscover.Location = New System.Drawing.Point(40, 114)
        Me.LabelTransToDiscover.Name = "LabelTransToDiscover"
        Me.LabelTransToDiscover.Size = New System.Drawing.Size(230, 20)
        Me.LabelTransToDiscover.Text = "Transducers to discover"
        '
        'NumericUpDownTransToDiscover
        '
        Me.NumericUpDownTransToDiscover.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.NumericUpDownTransToDiscover.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownTransToDiscover.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownTransToDiscover.Location = New System.Drawing.Point(275, 111)
        Me.NumericUpDownTransToDiscover.Name = "NumericUpDownTransToDiscover"
        Me.NumericUpDownTransToDiscover.Size = New System.Drawing.Size(60, 23)
        Me.NumericUpDownTransToDiscover.TabIndex = 3
        '
        'CheckBoxGlobalUnit
        '
        Me.CheckBoxGlobalUnit.Location = New System.Drawing.Point(40, 144)
        Me.CheckBoxGlobalUnit.Name = "CheckBoxGlobalUnit"
        Me.CheckBoxGlobalUnit.Size = New System.Drawing.Size(230, 23)
        Me.CheckBoxGlobalUnit.TabIndex = 4
        Me.CheckBoxGlobalUnit.Text = "Global units"
        Me.CheckBoxGlobalUnit.UseVisualStyleBackColor = True
        '
        'ComboBoxGlobalLevelUnit
        '
        Me.ComboBoxGlobalLevelUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxGlobalLevelUnit.Location = New System.Drawing.Point(275, 144)
        Me.ComboBoxGlobalLevelUnit.Name = "ComboBoxGlobalLevelUnit"
        Me.ComboBoxGlobalLevelUnit.Size = New System.Drawing.Size(120, 23)
        Me.ComboBoxGlobalLevelUnit.TabIndex = 5
        '
        'ComboBoxGlobalTempUnit
        '
        Me.ComboBoxGlobalTempUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxGlobalTempUnit.Location = New System.Drawing.Point(405, 144)
        Me.ComboBoxGlobalTempUnit.Name = "ComboBoxGlobalTempUnit"
        Me.ComboBoxGlobalTempUnit.Size = New System.Drawing.Size(120, 23)
        Me.ComboBoxGlobalTempUnit.TabIndex = 6
        '
        'LabelPort
        '
        Me.LabelPort.Location = New System.Drawing.Point(40, 180)
        Me.LabelPort.Name = "LabelPort"
        Me.LabelPort.Size = New System.Drawing.Size(230, 20)
        Me.LabelPort.Text = "COM port"
        '
        'ComboBoxPort
        '
        Me.ComboBoxPort.Location = New System.Drawing.Point(275, 177)
        Me.ComboBoxPort.Name = "ComboBoxPort"
        Me.ComboBoxPort.Size = New System.Drawing.Size(120, 23)
        Me.ComboBoxPort.TabIndex = 7
        '
        'LabelBaudRate
        '
        Me.LabelBaudRate.Location = New System.Drawing.Point(40, 213)
        Me.LabelBaudRate.Name = "LabelBaudRate"
        Me.LabelBaudRate.Size = New System.Drawing.Size(230, 20)
        Me.LabelBaudRate.Text = "Baud rate"
        '
        'ComboBoxBaudRate
        '
        Me.ComboBoxBaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBaudRate.Location = New System.Drawing.Point(275, 210)
        Me.ComboBoxBaudRate.Name = "ComboBoxBaudRate"
        Me.ComboBoxBaudRate.Size = New System.Drawing.Size(120, 23)
        Me.ComboBoxBaudRate.TabIndex = 8
        '
        'CheckBoxConstantBaud
        '
        Me.CheckBoxConstantBaud.Location = New System.Drawing.Point(405, 210)
        Me.CheckBoxConstantBaud.Name = "CheckBoxConstantBaud"
        Me.CheckBoxConstantBaud.Size = New System.Drawing.Size(160, 23)
        Me.CheckBoxConstantBaud.TabIndex = 9
        Me.CheckBoxConstantBaud.Text = "Constant baud rate"
        Me.CheckBoxConstantBaud.UseVisualStyleBackColor = True
        '
        'LabelCmdTimeOut
        '
        Me.LabelCmdTimeOut.Location = New System.Drawing.Point(40, 246)
        Me.LabelCmdTimeOut.Name = "LabelCmdTimeOut"
        Me.LabelCmdTimeOut.Size = New System.Drawing.Size(230, 20)
        Me.LabelCmdTimeOut.Text = "Command time-out (ms)"
        '
        'ComboBoxCmdTimeOut
        '
        Me.ComboBoxCmdTimeOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCmdTimeOut.Location = New System.Drawing.Point(275, 243)
        Me.ComboBoxCmdTimeOut.Name = "ComboBoxCmdTimeOut"
        Me.ComboBoxCmdTimeOut.Size = New System.Drawing.Size(120, 23)
        Me.ComboBoxCmdTimeOut.TabIndex = 10
        '
        'CheckBoxHighSpeed
        '
        Me.CheckBoxHighSpeed.Location = New System.Drawing.Point(40, 276)
        Me.CheckBoxHighSpeed.Name = "CheckBoxHighSpeed"
        Me.CheckBoxHighSpeed.Size = New System.Drawing.Size(300, 23)
        Me.CheckBoxHighSpeed.TabIndex = 11
        Me.CheckBoxHighSpeed.Text = "High speed data transfer"
        Me.CheckBoxHighSpeed.UseVisualStyleBackColor = True
        '
        'LabelServerPath
        '
        Me.LabelServerPath.Location = New System.Drawing.Point(40, 312)
        Me.LabelServerPath.Name = "LabelServerPath"
        Me.LabelServerPath.Size = New System.Drawing.Size(230, 20)
        Me.LabelServerPath.Text = "Update server path"
        '
        'TextBoxServerPath
        '
        Me.TextBoxServerPath.Location = New System.Drawing.Point(275, 309)
        Me.TextBoxServerPath.Name = "TextBoxServerPath"
        Me.TextBoxServerPath.Size = New System.Drawing.Size(250, 23)
        Me.TextBoxServerPath.TabIndex = 12
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(380, 355)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(83, 29)
        Me.ButtonSave.TabIndex = 13
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(479, 355)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(83, 29)
        Me.ButtonCancel.TabIndex = 14
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'PictureBoxClose
        '
        Me.PictureBoxClose.BackgroundImage = Global.Ixrinia.My.Resources.Resources.close1
        Me.PictureBoxClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBoxClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxClose.TabStop = False
        Me.PictureBoxClose.Location = New System.Drawing.Point(555, 4)
        Me.PictureBoxClose.Name = "PictureBoxClose"
        Me.PictureBoxClose.Size = New System.Drawing.Size(26, 26)
        Me.PictureBoxClose.TabIndex = 15
        '
        'AdvanceSystemSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(585, 396)
        Me.Controls.Add(Me.IxriniaGroupBoxSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "AdvanceSystemSettings"
        Me.Text = "AdvanceSystemSettings"
        Me.IxriniaGroupBoxSettings.ResumeLayout(False)
        CType(Me.NumericUpDownTransToDiscover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents IxriniaGroupBoxSettings As Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
    Friend WithEvents LabelAcqInterval As System.Windows.Forms.Label
    Friend WithEvents TextBoxAcqInterval As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxContAutoDisc As System.Windows.Forms.CheckBox
    Friend WithEvents LabelTransToDiscover As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownTransToDiscover As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBoxGlobalUnit As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxGlobalLevelUnit As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxGlobalTempUnit As System.Windows.Forms.ComboBox
    Friend WithEvents LabelPort As System.Windows.Forms.Label
    Friend WithEvents ComboBoxPort As System.Windows.Forms.ComboBox
    Friend WithEvents LabelBaudRate As System.Windows.Forms.Label
    Friend WithEvents ComboBoxBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxConstantBaud As System.Windows.Forms.CheckBox
    Friend WithEvents LabelCmdTimeOut As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCmdTimeOut As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxHighSpeed As System.Windows.Forms.CheckBox
    Friend WithEvents LabelServerPath As System.Windows.Forms.Label
    Friend WithEvents TextBoxServerPath As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents PictureBoxClose As System.Windows.Forms.PictureBox
End Class
