Imports System.Globalization
Imports System.Threading
Imports Ixrinia.Common

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "Log and Status Bar"

    ''' <summary>
    ''' Appends one time-stamped line to the log file that CreateFile opened. Called from the UI
    ''' thread and from DormeRex's worker thread, so the writer is locked while a line goes out,
    ''' and flushed so the file is complete if the program stops. It never throws: before the log
    ''' is opened or after it is closed the line goes to the trace output only.
    ''' </summary>
    Public Sub AddToLog(ByVal strMsg As String)
        Dim swLog As IO.StreamWriter = m_swLogStreamWriter
        Try
            If swLog Is Nothing Then
                Trace.WriteLine(strMsg)
                Exit Sub
            End If
            SyncLock swLog
                swLog.WriteLine(Now.ToString("dd MMM yyy HH:mm:ss.fff") & " : " & strMsg)
                swLog.Flush()
            End SyncLock
        Catch ex As Exception
            Trace.WriteLine(strMsg & " (" & ex.Message & ")")
        End Try
    End Sub

    ''' <summary>
    ''' Shows a message in the status bar. Warnings and fatal messages get the orange alarm
    ''' background of the designer; information and no-error messages a transparent one. Calls
    ''' from other threads are posted to the UI thread with SetTextDelegate and return at once, so
    ''' the reply handler never waits for the UI thread.
    ''' </summary>
    Public Sub SetStatusBarText(ByVal strMsg As String, ByVal eStatusBarAlarmLevel As StatusBarAlarmLevel)
        Try
            If Me.InvokeRequired Then
                If IsFormClosing = False Then
                    Me.BeginInvoke(New SetTextDelegate(AddressOf SetStatusBarText), New Object() {strMsg, eStatusBarAlarmLevel})
                End If
                Exit Sub
            End If

            Select Case eStatusBarAlarmLevel
                Case StatusBarAlarmLevel.AlarmLevel_Fatal, StatusBarAlarmLevel.AlarmLevel_Warning
                    LabelStatusBar.BackColor = Color.FromArgb(217, 79, 0)
                Case Else
                    LabelStatusBar.BackColor = Color.Transparent
            End Select
            LabelStatusBar.ForeColor = Color.White
            LabelStatusBar.Text = strMsg
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

#End Region

#Region "Command Send and Wait"

    ''' <summary>
    ''' Sends a read command to the transducer at strAddress through DormeRex1 (the two CommandSet
    ''' enums have the same values). strData1 is the test number and strData2 the text added after
    ''' it. With bWait the call returns only when the reply handler has taken the reply.
    ''' </summary>
    Public Sub SendNormalCommandToGetData(ByVal strAddress As String, ByVal eCommand As CommandSet, ByVal strData1 As String, ByVal strData2 As String, ByVal nNextState As Integer, ByVal bWait As Boolean)
        SendNormalCommand(False, strAddress, eCommand, strData1, strData2, nNextState, bWait)
    End Sub

    ''' <summary>
    ''' Sends a write command and waits for its reply. Returns True when the transducer answered
    ''' and the reply handler accepted the answer.
    ''' </summary>
    Public Function SendNormalCommandToSetData(ByVal strAddress As String, ByVal eCommand As CommandSet, ByVal strTestNo As String, ByVal strData As String) As Boolean
        Return SendNormalCommand(True, strAddress, eCommand, strTestNo, strData, 0, True)
    End Function

    ''' <summary>
    ''' One command, run through the CommandProcess states: SendState raises m_bCmdIssued and
    ''' hands the command to DormeRex1; WaitState waits until DormeRex1_ReceivedDataFromDevice
    ''' clears m_bCmdIssued or sets m_bInstResponseFailed; RetryState sends again while m_RetryCount
    ''' allows. A write DormeRex could not make, a failed reply, or no reply within the time
    ''' DormeRex itself allows (command time-out, the wait time the transducer asked for and the
    ''' read time-out) counts as a failure. On the UI thread the wait keeps the window responsive,
    ''' so a second AutoDiscover click can still abort.
    ''' </summary>
    Private Function SendNormalCommand(ByVal bSetCommand As Boolean, ByVal strAddress As String, ByVal eCommand As CommandSet, ByVal strTestNo As String, ByVal strData As String, ByVal nNextState As Integer, ByVal bWait As Boolean) As Boolean
        Const MAXRETRY As Integer = 2
        Const REPLYTIMEOUT As Integer = 12000
        Dim bResult As Boolean = False
        Dim bSent As Boolean
        Dim dtSendTime As DateTime
        Try
            m_RetryCount = 0
            eCommandProcess = CommandProcess.SendState
            Do While eCommandProcess <> CommandProcess.ExitState
                Select Case eCommandProcess
                    Case CommandProcess.SendState
                        m_bInstResponseFailed = False
                        m_bCmdIssued = True
                        If bSetCommand Then
                            bSent = DormeRex1.SetDataToXducer(strAddress, CType(eCommand, DormeRex.DormeRex.CommandSet), strTestNo, strData)
                        Else
                            bSent = DormeRex1.GetDataFromXducer(strAddress, CType(eCommand, DormeRex.DormeRex.CommandSet), strTestNo, strData, nNextState)
                        End If
                        dtSendTime = Now
                        If bSent = False Then
                            AddToLog("SendNormalCommand-> " & eCommand.ToString() & " not sent to " & strAddress)
                            eCommandProcess = CommandProcess.RetryState
                        ElseIf bWait Then
                            eCommandProcess = CommandProcess.WaitState
                        Else
                            bResult = True
                            eCommandProcess = CommandProcess.ExitState
                        End If

                    Case CommandProcess.WaitState
                        If m_bInstResponseFailed Then
                            eCommandProcess = CommandProcess.RetryState
                        ElseIf m_bCmdIssued = False Then
                            bResult = True
                            eCommandProcess = CommandProcess.ExitState
                        ElseIf IsFormClosing Then
                            eCommandProcess = CommandProcess.ExitState
                        ElseIf (Now - dtSendTime).TotalMilliseconds > REPLYTIMEOUT + m_nReceiveTimeOut * 1000 Then
                            AddToLog("SendNormalCommand-> no reply to " & eCommand.ToString() & " from " & strAddress)
                            eCommandProcess = CommandProcess.RetryState
                        Else
                            If Me.IsHandleCreated AndAlso Not Me.InvokeRequired Then
                                Application.DoEvents()
                            End If
                            Thread.Sleep(10)
                        End If

                    Case CommandProcess.RetryState
                        m_RetryCount += 1
                        If m_RetryCount > MAXRETRY Then
                            AddToLog("SendNormalCommand-> " & eCommand.ToString() & " failed for " & strAddress)
                            eCommandProcess = CommandProcess.ExitState
                        Else
                            AddToLog("SendNormalCommand-> retry " & m_RetryCount.ToString() & " of " & eCommand.ToString())
                            eCommandProcess = CommandProcess.SendState
                        End If

                    Case Else
                        eCommandProcess = CommandProcess.SendState
                End Select
            Loop
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
        m_bCmdIssued = False
        eCommandProcess = CommandProcess.DefaultState
        Return bResult
    End Function

#End Region

#Region "Transducer Commands"

    ''' <summary>
    ''' Reads the part number (XRPN). The reply handler takes from it the model, whether the
    ''' transducer measures conductivity, and the pressure range.
    ''' </summary>
    Public Sub GetPressureRange(ByVal nTransducerIndex As Integer)
        SendNormalCommandToGetData(Common.TransducerList(nTransducerIndex).TransducerAddress, CommandSet.ReadPartNo, "", "", 0, True)
    End Sub

    ''' <summary>
    ''' Reads level and temperature (M7) and, where the transducer measures and shows
    ''' conductivity, conductivity (M8) from every connected transducer. bReadScaleFactor also
    ''' reads the scale factors (M3) first, needed after the configuration changed. Readings taken
    ''' during acquisition (bNoLiveLog False) are also written to the log as live data.
    ''' </summary>
    Public Sub SendMCommandsForLTCData(ByVal bNoLiveLog As Boolean, ByVal bReadScaleFactor As Boolean)
        Try
            For nIndex As Integer = 0 To Common.TransducerList.Count - 1
                If m_AbortAutoDiscovery Or IsFormClosing Then
                    Exit For
                End If
                If Common.TransducerList(nIndex).Connected = False Then
                    Continue For
                End If
                Dim strAddress As String = Common.TransducerList(nIndex).TransducerAddress
                If bReadScaleFactor Then
                    SendNormalCommandToGetData(strAddress, CommandSet.ScaleFactor, "", "", 0, True)
                End If
                SendNormalCommandToGetData(strAddress, CommandSet.MLevelTemp, "", "", 0, True)
                If Common.TransducerList(nIndex).SupportConductivity AndAlso Common.TransducerList(nIndex).Conductivity.DisplayConductivity Then
                    SendConductivityCommand(nIndex, True)
                End If
                If bNoLiveLog = False Then
                    Dim objTrans As Transducer = Common.TransducerList(nIndex)
                    AddToLog("Live data-> " & objTrans.TransducerName & " : " & objTrans.Pressure.Value.ToString() & " " & GetPressureUnit(objTrans.Pressure.Unit) & " , " & objTrans.Temperature.Value.ToString() & " " & GetTemperatureUnit(objTrans.Temperature.Unit) & If(objTrans.SupportConductivity, " , " & objTrans.Conductivity.Value.ToString() & " " & GetConductivityUnit(objTrans.Conductivity.Unit), ""))
                End If
            Next
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the other values shown with the live readings from every connected transducer: its
    ''' clock (bReadDateTime), and its battery and memory status (bReadBatteryAndMemory).
    ''' </summary>
    Public Sub SendOtherCommandsForLiveData(ByVal bReadDateTime As Boolean, ByVal bReadBatteryAndMemory As Boolean)
        Try
            For nIndex As Integer = 0 To Common.TransducerList.Count - 1
                If m_AbortAutoDiscovery Or IsFormClosing Then
                    Exit For
                End If
                If Common.TransducerList(nIndex).Connected = False Then
                    Continue For
                End If
                If bReadDateTime Then
                    SendDateTimeCommand(nIndex, True)
                End If
                If bReadBatteryAndMemory Then
                    SendBatteryCommand(nIndex, True)
                    SendNormalCommandToGetData(Common.TransducerList(nIndex).TransducerAddress, CommandSet.Memory, "", "", 0, True)
                End If
            Next
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the status (XRTS+n+ST=) of test nTestNo, or of all 16 tests when nTestNo is 0. The
    ''' reply handler stores each status in the test slot.
    ''' </summary>
    Public Sub SendLogTestStatusCommand(ByVal nTransducerIndex As Integer, ByVal nTestNo As Integer, ByVal bWait As Boolean)
        Try
            Dim strAddress As String = Common.TransducerList(nTransducerIndex).TransducerAddress
            If nTestNo > 0 Then
                SendNormalCommandToGetData(strAddress, CommandSet.Status, nTestNo.ToString(), "", 0, bWait)
            Else
                For nTest As Integer = 1 To IFC_MEM_TESTS
                    If m_AbortAutoDiscovery Or IsFormClosing Then
                        Exit Sub
                    End If
                    SendNormalCommandToGetData(strAddress, CommandSet.Status, nTest.ToString(), "", 0, bWait)
                Next
                Dim objTrans As Transducer = Common.TransducerList(nTransducerIndex)
                objTrans.IsTestStatusRead = True
                Common.TransducerList(nTransducerIndex) = objTrans
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads name, begin time and end time of every test slot in use (status read before by
    ''' SendLogTestStatusCommand) into the slots. The replies also pass through AutoLogParam, the
    ''' test being set up, which is kept as it was.
    ''' </summary>
    Public Sub GetTestParameters(ByVal nTransducerIndex As Integer)
        Dim stcTestParam As AutoLogTestParam = Common.AutoLogParam
        Dim nCurrTestNumber As Integer = m_nCurrTestNumber
        Try
            Dim strAddress As String = Common.TransducerList(nTransducerIndex).TransducerAddress
            For nTest As Integer = 1 To IFC_MEM_TESTS
                If m_AbortAutoDiscovery Or IsFormClosing Then
                    Exit Sub
                End If
                Select Case Common.TransducerList(nTransducerIndex)(nTest - 1).TestStatus
                    Case LogStatus.Idle, LogStatus.Pending, LogStatus.Active, LogStatus.Done
                        ' The handlers file the replies under test m_nCurrTestNumber.
                        m_nCurrTestNumber = nTest
                        SendNormalCommandToGetData(strAddress, CommandSet.TestName, nTest.ToString(), "", 0, True)
                        SendNormalCommandToGetData(strAddress, CommandSet.BeginTime, nTest.ToString(), "", 0, True)
                        SendNormalCommandToGetData(strAddress, CommandSet.EndTime, nTest.ToString(), "", 0, True)
                End Select
            Next
            Dim objTrans As Transducer = Common.TransducerList(nTransducerIndex)
            objTrans.IsTestPeriodRead = True
            Common.TransducerList(nTransducerIndex) = objTrans
        Catch ex As Exception
            LogExceptionInfo(ex)
        Finally
            Common.AutoLogParam = stcTestParam
            m_nCurrTestNumber = nCurrTestNumber
        End Try
    End Sub

    ''' <summary>
    ''' Reads the status, name and period of all tests of one transducer, for the test screens.
    ''' </summary>
    Public Sub ReadAllTestStatusFromTransducer(ByVal nTransducerIndex As Integer)
        Try
            If nTransducerIndex < 0 OrElse nTransducerIndex >= Common.TransducerList.Count Then
                Exit Sub
            End If
            SendLogTestStatusCommand(nTransducerIndex, 0, True)
            GetTestParameters(nTransducerIndex)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the battery status (XRBA): level, type, capacity and date installed.
    ''' </summary>
    Public Sub SendBatteryCommand(ByVal nTransducerIndex As Integer, ByVal bWait As Boolean)
        SendNormalCommandToGetData(Common.TransducerList(nTransducerIndex).TransducerAddress, CommandSet.Battery, "", "", 0, bWait)
    End Sub

    ''' <summary>
    ''' Reads the conductivity (M8) in the transducer's conductivity unit.
    ''' </summary>
    Public Sub SendConductivityCommand(ByVal nTransducerIndex As Integer, ByVal bWait As Boolean)
        SendNormalCommandToGetData(Common.TransducerList(nTransducerIndex).TransducerAddress, CommandSet.MConductivity, "", "", 0, bWait)
    End Sub

    ''' <summary>
    ''' Reads the transducer clock (XRDT); the reply handler compares it with the PC clock.
    ''' </summary>
    Public Sub SendDateTimeCommand(ByVal nTransducerIndex As Integer, ByVal bWait As Boolean)
        SendNormalCommandToGetData(Common.TransducerList(nTransducerIndex).TransducerAddress, CommandSet.DateTime, "", "", 0, bWait)
    End Sub

    ''' <summary>
    ''' Reads the configuration of every connected transducer (level unit and precision,
    ''' temperature unit, conductivity unit, scale factors with the field offset, TOC and sleep
    ''' mode) into Common.TransducerList, from which the callers take their configuration copy.
    ''' </summary>
    Public Sub SendCommandToReadConfigParams()
        Try
            For nIndex As Integer = 0 To Common.TransducerList.Count - 1
                If Common.TransducerList(nIndex).Connected = False Then
                    Continue For
                End If
                Dim strAddress As String = Common.TransducerList(nIndex).TransducerAddress
                SendNormalCommandToGetData(strAddress, CommandSet.LevelUnit, "", "", 0, True)
                SendNormalCommandToGetData(strAddress, CommandSet.TempUnit, "", "", 0, True)
                If Common.TransducerList(nIndex).SupportConductivity Then
                    SendNormalCommandToGetData(strAddress, CommandSet.CondUnit, "", "", 0, True)
                End If
                SendNormalCommandToGetData(strAddress, CommandSet.ScaleFactor, "", "", 0, True)
                SendNormalCommandToGetData(strAddress, CommandSet.MLevelTOC, "", "", 0, True)
                SendNormalCommandToGetData(strAddress, CommandSet.ReadSleepMode, "", "", 0, True)
            Next
            m_bConfigParamRead = True
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the conductivity unit (XUC, strUnit like "+3") and reads it back, so the transducer
    ''' list holds the unit the transducer now uses. Returns True when the transducer took it.
    ''' </summary>
    Public Function SetConductivityUnit(ByVal nTransducerIndex As Integer, ByVal strUnit As String) As Boolean
        Dim bRetVal As Boolean = False
        Try
            Dim strAddress As String = Common.TransducerList(nTransducerIndex).TransducerAddress
            bRetVal = SendNormalCommandToSetData(strAddress, CommandSet.CondUnit, "", strUnit)
            SendNormalCommandToGetData(strAddress, CommandSet.CondUnit, "", "", 0, True)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
        Return bRetVal
    End Function

    ''' <summary>
    ''' Sets the conductivity range (XCR, strRange like "+0") and reads it back (XRCR).
    ''' </summary>
    Public Sub SetConductivityRange(ByVal nTransducerIndex As Integer, ByVal strRange As String)
        Try
            Dim strAddress As String = Common.TransducerList(nTransducerIndex).TransducerAddress
            SendNormalCommandToSetData(strAddress, CommandSet.CondRange, "", strRange)
            SendNormalCommandToGetData(strAddress, CommandSet.CondRange, "", "", 0, True)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the transducer clock to the PC clock (XWDT+yyyy/MM/dd_HH:mm:ss). The transducer
    ''' answers with its new time, from which the reply handler sets IsSynchronized.
    ''' </summary>
    Public Sub SynchronizeDeviceDateTime(ByVal nTransducerIndex As Integer)
        Try
            Dim strTime As String = DateTime.Now.ToString("yyyy/MM/dd_HH:mm:ss", CultureInfo.InvariantCulture)
            AddToLog("SynchronizeDeviceDateTime()------>" & Common.TransducerList(nTransducerIndex).TransducerName & " " & strTime)
            SendNormalCommandToSetData(Common.TransducerList(nTransducerIndex).TransducerAddress, CommandSet.DateTime, "", strTime)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets one transducer's clock to the PC clock on the user's request, with the wait dialog
    ''' and the result in the status bar. While another command runs the request is queued as a
    ''' clock synchronisation for TimerOtherCmd. An acquisition stopped for this click runs on.
    ''' </summary>
    Public Sub SetDeviceTime(ByVal nTransducerIndex As Integer)
        Try
            If Not m_bCommandInProgress Then
                m_bCommandInProgress = True
                FormWait.ShowWaitDialog()
                SynchronizeDeviceDateTime(nTransducerIndex)
                FormWait.CloseWaitDialog()
                m_bCommandInProgress = False

                If Common.TransducerList(nTransducerIndex).IsSynchronized Then
                    SetStatusBarText(Common.TransducerList(nTransducerIndex).TransducerName & " " & LangDef.LoadString("TimeSynchronizedTxt"), StatusBarAlarmLevel.AlarmLevel_Information)
                Else
                    SetStatusBarText(Common.TransducerList(nTransducerIndex).TransducerName & " " & LangDef.LoadString("TimeNotSynchronozedTxt"), StatusBarAlarmLevel.AlarmLevel_Warning)
                End If

                If m_bAcquisitionForceStop = True Then
                    m_bAcquisitionForceStop = False
                    RunOrStopAcquisition(True)
                End If
            Else
                If Not Common.FindList(m_astrCmdStringList, "SyncAll") Then
                    m_astrCmdStringList.Add("SyncAll" + ":" + "Transducer")
                    m_bSendOtherCommand = True
                    TimerOtherCmd.Enabled = True
                End If
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
            m_bCommandInProgress = False
            FormWait.CloseWaitDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Identifies the transducer again (after a firmware upgrade) and stores its firmware and
    ''' hardware version. Returns False when it does not answer.
    ''' </summary>
    Public Function GetFirmwareVersion(ByVal nTransducerIndex As Integer) As Boolean
        Dim bRetVal As Boolean = False
        Try
            Dim strInfo As String = ""
            DormeRex1.GetInfoFromXducer(Common.TransducerList(nTransducerIndex).TransducerAddress, strInfo)
            If strInfo.Length >= 20 Then
                Dim objTrans As Transducer = Common.TransducerList(nTransducerIndex)
                objTrans.TransducerFirmwareVersion = GetFWVersion(strInfo)
                objTrans.TransducerHardwareVersion = GetHWVersion(strInfo)
                Common.TransducerList(nTransducerIndex) = objTrans
                bRetVal = True
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
        Return bRetVal
    End Function

    ''' <summary>
    ''' Identifies the transducer at a known address. When the serial number differs, another
    ''' probe has been plugged in there: the entry takes the new probe's identity, is marked
    ''' Hotswapped (shown in the list view) and its part number is read again.
    ''' </summary>
    Public Sub GetIdandDetectHotSwap(ByVal nTransducerIndex As Integer)
        Try
            Dim strInfo As String = ""
            Dim objTrans As Transducer = Common.TransducerList(nTransducerIndex)
            DormeRex1.GetInfoFromXducer(objTrans.TransducerAddress, strInfo)
            If strInfo.Length < 31 Then
                Exit Sub
            End If
            If GetSerialNumber(strInfo) <> objTrans.TransducerSerialNumber Then
                AddToLog("Hot swap at address " & objTrans.TransducerAddress & ": " & objTrans.TransducerSerialNumber & " -> " & GetSerialNumber(strInfo))
                objTrans.TransducerSerialNumber = GetSerialNumber(strInfo)
                objTrans.TransducerModelNumber = GetModel(strInfo)
                objTrans.VendorName = GetVendor(strInfo)
                objTrans.TransducerFirmwareVersion = GetFWVersion(strInfo)
                objTrans.TransducerHardwareVersion = GetHWVersion(strInfo)
                objTrans.TransducerCalibrationDate = GetCalibrationDate(strInfo)
                objTrans.Hotswapped = True
                Common.TransducerList(nTransducerIndex) = objTrans
                GetPressureRange(nTransducerIndex)
                m_GUIUpdateParamList(nTransducerIndex)(8) = GUIUpdateParam.Hotswap
                m_bGuiUpdate = True
                SetStatusBarText(m_strHotSwapDetected & " " & objTrans.TransducerName, StatusBarAlarmLevel.AlarmLevel_Warning)
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the configuration edited on the configure screen (m_ConfigTransducerList) to each
    ''' connected transducer, only what differs from what it uses now: level unit and precision
    ''' (XUP), user unit slope and offset (XUU), TOC (unlock, slope sign, lock), field offset in psi
    ''' (XE), temperature unit (XUT), conductivity unit (XUC) and sleep mode (XWSL). The replies
    ''' update the transducer list; scale factors and TOC are read back, the conductivity display
    ''' switch is kept on the PC only, and the graphs follow changed units. Closes the wait dialog
    ''' the configure screen opened.
    ''' </summary>
    Public Sub UpdateConfigParams()
        Dim bCommandInProgress As Boolean = m_bCommandInProgress
        Dim bSleepModeDisabled As Boolean = False
        Dim Signed As Func(Of Double, String) = Function(dValue As Double) If(dValue < 0, "-", "+") & Math.Abs(dValue).ToString("0.0000", CultureInfo.InvariantCulture)
        Try
            m_bCommandInProgress = True
            If m_ConfigTransducerList Is Nothing Then
                Exit Sub
            End If
            For nIndex As Integer = 0 To Math.Min(m_ConfigTransducerList.Count, Common.TransducerList.Count) - 1
                Dim ConfigPar As Transducer = m_ConfigTransducerList(nIndex)
                Dim CurrPar As Transducer = Common.TransducerList(nIndex)
                If CurrPar.Connected = False Then
                    Continue For
                End If
                Dim strAddress As String = CurrPar.TransducerAddress
                Dim bChanged As Boolean = False

                If ConfigPar.Pressure.Unit <> CurrPar.Pressure.Unit OrElse ConfigPar.Pressure.Precision <> CurrPar.Pressure.Precision Then
                    SendNormalCommandToSetData(strAddress, CommandSet.LevelUnit, "", "+" & ConfigPar.Pressure.Unit.ToString() & ConfigPar.Pressure.Precision.ToString())
                    bChanged = True
                End If
                If ConfigPar.Pressure.Unit = LevelUnit.UserUnit AndAlso (ConfigPar.UserUnit.Slope <> CurrPar.UserUnit.Slope OrElse ConfigPar.UserUnit.Offset <> CurrPar.UserUnit.Offset) Then
                    SendNormalCommandToSetData(strAddress, CommandSet.SetUserUnit, "", Signed(ConfigPar.UserUnit.Slope) & Signed(ConfigPar.UserUnit.Offset))
                    bChanged = True
                End If
                If ConfigPar.TOCEnabled <> CurrPar.TOCEnabled Then
                    ' TOC turns the level into a depth below the top of casing: the slope
                    ' coefficient becomes negative. It can only be changed while unlocked.
                    SendNormalCommandToSetData(strAddress, CommandSet.Unlock, "", "")
                    If ConfigPar.TOCEnabled Then
                        SendNormalCommandToSetData(strAddress, CommandSet.SlopeCoeffChanged, "", "")
                    Else
                        SendNormalCommandToSetData(strAddress, CommandSet.SlopeCoeffChangedToPlus, "", "")
                    End If
                    SendNormalCommandToSetData(strAddress, CommandSet.Lock, "", "")
                    m_bTOCCheckChanged = True
                    bChanged = True
                End If
                If ConfigPar.FieldOffset.Unit <> CurrPar.FieldOffset.Unit OrElse ConfigPar.FieldOffset.Value <> CurrPar.FieldOffset.Value Then
                    ' The transducer keeps the offset in psi; the reply handler converts it back
                    ' to the configured unit.
                    Dim dCoeff As Double = GetConversionCoeffs(ConfigPar.FieldOffset.Unit)
                    If dCoeff = 0 Then
                        dCoeff = 1
                    End If
                    SendNormalCommandToSetData(strAddress, CommandSet.FieldOffset, "", Signed(ConfigPar.FieldOffset.Value / dCoeff))
                    bChanged = True
                End If
                If ConfigPar.Temperature.Unit <> CurrPar.Temperature.Unit Then
                    SendNormalCommandToSetData(strAddress, CommandSet.TempUnit, "", "+" & ConfigPar.Temperature.Unit.ToString())
                End If
                If CurrPar.SupportConductivity AndAlso ConfigPar.Conductivity.Unit <> CurrPar.Conductivity.Unit Then
                    SetConductivityUnit(nIndex, "+" & ConfigPar.Conductivity.Unit.ToString())
                End If
                If ConfigPar.SleepModeEnabled <> CurrPar.SleepModeEnabled Then
                    SendNormalCommandToSetData(strAddress, CommandSet.WriteSleepMode, "", If(ConfigPar.SleepModeEnabled, "+1", "+0"))
                    If ConfigPar.SleepModeEnabled = False Then
                        bSleepModeDisabled = True
                    End If
                End If
                If bChanged Then
                    ReadScaleFactor(nIndex)
                End If

                ' Kept on the PC side: the transducer only ever reports TOC as set.
                CurrPar = Common.TransducerList(nIndex)
                Dim objConductivity As Conductivity = CurrPar.Conductivity
                objConductivity.DisplayConductivity = ConfigPar.Conductivity.DisplayConductivity
                CurrPar.Conductivity = objConductivity
                CurrPar.TOCEnabled = ConfigPar.TOCEnabled
                Common.TransducerList(nIndex) = CurrPar
            Next

            If Graph.m_bPressureUnitChanged Then
                Graph.ChangePressureGraphAccordigtoUnit()
                Graph.m_bPressureUnitChanged = False
            End If
            If Graph.m_bTemperatureUnitChanged Then
                Graph.ChangeTemperatureGraphAccordigtoUnit()
                Graph.m_bTemperatureUnitChanged = False
            End If
            If Graph.m_bCondUnitChanged Then
                Graph.ChangeConductivityGraphAccordigtoUnit()
                Graph.m_bCondUnitChanged = False
            End If

            ' FormMain_Resize posts this warning again while m_bSleepModeEnable is set.
            m_bSleepModeEnable = bSleepModeDisabled
            If bSleepModeDisabled Then
                SetStatusBarText("WARNING!!! – External power should be connected if disabling sleep mode, ", StatusBarAlarmLevel.AlarmLevel_Fatal)
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        Finally
            m_bCommandInProgress = bCommandInProgress
            FormWait.CloseWaitDialog()
        End Try
    End Sub

#End Region

#Region "Test Download"

    ''' <summary>
    ''' Fills TestNormalParamList with the tests of the transducer still to run (Pending), other
    ''' than test strTestNo, earliest begin time first; TestCode holds each test number. The first
    ''' entry is the test to enable next.
    ''' </summary>
    Public Sub SetNextTestToEnable(ByVal nTransducerIndex As Integer, ByVal strTestNo As String)
        Try
            If TestNormalParamList Is Nothing Then
                TestNormalParamList = New List(Of TestNormalParam)
            End If
            TestNormalParamList.Clear()
            For nTest As Integer = 1 To IFC_MEM_TESTS
                Dim stcTest As TestNormalParam = Common.TransducerList(nTransducerIndex)(nTest - 1)
                If stcTest.TestStatus = LogStatus.Pending AndAlso nTest.ToString() <> strTestNo.Trim() Then
                    stcTest.TestCode = nTest.ToString()
                    TestNormalParamList.Add(stcTest)
                End If
            Next
            TestNormalParamList.Sort(Function(stcA As TestNormalParam, stcB As TestNormalParam)
                                         Dim dtA As DateTime = DateTime.MaxValue
                                         Dim dtB As DateTime = DateTime.MaxValue
                                         ParseTestTime(stcA.StartTime, dtA)
                                         ParseTestTime(stcB.StartTime, dtB)
                                         Return dtA.CompareTo(dtB)
                                     End Function)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' True when the test being set up (AutoLogParam's begin and end time) would run at the same
    ''' time as another Pending or Active test of the transducer. A test with no end time runs
    ''' on; an Active test whose begin time is not known has already started.
    ''' </summary>
    Public Function IsTestOverlapped(ByVal nTransducerIndex As Integer, ByVal nNewTestNo As Integer) As Boolean
        Dim dtNewStart, dtNewEnd, dtStart, dtEnd As DateTime
        Try
            If Not ParseTestTime(Common.AutoLogParam.StartTime, dtNewStart) Then
                Return False
            End If
            If Not ParseTestTime(Common.AutoLogParam.EndTime, dtNewEnd) OrElse dtNewEnd <= dtNewStart Then
                dtNewEnd = DateTime.MaxValue
            End If
            For nTest As Integer = 1 To IFC_MEM_TESTS
                If nTest = nNewTestNo Then
                    Continue For
                End If
                Dim stcTest As TestNormalParam = Common.TransducerList(nTransducerIndex)(nTest - 1)
                If stcTest.TestStatus <> LogStatus.Pending AndAlso stcTest.TestStatus <> LogStatus.Active Then
                    Continue For
                End If
                If Not ParseTestTime(stcTest.StartTime, dtStart) Then
                    dtStart = DateTime.MinValue
                End If
                If Not ParseTestTime(stcTest.EndTime, dtEnd) OrElse dtEnd <= dtStart Then
                    dtEnd = DateTime.MaxValue
                End If
                If dtNewStart < dtEnd AndAlso dtStart < dtNewEnd Then
                    AddToLog("IsTestOverlapped()------> test " & nNewTestNo.ToString() & " overlaps test " & nTest.ToString())
                    Return True
                End If
            Next
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Reads a test time as the transducer gives it (yyyy/MM/dd_HH:mm:ss) or as the setup wizard
    ''' stores it in other cultures (dd/MM/yyyy_HH:mm:ss, dd.MM.yyyy HH:mm:ss).
    ''' </summary>
    Private Shared Function ParseTestTime(ByVal strTime As String, ByRef dtTime As DateTime) As Boolean
        If String.IsNullOrEmpty(strTime) Then
            Return False
        End If
        Return DateTime.TryParseExact(strTime.Trim(), New String() {"yyyy/MM/dd_HH:mm:ss", "yyyy/MM/dd HH:mm:ss", "dd/MM/yyyy_HH:mm:ss", "dd.MM.yyyy HH:mm:ss"}, CultureInfo.InvariantCulture, DateTimeStyles.None, dtTime)
    End Function

    ''' <summary>
    ''' Downloads test nTestNo as set up in AutoLogParam to each transducer ticked in the setup
    ''' wizard (a new test) or to transducer nTransducerIndex (an edited test), key by key with
    ''' XWTS: name, begin and end time, measurements, scan type and period, then by scan type the
    ''' averages or the event deltas (DELP in psi, DELT in degrees C, as the readers convert them)
    ''' and default scans; with alarm scanning the transducer-wide alarm settings, for a single
    ''' transducer the broadcast logs; the test to follow; then enables the test (XETA) and sets
    ''' memory wrap. An Active test is disabled first. The test slot is updated and its status
    ''' read back.
    ''' </summary>
    Public Sub TryDownload(ByVal nTestNo As Integer, ByVal nTransducerIndex As Integer, ByVal eTestSetup As TestSetup)
        Dim stcTestParam As AutoLogTestParam = Common.AutoLogParam
        Dim nCurrTestNumber As Integer = m_nCurrTestNumber
        Dim bCommandInProgress As Boolean = m_bCommandInProgress
        Dim lstTarget As New List(Of Integer)
        Dim strTestNo As String = nTestNo.ToString()
        Dim dtTime As DateTime
        Try
            FormWait.ShowWaitDialog()
            m_bCommandInProgress = True

            ' The wizard has one box per connected transducer, in list order.
            If eTestSetup = TestSetup.NewTest Then
                Dim nBox As Integer = 0
                For nIndex As Integer = 0 To Common.TransducerList.Count - 1
                    If Common.TransducerList(nIndex).Connected Then
                        If nBox < TestSetupWizard.CheckBoxList.Count AndAlso TestSetupWizard.CheckBoxList(nBox).Checked Then
                            lstTarget.Add(nIndex)
                        End If
                        nBox += 1
                    End If
                Next
            End If
            If lstTarget.Count = 0 Then
                lstTarget.Add(nTransducerIndex)
            End If

            Dim strStart As String = stcTestParam.StartTime
            If ParseTestTime(strStart, dtTime) Then
                strStart = dtTime.ToString("yyyy/MM/dd_HH:mm:ss", CultureInfo.InvariantCulture)
            End If
            Dim strEnd As String = If(stcTestParam.EndTime, "")
            If ParseTestTime(strEnd, dtTime) Then
                strEnd = dtTime.ToString("yyyy/MM/dd_HH:mm:ss", CultureInfo.InvariantCulture)
            End If
            Dim strMeasure As String = If(stcTestParam.PressureMeasurement, "P", "") & If(stcTestParam.TemperatureMeasurement, "T", "") & If(stcTestParam.BoardTempMeasurement, "B", "") & _
                If(stcTestParam.SupplyVoltMeasurement, "V", "") & If(stcTestParam.ConductivityMeasurement, "C", "") & If(stcTestParam.ExternalSupplyVoltMeasurement, "E", "")
            ' Delta and alarm limits were entered in the units of the wizard's transducer.
            Dim dDeltaP As Double = GetValueInPsiUnit(CType(Common.TransducerList(nTransducerIndex).Pressure.Unit, LevelUnit), stcTestParam.Delta)
            Dim dDeltaT As Double = GetTemperatureInCentigrade(Common.TransducerList(nTransducerIndex).Temperature.Unit, stcTestParam.Delta)
            Dim nBrdLog As Integer = If(stcTestParam.bBroadcastNormalLog, 1, 0) + If(stcTestParam.bBroadcastAlarmLog, 2, 0)

            For Each nIndex As Integer In lstTarget
                ' The echo of each key passes through AutoLogParam and the slot of
                ' m_nCurrTestNumber; every transducer starts from the test as set up.
                Common.AutoLogParam = stcTestParam
                m_nCurrTestNumber = nTestNo
                Dim strAddress As String = Common.TransducerList(nIndex).TransducerAddress
                AddToLog("TryDownload()------>test " & strTestNo & " to " & Common.TransducerList(nIndex).TransducerName)

                If Common.TransducerList(nIndex)(nTestNo - 1).TestStatus = LogStatus.Active Then
                    SendNormalCommandToSetData(strAddress, CommandSet.DisableTest, "", "")
                End If
                SendNormalCommandToSetData(strAddress, CommandSet.TestName, strTestNo, "(" & stcTestParam.TestName & ")")
                SendNormalCommandToSetData(strAddress, CommandSet.BeginTime, strTestNo, strStart)
                SendNormalCommandToSetData(strAddress, CommandSet.EndTime, strTestNo, strEnd)
                SendNormalCommandToSetData(strAddress, CommandSet.ParamToMeasure, strTestNo, strMeasure)
                SendNormalCommandToSetData(strAddress, CommandSet.ScanType, strTestNo, CInt(stcTestParam.ScanType).ToString())
                SendNormalCommandToSetData(strAddress, CommandSet.ScanPeriod, strTestNo, stcTestParam.Period)
                If stcTestParam.ScanType = ScanType.Linear_Average Then
                    SendNormalCommandToSetData(strAddress, CommandSet.Average, strTestNo, stcTestParam.AverageCount.ToString())
                ElseIf stcTestParam.ScanType = ScanType.EventBased Then
                    ' Only the event parameter's delta is given; the reader keeps the last one set.
                    If stcTestParam.EventParam = "Temperature" Then
                        SendNormalCommandToSetData(strAddress, CommandSet.DeltaP, strTestNo, "")
                        SendNormalCommandToSetData(strAddress, CommandSet.DeltaT, strTestNo, dDeltaT.ToString("0.0###", CultureInfo.InvariantCulture))
                    Else
                        SendNormalCommandToSetData(strAddress, CommandSet.DeltaP, strTestNo, dDeltaP.ToString("0.0###", CultureInfo.InvariantCulture))
                        SendNormalCommandToSetData(strAddress, CommandSet.DeltaT, strTestNo, "")
                    End If
                    SendNormalCommandToSetData(strAddress, CommandSet.DefMeasmtCount, strTestNo, stcTestParam.DefaultScans.ToString())
                End If

                ' Alarm scanning and broadcast logs belong to the transducer (slot 0).
                SendNormalCommandToSetData(strAddress, CommandSet.WarnAlarm, "0", stcTestParam.bAlarmScanEnable.ToString())
                If stcTestParam.bAlarmScanEnable = 1 Then
                    SendNormalCommandToSetData(strAddress, CommandSet.BandScanPeriod, "0", stcTestParam.AlarmScanPeriod)
                    SendNormalCommandToSetData(strAddress, CommandSet.WarnLow, "0", stcTestParam.LevelWarnLo.ToString("0.0###", CultureInfo.InvariantCulture))
                    SendNormalCommandToSetData(strAddress, CommandSet.WarnHigh, "0", stcTestParam.LevelWarnHi.ToString("0.0###", CultureInfo.InvariantCulture))
                    SendNormalCommandToSetData(strAddress, CommandSet.AlarmLow, "0", stcTestParam.LevelAlarmLo.ToString("0.0###", CultureInfo.InvariantCulture))
                    SendNormalCommandToSetData(strAddress, CommandSet.AlarmHigh, "0", stcTestParam.LevelAlarmHi.ToString("0.0###", CultureInfo.InvariantCulture))
                End If
                If Common.TransducerList.Count = 1 Then
                    SendNormalCommandToSetData(strAddress, CommandSet.BrdLog, "0", nBrdLog.ToString())
                End If

                SetNextTestToEnable(nIndex, strTestNo)
                SendNormalCommandToSetData(strAddress, CommandSet.NextTest, strTestNo, If(TestNormalParamList.Count > 0, TestNormalParamList(0).TestCode, "0"))
                SendNormalCommandToSetData(strAddress, CommandSet.EnableTest, strTestNo, "")
                SendNormalCommandToSetData(strAddress, CommandSet.MemoryWrap, "", If(stcTestParam.bMemoryWrap, "1", "0"))

                Dim objTrans As Transducer = Common.TransducerList(nIndex)
                Dim stcTest As TestNormalParam = objTrans(nTestNo - 1)
                stcTest.TestCode = strTestNo
                stcTest.TestName = stcTestParam.TestName
                stcTest.StartTime = strStart
                stcTest.EndTime = strEnd
                stcTest.ScanType = stcTestParam.ScanType
                stcTest.Period = stcTestParam.Period
                stcTest.AverageCount = stcTestParam.AverageCount
                stcTest.EventParam = stcTestParam.EventParam
                stcTest.Delta = stcTestParam.Delta
                stcTest.DefaultScans = stcTestParam.DefaultScans
                stcTest.MeasureParam = strMeasure
                objTrans(nTestNo - 1) = stcTest
                Common.TransducerList(nIndex) = objTrans
                SendLogTestStatusCommand(nIndex, nTestNo, True)
            Next
        Catch ex As Exception
            LogExceptionInfo(ex)
        Finally
            Common.AutoLogParam = stcTestParam
            m_nCurrTestNumber = nCurrTestNumber
            m_bCommandInProgress = bCommandInProgress
            FormWait.CloseWaitDialog()
        End Try
    End Sub

#End Region

#Region "Identify String"

    ' The identify reply (I command) has the SDI-12 layout, after the address:
    '   a ll cccccccc mmmmmm vvv ssssss h dddddd
    '   address (1), SDI-12 version "13" (2), vendor (8), model (6), firmware version (3), then
    '   the optional part: serial number (6 digits), hardware version (1), calibration date
    '   (yyMMdd). Discovery accepts lines of 31 characters or more, so the date may be cut short.
    '   Example: "013VENDOR01555   1000123452240115" (address 0, model 555, firmware 100,
    '   serial 012345, hardware 2, calibrated 2024/01/15).

    ''' <summary>
    ''' The address, first character of the identify string.
    ''' </summary>
    Public Function GetAddress(ByVal strInfo As String) As String
        Return Mid(strInfo, 1, 1)
    End Function

    ''' <summary>
    ''' The vendor, 8 characters from the 4th, without padding.
    ''' </summary>
    Public Function GetVendor(ByVal strInfo As String) As String
        Return Mid(strInfo, 4, 8).Trim()
    End Function

    ''' <summary>
    ''' The model, 6 characters from the 12th, without padding ("285", "555"...).
    ''' </summary>
    Public Function GetModel(ByVal strInfo As String) As String
        Return Mid(strInfo, 12, 6).Trim()
    End Function

    ''' <summary>
    ''' The firmware (sensor) version, 3 characters from the 18th.
    ''' </summary>
    Public Function GetFWVersion(ByVal strInfo As String) As String
        Return Mid(strInfo, 18, 3).Trim()
    End Function

    ''' <summary>
    ''' The serial number, 6 digits from the 21st.
    ''' </summary>
    Public Function GetSerialNumber(ByVal strInfo As String) As String
        Return Mid(strInfo, 21, 6).Trim()
    End Function

    ''' <summary>
    ''' The hardware version, the 27th character.
    ''' </summary>
    Public Function GetHWVersion(ByVal strInfo As String) As String
        Return Mid(strInfo, 27, 1).Trim()
    End Function

    ''' <summary>
    ''' The calibration date from the 28th character, yyMMdd, returned as yyyy/MM/dd; a date cut
    ''' short is returned as it stands.
    ''' </summary>
    Public Function GetCalibrationDate(ByVal strInfo As String) As String
        Dim strDate As String = Mid(strInfo, 28, 6).Trim()
        Dim dtDate As DateTime
        If DateTime.TryParseExact(strDate, "yyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, dtDate) Then
            Return dtDate.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture)
        End If
        Return strDate
    End Function

#End Region

#Region "Units and Conversions"

    ''' <summary>
    ''' Name of a level unit code (LevelUnit: 0 ftH2O to 5 mmH2O, 9 user unit) in the current
    ''' language; the same names fill the configure screen's unit lists.
    ''' </summary>
    Public Function GetPressureUnit(ByVal nUnit As Integer) As String
        Dim astrKeys() As String = {"ftH2OTxt", "psiTxt", "kPaTxt", "cmH2OTxt", "mH2OTxt", "mmH2OTxt"}
        If nUnit = LevelUnit.UserUnit Then
            Return LangDef.LoadString("UserUnitTxt")
        ElseIf nUnit >= 0 AndAlso nUnit < astrKeys.Length Then
            Return LangDef.LoadString(astrKeys(nUnit))
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Level unit code of a unit name from GetPressureUnit; psi when the name is not known.
    ''' </summary>
    Public Function GetPressureUnitCode(ByVal strUnit As String) As Integer
        For Each nUnit As Integer In New Integer() {0, 1, 2, 3, 4, 5, LevelUnit.UserUnit}
            If GetPressureUnit(nUnit) = strUnit Then
                Return nUnit
            End If
        Next
        Return LevelUnit.psi
    End Function

    ''' <summary>
    ''' The field offset is given in a level unit, so it has the same names and codes.
    ''' </summary>
    Public Function GetFieldOffsetUnit(ByVal nUnit As Integer) As String
        Return GetPressureUnit(nUnit)
    End Function

    Public Function GetFieldOffsetUnitCode(ByVal strUnit As String) As Integer
        Return GetPressureUnitCode(strUnit)
    End Function

    ''' <summary>
    ''' Name of a temperature unit code (0 Celsius, 1 Fahrenheit).
    ''' </summary>
    Public Function GetTemperatureUnit(ByVal nUnit As Integer) As String
        Select Case nUnit
            Case TemperatureUnit.Centigrade
                Return LangDef.LoadString("CelsiusTxt")
            Case TemperatureUnit.Fahrenheit
                Return LangDef.LoadString("FahrenheitTxt")
        End Select
        Return ""
    End Function

    Public Function GetTemperatureUnitCode(ByVal strUnit As String) As Integer
        If strUnit = LangDef.LoadString("FahrenheitTxt") Then
            Return TemperatureUnit.Fahrenheit
        End If
        Return TemperatureUnit.Centigrade
    End Function

    ''' <summary>
    ''' Name of a conductivity unit code (ConductivityUnit: 0 S to 6 ppt).
    ''' </summary>
    Public Function GetConductivityUnit(ByVal nUnit As Integer) As String
        Dim astrKeys() As String = {"STxt", "SpcmTxt", "mSpcmTxt", "uSpcmTxt", "MohmcmTxt", "mgplTxt", "pptTxt"}
        If nUnit >= 0 AndAlso nUnit < astrKeys.Length Then
            Return LangDef.LoadString(astrKeys(nUnit))
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Conductivity unit code of a unit name; µS/cm when the name is not known.
    ''' </summary>
    Public Function GetConductivityUnitCode(ByVal strUnit As String) As Integer
        For nUnit As Integer = ConductivityUnit.S To ConductivityUnit.ppt
            If GetConductivityUnit(nUnit) = strUnit Then
                Return nUnit
            End If
        Next
        Return ConductivityUnit.uSperCm
    End Function

    ''' <summary>
    ''' True when the sleep mode text of the configure screen is the "Enable" entry.
    ''' </summary>
    Public Function IsSleepModeEnable(ByVal strSleepMode As String) As Boolean
        Return strSleepMode = LangDef.LoadString("EnableTxt")
    End Function

    ''' <summary>
    ''' A temperature in the given unit, in degrees Celsius: 212 F gives 100.
    ''' </summary>
    Public Function GetTemperatureInCentigrade(ByVal nUnit As Integer, ByVal dValue As Double) As Double
        If nUnit = TemperatureUnit.Fahrenheit Then
            Return (dValue - 32) * 5 / 9
        End If
        Return dValue
    End Function

    ''' <summary>
    ''' A temperature in degrees Celsius, in the given unit: 100 gives 212 F.
    ''' </summary>
    Public Function GetTemperatureFromDegC(ByVal nUnit As Integer, ByVal dValue As Double) As Double
        If nUnit = TemperatureUnit.Fahrenheit Then
            Return (dValue * 9 / 5) + 32
        End If
        Return dValue
    End Function

    ''' <summary>
    ''' A level in psi, in the given level unit (GetConversionCoeffs): 10 psi gives 23.073 ftH2O.
    ''' User unit values are not converted, as in the setup wizard.
    ''' </summary>
    Public Function GetValueFromPsiUnit(ByVal eUnit As LevelUnit, ByVal dValue As Double) As Double
        Dim dCoeff As Double = GetConversionCoeffs(eUnit)
        If dCoeff = 0 Then
            Return dValue
        End If
        Return dValue * dCoeff
    End Function

    ''' <summary>
    ''' A level in the given level unit, in psi: 23.073 ftH2O gives 10 psi.
    ''' </summary>
    Public Function GetValueInPsiUnit(ByVal eUnit As LevelUnit, ByVal dValue As Double) As Double
        Dim dCoeff As Double = GetConversionCoeffs(eUnit)
        If dCoeff = 0 Then
            Return dValue
        End If
        Return dValue / dCoeff
    End Function

    ''' <summary>
    ''' The value plotted for a conductivity reading. A single transducer that never disconnected
    ''' is plotted in its own unit; otherwise all are plotted in µS/cm, the unit the graph then
    ''' shows. S counts as S/cm (cell constant 1), MΩ·cm is the inverse of µS/cm, and mg/l and ppt
    ''' (dissolved solids) are taken as 0.65 × µS/cm.
    ''' </summary>
    Public Function GetGraphValueForConductivity(ByVal nUnit As Integer, ByVal dValue As Double) As Double
        If Common.TransducerList.Count = 1 AndAlso Not m_bPreviouslyDisconnected Then
            Return dValue
        End If
        Select Case nUnit
            Case ConductivityUnit.S, ConductivityUnit.SperCm
                Return dValue * 1000000.0
            Case ConductivityUnit.mSperCm
                Return dValue * 1000.0
            Case ConductivityUnit.Mohmcm
                Return If(dValue = 0, 0, 1 / dValue)
            Case ConductivityUnit.mgperl
                Return dValue / 0.65
            Case ConductivityUnit.ppt
                Return dValue * 1000.0 / 0.65
        End Select
        Return dValue
    End Function

    ''' <summary>
    ''' Number of times strFind occurs in strText, without overlaps; bCaseSensitive False ignores
    ''' case.
    ''' </summary>
    Public Function CharCount(ByVal strText As String, ByVal strFind As String, ByVal bCaseSensitive As Boolean) As Integer
        Dim nCount As Integer = 0
        If String.IsNullOrEmpty(strText) OrElse String.IsNullOrEmpty(strFind) Then
            Return 0
        End If
        Dim eCompare As StringComparison = If(bCaseSensitive, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
        Dim nPos As Integer = strText.IndexOf(strFind, eCompare)
        Do While nPos >= 0
            nCount += 1
            nPos = strText.IndexOf(strFind, nPos + strFind.Length, eCompare)
        Loop
        Return nCount
    End Function

#End Region

End Class
