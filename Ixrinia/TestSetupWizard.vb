' Holds the designer half of a wizard form: a Dispose override that frees the designer's component
' container along with the form, the control fields that the form's other code works through, and
' a few state fields and size constants. Because the control fields are declared WithEvents, event
' handlers can attach to them with Handles clauses.
Imports Ixrinia_CustomGroupBox.Controls
Imports Mindteck.Utilities

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TestSetupWizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is freed only on an explicit Dispose (disposing True), not during
        ' finalization, when other managed objects may already be gone; the Nothing check covers a
        ' container that was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not the container was freed, so the form's own window
        ' handle and child controls are always released; skipping it would leak them.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from anywhere in the assembly, and WithEvents means
    ''' that assigning a new object to a field moves every Handles-bound handler onto that object.
    ''' </summary>
    Friend WithEvents TextConductivityHighAlarm As System.Windows.Forms.TextBox
    Friend WithEvents lblConductivityLowAlarm As System.Windows.Forms.Label
    Friend WithEvents lblConductivityLowWarning As System.Windows.Forms.Label
    Friend WithEvents lblConductivityHighWarning As System.Windows.Forms.Label
    Friend WithEvents lblConductivityHighAlarm As System.Windows.Forms.Label
    Friend WithEvents RadioWrap As System.Windows.Forms.RadioButton
    Friend WithEvents RadioNoWrap As System.Windows.Forms.RadioButton
    Friend WithEvents btnAdvanceSettingsCancel As System.Windows.Forms.Button
    Friend WithEvents btnAdvanceSettingsNext As System.Windows.Forms.Button
    Friend WithEvents btnAdvanceSettingsPrevious As System.Windows.Forms.Button
    ''' <summary>
    ''' This group box type comes from the imported custom control namespace, while the groups
    ''' further down use the project's own PSIGroupBox type.
    ''' </summary>
    Friend WithEvents IxriniaGroupBoxSummary As Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
    Friend WithEvents btnSummaryPrevious As System.Windows.Forms.Button
    Friend WithEvents LabelHighWarn_PTC As System.Windows.Forms.Label
    Friend WithEvents LabelHighAlarm_PTC As System.Windows.Forms.Label
    Friend WithEvents LabelAlarmPeriod As System.Windows.Forms.Label
    Friend WithEvents LabelAlarmScanEnable As System.Windows.Forms.Label
    Friend WithEvents btnSummaryCancel As System.Windows.Forms.Button
    Friend WithEvents btnSummaryDownloadTest As System.Windows.Forms.Button
    Friend WithEvents btnSummarySaveTest As System.Windows.Forms.Button
    Friend WithEvents LabelDefaultScanSummary As System.Windows.Forms.Label
    Friend WithEvents LabelEndTimeSummary As System.Windows.Forms.Label
    Friend WithEvents LabelStarttimeSummary As System.Windows.Forms.Label
    Friend WithEvents LabelAverageCountPlusDeltaSummary As System.Windows.Forms.Label
    Friend WithEvents LabelScanTypeSummary As System.Windows.Forms.Label
    Friend WithEvents LabelLogNameSummary As System.Windows.Forms.Label
    Friend WithEvents LabelMeasureParameterSummary As System.Windows.Forms.Label
    Friend WithEvents LabelPeriodSummary As System.Windows.Forms.Label
    Friend WithEvents GroupBroadcastLogs As Ixrinia.PSIGroupBox
    Friend WithEvents GroupMemory As Ixrinia.PSIGroupBox
    Friend WithEvents GroupBoxTemperatureAlarm As Ixrinia.PSIGroupBox
    Friend WithEvents GroupBoxCondictivityAlarm As Ixrinia.PSIGroupBox
    Friend WithEvents GroupBoxLevelAlarm As Ixrinia.PSIGroupBox
    Friend WithEvents PictureBoxClose As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonAddTest As System.Windows.Forms.Button
    ''' <summary>
    ''' An ErrorProvider shows an icon beside a control once SetError is called with a non-empty
    ''' message, and an empty message clears the icon.
    ''' </summary>
    Friend WithEvents ErrorProviderTestCode As System.Windows.Forms.ErrorProvider
    Friend WithEvents LabelTransducerName As System.Windows.Forms.Label
    Friend WithEvents ButtonEndActiveTest As System.Windows.Forms.Button
    Friend WithEvents LabelLowAlarm_PTC As System.Windows.Forms.Label
    Friend WithEvents LabelBroadcastAlarmEnable As System.Windows.Forms.Label
    Friend WithEvents LabelBroadcastNormalEnable As System.Windows.Forms.Label
    Friend WithEvents LabelMemoryWrapEnable As System.Windows.Forms.Label
    Friend WithEvents LabelLowWarn_PTC As System.Windows.Forms.Label
    Friend WithEvents ComboBoxTransducer As System.Windows.Forms.ComboBox
    Friend WithEvents LabelTransducer As System.Windows.Forms.Label
    Friend WithEvents PanelBatteryVolt As Ixrinia.PSIPanel
    Friend WithEvents CheckBoxBatteryVolt As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTestWizard As Ixrinia.PSIPanel
    Friend WithEvents PanelExternalSupplyVolt As Ixrinia.PSIPanel
    Friend WithEvents CheckBoxSupplyVoltage As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A single ToolTip component can hold separate tip text for any number of controls.
    ''' </summary>
    Friend WithEvents ToolTipScan As System.Windows.Forms.ToolTip
    Friend WithEvents LabelEventParam As System.Windows.Forms.Label

    ''' <summary>
    ''' These two fields are public, so code outside the form can read or overwrite them directly
    ''' with no checks.
    ''' </summary>
    Public m_nTransducerIndex As Integer
    Public m_bIsEndTimeEdited As Boolean
    ''' <summary>
    ''' Each of these flags starts as False until code sets it.
    ''' </summary>
    Private bNewTest As Boolean
    Private m_bIsEndTimeBlank As Boolean
    Private m_bIsAdvanceScreen As Boolean
    Private m_IsCondSprtByCurTrans As Boolean
    ''' <summary>
    ''' Because these are constants, any code that uses them gets the values fixed at compile time.
    ''' </summary>
    Const IXRINIA_GROUPBOX_WIDTH As Integer = 457
    Const IXRINIA_GROUPBOX_HEIGHT As Integer = 394
    ''' <summary>
    ''' Starts at 0 until it is assigned.
    ''' </summary>
    Private PresentScreen As Integer

End Class
