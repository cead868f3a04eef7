Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Threading
Imports Ixrinia.Common

''' <summary>
''' The program started once for the test jobs, after its first discovery has read the gages' tests.
''' A thread answers No to the first run's question about software updates while it runs.
''' </summary>
Public Class TestJobProgram
    Implements IDisposable
    Public ReadOnly P As New RunningProgram()
    Private m_bClosing As Boolean

    Public Sub New()
        Dim answerer As New Thread(Sub()
                                       While Not m_bClosing
                                           P.OnUI(Function()
                                                      For Each frm As Ixrinia.FormMessage In Application.OpenForms.OfType(Of Ixrinia.FormMessage)().Where(Function(f) f.LabelMessage.Text.Contains("update")).ToList()
                                                          frm.ButtonCancel.PerformClick()
                                                      Next
                                                      Return True
                                                  End Function)
                                           Thread.Sleep(300)
                                       End While
                                   End Sub) With {.IsBackground = True}
        answerer.Start()
        Assert.True(P.WaitUntilOnUI(Function() P.Form.Common.TransducerList.Count = P.Addresses.Length AndAlso Not P.Form.IsAutoDiscoverInProgress AndAlso
                                               P.Form.Common.TransducerList.All(Function(t) t.IsTestPeriodRead) AndAlso
                                               Not Application.OpenForms.OfType(Of Ixrinia.FormWait)().Any(Function(f) f.Visible), 120), "gages not found")
    End Sub

    ''' <summary>Stops the tests and alarm scanning the jobs left on the gages, then closes the program.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        P.OnUI(Function()
                   For Each objGage As Transducer In P.Form.Common.TransducerList
                       P.Form.SendNormalCommandToSetData(objGage.TransducerAddress, CommandSet.DisableTest, "", "")
                       P.Form.SendNormalCommandToSetData(objGage.TransducerAddress, CommandSet.WarnAlarm, "0", "0")
                   Next
                   Return True
               End Function)
        m_bClosing = True
        P.Dispose()
    End Sub
End Class

''' <summary>
''' The test jobs as a user runs them in the running program against the gage stand-in (gage 0
''' model 555, gage 1 model 585): set up and start a test (Tools, Configure Test), the tests on a
''' gage (Test screen, edit, End Active Test, Add Test), Extract, Erase memory and View (Data menu);
''' then their rules. Each test sets up on the gage what it needs, in its own test slot.
''' </summary>
Public Class TestJobTests
    Implements IClassFixture(Of TestJobProgram)

    Private ReadOnly P As RunningProgram
    ''' <summary>What the last answered dialog showed: a message, or the items offered.</summary>
    Private m_strAsked As String = ""

    Public Sub New(ByVal fixture As TestJobProgram)
        P = fixture.P
    End Sub

    Private Function Main() As Ixrinia.FormMain
        Return P.Form
    End Function

    Private Sub Run(ByVal f As Action)
        P.OnUI(Function()
                   f()
                   Return True
               End Function)
    End Sub

    Private Function Gage(ByVal nIndex As Integer) As Transducer
        Return P.OnUI(Function() Main.Common.TransducerList(nIndex))
    End Function

    Private Function Text(ByVal strKey As String) As String
        Return P.OnUI(Function() Ixrinia.My.MyProject.Forms.LangDef.LoadString(strKey))
    End Function

    Private Function StatusBar() As String
        Return P.OnUI(Function() Main.LabelStatusBar.Text)
    End Function

    ''' <summary>
    ''' Runs f on the program's thread without waiting, gives each dialog it opens the next answer
    ''' (OK or Cancel for a message, a slot for Add Test, a path for a file dialog) and waits for
    ''' its end.
    ''' </summary>
    Private Sub Ask(ByVal f As Action, ByVal ParamArray astrAnswers() As String)
        Dim ar As IAsyncResult = P.OnUI(Function() Main.BeginInvoke(f))
        For Each strAnswer As String In astrAnswers
            Assert.True(P.WaitUntilOnUI(Function() Answer(strAnswer), 120), "nothing asked for " & strAnswer)
        Next
        Assert.True(ar.AsyncWaitHandle.WaitOne(180000), "did not end")
        Main.EndInvoke(ar)
    End Sub

    Private Function Answer(ByVal strAnswer As String) As Boolean
        Dim frmMessage As Ixrinia.FormMessage = Application.OpenForms.OfType(Of Ixrinia.FormMessage)().FirstOrDefault(Function(f) f.Visible AndAlso Not f.LabelMessage.Text.Contains("update"))
        Dim frmAdd As Ixrinia.FormAddTest = Application.OpenForms.OfType(Of Ixrinia.FormAddTest)().FirstOrDefault(Function(f) f.Visible)
        ' Mono's file dialogs are forms of their own: file name box, then Open or Save.
        Dim frmFile As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = "DialogForm")
        If frmMessage IsNot Nothing Then
            m_strAsked = frmMessage.LabelMessage.Text
            If strAnswer = "OK" Then frmMessage.ButtonOK.PerformClick() Else frmMessage.ButtonCancel.PerformClick()
        ElseIf frmAdd IsNot Nothing Then
            m_strAsked = String.Join(",", frmAdd.CheckedListBoxTests.Items.Cast(Of String)())
            frmAdd.CheckedListBoxTests.SetItemChecked(frmAdd.CheckedListBoxTests.Items.IndexOf(strAnswer), True)
            frmAdd.ButtonOK.PerformClick()
        ElseIf frmFile IsNot Nothing Then
            frmFile.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox)).Text = strAnswer
            frmFile.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
        Else
            Return False
        End If
        Return True
    End Function

    ''' <summary>A click on a meter display's button, as the display reports it.</summary>
    Private Sub ClickMeter(ByVal nGage As Integer, ByVal button As Func(Of TransducerDisplayControl.DisplayControl, Control), ByVal ParamArray astrAnswers() As String)
        Run(Sub() Main.ButtonMeterView.PerformClick())
        Ask(Sub() button(Main.TransducerControls(nGage)).GetType().GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(button(Main.TransducerControls(nGage)), {New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)}), astrAnswers)
    End Sub

    ''' <summary>
    ''' Puts test nTest on the gage as the setup wizard's Start Test does for one gage (TryDownload):
    ''' level and temperature every second from the start (Now when Nothing) to the end ("" none).
    ''' </summary>
    Private Sub Arrange(ByVal nGage As Integer, ByVal nTest As Integer, ByVal strName As String, ByVal dtStart As Date?, ByVal strEnd As String)
        Run(Sub()
                Main.Common.AutoLogParam.InitDeafult()
                Main.Common.AutoLogParam.TestName = strName
                Main.Common.AutoLogParam.StartTime = If(dtStart, Now).ToString("yyyy/MM/dd_HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
                Main.Common.AutoLogParam.EndTime = strEnd
                Main.Common.AutoLogParam.Period = "00_00:00:01.00"
                Main.Common.AutoLogParam.ConductivityMeasurement = False
                Main.Common.AutoLogParam.SupplyVoltMeasurement = False
                Main.Common.AutoLogParam.ExternalSupplyVoltMeasurement = False
                Main.TryDownload(nTest, nGage, TestSetup.EditTest)
            End Sub)
    End Sub

    ''' <summary>The test's status as the gage reports it now.</summary>
    Private Function Status(ByVal nGage As Integer, ByVal nTest As Integer) As LogStatus
        Run(Sub() Main.SendLogTestStatusCommand(nGage, nTest, True))
        Return Gage(nGage)(nTest - 1).TestStatus
    End Function

    Private Function OpenWizard() As Ixrinia.TestSetupWizard
        Return P.OnUI(Function()
                          Main.ConfigTestToolStripMenuItem.PerformClick()
                          Return Ixrinia.My.MyProject.Forms.TestSetupWizard
                      End Function)
    End Function

    ''' <summary>The Test screen with the row of test nTest selected.</summary>
    Private Function SelectTest(ByVal nTest As Integer) As Ixrinia.Test
        Return P.OnUI(Function()
                          Dim frm As Ixrinia.Test = Ixrinia.My.MyProject.Forms.Test
                          frm.DataGridViewTest.ClearSelection()
                          frm.DataGridViewTest.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Tag) = nTest).Selected = True
                          Return frm
                      End Function)
    End Function

    Private Function SiteFiles() As String()
        Return Directory.GetFiles(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "TruBlue", "TruBlueData", "Site"), "*.csv", SearchOption.AllDirectories)
    End Function

    Private Shared Function DataRows(ByVal strFile As String) As List(Of String())
        Return File.ReadAllLines(strFile).SkipWhile(Function(l) Not l.StartsWith("ID,")).Skip(1).Select(Function(l) l.Split(","c)).ToList()
    End Function

    <Fact>
    Public Sub ConfigureTest_StartTestRunsItOnTheGage_AndASavedSetupLoadsBack()
        ' No test of the other jobs may run on gage 0 meanwhile.
        Run(Sub() Main.SendNormalCommandToSetData(Main.Common.TransducerList(0).TransducerAddress, CommandSet.DisableTest, "", ""))
        ' Gage 0's clock an hour off the PC's.
        Run(Sub() Main.SendNormalCommandToSetData(Main.Common.TransducerList(0).TransducerAddress, CommandSet.DateTime, "", Now.AddHours(1).ToString("yyyy/MM/dd_HH:mm:ss", Globalization.CultureInfo.InvariantCulture)))
        Dim wizard As Ixrinia.TestSetupWizard = OpenWizard()
        ' The minutes left empty while the period is typed: no error box.
        Dim ar As IAsyncResult = P.OnUI(Function() Main.BeginInvoke(New Action(Sub() wizard.MaskedTextBoxPeriod.Text = "00_00:  :01.00")))
        Assert.True(ar.AsyncWaitHandle.WaitOne(10000), "the period box showed an error")
        Run(Sub()
                wizard.TextBoxTestName.Text = "Well A"
                wizard.MaskedTextBoxPeriod.Text = "00_00:00:01.00"
            End Sub)
        Ask(Sub() wizard.ButtonAdvanceSettings.PerformClick(), "OK")
        Assert.StartsWith(Gage(0).TransducerName & " " & Text("TimeNotSynchronozedTxt"), m_strAsked)
        Assert.True(Gage(0).IsSynchronized)
        Run(Sub()
                wizard.CheckBoxEnableAlarmScan.Checked = True
                wizard.TextLevelHighAlarm.Text = "30"
                wizard.TextLevelHighWarning.Text = "25"
                wizard.TextLevelLowWarning.Text = "1"
                wizard.TextLevelLowAlarm.Text = "0.5"
                wizard.btnAdvanceSettingsNext.PerformClick()
                wizard.btnSummaryDownloadTest.PerformClick()
            End Sub)
        Dim nTest As Integer = CInt(P.OnUI(Function() wizard.ComboBoxTestCode.Text).Trim("T"c))
        Assert.Equal(Text("DownloadCompleteTxt"), StatusBar())
        Assert.Equal(LogStatus.Active, Gage(0)(nTest - 1).TestStatus)
        Assert.Equal("Low Alarm: 0.5", P.OnUI(Function() wizard.LabelLowAlarm_PTC.Text))
        Run(Sub() Main.GetTestParameters(0))
        Assert.Equal("Well A", Gage(0)(nTest - 1).TestName)

        Dim strFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "TruBlue", "TruBlueData", "Configure Test")
        ' Saved with an end: the first change of the end time only shows the end pickers.
        Dim dtEnd As Date = Today.AddDays(2).AddHours(23).AddMinutes(45)
        Run(Sub()
                wizard.DateTimePickEndTime.Value = dtEnd
                wizard.DateTimePickEndDate.Value = dtEnd
                wizard.DateTimePickEndTime.Value = dtEnd
            End Sub)
        Ask(Sub() wizard.btnSummarySaveTest.PerformClick(), Path.Combine(strFolder, "wellA.xml"))
        ' Copied into a new test: the running one is offered first, and it cannot be changed.
        wizard = OpenWizard()
        Run(Sub() wizard.ComboBoxTestCode.SelectedIndex = 1)
        Ask(Sub() wizard.ButtonBrowseCopyTest.PerformClick(), Path.Combine(strFolder, "TestSetup_wellA.xml"))
        Assert.Equal({"Well A", "00_00:00:01.00", dtEnd.ToString("yyyy/MM/dd HH:mm")}, P.OnUI(Function() {wizard.TextBoxTestName.Text, wizard.MaskedTextBoxPeriod.Text,
                     wizard.DateTimePickEndDate.Value.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) & " " & wizard.DateTimePickEndTime.Value.ToString("HH:mm")}))
    End Sub

    <Fact>
    Public Sub TestScreen_EditEndsTheActiveTestWithItsSummary_AndAddTestOffersTheFreeSlots()
        Arrange(1, 2, "Well B", Nothing, "")
        ClickMeter(1, Function(m) m.Log)
        Dim test As Ixrinia.Test = SelectTest(2)
        Assert.Equal({"T2", "Well B", "Active"}, P.OnUI(Function() test.DataGridViewTest.SelectedRows(0).Cells.Cast(Of DataGridViewCell)().Take(3).Select(Function(c) CStr(c.Value)).ToArray()))

        Run(Sub() test.ButtonEditTest.PerformClick())
        Dim wizard As Ixrinia.TestSetupWizard = P.OnUI(Function() Ixrinia.My.MyProject.Forms.TestSetupWizard)
        Assert.Equal({"T2", "Well B", "True"}, P.OnUI(Function() {wizard.ComboBoxTestCode.Text, wizard.TextBoxTestName.Text, wizard.ButtonEndActiveTest.Enabled.ToString()}))
        Ask(Sub() wizard.ButtonEndActiveTest.PerformClick(), "OK")
        ' While a reading is under way the stop is queued and sent after it.
        Assert.True(P.WaitUntilOnUI(Function() Main.Common.TransducerList(1)(1).TestStatus = LogStatus.Done, 30))
        Assert.True(P.OnUI(Function() wizard.IxriniaGroupBoxSummary.Visible))
        Assert.EndsWith("T2-Well B", P.OnUI(Function() wizard.LabelLogNameSummary.Text))

        Ask(Sub() wizard.ButtonAddTest.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(wizard.ButtonAddTest, {EventArgs.Empty}), "T3")
        Assert.StartsWith("T3,", m_strAsked)
        Assert.DoesNotContain("T2", m_strAsked.Split(","c))
        Assert.Equal({"T3"}, P.OnUI(Function() wizard.ComboBoxTestCode.Items.Cast(Of String)().ToArray()))

        ' End Test on the Test screen after the edit of T2: the gage's end time is filed under T1.
        Arrange(1, 1, "Well A", Nothing, "")
        ClickMeter(1, Function(m) m.Log)
        test = SelectTest(1)
        Ask(Sub() test.ButtonEndTest.PerformClick(), "OK")
        Assert.True(P.WaitUntilOnUI(Function() Main.Common.TransducerList(1)(0).EndTime = "2000/01/01_00:00:00", 30), Gage(1)(0).EndTime)
    End Sub

    <Fact>
    Public Sub Extract_WritesTheLoggedScansToACsvInTheDataFolder_AlsoThroughTheUsbDriver()
        Arrange(0, 3, "Extract", Nothing, "")
        Thread.Sleep(4000)
        Run(Sub() Main.ExtractToolStripMenuItem.PerformClick())
        Dim astrBefore() As String = SiteFiles()
        Dim test As Ixrinia.Test = SelectTest(3)
        Run(Sub() test.ButtonExtract.PerformClick())
        Dim strSerial As String = SiteFiles().Except(astrBefore).Single()
        Dim lstRows As List(Of String()) = DataRows(strSerial)
        Assert.StartsWith(Text("DownloadCompleteTxt"), StatusBar())
        Assert.InRange(lstRows.Count, 4, 60)
        Assert.All(lstRows, Sub(r)
                                Assert.Equal(Gage(0).TransducerName, r(0))
                                Assert.InRange(CDbl(Val(r(5))), 9.1, 10.9)
                                Assert.InRange(CDbl(Val(r(6))), 12.9, 19.1)
                            End Sub)

        astrBefore = SiteFiles()
        Run(Sub()
                Main.DormeRex1.bIsHighSpeedDataTransfer = True
                test.ButtonExtract.PerformClick()
                Main.DormeRex1.bIsHighSpeedDataTransfer = False
            End Sub)
        Dim lstFast As List(Of String()) = DataRows(SiteFiles().Except(astrBefore).Single())
        Assert.True(lstFast.Count >= lstRows.Count)
        For nRow As Integer = 0 To lstRows.Count - 1
            Assert.Equal(lstRows(nRow).Take(5), lstFast(nRow).Take(5))
            Assert.InRange(Val(lstFast(nRow)(5)), Val(lstRows(nRow)(5)) - 0.001, Val(lstRows(nRow)(5)) + 0.001)
        Next
    End Sub

    <Fact>
    Public Sub EraseMemory_FromTheMemoryButtonAfterConfirmation_EmptiesTheGage()
        Arrange(1, 4, "Erase", Nothing, "")
        Thread.Sleep(2000)
        Run(Sub() Main.StopActiveTest(1, 4))
        ClickMeter(1, Function(m) m.Memory, "Cancel")
        Run(Sub() Main.SendNormalCommandToGetData(Main.Common.TransducerList(1).TransducerAddress, CommandSet.NoOfScan, "4", "", 0, True))
        Assert.True(Main.Common.CurrentNumScan > 0)

        ClickMeter(1, Function(m) m.Memory, "OK")
        Assert.True(P.WaitUntilOnUI(Function() Main.LabelStatusBar.Text = Ixrinia.My.MyProject.Forms.LangDef.LoadString("MemoryErasedTxt"), 10), StatusBar())
        Run(Sub() Main.SendNormalCommandToGetData(Main.Common.TransducerList(1).TransducerAddress, CommandSet.NoOfScan, "4", "", 0, True))
        Assert.Equal(0, Main.Common.CurrentNumScan)
    End Sub

    ''' <summary>A logged data file as Extract writes it, with two scans.</summary>
    Private Shared Function LogFile() As String
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "testjob_" & Guid.NewGuid().ToString("N") & ".csv")
        File.WriteAllLines(strFile, {"Logged Data", "Transducer: Well", "Measured: PT", "", "ID,Scan No,Serial No,Date,Time,Level(PSI),Temp(C)",
                                     "Well,1,2400100,2026/12/14,10:00:00,10.25,16.5", "Well,2,2400100,2026/12/14,10:15:00,10.5,16.25"})
        Return strFile
    End Function

    <Fact>
    Public Sub View_ShowsADataFileAsATableAndAsAGraph()
        Dim strFile As String = LogFile()
        Ask(Sub() Main.TableToolStripMenuItem.PerformClick(), strFile)
        Dim table As Ixrinia.FormTableView = P.OnUI(Function() Ixrinia.My.MyProject.Forms.FormTableView)
        Assert.Equal({"Well", "2", "2400100", "2026/12/14", "10:15:00", "10.5", "16.25"},
                     P.OnUI(Function() table.dgvCSVData.Rows.Cast(Of DataGridViewRow)().Last(Function(r) CStr(r.Cells(0).Value) = "Well").Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)).ToArray()))
        Assert.True(P.OnUI(Function() table.dgvCSVData.Visible))

        Ask(Sub() Main.GraphToolStripMenuItem.PerformClick(), strFile)
        Assert.Equal({2, 2, 0}, P.OnUI(Function() Main.Graph.GraphControlList.Select(Function(g) g.Channel(Main.Graph.FileLogChannelList.Single()).Count).ToArray()))
        ' On a fresh program the panel's window lies in the centre panel's, where the screen shows it.
        Assert.True(P.OnUI(Function() Main.PanelGraphControl.Visible AndAlso Main.PanelGraphControl.Parent Is Main.PanelCenter))
        Assert.Equal(P.OnUI(Function() Main.PanelCenter.PointToScreen(Main.PanelGraphControl.Location)), P.OnUI(Function() Main.PanelGraphControl.PointToScreen(Drawing.Point.Empty)))
        File.Delete(strFile)

        ' A line wider than the column row above it is shown whole, and so is every line after it.
        strFile = Path.Combine(Path.GetTempPath(), "testjob_" & Guid.NewGuid().ToString("N") & ".csv")
        File.WriteAllLines(strFile, {"Logged Data", "ID,Scan No,Level(PSI)", "Well,1,10.25,16.5", "Well,2,10.5"})
        Ask(Sub() Main.TableToolStripMenuItem.PerformClick(), strFile)
        Dim astrRows() As String = P.OnUI(Function() Ixrinia.My.MyProject.Forms.FormTableView.dgvCSVData.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join(",", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) If(IsDBNull(c.Value), "", CStr(c.Value))))).ToArray())
        Assert.Equal({"Well,1,10.25,16.5", "Well,2,10.5,"}, astrRows.Skip(astrRows.Length - 2))
        File.Delete(strFile)
    End Sub

    ''' <summary>An empty name goes to the gage as "()" and comes back empty.</summary>
    <Fact>
    Public Sub Rule_AnEmptyTestNameIsWrittenAndReadBackEmpty()
        Arrange(1, 5, "", Now.AddDays(1), "")
        Run(Sub() Main.GetTestParameters(1))
        Assert.Equal(LogStatus.Pending, Gage(1)(4).TestStatus)
        Assert.Equal("", Gage(1)(4).TestName)
    End Sub

    ''' <summary>
    ''' The wizard refuses a test that would run during one pending on the gage (Next names the gage
    ''' and stays), and accepts it once it starts after the other ends.
    ''' </summary>
    <Fact>
    Public Sub Rule_AnOverlappingTestIsRefused()
        Dim dtTomorrow As Date = Today.AddDays(1)
        Arrange(1, 6, "Pending", dtTomorrow.AddHours(10), dtTomorrow.AddHours(11).ToString("yyyy/MM/dd_HH:mm:ss", Globalization.CultureInfo.InvariantCulture))
        Dim wizard As Ixrinia.TestSetupWizard = OpenWizard()
        Run(Sub() wizard.ComboBoxTransducer.SelectedIndex = 1)
        Dim astrStatus As New List(Of String)
        For Each nHour As Integer In {10, 12}
            Run(Sub()
                    wizard.DateTimePickStartDate.Value = dtTomorrow
                    wizard.DateTimePickStartTime.Value = dtTomorrow.AddHours(nHour).AddMinutes(30)
                    wizard.ButtonNext.PerformClick()
                End Sub)
            Assert.Equal(nHour = 12, P.OnUI(Function() wizard.IxriniaGroupBoxSummary.Visible))
            astrStatus.Add(StatusBar())
        Next
        Assert.Equal({Text("OverlappedTxt") & " " & Text("ForTxt") & Gage(1).TransducerName, ""}, astrStatus)
    End Sub

    ''' <summary>An end before the start is no end: the gage starts the test and it runs on.</summary>
    <Fact>
    Public Sub Rule_AnEndBeforeTheStartLetsTheTestRunOn()
        Arrange(0, 7, "Backwards", Nothing, Now.AddHours(-1).ToString("yyyy/MM/dd_HH:mm:ss", Globalization.CultureInfo.InvariantCulture))
        Thread.Sleep(2000)
        Assert.Equal(LogStatus.Active, Status(0, 7))
    End Sub

    ''' <summary>A file that is no log is shown line by line in one column, and gives the graph nothing to plot.</summary>
    <Fact>
    Public Sub Rule_AFileThatIsNoLogIsShownAsItsLinesAndPlotsNothing()
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "testjob_" & Guid.NewGuid().ToString("N") & ".txt")
        File.WriteAllLines(strFile, {"just a note", "no columns here"})
        Ask(Sub() Main.TableToolStripMenuItem.PerformClick(), strFile)
        Assert.Equal({"just a note", "no columns here"}, P.OnUI(Function() Ixrinia.My.MyProject.Forms.FormTableView.dgvCSVData.Rows.Cast(Of DataGridViewRow)().Skip(1).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()))
        Ask(Sub() Main.GraphToolStripMenuItem.PerformClick(), strFile)
        Assert.Equal({0, 0}, P.OnUI(Function() {Main.Graph.FileLogChannelList.Count, Main.Graph.GraphControlList.Where(Function(g) g.Visible).Count()}))
        File.Delete(strFile)
    End Sub

End Class
