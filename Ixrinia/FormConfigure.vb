''' <summary>
''' Lets the user edit display and unit settings for each connected transducer in a grid, then save
''' them back to the main form's transducer lists. Inititialize builds a working list from the live
''' transducer list, fills the combo columns, and fills one row per connected transducer; column 13
''' holds that transducer's list index so later code can find it again. The cell click, edit and
''' combo handlers keep related columns consistent and track the current row, and
''' HighlightEditingRow colours that row yellow. Save copies the checked rows into the working list
''' through PopulateTempTransducerList and then calls FormMain.UpdateConfigParams.
''' SetConfigParamColumWidth rescales fonts, columns and the grid to the centre panel.
''' </summary>
Public Class FormConfigure

    ''' <summary>
    ''' Grid row that HighlightEditingRow last painted yellow; -1 means none. ButtonApplyToAll uses
    ''' it as the source row, and HighlightEditingRow skips repainting while it equals the current
    ''' row.
    ''' </summary>
    Private m_nLastEditedRowIndex As Integer = (-1)
    ''' <summary>
    ''' Row set by CellBeginEdit, CellEndEdit and nothing else. ComboBox_SelectedIndexChanged and
    ''' HighlightEditingRow index grid rows with it, so it must point to a real row before either
    ''' runs.
    ''' </summary>
    Private m_nCurrentlySelectedRowIndex As Integer = (-1)
    ''' <summary>
    ''' Column of the cell being edited or clicked; ComboBox_SelectedIndexChanged uses it to decide
    ''' which dependent cells to update.
    ''' </summary>
    Private m_nCurrentlySelectedColumnIndex As Integer = (-1)
    Private m_bCommandInProgress As Boolean = False

    'Grid modification for Jira issue #833
    Private Const GRID_COL_HEADER_HEIGHT As Integer = 40
    ''' <summary>
    ''' Base sizes in pixels for a centre panel of 771 by 415. SetConfigParamColumWidth multiplies
    ''' the heights by hfactor and the widths by wfactor.
    ''' </summary>
    Private Const GRID_ROW_HEIGHT As Integer = 18
    Private Const APPLYTO_COL_WIDTH As Integer = 20
    Private Const TRANSDUCER_COL_WIDTH As Integer = 60
    Private Const PRESSUREUNIT_COL_WIDTH As Integer = 68
    Private Const PRECISION_COL_WIDTH As Integer = 50
    Private Const FIELDOFFUNIT_COL_WIDTH As Integer = 68
    Private Const FIELDOFFSET_COL_WIDTH As Integer = 40
    Private Const TOC_COL_WIDTH As Integer = 40
    Private Const TEMPUNIT_COL_WIDTH As Integer = 70
    Private Const DISPCONDUCTIVITY_COL_WIDTH As Integer = 70
    Private Const CONDUCTIVITYUNIT_COL_WIDTH As Integer = 70
    Private Const SLEEPMODE_COL_WIDTH As Integer = 60
    Private Const USEROFFSET_COL_WIDTH As Integer = 60
    Private Const USERSLOPE_COL_WIDTH As Integer = 55
    Private Const TRANSDUCERID_COL_WIDTH As Integer = 80


    'Sets the list of available Level units, temperature units and conductivity units
    Private Sub InitControls()
        ' Only the combo columns' item lists are set here; their Items are cleared first so that
        ' calling Inititialize again does not add duplicate entries.
        Try
            Dim cellFieldOffSetUnits As DataGridViewComboBoxColumn
            Dim cellTempUnits As DataGridViewComboBoxColumn
            Dim cellLevelUnits As DataGridViewComboBoxColumn
            Dim cellConductivityUnits As DataGridViewComboBoxColumn
            Dim cellSleepModeEnable As DataGridViewComboBoxColumn
            Dim pressureUnitList As String()
            Dim conductivityUnitList As String()
            Dim sUnit As String
            Dim cUnit As String

            ' With no transducers there are no rows to select, so the select-all box starts
            ' unchecked.
            If FormMain.Common.TransducerList.Count = 0 Then CheckBoxApplyToAll.Checked = False

            ' Texts come from LangDef, so the items match the localized strings that
            ' PopulateConfigParamList puts in the cells and that FormMain later converts back to
            ' unit codes.
            pressureUnitList = New String() {LangDef.LoadString("ftH2OTxt"), LangDef.LoadString("psiTxt"), LangDef.LoadString("kPaTxt"), LangDef.LoadString("cmH2OTxt"), LangDef.LoadString("mH2OTxt"), LangDef.LoadString("mmH2OTxt"), LangDef.LoadString("UserUnitTxt")}

            conductivityUnitList = New String() {LangDef.LoadString("STxt"), LangDef.LoadString("SpcmTxt"), LangDef.LoadString("mSpcmTxt"), LangDef.LoadString("uSpcmTxt"), LangDef.LoadString("MohmcmTxt"), LangDef.LoadString("mgplTxt"), LangDef.LoadString("pptTxt")}

            ' Column positions are fixed: 2 pressure unit, 4 field offset unit, 9 conductivity
            ' unit, 10 sleep mode, and 7 temperature unit below. The same indices are used
            ' throughout the form.
            cellLevelUnits = DataGridViewConfigParam.Columns(2)
            cellFieldOffSetUnits = DataGridViewConfigParam.Columns(4)
            cellConductivityUnits = DataGridViewConfigParam.Columns(9)
            cellSleepModeEnable = DataGridViewConfigParam.Columns(10)
            cellLevelUnits.Items.Clear()
            cellFieldOffSetUnits.Items.Clear()

            ' One list feeds both the pressure unit and field offset unit columns, so
            ' ComboBox_SelectedIndexChanged can copy a field offset unit straight into the
            ' pressure unit cell.
            For Each sUnit In pressureUnitList
                cellLevelUnits.Items.Add(sUnit)
                cellFieldOffSetUnits.Items.Add(sUnit)
            Next

            cellConductivityUnits.Items.Clear()
            For Each cUnit In conductivityUnitList
                cellConductivityUnits.Items.Add(cUnit)
            Next

            ' Sleep mode is shown as enable or disable text rather than a checkbox.
            ' FormMain.IsSleepModeEnable turns the text back into a flag.
            cellSleepModeEnable.Items.Clear()
            cellSleepModeEnable.Items.Add(LangDef.LoadString("EnableTxt"))
            cellSleepModeEnable.Items.Add(LangDef.LoadString("DisableTxt"))

            cellTempUnits = DataGridViewConfigParam.Columns(7)
            cellTempUnits.Items.Clear()
            cellTempUnits.Items.Add(LangDef.LoadString("CelsiusTxt"))
            cellTempUnits.Items.Add(LangDef.LoadString("FahrenheitTxt"))

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from Common.TransducerList, adding a row only for connected transducers.
    ''' Because skipped transducers leave gaps, nRow counts grid rows separately from nIndex, and
    ''' nIndex is kept in cell 13.
    ''' </summary>
    Private Sub PopulateConfigParamList()
        Try
            Dim nRow As Integer
            Dim nIndex As Integer
            Dim SleepCell As DataGridViewCheckBoxCell
            Dim SleepCell1 As DataGridViewComboBoxCell
            Dim strSleementText As String
            Dim cellCount As DataGridViewTextBoxCell

            DataGridViewConfigParam.Rows.Clear()
            nRow = 0

            For nIndex = 0 To FormMain.Common.TransducerList.Count - 1
                If FormMain.Common.TransducerList(nIndex).Connected Then
                    ' Unused locals are reset for each row; the row's cells are reached through
                    ' Rows(nRow) instead.
                    SleepCell1 = Nothing
                    SleepCell = Nothing
                    cellCount = Nothing

                    DataGridViewConfigParam.Rows.Add()

                    ' Every new row starts selected in the apply column.
                    DataGridViewConfigParam.Rows(nRow).Cells(0).Value = True
                    DataGridViewConfigParam.Rows(nRow).Cells(1).Value = FormMain.Common.TransducerList(nIndex).TransducerName

                    DataGridViewConfigParam.Rows(nRow).Cells(2).Value = FormMain.GetPressureUnit(FormMain.Common.TransducerList(nIndex).Pressure.Unit)
                    DataGridViewConfigParam.Rows(nRow).Cells(3).Value = FormMain.Common.TransducerList(nIndex).Pressure.Precision.ToString
                    DataGridViewConfigParam.Rows(nRow).Cells(4).Value = FormMain.GetFieldOffsetUnit(FormMain.Common.TransducerList(nIndex).FieldOffset.Unit)
                    DataGridViewConfigParam.Rows(nRow).Cells(5).Value = FormMain.Common.TransducerList(nIndex).FieldOffset.Value.ToString

                    DataGridViewConfigParam.Rows(nRow).Cells(6).Value = FormMain.Common.TransducerList(nIndex).TOCEnabled
                    DataGridViewConfigParam.Rows(nRow).Cells(7).Value = FormMain.GetTemperatureUnit(FormMain.Common.TransducerList(nIndex).Temperature.Unit)
                    DataGridViewConfigParam.Rows(nRow).Cells(8).Value = FormMain.Common.TransducerList(nIndex).Conductivity.DisplayConductivity

                    ' Pressure unit code 9 locks the field offset unit, field offset value and TOC
                    ' cells of that row.
                    If FormMain.Common.TransducerList(nIndex).Pressure.Unit = 9 Then
                        DataGridViewConfigParam.Rows(nRow).Cells(4).ReadOnly = True
                        DataGridViewConfigParam.Rows(nRow).Cells(5).ReadOnly = True
                        DataGridViewConfigParam.Rows(nRow).Cells(6).ReadOnly = True
                    End If
                    ' Model 285 and 288 rows get pressure, precision, field offset and TOC locked
                    ' here, and the user offset and slope cells locked further down.
                    If ((FormMain.Common.TransducerList(nIndex).TransducerModelNumber = "285" Or FormMain.Common.TransducerList(nIndex).TransducerModelNumber = "288")) Then
                        DataGridViewConfigParam.Rows(nRow).Cells(2).ReadOnly = True
                        DataGridViewConfigParam.Rows(nRow).Cells(3).ReadOnly = True
                        DataGridViewConfigParam.Rows(nRow).Cells(4).ReadOnly = True
                        DataGridViewConfigParam.Rows(nRow).Cells(5).ReadOnly = True
                        DataGridViewConfigParam.Rows(nRow).Cells(6).ReadOnly = True
                    End If
                    ' Rows for transducers without conductivity support get both conductivity
                    ' cells locked. PopulateTempTransducerList still reads these cells on save.
                    If Not FormMain.Common.TransducerList(nIndex).SupportConductivity Then
                        DataGridViewConfigParam.Rows(nRow).Cells(8).ReadOnly = True
                        DataGridViewConfigParam.Rows(nRow).Cells(9).ReadOnly = True
                    End If

                    ' Stores the list index, not the row number. For example, if transducer 0 is
                    ' disconnected, grid row 0 holds "1" here.
                    DataGridViewConfigParam.Rows(nRow).Cells(13).Value = nIndex.ToString

                    DataGridViewConfigParam.Rows(nRow).Cells(9).Value = FormMain.GetConductivityUnit(FormMain.Common.TransducerList(nIndex).Conductivity.Unit)


                    'Populate cells for sleep mode
                    If (FormMain.Common.TransducerList(nIndex).SleepModeEnabled = True) Then
                        strSleementText = LangDef.LoadString("EnableTxt")
                    Else
                        strSleementText = LangDef.LoadString("DisableTxt")
                    End If
                    DataGridViewConfigParam.Rows(nRow).Cells(10).Value = strSleementText

                    DataGridViewConfigParam.Rows(nRow).Cells(11).Value = FormMain.Common.TransducerList(nIndex).UserUnit.Offset.ToString
                    DataGridViewConfigParam.Rows(nRow).Cells(12).Value = FormMain.Common.TransducerList(nIndex).UserUnit.Slope.ToString

                    If ((FormMain.Common.TransducerList(nIndex).TransducerModelNumber = "285" Or FormMain.Common.TransducerList(nIndex).TransducerModelNumber = "288")) Then
                        DataGridViewConfigParam.Rows(nRow).Cells(11).ReadOnly = True
                        DataGridViewConfigParam.Rows(nRow).Cells(12).ReadOnly = True
                    End If
                    ' Stripes follow the list index rather than the row number;
                    ' HighlightEditingRow repeats the same rule so it can restore the original
                    ' colours.
                    If nIndex Mod 2 = 0 Then
                        DataGridViewConfigParam.Rows(nRow).DefaultCellStyle.BackColor = Color.FromArgb(225, 244, 250)
                    Else
                        DataGridViewConfigParam.Rows(nRow).DefaultCellStyle.BackColor = Color.White
                    End If

                    nRow = nRow + 1
                End If
            Next

            ' Sizes the grid to fit 1 to 14 rows. More than 14 rows are capped at 14 visible rows,
            ' and zero rows leave the size unchanged. Example: a 40 pixel header, 18 pixel rows
            ' and 3 rows give 40 + 54 + 2 = 96.
            If If(DataGridViewConfigParam.Rows.Count <> 0, DataGridViewConfigParam.Rows.Count <= 14, False) Then
                DataGridViewConfigParam.Height = CType(DataGridViewConfigParam.ColumnHeadersHeight + (DataGridViewConfigParam.Rows(0).Height * DataGridViewConfigParam.Rows.Count) + 2, Integer)
                DataGridViewConfigParam.Width = 584
            ElseIf DataGridViewConfigParam.Rows.Count > 14 Then
                DataGridViewConfigParam.Height = CType(DataGridViewConfigParam.ColumnHeadersHeight + (DataGridViewConfigParam.Rows(0).Height * 14) + 2, Integer)
                DataGridViewConfigParam.Width = 590
            End If

            DataGridViewConfigParam.Refresh()

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub DataGridViewConfigParam_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewConfigParam.CellEndEdit
        Try

            ' Records the row so later combo or highlight calls act on the row whose edit just
            ' finished.
            m_nCurrentlySelectedRowIndex = e.RowIndex
        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    Private Sub DataGridViewConfigParam_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewConfigParam.CellValueChanged

    End Sub

    Private Sub DataGridViewConfigParam_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DataGridViewConfigParam.CellBeginEdit
        Try
            ' Captured before the editing control appears, so ComboBox_SelectedIndexChanged knows
            ' which row and column the committed choice belongs to.
            m_nCurrentlySelectedRowIndex = e.RowIndex
            m_nCurrentlySelectedColumnIndex = e.ColumnIndex
        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Pushes the select-all box's state into every row's apply cell. It runs on MouseClick, after
    ''' the box has already toggled, so Checked is the new state.
    ''' </summary>
    Private Sub CheckBoxApplyToAll_MouseClick(sender As Object, e As MouseEventArgs) Handles CheckBoxApplyToAll.MouseClick
        Try
            Dim SelectAllFlag As Boolean = CheckBoxApplyToAll.Checked
            For Each ConfigParamRow As DataGridViewRow In DataGridViewConfigParam.Rows
                ConfigParamRow.Cells(0).Value = SelectAllFlag
            Next
        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clicks on the header row (index -1) are ignored. For data rows this handler manages the user
    ''' offset and slope locks, and toggles the TOC and display conductivity checkboxes in code.
    ''' </summary>
    Private Sub DataGridViewConfigParam_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewConfigParam.CellClick
        Try
            Dim nFiledOfsettUnit As Integer
            If e.RowIndex <> -1 Then
                m_nCurrentlySelectedColumnIndex = e.ColumnIndex
                ' User offset and slope are locked for the whole column unless this row's pressure
                ' unit shows the user-unit text. The lock stays until a click lands in another
                ' column.
                If (e.ColumnIndex = 11 OrElse e.ColumnIndex = 12) Then
                    If DataGridViewConfigParam.Rows(e.RowIndex).Cells(2).Value <> LangDef.LoadString("UserUnitTxt") Then
                        DataGridViewConfigParam.Columns(e.ColumnIndex).ReadOnly = True
                    End If
                Else
                    ' Clicking any other column unlocks both user columns. RelockUserUnitCells
                    ' then puts back the per-row locks on 285 and 288 rows.
                    DataGridViewConfigParam.Columns(11).ReadOnly = False
                    DataGridViewConfigParam.Columns(12).ReadOnly = False
                    RelockUserUnitCells()
                End If
                ' TOC may only be toggled when FormMain.IsTOCAllowed accepts the row's pressure
                ' unit; otherwise the column is made read-only and the value is left alone.
                If e.ColumnIndex = 6 Then
                    If FormMain.IsTOCAllowed(DataGridViewConfigParam.Rows(e.RowIndex).Cells(2).Value) Then
                        DataGridViewConfigParam.Columns(6).ReadOnly = False
                        DataGridViewConfigParam.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Not (CType(DataGridViewConfigParam.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Boolean))
                    Else
                        DataGridViewConfigParam.Columns(6).ReadOnly = True
                    End If
                    ' A checked TOC forces the pressure unit to the user-unit text, locks it, and
                    ' sets the slope from the conversion coefficient of the field offset unit.
                    ' Unchecking copies the field offset unit back into the pressure unit cell.
                    If DataGridViewConfigParam.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue = True Then
                        DataGridViewConfigParam.Rows(e.RowIndex).Cells(2).Value = LangDef.LoadString("UserUnitTxt")
                        DataGridViewConfigParam.Rows(e.RowIndex).Cells(2).ReadOnly = True
                        nFiledOfsettUnit = FormMain.GetFieldOffsetUnitCode(DataGridViewConfigParam.Rows(e.RowIndex).Cells(4).Value)
                        DataGridViewConfigParam.Rows(e.RowIndex).Cells(12).Value = FormMain.GetConversionCoeffs(nFiledOfsettUnit).ToString()
                    Else
                        DataGridViewConfigParam.Rows(e.RowIndex).Cells(2).Value = DataGridViewConfigParam.Rows(e.RowIndex).Cells(4).Value
                    End If


                    ' Commits and redraws so the changed values show at once, then marks the row
                    ' as edited.
                    DataGridViewConfigParam.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)
                    DataGridViewConfigParam.RefreshEdit()
                    HighlightEditingRow()

                End If

                ' Display conductivity is toggled only on rows where it was left editable, meaning
                ' transducers that support conductivity.
                If (e.ColumnIndex = 8 And DataGridViewConfigParam.Rows(e.RowIndex).Cells(8).ReadOnly = False) Then
                    DataGridViewConfigParam.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Not (CType(DataGridViewConfigParam.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Boolean))
                    DataGridViewConfigParam.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)
                    DataGridViewConfigParam.RefreshEdit()
                    HighlightEditingRow()

                End If
            End If
        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Walks every grid row, finds its transducer through the index in cell 13, and locks user
    ''' offset and slope for model 285 or 288. This keeps those rows read-only after CellClick
    ''' unlocks the columns.
    ''' </summary>
    Private Sub RelockUserUnitCells()
        Dim sModel As String
        For Each row As DataGridViewRow In DataGridViewConfigParam.Rows
            sModel = FormMain.Common.TransducerList(Convert.ToInt32(row.Cells(13).Value)).TransducerModelNumber
            If sModel = "285" Or sModel = "288" Then
                row.Cells(11).ReadOnly = True
                row.Cells(12).ReadOnly = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' The grid shows one editing control per cell type each time editing starts. Removing the
    ''' handler before adding it keeps exactly one subscription instead of adding another on every
    ''' edit.
    ''' </summary>
    Private Sub DataGridViewConfigParam_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridViewConfigParam.EditingControlShowing
        Try
            If TypeOf (e.Control) Is ComboBox Then
                Dim comboBox As ComboBox = CType(e.Control, ComboBox)
                If comboBox IsNot Nothing Then
                    RemoveHandler comboBox.SelectionChangeCommitted, AddressOf ComboBox_SelectedIndexChanged
                    AddHandler comboBox.SelectionChangeCommitted, AddressOf ComboBox_SelectedIndexChanged
                End If


            ElseIf TypeOf (e.Control) Is TextBox Then
                Dim TextBox As TextBox = CType(e.Control, TextBox)
                If TextBox IsNot Nothing Then
                    RemoveHandler TextBox.TextChanged, AddressOf TextBox_TextChanged
                    AddHandler TextBox.TextChanged, AddressOf TextBox_TextChanged

                    ' Numeric key filtering is attached to every text cell being edited, not only
                    ' the number columns.
                    RemoveHandler TextBox.KeyPress, AddressOf CheckInputValue
                    AddHandler TextBox.KeyPress, AddressOf CheckInputValue
                End If
            End If

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the user commits a choice in any combo column. It commits the edit first so the
    ''' cell values reflect the choice, then applies the rules for column 2, 4 or 10 to the row
    ''' stored by CellBeginEdit.
    ''' </summary>
    Private Sub ComboBox_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim PressureText As String
        Try
            DataGridViewConfigParam.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)
            HighlightEditingRow()
            PressureText = DataGridViewConfigParam.Rows(m_nCurrentlySelectedRowIndex).Cells(2).EditedFormattedValue.ToString

            ' Choosing a pressure unit other than the user-unit text puts back the slope held in
            ' the working list, undoing any coefficient set from the TOC column.
            If m_nCurrentlySelectedColumnIndex = 2 Then
                If Not DataGridViewConfigParam.Rows(m_nCurrentlySelectedRowIndex).Cells(2).EditedFormattedValue.ToString = LangDef.LoadString("UserUnitTxt") Then
                    DataGridViewConfigParam.Rows(m_nCurrentlySelectedRowIndex).Cells(12).Value = FormMain.m_ConfigTransducerList(Convert.ToInt32(DataGridViewConfigParam.Rows(m_nCurrentlySelectedRowIndex).Cells(13).Value)).UserUnit.Slope.ToString
                End If


            End If
            ' A new field offset unit becomes the pressure unit, and TOC is cleared, matching the
            ' unchecked-TOC rule in CellClick.
            If m_nCurrentlySelectedColumnIndex = 4 Then
                DataGridViewConfigParam.Rows(m_nCurrentlySelectedRowIndex).Cells(2).Value = DataGridViewConfigParam.Rows(m_nCurrentlySelectedRowIndex).Cells(4).EditedFormattedValue
                DataGridViewConfigParam.Rows(m_nCurrentlySelectedRowIndex).Cells(6).Value = False
                DataGridViewConfigParam.Refresh()

            End If
            ' After a pressure unit change, TOC is forced off if the unit does not allow it;
            ' otherwise TOC goes back to the working list's value, not the value last shown in the
            ' grid.
            If m_nCurrentlySelectedColumnIndex = 2 Then
                If Not FormMain.IsTOCAllowed(DataGridViewConfigParam.Rows(m_nCurrentlySelectedRowIndex).Cells(2).EditedFormattedValue.ToString) Then
                    DataGridViewConfigParam.Rows(m_nCurrentlySelectedRowIndex).Cells(6).Value = False
                Else
                    DataGridViewConfigParam.Rows(m_nCurrentlySelectedRowIndex).Cells(6).Value = FormMain.m_ConfigTransducerList(Convert.ToInt32(DataGridViewConfigParam.Rows(m_nCurrentlySelectedRowIndex).Cells(13).Value)).TOCEnabled
                End If
            End If
            ' Choosing disable shows a fatal-level warning in the status bar; choosing enable
            ' clears the status text.
            If m_nCurrentlySelectedColumnIndex = 10 Then
                If Not FormMain.IsSleepModeEnable(DataGridViewConfigParam.Rows(m_nCurrentlySelectedRowIndex).Cells(10).EditedFormattedValue.ToString) Then
                    FormMain.SetStatusBarText("WARNING!!! – External power should be connected if disabling sleep mode, ", FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                Else
                    FormMain.SetStatusBarText("", FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
                End If
            End If
        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Any typing in a text cell marks the current row as edited.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        Try
            HighlightEditingRow()

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Restores the stripe colours by walking connected transducers in the same order as
    ''' PopulateConfigParamList, then paints the current row yellow. It returns at once when the
    ''' current row is already the highlighted one, so the restriping runs only on a change of row.
    ''' </summary>
    Private Sub HighlightEditingRow()
        Try
            Dim nRow As Integer
            Dim nIndex As Integer

            If (m_nCurrentlySelectedRowIndex = m_nLastEditedRowIndex) Then Return

            nRow = 0
            For nIndex = 0 To FormMain.Common.TransducerList.Count - 1
                If FormMain.Common.TransducerList(nIndex).Connected Then

                    If nIndex Mod 2 = 0 Then
                        DataGridViewConfigParam.Rows(nRow).DefaultCellStyle.BackColor = Color.FromArgb(225, 244, 250)
                    Else
                        DataGridViewConfigParam.Rows(nRow).DefaultCellStyle.BackColor = Color.White
                    End If
                    nRow = nRow + 1
                End If
            Next

            DataGridViewConfigParam.Rows(m_nCurrentlySelectedRowIndex).DefaultCellStyle.BackColor = Color.Yellow
            ' Recorded so ButtonApplyToAll knows which row to copy from.
            m_nLastEditedRowIndex = m_nCurrentlySelectedRowIndex
            ' Apply-to-all needs at least two transducers in the list; a disconnected transducer
            ' still counts toward this total.
            If FormMain.Common.TransducerList.Count < 2 Then
                ButtonApplyToAll.Enabled = False
            Else
                ButtonApplyToAll.Enabled = True
            End If
        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the grid back into FormMain.m_ConfigTransducerList. It skips rows whose apply cell is
    ''' unchecked and rows whose transducer is not connected. Each nested setting is read into a
    ''' local, changed, and assigned back, and the whole transducer is then stored at its index.
    ''' </summary>
    Private Sub PopulateTempTransducerList()

        Dim nTransiceIndex As Integer
        Dim nRow As Integer
        Dim ConfigParamRow As DataGridViewRow
        Dim conductivity As Common.Conductivity
        Dim fieldOff As Common.FieldOffset
        Dim pressure As Common.Pressure
        Dim temp As Common.Temperature
        Dim transducer As Common.Transducer
        Dim uUnit As Common.UserUnit

        Try
            For nRow = 0 To DataGridViewConfigParam.Rows.Count - 1
                ConfigParamRow = DataGridViewConfigParam.Rows(nRow)
                ' The Parse calls throw on a blank or non-numeric cell. The Catch below then logs
                ' it and passes it on, so Save stops before anything is sent.
                nTransiceIndex = System.Int32.Parse(ConfigParamRow.Cells(13).Value)
                If Not ConfigParamRow.Cells(0).Value = False Then

                    If FormMain.m_ConfigTransducerList(nTransiceIndex).Connected Then
                        transducer = FormMain.m_ConfigTransducerList(nTransiceIndex)

                        pressure = transducer.Pressure
                        ' Unit texts become codes through FormMain helpers, the reverse of the
                        ' Get...Unit calls used when filling the grid.
                        pressure.Unit = FormMain.GetPressureUnitCode(ConfigParamRow.Cells(2).Value)
                        pressure.Precision = System.Int32.Parse(ConfigParamRow.Cells(3).Value)
                        transducer.Pressure = pressure

                        fieldOff = transducer.FieldOffset
                        fieldOff.Unit = FormMain.GetFieldOffsetUnitCode(ConfigParamRow.Cells(4).Value)
                        fieldOff.Value = System.Double.Parse(ConfigParamRow.Cells(5).Value)
                        transducer.FieldOffset = fieldOff

                        transducer.TOCEnabled = ConfigParamRow.Cells(6).Value
                        temp = transducer.Temperature
                        temp.Unit = FormMain.GetTemperatureUnitCode(ConfigParamRow.Cells(7).Value)
                        transducer.Temperature = temp

                        conductivity = transducer.Conductivity
                        conductivity.Unit = FormMain.GetConductivityUnitCode(ConfigParamRow.Cells(9).Value)
                        conductivity.DisplayConductivity = ConfigParamRow.Cells(8).Value
                        transducer.Conductivity = conductivity

                        ' Home screen conductivity is updated only for transducers that support
                        ' conductivity. The support flag is read from Common.TransducerList, not
                        ' from the working list.
                        If FormMain.Common.TransducerList(nTransiceIndex).SupportConductivity = True And conductivity.DisplayConductivity = False Then
                            HomeScreen.SetConductivity(nTransiceIndex, False)
                            HomeScreen.UpdateListViewConductivity(nTransiceIndex, False)
                        ElseIf FormMain.Common.TransducerList(nTransiceIndex).SupportConductivity = True And conductivity.DisplayConductivity = True Then
                            HomeScreen.SetConductivity(nTransiceIndex, True)
                            HomeScreen.UpdateListViewConductivity(nTransiceIndex, True)
                        End If

                        transducer.SleepModeEnabled = FormMain.IsSleepModeEnable(ConfigParamRow.Cells(10).Value)
                        ' User offset and slope are saved only when the chosen pressure unit code
                        ' is 9; otherwise the transducer keeps its stored values.
                        If transducer.Pressure.Unit = 9 Then
                            uUnit = transducer.UserUnit
                            uUnit.Offset = System.Double.Parse(ConfigParamRow.Cells(11).Value)
                            uUnit.Slope = System.Double.Parse(ConfigParamRow.Cells(12).Value)
                            transducer.UserUnit = uUnit
                        End If

                        FormMain.m_ConfigTransducerList(nTransiceIndex) = transducer
                    End If
                End If
            Next

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Copies columns 2 to 12 from the source row into every row, including the source itself,
    ''' skipping read-only cells so locked settings stay unchanged. Each row is then painted yellow
    ''' as edited. Name, apply flag and index are never copied. A source of -1, meaning nothing
    ''' edited yet, does nothing.
    ''' </summary>
    Private Sub ApplyToAllTransducers(nRowIndex As Integer)
        Dim ConfigParamRow As DataGridViewRow

        Dim colIndex As Integer

        Try
            If (nRowIndex = (-1)) Then Return
            For Each ConfigParamRow In DataGridViewConfigParam.Rows
                For colIndex = 2 To 12
                    If ConfigParamRow.Cells(colIndex).ReadOnly = False Then
                        ConfigParamRow.Cells(colIndex).Value = DataGridViewConfigParam.Rows(nRowIndex).Cells(colIndex).Value
                    End If
                Next
                ConfigParamRow.DefaultCellStyle.BackColor = Color.Yellow

            Next
            ' Both indices are reset so the next edit counts as a new row, and HighlightEditingRow
            ' restripes instead of keeping every row yellow.
            m_nLastEditedRowIndex = (-1)
            m_nCurrentlySelectedRowIndex = (-1)

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    Private Sub ButtonApplyToAll_Click(sender As Object, e As EventArgs) Handles ButtonApplyToAll.Click
        Dim nDialogResult As DialogResult

        Try

            ' Commits any open edit before asking, so the source row holds the value just typed.
            DataGridViewConfigParam.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)
            nDialogResult = FormMessage.ShowMessageBox(LangDef.LoadString("RUSureTxt"), LangDef.LoadString("ConfirmTxt"), LangDef.LoadString("YesTxt"), LangDef.LoadString("NoTxt"), True, "")
            If nDialogResult = Windows.Forms.DialogResult.OK Then

                ApplyToAllTransducers(m_nLastEditedRowIndex)
            End If

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' On load, the working list and grid are built first so the sizing step can set row heights on
    ''' the new rows.
    ''' </summary>
    Private Sub FormConfigure_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            Inititialize()
            SetConfigParamColumWidth()
            FormMain.Common.ChildScreenBaseLocationAndSize.Clear()
            FormMain.ChangeScreenbutton()

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Public so the form can be refreshed from outside. The working list is a new list built from
    ''' the live one, so storing a transducer back at an index in PopulateTempTransducerList does
    ''' not replace entries of Common.TransducerList. The indices are reset last because filling the
    ''' grid can fire the cell events.
    ''' </summary>
    Public Sub Inititialize()
        Try

            FormMain.m_ConfigTransducerList = New List(Of Common.Transducer)(FormMain.Common.TransducerList.ToArray)
            InitControls()
            PopulateConfigParamList()
            m_nCurrentlySelectedRowIndex = (-1)
            m_nCurrentlySelectedColumnIndex = (-1)
            m_nLastEditedRowIndex = (-1)

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Save steps run in order: commit the open edit, write the grid into the working list, show
    ''' status, then push with UpdateConfigParams. If a parse fails, PopulateTempTransducerList
    ''' rethrows, so the Catch here logs it and none of the later steps run.
    ''' </summary>
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        Try
            DataGridViewConfigParam.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)
            PopulateTempTransducerList()
            FormMain.SetStatusBarText(LangDef.LoadString("CofigEnggUnitTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
            FormWait.ShowWaitDialog()
            FormMain.UpdateConfigParams()
            SetConfigParamColumWidth()
            FormMainContainer.ClearContainer()
            FormMain.SetTabViewBackImage(0)
            ' Unless the graph screen is active, the form returns to the home screen, and the list
            ' view button is disabled when more than four transducers exist.
            If Not FormMain.eScreenType = FormMain.ScreenType.Graph_Screen Then
                FormMain.eScreenType = FormMain.ScreenType.Home_Screen
                If (FormMain.Common.TransducerList.Count > 4) Then
                    FormMain.ButtonListView.Enabled = False
                Else
                    FormMain.ButtonListView.Enabled = True
                End If
            End If
            FormMain.SendMCommandsForLTCData(True, True) ' Bug1357 disble live log msg and send M3 command
            FormMain.ShowHomeScreen()
            FormMain.ManageViewAndGraphButton()

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without saving. Grid edits are not written to the working list or pushed, and the
    ''' status text is cleared before showing the home screen.
    ''' </summary>
    Private Sub PictureBoxClose_Click(sender As Object, e As EventArgs) Handles PictureBoxClose.Click
        Try

            FormMainContainer.ClearContainer()
            FormMain.SetTabViewBackImage(0)
            If Not FormMain.eScreenType = FormMain.ScreenType.Graph_Screen Then
                FormMain.eScreenType = FormMain.ScreenType.Home_Screen
                If FormMain.Common.TransducerList.Count > 4 Then
                    FormMain.ButtonListView.Enabled = False
                Else
                    FormMain.ButtonListView.Enabled = True
                End If
            End If
            FormMain.SetStatusBarText("", FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
            FormMain.ShowHomeScreen()
            FormMain.ManageViewAndGraphButton()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the select-all box in line with the apply column. At mouse-up the clicked cell still
    ''' holds its value from before the click, so Not gives its new state. Example: three checked
    ''' rows, click row 1 to uncheck; the box becomes Not True, which is False. Any other unchecked
    ''' row also forces it off.
    ''' </summary>
    Private Sub DataGridViewConfigParam_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridViewConfigParam.CellMouseUp
        Try
            Dim nRowIndex As Integer
            Dim row As DataGridViewRow

            If e.RowIndex > -1 AndAlso e.ColumnIndex = 0 Then
                CheckBoxApplyToAll.Checked = Not DataGridViewConfigParam.Rows(e.RowIndex).Cells(0).Value

                For nRowIndex = 0 To DataGridViewConfigParam.Rows.Count - 1
                    row = DataGridViewConfigParam.Rows(nRowIndex)
                    If row.Cells(0).Value = False And nRowIndex <> e.RowIndex Then
                        CheckBoxApplyToAll.Checked = False
                        Exit For
                    End If
                Next
                ' Commits the checkbox so its Value holds the new state for
                ' PopulateTempTransducerList and later checks.
                DataGridViewConfigParam.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Lets through digits, backspace, '.' and '-' and blocks every other key. Where and how often
    ''' '.' or '-' appear is not checked here; the numeric form is checked when Save parses the
    ''' cells.
    ''' </summary>
    Private Sub CheckInputValue(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try


            'Accept only numeric input
            If (e.KeyChar < "0" OrElse e.KeyChar > "9") Then
                'Backspace allowed
                If (e.KeyChar <> ChrW(8)) AndAlso Not (e.KeyChar = ".") AndAlso Not (e.KeyChar = "-") Then
                    e.Handled = True
                End If
            End If

        Catch ex As Exception


            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Scales the grid to the main form's centre panel against a design size of 771 by 415. Fonts
    ''' use the smaller scale factor so text fits in both directions. Example: a 1542 by 415 panel
    ''' gives wfactor 2 and hfactor 1, so fonts stay at 8 points.
    ''' </summary>
    Public Sub SetConfigParamColumWidth()
        Try
            Dim FHeaderFont As Font
            Dim nRow As Integer
            Dim hfactor As Double

            Dim newfontsize As Single
            Dim cellFontsize As Single

            Dim wfactor As Double
            Dim nTotExpFiledrowWidth As Integer

            wfactor = (FormMain.PanelCenter.Width) / (771)
            hfactor = (FormMain.PanelCenter.Height) / (415)
            ' While the main window is minimized the panel size is not used; the factors stored in
            ' Common are used instead.
            If FormMain.WindowState = FormWindowState.Minimized Then
                wfactor = FormMain.Common.m_Wfactor
                hfactor = FormMain.Common.m_Hfactor
            End If

            'Calculating the total column width of the grid

            nTotExpFiledrowWidth = 0
            cellFontsize = DataGridViewConfigParam.RowsDefaultCellStyle.Font.Size
            If wfactor < hfactor Then
                newfontsize = CSng(8 * wfactor)
                cellFontsize = CSng(8 * wfactor)
            Else
                newfontsize = CSng(8 * hfactor)
                cellFontsize = CSng(8 * hfactor)
            End If

            FHeaderFont = New Font("Calibri", newfontsize, FontStyle.Regular)
            DataGridViewConfigParam.ColumnHeadersDefaultCellStyle.Font = FHeaderFont
            DataGridViewConfigParam.RowsDefaultCellStyle.Font = New Font("Calibri", cellFontsize, FontStyle.Regular)
            DataGridViewConfigParam.ColumnHeadersHeight = CType((GRID_COL_HEADER_HEIGHT * hfactor), Integer)

            DataGridViewConfigParam.ColumnHeadersDefaultCellStyle.Font = FHeaderFont
            DataGridViewConfigParam.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            'Setting the different Columns Width
            DataGridViewConfigParam.Columns(0).Width = CType(Math.Floor(APPLYTO_COL_WIDTH * wfactor), Integer)
            nTotExpFiledrowWidth = nTotExpFiledrowWidth + DataGridViewConfigParam.Columns(0).Width
            DataGridViewConfigParam.Columns(1).Width = CType(Math.Floor(TRANSDUCER_COL_WIDTH * wfactor), Integer)
            nTotExpFiledrowWidth = nTotExpFiledrowWidth + DataGridViewConfigParam.Columns(1).Width
            DataGridViewConfigParam.Columns(2).Width = CType(Math.Floor(PRESSUREUNIT_COL_WIDTH * wfactor), Integer)
            nTotExpFiledrowWidth = nTotExpFiledrowWidth + DataGridViewConfigParam.Columns(2).Width
            DataGridViewConfigParam.Columns(3).Width = CType(Math.Floor(PRECISION_COL_WIDTH * wfactor), Integer)
            nTotExpFiledrowWidth = nTotExpFiledrowWidth + DataGridViewConfigParam.Columns(3).Width
            DataGridViewConfigParam.Columns(4).Width = CType(Math.Floor(FIELDOFFUNIT_COL_WIDTH * wfactor), Integer)
            nTotExpFiledrowWidth = nTotExpFiledrowWidth + DataGridViewConfigParam.Columns(4).Width
            DataGridViewConfigParam.Columns(5).Width = CType(Math.Floor(FIELDOFFSET_COL_WIDTH * wfactor), Integer)
            nTotExpFiledrowWidth = nTotExpFiledrowWidth + DataGridViewConfigParam.Columns(5).Width

            DataGridViewConfigParam.Columns(6).Width = CType(Math.Floor(TOC_COL_WIDTH * wfactor), Integer)
            DataGridViewConfigParam.Columns(7).Width = CType(Math.Floor(TEMPUNIT_COL_WIDTH * wfactor), Integer)
            nTotExpFiledrowWidth = nTotExpFiledrowWidth + DataGridViewConfigParam.Columns(7).Width
            DataGridViewConfigParam.Columns(8).Width = CType(Math.Floor(DISPCONDUCTIVITY_COL_WIDTH * wfactor), Integer)
            nTotExpFiledrowWidth = nTotExpFiledrowWidth + DataGridViewConfigParam.Columns(8).Width
            DataGridViewConfigParam.Columns(9).Width = CType(Math.Floor(CONDUCTIVITYUNIT_COL_WIDTH * wfactor), Integer)
            nTotExpFiledrowWidth = nTotExpFiledrowWidth + DataGridViewConfigParam.Columns(9).Width
            DataGridViewConfigParam.Columns(10).Width = CType(Math.Floor(SLEEPMODE_COL_WIDTH * wfactor), Integer)
            nTotExpFiledrowWidth = nTotExpFiledrowWidth + DataGridViewConfigParam.Columns(10).Width
            DataGridViewConfigParam.Columns(11).Width = CType(Math.Floor(USEROFFSET_COL_WIDTH * wfactor), Integer)
            nTotExpFiledrowWidth = nTotExpFiledrowWidth + DataGridViewConfigParam.Columns(11).Width
            DataGridViewConfigParam.Columns(12).Width = CType(Math.Floor(USERSLOPE_COL_WIDTH * wfactor), Integer)
            nTotExpFiledrowWidth = nTotExpFiledrowWidth + DataGridViewConfigParam.Columns(12).Width

            ' Rows must be resized before the height calculation below, which reads
            ' Rows(0).Height.
            For nRow = 0 To DataGridViewConfigParam.Rows.Count - 1
                DataGridViewConfigParam.Rows(nRow).Height = CType(GRID_ROW_HEIGHT * hfactor, Integer)
            Next

            'set the grid hight and width according to rows and column counts'
            If If(DataGridViewConfigParam.Rows.Count <> 0, DataGridViewConfigParam.Rows.Count <= 16, False) Then
                DataGridViewConfigParam.Height = CType(DataGridViewConfigParam.ColumnHeadersHeight + (DataGridViewConfigParam.Rows(0).Height * DataGridViewConfigParam.Rows.Count) + 2, Integer)
                DataGridViewConfigParam.Width = CType(nTotExpFiledrowWidth + 4, Integer)
            ElseIf DataGridViewConfigParam.Rows.Count > 12 Then
                DataGridViewConfigParam.Height = CType(DataGridViewConfigParam.ColumnHeadersHeight + (DataGridViewConfigParam.Rows(0).Height * 15) + 2, Integer)
                DataGridViewConfigParam.Width = CType(nTotExpFiledrowWidth + 4, Integer)
            ElseIf DataGridViewConfigParam.Rows.Count = 0 Then
                DataGridViewConfigParam.Height = CType(DataGridViewConfigParam.ColumnHeadersHeight + 2, Integer)
                DataGridViewConfigParam.Width = CType(nTotExpFiledrowWidth + 4, Integer)
            End If
            ' Centres the grid in the group box and puts the select-all box over the centre of
            ' column 0.
            DataGridViewConfigParam.Left = CType(((Me.IxriniaGroupBoxConfigOption.Width / 2) - DataGridViewConfigParam.Width / 2), Integer)
            CheckBoxApplyToAll.Left = DataGridViewConfigParam.Left + DataGridViewConfigParam.Columns(0).Width / 2 - CheckBoxApplyToAll.Width / 2
            DataGridViewConfigParam.Refresh()
        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub

    Private Sub DataGridViewConfigParam_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridViewConfigParam.CellMouseMove

    End Sub
End Class
