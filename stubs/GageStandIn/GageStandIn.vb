' Stands in for the pressure/level/temperature/conductivity gages on the serial line that
' DormeRex talks to. Usage: mono GageStandIn.exe DEVICE [ADDRESS[:MODEL]]... (default "0" and
' "1", model 555; models 585, 285 and 288 also measure conductivity). DEVICE is the far end of
' the pty pair that stubs/gage.sh makes.
' Commands are "address command [arguments] !". Immediate commands (I, A, U OPEN, L, XC, XSW, XUC,
' XCR, XTC) get one reply line. All others get an instant response "atttn", a service request "a"
' and, after "aD0!", one data line; every line is written whole, CR LF included, in one write.
' Every reply is computed from each gage's state and its clock. Readings follow slow waves in
' time; levels are kept in psi and temperatures in degrees C, the units set only change what is
' reported. Identify reply (33 characters): address, "13", vendor (8), model (6), firmware
' version (3), serial number (6 digits), hardware version (1), calibration date (yyMMdd).
' Tests 1-16 log scans of their MEAS letters (P T B V C E) from BDT at PERS once enabled; XRTD
' sends them as text, XRTDB as the binary block that DormeRex.ParseByteToASCII reads. With WRNALM=1
' in test 0, a level entering a band set by WARNLO, WARNHI, ALRMLO or ALRMHI (psi) sends "aWLO",
' "aWHI", "aALO" or "aAHI" with the reading.
' Firmware upgrade: "XRBL" starts the boot loader, which sends "^", answers "@&$!" with "~",
' each valid Intel HEX record with "~" (a record with a bad checksum gets no answer) and the
' end-of-file record with "@", then restarts with "^". The version is the three characters after
' "VER" in the loaded image; a boot loader left idle for 3 s restarts the old firmware. A gage given
' as ADDRESS:MODEL:boot starts in its boot loader, as one reset with no working firmware: it answers
' no command and sends "^" after each 2 s without a byte, for the emergency upgrade.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>Reads commands from the pty, answers for each gage and logs what passes to stderr.</summary>
Module Program

    Friend ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    ReadOnly Gate As New Object
    Friend ReadOnly Gages As New List(Of Gage)
    ReadOnly Outbox As New List(Of KeyValuePair(Of Date, Byte()))
    Dim Output As FileStream

    ' Boot loader state: the gage being upgraded (Nothing in normal running) and its new image.
    Dim BootGage As Gage
    Dim BootImage As New SortedDictionary(Of Integer, Byte)
    Dim BootBase As Integer
    Dim BootLastByte As Date
    Dim Record As New StringBuilder
    Dim Command As New StringBuilder
    Dim LastByte As Date

    ''' <summary>Prefix, whether the reply is immediate, and the handler giving the reply after the address.</summary>
    ReadOnly Table As New List(Of Tuple(Of String, Boolean, Func(Of Gage, String, String))) From {
        Cmd("I", True, Function(g, a) g.Identify()),
        Cmd("A", True, Function(g, a) g.ChangeAddress(a)),
        Cmd("U OPEN", True, Function(g, a) g.SetLock(False)),
        Cmd("L", True, Function(g, a) g.SetLock(True)),
        Cmd("XC+", True, Function(g, a) g.SlopeCoefficient(a)),
        Cmd("XSW", True, Function(g, a) g.SolutionCalibration(a)),
        Cmd("XUC", True, Function(g, a) Signed(g.Setting("CondUnit", a), "0")),
        Cmd("XCR", True, Function(g, a) Signed(g.Setting("CondRange", a), "0")),
        Cmd("XTC", True, Function(g, a) g.Compensation(a)),
        Cmd("C", False, Function(g, a) Signed(g.Level(g.Clock), g.LevelFormat)),
        Cmd("C2", False, Function(g, a) Signed(g.Temp(g.Clock), "0.00")),
        Cmd("C5", False, Function(g, a) g.PcbTemp()),
        Cmd("C7", False, Function(g, a) g.LevelAndTemp()),
        Cmd("C8", False, Function(g, a) g.Conductivity()),
        Cmd("M3", False, Function(g, a) Signed(g.Slope, "0.0000") & Signed(g.Offset, "0.0000") & Signed(g.FieldOffset, "0.000")),
        Cmd("M4", False, Function(g, a) If(g.Toc, "-1", "+0")),
        Cmd("M5", False, Function(g, a) g.PcbTemp()),
        Cmd("M7", False, Function(g, a) g.LevelAndTemp()),
        Cmd("M8", False, Function(g, a) g.Conductivity()),
        Cmd("M9", False, Function(g, a) If(g.HasConductivity, Signed(g.Temp(g.Clock), "0.00") & "+" & g.TempUnit, Nothing)),
        Cmd("XUP", False, Function(g, a) g.LevelUnitReply(a)),
        Cmd("XUT", False, Function(g, a) Signed(g.Setting("TempUnit", a), "0")),
        Cmd("XUU", False, Function(g, a) g.UserUnit(a)),
        Cmd("XE", False, Function(g, a) g.SetFieldOffset(a)),
        Cmd("XS", False, Function(g, a) g.FieldAdjust(a)),
        Cmd("XLG", False, Function(g, a) Signed(g.Setting("Gravity", a), "0.00000")),
        Cmd("XRLG", False, Function(g, a) Signed(g.Gravity, "0.00000")),
        Cmd("XRSL", False, Function(g, a) Signed(g.Sleep, "0")),
        Cmd("XWSL", False, Function(g, a) Signed(g.Setting("Sleep", a), "0")),
        Cmd("XRPN", False, Function(g, a) "+" & g.PartNumber()),
        Cmd("XWB", False, Function(g, a) Signed(g.Setting("BaudCode", a), "0")),
        Cmd("XRDT", False, Function(g, a) "+" & Stamp(g.Clock)),
        Cmd("XWDT", False, Function(g, a) g.SetClock(a)),
        Cmd("XRBA", False, Function(g, a) g.BatteryReply()),
        Cmd("XWBA", False, Function(g, a) g.SetBattery(a)),
        Cmd("XRMW", False, Function(g, a) "+" & g.MemoryWrap & Signed(g.Capacity - g.UsedBytes(), "0")),
        Cmd("XWMW", False, Function(g, a) Signed(g.Setting("MemoryWrap", a), "0")),
        Cmd("XWTD", False, Function(g, a) g.Erase()),
        Cmd("XRUC", False, Function(g, a) Signed(g.CondUnit, "0")),
        Cmd("XRCR", False, Function(g, a) Signed(g.CondRange, "0")),
        Cmd("XRTC", False, Function(g, a) Signed(g.CompCoefficient(CInt(Num(a))), "0.00")),
        Cmd("XRSWL", False, Function(g, a) g.CalibrationLog(a)),
        Cmd("XWTS", False, Function(g, a) g.WriteTestKey(a)),
        Cmd("XRTS", False, Function(g, a) g.ReadTestKey(a)),
        Cmd("XETA", False, Function(g, a) g.EnableTest(CInt(Num(a)))),
        Cmd("XDTA", False, Function(g, a) g.DisableTest()),
        Cmd("XRTD", False, Function(g, a) g.LoggedText(a)),
        Cmd("XRTDB", False, Function(g, a) g.LoggedBlock(a))}

    Function Cmd(p As String, immediate As Boolean, f As Func(Of Gage, String, String)) As Tuple(Of String, Boolean, Func(Of Gage, String, String))
        Return Tuple.Create(p, immediate, f)
    End Function

    Sub Main(args As String())
        Dim input As New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
        Output = New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        For Each spec As String In If(args.Length > 1, args.Skip(1), {"0", "1"})
            Gages.Add(New Gage(spec))
        Next
        BootGage = Gages.Find(Function(g) g.Boot)
        Console.Error.WriteLine("gages " & String.Join(" ", Gages.Select(Function(g) g.Addr & ":" & g.Model)) & " on " & args(0))
        For Each work As ThreadStart In New ThreadStart() {AddressOf Sender, AddressOf Ticker}
            Dim worker As New Thread(work) With {.IsBackground = True}
            worker.Start()
        Next
        Dim buffer(4095) As Byte
        While True
            Dim n As Integer = input.Read(buffer, 0, buffer.Length)
            If n <= 0 Then Thread.Sleep(50) : Continue While
            SyncLock Gate
                For i As Integer = 0 To n - 1
                    Feed(buffer(i))
                Next
            End SyncLock
        End While
    End Sub

#Region " Line handling "

    ''' <summary>Queues bytes to go out whole, in one write, after the given delay.</summary>
    Sub Send(delayMs As Integer, data As Byte())
        SyncLock Outbox
            Dim due As Date = Date.Now.AddMilliseconds(delayMs)
            Dim i As Integer = Outbox.FindLastIndex(Function(x) x.Key <= due) + 1
            Outbox.Insert(i, New KeyValuePair(Of Date, Byte())(due, data))
            Monitor.PulseAll(Outbox)
        End SyncLock
    End Sub

    Sub SendLine(delayMs As Integer, text As String)
        Console.Error.WriteLine("  -> " & text)
        Send(delayMs, Encoding.ASCII.GetBytes(text & vbCrLf))
    End Sub

    Sub Sender()
        While True
            Dim data As Byte() = Nothing
            SyncLock Outbox
                If Outbox.Count = 0 Then
                    Monitor.Wait(Outbox, 100)
                ElseIf Outbox(0).Key > Date.Now Then
                    Monitor.Wait(Outbox, Math.Max(1, CInt((Outbox(0).Key - Date.Now).TotalMilliseconds)))
                Else
                    data = Outbox(0).Value
                    Outbox.RemoveAt(0)
                End If
            End SyncLock
            If data IsNot Nothing Then
                Output.Write(data, 0, data.Length)
                Output.Flush()
            End If
        End While
    End Sub

    ''' <summary>Logs due scans, sends alarm lines and ends an idle boot loader.</summary>
    Sub Ticker()
        While True
            Thread.Sleep(200)
            SyncLock Gate
                If BootGage IsNot Nothing AndAlso BootGage.Boot Then
                    If (Date.Now - BootLastByte).TotalSeconds > 2 Then BootLastByte = Date.Now : Send(0, {AscW("^"c)})
                ElseIf BootGage IsNot Nothing AndAlso (Date.Now - BootLastByte).TotalSeconds > 3 Then
                    Console.Error.WriteLine("boot loader idle: old firmware " & BootGage.Firmware & " restarts")
                    BootGage = Nothing
                    Send(0, {AscW("^"c)})
                End If
                For Each g As Gage In Gages
                    g.LogDueScans()
                    If BootGage Is Nothing Then g.CheckAlarms()
                Next
            End SyncLock
        End While
    End Sub

    ''' <summary>
    ''' A command is one burst ending in "!": bytes after a pause of more than 100 ms start afresh,
    ''' so stray bytes (such as firmware lines sent to a gage that is not in its boot loader) are
    ''' dropped.
    ''' </summary>
    Sub Feed(b As Byte)
        If BootGage IsNot Nothing Then
            FeedBoot(ChrW(b))
            Return
        End If
        If (Date.Now - LastByte).TotalMilliseconds > 100 Then Command.Clear()
        LastByte = Date.Now
        If b = AscW("!"c) Then
            Dim text As String = Command.ToString()
            Command.Clear()
            Dispatch(text)
        ElseIf b >= 32 AndAlso b < 127 Then
            Command.Append(ChrW(b))
        End If
    End Sub

    Sub Dispatch(text As String)
        Console.Error.WriteLine("<- " & text & "!")
        If text = "?" Then
            SendLine(20, Gages(0).Addr)
            Return
        End If
        If text.Length < 2 Then Return
        Dim g As Gage = Gages.Find(Function(x) x.Addr = text(0))
        If g Is Nothing Then Return
        Dim body As String = text.Substring(1)
        If body = "D0" Then
            If g.PendingBlock IsNot Nothing Then
                ' The program switches to the USB driver after this command; the block follows
                ' once the driver has opened and emptied its buffers.
                Console.Error.WriteLine("  -> " & g.PendingBlock.Length & " bytes")
                Send(400, g.PendingBlock)
            Else
                SendLine(30, g.Addr & g.Pending)
            End If
            Return
        End If
        If body.StartsWith("XRBL") Then
            BootGage = g
            BootImage.Clear()
            BootBase = 0
            Record.Clear()
            Command.Clear()
            BootLastByte = Date.Now.AddMilliseconds(400)
            Send(400, {AscW("^"c)})
            Return
        End If
        Dim entry = Table.Where(Function(c) body.StartsWith(c.Item1)).OrderByDescending(Function(c) c.Item1.Length).FirstOrDefault()
        If entry Is Nothing Then Return
        Dim arg As String = body.Substring(entry.Item1.Length)
        Dim address As String = g.Addr
        g.PendingBlock = Nothing
        Dim reply As String = entry.Item3(g, arg)
        If entry.Item2 Then
            SendLine(30, g.Addr & reply)
        ElseIf reply Is Nothing Then
            ' Nothing to measure: wait time 0, no values and no service request.
            g.Pending = ""
            SendLine(30, address & "0000")
        Else
            g.Pending = reply
            SendLine(30, address & "0011")
            SendLine(230, address)
        End If
    End Sub

    Sub FeedBoot(c As Char)
        BootLastByte = Date.Now
        If c = ":"c Then
            Record.Clear()
            Record.Append(c)
        ElseIf Record.Length > 0 Then
            Record.Append(c)
            Dim count As Integer
            If Record.Length >= 3 AndAlso Not Integer.TryParse(Record.ToString(1, 2), NumberStyles.HexNumber, Inv, count) Then
                Record.Clear()
            ElseIf Record.Length >= 3 AndAlso Record.Length = 11 + 2 * count Then
                Dim line As String = Record.ToString()
                Record.Clear()
                BootRecord(line)
            End If
        Else
            Command.Append(c)
            If Command.ToString().EndsWith("@&$!") Then
                Command.Clear()
                Send(50, {AscW("~"c)})
            End If
        End If
    End Sub

    ''' <summary>Checks one Intel HEX record and loads it; a bad record gets no answer.</summary>
    Sub BootRecord(line As String)
        Dim bytes As New List(Of Byte)
        For i As Integer = 1 To line.Length - 2 Step 2
            Dim v As Integer
            If Not Integer.TryParse(line.Substring(i, 2), NumberStyles.HexNumber, Inv, v) Then Return
            bytes.Add(CByte(v))
        Next
        If bytes.Sum(Function(x) CInt(x)) Mod 256 <> 0 Then
            Console.Error.WriteLine("<- " & line & " checksum wrong")
            Return
        End If
        Dim address As Integer = bytes(1) * 256 + bytes(2)
        Select Case bytes(3)
            Case 0
                For i As Integer = 0 To bytes(0) - 1
                    BootImage(BootBase + address + i) = bytes(4 + i)
                Next
            Case 2
                BootBase = (bytes(4) * 256 + bytes(5)) * 16
            Case 4
                BootBase = (bytes(4) * 256 + bytes(5)) << 16
            Case 1
                Dim image As String = Encoding.ASCII.GetString(BootImage.Values.ToArray())
                Dim m As Match = Regex.Match(image, "VER([ -~]{3})")
                If m.Success Then BootGage.Firmware = m.Groups(1).Value
                Console.Error.WriteLine("firmware " & BootGage.Firmware & " loaded")
                BootGage.Boot = False
                BootGage = Nothing
                Send(20, {AscW("@"c)})
                Send(1000, {AscW("^"c)})
                Return
        End Select
        Send(20, {AscW("~"c)})
    End Sub

#End Region

#Region " Formatting "

    ''' <summary>A number with its sign always written, as the replies carry them.</summary>
    Function Signed(v As Double, format As String) As String
        Return If(v < 0, "-", "+") & Math.Abs(v).ToString(format, Inv)
    End Function

    ''' <summary>The first signed number in an argument, 0 when there is none.</summary>
    Function Num(a As String) As Double
        Dim m As Match = Regex.Match(a, "[+-]?\d+(\.\d+)?")
        Return If(m.Success, Double.Parse(m.Value, Inv), 0)
    End Function

    Function Nums(a As String) As List(Of Double)
        Return Regex.Matches(a, "[+-]?\d+(\.\d+)?").Cast(Of Match)().Select(Function(m) Double.Parse(m.Value, Inv)).ToList()
    End Function

    Function Stamp(d As Date) As String
        Return d.ToString("yyyy/MM/dd_HH:mm:ss", Inv)
    End Function

    ''' <summary>Reads a date and time in the forms the program writes ("2024/01/15_10:30:00").</summary>
    Function ParseStamp(s As String, ByRef d As Date) As Boolean
        s = s.Trim("+"c, " "c).Replace("_", " ")
        Return Date.TryParseExact(s, {"yyyy/M/d H:m:s", "yyyy-M-d H:m:s", "M/d/yyyy H:m:s", "yyyy/M/d H:m", "yyyy/M/d"}, Inv, DateTimeStyles.None, d) OrElse Date.TryParse(s, Inv, DateTimeStyles.None, d)
    End Function

    ''' <summary>Reads a scan period "DD_HH:MM:SS.ss"; never less than one second.</summary>
    Function ParsePeriod(s As String) As TimeSpan
        Dim parts As String() = s.Split("_"c)
        Dim p As TimeSpan = TimeSpan.FromMinutes(15)
        Try
            p = TimeSpan.Parse(parts(parts.Length - 1), Inv)
            If parts.Length > 1 Then p = p.Add(TimeSpan.FromDays(CInt(parts(0))))
        Catch ex As Exception
        End Try
        Return If(p.TotalSeconds < 1, TimeSpan.FromSeconds(1), p)
    End Function

#End Region

End Module

''' <summary>One logged scan: when, and the values in the order P T B V C E.</summary>
Class Scan
    Public Time As Date
    Public Values As Single()
End Class

''' <summary>A test slot: its keys as written, whether it runs, and what it has logged.</summary>
Class TestSlot
    Public Shared ReadOnly Defaults As New Dictionary(Of String, String) From {
        {"NAME", "()"}, {"BDT", "2000/01/01_00:00:00"}, {"EDT", "2000/01/01_00:00:00"}, {"MEAS", "PT"},
        {"SCAM", "0"}, {"PERS", "00_00:15:00.00"}, {"AVGS", "1"}, {"DELP", "0.000"}, {"DELT", "0.000"},
        {"DEFM", "1"}, {"BRDLOG", "0"}, {"WRNALM", "0"}, {"PERWB", "00_00:01:00.00"}, {"WARNLO", "0.000"},
        {"WARNHI", "0.000"}, {"ALRMLO", "0.000"}, {"ALRMHI", "0.000"}, {"NEXT", "0"}}
    Public Keys As New Dictionary(Of String, String)
    Public Enabled, Done As Boolean
    Public StartAt As Date
    Public EndAt As Date?
    Public NextScan As Integer
    Public SinceLogged As Integer
    Public Scans As New List(Of Scan)

    Function Value(key As String) As String
        Return If(Keys.ContainsKey(key), Keys(key), Defaults(key))
    End Function

    Function Number(key As String) As Double
        Return Num(Value(key))
    End Function

    ''' <summary>0 vacant, 1 idle, 2 pending, 3 active, 4 done.</summary>
    Function Status(now As Date) As Integer
        If Enabled Then Return If(now < StartAt, 2, 3)
        Return If(Done, 4, If(Keys.Count > 0, 1, 0))
    End Function

    ''' <summary>Scan k is due at the start plus k periods; a logarithmic test doubles each gap.</summary>
    Function ScanTime(k As Integer) As Date
        Dim p As TimeSpan = ParsePeriod(Value("PERS"))
        Dim n As Double = If(Value("SCAM") = "2", Math.Pow(2, Math.Min(k, 40)) - 1, k)
        Return StartAt.AddSeconds(Math.Min(p.TotalSeconds * n, 3.0E+9))
    End Function
End Class

Class Gage
    Shared ReadOnly Epoch As New Date(2000, 1, 1)
    ''' <summary>psi to each level unit 0 ftH2O, 1 psi, 2 kPa, 3 cmH2O, 4 mH2O, 5 mmH2O; water columns also scale with gravity.</summary>
    Shared ReadOnly LevelCoeff As Double() = {2.3073, 1, 6.8947574, 70.3265, 0.703265, 703.265}
    Shared ReadOnly WaterColumn As Boolean() = {True, False, False, True, True, True}
    ''' <summary>uS/cm to each conductivity unit 0 S, 1 S/cm, 2 mS/cm, 3 uS/cm, (4 MOhm.cm is the inverse), 5 mg/L, 6 ppt.</summary>
    Shared ReadOnly CondCoeff As Double() = {0.000001, 0.000001, 0.001, 1, 1, 0.65, 0.00065}
    Shared ReadOnly Letters As String = "PTBVCE"

    Public Addr As String
    Public Model As String
    Public Firmware As String = "100"
    Public Hardware As String = "1"
    Public Serial As Integer
    Public LevelUnit As Integer = 1
    Public Precision As Integer = 3
    Public CondUnit As Integer = 3
    Public TempUnit, CondRange, CompType, Sleep, MemoryWrap, BaudCode As Integer
    Public Slope As Double = 2.3073
    Public Offset, FieldOffset As Double
    Public Gravity As Double = 9.80665
    Public Toc, Locked, Boot As Boolean
    Public ClockOffset As TimeSpan
    Public BatteryType As Integer = 2
    Public BatteryCapacity As Double = 19
    Public BatteryInstalled As Date
    Public CompCoefficients As Double() = {0, 2, 1.84}
    Public CalLogs As New List(Of Tuple(Of Date, Dictionary(Of Integer, Double())))
    Public Tests(16) As TestSlot
    Public Pending As String = ""
    Public PendingBlock As Byte()
    Dim AlarmBand As String = ""
    Dim LastBandCheck As Date = Date.MinValue

    Sub New(spec As String)
        Addr = spec.Substring(0, 1).ToUpperInvariant()
        Model = If(spec.Contains(":"), spec.Split(":"c)(1), "555")
        Boot = spec.EndsWith(":boot")
        Serial = 240100 + Convert.ToInt32(Addr, 16)
        Locked = True
        BatteryInstalled = Date.Now.Date.AddDays(-60)
        For i As Integer = 0 To 16
            Tests(i) = New TestSlot()
        Next
    End Sub

    Function Clock() As Date
        Return Date.Now + ClockOffset
    End Function

    ReadOnly Property HasConductivity As Boolean
        Get
            Return Model = "585" OrElse Model = "285" OrElse Model = "288"
        End Get
    End Property

    ReadOnly Property Capacity As Integer
        Get
            If {"551", "553", "561", "563", "571", "573"}.Contains(Model) Then Return 4325376
            If {"555", "565", "575", "585", "255", "275", "285", "288"}.Contains(Model) Then Return 8257536
            Return 2162688
        End Get
    End Property

    ReadOnly Property LevelFormat As String
        Get
            Return "0." & New String("0"c, Math.Max(0, Math.Min(Precision, 6)))
        End Get
    End Property

#Region " Readings "

    ''' <summary>Seconds on the gage's own time line, for the slow waves the readings follow.</summary>
    Private Function Wave(at As Date, periodS As Double) As Double
        Return Math.Sin(2 * Math.PI * ((at - ClockOffset) - Epoch).TotalSeconds / periodS + Serial Mod 7)
    End Function

    Function Psi(at As Date) As Double
        Return 10 + 1.5 * Convert.ToInt32(Addr, 16) + 0.8 * Wave(at, 180) + FieldOffset
    End Function

    Function Level(at As Date) As Double
        Dim p As Double = Psi(at)
        Dim v As Double
        If LevelUnit = 9 Then
            v = p * Slope + Offset
        Else
            Dim u As Integer = Math.Max(0, Math.Min(LevelUnit, 5))
            v = p * LevelCoeff(u) * If(WaterColumn(u), 9.80665 / Gravity, 1)
        End If
        Return If(Toc, -v, v)
    End Function

    ''' <summary>The psi that a reading in the current level unit stands for.</summary>
    Function ToPsi(v As Double) As Double
        If Toc Then v = -v
        If LevelUnit = 9 Then Return (v - Offset) / Slope
        Dim u As Integer = Math.Max(0, Math.Min(LevelUnit, 5))
        Return v / (LevelCoeff(u) * If(WaterColumn(u), 9.80665 / Gravity, 1))
    End Function

    Function TempC(at As Date) As Double
        Return 16 + 3 * Wave(at, 600)
    End Function

    Function Temp(at As Date) As Double
        Return If(TempUnit = 1, TempC(at) * 9 / 5 + 32, TempC(at))
    End Function

    Function PcbTempC(at As Date) As Double
        Return TempC(at) + 2.5
    End Function

    ''' <summary>Conductivity in uS/cm after the latest solution calibration and temperature compensation.</summary>
    Function CondUS(at As Date) As Double
        Dim v As Double = 800 + 80 * Wave(at, 240)
        If CalLogs.Count > 0 AndAlso CalLogs.Last().Item2.ContainsKey(0) Then
            Dim p As Double() = CalLogs.Last().Item2(0)
            v = v * If(p(2) = 0, 1, p(2)) + p(1)
        End If
        Return v / (1 + CompCoefficient(CompType) / 100 * (TempC(at) - 25))
    End Function

    Function Cond(at As Date) As Double
        Dim us As Double = CondUS(at)
        If CondUnit = 4 Then Return If(us = 0, 0, 1 / us)
        Return us * CondCoeff(Math.Max(0, Math.Min(CondUnit, 6)))
    End Function

    Function BatteryLevel() As Double
        Dim days As Double = (Clock() - BatteryInstalled).TotalDays
        Return Math.Max(0, Math.Min(100, 100 - days / (BatteryCapacity * 20) * 100))
    End Function

    ''' <summary>The reading for one measurement letter, in the units in force.</summary>
    Function Measure(letter As Char, at As Date) As Double
        Select Case letter
            Case "P"c : Return Level(at)
            Case "T"c : Return Temp(at)
            Case "B"c : Return If(TempUnit = 1, PcbTempC(at) * 9 / 5 + 32, PcbTempC(at))
            Case "V"c : Return 3 + 0.6 * BatteryLevel() / 100
            Case "C"c : Return Cond(at)
            Case Else : Return 12 + 0.2 * Wave(at, 900)
        End Select
    End Function

#End Region

#Region " Replies "

    Function Identify() As String
        Return "13" & "GAGEBOX1" & Model.PadRight(6).Substring(0, 6) & Firmware & Serial.ToString("000000") & Hardware & "240115"
    End Function

    ''' <summary>Takes the new address unless another gage has it; the reply is the address alone.</summary>
    Function ChangeAddress(a As String) As String
        Dim wanted As String = a.Trim().ToUpperInvariant()
        If wanted.Length = 1 AndAlso "0123456789ABCDEF".Contains(wanted) AndAlso Not Gages.Any(Function(g) g.Addr = wanted) Then Addr = wanted
        Return ""
    End Function

    Function SetLock(value As Boolean) As String
        Locked = value
        Return ""
    End Function

    ''' <summary>XC+0-1.0 turns top-of-casing readings on, XC+0+1.0 off; only while unlocked.</summary>
    Function SlopeCoefficient(a As String) As String
        If Not Locked Then Toc = a.Contains("-")
        Return ""
    End Function

    ''' <summary>Sets a numeric setting from the argument when there is one, and returns it.</summary>
    Function Setting(name As String, a As String) As Double
        Dim f = GetType(Gage).GetField(name)
        If Nums(a).Count > 0 Then f.SetValue(Me, Convert.ChangeType(Num(a), f.FieldType, Inv))
        Return CDbl(f.GetValue(Me))
    End Function

    Function LevelUnitReply(a As String) As String
        Dim d As String = a.Trim("+"c)
        If d.Length > 0 AndAlso Char.IsDigit(d(0)) Then LevelUnit = AscW(d(0)) - 48
        If d.Length > 1 AndAlso Char.IsDigit(d(1)) Then Precision = AscW(d(1)) - 48
        Return "+" & LevelUnit & "+" & Precision
    End Function

    Function LevelAndTemp() As String
        Dim now As Date = Clock()
        Return Signed(Level(now), LevelFormat) & "+" & LevelUnit & Signed(Temp(now), "0.00") & "+" & TempUnit
    End Function

    Function PcbTemp() As String
        Return Signed(Measure("B"c, Clock()), "0.00") & "+" & TempUnit
    End Function

    Function Conductivity() As String
        If Not HasConductivity Then Return Nothing
        Return Signed(Cond(Clock()), "0.######") & "+" & CondUnit
    End Function

    Function UserUnit(a As String) As String
        Dim v As List(Of Double) = Nums(a)
        If v.Count > 0 Then Slope = v(0)
        If v.Count > 1 Then Offset = v(1)
        Return Signed(Slope, "0.0000") & Signed(Offset, "0.0000")
    End Function

    Function SetFieldOffset(a As String) As String
        If Nums(a).Count > 0 Then FieldOffset = Num(a)
        Return Signed(FieldOffset, "0.000")
    End Function

    ''' <summary>Moves the field offset so that the reading now equals the value given in the current unit.</summary>
    Function FieldAdjust(a As String) As String
        If Nums(a).Count = 0 Then Return "+0"
        FieldOffset += ToPsi(Num(a)) - Psi(Clock())
        Return "+1"
    End Function

    ''' <summary>Model, "0", 1 gauge or 2 absolute, "0000", high and low range in psi.</summary>
    Function PartNumber() As String
        Return Model & "01" & "0000" & (30.0).ToString("000.000", Inv) & (0.0).ToString("000.000", Inv)
    End Function

    Function SetClock(a As String) As String
        Dim d As Date
        If ParseStamp(a, d) Then ClockOffset = d - Date.Now
        Return "+" & Stamp(Clock())
    End Function

    Function BatteryReply() As String
        Return Signed(BatteryLevel(), "0.0") & "+" & BatteryType & Signed(BatteryCapacity, "0.0") & "+" & BatteryInstalled.ToString("yyyy/MM/dd", Inv)
    End Function

    ''' <summary>"+type+capacity[+yyyy/MM/dd]": a new battery, installed on that date or today.</summary>
    Function SetBattery(a As String) As String
        Dim parts As String() = a.Split("+"c).Where(Function(s) s <> "").ToArray()
        Dim d As Date
        If parts.Length > 0 Then BatteryType = CInt(Num(parts(0)))
        If parts.Length > 1 Then BatteryCapacity = Math.Max(0.1, Num(parts(1)))
        BatteryInstalled = If(parts.Length > 2 AndAlso ParseStamp(parts(2), d), d, Clock().Date)
        Return BatteryReply()
    End Function

    Function UsedBytes() As Integer
        Return Tests.Sum(Function(t) t.Scans.Sum(Function(s) 7 + 4 * s.Values.Length))
    End Function

    ''' <summary>Erases all logged scans; refused ("+1") while a test is logging.</summary>
    Function [Erase]() As String
        If Tests.Any(Function(t) t.Status(Clock()) = 3) Then Return "+1"
        For Each t As TestSlot In Tests
            t.Scans.Clear()
            t.Done = False
        Next
        Return "+0"
    End Function

    Function CompCoefficient(type As Integer) As Double
        Return CompCoefficients(Math.Max(0, Math.Min(type, CompCoefficients.Length - 1)))
    End Function

    ''' <summary>"+type[+coefficient]" chooses the compensation and may set its coefficient (%/degC).</summary>
    Function Compensation(a As String) As String
        Dim v As List(Of Double) = Nums(a)
        If v.Count > 0 Then CompType = Math.Max(0, Math.Min(CInt(v(0)), CompCoefficients.Length - 1))
        If v.Count > 1 Then CompCoefficients(CompType) = v(1)
        Return "+" & CompType
    End Function

    ''' <summary>"i±conductance±intercept±cell constant"; point 0 opens a new calibration log.</summary>
    Function SolutionCalibration(a As String) As String
        Dim v As List(Of Double) = Nums(a)
        If v.Count < 4 Then Return ""
        If v(0) = 0 OrElse CalLogs.Count = 0 Then CalLogs.Add(Tuple.Create(Clock(), New Dictionary(Of Integer, Double())))
        CalLogs.Last().Item2(CInt(v(0))) = {v(1), v(2), v(3)}
        Return ""
    End Function

    ''' <summary>No argument: number of logs; "+n": when log n was made; "+n+p": point p of log n.</summary>
    Function CalibrationLog(a As String) As String
        Dim v As List(Of Double) = Nums(a)
        If v.Count = 0 Then Return "+" & CalLogs.Count
        Dim n As Integer = CInt(v(0)) - 1
        If n < 0 OrElse n >= CalLogs.Count Then Return "+0"
        If v.Count = 1 Then Return "+" & Stamp(CalLogs(n).Item1)
        Dim p As Double() = Nothing
        If Not CalLogs(n).Item2.TryGetValue(CInt(v(1)), p) Then p = {0, 0, 0}
        Return Signed(p(0), "0.######") & Signed(p(1), "0.######") & Signed(p(2), "0.######")
    End Function

#End Region

#Region " Tests and logging "

    Function WriteTestKey(a As String) As String
        Dim m As Match = Regex.Match(a, "^\+(\d+)\+([A-Z]+)=(.*)$")
        If Not m.Success OrElse CInt(m.Groups(1).Value) > 16 OrElse Not TestSlot.Defaults.ContainsKey(m.Groups(2).Value) Then Return "+0"
        Tests(CInt(m.Groups(1).Value)).Keys(m.Groups(2).Value) = m.Groups(3).Value
        Return ReadTestKey("+" & m.Groups(1).Value & "+" & m.Groups(2).Value)
    End Function

    Function ReadTestKey(a As String) As String
        Dim m As Match = Regex.Match(a, "^\+(\d+)\+([A-Z]+)=?$")
        If Not m.Success OrElse CInt(m.Groups(1).Value) > 16 Then Return "+0"
        Dim t As TestSlot = Tests(CInt(m.Groups(1).Value))
        Dim key As String = m.Groups(2).Value
        Dim v As String
        If key = "ST" Then
            v = t.Status(Clock()).ToString()
        ElseIf key = "SCNS" Then
            v = t.Scans.Count.ToString()
        ElseIf TestSlot.Defaults.ContainsKey(key) Then
            v = t.Value(key)
        Else
            Return "+0"
        End If
        Return "+" & m.Groups(1).Value & "+" & key & "=" & v
    End Function

    ''' <summary>
    ''' Starts test n from its begin time (a begin time before 2001, such as "0_0:0:0", means now) to
    ''' its end time (none when not after the begin time); any other running test stops. Replies
    ''' with the test's new status.
    ''' </summary>
    Function EnableTest(n As Integer) As String
        If n < 1 OrElse n > 16 Then Return "+0"
        DisableTest()
        Dim t As TestSlot = Tests(n)
        Dim d As Date
        t.StartAt = If(ParseStamp(t.Value("BDT"), d) AndAlso d.Year > 2000, d, Clock())
        t.EndAt = If(ParseStamp(t.Value("EDT"), d) AndAlso d > t.StartAt, d, CType(Nothing, Date?))
        t.Scans.Clear()
        t.NextScan = 0
        t.SinceLogged = 0
        t.Enabled = True
        t.Done = False
        Return "+" & t.Status(Clock())
    End Function

    Function DisableTest() As String
        Dim result As String = "+0"
        For Each t As TestSlot In Tests.Where(Function(x) x.Enabled)
            t.Enabled = False
            t.Done = t.Scans.Count > 0
            result = "+" & t.Status(Clock())
        Next
        Return result
    End Function

    ''' <summary>
    ''' Logs every scan that has come due: linear (0), linear average of AVGS one-second samples
    ''' (1), logarithmic (2), or event (3): a check each period that logs when level moved by DELP
    ''' psi or temperature by DELT degC, or DEFM checks have passed. Full memory drops the oldest
    ''' scans when memory wrap is on, else ends the test.
    ''' </summary>
    Sub LogDueScans()
        Dim now As Date = Clock()
        For Each t As TestSlot In Tests.Where(Function(x) x.Enabled)
            Dim meas As String = New String(Letters.Where(Function(c) t.Value("MEAS").Contains(c)).ToArray())
            Dim size As Integer = 7 + 4 * meas.Length
            Dim guard As Integer = 0
            While t.Enabled AndAlso guard < 100000
                guard += 1
                Dim at As Date = t.ScanTime(t.NextScan)
                If at > now OrElse (t.EndAt.HasValue AndAlso at > t.EndAt.Value) Then Exit While
                t.NextScan += 1
                Dim samples As Integer = If(t.Value("SCAM") = "1", Math.Max(1, CInt(t.Number("AVGS"))), 1)
                Dim values As Single() = meas.Select(Function(c) CSng(Enumerable.Range(0, samples).Average(Function(i) Measure(c, at.AddSeconds(-i))))).ToArray()
                If t.Value("SCAM") = "3" AndAlso t.Scans.Count > 0 Then
                    t.SinceLogged += 1
                    Dim last As Date = t.Scans.Last().Time
                    Dim moved As Boolean = (t.Number("DELP") > 0 AndAlso Math.Abs(Psi(at) - Psi(last)) >= t.Number("DELP")) OrElse
                                           (t.Number("DELT") > 0 AndAlso Math.Abs(TempC(at) - TempC(last)) >= t.Number("DELT"))
                    If Not moved AndAlso (t.Number("DEFM") <= 0 OrElse t.SinceLogged < t.Number("DEFM")) Then Continue While
                End If
                While UsedBytes() + size > Capacity AndAlso MemoryWrap = 1 AndAlso t.Scans.Count > 0
                    t.Scans.RemoveAt(0)
                End While
                If UsedBytes() + size > Capacity Then
                    t.Enabled = False
                    t.Done = True
                    Exit While
                End If
                t.Scans.Add(New Scan With {.Time = at, .Values = values})
                t.SinceLogged = 0
            End While
            If t.Enabled AndAlso t.EndAt.HasValue AndAlso now >= t.EndAt.Value Then
                t.Enabled = False
                t.Done = True
            End If
        Next
    End Sub

    ''' <summary>"+n[+first[+count]]": the scans of test n to send, first counted from 1.</summary>
    Function Selected(a As String) As List(Of Scan)
        Dim v As List(Of Double) = Nums(a)
        If v.Count = 0 OrElse v(0) < 0 OrElse v(0) > 16 Then Return New List(Of Scan)
        Dim scans As List(Of Scan) = Tests(CInt(v(0))).Scans
        Dim first As Integer = If(v.Count > 1, Math.Max(1, CInt(v(1))), 1) - 1
        Dim count As Integer = If(v.Count > 2, CInt(v(2)), scans.Count)
        Return scans.Skip(first).Take(Math.Max(0, count)).ToList()
    End Function

    ''' <summary>"+yyyyMMddHHmm,v,v," for each scan, the text form of the binary block.</summary>
    Function LoggedText(a As String) As String
        Dim sb As New StringBuilder
        For Each s As Scan In Selected(a)
            sb.Append("+" & s.Time.ToString("yyyyMMddHHmm", Inv) & ",")
            For Each v As Single In s.Values
                sb.Append(v.ToString("0.######", Inv) & ",")
            Next
        Next
        Return If(sb.Length = 0, "+", sb.ToString())
    End Function

    ''' <summary>
    ''' The binary block read through the USB driver: the address, then per scan the year (high
    ''' byte first), month, day, hour as bytes and the minute as two ASCII digits, then each value
    ''' as a little-endian Single; CR LF NUL close it.
    ''' </summary>
    Function LoggedBlock(a As String) As String
        Dim block As New List(Of Byte) From {CByte(AscW(Addr(0)))}
        For Each s As Scan In Selected(a)
            block.AddRange({CByte(s.Time.Year >> 8), CByte(s.Time.Year And 255), CByte(s.Time.Month), CByte(s.Time.Day), CByte(s.Time.Hour)})
            block.AddRange(Encoding.ASCII.GetBytes(s.Time.ToString("mm", Inv)))
            For Each v As Single In s.Values
                block.AddRange(BitConverter.GetBytes(v))
            Next
        Next
        block.AddRange({13, 10, 0})
        PendingBlock = block.ToArray()
        Return ""
    End Function

    ''' <summary>
    ''' While WRNALM of test 0 is 1, checks the level every PERWB against the limits written (in
    ''' psi; a running test's own limits come first) and sends "aAHI", "aWHI", "aALO" or "aWLO"
    ''' with the reading when it enters a band.
    ''' </summary>
    Sub CheckAlarms()
        Dim now As Date = Date.Now
        If Tests(0).Value("WRNALM") <> "1" Then
            LastBandCheck = Date.MinValue
            AlarmBand = ""
        End If
        If Tests(0).Value("WRNALM") <> "1" OrElse now < LastBandCheck + ParsePeriod(Tests(0).Value("PERWB")) Then Return
        LastBandCheck = now
        Dim running As TestSlot = Tests.Skip(1).FirstOrDefault(Function(t) t.Enabled)
        Dim limit = Function(key As String) As Double?
                        For Each t As TestSlot In {running, Tests(0)}
                            If t IsNot Nothing AndAlso t.Keys.ContainsKey(key) Then Return Num(t.Keys(key))
                        Next
                        Return Nothing
                    End Function
        Dim p As Double = Psi(Clock())
        Dim band As String = ""
        If p >= If(limit("ALRMHI"), Double.MaxValue) Then
            band = "AHI"
        ElseIf p >= If(limit("WARNHI"), Double.MaxValue) Then
            band = "WHI"
        ElseIf p <= If(limit("ALRMLO"), Double.MinValue) Then
            band = "ALO"
        ElseIf p <= If(limit("WARNLO"), Double.MinValue) Then
            band = "WLO"
        End If
        If band <> AlarmBand AndAlso band <> "" Then SendLine(0, Addr & band & Signed(Level(Clock()), LevelFormat))
        AlarmBand = band
    End Sub

#End Region

End Class
