Imports AxiPlotLibrary
Imports Ixrinia_CustomGroupBox
Imports Ixrinia_CustomGroupBox.Controls
Imports ColorComboTestApp
Imports ProgBar
Imports PSIControls
Imports Mindteck.Utilities.UI.Controls

Partial Class GraphSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GraphSettings))
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ColorDialog = New System.Windows.Forms.ColorDialog()
        Me.IxriniaGroupBoxXAxis = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.DateTimePickMinScaleTime = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickMinScaleDate = New System.Windows.Forms.DateTimePicker()
        Me.LabelXaxisScaleType = New System.Windows.Forms.Label()
        Me.RadioButtonXAxisLog10 = New System.Windows.Forms.RadioButton()
        Me.CheckboxXAxisGridLine = New System.Windows.Forms.CheckBox()
        Me.RadioButtonXAxisLinear = New System.Windows.Forms.RadioButton()
        Me.XAxisTitle = New System.Windows.Forms.TextBox()
        Me.LabelXAxisTitle = New System.Windows.Forms.Label()
        Me.XAxisSpan = New System.Windows.Forms.TextBox()
        Me.LabelXAxisMinScale = New System.Windows.Forms.Label()
        Me.LabelXAxisSpan = New System.Windows.Forms.Label()
        Me.XAxisMinScale = New System.Windows.Forms.TextBox()
        Me.IxriniaGroupBoxTransducerProperty = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.LabelMarkerStyle = New System.Windows.Forms.Label()
        Me.LabelLineStyle = New System.Windows.Forms.Label()
        Me.PanelTransducerProperty = New PSIPanel()
        Me.MarkerStyleTansducer16 = New System.Windows.Forms.ComboBox()
        Me.LabelTransducer16 = New System.Windows.Forms.Label()
        Me.LabelTransducer15 = New System.Windows.Forms.Label()
        Me.LineStyleTansducer16 = New System.Windows.Forms.ComboBox()
        Me.LineStyleTansducer15 = New System.Windows.Forms.ComboBox()
        Me.MarkerStyleTansducer15 = New System.Windows.Forms.ComboBox()
        Me.LabelTransducer14 = New System.Windows.Forms.Label()
        Me.LabelTransducer13 = New System.Windows.Forms.Label()
        Me.LabelTransducer12 = New System.Windows.Forms.Label()
        Me.LabelTransducer11 = New System.Windows.Forms.Label()
        Me.LabelTransducer10 = New System.Windows.Forms.Label()
        Me.LineStyleTansducer14 = New System.Windows.Forms.ComboBox()
        Me.MarkerStyleTansducer14 = New System.Windows.Forms.ComboBox()
        Me.LineStyleTansducer13 = New System.Windows.Forms.ComboBox()
        Me.MarkerStyleTansducer13 = New System.Windows.Forms.ComboBox()
        Me.LineStyleTansducer12 = New System.Windows.Forms.ComboBox()
        Me.MarkerStyleTansducer12 = New System.Windows.Forms.ComboBox()
        Me.LineStyleTansducer11 = New System.Windows.Forms.ComboBox()
        Me.MarkerStyleTansducer11 = New System.Windows.Forms.ComboBox()
        Me.LineStyleTansducer10 = New System.Windows.Forms.ComboBox()
        Me.MarkerStyleTansducer10 = New System.Windows.Forms.ComboBox()
        Me.LabelTransducer9 = New System.Windows.Forms.Label()
        Me.LineStyleTansducer9 = New System.Windows.Forms.ComboBox()
        Me.MarkerStyleTansducer9 = New System.Windows.Forms.ComboBox()
        Me.ColorTansducer12 = New ColorComboTestApp.ColorComboBox()
        Me.ColorTansducer16 = New ColorComboTestApp.ColorComboBox()
        Me.ColorTansducer9 = New ColorComboTestApp.ColorComboBox()
        Me.ColorTansducer15 = New ColorComboTestApp.ColorComboBox()
        Me.ColorTansducer10 = New ColorComboTestApp.ColorComboBox()
        Me.ColorTansducer14 = New ColorComboTestApp.ColorComboBox()
        Me.ColorTansducer11 = New ColorComboTestApp.ColorComboBox()
        Me.ColorTansducer13 = New ColorComboTestApp.ColorComboBox()
        Me.MarkerStyleTansducer8 = New System.Windows.Forms.ComboBox()
        Me.LabelTransducer8 = New System.Windows.Forms.Label()
        Me.LabelTransducer7 = New System.Windows.Forms.Label()
        Me.LineStyleTansducer8 = New System.Windows.Forms.ComboBox()
        Me.LineStyleTansducer7 = New System.Windows.Forms.ComboBox()
        Me.MarkerStyleTansducer7 = New System.Windows.Forms.ComboBox()
        Me.LabelTransducer6 = New System.Windows.Forms.Label()
        Me.LabelTransducer5 = New System.Windows.Forms.Label()
        Me.LabelTransducer4 = New System.Windows.Forms.Label()
        Me.LabelTransducer3 = New System.Windows.Forms.Label()
        Me.LabelTransducer2 = New System.Windows.Forms.Label()
        Me.LineStyleTansducer6 = New System.Windows.Forms.ComboBox()
        Me.MarkerStyleTansducer6 = New System.Windows.Forms.ComboBox()
        Me.LineStyleTansducer5 = New System.Windows.Forms.ComboBox()
        Me.MarkerStyleTansducer5 = New System.Windows.Forms.ComboBox()
        Me.LineStyleTansducer4 = New System.Windows.Forms.ComboBox()
        Me.MarkerStyleTansducer4 = New System.Windows.Forms.ComboBox()
        Me.LineStyleTansducer3 = New System.Windows.Forms.ComboBox()
        Me.MarkerStyleTansducer3 = New System.Windows.Forms.ComboBox()
        Me.LineStyleTansducer2 = New System.Windows.Forms.ComboBox()
        Me.MarkerStyleTansducer2 = New System.Windows.Forms.ComboBox()
        Me.LabelTransducer1 = New System.Windows.Forms.Label()
        Me.LineStyleTansducer1 = New System.Windows.Forms.ComboBox()
        Me.MarkerStyleTansducer1 = New System.Windows.Forms.ComboBox()
        Me.ColorTansducer4 = New ColorComboTestApp.ColorComboBox()
        Me.ColorTansducer8 = New ColorComboTestApp.ColorComboBox()
        Me.ColorTansducer1 = New ColorComboTestApp.ColorComboBox()
        Me.ColorTansducer7 = New ColorComboTestApp.ColorComboBox()
        Me.ColorTansducer2 = New ColorComboTestApp.ColorComboBox()
        Me.ColorTansducer6 = New ColorComboTestApp.ColorComboBox()
        Me.ColorTansducer3 = New ColorComboTestApp.ColorComboBox()
        Me.ColorTansducer5 = New ColorComboTestApp.ColorComboBox()
        Me.XlTabDrawer1 = New Mindteck.Utilities.UI.Controls.XlTabDrawer()
        Me.ConductivityTab = New Mindteck.Utilities.UI.Controls.MindteckTabPage()
        Me.IxriniaGroupBoxBackGroundColor = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.CheckBoxConductivityApplyToAllGraph = New System.Windows.Forms.CheckBox()
        Me.LabelCondictivityBGEndColor = New System.Windows.Forms.Label()
        Me.ConductivityBGGradientEndColor = New ColorComboTestApp.ColorComboBox()
        Me.LabelCondictivityBGStartColor = New System.Windows.Forms.Label()
        Me.ConductivityBGGradientStartColor = New ColorComboTestApp.ColorComboBox()
        Me.ConductivityBGSolidColor = New ColorComboTestApp.ColorComboBox()
        Me.RadioButtonConductivityBGGradient = New System.Windows.Forms.RadioButton()
        Me.RadioButtonConductivityBGSolid = New System.Windows.Forms.RadioButton()
        Me.ConductivityBGGradientDirection = New System.Windows.Forms.ComboBox()
        Me.IxriniaGroupBoxYAxis = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.LabelCondictivityYaxisScaleType = New System.Windows.Forms.Label()
        Me.RadioButtonConductivityYAxisLog10 = New System.Windows.Forms.RadioButton()
        Me.CheckboxConductivityYAxisGridLine = New System.Windows.Forms.CheckBox()
        Me.RadioButtonConductivityYAxisLinear = New System.Windows.Forms.RadioButton()
        Me.ConductivityYAxisTitle = New System.Windows.Forms.TextBox()
        Me.LabelCondictivityYAxisTitle = New System.Windows.Forms.Label()
        Me.ConductivityYAxisMinScale = New System.Windows.Forms.TextBox()
        Me.ConductivityYAxisSpan = New System.Windows.Forms.TextBox()
        Me.LabelCondictivityYaxisMinScale = New System.Windows.Forms.Label()
        Me.LabelConductivityYAxisSpan = New System.Windows.Forms.Label()
        Me.TemperatureTab = New Mindteck.Utilities.UI.Controls.MindteckTabPage()
        Me.IxriniaGroupBoxTemperatureBackground = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.CheckBoxTemperatureApplyToAllGraph = New System.Windows.Forms.CheckBox()
        Me.LabelTemperatureBGEndColor = New System.Windows.Forms.Label()
        Me.TemperatureBGGradientEndColor = New ColorComboTestApp.ColorComboBox()
        Me.LabelTemperatureBGStartColor = New System.Windows.Forms.Label()
        Me.TemperatureBGGradientStartColor = New ColorComboTestApp.ColorComboBox()
        Me.TemperatureBGSolidColor = New ColorComboTestApp.ColorComboBox()
        Me.RadioButtonTemperatureBGGradient = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTemperatureBGSolid = New System.Windows.Forms.RadioButton()
        Me.TemperatureBGGradientDirection = New System.Windows.Forms.ComboBox()
        Me.IxriniaGroupBoxTemperatureYAxis = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.LabelTemperatureYaxisScaleType = New System.Windows.Forms.Label()
        Me.RadioButtonTemperatureYAxisLog10 = New System.Windows.Forms.RadioButton()
        Me.CheckboxTemperatureYAxisGridLine = New System.Windows.Forms.CheckBox()
        Me.RadioButtonTemperatureYAxisLinear = New System.Windows.Forms.RadioButton()
        Me.TemperatureYAxisTitle = New System.Windows.Forms.TextBox()
        Me.LabelTemperatureYAxisTitle = New System.Windows.Forms.Label()
        Me.TemperatureYAxisMinScale = New System.Windows.Forms.TextBox()
        Me.TemperatureYAxisSpan = New System.Windows.Forms.TextBox()
        Me.LabelTemperatureYaxisMinScale = New System.Windows.Forms.Label()
        Me.LabelTemperatureYAxisSpan = New System.Windows.Forms.Label()
        Me.PressureTab = New Mindteck.Utilities.UI.Controls.MindteckTabPage()
        Me.PressureBGGradientType = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.LabelLevelYAxisScaleType = New System.Windows.Forms.Label()
        Me.RadioButtonlevelYAxisLog10 = New System.Windows.Forms.RadioButton()
        Me.CheckboxLevelYAxisGridLine = New System.Windows.Forms.CheckBox()
        Me.RadioButtonLevelYAxisLinear = New System.Windows.Forms.RadioButton()
        Me.PressureYAxisTitle = New System.Windows.Forms.TextBox()
        Me.LabelLevelYAxisTitle = New System.Windows.Forms.Label()
        Me.PressureYAxisMinScale = New System.Windows.Forms.TextBox()
        Me.PressureYAxisSpan = New System.Windows.Forms.TextBox()
        Me.LabelLevelYAxisMinScale = New System.Windows.Forms.Label()
        Me.LabelLevelYAxisSpan = New System.Windows.Forms.Label()
        Me.IxriniaGroupBoxLevelBackground = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.CheckBoxLevelApplyToAllGraph = New System.Windows.Forms.CheckBox()
        Me.LabelLevelBGEndColor = New System.Windows.Forms.Label()
        Me.PressureBGGradientEndcolor = New ColorComboTestApp.ColorComboBox()
        Me.LabelLevelBGStartColor = New System.Windows.Forms.Label()
        Me.PressureBGGradientStartColor = New ColorComboTestApp.ColorComboBox()
        Me.PressureBGSolidColor = New ColorComboTestApp.ColorComboBox()
        Me.RadioButtonLevelBGGradient = New System.Windows.Forms.RadioButton()
        Me.RadioButtonLevelBGSolid = New System.Windows.Forms.RadioButton()
        Me.PressureBGGradientDirection = New System.Windows.Forms.ComboBox()
        Me.MindteckTabControl1 = New Mindteck.Utilities.UI.Controls.MindteckTabControl()
        Me.ButtonPreview = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.IxriniaGroupBoxGraphSettings = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.PictureBoxClose = New System.Windows.Forms.PictureBox()
        Me.ButtonMore = New System.Windows.Forms.Button()
        Me.AxiPlotPreview = New AxiPlotLibrary.AxiPlotX()
        Me.IxriniaGroupBoxXAxis.SuspendLayout()
        Me.IxriniaGroupBoxTransducerProperty.SuspendLayout()
        Me.PanelTransducerProperty.SuspendLayout()
        Me.ConductivityTab.SuspendLayout()
        Me.IxriniaGroupBoxBackGroundColor.SuspendLayout()
        Me.IxriniaGroupBoxYAxis.SuspendLayout()
        Me.TemperatureTab.SuspendLayout()
        Me.IxriniaGroupBoxTemperatureBackground.SuspendLayout()
        Me.IxriniaGroupBoxTemperatureYAxis.SuspendLayout()
        Me.PressureTab.SuspendLayout()
        Me.PressureBGGradientType.SuspendLayout()
        Me.IxriniaGroupBoxLevelBackground.SuspendLayout()
        Me.MindteckTabControl1.SuspendLayout()
        Me.IxriniaGroupBoxGraphSettings.SuspendLayout()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxiPlotPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonSave
        '
        Me.ButtonSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonSave.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonSave.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSave.Location = New System.Drawing.Point(6, 367)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(83, 22)
        Me.ButtonSave.TabIndex = 5
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.Location = New System.Drawing.Point(106, 367)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(83, 22)
        Me.ButtonCancel.TabIndex = 7
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.Visible = False
        '
        'IxriniaGroupBoxXAxis
        '
        Me.IxriniaGroupBoxXAxis.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxXAxis.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxXAxis.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.Vertical
        Me.IxriniaGroupBoxXAxis.BorderColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxXAxis.BorderThickness = 1.0!
        Me.IxriniaGroupBoxXAxis.Controls.Add(Me.DateTimePickMinScaleTime)
        Me.IxriniaGroupBoxXAxis.Controls.Add(Me.DateTimePickMinScaleDate)
        Me.IxriniaGroupBoxXAxis.Controls.Add(Me.LabelXaxisScaleType)
        Me.IxriniaGroupBoxXAxis.Controls.Add(Me.RadioButtonXAxisLog10)
        Me.IxriniaGroupBoxXAxis.Controls.Add(Me.CheckboxXAxisGridLine)
        Me.IxriniaGroupBoxXAxis.Controls.Add(Me.RadioButtonXAxisLinear)
        Me.IxriniaGroupBoxXAxis.Controls.Add(Me.XAxisTitle)
        Me.IxriniaGroupBoxXAxis.Controls.Add(Me.LabelXAxisTitle)
        Me.IxriniaGroupBoxXAxis.Controls.Add(Me.XAxisSpan)
        Me.IxriniaGroupBoxXAxis.Controls.Add(Me.LabelXAxisMinScale)
        Me.IxriniaGroupBoxXAxis.Controls.Add(Me.LabelXAxisSpan)
        Me.IxriniaGroupBoxXAxis.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxXAxis.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxXAxis.ForeColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxXAxis.GroupImage = Nothing
        Me.IxriniaGroupBoxXAxis.GroupTitle = ""
        Me.IxriniaGroupBoxXAxis.Location = New System.Drawing.Point(380, 11)
        Me.IxriniaGroupBoxXAxis.Name = "IxriniaGroupBoxXAxis"
        Me.IxriniaGroupBoxXAxis.OpacityControl = 100
        Me.IxriniaGroupBoxXAxis.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxXAxis.PaintGroupBox = False
        Me.IxriniaGroupBoxXAxis.RoundCorners = 10
        Me.IxriniaGroupBoxXAxis.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxXAxis.ShadowControl = False
        Me.IxriniaGroupBoxXAxis.ShadowThickness = 3
        Me.IxriniaGroupBoxXAxis.Size = New System.Drawing.Size(210, 138)
        Me.IxriniaGroupBoxXAxis.TabIndex = 15
        '
        'DateTimePickMinScaleTime
        '
        Me.DateTimePickMinScaleTime.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickMinScaleTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickMinScaleTime.Location = New System.Drawing.Point(139, 53)
        Me.DateTimePickMinScaleTime.Name = "DateTimePickMinScaleTime"
        Me.DateTimePickMinScaleTime.ShowUpDown = True
        Me.DateTimePickMinScaleTime.Size = New System.Drawing.Size(68, 21)
        Me.DateTimePickMinScaleTime.TabIndex = 50
        '
        'DateTimePickMinScaleDate
        '
        Me.DateTimePickMinScaleDate.Checked = False
        Me.DateTimePickMinScaleDate.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickMinScaleDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickMinScaleDate.Location = New System.Drawing.Point(57, 53)
        Me.DateTimePickMinScaleDate.Name = "DateTimePickMinScaleDate"
        Me.DateTimePickMinScaleDate.Size = New System.Drawing.Size(81, 21)
        Me.DateTimePickMinScaleDate.TabIndex = 49
        '
        'LabelXaxisScaleType
        '
        Me.LabelXaxisScaleType.AutoSize = True
        Me.LabelXaxisScaleType.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelXaxisScaleType.ForeColor = System.Drawing.Color.Black
        Me.LabelXaxisScaleType.Location = New System.Drawing.Point(10, 110)
        Me.LabelXaxisScaleType.Name = "LabelXaxisScaleType"
        Me.LabelXaxisScaleType.Size = New System.Drawing.Size(56, 13)
        Me.LabelXaxisScaleType.TabIndex = 47
        Me.LabelXaxisScaleType.Text = "Scale Type"
        '
        'RadioButtonXAxisLog10
        '
        Me.RadioButtonXAxisLog10.AutoSize = True
        Me.RadioButtonXAxisLog10.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonXAxisLog10.ForeColor = System.Drawing.Color.Black
        Me.RadioButtonXAxisLog10.Location = New System.Drawing.Point(81, 108)
        Me.RadioButtonXAxisLog10.Name = "RadioButtonXAxisLog10"
        Me.RadioButtonXAxisLog10.Size = New System.Drawing.Size(41, 17)
        Me.RadioButtonXAxisLog10.TabIndex = 12
        Me.RadioButtonXAxisLog10.Text = "Log"
        Me.RadioButtonXAxisLog10.UseVisualStyleBackColor = True
        '
        'CheckboxXAxisGridLine
        '
        Me.CheckboxXAxisGridLine.AutoSize = True
        Me.CheckboxXAxisGridLine.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckboxXAxisGridLine.ForeColor = System.Drawing.Color.Black
        Me.CheckboxXAxisGridLine.Location = New System.Drawing.Point(105, 83)
        Me.CheckboxXAxisGridLine.Name = "CheckboxXAxisGridLine"
        Me.CheckboxXAxisGridLine.Size = New System.Drawing.Size(102, 17)
        Me.CheckboxXAxisGridLine.TabIndex = 45
        Me.CheckboxXAxisGridLine.Text = "Grid Line Visible"
        Me.CheckboxXAxisGridLine.UseVisualStyleBackColor = True
        '
        'RadioButtonXAxisLinear
        '
        Me.RadioButtonXAxisLinear.AutoSize = True
        Me.RadioButtonXAxisLinear.Checked = True
        Me.RadioButtonXAxisLinear.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonXAxisLinear.ForeColor = System.Drawing.Color.Black
        Me.RadioButtonXAxisLinear.Location = New System.Drawing.Point(129, 109)
        Me.RadioButtonXAxisLinear.Name = "RadioButtonXAxisLinear"
        Me.RadioButtonXAxisLinear.Size = New System.Drawing.Size(55, 17)
        Me.RadioButtonXAxisLinear.TabIndex = 11
        Me.RadioButtonXAxisLinear.TabStop = True
        Me.RadioButtonXAxisLinear.Text = "Linear"
        Me.RadioButtonXAxisLinear.UseVisualStyleBackColor = True
        '
        'XAxisTitle
        '
        Me.XAxisTitle.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XAxisTitle.Location = New System.Drawing.Point(57, 26)
        Me.XAxisTitle.Name = "XAxisTitle"
        Me.XAxisTitle.Size = New System.Drawing.Size(150, 21)
        Me.XAxisTitle.TabIndex = 44
        '
        'LabelXAxisTitle
        '
        Me.LabelXAxisTitle.AutoSize = True
        Me.LabelXAxisTitle.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelXAxisTitle.ForeColor = System.Drawing.Color.Black
        Me.LabelXAxisTitle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelXAxisTitle.Location = New System.Drawing.Point(3, 30)
        Me.LabelXAxisTitle.Name = "LabelXAxisTitle"
        Me.LabelXAxisTitle.Size = New System.Drawing.Size(28, 13)
        Me.LabelXAxisTitle.TabIndex = 43
        Me.LabelXAxisTitle.Text = "Title"
        '
        'XAxisSpan
        '
        Me.XAxisSpan.Enabled = False
        Me.XAxisSpan.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XAxisSpan.Location = New System.Drawing.Point(57, 80)
        Me.XAxisSpan.Name = "XAxisSpan"
        Me.XAxisSpan.Size = New System.Drawing.Size(44, 21)
        Me.XAxisSpan.TabIndex = 10
        '
        'LabelXAxisMinScale
        '
        Me.LabelXAxisMinScale.AutoSize = True
        Me.LabelXAxisMinScale.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelXAxisMinScale.ForeColor = System.Drawing.Color.Black
        Me.LabelXAxisMinScale.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelXAxisMinScale.Location = New System.Drawing.Point(2, 57)
        Me.LabelXAxisMinScale.Name = "LabelXAxisMinScale"
        Me.LabelXAxisMinScale.Size = New System.Drawing.Size(52, 13)
        Me.LabelXAxisMinScale.TabIndex = 38
        Me.LabelXAxisMinScale.Text = "Min Scale"
        '
        'LabelXAxisSpan
        '
        Me.LabelXAxisSpan.AutoSize = True
        Me.LabelXAxisSpan.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelXAxisSpan.ForeColor = System.Drawing.Color.Black
        Me.LabelXAxisSpan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelXAxisSpan.Location = New System.Drawing.Point(3, 83)
        Me.LabelXAxisSpan.Name = "LabelXAxisSpan"
        Me.LabelXAxisSpan.Size = New System.Drawing.Size(30, 13)
        Me.LabelXAxisSpan.TabIndex = 39
        Me.LabelXAxisSpan.Text = "Span"
        '
        'XAxisMinScale
        '
        Me.XAxisMinScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XAxisMinScale.Location = New System.Drawing.Point(471, 220)
        Me.XAxisMinScale.Name = "XAxisMinScale"
        Me.XAxisMinScale.Size = New System.Drawing.Size(36, 20)
        Me.XAxisMinScale.TabIndex = 9
        Me.XAxisMinScale.Visible = False
        '
        'IxriniaGroupBoxTransducerProperty
        '
        Me.IxriniaGroupBoxTransducerProperty.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxTransducerProperty.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxTransducerProperty.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.Vertical
        Me.IxriniaGroupBoxTransducerProperty.BorderColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxTransducerProperty.BorderThickness = 1.0!
        Me.IxriniaGroupBoxTransducerProperty.Controls.Add(Me.LabelMarkerStyle)
        Me.IxriniaGroupBoxTransducerProperty.Controls.Add(Me.LabelLineStyle)
        Me.IxriniaGroupBoxTransducerProperty.Controls.Add(Me.PanelTransducerProperty)
        Me.IxriniaGroupBoxTransducerProperty.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxTransducerProperty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxTransducerProperty.ForeColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxTransducerProperty.GroupImage = Nothing
        Me.IxriniaGroupBoxTransducerProperty.GroupTitle = ""
        Me.IxriniaGroupBoxTransducerProperty.Location = New System.Drawing.Point(6, 153)
        Me.IxriniaGroupBoxTransducerProperty.Name = "IxriniaGroupBoxTransducerProperty"
        Me.IxriniaGroupBoxTransducerProperty.OpacityControl = 100
        Me.IxriniaGroupBoxTransducerProperty.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxTransducerProperty.PaintGroupBox = False
        Me.IxriniaGroupBoxTransducerProperty.RoundCorners = 10
        Me.IxriniaGroupBoxTransducerProperty.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxTransducerProperty.ShadowControl = False
        Me.IxriniaGroupBoxTransducerProperty.ShadowThickness = 3
        Me.IxriniaGroupBoxTransducerProperty.Size = New System.Drawing.Size(308, 212)
        Me.IxriniaGroupBoxTransducerProperty.TabIndex = 46
        '
        'LabelMarkerStyle
        '
        Me.LabelMarkerStyle.AutoSize = True
        Me.LabelMarkerStyle.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMarkerStyle.ForeColor = System.Drawing.Color.Black
        Me.LabelMarkerStyle.Location = New System.Drawing.Point(176, 5)
        Me.LabelMarkerStyle.Name = "LabelMarkerStyle"
        Me.LabelMarkerStyle.Size = New System.Drawing.Size(66, 13)
        Me.LabelMarkerStyle.TabIndex = 45
        Me.LabelMarkerStyle.Text = "Marker Style"
        Me.LabelMarkerStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLineStyle
        '
        Me.LabelLineStyle.AutoSize = True
        Me.LabelLineStyle.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLineStyle.ForeColor = System.Drawing.Color.Black
        Me.LabelLineStyle.Location = New System.Drawing.Point(100, 5)
        Me.LabelLineStyle.Name = "LabelLineStyle"
        Me.LabelLineStyle.Size = New System.Drawing.Size(52, 13)
        Me.LabelLineStyle.TabIndex = 44
        Me.LabelLineStyle.Text = "Line Style"
        Me.LabelLineStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelTransducerProperty
        '
        Me.PanelTransducerProperty.AutoScroll = True
        Me.PanelTransducerProperty.Controls.Add(Me.MarkerStyleTansducer16)
        Me.PanelTransducerProperty.Controls.Add(Me.LabelTransducer16)
        Me.PanelTransducerProperty.Controls.Add(Me.LabelTransducer15)
        Me.PanelTransducerProperty.Controls.Add(Me.LineStyleTansducer16)
        Me.PanelTransducerProperty.Controls.Add(Me.LineStyleTansducer15)
        Me.PanelTransducerProperty.Controls.Add(Me.MarkerStyleTansducer15)
        Me.PanelTransducerProperty.Controls.Add(Me.LabelTransducer14)
        Me.PanelTransducerProperty.Controls.Add(Me.LabelTransducer13)
        Me.PanelTransducerProperty.Controls.Add(Me.LabelTransducer12)
        Me.PanelTransducerProperty.Controls.Add(Me.LabelTransducer11)
        Me.PanelTransducerProperty.Controls.Add(Me.LabelTransducer10)
        Me.PanelTransducerProperty.Controls.Add(Me.LineStyleTansducer14)
        Me.PanelTransducerProperty.Controls.Add(Me.MarkerStyleTansducer14)
        Me.PanelTransducerProperty.Controls.Add(Me.LineStyleTansducer13)
        Me.PanelTransducerProperty.Controls.Add(Me.MarkerStyleTansducer13)
        Me.PanelTransducerProperty.Controls.Add(Me.LineStyleTansducer12)
        Me.PanelTransducerProperty.Controls.Add(Me.MarkerStyleTansducer12)
        Me.PanelTransducerProperty.Controls.Add(Me.LineStyleTansducer11)
        Me.PanelTransducerProperty.Controls.Add(Me.MarkerStyleTansducer11)
        Me.PanelTransducerProperty.Controls.Add(Me.LineStyleTansducer10)
        Me.PanelTransducerProperty.Controls.Add(Me.MarkerStyleTansducer10)
        Me.PanelTransducerProperty.Controls.Add(Me.LabelTransducer9)
        Me.PanelTransducerProperty.Controls.Add(Me.LineStyleTansducer9)
        Me.PanelTransducerProperty.Controls.Add(Me.MarkerStyleTansducer9)
        Me.PanelTransducerProperty.Controls.Add(Me.ColorTansducer12)
        Me.PanelTransducerProperty.Controls.Add(Me.ColorTansducer16)
        Me.PanelTransducerProperty.Controls.Add(Me.ColorTansducer9)
        Me.PanelTransducerProperty.Controls.Add(Me.ColorTansducer15)
        Me.PanelTransducerProperty.Controls.Add(Me.ColorTansducer10)
        Me.PanelTransducerProperty.Controls.Add(Me.ColorTansducer14)
        Me.PanelTransducerProperty.Controls.Add(Me.ColorTansducer11)
        Me.PanelTransducerProperty.Controls.Add(Me.ColorTansducer13)
        Me.PanelTransducerProperty.Controls.Add(Me.MarkerStyleTansducer8)
        Me.PanelTransducerProperty.Controls.Add(Me.LabelTransducer8)
        Me.PanelTransducerProperty.Controls.Add(Me.LabelTransducer7)
        Me.PanelTransducerProperty.Controls.Add(Me.LineStyleTansducer8)
        Me.PanelTransducerProperty.Controls.Add(Me.LineStyleTansducer7)
        Me.PanelTransducerProperty.Controls.Add(Me.MarkerStyleTansducer7)
        Me.PanelTransducerProperty.Controls.Add(Me.LabelTransducer6)
        Me.PanelTransducerProperty.Controls.Add(Me.LabelTransducer5)
        Me.PanelTransducerProperty.Controls.Add(Me.LabelTransducer4)
        Me.PanelTransducerProperty.Controls.Add(Me.LabelTransducer3)
        Me.PanelTransducerProperty.Controls.Add(Me.LabelTransducer2)
        Me.PanelTransducerProperty.Controls.Add(Me.LineStyleTansducer6)
        Me.PanelTransducerProperty.Controls.Add(Me.MarkerStyleTansducer6)
        Me.PanelTransducerProperty.Controls.Add(Me.LineStyleTansducer5)
        Me.PanelTransducerProperty.Controls.Add(Me.MarkerStyleTansducer5)
        Me.PanelTransducerProperty.Controls.Add(Me.LineStyleTansducer4)
        Me.PanelTransducerProperty.Controls.Add(Me.MarkerStyleTansducer4)
        Me.PanelTransducerProperty.Controls.Add(Me.LineStyleTansducer3)
        Me.PanelTransducerProperty.Controls.Add(Me.MarkerStyleTansducer3)
        Me.PanelTransducerProperty.Controls.Add(Me.LineStyleTansducer2)
        Me.PanelTransducerProperty.Controls.Add(Me.MarkerStyleTansducer2)
        Me.PanelTransducerProperty.Controls.Add(Me.LabelTransducer1)
        Me.PanelTransducerProperty.Controls.Add(Me.LineStyleTansducer1)
        Me.PanelTransducerProperty.Controls.Add(Me.MarkerStyleTansducer1)
        Me.PanelTransducerProperty.Controls.Add(Me.ColorTansducer4)
        Me.PanelTransducerProperty.Controls.Add(Me.ColorTansducer8)
        Me.PanelTransducerProperty.Controls.Add(Me.ColorTansducer1)
        Me.PanelTransducerProperty.Controls.Add(Me.ColorTansducer7)
        Me.PanelTransducerProperty.Controls.Add(Me.ColorTansducer2)
        Me.PanelTransducerProperty.Controls.Add(Me.ColorTansducer6)
        Me.PanelTransducerProperty.Controls.Add(Me.ColorTansducer3)
        Me.PanelTransducerProperty.Controls.Add(Me.ColorTansducer5)
        Me.PanelTransducerProperty.Location = New System.Drawing.Point(11, 20)
        Me.PanelTransducerProperty.Name = "PanelTransducerProperty"
        Me.PanelTransducerProperty.Size = New System.Drawing.Size(288, 185)
        Me.PanelTransducerProperty.TabIndex = 13
        '
        'MarkerStyleTansducer16
        '
        Me.MarkerStyleTansducer16.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MarkerStyleTansducer16.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MarkerStyleTansducer16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerStyleTansducer16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkerStyleTansducer16.FormattingEnabled = True
        Me.MarkerStyleTansducer16.Location = New System.Drawing.Point(161, 346)
        Me.MarkerStyleTansducer16.Name = "MarkerStyleTansducer16"
        Me.MarkerStyleTansducer16.Size = New System.Drawing.Size(77, 21)
        Me.MarkerStyleTansducer16.TabIndex = 97
        '
        'LabelTransducer16
        '
        Me.LabelTransducer16.AutoSize = True
        Me.LabelTransducer16.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducer16.ForeColor = System.Drawing.Color.Black
        Me.LabelTransducer16.Location = New System.Drawing.Point(2, 350)
        Me.LabelTransducer16.Name = "LabelTransducer16"
        Me.LabelTransducer16.Size = New System.Drawing.Size(72, 13)
        Me.LabelTransducer16.TabIndex = 96
        Me.LabelTransducer16.Text = "Transducer16"
        '
        'LabelTransducer15
        '
        Me.LabelTransducer15.AutoSize = True
        Me.LabelTransducer15.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducer15.ForeColor = System.Drawing.Color.Black
        Me.LabelTransducer15.Location = New System.Drawing.Point(2, 326)
        Me.LabelTransducer15.Name = "LabelTransducer15"
        Me.LabelTransducer15.Size = New System.Drawing.Size(72, 13)
        Me.LabelTransducer15.TabIndex = 95
        Me.LabelTransducer15.Text = "Transducer15"
        '
        'LineStyleTansducer16
        '
        Me.LineStyleTansducer16.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LineStyleTansducer16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineStyleTansducer16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineStyleTansducer16.FormattingEnabled = True
        Me.LineStyleTansducer16.Items.AddRange(New Object() {"_______", "_ _ _ _ _ ", "...........", "_._._._._", "_.._.._.._"})
        Me.LineStyleTansducer16.Location = New System.Drawing.Point(80, 346)
        Me.LineStyleTansducer16.Name = "LineStyleTansducer16"
        Me.LineStyleTansducer16.Size = New System.Drawing.Size(77, 21)
        Me.LineStyleTansducer16.TabIndex = 94
        '
        'LineStyleTansducer15
        '
        Me.LineStyleTansducer15.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LineStyleTansducer15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineStyleTansducer15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineStyleTansducer15.FormattingEnabled = True
        Me.LineStyleTansducer15.Items.AddRange(New Object() {"_______", "_ _ _ _ _ ", "...........", "_._._._._", "_.._.._.._"})
        Me.LineStyleTansducer15.Location = New System.Drawing.Point(80, 322)
        Me.LineStyleTansducer15.Name = "LineStyleTansducer15"
        Me.LineStyleTansducer15.Size = New System.Drawing.Size(77, 21)
        Me.LineStyleTansducer15.TabIndex = 93
        '
        'MarkerStyleTansducer15
        '
        Me.MarkerStyleTansducer15.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MarkerStyleTansducer15.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MarkerStyleTansducer15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerStyleTansducer15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkerStyleTansducer15.FormattingEnabled = True
        Me.MarkerStyleTansducer15.Location = New System.Drawing.Point(161, 322)
        Me.MarkerStyleTansducer15.Name = "MarkerStyleTansducer15"
        Me.MarkerStyleTansducer15.Size = New System.Drawing.Size(77, 21)
        Me.MarkerStyleTansducer15.TabIndex = 92
        '
        'LabelTransducer14
        '
        Me.LabelTransducer14.AutoSize = True
        Me.LabelTransducer14.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducer14.ForeColor = System.Drawing.Color.Black
        Me.LabelTransducer14.Location = New System.Drawing.Point(2, 303)
        Me.LabelTransducer14.Name = "LabelTransducer14"
        Me.LabelTransducer14.Size = New System.Drawing.Size(72, 13)
        Me.LabelTransducer14.TabIndex = 91
        Me.LabelTransducer14.Text = "Transducer14"
        '
        'LabelTransducer13
        '
        Me.LabelTransducer13.AutoSize = True
        Me.LabelTransducer13.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducer13.ForeColor = System.Drawing.Color.Black
        Me.LabelTransducer13.Location = New System.Drawing.Point(2, 280)
        Me.LabelTransducer13.Name = "LabelTransducer13"
        Me.LabelTransducer13.Size = New System.Drawing.Size(72, 13)
        Me.LabelTransducer13.TabIndex = 90
        Me.LabelTransducer13.Text = "Transducer13"
        '
        'LabelTransducer12
        '
        Me.LabelTransducer12.AutoSize = True
        Me.LabelTransducer12.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducer12.ForeColor = System.Drawing.Color.Black
        Me.LabelTransducer12.Location = New System.Drawing.Point(2, 257)
        Me.LabelTransducer12.Name = "LabelTransducer12"
        Me.LabelTransducer12.Size = New System.Drawing.Size(72, 13)
        Me.LabelTransducer12.TabIndex = 89
        Me.LabelTransducer12.Text = "Transducer12"
        '
        'LabelTransducer11
        '
        Me.LabelTransducer11.AutoSize = True
        Me.LabelTransducer11.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducer11.ForeColor = System.Drawing.Color.Black
        Me.LabelTransducer11.Location = New System.Drawing.Point(2, 234)
        Me.LabelTransducer11.Name = "LabelTransducer11"
        Me.LabelTransducer11.Size = New System.Drawing.Size(72, 13)
        Me.LabelTransducer11.TabIndex = 88
        Me.LabelTransducer11.Text = "Transducer11"
        '
        'LabelTransducer10
        '
        Me.LabelTransducer10.AutoSize = True
        Me.LabelTransducer10.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducer10.ForeColor = System.Drawing.Color.Black
        Me.LabelTransducer10.Location = New System.Drawing.Point(2, 211)
        Me.LabelTransducer10.Name = "LabelTransducer10"
        Me.LabelTransducer10.Size = New System.Drawing.Size(72, 13)
        Me.LabelTransducer10.TabIndex = 87
        Me.LabelTransducer10.Text = "Transducer10"
        '
        'LineStyleTansducer14
        '
        Me.LineStyleTansducer14.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LineStyleTansducer14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineStyleTansducer14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineStyleTansducer14.FormattingEnabled = True
        Me.LineStyleTansducer14.Items.AddRange(New Object() {"_______", "_ _ _ _ _ ", "...........", "_._._._._", "_.._.._.._"})
        Me.LineStyleTansducer14.Location = New System.Drawing.Point(80, 299)
        Me.LineStyleTansducer14.Name = "LineStyleTansducer14"
        Me.LineStyleTansducer14.Size = New System.Drawing.Size(77, 21)
        Me.LineStyleTansducer14.TabIndex = 86
        '
        'MarkerStyleTansducer14
        '
        Me.MarkerStyleTansducer14.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MarkerStyleTansducer14.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MarkerStyleTansducer14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerStyleTansducer14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkerStyleTansducer14.FormattingEnabled = True
        Me.MarkerStyleTansducer14.Location = New System.Drawing.Point(161, 299)
        Me.MarkerStyleTansducer14.Name = "MarkerStyleTansducer14"
        Me.MarkerStyleTansducer14.Size = New System.Drawing.Size(77, 21)
        Me.MarkerStyleTansducer14.TabIndex = 85
        '
        'LineStyleTansducer13
        '
        Me.LineStyleTansducer13.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LineStyleTansducer13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineStyleTansducer13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineStyleTansducer13.FormattingEnabled = True
        Me.LineStyleTansducer13.Items.AddRange(New Object() {"_______", "_ _ _ _ _ ", "...........", "_._._._._", "_.._.._.._"})
        Me.LineStyleTansducer13.Location = New System.Drawing.Point(80, 276)
        Me.LineStyleTansducer13.Name = "LineStyleTansducer13"
        Me.LineStyleTansducer13.Size = New System.Drawing.Size(77, 21)
        Me.LineStyleTansducer13.TabIndex = 84
        '
        'MarkerStyleTansducer13
        '
        Me.MarkerStyleTansducer13.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MarkerStyleTansducer13.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MarkerStyleTansducer13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerStyleTansducer13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkerStyleTansducer13.FormattingEnabled = True
        Me.MarkerStyleTansducer13.Location = New System.Drawing.Point(161, 276)
        Me.MarkerStyleTansducer13.Name = "MarkerStyleTansducer13"
        Me.MarkerStyleTansducer13.Size = New System.Drawing.Size(77, 21)
        Me.MarkerStyleTansducer13.TabIndex = 83
        '
        'LineStyleTansducer12
        '
        Me.LineStyleTansducer12.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LineStyleTansducer12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineStyleTansducer12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineStyleTansducer12.FormattingEnabled = True
        Me.LineStyleTansducer12.Items.AddRange(New Object() {"_______", "_ _ _ _ _ ", "...........", "_._._._._", "_.._.._.._"})
        Me.LineStyleTansducer12.Location = New System.Drawing.Point(80, 253)
        Me.LineStyleTansducer12.Name = "LineStyleTansducer12"
        Me.LineStyleTansducer12.Size = New System.Drawing.Size(77, 21)
        Me.LineStyleTansducer12.TabIndex = 82
        '
        'MarkerStyleTansducer12
        '
        Me.MarkerStyleTansducer12.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MarkerStyleTansducer12.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MarkerStyleTansducer12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerStyleTansducer12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkerStyleTansducer12.FormattingEnabled = True
        Me.MarkerStyleTansducer12.Location = New System.Drawing.Point(161, 253)
        Me.MarkerStyleTansducer12.Name = "MarkerStyleTansducer12"
        Me.MarkerStyleTansducer12.Size = New System.Drawing.Size(77, 21)
        Me.MarkerStyleTansducer12.TabIndex = 81
        '
        'LineStyleTansducer11
        '
        Me.LineStyleTansducer11.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LineStyleTansducer11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineStyleTansducer11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineStyleTansducer11.FormattingEnabled = True
        Me.LineStyleTansducer11.Items.AddRange(New Object() {"_______", "_ _ _ _ _ ", "...........", "_._._._._", "_.._.._.._"})
        Me.LineStyleTansducer11.Location = New System.Drawing.Point(80, 230)
        Me.LineStyleTansducer11.Name = "LineStyleTansducer11"
        Me.LineStyleTansducer11.Size = New System.Drawing.Size(77, 21)
        Me.LineStyleTansducer11.TabIndex = 80
        '
        'MarkerStyleTansducer11
        '
        Me.MarkerStyleTansducer11.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MarkerStyleTansducer11.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MarkerStyleTansducer11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerStyleTansducer11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkerStyleTansducer11.FormattingEnabled = True
        Me.MarkerStyleTansducer11.Location = New System.Drawing.Point(161, 230)
        Me.MarkerStyleTansducer11.Name = "MarkerStyleTansducer11"
        Me.MarkerStyleTansducer11.Size = New System.Drawing.Size(77, 21)
        Me.MarkerStyleTansducer11.TabIndex = 79
        '
        'LineStyleTansducer10
        '
        Me.LineStyleTansducer10.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LineStyleTansducer10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineStyleTansducer10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineStyleTansducer10.FormattingEnabled = True
        Me.LineStyleTansducer10.Items.AddRange(New Object() {"_______", "_ _ _ _ _ ", "...........", "_._._._._", "_.._.._.._"})
        Me.LineStyleTansducer10.Location = New System.Drawing.Point(80, 207)
        Me.LineStyleTansducer10.Name = "LineStyleTansducer10"
        Me.LineStyleTansducer10.Size = New System.Drawing.Size(77, 21)
        Me.LineStyleTansducer10.TabIndex = 78
        '
        'MarkerStyleTansducer10
        '
        Me.MarkerStyleTansducer10.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MarkerStyleTansducer10.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MarkerStyleTansducer10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerStyleTansducer10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkerStyleTansducer10.FormattingEnabled = True
        Me.MarkerStyleTansducer10.Location = New System.Drawing.Point(161, 207)
        Me.MarkerStyleTansducer10.Name = "MarkerStyleTansducer10"
        Me.MarkerStyleTansducer10.Size = New System.Drawing.Size(77, 21)
        Me.MarkerStyleTansducer10.TabIndex = 77
        '
        'LabelTransducer9
        '
        Me.LabelTransducer9.AutoSize = True
        Me.LabelTransducer9.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducer9.ForeColor = System.Drawing.Color.Black
        Me.LabelTransducer9.Location = New System.Drawing.Point(2, 188)
        Me.LabelTransducer9.Name = "LabelTransducer9"
        Me.LabelTransducer9.Size = New System.Drawing.Size(66, 13)
        Me.LabelTransducer9.TabIndex = 76
        Me.LabelTransducer9.Text = "Transducer9"
        '
        'LineStyleTansducer9
        '
        Me.LineStyleTansducer9.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LineStyleTansducer9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineStyleTansducer9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineStyleTansducer9.FormattingEnabled = True
        Me.LineStyleTansducer9.Items.AddRange(New Object() {"_______", "_ _ _ _ _ ", "...........", "_._._._._", "_.._.._.._"})
        Me.LineStyleTansducer9.Location = New System.Drawing.Point(80, 184)
        Me.LineStyleTansducer9.Name = "LineStyleTansducer9"
        Me.LineStyleTansducer9.Size = New System.Drawing.Size(77, 21)
        Me.LineStyleTansducer9.TabIndex = 75
        '
        'MarkerStyleTansducer9
        '
        Me.MarkerStyleTansducer9.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MarkerStyleTansducer9.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MarkerStyleTansducer9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerStyleTansducer9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkerStyleTansducer9.FormattingEnabled = True
        Me.MarkerStyleTansducer9.Location = New System.Drawing.Point(161, 184)
        Me.MarkerStyleTansducer9.Name = "MarkerStyleTansducer9"
        Me.MarkerStyleTansducer9.Size = New System.Drawing.Size(77, 21)
        Me.MarkerStyleTansducer9.TabIndex = 74
        '
        'ColorTansducer12
        '
        Me.ColorTansducer12.Extended = False
        Me.ColorTansducer12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorTansducer12.Location = New System.Drawing.Point(239, 253)
        Me.ColorTansducer12.Name = "ColorTansducer12"
        Me.ColorTansducer12.SelectedColor = System.Drawing.Color.Black
        Me.ColorTansducer12.Size = New System.Drawing.Size(29, 20)
        Me.ColorTansducer12.TabIndex = 69
        '
        'ColorTansducer16
        '
        Me.ColorTansducer16.Extended = False
        Me.ColorTansducer16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorTansducer16.Location = New System.Drawing.Point(239, 347)
        Me.ColorTansducer16.Name = "ColorTansducer16"
        Me.ColorTansducer16.SelectedColor = System.Drawing.Color.Black
        Me.ColorTansducer16.Size = New System.Drawing.Size(29, 20)
        Me.ColorTansducer16.TabIndex = 73
        '
        'ColorTansducer9
        '
        Me.ColorTansducer9.Extended = False
        Me.ColorTansducer9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorTansducer9.Location = New System.Drawing.Point(239, 184)
        Me.ColorTansducer9.Name = "ColorTansducer9"
        Me.ColorTansducer9.SelectedColor = System.Drawing.Color.Black
        Me.ColorTansducer9.Size = New System.Drawing.Size(29, 20)
        Me.ColorTansducer9.TabIndex = 66
        '
        'ColorTansducer15
        '
        Me.ColorTansducer15.Extended = False
        Me.ColorTansducer15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorTansducer15.Location = New System.Drawing.Point(239, 322)
        Me.ColorTansducer15.Name = "ColorTansducer15"
        Me.ColorTansducer15.SelectedColor = System.Drawing.Color.Black
        Me.ColorTansducer15.Size = New System.Drawing.Size(29, 20)
        Me.ColorTansducer15.TabIndex = 72
        '
        'ColorTansducer10
        '
        Me.ColorTansducer10.Extended = False
        Me.ColorTansducer10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorTansducer10.Location = New System.Drawing.Point(239, 208)
        Me.ColorTansducer10.Name = "ColorTansducer10"
        Me.ColorTansducer10.SelectedColor = System.Drawing.Color.Black
        Me.ColorTansducer10.Size = New System.Drawing.Size(29, 20)
        Me.ColorTansducer10.TabIndex = 67
        '
        'ColorTansducer14
        '
        Me.ColorTansducer14.Extended = False
        Me.ColorTansducer14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorTansducer14.Location = New System.Drawing.Point(239, 300)
        Me.ColorTansducer14.Name = "ColorTansducer14"
        Me.ColorTansducer14.SelectedColor = System.Drawing.Color.Black
        Me.ColorTansducer14.Size = New System.Drawing.Size(29, 20)
        Me.ColorTansducer14.TabIndex = 71
        '
        'ColorTansducer11
        '
        Me.ColorTansducer11.Extended = False
        Me.ColorTansducer11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorTansducer11.Location = New System.Drawing.Point(239, 232)
        Me.ColorTansducer11.Name = "ColorTansducer11"
        Me.ColorTansducer11.SelectedColor = System.Drawing.Color.Black
        Me.ColorTansducer11.Size = New System.Drawing.Size(29, 20)
        Me.ColorTansducer11.TabIndex = 68
        '
        'ColorTansducer13
        '
        Me.ColorTansducer13.Extended = False
        Me.ColorTansducer13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorTansducer13.Location = New System.Drawing.Point(239, 276)
        Me.ColorTansducer13.Name = "ColorTansducer13"
        Me.ColorTansducer13.SelectedColor = System.Drawing.Color.Black
        Me.ColorTansducer13.Size = New System.Drawing.Size(29, 20)
        Me.ColorTansducer13.TabIndex = 70
        '
        'MarkerStyleTansducer8
        '
        Me.MarkerStyleTansducer8.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MarkerStyleTansducer8.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MarkerStyleTansducer8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerStyleTansducer8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkerStyleTansducer8.FormattingEnabled = True
        Me.MarkerStyleTansducer8.Location = New System.Drawing.Point(161, 161)
        Me.MarkerStyleTansducer8.Name = "MarkerStyleTansducer8"
        Me.MarkerStyleTansducer8.Size = New System.Drawing.Size(77, 21)
        Me.MarkerStyleTansducer8.TabIndex = 65
        '
        'LabelTransducer8
        '
        Me.LabelTransducer8.AutoSize = True
        Me.LabelTransducer8.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducer8.ForeColor = System.Drawing.Color.Black
        Me.LabelTransducer8.Location = New System.Drawing.Point(2, 165)
        Me.LabelTransducer8.Name = "LabelTransducer8"
        Me.LabelTransducer8.Size = New System.Drawing.Size(66, 13)
        Me.LabelTransducer8.TabIndex = 64
        Me.LabelTransducer8.Text = "Transducer8"
        '
        'LabelTransducer7
        '
        Me.LabelTransducer7.AutoSize = True
        Me.LabelTransducer7.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducer7.ForeColor = System.Drawing.Color.Black
        Me.LabelTransducer7.Location = New System.Drawing.Point(2, 142)
        Me.LabelTransducer7.Name = "LabelTransducer7"
        Me.LabelTransducer7.Size = New System.Drawing.Size(66, 13)
        Me.LabelTransducer7.TabIndex = 63
        Me.LabelTransducer7.Text = "Transducer7"
        '
        'LineStyleTansducer8
        '
        Me.LineStyleTansducer8.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LineStyleTansducer8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineStyleTansducer8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineStyleTansducer8.FormattingEnabled = True
        Me.LineStyleTansducer8.Items.AddRange(New Object() {"_______", "_ _ _ _ _ ", "...........", "_._._._._", "_.._.._.._"})
        Me.LineStyleTansducer8.Location = New System.Drawing.Point(80, 161)
        Me.LineStyleTansducer8.Name = "LineStyleTansducer8"
        Me.LineStyleTansducer8.Size = New System.Drawing.Size(77, 21)
        Me.LineStyleTansducer8.TabIndex = 62
        '
        'LineStyleTansducer7
        '
        Me.LineStyleTansducer7.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LineStyleTansducer7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineStyleTansducer7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineStyleTansducer7.FormattingEnabled = True
        Me.LineStyleTansducer7.Items.AddRange(New Object() {"_______", "_ _ _ _ _ ", "...........", "_._._._._", "_.._.._.._"})
        Me.LineStyleTansducer7.Location = New System.Drawing.Point(80, 138)
        Me.LineStyleTansducer7.Name = "LineStyleTansducer7"
        Me.LineStyleTansducer7.Size = New System.Drawing.Size(77, 21)
        Me.LineStyleTansducer7.TabIndex = 61
        '
        'MarkerStyleTansducer7
        '
        Me.MarkerStyleTansducer7.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MarkerStyleTansducer7.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MarkerStyleTansducer7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerStyleTansducer7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkerStyleTansducer7.FormattingEnabled = True
        Me.MarkerStyleTansducer7.Location = New System.Drawing.Point(161, 138)
        Me.MarkerStyleTansducer7.Name = "MarkerStyleTansducer7"
        Me.MarkerStyleTansducer7.Size = New System.Drawing.Size(77, 21)
        Me.MarkerStyleTansducer7.TabIndex = 60
        '
        'LabelTransducer6
        '
        Me.LabelTransducer6.AutoSize = True
        Me.LabelTransducer6.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducer6.ForeColor = System.Drawing.Color.Black
        Me.LabelTransducer6.Location = New System.Drawing.Point(2, 119)
        Me.LabelTransducer6.Name = "LabelTransducer6"
        Me.LabelTransducer6.Size = New System.Drawing.Size(66, 13)
        Me.LabelTransducer6.TabIndex = 59
        Me.LabelTransducer6.Text = "Transducer6"
        '
        'LabelTransducer5
        '
        Me.LabelTransducer5.AutoSize = True
        Me.LabelTransducer5.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducer5.ForeColor = System.Drawing.Color.Black
        Me.LabelTransducer5.Location = New System.Drawing.Point(2, 96)
        Me.LabelTransducer5.Name = "LabelTransducer5"
        Me.LabelTransducer5.Size = New System.Drawing.Size(66, 13)
        Me.LabelTransducer5.TabIndex = 58
        Me.LabelTransducer5.Text = "Transducer5"
        '
        'LabelTransducer4
        '
        Me.LabelTransducer4.AutoSize = True
        Me.LabelTransducer4.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducer4.ForeColor = System.Drawing.Color.Black
        Me.LabelTransducer4.Location = New System.Drawing.Point(2, 73)
        Me.LabelTransducer4.Name = "LabelTransducer4"
        Me.LabelTransducer4.Size = New System.Drawing.Size(66, 13)
        Me.LabelTransducer4.TabIndex = 57
        Me.LabelTransducer4.Text = "Transducer4"
        '
        'LabelTransducer3
        '
        Me.LabelTransducer3.AutoSize = True
        Me.LabelTransducer3.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducer3.ForeColor = System.Drawing.Color.Black
        Me.LabelTransducer3.Location = New System.Drawing.Point(2, 50)
        Me.LabelTransducer3.Name = "LabelTransducer3"
        Me.LabelTransducer3.Size = New System.Drawing.Size(66, 13)
        Me.LabelTransducer3.TabIndex = 56
        Me.LabelTransducer3.Text = "Transducer3"
        '
        'LabelTransducer2
        '
        Me.LabelTransducer2.AutoSize = True
        Me.LabelTransducer2.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducer2.ForeColor = System.Drawing.Color.Black
        Me.LabelTransducer2.Location = New System.Drawing.Point(2, 26)
        Me.LabelTransducer2.Name = "LabelTransducer2"
        Me.LabelTransducer2.Size = New System.Drawing.Size(66, 13)
        Me.LabelTransducer2.TabIndex = 55
        Me.LabelTransducer2.Text = "Transducer2"
        '
        'LineStyleTansducer6
        '
        Me.LineStyleTansducer6.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LineStyleTansducer6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineStyleTansducer6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineStyleTansducer6.FormattingEnabled = True
        Me.LineStyleTansducer6.Items.AddRange(New Object() {"_______", "_ _ _ _ _ ", "...........", "_._._._._", "_.._.._.._"})
        Me.LineStyleTansducer6.Location = New System.Drawing.Point(80, 115)
        Me.LineStyleTansducer6.Name = "LineStyleTansducer6"
        Me.LineStyleTansducer6.Size = New System.Drawing.Size(77, 21)
        Me.LineStyleTansducer6.TabIndex = 54
        '
        'MarkerStyleTansducer6
        '
        Me.MarkerStyleTansducer6.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MarkerStyleTansducer6.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MarkerStyleTansducer6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerStyleTansducer6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkerStyleTansducer6.FormattingEnabled = True
        Me.MarkerStyleTansducer6.Location = New System.Drawing.Point(161, 115)
        Me.MarkerStyleTansducer6.Name = "MarkerStyleTansducer6"
        Me.MarkerStyleTansducer6.Size = New System.Drawing.Size(77, 21)
        Me.MarkerStyleTansducer6.TabIndex = 53
        '
        'LineStyleTansducer5
        '
        Me.LineStyleTansducer5.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LineStyleTansducer5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineStyleTansducer5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineStyleTansducer5.FormattingEnabled = True
        Me.LineStyleTansducer5.Items.AddRange(New Object() {"_______", "_ _ _ _ _ ", "...........", "_._._._._", "_.._.._.._"})
        Me.LineStyleTansducer5.Location = New System.Drawing.Point(80, 92)
        Me.LineStyleTansducer5.Name = "LineStyleTansducer5"
        Me.LineStyleTansducer5.Size = New System.Drawing.Size(77, 21)
        Me.LineStyleTansducer5.TabIndex = 52
        '
        'MarkerStyleTansducer5
        '
        Me.MarkerStyleTansducer5.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MarkerStyleTansducer5.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MarkerStyleTansducer5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerStyleTansducer5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkerStyleTansducer5.FormattingEnabled = True
        Me.MarkerStyleTansducer5.Location = New System.Drawing.Point(161, 92)
        Me.MarkerStyleTansducer5.Name = "MarkerStyleTansducer5"
        Me.MarkerStyleTansducer5.Size = New System.Drawing.Size(77, 21)
        Me.MarkerStyleTansducer5.TabIndex = 51
        '
        'LineStyleTansducer4
        '
        Me.LineStyleTansducer4.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LineStyleTansducer4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineStyleTansducer4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineStyleTansducer4.FormattingEnabled = True
        Me.LineStyleTansducer4.Items.AddRange(New Object() {"_______", "_ _ _ _ _ ", "...........", "_._._._._", "_.._.._.._"})
        Me.LineStyleTansducer4.Location = New System.Drawing.Point(80, 69)
        Me.LineStyleTansducer4.Name = "LineStyleTansducer4"
        Me.LineStyleTansducer4.Size = New System.Drawing.Size(77, 21)
        Me.LineStyleTansducer4.TabIndex = 50
        '
        'MarkerStyleTansducer4
        '
        Me.MarkerStyleTansducer4.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MarkerStyleTansducer4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MarkerStyleTansducer4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerStyleTansducer4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkerStyleTansducer4.FormattingEnabled = True
        Me.MarkerStyleTansducer4.Location = New System.Drawing.Point(161, 69)
        Me.MarkerStyleTansducer4.Name = "MarkerStyleTansducer4"
        Me.MarkerStyleTansducer4.Size = New System.Drawing.Size(77, 21)
        Me.MarkerStyleTansducer4.TabIndex = 49
        '
        'LineStyleTansducer3
        '
        Me.LineStyleTansducer3.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LineStyleTansducer3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineStyleTansducer3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineStyleTansducer3.FormattingEnabled = True
        Me.LineStyleTansducer3.Items.AddRange(New Object() {"_______", "_ _ _ _ _ ", "...........", "_._._._._", "_.._.._.._"})
        Me.LineStyleTansducer3.Location = New System.Drawing.Point(80, 46)
        Me.LineStyleTansducer3.Name = "LineStyleTansducer3"
        Me.LineStyleTansducer3.Size = New System.Drawing.Size(77, 21)
        Me.LineStyleTansducer3.TabIndex = 48
        '
        'MarkerStyleTansducer3
        '
        Me.MarkerStyleTansducer3.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MarkerStyleTansducer3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MarkerStyleTansducer3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerStyleTansducer3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkerStyleTansducer3.FormattingEnabled = True
        Me.MarkerStyleTansducer3.Location = New System.Drawing.Point(161, 46)
        Me.MarkerStyleTansducer3.Name = "MarkerStyleTansducer3"
        Me.MarkerStyleTansducer3.Size = New System.Drawing.Size(77, 21)
        Me.MarkerStyleTansducer3.TabIndex = 47
        '
        'LineStyleTansducer2
        '
        Me.LineStyleTansducer2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LineStyleTansducer2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineStyleTansducer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineStyleTansducer2.FormattingEnabled = True
        Me.LineStyleTansducer2.Items.AddRange(New Object() {"_______", "_ _ _ _ _ ", "...........", "_._._._._", "_.._.._.._"})
        Me.LineStyleTansducer2.Location = New System.Drawing.Point(80, 22)
        Me.LineStyleTansducer2.Name = "LineStyleTansducer2"
        Me.LineStyleTansducer2.Size = New System.Drawing.Size(77, 21)
        Me.LineStyleTansducer2.TabIndex = 46
        '
        'MarkerStyleTansducer2
        '
        Me.MarkerStyleTansducer2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MarkerStyleTansducer2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MarkerStyleTansducer2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerStyleTansducer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkerStyleTansducer2.FormattingEnabled = True
        Me.MarkerStyleTansducer2.Location = New System.Drawing.Point(161, 22)
        Me.MarkerStyleTansducer2.Name = "MarkerStyleTansducer2"
        Me.MarkerStyleTansducer2.Size = New System.Drawing.Size(77, 21)
        Me.MarkerStyleTansducer2.TabIndex = 45
        '
        'LabelTransducer1
        '
        Me.LabelTransducer1.AutoSize = True
        Me.LabelTransducer1.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransducer1.ForeColor = System.Drawing.Color.Black
        Me.LabelTransducer1.Location = New System.Drawing.Point(2, 4)
        Me.LabelTransducer1.Name = "LabelTransducer1"
        Me.LabelTransducer1.Size = New System.Drawing.Size(66, 13)
        Me.LabelTransducer1.TabIndex = 44
        Me.LabelTransducer1.Text = "Transducer1"
        '
        'LineStyleTansducer1
        '
        Me.LineStyleTansducer1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LineStyleTansducer1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineStyleTansducer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineStyleTansducer1.FormattingEnabled = True
        Me.LineStyleTansducer1.Items.AddRange(New Object() {"_______", "_ _ _ _ _ ", "............", "_._._._._", "_.._.._.._"})
        Me.LineStyleTansducer1.Location = New System.Drawing.Point(80, 0)
        Me.LineStyleTansducer1.Name = "LineStyleTansducer1"
        Me.LineStyleTansducer1.Size = New System.Drawing.Size(77, 21)
        Me.LineStyleTansducer1.TabIndex = 23
        '
        'MarkerStyleTansducer1
        '
        Me.MarkerStyleTansducer1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MarkerStyleTansducer1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MarkerStyleTansducer1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerStyleTansducer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarkerStyleTansducer1.FormattingEnabled = True
        Me.MarkerStyleTansducer1.Location = New System.Drawing.Point(161, 0)
        Me.MarkerStyleTansducer1.Name = "MarkerStyleTansducer1"
        Me.MarkerStyleTansducer1.Size = New System.Drawing.Size(77, 21)
        Me.MarkerStyleTansducer1.TabIndex = 22
        '
        'ColorTansducer4
        '
        Me.ColorTansducer4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorTansducer4.Extended = False
        Me.ColorTansducer4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorTansducer4.Location = New System.Drawing.Point(239, 69)
        Me.ColorTansducer4.Name = "ColorTansducer4"
        Me.ColorTansducer4.SelectedColor = System.Drawing.Color.Black
        Me.ColorTansducer4.Size = New System.Drawing.Size(29, 20)
        Me.ColorTansducer4.TabIndex = 8
        '
        'ColorTansducer8
        '
        Me.ColorTansducer8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorTansducer8.Extended = False
        Me.ColorTansducer8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorTansducer8.Location = New System.Drawing.Point(239, 161)
        Me.ColorTansducer8.Name = "ColorTansducer8"
        Me.ColorTansducer8.SelectedColor = System.Drawing.Color.Black
        Me.ColorTansducer8.Size = New System.Drawing.Size(29, 20)
        Me.ColorTansducer8.TabIndex = 12
        '
        'ColorTansducer1
        '
        Me.ColorTansducer1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorTansducer1.Extended = False
        Me.ColorTansducer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorTansducer1.Location = New System.Drawing.Point(239, 0)
        Me.ColorTansducer1.Name = "ColorTansducer1"
        Me.ColorTansducer1.SelectedColor = System.Drawing.Color.Black
        Me.ColorTansducer1.Size = New System.Drawing.Size(30, 20)
        Me.ColorTansducer1.TabIndex = 5
        '
        'ColorTansducer7
        '
        Me.ColorTansducer7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorTansducer7.Extended = False
        Me.ColorTansducer7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorTansducer7.Location = New System.Drawing.Point(239, 138)
        Me.ColorTansducer7.Name = "ColorTansducer7"
        Me.ColorTansducer7.SelectedColor = System.Drawing.Color.Black
        Me.ColorTansducer7.Size = New System.Drawing.Size(29, 20)
        Me.ColorTansducer7.TabIndex = 11
        '
        'ColorTansducer2
        '
        Me.ColorTansducer2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorTansducer2.Extended = False
        Me.ColorTansducer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorTansducer2.Location = New System.Drawing.Point(239, 22)
        Me.ColorTansducer2.Name = "ColorTansducer2"
        Me.ColorTansducer2.SelectedColor = System.Drawing.Color.Black
        Me.ColorTansducer2.Size = New System.Drawing.Size(30, 20)
        Me.ColorTansducer2.TabIndex = 6
        '
        'ColorTansducer6
        '
        Me.ColorTansducer6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorTansducer6.Extended = False
        Me.ColorTansducer6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorTansducer6.Location = New System.Drawing.Point(239, 115)
        Me.ColorTansducer6.Name = "ColorTansducer6"
        Me.ColorTansducer6.SelectedColor = System.Drawing.Color.Black
        Me.ColorTansducer6.Size = New System.Drawing.Size(29, 20)
        Me.ColorTansducer6.TabIndex = 10
        '
        'ColorTansducer3
        '
        Me.ColorTansducer3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorTansducer3.Extended = False
        Me.ColorTansducer3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorTansducer3.Location = New System.Drawing.Point(239, 46)
        Me.ColorTansducer3.Name = "ColorTansducer3"
        Me.ColorTansducer3.SelectedColor = System.Drawing.Color.Black
        Me.ColorTansducer3.Size = New System.Drawing.Size(29, 20)
        Me.ColorTansducer3.TabIndex = 7
        '
        'ColorTansducer5
        '
        Me.ColorTansducer5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorTansducer5.Extended = False
        Me.ColorTansducer5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorTansducer5.Location = New System.Drawing.Point(239, 92)
        Me.ColorTansducer5.Name = "ColorTansducer5"
        Me.ColorTansducer5.SelectedColor = System.Drawing.Color.Black
        Me.ColorTansducer5.Size = New System.Drawing.Size(29, 20)
        Me.ColorTansducer5.TabIndex = 9
        '
        'ConductivityTab
        '
        Me.ConductivityTab.BackColor = System.Drawing.Color.SteelBlue
        Me.ConductivityTab.Controls.Add(Me.IxriniaGroupBoxBackGroundColor)
        Me.ConductivityTab.Controls.Add(Me.IxriniaGroupBoxYAxis)
        Me.ConductivityTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConductivityTab.ImageIndex = -1
        Me.ConductivityTab.Location = New System.Drawing.Point(4, 30)
        Me.ConductivityTab.Name = "ConductivityTab"
        Me.ConductivityTab.Size = New System.Drawing.Size(363, 110)
        Me.ConductivityTab.TabIndex = 2
        Me.ConductivityTab.Text = ""
        '
        'IxriniaGroupBoxBackGroundColor
        '
        Me.IxriniaGroupBoxBackGroundColor.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxBackGroundColor.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxBackGroundColor.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.Vertical_Center
        Me.IxriniaGroupBoxBackGroundColor.BorderColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxBackGroundColor.BorderThickness = 1.0!
        Me.IxriniaGroupBoxBackGroundColor.Controls.Add(Me.CheckBoxConductivityApplyToAllGraph)
        Me.IxriniaGroupBoxBackGroundColor.Controls.Add(Me.LabelCondictivityBGEndColor)
        Me.IxriniaGroupBoxBackGroundColor.Controls.Add(Me.ConductivityBGGradientEndColor)
        Me.IxriniaGroupBoxBackGroundColor.Controls.Add(Me.LabelCondictivityBGStartColor)
        Me.IxriniaGroupBoxBackGroundColor.Controls.Add(Me.ConductivityBGGradientStartColor)
        Me.IxriniaGroupBoxBackGroundColor.Controls.Add(Me.ConductivityBGSolidColor)
        Me.IxriniaGroupBoxBackGroundColor.Controls.Add(Me.RadioButtonConductivityBGGradient)
        Me.IxriniaGroupBoxBackGroundColor.Controls.Add(Me.RadioButtonConductivityBGSolid)
        Me.IxriniaGroupBoxBackGroundColor.Controls.Add(Me.ConductivityBGGradientDirection)
        Me.IxriniaGroupBoxBackGroundColor.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxBackGroundColor.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxBackGroundColor.ForeColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxBackGroundColor.GroupImage = Nothing
        Me.IxriniaGroupBoxBackGroundColor.GroupTitle = "Background Color"
        Me.IxriniaGroupBoxBackGroundColor.Location = New System.Drawing.Point(169, 0)
        Me.IxriniaGroupBoxBackGroundColor.Name = "IxriniaGroupBoxBackGroundColor"
        Me.IxriniaGroupBoxBackGroundColor.OpacityControl = 100
        Me.IxriniaGroupBoxBackGroundColor.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxBackGroundColor.PaintGroupBox = False
        Me.IxriniaGroupBoxBackGroundColor.RoundCorners = 10
        Me.IxriniaGroupBoxBackGroundColor.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxBackGroundColor.ShadowControl = False
        Me.IxriniaGroupBoxBackGroundColor.ShadowThickness = 3
        Me.IxriniaGroupBoxBackGroundColor.Size = New System.Drawing.Size(193, 110)
        Me.IxriniaGroupBoxBackGroundColor.TabIndex = 14
        '
        'CheckBoxConductivityApplyToAllGraph
        '
        Me.CheckBoxConductivityApplyToAllGraph.AutoSize = True
        Me.CheckBoxConductivityApplyToAllGraph.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxConductivityApplyToAllGraph.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxConductivityApplyToAllGraph.Location = New System.Drawing.Point(10, 91)
        Me.CheckBoxConductivityApplyToAllGraph.Name = "CheckBoxConductivityApplyToAllGraph"
        Me.CheckBoxConductivityApplyToAllGraph.Size = New System.Drawing.Size(110, 17)
        Me.CheckBoxConductivityApplyToAllGraph.TabIndex = 53
        Me.CheckBoxConductivityApplyToAllGraph.Text = "Apply To All Graph"
        Me.CheckBoxConductivityApplyToAllGraph.UseVisualStyleBackColor = True
        '
        'LabelCondictivityBGEndColor
        '
        Me.LabelCondictivityBGEndColor.AutoSize = True
        Me.LabelCondictivityBGEndColor.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCondictivityBGEndColor.ForeColor = System.Drawing.Color.Black
        Me.LabelCondictivityBGEndColor.Location = New System.Drawing.Point(106, 73)
        Me.LabelCondictivityBGEndColor.Name = "LabelCondictivityBGEndColor"
        Me.LabelCondictivityBGEndColor.Size = New System.Drawing.Size(51, 13)
        Me.LabelCondictivityBGEndColor.TabIndex = 35
        Me.LabelCondictivityBGEndColor.Text = "End Color"
        '
        'ConductivityBGGradientEndColor
        '
        Me.ConductivityBGGradientEndColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConductivityBGGradientEndColor.Extended = False
        Me.ConductivityBGGradientEndColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConductivityBGGradientEndColor.Location = New System.Drawing.Point(158, 70)
        Me.ConductivityBGGradientEndColor.Name = "ConductivityBGGradientEndColor"
        Me.ConductivityBGGradientEndColor.SelectedColor = System.Drawing.Color.Black
        Me.ConductivityBGGradientEndColor.Size = New System.Drawing.Size(29, 20)
        Me.ConductivityBGGradientEndColor.TabIndex = 13
        '
        'LabelCondictivityBGStartColor
        '
        Me.LabelCondictivityBGStartColor.AutoSize = True
        Me.LabelCondictivityBGStartColor.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCondictivityBGStartColor.ForeColor = System.Drawing.Color.Black
        Me.LabelCondictivityBGStartColor.Location = New System.Drawing.Point(10, 73)
        Me.LabelCondictivityBGStartColor.Name = "LabelCondictivityBGStartColor"
        Me.LabelCondictivityBGStartColor.Size = New System.Drawing.Size(57, 13)
        Me.LabelCondictivityBGStartColor.TabIndex = 34
        Me.LabelCondictivityBGStartColor.Text = "Start Color"
        '
        'ConductivityBGGradientStartColor
        '
        Me.ConductivityBGGradientStartColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConductivityBGGradientStartColor.Extended = False
        Me.ConductivityBGGradientStartColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConductivityBGGradientStartColor.Location = New System.Drawing.Point(72, 70)
        Me.ConductivityBGGradientStartColor.Name = "ConductivityBGGradientStartColor"
        Me.ConductivityBGGradientStartColor.SelectedColor = System.Drawing.Color.Black
        Me.ConductivityBGGradientStartColor.Size = New System.Drawing.Size(29, 20)
        Me.ConductivityBGGradientStartColor.TabIndex = 12
        '
        'ConductivityBGSolidColor
        '
        Me.ConductivityBGSolidColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConductivityBGSolidColor.Extended = False
        Me.ConductivityBGSolidColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConductivityBGSolidColor.Location = New System.Drawing.Point(86, 24)
        Me.ConductivityBGSolidColor.Name = "ConductivityBGSolidColor"
        Me.ConductivityBGSolidColor.SelectedColor = System.Drawing.Color.Black
        Me.ConductivityBGSolidColor.Size = New System.Drawing.Size(66, 22)
        Me.ConductivityBGSolidColor.TabIndex = 4
        '
        'RadioButtonConductivityBGGradient
        '
        Me.RadioButtonConductivityBGGradient.AutoSize = True
        Me.RadioButtonConductivityBGGradient.Checked = True
        Me.RadioButtonConductivityBGGradient.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonConductivityBGGradient.ForeColor = System.Drawing.Color.Black
        Me.RadioButtonConductivityBGGradient.Location = New System.Drawing.Point(10, 49)
        Me.RadioButtonConductivityBGGradient.Name = "RadioButtonConductivityBGGradient"
        Me.RadioButtonConductivityBGGradient.Size = New System.Drawing.Size(67, 17)
        Me.RadioButtonConductivityBGGradient.TabIndex = 11
        Me.RadioButtonConductivityBGGradient.TabStop = True
        Me.RadioButtonConductivityBGGradient.Text = "Gradient"
        Me.RadioButtonConductivityBGGradient.UseVisualStyleBackColor = True
        '
        'RadioButtonConductivityBGSolid
        '
        Me.RadioButtonConductivityBGSolid.AutoSize = True
        Me.RadioButtonConductivityBGSolid.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonConductivityBGSolid.ForeColor = System.Drawing.Color.Black
        Me.RadioButtonConductivityBGSolid.Location = New System.Drawing.Point(11, 28)
        Me.RadioButtonConductivityBGSolid.Name = "RadioButtonConductivityBGSolid"
        Me.RadioButtonConductivityBGSolid.Size = New System.Drawing.Size(48, 17)
        Me.RadioButtonConductivityBGSolid.TabIndex = 10
        Me.RadioButtonConductivityBGSolid.Text = "Solid"
        Me.RadioButtonConductivityBGSolid.UseVisualStyleBackColor = True
        '
        'ConductivityBGGradientDirection
        '
        Me.ConductivityBGGradientDirection.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ConductivityBGGradientDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ConductivityBGGradientDirection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConductivityBGGradientDirection.FormattingEnabled = True
        Me.ConductivityBGGradientDirection.Items.AddRange(New Object() {"Top/Button", "Button/Top", "Left/Right", "Right/Left", "Top Left/Button Right", "Button Right/Top Left", "Button Left/Top Right", "Top Right/Button Left", "Ractangle Out", "Ractangle In", "Circle Out", "Circle In"})
        Me.ConductivityBGGradientDirection.Location = New System.Drawing.Point(86, 47)
        Me.ConductivityBGGradientDirection.Name = "ConductivityBGGradientDirection"
        Me.ConductivityBGGradientDirection.Size = New System.Drawing.Size(101, 21)
        Me.ConductivityBGGradientDirection.TabIndex = 2
        '
        'IxriniaGroupBoxYAxis
        '
        Me.IxriniaGroupBoxYAxis.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxYAxis.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxYAxis.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.Vertical
        Me.IxriniaGroupBoxYAxis.BorderColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxYAxis.BorderThickness = 1.0!
        Me.IxriniaGroupBoxYAxis.Controls.Add(Me.LabelCondictivityYaxisScaleType)
        Me.IxriniaGroupBoxYAxis.Controls.Add(Me.RadioButtonConductivityYAxisLog10)
        Me.IxriniaGroupBoxYAxis.Controls.Add(Me.CheckboxConductivityYAxisGridLine)
        Me.IxriniaGroupBoxYAxis.Controls.Add(Me.RadioButtonConductivityYAxisLinear)
        Me.IxriniaGroupBoxYAxis.Controls.Add(Me.ConductivityYAxisTitle)
        Me.IxriniaGroupBoxYAxis.Controls.Add(Me.LabelCondictivityYAxisTitle)
        Me.IxriniaGroupBoxYAxis.Controls.Add(Me.ConductivityYAxisMinScale)
        Me.IxriniaGroupBoxYAxis.Controls.Add(Me.ConductivityYAxisSpan)
        Me.IxriniaGroupBoxYAxis.Controls.Add(Me.LabelCondictivityYaxisMinScale)
        Me.IxriniaGroupBoxYAxis.Controls.Add(Me.LabelConductivityYAxisSpan)
        Me.IxriniaGroupBoxYAxis.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxYAxis.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxYAxis.ForeColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxYAxis.GroupImage = Nothing
        Me.IxriniaGroupBoxYAxis.GroupTitle = "Y-Axis"
        Me.IxriniaGroupBoxYAxis.Location = New System.Drawing.Point(0, 0)
        Me.IxriniaGroupBoxYAxis.Name = "IxriniaGroupBoxYAxis"
        Me.IxriniaGroupBoxYAxis.OpacityControl = 100
        Me.IxriniaGroupBoxYAxis.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxYAxis.PaintGroupBox = False
        Me.IxriniaGroupBoxYAxis.RoundCorners = 10
        Me.IxriniaGroupBoxYAxis.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxYAxis.ShadowControl = False
        Me.IxriniaGroupBoxYAxis.ShadowThickness = 3
        Me.IxriniaGroupBoxYAxis.Size = New System.Drawing.Size(165, 110)
        Me.IxriniaGroupBoxYAxis.TabIndex = 13
        '
        'LabelCondictivityYaxisScaleType
        '
        Me.LabelCondictivityYaxisScaleType.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCondictivityYaxisScaleType.ForeColor = System.Drawing.Color.Black
        Me.LabelCondictivityYaxisScaleType.Location = New System.Drawing.Point(5, 89)
        Me.LabelCondictivityYaxisScaleType.Name = "LabelCondictivityYaxisScaleType"
        Me.LabelCondictivityYaxisScaleType.Size = New System.Drawing.Size(61, 13)
        Me.LabelCondictivityYaxisScaleType.TabIndex = 46
        Me.LabelCondictivityYaxisScaleType.Text = "Scale Type"
        '
        'RadioButtonConductivityYAxisLog10
        '
        Me.RadioButtonConductivityYAxisLog10.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonConductivityYAxisLog10.ForeColor = System.Drawing.Color.Black
        Me.RadioButtonConductivityYAxisLog10.Location = New System.Drawing.Point(66, 88)
        Me.RadioButtonConductivityYAxisLog10.Name = "RadioButtonConductivityYAxisLog10"
        Me.RadioButtonConductivityYAxisLog10.Size = New System.Drawing.Size(43, 17)
        Me.RadioButtonConductivityYAxisLog10.TabIndex = 12
        Me.RadioButtonConductivityYAxisLog10.Text = "Log"
        Me.RadioButtonConductivityYAxisLog10.UseVisualStyleBackColor = True
        '
        'CheckboxConductivityYAxisGridLine
        '
        Me.CheckboxConductivityYAxisGridLine.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckboxConductivityYAxisGridLine.ForeColor = System.Drawing.Color.Black
        Me.CheckboxConductivityYAxisGridLine.Location = New System.Drawing.Point(8, 70)
        Me.CheckboxConductivityYAxisGridLine.Name = "CheckboxConductivityYAxisGridLine"
        Me.CheckboxConductivityYAxisGridLine.Size = New System.Drawing.Size(102, 17)
        Me.CheckboxConductivityYAxisGridLine.TabIndex = 45
        Me.CheckboxConductivityYAxisGridLine.Text = "Grid Line Visible"
        Me.CheckboxConductivityYAxisGridLine.UseVisualStyleBackColor = True
        '
        'RadioButtonConductivityYAxisLinear
        '
        Me.RadioButtonConductivityYAxisLinear.Checked = True
        Me.RadioButtonConductivityYAxisLinear.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonConductivityYAxisLinear.ForeColor = System.Drawing.Color.Black
        Me.RadioButtonConductivityYAxisLinear.Location = New System.Drawing.Point(109, 88)
        Me.RadioButtonConductivityYAxisLinear.Name = "RadioButtonConductivityYAxisLinear"
        Me.RadioButtonConductivityYAxisLinear.Size = New System.Drawing.Size(54, 17)
        Me.RadioButtonConductivityYAxisLinear.TabIndex = 11
        Me.RadioButtonConductivityYAxisLinear.TabStop = True
        Me.RadioButtonConductivityYAxisLinear.Text = "Linear"
        Me.RadioButtonConductivityYAxisLinear.UseVisualStyleBackColor = True
        '
        'ConductivityYAxisTitle
        '
        Me.ConductivityYAxisTitle.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConductivityYAxisTitle.Location = New System.Drawing.Point(63, 23)
        Me.ConductivityYAxisTitle.Name = "ConductivityYAxisTitle"
        Me.ConductivityYAxisTitle.Size = New System.Drawing.Size(92, 21)
        Me.ConductivityYAxisTitle.TabIndex = 44
        '
        'LabelCondictivityYAxisTitle
        '
        Me.LabelCondictivityYAxisTitle.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCondictivityYAxisTitle.ForeColor = System.Drawing.Color.Black
        Me.LabelCondictivityYAxisTitle.Location = New System.Drawing.Point(5, 27)
        Me.LabelCondictivityYAxisTitle.Name = "LabelCondictivityYAxisTitle"
        Me.LabelCondictivityYAxisTitle.Size = New System.Drawing.Size(32, 14)
        Me.LabelCondictivityYAxisTitle.TabIndex = 43
        Me.LabelCondictivityYAxisTitle.Text = "Title"
        '
        'ConductivityYAxisMinScale
        '
        Me.ConductivityYAxisMinScale.Enabled = False
        Me.ConductivityYAxisMinScale.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConductivityYAxisMinScale.Location = New System.Drawing.Point(63, 47)
        Me.ConductivityYAxisMinScale.Name = "ConductivityYAxisMinScale"
        Me.ConductivityYAxisMinScale.Size = New System.Drawing.Size(27, 21)
        Me.ConductivityYAxisMinScale.TabIndex = 9
        '
        'ConductivityYAxisSpan
        '
        Me.ConductivityYAxisSpan.Enabled = False
        Me.ConductivityYAxisSpan.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConductivityYAxisSpan.Location = New System.Drawing.Point(128, 47)
        Me.ConductivityYAxisSpan.Name = "ConductivityYAxisSpan"
        Me.ConductivityYAxisSpan.Size = New System.Drawing.Size(27, 21)
        Me.ConductivityYAxisSpan.TabIndex = 10
        '
        'LabelCondictivityYaxisMinScale
        '
        Me.LabelCondictivityYaxisMinScale.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCondictivityYaxisMinScale.ForeColor = System.Drawing.Color.Black
        Me.LabelCondictivityYaxisMinScale.Location = New System.Drawing.Point(5, 51)
        Me.LabelCondictivityYaxisMinScale.Name = "LabelCondictivityYaxisMinScale"
        Me.LabelCondictivityYaxisMinScale.Size = New System.Drawing.Size(60, 14)
        Me.LabelCondictivityYaxisMinScale.TabIndex = 38
        Me.LabelCondictivityYaxisMinScale.Text = "Min Scale"
        '
        'LabelConductivityYAxisSpan
        '
        Me.LabelConductivityYAxisSpan.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelConductivityYAxisSpan.ForeColor = System.Drawing.Color.Black
        Me.LabelConductivityYAxisSpan.Location = New System.Drawing.Point(95, 50)
        Me.LabelConductivityYAxisSpan.Name = "LabelConductivityYAxisSpan"
        Me.LabelConductivityYAxisSpan.Size = New System.Drawing.Size(34, 14)
        Me.LabelConductivityYAxisSpan.TabIndex = 39
        Me.LabelConductivityYAxisSpan.Text = "Span"
        '
        'TemperatureTab
        '
        Me.TemperatureTab.BackColor = System.Drawing.Color.SteelBlue
        Me.TemperatureTab.Controls.Add(Me.IxriniaGroupBoxTemperatureBackground)
        Me.TemperatureTab.Controls.Add(Me.IxriniaGroupBoxTemperatureYAxis)
        Me.TemperatureTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TemperatureTab.ImageIndex = -1
        Me.TemperatureTab.Location = New System.Drawing.Point(4, 30)
        Me.TemperatureTab.Name = "TemperatureTab"
        Me.TemperatureTab.Size = New System.Drawing.Size(363, 110)
        Me.TemperatureTab.TabIndex = 1
        Me.TemperatureTab.Text = ""
        '
        'IxriniaGroupBoxTemperatureBackground
        '
        Me.IxriniaGroupBoxTemperatureBackground.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxTemperatureBackground.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxTemperatureBackground.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.Vertical_Center
        Me.IxriniaGroupBoxTemperatureBackground.BorderColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxTemperatureBackground.BorderThickness = 1.0!
        Me.IxriniaGroupBoxTemperatureBackground.Controls.Add(Me.CheckBoxTemperatureApplyToAllGraph)
        Me.IxriniaGroupBoxTemperatureBackground.Controls.Add(Me.LabelTemperatureBGEndColor)
        Me.IxriniaGroupBoxTemperatureBackground.Controls.Add(Me.TemperatureBGGradientEndColor)
        Me.IxriniaGroupBoxTemperatureBackground.Controls.Add(Me.LabelTemperatureBGStartColor)
        Me.IxriniaGroupBoxTemperatureBackground.Controls.Add(Me.TemperatureBGGradientStartColor)
        Me.IxriniaGroupBoxTemperatureBackground.Controls.Add(Me.TemperatureBGSolidColor)
        Me.IxriniaGroupBoxTemperatureBackground.Controls.Add(Me.RadioButtonTemperatureBGGradient)
        Me.IxriniaGroupBoxTemperatureBackground.Controls.Add(Me.RadioButtonTemperatureBGSolid)
        Me.IxriniaGroupBoxTemperatureBackground.Controls.Add(Me.TemperatureBGGradientDirection)
        Me.IxriniaGroupBoxTemperatureBackground.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxTemperatureBackground.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxTemperatureBackground.ForeColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxTemperatureBackground.GroupImage = Nothing
        Me.IxriniaGroupBoxTemperatureBackground.GroupTitle = "Background Color"
        Me.IxriniaGroupBoxTemperatureBackground.Location = New System.Drawing.Point(169, 0)
        Me.IxriniaGroupBoxTemperatureBackground.Name = "IxriniaGroupBoxTemperatureBackground"
        Me.IxriniaGroupBoxTemperatureBackground.OpacityControl = 100
        Me.IxriniaGroupBoxTemperatureBackground.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxTemperatureBackground.PaintGroupBox = False
        Me.IxriniaGroupBoxTemperatureBackground.RoundCorners = 10
        Me.IxriniaGroupBoxTemperatureBackground.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxTemperatureBackground.ShadowControl = False
        Me.IxriniaGroupBoxTemperatureBackground.ShadowThickness = 3
        Me.IxriniaGroupBoxTemperatureBackground.Size = New System.Drawing.Size(193, 110)
        Me.IxriniaGroupBoxTemperatureBackground.TabIndex = 12
        '
        'CheckBoxTemperatureApplyToAllGraph
        '
        Me.CheckBoxTemperatureApplyToAllGraph.AutoSize = True
        Me.CheckBoxTemperatureApplyToAllGraph.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTemperatureApplyToAllGraph.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxTemperatureApplyToAllGraph.Location = New System.Drawing.Point(10, 91)
        Me.CheckBoxTemperatureApplyToAllGraph.Name = "CheckBoxTemperatureApplyToAllGraph"
        Me.CheckBoxTemperatureApplyToAllGraph.Size = New System.Drawing.Size(110, 17)
        Me.CheckBoxTemperatureApplyToAllGraph.TabIndex = 36
        Me.CheckBoxTemperatureApplyToAllGraph.Text = "Apply To All Graph"
        Me.CheckBoxTemperatureApplyToAllGraph.UseVisualStyleBackColor = True
        '
        'LabelTemperatureBGEndColor
        '
        Me.LabelTemperatureBGEndColor.AutoSize = True
        Me.LabelTemperatureBGEndColor.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTemperatureBGEndColor.ForeColor = System.Drawing.Color.Black
        Me.LabelTemperatureBGEndColor.Location = New System.Drawing.Point(106, 73)
        Me.LabelTemperatureBGEndColor.Name = "LabelTemperatureBGEndColor"
        Me.LabelTemperatureBGEndColor.Size = New System.Drawing.Size(51, 13)
        Me.LabelTemperatureBGEndColor.TabIndex = 35
        Me.LabelTemperatureBGEndColor.Text = "End Color"
        '
        'TemperatureBGGradientEndColor
        '
        Me.TemperatureBGGradientEndColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TemperatureBGGradientEndColor.Extended = False
        Me.TemperatureBGGradientEndColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemperatureBGGradientEndColor.Location = New System.Drawing.Point(158, 70)
        Me.TemperatureBGGradientEndColor.Name = "TemperatureBGGradientEndColor"
        Me.TemperatureBGGradientEndColor.SelectedColor = System.Drawing.Color.Black
        Me.TemperatureBGGradientEndColor.Size = New System.Drawing.Size(29, 20)
        Me.TemperatureBGGradientEndColor.TabIndex = 13
        '
        'LabelTemperatureBGStartColor
        '
        Me.LabelTemperatureBGStartColor.AutoSize = True
        Me.LabelTemperatureBGStartColor.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTemperatureBGStartColor.ForeColor = System.Drawing.Color.Black
        Me.LabelTemperatureBGStartColor.Location = New System.Drawing.Point(10, 73)
        Me.LabelTemperatureBGStartColor.Name = "LabelTemperatureBGStartColor"
        Me.LabelTemperatureBGStartColor.Size = New System.Drawing.Size(57, 13)
        Me.LabelTemperatureBGStartColor.TabIndex = 34
        Me.LabelTemperatureBGStartColor.Text = "Start Color"
        '
        'TemperatureBGGradientStartColor
        '
        Me.TemperatureBGGradientStartColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TemperatureBGGradientStartColor.Extended = False
        Me.TemperatureBGGradientStartColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemperatureBGGradientStartColor.Location = New System.Drawing.Point(72, 70)
        Me.TemperatureBGGradientStartColor.Name = "TemperatureBGGradientStartColor"
        Me.TemperatureBGGradientStartColor.SelectedColor = System.Drawing.Color.Black
        Me.TemperatureBGGradientStartColor.Size = New System.Drawing.Size(29, 20)
        Me.TemperatureBGGradientStartColor.TabIndex = 12
        '
        'TemperatureBGSolidColor
        '
        Me.TemperatureBGSolidColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TemperatureBGSolidColor.Extended = False
        Me.TemperatureBGSolidColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemperatureBGSolidColor.Location = New System.Drawing.Point(86, 24)
        Me.TemperatureBGSolidColor.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TemperatureBGSolidColor.Name = "TemperatureBGSolidColor"
        Me.TemperatureBGSolidColor.SelectedColor = System.Drawing.Color.Black
        Me.TemperatureBGSolidColor.Size = New System.Drawing.Size(66, 22)
        Me.TemperatureBGSolidColor.TabIndex = 4
        '
        'RadioButtonTemperatureBGGradient
        '
        Me.RadioButtonTemperatureBGGradient.AutoSize = True
        Me.RadioButtonTemperatureBGGradient.Checked = True
        Me.RadioButtonTemperatureBGGradient.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonTemperatureBGGradient.ForeColor = System.Drawing.Color.Black
        Me.RadioButtonTemperatureBGGradient.Location = New System.Drawing.Point(10, 49)
        Me.RadioButtonTemperatureBGGradient.Name = "RadioButtonTemperatureBGGradient"
        Me.RadioButtonTemperatureBGGradient.Size = New System.Drawing.Size(67, 17)
        Me.RadioButtonTemperatureBGGradient.TabIndex = 11
        Me.RadioButtonTemperatureBGGradient.TabStop = True
        Me.RadioButtonTemperatureBGGradient.Text = "Gradient"
        Me.RadioButtonTemperatureBGGradient.UseVisualStyleBackColor = True
        '
        'RadioButtonTemperatureBGSolid
        '
        Me.RadioButtonTemperatureBGSolid.AutoSize = True
        Me.RadioButtonTemperatureBGSolid.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonTemperatureBGSolid.ForeColor = System.Drawing.Color.Black
        Me.RadioButtonTemperatureBGSolid.Location = New System.Drawing.Point(11, 28)
        Me.RadioButtonTemperatureBGSolid.Name = "RadioButtonTemperatureBGSolid"
        Me.RadioButtonTemperatureBGSolid.Size = New System.Drawing.Size(48, 17)
        Me.RadioButtonTemperatureBGSolid.TabIndex = 10
        Me.RadioButtonTemperatureBGSolid.Text = "Solid"
        Me.RadioButtonTemperatureBGSolid.UseVisualStyleBackColor = True
        '
        'TemperatureBGGradientDirection
        '
        Me.TemperatureBGGradientDirection.BackColor = System.Drawing.Color.LightSkyBlue
        Me.TemperatureBGGradientDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TemperatureBGGradientDirection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemperatureBGGradientDirection.FormattingEnabled = True
        Me.TemperatureBGGradientDirection.Items.AddRange(New Object() {"Top/Button", "Button/Top", "Left/Right", "Right/Left", "Top Left/Button Right", "Button Right/Top Left", "Button Left/Top Right", "Top Right/Button Left", "Ractangle Out", "Ractangle In", "Circle Out", "Circle In"})
        Me.TemperatureBGGradientDirection.Location = New System.Drawing.Point(86, 47)
        Me.TemperatureBGGradientDirection.Name = "TemperatureBGGradientDirection"
        Me.TemperatureBGGradientDirection.Size = New System.Drawing.Size(101, 21)
        Me.TemperatureBGGradientDirection.TabIndex = 2
        '
        'IxriniaGroupBoxTemperatureYAxis
        '
        Me.IxriniaGroupBoxTemperatureYAxis.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxTemperatureYAxis.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxTemperatureYAxis.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.Vertical
        Me.IxriniaGroupBoxTemperatureYAxis.BorderColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxTemperatureYAxis.BorderThickness = 1.0!
        Me.IxriniaGroupBoxTemperatureYAxis.Controls.Add(Me.LabelTemperatureYaxisScaleType)
        Me.IxriniaGroupBoxTemperatureYAxis.Controls.Add(Me.RadioButtonTemperatureYAxisLog10)
        Me.IxriniaGroupBoxTemperatureYAxis.Controls.Add(Me.CheckboxTemperatureYAxisGridLine)
        Me.IxriniaGroupBoxTemperatureYAxis.Controls.Add(Me.RadioButtonTemperatureYAxisLinear)
        Me.IxriniaGroupBoxTemperatureYAxis.Controls.Add(Me.TemperatureYAxisTitle)
        Me.IxriniaGroupBoxTemperatureYAxis.Controls.Add(Me.LabelTemperatureYAxisTitle)
        Me.IxriniaGroupBoxTemperatureYAxis.Controls.Add(Me.TemperatureYAxisMinScale)
        Me.IxriniaGroupBoxTemperatureYAxis.Controls.Add(Me.TemperatureYAxisSpan)
        Me.IxriniaGroupBoxTemperatureYAxis.Controls.Add(Me.LabelTemperatureYaxisMinScale)
        Me.IxriniaGroupBoxTemperatureYAxis.Controls.Add(Me.LabelTemperatureYAxisSpan)
        Me.IxriniaGroupBoxTemperatureYAxis.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxTemperatureYAxis.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxTemperatureYAxis.ForeColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxTemperatureYAxis.GroupImage = Nothing
        Me.IxriniaGroupBoxTemperatureYAxis.GroupTitle = "Y-Axis"
        Me.IxriniaGroupBoxTemperatureYAxis.Location = New System.Drawing.Point(0, 0)
        Me.IxriniaGroupBoxTemperatureYAxis.Name = "IxriniaGroupBoxTemperatureYAxis"
        Me.IxriniaGroupBoxTemperatureYAxis.OpacityControl = 100
        Me.IxriniaGroupBoxTemperatureYAxis.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxTemperatureYAxis.PaintGroupBox = False
        Me.IxriniaGroupBoxTemperatureYAxis.RoundCorners = 10
        Me.IxriniaGroupBoxTemperatureYAxis.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxTemperatureYAxis.ShadowControl = False
        Me.IxriniaGroupBoxTemperatureYAxis.ShadowThickness = 3
        Me.IxriniaGroupBoxTemperatureYAxis.Size = New System.Drawing.Size(165, 110)
        Me.IxriniaGroupBoxTemperatureYAxis.TabIndex = 11
        '
        'LabelTemperatureYaxisScaleType
        '
        Me.LabelTemperatureYaxisScaleType.AutoSize = True
        Me.LabelTemperatureYaxisScaleType.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTemperatureYaxisScaleType.ForeColor = System.Drawing.Color.Black
        Me.LabelTemperatureYaxisScaleType.Location = New System.Drawing.Point(5, 89)
        Me.LabelTemperatureYaxisScaleType.Name = "LabelTemperatureYaxisScaleType"
        Me.LabelTemperatureYaxisScaleType.Size = New System.Drawing.Size(56, 13)
        Me.LabelTemperatureYaxisScaleType.TabIndex = 46
        Me.LabelTemperatureYaxisScaleType.Text = "Scale Type"
        '
        'RadioButtonTemperatureYAxisLog10
        '
        Me.RadioButtonTemperatureYAxisLog10.AutoSize = True
        Me.RadioButtonTemperatureYAxisLog10.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonTemperatureYAxisLog10.ForeColor = System.Drawing.Color.Black
        Me.RadioButtonTemperatureYAxisLog10.Location = New System.Drawing.Point(66, 88)
        Me.RadioButtonTemperatureYAxisLog10.Name = "RadioButtonTemperatureYAxisLog10"
        Me.RadioButtonTemperatureYAxisLog10.Size = New System.Drawing.Size(41, 17)
        Me.RadioButtonTemperatureYAxisLog10.TabIndex = 12
        Me.RadioButtonTemperatureYAxisLog10.Text = "Log"
        Me.RadioButtonTemperatureYAxisLog10.UseVisualStyleBackColor = True
        '
        'CheckboxTemperatureYAxisGridLine
        '
        Me.CheckboxTemperatureYAxisGridLine.AutoSize = True
        Me.CheckboxTemperatureYAxisGridLine.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckboxTemperatureYAxisGridLine.ForeColor = System.Drawing.Color.Black
        Me.CheckboxTemperatureYAxisGridLine.Location = New System.Drawing.Point(8, 70)
        Me.CheckboxTemperatureYAxisGridLine.Name = "CheckboxTemperatureYAxisGridLine"
        Me.CheckboxTemperatureYAxisGridLine.Size = New System.Drawing.Size(102, 17)
        Me.CheckboxTemperatureYAxisGridLine.TabIndex = 45
        Me.CheckboxTemperatureYAxisGridLine.Text = "Grid Line Visible"
        Me.CheckboxTemperatureYAxisGridLine.UseVisualStyleBackColor = True
        '
        'RadioButtonTemperatureYAxisLinear
        '
        Me.RadioButtonTemperatureYAxisLinear.AutoSize = True
        Me.RadioButtonTemperatureYAxisLinear.Checked = True
        Me.RadioButtonTemperatureYAxisLinear.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonTemperatureYAxisLinear.ForeColor = System.Drawing.Color.Black
        Me.RadioButtonTemperatureYAxisLinear.Location = New System.Drawing.Point(109, 88)
        Me.RadioButtonTemperatureYAxisLinear.Name = "RadioButtonTemperatureYAxisLinear"
        Me.RadioButtonTemperatureYAxisLinear.Size = New System.Drawing.Size(55, 17)
        Me.RadioButtonTemperatureYAxisLinear.TabIndex = 11
        Me.RadioButtonTemperatureYAxisLinear.TabStop = True
        Me.RadioButtonTemperatureYAxisLinear.Text = "Linear"
        Me.RadioButtonTemperatureYAxisLinear.UseVisualStyleBackColor = True
        '
        'TemperatureYAxisTitle
        '
        Me.TemperatureYAxisTitle.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemperatureYAxisTitle.Location = New System.Drawing.Point(63, 23)
        Me.TemperatureYAxisTitle.Name = "TemperatureYAxisTitle"
        Me.TemperatureYAxisTitle.Size = New System.Drawing.Size(92, 21)
        Me.TemperatureYAxisTitle.TabIndex = 44
        '
        'LabelTemperatureYAxisTitle
        '
        Me.LabelTemperatureYAxisTitle.AutoSize = True
        Me.LabelTemperatureYAxisTitle.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTemperatureYAxisTitle.ForeColor = System.Drawing.Color.Black
        Me.LabelTemperatureYAxisTitle.Location = New System.Drawing.Point(5, 27)
        Me.LabelTemperatureYAxisTitle.Name = "LabelTemperatureYAxisTitle"
        Me.LabelTemperatureYAxisTitle.Size = New System.Drawing.Size(28, 13)
        Me.LabelTemperatureYAxisTitle.TabIndex = 43
        Me.LabelTemperatureYAxisTitle.Text = "Title"
        '
        'TemperatureYAxisMinScale
        '
        Me.TemperatureYAxisMinScale.Enabled = False
        Me.TemperatureYAxisMinScale.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemperatureYAxisMinScale.Location = New System.Drawing.Point(63, 47)
        Me.TemperatureYAxisMinScale.Name = "TemperatureYAxisMinScale"
        Me.TemperatureYAxisMinScale.Size = New System.Drawing.Size(27, 21)
        Me.TemperatureYAxisMinScale.TabIndex = 9
        '
        'TemperatureYAxisSpan
        '
        Me.TemperatureYAxisSpan.Enabled = False
        Me.TemperatureYAxisSpan.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemperatureYAxisSpan.Location = New System.Drawing.Point(128, 47)
        Me.TemperatureYAxisSpan.Name = "TemperatureYAxisSpan"
        Me.TemperatureYAxisSpan.Size = New System.Drawing.Size(27, 21)
        Me.TemperatureYAxisSpan.TabIndex = 10
        '
        'LabelTemperatureYaxisMinScale
        '
        Me.LabelTemperatureYaxisMinScale.AutoSize = True
        Me.LabelTemperatureYaxisMinScale.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTemperatureYaxisMinScale.ForeColor = System.Drawing.Color.Black
        Me.LabelTemperatureYaxisMinScale.Location = New System.Drawing.Point(5, 51)
        Me.LabelTemperatureYaxisMinScale.Name = "LabelTemperatureYaxisMinScale"
        Me.LabelTemperatureYaxisMinScale.Size = New System.Drawing.Size(52, 13)
        Me.LabelTemperatureYaxisMinScale.TabIndex = 38
        Me.LabelTemperatureYaxisMinScale.Text = "Min Scale"
        '
        'LabelTemperatureYAxisSpan
        '
        Me.LabelTemperatureYAxisSpan.AutoSize = True
        Me.LabelTemperatureYAxisSpan.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTemperatureYAxisSpan.ForeColor = System.Drawing.Color.Black
        Me.LabelTemperatureYAxisSpan.Location = New System.Drawing.Point(95, 50)
        Me.LabelTemperatureYAxisSpan.Name = "LabelTemperatureYAxisSpan"
        Me.LabelTemperatureYAxisSpan.Size = New System.Drawing.Size(30, 13)
        Me.LabelTemperatureYAxisSpan.TabIndex = 39
        Me.LabelTemperatureYAxisSpan.Text = "Span"
        '
        'PressureTab
        '
        Me.PressureTab.BackColor = System.Drawing.Color.SteelBlue
        Me.PressureTab.Controls.Add(Me.PressureBGGradientType)
        Me.PressureTab.Controls.Add(Me.IxriniaGroupBoxLevelBackground)
        Me.PressureTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PressureTab.ImageIndex = -1
        Me.PressureTab.Location = New System.Drawing.Point(4, 30)
        Me.PressureTab.Name = "PressureTab"
        Me.PressureTab.Size = New System.Drawing.Size(363, 110)
        Me.PressureTab.TabIndex = 0
        Me.PressureTab.Text = ""
        '
        'PressureBGGradientType
        '
        Me.PressureBGGradientType.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.PressureBGGradientType.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.PressureBGGradientType.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.Vertical
        Me.PressureBGGradientType.BorderColor = System.Drawing.Color.Gray
        Me.PressureBGGradientType.BorderThickness = 1.0!
        Me.PressureBGGradientType.Controls.Add(Me.LabelLevelYAxisScaleType)
        Me.PressureBGGradientType.Controls.Add(Me.RadioButtonlevelYAxisLog10)
        Me.PressureBGGradientType.Controls.Add(Me.CheckboxLevelYAxisGridLine)
        Me.PressureBGGradientType.Controls.Add(Me.RadioButtonLevelYAxisLinear)
        Me.PressureBGGradientType.Controls.Add(Me.PressureYAxisTitle)
        Me.PressureBGGradientType.Controls.Add(Me.LabelLevelYAxisTitle)
        Me.PressureBGGradientType.Controls.Add(Me.PressureYAxisMinScale)
        Me.PressureBGGradientType.Controls.Add(Me.PressureYAxisSpan)
        Me.PressureBGGradientType.Controls.Add(Me.LabelLevelYAxisMinScale)
        Me.PressureBGGradientType.Controls.Add(Me.LabelLevelYAxisSpan)
        Me.PressureBGGradientType.CustomGroupBoxColor = System.Drawing.Color.White
        Me.PressureBGGradientType.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PressureBGGradientType.ForeColor = System.Drawing.Color.Gray
        Me.PressureBGGradientType.GroupImage = Nothing
        Me.PressureBGGradientType.GroupTitle = "Y-Axis"
        Me.PressureBGGradientType.Location = New System.Drawing.Point(0, 0)
        Me.PressureBGGradientType.Name = "PressureBGGradientType"
        Me.PressureBGGradientType.OpacityControl = 100
        Me.PressureBGGradientType.Padding = New System.Windows.Forms.Padding(20)
        Me.PressureBGGradientType.PaintGroupBox = False
        Me.PressureBGGradientType.RoundCorners = 10
        Me.PressureBGGradientType.ShadowColor = System.Drawing.Color.DarkGray
        Me.PressureBGGradientType.ShadowControl = False
        Me.PressureBGGradientType.ShadowThickness = 3
        Me.PressureBGGradientType.Size = New System.Drawing.Size(165, 110)
        Me.PressureBGGradientType.TabIndex = 11
        '
        'LabelLevelYAxisScaleType
        '
        Me.LabelLevelYAxisScaleType.AutoSize = True
        Me.LabelLevelYAxisScaleType.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLevelYAxisScaleType.ForeColor = System.Drawing.Color.Black
        Me.LabelLevelYAxisScaleType.Location = New System.Drawing.Point(5, 89)
        Me.LabelLevelYAxisScaleType.Name = "LabelLevelYAxisScaleType"
        Me.LabelLevelYAxisScaleType.Size = New System.Drawing.Size(56, 13)
        Me.LabelLevelYAxisScaleType.TabIndex = 46
        Me.LabelLevelYAxisScaleType.Text = "Scale Type"
        '
        'RadioButtonlevelYAxisLog10
        '
        Me.RadioButtonlevelYAxisLog10.AutoSize = True
        Me.RadioButtonlevelYAxisLog10.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonlevelYAxisLog10.ForeColor = System.Drawing.Color.Black
        Me.RadioButtonlevelYAxisLog10.Location = New System.Drawing.Point(66, 88)
        Me.RadioButtonlevelYAxisLog10.Name = "RadioButtonlevelYAxisLog10"
        Me.RadioButtonlevelYAxisLog10.Size = New System.Drawing.Size(41, 17)
        Me.RadioButtonlevelYAxisLog10.TabIndex = 12
        Me.RadioButtonlevelYAxisLog10.Text = "Log"
        Me.RadioButtonlevelYAxisLog10.UseVisualStyleBackColor = True
        '
        'CheckboxLevelYAxisGridLine
        '
        Me.CheckboxLevelYAxisGridLine.AutoSize = True
        Me.CheckboxLevelYAxisGridLine.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckboxLevelYAxisGridLine.ForeColor = System.Drawing.Color.Black
        Me.CheckboxLevelYAxisGridLine.Location = New System.Drawing.Point(8, 70)
        Me.CheckboxLevelYAxisGridLine.Name = "CheckboxLevelYAxisGridLine"
        Me.CheckboxLevelYAxisGridLine.Size = New System.Drawing.Size(102, 17)
        Me.CheckboxLevelYAxisGridLine.TabIndex = 45
        Me.CheckboxLevelYAxisGridLine.Text = "Grid Line Visible"
        Me.CheckboxLevelYAxisGridLine.UseVisualStyleBackColor = True
        '
        'RadioButtonLevelYAxisLinear
        '
        Me.RadioButtonLevelYAxisLinear.AutoSize = True
        Me.RadioButtonLevelYAxisLinear.Checked = True
        Me.RadioButtonLevelYAxisLinear.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonLevelYAxisLinear.ForeColor = System.Drawing.Color.Black
        Me.RadioButtonLevelYAxisLinear.Location = New System.Drawing.Point(109, 88)
        Me.RadioButtonLevelYAxisLinear.Name = "RadioButtonLevelYAxisLinear"
        Me.RadioButtonLevelYAxisLinear.Size = New System.Drawing.Size(55, 17)
        Me.RadioButtonLevelYAxisLinear.TabIndex = 11
        Me.RadioButtonLevelYAxisLinear.TabStop = True
        Me.RadioButtonLevelYAxisLinear.Text = "Linear"
        Me.RadioButtonLevelYAxisLinear.UseVisualStyleBackColor = True
        '
        'PressureYAxisTitle
        '
        Me.PressureYAxisTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PressureYAxisTitle.Location = New System.Drawing.Point(63, 23)
        Me.PressureYAxisTitle.Name = "PressureYAxisTitle"
        Me.PressureYAxisTitle.Size = New System.Drawing.Size(92, 20)
        Me.PressureYAxisTitle.TabIndex = 44
        '
        'LabelLevelYAxisTitle
        '
        Me.LabelLevelYAxisTitle.AutoSize = True
        Me.LabelLevelYAxisTitle.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLevelYAxisTitle.ForeColor = System.Drawing.Color.Black
        Me.LabelLevelYAxisTitle.Location = New System.Drawing.Point(5, 27)
        Me.LabelLevelYAxisTitle.Name = "LabelLevelYAxisTitle"
        Me.LabelLevelYAxisTitle.Size = New System.Drawing.Size(28, 13)
        Me.LabelLevelYAxisTitle.TabIndex = 43
        Me.LabelLevelYAxisTitle.Text = "Title"
        '
        'PressureYAxisMinScale
        '
        Me.PressureYAxisMinScale.Enabled = False
        Me.PressureYAxisMinScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PressureYAxisMinScale.Location = New System.Drawing.Point(63, 47)
        Me.PressureYAxisMinScale.Name = "PressureYAxisMinScale"
        Me.PressureYAxisMinScale.Size = New System.Drawing.Size(27, 20)
        Me.PressureYAxisMinScale.TabIndex = 9
        '
        'PressureYAxisSpan
        '
        Me.PressureYAxisSpan.Enabled = False
        Me.PressureYAxisSpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PressureYAxisSpan.Location = New System.Drawing.Point(128, 47)
        Me.PressureYAxisSpan.Name = "PressureYAxisSpan"
        Me.PressureYAxisSpan.Size = New System.Drawing.Size(27, 20)
        Me.PressureYAxisSpan.TabIndex = 10
        '
        'LabelLevelYAxisMinScale
        '
        Me.LabelLevelYAxisMinScale.AutoSize = True
        Me.LabelLevelYAxisMinScale.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLevelYAxisMinScale.ForeColor = System.Drawing.Color.Black
        Me.LabelLevelYAxisMinScale.Location = New System.Drawing.Point(5, 51)
        Me.LabelLevelYAxisMinScale.Name = "LabelLevelYAxisMinScale"
        Me.LabelLevelYAxisMinScale.Size = New System.Drawing.Size(52, 13)
        Me.LabelLevelYAxisMinScale.TabIndex = 38
        Me.LabelLevelYAxisMinScale.Text = "Min Scale"
        '
        'LabelLevelYAxisSpan
        '
        Me.LabelLevelYAxisSpan.AutoSize = True
        Me.LabelLevelYAxisSpan.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLevelYAxisSpan.ForeColor = System.Drawing.Color.Black
        Me.LabelLevelYAxisSpan.Location = New System.Drawing.Point(95, 50)
        Me.LabelLevelYAxisSpan.Name = "LabelLevelYAxisSpan"
        Me.LabelLevelYAxisSpan.Size = New System.Drawing.Size(30, 13)
        Me.LabelLevelYAxisSpan.TabIndex = 39
        Me.LabelLevelYAxisSpan.Text = "Span"
        '
        'IxriniaGroupBoxLevelBackground
        '
        Me.IxriniaGroupBoxLevelBackground.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxLevelBackground.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxLevelBackground.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.Vertical_Center
        Me.IxriniaGroupBoxLevelBackground.BorderColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxLevelBackground.BorderThickness = 1.0!
        Me.IxriniaGroupBoxLevelBackground.Controls.Add(Me.CheckBoxLevelApplyToAllGraph)
        Me.IxriniaGroupBoxLevelBackground.Controls.Add(Me.LabelLevelBGEndColor)
        Me.IxriniaGroupBoxLevelBackground.Controls.Add(Me.PressureBGGradientEndcolor)
        Me.IxriniaGroupBoxLevelBackground.Controls.Add(Me.LabelLevelBGStartColor)
        Me.IxriniaGroupBoxLevelBackground.Controls.Add(Me.PressureBGGradientStartColor)
        Me.IxriniaGroupBoxLevelBackground.Controls.Add(Me.PressureBGSolidColor)
        Me.IxriniaGroupBoxLevelBackground.Controls.Add(Me.RadioButtonLevelBGGradient)
        Me.IxriniaGroupBoxLevelBackground.Controls.Add(Me.RadioButtonLevelBGSolid)
        Me.IxriniaGroupBoxLevelBackground.Controls.Add(Me.PressureBGGradientDirection)
        Me.IxriniaGroupBoxLevelBackground.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxLevelBackground.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxLevelBackground.ForeColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxLevelBackground.GroupImage = Nothing
        Me.IxriniaGroupBoxLevelBackground.GroupTitle = "Background Color"
        Me.IxriniaGroupBoxLevelBackground.Location = New System.Drawing.Point(169, 0)
        Me.IxriniaGroupBoxLevelBackground.Name = "IxriniaGroupBoxLevelBackground"
        Me.IxriniaGroupBoxLevelBackground.OpacityControl = 100
        Me.IxriniaGroupBoxLevelBackground.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxLevelBackground.PaintGroupBox = False
        Me.IxriniaGroupBoxLevelBackground.RoundCorners = 10
        Me.IxriniaGroupBoxLevelBackground.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxLevelBackground.ShadowControl = False
        Me.IxriniaGroupBoxLevelBackground.ShadowThickness = 3
        Me.IxriniaGroupBoxLevelBackground.Size = New System.Drawing.Size(193, 110)
        Me.IxriniaGroupBoxLevelBackground.TabIndex = 10
        '
        'CheckBoxLevelApplyToAllGraph
        '
        Me.CheckBoxLevelApplyToAllGraph.AutoSize = True
        Me.CheckBoxLevelApplyToAllGraph.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxLevelApplyToAllGraph.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxLevelApplyToAllGraph.Location = New System.Drawing.Point(10, 91)
        Me.CheckBoxLevelApplyToAllGraph.Name = "CheckBoxLevelApplyToAllGraph"
        Me.CheckBoxLevelApplyToAllGraph.Size = New System.Drawing.Size(110, 17)
        Me.CheckBoxLevelApplyToAllGraph.TabIndex = 37
        Me.CheckBoxLevelApplyToAllGraph.Text = "Apply To All Graph"
        Me.CheckBoxLevelApplyToAllGraph.UseVisualStyleBackColor = True
        '
        'LabelLevelBGEndColor
        '
        Me.LabelLevelBGEndColor.AutoSize = True
        Me.LabelLevelBGEndColor.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLevelBGEndColor.ForeColor = System.Drawing.Color.Black
        Me.LabelLevelBGEndColor.Location = New System.Drawing.Point(106, 73)
        Me.LabelLevelBGEndColor.Name = "LabelLevelBGEndColor"
        Me.LabelLevelBGEndColor.Size = New System.Drawing.Size(51, 13)
        Me.LabelLevelBGEndColor.TabIndex = 35
        Me.LabelLevelBGEndColor.Text = "End Color"
        '
        'PressureBGGradientEndcolor
        '
        Me.PressureBGGradientEndcolor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PressureBGGradientEndcolor.Extended = False
        Me.PressureBGGradientEndcolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PressureBGGradientEndcolor.Location = New System.Drawing.Point(158, 70)
        Me.PressureBGGradientEndcolor.Name = "PressureBGGradientEndcolor"
        Me.PressureBGGradientEndcolor.SelectedColor = System.Drawing.Color.Black
        Me.PressureBGGradientEndcolor.Size = New System.Drawing.Size(29, 20)
        Me.PressureBGGradientEndcolor.TabIndex = 13
        '
        'LabelLevelBGStartColor
        '
        Me.LabelLevelBGStartColor.AutoSize = True
        Me.LabelLevelBGStartColor.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLevelBGStartColor.ForeColor = System.Drawing.Color.Black
        Me.LabelLevelBGStartColor.Location = New System.Drawing.Point(10, 73)
        Me.LabelLevelBGStartColor.Name = "LabelLevelBGStartColor"
        Me.LabelLevelBGStartColor.Size = New System.Drawing.Size(57, 13)
        Me.LabelLevelBGStartColor.TabIndex = 34
        Me.LabelLevelBGStartColor.Text = "Start Color"
        '
        'PressureBGGradientStartColor
        '
        Me.PressureBGGradientStartColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PressureBGGradientStartColor.Extended = False
        Me.PressureBGGradientStartColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PressureBGGradientStartColor.Location = New System.Drawing.Point(72, 70)
        Me.PressureBGGradientStartColor.Name = "PressureBGGradientStartColor"
        Me.PressureBGGradientStartColor.SelectedColor = System.Drawing.Color.Black
        Me.PressureBGGradientStartColor.Size = New System.Drawing.Size(29, 20)
        Me.PressureBGGradientStartColor.TabIndex = 12
        '
        'PressureBGSolidColor
        '
        Me.PressureBGSolidColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PressureBGSolidColor.Extended = False
        Me.PressureBGSolidColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PressureBGSolidColor.Location = New System.Drawing.Point(86, 24)
        Me.PressureBGSolidColor.Name = "PressureBGSolidColor"
        Me.PressureBGSolidColor.SelectedColor = System.Drawing.Color.Black
        Me.PressureBGSolidColor.Size = New System.Drawing.Size(66, 22)
        Me.PressureBGSolidColor.TabIndex = 4
        '
        'RadioButtonLevelBGGradient
        '
        Me.RadioButtonLevelBGGradient.AutoSize = True
        Me.RadioButtonLevelBGGradient.Checked = True
        Me.RadioButtonLevelBGGradient.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonLevelBGGradient.ForeColor = System.Drawing.Color.Black
        Me.RadioButtonLevelBGGradient.Location = New System.Drawing.Point(10, 49)
        Me.RadioButtonLevelBGGradient.Name = "RadioButtonLevelBGGradient"
        Me.RadioButtonLevelBGGradient.Size = New System.Drawing.Size(67, 17)
        Me.RadioButtonLevelBGGradient.TabIndex = 11
        Me.RadioButtonLevelBGGradient.TabStop = True
        Me.RadioButtonLevelBGGradient.Text = "Gradient"
        Me.RadioButtonLevelBGGradient.UseVisualStyleBackColor = True
        '
        'RadioButtonLevelBGSolid
        '
        Me.RadioButtonLevelBGSolid.AutoSize = True
        Me.RadioButtonLevelBGSolid.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonLevelBGSolid.ForeColor = System.Drawing.Color.Black
        Me.RadioButtonLevelBGSolid.Location = New System.Drawing.Point(11, 28)
        Me.RadioButtonLevelBGSolid.Name = "RadioButtonLevelBGSolid"
        Me.RadioButtonLevelBGSolid.Size = New System.Drawing.Size(48, 17)
        Me.RadioButtonLevelBGSolid.TabIndex = 10
        Me.RadioButtonLevelBGSolid.Text = "Solid"
        Me.RadioButtonLevelBGSolid.UseVisualStyleBackColor = True
        '
        'PressureBGGradientDirection
        '
        Me.PressureBGGradientDirection.BackColor = System.Drawing.Color.LightSkyBlue
        Me.PressureBGGradientDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PressureBGGradientDirection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PressureBGGradientDirection.FormattingEnabled = True
        Me.PressureBGGradientDirection.Items.AddRange(New Object() {"Top/Button", "Button/Top", "Left/Right", "Right/Left", "Top Left/Button Right", "Button Right/Top Left", "Button Left/Top Right", "Top Right/Button Left", "Ractangle Out", "Ractangle In", "Circle Out", "Circle In"})
        Me.PressureBGGradientDirection.Location = New System.Drawing.Point(86, 47)
        Me.PressureBGGradientDirection.Name = "PressureBGGradientDirection"
        Me.PressureBGGradientDirection.Size = New System.Drawing.Size(101, 21)
        Me.PressureBGGradientDirection.TabIndex = 2
        '
        'MindteckTabControl1
        '
        Me.MindteckTabControl1.ActiveColor = System.Drawing.Color.SteelBlue
        Me.MindteckTabControl1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MindteckTabControl1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MindteckTabControl1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.MindteckTabControl1.Controls.Add(Me.PressureTab)
        Me.MindteckTabControl1.Controls.Add(Me.TemperatureTab)
        Me.MindteckTabControl1.Controls.Add(Me.ConductivityTab)
        Me.MindteckTabControl1.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MindteckTabControl1.ForeColor = System.Drawing.Color.Black
        Me.MindteckTabControl1.ImageIndex = -1
        Me.MindteckTabControl1.ImageList = Nothing
        Me.MindteckTabControl1.InactiveColor = System.Drawing.Color.LightSkyBlue
        Me.MindteckTabControl1.Location = New System.Drawing.Point(5, 5)
        Me.MindteckTabControl1.Name = "MindteckTabControl1"
        Me.MindteckTabControl1.ScrollButtonStyle = Mindteck.Utilities.UI.Controls.YaScrollButtonStyle.Flat
        Me.MindteckTabControl1.SelectedIndex = 2
        Me.MindteckTabControl1.SelectedTab = Me.ConductivityTab
        Me.MindteckTabControl1.Size = New System.Drawing.Size(371, 144)
        Me.MindteckTabControl1.TabDock = System.Windows.Forms.DockStyle.Top
        Me.MindteckTabControl1.TabDrawer = Me.XlTabDrawer1
        Me.MindteckTabControl1.TabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MindteckTabControl1.TabIndex = 14
        '
        'ButtonPreview
        '
        Me.ButtonPreview.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonPreview.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPreview.Location = New System.Drawing.Point(226, 368)
        Me.ButtonPreview.Name = "ButtonPreview"
        Me.ButtonPreview.Size = New System.Drawing.Size(83, 22)
        Me.ButtonPreview.TabIndex = 12
        Me.ButtonPreview.Text = "Preview"
        Me.ButtonPreview.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "")
        '
        'IxriniaGroupBoxGraphSettings
        '
        Me.IxriniaGroupBoxGraphSettings.BackgroundColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxGraphSettings.BackgroundGradientColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxGraphSettings.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.Vertical
        Me.IxriniaGroupBoxGraphSettings.BorderColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxGraphSettings.BorderThickness = 1.0!
        Me.IxriniaGroupBoxGraphSettings.Controls.Add(Me.PictureBoxClose)
        Me.IxriniaGroupBoxGraphSettings.Controls.Add(Me.ButtonMore)
        Me.IxriniaGroupBoxGraphSettings.Controls.Add(Me.AxiPlotPreview)
        Me.IxriniaGroupBoxGraphSettings.Controls.Add(Me.MindteckTabControl1)
        Me.IxriniaGroupBoxGraphSettings.Controls.Add(Me.ButtonSave)
        Me.IxriniaGroupBoxGraphSettings.Controls.Add(Me.IxriniaGroupBoxTransducerProperty)
        Me.IxriniaGroupBoxGraphSettings.Controls.Add(Me.XAxisMinScale)
        Me.IxriniaGroupBoxGraphSettings.Controls.Add(Me.ButtonCancel)
        Me.IxriniaGroupBoxGraphSettings.Controls.Add(Me.ButtonPreview)
        Me.IxriniaGroupBoxGraphSettings.Controls.Add(Me.IxriniaGroupBoxXAxis)
        Me.IxriniaGroupBoxGraphSettings.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxGraphSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.IxriniaGroupBoxGraphSettings.ForeColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxGraphSettings.GroupImage = Nothing
        Me.IxriniaGroupBoxGraphSettings.GroupTitle = ""
        Me.IxriniaGroupBoxGraphSettings.Location = New System.Drawing.Point(0, 0)
        Me.IxriniaGroupBoxGraphSettings.Name = "IxriniaGroupBoxGraphSettings"
        Me.IxriniaGroupBoxGraphSettings.OpacityControl = 100
        Me.IxriniaGroupBoxGraphSettings.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxGraphSettings.PaintGroupBox = False
        Me.IxriniaGroupBoxGraphSettings.RoundCorners = 10
        Me.IxriniaGroupBoxGraphSettings.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxGraphSettings.ShadowControl = False
        Me.IxriniaGroupBoxGraphSettings.ShadowThickness = 3
        Me.IxriniaGroupBoxGraphSettings.Size = New System.Drawing.Size(611, 395)
        Me.IxriniaGroupBoxGraphSettings.TabIndex = 48
        '
        'PictureBoxClose
        '
        Me.PictureBoxClose.BackgroundImage = My.Resources.Resources.close1
        Me.PictureBoxClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBoxClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxClose.Location = New System.Drawing.Point(590, 1)
        Me.PictureBoxClose.Name = "PictureBoxClose"
        Me.PictureBoxClose.Size = New System.Drawing.Size(20, 19)
        Me.PictureBoxClose.TabIndex = 53
        Me.PictureBoxClose.TabStop = False
        '
        'ButtonMore
        '
        Me.ButtonMore.FlatAppearance.BorderSize = 0
        Me.ButtonMore.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonMore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonMore.Location = New System.Drawing.Point(320, 366)
        Me.ButtonMore.Name = "ButtonMore"
        Me.ButtonMore.Size = New System.Drawing.Size(17, 22)
        Me.ButtonMore.TabIndex = 52
        Me.ButtonMore.Text = ">"
        Me.ButtonMore.UseVisualStyleBackColor = True
        '
        'AxiPlotPreview
        '
        Me.AxiPlotPreview.Enabled = True
        Me.AxiPlotPreview.Location = New System.Drawing.Point(321, 160)
        Me.AxiPlotPreview.Name = "AxiPlotPreview"
        Me.AxiPlotPreview.OcxState = CType(resources.GetObject("AxiPlotPreview.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxiPlotPreview.Size = New System.Drawing.Size(285, 229)
        Me.AxiPlotPreview.TabIndex = 51
        '
        'GraphSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(611, 395)
        Me.Controls.Add(Me.IxriniaGroupBoxGraphSettings)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1438, 898)
        Me.MinimizeBox = False
        Me.Name = "GraphSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Graph Settings"
        Me.IxriniaGroupBoxXAxis.ResumeLayout(False)
        Me.IxriniaGroupBoxXAxis.PerformLayout()
        Me.IxriniaGroupBoxTransducerProperty.ResumeLayout(False)
        Me.IxriniaGroupBoxTransducerProperty.PerformLayout()
        Me.PanelTransducerProperty.ResumeLayout(False)
        Me.PanelTransducerProperty.PerformLayout()
        Me.ConductivityTab.ResumeLayout(False)
        Me.IxriniaGroupBoxBackGroundColor.ResumeLayout(False)
        Me.IxriniaGroupBoxBackGroundColor.PerformLayout()
        Me.IxriniaGroupBoxYAxis.ResumeLayout(False)
        Me.IxriniaGroupBoxYAxis.PerformLayout()
        Me.TemperatureTab.ResumeLayout(False)
        Me.IxriniaGroupBoxTemperatureBackground.ResumeLayout(False)
        Me.IxriniaGroupBoxTemperatureBackground.PerformLayout()
        Me.IxriniaGroupBoxTemperatureYAxis.ResumeLayout(False)
        Me.IxriniaGroupBoxTemperatureYAxis.PerformLayout()
        Me.PressureTab.ResumeLayout(False)
        Me.PressureBGGradientType.ResumeLayout(False)
        Me.PressureBGGradientType.PerformLayout()
        Me.IxriniaGroupBoxLevelBackground.ResumeLayout(False)
        Me.IxriniaGroupBoxLevelBackground.PerformLayout()
        Me.MindteckTabControl1.ResumeLayout(False)
        Me.IxriniaGroupBoxGraphSettings.ResumeLayout(False)
        Me.IxriniaGroupBoxGraphSettings.PerformLayout()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxiPlotPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
