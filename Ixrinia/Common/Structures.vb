Namespace Common
    ''' <summary>
    ''' Value type: assigning a Transducer copies every scalar field, but the two test arrays are
    ''' references. Copies therefore share them, and a write through TestInfo or DownlodableTests
    ''' shows in every copy.
    ''' </summary>
    Public Structure Transducer
        ''' <summary>
        ''' Backs IsAlreadyExists with no inversion: True written there reads back as True here,
        ''' whatever this field's name suggests.
        ''' </summary>
        Private m_bNewTransducer As Boolean
        ''' <summary>
        ''' Backs CurrentLevelAndTemperatureTime and holds the default Date of midnight on 1 January
        ''' of year 1 until a value is assigned.
        ''' </summary>
        Private m_dtCurrPTTime As Date
        Private m_bDataUpdated As Boolean
        Private m_bGraphUpdated As Boolean
        Private m_bSynchronizationStatus As Boolean
        ''' <summary>
        ''' Filled through TestInfo, which is the Default property, so transducer(i) reads element i
        ''' of this array.
        ''' </summary>
        Private m_astcTest() As TestNormalParam
        ''' <summary>
        ''' Read and written through DownlodableTests. New sizes it one element shorter than
        ''' m_astcTest.
        ''' </summary>
        Private m_aDownloadableTests() As Integer
        ''' <summary>
        ''' These strings and the ones on the next two lines start as Nothing. Each property returns
        ''' its field unchanged, so callers must allow for Nothing until a setter has run.
        ''' </summary>
        Private m_strName, m_strSiteName, m_strAddress, m_strSerialNumber, m_strModelNumber As String
        Private m_strFWVersion, m_strHWVersion, m_strVendor, m_strRange, m_strCX As String
        Private m_strCalibrationDate, m_strTransducerTime As String
        Private m_bConnected, m_bCondutSupported As Boolean
        ''' <summary>
        ''' The BatteryLevel setter stores a rounded Integer here. MemoryEmpty passes m_nMemoryEmpty
        ''' through with no check, so negative values are kept as given.
        ''' </summary>
        Private m_nBatteryLevel, m_nMemoryEmpty As Integer
        Private m_eAlarmStatus As AlarmWarningStatus
        ''' <summary>
        ''' These nested values are stored and returned by their properties with no conversion or
        ''' validation.
        ''' </summary>
        Private m_stcPressure As Pressure
        Private m_stcTemperature As Temperature
        Private m_stcConductivity As Conductivity
        Private m_stcFieldOffset As FieldOffset
        Private m_stcBattery As BatteryInfo
        Private m_bSleepModeEnabled As Boolean
        Private m_stcUserUnit As UserUnit
        Private m_strPressureRange As String
        ''' <summary>
        ''' UInt32 rules out negative model numbers. Converting a negative value into this property
        ''' throws rather than wrapping.
        ''' </summary>
        Private m_nModelNo As UInt32
        Private m_bIsPreviousValueNull As Boolean
        Private m_nGraphChannel As Integer
        Private m_nGraphPropertyIndex As Integer
        Private m_bIsTestBeginAndEndTimeRead As Boolean
        Private m_bIsTestStatusRead As Boolean
        ''' <summary>
        ''' HighPressureRange and LowPressureRange hold their text parsed into these Doubles. Both
        ''' start at 0.
        ''' </summary>
        Private m_LowRange As Double
        Private m_HighRange As Double
        Private m_bHasAbsoluteSensor As Boolean
        Private m_bHasActiveTest As Boolean
        Private m_bHotswapped As Boolean
        Private m_bTOCEnabled As Boolean
        ''' <summary>
        ''' Density, Latitude, Longitude and Altitude accept any Double, including NaN and values
        ''' outside the usual geographic ranges.
        ''' </summary>
        Private m_Density As Double
        Private m_Latitude As Double
        Private m_Longitude As Double
        Private m_Altitude As Double
        Private m_bConductivityUpdate As Boolean
        ''' <summary>
        ''' Backs ConnStatus, not Connected.
        ''' </summary>
        Private m_bConState As Boolean
        ''' <summary>
        ''' Stored as given. No value is checked against a fixed set.
        ''' </summary>
        Private m_LoggedFrom As Integer

        ''' <summary>
        ''' Numeric model number, held independently of the text in TransducerModelNumber.
        ''' </summary>
        Public Property ModelNumber() As UInt32
            Get
                Return m_nModelNo
            End Get
            Set(ByVal value As UInt32)
                m_nModelNo = value
            End Set
        End Property

        'Used for finding logged from last session or primary or alternate stream
        Public Property LoggedFrom() As Integer
            Get
                Return m_LoggedFrom
            End Get

            Set(ByVal value As Integer)
                m_LoggedFrom = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in this structure links this flag to SupportConductivity or to the Conductivity
        ''' value, so callers must keep them consistent.
        ''' </summary>
        Public Property IsConductivityUpdate() As Boolean
            Get
                Return m_bConductivityUpdate
            End Get
            Set(ByVal value As Boolean)
                m_bConductivityUpdate = value
            End Set
        End Property

        ''' <summary>
        ''' The text itself is not kept. It is parsed to Double and formatted again on each read, so
        ''' under an English culture "007.50" comes back as "7.5". Nothing compares it with
        ''' LowPressureRange, so low can end up above high.
        ''' </summary>
        Public Property HighPressureRange() As String
            Get
                ' CStr and CType both follow the current culture, so text written here reads back
                ' in that culture's decimal style. Before any set this returns "0".
                Return CStr(m_HighRange)
            End Get
            Set(ByVal value As String)
                ' Non-numeric text throws InvalidCastException and the previous value stays in
                ' place.
                m_HighRange = CType(value, Double)
            End Set
        End Property

        Public Property LowPressureRange() As String
            Get
                ' Same culture rules and failure behaviour as HighPressureRange.
                Return CStr(m_LowRange)
            End Get
            Set(ByVal value As String)
                ' A failed parse leaves m_LowRange unchanged, so the previous low value keeps
                ' being returned.
                m_LowRange = CType(value, Double)
            End Set
        End Property

        ''' <summary>
        ''' Kept apart from HighPressureRange, LowPressureRange and Range; setting one never updates
        ''' the others.
        ''' </summary>
        Public Property PressureRange() As String
            Get
                Return m_strPressureRange
            End Get
            Set(ByVal value As String)
                m_strPressureRange = value
            End Set
        End Property

        ''' <summary>
        ''' The property name differs from its backing field, which records whether the begin and
        ''' end times of a test were read.
        ''' </summary>
        Public Property IsTestPeriodRead() As Boolean
            Get
                Return m_bIsTestBeginAndEndTimeRead
            End Get
            Set(ByVal value As Boolean)
                m_bIsTestBeginAndEndTimeRead = value
            End Set
        End Property

        Public Property IsTestStatusRead() As Boolean
            Get
                Return m_bIsTestStatusRead
            End Get
            Set(ByVal value As Boolean)
                m_bIsTestStatusRead = value
            End Set
        End Property

        ''' <summary>
        ''' Reads and writes m_bNewTransducer directly.
        ''' </summary>
        Public Property IsAlreadyExists() As Boolean
            Get
                Return m_bNewTransducer
            End Get
            Set(ByVal value As Boolean)
                m_bNewTransducer = value
            End Set
        End Property

        ''' <summary>
        ''' Independent of the string TransducerTime. Setting one does not change the other.
        ''' </summary>
        Public Property CurrentLevelAndTemperatureTime() As Date
            Get
                Return m_dtCurrPTTime
            End Get
            Set(ByVal value As Date)
                m_dtCurrPTTime = value
            End Set
        End Property

        ''' <summary>
        ''' This flag and the graph, synchronization and test-read flags below all start False and
        ''' are never cleared here. Callers must reset them after acting on them.
        ''' </summary>
        Public Property IsDataUpdated() As Boolean
            Get
                Return m_bDataUpdated
            End Get
            Set(ByVal value As Boolean)
                m_bDataUpdated = value
            End Set
        End Property

        Public Property IsGraphUpdated() As Boolean
            Get
                Return m_bGraphUpdated
            End Get
            Set(ByVal value As Boolean)
                m_bGraphUpdated = value
            End Set
        End Property

        Public Property IsSynchronized() As Boolean
            Get
                Return m_bSynchronizationStatus
            End Get
            Set(ByVal value As Boolean)
                m_bSynchronizationStatus = value
            End Set
        End Property

        ''' <summary>
        ''' Indexes outside the bounds set in New throw IndexOutOfRangeException.
        ''' </summary>
        Default Public Property TestInfo(ByVal nItemIndex As Integer) As TestNormalParam
            Get
                ' Because TestInfo is the Default property, t(2) and t.TestInfo(2) make the same
                ' call and both read m_astcTest(2).
                Return m_astcTest(nItemIndex)
            End Get
            Set(ByVal value As TestNormalParam)
                m_astcTest(nItemIndex) = value
            End Set
        End Property

        ''' <summary>
        ''' This indexer uses its own array, one element shorter than TestInfo's. The highest valid
        ''' TestInfo index has no matching entry here and throws IndexOutOfRangeException.
        ''' </summary>
        Public Property DownlodableTests(ByVal nItemIndex As Integer) As Integer
            Get
                Return m_aDownloadableTests(nItemIndex)
            End Get
            Set(ByVal value As Integer)
                m_aDownloadableTests(nItemIndex) = value
            End Set
        End Property

        Public Property TransducerName() As String
            Get
                Return m_strName
            End Get
            Set(ByVal value As String)
                m_strName = value
            End Set
        End Property

        Public Property SiteName() As String
            Get
                Return m_strSiteName
            End Get
            Set(ByVal value As String)
                m_strSiteName = value
            End Set
        End Property

        Public Property TransducerAddress() As String
            Get
                Return m_strAddress
            End Get
            Set(ByVal value As String)
                m_strAddress = value
            End Set
        End Property

        Public Property TransducerSerialNumber() As String
            Get
                Return m_strSerialNumber
            End Get
            Set(ByVal value As String)
                m_strSerialNumber = value
            End Set
        End Property

        ''' <summary>
        ''' Free text. Nothing here converts it to or from the numeric ModelNumber.
        ''' </summary>
        Public Property TransducerModelNumber() As String
            Get
                Return m_strModelNumber
            End Get
            Set(ByVal value As String)
                m_strModelNumber = value
            End Set
        End Property

        Public Property TransducerFirmwareVersion() As String
            Get
                Return m_strFWVersion
            End Get
            Set(ByVal value As String)
                m_strFWVersion = value
            End Set
        End Property

        Public Property TransducerHardwareVersion() As String
            Get
                Return m_strHWVersion
            End Get
            Set(ByVal value As String)
                m_strHWVersion = value
            End Set
        End Property

        Public Property VendorName() As String
            Get
                Return m_strVendor
            End Get
            Set(ByVal value As String)
                m_strVendor = value
            End Set
        End Property

        Public Property Range() As String
            Get
                Return m_strRange
            End Get
            Set(ByVal value As String)
                m_strRange = value
            End Set
        End Property

        Public Property TransducerCX() As String
            Get
                Return m_strCX
            End Get
            Set(ByVal value As String)
                m_strCX = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as text and never parsed, so any format passes through unchanged.
        ''' </summary>
        Public Property TransducerCalibrationDate() As String
            Get
                Return m_strCalibrationDate
            End Get
            Set(ByVal value As String)
                m_strCalibrationDate = value
            End Set
        End Property

        ''' <summary>
        ''' A plain string copy. No parsing or time-zone handling happens on either side.
        ''' </summary>
        Public Property TransducerTime() As String
            Get
                Return m_strTransducerTime
            End Get
            Set(ByVal value As String)
                m_strTransducerTime = value
            End Set
        End Property

        ''' <summary>
        ''' Starts False. Only this setter changes it.
        ''' </summary>
        Public Property Connected() As Boolean
            Get
                Return m_bConnected
            End Get
            Set(ByVal value As Boolean)
                m_bConnected = value
            End Set
        End Property

        ''' <summary>
        ''' A separate flag from Connected; neither setter changes the other.
        ''' </summary>
        Public Property ConnStatus() As Boolean
            Get
                Return m_bConState
            End Get
            Set(ByVal value As Boolean)
                m_bConState = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing here blocks assigning Conductivity when this flag is False.
        ''' </summary>
        Public Property SupportConductivity() As Boolean
            Get
                Return m_bCondutSupported
            End Get
            Set(ByVal value As Boolean)
                m_bCondutSupported = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as Integer. CInt rounds to nearest with ties to even, so 72.5 becomes 72 and 73.5
        ''' becomes 74, and the getter only ever returns whole numbers. Values beyond the Integer
        ''' range throw OverflowException.
        ''' </summary>
        Public Property BatteryLevel() As Single
            Get
                ' Integer widens to Single implicitly. The result is exact for magnitudes up to
                ' 16,777,216, which easily covers whole-number battery percentages.
                Return m_nBatteryLevel
            End Get
            Set(ByVal value As Single)
                m_nBatteryLevel = CInt(value)
            End Set
        End Property

        Public Property MemoryEmpty() As Integer
            Get
                Return m_nMemoryEmpty
            End Get
            Set(ByVal value As Integer)
                m_nMemoryEmpty = value
            End Set
        End Property

        ''' <summary>
        ''' Starts at the enum member whose value is zero, whichever member that is.
        ''' </summary>
        Public Property AlarmStatus() As AlarmWarningStatus
            Get
                Return m_eAlarmStatus
            End Get
            Set(ByVal value As AlarmWarningStatus)
                m_eAlarmStatus = value
            End Set
        End Property

        ''' <summary>
        ''' The property shares its name with its type. Inside the structure the As clause still
        ''' resolves to the type.
        ''' </summary>
        Public Property Pressure() As Pressure
            Get
                Return m_stcPressure
            End Get
            Set(ByVal value As Pressure)
                m_stcPressure = value
            End Set
        End Property

        Public Property Temperature() As Temperature
            Get
                Return m_stcTemperature
            End Get
            Set(ByVal value As Temperature)
                m_stcTemperature = value
            End Set
        End Property

        Public Property Conductivity() As Conductivity
            Get
                Return m_stcConductivity
            End Get
            Set(ByVal value As Conductivity)
                m_stcConductivity = value
            End Set
        End Property

        Public Property Battery() As BatteryInfo
            Get
                Return m_stcBattery
            End Get
            Set(ByVal value As BatteryInfo)
                m_stcBattery = value
            End Set
        End Property

        Public Property FieldOffset() As FieldOffset
            Get
                Return m_stcFieldOffset
            End Get
            Set(ByVal value As FieldOffset)
                m_stcFieldOffset = value
            End Set
        End Property

        Public Property UserUnit() As UserUnit
            Get
                Return m_stcUserUnit
            End Get
            Set(ByVal value As UserUnit)
                m_stcUserUnit = value
            End Set
        End Property

        Public Property SleepModeEnabled() As Boolean
            Get
                Return m_bSleepModeEnabled
            End Get
            Set(ByVal value As Boolean)
                m_bSleepModeEnabled = value
            End Set
        End Property

        Public Property IsValueNull() As Boolean
            Get
                Return m_bIsPreviousValueNull
            End Get
            Set(ByVal Value As Boolean)
                m_bIsPreviousValueNull = Value
            End Set
        End Property

        ''' <summary>
        ''' No bounds check here, so an out-of-range channel is only caught by whatever code later
        ''' indexes with it. It defaults to 0.
        ''' </summary>
        Public Property GraphChannel() As Integer
            Get
                Return m_nGraphChannel
            End Get
            Set(ByVal value As Integer)
                m_nGraphChannel = value
            End Set
        End Property

        ''' <summary>
        ''' Same default and absence of checks as GraphChannel. The two values are stored
        ''' independently.
        ''' </summary>
        Public Property GraphChannelPropertyIndex() As Integer
            Get
                Return m_nGraphPropertyIndex
            End Get
            Set(ByVal value As Integer)
                m_nGraphPropertyIndex = value
            End Set
        End Property

        Public Property HasAbsoluteSensor() As Boolean
            Get
                Return m_bHasAbsoluteSensor
            End Get
            Set(ByVal value As Boolean)
                m_bHasAbsoluteSensor = value
            End Set
        End Property

        Public Property HasActiveTest() As Boolean
            Get
                Return m_bHasActiveTest
            End Get
            Set(ByVal value As Boolean)
                m_bHasActiveTest = value
            End Set
        End Property

        Public Property Hotswapped() As Boolean
            Get
                Return m_bHotswapped
            End Get
            Set(ByVal value As Boolean)
                m_bHotswapped = value
            End Set
        End Property

        Public Property TOCEnabled() As Boolean
            Get
                Return m_bTOCEnabled
            End Get
            Set(ByVal value As Boolean)
                m_bTOCEnabled = value
            End Set
        End Property

        ''' <summary>
        ''' A latitude of 200 is accepted without error.
        ''' </summary>
        Public Property Latitude() As Double
            Get
                Return m_Latitude
            End Get
            Set(ByVal value As Double)
                m_Latitude = value
            End Set
        End Property

        Public Property Density() As Double
            Get
                Return m_Density
            End Get
            Set(ByVal value As Double)
                m_Density = value
            End Set
        End Property

        Public Property Longitude() As Double
            Get
                Return m_Longitude
            End Get
            Set(ByVal value As Double)
                m_Longitude = value
            End Set
        End Property

        Public Property Altitude() As Double
            Get
                Return m_Altitude
            End Get
            Set(ByVal value As Double)
                m_Altitude = value
            End Set
        End Property

        ''' <summary>
        ''' The sizes differ by one because ReDim takes an upper bound. With 4, TestInfo accepts
        ''' indexes 0 to 4 and DownlodableTests accepts 0 to 3; with 0, the downloadable array is
        ''' empty. Built without this constructor, both arrays stay Nothing and either indexer
        ''' throws.
        ''' </summary>
        Public Sub New(ByVal nTransducerTestCount As Integer)
            ' With -1 this array comes out empty, but the next ReDim then asks for a negative
            ' length and throws. The smallest count that constructs is 0.
            ReDim m_astcTest(nTransducerTestCount)
            ReDim m_aDownloadableTests(nTransducerTestCount - 1)
        End Sub
    End Structure

    ''' <summary>
    ''' Public fields with no constructor: strings start as Nothing and numbers at zero until
    ''' InitDeafult or ClearContent runs.
    ''' </summary>
    Public Structure AutoLogTestParam

        ''' <summary>
        ''' Neither reset method assigns TestCode or TestName, so they keep any earlier value, or
        ''' stay Nothing on a fresh structure.
        ''' </summary>
        Public TestCode As String
        Public TestName As String
        Public TemperatureMeasurement As Boolean
        Public PressureMeasurement As Boolean
        Public ConductivityMeasurement As Boolean
        ''' <summary>
        ''' Unlike the other measurement flags, InitDeafult never sets this one, so it stays False
        ''' on a fresh structure.
        ''' </summary>
        Public BoardTempMeasurement As Boolean
        Public SupplyVoltMeasurement As Boolean
        Public ExternalSupplyVoltMeasurement As Boolean
        Public StartTime As String
        Public EndTime As String
        Public ScanType As Ixrinia.Common.ScanType
        ''' <summary>
        ''' Held as text, not as a TimeSpan. Both reset methods write the same ten-digit string, and
        ''' nothing here parses or checks it.
        ''' </summary>
        Public Period As String
        ''' <summary>
        ''' Both reset methods set this to 1. Nothing here rejects zero or a negative count.
        ''' </summary>
        Public AverageCount As Integer
        Public EventParam As String
        Public Delta As Double
        Public DefaultScans As Integer
        ''' <summary>
        ''' Declared as Integer despite its prefix. Both reset methods write 0 into it.
        ''' </summary>
        Public bAlarmScanEnable As Integer
        Public bBroadcastNormalLog As Boolean
        Public bBroadcastAlarmLog As Boolean
        Public AlarmScanPeriod As String
        ''' <summary>
        ''' Nothing here checks that a high threshold is above its low partner or that warnings lie
        ''' inside alarms. Callers must keep that order.
        ''' </summary>
        Public LevelAlarmHi As Double
        Public LevelAlarmLo As Double
        Public LevelWarnHi As Double
        Public LevelWarnLo As Double
        Public dTemperatureAlarmHi As Double
        Public dTemperatureAlarmLo As Double
        Public dTemperatureWarnHi As Double
        Public dTemperatureWarnLo As Double
        Public dConductivityAlarmHi As Double
        Public dConductivityAlarmLo As Double
        Public dConductivityWarnHi As Double
        Public dConductivityWarnLo As Double

        ''' <summary>
        ''' Never assigned by either method below, so it keeps any earlier value, or False on a
        ''' fresh structure.
        ''' </summary>
        Public bMemoryWrap As Boolean

        ''' <summary>
        ''' Sets the start and end times five minutes apart and zeroes every threshold. TestCode,
        ''' TestName, BoardTempMeasurement and bMemoryWrap are left as they were.
        ''' </summary>
        Public Sub InitDeafult()
            ' Because this is a Structure, calling the method on a copy, such as a value returned
            ' by a property getter, resets only that temporary copy. Call it on a variable or
            ' array element.
            Dim iFormat As IFormatProvider
            ' The invariant culture keeps '/' and ':' literal; with the current culture they would
            ' become that culture's date and time separators.
            iFormat = System.Globalization.CultureInfo.InvariantCulture

            Me.TemperatureMeasurement = True
            Me.PressureMeasurement = True
            Me.ConductivityMeasurement = True
            Me.SupplyVoltMeasurement = True
            Me.ExternalSupplyVoltMeasurement = True

            ' Only English cultures get the slash form with an underscore; every other language
            ' gets day.month.year. StartTime and EndTime therefore hold one of two shapes
            ' depending on the user's language.
            If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en" Then
                ' A reading taken at 14:03:07 ends in "_14:03:07" here. Code that parses StartTime
                ' must expect the underscore form.
                Me.StartTime = Now.ToString("yyyy/MM/dd_HH:mm:ss", iFormat)
                ' Now is read again here, so the gap is five minutes plus the ticks between the
                ' two reads. A start of 23:57:00 gives an end of 00:02:00 on the next day.
                Me.EndTime = Now.AddMinutes(5).ToString("yyyy/MM/dd_HH:mm:ss", iFormat)
            Else
                ' This form has day first and a space before the time. Code that reads StartTime
                ' or EndTime back must accept both shapes.
                Me.StartTime = Now.ToString("dd.MM.yyyy HH:mm:ss", iFormat)
                Me.EndTime = Now.AddMinutes(5).ToString("dd.MM.yyyy HH:mm:ss", iFormat)
            End If

            ' The following values match ClearContent exactly, so after either method these fields
            ' compare equal.
            Me.ScanType = ScanType.Linear
            Me.Period = "0000150000"
            Me.AverageCount = 1
            Me.EventParam = "Level"
            Me.Delta = 1.0
            Me.DefaultScans = 1
            Me.bAlarmScanEnable = 0
            Me.bBroadcastNormalLog = False
            Me.bBroadcastAlarmLog = False
            ' Only InitDeafult writes this value. ClearContent leaves AlarmScanPeriod as it was.
            Me.AlarmScanPeriod = "00_00:00:00"
            ' All thresholds start at zero, so each high and low pair is equal until set.
            Me.LevelAlarmHi = 0.0
            Me.LevelAlarmLo = 0.0
            Me.LevelWarnHi = 0.0
            Me.LevelWarnLo = 0.0
            Me.dTemperatureAlarmHi = 0.0
            Me.dTemperatureAlarmLo = 0.0
            Me.dTemperatureWarnHi = 0.0
            Me.dTemperatureWarnLo = 0.0
            Me.dConductivityAlarmHi = 0.0
            Me.dConductivityAlarmLo = 0.0
            Me.dConductivityWarnHi = 0.0
            Me.dConductivityWarnLo = 0.0
        End Sub

        ''' <summary>
        ''' Unlike InitDeafult, this leaves EndTime empty and does not touch the measurement flags,
        ''' AlarmScanPeriod, bMemoryWrap, TestCode or TestName.
        ''' </summary>
        Public Sub ClearContent()
            ' Like InitDeafult, this changes only the copy it is called on.
            Dim IFormat As IFormatProvider
            IFormat = System.Globalization.CultureInfo.InvariantCulture


            ' Same culture choice and invariant formatting as InitDeafult, so both methods produce
            ' matching StartTime shapes.
            If System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en" Then

                Me.StartTime = Now.ToString("yyyy/MM/dd_HH:mm:ss", IFormat)
            Else

                Me.StartTime = Now.ToString("dd.MM.yyyy HH:mm:ss", IFormat)
            End If

            ' An empty string rather than Nothing, so length checks see zero. InitDeafult instead
            ' sets EndTime to five minutes past the start.
            Me.EndTime = ""
            Me.ScanType = ScanType.Linear
            Me.Period = "0000150000"
            Me.AverageCount = 1
            Me.EventParam = "Level"
            Me.Delta = 1.0
            Me.DefaultScans = 1
            Me.bAlarmScanEnable = 0
            ' The broadcast flags go to False here as in InitDeafult, while the measurement flags
            ' keep whatever they held before.
            Me.bBroadcastNormalLog = False
            Me.bBroadcastAlarmLog = False
            ' Every threshold is zeroed just as in InitDeafult, so alarm limits set earlier are
            ' lost.
            Me.LevelAlarmHi = 0.0
            Me.LevelAlarmLo = 0.0
            Me.LevelWarnHi = 0.0
            Me.LevelWarnLo = 0.0
            Me.dTemperatureAlarmHi = 0.0
            Me.dTemperatureAlarmLo = 0.0
            Me.dTemperatureWarnHi = 0.0
            Me.dTemperatureWarnLo = 0.0
            Me.dConductivityAlarmHi = 0.0
            Me.dConductivityAlarmLo = 0.0
            Me.dConductivityWarnHi = 0.0
            Me.dConductivityWarnLo = 0.0
        End Sub

    End Structure
End Namespace
