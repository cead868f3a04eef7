' Declares the designer-side half of the home screen form: four transducer display controls, a
' transducer grid with ten typed columns, status picture boxes, a connect-all checkbox and an
' alarm timer. All controls are declared WithEvents, so handlers elsewhere in the partial class
' can attach to them with Handles clauses. The class also keeps cell-width constants for three
' grid columns and fields that track the focused grid cell. Dispose releases the components
' container before the base form.
Imports TransducerDisplayControl.DisplayControl.TransducerType
Imports System.Threading
Imports TransducerDisplayControl
Imports Ixrinia.WorkOrder
Imports Ixrinia.Transducer
Imports Ixrinia.Reports
Imports ProgBar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class HomeScreen
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The four display controls are separate fields rather than an array, so any loop over them
    ''' has to gather them by hand.
    ''' </summary>
    Friend WithEvents TransducerDisplayControl4 As TransducerDisplayControl.DisplayControl
    Friend WithEvents TransducerDisplayControl3 As TransducerDisplayControl.DisplayControl
    Friend WithEvents TransducerDisplayControl2 As TransducerDisplayControl.DisplayControl
    Friend WithEvents TransducerDisplayControl1 As TransducerDisplayControl.DisplayControl
    Friend WithEvents DataGridViewTransducer As PSIDataGridView
    Friend WithEvents PictureBoxAlarm As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxTest As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxMemory As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxConnect As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBattery As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBoxConnectAll As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridViewButtonColumn1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn3 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents TimerAlarm As System.Windows.Forms.Timer
    Friend WithEvents PictureBoxLevel As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxTemperature As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxTime As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxName As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxConduct As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxLink As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Grid columns are numbered in display order; the checkbox, test status and broadcast columns
    ''' hold images, and the rest hold text.
    ''' </summary>
    Friend WithEvents Column1Checkbox As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column2TransducerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3Time As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4Battery As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Column5Memory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6TestStatus As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column7Broadcast As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column8Level As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9Temperature As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10Conductivity As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Widths for the level, temperature and conductivity cells; together they come to 83 + 83 + 82
    ''' = 248.
    ''' </summary>
    Const LEVEL_CELL_WIDTH As Integer = 83
    Const TEMP_CELL_WIDTH As Integer = 83
    Const COND_CELL_WIDTH As Integer = 82
    ''' <summary>
    ''' No list is created here, so it stays Nothing until it is assigned.
    ''' </summary>
    Private ListTransducer As List(Of DisplayControl)
    '' <summary>
    '' Variable to store current row updating status
    '' </summary>
    '' <remarks></remarks>
    Private m_bUpdateHeaderAndRow As Boolean

    '' <summary>
    '' Variable to store current row.
    '' </summary>
    '' <remarks></remarks>
    Private m_nCurrentFocusedRow As Integer
    '' <summary>
    '' Variable to store current column.
    '' </summary>
    '' <remarks></remarks>
    Private m_nCurrentFocusedColumn As Integer
    ''' <summary>
    ''' Declared without a size, so the array is Nothing until it is assigned.
    ''' </summary>
    Public TransducerControls() As DisplayControl
    Public m_Image As Image
    Public m_bImageFlag As Boolean
    Public m_bConnection As Object
    Public m_bDisConnectText As Boolean

    ''' <summary>
    ''' With Just My Code enabled, the debugger steps over this method.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer created no container-owned components. disposing
        ' is False on the finalizer path, where managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, so the form's own resources are released even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
