' Fills the test setup wizard from the shared transducer list and the autolog parameters in
' FormMain.Common, and handles the end-time pickers and the Cancel button. The constructor sets
' the picker formats. UpdateControls then does the rest in order: it rebuilds the transducer combo
' box, reads test statuses to decide whether setup may proceed, and copies each saved setting into
' its control. It also builds the transducer checkbox captions and converts alarm thresholds with
' DisplyValueAlarmOrWarningInCurrentUnit. The end-time events share m_bIsEndTimeBlank with
' UpdateControls, so an unset end time stays hidden behind panels until the user first opens or
' changes the picker.
Imports System.Collections.Generic
Imports System.Windows.Forms

Partial Public Class TestSetupWizard
    Inherits System.Windows.Forms.Form

#Region "TestSetupWizard Properties"
    ''' <summary>
    ''' In new-test mode this counts the connected transducers placed into checkboxes. In edit mode
    ''' it is read as the index of the checkbox that receives the current transducer.
    ''' </summary>
    Public ConnectedTransducer As Integer = 0
    ''' <summary>
    ''' Cleared and refilled by UpdateCheckBoxList on every UpdateControls call. Positions follow
    ''' the order of connected transducers, not indexes into the transducer list.
    ''' </summary>
    Public CheckBoxList As New List(Of CheckBox)
    Dim m_bMaskedTextPeriodOK As Boolean = True

    Public TestID(0) As Integer

    ''' <summary>
    ''' Supply test configuration data
    ''' </summary>
    ''' <remarks></remarks>
    Public m_eTestConfigure As Common.TestSetup = Common.TestSetup.NewTest

#End Region

    ''' <summary>
    ''' Indexed by the transducer combo box index. It holds the 1-based slot number of the first
    ''' Active test among 16 slots, or 0 when none is active.
    ''' </summary>
    Dim m_nActiveTestNo(16) As UInt32

    Public m_eTestWizardScreen As TestWizardScreen = TestWizardScreen.DefaultScreen

    Dim m_bChangeTransducerNameCheckBox As Boolean = False
    Dim m_strCurrLevelUnit As String = ""

    ''' <summary>
    ''' InitializeComponent must run first, because the pickers touched below do not exist until it
    ''' has created them. Any failure is logged rather than raised.
    ''' </summary>
    Public Sub New()
        Try
            InitializeComponent()
            ' English cultures get a year-first date format and all others a day-first dotted one.
            ' Time pickers always use 24-hour format.
            If (System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en") Then
                DateTimePickStartDate.CustomFormat = "yyyy/MM/dd"
                DateTimePickEndDate.CustomFormat = "yyyy/MM/dd"
            Else
                DateTimePickStartDate.CustomFormat = "dd.MM.yyyy"
                DateTimePickEndDate.CustomFormat = "dd.MM.yyyy"
            End If
            DateTimePickStartTime.CustomFormat = "HH:mm:ss"
            DateTimePickEndTime.CustomFormat = "HH:mm:ss"
        Catch exc As Exception
            FormMain.LogExceptionInfo(exc)
        End Try
    End Sub

    Public Sub UpdateControls()
        Try

            Dim split() As String
            Dim IsLastTestActive As Boolean = False
            Dim bEnableAdd As Boolean = True
            ' The list is rebuilt from scratch, and the previous selection is restored only when
            ' m_nTransducerIndex is a valid position.
            ComboBoxTransducer.Items.Clear()
            For nPosition As Integer = 0 To FormMain.Common.TransducerList.Count - 1
                ComboBoxTransducer.Items.Add(FormMain.Common.TransducerList.Item(nPosition).TransducerName)

                If (nPosition = m_nTransducerIndex) Then
                    ComboBoxTransducer.SelectedIndex = m_nTransducerIndex
                End If
            Next

            ' Selects the transducer index to zero if any transducer is not selected
            If (ComboBoxTransducer.SelectedIndex = -1 And ComboBoxTransducer.Items.Count > 0) Then
                ComboBoxTransducer.SelectedIndex = 0
            End If


            ' With an empty transducer list SelectedIndex stays -1, so the array access below
            ' raises. The outer Catch logs it and the remaining controls are left unfilled.
            FormMain.ReadAllTestStatusFromTransducer(ComboBoxTransducer.SelectedIndex)
            m_nActiveTestNo(ComboBoxTransducer.SelectedIndex) = 0
            ' Only the first Active slot counts; for example, if slot index 2 is the first active
            ' one, the stored number is 3.
            For nIndex As Integer = 0 To 15
                Dim taritem As Common.TestNormalParam = FormMain.Common.TransducerList(ComboBoxTransducer.SelectedIndex)(nIndex)
                Select Case taritem.TestStatus
                    Case Common.LogStatus.Active
                        m_nActiveTestNo(ComboBoxTransducer.SelectedIndex) = nIndex + 1
                        Exit For

                End Select
            Next

            ' Defaults are Add disabled and the last test treated as active. The checks below can
            ' only relax them.
            bEnableAdd = False
            IsLastTestActive = True
            If (ComboBoxTestCode.Text <> "Test Limit Reached") Then


                ' The selected code is compared only when an active test exists and a code is
                ' actually selected.
                If ((Not m_nActiveTestNo(ComboBoxTransducer.SelectedIndex) = 0) And (Not ComboBoxTestCode.SelectedIndex = -1)) Then
                    Dim Selected_Test_Code As String = CStr(ComboBoxTestCode.Items.Item(ComboBoxTestCode.SelectedIndex))
                    Dim Current_Active_Test = -1
                    Try
                        ' Trim("T"c) strips T characters from both ends, so "T3" gives 3. A code
                        ' that does not parse leaves -1, which can never match an active number,
                        ' since those start at 1.
                        Current_Active_Test = Convert.ToInt32(Selected_Test_Code.Trim("T"c))
                    Catch ex As Exception
                    End Try

                    ' When the selected code is the active test, setup is not blocked by it.
                    If (m_nActiveTestNo(ComboBoxTransducer.SelectedIndex) = Current_Active_Test) Then
                        IsLastTestActive = False
                    End If


                    ' bEnableAdd is raised only when the active test is also the only code on offer.
                    If ((ComboBoxTestCode.Items.Count = 1) And (Not IsLastTestActive)) Then
                        bEnableAdd = True
                    End If

                End If
            Else
                ' When the limit text is shown, IsLastTestActive is cleared but Add stays
                ' disabled.
                IsLastTestActive = False
            End If
            EnableSetupWizard(IsLastTestActive, bEnableAdd)


            ' Overwritten further down from AutoLogParam.ScanType; this assignment only ensures a
            ' valid selection in the meantime.
            ComboBoxScanType.SelectedIndex = 0

            ' Start and end times are stored as date and time joined by an underscore. With fewer
            ' than two parts the pickers keep their current values.
            split = FormMain.Common.AutoLogParam.StartTime.Split("_"c)
            If split.Length > 1 Then
                DateTimePickStartDate.Text = split(0)
                DateTimePickStartTime.Text = split(1)
            End If
            split = FormMain.Common.AutoLogParam.EndTime.Split("_"c)
            If split.Length > 1 Then
                m_bIsEndTimeBlank = False
                ' If the pickers reject the end-time text, EndTime is cleared, so the block below
                ' treats the end as blank.
                Try
                    DateTimePickEndDate.Text = split(0)
                    DateTimePickEndTime.Text = split(1)
                Catch ex As Exception
                    FormMain.Common.AutoLogParam.EndTime = ""
                End Try
            End If

            ' A new test, or a test without an end time, hides the end pickers and marks them
            ' blank. The start is reset to now only for a new test; an edited test keeps the
            ' parsed start.
            If (m_eTestConfigure = Common.TestSetup.NewTest) Or (FormMain.Common.AutoLogParam.EndTime = "") Then
                If m_eTestConfigure = Common.TestSetup.EditTest Then
                Else
                    DateTimePickStartDate.Value = DateTime.Now
                    DateTimePickStartTime.Value = DateTime.Now
                End If
                PanelHideEndDate.Visible = True
                PanelHideEndTime.Visible = True
                m_bIsEndTimeBlank = True

            Else
                PanelHideEndDate.Visible = False
                PanelHideEndTime.Visible = False
                m_bIsEndTimeBlank = False
            End If


            MaskedTextBoxPeriod.Text = FormMain.Common.AutoLogParam.Period
            TextBoxAverageCount.Text = CStr(FormMain.Common.AutoLogParam.AverageCount)
            TextBoxDelta.Text = CStr(FormMain.Common.AutoLogParam.Delta)
            TextBoxDefaultScan.Text = CStr(FormMain.Common.AutoLogParam.DefaultScans)


            ' For these two model numbers the level measurement is forced off and locked. The
            ' check uses m_nTransducerIndex, not the combo box selection.
            If ((FormMain.Common.TransducerList(m_nTransducerIndex).ModelNumber = 285) Or (FormMain.Common.TransducerList(m_nTransducerIndex).ModelNumber = 288)) Then
                Me.CheckBoxlevel.Checked = False
                Me.CheckBoxlevel.Enabled = False
            Else
                Me.CheckBoxlevel.Enabled = True
                Me.CheckBoxlevel.Checked = FormMain.Common.AutoLogParam.PressureMeasurement

            End If

            Me.CheckBoxTemperature.Checked = FormMain.Common.AutoLogParam.TemperatureMeasurement
            CheckBoxBatteryVolt.Checked = FormMain.Common.AutoLogParam.SupplyVoltMeasurement
            CheckBoxSupplyVoltage.Checked = FormMain.Common.AutoLogParam.ExternalSupplyVoltMeasurement

            'Conductivity Support by current transducer
            m_IsCondSprtByCurTrans = FormMain.Common.TransducerList(m_nTransducerIndex).SupportConductivity
            Dim CondSprtByUsr As Boolean
            ' The conductivity box follows the saved setting only when the transducer supports
            ' conductivity. Otherwise it is unchecked and disabled.
            If (m_IsCondSprtByCurTrans) Then

                Me.CheckBoxConductivity.Enabled = True
                CondSprtByUsr = FormMain.Common.AutoLogParam.ConductivityMeasurement
                Me.CheckBoxConductivity.Checked = FormMain.Common.AutoLogParam.ConductivityMeasurement
            Else
                Me.CheckBoxConductivity.Enabled = False
                Me.CheckBoxConductivity.Checked = False
            End If

            ' All-measure is checked only when all five boxes are checked. A forced-off level box
            ' or unsupported conductivity therefore always leaves it unchecked.
            If ((Not Me.CheckBoxlevel.Checked) Or (Not Me.CheckBoxTemperature.Checked) Or (Not Me.CheckBoxBatteryVolt.Checked) _
                Or (Not Me.CheckBoxConductivity.Checked) Or (Not Me.CheckBoxSupplyVoltage.Checked)) Then
                Me.CheckBoxAllMeasure.Checked = False
            Else
                Me.CheckBoxAllMeasure.Checked = True
            End If

            ComboBoxScanType.SelectedIndex = FormMain.Common.AutoLogParam.ScanType

            ' Any other event parameter value leaves both radio buttons as they were.
            If (FormMain.Common.AutoLogParam.EventParam = "Temperature") Then
                RadioButtonTemperature.Checked = True
            Else
                If (FormMain.Common.AutoLogParam.EventParam = "Level") Then
                    RadioButtonLevel.Checked = True
                End If
            End If


            Dim nTransducerCount As Integer = FormMain.Common.TransducerList.Count
            CheckBoxList.Clear()
            UpdateCheckBoxList()
            ' Are we setting up a new test
            If m_eTestConfigure = Common.TestSetup.NewTest Then
                ConnectedTransducer = 0
                CheckBoxAllTransducer.Checked = False

                ' Each connected transducer takes the next free checkbox, so checkbox n belongs to
                ' the n-th connected transducer.
                For nPosition As Integer = 0 To nTransducerCount - 1
                    If FormMain.Common.TransducerList.Item(nPosition).Connected Then

                        CheckBoxList.Item(ConnectedTransducer).Checked = False
                        Dim strCheckBoxCaption As String
                        If (Not FormMain.Common.TransducerList.Item(nPosition).SiteName = "") Then
                            strCheckBoxCaption = FormMain.Common.TransducerList.Item(nPosition).TransducerName & "@" & _
                                FormMain.Common.TransducerList.Item(nPosition).SiteName
                        Else
                            strCheckBoxCaption = FormMain.Common.TransducerList.Item(nPosition).TransducerName
                        End If
                        ' Captions over 20 characters are cut to 17 plus "...", keeping them at
                        ' 20. For example, a 25-character name@site becomes 17 characters and an
                        ' ellipsis.
                        If strCheckBoxCaption.Length > 20 Then
                            CheckBoxList.Item(ConnectedTransducer).Text = strCheckBoxCaption.Substring(0, 17) & "..."
                        Else
                            CheckBoxList.Item(ConnectedTransducer).Text = strCheckBoxCaption
                        End If

                        ConnectedTransducer += 1
                    End If
                Next

                ' The panel shows one checkbox row per connected transducer plus 2 pixels. With 3
                ' connected and 20-pixel boxes it is 62 pixels high.
                PanelMain.Height = ConnectedTransducer * CheckBoxTransducer1.Height + 2
                ' m counts only connected transducers, so it matches the checkbox index. Only the
                ' first transducer whose name equals the combo text gets checked.
                Dim m As Integer = 0
                For n As Integer = 0 To (FormMain.Common.TransducerList.Count - 1)
                    If FormMain.Common.TransducerList.Item(n).Connected = True Then
                        If FormMain.Common.TransducerList.Item(n).TransducerName = ComboBoxTransducer.Text Then
                            CheckBoxList.Item(m).Checked = True
                            Exit For
                        End If
                        m = m + 1
                    End If
                Next
                ' With a single connected transducer, "all transducers" is the same as that one,
                ' so the box is pre-checked.
                If ConnectedTransducer = 1 Then
                    CheckBoxAllTransducer.Checked = True
                End If
            Else ' we are editing an existing test
                ' Edit mode shows one checkbox only. Its caption is site:name, the reverse order
                ' of new-test mode, and is cut at 12 characters plus "...".
                CheckBoxAllTransducer.Checked = True
                CheckBoxList.Item(ConnectedTransducer).Checked = True
                Dim strCheckBoxCaption As String
                If (Not FormMain.Common.TransducerList.Item(FormMain.Common.CurrentTransID).SiteName = "") Then
                    strCheckBoxCaption = FormMain.Common.TransducerList.Item(FormMain.Common.CurrentTransID).SiteName & _
                        ":" & FormMain.Common.TransducerList.Item(FormMain.Common.CurrentTransID).TransducerName
                Else
                    strCheckBoxCaption = FormMain.Common.TransducerList.Item(FormMain.Common.CurrentTransID).TransducerName
                End If
                If strCheckBoxCaption.Length > 12 Then
                    CheckBoxList.Item(ConnectedTransducer).Text = strCheckBoxCaption.Substring(0, 12) & "..."
                Else
                    CheckBoxList.Item(ConnectedTransducer).Text = strCheckBoxCaption
                End If
                PanelMain.Height = 1 * CheckBoxTransducer1.Height + 2

            End If
            TextBoxCopyFilePath.Text = ""


            ' The flag is numeric. Only the value 1 enables alarm scanning; any other value
            ' disables it.
            If (FormMain.Common.AutoLogParam.bAlarmScanEnable = 1) Then
                CheckBoxEnableAlarmScan.Checked = True
                EnableAdvanceSettings(CheckBoxEnableAlarmScan.Checked)
            Else
                CheckBoxEnableAlarmScan.Checked = False
                EnableAdvanceSettings(CheckBoxEnableAlarmScan.Checked)
            End If
            CheckBoxBroadcastNormal.Checked = FormMain.Common.AutoLogParam.bBroadcastNormalLog
            CheckBoxBroadcastAlarm.Checked = FormMain.Common.AutoLogParam.bBroadcastAlarmLog

            If CheckBoxEnableAlarmScan.Checked Then
                ' Takes the first 11 characters of the saved period. A shorter string makes
                ' Substring raise, and the outer Catch then skips the rest, including the
                ' memory-wrap radios.
                MaskTextBoxAlarmPeriod.Text = FormMain.Common.AutoLogParam.AlarmScanPeriod.Substring(0, 11)
                ' "#0.00" keeps the leading zero below 1, so 0.5 shows as "0.50" in all four
                ' fields.
                TextLevelHighAlarm.Text = DisplyValueAlarmOrWarningInCurrentUnit(FormMain.Common.AutoLogParam.LevelAlarmHi).ToString(("#0.00"))
                TextLevelLowAlarm.Text = DisplyValueAlarmOrWarningInCurrentUnit(FormMain.Common.AutoLogParam.LevelAlarmLo).ToString(("#0.00"))

                TextLevelHighWarning.Text = DisplyValueAlarmOrWarningInCurrentUnit(FormMain.Common.AutoLogParam.LevelWarnHi).ToString(("#0.00"))
                TextLevelLowWarning.Text = DisplyValueAlarmOrWarningInCurrentUnit(FormMain.Common.AutoLogParam.LevelWarnLo).ToString(("#0.00"))

            End If
            ' Both radios are set from one flag, so exactly one of them ends up checked.
            RadioWrap.Checked = FormMain.Common.AutoLogParam.bMemoryWrap
            RadioNoWrap.Checked = Not FormMain.Common.AutoLogParam.bMemoryWrap

        Catch exc As Exception
            FormMain.LogExceptionInfo(exc)
        End Try
    End Sub

    ''' <summary>
    ''' Converts a stored threshold using the pressure unit of the first connected transducer only.
    ''' The psi branch returns the value unchanged and the others multiply by psi-to-unit factors,
    ''' so the input is treated as psi; 10 psi in kPa gives 68.95. User and unrecognised units pass
    ''' through unchanged. With no connected transducer the loop ends without Return, giving 0. On
    ''' an exception the input is returned as is.
    ''' </summary>
    Private Function DisplyValueAlarmOrWarningInCurrentUnit(ByVal dFromAutologValue As Double) As Double
        Dim curLevelValue As Double
        Dim strLevelUnit As String = ""
        Dim strCurrLevelUnit As String = ""
        Try
            For nCount As Integer = 0 To (FormMain.Common.TransducerList.Count - 1)

                If (FormMain.Common.TransducerList.Item(nCount).Connected = True) Then

                    strLevelUnit = FormMain.GetPressureUnit(FormMain.Common.TransducerList.Item(nCount).Pressure.Unit)

                    If (strLevelUnit = LangDef.LoadString("psiTxt")) Then
                        curLevelValue = dFromAutologValue
                    ElseIf (strLevelUnit = LangDef.LoadString("ftH2OTxt")) Then

                        curLevelValue = dFromAutologValue
                        curLevelValue = curLevelValue * 2.3073
                    ElseIf (strLevelUnit = LangDef.LoadString("kPaTxt")) Then
                        curLevelValue = dFromAutologValue
                        curLevelValue = curLevelValue * 6.895
                    ElseIf (strLevelUnit = LangDef.LoadString("cmH2OTxt")) Then
                        curLevelValue = dFromAutologValue
                        curLevelValue = curLevelValue * 70.3266
                    ElseIf (strLevelUnit = LangDef.LoadString("mH2OTxt")) Then
                        curLevelValue = dFromAutologValue
                        curLevelValue = curLevelValue * 0.703266
                    ElseIf (strLevelUnit = LangDef.LoadString("mmH2OTxt")) Then
                        curLevelValue = dFromAutologValue
                        curLevelValue = curLevelValue * 703.265
                    ElseIf (strLevelUnit = LangDef.LoadString("UserUnitTxt")) Then
                        curLevelValue = dFromAutologValue
                    Else
                        curLevelValue = dFromAutologValue
                    End If


                    Return curLevelValue
                End If

            Next
        Catch ex As Exception
            curLevelValue = dFromAutologValue
            Return curLevelValue
        End Try
    End Function

    ''' <summary>
    ''' Opening the end date dropdown proposes now, and now plus 30 minutes, as the end. It also
    ''' reveals both end pickers and clears the blank flag.
    ''' </summary>
    Private Sub DateTimePickEndDate_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePickEndDate.DropDown
        DateTimePickEndDate.Value = DateTime.Now
        DateTimePickEndTime.Value = DateTime.Now.AddMinutes(30)
        PanelHideEndDate.Visible = False
        PanelHideEndTime.Visible = False
        m_bIsEndTimeBlank = False

    End Sub

    Private Sub DateTimePickEndTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePickEndTime.ValueChanged
        Try
            ' The flag is cleared before the value is set. Setting DateTimePickEndTime.Value
            ' raises this handler again, and the cleared flag keeps that nested call from
            ' repeating the reset.
            If (m_bIsEndTimeBlank = True) Then
                m_bIsEndTimeBlank = False
                DateTimePickEndDate.Value = DateTime.Now
                DateTimePickEndTime.Value = DateTime.Now.AddMinutes(30)
                PanelHideEndDate.Visible = False
                PanelHideEndTime.Visible = False

            End If

        Catch exc As Exception
            FormMain.LogExceptionInfo(exc)
        End Try
    End Sub
    ''' <summary>
    ''' The button is disabled while the view is swapped back to the Test form.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Try
            ButtonCancel.Enabled = False

            FormMain.SetTabViewBackImage(TabView.StatusTab)
            ' The container is rebuilt only when the Test form is not already in it, so it is not
            ' added twice.
            If (FormMainContainer.IsFormExist(Test) = False) Then
                FormMainContainer.ClearContainer()
                FormMainContainer.AddItemsToContainer(Test)
                FormMainContainer.AddContainerToMainWindow()
            End If
            ButtonCancel.Enabled = True
            ' Test is refilled for m_nTransducerIndex in edit-log view whether or not the
            ' container was rebuilt.
            Test.PopulateDataToComboBox(m_nTransducerIndex)
            Test.PopulateTest(m_nTransducerIndex, Common.LogStatusViewType.EditLog)
        Catch exc As Exception
            FormMain.LogExceptionInfo(exc)
        End Try

    End Sub
End Class
