Partial Class TestSetupWizard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.IxriniaGroupBoxTestWizard = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.PictureBoxClose = New System.Windows.Forms.PictureBox()
        Me.IxriniaGroupBoxAdvanceSettings = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.MaskTextBoxAlarmPeriod = New System.Windows.Forms.MaskedTextBox()
        Me.CheckBoxEnableAlarmScan = New System.Windows.Forms.CheckBox()
        Me.LevelPeriod = New System.Windows.Forms.Label()
        Me.btnAdvanceSettingsCancel = New System.Windows.Forms.Button()
        Me.btnAdvanceSettingsNext = New System.Windows.Forms.Button()
        Me.btnAdvanceSettingsPrevious = New System.Windows.Forms.Button()
        Me.ErrorProviderTestCode = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTipScan = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBoxCondictivityAlarm = New PSIGroupBox()
        Me.TextConductivityHighWarning = New System.Windows.Forms.TextBox()
        Me.lblConductivityHighAlarm = New System.Windows.Forms.Label()
        Me.TextConductivityLowWarning = New System.Windows.Forms.TextBox()
        Me.lblConductivityHighWarning = New System.Windows.Forms.Label()
        Me.TextConductivityLowAlarm = New System.Windows.Forms.TextBox()
        Me.lblConductivityLowWarning = New System.Windows.Forms.Label()
        Me.TextConductivityHighAlarm = New System.Windows.Forms.TextBox()
        Me.lblConductivityLowAlarm = New System.Windows.Forms.Label()
        Me.GroupBoxLevelAlarm = New PSIGroupBox()
        Me.TextLevelHighWarning = New System.Windows.Forms.TextBox()
        Me.lblLevelHighAlarm = New System.Windows.Forms.Label()
        Me.TextLevelLowWarning = New System.Windows.Forms.TextBox()
        Me.lblLevelHighWarning = New System.Windows.Forms.Label()
        Me.TextLevelLowAlarm = New System.Windows.Forms.TextBox()
        Me.lblLevelLowWarning = New System.Windows.Forms.Label()
        Me.TextLevelHighAlarm = New System.Windows.Forms.TextBox()
        Me.lblLevelLowAlarm = New System.Windows.Forms.Label()
        Me.GroupBoxTemperatureAlarm = New PSIGroupBox()
        Me.TextTemperatureHighWarning = New System.Windows.Forms.TextBox()
        Me.lblTemperatureHighAlarm = New System.Windows.Forms.Label()
        Me.TextTemperatureLowWarning = New System.Windows.Forms.TextBox()
        Me.lblTemperatureHighWarning = New System.Windows.Forms.Label()
        Me.TextTemperatureLowAlarm = New System.Windows.Forms.TextBox()
        Me.lblTemperatureLowWarning = New System.Windows.Forms.Label()
        Me.TextTemperatureHighAlarm = New System.Windows.Forms.TextBox()
        Me.lblTemperatureLowAlarm = New System.Windows.Forms.Label()
        Me.GroupBroadcastLogs = New PSIGroupBox()
        Me.CheckBoxBroadcastAlarm = New System.Windows.Forms.CheckBox()
        Me.CheckBoxBroadcastNormal = New System.Windows.Forms.CheckBox()
        Me.GroupMemory = New PSIGroupBox()
        Me.RadioWrap = New System.Windows.Forms.RadioButton()
        Me.RadioNoWrap = New System.Windows.Forms.RadioButton()
        Me.PanelTestWizard = New PSIPanel()
        Me.IxriniaGroupBoxSettings = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.ComboBoxTransducer = New System.Windows.Forms.ComboBox()
        Me.LabelTransducer = New System.Windows.Forms.Label()
        Me.ButtonEndActiveTest = New System.Windows.Forms.Button()
        Me.ButtonAddTest = New System.Windows.Forms.Button()
        Me.ComboBoxTestCode = New System.Windows.Forms.ComboBox()
        Me.GroupBoxScanParameters = New PSIGroupBox()
        Me.LabelScanType = New System.Windows.Forms.Label()
        Me.LabelDelta = New System.Windows.Forms.Label()
        Me.MaskedTextBoxPeriod = New System.Windows.Forms.MaskedTextBox()
        Me.TextBoxDelta = New System.Windows.Forms.TextBox()
        Me.LabelAverageCount = New System.Windows.Forms.Label()
        Me.LabelPeriodScan = New System.Windows.Forms.Label()
        Me.LabelDefaultScan = New System.Windows.Forms.Label()
        Me.TextBoxAverageCount = New System.Windows.Forms.TextBox()
        Me.ComboBoxScanType = New System.Windows.Forms.ComboBox()
        Me.LabelEvent = New System.Windows.Forms.Label()
        Me.RadioButtonTemperature = New System.Windows.Forms.RadioButton()
        Me.TextBoxDefaultScan = New System.Windows.Forms.TextBox()
        Me.RadioButtonLevel = New System.Windows.Forms.RadioButton()
        Me.GroupBoxApplyTo = New PSIGroupBox()
        Me.PanelName = New PSIPanel()
        Me.CheckBoxAllTransducer = New System.Windows.Forms.CheckBox()
        Me.PanelMainScroll = New PSIPanel()
        Me.PanelMain = New PSIPanel()
        Me.PanelTrans16 = New PSIPanel()
        Me.CheckBoxTransducer16 = New System.Windows.Forms.CheckBox()
        Me.PanelTrans14 = New PSIPanel()
        Me.CheckBoxTransducer14 = New System.Windows.Forms.CheckBox()
        Me.PanelTrans15 = New PSIPanel()
        Me.CheckBoxTransducer15 = New System.Windows.Forms.CheckBox()
        Me.PanelTrans13 = New PSIPanel()
        Me.CheckBoxTransducer13 = New System.Windows.Forms.CheckBox()
        Me.PanelTrans11 = New PSIPanel()
        Me.CheckBoxTransducer11 = New System.Windows.Forms.CheckBox()
        Me.PanelTrans12 = New PSIPanel()
        Me.CheckBoxTransducer12 = New System.Windows.Forms.CheckBox()
        Me.PanelTrans10 = New PSIPanel()
        Me.CheckBoxTransducer10 = New System.Windows.Forms.CheckBox()
        Me.PanelTrans8 = New PSIPanel()
        Me.CheckBoxTransducer8 = New System.Windows.Forms.CheckBox()
        Me.PanelTrans9 = New PSIPanel()
        Me.CheckBoxTransducer9 = New System.Windows.Forms.CheckBox()
        Me.PanelTrans7 = New PSIPanel()
        Me.CheckBoxTransducer7 = New System.Windows.Forms.CheckBox()
        Me.PanelTrans5 = New PSIPanel()
        Me.CheckBoxTransducer5 = New System.Windows.Forms.CheckBox()
        Me.PanelTrans6 = New PSIPanel()
        Me.CheckBoxTransducer6 = New System.Windows.Forms.CheckBox()
        Me.PanelTrans4 = New PSIPanel()
        Me.CheckBoxTransducer4 = New System.Windows.Forms.CheckBox()
        Me.PanelTrans2 = New PSIPanel()
        Me.CheckBoxTransducer2 = New System.Windows.Forms.CheckBox()
        Me.PanelTrans3 = New PSIPanel()
        Me.CheckBoxTransducer3 = New System.Windows.Forms.CheckBox()
        Me.PanelTrans1 = New PSIPanel()
        Me.CheckBoxTransducer1 = New System.Windows.Forms.CheckBox()
        Me.ButtonAdvanceSettings = New System.Windows.Forms.Button()
        Me.ButtonNext = New System.Windows.Forms.Button()
        Me.GroupBoxSchedule = New PSIGroupBox()
        Me.PanelHideEndTime = New PSIPanel()
        Me.PanelHideEndDate = New PSIPanel()
        Me.DateTimePickEndTime = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickEndDate = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickStartTime = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickStartDate = New System.Windows.Forms.DateTimePicker()
        Me.LabelStartTime = New System.Windows.Forms.Label()
        Me.LabelEndTime = New System.Windows.Forms.Label()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.GroupBoxMeasure = New PSIGroupBox()
        Me.PanelMeasure = New PSIPanel()
        Me.CheckBoxAllMeasure = New System.Windows.Forms.CheckBox()
        Me.PanelMainMeasure = New PSIPanel()
        Me.PanelExternalSupplyVolt = New PSIPanel()
        Me.CheckBoxSupplyVoltage = New System.Windows.Forms.CheckBox()
        Me.PanelBatteryVolt = New PSIPanel()
        Me.CheckBoxBatteryVolt = New System.Windows.Forms.CheckBox()
        Me.PanelTemperature = New PSIPanel()
        Me.CheckBoxTemperature = New System.Windows.Forms.CheckBox()
        Me.PanelConductivity = New PSIPanel()
        Me.CheckBoxConductivity = New System.Windows.Forms.CheckBox()
        Me.PanelLevel = New PSIPanel()
        Me.CheckBoxlevel = New System.Windows.Forms.CheckBox()
        Me.LabelTestName = New System.Windows.Forms.Label()
        Me.LabelTestCode = New System.Windows.Forms.Label()
        Me.LabelCopyTestFrom = New System.Windows.Forms.Label()
        Me.ButtonBrowseCopyTest = New System.Windows.Forms.Button()
        Me.TextBoxTestName = New System.Windows.Forms.TextBox()
        Me.TextBoxCopyFilePath = New System.Windows.Forms.TextBox()
        Me.IxriniaGroupBoxSummary = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.LabelEventParam = New System.Windows.Forms.Label()
        Me.LabelBroadcastAlarmEnable = New System.Windows.Forms.Label()
        Me.LabelBroadcastNormalEnable = New System.Windows.Forms.Label()
        Me.LabelMemoryWrapEnable = New System.Windows.Forms.Label()
        Me.btnSummaryPrevious = New System.Windows.Forms.Button()
        Me.LabelLowWarn_PTC = New System.Windows.Forms.Label()
        Me.LabelHighWarn_PTC = New System.Windows.Forms.Label()
        Me.LabelLowAlarm_PTC = New System.Windows.Forms.Label()
        Me.LabelHighAlarm_PTC = New System.Windows.Forms.Label()
        Me.LabelAlarmPeriod = New System.Windows.Forms.Label()
        Me.LabelAlarmScanEnable = New System.Windows.Forms.Label()
        Me.btnSummaryCancel = New System.Windows.Forms.Button()
        Me.btnSummaryDownloadTest = New System.Windows.Forms.Button()
        Me.btnSummarySaveTest = New System.Windows.Forms.Button()
        Me.LabelDefaultScanSummary = New System.Windows.Forms.Label()
        Me.LabelEndTimeSummary = New System.Windows.Forms.Label()
        Me.LabelStarttimeSummary = New System.Windows.Forms.Label()
        Me.LabelAverageCountPlusDeltaSummary = New System.Windows.Forms.Label()
        Me.LabelScanTypeSummary = New System.Windows.Forms.Label()
        Me.LabelTransducerName = New System.Windows.Forms.Label()
        Me.LabelLogNameSummary = New System.Windows.Forms.Label()
        Me.LabelMeasureParameterSummary = New System.Windows.Forms.Label()
        Me.LabelPeriodSummary = New System.Windows.Forms.Label()
        Me.IxriniaGroupBoxTestWizard.SuspendLayout()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.IxriniaGroupBoxAdvanceSettings.SuspendLayout()
        CType(Me.ErrorProviderTestCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxCondictivityAlarm.SuspendLayout()
        Me.GroupBoxLevelAlarm.SuspendLayout()
        Me.GroupBoxTemperatureAlarm.SuspendLayout()
        Me.GroupBroadcastLogs.SuspendLayout()
        Me.GroupMemory.SuspendLayout()
        Me.PanelTestWizard.SuspendLayout()
        Me.IxriniaGroupBoxSettings.SuspendLayout()
        Me.GroupBoxScanParameters.SuspendLayout()
        Me.GroupBoxApplyTo.SuspendLayout()
        Me.PanelName.SuspendLayout()
        Me.PanelMainScroll.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.PanelTrans16.SuspendLayout()
        Me.PanelTrans14.SuspendLayout()
        Me.PanelTrans15.SuspendLayout()
        Me.PanelTrans13.SuspendLayout()
        Me.PanelTrans11.SuspendLayout()
        Me.PanelTrans12.SuspendLayout()
        Me.PanelTrans10.SuspendLayout()
        Me.PanelTrans8.SuspendLayout()
        Me.PanelTrans9.SuspendLayout()
        Me.PanelTrans7.SuspendLayout()
        Me.PanelTrans5.SuspendLayout()
        Me.PanelTrans6.SuspendLayout()
        Me.PanelTrans4.SuspendLayout()
        Me.PanelTrans2.SuspendLayout()
        Me.PanelTrans3.SuspendLayout()
        Me.PanelTrans1.SuspendLayout()
        Me.GroupBoxSchedule.SuspendLayout()
        Me.GroupBoxMeasure.SuspendLayout()
        Me.PanelMeasure.SuspendLayout()
        Me.PanelMainMeasure.SuspendLayout()
        Me.PanelExternalSupplyVolt.SuspendLayout()
        Me.PanelBatteryVolt.SuspendLayout()
        Me.PanelTemperature.SuspendLayout()
        Me.PanelConductivity.SuspendLayout()
        Me.PanelLevel.SuspendLayout()
        Me.IxriniaGroupBoxSummary.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'IxriniaGroupBoxTestWizard
        '
        Me.IxriniaGroupBoxTestWizard.BackgroundColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxTestWizard.BackgroundGradientColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxTestWizard.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.DarkToLight
        Me.IxriniaGroupBoxTestWizard.BorderColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxTestWizard.BorderThickness = 1.0!
        Me.IxriniaGroupBoxTestWizard.Controls.Add(Me.PictureBoxClose)
        Me.IxriniaGroupBoxTestWizard.Controls.Add(Me.IxriniaGroupBoxAdvanceSettings)
        Me.IxriniaGroupBoxTestWizard.Controls.Add(Me.PanelTestWizard)
        Me.IxriniaGroupBoxTestWizard.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxTestWizard.ForeColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxTestWizard.GroupImage = Nothing
        Me.IxriniaGroupBoxTestWizard.GroupTitle = ""
        Me.IxriniaGroupBoxTestWizard.Location = New System.Drawing.Point(0, 0)
        Me.IxriniaGroupBoxTestWizard.Name = "IxriniaGroupBoxTestWizard"
        Me.IxriniaGroupBoxTestWizard.OpacityControl = 100
        Me.IxriniaGroupBoxTestWizard.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxTestWizard.PaintGroupBox = False
        Me.IxriniaGroupBoxTestWizard.RoundCorners = 10
        Me.IxriniaGroupBoxTestWizard.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxTestWizard.ShadowControl = False
        Me.IxriniaGroupBoxTestWizard.ShadowThickness = 3
        Me.IxriniaGroupBoxTestWizard.Size = New System.Drawing.Size(512, 408)
        Me.IxriniaGroupBoxTestWizard.TabIndex = 19
        '
        'PictureBoxClose
        '
        Me.PictureBoxClose.BackgroundImage = My.Resources.Resources.close1
        Me.PictureBoxClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBoxClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxClose.Location = New System.Drawing.Point(488, 3)
        Me.PictureBoxClose.Name = "PictureBoxClose"
        Me.PictureBoxClose.Size = New System.Drawing.Size(22, 21)
        Me.PictureBoxClose.TabIndex = 55
        Me.PictureBoxClose.TabStop = False
        '
        'IxriniaGroupBoxAdvanceSettings
        '
        Me.IxriniaGroupBoxAdvanceSettings.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxAdvanceSettings.BackgroundGradientColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxAdvanceSettings.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.Vertical
        Me.IxriniaGroupBoxAdvanceSettings.BorderColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxAdvanceSettings.BorderThickness = 1.0!
        Me.IxriniaGroupBoxAdvanceSettings.Controls.Add(Me.GroupBoxCondictivityAlarm)
        Me.IxriniaGroupBoxAdvanceSettings.Controls.Add(Me.GroupBoxLevelAlarm)
        Me.IxriniaGroupBoxAdvanceSettings.Controls.Add(Me.GroupBoxTemperatureAlarm)
        Me.IxriniaGroupBoxAdvanceSettings.Controls.Add(Me.GroupBroadcastLogs)
        Me.IxriniaGroupBoxAdvanceSettings.Controls.Add(Me.GroupMemory)
        Me.IxriniaGroupBoxAdvanceSettings.Controls.Add(Me.MaskTextBoxAlarmPeriod)
        Me.IxriniaGroupBoxAdvanceSettings.Controls.Add(Me.CheckBoxEnableAlarmScan)
        Me.IxriniaGroupBoxAdvanceSettings.Controls.Add(Me.LevelPeriod)
        Me.IxriniaGroupBoxAdvanceSettings.Controls.Add(Me.btnAdvanceSettingsCancel)
        Me.IxriniaGroupBoxAdvanceSettings.Controls.Add(Me.btnAdvanceSettingsNext)
        Me.IxriniaGroupBoxAdvanceSettings.Controls.Add(Me.btnAdvanceSettingsPrevious)
        Me.IxriniaGroupBoxAdvanceSettings.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxAdvanceSettings.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxAdvanceSettings.ForeColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxAdvanceSettings.GroupImage = Nothing
        Me.IxriniaGroupBoxAdvanceSettings.GroupTitle = ""
        Me.IxriniaGroupBoxAdvanceSettings.Location = New System.Drawing.Point(22, 347)
        Me.IxriniaGroupBoxAdvanceSettings.Name = "IxriniaGroupBoxAdvanceSettings"
        Me.IxriniaGroupBoxAdvanceSettings.OpacityControl = 75
        Me.IxriniaGroupBoxAdvanceSettings.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxAdvanceSettings.PaintGroupBox = False
        Me.IxriniaGroupBoxAdvanceSettings.RoundCorners = 10
        Me.IxriniaGroupBoxAdvanceSettings.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxAdvanceSettings.ShadowControl = False
        Me.IxriniaGroupBoxAdvanceSettings.ShadowThickness = 3
        Me.IxriniaGroupBoxAdvanceSettings.Size = New System.Drawing.Size(76, 30)
        Me.IxriniaGroupBoxAdvanceSettings.TabIndex = 25
        '
        'MaskTextBoxAlarmPeriod
        '
        Me.MaskTextBoxAlarmPeriod.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskTextBoxAlarmPeriod.Location = New System.Drawing.Point(160, 124)
        Me.MaskTextBoxAlarmPeriod.Mask = "00_00:00:00"
        Me.MaskTextBoxAlarmPeriod.Name = "MaskTextBoxAlarmPeriod"
        Me.MaskTextBoxAlarmPeriod.Size = New System.Drawing.Size(67, 21)
        Me.MaskTextBoxAlarmPeriod.TabIndex = 11
        Me.MaskTextBoxAlarmPeriod.Text = "00000000"
        '
        'CheckBoxEnableAlarmScan
        '
        Me.CheckBoxEnableAlarmScan.AutoSize = True
        Me.CheckBoxEnableAlarmScan.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxEnableAlarmScan.Location = New System.Drawing.Point(36, 98)
        Me.CheckBoxEnableAlarmScan.Name = "CheckBoxEnableAlarmScan"
        Me.CheckBoxEnableAlarmScan.Size = New System.Drawing.Size(132, 17)
        Me.CheckBoxEnableAlarmScan.TabIndex = 0
        Me.CheckBoxEnableAlarmScan.Text = "Enable Alarm Scanning"
        Me.CheckBoxEnableAlarmScan.UseVisualStyleBackColor = True
        '
        'LevelPeriod
        '
        Me.LevelPeriod.AutoSize = True
        Me.LevelPeriod.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LevelPeriod.Location = New System.Drawing.Point(35, 127)
        Me.LevelPeriod.Name = "LevelPeriod"
        Me.LevelPeriod.Size = New System.Drawing.Size(109, 13)
        Me.LevelPeriod.TabIndex = 1
        Me.LevelPeriod.Text = "Period (dd_HH:mm:ss)"
        '
        'btnAdvanceSettingsCancel
        '
        Me.btnAdvanceSettingsCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAdvanceSettingsCancel.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdvanceSettingsCancel.Location = New System.Drawing.Point(15, 359)
        Me.btnAdvanceSettingsCancel.Name = "btnAdvanceSettingsCancel"
        Me.btnAdvanceSettingsCancel.Size = New System.Drawing.Size(94, 23)
        Me.btnAdvanceSettingsCancel.TabIndex = 15
        Me.btnAdvanceSettingsCancel.Text = "Cancel"
        Me.btnAdvanceSettingsCancel.UseVisualStyleBackColor = True
        Me.btnAdvanceSettingsCancel.Visible = False
        '
        'btnAdvanceSettingsNext
        '
        Me.btnAdvanceSettingsNext.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdvanceSettingsNext.Location = New System.Drawing.Point(340, 359)
        Me.btnAdvanceSettingsNext.Name = "btnAdvanceSettingsNext"
        Me.btnAdvanceSettingsNext.Size = New System.Drawing.Size(94, 23)
        Me.btnAdvanceSettingsNext.TabIndex = 14
        Me.btnAdvanceSettingsNext.Text = "Next >>"
        Me.btnAdvanceSettingsNext.UseVisualStyleBackColor = True
        '
        'btnAdvanceSettingsPrevious
        '
        Me.btnAdvanceSettingsPrevious.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdvanceSettingsPrevious.Location = New System.Drawing.Point(240, 359)
        Me.btnAdvanceSettingsPrevious.Name = "btnAdvanceSettingsPrevious"
        Me.btnAdvanceSettingsPrevious.Size = New System.Drawing.Size(94, 23)
        Me.btnAdvanceSettingsPrevious.TabIndex = 13
        Me.btnAdvanceSettingsPrevious.Text = "<< Previous"
        Me.btnAdvanceSettingsPrevious.UseVisualStyleBackColor = True
        '
        'ErrorProviderTestCode
        '
        Me.ErrorProviderTestCode.ContainerControl = Me
        '
        'GroupBoxCondictivityAlarm
        '
        Me.GroupBoxCondictivityAlarm.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxCondictivityAlarm.Controls.Add(Me.TextConductivityHighWarning)
        Me.GroupBoxCondictivityAlarm.Controls.Add(Me.lblConductivityHighAlarm)
        Me.GroupBoxCondictivityAlarm.Controls.Add(Me.TextConductivityLowWarning)
        Me.GroupBoxCondictivityAlarm.Controls.Add(Me.lblConductivityHighWarning)
        Me.GroupBoxCondictivityAlarm.Controls.Add(Me.TextConductivityLowAlarm)
        Me.GroupBoxCondictivityAlarm.Controls.Add(Me.lblConductivityLowWarning)
        Me.GroupBoxCondictivityAlarm.Controls.Add(Me.TextConductivityHighAlarm)
        Me.GroupBoxCondictivityAlarm.Controls.Add(Me.lblConductivityLowAlarm)
        Me.GroupBoxCondictivityAlarm.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBoxCondictivityAlarm.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxCondictivityAlarm.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxCondictivityAlarm.Location = New System.Drawing.Point(383, 209)
        Me.GroupBoxCondictivityAlarm.Name = "GroupBoxCondictivityAlarm"
        Me.GroupBoxCondictivityAlarm.Size = New System.Drawing.Size(36, 17)
        Me.GroupBoxCondictivityAlarm.TabIndex = 32
        Me.GroupBoxCondictivityAlarm.TabStop = False
        Me.GroupBoxCondictivityAlarm.Text = "Conductivity"
        Me.GroupBoxCondictivityAlarm.Visible = False
        '
        'TextConductivityHighWarning
        '
        Me.TextConductivityHighWarning.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextConductivityHighWarning.Location = New System.Drawing.Point(123, 84)
        Me.TextConductivityHighWarning.Name = "TextConductivityHighWarning"
        Me.TextConductivityHighWarning.Size = New System.Drawing.Size(67, 21)
        Me.TextConductivityHighWarning.TabIndex = 10
        Me.TextConductivityHighWarning.Text = "0"
        '
        'lblConductivityHighAlarm
        '
        Me.lblConductivityHighAlarm.AutoSize = True
        Me.lblConductivityHighAlarm.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConductivityHighAlarm.Location = New System.Drawing.Point(11, 16)
        Me.lblConductivityHighAlarm.Name = "lblConductivityHighAlarm"
        Me.lblConductivityHighAlarm.Size = New System.Drawing.Size(58, 13)
        Me.lblConductivityHighAlarm.TabIndex = 2
        Me.lblConductivityHighAlarm.Text = "High Alarm"
        '
        'TextConductivityLowWarning
        '
        Me.TextConductivityLowWarning.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextConductivityLowWarning.Location = New System.Drawing.Point(123, 60)
        Me.TextConductivityLowWarning.Name = "TextConductivityLowWarning"
        Me.TextConductivityLowWarning.Size = New System.Drawing.Size(67, 21)
        Me.TextConductivityLowWarning.TabIndex = 9
        Me.TextConductivityLowWarning.Text = "0"
        '
        'lblConductivityHighWarning
        '
        Me.lblConductivityHighWarning.AutoSize = True
        Me.lblConductivityHighWarning.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConductivityHighWarning.Location = New System.Drawing.Point(11, 88)
        Me.lblConductivityHighWarning.Name = "lblConductivityHighWarning"
        Me.lblConductivityHighWarning.Size = New System.Drawing.Size(70, 13)
        Me.lblConductivityHighWarning.TabIndex = 3
        Me.lblConductivityHighWarning.Text = "High Warning"
        '
        'TextConductivityLowAlarm
        '
        Me.TextConductivityLowAlarm.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextConductivityLowAlarm.Location = New System.Drawing.Point(123, 36)
        Me.TextConductivityLowAlarm.Name = "TextConductivityLowAlarm"
        Me.TextConductivityLowAlarm.Size = New System.Drawing.Size(67, 21)
        Me.TextConductivityLowAlarm.TabIndex = 8
        Me.TextConductivityLowAlarm.Text = "0"
        '
        'lblConductivityLowWarning
        '
        Me.lblConductivityLowWarning.AutoSize = True
        Me.lblConductivityLowWarning.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConductivityLowWarning.Location = New System.Drawing.Point(11, 64)
        Me.lblConductivityLowWarning.Name = "lblConductivityLowWarning"
        Me.lblConductivityLowWarning.Size = New System.Drawing.Size(68, 13)
        Me.lblConductivityLowWarning.TabIndex = 4
        Me.lblConductivityLowWarning.Text = "Low Warning"
        '
        'TextConductivityHighAlarm
        '
        Me.TextConductivityHighAlarm.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextConductivityHighAlarm.Location = New System.Drawing.Point(123, 12)
        Me.TextConductivityHighAlarm.Name = "TextConductivityHighAlarm"
        Me.TextConductivityHighAlarm.Size = New System.Drawing.Size(67, 21)
        Me.TextConductivityHighAlarm.TabIndex = 7
        Me.TextConductivityHighAlarm.Text = "0"
        '
        'lblConductivityLowAlarm
        '
        Me.lblConductivityLowAlarm.AutoSize = True
        Me.lblConductivityLowAlarm.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConductivityLowAlarm.Location = New System.Drawing.Point(11, 40)
        Me.lblConductivityLowAlarm.Name = "lblConductivityLowAlarm"
        Me.lblConductivityLowAlarm.Size = New System.Drawing.Size(56, 13)
        Me.lblConductivityLowAlarm.TabIndex = 5
        Me.lblConductivityLowAlarm.Text = "Low Alarm"
        '
        'GroupBoxLevelAlarm
        '
        Me.GroupBoxLevelAlarm.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxLevelAlarm.Controls.Add(Me.TextLevelHighWarning)
        Me.GroupBoxLevelAlarm.Controls.Add(Me.lblLevelHighAlarm)
        Me.GroupBoxLevelAlarm.Controls.Add(Me.TextLevelLowWarning)
        Me.GroupBoxLevelAlarm.Controls.Add(Me.lblLevelHighWarning)
        Me.GroupBoxLevelAlarm.Controls.Add(Me.TextLevelLowAlarm)
        Me.GroupBoxLevelAlarm.Controls.Add(Me.lblLevelLowWarning)
        Me.GroupBoxLevelAlarm.Controls.Add(Me.TextLevelHighAlarm)
        Me.GroupBoxLevelAlarm.Controls.Add(Me.lblLevelLowAlarm)
        Me.GroupBoxLevelAlarm.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBoxLevelAlarm.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxLevelAlarm.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxLevelAlarm.Location = New System.Drawing.Point(38, 166)
        Me.GroupBoxLevelAlarm.Name = "GroupBoxLevelAlarm"
        Me.GroupBoxLevelAlarm.Size = New System.Drawing.Size(198, 110)
        Me.GroupBoxLevelAlarm.TabIndex = 32
        Me.GroupBoxLevelAlarm.TabStop = False
        Me.GroupBoxLevelAlarm.Text = "Level"
        '
        'TextLevelHighWarning
        '
        Me.TextLevelHighWarning.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLevelHighWarning.Location = New System.Drawing.Point(123, 84)
        Me.TextLevelHighWarning.Name = "TextLevelHighWarning"
        Me.TextLevelHighWarning.Size = New System.Drawing.Size(67, 21)
        Me.TextLevelHighWarning.TabIndex = 10
        Me.TextLevelHighWarning.Text = "0"
        '
        'lblLevelHighAlarm
        '
        Me.lblLevelHighAlarm.AutoSize = True
        Me.lblLevelHighAlarm.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLevelHighAlarm.Location = New System.Drawing.Point(11, 16)
        Me.lblLevelHighAlarm.Name = "lblLevelHighAlarm"
        Me.lblLevelHighAlarm.Size = New System.Drawing.Size(58, 13)
        Me.lblLevelHighAlarm.TabIndex = 2
        Me.lblLevelHighAlarm.Text = "High Alarm"
        '
        'TextLevelLowWarning
        '
        Me.TextLevelLowWarning.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLevelLowWarning.Location = New System.Drawing.Point(123, 60)
        Me.TextLevelLowWarning.Name = "TextLevelLowWarning"
        Me.TextLevelLowWarning.Size = New System.Drawing.Size(67, 21)
        Me.TextLevelLowWarning.TabIndex = 9
        Me.TextLevelLowWarning.Text = "0"
        '
        'lblLevelHighWarning
        '
        Me.lblLevelHighWarning.AutoSize = True
        Me.lblLevelHighWarning.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLevelHighWarning.Location = New System.Drawing.Point(11, 88)
        Me.lblLevelHighWarning.Name = "lblLevelHighWarning"
        Me.lblLevelHighWarning.Size = New System.Drawing.Size(70, 13)
        Me.lblLevelHighWarning.TabIndex = 3
        Me.lblLevelHighWarning.Text = "High Warning"
        '
        'TextLevelLowAlarm
        '
        Me.TextLevelLowAlarm.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLevelLowAlarm.Location = New System.Drawing.Point(123, 36)
        Me.TextLevelLowAlarm.Name = "TextLevelLowAlarm"
        Me.TextLevelLowAlarm.Size = New System.Drawing.Size(67, 21)
        Me.TextLevelLowAlarm.TabIndex = 8
        Me.TextLevelLowAlarm.Text = "0"
        '
        'lblLevelLowWarning
        '
        Me.lblLevelLowWarning.AutoSize = True
        Me.lblLevelLowWarning.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLevelLowWarning.Location = New System.Drawing.Point(11, 64)
        Me.lblLevelLowWarning.Name = "lblLevelLowWarning"
        Me.lblLevelLowWarning.Size = New System.Drawing.Size(68, 13)
        Me.lblLevelLowWarning.TabIndex = 4
        Me.lblLevelLowWarning.Text = "Low Warning"
        '
        'TextLevelHighAlarm
        '
        Me.TextLevelHighAlarm.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLevelHighAlarm.Location = New System.Drawing.Point(123, 12)
        Me.TextLevelHighAlarm.Name = "TextLevelHighAlarm"
        Me.TextLevelHighAlarm.Size = New System.Drawing.Size(67, 21)
        Me.TextLevelHighAlarm.TabIndex = 7
        Me.TextLevelHighAlarm.Text = "0"
        '
        'lblLevelLowAlarm
        '
        Me.lblLevelLowAlarm.AutoSize = True
        Me.lblLevelLowAlarm.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLevelLowAlarm.Location = New System.Drawing.Point(11, 40)
        Me.lblLevelLowAlarm.Name = "lblLevelLowAlarm"
        Me.lblLevelLowAlarm.Size = New System.Drawing.Size(56, 13)
        Me.lblLevelLowAlarm.TabIndex = 5
        Me.lblLevelLowAlarm.Text = "Low Alarm"
        '
        'GroupBoxTemperatureAlarm
        '
        Me.GroupBoxTemperatureAlarm.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxTemperatureAlarm.Controls.Add(Me.TextTemperatureHighWarning)
        Me.GroupBoxTemperatureAlarm.Controls.Add(Me.lblTemperatureHighAlarm)
        Me.GroupBoxTemperatureAlarm.Controls.Add(Me.TextTemperatureLowWarning)
        Me.GroupBoxTemperatureAlarm.Controls.Add(Me.lblTemperatureHighWarning)
        Me.GroupBoxTemperatureAlarm.Controls.Add(Me.TextTemperatureLowAlarm)
        Me.GroupBoxTemperatureAlarm.Controls.Add(Me.lblTemperatureLowWarning)
        Me.GroupBoxTemperatureAlarm.Controls.Add(Me.TextTemperatureHighAlarm)
        Me.GroupBoxTemperatureAlarm.Controls.Add(Me.lblTemperatureLowAlarm)
        Me.GroupBoxTemperatureAlarm.Enabled = False
        Me.GroupBoxTemperatureAlarm.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBoxTemperatureAlarm.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxTemperatureAlarm.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxTemperatureAlarm.Location = New System.Drawing.Point(378, 244)
        Me.GroupBoxTemperatureAlarm.Name = "GroupBoxTemperatureAlarm"
        Me.GroupBoxTemperatureAlarm.Size = New System.Drawing.Size(58, 15)
        Me.GroupBoxTemperatureAlarm.TabIndex = 32
        Me.GroupBoxTemperatureAlarm.TabStop = False
        Me.GroupBoxTemperatureAlarm.Text = "Temperature"
        Me.GroupBoxTemperatureAlarm.Visible = False
        '
        'TextTemperatureHighWarning
        '
        Me.TextTemperatureHighWarning.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextTemperatureHighWarning.Location = New System.Drawing.Point(121, 84)
        Me.TextTemperatureHighWarning.Name = "TextTemperatureHighWarning"
        Me.TextTemperatureHighWarning.Size = New System.Drawing.Size(67, 21)
        Me.TextTemperatureHighWarning.TabIndex = 10
        Me.TextTemperatureHighWarning.Text = "0"
        '
        'lblTemperatureHighAlarm
        '
        Me.lblTemperatureHighAlarm.AutoSize = True
        Me.lblTemperatureHighAlarm.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemperatureHighAlarm.Location = New System.Drawing.Point(10, 16)
        Me.lblTemperatureHighAlarm.Name = "lblTemperatureHighAlarm"
        Me.lblTemperatureHighAlarm.Size = New System.Drawing.Size(58, 13)
        Me.lblTemperatureHighAlarm.TabIndex = 2
        Me.lblTemperatureHighAlarm.Text = "High Alarm"
        '
        'TextTemperatureLowWarning
        '
        Me.TextTemperatureLowWarning.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextTemperatureLowWarning.Location = New System.Drawing.Point(121, 60)
        Me.TextTemperatureLowWarning.Name = "TextTemperatureLowWarning"
        Me.TextTemperatureLowWarning.Size = New System.Drawing.Size(67, 21)
        Me.TextTemperatureLowWarning.TabIndex = 9
        Me.TextTemperatureLowWarning.Text = "0"
        '
        'lblTemperatureHighWarning
        '
        Me.lblTemperatureHighWarning.AutoSize = True
        Me.lblTemperatureHighWarning.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemperatureHighWarning.Location = New System.Drawing.Point(10, 88)
        Me.lblTemperatureHighWarning.Name = "lblTemperatureHighWarning"
        Me.lblTemperatureHighWarning.Size = New System.Drawing.Size(70, 13)
        Me.lblTemperatureHighWarning.TabIndex = 3
        Me.lblTemperatureHighWarning.Text = "High Warning"
        '
        'TextTemperatureLowAlarm
        '
        Me.TextTemperatureLowAlarm.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextTemperatureLowAlarm.Location = New System.Drawing.Point(121, 36)
        Me.TextTemperatureLowAlarm.Name = "TextTemperatureLowAlarm"
        Me.TextTemperatureLowAlarm.Size = New System.Drawing.Size(67, 21)
        Me.TextTemperatureLowAlarm.TabIndex = 8
        Me.TextTemperatureLowAlarm.Text = "0"
        '
        'lblTemperatureLowWarning
        '
        Me.lblTemperatureLowWarning.AutoSize = True
        Me.lblTemperatureLowWarning.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemperatureLowWarning.Location = New System.Drawing.Point(10, 64)
        Me.lblTemperatureLowWarning.Name = "lblTemperatureLowWarning"
        Me.lblTemperatureLowWarning.Size = New System.Drawing.Size(68, 13)
        Me.lblTemperatureLowWarning.TabIndex = 4
        Me.lblTemperatureLowWarning.Text = "Low Warning"
        '
        'TextTemperatureHighAlarm
        '
        Me.TextTemperatureHighAlarm.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextTemperatureHighAlarm.Location = New System.Drawing.Point(121, 12)
        Me.TextTemperatureHighAlarm.Name = "TextTemperatureHighAlarm"
        Me.TextTemperatureHighAlarm.Size = New System.Drawing.Size(67, 21)
        Me.TextTemperatureHighAlarm.TabIndex = 7
        Me.TextTemperatureHighAlarm.Text = "0"
        '
        'lblTemperatureLowAlarm
        '
        Me.lblTemperatureLowAlarm.AutoSize = True
        Me.lblTemperatureLowAlarm.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemperatureLowAlarm.Location = New System.Drawing.Point(10, 40)
        Me.lblTemperatureLowAlarm.Name = "lblTemperatureLowAlarm"
        Me.lblTemperatureLowAlarm.Size = New System.Drawing.Size(56, 13)
        Me.lblTemperatureLowAlarm.TabIndex = 5
        Me.lblTemperatureLowAlarm.Text = "Low Alarm"
        '
        'GroupBroadcastLogs
        '
        Me.GroupBroadcastLogs.BackColor = System.Drawing.Color.Transparent
        Me.GroupBroadcastLogs.Controls.Add(Me.CheckBoxBroadcastAlarm)
        Me.GroupBroadcastLogs.Controls.Add(Me.CheckBoxBroadcastNormal)
        Me.GroupBroadcastLogs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBroadcastLogs.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBroadcastLogs.ForeColor = System.Drawing.Color.Black
        Me.GroupBroadcastLogs.Location = New System.Drawing.Point(253, 25)
        Me.GroupBroadcastLogs.Name = "GroupBroadcastLogs"
        Me.GroupBroadcastLogs.Size = New System.Drawing.Size(197, 70)
        Me.GroupBroadcastLogs.TabIndex = 31
        Me.GroupBroadcastLogs.TabStop = False
        Me.GroupBroadcastLogs.Text = "Broadcast Normal Logs"
        '
        'CheckBoxBroadcastAlarm
        '
        Me.CheckBoxBroadcastAlarm.AutoSize = True
        Me.CheckBoxBroadcastAlarm.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxBroadcastAlarm.Location = New System.Drawing.Point(16, 42)
        Me.CheckBoxBroadcastAlarm.Name = "CheckBoxBroadcastAlarm"
        Me.CheckBoxBroadcastAlarm.Size = New System.Drawing.Size(127, 17)
        Me.CheckBoxBroadcastAlarm.TabIndex = 2
        Me.CheckBoxBroadcastAlarm.Text = "Broadcast Alarm Logs"
        Me.CheckBoxBroadcastAlarm.UseVisualStyleBackColor = True
        '
        'CheckBoxBroadcastNormal
        '
        Me.CheckBoxBroadcastNormal.AutoSize = True
        Me.CheckBoxBroadcastNormal.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxBroadcastNormal.Location = New System.Drawing.Point(16, 17)
        Me.CheckBoxBroadcastNormal.Name = "CheckBoxBroadcastNormal"
        Me.CheckBoxBroadcastNormal.Size = New System.Drawing.Size(134, 17)
        Me.CheckBoxBroadcastNormal.TabIndex = 1
        Me.CheckBoxBroadcastNormal.Text = "Broadcast Normal Logs"
        Me.CheckBoxBroadcastNormal.UseVisualStyleBackColor = True
        '
        'GroupMemory
        '
        Me.GroupMemory.BackColor = System.Drawing.Color.Transparent
        Me.GroupMemory.Controls.Add(Me.RadioWrap)
        Me.GroupMemory.Controls.Add(Me.RadioNoWrap)
        Me.GroupMemory.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupMemory.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupMemory.ForeColor = System.Drawing.Color.Black
        Me.GroupMemory.Location = New System.Drawing.Point(37, 26)
        Me.GroupMemory.Name = "GroupMemory"
        Me.GroupMemory.Size = New System.Drawing.Size(198, 57)
        Me.GroupMemory.TabIndex = 30
        Me.GroupMemory.TabStop = False
        Me.GroupMemory.Text = "Memory"
        '
        'RadioWrap
        '
        Me.RadioWrap.AutoSize = True
        Me.RadioWrap.Checked = True
        Me.RadioWrap.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioWrap.Location = New System.Drawing.Point(16, 35)
        Me.RadioWrap.Name = "RadioWrap"
        Me.RadioWrap.Size = New System.Drawing.Size(51, 17)
        Me.RadioWrap.TabIndex = 2
        Me.RadioWrap.TabStop = True
        Me.RadioWrap.Text = "Wrap"
        Me.RadioWrap.UseVisualStyleBackColor = True
        '
        'RadioNoWrap
        '
        Me.RadioNoWrap.AutoSize = True
        Me.RadioNoWrap.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioNoWrap.Location = New System.Drawing.Point(16, 16)
        Me.RadioNoWrap.Name = "RadioNoWrap"
        Me.RadioNoWrap.Size = New System.Drawing.Size(66, 17)
        Me.RadioNoWrap.TabIndex = 1
        Me.RadioNoWrap.Text = "No Wrap"
        Me.RadioNoWrap.UseVisualStyleBackColor = True
        '
        'PanelTestWizard
        '
        Me.PanelTestWizard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelTestWizard.Controls.Add(Me.IxriniaGroupBoxSettings)
        Me.PanelTestWizard.Controls.Add(Me.IxriniaGroupBoxSummary)
        Me.PanelTestWizard.Location = New System.Drawing.Point(25, 1)
        Me.PanelTestWizard.Name = "PanelTestWizard"
        Me.PanelTestWizard.Size = New System.Drawing.Size(465, 406)
        Me.PanelTestWizard.TabIndex = 0
        '
        'IxriniaGroupBoxSettings
        '
        Me.IxriniaGroupBoxSettings.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxSettings.BackgroundGradientColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxSettings.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.Vertical
        Me.IxriniaGroupBoxSettings.BorderColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxSettings.BorderThickness = 1.0!
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.ComboBoxTransducer)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.LabelTransducer)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.ButtonEndActiveTest)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.ButtonAddTest)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.ComboBoxTestCode)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.GroupBoxScanParameters)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.GroupBoxApplyTo)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.ButtonAdvanceSettings)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.ButtonNext)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.GroupBoxSchedule)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.ButtonCancel)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.GroupBoxMeasure)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.LabelTestName)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.LabelTestCode)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.LabelCopyTestFrom)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.ButtonBrowseCopyTest)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.TextBoxTestName)
        Me.IxriniaGroupBoxSettings.Controls.Add(Me.TextBoxCopyFilePath)
        Me.IxriniaGroupBoxSettings.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxSettings.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxSettings.ForeColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxSettings.GroupImage = Nothing
        Me.IxriniaGroupBoxSettings.GroupTitle = ""
        Me.IxriniaGroupBoxSettings.Location = New System.Drawing.Point(16, 12)
        Me.IxriniaGroupBoxSettings.Name = "IxriniaGroupBoxSettings"
        Me.IxriniaGroupBoxSettings.OpacityControl = 75
        Me.IxriniaGroupBoxSettings.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxSettings.PaintGroupBox = False
        Me.IxriniaGroupBoxSettings.RoundCorners = 10
        Me.IxriniaGroupBoxSettings.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxSettings.ShadowControl = False
        Me.IxriniaGroupBoxSettings.ShadowThickness = 3
        Me.IxriniaGroupBoxSettings.Size = New System.Drawing.Size(434, 280)
        Me.IxriniaGroupBoxSettings.TabIndex = 23
        '
        'ComboBoxTransducer
        '
        Me.ComboBoxTransducer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTransducer.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxTransducer.FormattingEnabled = True
        Me.ComboBoxTransducer.Location = New System.Drawing.Point(216, 14)
        Me.ComboBoxTransducer.Name = "ComboBoxTransducer"
        Me.ComboBoxTransducer.Size = New System.Drawing.Size(130, 21)
        Me.ComboBoxTransducer.TabIndex = 34
        '
        'LabelTransducer
        '
        Me.LabelTransducer.AutoSize = True
        Me.LabelTransducer.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducer.Location = New System.Drawing.Point(97, 18)
        Me.LabelTransducer.Name = "LabelTransducer"
        Me.LabelTransducer.Size = New System.Drawing.Size(90, 13)
        Me.LabelTransducer.TabIndex = 33
        Me.LabelTransducer.Text = "Transducer Name"
        '
        'ButtonEndActiveTest
        '
        Me.ButtonEndActiveTest.Enabled = False
        Me.ButtonEndActiveTest.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonEndActiveTest.Location = New System.Drawing.Point(332, 67)
        Me.ButtonEndActiveTest.Name = "ButtonEndActiveTest"
        Me.ButtonEndActiveTest.Size = New System.Drawing.Size(113, 23)
        Me.ButtonEndActiveTest.TabIndex = 32
        Me.ButtonEndActiveTest.Text = "End Active Test"
        Me.ButtonEndActiveTest.UseVisualStyleBackColor = True
        '
        'ButtonAddTest
        '
        Me.ButtonAddTest.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAddTest.Location = New System.Drawing.Point(94, 65)
        Me.ButtonAddTest.Name = "ButtonAddTest"
        Me.ButtonAddTest.Size = New System.Drawing.Size(104, 23)
        Me.ButtonAddTest.TabIndex = 31
        Me.ButtonAddTest.Text = "Add More Test"
        Me.ButtonAddTest.UseVisualStyleBackColor = True
        Me.ButtonAddTest.Visible = False
        '
        'ComboBoxTestCode
        '
        Me.ComboBoxTestCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTestCode.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxTestCode.FormattingEnabled = True
        Me.ComboBoxTestCode.Location = New System.Drawing.Point(90, 44)
        Me.ComboBoxTestCode.Name = "ComboBoxTestCode"
        Me.ComboBoxTestCode.Size = New System.Drawing.Size(108, 21)
        Me.ComboBoxTestCode.TabIndex = 30
        '
        'GroupBoxScanParameters
        '
        Me.GroupBoxScanParameters.Controls.Add(Me.LabelScanType)
        Me.GroupBoxScanParameters.Controls.Add(Me.LabelDelta)
        Me.GroupBoxScanParameters.Controls.Add(Me.MaskedTextBoxPeriod)
        Me.GroupBoxScanParameters.Controls.Add(Me.TextBoxDelta)
        Me.GroupBoxScanParameters.Controls.Add(Me.LabelAverageCount)
        Me.GroupBoxScanParameters.Controls.Add(Me.LabelPeriodScan)
        Me.GroupBoxScanParameters.Controls.Add(Me.LabelDefaultScan)
        Me.GroupBoxScanParameters.Controls.Add(Me.TextBoxAverageCount)
        Me.GroupBoxScanParameters.Controls.Add(Me.ComboBoxScanType)
        Me.GroupBoxScanParameters.Controls.Add(Me.LabelEvent)
        Me.GroupBoxScanParameters.Controls.Add(Me.RadioButtonTemperature)
        Me.GroupBoxScanParameters.Controls.Add(Me.TextBoxDefaultScan)
        Me.GroupBoxScanParameters.Controls.Add(Me.RadioButtonLevel)
        Me.GroupBoxScanParameters.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxScanParameters.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxScanParameters.Location = New System.Drawing.Point(194, 194)
        Me.GroupBoxScanParameters.Name = "GroupBoxScanParameters"
        Me.GroupBoxScanParameters.Size = New System.Drawing.Size(249, 161)
        Me.GroupBoxScanParameters.TabIndex = 27
        Me.GroupBoxScanParameters.TabStop = False
        Me.GroupBoxScanParameters.Text = "Scan Parameters"
        '
        'LabelScanType
        '
        Me.LabelScanType.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelScanType.Location = New System.Drawing.Point(7, 19)
        Me.LabelScanType.Name = "LabelScanType"
        Me.LabelScanType.Size = New System.Drawing.Size(67, 16)
        Me.LabelScanType.TabIndex = 4
        Me.LabelScanType.Text = "Scan Type"
        '
        'LabelDelta
        '
        Me.LabelDelta.Enabled = False
        Me.LabelDelta.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDelta.Location = New System.Drawing.Point(7, 113)
        Me.LabelDelta.Name = "LabelDelta"
        Me.LabelDelta.Size = New System.Drawing.Size(42, 16)
        Me.LabelDelta.TabIndex = 4
        Me.LabelDelta.Text = "Delta"
        '
        'MaskedTextBoxPeriod
        '
        Me.MaskedTextBoxPeriod.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskedTextBoxPeriod.Location = New System.Drawing.Point(138, 64)
        Me.MaskedTextBoxPeriod.Mask = "00_00:00:00.00"
        Me.MaskedTextBoxPeriod.Name = "MaskedTextBoxPeriod"
        Me.MaskedTextBoxPeriod.Size = New System.Drawing.Size(102, 22)
        Me.MaskedTextBoxPeriod.TabIndex = 8
        Me.MaskedTextBoxPeriod.Text = "0000003000"
        '
        'TextBoxDelta
        '
        Me.TextBoxDelta.Enabled = False
        Me.TextBoxDelta.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDelta.Location = New System.Drawing.Point(138, 110)
        Me.TextBoxDelta.Name = "TextBoxDelta"
        Me.TextBoxDelta.Size = New System.Drawing.Size(102, 21)
        Me.TextBoxDelta.TabIndex = 5
        Me.TextBoxDelta.Text = "1"
        '
        'LabelAverageCount
        '
        Me.LabelAverageCount.AutoSize = True
        Me.LabelAverageCount.Enabled = False
        Me.LabelAverageCount.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAverageCount.Location = New System.Drawing.Point(7, 91)
        Me.LabelAverageCount.Name = "LabelAverageCount"
        Me.LabelAverageCount.Size = New System.Drawing.Size(75, 13)
        Me.LabelAverageCount.TabIndex = 3
        Me.LabelAverageCount.Text = "Average Count"
        '
        'LabelPeriodScan
        '
        Me.LabelPeriodScan.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPeriodScan.Location = New System.Drawing.Point(7, 67)
        Me.LabelPeriodScan.Name = "LabelPeriodScan"
        Me.LabelPeriodScan.Size = New System.Drawing.Size(133, 16)
        Me.LabelPeriodScan.TabIndex = 0
        If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en" Then
            Me.LabelPeriodScan.Text = "Period (dd_HH:mm:ss.ss)"
        Else
            Me.LabelPeriodScan.Text = "Period (dd_HH:mm:ss,ss)"
        End If
        '
        'LabelDefaultScan
        '
        Me.LabelDefaultScan.Enabled = False
        Me.LabelDefaultScan.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDefaultScan.Location = New System.Drawing.Point(7, 136)
        Me.LabelDefaultScan.Name = "LabelDefaultScan"
        Me.LabelDefaultScan.Size = New System.Drawing.Size(79, 16)
        Me.LabelDefaultScan.TabIndex = 6
        Me.LabelDefaultScan.Text = "Default Scan"
        '
        'TextBoxAverageCount
        '
        Me.TextBoxAverageCount.Enabled = False
        Me.TextBoxAverageCount.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxAverageCount.Location = New System.Drawing.Point(138, 87)
        Me.TextBoxAverageCount.Name = "TextBoxAverageCount"
        Me.TextBoxAverageCount.Size = New System.Drawing.Size(102, 21)
        Me.TextBoxAverageCount.TabIndex = 2
        Me.TextBoxAverageCount.Text = "1"
        '
        'ComboBoxScanType
        '
        Me.ComboBoxScanType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxScanType.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxScanType.FormattingEnabled = True
        Me.ComboBoxScanType.Items.AddRange(New Object() {"Linear", "Linear- Average", "Logarithmic", "Event-Based"})
        Me.ComboBoxScanType.Location = New System.Drawing.Point(93, 16)
        Me.ComboBoxScanType.Name = "ComboBoxScanType"
        Me.ComboBoxScanType.Size = New System.Drawing.Size(147, 21)
        Me.ComboBoxScanType.TabIndex = 5
        '
        'LabelEvent
        '
        Me.LabelEvent.Enabled = False
        Me.LabelEvent.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEvent.Location = New System.Drawing.Point(7, 43)
        Me.LabelEvent.Name = "LabelEvent"
        Me.LabelEvent.Size = New System.Drawing.Size(42, 16)
        Me.LabelEvent.TabIndex = 6
        Me.LabelEvent.Text = "Event "
        '
        'RadioButtonTemperature
        '
        Me.RadioButtonTemperature.AutoSize = True
        Me.RadioButtonTemperature.Enabled = False
        Me.RadioButtonTemperature.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonTemperature.Location = New System.Drawing.Point(93, 41)
        Me.RadioButtonTemperature.Name = "RadioButtonTemperature"
        Me.RadioButtonTemperature.Size = New System.Drawing.Size(87, 17)
        Me.RadioButtonTemperature.TabIndex = 8
        Me.RadioButtonTemperature.Text = "Temperature"
        Me.RadioButtonTemperature.UseVisualStyleBackColor = True
        '
        'TextBoxDefaultScan
        '
        Me.TextBoxDefaultScan.Enabled = False
        Me.TextBoxDefaultScan.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDefaultScan.Location = New System.Drawing.Point(138, 133)
        Me.TextBoxDefaultScan.Name = "TextBoxDefaultScan"
        Me.TextBoxDefaultScan.Size = New System.Drawing.Size(102, 21)
        Me.TextBoxDefaultScan.TabIndex = 7
        Me.TextBoxDefaultScan.Text = "1"
        '
        'RadioButtonLevel
        '
        Me.RadioButtonLevel.AutoSize = True
        Me.RadioButtonLevel.Checked = True
        Me.RadioButtonLevel.Enabled = False
        Me.RadioButtonLevel.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonLevel.Location = New System.Drawing.Point(193, 41)
        Me.RadioButtonLevel.Name = "RadioButtonLevel"
        Me.RadioButtonLevel.Size = New System.Drawing.Size(50, 17)
        Me.RadioButtonLevel.TabIndex = 7
        Me.RadioButtonLevel.TabStop = True
        Me.RadioButtonLevel.Text = "Level"
        Me.RadioButtonLevel.UseVisualStyleBackColor = True
        '
        'GroupBoxApplyTo
        '
        Me.GroupBoxApplyTo.Controls.Add(Me.PanelName)
        Me.GroupBoxApplyTo.Controls.Add(Me.PanelMainScroll)
        Me.GroupBoxApplyTo.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxApplyTo.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxApplyTo.Location = New System.Drawing.Point(11, 268)
        Me.GroupBoxApplyTo.Name = "GroupBoxApplyTo"
        Me.GroupBoxApplyTo.Size = New System.Drawing.Size(172, 120)
        Me.GroupBoxApplyTo.TabIndex = 28
        Me.GroupBoxApplyTo.TabStop = False
        Me.GroupBoxApplyTo.Text = "Apply to"
        '
        'PanelName
        '
        Me.PanelName.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.PanelName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelName.Controls.Add(Me.CheckBoxAllTransducer)
        Me.PanelName.Location = New System.Drawing.Point(10, 19)
        Me.PanelName.Name = "PanelName"
        Me.PanelName.Size = New System.Drawing.Size(137, 23)
        Me.PanelName.TabIndex = 24
        '
        'CheckBoxAllTransducer
        '
        Me.CheckBoxAllTransducer.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAllTransducer.Checked = True
        Me.CheckBoxAllTransducer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAllTransducer.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxAllTransducer.Location = New System.Drawing.Point(4, -6)
        Me.CheckBoxAllTransducer.Name = "CheckBoxAllTransducer"
        Me.CheckBoxAllTransducer.Size = New System.Drawing.Size(110, 35)
        Me.CheckBoxAllTransducer.TabIndex = 22
        Me.CheckBoxAllTransducer.Text = "Name/Sl No"
        Me.CheckBoxAllTransducer.UseVisualStyleBackColor = False
        '
        'PanelMainScroll
        '
        Me.PanelMainScroll.AutoScroll = True
        Me.PanelMainScroll.Controls.Add(Me.PanelMain)
        Me.PanelMainScroll.Location = New System.Drawing.Point(10, 40)
        Me.PanelMainScroll.Name = "PanelMainScroll"
        Me.PanelMainScroll.Size = New System.Drawing.Size(154, 74)
        Me.PanelMainScroll.TabIndex = 26
        '
        'PanelMain
        '
        Me.PanelMain.BackColor = System.Drawing.Color.DodgerBlue
        Me.PanelMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelMain.Controls.Add(Me.PanelTrans16)
        Me.PanelMain.Controls.Add(Me.PanelTrans14)
        Me.PanelMain.Controls.Add(Me.PanelTrans15)
        Me.PanelMain.Controls.Add(Me.PanelTrans13)
        Me.PanelMain.Controls.Add(Me.PanelTrans11)
        Me.PanelMain.Controls.Add(Me.PanelTrans12)
        Me.PanelMain.Controls.Add(Me.PanelTrans10)
        Me.PanelMain.Controls.Add(Me.PanelTrans8)
        Me.PanelMain.Controls.Add(Me.PanelTrans9)
        Me.PanelMain.Controls.Add(Me.PanelTrans7)
        Me.PanelMain.Controls.Add(Me.PanelTrans5)
        Me.PanelMain.Controls.Add(Me.PanelTrans6)
        Me.PanelMain.Controls.Add(Me.PanelTrans4)
        Me.PanelMain.Controls.Add(Me.PanelTrans2)
        Me.PanelMain.Controls.Add(Me.PanelTrans3)
        Me.PanelMain.Controls.Add(Me.PanelTrans1)
        Me.PanelMain.ForeColor = System.Drawing.Color.Black
        Me.PanelMain.Location = New System.Drawing.Point(0, 0)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(137, 293)
        Me.PanelMain.TabIndex = 21
        '
        'PanelTrans16
        '
        Me.PanelTrans16.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans16.Controls.Add(Me.CheckBoxTransducer16)
        Me.PanelTrans16.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans16.Location = New System.Drawing.Point(0, 270)
        Me.PanelTrans16.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans16.Name = "PanelTrans16"
        Me.PanelTrans16.Size = New System.Drawing.Size(139, 17)
        Me.PanelTrans16.TabIndex = 33
        '
        'CheckBoxTransducer16
        '
        Me.CheckBoxTransducer16.AutoSize = True
        Me.CheckBoxTransducer16.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer16.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer16.Location = New System.Drawing.Point(4, 2)
        Me.CheckBoxTransducer16.Name = "CheckBoxTransducer16"
        Me.CheckBoxTransducer16.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxTransducer16.TabIndex = 3
        Me.CheckBoxTransducer16.Text = "Transducer16"
        Me.CheckBoxTransducer16.UseVisualStyleBackColor = True
        '
        'PanelTrans14
        '
        Me.PanelTrans14.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans14.Controls.Add(Me.CheckBoxTransducer14)
        Me.PanelTrans14.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans14.Location = New System.Drawing.Point(0, 234)
        Me.PanelTrans14.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans14.Name = "PanelTrans14"
        Me.PanelTrans14.Size = New System.Drawing.Size(139, 17)
        Me.PanelTrans14.TabIndex = 31
        '
        'CheckBoxTransducer14
        '
        Me.CheckBoxTransducer14.AutoSize = True
        Me.CheckBoxTransducer14.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer14.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer14.Location = New System.Drawing.Point(4, 2)
        Me.CheckBoxTransducer14.Name = "CheckBoxTransducer14"
        Me.CheckBoxTransducer14.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxTransducer14.TabIndex = 1
        Me.CheckBoxTransducer14.Text = "Transducer14"
        Me.CheckBoxTransducer14.UseVisualStyleBackColor = True
        '
        'PanelTrans15
        '
        Me.PanelTrans15.BackColor = System.Drawing.Color.White
        Me.PanelTrans15.Controls.Add(Me.CheckBoxTransducer15)
        Me.PanelTrans15.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans15.Location = New System.Drawing.Point(0, 252)
        Me.PanelTrans15.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans15.Name = "PanelTrans15"
        Me.PanelTrans15.Size = New System.Drawing.Size(139, 17)
        Me.PanelTrans15.TabIndex = 32
        '
        'CheckBoxTransducer15
        '
        Me.CheckBoxTransducer15.AutoSize = True
        Me.CheckBoxTransducer15.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer15.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer15.Location = New System.Drawing.Point(4, 1)
        Me.CheckBoxTransducer15.Name = "CheckBoxTransducer15"
        Me.CheckBoxTransducer15.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxTransducer15.TabIndex = 2
        Me.CheckBoxTransducer15.Text = "Transducer15"
        Me.CheckBoxTransducer15.UseVisualStyleBackColor = True
        '
        'PanelTrans13
        '
        Me.PanelTrans13.BackColor = System.Drawing.Color.White
        Me.PanelTrans13.Controls.Add(Me.CheckBoxTransducer13)
        Me.PanelTrans13.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans13.Location = New System.Drawing.Point(0, 216)
        Me.PanelTrans13.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans13.Name = "PanelTrans13"
        Me.PanelTrans13.Size = New System.Drawing.Size(139, 17)
        Me.PanelTrans13.TabIndex = 30
        '
        'CheckBoxTransducer13
        '
        Me.CheckBoxTransducer13.AutoSize = True
        Me.CheckBoxTransducer13.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer13.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer13.Location = New System.Drawing.Point(4, 1)
        Me.CheckBoxTransducer13.Name = "CheckBoxTransducer13"
        Me.CheckBoxTransducer13.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxTransducer13.TabIndex = 0
        Me.CheckBoxTransducer13.Text = "Transducer13"
        Me.CheckBoxTransducer13.UseVisualStyleBackColor = True
        '
        'PanelTrans11
        '
        Me.PanelTrans11.BackColor = System.Drawing.Color.White
        Me.PanelTrans11.Controls.Add(Me.CheckBoxTransducer11)
        Me.PanelTrans11.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans11.Location = New System.Drawing.Point(0, 180)
        Me.PanelTrans11.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans11.Name = "PanelTrans11"
        Me.PanelTrans11.Size = New System.Drawing.Size(139, 17)
        Me.PanelTrans11.TabIndex = 28
        '
        'CheckBoxTransducer11
        '
        Me.CheckBoxTransducer11.AutoSize = True
        Me.CheckBoxTransducer11.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer11.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer11.Location = New System.Drawing.Point(4, 1)
        Me.CheckBoxTransducer11.Name = "CheckBoxTransducer11"
        Me.CheckBoxTransducer11.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxTransducer11.TabIndex = 4
        Me.CheckBoxTransducer11.Text = "Transducer11"
        Me.CheckBoxTransducer11.UseVisualStyleBackColor = True
        '
        'PanelTrans12
        '
        Me.PanelTrans12.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans12.Controls.Add(Me.CheckBoxTransducer12)
        Me.PanelTrans12.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans12.Location = New System.Drawing.Point(0, 198)
        Me.PanelTrans12.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans12.Name = "PanelTrans12"
        Me.PanelTrans12.Size = New System.Drawing.Size(139, 17)
        Me.PanelTrans12.TabIndex = 29
        '
        'CheckBoxTransducer12
        '
        Me.CheckBoxTransducer12.AutoSize = True
        Me.CheckBoxTransducer12.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer12.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer12.Location = New System.Drawing.Point(4, 1)
        Me.CheckBoxTransducer12.Name = "CheckBoxTransducer12"
        Me.CheckBoxTransducer12.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxTransducer12.TabIndex = 5
        Me.CheckBoxTransducer12.Text = "Transducer12"
        Me.CheckBoxTransducer12.UseVisualStyleBackColor = True
        '
        'PanelTrans10
        '
        Me.PanelTrans10.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans10.Controls.Add(Me.CheckBoxTransducer10)
        Me.PanelTrans10.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans10.Location = New System.Drawing.Point(0, 162)
        Me.PanelTrans10.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans10.Name = "PanelTrans10"
        Me.PanelTrans10.Size = New System.Drawing.Size(139, 17)
        Me.PanelTrans10.TabIndex = 27
        '
        'CheckBoxTransducer10
        '
        Me.CheckBoxTransducer10.AutoSize = True
        Me.CheckBoxTransducer10.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer10.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer10.Location = New System.Drawing.Point(4, 1)
        Me.CheckBoxTransducer10.Name = "CheckBoxTransducer10"
        Me.CheckBoxTransducer10.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxTransducer10.TabIndex = 3
        Me.CheckBoxTransducer10.Text = "Transducer10"
        Me.CheckBoxTransducer10.UseVisualStyleBackColor = True
        '
        'PanelTrans8
        '
        Me.PanelTrans8.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans8.Controls.Add(Me.CheckBoxTransducer8)
        Me.PanelTrans8.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans8.Location = New System.Drawing.Point(0, 126)
        Me.PanelTrans8.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans8.Name = "PanelTrans8"
        Me.PanelTrans8.Size = New System.Drawing.Size(139, 17)
        Me.PanelTrans8.TabIndex = 25
        '
        'CheckBoxTransducer8
        '
        Me.CheckBoxTransducer8.AutoSize = True
        Me.CheckBoxTransducer8.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer8.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer8.Location = New System.Drawing.Point(4, 2)
        Me.CheckBoxTransducer8.Name = "CheckBoxTransducer8"
        Me.CheckBoxTransducer8.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer8.TabIndex = 1
        Me.CheckBoxTransducer8.Text = "Transducer8"
        Me.CheckBoxTransducer8.UseVisualStyleBackColor = True
        '
        'PanelTrans9
        '
        Me.PanelTrans9.BackColor = System.Drawing.Color.White
        Me.PanelTrans9.Controls.Add(Me.CheckBoxTransducer9)
        Me.PanelTrans9.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans9.Location = New System.Drawing.Point(0, 144)
        Me.PanelTrans9.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans9.Name = "PanelTrans9"
        Me.PanelTrans9.Size = New System.Drawing.Size(139, 17)
        Me.PanelTrans9.TabIndex = 26
        '
        'CheckBoxTransducer9
        '
        Me.CheckBoxTransducer9.AutoSize = True
        Me.CheckBoxTransducer9.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer9.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer9.Location = New System.Drawing.Point(4, 1)
        Me.CheckBoxTransducer9.Name = "CheckBoxTransducer9"
        Me.CheckBoxTransducer9.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer9.TabIndex = 2
        Me.CheckBoxTransducer9.Text = "Transducer9"
        Me.CheckBoxTransducer9.UseVisualStyleBackColor = True
        '
        'PanelTrans7
        '
        Me.PanelTrans7.BackColor = System.Drawing.Color.White
        Me.PanelTrans7.Controls.Add(Me.CheckBoxTransducer7)
        Me.PanelTrans7.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans7.Location = New System.Drawing.Point(0, 102)
        Me.PanelTrans7.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans7.Name = "PanelTrans7"
        Me.PanelTrans7.Size = New System.Drawing.Size(139, 17)
        Me.PanelTrans7.TabIndex = 24
        '
        'CheckBoxTransducer7
        '
        Me.CheckBoxTransducer7.AutoSize = True
        Me.CheckBoxTransducer7.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer7.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer7.Location = New System.Drawing.Point(4, 2)
        Me.CheckBoxTransducer7.Name = "CheckBoxTransducer7"
        Me.CheckBoxTransducer7.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer7.TabIndex = 0
        Me.CheckBoxTransducer7.Text = "Transducer7"
        Me.CheckBoxTransducer7.UseVisualStyleBackColor = True
        '
        'PanelTrans5
        '
        Me.PanelTrans5.BackColor = System.Drawing.Color.White
        Me.PanelTrans5.Controls.Add(Me.CheckBoxTransducer5)
        Me.PanelTrans5.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans5.Location = New System.Drawing.Point(0, 68)
        Me.PanelTrans5.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans5.Name = "PanelTrans5"
        Me.PanelTrans5.Size = New System.Drawing.Size(139, 17)
        Me.PanelTrans5.TabIndex = 22
        '
        'CheckBoxTransducer5
        '
        Me.CheckBoxTransducer5.AutoSize = True
        Me.CheckBoxTransducer5.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer5.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer5.Location = New System.Drawing.Point(4, 1)
        Me.CheckBoxTransducer5.Name = "CheckBoxTransducer5"
        Me.CheckBoxTransducer5.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer5.TabIndex = 4
        Me.CheckBoxTransducer5.Text = "Transducer5"
        Me.CheckBoxTransducer5.UseVisualStyleBackColor = True
        '
        'PanelTrans6
        '
        Me.PanelTrans6.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans6.Controls.Add(Me.CheckBoxTransducer6)
        Me.PanelTrans6.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans6.Location = New System.Drawing.Point(0, 85)
        Me.PanelTrans6.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans6.Name = "PanelTrans6"
        Me.PanelTrans6.Size = New System.Drawing.Size(139, 17)
        Me.PanelTrans6.TabIndex = 23
        '
        'CheckBoxTransducer6
        '
        Me.CheckBoxTransducer6.AutoSize = True
        Me.CheckBoxTransducer6.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer6.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer6.Location = New System.Drawing.Point(4, 2)
        Me.CheckBoxTransducer6.Name = "CheckBoxTransducer6"
        Me.CheckBoxTransducer6.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer6.TabIndex = 5
        Me.CheckBoxTransducer6.Text = "Transducer6"
        Me.CheckBoxTransducer6.UseVisualStyleBackColor = True
        '
        'PanelTrans4
        '
        Me.PanelTrans4.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans4.Controls.Add(Me.CheckBoxTransducer4)
        Me.PanelTrans4.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans4.Location = New System.Drawing.Point(0, 51)
        Me.PanelTrans4.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans4.Name = "PanelTrans4"
        Me.PanelTrans4.Size = New System.Drawing.Size(139, 17)
        Me.PanelTrans4.TabIndex = 21
        '
        'CheckBoxTransducer4
        '
        Me.CheckBoxTransducer4.AutoSize = True
        Me.CheckBoxTransducer4.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer4.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer4.Location = New System.Drawing.Point(4, 2)
        Me.CheckBoxTransducer4.Name = "CheckBoxTransducer4"
        Me.CheckBoxTransducer4.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer4.TabIndex = 3
        Me.CheckBoxTransducer4.Text = "Transducer4"
        Me.CheckBoxTransducer4.UseVisualStyleBackColor = True
        '
        'PanelTrans2
        '
        Me.PanelTrans2.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans2.Controls.Add(Me.CheckBoxTransducer2)
        Me.PanelTrans2.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans2.Location = New System.Drawing.Point(0, 17)
        Me.PanelTrans2.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans2.Name = "PanelTrans2"
        Me.PanelTrans2.Size = New System.Drawing.Size(139, 17)
        Me.PanelTrans2.TabIndex = 20
        '
        'CheckBoxTransducer2
        '
        Me.CheckBoxTransducer2.AutoSize = True
        Me.CheckBoxTransducer2.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer2.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer2.Location = New System.Drawing.Point(4, 2)
        Me.CheckBoxTransducer2.Name = "CheckBoxTransducer2"
        Me.CheckBoxTransducer2.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer2.TabIndex = 1
        Me.CheckBoxTransducer2.Text = "Transducer2"
        Me.CheckBoxTransducer2.UseVisualStyleBackColor = True
        '
        'PanelTrans3
        '
        Me.PanelTrans3.BackColor = System.Drawing.Color.White
        Me.PanelTrans3.Controls.Add(Me.CheckBoxTransducer3)
        Me.PanelTrans3.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans3.Location = New System.Drawing.Point(0, 34)
        Me.PanelTrans3.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans3.Name = "PanelTrans3"
        Me.PanelTrans3.Size = New System.Drawing.Size(139, 17)
        Me.PanelTrans3.TabIndex = 20
        '
        'CheckBoxTransducer3
        '
        Me.CheckBoxTransducer3.AutoSize = True
        Me.CheckBoxTransducer3.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer3.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer3.Location = New System.Drawing.Point(4, 2)
        Me.CheckBoxTransducer3.Name = "CheckBoxTransducer3"
        Me.CheckBoxTransducer3.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer3.TabIndex = 2
        Me.CheckBoxTransducer3.Text = "Transducer3"
        Me.CheckBoxTransducer3.UseVisualStyleBackColor = True
        '
        'PanelTrans1
        '
        Me.PanelTrans1.BackColor = System.Drawing.Color.White
        Me.PanelTrans1.Controls.Add(Me.CheckBoxTransducer1)
        Me.PanelTrans1.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans1.Location = New System.Drawing.Point(0, 0)
        Me.PanelTrans1.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans1.Name = "PanelTrans1"
        Me.PanelTrans1.Size = New System.Drawing.Size(139, 17)
        Me.PanelTrans1.TabIndex = 19
        '
        'CheckBoxTransducer1
        '
        Me.CheckBoxTransducer1.AutoSize = True
        Me.CheckBoxTransducer1.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer1.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer1.Location = New System.Drawing.Point(4, 1)
        Me.CheckBoxTransducer1.Name = "CheckBoxTransducer1"
        Me.CheckBoxTransducer1.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer1.TabIndex = 0
        Me.CheckBoxTransducer1.Text = "Transducer1"
        Me.CheckBoxTransducer1.UseVisualStyleBackColor = True
        '
        'ButtonAdvanceSettings
        '
        Me.ButtonAdvanceSettings.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAdvanceSettings.Location = New System.Drawing.Point(196, 364)
        Me.ButtonAdvanceSettings.Name = "ButtonAdvanceSettings"
        Me.ButtonAdvanceSettings.Size = New System.Drawing.Size(116, 23)
        Me.ButtonAdvanceSettings.TabIndex = 2
        Me.ButtonAdvanceSettings.Text = "Advance Settings"
        Me.ButtonAdvanceSettings.UseVisualStyleBackColor = True
        '
        'ButtonNext
        '
        Me.ButtonNext.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonNext.Location = New System.Drawing.Point(315, 364)
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(105, 23)
        Me.ButtonNext.TabIndex = 4
        Me.ButtonNext.Text = "Next >>"
        Me.ButtonNext.UseVisualStyleBackColor = True
        '
        'GroupBoxSchedule
        '
        Me.GroupBoxSchedule.Controls.Add(Me.PanelHideEndTime)
        Me.GroupBoxSchedule.Controls.Add(Me.PanelHideEndDate)
        Me.GroupBoxSchedule.Controls.Add(Me.DateTimePickEndTime)
        Me.GroupBoxSchedule.Controls.Add(Me.DateTimePickEndDate)
        Me.GroupBoxSchedule.Controls.Add(Me.DateTimePickStartTime)
        Me.GroupBoxSchedule.Controls.Add(Me.DateTimePickStartDate)
        Me.GroupBoxSchedule.Controls.Add(Me.LabelStartTime)
        Me.GroupBoxSchedule.Controls.Add(Me.LabelEndTime)
        Me.GroupBoxSchedule.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxSchedule.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxSchedule.Location = New System.Drawing.Point(194, 122)
        Me.GroupBoxSchedule.Name = "GroupBoxSchedule"
        Me.GroupBoxSchedule.Size = New System.Drawing.Size(249, 65)
        Me.GroupBoxSchedule.TabIndex = 12
        Me.GroupBoxSchedule.TabStop = False
        Me.GroupBoxSchedule.Text = "Schedule"
        '
        'PanelHideEndTime
        '
        Me.PanelHideEndTime.BackColor = System.Drawing.Color.White
        Me.PanelHideEndTime.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelHideEndTime.Location = New System.Drawing.Point(170, 41)
        Me.PanelHideEndTime.Name = "PanelHideEndTime"
        Me.PanelHideEndTime.Size = New System.Drawing.Size(48, 13)
        Me.PanelHideEndTime.TabIndex = 35
        '
        'PanelHideEndDate
        '
        Me.PanelHideEndDate.BackColor = System.Drawing.Color.White
        Me.PanelHideEndDate.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelHideEndDate.Location = New System.Drawing.Point(86, 41)
        Me.PanelHideEndDate.Name = "PanelHideEndDate"
        Me.PanelHideEndDate.Size = New System.Drawing.Size(59, 13)
        Me.PanelHideEndDate.TabIndex = 21
        '
        'DateTimePickEndTime
        '
        Me.DateTimePickEndTime.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickEndTime.Location = New System.Drawing.Point(168, 38)
        Me.DateTimePickEndTime.Name = "DateTimePickEndTime"
        Me.DateTimePickEndTime.ShowUpDown = True
        Me.DateTimePickEndTime.Size = New System.Drawing.Size(68, 21)
        Me.DateTimePickEndTime.TabIndex = 34
        '
        'DateTimePickEndDate
        '
        Me.DateTimePickEndDate.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickEndDate.Location = New System.Drawing.Point(84, 38)
        Me.DateTimePickEndDate.Name = "DateTimePickEndDate"
        Me.DateTimePickEndDate.Size = New System.Drawing.Size(81, 21)
        Me.DateTimePickEndDate.TabIndex = 33
        Me.DateTimePickEndDate.Value = New Date(2009, 10, 5, 0, 0, 0, 0)
        '
        'DateTimePickStartTime
        '
        Me.DateTimePickStartTime.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickStartTime.Location = New System.Drawing.Point(168, 15)
        Me.DateTimePickStartTime.Name = "DateTimePickStartTime"
        Me.DateTimePickStartTime.ShowUpDown = True
        Me.DateTimePickStartTime.Size = New System.Drawing.Size(68, 21)
        Me.DateTimePickStartTime.TabIndex = 32
        '
        'DateTimePickStartDate
        '
        Me.DateTimePickStartDate.Checked = False
        Me.DateTimePickStartDate.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickStartDate.Location = New System.Drawing.Point(84, 15)
        Me.DateTimePickStartDate.Name = "DateTimePickStartDate"
        Me.DateTimePickStartDate.Size = New System.Drawing.Size(81, 21)
        Me.DateTimePickStartDate.TabIndex = 31
        '
        'LabelStartTime
        '
        Me.LabelStartTime.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStartTime.Location = New System.Drawing.Point(7, 19)
        Me.LabelStartTime.Name = "LabelStartTime"
        Me.LabelStartTime.Size = New System.Drawing.Size(67, 14)
        Me.LabelStartTime.TabIndex = 0
        Me.LabelStartTime.Text = "Start Time"
        '
        'LabelEndTime
        '
        Me.LabelEndTime.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEndTime.Location = New System.Drawing.Point(7, 41)
        Me.LabelEndTime.Name = "LabelEndTime"
        Me.LabelEndTime.Size = New System.Drawing.Size(67, 13)
        Me.LabelEndTime.TabIndex = 3
        Me.LabelEndTime.Text = "End Time"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.Location = New System.Drawing.Point(9, 364)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(105, 23)
        Me.ButtonCancel.TabIndex = 12
        Me.ButtonCancel.Text = "Back"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.Visible = False
        '
        'GroupBoxMeasure
        '
        Me.GroupBoxMeasure.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxMeasure.Controls.Add(Me.PanelMeasure)
        Me.GroupBoxMeasure.Controls.Add(Me.PanelMainMeasure)
        Me.GroupBoxMeasure.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBoxMeasure.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxMeasure.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxMeasure.Location = New System.Drawing.Point(11, 122)
        Me.GroupBoxMeasure.Name = "GroupBoxMeasure"
        Me.GroupBoxMeasure.Size = New System.Drawing.Size(172, 143)
        Me.GroupBoxMeasure.TabIndex = 29
        Me.GroupBoxMeasure.TabStop = False
        Me.GroupBoxMeasure.Text = "Measure "
        '
        'PanelMeasure
        '
        Me.PanelMeasure.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.PanelMeasure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelMeasure.Controls.Add(Me.CheckBoxAllMeasure)
        Me.PanelMeasure.Location = New System.Drawing.Point(9, 17)
        Me.PanelMeasure.Name = "PanelMeasure"
        Me.PanelMeasure.Size = New System.Drawing.Size(154, 23)
        Me.PanelMeasure.TabIndex = 26
        '
        'CheckBoxAllMeasure
        '
        Me.CheckBoxAllMeasure.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAllMeasure.Checked = True
        Me.CheckBoxAllMeasure.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAllMeasure.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxAllMeasure.Location = New System.Drawing.Point(5, 2)
        Me.CheckBoxAllMeasure.Name = "CheckBoxAllMeasure"
        Me.CheckBoxAllMeasure.Size = New System.Drawing.Size(91, 18)
        Me.CheckBoxAllMeasure.TabIndex = 22
        Me.CheckBoxAllMeasure.Text = "Measure"
        Me.CheckBoxAllMeasure.UseVisualStyleBackColor = False
        '
        'PanelMainMeasure
        '
        Me.PanelMainMeasure.BackColor = System.Drawing.Color.DodgerBlue
        Me.PanelMainMeasure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelMainMeasure.Controls.Add(Me.PanelExternalSupplyVolt)
        Me.PanelMainMeasure.Controls.Add(Me.PanelBatteryVolt)
        Me.PanelMainMeasure.Controls.Add(Me.PanelTemperature)
        Me.PanelMainMeasure.Controls.Add(Me.PanelConductivity)
        Me.PanelMainMeasure.Controls.Add(Me.PanelLevel)
        Me.PanelMainMeasure.ForeColor = System.Drawing.Color.Black
        Me.PanelMainMeasure.Location = New System.Drawing.Point(9, 39)
        Me.PanelMainMeasure.Name = "PanelMainMeasure"
        Me.PanelMainMeasure.Size = New System.Drawing.Size(154, 87)
        Me.PanelMainMeasure.TabIndex = 25
        '
        'PanelExternalSupplyVolt
        '
        Me.PanelExternalSupplyVolt.BackColor = System.Drawing.Color.White
        Me.PanelExternalSupplyVolt.Controls.Add(Me.CheckBoxSupplyVoltage)
        Me.PanelExternalSupplyVolt.ForeColor = System.Drawing.Color.Black
        Me.PanelExternalSupplyVolt.Location = New System.Drawing.Point(0, 68)
        Me.PanelExternalSupplyVolt.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelExternalSupplyVolt.Name = "PanelExternalSupplyVolt"
        Me.PanelExternalSupplyVolt.Size = New System.Drawing.Size(153, 17)
        Me.PanelExternalSupplyVolt.TabIndex = 22
        '
        'CheckBoxSupplyVoltage
        '
        Me.CheckBoxSupplyVoltage.AutoSize = True
        Me.CheckBoxSupplyVoltage.Checked = True
        Me.CheckBoxSupplyVoltage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSupplyVoltage.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxSupplyVoltage.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxSupplyVoltage.Location = New System.Drawing.Point(4, 1)
        Me.CheckBoxSupplyVoltage.Name = "CheckBoxSupplyVoltage"
        Me.CheckBoxSupplyVoltage.Size = New System.Drawing.Size(95, 17)
        Me.CheckBoxSupplyVoltage.TabIndex = 2
        Me.CheckBoxSupplyVoltage.Text = "Supply Voltage"
        Me.CheckBoxSupplyVoltage.UseVisualStyleBackColor = True
        '
        'PanelBatteryVolt
        '
        Me.PanelBatteryVolt.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelBatteryVolt.Controls.Add(Me.CheckBoxBatteryVolt)
        Me.PanelBatteryVolt.ForeColor = System.Drawing.Color.Black
        Me.PanelBatteryVolt.Location = New System.Drawing.Point(0, 51)
        Me.PanelBatteryVolt.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelBatteryVolt.Name = "PanelBatteryVolt"
        Me.PanelBatteryVolt.Size = New System.Drawing.Size(153, 17)
        Me.PanelBatteryVolt.TabIndex = 21
        '
        'CheckBoxBatteryVolt
        '
        Me.CheckBoxBatteryVolt.AutoSize = True
        Me.CheckBoxBatteryVolt.Checked = True
        Me.CheckBoxBatteryVolt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxBatteryVolt.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxBatteryVolt.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxBatteryVolt.Location = New System.Drawing.Point(4, 1)
        Me.CheckBoxBatteryVolt.Name = "CheckBoxBatteryVolt"
        Me.CheckBoxBatteryVolt.Size = New System.Drawing.Size(101, 17)
        Me.CheckBoxBatteryVolt.TabIndex = 2
        Me.CheckBoxBatteryVolt.Text = "Battery Voltage "
        Me.CheckBoxBatteryVolt.UseVisualStyleBackColor = True
        '
        'PanelTemperature
        '
        Me.PanelTemperature.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTemperature.Controls.Add(Me.CheckBoxTemperature)
        Me.PanelTemperature.ForeColor = System.Drawing.Color.Black
        Me.PanelTemperature.Location = New System.Drawing.Point(0, 17)
        Me.PanelTemperature.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTemperature.Name = "PanelTemperature"
        Me.PanelTemperature.Size = New System.Drawing.Size(153, 17)
        Me.PanelTemperature.TabIndex = 20
        '
        'CheckBoxTemperature
        '
        Me.CheckBoxTemperature.AutoSize = True
        Me.CheckBoxTemperature.Checked = True
        Me.CheckBoxTemperature.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxTemperature.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTemperature.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTemperature.Location = New System.Drawing.Point(4, 1)
        Me.CheckBoxTemperature.Name = "CheckBoxTemperature"
        Me.CheckBoxTemperature.Size = New System.Drawing.Size(88, 17)
        Me.CheckBoxTemperature.TabIndex = 1
        Me.CheckBoxTemperature.Text = "Temperature"
        Me.CheckBoxTemperature.UseVisualStyleBackColor = True
        '
        'PanelConductivity
        '
        Me.PanelConductivity.BackColor = System.Drawing.Color.White
        Me.PanelConductivity.Controls.Add(Me.CheckBoxConductivity)
        Me.PanelConductivity.ForeColor = System.Drawing.Color.Black
        Me.PanelConductivity.Location = New System.Drawing.Point(0, 34)
        Me.PanelConductivity.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelConductivity.Name = "PanelConductivity"
        Me.PanelConductivity.Size = New System.Drawing.Size(153, 17)
        Me.PanelConductivity.TabIndex = 20
        '
        'CheckBoxConductivity
        '
        Me.CheckBoxConductivity.AutoSize = True
        Me.CheckBoxConductivity.Checked = True
        Me.CheckBoxConductivity.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxConductivity.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxConductivity.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxConductivity.Location = New System.Drawing.Point(4, 1)
        Me.CheckBoxConductivity.Name = "CheckBoxConductivity"
        Me.CheckBoxConductivity.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxConductivity.TabIndex = 2
        Me.CheckBoxConductivity.Text = "Conductivity"
        Me.CheckBoxConductivity.UseVisualStyleBackColor = True
        '
        'PanelLevel
        '
        Me.PanelLevel.BackColor = System.Drawing.Color.White
        Me.PanelLevel.Controls.Add(Me.CheckBoxlevel)
        Me.PanelLevel.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLevel.ForeColor = System.Drawing.Color.Black
        Me.PanelLevel.Location = New System.Drawing.Point(0, 0)
        Me.PanelLevel.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelLevel.Name = "PanelLevel"
        Me.PanelLevel.Size = New System.Drawing.Size(153, 17)
        Me.PanelLevel.TabIndex = 19
        '
        'CheckBoxlevel
        '
        Me.CheckBoxlevel.AutoSize = True
        Me.CheckBoxlevel.Checked = True
        Me.CheckBoxlevel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxlevel.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxlevel.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxlevel.Location = New System.Drawing.Point(4, 1)
        Me.CheckBoxlevel.Name = "CheckBoxlevel"
        Me.CheckBoxlevel.Size = New System.Drawing.Size(54, 18)
        Me.CheckBoxlevel.TabIndex = 0
        Me.CheckBoxlevel.Text = "Level"
        Me.CheckBoxlevel.UseVisualStyleBackColor = True
        '
        'LabelTestName
        '
        Me.LabelTestName.AutoSize = True
        Me.LabelTestName.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTestName.Location = New System.Drawing.Point(277, 46)
        Me.LabelTestName.Name = "LabelTestName"
        Me.LabelTestName.Size = New System.Drawing.Size(57, 13)
        Me.LabelTestName.TabIndex = 0
        Me.LabelTestName.Text = "Test Name"
        '
        'LabelTestCode
        '
        Me.LabelTestCode.AutoSize = True
        Me.LabelTestCode.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTestCode.Location = New System.Drawing.Point(16, 46)
        Me.LabelTestCode.Name = "LabelTestCode"
        Me.LabelTestCode.Size = New System.Drawing.Size(53, 13)
        Me.LabelTestCode.TabIndex = 0
        Me.LabelTestCode.Text = "Test Code"
        '
        'LabelCopyTestFrom
        '
        Me.LabelCopyTestFrom.AutoSize = True
        Me.LabelCopyTestFrom.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCopyTestFrom.Location = New System.Drawing.Point(16, 98)
        Me.LabelCopyTestFrom.Name = "LabelCopyTestFrom"
        Me.LabelCopyTestFrom.Size = New System.Drawing.Size(78, 13)
        Me.LabelCopyTestFrom.TabIndex = 3
        Me.LabelCopyTestFrom.Text = "Copy Test From"
        '
        'ButtonBrowseCopyTest
        '
        Me.ButtonBrowseCopyTest.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBrowseCopyTest.ForeColor = System.Drawing.Color.Black
        Me.ButtonBrowseCopyTest.Location = New System.Drawing.Point(406, 95)
        Me.ButtonBrowseCopyTest.Name = "ButtonBrowseCopyTest"
        Me.ButtonBrowseCopyTest.Size = New System.Drawing.Size(37, 23)
        Me.ButtonBrowseCopyTest.TabIndex = 25
        Me.ButtonBrowseCopyTest.Text = "..."
        Me.ButtonBrowseCopyTest.UseVisualStyleBackColor = True
        '
        'TextBoxTestName
        '
        Me.TextBoxTestName.BackColor = System.Drawing.Color.White
        Me.TextBoxTestName.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTestName.Location = New System.Drawing.Point(354, 42)
        Me.TextBoxTestName.MaxLength = 18
        Me.TextBoxTestName.Name = "TextBoxTestName"
        Me.TextBoxTestName.Size = New System.Drawing.Size(89, 21)
        Me.TextBoxTestName.TabIndex = 2
        '
        'TextBoxCopyFilePath
        '
        Me.TextBoxCopyFilePath.BackColor = System.Drawing.Color.White
        Me.TextBoxCopyFilePath.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCopyFilePath.Location = New System.Drawing.Point(109, 95)
        Me.TextBoxCopyFilePath.Name = "TextBoxCopyFilePath"
        Me.TextBoxCopyFilePath.ReadOnly = True
        Me.TextBoxCopyFilePath.Size = New System.Drawing.Size(275, 22)
        Me.TextBoxCopyFilePath.TabIndex = 2
        '
        'IxriniaGroupBoxSummary
        '
        Me.IxriniaGroupBoxSummary.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxSummary.BackgroundGradientColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxSummary.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.Vertical
        Me.IxriniaGroupBoxSummary.BorderColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxSummary.BorderThickness = 1.0!
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelEventParam)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelBroadcastAlarmEnable)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelBroadcastNormalEnable)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelMemoryWrapEnable)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.btnSummaryPrevious)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelLowWarn_PTC)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelHighWarn_PTC)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelLowAlarm_PTC)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelHighAlarm_PTC)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelAlarmPeriod)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelAlarmScanEnable)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.btnSummaryCancel)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.btnSummaryDownloadTest)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.btnSummarySaveTest)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelDefaultScanSummary)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelEndTimeSummary)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelStarttimeSummary)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelAverageCountPlusDeltaSummary)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelScanTypeSummary)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelTransducerName)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelLogNameSummary)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelMeasureParameterSummary)
        Me.IxriniaGroupBoxSummary.Controls.Add(Me.LabelPeriodSummary)
        Me.IxriniaGroupBoxSummary.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxSummary.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxSummary.ForeColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxSummary.GroupImage = Nothing
        Me.IxriniaGroupBoxSummary.GroupTitle = "Summary"
        Me.IxriniaGroupBoxSummary.Location = New System.Drawing.Point(255, 372)
        Me.IxriniaGroupBoxSummary.Name = "IxriniaGroupBoxSummary"
        Me.IxriniaGroupBoxSummary.OpacityControl = 75
        Me.IxriniaGroupBoxSummary.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxSummary.PaintGroupBox = False
        Me.IxriniaGroupBoxSummary.RoundCorners = 10
        Me.IxriniaGroupBoxSummary.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxSummary.ShadowControl = False
        Me.IxriniaGroupBoxSummary.ShadowThickness = 3
        Me.IxriniaGroupBoxSummary.Size = New System.Drawing.Size(100, 31)
        Me.IxriniaGroupBoxSummary.TabIndex = 24
        '
        'LabelEventParam
        '
        Me.LabelEventParam.AutoSize = True
        Me.LabelEventParam.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEventParam.Location = New System.Drawing.Point(23, 338)
        Me.LabelEventParam.Name = "LabelEventParam"
        Me.LabelEventParam.Size = New System.Drawing.Size(69, 13)
        Me.LabelEventParam.TabIndex = 24
        Me.LabelEventParam.Text = "Event Param:"
        Me.LabelEventParam.Visible = False
        '
        'LabelBroadcastAlarmEnable
        '
        Me.LabelBroadcastAlarmEnable.AutoSize = True
        Me.LabelBroadcastAlarmEnable.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBroadcastAlarmEnable.Location = New System.Drawing.Point(23, 190)
        Me.LabelBroadcastAlarmEnable.Name = "LabelBroadcastAlarmEnable"
        Me.LabelBroadcastAlarmEnable.Size = New System.Drawing.Size(140, 13)
        Me.LabelBroadcastAlarmEnable.TabIndex = 23
        Me.LabelBroadcastAlarmEnable.Text = "Broadcast Alarm Log Enable:"
        '
        'LabelBroadcastNormalEnable
        '
        Me.LabelBroadcastNormalEnable.AutoSize = True
        Me.LabelBroadcastNormalEnable.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBroadcastNormalEnable.Location = New System.Drawing.Point(23, 171)
        Me.LabelBroadcastNormalEnable.Name = "LabelBroadcastNormalEnable"
        Me.LabelBroadcastNormalEnable.Size = New System.Drawing.Size(147, 13)
        Me.LabelBroadcastNormalEnable.TabIndex = 22
        Me.LabelBroadcastNormalEnable.Text = "Broadcast Normal Log Enable:"
        '
        'LabelMemoryWrapEnable
        '
        Me.LabelMemoryWrapEnable.AutoSize = True
        Me.LabelMemoryWrapEnable.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMemoryWrapEnable.Location = New System.Drawing.Point(23, 152)
        Me.LabelMemoryWrapEnable.Name = "LabelMemoryWrapEnable"
        Me.LabelMemoryWrapEnable.Size = New System.Drawing.Size(111, 13)
        Me.LabelMemoryWrapEnable.TabIndex = 21
        Me.LabelMemoryWrapEnable.Text = "Memory Wrap Enable:"
        '
        'btnSummaryPrevious
        '
        Me.btnSummaryPrevious.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSummaryPrevious.Location = New System.Drawing.Point(127, 367)
        Me.btnSummaryPrevious.Name = "btnSummaryPrevious"
        Me.btnSummaryPrevious.Size = New System.Drawing.Size(89, 23)
        Me.btnSummaryPrevious.TabIndex = 20
        Me.btnSummaryPrevious.Text = "<< Previous"
        Me.btnSummaryPrevious.UseVisualStyleBackColor = True
        '
        'LabelLowWarn_PTC
        '
        Me.LabelLowWarn_PTC.AutoSize = True
        Me.LabelLowWarn_PTC.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLowWarn_PTC.Location = New System.Drawing.Point(23, 304)
        Me.LabelLowWarn_PTC.Name = "LabelLowWarn"
        Me.LabelLowWarn_PTC.Size = New System.Drawing.Size(102, 13)
        Me.LabelLowWarn_PTC.TabIndex = 19
        Me.LabelLowWarn_PTC.Text = "Low Warning (P):"
        '
        'LabelHighWarn_PTC
        '
        Me.LabelHighWarn_PTC.AutoSize = True
        Me.LabelHighWarn_PTC.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHighWarn_PTC.Location = New System.Drawing.Point(23, 285)
        Me.LabelHighWarn_PTC.Name = "LabelHighWarn"
        Me.LabelHighWarn_PTC.Size = New System.Drawing.Size(104, 13)
        Me.LabelHighWarn_PTC.TabIndex = 19
        Me.LabelHighWarn_PTC.Text = "High Warning (P):"
        '
        'LabelLowAlarm_PTC
        '
        Me.LabelLowAlarm_PTC.AutoSize = True
        Me.LabelLowAlarm_PTC.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLowAlarm_PTC.Location = New System.Drawing.Point(23, 266)
        Me.LabelLowAlarm_PTC.Name = "LabelLowAlarm"
        Me.LabelLowAlarm_PTC.Size = New System.Drawing.Size(90, 13)
        Me.LabelLowAlarm_PTC.TabIndex = 18
        Me.LabelLowAlarm_PTC.Text = "Low Alarm (P):"
        '
        'LabelHighAlarm_PTC
        '
        Me.LabelHighAlarm_PTC.AutoSize = True
        Me.LabelHighAlarm_PTC.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHighAlarm_PTC.Location = New System.Drawing.Point(23, 247)
        Me.LabelHighAlarm_PTC.Name = "LabelHighAlarm"
        Me.LabelHighAlarm_PTC.Size = New System.Drawing.Size(92, 13)
        Me.LabelHighAlarm_PTC.TabIndex = 18
        Me.LabelHighAlarm_PTC.Text = "High Alarm (P):"
        '
        'LabelAlarmPeriod
        '
        Me.LabelAlarmPeriod.AutoSize = True
        Me.LabelAlarmPeriod.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAlarmPeriod.Location = New System.Drawing.Point(23, 228)
        Me.LabelAlarmPeriod.Name = "LabelAlarmPeriod"
        Me.LabelAlarmPeriod.Size = New System.Drawing.Size(144, 13)
        Me.LabelAlarmPeriod.TabIndex = 17
        Me.LabelAlarmPeriod.Text = "Alarm Period (dd_HH:mm:ss) :"
        '
        'LabelAlarmScanEnable
        '
        Me.LabelAlarmScanEnable.AutoSize = True
        Me.LabelAlarmScanEnable.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAlarmScanEnable.Location = New System.Drawing.Point(23, 209)
        Me.LabelAlarmScanEnable.Name = "LabelAlarmScanEnable"
        Me.LabelAlarmScanEnable.Size = New System.Drawing.Size(116, 13)
        Me.LabelAlarmScanEnable.TabIndex = 16
        Me.LabelAlarmScanEnable.Text = "Alarm Scanning Enable:"
        '
        'btnSummaryCancel
        '
        Me.btnSummaryCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSummaryCancel.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSummaryCancel.Location = New System.Drawing.Point(33, 367)
        Me.btnSummaryCancel.Name = "btnSummaryCancel"
        Me.btnSummaryCancel.Size = New System.Drawing.Size(89, 23)
        Me.btnSummaryCancel.TabIndex = 15
        Me.btnSummaryCancel.Text = "Cancel"
        Me.btnSummaryCancel.UseVisualStyleBackColor = True
        Me.btnSummaryCancel.Visible = False
        '
        'btnSummaryDownloadTest
        '
        Me.btnSummaryDownloadTest.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSummaryDownloadTest.Location = New System.Drawing.Point(315, 367)
        Me.btnSummaryDownloadTest.Name = "btnSummaryDownloadTest"
        Me.btnSummaryDownloadTest.Size = New System.Drawing.Size(89, 23)
        Me.btnSummaryDownloadTest.TabIndex = 14
        Me.btnSummaryDownloadTest.Text = "Download Test"
        Me.btnSummaryDownloadTest.UseVisualStyleBackColor = True
        '
        'btnSummarySaveTest
        '
        Me.btnSummarySaveTest.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSummarySaveTest.Location = New System.Drawing.Point(221, 367)
        Me.btnSummarySaveTest.Name = "btnSummarySaveTest"
        Me.btnSummarySaveTest.Size = New System.Drawing.Size(89, 23)
        Me.btnSummarySaveTest.TabIndex = 13
        Me.btnSummarySaveTest.Text = "Save Test"
        Me.btnSummarySaveTest.UseVisualStyleBackColor = True
        '
        'LabelDefaultScanSummary
        '
        Me.LabelDefaultScanSummary.AutoSize = True
        Me.LabelDefaultScanSummary.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDefaultScanSummary.Location = New System.Drawing.Point(23, 353)
        Me.LabelDefaultScanSummary.Name = "LabelDefaultScanSummary"
        Me.LabelDefaultScanSummary.Size = New System.Drawing.Size(69, 13)
        Me.LabelDefaultScanSummary.TabIndex = 7
        Me.LabelDefaultScanSummary.Text = "Default Scan:"
        '
        'LabelEndTimeSummary
        '
        Me.LabelEndTimeSummary.AutoSize = True
        Me.LabelEndTimeSummary.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEndTimeSummary.Location = New System.Drawing.Point(23, 95)
        Me.LabelEndTimeSummary.Name = "LabelEndTimeSummary"
        Me.LabelEndTimeSummary.Size = New System.Drawing.Size(52, 13)
        Me.LabelEndTimeSummary.TabIndex = 3
        Me.LabelEndTimeSummary.Text = "End Time:"
        '
        'LabelStarttimeSummary
        '
        Me.LabelStarttimeSummary.AutoSize = True
        Me.LabelStarttimeSummary.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStarttimeSummary.Location = New System.Drawing.Point(23, 76)
        Me.LabelStarttimeSummary.Name = "LabelStarttimeSummary"
        Me.LabelStarttimeSummary.Size = New System.Drawing.Size(58, 13)
        Me.LabelStarttimeSummary.TabIndex = 2
        Me.LabelStarttimeSummary.Text = "Start Time:"
        '
        'LabelAverageCountPlusDeltaSummary
        '
        Me.LabelAverageCountPlusDeltaSummary.AutoSize = True
        Me.LabelAverageCountPlusDeltaSummary.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAverageCountPlusDeltaSummary.Location = New System.Drawing.Point(23, 322)
        Me.LabelAverageCountPlusDeltaSummary.Name = "LabelAverageCountPlusDeltaSummary"
        Me.LabelAverageCountPlusDeltaSummary.Size = New System.Drawing.Size(78, 13)
        Me.LabelAverageCountPlusDeltaSummary.TabIndex = 6
        Me.LabelAverageCountPlusDeltaSummary.Text = "Average Count:"
        '
        'LabelScanTypeSummary
        '
        Me.LabelScanTypeSummary.AutoSize = True
        Me.LabelScanTypeSummary.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelScanTypeSummary.Location = New System.Drawing.Point(23, 114)
        Me.LabelScanTypeSummary.Name = "LabelScanTypeSummary"
        Me.LabelScanTypeSummary.Size = New System.Drawing.Size(56, 13)
        Me.LabelScanTypeSummary.TabIndex = 4
        Me.LabelScanTypeSummary.Text = "Scan Type:"
        '
        'LabelTransducerName
        '
        Me.LabelTransducerName.AutoSize = True
        Me.LabelTransducerName.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducerName.Location = New System.Drawing.Point(23, 19)
        Me.LabelTransducerName.Name = "LabelTransducerName"
        Me.LabelTransducerName.Size = New System.Drawing.Size(99, 13)
        Me.LabelTransducerName.TabIndex = 0
        Me.LabelTransducerName.Text = "Transducer Name :  "
        '
        'LabelLogNameSummary
        '
        Me.LabelLogNameSummary.AutoSize = True
        Me.LabelLogNameSummary.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLogNameSummary.Location = New System.Drawing.Point(23, 38)
        Me.LabelLogNameSummary.Name = "LabelLogNameSummary"
        Me.LabelLogNameSummary.Size = New System.Drawing.Size(108, 13)
        Me.LabelLogNameSummary.TabIndex = 0
        Me.LabelLogNameSummary.Text = "Log Name:                          "
        '
        'LabelMeasureParameterSummary
        '
        Me.LabelMeasureParameterSummary.AutoSize = True
        Me.LabelMeasureParameterSummary.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMeasureParameterSummary.Location = New System.Drawing.Point(23, 57)
        Me.LabelMeasureParameterSummary.Name = "LabelMeasureParameterSummary"
        Me.LabelMeasureParameterSummary.Size = New System.Drawing.Size(121, 13)
        Me.LabelMeasureParameterSummary.TabIndex = 1
        Me.LabelMeasureParameterSummary.Text = "Measure Parameter:        "
        '
        'LabelPeriodSummary
        '
        Me.LabelPeriodSummary.AutoSize = True
        Me.LabelPeriodSummary.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPeriodSummary.Location = New System.Drawing.Point(23, 133)
        Me.LabelPeriodSummary.Name = "LabelPeriodSummary"
        Me.LabelPeriodSummary.Size = New System.Drawing.Size(127, 13)
        Me.LabelPeriodSummary.TabIndex = 5
        If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en" Then
            Me.LabelPeriodSummary.Text = "Period (dd_HH:mm:ss.ss) :"
        Else
            Me.LabelPeriodSummary.Text = "Period (dd_HH:mm:ss,ss) :"
        End If
        '
        'TestSetupWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(512, 408)
        Me.Controls.Add(Me.IxriniaGroupBoxTestWizard)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TestSetupWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Test Configuration"
        Me.IxriniaGroupBoxTestWizard.ResumeLayout(False)
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.IxriniaGroupBoxAdvanceSettings.ResumeLayout(False)
        Me.IxriniaGroupBoxAdvanceSettings.PerformLayout()
        CType(Me.ErrorProviderTestCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxCondictivityAlarm.ResumeLayout(False)
        Me.GroupBoxCondictivityAlarm.PerformLayout()
        Me.GroupBoxLevelAlarm.ResumeLayout(False)
        Me.GroupBoxLevelAlarm.PerformLayout()
        Me.GroupBoxTemperatureAlarm.ResumeLayout(False)
        Me.GroupBoxTemperatureAlarm.PerformLayout()
        Me.GroupBroadcastLogs.ResumeLayout(False)
        Me.GroupBroadcastLogs.PerformLayout()
        Me.GroupMemory.ResumeLayout(False)
        Me.GroupMemory.PerformLayout()
        Me.PanelTestWizard.ResumeLayout(False)
        Me.IxriniaGroupBoxSettings.ResumeLayout(False)
        Me.IxriniaGroupBoxSettings.PerformLayout()
        Me.GroupBoxScanParameters.ResumeLayout(False)
        Me.GroupBoxScanParameters.PerformLayout()
        Me.GroupBoxApplyTo.ResumeLayout(False)
        Me.PanelName.ResumeLayout(False)
        Me.PanelMainScroll.ResumeLayout(False)
        Me.PanelMain.ResumeLayout(False)
        Me.PanelTrans16.ResumeLayout(False)
        Me.PanelTrans16.PerformLayout()
        Me.PanelTrans14.ResumeLayout(False)
        Me.PanelTrans14.PerformLayout()
        Me.PanelTrans15.ResumeLayout(False)
        Me.PanelTrans15.PerformLayout()
        Me.PanelTrans13.ResumeLayout(False)
        Me.PanelTrans13.PerformLayout()
        Me.PanelTrans11.ResumeLayout(False)
        Me.PanelTrans11.PerformLayout()
        Me.PanelTrans12.ResumeLayout(False)
        Me.PanelTrans12.PerformLayout()
        Me.PanelTrans10.ResumeLayout(False)
        Me.PanelTrans10.PerformLayout()
        Me.PanelTrans8.ResumeLayout(False)
        Me.PanelTrans8.PerformLayout()
        Me.PanelTrans9.ResumeLayout(False)
        Me.PanelTrans9.PerformLayout()
        Me.PanelTrans7.ResumeLayout(False)
        Me.PanelTrans7.PerformLayout()
        Me.PanelTrans5.ResumeLayout(False)
        Me.PanelTrans5.PerformLayout()
        Me.PanelTrans6.ResumeLayout(False)
        Me.PanelTrans6.PerformLayout()
        Me.PanelTrans4.ResumeLayout(False)
        Me.PanelTrans4.PerformLayout()
        Me.PanelTrans2.ResumeLayout(False)
        Me.PanelTrans2.PerformLayout()
        Me.PanelTrans3.ResumeLayout(False)
        Me.PanelTrans3.PerformLayout()
        Me.PanelTrans1.ResumeLayout(False)
        Me.PanelTrans1.PerformLayout()
        Me.GroupBoxSchedule.ResumeLayout(False)
        Me.GroupBoxMeasure.ResumeLayout(False)
        Me.PanelMeasure.ResumeLayout(False)
        Me.PanelMainMeasure.ResumeLayout(False)
        Me.PanelExternalSupplyVolt.ResumeLayout(False)
        Me.PanelExternalSupplyVolt.PerformLayout()
        Me.PanelBatteryVolt.ResumeLayout(False)
        Me.PanelBatteryVolt.PerformLayout()
        Me.PanelTemperature.ResumeLayout(False)
        Me.PanelTemperature.PerformLayout()
        Me.PanelConductivity.ResumeLayout(False)
        Me.PanelConductivity.PerformLayout()
        Me.PanelLevel.ResumeLayout(False)
        Me.PanelLevel.PerformLayout()
        Me.IxriniaGroupBoxSummary.ResumeLayout(False)
        Me.IxriniaGroupBoxSummary.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
