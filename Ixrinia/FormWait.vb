Imports System.IO

''' <summary>
''' The busy dialog shown while the program talks to the gages. There is one dialog for the whole
''' program: the members are Shared, so a call from any thread reaches the same dialog, and a call
''' from a worker thread is passed on to the thread of the main window (default form instances are
''' made per thread, so the worker's own instance would never be seen).
''' </summary>
Partial Public Class FormWait

    ' Loads an animated (.ani) or static (.cur) cursor file. Windows only; elsewhere the call
    ' throws and CreateCursor falls back to the wait cursor.
    Private Declare Unicode Function LoadCursorFromFile Lib "user32" (ByVal filename As String) As IntPtr

    ''' <summary>
    ''' The one dialog. It is made on the thread of the main window and made again after it has
    ''' been disposed.
    ''' </summary>
    Private Shared m_objWaitDialog As FormWait

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The main window (the first open form), whose thread owns every dialog. Nothing before any
    ''' form is open.
    ''' </summary>
    Private Shared Function GetMainWindow() As Form
        If Application.OpenForms.Count > 0 Then
            Return Application.OpenForms(0)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' True when the call came from a worker thread and the action has been queued to the thread
    ''' of the main window, in call order. The caller does nothing more itself then.
    ''' </summary>
    Private Shared Function PassToMainThread(ByVal action As MethodInvoker) As Boolean
        Dim frmMain As Form = GetMainWindow()
        If frmMain IsNot Nothing AndAlso frmMain.IsHandleCreated AndAlso frmMain.InvokeRequired Then
            frmMain.BeginInvoke(action)
            Return True
        End If
        Return False
    End Function

    Private Shared Function GetWaitDialog() As FormWait
        If m_objWaitDialog Is Nothing OrElse m_objWaitDialog.IsDisposed Then
            m_objWaitDialog = New FormWait()
        End If
        Return m_objWaitDialog
    End Function

    ''' <summary>
    ''' Shows the "Please Wait..." dialog over the main window, without the progress bar, and puts
    ''' the wait cursor on the main window. A dialog already showing stays up.
    ''' </summary>
    Public Shared Sub ShowWaitDialog()
        If PassToMainThread(AddressOf ShowWaitDialog) Then Exit Sub
        Try
            Dim frmWait As FormWait = GetWaitDialog()
            Dim frmMain As Form = GetMainWindow()
            If Not frmWait.Visible Then
                frmWait.ProgressBarWait.Visible = False
                frmWait.TimerProgress.Enabled = False
                If frmMain IsNot Nothing AndAlso frmMain IsNot frmWait Then
                    ' Centred over the main window.
                    frmWait.Location = New Point(frmMain.Left + (frmMain.Width - frmWait.Width) \ 2, frmMain.Top + (frmMain.Height - frmWait.Height) \ 2)
                    frmMain.Cursor = Cursors.WaitCursor
                End If
                frmWait.Show()
            End If
            frmWait.BringToFront()
            ' Painted now, because the caller usually keeps this thread busy with the gage next.
            frmWait.Refresh()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the dialog and gives the main window its normal cursor back. Safe when the dialog is
    ''' not showing.
    ''' </summary>
    Public Shared Sub CloseWaitDialog()
        If PassToMainThread(AddressOf CloseWaitDialog) Then Exit Sub
        Try
            If m_objWaitDialog IsNot Nothing AndAlso Not m_objWaitDialog.IsDisposed Then
                m_objWaitDialog.TimerProgress.Enabled = False
                m_objWaitDialog.Hide()
            End If
            Dim frmMain As Form = GetMainWindow()
            If frmMain IsNot Nothing Then
                frmMain.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the progress bar in the dialog, starting at the bottom of its range. While shown, the
    ''' bar moves one step per timer tick and starts over at the top of the range.
    ''' </summary>
    Public Shared Sub ShowProgressBar()
        If PassToMainThread(AddressOf ShowProgressBar) Then Exit Sub
        Try
            Dim frmWait As FormWait = GetWaitDialog()
            frmWait.ProgressBarWait.Value = frmWait.ProgressBarWait.Minimum
            frmWait.ProgressBarWait.Visible = True
            frmWait.TimerProgress.Enabled = True
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the range of the progress bar, e.g. 0 to 100; the bar starts again at nMin.
    ''' </summary>
    Public Shared Sub SetRange(ByVal nMin As Integer, ByVal nMax As Integer)
        If PassToMainThread(Sub() SetRange(nMin, nMax)) Then Exit Sub
        Try
            Dim frmWait As FormWait = GetWaitDialog()
            frmWait.ProgressBarWait.Minimum = Math.Min(nMin, nMax)
            frmWait.ProgressBarWait.Maximum = Math.Max(nMin, nMax)
            frmWait.ProgressBarWait.Value = frmWait.ProgressBarWait.Minimum
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A cursor from a cursor file (.ani or .cur). A name without a folder is looked for beside
    ''' the program. When the file cannot be loaded the standard wait cursor is returned.
    ''' </summary>
    Public Shared Function CreateCursor(ByVal filename As String) As Cursor
        Dim objCursor As Cursor = Cursors.WaitCursor
        Try
            Dim strPath As String = filename
            If Not Path.IsPathRooted(strPath) Then
                strPath = Path.Combine(Application.StartupPath, filename)
            End If
            If File.Exists(strPath) Then
                Dim hCursor As IntPtr = LoadCursorFromFile(strPath)
                If Not IntPtr.Zero.Equals(hCursor) Then
                    objCursor = New Cursor(hCursor)
                End If
            End If
        Catch ex As Exception
            ' No user32 (not Windows) or an unreadable file: the wait cursor stays.
            Trace.WriteLine("CreateCursor " & filename & ": " & ex.Message)
        End Try
        Return objCursor
    End Function

    Private Sub TimerProgress_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerProgress.Tick
        If ProgressBarWait.Value >= ProgressBarWait.Maximum Then
            ProgressBarWait.Value = ProgressBarWait.Minimum
        Else
            ProgressBarWait.Value = Math.Min(ProgressBarWait.Value + ProgressBarWait.Step, ProgressBarWait.Maximum)
        End If
    End Sub

    ''' <summary>
    ''' The dialog is only hidden when the user tries to close it, so the Shared instance stays
    ''' usable.
    ''' </summary>
    Private Sub FormWait_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            CloseWaitDialog()
        End If
    End Sub

End Class
