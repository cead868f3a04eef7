<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTableView
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Trace.WriteLine("Dispose AxSpreadsheetViewLog")
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
                If Not Me.dgvCSVData Is Nothing Then
                    dgvCSVData.Dispose()
                End If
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
        Me.PictureBoxClose = New System.Windows.Forms.PictureBox()
        Me.IxriniaGroupBoxTableView = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.dgvCSVData = New System.Windows.Forms.DataGridView()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.IxriniaGroupBoxTableView.SuspendLayout()
        CType(Me.dgvCSVData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBoxClose
        '
        Me.PictureBoxClose.BackgroundImage = My.Resources.Resources.close1
        Me.PictureBoxClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBoxClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxClose.Location = New System.Drawing.Point(724, 3)
        Me.PictureBoxClose.Name = "PictureBoxClose"
        Me.PictureBoxClose.Size = New System.Drawing.Size(22, 21)
        Me.PictureBoxClose.TabIndex = 35
        Me.PictureBoxClose.TabStop = False
        '
        'IxriniaGroupBoxTableView
        '
        Me.IxriniaGroupBoxTableView.AutoScroll = True
        Me.IxriniaGroupBoxTableView.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxTableView.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxTableView.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.Vertical
        Me.IxriniaGroupBoxTableView.BorderColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxTableView.BorderThickness = 1.0!
        Me.IxriniaGroupBoxTableView.Controls.Add(Me.dgvCSVData)
        Me.IxriniaGroupBoxTableView.Controls.Add(Me.PictureBoxClose)
        Me.IxriniaGroupBoxTableView.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxTableView.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxTableView.ForeColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxTableView.GroupImage = Nothing
        Me.IxriniaGroupBoxTableView.GroupTitle = ""
        Me.IxriniaGroupBoxTableView.Location = New System.Drawing.Point(0, 0)
        Me.IxriniaGroupBoxTableView.Name = "IxriniaGroupBoxTableView"
        Me.IxriniaGroupBoxTableView.OpacityControl = 100
        Me.IxriniaGroupBoxTableView.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxTableView.PaintGroupBox = False
        Me.IxriniaGroupBoxTableView.RoundCorners = 10
        Me.IxriniaGroupBoxTableView.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxTableView.ShadowControl = False
        Me.IxriniaGroupBoxTableView.ShadowThickness = 3
        Me.IxriniaGroupBoxTableView.Size = New System.Drawing.Size(760, 388)
        Me.IxriniaGroupBoxTableView.TabIndex = 21
        '
        'dgvCSVData
        '
        Me.dgvCSVData.AllowUserToAddRows = False
        Me.dgvCSVData.AllowUserToDeleteRows = False
        Me.dgvCSVData.AllowUserToResizeRows = False
        Me.dgvCSVData.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCSVData.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvCSVData.CausesValidation = False
        Me.dgvCSVData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCSVData.ColumnHeadersVisible = False
        Me.dgvCSVData.Location = New System.Drawing.Point(6, 26)
        Me.dgvCSVData.Name = "dgvCSVData"
        Me.dgvCSVData.ReadOnly = True
        Me.dgvCSVData.RowHeadersVisible = False
        Me.dgvCSVData.Size = New System.Drawing.Size(747, 340)
        Me.dgvCSVData.TabIndex = 36
        '
        'FormTableView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(763, 391)
        Me.Controls.Add(Me.IxriniaGroupBoxTableView)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormTableView"
        Me.Text = "FormTableView"
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.IxriniaGroupBoxTableView.ResumeLayout(False)
        CType(Me.dgvCSVData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBoxClose As System.Windows.Forms.PictureBox
    Friend WithEvents IxriniaGroupBoxTableView As Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
    Friend WithEvents dgvCSVData As System.Windows.Forms.DataGridView
End Class
