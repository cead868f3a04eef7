<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DisplayControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.LabelPressure = New System.Windows.Forms.Label
        Me.LabelPressureUnit = New System.Windows.Forms.Label
        Me.LabelTemperature = New System.Windows.Forms.Label
        Me.LabelTemperatureUnit = New System.Windows.Forms.Label
        Me.LabelConductivity = New System.Windows.Forms.Label
        Me.ButtonTime = New System.Windows.Forms.Button
        Me.ButtonBattery = New System.Windows.Forms.Button
        Me.ButtonMemory = New System.Windows.Forms.Button
        Me.ButtonLog = New System.Windows.Forms.Button
        Me.ButtonAlarm = New System.Windows.Forms.Button
        Me.ButtonLink = New System.Windows.Forms.Button
        Me.LabelConductivityUnit = New System.Windows.Forms.Label
        Me.LabelAcqTime = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LabelTitle
        '
        Me.LabelTitle.AutoSize = True
        Me.LabelTitle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelTitle.Location = New System.Drawing.Point(8, 11)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(0, 13)
        Me.LabelTitle.TabIndex = 0
        '
        'LabelPressure
        '
        Me.LabelPressure.AutoSize = True
        Me.LabelPressure.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelPressure.Location = New System.Drawing.Point(53, 11)
        Me.LabelPressure.Name = "LabelPressure"
        Me.LabelPressure.Size = New System.Drawing.Size(0, 13)
        Me.LabelPressure.TabIndex = 0
        '
        'LabelPressureUnit
        '
        Me.LabelPressureUnit.AutoSize = True
        Me.LabelPressureUnit.Location = New System.Drawing.Point(98, 11)
        Me.LabelPressureUnit.Name = "LabelPressureUnit"
        Me.LabelPressureUnit.Size = New System.Drawing.Size(0, 13)
        Me.LabelPressureUnit.TabIndex = 0
        '
        'LabelTemperature
        '
        Me.LabelTemperature.AutoSize = True
        Me.LabelTemperature.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelTemperature.Location = New System.Drawing.Point(143, 11)
        Me.LabelTemperature.Name = "LabelTemperature"
        Me.LabelTemperature.Size = New System.Drawing.Size(0, 13)
        Me.LabelTemperature.TabIndex = 0
        '
        'LabelTemperatureUnit
        '
        Me.LabelTemperatureUnit.AutoSize = True
        Me.LabelTemperatureUnit.Location = New System.Drawing.Point(3, 33)
        Me.LabelTemperatureUnit.Name = "LabelTemperatureUnit"
        Me.LabelTemperatureUnit.Size = New System.Drawing.Size(0, 13)
        Me.LabelTemperatureUnit.TabIndex = 0
        '
        'LabelConductivity
        '
        Me.LabelConductivity.AutoSize = True
        Me.LabelConductivity.Location = New System.Drawing.Point(48, 33)
        Me.LabelConductivity.Name = "LabelConductivity"
        Me.LabelConductivity.Size = New System.Drawing.Size(0, 13)
        Me.LabelConductivity.TabIndex = 0
        '
        'ButtonTime
        '
        Me.ButtonTime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonTime.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonTime.FlatAppearance.BorderSize = 0
        Me.ButtonTime.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkOrange
        Me.ButtonTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTime.Location = New System.Drawing.Point(140, 34)
        Me.ButtonTime.Name = "ButtonTime"
        Me.ButtonTime.Size = New System.Drawing.Size(42, 11)
        Me.ButtonTime.TabIndex = 1
        Me.ButtonTime.TabStop = False
        Me.ButtonTime.UseVisualStyleBackColor = True
        '
        'ButtonBattery
        '
        Me.ButtonBattery.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonBattery.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.ButtonBattery.FlatAppearance.BorderSize = 0
        Me.ButtonBattery.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonBattery.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonBattery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBattery.Location = New System.Drawing.Point(3, 59)
        Me.ButtonBattery.Name = "ButtonBattery"
        Me.ButtonBattery.Size = New System.Drawing.Size(42, 11)
        Me.ButtonBattery.TabIndex = 1
        Me.ButtonBattery.TabStop = False
        Me.ButtonBattery.UseVisualStyleBackColor = True
        '
        'ButtonMemory
        '
        Me.ButtonMemory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonMemory.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.ButtonMemory.FlatAppearance.BorderSize = 0
        Me.ButtonMemory.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonMemory.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonMemory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMemory.ForeColor = System.Drawing.Color.White
        Me.ButtonMemory.Location = New System.Drawing.Point(56, 59)
        Me.ButtonMemory.Name = "ButtonMemory"
        Me.ButtonMemory.Size = New System.Drawing.Size(42, 11)
        Me.ButtonMemory.TabIndex = 1
        Me.ButtonMemory.TabStop = False
        Me.ButtonMemory.UseVisualStyleBackColor = True
        '
        'ButtonLog
        '
        Me.ButtonLog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonLog.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.ButtonLog.FlatAppearance.BorderSize = 0
        Me.ButtonLog.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonLog.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLog.Location = New System.Drawing.Point(104, 59)
        Me.ButtonLog.Name = "ButtonLog"
        Me.ButtonLog.Size = New System.Drawing.Size(42, 11)
        Me.ButtonLog.TabIndex = 1
        Me.ButtonLog.TabStop = False
        Me.ButtonLog.UseVisualStyleBackColor = True
        '
        'ButtonAlarm
        '
        Me.ButtonAlarm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonAlarm.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.ButtonAlarm.FlatAppearance.BorderSize = 0
        Me.ButtonAlarm.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonAlarm.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonAlarm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAlarm.Location = New System.Drawing.Point(3, 76)
        Me.ButtonAlarm.Name = "ButtonAlarm"
        Me.ButtonAlarm.Size = New System.Drawing.Size(42, 11)
        Me.ButtonAlarm.TabIndex = 1
        Me.ButtonAlarm.TabStop = False
        Me.ButtonAlarm.UseVisualStyleBackColor = True
        '
        'ButtonLink
        '
        Me.ButtonLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonLink.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.ButtonLink.FlatAppearance.BorderSize = 0
        Me.ButtonLink.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonLink.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonLink.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLink.Location = New System.Drawing.Point(50, 76)
        Me.ButtonLink.Name = "ButtonLink"
        Me.ButtonLink.Size = New System.Drawing.Size(42, 11)
        Me.ButtonLink.TabIndex = 1
        Me.ButtonLink.TabStop = False
        Me.ButtonLink.UseVisualStyleBackColor = True
        '
        'LabelConductivityUnit
        '
        Me.LabelConductivityUnit.AutoSize = True
        Me.LabelConductivityUnit.Location = New System.Drawing.Point(93, 32)
        Me.LabelConductivityUnit.Name = "LabelConductivityUnit"
        Me.LabelConductivityUnit.Size = New System.Drawing.Size(0, 13)
        Me.LabelConductivityUnit.TabIndex = 0
        '
        'LabelAcqTime
        '
        Me.LabelAcqTime.AutoSize = True
        Me.LabelAcqTime.Location = New System.Drawing.Point(96, 92)
        Me.LabelAcqTime.Name = "LabelAcqTime"
        Me.LabelAcqTime.Size = New System.Drawing.Size(0, 13)
        Me.LabelAcqTime.TabIndex = 2
        '
        'DisplayControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.ButtonLink)
        Me.Controls.Add(Me.ButtonAlarm)
        Me.Controls.Add(Me.ButtonLog)
        Me.Controls.Add(Me.ButtonMemory)
        Me.Controls.Add(Me.ButtonBattery)
        Me.Controls.Add(Me.ButtonTime)
        Me.Controls.Add(Me.LabelConductivityUnit)
        Me.Controls.Add(Me.LabelAcqTime)
        Me.Controls.Add(Me.LabelConductivity)
        Me.Controls.Add(Me.LabelTemperatureUnit)
        Me.Controls.Add(Me.LabelTemperature)
        Me.Controls.Add(Me.LabelPressureUnit)
        Me.Controls.Add(Me.LabelPressure)
        Me.Controls.Add(Me.LabelTitle)
        Me.Name = "DisplayControl"
        Me.Size = New System.Drawing.Size(193, 196)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents LabelPressure As System.Windows.Forms.Label
    Friend WithEvents LabelPressureUnit As System.Windows.Forms.Label
    Friend WithEvents LabelTemperature As System.Windows.Forms.Label
    Friend WithEvents LabelTemperatureUnit As System.Windows.Forms.Label
    Friend WithEvents LabelConductivity As System.Windows.Forms.Label
    Friend WithEvents ButtonTime As System.Windows.Forms.Button
    Friend WithEvents ButtonBattery As System.Windows.Forms.Button
    Friend WithEvents ButtonMemory As System.Windows.Forms.Button
    Friend WithEvents ButtonLog As System.Windows.Forms.Button
    Friend WithEvents ButtonAlarm As System.Windows.Forms.Button
    Friend WithEvents ButtonLink As System.Windows.Forms.Button
    Friend WithEvents LabelConductivityUnit As System.Windows.Forms.Label
    Friend WithEvents LabelAcqTime As System.Windows.Forms.Label
End Class
