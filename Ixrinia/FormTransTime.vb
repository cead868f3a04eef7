Imports System.Globalization

''' <summary>
''' Shows the clock of one transducer beside the PC clock and lets the user set the transducer
''' clock to the PC time (FormMain.SetDeviceTime). The transducer clock is read when the dialog
''' opens and after a set; between reads it runs on from the difference to the PC clock.
''' </summary>
Public Class FormTransTime

    Private m_nTransducerIndex As Integer
    Private m_tsClockOffset As TimeSpan
    Private m_bClockKnown As Boolean
    Private m_bAcquisitionStopped As Boolean

    Private Sub FormTransTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LabelTransducerTimeCaption.Text = LangDef.LoadString("TransducerTimeTxt")
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the dialog for transducer nTransducerIndex and returns when the user closes it.
    ''' </summary>
    Public Sub Show_Dialog(ByVal nTransducerIndex As Integer)
        Try
            m_nTransducerIndex = nTransducerIndex
            m_bAcquisitionStopped = False
            LabelTransducerName.Text = FormMain.Common.TransducerList(nTransducerIndex).TransducerName

            ' While acquisition runs the bus is busy, so the last time read is shown instead.
            If FormMain.IsAcquisitionRunning = False Then
                FormMain.SendDateTimeCommand(nTransducerIndex, True)
            End If
            ReadTransducerClock()
            ShowClocks()

            TimerClock.Start()
            Me.ShowDialog()
            TimerClock.Stop()

            ' SetDeviceTime starts a stopped acquisition again, unless it had to queue the request.
            If m_bAcquisitionStopped = True AndAlso FormMain.m_bAcquisitionForceStop = True AndAlso FormMain.IsAcquisitionRunning = False Then
                FormMain.m_bAcquisitionForceStop = False
                FormMain.RunOrStopAcquisition(True)
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Takes the transducer time that the DateTime reply stored ("dd MMM yyyy HH:mm:ss") and
    ''' keeps its difference to the PC clock.
    ''' </summary>
    Private Sub ReadTransducerClock()
        Dim dtTransducer As DateTime
        m_bClockKnown = DateTime.TryParseExact(FormMain.Common.TransducerList(m_nTransducerIndex).TransducerTime, "dd MMM yyyy HH:mm:ss", _
                                               CultureInfo.CurrentCulture, DateTimeStyles.None, dtTransducer)
        If m_bClockKnown Then
            m_tsClockOffset = dtTransducer - DateTime.Now
        End If
    End Sub

    Private Sub ShowClocks()
        Dim dtNow As DateTime = DateTime.Now
        LabelPCTime.Text = dtNow.ToString("dd MMM yyyy HH:mm:ss")
        If m_bClockKnown Then
            LabelTransducerTime.Text = dtNow.Add(m_tsClockOffset).ToString("dd MMM yyyy HH:mm:ss")
        Else
            LabelTransducerTime.Text = FormMain.Common.TransducerList(m_nTransducerIndex).TransducerTime
        End If
        If FormMain.Common.TransducerList(m_nTransducerIndex).IsSynchronized Then
            LabelSyncStatus.Text = FormMain.Common.TransducerList(m_nTransducerIndex).TransducerName & " " & LangDef.LoadString("TimeSynchronizedTxt")
        Else
            LabelSyncStatus.Text = FormMain.Common.TransducerList(m_nTransducerIndex).TransducerName & " " & LangDef.LoadString("TimeNotSynchronozedTxt")
        End If
    End Sub

    Private Sub TimerClock_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerClock.Tick
        Try
            ShowClocks()
        Catch ex As Exception
            TimerClock.Stop()
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the transducer clock to the PC time. A running acquisition is stopped for it;
    ''' SetDeviceTime starts it again.
    ''' </summary>
    Private Sub ButtonSynchronize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSynchronize.Click
        Try
            If FormMain.IsAcquisitionRunning = True Then
                FormMain.m_bAcquisitionForceStop = True
                FormMain.RunOrStopAcquisition(False)
                m_bAcquisitionStopped = True
            End If

            ' The transducer answers the set with its new time.
            Me.Enabled = False
            FormMain.SetDeviceTime(m_nTransducerIndex)
            Me.Enabled = True
            ReadTransducerClock()
            ShowClocks()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
            Me.Enabled = True
        End Try
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

End Class
