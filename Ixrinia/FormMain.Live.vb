Imports System.ComponentModel
Imports System.Linq
Imports System.Threading
Imports Ixrinia.Common

''' <summary>
''' The main window's live readings: the acquisition and display update threads, the queued
''' commands, the Run and view buttons, and the graph screen's buttons and legend boxes.
''' </summary>
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "Acquisition"

    ''' <summary>
    ''' Acquisition, started by Run: each pass reads every connected transducer (identity and
    ''' board temperature, level and temperature, conductivity where shown, then clock, battery and
    ''' memory) and adds a scan to the live data file. A transducer that gave no level reading in
    ''' a pass has stopped answering and is shown disconnected. A pass waits while another command
    ''' runs or queued ones (TimerOtherCmd) wait for the line. Until the next pass, due
    ''' DataAcquisitionInterval after this one began, the indicator shows the part of the interval
    ''' gone by in steps of 10; it is hidden when acquisition ends.
    ''' </summary>
    Private Sub DataAcqThread_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles DataAcqThread.DoWork
        Dim bRunning As Func(Of Boolean) = Function() m_bContinue AndAlso m_bDataAcq AndAlso Not DataAcqThread.CancellationPending
        Dim dtPassStart As DateTime
        Try
            While bRunning()
                If m_bCommandInProgress OrElse m_bSendOtherCommand Then
                    ' The line is busy or queued commands wait for it: they go first.
                    Thread.Sleep(UIUPDATETIME)
                    Continue While
                End If
                dtPassStart = Now
                ' Takes and releases m_bCommandInProgress itself.
                GetPCBTemperature()
                m_bCommandInProgress = True
                For nIndex As Integer = 0 To Common.TransducerList.Count - 1
                    Dim objTrans As Transducer = Common.TransducerList(nIndex)
                    objTrans.IsDataUpdated = False
                    Common.TransducerList(nIndex) = objTrans
                Next
                SendMCommandsForLTCData(False, False)
                For nIndex As Integer = 0 To Common.TransducerList.Count - 1
                    Dim objTrans As Transducer = Common.TransducerList(nIndex)
                    If objTrans.Connected AndAlso Not objTrans.IsDataUpdated Then
                        AddToLog("No reading from " & objTrans.TransducerName)
                        objTrans.Connected = False
                        objTrans.ConnStatus = False
                        Common.TransducerList(nIndex) = objTrans
                        m_GUIUpdateParamList(nIndex)(GUIUpdateParam.Connection) = GUIUpdateParam.Connection
                        m_bGuiUpdate = True
                    End If
                Next
                ' Stop leaves the pass here, so that what the user does next is not mixed
                ' with readings.
                If bRunning() Then
                    SendOtherCommandsForLiveData(True, True)
                End If
                m_objAutoLog.WriteLiveData(Common.TransducerList)
                m_bCommandInProgress = False

                For nPercent As Integer = 0 To UIUPDATETIME Step 10
                    UpdateAcquisitionTimeIndicator(nPercent)
                    Dim dtStepEnd As DateTime = dtPassStart.AddMilliseconds(CDbl(DataAcquisitionInterval) * (nPercent + 10) / UIUPDATETIME)
                    While nPercent < UIUPDATETIME AndAlso Now < dtStepEnd AndAlso bRunning()
                        Thread.Sleep(10)
                    End While
                Next
            End While
        Catch ex As Exception
            LogExceptionInfo(ex)
            m_bCommandInProgress = False
        End Try
        UpdateAcquisitionTimeIndicator(-1)
    End Sub

    ''' <summary>
    ''' Every UIUPDATETIME ms while the window is open: when replies left new values, UpdateGUI
    ''' shows them on the window's thread. A reply raises m_bGuiUpdate with its slot, but the next
    ''' reply (a command's own CommandSend too) clears the flag, so set slots count as well.
    ''' </summary>
    Private Sub UpdateGUIThread_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles UpdateGUIThread.DoWork
        While Not IsFormClosing AndAlso Not UpdateGUIThread.CancellationPending
            Try
                If m_bGuiUpdate OrElse m_GUIUpdateParamList.ToArray().Any(Function(aeParam) aeParam.Any(Function(eParam) eParam <> GUIUpdateParam.NoParam)) Then
                    UpdateGUI()
                End If
            Catch ex As Exception
                LogExceptionInfo(ex)
            End Try
            Thread.Sleep(UIUPDATETIME)
        End While
    End Sub

    ''' <summary>
    ''' Runs the first queued request ("name:transducer[:test or data]") once no other command is
    ''' in progress. With the queue empty it stops, unless acquisition runs.
    ''' </summary>
    Private Sub TimerOtherCmd_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerOtherCmd.Tick
        Dim astrCmd() As String
        If m_bCommandInProgress Then
            Exit Sub
        End If
        If Not m_bSendOtherCommand OrElse m_astrCmdStringList.Count = 0 Then
            m_bSendOtherCommand = False
            TimerOtherCmd.Enabled = IsAcquisitionRunning
            Exit Sub
        End If
        Try
            astrCmd = m_astrCmdStringList(0).Split(New Char() {":"c}, 3)
            m_astrCmdStringList.RemoveAt(0)
            AddToLog("Queued command -> " & String.Join(":", astrCmd))
            m_bCommandInProgress = True
            Select Case astrCmd(0)
                Case "SyncAll"
                    For nIndex As Integer = 0 To Common.TransducerList.Count - 1
                        SynchronizeDeviceDateTime(nIndex)
                    Next
                    FormWait.CloseWaitDialog()
                Case "BatteryClick"
                    DisplayBatteryScreen(CInt(astrCmd(1)))
                Case "BatteryInfo"
                    SetBatteryInfoToTransducer(CInt(astrCmd(1)), astrCmd(2))
                Case "MemoryClick"
                    DisplayTestForEraseMemory(CInt(astrCmd(1)))
                Case "StopActiveTest"
                    StopActiveTest(CInt(astrCmd(1)), CInt(astrCmd(2)))
                Case "StartPendingTest"
                    StartPendingTest(CInt(astrCmd(1)), CInt(astrCmd(2)))
                    ShowEditTestDlg(CInt(astrCmd(1)), LogStatusViewType.EditLog, CInt(astrCmd(2)), False)
                Case "TestSummary"
                    ShowTestSummary(CInt(astrCmd(1)), CInt(astrCmd(2)))
                Case "TestSummaryForEndActive"
                    DisplayTestSummaryForEndActiveTest(CInt(astrCmd(1)), CInt(astrCmd(2)))
                Case "UpdateTemperatureUnit"
                    SendCommandToUpdateTemperatureUnit(CInt(astrCmd(2)))
            End Select
        Catch ex As Exception
            LogExceptionInfo(ex)
            FormWait.CloseWaitDialog()
        End Try
        m_bCommandInProgress = False
    End Sub

#End Region

#Region "Run and view buttons"

    ''' <summary>
    ''' Starts or stops acquisition, once transducers are found and no test is being downloaded.
    ''' </summary>
    Private Sub ButtonRun_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRun.Click
        Try
            If Common.TransducerList.Count = 0 OrElse m_bTestUploading Then
                Exit Sub
            End If
            m_bAcquisitionForceStop = False
            RunOrStopAcquisition(True)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub ButtonRun_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRun.MouseEnter
        Try
            If ButtonRun.Enabled AndAlso Not m_bTestUploading Then
                HomeScreen.SetBackgroundImage(ButtonRun, If(IsAcquisitionRunning, My.Resources.stop_border, My.Resources.play_border), True)
                IxriniaToolTip.SetToolTip(ButtonRun, If(IsAcquisitionRunning, "Stop acquisition", "Start acquisition"))
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub ButtonRun_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRun.MouseLeave
        Try
            If ButtonRun.Enabled AndAlso Not m_bTestUploading Then
                HomeScreen.SetBackgroundImage(ButtonRun, If(IsAcquisitionRunning, My.Resources.stop1, My.Resources.play), True)
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the home screen in meter view (up to four transducers) or list view.
    ''' </summary>
    Private Sub ButtonView_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonMeterView.Click, ButtonListView.Click
        Try
            If sender Is ButtonMeterView Then
                If Common.TransducerList.Count > 4 Then
                    Exit Sub
                End If
                eViewType = ViewType.Meter_View
            Else
                eViewType = ViewType.List_View
            End If
            eScreenType = ScreenType.Home_Screen
            FormMainContainer.ClearContainer()
            SetTabViewBackImage(E_TabImageIndex.Home)
            ShowHomeScreen()
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The meter, list or graph button's image: with its border under the mouse or while its view
    ''' is shown, as ManageViewAndGraphButton sets them.
    ''' </summary>
    Private Function GetViewButtonImage(ByVal btnView As Object, ByVal bMouseOver As Boolean) As Bitmap
        If btnView Is ButtonMeterView Then
            Return If(bMouseOver OrElse (eScreenType = ScreenType.Home_Screen AndAlso eViewType = ViewType.Meter_View), My.Resources.MeterView_border, My.Resources.MeterView)
        ElseIf btnView Is ButtonListView Then
            Return If(bMouseOver OrElse (eScreenType = ScreenType.Home_Screen AndAlso eViewType = ViewType.List_View), My.Resources.ListView_border, My.Resources.ListView)
        End If
        Return If(bMouseOver OrElse eScreenType = ScreenType.Graph_Screen, My.Resources.graph_border, My.Resources.graph)
    End Function

    Private Sub ButtonView_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonMeterView.MouseEnter, ButtonListView.MouseEnter, ButtonGraph.MouseEnter
        Try
            If CType(sender, Button).Enabled Then
                HomeScreen.SetBackgroundImage(sender, GetViewButtonImage(sender, True), sender IsNot ButtonGraph)
                IxriniaToolTip.SetToolTip(sender, If(sender Is ButtonMeterView, "Meter view", If(sender Is ButtonListView, "List view", "Graph")))
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub ButtonView_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonMeterView.MouseLeave, ButtonListView.MouseLeave, ButtonGraph.MouseLeave
        Try
            If CType(sender, Button).Enabled Then
                HomeScreen.SetBackgroundImage(sender, GetViewButtonImage(sender, False), sender IsNot ButtonGraph)
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

#End Region

#Region "Graph screen"

    ''' <summary>
    ''' Temperature and conductivity buttons under the mouse: the border added to the image that
    ''' tells whether the plot is shown, as ButtonPressure does.
    ''' </summary>
    Private Sub ButtonTemperatureConductivity_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTemperature.MouseEnter, ButtonConductivity.MouseEnter
        Try
            If sender Is ButtonTemperature Then
                HomeScreen.SetBackgroundImage(ButtonTemperature, If(AxiPlotTemperature.Visible, My.Resources.T_pressed_border, My.Resources.T_border), False)
                IxriniaToolTip.SetToolTip(ButtonTemperature, "Temperature")
            Else
                HomeScreen.SetBackgroundImage(ButtonConductivity, If(AxiPlotConductivity.Visible, My.Resources.C_Pressed_border, My.Resources.C_border), False)
                IxriniaToolTip.SetToolTip(ButtonConductivity, "Conductivity")
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub ButtonTemperatureConductivity_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTemperature.MouseLeave, ButtonConductivity.MouseLeave
        Try
            If sender Is ButtonTemperature Then
                HomeScreen.SetBackgroundImage(ButtonTemperature, If(AxiPlotTemperature.Visible, My.Resources.Tpressed, My.Resources.T), False)
            Else
                HomeScreen.SetBackgroundImage(ButtonConductivity, If(AxiPlotConductivity.Visible, My.Resources.Cpressed1, My.Resources.C), False)
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' True when the legend box of every listed transducer is checked.
    ''' </summary>
    Private Function AreAllTransducersChecked() As Boolean
        For nIndex As Integer = 0 To Math.Min(Common.TransducerList.Count, Graph.CheckBoxList.Count) - 1
            If Not Graph.CheckBoxList(nIndex).Checked Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' "All" shows or hides every transducer's trace (CheckBoxTransducer_CheckedChanged does the
    ''' work and keeps them on while acquisition runs).
    ''' </summary>
    Private Sub CheckBoxAllTransducer_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CheckBoxAllTransducer.MouseUp
        Try
            For nIndex As Integer = 0 To Math.Min(Common.TransducerList.Count, Graph.CheckBoxList.Count) - 1
                Graph.CheckBoxList(nIndex).Checked = CheckBoxAllTransducer.Checked
            Next
            CheckBoxAllTransducer.Checked = AreAllTransducersChecked()
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub CheckBoxTransducer_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _
        CheckBoxTransducer1.MouseUp, CheckBoxTransducer2.MouseUp, CheckBoxTransducer3.MouseUp, CheckBoxTransducer4.MouseUp, _
        CheckBoxTransducer5.MouseUp, CheckBoxTransducer6.MouseUp, CheckBoxTransducer7.MouseUp, CheckBoxTransducer8.MouseUp, _
        CheckBoxTransducer9.MouseUp, CheckBoxTransducer10.MouseUp, CheckBoxTransducer11.MouseUp, CheckBoxTransducer12.MouseUp, _
        CheckBoxTransducer13.MouseUp, CheckBoxTransducer14.MouseUp, CheckBoxTransducer15.MouseUp, CheckBoxTransducer16.MouseUp
        Try
            CheckBoxAllTransducer.Checked = AreAllTransducersChecked()
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The legend shows at most 10 characters of "name@site" (UpdateCheckBoxList); the tooltip
    ''' shows it whole.
    ''' </summary>
    Private Sub CheckBoxTransducer_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles _
        CheckBoxTransducer1.MouseEnter, CheckBoxTransducer2.MouseEnter, CheckBoxTransducer3.MouseEnter, CheckBoxTransducer4.MouseEnter, _
        CheckBoxTransducer5.MouseEnter, CheckBoxTransducer6.MouseEnter, CheckBoxTransducer7.MouseEnter, CheckBoxTransducer8.MouseEnter, _
        CheckBoxTransducer9.MouseEnter, CheckBoxTransducer10.MouseEnter, CheckBoxTransducer11.MouseEnter, CheckBoxTransducer12.MouseEnter, _
        CheckBoxTransducer13.MouseEnter, CheckBoxTransducer14.MouseEnter, CheckBoxTransducer15.MouseEnter, CheckBoxTransducer16.MouseEnter
        Try
            Dim nIndex As Integer = Graph.CheckBoxList.IndexOf(CType(sender, CheckBox))
            If nIndex >= 0 AndAlso nIndex < Common.TransducerList.Count Then
                Dim objTrans As Transducer = Common.TransducerList(nIndex)
                IxriniaToolTip.SetToolTip(CType(sender, CheckBox), If(objTrans.SiteName = "", objTrans.TransducerName, objTrans.TransducerName & "@" & objTrans.SiteName))
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

#End Region

End Class
