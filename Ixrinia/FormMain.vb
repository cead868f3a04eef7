' Holds the designer-managed part of the main window: the control fields, the Dispose override
' that frees designer components, a Win32 cursor-loading import, and a large block of form-level
' state. No logic runs here beyond Dispose. The fields are shared state for the rest of FormMain,
' which is a Partial class, and the Public ones can also be read or set by other classes in the
' assembly. Reference-type fields such as lists, arrays, streams and the Hashtable start as
' Nothing, and value fields start at their type defaults, until other code assigns them.
Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Diagnostics
Imports System.DirectoryServices
Imports System.Data.SqlClient

Imports Mindteck.Utilities

Imports System.Security.Permissions
Imports System.Security.Principal
Imports System.Security.AccessControl
Imports System.Runtime.InteropServices.Marshal

Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region " Controls "

    ''' <summary>
    ''' Container that the designer registers non-visual components into. Dispose releases
    ''' everything in it with one call, so components added this way need no separate cleanup.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Each WithEvents control field lets handlers in the other partial files bind with Handles
    ''' clauses. If a field is reassigned, those handlers move to the new instance automatically.
    ''' </summary>
    Friend WithEvents ButtonPressure As System.Windows.Forms.Button
    Friend WithEvents ButtonTemperature As System.Windows.Forms.Button
    Friend WithEvents ButtonGraph As System.Windows.Forms.Button
    Friend WithEvents ButtonConductivity As System.Windows.Forms.Button
    Friend WithEvents ButtonPCTime As System.Windows.Forms.Button
    Friend WithEvents ButtonRun As System.Windows.Forms.Button
    Friend WithEvents ButtonAutoDiscover As System.Windows.Forms.Button
    ''' <summary>
    ''' Five grid button columns, declared here so code can reach them by name rather than by column
    ''' index.
    ''' </summary>
    Friend WithEvents DataGridViewButtonColumn1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn3 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn4 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn5 As System.Windows.Forms.DataGridViewButtonColumn
    ''' <summary>
    ''' Three separate plot controls, one per button above, so each quantity keeps its own axes and
    ''' series state.
    ''' </summary>
    Friend WithEvents AxiPlotPressure As AxiPlotLibrary.AxiPlotX
    Friend WithEvents AxiPlotTemperature As AxiPlotLibrary.AxiPlotX
    Friend WithEvents AxiPlotConductivity As AxiPlotLibrary.AxiPlotX
    ''' <summary>
    ''' Directory-services searcher, held as a field so it shares the form's lifetime.
    ''' </summary>
    Friend WithEvents DirectorySearcher1 As System.DirectoryServices.DirectorySearcher
    Friend WithEvents CheckBoxTransducer6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTransducer5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTransducer4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTransducer3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTransducer2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTransducer1 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelLegend5 As System.Windows.Forms.Label
    Friend WithEvents LabelLegend4 As System.Windows.Forms.Label
    Friend WithEvents LabelLegend3 As System.Windows.Forms.Label
    Friend WithEvents LabelLegend2 As System.Windows.Forms.Label
    Friend WithEvents LabelLegend1 As System.Windows.Forms.Label
    Friend WithEvents IxriniaToolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Panels use the PSIPanel type rather than the stock Panel, so drawing behaviour may differ
    ''' from standard WinForms panels.
    ''' </summary>
    Friend WithEvents PanelMainGraph As PSIPanel
    Friend WithEvents PanelTrans5 As PSIPanel
    Friend WithEvents PanelTrans6 As PSIPanel
    Friend WithEvents PanelTrans4 As PSIPanel
    Friend WithEvents PanelTrans2 As PSIPanel
    Friend WithEvents Paneltrans3 As PSIPanel
    Friend WithEvents ContextMenuStripConfigure As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SystemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigTestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripData As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtractToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelSaveFileName As System.Windows.Forms.Label
    ''' <summary>
    ''' The three WinForms timers raise Tick on the UI thread, so their handlers can touch controls
    ''' directly without Invoke.
    ''' </summary>
    Friend WithEvents FirstAutoDiscoverTimer As System.Windows.Forms.Timer
    Friend WithEvents ContinuousAutoDiscoverTimer As System.Windows.Forms.Timer
    Friend WithEvents SendCommandDataTimer As System.Windows.Forms.Timer
    Friend WithEvents ConfigureUnitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripGraphZoom As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ZoomInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' BackgroundWorker runs its DoWork handler off the UI thread. Results should reach the form
    ''' through ProgressChanged or RunWorkerCompleted, which are raised back on the creating thread.
    ''' </summary>
    Friend WithEvents BackgroundWorkerCheckUpdate As System.ComponentModel.BackgroundWorker
    Friend WithEvents AdvanceSystemSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBoxChooseParameter As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonAcqTime As System.Windows.Forms.Button
    Friend WithEvents PanelTop As PSIPanel
    Friend WithEvents PanelBottom As PSIPanel
    Friend WithEvents LabelStatusBar As System.Windows.Forms.Label
    Friend WithEvents PanelCenter As PSIPanel
    Friend WithEvents DormeRex1 As DormeRex.DormeRex
    Friend WithEvents PanelGraphControl As PSIPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents XAxisZoomOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YAxisZoomOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Upload progress is shown with this custom progress bar type instead of the standard
    ''' ProgressBar.
    ''' </summary>
    Friend WithEvents ProgressBarUploaded As SmoothProgressBar.SmoothProgressBar
    Friend WithEvents TimerPCTimeUpdate As System.Windows.Forms.Timer
    Friend WithEvents LabelStatusBar2 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparatorBaro As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BaroCompensationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this method by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when Dispose is called explicitly, not from a finalizer, so
        ' managed components are released only then. The Nothing check covers a form where no
        ' container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not disposing is True, so the form's own window handle and
        ' child controls are always released.
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region "Win32 API"

    ' LoadCursorFromFile() function.
    Private Declare Unicode Function LoadCursorFromFile Lib "user32" (ByVal filename As String) As IntPtr

#End Region


#Region " Global Decalarations "

    Public Graph As GraphPlot
    ''' <summary>
    ''' Private constants are visible anywhere in FormMain, including its other partial files, but
    ''' not outside the class.
    ''' </summary>
    Private Const UIUPDATETIME As Integer = 100
    Private Const DATAACQINTERVAL As Integer = 30000

    Private m_nLastPressedBtnIndex As Integer  'Use in updating transducer corresponding LEDs as show/hide
    Private m_nSelectedTransducerID As Integer ' Use in changeAddressWindow and TestSetUp window
    Private m_nLastIndex As Integer
    Private m_nColorRed As Integer
    Private m_nColorGreen As Integer
    Private m_nColorBlue As Integer
    ''' <summary>
    ''' Public so other forms can read or change the current test number directly.
    ''' </summary>
    Public m_nCurrTestNumber As Integer

    ''' <summary>
    ''' Boolean flags default to False, so every mode they track starts out off until code sets it.
    ''' </summary>
    Private m_bMouseLeave As Boolean
    Private m_bDataAcq As Boolean
    Private m_bCmdIssued As Boolean
    Private m_D0Response As Integer


    Private m_bGuiUpdate As Boolean


    ''' <summary>
    ''' Each list entry is a whole array of update parameters, not a single one. The list itself is
    ''' Nothing until something assigns it, so it must be created before Add is called.
    ''' </summary>
    Private m_GUIUpdateParamList As List(Of Ixrinia.Common.GUIUpdateParam())

    Private m_bContinue As Boolean
    Private m_bAutoDiscover As Boolean
    Private m_bSendOtherCommand As Boolean
    Private m_bCommandInProgress As Boolean
    Private m_bLiveDataFileHeaderAdded As Boolean
    Private IsFormClosing As Boolean
    Public IsAcquisitionRunning As Boolean
    ''' <summary>
    ''' Declared but not created here, so calling Add or reading Count fails until the list is
    ''' assigned.
    ''' </summary>
    Public TransducerSynchronizationStatus As List(Of Boolean)

    ''' <summary>
    ''' These writers and file streams are outside components, so the Dispose override above does
    ''' not reach them. They are closed only wherever the code that opens them closes them.
    ''' </summary>
    Private m_swBuf As StreamWriter
    Private m_swLogStreamWriter As StreamWriter
    Private m_fsFile As FileStream


    Private m_abmpTabImages() As Bitmap
    Private m_objListControl As DataGridView
    Private m_astrCmdStringList As List(Of String)
    Private m_strAcqTxt As String
    Private m_strHotSwapDetected As String

    ''' <summary>
    ''' Array of display controls, Nothing until sized with ReDim or assigned.
    ''' </summary>
    Public TransducerControls() As TransducerDisplayControl.DisplayControl
    'Transducer controls for normal scan page
    Public Common As Ixrinia.Common.Common

    Private TestNormalParamList As List(Of Ixrinia.Common.TestNormalParam)


    Private m_bInstResponseFailed As Boolean
    Private m_RetryCount As Integer
    Private m_nReadParamCount As Integer

    Private ZoomPlotIndex As Integer

    ''' <summary>
    ''' Enum fields start at the member whose value is 0 until assigned.
    ''' </summary>
    Private eCommandProcess As CommandProcess
    Private m_AbortAutoDiscovery As Boolean

    Private m_nPercentTimeSpan As Integer
    Private m_fsLogFile As FileStream
    Private m_bSleepModeEnable As Boolean
    Private m_bCheckedSWUpdateFirstTime As Boolean

    Private m_ChangePlotAxis As Ixrinia.Common.GraphPlot
    Private m_bExternalPowerTxt As Boolean
    Public m_bAcquisitionForceStop As Boolean
    Public m_FwwareUpdate As Boolean
    Public m_bTOCCheckChanged As Boolean

    ''' <summary>
    ''' Scan counters default to 0, so arithmetic on them before assignment uses 0 rather than
    ''' failing.
    ''' </summary>
    Private DiffScan As Integer
    Private Total As Integer
    Private NumScan As Integer
    Private ScanFrom As Integer
    Private strNumScan As String
    Private BytesToRead As Integer

    ''' <summary>
    ''' Public screen and view selectors, so other forms can switch what this form displays.
    ''' </summary>
    Public eScreenType As ScreenType
    Public eViewType As ViewType
    Public DataAcquisitionInterval As Integer
    Public TestFilePath As String
    Public TestDialogOpened As Boolean
    Public nScan As Integer
    Public nScanFrom As Integer
    Public m_strDataFolderPath As String
    Public m_strTestFolderPath As String
    Public m_strConfiguredTestFolderPath As String
    ''' <summary>
    ''' Starts at -1 because grid row indices begin at 0, so -1 cannot match a real row and can mark
    ''' that no row is being edited.
    ''' </summary>
    Public m_nEditRowIndex As Integer = -1
    Public IsAutoDiscoverInProgress As Boolean
    Public m_objAutoLog As WriteATD
    Public m_bTestUploading As Boolean
    Public m_strServerPath As String
    ''' <summary>
    ''' Public transducer configuration list, shared by reference. Changes made through another
    ''' form's reference are seen here as well.
    ''' </summary>
    Public m_ConfigTransducerList As List(Of Ixrinia.Common.Transducer)
    Public m_bConfigParamRead As Boolean
    Public m_stcUpdateInfo As UpdateInfo
    Public m_CurrentCalPointIndex As Integer
    Public m_CurrentLogNoIndex As Integer
    ''' <summary>
    ''' These arrays are Nothing until sized, so reading an element or Length before assignment
    ''' throws.
    ''' </summary>
    Public m_CalLogInfoList() As CalLogInfo
    Public m_PCBTempList() As Double
    Public m_nReceiveTimeOut As Integer
    Public BaseLocationAndSize As List(Of Ixrinia.Common.BaseLocation)
    Public Formload As Boolean
    Public bSupportConduct As Boolean
    Public m_nCalibrationPoints As Integer
    ''' <summary>
    ''' Conductance, temperature, cell-constant and intercept arrays are separate fields. Code that
    ''' fills them is responsible for keeping their indices aligned.
    ''' </summary>
    Public m_aConductanceData() As Double
    Public m_CalibrationDataList As List(Of Ixrinia.Common.CalibrationData)
    Public m_aConductivityTemp() As Double
    Public m_nSelectedCalibPoint As Integer
    Public m_aCellConstants() As Double
    Public m_aIntercepts() As Double
    Public m_ConfigFieldOffsetChange As Boolean
    Public nNoOfConductivitySupportTrans As Integer
    Public m_CondCalLogNumber As Integer
    Public m_strMeasureParam As String
    Public m_nFwUpgradeProgress As Integer
    ''' <summary>
    ''' Timeout and baud-rate fields default to 0 until configured, so any code using them needs a
    ''' real value assigned first.
    ''' </summary>
    Public CmdTimeOut As Integer
    Public strDisplayTempUnitForUploadData As String
    Public strDisplayCondUnitForUploadData As String
    Public bBaudRateCnstant As Boolean
    Public iBaudRateConstant As Integer
    Public nArrayComp() As Double
    Public m_strCompValue As String
    Public m_nTransIndexForCompensation As Integer
    Public m_bChainclickToSetConn As Boolean
    Public m_strDataDirectry As String
    Public m_bPreviouslyDisconnected As Boolean
    ''' <summary>
    ''' Non-generic Hashtable: keys and values are Object, so callers must cast on read, and a wrong
    ''' type is found only at run time.
    ''' </summary>
    Public m_HashLogged As Hashtable
    Public m_ListOfMatchedLogfile As List(Of String)
    Public m_strUpperLimitOfScan As String
    Public m_bAutoBaudEnable As Boolean
    Public m_strDataExtractionBaudRate As String
    Public m_bFromUpload As Boolean
    Public m_nScanTo As Integer
    Public m_strCurrentUser As String
    Public m_bTable As Boolean
    Public m_strTempFilePath As String
    Public m_bMenuItem As Boolean
    Public m_strCompensationMode As String
    Public m_strCompensationValue As String
    Public m_strLogFilePath As String
    Public m_bClickToDisConnect As Boolean
    Public m_FromFWSWToAdvScreen As Boolean
    ''' <summary>
    ''' Holds a reference to a unit-selection form instance, so the same dialog object can be reused
    ''' instead of being created again.
    ''' </summary>
    Public m_InstanceUnit As FormSelectUnit
    Public m_strSelectedPressureUnit As String
    Public m_strSelectedTemperatureUnit As String
    Public m_bHistoricalData As Boolean
    Public totalBytesToRead As Integer
    Public prevScanTo As Integer
    ''' <summary>
    ''' Integer baud-rate field kept alongside the string m_strDataExtractionBaudRate, so both may
    ''' need updating when the rate changes.
    ''' </summary>
    Public cBaudRate As Integer
#End Region

End Class
