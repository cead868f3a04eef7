Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports Ixrinia.Common

''' <summary>
''' Finding the gages, reading them live and showing the readings, through the running program
''' (one start for the class) against the gage stand-in. Clicks go through the controls; a mouse
''' event a control only raises from the mouse is raised through its On... method.
''' </summary>
Public Class LiveTests
    Implements IClassFixture(Of RunningProgram)

    Private ReadOnly p As RunningProgram
    Private ReadOnly Main As Ixrinia.FormMain

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test first waits for the shared program
    ''' to settle.
    ''' </summary>
    Public Sub New(ByVal program As RunningProgram)
        p = program
        Main = program.Form
        Ready()
    End Sub

    ''' <summary>
    ''' Waits until discovery and the first readings are done with every gage found and nothing
    ''' running or talking to the gages, answering an open question box (the first run asks about
    ''' updates) with No.
    ''' </summary>
    Private Sub Ready()
        Assert.True(p.WaitUntilOnUI(Function()
                                        ' Each poll cancels any open FormMessage by setting its
                                        ' DialogResult. The forms are copied to a list first
                                        ' because closing them changes OpenForms.
                                        For Each f As Form In Application.OpenForms.OfType(Of Ixrinia.FormMessage)().ToList()
                                            f.DialogResult = DialogResult.Cancel
                                        Next
                                        ' Run toggles acquisition, so clicking it while
                                        ' acquisition runs stops a run left by an earlier test.
                                        If Main.IsAcquisitionRunning Then Main.ButtonRun.PerformClick()
                                        ' Ready needs all of these within 120 seconds: discovery
                                        ' finished, Run enabled, the acquisition worker idle, no
                                        ' command in progress, and as many gages listed as
                                        ' addresses configured.
                                        Return Not Main.IsAutoDiscoverInProgress AndAlso Main.ButtonRun.Enabled AndAlso Not Main.DataAcqThread.IsBusy AndAlso
                                               Not Field(Of Boolean)("m_bCommandInProgress") AndAlso Common.Common.TransducerList.Count = p.Addresses.Length
                                    End Function, 120), "not ready: " & p.OnUI(Function() Main.LabelStatusBar.Text))
    End Sub

    Private Function Transducer(ByVal i As Integer) As Transducer
        Return p.OnUI(Function() Common.Common.TransducerList(i))
    End Function

    Private Sub Click(ByVal b As Button)
        p.OnUI(Function()
                   b.PerformClick()
                   Return True
               End Function)
    End Sub

    ''' <summary>Raises a mouse event of c as the mouse would (On + name, e.g. "OnMouseUp").</summary>
    Private Sub Mouse(ByVal c As Control, ByVal strEvent As String, ByVal eButton As MouseButtons, Optional ByVal x As Integer = 5, Optional ByVal y As Integer = 5)
        ' Finds Control's protected method by name, such as "OnMouseUp", and invokes it with a
        ' single click at (x, y), default (5, 5), and no wheel delta.
        p.OnUI(Function() GetType(Control).GetMethod(strEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(eButton, 1, x, y, 0)}))
    End Sub

    Private Function Field(Of T)(ByVal strName As String) As T
        ' Reads a private FormMain field by its exact name. A wrong name makes GetField return
        ' Nothing, and the call then throws.
        Return CType(GetType(Ixrinia.FormMain).GetField(strName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main), T)
    End Function

    ''' <summary>The program's home screen; only on its UI thread.</summary>
    Private Shared Function Home() As Ixrinia.HomeScreen
        Return Ixrinia.My.MyProject.Forms.HomeScreen
    End Function

    Private Shared Function Text(ByVal strKey As String) As String
        ' Looks up the program's text for a key, so status checks follow whatever language is
        ' loaded.
        Return Ixrinia.My.MyProject.Forms.LangDef.LoadString(strKey)
    End Function

    ''' <summary>The lines of a file the program keeps open for writing.</summary>
    Private Shared Function Lines(ByVal strFile As String) As String()
        ' FileShare.ReadWrite lets this read open a file the program still holds open for writing.
        Using sr As New StreamReader(New FileStream(strFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            ' Splits on CRLF or LF and drops blank lines.
            Return sr.ReadToEnd().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function

    Private Function LiveRows() As String()
        ' Takes the newest LiveData file by last write time. Last throws if the Live folder has
        ' none.
        Dim strFile As String = Directory.GetFiles(Path.Combine(Main.m_strDataDirectry, "Live"), "LiveData_*.csv").OrderBy(Function(f) File.GetLastWriteTime(f)).Last()
        ' Returns only the rows after the header line that starts with "ID,".
        Return Lines(strFile).SkipWhile(Function(l) Not l.StartsWith("ID,")).Skip(1).ToArray()
    End Function

    ''' <summary>
    ''' Runs acquisition at nInterval ms until f holds (checked on the UI thread), then stops it
    ''' and waits until the pass under way has ended.
    ''' </summary>
    Private Function RunUntil(ByVal nInterval As Integer, ByVal f As Func(Of Boolean), ByVal nSeconds As Integer) As Boolean
        ' The interval is set on the UI thread before Run is clicked.
        p.OnUI(Function()
                   Main.DataAcquisitionInterval = nInterval
                   Return True
               End Function)
        Click(Main.ButtonRun)
        ' The result is kept rather than asserted here, so acquisition is stopped even when f
        ' never holds.
        Dim bHeld As Boolean = p.WaitUntilOnUI(f, nSeconds)
        Click(Main.ButtonRun)
        ' Waiting up to 30 seconds for the worker to go idle keeps a pass in progress from
        ' overlapping the caller's next checks.
        Assert.True(p.WaitUntilOnUI(Function() Not Main.DataAcqThread.IsBusy, 30))
        Return bHeld
    End Function

    <Fact>
    Public Sub AutoDiscover_FindsTheGagesAndASecondClickAbortsToTheNoGageState()
        ' The click is queued with BeginInvoke, so OnUI returns at once. The test can then watch
        ' the status bar and click again while discovery runs, with 16 gages searched for.
        p.OnUI(Function() Main.BeginInvoke(New Action(Sub()
                                                          Common.Common.m_nNoTransToAutoDiscover = 16
                                                          Main.ButtonAutoDiscover.PerformClick()
                                                      End Sub)))
        Assert.True(p.WaitUntilOnUI(Function() Main.LabelStatusBar.Text = Text("DiscoveringTxt"), 20))
        ' A second click while discovery is in progress aborts it.
        Click(Main.ButtonAutoDiscover)
        Assert.True(p.WaitUntilOnUI(Function() Not Main.IsAutoDiscoverInProgress, 30))
        p.OnUI(Function()
                   ' After the abort, the status shows the cancelled text and no gage is listed.
                   ' Discovery and the system menu stay enabled, while run, graph, list and test
                   ' setup are not.
                   Assert.Equal(Text("Autodiscoverycanceledtxt"), Main.LabelStatusBar.Text)
                   Assert.Empty(Common.Common.TransducerList)
                   Assert.True(Main.ButtonAutoDiscover.Enabled AndAlso Main.SystemToolStripMenuItem.Enabled)
                   Assert.False(Main.ButtonRun.Enabled OrElse Main.ButtonGraph.Enabled OrElse Main.ButtonListView.Enabled OrElse Main.ConfigTestToolStripMenuItem.Enabled)
                   ' The search count is set back to the number of gages and discovery is started
                   ' again. The Ready call below waits for it to finish.
                   Common.Common.m_nNoTransToAutoDiscover = p.Addresses.Length
                   Main.ButtonAutoDiscover.PerformClick()
                   Return True
               End Function)
        Ready()
        p.OnUI(Function()
                   ' Discovery must list exactly the configured addresses, in order, and save the
                   ' port as the first field of the site comm settings.
                   Assert.Equal(p.Addresses, Common.Common.TransducerList.Select(Function(t) t.TransducerAddress).ToArray())
                   Assert.Equal(Environment.GetEnvironmentVariable("GAGE_LINK"), CommSettings.ReadSiteCommForEachTransducer().Split(","c)(0))
                   Assert.True(Main.TransducerControls(0).Visible AndAlso Main.ButtonMeterView.Enabled)
                   Return True
               End Function)
    End Sub

    <Fact>
    Public Sub ContinuousAutoDiscover_SearchesAgainWhileGagesAreMissing()
        p.OnUI(Function()
                   ' Asking for one gage more than exist keeps a gage missing. With continuous
                   ' discovery on and a 500 ms timer, a new search must start within 20 seconds.
                   Common.Common.m_nNoTransToAutoDiscover = p.Addresses.Length + 1
                   Common.Common.m_bContAutoDisc = True
                   Main.ContinuousAutoDiscoverTimer.Interval = 500
                   Return True
               End Function)
        Dim bSearched As Boolean = p.WaitUntilOnUI(Function() Main.IsAutoDiscoverInProgress, 20)
        p.OnUI(Function()
                   ' Continuous discovery is turned off and the count restored before asserting,
                   ' so a failure does not leave the program searching.
                   Common.Common.m_bContAutoDisc = False
                   Common.Common.m_nNoTransToAutoDiscover = p.Addresses.Length
                   Return True
               End Function)
        Assert.True(bSearched)
        Ready()
    End Sub

    <Fact>
    Public Sub Run_ReadsEveryGageIntoMetersListAndLiveFileUntilStopped()
        ' Row count of the live file before this run, used below to measure how many rows it
        ' added.
        Dim nScans As Integer = LiveRows().Length
        ' Readings count as new only if their time is after this moment. The run also waits for
        ' the indicator and for a nonzero conductivity on the last gage.
        Dim dtStart As Date = Now
        ' The indicator shows once a pass has read every gage.
        Assert.True(RunUntil(1000, Function() Main.ButtonAcqTime.Visible AndAlso Common.Common.TransducerList.All(Function(t) t.CurrentLevelAndTemperatureTime > dtStart) AndAlso
                                              Common.Common.TransducerList.Last().Conductivity.Value <> 0, 60))
        p.OnUI(Function()
                   ' Once acquisition stops, the indicator must be hidden. Every gage must be
                   ' connected, and its meter must show the list values formatted.
                   Assert.False(Main.ButtonAcqTime.Visible OrElse Main.IsAcquisitionRunning)
                   For i As Integer = 0 To Common.Common.TransducerList.Count - 1
                       Dim t As Transducer = Common.Common.TransducerList(i)
                       Assert.True(t.Connected)
                       ' Precision 3 builds the format "F3", so -1.25 shows as "-1.250".
                       Assert.Equal(t.Pressure.Value.ToString("F" & t.Pressure.Precision), Main.TransducerControls(i).Pressure.Text)
                       ' "#,###0.00" groups thousands and keeps two decimals, so 1234.5 shows as
                       ' "1,234.50".
                       Assert.Equal(t.Temperature.Value.ToString("#,###0.00"), Main.TransducerControls(i).Temperature.Text)
                   Next
                   Return True
               End Function)
        Dim astrRows() As String = LiveRows()
        ' The file must have gained at least one row per gage since the count taken before the
        ' run.
        Assert.True(astrRows.Length >= nScans + p.Addresses.Length)
        Dim astrLast() As String = astrRows.Last().Split(","c)
        Dim tLast As Transducer = Transducer(p.Addresses.Length - 1)
        ' The newest row must belong to the last gage: its name in column 0, pressure in column 5
        ' and conductivity in column 9, compared to three decimals.
        Assert.Equal(tLast.TransducerName, astrLast(0))
        Assert.Equal(tLast.Pressure.Value, Val(astrLast(5)), 3)
        Assert.Equal(tLast.Conductivity.Value, Val(astrLast(9)), 3)
    End Sub

    <Fact>
    Public Sub QueuedCommand_RunsBetweenReadings()
        Dim lstSent As New List(Of String)
        ' Collects every event tagged "CommandSend", that is, each command written out. The list
        ' is locked because the handler and the polling lambda both use it.
        Dim onSend As DormeRex.DormeRex.ReceiveHandler = Sub(a, strTag, strData)
                                                             If strTag = "CommandSend" Then
                                                                 SyncLock lstSent
                                                                     lstSent.Add(strData)
                                                                 End SyncLock
                                                             End If
                                                         End Sub
        Dim bQueued As Boolean = False
        AddHandler Main.DormeRex1.ReceivedDataFromDevice, onSend
        Try
            ' The clock request made while a pass holds the line is queued; it sets every clock and
            ' then the readings go on.
            Assert.True(RunUntil(1000, Function()
                                           ' The clock request is made once, at a moment when a
                                           ' command holds the line. It counts as queued only if
                                           ' "SyncAll:Transducer" then sits in the command list.
                                           If Not bQueued AndAlso Field(Of Boolean)("m_bCommandInProgress") Then
                                               Main.SetDeviceTime(0)
                                               bQueued = Field(Of List(Of String))("m_astrCmdStringList").Contains("SyncAll:Transducer")
                                           End If
                                           SyncLock lstSent
                                               ' The run ends once every gage has been sent its
                                               ' address followed by XWDT, and a command containing
                                               ' M7 comes after the last XWDT, showing that
                                               ' readings resumed after the clocks were set.
                                               Return bQueued AndAlso p.Addresses.All(Function(a) lstSent.Exists(Function(c) c.StartsWith(a & "XWDT"))) AndAlso
                                                      lstSent.FindLastIndex(Function(c) c.Contains("M7")) > lstSent.FindLastIndex(Function(c) c.Contains("XWDT"))
                                           End SyncLock
                                       End Function, 60))
        Finally
            ' The extra handler is removed even on failure, so later tests see only the program's
            ' own handlers.
            RemoveHandler Main.DormeRex1.ReceivedDataFromDevice, onSend
        End Try
        ' The command list must be empty once the queued request has run.
        Assert.Empty(Field(Of List(Of String))("m_astrCmdStringList"))
    End Sub

    <Fact>
    Public Sub ListAndMeterButtons_SwitchTheViewAndTheListShowsEachGage()
        Click(Main.ButtonListView)
        p.OnUI(Function()
                   Dim grid As DataGridView = Home().DataGridViewTransducer
                   Assert.True(grid.Visible AndAlso Not Main.TransducerControls(0).Visible)
                   ' The grid has one row per gage, in list order.
                   Assert.Equal(p.Addresses.Length, grid.Rows.Count)
                   For i As Integer = 0 To grid.Rows.Count - 1
                       Dim t As Transducer = Common.Common.TransducerList(i)
                       ' Cells 1 to 9 hold: a name starting with the gage's name, time, battery
                       ' percent, free memory percent, two images, pressure and temperature within
                       ' small tolerances, and conductivity text present only for gages that
                       ' support it.
                       Dim cells As DataGridViewCellCollection = grid.Rows(i).Cells
                       Assert.StartsWith(t.TransducerName, CStr(cells(1).Value))
                       Assert.Equal(t.TransducerTime, cells(2).Value)
                       Assert.Equal(t.BatteryLevel.ToString() & "%", cells(3).Value)
                       Assert.Equal(t.MemoryEmpty.ToString() & "%", cells(4).Value)
                       Assert.IsAssignableFrom(Of Drawing.Image)(cells(5).Value)
                       Assert.IsAssignableFrom(Of Drawing.Image)(cells(6).Value)
                       Assert.InRange(Val(cells(7).Value), t.Pressure.Value - 0.0006, t.Pressure.Value + 0.0006)
                       Assert.InRange(Val(cells(8).Value), t.Temperature.Value - 0.051, t.Temperature.Value + 0.051)
                       Assert.Equal(t.SupportConductivity, CStr(cells(9).Value) <> "")
                   Next
                   ' Meter view is restored in the same UI call, and the view type must say so.
                   Main.ButtonMeterView.PerformClick()
                   Assert.True(Main.TransducerControls(0).Visible AndAlso Not grid.Visible)
                   Assert.Equal(Ixrinia.FormMain.ViewType.Meter_View, Main.eViewType)
                   Return True
               End Function)
    End Sub

    <Fact>
    Public Sub Graph_ShowsPlotsThatButtonsLegendAndZoomMenuChange()
        ' Acquisition runs until the last gage's pressure trace has points, so the graph has data
        ' before it opens.
        Assert.True(RunUntil(1000, Function() Main.AxiPlotPressure.Channel(Common.Common.TransducerList.Last().GraphChannel).Count > 0, 60))
        Click(Main.ButtonGraph)
        p.OnUI(Function()
                   Dim plots As Control() = {Main.AxiPlotPressure, Main.AxiPlotTemperature, Main.AxiPlotConductivity}
                   Dim buttons As Button() = {Main.ButtonPressure, Main.ButtonTemperature, Main.ButtonConductivity}
                   Assert.Equal(Ixrinia.FormMain.ScreenType.Graph_Screen, Main.eScreenType)
                   ' This check fails only if the home screen and the first meter are both still
                   ' shown.
                   Assert.False(Home().Visible AndAlso Main.TransducerControls(0).Visible)
                   For i As Integer = 0 To 2
                       Assert.True(plots(i).Visible, plots(i).Name)
                       ' Each button hides its plot on the first click and shows it again on the
                       ' second.
                       buttons(i).PerformClick()
                       Assert.False(plots(i).Visible, plots(i).Name)
                       buttons(i).PerformClick()
                       Assert.True(plots(i).Visible, plots(i).Name)
                   Next
                   Return True
               End Function)

        ' The second gage's legend box hides only its trace; "All" shows it again.
        Dim nOther As Integer = Transducer(0).GraphChannel, nLast As Integer = Transducer(p.Addresses.Length - 1).GraphChannel
        ' Legend boxes are indexed by gage position, so this is the last gage's box, and nOther is
        ' the first gage's channel.
        Dim box As CheckBox = Main.Graph.CheckBoxList(p.Addresses.Length - 1)
        p.OnUI(Function()
                   ' The box is unchecked directly and then mouse-up is raised. The test expects
                   ' the traces and the All box to follow on mouse-up.
                   box.Checked = False
                   Return True
               End Function)
        Mouse(box, "OnMouseUp", MouseButtons.Left)
        p.OnUI(Function()
                   Assert.False(Main.AxiPlotPressure.Channel(nLast).Visible OrElse Main.AxiPlotTemperature.Channel(nLast).Visible OrElse Main.CheckBoxAllTransducer.Checked, "trace or All still on")
                   Assert.True(Main.AxiPlotPressure.Channel(nOther).Visible, "other trace hidden")
                   Main.CheckBoxAllTransducer.Checked = True
                   Return True
               End Function)
        ' Checking All and raising mouse-up must recheck the last gage's box and show its trace
        ' again.
        Mouse(Main.CheckBoxAllTransducer, "OnMouseUp", MouseButtons.Left)
        Assert.True(p.OnUI(Function() box.Checked AndAlso Main.AxiPlotPressure.Channel(nLast).Visible), "All did not show the trace")

        ' A right click on the temperature plot opens the zoom menu for it.
        Dim plot As AxiPlotLibrary.AxiPlotX = Main.AxiPlotTemperature
        ' A right-button mouse-up at the plot's centre must open the zoom menu.
        Mouse(plot, "OnMouseUp", MouseButtons.Right, plot.Width \ 2, plot.Height \ 2)
        p.OnUI(Function()
                   Assert.True(Main.ContextMenuStripGraphZoom.Visible, "zoom menu for " & plot.Bounds.ToString())
                   ' Spans are taken first. ZoomOut must halve the Y span, Y-axis zoom-out must
                   ' restore it, and ZoomIn must halve the X span, each checked to six decimals.
                   Dim dYSpan As Double = plot.YAxis(0).Span, dXSpan As Double = plot.XAxis(0).Span
                   Main.ZoomOutToolStripMenuItem.PerformClick()
                   Assert.Equal(dYSpan / 2, plot.YAxis(0).Span, 6)
                   Main.YAxisZoomOutToolStripMenuItem.PerformClick()
                   Assert.Equal(dYSpan, plot.YAxis(0).Span, 6)
                   Main.ZoomInToolStripMenuItem.PerformClick()
                   Assert.Equal(dXSpan / 2, plot.XAxis(0).Span, 6)
                   ' The menu is closed and the meter view restored, so the next test starts from
                   ' the meters.
                   Main.ContextMenuStripGraphZoom.Close()
                   Main.ButtonMeterView.PerformClick()
                   Return True
               End Function)
    End Sub

    <Fact>
    Public Sub Alarm_ShowsOnRowMeterAndStatusBarUntilAcknowledged()
        Dim strAddress As String = p.Addresses(0)
        Click(Main.ButtonMeterView)
        ' A high-alarm limit of -9999.000 lies below the readings, so the high alarm trips once
        ' WarnAlarm "1" enables alarms.
        Assert.True(Main.SendNormalCommandToSetData(strAddress, CommandSet.AlarmHigh, "0", "-9999.000"))
        Assert.True(Main.SendNormalCommandToSetData(strAddress, CommandSet.WarnAlarm, "0", "1"))
        Dim bShown As Boolean = p.WaitUntilOnUI(Function() Main.TransducerControls(0).Alarm.Visible, 20)
        ' Alarms are switched back off before asserting, whether or not the alarm showed.
        Main.SendNormalCommandToSetData(strAddress, CommandSet.WarnAlarm, "0", "0")
        Assert.True(bShown)
        p.OnUI(Function()
                   Assert.Equal(AlarmWarningStatus.AlarmHigh, Common.Common.TransducerList(0).AlarmStatus)
                   Assert.Equal(Common.Common.TransducerList(0).TransducerName & ": " & Text("HighAlarmTxt"), Main.LabelStatusBar.Text)
                   Return True
               End Function)
        ' The row's alarm cell value is kept so that, after acknowledging, the test can check it
        ' was replaced with a different object.
        Dim cell As Object = p.OnUI(Function() Home().DataGridViewTransducer.Rows(0).Cells(6).Value)
        ' Clicking the meter's alarm indicator must acknowledge the alarm, clear the status, and
        ' hide the indicator.
        Mouse(Main.TransducerControls(0).Alarm, "OnMouseClick", MouseButtons.Left)
        p.OnUI(Function()
                   Assert.Equal(AlarmWarningStatus.Clear, Common.Common.TransducerList(0).AlarmStatus)
                   Assert.False(Main.TransducerControls(0).Alarm.Visible)
                   Assert.NotSame(cell, Home().DataGridViewTransducer.Rows(0).Cells(6).Value)
                   Return True
               End Function)
    End Sub

    <Fact>
    Public Sub GageThatStopsAnswering_IsShownDisconnectedAndDroppedWhileTheOthersReadOn()
        Dim strName As String = Transducer(0).TransducerName
        Dim bShown As Boolean = False
        p.OnUI(Function()
                   Dim t As Transducer = Common.Common.TransducerList(0)
                   ' Pointing the first entry at address 9 makes it stop answering, as long as no
                   ' gage on the line uses 9. The changed value is then stored back in the list.
                   t.TransducerAddress = "9"
                   Common.Common.TransducerList(0) = t
                   Return True
               End Function)
        ' The display drops it and runs acquisition on with the rest.
        Assert.True(RunUntil(1000, Function()
                                       ' Later status text may replace the disconnect message, so
                                       ' once seen it is remembered across polls.
                                       bShown = bShown OrElse Main.LabelStatusBar.Text = String.Format(Text("DisconnectedTxt"), strName)
                                       Return Common.Common.TransducerList.Count = p.Addresses.Length - 1 AndAlso Main.IsAcquisitionRunning
                                   End Function, 90))
        p.OnUI(Function()
                   Assert.True(bShown)
                   ' The first gage must be the one dropped, with the others left in their order.
                   Assert.Equal(p.Addresses.Skip(1), Common.Common.TransducerList.Select(Function(t) t.TransducerAddress))
                   ' Rediscovery restores the full list, and the Ready call below waits for it.
                   Main.ButtonAutoDiscover.PerformClick()
                   Return True
               End Function)
        Ready()
    End Sub

    <Fact>
    Public Sub ReplyTheParserRejects_KeepsTheLastReadingAndFailsTheCommand()
        ' VB keeps an event's handlers in the hidden field ReceivedDataFromDeviceEvent. Invoking
        ' that delegate hands the program's handlers a made-up reply without using the port.
        Dim raise As [Delegate] = CType(GetType(DormeRex.DormeRex).GetField("ReceivedDataFromDeviceEvent", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main.DormeRex1), [Delegate])
        Dim strAddress As String = p.Addresses(0)
        Dim dLevel As Double = Transducer(0).Pressure.Value
        ' A reply that does not parse must set the failure flag and leave the last pressure
        ' unchanged.
        raise.DynamicInvoke(strAddress, "PresAndTemp: ", strAddress & "NOT A READING")
        Assert.True(Field(Of Boolean)("m_bInstResponseFailed"))
        Assert.Equal(dLevel, Transducer(0).Pressure.Value)
        ' The valid reply "0-1.250+1+20.50+0" for gage 0 must give pressure -1.25 and temperature
        ' 20.5, and clear m_bCmdIssued.
        raise.DynamicInvoke(strAddress, "PresAndTemp: ", strAddress & "-1.250+1+20.50+0")
        Assert.False(Field(Of Boolean)("m_bCmdIssued"))
        Assert.Equal(-1.25, Transducer(0).Pressure.Value)
        Assert.Equal(20.5, Transducer(0).Temperature.Value)

        ' A conductivity gage's temperature below zero, read for a calibration point, keeps its sign and passes.
        GetType(Ixrinia.FormMain).GetField("m_bInstResponseFailed", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Main, False)
        Dim nPoint As Integer = Main.m_nSelectedCalibPoint
        ' Calibration point 1 is selected for this one reply only, and the old selection is
        ' restored straight after.
        Main.m_nSelectedCalibPoint = 1
        raise.DynamicInvoke(strAddress, "ConductTemp: ", strAddress & "-2.50+0")
        Main.m_nSelectedCalibPoint = nPoint
        Assert.Equal(-2.5, Transducer(0).Temperature.Value)
        Assert.False(Field(Of Boolean)("m_bInstResponseFailed"))
    End Sub

    <Fact>
    Public Sub EmptyAcquisitionInterval_ReadsPassAfterPass()
        Dim nRows As Integer = LiveRows().Length
        ' With interval 0, passes must keep coming: at least two more rows per gage must reach the
        ' live file within 60 seconds.
        Assert.True(RunUntil(0, Function() LiveRows().Length >= nRows + 2 * p.Addresses.Length, 60))
        ' Once stopped, the acquisition indicator must be hidden.
        Assert.False(p.OnUI(Function() Main.ButtonAcqTime.Visible))
    End Sub

End Class
