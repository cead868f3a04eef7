''' <summary>
''' Renames a transducer, changes its bus address or puts it in a site of Sites.xml. FormMain sets
''' m_nTransducerIndex before showing it. A new address is sent with the A command ("0A5!"); the
''' ChangeAddress reply stores it in FormMain.Common.TransducerList. An empty name or an address
''' that another listed transducer already uses is refused.
''' </summary>
Public Class FormEditTransducer

    Public m_nTransducerIndex As Integer

    Private Sub FormEditTransducer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = LangDef.LoadString("EditTxt")
            LabelName.Text = LangDef.LoadString("TransducerNameTxt")
            LabelSite.Text = LangDef.LoadString("SiteTxt")
            ButtonSave.Text = LangDef.LoadString("Save")
            ButtonCancel.Text = LangDef.LoadString("CancelTxt")

            ' SDI-12 addresses are one character: 0-9, A-Z or a-z.
            ComboBoxAddress.Items.Clear()
            For Each chAddress As Char In "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"
                ComboBoxAddress.Items.Add(chAddress.ToString())
            Next
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub FormEditTransducer_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            If Me.Visible = False Then
                Exit Sub
            End If
            TextBoxName.Text = FormMain.Common.TransducerList(m_nTransducerIndex).TransducerName
            ComboBoxAddress.SelectedItem = FormMain.Common.TransducerList(m_nTransducerIndex).TransducerAddress
            ' The sites of Sites.xml, after an empty item for none.
            ComboBoxSite.Items.Clear()
            ComboBoxSite.Items.Add("")
            For Each stcSite As Common.SiteInfo In FormMain.Common.m_astcSiteInfoCollection
                ComboBoxSite.Items.Add(stcSite.m_strName)
            Next
            ComboBoxSite.SelectedItem = FormMain.Common.TransducerList(m_nTransducerIndex).SiteName
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            Dim strName As String = TextBoxName.Text.Trim()
            Dim strAddress As String = ComboBoxAddress.Text
            Dim objTransducer As Common.Transducer = FormMain.Common.TransducerList(m_nTransducerIndex)

            If strName = "" Then
                FormMessage.ShowMessageBox(LangDef.LoadString("FieldCanNotBeBlankTxt"), LangDef.LoadString("EditTxt"), "OK", "Cancel", False, "")
                Exit Sub
            End If

            If strAddress <> objTransducer.TransducerAddress Then
                For nIndex As Integer = 0 To FormMain.Common.TransducerList.Count - 1
                    If nIndex <> m_nTransducerIndex AndAlso FormMain.Common.TransducerList(nIndex).TransducerAddress = strAddress Then
                        FormMessage.ShowMessageBox("Address " & strAddress & " is already used by " & FormMain.Common.TransducerList(nIndex).TransducerName, LangDef.LoadString("EditTxt"), "OK", "Cancel", False, "")
                        Exit Sub
                    End If
                Next

                ChangeAddress(objTransducer.TransducerAddress, strAddress)

                If FormMain.Common.TransducerList(m_nTransducerIndex).TransducerAddress <> strAddress Then
                    FormMain.SetStatusBarText(objTransducer.TransducerName & ": address not changed", FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                    Exit Sub
                End If
                FormMain.AddToLog(objTransducer.TransducerName & " address " & objTransducer.TransducerAddress & " -> " & strAddress)
            End If

            If strName <> objTransducer.TransducerName OrElse ComboBoxSite.Text <> objTransducer.SiteName Then
                ' The list entry is read again, since the address reply may have replaced it.
                objTransducer = FormMain.Common.TransducerList(m_nTransducerIndex)
                objTransducer.TransducerName = strName
                objTransducer.SiteName = ComboBoxSite.Text
                FormMain.Common.TransducerList(m_nTransducerIndex) = objTransducer

                ' The meter title exists only while fewer than five transducers are listed.
                If FormMain.Common.TransducerList.Count < 5 Then
                    HomeScreen.SetName(m_nTransducerIndex)
                End If
                HomeScreen.UpdateListViewTransducerName(m_nTransducerIndex)
                SiteXML.WriteTransducerXML()
            End If

            Me.Hide()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the address change. A running acquisition is stopped for the command and started
    ''' again afterwards.
    ''' </summary>
    Private Sub ChangeAddress(ByVal strOldAddress As String, ByVal strNewAddress As String)
        Dim bStopped As Boolean = False
        Try
            If FormMain.IsAcquisitionRunning = True Then
                FormMain.m_bAcquisitionForceStop = True
                FormMain.RunOrStopAcquisition(False)
                bStopped = True
            End If

            FormMain.SendNormalCommandToSetData(strOldAddress, Common.CommandSet.ChangeAddress, "", strNewAddress)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try

        If bStopped = True Then
            FormMain.m_bAcquisitionForceStop = False
            FormMain.RunOrStopAcquisition(True)
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Closing by the user only hides the form, so it keeps the Owner that FormMain gave it at
    ''' load and its position.
    ''' </summary>
    Private Sub FormEditTransducer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

End Class
