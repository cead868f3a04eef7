Imports System.IO
Imports System.Linq
Imports System.Text.RegularExpressions
Imports System.Threading
Imports CommandSet = DormeRex.DormeRex.CommandSet

''' <summary>
''' DormeRex hosted on a form, as the program hosts it, with its port opened on the gage stand-in's
''' cable (stubs/gage.sh start; GAGE_LINK and GAGE_ADDRESSES come from there). Disposing closes the
''' port, so that the next test class has the line to itself.
''' </summary>
Public Class GageLine
    Implements IDisposable
    Public ReadOnly Host As New Form()
    Public ReadOnly Rex As New DormeRex.DormeRex()
    ''' <summary>
    ''' When GAGE_LINK is unset the fixed device path is used, and the same value goes to
    ''' InitializePort, CurrentPort and every DiscoverTransducers call.
    ''' </summary>
    Public ReadOnly Port As String = If(Environment.GetEnvironmentVariable("GAGE_LINK"), "/dev/ttyUSB7")
    ''' <summary>
    ''' Each space-separated entry is cut to its first character, so "0a 1b" gives {"0", "1"}.
    ''' RemoveEmptyEntries drops doubled spaces, so no empty entry reaches Substring. The order here
    ''' is the order the tests expect discovery to report.
    ''' </summary>
    Public ReadOnly Addresses As String() = If(Environment.GetEnvironmentVariable("GAGE_ADDRESSES"), "0 1").Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) s.Substring(0, 1)).ToArray()
    ''' <summary>
    ''' Holds {tag, data} pairs from every ReceivedDataFromDevice event. The handler and Reply both
    ''' lock this list before touching it.
    ''' </summary>
    ReadOnly Events As New List(Of String())

    Public Sub New()
        Host.Controls.Add(Rex)
        AddHandler Rex.ReceivedDataFromDevice, Sub(a, tag, data)
                                                   SyncLock Events
                                                       Events.Add({tag, data})
                                                   End SyncLock
                                               End Sub
        Host.Show()
        ' The port opens with even parity, 7 data bits and one stop bit at 19200, the same rate
        ' later passed to DiscoverTransducers, before CurrentPort is pointed at it.
        Rex.InitializePort(Port, 19200, IO.Ports.Parity.Even, 7, IO.Ports.StopBits.One)
        Rex.CurrentPort = Port
    End Sub

    ''' <summary>Calls send and returns the data of the reply raised under the tag of the command it sent.</summary>
    Public Function Reply(ByVal send As Action) As String
        SyncLock Events
            ' Older events are cleared before sending, so a reply left over from an earlier
            ' command cannot match the new tag.
            Events.Clear()
        End SyncLock
        send()
        ' The tag is read right after send returns, so it names whatever command send issued last.
        Dim tag As String = Rex.LastCmdIssued
        Dim deadline As Date = Now.AddSeconds(10)
        While Now < deadline
            SyncLock Events
                ' An event under the tag whose data is "SRQ Timeout" is passed over and polling
                ' goes on, so only a real reply ends the wait.
                Dim hit As String() = Events.FirstOrDefault(Function(e) e(0) = tag AndAlso e(1) <> "SRQ Timeout")
                If hit IsNot Nothing Then Return hit(1)
            End SyncLock
            Thread.Sleep(20)
        End While
        ' After about 10 seconds of polling every 20 ms, this text is returned instead of an
        ' exception, so the failing assert shows which tag went unanswered.
        Return "no reply to " & tag
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The port is closed before the form is disposed, which frees the line for the next
        ' fixture.
        Rex.ClosePort()
        Host.Dispose()
    End Sub
End Class

Public Class GageTests
    Implements IClassFixture(Of GageLine)

    Private ReadOnly Line As GageLine

    Public Sub New(ByVal line As GageLine)
        Me.Line = line
    End Sub

    <Fact>
    Public Sub DiscoverTransducers_FindsExactlyTheGagesOnTheLine()
        Dim found As List(Of String) = Line.Rex.DiscoverTransducers(Line.Port, 19200, 60, 16)
        ' Assert.Equal compares arrays element by element in order. Discovery must therefore
        ' report the gages in the order GAGE_ADDRESSES lists them, matched on the first character
        ' of each entry.
        Assert.Equal(Line.Addresses, found.Select(Function(s) s.Substring(0, 1)).ToArray())
    End Sub

    <Fact>
    Public Sub LevelAndTemperature_ArriveInTheUnitsSetWithTheGagesCurrentValues()
        Dim a As String = Line.Addresses(0)
        ' The set reply echoes the address and the unit setting with its signs, so "+23" sent to
        ' gage 0 must come back as "0+2+3".
        Assert.Equal(a & "+2+3", Line.Reply(Sub() Line.Rex.SetDataToXducer(a, CommandSet.LevelUnit, "", "+23")))
        ' Level and temperature come from one reply. For gage 0, "0+12.345+2+20.10+3" yields group
        ' 1 "+12.345" and group 2 "+20.10", with the same "+2" the echo above carried between
        ' them.
        Dim both As Match = Regex.Match(Line.Reply(Sub() Line.Rex.GetDataFromXducer(a, CommandSet.MLevelTemp)), "^" & a & "([+-][\d.]+)\+2([+-][\d.]+)\+\d$")
        Dim level As String = Line.Reply(Sub() Line.Rex.GetDataFromXducer(a, CommandSet.Level))
        Dim temperature As String = Line.Reply(Sub() Line.Rex.GetDataFromXducer(a, CommandSet.Temperature))
        ' The unit is put back to "+13" before any assert, so a failing check does not leave the
        ' gage in the test's unit.
        Line.Reply(Sub() Line.Rex.SetDataToXducer(a, CommandSet.LevelUnit, "", "+13"))
        Assert.True(both.Success)
        ' Substring(1) drops the address character, so "0+12.4" gives Val 12.4. The separate reads
        ' may drift 0.5 in level and 0.2 in temperature from the combined read.
        Assert.InRange(Val(level.Substring(1)), Val(both.Groups(1).Value) - 0.5, Val(both.Groups(1).Value) + 0.5)
        Assert.InRange(Val(temperature.Substring(1)), Val(both.Groups(2).Value) - 0.2, Val(both.Groups(2).Value) + 0.2)
    End Sub

    <Fact>
    Public Sub TestWrittenKeyByKey_ReadsBackTheSame()
        Dim a As String = Line.Addresses(0)
        ' Every key is written first and only then read back, so a write that disturbs another key
        ' shows up in the second loop.
        Dim keys As New Dictionary(Of CommandSet, String) From {
            {CommandSet.TestName, "(Well A)"}, {CommandSet.BeginTime, "2031/01/15_10:00:00"}, {CommandSet.EndTime, "2031/01/16_10:00:00"},
            {CommandSet.ParamToMeasure, "PT"}, {CommandSet.ScanType, "0"}, {CommandSet.ScanPeriod, "00_00:15:00.00"}, {CommandSet.Average, "1"},
            {CommandSet.DeltaP, "0.500"}, {CommandSet.DeltaT, "0.200"}, {CommandSet.DefMeasmtCount, "4"}}
        For Each key As KeyValuePair(Of CommandSet, String) In keys
            ' Each set reply must end in "=" followed by the value just written.
            Assert.EndsWith("=" & key.Value, Line.Reply(Sub() Line.Rex.SetDataToXducer(a, key.Key, "3", key.Value)))
        Next
        For Each key As KeyValuePair(Of CommandSet, String) In keys
            ' Regex.Escape keeps the brackets, dots and colons in the values literal. The read
            ' must be the address, "+3+", an upper-case key name, "=", and exactly the written
            ' value.
            Assert.Matches("^" & a & "\+3\+[A-Z]+=" & Regex.Escape(key.Value) & "$", Line.Reply(Sub() Line.Rex.GetDataFromXducer(a, key.Key, "3")))
        Next
    End Sub

    ''' <summary>One Intel HEX record with its checksum.</summary>
    Private Shared Function HexRecord(ByVal address As Integer, ByVal type As Byte, ByVal data As Byte()) As String
        ' Record layout: data length, address high byte, address low byte, record type, then the
        ' data bytes.
        Dim bytes As Byte() = New Byte() {CByte(data.Length), CByte(address >> 8), CByte(address And 255), type}.Concat(data).ToArray()
        ' The checksum is the two's complement of the byte sum, and the outer Mod turns 256 into 0
        ' when the sum is a multiple of 256. HexRecord(16, 0, {1, 2, 3, 4}) sums 4+16+1+2+3+4 = 30
        ' and gives ":0400100001020304E2".
        Return ":" & String.Concat(bytes.Select(Function(b) b.ToString("X2"))) & ((256 - bytes.Sum(Function(b) CInt(b)) Mod 256) Mod 256).ToString("X2")
    End Function

    ''' <summary>
    ''' The valid file sets a new version ("VER" and three digits in the image); the bad one has a
    ''' data byte changed under the old checksum.
    ''' </summary>
    <Fact>
    Public Sub UpgradeXducerFirmware_LoadsAValidFileAndRejectsABadChecksum()
        Dim a As String = Line.Addresses(0)
        ' A fresh three-digit version is drawn each run, so the read-back check cannot pass on a
        ' value left by an earlier run unless the draw repeats.
        Dim version As String = New Random().Next(100, 1000).ToString()
        Dim data As String = HexRecord(0, 0, Text.Encoding.ASCII.GetBytes("VER" & version))
        Dim good As String = Path.GetTempFileName()
        Dim bad As String = Path.GetTempFileName()
        ' ":00000001FF" is the Intel HEX end-of-file record. The version record sits between it
        ' and a plain data record at address 16.
        File.WriteAllLines(good, {HexRecord(16, 0, {1, 2, 3, 4}), data, ":00000001FF"})
        ' Characters 9 and 10 follow the colon and the eight header digits. Replacing them puts 00
        ' in the first data byte while the old checksum stays, so only that record fails its
        ' check.
        File.WriteAllLines(bad, {HexRecord(16, 0, {1, 2, 3, 4}), data.Remove(9, 2).Insert(9, "00"), ":00000001FF"})
        Assert.True(Line.Rex.UpgradeXducerFirmware(a, good))
        Dim info As String = ""
        Line.Rex.GetInfoFromXducer(a, info)
        ' The new version is expected as the three characters at offset 17 of the info text.
        Assert.Equal(version, info.Substring(17, 3))
        Assert.False(Line.Rex.UpgradeXducerFirmware(a, bad))
    End Sub

    ''' <summary>An emergency upgrade on a port that does not open fails, and the gage on the line still answers.</summary>
    <Fact>
    Public Sub UpgradeXducerFirmware_OnAPortThatDoesNotOpen_FailsAndLeavesTheLineWorking()
        Dim strFile As String = Path.GetTempFileName()
        File.WriteAllLines(strFile, {":00000001FF"})
        ' An empty address, True, and a port name that cannot exist take the emergency path. The
        ' file holds only the end record.
        Assert.False(Line.Rex.UpgradeXducerFirmware("", strFile, True, Line.Port & "-none"))
        Dim info As String = ""
        ' The regular port must still serve an info request afterwards, with a reply that starts
        ' with the first gage's address.
        Line.Rex.GetInfoFromXducer(Line.Addresses(0), info)
        Assert.StartsWith(Line.Addresses(0), info)
    End Sub

End Class
