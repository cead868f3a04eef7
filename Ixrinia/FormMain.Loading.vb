' Startup for the main form: the Load handler sets up language strings, the serial port, log
' files, menu images, the home screen with its four transducer displays, saved window settings,
' data folders, graphs and the site background, then sets Formload. Order matters:
' InitHomeComponents reads the saved settings file and fills TransducerControls, CmdTimeOut and
' the acquisition interval, which the Load handler then uses to attach event handlers, set the
' command time-out and compute DataAcquisitionInterval. The other methods are tab-image, log-file,
' connection-check and button handlers that share the form's fields and Common's settings.
Imports Ixrinia.Common
Imports Mindteck.Utilities.XMLProcessor

Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Windows.Forms
Imports System.Configuration
Imports System.Xml
Imports System.Diagnostics
Imports System.Array
Imports System.Threading
Imports System.Threading.Thread
Imports System.Runtime.InteropServices

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception inside the outer Try is logged and skips every later step, so Formload is set
    ''' True only when the whole sequence finishes.
    ''' </summary>
    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' -1 means no transducer is selected yet.
            m_nSelectedTransducerID = -1

            'LANG:Init language definitions
            LangDef.InitLangDef()

            'Get ports
            Dim portNames As String() = SerialPort.GetPortNames()

            'Select first port in list
            If Not (portNames Is Nothing) And portNames.Length <> 0 Then
                ' Runs only when at least one port exists, and always uses the first name
                ' returned. No port means no InitializePort call here.
                DormeRex1.InitializePort(portNames(0), 19200, 2, 7, 1)
            End If

            'initialized
            m_strCurrentUser = SystemInformation.UserName

            ' A Temp1.csv left in the TruBlue documents folder from an earlier run is removed so
            ' each start begins without it.
            Dim strTempFile As Object = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\TruBlue\Temp1.csv"

            If IO.File.Exists(CStr(strTempFile)) Then
                IO.File.Delete(CStr(strTempFile))
            End If

            ' Must run before anything calls AddToLog, since it opens the log stream and records
            ' m_strLogFilePath for OpenLog.
            InitLogAndDataFiles()
            InitMenu()
            InitMenuItemText()

            'Class-level functions
            InitHomeComponents()
            ' CmdTimeOut was set inside InitHomeComponents from the settings file and can only be
            ' 2000 or 3000, so the else branch covers the 2000 case.
            If CmdTimeOut = 3000 Then
                DormeRex1.CommandTimeOut(True)
            Else
                DormeRex1.CommandTimeOut(False)
            End If

            ' Needs TransducerControls, which InitHomeComponents assigns, so it cannot move above
            ' that call.
            AddControlHandlers()

            'Clear Trace window
            LabelStatusBar.Text = ""
            ' Converts the interval string to milliseconds. For example "900" (the fallback set
            ' when reading settings fails) gives 900000, and "1.5" gives 1500. A string that is
            ' not numeric throws and ends the Load sequence.
            DataAcquisitionInterval = CInt(CType(Common.m_strDataAcqInterval, Double) * 1000)

            'start running the thread
            UpdateGUIThread.RunWorkerAsync()

            'for site selection
            Dim directoryDefaultLoc As Object = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\TruBlue" & "\TruBlueData"
            ' All data folders live under MyDocuments\TruBlue\TruBlueData. Both branches below set
            ' the same paths; the else branch first creates the root folder.
            Dim dirInfo As New IO.DirectoryInfo(CStr(directoryDefaultLoc))
            m_strDataDirectry = dirInfo.FullName
            Dim subDir As IO.DirectoryInfo = Nothing

            If dirInfo.Exists Then
                ' CreateDirectory returns the existing folder when it is already there, so this is
                ' harmless on later starts.
                subDir = IO.Directory.CreateDirectory(dirInfo.FullName & "\Site")
                TestFilePath = subDir.FullName
                m_strTestFolderPath = subDir.FullName
                'add folder to save xml tests
                subDir = IO.Directory.CreateDirectory(dirInfo.FullName & "\Live")
                m_strDataFolderPath = subDir.FullName
                ' Only the path string is built here; this method does not create the Configure
                ' Test folder.
                m_strConfiguredTestFolderPath = dirInfo.FullName & "\Configure Test"
            Else
                dirInfo.Create()
                subDir = IO.Directory.CreateDirectory(dirInfo.FullName & "\Site")
                TestFilePath = subDir.FullName
                m_strTestFolderPath = subDir.FullName
                'add folder to save xml tests
                subDir = IO.Directory.CreateDirectory(dirInfo.FullName & "\Live")
                m_strDataFolderPath = subDir.FullName
                m_strConfiguredTestFolderPath = dirInfo.FullName & "\Configure Test"
            End If

            ' Clears the command flags that ButtonPCTime_Click and the other-command timer check
            ' before sending commands.
            m_bSendOtherCommand = False
            m_bCommandInProgress = False

            'Initialize Graph
            Graph.InitGraphControls()
            Graph.SetGraphProperty()
            m_strAcqTxt = LangDef.LoadString("AcquireTxt") 'for the text on acqstop button ie when running the autodisc
            m_strHotSwapDetected = LangDef.LoadString("HotSwapTxt")

            ' For each graph control, fires a click on its first toolbar button and adds an
            ' annotation.
            For nIndex As Integer = 0 To Graph.GraphControlList.Count - 1 Step 1
                CType(Graph.GraphControlList.Item(nIndex).ToolBar(0), iPlotLibrary.IiPlotToolBarX).DoButtonClickSelect()
                Graph.GraphControlList.Item(nIndex).AddAnnotation()
            Next

            ' Only the first site's background image is applied, and only when its file exists.
            SiteXML.ReadAllSiteInformation()
            If Common.m_astcSiteInfoCollection.Count > 0 Then
                Dim bmp As Bitmap = Nothing
                Dim bmpTemp As Bitmap = CType(PanelCenter.BackgroundImage, Bitmap)
                If IO.File.Exists(Common.m_astcSiteInfoCollection.Item(0).m_strBackgroundImagePath) = True Then
                    Try
                        ' The old panel image is disposed only after the new bitmap loads and is
                        ' assigned. If loading fails, the current image stays in place.
                        bmp = New Bitmap(Common.m_astcSiteInfoCollection.Item(0).m_strBackgroundImagePath)
                        PanelCenter.BackgroundImage = bmp

                        bmpTemp.Dispose()
                        bmpTemp = Nothing
                    Catch ex As Exception
                        LogExceptionInfo(ex)
                    End Try
                End If
            End If

            InitialiseCalLogInfo()
            ' Owning these dialogs to the main form keeps them with it, as the inline notes say.
            TransducerInfo.Owner = Me 'to remember position
            FormEditTransducer.Owner = Me     'to remember position

            NotifyIconSwUpdate.Visible = False

            Formload = True

        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the calibration point index at zero and clears every log entry: an empty date string
    ''' and a fresh 5 by 3 string array, since bounds 4 and 2 give indexes 0 to 4 and 0 to 2.
    ''' </summary>
    Public Sub InitialiseCalLogInfo()
        m_CurrentCalPointIndex = 0
        For nIndex As Integer = 0 To m_CalLogInfoList.Length - 1
            m_CalLogInfoList(nIndex).strDateTime = ""
            m_CalLogInfoList(nIndex).strCalPoints = New String(4, 2) {}
        Next
    End Sub
    ''' <summary>
    ''' Sets the two context menu captions from the language table. A menu with fewer than two items
    ''' throws, and the exception is only logged.
    ''' </summary>
    Private Sub InitMenuItemText()
        Try
            ContextMenuStripTransInfo.Items(0).Text = LangDef.LoadString("EditTxt")
            ContextMenuStripTransInfo.Items(1).Text = LangDef.LoadString("InfoTxt")

        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the session log file in MyDocuments\TruBlue\Log, named TruWareLog followed by a
    ''' timestamp, with extension .txt.
    ''' </summary>
    Private Sub InitLogAndDataFiles()

        'Create the log file
        Try

            'init log files
            Dim strLogDir As String = ""
            Dim strLogFileName As String = ""

            strLogDir = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\TruBlue"
            strLogFileName = "\Log"
            CreateFile(strLogDir + strLogFileName, "\TruWareLog", ".txt")

        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the full path as Dir + FileName + timestamp + Extension and opens it for appending.
    ''' An extension containing ".csv" opens the data stream m_fsFile/m_swBuf; any other extension
    ''' opens the log stream and saves its full name.
    ''' </summary>
    Private Sub CreateFile(ByVal Dir As String, ByVal FileName As String, ByVal Extension As String)
        Dim strlist As String = ""
        Try
            ' First create the directory                
            If Not Directory.Exists(Dir) Then
                Directory.CreateDirectory(Dir)
            End If

            strlist = Dir + FileName

            ' hh is the 12-hour clock, so the same clock time in the morning and evening gives the
            ' same name. Append mode then adds to that existing file instead of failing.
            Dim strDateTime As String = Now.ToString("yyyy-MM-dd hh-mm-ss")

            strlist = strlist.Insert(strlist.Length, strDateTime + Extension)
            If Extension.Contains(".csv") Then
                m_fsFile = New FileStream(strlist, FileMode.Append, FileAccess.Write)
                m_swBuf = New StreamWriter(m_fsFile)
            Else
                m_fsLogFile = New FileStream(strlist, FileMode.Append, FileAccess.Write)
                m_swLogStreamWriter = New StreamWriter(m_fsLogFile)

                m_strLogFilePath = m_fsLogFile.Name
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Closes the writer and then the stream. OpenLog reopens the same path later, so the two are
    ''' meant to be used as a pair.
    ''' </summary>
    Public Sub CloseLog()
        'Closing the log file
        Try
            m_swLogStreamWriter.Close()
            m_fsLogFile.Close()
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Public Sub OpenLog()
        'Opening the log file
        Try
            ' Depends on m_strLogFilePath recorded by CreateFile. Append mode keeps the earlier
            ' entries and adds after them.
            m_fsLogFile = New FileStream(m_strLogFilePath, FileMode.Append, FileAccess.Write)
            m_swLogStreamWriter = New StreamWriter(m_fsLogFile)
            AddToLog("OpenLog")
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the full OS name to one of three labels by substring, checking Windows 7, then Vista,
    ''' then XP. Any other name gives "Unknown"; an empty string comes back only when reading the
    ''' name throws.
    ''' </summary>
    Public Function Get_OS_NAME() As String
        'To obtain the OS name
        Dim strOsFullName As String = ""
        Try
            strOsFullName = My.Computer.Info.OSFullName
            If strOsFullName.Contains("Windows 7") Then
                Return "Windows 7"
            ElseIf strOsFullName.Contains("Windows Vista") Then
                Return "Windows Vista"
            ElseIf strOsFullName.Contains("Windows XP") Then
                Return "Windows XP"
            Else
                Return "Unknown"
            End If
        Catch ex As Exception

        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Loads the six tab images, makes each one's top-left pixel colour transparent, and shows the
    ''' home image. The tab view is left disabled.
    ''' </summary>
    Private Sub InitMenu()
        'initialize tab view with home tab
        Dim bmp As Bitmap
        Dim nIndex As Integer
        Try

            m_abmpTabImages = {My.Resources.TabPanelHome, My.Resources.TabPanelData, My.Resources.TabPanelTools, _
                               My.Resources.TabPanelFavorites, My.Resources.TabPanelHelp, My.Resources.TabPanel}

            ' The bound 5 matches the six entries in m_abmpTabImages.
            For nIndex = 0 To 5
                bmp = m_abmpTabImages(nIndex)
                bmp.MakeTransparent(bmp.GetPixel(0, 0))
                m_abmpTabImages(nIndex) = bmp
            Next nIndex

            PanelTabView.BackgroundImage = m_abmpTabImages(0)
            AdvanceSystemSettingsToolStripMenuItem.Text = LangDef.LoadString("AdvSysMenuTxt")

            'disable tab view
            Me.PanelTabView.Enabled = False
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub AddControlHandlers()
        Dim nIndex As Integer
        ' The range 0 to 3 matches the four transducer display controls put into
        ' TransducerControls by InitHomeComponents.
        For nIndex = 0 To 3
            'Handle events raised by transducer control for accessing Chain Manager
            AddHandler TransducerControls(nIndex).LinkMouseClick, AddressOf Transducer_ChainLinkClick

            'handles Memory  bar selection
            AddHandler TransducerControls(nIndex).MemoryClick, AddressOf Transducer_MemoryClick

            'Handle events raised by transducer control for accessing Transducer Log
            AddHandler TransducerControls(nIndex).LogClick, AddressOf Transducer_LogClick

            'Handle events raised by transducer control for accessing Transducer Time
            AddHandler TransducerControls(nIndex).TimeClick, AddressOf Transducer_TimeClick
            'showing the transducer creating and clicking on setting the rtc time
            AddHandler TransducerControls(nIndex).TimeMouseClick, AddressOf Transducer_TimeMouseClick

            'Handle events raised by transducer control for accessing Transducer Alarm
            AddHandler TransducerControls(nIndex).AlarmClick, AddressOf Transducer_AlarmClick
            'show the alarm window
            AddHandler TransducerControls(nIndex).TitleMouseClick, AddressOf Transducer_TitleMouseClick

            'handles Battery click in to select Alternate power check box
            AddHandler TransducerControls(nIndex).BatteryClick, AddressOf Transducer_BatteryClick

            'MouseEnter
            AddHandler TransducerControls(nIndex).AlarmMouseEnter, AddressOf Transducer_AlarmMouseEnter
            AddHandler TransducerControls(nIndex).MemoryMouseEnter, AddressOf Transducer_MemoryMouseEnter
            AddHandler TransducerControls(nIndex).BatteryMouseEnter, AddressOf Transducer_BatteryMouseEnter
            AddHandler TransducerControls(nIndex).AlarmMouseEnter, AddressOf Transducer_AlarmMouseEnter
            AddHandler TransducerControls(nIndex).TimeMouseEnter, AddressOf Transducer_TimeMouseEnter
            AddHandler TransducerControls(nIndex).LogMouseEnter, AddressOf Transducer_LogMouseEnter
            AddHandler TransducerControls(nIndex).LinkMouseEnter, AddressOf Transducer_LinkMouseEnter
            AddHandler TransducerControls(nIndex).TitleMouseEnter, AddressOf Transducer_TitleMouseEnter
            AddHandler TransducerControls(nIndex).LevelMouseEnter, AddressOf Transducer_LevelMouseEnter
            'expand collapse
            AddHandler TransducerControls(nIndex).TitleMouseLeave, AddressOf Transducer_TitleMouseLeave

            'MouseLeave
            AddHandler TransducerControls(nIndex).AlarmMouseLeave, AddressOf Transducer_AlarmMouseLeave
            AddHandler TransducerControls(nIndex).MemoryMouseLeave, AddressOf Transducer_MemoryMouseLeave
            AddHandler TransducerControls(nIndex).LogMouseLeave, AddressOf Transducer_LogMouseLeave
            AddHandler TransducerControls(nIndex).LinkMouseLeave, AddressOf Transducer_LinkMouseLeave
            AddHandler TransducerControls(nIndex).TimeMouseLeave, AddressOf Transducer_TimeMouseLeave
            AddHandler TransducerControls(nIndex).BatteryMouseLeave, AddressOf Transducer_BatteryMouseLeave
            AddHandler TransducerControls(nIndex).LevelMouseLeave, AddressOf Transducer_LevelMouseLeave

            AddHandler TransducerControls(nIndex).LevelMouseClick, AddressOf Transducer_PressureMouseClick
            AddHandler TransducerControls(nIndex).TemperatureMouseClick, AddressOf Transducer_TemperatureMouseClick


            'Add handler for temperature
            AddHandler TransducerControls(nIndex).TemperatureMouseEnter, AddressOf Transducer_TempMouseEnter
            AddHandler TransducerControls(nIndex).TemperatureMouseLeave, AddressOf Transducer_TempMouseLeave

            ' Add handler for COnductivity
            AddHandler TransducerControls(nIndex).ConductivityMouseClick, AddressOf Transducer_ConductivityMouseClick
            AddHandler TransducerControls(nIndex).ConductivityMouseEnter, AddressOf Transducer_ConductivityMouseEnter
            AddHandler TransducerControls(nIndex).ConductivityMouseLeave, AddressOf Transducer_ConductivityMouseLeave

            AddHandler TransducerControls(nIndex).TimeLeftClick, AddressOf Transducer_TimeLeftClick
        Next

        ' The first auto-discover timer starts only after every display control has its handlers
        ' attached.
        FirstAutoDiscoverTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Places the home screen, fills TransducerControls and the list control, then restores the
    ''' window and global settings from InitialFormSettings.bin in the application folder.
    ''' </summary>
    Private Sub InitHomeComponents()
        Dim nLeftPosition As Integer
        Dim nNewWidthFactor As Double
        Dim nNewHeightFactor As Double

        Try
            ' These scale factors are the panel size divided by 771 and by 415. For example, a
            ' panel 1542 wide gives m_Wfactor 2.0.
            nNewWidthFactor = PanelCenter.Width / 771
            nNewHeightFactor = PanelCenter.Height / 415

            Common.m_Wfactor = nNewWidthFactor
            Common.m_Hfactor = nNewHeightFactor

            Common.m_LocationX = MyBase.Location.X()
            Common.m_LocationY = MyBase.Location.Y()
            Common.m_Width = MyBase.Width
            Common.m_Height = MyBase.Height

            'add home screen
            'Initializations
            HomeScreen.Show()

            ' The home screen's size is 720 by 360 divided by the DPI factor. A factor of 1.5
            ' gives 480 by 240.
            HomeScreen.Size = New Size(CInt(720 / (Common.m_DPIFactor)), CInt(360 / (Common.m_DPIFactor)))
            HomeScreen.Dock = DockStyle.None
            PanelCenter.Controls.Add(HomeScreen)

            nLeftPosition = 0
            ' Centres the home screen in the panel and clamps it to 0 when the panel is smaller. A
            ' width of 800 with a 720 screen gives 40; a width of 600 gives -60, which becomes 0.
            ' The same is done for the top.
            nLeftPosition = CInt(PanelCenter.Width / 2 - HomeScreen.Width / 2)
            If nLeftPosition < 0 Then
                nLeftPosition = 0
            End If
            HomeScreen.Left = nLeftPosition
            'centre the home screen
            nLeftPosition = CInt(PanelCenter.Height / 2 - HomeScreen.Height / 2)
            If nLeftPosition < 0 Then
                nLeftPosition = 0
            End If
            HomeScreen.Top = nLeftPosition

            ' Exactly four displays are fixed here, which is the count AddControlHandlers loops
            ' over.
            TransducerControls = {HomeScreen.TransducerDisplayControl1, HomeScreen.TransducerDisplayControl2, HomeScreen.TransducerDisplayControl3, HomeScreen.TransducerDisplayControl4}
            m_objListControl = HomeScreen.DataGridViewTransducer

            Me.BackgroundImageLayout = ImageLayout.Stretch

            ButtonPCTime.Text = Now.ToString("dd MMM yyy HH:mm:ss")

            'This code is to open up the mainfrom of the application
            'in the saved screen size.
            'And also retain then i=screen position on restart
            Try

                Dim m_formInitData As InitialSettings = New InitialSettings()
                Dim strAppPath As String = System.Windows.Forms.Application.StartupPath()
                ' Construct a BinaryFormatter and  
                ' use it to read the data from the stream. 
                Dim m_binaryFormatter As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                ' The binder limits which types Deserialize may create. An unexpected type throws,
                ' and the inner Catch then maximizes the form and sets the interval to "900".
                m_binaryFormatter.Binder = New InitialSettingsBinder()
                If (File.Exists(strAppPath + "\InitialFormSettings.bin")) Then

                    ' Read the data from the binary file. 
                    Dim m_initialFileStream As System.IO.FileStream = New FileStream(strAppPath + "\InitialFormSettings.bin", FileMode.Open, FileAccess.Read, FileShare.None)
                    m_formInitData = CType(m_binaryFormatter.Deserialize(m_initialFileStream), InitialSettings)
                    m_initialFileStream.Close()
                    If (m_formInitData.FormMaximizeState = FormWindowState.Maximized) Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        'Other wise set the size position and unit selected.
                        If (Me.Width = m_formInitData.sSize.Width) Then
                            Me.Width = m_formInitData.sSize.Width + 2
                        Else
                            Me.Width = m_formInitData.sSize.Width
                        End If
                        Me.Height = m_formInitData.sSize.Height
                        Me.Location = m_formInitData.pLocation
                    End If


                    Common.m_strDataAcqInterval = m_formInitData.DataAcquisitionInterval

                    Common.m_bGlobalUnitChecked = m_formInitData.bGlobalUnitChecked
                    Common.m_strGlobalLevelUnit = m_formInitData.strGlobalLevelUnit
                    Common.m_strGlobalTempUnit = m_formInitData.strGlobalTempUnit

                    If (m_formInitData.bConstantBaudRate = True) Then
                        bBaudRateCnstant = m_formInitData.bConstantBaudRate
                    ElseIf (m_formInitData.bConstantBaudRate = False) Then
                        bBaudRateCnstant = False
                    End If

                    ' Baud rates outside 1200 to 76800 fall back to 19200. For example, 9600 is
                    ' kept and 115200 becomes 19200.
                    If ((m_formInitData.iBaudrateConstant >= 1200) And (m_formInitData.iBaudrateConstant <= 76800)) Then
                        iBaudRateConstant = m_formInitData.iBaudrateConstant
                    Else
                        iBaudRateConstant = 19200
                    End If

                    Common.m_bContAutoDisc = m_formInitData.bContinuousAutoDisc

                    ' The number of transducers to auto-discover must be 1 to 16; anything else,
                    ' including 0, becomes 1.
                    If ((m_formInitData.nTransducerToAutoDiscover >= 1) And (m_formInitData.nTransducerToAutoDiscover <= 16)) Then
                        Common.m_nNoTransToAutoDiscover = m_formInitData.nTransducerToAutoDiscover
                    Else
                        Common.m_nNoTransToAutoDiscover = 1
                    End If

                Else
                    Me.WindowState = FormWindowState.Maximized
                End If
                ' With no settings file, the following values come from a freshly constructed
                ' InitialSettings, not from disk.
                m_strServerPath = m_formInitData.ServerPath

                'Adding for selecting high speed COM port data 
                DormeRex1.bIsHighSpeedDataTransfer = m_formInitData.bEnableHighSpeedDataTransfer

                ' Only 2000 and 3000 are accepted; any other value, such as 5000, becomes 2000.
                ' FormMain_Load relies on this when it checks for 3000.
                If (m_formInitData.iCommandTimeOut = 3000) Or (m_formInitData.iCommandTimeOut = 2000) Then
                    CmdTimeOut = m_formInitData.iCommandTimeOut
                Else
                    CmdTimeOut = 2000
                End If

            Catch ex As Exception
                Me.WindowState = FormWindowState.Maximized
                Common.m_strDataAcqInterval = "900"
                LogExceptionInfo(ex)
            End Try
        Catch ex2 As Exception
            LogExceptionInfo(ex2)
        End Try

    End Sub


    ''' <summary>
    ''' Shows the chosen tab image and remembers it as the last pressed button, unless it is Help,
    ''' Favorites or Tools. An index outside the six images throws and is only logged.
    ''' </summary>
    Public Sub SetTabViewBackImage(ByVal nImageIndex As Integer)
        Try
            PanelTabView.BackgroundImage = m_abmpTabImages(nImageIndex)

            If (nImageIndex <> FormMain.E_TabImageIndex.Help) And (nImageIndex <> FormMain.E_TabImageIndex.Favorites) _
            And (nImageIndex <> FormMain.E_TabImageIndex.Tools) Then
                m_nLastPressedBtnIndex = nImageIndex
            End If

        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True unless the transducer reports it is disconnected, in which case a fatal-level
    ''' status message names it. An exception, such as an index outside TransducerList, also gives
    ''' False.
    ''' </summary>
    Public Function IsTransducerConnected(ByVal nTransducerID As Integer) As Boolean
        IsTransducerConnected = True
        Try
            If Not (Common.TransducerList(nTransducerID).Connected()) Then
                'this transducers is not connected any more
                SetStatusBarText((String.Format(LangDef.LoadString("DisconnectedTxt"), _
                                                Common.TransducerList(nTransducerID).TransducerName())), _
                                 FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                Return False
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
            IsTransducerConnected = False
        End Try
    End Function

    Public Function GetLabelText() As String
        Return ButtonPCTime.Text
    End Function


    ''' <summary>
    ''' Sets the clock of every known transducer to the PC time. If another command is running, it
    ''' queues a single "SyncAll" request instead.
    ''' </summary>
    Private Sub ButtonPCTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPCTime.Click
        Dim nRetVal As Integer
        Dim nTransIndex As Integer

        Try
            ' Returns before the wait dialog is shown when there are no transducers.
            If (Common.TransducerList.Count = 0) Then
                Exit Sub
            End If

            FormWait.ShowWaitDialog()

            If Not (m_bCommandInProgress) Then
                'add the command to list
                'add info so that the popup and set time would not overlap
                TestDialogOpened = True

                ' The busy flag is held for the whole loop so other commands are queued behind the
                ' time sync.
                m_bCommandInProgress = True

                For nTransIndex = 0 To Common.TransducerList.Count - 1
                    'set the time for the link
                    SynchronizeDeviceDateTime(nTransIndex)
                Next
                m_bCommandInProgress = False
                FormWait.CloseWaitDialog()
            Else
                ' FindList guards against queuing a second SyncAll while one is waiting. The timer
                ' and m_bSendOtherCommand make the queued request run later.
                If Not (Common.FindList(m_astrCmdStringList, "SyncAll")) Then
                    m_astrCmdStringList.Add("SyncAll" + ":" + "Transducer")
                    'add other command so that all the connected transducer time is set
                    m_bSendOtherCommand = True
                    TimerOtherCmd.Enabled = True
                End If
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
            FormWait.CloseWaitDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The image is picked from the graph's visibility before ShowHidePressureGraph toggles it. A
    ''' visible graph is about to hide, so it gets the plain image; a hidden one gets the pressed
    ''' image.
    ''' </summary>
    Private Sub ButtonPressure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPressure.Click
        Try
            Dim bmp As Bitmap = Nothing
            If (AxiPlotPressure.Visible) Then
                bmp = My.Resources.L
            Else
                bmp = My.Resources.L_pressed
            End If
            HomeScreen.SetBackgroundImage(ButtonPressure, bmp, False)
            Graph.ShowHidePressureGraph()
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Hover shows the bordered version of whichever image matches the graph's current visibility,
    ''' and sets the "Level" tooltip.
    ''' </summary>
    Private Sub ButtonPressure_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPressure.MouseEnter
        Dim bmp As Bitmap = Nothing
        Try
            If (AxiPlotPressure.Visible) Then
                bmp = My.Resources.L_pressed_border
            Else
                bmp = My.Resources.L_border
            End If
            HomeScreen.SetBackgroundImage(ButtonPressure, bmp, False)

            IxriniaToolTip.SetToolTip(ButtonPressure, "Level")
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the image without a border that matches the graph's visibility, undoing the
    ''' MouseEnter change.
    ''' </summary>
    Private Sub ButtonPressure_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPressure.MouseLeave
        Dim bmp As Bitmap = Nothing
        Try
            If (AxiPlotPressure.Visible) Then
                bmp = My.Resources.L_pressed
            Else
                bmp = My.Resources.L
            End If
            HomeScreen.SetBackgroundImage(ButtonPressure, bmp, False)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub


    ''' <summary>
    ''' As with the pressure button, the image reflects the state after the toggle, so it is chosen
    ''' from the visibility before it.
    ''' </summary>
    Private Sub ButtonTemperature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTemperature.Click
        Dim bmp As Bitmap = Nothing
        Try
            If (AxiPlotTemperature.Visible) Then
                bmp = My.Resources.T
            Else
                bmp = My.Resources.Tpressed
            End If
            HomeScreen.SetBackgroundImage(ButtonTemperature, bmp, False)
            Graph.ShowHideTemperatureGraph()
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for conductivity: the image is set from the pre-toggle visibility, then the
    ''' graph is shown or hidden.
    ''' </summary>
    Private Sub ButtonConductivity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConductivity.Click
        Dim bmp As Bitmap = Nothing
        Try
            If (AxiPlotConductivity.Visible) Then
                bmp = My.Resources.C
            Else
                bmp = My.Resources.Cpressed1
            End If

            HomeScreen.SetBackgroundImage(ButtonConductivity, bmp, False)

            Graph.ShowHideConductivityGraph()
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Switches to the graph screen. Nothing happens when the button is disabled or the graph
    ''' screen is already active.
    ''' </summary>
    Private Sub ButtonGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGraph.Click
        Try
            If (ButtonGraph.Enabled()) Then

                If (eScreenType = ScreenType.Graph_Screen) Then 'Already selected Nothing needs to be done
                    Exit Sub
                End If

                ' The screen type is set first so a second click returns early, before the
                ' container is cleared and the other views are hidden.
                eScreenType = ScreenType.Graph_Screen
                SetTabViewBackImage(E_TabImageIndex.Home)

                FormMainContainer.ClearContainer()
                SetStatusBarText(LangDef.LoadString("GraphViewTxt"), StatusBarAlarmLevel.AlarmLevel_Information)

                HomeScreen.HideTransducer()

                FormSiteSettings.Hide()

                Graph.ShowGraphPlot(False)

                Me.Invalidate()
                ManageViewAndGraphButton()

                eViewType = ViewType.Graph_View

                HomeScreen.SetBackgroundImage(ButtonGraph, My.Resources.graph_border, False)

                'button colors are changed, data rates are stopped, so start them again
                'because currently selected button is one which will start the acquire process.
                If (m_bAcquisitionForceStop) Then
                    RunOrStopAcquisition(False)
                    m_bAcquisitionForceStop = False
                End If
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    'Limits the types that may be read from the saved form settings file
    Private NotInheritable Class InitialSettingsBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' Resolves the type and allows only types from InitialSettings' own assembly, primitive
        ''' types, enums, String, and value types from the assembly that defines Size. Any other
        ''' type, or a name that cannot be resolved, throws SerializationException and stops
        ''' deserialization.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Dim tType As Type = Type.GetType(typeName & ", " & assemblyName)
            If tType Is Nothing OrElse Not (tType.Assembly Is GetType(InitialSettings).Assembly OrElse tType.IsPrimitive OrElse tType.IsEnum _
                OrElse tType Is GetType(String) OrElse (tType.IsValueType AndAlso tType.Assembly Is GetType(Size).Assembly)) Then
                Throw New System.Runtime.Serialization.SerializationException("Unexpected type in settings file: " & typeName)
            End If
            Return tType
        End Function
    End Class

End Class
