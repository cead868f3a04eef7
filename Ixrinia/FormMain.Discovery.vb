' Runs transducer auto discovery for the main form and manages which toolbar buttons and views can
' be used around it. A click on the auto discover button either starts DoAutoDiscover or, while a
' discovery is running, raises the abort flags that DoAutoDiscover and FetchDataSnap check.
' DoAutoDiscover stops pending command traffic, greys the controls, scans for transducers with the
' saved serial settings, rebuilds the transducer list and the per-transducer GUI update slots,
' opens a new live data file and then starts SendCommandDataTimer. That timer's tick runs
' FetchDataSnap, which sends the first read and set commands to the transducers, clears
' IsAutoDiscoverInProgress and enables the controls again. IsAutoDiscoverInProgress,
' m_AbortAutoDiscovery and Common.TransducerList are the state these steps share.
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' While a discovery is running this button acts as a cancel button, because DisableAllControls
    ''' gives it the close image and leaves it enabled. A click at that point only raises the abort
    ''' flags and does not start a second discovery.
    ''' </summary>
    Private Sub ButtonAutoDiscover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAutoDiscover.Click
        Try
            SetStatusBarText(String.Empty, StatusBarAlarmLevel.AlarmLevel_NoError)
            Dim bTransducerConnected As Boolean = True
            For nIndex As Integer = 0 To Common.TransducerList.Count - 1
                If IsTransducerConnected(nIndex) = False Then
                    bTransducerConnected = False
                Else
                    bTransducerConnected = True
                    Exit For
                End If
            Next

            ' DoEvents lets the hidden label repaint before DoAutoDiscover holds the UI thread for
            ' the length of the scan.
            LabelSaveFileName.Visible = False
            System.Windows.Forms.Application.DoEvents()

            If IsAutoDiscoverInProgress = True Then
                ' The first flag is set on DormeRex1. The second is the one that FetchDataSnap's
                ' loops and DoAutoDiscover's no-transducer message check.
                DormeRex1.AbotrCurrentProcess = True
                m_AbortAutoDiscovery = True
            Else
                DoAutoDiscover()
            End If

            ' Clearing the force-stop flag here stops a later ShowHomeScreen from restarting
            ' acquisition with RunOrStopAcquisition(True) once a new discovery has run.
            If m_bAcquisitionForceStop = True Then
                m_bAcquisitionForceStop = False
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub


    Private Sub SetDisplayView()
        Try
            'If user has array set for 5 or more transducers default view is list.
            If Me.Common.TransducerList.Count > 4 Then
                ' For example, 5 transducers give List_View whatever view DoAutoDiscover chose,
                ' while 4 keep its Meter_View. This matches EnableAllControls, which enables the
                ' meter view button only below five transducers.
                eViewType = ViewType.List_View
            End If
            'View is determined by the flag eView_Type
            Graph.RefreshGraph()
            ' The call passes False, so EnableView also clears each transducer's alarm status and
            ' alarm image before the new view is shown.
            EnableView(False)

            If eScreenType = ScreenType.Home_Screen Then
                HomeScreen.ShowCurrentView()
            End If

            ' Dont go in home screen if graph on full screen is visible
            If (eScreenType <> ScreenType.Home_Screen) Then
                HomeScreen.Hide()
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try

    End Sub

    Public Sub ShowHomeScreen()
        Try
            ' On the home screen the graph is hidden, and the transducer and grid controls follow
            ' the acquisition state: they are enabled only while acquisition runs.
            If eScreenType = ScreenType.Home_Screen Then
                Graph.HideGraph()
                HomeScreen.EnableTransducers(IsAcquisitionRunning)
                HomeScreen.EnableGridView(IsAcquisitionRunning)
                HomeScreen.ShowCurrentView()
            ElseIf eScreenType = ScreenType.Graph_Screen Then
                eScreenType = ScreenType.Graph_Screen
                SetTabViewBackImage(0)
                SetStatusBarText(LangDef.LoadString("GraphViewTxt"), StatusBarAlarmLevel.AlarmLevel_Information)

                'Show 5th half of home form.
                HomeScreen.HideTransducer()
                Graph.ShowGraphPlot(False)
                Me.Invalidate()
            End If
            ' With no transducers the method stops after updating the screen buttons, so a pending
            ' force-stop flag is left as it is and acquisition is not restarted.
            If Me.Common.TransducerList.Count = 0 Then
                ChangeScreenbutton()
                Exit Sub
            End If

            ' An earlier force stop is undone here. Acquisition is started again once, and the
            ' flag is cleared so a later call does not start it again.
            If m_bAcquisitionForceStop = True Then
                RunOrStopAcquisition(True)
                m_bAcquisitionForceStop = False
            End If

            ChangeScreenbutton()

        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Gives the same refresh as the home-screen branch of ShowHomeScreen, without hiding the graph
    ''' or changing the screen type or buttons.
    ''' </summary>
    Public Sub DisplyUpdatedState()
        HomeScreen.EnableTransducers(IsAcquisitionRunning)
        HomeScreen.EnableGridView(IsAcquisitionRunning)
        HomeScreen.ShowCurrentView()

    End Sub


    ''' <summary>
    ''' Greys out the toolbar during discovery or after an abort. While IsAutoDiscoverInProgress is
    ''' True, the auto discover button stays enabled with the close image so it can be used to
    ''' cancel.
    ''' </summary>
    Private Sub DisableAllControls()
        Dim bmpImage As System.Drawing.Bitmap = Nothing
        Try
            HomeScreen.SetBackgroundImage(ButtonMeterView, My.Resources.Resources.Grey_MeterView, True)
            ButtonMeterView.Enabled = False
            HomeScreen.SetBackgroundImage(ButtonListView, My.Resources.Resources.Grey_ListView, True)
            ButtonListView.Enabled = False

            If IsAutoDiscoverInProgress = True Then
                HomeScreen.SetBackgroundImage(ButtonAutoDiscover, My.Resources.Resources.close1, False)
                ButtonAutoDiscover.Enabled = True
            Else
                HomeScreen.SetBackgroundImage(ButtonAutoDiscover, My.Resources.Resources.greyAutoDiscover, False)
                ButtonAutoDiscover.Enabled = False
            End If

            EnableRunButton(False)
            HomeScreen.SetBackgroundImage(ButtonGraph, My.Resources.Resources.grey_Graph, False)
            ButtonGraph.Enabled = False

            ' PTCStatus entries 0, 1 and 2 belong to the pressure, temperature and conductivity
            ' buttons. A set entry picks the pressed grey image, so each button keeps showing its
            ' toggle state while it is disabled.
            If Graph.PTCStatus(0) Then
                bmpImage = My.Resources.Resources.Grey_L_pressed
            Else
                bmpImage = My.Resources.Resources.Grey_L
            End If

            HomeScreen.SetBackgroundImage(ButtonPressure, bmpImage, False)
            ButtonPressure.Enabled = False

            If Graph.PTCStatus(1) Then
                bmpImage = My.Resources.Resources.Grey_Tpressed
            Else
                bmpImage = My.Resources.Resources.Grey_T
            End If
            HomeScreen.SetBackgroundImage(ButtonTemperature, bmpImage, False)
            ButtonTemperature.Enabled = False

            If Graph.PTCStatus(2) Then
                bmpImage = My.Resources.Resources.GreyCpressed1
            Else

                bmpImage = My.Resources.Resources.Grey_C2
            End If
            HomeScreen.SetBackgroundImage(ButtonConductivity, bmpImage, False)
            ButtonConductivity.Enabled = False
            ButtonPCTime.Enabled = False
            PanelTabView.Enabled = False
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try

    End Sub

    Public Sub EnableRunButton(ByVal bEnable As Boolean)
        Dim bmpImage As System.Drawing.Bitmap = Nothing
        Try
            ' While a test upload is running, the run button is left exactly as it is, whatever
            ' bEnable asks for.
            If m_bTestUploading Then
                Return
            End If
            If (bEnable = True) Then
                ButtonRun.Enabled = True

                ' The enabled image shows what a click will do: the stop image while acquisition
                ' runs, and the play image otherwise.
                If IsAcquisitionRunning = True Then
                    bmpImage = My.Resources.Resources.stop1
                Else
                    bmpImage = My.Resources.Resources.play
                End If
                HomeScreen.SetBackgroundImage(ButtonRun, bmpImage, True)
            Else
                HomeScreen.SetBackgroundImage(ButtonRun, My.Resources.Resources.grey_play, True)
                ButtonRun.Enabled = False
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Restores the toolbar after FetchDataSnap. On the home screen, a view button with a _border
    ''' image marks the view that is active. Connection status is refreshed last.
    ''' </summary>
    Private Sub EnableAllControls()
        Dim bmpImage As System.Drawing.Bitmap = Nothing
        Try

            'Just call enable run.
            If IsAcquisitionRunning = False Then
                ' The auto discover button is re-enabled only when acquisition is stopped, so a
                ' new discovery cannot be started in the middle of an acquisition.
                ButtonAutoDiscover.Enabled = True
                HomeScreen.SetBackgroundImage(ButtonAutoDiscover, My.Resources.Resources.AutoDiscover, False)
            End If

            EnableRunButton(True)

            ' This enables again the transducer controls that DoAutoDiscover left disabled with
            ' EnabelTransducer(False).
            HomeScreen.EnabelTransducer(True)
            ButtonGraph.Enabled = True
            If eViewType = ViewType.Graph_View And eScreenType = ScreenType.Home_Screen Then
                HomeScreen.SetBackgroundImage(ButtonGraph, My.Resources.Resources.graph_border, False)
            Else
                HomeScreen.SetBackgroundImage(ButtonGraph, My.Resources.Resources.graph, False)
            End If

            ' The meter view button is enabled only below five transducers, matching
            ' SetDisplayView, which forces list view from five transducers up.
            If Me.Common.TransducerList.Count < 5 Then
                ButtonMeterView.Enabled = True
            End If
            If eViewType = ViewType.Meter_View And eScreenType = ScreenType.Home_Screen Then
                HomeScreen.SetBackgroundImage(ButtonMeterView, My.Resources.Resources.MeterView_border, False)
            Else
                HomeScreen.SetBackgroundImage(ButtonMeterView, My.Resources.Resources.MeterView, True)
            End If
            ButtonListView.Enabled = True
            If eViewType = ViewType.List_View And eScreenType = ScreenType.Home_Screen Then
                HomeScreen.SetBackgroundImage(ButtonListView, My.Resources.Resources.ListView_border, False)
            Else
                HomeScreen.SetBackgroundImage(ButtonListView, My.Resources.Resources.ListView, True)
            End If
            EnablePressureTempCondGraphButton()
            ButtonPCTime.Enabled = True
            PanelTabView.Enabled = True

            FindConnectionStatus()


        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Sets up discovery and returns once the list has been rebuilt. The data snapshot is taken
    ''' later by the SendCommandDataTimer tick, so IsAutoDiscoverInProgress stays True until
    ''' FetchDataSnap clears it.
    ''' </summary>
    Private Sub DoAutoDiscover()
        Try
            ' DormeRex1 is initialized on the first discovery that finds it not yet initialized.
            If DormeRex1.m_bPrevioslyInitialized = False Then
                DormeRex1.IfNotInitialized()
            End If

            Static nCurrentPort As Integer = 0
            Static strInfoStatus As String = ""

            Dim alPort As New List(Of String)
            Dim strProgressMsg As String = "Auto discover in progress, please wait"

            Dim strDiscover As String
            Dim strDiscoveredInfo As String
            Dim bListRefreshed As Boolean = False

            ' The abort flag is cleared at the start so that a cancel from an earlier run does not
            ' end this one.
            m_AbortAutoDiscovery = False
            ' Following variable is used to get whether reading is acquired from transducer
            m_bPreviouslyDisconnected = False
            Me.m_bHistoricalData = False
            FormMainContainer.ClearContainer()
            SetTabViewBackImage(0)
            Graph.HideGraph()                ' graph on full screen should get hidden
            eScreenType = ScreenType.Home_Screen
            eViewType = ViewType.Meter_View

            'Do AutoDiscover only if IsAutoDiscoverInProgress flag is false
            'This flag is to make sure that if User press Auto Discover multiple times
            'Every Press after firstfor is simply ignored
            If IsAutoDiscoverInProgress = True Then
                Return
            End If
            ' The flag is set before the controls are greyed, so that DisableAllControls keeps the
            ' auto discover button enabled as a cancel button.
            IsAutoDiscoverInProgress = True
            If (eScreenType <> ScreenType.Graph_Screen) And (eScreenType <> ScreenType.Graph_Log_Screen) And (eScreenType <> ScreenType.Home_Screen) Then
                SetTabViewBackImage(0)
                eScreenType = ScreenType.Home_Screen
            End If
            strDiscover = LangDef.LoadString("DiscoveringTxt")
            SetStatusBarText(strDiscover, StatusBarAlarmLevel.AlarmLevel_Fatal)


            ' A busy acquisition worker is asked to cancel. CancelAsync only requests this, and
            ' the worker stops when it next checks for cancellation.
            If DataAcqThread.IsBusy Then
                DataAcqThread.CancelAsync()
            End If

            ' Queued commands are dropped and the other-command timer is stopped, so no command
            ' queued before the scan is sent while discovering.
            m_astrCmdStringList.Clear()
            m_bCommandInProgress = False
            TimerOtherCmd.Enabled = False

            DisableAllControls()

            m_bAutoDiscover = True


            EnableView(False)
            'To show Plswait text.
            HomeScreen.DataGridViewTransducer.Visible = False
            ' Hide all transducer controls when Auto Discover btn is pressed:
            HomeScreen.HideTransducer()
            Try
                ' The wait dialog is closed on each exit below: when no transducer is found, on an
                ' exception before the list is rebuilt, and on success. FetchDataSnap shows it
                ' again later.
                FormWait.ShowWaitDialog()
                AddToLog("-------Auto Discover Started---------")
                'Reset Already Exists Flag for all the Transducers to true.
                'This flag will be used by AutoDiscovery function.
                For iIndex As Integer = 0 To Me.Common.TransducerList.Count - 1
                    ' Every existing entry is marked as already existing before the scan. The
                    ' element is read into a local, changed and assigned back, so the change is
                    ' stored even if Transducer is a structure whose list indexer returns a copy.
                    Dim objTrans As Common.Transducer = Me.Common.TransducerList(iIndex)
                    objTrans.IsAlreadyExists = True
                    Me.Common.TransducerList(iIndex) = objTrans
                Next
                'Do Auto Discover.

                Dim strSiteComm As String = CommSettings.ReadSiteCommForEachTransducer()
                Dim strArray() As String
                ' Fields 0, 1 and 2 are passed as the three leading arguments of
                ' DiscoverTransducers, and field 2 also sets AutoDiscTimeOut. For example
                ' "COM3,9600,2000" gives "COM3", 9600 and 2000. Fewer than three fields or a
                ' non-numeric field throws, and the inner Catch ends the discovery there.
                strArray = strSiteComm.Split(",")
                ' Field 2 is the discovery timeout. It is stored on DormeRex1 before the scan and
                ' written back later with the port and baud rate in use.
                DormeRex1.AutoDiscTimeOut = Convert.ToInt32(strArray(2))
                'Get available port from machine if in case com already scan and
                'store in CommSetting.XMl is not preset into the machine after transfer setting file from one machine to another 
                Dim arrCurrentPortNames As String() = IO.Ports.SerialPort.GetPortNames

                ' DiscoverTransducers runs only when the machine reports at least one serial port.
                ' Otherwise alPort stays the empty list created above, and InitTransducerList
                ' receives no ports.
                If Not (arrCurrentPortNames Is Nothing) And (arrCurrentPortNames.Length <> 0) Then
                    alPort = DormeRex1.DiscoverTransducers(strArray(0), Convert.ToInt32(strArray(1)), Convert.ToInt32(strArray(2)), Me.Common.m_nNoTransToAutoDiscover)
                End If

                SetStatusBarText("", StatusBarAlarmLevel.AlarmLevel_NoError)
                System.Windows.Forms.Application.DoEvents()

                ' Once the list has been rebuilt, bListRefreshed tells the Catch below to log the
                ' error and carry on to the post-discovery steps instead of restoring the buttons
                ' and leaving.
                InitTransducerList(alPort)
                bListRefreshed = True
                Me.m_GUIUpdateParamList.Clear()
                'Set value of GUIUpdateParam to NoParam. Initially nothing to update on GUI.
                For iIndex As Integer = 0 To Me.Common.TransducerList.Count - 1
                    Dim aGUIUpdateParam As Common.GUIUpdateParam()
                    ' One array of twelve NoParam entries is added per transducer, in transducer
                    ' order, so m_GUIUpdateParamList(i) belongs to TransducerList(i).
                    aGUIUpdateParam = {Ixrinia.Common.GUIUpdateParam.NoParam, Ixrinia.Common.GUIUpdateParam.NoParam, Ixrinia.Common.GUIUpdateParam.NoParam, Ixrinia.Common.GUIUpdateParam.NoParam, Ixrinia.Common.GUIUpdateParam.NoParam, Ixrinia.Common.GUIUpdateParam.NoParam, Ixrinia.Common.GUIUpdateParam.NoParam, Ixrinia.Common.GUIUpdateParam.NoParam, Ixrinia.Common.GUIUpdateParam.NoParam, Ixrinia.Common.GUIUpdateParam.NoParam, Ixrinia.Common.GUIUpdateParam.NoParam, Ixrinia.Common.GUIUpdateParam.NoParam}
                    m_GUIUpdateParamList.Add(aGUIUpdateParam)
                Next
                'Arrayset for chnaging Unit dynamically.	
                If Me.Graph.PrevGraphPointInDiffUnit.Count > 0 Then
                    Me.Graph.PrevGraphPointInDiffUnit.Clear()
                End If
                ' Graph points from the previous set of transducers are cleared so they are not
                ' plotted against the new list.
                Me.Graph.ClearGraph()

                AddToLog("-------Auto Discover End---------")
                SiteXML.ReadSiteNameForEachTransducer()

                ' When no transducer is found, m_AbortAutoDiscovery decides whether the message
                ' reports a failed scan or a cancelled one. The buttons are then restored, and the
                ' method leaves before SendCommandDataTimer is started, so FetchDataSnap does not
                ' run for this attempt.
                If Me.Common.TransducerList.Count < 1 Then
                    If m_AbortAutoDiscovery = False Then
                        SetStatusBarText(LangDef.LoadString("DiscoverFailTxt"), StatusBarAlarmLevel.AlarmLevel_Fatal)
                    Else
                        SetStatusBarText(LangDef.LoadString("Autodiscoverycanceledtxt"), StatusBarAlarmLevel.AlarmLevel_Fatal)
                    End If
                    ' If no transducer found then disable device interaction
                    EnableDeviceInteraction(EnableDisableType.Disable)
                    SystemToolStripMenuItem.Enabled = True
                    ButtonAutoDiscover.Enabled = True
                    HomeScreen.SetBackgroundImage(ButtonAutoDiscover, My.Resources.Resources.AutoDiscover, False)

                    ' The in-progress flag is cleared here because FetchDataSnap, which clears it
                    ' on the normal path, will not run.
                    IsAutoDiscoverInProgress = False

                    FormWait.CloseWaitDialog()

                    ' Enable tab control when Auto Discover button is pressed and no transducer found:
                    PanelTabView.Enabled = True

                    Exit Sub
                Else
                    'Now write Actual Connected transducer Comm settings.
                    If bBaudRateCnstant = False Then
                        ' The port, baud rate and timeout in use are saved. When bBaudRateCnstant
                        ' is True, the fixed iBaudRateConstant is saved instead of the rate
                        ' DormeRex1 ended on.
                        CommSettings.WriteCommXML(DormeRex1.CurrentPort, DormeRex1.CurrentBaudRate, DormeRex1.AutoDiscTimeOut)
                    Else
                        CommSettings.WriteCommXML(DormeRex1.CurrentPort, iBaudRateConstant, DormeRex1.AutoDiscTimeOut)
                    End If

                    ' For example, 3 transducers give the DiscoveredTransTxt text, then " 3 ",
                    ' then the TransducersTxt text.
                    strDiscoveredInfo = LangDef.LoadString("DiscoveredTransTxt") & " " & Me.Common.TransducerList.Count.ToString & " " & LangDef.LoadString("TransducersTxt")
                    SetStatusBarText(strDiscoveredInfo, StatusBarAlarmLevel.AlarmLevel_Information)
                    FormWait.CloseWaitDialog()
                    ' set time to current time. 
                    Me.Common.LastTakenReadingTime = Date.Now
                    ' Open live and autolog files are closed before a new live file is created, so
                    ' readings from the new set of transducers go to a fresh file.
                    m_objAutoLog.CloseLiveDataFile()
                    m_objAutoLog.CloseAutologDataFile(True)
                    ' ER-118: if the folder is not yet selected then save the live data in
                    ' 'Live' folder of the data directory
                    Dim strPath As String = m_strDataFolderPath
                    ' With no data folder chosen, a data directory of D gives the path D\Live\.
                    If m_strDataFolderPath = "" Then
                        strPath = m_strDataDirectry & "\Live\"
                    End If
                    m_objAutoLog.CreateLiveDataFile(strPath)

                    ' Creates the screen after discover. This step was in the end of
                    ' autodiscover.  moved here because alarm status depends on this.
                    HomeScreen.InitHomeScreen()
                    HomeScreen.TimerAlarm.Enabled = True
                    ' The transducer controls stay disabled until FetchDataSnap ends and
                    ' EnableAllControls enables them again.
                    HomeScreen.EnabelTransducer(False)
                End If
            Catch ex As Exception
                LogExceptionInfo(ex)
                ' A failure before InitTransducerList finished restores the flag, the button and
                ' the tab panel, and then leaves. A failure after that point falls through, so the
                ' timer below is still started.
                If bListRefreshed = False Then
                    IsAutoDiscoverInProgress = False
                    FormWait.CloseWaitDialog()
                    ButtonAutoDiscover.Enabled = True
                    HomeScreen.SetBackgroundImage(ButtonAutoDiscover, My.Resources.Resources.AutoDiscover, False)
                    PanelTabView.Enabled = True
                    Exit Sub
                End If
            End Try
            ResetTransducerParamValue()
            ' The timer's tick calls FetchDataSnap, which disables the timer before anything else,
            ' so the snapshot is taken once per discovery, after this method has returned.
            SendCommandDataTimer.Enabled = True ' this timer is started to get the data command sent 
            m_bConfigParamRead = False
            SetDisplayView()


        Catch ex As Exception
            LogExceptionInfo(ex)

        End Try
    End Sub

    ''' <summary>
    ''' With True, only the home-screen transducer and grid controls are enabled. With False, each
    ''' transducer's alarm state is also cleared.
    ''' </summary>
    Private Sub EnableView(ByVal Enable As Boolean)


        Dim bmp As System.Drawing.Bitmap, nIndex As Integer
        Try
            HomeScreen.EnableTransducers(Enable)
            HomeScreen.EnableGridView(Enable)
            ' ER-067 : Disable the the screens when not in simulation or acquiring data on initial'
            ' TO RESET THE COLOUR OF THE SCREEN ICONS AND THE ALARMS

            If Enable = False Then
                For nIndex = 0 To Me.Common.TransducerList.Count - 1
                    ' Alarm controls are touched only when there are fewer than five transducers,
                    ' which is the case where meter view and TransducerControls are used.
                    If Me.Common.TransducerList.Count < 5 Then
                        TransducerControls(nIndex).Alarm.Visible = False
                    End If
                    bmp = My.Resources.Resources.NoImage
                    ' The colour of the top-left pixel is made transparent, so the blank image
                    ' shows the grid behind it.
                    bmp.MakeTransparent(bmp.GetPixel(0, 0))
                    ' The row check keeps a grid with fewer rows than the list from causing an
                    ' out-of-range index. Column 6 of each existing row gets the blank image.
                    If HomeScreen.DataGridViewTransducer.Rows.Count > nIndex Then
                        HomeScreen.DataGridViewTransducer.Rows(nIndex).Cells(6).Value = bmp
                    End If
                    ' The same read, change and assign-back pattern as in DoAutoDiscover is used,
                    ' so the cleared alarm status is kept in the list.
                    Dim objTrans As Common.Transducer = Me.Common.TransducerList(nIndex)
                    objTrans.AlarmStatus = Ixrinia.Common.AlarmWarningStatus.Clear
                    Me.Common.TransducerList(nIndex) = objTrans
                Next
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)

        End Try

    End Sub

    ' Method to fetch the data snap after the discovery by sending commands to the transducers:
    Private Sub FetchDataSnap()

        Try
            nNoOfConductivitySupportTrans = 1

            ' The timer is disabled first so that its tick runs FetchDataSnap only once per
            ' discovery.
            SendCommandDataTimer.Enabled = False


            FormWait.ShowWaitDialog()
            AddToLog("-------Command send Started for retrieving snap data---------")

            ' Both acquisition flags are forced off for the snapshot. The Finally block sets
            ' IsAcquisitionRunning to False again, so EnableAllControls shows the play image and
            ' enables auto discover.
            m_bDataAcq = False
            IsAcquisitionRunning = False

            Dim strBuffer As String = ""
            For nIndex = 0 To Me.Common.TransducerList.Count - 1
                ' Once m_AbortAutoDiscovery has been raised, this loop stops before the next
                ' transducer, and the later loops that test the flag do the same.
                If m_AbortAutoDiscovery = True Then
                    Exit For
                End If
                ' The level unit is first read and then written back. The value sent is "+"
                ' followed by the unit and precision text stored in TransducerList for that
                ' transducer.
                Me.SendNormalCommandToGetData(Common.TransducerList(nIndex).TransducerAddress, Ixrinia.Common.CommandSet.LevelUnit, String.Empty, String.Empty, 0, True)
                strBuffer = "+" & Common.TransducerList(nIndex).Pressure.Unit.ToString & Common.TransducerList(nIndex).Pressure.Precision.ToString
                Me.SendNormalCommandToSetData(Common.TransducerList(nIndex).TransducerAddress, Ixrinia.Common.CommandSet.LevelUnit, String.Empty, strBuffer)
                strBuffer = ""
            Next
            For nIndex = 0 To Me.Common.TransducerList.Count - 1
                GetPressureRange(nIndex)
                ReadScaleFactor(nIndex)
            Next
            ' M commands are sent only if no other command is marked as in progress.
            ' GetPCBTemperature, for example, holds m_bCommandInProgress True while it runs.
            If m_bCommandInProgress = False Then
                SendMCommandsForLTCData(True, True)
            End If
            For nIndex = 0 To Me.Common.TransducerList.Count - 1
                If m_AbortAutoDiscovery = True Then
                    Exit For
                End If

            Next
            SendOtherCommandsForLiveData(True, True)

            For nIndex = 0 To Me.Common.TransducerList.Count - 1
                If m_AbortAutoDiscovery = True Then
                    Exit For
                End If
                SendLogTestStatusCommand(nIndex, 0, True)
            Next

            For nIndex = 0 To Me.Common.TransducerList.Count - 1
                If m_AbortAutoDiscovery = True Then
                    Exit For
                End If

                GetTestParameters(nIndex)
            Next
            ' This line is also reached when a loop stopped because of an abort, so the
            ' in-progress flag is cleared in both cases, and the Finally block decides what the UI
            ' shows.
            IsAutoDiscoverInProgress = False
            FormWait.CloseWaitDialog()
            Dim strRunStatus As String
            strRunStatus = LangDef.LoadString("RunStatusTxt")
            SetStatusBarText(strRunStatus, StatusBarAlarmLevel.AlarmLevel_Information)
        Catch ex As Exception
            LogExceptionInfo(ex)
            IsAutoDiscoverInProgress = False
            FormWait.CloseWaitDialog()

        Finally
            IsAcquisitionRunning = False
            ' When transducers are present, the controls are enabled. On an abort this is undone
            ' right after, in the block below.
            If Me.Common.TransducerList.Count > 0 Then
                EnableAllControls()
                EnableDeviceInteraction(EnableDisableType.Enable)
            End If
            ' After an abort the list is cleared and DisableAllControls greys the buttons.
            ' IsAutoDiscoverInProgress is already False at this point, so that call greys auto
            ' discover too, and the next lines then enable that button and the tab panel again by
            ' hand.
            If m_AbortAutoDiscovery = True Then
                SetStatusBarText(LangDef.LoadString("Autodiscoverycanceledtxt"), StatusBarAlarmLevel.AlarmLevel_Fatal)
                Me.Common.TransducerList.Clear()
                HomeScreen.Visible = False
                DisableAllControls()
                PanelTabView.Enabled = True
                ButtonAutoDiscover.Enabled = True
                HomeScreen.SetBackgroundImage(ButtonAutoDiscover, My.Resources.Resources.AutoDiscover, False)
                m_AbortAutoDiscovery = False
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Reads MLevelTOC and then ScaleFactor for the transducer at nIndex, which must be a valid
    ''' index into TransducerList.
    ''' </summary>
    Private Sub ReadScaleFactor(ByVal nIndex As Integer)
        Me.SendNormalCommandToGetData(Common.TransducerList(nIndex).TransducerAddress, Ixrinia.Common.CommandSet.MLevelTOC, String.Empty, String.Empty, 0, True)
        Me.SendNormalCommandToGetData(Common.TransducerList(nIndex).TransducerAddress, Ixrinia.Common.CommandSet.ScaleFactor, String.Empty, String.Empty, 0, True)
    End Sub

    ''' <summary>
    ''' Rebuilds the calibration list with m_nCalibrationPoints zeroed entries and zeroes the same
    ''' number of slots in the three arrays. Each array must hold at least that many items; for
    ''' example, 5 points give 5 list entries and zero slots 0 to 4.
    ''' </summary>
    Public Sub InitConductanceBuffers()
        Dim sCalibrationData As Common.CalibrationData
        Try
            ' These  buffers shoiuld be initlaized to Zero whan a new transducer is detected.

            If m_CalibrationDataList.Count > 0 Then
                m_CalibrationDataList.Clear()
            End If
            For nCounter = 0 To m_nCalibrationPoints - 1
                m_aConductivityTemp(nCounter) = 0.0
                m_aCellConstants(nCounter) = 0.0
                m_aIntercepts(nCounter) = 0.0
                sCalibrationData.m_aConductanceData = 0.0
                sCalibrationData.m_aRawUserInput = 0.0
                ' The same local is added on each pass, and all its fields are zero, so every
                ' entry in the list is equal.
                m_CalibrationDataList.Add(sCalibrationData)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' m_bCommandInProgress stays True for the whole pass, so FetchDataSnap skips its M commands
    ''' while this method runs.
    ''' </summary>
    Private Sub GetPCBTemperature()
        Try

            Dim nCounter As Integer

            m_bCommandInProgress = True
            'Clear PCB Temperature Buffer.
            For nCounter = 0 To 15
                ' All 16 slots are reset to the same fixed value before any request is sent, so
                ' m_PCBTempList must hold at least 16 items.
                Me.m_PCBTempList(nCounter) = -999.999
            Next


            For nCounter = 0 To Me.Common.TransducerList.Count - 1

                ' Only connected transducers are queried, and each one goes through
                ' GetIdandDetectHotSwap first.
                If Me.Common.TransducerList(nCounter).Connected Then

                    GetIdandDetectHotSwap(nCounter)
                    ' Ensure that TSC4 transducer is not asked for PCB Temp.
                    Select Case Me.Common.TransducerList(nCounter).ModelNumber
                        ' The empty Case bodies drop out of the Select to the send below. Only
                        ' models 551, 553, 561, 563, 571 and 573 get MPCBtemp, and any other model
                        ' moves on to the next transducer.
                        Case 551
                        Case 553
                        Case 561
                        Case 563
                        Case 571
                        Case 573

                        Case Else
                            ' not to ask other trans type			
                            Continue For
                    End Select
                    Me.SendNormalCommandToGetData(Common.TransducerList(nCounter).TransducerAddress, Ixrinia.Common.CommandSet.MPCBtemp, String.Empty, String.Empty, 0, True)

                End If
            Next
            m_bCommandInProgress = False

        Catch ex As Exception
            LogExceptionInfo(ex)
            ' The flag is released on failure as well, so later M commands are not blocked.
            m_bCommandInProgress = False
        End Try
    End Sub

    Private Sub SendCommandDataTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendCommandDataTimer.Tick
        Try
            ' FetchDataSnap runs first. The first-time update check follows only while
            ' m_bCheckedSWUpdateFirstTime is False.
            FetchDataSnap()


            If m_bCheckedSWUpdateFirstTime Then
                Return
            End If

            AskForFirstTimeCheckUpdate()

        Catch ex As Exception
            LogExceptionInfo(ex)

        End Try
    End Sub

End Class
