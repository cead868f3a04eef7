''' <summary>
''' The test screen of one gage: its tests with their status, start and end, and the actions on
''' them: extract the logged data of a test into a data file, edit a test in the setup wizard,
''' start a pending test, end the active test, and erase the gage's memory.
''' </summary>
Partial Public Class Test

#Region "Declarations"
    ''' <summary>
    ''' Column indexes, in the designer's column order.
    ''' </summary>
    Enum ColumnHeader
        TestCode
        TestName
        Status
        StartTime
        EndTime
    End Enum

    ''' <summary>
    ''' Number of scans asked from the gage in one ReadScannedData command.
    ''' </summary>
    Private Const SCANS_PER_READ As Integer = 20
    ''' <summary>
    ''' Baud rate of the USB driver link that carries the logged scans when high-speed transfer
    ''' is on in the settings.
    ''' </summary>
    Private Const HIGH_SPEED_BAUD_RATE As Integer = 115200

    ''' <summary>
    ''' Index in FormMain.Common.TransducerList of the gage shown; -1 before any is shown.
    ''' </summary>
    Private m_nTransducerIndex As Integer = -1
    Private m_eViewType As Common.LogStatusViewType = Common.LogStatusViewType.EditLog
    ''' <summary>
    ''' True while the code fills the gage list, so the selection made there reads nothing from
    ''' the gage.
    ''' </summary>
    Private m_bPopulating As Boolean = False

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadTextFromStringTable()
    End Sub
#End Region

    Private Sub LoadTextFromStringTable()
        Try
            LabelTransducer.Text = LangDef.LoadString("TransducerNameTxt")
            DataGridViewTest.Columns(ColumnHeader.TestCode).HeaderText = LangDef.LoadString("TestCodeTxt")
            DataGridViewTest.Columns(ColumnHeader.TestName).HeaderText = LangDef.LoadString("TestNameTxt")
            DataGridViewTest.Columns(ColumnHeader.StartTime).HeaderText = LangDef.LoadString("StartTimeTxt")
            DataGridViewTest.Columns(ColumnHeader.EndTime).HeaderText = LangDef.LoadString("EndTimeTxt")
            ButtonExtract.Text = LangDef.LoadString("ExtractDataTxt")
            ButtonEditTest.Text = LangDef.LoadString("EditTxt")
            ButtonStartTest.Text = LangDef.LoadString("StartTestTxt")
            ButtonEraseMemory.Text = LangDef.LoadString("EraseMemoryTxt")
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Lists every gage of TransducerList (item n is gage n) and selects nTransducerIndex, or the
    ''' first gage when that index is not in the list.
    ''' </summary>
    Public Sub PopulateDataToComboBox(ByVal nTransducerIndex As Integer)
        Try
            m_bPopulating = True
            ComboBoxTransducer.Items.Clear()
            For nIndex As Integer = 0 To FormMain.Common.TransducerList.Count - 1
                Dim objTransducer As Common.Transducer = FormMain.Common.TransducerList(nIndex)
                If objTransducer.SiteName <> "" Then
                    ComboBoxTransducer.Items.Add(objTransducer.TransducerName & "@" & objTransducer.SiteName)
                Else
                    ComboBoxTransducer.Items.Add(objTransducer.TransducerName)
                End If
            Next
            If nTransducerIndex >= 0 And nTransducerIndex < ComboBoxTransducer.Items.Count Then
                ComboBoxTransducer.SelectedIndex = nTransducerIndex
            ElseIf ComboBoxTransducer.Items.Count > 0 Then
                ComboBoxTransducer.SelectedIndex = 0
            End If
            m_nTransducerIndex = ComboBoxTransducer.SelectedIndex
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        Finally
            m_bPopulating = False
        End Try
    End Sub

    ''' <summary>
    ''' Shows the tests of gage nTransducerIndex as last read from it (see
    ''' FormMain.ReadAllTestStatusFromTransducer). EditLog lists every test slot in use;
    ''' Scheduled lists only the tests still to run or running (Pending and Active).
    ''' </summary>
    Public Sub PopulateTest(ByVal nTransducerIndex As Integer, ByVal eViewType As Common.LogStatusViewType)
        Try
            m_nTransducerIndex = nTransducerIndex
            m_eViewType = eViewType
            DataGridViewTest.Rows.Clear()
            If nTransducerIndex < 0 Or nTransducerIndex >= FormMain.Common.TransducerList.Count Then
                IxriniaGroupBoxTest.GroupTitle = ""
                EnableButtons()
                Exit Sub
            End If
            Dim objTransducer As Common.Transducer = FormMain.Common.TransducerList(nTransducerIndex)
            IxriniaGroupBoxTest.GroupTitle = objTransducer.TransducerName
            Dim bLightRow As Boolean = True
            For nTest As Integer = 0 To Common.IFC_MEM_TESTS - 1
                Dim stcTest As Common.TestNormalParam = objTransducer(nTest)
                Dim bShow As Boolean
                If eViewType = Common.LogStatusViewType.Scheduled Then
                    bShow = (stcTest.TestStatus = Common.LogStatus.Pending Or stcTest.TestStatus = Common.LogStatus.Active)
                Else
                    bShow = (stcTest.TestStatus <> Common.LogStatus.Vacant)
                End If
                If bShow Then
                    Dim nRow As Integer = DataGridViewTest.Rows.Add("T" & (nTest + 1).ToString(), stcTest.TestName, stcTest.TestStatus.ToString(), stcTest.StartTime, stcTest.EndTime)
                    ' The test number is kept with the row, for the actions below.
                    DataGridViewTest.Rows(nRow).Tag = nTest + 1
                    ' Rows alternate colours, starting with light blue, as in the other lists.
                    If bLightRow Then
                        DataGridViewTest.Rows(nRow).DefaultCellStyle.BackColor = Color.FromArgb(225, 244, 250)
                    Else
                        DataGridViewTest.Rows(nRow).DefaultCellStyle.BackColor = Color.White
                    End If
                    bLightRow = Not bLightRow
                End If
            Next
            SetColumWidth()
            EnableButtons()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The 1-based number of the selected test, or 0 when no row is selected.
    ''' </summary>
    Private Function GetSelectedTestNumber() As Integer
        If DataGridViewTest.SelectedRows.Count = 0 Then Return 0
        Return CInt(DataGridViewTest.SelectedRows(0).Tag)
    End Function

    ''' <summary>
    ''' Each action is offered only where it applies: extract for a test that has logged (active
    ''' or done), start for a pending test, end for the active one; nothing for a gage that is not
    ''' connected.
    ''' </summary>
    Private Sub EnableButtons()
        Dim bConnected As Boolean = False
        Dim eStatus As Common.LogStatus = Common.LogStatus.Unknown
        Try
            If m_nTransducerIndex >= 0 And m_nTransducerIndex < FormMain.Common.TransducerList.Count Then
                bConnected = FormMain.Common.TransducerList(m_nTransducerIndex).Connected
                Dim nTest As Integer = GetSelectedTestNumber()
                If nTest > 0 Then
                    eStatus = FormMain.Common.TransducerList(m_nTransducerIndex)(nTest - 1).TestStatus
                End If
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
        ButtonExtract.Enabled = bConnected And (eStatus = Common.LogStatus.Active Or eStatus = Common.LogStatus.Done)
        ButtonEditTest.Enabled = bConnected And eStatus <> Common.LogStatus.Unknown
        ButtonStartTest.Enabled = bConnected And eStatus = Common.LogStatus.Pending
        ButtonEndTest.Enabled = bConnected And eStatus = Common.LogStatus.Active
        ButtonEraseMemory.Enabled = bConnected
    End Sub

    ''' <summary>
    ''' Reads the logged scans of test nTest from gage nTransducerIndex into the autolog data
    ''' file: first the measured parameters (they give the file's columns) and the number of
    ''' scans, then the scans SCANS_PER_READ at a time ("+first+count", first counted from 1).
    ''' FormMain's reply handler writes each ReadScannedData reply with WriteATD; the file is then
    ''' closed and moved to the data folder. The main window's progress bar shows how far it has
    ''' got.
    ''' </summary>
    Private Sub ExtractTest(ByVal nTransducerIndex As Integer, ByVal nTest As Integer)
        If FormMain.IsAcquisitionRunning Then
            FormMain.SetStatusBarText(LangDef.LoadString("FirstStopAcquisitionthen") & LangDef.LoadString("ExtractDataTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
            Exit Sub
        End If
        Dim strAddress As String = FormMain.Common.TransducerList(nTransducerIndex).TransducerAddress
        Try
            ' The wait lets the window work meanwhile; this screen takes no second action then.
            IxriniaGroupBoxTest.Enabled = False
            FormMain.m_bTestUploading = True
            FormWait.ShowWaitDialog()
            ' The reply handler files the measured parameters and the scans under this test.
            FormMain.m_nCurrTestNumber = nTest
            FormMain.Common.CurrentTransID = nTransducerIndex
            FormMain.Common.CurrentNumScan = 0
            FormMain.SendNormalCommandToGetData(strAddress, Common.CommandSet.ParamToMeasure, nTest.ToString(), "", 0, True)
            FormMain.SendNormalCommandToGetData(strAddress, Common.CommandSet.NoOfScan, nTest.ToString(), "", 0, True)
            Dim nTotalScans As Integer = FormMain.Common.CurrentNumScan
            ModuleProgress.SetProgressBarRange(0, 100)
            ModuleProgress.Progress(0)
            ModuleProgress.ShowProgressBar()
            For nFrom As Integer = 1 To nTotalScans Step SCANS_PER_READ
                Dim nTo As Integer = Math.Min(nFrom + SCANS_PER_READ - 1, nTotalScans)
                FormMain.nScanFrom = nFrom
                FormMain.m_nScanTo = nTo
                If FormMain.DormeRex1.bIsHighSpeedDataTransfer Then
                    ' The USB driver reads the binary block whole: the address, per scan a 7-byte
                    ' time stamp and a 4-byte value per measured parameter, then CR LF NUL.
                    FormMain.DormeRex1.HighSpeedBaudRate = HIGH_SPEED_BAUD_RATE
                    FormMain.DormeRex1.BytesToRead = 1 + (nTo - nFrom + 1) * (7 + 4 * FormMain.DormeRex1.iMesCounter) + 3
                    FormMain.DormeRex1.totalBytesToRead = FormMain.DormeRex1.BytesToRead
                End If
                FormMain.SendNormalCommandToGetData(strAddress, Common.CommandSet.ReadScannedData, nTest.ToString(), "+" & nFrom.ToString() & "+" & (nTo - nFrom + 1).ToString(), 0, True)
                Dim nPercent As Integer = CInt(nTo * 100 / nTotalScans)
                ModuleProgress.Progress(nPercent)
                FormMain.ProgressBarUploaded.Update()
                FormMain.SetStatusBarText(nPercent.ToString() & "% Extraction Completed", FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
            Next
            FormMain.m_objAutoLog.CloseAutologDataFile(True)
            FormMain.m_objAutoLog.MoveFileToDataFileLocation()
            FormMain.SetStatusBarText(LangDef.LoadString("DownloadCompleteTxt") & " (" & nTotalScans.ToString() & ")", FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        Finally
            ModuleProgress.HideProgressBar()
            IxriniaGroupBoxTest.Enabled = True
            FormMain.m_bTestUploading = False
            FormWait.CloseWaitDialog()
        End Try
    End Sub

    Private Sub ComboBoxTransducer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxTransducer.SelectedIndexChanged
        If m_bPopulating Or ComboBoxTransducer.SelectedIndex < 0 Then Exit Sub
        Try
            m_nTransducerIndex = ComboBoxTransducer.SelectedIndex
            FormWait.ShowWaitDialog()
            FormMain.ReadAllTestStatusFromTransducer(m_nTransducerIndex)
            PopulateTest(m_nTransducerIndex, m_eViewType)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        Finally
            FormWait.CloseWaitDialog()
        End Try
    End Sub

    Private Sub DataGridViewTest_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewTest.SelectionChanged
        EnableButtons()
    End Sub

    Private Sub ButtonExtract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExtract.Click
        Dim nTest As Integer = GetSelectedTestNumber()
        If nTest > 0 Then ExtractTest(m_nTransducerIndex, nTest)
    End Sub

    ''' <summary>
    ''' Reads the test back from the gage and opens it in the setup wizard; the wizard's Back
    ''' returns here.
    ''' </summary>
    Private Sub ButtonEditTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEditTest.Click
        Try
            Dim nTest As Integer = GetSelectedTestNumber()
            If nTest > 0 Then FormMain.GetTestSummary(m_nTransducerIndex, nTest.ToString())
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub ButtonStartTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStartTest.Click
        Try
            Dim nTest As Integer = GetSelectedTestNumber()
            If nTest = 0 Then Exit Sub
            ' Once started, FormMain reads the test's status and shows this screen again.
            FormMain.SetTestStartTime(m_nTransducerIndex, nTest)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        Finally
            FormWait.CloseWaitDialog()
        End Try
    End Sub

    Private Sub ButtonEndTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEndTest.Click
        Try
            Dim nTest As Integer = GetSelectedTestNumber()
            If nTest = 0 Then Exit Sub
            If FormMessage.ShowMessageBox(LangDef.LoadString("StopActiveTestConfirmTxt") & " " & nTest.ToString() & ". " & LangDef.LoadString("RUSureTxt"), LangDef.LoadString("TestTxt"), LangDef.LoadString("YesTxt"), LangDef.LoadString("NoTxt"), True, "") = Windows.Forms.DialogResult.OK Then
                FormWait.ShowWaitDialog()
                ' Stopping reads the test's status back from the gage.
                FormMain.SetTestEndTime(m_nTransducerIndex, nTest)
                PopulateTest(m_nTransducerIndex, m_eViewType)
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        Finally
            FormWait.CloseWaitDialog()
        End Try
    End Sub

    Private Sub ButtonEraseMemory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEraseMemory.Click
        Try
            If FormMessage.ShowMessageBox(LangDef.LoadString("EraseMemoryWarningTxt"), LangDef.LoadString("EraseMemoryTxt"), LangDef.LoadString("YesTxt"), LangDef.LoadString("NoTxt"), True, LangDef.LoadString("RUSureTxt")) = Windows.Forms.DialogResult.OK Then
                ' The erase reads the test status back from the gage.
                FormMain.DisplayEraseMemoryDlg(m_nTransducerIndex)
                PopulateTest(m_nTransducerIndex, m_eViewType)
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        Finally
            FormWait.CloseWaitDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Fonts, header and row heights and column widths follow the main panel's size (a base of
    ''' 771 x 415), as in the site lists. The grid is placed only by the container (see
    ''' DisplaySettings), so its size is set here, centred in the group box.
    ''' </summary>
    Public Sub SetColumWidth()
        Try
            Dim fX As Double = FormMain.PanelCenter.Width / 771
            Dim fY As Double = FormMain.PanelCenter.Height / 415
            If FormMain.WindowState = FormWindowState.Minimized Then
                fX = FormMain.Common.m_Wfactor
                fY = FormMain.Common.m_Hfactor
            End If
            Dim fFontSize As Single = CSng(8 * Math.Min(fX, fY))
            DataGridViewTest.ColumnHeadersDefaultCellStyle.Font = New Font("Calibri", fFontSize, FontStyle.Regular)
            DataGridViewTest.RowsDefaultCellStyle.Font = New Font("Calibri", fFontSize, FontStyle.Regular)
            DataGridViewTest.ColumnHeadersHeight = CInt(40 * fY)

            Dim anBaseWidth() As Integer = {60, 130, 70, 135, 135}
            Dim nTotalWidth As Integer = 0
            For nColumn As Integer = 0 To anBaseWidth.Length - 1
                DataGridViewTest.Columns(nColumn).Width = CInt(Math.Floor(anBaseWidth(nColumn) * fX))
                nTotalWidth += DataGridViewTest.Columns(nColumn).Width
            Next
            For nRow As Integer = 0 To DataGridViewTest.Rows.Count - 1
                DataGridViewTest.Rows(nRow).Height = CInt(21 * fY)
            Next
            ' Room for the vertical scroll bar, so the columns never need a horizontal one.
            DataGridViewTest.Width = nTotalWidth + 4 + 17
            DataGridViewTest.Height = CInt(Math.Floor(250 * fY))
            DataGridViewTest.Left = (IxriniaGroupBoxTest.Width - DataGridViewTest.Width) \ 2
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub PictureBoxClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.Click
        Try
            FormMainContainer.ClearContainer()
            FormMain.SetTabViewBackImage(0)
            If FormMain.eScreenType <> FormMain.ScreenType.Graph_Screen Then
                FormMain.eScreenType = FormMain.ScreenType.Home_Screen
                If FormMain.Common.TransducerList.Count > 4 Then
                    FormMain.ButtonListView.Enabled = False
                Else
                    FormMain.ButtonListView.Enabled = True
                End If
            End If
            FormMain.ShowHomeScreen()
            FormMain.ManageViewAndGraphButton()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

End Class
