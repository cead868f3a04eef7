<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConfigure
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle12 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle13 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.IxriniaGroupBoxConfigOption = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.PictureBoxClose = New System.Windows.Forms.PictureBox()
        Me.CheckBoxApplyToAll = New System.Windows.Forms.CheckBox()
        Me.ButtonApplyToAll = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.DataGridViewConfigParam = New Ixrinia.PSIDataGridView()
        Me.TestCode = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TransducerName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PressureUnit = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Precision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FieldOffsetUnit = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.FieldOffset = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TOC = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TemperatureUnit = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DisplayConductivity = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ConductivityUnit = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.SleepMode = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.UserUnitOffset = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserUnitSlope = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TrandDucerID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IxriniaGroupBoxConfigOption.SuspendLayout()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewConfigParam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IxriniaGroupBoxConfigOption
        '
        Me.IxriniaGroupBoxConfigOption.BackgroundColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxConfigOption.BackgroundGradientColor = System.Drawing.Color.WhiteSmoke
        Me.IxriniaGroupBoxConfigOption.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.None
        Me.IxriniaGroupBoxConfigOption.BorderColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxConfigOption.BorderThickness = 1.0!
        Me.IxriniaGroupBoxConfigOption.Controls.Add(Me.PictureBoxClose)
        Me.IxriniaGroupBoxConfigOption.Controls.Add(Me.CheckBoxApplyToAll)
        Me.IxriniaGroupBoxConfigOption.Controls.Add(Me.DataGridViewConfigParam)
        Me.IxriniaGroupBoxConfigOption.Controls.Add(Me.ButtonApplyToAll)
        Me.IxriniaGroupBoxConfigOption.Controls.Add(Me.ButtonSave)
        Me.IxriniaGroupBoxConfigOption.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxConfigOption.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.IxriniaGroupBoxConfigOption.GroupImage = Nothing
        Me.IxriniaGroupBoxConfigOption.GroupTitle = ""
        Me.IxriniaGroupBoxConfigOption.Location = New System.Drawing.Point(0, 0)
        Me.IxriniaGroupBoxConfigOption.Name = "IxriniaGroupBoxConfigOption"
        Me.IxriniaGroupBoxConfigOption.OpacityControl = 100
        Me.IxriniaGroupBoxConfigOption.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxConfigOption.PaintGroupBox = False
        Me.IxriniaGroupBoxConfigOption.RoundCorners = 10
        Me.IxriniaGroupBoxConfigOption.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxConfigOption.ShadowControl = False
        Me.IxriniaGroupBoxConfigOption.ShadowThickness = 3
        Me.IxriniaGroupBoxConfigOption.Size = New System.Drawing.Size(761, 396)
        Me.IxriniaGroupBoxConfigOption.TabIndex = 9
        '
        'PictureBoxClose
        '
        Me.PictureBoxClose.BackgroundImage = Global.Ixrinia.My.Resources.Resources.close1
        Me.PictureBoxClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBoxClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxClose.Location = New System.Drawing.Point(737, 3)
        Me.PictureBoxClose.Name = "PictureBoxClose"
        Me.PictureBoxClose.Size = New System.Drawing.Size(22, 21)
        Me.PictureBoxClose.TabIndex = 48
        Me.PictureBoxClose.TabStop = False
        '
        'CheckBoxApplyToAll
        '
        Me.CheckBoxApplyToAll.AutoSize = True
        Me.CheckBoxApplyToAll.Checked = True
        Me.CheckBoxApplyToAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxApplyToAll.Location = New System.Drawing.Point(18, 42)
        Me.CheckBoxApplyToAll.Name = "CheckBoxApplyToAll"
        Me.CheckBoxApplyToAll.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxApplyToAll.TabIndex = 47
        Me.CheckBoxApplyToAll.UseVisualStyleBackColor = True
        '
        'ButtonApplyToAll
        '
        Me.ButtonApplyToAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonApplyToAll.Enabled = False
        Me.ButtonApplyToAll.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonApplyToAll.Location = New System.Drawing.Point(534, 357)
        Me.ButtonApplyToAll.Name = "ButtonApplyToAll"
        Me.ButtonApplyToAll.Size = New System.Drawing.Size(83, 29)
        Me.ButtonApplyToAll.TabIndex = 45
        Me.ButtonApplyToAll.Text = "Apply to All"
        Me.ButtonApplyToAll.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonSave.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSave.Location = New System.Drawing.Point(626, 357)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(83, 29)
        Me.ButtonSave.TabIndex = 45
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'DataGridViewConfigParam
        '
        Me.DataGridViewConfigParam.AllowUserToAddRows = False
        Me.DataGridViewConfigParam.AllowUserToResizeColumns = False
        Me.DataGridViewConfigParam.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(206, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Calibri", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewConfigParam.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewConfigParam.ColumnHeadersHeight = 30
        Me.DataGridViewConfigParam.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridViewConfigParam.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TestCode, Me.TransducerName, Me.PressureUnit, Me.Precision, Me.FieldOffsetUnit, Me.FieldOffset, Me.TOC, Me.TemperatureUnit, Me.DisplayConductivity, Me.ConductivityUnit, Me.SleepMode, Me.UserUnitOffset, Me.UserUnitSlope, Me.TrandDucerID})
        Me.DataGridViewConfigParam.EnableHeadersVisualStyles = False
        Me.DataGridViewConfigParam.Location = New System.Drawing.Point(13, 26)
        Me.DataGridViewConfigParam.MultiSelect = False
        Me.DataGridViewConfigParam.Name = "DataGridViewConfigParam"
        Me.DataGridViewConfigParam.RowHeadersVisible = False
        Me.DataGridViewConfigParam.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewConfigParam.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewConfigParam.ShowCellToolTips = False
        Me.DataGridViewConfigParam.Size = New System.Drawing.Size(696, 63)
        Me.DataGridViewConfigParam.TabIndex = 46
        '
        'TestCode
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.NullValue = False
        Me.TestCode.DefaultCellStyle = DataGridViewCellStyle3
        Me.TestCode.HeaderText = ""
        Me.TestCode.Name = "TestCode"
        Me.TestCode.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TestCode.Width = 20
        '
        'TransducerName
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Calibri", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TransducerName.DefaultCellStyle = DataGridViewCellStyle4
        Me.TransducerName.HeaderText = "Transducer"
        Me.TransducerName.Name = "TransducerName"
        Me.TransducerName.ReadOnly = True
        Me.TransducerName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TransducerName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TransducerName.Width = 60
        '
        'PressureUnit
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.PressureUnit.DefaultCellStyle = DataGridViewCellStyle5
        Me.PressureUnit.HeaderText = "Level Unit"
        Me.PressureUnit.Name = "PressureUnit"
        Me.PressureUnit.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PressureUnit.Width = 68
        '
        'Precision
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Precision.DefaultCellStyle = DataGridViewCellStyle6
        Me.Precision.HeaderText = "Precision"
        Me.Precision.Name = "Precision"
        Me.Precision.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Precision.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Precision.Width = 50
        '
        'FieldOffsetUnit
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FieldOffsetUnit.DefaultCellStyle = DataGridViewCellStyle7
        Me.FieldOffsetUnit.HeaderText = "Field Offset Unit"
        Me.FieldOffsetUnit.Name = "FieldOffsetUnit"
        Me.FieldOffsetUnit.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FieldOffsetUnit.Width = 78
        '
        'FieldOffset
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FieldOffset.DefaultCellStyle = DataGridViewCellStyle8
        Me.FieldOffset.HeaderText = "Field Offset"
        Me.FieldOffset.Name = "FieldOffset"
        Me.FieldOffset.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FieldOffset.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.FieldOffset.Width = 40
        '
        'TOC
        '
        Me.TOC.HeaderText = ""
        Me.TOC.Name = "TOC"
        Me.TOC.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TOC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.TOC.Visible = False
        Me.TOC.Width = 40
        '
        'TemperatureUnit
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TemperatureUnit.DefaultCellStyle = DataGridViewCellStyle9
        Me.TemperatureUnit.HeaderText = "Temperature Unit"
        Me.TemperatureUnit.Name = "TemperatureUnit"
        Me.TemperatureUnit.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TemperatureUnit.Width = 70
        '
        'DisplayConductivity
        '
        Me.DisplayConductivity.HeaderText = "Display Conductivity"
        Me.DisplayConductivity.Name = "DisplayConductivity"
        '
        'ConductivityUnit
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ConductivityUnit.DefaultCellStyle = DataGridViewCellStyle11
        Me.ConductivityUnit.HeaderText = "Conductivity Unit"
        Me.ConductivityUnit.Name = "ConductivityUnit"
        Me.ConductivityUnit.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'SleepMode
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.SleepMode.DefaultCellStyle = DataGridViewCellStyle10
        Me.SleepMode.HeaderText = "Sleep Mode"
        Me.SleepMode.Name = "SleepMode"
        Me.SleepMode.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SleepMode.Width = 60
        '
        'UserUnitOffset
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UserUnitOffset.DefaultCellStyle = DataGridViewCellStyle12
        Me.UserUnitOffset.HeaderText = "User Unit Offset"
        Me.UserUnitOffset.Name = "UserUnitOffset"
        Me.UserUnitOffset.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.UserUnitOffset.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UserUnitOffset.Width = 60
        '
        'UserUnitSlope
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UserUnitSlope.DefaultCellStyle = DataGridViewCellStyle13
        Me.UserUnitSlope.HeaderText = "User Unit Slope"
        Me.UserUnitSlope.Name = "UserUnitSlope"
        Me.UserUnitSlope.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.UserUnitSlope.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UserUnitSlope.Width = 55
        '
        'TrandDucerID
        '
        Me.TrandDucerID.HeaderText = "TRansDucer ID"
        Me.TrandDucerID.Name = "TrandDucerID"
        Me.TrandDucerID.Visible = False
        Me.TrandDucerID.Width = 80
        '
        'FormConfigure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(763, 396)
        Me.Controls.Add(Me.IxriniaGroupBoxConfigOption)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormConfigure"
        Me.Text = "WaitDlg"
        Me.IxriniaGroupBoxConfigOption.ResumeLayout(False)
        Me.IxriniaGroupBoxConfigOption.PerformLayout()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewConfigParam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents IxriniaGroupBoxConfigOption As Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents DataGridViewConfigParam As PSIDataGridView
    Friend WithEvents CheckBoxApplyToAll As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonApplyToAll As System.Windows.Forms.Button
    Friend WithEvents PictureBoxClose As System.Windows.Forms.PictureBox
    Friend WithEvents TestCode As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents TransducerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PressureUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Precision As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FieldOffsetUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents FieldOffset As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TOC As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents TemperatureUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DisplayConductivity As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ConductivityUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents SleepMode As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents UserUnitOffset As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserUnitSlope As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrandDucerID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
