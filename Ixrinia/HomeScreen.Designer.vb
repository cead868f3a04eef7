Partial Class HomeScreen
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HomeScreen))
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CheckBoxConnectAll = New System.Windows.Forms.CheckBox()
        Me.TimerAlarm = New System.Windows.Forms.Timer(Me.components)
        Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TransducerDisplayControl4 = New TransducerDisplayControl.DisplayControl()
        Me.TransducerDisplayControl3 = New TransducerDisplayControl.DisplayControl()
        Me.TransducerDisplayControl2 = New TransducerDisplayControl.DisplayControl()
        Me.TransducerDisplayControl1 = New TransducerDisplayControl.DisplayControl()
        Me.PictureBoxName = New System.Windows.Forms.PictureBox()
        Me.PictureBoxTime = New System.Windows.Forms.PictureBox()
        Me.PictureBoxTemperature = New System.Windows.Forms.PictureBox()
        Me.PictureBoxLevel = New System.Windows.Forms.PictureBox()
        Me.PictureBoxAlarm = New System.Windows.Forms.PictureBox()
        Me.PictureBoxTest = New System.Windows.Forms.PictureBox()
        Me.PictureBoxMemory = New System.Windows.Forms.PictureBox()
        Me.PictureBoxConnect = New System.Windows.Forms.PictureBox()
        Me.PictureBoxBattery = New System.Windows.Forms.PictureBox()
        Me.PictureBoxConduct = New System.Windows.Forms.PictureBox()
        Me.PictureBoxLink = New System.Windows.Forms.PictureBox()
        Me.DataGridViewTransducer = New PSIDataGridView()
        Me.Column1Checkbox = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column2TransducerName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3Time = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4Battery = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5Memory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6TestStatus = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column7Broadcast = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column8Level = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9Temperature = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10Conductivity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.PictureBoxName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxTemperature, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxAlarm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxTest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxMemory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxConnect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxBattery, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxConduct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxLink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewTransducer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckBoxConnectAll
        '
        Me.CheckBoxConnectAll.AutoSize = True
        Me.CheckBoxConnectAll.BackColor = System.Drawing.Color.DarkCyan
        Me.CheckBoxConnectAll.Location = New System.Drawing.Point(27, 251)
        Me.CheckBoxConnectAll.Name = "CheckBoxConnectAll"
        Me.CheckBoxConnectAll.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxConnectAll.TabIndex = 28
        Me.CheckBoxConnectAll.UseVisualStyleBackColor = False
        Me.CheckBoxConnectAll.Visible = False
        '
        'TimerAlarm
        '
        Me.TimerAlarm.Interval = 1000
        '
        'DataGridViewButtonColumn1
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGridViewButtonColumn1.DefaultCellStyle = DataGridViewCellStyle41
        Me.DataGridViewButtonColumn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn1.HeaderText = "Time"
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewButtonColumn2
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGridViewButtonColumn2.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewButtonColumn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn2.HeaderText = ""
        Me.DataGridViewButtonColumn2.Name = "DataGridViewButtonColumn2"
        Me.DataGridViewButtonColumn2.ReadOnly = True
        Me.DataGridViewButtonColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn2.Width = 50
        '
        'DataGridViewButtonColumn3
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGridViewButtonColumn3.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewButtonColumn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn3.HeaderText = ""
        Me.DataGridViewButtonColumn3.Name = "DataGridViewButtonColumn3"
        Me.DataGridViewButtonColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn3.Width = 50
        '
        'TransducerDisplayControl4
        '
        Me.TransducerDisplayControl4.BackColor = System.Drawing.Color.Green
        Me.TransducerDisplayControl4.Location = New System.Drawing.Point(508, 134)
        Me.TransducerDisplayControl4.Margin = New System.Windows.Forms.Padding(4)
        Me.TransducerDisplayControl4.Name = "TransducerDisplayControl4"
        Me.TransducerDisplayControl4.ShowBorder = False
        Me.TransducerDisplayControl4.Size = New System.Drawing.Size(47, 29)
        Me.TransducerDisplayControl4.TabIndex = 20
        Me.TransducerDisplayControl4.TransducerID = 3
        Me.TransducerDisplayControl4.Visible = False
        '
        'TransducerDisplayControl3
        '
        Me.TransducerDisplayControl3.BackColor = System.Drawing.Color.Green
        Me.TransducerDisplayControl3.Location = New System.Drawing.Point(441, 134)
        Me.TransducerDisplayControl3.Margin = New System.Windows.Forms.Padding(4)
        Me.TransducerDisplayControl3.Name = "TransducerDisplayControl3"
        Me.TransducerDisplayControl3.ShowBorder = False
        Me.TransducerDisplayControl3.Size = New System.Drawing.Size(47, 29)
        Me.TransducerDisplayControl3.TabIndex = 21
        Me.TransducerDisplayControl3.TransducerID = 2
        Me.TransducerDisplayControl3.Visible = False
        '
        'TransducerDisplayControl2
        '
        Me.TransducerDisplayControl2.BackColor = System.Drawing.Color.Green
        Me.TransducerDisplayControl2.Location = New System.Drawing.Point(388, 134)
        Me.TransducerDisplayControl2.Margin = New System.Windows.Forms.Padding(4)
        Me.TransducerDisplayControl2.Name = "TransducerDisplayControl2"
        Me.TransducerDisplayControl2.ShowBorder = False
        Me.TransducerDisplayControl2.Size = New System.Drawing.Size(47, 29)
        Me.TransducerDisplayControl2.TabIndex = 18
        Me.TransducerDisplayControl2.TransducerID = 1
        Me.TransducerDisplayControl2.Visible = False
        '
        'TransducerDisplayControl1
        '
        Me.TransducerDisplayControl1.BackColor = System.Drawing.Color.Green
        Me.TransducerDisplayControl1.Location = New System.Drawing.Point(318, 134)
        Me.TransducerDisplayControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TransducerDisplayControl1.Name = "TransducerDisplayControl1"
        Me.TransducerDisplayControl1.ShowBorder = False
        Me.TransducerDisplayControl1.Size = New System.Drawing.Size(47, 29)
        Me.TransducerDisplayControl1.TabIndex = 19
        Me.TransducerDisplayControl1.TransducerID = 0
        Me.TransducerDisplayControl1.Visible = False
        '
        'PictureBoxName
        '
        Me.PictureBoxName.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.PictureBoxName.BackgroundImage = CType(resources.GetObject("PictureBoxName.BackgroundImage"), System.Drawing.Image)
        Me.PictureBoxName.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxName.Location = New System.Drawing.Point(609, 177)
        Me.PictureBoxName.Name = "PictureBoxName"
        Me.PictureBoxName.Size = New System.Drawing.Size(30, 32)
        Me.PictureBoxName.TabIndex = 29
        Me.PictureBoxName.TabStop = False
        Me.PictureBoxName.Visible = False
        '
        'PictureBoxTime
        '
        Me.PictureBoxTime.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.PictureBoxTime.BackgroundImage = My.Resources.Resources.Time_not_sync
        Me.PictureBoxTime.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxTime.Location = New System.Drawing.Point(555, 177)
        Me.PictureBoxTime.Name = "PictureBoxTime"
        Me.PictureBoxTime.Size = New System.Drawing.Size(30, 23)
        Me.PictureBoxTime.TabIndex = 29
        Me.PictureBoxTime.TabStop = False
        Me.PictureBoxTime.Visible = False
        '
        'PictureBoxTemperature
        '
        Me.PictureBoxTemperature.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.PictureBoxTemperature.BackgroundImage = CType(resources.GetObject("PictureBoxTemperature.BackgroundImage"), System.Drawing.Image)
        Me.PictureBoxTemperature.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxTemperature.Location = New System.Drawing.Point(495, 177)
        Me.PictureBoxTemperature.Name = "PictureBoxTemperature"
        Me.PictureBoxTemperature.Size = New System.Drawing.Size(32, 23)
        Me.PictureBoxTemperature.TabIndex = 26
        Me.PictureBoxTemperature.TabStop = False
        Me.PictureBoxTemperature.Visible = False
        '
        'PictureBoxLevel
        '
        Me.PictureBoxLevel.BackColor = System.Drawing.Color.LightBlue
        Me.PictureBoxLevel.BackgroundImage = CType(resources.GetObject("PictureBoxLevel.BackgroundImage"), System.Drawing.Image)
        Me.PictureBoxLevel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxLevel.Location = New System.Drawing.Point(441, 177)
        Me.PictureBoxLevel.Name = "PictureBoxLevel"
        Me.PictureBoxLevel.Size = New System.Drawing.Size(32, 23)
        Me.PictureBoxLevel.TabIndex = 26
        Me.PictureBoxLevel.TabStop = False
        Me.PictureBoxLevel.Visible = False
        '
        'PictureBoxAlarm
        '
        Me.PictureBoxAlarm.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.PictureBoxAlarm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxAlarm.Location = New System.Drawing.Point(388, 177)
        Me.PictureBoxAlarm.Name = "PictureBoxAlarm"
        Me.PictureBoxAlarm.Size = New System.Drawing.Size(28, 23)
        Me.PictureBoxAlarm.TabIndex = 26
        Me.PictureBoxAlarm.TabStop = False
        Me.PictureBoxAlarm.Visible = False
        '
        'PictureBoxTest
        '
        Me.PictureBoxTest.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.PictureBoxTest.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxTest.Location = New System.Drawing.Point(315, 177)
        Me.PictureBoxTest.Name = "PictureBoxTest"
        Me.PictureBoxTest.Size = New System.Drawing.Size(39, 23)
        Me.PictureBoxTest.TabIndex = 27
        Me.PictureBoxTest.TabStop = False
        Me.PictureBoxTest.Visible = False
        '
        'PictureBoxMemory
        '
        Me.PictureBoxMemory.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.PictureBoxMemory.BackgroundImage = CType(resources.GetObject("PictureBoxMemory.BackgroundImage"), System.Drawing.Image)
        Me.PictureBoxMemory.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxMemory.Location = New System.Drawing.Point(250, 177)
        Me.PictureBoxMemory.Name = "PictureBoxMemory"
        Me.PictureBoxMemory.Size = New System.Drawing.Size(30, 23)
        Me.PictureBoxMemory.TabIndex = 25
        Me.PictureBoxMemory.TabStop = False
        Me.PictureBoxMemory.Visible = False
        '
        'PictureBoxConnect
        '
        Me.PictureBoxConnect.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.PictureBoxConnect.Location = New System.Drawing.Point(117, 177)
        Me.PictureBoxConnect.Name = "PictureBoxConnect"
        Me.PictureBoxConnect.Size = New System.Drawing.Size(46, 17)
        Me.PictureBoxConnect.TabIndex = 23
        Me.PictureBoxConnect.TabStop = False
        Me.PictureBoxConnect.Visible = False
        '
        'PictureBoxBattery
        '
        Me.PictureBoxBattery.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.PictureBoxBattery.BackgroundImage = CType(resources.GetObject("PictureBoxBattery.BackgroundImage"), System.Drawing.Image)
        Me.PictureBoxBattery.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxBattery.Location = New System.Drawing.Point(180, 177)
        Me.PictureBoxBattery.Name = "PictureBoxBattery"
        Me.PictureBoxBattery.Size = New System.Drawing.Size(35, 23)
        Me.PictureBoxBattery.TabIndex = 24
        Me.PictureBoxBattery.TabStop = False
        Me.PictureBoxBattery.Visible = False
        '
        'PictureBoxConduct
        '
        Me.PictureBoxConduct.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.PictureBoxConduct.BackgroundImage = CType(resources.GetObject("PictureBoxConduct.BackgroundImage"), System.Drawing.Image)
        Me.PictureBoxConduct.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxConduct.Location = New System.Drawing.Point(658, 186)
        Me.PictureBoxConduct.Name = "PictureBoxConduct"
        Me.PictureBoxConduct.Size = New System.Drawing.Size(32, 23)
        Me.PictureBoxConduct.TabIndex = 30
        Me.PictureBoxConduct.TabStop = False
        Me.PictureBoxConduct.Visible = False
        '
        'PictureBoxLink
        '
        Me.PictureBoxLink.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.PictureBoxLink.BackgroundImage = My.Resources.Resources.grey_linked
        Me.PictureBoxLink.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxLink.Location = New System.Drawing.Point(60, 171)
        Me.PictureBoxLink.Name = "PictureBoxLink"
        Me.PictureBoxLink.Size = New System.Drawing.Size(35, 23)
        Me.PictureBoxLink.TabIndex = 31
        Me.PictureBoxLink.TabStop = False
        Me.PictureBoxLink.Visible = False
        '
        'DataGridViewTransducer
        '
        Me.DataGridViewTransducer.AllowUserToAddRows = False
        Me.DataGridViewTransducer.AllowUserToResizeColumns = False
        Me.DataGridViewTransducer.AllowUserToResizeRows = False
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(206, Byte), Integer))
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTransducer.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle42
        Me.DataGridViewTransducer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewTransducer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1Checkbox, Me.Column2TransducerName, Me.Column3Time, Me.Column4Battery, Me.Column5Memory, Me.Column6TestStatus, Me.Column7Broadcast, Me.Column8Level, Me.Column9Temperature, Me.Column10Conductivity})
        Me.DataGridViewTransducer.EnableHeadersVisualStyles = False
        Me.DataGridViewTransducer.Location = New System.Drawing.Point(2, 241)
        Me.DataGridViewTransducer.MultiSelect = False
        Me.DataGridViewTransducer.Name = "DataGridViewTransducer"
        Me.DataGridViewTransducer.RowHeadersVisible = False
        Me.DataGridViewTransducer.RowHeadersWidth = 4
        Me.DataGridViewTransducer.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGridViewTransducer.RowsDefaultCellStyle = DataGridViewCellStyle43
        Me.DataGridViewTransducer.RowTemplate.Height = 10
        Me.DataGridViewTransducer.Size = New System.Drawing.Size(807, 112)
        Me.DataGridViewTransducer.TabIndex = 17
        Me.DataGridViewTransducer.Visible = False
        '
        'Column1Checkbox
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.NullValue = CType(resources.GetObject("DataGridViewCellStyle5.NullValue"), Object)
        Me.Column1Checkbox.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column1Checkbox.HeaderText = ""
        Me.Column1Checkbox.Name = "Column1Checkbox"
        Me.Column1Checkbox.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Column2TransducerName
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Column2TransducerName.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column2TransducerName.HeaderText = ""
        Me.Column2TransducerName.Name = "Column2TransducerName"
        Me.Column2TransducerName.ReadOnly = True
        Me.Column2TransducerName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2TransducerName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3Time
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Column3Time.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column3Time.HeaderText = ""
        Me.Column3Time.Name = "Column3Time"
        Me.Column3Time.ReadOnly = True
        Me.Column3Time.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3Time.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column4Battery
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Column4Battery.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column4Battery.HeaderText = ""
        Me.Column4Battery.Name = "Column4Battery"
        Me.Column4Battery.ReadOnly = True
        Me.Column4Battery.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4Battery.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4Battery.Width = 50
        '
        'Column5Memory
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Column5Memory.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column5Memory.HeaderText = ""
        Me.Column5Memory.Name = "Column5Memory"
        Me.Column5Memory.ReadOnly = True
        Me.Column5Memory.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5Memory.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5Memory.Width = 50
        '
        'Column6TestStatus
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle7.NullValue = CType(resources.GetObject("DataGridViewCellStyle10.NullValue"), Object)
        Me.Column6TestStatus.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column6TestStatus.HeaderText = ""
        Me.Column6TestStatus.Name = "Column6TestStatus"
        Me.Column6TestStatus.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6TestStatus.Width = 50
        '
        'Column7Broadcast
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle8.NullValue = CType(resources.GetObject("DataGridViewCellStyle11.NullValue"), Object)
        Me.Column7Broadcast.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column7Broadcast.HeaderText = ""
        Me.Column7Broadcast.MinimumWidth = 37
        Me.Column7Broadcast.Name = "Column7Broadcast"
        Me.Column7Broadcast.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Column8Level
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Column8Level.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column8Level.HeaderText = ""
        Me.Column8Level.Name = "Column8Level"
        Me.Column8Level.ReadOnly = True
        Me.Column8Level.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column8Level.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8Level.Width = 120
        '
        'Column9Temperature
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Column9Temperature.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column9Temperature.HeaderText = ""
        Me.Column9Temperature.Name = "Column9Temperature"
        Me.Column9Temperature.ReadOnly = True
        Me.Column9Temperature.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column9Temperature.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9Temperature.Width = 120
        '
        'Column10Conductivity
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Column10Conductivity.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column10Conductivity.HeaderText = ""
        Me.Column10Conductivity.MinimumWidth = 4
        Me.Column10Conductivity.Name = "Column10Conductivity"
        Me.Column10Conductivity.ReadOnly = True
        Me.Column10Conductivity.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column10Conductivity.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10Conductivity.Visible = False
        Me.Column10Conductivity.Width = 4
        '
        'HomeScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Tan
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(754, 335)
        Me.Controls.Add(Me.PictureBoxLink)
        Me.Controls.Add(Me.PictureBoxConduct)
        Me.Controls.Add(Me.PictureBoxName)
        Me.Controls.Add(Me.PictureBoxTime)
        Me.Controls.Add(Me.CheckBoxConnectAll)
        Me.Controls.Add(Me.PictureBoxTemperature)
        Me.Controls.Add(Me.PictureBoxLevel)
        Me.Controls.Add(Me.PictureBoxAlarm)
        Me.Controls.Add(Me.PictureBoxTest)
        Me.Controls.Add(Me.PictureBoxMemory)
        Me.Controls.Add(Me.PictureBoxConnect)
        Me.Controls.Add(Me.PictureBoxBattery)
        Me.Controls.Add(Me.TransducerDisplayControl4)
        Me.Controls.Add(Me.TransducerDisplayControl3)
        Me.Controls.Add(Me.TransducerDisplayControl2)
        Me.Controls.Add(Me.TransducerDisplayControl1)
        Me.Controls.Add(Me.DataGridViewTransducer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(64, 149)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HomeScreen"
        Me.Text = "HomeScreen"
        Me.TransparencyKey = System.Drawing.Color.Tan
        CType(Me.PictureBoxName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxTemperature, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxAlarm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxTest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxMemory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxConnect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxBattery, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxConduct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxLink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewTransducer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
