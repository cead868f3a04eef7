' Drives the per-transducer readouts and the transducer grid's hover behaviour on the home screen.
' SetTemperature, SetConductivity and SetTestStatusIndicator copy values from
' FormMain.Common.TransducerList(ID) into the matching FormMain.TransducerControls(ID) labels and
' images, so both lists must share index order. Grid row N is likewise read as TransducerList(N).
' CellMouseEnter swaps images, sets the hand cursor and tooltips and records the hovered cell in
' m_nCurrentFocusedRow/Column. CellMouseLeave undoes this, unless FormMain.m_bClickToDisConnect is
' set, in which case one leave only clears the flag. The form also paints transparently when it
' has no background image.
Imports VB = Microsoft.VisualBasic
Imports TransducerDisplayControl.DisplayControl

Partial Public Class HomeScreen
    Inherits System.Windows.Forms.Form

#Region "PropertyPages"

#End Region

#Region "HomeScreen"

    ''' <summary>
    ''' Writes the transducer's temperature and unit into its display control and lines the unit up
    ''' with the value. Nothing changes when five or more transducers are listed. Errors such as an
    ''' out-of-range ID are traced and logged, then swallowed.
    ''' </summary>
    Public Sub SetTemperature(ByVal ID As Integer)
        ' Horizontal scale factor against a 771-pixel reference: a 1542-pixel panel gives 2.0,
        ' which places the unit 60 pixels (30 × 2.0) in from the control's right edge.
        Dim width As Double = FormMain.PanelCenter.Width / 771
        ' A minimized window uses the stored FormMain.Common.m_Wfactor instead of the current
        ' panel width.
        If (FormMain.WindowState = FormWindowState.Minimized) Then
            width = FormMain.Common.m_Wfactor
        End If
        Try
            If FormMain.Common.TransducerList.Count < 5 Then

                ' The "#,###0.00" format groups thousands and keeps two decimals: 1234.5 becomes
                ' "1,234.50" and 0 becomes "0.00".
                Dim Temp As String = FormMain.Common.TransducerList(ID).Temperature.Value.ToString("#,###0.00")
                ' The position is captured before the text changes and written back after it, so
                ' the label's top-left is the same whatever the new text's length.
                Dim Point As Drawing.Point = FormMain.TransducerControls(ID).Temperature.Location()

                FormMain.TransducerControls(ID).Temperature.Text = Temp
                FormMain.TransducerControls(ID).Temperature.Location = Point
                FormMain.TransducerControls(ID).TemperatureUnit.Text = FormMain.GetTemperatureUnit(FormMain.Common.TransducerList(ID).Temperature.Unit)

                ' With any count other than two, the unit is pinned near the right edge and the
                ' value is moved left to meet it. With exactly two, the unit follows the value's
                ' right edge. Either way the bottoms align: value Y 10 and height 40 with unit
                ' height 20 gives unit Y 30.
                If FormMain.Common.TransducerList.Count <> 2 Then
                    FormMain.TransducerControls(ID).TemperatureUnit.Location() = New Point(CInt(FormMain.TransducerControls(ID).Width - 30 * width), FormMain.TransducerControls(ID).Temperature.Location().Y + FormMain.TransducerControls(ID).Temperature.Height - FormMain.TransducerControls(ID).TemperatureUnit.Height)
                    ' Temperature.Width is read after the new text was set, so the value's right
                    ' edge meets the unit's left edge.
                    FormMain.TransducerControls(ID).Temperature.Left = FormMain.TransducerControls(ID).TemperatureUnit.Left - FormMain.TransducerControls(ID).Temperature.Width
                Else
                    FormMain.TransducerControls(ID).TemperatureUnit.Location() = New Point(FormMain.TransducerControls(ID).Temperature.Left + FormMain.TransducerControls(ID).Temperature.Width, FormMain.TransducerControls(ID).Temperature.Location().Y + FormMain.TransducerControls(ID).Temperature.Height - FormMain.TransducerControls(ID).TemperatureUnit.Height)

                End If


            End If
        Catch ex As Exception
            ' The stack trace goes to trace listeners before the full exception is logged, and the
            ' exception is not rethrown.
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows or blanks the conductivity readout for one transducer. Passing False clears both
    ''' labels whatever the transducer count or support. Otherwise labels change only with fewer
    ''' than five transducers and when SupportConductivity is True, and unsupported transducers keep
    ''' their previous text.
    ''' </summary>
    Public Sub SetConductivity(ByVal ID As Integer, Optional ByVal DisplayConductivity As Boolean = True)
        Try
            If Not DisplayConductivity Then
                FormMain.TransducerControls(ID).Conductivity.Text = ""
                FormMain.TransducerControls(ID).ConductivityUnit.Text = ""

                Return
            End If

            If FormMain.Common.TransducerList.Count < 5 Then
                If FormMain.Common.TransducerList(ID).SupportConductivity Then
                    Dim Conductivity As String = ""

                    ' Readings in uS/cm get one decimal ("F1"), any other unit gets three ("F3"):
                    ' 1.23456 shows as "1.2" or "1.235", with no thousands separators.
                    If FormMain.Common.TransducerList(ID).Conductivity.Unit = Common.ConductivityUnit.uSperCm Then
                        Conductivity = FormMain.Common.TransducerList(ID).Conductivity.Value.ToString("F1")
                    Else
                        Conductivity = FormMain.Common.TransducerList(ID).Conductivity.Value.ToString("F3")
                    End If


                    FormMain.TransducerControls(ID).Conductivity.Text = Conductivity
                    FormMain.TransducerControls(ID).ConductivityUnit.Text = FormMain.GetConductivityUnit(FormMain.Common.TransducerList(ID).Conductivity.Unit)


                    ' The unit starts just right of the value, with its bottom on the value's
                    ' bottom.
                    Dim Point As Drawing.Point = New Point(FormMain.TransducerControls(ID).Conductivity.Location().X + FormMain.TransducerControls(ID).Conductivity.Width, FormMain.TransducerControls(ID).Conductivity.Location().Y + FormMain.TransducerControls(ID).Conductivity.Height - FormMain.TransducerControls(ID).ConductivityUnit.Height)

                    ' If the unit would overflow the control, it is pushed flush to the right edge
                    ' and dropped 35 pixels. Example: control width 200, value at X 100 and width
                    ' 80, unit width 40 gives 220 > 200, so X becomes 160.
                    If (Point.X + FormMain.TransducerControls(ID).ConductivityUnit.Width) > FormMain.TransducerControls(ID).Width Then
                        Point.X = FormMain.TransducerControls(ID).Width - FormMain.TransducerControls(ID).ConductivityUnit.Width
                        Point.Y = Point.Y + 35
                    End If
                    FormMain.TransducerControls(ID).ConductivityUnit.Location = Point

                End If
            End If
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Chooses the log/test status image for a transducer and hands it to SetLogBackImage. The
    ''' transducer's entries at indexes 0 to 15 are scanned for an Active status. Exceptions, such
    ''' as an index the transducer entry does not accept, are logged and no image is set.
    ''' </summary>
    Public Sub SetTestStatusIndicator(ByVal nTransducerIndex As Integer)
        Dim bActiveTest As Boolean = False
        Dim statusImage As Bitmap
        Try

            For i = 0 To 15
                Dim TestStatus As Common.LogStatus = FormMain.Common.TransducerList(nTransducerIndex)(i).TestStatus
                If (TestStatus = Common.LogStatus.Active) Then
                    bActiveTest = True
                    Exit For
                End If

            Next


            statusImage = Nothing
            ' While acquisition runs, an active test selects the highlighted image and otherwise
            ' the plain one. When acquisition is stopped the grey image is used, whether or not a
            ' test is active.
            If (FormMain.IsAcquisitionRunning) Then
                If (bActiveTest) Then
                    statusImage = My.Resources.Resources.TestStatus_highlight
                Else
                    statusImage = My.Resources.Resources.TestStatus
                End If
            Else
                statusImage = My.Resources.Resources.Grey_TestStatus
            End If
            SetLogBackImage(statusImage, nTransducerIndex)

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)

        End Try
    End Sub


#End Region

#Region "Home Screen Events"

#Region "DataGridViewTransducer Events"

#End Region

#Region "HomeScreen  Events"

    ''' <summary>
    ''' Copies the Connect All check state into column 0 of every grid row, then updates the grid.
    ''' An empty grid skips the loop.
    ''' </summary>
    Private Sub CheckBoxConnectAll_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxConnectAll.MouseUp
        Dim bCheckBoxConnectAll As Boolean = CheckBoxConnectAll.Checked
        Try
            For i As Integer = 0 To DataGridViewTransducer.Rows.Count - 1
                DataGridViewTransducer.Rows(i).Cells(0).Value = bCheckBoxConnectAll
                DataGridViewTransducer.RefreshEdit()
            Next
            DataGridViewTransducer.Update()
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Hover handler for transducer grid cells, with row index N read as TransducerList(N). Header
    ''' cells (index -1) and hovers during auto discovery are ignored. It sets hover images for
    ''' columns 0 and 5, then the hand cursor, focus tracking and tooltips. While acquisition runs,
    ''' every tooltip is prefixed with the "FirstStopAcquisitionthen" text. Any exception, including
    ''' ToString on an empty cell Value, is logged and ends the handler.
    ''' </summary>
    Private Sub DataGridViewTransducer_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewTransducer.CellMouseEnter
        Dim bActiveTest As Boolean = False
        Dim chainImage As Bitmap
        Dim TestStatus As Common.LogStatus
        Try
            If e.RowIndex = -1 Or e.ColumnIndex = -1 Then
                Return
            End If

            If FormMain.IsAutoDiscoverInProgress Then
                Return
            End If
            ' Column 0 shows a coloured chain chosen by ConnStatus. A new Bitmap is built from the
            ' resource and its top-left pixel colour is made transparent, which makes that colour
            ' transparent across the whole image.
            If e.ColumnIndex = 0 And e.ColumnIndex = 0 Then
                chainImage = Nothing
                If FormMain.Common.TransducerList(e.RowIndex).ConnStatus Then
                    chainImage = New Bitmap(My.Resources.Color_ConChain)
                    chainImage.MakeTransparent(chainImage.GetPixel(0, 0))
                    DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = chainImage
                Else
                    chainImage = New Bitmap(My.Resources.Color_DisConChain)
                    chainImage.MakeTransparent(chainImage.GetPixel(0, 0))
                    DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = chainImage
                End If
            End If

            ' Marks the row active if any of its entries 0 to 15 reports an Active test. It runs
            ' for every column but is only used by the column 5 image.
            For i = 0 To 15
                TestStatus = FormMain.Common.TransducerList(e.RowIndex)(i).TestStatus
                If (TestStatus = Common.LogStatus.Active) Then
                    bActiveTest = True
                    Exit For
                End If
            Next

            Dim bitmaps As Bitmap
            bitmaps = Nothing
            ' Both branches of the acquisition check pick the same pair of bordered images, so
            ' only bActiveTest decides which one column 5 shows.
            If e.ColumnIndex = 5 Then

                If (FormMain.IsAcquisitionRunning) Then
                    If bActiveTest Then
                        bitmaps = My.Resources.TestStatus_highlight_border
                    Else
                        bitmaps = My.Resources.TestStatus_border

                    End If
                Else
                    If bActiveTest Then
                        bitmaps = My.Resources.TestStatus_highlight_border
                    Else
                        bitmaps = My.Resources.TestStatus_border

                    End If
                End If
                bitmaps.MakeTransparent(bitmaps.GetPixel(0, 0))
                DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = bitmaps
            End If
            ' Acquisition stopped: plain tooltips, and column 5 is repainted on entry.
            If Not FormMain.IsAcquisitionRunning Then

                ' Gives a hand cursor over actionable cells. Column 6 never gets one. Column 7
                ' gets one only when the row's model is neither 285 nor 288. Column 9
                ' gets one only when its cell text is non-empty.
                If (e.ColumnIndex = 0 Or e.ColumnIndex = 1 Or e.ColumnIndex = 2 Or e.ColumnIndex = 3 Or e.ColumnIndex = 4 Or e.ColumnIndex = 5 _
                    Or (e.ColumnIndex = 7 And (FormMain.Common.TransducerList(e.RowIndex).ModelNumber <> 285) And (FormMain.Common.TransducerList(e.RowIndex).ModelNumber <> 288)) Or e.ColumnIndex = 8 _
                    Or (e.ColumnIndex = 9 AndAlso (DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString() <> ""))) Then
                    ' Only the hover handler sets the hand cursor; CellMouseLeave puts the arrow
                    ' back.
                    DataGridViewTransducer.Cursor = Cursors.Hand
                End If

                ' The hovered cell stays recorded until CellMouseLeave resets both fields to -1.
                m_nCurrentFocusedRow = e.RowIndex
                m_nCurrentFocusedColumn = e.ColumnIndex

                If m_nCurrentFocusedColumn = 5 Then
                    ' Column 5 is invalidated so it repaints while it is the focused cell.
                    DataGridViewTransducer.InvalidateCell(m_nCurrentFocusedColumn, m_nCurrentFocusedRow)
                End If
                If e.ColumnIndex = 0 Then
                    If FormMain.Common.TransducerList(e.RowIndex).ConnStatus Then

                        DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("ClickToDisconnectTxt")

                    Else
                        DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("ClickToConnectTxt")
                    End If
                ElseIf e.ColumnIndex = 1 Then
                    DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("RightClickToEditTxt")
                ElseIf e.ColumnIndex = 2 Then

                    DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("SynchronizeToolTipTxt")
                ElseIf e.ColumnIndex = 3 Then

                    DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("ResetBatteryTxt")
                ElseIf e.ColumnIndex = 4 Then

                    DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("EraseMemoryTxt")

                ElseIf e.ColumnIndex = 5 Then

                    DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("ExtractDataTxt")

                ElseIf (e.ColumnIndex = 7) And (FormMain.Common.TransducerList(e.RowIndex).ModelNumber <> 285) And (FormMain.Common.TransducerList(e.RowIndex).ModelNumber <> 288) Then
                    ' Column 7 gets its tooltip only when the model check passes and the cell has
                    ' text.
                    If DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString() <> "" Then
                        DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("ConfigureFieldOffsetTxt")
                    End If
                ElseIf e.ColumnIndex = 8 Then
                    DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("ChangeTemperatureTxt")
                ElseIf e.ColumnIndex = 9 Then
                    If DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString() <> "" Then
                        DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("ConductivityToolTipTxt")
                    End If
                End If


            ElseIf e.RowIndex <> -1 And e.ColumnIndex <> -1 Then
                ' Acquisition running: same cursor rule and focus tracking as the stopped branch,
                ' but column 5 is not invalidated here.
                If (e.ColumnIndex = 0 Or e.ColumnIndex = 1 Or e.ColumnIndex = 2 Or e.ColumnIndex = 3 Or e.ColumnIndex = 4 Or e.ColumnIndex = 5 _
                    Or (e.ColumnIndex = 7 And (FormMain.Common.TransducerList(e.RowIndex).ModelNumber <> 285) And (FormMain.Common.TransducerList(e.RowIndex).ModelNumber <> 288)) Or e.ColumnIndex = 8 Or (e.ColumnIndex = 9 AndAlso (DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString() <> ""))) Then
                    DataGridViewTransducer.Cursor = Cursors.Hand
                End If

                m_nCurrentFocusedRow = e.RowIndex
                m_nCurrentFocusedColumn = e.ColumnIndex

                If m_nCurrentFocusedColumn = 5 Then
                End If
                If e.ColumnIndex = 0 Then
                    If FormMain.Common.TransducerList(e.RowIndex).ConnStatus Then

                        ' Each tooltip in this branch is the "FirstStopAcquisitionthen" string
                        ' joined directly to the normal action text, with no separator added.
                        DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("FirstStopAcquisitionthen") & LangDef.LoadString("ClickToDisconnectTxt")

                    Else
                        DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("FirstStopAcquisitionthen") & LangDef.LoadString("ClickToConnectTxt")
                    End If
                ElseIf e.ColumnIndex = 1 Then
                    DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("FirstStopAcquisitionthen") & LangDef.LoadString("RightClickToEditTxt")
                ElseIf e.ColumnIndex = 2 Then

                    DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("FirstStopAcquisitionthen") & LangDef.LoadString("SynchronizeToolTipTxt")
                ElseIf e.ColumnIndex = 3 Then

                    DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("FirstStopAcquisitionthen") & LangDef.LoadString("ResetBatteryTxt")
                ElseIf e.ColumnIndex = 4 Then

                    DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("FirstStopAcquisitionthen") & LangDef.LoadString("EraseMemoryTxt")

                ElseIf e.ColumnIndex = 5 Then

                    DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("FirstStopAcquisitionthen") & LangDef.LoadString("ExtractDataTxt")

                ElseIf e.ColumnIndex = 7 Then

                    ' Unlike the stopped branch, column 7 gets this tooltip on every row, whatever
                    ' its model number or cell text.
                    DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("FirstStopAcquisitionthen") & LangDef.LoadString("ConfigureFieldOffsetTxt")
                ElseIf e.ColumnIndex = 8 Then
                    DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("FirstStopAcquisitionthen") & LangDef.LoadString("ChangeTemperatureTxt")
                ElseIf e.ColumnIndex = 9 Then
                    ' The cell Value is compared to "" without ToString here, using Visual Basic's
                    ' implicit conversion.
                    If DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "" Then
                        DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = LangDef.LoadString("ConductivityToolTipTxt")
                    End If

                End If


            End If


        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Restores a cell after the pointer leaves it. During auto discovery nothing is touched, not
    ''' even the cursor. Otherwise the arrow cursor comes back even for header cells. A set
    ''' m_bClickToDisConnect is consumed here: it is cleared and the image, focus and tooltip reset
    ''' are skipped for this one leave.
    ''' </summary>
    Private Sub DataGridViewTransducer_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewTransducer.CellMouseLeave
        Dim chainImage As Bitmap
        Try
            If FormMain.IsAutoDiscoverInProgress Then
                Return
            End If
            DataGridViewTransducer.Cursor = Cursors.Arrow
            If (e.RowIndex = -1 Or e.ColumnIndex = -1) Then
                Return
            End If


            If FormMain.m_bClickToDisConnect = True Then
                FormMain.m_bClickToDisConnect = False

                Return
            End If


            chainImage = Nothing
            If e.ColumnIndex = 0 Then

                ' Column 0 goes back to its resting chain: the coloured MouseEnter image while
                ' acquisition runs, grey while stopped, with connected or disconnected chosen by
                ' ConnStatus.
                If FormMain.Common.TransducerList(e.RowIndex).ConnStatus Then
                    If FormMain.IsAcquisitionRunning Then

                        chainImage = New Bitmap(My.Resources.Color_ConMouseEnter)
                        chainImage.MakeTransparent(chainImage.GetPixel(0, 0))
                        DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = chainImage
                    Else
                        chainImage = New Bitmap(My.Resources.grey_ConChain)
                        chainImage.MakeTransparent(chainImage.GetPixel(0, 0))
                        DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = chainImage
                    End If
                Else
                    If FormMain.IsAcquisitionRunning Then
                        chainImage = New Bitmap(My.Resources.Color_DisConMouseEnter)
                        chainImage.MakeTransparent(chainImage.GetPixel(0, 0))
                        DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = chainImage
                    Else
                        chainImage = New Bitmap(My.Resources.grey_DisConChain)
                        chainImage.MakeTransparent(chainImage.GetPixel(0, 0))
                        DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = chainImage
                    End If
                End If
            End If

            ' Clears the focus recorded by CellMouseEnter; column 5 is then invalidated so it
            ' repaints without focus.
            m_nCurrentFocusedRow = -1
            m_nCurrentFocusedColumn = -1
            If e.ColumnIndex = 5 Then
                DataGridViewTransducer.InvalidateCell(e.ColumnIndex, e.RowIndex)
            End If

            If e.ColumnIndex = 1 Or e.ColumnIndex = 2 Or e.ColumnIndex = 3 Or e.ColumnIndex = 4 Or e.ColumnIndex = 5 _
            Or e.ColumnIndex = 8 Or e.ColumnIndex = 9 Then
                DataGridViewTransducer.Cursor = Cursors.Arrow
            End If
            ' The tooltip is cleared so the next hover sets text for the current connection and
            ' acquisition state.
            DataGridViewTransducer.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = ""

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)

        End Try
    End Sub

    ''' <summary>
    ''' True when the transducer clock is within 30 seconds of local DateTime.Now in either
    ''' direction. Transducer 10:00:00 against now 10:00:29.5 differs by 29.5 s and is True, while
    ''' exactly 30 s is False. If an exception occurs, the result stays False.
    ''' </summary>
    Public Function IsTransducerTimeSynchronized(ByVal StrXducerTime As DateTime) As Boolean
        Dim bIsSynchonized As Boolean = False
        Dim systime As DateTime = DateTime.Now
        Try
            Dim timeDiff As TimeSpan
            If (systime > StrXducerTime) Then
                timeDiff = systime.Subtract(StrXducerTime)
            Else
                timeDiff = StrXducerTime.Subtract(systime)
            End If

            If timeDiff.TotalSeconds < 30 Then
                bIsSynchonized = True
            Else
                bIsSynchonized = False
            End If

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)

        End Try
        Return bIsSynchonized
    End Function

    ''' <summary>
    ''' Each header picture sets its shared tooltip text on every mouse entry, loading the string
    ''' through LangDef at that moment.
    ''' </summary>
    Private Sub PictureBoxName_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxName.MouseEnter
        FormMain.IxriniaToolTip.SetToolTip(PictureBoxName, LangDef.LoadString("NameSLTxt"))
    End Sub

    Private Sub PictureBoxTime_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxTime.MouseEnter
        FormMain.IxriniaToolTip.SetToolTip(PictureBoxTime, LangDef.LoadString("TransducerTimeTxt"))
    End Sub

    Private Sub PictureBoxLevel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxLevel.MouseEnter
        FormMain.IxriniaToolTip.SetToolTip(PictureBoxLevel, LangDef.LoadString("LevelTxt"))
    End Sub

    Private Sub PictureBoxTemperature_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxTemperature.MouseEnter
        FormMain.IxriniaToolTip.SetToolTip(PictureBoxTemperature, LangDef.LoadString("TemperatureTxt"))
    End Sub

    Private Sub PictureBoxConductivity_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxConduct.MouseEnter
        FormMain.IxriniaToolTip.SetToolTip(PictureBoxConduct, LangDef.LoadString("ConductivityTxt"))
    End Sub

    Private Sub CheckBoxConnectAll_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxConnectAll.MouseEnter
        FormMain.IxriniaToolTip.SetToolTip(CheckBoxConnectAll, LangDef.LoadString("ConnDisAllTxt"))
    End Sub

#End Region

#End Region

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' The base parameters are kept and the extra extended style is ORed onto them.
            Dim parameter As CreateParams = MyBase.CreateParams
            parameter.ExStyle = parameter.ExStyle Or &H20 'WS_EX_TRANSPARENT
            Return parameter
        End Get
    End Property

    ''' <summary>
    ''' Without a background image, a rectangle is drawn with a transparent pen, which paints
    ''' nothing, and the base background fill is skipped. With an image, the base class paints it as
    ''' usual. Exceptions are logged and the paint call returns.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)

        Try
            If BackgroundImage Is Nothing Then
                pevent.Graphics.DrawRectangle(Pens.Transparent, pevent.ClipRectangle)
            Else
                MyBase.OnPaintBackground(pevent)
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub


End Class
