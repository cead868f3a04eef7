' Adds unit conversion, conductivity calibration helpers and upkeep of graph zoom and status
' widgets to the main form. Unit changes compare a configured copy of the transducer list,
' m_ConfigTransducerList, with the live Common.TransducerList; the copy is filled from the live
' list whenever m_bConfigParamRead is False. A change is sent to the device as a "+<unit>" string.
' Calibration runs in order: ChangeSettingsBeforeCondCalibration saves the current settings and
' sends "+0" commands, the Read* methods request device data, and
' RevartBackSettingsAfterCondCalibration resends the saved units. Worker-thread callers are moved
' to the UI thread with BeginInvoke, and most methods pass exceptions to LogExceptionInfo instead
' of rethrowing.
Option Explicit On

Imports System.IO
Imports Microsoft.Win32
Imports Ixrinia.Common
Imports System.Threading
Imports System.DirectoryServices
Imports System.Runtime.InteropServices

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "Variable"


    ' Flags to make sure we donot check software update more than once



#End Region

#Region "Functions"

    ''' <summary>
    ''' Shows the acquisition-time chart button for nTime in steps of ten from 0 to 90, or for
    ''' UIUPDATETIME, and hides it for -1. It may be called from any thread.
    ''' </summary>
    Sub UpdateAcquisitionTimeIndicator(ByVal nTime As Int32)

        'UpdatingAcquisitionTime

        Static nLastTime As Int32 = -1

        Try

            If Me.InvokeRequired Then

                Dim d As New UpdateAcqTimeIndicatorDelegate(AddressOf UpdateAcquisitionTimeIndicator)

                ' Nothing is posted once the form is closing, because BeginInvoke on a disposed
                ' form would throw. The UI-thread call made through d runs the code below and
                ' updates nLastTime.
                If (IsFormClosing = False) Then
                    If nTime <> nLastTime Then
                        Me.BeginInvoke(d, New Object() {nTime})
                    End If
                End If
                ' The calling thread returns at once. BeginInvoke does not wait for the UI thread
                ' to draw.
                Exit Sub
            End If

            If (nTime = -1) Then
                ButtonAcqTime.Visible = False
            Else
                Dim bkGndImg As Bitmap = Nothing

                ' The bitmap currently on the button is disposed before a new resource image is
                ' assigned, so repeated updates release each old image.
                bkGndImg = ButtonAcqTime.BackgroundImage

                If (bkGndImg IsNot Nothing) Then
                    bkGndImg.Dispose()
                End If

                ButtonAcqTime.Visible = True

                Select Case (nTime)
                    Case 0
                        bkGndImg = My.Resources.Chart0
                    Case 10
                        bkGndImg = My.Resources.Chart10
                    Case 20
                        bkGndImg = My.Resources.Chart20
                    Case 30
                        bkGndImg = My.Resources.Chart30
                    Case 40
                        bkGndImg = My.Resources.Chart40
                    Case 50
                        bkGndImg = My.Resources.Chart50
                    Case 60
                        bkGndImg = My.Resources.Chart60
                    Case 70
                        bkGndImg = My.Resources.Chart70
                    Case 80
                        bkGndImg = My.Resources.Chart80
                    Case 90
                        bkGndImg = My.Resources.Chart90
                    Case UIUPDATETIME
                        bkGndImg = My.Resources.Chart0
                End Select

                ButtonAcqTime.BackgroundImage = bkGndImg

                ' Reapplies transparency each time, because a new background image has just been
                ' set.
                HomeScreen.MakeBackgroundTransparent(ButtonAcqTime)

            End If

            ' Recorded only on the UI-thread pass. It is also skipped if an exception occurs, so
            ' the same value would be posted again.
            nLastTime = nTime

        Catch ex As Exception

            LogExceptionInfo(ex)

        End Try

    End Sub

    Private Function CheckInstanceOfApp() As Boolean

        Dim bRetVal As Boolean = False

        Try

            ' Uses the running module's file name without its extension, e.g. "App.exe" becomes
            ' "App", to look up processes with the same name. The current process is in that list,
            ' so a length above one means another copy is running.
            Dim currentProc As Process = Process.GetCurrentProcess()

            Dim processModuleName As String = currentProc.MainModule.ModuleName

            Dim processName As String = System.IO.Path.GetFileNameWithoutExtension(processModuleName)

            Dim processes() As Process = Process.GetProcessesByName(processName)

            If (processes.Length > 1) Then

            End If

        Catch ex As Exception

            LogExceptionInfo(ex)

        End Try

        Return bRetVal

    End Function


    Private Sub FormMain_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd

        ' Repaints the center panel once, when the user finishes dragging or sizing, not on every
        ' size step.
        PanelCenter.Refresh()

    End Sub

    Private Sub AskForFirstTimeCheckUpdate()

        Dim k2 As RegistryKey = Nothing

        Try

            Dim key As RegistryKey
            Dim bChecked As Boolean

            ' Opens the key under HKLM for writing, which can throw without enough rights. The
            ' Catch below then closes the wait dialog and clears the status bar.
            key = Registry.LocalMachine
            k2 = key.OpenSubKey("SOFTWARE\PSI\TruWare", True)

            If k2 Is Nothing Then
                k2 = key.CreateSubKey("SOFTWARE\PSI\TruWare")
            End If

            bChecked = False
            ' A missing value gives the default False, so the prompt appears on the first run and
            ' whenever the value is absent.
            bChecked = k2.GetValue("UpdateChecked", False)

            If (bChecked = False) Then

                Dim dr As DialogResult

                dr = FormMessage.ShowMessageBox(LangDef.LoadString("CheckUpdateWantTxt"), LangDef.LoadString("CheckUpdateTxt"), LangDef.LoadString("YesTxt"), LangDef.LoadString("NoTxt"), True, "")

                If dr = Windows.Forms.DialogResult.OK Then

                    ' RunWorkerAsync throws if the worker is already running, so it is started
                    ' only when idle.
                    If BackgroundWorkerCheckUpdate.IsBusy <> True Then
                        BackgroundWorkerCheckUpdate.RunWorkerAsync()
                    End If

                End If

                ' Written whatever the user answered, so the question is asked once per machine.
                k2.SetValue("UpdateChecked", True)

                FormWait.ShowWaitDialog()

                ' The interval is kept as text in Common. This first-run path sets it to "900".
                Common.m_strDataAcqInterval = "900"

                ' Helps move the log file into group of date subfolders

                SetStatusBarText("Moving Legacy Histroy File....", StatusBarAlarmLevel.AlarmLevel_Information)

                m_objAutoLog.FindAndRemoveLegasy("Site")

                m_objAutoLog.FindAndRemoveLegasy("Live")

                ' Join on the current thread can never finish early, so this simply blocks the UI
                ' thread for 20 ms before the wait dialog closes.
                Thread.CurrentThread.Join(20)

                FormWait.CloseWaitDialog()

                SetStatusBarText("", StatusBarAlarmLevel.AlarmLevel_Information)

            End If

            ' Set after the first-run work, and also when the flag was already stored.
            m_bCheckedSWUpdateFirstTime = True

        Catch ex As Exception

            LogExceptionInfo(ex)

            '-- Possible that Registry key not set

            FormWait.CloseWaitDialog()

            SetStatusBarText("", StatusBarAlarmLevel.AlarmLevel_Information)

        Finally

            If k2 IsNot Nothing Then
                k2.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Matches against the localized text from LangDef, so strLevelUnit must be the unit's display
    ''' string in the current language, not an enum name.
    ''' </summary>
    Function IsTOCAllowed(ByVal strLevelUnit As String) As Boolean

        Dim bRetVal As Boolean = False

        Try

            ' Water-column units and the user unit return True. psi, kPa, unknown text and any
            ' exception return False.
            Select Case strLevelUnit

                Case LangDef.LoadString("ftH2OTxt")
                    bRetVal = True

                Case LangDef.LoadString("cmH2OTxt")
                    bRetVal = True

                Case LangDef.LoadString("mH2OTxt")
                    bRetVal = True

                Case LangDef.LoadString("mmH2OTxt")
                    bRetVal = True

                Case LangDef.LoadString("UserUnitTxt")
                    bRetVal = True

                Case Else
                    bRetVal = False

            End Select

        Catch ex As Exception

            LogExceptionInfo(ex)

        End Try

        Return bRetVal

    End Function

    ''' <summary>
    ''' Opens the time dialog only for a connected transducer. Clicks on a disconnected one do
    ''' nothing.
    ''' </summary>
    Private Sub Transducer_TimeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal TransducerID As Integer)

        Try


            If Not IsTransducerConnected(TransducerID) Then
                Return
            End If

            FormTransTime.Show_Dialog(TransducerID)


        Catch ex As Exception

            LogExceptionInfo(ex)

        End Try

    End Sub

    Private Sub Transducer_TimeLeftClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal TransducerID As Integer)

        Try

            ' While a forced stop is pending, clicks on the time control are ignored.
            If (m_bAcquisitionForceStop = True) Then

                Exit Sub

            End If

            If Not IsTransducerConnected(TransducerID) Then
                Exit Sub
            End If

            If e.Button = System.Windows.Forms.MouseButtons.Left Then

                If Not IsTransducerConnected(TransducerID) Then
                    Exit Sub
                End If

                ' Device time is written only when acquisition is idle. If it is running,
                ' acquisition is stopped first so time commands do not mix with data polling.
                If (IsAcquisitionRunning = False) Then


                    SetDeviceTime(TransducerID)

                Else

                    ' The flag is set before stopping, so the guard at the top of this handler
                    ' rejects further clicks while it stays set.
                    m_bAcquisitionForceStop = True

                    RunOrStopAcquisition(False)

                    SetDeviceTime(TransducerID)

                End If

            End If


        Catch ex As Exception

            LogExceptionInfo(ex)

        End Try

    End Sub

    Sub LogExceptionInfo(ByVal ex As Exception)
        Try

            ' The raw trace goes to Trace before any parsing, so it is recorded even if building
            ' the StackTrace below fails.
            Trace.WriteLine(ex.StackTrace)
            Dim stackTrace As StackTrace = New StackTrace(ex, True)

            ' The last frame of an exception's trace is the outermost method it unwound to. File
            ' and line come back only when debug symbols are present; otherwise the name is
            ' Nothing and the line is 0. An exception with no frames makes GetFrame return
            ' Nothing, and the error lands in the Catch below.
            Dim strLastCalledFile As String = stackTrace.GetFrame(stackTrace.FrameCount - 1).GetFileName()

            Dim LineNumber As Integer = stackTrace.GetFrame(stackTrace.FrameCount - 1).GetFileLineNumber()

            AddToLog("Error In : " & strLastCalledFile & " Line Number " & LineNumber.ToString() & Environment.NewLine & " Error Message : " & ex.Message & Environment.NewLine & " Trace-> " & ex.StackTrace)

        Catch ex1 As Exception

            AddToLog("LogExceptionInfo->" & ex1.Message()) ' No return for this function is possible , else endless loop

        End Try

    End Sub

    ''' <summary>
    ''' Returns the factor for a level unit relative to psi, which maps to 1. For example, 10 psi
    ''' times the kPa factor 6.8947574 gives 68.947574 kPa. UserUnit also returns 1, and an enum
    ''' value outside these cases returns 0.
    ''' </summary>
    Function GetConversionCoeffs(ByVal Unit As LevelUnit) As Double

        Dim dRetVal As Double

        Try

            Dim dCoeff As Double

            Select Case (Unit)

                Case LevelUnit.FeetOfH2O
                    ' The centimetre, metre and millimetre water factors differ only by powers of
                    ' ten: 70.3265, 0.703265 and 703.265.
                    dCoeff = 2.3073

                Case LevelUnit.psi
                    'No Conversion Required
                    dCoeff = 1

                Case LevelUnit.kPa
                    dCoeff = 6.8947574

                Case LevelUnit.cmH2O
                    dCoeff = 70.3265

                Case LevelUnit.mH2O
                    dCoeff = 0.703265

                Case LevelUnit.mmH2O
                    dCoeff = 703.265

                Case LevelUnit.UserUnit
                    dCoeff = 1

            End Select

            dRetVal = dCoeff

        Catch ex As Exception

            LogExceptionInfo(ex)

        End Try

        Return dRetVal

    End Function

    ''' <summary>
    ''' Handles both X-axis menu items. sender tells zoom in from zoom out. ZoomPlotIndex must
    ''' already have been set by the right-click handler.
    ''' </summary>
    Private Sub XAxisZoomOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XAxisZoomOutToolStripMenuItem.Click, ZoomInToolStripMenuItem.Click
        Try
            AxiPlotPressure.XAxis(0).UserSelected = False
            AxiPlotTemperature.XAxis(0).UserSelected = False
            AxiPlotConductivity.XAxis(0).UserSelected = False

            AxiPlotPressure.YAxis(0).UserSelected = False
            AxiPlotTemperature.YAxis(0).UserSelected = False
            AxiPlotConductivity.YAxis(0).UserSelected = False

            ' All axes are deselected first so that only the plot chosen from the context menu is
            ' zoomed. Zoom(-2) zooms out, Zoom(2) in ("X-Axis Zoom In").
            Graph.SetGraphInCenter(Graph.GraphControlList(ZoomPlotIndex))

            Graph.GraphControlList(ZoomPlotIndex).XAxis(0).Zoom(If(sender Is ZoomInToolStripMenuItem, 2, -2))

            If eScreenType = ScreenType.Graph_Screen Then
                ' Only the graph screen keeps its own scroll model in step. X values are OLE
                ' Automation dates in days, so the span is turned into a TimeSpan and divided by
                ' the interval. A span of 0.01 day is 864,000 ms; with DataAcquisitionInterval
                ' 1000 that gives 864.
                Graph.Xaxis.MinScale = AxiPlotPressure.XAxis(0).Min
                Dim timediff As TimeSpan = DateTime.FromOADate(AxiPlotPressure.XAxis(0).Span) - DateTime.FromOADate(0)
                Graph.Xaxis.Span = timediff.TotalMilliseconds / DataAcquisitionInterval
            End If


        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try


    End Sub

    ''' <summary>
    ''' Handles both Y-axis menu items. The X-axis selection flags are cleared too, so only the Y
    ''' zoom below acts.
    ''' </summary>
    Private Sub YAxisZoomOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YAxisZoomOutToolStripMenuItem.Click, ZoomOutToolStripMenuItem.Click
        Try
            AxiPlotPressure.XAxis(0).UserSelected = False
            AxiPlotTemperature.XAxis(0).UserSelected = False
            AxiPlotConductivity.XAxis(0).UserSelected = False

            AxiPlotPressure.YAxis(0).UserSelected = False
            AxiPlotTemperature.YAxis(0).UserSelected = False
            AxiPlotConductivity.YAxis(0).UserSelected = False

            Graph.SetGraphInCenter(Graph.GraphControlList(ZoomPlotIndex))

            ' ZoomOutToolStripMenuItem is the "Y-Axis Zoom In" item.
            Graph.GraphControlList(ZoomPlotIndex).YAxis(0).Zoom(If(sender Is ZoomOutToolStripMenuItem, 2, -2))

            ' After centering, the zoomed plot's X minimum and span are copied to all three plots
            ' so their time axes stay aligned.
            AxiPlotPressure.XAxis(0).Min = Graph.GraphControlList(ZoomPlotIndex).XAxis(0).Min
            AxiPlotTemperature.XAxis(0).Min = Graph.GraphControlList(ZoomPlotIndex).XAxis(0).Min
            AxiPlotConductivity.XAxis(0).Min = Graph.GraphControlList(ZoomPlotIndex).XAxis(0).Min

            AxiPlotPressure.XAxis(0).Span = Graph.GraphControlList(ZoomPlotIndex).XAxis(0).Span
            AxiPlotTemperature.XAxis(0).Span = Graph.GraphControlList(ZoomPlotIndex).XAxis(0).Span
            AxiPlotConductivity.XAxis(0).Span = Graph.GraphControlList(ZoomPlotIndex).XAxis(0).Span

            If eScreenType = ScreenType.Graph_Screen Then
                ' Same conversion as in the X-axis handler: the span in days becomes milliseconds,
                ' then a count of acquisition intervals.
                Graph.Xaxis.MinScale = AxiPlotPressure.XAxis(0).Min
                Dim timediff As TimeSpan = DateTime.FromOADate(AxiPlotPressure.XAxis(0).Span) - DateTime.FromOADate(0)
                Graph.Xaxis.Span = timediff.TotalMilliseconds / DataAcquisitionInterval
            End If

        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try

    End Sub

    Private Function SendCommandToUpdateTemperatureUnit(ByVal nTransducerId As Int32) As Boolean

        Dim bRetVal As Boolean
        Dim bReturn As Boolean
        Dim iTempUnit As Integer

        Dim tempValue As String

        Try

            ' Refreshes the device configuration once, then copies the live list so later edits to
            ' m_ConfigTransducerList can be compared against what is shown.
            If (m_bConfigParamRead = False) Then
                SendCommandToReadConfigParams()

                m_ConfigTransducerList = New List(Of Transducer)(Common.TransducerList.ToArray())

            End If

            bReturn = False

            ' ConfigPar holds the wanted unit. DisplayPar gives the unit currently shown, captured
            ' in iTempUnit before any command is sent.
            Dim ConfigPar As Transducer = m_ConfigTransducerList(nTransducerId)
            Dim DisplayPar As Transducer = Common.TransducerList(nTransducerId)

            Dim TempStruct As Temperature = DisplayPar.Temperature

            iTempUnit = TempStruct.Unit

            'Prepare data according to the command to send

            Dim strSendData As String = Nothing

            Dim strExpectedPacket As String = Nothing

            FormWait.ShowWaitDialog()

            ' The device argument is a plus sign and the unit number, e.g. unit 1 is sent as "+1".
            tempValue = "+"
            tempValue &= ConfigPar.Temperature.Unit.ToString()

            bReturn = SendNormalCommandToSetData(ConfigPar.TransducerAddress, CommandSet.TempUnit, "", tempValue)
            bRetVal = bReturn

            ' The live entry is read again after the send, so the comparison below sees any change
            ' made while the command ran.
            Dim ResParam As Transducer = Common.TransducerList(nTransducerId)
            Dim ResTempStruct As Temperature = ResParam.Temperature

            If (bReturn = True) Then

                If (ResTempStruct.Unit <> iTempUnit) Then

                    ' A target unit of 0 gets the Fahrenheit-to-Celsius formula, so 212 becomes
                    ' 100. Any other target gets the reverse, so 100 becomes 212.
                    If (ConfigPar.Temperature.Unit = 0) Then
                        '-- Convert all data to Celsius
                        ResTempStruct.Value = (ResTempStruct.Value - 32) * 5 / 9
                    Else
                        ResTempStruct.Value = (ResTempStruct.Value * 9 / 5) + 32
                    End If

                    ResTempStruct.Unit = ConfigPar.Temperature.Unit

                    '-- Set the Param for Start Of Operation
                    ResParam.Temperature = ResTempStruct
                    ' The entry is copied back into the list with IsDataUpdated set, so the GUI
                    ' refresh picks up the converted value.
                    ResParam.IsDataUpdated = True
                    Common.TransducerList(nTransducerId) = ResParam

                    '-- Update
                    m_bGuiUpdate = True

                    '-- according to commands to be sent to the transducer
                    m_GUIUpdateParamList(Common.CurrentTransID)(1) = GUIUpdateParam.Level_Temp

                End If

                ' Graph scales are rebuilt on every successful send, even when no value needed
                ' converting. The pending flag is then cleared.
                Graph.ChangeTemperatureGraphAccordigtoUnit()

                Graph.m_bTemperatureUnitChanged = False

                SetStatusBarText(LangDef.LoadString("TempUnitChangedTxt"), StatusBarAlarmLevel.AlarmLevel_Information)

            Else

                SetStatusBarText(LangDef.LoadString("TempUnitChangedNotTxt"), StatusBarAlarmLevel.AlarmLevel_Fatal)

            End If

            ' Closed on both the success and the failure branch. The Catch also closes it if
            ' anything throws.
            FormWait.CloseWaitDialog()

        Catch ex As Exception

            LogExceptionInfo(ex)

            FormWait.CloseWaitDialog()

        End Try

        Return bRetVal

    End Function

    Private Function SendCommandToUpdateConductivityUnit(ByVal nTransducerId As Integer) As Boolean

        Dim bRetVal As Boolean = False
        Dim bReturn As Boolean

        Try

            ' Same one-time snapshot of the configuration as in the temperature unit update.
            If (m_bConfigParamRead = False) Then

                SendCommandToReadConfigParams()

                m_ConfigTransducerList = New List(Of Transducer)(Common.TransducerList.ToArray())

            End If

            Dim ConfigParam As Transducer = m_ConfigTransducerList(nTransducerId)
            Dim DisplayParam As Transducer = Common.TransducerList(nTransducerId)

            '-- New Unint
            Dim tempUnitCommand As String = Nothing

            FormWait.ShowWaitDialog()

            '-- Get the current unit
            Select Case True

                ' Select Case True runs the first branch whose condition holds. Matching units
                ' send no command and return False, so False here does not always mean a failure.
                Case ConfigParam.Conductivity.Unit = DisplayParam.Conductivity.Unit
                    'Don't Update
                    bRetVal = False
                Case Else
                    'Update the Settings Command
                    tempUnitCommand = "+"
                    tempUnitCommand &= ConfigParam.Conductivity.Unit.ToString()

                    bRetVal = SetConductivityUnit(nTransducerId, tempUnitCommand)
            End Select

            ' Conductivity is requested again whether or not the unit changed, so the displayed
            ' values reflect the device.
            SendConductivityCommand(nTransducerId, True)

            '-- Update graphs

            If (Graph.m_bCondUnitChanged = True) Then
                ' Graphs are rebuilt only when the unit-change flag is set, and the flag is then
                ' cleared so this happens once.
                Graph.ChangeConductivityGraphAccordigtoUnit()
                Graph.m_bCondUnitChanged = False
            End If

            FormWait.CloseWaitDialog()

        Catch ex As Exception

            LogExceptionInfo(ex)

            FormWait.CloseWaitDialog()

        End Try

        bReturn = bRetVal

        Return bRetVal

    End Function

    ''' <summary>
    ''' Runs the temperature unit update at once when no command is in progress. Otherwise it queues
    ''' it as text, e.g. "UpdateTemperatureUnit:Write:2", and sets m_bSendOtherCommand so the queue
    ''' is serviced.
    ''' </summary>
    Sub UpdateTemperatureUnit(ByVal nTransducerId As Int32)

        Try


            If (m_bCommandInProgress = False) Then

                m_bCommandInProgress = True

                SendCommandToUpdateTemperatureUnit(nTransducerId)

                m_bCommandInProgress = False

            Else

                m_astrCmdStringList.Add("UpdateTemperatureUnit:Write:" & nTransducerId.ToString())
                m_bSendOtherCommand = True
            End If
        Catch ex As Exception

            LogExceptionInfo(ex)

            FormWait.CloseWaitDialog()

        End Try

    End Sub

    Sub ChangeScreenbutton()
        ' With no transducers, the view buttons are left as they are. Otherwise all three are
        ' reset to plain images, then the active view gets its bordered image.
        If Common.TransducerList.Count() <> 0 Then
            HomeScreen.SetBackgroundImage(ButtonGraph, My.Resources.graph, False)
            HomeScreen.SetBackgroundImage(ButtonMeterView, My.Resources.MeterView, True)
            HomeScreen.SetBackgroundImage(ButtonListView, My.Resources.ListView, True)

            ' The highlight is drawn only on the home and graph screens. Other screens show all
            ' three buttons unmarked.
            If (eScreenType = ScreenType.Home_Screen) Or (eScreenType = ScreenType.Graph_Screen) Then
                If eViewType = ViewType.Graph_View Then
                    HomeScreen.SetBackgroundImage(ButtonGraph, My.Resources.graph_border, False)
                ElseIf eViewType = ViewType.Meter_View Then
                    HomeScreen.SetBackgroundImage(ButtonMeterView, My.Resources.MeterView_border, True)
                ElseIf eViewType = ViewType.List_View Then
                    HomeScreen.SetBackgroundImage(ButtonListView, My.Resources.ListView_border, True)
                End If
            End If
        End If
    End Sub

    Private Sub AxiPlotConductivity_OnMouseUpDataView(ByVal sender As Object, ByVal e As AxiPlotLibrary.IiPlotXEvents_OnMouseUpDataViewEvent) Handles AxiPlotConductivity.OnMouseUpDataView, AxiPlotPressure.OnMouseUpDataView, AxiPlotTemperature.OnMouseUpDataView
        Try
            ' Button 2 is the right mouse button. The plot's index in GraphControlList (0 level,
            ' 1 temperature, 2 conductivity) marks it as the one the zoom menu items act on.
            If (e.button = 2) Then
                Dim Pt As New Point(e.x, e.y)
                ContextMenuStripGraphZoom.Show(CType(sender, Control), Pt)
                ' ContextMenuStrip.Show returns without waiting for a choice, so setting the index
                ' right after still happens before any menu item can be clicked.
                ZoomPlotIndex = Graph.GraphControlList.IndexOf(sender)
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Call before conductivity calibration. RevartBackSettingsAfterCondCalibration relies on the
    ''' units this saves.
    ''' </summary>
    Public Sub ChangeSettingsBeforeCondCalibration(ByVal TransID As Integer)

        Dim tempCalTransducerList As Transducer
        'Store the config parameters

        Try


            If (m_bConfigParamRead = False) Then

                SendCommandToReadConfigParams()

                '-- Save the variables
                m_ConfigTransducerList = New List(Of Transducer)(Common.TransducerList.ToArray())

            End If

            ' The entry is copied out, updated with the live conductivity and temperature
            ' settings, and written back, so the saved entry holds what was in use before
            ' calibration.
            tempCalTransducerList = m_ConfigTransducerList(TransID)

            tempCalTransducerList.Conductivity = Common.TransducerList(TransID).Conductivity
            tempCalTransducerList.Temperature = Common.TransducerList(TransID).Temperature

            m_ConfigTransducerList(TransID) = tempCalTransducerList

            ' Conductivity unit, temperature unit and conductivity range are each sent as "+0"
            ' before calibration readings are taken.
            SetConductivityUnit(TransID, "+0")

            SendNormalCommandToSetData(tempCalTransducerList.TransducerAddress, CommandSet.TempUnit, "", "+0")

            SetConductivityRange(TransID, "+0")

        Catch ex As Exception

            LogExceptionInfo(ex)

        End Try

    End Sub

    Public Sub ReadConductanceData(ByVal TransID As Integer)

        Try


            ' The wait dialog is closed here only on failure. Otherwise it stays open after the
            ' requests are sent.
            FormWait.ShowWaitDialog()

            ' Requests the measured conductance and temperature, then sends a conductivity request
            ' for the same transducer.
            SendNormalCommandToGetData(Common.TransducerList(TransID).TransducerAddress, CommandSet.MCondTemp, "", "", 0, True)

            SendConductivityCommand(TransID, True)

        Catch ex As Exception
            FormWait.CloseWaitDialog()

            LogExceptionInfo(ex)
        End Try

    End Sub

    Public Sub ReadConductivityCalLogNumber(ByVal TransID As Integer)

        Try


            FormWait.ShowWaitDialog()

            ' Requests the calibration log number, with the same wait-dialog handling as
            ' ReadConductanceData.
            SendNormalCommandToGetData(Common.TransducerList(TransID).TransducerAddress, CommandSet.GetCalLogNo, "", "", 0, True)

        Catch ex As Exception
            FormWait.CloseWaitDialog()

            LogExceptionInfo(ex)
        End Try

    End Sub

    Public Sub ReadCondCalLogDateTime(ByVal TransID As Integer, ByVal LogNo As Integer)

        Try


            FormWait.ShowWaitDialog()

            ' The log number is sent as plain decimal text, e.g. 3 becomes "3".
            Dim strData1 As String = LogNo.ToString()

            SendNormalCommandToGetData(Common.TransducerList(TransID).TransducerAddress, CommandSet.GetCalLogDateTime, strData1, "", 0, True)

        Catch ex As Exception
            FormWait.CloseWaitDialog()

            LogExceptionInfo(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Sends the log number and calibration point as two decimal strings. No wait dialog is opened
    ''' here, though one is closed on failure.
    ''' </summary>
    Public Sub ReadCondCalPointLog(ByVal TransID As Integer, ByVal LogNo As Integer, ByVal CalPoint As Integer)

        Dim strData1 As String
        Dim strData2 As String

        Try


            strData1 = LogNo.ToString()
            strData2 = CalPoint.ToString()

            SendNormalCommandToGetData(Common.TransducerList(TransID).TransducerAddress, CommandSet.GetCalPointValue, strData1, strData2, 0, True)

        Catch ex As Exception
            FormWait.CloseWaitDialog()

            LogExceptionInfo(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Resends the conductivity and temperature units saved by ChangeSettingsBeforeCondCalibration.
    ''' That method must have run for this transducer first.
    ''' </summary>
    Public Sub RevartBackSettingsAfterCondCalibration(ByVal TransID As Integer)

        'Store the config parameters
        Dim tempUnitCommand As String
        Try

            tempUnitCommand = "+"
            tempUnitCommand &= m_ConfigTransducerList(TransID).Conductivity.Unit.ToString()
            SetConductivityUnit(TransID, tempUnitCommand)

            tempUnitCommand = "+"
            tempUnitCommand &= m_ConfigTransducerList(TransID).Temperature.Unit.ToString()
            SendNormalCommandToSetData(m_ConfigTransducerList(TransID).TransducerAddress, CommandSet.TempUnit, "", tempUnitCommand)


        Catch ex As Exception

            LogExceptionInfo(ex)

        End Try

    End Sub


    ''' <summary>
    ''' May be called from a worker thread. It re-posts itself to the UI thread without waiting,
    ''' then enables value entry on the calibration form there.
    ''' </summary>
    Private Sub TakeUserInputforConductivitycalib(ByVal bUpdate As Boolean, ByVal bCalculate As Boolean)

        If Me.InvokeRequired = True Then

            Dim MyInvoke As New ConductivityUpdateDelegate(AddressOf TakeUserInputforConductivitycalib)

            Me.BeginInvoke(MyInvoke, New Object() {bUpdate, bCalculate})

        Else
            Try


                FormCondCalibration.PermituserToInputValues(bUpdate, bCalculate)
            Catch ex As Exception
                LogExceptionInfo(ex)
            End Try
        End If

    End Sub

#End Region

End Class
