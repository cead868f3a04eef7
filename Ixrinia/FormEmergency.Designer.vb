<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEmergency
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
        Me.IxriniaGroupBoxEmergencyUpgrade = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
        Me.TextBoxFWFile = New System.Windows.Forms.TextBox
        Me.ButtonBrowse = New System.Windows.Forms.Button
        Me.ComboBoxComPort = New System.Windows.Forms.ComboBox
        Me.LabelComPort = New System.Windows.Forms.Label
        Me.ButtonUpgrade = New System.Windows.Forms.Button
        Me.LabelAvailableFirmwareVersions = New System.Windows.Forms.Label
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.LabelCaption = New System.Windows.Forms.Label
        Me.IxriniaGroupBoxEmergencyUpgrade.SuspendLayout()
        Me.SuspendLayout()
        '
        'IxriniaGroupBoxEmergencyUpgrade
        '
        Me.IxriniaGroupBoxEmergencyUpgrade.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxEmergencyUpgrade.BackgroundGradientColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxEmergencyUpgrade.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.Vertical
        Me.IxriniaGroupBoxEmergencyUpgrade.BorderColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxEmergencyUpgrade.BorderThickness = 1.0!
        Me.IxriniaGroupBoxEmergencyUpgrade.Controls.Add(Me.TextBoxFWFile)
        Me.IxriniaGroupBoxEmergencyUpgrade.Controls.Add(Me.ButtonBrowse)
        Me.IxriniaGroupBoxEmergencyUpgrade.Controls.Add(Me.ComboBoxComPort)
        Me.IxriniaGroupBoxEmergencyUpgrade.Controls.Add(Me.LabelComPort)
        Me.IxriniaGroupBoxEmergencyUpgrade.Controls.Add(Me.ButtonUpgrade)
        Me.IxriniaGroupBoxEmergencyUpgrade.Controls.Add(Me.LabelAvailableFirmwareVersions)
        Me.IxriniaGroupBoxEmergencyUpgrade.Controls.Add(Me.ButtonCancel)
        Me.IxriniaGroupBoxEmergencyUpgrade.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxEmergencyUpgrade.GroupImage = Nothing
        Me.IxriniaGroupBoxEmergencyUpgrade.GroupTitle = ""
        Me.IxriniaGroupBoxEmergencyUpgrade.Location = New System.Drawing.Point(5, 19)
        Me.IxriniaGroupBoxEmergencyUpgrade.Name = "IxriniaGroupBoxEmergencyUpgrade"
        Me.IxriniaGroupBoxEmergencyUpgrade.OpacityControl = CType(100, Byte)
        Me.IxriniaGroupBoxEmergencyUpgrade.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxEmergencyUpgrade.PaintGroupBox = False
        Me.IxriniaGroupBoxEmergencyUpgrade.RoundCorners = 10
        Me.IxriniaGroupBoxEmergencyUpgrade.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxEmergencyUpgrade.ShadowControl = False
        Me.IxriniaGroupBoxEmergencyUpgrade.ShadowThickness = 3
        Me.IxriniaGroupBoxEmergencyUpgrade.Size = New System.Drawing.Size(236, 208)
        Me.IxriniaGroupBoxEmergencyUpgrade.TabIndex = 2
        '
        'TextBoxFWFile
        '
        Me.TextBoxFWFile.Location = New System.Drawing.Point(19, 104)
        Me.TextBoxFWFile.Name = "TextBoxFWFile"
        Me.TextBoxFWFile.Size = New System.Drawing.Size(167, 20)
        Me.TextBoxFWFile.TabIndex = 52
        '
        'ButtonBrowse
        '
        Me.ButtonBrowse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonBrowse.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonBrowse.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBrowse.Location = New System.Drawing.Point(186, 103)
        Me.ButtonBrowse.Name = "ButtonBrowse"
        Me.ButtonBrowse.Size = New System.Drawing.Size(34, 23)
        Me.ButtonBrowse.TabIndex = 51
        Me.ButtonBrowse.Text = "..."
        Me.ButtonBrowse.UseVisualStyleBackColor = True
        '
        'ComboBoxComPort
        '
        Me.ComboBoxComPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxComPort.FormattingEnabled = True
        Me.ComboBoxComPort.Location = New System.Drawing.Point(19, 50)
        Me.ComboBoxComPort.Name = "ComboBoxComPort"
        Me.ComboBoxComPort.Size = New System.Drawing.Size(161, 21)
        Me.ComboBoxComPort.TabIndex = 49
        '
        'LabelComPort
        '
        Me.LabelComPort.AutoSize = True
        Me.LabelComPort.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelComPort.Location = New System.Drawing.Point(16, 29)
        Me.LabelComPort.Name = "LabelComPort"
        Me.LabelComPort.Size = New System.Drawing.Size(91, 14)
        Me.LabelComPort.TabIndex = 50
        Me.LabelComPort.Text = "Select COM Port"
        '
        'ButtonUpgrade
        '
        Me.ButtonUpgrade.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonUpgrade.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonUpgrade.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonUpgrade.Location = New System.Drawing.Point(30, 166)
        Me.ButtonUpgrade.Name = "ButtonUpgrade"
        Me.ButtonUpgrade.Size = New System.Drawing.Size(83, 29)
        Me.ButtonUpgrade.TabIndex = 48
        Me.ButtonUpgrade.Text = "Upgrade"
        Me.ButtonUpgrade.UseVisualStyleBackColor = True
        '
        'LabelAvailableFirmwareVersions
        '
        Me.LabelAvailableFirmwareVersions.AutoSize = True
        Me.LabelAvailableFirmwareVersions.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAvailableFirmwareVersions.Location = New System.Drawing.Point(16, 87)
        Me.LabelAvailableFirmwareVersions.Name = "LabelAvailableFirmwareVersions"
        Me.LabelAvailableFirmwareVersions.Size = New System.Drawing.Size(164, 14)
        Me.LabelAvailableFirmwareVersions.TabIndex = 47
        Me.LabelAvailableFirmwareVersions.Text = "Available Firmware Versions"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.Location = New System.Drawing.Point(119, 166)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(83, 29)
        Me.ButtonCancel.TabIndex = 45
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LabelCaption
        '
        Me.LabelCaption.AutoSize = True
        Me.LabelCaption.BackColor = System.Drawing.Color.Transparent
        Me.LabelCaption.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCaption.ForeColor = System.Drawing.Color.White
        Me.LabelCaption.Location = New System.Drawing.Point(12, 7)
        Me.LabelCaption.Name = "LabelCaption"
        Me.LabelCaption.Size = New System.Drawing.Size(91, 14)
        Me.LabelCaption.TabIndex = 50
        Me.LabelCaption.Text = "Select COM Port"
        '
        'FormEmergency
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.BackgroundImage = My.Resources.TransducerInfobkgrnd
        Me.ClientSize = New System.Drawing.Size(244, 231)
        Me.Controls.Add(Me.IxriniaGroupBoxEmergencyUpgrade)
        Me.Controls.Add(Me.LabelCaption)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEmergency"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormEmergency"
        Me.TransparencyKey = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxEmergencyUpgrade.ResumeLayout(False)
        Me.IxriniaGroupBoxEmergencyUpgrade.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents IxriniaGroupBoxEmergencyUpgrade As Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonUpgrade As System.Windows.Forms.Button
    Friend WithEvents LabelAvailableFirmwareVersions As System.Windows.Forms.Label
    Friend WithEvents ComboBoxComPort As System.Windows.Forms.ComboBox
    Friend WithEvents LabelComPort As System.Windows.Forms.Label
    Friend WithEvents TextBoxFWFile As System.Windows.Forms.TextBox
    Friend WithEvents ButtonBrowse As System.Windows.Forms.Button
    Friend WithEvents LabelCaption As System.Windows.Forms.Label
End Class
