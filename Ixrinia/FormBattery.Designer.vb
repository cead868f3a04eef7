<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBattery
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
        Me.LabelBatteryLevelCaption = New System.Windows.Forms.Label
        Me.LabelBatteryLevel = New System.Windows.Forms.Label
        Me.LabelBatteryType = New System.Windows.Forms.Label
        Me.ComboBoxBatteryType = New System.Windows.Forms.ComboBox
        Me.LabelCapacity = New System.Windows.Forms.Label
        Me.TextBoxCapacity = New System.Windows.Forms.TextBox
        Me.LabelDateInstalled = New System.Windows.Forms.Label
        Me.DateTimePickerInstalled = New System.Windows.Forms.DateTimePicker
        Me.ButtonInstall = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LabelTransducerName
        '
        Me.LabelTransducerName.Location = New System.Drawing.Point(12, 9)
        Me.LabelTransducerName.Name = "LabelTransducerName"
        Me.LabelTransducerName.Size = New System.Drawing.Size(256, 20)
        Me.LabelTransducerName.TabIndex = 0
        '
        'LabelBatteryLevelCaption
        '
        Me.LabelBatteryLevelCaption.Location = New System.Drawing.Point(12, 36)
        Me.LabelBatteryLevelCaption.Name = "LabelBatteryLevelCaption"
        Me.LabelBatteryLevelCaption.Size = New System.Drawing.Size(110, 20)
        Me.LabelBatteryLevelCaption.TabIndex = 1
        Me.LabelBatteryLevelCaption.Text = "Battery"
        '
        'LabelBatteryLevel
        '
        Me.LabelBatteryLevel.Location = New System.Drawing.Point(128, 36)
        Me.LabelBatteryLevel.Name = "LabelBatteryLevel"
        Me.LabelBatteryLevel.Size = New System.Drawing.Size(140, 20)
        Me.LabelBatteryLevel.TabIndex = 2
        '
        'LabelBatteryType
        '
        Me.LabelBatteryType.Location = New System.Drawing.Point(12, 64)
        Me.LabelBatteryType.Name = "LabelBatteryType"
        Me.LabelBatteryType.Size = New System.Drawing.Size(110, 20)
        Me.LabelBatteryType.TabIndex = 3
        Me.LabelBatteryType.Text = "Battery type"
        '
        'ComboBoxBatteryType
        '
        Me.ComboBoxBatteryType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBatteryType.Items.AddRange(New Object() {"None", "Other", "Alkaline"})
        Me.ComboBoxBatteryType.Location = New System.Drawing.Point(128, 61)
        Me.ComboBoxBatteryType.Name = "ComboBoxBatteryType"
        Me.ComboBoxBatteryType.Size = New System.Drawing.Size(140, 22)
        Me.ComboBoxBatteryType.TabIndex = 4
        '
        'LabelCapacity
        '
        Me.LabelCapacity.Location = New System.Drawing.Point(12, 92)
        Me.LabelCapacity.Name = "LabelCapacity"
        Me.LabelCapacity.Size = New System.Drawing.Size(110, 20)
        Me.LabelCapacity.TabIndex = 5
        Me.LabelCapacity.Text = "Capacity"
        '
        'TextBoxCapacity
        '
        Me.TextBoxCapacity.Location = New System.Drawing.Point(128, 89)
        Me.TextBoxCapacity.Name = "TextBoxCapacity"
        Me.TextBoxCapacity.Size = New System.Drawing.Size(140, 22)
        Me.TextBoxCapacity.TabIndex = 6
        '
        'LabelDateInstalled
        '
        Me.LabelDateInstalled.Location = New System.Drawing.Point(12, 120)
        Me.LabelDateInstalled.Name = "LabelDateInstalled"
        Me.LabelDateInstalled.Size = New System.Drawing.Size(110, 20)
        Me.LabelDateInstalled.TabIndex = 7
        Me.LabelDateInstalled.Text = "Date installed"
        '
        'DateTimePickerInstalled
        '
        Me.DateTimePickerInstalled.CustomFormat = "yyyy/MM/dd"
        Me.DateTimePickerInstalled.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerInstalled.Location = New System.Drawing.Point(128, 117)
        Me.DateTimePickerInstalled.Name = "DateTimePickerInstalled"
        Me.DateTimePickerInstalled.Size = New System.Drawing.Size(140, 22)
        Me.DateTimePickerInstalled.TabIndex = 8
        '
        'ButtonInstall
        '
        Me.ButtonInstall.Location = New System.Drawing.Point(60, 152)
        Me.ButtonInstall.Name = "ButtonInstall"
        Me.ButtonInstall.Size = New System.Drawing.Size(110, 29)
        Me.ButtonInstall.TabIndex = 9
        Me.ButtonInstall.Text = "New Battery"
        Me.ButtonInstall.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(180, 152)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(88, 29)
        Me.ButtonCancel.TabIndex = 10
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FormBattery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(280, 193)
        Me.Controls.Add(Me.LabelTransducerName)
        Me.Controls.Add(Me.LabelBatteryLevelCaption)
        Me.Controls.Add(Me.LabelBatteryLevel)
        Me.Controls.Add(Me.LabelBatteryType)
        Me.Controls.Add(Me.ComboBoxBatteryType)
        Me.Controls.Add(Me.LabelCapacity)
        Me.Controls.Add(Me.TextBoxCapacity)
        Me.Controls.Add(Me.LabelDateInstalled)
        Me.Controls.Add(Me.DateTimePickerInstalled)
        Me.Controls.Add(Me.ButtonInstall)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormBattery"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Battery"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelTransducerName As System.Windows.Forms.Label
    Friend WithEvents LabelBatteryLevelCaption As System.Windows.Forms.Label
    Friend WithEvents LabelBatteryLevel As System.Windows.Forms.Label
    Friend WithEvents LabelBatteryType As System.Windows.Forms.Label
    Friend WithEvents ComboBoxBatteryType As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCapacity As System.Windows.Forms.Label
    Friend WithEvents TextBoxCapacity As System.Windows.Forms.TextBox
    Friend WithEvents LabelDateInstalled As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerInstalled As System.Windows.Forms.DateTimePicker
    Friend WithEvents ButtonInstall As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
