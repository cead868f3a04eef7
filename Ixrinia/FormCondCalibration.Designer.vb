<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCondCalibration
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
        Me.LabelTransducerName = New System.Windows.Forms.Label
        Me.DataGridViewCalibration = New System.Windows.Forms.DataGridView
        Me.ColumnPoint = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnSolution = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnTemperature = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnConductance = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnCellConstant = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnIntercept = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ButtonRead = New System.Windows.Forms.Button
        Me.ButtonCalibrate = New System.Windows.Forms.Button
        Me.DataGridViewLog = New System.Windows.Forms.DataGridView
        Me.ColumnLogDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnLogPoint = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnLogConductance = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnLogIntercept = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnLogCellConstant = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ButtonReadLog = New System.Windows.Forms.Button
        Me.ButtonClose = New System.Windows.Forms.Button
        CType(Me.DataGridViewCalibration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelTransducerName
        '
        Me.LabelTransducerName.Location = New System.Drawing.Point(12, 9)
        Me.LabelTransducerName.Name = "LabelTransducerName"
        Me.LabelTransducerName.Size = New System.Drawing.Size(300, 20)
        Me.LabelTransducerName.TabIndex = 0
        '
        'DataGridViewCalibration
        '
        Me.DataGridViewCalibration.AllowUserToAddRows = False
        Me.DataGridViewCalibration.AllowUserToDeleteRows = False
        Me.DataGridViewCalibration.AllowUserToResizeRows = False
        Me.DataGridViewCalibration.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewCalibration.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnPoint, Me.ColumnSolution, Me.ColumnTemperature, Me.ColumnConductance, Me.ColumnCellConstant, Me.ColumnIntercept})
        Me.DataGridViewCalibration.Location = New System.Drawing.Point(12, 32)
        Me.DataGridViewCalibration.MultiSelect = False
        Me.DataGridViewCalibration.Name = "DataGridViewCalibration"
        Me.DataGridViewCalibration.RowHeadersVisible = False
        Me.DataGridViewCalibration.Size = New System.Drawing.Size(556, 160)
        Me.DataGridViewCalibration.TabIndex = 1
        '
        'ColumnPoint
        '
        Me.ColumnPoint.HeaderText = "Point"
        Me.ColumnPoint.Name = "ColumnPoint"
        Me.ColumnPoint.ReadOnly = True
        Me.ColumnPoint.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnPoint.Width = 50
        '
        'ColumnSolution
        '
        Me.ColumnSolution.HeaderText = "Solution (uS/cm)"
        Me.ColumnSolution.Name = "ColumnSolution"
        Me.ColumnSolution.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnSolution.Width = 110
        '
        'ColumnTemperature
        '
        Me.ColumnTemperature.HeaderText = "Temperature (C)"
        Me.ColumnTemperature.Name = "ColumnTemperature"
        Me.ColumnTemperature.ReadOnly = True
        Me.ColumnTemperature.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnTemperature.Width = 95
        '
        'ColumnConductance
        '
        Me.ColumnConductance.HeaderText = "Conductance (S)"
        Me.ColumnConductance.Name = "ColumnConductance"
        Me.ColumnConductance.ReadOnly = True
        Me.ColumnConductance.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnConductance.Width = 100
        '
        'ColumnCellConstant
        '
        Me.ColumnCellConstant.HeaderText = "Cell Constant (1/cm)"
        Me.ColumnCellConstant.Name = "ColumnCellConstant"
        Me.ColumnCellConstant.ReadOnly = True
        Me.ColumnCellConstant.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnCellConstant.Width = 100
        '
        'ColumnIntercept
        '
        Me.ColumnIntercept.HeaderText = "Intercept (S/cm)"
        Me.ColumnIntercept.Name = "ColumnIntercept"
        Me.ColumnIntercept.ReadOnly = True
        Me.ColumnIntercept.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnIntercept.Width = 98
        '
        'ButtonRead
        '
        Me.ButtonRead.Location = New System.Drawing.Point(12, 200)
        Me.ButtonRead.Name = "ButtonRead"
        Me.ButtonRead.Size = New System.Drawing.Size(100, 29)
        Me.ButtonRead.TabIndex = 2
        Me.ButtonRead.Text = "Read Point"
        Me.ButtonRead.UseVisualStyleBackColor = True
        '
        'ButtonCalibrate
        '
        Me.ButtonCalibrate.Location = New System.Drawing.Point(122, 200)
        Me.ButtonCalibrate.Name = "ButtonCalibrate"
        Me.ButtonCalibrate.Size = New System.Drawing.Size(100, 29)
        Me.ButtonCalibrate.TabIndex = 3
        Me.ButtonCalibrate.Text = "Calibrate"
        Me.ButtonCalibrate.UseVisualStyleBackColor = True
        '
        'DataGridViewLog
        '
        Me.DataGridViewLog.AllowUserToAddRows = False
        Me.DataGridViewLog.AllowUserToDeleteRows = False
        Me.DataGridViewLog.AllowUserToResizeRows = False
        Me.DataGridViewLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnLogDate, Me.ColumnLogPoint, Me.ColumnLogConductance, Me.ColumnLogIntercept, Me.ColumnLogCellConstant})
        Me.DataGridViewLog.Location = New System.Drawing.Point(12, 240)
        Me.DataGridViewLog.Name = "DataGridViewLog"
        Me.DataGridViewLog.ReadOnly = True
        Me.DataGridViewLog.RowHeadersVisible = False
        Me.DataGridViewLog.Size = New System.Drawing.Size(556, 150)
        Me.DataGridViewLog.TabIndex = 4
        '
        'ColumnLogDate
        '
        Me.ColumnLogDate.HeaderText = "Date"
        Me.ColumnLogDate.Name = "ColumnLogDate"
        Me.ColumnLogDate.Width = 140
        '
        'ColumnLogPoint
        '
        Me.ColumnLogPoint.HeaderText = "Point"
        Me.ColumnLogPoint.Name = "ColumnLogPoint"
        Me.ColumnLogPoint.Width = 50
        '
        'ColumnLogConductance
        '
        Me.ColumnLogConductance.HeaderText = "Conductance (S)"
        Me.ColumnLogConductance.Name = "ColumnLogConductance"
        Me.ColumnLogConductance.Width = 120
        '
        'ColumnLogIntercept
        '
        Me.ColumnLogIntercept.HeaderText = "Intercept (S/cm)"
        Me.ColumnLogIntercept.Name = "ColumnLogIntercept"
        Me.ColumnLogIntercept.Width = 120
        '
        'ColumnLogCellConstant
        '
        Me.ColumnLogCellConstant.HeaderText = "Cell Constant (1/cm)"
        Me.ColumnLogCellConstant.Name = "ColumnLogCellConstant"
        Me.ColumnLogCellConstant.Width = 123
        '
        'ButtonReadLog
        '
        Me.ButtonReadLog.Location = New System.Drawing.Point(12, 398)
        Me.ButtonReadLog.Name = "ButtonReadLog"
        Me.ButtonReadLog.Size = New System.Drawing.Size(100, 29)
        Me.ButtonReadLog.TabIndex = 5
        Me.ButtonReadLog.Text = "Log"
        Me.ButtonReadLog.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(485, 398)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(83, 29)
        Me.ButtonClose.TabIndex = 6
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'FormCondCalibration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ClientSize = New System.Drawing.Size(580, 439)
        Me.Controls.Add(Me.LabelTransducerName)
        Me.Controls.Add(Me.DataGridViewCalibration)
        Me.Controls.Add(Me.ButtonRead)
        Me.Controls.Add(Me.ButtonCalibrate)
        Me.Controls.Add(Me.DataGridViewLog)
        Me.Controls.Add(Me.ButtonReadLog)
        Me.Controls.Add(Me.ButtonClose)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormCondCalibration"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Solution Calibration"
        CType(Me.DataGridViewCalibration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelTransducerName As System.Windows.Forms.Label
    Friend WithEvents DataGridViewCalibration As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnPoint As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnSolution As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnTemperature As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnConductance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnCellConstant As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnIntercept As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonRead As System.Windows.Forms.Button
    Friend WithEvents ButtonCalibrate As System.Windows.Forms.Button
    Friend WithEvents DataGridViewLog As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnLogDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnLogPoint As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnLogConductance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnLogIntercept As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnLogCellConstant As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonReadLog As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
End Class
