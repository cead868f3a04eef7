Imports System.IO
Imports System.Net
Imports System.Reflection

''' <summary>
''' Offers the user pending software and firmware update files and downloads the chosen ones from a
''' remote location into folders under the application's startup directory. InitUpdateInfo must run
''' first: it stores the URL and file names in the public fields, resets the controls, and lists
''' only files not already on disk. The download button then blanks the deselected names in those
''' same fields and starts the background worker. The worker's handler passes the fields to
''' TryDownload, which marshals to the UI thread to call DownloadUpdate and show the result. Each
''' local path goes through IsPathInsideFolder before a file is written.
''' </summary>
Public Class DownloadSWUpdate
    Public strSWFileName As String
    Public FWFileNames() As String
    Public m_strUpdateURL As String
    Public Sub InitUpdateInfo(ByVal strUpdateURL As String, ByVal strSWFileName As String, ByVal FWFileNames() As String)
        Try
            m_strUpdateURL = strUpdateURL
            Me.strSWFileName = strSWFileName
            ' The array is stored by reference, so blanking entries in ButtonDownload_Click also
            ' changes the caller's array.
            Me.FWFileNames = FWFileNames
            ' Reset leaves the software checkbox checked, so it stays selected only when a newer
            ' version exists and its file is not yet present; every other branch below unchecks
            ' it.
            Reset()

            If FormMain.IsNewerSoftwareVersion(FormMain.m_stcUpdateInfo.strSWVersion) Then
                Dim strSWFilePath As String = Application.StartupPath & "\Update\Software Update\" & strSWFileName
                If File.Exists(strSWFilePath) = False Then
                    CheckBoxUpdateSoftware.Text = "Download Software Update Version " & FormMain.m_stcUpdateInfo.strSWVersion
                    CheckBoxUpdateSoftware.Visible = True
                    ButtonDownload.Enabled = True
                Else
                    LabelNoSWUpdate.Visible = True
                    LabelNoSWUpdate.Text = LangDef.LoadString("NoSWUpdateTxt")
                    CheckBoxUpdateSoftware.Checked = False
                End If
            Else
                CheckBoxUpdateSoftware.Checked = False
            End If
            Me.DataGridViewFirmwareUpdate.Rows.Clear()

            For k As Integer = 0 To FWFileNames.Length - 1
                Dim strFWFilePath As String = Application.StartupPath & "\Update\Firmware Update\" & FWFileNames(k)
                ' Only missing files get a row, pre-ticked in column 0 with the file name in
                ' column 1, and any such row enables the download button.
                If File.Exists(strFWFilePath) = False Then
                    Me.DataGridViewFirmwareUpdate.Rows.Add(True, FWFileNames(k))
                    ButtonDownload.Enabled = True
                End If

            Next

            If Me.DataGridViewFirmwareUpdate.Rows.Count > 0 Then
                DataGridViewFirmwareUpdate.Visible = True
                LabelFWUpdates.Visible = True
            Else
                LabelNoFWUpdate.Text = LangDef.LoadString("LabelNoFWUpdate")
                LabelNoFWUpdate.Visible = True
            End If

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Hides every status and result control so each call to InitUpdateInfo starts from the same
    ''' state before it makes the relevant ones visible again.
    ''' </summary>
    Public Sub Reset()
        Try
            CheckBoxUpdateSoftware.Visible = False
            CheckBoxUpdateSoftware.Checked = True
            LabelFWUpdates.Visible = False
            DataGridViewFirmwareUpdate.Visible = False
            LabelStatus.Visible = False
            PictureBoxBusy.Visible = False
            LabelUpdateDownloaded.Visible = False
            LabelNoSWUpdate.Visible = False
            LabelNoFWUpdate.Visible = False
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try  
    End Sub
    Private Sub DownloadSWUpdate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormMain.NotifyIconSwUpdate.Visible = False
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    Private Sub ButtonDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDownload.Click
        Try
            LabelStatus.Visible = True
            PictureBoxBusy.Visible = True
            For k As Integer = 0 To Me.DataGridViewFirmwareUpdate.Rows.Count - 1
                ' An unticked row has its name replaced with an empty string in FWFileNames;
                ' DownloadUpdate skips empty names, so that file is not fetched.
                If Me.DataGridViewFirmwareUpdate.Rows.Item(k).Cells.Item(0).Value = False Then
                    Dim idx As Integer = Array.IndexOf(FWFileNames, CStr(Me.DataGridViewFirmwareUpdate.Rows.Item(k).Cells.Item(1).Value))
                    If idx >= 0 Then
                        FWFileNames(idx) = ""
                    End If
                End If
            Next
            If CheckBoxUpdateSoftware.Checked = False Then
                ' An empty name makes DownloadUpdate skip the software download entirely.
                strSWFileName = ""
            End If
            ' Ignoring the click while the worker runs keeps a second download from starting over
            ' the first.
            If Me.BackgroundWorkerDownload.IsBusy <> True Then
                ' Start the asynchronous operation.
                Me.BackgroundWorkerDownload.RunWorkerAsync()
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub BackgroundWorkerDownload_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerDownload.DoWork
        Try
            TryDownload(m_strUpdateURL, strSWFileName, FWFileNames)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Returns Success unless any step threw or the software path left its folder. A software
    ''' failure still lets the firmware loop run, but an exception inside the firmware loop stops
    ''' the remaining firmware files. Files already on disk are never fetched again.
    ''' </summary>
    Public Function DownloadUpdate(ByVal RemotePath As String, ByVal strSWFileName As String, _
        ByVal FWFileNames() As String) As Status
        Dim rc As Status = Status.Success

        Dim strAppName As String = "" & Assembly.GetEntryAssembly().GetName().Name & ""
        Dim strPwd As String = "PASSWORD_PLACEHOLDER"
        Dim strRemote As String
        Dim strLocalUpdate As String = "update.dat"

        ' Remote names are appended directly, so RemotePath must end with a slash, e.g. a base
        ' ending in "/" gives ".../Firmware Update/name".
        strRemote = RemotePath
        Try
            Dim webClient As New System.Net.WebClient()
            Try
                Try
                    Dim strSWFolder As String = Application.StartupPath & "\Update\Software Update\"
                    Dim strSWFilePath As String = strSWFolder & strSWFileName
                    If strSWFileName <> "" Then
                        ' A software name that resolves outside its folder is reported as an
                        ' error, while an unsafe firmware name below is skipped silently.
                        If Not IsPathInsideFolder(strSWFolder, strSWFilePath) Then
                            rc = Status.Err
                        ElseIf File.Exists(strSWFilePath) = False Then
                            Directory.CreateDirectory(strSWFolder)
                            webClient.DownloadFile(strRemote & "Software Update/" & strSWFileName, strSWFilePath)
                        End If
                    End If
                Catch ex As Exception
                    FormMain.LogExceptionInfo(ex)
                    rc = Status.Err
                End Try
                Try
                    For k As Integer = 0 To FWFileNames.Length - 1
                        Dim strFWFolder As String = Application.StartupPath & "\Update\Firmware Update\"
                        Dim strFWFilePath As String = strFWFolder & FWFileNames(k)
                        If FWFileNames(k) <> "" AndAlso IsPathInsideFolder(strFWFolder, strFWFilePath) Then
                            If File.Exists(strFWFilePath) = False Then
                                Directory.CreateDirectory(strFWFolder)
                                webClient.DownloadFile(strRemote & "Firmware Update/" & FWFileNames(k), strFWFilePath)
                            End If
                        End If
                    Next
                Catch ex As Exception
                    FormMain.LogExceptionInfo(ex)
                    rc = Status.Err
                End Try
            Catch ex As Exception
                FormMain.LogExceptionInfo(ex)
                rc = Status.Err
            End Try
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
            rc = Status.Err
        End Try

        ' Runs on every outcome, so the busy indicators set by the download button are always
        ' cleared.
        LabelStatus.Visible = False
        PictureBoxBusy.Visible = False

        DownloadUpdate = rc

    End Function

    Private Sub TryDownload(ByVal RemotePath As String, ByVal strSWFileName As String, ByVal FWFileNames() As String)
        ' Called from the worker thread, this queues itself onto the UI thread and returns at
        ' once, so DownloadUpdate and the label updates run where the controls were created.
        If Me.InvokeRequired Then
            Dim d As New DownloadUpdateDelegate(AddressOf TryDownload)
            Me.BeginInvoke(d, New Object() {RemotePath, strSWFileName, FWFileNames})
        Else
            Try
                If DownloadUpdate(RemotePath, strSWFileName, FWFileNames) = Status.Success Then

                    LabelUpdateDownloaded.Visible = True
                    LabelUpdateDownloaded.Text = LangDef.LoadString("UpdateDownloadSuccessTxt")
                    ButtonDownload.Enabled = False

                End If

                ' The tray notification is hidden whether or not the download succeeded.
                FormMain.NotifyIconSwUpdate.Visible = False
            Catch ex As Exception
                FormMain.LogExceptionInfo(ex)
            End Try
        End If
    End Sub
    Private Delegate Sub DownloadUpdateDelegate(ByVal RemotePath As String, ByVal strSWFileName As String, ByVal FWFileNames() As String)

    ''' <summary>
    ''' Resolves both paths to full form and checks the prefix, ignoring case. With folder
    ''' "C:\App\Update\Firmware Update\" the name "a.bin" passes, while "..\a.bin" resolves to
    ''' "C:\App\Update\a.bin" and fails. The trailing separator keeps a sibling such as "Firmware
    ''' Update2" from matching.
    ''' </summary>
    Private Shared Function IsPathInsideFolder(ByVal strFolder As String, ByVal strPath As String) As Boolean
        Dim strBase As String = Path.GetFullPath(strFolder).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Return Path.GetFullPath(strPath).StartsWith(strBase, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub DownloadSWUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Places the dialog at a start point computed from the main form.
            Location = FormMain.Common.GetDialogStartPoint(FormMain, Me)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

End Class
