''' <summary>
''' Shows the identify details of one transducer: name, serial number, model, vendor, firmware
''' and hardware version, address, calibration date and pressure range. FormMain sets
''' m_nTransducerIndex before showing it; the details are read again each time it is shown.
''' </summary>
Public Class TransducerInfo

    Public m_nTransducerIndex As Integer

    Private Sub TransducerInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = LangDef.LoadString("InfoTxt")
            ListViewInfo.Items(0).Text = LangDef.LoadString("TransducerNameTxt")
            ListViewInfo.Items(1).Text = LangDef.LoadString("SerialNoTxt")
            ListViewInfo.Items(4).Text = LangDef.LoadString("FirmwareVersionTxt")
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub TransducerInfo_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            If Me.Visible = False Then
                Exit Sub
            End If
            Dim objTransducer As Common.Transducer = FormMain.Common.TransducerList(m_nTransducerIndex)
            ' The order follows the rows of ListViewInfo.
            Dim astrValues() As String = {objTransducer.TransducerName, objTransducer.TransducerSerialNumber, _
                                          objTransducer.TransducerModelNumber, objTransducer.VendorName, _
                                          objTransducer.TransducerFirmwareVersion, objTransducer.TransducerHardwareVersion, _
                                          objTransducer.TransducerAddress, objTransducer.TransducerCalibrationDate, _
                                          objTransducer.PressureRange}
            For nIndex As Integer = 0 To astrValues.Length - 1
                ListViewInfo.Items(nIndex).SubItems(1).Text = astrValues(nIndex)
            Next
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Closing by the user only hides the form, so it keeps the Owner that FormMain gave it at
    ''' load and its position.
    ''' </summary>
    Private Sub TransducerInfo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

End Class
