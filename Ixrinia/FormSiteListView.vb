''' <summary>
''' Lists the sites held in FormMain.Common.m_astcSiteInfoCollection in a DataGridView and routes
''' the add, edit, view and delete actions. Add and the Edit column hide this form and put
''' FormSiteSettings into FormMainContainer. AddSiteInfo later reads those settings back and either
''' appends a site or replaces one, depending on FormMain.m_nEditRowIndex (-1 means new). It then
''' copies the four path fields onto every site, reloads the panel background, rebuilds the grid and
''' puts this form back into the container. Delete clears the site link on matching transducers,
''' removes the sites and rewrites the site and transducer XML. SetSiteListColumWidth scales fonts,
''' column widths and grid size to PanelCenter's size relative to a 771×415 base.
''' </summary>
Public Class FormSiteListView
#Region "Site Tab"
    ''' <summary>
    ''' Hides the list and shows FormSiteSettings in the shared container using the same clear,
    ''' initialize, add and attach sequence as the Edit column. This handler does not set
    ''' FormMain.m_nEditRowIndex, and AddSiteInfo treats the result as a new site only while that
    ''' index is -1.
    ''' </summary>
    Private Sub btnAddSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSite.Click
        Me.Hide()
        Try
            FormMainContainer.ClearContainer()
            FormSiteSettings.Initialize()
            FormMainContainer.AddItemsToContainer(FormSiteSettings)
            FormMainContainer.AddContainerToMainWindow()

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub 'AddSite

    ''' <summary>
    ''' Copies the background image, data file, test file and saved test file paths from the given
    ''' site onto every entry in the collection, so all sites share one set of paths. Name,
    ''' location, coordinates and height stay per site. Each entry is read, changed and written back
    ''' through Item(nCount), which keeps the change in the list even when SiteInfo is a value type.
    ''' </summary>
    Private Sub SynchronizeSiteList(ByVal stcSiteInfo As Common.SiteInfo)
        Try
            Dim nCount As Integer = 0
            ' Count is read once, which is sound because the loop neither adds nor removes
            ' entries. With an empty collection the body never runs.
            Dim nItemsCount As Integer = FormMain.Common.m_astcSiteInfoCollection.Count
            For nCount = 0 To nItemsCount - 1
                Dim SiteInfo As Common.SiteInfo = FormMain.Common.m_astcSiteInfoCollection(nCount)
                SiteInfo.m_strBackgroundImagePath = stcSiteInfo.m_strBackgroundImagePath
                SiteInfo.m_strDataFilePath = stcSiteInfo.m_strDataFilePath
                SiteInfo.m_strSavedTestFilePath = stcSiteInfo.m_strSavedTestFilePath
                SiteInfo.m_strTestFilePath = stcSiteInfo.m_strTestFilePath
                FormMain.Common.m_astcSiteInfoCollection.Item(nCount) = SiteInfo
            Next nCount
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub 'SynchronizeSiteList

    ''' <summary>
    ''' Builds a SiteInfo from the nine values currently held by FormSiteSettings and stores it in
    ''' the collection. It then refreshes the shared paths, the background image and the grid, and
    ''' returns the container to this list.
    ''' </summary>
    Public Sub AddSiteInfo()
        Try
            Dim SiteInfo As New Common.SiteInfo
            SiteInfo.m_strName = FormSiteSettings.GetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.SiteName)
            SiteInfo.m_strLocation = FormSiteSettings.GetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.Location)
            SiteInfo.m_strLatitude = FormSiteSettings.GetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.Latitude)
            SiteInfo.m_strLongitude = FormSiteSettings.GetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.Longitude)

            SiteInfo.m_strHeight = FormSiteSettings.GetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.Height)
            SiteInfo.m_strBackgroundImagePath = FormSiteSettings.GetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.BackImagePath)
            SiteInfo.m_strDataFilePath = FormSiteSettings.GetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.DataFilePath)
            SiteInfo.m_strTestFilePath = FormSiteSettings.GetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.TestFilePath)
            SiteInfo.m_strSavedTestFilePath = FormSiteSettings.GetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.SavedTestFilePath)
            ' -1 appends the site. Any other value is the row recorded by
            ' DataGridViewSites_CellClick, and that entry is replaced by RemoveAt then Insert at
            ' the same index, so the site keeps its place. For example, editing row 2 of 5 still
            ' leaves 5 entries, with the new data at index 2. Resetting to -1 makes the next save
            ' an add unless another edit is started.
            If (FormMain.m_nEditRowIndex = -1) Then
                FormMain.Common.m_astcSiteInfoCollection.Add(SiteInfo)

            Else
                FormMain.Common.m_astcSiteInfoCollection.RemoveAt(FormMain.m_nEditRowIndex)
                FormMain.Common.m_astcSiteInfoCollection.Insert(FormMain.m_nEditRowIndex, SiteInfo)

                FormMain.m_nEditRowIndex = -1
            End If

            ' Runs after the add or replace, so the saved site's paths overwrite those of every
            ' other site.
            SynchronizeSiteList(SiteInfo)


            ' A nested Try, so a failure while loading the image is logged without skipping the
            ' grid refresh and the return to the list below.
            Try
                Dim objNewimage As Bitmap = Nothing
                ' The current image is kept so it can be disposed once the panel holds the new
                ' one. If the path does not exist, the panel keeps its current background.
                Dim objImage As Bitmap = FormMain.PanelCenter.BackgroundImage
                If (System.IO.File.Exists(SiteInfo.m_strBackgroundImagePath) = True) Then
                    objNewimage = New Bitmap(SiteInfo.m_strBackgroundImagePath)
                    FormMain.PanelCenter.BackgroundImage = objNewimage
                    objImage.Dispose()
                    objImage = Nothing
                End If

            Catch ex As Exception
                FormMain.LogExceptionInfo(ex)
            End Try

            ' Rebuilds the grid from the updated collection before this form replaces the settings
            ' form in the container.
            UpdateSiteList()

            FormMainContainer.ClearContainer()
            FormMainContainer.AddItemsToContainer(Me)
            FormMainContainer.AddContainerToMainWindow()

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub 'AddSite

    ''' <summary>
    ''' Rebuilds every row from the collection, so grid row i always matches collection index i; the
    ''' edit, view and delete handlers rely on that alignment. Cells 0 to 10 are filled by position,
    ''' with cells 9 and 10 holding the localized Edit and View labels that act as click targets.
    ''' </summary>
    Public Sub UpdateSiteList()
        Try
            DataGridViewSites.Rows.Clear()
            If (FormMain.Common.m_astcSiteInfoCollection.Count > 0) Then
                ' Rows.Add(count) creates that many empty rows at once. It is guarded because a
                ' count below 1 throws.
                DataGridViewSites.Rows.Add(FormMain.Common.m_astcSiteInfoCollection.Count)

            End If

            Dim siteInfoIndex As Integer = 0, bStatus As Boolean = False

            For Each SiteInfo As Common.SiteInfo In FormMain.Common.m_astcSiteInfoCollection
                DataGridViewSites.Rows.Item(siteInfoIndex).Cells(0).Value = SiteInfo.m_strName
                DataGridViewSites.Rows.Item(siteInfoIndex).Cells(1).Value = SiteInfo.m_strLocation
                DataGridViewSites.Rows.Item(siteInfoIndex).Cells(2).Value = SiteInfo.m_strLatitude
                DataGridViewSites.Rows.Item(siteInfoIndex).Cells(3).Value = SiteInfo.m_strLongitude
                ' The height is shown with a space and the localized feet text appended; for
                ' example, a stored "120" displays as "120 " followed by the FeetTxt string.
                DataGridViewSites.Rows.Item(siteInfoIndex).Cells(4).Value = SiteInfo.m_strHeight + " " + LangDef.LoadString("FeetTxt")

                DataGridViewSites.Rows.Item(siteInfoIndex).Cells(5).Value = SiteInfo.m_strBackgroundImagePath

                DataGridViewSites.Rows.Item(siteInfoIndex).Cells(6).Value = SiteInfo.m_strDataFilePath
                DataGridViewSites.Rows.Item(siteInfoIndex).Cells(7).Value = SiteInfo.m_strTestFilePath
                DataGridViewSites.Rows.Item(siteInfoIndex).Cells(8).Value = SiteInfo.m_strSavedTestFilePath
                DataGridViewSites.Rows.Item(siteInfoIndex).Cells(9).Value = LangDef.LoadString("EditTxt")
                DataGridViewSites.Rows.Item(siteInfoIndex).Cells(10).Value = LangDef.LoadString("ViewTxt")

                ' bStatus flips on each row, so rows 0, 2, 4… get the light blue background and
                ' rows 1, 3, 5… get white.
                If bStatus = False Then
                    DataGridViewSites.Rows(siteInfoIndex).DefaultCellStyle.BackColor = Color.FromArgb(225, 244, 250)
                    bStatus = True
                Else
                    DataGridViewSites.Rows(siteInfoIndex).DefaultCellStyle.BackColor = Color.White
                    bStatus = False
                End If

                siteInfoIndex = siteInfoIndex + 1
            Next SiteInfo

            ' The height grows with the row count up to nine rows; for example, 3 rows gives
            ' header height + 3 × row height + 2, and any count over nine is held at nine rows.
            ' The width is fixed at 560, and an empty list gets a height of 42.
            ' SetSiteListColumWidth applies its own twelve-row limit and computed width, so
            ' whichever of the two runs last decides the size.
            If siteInfoIndex <> 0 And siteInfoIndex <= 9 Then
                DataGridViewSites.Height = DataGridViewSites.ColumnHeadersHeight + (DataGridViewSites.Rows(0).Height * siteInfoIndex) + 2
                DataGridViewSites.Size = New System.Drawing.Size(560, DataGridViewSites.Size.Height)
            ElseIf siteInfoIndex > 9 Then
                DataGridViewSites.Height = DataGridViewSites.ColumnHeadersHeight + (DataGridViewSites.Rows(0).Height * 9) + 2
                DataGridViewSites.Size = New System.Drawing.Size(560, DataGridViewSites.Size.Height)
            ElseIf siteInfoIndex = 0 Then
                DataGridViewSites.Height = 42
            End If

            DataGridViewSites.Visible = True

            ' Delete is enabled only while at least one site exists.
            If (FormMain.Common.m_astcSiteInfoCollection.Count > 0) Then
                btnDeleteSite.Enabled = True
            Else
                btnDeleteSite.Enabled = False
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' The header and button texts are loaded right after the designer builds the controls, since
    ''' LoadTextFromStringTable indexes columns that must already exist.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Try
            InitializeComponent()
            LoadTextFromStringTable()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Header clicks (RowIndex -1) are ignored, and only columns 9 and 10 act. Edit stores the row
    ''' in FormMain.m_nEditRowIndex, fills FormSiteSettings from that site and shows it; AddSiteInfo
    ''' later uses the index to replace the entry. View hands the site name to FormSiteTransducer
    ''' and shows that form.
    ''' </summary>
    Private Sub DataGridViewSites_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewSites.CellClick

        Try
            If (e.RowIndex < 0) Then
                Exit Sub
            End If
            If (e.ColumnIndex = 9) Then
                Me.Hide()
                FormMain.m_nEditRowIndex = e.RowIndex
                EditSiteInfo(FormMain.m_nEditRowIndex)
                FormMainContainer.ClearContainer()
                FormSiteSettings.Initialize()
                FormMainContainer.AddItemsToContainer(FormSiteSettings)
                FormMainContainer.AddContainerToMainWindow()
            ElseIf (e.ColumnIndex = 10) Then

                ' The name is read from grid cell 0, which UpdateSiteList fills from m_strName, so
                ' it matches the collection entry at the same row.
                FormSiteTransducer.m_strSiteName = DataGridViewSites.Rows(e.RowIndex).Cells(0).Value.ToString()
                FormMainContainer.ClearContainer()
                FormMainContainer.AddItemsToContainer(FormSiteTransducer)
                FormMainContainer.AddContainerToMainWindow()

            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Copies all nine fields of the site at nItemIndex into FormSiteSettings and sets its
    ''' m_bIsSiteEdit flag. An index outside the collection throws and is logged before any field is
    ''' set.
    ''' </summary>
    Private Sub EditSiteInfo(ByVal nItemIndex As Integer)
        Try
            Dim SiteInfo As Common.SiteInfo = FormMain.Common.m_astcSiteInfoCollection(nItemIndex)
            FormSiteSettings.SetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.SiteName, SiteInfo.m_strName)
            FormSiteSettings.SetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.Location, SiteInfo.m_strLocation)
            FormSiteSettings.SetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.Latitude, SiteInfo.m_strLatitude)
            FormSiteSettings.SetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.Longitude, SiteInfo.m_strLongitude)
            FormSiteSettings.SetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.Height, SiteInfo.m_strHeight)
            FormSiteSettings.SetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.BackImagePath, SiteInfo.m_strBackgroundImagePath)
            FormSiteSettings.SetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.DataFilePath, SiteInfo.m_strDataFilePath)
            FormSiteSettings.SetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.TestFilePath, SiteInfo.m_strTestFilePath)
            FormSiteSettings.SetSiteSettingParamsValue(FormSiteSettings.SiteSettingsParams.SavedTestFilePath, SiteInfo.m_strSavedTestFilePath)
            FormSiteSettings.m_bIsSiteEdit = True
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Gathers the distinct rows of all selected cells, so several cells in one row count once. The
    ''' rows are sorted ascending and removed from highest to lowest, so each RemoveAt leaves the
    ''' lower indexes pointing at the same rows; for example, with rows 1 and 3 selected, 3 is
    ''' removed first, then 1. Grid row and collection entry are removed together, relying on their
    ''' alignment.
    ''' </summary>
    Private Sub btnDeleteSite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteSite.Click
        Try
            ' With no sites it only refreshes the grid, which also disables the button, and skips
            ' the XML writes.
            If (FormMain.Common.m_astcSiteInfoCollection.Count = 0) Then
                UpdateSiteList()
                Exit Try
            End If
            Dim getCell As Integer = DataGridViewSites.SelectedCells.Count
            Dim nColumnIndex As Integer
            If getCell > 0 Then
                Dim selectedRowIndexes As New ArrayList()
                For nColumnIndex = 0 To getCell - 1 Step 1
                    Dim rowIndex As Integer = DataGridViewSites.SelectedCells(nColumnIndex).RowIndex
                    If Not selectedRowIndexes.Contains(rowIndex) Then
                        selectedRowIndexes.Add(rowIndex)
                    End If
                Next

                selectedRowIndexes.Sort()

                Dim nPreviousRowIndex As Integer
                For nPreviousRowIndex = selectedRowIndexes.Count - 1 To 0 Step -1
                    Dim TransducerIndex As Integer = 0
                    ' Each transducer whose SiteName equals the site being deleted has its
                    ' SiteName cleared and written back by index, and its home-screen list entry
                    ' is refreshed. HomeScreen.SetName is called only while fewer than five
                    ' transducers exist. The comparison must run before the site is removed below,
                    ' since it reads the name from the collection.
                    For TransducerIndex = 0 To FormMain.Common.TransducerList.Count - 1

                        If (FormMain.Common.TransducerList.Item(TransducerIndex).SiteName = FormMain.Common.m_astcSiteInfoCollection.Item(selectedRowIndexes.Item(nPreviousRowIndex)).m_strName) Then
                            Dim lGeneric As Common.Transducer = FormMain.Common.TransducerList.Item(TransducerIndex)
                            lGeneric.SiteName = ""
                            FormMain.Common.TransducerList.Item(TransducerIndex) = lGeneric

                            If (FormMain.Common.TransducerList.Count < 5) Then
                                HomeScreen.SetName(TransducerIndex)
                            End If
                            HomeScreen.UpdateListViewTransducerName(TransducerIndex)
                        End If
                    Next

                    DataGridViewSites.Rows.RemoveAt(selectedRowIndexes.Item(nPreviousRowIndex))
                    FormMain.Common.m_astcSiteInfoCollection.RemoveAt(selectedRowIndexes.Item(nPreviousRowIndex))
                Next
            End If
            ' The grid is rebuilt and resized, and both XML files are rewritten so the saved sites
            ' and transducer links match memory. This also runs when no cell was selected.
            UpdateSiteList()
            SetSiteListColumWidth()
            SiteXML.WriteSiteXML()
            SiteXML.WriteTransducerXML()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)

        End Try
    End Sub
    ''' <summary>
    ''' Column 10, the View column, gets no header text here.
    ''' </summary>
    Private Sub LoadTextFromStringTable()
        Try
            DataGridViewSites.Columns(0).HeaderText = LangDef.LoadString("Name")
            DataGridViewSites.Columns(1).HeaderText = LangDef.LoadString("Location")
            DataGridViewSites.Columns(2).HeaderText = LangDef.LoadString("Latitude")
            DataGridViewSites.Columns(3).HeaderText = LangDef.LoadString("Longitude")
            DataGridViewSites.Columns(4).HeaderText = LangDef.LoadString("HeightAboveSea-LevelTxt")
            DataGridViewSites.Columns(5).HeaderText = LangDef.LoadString("Background Image")
            DataGridViewSites.Columns(6).HeaderText = LangDef.LoadString("Data File")
            DataGridViewSites.Columns(7).HeaderText = LangDef.LoadString("Test File")
            DataGridViewSites.Columns(8).HeaderText = LangDef.LoadString("Saved Test")
            DataGridViewSites.Columns(9).HeaderText = LangDef.LoadString("EditTxt")
            btnAddSite.Text = LangDef.LoadString("Add SiteTxt")
            btnDeleteSite.Text = LangDef.LoadString("Delete SiteTxt")
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Sets the Delete button state from the collection and sizes the grid to the current panel. It
    ''' then gives Add the focus, clears FormMain.Common.ChildScreenBaseLocationAndSize and calls
    ''' FormMain.ChangeScreenbutton.
    ''' </summary>
    Private Sub FormSiteListView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            If FormMain.Common.m_astcSiteInfoCollection.Count > 0 Then

                btnDeleteSite.Enabled = True
            Else

                btnDeleteSite.Enabled = False
            End If
            SetSiteListColumWidth()
            btnAddSite.Select()
            FormMain.Common.ChildScreenBaseLocationAndSize.Clear()
            FormMain.ChangeScreenbutton()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Empties the container and resets the tab image. Unless the graph screen is current, the
    ''' screen type becomes Home, and ButtonListView is disabled for more than four transducers,
    ''' enabled for one to four, and left as is for none. The home screen is shown in every case.
    ''' </summary>
    Private Sub PictureBoxClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxClose.Click
        Try
            FormMainContainer.ClearContainer()
            FormMain.SetTabViewBackImage(0)
            If FormMain.eScreenType <> FormMain.ScreenType.Graph_Screen Then
                FormMain.eScreenType = FormMain.ScreenType.Home_Screen
                If (FormMain.Common.TransducerList.Count <> 0) Then
                    If (FormMain.Common.TransducerList.Count > 4) Then
                        FormMain.ButtonListView.Enabled = False
                    Else
                        FormMain.ButtonListView.Enabled = True
                    End If
                End If

            End If
            FormMain.ShowHomeScreen()
            FormMain.ManageViewAndGraphButton()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)

        End Try
    End Sub

    Private Sub DataGridViewSites_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewSites.CellMouseEnter
        Try
            ' Only the Edit column shows the hand cursor; CellMouseLeave restores the arrow
            ' whenever the pointer leaves any cell.
            If (e.ColumnIndex = 9) Then
                DataGridViewSites.Cursor = Cursors.Hand
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)

        End Try
    End Sub

    Private Sub DataGridViewSites_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewSites.CellMouseLeave

        DataGridViewSites.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' fX and fY are the panel's width and height over the 771×415 base. While the main window is
    ''' minimized, the stored factors are used instead. Fonts take 8 points times the smaller
    ''' factor, so text keeps its aspect; for example, a 1542×622 panel gives fX 2 and fY about 1.5,
    ''' so fonts are about 12 points.
    ''' </summary>
    Public Sub SetSiteListColumWidth()
        Try

            Dim fX As Double = FormMain.PanelCenter.Width / 771
            Dim fY As Double = FormMain.PanelCenter.Height / 415
            If (FormMain.WindowState = FormWindowState.Minimized) Then
                fX = FormMain.Common.m_Wfactor
                fY = FormMain.Common.m_Hfactor
            End If
            Dim FontTemp As System.Drawing.Font
            ' This initial read from the current font is overwritten in both branches below.
            Dim fSize As Double = DataGridViewSites.RowsDefaultCellStyle.Font.Size
            Dim fSizeHeader As Single
            Dim nTotalWidth As Integer = 0
            If (fX < fY) Then
                fSizeHeader = 8 * fX
                fSize = 8 * fX
            Else
                fSizeHeader = 8 * fY
                fSize = 8 * fY
            End If


            FontTemp = New Font("Calibri", fSizeHeader, FontStyle.Regular)
            DataGridViewSites.ColumnHeadersDefaultCellStyle.Font = FontTemp
            fSizeHeader = fSize
            DataGridViewSites.RowsDefaultCellStyle.Font = New Font("Calibri", fSizeHeader, FontStyle.Regular)
            ' The header height scales with fY. Each column width is a base width times fX,
            ' floored, and summed into nTotalWidth; the base widths add up to 597 at fX = 1.
            DataGridViewSites.ColumnHeadersHeight = 40 * fY
            DataGridViewSites.ColumnHeadersDefaultCellStyle.Font = FontTemp

            DataGridViewSites.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            DataGridViewSites.Columns(0).Width = Math.Floor(40 * fX)
            nTotalWidth += DataGridViewSites.Columns(0).Width
            DataGridViewSites.Columns(1).Width = Math.Floor(52 * fX)
            nTotalWidth += DataGridViewSites.Columns(1).Width
            DataGridViewSites.Columns(2).Width = Math.Floor(50 * fX)
            nTotalWidth += DataGridViewSites.Columns(2).Width
            DataGridViewSites.Columns(3).Width = Math.Floor(60 * fX)
            nTotalWidth += DataGridViewSites.Columns(3).Width
            DataGridViewSites.Columns(4).Width = Math.Floor(85 * fX)
            nTotalWidth += DataGridViewSites.Columns(4).Width
            DataGridViewSites.Columns(5).Width = Math.Floor(85 * fX)
            nTotalWidth += DataGridViewSites.Columns(5).Width
            DataGridViewSites.Columns(6).Width = Math.Floor(45 * fX)
            nTotalWidth += DataGridViewSites.Columns(6).Width
            DataGridViewSites.Columns(7).Width = Math.Floor(45 * fX)
            nTotalWidth += DataGridViewSites.Columns(7).Width
            DataGridViewSites.Columns(8).Width = Math.Floor(55 * fX)
            nTotalWidth += DataGridViewSites.Columns(8).Width
            DataGridViewSites.Columns(9).Width = Math.Floor(40 * fX)
            nTotalWidth += DataGridViewSites.Columns(9).Width
            DataGridViewSites.Columns(10).Width = Math.Floor(40 * fX)
            nTotalWidth += DataGridViewSites.Columns(10).Width

            Dim nCount As Integer
            For nCount = 0 To DataGridViewSites.Rows.Count - 1
                ' Row heights scale as 18 × fY, so 18 pixels at the base panel height.
                DataGridViewSites.Rows(nCount).Height = 18 * fY
            Next

            ' The grid shows up to twelve rows and stays at twelve rows' height beyond that; for
            ' example, at fY = 1, five rows give 40 + 5 × 18 + 2 = 132. The width is nTotalWidth +
            ' 4 in every branch.
            If DataGridViewSites.Rows.Count <> 0 And DataGridViewSites.Rows.Count <= 12 Then
                DataGridViewSites.Height = DataGridViewSites.ColumnHeadersHeight + (DataGridViewSites.Rows(0).Height * DataGridViewSites.Rows.Count) + 2
                DataGridViewSites.Width = nTotalWidth + 4
            ElseIf (DataGridViewSites.Rows.Count > 12) Then
                DataGridViewSites.Height = DataGridViewSites.ColumnHeadersHeight + DataGridViewSites.Rows(0).Height * 12 + 2
                DataGridViewSites.Width = nTotalWidth + 4
            ElseIf (DataGridViewSites.Rows.Count = 0) Then
                DataGridViewSites.Height = DataGridViewSites.ColumnHeadersHeight + 2
                DataGridViewSites.Width = nTotalWidth + 4
            End If
            ' Centres the grid horizontally within IxriniaGroupBoxConfigSite.
            DataGridViewSites.Left = (IxriniaGroupBoxConfigSite.Width / 2) - (DataGridViewSites.Width / 2)

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)

        End Try

    End Sub

End Class
