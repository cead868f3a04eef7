' Manages the test-selection page of the setup wizard: choosing a transducer, building the list of
' test codes, laying out the transducer and measurement rows, validating the logging period, and
' showing unit-aware tooltips. m_nTransducerIndex holds the committed transducer and is shared by
' the transducer handler and the tooltip code. m_bChangeTransducerNameCheckBox is a guard that
' editComboBoxForVacentTest sets while it changes ComboBoxTransducer.SelectedIndex itself, so that
' the transducer handler ignores those changes. Any change of the test code calls
' DiasableOrEnbleControlForActiveTest, which finds the transducer's active test and passes the
' resulting enable flags to EnableSetupWizard. Index i in CheckBoxList is matched to the i-th
' connected entry of TransducerList, skipping disconnected ones.
Partial Public Class TestSetupWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Event handler for Transducer Select combo change 
    ''' Event is fired when index is changed.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ComboBoxTransducer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxTransducer.SelectedIndexChanged
        Try

            ' When the guard is True, editComboBoxForVacentTest is changing the selection itself,
            ' so the whole handler is skipped.
            If (m_bChangeTransducerNameCheckBox = False) Then
                If (ComboBoxTransducer.SelectedIndex = m_nTransducerIndex) Then
                    Return
                End If

                'If transducer is not connected then display message
                If FormMain.Common.TransducerList.Item(ComboBoxTransducer.SelectedIndex).Connected = False Then
                    ' A disconnected transducer is refused: its name is formatted into the status
                    ' bar message at fatal level, and the selection is put back.
                    FormMain.SetStatusBarText(String.Format(LangDef.LoadString("DisconnectedTxt"), FormMain.Common.TransducerList.Item(ComboBoxTransducer.SelectedIndex).TransducerName), FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                    ComboBoxTransducer.SelectedIndex = m_nTransducerIndex
                    Exit Sub
                End If

                ' From here on the new transducer is committed: its index and conductivity support
                ' are stored, the test is marked as new, and auto-log parameters go back to
                ' defaults before the name combo and controls are refreshed.
                m_nTransducerIndex = ComboBoxTransducer.SelectedIndex
                m_IsCondSprtByCurTrans = FormMain.Common.TransducerList.Item(m_nTransducerIndex).SupportConductivity
                m_eTestConfigure = Common.TestSetup.NewTest
                FormMain.Common.AutoLogParam.InitDeafult()
                'Set default values for Update Test Name combo box

                EditTestNameComboForNewTest(m_nTransducerIndex)


                UpdateControls()

                'Show Config page on main form
                FormMain.eScreenType = FormMain.ScreenType.Data_Screen
                ' Switches the main form to the data screen so that it matches the newly chosen
                ' transducer.
                FormMain.SetTabViewBackImage(FormMain.TabPageName.Data_Page)


            End If
        Catch ex As Exception
            ' Exceptions are logged and not rethrown, so any steps already done, such as the
            ' stored index, stay in effect.
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Event handler for Test Code combo change 
    ''' Event is fired when index is changed.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ComboBoxTestCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxTestCode.SelectedIndexChanged
        ' Recomputes the wizard's enable state for every change of test code, including the
        ' programmatic changes made in editComboBoxForVacentTest.
        DiasableOrEnbleControlForActiveTest()
    End Sub

    ''' <summary>
    ''' Change the size and placement of panel on screen
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetPannelLocationAndSize()
        Try
            ' Gives one PanelTrans1 height per connected transducer, e.g. rows 30 high with 4
            ' connected give 120. Every transducer row is assumed to be as tall as the first.
            PanelMain.Height = PanelTrans1.Height * ConnectedTransducer
            ' Five rows fit the five measurement panels stacked below: level, temperature,
            ' conductivity, battery and external supply.
            PanelMainMeasure.Height = PanelLevel.Height * 5

            ' Centres the check box vertically in its panel, giving panel/2 - box/2. For a panel
            ' 40 high and a box 17 high that is 20 - 8.5 = 11.5, and the conversion to Integer
            ' rounds it to 12 (halves go to the even value).
            CheckBoxAllMeasure.Location = New Point(CheckBoxAllMeasure.Location.X, PanelMeasure.Height / 2 - CheckBoxAllMeasure.Height / 2)
            CheckBoxlevel.Location = New Point(CheckBoxlevel.Location.X, PanelLevel.Height / 2 - CheckBoxlevel.Height / 2)
            ' Each panel is placed directly under the previous one at its Y plus its height.
            ' Because each step reads the location set just before it, the statement order must be
            ' kept.
            PanelTemperature.Location = New Point(PanelTemperature.Location.X, PanelLevel.Location.Y + PanelLevel.Height)
            CheckBoxTemperature.Location = New Point(CheckBoxTemperature.Location.X, PanelTemperature.Height / 2 - CheckBoxTemperature.Height / 2)

            PanelConductivity.Location = New Point(PanelConductivity.Location.X, PanelTemperature.Location.Y + PanelTemperature.Height)
            CheckBoxConductivity.Location = New Point(CheckBoxConductivity.Location.X, PanelConductivity.Height / 2 - CheckBoxConductivity.Height / 2)
            PanelBatteryVolt.Location = New Point(PanelBatteryVolt.Location.X, PanelConductivity.Location.Y + PanelConductivity.Height)
            CheckBoxBatteryVolt.Location = New Point(CheckBoxBatteryVolt.Location.X, PanelBatteryVolt.Height / 2 - CheckBoxBatteryVolt.Height / 2)

            PanelExternalSupplyVolt.Location = New Point(PanelExternalSupplyVolt.Location.X, PanelBatteryVolt.Location.Y + PanelBatteryVolt.Height)
            CheckBoxSupplyVoltage.Location = New Point(CheckBoxSupplyVoltage.Location.X, PanelExternalSupplyVolt.Height / 2 - CheckBoxSupplyVoltage.Height / 2)

            ' The scroll panel starts just below the name panel and is made 17 pixels wider than
            ' PanelMain.
            PanelMainScroll.Location = New Point(PanelMainScroll.Location.X, PanelName.Location.Y + PanelName.Height)
            PanelMainScroll.Width = PanelMain.Width + 17

            CheckBoxTransducer1.Location = New Point(CheckBoxTransducer1.Location.X, PanelTrans1.Height / 2 - CheckBoxTransducer1.Height / 2)
            ' All sixteen transducer rows are chained the same way whatever the connected count;
            ' the count only affects PanelMain's height above.
            PanelTrans2.Location = New Point(PanelTrans2.Location.X, PanelTrans1.Location.Y + PanelTrans1.Height)
            CheckBoxTransducer2.Location = New Point(CheckBoxTransducer2.Location.X, PanelTrans2.Height / 2 - CheckBoxTransducer2.Height / 2)
            PanelTrans3.Location = New Point(PanelTrans3.Location.X, PanelTrans2.Location.Y + PanelTrans2.Height)
            CheckBoxTransducer3.Location = New Point(CheckBoxTransducer3.Location.X, PanelTrans3.Height / 2 - CheckBoxTransducer3.Height / 2)
            PanelTrans4.Location = New Point(PanelTrans4.Location.X, PanelTrans3.Location.Y + PanelTrans3.Height)
            CheckBoxTransducer4.Location = New Point(CheckBoxTransducer4.Location.X, PanelTrans4.Height / 2 - CheckBoxTransducer4.Height / 2)
            PanelTrans5.Location = New Point(PanelTrans5.Location.X, PanelTrans4.Location.Y + PanelTrans4.Height)
            CheckBoxTransducer5.Location = New Point(CheckBoxTransducer5.Location.X, PanelTrans5.Height / 2 - CheckBoxTransducer5.Height / 2)
            PanelTrans6.Location = New Point(PanelTrans6.Location.X, PanelTrans5.Location.Y + PanelTrans5.Height)
            CheckBoxTransducer6.Location = New Point(CheckBoxTransducer6.Location.X, PanelTrans6.Height / 2 - CheckBoxTransducer6.Height / 2)
            PanelTrans7.Location = New Point(PanelTrans7.Location.X, PanelTrans6.Location.Y + PanelTrans6.Height)
            CheckBoxTransducer7.Location = New Point(CheckBoxTransducer7.Location.X, PanelTrans7.Height / 2 - CheckBoxTransducer7.Height / 2)
            PanelTrans8.Location = New Point(PanelTrans8.Location.X, PanelTrans7.Location.Y + PanelTrans7.Height)
            CheckBoxTransducer8.Location = New Point(CheckBoxTransducer8.Location.X, PanelTrans8.Height / 2 - CheckBoxTransducer8.Height / 2)
            PanelTrans9.Location = New Point(PanelTrans9.Location.X, PanelTrans8.Location.Y + PanelTrans8.Height)
            CheckBoxTransducer9.Location = New Point(CheckBoxTransducer9.Location.X, PanelTrans9.Height / 2 - CheckBoxTransducer9.Height / 2)
            PanelTrans10.Location = New Point(PanelTrans10.Location.X, PanelTrans9.Location.Y + PanelTrans9.Height)
            CheckBoxTransducer10.Location = New Point(CheckBoxTransducer10.Location.X, PanelTrans10.Height / 2 - CheckBoxTransducer10.Height / 2)
            PanelTrans11.Location = New Point(PanelTrans11.Location.X, PanelTrans10.Location.Y + PanelTrans10.Height)
            CheckBoxTransducer11.Location = New Point(CheckBoxTransducer11.Location.X, PanelTrans11.Height / 2 - CheckBoxTransducer11.Height / 2)
            PanelTrans12.Location = New Point(PanelTrans12.Location.X, PanelTrans11.Location.Y + PanelTrans11.Height)
            CheckBoxTransducer12.Location = New Point(CheckBoxTransducer12.Location.X, PanelTrans12.Height / 2 - CheckBoxTransducer12.Height / 2)
            PanelTrans13.Location = New Point(PanelTrans13.Location.X, PanelTrans12.Location.Y + PanelTrans12.Height)
            CheckBoxTransducer13.Location = New Point(CheckBoxTransducer13.Location.X, PanelTrans13.Height / 2 - CheckBoxTransducer13.Height / 2)
            PanelTrans14.Location = New Point(PanelTrans14.Location.X, PanelTrans13.Location.Y + PanelTrans13.Height)
            CheckBoxTransducer14.Location = New Point(CheckBoxTransducer14.Location.X, PanelTrans14.Height / 2 - CheckBoxTransducer14.Height / 2)
            PanelTrans15.Location = New Point(PanelTrans15.Location.X, PanelTrans14.Location.Y + PanelTrans14.Height)
            CheckBoxTransducer15.Location = New Point(CheckBoxTransducer15.Location.X, PanelTrans15.Height / 2 - CheckBoxTransducer15.Height / 2)
            PanelTrans16.Location = New Point(PanelTrans16.Location.X, PanelTrans15.Location.Y + PanelTrans15.Height)
            CheckBoxTransducer16.Location = New Point(CheckBoxTransducer16.Location.X, PanelTrans16.Height / 2 - CheckBoxTransducer16.Height / 2)

            ' The group box is shown only after every position is set; an exception earlier in the
            ' method leaves its visibility as it was.
            IxriniaGroupBoxTestWizard.Visible = True
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Enable or disable the Test Code combo box depends dropdown items
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub editComboBoxForVacentTest()
        Dim flag As Boolean = False
        Dim k As Integer
        Dim ConnectedTransCount As Integer
        Dim CheckBoxCount As Integer
        Dim i As Integer
        Dim strTestCodeSelectedVal As String

        Try

            ' The current test code is saved so it can be selected again after the list is
            ' rebuilt.
            strTestCodeSelectedVal = ComboBoxTestCode.SelectedItem
            ComboBoxTestCode.Items.Clear()
            ' Sets the guard before changing ComboBoxTransducer.SelectedIndex so the transducer
            ' handler does not treat these changes as user choices.
            m_bChangeTransducerNameCheckBox = True
            ComboBoxTransducer.SelectedIndex = 0
            ConnectedTransCount = 0
            k = 0
            For CheckBoxCount = 0 To ConnectedTransducer - 1
                Do While (FormMain.Common.TransducerList.Item(ConnectedTransCount).Connected = False)
                    ConnectedTransCount += 1
                Loop
                If (CheckBoxList.Item(CheckBoxCount).Checked = True) Then
                    ' The first checked transducer seeds the list with every slot that is Vacant
                    ' or Active there. It also becomes the selected transducer.
                    If (flag = False) Then
                        ' There are sixteen test slots with zero-based indexes; their codes are
                        ' one-based, so slot 0 is "T1".
                        For i = 0 To 15
                            If (FormMain.Common.TransducerList.Item(ConnectedTransCount)(i).TestStatus = Common.LogStatus.Vacant) Or (FormMain.Common.TransducerList.Item(ConnectedTransCount)(i).TestStatus = Common.LogStatus.Active) Then
                                ComboBoxTestCode.Items.Add("T" + (i + 1).ToString)
                            End If
                        Next
                        ComboBoxTransducer.SelectedIndex = ConnectedTransCount
                        flag = True
                        ' This placeholder text is what DiasableOrEnbleControlForActiveTest
                        ' compares against to disable the wizard.
                        If ComboBoxTestCode.Items.Count = 0 Then
                            ComboBoxTestCode.Items.Add("Test Limit Reached")
                        End If
                    Else
                        ' Each later checked transducer removes every code whose slot is not
                        ' Vacant on it, so the list ends as an intersection. For example, the
                        ' first has T1 Active and T2 Vacant, the second has T1 Vacant and T2 in
                        ' use, and only T1 remains. This branch adds no placeholder if the list
                        ' ends up empty.
                        For i = 0 To 15
                            If (FormMain.Common.TransducerList.Item(ConnectedTransCount)(i).TestStatus <> Common.LogStatus.Vacant) Then
                                ComboBoxTestCode.Items.Remove("T" + (i + 1).ToString)
                            End If
                        Next
                    End If
                End If
                ConnectedTransCount += 1
            Next
            ' Selects the previously chosen code again, if it is still offered.
            ComboBoxTestCode.SelectedItem = strTestCodeSelectedVal
            m_bChangeTransducerNameCheckBox = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Calls the control enable/disable with apropriate param value 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DiasableOrEnbleControlForActiveTest()
        Try
            Dim testStatus As Common.LogStatus
            Dim bEnableAdd As Boolean = False
            Dim benableFlag As Boolean = True
            Dim i As Integer
            Dim strTestCode As String
            Dim nTestNo As Integer

            If (ComboBoxTestCode.Text <> "Test Limit Reached") Then
                ' Stores the one-based number of the first Active slot of the selected transducer,
                ' or 0 if there is none. ComboBoxTransducer.SelectedIndex indexes both
                ' TransducerList and m_nActiveTestNo directly.
                m_nActiveTestNo(ComboBoxTransducer.SelectedIndex) = 0
                For i = 0 To 15
                    testStatus = FormMain.Common.TransducerList.Item(ComboBoxTransducer.SelectedIndex)(i).TestStatus
                    If (testStatus = Common.LogStatus.Active) Then
                        m_nActiveTestNo(ComboBoxTransducer.SelectedIndex) = i + 1
                        Exit For
                    End If
                Next

                bEnableAdd = False
                benableFlag = True

                ' The checks below run only when the transducer has an active test and a test code
                ' is selected.
                If (Not m_nActiveTestNo(ComboBoxTransducer.SelectedIndex) = 0) And Not (ComboBoxTestCode.SelectedIndex = -1) Then
                    strTestCode = ComboBoxTestCode.Items(ComboBoxTestCode.SelectedIndex)
                    nTestNo = -1
                    Try
                        ' Trim strips the leading "T", so "T3" gives 3. Text that is not a number
                        ' leaves -1, which never equals an active test number.
                        nTestNo = Convert.ToInt32(strTestCode.Trim("T"c))
                    Catch ex As Exception
                    End Try
                    ' When the selected code is the transducer's active test, False is passed as
                    ' the first argument.
                    If m_nActiveTestNo(ComboBoxTransducer.SelectedIndex) = nTestNo Then
                        benableFlag = False
                    End If

                    ' bEnableAdd becomes True only when the active test is the only code offered.
                    If (ComboBoxTestCode.Items.Count = 1) And (benableFlag = False) Then
                        bEnableAdd = True
                    End If
                End If
            End If
            ' The placeholder always forces the first argument to False, and bEnableAdd stays
            ' False.
            If ComboBoxTestCode.Text = "Test Limit Reached" Then
                benableFlag = False
            End If
            ' Any exception before this point, such as a selected transducer index of -1, is
            ' swallowed and EnableSetupWizard is not called.
            EnableSetupWizard(benableFlag, bEnableAdd)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Event handler for Masked text box when focus leave
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MaskedTextBoxPeriod_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaskedTextBoxPeriod.LostFocus
        Dim strTime As String = MaskedTextBoxPeriod.Text
        Dim astrPeriodFields() As String = New String(5) {}
        Dim achSeparators() As Char = New Char(3) {}
        m_bMaskedTextPeriodOK = False
        achSeparators(0) = "_"c
        achSeparators(1) = ":"c
        achSeparators(2) = "."c
        ' Splits on "_", ":" and ".", so "01:30:00" gives ["01","30","00"]. Every field except the
        ' last must be exactly two characters long; "01:3_:00" gives the fields "3" and "", so it
        ' fails.
        astrPeriodFields = strTime.Split(achSeparators)
        Dim i As Integer
        ' With a single field the loop never runs and the flag stays False, so that text is
        ' rejected too.
        For i = 0 To astrPeriodFields.Length - 2
            If (astrPeriodFields(i) = "") Or astrPeriodFields(i).Length <> 2 Then
                m_bMaskedTextPeriodOK = False
                Exit For
            Else
                m_bMaskedTextPeriodOK = True
            End If
        Next
        If m_bMaskedTextPeriodOK = False Then
            ' Focus is sent back to the box, keeping the user there until the period is accepted.
            MaskedTextBoxPeriod.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Event handler for Period change
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MaskedTextBoxPeriod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaskedTextBoxPeriod.TextChanged
        Dim i As Integer
        Dim nTransducer As Integer
        Dim nModelNumber As UInteger
        Try
            i = 0
            nTransducer = 0
            ' i counts only connected transducers so that it indexes CheckBoxList in step with
            ' them. It advances only while CheckBoxList has entries.
            For nTransducer = 0 To FormMain.Common.TransducerList.Count - 1
                If (FormMain.Common.TransducerList.Item(nTransducer).Connected = True) Then
                    If (CheckBoxList.Count > 0) Then
                        If CheckBoxList.Item(i).Checked = True Then
                            nModelNumber = FormMain.Common.TransducerList.Item(nTransducer).ModelNumber
                            ' Only the listed model numbers are checked for a short period.
                            If (nModelNumber = 585) OrElse (nModelNumber = 575) OrElse (nModelNumber = 555) OrElse (nModelNumber = 255) OrElse (nModelNumber = 275) Then
                                Dim strPeriod As String = MaskedTextBoxPeriod.Text
                                Dim astrPeriodFields() As String = New String(4) {}
                                Dim c() As Char = New Char(2) {}
                                c(0) = "_"c
                                c(1) = ":"c
                                ' Splits on "_" and ":", so "00:00:10" gives ["00","00","10"].
                                ' Text with fewer than three fields makes the index throw, and the
                                ' catch then shows a message box.
                                astrPeriodFields = strPeriod.Split(c)
                                ' This runs on every text change. A third field that is not a
                                ' number yet, such as an empty one while the user types, gives no
                                ' warning.
                                Dim nSeconds As Short
                                ' Exit Sub ends the whole handler, so no later transducer is
                                ' checked for that text.
                                If Not Short.TryParse(astrPeriodFields(2), nSeconds) Then Exit Sub
                                ' Hours and minutes of "00" with fewer than 15 seconds, such as
                                ' 00:00:10, show the warning at fatal level. From 00:00:15 upward
                                ' the status bar text is cleared. A period like 00:01:05 matches
                                ' neither case, so the status bar stays unchanged.
                                If astrPeriodFields(0) = "00" AndAlso astrPeriodFields(1) = "00" AndAlso nSeconds < 15 Then
                                    Dim msg As String = LangDef.LoadString("ExternalPowerTxt")
                                    FormMain.SetStatusBarText(msg, FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                                End If
                                If astrPeriodFields(0) = "00" AndAlso astrPeriodFields(1) = "00" AndAlso nSeconds >= 15 Then
                                    Dim msg As String = ""
                                    FormMain.SetStatusBarText(msg, FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                                End If
                            End If
                        End If
                        i = i + 1
                    End If
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Exception masked Text Box")
        End Try
    End Sub

    Private Sub PanelTestWizard_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelTestWizard.Paint
    End Sub

    ''' <summary>
    ''' Get Text for Scan change Pressure unit
    ''' </summary>
    ''' <param name="intIndex"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetTextPressure(ByVal intIndex As Integer) As String
        ' Maps a stored pressure unit index to its label. Indexes 0 to 5 have their own labels,
        ' and any other value falls back to "PSI", the same as index 1.
        Select Case intIndex
            Case 0
                Return "ftH2O"
            Case 1
                Return "PSI"
            Case 2
                Return "kPa"
            Case 3
                Return "cmH2O"
            Case 4
                Return "mH2O"
            Case 5
                Return "mmH2O"
            Case Else
                Return "PSI"
        End Select
    End Function

    ''' <summary>
    ''' Get Text for Scan change Temperature unit
    ''' </summary>
    ''' <param name="intIndex"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetTextTemp(ByVal intIndex As Integer) As String
        ' Index 0 gives "C" and index 1 gives "F"; any other value falls back to "C".
        Select Case intIndex
            Case 0
                Return "C"
            Case 1
                Return "F"
            Case Else
                Return "C"
        End Select

    End Function

    ''' <summary>
    ''' Event handler for Mouse enter for text box
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TextBoxDelta_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxDelta.MouseEnter, TextBoxDefaultScan.MouseEnter
        ' One handler serves both text boxes and tells them apart by a substring of the control
        ' name.
        Try
            Dim ctl As Control
            Dim unit As String = ""
            Dim senderCtrlName As String
            If TypeOf sender Is Control Then
                ctl = DirectCast(sender, Control)
                senderCtrlName = ctl.Name
                ' The unit in the tooltip is taken from the committed transducer
                ' (m_nTransducerIndex) and the measurement chosen by the radio buttons. If neither
                ' radio button is checked, no tooltip is set and any earlier tooltip stays.
                If (senderCtrlName.Contains("TextBoxDelta")) Then
                    If RadioButtonLevel.Checked Then
                        unit = GetTextPressure(FormMain.Common.TransducerList.Item(m_nTransducerIndex).Pressure.Unit)
                        ToolTipScan.SetToolTip(ctl, "Enter level change in (" & unit & ")")
                    ElseIf RadioButtonTemperature.Checked Then
                        unit = GetTextTemp(FormMain.Common.TransducerList.Item(m_nTransducerIndex).Temperature.Unit)
                        ToolTipScan.SetToolTip(ctl, "Enter temperature change in (" & unit & ")")
                    End If
                ElseIf (senderCtrlName.Contains("TextBoxDefaultScan")) Then
                    ' The scan-interval tooltip text does not depend on the transducer or the
                    ' radio buttons.
                    ToolTipScan.SetToolTip(ctl, "Enter scan interval to store the measurement regardless of event status")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
