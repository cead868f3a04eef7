' Wraps a serial link to addressable transducers in a Windows Forms user control. Callers build
' ASCII commands from an address, a Common command code and Common.EndOfCmd, and send them after a
' short break pulse that wakes the device. Results come back only through the
' ReceivedDataFromDevice event. Two BackgroundWorker loops poll the port every 10–20 ms.
' BackgroundWorkerRx walks eRcvdState from the instant response through the service-request wait
' to the data read, and BackgroundWorkerFW streams a firmware file line by line while bFWUpgrading
' is set. Both loops and the caller's thread share flags such as bPortInitialising, bBroadcastCmd,
' bTxSuccess and bInfoTxSuccess, which decide who may touch the port at a given moment; for
' high-speed downloads the link is handed to modUSBCOMM and the binary reply is rebuilt into the
' text form the serial path yields.
Imports System.Text
Imports System.ComponentModel
Imports System.Threading
Imports System.IO.Ports
Imports System.Globalization

Partial Public Class DormeRex
    Inherits System.Windows.Forms.UserControl

#Region " Enum Section "

    ''' <summary>
    ''' Selects which command SetDataToXducer or GetDataFromXducer builds; each method has Cases for
    ''' only part of the members. Values count up from DefaultVal = 0, so GetCompensationValue,
    ''' which has no number beside it, is 66.
    ''' </summary>
    Public Enum CommandSet
        DefaultVal

        Level              '   = 1
        Temperature        '   = 2
        Battery            '   = 3
        Memory             '   = 4
        EraseMemory        '   = 5
        Identify           '   = 6
        DateTime           '   = 7
        MLevelTemp         '   = 8
        CLevelTemp         '   = 9
        MConductivity      '   = 10
        CConductivity      '   = 11
        LevelUnit          '   = 12
        TempUnit           '   = 13
        CondUnit           '   = 14
        Status             '   = 15
        NoOfScan           '   = 16
        ReadScannedData    '   = 17
        TestName           '   = 18
        BeginTime          '   = 19
        EndTime            '   = 20       
        ParamToMeasure     '   = 21
        ScanType           '   = 22
        ScanPeriod         '   = 23
        Average            '   = 24
        DeltaP             '   = 25
        DeltaT             '   = 26
        DefMeasmtCount     '   = 27
        BrdLog             '   = 28
        WarnAlarm          '   = 29
        BandScanPeriod     '   = 30
        NextTest           '   = 31
        EnableTest         '   = 32
        DisableTest        '   = 33
        WarnLow            '   = 34
        WarnHigh           '   = 35
        AlarmLow           '   = 36
        AlarmHigh          '   = 37
        MemoryWrap         '   = 38
        BaudRate           '   = 39
        ChangeAddress      '   = 40
        FieldAdjust        '   = 41
        FieldOffset        '   = 42
        ScaleFactor        '   = 43
        ReadSleepMode      '   = 44
        WriteSleepMode     '   = 45
        ReadPartNo         '   = 46
        SetUserUnit        '   = 47
        MPCBtemp           '   = 48
        CPCBtemp           '   = 49
        BootLoader         '   = 50
        Lock               '   = 51
        Unlock             '   = 52
        Gravity            '   = 53
        CondRange          '   = 54
        MCondTemp          '   = 55
        SolCalib           '   = 56
        CondCalLogNo       '   = 57
        GetCalLogDateTime  '   = 58
        GetCalpointValue   '   = 59
        ConductivityTemperatureCompensation '  =60
        MLevelTOC           '  = 61
        UnlockTransducer    '  =62
        SlopeCoeffChanged   '  = 63
        LockTransducer      '  = 64
        SlopeCoeffChangedToPlus '  = 65
        GetCompensationValue
    End Enum

    ''' <summary>
    ''' States of the BackgroundWorkerFW loop: UpgradeXducerFirmware starts it at EnterBootLoader,
    ''' the loop passes PrepareBootLoader once, then alternates WriteOneLine and WaitForSuccess per
    ''' file line, and ExitState restores the port and returns to DefaultState.
    ''' </summary>
    Public Enum FwState
        EnterBootLoader
        PrepareBootLoader
        WriteOneLine
        WaitForSuccess
        DefaultState
        ExitState
    End Enum

    ''' <summary>
    ''' States of the BackgroundWorkerRx loop. Senders set InstResponse, or ReadState through
    ''' ReadData; after an instant response DecideNextState picks WaitforSReq, WaitMaxTime or
    ''' DefaultState, and any line received in WaitforSReq makes the loop call ReadData.
    ''' </summary>
    Public Enum RcvdState
        InstResponse
        WaitforSReq
        WaitMaxTime
        ReadState
        DefaultState
    End Enum

    ''' <summary>
    ''' Signature of every outcome the control reports: the transmitter address, a tag (mostly
    ''' LastCmdIssued, or a fixed label such as "CommandSend", "Broadcast:" or "FWUpgradeProgress:
    ''' ") and the payload text.
    ''' </summary>
    Public Delegate Sub ReceiveHandler(ByVal TransAddress As String, ByVal strParam As String, ByVal strData As String)
    Public Delegate Sub UploadProgressBarHandler(ByVal Progress As Integer)

    ''' <summary>
    ''' Raised on the caller's thread and from both BackgroundWorker DoWork loops; handlers run
    ''' synchronously on the raising thread, so one that updates controls has to marshal to the UI
    ''' thread, and a slow handler holds up the polling loop that raised it.
    ''' </summary>
    Public Event ReceivedDataFromDevice As ReceiveHandler
    Public Event ShowUploadProgress As UploadProgressBarHandler

#End Region

#Region " Private variables "

    ''' <summary>
    ''' Number of 4-byte values in each timestamped record of a binary download; ParseByteToASCII
    ''' inserts a fresh timestamp after every iMesCounter values, and at 0 it inserts none after the
    ''' first.
    ''' </summary>
    Public iMesCounter As Short
    ''' <summary>
    ''' Switches the scanned-data read to the binary key and lets ReadData and SwitchToDriver hand
    ''' the link to modUSBCOMM; while False, SwitchToDriver does nothing.
    ''' </summary>
    Public bIsHighSpeedDataTransfer As Boolean = False
    Public bIsReadBinaryDataRetried As Boolean = False

    'Object variables
    Dim m_SerialPort As SerialPort
    ''' <summary>
    ''' Source of the command codes, test keys and the EndOfCmd terminator concatenated into every
    ''' command string.
    ''' </summary>
    Public Common As New Common

    'All Boolean Variable
    Dim bCmdSent As Boolean
    ''' <summary>
    ''' True while a command from SetDataToXducer, GetDataFromXducer or ReadData awaits its answer;
    ''' BackgroundWorkerRx runs its timeout checks and handles non-broadcast lines only while this
    ''' or bInfoTxSuccess is set, and clears it when a transaction ends.
    ''' </summary>
    Dim bTxSuccess As Boolean
    Dim bAutoDiscovering As Boolean         'Flag to denote AutoDiscovery
    Dim bImmediateResponse As Boolean       'Flag for whether the response expected Sync/Async
    Dim bPortInitialising As Boolean        'Flag to denote that Port is being initialised
    ''' <summary>
    ''' GetInfoFromXducer spins while it is True; the Rx loop clears it on a reply, a broadcast or a
    ''' timeout, as do the serial error handler and a fourth write failure in SendCommand.
    ''' </summary>
    Dim bInfoTxSuccess As Boolean           'Flag if we are trying to read device information

    'String variables
    Public CurTransAddr As String          'Variable to hold current transmitter Address
    ''' <summary>
    ''' GetInfoFromXducer reads this after its wait ends, so the Rx loop stores the reply here
    ''' before it clears bInfoTxSuccess.
    ''' </summary>
    Public CurDataResponse As String        'Variable to hold the message we have received
    ''' <summary>
    ''' Doubles as the event tag for replies and as a marker: ReadData and the Rx loop look for
    ''' "ReadScannedData:" and "BaudRate" in it to pick special handling.
    ''' </summary>
    Public LastCmdIssued As String          'Varibale to hold the last command that was issued
    ''' <summary>
    ''' Empty until DiscoverTransducers first finds a transducer; while empty each search rebuilds
    ''' AvailablePorts from the system and adopts the found rate as CurrentBaudRate, and afterwards
    ''' the existing, reordered port list is reused.
    ''' </summary>
    Dim DetectedPort As String

    'Integer & long variables
    Dim Interval As Integer                 'Variable to hold number of seconds within which response is expected
    Dim CmdSendTime As Date                 'Variable to hold date/time when command was sent
    Dim StartTime As Date                   'Variable to mark the start of a transaction
    Dim m_BaudRate As Integer               'variable to hold currently detected baudrate
    Dim MissedDataCount As Integer          'Variable to hold number of missed data for an xducer
    Dim WriteFailedCount As Integer         'Variable to hold number of times the write op failed
    Dim DecideNextState As Integer          'Variable to choose next state after ImmediateResponse/InstantResponse is received
    Dim DecideNextRead As Integer           'Variable to determine various reads
    Dim MaxTimetoWait As Integer            'Variable to hold max time to wait before sending a read cmd after receiveing instant response.

    Public MissedAddress As String         'Varibale to record missed address incase of polling
    ''' <summary>
    ''' Also gates both workers: BackgroundWorkerRx stays off the port while it is set,
    ''' BackgroundWorkerFW works only while it is set, and InitializePort chooses XOn/XOff flow
    ''' control from it.
    ''' </summary>
    Public bFWUpgrading As Boolean          ' boolean to state if we are doing firmware upgrade
    ''' <summary>
    ''' Rate the port returns to after a high-speed download, a firmware upgrade or
    ''' ChangePortSettings; DiscoverTransducers overwrites it with each rate it tries.
    ''' </summary>
    Public CurBaudRate As Integer = 19200    'Variable to hold current Baud Rate to Put the serial port
    ''' <summary>
    ''' Port reopened after the special modes; DiscoverTransducers overwrites it with each port it
    ''' tries.
    ''' </summary>
    Private CurPort As String = "COM1"      'Varibale to hold current ComPort

    'Firmware upgrade variables
    Private TotalNoOfLines As Integer = 0
    Private NoOfLinesToRead As Integer = 0
    ''' <summary>
    ''' Lines per progress step, CInt(TotalNoOfLines / 100) with VB's round-half-to-even: 1000 lines
    ''' give 10, 150 give 2, and 50 give 0, in which case each acknowledged line reports a step
    ''' until the step count passes 99.
    ''' </summary>
    Private OnePercentValue As Integer = 0
    Private bFWUpgradeSuccess As Boolean = False
    Public FWFileLines As String()

    'Auto discovery variables
    Private TimeOutValue As Integer = 120
    ''' <summary>
    ''' Rates DiscoverTransducers tries at each port, in list order; UpdateList swaps the caller's
    ''' chosen rate into slot 0 so it is tried first.
    ''' </summary>
    Private BaudRatelist As New List(Of Integer)
    Private AvailablePorts As New List(Of String)
    ''' <summary>
    ''' Checked by DiscoverTransducers before each address it queries; the scan pumps messages with
    ''' DoEvents so a UI handler can set it through AbotrCurrentProcess mid-scan.
    ''' </summary>
    Private bAbortCurrentTransaction As Boolean = False
    ''' <summary>
    ''' Milliseconds BackgroundWorkerRx waits for an instant response or a read reply: 3000 at
    ''' start, 5000 after any ReadData, and 3000 or 2000 after CommandTimeOut, each value holding
    ''' until the next of these calls.
    ''' </summary>
    Private iCommandTimeOut As Integer = 3000
    ''' <summary>
    ''' While True, BackgroundWorkerRx leaves the port alone so DiscoverTransducers can read the
    ''' broadcast reply with ReadExisting itself.
    ''' </summary>
    Private bBroadcastCmd As Boolean = False
    Private bCDhangePortsettings As Boolean = False

    'High speed data transfer variables
    Public BytesToRead As Integer = 0
    Public totalBytesToRead As Integer = 0
    Public isTestFor1Data As Boolean = False
    ''' <summary>
    ''' Set True by m_SerialPort_ErrorReceived whenever it reports an error.
    ''' </summary>
    Public isSerialErrorReceived As Boolean = False
    ''' <summary>
    ''' Set by InitializePort only, not by ReInitializePort, before it attempts to open the port.
    ''' </summary>
    Public m_bPrevioslyInitialized As Boolean = False
    ''' <summary>
    ''' Rate passed to modUSBCOMM.OpenConnection and modUSBCOMM.baudRate for the high-speed link.
    ''' </summary>
    Public HighSpeedBaudRate As Integer
    ''' <summary>
    ''' Set by ReadData after the read command of a high-speed download; while it is set and the
    ''' driver link is up, BackgroundWorkerRx does one binary read through modUSBCOMM and then
    ''' clears it.
    ''' </summary>
    Private bReadDataCmdIssued As Boolean = False

    ''' <summary>
    ''' Shared by the senders on the caller's thread and by BackgroundWorkerRx;
    ''' m_SerialPort_ErrorReceived also consults it and stays silent while it is WaitforSReq.
    ''' </summary>
    Private eRcvdState As RcvdState = RcvdState.DefaultState
    Private eFwState As FwState = FwState.DefaultState

    ''' <summary>
    ''' Resets the transaction state and prepares, without opening, a port object on the first
    ''' listed COM port at 19200 baud, even parity, 7 data bits and 1 stop bit, the framing the code
    ''' returns to after firmware upgrades and high-speed downloads. With no port present
    ''' m_SerialPort stays Nothing until IfNotInitialized creates it. Exceptions are swallowed so
    ''' the control still loads.
    ''' </summary>
    Private Sub DormeRex_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Initialize Variables
            bCmdSent = False
            bTxSuccess = False
            CurTransAddr = "0"
            CurDataResponse = ""
            LastCmdIssued = ""
            DetectedPort = ""
            Interval = 0
            bImmediateResponse = False
            bAutoDiscovering = False
            m_BaudRate = 19200
            MissedDataCount = 0
            MissedAddress = ""
            WriteFailedCount = 0
            bPortInitialising = False
            bFWUpgrading = False
            DecideNextState = 0
            DecideNextRead = 0
            MaxTimetoWait = 0
            bInfoTxSuccess = False

            ' Date.Parse of Now.ToString() round-trips through the culture's default format, which
            ' carries whole seconds only; both values are overwritten before any timeout uses
            ' them.
            CmdSendTime = Date.Parse(DateTime.Now.ToString())
            StartTime = Date.Parse(DateTime.Now.ToString())

            'If ports are there then use first one to initialise
            Dim PortArry As String() = SerialPort.GetPortNames()
            If Not PortArry Is Nothing And Not PortArry.Length = 0 Then
                m_SerialPort = New SerialPort(PortArry(0), 19200, Parity.Even, 7, StopBits.One)
                m_SerialPort.ReadBufferSize = 10240
                m_SerialPort.WriteBufferSize = 2048
            End If

            'Populate Baud rate list--> for process control
            If BaudRatelist.Count > 0 Then BaudRatelist.Clear()
            BaudRatelist.Add(19200)
            BaudRatelist.Add(38400)
            BaudRatelist.Add(9600)
            BaudRatelist.Add(4800)
            BaudRatelist.Add(14400)
            BaudRatelist.Add(2400)
            BaudRatelist.Add(1200)
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' Typed Object, so the value converts to Integer on assignment and one that does not convert
    ''' throws here.
    ''' </summary>
    Public Property CurrentBaudRate() As Object
        Get
            Return CurBaudRate
        End Get
        Set(ByVal value As Object)
            CurBaudRate = value
        End Set
    End Property

    ''' <summary>
    ''' Set True to abandon a running DiscoverTransducers address scan, which then returns an empty
    ''' list; the scan clears the flag again.
    ''' </summary>
    Public Property AbotrCurrentProcess() As Object
        Get
            Return bAbortCurrentTransaction
        End Get
        Set(ByVal value As Object)
            bAbortCurrentTransaction = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this changes only the remembered port; the open port moves when InitializePort,
    ''' ReInitializePort or DiscoverTransducers next runs.
    ''' </summary>
    Public Property CurrentPort() As Object
        Get
            Return CurPort
        End Get
        Set(ByVal value As Object)
            CurPort = value
        End Set
    End Property

    Public Property AutoDiscTimeOut() As Object
        Get
            Return TimeOutValue
        End Get
        Set(ByVal value As Object)
            TimeOutValue = value
        End Set
    End Property

#End Region

#Region " Port handling "

    ''' <summary>
    ''' Closes and reconfigures the one shared port, opens it and makes sure both polling workers
    ''' run; the result tells whether Open succeeded. bPortInitialising keeps both workers off the
    ''' port during the change. During a firmware upgrade the port gets XOn/XOff flow control,
    ''' otherwise none, so bFWUpgrading has to be set before this call. Parity and StopBits arrive
    ''' as Integer and convert to the enum properties.
    ''' </summary>
    Public Function InitializePort(ByVal PortName As String, ByVal iBaudRate As Integer, ByVal Parity As Integer, ByVal DataBits As Integer, ByVal StopBits As Integer) As Boolean
        Dim bResult As Boolean = False
        Try
            bPortInitialising = True
            m_bPrevioslyInitialized = True
            Try
                If m_SerialPort.IsOpen Then
                    m_SerialPort.Close()
                End If
            Catch ex As Exception
            End Try
            m_SerialPort.PortName = PortName
            m_SerialPort.BaudRate = iBaudRate
            m_SerialPort.Parity = Parity
            m_SerialPort.DataBits = DataBits
            m_SerialPort.StopBits = StopBits
            m_SerialPort.ReadTimeout = 10000
            If bFWUpgrading Then
                m_SerialPort.Handshake = Handshake.XOnXOff
            Else
                m_SerialPort.Handshake = Handshake.None
            End If
            Try
                m_SerialPort.Open()
                bResult = True
            Catch ex As Exception
                bResult = False
            End Try
            ' Both DoWork loops run until the process ends once started; the IsBusy checks stop a
            ' second RunWorkerAsync, which would throw while a worker is still running.
            If Not BackgroundWorkerRx.IsBusy Then
                BackgroundWorkerRx.RunWorkerAsync()
            End If
            If Not BackgroundWorkerFW.IsBusy Then
                BackgroundWorkerFW.RunWorkerAsync()
            End If
            bPortInitialising = False
        Catch ex As Exception
            bResult = False
        End Try
        Return bResult
    End Function

    ''' <summary>
    ''' Same steps as InitializePort except that the handshake is always None and
    ''' m_bPrevioslyInitialized is left alone; used when leaving firmware or high-speed mode and by
    ''' ChangePortSettings.
    ''' </summary>
    Public Function ReInitializePort(ByVal PortName As String, ByVal iBaudRate As Integer, ByVal Parity As Integer, ByVal DataBits As Integer, ByVal StopBits As Integer) As Boolean
        Dim bResult As Boolean = False
        Try
            bPortInitialising = True
            Try
                If m_SerialPort.IsOpen Then
                    m_SerialPort.Close()
                End If
            Catch ex As Exception
            End Try
            m_SerialPort.PortName = PortName
            m_SerialPort.BaudRate = iBaudRate
            m_SerialPort.Parity = Parity
            m_SerialPort.DataBits = DataBits
            m_SerialPort.StopBits = StopBits
            m_SerialPort.ReadTimeout = 10000
            m_SerialPort.Handshake = Handshake.None
            Try
                m_SerialPort.Open()
                bResult = True
            Catch ex As Exception
                bResult = False
            End Try
            If Not BackgroundWorkerRx.IsBusy Then
                BackgroundWorkerRx.RunWorkerAsync()
            End If
            If Not BackgroundWorkerFW.IsBusy Then
                BackgroundWorkerFW.RunWorkerAsync()
            End If
            bPortInitialising = False
        Catch ex As Exception
            bResult = False
        End Try
        Return bResult
    End Function

    ''' <summary>
    ''' Requests cancellation of both workers and closes the port; it returns True whatever happens,
    ''' including when the close throws.
    ''' </summary>
    Public Function ClosePort() As Object
        Try
            If BackgroundWorkerRx.IsBusy Then
                BackgroundWorkerRx.CancelAsync()
            End If
            If BackgroundWorkerFW.IsBusy Then
                BackgroundWorkerFW.CancelAsync()
            End If
            m_SerialPort.Close()
        Catch ex As Exception
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Turns a SerialError into a text tag and reports it under "SerialError:". Clearing
    ''' bInfoTxSuccess ends a GetInfoFromXducer wait at once. While the Rx loop waits for a service
    ''' request the error is not reported and isSerialErrorReceived stays as it was.
    ''' </summary>
    Public Sub m_SerialPort_ErrorReceived(ByVal sender As Object, ByVal e As SerialErrorReceivedEventArgs)
        Dim strError As String = ""
        Select Case e.EventType
            Case SerialError.Frame
                strError = "SerialError.Frame"
            Case SerialError.Overrun
                strError = "SerialError.Overrun"
            Case SerialError.RXOver
                strError = "SerialError.RXOver"
            Case SerialError.RXParity
                strError = "SerialError.RXParity"
            Case SerialError.TXFull
                strError = "SerialError.TXFull"
        End Select
        bInfoTxSuccess = False
        If eRcvdState <> RcvdState.WaitforSReq Then
            isSerialErrorReceived = True
            RaiseEvent ReceivedDataFromDevice(CurTransAddr, "SerialError:", strError)
        End If
    End Sub

    ''' <summary>
    ''' Searches ports and rates for transducers and returns their Identify replies. For each port
    ''' and rate, chosen ones first, it sends a broadcast, waits 200 ms, and only when some byte
    ''' came back asks addresses 0 to F through GetInfoFromXducer, keeping replies of 31 or more
    ''' characters. It stops at the first rate that yields a transducer, after XducerToDiscover
    ''' finds, once SelectedTimeOut seconds have passed, or on abort. bAutoDiscovering mutes the Rx
    ''' loop's timeout events meanwhile, so a silent address simply gives an empty reply.
    ''' </summary>
    Public Function DiscoverTransducers(Optional ByVal SelectedPort As String = "COM1", Optional ByVal SelectedBaud As Integer = 19200, Optional ByVal SelectedTimeOut As Integer = 120, Optional ByVal XducerToDiscover As Integer = 2) As List(Of String)
        Dim DetectedBaud As Integer
        Dim DiscoveryStart As Date
        Dim DiscoveredCount As Integer
        Dim bFound As Boolean
        Dim XducerList As New List(Of String)
        DetectedBaud = 0
        bFound = False
        bAutoDiscovering = True
        DiscoveryStart = DateTime.Now
        DiscoveredCount = 0
        bAbortCurrentTransaction = False
        Try
            ' The port list is rebuilt only until a transducer has been found once; later searches
            ' reuse it as UpdateList left it.
            If DetectedPort = "" Then
                If AvailablePorts.Count > 0 Then AvailablePorts.Clear()
                Dim PortNames As String() = SerialPort.GetPortNames()
                For Each PortName As String In PortNames
                    AvailablePorts.Add(PortName)
                Next
            End If
            UpdateList(SelectedBaud, SelectedPort)
            For i As Integer = 0 To AvailablePorts.Count - 1
                Try
                    If m_SerialPort.IsOpen Then
                        m_SerialPort.Close()
                    End If
                Catch ex As Exception
                End Try
                m_SerialPort.PortName = AvailablePorts(i)
                CurPort = AvailablePorts(i)
                RaiseEvent ReceivedDataFromDevice(CurTransAddr, "Identify: ", CurPort.ToString())
                For j As Integer = 0 To BaudRatelist.Count - 1
                    Dim dtNow As Date = DateTime.Now
                    ' The time limit is checked only between rates, so an address scan already
                    ' running finishes first; bFound here only makes both loops exit and does not
                    ' mean a transducer answered. With the default of 120, rates keep being tried
                    ' until two minutes have passed.
                    If (dtNow - DiscoveryStart).TotalSeconds > SelectedTimeOut Then
                        bFound = True
                        Exit For
                    End If
                    m_SerialPort.BaudRate = BaudRatelist(j)
                    CurBaudRate = BaudRatelist(j)
                    RaiseEvent ReceivedDataFromDevice(CurTransAddr, "Identify: ", CurBaudRate.ToString())
                    Try
                        ' A port that cannot be opened skips its remaining rates and the search
                        ' moves on to the next port.
                        If Not m_SerialPort.IsOpen Then
                            m_SerialPort.Open()
                        End If
                    Catch ex As Exception
                        Exit For
                    End Try
                    ' Keeps BackgroundWorkerRx from consuming the broadcast reply; it is cleared
                    ' as soon as a reply is seen so the Rx loop can handle the Identify exchanges
                    ' that follow.
                    bBroadcastCmd = True
                    m_SerialPort.DiscardInBuffer()
                    Trace.WriteLine("Broadcast Tx at COM Port-> " & CurPort)
                    SendBroadCastCommand()
                    Dim strResponse As String = ""
                    ' Join on the current thread with a timeout acts as a 200 ms sleep, giving
                    ' devices time to answer the broadcast before BytesToRead is checked.
                    Thread.CurrentThread.Join(200)
                    If m_SerialPort.BytesToRead > 0 Then
                        strResponse = m_SerialPort.ReadExisting()
                        Trace.WriteLine("Broadcast Rx -> " & strResponse)
                        bBroadcastCmd = False
                        ' Addresses go out as hex digits, Hex(0) = "0" up to Hex(15) = "F";
                        ' DoEvents keeps the UI responsive between the blocking waits of
                        ' GetInfoFromXducer.
                        For intAddress As Integer = 0 To 15
                            Application.DoEvents()
                            If Not bAbortCurrentTransaction Then
                                Dim strInfo As String = ""
                                If DiscoveredCount = XducerToDiscover Then
                                    Exit For
                                End If
                                GetInfoFromXducer(Hex(intAddress), strInfo)
                                ' Only replies of at least 31 characters count as an identified
                                ' transducer; shorter answers, the empty string left by a timeout,
                                ' and replies containing "?", which GetInfoFromXducer turns into
                                ' empty strings, are skipped.
                                If strInfo.Length >= 31 Then
                                    DiscoveredCount += 1
                                    bFound = True
                                    DetectedBaud = BaudRatelist(j)
                                    ' The condition is tested before DetectedPort is assigned, so
                                    ' CurrentBaudRate is taken from the first find of the first
                                    ' successful search only, while DetectedPort follows every
                                    ' find.
                                    If DetectedPort = "" Then
                                        CurrentBaudRate = DetectedBaud
                                    End If
                                    DetectedPort = AvailablePorts(i)
                                    XducerList.Add(strInfo)
                                End If
                            Else
                                ' An abort clears the flag so the next search starts clean and
                                ' empties the result, so a cancelled search returns no transducers
                                ' even if some had answered.
                                bAbortCurrentTransaction = False
                                bFound = True
                                XducerList.Clear()
                                Exit For
                            End If
                        Next
                        If bFound Then
                            Exit For
                        End If
                    End If
                Next
                If bFound Then
                    Exit For
                End If
            Next
        Catch ex As Exception
            RaiseEvent ReceivedDataFromDevice(CurTransAddr, "DiscoverException: ", ex.ToString())
        End Try
        ' A search that ends without an answer at its last rate, or on a timeout or an error, hands
        ' the port back to BackgroundWorkerRx too.
        bBroadcastCmd = False
        bAutoDiscovering = False
        Return XducerList
    End Function

    ''' <summary>
    ''' Creates the port object on the first listed port at 19200 7E1 and opens it through
    ''' InitializePort, which also starts both workers; exceptions are swallowed and leave the
    ''' control as it was.
    ''' </summary>
    Public Sub IfNotInitialized()
        Try
            Dim PortArry As String() = SerialPort.GetPortNames()
            m_SerialPort = New SerialPort(PortArry(0), 19200, Parity.Even, 7, StopBits.One)
            If Not PortArry Is Nothing And Not PortArry.Length = 0 Then
                m_SerialPort.ReadBufferSize = 10240
                m_SerialPort.WriteBufferSize = 2048
                InitializePort(PortArry(0), 19200, Parity.Even, 7, StopBits.One)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Swaps the chosen rate and port into index 0 of their lists so they are tried first, keeping
    ''' every other entry. Example: [19200, 38400, 9600, ...] with Baud 9600 at index 2 becomes
    ''' [9600, 38400, 19200, ...]; a value absent from a list leaves that list unchanged.
    ''' </summary>
    Private Sub UpdateList(ByVal Baud As Integer, ByVal Port As String)
        Try
            Dim strTempPort As String
            Dim intTempBaud As Integer
            Dim intIndex As Integer = BaudRatelist.IndexOf(Baud)
            If intIndex <> -1 Then
                intTempBaud = BaudRatelist(0)
                BaudRatelist(0) = Baud
                BaudRatelist(intIndex) = intTempBaud
            End If
            intIndex = AvailablePorts.IndexOf(Port)
            If intIndex <> -1 Then
                strTempPort = AvailablePorts(0)
                AvailablePorts(0) = Port
                AvailablePorts(intIndex) = strTempPort
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Moves the link between the serial port and the modUSBCOMM connection, and only in high-speed
    ''' mode. With bResetToOld it closes an open driver connection, reopens the serial port at
    ''' CurPort and CurBaudRate 7E1 and waits a second through modUSBCOMM.Sleep. Otherwise it
    ''' flushes and closes the serial port and opens the driver at HighSpeedBaudRate, holding
    ''' bPortInitialising so BackgroundWorkerRx does not touch the port mid-change; the flag is
    ''' released even when the swap throws.
    ''' </summary>
    Public Sub SwitchToDriver(Optional ByVal bResetToOld As Boolean = True)
        Try
            If bIsHighSpeedDataTransfer Then
                If bResetToOld Then
                    If modUSBCOMM.IsConnectedViaDriver Then
                        modUSBCOMM.CloseConnection()
                    End If
                    ReInitializePort(CurPort, CurBaudRate, Parity.Even, 7, StopBits.One)
                    modUSBCOMM.Sleep(1000)
                Else
                    bPortInitialising = True
                    If m_SerialPort.IsOpen Then
                        m_SerialPort.DiscardInBuffer()
                        m_SerialPort.DiscardOutBuffer()
                        m_SerialPort.Close()
                    End If
                    modUSBCOMM.OpenConnection(HighSpeedBaudRate)
                    bPortInitialising = False
                End If
            End If
        Catch ex As Exception
            bPortInitialising = False
        End Try
    End Sub

    ''' <summary>
    ''' Flushes both buffers and reopens CurPort at CurBaudRate with 7E1 framing when bResetToOld is
    ''' True, otherwise with 8N1; ReInitializePort restarts whichever worker is not busy.
    ''' </summary>
    Public Sub ChangePortSettings(Optional ByVal bResetToOld As Boolean = False)
        Try
            If BackgroundWorkerRx.IsBusy Then
                BackgroundWorkerRx.CancelAsync()
            End If
            If BackgroundWorkerFW.IsBusy Then
                BackgroundWorkerFW.CancelAsync()
            End If
            m_SerialPort.DiscardInBuffer()
            m_SerialPort.DiscardOutBuffer()
            If bResetToOld Then
                ReInitializePort(CurPort, CurBaudRate, Parity.Even, 7, StopBits.One)
            Else
                ReInitializePort(CurPort, CurBaudRate, Parity.None, 8, StopBits.One)
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " Commands "

    ''' <summary>
    ''' Sends Identify to one address and blocks until BackgroundWorkerRx delivers the reply or
    ''' about half a second passes, returning the reply in strInfo. The Rx loop treats Identify as
    ''' an immediate response, stores the line in CurDataResponse and then clears bInfoTxSuccess,
    ''' which ends the wait here. An empty TransAddress sends nothing.
    ''' </summary>
    Public Sub GetInfoFromXducer(ByVal TransAddress As String, ByRef strInfo As String)
        Dim strCommand As String = ""
        strInfo = ""
        CurDataResponse = ""
        CurTransAddr = TransAddress
        Dim count As Integer = 0
        If CurTransAddr <> "" Then
            strCommand = CurTransAddr & Common.CmdIdentify & Common.EndOfCmd
            bImmediateResponse = True
            LastCmdIssued = "Identify: "
            CmdSendTime = Now
            bInfoTxSuccess = SendCommand(strCommand)
            eRcvdState = RcvdState.InstResponse
        End If
        ' About 500 ms at most: 50 rounds of 10 ms, after which the loop clears the flag itself;
        ' this is shorter than the Rx loop's own instant-response timeout of 2000 ms or more.
        While bInfoTxSuccess
            Thread.CurrentThread.Join(10)
            count += 1
            If count = 50 Then
                count = 0
                bInfoTxSuccess = False
            End If
        End While
        Thread.CurrentThread.Join(2)
        ' When the wait ran out with no reply, CurDataResponse is still the empty string set
        ' above, so strInfo stays empty; a reply containing "?" is discarded the same way.
        If Not CurDataResponse.Contains("?") Then
            strInfo = CurDataResponse
        End If
    End Sub

    ''' <summary>
    ''' Builds and sends a write command for the chosen setting and returns whether the write went
    ''' out; the device's answer arrives later through ReceivedDataFromDevice under LastCmdIssued.
    ''' Settings without bImmediateResponse expect an instant response that announces a wait, then a
    ''' service request that the Rx loop follows with ReadData; Cases that set bImmediateResponse
    ''' expect one direct reply. Test settings take the form address, write-test code, "+", TestNo,
    ''' key, "=", value, terminator.
    ''' </summary>
    Public Function SetDataToXducer(ByVal TransAddress As String, ByVal Index As CommandSet, Optional ByVal TestNo As String = "", Optional ByVal strToWrite As String = "") As Boolean
        Dim strCommand As String = ""
        CurDataResponse = ""
        CurTransAddr = TransAddress
        ' Outside English cultures decimal commas become points, so a value such as "1,5" reaches
        ' the device as "1.5"; every other comma in the value is replaced as well.
        If CultureInfo.CurrentCulture.TwoLetterISOLanguageName <> "en" Then
            strToWrite = strToWrite.Replace(",", ".")
        End If
        bImmediateResponse = False
        If CurTransAddr <> "" Then
            Select Case Index
                Case CommandSet.DateTime
                    LastCmdIssued = "DateTime: "
                    strCommand = CurTransAddr & Common.CmdWriteDateTime & "+" & strToWrite & Common.EndOfCmd
                Case CommandSet.EraseMemory
                    LastCmdIssued = "EraseMemory: "
                    strCommand = CurTransAddr & Common.CmdEraseMemory & strToWrite & Common.EndOfCmd
                Case CommandSet.Battery
                    strCommand = CurTransAddr & Common.CmdSetBattStatus & strToWrite & Common.EndOfCmd
                    LastCmdIssued = "BattStatus: "
                Case CommandSet.ChangeAddress
                    LastCmdIssued = "ChangeAddress: "
                    strCommand = CurTransAddr & Common.CmdChangeAddr & strToWrite & Common.EndOfCmd
                    bImmediateResponse = True
                Case CommandSet.TestName
                    LastCmdIssued = "LogTestName: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWriteTestNameKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.BeginTime
                    LastCmdIssued = "BDT: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWriteBDTKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.EndTime
                    LastCmdIssued = "EDT: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWriteEDTKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.ParamToMeasure
                    LastCmdIssued = "Measurement: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWriteMeasmtKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.ScanType
                    LastCmdIssued = "ScanMethod: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWriteSCANMethodKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.ScanPeriod
                    LastCmdIssued = "ScanPeriod: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWriteSCANPeriodKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.Average
                    LastCmdIssued = "Averages: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWriteAvgsKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.DeltaP
                    LastCmdIssued = "DELP: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWriteDELPKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.DeltaT
                    LastCmdIssued = "DELT: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWriteDELTKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.DefMeasmtCount
                    LastCmdIssued = "DEFM: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWriteDEFMKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.BrdLog
                    LastCmdIssued = "BRDLOG: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWriteBRDLogKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.WarnAlarm
                    LastCmdIssued = "WRNALM: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWriteWRNALMKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.BandScanPeriod
                    LastCmdIssued = "PERWB: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWritePERWBKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.WarnLow
                    LastCmdIssued = "WARNLO: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWriteWARNLOKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.WarnHigh
                    LastCmdIssued = "WARNHI: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWriteWARNHIKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.AlarmLow
                    LastCmdIssued = "ALMLO: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWriteALRMLOKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.AlarmHigh
                    LastCmdIssued = "ALMHI: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWriteALRMHIKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.NextTest
                    LastCmdIssued = "NEXT: "
                    strCommand = CurTransAddr & Common.CmdWriteTest & "+" & TestNo & Common.CmdWriteNEXTKey & "=" & strToWrite & Common.EndOfCmd
                Case CommandSet.EnableTest
                    LastCmdIssued = "EnableTest: "
                    strCommand = CurTransAddr & Common.CmdEnableTest & "+" & TestNo & Common.EndOfCmd
                Case CommandSet.DisableTest
                    LastCmdIssued = "DisableTest: "
                    strCommand = CurTransAddr & Common.CmdDisableTest & Common.EndOfCmd
                Case CommandSet.MemoryWrap
                    LastCmdIssued = "XWMW: "
                    strCommand = CurTransAddr & Common.CmdWriteMemoryWrap & "+" & strToWrite & Common.EndOfCmd
                Case CommandSet.BaudRate
                    LastCmdIssued = "BaudRate: "
                    strCommand = CurTransAddr & Common.CmdSetBaudRate & "+" & strToWrite & Common.EndOfCmd
                    ' Stores the new rate in m_BaudRate; the Rx loop reopens the port at that
                    ' rate, 7E1, once the instant response to this command has arrived at the old
                    ' rate.
                    ChooseBaudratetoChange(strToWrite)
                Case CommandSet.LevelUnit
                    strCommand = CurTransAddr & Common.CmdLevelUnit & strToWrite & Common.EndOfCmd
                    LastCmdIssued = "LevelUnit: "
                Case CommandSet.TempUnit
                    strCommand = CurTransAddr & Common.CmdTempUnit & strToWrite & Common.EndOfCmd
                    LastCmdIssued = "TempUnit: "
                Case CommandSet.CondUnit
                    strCommand = CurTransAddr & Common.CmdSetCondUnit & strToWrite & Common.EndOfCmd
                    LastCmdIssued = "SetCondUnit: "
                    bImmediateResponse = True
                Case CommandSet.CondRange
                    strCommand = CurTransAddr & Common.CmdSetCondRange & strToWrite & Common.EndOfCmd
                    LastCmdIssued = "SetCondRange: "
                    bImmediateResponse = True
                Case CommandSet.ConductivityTemperatureCompensation
                    strCommand = CurTransAddr & Common.CmdSetCondTempCompensation & strToWrite & Common.EndOfCmd
                    LastCmdIssued = "SetCompensation:"
                    bImmediateResponse = True
                Case CommandSet.FieldAdjust
                    LastCmdIssued = "FieldAdjust: "
                    strCommand = CurTransAddr & Common.CmdFieldAdjust & strToWrite & Common.EndOfCmd
                Case CommandSet.FieldOffset
                    LastCmdIssued = "FieldOffset: "
                    strCommand = CurTransAddr & Common.CmdFieldOffset & strToWrite & Common.EndOfCmd
                Case CommandSet.WriteSleepMode
                    LastCmdIssued = "SleepMode: "
                    strCommand = CurTransAddr & Common.CmdWriteSleepMode & strToWrite & Common.EndOfCmd
                Case CommandSet.SetUserUnit
                    LastCmdIssued = "UserUnit: "
                    strCommand = CurTransAddr & Common.CmdWriteUserUnit & strToWrite & Common.EndOfCmd
                Case CommandSet.BootLoader
                    LastCmdIssued = "BootLoader: "
                    strCommand = CurTransAddr & Common.CmdBootLoader & strToWrite & Common.EndOfCmd
                Case CommandSet.Unlock
                    LastCmdIssued = "Unlock: "
                    bImmediateResponse = True
                    strCommand = CurTransAddr & Common.CmdUnlock & " OPEN" & Common.EndOfCmd
                Case CommandSet.Lock
                    LastCmdIssued = "Lock: "
                    bImmediateResponse = True
                    strCommand = CurTransAddr & Common.CmdLock & Common.EndOfCmd
                Case CommandSet.SlopeCoeffChanged
                    LastCmdIssued = "SlopeCoeffChanged: "
                    bImmediateResponse = True
                    strCommand = CurTransAddr & Common.CmdSlopeCoeffChange & Common.EndOfCmd
                Case CommandSet.SlopeCoeffChangedToPlus
                    LastCmdIssued = "SlopeCoeffChangedToPlus: "
                    bImmediateResponse = True
                    strCommand = CurTransAddr & Common.CmdSlopeCoeffChangeToPlus & Common.EndOfCmd
                Case CommandSet.Gravity
                    LastCmdIssued = "Gravity: "
                    strCommand = CurTransAddr & Common.CmdSetLocGravity & "+" & strToWrite & Common.EndOfCmd
                Case CommandSet.SolCalib
                    LastCmdIssued = "SolCalib: "
                    bImmediateResponse = True
                    strCommand = CurTransAddr & Common.CmdSolutionCalib & "+" & strToWrite & Common.EndOfCmd
            End Select
            ' CmdSendTime starts the instant-response timeout, and InstResponse makes the Rx loop
            ' treat the next line as the instant response.
            CmdSendTime = Now
            bTxSuccess = SendCommand(strCommand)
            eRcvdState = RcvdState.InstResponse
        End If
        Return bTxSuccess
    End Function

    ''' <summary>
    ''' Builds and sends a read command, returning whether the write went out; the value itself
    ''' comes back later through the event. NextState lands in DecideNextState and chooses what the
    ''' Rx loop does after the instant response: 0 waits for a service request and then reads, 1
    ''' ends at DefaultState reporting success with the response time, and any other value waits
    ''' MaxTimetoWait seconds and then reports "TimeOut".
    ''' </summary>
    Public Function GetDataFromXducer(ByVal TransAddress As String, ByVal Command As CommandSet, Optional ByVal TestNo As String = "", Optional ByVal strToWrite As String = "", Optional ByVal NextState As Integer = 0) As Boolean
        Dim strCommand As String = ""
        CurDataResponse = ""
        CurTransAddr = TransAddress
        bImmediateResponse = False
        If CurTransAddr <> "" Then
            Select Case Command
                Case CommandSet.Level
                    strCommand = CurTransAddr & Common.CmdGetPressure & Common.EndOfCmd
                    LastCmdIssued = "Level: "
                Case CommandSet.Temperature
                    strCommand = CurTransAddr & Common.CmdGetTemperature & Common.EndOfCmd
                    LastCmdIssued = "Temperature: "
                Case CommandSet.Battery
                    strCommand = CurTransAddr & Common.CmdGetBattStatus & Common.EndOfCmd
                    LastCmdIssued = "BattStatus: "
                Case CommandSet.Memory
                    strCommand = CurTransAddr & Common.CmdGetMemStatus & Common.EndOfCmd
                    LastCmdIssued = "MemStatus: "
                Case CommandSet.Identify
                    strCommand = CurTransAddr & Common.CmdIdentify & Common.EndOfCmd
                    bImmediateResponse = True
                    LastCmdIssued = "Identify: "
                Case CommandSet.DateTime
                    strCommand = CurTransAddr & Common.CmdReadDateTime & Common.EndOfCmd
                    LastCmdIssued = "DateTime: "
                Case CommandSet.MLevelTemp
                    strCommand = CurTransAddr & Common.CmdMGetPressTemp & Common.EndOfCmd
                    LastCmdIssued = "PresAndTemp: "
                Case CommandSet.CLevelTemp
                    strCommand = CurTransAddr & Common.CmdCGetPressTemp & Common.EndOfCmd
                    LastCmdIssued = "PresAndTemp: "
                Case CommandSet.MConductivity
                    strCommand = CurTransAddr & Common.CmdMGetConductivity & Common.EndOfCmd
                    LastCmdIssued = "Conductivity: "
                Case CommandSet.CConductivity
                    strCommand = CurTransAddr & Common.CmdCGetConductivity & Common.EndOfCmd
                    LastCmdIssued = "Conductivity: "
                Case CommandSet.MCondTemp
                    strCommand = CurTransAddr & Common.CmdMGetConductProbTemp & Common.EndOfCmd
                    LastCmdIssued = "ConductTemp: "
                Case CommandSet.MPCBtemp
                    strCommand = CurTransAddr & Common.CmdMPCBTemp & Common.EndOfCmd
                    LastCmdIssued = "PCBTemp: "
                Case CommandSet.MLevelTOC
                    strCommand = CurTransAddr & Common.CmdGetTOC & Common.EndOfCmd
                    LastCmdIssued = "TOCCheck: "
                Case CommandSet.CPCBtemp
                    strCommand = CurTransAddr & Common.CmdCPCBTemp & Common.EndOfCmd
                    LastCmdIssued = "PCBTemp: "
                Case CommandSet.LevelUnit
                    strCommand = CurTransAddr & Common.CmdLevelUnit & Common.EndOfCmd
                    LastCmdIssued = "LevelUnit: "
                Case CommandSet.TempUnit
                    strCommand = CurTransAddr & Common.CmdTempUnit & Common.EndOfCmd
                    LastCmdIssued = "TempUnit: "
                Case CommandSet.CondUnit
                    strCommand = CurTransAddr & Common.CmdGetCondUnit & Common.EndOfCmd
                    LastCmdIssued = "GetCondUnit: "
                Case CommandSet.Status
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdReadSTKey & Common.EndOfCmd
                    ' The tag carries the test number ("ST:" & TestNo), so a handler can tell
                    ' which test a status reply belongs to.
                    LastCmdIssued = "ST:" & TestNo
                Case CommandSet.NoOfScan
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdReadTotalScanKey & Common.EndOfCmd
                    LastCmdIssued = "SCNS: "
                Case CommandSet.ReadScannedData
                    ' In high-speed mode the binary read key is used; ReadData later recognises
                    ' this command by its "ReadScannedData:" tag and switches to the driver for
                    ' the reply.
                    If Not bIsHighSpeedDataTransfer Then
                        strCommand = CurTransAddr & Common.CmdReadLoggedScanKey & "+" & TestNo & strToWrite & Common.EndOfCmd
                    Else
                        strCommand = CurTransAddr & Common.CmdReadBinaryLoggedScanKey & "+" & TestNo & strToWrite & Common.EndOfCmd
                    End If
                    LastCmdIssued = "ReadScannedData: "
                Case CommandSet.TestName
                    LastCmdIssued = "LogTestName: "
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdWriteTestNameKey & Common.EndOfCmd
                Case CommandSet.BeginTime
                    LastCmdIssued = "BDT: "
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdWriteBDTKey & Common.EndOfCmd
                Case CommandSet.EndTime
                    LastCmdIssued = "EDT: "
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdWriteEDTKey & Common.EndOfCmd
                Case CommandSet.ParamToMeasure
                    LastCmdIssued = "Measurement: "
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdWriteMeasmtKey & Common.EndOfCmd
                Case CommandSet.ScanType
                    LastCmdIssued = "ScanMethod: "
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdWriteSCANMethodKey & Common.EndOfCmd
                Case CommandSet.ScanPeriod
                    LastCmdIssued = "ScanPeriod: "
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdWriteSCANPeriodKey & Common.EndOfCmd
                Case CommandSet.Average
                    LastCmdIssued = "Averages: "
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdWriteAvgsKey & Common.EndOfCmd
                Case CommandSet.DeltaP
                    LastCmdIssued = "DELP: "
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdWriteDELPKey & Common.EndOfCmd
                Case CommandSet.DeltaT
                    LastCmdIssued = "DELT: "
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdWriteDELTKey & Common.EndOfCmd
                Case CommandSet.DefMeasmtCount
                    LastCmdIssued = "DEFM: "
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdWriteDEFMKey & Common.EndOfCmd
                Case CommandSet.BrdLog
                    LastCmdIssued = "BRDLOG: "
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdWriteBRDLogKey & Common.EndOfCmd
                Case CommandSet.WarnAlarm
                    LastCmdIssued = "WRNALM: "
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdWriteWRNALMKey & Common.EndOfCmd
                Case CommandSet.BandScanPeriod
                    LastCmdIssued = "PERWB: "
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdWritePERWBKey & Common.EndOfCmd
                Case CommandSet.WarnLow
                    LastCmdIssued = "WARNLO: "
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdWriteWARNLOKey & Common.EndOfCmd
                Case CommandSet.WarnHigh
                    LastCmdIssued = "WARNHI: "
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdWriteWARNHIKey & Common.EndOfCmd
                Case CommandSet.AlarmLow
                    LastCmdIssued = "ALMLO: "
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdWriteALRMLOKey & Common.EndOfCmd
                Case CommandSet.AlarmHigh
                    LastCmdIssued = "ALMHI: "
                    strCommand = CurTransAddr & Common.CmdReadTest & "+" & TestNo & Common.CmdWriteALRMHIKey & Common.EndOfCmd
                Case CommandSet.ScaleFactor
                    LastCmdIssued = "ScaleFactor: "
                    strCommand = CurTransAddr & Common.CmdScaleFactor & Common.EndOfCmd
                Case CommandSet.ReadSleepMode
                    LastCmdIssued = "SleepMode: "
                    strCommand = CurTransAddr & Common.CmdReadSleepMode & Common.EndOfCmd
                Case CommandSet.ReadPartNo
                    LastCmdIssued = "PartNo: "
                    strCommand = CurTransAddr & Common.CmdReadPartNo & Common.EndOfCmd
                Case CommandSet.CondRange
                    strCommand = CurTransAddr & Common.CmdGetCondRange & Common.EndOfCmd
                    LastCmdIssued = "GetCondRange: "
                Case CommandSet.GetCompensationValue
                    strCommand = CurTransAddr & Common.CmdGetCompensationValue & "+" & strToWrite & Common.EndOfCmd
                    LastCmdIssued = "GetCompensationValue: "
                Case CommandSet.CondCalLogNo
                    LastCmdIssued = "CondCalLogNo: "
                    strCommand = CurTransAddr & Common.CmdConductivityCalLogNo & Common.EndOfCmd
                Case CommandSet.GetCalLogDateTime
                    LastCmdIssued = "GetCalLogDateTime: "
                    strCommand = CurTransAddr & Common.CmdConductivityCalLogNo & "+" & TestNo & Common.EndOfCmd
                Case CommandSet.GetCalpointValue
                    LastCmdIssued = "GetCalPointvalue: "
                    strCommand = CurTransAddr & Common.CmdConductivityCalLogNo & "+" & TestNo & "+" & strToWrite & Common.EndOfCmd
            End Select
            CmdSendTime = Now
            bTxSuccess = SendCommand(strCommand)
            eRcvdState = RcvdState.InstResponse
            DecideNextState = NextState
        End If
        Return bTxSuccess
    End Function

    ''' <summary>
    ''' Sends the fixed probe "?!" after the wake-up break pulse, straight to m_SerialPort rather
    ''' than through modUSBCOMM; DiscoverTransducers reads any reply itself.
    ''' </summary>
    Private Function SendBroadCastCommand() As Boolean
        Dim strCommand As String
        Dim ipWriteBuffer(2) As Byte
        strCommand = "?!"
        RaiseEvent ReceivedDataFromDevice(CurTransAddr, "CommandSend", "BroadCastCmd")
        ipWriteBuffer = ConvertStrToByteArray(strCommand)
        WakeUpFromStandbyMode()
        Trace.WriteLine("Tx -> " & strCommand)
        m_SerialPort.Write(ipWriteBuffer, 0, strCommand.Length)
    End Function

    ''' <summary>
    ''' Writes one command, raising a "CommandSend" event with its text first, through modUSBCOMM
    ''' when the driver link is up and through m_SerialPort otherwise, each after a break pulse that
    ''' wakes the device. The result is True when the serial write did not throw, or whatever
    ''' modUSBCOMM.WriteDataToDevice reports. The text is ASCII-encoded, so a non-ASCII character
    ''' goes out as "?".
    ''' </summary>
    Private Function SendCommand(ByVal strCommand As String) As Boolean
        Dim ipWriteBuffer(strCommand.Length) As Byte
        RaiseEvent ReceivedDataFromDevice(CurTransAddr, "CommandSend", strCommand)
        If modUSBCOMM.IsConnectedViaDriver Then
            WakeUpFromStandbyInDLLMode()
        Else
            WakeUpFromStandbyMode()
            ipWriteBuffer = ConvertStrToByteArray(strCommand)
        End If
        Try
            Trace.WriteLine("Tx -> " & strCommand)
            If modUSBCOMM.IsConnectedViaDriver Then
                bCmdSent = modUSBCOMM.WriteDataToDevice(strCommand)
            Else
                m_SerialPort.Write(ipWriteBuffer, 0, strCommand.Length)
                bCmdSent = True
            End If
        Catch ex As Exception
            bCmdSent = False
            ' Failures one to three only increase WriteFailedCount; the next one, found with the
            ' counter at 3, reports "Write to COM port Failed", clears bInfoTxSuccess so a waiting
            ' GetInfoFromXducer stops, and resets the counter.
            If WriteFailedCount = 3 Then
                bInfoTxSuccess = False
                CurDataResponse = "Write to COM port Failed"
                RaiseEvent ReceivedDataFromDevice(CurTransAddr, LastCmdIssued, CurDataResponse)
                WriteFailedCount = 0
            Else
                WriteFailedCount += 1
            End If
        End Try
        Return bCmdSent
    End Function

    ''' <summary>
    ''' Writes text to the serial port as it is, with no wake-up pulse and nothing appended;
    ''' BackgroundWorkerFW sends the boot-loader lines through it.
    ''' </summary>
    Private Function WriteLine(ByVal strLine As String) As Boolean
        Dim ipWriteBuffer(strLine.Length) As Byte
        ipWriteBuffer = ConvertStrToByteArray(strLine)
        m_SerialPort.Write(ipWriteBuffer, 0, strLine.Length)
    End Function

    ''' <summary>
    ''' Asks the device for the data behind the last command and puts the Rx loop into ReadState,
    ''' whose next line is reported under LastCmdIssued. The Rx loop calls it itself after a service
    ''' request or its timeout, and callers may call it directly. An empty TransAddr keeps
    ''' CurTransAddr; a non-zero NextRead makes the Rx loop clear LastCmdIssued once the reply has
    ''' been reported.
    ''' </summary>
    Public Sub ReadData(Optional ByVal TransAddr As String = "", Optional ByVal NextRead As Integer = 0)
        eRcvdState = RcvdState.ReadState
        DecideNextRead = NextRead
        If TransAddr <> "" Then
            CurTransAddr = TransAddr
        End If
        If CurTransAddr <> "" Then
            Dim strCommand As String = CurTransAddr & Common.CmdReadData & Common.EndOfCmd
            CmdSendTime = Now
            ' For a high-speed scanned-data read the link is handed to modUSBCOMM right after the
            ' command goes out, so the binary reply is read through the driver; bReadDataCmdIssued
            ' tells the Rx loop to do that one binary read. If the send fails the serial port
            ' stays in use.
            If bIsHighSpeedDataTransfer And LastCmdIssued.Contains("ReadScannedData:") Then
                bTxSuccess = SendCommand(strCommand)
                If bTxSuccess Then
                    SwitchToDriver(False)
                End If
                bReadDataCmdIssued = True
                iCommandTimeOut = 5000
            Else
                bTxSuccess = SendCommand(strCommand)
                iCommandTimeOut = 5000
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps the rate code sent with the BaudRate command to the rate the Rx loop reopens the port
    ''' at: "13" is 38400, "15" 14400, "16" 9600, "17" 4800, "18" 2400, "19" 1200, and any other
    ''' code 19200.
    ''' </summary>
    Private Sub ChooseBaudratetoChange(ByVal strCode As String)
        Try
            Select Case strCode
                Case "16"
                    m_BaudRate = 9600
                Case "15"
                    m_BaudRate = 14400
                Case "13"
                    m_BaudRate = 38400
                Case "17"
                    m_BaudRate = 4800
                Case "18"
                    m_BaudRate = 2400
                Case "19"
                    m_BaudRate = 1200
                Case Else
                    m_BaudRate = 19200
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Function ConvertStrToByteArray(ByVal str As String) As Byte()
        Dim encoding As New ASCIIEncoding()
        Return encoding.GetBytes(str)
    End Function

    ''' <summary>
    ''' Wakes the device with a break pulse of 30 ms on and 10 ms off, measuring both because Sleep
    ''' can overshoot. A pulse counts only when on lies within 30–35 ms and off within 10–17 ms, for
    ''' example 32 and 12; otherwise, say with on at 47 ms, it waits 250 ms and pulses again.
    ''' RetryCount &gt; 5 first holds on the sixth pulse, which is accepted whatever its timing, so
    ''' there are at most six pulses.
    ''' </summary>
    Private Sub WakeUpFromStandbyMode()
        Dim BreakOnTime As Integer = 0
        Dim BreakOffTime As Integer = 0
        Dim tsElapsed As TimeSpan
        Dim RetryCount As Integer = 0
        Dim dtStart As Date = Now
        tsElapsed = Now - dtStart
        Dim dtEnd As Date
        ' A 10 ms pause before the pulse, spent polling the clock rather than sleeping.
        While tsElapsed.TotalMilliseconds < 10
            dtEnd = Now
            tsElapsed = dtEnd - dtStart
        End While
        Try
            While True
                RetryCount += 1
                dtStart = DateTime.Now
                m_SerialPort.BreakState = True
                Thread.Sleep(30)
                dtEnd = DateTime.Now
                BreakOnTime = CInt((dtEnd - dtStart).TotalMilliseconds)
                dtStart = DateTime.Now
                m_SerialPort.BreakState = False
                Thread.Sleep(10)
                dtEnd = DateTime.Now
                BreakOffTime = CInt((dtEnd - dtStart).TotalMilliseconds)
                If (BreakOnTime >= 30 And BreakOnTime <= 35 And (BreakOffTime >= 10 And BreakOffTime <= 17)) Or RetryCount > 5 Then
                    Exit Sub
                End If
                Thread.Sleep(250)
            End While
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same 30 ms on and 10 ms off break pulse through modUSBCOMM, without measuring or repeating
    ''' it.
    ''' </summary>
    Private Sub WakeUpFromStandbyInDLLMode()
        Thread.Sleep(10)
        Try
            modUSBCOMM.SetDeviceBreakOn()
            Thread.Sleep(30)
            modUSBCOMM.SetDeviceBreakOff()
            Thread.Sleep(10)
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " Background Worker part "

    ''' <summary>
    ''' Polls every 10 ms for good, reading at most one reply per pass and driving eRcvdState. It
    ''' stays off the port while a firmware upgrade or a discovery broadcast owns it and while the
    ''' port is being reconfigured. Broadcast lines are forwarded whenever they arrive; other lines
    ''' and all timeouts are handled only while bTxSuccess or bInfoTxSuccess marks a pending
    ''' transaction. previousCount keeps the previous pass's byte count for the quiet-pass test.
    ''' </summary>
    Private Sub BackgroundWorkerRx_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerRx.DoWork
        Dim InBuffer As String = Nothing
        Dim dDateTime As System.DateTime
        Dim dSpan As System.TimeSpan
        Dim bDataActivity As Boolean
        Dim currentCount As UInt32 = 0
        Dim previousCount As UInt32 = 0
        Dim iLen As Integer = 0

        While True
            Try
                If Not bFWUpgrading And Not bBroadcastCmd Then
                    Dim count As Integer = 0
                    bDataActivity = False
                    InBuffer = ""
                    If modUSBCOMM.IsConnectedViaDriver Then
                        currentCount = modUSBCOMM.Get_Bytes_To_Read()
                    Else
                        currentCount = m_SerialPort.BytesToRead
                    End If

                    If currentCount > 0 And Not bPortInitialising Then
                        InBuffer = ""
                        Try
                            Dim buff() As Byte
                            If modUSBCOMM.IsConnectedViaDriver Then
                                modUSBCOMM.Set_Read_Write_Timeouts(5000, 1000)
                            Else
                                m_SerialPort.ReadTimeout = currentCount
                            End If

                            Dim nowDateTime As System.DateTime = Now()
                            ' A high-speed scanned-data reply is read in one go through modUSBCOMM
                            ' with the expected sizes, the serial port is restored at once, and
                            ' the bytes, cut or padded to BytesToRead, are rebuilt into text by
                            ' ParseByteToASCII, so the rest of the loop sees a text line as on the
                            ' serial path.
                            If bReadDataCmdIssued And LastCmdIssued.Contains("ReadScannedData:") And bIsHighSpeedDataTransfer = True And modUSBCOMM.IsConnectedViaDriver Then
                                Try
                                    If currentCount > 0 Then
                                        modUSBCOMM.BytesToRead = BytesToRead
                                        modUSBCOMM.totalBytesToRead = totalBytesToRead
                                        modUSBCOMM.baudRate = HighSpeedBaudRate
                                        buff = modUSBCOMM.Read_Byte_Data(Me, False)
                                        SwitchToDriver(True)
                                        Array.Resize(buff, BytesToRead)
                                        Try
                                            InBuffer = ParseByteToASCII(buff)
                                        Catch ex As Exception
                                        End Try

                                    Else
                                        InBuffer = ""
                                        RaiseEvent ReceivedDataFromDevice(CurTransAddr, "AddToLog:", "Error: Received Binary Data Does Not Have Carrige Return Line Feed.")
                                    End If
                                Catch ex As Exception
                                End Try
                                bReadDataCmdIssued = False
                            Else
                                If bIsHighSpeedDataTransfer = True And modUSBCOMM.IsConnectedViaDriver = True Then
                                    'bIsHighSpeedDataTransfer=True then for Download Data in high speed
                                Else
                                    If m_SerialPort.IsOpen Then
                                        ' ReadLine blocks until the port's NewLine value arrives
                                        ' or ReadTimeout elapses; a timeout throws, is swallowed,
                                        ' and leaves InBuffer empty for this pass.
                                        InBuffer = m_SerialPort.ReadLine()
                                    End If
                                End If
                            End If

                            Dim LineRead As System.TimeSpan = System.DateTime.Now() - nowDateTime

                        Catch ex As Exception
                        End Try

                        iLen = InBuffer.Length


                        Try
                            ' Broadcast lines are forwarded without their last character and
                            ' without touching eRcvdState, so a transaction in progress keeps
                            ' waiting; clearing bInfoTxSuccess ends a GetInfoFromXducer wait
                            ' early. Continue While also skips the previousCount update and the 10
                            ' ms pause.
                            If IsBrodcastMessage(InBuffer) Then
                                InBuffer = InBuffer.Substring(0, iLen - 1)
                                RaiseEvent ReceivedDataFromDevice(CurTransAddr, "Broadcast:", InBuffer)
                                bDataActivity = True
                                bInfoTxSuccess = False
                                Continue While
                            End If
                        Catch ex As Exception
                        End Try
                    End If


                    If bDataActivity = False And Not bPortInitialising Then
                        If bTxSuccess = True Or bInfoTxSuccess = True Then
                            ' Timeouts are considered only on a quiet pass, with nothing read and
                            ' the waiting-byte count unchanged since the previous pass, so a reply
                            ' still arriving byte by byte is not cut off.
                            If InBuffer = "" And currentCount = previousCount Then
                                If eRcvdState = RcvdState.InstResponse Then
                                    dDateTime = Now()
                                    dSpan = dDateTime - CmdSendTime
                                    If bAutoDiscovering Then
                                        count = iCommandTimeOut
                                    Else
                                        count = iCommandTimeOut
                                    End If
                                    ' After iCommandTimeOut ms without an instant response, by
                                    ' default 3000 ms after CmdSendTime, the transaction fails:
                                    ' input is flushed (through the driver, which also hands back
                                    ' to serial, when it is connected) and "<LastCmdIssued>Command
                                    ' Failed" is reported, except during discovery, where
                                    ' GetInfoFromXducer simply sees an empty reply.
                                    If dSpan.TotalMilliseconds > count Then
                                        previousCount = currentCount
                                        currentCount = 0
                                        bInfoTxSuccess = False
                                        CurDataResponse = "Instant Response Not Received"
                                        If Not bAutoDiscovering Then
                                            If modUSBCOMM.IsConnectedViaDriver Then
                                                modUSBCOMM.DiscardRxBuffer()
                                                SwitchToDriver(True)
                                            Else
                                                m_SerialPort.DiscardInBuffer()
                                            End If
                                            RaiseEvent ReceivedDataFromDevice(CurTransAddr, "InstantResponse", LastCmdIssued & "Command Failed")
                                        End If
                                        bTxSuccess = False
                                    End If
                                End If

                                If eRcvdState = RcvdState.ReadState Then
                                    dDateTime = Now()
                                    dSpan = dDateTime - CmdSendTime
                                    ' The read reply gets iCommandTimeOut too, 5000 ms after any
                                    ' ReadData; the failure is reported as "Read Failed" and
                                    ' DecideNextRead returns to 0.
                                    If dSpan.TotalMilliseconds > iCommandTimeOut Then
                                        currentCount = 0
                                        CurDataResponse = "Data Response not Received"
                                        If Not bAutoDiscovering Then
                                            If modUSBCOMM.IsConnectedViaDriver Then
                                                modUSBCOMM.DiscardRxBuffer()
                                                SwitchToDriver(True)
                                            Else
                                                m_SerialPort.DiscardInBuffer()
                                            End If
                                            RaiseEvent ReceivedDataFromDevice(CurTransAddr, "InstantResponse", "Read Failed")
                                        End If
                                        If DecideNextRead <> 0 Then
                                            DecideNextRead = 0
                                        End If
                                        bTxSuccess = False
                                    End If
                                End If

                                If eRcvdState = RcvdState.WaitforSReq Then
                                    dDateTime = Now()
                                    dSpan = dDateTime - StartTime
                                    ' Interval is the wait in seconds announced by the instant
                                    ' response; when no service request arrives in that time the
                                    ' loop reports "SRQ Timeout" and reads anyway, so the data is
                                    ' still fetched.
                                    If dSpan.TotalSeconds > Interval Then
                                        If modUSBCOMM.IsConnectedViaDriver Then
                                            modUSBCOMM.DiscardRxBuffer()
                                            SwitchToDriver(True)
                                        Else
                                            m_SerialPort.DiscardInBuffer()
                                            Thread.CurrentThread.Join(10)
                                        End If

                                        RaiseEvent ReceivedDataFromDevice(CurTransAddr, LastCmdIssued, "SRQ Timeout")
                                        ReadData()
                                    End If
                                End If

                                If eRcvdState = RcvdState.WaitMaxTime Then
                                    dDateTime = Now()
                                    dSpan = dDateTime - StartTime
                                    ' MaxTimetoWait is in seconds from StartTime; when it passes,
                                    ' the transaction ends with a "TimeOut" event and
                                    ' MaxTimetoWait drops back to 0.
                                    If dSpan.TotalSeconds > MaxTimetoWait Then
                                        MaxTimetoWait = 0
                                        If modUSBCOMM.IsConnectedViaDriver Then
                                            modUSBCOMM.DiscardRxBuffer()
                                            SwitchToDriver(True)
                                        Else
                                            m_SerialPort.DiscardInBuffer()
                                        End If
                                        RaiseEvent ReceivedDataFromDevice(CurTransAddr, "TimeOut", "")
                                        bTxSuccess = False

                                    End If
                                End If
                            End If
                            If InBuffer <> "" Then
                                If InBuffer <> "" Then
                                    If iLen > 1 Then
                                        ' The last character of each received line is dropped
                                        ' before use; a one-character line is kept as it is.
                                        InBuffer = InBuffer.Substring(0, iLen - 1)
                                    End If
                                End If
                                Dim tempBuffer As String = InBuffer
                                Select Case eRcvdState
                                    Case RcvdState.InstResponse
                                        If bImmediateResponse = False Then
                                            ' How many seconds's interval between our command & response
                                            Try
                                                ' Characters 1 to 3 of the instant response hold the
                                                ' wait in seconds, so a reply whose characters 1–3
                                                ' are "012" gives Interval 12; a reply that does not
                                                ' parse leaves Interval at its previous value.
                                                Interval = Convert.ToInt16(tempBuffer.Substring(1, 3))
                                            Catch Ex As Exception
                                            End Try
                                            ' MaxTimetoWait keeps the largest Interval seen until
                                            ' a read reply or the WaitMaxTime timeout resets it to
                                            ' 0; intervals of 5 and then 3 leave it at 5.
                                            If Interval > MaxTimetoWait Then MaxTimetoWait = Interval

                                            ' The instant response to a baud-rate change has just
                                            ' arrived at the old rate; only now is the port
                                            ' reopened at the rate ChooseBaudratetoChange stored.
                                            If LastCmdIssued.Contains("BaudRate") Then
                                                InitializePort(CurPort, m_BaudRate, IO.Ports.Parity.Even, 7, IO.Ports.StopBits.One)
                                            End If
                                            If DecideNextState = 0 Then
                                                eRcvdState = RcvdState.WaitforSReq              '* Rx State changed
                                                StartTime = Now()
                                                RaiseEvent ReceivedDataFromDevice(CurTransAddr, "InstantResponse", LastCmdIssued & "WaitTime+" & MaxTimetoWait.ToString())
                                            ElseIf DecideNextState = 1 Then                 '* This case comes up only in FactorySettingsChange
                                                eRcvdState = RcvdState.DefaultState
                                                RaiseEvent ReceivedDataFromDevice(CurTransAddr, "InstantResponse", LastCmdIssued & "Success-> RespTime+" & Interval.ToString())
                                            Else
                                                DecideNextState = 0                         'Set it back for default
                                                eRcvdState = RcvdState.WaitMaxTime              '* Rx State changed
                                                StartTime = Now()
                                                RaiseEvent ReceivedDataFromDevice(CurTransAddr, LastCmdIssued, "Max Time to wait = " & MaxTimetoWait.ToString & "  Interval->" & Interval.ToString())
                                                Continue While
                                            End If
                                        Else
                                            ' some dummy response to pass an event to the form; since there is no actual response checked
                                            CurDataResponse = tempBuffer
                                            ' An immediate reply ends the transaction here: both
                                            ' pending flags drop, which releases
                                            ' GetInfoFromXducer, and LastCmdIssued is cleared only
                                            ' after the event so handlers still see the tag.
                                            bImmediateResponse = False
                                            eRcvdState = RcvdState.DefaultState
                                            bTxSuccess = False                          '* Tx State changed
                                            bInfoTxSuccess = False
                                            RaiseEvent ReceivedDataFromDevice(CurTransAddr, LastCmdIssued, CurDataResponse)
                                            LastCmdIssued = ""
                                        End If
                                        ' A reply from the address recorded in MissedAddress
                                        ' clears that miss record and its count.
                                        If MissedAddress = CurTransAddr Then
                                            MissedAddress = ""
                                            MissedDataCount = 0
                                        End If

                                    Case RcvdState.WaitforSReq                      '* Tx , Rx State changed
                                        ' Any line in this state counts as the service request and
                                        ' its content is not inspected; input is flushed and
                                        ' ReadData fetches the data.
                                        If modUSBCOMM.IsConnectedViaDriver Then
                                            modUSBCOMM.DiscardRxBuffer()
                                            SwitchToDriver(True)
                                        Else
                                            m_SerialPort.DiscardInBuffer()
                                            Thread.CurrentThread.Join(10)
                                        End If
                                        ReadData()

                                    Case RcvdState.ReadState                  '* Tx , Rx last State Changed
                                        CurDataResponse = tempBuffer

                                        ' Each read reply resets MaxTimetoWait and ends the
                                        ' transaction; with a non-zero DecideNextRead,
                                        ' LastCmdIssued is cleared after the event so handlers
                                        ' still get the tag.
                                        MaxTimetoWait = 0
                                        RaiseEvent ReceivedDataFromDevice(CurTransAddr, LastCmdIssued, CurDataResponse)
                                        If DecideNextRead <> 0 Then
                                            LastCmdIssued = ""
                                            DecideNextRead = 0
                                        End If
                                        bTxSuccess = False              '* Tx State changed

                                End Select
                                count = 0
                            End If
                        End If

                    End If

                End If

            Catch ex As Exception
            End Try
            ' Feeds the quiet-pass test on the next iteration.
            previousCount = currentCount
            Thread.CurrentThread.Join(10)
        End While
    End Sub

#End Region

#Region " Parsing "

    ''' <summary>
    ''' Decodes a 7-byte timestamp into "yyyyMMddHHmm" text: bytes 0–1 hold the year high byte
    ''' first, bytes 2–4 month, day and hour as plain byte values, and bytes 5–6 the minute as two
    ''' ASCII digits, a non-digit counting as 0. On a little-endian machine 01 02 0C 1F 17 '4' '5'
    ''' gives year 0x0102 = 258 and "025812312345". The first two bytes are swapped in place in the
    ''' caller's array; an array shorter than 7 bytes gives an empty result.
    ''' </summary>
    Public Function ParseDateTimeToASCII(ByVal byteArray As Byte()) As String
        Dim strDateTime As String = String.Empty
        Dim intYear As Short
        Dim intTens, intUnits As Integer
        Dim intMinute, intMonth, intDay, intHour As UShort
        Dim bytFirst, bytSecond As Byte
        Try
            bytFirst = byteArray(0)
            bytSecond = byteArray(1)
            byteArray(0) = bytSecond
            byteArray(1) = bytFirst
            intYear = CShort(BitConverter.ToUInt16(byteArray, 0))
            intMonth = byteArray(2)
            intDay = byteArray(3)
            intHour = byteArray(4)
            intTens = 0
            intUnits = 0
            Integer.TryParse(Encoding.ASCII.GetString(byteArray, 5, 1), intTens)
            Integer.TryParse(Encoding.ASCII.GetString(byteArray, 6, 1), intUnits)
            intMinute = CUShort(intTens * 10 + intUnits)
            strDateTime = intYear.ToString("D4") & intMonth.ToString("D2") & intDay.ToString("D2") & intHour.ToString("D2") & intMinute.ToString("D2")
        Catch ex As Exception
        End Try
        Return strDateTime
    End Function

    ''' <summary>
    ''' Rebuilds a binary logged-data reply into text: byte 0 as a character, "+", the timestamp at
    ''' bytes 1–7, then 4-byte floats from byte 8, with another "+" and 7-byte timestamp after every
    ''' iMesCounter floats, and last a UTF-16 character from the third- and second-last bytes.
    ''' Fields end in "," in English cultures and ";" otherwise, where Single.ToString may print a
    ''' decimal comma. Example, iMesCounter 2 and 34 bytes: floats at 8 and 12, timestamp at 16–22,
    ''' floats at 23 and 27, the loop stops at 31, and the final character comes from 31–32.
    ''' </summary>
    Public Function ParseByteToASCII(ByVal ByteArray As Byte()) As String
        Dim DateTimeBytes As Byte()
        Dim intIndex, intMesCount, intCount As Integer
        Dim strDateTime, strResult As String
        Dim sbData As New StringBuilder()
        sbData.Append(Encoding.ASCII.GetString(ByteArray, 0, 1))
        sbData.Append("+")
        ' Eight bytes long, of which only the first seven are filled and decoded.
        DateTimeBytes = New Byte(7) {}
        Buffer.BlockCopy(ByteArray, 1, DateTimeBytes, 0, 7)
        strDateTime = ParseDateTimeToASCII(DateTimeBytes)
        If CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en" Then
            sbData.Append(strDateTime & ",")
        Else
            sbData.Append(strDateTime & ";")
        End If
        intCount = 0
        intMesCount = iMesCounter
        intIndex = 8
        While intIndex < ByteArray.Length - 3
            intCount += 1
            Dim sngValue As Single = 0
            Try
                sngValue = BitConverter.ToSingle(ByteArray, intIndex)
            Catch ex As Exception
            End Try
            If CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en" Then
                sbData.Append(sngValue.ToString() & ",")
            Else
                sbData.Append(sngValue.ToString() & ";")
            End If
            intIndex += 4
            ' A new timestamp is inserted only while bytes remain before the tail, so a record
            ' that ends right at the tail gets no trailing "+".
            If intCount = intMesCount And intIndex < ByteArray.Length - 3 Then
                sbData.Append("+")
                Buffer.BlockCopy(ByteArray, intIndex, DateTimeBytes, 0, 7)
                strDateTime = ParseDateTimeToASCII(DateTimeBytes)
                If CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en" Then
                    sbData.Append(strDateTime & ",")
                Else
                    sbData.Append(strDateTime & ";")
                End If
                intIndex += 7
                intCount = 0
            End If
        End While
        strResult = sbData.ToString()
        strResult &= CStr(BitConverter.ToChar(ByteArray, ByteArray.Length - 3))
        Return strResult
    End Function

    ''' <summary>
    ''' Recognises a broadcast line by characters 1 to 3, the three after the first, compared
    ''' against eight fixed codes; a message of three characters or fewer never matches, and "0AHI"
    ''' matches on "AHI".
    ''' </summary>
    Public Function IsBrodcastMessage(ByVal Message As String) As Boolean
        Dim bResult As Boolean = False
        If Message.Length > 3 Then
            Dim strCode As String = Message.Substring(1, 3)
            If strCode = "AHI" Or strCode = "ALO" Or strCode = "WHI" Or strCode = "WLO" Or strCode = "NLN" Or strCode = "NLA" Or strCode = "NLG" Or strCode = "NEB" Then
                bResult = True
            Else
                bResult = False
            End If
        End If
        Return bResult
    End Function

#End Region

#Region " Firmware Upgrade "

    ''' <summary>
    ''' Runs a firmware upgrade and blocks until BackgroundWorkerFW finishes it, returning
    ''' bFWUpgradeSuccess. It loads the file, sets bFWUpgrading, which silences the Rx loop and
    ''' wakes the FW loop, sends the boot-loader command unless bEmergencyMode is set, and reopens
    ''' the port at 9600 8N1; since bFWUpgrading is already True, InitializePort picks XOn/XOff. The
    ''' FW loop clears bFWUpgrading on success, failure or timeout, which ends the wait here, while
    ''' DoEvents keeps the UI alive.
    ''' </summary>
    Public Function UpgradeXducerFirmware(ByVal TransAddress As String, ByVal strFileName As String, Optional ByVal bEmergencyMode As Boolean = False, Optional ByVal ComPort As String = "COM1") As Boolean
        Dim bCmdSuccess As Boolean
        Dim bResult As Boolean = False
        bCmdSuccess = False
        Dim bPortSuccess As Boolean
        Try
            NoOfLinesToRead = 0
            TotalNoOfLines = 0
            bFWUpgradeSuccess = False
            CurTransAddr = TransAddress
            FWFileLines = IO.File.ReadAllLines(strFileName)
            NoOfLinesToRead = FWFileLines.Length
            TotalNoOfLines = NoOfLinesToRead
            OnePercentValue = CInt(TotalNoOfLines / 100)
            bFWUpgrading = True
            RaiseEvent ReceivedDataFromDevice(CurTransAddr, "FWUpgradeProgress: ", "0")
            eFwState = FwState.EnterBootLoader
            ' StartTime opens the 14 s window in which the FW loop must see the first reply.
            StartTime = DateTime.Now
            bPortSuccess = False
            If Not bEmergencyMode Then
                ' The boot-loader command goes out at the current port settings, before the port
                ' is switched to 9600 8N1.
                bCmdSuccess = SendCommand(TransAddress & Common.CmdBootLoader & "+500" & Common.EndOfCmd)
                bPortSuccess = InitializePort(CurPort, 9600, Parity.None, 8, StopBits.One)
                RaiseEvent ReceivedDataFromDevice(CurTransAddr, "InitializeFWUpdate: ", "")
            Else
                ' Emergency mode sends no boot-loader command and opens the given ComPort rather
                ' than CurPort; CurPort is still the port restored at the end.
                bCmdSuccess = True
                RaiseEvent ReceivedDataFromDevice(CurTransAddr, "FWUpgrade: ", "Message")
                bPortSuccess = InitializePort(ComPort, 9600, Parity.None, 8, StopBits.One)
                RaiseEvent ReceivedDataFromDevice(CurTransAddr, "InitializeFWUpdate: ", "")
            End If
            If bCmdSuccess AndAlso bPortSuccess Then
                While bCmdSuccess
                    Application.DoEvents()
                    If Not bFWUpgrading Then
                        bCmdSuccess = False
                        Exit While
                    End If
                    Thread.CurrentThread.Join(200)
                End While
            Else
                bFWUpgradeSuccess = False
                ' A port that did not open leaves BackgroundWorkerFW nothing to read: the upgrade
                ' ends here and the port goes back to CurPort at CurBaudRate 7E1.
                If Not bPortSuccess Then
                    bFWUpgrading = False
                    InitializePort(CurPort, CurBaudRate, Parity.Even, 7, StopBits.One)
                End If
            End If
            bResult = bFWUpgradeSuccess
        Catch ex As Exception
            bResult = False
        End Try
        Return bResult
    End Function

#End Region

#Region " File Transfer Background Worker part "

    ''' <summary>
    ''' Drives the firmware transfer while bFWUpgrading is set, reading up to 11 bytes per 20 ms
    ''' pass. On "^" it sends "@&amp;$" and the terminator, sends the first file line when the next
    ''' bytes arrive, and afterwards one line per acknowledgement: "~" or "?" accepts a line, "@"
    ''' with one line left ends the file. No reply for 14 s in the early states, or about 5.4 s
    ''' without acknowledgement once lines flow, ends the upgrade; ExitState then waits, restores
    ''' the port and clears bFWUpgrading.
    ''' </summary>
    Private Sub BackgroundWorkerFW_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerFW.DoWork
        Dim dtExitStateTime As DateTime
        Dim m_byteData As Byte()
        Dim bEnterExitState, bPrepareBootLoaderState, bWriteOneLineState, bWaitForSuccessState As Boolean
        ' m_byteData holds 11 bytes, so a longer burst is consumed over several passes and each
        ' marker test sees only the current chunk.
        ReDim m_byteData(10)
        Dim count As Integer = 1
        Dim intBytesToRead As Integer = 0
        Dim previousCount As Integer = 0
        Dim msgRx As String = ""
        Dim NextLine As String = ""
        Dim CarrorCount As Integer = 0
        Dim bDataActivity As Boolean = False
        ' These make each state's announcement event fire once per upgrade; ExitState sets them
        ' back to True at its end.
        bPrepareBootLoaderState = True
        bWriteOneLineState = True
        bWaitForSuccessState = True
        bEnterExitState = True

        While True
            Try
                If bFWUpgrading And Not bPortInitialising Then
                    intBytesToRead = m_SerialPort.BytesToRead
                    ' Only a pass with no bytes and no self-triggered step counts toward the 14 s
                    ' limit, which covers EnterBootLoader, PrepareBootLoader and the wait for the
                    ' first line's acknowledgement, before bDataActivity is first set.
                    If intBytesToRead = 0 And bDataActivity = False Then
                        If eFwState = FwState.EnterBootLoader Or eFwState = FwState.PrepareBootLoader Or eFwState = FwState.WaitForSuccess Then
                            Dim dDateTime As DateTime = Now()
                            Dim dSpan As TimeSpan = dDateTime - StartTime
                            If dSpan.TotalMilliseconds > 14000 Then
                                eRcvdState = RcvdState.DefaultState
                                eFwState = FwState.DefaultState
                                bFWUpgradeSuccess = False
                                InitializePort(CurPort, CurBaudRate, Parity.Even, 7, StopBits.One)
                                bFWUpgrading = False
                                RaiseEvent ReceivedDataFromDevice(CurTransAddr, "FWUpgrade Not Succeed: ", "")
                                Continue While
                            End If
                        End If
                    End If

                    If intBytesToRead > 0 Or bDataActivity Then
                        msgRx = ""

                        If intBytesToRead > 0 Then
                            previousCount = m_SerialPort.Read(m_byteData, 0, Math.Min(intBytesToRead, m_byteData.Length))
                            msgRx = System.Text.Encoding.ASCII.GetString(m_byteData, 0, previousCount)
                            Trace.WriteLine("Recv. Msg -> " & msgRx)
                        End If
                        If previousCount > 0 Or bDataActivity Then
                            Select Case eFwState
                                Case FwState.EnterBootLoader
                                    ' "^" moves the loop on: input is flushed, "@&$" plus the
                                    ' terminator goes out, and the 14 s timer restarts for the
                                    ' next state.
                                    If msgRx.Contains("^") Then

                                        previousCount = 0

                                        eFwState = FwState.PrepareBootLoader

                                        RaiseEvent ReceivedDataFromDevice(CurTransAddr, "FWUpgrade: ", msgRx)
                                        m_SerialPort.DiscardInBuffer()
                                        WriteLine("@&$" & Common.EndOfCmd)

                                        StartTime = Now()
                                        Continue While
                                    End If

                                ' Entered on the next bytes after "@&$", whatever they contain;
                                ' Length - NoOfLinesToRead is 0 here, so the first file line is
                                ' sent.
                                Case FwState.PrepareBootLoader
                                    If bPrepareBootLoaderState Then
                                        RaiseEvent ReceivedDataFromDevice(CurTransAddr, "PrepareBootLoader: ", "")
                                        bPrepareBootLoaderState = False
                                    End If
                                    previousCount = 0
                                    NextLine = FWFileLines(FWFileLines.Length - NoOfLinesToRead)
                                    WriteLine(NextLine)
                                    RaiseEvent ReceivedDataFromDevice(CurTransAddr, "FirstLine: ", NextLine)
                                    eFwState = FwState.WaitForSuccess
                                    StartTime = Now()

                                ' Reached without any received bytes, because bDataActivity stays
                                ' True after an acknowledgement, so the next line goes out on the
                                ' pass after it.
                                Case FwState.WriteOneLine
                                    If bWriteOneLineState Then
                                        RaiseEvent ReceivedDataFromDevice(CurTransAddr, "WriteOneLine: ", "")
                                        bWriteOneLineState = False
                                    End If
                                    NextLine = FWFileLines(FWFileLines.Length - NoOfLinesToRead)
                                    WriteLine(NextLine)
                                    eFwState = FwState.WaitForSuccess
                                    StartTime = Now()

                                Case FwState.WaitForSuccess
                                    If bWaitForSuccessState Then
                                        RaiseEvent ReceivedDataFromDevice(CurTransAddr, "WaitForSuccess: ", "")
                                        bWaitForSuccessState = False
                                    End If
                                    ' With 1000 lines OnePercentValue is 10; with count starting
                                    ' at 1, the tenth acknowledgement makes 1000 - 990 >= 10 × 1
                                    ' and reports 1, the twentieth reports 2, and so on, at most
                                    ' one step per line and none above 99.
                                    If msgRx.Contains("~") Or msgRx.Contains("?") Then
                                        CarrorCount = 0
                                        NoOfLinesToRead = NoOfLinesToRead - 1
                                        If TotalNoOfLines - NoOfLinesToRead >= OnePercentValue * count Then
                                            If count <= 99 Then
                                                RaiseEvent ReceivedDataFromDevice(CurTransAddr, "FWUpgradeProgress: ", count.ToString())
                                                count = count + 1
                                            End If
                                        End If
                                    ElseIf msgRx.Contains("@") AndAlso NoOfLinesToRead = 1 Then
                                        NoOfLinesToRead = NoOfLinesToRead - 1
                                        RaiseEvent ReceivedDataFromDevice(CurTransAddr, "FWUpgradeCompleted: ", count.ToString() & "_" & msgRx)
                                        Thread.CurrentThread.Join(500)
                                        CarrorCount = 0
                                        bFWUpgradeSuccess = True
                                    Else
                                        ' Anything else, including a pass with no bytes, runs
                                        ' against a 900 ms clock: each 900 ms without
                                        ' acknowledgement increases CarrorCount, and the sixth
                                        ' reports the failing line, given as the number of lines
                                        ' acknowledged so far, and moves to ExitState.
                                        Dim dDateTime As DateTime = Now()
                                        Dim dSpan As TimeSpan = dDateTime - StartTime
                                        If dSpan.TotalMilliseconds > 900 Then
                                            StartTime = Now()
                                            CarrorCount = CarrorCount + 1
                                            If CarrorCount > 5 Then
                                                RaiseEvent ReceivedDataFromDevice(CurTransAddr, "FWUpgrade: ", "Failed Line " & (TotalNoOfLines - NoOfLinesToRead).ToString())
                                                eFwState = FwState.ExitState
                                                dtExitStateTime = DateTime.Now
                                                Continue While
                                            End If

                                        Else
                                            Continue While
                                        End If
                                    End If

                                    previousCount = 0
                                    ' Lines remaining set bDataActivity so WriteOneLine runs on
                                    ' the next pass without waiting for bytes; none remaining
                                    ' starts the ExitState clock.
                                    If NoOfLinesToRead <> 0 Then
                                        eFwState = FwState.WriteOneLine
                                        bDataActivity = True
                                    Else
                                        eFwState = FwState.ExitState
                                        dtExitStateTime = DateTime.Now
                                    End If

                                ' Waits for "^" or until 12 s after entering the state, then waits
                                ' 12 s more and reopens CurPort at CurBaudRate 7E1. The states and
                                ' one-shot flags are reset, and clearing bFWUpgrading releases
                                ' UpgradeXducerFirmware and hands the port back to the Rx loop.
                                Case FwState.ExitState

                                    If bEnterExitState Then
                                        RaiseEvent ReceivedDataFromDevice(CurTransAddr, "EnterExitState: ", "")
                                        bEnterExitState = False
                                    End If

                                    If msgRx.Contains("^") Then
                                        bDataActivity = False
                                        RaiseEvent ReceivedDataFromDevice(CurTransAddr, "ReceiveCarret: ", msgRx)
                                    Else
                                        Dim LineRead As System.TimeSpan = System.DateTime.Now() - dtExitStateTime
                                        If LineRead.TotalMilliseconds < 12000 Then
                                            Continue While
                                        End If

                                    End If
                                    Thread.CurrentThread.Join(12000)
                                    ReInitializePort(CurPort, CurBaudRate, IO.Ports.Parity.Even, 7, IO.Ports.StopBits.One)
                                    previousCount = 0
                                    count = 0
                                    eRcvdState = RcvdState.DefaultState
                                    eFwState = FwState.DefaultState
                                    m_SerialPort.DiscardInBuffer()
                                    bFWUpgrading = False
                                    bPrepareBootLoaderState = True
                                    bWriteOneLineState = True
                                    bWaitForSuccessState = True
                                    bEnterExitState = True
                            End Select
                        End If
                    End If
                End If
                Thread.CurrentThread.Join(20)
            Catch ex As Exception
                ' Exceptions are reported under the progress tag with their message, and the loop
                ' carries on with the next pass.
                RaiseEvent ReceivedDataFromDevice(CurTransAddr, "FWUpgradeProgress: ", ex.Message)
            End Try
        End While
    End Sub
#End Region

#Region " Sub Procedures "
    ''' <summary>
    ''' Sets the instant-response and read timeout to 3000 ms when withModem is True and 2000 ms
    ''' otherwise; the next ReadData raises it to 5000 ms again.
    ''' </summary>
    Sub CommandTimeOut(ByVal withModem As Boolean)

        If withModem = True Then
            iCommandTimeOut = 3000
        Else
            iCommandTimeOut = 2000
        End If

    End Sub

    ''' <summary>
    ''' Lets code outside the class raise ShowUploadProgress, since VB lets only the declaring class
    ''' raise its events.
    ''' </summary>
    Public Sub RaiseUploadProgressEvent(ByVal Progress As Integer)
        RaiseEvent ShowUploadProgress(Progress)
    End Sub

    ''' <summary>
    ''' Closes only the modUSBCOMM connection; the serial port and both workers are left as they
    ''' are.
    ''' </summary>
    Public Sub CloseUSBCableConnection()
        modUSBCOMM.CloseConnection()
    End Sub

#End Region

End Class
