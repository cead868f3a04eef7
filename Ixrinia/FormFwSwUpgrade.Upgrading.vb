' Handles the firmware-upgrade form: choosing a hex file, running an emergency upgrade over a COM
' port, locking and unlocking the main window's controls, and laying out the transducer rows. The
' browse handler stores the chosen path in TextBoxFWFile and enables either ButtonUpgrade or
' ButtonEmergency. The emergency handler reads that path and ComboBoxComPort, then drives
' FormMain.ProgressBarUploaded around FormMain.UpgradeFirmware. EnableControlsForFWUpgrade
' switches FormMain's buttons between normal and grey images. SetPannelLocationAndSize stacks
' sixteen fixed transducer panels and sizes PanelMain from m_nConnectedTransducer.
Imports System.IO

Partial Public Class FormFwSwUpgrade
    Inherits System.Windows.Forms.Form

    Private Delegate Sub ShowWaitIconDelegate(ByVal bVisible As Boolean)
    Private Delegate Sub NoUpdateStatusDelegate(ByVal strCurVer As String, ByVal strAvailableVer As String)
    Private Delegate Sub CheckUpdateStatusDelegate(ByVal strMsg As String)

    ''' <summary>
    ''' The dialog is filtered to *.hex and opens in Update\Firmware Update under the startup
    ''' folder. A cancelled dialog changes nothing. This handler only ever enables buttons and never
    ''' disables them, so a button enabled by an earlier selection stays enabled.
    ''' </summary>
    Private Sub ButtonBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowse.Click
        Try
            Dim fileBrowser As OpenFileDialog = New OpenFileDialog
            With fileBrowser
                .Filter = "Hex File (*.hex)|*.hex"
                .FilterIndex = 1
                .Title = "Open File Dialog"
                .InitialDirectory = Application.StartupPath + "\Update\Firmware Update"
            End With

            If fileBrowser.ShowDialog() = DialogResult.OK Then
                ' Picking the same path again leaves bSelectionChange as it was, so a True set by
                ' an earlier change is not cleared.
                If Not (fileBrowser.FileName = Me.TextBoxFWFile.Text) Then
                    'A firmware file was selected; if this is different from the previous one
                    TextBoxFWFile.Text = fileBrowser.FileName
                    bSelectionChange = True
                End If

                ' With transducers present, the normal upgrade path is offered; with none, only
                ' the emergency path is.
                If FormMain.Common.TransducerList.Count > 0 Then

                    ' CheckBoxList is indexed by transducer position, so it must hold at least
                    ' TransducerList.Count entries. If it holds fewer, the exception is caught and
                    ' logged and ButtonUpgrade stays as it was.
                    For nIndex As Integer = 0 To FormMain.Common.TransducerList.Count - 1
                        If CheckBoxList(nIndex).Checked = True Then
                            ButtonUpgrade.Enabled = True
                            ' One checked transducer is enough to allow the upgrade, so the scan
                            ' stops at the first one.
                            Exit For
                        End If
                    Next
                Else
                    ' Example: with 0 transducers in the list, ButtonEmergency is enabled and
                    ' ButtonUpgrade is left untouched.
                    ButtonEmergency.Enabled = True
                End If
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub


    'this function is used to test firmware upgrade emergency situation
    Private Sub ButtonEmergency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEmergency.Click
        ' The file is checked before the port, so a missing or invalid path is reported even when
        ' no port is chosen. Every failure is shown as a Fatal status-bar message.
        Try

            If File.Exists(TextBoxFWFile.Text) Then
                If ComboBoxComPort.Text <> "" Then
                    ' The bar is set to a 0 to 100 range and made visible before the upgrade call
                    ' starts.
                    FormMain.ProgressBarUploaded.Maximum = 100
                    FormMain.ProgressBarUploaded.Minimum = 0
                    FormMain.ProgressBarUploaded.Show()
                    Try
                        ' The hex path and the port name are taken straight from the text boxes as
                        ' they stand at click time.
                        FormMain.UpgradeFirmware(0, TextBoxFWFile.Text, True, ComboBoxComPort.Text)
                    Finally
                        ' The bar is hidden and reset whether or not UpgradeFirmware throws. If the
                        ' call throws, the catch below reports the hex-file message.
                        FormMain.ProgressBarUploaded.Hide()
                        ' Resetting Value to 0 makes the next run start from an empty bar.
                        FormMain.ProgressBarUploaded.Value = 0
                    End Try
                Else
                    ' An empty port name stops the upgrade before the progress bar is touched.
                    FormMain.SetStatusBarText(LangDef.LoadString("SelectComPortTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                End If
            Else
                FormMain.SetStatusBarText(LangDef.LoadString("SelectValidHexFileTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
            End If

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
            ' Any exception, including one from UpgradeFirmware itself, is logged and then
            ' reported with the same hex-file message, whatever its actual cause.
            FormMain.SetStatusBarText(LangDef.LoadString("SelectValidHexFileTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
        End Try
        ' This sits outside the Try, so it runs after a successful upgrade, after either
        ' status-message branch, and after a caught exception.
        FormMain.ForceCloseWaitDialog()
    End Sub


    ''' <summary>
    ''' With bEnable False, everything is locked: this form, the main tab panel and the Run, Meter,
    ''' List, Graph and PC-time buttons. The call with no argument restores them all. Me.Enabled is
    ''' read back afterwards to choose the image set, so it always follows bEnable. ButtonPCTime
    ''' only changes its Enabled state and keeps its image.
    ''' </summary>
    Public Sub EnableControlsForFWUpgrade(Optional ByVal bEnable As Boolean = True)
        Try

            Me.Enabled = bEnable
            FormMain.PanelTabView.Enabled = bEnable
            FormMain.ButtonRun.Enabled = bEnable
            FormMain.ButtonMeterView.Enabled = bEnable
            FormMain.ButtonListView.Enabled = bEnable
            FormMain.ButtonGraph.Enabled = bEnable
            FormMain.ButtonPCTime.Enabled = bEnable

            ' In both branches the same four steps repeat for each button: take the current image,
            ' dispose it, assign the new resource, then make the background transparent. The old
            ' Bitmap is disposed before it is replaced so its resources are freed at once.
            Dim bufferImage As Bitmap = Nothing

            If Me.Enabled = True Then
                ' CType throws if a BackgroundImage is an Image that is not a Bitmap. The Catch
                ' then logs it and the buttons after that point keep their old images.
                bufferImage = CType(FormMain.ButtonRun.BackgroundImage, Bitmap)
                If bufferImage IsNot Nothing Then
                    bufferImage.Dispose()
                End If
                ' While enabled, the Run button shows stop1 during acquisition and play otherwise,
                ' so it reflects the current acquisition state.
                If (FormMain.IsAcquisitionRunning = True) Then
                    FormMain.ButtonRun.BackgroundImage = My.Resources.stop1
                Else
                    FormMain.ButtonRun.BackgroundImage = My.Resources.play
                End If
                ' MakeBackgroundTransparent must run after the new image is assigned, so that it
                ' acts on the new image and not on the disposed one.
                HomeScreen.MakeBackgroundTransparent(FormMain.ButtonRun)

                bufferImage = CType(FormMain.ButtonMeterView.BackgroundImage, Bitmap)
                If bufferImage IsNot Nothing Then
                    bufferImage.Dispose()
                End If
                FormMain.ButtonMeterView.BackgroundImage = My.Resources.MeterView
                HomeScreen.MakeBackgroundTransparent(FormMain.ButtonMeterView)

                bufferImage = CType(FormMain.ButtonListView.BackgroundImage, Bitmap)
                If bufferImage IsNot Nothing Then
                    bufferImage.Dispose()
                End If
                FormMain.ButtonListView.BackgroundImage = My.Resources.ListView
                HomeScreen.MakeBackgroundTransparent(FormMain.ButtonListView)

                bufferImage = CType(FormMain.ButtonGraph.BackgroundImage, Bitmap)
                If bufferImage IsNot Nothing Then
                    bufferImage.Dispose()
                End If
                FormMain.ButtonGraph.BackgroundImage = My.Resources.graph
                HomeScreen.MakeBackgroundTransparent(FormMain.ButtonGraph)
            Else
                bufferImage = CType(FormMain.ButtonRun.BackgroundImage, Bitmap)
                If bufferImage IsNot Nothing Then
                    bufferImage.Dispose()
                End If
                ' While disabled, both outcomes use grey_play, so the acquisition state has no
                ' visible effect on the Run button.
                If (FormMain.IsAcquisitionRunning = True) Then
                    FormMain.ButtonRun.BackgroundImage = My.Resources.grey_play
                Else
                    FormMain.ButtonRun.BackgroundImage = My.Resources.grey_play
                End If
                HomeScreen.MakeBackgroundTransparent(FormMain.ButtonRun)

                bufferImage = CType(FormMain.ButtonMeterView.BackgroundImage, Bitmap)
                If bufferImage IsNot Nothing Then
                    bufferImage.Dispose()
                End If
                FormMain.ButtonMeterView.BackgroundImage = My.Resources.Grey_MeterView
                HomeScreen.MakeBackgroundTransparent(FormMain.ButtonMeterView)

                bufferImage = CType(FormMain.ButtonListView.BackgroundImage, Bitmap)
                If bufferImage IsNot Nothing Then
                    bufferImage.Dispose()
                End If
                FormMain.ButtonListView.BackgroundImage = My.Resources.Grey_ListView
                HomeScreen.MakeBackgroundTransparent(FormMain.ButtonListView)

                bufferImage = CType(FormMain.ButtonGraph.BackgroundImage, Bitmap)
                If bufferImage IsNot Nothing Then
                    bufferImage.Dispose()
                End If
                FormMain.ButtonGraph.BackgroundImage = My.Resources.grey_Graph
                HomeScreen.MakeBackgroundTransparent(FormMain.ButtonGraph)
            End If

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub


    Public Sub SetPannelLocationAndSize()
        Try
            ' One row per connected transducer. Example: PanelTrans1.Height of 40 with
            ' m_nConnectedTransducer of 5 gives PanelMain.Height 200. All sixteen rows are still
            ' positioned below, and rows past the connected count lie beyond that height.
            PanelMain.Height = PanelTrans1.Height * m_nConnectedTransducer

            ' The scroll panel is placed directly under the PanelName header row.
            PanelMainScroll.Location = New Point(PanelMainScroll.Location.X, PanelName.Location.Y + PanelName.Height)
            PanelMainScroll.Width = PanelMain.Width + 17


            '============== Panel Transducer 1 =====================
            CheckBoxTransducer1.Location = New Point(CheckBoxTransducer1.Location.X, CInt(PanelTrans1.Height / 2 - CheckBoxTransducer1.Height / 2))
            ' Each checkbox and legend is centred vertically in its own panel. Example: panel
            ' height 40 and checkbox height 17 give 20 - 8.5 = 11.5, and CInt rounds it to the
            ' even value 12.
            LabelLegend1.Location = New Point(LabelLegend1.Location.X, CInt(PanelTrans1.Height / 2 - LabelLegend1.Height / 2))

            '============== Panel Transducer 2 =====================
            PanelTrans2.Location = New Point(PanelTrans2.Location.X, PanelTrans1.Location.Y + PanelTrans1.Height)
            ' From panel 2 on, each PanelTrans is moved to the previous panel's Y plus its height
            ' before its controls are centred. The steps must therefore run in order from 2 to 16.
            ' PanelTrans1 is never moved and anchors the whole stack.
            CheckBoxTransducer2.Location = New Point(CheckBoxTransducer2.Location.X, CInt(PanelTrans2.Height / 2 - CheckBoxTransducer2.Height / 2))
            LabelLegend2.Location = New Point(LabelLegend2.Location.X, CInt(PanelTrans2.Height / 2 - LabelLegend2.Height / 2))

            '============== Panel Transducer 3 =====================
            PanelTrans3.Location = New Point(PanelTrans3.Location.X, PanelTrans2.Location.Y + PanelTrans2.Height)
            CheckBoxTransducer3.Location = New Point(CheckBoxTransducer3.Location.X, CInt(PanelTrans3.Height / 2 - CheckBoxTransducer3.Height / 2))
            LabelLegend3.Location = New Point(LabelLegend3.Location.X, CInt(PanelTrans3.Height / 2 - LabelLegend3.Height / 2))

            '============== Panel Transducer 4 =====================
            PanelTrans4.Location = New Point(PanelTrans4.Location.X, PanelTrans3.Location.Y + PanelTrans3.Height)
            CheckBoxTransducer4.Location = New Point(CheckBoxTransducer4.Location.X, CInt(PanelTrans4.Height / 2 - CheckBoxTransducer4.Height / 2))
            LabelLegend4.Location = New Point(LabelLegend4.Location.X, CInt(PanelTrans4.Height / 2 - LabelLegend4.Height / 2))

            '============== Panel Transducer 5 =====================
            PanelTrans5.Location = New Point(PanelTrans5.Location.X, PanelTrans4.Location.Y + PanelTrans4.Height)
            CheckBoxTransducer5.Location = New Point(CheckBoxTransducer5.Location.X, CInt(PanelTrans5.Height / 2 - CheckBoxTransducer5.Height / 2))
            LabelLegend5.Location = New Point(LabelLegend5.Location.X, CInt(PanelTrans5.Height / 2 - LabelLegend5.Height / 2))

            '============== Panel Transducer 6 =====================
            PanelTrans6.Location = New Point(PanelTrans6.Location.X, PanelTrans5.Location.Y + PanelTrans5.Height)
            CheckBoxTransducer6.Location = New Point(CheckBoxTransducer6.Location.X, CInt(PanelTrans6.Height / 2 - CheckBoxTransducer6.Height / 2))
            LabelLegend6.Location = New Point(LabelLegend6.Location.X, CInt(PanelTrans6.Height / 2 - LabelLegend6.Height / 2))

            '============== Panel Transducer 7 =====================
            PanelTrans7.Location = New Point(PanelTrans7.Location.X, PanelTrans6.Location.Y + PanelTrans6.Height)
            CheckBoxTransducer7.Location = New Point(CheckBoxTransducer7.Location.X, CInt(PanelTrans7.Height / 2 - CheckBoxTransducer7.Height / 2))
            LabelLegend7.Location = New Point(LabelLegend7.Location.X, CInt(PanelTrans7.Height / 2 - LabelLegend7.Height / 2))

            '============== Panel Transducer 8 =====================
            PanelTrans8.Location = New Point(PanelTrans8.Location.X, PanelTrans7.Location.Y + PanelTrans7.Height)
            CheckBoxTransducer8.Location = New Point(CheckBoxTransducer8.Location.X, CInt(PanelTrans8.Height / 2 - CheckBoxTransducer8.Height / 2))
            LabelLegend8.Location = New Point(LabelLegend8.Location.X, CInt(PanelTrans8.Height / 2 - LabelLegend8.Height / 2))

            '============== Panel Transducer 9 =====================
            PanelTrans9.Location = New Point(PanelTrans9.Location.X, PanelTrans8.Location.Y + PanelTrans8.Height)
            CheckBoxTransducer9.Location = New Point(CheckBoxTransducer9.Location.X, CInt(PanelTrans9.Height / 2 - CheckBoxTransducer9.Height / 2))
            LabelLegend9.Location = New Point(LabelLegend9.Location.X, CInt(PanelTrans9.Height / 2 - LabelLegend9.Height / 2))

            '============== Panel Transducer 10 =====================
            PanelTrans10.Location = New Point(PanelTrans10.Location.X, PanelTrans9.Location.Y + PanelTrans9.Height)
            CheckBoxTransducer10.Location = New Point(CheckBoxTransducer10.Location.X, CInt(PanelTrans10.Height / 2 - CheckBoxTransducer10.Height / 2))
            LabelLegend10.Location = New Point(LabelLegend10.Location.X, CInt(PanelTrans10.Height / 2 - LabelLegend10.Height / 2))

            '============== Panel Transducer 11 =====================
            PanelTrans11.Location = New Point(PanelTrans11.Location.X, PanelTrans10.Location.Y + PanelTrans10.Height)
            CheckBoxTransducer11.Location = New Point(CheckBoxTransducer11.Location.X, CInt(PanelTrans11.Height / 2 - CheckBoxTransducer11.Height / 2))
            LabelLegend11.Location = New Point(LabelLegend11.Location.X, CInt(PanelTrans11.Height / 2 - LabelLegend11.Height / 2))

            '============== Panel Transducer 12 =====================
            PanelTrans12.Location = New Point(PanelTrans12.Location.X, PanelTrans11.Location.Y + PanelTrans11.Height)
            CheckBoxTransducer12.Location = New Point(CheckBoxTransducer12.Location.X, CInt(PanelTrans12.Height / 2 - CheckBoxTransducer12.Height / 2))
            LabelLegend12.Location = New Point(LabelLegend12.Location.X, CInt(PanelTrans12.Height / 2 - LabelLegend12.Height / 2))

            '============== Panel Transducer 13 =====================
            PanelTrans13.Location = New Point(PanelTrans13.Location.X, PanelTrans12.Location.Y + PanelTrans12.Height)
            CheckBoxTransducer13.Location = New Point(CheckBoxTransducer13.Location.X, CInt(PanelTrans13.Height / 2 - CheckBoxTransducer13.Height / 2))
            LabelLegend13.Location = New Point(LabelLegend13.Location.X, CInt(PanelTrans13.Height / 2 - LabelLegend13.Height / 2))

            '============== Panel Transducer 14 =====================
            PanelTrans14.Location = New Point(PanelTrans14.Location.X, PanelTrans13.Location.Y + PanelTrans13.Height)
            CheckBoxTransducer14.Location = New Point(CheckBoxTransducer14.Location.X, CInt(PanelTrans14.Height / 2 - CheckBoxTransducer14.Height / 2))
            LabelLegend14.Location = New Point(LabelLegend14.Location.X, CInt(PanelTrans14.Height / 2 - LabelLegend14.Height / 2))

            '============== Panel Transducer 15 =====================
            PanelTrans15.Location = New Point(PanelTrans15.Location.X, PanelTrans14.Location.Y + PanelTrans14.Height)
            CheckBoxTransducer15.Location = New Point(CheckBoxTransducer15.Location.X, CInt(PanelTrans15.Height / 2 - CheckBoxTransducer15.Height / 2))
            LabelLegend15.Location = New Point(LabelLegend15.Location.X, CInt(PanelTrans15.Height / 2 - LabelLegend15.Height / 2))

            '============== Panel Transducer 16 =====================
            PanelTrans16.Location = New Point(PanelTrans16.Location.X, PanelTrans15.Location.Y + PanelTrans15.Height)
            ' The last row follows the same pattern, so PanelTrans16 ends at
            ' PanelTrans1.Location.Y plus the sum of all sixteen panel heights.
            CheckBoxTransducer16.Location = New Point(CheckBoxTransducer16.Location.X, CInt(PanelTrans16.Height / 2 - CheckBoxTransducer16.Height / 2))
            LabelLegend16.Location = New Point(LabelLegend16.Location.X, CInt(PanelTrans16.Height / 2 - LabelLegend16.Height / 2))


        Catch ex As Exception
            ' A failure partway through is logged, and the rows not yet processed keep their
            ' previous positions.
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

End Class 'end of class
