<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditTransducer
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
        Me.LabelName = New System.Windows.Forms.Label
        Me.TextBoxName = New System.Windows.Forms.TextBox
        Me.LabelAddress = New System.Windows.Forms.Label
        Me.ComboBoxAddress = New System.Windows.Forms.ComboBox
        Me.LabelSite = New System.Windows.Forms.Label
        Me.ComboBoxSite = New System.Windows.Forms.ComboBox
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LabelName
        '
        Me.LabelName.Location = New System.Drawing.Point(12, 15)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Size = New System.Drawing.Size(100, 20)
        Me.LabelName.TabIndex = 0
        Me.LabelName.Text = "Name"
        '
        'TextBoxName
        '
        Me.TextBoxName.Location = New System.Drawing.Point(118, 12)
        Me.TextBoxName.MaxLength = 30
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(150, 22)
        Me.TextBoxName.TabIndex = 1
        '
        'LabelAddress
        '
        Me.LabelAddress.Location = New System.Drawing.Point(12, 47)
        Me.LabelAddress.Name = "LabelAddress"
        Me.LabelAddress.Size = New System.Drawing.Size(100, 20)
        Me.LabelAddress.TabIndex = 2
        Me.LabelAddress.Text = "Address"
        '
        'ComboBoxAddress
        '
        Me.ComboBoxAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAddress.Location = New System.Drawing.Point(118, 44)
        Me.ComboBoxAddress.Name = "ComboBoxAddress"
        Me.ComboBoxAddress.Size = New System.Drawing.Size(60, 22)
        Me.ComboBoxAddress.TabIndex = 3
        '
        'LabelSite
        '
        Me.LabelSite.Location = New System.Drawing.Point(12, 79)
        Me.LabelSite.Name = "LabelSite"
        Me.LabelSite.Size = New System.Drawing.Size(100, 20)
        Me.LabelSite.TabIndex = 4
        Me.LabelSite.Text = "Site"
        '
        'ComboBoxSite
        '
        Me.ComboBoxSite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSite.Location = New System.Drawing.Point(118, 76)
        Me.ComboBoxSite.Name = "ComboBoxSite"
        Me.ComboBoxSite.Size = New System.Drawing.Size(150, 22)
        Me.ComboBoxSite.TabIndex = 5
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(92, 114)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(83, 29)
        Me.ButtonSave.TabIndex = 6
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(185, 114)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(83, 29)
        Me.ButtonCancel.TabIndex = 7
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FormEditTransducer
        '
        Me.AcceptButton = Me.ButtonSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(280, 155)
        Me.Controls.Add(Me.LabelName)
        Me.Controls.Add(Me.TextBoxName)
        Me.Controls.Add(Me.LabelAddress)
        Me.Controls.Add(Me.ComboBoxAddress)
        Me.Controls.Add(Me.LabelSite)
        Me.Controls.Add(Me.ComboBoxSite)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormEditTransducer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelName As System.Windows.Forms.Label
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents LabelAddress As System.Windows.Forms.Label
    Friend WithEvents ComboBoxAddress As System.Windows.Forms.ComboBox
    Friend WithEvents LabelSite As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSite As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
