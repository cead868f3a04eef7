<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSiteTransducer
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle4 = New System.Windows.Forms.DataGridViewCellStyle
        Me.IxriniaGroupBoxTransducers = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.DataGridViewTransducers = New Ixrinia.PSIDataGridView()
        Me.SiteLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SiteName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PictureBoxClose = New System.Windows.Forms.PictureBox()
        Me.IxriniaGroupBoxSite = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.ButtonBack = New System.Windows.Forms.Button()
        Me.IxriniaGroupBoxTransducers.SuspendLayout()
        CType(Me.DataGridViewTransducers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.IxriniaGroupBoxSite.SuspendLayout()
        Me.SuspendLayout()
        '
        'IxriniaGroupBoxTransducers
        '
        Me.IxriniaGroupBoxTransducers.BackgroundColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxTransducers.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxTransducers.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.DiagonalLinear
        Me.IxriniaGroupBoxTransducers.BorderColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxTransducers.BorderThickness = 1.0!
        Me.IxriniaGroupBoxTransducers.Controls.Add(Me.DataGridViewTransducers)
        Me.IxriniaGroupBoxTransducers.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxTransducers.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxTransducers.ForeColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxTransducers.GroupImage = Nothing
        Me.IxriniaGroupBoxTransducers.GroupTitle = "Site..."
        Me.IxriniaGroupBoxTransducers.Location = New System.Drawing.Point(125, 153)
        Me.IxriniaGroupBoxTransducers.Name = "IxriniaGroupBoxTransducers"
        Me.IxriniaGroupBoxTransducers.OpacityControl = CType(100, Byte)
        Me.IxriniaGroupBoxTransducers.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxTransducers.PaintGroupBox = False
        Me.IxriniaGroupBoxTransducers.RoundCorners = 10
        Me.IxriniaGroupBoxTransducers.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxTransducers.ShadowControl = False
        Me.IxriniaGroupBoxTransducers.ShadowThickness = CType(3, Byte)
        Me.IxriniaGroupBoxTransducers.Size = New System.Drawing.Size(335, 90)
        Me.IxriniaGroupBoxTransducers.TabIndex = 22
        '
        'DataGridViewTransducers
        '
        Me.DataGridViewTransducers.AllowUserToAddRows = False
        Me.DataGridViewTransducers.AllowUserToResizeColumns = False
        Me.DataGridViewTransducers.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(206, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTransducers.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTransducers.ColumnHeadersHeight = 40
        Me.DataGridViewTransducers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridViewTransducers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SiteLocation, Me.SiteName})
        Me.DataGridViewTransducers.EnableHeadersVisualStyles = False
        Me.DataGridViewTransducers.Location = New System.Drawing.Point(19, 30)
        Me.DataGridViewTransducers.Name = "DataGridViewTransducers"
        Me.DataGridViewTransducers.RowHeadersVisible = False
        Me.DataGridViewTransducers.RowHeadersWidth = 8
        Me.DataGridViewTransducers.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTransducers.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTransducers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewTransducers.Size = New System.Drawing.Size(296, 40)
        Me.DataGridViewTransducers.TabIndex = 21
        '
        'SiteLocation
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.SiteLocation.DefaultCellStyle = DataGridViewCellStyle2
        Me.SiteLocation.HeaderText = "Serial Number"
        Me.SiteLocation.Name = "SiteLocation"
        Me.SiteLocation.ReadOnly = True
        Me.SiteLocation.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SiteLocation.Width = 152
        '
        'SiteName
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SiteName.DefaultCellStyle = DataGridViewCellStyle4
        Me.SiteName.HeaderText = "Transducer Name"
        Me.SiteName.Name = "SiteName"
        Me.SiteName.ReadOnly = True
        Me.SiteName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SiteName.Width = 140
        '
        'PictureBoxClose
        '
        Me.PictureBoxClose.BackgroundImage = Global.Ixrinia.My.Resources.Resources.close1
        Me.PictureBoxClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBoxClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxClose.Location = New System.Drawing.Point(555, 4)
        Me.PictureBoxClose.Name = "PictureBoxClose"
        Me.PictureBoxClose.Size = New System.Drawing.Size(26, 26)
        Me.PictureBoxClose.TabIndex = 35
        Me.PictureBoxClose.TabStop = False
        '
        'IxriniaGroupBoxSite
        '
        Me.IxriniaGroupBoxSite.BackgroundColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxSite.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxSite.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.DiagonalLinear
        Me.IxriniaGroupBoxSite.BorderColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxSite.BorderThickness = 1.0!
        Me.IxriniaGroupBoxSite.Controls.Add(Me.ButtonBack)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.PictureBoxClose)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.IxriniaGroupBoxTransducers)
        Me.IxriniaGroupBoxSite.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxSite.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxSite.ForeColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxSite.GroupImage = Nothing
        Me.IxriniaGroupBoxSite.GroupTitle = ""
        Me.IxriniaGroupBoxSite.Location = New System.Drawing.Point(0, 0)
        Me.IxriniaGroupBoxSite.Name = "IxriniaGroupBoxSite"
        Me.IxriniaGroupBoxSite.OpacityControl = CType(100, Byte)
        Me.IxriniaGroupBoxSite.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxSite.PaintGroupBox = False
        Me.IxriniaGroupBoxSite.RoundCorners = 10
        Me.IxriniaGroupBoxSite.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxSite.ShadowControl = False
        Me.IxriniaGroupBoxSite.ShadowThickness = CType(3, Byte)
        Me.IxriniaGroupBoxSite.Size = New System.Drawing.Size(585, 396)
        Me.IxriniaGroupBoxSite.TabIndex = 22
        '
        'ButtonBack
        '
        Me.ButtonBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonBack.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBack.Location = New System.Drawing.Point(479, 355)
        Me.ButtonBack.Name = "ButtonBack"
        Me.ButtonBack.Size = New System.Drawing.Size(83, 29)
        Me.ButtonBack.TabIndex = 36
        Me.ButtonBack.Text = "Back"
        Me.ButtonBack.UseVisualStyleBackColor = True
        '
        'FormSiteTransducer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(585, 396)
        Me.Controls.Add(Me.IxriniaGroupBoxSite)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormSiteTransducer"
        Me.Text = "FormSiteTransducer"
        Me.IxriniaGroupBoxTransducers.ResumeLayout(False)
        CType(Me.DataGridViewTransducers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.IxriniaGroupBoxSite.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridViewTransducers As Ixrinia.PSIDataGridView
    Friend WithEvents IxriniaGroupBoxTransducers As Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
    Friend WithEvents PictureBoxClose As System.Windows.Forms.PictureBox
    Friend WithEvents SiteLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IxriniaGroupBoxSite As Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
    Friend WithEvents ButtonBack As System.Windows.Forms.Button
End Class
