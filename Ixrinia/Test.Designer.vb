<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Test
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

        Me.IxriniaGroupBoxTest = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.LabelTransducer = New System.Windows.Forms.Label()
        Me.ComboBoxTransducer = New System.Windows.Forms.ComboBox()
        Me.DataGridViewTest = New Ixrinia.PSIDataGridView()
        Me.ColumnTestCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnTestName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnStartTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnEndTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonExtract = New System.Windows.Forms.Button()
        Me.ButtonEditTest = New System.Windows.Forms.Button()
        Me.ButtonStartTest = New System.Windows.Forms.Button()
        Me.ButtonEndTest = New System.Windows.Forms.Button()
        Me.ButtonEraseMemory = New System.Windows.Forms.Button()
        Me.PictureBoxClose = New System.Windows.Forms.PictureBox()
        Me.IxriniaGroupBoxTest.SuspendLayout()
        CType(Me.DataGridViewTest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IxriniaGroupBoxTest
        '
        Me.IxriniaGroupBoxTest.BackgroundColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxTest.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxTest.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.DiagonalLinear
        Me.IxriniaGroupBoxTest.BorderColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxTest.BorderThickness = 1.0!
        Me.IxriniaGroupBoxTest.Controls.Add(Me.LabelTransducer)
        Me.IxriniaGroupBoxTest.Controls.Add(Me.ComboBoxTransducer)
        Me.IxriniaGroupBoxTest.Controls.Add(Me.DataGridViewTest)
        Me.IxriniaGroupBoxTest.Controls.Add(Me.ButtonExtract)
        Me.IxriniaGroupBoxTest.Controls.Add(Me.ButtonEditTest)
        Me.IxriniaGroupBoxTest.Controls.Add(Me.ButtonStartTest)
        Me.IxriniaGroupBoxTest.Controls.Add(Me.ButtonEndTest)
        Me.IxriniaGroupBoxTest.Controls.Add(Me.ButtonEraseMemory)
        Me.IxriniaGroupBoxTest.Controls.Add(Me.PictureBoxClose)
        Me.IxriniaGroupBoxTest.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxTest.ForeColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxTest.GroupImage = Nothing
        Me.IxriniaGroupBoxTest.GroupTitle = ""
        Me.IxriniaGroupBoxTest.PaintGroupBox = False
        Me.IxriniaGroupBoxTest.RoundCorners = 10
        Me.IxriniaGroupBoxTest.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxTest.Location = New System.Drawing.Point(0, 0)
        Me.IxriniaGroupBoxTest.Name = "IxriniaGroupBoxTest"
        Me.IxriniaGroupBoxTest.Size = New System.Drawing.Size(585, 396)
        Me.IxriniaGroupBoxTest.TabIndex = 0
        '
        'LabelTransducer
        '
        Me.LabelTransducer.Location = New System.Drawing.Point(40, 43)
        Me.LabelTransducer.Name = "LabelTransducer"
        Me.LabelTransducer.Size = New System.Drawing.Size(130, 20)
        Me.LabelTransducer.Text = "Transducer"
        '
        'ComboBoxTransducer
        '
        Me.ComboBoxTransducer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTransducer.Location = New System.Drawing.Point(175, 40)
        Me.ComboBoxTransducer.Name = "ComboBoxTransducer"
        Me.ComboBoxTransducer.Size = New System.Drawing.Size(220, 23)
        Me.ComboBoxTransducer.TabIndex = 1
        '
        'DataGridViewTest
        '
        Me.DataGridViewTest.AllowUserToAddRows = False
        Me.DataGridViewTest.AllowUserToDeleteRows = False
        Me.DataGridViewTest.AllowUserToResizeRows = False
        Me.DataGridViewTest.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewTest.ColumnHeadersHeight = 40
        Me.DataGridViewTest.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridViewTest.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnTestCode, Me.ColumnTestName, Me.ColumnStatus, Me.ColumnStartTime, Me.ColumnEndTime})
        Me.DataGridViewTest.MultiSelect = False
        Me.DataGridViewTest.ReadOnly = True
        Me.DataGridViewTest.RowHeadersVisible = False
        Me.DataGridViewTest.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewTest.Location = New System.Drawing.Point(20, 75)
        Me.DataGridViewTest.Name = "DataGridViewTest"
        Me.DataGridViewTest.Size = New System.Drawing.Size(555, 250)
        Me.DataGridViewTest.TabIndex = 2
        '
        'ColumnTestCode
        '
        Me.ColumnTestCode.HeaderText = "Test"
        Me.ColumnTestCode.ReadOnly = True
        Me.ColumnTestCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnTestCode.Width = 60
        Me.ColumnTestCode.Name = "ColumnTestCode"
        '
        'ColumnTestName
        '
        Me.ColumnTestName.HeaderText = "Name"
        Me.ColumnTestName.ReadOnly = True
        Me.ColumnTestName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnTestName.Width = 130
        Me.ColumnTestName.Name = "ColumnTestName"
        '
        'ColumnStatus
        '
        Me.ColumnStatus.HeaderText = "Status"
        Me.ColumnStatus.ReadOnly = True
        Me.ColumnStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnStatus.Width = 70
        Me.ColumnStatus.Name = "ColumnStatus"
        '
        'ColumnStartTime
        '
        Me.ColumnStartTime.HeaderText = "Start Time"
        Me.ColumnStartTime.ReadOnly = True
        Me.ColumnStartTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnStartTime.Width = 135
        Me.ColumnStartTime.Name = "ColumnStartTime"
        '
        'ColumnEndTime
        '
        Me.ColumnEndTime.HeaderText = "End Time"
        Me.ColumnEndTime.ReadOnly = True
        Me.ColumnEndTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnEndTime.Width = 135
        Me.ColumnEndTime.Name = "ColumnEndTime"
        '
        'ButtonExtract
        '
        Me.ButtonExtract.Location = New System.Drawing.Point(20, 345)
        Me.ButtonExtract.Name = "ButtonExtract"
        Me.ButtonExtract.Size = New System.Drawing.Size(105, 29)
        Me.ButtonExtract.TabIndex = 3
        Me.ButtonExtract.Text = "Extract"
        Me.ButtonExtract.UseVisualStyleBackColor = True
        '
        'ButtonEditTest
        '
        Me.ButtonEditTest.Location = New System.Drawing.Point(130, 345)
        Me.ButtonEditTest.Name = "ButtonEditTest"
        Me.ButtonEditTest.Size = New System.Drawing.Size(105, 29)
        Me.ButtonEditTest.TabIndex = 4
        Me.ButtonEditTest.Text = "Edit"
        Me.ButtonEditTest.UseVisualStyleBackColor = True
        '
        'ButtonStartTest
        '
        Me.ButtonStartTest.Location = New System.Drawing.Point(240, 345)
        Me.ButtonStartTest.Name = "ButtonStartTest"
        Me.ButtonStartTest.Size = New System.Drawing.Size(105, 29)
        Me.ButtonStartTest.TabIndex = 5
        Me.ButtonStartTest.Text = "Start Test"
        Me.ButtonStartTest.UseVisualStyleBackColor = True
        '
        'ButtonEndTest
        '
        Me.ButtonEndTest.Location = New System.Drawing.Point(350, 345)
        Me.ButtonEndTest.Name = "ButtonEndTest"
        Me.ButtonEndTest.Size = New System.Drawing.Size(105, 29)
        Me.ButtonEndTest.TabIndex = 6
        Me.ButtonEndTest.Text = "End Test"
        Me.ButtonEndTest.UseVisualStyleBackColor = True
        '
        'ButtonEraseMemory
        '
        Me.ButtonEraseMemory.Location = New System.Drawing.Point(460, 345)
        Me.ButtonEraseMemory.Name = "ButtonEraseMemory"
        Me.ButtonEraseMemory.Size = New System.Drawing.Size(105, 29)
        Me.ButtonEraseMemory.TabIndex = 7
        Me.ButtonEraseMemory.Text = "Erase Memory"
        Me.ButtonEraseMemory.UseVisualStyleBackColor = True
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
        Me.PictureBoxClose.TabIndex = 10
        '
        'Test
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(585, 396)
        Me.Controls.Add(Me.IxriniaGroupBoxTest)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Test"
        Me.Text = "Test"
        Me.IxriniaGroupBoxTest.ResumeLayout(False)
        CType(Me.DataGridViewTest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents IxriniaGroupBoxTest As Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
    Friend WithEvents LabelTransducer As System.Windows.Forms.Label
    Friend WithEvents ComboBoxTransducer As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewTest As Ixrinia.PSIDataGridView
    Friend WithEvents ColumnTestCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnTestName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnStartTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnEndTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonExtract As System.Windows.Forms.Button
    Friend WithEvents ButtonEditTest As System.Windows.Forms.Button
    Friend WithEvents ButtonStartTest As System.Windows.Forms.Button
    Friend WithEvents ButtonEndTest As System.Windows.Forms.Button
    Friend WithEvents ButtonEraseMemory As System.Windows.Forms.Button
    Friend WithEvents PictureBoxClose As System.Windows.Forms.PictureBox
End Class
