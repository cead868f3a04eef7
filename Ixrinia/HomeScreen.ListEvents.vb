' Drives the home screen's transducer grid (custom cell painting, connect and disconnect clicks,
' per-column click actions, a blinking alarm indicator) and refreshes the meter and list views
' from FormMain.Common.TransducerList. Row i of DataGridViewTransducer is filled from
' TransducerList(i), and the columns keep fixed roles: 0 connection image, 3 battery percent, 4
' free-memory percent, 5 a painted test-status image, 6 alarm image, 7 pressure, 8 temperature, 9
' conductivity or an empty string. Connecting or disconnecting takes two steps: a click sets the
' transducer's ConnStatus and writes a new image into the clicked connection cell, which raises
' CellValueChanged, where Connected is brought in line with ConnStatus and the status bar and
' header checkbox are updated. Actions that must not run during acquisition set
' FormMain.m_bAcquisitionForceStop before stopping it, and that flag then blocks further left
' clicks and lets a cancelled memory erase restart acquisition.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports TransducerDisplayControl.DisplayControl
Imports System.Threading

Partial Public Class HomeScreen
    Inherits System.Windows.Forms.Form

    '#Region "HomeScreen - Privates/Publics..."


    '#End Region "HomeScreen - Privates/Publics ..."

    '#Region "Events for Changing Image in Dataview"

    Private Sub DataGridViewTransducer_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridViewTransducer.CellPainting

        Dim bHighlight As Boolean
        Dim bIsAnyChannelActive As Boolean

        ' Both flags start False on every paint call, and only the test-status column (5) can set
        ' them.
        bHighlight = False
        bIsAnyChannelActive = False

        Try

            ' RowIndex -1 is the column header row, and header cells keep the grid's default
            ' painting.
            If e.RowIndex > -1 Then

                '-----------------------------------------------------------------------
                'IF Solution Cal. and battery change is going on at that time then 
                'only few cell can accessible otherwise disabled to interact with the user
                If FormMain.m_bClickToDisConnect Then
                    ' Because And binds tighter than Or in VB, the non-empty check applies only to
                    ' column 9, so columns 0-4, 7 and 8 are bordered whatever their value. While
                    ' m_bClickToDisConnect is set, only these cells get the normal paint plus a
                    ' black border, and column 5 falls back to default painting because of the
                    ' Exit Try below.
                    If ((e.ColumnIndex = 0) Or (e.ColumnIndex = 1) Or (e.ColumnIndex = 2) _
                     Or (e.ColumnIndex = 3) Or (e.ColumnIndex = 4) _
                     Or (e.ColumnIndex = 7) Or (e.ColumnIndex = 8) _
                     Or (e.ColumnIndex = 9) _
                     And (DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString() <> "")) Then
                        ' All default parts are painted first and the border drawn on top. Setting
                        ' Handled stops the grid from painting the cell again over the border.
                        e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                        Try
                            Dim rec, rec_back As Rectangle
                            rec = New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
                            Dim gh As Graphics = e.Graphics
                            gh.DrawRectangle(Pens.Black, rec)
                            e.Handled = True
                        Catch ex As Exception
                            Trace.WriteLine(ex.StackTrace)
                        End Try
                    End If
                    ' Leaves the Try so that neither the test-status image nor the second border
                    ' pass runs while the disconnect flag is set.
                    Exit Try
                End If

                '-----------------------------------------------------------------------
                '-----------------------------------------------------------------------
                'Change Solution Cal image when Mouse Over moves
                If (e.ColumnIndex = 5) Then
                    '-----------------------------------------------------------------------
                    '-----------------------------------------------------------------------
                    'Highlight the Cell cursor cursor or Move 
                    'Change the sol cal img to highlighted or not

                    If (e.RowIndex = m_nCurrentFocusedRow And e.ColumnIndex = m_nCurrentFocusedColumn) Then
                        ' The highlight applies only when this exact cell is the one recorded in
                        ' m_nCurrentFocusedRow and m_nCurrentFocusedColumn.
                        bHighlight = True
                    End If


                    'check at least one channel is active or not
                    Dim nTotalChannelPerTransducer As Integer
                    Dim CHIndex As Integer
                    Dim nTransducerIndex As Integer
                    Dim tmpStatus As Common.LogStatus

                    CHIndex = 0
                    nTransducerIndex = e.RowIndex

                    ' Scans channels 0 to 15 of this row's transducer and stops at the first whose
                    ' TestStatus is Active, so the loop assumes 16 channels per transducer.
                    For nTotalChannelPerTransducer = 0 To 15
                        tmpStatus = FormMain.Common.TransducerList(nTransducerIndex)(nTotalChannelPerTransducer).TestStatus
                        If (tmpStatus = Common.LogStatus.Active) Then
                            bIsAnyChannelActive = True
                            Exit For
                        End If
                    Next nTotalChannelPerTransducer


                    '-----------------------------------------------------------------------
                    '-----------------------------------------------------------------------
                    'Change Solution Cal img based on Acquisition Status
                    Dim TestImage As System.Drawing.Bitmap = Nothing
                    ' While acquisition runs, channel activity picks the highlight family and
                    ' focus adds a border: running, a channel active and the cell focused gives
                    ' TestStatus_highlight_border. When stopped, an unfocused cell always gets
                    ' Grey_TestStatus, and a focused one gets TestStatus_highlight or
                    ' TestStatus_border depending on channel activity.
                    If (FormMain.IsAcquisitionRunning) Then
                        If (bIsAnyChannelActive) Then
                            If (bHighlight) Then
                                TestImage = My.Resources.TestStatus_highlight_border
                            Else
                                TestImage = My.Resources.TestStatus_highlight
                            End If
                        Else
                            If (bHighlight) Then
                                TestImage = My.Resources.TestStatus_border
                            Else
                                TestImage = My.Resources.TestStatus
                            End If
                        End If
                    Else
                        If bHighlight = True Then
                            If (bIsAnyChannelActive) Then
                                TestImage = My.Resources.TestStatus_highlight
                            Else
                                TestImage = My.Resources.TestStatus_border
                            End If
                        Else
                            TestImage = My.Resources.Grey_TestStatus
                        End If
                    End If

                    ' The colour of the top-left pixel is treated as background and made
                    ' transparent, so each of these images needs its background colour in that
                    ' corner.
                    TestImage.MakeTransparent(TestImage.GetPixel(0, 0))


                    '-----------------------------------------------------------------------
                    '-----------------------------------------------------------------------
                    'Update the control background and draw the image in center of the cell along with INK

                    e.PaintBackground(e.ClipBounds, False)

                    Try
                        Dim rec, rec_back As Rectangle
                        rec = New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y, e.CellBounds.Width - 3, e.CellBounds.Height - 2)
                        ' The image is inset 20 pixels left and right and 2 from the top. For a
                        ' cell at (100, 40) sized 80 by 30, rec_back is (120, 42, 40, 24).
                        rec_back = New Rectangle(e.CellBounds.X + 20, e.CellBounds.Y + 2, e.CellBounds.Width - 40, e.CellBounds.Height - 6)

                        Dim g As Graphics = e.Graphics
                        g.DrawRectangle(Pens.Black, rec)
                        g.DrawImage(TestImage, rec_back)
                        e.Handled = True
                    Catch ex As Exception
                        Trace.WriteLine(ex.StackTrace)
                    End Try
                    '-----------------------------------------------------------------------


                ElseIf (e.ColumnIndex = 2) Then
                    '-----------------------------------------------------------------------
                End If


            End If

            ' This is the normal border pass used when the disconnect flag is off. Column 5 is
            ' excluded because it was fully drawn above, and the same And/Or precedence means only
            ' column 9 is skipped when its value is empty.
            If e.RowIndex > -1 Then
                'this code is max time painting of transducer controls are happen
                If (e.ColumnIndex = 0) Or (e.ColumnIndex = 1) Or (e.ColumnIndex = 2) _
                Or (e.ColumnIndex = 3) Or (e.ColumnIndex = 4) _
                Or (e.ColumnIndex = 7) Or (e.ColumnIndex = 8) _
                Or (e.ColumnIndex = 9) _
                And (DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString() <> "") Then

                    e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

                    Try
                        Dim rec, rec_back As Rectangle
                        rec = New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
                        Dim gh As Graphics = e.Graphics
                        gh.DrawRectangle(Pens.Black, rec)
                        e.Handled = True
                    Catch ex As Exception
                        Trace.WriteLine(ex.StackTrace)
                    End Try

                End If

                '-----------------------------------------------------------------------
            End If
        Catch ex As Exception
            ' Any failure in the paint handler is logged, and the cell keeps whatever painting had
            ' already happened.
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Column 0 value changes come from the connection images written in CellMouseClick and from
    ''' committed checkbox edits. This handler turns the requested ConnStatus into the applied
    ''' Connected state.
    ''' </summary>
    Private Sub DataGridViewTransducer_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewTransducer.CellValueChanged
        Try
            If e.RowIndex > -1 Then
                If e.ColumnIndex = 0 Then
                    Dim nDataGridIndex As Integer = e.RowIndex

                    Dim transducer As Common.Transducer = FormMain.Common.TransducerList(nDataGridIndex)

                    ' Connected holds the last applied state and ConnStatus the requested one, so
                    ' a mismatch is reported either way: Connected True with ConnStatus False is a
                    ' disconnect at fatal level, and the reverse is a connect with no error.
                    If transducer.Connected AndAlso (Not transducer.ConnStatus) Then
                        FormMain.SetStatusBarText(String.Format(LangDef.LoadString("DisconnectedTxt"), FormMain.Common.TransducerList(nDataGridIndex).TransducerName), FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                    End If

                    If Not transducer.Connected AndAlso transducer.ConnStatus Then
                        FormMain.SetStatusBarText(String.Format(LangDef.LoadString("ConnectedTxt"), FormMain.Common.TransducerList(nDataGridIndex).TransducerName), FormMain.StatusBarAlarmLevel.AlarmLevel_NoError)
                    End If

                    ' Syncing here means a later value change with no new request finds the two
                    ' equal and reports nothing.
                    transducer.Connected = transducer.ConnStatus

                    ' The updated transducer is stored back into its list slot so later reads of
                    ' TransducerList see the new Connected value.
                    FormMain.Common.TransducerList(nDataGridIndex) = transducer

                    '#############################################################################
                    'When Connect/Disconnect Make Row Border Transperent
                    SetConnectionStatus(nDataGridIndex)
                    '#############################################################################

                    If m_bUpdateHeaderAndRow Then
                        ' In this file the flag is set only in CurrentCellDirtyStateChanged, so
                        ' the header checkbox is recomputed after a user edit of the current cell.
                        ' Clearing the flag keeps later value changes from repeating the work.
                        UpdateHeaderAndRowCheckbox()
                        m_bUpdateHeaderAndRow = False
                    End If

                End If
            End If

        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub

    Private Sub DataGridViewTransducer_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewTransducer.CurrentCellDirtyStateChanged
        Try
            'This event occurs when the Connect is Click 
            m_bUpdateHeaderAndRow = True

            ' A checkbox cell otherwise stays in edit mode until focus leaves it. Committing at
            ' once makes CellValueChanged fire on the click itself.
            If TypeOf DataGridViewTransducer.CurrentCell Is System.Windows.Forms.DataGridViewCheckBoxCell Then

                DataGridViewTransducer.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    Public Sub UpdateHeaderAndRowCheckbox()
        Dim bAllConnected As Boolean = True
        Dim bChecked As Boolean = True

        Try

            ' Stops at the first transducer that is not Connected. An empty list leaves
            ' bAllConnected True, so the header box ends up checked.
            For ii As Integer = 0 To FormMain.Common.TransducerList.Count - 1
                bChecked = FormMain.Common.TransducerList(ii).Connected
                If Not bChecked Then
                    bAllConnected = False
                    Exit For
                End If
            Next ii

            'If AllConnected/Disconnect then Make  Header check box also checked
            CheckBoxConnectAll.Checked = bAllConnected

        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub

    '#End Region


    '#Region "Events to Display Alarm Status"

    Private Sub TimerAlarm_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAlarm.Tick
        ' Static locals keep their values between ticks, and together the two produce the blink
        ' pattern traced at the toggle below.
        Static bAlarm As Boolean = False      ' Alarm shown - or not
        Static bIgnoreFirstAlarmTick As Boolean = False      ' flag to wait on first tick
        ' With acquisition stopped the tick returns at once, leaving alarm images and meter
        ' indicators as they were, and the timer stays enabled.
        If FormMain.IsAcquisitionRunning = False Then
            Exit Sub
        End If

        ' The timer is disabled while rows are updated and re-enabled after the Try, so a caught
        ' exception does not stop the blinking.
        TimerAlarm.Enabled = False
        Try
            For i As Integer = 0 To FormMain.Common.TransducerList.Count - 1
                ' Only connected transducers whose status is AlarmHigh or AlarmLow blink. Other
                ' statuses and disconnected transducers are left untouched.
                If FormMain.Common.TransducerList(i).Connected = True Then 'Not transducer.ConnStatus, then no point of checking for alarm
                    Select Case FormMain.Common.TransducerList(i).AlarmStatus
                        Case Common.AlarmWarningStatus.AlarmHigh, Common.AlarmWarningStatus.AlarmLow
                            ' Meter view toggles the transducer control's Alarm indicator. Any
                            ' other view sets column 6 of the grid row to either the blank image
                            ' or the warning image.
                            If (FormMain.eViewType = FormMain.ViewType.Meter_View) Then
                                FormMain.TransducerControls(i).Alarm.Visible = bAlarm
                            Else
                                Dim Alarm As System.Drawing.Bitmap
                                If (bAlarm = False) Then
                                    Alarm = My.Resources.NoImage
                                    Alarm.MakeTransparent(Alarm.GetPixel(0, 0))
                                    DataGridViewTransducer.Rows(i).Cells(6).Value = Alarm
                                Else
                                    Alarm = My.Resources.warning
                                    Alarm.MakeTransparent(Alarm.GetPixel(0, 0))
                                    DataGridViewTransducer.Rows(i).Cells(6).Value = Alarm
                                End If
                            End If
                    End Select
                End If
            Next i

            ' Starting from False and False, the shown values per tick are hidden, shown, hidden,
            ' and then repeat as shown, shown, hidden. For example, tick 3 ends with bAlarm True,
            ' tick 4 shows it and only clears bIgnoreFirstAlarmTick, and tick 5 shows it again and
            ' sets bAlarm False.
            If (bAlarm = False) Then
                bAlarm = True
            Else
                If bIgnoreFirstAlarmTick = False Then
                    bIgnoreFirstAlarmTick = True
                    bAlarm = False
                Else
                    bIgnoreFirstAlarmTick = False
                End If
            End If

        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try

        TimerAlarm.Enabled = True

    End Sub

    Private Sub DataGridViewTransducer_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewTransducer.CellClick

    End Sub

    Private Sub DataGridViewTransducer_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewTransducer.CellMouseClick

        Try
            ' Every click is ignored while auto discovery is running.
            If FormMain.IsAutoDiscoverInProgress Then
                Exit Try
            End If

            Dim nDataGridIndexTemp As Integer = e.RowIndex
            ' Captured once here. The connect and disconnect branches change this instance and
            ' store it back into the same list slot.
            Dim transducer As Common.Transducer = FormMain.Common.TransducerList(nDataGridIndexTemp)

            ' A row whose transducer is not connected accepts only the connect click in column 0,
            ' and only while m_bDisConnectText is False. Every other click on such a row ends at
            ' the Exit Sub below.
            If (False = FormMain.IsTransducerConnected(e.RowIndex) AndAlso m_bDisConnectText = False) Then

                If e.ColumnIndex = 0 Then

                    ' Only the request is recorded here. Writing the image to the cell raises
                    ' CellValueChanged, which sets Connected and reports the connection.
                    transducer.ConnStatus = True
                    FormMain.Common.TransducerList(nDataGridIndexTemp) = transducer


                    Dim ConnStatus As Bitmap = Nothing

                    ' Running acquisition gets the coloured chain image and a stopped one the grey
                    ' chain. In both cases the top-left pixel colour is made transparent before
                    ' the image is stored in the cell.
                    If (FormMain.IsAcquisitionRunning) Then
                        ConnStatus = New Bitmap(My.Resources.Color_ConMouseEnter)
                        ConnStatus.MakeTransparent(ConnStatus.GetPixel(0, 0))
                        DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ConnStatus
                    Else
                        ConnStatus = New Bitmap(My.Resources.grey_ConChain)
                        ConnStatus.MakeTransparent(ConnStatus.GetPixel(0, 0))
                        DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ConnStatus
                    End If

                End If
                Exit Sub
            End If

            '-----------------------------------------------------------------------
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                Dim nDataGridIndex As Integer = e.RowIndex
                '-----------------------------------------------------------------------
                '-----------------------------------------------------------------------
                'IF Right Click ON the Configured Row then Transducer Info dlg Appears
                If nDataGridIndex > -1 And e.ColumnIndex = 1 Then

                    FormMain.ShowDisplayInfo(nDataGridIndex)

                ElseIf nDataGridIndex > -1 And e.ColumnIndex = 2 Then

                    ' if update clock menu
                    FormTransTime.Show_Dialog(nDataGridIndex)

                ElseIf nDataGridIndex > -1 And e.ColumnIndex = 9 Then
                    Dim SolCalBmp As Bitmap

                    Try

                        ' Calibration is not started while a forced stop is already in effect. It
                        ' is also skipped for a row whose column 9 is empty, which UpdateListView
                        ' writes for transducers without conductivity support.
                        If (FormMain.m_bAcquisitionForceStop = True) Then
                            Exit Try
                        End If

                        'Do Not Do Solution calibration for Already calibrated Channel
                        If (DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString() = "") Then
                            Exit Try
                        End If


                        ' Setting m_bAcquisitionForceStop before stopping marks the stop as made
                        ' from this screen. The flag then blocks left clicks until it is cleared,
                        ' for example by a cancelled memory erase.
                        If FormMain.IsAcquisitionRunning = True Then
                            FormMain.m_bAcquisitionForceStop = True
                            FormMain.RunOrStopAcquisition(False)
                        End If      'Most likely won't be running
                        FormMain.TryDoSolutionCalibration(nDataGridIndex)
                    Catch ex As Exception
                        FormMain.LogExceptionInfo(ex)
                    End Try

                End If

            Else
                '-----------------------------------------------------------------------
                '-----------------------------------------------------------------------
                'Available while running  and measurement in progress

                'Cannot Change any cell if the Sol CAl and Batterry change is progress.
                If FormMain.m_bAcquisitionForceStop = True Then
                    ' While a forced stop is in effect, every left click is ignored, including the
                    ' deselection and refresh at the end.
                    Exit Sub
                End If
                '-----------------------------------------------------------------------
                'Cannot Change any cell if running
                If (FormMain.IsAcquisitionRunning = True And ((e.ColumnIndex >= 2 And e.ColumnIndex < 9) And (e.ColumnIndex <> 6) And (e.ColumnIndex <> 3))) Then

                    FormMain.m_bAcquisitionForceStop = True

                    FormMain.RunOrStopAcquisition(False)

                End If
                '-----------------------------------------------------------------------
                '-----------------------------------------------------------------------
                '############################################################################################################################################################
                If FormMain.IsAcquisitionRunning = True And e.ColumnIndex = 9 Then
                    ' Column 9 stops acquisition only for conductivity transducers, which are the
                    ' rows whose column 9 is not empty.
                    If (FormMain.Common.TransducerList(e.RowIndex).SupportConductivity = True) Then
                        FormMain.m_bAcquisitionForceStop = True
                        FormMain.RunOrStopAcquisition(False)
                    End If
                End If
                '############################################################################################################################################################

                Dim nTransducerIndex As Integer

                nTransducerIndex = e.RowIndex

                '-----------------------------------------------------------------------
                If e.RowIndex > -1 Then

                    ' Each listed column maps to one action. The final Else covers column 0 and
                    ' any unlisted column, and is the disconnect path.
                    If e.ColumnIndex = 6 Then
                        '-----------------------------------------------------------------------
                        'IF Alarm Clicked then Clear the Alarm and Move to 'Not Acknowledged' status
                        If FormMain.Common.TransducerList(e.RowIndex).AlarmStatus <> Common.AlarmWarningStatus.Clear Then
                            ' Only an alarm other than Clear is acknowledged. Clicking a clear
                            ' alarm cell does nothing.
                            AcknowledgeAlarmWarning(e.RowIndex)
                        End If

                    ElseIf e.ColumnIndex = 1 Then

                        DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = False
                        '-----------------------------------------------------------------------
                    ElseIf e.ColumnIndex = 2 Then
                        ' Acquisition was already stopped above for column 2 and is not restarted
                        ' here.
                        If FormMain.IsTransducerConnected(e.RowIndex) = True Then

                            FormMain.SetDeviceTime(e.RowIndex)
                        End If

                        '-----------------------------------------------------------------------
                    ElseIf e.ColumnIndex = 3 Then
                        '-----------------------------------------------------------------------
                        'IF Battery Clicked if required then change the Battery

                        If FormMain.Common.TransducerList(e.RowIndex).SupportConductivity = False Then

                            If FormMain.IsTransducerConnected(e.RowIndex) = True Then

                                If Not FormMain.IsAcquisitionRunning Then
                                    FormMain.TryDisplayBatteryScreen(e.RowIndex)
                                Else
                                    '##############################################
                                    FormMain.m_bAcquisitionForceStop = True
                                    ' For column 3 the forced stop happens only here, after the
                                    ' connection check, so a click on a disconnected row leaves
                                    ' acquisition running.
                                    FormMain.RunOrStopAcquisition(False)
                                    FormMain.TryDisplayBatteryScreen(e.RowIndex)
                                    '##############################################
                                End If
                            End If
                        Else
                            FormMain.SetStatusBarText(LangDef.LoadString("BatteryChangeNotPossible"), FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
                        End If

                    ElseIf e.ColumnIndex = 4 Then
                        '-----------------------------------------------------------------------
                        'IF Memory bar Clicked if required then format the Memory
                        If FormMain.IsTransducerConnected(e.RowIndex) = True Then

                            ' OK opens the erase dialog. Any other answer restarts acquisition if
                            ' the force-stop flag is set, which the column-4 stop above does when
                            ' acquisition was running.
                            If (FormMessage.ShowMessageBox(LangDef.LoadString("EraseMemoryWarningTxt"), LangDef.LoadString("EraseMemoryTxt"), LangDef.LoadString("YesTxt"), LangDef.LoadString("NoTxt"), True, LangDef.LoadString("RUSureTxt")) = System.Windows.Forms.DialogResult.OK) Then
                                FormMain.DisplayEraseMemoryDlg(nTransducerIndex)
                            Else
                                If (FormMain.m_bAcquisitionForceStop = True) Then
                                    FormMain.m_bAcquisitionForceStop = False
                                    FormMain.RunOrStopAcquisition(True)
                                End If
                            End If

                        End If
                        '-----------------------------------------------------------------------
                    ElseIf e.ColumnIndex = 5 Then
                        '-----------------------------------------------------------------------
                        'IF Test bar Clicked if required then Display Test Edit Log dialog
                        If FormMain.IsTransducerConnected(e.RowIndex) = True Then

                            FormMain.ShowTestStatus(nTransducerIndex, Common.LogStatusViewType.EditLog)
                        End If
                        '-----------------------------------------------------------------------
                    ElseIf e.ColumnIndex = 7 Then
                        '-----------------------------------------------------------------------
                        'IF Field Offset  Clicked if required then Display Field Offset Info dlg
                        If FormMain.IsTransducerConnected(e.RowIndex) _
                        And (FormMain.Common.TransducerList(e.RowIndex).ModelNumber <> 285) _
                        And (FormMain.Common.TransducerList(e.RowIndex).ModelNumber <> 288) Then

                            FormMain.TryDisplayFieldOffsetInfo(nTransducerIndex)
                        End If

                    ElseIf e.ColumnIndex = 8 Then

                        Try

                            ' While m_bConfigParamRead is False, the parameters are requested and
                            ' m_ConfigTransducerList becomes a new list built from the current
                            ' TransducerList entries.
                            If FormMain.m_bConfigParamRead = False Then
                                'Get Configured  Parameter from transducer 
                                FormMain.SendCommandToReadConfigParams()
                                FormMain.m_ConfigTransducerList = New List(Of Common.Transducer)(FormMain.Common.TransducerList.ToArray)
                            End If

                            ' The row index reaches FormChangeTemperature through a field, so it
                            ' must be set before Show.
                            FormChangeTemperature.m_nTransducerIndex = e.RowIndex
                            FormChangeTemperature.Show()

                        Catch ex As Exception
                            FormMain.LogExceptionInfo(ex)
                        End Try


                    ElseIf e.ColumnIndex = 9 Then
                        Dim strValue As Object
                        strValue = DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString()
                        ' An empty column 9 means no conductivity support, so no range change is
                        ' offered.
                        If (DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString() <> "") Then
                            FormMain.TryToSetConductivityRange(nTransducerIndex)
                        End If
                    Else
                        DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = False
                        ' Disconnecting is refused during acquisition with a status message, and
                        ' acquisition is not stopped.
                        If FormMain.IsAcquisitionRunning Then
                            FormMain.SetStatusBarText("Transducer cannot be disconnected while Acquisition is in Progress", FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
                            Exit Sub
                        End If

                        'Update Module Connected to Transducer 
                        If FormMain.Common.TransducerList(e.RowIndex).Connected Then

                            ' This marks the disconnect request. For a click in column 0, the
                            ' image write below raises CellValueChanged, which sets Connected
                            ' False and reports the disconnect before the graph, connection list
                            ' and grid are rebuilt.
                            transducer.ConnStatus = False

                            FormMain.Common.TransducerList(nTransducerIndex) = transducer

                            '+++++++++++++++++++++++++++++++++++++++++++++++++
                            Dim ConnStatus As New Bitmap(My.Resources.grey_DisConChain)
                            ConnStatus.MakeTransparent(ConnStatus.GetPixel(0, 0))
                            DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ConnStatus
                            '+++++++++++++++++++++++++++++++++++++++++++++++++

                            FormMain.UpdateGraphChannelAccordingConnection(e.RowIndex)
                            FormMain.UpdateConnectedTransducerList(e.RowIndex)
                            ' Rebuilds every row from TransducerList and trims surplus rows if the
                            ' list is now shorter than the grid.
                            RePopulatedataGridviewTransducer(FormMain.Common.TransducerList.Count)
                            FormMain.ManageViewAndGraphButton()
                        End If
                    End If
                End If

                ' Clears the clicked cell's selection and repaints the whole grid so the changed
                ' images show at once.
                If (e.RowIndex <> -1) Then
                    DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = False
                End If

                DataGridViewTransducer.Refresh()
            End If '//End of Normal left click

        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub

    '#End Region

    Public Sub RePopulatedataGridviewTransducer(ByVal TotalNumber As Integer)
        ' Row i is refreshed from TransducerList(i), so the grid must have at least as many rows
        ' as the list. Rows beyond TotalNumber belonged to transducers no longer listed.
        While DataGridViewTransducer.Rows.Count > TotalNumber
            ' For a grid of 5 rows and TotalNumber 3, rows 4 and then 3 are removed. Rows are only
            ' ever removed, never added.
            DataGridViewTransducer.Rows.RemoveAt(DataGridViewTransducer.Rows.Count - 1)
        End While
        ' The refresh loop runs over the list count, not TotalNumber. The caller in this file
        ' passes that same count.
        For i As Integer = 0 To FormMain.Common.TransducerList.Count - 1
            UpdateListView(i)
        Next
    End Sub

    '#Region "Events to Display Tooltip to PictureBox"

    Private Sub PictureBoxAlarm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxAlarm.MouseEnter
        ' Each legend picture box sets its localized tooltip text on every mouse enter.
        FormMain.IxriniaToolTip.SetToolTip(PictureBoxAlarm, LangDef.LoadString("AlarmWarningTxt"))
    End Sub

    Private Sub PictureBoxBattery_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxBattery.MouseEnter
        FormMain.IxriniaToolTip.SetToolTip(PictureBoxBattery, LangDef.LoadString("BatteryAvailableTxt"))
    End Sub

    Private Sub PictureBoxMemory_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxMemory.MouseEnter
        FormMain.IxriniaToolTip.SetToolTip(PictureBoxMemory, LangDef.LoadString("MemoryAvailableTxt"))
    End Sub

    Private Sub PictureBoxTest_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxTest.MouseEnter
        FormMain.IxriniaToolTip.SetToolTip(PictureBoxTest, LangDef.LoadString("ActiveTestAvailableTxt"))
    End Sub

    '#End Region

    '#Region "Public Functions to Updates Transducer Values"

    Public Sub UpdateDisplay(ByVal nTransducerIndex As Integer, ByVal bIsRunning As Boolean)
        Try


            ' The three updates run in order. UpdateMeterView and UpdateListView catch and log
            ' their own exceptions, so a failure in one still lets the next run.
            UpdateMeterView(nTransducerIndex)

            UpdateListView(nTransducerIndex)


            UpdateTestStatus(nTransducerIndex, bIsRunning)

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub

    Private Sub UpdateMeterView(ByVal ID As Integer)
        '----------------------------------------------------------------------------------
        Try
            ' All steps share one Try, so an exception in any of them skips every later step for
            ' this transducer.
            SetName(ID)

            '----------------------------------------------------------------------------------
            If FormMain.Common.TransducerList(ID).ModelNumber <> 285 _
            And FormMain.Common.TransducerList(ID).ModelNumber <> 288 Then


                ' Pressure is not updated for model numbers 285 and 288.
                SetPressure(ID)

            End If
            '----------------------------------------------------------------------------------
            SetTemperature(ID)
            '----------------------------------------------------------------------------------

            If FormMain.Common.TransducerList(ID).SupportConductivity = True Then
                SetConductivity(ID, True)
            Else
                SetConductivity(ID, False)
            End If

            SetAcquisitionTime(ID)
            SetTime(ID)
            SetConnectionStatus(ID)
            SetBatteryLevel(ID)
            SetMemoryLevel(ID)
            UpdateTestStatusInMeterView(ID)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub

    Private Sub UpdateListView(ByVal ID As Integer)

        ' This read happens before the Try, so an index outside TransducerList raises to the
        ' caller instead of being logged here. UpdateDisplay catches that exception, but
        ' RePopulatedataGridviewTransducer does not.
        Dim transducer As Common.Transducer = FormMain.Common.TransducerList(ID)

        Try
            '-----------------------------------------------------------------------
            DataGridViewTransducer.Rows(ID).Cells(7).Value = transducer.Pressure.Value.ToString() + " " + FormMain.GetPressureUnit(transducer.Pressure.Unit)
            ' Pressure uses the value's default ToString, while temperature is formatted as
            ' "#,##0.0". For example, 1234.56 becomes "1,234.6" with the current culture's
            ' separators, and 0 becomes "0.0".
            DataGridViewTransducer.Rows(ID).Cells(8).Value = transducer.Temperature.Value.ToString("#,##0.0") + " " + FormMain.GetTemperatureUnit(transducer.Temperature.Unit)

            '-----------------------------------------------------------------------
            If transducer.SupportConductivity = True Then
                UpdateListViewConductivity(ID, True)
            Else
                ' An empty string, not Nothing, marks a transducer without conductivity. The
                ' painting and click handlers call Value.ToString() on this cell and compare the
                ' result with "".
                DataGridViewTransducer.Rows(ID).Cells(9).Value = ""
            End If
            '-----------------------------------------------------------------------
            'Update Battery Bar and Memory bar every time when only inside the TimerMeasure
            DataGridViewTransducer.Rows(ID).Cells((3)).Value = FormMain.Common.TransducerList(ID).BatteryLevel.ToString() + "%"
            ' The battery and free-memory levels are written as text with a percent sign, so a
            ' level of 75 becomes "75%".
            DataGridViewTransducer.Rows(ID).Cells((4)).Value = FormMain.Common.TransducerList(ID).MemoryEmpty.ToString() + "%"
            '-----------------------------------------------------------------------
            'Updated The Time Every 1 sec
            UpdateListViewTransducerTime(ID)
            '-----------------------------------------------------------------------
            'This is used to set Connected and Disconnected image based on Module and Transducer physically connected.
            UpdateRestTransducerConnectionImmage(ID)
            UpdateListViewTransducerName(ID)

        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try

        ' Runs after the Try even when a failure was logged, so the whole grid repaints on every
        ' call, once per row during RePopulatedataGridviewTransducer.
        DataGridViewTransducer.Refresh()

    End Sub

End Class
