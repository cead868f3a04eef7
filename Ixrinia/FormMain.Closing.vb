Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.Runtime.Remoting.Messaging
Imports System.Diagnostics.Debug
Imports System.Runtime.InteropServices

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Public WithEvents NotifyIconSwUpdate As System.Windows.Forms.NotifyIcon

#Region "Form Events"

    '1800-035; 09-Jan-2014; The display pressure unit string for User Reg Form
    Public Shared strDisplayPressureUnitForUploadData As String = "PSI"


    Private Sub FormMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try

            'When a new form gets focus
            'When a form is collapsed ('m_nLastPressedBtnIndex' is used to remember the last opened window [control is hidden but object not disposed])
            SetTabViewBackImage(m_nLastPressedBtnIndex)

            Me.Refresh()
            PanelCenter.Refresh()

        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub FormMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub

    ''' <summary>
    ''' Every step shares one Try, so an exception from any call skips all later steps, including
    ''' the update prompt and the settings save.
    ''' </summary>
    Private Sub FormMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim ptLoc As Ixrinia.Common.InitialSettings
        Dim AppPath As Object
        Dim fs As FileStream
        Dim strAppDictPath As String
        Dim formSize As Size
        Dim bf As BinaryFormatter
        Try

            IsFormClosing = True 'Make sure not to process any window messages after this situation

            'Chk m_bContinue For ==>  Data Request ; Inst. Poll ; Info Capture ; '

            'Do not force to block the GUI.. Just stop all background process

            m_bContinue = False 'Needed to exit acquisition thread
            DisplaySettings.RestoreDisplaySettings()
            ' The closing entries are logged before the log streams are closed below.
            AddToLog("Close Application on : " + Now.ToString("dd MMM yyy,HH:mm:ss"))
            AddToLog("------------------------------------------------------------------------------------")
            m_swLogStreamWriter.Close()
            If Not m_fsLogFile Is Nothing Then
                m_fsLogFile.Close()

            End If
            If Not m_swBuf Is Nothing Then
                m_swBuf.Close()
            End If
            If Not m_fsFile Is Nothing Then
                m_fsFile.Close()
            End If
            ' Temp1.csv is deleted on every exit, so nothing may expect it to survive between
            ' sessions.
            AppPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\TruBlue\Temp1.csv"
            If IO.File.Exists(AppPath) Then IO.File.Delete(AppPath)
            ''New 1.2
            m_objAutoLog.CloseLiveDataFile()
            ' The autolog file is closed before it is moved, so the move does not act on an open
            ' file.
            m_objAutoLog.CloseAutologDataFile(True)
            m_objAutoLog.MoveFileToDataFileLocation()

            'Close the com port
            DormeRex1.ClosePort()

            m_bInstResponseFailed = False
            m_bCmdIssued = False

            'Close the thread
            If DataAcqThread.IsBusy Then
                m_bContinue = False
                ' CancelAsync only requests a stop, and the worker must check CancellationPending;
                ' closing carries on without waiting for either thread.
                DataAcqThread.CancelAsync()
            End If

            If UpdateGUIThread.IsBusy Then
                UpdateGUIThread.CancelAsync()
            End If

            ' Hiding the tray icon first stops it from lingering in the notification area after
            ' the process ends.
            NotifyIconSwUpdate.Visible = False

            Dim m_strInstallFile As String = ""
            ' Dir$ gives the first matching file name, or an empty string when no .msi is present;
            ' only the presence of a package is tested here.
            m_strInstallFile = Dir$(Application.StartupPath & "\Update\Software Update\*.msi")
            If m_strInstallFile <> "" Then
                If FormMessage.ShowMessageBox(LangDef.LoadString("SwUpdateConfirmationTxt"), LangDef.LoadString("InstallUpdateTxt"), LangDef.LoadString("YesTxt"), LangDef.LoadString("NoTxt"), True, "") = DialogResult.OK Then
                    ' The updater starts only on an OK answer and runs on its own, while this form
                    ' goes on closing.
                    Process.Start(Application.StartupPath & "\AutoUpdate.exe")
                End If
            End If

            ptLoc = New Common.InitialSettings

            ptLoc.pLocation.X = Me.Location.X
            ptLoc.pLocation.Y = Me.Location.Y
            ptLoc.sSize = Me.Size
            ptLoc.FormMaximizeState = Me.WindowState
            ptLoc.DataAcquisitionInterval = Common.m_strDataAcqInterval
            ptLoc.ServerPath = m_strServerPath
            ptLoc.iCommandTimeOut = CmdTimeOut
            ptLoc.bConstantBaudRate = bBaudRateCnstant
            ptLoc.iBaudrateConstant = iBaudRateConstant
            ptLoc.bContinuousAutoDisc = Common.m_bContAutoDisc
            ptLoc.nTransducerToAutoDiscover = Common.m_nNoTransToAutoDiscover
            ptLoc.bEnableHighSpeedDataTransfer = DormeRex1.bIsHighSpeedDataTransfer
            'Common Unit Settings
            ptLoc.bGlobalUnitChecked = Common.m_bGlobalUnitChecked
            ptLoc.strGlobalLevelUnit = Common.m_strGlobalLevelUnit
            ptLoc.strGlobalTempUnit = Common.m_strGlobalTempUnit

            ' A minimized window reports an off-screen location, so nothing is saved then and the
            ' previous file, with its connection settings too, stays in place.
            If Me.WindowState <> FormWindowState.Minimized Then
                strAppDictPath = Application.StartupPath
                bf = New BinaryFormatter

                'Create a file to store data in
                fs = New FileStream(strAppDictPath & "\InitialFormSettings.bin", FileMode.Create, FileAccess.Write, FileShare.None)
                'Read the size of the form
                formSize = New Size(Me.Width, Me.Height)

                'Save the form settings to disk
                bf.Serialize(fs, ptLoc)
                fs.Close()
                'Reset the object
                formSize = New Size()

            End If

        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try


    End Sub
#End Region

End Class
