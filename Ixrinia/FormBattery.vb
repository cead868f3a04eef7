Imports System.Globalization

''' <summary>
''' Shows the battery of one transducer as read by XRBA (level, type, capacity, install date)
''' and records a newly installed battery. The new battery is written back through
''' FormMain.TrySetBatteryInfoToTransducer in the layout of the read reply without the level:
''' "+type+capacity+yyyy/MM/dd", for example "+2+19.0+2024/01/15".
''' </summary>
Public Class FormBattery

    Private m_nTransducerIndex As Integer

    Private Sub FormBattery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LabelBatteryLevelCaption.Text = LangDef.LoadString("BatteryAvailableTxt")
            ButtonCancel.Text = LangDef.LoadString("CancelTxt")
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the form from FormMain.Common.TransducerList(nTransducerIndex), which the battery
    ''' reply has just updated. The combo box items follow the BatteryType order (None, Other,
    ''' Alkalline), so the type is its index.
    ''' </summary>
    Public Sub PopulateBatteryInfo(ByVal nTransducerIndex As Integer)
        Try
            m_nTransducerIndex = nTransducerIndex
            Dim objTransducer As Common.Transducer = FormMain.Common.TransducerList(nTransducerIndex)
            Dim objBattery As Common.BatteryInfo = objTransducer.Battery

            LabelTransducerName.Text = objTransducer.TransducerName
            LabelBatteryLevel.Text = objTransducer.BatteryLevel.ToString() & "%"
            ComboBoxBatteryType.SelectedIndex = CInt(objBattery.BatteryType)
            TextBoxCapacity.Text = objBattery.Capacity.ToString()

            ' The install date arrives as text like "2024/01/15"; anything else shows today.
            Dim dtInstalled As DateTime
            If DateTime.TryParseExact(objBattery.DateInstalled, "yyyy/MM/dd", CultureInfo.InvariantCulture, DateTimeStyles.None, dtInstalled) Then
                DateTimePickerInstalled.Value = dtInstalled
            Else
                DateTimePickerInstalled.Value = DateTime.Today
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub ButtonInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInstall.Click
        Try
            Dim dCapacity As Double
            If Not Double.TryParse(TextBoxCapacity.Text, dCapacity) Then
                FormMain.SetStatusBarText(LangDef.LoadString("FieldCanNotBeBlankTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Warning)
                Exit Sub
            End If

            Dim strData As String = "+" & ComboBoxBatteryType.SelectedIndex.ToString() _
                                  & "+" & dCapacity.ToString("0.0##", CultureInfo.InvariantCulture) _
                                  & "+" & DateTimePickerInstalled.Value.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture)

            FormMain.TrySetBatteryInfoToTransducer(m_nTransducerIndex, strData)
            Me.Close()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' An acquisition that the battery click stopped is started again when the form closes.
    ''' </summary>
    Private Sub FormBattery_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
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
