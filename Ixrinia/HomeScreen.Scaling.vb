' Rescales the transducer grid and the per-transducer display controls to the current size of the
' main form's center panel, and also holds helpers for grid cell focus, pressure formatting and
' enabling transducer indicators. Scale factors are the panel's width and height divided by a 771
' by 415 base size. The grid's child controls and row font are scaled first, then, for four or
' fewer transducers, each display control's position, size and children, after which its readouts
' are refreshed.
Imports TransducerDisplayControl
Imports DormeRex.PSIDataGridView
Imports Microsoft.VisualBasic
Partial Public Class HomeScreen
    Inherits System.Windows.Forms.Form

    Public Delegate Sub SetSwapDelegate(ByVal Index As Integer, ByVal nClr As Integer)

#Region "ResizeTransducerDisplayControl"

    Public Sub ResizeTransducerDisplayControl()
        Dim Columns As System.Windows.Forms.Control.ControlCollection
        Dim Font As Font
        Dim nWFactor As Double
        Dim nHFactor As Double
        Dim NewFontSize As Single
        Dim nFontSize As Double
        Dim Tcontrols As System.Windows.Forms.Control.ControlCollection
        Dim ListIndex As Integer

        Try

            ' The base layout is 771 by 415 pixels, so a panel 1542 wide gives nWFactor 2.0 and
            ' every width doubles.
            nWFactor = FormMain.PanelCenter.Width / 771
            nHFactor = FormMain.PanelCenter.Height / 415

            ' While minimized, the factors already stored in the common settings are used instead
            ' of ones taken from the minimized panel size.
            If FormMain.WindowState = FormWindowState.Minimized Then
                nWFactor = FormMain.Common.m_Wfactor
                nHFactor = FormMain.Common.m_Hfactor
            End If

            Columns = Me.DataGridViewTransducer.Controls
            DisplaySettings.DisplayControlSettings(Columns, nWFactor, nHFactor)

            InitTransducerListView(FormMain.Common.TransducerList.Count())

            ' The smaller factor sets the font so text fits in both directions; factors 1.2 and
            ' 0.9 give 8.25 × 0.9 = 7.425 points.
            If nWFactor < nHFactor Then
                nFontSize = (8.25 * nWFactor)
            Else
                nFontSize = (8.25 * nHFactor)
            End If

            ' The Font constructor takes its size as a Single.
            NewFontSize = CDbl(nFontSize)
            Font = New Font(DataGridViewTransducer.RowsDefaultCellStyle.Font.FontFamily.Name, NewFontSize, DataGridViewTransducer.RowsDefaultCellStyle.Font.Style)
            DataGridViewTransducer.RowsDefaultCellStyle.Font = Font

            ' With more than four transducers only the grid is scaled, and the individual display
            ' controls keep their geometry.
            If FormMain.Common.TransducerList.Count() > 4 Then
                Exit Sub
            Else

                For ListIndex = 0 To (FormMain.Common.TransducerList.Count() - 1)

                    ' Geometry is multiplied in place, so each call scales from the control's
                    ' current position and size rather than from the base layout, and the Double
                    ' products are rounded to whole pixels when stored.
                    Dim TPoint As New System.Drawing.Point(TransducerControls(ListIndex).Location.X * nWFactor, TransducerControls(ListIndex).Location.Y * nHFactor)

                    TransducerControls(ListIndex).Location = TPoint
                    TransducerControls(ListIndex).Width = TransducerControls(ListIndex).Size.Width * nWFactor
                    TransducerControls(ListIndex).Height = TransducerControls(ListIndex).Size.Height * nHFactor

                    Tcontrols = TransducerControls(ListIndex).Controls
                    DisplaySettings.TransducerDisplayControlSettings(Tcontrols, nWFactor, nHFactor)

                    ' Only models other than PXR285 and PXR288 get a pressure refresh, while
                    ' temperature and name are refreshed for every transducer.
                    If (FormMain.Common.TransducerList(ListIndex).ModelNumber <> PSI.Enums.ModelNumber.PXR285) And (FormMain.Common.TransducerList(ListIndex).ModelNumber <> PSI.Enums.ModelNumber.PXR288) Then
                        SetPressure(ListIndex)
                    End If

                    SetTemperature(ListIndex)

                    ' SetConductivity is always called, and the flag tells it whether this
                    ' transducer supports conductivity.
                    If FormMain.Common.TransducerList(ListIndex).SupportConductivity = True Then
                        SetConductivity(ListIndex, True)
                    Else
                        SetConductivity(ListIndex, False)
                    End If

                    SetName(ListIndex)

                Next
            End If

        Catch ex As Exception
            ' A failure part way through leaves the controls before it already scaled and the rest
            ' untouched.
            Trace.WriteLine("Exception ResizeTransducerDisplayControl " & ex.StackTrace & " " & ex.Message)
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub

#End Region

    Private Sub DataGridViewTransducer_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewTransducer.CellLeave
        Try
            ' Index -1 marks a header row or column, which needs no repaint.
            If (e.RowIndex = -1) Or (e.ColumnIndex = -1) Then Exit Sub

            ' When column 5 holds focus, the focused cell is invalidated so it repaints after
            ' focus leaves.
            If Me.m_nCurrentFocusedColumn = 5 Then
                DataGridViewTransducer.InvalidateCell(m_nCurrentFocusedColumn, m_nCurrentFocusedRow)
            End If
        Catch expt As Exception
            FormMain.LogExceptionInfo(expt)
        End Try

    End Sub

    ''' <summary>
    ''' The transducer's precision builds a fixed-point specifier, so precision 2 gives "F2" and 3.5
    ''' becomes "3.50" in the current culture; an empty string is returned if the lookup or
    ''' formatting throws.
    ''' </summary>
    Private Function PadZeroToPressureData(ByVal Index As Integer) As String
        Dim sRet As String = ""
        Dim strFormatAs As String
        Dim strPrecision As String
        Try
            strFormatAs = "F"
            strPrecision = FormMain.Common.TransducerList.Item(Index).Pressure.Precision.ToString
            strFormatAs = strFormatAs + strPrecision
            sRet = FormMain.Common.TransducerList.Item(Index).Pressure.Value.ToString(strFormatAs)
            Return sRet
        Catch expt As Exception
            Return sRet
        End Try

    End Function

    ''' <summary>
    ''' Sets Enabled on ten indicator parts of every entry in ListTransducer; an exception ends the
    ''' loop and only goes to the trace, so later entries keep their old state.
    ''' </summary>
    Public Sub EnabelTransducer(ByVal bEnable As Boolean)
        Dim i As Integer
        Try

            For i = 0 To ListTransducer.Count - 1
                ListTransducer.Item(i).Battery.Enabled = bEnable
                ListTransducer.Item(i).Memory.Enabled = bEnable
                ListTransducer.Item(i).Log.Enabled = bEnable
                ListTransducer.Item(i).Alarm.Enabled = bEnable
                ListTransducer.Item(i).Link.Enabled = bEnable
                ListTransducer.Item(i).Temperature.Enabled = bEnable
                ListTransducer.Item(i).Conductivity.Enabled = bEnable
                ListTransducer.Item(i).Pressure.Enabled = bEnable
                ListTransducer.Item(i).Time.Enabled = bEnable
                ListTransducer.Item(i).Title.Enabled = bEnable
            Next

        Catch expt As Exception
            Trace.Write(expt.Message)
        End Try
    End Sub

End Class
