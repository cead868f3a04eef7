' Defines shared value types with no behaviour of their own. Integer enumerations fix grid column
' and list item positions, device command codes, measurement units and status values. Structures
' bundle related settings and readings, and they nest rather than call one another: GraphProperty
' carries two Axis values and a GrapgBackground, TestNormalParam embeds LogStatus and ScanType,
' and BatteryInfo embeds BatteryType. Every structure is a value type, so assigning one copies all
' its fields, though Font members still point at one shared Font object.
Imports System.Drawing
Imports iPlotLibrary
Imports System.Collections.Generic

''' <summary>
''' Numbers run 0 to 10 with no gaps, so each member can serve directly as a column index. The first
''' nine follow the same order as the nine text fields of SiteInfo, while Edit and View have no
''' matching field.
''' </summary>
Public Enum DataGridColumn As Integer

   Name = 0
   Location = 1
   Latitude = 2
   Longitude = 3
   Height = 4
   BackgroundImage = 5
   DataFile = 6
   TestFile = 7
   SavedTest = 8
   Edit = 9
   View = 10

End Enum

''' <summary>
''' Success is 0, so a Status variable that is never assigned reads as Success.
''' </summary>
Public Enum Status As Integer
   Success = 0
   Fail = 1
   Err = 2
End Enum

''' <summary>
''' used for defining wizard type
''' </summary>
''' <remarks></remarks>
Public Enum TestWizardScreen As Integer
   DefaultScreen = 0
   AdvanceScreen = 1
   SummaryScreen = 2
End Enum

''' <summary>
''' Values 0 to 9 are contiguous, so a member converts straight to an item or sub-item position;
''' inserting a member shifts every later index.
''' </summary>
Public Enum XducerListItem As Integer
   Checkbox = 0
   Name = 1
   Time = 2
   Battery = 3
   Memory = 4
   TestStatus = 5
   Broadcast = 6
   Level = 7
   Temperature = 8
   Conductivity = 9
End Enum

#Region "TRANSDUCER SETTINGS TAB [GRID PROPERTIES]"
''' <summary>
''' Positions 0 to 10 cover the default settings and 11 to 12 the user unit pair, with TransducerID
''' last at 13, giving fourteen positions in all.
''' </summary>
Public Enum eColumnOrder As Integer
   ' DEFAULT SETTINGS
   ApplyTo = 0
   Transducer = 1
   PressureUnit = 2
   Precision = 3
   FieldOffsetUnit = 4
   FieldOffset = 5
   TOC = 6
   TemperatureUnit = 7
   DisplayConductivity = 8
   ConductivityUnit = 9
   SleepMode = 10
   ' USER UNIT
   UserUnitOffset = 11
   UserUnitSlope = 12
   TransducerID = 13
End Enum
#End Region ' 'Columns

''''''''''''''''''''''''''''''''''''
' STRUCTURES
''''''''''''''''''''''''''''''''''''
Namespace Common


#Region "Common Structures"

   ''' <summary>
   ''' Inside a Structure, Dim declares a public field, so callers read and write these members
   ''' directly; ScaleType takes the plotting library's scale enum.
   ''' </summary>
   Public Structure Axis

      Dim Title As String
      Dim MinScale As Double
      Dim Span As Double
      Dim GridLineVisible As Boolean
      Dim ScaleType As TxiPlotScaleType

   End Structure

   ''' <summary>
   ''' Background color of graph.
   ''' </summary>
   ''' <remarks></remarks>
   Public Structure GrapgBackground

      Dim GradientEnabled As Boolean
      Dim BackgroundColor As Color
      Dim BackgroundStartColor As Color
      Dim BackgroundEndColor As Color
      Dim GradientDirection As TxiFillDirection

   End Structure

   ''' <summary>
   ''' Assigning or passing a GraphProperty by value copies its nested Axis and GrapgBackground
   ''' values whole, so editing a copy's XAxis leaves the source untouched.
   ''' </summary>
   Public Structure GraphProperty

      Dim XAxis As Axis
      Dim YAxis As Axis
      Dim Background As GrapgBackground
      Dim MarkerStyle As TxiPlotMarkerStyle
      Dim MarkerSize As Integer
      Dim TraceLineStyle As TxiPlotLineStyle
      Dim TraceLineWidth As Integer

   End Structure

   Public Structure BaseLocation
      Dim Handle As IntPtr
      Dim Point As Point
      Dim Size As Size
      Dim FontSize As Integer
   End Structure

   Public Structure TransducerGraphColor

      Dim serialNumber As String
      Dim PublicGraphChannel As Integer

   End Structure

   Public Structure UserUnit
      Dim Offset As Double
      Dim Slope As Double
   End Structure

#End Region

#Region "Initial settings structure"
   ''' <summary>
   ''' Serializable lets the runtime serializers persist the whole structure at once; any field
   ''' added must itself be serializable or serialization fails.
   ''' </summary>
   <Serializable()> Public Structure InitialSettings
      Dim pLocation As Point
      Dim sSize As System.Drawing.Size
      Dim FormMaximizeState As System.Windows.Forms.FormWindowState
      Dim DataAcquisitionInterval As String
      Dim ServerPath As String
      Dim iCommandTimeOut As Integer
      Dim bConstantBaudRate As Boolean
      Dim iBaudrateConstant As Integer
      Dim bContinuousAutoDisc As Boolean
      Dim nTransducerToAutoDiscover As Integer
      Dim bGlobalUnitChecked As Boolean
      Dim strGlobalLevelUnit As String
      Dim strGlobalTempUnit As String
      Dim bEnableHighSpeedDataTransfer As Boolean
   End Structure
#End Region

#Region "Transducer Measurement parameters structure"


   Public Structure BatteryInfo
      ''' <summary>
      ''' The field shares its name with the BatteryType enum; VB resolves the name in the As clause
      ''' as the type and through member access as the field.
      ''' </summary>
      Dim BatteryType As BatteryType
      Dim IsNewBattery As Boolean
      Dim Capacity As Double
      Dim DateInstalled As String
   End Structure

   ''' <summary>
   ''' Members take the implicit values 0 to 4, so Clear is the value of a new, unassigned variable.
   ''' </summary>
   Public Enum AlarmWarningStatus

      Clear
      AlarmHigh
      AlarmLow
      WarningHigh
      WarningLow

   End Enum


   Public Enum BatteryType

      None
      Other
      Alkalline

   End Enum

   Public Structure AlarmForLevel
      Dim strLevelHighAlarmText As String
      Dim strLevelLowAlarmText As String
      Dim strLevelHighWarningText As String
      Dim strLevelLowWarningText As String
   End Structure

   ''' <summary>
   ''' Implicit values run from Vacant = 0 to Unknown = 5; a zero-initialised TestNormalParam
   ''' therefore reports Vacant, not Unknown.
   ''' </summary>
   Public Enum LogStatus

      Vacant
      Idle
      Pending
      Active
      Done
      Unknown

   End Enum

   Public Enum LogStatusViewType
      EditLog
      Scheduled
   End Enum

   Public Enum ScanType

      Linear
      Linear_Average
      Logarithmic
      EventBased

   End Enum

   ''' <summary>
   ''' Left uninitialised, TestStatus is Vacant and ScanType is Linear, because both enums start at
   ''' 0; times and Period are held as strings.
   ''' </summary>
   Public Structure TestNormalParam

      Dim TestCode As String
      Dim TestName As String
      Dim TestStatus As LogStatus
      Dim StartTime As String
      Dim EndTime As String
      Dim ScanType As ScanType
      Dim Period As String
      Dim AverageCount As Integer
      Dim EventParam As String
      Dim Delta As Double
      Dim DefaultScans As Integer
      Dim MeasureParam As String

   End Structure

   Public Enum TestSetup

      NewTest
      EditTest

   End Enum

   Public Structure SiteInfo
      Dim m_strName As String
      Dim m_strLocation As String
      Dim m_strLatitude As String
      Dim m_strLongitude As String
      Dim m_strHeight As String
      Dim m_strBackgroundImagePath As String
      Dim m_strDataFilePath As String
      Dim m_strTestFilePath As String
      Dim m_strSavedTestFilePath As String
   End Structure

   ''' <summary>
   ''' Every member has an explicit value from 0 to 66 with none skipped, so each code stays fixed
   ''' if members are reordered; DefaultVal at 0 is what an unassigned CommandSet holds.
   ''' </summary>
   Public Enum CommandSet
      'Measurement parameters
      DefaultVal = 0
      Level = 1
      Temperature = 2
      Battery = 3
      Memory = 4
      EraseMemory = 5
      Identify = 6
      DateTime = 7
      MLevelTemp = 8
      CLevelTemp = 9
      MConductivity = 10
      CConductivity = 11
      LevelUnit = 12
      TempUnit = 13
      CondUnit = 14
      Status = 15
      NoOfScan = 16
      ReadScannedData = 17
      TestName = 18
      BeginTime = 19
      EndTime = 20
      ParamToMeasure = 21
      ScanType = 22
      ScanPeriod = 23
      Average = 24
      DeltaP = 25
      DeltaT = 26
      DefMeasmtCount = 27
      BrdLog = 28
      WarnAlarm = 29
      BandScanPeriod = 30
      NextTest = 31
      EnableTest = 32
      DisableTest = 33
      WarnLow = 34
      WarnHigh = 35
      AlarmLow = 36
      AlarmHigh = 37
      MemoryWrap = 38
      BaudRate = 39
      ChangeAddress = 40
      FieldAdjust = 41
      FieldOffset = 42
      ScaleFactor = 43
      ReadSleepMode = 44
      WriteSleepMode = 45
      ReadPartNo = 46
      SetUserUnit = 47
      MPCBtemp = 48
      CPCBtemp = 49
      BootLoader = 50
      Lock = 51
      Unlock = 52
      Gravity = 53
      CondRange = 54
      MCondTemp = 55
      SolCalib = 56
      GetCalLogNo = 57
      GetCalLogDateTime = 58
      GetCalPointValue = 59
      ConductivityTemperatureCompensation = 60
      MLevelTOC = 61
      UnlockTransducer = 62
      SlopeCoeffChanged = 63
      LockTransducer = 64
      SlopeCoeffChangedToPlus = 65
      GetCompensationValue = 66
   End Enum

   ''' <summary>
   ''' Transducer status 
   ''' </summary>
   ''' <remarks></remarks>
   Public Enum OperationStatus
      ''' <summary>
      ''' Success takes 0 implicitly and is therefore the default.
      ''' </summary>
      Success
      Failed
      Aborted
   End Enum

#End Region

#Region "Graph"
   ''' <summary>
   ''' PressurePlot is 0 and is the default, while NothingPlot is last at 3.
   ''' </summary>
   Public Enum GraphPlot
      PressurePlot
      TemperaturePlot
      ConductivityPlot
      NothingPlot
   End Enum

   Public Structure TransducerProperty
      Dim LineStyle As TxiPlotLineStyle
      Dim MarkerStyle As TxiPlotMarkerStyle
      ''' <summary>
      ''' The colour is kept as a raw unsigned 32-bit number, not as System.Drawing.Color.
      ''' </summary>
      Dim Color As UInt32
   End Structure

#End Region

#Region "Transducer List Structures"

   Public Enum MeasureParam
      'Names reflects the name of measured parameter used by countries 
      Level
      Temperature
      Conductivity
   End Enum

   ''' <summary>
   ''' Values are explicit from 0 to 11; NoParam and NoCondSupport sit after the display items at 10
   ''' and 11.
   ''' </summary>
   Public Enum GUIUpdateParam

      Name = 0
      Level_Temp = 1
      Cond = 2
      Time = 3
      Connection = 4
      Battery = 5
      Memory = 6
      TestStatus = 7
      Hotswap = 8
      FwUpdate = 9
      NoParam = 10
      NoCondSupport = 11

   End Enum

#End Region

#Region "Level structure"

   ''' <summary>
   ''' Font is a reference type, so copies of a Pressure share one Font object while Value, Unit and
   ''' Precision copy independently; Unit is a plain Integer, so it accepts numbers outside
   ''' LevelUnit.
   ''' </summary>
   Public Structure Pressure
      Dim Value As Double
      Dim Unit As Integer
      Dim GraphDisplayValue As Double
      Dim Precision As Integer
      Dim Font As System.Drawing.Font
   End Structure

   Public Structure FieldOffset
      Dim Value As Double
      Dim Unit As Integer
   End Structure

   ''' <summary>
   ''' FeetOfH2O through mmH2O take 0 to 5 implicitly, then UserUnit jumps to 9. Casting 6, 7 or 8
   ''' gives a LevelUnit with no named member, and Enum.IsDefined returns False for those values.
   ''' </summary>
   Public Enum LevelUnit
      FeetOfH2O
      psi
      kPa
      cmH2O
      mH2O
      mmH2O
      UserUnit = 9
   End Enum

#End Region

#Region "Temperature structure"

   Public Structure Temperature
      Dim Value As Double
      Dim Unit As Integer
      Dim Font As System.Drawing.Font
      Dim GraphDisplayValue As Double
   End Structure

   ''' <summary>
   ''' Fahrenheit takes 1 implicitly, following Centigrade = 0.
   ''' </summary>
   Public Enum TemperatureUnit As Integer
      Centigrade = 0    ' Temperature unit in Centigrade
      Fahrenheit        ' Temperature unit in Fahrenheit
   End Enum
#End Region

#Region "Conductivity structure"

   ''' <summary>
   ''' As in Pressure, Font is shared between copies while the numeric and string fields copy
   ''' independently; CompensationK and CompensationV are held as strings.
   ''' </summary>
   Public Structure Conductivity
      Dim Value As Double
      Dim Unit As Integer
      Dim Range As Integer
      Dim CompensationK As String
      Dim CompensationV As String
      Dim GraphDisplayValue As Double
      Dim Precision As Integer
      Dim DisplayConductivity As Boolean
      Dim Font As System.Drawing.Font
   End Structure

   Public Structure CalibrationData
      Dim m_aConductanceData As Double
      Dim m_aRawUserInput As Double
   End Structure

   ''' <summary>
   ''' Members take the implicit values S = 0 through ppt = 6.
   ''' </summary>
   Public Enum ConductivityUnit As Integer
      S
      SperCm
      mSperCm
      uSperCm
      Mohmcm
      mgperl
      ppt
   End Enum

   Public Enum CondCalibType
      Manual
      LPT
      Others
   End Enum

#End Region

#Region "TransducerDisplayControl structures"
   ''' <summary>
   ''' MouseUp is 0, so it is the state a new variable starts in.
   ''' </summary>
   Public Enum MouseStatus
      MouseUp
      MouseDown
   End Enum
#End Region
End Namespace
