' Builds the form's list of discovered transducers and handles clicks on each transducer's display
' tile. InitTransducerList turns each discovery info string into a record with default settings,
' keeps the earlier record for any device found again at the same address and serial, and replaces
' the shared Common.TransducerList with the result. Most tile click handlers stop a running
' acquisition and set m_bAcquisitionForceStop before opening a dialog, and they return at once
' while that flag is set or the transducer is disconnected. Device commands run under the
' m_bCommandInProgress guard; if a command is already running, the request is queued as text in
' m_astrCmdStringList and m_bSendOtherCommand is raised. Disconnecting removes records from the
' list, and the home screen is then rebuilt from the shorter list.
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports Ixrinia.Common

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form


#Region "variables"

#End Region

#Region "Functions"
#Region "Form Display"

    ''' <summary>
    ''' Each string in TransducerInfoList describes one device, and the Get* parsers pull its fields
    ''' out of that string. The new list follows the order of the info strings, not the order of the
    ''' previous list. Any exception is logged and ends the rebuild, leaving Common.TransducerList
    ''' as it was.
    ''' </summary>
    Private Sub InitTransducerList(ByVal TransducerInfoList As List(Of String))
        Try


            Dim bFound As Boolean
            Dim tempTransducerList As New List(Of Common.Transducer)

            Dim nTransCount As Integer = 0
            nTransCount = TransducerInfoList.Count
            Dim nTransIndex As Integer
            For nTransIndex = 0 To nTransCount - 1

                ' The constructor receives 16, and the loop further down fills indexer positions 0
                ' through 15.
                Dim tempTransducer As New Common.Transducer(16)
                Dim strTransInfo As String = ""
                strTransInfo = TransducerInfoList.Item(nTransIndex)
                tempTransducer.IsAlreadyExists = False
                tempTransducer.Connected = True
                tempTransducer.ConnStatus = True
                tempTransducer.TransducerSerialNumber = GetSerialNumber(strTransInfo)
                ' Until the device is renamed, its display name is its serial number.
                tempTransducer.TransducerName = tempTransducer.TransducerSerialNumber
                ' CInt throws on a serial number that is not numeric; the outer Catch then
                ' abandons the whole rebuild.
                tempTransducer.GraphChannel = Graph.SetGraphChannelForTransducer(CInt(tempTransducer.TransducerSerialNumber))

                tempTransducer.GraphChannelPropertyIndex = -1
                tempTransducer.TransducerModelNumber = GetModel(strTransInfo)
                tempTransducer.TransducerAddress = GetAddress(strTransInfo)
                tempTransducer.VendorName = GetVendor(strTransInfo)
                tempTransducer.TransducerFirmwareVersion = GetFWVersion(strTransInfo)
                tempTransducer.TransducerHardwareVersion = GetHWVersion(strTransInfo)
                ' Range and TransducerCX get the literal "XXXX" here, because nothing in this
                ' method parses them from the info string.
                tempTransducer.Range = "XXXX"
                tempTransducer.TransducerCX = "XXXX"
                tempTransducer.TransducerCalibrationDate = GetCalibrationDate(strTransInfo)
                tempTransducer.IsTestPeriodRead = False
                tempTransducer.IsGraphUpdated = False
                tempTransducer.Hotswapped = False

                ' Each settings group is copied out, changed and assigned back. This is required
                ' when the property returns a structure, since changing a member of the returned
                ' value would change only a copy.
                Dim conduct As Common.Conductivity = tempTransducer.Conductivity
                conduct.DisplayConductivity = True
                tempTransducer.Conductivity = conduct
                tempTransducer.SupportConductivity = True

                Dim pressure As Common.Pressure = tempTransducer.Pressure
                pressure.Unit = 1
                pressure.Value = 0
                pressure.Precision = 3
                tempTransducer.Pressure = pressure

                Dim fieldOffset As Common.FieldOffset = tempTransducer.FieldOffset
                fieldOffset.Unit = 1
                fieldOffset.Value = 0
                tempTransducer.FieldOffset = fieldOffset

                Dim userUnit As Common.UserUnit = tempTransducer.UserUnit
                userUnit.Offset = 0.0
                ' The user unit starts with zero offset and a fixed slope. The same defaults go to
                ' every new record.
                userUnit.Slope = 2.3073
                tempTransducer.UserUnit = userUnit

                tempTransducer.SleepModeEnabled = False
                Dim nTestIndex As Integer = 0
                ' Every one of the 16 test entries starts as LogStatus.Unknown, using the same
                ' copy-and-assign pattern.
                For nTestIndex = 0 To 15
                    Dim testparam As Common.TestNormalParam = tempTransducer(nTestIndex)
                    testparam.TestStatus = LogStatus.Unknown
                    tempTransducer(nTestIndex) = testparam
                Next
                tempTransducerList.Add(tempTransducer)

            Next

            ' Merge step: an existing record counts as the same device only if both address and
            ' serial match. Example: old list [address 1 serial 100, address 2 serial 200] and
            ' discovery [address 1 serial 100, address 3 serial 300]. The new list keeps the old
            ' record for 100, now marked Connected, adds a fresh default record for 300, and
            ' clears the graph channel of 200.
            Dim i As Integer
            For i = 0 To Me.Common.TransducerList.Count - 1
                bFound = False
                Dim j As Integer
                For j = 0 To tempTransducerList.Count - 1
                    If Me.Common.TransducerList(i).TransducerAddress = tempTransducerList(j).TransducerAddress Then
                        If Me.Common.TransducerList(i).TransducerSerialNumber = tempTransducerList(j).TransducerSerialNumber Then
                            ' The record is read out, changed and written back to the list, the
                            ' same value-copy pattern as above.
                            Dim tempTransducer As Common.Transducer = Me.Common.TransducerList(i)
                            tempTransducer.Connected = True
                            Me.Common.TransducerList.Item(i) = tempTransducer
                            ' The old record replaces the fresh one, so the device keeps its
                            ' previous name, settings and graph channel, and the channel assigned
                            ' at the top of the loop is dropped.
                            tempTransducerList(j) = Me.Common.TransducerList(i)
                            bFound = True
                            ' Only the first matching new entry takes over the old record. A
                            ' duplicate device in the discovery list keeps its fresh defaults.
                            Exit For
                        End If
                    End If
                Next
                If bFound = False Then
                    ' Graph channels are freed only for previously known devices that did not show
                    ' up in this discovery.
                    Graph.ClearGraphChannel(Me.Common.TransducerList(i).GraphChannel)
                End If
            Next

            ' The old list object is emptied before the reference is switched to the newly built
            ' list.
            Me.Common.TransducerList.Clear()
            Me.Common.TransducerList = tempTransducerList

        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes each transducer's name in the home screen views and ticks grid column 0. Records
    ''' not flagged IsAlreadyExists also have their reading texts and grid cells blanked. The grid
    ''' must have at least as many rows as the list; otherwise Rows(nIndex) throws, and the Catch
    ''' stops the loop.
    ''' </summary>
    Private Sub ResetTransducerParamValue()

        AddToLog("---------------Start:ResetTransducerParamValue()----------------")

        Try
            Dim nIndex As Integer
            For nIndex = 0 To Me.Common.TransducerList.Count - 1

                HomeScreen.SetName(nIndex)
                HomeScreen.UpdateListViewTransducerName(nIndex)
                HomeScreen.DataGridViewTransducer.Rows(nIndex).Cells(0).Value = True
                If Me.Common.TransducerList.Item(nIndex).IsAlreadyExists = False Then
                    ' Tile texts are blanked only when there are fewer than five transducers; with
                    ' five or more, only the grid cells below are cleared.
                    If Me.Common.TransducerList.Count < 5 Then
                        TransducerControls(nIndex).Time.Text = ""
                        TransducerControls(nIndex).Battery.Text = ""
                        TransducerControls(nIndex).Memory.Text = ""
                        TransducerControls(nIndex).Pressure.Text = ""
                        TransducerControls(nIndex).PressureUnit.Text = ""
                        TransducerControls(nIndex).Temperature.Text = ""
                        TransducerControls(nIndex).TemperatureUnit.Text = ""
                        TransducerControls(nIndex).Conductivity.Text = ""
                        TransducerControls(nIndex).ConductivityUnit.Text = ""
                        TransducerControls(nIndex).AcquisitionTime.Text = ""
                    End If
                    HomeScreen.DataGridViewTransducer.Rows(nIndex).Cells(3).Value = ""
                    HomeScreen.DataGridViewTransducer.Rows(nIndex).Cells(4).Value = ""
                    HomeScreen.DataGridViewTransducer.Rows(nIndex).Cells(7).Value = ""
                    HomeScreen.DataGridViewTransducer.Rows(nIndex).Cells(8).Value = ""
                    HomeScreen.DataGridViewTransducer.Rows(nIndex).Cells(9).Value = ""
                End If
            Next


            AddToLog("---------------End:ResetTransducerParamValue()----------------")

        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Only a right click on the title does anything: it opens the transducer context menu. It does
    ''' not stop acquisition.
    ''' </summary>
    Private Sub Transducer_TitleMouseClick(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal TransducerID As Integer)

        Try
            If m_bAcquisitionForceStop = True Then
                Exit Sub
            End If

            If IsTransducerConnected(TransducerID) = False Then
                Exit Sub
            End If
            If e.Button = MouseButtons.Right Then   ' Check for RightClick 
                ShowDisplayInfo(TransducerID)
            End If

        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try

    End Sub

    ''' <summary>
    ''' A left click opens the field offset dialog. If acquisition is running, it is stopped first
    ''' and m_bAcquisitionForceStop is left true, so every guarded tile handler then returns early
    ''' until the flag is cleared (Transducer_MemoryClick clears it when an erase is declined).
    ''' </summary>
    Private Sub Transducer_PressureMouseClick(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal TransducerID As Integer)

        Try
            If m_bAcquisitionForceStop = True Then
                Exit Sub
            End If

            If IsTransducerConnected(TransducerID) = False Then
                Exit Sub
            End If
            If e.Button = MouseButtons.Left Then   ' Check for LeftClick 
                If IsAcquisitionRunning = False Then
                    TryDisplayFieldOffsetInfo(TransducerID)
                Else
                    m_bAcquisitionForceStop = True
                    Me.RunOrStopAcquisition(False)
                    TryDisplayFieldOffsetInfo(TransducerID)
                End If
            End If


        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same guards as the pressure handler, checked in the reverse order. A left click opens the
    ''' temperature form, stopping acquisition first if needed.
    ''' </summary>
    Private Sub Transducer_TemperatureMouseClick(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal TransducerID As Integer)


        Try
            If IsTransducerConnected(TransducerID) = False Then
                Exit Sub
            End If
            If m_bAcquisitionForceStop = True Then
                Exit Sub
            End If


            If e.Button = MouseButtons.Left Then   ' Check for LeftClick 
                If IsAcquisitionRunning = False Then
                    ' Configuration parameters are requested only while m_bConfigParamRead is
                    ' false. Each request also snapshots the current records into a new
                    ' m_ConfigTransducerList.
                    If m_bConfigParamRead = False Then
                        SendCommandToReadConfigParams()
                        m_ConfigTransducerList = New List(Of Common.Transducer)(Common.TransducerList.ToArray())
                    End If
                    ' The index is set before Show so the form opens for the clicked transducer.
                    FormChangeTemperature.m_nTransducerIndex = TransducerID
                    FormChangeTemperature.Show()
                Else
                    m_bAcquisitionForceStop = True
                    Me.RunOrStopAcquisition(False)

                    If m_bConfigParamRead = False Then
                        SendCommandToReadConfigParams()
                        m_ConfigTransducerList = New List(Of Common.Transducer)(Common.TransducerList.ToArray())
                    End If
                    FormChangeTemperature.m_nTransducerIndex = TransducerID
                    FormChangeTemperature.Show()

                End If
            End If

        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The guards sit outside the Try, so an exception in IsTransducerConnected is not logged here.
    ''' </summary>
    Private Sub Transducer_ConductivityMouseClick(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal TransducerID As Integer)

        If m_bAcquisitionForceStop = True Then
            Exit Sub
        End If


        If IsTransducerConnected(TransducerID) = False Then
            Exit Sub
        End If

        Try
            ' A left click sets the conductivity range. Any other button, the middle one included,
            ' falls through to solution calibration.
            If e.Button = MouseButtons.Left Then   ' Check for LeftClick
                If IsAcquisitionRunning = False Then
                    TryToSetConductivityRange(TransducerID)
                Else
                    m_bAcquisitionForceStop = True
                    Me.RunOrStopAcquisition(False)
                    TryToSetConductivityRange(TransducerID)
                End If


            Else                                 'RightClick 
                ' The right-click path stops a running acquisition and then calibrates, the same
                ' flow the left click uses for the range.
                If IsAcquisitionRunning = True Then
                    m_bAcquisitionForceStop = True
                    Me.RunOrStopAcquisition(False)
                End If

                TryDoSolutionCalibration(TransducerID)
            End If

        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' On hover, the conductivity tile gets the highlight image and a hand cursor. Its tooltip adds
    ''' a stop-acquisition prompt while acquisition is running.
    ''' </summary>
    Private Sub Transducer_ConductivityMouseEnter(ByVal TransducerID As Integer)
        Try
            TransducerControls(TransducerID).Conductivity.BackColor = Color.Transparent

            HomeScreen.SetBackgroundImage(TransducerControls(TransducerID).Conductivity, My.Resources.TransducerLevel, True)

            TransducerControls(TransducerID).Conductivity.BackgroundImageLayout = ImageLayout.Stretch
            TransducerControls(TransducerID).Conductivity.Cursor = Cursors.Hand

            If IsAcquisitionRunning = False Then

                IxriniaToolTip.SetToolTip(TransducerControls(TransducerID).Conductivity, LangDef.LoadString("ConfigureConductivityTxt"))
            Else
                IxriniaToolTip.SetToolTip(TransducerControls(TransducerID).Conductivity, LangDef.LoadString("FirstStopAcquisitionthen") _
                + LangDef.LoadString("ConfigureConductivityTxt"))
            End If

        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The hover image is disposed before the reference is cleared, so its resources are released
    ''' at once rather than left for garbage collection.
    ''' </summary>
    Private Sub Transducer_ConductivityMouseLeave(ByVal TransducerID As Integer)
        Try


            If (Not TransducerControls(TransducerID).Conductivity.BackgroundImage Is Nothing) Then
                TransducerControls(TransducerID).Conductivity.BackgroundImage.Dispose()
            End If

            TransducerControls(TransducerID).Conductivity.BackgroundImage = Nothing


        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The chosen index is stored so ContextMenuStripTransInfo_ItemClicked knows which transducer
    ''' the menu refers to.
    ''' </summary>
    Public Sub ShowDisplayInfo(ByVal TransID As Integer)

        Try
            m_nSelectedTransducerID = TransID

            Dim curPos As Point = MousePosition
            Me.PointToClient(curPos)
            ' The menu opens at the cursor, using MousePosition in screen coordinates.
            ContextMenuStripTransInfo.Show(curPos)

        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try

    End Sub

    ''' <summary>
    ''' An item of the menu ShowDisplayInfo opened, for the transducer it recorded: Edit renames
    ''' the transducer or changes its address, Info shows its identify details. A form still open
    ''' for another transducer is hidden first, so that it is filled again.
    ''' </summary>
    Private Sub ContextMenuStripTransInfo_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles ContextMenuStripTransInfo.ItemClicked
        Try
            ContextMenuStripTransInfo.Close()
            If e.ClickedItem Is EditToolStripMenuItem Then
                FormEditTransducer.Hide()
                FormEditTransducer.m_nTransducerIndex = m_nSelectedTransducerID
                FormEditTransducer.Show()
            ElseIf e.ClickedItem Is InfoToolStripMenuItem Then
                TransducerInfo.Hide()
                TransducerInfo.m_nTransducerIndex = m_nSelectedTransducerID
                TransducerInfo.Show()
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Left clicks only. The click is refused with a status message while acquisition runs, and
    ''' records already disconnected are ignored, so in practice this only disconnects.
    ''' </summary>
    Private Sub Transducer_ChainLinkClick(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal TransducerID As Integer)

        'Check for LeftClick
        If e.Button = MouseButtons.Left Then

            'Check for acquisition is going on 
            If (IsAcquisitionRunning = True) Then
                Me.SetStatusBarText("Transducer cannot be disconnected while Acquisition is in Progress", StatusBarAlarmLevel.AlarmLevel_Information)
                Exit Sub
            ElseIf Not Me.Common.TransducerList.Item(TransducerID).Connected Then
                Exit Sub
            End If

            Try

                ' Records that reach this point are connected, so blnConnect starts true and the
                ' connected branch below runs.
                Dim blnConnect As Boolean = Common.TransducerList.Item(TransducerID).Connected
                Dim comTransducer As Common.Transducer = Me.Common.TransducerList.Item(TransducerID)

                AddToLog("---------------Start:Transducer_ChainLinkClick()----------------")

                Dim msg As String = LangDef.LoadString("DeviceTxt")
                msg += (" '" + comTransducer.TransducerName)
                If blnConnect = True Then
                    blnConnect = False
                    msg = (String.Format(LangDef.LoadString("DisconnectedTxt"), comTransducer.TransducerName))
                    SetStatusBarText(msg, StatusBarAlarmLevel.AlarmLevel_Fatal)
                Else
                    blnConnect = True
                    SetStatusBarText(String.Format(LangDef.LoadString("ConnectedTxt"), comTransducer.TransducerName), StatusBarAlarmLevel.AlarmLevel_Information)
                End If
                comTransducer.Connected = blnConnect
                comTransducer.ConnStatus = blnConnect
                Me.Common.TransducerList.Item(TransducerID) = comTransducer

                m_bChainclickToSetConn = True

                ' The order matters: the status and graph channel are updated while the record
                ' still sits at TransducerID, then UpdateConnectedTransducerList removes it, and
                ' the grid is rebuilt with the reduced count.
                HomeScreen.SetConnectionStatus(TransducerID)
                UpdateGraphChannelAccordingConnection(TransducerID)
                UpdateConnectedTransducerList(TransducerID)

                HomeScreen.RePopulatedataGridviewTransducer(Me.Common.TransducerList.Count)

                AddToLog("---------------End:Transducer_ChainLinkClick()----------------")


            Catch ex As Exception
                LogExceptionInfo(ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Removes the record at TransducerId from Common.TransducerList only if it is disconnected,
    ''' and rebuilds the display only when a removal happened. m_bClickToDisConnect is set on every
    ''' call, and exceptions are swallowed without logging.
    ''' </summary>
    Public Sub UpdateConnectedTransducerList(ByVal TransducerId As Integer)
        Try
            Dim bResult As Boolean
            Dim tempConTransducer As Common.Transducer = Me.Common.TransducerList.Item(TransducerId)
            bResult = False
            m_bClickToDisConnect = True

            If Me.Common.TransducerList.Item(TransducerId).Connected = False Then
                m_bPreviouslyDisconnected = True
                ' List.Remove takes out the first element equal to the copied record, then shifts
                ' every later index down by one.
                bResult = Me.Common.TransducerList.Remove(tempConTransducer)
            End If

            If bResult = True Then
                UpdateDisplayOfTruWare()
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Tears down and recreates the home screen transducer controls, then resets
    ''' m_GUIUpdateParamList to one array per transducer. Exceptions are swallowed without logging.
    ''' </summary>
    Public Sub UpdateDisplayOfTruWare()
        Try

            HomeScreen.HideTransducer()
            HomeScreen.InitTransducer()
            HomeScreen.SetTransducerControlProperty()
            HomeScreen.SetTransducerChildControlProperty()
            HomeScreen.ResizeTransducerDisplayControl()

            m_GUIUpdateParamList.Clear()

            Dim nTransIndex As Integer
            For nTransIndex = 0 To Me.Common.TransducerList.Count - 1
                ' New GUIUpdateParam(11) has indices 0 to 11, so each transducer gets 12 slots,
                ' all NoParam.
                Dim guiUpdate() As Common.GUIUpdateParam = New Common.GUIUpdateParam(11) {GUIUpdateParam.NoParam, GUIUpdateParam.NoParam, GUIUpdateParam.NoParam, GUIUpdateParam.NoParam, GUIUpdateParam.NoParam, GUIUpdateParam.NoParam, GUIUpdateParam.NoParam, GUIUpdateParam.NoParam, _
                GUIUpdateParam.NoParam, GUIUpdateParam.NoParam, GUIUpdateParam.NoParam, GUIUpdateParam.NoParam}
                m_GUIUpdateParamList.Add(guiUpdate)

            Next

            ShowHomeScreen()

            ' With no transducers left, device interaction is disabled, the graph is hidden, and
            ' the user is prompted to auto-discover.
            If Me.Common.TransducerList.Count = 0 Then
                ModifyAllControl()
                Graph.HideGraph()
                SetStatusBarText("Click AutoDiscover To connect Transducer ", StatusBarAlarmLevel.AlarmLevel_Information)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Disables device interaction and greys the toolbar. Exceptions are ignored.
    ''' </summary>
    Public Sub ModifyAllControl()
        Try
            EnableDeviceInteraction(EnableDisableType.Disable)
            DisableAllControlsForNoTransducerConnected()

        Catch ex As Exception

        End Try
    End Sub

#End Region

#End Region

#Region "Subroutine"

    ''' <summary>
    ''' Greys out and disables the meter, list, run and graph buttons, and leaves only AutoDiscover
    ''' enabled.
    ''' </summary>
    Public Sub DisableAllControlsForNoTransducerConnected()
        Dim CustomBitmap As Bitmap = Nothing
        Try


            HomeScreen.SetBackgroundImage(ButtonMeterView, My.Resources.Grey_MeterView, True)
            ButtonMeterView.Enabled = False
            HomeScreen.SetBackgroundImage(ButtonListView, My.Resources.Grey_ListView, True)
            ButtonListView.Enabled = False
            HomeScreen.SetBackgroundImage(ButtonAutoDiscover, My.Resources.AutoDiscover, False)
            ButtonAutoDiscover.Enabled = True
            HomeScreen.SetBackgroundImage(ButtonRun, My.Resources.grey_play, True)
            ButtonRun.Enabled = False
            HomeScreen.SetBackgroundImage(ButtonGraph, My.Resources.grey_Graph, False)
            ButtonGraph.Enabled = False

        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every disconnected transducer from the list in a single pass and refreshes the
    ''' graph, grid and view buttons after each removal. Indices are collected first because
    ''' removing while scanning would skip entries.
    ''' </summary>
    Public Sub FindConnectionStatus()

        Try


            Dim nDisConnectedTransducers As New List(Of Integer)

            Dim nTransIndex As Integer
            For nTransIndex = 0 To Me.Common.TransducerList.Count - 1
                If Not Me.Common.TransducerList.Item(nTransIndex).Connected Then
                    nDisConnectedTransducers.Add(nTransIndex)
                End If
            Next

            If nDisConnectedTransducers.Count > 0 Then

                Dim nBufCount As Integer = 0
                Dim Buffer As Integer
                For Each Buffer In nDisConnectedTransducers

                    ' Each earlier removal shifts later records left by one, so the saved index is
                    ' reduced by the number already removed. Example: disconnected indices [1, 3]
                    ' in a list of four; index 1 is removed first, and old index 3 is then at 3 -
                    ' 1 = 2.
                    UpdateGraphChannelAccordingConnection(Buffer - nBufCount)
                    UpdateConnectedTransducerList(Buffer - nBufCount)

                    HomeScreen.RePopulatedataGridviewTransducer(Me.Common.TransducerList.Count)
                    ManageViewAndGraphButton()
                    nBufCount += 1

                Next
            End If

            ' Reports a discovery failure when no transducer remains.
            If Me.Common.TransducerList.Count < 1 Then
                SetStatusBarText(LangDef.LoadString("DiscoverFailTxt"), StatusBarAlarmLevel.AlarmLevel_Fatal)
            End If

            If HomeScreen.m_bDisConnectText = True Then
                HomeScreen.m_bDisConnectText = False
            End If

        Catch ex As Exception
            If HomeScreen.m_bDisConnectText = True Then
                HomeScreen.m_bDisConnectText = True
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Battery changes are offered only for transducers with SupportConductivity false.
    ''' InitTransducerList sets it true on every record it creates, so for those records this shows
    ''' the not-possible message.
    ''' </summary>
    Private Sub Transducer_BatteryClick(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal TransducerID As Integer)

        If m_bAcquisitionForceStop = True Then
            Exit Sub
        End If


        If IsTransducerConnected(TransducerID) = False Then
            Exit Sub
        End If

        If e.Button = MouseButtons.Left Then   ' Check for LeftClick
            If Me.Common.TransducerList.Item(TransducerID).SupportConductivity = False Then
                If Me.IsAcquisitionRunning = False Then
                    TryDisplayBatteryScreen(TransducerID)
                Else
                    m_bAcquisitionForceStop = True
                    Me.RunOrStopAcquisition(False)
                    TryDisplayBatteryScreen(TransducerID)
                End If
            Else
                SetStatusBarText(LangDef.LoadString("BatteryChangeNotPossible"), StatusBarAlarmLevel.AlarmLevel_Information)
            End If

        End If
    End Sub


    ''' <summary>
    ''' Clears the status bar and shows the wait dialog. The battery screen runs now if no command
    ''' is active; otherwise a queued entry such as "BatteryClick:2" is added, provided
    ''' Common.FindList reports false for "BatteryClick", and the wait dialog stays open.
    ''' </summary>
    Public Sub TryDisplayBatteryScreen(ByVal nTransducerIndex As Integer)

        Try
            Me.SetStatusBarText("", StatusBarAlarmLevel.AlarmLevel_Information)

            FormWait.ShowWaitDialog()
            If Not m_bCommandInProgress Then
                m_bCommandInProgress = True
                ' DisplayBatteryScreen catches its own exceptions and shows FormBattery modally,
                ' so m_bCommandInProgress stays true until that dialog closes and is then always
                ' reset.
                DisplayBatteryScreen(nTransducerIndex)
                m_bCommandInProgress = False
            Else
                If Not Me.Common.FindList(m_astrCmdStringList, "BatteryClick") Then
                    m_astrCmdStringList.Add("BatteryClick:" + nTransducerIndex.ToString())
                    m_bSendOtherCommand = True
                End If
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
            FormWait.CloseWaitDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the battery data, fills the form, and closes the wait dialog before the modal
    ''' ShowDialog, which blocks until the user closes it.
    ''' </summary>
    Private Sub DisplayBatteryScreen(ByVal nTransducerIndex As Integer)
        Try
            GetBatteryInfoFromTransducer(nTransducerIndex)
            FormBattery.PopulateBatteryInfo(nTransducerIndex)
            FormWait.CloseWaitDialog()
            FormBattery.ShowDialog()
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Public Sub GetBatteryInfoFromTransducer(ByVal nTransducerIndex As Integer)
        Try

            ' Sends the battery command to the transducer at this list index.
            SendBatteryCommand(nTransducerIndex, True)
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors TryDisplayBatteryScreen for writing battery data. The queued entry carries index and
    ''' data, as "BatteryInfo:1:" followed by strDataToSend, and this path also enables
    ''' TimerOtherCmd.
    ''' </summary>
    Public Sub TrySetBatteryInfoToTransducer(ByVal nTransducerIndex As Integer, ByVal strDataToSend As String)
        Try
            FormWait.ShowWaitDialog()
            If Not m_bCommandInProgress Then
                m_bCommandInProgress = True
                SetBatteryInfoToTransducer(nTransducerIndex, strDataToSend)
                m_bCommandInProgress = False
            Else
                If Me.Common.FindList(m_astrCmdStringList, "BatteryInfo") = False Then
                    m_astrCmdStringList.Add("BatteryInfo:" + nTransducerIndex.ToString() + ":" + strDataToSend.ToString())
                    m_bSendOtherCommand = True
                    TimerOtherCmd.Enabled = True
                End If
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
            FormWait.CloseWaitDialog()
        End Try
    End Sub

    Public Sub SetBatteryInfoToTransducer(ByVal nTransducerIndex As Integer, ByVal strDataToSend As String)
        Try
            ' The write goes to the transducer's address with the Battery command, an empty third
            ' argument and the caller's data.
            SendNormalCommandToSetData(Me.Common.TransducerList.Item(nTransducerIndex).TransducerAddress, CommandSet.Battery, "", strDataToSend)
            FormWait.CloseWaitDialog()
            SetStatusBarText(LangDef.LoadString("BatteryInstalledTxt"), StatusBarAlarmLevel.AlarmLevel_Information)
        Catch ex As Exception
            LogExceptionInfo(ex)
            FormWait.CloseWaitDialog()
        End Try
    End Sub


    ''' <summary>
    ''' A left click confirms and then erases the transducer memory. m_HashLogged is cleared on
    ''' every left click, whether or not the erase is confirmed.
    ''' </summary>
    Private Sub Transducer_MemoryClick(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal TransducerID As Integer)

        If m_bAcquisitionForceStop = True Then
            Exit Sub
        End If


        If IsTransducerConnected(TransducerID) = False Then
            Exit Sub
        End If
        If e.Button = MouseButtons.Left Then   ' Check for LeftClick 
            m_HashLogged.Clear()
            If IsAcquisitionRunning = False Then

                If FormMessage.ShowMessageBox(LangDef.LoadString("EraseMemoryWarningTxt"), LangDef.LoadString("EraseMemoryTxt"), LangDef.LoadString("YesTxt"), LangDef.LoadString("NoTxt"), True, LangDef.LoadString("RUSureTxt")) = Windows.Forms.DialogResult.OK Then
                    DisplayEraseMemoryDlg(TransducerID)
                ElseIf m_bAcquisitionForceStop = True Then
                    m_bAcquisitionForceStop = False
                    RunOrStopAcquisition(True)
                End If

            Else

                ' Acquisition is stopped before the prompt. If the user confirms, the erase runs
                ' with the flag still set; if the user declines, the flag is cleared and
                ' acquisition restarts.
                m_bAcquisitionForceStop = True
                RunOrStopAcquisition(False)

                If FormMessage.ShowMessageBox(LangDef.LoadString("EraseMemoryWarningTxt"), LangDef.LoadString("EraseMemoryTxt"), LangDef.LoadString("YesTxt"), LangDef.LoadString("NoTxt"), True, LangDef.LoadString("RUSureTxt")) = Windows.Forms.DialogResult.OK Then
                    DisplayEraseMemoryDlg(TransducerID)
                ElseIf m_bAcquisitionForceStop = True Then
                    m_bAcquisitionForceStop = False
                    RunOrStopAcquisition(True)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the wait dialog with a progress bar and runs the erase if no command is active.
    ''' Otherwise it queues an entry such as "MemoryClick:2", once per Common.FindList check,
    ''' without enabling TimerOtherCmd.
    ''' </summary>
    Public Sub DisplayEraseMemoryDlg(ByVal TransducerID As Integer)
        Try
            FormWait.ShowWaitDialog()
            FormWait.ShowProgressBar()
            If Not m_bCommandInProgress Then

                m_bCommandInProgress = True
                DisplayTestForEraseMemory(TransducerID)
                m_bCommandInProgress = False

            Else
                If Not Me.Common.FindList(m_astrCmdStringList, "MemoryClick") Then
                    m_astrCmdStringList.Add("MemoryClick:" + TransducerID.ToString())
                    m_bSendOtherCommand = True
                End If
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
            FormWait.CloseWaitDialog()
        End Try
    End Sub


#End Region

End Class
