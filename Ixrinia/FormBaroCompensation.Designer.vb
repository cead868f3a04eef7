<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBaroCompensation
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
        Me.components = New System.ComponentModel.Container()
        Me.IxriniaGroupBoxBaroCompensation = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.PictureBoxClose = New System.Windows.Forms.PictureBox()
        Me.IxriniaGroupBoxCheckUpdate = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.CheckBoxFromBaromFile = New System.Windows.Forms.CheckBox()
        Me.LabelBaroValue = New System.Windows.Forms.Label()
        Me.TextBoxBaroValue = New System.Windows.Forms.TextBox()
        Me.LabelCompensateFiles = New System.Windows.Forms.Label()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ComboBoxUnits = New System.Windows.Forms.ComboBox()
        Me.ButtonCancelCompensation = New System.Windows.Forms.Button()
        Me.LabelUnits = New System.Windows.Forms.Label()
        Me.TextBoxCompensateFile = New System.Windows.Forms.TextBox()
        Me.LabelOutputFileName = New System.Windows.Forms.Label()
        Me.ButtonBrowseCompensateFiles = New System.Windows.Forms.Button()
        Me.TextBoxOutputFileName = New System.Windows.Forms.TextBox()
        Me.TextBoxBaroFile = New System.Windows.Forms.TextBox()
        Me.LabelTime = New System.Windows.Forms.Label()
        Me.LabelBaroFile = New System.Windows.Forms.Label()
        Me.TextBoxSyncTimeValue = New System.Windows.Forms.TextBox()
        Me.ButtonBaroFile = New System.Windows.Forms.Button()
        Me.OpenFileDialogBaro = New System.Windows.Forms.OpenFileDialog()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.labelWait = New System.Windows.Forms.Label()
        Me.IxriniaGroupBoxBaroCompensation.SuspendLayout()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.IxriniaGroupBoxCheckUpdate.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IxriniaGroupBoxBaroCompensation
        '
        Me.IxriniaGroupBoxBaroCompensation.BackgroundColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxBaroCompensation.BackgroundGradientColor = System.Drawing.Color.WhiteSmoke
        Me.IxriniaGroupBoxBaroCompensation.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.ForwardDiagonal
        Me.IxriniaGroupBoxBaroCompensation.BorderColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxBaroCompensation.BorderThickness = 1.0!
        Me.IxriniaGroupBoxBaroCompensation.Controls.Add(Me.PictureBoxClose)
        Me.IxriniaGroupBoxBaroCompensation.Controls.Add(Me.IxriniaGroupBoxCheckUpdate)
        Me.IxriniaGroupBoxBaroCompensation.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxBaroCompensation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IxriniaGroupBoxBaroCompensation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.IxriniaGroupBoxBaroCompensation.GroupImage = Nothing
        Me.IxriniaGroupBoxBaroCompensation.GroupTitle = ""
        Me.IxriniaGroupBoxBaroCompensation.Location = New System.Drawing.Point(0, 0)
        Me.IxriniaGroupBoxBaroCompensation.Name = "IxriniaGroupBoxBaroCompensation"
        Me.IxriniaGroupBoxBaroCompensation.OpacityControl = 100
        Me.IxriniaGroupBoxBaroCompensation.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxBaroCompensation.PaintGroupBox = False
        Me.IxriniaGroupBoxBaroCompensation.RoundCorners = 10
        Me.IxriniaGroupBoxBaroCompensation.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxBaroCompensation.ShadowControl = False
        Me.IxriniaGroupBoxBaroCompensation.ShadowThickness = 3
        Me.IxriniaGroupBoxBaroCompensation.Size = New System.Drawing.Size(537, 319)
        Me.IxriniaGroupBoxBaroCompensation.TabIndex = 11
        '
        'PictureBoxClose
        '
        Me.PictureBoxClose.BackgroundImage = My.Resources.Resources.close1
        Me.PictureBoxClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBoxClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxClose.Location = New System.Drawing.Point(503, 9)
        Me.PictureBoxClose.Name = "PictureBoxClose"
        Me.PictureBoxClose.Size = New System.Drawing.Size(22, 21)
        Me.PictureBoxClose.TabIndex = 70
        Me.PictureBoxClose.TabStop = False
        '
        'IxriniaGroupBoxCheckUpdate
        '
        Me.IxriniaGroupBoxCheckUpdate.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxCheckUpdate.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxCheckUpdate.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.ForwardDiagonal
        Me.IxriniaGroupBoxCheckUpdate.BorderColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxCheckUpdate.BorderThickness = 1.0!
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.labelWait)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.CheckBoxFromBaromFile)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.LabelBaroValue)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.TextBoxBaroValue)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.LabelCompensateFiles)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.ButtonOK)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.ComboBoxUnits)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.ButtonCancelCompensation)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.LabelUnits)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.TextBoxCompensateFile)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.LabelOutputFileName)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.ButtonBrowseCompensateFiles)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.TextBoxOutputFileName)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.TextBoxBaroFile)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.LabelTime)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.LabelBaroFile)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.TextBoxSyncTimeValue)
        Me.IxriniaGroupBoxCheckUpdate.Controls.Add(Me.ButtonBaroFile)
        Me.IxriniaGroupBoxCheckUpdate.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxCheckUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxCheckUpdate.GroupImage = Nothing
        Me.IxriniaGroupBoxCheckUpdate.GroupTitle = ""
        Me.IxriniaGroupBoxCheckUpdate.Location = New System.Drawing.Point(18, 36)
        Me.IxriniaGroupBoxCheckUpdate.Name = "IxriniaGroupBoxCheckUpdate"
        Me.IxriniaGroupBoxCheckUpdate.OpacityControl = 55
        Me.IxriniaGroupBoxCheckUpdate.Padding = New System.Windows.Forms.Padding(20)
        Me.IxriniaGroupBoxCheckUpdate.PaintGroupBox = False
        Me.IxriniaGroupBoxCheckUpdate.RoundCorners = 10
        Me.IxriniaGroupBoxCheckUpdate.ShadowColor = System.Drawing.Color.DarkGray
        Me.IxriniaGroupBoxCheckUpdate.ShadowControl = False
        Me.IxriniaGroupBoxCheckUpdate.ShadowThickness = 3
        Me.IxriniaGroupBoxCheckUpdate.Size = New System.Drawing.Size(501, 258)
        Me.IxriniaGroupBoxCheckUpdate.TabIndex = 69
        '
        'CheckBoxFromBaromFile
        '
        Me.CheckBoxFromBaromFile.AutoSize = True
        Me.CheckBoxFromBaromFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.CheckBoxFromBaromFile.Location = New System.Drawing.Point(252, 51)
        Me.CheckBoxFromBaromFile.Name = "CheckBoxFromBaromFile"
        Me.CheckBoxFromBaromFile.Size = New System.Drawing.Size(89, 17)
        Me.CheckBoxFromBaromFile.TabIndex = 71
        Me.CheckBoxFromBaromFile.Text = "Use Baro File"
        Me.CheckBoxFromBaromFile.UseVisualStyleBackColor = True
        '
        'LabelBaroValue
        '
        Me.LabelBaroValue.AutoSize = True
        Me.LabelBaroValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LabelBaroValue.Location = New System.Drawing.Point(10, 55)
        Me.LabelBaroValue.Name = "LabelBaroValue"
        Me.LabelBaroValue.Size = New System.Drawing.Size(84, 13)
        Me.LabelBaroValue.TabIndex = 70
        Me.LabelBaroValue.Text = "Baro Value (psi):"
        '
        'TextBoxBaroValue
        '
        Me.TextBoxBaroValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxBaroValue.Location = New System.Drawing.Point(122, 50)
        Me.TextBoxBaroValue.Name = "TextBoxBaroValue"
        Me.TextBoxBaroValue.Size = New System.Drawing.Size(121, 20)
        Me.TextBoxBaroValue.TabIndex = 69
        Me.TextBoxBaroValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelCompensateFiles
        '
        Me.LabelCompensateFiles.AutoSize = True
        Me.LabelCompensateFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LabelCompensateFiles.Location = New System.Drawing.Point(10, 23)
        Me.LabelCompensateFiles.Name = "LabelCompensateFiles"
        Me.LabelCompensateFiles.Size = New System.Drawing.Size(100, 13)
        Me.LabelCompensateFiles.TabIndex = 58
        Me.LabelCompensateFiles.Text = "File to Compensate:"
        '
        'ButtonOK
        '
        Me.ButtonOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(332, 223)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(56, 24)
        Me.ButtonOK.TabIndex = 9
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ComboBoxUnits
        '
        Me.ComboBoxUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ComboBoxUnits.FormattingEnabled = True
        Me.ComboBoxUnits.Location = New System.Drawing.Point(122, 139)
        Me.ComboBoxUnits.Name = "ComboBoxUnits"
        Me.ComboBoxUnits.Size = New System.Drawing.Size(121, 21)
        Me.ComboBoxUnits.TabIndex = 68
        '
        'ButtonCancelCompensation
        '
        Me.ButtonCancelCompensation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonCancelCompensation.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancelCompensation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancelCompensation.Location = New System.Drawing.Point(394, 223)
        Me.ButtonCancelCompensation.Name = "ButtonCancelCompensation"
        Me.ButtonCancelCompensation.Size = New System.Drawing.Size(56, 24)
        Me.ButtonCancelCompensation.TabIndex = 56
        Me.ButtonCancelCompensation.Text = "Cancel"
        Me.ButtonCancelCompensation.UseVisualStyleBackColor = True
        '
        'LabelUnits
        '
        Me.LabelUnits.AutoSize = True
        Me.LabelUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LabelUnits.Location = New System.Drawing.Point(10, 142)
        Me.LabelUnits.Name = "LabelUnits"
        Me.LabelUnits.Size = New System.Drawing.Size(66, 13)
        Me.LabelUnits.TabIndex = 67
        Me.LabelUnits.Text = "Ouput Units:"
        '
        'TextBoxCompensateFile
        '
        Me.TextBoxCompensateFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxCompensateFile.Location = New System.Drawing.Point(122, 20)
        Me.TextBoxCompensateFile.Name = "TextBoxCompensateFile"
        Me.TextBoxCompensateFile.ReadOnly = True
        Me.TextBoxCompensateFile.Size = New System.Drawing.Size(328, 20)
        Me.TextBoxCompensateFile.TabIndex = 57
        '
        'LabelOutputFileName
        '
        Me.LabelOutputFileName.AutoSize = True
        Me.LabelOutputFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LabelOutputFileName.Location = New System.Drawing.Point(10, 171)
        Me.LabelOutputFileName.Name = "LabelOutputFileName"
        Me.LabelOutputFileName.Size = New System.Drawing.Size(92, 13)
        Me.LabelOutputFileName.TabIndex = 66
        Me.LabelOutputFileName.Text = "Output File Name:"
        '
        'ButtonBrowseCompensateFiles
        '
        Me.ButtonBrowseCompensateFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ButtonBrowseCompensateFiles.Location = New System.Drawing.Point(461, 18)
        Me.ButtonBrowseCompensateFiles.Name = "ButtonBrowseCompensateFiles"
        Me.ButtonBrowseCompensateFiles.Size = New System.Drawing.Size(30, 20)
        Me.ButtonBrowseCompensateFiles.TabIndex = 59
        Me.ButtonBrowseCompensateFiles.Text = "..."
        Me.ButtonBrowseCompensateFiles.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonBrowseCompensateFiles.UseVisualStyleBackColor = True
        '
        'TextBoxOutputFileName
        '
        Me.TextBoxOutputFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxOutputFileName.Location = New System.Drawing.Point(122, 168)
        Me.TextBoxOutputFileName.MaxLength = 255
        Me.TextBoxOutputFileName.Name = "TextBoxOutputFileName"
        Me.TextBoxOutputFileName.ReadOnly = True
        Me.TextBoxOutputFileName.Size = New System.Drawing.Size(328, 20)
        Me.TextBoxOutputFileName.TabIndex = 65
        '
        'TextBoxBaroFile
        '
        Me.TextBoxBaroFile.Enabled = False
        Me.TextBoxBaroFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxBaroFile.Location = New System.Drawing.Point(122, 80)
        Me.TextBoxBaroFile.Name = "TextBoxBaroFile"
        Me.TextBoxBaroFile.ReadOnly = True
        Me.TextBoxBaroFile.Size = New System.Drawing.Size(328, 20)
        Me.TextBoxBaroFile.TabIndex = 60
        '
        'LabelTime
        '
        Me.LabelTime.AutoSize = True
        Me.LabelTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LabelTime.Location = New System.Drawing.Point(10, 113)
        Me.LabelTime.Name = "LabelTime"
        Me.LabelTime.Size = New System.Drawing.Size(96, 13)
        Me.LabelTime.TabIndex = 64
        Me.LabelTime.Text = "Sync. Time (Secs):"
        '
        'LabelBaroFile
        '
        Me.LabelBaroFile.AutoSize = True
        Me.LabelBaroFile.Enabled = False
        Me.LabelBaroFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LabelBaroFile.Location = New System.Drawing.Point(10, 83)
        Me.LabelBaroFile.Name = "LabelBaroFile"
        Me.LabelBaroFile.Size = New System.Drawing.Size(51, 13)
        Me.LabelBaroFile.TabIndex = 61
        Me.LabelBaroFile.Text = "Baro File:"
        '
        'TextBoxSyncTimeValue
        '
        Me.TextBoxSyncTimeValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxSyncTimeValue.Location = New System.Drawing.Point(122, 110)
        Me.TextBoxSyncTimeValue.Name = "TextBoxSyncTimeValue"
        Me.TextBoxSyncTimeValue.Size = New System.Drawing.Size(121, 20)
        Me.TextBoxSyncTimeValue.TabIndex = 63
        Me.TextBoxSyncTimeValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonBaroFile
        '
        Me.ButtonBaroFile.Enabled = False
        Me.ButtonBaroFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ButtonBaroFile.Location = New System.Drawing.Point(461, 78)
        Me.ButtonBaroFile.Name = "ButtonBaroFile"
        Me.ButtonBaroFile.Size = New System.Drawing.Size(30, 20)
        Me.ButtonBaroFile.TabIndex = 62
        Me.ButtonBaroFile.Text = "..."
        Me.ButtonBaroFile.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonBaroFile.UseVisualStyleBackColor = True
        '
        'OpenFileDialogBaro
        '
        Me.OpenFileDialogBaro.FileName = "OpenFileDialog1"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'labelWait
        '
        Me.labelWait.AutoSize = True
        Me.labelWait.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.labelWait.ForeColor = System.Drawing.Color.Red
        Me.labelWait.Location = New System.Drawing.Point(10, 234)
        Me.labelWait.Name = "labelWait"
        Me.labelWait.Size = New System.Drawing.Size(0, 13)
        Me.labelWait.TabIndex = 71
        '
        'FormBaroCompensation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(537, 319)
        Me.Controls.Add(Me.IxriniaGroupBoxBaroCompensation)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormBaroCompensation"
        Me.Text = "FormBaroCompensation"
        Me.IxriniaGroupBoxBaroCompensation.ResumeLayout(False)
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.IxriniaGroupBoxCheckUpdate.ResumeLayout(False)
        Me.IxriniaGroupBoxCheckUpdate.PerformLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents IxriniaGroupBoxBaroCompensation As Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
    Friend WithEvents ButtonBrowseCompensateFiles As System.Windows.Forms.Button
    Friend WithEvents LabelCompensateFiles As System.Windows.Forms.Label
    Friend WithEvents TextBoxCompensateFile As System.Windows.Forms.TextBox
    Friend WithEvents ButtonCancelCompensation As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonBaroFile As System.Windows.Forms.Button
    Friend WithEvents LabelBaroFile As System.Windows.Forms.Label
    Friend WithEvents TextBoxBaroFile As System.Windows.Forms.TextBox
    Friend WithEvents LabelTime As System.Windows.Forms.Label
    Friend WithEvents TextBoxSyncTimeValue As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialogBaro As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LabelOutputFileName As System.Windows.Forms.Label
    Friend WithEvents TextBoxOutputFileName As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnits As System.Windows.Forms.Label
    Friend WithEvents ComboBoxUnits As System.Windows.Forms.ComboBox
    Friend WithEvents IxriniaGroupBoxCheckUpdate As Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
    Friend WithEvents PictureBoxClose As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBoxFromBaromFile As System.Windows.Forms.CheckBox
    Friend WithEvents LabelBaroValue As System.Windows.Forms.Label
    Friend WithEvents TextBoxBaroValue As System.Windows.Forms.TextBox
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents labelWait As System.Windows.Forms.Label
End Class
