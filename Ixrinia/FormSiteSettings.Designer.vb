<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSiteSettings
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

        Me.IxriniaGroupBoxSite = New Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox()
        Me.LabelSiteName = New System.Windows.Forms.Label()
        Me.TextBoxSiteName = New System.Windows.Forms.TextBox()
        Me.LabelLocation = New System.Windows.Forms.Label()
        Me.TextBoxLocation = New System.Windows.Forms.TextBox()
        Me.LabelLatitude = New System.Windows.Forms.Label()
        Me.TextBoxLatitude = New System.Windows.Forms.TextBox()
        Me.LabelLongitude = New System.Windows.Forms.Label()
        Me.TextBoxLongitude = New System.Windows.Forms.TextBox()
        Me.LabelHeight = New System.Windows.Forms.Label()
        Me.TextBoxHeight = New System.Windows.Forms.TextBox()
        Me.LabelBackImage = New System.Windows.Forms.Label()
        Me.TextBoxBackImage = New System.Windows.Forms.TextBox()
        Me.ButtonBackImage = New System.Windows.Forms.Button()
        Me.LabelDataFile = New System.Windows.Forms.Label()
        Me.TextBoxDataFile = New System.Windows.Forms.TextBox()
        Me.ButtonDataFile = New System.Windows.Forms.Button()
        Me.LabelTestFile = New System.Windows.Forms.Label()
        Me.TextBoxTestFile = New System.Windows.Forms.TextBox()
        Me.ButtonTestFile = New System.Windows.Forms.Button()
        Me.LabelSavedTest = New System.Windows.Forms.Label()
        Me.TextBoxSavedTest = New System.Windows.Forms.TextBox()
        Me.ButtonSavedTest = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonBack = New System.Windows.Forms.Button()
        Me.PictureBoxClose = New System.Windows.Forms.PictureBox()
        Me.IxriniaGroupBoxSite.SuspendLayout()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IxriniaGroupBoxSite
        '
        Me.IxriniaGroupBoxSite.BackgroundColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxSite.BackgroundGradientColor = System.Drawing.Color.LightSkyBlue
        Me.IxriniaGroupBoxSite.BackgroundGradientMode = Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox.GroupBoxGradientMode.DiagonalLinear
        Me.IxriniaGroupBoxSite.BorderColor = System.Drawing.Color.Gray
        Me.IxriniaGroupBoxSite.BorderThickness = 1.0!
        Me.IxriniaGroupBoxSite.Controls.Add(Me.LabelSiteName)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.TextBoxSiteName)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.LabelLocation)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.TextBoxLocation)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.LabelLatitude)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.TextBoxLatitude)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.LabelLongitude)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.TextBoxLongitude)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.LabelHeight)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.TextBoxHeight)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.LabelBackImage)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.TextBoxBackImage)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.ButtonBackImage)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.LabelDataFile)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.TextBoxDataFile)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.ButtonDataFile)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.LabelTestFile)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.TextBoxTestFile)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.ButtonTestFile)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.LabelSavedTest)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.TextBoxSavedTest)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.ButtonSavedTest)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.ButtonSave)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.ButtonBack)
        Me.IxriniaGroupBoxSite.Controls.Add(Me.PictureBoxClose)
        Me.IxriniaGroupBoxSite.CustomGroupBoxColor = System.Drawing.Color.White
        Me.IxriniaGroupBoxSite.ForeColor = System.Drawing.Color.Black
        Me.IxriniaGroupBoxSite.GroupImage = Nothing
        Me.IxriniaGroupBoxSite.GroupTitle = ""
        Me.IxriniaGroupBoxSite.PaintGroupBox = False
        Me.IxriniaGroupBoxSite.RoundCorners = 10
        Me.IxriniaGroupBoxSite.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IxriniaGroupBoxSite.Location = New System.Drawing.Point(0, 0)
        Me.IxriniaGroupBoxSite.Name = "IxriniaGroupBoxSite"
        Me.IxriniaGroupBoxSite.Size = New System.Drawing.Size(585, 396)
        Me.IxriniaGroupBoxSite.TabIndex = 0
        '
        'LabelSiteName
        '
        Me.LabelSiteName.Location = New System.Drawing.Point(40, 48)
        Me.LabelSiteName.Name = "LabelSiteName"
        Me.LabelSiteName.Size = New System.Drawing.Size(190, 20)
        Me.LabelSiteName.Text = "Site Name"
        '
        'TextBoxSiteName
        '
        Me.TextBoxSiteName.Location = New System.Drawing.Point(235, 45)
        Me.TextBoxSiteName.Name = "TextBoxSiteName"
        Me.TextBoxSiteName.Size = New System.Drawing.Size(260, 23)
        Me.TextBoxSiteName.TabIndex = 1
        '
        'LabelLocation
        '
        Me.LabelLocation.Location = New System.Drawing.Point(40, 81)
        Me.LabelLocation.Name = "LabelLocation"
        Me.LabelLocation.Size = New System.Drawing.Size(190, 20)
        Me.LabelLocation.Text = "Location"
        '
        'TextBoxLocation
        '
        Me.TextBoxLocation.Location = New System.Drawing.Point(235, 78)
        Me.TextBoxLocation.Name = "TextBoxLocation"
        Me.TextBoxLocation.Size = New System.Drawing.Size(260, 23)
        Me.TextBoxLocation.TabIndex = 2
        '
        'LabelLatitude
        '
        Me.LabelLatitude.Location = New System.Drawing.Point(40, 114)
        Me.LabelLatitude.Name = "LabelLatitude"
        Me.LabelLatitude.Size = New System.Drawing.Size(190, 20)
        Me.LabelLatitude.Text = "Latitude"
        '
        'TextBoxLatitude
        '
        Me.TextBoxLatitude.Location = New System.Drawing.Point(235, 111)
        Me.TextBoxLatitude.Name = "TextBoxLatitude"
        Me.TextBoxLatitude.Size = New System.Drawing.Size(260, 23)
        Me.TextBoxLatitude.TabIndex = 3
        '
        'LabelLongitude
        '
        Me.LabelLongitude.Location = New System.Drawing.Point(40, 147)
        Me.LabelLongitude.Name = "LabelLongitude"
        Me.LabelLongitude.Size = New System.Drawing.Size(190, 20)
        Me.LabelLongitude.Text = "Longitude"
        '
        'TextBoxLongitude
        '
        Me.TextBoxLongitude.Location = New System.Drawing.Point(235, 144)
        Me.TextBoxLongitude.Name = "TextBoxLongitude"
        Me.TextBoxLongitude.Size = New System.Drawing.Size(260, 23)
        Me.TextBoxLongitude.TabIndex = 4
        '
        'LabelHeight
        '
        Me.LabelHeight.Location = New System.Drawing.Point(40, 180)
        Me.LabelHeight.Name = "LabelHeight"
        Me.LabelHeight.Size = New System.Drawing.Size(190, 20)
        Me.LabelHeight.Text = "Height"
        '
        'TextBoxHeight
        '
        Me.TextBoxHeight.Location = New System.Drawing.Point(235, 177)
        Me.TextBoxHeight.Name = "TextBoxHeight"
        Me.TextBoxHeight.Size = New System.Drawing.Size(260, 23)
        Me.TextBoxHeight.TabIndex = 5
        '
        'LabelBackImage
        '
        Me.LabelBackImage.Location = New System.Drawing.Point(40, 213)
        Me.LabelBackImage.Name = "LabelBackImage"
        Me.LabelBackImage.Size = New System.Drawing.Size(190, 20)
        Me.LabelBackImage.Text = "Background Image"
        '
        'TextBoxBackImage
        '
        Me.TextBoxBackImage.Location = New System.Drawing.Point(235, 210)
        Me.TextBoxBackImage.Name = "TextBoxBackImage"
        Me.TextBoxBackImage.Size = New System.Drawing.Size(260, 23)
        Me.TextBoxBackImage.TabIndex = 6
        '
        'ButtonBackImage
        '
        Me.ButtonBackImage.Location = New System.Drawing.Point(499, 210)
        Me.ButtonBackImage.Name = "ButtonBackImage"
        Me.ButtonBackImage.Size = New System.Drawing.Size(30, 23)
        Me.ButtonBackImage.TabIndex = 7
        Me.ButtonBackImage.Text = "..."
        Me.ButtonBackImage.UseVisualStyleBackColor = True
        '
        'LabelDataFile
        '
        Me.LabelDataFile.Location = New System.Drawing.Point(40, 246)
        Me.LabelDataFile.Name = "LabelDataFile"
        Me.LabelDataFile.Size = New System.Drawing.Size(190, 20)
        Me.LabelDataFile.Text = "Data File"
        '
        'TextBoxDataFile
        '
        Me.TextBoxDataFile.Location = New System.Drawing.Point(235, 243)
        Me.TextBoxDataFile.Name = "TextBoxDataFile"
        Me.TextBoxDataFile.Size = New System.Drawing.Size(260, 23)
        Me.TextBoxDataFile.TabIndex = 8
        '
        'ButtonDataFile
        '
        Me.ButtonDataFile.Location = New System.Drawing.Point(499, 243)
        Me.ButtonDataFile.Name = "ButtonDataFile"
        Me.ButtonDataFile.Size = New System.Drawing.Size(30, 23)
        Me.ButtonDataFile.TabIndex = 9
        Me.ButtonDataFile.Text = "..."
        Me.ButtonDataFile.UseVisualStyleBackColor = True
        '
        'LabelTestFile
        '
        Me.LabelTestFile.Location = New System.Drawing.Point(40, 279)
        Me.LabelTestFile.Name = "LabelTestFile"
        Me.LabelTestFile.Size = New System.Drawing.Size(190, 20)
        Me.LabelTestFile.Text = "Test File"
        '
        'TextBoxTestFile
        '
        Me.TextBoxTestFile.Location = New System.Drawing.Point(235, 276)
        Me.TextBoxTestFile.Name = "TextBoxTestFile"
        Me.TextBoxTestFile.Size = New System.Drawing.Size(260, 23)
        Me.TextBoxTestFile.TabIndex = 10
        '
        'ButtonTestFile
        '
        Me.ButtonTestFile.Location = New System.Drawing.Point(499, 276)
        Me.ButtonTestFile.Name = "ButtonTestFile"
        Me.ButtonTestFile.Size = New System.Drawing.Size(30, 23)
        Me.ButtonTestFile.TabIndex = 11
        Me.ButtonTestFile.Text = "..."
        Me.ButtonTestFile.UseVisualStyleBackColor = True
        '
        'LabelSavedTest
        '
        Me.LabelSavedTest.Location = New System.Drawing.Point(40, 312)
        Me.LabelSavedTest.Name = "LabelSavedTest"
        Me.LabelSavedTest.Size = New System.Drawing.Size(190, 20)
        Me.LabelSavedTest.Text = "Saved Test"
        '
        'TextBoxSavedTest
        '
        Me.TextBoxSavedTest.Location = New System.Drawing.Point(235, 309)
        Me.TextBoxSavedTest.Name = "TextBoxSavedTest"
        Me.TextBoxSavedTest.Size = New System.Drawing.Size(260, 23)
        Me.TextBoxSavedTest.TabIndex = 12
        '
        'ButtonSavedTest
        '
        Me.ButtonSavedTest.Location = New System.Drawing.Point(499, 309)
        Me.ButtonSavedTest.Name = "ButtonSavedTest"
        Me.ButtonSavedTest.Size = New System.Drawing.Size(30, 23)
        Me.ButtonSavedTest.TabIndex = 13
        Me.ButtonSavedTest.Text = "..."
        Me.ButtonSavedTest.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(380, 355)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(83, 29)
        Me.ButtonSave.TabIndex = 14
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonBack
        '
        Me.ButtonBack.Location = New System.Drawing.Point(479, 355)
        Me.ButtonBack.Name = "ButtonBack"
        Me.ButtonBack.Size = New System.Drawing.Size(83, 29)
        Me.ButtonBack.TabIndex = 15
        Me.ButtonBack.Text = "Back"
        Me.ButtonBack.UseVisualStyleBackColor = True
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
        Me.PictureBoxClose.TabIndex = 16
        '
        'FormSiteSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(585, 396)
        Me.Controls.Add(Me.IxriniaGroupBoxSite)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormSiteSettings"
        Me.Text = "FormSiteSettings"
        Me.IxriniaGroupBoxSite.ResumeLayout(False)
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents IxriniaGroupBoxSite As Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
    Friend WithEvents LabelSiteName As System.Windows.Forms.Label
    Friend WithEvents TextBoxSiteName As System.Windows.Forms.TextBox
    Friend WithEvents LabelLocation As System.Windows.Forms.Label
    Friend WithEvents TextBoxLocation As System.Windows.Forms.TextBox
    Friend WithEvents LabelLatitude As System.Windows.Forms.Label
    Friend WithEvents TextBoxLatitude As System.Windows.Forms.TextBox
    Friend WithEvents LabelLongitude As System.Windows.Forms.Label
    Friend WithEvents TextBoxLongitude As System.Windows.Forms.TextBox
    Friend WithEvents LabelHeight As System.Windows.Forms.Label
    Friend WithEvents TextBoxHeight As System.Windows.Forms.TextBox
    Friend WithEvents LabelBackImage As System.Windows.Forms.Label
    Friend WithEvents TextBoxBackImage As System.Windows.Forms.TextBox
    Friend WithEvents ButtonBackImage As System.Windows.Forms.Button
    Friend WithEvents LabelDataFile As System.Windows.Forms.Label
    Friend WithEvents TextBoxDataFile As System.Windows.Forms.TextBox
    Friend WithEvents ButtonDataFile As System.Windows.Forms.Button
    Friend WithEvents LabelTestFile As System.Windows.Forms.Label
    Friend WithEvents TextBoxTestFile As System.Windows.Forms.TextBox
    Friend WithEvents ButtonTestFile As System.Windows.Forms.Button
    Friend WithEvents LabelSavedTest As System.Windows.Forms.Label
    Friend WithEvents TextBoxSavedTest As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSavedTest As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonBack As System.Windows.Forms.Button
    Friend WithEvents PictureBoxClose As System.Windows.Forms.PictureBox
End Class
