Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        DataGridViewCellStyle11 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle12 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle13 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle14 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle15 = New System.Windows.Forms.DataGridViewCellStyle
        Me.DirectorySearcher1 = New System.DirectoryServices.DirectorySearcher
        Me.IxriniaToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataAcqThread = New System.ComponentModel.BackgroundWorker
        Me.UpdateGUIThread = New System.ComponentModel.BackgroundWorker
        Me.ContextMenuStripTransInfo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TimerOtherCmd = New System.Windows.Forms.Timer(Me.components)
        Me.MenuSettings = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuStripConfigure = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SystemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigTestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigureUnitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AdvanceSystemSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparatorBaro = New System.Windows.Forms.ToolStripSeparator
        Me.BaroCompensationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStripData = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExtractToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FirstAutoDiscoverTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ContinuousAutoDiscoverTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SendCommandDataTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStripGraphZoom = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ZoomInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZoomOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.XAxisZoomOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.YAxisZoomOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NotifyIconSwUpdate = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.BackgroundWorkerCheckUpdate = New System.ComponentModel.BackgroundWorker
        Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.DataGridViewButtonColumn2 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.DataGridViewButtonColumn3 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.DataGridViewButtonColumn4 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.DataGridViewButtonColumn5 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.DormeRex1 = New DormeRex.DormeRex
        Me.TimerPCTimeUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.PanelBottom = New PSIPanel
        Me.LabelStatusBar2 = New System.Windows.Forms.Label
        Me.ProgressBarUploaded = New SmoothProgressBar.SmoothProgressBar
        Me.LabelStatusBar = New System.Windows.Forms.Label
        Me.PanelTop = New PSIPanel
        Me.ButtonAcqTime = New System.Windows.Forms.Button
        Me.PanelTabView = New PSIPanel
        Me.ButtonAutoDiscover = New System.Windows.Forms.Button
        Me.ButtonRun = New System.Windows.Forms.Button
        Me.ButtonMeterView = New System.Windows.Forms.Button
        Me.ButtonListView = New System.Windows.Forms.Button
        Me.ButtonGraph = New System.Windows.Forms.Button
        Me.ButtonPressure = New System.Windows.Forms.Button
        Me.ButtonTemperature = New System.Windows.Forms.Button
        Me.ButtonConductivity = New System.Windows.Forms.Button
        Me.ButtonPCTime = New System.Windows.Forms.Button
        Me.LabelSaveFileName = New System.Windows.Forms.Label
        Me.PanelCenter = New PSIPanel
        Me.PanelGraphControl = New PSIPanel
        Me.PanelMainGraph = New PSIPanel
        Me.PanelTrans16 = New PSIPanel
        Me.CheckBoxTransducer16 = New System.Windows.Forms.CheckBox
        Me.LabelLegend16 = New System.Windows.Forms.Label
        Me.PanelTrans14 = New PSIPanel
        Me.CheckBoxTransducer14 = New System.Windows.Forms.CheckBox
        Me.LabelLegend14 = New System.Windows.Forms.Label
        Me.PanelTrans4 = New PSIPanel
        Me.CheckBoxTransducer4 = New System.Windows.Forms.CheckBox
        Me.LabelLegend4 = New System.Windows.Forms.Label
        Me.PanelTrans15 = New PSIPanel
        Me.CheckBoxTransducer15 = New System.Windows.Forms.CheckBox
        Me.LabelLegend15 = New System.Windows.Forms.Label
        Me.PanelTrans13 = New PSIPanel
        Me.CheckBoxTransducer13 = New System.Windows.Forms.CheckBox
        Me.LabelLegend13 = New System.Windows.Forms.Label
        Me.PanelTrans11 = New PSIPanel
        Me.CheckBoxTransducer11 = New System.Windows.Forms.CheckBox
        Me.LabelLegend11 = New System.Windows.Forms.Label
        Me.PanelTrans12 = New PSIPanel
        Me.LabelLegend12 = New System.Windows.Forms.Label
        Me.CheckBoxTransducer12 = New System.Windows.Forms.CheckBox
        Me.PanelTrans10 = New PSIPanel
        Me.CheckBoxTransducer10 = New System.Windows.Forms.CheckBox
        Me.LabelLegend10 = New System.Windows.Forms.Label
        Me.PanelTrans8 = New PSIPanel
        Me.CheckBoxTransducer8 = New System.Windows.Forms.CheckBox
        Me.LabelLegend8 = New System.Windows.Forms.Label
        Me.PanelTrans9 = New PSIPanel
        Me.CheckBoxTransducer9 = New System.Windows.Forms.CheckBox
        Me.LabelLegend9 = New System.Windows.Forms.Label
        Me.PanelTrans7 = New PSIPanel
        Me.CheckBoxTransducer7 = New System.Windows.Forms.CheckBox
        Me.LabelLegend7 = New System.Windows.Forms.Label
        Me.PanelTrans5 = New PSIPanel
        Me.CheckBoxTransducer5 = New System.Windows.Forms.CheckBox
        Me.LabelLegend5 = New System.Windows.Forms.Label
        Me.PanelTrans6 = New PSIPanel
        Me.LabelLegend6 = New System.Windows.Forms.Label
        Me.CheckBoxTransducer6 = New System.Windows.Forms.CheckBox
        Me.PanelTrans2 = New PSIPanel
        Me.CheckBoxTransducer2 = New System.Windows.Forms.CheckBox
        Me.LabelLegend2 = New System.Windows.Forms.Label
        Me.Paneltrans3 = New PSIPanel
        Me.CheckBoxTransducer3 = New System.Windows.Forms.CheckBox
        Me.LabelLegend3 = New System.Windows.Forms.Label
        Me.PanelTrans1 = New PSIPanel
        Me.CheckBoxTransducer1 = New System.Windows.Forms.CheckBox
        Me.LabelLegend1 = New System.Windows.Forms.Label
        Me.AxiPlotTemperature = New AxiPlotLibrary.AxiPlotX
        Me.PictureBoxChooseParameter = New System.Windows.Forms.PictureBox
        Me.AxiPlotConductivity = New AxiPlotLibrary.AxiPlotX
        Me.PanelName = New PSIPanel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.CheckBoxAllTransducer = New System.Windows.Forms.CheckBox
        Me.AxiPlotPressure = New AxiPlotLibrary.AxiPlotX
        Me.ContextMenuStripTransInfo.SuspendLayout()
        Me.ContextMenuStripConfigure.SuspendLayout()
        Me.ContextMenuStripData.SuspendLayout()
        Me.ContextMenuStripGraphZoom.SuspendLayout()
        Me.PanelBottom.SuspendLayout()
        Me.PanelTop.SuspendLayout()
        Me.PanelCenter.SuspendLayout()
        Me.PanelGraphControl.SuspendLayout()
        Me.PanelMainGraph.SuspendLayout()
        Me.PanelTrans16.SuspendLayout()
        Me.PanelTrans14.SuspendLayout()
        Me.PanelTrans4.SuspendLayout()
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
        Me.PanelTrans2.SuspendLayout()
        Me.Paneltrans3.SuspendLayout()
        Me.PanelTrans1.SuspendLayout()
        CType(Me.AxiPlotTemperature, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxChooseParameter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxiPlotConductivity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelName.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxiPlotPressure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DirectorySearcher1
        '
        Me.DirectorySearcher1.ClientTimeout = System.TimeSpan.Parse("-00:00:01")
        Me.DirectorySearcher1.ServerPageTimeLimit = System.TimeSpan.Parse("-00:00:01")
        Me.DirectorySearcher1.ServerTimeLimit = System.TimeSpan.Parse("-00:00:01")
        '
        'IxriniaToolTip
        '
        Me.IxriniaToolTip.AutoPopDelay = 5000
        Me.IxriniaToolTip.InitialDelay = 1000
        Me.IxriniaToolTip.ReshowDelay = 500
        Me.IxriniaToolTip.ShowAlways = True
        '
        'DataAcqThread
        '
        Me.DataAcqThread.WorkerReportsProgress = True
        Me.DataAcqThread.WorkerSupportsCancellation = True
        '
        'UpdateGUIThread
        '
        Me.UpdateGUIThread.WorkerReportsProgress = True
        Me.UpdateGUIThread.WorkerSupportsCancellation = True
        '
        'ContextMenuStripTransInfo
        '
        Me.ContextMenuStripTransInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem, Me.InfoToolStripMenuItem})
        Me.ContextMenuStripTransInfo.Name = "ContextMenuStripTransInfo"
        Me.ContextMenuStripTransInfo.Size = New System.Drawing.Size(106, 48)
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(105, 22)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(105, 22)
        Me.InfoToolStripMenuItem.Text = "Info"
        '
        'MenuSettings
        '
        Me.MenuSettings.Name = "MenuSettings"
        Me.MenuSettings.Size = New System.Drawing.Size(61, 4)
        '
        'ContextMenuStripConfigure
        '
        Me.ContextMenuStripConfigure.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SystemToolStripMenuItem, Me.ConfigTestToolStripMenuItem, Me.ConfigGraphToolStripMenuItem, Me.ConfigureUnitToolStripMenuItem, Me.AdvanceSystemSettingsToolStripMenuItem, Me.ToolStripSeparatorBaro, Me.BaroCompensationToolStripMenuItem})
        Me.ContextMenuStripConfigure.Name = "ContextMenuStripGraphSettings"
        Me.ContextMenuStripConfigure.Size = New System.Drawing.Size(214, 142)
        '
        'SystemToolStripMenuItem
        '
        Me.SystemToolStripMenuItem.Name = "SystemToolStripMenuItem"
        Me.SystemToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.SystemToolStripMenuItem.Text = "System"
        '
        'ConfigTestToolStripMenuItem
        '
        Me.ConfigTestToolStripMenuItem.Name = "ConfigTestToolStripMenuItem"
        Me.ConfigTestToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ConfigTestToolStripMenuItem.Text = "Configure Test"
        '
        'ConfigGraphToolStripMenuItem
        '
        Me.ConfigGraphToolStripMenuItem.Name = "ConfigGraphToolStripMenuItem"
        Me.ConfigGraphToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ConfigGraphToolStripMenuItem.Text = "Configure Graph"
        '
        'ConfigureUnitToolStripMenuItem
        '
        Me.ConfigureUnitToolStripMenuItem.Name = "ConfigureUnitToolStripMenuItem"
        Me.ConfigureUnitToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ConfigureUnitToolStripMenuItem.Text = "Configure Engineering Unit"
        '
        'AdvanceSystemSettingsToolStripMenuItem
        '
        Me.AdvanceSystemSettingsToolStripMenuItem.Name = "AdvanceSystemSettingsToolStripMenuItem"
        Me.AdvanceSystemSettingsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.AdvanceSystemSettingsToolStripMenuItem.Text = "Advance System Settings"
        '
        'ToolStripSeparatorBaro
        '
        Me.ToolStripSeparatorBaro.Name = "ToolStripSeparatorBaro"
        Me.ToolStripSeparatorBaro.Size = New System.Drawing.Size(210, 6)
        '
        'BaroCompensationToolStripMenuItem
        '
        Me.BaroCompensationToolStripMenuItem.Name = "BaroCompensationToolStripMenuItem"
        Me.BaroCompensationToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.BaroCompensationToolStripMenuItem.Text = "Baro Compensation"
        '
        'ContextMenuStripData
        '
        Me.ContextMenuStripData.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewToolStripMenuItem, Me.ExtractToolStripMenuItem})
        Me.ContextMenuStripData.Name = "ContextMenuStripData"
        Me.ContextMenuStripData.Size = New System.Drawing.Size(121, 48)
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GraphToolStripMenuItem, Me.TableToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'GraphToolStripMenuItem
        '
        Me.GraphToolStripMenuItem.Name = "GraphToolStripMenuItem"
        Me.GraphToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.GraphToolStripMenuItem.Text = "Graph"
        '
        'TableToolStripMenuItem
        '
        Me.TableToolStripMenuItem.Name = "TableToolStripMenuItem"
        Me.TableToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.TableToolStripMenuItem.Text = "Table"
        '
        'ExtractToolStripMenuItem
        '
        Me.ExtractToolStripMenuItem.Name = "ExtractToolStripMenuItem"
        Me.ExtractToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.ExtractToolStripMenuItem.Text = "Extract"
        '
        'FirstAutoDiscoverTimer
        '
        Me.FirstAutoDiscoverTimer.Interval = 500
        '
        'SendCommandDataTimer
        '
        Me.SendCommandDataTimer.Interval = 10
        '
        'ContextMenuStripGraphZoom
        '
        Me.ContextMenuStripGraphZoom.BackColor = System.Drawing.Color.White
        Me.ContextMenuStripGraphZoom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomInToolStripMenuItem, Me.ZoomOutToolStripMenuItem, Me.XAxisZoomOutToolStripMenuItem, Me.YAxisZoomOutToolStripMenuItem})
        Me.ContextMenuStripGraphZoom.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Table
        Me.ContextMenuStripGraphZoom.Name = "ContextMenuStripGraphZoom"
        Me.ContextMenuStripGraphZoom.ShowImageMargin = False
        Me.ContextMenuStripGraphZoom.Size = New System.Drawing.Size(141, 92)
        '
        'ZoomInToolStripMenuItem
        '
        Me.ZoomInToolStripMenuItem.Name = "ZoomInToolStripMenuItem"
        Me.ZoomInToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.ZoomInToolStripMenuItem.Text = "X-Axis Zoom In"
        '
        'ZoomOutToolStripMenuItem
        '
        Me.ZoomOutToolStripMenuItem.Name = "ZoomOutToolStripMenuItem"
        Me.ZoomOutToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.ZoomOutToolStripMenuItem.Text = "Y-Axis Zoom In"
        '
        'XAxisZoomOutToolStripMenuItem
        '
        Me.XAxisZoomOutToolStripMenuItem.Name = "XAxisZoomOutToolStripMenuItem"
        Me.XAxisZoomOutToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.XAxisZoomOutToolStripMenuItem.Text = "X-Axis Zoom Out"
        '
        'YAxisZoomOutToolStripMenuItem
        '
        Me.YAxisZoomOutToolStripMenuItem.Name = "YAxisZoomOutToolStripMenuItem"
        Me.YAxisZoomOutToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.YAxisZoomOutToolStripMenuItem.Text = "Y-Axis Zoom Out"
        '
        'NotifyIconSwUpdate
        '
        Me.NotifyIconSwUpdate.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIconSwUpdate.Icon = CType(resources.GetObject("NotifyIconSwUpdate.Icon"), System.Drawing.Icon)
        Me.NotifyIconSwUpdate.Text = "K-ware II"
        '
        'BackgroundWorkerCheckUpdate
        '
        Me.BackgroundWorkerCheckUpdate.WorkerReportsProgress = True
        Me.BackgroundWorkerCheckUpdate.WorkerSupportsCancellation = True
        '
        'DataGridViewButtonColumn1
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridViewButtonColumn1.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewButtonColumn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn1.HeaderText = "Time"
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewButtonColumn2
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridViewButtonColumn2.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewButtonColumn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn2.HeaderText = ""
        Me.DataGridViewButtonColumn2.MinimumWidth = UIUPDATETIME
        Me.DataGridViewButtonColumn2.Name = "DataGridViewButtonColumn2"
        Me.DataGridViewButtonColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewButtonColumn3
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridViewButtonColumn3.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewButtonColumn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn3.HeaderText = ""
        Me.DataGridViewButtonColumn3.Name = "DataGridViewButtonColumn3"
        Me.DataGridViewButtonColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewButtonColumn4
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridViewButtonColumn4.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewButtonColumn4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn4.HeaderText = ""
        Me.DataGridViewButtonColumn4.Name = "DataGridViewButtonColumn4"
        Me.DataGridViewButtonColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewButtonColumn5
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridViewButtonColumn5.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewButtonColumn5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn5.HeaderText = ""
        Me.DataGridViewButtonColumn5.Name = "DataGridViewButtonColumn5"
        Me.DataGridViewButtonColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DormeRex1
        '
        Me.DormeRex1.AbotrCurrentProcess = False
        Me.DormeRex1.AutoDiscTimeOut = 120
        Me.DormeRex1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.DormeRex1.CurrentBaudRate = 19200
        Me.DormeRex1.CurrentPort = "COM1"
        Me.DormeRex1.Location = New System.Drawing.Point(765, 83)
        Me.DormeRex1.Margin = New System.Windows.Forms.Padding(4)
        Me.DormeRex1.Name = "DormeRex1"
        Me.DormeRex1.Size = New System.Drawing.Size(1, 1)
        Me.DormeRex1.TabIndex = 31
        '
        'TimerPCTimeUpdate
        '
        Me.TimerPCTimeUpdate.Enabled = True
        Me.TimerPCTimeUpdate.Interval = 5000
        '
        'PanelBottom
        '
        Me.PanelBottom.BackColor = System.Drawing.Color.Transparent
        Me.PanelBottom.BackgroundImage = My.Resources.Resources.TruWareBottom
        Me.PanelBottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelBottom.Controls.Add(Me.LabelStatusBar2)
        Me.PanelBottom.Controls.Add(Me.ProgressBarUploaded)
        Me.PanelBottom.Controls.Add(Me.LabelStatusBar)
        Me.PanelBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBottom.Location = New System.Drawing.Point(0, 517)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Size = New System.Drawing.Size(770, 33)
        Me.PanelBottom.TabIndex = 32
        '
        'LabelStatusBar2
        '
        Me.LabelStatusBar2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelStatusBar2.AutoSize = True
        Me.LabelStatusBar2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelStatusBar2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatusBar2.ForeColor = System.Drawing.Color.White
        Me.LabelStatusBar2.Location = New System.Drawing.Point(1, 15)
        Me.LabelStatusBar2.Name = "LabelStatusBar2"
        Me.LabelStatusBar2.Size = New System.Drawing.Size(33, 18)
        Me.LabelStatusBar2.TabIndex = 28
        Me.LabelStatusBar2.Text = "     "
        Me.LabelStatusBar2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelStatusBar2.Visible = False
        '
        'ProgressBarUploaded
        '
        Me.ProgressBarUploaded.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarUploaded.Location = New System.Drawing.Point(556, 5)
        Me.ProgressBarUploaded.Maximum = UIUPDATETIME
        Me.ProgressBarUploaded.Minimum = 0
        Me.ProgressBarUploaded.Name = "ProgressBarUploaded"
        Me.ProgressBarUploaded.ProgressBarColor = System.Drawing.Color.Blue
        Me.ProgressBarUploaded.Size = New System.Drawing.Size(205, 23)
        Me.ProgressBarUploaded.TabIndex = 27
        Me.ProgressBarUploaded.Value = 0
        Me.ProgressBarUploaded.Visible = False
        '
        'LabelStatusBar
        '
        Me.LabelStatusBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelStatusBar.AutoSize = True
        Me.LabelStatusBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelStatusBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatusBar.ForeColor = System.Drawing.Color.White
        Me.LabelStatusBar.Location = New System.Drawing.Point(2, 7)
        Me.LabelStatusBar.Name = "LabelStatusBar"
        Me.LabelStatusBar.Size = New System.Drawing.Size(33, 18)
        Me.LabelStatusBar.TabIndex = 4
        Me.LabelStatusBar.Text = "     "
        Me.LabelStatusBar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTop
        '
        Me.PanelTop.BackColor = System.Drawing.Color.Transparent
        Me.PanelTop.BackgroundImage = My.Resources.Resources.TruWareTop
        Me.PanelTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelTop.Controls.Add(Me.ButtonAcqTime)
        Me.PanelTop.Controls.Add(Me.PanelTabView)
        Me.PanelTop.Controls.Add(Me.ButtonAutoDiscover)
        Me.PanelTop.Controls.Add(Me.ButtonRun)
        Me.PanelTop.Controls.Add(Me.ButtonMeterView)
        Me.PanelTop.Controls.Add(Me.ButtonListView)
        Me.PanelTop.Controls.Add(Me.ButtonGraph)
        Me.PanelTop.Controls.Add(Me.ButtonPressure)
        Me.PanelTop.Controls.Add(Me.ButtonTemperature)
        Me.PanelTop.Controls.Add(Me.ButtonConductivity)
        Me.PanelTop.Controls.Add(Me.ButtonPCTime)
        Me.PanelTop.Controls.Add(Me.LabelSaveFileName)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(770, 80)
        Me.PanelTop.TabIndex = 31
        '
        'ButtonAcqTime
        '
        Me.ButtonAcqTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAcqTime.BackColor = System.Drawing.Color.Transparent
        Me.ButtonAcqTime.BackgroundImage = My.Resources.Resources.Chart80
        Me.ButtonAcqTime.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonAcqTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonAcqTime.FlatAppearance.BorderSize = 0
        Me.ButtonAcqTime.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonAcqTime.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonAcqTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAcqTime.Location = New System.Drawing.Point(4, 50)
        Me.ButtonAcqTime.Name = "ButtonAcqTime"
        Me.ButtonAcqTime.Size = New System.Drawing.Size(25, 25)
        Me.ButtonAcqTime.TabIndex = 6
        Me.ButtonAcqTime.UseVisualStyleBackColor = False
        Me.ButtonAcqTime.Visible = False
        '
        'PanelTabView
        '
        Me.PanelTabView.BackColor = System.Drawing.Color.Transparent
        Me.PanelTabView.BackgroundImage = My.Resources.Resources.TabPanelHome
        Me.PanelTabView.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelTabView.Location = New System.Drawing.Point(45, 1)
        Me.PanelTabView.Name = "PanelTabView"
        Me.PanelTabView.Size = New System.Drawing.Size(336, 43)
        Me.PanelTabView.TabIndex = 24
        '
        'ButtonAutoDiscover
        '
        Me.ButtonAutoDiscover.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAutoDiscover.BackColor = System.Drawing.Color.Transparent
        Me.ButtonAutoDiscover.BackgroundImage = My.Resources.Resources.greyAutoDiscover
        Me.ButtonAutoDiscover.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonAutoDiscover.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonAutoDiscover.Enabled = False
        Me.ButtonAutoDiscover.FlatAppearance.BorderSize = 0
        Me.ButtonAutoDiscover.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonAutoDiscover.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonAutoDiscover.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAutoDiscover.Location = New System.Drawing.Point(581, 52)
        Me.ButtonAutoDiscover.Name = "ButtonAutoDiscover"
        Me.ButtonAutoDiscover.Size = New System.Drawing.Size(32, 21)
        Me.ButtonAutoDiscover.TabIndex = 11
        Me.ButtonAutoDiscover.UseVisualStyleBackColor = False
        '
        'ButtonRun
        '
        Me.ButtonRun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRun.BackColor = System.Drawing.Color.Transparent
        Me.ButtonRun.BackgroundImage = My.Resources.Resources.grey_play
        Me.ButtonRun.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonRun.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonRun.Enabled = False
        Me.ButtonRun.FlatAppearance.BorderSize = 0
        Me.ButtonRun.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonRun.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonRun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRun.Location = New System.Drawing.Point(615, 52)
        Me.ButtonRun.Name = "ButtonRun"
        Me.ButtonRun.Size = New System.Drawing.Size(32, 21)
        Me.ButtonRun.TabIndex = 10
        Me.ButtonRun.UseVisualStyleBackColor = False
        '
        'ButtonMeterView
        '
        Me.ButtonMeterView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMeterView.BackColor = System.Drawing.Color.Transparent
        Me.ButtonMeterView.BackgroundImage = My.Resources.Resources.Grey_MeterView1
        Me.ButtonMeterView.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonMeterView.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonMeterView.Enabled = False
        Me.ButtonMeterView.FlatAppearance.BorderSize = 0
        Me.ButtonMeterView.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonMeterView.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonMeterView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMeterView.Location = New System.Drawing.Point(650, 52)
        Me.ButtonMeterView.Name = "ButtonMeterView"
        Me.ButtonMeterView.Size = New System.Drawing.Size(32, 21)
        Me.ButtonMeterView.TabIndex = 11
        Me.ButtonMeterView.UseVisualStyleBackColor = False
        '
        'ButtonListView
        '
        Me.ButtonListView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonListView.BackColor = System.Drawing.Color.Transparent
        Me.ButtonListView.BackgroundImage = My.Resources.Resources.Grey_ListView
        Me.ButtonListView.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonListView.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonListView.Enabled = False
        Me.ButtonListView.FlatAppearance.BorderSize = 0
        Me.ButtonListView.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonListView.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonListView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonListView.Location = New System.Drawing.Point(685, 52)
        Me.ButtonListView.Name = "ButtonListView"
        Me.ButtonListView.Size = New System.Drawing.Size(32, 21)
        Me.ButtonListView.TabIndex = 11
        Me.ButtonListView.UseVisualStyleBackColor = False
        '
        'ButtonGraph
        '
        Me.ButtonGraph.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonGraph.BackColor = System.Drawing.Color.Transparent
        Me.ButtonGraph.BackgroundImage = My.Resources.Resources.grey_Graph
        Me.ButtonGraph.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonGraph.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonGraph.Enabled = False
        Me.ButtonGraph.FlatAppearance.BorderSize = 0
        Me.ButtonGraph.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonGraph.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonGraph.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGraph.Location = New System.Drawing.Point(720, 52)
        Me.ButtonGraph.Name = "ButtonGraph"
        Me.ButtonGraph.Size = New System.Drawing.Size(32, 21)
        Me.ButtonGraph.TabIndex = 6
        Me.ButtonGraph.UseVisualStyleBackColor = False
        '
        'ButtonPressure
        '
        Me.ButtonPressure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPressure.BackColor = System.Drawing.Color.Transparent
        Me.ButtonPressure.BackgroundImage = My.Resources.Resources.L_pressed
        Me.ButtonPressure.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonPressure.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonPressure.FlatAppearance.BorderSize = 0
        Me.ButtonPressure.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonPressure.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonPressure.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPressure.Location = New System.Drawing.Point(316, 48)
        Me.ButtonPressure.Name = "ButtonPressure"
        Me.ButtonPressure.Size = New System.Drawing.Size(43, 28)
        Me.ButtonPressure.TabIndex = 6
        Me.ButtonPressure.UseVisualStyleBackColor = False
        Me.ButtonPressure.Visible = False
        '
        'ButtonTemperature
        '
        Me.ButtonTemperature.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonTemperature.BackColor = System.Drawing.Color.Transparent
        Me.ButtonTemperature.BackgroundImage = My.Resources.Resources.Tpressed1
        Me.ButtonTemperature.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonTemperature.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonTemperature.FlatAppearance.BorderSize = 0
        Me.ButtonTemperature.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonTemperature.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonTemperature.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTemperature.Location = New System.Drawing.Point(364, 48)
        Me.ButtonTemperature.Name = "ButtonTemperature"
        Me.ButtonTemperature.Size = New System.Drawing.Size(43, 28)
        Me.ButtonTemperature.TabIndex = 6
        Me.ButtonTemperature.UseVisualStyleBackColor = False
        Me.ButtonTemperature.Visible = False
        '
        'ButtonConductivity
        '
        Me.ButtonConductivity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonConductivity.BackColor = System.Drawing.Color.Transparent
        Me.ButtonConductivity.BackgroundImage = My.Resources.Resources.Cpressed1
        Me.ButtonConductivity.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonConductivity.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonConductivity.FlatAppearance.BorderSize = 0
        Me.ButtonConductivity.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonConductivity.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonConductivity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonConductivity.Location = New System.Drawing.Point(412, 48)
        Me.ButtonConductivity.Name = "ButtonConductivity"
        Me.ButtonConductivity.Size = New System.Drawing.Size(43, 28)
        Me.ButtonConductivity.TabIndex = 6
        Me.ButtonConductivity.UseVisualStyleBackColor = False
        Me.ButtonConductivity.Visible = False
        '
        'ButtonPCTime
        '
        Me.ButtonPCTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPCTime.BackColor = System.Drawing.Color.Transparent
        Me.ButtonPCTime.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonPCTime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonPCTime.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(158, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.ButtonPCTime.FlatAppearance.BorderSize = 0
        Me.ButtonPCTime.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonPCTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPCTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold)
        Me.ButtonPCTime.ForeColor = System.Drawing.Color.White
        Me.ButtonPCTime.Location = New System.Drawing.Point(597, 16)
        Me.ButtonPCTime.Name = "ButtonPCTime"
        Me.ButtonPCTime.Size = New System.Drawing.Size(168, 27)
        Me.ButtonPCTime.TabIndex = 9
        Me.ButtonPCTime.Text = "Button1"
        Me.ButtonPCTime.UseVisualStyleBackColor = False
        '
        'LabelSaveFileName
        '
        Me.LabelSaveFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelSaveFileName.AutoSize = True
        Me.LabelSaveFileName.BackColor = System.Drawing.Color.Transparent
        Me.LabelSaveFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSaveFileName.ForeColor = System.Drawing.Color.White
        Me.LabelSaveFileName.Location = New System.Drawing.Point(34, 54)
        Me.LabelSaveFileName.Name = "LabelSaveFileName"
        Me.LabelSaveFileName.Size = New System.Drawing.Size(49, 16)
        Me.LabelSaveFileName.TabIndex = 28
        Me.LabelSaveFileName.Text = "Label1"
        Me.LabelSaveFileName.Visible = False
        '
        'PanelCenter
        '
        Me.PanelCenter.BackColor = System.Drawing.Color.Transparent
        Me.PanelCenter.BackgroundImage = My.Resources.Resources.TruWareCenter
        Me.PanelCenter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelCenter.Controls.Add(Me.PanelGraphControl)
        Me.PanelCenter.Location = New System.Drawing.Point(0, 80)
        Me.PanelCenter.Name = "PanelCenter"
        Me.PanelCenter.Size = New System.Drawing.Size(771, 437)
        Me.PanelCenter.TabIndex = 33
        '
        'PanelGraphControl
        '
        Me.PanelGraphControl.Controls.Add(Me.PanelMainGraph)
        Me.PanelGraphControl.Controls.Add(Me.AxiPlotTemperature)
        Me.PanelGraphControl.Controls.Add(Me.PictureBoxChooseParameter)
        Me.PanelGraphControl.Controls.Add(Me.AxiPlotConductivity)
        Me.PanelGraphControl.Controls.Add(Me.PanelName)
        Me.PanelGraphControl.Controls.Add(Me.AxiPlotPressure)
        Me.PanelGraphControl.Location = New System.Drawing.Point(0, 0)
        Me.PanelGraphControl.Name = "PanelGraphControl"
        Me.PanelGraphControl.Size = New System.Drawing.Size(771, 436)
        Me.PanelGraphControl.TabIndex = 31
        Me.PanelGraphControl.Visible = False
        '
        'PanelMainGraph
        '
        Me.PanelMainGraph.BackColor = System.Drawing.Color.DodgerBlue
        Me.PanelMainGraph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelMainGraph.Controls.Add(Me.PanelTrans16)
        Me.PanelMainGraph.Controls.Add(Me.PanelTrans14)
        Me.PanelMainGraph.Controls.Add(Me.PanelTrans4)
        Me.PanelMainGraph.Controls.Add(Me.PanelTrans15)
        Me.PanelMainGraph.Controls.Add(Me.PanelTrans13)
        Me.PanelMainGraph.Controls.Add(Me.PanelTrans11)
        Me.PanelMainGraph.Controls.Add(Me.PanelTrans12)
        Me.PanelMainGraph.Controls.Add(Me.PanelTrans10)
        Me.PanelMainGraph.Controls.Add(Me.PanelTrans8)
        Me.PanelMainGraph.Controls.Add(Me.PanelTrans9)
        Me.PanelMainGraph.Controls.Add(Me.PanelTrans7)
        Me.PanelMainGraph.Controls.Add(Me.PanelTrans5)
        Me.PanelMainGraph.Controls.Add(Me.PanelTrans6)
        Me.PanelMainGraph.Controls.Add(Me.PanelTrans2)
        Me.PanelMainGraph.Controls.Add(Me.Paneltrans3)
        Me.PanelMainGraph.Controls.Add(Me.PanelTrans1)
        Me.PanelMainGraph.ForeColor = System.Drawing.Color.Black
        Me.PanelMainGraph.Location = New System.Drawing.Point(26, 60)
        Me.PanelMainGraph.Name = "PanelMainGraph"
        Me.PanelMainGraph.Size = New System.Drawing.Size(124, 314)
        Me.PanelMainGraph.TabIndex = 20
        Me.PanelMainGraph.Visible = False
        '
        'PanelTrans16
        '
        Me.PanelTrans16.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans16.Controls.Add(Me.CheckBoxTransducer16)
        Me.PanelTrans16.Controls.Add(Me.LabelLegend16)
        Me.PanelTrans16.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans16.Location = New System.Drawing.Point(0, 255)
        Me.PanelTrans16.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans16.Name = "PanelTrans16"
        Me.PanelTrans16.Size = New System.Drawing.Size(122, 17)
        Me.PanelTrans16.TabIndex = 33
        '
        'CheckBoxTransducer16
        '
        Me.CheckBoxTransducer16.AutoSize = True
        Me.CheckBoxTransducer16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer16.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer16.Location = New System.Drawing.Point(3, 0)
        Me.CheckBoxTransducer16.Name = "CheckBoxTransducer16"
        Me.CheckBoxTransducer16.Size = New System.Drawing.Size(102, 19)
        Me.CheckBoxTransducer16.TabIndex = 3
        Me.CheckBoxTransducer16.Text = "Transducer16"
        Me.CheckBoxTransducer16.UseVisualStyleBackColor = True
        '
        'LabelLegend16
        '
        Me.LabelLegend16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelLegend16.Enabled = False
        Me.LabelLegend16.Location = New System.Drawing.Point(101, 5)
        Me.LabelLegend16.Name = "LabelLegend16"
        Me.LabelLegend16.Size = New System.Drawing.Size(16, 9)
        Me.LabelLegend16.TabIndex = 6
        '
        'PanelTrans14
        '
        Me.PanelTrans14.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans14.Controls.Add(Me.CheckBoxTransducer14)
        Me.PanelTrans14.Controls.Add(Me.LabelLegend14)
        Me.PanelTrans14.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans14.Location = New System.Drawing.Point(0, 221)
        Me.PanelTrans14.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans14.Name = "PanelTrans14"
        Me.PanelTrans14.Size = New System.Drawing.Size(122, 17)
        Me.PanelTrans14.TabIndex = 31
        '
        'CheckBoxTransducer14
        '
        Me.CheckBoxTransducer14.AutoSize = True
        Me.CheckBoxTransducer14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer14.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer14.Location = New System.Drawing.Point(3, 0)
        Me.CheckBoxTransducer14.Name = "CheckBoxTransducer14"
        Me.CheckBoxTransducer14.Size = New System.Drawing.Size(102, 19)
        Me.CheckBoxTransducer14.TabIndex = 1
        Me.CheckBoxTransducer14.Text = "Transducer14"
        Me.CheckBoxTransducer14.UseVisualStyleBackColor = True
        '
        'LabelLegend14
        '
        Me.LabelLegend14.BackColor = System.Drawing.Color.Yellow
        Me.LabelLegend14.Enabled = False
        Me.LabelLegend14.Location = New System.Drawing.Point(101, 5)
        Me.LabelLegend14.Name = "LabelLegend14"
        Me.LabelLegend14.Size = New System.Drawing.Size(16, 9)
        Me.LabelLegend14.TabIndex = 6
        '
        'PanelTrans4
        '
        Me.PanelTrans4.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans4.Controls.Add(Me.CheckBoxTransducer4)
        Me.PanelTrans4.Controls.Add(Me.LabelLegend4)
        Me.PanelTrans4.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans4.Location = New System.Drawing.Point(0, 51)
        Me.PanelTrans4.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans4.Name = "PanelTrans4"
        Me.PanelTrans4.Size = New System.Drawing.Size(122, 17)
        Me.PanelTrans4.TabIndex = 21
        '
        'CheckBoxTransducer4
        '
        Me.CheckBoxTransducer4.AutoSize = True
        Me.CheckBoxTransducer4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer4.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer4.Location = New System.Drawing.Point(3, 1)
        Me.CheckBoxTransducer4.Name = "CheckBoxTransducer4"
        Me.CheckBoxTransducer4.Size = New System.Drawing.Size(95, 19)
        Me.CheckBoxTransducer4.TabIndex = 3
        Me.CheckBoxTransducer4.Text = "Transducer4"
        Me.CheckBoxTransducer4.UseVisualStyleBackColor = True
        '
        'LabelLegend4
        '
        Me.LabelLegend4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelLegend4.Enabled = False
        Me.LabelLegend4.Location = New System.Drawing.Point(101, 5)
        Me.LabelLegend4.Name = "LabelLegend4"
        Me.LabelLegend4.Size = New System.Drawing.Size(16, 9)
        Me.LabelLegend4.TabIndex = 6
        '
        'PanelTrans15
        '
        Me.PanelTrans15.BackColor = System.Drawing.Color.White
        Me.PanelTrans15.Controls.Add(Me.CheckBoxTransducer15)
        Me.PanelTrans15.Controls.Add(Me.LabelLegend15)
        Me.PanelTrans15.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans15.Location = New System.Drawing.Point(0, 238)
        Me.PanelTrans15.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans15.Name = "PanelTrans15"
        Me.PanelTrans15.Size = New System.Drawing.Size(122, 17)
        Me.PanelTrans15.TabIndex = 32
        '
        'CheckBoxTransducer15
        '
        Me.CheckBoxTransducer15.AutoSize = True
        Me.CheckBoxTransducer15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer15.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer15.Location = New System.Drawing.Point(3, 0)
        Me.CheckBoxTransducer15.Name = "CheckBoxTransducer15"
        Me.CheckBoxTransducer15.Size = New System.Drawing.Size(102, 19)
        Me.CheckBoxTransducer15.TabIndex = 2
        Me.CheckBoxTransducer15.Text = "Transducer15"
        Me.CheckBoxTransducer15.UseVisualStyleBackColor = True
        '
        'LabelLegend15
        '
        Me.LabelLegend15.BackColor = System.Drawing.Color.Blue
        Me.LabelLegend15.Enabled = False
        Me.LabelLegend15.Location = New System.Drawing.Point(101, 5)
        Me.LabelLegend15.Name = "LabelLegend15"
        Me.LabelLegend15.Size = New System.Drawing.Size(16, 9)
        Me.LabelLegend15.TabIndex = 6
        '
        'PanelTrans13
        '
        Me.PanelTrans13.BackColor = System.Drawing.Color.White
        Me.PanelTrans13.Controls.Add(Me.CheckBoxTransducer13)
        Me.PanelTrans13.Controls.Add(Me.LabelLegend13)
        Me.PanelTrans13.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans13.Location = New System.Drawing.Point(0, 204)
        Me.PanelTrans13.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans13.Name = "PanelTrans13"
        Me.PanelTrans13.Size = New System.Drawing.Size(122, 17)
        Me.PanelTrans13.TabIndex = 30
        '
        'CheckBoxTransducer13
        '
        Me.CheckBoxTransducer13.AutoSize = True
        Me.CheckBoxTransducer13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer13.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer13.Location = New System.Drawing.Point(3, 0)
        Me.CheckBoxTransducer13.Name = "CheckBoxTransducer13"
        Me.CheckBoxTransducer13.Size = New System.Drawing.Size(102, 19)
        Me.CheckBoxTransducer13.TabIndex = 0
        Me.CheckBoxTransducer13.Text = "Transducer13"
        Me.CheckBoxTransducer13.UseVisualStyleBackColor = True
        '
        'LabelLegend13
        '
        Me.LabelLegend13.BackColor = System.Drawing.Color.Red
        Me.LabelLegend13.Enabled = False
        Me.LabelLegend13.Location = New System.Drawing.Point(101, 5)
        Me.LabelLegend13.Name = "LabelLegend13"
        Me.LabelLegend13.Size = New System.Drawing.Size(16, 9)
        Me.LabelLegend13.TabIndex = 6
        '
        'PanelTrans11
        '
        Me.PanelTrans11.BackColor = System.Drawing.Color.White
        Me.PanelTrans11.Controls.Add(Me.CheckBoxTransducer11)
        Me.PanelTrans11.Controls.Add(Me.LabelLegend11)
        Me.PanelTrans11.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans11.Location = New System.Drawing.Point(0, 170)
        Me.PanelTrans11.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans11.Name = "PanelTrans11"
        Me.PanelTrans11.Size = New System.Drawing.Size(122, 17)
        Me.PanelTrans11.TabIndex = 28
        '
        'CheckBoxTransducer11
        '
        Me.CheckBoxTransducer11.AutoSize = True
        Me.CheckBoxTransducer11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer11.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer11.Location = New System.Drawing.Point(3, 1)
        Me.CheckBoxTransducer11.Name = "CheckBoxTransducer11"
        Me.CheckBoxTransducer11.Size = New System.Drawing.Size(102, 19)
        Me.CheckBoxTransducer11.TabIndex = 4
        Me.CheckBoxTransducer11.Text = "Transducer11"
        Me.CheckBoxTransducer11.UseVisualStyleBackColor = True
        '
        'LabelLegend11
        '
        Me.LabelLegend11.BackColor = System.Drawing.Color.Cyan
        Me.LabelLegend11.Enabled = False
        Me.LabelLegend11.Location = New System.Drawing.Point(101, 5)
        Me.LabelLegend11.Name = "LabelLegend11"
        Me.LabelLegend11.Size = New System.Drawing.Size(16, 9)
        Me.LabelLegend11.TabIndex = 6
        '
        'PanelTrans12
        '
        Me.PanelTrans12.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans12.Controls.Add(Me.LabelLegend12)
        Me.PanelTrans12.Controls.Add(Me.CheckBoxTransducer12)
        Me.PanelTrans12.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans12.Location = New System.Drawing.Point(0, 187)
        Me.PanelTrans12.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans12.Name = "PanelTrans12"
        Me.PanelTrans12.Size = New System.Drawing.Size(122, 17)
        Me.PanelTrans12.TabIndex = 29
        '
        'LabelLegend12
        '
        Me.LabelLegend12.BackColor = System.Drawing.Color.White
        Me.LabelLegend12.Enabled = False
        Me.LabelLegend12.Location = New System.Drawing.Point(101, 5)
        Me.LabelLegend12.Name = "LabelLegend12"
        Me.LabelLegend12.Size = New System.Drawing.Size(16, 9)
        Me.LabelLegend12.TabIndex = 6
        '
        'CheckBoxTransducer12
        '
        Me.CheckBoxTransducer12.AutoSize = True
        Me.CheckBoxTransducer12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer12.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer12.Location = New System.Drawing.Point(3, 0)
        Me.CheckBoxTransducer12.Name = "CheckBoxTransducer12"
        Me.CheckBoxTransducer12.Size = New System.Drawing.Size(102, 19)
        Me.CheckBoxTransducer12.TabIndex = 5
        Me.CheckBoxTransducer12.Text = "Transducer12"
        Me.CheckBoxTransducer12.UseVisualStyleBackColor = True
        '
        'PanelTrans10
        '
        Me.PanelTrans10.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans10.Controls.Add(Me.CheckBoxTransducer10)
        Me.PanelTrans10.Controls.Add(Me.LabelLegend10)
        Me.PanelTrans10.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans10.Location = New System.Drawing.Point(0, 153)
        Me.PanelTrans10.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans10.Name = "PanelTrans10"
        Me.PanelTrans10.Size = New System.Drawing.Size(122, 17)
        Me.PanelTrans10.TabIndex = 27
        '
        'CheckBoxTransducer10
        '
        Me.CheckBoxTransducer10.AutoSize = True
        Me.CheckBoxTransducer10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer10.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer10.Location = New System.Drawing.Point(3, 0)
        Me.CheckBoxTransducer10.Name = "CheckBoxTransducer10"
        Me.CheckBoxTransducer10.Size = New System.Drawing.Size(102, 19)
        Me.CheckBoxTransducer10.TabIndex = 3
        Me.CheckBoxTransducer10.Text = "Transducer10"
        Me.CheckBoxTransducer10.UseVisualStyleBackColor = True
        '
        'LabelLegend10
        '
        Me.LabelLegend10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelLegend10.Enabled = False
        Me.LabelLegend10.Location = New System.Drawing.Point(101, 3)
        Me.LabelLegend10.Name = "LabelLegend10"
        Me.LabelLegend10.Size = New System.Drawing.Size(16, 9)
        Me.LabelLegend10.TabIndex = 6
        '
        'PanelTrans8
        '
        Me.PanelTrans8.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans8.Controls.Add(Me.CheckBoxTransducer8)
        Me.PanelTrans8.Controls.Add(Me.LabelLegend8)
        Me.PanelTrans8.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans8.Location = New System.Drawing.Point(0, 119)
        Me.PanelTrans8.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans8.Name = "PanelTrans8"
        Me.PanelTrans8.Size = New System.Drawing.Size(122, 17)
        Me.PanelTrans8.TabIndex = 25
        '
        'CheckBoxTransducer8
        '
        Me.CheckBoxTransducer8.AutoSize = True
        Me.CheckBoxTransducer8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer8.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer8.Location = New System.Drawing.Point(3, 0)
        Me.CheckBoxTransducer8.Name = "CheckBoxTransducer8"
        Me.CheckBoxTransducer8.Size = New System.Drawing.Size(95, 19)
        Me.CheckBoxTransducer8.TabIndex = 1
        Me.CheckBoxTransducer8.Text = "Transducer8"
        Me.CheckBoxTransducer8.UseVisualStyleBackColor = True
        '
        'LabelLegend8
        '
        Me.LabelLegend8.BackColor = System.Drawing.Color.Yellow
        Me.LabelLegend8.Enabled = False
        Me.LabelLegend8.Location = New System.Drawing.Point(101, 5)
        Me.LabelLegend8.Name = "LabelLegend8"
        Me.LabelLegend8.Size = New System.Drawing.Size(16, 9)
        Me.LabelLegend8.TabIndex = 6
        '
        'PanelTrans9
        '
        Me.PanelTrans9.BackColor = System.Drawing.Color.White
        Me.PanelTrans9.Controls.Add(Me.CheckBoxTransducer9)
        Me.PanelTrans9.Controls.Add(Me.LabelLegend9)
        Me.PanelTrans9.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans9.Location = New System.Drawing.Point(0, 136)
        Me.PanelTrans9.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans9.Name = "PanelTrans9"
        Me.PanelTrans9.Size = New System.Drawing.Size(122, 17)
        Me.PanelTrans9.TabIndex = 26
        '
        'CheckBoxTransducer9
        '
        Me.CheckBoxTransducer9.AutoSize = True
        Me.CheckBoxTransducer9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer9.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer9.Location = New System.Drawing.Point(3, 0)
        Me.CheckBoxTransducer9.Name = "CheckBoxTransducer9"
        Me.CheckBoxTransducer9.Size = New System.Drawing.Size(95, 19)
        Me.CheckBoxTransducer9.TabIndex = 2
        Me.CheckBoxTransducer9.Text = "Transducer9"
        Me.CheckBoxTransducer9.UseVisualStyleBackColor = True
        '
        'LabelLegend9
        '
        Me.LabelLegend9.BackColor = System.Drawing.Color.Blue
        Me.LabelLegend9.Enabled = False
        Me.LabelLegend9.Location = New System.Drawing.Point(101, 5)
        Me.LabelLegend9.Name = "LabelLegend9"
        Me.LabelLegend9.Size = New System.Drawing.Size(16, 9)
        Me.LabelLegend9.TabIndex = 6
        '
        'PanelTrans7
        '
        Me.PanelTrans7.BackColor = System.Drawing.Color.White
        Me.PanelTrans7.Controls.Add(Me.CheckBoxTransducer7)
        Me.PanelTrans7.Controls.Add(Me.LabelLegend7)
        Me.PanelTrans7.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans7.Location = New System.Drawing.Point(0, 102)
        Me.PanelTrans7.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans7.Name = "PanelTrans7"
        Me.PanelTrans7.Size = New System.Drawing.Size(122, 17)
        Me.PanelTrans7.TabIndex = 24
        '
        'CheckBoxTransducer7
        '
        Me.CheckBoxTransducer7.AutoSize = True
        Me.CheckBoxTransducer7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer7.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer7.Location = New System.Drawing.Point(3, 0)
        Me.CheckBoxTransducer7.Name = "CheckBoxTransducer7"
        Me.CheckBoxTransducer7.Size = New System.Drawing.Size(95, 19)
        Me.CheckBoxTransducer7.TabIndex = 0
        Me.CheckBoxTransducer7.Text = "Transducer7"
        Me.CheckBoxTransducer7.UseVisualStyleBackColor = True
        '
        'LabelLegend7
        '
        Me.LabelLegend7.BackColor = System.Drawing.Color.Red
        Me.LabelLegend7.Enabled = False
        Me.LabelLegend7.Location = New System.Drawing.Point(101, 5)
        Me.LabelLegend7.Name = "LabelLegend7"
        Me.LabelLegend7.Size = New System.Drawing.Size(16, 9)
        Me.LabelLegend7.TabIndex = 6
        '
        'PanelTrans5
        '
        Me.PanelTrans5.BackColor = System.Drawing.Color.White
        Me.PanelTrans5.Controls.Add(Me.CheckBoxTransducer5)
        Me.PanelTrans5.Controls.Add(Me.LabelLegend5)
        Me.PanelTrans5.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans5.Location = New System.Drawing.Point(0, 68)
        Me.PanelTrans5.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans5.Name = "PanelTrans5"
        Me.PanelTrans5.Size = New System.Drawing.Size(122, 17)
        Me.PanelTrans5.TabIndex = 22
        '
        'CheckBoxTransducer5
        '
        Me.CheckBoxTransducer5.AutoSize = True
        Me.CheckBoxTransducer5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer5.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer5.Location = New System.Drawing.Point(3, 0)
        Me.CheckBoxTransducer5.Name = "CheckBoxTransducer5"
        Me.CheckBoxTransducer5.Size = New System.Drawing.Size(95, 19)
        Me.CheckBoxTransducer5.TabIndex = 4
        Me.CheckBoxTransducer5.Text = "Transducer5"
        Me.CheckBoxTransducer5.UseVisualStyleBackColor = True
        '
        'LabelLegend5
        '
        Me.LabelLegend5.BackColor = System.Drawing.Color.Cyan
        Me.LabelLegend5.Enabled = False
        Me.LabelLegend5.Location = New System.Drawing.Point(101, 5)
        Me.LabelLegend5.Name = "LabelLegend5"
        Me.LabelLegend5.Size = New System.Drawing.Size(16, 9)
        Me.LabelLegend5.TabIndex = 6
        '
        'PanelTrans6
        '
        Me.PanelTrans6.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans6.Controls.Add(Me.LabelLegend6)
        Me.PanelTrans6.Controls.Add(Me.CheckBoxTransducer6)
        Me.PanelTrans6.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans6.Location = New System.Drawing.Point(0, 85)
        Me.PanelTrans6.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans6.Name = "PanelTrans6"
        Me.PanelTrans6.Size = New System.Drawing.Size(122, 17)
        Me.PanelTrans6.TabIndex = 23
        '
        'LabelLegend6
        '
        Me.LabelLegend6.BackColor = System.Drawing.Color.White
        Me.LabelLegend6.Enabled = False
        Me.LabelLegend6.Location = New System.Drawing.Point(101, 5)
        Me.LabelLegend6.Name = "LabelLegend6"
        Me.LabelLegend6.Size = New System.Drawing.Size(16, 9)
        Me.LabelLegend6.TabIndex = 6
        '
        'CheckBoxTransducer6
        '
        Me.CheckBoxTransducer6.AutoSize = True
        Me.CheckBoxTransducer6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer6.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer6.Location = New System.Drawing.Point(3, 0)
        Me.CheckBoxTransducer6.Name = "CheckBoxTransducer6"
        Me.CheckBoxTransducer6.Size = New System.Drawing.Size(95, 19)
        Me.CheckBoxTransducer6.TabIndex = 5
        Me.CheckBoxTransducer6.Text = "Transducer6"
        Me.CheckBoxTransducer6.UseVisualStyleBackColor = True
        '
        'PanelTrans2
        '
        Me.PanelTrans2.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTrans2.Controls.Add(Me.CheckBoxTransducer2)
        Me.PanelTrans2.Controls.Add(Me.LabelLegend2)
        Me.PanelTrans2.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans2.Location = New System.Drawing.Point(0, 17)
        Me.PanelTrans2.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans2.Name = "PanelTrans2"
        Me.PanelTrans2.Size = New System.Drawing.Size(122, 17)
        Me.PanelTrans2.TabIndex = 20
        '
        'CheckBoxTransducer2
        '
        Me.CheckBoxTransducer2.AutoSize = True
        Me.CheckBoxTransducer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer2.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer2.Location = New System.Drawing.Point(3, 0)
        Me.CheckBoxTransducer2.Name = "CheckBoxTransducer2"
        Me.CheckBoxTransducer2.Size = New System.Drawing.Size(95, 19)
        Me.CheckBoxTransducer2.TabIndex = 1
        Me.CheckBoxTransducer2.Text = "Transducer2"
        Me.CheckBoxTransducer2.UseVisualStyleBackColor = True
        '
        'LabelLegend2
        '
        Me.LabelLegend2.BackColor = System.Drawing.Color.Yellow
        Me.LabelLegend2.Enabled = False
        Me.LabelLegend2.Location = New System.Drawing.Point(101, 5)
        Me.LabelLegend2.Name = "LabelLegend2"
        Me.LabelLegend2.Size = New System.Drawing.Size(16, 9)
        Me.LabelLegend2.TabIndex = 6
        '
        'Paneltrans3
        '
        Me.Paneltrans3.BackColor = System.Drawing.Color.White
        Me.Paneltrans3.Controls.Add(Me.CheckBoxTransducer3)
        Me.Paneltrans3.Controls.Add(Me.LabelLegend3)
        Me.Paneltrans3.ForeColor = System.Drawing.Color.Black
        Me.Paneltrans3.Location = New System.Drawing.Point(0, 34)
        Me.Paneltrans3.MinimumSize = New System.Drawing.Size(0, 17)
        Me.Paneltrans3.Name = "Paneltrans3"
        Me.Paneltrans3.Size = New System.Drawing.Size(122, 17)
        Me.Paneltrans3.TabIndex = 20
        '
        'CheckBoxTransducer3
        '
        Me.CheckBoxTransducer3.AutoSize = True
        Me.CheckBoxTransducer3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer3.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer3.Location = New System.Drawing.Point(3, 0)
        Me.CheckBoxTransducer3.Name = "CheckBoxTransducer3"
        Me.CheckBoxTransducer3.Size = New System.Drawing.Size(95, 19)
        Me.CheckBoxTransducer3.TabIndex = 2
        Me.CheckBoxTransducer3.Text = "Transducer3"
        Me.CheckBoxTransducer3.UseVisualStyleBackColor = True
        '
        'LabelLegend3
        '
        Me.LabelLegend3.BackColor = System.Drawing.Color.Blue
        Me.LabelLegend3.Enabled = False
        Me.LabelLegend3.Location = New System.Drawing.Point(101, 5)
        Me.LabelLegend3.Name = "LabelLegend3"
        Me.LabelLegend3.Size = New System.Drawing.Size(16, 9)
        Me.LabelLegend3.TabIndex = 6
        '
        'PanelTrans1
        '
        Me.PanelTrans1.BackColor = System.Drawing.Color.White
        Me.PanelTrans1.Controls.Add(Me.CheckBoxTransducer1)
        Me.PanelTrans1.Controls.Add(Me.LabelLegend1)
        Me.PanelTrans1.ForeColor = System.Drawing.Color.Black
        Me.PanelTrans1.Location = New System.Drawing.Point(0, 0)
        Me.PanelTrans1.MinimumSize = New System.Drawing.Size(0, 17)
        Me.PanelTrans1.Name = "PanelTrans1"
        Me.PanelTrans1.Size = New System.Drawing.Size(122, 17)
        Me.PanelTrans1.TabIndex = 19
        '
        'CheckBoxTransducer1
        '
        Me.CheckBoxTransducer1.AutoSize = True
        Me.CheckBoxTransducer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTransducer1.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxTransducer1.Location = New System.Drawing.Point(3, 0)
        Me.CheckBoxTransducer1.MaximumSize = New System.Drawing.Size(200, 50)
        Me.CheckBoxTransducer1.Name = "CheckBoxTransducer1"
        Me.CheckBoxTransducer1.Size = New System.Drawing.Size(95, 19)
        Me.CheckBoxTransducer1.TabIndex = 0
        Me.CheckBoxTransducer1.Text = "Transducer1"
        Me.CheckBoxTransducer1.UseVisualStyleBackColor = True
        '
        'LabelLegend1
        '
        Me.LabelLegend1.BackColor = System.Drawing.Color.Red
        Me.LabelLegend1.Enabled = False
        Me.LabelLegend1.Location = New System.Drawing.Point(101, 3)
        Me.LabelLegend1.Name = "LabelLegend1"
        Me.LabelLegend1.Size = New System.Drawing.Size(16, 9)
        Me.LabelLegend1.TabIndex = 6
        '
        'AxiPlotTemperature
        '
        Me.AxiPlotTemperature.Enabled = True
        Me.AxiPlotTemperature.Location = New System.Drawing.Point(641, 32)
        Me.AxiPlotTemperature.Name = "AxiPlotTemperature"
        Me.AxiPlotTemperature.OcxState = CType(resources.GetObject("AxiPlotTemperature.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxiPlotTemperature.Size = New System.Drawing.Size(41, 98)
        Me.AxiPlotTemperature.TabIndex = 4
        Me.AxiPlotTemperature.Visible = False
        '
        'PictureBoxChooseParameter
        '
        Me.PictureBoxChooseParameter.BackgroundImage = My.Resources.Resources.Chooseparametericon
        Me.PictureBoxChooseParameter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxChooseParameter.Location = New System.Drawing.Point(225, 112)
        Me.PictureBoxChooseParameter.Name = "PictureBoxChooseParameter"
        Me.PictureBoxChooseParameter.Size = New System.Drawing.Size(315, 195)
        Me.PictureBoxChooseParameter.TabIndex = 30
        Me.PictureBoxChooseParameter.TabStop = False
        Me.PictureBoxChooseParameter.Visible = False
        '
        'AxiPlotConductivity
        '
        Me.AxiPlotConductivity.Enabled = True
        Me.AxiPlotConductivity.Location = New System.Drawing.Point(357, 255)
        Me.AxiPlotConductivity.Name = "AxiPlotConductivity"
        Me.AxiPlotConductivity.OcxState = CType(resources.GetObject("AxiPlotConductivity.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxiPlotConductivity.Size = New System.Drawing.Size(200, 79)
        Me.AxiPlotConductivity.TabIndex = 5
        Me.AxiPlotConductivity.Visible = False
        '
        'PanelName
        '
        Me.PanelName.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.PanelName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelName.Controls.Add(Me.PictureBox1)
        Me.PanelName.Controls.Add(Me.CheckBoxAllTransducer)
        Me.PanelName.Location = New System.Drawing.Point(26, 29)
        Me.PanelName.MinimumSize = New System.Drawing.Size(2, 17)
        Me.PanelName.Name = "PanelName"
        Me.PanelName.Size = New System.Drawing.Size(124, 31)
        Me.PanelName.TabIndex = 23
        Me.PanelName.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.NameSlNo
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(40, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(38, 30)
        Me.PictureBox1.TabIndex = 23
        Me.PictureBox1.TabStop = False
        '
        'CheckBoxAllTransducer
        '
        Me.CheckBoxAllTransducer.AutoSize = True
        Me.CheckBoxAllTransducer.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAllTransducer.Checked = True
        Me.CheckBoxAllTransducer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAllTransducer.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxAllTransducer.Location = New System.Drawing.Point(3, 3)
        Me.CheckBoxAllTransducer.MinimumSize = New System.Drawing.Size(0, 22)
        Me.CheckBoxAllTransducer.Name = "CheckBoxAllTransducer"
        Me.CheckBoxAllTransducer.Size = New System.Drawing.Size(15, 22)
        Me.CheckBoxAllTransducer.TabIndex = 22
        Me.CheckBoxAllTransducer.UseVisualStyleBackColor = False
        '
        'AxiPlotPressure
        '
        Me.AxiPlotPressure.Enabled = True
        Me.AxiPlotPressure.Location = New System.Drawing.Point(195, 200)
        Me.AxiPlotPressure.Name = "AxiPlotPressure"
        Me.AxiPlotPressure.OcxState = CType(resources.GetObject("AxiPlotPressure.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxiPlotPressure.Size = New System.Drawing.Size(298, 49)
        Me.AxiPlotPressure.TabIndex = 1
        Me.AxiPlotPressure.Visible = False
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(770, 550)
        Me.Controls.Add(Me.DormeRex1)
        Me.Controls.Add(Me.PanelBottom)
        Me.Controls.Add(Me.PanelTop)
        Me.Controls.Add(Me.PanelCenter)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(750, 478)
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TruWare v1.90"
        Me.ContextMenuStripTransInfo.ResumeLayout(False)
        Me.ContextMenuStripConfigure.ResumeLayout(False)
        Me.ContextMenuStripData.ResumeLayout(False)
        Me.ContextMenuStripGraphZoom.ResumeLayout(False)
        Me.PanelBottom.ResumeLayout(False)
        Me.PanelBottom.PerformLayout()
        Me.PanelTop.ResumeLayout(False)
        Me.PanelTop.PerformLayout()
        Me.PanelCenter.ResumeLayout(False)
        Me.PanelGraphControl.ResumeLayout(False)
        Me.PanelMainGraph.ResumeLayout(False)
        Me.PanelTrans16.ResumeLayout(False)
        Me.PanelTrans16.PerformLayout()
        Me.PanelTrans14.ResumeLayout(False)
        Me.PanelTrans14.PerformLayout()
        Me.PanelTrans4.ResumeLayout(False)
        Me.PanelTrans4.PerformLayout()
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
        Me.PanelTrans2.ResumeLayout(False)
        Me.PanelTrans2.PerformLayout()
        Me.Paneltrans3.ResumeLayout(False)
        Me.Paneltrans3.PerformLayout()
        Me.PanelTrans1.ResumeLayout(False)
        Me.PanelTrans1.PerformLayout()
        CType(Me.AxiPlotTemperature, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxChooseParameter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxiPlotConductivity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelName.ResumeLayout(False)
        Me.PanelName.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxiPlotPressure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
