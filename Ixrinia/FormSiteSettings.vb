''' <summary>
''' Adds a site or edits one chosen in the site list (FormSiteListView). The site list reads the
''' values back through GetSiteSettingParamsValue when Save calls its AddSiteInfo; Save then writes
''' the site file.
''' </summary>
Partial Public Class FormSiteSettings

#Region "Declarations"
    ''' <summary>
    ''' The site values, in the order of the fields on the screen.
    ''' </summary>
    Public Enum SiteSettingsParams
        SiteName
        Location
        Latitude
        Longitude
        Height
        BackImagePath
        DataFilePath
        TestFilePath
        SavedTestFilePath
    End Enum

    ''' <summary>
    ''' Set by the site list's Edit after it has filled the fields, so Initialize keeps them. A new
    ''' form (after Save or Back closed the old one) starts with False, i.e. a new site.
    ''' </summary>
    Public m_bIsSiteEdit As Boolean = False

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadTextFromStringTable()
    End Sub
#End Region

    Private Function GetParamTextBox(ByVal eParam As SiteSettingsParams) As TextBox
        Select Case eParam
            Case SiteSettingsParams.SiteName
                Return TextBoxSiteName
            Case SiteSettingsParams.Location
                Return TextBoxLocation
            Case SiteSettingsParams.Latitude
                Return TextBoxLatitude
            Case SiteSettingsParams.Longitude
                Return TextBoxLongitude
            Case SiteSettingsParams.Height
                Return TextBoxHeight
            Case SiteSettingsParams.BackImagePath
                Return TextBoxBackImage
            Case SiteSettingsParams.DataFilePath
                Return TextBoxDataFile
            Case SiteSettingsParams.TestFilePath
                Return TextBoxTestFile
            Case Else
                Return TextBoxSavedTest
        End Select
    End Function

    ''' <summary>
    ''' The value of one field, without leading and trailing blanks.
    ''' </summary>
    Public Function GetSiteSettingParamsValue(ByVal eParam As SiteSettingsParams) As String
        Return GetParamTextBox(eParam).Text.Trim()
    End Function

    Public Sub SetSiteSettingParamsValue(ByVal eParam As SiteSettingsParams, ByVal strValue As String)
        GetParamTextBox(eParam).Text = If(strValue, "")
    End Sub

    ''' <summary>
    ''' Prepares the form before it is shown. For an edit the fields keep the site's values. For a
    ''' new site they are cleared, and the four paths, which all sites share, are taken from the
    ''' first site, or else from the program's data and test folders.
    ''' </summary>
    Public Sub Initialize()
        Try
            If m_bIsSiteEdit Then
                IxriniaGroupBoxSite.GroupTitle = LangDef.LoadString("EditTxt")
                Exit Sub
            End If
            IxriniaGroupBoxSite.GroupTitle = LangDef.LoadString("Add SiteTxt")
            For Each eParam As SiteSettingsParams In [Enum].GetValues(GetType(SiteSettingsParams))
                SetSiteSettingParamsValue(eParam, "")
            Next
            If FormMain.Common.m_astcSiteInfoCollection.Count > 0 Then
                Dim stcSite As Common.SiteInfo = FormMain.Common.m_astcSiteInfoCollection(0)
                SetSiteSettingParamsValue(SiteSettingsParams.BackImagePath, stcSite.m_strBackgroundImagePath)
                SetSiteSettingParamsValue(SiteSettingsParams.DataFilePath, stcSite.m_strDataFilePath)
                SetSiteSettingParamsValue(SiteSettingsParams.TestFilePath, stcSite.m_strTestFilePath)
                SetSiteSettingParamsValue(SiteSettingsParams.SavedTestFilePath, stcSite.m_strSavedTestFilePath)
            Else
                SetSiteSettingParamsValue(SiteSettingsParams.DataFilePath, FormMain.m_strDataFolderPath)
                SetSiteSettingParamsValue(SiteSettingsParams.TestFilePath, FormMain.m_strTestFolderPath)
                SetSiteSettingParamsValue(SiteSettingsParams.SavedTestFilePath, FormMain.m_strConfiguredTestFolderPath)
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub LoadTextFromStringTable()
        Try
            LabelSiteName.Text = LangDef.LoadString("Name")
            LabelLocation.Text = LangDef.LoadString("Location")
            LabelLatitude.Text = LangDef.LoadString("Latitude")
            LabelLongitude.Text = LangDef.LoadString("Longitude")
            LabelHeight.Text = LangDef.LoadString("HeightAboveSea-LevelTxt") & " (" & LangDef.LoadString("FeetTxt") & ")"
            LabelBackImage.Text = LangDef.LoadString("Background Image")
            LabelDataFile.Text = LangDef.LoadString("Data File")
            LabelTestFile.Text = LangDef.LoadString("Test File")
            LabelSavedTest.Text = LangDef.LoadString("Saved Test")
            ButtonSave.Text = LangDef.LoadString("Save")
            ButtonBack.Text = LangDef.LoadString("BackTxt")
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Called after the container has scaled the controls. A text box's height follows its font,
    ''' not the scale, so each browse button is set level with its text box and as high.
    ''' </summary>
    Public Sub SetPannelLocationAndSize()
        Try
            Dim aPairs(,) As Control = {{ButtonBackImage, TextBoxBackImage}, {ButtonDataFile, TextBoxDataFile}, _
                                        {ButtonTestFile, TextBoxTestFile}, {ButtonSavedTest, TextBoxSavedTest}}
            For nPair As Integer = 0 To aPairs.GetUpperBound(0)
                aPairs(nPair, 0).Top = aPairs(nPair, 1).Top
                aPairs(nPair, 0).Height = aPairs(nPair, 1).Height
                aPairs(nPair, 0).Left = aPairs(nPair, 1).Right + 4
            Next
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub ButtonBackImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBackImage.Click
        Try
            Using dlgOpen As New OpenFileDialog()
                dlgOpen.Filter = "Image Files (*.bmp;*.jpg;*.jpeg;*.gif;*.png)|*.bmp;*.jpg;*.jpeg;*.gif;*.png|All Files (*.*)|*.*"
                If IO.File.Exists(TextBoxBackImage.Text) Then
                    dlgOpen.InitialDirectory = IO.Path.GetDirectoryName(TextBoxBackImage.Text)
                End If
                If dlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    TextBoxBackImage.Text = dlgOpen.FileName
                End If
            End Using
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The three folder buttons: the chosen folder goes into the text box beside the button.
    ''' </summary>
    Private Sub ButtonFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDataFile.Click, ButtonTestFile.Click, ButtonSavedTest.Click
        Try
            Dim txtFolder As TextBox = TextBoxDataFile
            If sender Is ButtonTestFile Then
                txtFolder = TextBoxTestFile
            ElseIf sender Is ButtonSavedTest Then
                txtFolder = TextBoxSavedTest
            End If
            Using dlgFolder As New FolderBrowserDialog()
                If IO.Directory.Exists(txtFolder.Text) Then
                    dlgFolder.SelectedPath = txtFolder.Text
                End If
                If dlgFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtFolder.Text = dlgFolder.SelectedPath
                End If
            End Using
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A site needs a name. The site list adds the site (or replaces the edited one), shows itself
    ''' again and closes this form; the site file is then written.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            If GetSiteSettingParamsValue(SiteSettingsParams.SiteName) = "" Then
                FormMessage.ShowMessageBox(LangDef.LoadString("FieldCanNotBeBlankTxt"), "", "OK", "Cancel", False, "")
                TextBoxSiteName.Focus()
                Exit Sub
            End If
            m_bIsSiteEdit = False
            FormSiteListView.AddSiteInfo()
            SiteXML.WriteSiteXML()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Back to the site list without a change; an edit that was begun is dropped.
    ''' </summary>
    Private Sub ButtonBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBack.Click
        Try
            m_bIsSiteEdit = False
            FormMain.m_nEditRowIndex = -1
            FormSiteListView.UpdateSiteList()
            FormMainContainer.ClearContainer()
            FormMainContainer.AddItemsToContainer(FormSiteListView)
            FormMainContainer.AddContainerToMainWindow()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub PictureBoxClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.Click
        Try
            m_bIsSiteEdit = False
            FormMain.m_nEditRowIndex = -1
            FormMainContainer.ClearContainer()
            FormMain.SetTabViewBackImage(0)
            If FormMain.eScreenType <> FormMain.ScreenType.Graph_Screen Then
                FormMain.eScreenType = FormMain.ScreenType.Home_Screen
                If FormMain.Common.TransducerList.Count > 4 Then
                    FormMain.ButtonListView.Enabled = False
                Else
                    FormMain.ButtonListView.Enabled = True
                End If
            End If
            FormMain.ShowHomeScreen()
            FormMain.ManageViewAndGraphButton()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

End Class
