' Drives the settings screen of the test setup wizard: it checks the user's logging choices,
' copies them into the shared FormMain.Common.AutoLogParam structure, and then switches to a
' summary view. ButtonNext_Click runs the whole chain in order: IsScreenValid, a check that some
' connected transducer is ticked, UpdateTestStructure, a per-transducer overlap check, an optional
' clock sync, and finally GenarateSummaryDetails. The two EditTestNameCombo methods must run
' before the screen is used, because they fill the test code combo and set m_nTransducerIndex,
' bNewTest and m_eTestConfigure. CheckBoxList is indexed by position among connected transducers
' only, so the loops keep a separate counter beside the TransducerList index.
Imports System.DirectoryServices
Imports System.Security.Principal
Imports System.Xml
Imports Microsoft.Win32
Imports System.IO


Partial Public Class TestSetupWizard
    Inherits System.Windows.Forms.Form

#Region "Screen Button Click Routines"

    ''' <summary>
    ''' Every failed check exits early and leaves the settings group visible. The view switches to
    ''' the summary only when all checks pass. AutoLogParam is written by UpdateTestStructure before
    ''' the overlap and sync steps, so it holds the new settings even when a later step stops the
    ''' transition.
    ''' </summary>
    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click

        Try


            '-- don't do anything...if the current period is not correctly formatted
            If (m_bMaskedTextPeriodOK = False) Then
                Exit Sub

            End If
            ' IsScreenValid shows its own message box. It also yields False if it hits an
            ' exception, because its Catch returns nothing and a Boolean defaults to False.
            If (IsScreenValid() = False) Then
                Exit Sub

            End If

            '-- check if at least one transducer is slected at Options Tab in Test Setup Wizard
            ' if no transducer is seleted showes an error messages in status bar
            Dim OneXducerSelected As Integer = 0
            Dim bIsOneXducerSelected As Boolean = False

            Dim i As Integer = 0

            ' Maps TransducerList entries to check boxes by counting connected transducers only.
            ' For example, if transducers 0 and 2 are connected and 1 is not, transducer 2 maps to
            ' CheckBoxList(1). The loop stops at the first ticked box, so the counter only
            ' advances past unticked ones.
            For i = 0 To FormMain.Common.TransducerList.Count - 1

                If FormMain.Common.TransducerList(i).Connected = True Then

                    If Me.CheckBoxList(OneXducerSelected).Checked = True Then
                        bIsOneXducerSelected = True
                        Exit For
                    End If

                    OneXducerSelected = OneXducerSelected + 1
                End If

            Next


            If (bIsOneXducerSelected = False) Then
                ' Reported as fatal in the status bar instead of a message box, and the wizard
                ' stays on this screen.
                FormMain.SetStatusBarText(LangDef.LoadString("NoTranducerSelectedTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                Exit Sub

            End If

            ' Runs before the overlap check, so the shared parameters change even if an overlap
            ' later aborts the step.
            Call UpdateTestStructure()

            Dim bIsOverLapped As Boolean = False

            Dim nNewTestId As Integer = -1

            Try

                ' Items look like "T3"; Trim("T") strips T characters from both ends, giving "3"
                ' and test number 3. The placeholder "Test Limit Reached" trims to "est Limit
                ' Reached", which fails to convert. In that case, or with no selection, the
                ' handler exits without any status message.
                nNewTestId = Convert.ToInt32(ComboBoxTestCode.Items(ComboBoxTestCode.SelectedIndex).ToString.Trim("T"))

            Catch ex As Exception

                Exit Sub
            End Try
            Dim nConnectedIndex As Integer = 0

            ' Same connected-index mapping as above. Each ticked transducer is passed to
            ' FormMain.IsTestOverlapped by its TransducerList index i, not by its check box index.
            For i = 0 To FormMain.Common.TransducerList.Count - 1
                If FormMain.Common.TransducerList(i).Connected Then

                    If Me.CheckBoxList(nConnectedIndex).Checked = True Then

                        If (FormMain.IsTestOverlapped(i, nNewTestId)) Then

                            ' The first overlapping transducer is named in a fatal status message,
                            ' and the loop stops so no later transducer is checked.
                            Dim strOverlappedStatusbar As String = LangDef.LoadString("OverlappedTxt") & " " & LangDef.LoadString("ForTxt") & FormMain.Common.TransducerList(i).TransducerName


                            FormMain.SetStatusBarText(strOverlappedStatusbar, FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                            bIsOverLapped = True

                            Exit For
                        Else

                            ' A non-overlapping transducer clears the status bar, which also wipes
                            ' any earlier message such as the missing-selection error.
                            FormMain.SetStatusBarText("", FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
                        End If

                    End If
                    nConnectedIndex = nConnectedIndex + 1

                End If
            Next
            If (bIsOverLapped = True) Then
                Exit Sub
            End If


            ' Split returns a new array, so the preallocated size of arrSplitedPeriod sets no
            ' limit.
            Dim strSelectedPeriod As String = MaskedTextBoxPeriod.Text
            Dim arrSplitedPeriod(5) As String
            Dim arrSplitChars(3) As Char
            arrSplitChars(0) = "_"c
            arrSplitChars(1) = ":"c

            ' For an input such as "1_02:03:04" the parts are "1","02","03","04", and index 3
            ' gives 4.0. Text with fewer than three separators, or a non-numeric fourth part,
            ' throws; the outer Catch logs it and the screen stays on settings.
            arrSplitedPeriod = strSelectedPeriod.Split(arrSplitChars)
            Dim dVal As Double = Convert.ToDouble((arrSplitedPeriod(3)))


            ' Keeps 999 only if every ticked transducer is already synchronized. Each
            ' unsynchronized one overwrites it, so after the loop it reflects the last such
            ' transducer: 1 if the sync was declined, 0 if it was done.
            Dim IFC_TimeFormat As UInteger = &H3E7  '999


            nConnectedIndex = 0

            For i = 0 To FormMain.Common.TransducerList.Count - 1

                If FormMain.Common.TransducerList(i).Connected Then

                    If Me.CheckBoxList(nConnectedIndex).Checked = True Then

                        If FormMain.Common.TransducerList(i).IsSynchronized = False Then
                            ' A Cancel result from the Yes/No box counts as declining: the device
                            ' clock is left alone and a warning is shown. Any other result
                            ' synchronizes that device by its TransducerList index.
                            If FormMessage.ShowMessageBox(FormMain.Common.TransducerList(i).TransducerName + " " + LangDef.LoadString("TimeNotSynchronozedTxt") + LangDef.LoadString("DoYouWantToSyncTxt"), LangDef.LoadString("TestTxt"), LangDef.LoadString("YesTxt"), LangDef.LoadString("NoTxt"), True, "") = Windows.Forms.DialogResult.Cancel Then

                                IFC_TimeFormat = &H1
                                FormMain.SetStatusBarText(FormMain.Common.TransducerList(i).TransducerName + " " + LangDef.LoadString("TimeNotSynchronozedTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Warning)
                            Else
                                IFC_TimeFormat = &H0
                                Call FormMain.SynchronizeDeviceDateTime(i)
                                FormMain.SetStatusBarText(FormMain.Common.TransducerList(i).TransducerName + " " + LangDef.LoadString("TimeSynchronizedTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
                            End If
                        End If

                    End If
                    nConnectedIndex = nConnectedIndex + 1
                End If
            Next


            ' The summary labels are filled only after the panels swap. No transducer name is
            ' passed, so the summary relies on ConnectedTransducer and CheckBoxList.
            IxriniaGroupBoxSettings.Visible = False
            IxriniaGroupBoxSummary.Visible = True
            Call GenarateSummaryDetails()

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub


#End Region

#Region "Data Recording/Update Routines"

    ''' <summary>
    ''' Lists each of the IFC_MEM_TESTS slots of transducer Id whose status is Vacant or Active as a
    ''' 1-based code, so slot 0 becomes "T1". TestID holds the same numbers in the same order as the
    ''' combo items.
    ''' </summary>
    Public Sub EditTestNameComboForNewTest(ByVal Id As Integer)
        Try

            m_nTransducerIndex = Id

            ComboBoxTestCode.Items.Clear()

            Dim nCount As Integer = 0, n As Integer
            Dim eTestStatus As Common.LogStatus = Common.LogStatus.Unknown

            For n = 0 To Common.IFC_MEM_TESTS - 1

                eTestStatus = FormMain.Common.TransducerList.Item(Id)(n).TestStatus

                If eTestStatus = Common.LogStatus.Vacant Or eTestStatus = Common.LogStatus.Active Then
                    ComboBoxTestCode.Items.Add("T" & CType(n + 1, Integer).ToString)
                    ' Grows TestID one element ahead of what is used. After the first match, ReDim
                    ' Preserve TestID(1) gives two elements and only TestID(0) is set, so one
                    ' spare element always trails.
                    ReDim Preserve TestID(nCount + 1)
                    TestID(nCount) = n + 1
                    nCount = nCount + 1
                End If
            Next

            ' With no free slot the combo gets a placeholder entry. ButtonNext_Click then fails to
            ' parse it and refuses to continue.
            If (ComboBoxTestCode.Items.Count = 0) Then
                ComboBoxTestCode.Items.Add("Test Limit Reached")
            End If
            If ComboBoxTestCode.Items.Count > 0 Then
                ComboBoxTestCode.SelectedIndex = 0

            End If

            ' Marks new-test mode for the rest of the wizard. The edit path below sets the
            ' opposite values.
            bNewTest = True
            m_eTestConfigure = Common.TestSetup.NewTest
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Edit mode offers only the given code and name. The combo and mode fields are set before the
    ''' Try, so they stay set even if the code fails to parse.
    ''' </summary>
    Public Sub EditTestNameComboForEditTest(ByVal strTestCode As String, ByVal strTestName As String, ByVal nTransducerID As Integer)

        m_nTransducerIndex = nTransducerID

        ComboBoxTestCode.Items.Clear()
        ComboBoxTestCode.Items.Add(strTestCode)
        TextBoxTestName.Text = strTestName
        ComboBoxTestCode.SelectedIndex = 0
        bNewTest = False
        m_eTestConfigure = Common.TestSetup.EditTest

        Try
            ' "T4" becomes 4, which addresses slot index 3. A result of zero or less skips the
            ' check and leaves the name box's Enabled state unchanged.
            Dim nSelectedrowId As Integer = Convert.ToInt32(strTestCode.Trim("T"))
            If nSelectedrowId > 0 Then
                ' A test whose slot is Done keeps its name: the name box is disabled so it cannot
                ' be edited.
                If (FormMain.Common.TransducerList.Item(nTransducerID)(nSelectedrowId - 1).TestStatus = Common.LogStatus.Done) Then

                    TextBoxTestName.Enabled = False
                Else
                    TextBoxTestName.Enabled = True

                End If
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Index 3 (event based) enables the event choice, delta and default scan fields. Index 1
    ''' (linear average) enables only the average count. Any other index disables all of them. The
    ''' same indexes are used by IsScreenValid and by the ScanType cast in UpdateTestStructure.
    ''' </summary>
    Private Sub ComboBoxScanTypeSchedule_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxScanType.SelectedIndexChanged

        Try
            If (ComboBoxScanType.SelectedIndex = 3) Then        'Event based selected.

                LabelEvent.Enabled = True
                RadioButtonLevel.Enabled = True
                RadioButtonTemperature.Enabled = True
                LabelAverageCount.Enabled = False
                TextBoxAverageCount.Enabled = False
                LabelDelta.Enabled = True
                TextBoxDelta.Enabled = True
                LabelDefaultScan.Enabled = True
                TextBoxDefaultScan.Enabled = True


            ElseIf (ComboBoxScanType.SelectedIndex = 1) Then        'Linear average selected.

                LabelEvent.Enabled = False
                RadioButtonLevel.Enabled = False
                RadioButtonTemperature.Enabled = False
                LabelAverageCount.Enabled = True
                TextBoxAverageCount.Enabled = True
                LabelDelta.Enabled = False
                TextBoxDelta.Enabled = False
                LabelDefaultScan.Enabled = False
                TextBoxDefaultScan.Enabled = False

            Else
                LabelEvent.Enabled = False
                RadioButtonLevel.Enabled = False
                RadioButtonTemperature.Enabled = False
                LabelAverageCount.Enabled = False
                TextBoxAverageCount.Enabled = False
                LabelDelta.Enabled = False
                TextBoxDelta.Enabled = False
                LabelDefaultScan.Enabled = False
                TextBoxDefaultScan.Enabled = False
            End If

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the screen controls into the shared AutoLogParam in the order shown. A conversion
    ''' failure stops the copy part way, leaving earlier fields updated and later ones unchanged.
    ''' The exception is only logged, so ButtonNext_Click carries on regardless.
    ''' </summary>
    Public Sub UpdateTestStructure()
        Try

            '-- check if there are enough tests to do what they want
            Try
                ' With no selection the index is -1 and the lookup throws. The empty Catch then
                ' keeps the previous TestCode.
                FormMain.Common.AutoLogParam.TestCode = ComboBoxTestCode.Items(ComboBoxTestCode.SelectedIndex).ToString()
            Catch ex As Exception

            End Try

            FormMain.Common.AutoLogParam.TestName = TextBoxTestName.Text

            FormMain.Common.AutoLogParam.PressureMeasurement = CheckBoxlevel.Checked
            FormMain.Common.AutoLogParam.TemperatureMeasurement = CheckBoxTemperature.Checked
            FormMain.Common.AutoLogParam.ConductivityMeasurement = CheckBoxConductivity.Checked
            FormMain.Common.AutoLogParam.SupplyVoltMeasurement = CheckBoxBatteryVolt.Checked
            FormMain.Common.AutoLogParam.ExternalSupplyVoltMeasurement = CheckBoxSupplyVoltage.Checked

            ' English culture copies the picker texts as shown, joined by "_". Other cultures
            ' parse the date text as day.month.year and rewrite it as day/month/year with the same
            ' digits, so the stored form is slash separated. Date text in any other shape throws
            ' and aborts the rest of the copy.
            If (Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en") Then
                FormMain.Common.AutoLogParam.StartTime = DateTimePickStartDate.Text & "_" & DateTimePickStartTime.Text

                ' m_bIsEndTimeBlank marks an open-ended test, which is stored as an empty EndTime.
                If (m_bIsEndTimeBlank = False) Then
                    FormMain.Common.AutoLogParam.EndTime = DateTimePickEndDate.Text & "_" & DateTimePickEndTime.Text
                Else
                    FormMain.Common.AutoLogParam.EndTime = ""
                End If


            Else

                Dim MyProvider As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture

                Dim sdate As DateTime = DateTime.ParseExact(DateTimePickStartDate.Text, "dd.MM.yyyy", MyProvider)
                Dim strstartdate1 As String = sdate.ToString("dd/MM/yyyy", MyProvider)

                FormMain.Common.AutoLogParam.StartTime = strstartdate1 & "_" & DateTimePickStartTime.Text

                If (m_bIsEndTimeBlank = False) Then

                    sdate = DateTime.ParseExact(DateTimePickEndDate.Text, "dd.MM.yyyy", MyProvider)
                    Dim strenddate1 As String = sdate.ToString("dd/MM/yyyy", MyProvider)

                    FormMain.Common.AutoLogParam.EndTime = strenddate1 & "_" & DateTimePickEndTime.Text
                Else
                    FormMain.Common.AutoLogParam.EndTime = ""
                End If
            End If

            ' The cast relies on the combo's item order matching the Common.ScanType values.
            FormMain.Common.AutoLogParam.ScanType = CType(ComboBoxScanType.SelectedIndex, Common.ScanType)
            ' These conversions run whatever the scan type. For example, an empty delta box under
            ' linear average makes CDbl throw, so DefaultScans, EventParam and all alarm and wrap
            ' settings are skipped.
            FormMain.Common.AutoLogParam.AverageCount = CInt(TextBoxAverageCount.Text)

            FormMain.Common.AutoLogParam.Period = MaskedTextBoxPeriod.Text
            FormMain.Common.AutoLogParam.Delta = CDbl(TextBoxDelta.Text)

            FormMain.Common.AutoLogParam.DefaultScans = CInt(TextBoxDefaultScan.Text)

            ' Written even when the scan type is not event based. Any state other than Level
            ' checked is stored as Temperature.
            If (RadioButtonLevel.Checked = True) Then
                FormMain.Common.AutoLogParam.EventParam = "Level"
            Else    '-- it will be temperature then...
                FormMain.Common.AutoLogParam.EventParam = "Temperature"
            End If

            '-- control for broadcast logging etc

            If (CheckBoxEnableAlarmScan.Checked = True) Then
                ' Stored as 1 or 0, unlike the broadcast flags below, which take the check box
                ' Boolean directly.
                FormMain.Common.AutoLogParam.bAlarmScanEnable = 1
            Else
                FormMain.Common.AutoLogParam.bAlarmScanEnable = 0

            End If

            FormMain.Common.AutoLogParam.bBroadcastNormalLog = CheckBoxBroadcastNormal.Checked
            FormMain.Common.AutoLogParam.bBroadcastAlarmLog = CheckBoxBroadcastAlarm.Checked

            FormMain.Common.AutoLogParam.AlarmScanPeriod = MaskTextBoxAlarmPeriod.Text

            If (CheckBoxEnableAlarmScan.Checked = True) Then
                ' Thresholds come from the strings in FormMain.Common.m_AlarmForLevel, not from
                ' the TextLevel boxes shown in the summary. When alarm scanning is off, the
                ' previous threshold values stay in place.
                FormMain.Common.AutoLogParam.LevelAlarmHi = CDbl(FormMain.Common.m_AlarmForLevel.strLevelHighAlarmText)
                FormMain.Common.AutoLogParam.LevelAlarmLo = CDbl(FormMain.Common.m_AlarmForLevel.strLevelLowAlarmText)

                FormMain.Common.AutoLogParam.LevelWarnHi = CDbl(FormMain.Common.m_AlarmForLevel.strLevelHighWarningText)
                FormMain.Common.AutoLogParam.LevelWarnLo = CDbl(FormMain.Common.m_AlarmForLevel.strLevelLowWarningText)

            End If

            FormMain.Common.AutoLogParam.bMemoryWrap = RadioWrap.Checked

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub


#End Region

#Region "Control IsValid Routines"
    ''' <summary>
    ''' Rebuilds every summary label from the current controls. With ConnectedTransducer above zero
    ''' it lists the text of each ticked box among the first ConnectedTransducer entries. Otherwise
    ''' it appends strXducerName, which is empty by default.
    ''' </summary>
    Public Sub GenarateSummaryDetails(Optional ByVal strXducerName As String = "")

        Try
            LabelTransducerName.Text = (LangDef.LoadString("TransducerNameTxt"))
            LabelTransducerName.Text = LabelTransducerName.Text + " : "
            Dim i As Integer = 0
            If (Me.ConnectedTransducer > 0) Then


                For i = 0 To (Me.ConnectedTransducer - 1)

                    If Me.CheckBoxList(i).Checked = True Then


                        LabelTransducerName.Text = LabelTransducerName.Text & Me.CheckBoxList(i).Text & ","
                    End If
                Next

                ' Removes the trailing comma from the list, so "Name : A,B," becomes "Name : A,B".
                LabelTransducerName.Text = LabelTransducerName.Text.Trim(",")


            Else

                LabelTransducerName.Text = LabelTransducerName.Text & strXducerName

            End If

            ' With no test code selected this throws, and the rest of the summary is skipped and
            ' the error logged. The test name is appended with a dash only when it is not empty.
            LabelLogNameSummary.Text = LangDef.LoadString("LogName:Txt") & ComboBoxTestCode.Items(ComboBoxTestCode.SelectedIndex).ToString()
            If TextBoxTestName.Text <> "" Then
                LabelLogNameSummary.Text = LabelLogNameSummary.Text + "-" + TextBoxTestName.Text
            End If


            LabelMeasureParameterSummary.Text = LangDef.LoadString("MeasureParameter:Txt")

            If CheckBoxlevel.Checked = True Then
                LabelMeasureParameterSummary.Text = LabelMeasureParameterSummary.Text & CheckBoxlevel.Text & ","
            End If
            If CheckBoxTemperature.Checked = True Then
                LabelMeasureParameterSummary.Text = LabelMeasureParameterSummary.Text & CheckBoxTemperature.Text & ","
            End If
            If CheckBoxBatteryVolt.Checked = True Then
                LabelMeasureParameterSummary.Text = LabelMeasureParameterSummary.Text & CheckBoxBatteryVolt.Text & ","
            End If
            If CheckBoxSupplyVoltage.Checked = True Then
                LabelMeasureParameterSummary.Text = LabelMeasureParameterSummary.Text & CheckBoxSupplyVoltage.Text & ","
            End If
            If CheckBoxConductivity.Checked = True Then
                LabelMeasureParameterSummary.Text = LabelMeasureParameterSummary.Text & CheckBoxConductivity.Text & ","
            End If

            ' TrimEnd drops the comma left after the last ticked measurement.
            LabelMeasureParameterSummary.Text = LabelMeasureParameterSummary.Text.TrimEnd(",")

            ' Non-English cultures use the German resource keys for the start and end labels. The
            ' dates are shown as the pickers display them, not in the reformatted form stored in
            ' AutoLogParam.
            If (Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en") Then
                LabelStarttimeSummary.Text = LangDef.LoadString("StartTime:Txt")
                LabelStarttimeSummary.Text = LabelStarttimeSummary.Text & DateTimePickStartDate.Text & " " & DateTimePickStartTime.Text

                LabelEndTimeSummary.Text = LangDef.LoadString("EndTime:Txt")

                If m_bIsEndTimeBlank = False Then

                    LabelEndTimeSummary.Text = LabelEndTimeSummary.Text & DateTimePickEndDate.Text & " " & DateTimePickEndTime.Text
                Else
                    LabelEndTimeSummary.Text = LabelEndTimeSummary.Text & LangDef.LoadString("InfiniteTxt")
                End If


            Else

                LabelStarttimeSummary.Text = LangDef.LoadString("StartTimeGerman:Txt")
                LabelStarttimeSummary.Text = LabelStarttimeSummary.Text & DateTimePickStartDate.Text & " " & DateTimePickStartTime.Text

                LabelEndTimeSummary.Text = LangDef.LoadString("EndTimeGerman:Txt")

                If m_bIsEndTimeBlank = False Then

                    LabelEndTimeSummary.Text = LabelEndTimeSummary.Text & DateTimePickEndDate.Text & " " & DateTimePickEndTime.Text
                Else
                    LabelEndTimeSummary.Text = LabelEndTimeSummary.Text & LangDef.LoadString("InfiniteTxt")
                End If

            End If


            LabelScanTypeSummary.Text = LangDef.LoadString("ScanTypeTxt") + " : "

            ' Throws if no scan type is selected, aborting the rest of the summary.
            LabelScanTypeSummary.Text = LabelScanTypeSummary.Text + ComboBoxScanType.SelectedItem.ToString()

            If (Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en") Then
                LabelPeriodScan.Text = LangDef.LoadString("Period:Txt")
            Else
                LabelPeriodScan.Text = LangDef.LoadString("PeriodGerman:Txt") + " "

            End If

            LabelPeriodSummary.Text = LabelPeriodScan.Text + MaskedTextBoxPeriod.Text


            ' Compares against fixed English item texts, unlike the index checks elsewhere. Any
            ' text that matches neither goes to the last branch and hides all three detail labels.
            If ComboBoxScanType.Text = "Linear- Average" Then

                LabelAverageCountPlusDeltaSummary.Text = LangDef.LoadString("AverageCount:Txt")
                LabelAverageCountPlusDeltaSummary.Text = LabelAverageCountPlusDeltaSummary.Text & TextBoxAverageCount.Text
                LabelAverageCountPlusDeltaSummary.Visible = True
                LabelDefaultScanSummary.Visible = False
                LabelEventParam.Visible = False

            ElseIf ComboBoxScanType.Text = "Event-Based" Then
                LabelAverageCountPlusDeltaSummary.Text = LangDef.LoadString("DeltaTxt") + " : "
                LabelAverageCountPlusDeltaSummary.Text = LabelAverageCountPlusDeltaSummary.Text + TextBoxDelta.Text

                ' If neither radio button is checked, LabelEventParam keeps whatever text it had
                ' before.
                If RadioButtonLevel.Checked Then

                    LabelEventParam.Text = "Event Param:"
                    LabelEventParam.Text = LabelEventParam.Text + " Level"

                ElseIf RadioButtonTemperature.Checked Then

                    LabelEventParam.Text = "Event Param:"
                    LabelEventParam.Text = LabelEventParam.Text + " Temperature"
                End If

                LabelDefaultScanSummary.Text = LangDef.LoadString("DefaultScan:Txt")
                LabelDefaultScanSummary.Text = LabelDefaultScanSummary.Text + TextBoxDefaultScan.Text
                LabelAverageCountPlusDeltaSummary.Visible = True
                LabelEventParam.Visible = True
                LabelDefaultScanSummary.Visible = True

            Else
                LabelAverageCountPlusDeltaSummary.Visible = False
                LabelDefaultScanSummary.Visible = False
                LabelEventParam.Visible = False
            End If

            ' Boolean.ToString shows the flags as "True" or "False".
            LabelBroadcastNormalEnable.Text = LangDef.LoadString("BroadcastNormalEnableTxt") & " " & CheckBoxBroadcastNormal.Checked.ToString

            LabelBroadcastAlarmEnable.Text = LangDef.LoadString("BroadcastAlarmEnableTxt") & " " & CheckBoxBroadcastAlarm.Checked.ToString

            LabelMemoryWrapEnable.Text = LangDef.LoadString("MemoryWrapEnableTxt") & " " & RadioWrap.Checked.ToString

            LabelAlarmScanEnable.Text = LangDef.LoadString("AlarmScanning:Txt") & " " & CheckBoxEnableAlarmScan.Checked.ToString

            LabelAlarmPeriod.Text = LangDef.LoadString("AlarmPeriodTxt") & " " & MaskTextBoxAlarmPeriod.Text

            ' The thresholds shown here come from the TextLevel boxes, whereas UpdateTestStructure
            ' stores them from m_AlarmForLevel.
            LabelHighAlarm_PTC.Text = LangDef.LoadString("HighAlarm:Txt") & " " & TextLevelHighAlarm.Text

            LabelLowAlarm_PTC.Text = LangDef.LoadString("LowAlarm:Txt") & " " & TextLevelLowAlarm.Text

            LabelHighWarn_PTC.Text = LangDef.LoadString("HighWarn:Txt") & " " & TextLevelHighWarning.Text

            LabelLowWarn_PTC.Text = LangDef.LoadString("LowWarn:Txt") & " " & TextLevelLowWarning.Text


        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, showing a message and returning
    ''' False. The blank test code check sits in the same ElseIf chain as the scan type checks, so
    ''' it runs only when the scan type index is neither 1 nor 3.
    ''' </summary>
    Public Function IsScreenValid() As Boolean

        Try

            If (CheckBoxTemperature.Checked = False And CheckBoxlevel.Checked = False And CheckBoxConductivity.Checked = False And CheckBoxBatteryVolt.Checked = False And CheckBoxSupplyVoltage.Checked = False) Then
                FormMessage.ShowMessageBox(LangDef.LoadString("CheckMeasureParamTxt"), "", "OK", "Cancel", True, "")
                Return False

            End If

            ' In Visual Basic, comparing a string with Nothing also matches an empty string.
            If (MaskedTextBoxPeriod.Text = Nothing) Then
                FormMessage.ShowMessageBox(LangDef.LoadString("EnterValidPeriodTxt"), "", "OK", "Cancel", True, "")
                Return False

            End If
            If (ComboBoxScanType.SelectedIndex = 1) Then
                If (TextBoxAverageCount.Text = Nothing) Then
                    FormMessage.ShowMessageBox(LangDef.LoadString("EnterValidAvgCountTxt"), "", "OK", "Cancel", True, "")
                    Return False
                End If

            ElseIf (ComboBoxScanType.SelectedIndex = 3) Then

                If (TextBoxDelta.Text = Nothing) Then
                    FormMessage.ShowMessageBox(LangDef.LoadString("EnterValidDeltaValueTxt"), "", "OK", "Cancel", True, "")
                    Return False
                ElseIf (TextBoxDefaultScan.Text = Nothing) Then
                    FormMessage.ShowMessageBox(LangDef.LoadString("EnterValidDefaultScanTxt"), "", "OK", "Cancel", True, "")
                    Return False
                End If
            ElseIf (ComboBoxTestCode.SelectedIndex = -1) Then

                ErrorProviderTestCode.SetError(ComboBoxTestCode, "This field can not be blank")
                Return False
            End If
            ' Clears any earlier error mark on the test code combo before reporting success.
            ErrorProviderTestCode.SetError(ComboBoxTestCode, "")
            Return True

        Catch ex As Exception
            ' After logging, the function ends without a Return, so it yields False and
            ' ButtonNext_Click stops.
            FormMain.LogExceptionInfo(ex)
        End Try

    End Function

#End Region


    ''' <summary>
    ''' Creates the configured test folder if needed so the dialog can open there.
    ''' </summary>
    Private Sub ButtonBrowseCopyTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseCopyTest.Click

        Try
            Dim openfiledialog1 As New OpenFileDialog()

            If (System.IO.Directory.Exists(FormMain.m_strConfiguredTestFolderPath) = False) Then
                System.IO.Directory.CreateDirectory(FormMain.m_strConfiguredTestFolderPath)
            End If


            With openfiledialog1
                .Filter = "XML File (*.xml)|*.xml|All files (*.*)|*.*"
                .FilterIndex = 1
                .Title = "Open File Dialog"
                .InitialDirectory = FormMain.m_strConfiguredTestFolderPath
            End With

            ' Show the Dialog.
            ' If the user clicked OK in the dialog,
            ' read the test settings from the selected file.
            If openfiledialog1.ShowDialog() = DialogResult.OK Then

                Dim m_readWriteGraphSettingXML As New ReadWriteGraphSettingsXML


                ' AutoLogParam is cleared before the file is read, and UpdateTestWizard then
                ' refreshes the controls. If reading throws, the cleared parameters remain and the
                ' path box is not updated.
                FormMain.Common.AutoLogParam.ClearContent()
                m_readWriteGraphSettingXML.ReadTestSettingsFromXML(openfiledialog1.FileName)
                Call UpdateTestWizard()
                TextBoxCopyFilePath.Text = openfiledialog1.FileName
            End If

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub

End Class
