' Localizes the test setup wizard, filters typing in the alarm threshold boxes, and switches the
' alarm settings on or off. It also closes the wizard back to the home screen, adds test codes
' through FormAddTest, and ends the active test on the selected transducer. The methods share
' m_nTransducerIndex, m_nActiveTestNo, FormMain.Common.TransducerList and
' FormMain.Common.AutoLogParam. Ending a test follows a fixed order. First AutoLogParam is reset
' to defaults and FormMain.GetTestSummaryThroughEndActive is called. Only then does DisplaySummary
' switch to the summary page and GenarateSummaryForEndActive fill its labels from AutoLogParam.
' The summary therefore shows whatever AutoLogParam holds after that call.
Imports System.Globalization
Partial Public Class TestSetupWizard
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Methods"

    'Description : This method intialises text from string table


    ''' <summary>
    ''' Load All Text from STring table
    ''' </summary>


    Private Sub LoadTextFromStringTable()
        ' Every assignment sits in one Try, so if a lookup throws, the exception is logged and
        ' every control after the failing line keeps the text it already had. Several keys are
        ' reused on purpose across pages: for example "HighWarningTxt" labels the level,
        ' temperature and conductivity high warning fields alike.
        Try

            LabelTransducer.Text = LangDef.LoadString("TransducerNameTxt")

            lblLevelHighWarning.Text = LangDef.LoadString("HighWarningTxt")
            lblLevelLowWarning.Text = LangDef.LoadString("LowWarningTxt")
            lblLevelLowAlarm.Text = LangDef.LoadString("LowAlarmTxt")

            GroupBoxTemperatureAlarm.Text = LangDef.LoadString("TemperatureTxt")
            lblTemperatureHighAlarm.Text = LangDef.LoadString("HighAlarmTxt")
            lblTemperatureHighWarning.Text = LangDef.LoadString("HighWarningTxt")
            lblTemperatureLowWarning.Text = LangDef.LoadString("LowWarningTxt")
            lblTemperatureLowAlarm.Text = LangDef.LoadString("LowAlarmTxt")

            GroupBroadcastLogs.Text = LangDef.LoadString("BroadcastNormalLogsTxt")
            CheckBoxBroadcastNormal.Text = LangDef.LoadString("BroadcastNormalLogsTxt")
            CheckBoxBroadcastAlarm.Text = LangDef.LoadString("BroadcastAlarmLogs")

            GroupMemory.Text = LangDef.LoadString("MemoryTxt")
            RadioWrap.Text = LangDef.LoadString("WrapTxt")
            RadioNoWrap.Text = LangDef.LoadString("NoWrapTxt")

            CheckBoxEnableAlarmScan.Text = LangDef.LoadString("EnableAlarmScanningTxt")

            LevelPeriod.Text = LangDef.LoadString("PeriodTxt")

            btnAdvanceSettingsCancel.Text = LangDef.LoadString("CancelTxt")
            btnAdvanceSettingsNext.Text = LangDef.LoadString("NextTxt")
            btnAdvanceSettingsPrevious.Text = LangDef.LoadString("PreviousTxt")

            IxriniaGroupBoxSummary.GroupTitle = LangDef.LoadString("SummaryTxt")
            btnSummaryPrevious.Text = LangDef.LoadString("PreviousTxt")
            LabelHighWarn_PTC.Text = LangDef.LoadString("HighWarn:Txt")
            LabelHighAlarm_PTC.Text = LangDef.LoadString("HighAlarm:Txt")
            LabelLowAlarm_PTC.Text = LangDef.LoadString("LowAlarm:Txt")
            LabelLowWarn_PTC.Text = LangDef.LoadString("LowWarn:Txt")
            LabelAlarmPeriod.Text = LangDef.LoadString("AlarmPeriodTxt")
            LabelMemoryWrapEnable.Text = LangDef.LoadString("MemoryWrapEnableTxt")
            LabelBroadcastNormalEnable.Text = LangDef.LoadString("BroadcastNormalEnableTxt")
            LabelBroadcastAlarmEnable.Text = LangDef.LoadString("BroadcastAlarmEnableTxt")
            LabelAlarmScanEnable.Text = LangDef.LoadString("AlarmScanEnableTxt")
            btnSummaryCancel.Text = LangDef.LoadString("CancelTxt")
            btnSummaryDownloadTest.Text = LangDef.LoadString("StartTestTxt")
            btnSummarySaveTest.Text = LangDef.LoadString("SaveTestTxt")
            LabelDefaultScanSummary.Text = LangDef.LoadString("DefaultScan:Txt")
            LabelEndTimeSummary.Text = LangDef.LoadString("EndTime:Txt")
            LabelStarttimeSummary.Text = LangDef.LoadString("StartTime:Txt")
            LabelAverageCountPlusDeltaSummary.Text = LangDef.LoadString("AverageCount:Txt")
            LabelScanTypeSummary.Text = LangDef.LoadString("ScanTypeTxt")
            LabelLogNameSummary.Text = LangDef.LoadString("LogName:Txt")
            LabelMeasureParameterSummary.Text = LangDef.LoadString("MeasureParameter:Txt")

            ' The period caption is fixed English text, not a string table entry. Only its decimal
            ' separator follows the culture: "en" shows "ss.ss" and any other language shows
            ' "ss,ss". This is the same rule the threshold KeyPress handler uses to choose the
            ' separator it accepts.
            If CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en" Then
                LabelPeriodSummary.Text = "Period (dd_HH:mm:ss.ss)"
            Else
                LabelPeriodSummary.Text = "Period (dd_HH:mm:ss,ss)"
            End If

            Me.Text = LangDef.LoadString("TestConfigurationTxt")
            ButtonAdvanceSettings.Text = LangDef.LoadString("AdvanceSettingsTxt")
            ButtonNext.Text = LangDef.LoadString("NextTxt")
            GroupBoxSchedule.Text = LangDef.LoadString("ScheduleTxt")
            LabelStartTime.Text = LangDef.LoadString("StartTimeTxt")
            LabelEndTime.Text = LangDef.LoadString("EndTimeTxt")
            ButtonCancel.Text = LangDef.LoadString("BackTxt")
            GroupBoxMeasure.Text = LangDef.LoadString("MeasureTxt")
            CheckBoxAllMeasure.Text = LangDef.LoadString("MeasureTxt")
            CheckBoxTemperature.Text = LangDef.LoadString("TemperatureTxt")
            CheckBoxConductivity.Text = LangDef.LoadString("ConductivityTxt")
            CheckBoxlevel.Text = LangDef.LoadString("LevelTxt")

            CheckBoxBatteryVolt.Text = LangDef.LoadString("BatteryVoltTxt")

            LabelTestName.Text = LangDef.LoadString("TestNameTxt")
            LabelTestCode.Text = LangDef.LoadString("TestCodeTxt")
            LabelCopyTestFrom.Text = LangDef.LoadString("CopyTestFromTxt")
            ButtonBrowseCopyTest.Text = LangDef.LoadString("...Txt")
            GroupBoxCondictivityAlarm.Text = LangDef.LoadString("ConductivityTxt")
            lblConductivityHighAlarm.Text = LangDef.LoadString("HighAlarmTxt")

            lblConductivityHighWarning.Text = LangDef.LoadString("HighWarningTxt")
            lblConductivityLowWarning.Text = LangDef.LoadString("LowWarningTxt")
            lblConductivityLowAlarm.Text = LangDef.LoadString("LowAlarmTxt")
            GroupBoxLevelAlarm.Text = LangDef.LoadString("LevelTxt")
            lblLevelHighAlarm.Text = LangDef.LoadString("HighAlarmTxt")
            GroupBoxScanParameters.Text = LangDef.LoadString("ScanParametersTxt")
            LabelScanType.Text = LangDef.LoadString("ScanTypeTxt")
            LabelDelta.Text = LangDef.LoadString("DeltaTxt")
            LabelAverageCount.Text = LangDef.LoadString("AverageCountTxt")

            ' Same culture rule as the summary period caption above, applied to the period label
            ' on the scan parameters page.
            If CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en" Then
                LabelPeriodScan.Text = "Period (dd_HH:mm:ss.ss)"
            Else
                LabelPeriodScan.Text = "Period (dd_HH:mm:ss,ss)"
            End If
            LabelDefaultScan.Text = LangDef.LoadString("DefaultScanTxt")
            LabelEvent.Text = LangDef.LoadString("EventTxt")
            RadioButtonTemperature.Text = LangDef.LoadString("TemperatureTxt")
            RadioButtonLevel.Text = LangDef.LoadString("LevelTxt")
            GroupBoxApplyTo.Text = LangDef.LoadString("ApplytoTxt")
            CheckBoxAllTransducer.Text = LangDef.LoadString("NameSLTxt")

        Catch Exp As Exception
            FormMain.LogExceptionInfo(Exp)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all twelve level, temperature and conductivity threshold boxes, so any
    ''' new threshold box must be added to the Handles list to get the same filtering.
    ''' </summary>
    Private Sub TextBoxesAdvanceSettings_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextConductivityHighAlarm.KeyPress, TextConductivityLowAlarm.KeyPress, TextConductivityLowWarning.KeyPress, TextConductivityHighWarning.KeyPress, TextTemperatureHighAlarm.KeyPress, TextTemperatureLowAlarm.KeyPress, TextTemperatureLowWarning.KeyPress, TextTemperatureHighWarning.KeyPress, TextLevelHighAlarm.KeyPress, TextLevelLowAlarm.KeyPress, TextLevelLowWarning.KeyPress, TextLevelHighWarning.KeyPress
        Dim chDecimalSeparator As Char
        ' The separator comes from the two-letter language name, not from NumberFormatInfo. "en"
        ' gives "." and every other language gives ",", for example "de" gives ",".
        If (CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en") Then
            chDecimalSeparator = "."c
        Else
            chDecimalSeparator = ","c
        End If

        Try

            ' If the character pressed is the decimal separator, check if it has already been placed (just place one separator)
            If e.KeyChar.ToString() = CStr(chDecimalSeparator) Then
                Dim bContainsDecimalSeparator As Boolean = False

                Dim txtSender As TextBox
                ' The cast assumes the sender is a TextBox, which holds for every control in the
                ' Handles list. Any other sender would throw and be logged by the Catch below.
                txtSender = CType(sender, TextBox)
                Dim s As String = txtSender.Text

                For Each c As Char In s
                    If c = chDecimalSeparator Then
                        bContainsDecimalSeparator = True
                        Exit For
                    End If
                Next

                If bContainsDecimalSeparator = False Then
                    Exit Sub
                End If
            End If

            ' All keys other than an accepted first separator end up here, so digits, signs and
            ' control keys are judged by CheckInputValue alone.
            CheckInputValue(e)

        Catch Exp As Exception
            FormMain.LogExceptionInfo(Exp)
        End Try
    End Sub

    ''' <summary>
    ''' After the settings are enabled or disabled, UpdatelblStaticTest is called for each
    ''' transducer index whose Connected flag is True. Disconnected entries are skipped, so their
    ''' labels keep their previous state.
    ''' </summary>
    Private Sub CheckBoxEnableAlarmScan_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxEnableAlarmScan.CheckedChanged
        Dim chkEnableAlarmScan As CheckBox = CType(sender, CheckBox)
        EnableAdvanceSettings(chkEnableAlarmScan.Checked)

        For nTransIndex As Integer = 0 To FormMain.Common.TransducerList.Count - 1
            If FormMain.Common.TransducerList(nTransIndex).Connected = True Then
                UpdatelblStaticTest(nTransIndex)
            End If
        Next
    End Sub

    'To enable advance settings

    Private Sub EnableAdvanceSettings(ByVal bIsAlarmEnable As Boolean)

        Try
            ' The Enabled flags of all three alarm groups, the period label and the alarm period
            ' box follow the checkbox state.
            GroupBoxLevelAlarm.Enabled = bIsAlarmEnable
            GroupBoxTemperatureAlarm.Enabled = bIsAlarmEnable
            GroupBoxCondictivityAlarm.Enabled = bIsAlarmEnable

            ' Temperature and conductivity alarm groups are hidden on every call whatever the
            ' flag, so only the level alarm group is ever left visible by this method. This
            ' matches the summary, which reports level thresholds only.
            GroupBoxTemperatureAlarm.Visible = False
            GroupBoxCondictivityAlarm.Visible = False

            LevelPeriod.Enabled = bIsAlarmEnable
            MaskTextBoxAlarmPeriod.Enabled = bIsAlarmEnable
        Catch Exp As Exception
            FormMain.LogExceptionInfo(Exp)
        End Try
    End Sub

    'Description : closing of test setup wizard


    ''' <summary>
    ''' Handler of the close box or OK button.
    ''' </summary>


    Private Sub PictureBoxClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.Click
        ' The status bar is cleared before the wizard is torn down, so no message from the wizard
        ' remains on the main form.
        FormMain.SetStatusBarText("", FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
        CloseTestSetupWizard()
    End Sub

    ''' <summary>
    ''' Clears the container and resets the tab image to 0. The home screen state is restored only
    ''' when the main form is not on the graph screen, so an open graph view keeps its screen type.
    ''' ShowHomeScreen and ManageViewAndGraphButton run in both cases.
    ''' </summary>
    Private Sub CloseTestSetupWizard()
        Try
            FormMainContainer.ClearContainer()
            FormMain.SetTabViewBackImage(0)

            If FormMain.eScreenType <> FormMain.ScreenType.Graph_Screen Then
                FormMain.eScreenType = FormMain.ScreenType.Home_Screen

                ' The list view button is enabled only for four or fewer transducers. For example,
                ' 4 transducers enable it and 5 disable it.
                If FormMain.Common.TransducerList.Count > 4 Then
                    FormMain.ButtonListView.Enabled = False
                Else
                    FormMain.ButtonListView.Enabled = True
                End If
            End If
            FormMain.ShowHomeScreen()

            FormMain.ManageViewAndGraphButton()
        Catch Exp As Exception
            FormMain.LogExceptionInfo(Exp)
        End Try

    End Sub

    Private Sub ButtonAddTest_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAddTest.Click
        Try
            ' The dialog is filled for the currently selected transducer before it is shown, so
            ' m_nTransducerIndex must already be valid here.
            FormAddTest.PopulateAvailableTests(m_nTransducerIndex)

            Dim DlgResult As DialogResult
            DlgResult = FormAddTest.ShowDialog()

            If DlgResult = Windows.Forms.DialogResult.OK Then
                Dim AvailableTests As List(Of Integer)
                AvailableTests = FormAddTest.GetAvailableTests()
                ' The transducer entry is read out, changed and then written back into the list at
                ' the end. If Transducer is a structure, the list indexer returns a copy, and
                ' without the write-back the DownlodableTests changes would be lost.
                Dim XducerInfo As Common.Transducer = FormMain.Common.TransducerList(m_nTransducerIndex)
                ComboBoxTestCode.Items.Clear()
                For Each test As Integer In AvailableTests
                    ComboBoxTestCode.Items.Add("T" & test)
                    ' Test numbers are 1-based and the array is 0-based, so test 3 is stored in
                    ' slot 2 with value 3. The combo box shows it as "T3".
                    XducerInfo.DownlodableTests(test - 1) = test
                Next
                FormMain.Common.TransducerList(m_nTransducerIndex) = XducerInfo

                ' With no available tests a placeholder item is added. The next check therefore
                ' always finds at least one item and selects index 0.
                If ComboBoxTestCode.Items.Count = 0 Then
                    ComboBoxTestCode.Items.Add("Test Limit Reached")
                End If
                If ComboBoxTestCode.Items.Count > 0 Then
                    ComboBoxTestCode.SelectedIndex = 0
                End If

                ' FormAddTest is disposed only after an OK result; a cancelled dialog is left
                ' undisposed for reuse.
                FormAddTest.Dispose()
            End If
        Catch Exp As Exception

            FormMain.LogExceptionInfo(Exp)
        End Try
    End Sub

    'Description : To end Active test
    ''' <summary>
    ''' To End Active test
    ''' </summary>
    Private Sub ButtonEndActiveTest_Click(sender As System.Object, e As System.EventArgs) Handles ButtonEndActiveTest.Click
        Try
            ' The confirmation text is the stop-test prompt, the active test number for this
            ' transducer and the are-you-sure text, e.g. "... 2. ...". Only an OK result from
            ' FormMessage, the Yes button, continues.
            If FormMessage.ShowMessageBox(LangDef.LoadString("StopActiveTestConfirmTxt") & " " & m_nActiveTestNo(m_nTransducerIndex).ToString() & ". " & LangDef.LoadString("RUSureTxt"), LangDef.LoadString("TestTxt"), LangDef.LoadString("YesTxt"), LangDef.LoadString("NoTxt"), True, "") = Windows.Forms.DialogResult.OK Then
                Dim nActiveTestNo As Integer
                Dim strTransducerName As String

                ' The button is left disabled after the test has been ended; nothing in this
                ' handler enables it again.
                ButtonEndActiveTest.Enabled = False
                FormWait.ShowWaitDialog()

                ' AutoLogParam is reset to defaults before the summary fetch, so no value from a
                ' previous wizard session can leak into the summary fields filled below.
                FormMain.Common.AutoLogParam.InitDeafult()

                nActiveTestNo = CInt(m_nActiveTestNo(m_nTransducerIndex))
                ' The active test number is 1-based, so test 2 is read from position 1 of the
                ' transducer's tests. The end time is recorded only when that test is still
                ' Active, so a test that already ended keeps its stored end time.
                If FormMain.Common.TransducerList(m_nTransducerIndex)(nActiveTestNo - 1).TestStatus = Common.LogStatus.Active Then
                    FormMain.SetTestEndTime(m_nTransducerIndex, nActiveTestNo)
                End If

                FormMain.GetTestSummaryThroughEndActive(m_nTransducerIndex, CStr(nActiveTestNo))

                strTransducerName = ""
                ' The display name is "Site: Name" when a site name exists, e.g. "North: X1", and
                ' just the transducer name when the site name is empty.
                strTransducerName = FormMain.Common.TransducerList(m_nTransducerIndex).SiteName
                If (strTransducerName <> "") Then
                    strTransducerName = FormMain.Common.TransducerList(m_nTransducerIndex).SiteName & ": " & FormMain.Common.TransducerList(m_nTransducerIndex).TransducerName
                Else
                    strTransducerName = FormMain.Common.TransducerList(m_nTransducerIndex).TransducerName
                End If

                ' The summary page must be shown before its labels are filled.
                ' GenarateSummaryForEndActive only sets text and visibility on controls that
                ' DisplaySummary has just made visible.
                DisplaySummary()

                GenarateSummaryForEndActive(strTransducerName)


                FormWait.CloseWaitDialog()

                FormMain.SetStatusBarText("", FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
            End If

        Catch Exp As Exception
            FormMain.LogExceptionInfo(Exp)
        End Try

    End Sub

    ''' <summary>
    ''' Hides the settings and advanced settings pages and shows the summary page. Its Previous,
    ''' Save and Start Test buttons are disabled, so the summary can only be viewed. Exceptions here
    ''' are caught and discarded without logging.
    ''' </summary>
    Public Sub DisplaySummary()
        Try
            '' Summary page enabled
            IxriniaGroupBoxSettings.Visible = False
            IxriniaGroupBoxAdvanceSettings.Visible = False
            IxriniaGroupBoxSummary.Visible = True

            btnSummaryPrevious.Enabled = False
            btnSummarySaveTest.Enabled = False
            btnSummaryDownloadTest.Enabled = False

        Catch Exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds every summary label from FormMain.Common.AutoLogParam, so the values must be loaded
    ''' there before the call. The label captions for the measurements reuse the texts of the
    ''' wizard's measurement checkboxes.
    ''' </summary>
    Public Sub GenarateSummaryForEndActive(Optional ByVal strXducerName As String = "")
        Dim nCount As Integer
        Try
            LabelTransducerName.Text = LangDef.LoadString("TransducerNameTxt")
            LabelTransducerName.Text = LabelTransducerName.Text & " : "
            nCount = 0
            ' When any transducers are connected, the names of the checked entries in CheckBoxList
            ' are listed and strXducerName is ignored. For example, with A and C checked the label
            ' ends ": A,C". The passed name is used only when ConnectedTransducer is 0.
            If ConnectedTransducer > 0 Then
                For nCount = 0 To ConnectedTransducer - 1
                    If CheckBoxList(nCount).Checked = True Then
                        LabelTransducerName.Text = LabelTransducerName.Text & CheckBoxList(nCount).Text & ","
                    End If
                Next
                ' Trim removes commas at both ends, but the text always starts with the caption
                ' and " : ", so in practice only the trailing comma goes.
                LabelTransducerName.Text = LabelTransducerName.Text.Trim(","c)
            Else
                LabelTransducerName.Text = LabelTransducerName.Text & strXducerName
            End If
            LabelLogNameSummary.Text = LangDef.LoadString("LogName:Txt") & FormMain.Common.AutoLogParam.TestCode
            LabelLogNameSummary.Text = LabelLogNameSummary.Text & "-" & FormMain.Common.AutoLogParam.TestName

            LabelMeasureParameterSummary.Text = LangDef.LoadString("MeasureParameter:Txt")
            ' Each enabled measurement adds its checkbox caption and a comma. For example,
            ' pressure and temperature give "...Level,Temperature," before TrimEnd removes the
            ' last comma. With no measurement enabled, only the caption remains.
            If FormMain.Common.AutoLogParam.PressureMeasurement Then
                LabelMeasureParameterSummary.Text = LabelMeasureParameterSummary.Text + CheckBoxlevel.Text & ","
            End If

            If FormMain.Common.AutoLogParam.TemperatureMeasurement Then
                LabelMeasureParameterSummary.Text = LabelMeasureParameterSummary.Text + CheckBoxTemperature.Text & ","
            End If

            If FormMain.Common.AutoLogParam.SupplyVoltMeasurement Then
                LabelMeasureParameterSummary.Text = LabelMeasureParameterSummary.Text + CheckBoxBatteryVolt.Text & ","
            End If

            If FormMain.Common.AutoLogParam.ExternalSupplyVoltMeasurement Then
                LabelMeasureParameterSummary.Text = LabelMeasureParameterSummary.Text + CheckBoxSupplyVoltage.Text & ","
            End If

            If FormMain.Common.AutoLogParam.ConductivityMeasurement Then
                LabelMeasureParameterSummary.Text = LabelMeasureParameterSummary.Text & CheckBoxConductivity.Text & ","
            End If

            LabelMeasureParameterSummary.Text = LabelMeasureParameterSummary.Text.TrimEnd(","c)
            LabelStarttimeSummary.Text = LangDef.LoadString("StartTime:Txt")
            LabelStarttimeSummary.Text = LabelStarttimeSummary.Text & FormMain.Common.AutoLogParam.StartTime

            LabelEndTimeSummary.Text = LangDef.LoadString("EndTime:Txt")
            LabelEndTimeSummary.Text = LabelEndTimeSummary.Text & FormMain.Common.AutoLogParam.EndTime

            LabelScanTypeSummary.Text = LangDef.LoadString("ScanTypeTxt") & " : "
            LabelScanTypeSummary.Text = LabelScanTypeSummary.Text & FormMain.Common.AutoLogParam.ScanType.ToString()

            If CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en" Then
                LabelPeriodSummary.Text = "Period (dd_HH:mm:ss.ss)"
            Else
                LabelPeriodSummary.Text = "Period (dd_HH:mm:ss,ss)"
            End If

            LabelPeriodSummary.Text = LabelPeriodSummary.Text & FormMain.Common.AutoLogParam.Period
            ' Linear average shows only the average count. Event based shows the delta, the event
            ' parameter and the default scan count. Any other scan type hides all three labels.
            If FormMain.Common.AutoLogParam.ScanType = Common.ScanType.Linear_Average Then

                LabelAverageCountPlusDeltaSummary.Text = LangDef.LoadString("AverageCount:Txt")
                LabelAverageCountPlusDeltaSummary.Text = LabelAverageCountPlusDeltaSummary.Text & FormMain.Common.AutoLogParam.AverageCount.ToString()

                LabelAverageCountPlusDeltaSummary.Visible = True
                LabelDefaultScanSummary.Visible = False
                LabelEventParam.Visible = False
            ElseIf FormMain.Common.AutoLogParam.ScanType = Common.ScanType.EventBased Then
                LabelAverageCountPlusDeltaSummary.Text = LangDef.LoadString("DeltaTxt") & " : "
                LabelAverageCountPlusDeltaSummary.Text = LabelAverageCountPlusDeltaSummary.Text & FormMain.Common.AutoLogParam.Delta.ToString()

                ' Any event parameter other than exactly "Level" is shown as Temperature,
                ' including an empty value.
                If FormMain.Common.AutoLogParam.EventParam = "Level" Then
                    LabelEventParam.Text = "Event Param:"
                    LabelEventParam.Text = LabelEventParam.Text & " Level"
                Else
                    LabelEventParam.Text = "Event Param:"
                    LabelEventParam.Text = LabelEventParam.Text & " Temperature"
                End If


                LabelDefaultScanSummary.Text = LangDef.LoadString("DefaultScan:Txt")
                LabelDefaultScanSummary.Text = LabelDefaultScanSummary.Text & FormMain.Common.AutoLogParam.DefaultScans.ToString()

                LabelAverageCountPlusDeltaSummary.Visible = True
                LabelEventParam.Visible = True
                LabelDefaultScanSummary.Visible = True
            Else
                LabelAverageCountPlusDeltaSummary.Visible = False
                LabelDefaultScanSummary.Visible = False
                LabelEventParam.Visible = False
            End If

            ' The broadcast and memory wrap flags are shown through ToString, so they appear as
            ' "True" or "False".
            LabelBroadcastNormalEnable.Text = LangDef.LoadString("BroadcastNormalEnableTxt") + " " + FormMain.Common.AutoLogParam.bBroadcastNormalLog.ToString()
            LabelBroadcastAlarmEnable.Text = LangDef.LoadString("BroadcastAlarmEnableTxt") + " " + FormMain.Common.AutoLogParam.bBroadcastAlarmLog.ToString()
            LabelMemoryWrapEnable.Text = LangDef.LoadString("MemoryWrapEnableTxt") + " " + FormMain.Common.AutoLogParam.bMemoryWrap.ToString()
            ' The alarm scan flag is compared with 1, so only the value 1 shows "True"; 0 or any
            ' other value shows "False".
            If FormMain.Common.AutoLogParam.bAlarmScanEnable = 1 Then
                LabelAlarmScanEnable.Text = LangDef.LoadString("AlarmScanning:Txt") + " True"
            Else
                LabelAlarmScanEnable.Text = LangDef.LoadString("AlarmScanning:Txt") + " False"
            End If
            LabelAlarmPeriod.Text = LangDef.LoadString("AlarmPeriodTxt") + " " + FormMain.Common.AutoLogParam.AlarmScanPeriod


            ' Only the level alarm and warning thresholds are summarized, matching the settings
            ' page, where only the level alarm group stays visible.
            LabelHighAlarm_PTC.Text = LangDef.LoadString("HighAlarm:Txt") + " " + FormMain.Common.AutoLogParam.LevelAlarmHi.ToString()
            LabelLowAlarm_PTC.Text = LangDef.LoadString("LowAlarm:Txt") + " " + FormMain.Common.AutoLogParam.LevelAlarmLo.ToString()
            LabelHighWarn_PTC.Text = LangDef.LoadString("HighWarn:Txt") + " " + FormMain.Common.AutoLogParam.LevelWarnHi.ToString()
            LabelLowWarn_PTC.Text = LangDef.LoadString("LowWarn:Txt") + " " + FormMain.Common.AutoLogParam.LevelWarnLo.ToString()
        Catch Exp As Exception
            FormMain.LogExceptionInfo(Exp)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the given start and end times in AutoLogParam as text. GenarateSummaryForEndActive
    ''' appends these exact strings to its start and end labels, so this must run before that method
    ''' to affect the summary.
    ''' </summary>
    Public Sub UpdateStartAndEndTime(ByVal strStartTime As String, ByVal strEndTime As String)
        FormMain.Common.AutoLogParam.StartTime = strStartTime
        FormMain.Common.AutoLogParam.EndTime = strEndTime
    End Sub


#End Region

#Region "Events"

#End Region

End Class
