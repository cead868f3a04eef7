Imports Ixrinia.Common

''' <summary>
''' The main window's display members: the view and graph buttons, device interaction, the wait
''' dialog and progress posted from other threads, the table and graph views of a data file, the
''' test screen, alarms, the screens opened from a meter display and its hover handlers, and the
''' window-side targets of the delegates the worker threads post.
''' </summary>
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "ENUM"
    ''' <summary>
    ''' Index of each tab image in m_abmpTabImages (InitMenu), the value SetTabViewBackImage takes.
    ''' </summary>
    Public Enum E_TabImageIndex
        Home = 0
        Data = 1
        Tools = 2
        Favorites = 3
        Help = 4
        TabPanel = 5
    End Enum

    ''' <summary>
    ''' The tab page a screen belongs to, by the image index of its tab. TabView.StatusTab (the
    ''' test screen) is the data page as well.
    ''' </summary>
    Public Enum TabPageName
        Home_Page = E_TabImageIndex.Home
        Data_Page = E_TabImageIndex.Data
        Tools_Page = E_TabImageIndex.Tools
        Favorites_Page = E_TabImageIndex.Favorites
        Help_Page = E_TabImageIndex.Help
    End Enum
#End Region

#Region "View and device buttons"

    ''' <summary>
    ''' Sets the meter, list and graph buttons after a screen closes or a transducer goes. Without
    ''' transducers they are greyed out and only AutoDiscover stays. Otherwise meter view is offered
    ''' only for up to four transducers (there are four meter displays), the list button keeps the
    ''' Enabled state the closing screen gave it, and the button of the view shown has its border.
    ''' </summary>
    Public Sub ManageViewAndGraphButton()
        Try
            If Common.TransducerList.Count = 0 Then
                DisableAllControlsForNoTransducerConnected()
                Exit Sub
            End If

            ButtonMeterView.Enabled = (Common.TransducerList.Count < 5)
            ButtonGraph.Enabled = True

            If Not ButtonMeterView.Enabled Then
                HomeScreen.SetBackgroundImage(ButtonMeterView, My.Resources.Grey_MeterView, True)
            ElseIf eScreenType = ScreenType.Home_Screen And eViewType = ViewType.Meter_View Then
                HomeScreen.SetBackgroundImage(ButtonMeterView, My.Resources.MeterView_border, True)
            Else
                HomeScreen.SetBackgroundImage(ButtonMeterView, My.Resources.MeterView, True)
            End If

            If Not ButtonListView.Enabled Then
                HomeScreen.SetBackgroundImage(ButtonListView, My.Resources.Grey_ListView, True)
            ElseIf eScreenType = ScreenType.Home_Screen And eViewType = ViewType.List_View Then
                HomeScreen.SetBackgroundImage(ButtonListView, My.Resources.ListView_border, True)
            Else
                HomeScreen.SetBackgroundImage(ButtonListView, My.Resources.ListView, True)
            End If

            If eScreenType = ScreenType.Graph_Screen Then
                HomeScreen.SetBackgroundImage(ButtonGraph, My.Resources.graph_border, False)
            Else
                HomeScreen.SetBackgroundImage(ButtonGraph, My.Resources.graph, False)
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables all that sends commands to the transducers: the menu items that reach
    ''' them, AutoDiscover, Run, PC time, the tab strip and the meter and list displays. Used while
    ''' a test is downloaded and when no transducer is found. AutoDiscover stays disabled while
    ''' acquisition runs.
    ''' </summary>
    Public Sub EnableDeviceInteraction(ByVal eEnableType As EnableDisableType)
        Dim bEnable As Boolean
        Try
            If eEnableType = EnableDisableType.DoNothing Then
                Exit Sub
            End If
            bEnable = (eEnableType = EnableDisableType.Enable)

            SystemToolStripMenuItem.Enabled = bEnable
            ConfigTestToolStripMenuItem.Enabled = bEnable
            ConfigureUnitToolStripMenuItem.Enabled = bEnable
            ExtractToolStripMenuItem.Enabled = bEnable
            PanelTabView.Enabled = bEnable
            ButtonPCTime.Enabled = bEnable

            ButtonAutoDiscover.Enabled = bEnable And Not IsAcquisitionRunning
            If ButtonAutoDiscover.Enabled Then
                HomeScreen.SetBackgroundImage(ButtonAutoDiscover, My.Resources.AutoDiscover, False)
            Else
                HomeScreen.SetBackgroundImage(ButtonAutoDiscover, My.Resources.greyAutoDiscover, False)
            End If

            EnableRunButton(bEnable)
            HomeScreen.EnabelTransducer(bEnable)
            HomeScreen.DataGridViewTransducer.Enabled = bEnable
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the buttons from a worker thread: EnableAllControls or DisableAllControls.
    ''' </summary>
    Private Sub SetControl(ByVal bEnable As Boolean)
        If Me.InvokeRequired Then
            If Not IsFormClosing Then
                Me.BeginInvoke(New SetControlDelegate(AddressOf SetControl), New Object() {bEnable})
            End If
            Exit Sub
        End If
        If bEnable Then
            EnableAllControls()
        Else
            DisableAllControls()
        End If
    End Sub

    ''' <summary>
    ''' Starts or stops acquisition from a worker thread, as the Run button does; bMsg tells
    ''' RunOrStopAcquisition whether to put the run prompt on the status bar.
    ''' </summary>
    Private Sub SetDataAcq(ByVal bMsg As Boolean)
        If Me.InvokeRequired Then
            If Not IsFormClosing Then
                Me.BeginInvoke(New SetDataAcqDelegate(AddressOf SetDataAcq), New Object() {bMsg})
            End If
            Exit Sub
        End If
        RunOrStopAcquisition(bMsg)
    End Sub

#End Region

#Region "Wait dialog and progress"

    ''' <summary>
    ''' Shows the wait dialog from any thread. A call from the reply thread is posted to this
    ''' window's thread and returns at once, so the reply thread never waits for the window.
    ''' </summary>
    Public Sub ForceShowWaitDialog()
        If Me.InvokeRequired Then
            If Not IsFormClosing Then
                Me.BeginInvoke(New ForceWaitDelegate(AddressOf ForceShowWaitDialog))
            End If
            Exit Sub
        End If
        FormWait.ShowWaitDialog()
    End Sub

    ''' <summary>
    ''' Closes the wait dialog from any thread, in the same way.
    ''' </summary>
    Public Sub ForceCloseWaitDialog()
        If Me.InvokeRequired Then
            If Not IsFormClosing Then
                Me.BeginInvoke(New ForceWaitDelegate(AddressOf ForceCloseWaitDialog))
            End If
            Exit Sub
        End If
        FormWait.CloseWaitDialog()
    End Sub

    ''' <summary>
    ''' Shows or closes the wait dialog while the software update is looked for.
    ''' </summary>
    Private Sub ShowWaitUpdate(ByVal bShowWait As Boolean)
        If Me.InvokeRequired Then
            If Not IsFormClosing Then
                Me.BeginInvoke(New ShowWaitUpdateDelegate(AddressOf ShowWaitUpdate), New Object() {bShowWait})
            End If
            Exit Sub
        End If
        If bShowWait Then
            FormWait.ShowWaitDialog()
        Else
            FormWait.CloseWaitDialog()
        End If
    End Sub

    ''' <summary>
    ''' Moves the progress bar to nValue (the firmware upgrade's percentage, m_nFwUpgradeProgress). Values
    ''' outside the bar's range are held at its ends.
    ''' </summary>
    Private Sub ForceUpdateProgress(ByVal nValue As Integer)
        If Me.InvokeRequired Then
            If Not IsFormClosing Then
                Me.BeginInvoke(New ForceUpdateProgressDelegate(AddressOf ForceUpdateProgress), New Object() {nValue})
            End If
            Exit Sub
        End If
        Try
            ModuleProgress.Progress(Math.Max(ProgressBarUploaded.Minimum, Math.Min(nValue, ProgressBarUploaded.Maximum)))
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' No newer software: the message goes to the status bar and, when the system screen is
    ''' open, in place of its "checking" text.
    ''' </summary>
    Private Sub SoftwareNoUpdateMsg(ByVal strMsg As String)
        If Me.InvokeRequired Then
            If Not IsFormClosing Then
                Me.BeginInvoke(New SoftwareNoUpdateMsgDelegate(AddressOf SoftwareNoUpdateMsg), New Object() {strMsg})
            End If
            Exit Sub
        End If
        Try
            SetStatusBarText(strMsg, StatusBarAlarmLevel.AlarmLevel_Information)
            If My.Forms.m_FormFwSwUpgrade IsNot Nothing AndAlso Not My.Forms.m_FormFwSwUpgrade.IsDisposed Then
                My.Forms.m_FormFwSwUpgrade.LabelCheckUpdate.Visible = False
                My.Forms.m_FormFwSwUpgrade.LabelNoUpdate.Text = strMsg
                My.Forms.m_FormFwSwUpgrade.LabelNoUpdate.Visible = True
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A newer software version (m_stcUpdateInfo) is on the server: the tray icon is shown with a
    ''' balloon. Clicking the icon opens the download dialog, which hides the icon again.
    ''' </summary>
    Private Sub SoftwareUpdateMsg()
        If Me.InvokeRequired Then
            If Not IsFormClosing Then
                Me.BeginInvoke(New SoftwareUpdateMsgDelegate(AddressOf SoftwareUpdateMsg))
            End If
            Exit Sub
        End If
        Try
            If My.Forms.m_FormFwSwUpgrade IsNot Nothing AndAlso Not My.Forms.m_FormFwSwUpgrade.IsDisposed Then
                My.Forms.m_FormFwSwUpgrade.LabelCheckUpdate.Visible = False
            End If
            NotifyIconSwUpdate.Visible = True
            NotifyIconSwUpdate.BalloonTipTitle = LangDef.LoadString("CheckUpdateTxt")
            NotifyIconSwUpdate.BalloonTipText = "Software Update Version " & m_stcUpdateInfo.strSWVersion
            NotifyIconSwUpdate.ShowBalloonTip(5000)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' True when strVersion (e.g. "2.10.0") is later than this program's ProductVersion (without
    ''' its "+" build part). The parts compare as numbers, so 10.0 is later than 9.0.
    ''' </summary>
    Friend Function IsNewerSoftwareVersion(ByVal strVersion As String) As Boolean
        Dim objVersion As Version = Nothing
        Dim objCurrent As Version = Nothing
        Return Version.TryParse(strVersion, objVersion) AndAlso Version.TryParse(Application.ProductVersion.Split("+"c)(0), objCurrent) _
               AndAlso objVersion > objCurrent
    End Function

    ''' <summary>
    ''' Looks for updates in the server folder m_strServerPath: the installer (*.msi) of the latest
    ''' version in its "Software Update" folder, the version read from the file name (e.g.
    ''' TruWare_2.1.0.msi), and the firmware files (*.hex) of its "Firmware Update" folder. They go
    ''' into m_stcUpdateInfo. A newer installer, or a firmware file that the program's
    ''' Update\Firmware Update folder does not hold yet, shows the tray icon; otherwise "no update" is
    ''' reported. Runs on the worker thread and reaches the window only through the delegates.
    ''' </summary>
    Private Sub BackgroundWorkerCheckUpdate_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerCheckUpdate.DoWork
        Dim stcInfo As New UpdateInfo With {.strSWFileName = "", .strSWVersion = "", .FWFileNames = New String() {}}
        Dim bUpdate As Boolean = False
        Try
            ShowWaitUpdate(True)
            Dim strServerPath As String = If(m_strServerPath, "").Trim()
            If strServerPath = "" OrElse Not IO.Directory.Exists(strServerPath) Then
                AddToLog("Check update: no server folder """ & strServerPath & """")
            Else
                Dim strSWFolder As String = IO.Path.Combine(strServerPath, "Software Update")
                If IO.Directory.Exists(strSWFolder) Then
                    Dim objLatest As Version = Nothing
                    For Each strFile As String In IO.Directory.GetFiles(strSWFolder, "*.msi")
                        Dim objMatch As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(IO.Path.GetFileNameWithoutExtension(strFile), "\d+(\.\d+)+", System.Text.RegularExpressions.RegexOptions.RightToLeft)
                        Dim objVersion As Version = Nothing
                        If objMatch.Success AndAlso Version.TryParse(objMatch.Value, objVersion) AndAlso (objLatest Is Nothing OrElse objVersion > objLatest) Then
                            objLatest = objVersion
                            stcInfo.strSWFileName = IO.Path.GetFileName(strFile)
                            stcInfo.strSWVersion = objMatch.Value
                        End If
                    Next
                End If
                bUpdate = IsNewerSoftwareVersion(stcInfo.strSWVersion)

                Dim strFWFolder As String = IO.Path.Combine(strServerPath, "Firmware Update")
                If IO.Directory.Exists(strFWFolder) Then
                    stcInfo.FWFileNames = Array.ConvertAll(IO.Directory.GetFiles(strFWFolder, "*.hex"), Function(s) IO.Path.GetFileName(s))
                    For Each strFile As String In stcInfo.FWFileNames
                        If Not IO.File.Exists(Application.StartupPath & "\Update\Firmware Update\" & strFile) Then
                            bUpdate = True
                        End If
                    Next
                End If
            End If
            m_stcUpdateInfo = stcInfo
            If bUpdate Then
                SoftwareUpdateMsg()
            Else
                SoftwareNoUpdateMsg(LangDef.LoadString("NoUpdateAvailableTxt"))
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
            SoftwareNoUpdateMsg(LangDef.LoadString("NoUpdateAvailableTxt"))
        Finally
            ShowWaitUpdate(False)
        End Try
    End Sub

    ''' <summary>
    ''' The tray icon offers what the last check found: the download dialog, which hides the icon
    ''' when it closes.
    ''' </summary>
    Private Sub NotifyIconSwUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIconSwUpdate.Click
        Try
            ' The dialog adds "Software Update/" and "Firmware Update/" to the path.
            DownloadSWUpdate.InitUpdateInfo(If(m_strServerPath, "").Trim().TrimEnd("/"c, "\"c) & "/", m_stcUpdateInfo.strSWFileName, m_stcUpdateInfo.FWFileNames)
            DownloadSWUpdate.ShowDialog(Me)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

#End Region

#Region "Display update"

    ''' <summary>
    ''' Shows what the replies changed since the last call. Each slot of m_GUIUpdateParamList that
    ''' a reply set is shown for its transducer on the meter display and the list row and set back
    ''' to NoParam. While acquisition runs, each new level and temperature reading also goes to
    ''' the graph. The update thread posts it through UpdateGUIDelegate.
    ''' </summary>
    Private Sub UpdateGUI()
        If Me.InvokeRequired Then
            If Not IsFormClosing Then
                Me.BeginInvoke(New UpdateGUIDelegate(AddressOf UpdateGUI))
            End If
            Exit Sub
        End If
        Try
            m_bGuiUpdate = False
            For nIndex As Integer = 0 To Math.Min(Common.TransducerList.Count, m_GUIUpdateParamList.Count) - 1
                Dim aeParam() As GUIUpdateParam = m_GUIUpdateParamList(nIndex)
                For nSlot As Integer = 0 To aeParam.Length - 1
                    Dim eParam As GUIUpdateParam = aeParam(nSlot)
                    aeParam(nSlot) = GUIUpdateParam.NoParam
                    Dim objTransducer As Transducer = Common.TransducerList(nIndex)
                    Select Case eParam
                        Case GUIUpdateParam.Name
                            HomeScreen.SetName(nIndex)
                            HomeScreen.UpdateListViewTransducerName(nIndex)
                        Case GUIUpdateParam.Level_Temp
                            ' Models 285 and 288 measure no level.
                            If objTransducer.ModelNumber <> 285 And objTransducer.ModelNumber <> 288 Then
                                HomeScreen.SetPressure(nIndex)
                                HomeScreen.UpdateListViewLevel(nIndex)
                            End If
                            HomeScreen.SetTemperature(nIndex)
                            HomeScreen.UpdateListViewTemperature(nIndex)
                            HomeScreen.SetAcquisitionTime(nIndex)
                            If IsAcquisitionRunning Then
                                Graph.AddDataToTransducer(objTransducer.GraphChannel, objTransducer.CurrentLevelAndTemperatureTime, objTransducer.Connected, nIndex)
                            End If
                        Case GUIUpdateParam.Cond
                            HomeScreen.SetConductivity(nIndex, True)
                            HomeScreen.UpdateListViewConductivity(nIndex, True)
                        Case GUIUpdateParam.NoCondSupport
                            ' An empty cell marks the conductivity column as unused for clicks.
                            HomeScreen.SetConductivity(nIndex, False)
                            HomeScreen.DataGridViewTransducer.Rows(nIndex).Cells(9).Value = ""
                        Case GUIUpdateParam.Time
                            HomeScreen.SetTime(nIndex)
                            HomeScreen.UpdateListViewTransducerTime(nIndex)
                        Case GUIUpdateParam.Connection
                            HomeScreen.SetConnectionStatus(nIndex)
                            ' A transducer that stopped answering goes through the disconnect
                            ' handling of the list view.
                            If objTransducer.ConnStatus Then
                                HomeScreen.UpdateListViewImage(nIndex)
                            Else
                                HomeScreen.UpdateListViewConnectionStatus(nIndex)
                            End If
                        Case GUIUpdateParam.Battery
                            HomeScreen.SetBatteryLevel(nIndex)
                            HomeScreen.UpdateListViewTransducerBatteryStatus(nIndex)
                        Case GUIUpdateParam.Memory
                            HomeScreen.SetMemoryLevel(nIndex)
                            HomeScreen.UpdateListViewTransducerMemoryStatus(nIndex)
                        Case GUIUpdateParam.TestStatus
                            HomeScreen.UpdateTestStatus(nIndex, IsAcquisitionRunning)
                        Case GUIUpdateParam.Hotswap
                            ' Another probe at the same address: its name, an orange row and an
                            ' orange band on its meter display.
                            HomeScreen.SetName(nIndex)
                            HomeScreen.UpdateListViewTransducerName(nIndex)
                            HomeScreen.EnableGridView(IsAcquisitionRunning)
                            If nIndex < TransducerControls.Length Then
                                TransducerControls(nIndex).ShowBorder = objTransducer.Hotswapped
                            End If
                            SetStatusBarText(m_strHotSwapDetected & " " & objTransducer.TransducerName, StatusBarAlarmLevel.AlarmLevel_Warning)
                        Case GUIUpdateParam.FwUpdate
                            ForceUpdateProgress(m_nFwUpgradeProgress)
                    End Select
                Next
            Next
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Records a broadcast alarm of transducer nTransducerID and shows it. The broadcast is the
    ''' address followed by a code: AHI/ALO alarm high/low, WHI/WLO warning high/low; the other
    ''' codes (NLN, NLA, NLG, NEB) report the level back within its limits and clear the alarm.
    ''' The reply thread calls it; the display part is posted to this window's thread.
    ''' </summary>
    Public Sub SetAlarmWarningStatus(ByVal strData As String, ByVal nTransducerID As Integer)
        Try
            Dim objTransducer As Transducer = Common.TransducerList(nTransducerID)
            Select Case strData.Substring(1, 3)
                Case "AHI"
                    objTransducer.AlarmStatus = AlarmWarningStatus.AlarmHigh
                Case "ALO"
                    objTransducer.AlarmStatus = AlarmWarningStatus.AlarmLow
                Case "WHI"
                    objTransducer.AlarmStatus = AlarmWarningStatus.WarningHigh
                Case "WLO"
                    objTransducer.AlarmStatus = AlarmWarningStatus.WarningLow
                Case Else
                    objTransducer.AlarmStatus = AlarmWarningStatus.Clear
            End Select
            Common.TransducerList(nTransducerID) = objTransducer
            SetAlarmWarningStatus(nTransducerID)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the alarm status of transducer nTransducerID: the warning icon on its meter display
    ''' and in its list row, which TimerAlarm makes blink for alarms, and the kind of alarm on the
    ''' status bar. A cleared status removes the icon.
    ''' </summary>
    Private Sub SetAlarmWarningStatus(ByVal nTransducerID As Integer)
        If Me.InvokeRequired Then
            If Not IsFormClosing Then
                Me.BeginInvoke(New SetAlarmWarningStatusDelegate(AddressOf SetAlarmWarningStatus), New Object() {nTransducerID})
            End If
            Exit Sub
        End If
        Dim strKey As String = ""
        Dim eLevel As StatusBarAlarmLevel = StatusBarAlarmLevel.AlarmLevel_Fatal
        Try
            Select Case Common.TransducerList(nTransducerID).AlarmStatus
                Case AlarmWarningStatus.AlarmHigh
                    strKey = "HighAlarmTxt"
                Case AlarmWarningStatus.AlarmLow
                    strKey = "LowAlarmTxt"
                Case AlarmWarningStatus.WarningHigh
                    strKey = "HighWarningTxt"
                    eLevel = StatusBarAlarmLevel.AlarmLevel_Warning
                Case AlarmWarningStatus.WarningLow
                    strKey = "LowWarningTxt"
                    eLevel = StatusBarAlarmLevel.AlarmLevel_Warning
                Case Else
                    HomeScreen.AcknowledgeAlarmWarning(nTransducerID)
                    Exit Sub
            End Select

            If Common.TransducerList.Count < 5 Then
                HomeScreen.SetAlarmBackImage(My.Resources.warning, nTransducerID)
                TransducerControls(nTransducerID).Alarm.Visible = True
            End If
            Dim bmpAlarm As New Bitmap(My.Resources.warning)
            bmpAlarm.MakeTransparent(bmpAlarm.GetPixel(0, 0))
            HomeScreen.DataGridViewTransducer.Rows(nTransducerID).Cells(6).Value = bmpAlarm

            SetStatusBarText(Common.TransducerList(nTransducerID).TransducerName & ": " & LangDef.LoadString(strKey), eLevel)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the test status of transducer nTransducerID on its meter display and list row. The
    ''' erase reply calls it on the reply thread, so it is posted to this window's thread.
    ''' </summary>
    Public Sub UpdateTestStatus(ByVal nTransducerID As Integer)
        If Me.InvokeRequired Then
            If Not IsFormClosing Then
                Me.BeginInvoke(New Action(Of Integer)(AddressOf UpdateTestStatus), New Object() {nTransducerID})
            End If
            Exit Sub
        End If
        HomeScreen.UpdateTestStatus(nTransducerID, IsAcquisitionRunning)
    End Sub

    ''' <summary>
    ''' Follows a disconnect or connect of transducer nTransducerIndex on the graph, before the
    ''' transducer leaves TransducerList: a disconnected transducer's trace is cleared, hidden and
    ''' its channel freed for the next transducer found; a connected one's trace is shown.
    ''' </summary>
    Public Sub UpdateGraphChannelAccordingConnection(ByVal nTransducerIndex As Integer)
        Try
            Dim objTransducer As Transducer = Common.TransducerList(nTransducerIndex)
            If Not objTransducer.Connected Then
                Graph.ClearGraphChannel(objTransducer.GraphChannel)
            End If
            For Each objPlot As AxiPlotLibrary.AxiPlotX In Graph.GraphControlList
                objPlot.Channel(objTransducer.GraphChannel).Visible = objTransducer.Connected
            Next
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

#End Region

#Region "Data file views"

    ''' <summary>
    ''' Data > View > Table and Data > View > Graph: a data file picked in the data folder is
    ''' shown as a table or on the graph screen (CreateTempFile, by m_bTable). Acquisition stops
    ''' meanwhile; the home screen starts it again.
    ''' </summary>
    Private Sub TableToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TableToolStripMenuItem.Click
        ViewDataFile(True)
    End Sub

    Private Sub GraphToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GraphToolStripMenuItem.Click
        ViewDataFile(False)
    End Sub

    Private Sub ViewDataFile(ByVal bTable As Boolean)
        Try
            Using dlgOpen As New OpenFileDialog()
                dlgOpen.Filter = "CSV File (*.csv)|*.csv|All files (*.*)|*.*"
                dlgOpen.InitialDirectory = m_strDataDirectry
                If dlgOpen.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
                AvoidCongesion()
                m_bTable = bTable
                m_bMenuItem = True
                CreateTempFile(dlgOpen.FileName)
            End Using
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Data > Extract: the test screen of the first connected transducer, from which a test's
    ''' logged data is extracted (its list picks another transducer). Acquisition stops first.
    ''' </summary>
    Private Sub ExtractToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExtractToolStripMenuItem.Click
        Dim nTransducerIndex As Integer = Common.TransducerList.FindIndex(Function(t) t.Connected)
        If nTransducerIndex >= 0 Then
            AvoidCongesion()
            ShowTestStatus(nTransducerIndex, LogStatusViewType.EditLog)
        End If
    End Sub

    ''' <summary>
    ''' Shows a data file (the temp copy CreateTempFile made) as a table, on the data tab.
    ''' </summary>
    Public Sub DisplayTableView(ByVal strFilePath As String)
        Try
            FormMainContainer.ClearContainer()
            eScreenType = ScreenType.Table_Log_Screen
            SetTabViewBackImage(E_TabImageIndex.Data)
            HomeScreen.HideTransducer()
            FormTableView.SetFilePath(strFilePath)
            FormMainContainer.AddItemsToContainer(FormTableView)
            FormMainContainer.AddContainerToMainWindow()
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a data file (the temp copy CreateTempFile made) on the graph screen. The file's
    ''' column row starts with "ID"; each ID (transducer name) becomes a trace, its Date and Time
    ''' the X value, and its Level, Temp and Conductivity columns go to the three plots. The traces
    ''' are log file channels, which Graph.DeleteLogFileChannel removes for the live graph; the
    ''' live traces are hidden meanwhile. Separator and decimals follow WriteATD: "," and "." for
    ''' an English UI, ";" and the culture's otherwise.
    ''' </summary>
    Public Sub DisplayGraphView(ByVal strFilePath As String)
        Dim chSeparator As Char = ","c
        Dim objCulture As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        Dim astrColumns() As String = Nothing
        Dim anPlotColumn() As Integer = {-1, -1, -1}
        Dim nDateColumn As Integer = -1
        Dim nTimeColumn As Integer = -1
        Dim lstNames As New List(Of String)
        Try
            If Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                chSeparator = ";"c
                objCulture = Globalization.CultureInfo.CurrentCulture
            End If

            FormMainContainer.ClearContainer()
            HomeScreen.HideTransducer()
            eScreenType = ScreenType.Graph_Log_Screen
            SetTabViewBackImage(E_TabImageIndex.Data)
            Graph.DeleteLogFileChannel()
            For nChannel As Integer = 0 To AxiPlotPressure.ChannelCount - 1
                For Each objPlot As AxiPlotLibrary.AxiPlotX In Graph.GraphControlList
                    objPlot.Channel(nChannel).Visible = False
                Next
            Next

            For Each strLine As String In IO.File.ReadAllLines(strFilePath)
                Dim astrFields() As String = strLine.Split(chSeparator)
                If astrColumns Is Nothing Then
                    ' The lines above the column row are the file's title and details.
                    If astrFields(0).Trim().ToUpperInvariant() = "ID" Then
                        astrColumns = astrFields
                        For nColumn As Integer = 0 To astrColumns.Length - 1
                            Dim strColumn As String = astrColumns(nColumn).Trim().ToUpperInvariant()
                            If strColumn = "DATE" Then
                                nDateColumn = nColumn
                            ElseIf strColumn = "TIME" Then
                                nTimeColumn = nColumn
                            ElseIf strColumn.EndsWith("UNIT") Then
                                ' Unit columns of the live file hold no values.
                            ElseIf strColumn.StartsWith("LEVEL") And anPlotColumn(0) < 0 Then
                                anPlotColumn(0) = nColumn
                            ElseIf strColumn.StartsWith("TEMP") And anPlotColumn(1) < 0 Then
                                anPlotColumn(1) = nColumn
                            ElseIf strColumn.StartsWith("CONDUCTIVITY") And anPlotColumn(2) < 0 Then
                                anPlotColumn(2) = nColumn
                            End If
                        Next
                    End If
                    Continue For
                End If

                Dim dtRecord As Date
                If astrFields.Length < 2 OrElse nDateColumn < 0 OrElse nTimeColumn >= astrFields.Length OrElse nDateColumn >= astrFields.Length Then
                    Continue For
                End If
                If Not Date.TryParse(astrFields(nDateColumn) & " " & If(nTimeColumn >= 0, astrFields(nTimeColumn), ""), dtRecord) Then
                    Continue For
                End If

                Dim nTrace As Integer = lstNames.IndexOf(astrFields(0))
                If nTrace < 0 Then
                    nTrace = lstNames.Count
                    lstNames.Add(astrFields(0))
                    Graph.FileLogChannelList.Add(AxiPlotPressure.ChannelCount)
                    For Each objPlot As AxiPlotLibrary.AxiPlotX In Graph.GraphControlList
                        objPlot.AddChannel()
                        If Graph.TransducerProperty IsNot Nothing Then
                            objPlot.Channel(objPlot.ChannelCount - 1).Color = Graph.TransducerProperty(nTrace Mod Graph.TransducerProperty.Length).Color
                        End If
                        objPlot.Channel(objPlot.ChannelCount - 1).Visible = True
                    Next
                End If

                For nPlot As Integer = 0 To 2
                    Dim dValue As Double
                    If anPlotColumn(nPlot) >= 0 AndAlso anPlotColumn(nPlot) < astrFields.Length AndAlso _
                       Double.TryParse(astrFields(anPlotColumn(nPlot)), Globalization.NumberStyles.Float, objCulture, dValue) Then
                        Graph.GraphControlList(nPlot).Channel(Graph.FileLogChannelList(nTrace)).AddXY(dtRecord.ToOADate(), dValue)
                    End If
                Next
            Next

            ' The legend lists the file's traces.
            Graph.M_LogFileChannel = lstNames.Count
            For nTrace As Integer = 0 To Math.Min(lstNames.Count, Graph.CheckBoxList.Count) - 1
                Graph.CheckBoxList(nTrace).Text = lstNames(nTrace)
                Graph.CheckBoxList(nTrace).Checked = True
                Graph.Legendlist(nTrace).BackColor = Graph.SystemColorFromRGBColor(AxiPlotPressure.Channel(Graph.FileLogChannelList(nTrace)).Color)
            Next

            ' A plot is shown when the file has values for it.
            PanelGraphControl.Visible = True
            Graph.PlaceGraphPanel()
            Graph.VisibleGraphCount = 0
            For nPlot As Integer = 0 To 2
                Dim bData As Boolean = False
                For Each nChannel As Integer In Graph.FileLogChannelList
                    If Graph.GraphControlList(nPlot).Channel(nChannel).Count > 0 Then
                        bData = True
                    End If
                Next
                Graph.GraphControlList(nPlot).Visible = bData
                If bData Then
                    Graph.VisibleGraphCount += 1
                    Graph.GraphControlList(nPlot).XAxis(0).ZoomToFit()
                    Graph.GraphControlList(nPlot).YAxis(0).ZoomToFit()
                End If
            Next
            ButtonPressure.Visible = True
            ButtonTemperature.Visible = True
            ButtonConductivity.Visible = True
            Graph.SetGraphControlLocationAndSize(Graph.VisibleGraphCount)
            Graph.UpdateCheckBoxList()
            SetStatusBarText(LangDef.LoadString("GraphViewTxt") & " " & IO.Path.GetFileName(strFilePath), StatusBarAlarmLevel.AlarmLevel_Information)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

#End Region

#Region "Screens opened for a transducer"

    ''' <summary>
    ''' Tools > Configure Test: the setup wizard with a new test for the first connected
    ''' transducer (the wizard's list picks another), like the other tools screens. Acquisition
    ''' stops while the wizard talks to the transducers.
    ''' </summary>
    Private Sub ConfigTestToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfigTestToolStripMenuItem.Click
        Try
            Dim nTransducerIndex As Integer = Common.TransducerList.FindIndex(Function(t) t.Connected)
            If nTransducerIndex < 0 Then
                Exit Sub
            End If
            AvoidCongesion()
            FormMainContainer.ClearContainer()
            eScreenType = ScreenType.Tools_Screen
            m_nLastPressedBtnIndex = E_TabImageIndex.Tools
            SetStatusBarText("", StatusBarAlarmLevel.AlarmLevel_Information)
            Common.AutoLogParam.InitDeafult()
            TestSetupWizard.EditTestNameComboForNewTest(nTransducerIndex)
            FormMainContainer.AddItemsToContainer(TestSetupWizard)
            FormMainContainer.AddContainerToMainWindow()
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the test screen (Test) of transducer nTransducerIndex in the container, on the data
    ''' tab, listing its tests as last read from it, as eViewType asks.
    ''' </summary>
    Public Sub ShowTestStatus(ByVal nTransducerIndex As Integer, ByVal eViewType As LogStatusViewType)
        Try
            eScreenType = ScreenType.Data_Screen
            SetTabViewBackImage(TabView.StatusTab)
            ' Already shown (e.g. a test started from it) it is only filled again.
            If FormMainContainer.IsFormExist(Test) = False Then
                FormMainContainer.ClearContainer()
                FormMainContainer.AddItemsToContainer(Test)
                FormMainContainer.AddContainerToMainWindow()
            End If
            Test.PopulateDataToComboBox(nTransducerIndex)
            Test.PopulateTest(nTransducerIndex, eViewType)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' After test nTestNumber of transducer nTransducerIndex has been started: its status is read
    ''' again (bWait as for SendLogTestStatusCommand) and the test screen shows it. Closes the wait
    ''' dialog the caller opened.
    ''' </summary>
    Public Sub ShowEditTestDlg(ByVal nTransducerIndex As Integer, ByVal eViewType As LogStatusViewType, ByVal nTestNumber As Integer, ByVal bWait As Boolean)
        Try
            SendLogTestStatusCommand(nTransducerIndex, nTestNumber, bWait)
            ShowTestStatus(nTransducerIndex, eViewType)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
        FormWait.CloseWaitDialog()
    End Sub

    ''' <summary>
    ''' Erases the logged data of transducer nTransducerIndex (the reply reports it on the status
    ''' bar), then reads back its free memory and the status of its tests, so the displays and the
    ''' test screen show the emptied memory. Runs under the wait dialog DisplayEraseMemoryDlg
    ''' opened, and closes it.
    ''' </summary>
    Public Sub DisplayTestForEraseMemory(ByVal nTransducerIndex As Integer)
        Try
            Dim strAddress As String = Common.TransducerList(nTransducerIndex).TransducerAddress
            AddToLog("DisplayTestForEraseMemory()------>erase memory command send")
            SendNormalCommandToSetData(strAddress, CommandSet.EraseMemory, "", "")
            SendNormalCommandToGetData(strAddress, CommandSet.Memory, "", "", 0, True)
            SendLogTestStatusCommand(nTransducerIndex, 0, True)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
        FormWait.CloseWaitDialog()
    End Sub

    ''' <summary>
    ''' Opens the engineering unit screen (FormConfigure), where a transducer's field offset is
    ''' set, with the field offset of transducer nTransducerIndex selected.
    ''' </summary>
    Public Sub TryDisplayFieldOffsetInfo(ByVal nTransducerIndex As Integer)
        ShowConfigureScreen(nTransducerIndex, 5)
    End Sub

    ''' <summary>
    ''' Opens the engineering unit screen with the conductivity unit, which sets the range the
    ''' conductivity is shown in, of transducer nTransducerIndex selected. Only for transducers
    ''' that measure conductivity.
    ''' </summary>
    Public Sub TryToSetConductivityRange(ByVal nTransducerIndex As Integer)
        Try
            If Common.TransducerList(nTransducerIndex).SupportConductivity Then
                ShowConfigureScreen(nTransducerIndex, 9)
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows FormConfigure in the container, on the tools tab, after reading the configuration
    ''' from the transducers once (m_bConfigParamRead), and selects column nColumn in the row of
    ''' transducer nTransducerIndex (column 13 holds its index).
    ''' </summary>
    Private Sub ShowConfigureScreen(ByVal nTransducerIndex As Integer, ByVal nColumn As Integer)
        Try
            FormWait.ShowWaitDialog()
            If m_bConfigParamRead = False Then
                SendCommandToReadConfigParams()
            End If
            FormMainContainer.ClearContainer()
            eScreenType = ScreenType.Tools_Screen
            m_nLastPressedBtnIndex = E_TabImageIndex.Tools
            SetStatusBarText("", StatusBarAlarmLevel.AlarmLevel_Information)
            FormMainContainer.AddItemsToContainer(FormConfigure)
            FormMainContainer.AddContainerToMainWindow()
            For Each objRow As DataGridViewRow In FormConfigure.DataGridViewConfigParam.Rows
                If CStr(objRow.Cells(13).Value) = nTransducerIndex.ToString() Then
                    FormConfigure.DataGridViewConfigParam.CurrentCell = objRow.Cells(nColumn)
                End If
            Next
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
        FormWait.CloseWaitDialog()
    End Sub

    ''' <summary>
    ''' Solution calibration of the conductivity cell of transducer nTransducerIndex: the
    ''' calibration buffers are cleared, the transducer is put in the calibration units (S, deg C,
    ''' range 0) and the calibration dialog takes the solution values; closing it sets the units in
    ''' use before back, and the conductivity is then read in them. Only one device command runs
    ''' at a time, so nothing else is sent while the dialog is open.
    ''' </summary>
    Public Sub TryDoSolutionCalibration(ByVal nTransducerIndex As Integer)
        Try
            If Common.TransducerList(nTransducerIndex).SupportConductivity = False Then
                Exit Sub
            End If
            If m_bCommandInProgress Then
                SetStatusBarText(LangDef.LoadString("FirstStopAcquisitionthen") & LangDef.LoadString("ConfigureConductivityTxt"), StatusBarAlarmLevel.AlarmLevel_Information)
                Exit Sub
            End If
            m_bCommandInProgress = True
            InitConductanceBuffers()
            FormWait.ShowWaitDialog()
            ChangeSettingsBeforeCondCalibration(nTransducerIndex)
            FormWait.CloseWaitDialog()

            FormCondCalibration.m_nTransducerIndex = nTransducerIndex
            FormCondCalibration.ShowDialog()

            FormWait.ShowWaitDialog()
            SendConductivityCommand(nTransducerIndex, True)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
        m_bCommandInProgress = False
        FormWait.CloseWaitDialog()
    End Sub

#End Region

#Region "Transducer display events"

    ''' <summary>
    ''' Left click on a display's test button: the test screen of that transducer, as the list
    ''' view's test column gives it. A running acquisition is stopped first.
    ''' </summary>
    Private Sub Transducer_LogClick(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal TransducerID As Integer)
        Try
            If m_bAcquisitionForceStop = True Then
                Exit Sub
            End If
            If IsTransducerConnected(TransducerID) = False Then
                Exit Sub
            End If
            If e.Button = MouseButtons.Left Then
                If IsAcquisitionRunning = True Then
                    m_bAcquisitionForceStop = True
                    Me.RunOrStopAcquisition(False)
                End If
                ShowTestStatus(TransducerID, LogStatusViewType.EditLog)
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Click on a display's time button: the status bar shows the transducer's clock and whether
    ''' it is in step with the PC. (A left click also sets the clock, through TimeLeftClick.)
    ''' </summary>
    Private Sub Transducer_TimeClick(ByVal sender As Object, ByVal e As EventArgs, ByVal TransducerID As Integer)
        Dim strSync As String = "TimeNotSynchronozedTxt"
        Try
            If IsTransducerConnected(TransducerID) = False Then
                Exit Sub
            End If
            If Common.TransducerList(TransducerID).IsSynchronized Then
                strSync = "TimeSynchronizedTxt"
            End If
            SetStatusBarText(Common.TransducerList(TransducerID).TransducerName & " " & LangDef.LoadString("TransducerTimeTxt") & " " & _
                             Common.TransducerList(TransducerID).TransducerTime & ", " & LangDef.LoadString(strSync), StatusBarAlarmLevel.AlarmLevel_Information)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Left click on a display's alarm: the alarm is acknowledged, as in the list view.
    ''' </summary>
    Private Sub Transducer_AlarmClick(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal TransducerID As Integer)
        Try
            If m_bAcquisitionForceStop = True Then
                Exit Sub
            End If
            If e.Button = MouseButtons.Left And Common.TransducerList(TransducerID).AlarmStatus <> AlarmWarningStatus.Clear Then
                HomeScreen.AcknowledgeAlarmWarning(TransducerID)
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub Transducer_AlarmMouseEnter(ByVal TransducerID As Integer)
        Try
            HomeScreen.SetAlarmBackImage(My.Resources.warninglabel, TransducerID)
            TransducerControls(TransducerID).Alarm.Cursor = Cursors.Hand
            IxriniaToolTip.SetToolTip(TransducerControls(TransducerID).Alarm, LangDef.LoadString("AlarmWarningTxt"))
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub Transducer_AlarmMouseLeave(ByVal TransducerID As Integer)
        Try
            HomeScreen.SetAlarmBackImage(My.Resources.warning, TransducerID)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The hover handlers of the status buttons show the bordered image and a tooltip, prefixed
    ''' with the request to stop acquisition where the click needs that; leaving shows the
    ''' button's state image again.
    ''' </summary>
    Private Sub Transducer_MemoryMouseEnter(ByVal TransducerID As Integer)
        Try
            HomeScreen.SetBackgroundImage(TransducerControls(TransducerID).Memory, My.Resources.Memoryicon_Border, True)
            IxriniaToolTip.SetToolTip(TransducerControls(TransducerID).Memory, If(IsAcquisitionRunning, LangDef.LoadString("FirstStopAcquisitionthen"), "") & LangDef.LoadString("EraseMemoryTxt"))
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub Transducer_MemoryMouseLeave(ByVal TransducerID As Integer)
        HomeScreen.SetMemoryLevel(TransducerID)
    End Sub

    Private Sub Transducer_BatteryMouseEnter(ByVal TransducerID As Integer)
        Try
            HomeScreen.SetBackgroundImage(TransducerControls(TransducerID).Battery, My.Resources.Battery_border, True)
            ' A conductivity probe has no battery to change.
            If Common.TransducerList(TransducerID).SupportConductivity Then
                IxriniaToolTip.SetToolTip(TransducerControls(TransducerID).Battery, LangDef.LoadString("BatteryChangeNotPossible"))
            Else
                IxriniaToolTip.SetToolTip(TransducerControls(TransducerID).Battery, If(IsAcquisitionRunning, LangDef.LoadString("FirstStopAcquisitionthen"), "") & LangDef.LoadString("ResetBatteryTxt"))
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub Transducer_BatteryMouseLeave(ByVal TransducerID As Integer)
        HomeScreen.SetBatteryLevel(TransducerID)
    End Sub

    Private Sub Transducer_TimeMouseEnter(ByVal TransducerID As Integer)
        Try
            If Common.TransducerList(TransducerID).IsSynchronized Then
                HomeScreen.SetBackgroundImage(TransducerControls(TransducerID).Time, My.Resources.Time_sync_highlight, True)
            Else
                HomeScreen.SetBackgroundImage(TransducerControls(TransducerID).Time, My.Resources.Time_not_sync_highlight, True)
            End If
            IxriniaToolTip.SetToolTip(TransducerControls(TransducerID).Time, If(IsAcquisitionRunning, LangDef.LoadString("FirstStopAcquisitionthen"), "") & LangDef.LoadString("SynchronizeToolTipTxt"))
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub Transducer_TimeMouseLeave(ByVal TransducerID As Integer)
        HomeScreen.SetTime(TransducerID)
    End Sub

    Private Sub Transducer_LogMouseEnter(ByVal TransducerID As Integer)
        Dim bmpImage As Bitmap = My.Resources.TestStatus_border
        Try
            For nTest As Integer = 0 To IFC_MEM_TESTS - 1
                If Common.TransducerList(TransducerID)(nTest).TestStatus = LogStatus.Active Then
                    bmpImage = My.Resources.TestStatus_highlight_border
                    Exit For
                End If
            Next
            HomeScreen.SetLogBackImage(bmpImage, TransducerID)
            IxriniaToolTip.SetToolTip(TransducerControls(TransducerID).Log, If(IsAcquisitionRunning, LangDef.LoadString("FirstStopAcquisitionthen"), "") & LangDef.LoadString("ExtractDataTxt"))
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub Transducer_LogMouseLeave(ByVal TransducerID As Integer)
        HomeScreen.SetTestStatusIndicator(TransducerID)
    End Sub

    Private Sub Transducer_LinkMouseEnter(ByVal TransducerID As Integer)
        Try
            If Common.TransducerList(TransducerID).Connected Then
                HomeScreen.SetChainBackImage(My.Resources.linked_border, TransducerID)
                IxriniaToolTip.SetToolTip(TransducerControls(TransducerID).Link, If(IsAcquisitionRunning, LangDef.LoadString("FirstStopAcquisitionthen"), "") & LangDef.LoadString("ClickToDisconnectTxt"))
            Else
                HomeScreen.SetChainBackImage(My.Resources.unlinked_border, TransducerID)
                IxriniaToolTip.SetToolTip(TransducerControls(TransducerID).Link, LangDef.LoadString("ClickToConnectTxt"))
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub Transducer_LinkMouseLeave(ByVal TransducerID As Integer)
        HomeScreen.SetConnectionStatus(TransducerID)
    End Sub

    ''' <summary>
    ''' The title is cut to fit the display, so its tooltip gives the whole name and site; it is
    ''' highlighted in the border colour while the pointer is on it.
    ''' </summary>
    Private Sub Transducer_TitleMouseEnter(ByVal TransducerID As Integer)
        Try
            Dim strName As String = Common.TransducerList(TransducerID).TransducerName
            If Common.TransducerList(TransducerID).SiteName <> "" Then
                strName &= "@" & Common.TransducerList(TransducerID).SiteName
            End If
            TransducerControls(TransducerID).Title.ForeColor = Color.FromArgb(217, 79, 0)
            IxriniaToolTip.SetToolTip(TransducerControls(TransducerID).Title, strName & " - " & LangDef.LoadString("RightClickToEditTxt"))
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub Transducer_TitleMouseLeave(ByVal TransducerID As Integer)
        Try
            TransducerControls(TransducerID).Title.ResetForeColor()
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The level and temperature values get the same hover background as the conductivity value
    ''' (Transducer_ConductivityMouseEnter/Leave).
    ''' </summary>
    Private Sub Transducer_LevelMouseEnter(ByVal TransducerID As Integer)
        Transducer_ValueMouseEnter(TransducerControls(TransducerID).Pressure, "ConfigureFieldOffsetTxt")
    End Sub

    Private Sub Transducer_LevelMouseLeave(ByVal TransducerID As Integer)
        Transducer_ValueMouseLeave(TransducerControls(TransducerID).Pressure)
    End Sub

    Private Sub Transducer_TempMouseEnter(ByVal TransducerID As Integer)
        Transducer_ValueMouseEnter(TransducerControls(TransducerID).Temperature, "ChangeTemperatureTxt")
    End Sub

    Private Sub Transducer_TempMouseLeave(ByVal TransducerID As Integer)
        Transducer_ValueMouseLeave(TransducerControls(TransducerID).Temperature)
    End Sub

    Private Sub Transducer_ValueMouseEnter(ByVal LabelValue As Label, ByVal strToolTipKey As String)
        Try
            LabelValue.BackColor = Color.Transparent
            HomeScreen.SetBackgroundImage(LabelValue, My.Resources.TransducerLevel, True)
            LabelValue.BackgroundImageLayout = ImageLayout.Stretch
            LabelValue.Cursor = Cursors.Hand
            IxriniaToolTip.SetToolTip(LabelValue, If(IsAcquisitionRunning, LangDef.LoadString("FirstStopAcquisitionthen"), "") & LangDef.LoadString(strToolTipKey))
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub Transducer_ValueMouseLeave(ByVal LabelValue As Label)
        Try
            If (Not LabelValue.BackgroundImage Is Nothing) Then
                LabelValue.BackgroundImage.Dispose()
            End If
            LabelValue.BackgroundImage = Nothing
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

#End Region

End Class
