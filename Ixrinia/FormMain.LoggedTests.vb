' Starts, ends and reads back logged tests on transducers, and pulls range values out of
' part-number strings. The public entry points check m_bCommandInProgress. If it is clear, they
' set it, run the work and clear it again. If it is set, they queue a
' "Name:TransducerID:TestNumber" string in m_astrCmdStringList and enable TimerOtherCmd so the
' request can run later. The work methods send fixed sequences of set or get commands through
' SendNormalCommandToSetData or SendNormalCommandToGetData, addressed by the transducer's
' TransducerAddress. They also store the test number in m_nCurrTestNumber, which MeasureParam
' reads back.
Imports TransducerDisplayControl
Imports Ixrinia.Common
Imports Ixrinia.Common.clsFilePath
Imports System.Resources
Imports System.Globalization
Imports System.Threading
Imports System.IO.IsolatedStorage
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports System.Drawing
Imports System.DirectoryServices
Imports System.Math
Imports System.Net.Sockets
Imports Mindteck.Utilities


Partial Public Class FormMain
    Inherits System.Windows.Forms.Form


#Region "Declarations"

#End Region



#Region "UI Related Events"

    ''' <summary>
    ''' Ends a test, or queues the request when another command is running. For transducer 2 and
    ''' test 5, the queued entry is "StopActiveTest:2:5". It is added only when FindList reports no
    ''' existing match for "StopActiveTest".
    ''' </summary>
    Public Sub SetTestEndTime(ByVal TransducerID As Integer, ByVal TestNumber As Integer)
        Try
            If Not m_bCommandInProgress Then
                Try
                    m_bCommandInProgress = True
                    StopActiveTest(TransducerID, TestNumber)
                    ' The sleep happens while m_bCommandInProgress is still set, so any call that
                    ' arrives during the stop sequence and this pause goes to the queue instead of
                    ' running at once.
                    System.Threading.Thread.Sleep(UIUPDATETIME)

                    m_bCommandInProgress = False

                Catch ex As Exception
                    Me.LogExceptionInfo(ex)
                    FormWait.CloseWaitDialog()
                End Try
            Else
                ' The TimerOtherCmd tick works through the queue. m_bSendOtherCommand marks that
                ' queued work is waiting.
                If Common.FindList(m_astrCmdStringList, "StopActiveTest") = False Then
                    m_astrCmdStringList.Add(String.Concat("StopActiveTest:", TransducerID.ToString(), ":", TestNumber.ToString()))
                    m_bSendOtherCommand = True
                    TimerOtherCmd.Enabled = True
                End If
            End If
        Catch ex As Exception
            Me.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stops a running test in a fixed order. It sends the date/time, disables the test, writes a
    ''' fixed end time under TestNumber, chooses and enables the next test, then asks for the log
    ''' status. It does not touch m_bCommandInProgress; callers such as SetTestEndTime guard it.
    ''' </summary>
    Public Sub StopActiveTest(ByVal TransducerID As Integer, ByVal TestNumber As Integer)
        Try
            Me.SendDateTimeCommand(TransducerID, True)

            ' Records the culture in the log. Formatting elsewhere in this class depends on the
            ' current culture.
            AddToLog("*************************** Culture = " & System.Globalization.CultureInfo.CurrentCulture.Name & "********************************")
            ' This literal is sent as-is as the data for the EndTime set command. It does not
            ' depend on the current time or culture.
            Dim strCommand As String = "2000/01/01_00:00:00"
            'Set End Time to  "sampe as startup time"
            m_nCurrTestNumber = TestNumber 'The EndTime reply is filed under this test
            ' DisableTest goes out before the EndTime write, and EnableTest goes out only after
            ' SetNextTestToEnable has run.
            SendNormalCommandToSetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.DisableTest, "", "")
            SendNormalCommandToSetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.EndTime, TestNumber.ToString(), strCommand)

            SetNextTestToEnable(TransducerID, TestNumber.ToString())
            ' After SetNextTestToEnable, the first entry's TestCode in TestNormalParamList is
            ' enabled. When the list is empty, test code "0" is sent instead.
            If TestNormalParamList.Count > 0 Then
                SendNormalCommandToSetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.EnableTest, TestNormalParamList(0).TestCode, "")
            Else
                SendNormalCommandToSetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.EnableTest, "0", "")
            End If

            ' Blocks the calling thread for one second before the log status request. A stop
            ' started through SetTestEndTime therefore takes at least one second plus
            ' UIUPDATETIME.
            System.Threading.Thread.Sleep(1000)
            SendLogTestStatusCommand(TransducerID, TestNumber, True)
        Catch ex As Exception
            Me.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a pending test under the wait dialog, then opens the edit dialog for the same test.
    ''' When busy, it queues "StartPendingTest:ID:Test" and closes Test before enabling
    ''' TimerOtherCmd.
    ''' </summary>
    Public Sub SetTestStartTime(ByVal TransducerID As Integer, ByVal TestNumber As Integer)
        Try
            If Not m_bCommandInProgress Then
                Try

                    m_bCommandInProgress = True
                    ' The first wait dialog covers only the command exchange. It is closed before
                    ' the pause, and a second one is opened around ShowEditTestDlg.
                    FormWait.ShowWaitDialog()
                    StartPendingTest(TransducerID, TestNumber)
                    FormWait.CloseWaitDialog()
                    System.Threading.Thread.Sleep(UIUPDATETIME)

                    FormWait.ShowWaitDialog()
                    ' Opens the edit view for the test just started, using
                    ' LogStatusViewType.EditLog.
                    ShowEditTestDlg(TransducerID, LogStatusViewType.EditLog, TestNumber, False)
                    m_bCommandInProgress = False
                Catch ex As Exception
                    Me.LogExceptionInfo(ex)
                    FormWait.CloseWaitDialog()
                End Try
            Else
                If Common.FindList(m_astrCmdStringList, "StartPendingTest") = False Then
                    m_astrCmdStringList.Add(String.Concat("StartPendingTest:", TransducerID.ToString(), ":", TestNumber.ToString()))
                    m_bSendOtherCommand = True
                    ' Test is closed only on the queued path, and only when the request was
                    ' actually added.
                    Test.Close()
                    TimerOtherCmd.Enabled = True
                End If
            End If
        Catch ex As Exception
            Me.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the begin-time data "0_0:0:0" under the test number, then enables that test. The
    ''' begin time must be written before EnableTest is sent. Exceptions are logged and not
    ''' rethrown, so a failed first send skips the enable.
    ''' </summary>
    Public Sub StartPendingTest(ByVal TransducerID As Integer, ByVal TestNumber As Integer)
        Try
            Dim strCommand As String = "0_0:0:0"
            AddToLog("StartPendingTest()------>test start time command send")
            Me.SendNormalCommandToSetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.BeginTime, TestNumber.ToString(), strCommand)

            AddToLog("StartPendingTest()------>test enable command send")
            Me.SendNormalCommandToSetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.EnableTest, TestNumber.ToString(), "")
        Catch ex As Exception
            Me.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' TestNumber arrives as a String and is converted to Integer when ShowTestSummary is called. A
    ''' non-numeric value throws at that call, and the exception is logged by this method's handler.
    ''' When busy, the request is queued as "TestSummary:ID:Test".
    ''' </summary>
    Public Sub GetTestSummary(ByVal TransducerID As Integer, ByVal TestNumber As String)
        Try
            If Not m_bCommandInProgress Then
                m_bCommandInProgress = True
                ShowTestSummary(TransducerID, TestNumber)
                m_bCommandInProgress = False
            Else
                If Common.FindList(m_astrCmdStringList, "TestSummary") = False Then
                    m_astrCmdStringList.Add(String.Concat("TestSummary:", TransducerID.ToString(), ":", TestNumber.ToString()))
                    m_bSendOtherCommand = True
                    TimerOtherCmd.Enabled = True
                End If
            End If
        Catch ex As Exception
            Me.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Works like GetTestSummary, but runs the display-free summary used after ending an active
    ''' test. Its queue key is "TestSummaryForEndActive".
    ''' </summary>
    Public Sub GetTestSummaryThroughEndActive(ByVal TransducerID As Integer, ByVal TestNumber As String)
        Try
            If Not m_bCommandInProgress Then
                m_bCommandInProgress = True
                DisplayTestSummaryForEndActiveTest(TransducerID, TestNumber)
                m_bCommandInProgress = False
            Else
                If Common.FindList(m_astrCmdStringList, "TestSummaryForEndActive") = False Then
                    m_astrCmdStringList.Add(String.Concat("TestSummaryForEndActive:", TransducerID.ToString(), ":", TestNumber.ToString()))
                    m_bSendOtherCommand = True
                    TimerOtherCmd.Enabled = True
                End If
            End If
        Catch ex As Exception
            Me.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads every setting of one test from the transducer and then shows TestSetupWizard in edit
    ''' mode for it. The wait dialog stays open from the first request until just before the wizard
    ''' is added to the container.
    ''' </summary>
    Private Sub ShowTestSummary(ByVal TransducerID As Integer, ByVal TestNumber As Integer)
        Try

            SetStatusBarText(LangDef.LoadString("TestStatusCmdSendTxt") & TestNumber, FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
            FormWait.ShowWaitDialog()
            ' Set before any request goes out, so replies and MeasureParam refer to this test.
            m_nCurrTestNumber = TestNumber 'For updating Measurement at same test 

            ' Per-test requests pass the test number as text. The board-level requests further
            ' down pass 0 instead.
            SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.TestName, TestNumber.ToString(), "", 0, True)

            SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.BeginTime, TestNumber.ToString(), "", 0, True)
            SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.EndTime, TestNumber.ToString(), "", 0, True)

            SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.ParamToMeasure, TestNumber.ToString(), "", 0, True)
            SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.ScanType, TestNumber.ToString(), "", 0, True)
            SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.ScanPeriod, TestNumber.ToString(), "", 0, True)
            ' The branch reads Common.AutoLogParam.ScanType at this point, after the ScanType
            ' request above. Linear_Average adds the Average request, EventBased adds DeltaP,
            ' DeltaT and DefMeasmtCount, and any other scan type adds neither set.
            If Me.Common.AutoLogParam.ScanType = Ixrinia.Common.ScanType.Linear_Average Then
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.Average, TestNumber.ToString(), "", 0, True)
            ElseIf Me.Common.AutoLogParam.ScanType = Ixrinia.Common.ScanType.EventBased Then
                'for cmd 0x3A being sent twice, once for deltaP and once for CORROSION AND EROSION, they r slot 0 and 1
                AddToLog("ShowTestSummary()------>test DeltaP command send")
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.DeltaP, TestNumber.ToString(), "", 0, True)
                AddToLog("ShowTestSummary()------>test DeltaT command send")
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.DeltaT, TestNumber.ToString(), "", 0, True)
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.DefMeasmtCount, TestNumber.ToString(), "", 0, True)
            End If

            ' Board-level values (BrdLog, WarnAlarm, BandScanPeriod and the four limits) are
            ' requested only when exactly one transducer is in the list. With two or more
            ' transducers these requests are skipped.
            If Me.Common.TransducerList.Count = 1 Then

                'Set Tag Number(Board Log Here)

                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.BrdLog, 0, "", 0, True)
                'Set Warning and Alarm limit

                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.WarnAlarm, 0, "", 0, True)
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.BandScanPeriod, 0, "", 0, True)


                'Set Warning and Alarm limit
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.WarnLow, 0, "", 0, True)
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.WarnHigh, 0, "", 0, True)
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.AlarmLow, 0, "", 0, True)
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.AlarmHigh, 0, "", 0, True)

            End If


            ' Memory is requested for every summary, whatever the transducer count.
            SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.Memory, 0, "", 0, True)

            ' Builds the test code from the number: test 3 becomes "T3".
            Common.AutoLogParam.TestCode = "T" & TestNumber

            FormMainContainer.ClearContainer()
            ' Test numbers start at 1 and the list index starts at 0, so test 3 reads entry 2. A
            ' TestNumber of 0 gives index -1, which throws and is handled by the catch below.
            TestSetupWizard.EditTestNameComboForEditTest(Common.AutoLogParam.TestCode, Common.TransducerList(TransducerID)(TestNumber - 1).TestName, TransducerID)

            ' Puts the wizard in edit mode before it is shown. The Cancel button is then made
            ' visible.
            TestSetupWizard.m_eTestConfigure = TestSetup.EditTest

            FormWait.CloseWaitDialog()
            TestSetupWizard.ButtonCancel.Visible = True
            FormMainContainer.AddItemsToContainer(TestSetupWizard)
            ' The container is cleared first, so the wizard replaces whatever view was shown
            ' before.
            FormMainContainer.AddContainerToMainWindow()
            eScreenType = ScreenType.Data_Screen
            ' Marks the data screen as current and switches to tab image 2 to match.
            SetTabViewBackImage(2)

            AddToLog("---------------End:ShowTestSummary()----------------")
        Catch ex As Exception
            Me.LogExceptionInfo(ex)
            ' Closes the wait dialog opened above, so a failure part-way through does not leave it
            ' on screen.
            FormWait.CloseWaitDialog()
        End Try
    End Sub


    ''' <summary>
    ''' Requests a test's properties without a wait dialog or any screen change. Unlike
    ''' ShowTestSummary, it skips BeginTime, EndTime, ParamToMeasure and Memory. It still sets
    ''' m_nCurrTestNumber and AutoLogParam.TestCode.
    ''' </summary>
    Private Sub GetTestProperty(ByVal TransducerID As Integer, ByVal TestNumber As Integer)
        Try
            SetStatusBarText(LangDef.LoadString("TestStatusCmdSendTxt") & TestNumber, FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
            m_nCurrTestNumber = TestNumber 'For updating Measurement at same test 

            SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.TestName, TestNumber.ToString(), "", 0, True)

            SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.ScanType, TestNumber.ToString(), "", 0, True)
            SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.ScanPeriod, TestNumber.ToString(), "", 0, True)
            ' Uses the same scan-type branching as ShowTestSummary. Only Linear_Average and
            ' EventBased add requests.
            If Me.Common.AutoLogParam.ScanType = Ixrinia.Common.ScanType.Linear_Average Then
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.Average, TestNumber.ToString(), "", 0, True)
            ElseIf Me.Common.AutoLogParam.ScanType = Ixrinia.Common.ScanType.EventBased Then
                'for cmd 0x3A being sent twice, once for deltaP and once for CORROSION AND EROSION, they r slot 0 and 1
                AddToLog("ShowTestSummary()------>test DeltaP command send")
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.DeltaP, TestNumber.ToString(), "", 0, True)
                AddToLog("ShowTestSummary()------>test DeltaT command send")
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.DeltaT, TestNumber.ToString(), "", 0, True)
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.DefMeasmtCount, TestNumber.ToString(), "", 0, True)
            End If

            ' As in ShowTestSummary, board-level values are read only when a single transducer is
            ' listed.
            If Me.Common.TransducerList.Count = 1 Then

                'Set Tag Number(Board Log Here)

                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.BrdLog, 0, "", 0, True)
                'Set Warning and Alarm limit

                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.WarnAlarm, 0, "", 0, True)
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.BandScanPeriod, 0, "", 0, True)


                'Set Warning and Alarm limit
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.WarnLow, 0, "", 0, True)
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.WarnHigh, 0, "", 0, True)
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.AlarmLow, 0, "", 0, True)
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.AlarmHigh, 0, "", 0, True)

            End If


            Common.AutoLogParam.TestCode = "T" & TestNumber
        Catch ex As Exception
            Me.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns MeasureParam of test m_nCurrTestNumber on transducer Common.CurrentTransID, not on
    ''' the transducer last passed to the methods above. With CurrentTransID 0 and m_nCurrTestNumber
    ''' 2, it reads entry 1 of transducer 0. Reading it before any test number is set gives index
    ''' -1, which throws.
    ''' </summary>
    Public ReadOnly Property MeasureParam As String
        Get
            Return Me.Common.TransducerList(Me.Common.CurrentTransID)(m_nCurrTestNumber - 1).MeasureParam
        End Get
    End Property

    ''' <summary>
    ''' Sends the same request sequence as ShowTestSummary, including Memory, but leaves the screen
    ''' unchanged and shows no wait dialog.
    ''' </summary>
    Public Sub DisplayTestSummaryForEndActiveTest(ByVal TransducerID As Integer, ByVal TestNumber As Integer)
        Try

            SetStatusBarText(LangDef.LoadString("TestStatusCmdSendTxt") & TestNumber, FormMain.StatusBarAlarmLevel.AlarmLevel_Information)

            m_nCurrTestNumber = TestNumber 'For updating Measurement at same test 

            SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.TestName, TestNumber.ToString(), "", 0, True)

            SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.BeginTime, TestNumber.ToString(), "", 0, True)
            SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.EndTime, TestNumber.ToString(), "", 0, True)

            SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.ParamToMeasure, TestNumber.ToString(), "", 0, True)
            SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.ScanType, TestNumber.ToString(), "", 0, True)
            SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.ScanPeriod, TestNumber.ToString(), "", 0, True)
            If Me.Common.AutoLogParam.ScanType = Ixrinia.Common.ScanType.Linear_Average Then
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.Average, TestNumber.ToString(), "", 0, True)
            ElseIf Me.Common.AutoLogParam.ScanType = Ixrinia.Common.ScanType.EventBased Then
                'for cmd 0x3A being sent twice, once for deltaP and once for CORROSION AND EROSION, they r slot 0 and 1
                AddToLog("ShowTestSummary()------>test DeltaP command send")
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.DeltaP, TestNumber.ToString(), "", 0, True)
                AddToLog("ShowTestSummary()------>test DeltaT command send")
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.DeltaT, TestNumber.ToString(), "", 0, True)
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.DefMeasmtCount, TestNumber.ToString(), "", 0, True)
            End If

            If Me.Common.TransducerList.Count = 1 Then

                'Set Tag Number(Board Log Here)

                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.BrdLog, 0, "", 0, True)
                'Set Warning and Alarm limit

                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.WarnAlarm, 0, "", 0, True)
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.BandScanPeriod, 0, "", 0, True)


                'Set Warning and Alarm limit
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.WarnLow, 0, "", 0, True)
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.WarnHigh, 0, "", 0, True)
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.AlarmLow, 0, "", 0, True)
                SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.AlarmHigh, 0, "", 0, True)

            End If


            SendNormalCommandToGetData(Me.Common.TransducerList(TransducerID).TransducerAddress, CommandSet.Memory, 0, "", 0, True)
            Common.AutoLogParam.TestCode = "T" & TestNumber

            AddToLog("---------------End:ShowTestSummary()----------------")
        Catch ex As Exception
            Me.LogExceptionInfo(ex)
            ' Closes the wait dialog on failure, matching the other summary methods.
            FormWait.CloseWaitDialog()
        End Try
    End Sub


    ''' <summary>
    ''' The timer is disabled before DoAutoDiscover runs, so each enable produces exactly one
    ''' discovery run, even if DoAutoDiscover throws.
    ''' </summary>
    Private Sub AutoDiscoverTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstAutoDiscoverTimer.Tick
        Try
            FirstAutoDiscoverTimer.Enabled = False


            DoAutoDiscover()

        Catch ex As Exception
            Me.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the list index of the first transducer whose address equals TransAddr. With
    ''' duplicate addresses the lowest index wins. It returns -1 when nothing matches or the list is
    ''' empty.
    ''' </summary>
    Private Function GetTransIdFromAddress(ByVal TransAddr As String) As Integer
        Dim Id As Integer = -1
        Try

            For i As Integer = 0 To Me.Common.TransducerList.Count - 1
                If Me.Common.TransducerList(i).TransducerAddress = TransAddr Then
                    Id = i
                    Exit For
                End If
            Next
        Catch ex As Exception
            Me.LogExceptionInfo(ex)
        End Try
        Return Id
    End Function

    ''' <summary>
    ''' Looks up by TransducerName in the same way: first match wins, and -1 means not found.
    ''' </summary>
    Public Function GetTransIdFromName(ByVal TransName As String) As Integer
        Dim Id As Integer = -1
        Try
            For i As Integer = 0 To Me.Common.TransducerList.Count - 1
                If Me.Common.TransducerList(i).TransducerName = TransName Then
                    Id = i
                    Exit For
                End If
            Next
        Catch ex As Exception
            Me.LogExceptionInfo(ex)
        End Try
        Return Id
    End Function

#End Region
#Region "Setup Functions"
    'new algorithm to calculate level  higher and lower range from PN

    Private Function SetLevelHigherRange(ByVal strPartNo As String, ByVal CharPos As Integer, ByVal newPn As Boolean) As String

        ' Takes seven characters of the part number as the upper range. They start at CharPos + 5
        ' for a new part number and at CharPos + 6 otherwise; with CharPos 4 and newPn True, that
        ' is characters 9 to 15. A string too short for that throws, and "0" is returned. A
        ' non-numeric field keeps the raw seven-character text as the result.
        Dim retStr = "0"
        Try
            If newPn Then
                retStr = strPartNo.Substring(CharPos + 5, 7)
            Else
                retStr = strPartNo.Substring(CharPos + 6, 7)
            End If
            ' Any field containing "BARO" yields a fixed upper range of 16.
            If retStr.Contains("BARO") Then
                ' "16" has no decimal separator, so parsing it with the current culture still
                ' gives 16, which formats as "16".
                retStr = Convert.ToDouble("16").ToString("##0.###")
            Else
                ' Parsing uses the invariant culture and formatting the current culture. With a "."
                ' decimal separator, "010.500" becomes "10.5" and "000.000" becomes "0".
                retStr = Convert.ToDouble(retStr, CultureInfo.InvariantCulture).ToString("##0.###")
            End If
        Catch ex As Exception
            Me.LogExceptionInfo(ex)
        End Try
        Return retStr
    End Function

    ''' <summary>
    ''' For new part numbers, reads the lower range from the seven characters starting three before
    ''' the second ".". For example, "A-010.500-002.250" has dots at 5 and 13, so the field is
    ''' "002.250", giving "2.25". Old part numbers get "0".
    ''' </summary>
    Private Function SetLevelLowerRange(ByVal strPartNo As String, ByVal CharPos As Integer, ByVal newPn As Boolean) As String
        Dim retStr = "0"
        Try
            If newPn Then
                Dim index As Integer = strPartNo.IndexOf(".")
                ' If the part number has fewer than two dots, index becomes -1 and Substring(-4,
                ' 7) throws. The catch then leaves the result at "0".
                index = strPartNo.IndexOf(".", index + 1)
                retStr = strPartNo.Substring(index - 3, 7)
                retStr = Convert.ToDouble(retStr, CultureInfo.InvariantCulture).ToString("##0.###")
            End If
        Catch ex As Exception
            Me.LogExceptionInfo(ex)
        End Try
        Return retStr
    End Function

    ''' <summary>
    ''' Returns False when the character at CharPos is "1" and True for any other character. A
    ''' CharPos outside the string throws, and the catch leaves the result at False.
    ''' </summary>
    Private Function IsReferenceAbsolute(ByVal strPartNo As String, ByVal CharPos As Integer) As Boolean
        Dim retval = False
        Try
            If strPartNo.Substring(CharPos, 1) = "1" Then
                retval = False
            Else
                retval = True
            End If

        Catch ex As Exception
            Me.LogExceptionInfo(ex)
        End Try
        Return retval
    End Function
#End Region

End Class
