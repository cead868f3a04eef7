''' <summary>
''' Lets the user choose Celsius or Fahrenheit for one transducer. The caller sets
''' m_nTransducerIndex and fills FormMain.m_ConfigTransducerList before Show; the chosen unit is
''' written there and sent to the transducer by FormMain.UpdateTemperatureUnit.
''' </summary>
Public Class FormChangeTemperature

    Public m_nTransducerIndex As Integer

    Private Sub FormChangeTemperature_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = LangDef.LoadString("TemperatureTxt")
            RadioButtonCelsius.Text = LangDef.LoadString("CelsiusTxt")
            RadioButtonFahrenheit.Text = LangDef.LoadString("FahrenheitTxt")
            ButtonCancel.Text = LangDef.LoadString("CancelTxt")
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each time the form is shown it marks the unit configured for the transducer it was opened
    ''' for.
    ''' </summary>
    Private Sub FormChangeTemperature_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            If Me.Visible = False Then
                Exit Sub
            End If
            LabelTransducerName.Text = FormMain.Common.TransducerList(m_nTransducerIndex).TransducerName
            If FormMain.m_ConfigTransducerList(m_nTransducerIndex).Temperature.Unit = Common.TemperatureUnit.Fahrenheit Then
                RadioButtonFahrenheit.Checked = True
            Else
                RadioButtonCelsius.Checked = True
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Try
            ' The structure is copied out, changed and stored back, since Transducer is a value
            ' type.
            Dim objTransducer As Common.Transducer = FormMain.m_ConfigTransducerList(m_nTransducerIndex)
            Dim objTemperature As Common.Temperature = objTransducer.Temperature
            If RadioButtonFahrenheit.Checked Then
                objTemperature.Unit = Common.TemperatureUnit.Fahrenheit
            Else
                objTemperature.Unit = Common.TemperatureUnit.Centigrade
            End If
            objTransducer.Temperature = objTemperature
            FormMain.m_ConfigTransducerList(m_nTransducerIndex) = objTransducer

            FormMain.UpdateTemperatureUnit(m_nTransducerIndex)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' An acquisition that the click stopped to open this form is started again.
    ''' </summary>
    Private Sub FormChangeTemperature_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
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
