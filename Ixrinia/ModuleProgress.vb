''' <summary>
''' Shows, hides, sets the range of and moves the main form's upload progress bar; set the range
''' before Progress, since out-of-range values throw.
''' </summary>
Module ModuleProgress

    Public Sub ShowProgressBar()
        FormMain.ProgressBarUploaded.Visible = True
    End Sub

    Public Sub HideProgressBar()
        FormMain.ProgressBarUploaded.Visible = False
    End Sub

    Public Sub SetProgressBarRange(ByVal nMin As Integer, ByVal nMax As Integer)
        FormMain.ProgressBarUploaded.Minimum = nMin
        FormMain.ProgressBarUploaded.Maximum = nMax
    End Sub

    Public Sub Progress(ByVal nValue As Integer)
        FormMain.ProgressBarUploaded.Value = nValue
    End Sub

End Module
