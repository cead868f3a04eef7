<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSiteListView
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle15 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle1 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle
        Me.IxriniaGroupBoxConfigSite = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
        Me.PictureBoxClose = New System.Windows.Forms.PictureBox
        Me.btnDeleteSite = New System.Windows.Forms.Button
        Me.btnAddSite = New System.Windows.Forms.Button
        Me.DataGridViewSites = New Ixrinia.PSIDataGridView
        Me.SiteName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SiteLocation = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Latitude = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Longitude = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HeightAbove = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BackgndImage = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataFilePath = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TestFile = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SavedTestFile = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnEdit = New System.Windows.Forms.DataGridViewButtonColumn
        Me.btnView = New System.Windows.Forms.DataGridViewButtonColumn
        Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.IxriniaGroupBoxConfigSite.SuspendLayout()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewSites, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IxriniaGroupBoxConfigSite
        '
        Me.IxriniaGroupBoxConfigSite.BackgroundColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxConfigSite.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxConfigSite.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.BackwardDiagonal
        Me.IxriniaGroupBoxConfigSite.BorderColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxConfigSite.BorderThickness = 1.0!
        Me.IxriniaGroupBoxConfigSite.Controls.Add(Me.PictureBoxClose)
        Me.IxriniaGroupBoxConfigSite.Controls.Add(Me.btnDeleteSite)
        Me.IxriniaGroupBoxConfigSite.Controls.Add(Me.btnAddSite)
        Me.IxriniaGroupBoxConfigSite.Controls.Add(Me.DataGridViewSites)
        Me.IxriniaGroupBoxConfigSite.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxConfigSite.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxConfigSite.ForeColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxConfigSite.GroupImage = Nothing
        Me.IxriniaGroupBoxConfigSite.GroupTitle = ""
        Me.IxriniaGroupBoxConfigSite.Location = New System.Drawing.Point(0, 0)
        Me.IxriniaGroupBoxConfigSite.Name = "IxriniaGroupBoxConfigSite"
        Me.IxriniaGroupBoxConfigSite.OpacityControl = 100
        Me.IxriniaGroupBoxConfigSite.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxConfigSite.PaintGroupBox = False
        Me.IxriniaGroupBoxConfigSite.RoundCorners = 10
        Me.IxriniaGroupBoxConfigSite.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxConfigSite.ShadowControl = False
        Me.IxriniaGroupBoxConfigSite.ShadowThickness = 3
        Me.IxriniaGroupBoxConfigSite.Size = New System.Drawing.Size(616, 396)
        Me.IxriniaGroupBoxConfigSite.TabIndex = 20
        '
        'PictureBoxClose
        '
        Me.PictureBoxClose.BackgroundImage = My.Resources.Resources.close1
        Me.PictureBoxClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBoxClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxClose.Location = New System.Drawing.Point(590, 4)
        Me.PictureBoxClose.Name = "PictureBoxClose"
        Me.PictureBoxClose.Size = New System.Drawing.Size(22, 21)
        Me.PictureBoxClose.TabIndex = 35
        Me.PictureBoxClose.TabStop = False
        '
        'btnDeleteSite
        '
        Me.btnDeleteSite.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeleteSite.Enabled = False
        Me.btnDeleteSite.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteSite.Location = New System.Drawing.Point(526, 359)
        Me.btnDeleteSite.Name = "btnDeleteSite"
        Me.btnDeleteSite.Size = New System.Drawing.Size(83, 29)
        Me.btnDeleteSite.TabIndex = 22
        Me.btnDeleteSite.Text = "Delete Site"
        Me.btnDeleteSite.UseVisualStyleBackColor = True
        '
        'btnAddSite
        '
        Me.btnAddSite.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddSite.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddSite.Location = New System.Drawing.Point(436, 359)
        Me.btnAddSite.Name = "btnAddSite"
        Me.btnAddSite.Size = New System.Drawing.Size(83, 29)
        Me.btnAddSite.TabIndex = 21
        Me.btnAddSite.Text = "Add Site"
        Me.btnAddSite.UseVisualStyleBackColor = True
        '
        'DataGridViewSites
        '
        Me.DataGridViewSites.AllowUserToAddRows = False
        Me.DataGridViewSites.AllowUserToResizeColumns = False
        Me.DataGridViewSites.AllowUserToResizeRows = False
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(206, Byte), Integer))
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewSites.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewSites.ColumnHeadersHeight = 40
        Me.DataGridViewSites.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridViewSites.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SiteName, Me.SiteLocation, Me.Latitude, Me.Longitude, Me.HeightAbove, Me.BackgndImage, Me.DataFilePath, Me.TestFile, Me.SavedTestFile, Me.btnEdit, Me.btnView})
        Me.DataGridViewSites.EnableHeadersVisualStyles = False
        Me.DataGridViewSites.Location = New System.Drawing.Point(8, 27)
        Me.DataGridViewSites.Name = "DataGridViewSites"
        Me.DataGridViewSites.RowHeadersVisible = False
        Me.DataGridViewSites.RowHeadersWidth = 8
        Me.DataGridViewSites.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewSites.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewSites.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewSites.Size = New System.Drawing.Size(601, 42)
        Me.DataGridViewSites.TabIndex = 20
        '
        'SiteName
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SiteName.DefaultCellStyle = DataGridViewCellStyle5
        Me.SiteName.HeaderText = "Name"
        Me.SiteName.Name = "SiteName"
        Me.SiteName.ReadOnly = True
        Me.SiteName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SiteName.Width = 40
        '
        'SiteLocation
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.SiteLocation.DefaultCellStyle = DataGridViewCellStyle6
        Me.SiteLocation.HeaderText = "Location"
        Me.SiteLocation.Name = "SiteLocation"
        Me.SiteLocation.ReadOnly = True
        Me.SiteLocation.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SiteLocation.Width = 52
        '
        'Latitude
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.Latitude.DefaultCellStyle = DataGridViewCellStyle7
        Me.Latitude.HeaderText = "Latitude"
        Me.Latitude.Name = "Latitude"
        Me.Latitude.ReadOnly = True
        Me.Latitude.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Latitude.Width = 50
        '
        'Longitude
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.Longitude.DefaultCellStyle = DataGridViewCellStyle8
        Me.Longitude.HeaderText = "Longitude"
        Me.Longitude.Name = "Longitude"
        Me.Longitude.ReadOnly = True
        Me.Longitude.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Longitude.Width = 60
        '
        'HeightAbove
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeightAbove.DefaultCellStyle = DataGridViewCellStyle9
        Me.HeightAbove.HeaderText = "Height Above Sea-Level"
        Me.HeightAbove.Name = "HeightAbove"
        Me.HeightAbove.ReadOnly = True
        Me.HeightAbove.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HeightAbove.Width = 85
        '
        'BackgndImage
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.BackgndImage.DefaultCellStyle = DataGridViewCellStyle10
        Me.BackgndImage.HeaderText = "Background Image"
        Me.BackgndImage.Name = "BackgndImage"
        Me.BackgndImage.ReadOnly = True
        Me.BackgndImage.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.BackgndImage.Width = 85
        '
        'DataFilePath
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.DataFilePath.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataFilePath.HeaderText = "Data File"
        Me.DataFilePath.Name = "DataFilePath"
        Me.DataFilePath.ReadOnly = True
        Me.DataFilePath.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataFilePath.Width = 45
        '
        'TestFile
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.TestFile.DefaultCellStyle = DataGridViewCellStyle14
        Me.TestFile.HeaderText = "Test File"
        Me.TestFile.Name = "TestFile"
        Me.TestFile.ReadOnly = True
        Me.TestFile.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TestFile.Width = 45
        '
        'SavedTestFile
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.SavedTestFile.DefaultCellStyle = DataGridViewCellStyle15
        Me.SavedTestFile.HeaderText = "Saved Test"
        Me.SavedTestFile.Name = "SavedTestFile"
        Me.SavedTestFile.ReadOnly = True
        Me.SavedTestFile.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SavedTestFile.Width = 55
        '
        'btnEdit
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.btnEdit.DefaultCellStyle = DataGridViewCellStyle1
        Me.btnEdit.HeaderText = "Edit"
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Width = 40
        '
        'btnView
        '
        Me.btnView.HeaderText = "View"
        Me.btnView.Name = "btnView"
        Me.btnView.Width = 40
        '
        'DataGridViewButtonColumn1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewButtonColumn1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewButtonColumn1.HeaderText = "Edit"
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.Width = 50
        '
        'FormSiteListView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(616, 396)
        Me.Controls.Add(Me.IxriniaGroupBoxConfigSite)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(45, 150)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSiteListView"
        Me.TransparencyKey = System.Drawing.Color.Tan
        Me.IxriniaGroupBoxConfigSite.ResumeLayout(False)
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewSites, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridViewButtonColumn1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents SiteBackgroundImage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IxriniaGroupBoxConfigSite As Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
    Friend WithEvents btnAddSite As System.Windows.Forms.Button
    Friend WithEvents DataGridViewSites As Ixrinia.PSIDataGridView
    Friend WithEvents btnDeleteSite As System.Windows.Forms.Button
    Friend WithEvents BackgroundImageSite As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PictureBoxClose As System.Windows.Forms.PictureBox
    Friend WithEvents txtHeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtBackgroundImage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteHeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BackImage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridHeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridBackgroundImage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Latitude As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Longitude As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HeightAbove As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BackgndImage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataFilePath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TestFile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SavedTestFile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnEdit As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents btnView As System.Windows.Forms.DataGridViewButtonColumn
End Class
