Imports System.Linq
Imports System.Reflection
Imports System.Threading
Imports Ixrinia.Common

''' <summary>
''' The program started once for the gage actions, after its first discovery. A thread answers No
''' to the first run's question about software updates for as long as the program runs.
''' </summary>
Public Class GageActionProgram
    Implements IDisposable
    ''' <summary>
    ''' The one running program that the GageActionTests share through the class fixture. It is
    ''' started when the fixture is built and ended by Dispose.
    ''' </summary>
    Public ReadOnly P As New RunningProgram()
    ''' <summary>
    ''' Set only by Dispose. The answering thread checks it before each pass, so the thread stops at
    ''' most one pass and one 300 ms sleep later.
    ''' </summary>
    Private m_bClosing As Boolean

    ''' <summary>
    ''' The answerer is started before anything waits on the program. That way an update question
    ''' shown during startup is answered while the bounds are set and while WaitIdle waits for the
    ''' first discovery.
    ''' </summary>
    Public Sub New()
        ' The thread polls rather than waiting on an event. Each pass works on the boxes through
        ' P.OnUI, so forms are only touched from the program's own thread.
        Dim answerer As New Thread(Sub()
                                       While Not m_bClosing
                                           Try
                                               P.OnUI(Function()
                                                          ' Only boxes whose text contains "update" are
                                                          ' answered, and every other message box is left for
                                                          ' the test that opened it. ToList copies the matches
                                                          ' first, so a click that closes a box does not
                                                          ' change the collection being enumerated.
                                                          For Each frm As Ixrinia.FormMessage In Application.OpenForms.OfType(Of Ixrinia.FormMessage)().Where(Function(f) f.LabelMessage.Text.Contains("update")).ToList()
                                                              frm.ButtonCancel.PerformClick()
                                                          Next
                                                          Return True
                                                      End Function)
                                           Catch
                                               ' The program has gone (or hangs, which the test waiting on it reports).
                                               Exit While
                                           End Try
                                           ' The pause keeps the UI thread mostly free for the
                                           ' tests, while a question is still answered within
                                           ' about a third of a second.
                                           Thread.Sleep(300)
                                       End While
                                   End Sub) With {.IsBackground = True}
        answerer.Start()
        ' As maximised at start (a window manager does that; Xvfb has none).
        P.OnUI(Function()
                   ' Controls laid out from the form's size get the same room as in a maximised
                   ' window, as a user would see them.
                   P.Form.Bounds = Screen.PrimaryScreen.WorkingArea
                   Return True
               End Function)
        ' The constructor returns only once the gages are found and read, so the first test starts
        ' from a settled program.
        WaitIdle()
    End Sub

    ''' <summary>Waits until a discovery has found all the gages and read them, and the wait dialog is gone.</summary>
    Public Sub WaitIdle()
        Assert.True(P.WaitUntilOnUI(Function() P.Form.Common.TransducerList.Count = P.Addresses.Length AndAlso Not P.Form.IsAutoDiscoverInProgress AndAlso
                                               P.Form.Common.TransducerList.All(Function(t) t.IsTestPeriodRead) AndAlso
                                               Not Application.OpenForms.OfType(Of Ixrinia.FormWait)().Any(Function(f) f.Visible), 120), "gages not found")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag is set first, so the answering thread leaves its loop. If a pass is still
        ' running when the program goes, the thread's Catch ends the loop.
        m_bClosing = True
        P.Dispose()
    End Sub
End Class

''' <summary>
''' Each action on one gage, clicked on its meter display and on its row of the list view, against
''' the gage stand-in (gage 0 model 555, gage 1 model 585 with conductivity); the gage's state is
''' then read back through the program. Each test leaves the gages' settings as it found them.
''' </summary>
Public Class GageActionTests
    Implements IClassFixture(Of GageActionProgram)

    ''' <summary>
    ''' Used for every call onto the program's thread.
    ''' </summary>
    Private ReadOnly P As RunningProgram
    ''' <summary>
    ''' Kept so that a test which removes gages can wait for the rediscovery through WaitIdle.
    ''' </summary>
    Private ReadOnly Program As GageActionProgram

    ''' <summary>
    ''' xunit passes the same fixture instance to each test of the class, so the gages' state
    ''' carries from one test to the next.
    ''' </summary>
    Public Sub New(ByVal fixture As GageActionProgram)
        Program = fixture
        P = fixture.P
    End Sub

    Private Function Main() As Ixrinia.FormMain
        Return P.Form
    End Function

    Private Shared Function Home() As Ixrinia.HomeScreen
        Return Ixrinia.My.MyProject.Forms.HomeScreen
    End Function

    ''' <summary>
    ''' Read on the program's thread, so the list is not read while the program is changing it.
    ''' </summary>
    Private Function Gage(ByVal nIndex As Integer) As Transducer
        Return P.OnUI(Function() Main.Common.TransducerList(nIndex))
    End Function

    ''' <summary>Runs f on the program's thread and waits for it.</summary>
    Private Sub Run(ByVal f As Action)
        ' OnUI is called here only with functions, so the action is wrapped in one. Its True
        ' result is discarded.
        P.OnUI(Function()
                   f()
                   Return True
               End Function)
    End Sub

    ''' <summary>
    ''' Shows the meter or the list view, then clicks as a user: on the meter display's control
    ''' (its Click and MouseClick; a right click is MouseDown, MouseClick and MouseUp) or on the
    ''' list cell. The click is posted, so that a dialog it opens can be worked while it waits;
    ''' Done waits for the click's end.
    ''' </summary>
    Private Function Click(ByVal nRow As Integer, ByVal nColumn As Integer, ByVal meter As Func(Of TransducerDisplayControl.DisplayControl, Control), ByVal eButton As MouseButtons) As IAsyncResult
        ' Button, one click and position (2,2). The same arguments serve the down, click and up
        ' calls and become the inner mouse arguments of the list cell click.
        Dim e As New MouseEventArgs(eButton, 1, 2, 2, 0)
        ' A null meter selector means the click goes to the list view.
        Dim bList As Boolean = (meter Is Nothing)
        ' ShowView runs and returns before the click is posted, so the right view is shown when
        ' the click arrives.
        ShowView(bList)
        ' BeginInvoke returns at once. Its IAsyncResult is what Done waits on, which lets a test
        ' work a dialog the click opens in the meantime.
        Return P.Form.BeginInvoke(New Action(Sub()
                                                 If bList Then
                                                     ' The cell arguments take the column first, then the
                                                     ' row. Raising OnCellMouseClick runs the grid's own
                                                     ' handlers as a real click on that cell would.
                                                     Raise(Home.DataGridViewTransducer, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(nColumn, nRow, 2, 2, e))
                                                 Else
                                                     ' TransducerControls is indexed by the same row
                                                     ' number as the list, and the selector picks which
                                                     ' part of that gage's meter display gets the click.
                                                     Dim c As Control = meter(Main.TransducerControls(nRow))
                                                     ' A left click raises OnClick then OnMouseClick. Any
                                                     ' other button raises down, click and up, in the
                                                     ' order Windows Forms raises them for a real click.
                                                     For Each strName As String In If(eButton = MouseButtons.Left, {"OnClick", "OnMouseClick"}, {"OnMouseDown", "OnMouseClick", "OnMouseUp"})
                                                         ' OnClick takes plain EventArgs and the others take
                                                         ' the mouse arguments. Raise looks up each method by
                                                         ' the argument's runtime type.
                                                         Raise(c, strName, If(strName = "OnClick", EventArgs.Empty, e))
                                                     Next
                                                 End If
                                             End Sub))
    End Function

    Private Sub ShowView(ByVal bList As Boolean)
        Run(Sub()
                If bList Then Main.ButtonListView.PerformClick() Else Main.ButtonMeterView.PerformClick()
            End Sub)
    End Sub

    Private Shared Sub Raise(ByVal c As Control, ByVal strMethod As String, ByVal e As EventArgs)
        ' GetMethod matches the protected method whose single parameter is exactly e's type. If
        ' none matches it returns Nothing, and the Invoke then throws, which fails the test.
        c.GetType().GetMethod(strMethod, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>Chooses an item of the transducer menu the click opened, as a user's click reports it.</summary>
    Private Sub MenuItem(ByVal item As ToolStripItem)
        Run(Sub()
                ' The menu must already be open from a right click whose Done has returned.
                ' OnItemClicked reports the item as a user's click on it would.
                Assert.True(Main.ContextMenuStripTransInfo.Visible, "menu not shown")
                Raise(Main.ContextMenuStripTransInfo, "OnItemClicked", New ToolStripItemClickedEventArgs(item))
            End Sub)
    End Sub

    Private Sub Done(ByVal ar As IAsyncResult)
        ' 90 seconds covers the gage commands a click may send. EndInvoke then rethrows any
        ' exception the click raised, so a failing handler fails the test.
        Assert.True(ar.AsyncWaitHandle.WaitOne(90000), "the click did not end")
        P.Form.EndInvoke(ar)
    End Sub

    ''' <summary>The form of type T once it is shown.</summary>
    Private Function Shown(Of T As Form)() As T
        Dim frm As T = Nothing
        Assert.True(P.WaitUntilOnUI(Function()
                                        ' Only a visible form counts, since a hidden form of the
                                        ' same type can still be listed in OpenForms. The lambda
                                        ' stores the match for the return.
                                        frm = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                        Return frm IsNot Nothing
                                    End Function, 60), GetType(T).Name & " not shown")
        Return frm
    End Function

    Private Function Text(ByVal strKey As String) As String
        ' Expected texts come from the program's own language table, so the asserts hold whichever
        ' language it loads.
        Return P.OnUI(Function() Ixrinia.My.MyProject.Forms.LangDef.LoadString(strKey))
    End Function

    Private Function StatusBar() As String
        Return P.OnUI(Function() Main.LabelStatusBar.Text)
    End Function

    ''' <summary>Clicks OK on the message box the posted click opened and returns its text.</summary>
    Private Function Answered(ByVal ar As IAsyncResult) As String
        ' Called while the posted click is still inside its handler. The click cannot finish until
        ' the box is answered, so Done comes only after OK.
        Dim frm As Ixrinia.FormMessage = Shown(Of Ixrinia.FormMessage)()
        Dim strText As String = P.OnUI(Function() frm.LabelMessage.Text)
        Run(Sub() frm.ButtonOK.PerformClick())
        Done(ar)
        Return strText
    End Function

    ''' <summary>Sets the gage's clock an hour off the PC through the program's own clock command.</summary>
    Private Sub Skew(ByVal nIndex As Integer)
        ' The invariant culture keeps the slashes literal. A culture whose date separator differs
        ' would otherwise change the command text.
        Run(Sub() Main.SendNormalCommandToSetData(Main.Common.TransducerList(nIndex).TransducerAddress, CommandSet.DateTime, "",
                                                  Now.AddHours(1).ToString("yyyy/MM/dd_HH:mm:ss", Globalization.CultureInfo.InvariantCulture)))
    End Sub

    Private Function InStep(ByVal nIndex As Integer) As Boolean
        ' The program queries the gage's clock and updates IsSynchronized, which is then read
        ' back. After Skew it is expected False, and after a sync True.
        Run(Sub() Main.SendDateTimeCommand(nIndex, True))
        Return Gage(nIndex).IsSynchronized
    End Function

    ''' <summary>
    ''' The configure screen the click opened: the column and transducer index of the cell it
    ''' selected; the cell then gets f's value and the screen is saved.
    ''' </summary>
    Private Function Configured(ByVal ar As IAsyncResult, ByVal f As Func(Of DataGridViewCell, Object)) As String
        ' Done comes first, because the configure screen is opened by the click and must be in
        ' place before its grid is read.
        Done(ar)
        Return P.OnUI(Function()
                          Dim frm As Ixrinia.FormConfigure = Ixrinia.My.MyProject.Forms.FormConfigure
                          Dim cell As DataGridViewCell = frm.DataGridViewConfigParam.CurrentCell
                          ' Cell 13 of the selected row holds the transducer index. So "5:0" is
                          ' column 5 on gage 0's row, and "9:1" is column 9 on gage 1's row.
                          Dim strAt As String = cell.ColumnIndex & ":" & CStr(cell.OwningRow.Cells(13).Value)
                          ' The value is set and Save pressed in one UI call, so the edit is saved
                          ' before any other message runs.
                          cell.Value = f(cell)
                          frm.ButtonSave.PerformClick()
                          Return strAt
                      End Function)
    End Function

    <Fact>
    Public Sub Battery_ANewBatteryIsWrittenToTheGage()
        ' Each test runs the meter pass, then the list pass, and the list pass restores what the
        ' meter pass changed. Here the meter writes type Other with 7.5, and the list puts back
        ' Alkalline with 19.
        For Each bList As Boolean In {False, True}
            Dim ar As IAsyncResult = Click(0, 3, If(bList, Nothing, Function(d) d.Battery), MouseButtons.Left)
            Dim frm As Ixrinia.FormBattery = Shown(Of Ixrinia.FormBattery)()
            ' The capacity shown proves the previous pass's write reached the gage.
            Assert.Equal(If(bList, "7.5", "19"), P.OnUI(Function() frm.TextBoxCapacity.Text))
            Run(Sub()
                    frm.ComboBoxBatteryType.SelectedIndex = If(bList, 2, 1)
                    frm.TextBoxCapacity.Text = If(bList, "19", "7.5")
                    frm.ButtonInstall.PerformClick()
                End Sub)
            Done(ar)
            ' The write was queued while the battery screen held the line; it is sent after.
            Assert.True(P.WaitUntilOnUI(Function() Not Main.TimerOtherCmd.Enabled, 30))
            ' The battery is read again before the assert, so the values come from the gage and
            ' not from the battery screen.
            Run(Sub() Main.SendBatteryCommand(0, True))
            Assert.Equal(If(bList, 19.0, 7.5), Gage(0).Battery.Capacity)
            Assert.Equal(If(bList, BatteryType.Alkalline, BatteryType.Other), Gage(0).Battery.BatteryType)
        Next
        ' A conductivity gage has no battery to change.
        Done(Click(1, 3, Function(d) d.Battery, MouseButtons.Left))
        ' The conductivity gage's click opens no screen, so Done alone lets the status be read.
        Assert.Equal(Text("BatteryChangeNotPossible"), StatusBar())
    End Sub

    <Fact>
    Public Sub Clock_SetFromThePCForOneGageForAllAndInItsDialog()
        For Each bList As Boolean In {False, True}
            Skew(0)
            ' Checks that the gage really is out of step before the click, so the sync afterwards
            ' is the click's doing.
            Assert.False(InStep(0))
            ' A left click on the clock syncs the gage straight away, with no dialog.
            Done(Click(0, 2, If(bList, Nothing, Function(d) d.Time), MouseButtons.Left))
            Assert.True(InStep(0))

            Skew(1)
            Dim ar As IAsyncResult = Click(1, 2, If(bList, Nothing, Function(d) d.Time), MouseButtons.Right)
            Dim frm As Ixrinia.FormTransTime = Shown(Of Ixrinia.FormTransTime)()
            ' EndsWith, because the label puts other text before the status wording.
            Assert.EndsWith(Text("TimeNotSynchronozedTxt"), P.OnUI(Function() frm.LabelSyncStatus.Text))
            Run(Sub() frm.ButtonSynchronize.PerformClick())
            Assert.EndsWith(Text("TimeSynchronizedTxt"), P.OnUI(Function() frm.LabelSyncStatus.Text))
            Run(Sub() frm.ButtonClose.PerformClick())
            Done(ar)
            Assert.True(InStep(1))
        Next
        Skew(0)
        Skew(1)
        ' The PC time button syncs every listed gage at once.
        Run(Sub() Main.ButtonPCTime.PerformClick())
        ' And, not AndAlso, so both gages are queried even if the first is out of step.
        Assert.True(InStep(0) And InStep(1))
        Assert.False(P.OnUI(Function() Application.OpenForms.OfType(Of Ixrinia.FormWait)().Any(Function(f) f.Visible)), "wait dialog left open")
    End Sub

    <Fact>
    Public Sub FieldOffset_TheConfigureScreenOpensOnTheGagesOffsetAndSetsIt()
        For Each bList As Boolean In {False, True}
            ' The meter pass sets 1.25 and the list pass puts the offset back to 0.
            Dim dOffset As Double = If(bList, 0, 1.25)
            Assert.Equal("5:0", Configured(Click(0, 7, If(bList, Nothing, Function(d) d.Pressure), MouseButtons.Left), Function(c) dOffset.ToString()))
            ' Reads the gage's scale settings again, so FieldOffset reflects the gage. The assert
            ' compares to 3 decimal places.
            Run(Sub() Main.SendNormalCommandToGetData("0", CommandSet.ScaleFactor, "", "", 0, True))
            Assert.Equal(dOffset, Gage(0).FieldOffset.Value, 3)
        Next
    End Sub

    <Fact>
    Public Sub TemperatureUnit_ChangedOnTheGageAndTheReadingsFollow()
        ' A fresh reading in Celsius is the baseline. The first pass expects Fahrenheit unchecked,
        ' so the gage starts in Celsius.
        Run(Sub() Main.SendMCommandsForLTCData(True, False))
        Dim dCelsius As Double = Gage(0).Temperature.Value
        For Each bList As Boolean In {False, True}
            Done(Click(0, 8, If(bList, Nothing, Function(d) d.Temperature), MouseButtons.Left))
            Dim frm As Ixrinia.FormChangeTemperature = Shown(Of Ixrinia.FormChangeTemperature)()
            Assert.Equal(bList, P.OnUI(Function() frm.RadioButtonFahrenheit.Checked))
            Run(Sub()
                    If bList Then frm.RadioButtonCelsius.Checked = True Else frm.RadioButtonFahrenheit.Checked = True
                    frm.ButtonOK.PerformClick()
                End Sub)
            Run(Sub() Main.SendMCommandsForLTCData(True, False))
            Assert.Equal(If(bList, TemperatureUnit.Centigrade, TemperatureUnit.Fahrenheit), CType(Gage(0).Temperature.Unit, TemperatureUnit))
            ' The stand-in's temperature drifts by up to 0.03 degC a second; C and F stay about 45 apart.
            Assert.InRange(Gage(0).Temperature.Value - If(bList, dCelsius, dCelsius * 9 / 5 + 32), -5, 5)
        Next
    End Sub

    <Fact>
    Public Sub Conductivity_RangeIsSetAndASolutionCalibrationIsWrittenAndLogged()
        For Each bList As Boolean In {False, True}
            ' The meter pass sets unit 2 and the list pass sets 3, the unit the gage is expected
            ' to end in.
            Dim nUnit As Integer = If(bList, 3, 2)
            Assert.Equal("9:1", Configured(Click(1, 9, If(bList, Nothing, Function(d) d.Conductivity), MouseButtons.Left), Function(c) Main.GetConductivityUnit(nUnit)))
            Run(Sub() Main.SendConductivityCommand(1, True))
            Assert.Equal(nUnit, Gage(1).Conductivity.Unit)
        Next

        For Each bList As Boolean In {False, True}
            Dim ar As IAsyncResult = Click(1, 9, If(bList, Nothing, Function(d) d.Conductivity), MouseButtons.Right)
            Dim frm As Ixrinia.FormCondCalibration = Shown(Of Ixrinia.FormCondCalibration)()
            Dim grid As DataGridView = frm.DataGridViewCalibration
            Run(Sub() frm.ButtonRead.PerformClick())
            ' The read fills point 1's conductance in the background, so the test waits for the
            ' cell rather than for the click.
            Assert.True(P.WaitUntilOnUI(Function() CStr(grid.Rows(0).Cells(frm.ColumnConductance.Index).Value) <> "", 30), "point 1 not read")
            Run(Sub()
                    grid.CurrentCell = grid.Rows(0).Cells(frm.ColumnSolution.Index)
                    grid.BeginEdit(True)
                    ' Typed through the editing control, so the grid's own end-of-edit handling
                    ' runs as it does for a user.
                    grid.EditingControl.Text = "1413"
                    grid.EndEdit()
                    frm.ButtonCalibrate.PerformClick()
                End Sub)
            ' The log lists the calibrations the gage keeps, this one last with its point 1.
            Assert.Equal(If(bList, 2, 1), P.OnUI(Function() frm.DataGridViewLog.Rows.Count))
            ' The log row for this calibration, last in the list, must carry the cell constant the
            ' grid shows. The log value is formatted to six decimals to match the grid's text.
            Assert.Equal(CStr(grid.Rows(0).Cells(frm.ColumnCellConstant.Index).Value), P.OnUI(Function() CDbl(frm.DataGridViewLog.Rows(If(bList, 1, 0)).Cells(4).Value).ToString("0.000000")))
            Run(Sub() frm.ButtonClose.PerformClick())
            Done(ar)
            ' The gage is back in the units it was in.
            Assert.Equal(3, Gage(1).Conductivity.Unit)
        Next
    End Sub

    <Fact>
    Public Sub Connection_ADisconnectedGageLeavesAndAutoDiscoverConnectsItAgain()
        ' Gage 1 from its list row, then gage 0 from its meter's chain link.
        Dim anChannel() As Integer = {Gage(0).GraphChannel, Gage(1).GraphChannel}
        For Each bList As Boolean In {True, False}
            Dim nGage As Integer = If(bList, 1, 0)
            Done(Click(nGage, 0, If(bList, Nothing, Function(d) d.Link), MouseButtons.Left))
            ' After gage 1 leaves from its list row only address "0" remains. After gage 0 leaves
            ' from its meter, none remain.
            Assert.Equal(If(bList, {"0"}, {}), P.OnUI(Function() Main.Common.TransducerList.Select(Function(t) t.TransducerAddress).ToArray()))
            Assert.False(P.OnUI(Function() Main.AxiPlotPressure.Channel(anChannel(nGage)).Visible))
            ' nGage equals what is left: one list row after the first pass, no visible meter
            ' display after the second.
            Assert.Equal(nGage, P.OnUI(Function() If(bList, Home.DataGridViewTransducer.Rows.Count, Main.TransducerControls.Count(Function(d) d.Visible))))
        Next
        Run(Sub() Main.ButtonAutoDiscover.PerformClick())
        Program.WaitIdle()
    End Sub

    <Fact>
    Public Sub EditAndInfo_RenameChangeTheAddressAndShowTheIdentifyDetails()
        Dim strSerial As String = Gage(0).TransducerSerialNumber
        Dim strName As String = Gage(0).TransducerName
        For Each bList As Boolean In {False, True}
            ' A right click on the title opens the transducer menu, and Done returns with it still
            ' open for MenuItem.
            Done(Click(0, 1, If(bList, Nothing, Function(d) d.Title), MouseButtons.Right))
            MenuItem(Main.EditToolStripMenuItem)
            Dim frm As Ixrinia.FormEditTransducer = Shown(Of Ixrinia.FormEditTransducer)()
            Run(Sub()
                    ' The meter pass renames the gage to "Well A" at address 5, and the list pass
                    ' restores its name and address 0.
                    frm.TextBoxName.Text = If(bList, strName, "Well A")
                    frm.ComboBoxAddress.SelectedItem = If(bList, "0", "5")
                    frm.ButtonSave.PerformClick()
                End Sub)
            Assert.Equal(If(bList, "0", "5"), Gage(0).TransducerAddress)
            Assert.Equal(If(bList, strName, "Well A"), Gage(0).TransducerName)
            Assert.StartsWith(Gage(0).TransducerName, P.OnUI(Function() If(bList, CStr(Home.DataGridViewTransducer.Rows(0).Cells(1).Value), Main.TransducerControls(0).Title.Text)))
            ' The gage answers at its new address.
            Assert.True(P.OnUI(Function() Main.SendNormalCommandToSetData(If(bList, "0", "5"), CommandSet.DateTime, "", Now.ToString("yyyy/MM/dd_HH:mm:ss", Globalization.CultureInfo.InvariantCulture))))

            Done(Click(0, 1, If(bList, Nothing, Function(d) d.Title), MouseButtons.Right))
            MenuItem(Main.InfoToolStripMenuItem)
            Dim info As Ixrinia.TransducerInfo = Shown(Of Ixrinia.TransducerInfo)()
            ' The first three info rows give name, serial number and model, and gage 0 is model
            ' 555.
            Assert.Equal({Gage(0).TransducerName, strSerial, "555"}, P.OnUI(Function() info.ListViewInfo.Items.Cast(Of ListViewItem)().Take(3).Select(Function(i) i.SubItems(1).Text.Trim()).ToArray()))
            Run(Sub() info.ButtonClose.PerformClick())
        Next
    End Sub

    <Fact>
    Public Sub Edit_RefusesAnEmptyNameAnAddressTakenAndAGageThatDoesNotAnswer()
        Dim strName As String = Gage(0).TransducerName
        Done(Click(0, 1, Function(d) d.Title, MouseButtons.Right))
        MenuItem(Main.EditToolStripMenuItem)
        Dim frm As Ixrinia.FormEditTransducer = Shown(Of Ixrinia.FormEditTransducer)()
        ' A single space counts as blank.
        Run(Sub() frm.TextBoxName.Text = " ")
        ' Save is posted, so Answered can press OK on the box while the save waits.
        Assert.Equal(Text("FieldCanNotBeBlankTxt"), Answered(P.Form.BeginInvoke(New Action(Sub() frm.ButtonSave.PerformClick()))))
        Run(Sub()
                frm.TextBoxName.Text = strName
                ' Address 1 belongs to gage 1.
                frm.ComboBoxAddress.SelectedItem = "1"
            End Sub)
        Assert.Contains("already used", Answered(P.Form.BeginInvoke(New Action(Sub() frm.ButtonSave.PerformClick()))))
        Assert.Equal(strName, Gage(0).TransducerName)
        Assert.Equal("0", Gage(0).TransducerAddress)

        ' Gage 1 listed at an address where no gage answers.
        Run(Sub()
                Dim objTransducer As Transducer = Main.Common.TransducerList(1)
                ' The changed entry is stored back into the list, so the program sees the new
                ' address.
                objTransducer.TransducerAddress = "9"
                Main.Common.TransducerList(1) = objTransducer
            End Sub)
        Run(Sub() frm.ButtonCancel.PerformClick())
        Done(Click(1, 1, Function(d) d.Title, MouseButtons.Right))
        MenuItem(Main.EditToolStripMenuItem)
        frm = Shown(Of Ixrinia.FormEditTransducer)()
        Run(Sub()
                ' No gage answers at 7, so the change is refused and gage 1 keeps address 9.
                frm.ComboBoxAddress.SelectedItem = "7"
                frm.ButtonSave.PerformClick()
            End Sub)
        Assert.Equal("9", Gage(1).TransducerAddress)
        Assert.EndsWith("address not changed", StatusBar())
        Run(Sub() frm.ButtonCancel.PerformClick())
        Run(Sub()
                Dim objTransducer As Transducer = Main.Common.TransducerList(1)
                ' Gage 1 gets its real address back for the later tests.
                objTransducer.TransducerAddress = "1"
                Main.Common.TransducerList(1) = objTransducer
            End Sub)
    End Sub

    <Fact>
    Public Sub Alarm_AcknowledgeClearsIt()
        For Each bList As Boolean In {False, True}
            ' As the gage's alarm broadcast arrives.
            ShowView(bList)
            ' The broadcast text is handed to the same handler the program uses for gage 0's
            ' alarm.
            Run(Sub() Main.SetAlarmWarningStatus("0AHI+31.0", 0))
            ' The display may update after the handler returns. The list shows the alarm in cell 6
            ' and the meter in its Alarm part.
            Assert.True(P.WaitUntilOnUI(Function() If(bList, Home.DataGridViewTransducer.Rows(0).Cells(6).Value IsNot Nothing, Main.TransducerControls(0).Alarm.Visible), 10))
            Assert.Equal(AlarmWarningStatus.AlarmHigh, Gage(0).AlarmStatus)
            ' Clicking the alarm acknowledges it, which clears the status and hides the meter's
            ' alarm.
            Done(Click(0, 6, If(bList, Nothing, Function(d) d.Alarm), MouseButtons.Left))
            Assert.Equal(AlarmWarningStatus.Clear, Gage(0).AlarmStatus)
            Assert.False(P.OnUI(Function() Main.TransducerControls(0).Alarm.Visible))
        Next
    End Sub

End Class
