' Runs an emergency firmware upgrade over a serial port. On load, the form localizes its labels
' and lists the machine's serial port names. The user browses for a hex file and picks a port, and
' the upgrade button checks both before passing them to FormMain's upgrade routine. Failures are
' logged through FormMain and shown in its status bar.
Imports System.IO
Imports System.IO.Ports

Public Class FormEmergency
    Private Sub FormEmergency_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            LoadControlTextFromStringTable()

            Dim i As String

            ComboBoxComPort.Items.Clear()

            ' The port list is read once, at load time, so ports attached later appear only when
            ' the form is opened again.
            For Each i In System.IO.Ports.SerialPort.GetPortNames()

                ComboBoxComPort.Items.Add(i)

            Next

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)

        End Try

    End Sub

    Private Sub ButtonUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpgrade.Click

        Try
            'Write this code to emergency upgrade button click
            If File.Exists(TextBoxFWFile.Text) Then
                If ComboBoxComPort.Text <> "" Then
                    FormMain.UpgradeFirmware(0, TextBoxFWFile.Text, True, ComboBoxComPort.Text)
                Else
                    FormMain.SetStatusBarText(LangDef.LoadString("SelectComPortTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                End If
            Else
                FormMain.SetStatusBarText(LangDef.LoadString("SelectValidHexFileTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
            End If

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
            ' Any exception raised during the upgrade is reported with the hex-file message,
            ' whatever its real cause.
            FormMain.SetStatusBarText(LangDef.LoadString("SelectValidHexFileTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
        End Try

        ' This runs on every path, including failed checks and caught exceptions, so any open wait
        ' dialog is closed.
        FormMain.ForceCloseWaitDialog()

    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub LoadControlTextFromStringTable()
        Try

            LabelComPort.Text = LangDef.LoadString("SelectComportTxt")
            LabelAvailableFirmwareVersions.Text = LangDef.LoadString("SelectFWTxt")
            LabelCaption.Text = LangDef.LoadString("EmergencyUpgradeTxt")

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)

        End Try
    End Sub

    Private Sub ButtonBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowse.Click
        Try
            Dim openFile As New OpenFileDialog

            With openFile
                .Filter = "Hex File (*.hex)|*.hex" ' Specify filters 
                .FilterIndex = 1 ' Apply index filter
                .Title = "Open File Dialog" ' Specify another title
                ' The browser opens in the Update\Firmware Update folder under the startup
                ' directory. Only the chosen path is stored here; the file's existence is checked
                ' later, at upgrade time.
                .InitialDirectory = Application.StartupPath & "\Update\Firmware Update"
            End With

            If openFile.ShowDialog = Windows.Forms.DialogResult.OK Then

                Me.TextBoxFWFile.Text = openFile.FileName

            End If

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)

        End Try
    End Sub
End Class
