' Parses each reply that DormeRex1 raises for a transducer and turns it into application state.
' The handler resolves the transducer from the reply address into Common.CurrentTransID, then
' branches on the text before the first ":" in strParam. Most branches split strData on "+" and
' "-", convert the pieces, and write the results back into Common.TransducerList or
' Common.AutoLogParam. They then clear m_bCmdIssued, or set m_bInstResponseFailed when the reply
' lacks a sign, and mark a slot in m_GUIUpdateParamList together with m_bGuiUpdate so a later
' screen refresh knows what changed. Several branches depend on values stored by earlier replies,
' such as m_PCBTempList, ModelNumber, m_nReceiveTimeOut and bAlarmScanEnable.
Imports Ixrinia.Graph
Imports Ixrinia.Common
Imports System.IO.Ports
Imports System.Threading
Imports System.Data.SqlClient
Imports mindteck.utilities
Imports System.Text
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Globalization
Imports System.ComponentModel.Design
Imports System.Security.Permissions
Imports System.Drawing.Design
Imports System.Threading.Thread


Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "DormeRex1_ReceivedDataFromDevice Function"
    ''' <summary>
    ''' Handles every reply event from DormeRex1. Each handled reply clears m_bCmdIssued.
    ''' Replies missing the expected "+" or "-" set m_bInstResponseFailed instead. CommandSend,
    ''' AddToLog, Broadcast, FWUpgradeProgress and an accepted FWUpgrade message leave m_bCmdIssued
    ''' as it is. Any exception from parsing is logged by the outer Catch, which also clears
    ''' m_bCmdIssued.
    ''' </summary>
    Private Sub DormeRex1_ReceivedDataFromDevice(ByVal TransAddress As String, ByVal strParam As String, ByVal strData As String) Handles DormeRex1.ReceivedDataFromDevice
        ' Reused as a scratch holder for whichever split piece a branch is currently converting.
        Dim strResponseLine As String = ""

        Dim strResponseReceived() As String
        Dim strArrWaittimeReceived() As String
        Dim strIFDataReceived() As String
        ' Dim with upper bound 2 creates three elements, indices 0 to 2. Only the first two are
        ' assigned, so the third keeps the default Char value. Splitting on this array breaks a
        ' reply at each "-" or "+" and drops the sign characters, which is why the branches below
        ' recover each sign from the original strData.
        Dim strCallibParam(2) As Char
        strCallibParam(0) = "-"
        strCallibParam(1) = "+"
        ' Both refresh flags start False on every call. Only branches that finish a reading set
        ' them True, so a reply that changes nothing visible leaves the refresh request off.
        m_bGuiUpdate = False
        m_FwwareUpdate = False
        ' The sending transducer is resolved before parsing because most branches read and write
        ' Common.TransducerList and m_GUIUpdateParamList at this id. ChangeAddress is the one
        ' branch that uses m_nSelectedTransducerID instead.
        Common.CurrentTransID = GetTransIdFromAddress(TransAddress)
        Try
            ' strParam has the form "Name" or "Name:Extra". Only the text before the first ":"
            ' chooses the branch. The ST branch also reads the part after it as the test number,
            ' so "ST:3" gives "3".
            Dim strParamValue() As String = strParam.Split(":")
            Select Case strParamValue(0)
                Case "InstantResponse"
                    ' Blocks this handler for 500 ms before the reply is inspected.
                    Thread.Sleep(500)
                    ' The three outcomes are tested in order: "Failed", then "WaitTime", then
                    ' "Success". Only the Success path clears m_bCmdIssued; the Failed and
                    ' WaitTime paths leave it set.
                    If (strData.Contains("Failed")) Then
                        AddToLog("InstantResponse Received for->" & strData)
                        m_bInstResponseFailed = True
                    ElseIf strData.Contains("WaitTime") Then
                        AddToLog("InstantResponse Received->" & strData)
                        If (strData.Contains("+")) Then
                            ' The timeout is the text after the first "+", so "WaitTime+20" gives
                            ' 20. Convert.ToInt16 throws for text that is not a number or lies
                            ' outside -32768 to 32767, and that exception lands in the outer
                            ' Catch. A stored value of 0 is later read by the Conductivity branch
                            ' as no conductivity support.
                            strArrWaittimeReceived = strData.Split("+")
                            Dim strWaitTime As String = strArrWaittimeReceived(1)
                            m_nReceiveTimeOut = Convert.ToInt16(strWaitTime)
                        End If
                    ElseIf (strData.Contains("Success")) Then
                        AddToLog("InstantResponse Received for->" & strData)
                        If (strData.Contains("+")) Then
                            strResponseReceived = strData.Split("+")
                            ' A Success reply carries a flag after "+". A value of 0 switches off
                            ' the transducer's conductivity display and support and sets slot 2 of
                            ' its refresh list to NoCondSupport. Any other number leaves the
                            ' conductivity settings unchanged.
                            m_D0Response = Convert.ToInt16(strResponseReceived(1))
                            If m_D0Response = 0 Then
                                Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                                Dim objConductivity As Conductivity = objTransducer.Conductivity
                                objConductivity.DisplayConductivity = False
                                objTransducer.Conductivity = objConductivity
                                objTransducer.SupportConductivity = False
                                Common.TransducerList(Common.CurrentTransID) = objTransducer
                                ' m_GUIUpdateParamList holds one array per transducer. This file
                                ' uses slot 1 for level and temperature, 2 for conductivity, 3 for
                                ' time, 5 for battery, 6 for memory, 7 for test status and 9 for
                                ' firmware update.
                                m_GUIUpdateParamList(Common.CurrentTransID)(2) = GUIUpdateParam.NoCondSupport
                            End If
                        End If
                        m_bCmdIssued = False
                    End If
                Case "SetCompensation"
                    AddToLog("Temperature Compensation for Conductivity Done Successfully ->" & strData)
                    m_bCmdIssued = False


                Case "GetCompensationValue"

                    ' For languages other than English the decimal point is swapped for a comma
                    ' before the value is stored. As a result, m_strCompValue holds text in the
                    ' local decimal style rather than a number.
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("Compensation value ->" & strData)
                    If strData.Contains("+") Then
                        Dim str As String = strData
                        Dim strSendData() As String = str.Split("+")
                        ' Only the text between the first and second "+" is kept. For "0+1.5" that
                        ' is "1.5", or "1,5" after the swap above.
                        m_strCompValue = strSendData(1)
                    End If
                    m_bCmdIssued = False

                        'Receive Timeout event
                Case "TimeOut"
                    AddToLog("TimeOut Rcvd")
                    m_bCmdIssued = False

                        'CommandSend event
                Case "CommandSend"
                    AddToLog("CommandSend->" & strData)

               
                        'To log the Serial Error
                Case "SerialError"
                    AddToLog("Error->" & strData)
                    Dim strAlarm As String
                    ' The status bar shows the localized serial error text at fatal level, and
                    ' m_bCmdIssued is cleared so no command is reported as pending.
                    strAlarm = LangDef.LoadString("SerialErrorTxt")
                    AddToLog("------------------- Serial Error---------------------")
                    SetStatusBarText(strAlarm, StatusBarAlarmLevel.AlarmLevel_Fatal)
                    m_bCmdIssued = False


                Case "FWUpgrade"
                    AddToLog("FW Upgrade->" & strData)
                    ' "Completed" ends the upgrade wait. A "Message" reply asks the user to
                    ' confirm an emergency reset. OK opens the wait dialog with a progress bar
                    ' ranging from 0 to UIUPDATETIME and keeps the command pending.
                    If strData.Contains("Completed") Then
                        m_bCmdIssued = False
                    ElseIf strData.Contains("Message") Then
                        Dim dlgResult As DialogResult = FormMessage.ShowMessageBox(LangDef.LoadString("EmergencyResetTxt"), "", "OK", "Cancel", False, "")
                        If (dlgResult = DialogResult.OK) Then
                            ForceShowWaitDialog()
                            FormWait.ShowProgressBar()
                            FormWait.SetRange(0, UIUPDATETIME)
                        Else
                            ' Cancelling clears DormeRex1.bFWUpgrading and releases the command,
                            ' so the upgrade is treated as no longer running.
                            DormeRex1.bFWUpgrading = False
                            m_bCmdIssued = False
                        End If
                    End If


                Case "FWUpgradeProgress"

                    AddToLog("FWUpgradeProgress->" & strData)
                    ' The progress reply is a bare integer, and Integer.Parse throws on anything
                    ' else, which the outer Catch logs. The value goes to m_nFwUpgradeProgress,
                    ' and both refresh flags plus slot 9 are set so the progress can be redrawn.
                    Dim iCounter As Integer = Integer.Parse(strData)
                    m_nFwUpgradeProgress = iCounter

                    m_bGuiUpdate = True
                    m_FwwareUpdate = True
                    m_GUIUpdateParamList(Common.CurrentTransID)(9) = GUIUpdateParam.FwUpdate

                Case "EnterExitState"
                    AddToLog("Enter the exit state.")
                    m_bCmdIssued = False


                Case "ReceiveCarret"

                    ' Treated as the end of a firmware upgrade: the received text is logged with a
                    ' completion line and the command is released.
                    AddToLog("Received-> " & strData)
                    AddToLog("FW Upgrade Completed.")
                    m_bCmdIssued = False

                Case "FWUpgradeCompleted"
                    ' The completion reply may join a progress value and a final response with
                    ' "_". For "100_OK" the log gets "100" as progress and "OK" as received text;
                    ' without "_" the whole reply is logged as received.
                    If strData.Contains("_") Then
                        Dim strArr() As String = strData.Split("_")
                        AddToLog("FWUpgradeProgress->" & strArr(0))
                        AddToLog("Received-> " & strArr(1))
                    Else
                        AddToLog("Received-> " & strData)
                    End If
                    m_bCmdIssued = False

                Case "PrepareBootLoader"
                    ' These firmware steps are only logged and release the command; no reply
                    ' content is parsed.
                    AddToLog("Prepare Boot Loader.")
                    m_bCmdIssued = False

                Case "FirstLine"
                    AddToLog("Write 1st Line " & strData)
                    m_bCmdIssued = False

                Case "WaitForSuccess"
                    AddToLog("Wait For Success.")
                    m_bCmdIssued = False

                Case "WriteOneLine"
                    AddToLog("Write Each Line.")
                    m_bCmdIssued = False
                Case "InitializeFWUpdate"
                    AddToLog("Initialize settings for FW Upgrade.")
                    m_bCmdIssued = False
                    'Lock command received
                Case "Lock"
                    AddToLog("Lock->" & strData)
                    m_bCmdIssued = False

                    'UnLock command received
                Case "Unlock"
                    AddToLog("Unlock->" & strData)
                    m_bCmdIssued = False

                    'Slope coefficient Changed
                Case "SlopeCoeffChanged"
                    ' Slope coefficient replies are only logged; the coefficient itself is not
                    ' read here.
                    AddToLog("Slope Coefficient Changed->" & strData)
                    m_bCmdIssued = False

                Case "SlopeCoeffChangedToPlus"
                    AddToLog("Slope Coefficient Changed to Plus->" & strData)
                    m_bCmdIssued = False


                    '-------------------------Conductivity Data------------------
                Case "Conductivity"
                    AddToLog("Conductivity Received->" & strData)
                    Dim strConductivity As String
                    strConductivity = strData
                    ' The transducer entry and its conductivity record are read once up front.
                    ' They are written back only by the branches below that change them.
                    Dim transducer_Cond As Transducer = Common.TransducerList(Common.CurrentTransID)
                    Dim conductivity_Cond As Conductivity = transducer_Cond.Conductivity
                    ' Branch order matters: an "Interval" reply is checked first, then a zero
                    ' receive timeout, then a signed reading. A reply matching none of these marks
                    ' the instant response as failed and is logged with its address.
                    If strData.Contains("Interval") Then
                        m_bCmdIssued = False
                        If (strData.Contains(">")) Then
                            ' The support flag follows ">" in an Interval reply. For "Interval>0"
                            ' the value 0 turns conductivity off exactly as the InstantResponse
                            ' Success branch does; any other number keeps it.
                            strIFDataReceived = strData.Split(">")
                            m_D0Response = Convert.ToInt16(strIFDataReceived(1))
                            If m_D0Response = 0 Then
                                Dim objConductivity As Conductivity = transducer_Cond.Conductivity
                                objConductivity.DisplayConductivity = False
                                transducer_Cond.Conductivity = objConductivity
                                transducer_Cond.SupportConductivity = False
                                Common.TransducerList(Common.CurrentTransID) = transducer_Cond
                                m_GUIUpdateParamList(Common.CurrentTransID)(2) = GUIUpdateParam.NoCondSupport
                            End If
                        End If
                        ' Thread.Sleep takes milliseconds, so the handler pauses for UIUPDATETIME
                        ' ms on every Interval reply, whether or not a ">" flag was present.
                        System.Threading.Thread.Sleep(UIUPDATETIME)
                    ElseIf (m_nReceiveTimeOut = 0) Then
                        m_bCmdIssued = False
                        Dim objConductivity As Conductivity = transducer_Cond.Conductivity
                        objConductivity.DisplayConductivity = False
                        transducer_Cond.Conductivity = objConductivity
                        transducer_Cond.SupportConductivity = False
                        Common.TransducerList(Common.CurrentTransID) = transducer_Cond
                        m_GUIUpdateParamList(Common.CurrentTransID)(2) = GUIUpdateParam.NoCondSupport
                    ElseIf strData.Contains("+") OrElse strData.Contains("-") Then
                        ' bSupportConduct is set as soon as a signed reading arrives, before the
                        ' calibration check below. It is therefore True even when the reading goes
                        ' to a calibration point.
                        bSupportConduct = True
                        ' The reading has a one-character prefix, a value and a unit code. For
                        ' "1-12.5+2" the split gives "1", "12.5" and "2": Val reads 12.5,
                        ' Integer.Parse reads unit 2, and because Chars(1) is "-" the value
                        ' becomes -12.5. Val reads "." as the decimal point regardless of culture,
                        ' and this branch does no comma swap.
                        Dim cond_Temps() As String = strData.Split(strCallibParam)
                        strResponseLine = cond_Temps(1)
                        Dim current_cond As Double = Val(strResponseLine)
                        strResponseLine = cond_Temps(2)
                        Dim units As Integer = Integer.Parse(strResponseLine)

                        If strData.Chars(1) = "-" Then
                            current_cond = -1 * current_cond
                        End If


                        ' While calibration point 1 to 5 is selected, the reading becomes that
                        ' point's conductance instead of a live value; 0 (none selected) or 6
                        ' and more fall through to the live display. The early Return leaves
                        ' m_bGuiUpdate False, so no refresh is flagged for this reply.
                        If m_nSelectedCalibPoint >= 1 AndAlso m_nSelectedCalibPoint < 6 Then
                            Dim CalibData As CalibrationData = m_CalibrationDataList(m_nSelectedCalibPoint - 1)
                            CalibData.m_aConductanceData = current_cond
                            m_CalibrationDataList(m_nSelectedCalibPoint - 1) = CalibData
                            TakeUserInputforConductivitycalib(True, True)
                            ForceCloseWaitDialog()
                            AddToLog("Conductance Data->" & m_CalibrationDataList(m_nSelectedCalibPoint - 1).m_aConductanceData.ToString())
                            m_bCmdIssued = False
                            Return
                        End If

                        ' The live path stores the unit and value and takes the graph value from
                        ' GetGraphValueForConductivity for that unit. It then marks the transducer
                        ' as updated with conductivity support and sets slot 2 to Cond.
                        conductivity_Cond.Unit = units
                        conductivity_Cond.Value = current_cond
                        conductivity_Cond.GraphDisplayValue = GetGraphValueForConductivity(conductivity_Cond.Unit, current_cond)
                        transducer_Cond.Conductivity = conductivity_Cond
                        transducer_Cond.IsDataUpdated = True
                        transducer_Cond.SupportConductivity = True
                        transducer_Cond.IsConductivityUpdate = True
                        Common.TransducerList(Common.CurrentTransID) = transducer_Cond
                        m_bCmdIssued = False
                        m_bGuiUpdate = True
                        m_GUIUpdateParamList(Common.CurrentTransID)(2) = GUIUpdateParam.Cond
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If
                    '-------------------Conductivity Temp-----------------

                Case "ConductTemp"
                    ' In non-English cultures "." is swapped for ","; the value parsed below is
                    ' switched back to "." because Val only understands ".". Both log lines show
                    ' the swapped text.
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("ConductTemp Received->" & strData)
                    ' The reading time is stamped as both the temperature and the level reading
                    ' time. The transducer's own CurrentLevelAndTemperatureTime is also set.
                    Common.CurrTemperatureReadingTime = DateTime.Now
                    Common.CurrLebelReadingTime = Common.CurrTemperatureReadingTime

                    AddToLog("CondTemp Received->" & strData)
                    Dim cond_Temps() As String = strData.Split(strCallibParam)
                    Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                    objTransducer.CurrentLevelAndTemperatureTime = DateTime.Now
                    strResponseLine = cond_Temps(1)
                    ' The unit code is converted from text by implicit assignment to an Integer.
                    ' Text that is not a number throws into the outer Catch.
                    Dim units As Integer = cond_Temps(2)
                    Dim current_temp As Double = Val(strResponseLine.Replace(",", "."))
                    If strData.Chars(1) = "-" Then
                        current_temp = -1 * current_temp
                    End If
                    ' Formatting with "#,###0.00" and parsing back in the current culture rounds
                    ' the temperature to two decimals, so 21.456 becomes 21.46. This happens after
                    ' the sign is applied.
                    Dim formattedConductTemp As String = current_temp.ToString("#,###0.00")
                    current_temp = Convert.ToDouble(formattedConductTemp)
                    Dim objTemperature As Temperature = objTransducer.Temperature
                    objTemperature.Unit = units
                    ' If the PCBTemp branch stored a board temperature above -900 for this
                    ' transducer, it replaces the probe reading. At or below -900 the probe value
                    ' is kept.
                    If m_PCBTempList(Common.CurrentTransID) > -900 Then
                        current_temp = m_PCBTempList(Common.CurrentTransID)
                    End If
                    objTemperature.Value = current_temp
                    ' The graph value is converted with GetTemperatureInCentigrade from the
                    ' reported unit when there is more than one transducer, or one after
                    ' m_bPreviouslyDisconnected was set. A single transducer otherwise graphs the
                    ' raw value in its own unit. PresAndTemp applies the same rule.
                    If (Common.TransducerList.Count > 1) Then
                        objTemperature.GraphDisplayValue = GetTemperatureInCentigrade(objTemperature.Unit, current_temp)
                    Else
                        If (Common.TransducerList.Count = 1 AndAlso m_bPreviouslyDisconnected) Then
                            objTemperature.GraphDisplayValue = GetTemperatureInCentigrade(objTemperature.Unit, current_temp)
                        Else
                            objTemperature.GraphDisplayValue = current_temp
                        End If
                    End If
                    objTransducer.Temperature = objTemperature
                    objTransducer.IsDataUpdated = True
                    Common.TransducerList(Common.CurrentTransID) = objTransducer
                    ' For calibration points below 6, the temperature is also kept in
                    ' m_aConductivityTemp at the zero-based slot m_nSelectedCalibPoint - 1, so
                    ' point 3 fills slot 2.
                    If m_nSelectedCalibPoint < 6 Then
                        m_aConductivityTemp(m_nSelectedCalibPoint - 1) = current_temp
                        AddToLog("Conductivity Temperature->" & m_aConductivityTemp(m_nSelectedCalibPoint - 1).ToString())
                    End If
                    m_bCmdIssued = False
                    m_bGuiUpdate = True
                    m_GUIUpdateParamList(Common.CurrentTransID)(1) = GUIUpdateParam.Level_Temp
                    If Not (strData.Contains("+") OrElse strData.Contains("-")) Then
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "PCBTemp"

                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("PCBTemp Received->" & strData)

                    ' "Interval" replies only release the command. A signed reply is used only
                    ' when it splits into exactly three pieces; otherwise the command is released
                    ' with no board temperature stored.
                    If strData.Contains("Interval") Then
                        m_bCmdIssued = False
                    ElseIf strData.Contains("+") OrElse strData.Contains("-") Then
                        Dim BoardTem() As String = strData.Split(strCallibParam)
                        Dim iBoardTempLen As Integer = BoardTem.Length
                        If iBoardTempLen = 3 Then
                            strResponseLine = BoardTem(1)
                            Dim board_temp As Double = System.Convert.ToDouble(strResponseLine)
                            Dim units As Integer = Integer.Parse(BoardTem(2))
                            Dim formattedBoardTemp As String = board_temp.ToString("#,##0.0")
                            board_temp = Convert.ToDouble(formattedBoardTemp)
                            If strData.Chars(1) = "-" Then
                                board_temp = -1 * board_temp
                            End If
                            ' ConductTemp and PresAndTemp compare this per-transducer value
                            ' against -900 to decide whether to override their probe temperature.
                            m_PCBTempList(Common.CurrentTransID) = board_temp
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "TOCCheck"
                    AddToLog("TOC Check Enabled Recived ->" & strData)
                    Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                    Dim strTOCEnabled As String = strData
                    ' Any "-" in the reply sets TOCEnabled. A reply without one leaves the
                    ' previous value, because this branch never sets it to False.
                    If strTOCEnabled.Contains("-") Then
                        objTransducer.TOCEnabled = True
                        Common.TransducerList(Common.CurrentTransID) = objTransducer
                    End If
                    m_bCmdIssued = False

                Case "PresAndTemp"
                    ' The reading times are stamped before the reply is checked, so an Interval or
                    ' failed reply still updates them.
                    Common.CurrTemperatureReadingTime = DateTime.Now
                    Common.CurrLebelReadingTime = Common.CurrTemperatureReadingTime
                    
                    AddToLog("PresAndTemp Received->" & strData)
                    If strData.Contains("Interval") Then
                        m_bCmdIssued = False
                    ElseIf (strData.Contains("+") OrElse strData.Contains("-")) Then

                        ' The reply has a one-character prefix followed by pressure, pressure unit
                        ' code, temperature and temperature unit code. Pieces 1 to 4 are read.
                        Dim pres_temps() As String = strData.Split(strCallibParam)
                        If pres_temps.Length > 3 Then
                            Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                            objTransducer.CurrentLevelAndTemperatureTime = DateTime.Now
                            strResponseLine = pres_temps(1)
                            Dim current_pressure As Double = Val(strResponseLine)
                            strResponseLine = pres_temps(2)
                            Dim units As Integer = Integer.Parse(strResponseLine)
                            Dim objPressure As Pressure = objTransducer.Pressure
                            ' The pressure unit is the last decimal digit of the code, so 12 gives
                            ' 2. The full code is not kept.
                            objPressure.Unit = units Mod 10
                            strResponseLine = pres_temps(3)
                            Dim current_temp As Double = Val(strResponseLine)
                            units = Integer.Parse(pres_temps(4))
                            ' Temperature is rounded to two decimals through the same format round
                            ' trip as in ConductTemp, before any sign is applied.
                            Dim formattedTemp As String = current_temp.ToString("#,###0.00")
                            current_temp = Convert.ToDouble(formattedTemp)
                            Dim objTemperature As Temperature = objTransducer.Temperature
                            objTemperature.Unit = units
                            ' The split drops the signs, so they are rebuilt from the count of "-"
                            ' in the whole reply. With no minus, both values stay positive; with
                            ' two, both become negative. With exactly one, Chars(1), right after
                            ' the prefix, decides whether the minus belongs to the pressure or to
                            ' the temperature. For "1+10.2+1-3.5+0" the count is 1 and Chars(1) is
                            ' "+", so the temperature becomes -3.5.
                            Dim occurence As Integer = CharCount(strData, "-", False)
                            If occurence = 1 Then
                                If strData.Chars(1) = "-" Then 'if there is a minus in front
                                    current_pressure = -1 * current_pressure
                                Else
                                    current_temp = -1 * current_temp
                                End If
                            ElseIf occurence = 2 Then
                                current_pressure = -1 * current_pressure
                                current_temp = -1 * current_temp
                            End If
                            ' As in ConductTemp, a board temperature above -900 replaces the probe
                            ' temperature. This happens after the sign logic, so the stored board
                            ' value keeps its own sign.
                            If m_PCBTempList(Common.CurrentTransID) > -900 Then
                                'use PCB temperature instead
                                current_temp = m_PCBTempList(Common.CurrentTransID)
                            End If

                            objPressure.Value = current_pressure
                            ' Pressure is graphed as the reported value with no unit conversion,
                            ' unlike temperature.
                            objPressure.GraphDisplayValue = current_pressure
                            objTransducer.Pressure = objPressure
                            objTemperature.Value = current_temp
                            If (Common.TransducerList.Count > 1) Then
                                objTemperature.GraphDisplayValue = GetTemperatureInCentigrade(objTemperature.Unit, current_temp)
                            Else
                                If (Common.TransducerList.Count = 1 AndAlso m_bPreviouslyDisconnected) Then
                                    objTemperature.GraphDisplayValue = GetTemperatureInCentigrade(objTemperature.Unit, current_temp)
                                Else
                                    objTemperature.GraphDisplayValue = current_temp
                                End If
                            End If
                            objTransducer.Temperature = objTemperature
                            objTransducer.IsDataUpdated = True
                            Common.TransducerList(Common.CurrentTransID) = objTransducer
                        End If
                        m_bCmdIssued = False
                        m_bGuiUpdate = True
                        m_GUIUpdateParamList(Common.CurrentTransID)(1) = GUIUpdateParam.Level_Temp
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "BattStatus"
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If

                    AddToLog("Battery Received->" & strData)
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        Dim strPressure() As String = strData.Split(strCallibParam)
                        If strPressure.Length > 3 Then

                            ' Piece 1 is the battery level, copied to both
                            ' Common.CurrentBattStatus and the transducer. Piece 2 is a type code:
                            ' 0, 1 and 2 map to None, Other and Alkalline, and any other code
                            ' keeps the previous type. Piece 3 is the capacity, and piece 4 is
                            ' stored unchanged as the install date text.
                            Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                            strResponseLine = strPressure(1)
                            Dim batteryLevel As Double
                            If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en" Then
                                batteryLevel = Convert.ToDouble(strResponseLine)
                            Else
                                batteryLevel = Convert.ToDouble(strResponseLine.Replace(".", ","))
                            End If

                            Common.CurrentBattStatus = batteryLevel
                            objTransducer.BatteryLevel = batteryLevel

                            Dim objBattery As BatteryInfo = objTransducer.Battery
                            Dim iBatteryType As Integer = Convert.ToInt16(strPressure(2))

                            If iBatteryType = 0 Then
                                objBattery.BatteryType = BatteryType.None
                            ElseIf iBatteryType = 1 Then
                                objBattery.BatteryType = BatteryType.Other
                            ElseIf iBatteryType = 2 Then
                                objBattery.BatteryType = BatteryType.Alkalline
                            End If
                            objBattery.Capacity = Convert.ToDouble(strPressure(3))
                            objBattery.DateInstalled = strPressure(4)
                            objTransducer.Battery = objBattery
                            objTransducer.IsDataUpdated = True
                            Common.TransducerList(Common.CurrentTransID) = objTransducer
                        End If
                        m_bCmdIssued = False
                        m_bGuiUpdate = True
                        m_GUIUpdateParamList(Common.CurrentTransID)(5) = GUIUpdateParam.Battery
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "MemStatus"
                    AddToLog("Memory Received->" & strData)
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        Dim strPressure() As String = strData.Split(strCallibParam)
                        If strPressure.Length > 2 Then
                            Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                            ' Piece 2 is the free memory count. It becomes a percentage by
                            ' dividing by a constant chosen from ModelNumber, which the PartNo
                            ' branch sets; for a model in the Case Else group, a count of 1081344
                            ' gives 50. Convert.ToInt32 then rounds halves to even, so 12.5 is
                            ' stored as 12.
                            strResponseLine = strPressure(2)
                            Dim MemEmpty = Convert.ToDouble(strResponseLine)
                            Dim Temp_Val As Double
                            Select Case objTransducer.ModelNumber
                                Case 551, 553, 561, 563, 571, 573
                                    Temp_Val = (MemEmpty / 4325376) * 100
                                Case 555, 565, 575, 585, 255, 275, 285, 288
                                    Temp_Val = (MemEmpty / 8257536) * 100
                                Case Else
                                    Temp_Val = (MemEmpty / 2162688) * 100
                            End Select
                            Common.CurrentMemStatus = Temp_Val
                            objTransducer.MemoryEmpty = Convert.ToInt32(Temp_Val)
                            objTransducer.IsDataUpdated = True
                            Common.TransducerList(Common.CurrentTransID) = objTransducer

                            ' Piece 1 is the memory wrap setting, assigned to a Boolean field
                            ' through VB's implicit string conversion.
                            Common.AutoLogParam.bMemoryWrap = strPressure(1)
                        End If
                        m_bCmdIssued = False
                        m_bGuiUpdate = True
                        m_GUIUpdateParamList(Common.CurrentTransID)(6) = GUIUpdateParam.Memory
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "Identify"
                    AddToLog("Identify->" & strData)
                    m_bCmdIssued = False

                Case "DateTime"
                    AddToLog("Data Time Received->" & strData)
                    ' The timestamp uses "_" between date and time, and replacing it with a space
                    ' lets Convert.ToDateTime read it in the current culture. The device and PC
                    ' times are both saved in Common, and the transducer time is kept as text
                    ' formatted "dd MMM yyy HH:mm:ss".
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        Dim strPressure() As String = strData.Split(strCallibParam)
                        If strPressure.Length > 1 Then
                            Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                            strResponseLine = strPressure(1)
                            strResponseLine = strResponseLine.Replace("_", " ")
                            Dim transducerTime As DateTime = Convert.ToDateTime(strResponseLine)
                            Common.CurrentDateTime = transducerTime
                            Common.CurrentPCTime = Now
                            objTransducer.TransducerTime = transducerTime.ToString("dd MMM yyy HH:mm:ss")
                            Dim pcTime As DateTime = DateTime.Now
                            ' The absolute difference decides synchronization, and under 30
                            ' seconds either way counts as synchronized. A device at 10:00:15
                            ' against a PC at 10:00:40 differs by 25 s and is synchronized; a
                            ' difference of 30 s or more is not.
                            Dim timeDiff As New TimeSpan
                            If (DateTime.Compare(pcTime, transducerTime) > 0) Then
                                timeDiff = pcTime.Subtract(transducerTime)
                            Else
                                timeDiff = transducerTime.Subtract(pcTime)
                            End If
                            If (timeDiff.TotalSeconds < 30) Then
                                objTransducer.IsSynchronized = True
                            Else
                                objTransducer.IsSynchronized = False
                            End If
                            objTransducer.IsDataUpdated = True
                            Common.TransducerList(Common.CurrentTransID) = objTransducer
                        End If
                        m_bCmdIssued = False
                        m_bGuiUpdate = True
                        m_GUIUpdateParamList(Common.CurrentTransID)(3) = GUIUpdateParam.Time
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "EraseMemory"
                    AddToLog("Erase Memory ->" & strData)
                    If strData.Contains("+") OrElse strData.Contains("-") Then
                        ' Substring(1) drops the one-character prefix, and only a remainder of
                        ' exactly "+0" counts as success. So "1+0" succeeds, while "1-0" or "1+1"
                        ' report that memory could not be erased. Success also runs
                        ' UpdateTestStatus for the current transducer, and both outcomes release
                        ' the command and refresh the memory slot.
                        Dim strTemp As String = strData.Substring(1)
                        If (strTemp = "+0") Then
                            UpdateTestStatus(Common.CurrentTransID)
                            SetStatusBarText(LangDef.LoadString("MemoryErasedTxt"), StatusBarAlarmLevel.AlarmLevel_Information)
                        Else
                            AddToLog("Can not Erase Memory")
                            SetStatusBarText(LangDef.LoadString("CantEraseMemoryTxt"), StatusBarAlarmLevel.AlarmLevel_Fatal)
                        End If
                        m_bCmdIssued = False
                        m_bGuiUpdate = True
                        m_GUIUpdateParamList(Common.CurrentTransID)(6) = GUIUpdateParam.Memory
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "BDT"

                    AddToLog("BDT ->" & strData)
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        ' The start time is the text after the first "=". It is written both to
                        ' Common.AutoLogParam and to the current test at index m_nCurrTestNumber -
                        ' 1, because test numbers start at 1. A signed reply without "=" changes
                        ' nothing but still refreshes the test status slot.
                        If strData.Contains("=") Then
                            Dim strBdt() As String = strData.Split("=")
                            Common.AutoLogParam.StartTime = strBdt(1)
                            Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                            Dim testParam As TestNormalParam = objTransducer(m_nCurrTestNumber - 1)
                            testParam.StartTime = strBdt(1)
                            objTransducer(m_nCurrTestNumber - 1) = testParam
                            Common.TransducerList(Common.CurrentTransID) = objTransducer
                        End If
                        m_bCmdIssued = False
                        m_bGuiUpdate = True
                        m_GUIUpdateParamList(Common.CurrentTransID)(7) = GUIUpdateParam.TestStatus
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "EDT"
                    AddToLog("EDT ->" & strData)
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        If strData.Contains("=") Then
                            ' Mirrors BDT for the end time, with the same one-based test index and
                            ' the same behaviour when "=" is absent.
                            Dim strEdt() As String = strData.Split("=")
                            Common.AutoLogParam.EndTime = strEdt(1)
                            Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                            Dim testParam As TestNormalParam = objTransducer(m_nCurrTestNumber - 1)
                            testParam.EndTime = strEdt(1)
                            objTransducer(m_nCurrTestNumber - 1) = testParam
                            Common.TransducerList(Common.CurrentTransID) = objTransducer
                        End If
                        m_bCmdIssued = False
                        m_bGuiUpdate = True
                        m_GUIUpdateParamList(Common.CurrentTransID)(7) = GUIUpdateParam.TestStatus
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "ST"
                    AddToLog("ST ->" & strData & "Test No-> " & strParamValue(1))
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        ' Convert.ToInt16 reads the test number from strParam, so "ST:3" becomes
                        ' index 2. The status is the first character after "=" in strData.
                        Dim iTestNo As Integer = Convert.ToInt16(strParamValue(1))
                        iTestNo = iTestNo - 1
                        Dim strStatus() As String = strData.Split("=")
                        Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                        Dim testParam As TestNormalParam = objTransducer(iTestNo)
                        testParam.TestCode = Convert.ToString(iTestNo + 1)

                        ' Status 0 and 1 (Vacant, Idle) mark the test as not downloadable with -1,
                        ' while 2, 3 and 4 (Pending, Active, Done) store its one-based number. Any
                        ' other digit leaves both the test entry and its downloadable slot
                        ' untouched, so the TestCode set above is not saved.
                        Select Case Convert.ToInt16(strStatus(1).Substring(0, 1))
                            Case 0
                                testParam.TestStatus = LogStatus.Vacant
                                objTransducer(iTestNo) = testParam
                                objTransducer.DownlodableTests(iTestNo) = -1
                            Case 1
                                testParam.TestStatus = LogStatus.Idle
                                objTransducer(iTestNo) = testParam
                                objTransducer.DownlodableTests(iTestNo) = -1
                            Case 2
                                testParam.TestStatus = LogStatus.Pending
                                objTransducer(iTestNo) = testParam
                                objTransducer.DownlodableTests(iTestNo) = iTestNo + 1
                            Case 3
                                testParam.TestStatus = LogStatus.Active
                                objTransducer(iTestNo) = testParam
                                objTransducer.DownlodableTests(iTestNo) = iTestNo + 1
                            Case 4
                                testParam.TestStatus = LogStatus.Done
                                objTransducer(iTestNo) = testParam
                                objTransducer.DownlodableTests(iTestNo) = iTestNo + 1
                        End Select
                        objTransducer.IsDataUpdated = True

                        ' The first two tests, indexes 0 and 1, are marked downloadable after the
                        ' status is applied. This overrides the -1 set for Vacant or Idle.
                        If iTestNo < 2 Then
                            objTransducer.DownlodableTests(iTestNo) = iTestNo + 1
                        End If
                        Common.TransducerList(Common.CurrentTransID) = objTransducer
                        m_bCmdIssued = False
                        m_bGuiUpdate = True
                        m_GUIUpdateParamList(Common.CurrentTransID)(7) = GUIUpdateParam.TestStatus
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "SCNS"

                    AddToLog("SCNS ->" & strData)
                    If strData.Contains("+") OrElse strData.Contains("-") Then
                        ' The scan count is the text after "=". Convert.ToInt32 throws on
                        ' non-numeric text, and a reply without "=" has no second piece and also
                        ' throws; both cases reach the outer Catch.
                        Dim noOfScans() As String = strData.Split("=")
                        Common.CurrentNumScan = Convert.ToInt32(noOfScans(1))
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "ReadScannedData"
                    AddToLog("ReadScannedData ->" & strData)
                    ' A pending serial error flag on DormeRex1 is cleared as soon as scanned data
                    ' arrives, before the reply is checked.
                    If DormeRex1.isSerialErrorReceived = True Then
                        DormeRex1.isSerialErrorReceived = False
                    End If
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        ' With an English culture the row goes through WriteAutoLogDataToCsv; any
                        ' other culture uses WriteAutoLogDataToSemi. Both receive the raw reply,
                        ' the transducer id and name, the MeasureParam letters of the current test
                        ' set by the Measurement branch, the high-speed transfer flag and the
                        ' transducer entry.
                        If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en" Then
                            m_objAutoLog.WriteAutoLogDataToCsv(strData, Common.CurrentTransID, Common.TransducerList(Common.CurrentTransID).TransducerName, Common.TransducerList(Common.CurrentTransID)(m_nCurrTestNumber - 1).MeasureParam, DormeRex1.bIsHighSpeedDataTransfer, Common.TransducerList(Common.CurrentTransID))
                        Else
                            m_objAutoLog.WriteAutoLogDataToSemi(strData, Common.CurrentTransID, Common.TransducerList(Common.CurrentTransID).TransducerName, Common.TransducerList(Common.CurrentTransID)(m_nCurrTestNumber - 1).MeasureParam, DormeRex1.bIsHighSpeedDataTransfer, Common.TransducerList(Common.CurrentTransID))
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "ChangeAddress"
                    AddToLog("ChangeAddress ->" & strData)
                    ' A valid reply is exactly one character, the new address. It is written to
                    ' the transducer picked in the form (m_nSelectedTransducerID), not to the one
                    ' resolved from TransAddress.
                    If strData.Length = 1 Then
                        Dim objTransducer As Transducer = Common.TransducerList(m_nSelectedTransducerID)
                        objTransducer.TransducerAddress = strData
                        Common.TransducerList(m_nSelectedTransducerID) = objTransducer
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "Measurement"
                    AddToLog("Autolog uplod : Measurement param ->" & strData)
                    ' The counter is reset before the reply is checked, so a failed reply leaves
                    ' it at 0.
                    DormeRex1.iMesCounter = 0
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        If strData.Contains("=") Then
                            Dim meas_parms() As String = strData.Split("=")
                            Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                            If (meas_parms.Length > 1) Then
                                ' All six measurement flags are cleared first, so only letters
                                ' present in this reply stay enabled. Each letter found among P,
                                ' T, B, V, C and E sets its flag and adds one to
                                ' DormeRex1.iMesCounter; for "+=PTC" the counter ends at 3, with
                                ' pressure, temperature and conductivity on. The letters are also
                                ' saved as MeasureParam on the current test.
                                Common.AutoLogParam.PressureMeasurement = False
                                Common.AutoLogParam.TemperatureMeasurement = False
                                Common.AutoLogParam.BoardTempMeasurement = False
                                Common.AutoLogParam.SupplyVoltMeasurement = False
                                Common.AutoLogParam.ConductivityMeasurement = False
                                Common.AutoLogParam.ExternalSupplyVoltMeasurement = False
                                If meas_parms(1).Contains("P") Then
                                    Common.AutoLogParam.PressureMeasurement = True
                                    DormeRex1.iMesCounter += 1
                                End If
                                If meas_parms(1).Contains("T") Then
                                    Common.AutoLogParam.TemperatureMeasurement = True
                                    DormeRex1.iMesCounter += 1
                                End If
                                If meas_parms(1).Contains("B") Then
                                    Common.AutoLogParam.BoardTempMeasurement = True
                                    DormeRex1.iMesCounter += 1
                                End If
                                If meas_parms(1).Contains("V") Then
                                    Common.AutoLogParam.SupplyVoltMeasurement = True
                                    DormeRex1.iMesCounter += 1
                                End If
                                If meas_parms(1).Contains("C") Then
                                    Common.AutoLogParam.ConductivityMeasurement = True
                                    DormeRex1.iMesCounter += 1
                                End If
                                If meas_parms(1).Contains("E") Then
                                    Common.AutoLogParam.ExternalSupplyVoltMeasurement = True
                                    DormeRex1.iMesCounter += 1
                                End If
                                Dim testParam As TestNormalParam = objTransducer(m_nCurrTestNumber - 1)
                                testParam.MeasureParam = meas_parms(1)
                                objTransducer(m_nCurrTestNumber - 1) = testParam
                                Common.TransducerList(Common.CurrentTransID) = objTransducer
                            End If
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "LogTestName"
                    AddToLog("Autolog TestName->" & strData)
                    ' The name defaults to a single space, which is stored whenever the reply has
                    ' no parentheses. With parentheses, the first and last characters of the text
                    ' after "=" are cut off, so "+=(Well A)" gives "Well A". On failure this
                    ' branch sets m_bInstResponseFailed without logging the reply.
                    Dim strTestName As String = " "
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        If strData.Contains("(") OrElse strData.Contains(")") Then
                            Dim meas_parms() As String = strData.Split("=")
                            If (meas_parms.Length > 1) Then
                                strTestName = meas_parms(1).Substring(1, meas_parms(1).Length - 2)
                            End If
                        End If
                        Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                        Dim testParam As TestNormalParam = objTransducer(m_nCurrTestNumber - 1)
                        testParam.TestName = strTestName
                        objTransducer(m_nCurrTestNumber - 1) = testParam
                        Common.TransducerList(Common.CurrentTransID) = objTransducer
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                    End If

                Case "ScanMethod"
                    AddToLog("Autolog ScanMethod : Measurement param ->" & strData)
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                        Dim meas_parms() As String = strData.Split("=")
                        If (meas_parms.Length > 1) Then
                            ' Codes 0 to 3 map to Linear, Linear_Average, Logarithmic and
                            ' EventBased in AutoLogParam. Other codes leave AutoLogParam.ScanType
                            ' unchanged, but the raw number is still stored on the current test.
                            Select Case Convert.ToInt16(meas_parms(1))
                                Case 0
                                    Common.AutoLogParam.ScanType = ScanType.Linear
                                Case 1
                                    Common.AutoLogParam.ScanType = ScanType.Linear_Average
                                Case 2
                                    Common.AutoLogParam.ScanType = ScanType.Logarithmic
                                Case 3
                                    Common.AutoLogParam.ScanType = ScanType.EventBased
                            End Select
                            Dim testParam As TestNormalParam = objTransducer(m_nCurrTestNumber - 1)
                            testParam.ScanType = Convert.ToInt16(meas_parms(1))
                            objTransducer(m_nCurrTestNumber - 1) = testParam
                            Common.TransducerList(Common.CurrentTransID) = objTransducer
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "ScanPeriod"
                    AddToLog("Autolog ScanPeriod : Measurement param ->" & strData)
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        Dim meas_parms() As String = strData.Split("=")
                        If (meas_parms.Length > 1) Then
                            ' The period is stored as the received text after "=", without numeric
                            ' conversion.
                            Common.AutoLogParam.Period = meas_parms(1)
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If


                Case "Averages"
                    AddToLog("Autolog Averages : Measurement param ->" & strData)
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        Dim meas_parms() As String = strData.Split("=")
                        If (meas_parms.Length > 1) Then
                            ' Convert.ToInt16 throws for text that is not a number or lies outside
                            ' the Int16 range, and the outer Catch logs it.
                            Common.AutoLogParam.AverageCount = Convert.ToInt16(meas_parms(1))
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If


                Case "DELP"
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("Autolog DELP : Measurement param ->" & strData)
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        Dim meas_parms() As String = strData.Split("=")
                        If (meas_parms.Length > 1) Then
                            If meas_parms(1) <> "" Then
                                Common.AutoLogParam.EventParam = "Level"
                                Common.AutoLogParam.Delta = GetValueFromPsiUnit(CType(Common.TransducerList(Common.CurrentTransID).Pressure.Unit, LevelUnit), Convert.ToDouble(meas_parms(1)))
                            End If
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "DELT"
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("Autolog DELT : Measurement param ->" & strData)
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        Dim meas_parms() As String = strData.Split("=")
                        If (meas_parms.Length > 1) Then
                            If meas_parms(1) <> "" Then
                                ' Works like DELP for a temperature event, using
                                ' GetTemperatureFromDegC and the transducer's temperature unit.
                                Common.AutoLogParam.EventParam = "Temperature"
                                Common.AutoLogParam.Delta = GetTemperatureFromDegC(Common.TransducerList(Common.CurrentTransID).Temperature.Unit, Convert.ToDouble(meas_parms(1)))
                            End If
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "DEFM"
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("Autolog DefaultScan :  ->" & strData)
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        Dim meas_parms() As String = strData.Split("=")
                        If (meas_parms.Length > 1) Then
                            If meas_parms(1) <> "" Then
                                ' The default scan count is stored only when the value after "="
                                ' is not empty.
                                Common.AutoLogParam.DefaultScans = Convert.ToInt32(meas_parms(1))
                            End If
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If


                Case "Broadcast"

                    AddToLog("Broadcast->" & strData)
                    Dim iTransId As Integer = 0
                    ' A broadcast names its sender in its first character, so the transducer id
                    ' comes from strData rather than TransAddress. The full text goes to
                    ' SetAlarmWarningStatus.
                    iTransId = GetTransIdFromAddress(strData.Substring(0, 1))
                    SetAlarmWarningStatus(strData, iTransId)

                Case "BRDLOG"
                    AddToLog("BRDLOG param ->" & strData)
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        Dim meas_parms() As String = strData.Split("=")
                        If (meas_parms.Length > 1) Then
                            ' The value acts as two flags: 0 sets neither, 1 the normal log only,
                            ' 2 the alarm log only, and 3 both. Any other text leaves both flags
                            ' as they were.
                            Select Case meas_parms(1)
                                Case "0"
                                    Common.AutoLogParam.bBroadcastAlarmLog = False
                                    Common.AutoLogParam.bBroadcastNormalLog = False
                                Case "1"
                                    Common.AutoLogParam.bBroadcastAlarmLog = False
                                    Common.AutoLogParam.bBroadcastNormalLog = True
                                Case "2"
                                    Common.AutoLogParam.bBroadcastAlarmLog = True
                                    Common.AutoLogParam.bBroadcastNormalLog = False
                                Case "3"
                                    Common.AutoLogParam.bBroadcastAlarmLog = True
                                    Common.AutoLogParam.bBroadcastNormalLog = True
                            End Select
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "WRNALM"
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("WRNALM->" & strData)
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        Dim meas_parms() As String = strData.Split("=")
                        If (meas_parms.Length > 1) Then
                            ' bAlarmScanEnable gates PERWB, WARNLO, WARNHI, ALMLO and ALMHI, which
                            ' store their values only when it equals 1. This reply must therefore
                            ' be processed before theirs, or their values are dropped while the
                            ' command is still released.
                            Common.AutoLogParam.bAlarmScanEnable = Convert.ToInt32(meas_parms(1))
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If

                Case "PERWB"
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("PERWB->" & strData)
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        Dim meas_parms() As String = strData.Split("=")
                        If (meas_parms.Length > 1) Then
                            If Common.AutoLogParam.bAlarmScanEnable = 1 Then
                                ' The alarm scan period is stored as the received text, only while
                                ' alarm scanning is enabled.
                                Common.AutoLogParam.AlarmScanPeriod = meas_parms(1)
                            End If
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If
                Case "WARNLO"
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("WARNLO->" & strData)
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        Dim meas_parms() As String = strData.Split("=")
                        If (meas_parms.Length > 1) Then
                            If Common.AutoLogParam.bAlarmScanEnable = 1 Then
                                Common.AutoLogParam.LevelWarnLo = Convert.ToDouble(meas_parms(1))
                            End If
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If
                Case "WARNHI"
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("WARNHI->" & strData)
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        Dim meas_parms() As String = strData.Split("=")
                        If (meas_parms.Length > 1) Then
                            If Common.AutoLogParam.bAlarmScanEnable = 1 Then
                                ' High warning level, parsed and gated the same way as WARNLO.
                                Common.AutoLogParam.LevelWarnHi = Convert.ToDouble(meas_parms(1))
                            End If
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If
                Case "ALMLO"
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("ALMLO->" & strData)
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        Dim meas_parms() As String = strData.Split("=")
                        If (meas_parms.Length > 1) Then
                            If Common.AutoLogParam.bAlarmScanEnable = 1 Then
                                ' Low alarm level, parsed and gated the same way as WARNLO.
                                Common.AutoLogParam.LevelAlarmLo = Convert.ToDouble(meas_parms(1))
                            End If
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If
                Case "ALMHI"
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("ALMHI->" & strData)
                    If (strData.Contains("+") OrElse strData.Contains("-")) Then
                        Dim meas_parms() As String = strData.Split("=")
                        If (meas_parms.Length > 1) Then
                            If Common.AutoLogParam.bAlarmScanEnable = 1 Then
                                ' High alarm level, parsed and gated the same way as WARNLO.
                                Common.AutoLogParam.LevelAlarmHi = Convert.ToDouble(meas_parms(1))
                            End If
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                        AddToLog(TransAddress & ":" & strData)
                    End If
                Case "BaudRate"
                    AddToLog("BaudRate ->" & strData)
                    m_bCmdIssued = False

                Case "DiscoverException"
                    AddToLog("-------Discover Transducer----->" & strData)
                    m_bCmdIssued = False

                Case "FieldOffset"
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("FieldOffset->" & strData)
                    If strData.Contains("+") OrElse strData.Contains("-") Then
                        ' The sign is the character at the index equal to the length of the first
                        ' piece, which is the separator that followed it. For "1-2.5" the first
                        ' piece "1" has length 1 and strData(1) is "-", so the offset becomes
                        ' -2.5.
                        Dim strPressure() As String = strData.Split(strCallibParam)
                        If strPressure.Length > 1 Then
                            Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                            Dim objFieldOffset As FieldOffset = objTransducer.FieldOffset
                            objFieldOffset.Value = Double.Parse(strPressure(1))
                            If (strData(strPressure(0).Length) = "-") Then
                                objFieldOffset.Value = objFieldOffset.Value * (-1)
                            End If
                            Dim units As Integer
                            ' The unit is taken from m_ConfigTransducerList only when that list
                            ' exists. A unit other than 1 scales the value by
                            ' GetConversionCoeffs(units), so a coefficient of 2 turns -2.5 into
                            ' -5. With no config list, the unit and value stay as parsed.
                            If (m_ConfigTransducerList IsNot Nothing) Then
                                units = m_ConfigTransducerList(Common.CurrentTransID).FieldOffset.Unit
                                If units <> 1 Then
                                    objFieldOffset.Value = objFieldOffset.Value * GetConversionCoeffs(units)
                                End If
                                objFieldOffset.Unit = units
                            End If
                            objTransducer.FieldOffset = objFieldOffset
                            Common.TransducerList(Common.CurrentTransID) = objTransducer
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                    End If

                Case "SleepMode"

                    AddToLog("SleepMode->" & strData)
                    If strData.Contains("+") OrElse strData.Contains("-") Then
                        Dim strPressure() As String = strData.Split(strCallibParam)
                        If strPressure.Length > 1 Then
                            Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                            ' "1" enables and "0" disables sleep mode; any other text leaves the
                            ' setting unchanged.
                            If strPressure(1) = "1" Then
                                objTransducer.SleepModeEnabled = True
                            ElseIf strPressure(1) = "0" Then
                                objTransducer.SleepModeEnabled = False
                            End If
                            Common.TransducerList(Common.CurrentTransID) = objTransducer

                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                    End If

                Case "LevelUnit"
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("LevelUnit->" & strData)
                    If strData.Contains("+") OrElse strData.Contains("-") Then
                        Dim strPressure() As String = strData.Split(strCallibParam)
                        If strPressure.Length > 2 Then
                            Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                            Dim pres As Pressure = objTransducer.Pressure
                            Dim unitold As Integer
                            unitold = pres.Unit
                            ' Piece 1 is the pressure unit code and piece 2 the precision. A
                            ' changed unit sets Graph.m_bPressureUnitChanged; this branch only
                            ' sets that flag and never clears it.
                            pres.Unit = Integer.Parse(strPressure(1))
                            pres.Precision = Integer.Parse(strPressure(2))
                            objTransducer.Pressure = pres
                            Common.TransducerList(Common.CurrentTransID) = objTransducer
                            If pres.Unit <> unitold Then
                                Graph.m_bPressureUnitChanged = True
                            End If
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                    End If

                Case "TempUnit"
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If

                    AddToLog("TempUnit->" & strData)

                    If strData.Contains("+") OrElse strData.Contains("-") Then
                        Dim strPressure() As String = strData.Split(strCallibParam)
                        If strPressure.Length > 1 Then
                            Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                            Dim temp As Temperature = objTransducer.Temperature
                            Dim unitold As Integer
                            unitold = temp.Unit
                            ' Works like LevelUnit for the temperature unit, setting
                            ' Graph.m_bTemperatureUnitChanged only when the code differs from the
                            ' stored one.
                            temp.Unit = Integer.Parse(strPressure(1))
                            objTransducer.Temperature = temp
                            Common.TransducerList(Common.CurrentTransID) = objTransducer
                            If temp.Unit <> unitold Then
                                Graph.m_bTemperatureUnitChanged = True
                            End If
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                    End If

                Case "SetCondUnit"
                    AddToLog("SetCondUnit->" & strData)
                    m_bCmdIssued = False

                Case "GetCondUnit"
                    AddToLog("GetCondUnit->" & strData)
                    If strData.Contains("+") OrElse strData.Contains("-") Then
                        Dim strCondDetail() As String = strData.Split(strCallibParam)
                        If strCondDetail.Length >= 2 Then
                            Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                            Dim objConductivity As Conductivity = objTransducer.Conductivity
                            Dim unitold As Integer
                            unitold = objConductivity.Unit
                            ' Works like LevelUnit for the conductivity unit, setting
                            ' Graph.m_bCondUnitChanged only when the code differs.
                            objConductivity.Unit = Integer.Parse(strCondDetail(1))
                            objTransducer.Conductivity = objConductivity
                            Common.TransducerList(Common.CurrentTransID) = objTransducer
                            If objConductivity.Unit <> unitold Then
                                Graph.m_bCondUnitChanged = True
                            End If
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                    End If

                Case "SetCondRange"
                    AddToLog("SetCondRange->" & strData)
                    m_bCmdIssued = False

                Case "GetCondRange"
                    AddToLog("GetCondRange->" & strData)
                    If strData.Contains("+") OrElse strData.Contains("-") Then
                        Dim strCondDetail() As String = strData.Split(strCallibParam)
                        If strCondDetail.Length >= 2 Then
                            Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                            Dim objConductivity As Conductivity = objTransducer.Conductivity
                            ' The conductivity range code is stored as parsed, and no change flag
                            ' is raised.
                            objConductivity.Range = Integer.Parse(strCondDetail(1))
                            objTransducer.Conductivity = objConductivity
                            Common.TransducerList(Common.CurrentTransID) = objTransducer
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                    End If

                Case "ScaleFactor"
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("ScaleFactor->" & strData)
                    If strData.Contains("Interval") Then
                        m_bCmdIssued = False
                    ElseIf strData.Contains("+") OrElse strData.Contains("-") Then
                        ' Three signed values follow the prefix: slope, offset and field offset.
                        ' Each sign sits just before its value, at an index found by adding the
                        ' lengths of the earlier pieces plus one per earlier separator. For
                        ' "1+2.0-0.5+1.25" the checks read index 1 ("+"), 5 ("-") and 9 ("+"),
                        ' giving slope 2.0, offset -0.5 and field offset 1.25.
                        Dim strSfo() As String = strData.Split(strCallibParam)
                        If strSfo.Length > 3 Then
                            Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                            Dim objUserUnit As UserUnit = objTransducer.UserUnit
                            Dim objFieldOffset As FieldOffset = objTransducer.FieldOffset
                            objUserUnit.Slope = Double.Parse(strSfo(1))
                            objUserUnit.Offset = Double.Parse(strSfo(2))
                            objFieldOffset.Value = Double.Parse(strSfo(3))
                            If (strData(strSfo(0).Length)) = "-" Then
                                objUserUnit.Slope = objUserUnit.Slope * (-1)
                            End If
                            If (strData(strSfo(0).Length + strSfo(1).Length + 1)) = "-" Then
                                objUserUnit.Offset = objUserUnit.Offset * (-1)
                            End If
                            If (strData(strSfo(0).Length + strSfo(1).Length + strSfo(2).Length + 2) = "-") Then
                                objFieldOffset.Value = objFieldOffset.Value * (-1)
                            End If
                            Dim units As Integer
                            ' The field offset unit is handled as in the FieldOffset branch: it
                            ' comes from the config list when one exists, and the value is scaled
                            ' for units other than 1.
                            If m_ConfigTransducerList IsNot Nothing Then
                                units = m_ConfigTransducerList(Common.CurrentTransID).FieldOffset.Unit
                                If units <> 1 Then
                                    objFieldOffset.Value = objFieldOffset.Value * GetConversionCoeffs(units)
                                End If
                                objFieldOffset.Unit = units
                            End If
                            objTransducer.UserUnit = objUserUnit
                            objTransducer.FieldOffset = objFieldOffset
                            Common.TransducerList(Common.CurrentTransID) = objTransducer
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                    End If

                Case "PartNo"
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("PartNo->" & strData)
                    If strData.Contains("+") OrElse strData.Contains("-") Then
                        ' Split on "+" only, so the part number is the text after the first "+".
                        ' Its first three characters are the model, and a failed UInt32.TryParse
                        ' leaves modelNo at 0.
                        Dim PartNo() As String = strData.Split("+")
                        Dim strLowerVal As String
                        Dim strHigherVal As String
                        If PartNo.Length > 1 Then
                            Dim modelNo As UInt32
                            Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                            modelNo = Nothing
                            UInt32.TryParse(PartNo(1).Substring(0, 3), modelNo)
                            objTransducer.ModelNumber = modelNo
                            Dim objConductivity As Conductivity = objTransducer.Conductivity
                            ' Models 585, 285 and 288 turn conductivity support and display on;
                            ' any other model, including 0, turns both off. The ModelNumber stored
                            ' above is what MemStatus uses to pick its memory divisor.
                            If modelNo = 585 Or modelNo = 285 Or modelNo = 288 Then
                                objTransducer.SupportConductivity = True
                                objConductivity.DisplayConductivity = True
                                objTransducer.Conductivity = objConductivity
                            Else
                                objTransducer.SupportConductivity = False
                                objConductivity.DisplayConductivity = False
                                objTransducer.Conductivity = objConductivity
                            End If
                            ' The characters after the model carry the pressure range. A "-" at
                            ' index 4 or 5 sets indicitior. When neither holds, indicitior is 4
                            ' and bNewPartNumber is True.
                            If PartNo(1).Length > 3 Then   'PartNO has pressure info
                                Dim indicitior As Integer
                                Dim bNewPartNumber As Boolean = False
                                indicitior = 5
                                If PartNo(1).Substring(4, 1) = "-" Then
                                    indicitior = 4
                                ElseIf PartNo(1).Substring(5, 1) = "-" Then
                                    indicitior = 5
                                Else
                                    indicitior = 4
                                    bNewPartNumber = True
                                End If

                                strHigherVal = SetLevelHigherRange(PartNo(1), indicitior, bNewPartNumber)
                                strLowerVal = SetLevelLowerRange(PartNo(1), indicitior, bNewPartNumber)

                                If IsReferenceAbsolute(PartNo(1), indicitior) Then
                                    objTransducer.HasAbsoluteSensor = True
                                    PartNo(1) = strLowerVal & " " & LangDef.LoadString("ToText") & " " & strHigherVal & " " & LangDef.LoadString("PSIATxt")
                                Else
                                    objTransducer.HasAbsoluteSensor = False
                                    PartNo(1) = strLowerVal & " " & LangDef.LoadString("ToText") & " " & strHigherVal & " " & LangDef.LoadString("PSIGTxt")
                                End If

                                objTransducer.PressureRange = PartNo(1)
                                objTransducer.HighPressureRange = Convert.ToDouble(strHigherVal)
                                objTransducer.LowPressureRange = Convert.ToDouble(strLowerVal)

                            End If
                            Common.TransducerList(Common.CurrentTransID) = objTransducer
                        End If
                    End If

                    ' The command is released here even when the reply has no sign; this branch
                    ' never sets m_bInstResponseFailed.
                    m_bCmdIssued = False

                Case "UserUnit"
                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("UserUnit->" & strData)
                    If strData.Contains("+") OrElse strData.Contains("-") Then

                        ' Works like ScaleFactor with only slope and offset. For "1+2.0-0.5" the
                        ' sign checks read index 1 and index 5, giving slope 2.0 and offset -0.5.
                        Dim strSfo() As String = strData.Split(strCallibParam)
                        If strSfo.Length > 1 Then
                            Dim objTransducer As Transducer = Common.TransducerList(Common.CurrentTransID)
                            Dim objUserUnit As UserUnit = objTransducer.UserUnit
                            objUserUnit.Slope = Double.Parse(strSfo(1))
                            objUserUnit.Offset = Double.Parse(strSfo(2))
                            If (strData(strSfo(0).Length)) = "-" Then
                                objUserUnit.Slope = objUserUnit.Slope * (-1)
                            End If
                            If (strData(strSfo(0).Length + strSfo(1).Length + 1)) = "-" Then
                                objUserUnit.Offset = objUserUnit.Offset * (-1)
                            End If
                            objTransducer.UserUnit = objUserUnit
                            Common.TransducerList(Common.CurrentTransID) = objTransducer
                        End If
                        m_bCmdIssued = False
                    Else
                        m_bInstResponseFailed = True
                    End If


                Case "SolCalib"
                    AddToLog("SolCalib->" & strData)
                    m_bCmdIssued = False

                Case "CondCalLogNo"
                    AddToLog("CondCalLogNo->" & strData)
                    If strData.Contains("+") OrElse strData.Contains("-") Then
                        Dim strSfo() As String = strData.Split(strCallibParam)
                        ' The calibration log count is the piece after the first sign, parsed with
                        ' Integer.Parse.
                        m_CondCalLogNumber = Integer.Parse(strSfo(1))
                    End If
                    m_bCmdIssued = False

                Case "GetCalLogDateTime"

                    AddToLog("GetCalLogDateTime->" & strData)
                    If strData.Contains("+") OrElse strData.Contains("-") Then
                        Dim strSfo() As String = strData.Split(strCallibParam)
                        ' The date text is stored in the entry at m_CurrentLogNoIndex, so that
                        ' index must be set before this reply is handled.
                        m_CalLogInfoList(m_CurrentLogNoIndex).strDateTime = strSfo(1)
                    End If
                    m_bCmdIssued = False

                Case "GetCalPointvalue"

                    If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
                        strData = strData.Replace(".", ",")
                    End If
                    AddToLog("GetCalPointvalue->" & strData)

                    Try
                        If strData.Contains("+") OrElse strData.Contains("-") Then


                            ' The split drops signs, so every "+" and "-" is first collected in
                            ' order. The first sign is the prefix's separator, so sign(i) is the
                            ' sign of piece i + 1. Pieces 1 to 3 get "-" put back when their sign
                            ' was "-"; for "0+1.5-2.0+3.1" the pieces become "1.5", "-2.0" and
                            ' "3.1".
                            Dim sign(3) As Char
                            Dim i As Integer = 0
                            For Each c As Char In strData
                                If (c = "+" OrElse c = "-") Then
                                    sign(i) = c
                                    i = i + 1
                                End If
                            Next

                            Dim strSfo() As String = strData.Split(strCallibParam)

                            For i = 0 To 2
                                If (sign(i) = "-") Then
                                    strSfo(i + 1) = "-" & strSfo(i + 1)
                                End If
                            Next

                            ' The three values are stored as text in row m_CurrentCalPointIndex of
                            ' the current log's strCalPoints, so both indexes must be set before
                            ' the reply arrives.
                            m_CalLogInfoList(m_CurrentLogNoIndex).strCalPoints(m_CurrentCalPointIndex, 0) = strSfo(1)
                            m_CalLogInfoList(m_CurrentLogNoIndex).strCalPoints(m_CurrentCalPointIndex, 1) = strSfo(2)
                            m_CalLogInfoList(m_CurrentLogNoIndex).strCalPoints(m_CurrentCalPointIndex, 2) = strSfo(3)

                        End If
                        m_bCmdIssued = False
                    Catch ex As Exception
                        m_bCmdIssued = False
                        AddToLog("GetCalPointvalue Exception->" & ex.ToString())
                    End Try


                Case "AddToLog"
                    ' Logged with the CommandSend prefix and leaves the command state unchanged.
                    AddToLog("CommandSend->" & strData)

                Case Else
                    ' An unknown reply name is logged with its full strParam and releases the
                    ' command.
                    AddToLog(strParam & "else case->" & strData)
                    m_bCmdIssued = False
            End Select
        Catch ex As Exception
            LogExceptionInfo(ex)
            m_bCmdIssued = False
        End Try

    End Sub

#End Region

End Class
