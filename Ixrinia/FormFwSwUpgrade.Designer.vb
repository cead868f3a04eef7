Partial Class FormFwSwUpgrade
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.IxriniaGroupBoxAutoDiscSettings = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.PictureBoxClose = New System.Windows.Forms.PictureBox()
        Me.IxriniaGroupBoxServerPath = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.TextBoxServerPath = New System.Windows.Forms.TextBox()
        Me.LabelServerPth = New System.Windows.Forms.Label()
        Me.PictureBoxDownload = New System.Windows.Forms.PictureBox()
        Me.IxriniaGroupBoxCheckUpdate = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.LabelNoUpdate = New System.Windows.Forms.Label()
        Me.LabelCheckUpdate = New System.Windows.Forms.Label()
        Me.ButtonCheckUpdate = New System.Windows.Forms.Button()
        Me.IxriniaGroupBoxFWUpgrade = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.ButtonEmergency = New System.Windows.Forms.Button()
        Me.ComboBoxComPort = New System.Windows.Forms.ComboBox()
        Me.LabelComPort = New System.Windows.Forms.Label()
        Me.TextBoxFWFile = New System.Windows.Forms.TextBox()
        Me.ButtonBrowse = New System.Windows.Forms.Button()
        Me.ButtonUpgrade = New System.Windows.Forms.Button()
        Me.LabelAvailableFirmwareVersions = New System.Windows.Forms.Label()
        Me.LabelSelectTransducerForFirmwareUpgrade = New System.Windows.Forms.Label()
        Me.PanelMainScroll = New Ixrinia.PSIPanel()
        Me.PanelMain = New Ixrinia.PSIPanel()
        Me.PanelTrans16 = New Ixrinia.PSIPanel()
        Me.CheckBoxTransducer16 = New System.Windows.Forms.CheckBox()
        Me.LabelSN16 = New System.Windows.Forms.Label()
        Me.LabelLegend16 = New System.Windows.Forms.Label()
        Me.PanelTrans14 = New Ixrinia.PSIPanel()
        Me.CheckBoxTransducer14 = New System.Windows.Forms.CheckBox()
        Me.LabelSN14 = New System.Windows.Forms.Label()
        Me.LabelLegend14 = New System.Windows.Forms.Label()
        Me.PanelTrans15 = New Ixrinia.PSIPanel()
        Me.CheckBoxTransducer15 = New System.Windows.Forms.CheckBox()
        Me.LabelSN15 = New System.Windows.Forms.Label()
        Me.LabelLegend15 = New System.Windows.Forms.Label()
        Me.PanelTrans13 = New Ixrinia.PSIPanel()
        Me.CheckBoxTransducer13 = New System.Windows.Forms.CheckBox()
        Me.LabelSN13 = New System.Windows.Forms.Label()
        Me.LabelLegend13 = New System.Windows.Forms.Label()
        Me.PanelTrans11 = New Ixrinia.PSIPanel()
        Me.CheckBoxTransducer11 = New System.Windows.Forms.CheckBox()
        Me.LabelSN11 = New System.Windows.Forms.Label()
        Me.LabelLegend11 = New System.Windows.Forms.Label()
        Me.PanelTrans12 = New Ixrinia.PSIPanel()
        Me.LabelLegend12 = New System.Windows.Forms.Label()
        Me.LabelSN12 = New System.Windows.Forms.Label()
        Me.CheckBoxTransducer12 = New System.Windows.Forms.CheckBox()
        Me.PanelTrans10 = New Ixrinia.PSIPanel()
        Me.CheckBoxTransducer10 = New System.Windows.Forms.CheckBox()
        Me.LabelSN10 = New System.Windows.Forms.Label()
        Me.LabelLegend10 = New System.Windows.Forms.Label()
        Me.PanelTrans8 = New Ixrinia.PSIPanel()
        Me.CheckBoxTransducer8 = New System.Windows.Forms.CheckBox()
        Me.LabelSN8 = New System.Windows.Forms.Label()
        Me.LabelLegend8 = New System.Windows.Forms.Label()
        Me.PanelTrans9 = New Ixrinia.PSIPanel()
        Me.CheckBoxTransducer9 = New System.Windows.Forms.CheckBox()
        Me.LabelSN9 = New System.Windows.Forms.Label()
        Me.LabelLegend9 = New System.Windows.Forms.Label()
        Me.PanelTrans7 = New Ixrinia.PSIPanel()
        Me.CheckBoxTransducer7 = New System.Windows.Forms.CheckBox()
        Me.LabelSN7 = New System.Windows.Forms.Label()
        Me.LabelLegend7 = New System.Windows.Forms.Label()
        Me.PanelTrans5 = New Ixrinia.PSIPanel()
        Me.CheckBoxTransducer5 = New System.Windows.Forms.CheckBox()
        Me.LabelSN5 = New System.Windows.Forms.Label()
        Me.LabelLegend5 = New System.Windows.Forms.Label()
        Me.PanelTrans6 = New Ixrinia.PSIPanel()
        Me.LabelLegend6 = New System.Windows.Forms.Label()
        Me.LabelSN6 = New System.Windows.Forms.Label()
        Me.CheckBoxTransducer6 = New System.Windows.Forms.CheckBox()
        Me.PanelTrans4 = New Ixrinia.PSIPanel()
        Me.CheckBoxTransducer4 = New System.Windows.Forms.CheckBox()
        Me.LabelSN4 = New System.Windows.Forms.Label()
        Me.LabelLegend4 = New System.Windows.Forms.Label()
        Me.PanelTrans2 = New Ixrinia.PSIPanel()
        Me.CheckBoxTransducer2 = New System.Windows.Forms.CheckBox()
        Me.LabelSN2 = New System.Windows.Forms.Label()
        Me.LabelLegend2 = New System.Windows.Forms.Label()
        Me.PanelTrans3 = New Ixrinia.PSIPanel()
        Me.CheckBoxTransducer3 = New System.Windows.Forms.CheckBox()
        Me.LabelSN3 = New System.Windows.Forms.Label()
        Me.LabelLegend3 = New System.Windows.Forms.Label()
        Me.PanelTrans1 = New Ixrinia.PSIPanel()
        Me.CheckBoxTransducer1 = New System.Windows.Forms.CheckBox()
        Me.LabelSN1 = New System.Windows.Forms.Label()
        Me.LabelLegend1 = New System.Windows.Forms.Label()
        Me.PanelName = New Ixrinia.PSIPanel()
        Me.LabelSerialNo = New System.Windows.Forms.Label()
        Me.LabelFirmwareVersion = New System.Windows.Forms.Label()
        Me.CheckBoxAllTransducer = New System.Windows.Forms.CheckBox()
        Me.IxriniaGroupBoxAutoDiscSettings.SuspendLayout()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.IxriniaGroupBoxServerPath.SuspendLayout()
        CType(Me.PictureBoxDownload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.IxriniaGroupBoxCheckUpdate.SuspendLayout()
        Me.IxriniaGroupBoxFWUpgrade.SuspendLayout()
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
        Me.PanelName.SuspendLayout()
        Me.SuspendLayout()
        '
        'IxriniaGroupBoxAutoDiscSettings
        '
        Me.IxriniaGroupBoxAutoDiscSettings.BackgroundColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxAutoDiscSettings.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxAutoDiscSettings.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.ForwardDiagonal
        Me.IxriniaGroupBoxAutoDiscSettings.BorderColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxAutoDiscSettings.BorderThickness = 1.0!
        Me.IxriniaGroupBoxAutoDiscSettings.Controls.Add(Me.PictureBoxClose)
        Me.IxriniaGroupBoxAutoDiscSettings.Controls.Add(Me.IxriniaGroupBoxServerPath)
        Me.IxriniaGroupBoxAutoDiscSettings.Controls.Add(Me.IxriniaGroupBoxFWUpgrade)
        Me.IxriniaGroupBoxAutoDiscSettings.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxAutoDiscSettings.ForeColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxAutoDiscSettings.GroupImage = Nothing
        Me.IxriniaGroupBoxAutoDiscSettings.GroupTitle = ""
        Me.IxriniaGroupBoxAutoDiscSettings.Location = New System.Drawing.Point(0, 0)
        Me.IxriniaGroupBoxAutoDiscSettings.Name = "IxriniaGroupBoxAutoDiscSettings"
        Me.IxriniaGroupBoxAutoDiscSettings.OpacityControl = CType(100, Byte)
        Me.IxriniaGroupBoxAutoDiscSettings.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxAutoDiscSettings.PaintGroupBox = False
        Me.IxriniaGroupBoxAutoDiscSettings.RoundCorners = 10
        Me.IxriniaGroupBoxAutoDiscSettings.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxAutoDiscSettings.ShadowControl = False
        Me.IxriniaGroupBoxAutoDiscSettings.ShadowThickness = 3
        Me.IxriniaGroupBoxAutoDiscSettings.Size = New System.Drawing.Size(565, 408)
        Me.IxriniaGroupBoxAutoDiscSettings.TabIndex = 18
        '
        'PictureBoxClose
        '
        Me.PictureBoxClose.BackgroundImage = My.Resources.Resources.close1
        Me.PictureBoxClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBoxClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxClose.Location = New System.Drawing.Point(540, 4)
        Me.PictureBoxClose.Name = "PictureBoxClose"
        Me.PictureBoxClose.Size = New System.Drawing.Size(22, 21)
        Me.PictureBoxClose.TabIndex = 35
        Me.PictureBoxClose.TabStop = False
        '
        'IxriniaGroupBoxServerPath
        '
        Me.IxriniaGroupBoxServerPath.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxServerPath.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxServerPath.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.HorizontalCenter
        Me.IxriniaGroupBoxServerPath.BorderColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxServerPath.BorderThickness = 1.0!
        Me.IxriniaGroupBoxServerPath.Controls.Add(Me.TextBoxServerPath)
        Me.IxriniaGroupBoxServerPath.Controls.Add(Me.LabelServerPth)
        Me.IxriniaGroupBoxServerPath.Controls.Add(Me.PictureBoxDownload)
        Me.IxriniaGroupBoxServerPath.Controls.Add(Me.IxriniaGroupBoxCheckUpdate)
        Me.IxriniaGroupBoxServerPath.Controls.Add(Me.ButtonCheckUpdate)
        Me.IxriniaGroupBoxServerPath.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxServerPath.ForeColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxServerPath.GroupImage = Nothing
        Me.IxriniaGroupBoxServerPath.GroupTitle = ""
        Me.IxriniaGroupBoxServerPath.Location = New System.Drawing.Point(17, 244)
        Me.IxriniaGroupBoxServerPath.Name = "IxriniaGroupBoxServerPath"
        Me.IxriniaGroupBoxServerPath.OpacityControl = CType(100, Byte)
        Me.IxriniaGroupBoxServerPath.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxServerPath.PaintGroupBox = False
        Me.IxriniaGroupBoxServerPath.RoundCorners = 10
        Me.IxriniaGroupBoxServerPath.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxServerPath.ShadowControl = False
        Me.IxriniaGroupBoxServerPath.ShadowThickness = 3
        Me.IxriniaGroupBoxServerPath.Size = New System.Drawing.Size(525, 150)
        Me.IxriniaGroupBoxServerPath.TabIndex = 19
        '
        'TextBoxServerPath
        '
        Me.TextBoxServerPath.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxServerPath.Location = New System.Drawing.Point(124, 112)
        Me.TextBoxServerPath.Name = "TextBoxServerPath"
        Me.TextBoxServerPath.Size = New System.Drawing.Size(269, 21)
        Me.TextBoxServerPath.TabIndex = 47
        '
        'LabelServerPth
        '
        Me.LabelServerPth.AutoSize = True
        Me.LabelServerPth.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelServerPth.Location = New System.Drawing.Point(35, 115)
        Me.LabelServerPth.Name = "LabelServerPth"
        Me.LabelServerPth.Size = New System.Drawing.Size(78, 13)
        Me.LabelServerPth.TabIndex = 46
        Me.LabelServerPth.Text = "Set Server Path"
        '
        'PictureBoxDownload
        '
        Me.PictureBoxDownload.BackgroundImage = My.Resources.Resources.ajax_loader1
        Me.PictureBoxDownload.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBoxDownload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxDownload.Location = New System.Drawing.Point(24, 16)
        Me.PictureBoxDownload.Name = "PictureBoxDownload"
        Me.PictureBoxDownload.Size = New System.Drawing.Size(80, 77)
        Me.PictureBoxDownload.TabIndex = 35
        Me.PictureBoxDownload.TabStop = False
        Me.PictureBoxDownload.Visible = False
        '
        'IxriniaGroupBoxCheckUpdate
        '
        Me.IxriniaGroupBoxCheckUpdate.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxCheckUpdate.BackgroundGradientColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxCheckUpdate.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.ForwardDiagonal
        Me.IxriniaGroupBoxCheckUpdate.BorderColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxCheckUpdate.BorderThickness = 1.0!
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.LabelNoUpdate)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.LabelCheckUpdate)
        Me.IxriniaGroupBoxCheckUpdate.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxCheckUpdate.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxCheckUpdate.GroupImage = Nothing
        Me.IxriniaGroupBoxCheckUpdate.GroupTitle = ""
        Me.IxriniaGroupBoxCheckUpdate.Location = New System.Drawing.Point(124, 19)
        Me.IxriniaGroupBoxCheckUpdate.Name = "IxriniaGroupBoxCheckUpdate"
        Me.IxriniaGroupBoxCheckUpdate.OpacityControl = CType(55, Byte)
        Me.IxriniaGroupBoxCheckUpdate.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxCheckUpdate.PaintGroupBox = False
        Me.IxriniaGroupBoxCheckUpdate.RoundCorners = 10
        Me.IxriniaGroupBoxCheckUpdate.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxCheckUpdate.ShadowControl = False
        Me.IxriniaGroupBoxCheckUpdate.ShadowThickness = 3
        Me.IxriniaGroupBoxCheckUpdate.Size = New System.Drawing.Size(269, 77)
        Me.IxriniaGroupBoxCheckUpdate.TabIndex = 20
        '
        'LabelNoUpdate
        '
        Me.LabelNoUpdate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelNoUpdate.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNoUpdate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelNoUpdate.Location = New System.Drawing.Point(-5, 31)
        Me.LabelNoUpdate.Name = "LabelNoUpdate"
        Me.LabelNoUpdate.Size = New System.Drawing.Size(278, 15)
        Me.LabelNoUpdate.TabIndex = 0
        Me.LabelNoUpdate.Text = "No updated version is available."
        Me.LabelNoUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelNoUpdate.Visible = False
        '
        'LabelCheckUpdate
        '
        Me.LabelCheckUpdate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelCheckUpdate.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCheckUpdate.Location = New System.Drawing.Point(20, 13)
        Me.LabelCheckUpdate.Name = "LabelCheckUpdate"
        Me.LabelCheckUpdate.Size = New System.Drawing.Size(228, 50)
        Me.LabelCheckUpdate.TabIndex = 0
        Me.LabelCheckUpdate.Text = "Check For Update"
        Me.LabelCheckUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelCheckUpdate.Visible = False
        '
        'ButtonCheckUpdate
        '
        Me.ButtonCheckUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonCheckUpdate.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCheckUpdate.Location = New System.Drawing.Point(407, 106)
        Me.ButtonCheckUpdate.Name = "ButtonCheckUpdate"
        Me.ButtonCheckUpdate.Size = New System.Drawing.Size(110, 29)
        Me.ButtonCheckUpdate.TabIndex = 22
        Me.ButtonCheckUpdate.Text = "Check For Update"
        Me.ButtonCheckUpdate.UseVisualStyleBackColor = True
        '
        'IxriniaGroupBoxFWUpgrade
        '
        Me.IxriniaGroupBoxFWUpgrade.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxFWUpgrade.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxFWUpgrade.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.HorizontalCenter
        Me.IxriniaGroupBoxFWUpgrade.BorderColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxFWUpgrade.BorderThickness = 1.0!
        Me.IxriniaGroupBoxFWUpgrade.Controls.Add(Me.ButtonEmergency)
        Me.IxriniaGroupBoxFWUpgrade.Controls.Add(Me.ComboBoxComPort)
        Me.IxriniaGroupBoxFWUpgrade.Controls.Add(Me.LabelComPort)
        Me.IxriniaGroupBoxFWUpgrade.Controls.Add(Me.TextBoxFWFile)
        Me.IxriniaGroupBoxFWUpgrade.Controls.Add(Me.ButtonBrowse)
        Me.IxriniaGroupBoxFWUpgrade.Controls.Add(Me.ButtonUpgrade)
        Me.IxriniaGroupBoxFWUpgrade.Controls.Add(Me.LabelAvailableFirmwareVersions)
        Me.IxriniaGroupBoxFWUpgrade.Controls.Add(Me.LabelSelectTransducerForFirmwareUpgrade)
        Me.IxriniaGroupBoxFWUpgrade.Controls.Add(Me.PanelMainScroll)
        Me.IxriniaGroupBoxFWUpgrade.Controls.Add(Me.PanelName)
        Me.IxriniaGroupBoxFWUpgrade.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxFWUpgrade.ForeColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxFWUpgrade.GroupImage = Nothing
        Me.IxriniaGroupBoxFWUpgrade.GroupTitle = ""
        Me.IxriniaGroupBoxFWUpgrade.Location = New System.Drawing.Point(17, 22)
        Me.IxriniaGroupBoxFWUpgrade.Name = "IxriniaGroupBoxFWUpgrade"
        Me.IxriniaGroupBoxFWUpgrade.OpacityControl = CType(100, Byte)
        Me.IxriniaGroupBoxFWUpgrade.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxFWUpgrade.PaintGroupBox = False
        Me.IxriniaGroupBoxFWUpgrade.RoundCorners = 10
        Me.IxriniaGroupBoxFWUpgrade.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxFWUpgrade.ShadowControl = False
        Me.IxriniaGroupBoxFWUpgrade.ShadowThickness = 3
        Me.IxriniaGroupBoxFWUpgrade.Size = New System.Drawing.Size(525, 208)
        Me.IxriniaGroupBoxFWUpgrade.TabIndex = 18
        '
        'ButtonEmergency
        '
        Me.ButtonEmergency.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonEmergency.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonEmergency.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonEmergency.Location = New System.Drawing.Point(283, 170)
        Me.ButtonEmergency.Name = "ButtonEmergency"
        Me.ButtonEmergency.Size = New System.Drawing.Size(110, 29)
        Me.ButtonEmergency.TabIndex = 53
        Me.ButtonEmergency.Text = " Emergency Upgrade"
        Me.ButtonEmergency.UseVisualStyleBackColor = True
        '
        'ComboBoxComPort
        '
        Me.ComboBoxComPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxComPort.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxComPort.FormattingEnabled = True
        Me.ComboBoxComPort.Location = New System.Drawing.Point(117, 173)
        Me.ComboBoxComPort.Name = "ComboBoxComPort"
        Me.ComboBoxComPort.Size = New System.Drawing.Size(145, 21)
        Me.ComboBoxComPort.TabIndex = 51
        '
        'LabelComPort
        '
        Me.LabelComPort.AutoSize = True
        Me.LabelComPort.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelComPort.Location = New System.Drawing.Point(31, 176)
        Me.LabelComPort.Name = "LabelComPort"
        Me.LabelComPort.Size = New System.Drawing.Size(82, 13)
        Me.LabelComPort.TabIndex = 52
        Me.LabelComPort.Text = "Select COM Port"
        '
        'TextBoxFWFile
        '
        Me.TextBoxFWFile.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxFWFile.Location = New System.Drawing.Point(373, 61)
        Me.TextBoxFWFile.Name = "TextBoxFWFile"
        Me.TextBoxFWFile.Size = New System.Drawing.Size(109, 21)
        Me.TextBoxFWFile.TabIndex = 45
        '
        'ButtonBrowse
        '
        Me.ButtonBrowse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonBrowse.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonBrowse.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBrowse.Location = New System.Drawing.Point(483, 62)
        Me.ButtonBrowse.Name = "ButtonBrowse"
        Me.ButtonBrowse.Size = New System.Drawing.Size(34, 20)
        Me.ButtonBrowse.TabIndex = 44
        Me.ButtonBrowse.Text = "..."
        Me.ButtonBrowse.UseVisualStyleBackColor = True
        '
        'ButtonUpgrade
        '
        Me.ButtonUpgrade.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUpgrade.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonUpgrade.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonUpgrade.Location = New System.Drawing.Point(407, 170)
        Me.ButtonUpgrade.Name = "ButtonUpgrade"
        Me.ButtonUpgrade.Size = New System.Drawing.Size(110, 29)
        Me.ButtonUpgrade.TabIndex = 44
        Me.ButtonUpgrade.Text = "Upgrade"
        Me.ButtonUpgrade.UseVisualStyleBackColor = True
        '
        'LabelAvailableFirmwareVersions
        '
        Me.LabelAvailableFirmwareVersions.AutoSize = True
        Me.LabelAvailableFirmwareVersions.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAvailableFirmwareVersions.Location = New System.Drawing.Point(371, 40)
        Me.LabelAvailableFirmwareVersions.Name = "LabelAvailableFirmwareVersions"
        Me.LabelAvailableFirmwareVersions.Size = New System.Drawing.Size(86, 13)
        Me.LabelAvailableFirmwareVersions.TabIndex = 43
        Me.LabelAvailableFirmwareVersions.Text = "Device Firmware"
        '
        'LabelSelectTransducerForFirmwareUpgrade
        '
        Me.LabelSelectTransducerForFirmwareUpgrade.AutoSize = True
        Me.LabelSelectTransducerForFirmwareUpgrade.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSelectTransducerForFirmwareUpgrade.Location = New System.Drawing.Point(31, 16)
        Me.LabelSelectTransducerForFirmwareUpgrade.Name = "LabelSelectTransducerForFirmwareUpgrade"
        Me.LabelSelectTransducerForFirmwareUpgrade.Size = New System.Drawing.Size(197, 13)
        Me.LabelSelectTransducerForFirmwareUpgrade.TabIndex = 40
        Me.LabelSelectTransducerForFirmwareUpgrade.Text = "Select Transducer For Firmware Upgrade"
        '
        'PanelMainScroll
        '
        Me.PanelMainScroll.AutoScroll = True
        Me.PanelMainScroll.Controls.Add(Me.PanelMain)
        Me.PanelMainScroll.Location = New System.Drawing.Point(4, 56)
        Me.PanelMainScroll.Name = "PanelMainScroll"
        Me.PanelMainScroll.Size = New System.Drawing.Size(362, 86)
        Me.PanelMainScroll.TabIndex = 41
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
        Me.PanelMain.Size = New System.Drawing.Size(345, 355)
        Me.PanelMain.TabIndex = 31
        '
        'PanelTrans16
        '
        Me.PanelTrans16.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans16.Controls.Add(Me.CheckBoxTransducer16)
        Me.PanelTrans16.Controls.Add(Me.LabelSN16)
        Me.PanelTrans16.Controls.Add(Me.LabelLegend16)
        Me.PanelTrans16.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans16.Location = New System.Drawing.Point(0, 330)
        Me.PanelTrans16.MinimumSize = New System.Drawing.Size(0, 22)
        Me.PanelTrans16.Name = "PanelTrans16"
        Me.PanelTrans16.Size = New System.Drawing.Size(383, 22)
        Me.PanelTrans16.TabIndex = 33
        '
        'CheckBoxTransducer16
        '
        Me.CheckBoxTransducer16.AutoSize = True
        Me.CheckBoxTransducer16.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer16.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer16.Location = New System.Drawing.Point(4, 3)
        Me.CheckBoxTransducer16.Name = "CheckBoxTransducer16"
        Me.CheckBoxTransducer16.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxTransducer16.TabIndex = 3
        Me.CheckBoxTransducer16.Text = "Transducer16"
        Me.CheckBoxTransducer16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxTransducer16.UseVisualStyleBackColor = True
        '
        'LabelSN16
        '
        Me.LabelSN16.BackColor = System.Drawing.Color.Transparent
        Me.LabelSN16.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSN16.ForeColor = System.Drawing.Color.Blue
        Me.LabelSN16.Location = New System.Drawing.Point(142, 3)
        Me.LabelSN16.Name = "LabelSN16"
        Me.LabelSN16.Size = New System.Drawing.Size(65, 15)
        Me.LabelSN16.TabIndex = 6
        Me.LabelSN16.Text = "SN16"
        '
        'LabelLegend16
        '
        Me.LabelLegend16.BackColor = System.Drawing.Color.Transparent
        Me.LabelLegend16.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegend16.ForeColor = System.Drawing.Color.Blue
        Me.LabelLegend16.Location = New System.Drawing.Point(207, 3)
        Me.LabelLegend16.Name = "LabelLegend16"
        Me.LabelLegend16.Size = New System.Drawing.Size(133, 16)
        Me.LabelLegend16.TabIndex = 6
        Me.LabelLegend16.Text = "Ixrinia-Firmware550v2.3"
        Me.LabelLegend16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTrans14
        '
        Me.PanelTrans14.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans14.Controls.Add(Me.CheckBoxTransducer14)
        Me.PanelTrans14.Controls.Add(Me.LabelSN14)
        Me.PanelTrans14.Controls.Add(Me.LabelLegend14)
        Me.PanelTrans14.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans14.Location = New System.Drawing.Point(0, 286)
        Me.PanelTrans14.MinimumSize = New System.Drawing.Size(0, 22)
        Me.PanelTrans14.Name = "PanelTrans14"
        Me.PanelTrans14.Size = New System.Drawing.Size(383, 22)
        Me.PanelTrans14.TabIndex = 31
        '
        'CheckBoxTransducer14
        '
        Me.CheckBoxTransducer14.AutoSize = True
        Me.CheckBoxTransducer14.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer14.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer14.Location = New System.Drawing.Point(4, 3)
        Me.CheckBoxTransducer14.Name = "CheckBoxTransducer14"
        Me.CheckBoxTransducer14.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxTransducer14.TabIndex = 1
        Me.CheckBoxTransducer14.Text = "Transducer14"
        Me.CheckBoxTransducer14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxTransducer14.UseVisualStyleBackColor = True
        '
        'LabelSN14
        '
        Me.LabelSN14.BackColor = System.Drawing.Color.Transparent
        Me.LabelSN14.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSN14.ForeColor = System.Drawing.Color.Blue
        Me.LabelSN14.Location = New System.Drawing.Point(142, 3)
        Me.LabelSN14.Name = "LabelSN14"
        Me.LabelSN14.Size = New System.Drawing.Size(65, 15)
        Me.LabelSN14.TabIndex = 6
        Me.LabelSN14.Text = "SN14"
        '
        'LabelLegend14
        '
        Me.LabelLegend14.BackColor = System.Drawing.Color.Transparent
        Me.LabelLegend14.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegend14.ForeColor = System.Drawing.Color.Blue
        Me.LabelLegend14.Location = New System.Drawing.Point(207, 3)
        Me.LabelLegend14.Name = "LabelLegend14"
        Me.LabelLegend14.Size = New System.Drawing.Size(133, 16)
        Me.LabelLegend14.TabIndex = 6
        Me.LabelLegend14.Text = "Ixrinia-Firmware550v2.3"
        Me.LabelLegend14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTrans15
        '
        Me.PanelTrans15.BackColor = System.Drawing.Color.White
        Me.PanelTrans15.Controls.Add(Me.CheckBoxTransducer15)
        Me.PanelTrans15.Controls.Add(Me.LabelSN15)
        Me.PanelTrans15.Controls.Add(Me.LabelLegend15)
        Me.PanelTrans15.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans15.Location = New System.Drawing.Point(0, 308)
        Me.PanelTrans15.MinimumSize = New System.Drawing.Size(0, 22)
        Me.PanelTrans15.Name = "PanelTrans15"
        Me.PanelTrans15.Size = New System.Drawing.Size(383, 22)
        Me.PanelTrans15.TabIndex = 32
        '
        'CheckBoxTransducer15
        '
        Me.CheckBoxTransducer15.AutoSize = True
        Me.CheckBoxTransducer15.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer15.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer15.Location = New System.Drawing.Point(4, 3)
        Me.CheckBoxTransducer15.Name = "CheckBoxTransducer15"
        Me.CheckBoxTransducer15.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxTransducer15.TabIndex = 2
        Me.CheckBoxTransducer15.Text = "Transducer15"
        Me.CheckBoxTransducer15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxTransducer15.UseVisualStyleBackColor = True
        '
        'LabelSN15
        '
        Me.LabelSN15.BackColor = System.Drawing.Color.Transparent
        Me.LabelSN15.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSN15.ForeColor = System.Drawing.Color.Blue
        Me.LabelSN15.Location = New System.Drawing.Point(142, 3)
        Me.LabelSN15.Name = "LabelSN15"
        Me.LabelSN15.Size = New System.Drawing.Size(65, 15)
        Me.LabelSN15.TabIndex = 6
        Me.LabelSN15.Text = "SN15"
        '
        'LabelLegend15
        '
        Me.LabelLegend15.BackColor = System.Drawing.Color.Transparent
        Me.LabelLegend15.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegend15.ForeColor = System.Drawing.Color.Blue
        Me.LabelLegend15.Location = New System.Drawing.Point(207, 3)
        Me.LabelLegend15.Name = "LabelLegend15"
        Me.LabelLegend15.Size = New System.Drawing.Size(133, 16)
        Me.LabelLegend15.TabIndex = 6
        Me.LabelLegend15.Text = "Ixrinia-Firmware550v2.3"
        Me.LabelLegend15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTrans13
        '
        Me.PanelTrans13.BackColor = System.Drawing.Color.White
        Me.PanelTrans13.Controls.Add(Me.CheckBoxTransducer13)
        Me.PanelTrans13.Controls.Add(Me.LabelSN13)
        Me.PanelTrans13.Controls.Add(Me.LabelLegend13)
        Me.PanelTrans13.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans13.Location = New System.Drawing.Point(0, 264)
        Me.PanelTrans13.MinimumSize = New System.Drawing.Size(0, 22)
        Me.PanelTrans13.Name = "PanelTrans13"
        Me.PanelTrans13.Size = New System.Drawing.Size(383, 22)
        Me.PanelTrans13.TabIndex = 30
        '
        'CheckBoxTransducer13
        '
        Me.CheckBoxTransducer13.AutoSize = True
        Me.CheckBoxTransducer13.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer13.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer13.Location = New System.Drawing.Point(4, 3)
        Me.CheckBoxTransducer13.Name = "CheckBoxTransducer13"
        Me.CheckBoxTransducer13.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxTransducer13.TabIndex = 0
        Me.CheckBoxTransducer13.Text = "Transducer13"
        Me.CheckBoxTransducer13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxTransducer13.UseVisualStyleBackColor = True
        '
        'LabelSN13
        '
        Me.LabelSN13.BackColor = System.Drawing.Color.Transparent
        Me.LabelSN13.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSN13.ForeColor = System.Drawing.Color.Blue
        Me.LabelSN13.Location = New System.Drawing.Point(142, 3)
        Me.LabelSN13.Name = "LabelSN13"
        Me.LabelSN13.Size = New System.Drawing.Size(65, 15)
        Me.LabelSN13.TabIndex = 6
        Me.LabelSN13.Text = "SN13"
        '
        'LabelLegend13
        '
        Me.LabelLegend13.BackColor = System.Drawing.Color.Transparent
        Me.LabelLegend13.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegend13.ForeColor = System.Drawing.Color.Blue
        Me.LabelLegend13.Location = New System.Drawing.Point(207, 3)
        Me.LabelLegend13.Name = "LabelLegend13"
        Me.LabelLegend13.Size = New System.Drawing.Size(133, 16)
        Me.LabelLegend13.TabIndex = 6
        Me.LabelLegend13.Text = "Ixrinia-Firmware550v2.3"
        Me.LabelLegend13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTrans11
        '
        Me.PanelTrans11.BackColor = System.Drawing.Color.White
        Me.PanelTrans11.Controls.Add(Me.CheckBoxTransducer11)
        Me.PanelTrans11.Controls.Add(Me.LabelSN11)
        Me.PanelTrans11.Controls.Add(Me.LabelLegend11)
        Me.PanelTrans11.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans11.Location = New System.Drawing.Point(0, 220)
        Me.PanelTrans11.MinimumSize = New System.Drawing.Size(0, 22)
        Me.PanelTrans11.Name = "PanelTrans11"
        Me.PanelTrans11.Size = New System.Drawing.Size(383, 22)
        Me.PanelTrans11.TabIndex = 28
        '
        'CheckBoxTransducer11
        '
        Me.CheckBoxTransducer11.AutoSize = True
        Me.CheckBoxTransducer11.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer11.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer11.Location = New System.Drawing.Point(4, 3)
        Me.CheckBoxTransducer11.Name = "CheckBoxTransducer11"
        Me.CheckBoxTransducer11.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxTransducer11.TabIndex = 4
        Me.CheckBoxTransducer11.Text = "Transducer11"
        Me.CheckBoxTransducer11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxTransducer11.UseVisualStyleBackColor = True
        '
        'LabelSN11
        '
        Me.LabelSN11.BackColor = System.Drawing.Color.Transparent
        Me.LabelSN11.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSN11.ForeColor = System.Drawing.Color.Blue
        Me.LabelSN11.Location = New System.Drawing.Point(142, 3)
        Me.LabelSN11.Name = "LabelSN11"
        Me.LabelSN11.Size = New System.Drawing.Size(65, 15)
        Me.LabelSN11.TabIndex = 6
        Me.LabelSN11.Text = "SN11"
        '
        'LabelLegend11
        '
        Me.LabelLegend11.BackColor = System.Drawing.Color.Transparent
        Me.LabelLegend11.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegend11.ForeColor = System.Drawing.Color.Blue
        Me.LabelLegend11.Location = New System.Drawing.Point(207, 3)
        Me.LabelLegend11.Name = "LabelLegend11"
        Me.LabelLegend11.Size = New System.Drawing.Size(133, 16)
        Me.LabelLegend11.TabIndex = 6
        Me.LabelLegend11.Text = "Ixrinia-Firmware550v2.3"
        Me.LabelLegend11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTrans12
        '
        Me.PanelTrans12.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans12.Controls.Add(Me.LabelLegend12)
        Me.PanelTrans12.Controls.Add(Me.LabelSN12)
        Me.PanelTrans12.Controls.Add(Me.CheckBoxTransducer12)
        Me.PanelTrans12.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans12.Location = New System.Drawing.Point(0, 242)
        Me.PanelTrans12.MinimumSize = New System.Drawing.Size(0, 22)
        Me.PanelTrans12.Name = "PanelTrans12"
        Me.PanelTrans12.Size = New System.Drawing.Size(383, 22)
        Me.PanelTrans12.TabIndex = 29
        '
        'LabelLegend12
        '
        Me.LabelLegend12.BackColor = System.Drawing.Color.Transparent
        Me.LabelLegend12.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegend12.ForeColor = System.Drawing.Color.Blue
        Me.LabelLegend12.Location = New System.Drawing.Point(207, 3)
        Me.LabelLegend12.Name = "LabelLegend12"
        Me.LabelLegend12.Size = New System.Drawing.Size(133, 16)
        Me.LabelLegend12.TabIndex = 6
        Me.LabelLegend12.Text = "Ixrinia-Firmware550v2.3"
        Me.LabelLegend12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSN12
        '
        Me.LabelSN12.BackColor = System.Drawing.Color.Transparent
        Me.LabelSN12.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSN12.ForeColor = System.Drawing.Color.Blue
        Me.LabelSN12.Location = New System.Drawing.Point(142, 3)
        Me.LabelSN12.Name = "LabelSN12"
        Me.LabelSN12.Size = New System.Drawing.Size(65, 15)
        Me.LabelSN12.TabIndex = 6
        Me.LabelSN12.Text = "SN12"
        '
        'CheckBoxTransducer12
        '
        Me.CheckBoxTransducer12.AutoSize = True
        Me.CheckBoxTransducer12.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer12.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer12.Location = New System.Drawing.Point(4, 3)
        Me.CheckBoxTransducer12.Name = "CheckBoxTransducer12"
        Me.CheckBoxTransducer12.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxTransducer12.TabIndex = 5
        Me.CheckBoxTransducer12.Text = "Transducer12"
        Me.CheckBoxTransducer12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxTransducer12.UseVisualStyleBackColor = True
        '
        'PanelTrans10
        '
        Me.PanelTrans10.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans10.Controls.Add(Me.CheckBoxTransducer10)
        Me.PanelTrans10.Controls.Add(Me.LabelSN10)
        Me.PanelTrans10.Controls.Add(Me.LabelLegend10)
        Me.PanelTrans10.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans10.Location = New System.Drawing.Point(0, 198)
        Me.PanelTrans10.MinimumSize = New System.Drawing.Size(0, 22)
        Me.PanelTrans10.Name = "PanelTrans10"
        Me.PanelTrans10.Size = New System.Drawing.Size(383, 22)
        Me.PanelTrans10.TabIndex = 27
        '
        'CheckBoxTransducer10
        '
        Me.CheckBoxTransducer10.AutoSize = True
        Me.CheckBoxTransducer10.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer10.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer10.Location = New System.Drawing.Point(4, 4)
        Me.CheckBoxTransducer10.Name = "CheckBoxTransducer10"
        Me.CheckBoxTransducer10.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxTransducer10.TabIndex = 3
        Me.CheckBoxTransducer10.Text = "Transducer10"
        Me.CheckBoxTransducer10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxTransducer10.UseVisualStyleBackColor = True
        '
        'LabelSN10
        '
        Me.LabelSN10.BackColor = System.Drawing.Color.Transparent
        Me.LabelSN10.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSN10.ForeColor = System.Drawing.Color.Blue
        Me.LabelSN10.Location = New System.Drawing.Point(142, 4)
        Me.LabelSN10.Name = "LabelSN10"
        Me.LabelSN10.Size = New System.Drawing.Size(65, 15)
        Me.LabelSN10.TabIndex = 6
        Me.LabelSN10.Text = "SN10"
        '
        'LabelLegend10
        '
        Me.LabelLegend10.BackColor = System.Drawing.Color.Transparent
        Me.LabelLegend10.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegend10.ForeColor = System.Drawing.Color.Blue
        Me.LabelLegend10.Location = New System.Drawing.Point(207, 3)
        Me.LabelLegend10.Name = "LabelLegend10"
        Me.LabelLegend10.Size = New System.Drawing.Size(133, 16)
        Me.LabelLegend10.TabIndex = 6
        Me.LabelLegend10.Text = "Ixrinia-Firmware550v2.3"
        Me.LabelLegend10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTrans8
        '
        Me.PanelTrans8.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans8.Controls.Add(Me.CheckBoxTransducer8)
        Me.PanelTrans8.Controls.Add(Me.LabelSN8)
        Me.PanelTrans8.Controls.Add(Me.LabelLegend8)
        Me.PanelTrans8.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans8.Location = New System.Drawing.Point(0, 154)
        Me.PanelTrans8.MinimumSize = New System.Drawing.Size(0, 22)
        Me.PanelTrans8.Name = "PanelTrans8"
        Me.PanelTrans8.Size = New System.Drawing.Size(383, 22)
        Me.PanelTrans8.TabIndex = 25
        '
        'CheckBoxTransducer8
        '
        Me.CheckBoxTransducer8.AutoSize = True
        Me.CheckBoxTransducer8.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer8.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer8.Location = New System.Drawing.Point(4, 4)
        Me.CheckBoxTransducer8.Name = "CheckBoxTransducer8"
        Me.CheckBoxTransducer8.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer8.TabIndex = 1
        Me.CheckBoxTransducer8.Text = "Transducer8"
        Me.CheckBoxTransducer8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxTransducer8.UseVisualStyleBackColor = True
        '
        'LabelSN8
        '
        Me.LabelSN8.BackColor = System.Drawing.Color.Transparent
        Me.LabelSN8.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSN8.ForeColor = System.Drawing.Color.Blue
        Me.LabelSN8.Location = New System.Drawing.Point(142, 4)
        Me.LabelSN8.Name = "LabelSN8"
        Me.LabelSN8.Size = New System.Drawing.Size(65, 15)
        Me.LabelSN8.TabIndex = 6
        Me.LabelSN8.Text = "SN8"
        '
        'LabelLegend8
        '
        Me.LabelLegend8.BackColor = System.Drawing.Color.Transparent
        Me.LabelLegend8.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegend8.ForeColor = System.Drawing.Color.Blue
        Me.LabelLegend8.Location = New System.Drawing.Point(207, 3)
        Me.LabelLegend8.Name = "LabelLegend8"
        Me.LabelLegend8.Size = New System.Drawing.Size(133, 16)
        Me.LabelLegend8.TabIndex = 6
        Me.LabelLegend8.Text = "Ixrinia-Firmware550v2.3"
        Me.LabelLegend8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTrans9
        '
        Me.PanelTrans9.BackColor = System.Drawing.Color.White
        Me.PanelTrans9.Controls.Add(Me.CheckBoxTransducer9)
        Me.PanelTrans9.Controls.Add(Me.LabelSN9)
        Me.PanelTrans9.Controls.Add(Me.LabelLegend9)
        Me.PanelTrans9.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans9.Location = New System.Drawing.Point(0, 176)
        Me.PanelTrans9.MinimumSize = New System.Drawing.Size(0, 22)
        Me.PanelTrans9.Name = "PanelTrans9"
        Me.PanelTrans9.Size = New System.Drawing.Size(383, 22)
        Me.PanelTrans9.TabIndex = 26
        '
        'CheckBoxTransducer9
        '
        Me.CheckBoxTransducer9.AutoSize = True
        Me.CheckBoxTransducer9.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer9.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer9.Location = New System.Drawing.Point(4, 4)
        Me.CheckBoxTransducer9.Name = "CheckBoxTransducer9"
        Me.CheckBoxTransducer9.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer9.TabIndex = 2
        Me.CheckBoxTransducer9.Text = "Transducer9"
        Me.CheckBoxTransducer9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxTransducer9.UseVisualStyleBackColor = True
        '
        'LabelSN9
        '
        Me.LabelSN9.BackColor = System.Drawing.Color.Transparent
        Me.LabelSN9.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSN9.ForeColor = System.Drawing.Color.Blue
        Me.LabelSN9.Location = New System.Drawing.Point(142, 4)
        Me.LabelSN9.Name = "LabelSN9"
        Me.LabelSN9.Size = New System.Drawing.Size(65, 15)
        Me.LabelSN9.TabIndex = 6
        Me.LabelSN9.Text = "SN9"
        '
        'LabelLegend9
        '
        Me.LabelLegend9.BackColor = System.Drawing.Color.Transparent
        Me.LabelLegend9.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegend9.ForeColor = System.Drawing.Color.Blue
        Me.LabelLegend9.Location = New System.Drawing.Point(207, 3)
        Me.LabelLegend9.Name = "LabelLegend9"
        Me.LabelLegend9.Size = New System.Drawing.Size(133, 16)
        Me.LabelLegend9.TabIndex = 6
        Me.LabelLegend9.Text = "Ixrinia-Firmware550v2.3"
        Me.LabelLegend9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTrans7
        '
        Me.PanelTrans7.BackColor = System.Drawing.Color.White
        Me.PanelTrans7.Controls.Add(Me.CheckBoxTransducer7)
        Me.PanelTrans7.Controls.Add(Me.LabelSN7)
        Me.PanelTrans7.Controls.Add(Me.LabelLegend7)
        Me.PanelTrans7.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans7.Location = New System.Drawing.Point(0, 132)
        Me.PanelTrans7.MinimumSize = New System.Drawing.Size(0, 22)
        Me.PanelTrans7.Name = "PanelTrans7"
        Me.PanelTrans7.Size = New System.Drawing.Size(383, 22)
        Me.PanelTrans7.TabIndex = 24
        '
        'CheckBoxTransducer7
        '
        Me.CheckBoxTransducer7.AutoSize = True
        Me.CheckBoxTransducer7.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer7.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer7.Location = New System.Drawing.Point(4, 4)
        Me.CheckBoxTransducer7.Name = "CheckBoxTransducer7"
        Me.CheckBoxTransducer7.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer7.TabIndex = 0
        Me.CheckBoxTransducer7.Text = "Transducer7"
        Me.CheckBoxTransducer7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxTransducer7.UseVisualStyleBackColor = True
        '
        'LabelSN7
        '
        Me.LabelSN7.BackColor = System.Drawing.Color.Transparent
        Me.LabelSN7.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSN7.ForeColor = System.Drawing.Color.Blue
        Me.LabelSN7.Location = New System.Drawing.Point(142, 4)
        Me.LabelSN7.Name = "LabelSN7"
        Me.LabelSN7.Size = New System.Drawing.Size(65, 15)
        Me.LabelSN7.TabIndex = 6
        Me.LabelSN7.Text = "SN7"
        '
        'LabelLegend7
        '
        Me.LabelLegend7.BackColor = System.Drawing.Color.Transparent
        Me.LabelLegend7.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegend7.ForeColor = System.Drawing.Color.Blue
        Me.LabelLegend7.Location = New System.Drawing.Point(207, 3)
        Me.LabelLegend7.Name = "LabelLegend7"
        Me.LabelLegend7.Size = New System.Drawing.Size(133, 16)
        Me.LabelLegend7.TabIndex = 6
        Me.LabelLegend7.Text = "Ixrinia-Firmware550v2.3"
        Me.LabelLegend7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTrans5
        '
        Me.PanelTrans5.BackColor = System.Drawing.Color.White
        Me.PanelTrans5.Controls.Add(Me.CheckBoxTransducer5)
        Me.PanelTrans5.Controls.Add(Me.LabelSN5)
        Me.PanelTrans5.Controls.Add(Me.LabelLegend5)
        Me.PanelTrans5.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans5.Location = New System.Drawing.Point(0, 88)
        Me.PanelTrans5.MinimumSize = New System.Drawing.Size(0, 22)
        Me.PanelTrans5.Name = "PanelTrans5"
        Me.PanelTrans5.Size = New System.Drawing.Size(383, 22)
        Me.PanelTrans5.TabIndex = 22
        '
        'CheckBoxTransducer5
        '
        Me.CheckBoxTransducer5.AutoSize = True
        Me.CheckBoxTransducer5.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer5.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer5.Location = New System.Drawing.Point(4, 4)
        Me.CheckBoxTransducer5.Name = "CheckBoxTransducer5"
        Me.CheckBoxTransducer5.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer5.TabIndex = 4
        Me.CheckBoxTransducer5.Text = "Transducer5"
        Me.CheckBoxTransducer5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxTransducer5.UseVisualStyleBackColor = True
        '
        'LabelSN5
        '
        Me.LabelSN5.BackColor = System.Drawing.Color.Transparent
        Me.LabelSN5.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSN5.ForeColor = System.Drawing.Color.Blue
        Me.LabelSN5.Location = New System.Drawing.Point(142, 4)
        Me.LabelSN5.Name = "LabelSN5"
        Me.LabelSN5.Size = New System.Drawing.Size(65, 15)
        Me.LabelSN5.TabIndex = 6
        Me.LabelSN5.Text = "SN5"
        '
        'LabelLegend5
        '
        Me.LabelLegend5.BackColor = System.Drawing.Color.Transparent
        Me.LabelLegend5.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegend5.ForeColor = System.Drawing.Color.Blue
        Me.LabelLegend5.Location = New System.Drawing.Point(207, 3)
        Me.LabelLegend5.Name = "LabelLegend5"
        Me.LabelLegend5.Size = New System.Drawing.Size(133, 16)
        Me.LabelLegend5.TabIndex = 6
        Me.LabelLegend5.Text = "Ixrinia-Firmware550v2.3"
        Me.LabelLegend5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTrans6
        '
        Me.PanelTrans6.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans6.Controls.Add(Me.LabelLegend6)
        Me.PanelTrans6.Controls.Add(Me.LabelSN6)
        Me.PanelTrans6.Controls.Add(Me.CheckBoxTransducer6)
        Me.PanelTrans6.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans6.Location = New System.Drawing.Point(0, 110)
        Me.PanelTrans6.MinimumSize = New System.Drawing.Size(0, 22)
        Me.PanelTrans6.Name = "PanelTrans6"
        Me.PanelTrans6.Size = New System.Drawing.Size(383, 22)
        Me.PanelTrans6.TabIndex = 23
        '
        'LabelLegend6
        '
        Me.LabelLegend6.BackColor = System.Drawing.Color.Transparent
        Me.LabelLegend6.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegend6.ForeColor = System.Drawing.Color.Blue
        Me.LabelLegend6.Location = New System.Drawing.Point(207, 3)
        Me.LabelLegend6.Name = "LabelLegend6"
        Me.LabelLegend6.Size = New System.Drawing.Size(133, 16)
        Me.LabelLegend6.TabIndex = 6
        Me.LabelLegend6.Text = "Ixrinia-Firmware550v2.3"
        Me.LabelLegend6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSN6
        '
        Me.LabelSN6.BackColor = System.Drawing.Color.Transparent
        Me.LabelSN6.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSN6.ForeColor = System.Drawing.Color.Blue
        Me.LabelSN6.Location = New System.Drawing.Point(142, 4)
        Me.LabelSN6.Name = "LabelSN6"
        Me.LabelSN6.Size = New System.Drawing.Size(65, 15)
        Me.LabelSN6.TabIndex = 6
        Me.LabelSN6.Text = "SN6"
        '
        'CheckBoxTransducer6
        '
        Me.CheckBoxTransducer6.AutoSize = True
        Me.CheckBoxTransducer6.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer6.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer6.Location = New System.Drawing.Point(4, 4)
        Me.CheckBoxTransducer6.Name = "CheckBoxTransducer6"
        Me.CheckBoxTransducer6.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer6.TabIndex = 5
        Me.CheckBoxTransducer6.Text = "Transducer6"
        Me.CheckBoxTransducer6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxTransducer6.UseVisualStyleBackColor = True
        '
        'PanelTrans4
        '
        Me.PanelTrans4.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans4.Controls.Add(Me.CheckBoxTransducer4)
        Me.PanelTrans4.Controls.Add(Me.LabelSN4)
        Me.PanelTrans4.Controls.Add(Me.LabelLegend4)
        Me.PanelTrans4.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans4.Location = New System.Drawing.Point(0, 66)
        Me.PanelTrans4.MinimumSize = New System.Drawing.Size(0, 22)
        Me.PanelTrans4.Name = "PanelTrans4"
        Me.PanelTrans4.Size = New System.Drawing.Size(383, 22)
        Me.PanelTrans4.TabIndex = 21
        '
        'CheckBoxTransducer4
        '
        Me.CheckBoxTransducer4.AutoSize = True
        Me.CheckBoxTransducer4.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer4.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer4.Location = New System.Drawing.Point(4, 4)
        Me.CheckBoxTransducer4.Name = "CheckBoxTransducer4"
        Me.CheckBoxTransducer4.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer4.TabIndex = 3
        Me.CheckBoxTransducer4.Text = "Transducer4"
        Me.CheckBoxTransducer4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxTransducer4.UseVisualStyleBackColor = True
        '
        'LabelSN4
        '
        Me.LabelSN4.BackColor = System.Drawing.Color.Transparent
        Me.LabelSN4.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSN4.ForeColor = System.Drawing.Color.Blue
        Me.LabelSN4.Location = New System.Drawing.Point(142, 4)
        Me.LabelSN4.Name = "LabelSN4"
        Me.LabelSN4.Size = New System.Drawing.Size(65, 15)
        Me.LabelSN4.TabIndex = 6
        Me.LabelSN4.Text = "SN4"
        '
        'LabelLegend4
        '
        Me.LabelLegend4.BackColor = System.Drawing.Color.Transparent
        Me.LabelLegend4.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegend4.ForeColor = System.Drawing.Color.Blue
        Me.LabelLegend4.Location = New System.Drawing.Point(207, 3)
        Me.LabelLegend4.Name = "LabelLegend4"
        Me.LabelLegend4.Size = New System.Drawing.Size(133, 16)
        Me.LabelLegend4.TabIndex = 6
        Me.LabelLegend4.Text = "Ixrinia-Firmware550v2.3"
        Me.LabelLegend4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTrans2
        '
        Me.PanelTrans2.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans2.Controls.Add(Me.CheckBoxTransducer2)
        Me.PanelTrans2.Controls.Add(Me.LabelSN2)
        Me.PanelTrans2.Controls.Add(Me.LabelLegend2)
        Me.PanelTrans2.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans2.Location = New System.Drawing.Point(0, 22)
        Me.PanelTrans2.MinimumSize = New System.Drawing.Size(0, 22)
        Me.PanelTrans2.Name = "PanelTrans2"
        Me.PanelTrans2.Size = New System.Drawing.Size(383, 22)
        Me.PanelTrans2.TabIndex = 20
        '
        'CheckBoxTransducer2
        '
        Me.CheckBoxTransducer2.AutoSize = True
        Me.CheckBoxTransducer2.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer2.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer2.Location = New System.Drawing.Point(4, 4)
        Me.CheckBoxTransducer2.Name = "CheckBoxTransducer2"
        Me.CheckBoxTransducer2.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer2.TabIndex = 1
        Me.CheckBoxTransducer2.Text = "Transducer2"
        Me.CheckBoxTransducer2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxTransducer2.UseVisualStyleBackColor = True
        '
        'LabelSN2
        '
        Me.LabelSN2.BackColor = System.Drawing.Color.Transparent
        Me.LabelSN2.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSN2.ForeColor = System.Drawing.Color.Blue
        Me.LabelSN2.Location = New System.Drawing.Point(142, 4)
        Me.LabelSN2.Name = "LabelSN2"
        Me.LabelSN2.Size = New System.Drawing.Size(65, 15)
        Me.LabelSN2.TabIndex = 6
        Me.LabelSN2.Text = "SN2"
        '
        'LabelLegend2
        '
        Me.LabelLegend2.BackColor = System.Drawing.Color.Transparent
        Me.LabelLegend2.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegend2.ForeColor = System.Drawing.Color.Blue
        Me.LabelLegend2.Location = New System.Drawing.Point(207, 3)
        Me.LabelLegend2.Name = "LabelLegend2"
        Me.LabelLegend2.Size = New System.Drawing.Size(133, 16)
        Me.LabelLegend2.TabIndex = 6
        Me.LabelLegend2.Text = "Ixrinia-Firmware550v2.3"
        Me.LabelLegend2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTrans3
        '
        Me.PanelTrans3.BackColor = System.Drawing.Color.White
        Me.PanelTrans3.Controls.Add(Me.CheckBoxTransducer3)
        Me.PanelTrans3.Controls.Add(Me.LabelSN3)
        Me.PanelTrans3.Controls.Add(Me.LabelLegend3)
        Me.PanelTrans3.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans3.Location = New System.Drawing.Point(0, 44)
        Me.PanelTrans3.MinimumSize = New System.Drawing.Size(0, 22)
        Me.PanelTrans3.Name = "PanelTrans3"
        Me.PanelTrans3.Size = New System.Drawing.Size(383, 22)
        Me.PanelTrans3.TabIndex = 20
        '
        'CheckBoxTransducer3
        '
        Me.CheckBoxTransducer3.AutoSize = True
        Me.CheckBoxTransducer3.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer3.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer3.Location = New System.Drawing.Point(4, 4)
        Me.CheckBoxTransducer3.Name = "CheckBoxTransducer3"
        Me.CheckBoxTransducer3.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer3.TabIndex = 2
        Me.CheckBoxTransducer3.Text = "Transducer3"
        Me.CheckBoxTransducer3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxTransducer3.UseVisualStyleBackColor = True
        '
        'LabelSN3
        '
        Me.LabelSN3.BackColor = System.Drawing.Color.Transparent
        Me.LabelSN3.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSN3.ForeColor = System.Drawing.Color.Blue
        Me.LabelSN3.Location = New System.Drawing.Point(142, 4)
        Me.LabelSN3.Name = "LabelSN3"
        Me.LabelSN3.Size = New System.Drawing.Size(65, 15)
        Me.LabelSN3.TabIndex = 6
        Me.LabelSN3.Text = "SN3"
        '
        'LabelLegend3
        '
        Me.LabelLegend3.BackColor = System.Drawing.Color.Transparent
        Me.LabelLegend3.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegend3.ForeColor = System.Drawing.Color.Blue
        Me.LabelLegend3.Location = New System.Drawing.Point(207, 3)
        Me.LabelLegend3.Name = "LabelLegend3"
        Me.LabelLegend3.Size = New System.Drawing.Size(133, 16)
        Me.LabelLegend3.TabIndex = 6
        Me.LabelLegend3.Text = "Ixrinia-Firmware550v2.3"
        Me.LabelLegend3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTrans1
        '
        Me.PanelTrans1.BackColor = System.Drawing.Color.White
        Me.PanelTrans1.Controls.Add(Me.CheckBoxTransducer1)
        Me.PanelTrans1.Controls.Add(Me.LabelSN1)
        Me.PanelTrans1.Controls.Add(Me.LabelLegend1)
        Me.PanelTrans1.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans1.Location = New System.Drawing.Point(0, 0)
        Me.PanelTrans1.MinimumSize = New System.Drawing.Size(0, 22)
        Me.PanelTrans1.Name = "PanelTrans1"
        Me.PanelTrans1.Size = New System.Drawing.Size(383, 22)
        Me.PanelTrans1.TabIndex = 19
        '
        'CheckBoxTransducer1
        '
        Me.CheckBoxTransducer1.AutoSize = True
        Me.CheckBoxTransducer1.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer1.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer1.Location = New System.Drawing.Point(4, 3)
        Me.CheckBoxTransducer1.Name = "CheckBoxTransducer1"
        Me.CheckBoxTransducer1.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTransducer1.TabIndex = 0
        Me.CheckBoxTransducer1.Text = "Transducer1"
        Me.CheckBoxTransducer1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxTransducer1.UseVisualStyleBackColor = True
        '
        'LabelSN1
        '
        Me.LabelSN1.BackColor = System.Drawing.Color.Transparent
        Me.LabelSN1.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSN1.ForeColor = System.Drawing.Color.Blue
        Me.LabelSN1.Location = New System.Drawing.Point(142, 3)
        Me.LabelSN1.Name = "LabelSN1"
        Me.LabelSN1.Size = New System.Drawing.Size(65, 16)
        Me.LabelSN1.TabIndex = 6
        Me.LabelSN1.Text = "SN1"
        '
        'LabelLegend1
        '
        Me.LabelLegend1.BackColor = System.Drawing.Color.Transparent
        Me.LabelLegend1.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLegend1.ForeColor = System.Drawing.Color.Blue
        Me.LabelLegend1.Location = New System.Drawing.Point(207, 3)
        Me.LabelLegend1.Name = "LabelLegend1"
        Me.LabelLegend1.Size = New System.Drawing.Size(133, 16)
        Me.LabelLegend1.TabIndex = 6
        Me.LabelLegend1.Text = "Ixrinia-Firmware550v2.3"
        Me.LabelLegend1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelName
        '
        Me.PanelName.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.PanelName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelName.Controls.Add(Me.LabelSerialNo)
        Me.PanelName.Controls.Add(Me.LabelFirmwareVersion)
        Me.PanelName.Controls.Add(Me.CheckBoxAllTransducer)
        Me.PanelName.Location = New System.Drawing.Point(4, 34)
        Me.PanelName.MinimumSize = New System.Drawing.Size(2, 22)
        Me.PanelName.Name = "PanelName"
        Me.PanelName.Size = New System.Drawing.Size(345, 22)
        Me.PanelName.TabIndex = 39
        '
        'LabelSerialNo
        '
        Me.LabelSerialNo.AutoSize = True
        Me.LabelSerialNo.BackColor = System.Drawing.Color.Transparent
        Me.LabelSerialNo.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSerialNo.Location = New System.Drawing.Point(121, 2)
        Me.LabelSerialNo.Name = "LabelSerialNo"
        Me.LabelSerialNo.Size = New System.Drawing.Size(86, 15)
        Me.LabelSerialNo.TabIndex = 23
        Me.LabelSerialNo.Text = "Serial Number"
        '
        'LabelFirmwareVersion
        '
        Me.LabelFirmwareVersion.BackColor = System.Drawing.Color.Transparent
        Me.LabelFirmwareVersion.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFirmwareVersion.Location = New System.Drawing.Point(218, 2)
        Me.LabelFirmwareVersion.Name = "LabelFirmwareVersion"
        Me.LabelFirmwareVersion.Size = New System.Drawing.Size(123, 16)
        Me.LabelFirmwareVersion.TabIndex = 23
        Me.LabelFirmwareVersion.Text = "Firmware Version"
        '
        'CheckBoxAllTransducer
        '
        Me.CheckBoxAllTransducer.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAllTransducer.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxAllTransducer.Location = New System.Drawing.Point(4, 2)
        Me.CheckBoxAllTransducer.Name = "CheckBoxAllTransducer"
        Me.CheckBoxAllTransducer.Size = New System.Drawing.Size(89, 20)
        Me.CheckBoxAllTransducer.TabIndex = 22
        Me.CheckBoxAllTransducer.Text = "Name"
        Me.CheckBoxAllTransducer.UseVisualStyleBackColor = False
        '
        'FormFwSwUpgrade
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(565, 408)
        Me.Controls.Add(Me.IxriniaGroupBoxAutoDiscSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormFwSwUpgrade"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Auto Discovery Settings"
        Me.IxriniaGroupBoxAutoDiscSettings.ResumeLayout(False)
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.IxriniaGroupBoxServerPath.ResumeLayout(False)
        Me.IxriniaGroupBoxServerPath.PerformLayout()
        CType(Me.PictureBoxDownload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.IxriniaGroupBoxCheckUpdate.ResumeLayout(False)
        Me.IxriniaGroupBoxFWUpgrade.ResumeLayout(False)
        Me.IxriniaGroupBoxFWUpgrade.PerformLayout()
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
        Me.PanelName.ResumeLayout(False)
        Me.PanelName.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
