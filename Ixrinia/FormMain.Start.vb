''' <summary>
''' The main window's start: what its code reads from Load on, the tab strip, and the hover and
''' timer handlers of the auto-discover and PC time buttons.
''' </summary>
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the graph with its lists, the live data writer, the command queue, the reply lists
    ''' and the calibration buffers before InitializeComponent, because the designer's property
    ''' changes already raise the joined handlers (Resize among them).
    ''' </summary>
    Public Sub New()
        Graph = New GraphPlot With {.GraphControlList = New List(Of AxiPlotLibrary.AxiPlotX), .CheckBoxList = New List(Of CheckBox), _
                                    .UsedChannel = New List(Of Integer), .FileLogChannelList = New List(Of Integer), _
                                    .PrevGraphPointInDiffUnit = New List(Of String), .PrevGraphPointInDiffUnitForCond = New List(Of String), _
                                    .SupportConductivity = New Boolean(15) {}}
        m_objAutoLog = New WriteATD
        m_GUIUpdateParamList = New List(Of Ixrinia.Common.GUIUpdateParam())
        m_astrCmdStringList = New List(Of String)
        m_HashLogged = New Hashtable
        BaseLocationAndSize = New List(Of Ixrinia.Common.BaseLocation)

        ' The replies store solution points 1 to 5 (m_nSelectedCalibPoint < 6), and each logged
        ' calibration holds five points (InitialiseCalLogInfo).
        m_nCalibrationPoints = 5
        m_CalibrationDataList = New List(Of Ixrinia.Common.CalibrationData)
        m_aConductivityTemp = New Double(m_nCalibrationPoints - 1) {}
        m_aCellConstants = New Double(m_nCalibrationPoints - 1) {}
        m_aIntercepts = New Double(m_nCalibrationPoints - 1) {}
        m_CalLogInfoList = New CalLogInfo(m_nCalibrationPoints - 1) {}
        ' One board temperature per address 0 to F; -999.999 means not read yet.
        m_PCBTempList = New Double(15) {}
        For nIndex As Integer = 0 To 15
            m_PCBTempList(nIndex) = -999.999
        Next
        m_bContinue = True

        InitializeComponent()

        ' Looks once a minute for transducers still missing (ContinuousAutoDiscoverTimer_Tick).
        ContinuousAutoDiscoverTimer.Interval = 60000
        ContinuousAutoDiscoverTimer.Enabled = True
    End Sub

#Region "Tab strip"

    ''' <summary>
    ''' The tab under x. The tab image shows Home, Data, Tools, Favorites and Help side by side in
    ''' equal widths (E_TabImageIndex 0 to 4); -1 outside the strip.
    ''' </summary>
    Private Function GetTabIndex(ByVal x As Integer) As Integer
        If x < 0 OrElse x >= PanelTabView.Width Then
            Return -1
        End If
        Return x * (E_TabImageIndex.Help + 1) \ PanelTabView.Width
    End Function

    ''' <summary>
    ''' The pressed tab shows its image until the button is released.
    ''' </summary>
    Private Sub PanelTabView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelTabView.MouseDown
        Try
            m_nLastIndex = GetTabIndex(e.X)
            If m_nLastIndex >= 0 Then
                SetTabViewBackImage(m_nLastIndex)
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Released on the pressed tab: Home shows the home screen, Data and Tools open their menus
    ''' under the tab, Favorites hosts the site list. Help has no screen.
    ''' </summary>
    Private Sub PanelTabView_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelTabView.MouseClick
        Dim ptMenu As Point
        Try
            If GetTabIndex(e.X) <> m_nLastIndex Then
                Exit Sub
            End If
            ptMenu = New Point(m_nLastIndex * PanelTabView.Width \ (E_TabImageIndex.Help + 1), PanelTabView.Height)
            Select Case m_nLastIndex
                Case E_TabImageIndex.Home
                    FormMainContainer.ClearContainer()
                    ' The graph on full screen belongs to the home page and stays.
                    If eScreenType <> ScreenType.Graph_Screen Then
                        eScreenType = ScreenType.Home_Screen
                    End If
                    SetTabViewBackImage(E_TabImageIndex.Home)
                    ShowHomeScreen()
                Case E_TabImageIndex.Data
                    ContextMenuStripData.Show(PanelTabView, ptMenu)
                Case E_TabImageIndex.Tools
                    ContextMenuStripConfigure.Show(PanelTabView, ptMenu)
                Case E_TabImageIndex.Favorites
                    FormMainContainer.ClearContainer()
                    eScreenType = ScreenType.Favourite_Screen
                    ' Recorded so that Activated and a closed menu restore this tab's image.
                    m_nLastPressedBtnIndex = E_TabImageIndex.Favorites
                    SetStatusBarText("", StatusBarAlarmLevel.AlarmLevel_Information)
                    FormSiteListView.UpdateSiteList()
                    FormMainContainer.AddItemsToContainer(FormSiteListView)
                    FormMainContainer.AddContainerToMainWindow()
            End Select
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Released away from the pressed tab: the strip shows the current page's tab again.
    ''' </summary>
    Private Sub PanelTabView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelTabView.MouseUp
        Try
            If GetTabIndex(e.X) <> m_nLastIndex Then
                SetTabViewBackImage(m_nLastPressedBtnIndex)
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the strip shows the current page's tab again, except while the Data or Tools menu
    ''' is open (its Closed handler restores the image).
    ''' </summary>
    Private Sub PanelTabView_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelTabView.MouseLeave
        Try
            If Not ContextMenuStripData.Visible AndAlso Not ContextMenuStripConfigure.Visible Then
                SetTabViewBackImage(m_nLastPressedBtnIndex)
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

#End Region

#Region "Auto discover and PC time buttons"

    ''' <summary>
    ''' While a discovery runs the button aborts it and shows the close image (DisableAllControls).
    ''' </summary>
    Private Sub ButtonAutoDiscover_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAutoDiscover.MouseEnter
        Try
            If IsAutoDiscoverInProgress Then
                HomeScreen.SetBackgroundImage(ButtonAutoDiscover, My.Resources.AutoDiscover_cancel_border, False)
                IxriniaToolTip.SetToolTip(ButtonAutoDiscover, "Abort auto discover")
            Else
                HomeScreen.SetBackgroundImage(ButtonAutoDiscover, My.Resources.AutoDiscover_border, False)
                IxriniaToolTip.SetToolTip(ButtonAutoDiscover, "Auto discover")
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub ButtonAutoDiscover_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAutoDiscover.MouseLeave
        Try
            If IsAutoDiscoverInProgress Then
                HomeScreen.SetBackgroundImage(ButtonAutoDiscover, My.Resources.close1, False)
            Else
                HomeScreen.SetBackgroundImage(ButtonAutoDiscover, My.Resources.AutoDiscover, False)
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs a discovery again when continuous auto-discovery is on and fewer transducers than asked
    ''' for were found, only on the home screen and while nothing else talks to them.
    ''' </summary>
    Private Sub ContinuousAutoDiscoverTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContinuousAutoDiscoverTimer.Tick
        Try
            If Formload AndAlso Common.m_bContAutoDisc AndAlso Not FirstAutoDiscoverTimer.Enabled AndAlso Not IsAutoDiscoverInProgress _
               AndAlso Not IsAcquisitionRunning AndAlso Not m_bCommandInProgress AndAlso Not m_bTestUploading _
               AndAlso eScreenType = ScreenType.Home_Screen AndAlso Common.TransducerList.Count < Common.m_nNoTransToAutoDiscover Then
                DoAutoDiscover()
            End If
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of ButtonPCTime_MouseLeave, which disposes and clears the image again.
    ''' </summary>
    Private Sub ButtonPCTime_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPCTime.MouseEnter
        Try
            ButtonPCTime.BackgroundImage = My.Resources.PCTime
            IxriniaToolTip.SetToolTip(ButtonPCTime, "Synchronize all transducer clocks with the PC")
        Catch ex As Exception
            LogExceptionInfo(ex)
        End Try
    End Sub

#End Region

End Class
