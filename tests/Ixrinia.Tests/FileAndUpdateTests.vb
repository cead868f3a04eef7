Imports System.IO
Imports System.Linq
Imports System.Reflection

''' <summary>
''' The Tools menu's file and update jobs as a user runs them in the running program: Baro
''' Compensation, the System screen's firmware upgrade against the gage stand-in, and the software
''' update from a server folder.
''' </summary>
Public Class FileAndUpdateTests
    Implements IClassFixture(Of RunningProgram), IDisposable

    Private ReadOnly p As RunningProgram
    Private ReadOnly Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "fileandupdate" & Guid.NewGuid().ToString("N"))).FullName

    Public Sub New(ByVal program As RunningProgram)
        p = program
        ' A program run before in this process (the helper runs one per test class) leaves behind
        ' its wait dialog, on a thread that has ended, which message boxes take as their owner.
        p.OnUI(Function()
                   For Each frmLeft As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.InvokeRequired).ToArray()
                       frmLeft.Dispose()
                   Next
                   Return True
               End Function)
        ' The first discovery ends on the home screen; the screens are opened after it.
        Assert.True(p.WaitUntilOnUI(Function() p.Form.Common.TransducerList.Count > 0 AndAlso Not p.Form.FirstAutoDiscoverTimer.Enabled AndAlso Not p.Form.IsAutoDiscoverInProgress, 60))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Dir, True)
    End Sub

    ''' <summary>Runs act on the UI thread without waiting and answers the first message box it shows; its text.</summary>
    Friend Shared Function MessageAfter(ByVal p As RunningProgram, ByVal act As Action, ByVal nSeconds As Integer) As String
        p.OnUI(Function() p.Form.BeginInvoke(act) IsNot Nothing)
        Dim box As Ixrinia.FormMessage = Nothing
        p.WaitUntilOnUI(Function()
                            box = Application.OpenForms.OfType(Of Ixrinia.FormMessage)().FirstOrDefault(Function(f) f.Visible)
                            Return box IsNot Nothing
                        End Function, nSeconds)
        If box Is Nothing Then Return "no message"
        Return p.OnUI(Function()
                          Dim strText As String = box.LabelMessage.Text
                          box.ButtonOK.PerformClick()
                          Return strText
                      End Function)
    End Function

    Private Function Write(ByVal strName As String, ByVal ParamArray astrLines() As String) As String
        Dim strFile As String = Path.Combine(Dir, strName)
        File.WriteAllLines(strFile, astrLines)
        Return strFile
    End Function

    ''' <summary>A logged data file as WriteATD writes it: detail lines, the column row, one row per scan.</summary>
    Private Function LevelFile(ByVal strName As String, ByVal ParamArray astrRows() As String) As String
        Return Write(strName, {"Logged Data", "Transducer: Well1", "Measured: PT", "", "ID,Scan No,Serial No,Date,Time,Level(PSI),Temp(C)"}.Concat(astrRows.Select(Function(r) "Well1,1,0240100," & r & ",12.5")).ToArray())
    End Function

    ''' <summary>Opens Baro Compensation from the Tools menu, fills it and presses OK; the message shown.</summary>
    Private Function Compensate(ByVal strLevel As String, ByVal strBaro As String, ByVal strUnit As String) As String
        Dim frm As Ixrinia.FormBaroCompensation = p.OnUI(Function()
                                                             p.Form.BaroCompensationToolStripMenuItem.PerformClick()
                                                             Return Ixrinia.My.MyProject.Forms.FormBaroCompensation
                                                         End Function)
        p.OnUI(Function()
                   frm.TextBoxCompensateFile.Text = strLevel
                   frm.TextBoxOutputFileName.Text = strLevel.Replace(".csv", "") & "_Compensated.csv"
                   frm.CheckBoxFromBaromFile.Checked = Not IsNumeric(strBaro)
                   If IsNumeric(strBaro) Then frm.TextBoxBaroValue.Text = strBaro Else frm.TextBoxBaroFile.Text = strBaro
                   frm.ComboBoxUnits.SelectedItem = strUnit
                   Return True
               End Function)
        Return MessageAfter(p, Sub() frm.ButtonOK.PerformClick(), 30)
    End Function

    ''' <summary>The compensated values (column 5) of the output file beside strLevel.</summary>
    Private Shared Function Compensated(ByVal strLevel As String) As Double()
        Return File.ReadAllLines(strLevel.Replace(".csv", "_Compensated.csv")).Where(Function(l) l.StartsWith("Well1,")).Select(Function(l) Double.Parse(l.Split(","c)(5), Globalization.CultureInfo.InvariantCulture)).ToArray()
    End Function

    ''' <summary>
    ''' Baro 14.60 psi at 10:00 and 14.72 psi at 11:00 (a baro row without a level between them is
    ''' left out): the 10:30 reading is compensated with 14.66 psi, each in cmH2O (70.3265 per psi);
    ''' the heading names the unit.
    ''' </summary>
    <Fact>
    Public Sub BaroCompensation_LevelAndBaroFile_GiveTheCompensatedFileBesideTheInput()
        Dim strLevel As String = LevelFile("well.csv", "2026/12/14,10:00:00,20", "2026/12/14,10:30:00,20.1", "2026/12/14,11:00:00,20.2")
        Dim strBaro As String = Write("baro.csv", "ID,Scan No,Serial No,Date,Time,Level(PSI),Temp(C)", "Baro,1,1,2026/12/14,10:00:00,14.6,9", "Baro,9,1,2026/12/14,10:40:00,,9", "Baro,2,1,2026/12/14,11:00:00,14.72,9")
        Assert.Equal("Output file completed", Compensate(strLevel, strBaro, "cmH2O"))
        Assert.Equal({5.4 * 70.3265, 5.44 * 70.3265, 5.48 * 70.3265}, Compensated(strLevel), New DoubleComparer())
        Assert.Contains("ID,Scan No,Serial No,Date,Time,Level(cmH2O),Temp(C),Remark,", File.ReadAllLines(strLevel.Replace(".csv", "_Compensated.csv")))
    End Sub

    ''' <summary>
    ''' A fixed baro value is subtracted as it is; baro rows all later than the readings give the
    ''' first baro row; a file without the ID heading row is refused.
    ''' </summary>
    <Fact>
    Public Sub BaroCompensation_FixedValue_BaroWithNoMatchingTimes_AndAFileWithoutHeader()
        Dim strLevel As String = LevelFile("fixed.csv", "2026/12/14,10:00:00,20")
        Assert.Equal("Output file completed", Compensate(strLevel, "14.5", "psi"))
        Assert.Equal({5.5}, Compensated(strLevel), New DoubleComparer())

        Dim strLater As String = LevelFile("later.csv", "2026/12/14,10:00:00,20", "2026/12/14,12:00:00,20")
        Dim strBaro As String = Write("nextday.csv", "ID,Scan No,Serial No,Date,Time,Level(PSI),Temp(C)", "Baro,1,1,2026/12/15,10:00:00,14.5,9", "Baro,2,1,2026/12/15,11:00:00,14.9,9")
        Assert.Equal("Output file completed", Compensate(strLater, strBaro, "psi"))
        Assert.Equal({5.5, 5.5}, Compensated(strLater), New DoubleComparer())

        Dim strNoHeader As String = Write("noheader.csv", "Well1,1,0240100,2026/12/14,10:00:00,20,12.5")
        Assert.Equal("Unable to create output file, please check log file for more details", Compensate(strNoHeader, "14.7", "psi"))
    End Sub

    ''' <summary>
    ''' The level in the seventh column, a blank serial number and a row without a level: each value
    ''' stays under its heading and the row without a level is copied as it is.
    ''' </summary>
    <Fact>
    Public Sub BaroCompensation_KeepsEachValueUnderItsHeading()
        Dim astrLines() As String = {"ID,Scan No,Serial No,Date,Time,Temp(C),Level(PSI)", "Well1,1,,2026/12/14,10:00:00,12.5,20", "Well1,2,0240100,2026/12/14,10:30:00,12.5,"}
        Dim strLevel As String = Write("columns.csv", astrLines)
        Assert.Equal("Output file completed", Compensate(strLevel, "14.5", "psi"))
        Assert.Equal({astrLines(0) & ",Remark,", "Well1,1,,2026/12/14,10:00:00,12.5,5.5,,", astrLines(2)}, File.ReadAllLines(strLevel.Replace(".csv", "_Compensated.csv")))
    End Sub

    ''' <summary>Opens the System screen from the Tools menu.</summary>
    Private Function SystemScreen() As Ixrinia.FormFwSwUpgrade
        Return p.OnUI(Function()
                          p.Form.SystemToolStripMenuItem.PerformClick()
                          Return Ixrinia.My.MyProject.Forms.FormFwSwUpgrade
                      End Function)
    End Function

    ''' <summary>
    ''' Ticks the first listed gage, upgrades it from strHexFile while watching the progress bar, and
    ''' returns the status text, its highest progress and the version the screen then shows.
    ''' </summary>
    Private Function UpgradeFirstListed(ByVal strHexFile As String, ByRef nProgress As Integer) As String()
        Dim frm As Ixrinia.FormFwSwUpgrade = SystemScreen()
        p.OnUI(Function()
                   frm.TextBoxFWFile.Text = strHexFile
                   frm.CheckBoxTransducer1.Checked = True
                   frm.ButtonUpgrade.Enabled = True
                   Return frm.BeginInvoke(New Action(Sub() frm.ButtonUpgrade.PerformClick())) IsNot Nothing
               End Function)
        Dim nMax As Integer = 0
        p.WaitUntilOnUI(Function()
                            nMax = Math.Max(nMax, p.Form.ProgressBarUploaded.Value)
                            Return frm.Enabled AndAlso Not p.Form.ProgressBarUploaded.Visible
                        End Function, 90)
        nProgress = nMax
        Return p.OnUI(Function() {p.Form.LabelStatusBar.Text, frm.LabelLegend1.Text})
    End Function

    ''' <summary>
    ''' With the first gage no longer answering (marked disconnected, as live acquisition marks
    ''' it), the list shows only the second one; upgrading it sets its new version, shown in its
    ''' row, and leaves the first gage alone.
    ''' </summary>
    <Fact>
    Public Sub System_UpgradesTheTickedGageFromAHexFile_AndItReportsItsNewVersion()
        Assert.True(p.WaitUntilOnUI(Function() p.Form.Common.TransducerList.Count = p.Addresses.Length, 60))
        Dim strOld As String = p.OnUI(Function()
                                          Dim objTrans As Ixrinia.Common.Transducer = p.Form.Common.TransducerList(0)
                                          objTrans.Connected = False
                                          p.Form.Common.TransducerList(0) = objTrans
                                          Return objTrans.TransducerFirmwareVersion
                                      End Function)
        Dim strVersion As String = New Random().Next(100, 1000).ToString()
        Dim nProgress As Integer
        Dim astrResult() As String = UpgradeFirstListed(HexFile(Path.Combine(Dir, "good.hex"), "VER" & strVersion, False), nProgress)
        Assert.Equal({"Firmware upgrade succeeded for " & p.Form.Common.TransducerList(1).TransducerName, strVersion}, astrResult)
        Assert.Equal(99, nProgress)
        Assert.Equal({strOld, strVersion}, p.OnUI(Function() p.Form.Common.TransducerList.Select(Function(t) t.TransducerFirmwareVersion).ToArray()))
    End Sub

    ''' <summary>A line with a wrong checksum is never acknowledged: the upgrade fails and the version stays.</summary>
    <Fact>
    Public Sub System_AHexFileWithABadLine_FailsAndKeepsTheVersion()
        Dim frm As Ixrinia.FormFwSwUpgrade = SystemScreen()
        Dim strOld As String = p.OnUI(Function() frm.LabelLegend1.Text)
        Dim astrResult() As String = UpgradeFirstListed(HexFile(Path.Combine(Dir, "bad.hex"), "VER999", True), 0)
        Assert.StartsWith("Firmware upgrade failed for ", astrResult(0))
        Assert.Equal(strOld, astrResult(1))
    End Sub

    ''' <summary>A 111-record Intel HEX file holding strText (progress then runs to 99); with bBad the second record's checksum is wrong.</summary>
    Friend Shared Function HexFile(ByVal strFile As String, ByVal strText As String, ByVal bBad As Boolean) As String
        Dim abData() As Byte = Text.Encoding.ASCII.GetBytes(("GAGE " & strText & " IMAGE").PadRight(880, "."c))
        Dim lstLines As New List(Of String)
        For nAddress As Integer = 0 To abData.Length - 1 Step 8
            Dim abRecord() As Byte = {CByte(Math.Min(8, abData.Length - nAddress)), CByte(nAddress >> 8), CByte(nAddress And 255), 0}
            abRecord = abRecord.Concat(abData.Skip(nAddress).Take(abRecord(0))).ToArray()
            Dim nSum As Integer = (256 - abRecord.Sum(Function(b) CInt(b)) Mod 256) Mod 256
            If bBad AndAlso lstLines.Count = 1 Then nSum = (nSum + 1) Mod 256
            lstLines.Add(":" & String.Concat(abRecord.Select(Function(b) b.ToString("X2"))) & nSum.ToString("X2"))
        Next
        lstLines.Add(":00000001FF")
        File.WriteAllLines(strFile, lstLines)
        Return strFile
    End Function

    ''' <summary>Sets the server path on the System screen and checks for updates.</summary>
    Private Sub CheckForUpdate(ByVal strServer As String)
        Dim frm As Ixrinia.FormFwSwUpgrade = SystemScreen()
        p.OnUI(Function()
                   p.Form.NotifyIconSwUpdate.Visible = False
                   frm.TextBoxServerPath.Text = strServer
                   frm.ButtonCheckUpdate.PerformClick()
                   Return True
               End Function)
        Assert.True(p.WaitUntilOnUI(Function() Not p.Form.BackgroundWorkerCheckUpdate.IsBusy AndAlso (frm.LabelNoUpdate.Visible OrElse p.Form.NotifyIconSwUpdate.Visible), 30))
    End Sub

    ''' <summary>
    ''' The server folder holds installers 9.0 and 10.0.1 and a firmware file: 10.0.1 is found newer
    ''' than this program, and the tray icon opens the download dialog offering it and the firmware
    ''' file. (Download itself reads the entry assembly's name, which xunit's AppDomain lacks.)
    ''' </summary>
    <Fact>
    Public Sub SoftwareUpdate_CheckFindsTheNewerFiles_AndTheIconOffersThem()
        Dim strServer As String = Path.Combine(Dir, "server")
        Dim strSW As String = Directory.CreateDirectory(Path.Combine(strServer, "Software Update")).FullName
        Dim strFW As String = Directory.CreateDirectory(Path.Combine(strServer, "Firmware Update")).FullName
        File.WriteAllText(Path.Combine(strSW, "TruWare_9.0.msi"), "old")
        File.WriteAllText(Path.Combine(strSW, "TruWare_10.0.1.msi"), "new")
        Dim strFWName As String = "Gage_" & Guid.NewGuid().ToString("N") & ".hex"
        File.WriteAllText(Path.Combine(strFW, strFWName), ":00000001FF")
        CheckForUpdate(strServer)
        Assert.Equal("Software Update Version 10.0.1", p.OnUI(Function() If(p.Form.NotifyIconSwUpdate.Visible, p.Form.NotifyIconSwUpdate.BalloonTipText, "no icon")))
        Assert.True(p.OnUI(Function() p.Form.NotifyIconSwUpdate.Icon IsNot Nothing), "the notify icon has no image, so the tray shows nothing to click")

        Dim dlg As Ixrinia.DownloadSWUpdate = Nothing
        Dim OpenDialog As Action = Sub()
                                       p.OnUI(Function() p.Form.BeginInvoke(New Action(Sub() GetType(NotifyIcon).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(p.Form.NotifyIconSwUpdate, {EventArgs.Empty}))) IsNot Nothing)
                                       Assert.True(p.WaitUntilOnUI(Function()
                                                                       dlg = Application.OpenForms.OfType(Of Ixrinia.DownloadSWUpdate)().FirstOrDefault(Function(f) f.Visible)
                                                                       Return dlg IsNot Nothing
                                                                   End Function, 10))
                                   End Sub
        OpenDialog()
        Assert.Equal({"Download Software Update Version 10.0.1", strFWName}, p.OnUI(Function() {dlg.CheckBoxUpdateSoftware.Text, CStr(dlg.DataGridViewFirmwareUpdate.Rows(0).Cells(1).Value)}))
        Assert.False(p.OnUI(Function()
                                dlg.Close()
                                Return p.Form.NotifyIconSwUpdate.Visible
                            End Function))

        ' Only the firmware file is new: the software box is hidden and not ticked, so Download
        ' leaves the older installer on the server.
        Dim strOld As String = Path.Combine(Dir, "fwonly")
        File.WriteAllText(Path.Combine(Directory.CreateDirectory(Path.Combine(strOld, "Software Update")).FullName, "TruWare_0.9.msi"), "older")
        File.WriteAllText(Path.Combine(Directory.CreateDirectory(Path.Combine(strOld, "Firmware Update")).FullName, strFWName), ":00000001FF")
        CheckForUpdate(strOld)
        OpenDialog()
        Assert.Equal({False, False}, p.OnUI(Function() {dlg.CheckBoxUpdateSoftware.Visible, dlg.CheckBoxUpdateSoftware.Checked}))
        p.OnUI(Function()
                   dlg.Close()
                   Return True
               End Function)
    End Sub

    ''' <summary>An empty server path, and a folder with nothing newer, report that no update is available.</summary>
    <Fact>
    Public Sub SoftwareUpdate_EmptyServerPathOrNothingNewer_ReportsNoUpdate()
        Dim strServer As String = Path.Combine(Dir, "oldserver")
        File.WriteAllText(Path.Combine(Directory.CreateDirectory(Path.Combine(strServer, "Software Update")).FullName, "TruWare_0.9.msi"), "older")
        For Each strPath As String In {"", strServer}
            CheckForUpdate(strPath)
            Assert.Equal({"No update available", "False"}, p.OnUI(Function() {Ixrinia.My.MyProject.Forms.FormFwSwUpgrade.LabelNoUpdate.Text, p.Form.NotifyIconSwUpdate.Visible.ToString()}))
        Next
    End Sub

    Private Class DoubleComparer
        Implements IEqualityComparer(Of Double)
        Public Overloads Function Equals(ByVal x As Double, ByVal y As Double) As Boolean Implements IEqualityComparer(Of Double).Equals
            Return Math.Abs(x - y) < 0.0001
        End Function
        Public Overloads Function GetHashCode(ByVal obj As Double) As Integer Implements IEqualityComparer(Of Double).GetHashCode
            Return 0
        End Function
    End Class
End Class

Public Class EmergencyUpgradeTests

    ''' <summary>
    ''' The stand-in's only gage waits in its boot loader, so the first discovery finds none and the
    ''' System screen offers the ports: the emergency upgrade on the chosen port asks for the reset
    ''' and loads the file.
    ''' </summary>
    <Fact>
    Public Sub System_EmergencyUpgradeOnTheChosenPort_LoadsTheFirmware()
        Dim strPort As String = If(Environment.GetEnvironmentVariable("GAGE_LINK"), "/dev/ttyUSB7")
        ' As in FileAndUpdateTests.New; no program runs now.
        For Each frmLeft As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            frmLeft.Dispose()
        Next
        ' stubs/gage.sh, beside the cable library that tests/run preloads.
        Dim strGage As String = Path.Combine(Path.GetDirectoryName(Path.GetDirectoryName(Environment.GetEnvironmentVariable("LD_PRELOAD"))), "gage.sh")
        Dim strHex As String = FileAndUpdateTests.HexFile(Path.GetTempFileName(), "VER321", False)
        Process.Start("bash", strGage & " start 0:555:boot").WaitForExit()
        Try
            Using prog As New RunningProgram()
                Assert.True(prog.WaitUntilOnUI(Function() prog.Form.Formload AndAlso Not prog.Form.FirstAutoDiscoverTimer.Enabled AndAlso Not prog.Form.IsAutoDiscoverInProgress, 60))
                ' The discovery found no answer at its last rate and still hands the port back to
                ' the receive loop, which reads the boot loader's "^" prompts (one each 2 s) as
                ' they come: none wait.
                Dim port As IO.Ports.SerialPort = CType(GetType(DormeRex.DormeRex).GetField("m_SerialPort", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(prog.Form.DormeRex1), IO.Ports.SerialPort)
                Assert.False(prog.WaitUntilOnUI(Function() port.BytesToRead > 2, 7))
                Dim frm As Ixrinia.FormFwSwUpgrade = prog.OnUI(Function()
                                                                    prog.Form.SystemToolStripMenuItem.PerformClick()
                                                                    Return Ixrinia.My.MyProject.Forms.FormFwSwUpgrade
                                                                End Function)
                prog.OnUI(Function()
                              frm.ComboBoxComPort.SelectedItem = strPort
                              frm.TextBoxFWFile.Text = strHex
                              frm.ButtonEmergency.Enabled = True
                              Return True
                          End Function)
                Assert.Equal("Emergency reset: reset the transducer, then press OK", FileAndUpdateTests.MessageAfter(prog, Sub() frm.ButtonEmergency.PerformClick(), 30))
                Assert.True(prog.WaitUntilOnUI(Function() prog.Form.LabelStatusBar.Text = "Firmware upgrade succeeded in emergency mode", 90))
            End Using
        Finally
            File.Delete(strHex)
            Process.Start("bash", strGage & " start " & If(Environment.GetEnvironmentVariable("GAGE_ADDRESSES"), "")).WaitForExit()
        End Try
    End Sub

End Class
