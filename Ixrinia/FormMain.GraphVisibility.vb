' Drives the main form's graph and device controls. Sixteen transducer check boxes show or hide
' their graph channels on every graph control. For transducers that support conductivity they also
' show or hide the conductivity chart, keeping Graph.VisibleGraphCount equal to the number of
' visible plots so SetGraphControlLocationAndSize can lay them out. UpdateGraphCheckBox clears a
' box by transducer name, which runs the same CheckedChanged handler, while firmware upgrades and
' baud rate changes go through DormeRex1 and report on the status bar. The resize handler derives
' scale factors, stores them in Common and re-lays out the panels, and the remaining members
' convert level units to psi, host Tools screens and restore tab images when menus close.
Imports DormeRex
Imports SmoothProgressBar
Imports System.Math
Imports Ixrinia.Common.ErrorLogger
Imports System.Runtime.InteropServices

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "Variable declaration"

    'Public Variables

#End Region

#Region "Function for set visiablity of transducer in graph control."

    ''' <summary>
    ''' Shared CheckedChanged handler for the sixteen transducer boxes. It maps the sender to a
    ''' zero-based transducer index and looks up that transducer's graph channel. It then sets the
    ''' channel's visibility on every graph control and finally decides whether the conductivity
    ''' chart and its button should be shown. Setting Checked inside this handler raises
    ''' CheckedChanged again. Assigning the value the box already holds does not raise the event.
    ''' </summary>
    Private Sub CheckBoxTransducer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        CheckBoxTransducer1.CheckedChanged, _
        CheckBoxTransducer2.CheckedChanged, _
        CheckBoxTransducer3.CheckedChanged, _
        CheckBoxTransducer4.CheckedChanged, _
        CheckBoxTransducer5.CheckedChanged, _
        CheckBoxTransducer6.CheckedChanged, _
        CheckBoxTransducer7.CheckedChanged, _
        CheckBoxTransducer8.CheckedChanged, _
        CheckBoxTransducer9.CheckedChanged, _
        CheckBoxTransducer10.CheckedChanged, _
        CheckBoxTransducer11.CheckedChanged, _
        CheckBoxTransducer12.CheckedChanged, _
        CheckBoxTransducer13.CheckedChanged, _
        CheckBoxTransducer14.CheckedChanged, _
        CheckBoxTransducer15.CheckedChanged, _
        CheckBoxTransducer16.CheckedChanged


        Dim chkSender As CheckBox = sender
        Dim count As Integer
        Dim transducerNo As Integer
        Dim m_gChannel As Integer

        Try

            ' Any toggle during acquisition ends with the box checked and no graph change.
            ' Unchecking is undone by forcing Checked back to True, which re-enters this handler
            ' once and stops at this same guard; checking an unchecked box is left checked but its
            ' channel visibility is not updated.
            If IsAcquisitionRunning = True Then
                chkSender.Checked = True
                SetStatusBarText("Transducer cannot be disconnected while Acquisition is in Progress", StatusBarAlarmLevel.AlarmLevel_Information)
                Exit Sub
            End If

            ' While HomeScreen.m_bDisConnectText is True, the box is forced off and nothing on the
            ' graphs changes; the re-entered call also stops here.
            If (HomeScreen.m_bDisConnectText = True) Then
                chkSender.Checked = False
                Exit Sub
            End If

            ' Boxes are matched by Name, so the result depends on the designer names. For example,
            ' CheckBoxTransducer5 gives index 4, which selects TransducerList(4). A name that
            ' matches no case leaves transducerNo at its default of 0.
            Select Case chkSender.Name
                Case CheckBoxTransducer1.Name
                    transducerNo = 0
                Case CheckBoxTransducer2.Name
                    transducerNo = 1
                Case CheckBoxTransducer3.Name
                    transducerNo = 2
                Case CheckBoxTransducer4.Name
                    transducerNo = 3
                Case CheckBoxTransducer5.Name
                    transducerNo = 4
                Case CheckBoxTransducer6.Name
                    transducerNo = 5
                Case CheckBoxTransducer7.Name
                    transducerNo = 6
                Case CheckBoxTransducer8.Name
                    m_gChannel = Common.TransducerList(7).GraphChannel
                    transducerNo = 7
                Case CheckBoxTransducer9.Name
                    transducerNo = 8
                Case CheckBoxTransducer10.Name
                    transducerNo = 9
                Case CheckBoxTransducer11.Name
                    transducerNo = 10
                Case CheckBoxTransducer12.Name
                    transducerNo = 11
                Case CheckBoxTransducer13.Name
                    transducerNo = 12
                Case CheckBoxTransducer14.Name
                    transducerNo = 13
                Case CheckBoxTransducer15.Name
                    transducerNo = 14
                Case CheckBoxTransducer16.Name
                    transducerNo = 15
            End Select
            ' The channel comes from the transducer record rather than from the box position, so
            ' box N drives whichever channel transducer N-1 is mapped to.
            m_gChannel = Common.TransducerList(transducerNo).GraphChannel

            ' On the log screen, channel visibility is left alone and only the conductivity chart
            ' logic below runs.
            If eScreenType <> ScreenType.Graph_Log_Screen Then
                For count = 0 To Graph.GraphControlList.Count - 1
                    Graph.GraphControlList(count).Channel(m_gChannel).Visible = chkSender.Checked
                Next

            End If


            'Check if the n'th transusers is checked or not and if it checked n'th then check if it will support conductivity
            If (eScreenType = ScreenType.Graph_Screen) Then

                ' VB's And evaluates both sides, so SupportConductivity is called for the index
                ' even when the box state alone would decide the branch.
                If chkSender.Checked = True And Graph.SupportConductivity(transducerNo) = True Then


                    ' The conductivity chart counts as one more visible plot. Showing it raises
                    ' VisibleGraphCount and re-lays out all graph controls to make room.
                    If AxiPlotConductivity.Visible = False Then
                        Me.ButtonConductivity.Enabled = True
                        HomeScreen.SetBackgroundImage(Me.ButtonConductivity, My.Resources.Cpressed, True)
                        AxiPlotConductivity.Visible = True
                        Graph.VisibleGraphCount += 1
                        Graph.SetGraphControlLocationAndSize(Graph.VisibleGraphCount)
                    Else
                        Me.ButtonConductivity.Enabled = True
                        HomeScreen.SetBackgroundImage(Me.ButtonConductivity, My.Resources.C, True)
                        ' The chart is already visible because another transducer turned it on.
                        ' The button switches back to the plain C image and PTCStatus(2) is
                        ' cleared, but VisibleGraphCount is left unchanged.
                        Graph.PTCStatus(2) = False
                    End If

                ElseIf chkSender.Checked = False And Graph.SupportConductivity(transducerNo) = True Then

                    ' The chart stays while any other checked transducer still has
                    ' DisplayConductivity set. For example, if transducers 2 and 5 are both
                    ' checked and displaying conductivity, unchecking 2 finds 5 and leaves the
                    ' button and chart as they are. This scan expects CheckBoxList to have at
                    ' least as many entries as TransducerList.
                    For count = 0 To Common.TransducerList.Count - 1
                        If Graph.CheckBoxList(count).Checked = True And Common.TransducerList(count).Conductivity.DisplayConductivity = True And count <> transducerNo Then
                            Exit Sub
                        End If
                    Next
                    ' Reached only when no other checked transducer displays conductivity, so the
                    ' button is disabled and greyed before the chart is hidden.
                    Me.ButtonConductivity.Enabled = False
                    HomeScreen.SetBackgroundImage(Me.ButtonConductivity, My.Resources.Grey_C2, True)
                    ' VisibleGraphCount is changed only together with the chart's Visible flag.
                    ' This keeps the plot count used for the layout in step with what is shown.
                    If AxiPlotConductivity.Visible = True Then
                        AxiPlotConductivity.Visible = False
                        Graph.VisibleGraphCount -= 1
                        Graph.SetGraphControlLocationAndSize(Graph.VisibleGraphCount)
                    End If


                End If
            Else


                ' Screens other than Graph_Screen follow the same show and hide steps. The one
                ' difference is that this branch does not clear PTCStatus(2) when the chart is
                ' already visible.
                If chkSender.Checked = True And Graph.SupportConductivity(transducerNo) = True Then


                    If AxiPlotConductivity.Visible = False Then
                        Me.ButtonConductivity.Enabled = True
                        HomeScreen.SetBackgroundImage(Me.ButtonConductivity, My.Resources.Cpressed, True)
                        AxiPlotConductivity.Visible = True
                        Graph.VisibleGraphCount += 1
                        Graph.SetGraphControlLocationAndSize(Graph.VisibleGraphCount)
                    Else
                        Me.ButtonConductivity.Enabled = True
                        HomeScreen.SetBackgroundImage(Me.ButtonConductivity, My.Resources.C, True)

                    End If

                ElseIf chkSender.Checked = False And Graph.SupportConductivity(transducerNo) = True Then

                    For count = 0 To Common.TransducerList.Count - 1
                        If Graph.CheckBoxList(count).Checked = True And Common.TransducerList(count).Conductivity.DisplayConductivity = True And count <> transducerNo Then
                            Exit Sub
                        End If
                    Next
                    Me.ButtonConductivity.Enabled = False
                    HomeScreen.SetBackgroundImage(Me.ButtonConductivity, My.Resources.Grey_C2, True)
                    If AxiPlotConductivity.Visible = True Then
                        AxiPlotConductivity.Visible = False
                        Graph.VisibleGraphCount -= 1
                        Graph.SetGraphControlLocationAndSize(Graph.VisibleGraphCount)
                    End If


                End If
            End If
        Catch ex As Exception
            ' Steps that ran before an exception, such as channel visibility changes, stay in
            ' effect. The exception is only logged.
            LogExceptionInfo(ex)
        End Try

    End Sub

#End Region

#Region "Function to update visibility of transducer in graph when it is disconnected"

    ''' <summary>
    ''' Unchecks the box whose Text equals the transducer's name, and the CheckedChanged handler
    ''' then hides that channel. During acquisition, however, the handler puts the check back.
    ''' Select Case takes the first box whose text matches, and if no text matches, no transducer
    ''' box changes.
    ''' </summary>
    Public Sub UpdateGraphCheckBox(ByVal TransId As Integer)

        Dim strTransducerName As String
        Try
            strTransducerName = ""
            ' A TransId outside TransducerList makes Item throw. The empty Catch then ends the
            ' method without logging and without clearing the all-transducers box.
            Dim TransObj As Ixrinia.Common.Transducer = Common.TransducerList.Item(TransId)
            strTransducerName = TransObj.TransducerName
            Select Case strTransducerName
                Case CheckBoxTransducer1.Text
                    CheckBoxTransducer1.Checked = False
                Case CheckBoxTransducer2.Text
                    CheckBoxTransducer2.Checked = False
                Case CheckBoxTransducer3.Text
                    CheckBoxTransducer3.Checked = False
                Case CheckBoxTransducer4.Text
                    CheckBoxTransducer4.Checked = False
                Case CheckBoxTransducer5.Text
                    CheckBoxTransducer5.Checked = False
                Case CheckBoxTransducer6.Text
                    CheckBoxTransducer6.Checked = False
                Case CheckBoxTransducer7.Text
                    CheckBoxTransducer7.Checked = False
                Case CheckBoxTransducer8.Text
                    CheckBoxTransducer8.Checked = False
                Case CheckBoxTransducer9.Text
                    CheckBoxTransducer9.Checked = False
                Case CheckBoxTransducer10.Text
                    CheckBoxTransducer10.Checked = False
                Case CheckBoxTransducer11.Text
                    CheckBoxTransducer11.Checked = False
                Case CheckBoxTransducer12.Text
                    CheckBoxTransducer12.Checked = False
                Case CheckBoxTransducer13.Text
                    CheckBoxTransducer13.Checked = False
                Case CheckBoxTransducer14.Text
                    CheckBoxTransducer14.Checked = False
                Case CheckBoxTransducer15.Text
                    CheckBoxTransducer15.Checked = False
                Case CheckBoxTransducer16.Text
                    CheckBoxTransducer16.Checked = False
            End Select

            ' Cleared whenever the lookup succeeds, including when no box text matched the name.
            CheckBoxAllTransducer.Checked = False
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Transducer and Seatainer Firmwre Upgradation"

    ''' <summary>
    ''' In normal mode the transducer is unlocked, flashed through DormeRex1, has its version
    ''' re-read and shown on the upgrade screen, and is then locked again. In emergency mode there
    ''' is no addressed transducer: the emergency form is closed and the upgrade runs on the given
    ''' port with an empty address. Progress and results are reported on the status bar in both
    ''' modes.
    ''' </summary>
    Public Function UpgradeFirmware(ByVal TransId As Integer, ByVal strFileName As String, Optional ByVal bEmergency As Boolean = False, Optional ByVal ComPort As String = "COM1") As Boolean
        Dim bRc As Boolean = False
        Try
            If bEmergency = False Then

                'Update the transducer status bar
                SetStatusBarText(LangDef.LoadString("FWUpgradingTxt") & " " & LangDef.LoadString("ForTxt") & " " & Common.TransducerList.Item(TransId).TransducerName, StatusBarAlarmLevel.AlarmLevel_Information)

                'Send the unlock command to the transducer
                SendNormalCommandToSetData(Common.TransducerList.Item(TransId).TransducerAddress, Ixrinia.Common.CommandSet.Unlock, "", "")

                'Upgrade the firmware
                bRc = DormeRex1.UpgradeXducerFirmware(Common.TransducerList.Item(TransId).TransducerAddress, strFileName, bEmergency, "COM1")
                ' A failed flash returns here, so the version refresh, the success message and the
                ' lock command are all skipped.
                If (bRc = False) Then
                    'Update the transducer status bar
                    SetStatusBarText(LangDef.LoadString("FWUpgradeFailedTxt") & " " & LangDef.LoadString("ForTxt") & " " & Common.TransducerList.Item(TransId).TransducerName, StatusBarAlarmLevel.AlarmLevel_Fatal)
                    Return True
                End If

                'Upgrade the firmware version text on Software FW upgrade screen to reflect the new FW version
                If (GetFirmwareVersion(TransId) = True) Then
                    ' The label index is the transducer's position among connected transducers
                    ' only. For example, if transducers 0 and 2 are connected and TransId is 2,
                    ' the index is 1. For a transducer not marked Connected, IndexOf gives -1.
                    My.Forms.FormFwSwUpgrade.m_FirmwareVersion(Common.TransducerList.FindAll(Function(t) t.Connected).IndexOf(Common.TransducerList(TransId))).Text = Common.TransducerList.Item(TransId).TransducerFirmwareVersion
                End If

                'Update the transducer status bar
                SetStatusBarText(LangDef.LoadString("FWUpgradeSuccessTxt") & " " & LangDef.LoadString("ForTxt") & " " & Common.TransducerList.Item(TransId).TransducerName, StatusBarAlarmLevel.AlarmLevel_Information)

                'Send the lock command to the transducer
                DormeRex1.SetDataToXducer(Common.TransducerList.Item(TransId).TransducerAddress, DormeRex.DormeRex.CommandSet.Lock, "", "")

            Else  'bEmergency = True
                'Close error form of emergency so that confirmation message may displayed
                My.Forms.FormEmergency.Close()
                'Update the transducer status bar
                SetStatusBarText(LangDef.LoadString("FWUpgradingTxt") & " " & LangDef.LoadString("inemergencymodeTxt"), StatusBarAlarmLevel.AlarmLevel_Information)
                ' No address is passed in emergency mode, and the port comes from the caller, with
                ' "COM1" as the default.
                bRc = DormeRex1.UpgradeXducerFirmware("", strFileName, bEmergency, ComPort)
                If bRc = False Then
                    'Update the transducer status bar
                    SetStatusBarText(LangDef.LoadString("FWUpgradeFailedTxt") & " " & LangDef.LoadString("inemergencymodeTxt"), StatusBarAlarmLevel.AlarmLevel_Fatal)
                Else
                    'Update the transducer status bar
                    SetStatusBarText(LangDef.LoadString("FWUpgradeSuccessTxt") & " " & LangDef.LoadString("inemergencymodeTxt"), StatusBarAlarmLevel.AlarmLevel_Information)
                End If

            End If

        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try

        Return True
    End Function

#End Region

#Region "Function to change the BAUD rate of the transducer"
    ''' <summary>
    ''' Translates the requested rate into a command code and sends it to each connected transducer
    ''' at the current rate. The new rate is recorded in DormeRex1 only when the last send
    ''' succeeded. The returned flag reflects only the last connected transducer's send. With no
    ''' transducer connected it stays False, so the old rate is kept and False is returned.
    ''' </summary>
    Public Function ChangeBaudRate(ByVal strBaudRate As String) As Boolean

        Dim bRc As Boolean = False
        Dim count As Integer
        ' Captured before any command is sent, so the original rate can be restored when the sends
        ' fail.
        Dim strCurrBaudRate As String = DormeRex1.CurrentBaudRate.ToString

        ' The wait dialog is closed in the Finally block, so it also closes when a conversion or
        ' port call throws.
        FormWait.ShowWaitDialog()

        Try
            ' Any rate text not listed in the chain below is sent with code 14.
            Dim strBaudCode As String = "14"

            If strBaudRate = "9600" Then
                strBaudCode = "16"
            ElseIf strBaudRate = "14400" Then
                strBaudCode = "15"
            ElseIf strBaudRate = "38400" Then
                strBaudCode = "13"
            ElseIf strBaudRate = "4800" Then
                strBaudCode = "17"
            ElseIf strBaudRate = "2400" Then
                strBaudCode = "18"
            ElseIf strBaudRate = "1200" Then
                strBaudCode = "19"
            Else
                strBaudCode = "14"
            End If

            For count = 0 To Common.TransducerList.Count - 1
                If Common.TransducerList(count).Connected = True Then
                    ' The port is reopened at the current rate before each send. A failed first
                    ' attempt gets one retry whose result is not checked. bRc is then overwritten
                    ' by the result of the send.
                    bRc = DormeRex1.InitializePort(DormeRex1.CurrentPort, DormeRex1.CurrentBaudRate, 2, 7, 1)
                    If bRc = False Then
                        DormeRex1.InitializePort(DormeRex1.CurrentPort, DormeRex1.CurrentBaudRate, 2, 7, 1)
                    End If
                    bRc = SendNormalCommandToSetData(Common.TransducerList.Item(count).TransducerAddress, Ixrinia.Common.CommandSet.BaudRate, "", strBaudCode)
                End If

            Next
            If (bRc = True) Then
                ' Non-numeric rate text throws here after the sends. The Catch logs it, and
                ' DormeRex1 keeps its previous CurrentBaudRate.
                DormeRex1.CurrentBaudRate = Convert.ToInt32(strBaudRate)
            Else
                DormeRex1.CurrentBaudRate = Convert.ToInt32(strCurrBaudRate)
            End If

        Catch ex As Exception
            LogExceptionInfo(ex)
        Finally
            FormWait.CloseWaitDialog()
        End Try

        Return bRc
    End Function

#End Region

#Region "Function to return current BAUD rate of transducer"
    ''' <summary>
    ''' Reads the rate DormeRex1 is using now, which ChangeBaudRate updates after a successful send.
    ''' </summary>
    Public Function GetCurrentBaudRate() As Integer
        Dim BaudRate As Integer
        BaudRate = CType(DormeRex1.CurrentBaudRate, Integer)
        Return BaudRate
    End Function

    ''' <summary>
    ''' The image is disposed before the reference is cleared, so its GDI resources are freed and
    ''' the button never draws a disposed image.
    ''' </summary>
    Private Sub ButtonPCTime_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPCTime.MouseLeave
        Try
            If (ButtonPCTime.BackgroundImage IsNot Nothing) Then
                ButtonPCTime.BackgroundImage.Dispose()
            End If
            ButtonPCTime.BackgroundImage = Nothing
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

#End Region

#Region "AdvanceSystemSettingsToolStripMenuItem_click Function for showing Advance system setting form on Screen"
    Private Sub AdvanceSystemSettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdvanceSystemSettingsToolStripMenuItem.Click
        Try
            ' The container is cleared before the screen type changes and the new screen is added,
            ' so only AdvanceSystemSettings ends up hosted.
            FormMainContainer.ClearContainer()
            eScreenType = ScreenType.Tools_Screen
            m_nLastPressedBtnIndex = 2
            SetStatusBarText("", StatusBarAlarmLevel.AlarmLevel_Information)
            FormMainContainer.AddItemsToContainer(AdvanceSystemSettings)
            FormMainContainer.AddContainerToMainWindow()
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub
#End Region

#Region "ConfigGraph and ConfigureUnit ToolStripMenuItem_Click: the graph settings and engineering unit screens"
    ''' <summary>
    ''' Hosts the graph settings screen like the other Tools screens, filled from the settings the
    ''' graphs use now (InitSettingsScreens).
    ''' </summary>
    Private Sub ConfigGraphToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfigGraphToolStripMenuItem.Click
        Try
            FormMainContainer.ClearContainer()
            eScreenType = ScreenType.Tools_Screen
            m_nLastPressedBtnIndex = E_TabImageIndex.Tools
            SetStatusBarText("", StatusBarAlarmLevel.AlarmLevel_Information)
            ' Filled once hosted: its Load gives the date pickers the formats their texts are read in.
            FormMainContainer.AddItemsToContainer(GraphSettings)
            GraphSettings.InitSettingsScreens()
            FormMainContainer.AddContainerToMainWindow()
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The engineering unit screen with a row per connected transducer and no cell chosen (-1
    ''' matches no row). Acquisition stops for the configuration reads; the home screen starts it
    ''' again.
    ''' </summary>
    Private Sub ConfigureUnitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfigureUnitToolStripMenuItem.Click
        AvoidCongesion()
        ShowConfigureScreen(-1, 0)
    End Sub
#End Region

#Region "IsRunning Function to check transducer is running or not"
    ''' <summary>
    ''' Lets other forms read the acquisition flag that the transducer box handler also checks.
    ''' </summary>
    Public Function IsRunning() As Boolean
        Return IsAcquisitionRunning
    End Function
#End Region

    Private Sub FormMain_RegionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.RegionChanged

    End Sub

#Region "Form Resize Function to resize the window"

    Private Sub FormMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try

            ' PanelCenter fills the space between the top and bottom panels, one pixel wider than
            ' the client area.
            PanelCenter.Left = 0
            PanelCenter.Top = PanelTop.Bottom
            PanelCenter.Size = New Size(Me.ClientSize.Width + 1, Me.ClientSize.Height - PanelTop.Height - PanelBottom.Height)

            'Calculate resize factor
            Dim WFactor As Double = PanelCenter.Width / 771
            Dim HFactor As Double = PanelCenter.Height / 415

            'Perform basic settings to patch the problem - effect of DPI change at run time
            Dim OffsetY As Integer = 0

            ' A minimized form reports a zero client size, which would give zero or negative
            ' factors. All layout work is therefore skipped until the form is restored.
            If (Not Me.WindowState = FormWindowState.Minimized) Then

                'Set the resize factor values in the Common module.
                Common.m_Wfactor = WFactor
                ' These values are stored in Common so other screens can scale with the same
                ' factors and restore the window position and size.
                Common.m_Hfactor = HFactor
                Common.m_LocationX = Me.Location.X
                Common.m_LocationY = Me.Location.Y
                Common.m_Width = Me.Width
                Common.m_Height = Me.Height
                DisplaySettings.DisplayControlSettings(PanelCenter.Controls, WFactor, HFactor)
                ' Transducer display controls are resized only after Formload is set, since before
                ' that HomeScreen's controls may not be built.
                If (Formload = True) Then
                    HomeScreen.SetTransducerControlProperty()
                    HomeScreen.SetTransducerChildControlProperty()
                    HomeScreen.ResizeTransducerDisplayControl()
                End If
                ' The transducer grid is hidden in every view except the list view.
                If (Not eViewType = ViewType.List_View) Then
                    HomeScreen.DataGridViewTransducer.Visible = False
                End If
                If eViewType = ViewType.Graph_View Then
                    ' The graphs are re-laid out with the current plot count, the same count the
                    ' conductivity chart logic keeps in step.
                    Graph.SetGraphControlLocationAndSize(Graph.VisibleGraphCount)
                End If

                ' The container is centered before it is resized and again after, so its final
                ' position comes from the new size.
                Common.SetControlInCenter(PanelCenter, FormMainContainer)
                ' The size is the base size times the scale factor times the DPI factor, rounded
                ' down. For example, a base width of 700 with WFactor 2 and a DPI factor of 1
                ' gives 1400.
                FormMainContainer.Width = Math.Floor(FormMainContainer.Base_Width * WFactor * Common.m_DPIFactor)
                FormMainContainer.Height = Math.Floor(FormMainContainer.Base_Height * HFactor * Common.m_DPIFactor)

                Common.SetControlInCenter(PanelCenter, FormMainContainer)
                ' Child controls are scaled by the container's real size ratio, which already
                ' includes the DPI factor and the rounding down.
                DisplaySettings.MainContainerDisplaySettings(FormMainContainer.Controls, FormMainContainer.Width / FormMainContainer.Base_Width, FormMainContainer.Height / FormMainContainer.Base_Height)

                ' The power warnings are written again after layout. The external power message
                ' takes precedence over the sleep mode message.
                If (m_bExternalPowerTxt = True) Then
                    SetStatusBarText(LangDef.LoadString("ExternalPowerTxt"), StatusBarAlarmLevel.AlarmLevel_Fatal)
                ElseIf (m_bSleepModeEnable = True) Then
                    SetStatusBarText("WARNING!!! – External power should be connected if disabling sleep mode, ", StatusBarAlarmLevel.AlarmLevel_Fatal)
                End If

                ' Invalidate marks the form for repainting, and Update and Refresh force that
                ' repaint now rather than on a later message.
                Me.Invalidate()
                Me.Update()
                Me.Refresh()
                PanelCenter.Refresh()
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub
#End Region

#Region "Function to change the value to the PSI selected UNIT"
    ''' <summary>
    ''' Converts a level in the given unit to psi by dividing by that unit's amount per psi. For
    ''' example, 23.073 FeetOfH2O or 68.947574 kPa both give 10 psi. Unlisted units pass through
    ''' unchanged. The result is text with at least one integer digit and six decimals, so 10
    ''' becomes "10.000000" using the current culture's decimal separator.
    ''' </summary>
    Function changeValueinPsi(ByVal Unit As Ixrinia.Common.LevelUnit, ByVal value As Double) As String
        Dim convertedValue As Double = value
        Try
            Select Case Unit
                Case Ixrinia.Common.LevelUnit.FeetOfH2O
                    convertedValue = value / 2.3073
                Case Ixrinia.Common.LevelUnit.psi
                    convertedValue = value * 1
                Case Ixrinia.Common.LevelUnit.kPa
                    convertedValue = value / 6.8947574
                Case Ixrinia.Common.LevelUnit.cmH2O
                    convertedValue = value / 70.3265
                Case Ixrinia.Common.LevelUnit.mH2O
                    convertedValue = value / 0.703265
                Case Ixrinia.Common.LevelUnit.mmH2O
                    convertedValue = value / 703.265
                Case Ixrinia.Common.LevelUnit.UserUnit
                    ' User units use transducer 0's scaling as (value - Offset) / Slope. With Slope
                    ' 2, Offset 1 and value 9, the result is 4. A zero Slope yields infinity or
                    ' NaN, since Double division does not throw.
                    convertedValue = (value - Common.TransducerList.Item(0).UserUnit.Offset) / Common.TransducerList.Item(0).UserUnit.Slope
            End Select

        Catch ex As System.Exception
            ' If an exception is raised, for instance by an empty TransducerList in the UserUnit
            ' case, convertedValue still holds the input. The input is then returned unconverted,
            ' formatted as usual.
            LogExceptionInfo(ex)
        End Try

        Return convertedValue.ToString("###0.000000")
    End Function
#End Region

#Region "Function to change the value to the PSI selected UNIT for Delta offset(acceorting to Screenshot 13 (version 5_0))"
    ''' <summary>
    ''' Uses the same conversions as changeValueinPsi but returns the Double unformatted, so callers
    ''' can keep calculating with it.
    ''' </summary>
    Function changeValueinPsiForDelTa(ByVal Unit As Ixrinia.Common.LevelUnit, ByVal value As Double) As Double
        Dim convertedValue As Double = value
        Try
            Select Case Unit
                Case Ixrinia.Common.LevelUnit.FeetOfH2O
                    convertedValue = value / 2.3073
                Case Ixrinia.Common.LevelUnit.psi
                    convertedValue = value * 1
                Case Ixrinia.Common.LevelUnit.kPa
                    convertedValue = value / 6.8947574
                Case Ixrinia.Common.LevelUnit.cmH2O
                    convertedValue = value / 70.3265
                Case Ixrinia.Common.LevelUnit.mH2O
                    convertedValue = value / 0.703265
                Case Ixrinia.Common.LevelUnit.mmH2O
                    convertedValue = value / 703.265
                Case Ixrinia.Common.LevelUnit.UserUnit
                    ' Same scaling from transducer 0 as in changeValueinPsi. If Item(0) throws,
                    ' the Catch logs it and the input value is returned.
                    convertedValue = (value - Common.TransducerList.Item(0).UserUnit.Offset) / Common.TransducerList.Item(0).UserUnit.Slope
            End Select

        Catch ex As System.Exception
            LogExceptionInfo(ex)
        End Try

        Return convertedValue
    End Function
#End Region

#Region "CreateCursor Function to load custom arrow cursor"
    ''' <summary>
    ''' Builds a Cursor from a cursor file through LoadCursorFromFile. A zero handle raises an
    ''' exception that the empty Catch swallows at once, so on any failure the result is Nothing and
    ''' callers must allow for that.
    ''' </summary>
    Private Shared Function CreateCursor(ByVal filename As String) As Cursor


        Dim hCursor As IntPtr
        Dim cursorObj As Cursor = Nothing

        Try
            ' Load the hand cursor from a file.
            hCursor = LoadCursorFromFile(filename)

            ' If the handle is zero an exception will be thrown.
            If Not IntPtr.Zero.Equals(hCursor) Then
                ' Create a new Cursor from the handle.
                cursorObj = New Cursor(hCursor)
            Else
                Throw New ApplicationException( _
                    "Could not create cursor from file " + filename)
            End If

        Catch ex As Exception
        End Try
        Return cursorObj

    End Function
#End Region

#Region "Common Colorcombine in Data and configure Menu"

    ''' <summary>
    ''' The tab image is restored only when the Data menu closes without an item being chosen and
    ''' without the application losing focus. If an item is chosen, that item's own handler sets the
    ''' screen.
    ''' </summary>
    Private Sub ContextMenuStripData_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles ContextMenuStripData.Closed

        Dim ContextMenuStrip As ContextMenuStrip = sender

        Try
            'If Selection is true then 
            If Not e.CloseReason = ToolStripDropDownCloseReason.ItemClicked And Not e.CloseReason = ToolStripDropDownCloseReason.AppFocusChange Then
                SetTabViewBackImage(m_nLastPressedBtnIndex)
            End If


        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the Data menu, the Configure menu also restores the tab image when it closes because
    ''' the application lost focus. Only an item click leaves the image alone.
    ''' </summary>
    Private Sub ContextMenuStripConfigure_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles ContextMenuStripConfigure.Closed

        Try
            'If Selection is True then
            If Not e.CloseReason = ToolStripDropDownCloseReason.ItemClicked Then
                SetTabViewBackImage(m_nLastPressedBtnIndex)
                Exit Sub
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try

    End Sub

#End Region

End Class
