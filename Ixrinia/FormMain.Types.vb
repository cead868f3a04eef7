' Holds the main window's shared enums, structures and delegates, and the routines behind several
' of its actions: sending calibration points to a transducer, switching data acquisition on and
' off, restoring button states and images after graph use, and showing tool screens in the central
' container. These routines are driven by UI events (menu clicks, a timer tick, upload progress)
' and share form state such as IsAcquisitionRunning, eScreenType, eViewType and the calibration
' arrays. RunOrStopAcquisition flips the acquisition state on each call, and AvoidCongesion relies
' on that to force a stop. The tool-screen handlers call ClearContainer first, then
' AddItemsToContainer, then AddContainerToMainWindow.
Imports System
Imports System.ComponentModel
Imports System.Resources
Imports System.Threading
Imports System.IO
Imports System.IO.FileStream
Imports System.DirectoryServices
Imports System.String
Imports System.Array
Imports System.Windows.Forms.Control
Imports System.Drawing
Imports System.ComponentModel.ComponentResourceManager
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices


Imports DormeRex.PSICommsUpDownLoadData
Imports DormeRex.PSICommsUploadLogs
Imports Ixrinia.iPlotLibraryWrapper.GraphPlot
Imports Mindteck.Utilities.Utilities

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "DECLARATION"
#Region "CONSTANT"
#End Region

#Region "ENUM"
    ''' <summary>
    ''' Enum to indicate Screen Type
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ScreenType
        ''' <summary>
        ''' RunOrStopAcquisition refreshes the view only when eScreenType is Home_Screen or
        ''' Graph_Screen, and the menu handlers below set Tools_Screen.
        ''' </summary>
        Home_Screen = 1
        Data_Screen = 2
        Tools_Screen = 3
        Favourite_Screen = 4
        Help_Screen = 5
        Graph_Screen = 6
        Graph_Log_Screen = 7
        Table_Log_Screen = 8
    End Enum

    ''' <summary>
    ''' Enum to indicate View Type
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ViewType
        ''' <summary>
        ''' Combined with eScreenType being Home_Screen, eViewType decides which view button gets
        ''' its bordered image.
        ''' </summary>
        List_View = 1
        Meter_View = 2
        Graph_View = 3
    End Enum

    Public Enum CommandProcess
        DefaultState = 0
        SendState = 1
        WaitState = 2
        RetryState = 3
        ExitState = 4
    End Enum

    ''' <summary>
    ''' Only Enable is numbered explicitly, so Disable is 1 and DoNothing is 2.
    ''' </summary>
    Public Enum EnableDisableType
        Enable = 0
        Disable
        DoNothing
    End Enum

    ''' <summary>
    ''' LiveData_File takes the implicit value 1.
    ''' </summary>
    Public Enum WriteFileType
        Autolog_File = 0
        LiveData_File
    End Enum

    ''' <summary>
    ''' Every status update in this file passes AlarmLevel_Information, even when it clears the bar
    ''' with empty text.
    ''' </summary>
    Public Enum StatusBarAlarmLevel
        AlarmLevel_NoError = 0
        AlarmLevel_Information = 1
        AlarmLevel_Warning = 2
        AlarmLevel_Fatal = 3
    End Enum

#End Region

#Region "STRUCTURE"
    Public Structure UpdateInfo
        Dim strSWFileName As String
        Dim strSWVersion As String
        Dim FWFileNames() As String
    End Structure

    ''' <summary>
    ''' strCalPoints is declared two-dimensional but has no size, so it stays Nothing until an array
    ''' is assigned to it.
    ''' </summary>
    Public Structure CalLogInfo
        Dim strDateTime As String
        Dim strCalPoints(,) As String
    End Structure
#End Region

#Region "DELEGATE"
    ''' <summary>
    ''' SetTextDelegate is the only Public delegate here, so it is the only one whose signature
    ''' callers outside FormMain can use.
    ''' </summary>
    Private Delegate Sub ConductivityUpdateDelegate(ByVal bUpdate As Boolean, ByVal bCalculate As Boolean)
    Private Delegate Sub ForceUpdateProgressDelegate(ByVal nValue As Integer)
    Private Delegate Sub ForceWaitDelegate()
    Private Delegate Sub SetAlarmWarningStatusDelegate(ByVal nTransducerID As Integer)
    Private Delegate Sub SetControlDelegate(ByVal bEnable As Boolean)
    Private Delegate Sub SetDataAcqDelegate(ByVal bMsg As Boolean)
    Public Delegate Sub SetTextDelegate(ByVal strMsg As String, ByVal eStatusBarAlarmLevel As StatusBarAlarmLevel)
    Private Delegate Sub ShowWaitUpdateDelegate(ByVal bShowWait As Boolean)
    Private Delegate Sub SoftwareNoUpdateMsgDelegate(ByVal strMsg As String)
    Private Delegate Sub SoftwareUpdateMsgDelegate()
    Private Delegate Sub UpdateAcqTimeIndicatorDelegate(ByVal nTime As Integer)
    Private Delegate Sub UpdateGUIDelegate()
#End Region

#Region "VARIABLE"

    ' Auto Discover the transducer connected to serial port

    'Baro compensation
    Public Property CompensationMode As String
        Get
            ' Stored as a string with no validation, so any text set here is returned unchanged.
            Return m_strCompensationMode
        End Get
        Set(ByVal value As String)
            m_strCompensationMode = value
        End Set
    End Property

    Public Property CompensationValue As String
        Get
            Return m_strCompensationValue
        End Get
        Set(ByVal value As String)
            m_strCompensationValue = value
        End Set
    End Property

    'Baro compensation

#End Region

#Region "CTRL Button Control Declaration"

#End Region

#End Region

#Region "FUNCTION"

    'Push data to the XD
    Public Sub DownloadCellConstAndOffsetDatatoXducer(ByVal TransID As Integer)
        ' Sends one SolCalib line for each of the m_nCalibrationPoints points. A point below
        ' m_nSelectedCalibPoint carries its conductance, intercept and cell constant; any later
        ' point carries zeros. For example, with 5 points and 3 selected, points 3 and 4 are sent
        ' as "3+0+0+0" and "4+0+0+0".
        Dim strCellConstLineData As String
        Dim strConductanceData As String
        Dim strOffsetData As String
        Dim strCellConstData As String
        Dim i As Integer
        Try
            ' A disconnected transducer gets nothing. Any exception ends the loop and is logged, so
            ' later points may not be sent.
            If Common.TransducerList(TransID).Connected = False Then
                Exit Sub
            End If
            strCellConstLineData = ""
            strConductanceData = ""
            strOffsetData = ""
            strCellConstData = ""

            For i = 0 To m_nCalibrationPoints - 1 Step 1
                ' The same index i reads m_CalibrationDataList, m_aIntercepts and
                ' m_aCellConstants, so all three must hold at least m_nSelectedCalibPoint entries.
                If i < m_nSelectedCalibPoint Then
                    If m_CalibrationDataList.Item(i).m_aConductanceData < 0 Then
                        strConductanceData = m_CalibrationDataList.Item(i).m_aConductanceData.ToString("F6")
                    Else
                        strConductanceData = "+" + m_CalibrationDataList.Item(i).m_aConductanceData.ToString("F6")
                    End If

                    ' A negative value already starts with "-", and a non-negative one gets "+"
                    ' added, so each field in the joined line begins with a sign that marks where
                    ' the previous field ends.
                    If m_aIntercepts(i) < 0 Then
                        strOffsetData = m_aIntercepts(i).ToString("F6")
                    Else
                        strOffsetData = "+" + m_aIntercepts(i).ToString("F6")
                    End If

                    If m_aCellConstants(i) < 0 Then
                        strCellConstData = m_aCellConstants(i).ToString("F6")                        ' CellConst
                    Else
                        strCellConstData = "+" + m_aCellConstants(i).ToString("F6")                        ' CellConst
                    End If

                    ' Point 1 with conductance 12.5, intercept -0.25 and cell constant 1 becomes
                    ' "1+12.500000-0.250000+1.000000".
                    strCellConstLineData = i.ToString() + strConductanceData + strOffsetData + strCellConstData

                Else
                    strCellConstLineData = i.ToString() + "+" + "0" + "+" + "0" + "+" + "0"
                End If
                ' "F6" uses the current culture, which may write a decimal comma, so commas are
                ' turned into points before sending.
                strCellConstLineData = strCellConstLineData.Replace(",", ".")
                ' The 500 ms sleep before each send and the 300 ms Join after it (a thread joining
                ' itself just waits out the timeout) space the commands at least 800 ms apart.
                Thread.Sleep(500)
                AddToLog("DownloadCellConstAndOffsetDatatoXducer->" + strCellConstLineData)
                'CellConst is the function of Calibration. We are calibrating a1, a0 and CellConst here.
                SendNormalCommandToSetData(Common.TransducerList(TransID).TransducerAddress, Ixrinia.Common.CommandSet.SolCalib, "", strCellConstLineData)
                Thread.CurrentThread.Join(300)
            Next


        Catch ex As Exception
            ' Because the loop ends on the first exception, i shows the point where sending
            ' stopped.
            AddToLog("DownloadCellConstAndOffsetDatatoXducer stopped at point " + i.ToString() + " of " + m_nCalibrationPoints.ToString())
            LogExceptionInfo(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Counts the transducers that support conductivity. When there is more than one, it copies the
    ''' previous points back into graph control 2. nIndex counts only the supporting transducers and
    ''' picks the matching PrevGraphPointInDiffUnitForCond entry, while i indexes the full list and
    ''' selects DataY. The value written is the text after the third "+". Any exception is silently
    ''' discarded.
    ''' </summary>
    Public Sub CountSupportTransducer()
        Dim nIndex As Integer
        Dim j As Integer
        Dim i As Integer
        Dim strConductanceArry() As String
        Try
            nNoOfConductivitySupportTrans = 0
            For j = 0 To Common.TransducerList.Count - 1
                If Common.TransducerList(j).SupportConductivity = True Then
                    nNoOfConductivitySupportTrans += 1
                End If
            Next
            nIndex = 0
            If nNoOfConductivitySupportTrans > 1 Then
                For i = 0 To Common.TransducerList.Count - 1
                    If Common.TransducerList(i).SupportConductivity = True Then
                        strConductanceArry = Graph.PrevGraphPointInDiffUnitForCond(nIndex).Split("+")
                        Graph.GraphControlList(2).Channel(Common.TransducerList(i).GraphChannel).DataY(i) = Convert.ToDouble(strConductanceArry(3))
                        nIndex += 1
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' This function Start Data acquistion if start radio button in selected
    ''' Stop data acquisition if stop radio button is selected
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RunOrStopAcquisition(Optional ByVal bChangeStatusbarText = True)
        ' Toggles on IsAcquisitionRunning. Stop closes the wait dialog, resets the update
        ' parameters and re-enables auto discover. Start launches the worker and the command timer
        ' and greys out auto discover.
        Dim nTransCount As Integer
        Dim nParamCount As Integer
        Try

            ' The status bar is cleared first, so a stop leaves it empty unless RunStatusTxt is
            ' written below.
            SetStatusBarText("", StatusBarAlarmLevel.AlarmLevel_Information)
            LabelSaveFileName.Visible = False
            If IsAcquisitionRunning = True Then
                IsAcquisitionRunning = False
                FormWait.CloseWaitDialog()


                ' AvoidCongesion passes False here, so a forced stop leaves the bar empty.
                If (bChangeStatusbarText = True) Then
                    SetStatusBarText(LangDef.LoadString("RunStatusTxt"), StatusBarAlarmLevel.AlarmLevel_Information)
                End If
                HomeScreen.SetBackgroundImage(ButtonRun, My.Resources.play, True)
                m_bDataAcq = False
                m_bGuiUpdate = False

                For nTransCount = 0 To Common.TransducerList.Count - 1
                    ' Slots 0 to 9 are reset for each transducer, so each inner list needs ten
                    ' entries. A shorter list throws, and the steps after it, including the view
                    ' refresh, are skipped.
                    For nParamCount = 0 To 9
                        m_GUIUpdateParamList(nTransCount)(nParamCount) = Ixrinia.Common.GUIUpdateParam.NoParam
                    Next
                Next

                HomeScreen.SetBackgroundImage(ButtonAutoDiscover, My.Resources.AutoDiscover, False)
                ButtonAutoDiscover.Enabled = True
                m_bCommandInProgress = False
                AddToLog("Run button pressed(Stop)")
                EnableView(False)
            Else
                IsAcquisitionRunning = True
                HomeScreen.SetBackgroundImage(ButtonRun, My.Resources.stop1, True)
                m_bDataAcq = True
                m_bAutoDiscover = False
                ' RunWorkerAsync throws if the BackgroundWorker is still busy, so an existing run
                ' is simply kept.
                If DataAcqThread.IsBusy Then
                    'do nothing
                Else
                    DataAcqThread.RunWorkerAsync()
                End If
                TimerOtherCmd.Enabled = True
                HomeScreen.SetBackgroundImage(ButtonAutoDiscover, My.Resources.greyAutoDiscover, False)
                ButtonAutoDiscover.Enabled = False
                AddToLog("Run button pressed(Start)")
                EnableView(True)
            End If
            ' Other screens are not refreshed when acquisition toggles.
            If eScreenType = ScreenType.Home_Screen Then
                HomeScreen.ShowCurrentView()
            ElseIf eScreenType = ScreenType.Graph_Screen Then
                Graph.StartStopGraph()

            End If
        Catch ex As Exception
            LogExceptionInfo(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Sets m_bAcquisitionForceStop before the stop, so the flag is already true while the stop
    ''' runs. Does nothing when acquisition is idle.
    ''' </summary>
    Public Sub AvoidCongesion()
        If Me.IsAcquisitionRunning Then

            m_bAcquisitionForceStop = True
            Me.RunOrStopAcquisition(False)

        End If
    End Sub
    Private Sub TimerPCTimeUpdate_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerPCTimeUpdate.Tick
        ' The format has a trailing space, and "yyy" prints the full four-digit year.
        Dim strPCTime As String = DateTime.Now.ToString("dd MMM yyy HH:mm:ss ")
        ButtonPCTime.Text = strPCTime
        strPCTime = DateTime.Now.ToString("dd MMM yyy HH:mm:ss")
    End Sub

    Private Function IsDirectoryWritable(ByVal path As String)

        Dim dirInfo As DirectoryInfo = New DirectoryInfo(path)

        ' Only the ReadOnly attribute bit decides the result. With no As clause, the function
        ' returns Object.
        Return Not ((dirInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly)

    End Function

    ''' <summary>
    ''' PTCStatus entries 0, 1 and 2 choose the pressed or normal image for pressure, temperature
    ''' and conductivity. The conductivity button is touched only when bConductivitySupport is True.
    ''' Exceptions are discarded.
    ''' </summary>
    Public Sub EnablePressureTempCondGraphButton()
        Dim btn_image As Bitmap = Nothing
        Try

            ButtonPressure.Enabled = True
            If Graph.PTCStatus(0) = True Then
                btn_image = My.Resources.L_pressed
            Else
                btn_image = My.Resources.L
            End If
            HomeScreen.SetBackgroundImage(ButtonPressure, btn_image, False)

            ButtonTemperature.Enabled = True
            If Graph.PTCStatus(1) = True Then
                btn_image = My.Resources.Tpressed
            Else
                btn_image = My.Resources.T
            End If
            HomeScreen.SetBackgroundImage(ButtonTemperature, btn_image, False)

            If Graph.bConductivitySupport = True Then
                ButtonConductivity.Enabled = True
                If Graph.PTCStatus(2) = True Then
                    btn_image = My.Resources.Cpressed1
                Else
                    btn_image = My.Resources.C
                End If
                HomeScreen.SetBackgroundImage(ButtonConductivity, btn_image, False)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub EnableAllControlFromGraphToolStripMenuItem()
        Dim btn_image As Bitmap = Nothing
        Try
            ' Sets the images for four buttons
            If Me.IsAcquisitionRunning = False Then
                ButtonAutoDiscover.Enabled = True
                HomeScreen.SetBackgroundImage(ButtonAutoDiscover, My.Resources.AutoDiscover, False)

            End If

            EnableRunButton(True)
            HomeScreen.EnabelTransducer(True)

            ButtonGraph.Enabled = True
            ' A view button shows its bordered image only when it is the current view on the home
            ' screen.
            If eViewType = ViewType.Graph_View And eScreenType = ScreenType.Home_Screen Then
                HomeScreen.SetBackgroundImage(ButtonGraph, My.Resources.graph_border, False)
            Else
                HomeScreen.SetBackgroundImage(ButtonGraph, My.Resources.graph, False)
            End If

            ' With five or more transducers, the meter view button keeps its current enabled
            ' state, although its image is still reset below.
            If Me.Common.TransducerList.Count < 5 Then
                ButtonMeterView.Enabled = True
            End If
            If eViewType = ViewType.Meter_View And eScreenType = ScreenType.Home_Screen Then
                HomeScreen.SetBackgroundImage(ButtonMeterView, My.Resources.MeterView_border, False)
            Else
                HomeScreen.SetBackgroundImage(ButtonMeterView, My.Resources.MeterView, True)
            End If

            ButtonListView.Enabled = True
            If eViewType = ViewType.List_View And eScreenType = ScreenType.Home_Screen Then
                HomeScreen.SetBackgroundImage(ButtonListView, My.Resources.ListView_border, False)
            Else
                HomeScreen.SetBackgroundImage(ButtonListView, My.Resources.ListView, True)
            End If

            ButtonPCTime.Enabled = True
            PanelTabView.Enabled = True
            ' Connection status is refreshed only after all buttons are restored.
            FindConnectionStatus()
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A ScanType matching none of the four values falls back to " Linear". Note that both Linear
    ''' results have a leading space and the others do not.
    ''' </summary>
    Public Function GetScanTypeForHeader() As String
        Dim ntemp As Integer
        Dim result As String = ""
        ntemp = Me.Common.AutoLogParam.ScanType
        If ntemp = Ixrinia.Common.Common.LogScanType.Linear Then
            result = " Linear"
        ElseIf ntemp = Ixrinia.Common.Common.LogScanType.LinearAverage Then
            result = "Linear_Average"
        ElseIf ntemp = Ixrinia.Common.Common.LogScanType.Logarithmic Then
            result = "Logarithmic"
        ElseIf ntemp = Ixrinia.Common.Common.LogScanType.EventBased Then
            result = "EventBased"
        Else
            result = " Linear"
        End If
        Return result

    End Function

    ''' <summary>
    ''' Resets the global unit choice to unchecked, with empty level and temperature units.
    ''' </summary>
    Public Sub InitGlobalUnitSettings()
        Try
            Me.Common.m_bGlobalUnitChecked = False
            Me.Common.m_strGlobalLevelUnit = ""
            Me.Common.m_strGlobalTempUnit = ""

        Catch ex As Exception

        End Try
    End Sub

    Public Sub CreateTempFile(ByVal strFileName As String, Optional ByVal bExistScanNo As Boolean = True)
        ' The previous temp file is deleted only when a path is recorded and the file still
        ' exists.
        If m_strTempFilePath <> "" Then
            If File.Exists(m_strTempFilePath) Then
                File.Delete(m_strTempFilePath)
            End If
        End If
        AddToLog("------------- Start:Creating Temp File ---------------")

        ' Scan numbers are kept only for a menu-item request with bExistScanNo True. Every other
        ' call writes without them.
        If m_bMenuItem = True Then
            If bExistScanNo = True Then
                Me.m_objAutoLog.ReadAndWriteTempForView(strFileName)
            Else
                Me.m_objAutoLog.ReadAndWriteTempForViewWithOutScanNo(strFileName, False)
            End If
            ' Clearing m_bMenuItem makes the menu request apply to this one call only.
            m_bMenuItem = False
        Else
            Me.m_objAutoLog.ReadAndWriteTempForViewWithOutScanNo(strFileName, False)
        End If
        AddToLog("------------- End:Creating Temp File ---------------")

        AddToLog("------------- Start:Loading CSV Temp File ---------------")



        ' m_bTable selects the table or the graph, and both read the file named by
        ' m_objAutoLog.m_TempFileName.
        If Me.m_bTable = True Then
            DisplayTableView(Me.m_objAutoLog.m_TempFileName)
        Else
            DisplayGraphView(Me.m_objAutoLog.m_TempFileName)
        End If

        AddToLog("------------- End:Loading CSV Temp File ---------------")
    End Sub

    ''' <summary>
    ''' Hosts the system screen (server path and update check, firmware upgrade, emergency
    ''' upgrade) like the other Tools screens.
    ''' </summary>
    Private Sub SystemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles SystemToolStripMenuItem.Click
        ' The old screen is closed before the new one is added, and eScreenType is set before the
        ' container is rebuilt.
        Try
            FormMainContainer.ClearContainer()
            Me.eScreenType = ScreenType.Tools_Screen
            Me.m_nLastPressedBtnIndex = 2
            SetStatusBarText("", StatusBarAlarmLevel.AlarmLevel_Information)
            FormMainContainer.AddItemsToContainer(FormFwSwUpgrade)
            FormMainContainer.AddContainerToMainWindow()
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub BaroCompensationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BaroCompensationToolStripMenuItem.Click
        ' Same sequence as the System item, but for FormBaroCompensation and without a local Try,
        ' so an exception here does not reach LogExceptionInfo.
        FormMainContainer.ClearContainer()
        Me.eScreenType = ScreenType.Tools_Screen
        Me.m_nLastPressedBtnIndex = 2
        SetStatusBarText("", StatusBarAlarmLevel.AlarmLevel_Information)
        FormMainContainer.AddItemsToContainer(FormBaroCompensation)
        FormMainContainer.AddContainerToMainWindow()
    End Sub


    ''' <summary>
    ''' Event handler for DormeRex1 showuploadprogress event
    ''' </summary>
    ''' <param name="Progress"></param>
    ''' <remarks></remarks>
    Private Sub DormeRex1_ShowUploadProgress(ByVal Progress As Integer) Handles DormeRex1.ShowUploadProgress
        ' Show message and update the progress
        If Progress > 100 Then
            ' Values above 100 are capped, so a report of 130 sets the bar to 100 and shows "100%
            ' Extraction Completed".
            Progress = 100
        End If
        Me.ProgressBarUploaded.Value = Progress
        Me.SetStatusBarText(Progress.ToString + "% Extraction Completed", StatusBarAlarmLevel.AlarmLevel_Information)
    End Sub


#End Region

End Class
