<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DownloadSWUpdate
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
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.LabelNewVerAvailable = New System.Windows.Forms.Label()
        Me.Panel1 = New Ixrinia.PSIPanel()
        Me.ButtonDownload = New System.Windows.Forms.Button()
        Me.CheckBoxUpdateSoftware = New System.Windows.Forms.CheckBox()
        Me.DataGridViewFirmwareUpdate = New Ixrinia.PSIDataGridView()
        Me.SelectFWUpdate = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FirmwareName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabelFWUpdates = New System.Windows.Forms.Label()
        Me.PictureBoxBusy = New System.Windows.Forms.PictureBox()
        Me.BackgroundWorkerDownload = New System.ComponentModel.BackgroundWorker()
        Me.LabelUpdateDownloaded = New System.Windows.Forms.Label()
        Me.LabelNoSWUpdate = New System.Windows.Forms.Label()
        Me.LabelNoFWUpdate = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridViewFirmwareUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxBusy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelStatus
        '
        Me.LabelStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelStatus.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatus.Location = New System.Drawing.Point(-19, 175)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(409, 53)
        Me.LabelStatus.TabIndex = 3
        Me.LabelStatus.Text = "Please wait while the Software is downloading updates..."
        Me.LabelStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNewVerAvailable
        '
        Me.LabelNewVerAvailable.AutoSize = True
        Me.LabelNewVerAvailable.BackColor = System.Drawing.Color.White
        Me.LabelNewVerAvailable.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNewVerAvailable.Location = New System.Drawing.Point(1, 7)
        Me.LabelNewVerAvailable.Name = "LabelNewVerAvailable"
        Me.LabelNewVerAvailable.Size = New System.Drawing.Size(133, 19)
        Me.LabelNewVerAvailable.TabIndex = 0
        Me.LabelNewVerAvailable.Text = "Download Update"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.LabelNewVerAvailable)
        Me.Panel1.Location = New System.Drawing.Point(-4, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(408, 32)
        Me.Panel1.TabIndex = 5
        '
        'ButtonDownload
        '
        Me.ButtonDownload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonDownload.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ButtonDownload.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDownload.Location = New System.Drawing.Point(317, 244)
        Me.ButtonDownload.Name = "ButtonDownload"
        Me.ButtonDownload.Size = New System.Drawing.Size(75, 30)
        Me.ButtonDownload.TabIndex = 6
        Me.ButtonDownload.Text = "Download"
        Me.ButtonDownload.UseVisualStyleBackColor = True
        '
        'CheckBoxUpdateSoftware
        '
        Me.CheckBoxUpdateSoftware.AutoSize = True
        Me.CheckBoxUpdateSoftware.Location = New System.Drawing.Point(22, 56)
        Me.CheckBoxUpdateSoftware.Name = "CheckBoxUpdateSoftware"
        Me.CheckBoxUpdateSoftware.Size = New System.Drawing.Size(157, 17)
        Me.CheckBoxUpdateSoftware.TabIndex = 9
        Me.CheckBoxUpdateSoftware.Text = "Download Software Update"
        Me.CheckBoxUpdateSoftware.UseVisualStyleBackColor = True
        '
        'DataGridViewFirmwareUpdate
        '
        Me.DataGridViewFirmwareUpdate.AllowUserToAddRows = False
        Me.DataGridViewFirmwareUpdate.AllowUserToResizeColumns = False
        Me.DataGridViewFirmwareUpdate.AllowUserToResizeRows = False
        Me.DataGridViewFirmwareUpdate.BackgroundColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(206, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewFirmwareUpdate.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewFirmwareUpdate.ColumnHeadersHeight = 20
        Me.DataGridViewFirmwareUpdate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridViewFirmwareUpdate.ColumnHeadersVisible = False
        Me.DataGridViewFirmwareUpdate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectFWUpdate, Me.FirmwareName})
        Me.DataGridViewFirmwareUpdate.EnableHeadersVisualStyles = False
        Me.DataGridViewFirmwareUpdate.GridColor = System.Drawing.Color.LightSkyBlue
        Me.DataGridViewFirmwareUpdate.Location = New System.Drawing.Point(16, 101)
        Me.DataGridViewFirmwareUpdate.MultiSelect = False
        Me.DataGridViewFirmwareUpdate.Name = "DataGridViewFirmwareUpdate"
        Me.DataGridViewFirmwareUpdate.RowHeadersVisible = False
        Me.DataGridViewFirmwareUpdate.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.LightSkyBlue
        Me.DataGridViewFirmwareUpdate.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewFirmwareUpdate.Size = New System.Drawing.Size(370, 81)
        Me.DataGridViewFirmwareUpdate.TabIndex = 10
        '
        'SelectFWUpdate
        '
        Me.SelectFWUpdate.HeaderText = "Select Firmware"
        Me.SelectFWUpdate.Name = "SelectFWUpdate"
        Me.SelectFWUpdate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SelectFWUpdate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SelectFWUpdate.Width = 20
        '
        'FirmwareName
        '
        Me.FirmwareName.HeaderText = "Firmware Name"
        Me.FirmwareName.Name = "FirmwareName"
        Me.FirmwareName.ReadOnly = True
        Me.FirmwareName.Width = 320
        '
        'LabelFWUpdates
        '
        Me.LabelFWUpdates.AutoSize = True
        Me.LabelFWUpdates.Location = New System.Drawing.Point(17, 85)
        Me.LabelFWUpdates.Name = "LabelFWUpdates"
        Me.LabelFWUpdates.Size = New System.Drawing.Size(92, 13)
        Me.LabelFWUpdates.TabIndex = 11
        Me.LabelFWUpdates.Text = "Firmware Updates"
        '
        'PictureBoxBusy
        '
        Me.PictureBoxBusy.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxBusy.Image = My.Resources.Resources.ajax_loader1
        Me.PictureBoxBusy.Location = New System.Drawing.Point(149, 212)
        Me.PictureBoxBusy.Name = "PictureBoxBusy"
        Me.PictureBoxBusy.Size = New System.Drawing.Size(69, 64)
        Me.PictureBoxBusy.TabIndex = 12
        Me.PictureBoxBusy.TabStop = False
        '
        'BackgroundWorkerDownload
        '
        Me.BackgroundWorkerDownload.WorkerReportsProgress = True
        Me.BackgroundWorkerDownload.WorkerSupportsCancellation = True
        '
        'LabelUpdateDownloaded
        '
        Me.LabelUpdateDownloaded.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUpdateDownloaded.Location = New System.Drawing.Point(1, 195)
        Me.LabelUpdateDownloaded.Name = "LabelUpdateDownloaded"
        Me.LabelUpdateDownloaded.Size = New System.Drawing.Size(391, 13)
        Me.LabelUpdateDownloaded.TabIndex = 11
        Me.LabelUpdateDownloaded.Text = "Firmware Updates"
        Me.LabelUpdateDownloaded.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNoSWUpdate
        '
        Me.LabelNoSWUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelNoSWUpdate.ForeColor = System.Drawing.Color.Red
        Me.LabelNoSWUpdate.Location = New System.Drawing.Point(2, 54)
        Me.LabelNoSWUpdate.Name = "LabelNoSWUpdate"
        Me.LabelNoSWUpdate.Size = New System.Drawing.Size(396, 28)
        Me.LabelNoSWUpdate.TabIndex = 11
        Me.LabelNoSWUpdate.Text = "No Software Update"
        Me.LabelNoSWUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNoFWUpdate
        '
        Me.LabelNoFWUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelNoFWUpdate.ForeColor = System.Drawing.Color.Red
        Me.LabelNoFWUpdate.Location = New System.Drawing.Point(0, 129)
        Me.LabelNoFWUpdate.Name = "LabelNoFWUpdate"
        Me.LabelNoFWUpdate.Size = New System.Drawing.Size(403, 28)
        Me.LabelNoFWUpdate.TabIndex = 11
        Me.LabelNoFWUpdate.Text = "No Firmware Update"
        Me.LabelNoFWUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DownloadSWUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ClientSize = New System.Drawing.Size(402, 285)
        Me.Controls.Add(Me.PictureBoxBusy)
        Me.Controls.Add(Me.LabelNoFWUpdate)
        Me.Controls.Add(Me.LabelNoSWUpdate)
        Me.Controls.Add(Me.LabelUpdateDownloaded)
        Me.Controls.Add(Me.LabelFWUpdates)
        Me.Controls.Add(Me.DataGridViewFirmwareUpdate)
        Me.Controls.Add(Me.CheckBoxUpdateSoftware)
        Me.Controls.Add(Me.LabelStatus)
        Me.Controls.Add(Me.ButtonDownload)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "DownloadSWUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Software Update"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DataGridViewFirmwareUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxBusy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents LabelNewVerAvailable As System.Windows.Forms.Label
    Friend WithEvents Panel1 As Ixrinia.PSIPanel
    Friend WithEvents ButtonDownload As System.Windows.Forms.Button
    Friend WithEvents CheckBoxUpdateSoftware As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridViewFirmwareUpdate As Ixrinia.PSIDataGridView
    Friend WithEvents LabelFWUpdates As System.Windows.Forms.Label
    Friend WithEvents PictureBoxBusy As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundWorkerDownload As System.ComponentModel.BackgroundWorker
    Friend WithEvents SelectFWUpdate As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FirmwareName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LabelUpdateDownloaded As System.Windows.Forms.Label
    Friend WithEvents LabelNoSWUpdate As System.Windows.Forms.Label
    Friend WithEvents LabelNoFWUpdate As System.Windows.Forms.Label
End Class
