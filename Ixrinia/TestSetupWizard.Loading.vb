Partial Public Class TestSetupWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the Load event of the TestSetupWizard control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
    Private Sub TestSetupWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure below is logged and swallowed, so the form still opens with whatever layout
        ' was applied before the failing step.
        Try
            IxriniaGroupBoxTestWizard.Visible = False
            ' Resets slots 0 to 15, so m_nActiveTestNo must hold at least 16 elements; a shorter
            ' array throws here and the screens below are never laid out.
            For indexOfTestNo As Integer = 0 To 15
                m_nActiveTestNo(indexOfTestNo) = 0
            Next
            LoadTextFromStringTable()
            'Do the operations after loading text to change the Ixrinia Groupbox text properly.
            IxriniaGroupBoxSettings.Location = New Point(2, 9)
            ' Only the size is divided by the DPI factor, not the location. With a factor of 1.25,
            ' CInt(457 / 1.25) = CInt(365.6) = 366 and CInt(394 / 1.25) = CInt(315.2) = 315.
            IxriniaGroupBoxSettings.Size = New Size(CInt(457 / FormMain.Common.m_DPIFactor), CInt(394 / FormMain.Common.m_DPIFactor))

            ' The summary and advanced screens get the same location and size as the settings
            ' screen, so they overlap and exactly one must be visible at a time.
            IxriniaGroupBoxSummary.Location = New Point(2, 9)
            IxriniaGroupBoxSummary.Size = New System.Drawing.Size(CInt(457 / FormMain.Common.m_DPIFactor), CInt(394 / FormMain.Common.m_DPIFactor))

            IxriniaGroupBoxAdvanceSettings.Location = New Point(2, 9)
            IxriniaGroupBoxAdvanceSettings.Size = New Size(CInt(457 / FormMain.Common.m_DPIFactor), CInt(394 / FormMain.Common.m_DPIFactor))

            ' The new-test defaults below run after UpdateControls, so they override anything it
            ' sets on these controls.
            UpdateControls()
            If (bNewTest = True) Then
                PanelHideEndDate.Visible = True
                PanelHideEndTime.Visible = True
                ' This flag is set together with the two hide panels so a new test starts with no
                ' end date or time.
                m_bIsEndTimeBlank = True
                RadioWrap.Checked = False
                CheckBoxEnableAlarmScan.Checked = False
                EnableAdvanceSettings(False)
            End If
            ' A screen value that matches no Case leaves all three group boxes at their existing
            ' visibility.
            Select Case m_eTestWizardScreen
                Case TestWizardScreen.DefaultScreen
                    IxriniaGroupBoxSettings.Visible = True
                    IxriniaGroupBoxAdvanceSettings.Visible = False
                    IxriniaGroupBoxSummary.Visible = False
                Case TestWizardScreen.AdvanceScreen
                    IxriniaGroupBoxSettings.Visible = False
                    IxriniaGroupBoxAdvanceSettings.Visible = True
                    IxriniaGroupBoxSummary.Visible = False
                Case TestWizardScreen.SummaryScreen
                    IxriniaGroupBoxSettings.Visible = False
                    IxriniaGroupBoxAdvanceSettings.Visible = False
                    IxriniaGroupBoxSummary.Visible = True
                    'Disable the buttons Previous, Download Test and Save Test in Summary screen. Enabled only after Setup is done.
                    btnSummaryPrevious.Enabled = False
                    btnSummarySaveTest.Enabled = False
                    btnSummaryDownloadTest.Enabled = False

            End Select
            FormMain.Common.ChildScreenBaseLocationAndSize.Clear()
            FormMain.ChangeScreenbutton()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

End Class
