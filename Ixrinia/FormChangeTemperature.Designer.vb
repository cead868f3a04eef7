<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormChangeTemperature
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
        Me.RadioButtonCelsius = New System.Windows.Forms.RadioButton
        Me.RadioButtonFahrenheit = New System.Windows.Forms.RadioButton
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LabelTransducerName
        '
        Me.LabelTransducerName.Location = New System.Drawing.Point(12, 9)
        Me.LabelTransducerName.Name = "LabelTransducerName"
        Me.LabelTransducerName.Size = New System.Drawing.Size(216, 20)
        Me.LabelTransducerName.TabIndex = 0
        '
        'RadioButtonCelsius
        '
        Me.RadioButtonCelsius.Location = New System.Drawing.Point(24, 36)
        Me.RadioButtonCelsius.Name = "RadioButtonCelsius"
        Me.RadioButtonCelsius.Size = New System.Drawing.Size(190, 22)
        Me.RadioButtonCelsius.TabIndex = 1
        Me.RadioButtonCelsius.TabStop = True
        Me.RadioButtonCelsius.Text = "Celsius"
        '
        'RadioButtonFahrenheit
        '
        Me.RadioButtonFahrenheit.Location = New System.Drawing.Point(24, 62)
        Me.RadioButtonFahrenheit.Name = "RadioButtonFahrenheit"
        Me.RadioButtonFahrenheit.Size = New System.Drawing.Size(190, 22)
        Me.RadioButtonFahrenheit.TabIndex = 2
        Me.RadioButtonFahrenheit.Text = "Fahrenheit"
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(52, 96)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(83, 29)
        Me.ButtonOK.TabIndex = 3
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(145, 96)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(83, 29)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FormChangeTemperature
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(240, 137)
        Me.Controls.Add(Me.LabelTransducerName)
        Me.Controls.Add(Me.RadioButtonCelsius)
        Me.Controls.Add(Me.RadioButtonFahrenheit)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormChangeTemperature"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Temperature"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelTransducerName As System.Windows.Forms.Label
    Friend WithEvents RadioButtonCelsius As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonFahrenheit As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
