' Shows connected transducers in up to sixteen checkbox and serial-number slots, lets the user
' tick them one by one or all at once, and runs a firmware upgrade for each ticked one. Init packs
' only connected entries of FormMain.Common.TransducerList into consecutive slots and stores how
' many it filled in m_nConnectedTransducer. The mouse-up handlers keep the all box and
' ButtonUpgrade in step with the ticks, gated by bSelectionChange, which Init resets.
' ButtonUpgrade_Click walks the transducer list again and rebuilds the same slot numbering to map
' ticks back to list indexes.
Imports System.IO.Ports
Partial Public Class FormFwSwUpgrade
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slot n here and in m_objLabelList belongs to the n-th connected transducer; both lists are
    ''' empty until CheckBoxListUpdate fills them, so Init must run before any handler indexes them.
    ''' </summary>
    Dim CheckBoxList As New List(Of CheckBox)
    Dim m_objLabelList As New List(Of Label)


    ''' <summary>
    ''' On Load Lang file read.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ConfigAutoDiscover_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            'Load control text
            LoadControlTextFromStringTable()
            Init()
            LabelCheckUpdate.Text = LangDef.LoadString("CheckUpdateTxt")
            LabelCheckUpdate.Visible = True
            TextBoxServerPath.Text = FormMain.m_strServerPath
            ButtonEmergency.Enabled = False
            ' Ports are listed only when no transducers are known; otherwise the port box stays
            ' disabled and empty.
            If FormMain.Common.TransducerList.Count > 0 Then
                ButtonEmergency.Enabled = False
                ComboBoxComPort.Enabled = False
            Else
                ComboBoxComPort.Enabled = True
                Dim availablePorts() As String = SerialPort.GetPortNames()
                ' The flag is True only while SortByPortNumber runs and is reset right after, so
                ' it does not stay set for later callers.
                FormMain.m_FromFWSWToAdvScreen = True
                AdvanceSystemSettings.SortByPortNumber(availablePorts)
                FormMain.m_FromFWSWToAdvScreen = False
                For Each portNumber As String In availablePorts
                    ComboBoxComPort.Items.Add(portNumber)
                Next
                ' SelectedIndex is set only when at least one port exists, since index 0 is out of
                ' range on an empty list.
                If ComboBoxComPort.Items.Count > 0 Then
                    ComboBoxComPort.SelectedIndex = 0
                End If
            End If
            FormMain.Common.ChildScreenBaseLocationAndSize.Clear()
            FormMain.ChangeScreenbutton()
            SetPannelLocationAndSize()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' control text load from resource file based on language selection  
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadControlTextFromStringTable()
        Try
            LabelAvailableFirmwareVersions.Text = LangDef.LoadString("SelectFWTxt")
            LabelSelectTransducerForFirmwareUpgrade.Text = LangDef.LoadString("SelectTransducerForFirmwareUpgradeTxt")
            ButtonUpgrade.Text = LangDef.LoadString("UpgradeTxt")
            CheckBoxAllTransducer.Text = LangDef.LoadString("NameTxt")
            LabelFirmwareVersion.Text = LangDef.LoadString("FirmwareVersionTxt")
            ButtonCheckUpdate.Text = LangDef.LoadString("CheckUpdateTxt")
            LabelNoUpdate.Text = LangDef.LoadString("NoUpdateAvailableTxt")
            LabelCheckUpdate.Text = LangDef.LoadString("CheckUpdateTxt")
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Checkbox selection changed 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CheckBoxAllTransducer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxAllTransducer.MouseUp
        ' count advances only for connected transducers, matching Init's packing: with [connected,
        ' disconnected, connected], slots 0 and 1 are set.
        Dim count As Integer = 0
        Try
            For Each transducer As Common.Transducer In FormMain.Common.TransducerList
                If transducer.Connected = False Then
                    Continue For
                End If

                CheckBoxList(count).Checked = CheckBoxAllTransducer.Checked
                count += 1
            Next

            ' The button changes only after bSelectionChange has been set True and at least one
            ' connected slot exists; Init leaves the flag False.
            If bSelectionChange = True And count > 0 Then
                ButtonUpgrade.Enabled = CheckBoxAllTransducer.Checked
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Public Sub CheckBoxListUpdate()
        Try
            ' Clearing first keeps repeated calls from adding the controls twice; the order of the
            ' Add calls defines the slot index, so CheckBoxTransducer1 is slot 0.
            CheckBoxList.Clear()
            CheckBoxList.Add(CheckBoxTransducer1)
            CheckBoxList.Add(CheckBoxTransducer2)
            CheckBoxList.Add(CheckBoxTransducer3)
            CheckBoxList.Add(CheckBoxTransducer4)
            CheckBoxList.Add(CheckBoxTransducer5)
            CheckBoxList.Add(CheckBoxTransducer6)
            CheckBoxList.Add(CheckBoxTransducer7)
            CheckBoxList.Add(CheckBoxTransducer8)
            CheckBoxList.Add(CheckBoxTransducer9)
            CheckBoxList.Add(CheckBoxTransducer10)
            CheckBoxList.Add(CheckBoxTransducer11)
            CheckBoxList.Add(CheckBoxTransducer12)
            CheckBoxList.Add(CheckBoxTransducer13)
            CheckBoxList.Add(CheckBoxTransducer14)
            CheckBoxList.Add(CheckBoxTransducer15)
            CheckBoxList.Add(CheckBoxTransducer16)

            m_objLabelList.Clear()
            m_objLabelList.Add(LabelSN1)
            m_objLabelList.Add(LabelSN2)
            m_objLabelList.Add(LabelSN3)
            m_objLabelList.Add(LabelSN4)
            m_objLabelList.Add(LabelSN5)
            m_objLabelList.Add(LabelSN6)
            m_objLabelList.Add(LabelSN7)
            m_objLabelList.Add(LabelSN8)
            m_objLabelList.Add(LabelSN9)
            m_objLabelList.Add(LabelSN10)
            m_objLabelList.Add(LabelSN11)
            m_objLabelList.Add(LabelSN12)
            m_objLabelList.Add(LabelSN13)
            m_objLabelList.Add(LabelSN14)
            m_objLabelList.Add(LabelSN15)
            m_objLabelList.Add(LabelSN16)

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Assign label and checkbox text 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Init()
        Try
            ' In Visual Basic (15) is the upper bound, so the array has sixteen elements, one per
            ' slot.
            Dim arrFirmwareVersion(15) As Label
            arrFirmwareVersion(0) = LabelLegend1
            arrFirmwareVersion(1) = LabelLegend2
            arrFirmwareVersion(2) = LabelLegend3
            arrFirmwareVersion(3) = LabelLegend4
            arrFirmwareVersion(4) = LabelLegend5
            arrFirmwareVersion(5) = LabelLegend6
            arrFirmwareVersion(6) = LabelLegend7
            arrFirmwareVersion(7) = LabelLegend8
            arrFirmwareVersion(8) = LabelLegend9
            arrFirmwareVersion(9) = LabelLegend10
            arrFirmwareVersion(10) = LabelLegend11
            arrFirmwareVersion(11) = LabelLegend12
            arrFirmwareVersion(12) = LabelLegend13
            arrFirmwareVersion(13) = LabelLegend14
            arrFirmwareVersion(14) = LabelLegend15
            arrFirmwareVersion(15) = LabelLegend16
            m_FirmwareVersion = arrFirmwareVersion

            ' The slot lists must be rebuilt before the loop below indexes them.
            CheckBoxListUpdate()
            LoadControlTextFromStringTable()
            Dim count As Integer = 0
            For index As Integer = 0 To FormMain.Common.TransducerList.Count - 1
                If FormMain.Common.TransducerList(index).Connected = False Then
                    Continue For
                End If

                ' Each filled slot starts unchecked, so ticks from an earlier pass do not carry
                ' over.
                CheckBoxList(count).Checked = False
                Dim strList As String = ""
                ' With an empty SiteName the text is just the transducer name, with no "@".
                If FormMain.Common.TransducerList(index).SiteName <> "" Then
                    strList = "@" + FormMain.Common.TransducerList(index).SiteName
                End If
                strList = FormMain.Common.TransducerList(index).TransducerName & strList
                ' Text longer than 20 characters is cut to 17 plus "...", which is 20 in total:
                ' "Tank@NorthBasin12345678" (23) becomes "Tank@NorthBasin12...".
                If strList.Length > 20 Then
                    CheckBoxList(count).Text = strList.Substring(0, 17) + "..."
                Else
                    CheckBoxList(count).Text = strList
                End If
                m_objLabelList(count).Text = FormMain.Common.TransducerList(index).TransducerSerialNumber
                m_FirmwareVersion(count).Text = FormMain.Common.TransducerList(index).TransducerFirmwareVersion
                count += 1
            Next
            ' Later loops over slots stop at this count, so slots past it are never read as
            ' selections.
            m_nConnectedTransducer = count
            ' After every Init the upgrade button is off and bSelectionChange is False until
            ' something else sets it.
            ButtonUpgrade.Enabled = False
            bSelectionChange = False
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Checkbox click event 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CheckBoxTransducer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxTransducer8.MouseUp, CheckBoxTransducer9.MouseUp, CheckBoxTransducer7.MouseUp, CheckBoxTransducer6.MouseUp, CheckBoxTransducer5.MouseUp, CheckBoxTransducer4.MouseUp, CheckBoxTransducer3.MouseUp, CheckBoxTransducer2.MouseUp, CheckBoxTransducer16.MouseUp, CheckBoxTransducer15.MouseUp, CheckBoxTransducer14.MouseUp, CheckBoxTransducer13.MouseUp, CheckBoxTransducer12.MouseUp, CheckBoxTransducer11.MouseUp, CheckBoxTransducer10.MouseUp, CheckBoxTransducer1.MouseUp
        ' When a box is ticked, count stays 0 only if every connected slot is ticked, and then the
        ' all box is ticked too; with three connected and slot 2 clear, count becomes -1 and the
        ' all box is cleared.
        Dim checkBox As CheckBox = DirectCast(sender, CheckBox)
        Dim count As Integer = 0
        Try
            If checkBox.Checked = True Then
                ' Only the ticking path checks bSelectionChange; the unticking path below sets the
                ' button whatever the flag holds.
                If bSelectionChange Then 'on selection change enable button 
                    ButtonUpgrade.Enabled = True
                End If

                For index As Integer = 0 To m_nConnectedTransducer - 1
                    If Not CheckBoxList(index).Checked Then
                        count = -1
                        Exit For
                    End If
                Next

                If count = 0 Then 'select all
                    CheckBoxAllTransducer.Checked = True
                Else
                    CheckBoxAllTransducer.Checked = False
                End If
            Else
                ' When a box is unticked, the all box is cleared, and the button stays enabled
                ' only if some other connected slot is still ticked.
                Dim CheckIndex As Integer = 0
                CheckBoxAllTransducer.Checked = False
                For CheckIndex = 0 To m_nConnectedTransducer - 1
                    If Not CheckBoxList(CheckIndex).Checked Then
                        Continue For
                    Else
                        count = -1
                        Exit For
                    End If
                Next
                If count = -1 Then
                    ButtonUpgrade.Enabled = True
                Else
                    ButtonUpgrade.Enabled = False
                End If
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' check firmware update 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButtonCheckUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCheckUpdate.Click
        Try
            ' The typed server path is stored in FormMain before the worker starts, so the
            ' background check reads the current text.
            FormMain.m_strServerPath = TextBoxServerPath.Text
            ' RunWorkerAsync throws InvalidOperationException while the worker is busy, so a
            ' second click during a check does nothing.
            If Not FormMain.BackgroundWorkerCheckUpdate.IsBusy Then
                LabelCheckUpdate.Text = LangDef.LoadString("CheckingUpdateTxt")
                LabelNoUpdate.Visible = False
                LabelCheckUpdate.Visible = True
                FormMain.BackgroundWorkerCheckUpdate.RunWorkerAsync()
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Close firmware upgrade screen on close click 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PictureBoxClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.Click, PictureBoxDownload.Click
        ' Both the close and download picture boxes return to the home screen through this
        ' handler.
        Try
            FormMainContainer.ClearContainer()
            FormMain.SetTabViewBackImage(0)
            ' On the graph screen the screen type is kept; otherwise it becomes the home screen
            ' and the list view button is set by count: off above four transducers, on for one to
            ' four, untouched at zero.
            If FormMain.eScreenType <> Ixrinia.FormMain.ScreenType.Graph_Screen Then
                FormMain.eScreenType = Ixrinia.FormMain.ScreenType.Home_Screen
                If FormMain.Common.TransducerList.Count > 4 Then
                    FormMain.ButtonListView.Enabled = False
                ElseIf FormMain.Common.TransducerList.Count > 0 Then
                    FormMain.ButtonListView.Enabled = True
                End If
            End If

            FormMain.ShowHomeScreen()
            FormMain.ManageViewAndGraphButton()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The first loop refuses to start, with a fatal status message, when no connected slot is
    ''' ticked.
    ''' </summary>
    Private Sub ButtonUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpgrade.Click
        Dim isAnySensorSelected As Boolean = False
        Try
            For index As Integer = 0 To m_nConnectedTransducer - 1
                If CheckBoxList(index).Checked Then
                    isAnySensorSelected = True
                    Exit For
                End If
            Next
            If Not isAnySensorSelected Then
                FormMain.SetStatusBarText(LangDef.LoadString("SelectDeviceFWUpdateTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                Exit Sub
            End If

            ' Controls stay disabled while the upgrades run one after another, and are enabled
            ' again after the loop.
            EnableControlsForFWUpgrade(False)

            ' Starting at -1 makes the first connected transducer slot 0.
            Dim nSlot As Integer = -1
            For index As Integer = 0 To FormMain.Common.TransducerList.Count - 1
                ' Slot n holds the n-th connected transducer (Init).
                If FormMain.Common.TransducerList(index).Connected Then nSlot += 1
                ' AndAlso keeps CheckBoxList from being read for a disconnected entry, when nSlot
                ' may still be -1 at the start of the list.
                If FormMain.Common.TransducerList(index).Connected AndAlso CheckBoxList(nSlot).Checked Then
                    Try
                        ' The file is checked for each selected transducer, so a missing file
                        ' posts the status message once per selection and the loop goes on.
                        If IO.File.Exists(TextBoxFWFile.Text) Then
                            FormMain.ProgressBarUploaded.Maximum = 100
                            FormMain.ProgressBarUploaded.Minimum = 0
                            FormMain.ProgressBarUploaded.Show()
                            ' The upgrade gets the index in TransducerList, not the slot number.
                            FormMain.UpgradeFirmware(index, TextBoxFWFile.Text, False, "COM1")
                            ' The progress bar is hidden and reset to 0 after each transducer, so
                            ' the next one starts from an empty bar.
                            FormMain.ProgressBarUploaded.Hide()
                            FormMain.ProgressBarUploaded.Value = 0
                        Else
                            FormMain.SetStatusBarText(LangDef.LoadString("SelectValidHexFileTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                        End If
                    Catch excplink As Exception
                        ' A failure for one transducer is reported on the status bar, and the
                        ' remaining selected transducers are still attempted.
                        FormMain.SetStatusBarText(LangDef.LoadString("SelectValidHexFileTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                    End Try
                End If
            Next

            ' The wait dialog is closed once, after every selected transducer has been handled.
            FormMain.ForceCloseWaitDialog()
            EnableControlsForFWUpgrade(True)

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

End Class
