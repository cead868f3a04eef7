Imports System.Globalization

''' <summary>
''' Solution calibration of a conductivity transducer. The probe is put in up to
''' FormMain.m_nCalibrationPoints standard solutions in rising conductivity; for each one the
''' user reads the point (conductance in S and temperature) and then enters the solution's
''' conductivity in µS/cm at that temperature. From the points a cell constant and an intercept
''' are worked out for each segment, and Calibrate writes them to the transducer (XSW). The
''' transducer's calibration log (XRSWL) is shown below.
''' </summary>
Public Class FormCondCalibration

    Public m_nTransducerIndex As Integer

    ''' <summary>
    ''' Points read so far. Points are read in order, so points 1 to m_nPointsRead hold readings.
    ''' </summary>
    Private m_nPointsRead As Integer

    Private Sub FormCondCalibration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ColumnSolution.HeaderText = LangDef.LoadString("ConductivityTxt") & " (" & LangDef.LoadString("uSpcmTxt") & ")"
            ColumnTemperature.HeaderText = LangDef.LoadString("TemperatureTxt") & " (" & LangDef.LoadString("CelsiusTxt") & ")"
            ButtonReadLog.Text = LangDef.LoadString("LogTxt")
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each time the form is shown it starts a new calibration with empty points.
    ''' </summary>
    Private Sub FormCondCalibration_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            If Me.Visible = False Then
                Exit Sub
            End If
            LabelTransducerName.Text = FormMain.Common.TransducerList(m_nTransducerIndex).TransducerName
            m_nPointsRead = 0
            DataGridViewCalibration.Rows.Clear()
            For nPoint As Integer = 1 To FormMain.m_nCalibrationPoints
                DataGridViewCalibration.Rows.Add(nPoint.ToString())
            Next
            DataGridViewLog.Rows.Clear()
            ButtonCalibrate.Enabled = False
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Called through FormMain when the reading of point FormMain.m_nSelectedCalibPoint has
    ''' arrived. bUpdate shows the reading and lets the user enter the solution value for that
    ''' point; bCalculate works out the cell constants again.
    ''' </summary>
    Public Sub PermituserToInputValues(ByVal bUpdate As Boolean, ByVal bCalculate As Boolean)
        Try
            If bUpdate = True Then
                Dim nRow As Integer = FormMain.m_nSelectedCalibPoint - 1
                If nRow >= 0 AndAlso nRow < DataGridViewCalibration.Rows.Count Then
                    Dim rowPoint As DataGridViewRow = DataGridViewCalibration.Rows(nRow)
                    rowPoint.Cells(ColumnTemperature.Index).Value = FormMain.m_aConductivityTemp(nRow).ToString("0.00")
                    rowPoint.Cells(ColumnConductance.Index).Value = FormMain.m_CalibrationDataList(nRow).m_aConductanceData.ToString("0.000000")
                    m_nPointsRead = Math.Max(m_nPointsRead, nRow + 1)

                    DataGridViewCalibration.CurrentCell = rowPoint.Cells(ColumnSolution.Index)
                End If
            End If

            If bCalculate = True Then
                CalculateCellConstants()
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each point i gets the line through it and the point before (the origin for the first):
    ''' cell constant k = (c(i) - c(i-1)) / (g(i) - g(i-1)) and intercept a0 = c(i) - k * g(i),
    ''' with c the solution conductivity in S/cm and g the conductance in S. For example 1413
    ''' µS/cm read as 0.001413 S gives k = 1.0 /cm and a0 = 0. Calibrate is allowed only when
    ''' every read point has a solution value and the conductances rise.
    ''' </summary>
    Private Sub CalculateCellConstants()
        Dim bValid As Boolean = (m_nPointsRead > 0)
        Dim dPrevConductivity As Double = 0
        Dim dPrevConductance As Double = 0

        For nPoint As Integer = 0 To m_nPointsRead - 1
            Dim objData As Common.CalibrationData = FormMain.m_CalibrationDataList(nPoint)
            Dim dConductivity As Double = objData.m_aRawUserInput * 0.000001
            Dim rowPoint As DataGridViewRow = DataGridViewCalibration.Rows(nPoint)

            If objData.m_aRawUserInput <= 0 OrElse objData.m_aConductanceData <= dPrevConductance Then
                bValid = False
                FormMain.m_aCellConstants(nPoint) = 0
                FormMain.m_aIntercepts(nPoint) = 0
                rowPoint.Cells(ColumnCellConstant.Index).Value = ""
                rowPoint.Cells(ColumnIntercept.Index).Value = ""
            Else
                Dim dCellConstant As Double = (dConductivity - dPrevConductivity) / (objData.m_aConductanceData - dPrevConductance)
                FormMain.m_aCellConstants(nPoint) = dCellConstant
                FormMain.m_aIntercepts(nPoint) = dConductivity - dCellConstant * objData.m_aConductanceData
                rowPoint.Cells(ColumnCellConstant.Index).Value = dCellConstant.ToString("0.000000")
                rowPoint.Cells(ColumnIntercept.Index).Value = FormMain.m_aIntercepts(nPoint).ToString("0.000000")
            End If

            dPrevConductivity = dConductivity
            dPrevConductance = objData.m_aConductanceData
        Next

        ButtonCalibrate.Enabled = bValid
    End Sub

    ''' <summary>
    ''' A solution value can be entered only for a point that has been read.
    ''' </summary>
    Private Sub DataGridViewCalibration_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridViewCalibration.CellBeginEdit
        If e.RowIndex >= m_nPointsRead Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Stores the solution value the user typed for a read point. Text that is not a number
    ''' clears it.
    ''' </summary>
    Private Sub DataGridViewCalibration_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewCalibration.CellEndEdit
        Try
            If e.ColumnIndex <> ColumnSolution.Index Then
                Exit Sub
            End If
            Dim dValue As Double = 0
            Dim objCell As DataGridViewCell = DataGridViewCalibration.Rows(e.RowIndex).Cells(e.ColumnIndex)
            If objCell.Value Is Nothing OrElse Not Double.TryParse(objCell.Value.ToString(), dValue) Then
                objCell.Value = ""
                dValue = 0
            End If
            Dim objData As Common.CalibrationData = FormMain.m_CalibrationDataList(e.RowIndex)
            objData.m_aRawUserInput = dValue
            FormMain.m_CalibrationDataList(e.RowIndex) = objData

            PermituserToInputValues(False, True)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the selected point, or the next unread one when a later row is selected. The reply
    ''' comes back through FormMain as PermituserToInputValues(True, True).
    ''' </summary>
    Private Sub ButtonRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRead.Click
        Try
            Dim nRow As Integer = m_nPointsRead
            If DataGridViewCalibration.CurrentCell IsNot Nothing AndAlso DataGridViewCalibration.CurrentCell.RowIndex < m_nPointsRead Then
                nRow = DataGridViewCalibration.CurrentCell.RowIndex
            End If
            If nRow >= FormMain.m_nCalibrationPoints Then
                Exit Sub
            End If

            FormMain.m_nSelectedCalibPoint = nRow + 1
            Me.Enabled = False
            FormMain.ReadConductanceData(m_nTransducerIndex)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
        FormWait.CloseWaitDialog()
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes the cell constants and intercepts of the read points to the transducer; the
    ''' remaining points are written as zero. The log is read again to show the new entry.
    ''' </summary>
    Private Sub ButtonCalibrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCalibrate.Click
        Try
            Me.Enabled = False
            FormWait.ShowWaitDialog()
            ' DownloadCellConstAndOffsetDatatoXducer sends values for the points below
            ' m_nSelectedCalibPoint.
            FormMain.m_nSelectedCalibPoint = m_nPointsRead
            FormMain.DownloadCellConstAndOffsetDatatoXducer(m_nTransducerIndex)
            FormWait.CloseWaitDialog()
            FormMain.SetStatusBarText(FormMain.Common.TransducerList(m_nTransducerIndex).TransducerName & ": calibration written", FormMain.StatusBarAlarmLevel.AlarmLevel_Information)

            ReadCalibrationLog()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
            FormWait.CloseWaitDialog()
        End Try
        Me.Enabled = True
    End Sub

    Private Sub ButtonReadLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReadLog.Click
        ReadCalibrationLog()
    End Sub

    ''' <summary>
    ''' Reads how many calibrations the transducer has logged, then the date and the points
    ''' (conductance, intercept, cell constant) of each, and lists the points that were used.
    ''' The transducer numbers its logs from 1 and their points from 0, as it was sent them.
    ''' </summary>
    Private Sub ReadCalibrationLog()
        Try
            Me.Enabled = False
            FormMain.ReadConductivityCalLogNumber(m_nTransducerIndex)
            FormMain.InitialiseCalLogInfo()

            Dim nLogCount As Integer = Math.Min(FormMain.m_CondCalLogNumber, FormMain.m_CalLogInfoList.Length)
            For nLog As Integer = 0 To nLogCount - 1
                FormMain.m_CurrentLogNoIndex = nLog
                FormMain.ReadCondCalLogDateTime(m_nTransducerIndex, nLog + 1)
                For nPoint As Integer = 0 To FormMain.m_CalLogInfoList(nLog).strCalPoints.GetLength(0) - 1
                    FormMain.m_CurrentCalPointIndex = nPoint
                    FormMain.ReadCondCalPointLog(m_nTransducerIndex, nLog + 1, nPoint)
                Next
            Next
            FormWait.CloseWaitDialog()

            DataGridViewLog.Rows.Clear()
            For nLog As Integer = 0 To nLogCount - 1
                Dim objLog As FormMain.CalLogInfo = FormMain.m_CalLogInfoList(nLog)
                For nPoint As Integer = 0 To objLog.strCalPoints.GetLength(0) - 1
                    ' A point written as zero conductance was not used in that calibration.
                    Dim dConductance As Double
                    If Double.TryParse(objLog.strCalPoints(nPoint, 0), dConductance) AndAlso dConductance <> 0 Then
                        DataGridViewLog.Rows.Add(objLog.strDateTime.Replace("_", " "), (nPoint + 1).ToString(), _
                                                 objLog.strCalPoints(nPoint, 0), objLog.strCalPoints(nPoint, 1), objLog.strCalPoints(nPoint, 2))
                    End If
                Next
            Next
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
            FormWait.CloseWaitDialog()
        End Try
        Me.Enabled = True
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Points 1 to 5 in m_nSelectedCalibPoint turn conductivity replies into calibration
    ''' readings (FormMain.ReplyParsing.vb), so it goes back to 6 for live readings. The units in use before
    ''' the calibration are restored, and an acquisition that was stopped for it starts again.
    ''' </summary>
    Private Sub FormCondCalibration_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            FormMain.m_nSelectedCalibPoint = 6
            FormMain.RevartBackSettingsAfterCondCalibration(m_nTransducerIndex)

            If FormMain.m_bAcquisitionForceStop = True Then
                FormMain.m_bAcquisitionForceStop = False
                If FormMain.IsAcquisitionRunning = False Then
                    FormMain.RunOrStopAcquisition(True)
                End If
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

End Class
