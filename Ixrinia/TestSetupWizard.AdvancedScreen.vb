Imports System.IO

Partial Public Class TestSetupWizard
    Inherits System.Windows.Forms.Form

#Region "Update Test Wizard"

    ''' <summary>
    ''' Update the the wizzard screen(Add or Edit Test) to the values from the device structure
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateTestWizard()
        Try
            Dim strTemporary() As String
            Dim strEnd() As String
            ComboBoxTestCode.SelectedText = FormMain.Common.AutoLogParam.TestCode
            TextBoxTestName.Text = FormMain.Common.AutoLogParam.TestName

            '''''''''''''''''''''''''''''''''''''''''''''
            'Measure settings - The settings should
            'Reflects the config setup settings
            CheckBoxlevel.Checked = FormMain.Common.AutoLogParam.PressureMeasurement
            CheckBoxTemperature.Checked = FormMain.Common.AutoLogParam.TemperatureMeasurement
            CheckBoxBatteryVolt.Checked = FormMain.Common.AutoLogParam.SupplyVoltMeasurement
            '''''''''''''''''''''''''''''''''''''''''''''

            'Start Time
            strTemporary = FormMain.Common.AutoLogParam.StartTime.Split("_"c)
            ' StartTime is stored as date and time joined by "_". Without an underscore the
            ' pickers keep whatever they showed before.
            If strTemporary.Length > 1 Then
                Me.DateTimePickStartDate.Text = strTemporary(0)
                Me.DateTimePickStartTime.Text = strTemporary(1)
            End If

            'End time
            strEnd = FormMain.Common.AutoLogParam.EndTime.Split("_"c)
            ' EndTime uses the same "_" format. An empty or malformed value hides both pickers
            ' behind panels and marks the end time blank.
            If strEnd.Length > 1 Then
                m_bIsEndTimeBlank = False
                Try
                    Me.DateTimePickEndDate.Text = strEnd(0)
                    Me.DateTimePickEndTime.Text = strEnd(1)
                    Me.PanelHideEndDate.Visible = False
                    Me.PanelHideEndTime.Visible = False
                Catch Ex As Exception
                    'Setting end time from log into the date and time pickers generates exception 
                    'when there is a illegal characters present in test end field, set the end time 
                    'as blank so that it won't get stored in the test file.
                    FormMain.Common.AutoLogParam.EndTime = ""
                    Me.PanelHideEndDate.Visible = True
                    Me.PanelHideEndTime.Visible = True
                    m_bIsEndTimeBlank = True
                End Try
            Else
                Me.PanelHideEndDate.Visible = True
                Me.PanelHideEndTime.Visible = True
                m_bIsEndTimeBlank = True
            End If

            ' ScanType is used directly as the list index. A value out of range throws, and the
            ' outer Catch then skips every field set after it.
            ComboBoxScanType.SelectedIndex = FormMain.Common.AutoLogParam.ScanType
            TextBoxAverageCount.Text = FormMain.Common.AutoLogParam.AverageCount
            MaskedTextBoxPeriod.Text = FormMain.Common.AutoLogParam.Period

            TextBoxDelta.Text = FormMain.Common.AutoLogParam.Delta
            TextBoxDefaultScan.Text = FormMain.Common.AutoLogParam.DefaultScans
            ' Any EventParam other than "Level", including an empty one, selects Temperature.
            If FormMain.Common.AutoLogParam.EventParam = "Level" Then
                RadioButtonLevel.Checked = True
            Else
                RadioButtonTemperature.Checked = True
            End If
        Catch Ex As Exception
            FormMain.LogExceptionInfo(Ex)
        End Try
    End Sub

#End Region

#Region "Save Test"

    Public Sub SaveTestIntoFile()
        Try
            ' The shared structure is updated before the dialog opens, so it holds the screen
            ' values even if the user cancels the save.
            UpdateTestStructure() 'FormMain.AutoLogParam's values are updated with test wizard screen values

            If Not Directory.Exists(FormMain.m_strConfiguredTestFolderPath) Then
                Directory.CreateDirectory(FormMain.m_strConfiguredTestFolderPath)
            End If

            ' Create a new instance of the SaveFileDialog control.
            Dim OutputFileDialog As New System.Windows.Forms.SaveFileDialog
            ' Set the filtering options and the filter property.
            With OutputFileDialog
                .Filter = "XML File (*.xml)|*.xml|All files (*.*)|*.*"
                .FilterIndex = 1
                ' Set the dialogue title.
                .Title = "Save File Dialog"
                .InitialDirectory = FormMain.m_strConfiguredTestFolderPath
            End With

            ' Call the ShowDialog method to show the dialog box.
            If OutputFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim ObjWriteXMLS As New ReadWriteGraphSettingsXML

                Dim FileInfo As IO.FileInfo

                FileInfo = New IO.FileInfo(OutputFileDialog.FileName)
                Dim FileName As Object = FileInfo.Name

                Try
                    If File.Exists(OutputFileDialog.FileName) Then
                        File.Delete(OutputFileDialog.FileName)
                    Else
                        ' Only a new file name gets the "TestSetup_" prefix. Choosing a new
                        ' "run1.xml" writes "TestSetup_run1.xml" in the same folder. Choosing an
                        ' existing file deletes it and rewrites it under the same name. Errors
                        ' from the check or the delete are ignored and writing still goes ahead.
                        FileName = "TestSetup_" + FileName
                    End If
                Catch ex As Exception

                End Try

                'Generating user path
                FileInfo = New IO.FileInfo(FileInfo.DirectoryName + "\" + FileName)
                ObjWriteXMLS.WriteAutoLogSettingsToXML(FileInfo.FullName)
                'update values in id-fields in user-wizard 
                UpdateTestWizard()

            End If
        Catch Ex As Exception
            FormMain.LogExceptionInfo(Ex)
        End Try
    End Sub

#End Region

#Region "Transducer Selection Handling"

    'MouseUp event handler of the CheckBoxAllTransducer control
    Private Sub CheckBoxAllTransducer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxAllTransducer.MouseUp
        CheckedAllTranducerCheckedBox(CheckBoxAllTransducer.Checked)
        editComboBoxForVacentTest()
    End Sub

    'MouseUp event handler for the CheckBoxTransducer controls
    Private Sub CheckBoxTransducer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxTransducer16.MouseUp, CheckBoxTransducer14.MouseUp, CheckBoxTransducer15.MouseUp, CheckBoxTransducer13.MouseUp, CheckBoxTransducer11.MouseUp, CheckBoxTransducer12.MouseUp, CheckBoxTransducer10.MouseUp, CheckBoxTransducer8.MouseUp, CheckBoxTransducer9.MouseUp, CheckBoxTransducer7.MouseUp, CheckBoxTransducer5.MouseUp, CheckBoxTransducer6.MouseUp, CheckBoxTransducer4.MouseUp, CheckBoxTransducer2.MouseUp, CheckBoxTransducer3.MouseUp, CheckBoxTransducer1.MouseUp
        Try
            Dim index As Integer
            Dim myCheckBox As CheckBox
            index = 0
            myCheckBox = CType(sender, System.Windows.Forms.CheckBox)

            If myCheckBox.Checked = False Then
                CheckBoxAllTransducer.Checked = False
            Else

                For index = 0 To ConnectedTransducer - 1
                    If CheckBoxList.Item(index).Checked = False Then
                        CheckBoxAllTransducer.Checked = False
                        Exit For
                    End If
                Next index

                'This piece of code handles where CheckBoxAllTranducer get checked automatically on clicking on the last unchecked transducer
                If index = ConnectedTransducer Then
                    CheckBoxAllTransducer.Checked = True
                End If
            End If

            editComboBoxForVacentTest()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    'Select all the check boxes in list if checked parameter is true
    'other wise un check the check boxes
    Public Sub CheckedAllTranducerCheckedBox(ByVal Checked As Boolean)
        Try
            Dim nTransCounter As Integer
            For nTransCounter = 0 To FormMain.Common.TransducerList.Count - 1
                CheckBoxList.Item(nTransCounter).Checked = Checked
            Next nTransCounter
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

#End Region

#Region "Measuremnet Selection"

    ''' <summary>
    ''' Mouse up event handler of the CheckBoxAllMeasure
    ''' which select or deselect all the measurment checkboxes based on its status
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CheckBoxAllMeasure_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxAllMeasure.MouseUp
        Try
            CheckBoxlevel.Checked = CheckBoxAllMeasure.Checked

            CheckBoxTemperature.Checked = CheckBoxAllMeasure.Checked

            ' Conductivity is changed only when the current transducer supports it.
            If m_IsCondSprtByCurTrans Then
                CheckBoxConductivity.Checked = CheckBoxAllMeasure.Checked
            End If

            CheckBoxBatteryVolt.Checked = CheckBoxAllMeasure.Checked

            CheckBoxSupplyVoltage.Checked = CheckBoxAllMeasure.Checked
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Mouse up event handler for all the measurment checkbox
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CheckBoxMeasurement_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxTemperature.MouseUp, CheckBoxConductivity.MouseUp, CheckBoxlevel.MouseUp, CheckBoxBatteryVolt.MouseUp, CheckBoxSupplyVoltage.MouseUp
        Try
            ' Conductivity counts as checked when the current transducer does not support it, so
            ' the All box can still become checked.
            If CheckBoxlevel.Checked AndAlso CheckBoxTemperature.Checked AndAlso CheckBoxBatteryVolt.Checked _
                AndAlso (CheckBoxConductivity.Checked OrElse (m_IsCondSprtByCurTrans = False)) _
                AndAlso CheckBoxSupplyVoltage.Checked Then
                CheckBoxAllMeasure.Checked = True
            Else
                CheckBoxAllMeasure.Checked = False
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' If "." symbol dotcount more than 1, that key should be handled.
    ''' Call the checkinputvalue sub to disable the alphapets
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxDelta.KeyPress, TextBoxAverageCount.KeyPress, TextBoxDefaultScan.KeyPress
        Try
            ' The first "." in a box is accepted by returning early. A second "." falls through to
            ' CheckInputValue, which rejects it as a non-digit.
            If e.KeyChar.ToString = "." Then
                Dim dotFound As Boolean = False
                Dim _Tb As TextBox = CType(sender, TextBox)
                Dim ss As String = _Tb.Text
                For Each c As Char In ss
                    If c = "." Then
                        dotFound = True
                        Exit For
                    End If
                Next
                If dotFound = False Then
                    Return
                End If 'if key is "." and no dot is present yet then return other wise call CheckInputValue().
            End If
            CheckInputValue(e)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The Key is handled if it is not a between 0 to 9 OR backspace key is pressed
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CheckInputValue(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            ' Only digits and Backspace pass; letters, minus signs and a second dot are swallowed
            ' by setting Handled.
            If (e.KeyChar < "0" OrElse e.KeyChar > "9") Then
                If Not e.KeyChar = ChrW(Keys.Back) Then
                    e.Handled = True
                End If
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update the checkbox list
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateCheckBoxList()
        Try
            ' Order matters: position n holds CheckBoxTransducer(n+1), and the loops reading this
            ' list match it to the (n+1)th connected transducer.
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
        Catch Ex As Exception
            FormMain.LogExceptionInfo(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the click event of the Previous button of the setup wizard.
    ''' Shows the setup wizard screen.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButtonBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvanceSettingsPrevious.Click
        'Convert the ALarm value which user entered acording to the unit selected by the user into PSI (As Transducer takes value in PSI)
        ConvertAlarmTextToPSIAndStore()

        'The status bar text should remain empty whereever setup wizard screen is visible
        FormMain.SetStatusBarText("", FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)

        Me.IxriniaGroupBoxAdvanceSettings.Visible = False
        Me.IxriniaGroupBoxSettings.Visible = True
    End Sub

    ''' <summary>
    ''' Handles the Click event of the the Next button on the Advanced Settings page
    ''' The Summary screen is displayed on clicking Next, it also display the overlaped test warning message if applicable
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButtonAdvanceSettingsNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvanceSettingsNext.Click
        Try
            Dim bIsOverlapedTest, bIsError As Boolean
            Dim strMessage As String
            Dim nCheckBxCounter, nTestNo, TransducerCounter As Integer

            'Convert the ALarm value which user entered acording to the unit selected by the user into PSI (As transducer takes value in PSI)
            ConvertAlarmTextToPSIAndStore()

            'Update values in structure
            UpdateTestStructure()

            bIsOverlapedTest = False
            nTestNo = -1

            'From test no.
            Try
                ' Trim removes every leading and trailing "T", so "T12" gives 12. A missing
                ' selection or a non-numeric code throws here, and the summary page is not shown.
                nTestNo = System.Convert.ToInt32(ComboBoxTestCode.Items(ComboBoxTestCode.SelectedIndex).ToString.Trim(New Char() {"T"c}))
            Catch ex As Exception
                FormMain.LogExceptionInfo(ex)
                Exit Sub
            End Try

            nCheckBxCounter = 0
            'Loop for overlaped starttime test found then overlaped warning error
            For TransducerCounter = 0 To FormMain.Common.TransducerList.Count - 1
                'Only connected transducers have a checkbox
                If FormMain.Common.TransducerList.Item(TransducerCounter).Connected = True Then
                    'Check Checkbox is Checked Or not
                    If Me.CheckBoxList.Item(nCheckBxCounter).Checked Then
                        bIsError = FormMain.IsTestOverlapped(TransducerCounter, nTestNo)
                        If bIsError Then
                            strMessage = LangDef.LoadString("OverlappedTxt") + " " + LangDef.LoadString("ForTxt") + FormMain.Common.TransducerList.Item(TransducerCounter).TransducerName
                            'Display warning on status bar
                            Call FormMain.SetStatusBarText(strMessage, FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                            bIsOverlapedTest = True
                            ' Only the first overlapping selected transducer is reported, and the
                            ' wizard stays on this page until no selected transducer overlaps.
                            Exit For
                        Else
                            'The status bar text should remain empty whereever setup wizard screen is visible
                            Call FormMain.SetStatusBarText("", FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
                        End If
                    End If
                    'increment only if transducer is connected
                    nCheckBxCounter = nCheckBxCounter + 1
                End If
            Next TransducerCounter
            If bIsOverlapedTest Then
                Exit Sub
            End If

            'Shows the summary screen
            Me.IxriniaGroupBoxAdvanceSettings.Visible = False
            Me.IxriniaGroupBoxSummary.Visible = True
            ' This tells the summary page's Previous button to return here rather than to the
            ' first settings page.
            m_bIsAdvanceScreen = True
            GenarateSummaryDetails("")
        Catch Ex As Exception
            FormMain.LogExceptionInfo(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Convert the Alarm value which user entered acording to the user unit to PSI (As transducer tacks value in PSI), 
    ''' e.g. for m the value is divided by 0.703266 to convert it into PSI
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ConvertAlarmTextToPSIAndStore()
        'If checkbox for enable alarm scan checked ONLY then ConvertIntoPSI()
        If CheckBoxEnableAlarmScan.Checked = True Then

            'Alarm value convert for LEVEL
            If Not TextLevelHighAlarm.Text = "" Then
                ' Values are read from the text boxes each time, not from the stored strings, so
                ' pressing Back and Next repeatedly never converts an already converted value
                ' again. When alarm scan is off nothing here runs, and the stored alarm strings
                ' keep their earlier values.
                FormMain.Common.m_AlarmForLevel.strLevelHighAlarmText = ConvertIntoPSI(TextLevelHighAlarm.Text)
            Else
                ' An empty box clears the stored value instead of converting it.
                FormMain.Common.m_AlarmForLevel.strLevelHighAlarmText = ""
            End If

            If Not TextLevelLowAlarm.Text = "" Then
                FormMain.Common.m_AlarmForLevel.strLevelLowAlarmText = ConvertIntoPSI(TextLevelLowAlarm.Text)
            Else
                FormMain.Common.m_AlarmForLevel.strLevelLowAlarmText = ""
            End If

            If Not TextLevelHighWarning.Text = "" Then
                FormMain.Common.m_AlarmForLevel.strLevelHighWarningText = ConvertIntoPSI(TextLevelHighWarning.Text)
            Else
                FormMain.Common.m_AlarmForLevel.strLevelHighWarningText = ""
            End If

            If Not TextLevelLowWarning.Text = "" Then
                FormMain.Common.m_AlarmForLevel.strLevelLowWarningText = ConvertIntoPSI(TextLevelLowWarning.Text)
            Else
                FormMain.Common.m_AlarmForLevel.strLevelLowWarningText = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' The unit match compares against localized LangDef strings, so m_strCurrLevelUnit must hold
    ''' the same text. Any unit not listed is returned unchanged, and so is any text that fails to
    ''' parse.
    ''' </summary>
    Public Function ConvertIntoPSI(ByVal strTemp As String) As String
        Try
            Dim dTemp As New Double
            Dim strFinalPSIValue As String = ""
            Dim strLevelCurrUnit As String = ""
            strLevelCurrUnit = m_strCurrLevelUnit

            Select Case strLevelCurrUnit
                Case LangDef.LoadString("psiTxt")
                    strFinalPSIValue = strTemp
                Case LangDef.LoadString("ftH2OTxt")
                    ' Double.Parse uses the current culture, so the decimal separator must match
                    ' the user's locale.
                    dTemp = Double.Parse(strTemp)
                    ' 23.073 ftH2O gives 10 psi.
                    dTemp = dTemp / 2.3073    '1psi=2.31ftH2Og
                    strFinalPSIValue = dTemp.ToString
                Case LangDef.LoadString("kPaTxt")
                    dTemp = Double.Parse(strTemp)
                    ' 100 kPa gives about 14.504 psi.
                    dTemp = dTemp / 6.8947574
                    strFinalPSIValue = dTemp.ToString
                Case LangDef.LoadString("cmH2OTxt")
                    dTemp = Double.Parse(strTemp)
                    ' The divisor is 100 times the mH2O one, so 703.266 cmH2O gives 10 psi.
                    dTemp = dTemp / 70.3266
                    strFinalPSIValue = dTemp.ToString
                Case LangDef.LoadString("mH2OTxt")
                    dTemp = Double.Parse(strTemp)
                    ' 10 mH2O gives about 14.219 psi.
                    dTemp = dTemp / 0.703266
                    strFinalPSIValue = dTemp.ToString
                Case LangDef.LoadString("mmH2OTxt")
                    dTemp = Double.Parse(strTemp)
                    dTemp = dTemp / 703.265
                    strFinalPSIValue = dTemp.ToString

                Case LangDef.LoadString("UserUnitTxt")
                    'If Level unit is user then value taken same as entered without converting it into PSI.
                    strFinalPSIValue = strTemp
                Case Else
                    strFinalPSIValue = strTemp
            End Select
            Return strFinalPSIValue
        Catch Ex As Exception
            Return strTemp
        End Try
    End Function

#Region "Document Test Button Click Event"

    ''' <summary>
    ''' Save test details to file
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButtonSaveTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSummarySaveTest.Click
        SaveTestIntoFile()
    End Sub

    ''' <summary>
    ''' Download test to tranducer
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButtonDownloadTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSummaryDownloadTest.Click
        btnSummaryDownloadTest.Enabled = False
        Dim nTestNo As Integer

        Try
            'Disables all the command phrases and Cancel button.
            'Because in Atomic Mode, User cannot do any job while test spawning is in progress.
            FormMain.EnableDeviceInteraction(FormMain.EnableDisableType.Disable)

            'Update values in structure
            UpdateTestStructure()

            'Convert test code into test No.
            nTestNo = System.Convert.ToInt32(ComboBoxTestCode.Items(ComboBoxTestCode.SelectedIndex).ToString.Trim(New Char() {"T"c}))

            FormMain.AddToLog("TestSetupwizard-> Test No = " & nTestNo.ToString)

            Call FormMain.TryDownload(nTestNo, m_nTransducerIndex, m_eTestConfigure)

            ' The completion message appears only if the transducer is still marked connected
            ' after TryDownload.
            If FormMain.Common.TransducerList.Item(m_nTransducerIndex).Connected = True Then
                Call FormMain.SetStatusBarText(LangDef.LoadString("DownloadCompleteTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
            End If
        Catch Ex As Exception
            FormMain.AddToLog("TestSetupwizard-> exception " & Ex.Message)
            FormMain.LogExceptionInfo(Ex)
        End Try

        'Enables all the command phrases on form.
        FormMain.EnableDeviceInteraction(FormMain.EnableDisableType.Enable)
    End Sub

#End Region

#Region "Advance Setting Button Click Event"

    Private Sub ButtonAdvanceSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdvanceSettings.Click
        Try
            Dim uiBdSyncReturnVal As UInt32
            Dim bIsTranducerSelected As Boolean
            Dim nTransCounter, nCheckBoxCounter As Integer

            'If masked text control is not ready for navigation i.e  incorrect value entered in masked text box do 
            'not allow to go to advance settings screen
            If Not m_bMaskedTextPeriodOK Then
                Exit Sub
            End If

            If Not IsScreenValid() Then
                Exit Sub
            End If

            bIsTranducerSelected = False
            'Count variable used to traverse through transducer list should be start at 0
            nTransCounter = 0
            For nTransCounter = 0 To FormMain.Common.TransducerList.Count - 1
                If FormMain.Common.TransducerList.Item(nTransCounter).Connected = True Then
                    ' This uses the same mapping as the overlap check on the Next button:
                    ' nCheckBoxCounter starts at 0 and advances only for connected transducers.
                    If CheckBoxList.Item(nCheckBoxCounter).Checked = True Then
                        bIsTranducerSelected = True
                        Exit For
                    End If
                    nCheckBoxCounter = nCheckBoxCounter + 1
                End If
            Next

            If bIsTranducerSelected = False Then
                FormMain.SetStatusBarText(LangDef.LoadString("NoTranducerSelectedTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                Exit Sub
            Else
                'show advanced settings screen only when at least one tranducer is selected
                'Check if all device's time are synchronized or not
                'If atleast one transducer's time is out of sync ask user to synchronize device time
                uiBdSyncReturnVal = 999

                ' Every connected transducer that is out of sync is offered a sync, whether or not
                ' it was selected. The advanced page opens whichever answer is given.
                For nTransCounter = 0 To FormMain.Common.TransducerList.Count - 1
                    If FormMain.Common.TransducerList.Item(nTransCounter).Connected Then
                        If Not FormMain.Common.TransducerList.Item(nTransCounter).IsSynchronized Then
                            ' A Cancel result is treated as declining the sync.
                            If (FormMessage.ShowMessageBox(FormMain.Common.TransducerList.Item(nTransCounter).TransducerName & " " & LangDef.LoadString("TimeNotSynchronozedTxt") & LangDef.LoadString("DoYouWantToSyncTxt"), LangDef.LoadString("TestTxt"), LangDef.LoadString("YesTxt"), LangDef.LoadString("NoTxt"), True, "") = DialogResult.Cancel) Then
                                uiBdSyncReturnVal = 1
                                FormMain.SetStatusBarText(FormMain.Common.TransducerList.Item(nTransCounter).TransducerName & " " & LangDef.LoadString("TimeNotSynchronozedTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Warning)
                            Else 'yes
                                'synchronize time
                                FormMain.SynchronizeDeviceDateTime(nTransCounter)
                                FormMain.SetStatusBarText(FormMain.Common.TransducerList.Item(nTransCounter).TransducerName & " " & LangDef.LoadString("TimeSynchronizedTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
                                uiBdSyncReturnVal = 0
                            End If
                        End If
                    End If
                Next nTransCounter
                Me.IxriniaGroupBoxSettings.Visible = False
                Me.IxriniaGroupBoxAdvanceSettings.Visible = True
                ' Broadcast logs are available only when the list holds at most one transducer,
                ' and Count includes disconnected ones.
                If FormMain.Common.TransducerList.Count > 1 Then
                    Me.GroupBroadcastLogs.Enabled = False
                Else
                    Me.GroupBroadcastLogs.Enabled = True
                End If
                Exit Sub
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
        Exit Sub
    End Sub

    ''' <summary>
    ''' Use for Changing the static Label Text according to the Unit Change.
    ''' </summary>
    ''' <param name="nTransIndex"></param>
    ''' <remarks></remarks>
    Public Sub UpdatelblStaticTest(ByVal nTransIndex As Integer)

        'Reset the Label.
        lblLevelHighAlarm.Text = "High Alarm"
        lblLevelLowAlarm.Text = "Low Alarm"
        lblLevelHighWarning.Text = "High Warning"
        lblLevelLowWarning.Text = "Low Warning"

        'Update the new unit after reset
        If CheckBoxEnableAlarmScan.Checked = True Then
            ' nTransIndex selects whose pressure unit labels the alarm boxes and drives
            ' ConvertIntoPSI. A user unit is shown and treated as psi.
            m_strCurrLevelUnit = FormMain.GetPressureUnit(FormMain.Common.TransducerList.Item(nTransIndex).Pressure.Unit)
            If m_strCurrLevelUnit = LangDef.LoadString("UserUnitTxt") Then
                m_strCurrLevelUnit = LangDef.LoadString("psiTxt")
            End If

            ' Appending works only because the labels were reset above; without the reset each
            ' call would add another "(In ...)" suffix.
            lblLevelHighAlarm.Text += " (In " & m_strCurrLevelUnit & ")"
            lblLevelLowAlarm.Text += " (In " & m_strCurrLevelUnit & ")"
            lblLevelHighWarning.Text += " (In " & m_strCurrLevelUnit & ")"
            lblLevelLowWarning.Text += " (In " & m_strCurrLevelUnit & ")"
        Else
            ' With alarm scan off the boxes are zeroed, while m_strCurrLevelUnit keeps its
            ' previous value.
            TextLevelHighAlarm.Text = "0"
            TextLevelLowAlarm.Text = "0"
            TextLevelHighWarning.Text = "0"
            TextLevelLowWarning.Text = "0"
        End If
    End Sub

    Private Sub ButtonSummaryPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSummaryPrevious.Click

        Try
            FormMain.SetStatusBarText("", FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)

            ' The flag is set by the Advanced Settings Next button; when it is False the summary
            ' was reached from the first settings page.
            If m_bIsAdvanceScreen Then
                'If summary screen opened while advance screen  
                IxriniaGroupBoxAdvanceSettings.Visible = True
                IxriniaGroupBoxSummary.Visible = False
                m_bIsAdvanceScreen = False
            Else
                'If Summary screen opened while editing test
                IxriniaGroupBoxSettings.Visible = True
                IxriniaGroupBoxSummary.Visible = False
            End If
        Catch Ex As Exception
            FormMain.LogExceptionInfo(Ex)
        End Try
    End Sub
#End Region

#Region "Enable/Disable Test setup controls"
    Private Sub EnableSetupWizard(ByVal bEnableAll As Boolean, ByVal bEnableAdd As Boolean)
        'called from menu "view"-->"testlist"

        ComboBoxTestCode.Enabled = True
        LabelTestCode.Enabled = True
        Try
            If Not bEnableAll Then
                ButtonBrowseCopyTest.Enabled = False
                ButtonCancel.Enabled = False
                ButtonAdvanceSettings.Enabled = False
                If Not bEnableAdd Then
                    ButtonAddTest.Enabled = False
                End If
                ' The combo text "Test Limit Reached" disables ending the active test. bEnableAdd
                ' matters only when bEnableAll is False, and then it can only turn the Add button
                ' off, never on.
                If ComboBoxTestCode.Text = "Test Limit Reached" Then
                    ButtonEndActiveTest.Enabled = False
                Else
                    ButtonEndActiveTest.Enabled = True
                End If

                ButtonNext.Enabled = False
                LabelCopyTestFrom.Enabled = False
                LabelTestName.Enabled = False
                LabelTransducer.Enabled = False

                GroupBoxSchedule.Enabled = False
                GroupBoxScanParameters.Enabled = False
                GroupBoxApplyTo.Enabled = False
                GroupBoxMeasure.Enabled = False
                TextBoxCopyFilePath.Enabled = False
                TextBoxTestName.Enabled = False

            Else
                ButtonBrowseCopyTest.Enabled = True
                ButtonCancel.Enabled = True
                ButtonAdvanceSettings.Enabled = True
                ButtonAddTest.Enabled = True
                ButtonEndActiveTest.Enabled = False
                ButtonNext.Enabled = True
                ComboBoxTransducer.Enabled = True
                LabelCopyTestFrom.Enabled = True
                LabelTestName.Enabled = True
                LabelTransducer.Enabled = True

                GroupBoxSchedule.Enabled = True
                GroupBoxScanParameters.Enabled = True
                GroupBoxApplyTo.Enabled = True
                GroupBoxMeasure.Enabled = True
                TextBoxCopyFilePath.Enabled = True
                TextBoxTestName.Enabled = True
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
#End Region

End Class
