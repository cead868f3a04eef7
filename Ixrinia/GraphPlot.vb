' Drives the three plot controls on FormMain: pressure at index 0, temperature at 1 and
' conductivity at 2 of GraphControlList. Each transducer of FormMain.Common.TransducerList appears
' as one channel on every plot, with a legend row and check box beside the plots.
' InitGraphControls runs once to fill the layout constants, the check box, legend and plot lists
' and the graph settings. ShowGraphPlot then refreshes legend rows and channel styles through
' UpdateCheckBoxList and SetChannelProperty, decides which plots show from PTCStatus and the
' support flags, applies axis settings, lays everything out scaled from a 771 x 415 design and
' autoscales; during acquisition AddDataToTransducer appends one point per transducer to its
' channel on all plots. PTCStatus, VisibleGraphCount, UsedChannel and each transducer's
' GraphChannel and GraphChannelPropertyIndex are shared between these methods, and most methods
' catch and log or drop their own exceptions, so a failing step ends only that method.
#Region "Imports"

Imports Ixrinia.Common

#End Region

Public Class GraphPlot

#Region "Variables Declaration"
    ''' <summary>
    ''' Number of visible plots as kept by callers: VsibleApporipateGraphControl and the ShowHide
    ''' methods add or subtract one, while HideGraph and InitGraphControls reset it to 0.
    ''' SetGraphControlLocationAndSize recounts from the controls' Visible flags into its own
    ''' parameter and leaves this field as it is.
    ''' </summary>
    Public VisibleGraphCount As Integer

    ''' <summary>
    ''' Top-left corners of the plots in the 771 x 415 design layout; SetGraphControlLocationAndSize
    ''' multiplies them by the panel's scale factors before use. The fourth corner is the lower slot
    ''' when two plots share the height.
    ''' </summary>
    Private FirstGraphLocation, SecondGraphLocation, ThirdGraphlocation, fourthGraphlocation As Point
    ''' <summary>
    ''' Plot sizes in the same design units: type 1 for three stacked plots, type 2 for two, type 3
    ''' for one plot filling the height.
    ''' </summary>
    Private GraphSizeType1, GraphSizeType2, GraphSizeType3 As Size

    Public DataList As ArrayList
    Private DataArray(,) As Double
    ''' <summary>
    ''' Whether each plot is wanted, indexed like GraphControlList (0 pressure, 1 temperature, 2
    ''' conductivity). The ShowHide methods flip it together with the plot's visibility, and
    ''' VsibleApporipateGraphControl only reconsiders plots whose entry is True, so the choice
    ''' survives HideGraph and a later ShowGraphPlot.
    ''' </summary>
    Public PTCStatus() As Boolean
    ''' <summary>
    ''' Filled by InitGraphControlList in the order pressure, temperature, conductivity; indices 0,
    ''' 1 and 2 throughout the class depend on that order.
    ''' </summary>
    Public GraphControlList As List(Of AxiPlotLibrary.AxiPlotX)
    ''' <summary>
    ''' Per-plot background and Y axis settings, indexed like GraphControlList; it may be empty,
    ''' which CustomSetGraphProperty checks and SetGraphProperty does not.
    ''' </summary>
    Public GraphPropertyList As List(Of GraphProperty)
    ''' <summary>
    ''' The 16 transducer check boxes, index i belonging to transducer i of TransducerList;
    ''' Legendlist follows the same order.
    ''' </summary>
    Public CheckBoxList As List(Of CheckBox)
    Public ColorArray() As Integer
    ''' <summary>
    ''' X axis settings shared by all three plots; AddDataToTransducer overwrites MinScale with the
    ''' first sample's OLE date time after each clear.
    ''' </summary>
    Public Xaxis As Axis
    Private BasePosition As Integer
    ''' <summary>
    ''' Trace styles indexed by a transducer's GraphChannelPropertyIndex; Color is an integer in the
    ''' layout built by RGB(), red in the low byte, which SystemColorFromRGBColor unpacks for the
    ''' legend labels.
    ''' </summary>
    Public TransducerProperty As TransducerProperty()
    ''' <summary>
    ''' Minutes elapsed since the first sample after a clear, summed by AddDataToTransducer from the
    ''' gaps between successive calls.
    ''' </summary>
    Public Time As Double
    ''' <summary>
    ''' When True, the next AddDataToTransducer call empties every channel and restarts Time and the
    ''' X axis minimum; ClearGraph sets it.
    ''' </summary>
    Public TimeZero As Boolean
   
    ''' <summary>
    ''' Legend colour labels, one per transducer row, in the same order as CheckBoxList.
    ''' </summary>
    Public Legendlist() As Label

    ''' <summary>
    ''' Channel numbers currently handed out by SetGraphChannelForTransducer;
    ''' RemovedItemFromUsedChannel and ClearGraphChannel give numbers back so they can be reused.
    ''' </summary>
    Public UsedChannel As List(Of Integer)
    Public UsedSerialNoList As List(Of TransducerGraphColor)
    Public TransducerListName As List(Of String)
    ''' <summary>
    ''' Channel numbers added to the plots for a log file; DeleteLogFileChannel removes each one
    ''' from all three plots and then empties the list.
    ''' </summary>
    Public FileLogChannelList As List(Of Integer)
    ''' <summary>
    ''' Declared without a type, so these hold Object; UpdateCheckBoxList stores Booleans in them
    ''' and VsibleApporipateGraphControl compares them with True to decide which plots may show.
    ''' </summary>
    Public bConductivitySupport, bTemperatureSupport, bPressureSupport

    ''' <summary>
    ''' One entry per point of the single transducer's pressure channel, its fields separated by
    ''' '+', with field n holding the point's value for pressure unit n.
    ''' ChangePressureGraphAccordigtoUnit reads entry j for point j, so entries must stay in step
    ''' with the channel's points.
    ''' </summary>
    Public PrevGraphPointInDiffUnit As List(Of String)
    ''' <summary>
    ''' Same layout for the conductivity channel, read by ChangeConductivityGraphAccordigtoUnit with
    ''' the conductivity unit as field index.
    ''' </summary>
    Public PrevGraphPointInDiffUnitForCond As List(Of String)
    Public m_bPressureUnitChanged As Boolean
    Public m_bTemperatureUnitChanged As Boolean
    Public m_bCondUnitChanged As Boolean
    Public jj As Integer
    ''' <summary>
    ''' Number of legend rows used on the log screen; SetGraphControlLocationAndSize sizes
    ''' PanelMainGraph from it instead of from the transducer count.
    ''' </summary>
    Public M_LogFileChannel As Integer
    ''' <summary>
    ''' Per transducer row, whether the transducer supports conductivity. UpdateCheckBoxList copies
    ''' it from TransducerList and InitGraphControls clears entries 0 to 15, so the array needs at
    ''' least 16 elements before that call.
    ''' </summary>
    Public SupportConductivity() As Boolean

#End Region

#Region "Show Graph Plot"

    ' Showing Graph Plot
    Public Sub ShowGraphPlot(Optional ByVal bAutoLogFile = True)
        ' The steps run in an order the later ones depend on. Log-file channels go first, so
        ' AddDeleteChannel tops up from the live channel count. UpdateCheckBoxList sets the
        ' support flags that VsibleApporipateGraphControl reads, and layout follows once
        ' visibility is settled. VsibleApporipateGraphControl adds to VisibleGraphCount without
        ' zeroing it, so HideGraph or InitGraphControls must have reset it for the count to match.
        ' Any exception ends the method silently.
        FormMain.PanelGraphControl.Visible = True
        PlaceGraphPanel()
        Dim GraphNo As Integer
        Dim bFirstTime As Boolean
        Dim yMax, yMin As Double
        Try

            ' During running Condition Graph showing Graph Control and set properties for that Graph

            ' Delete All Log File Channel
            DeleteLogFileChannel()
            ' Must precede VsibleApporipateGraphControl, because it sets bPressureSupport,
            ' bTemperatureSupport and, on the graph screen, bConductivitySupport.
            UpdateCheckBoxList()

            ' Visible Graph Control according to the ACS value and graph status
            VsibleApporipateGraphControl()

            ' Visible the Button to get access for individual channel in a total graph screen
            FormMain.ButtonPressure.Visible = True
            FormMain.ButtonTemperature.Visible = True
            FormMain.ButtonConductivity.Visible = True

            ' Applies axis titles and the configured Y range; on the graph screen the autoscaling
            ' below then replaces each plot's Y minimum and span.
            CustomSetGraphProperty()

            ' The argument is recounted inside from the plots' Visible flags, so only the
            ' visibility set just above matters.
            SetGraphControlLocationAndSize(VisibleGraphCount)


            ' Add & Delete Channel
            AddDeleteChannel()

            'Make Graph autoscalling
            ' if the Graph Screen is visible then make all graphs autoscalling
            If FormMain.eScreenType = FormMain.ScreenType.Graph_Screen Then
                ' For each plot, the Y range is the lowest GetYMin and highest GetYMax over the
                ' channels that hold points, hidden channels included. Channels without points are
                ' skipped, and when none hold points both limits stay 0.
                For GraphNo = 0 To 2
                    yMax = 0.0
                    yMin = 0.0
                    bFirstTime = False
                    For ChannelNo As Integer = 0 To GraphControlList(GraphNo).ChannelCount - 1
                        ' Set the minimum and maximum value for Y Axcis
                        If GraphControlList(GraphNo).Channel(ChannelNo).Count > 0 Then
                            If bFirstTime = False Then
                                yMax = GraphControlList(GraphNo).Channel(ChannelNo).GetYMax
                                yMin = GraphControlList(GraphNo).Channel(ChannelNo).GetYMin
                                bFirstTime = True
                            Else
                                If yMax < GraphControlList(GraphNo).Channel(ChannelNo).GetYMax Then
                                    yMax = GraphControlList(GraphNo).Channel(ChannelNo).GetYMax
                                End If

                                If yMin > GraphControlList(GraphNo).Channel(ChannelNo).GetYMin Then
                                    yMin = GraphControlList(GraphNo).Channel(ChannelNo).GetYMin
                                End If
                            End If
                        End If
                    Next ChannelNo

                    ' Pressure padding is 0.1% of the widest pressure range across all
                    ' transducers, from the lowest LowPressureRange to the highest
                    ' HighPressureRange. Two transducers rated 0 to 30 and 0 to 100 give a span of
                    ' 100 and padding 0.1; with data from 10 to 12 the axis becomes Min 9.9, Span
                    ' 2.2.
                    If GraphNo = 0 Then
                        Dim DefaultYSpan As Double = 0
                        Dim PressureSpan, YMinRange, YMaxRange As Double
                        ' Transducer 0 is read before the loop, so an empty TransducerList throws
                        ' here and the outer Catch ends the method, leaving the temperature and
                        ' conductivity plots unscaled as well.
                        YMaxRange = CDbl(FormMain.Common.TransducerList(0).HighPressureRange)
                        YMinRange = CDbl(FormMain.Common.TransducerList(0).LowPressureRange)
                        ' A range that fails to convert stops the scan but keeps the extremes
                        ' found up to that transducer.
                        Try
                            For TransducerCount As Integer = 1 To FormMain.Common.TransducerList.Count - 1
                                If (YMaxRange < CDbl(FormMain.Common.TransducerList(TransducerCount).HighPressureRange)) Then
                                    YMaxRange = CDbl(FormMain.Common.TransducerList(TransducerCount).HighPressureRange)
                                End If
                                If (YMinRange > CDbl(FormMain.Common.TransducerList(TransducerCount).LowPressureRange)) Then
                                    YMinRange = CDbl(FormMain.Common.TransducerList(TransducerCount).LowPressureRange)
                                End If
                            Next TransducerCount
                        Catch ex As Exception
                        End Try

                        PressureSpan = (YMaxRange - YMinRange)
                        ' With one transducer the span is multiplied by the coefficient for its
                        ' pressure unit; with several it is used as it stands, and
                        ' GetLevelUnitAsString labels the axis psi in that case.
                        If FormMain.Common.TransducerList.Count = 1 Then
                            DefaultYSpan = PressureSpan * FormMain.GetConversionCoeffs(CType(FormMain.Common.TransducerList(0).Pressure.Unit, LevelUnit)) * 0.001
                        Else
                            DefaultYSpan = PressureSpan * 0.001
                        End If
                        GraphControlList(GraphNo).YAxis(0).Min = yMin - DefaultYSpan
                        GraphControlList(GraphNo).YAxis(0).Span = yMax - yMin + 2 * DefaultYSpan
                        GraphControlList(0).XAxis(0).ZoomToFit()
                    ElseIf GraphNo = 1 Then
                        ' Temperature gets a fixed margin of 5 axis units on each side: data from
                        ' 20 to 25 gives Min 15 and Span 15.
                        GraphControlList(GraphNo).YAxis(0).Min = yMin - 5
                        GraphControlList(GraphNo).YAxis(0).Span = (yMax - yMin) + 10
                        GraphControlList(GraphNo).XAxis(0).ZoomToFit()
                    ElseIf GraphNo = 2 Then
                        ' Conductivity uses the same fixed margin of 5 units on each side as
                        ' temperature.
                        GraphControlList(GraphNo).YAxis(0).Min = yMin - 5
                        GraphControlList(GraphNo).YAxis(0).Span = (yMax - yMin) + 10
                        GraphControlList(2).XAxis(0).ZoomToFit()
                    End If
                Next GraphNo
            End If
        Catch ex As System.Exception

        End Try
    End Sub


    ''' <summary>
    ''' Places the graph panel again in the centre panel, over the home screen: where the home screen
    ''' does not let what lies beneath show through (WS_EX_TRANSPARENT), and where the panel's window
    ''' was left outside the centre panel's (Mono, after the home screen form joined the panel), for the
    ''' live graph and the graph view of a file. ShowCurrentView brings the home screen back to the front.
    ''' </summary>
    Public Sub PlaceGraphPanel()
        FormMain.PanelCenter.Controls.Remove(FormMain.PanelGraphControl)
        FormMain.PanelCenter.Controls.Add(FormMain.PanelGraphControl)
        FormMain.PanelGraphControl.BringToFront()
    End Sub

    ' Hiding all the Graph Plot
    Public Sub HideGraph()

        ' Hides the three plots, the per-plot buttons, the choose-parameter picture and both
        ' legend panels, then the graph panel itself. VisibleGraphCount returns to 0 so the next
        ' VsibleApporipateGraphControl counts from zero. PTCStatus is left alone, so the same
        ' plots come back on the next ShowGraphPlot.
        Dim i As Integer

        Try
            For i = 0 To GraphControlList.Count - 1
                GraphControlList(i).Visible = False
            Next

            ' During Home Screen, Disble the Button to get access for individual channel in a total Graph screen
            FormMain.ButtonPressure.Visible = False
            FormMain.ButtonTemperature.Visible = False
            FormMain.ButtonConductivity.Visible = False
            FormMain.PictureBoxChooseParameter.Visible = False
            ' PSIPanel Control Visibility
            FormMain.PanelMainGraph.Visible = False
            FormMain.PanelName.Visible = False
            VisibleGraphCount = 0
            FormMain.PanelGraphControl.Visible = False
        Catch ex As System.Exception
        End Try
    End Sub

    'Show or hide Pressure Graph
    Public Sub ShowHidePressureGraph()
        ' Toggles the pressure plot and keeps PTCStatus(0) and VisibleGraphCount in step, so the
        ' choice outlives HideGraph; the remaining plots are then laid out again. The temperature
        ' and conductivity versions below do the same with index 1 and 2.
        Try
            If FormMain.AxiPlotPressure.Visible = True Then
                FormMain.AxiPlotPressure.Visible = False
                PTCStatus(0) = False
                VisibleGraphCount -= 1
                SetGraphControlLocationAndSize(VisibleGraphCount)
            Else
                FormMain.AxiPlotPressure.Visible = True
                PTCStatus(0) = True
                VisibleGraphCount += 1
                SetGraphControlLocationAndSize(VisibleGraphCount)
            End If

        Catch ex As System.Exception
        End Try
    End Sub

    ' Show or hide Temperature Graph
    Public Sub ShowHideTemperatureGraph()
        ' Same toggle as the pressure version, for PTCStatus(1) and the temperature plot.
        Try
            If FormMain.AxiPlotTemperature.Visible = True Then
                FormMain.AxiPlotTemperature.Visible = False
                PTCStatus(1) = False
                VisibleGraphCount -= 1
                SetGraphControlLocationAndSize(VisibleGraphCount)
            Else
                FormMain.AxiPlotTemperature.Visible = True
                PTCStatus(1) = True
                VisibleGraphCount += 1
                SetGraphControlLocationAndSize(VisibleGraphCount)
            End If

        Catch ex As System.Exception
        End Try
    End Sub

    ' Show or hide Conductivity Graph
    Public Sub ShowHideConductivityGraph()
        ' Same toggle for PTCStatus(2); when laid out, the conductivity plot always takes the
        ' bottom slot.
        Try
            If FormMain.AxiPlotConductivity.Visible = True Then
                FormMain.AxiPlotConductivity.Visible = False
                PTCStatus(2) = False
                VisibleGraphCount -= 1
                SetGraphControlLocationAndSize(VisibleGraphCount)
            Else
                FormMain.AxiPlotConductivity.Visible = True
                PTCStatus(2) = True
                VisibleGraphCount += 1
                SetGraphControlLocationAndSize(VisibleGraphCount)
            End If
        Catch ex As System.Exception
        End Try
    End Sub

#End Region
    ' setting the graph control size and location
    Public Sub SetGraphControlLocationAndSize(ByVal VisibleGraphCount As Integer)
        ' Positions and sizes the visible plots by scaling the 771 x 415 design layout to
        ' PanelCenter. A 1542 x 830 panel gives FactorX = FactorY = 2, so with three plots the
        ' temperature plot goes to (320, 282) at 1212 x 266. The method then rescales the panel's
        ' child controls, sets the legend panel height, restacks the legend rows and sizes the
        ' axis fonts.
        Dim FactorX As Double
        Dim FactorY As Double
        Dim ChannelCount As Integer

        ' calculating the width factor
        FactorX = FormMain.PanelCenter.Width / 771
        FactorY = FormMain.PanelCenter.Height / 415

        ' While the form is minimized, the stored factors from FormMain.Common are used rather
        ' than ratios taken from the panel's current size.
        If FormMain.WindowState = FormWindowState.Minimized Then
            FactorX = FormMain.Common.m_Wfactor
            FactorY = FormMain.Common.m_Hfactor
        End If

        ' The passed count is discarded and recounted from the plots' Visible flags; only this
        ' parameter changes, not the field of the same name.
        VisibleGraphCount = 0

        For ChannelCount = 0 To GraphControlList.Count - 1

            If GraphControlList(ChannelCount).Visible = True Then
                VisibleGraphCount = VisibleGraphCount + 1
            End If

        Next

        Try
            ' Slots depend on how many plots are visible: one plot fills the height at the first
            ' corner, two share it at the first and fourth corners, and three stack at the first,
            ' second and third. Pressure always takes the top slot; temperature takes the top when
            ' pressure is hidden and otherwise the next one; conductivity always takes the bottom.
            ' In design units, three stacked plots run 5 to 138, 141 to 274 and 277 to 410; two
            ' run 5 to 205 and 210 to 410.
            If FormMain.AxiPlotPressure.Visible = True Then
                FormMain.AxiPlotPressure.Location = New Point(FirstGraphLocation.X * FactorX, FirstGraphLocation.Y * FactorY)
                If VisibleGraphCount = 1 Then
                    FormMain.AxiPlotPressure.Size = New Size(GraphSizeType3.Width * FactorX, GraphSizeType3.Height * FactorY)
                ElseIf VisibleGraphCount = 2 Then
                    FormMain.AxiPlotPressure.Size = New Size(GraphSizeType2.Width * FactorX, GraphSizeType2.Height * FactorY)
                ElseIf VisibleGraphCount = 3 Then

                    FormMain.AxiPlotPressure.Size = New Size(GraphSizeType1.Width * FactorX, GraphSizeType1.Height * FactorY)
                End If
            End If

            If FormMain.AxiPlotTemperature.Visible = True Then
                If VisibleGraphCount = 1 Then
                    FormMain.AxiPlotTemperature.Location = New Point(FirstGraphLocation.X * FactorX, FirstGraphLocation.Y * FactorY)
                    FormMain.AxiPlotTemperature.Size = New Size(GraphSizeType3.Width * FactorX, GraphSizeType3.Height * FactorY)
                ElseIf VisibleGraphCount = 2 Then
                    If FormMain.AxiPlotPressure.Visible = True Then
                        FormMain.AxiPlotTemperature.Location = New Point(fourthGraphlocation.X * FactorX, fourthGraphlocation.Y * FactorY)
                    Else
                        FormMain.AxiPlotTemperature.Location = New Point(FirstGraphLocation.X * FactorX, FirstGraphLocation.Y * FactorY)
                    End If
                    FormMain.AxiPlotTemperature.Size = New Size(GraphSizeType2.Width * FactorX, GraphSizeType2.Height * FactorY)
                ElseIf VisibleGraphCount = 3 Then
                    FormMain.AxiPlotTemperature.Location = New Point(SecondGraphLocation.X * FactorX, SecondGraphLocation.Y * FactorY)
                    FormMain.AxiPlotTemperature.Size = New Size(GraphSizeType1.Width * FactorX, GraphSizeType1.Height * FactorY)
                End If

            End If

            If FormMain.AxiPlotConductivity.Visible = True Then
                If VisibleGraphCount = 1 Then
                    FormMain.AxiPlotConductivity.Location = New Point(FirstGraphLocation.X * FactorX, FirstGraphLocation.Y * FactorY)
                    FormMain.AxiPlotConductivity.Size = New Size(GraphSizeType3.Width * FactorX, GraphSizeType3.Height * FactorY)
                ElseIf VisibleGraphCount = 2 Then
                    FormMain.AxiPlotConductivity.Location = New Point(fourthGraphlocation.X * FactorX, fourthGraphlocation.Y * FactorY)
                    FormMain.AxiPlotConductivity.Size = New Size(GraphSizeType2.Width * FactorX, GraphSizeType2.Height * FactorY)
                ElseIf VisibleGraphCount = 3 Then
                    FormMain.AxiPlotConductivity.Location = New Point(ThirdGraphlocation.X * FactorX, ThirdGraphlocation.Y * FactorY)
                    FormMain.AxiPlotConductivity.Size = New Size(GraphSizeType1.Width * FactorX, GraphSizeType1.Height * FactorY)
                End If


            End If
            ' set the visibility false for pictureboxchooseparameter
            If VisibleGraphCount = 0 Then
                FormMain.PictureBoxChooseParameter.Visible = True
            Else
                FormMain.PictureBoxChooseParameter.Visible = False
            End If

            Dim controlcoll As Control.ControlCollection
            controlcoll = FormMain.PanelGraphControl.Controls

            ' The factors passed on here are multiplied by m_DPIFactor, while the plot positions
            ' above use them unmultiplied.
            DisplaySettings.DisplayControlSettings(controlcoll, FactorX * FormMain.Common.m_DPIFactor, FactorY * FormMain.Common.m_DPIFactor)

            ' One legend row per transducer, or per log-file channel on the log screen, plus a
            ' single pixel: four rows of 25 give 101. This replaces the height UpdateCheckBoxList
            ' set, which adds one pixel per row.
            If FormMain.eScreenType <> FormMain.ScreenType.Graph_Log_Screen Then
                ' Set main graph Panel height
                FormMain.PanelMainGraph.Height = (FormMain.Common.TransducerList.Count) * FormMain.PanelTrans1.Height + 1
            Else
                FormMain.PanelMainGraph.Height = (M_LogFileChannel) * FormMain.PanelTrans1.Height + 1
            End If

            ' Restacks the legend rows after the panel height is set.
            SetPannelLocationAndSize()

            Dim FontFactor As Double
            Dim LabelFactor As Double

            ' Fonts follow the smaller of the two factors, so text keeps its proportion in the
            ' tighter direction: FactorX 2 and FactorY 1.5 give label fonts of 9 and title fonts
            ' of 10.5.
            If FactorX < FactorY Then
                FontFactor = 7 * FactorX
                LabelFactor = 6 * FactorX
            Else
                FontFactor = 7 * FactorY
                LabelFactor = 6 * FactorY
            End If
            For i As Integer = 0 To GraphControlList.Count - 1

                GraphControlList(i).YAxis(0).LabelsFont.Size = LabelFactor
                GraphControlList(i).XAxis(0).LabelsFont.Size = LabelFactor
                GraphControlList(i).YAxis(0).TitleFont.Size = FontFactor
                GraphControlList(i).XAxis(0).TitleFont.Size = FontFactor

            Next
        Catch ex As System.Exception

        End Try
    End Sub
#Region "Add Delete Channel"
    'Add & Delete Channel

    Public Sub AddDeleteChannel()
        ' if channel is logged in the file as per the view setting then 
        ' the channel will be added in the graph, otherwise channel
        ' will not be delted

        Dim i As Integer = 1
        ' Only adds channels: each plot is brought up to one channel per transducer, counted from
        ' the pressure plot's ChannelCount, so the three plots must hold the same number of
        ' channels. With 2 channels and 4 transducers, two channels are added to each plot. When
        ' there are already as many channels as transducers, or more, nothing changes. The outer
        ' loop only guards the inner one and exits after a single pass.
        Dim NoOFTransducer As Integer = FormMain.Common.TransducerList.Count

        i = FormMain.AxiPlotPressure.ChannelCount
        Try
            While i <= NoOFTransducer
                While i < NoOFTransducer
                    FormMain.AxiPlotPressure.AddChannel()
                    FormMain.AxiPlotTemperature.AddChannel()
                    FormMain.AxiPlotConductivity.AddChannel()
                    i = i + 1
                End While
                Exit While
            End While
        Catch ex As Exception
            FormMain.AddToLog("AddDeleteChannel() exception " & ex.Message)
        End Try


    End Sub

#End Region

#Region "Clear Graph"

    'Clear Graphs
    Public Sub ClearGraph()
        ' Empties every channel on the three plots, bounded by the pressure plot's channel count.
        ' It then sets TimeZero so the next sample restarts Time and the X axis minimum.
        Dim i As Integer

        Try
            FormMain.AddToLog("ClearGraph()")

            For i = 0 To FormMain.AxiPlotPressure.ChannelCount - 1
                FormMain.AxiPlotPressure.Channel(i).Clear()
                FormMain.AxiPlotTemperature.Channel(i).Clear()
                FormMain.AxiPlotConductivity.Channel(i).Clear()
            Next

            Time = 0
            TimeZero = True

        Catch ex As System.Exception
            FormMain.AddToLog("In clear Data Exception" & ex.Message)
        End Try
    End Sub

#End Region

#Region "Update Check Box List"

    ''' <summary>
    ''' Refreshes the legend rows from TransducerList and sets the support flags that decide which
    ''' plots may show. Rows are only rewritten on the graph screen; on the log screen the panels
    ''' are just shown again.
    ''' </summary>
    Public Sub UpdateCheckBoxList()
        Dim bcheck As Boolean = True
        Dim bSiteNameExist As Boolean = False
        Dim i As Integer
        Dim nNoOfTransducer As Integer = FormMain.Common.TransducerList.Count

        ' Every model but 285 and 288 measures level, and every model temperature.
        bPressureSupport = FormMain.Common.TransducerList.Exists(Function(t) t.ModelNumber <> 285 And t.ModelNumber <> 288)
        ' Temperature is available whenever any transducer is listed; an empty list leaves all
        ' three flags False on the graph screen.
        bTemperatureSupport = nNoOfTransducer > 0

        If FormMain.eScreenType = FormMain.ScreenType.Graph_Screen Then

            ' The legend panels are hidden while rows are rewritten and shown again at the end,
            ' for both graph screens.
            FormMain.PanelMainGraph.Hide()

            FormMain.PanelMainGraph.Height = (nNoOfTransducer) * (FormMain.PanelTrans1.Height + 1)
            FormMain.PanelName.Hide()
            ' Reset on each call; it turns True only if some connected transducer has
            ' DisplayConductivity set, which also enables the conductivity button.
            bConductivitySupport = False
            Try

                ' Row i uses check box and legend i, of which there are 16. A seventeenth
                ' transducer throws out of range and the Catch logs it, so the rows after it and
                ' the all-transducer box are not updated.
                For i = 0 To nNoOfTransducer - 1

                    CheckBoxList(i).Checked = FormMain.Common.TransducerList(i).Connected
                    SupportConductivity(i) = FormMain.Common.TransducerList(i).SupportConductivity

                    'get a string for the transducer name.  Is added to the end of the transducer name with an "@" to separate transducer name
                    'from site name.
                    Dim sTransducerName As String

                    If FormMain.Common.TransducerList(i).SiteName = "" Then
                        sTransducerName = FormMain.Common.TransducerList(i).TransducerName
                    Else
                        sTransducerName = FormMain.Common.TransducerList(i).TransducerName & "@" & FormMain.Common.TransducerList(i).SiteName

                    End If

                    ' Names of 12 characters or more are cut to 10 plus an ellipsis, so
                    ' "WellNorth@SiteA" shows as "WellNorth@..."; names of 11 characters are shown
                    ' whole.
                    If sTransducerName.Length < 12 Then
                        CheckBoxList(i).Text = sTransducerName
                    Else
                        CheckBoxList(i).Text = sTransducerName.Substring(0, 10) & "..."
                    End If

                    ' The all-transducer box ends checked only when every transducer is connected;
                    ' with no transducers it is checked.
                    If CheckBoxList(i).Checked = False Then
                        bcheck = False
                    End If

                    Dim ChannelNo As Integer

                    ChannelNo = FormMain.Common.TransducerList(i).GraphChannel

                    ' Must come before the legend colour and channel visibility.
                    ' SetChannelProperty may assign the transducer's GraphChannelPropertyIndex,
                    ' which the legend colour reads. It also marks the channel visible on all
                    ' plots, and the next lines narrow that to the connection state.
                    SetChannelProperty(FormMain.Common.TransducerList(i).GraphChannel, i)

                    ' Set Legend Color 
                    Legendlist(i).BackColor = SystemColorFromRGBColor(TransducerProperty(FormMain.Common.TransducerList(i).GraphChannelPropertyIndex).Color)

                    ' Pressure Channel Visibility
                    FormMain.AxiPlotPressure.Channel(FormMain.Common.TransducerList(i).GraphChannel).Visible = FormMain.Common.TransducerList(i).Connected

                    ' Temperature Channel Visibility
                    FormMain.AxiPlotTemperature.Channel(FormMain.Common.TransducerList(i).GraphChannel).Visible = FormMain.Common.TransducerList(i).Connected

                    ' Conductivity Channel Visibility
                    FormMain.AxiPlotConductivity.Channel(FormMain.Common.TransducerList(i).GraphChannel).Visible = FormMain.Common.TransducerList(i).Connected

                    If FormMain.Common.TransducerList(i).Connected = True And FormMain.Common.TransducerList(i).Conductivity.DisplayConductivity Then
                        bConductivitySupport = True
                        FormMain.ButtonConductivity.Enabled = True
                    End If

                Next i
                FormMain.CheckBoxAllTransducer.Checked = bcheck

            Catch ex As System.Exception
                FormMain.LogExceptionInfo(ex)
            End Try

        End If
        If (FormMain.eScreenType = FormMain.ScreenType.Graph_Screen Or FormMain.eScreenType = FormMain.ScreenType.Graph_Log_Screen) Then
            FormMain.PanelMainGraph.Show()
            FormMain.PanelName.Show()
        End If

    End Sub

#End Region

#Region "Refresh Graph"
    ''' <summary>
    ''' Resynchronises the legend rows and channel counts with TransducerList without laying out or
    ''' rescaling the plots.
    ''' </summary>
    Public Sub RefreshGraph()
        Try
            UpdateCheckBoxList()
            AddDeleteChannel()

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub
#End Region


#Region "Initialize Graph Controls"

    ' Initializing Graph Controls
    Public Sub InitGraphControls()
        ' One-time setup: marks all three plots as wanted, fixes the design layout, fills the
        ' legend array and the check box and plot lists, reads the graph settings and clears the
        ' conductivity flags. The two list fillers append to lists that must already exist, and a
        ' second call would list every control twice, so call this only once.
        Dim i As Integer
        Try
            ' Initializing Graph Control Array and Graph Control List

            PTCStatus = New Boolean(2) {True, True, True}
            VisibleGraphCount = 0

            ' Places of the plots in the 771 x 415 layout, right of the legend (PanelName and
            ' PanelMainGraph): one plot takes the whole height (type 3), two share it (first and
            ' fourth location, type 2), three are stacked (first, second, third, type 1).
            FirstGraphLocation = New Point(160, 5)
            SecondGraphLocation = New Point(160, 141)
            ThirdGraphlocation = New Point(160, 277)
            fourthGraphlocation = New Point(160, 210)
            GraphSizeType1 = New Size(606, 133)
            GraphSizeType2 = New Size(606, 200)
            GraphSizeType3 = New Size(606, 405)

            ' Initializing Check Box Array and legend array and List

            Legendlist = New Label(15) {FormMain.LabelLegend1, FormMain.LabelLegend2, FormMain.LabelLegend3, FormMain.LabelLegend4, FormMain.LabelLegend5, FormMain.LabelLegend6, FormMain.LabelLegend7, FormMain.LabelLegend8, FormMain.LabelLegend9, FormMain.LabelLegend10,
                                    FormMain.LabelLegend11, FormMain.LabelLegend12, FormMain.LabelLegend13, FormMain.LabelLegend14, FormMain.LabelLegend15, FormMain.LabelLegend16}

            InitCheckBoxList()
            InitGraphControlList()

            ReadGraphSettingsXML()
            For i = 0 To 15
                SupportConductivity(i) = False
            Next
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub


    'Set all graph Property from reading the GraphSettings.XML
    Public Sub SetGraphProperty()
        ' Applies GraphPropertyList and Xaxis to each plot, including the X span, which is the
        ' product of DataAcquisitionInterval and Xaxis.Span taken as milliseconds and turned into
        ' OLE date units. GraphPropertyList must hold an entry for each plot; an empty list throws
        ' on the first plot and the Catch logs it. Off the graph screen, a fixed gradient replaces
        ' the configured background.
        Dim i As Integer
        Dim TitleName() As String = New String(2) {" ( " + LangDef.LoadString("psiTxt") + " )", " ( " + LangDef.LoadString("CelsiusTxt") + " )", " (mS)"}
        Dim Time As System.DateTime
        Try
            For i = 0 To GraphControlList.Count - 1
                ' Set Background starting color, ending color and gradient Direction
                If FormMain.eScreenType = FormMain.ScreenType.Graph_Screen Then
                    GraphControlList(i).BackGroundGradientEnabled = GraphPropertyList(i).Background.GradientEnabled
                    GraphControlList(i).BackGroundColor = GraphPropertyList(i).Background.BackgroundColor
                    GraphControlList(i).BackGroundGradientStartColor = GraphPropertyList(i).Background.BackgroundStartColor
                    GraphControlList(i).BackGroundGradientStopColor = GraphPropertyList(i).Background.BackgroundEndColor
                    GraphControlList(i).BackGroundGradientDirection = GraphPropertyList(i).Background.GradientDirection
                Else
                    GraphControlList(i).BackGroundGradientEnabled = True
                    GraphControlList(i).BackGroundGradientStartColor = Drawing.Color.FromArgb(255, 33, 203, 182)
                    GraphControlList(i).BackGroundGradientStopColor = Drawing.Color.FromArgb(255, 179, 251, 238)
                    GraphControlList(i).BackGroundGradientDirection = CType(1, iPlotLibrary.TxiFillDirection)

                End If

                ' Set X Axis Title Name and Minimum Scale
                GraphControlList(i).XAxis(0).Title = Xaxis.Title
                ' Once data has arrived, Xaxis.MinScale is the first sample's OLE date time, so
                ' every plot starts its X axis there.
                GraphControlList(i).XAxis(0).Min = Xaxis.MinScale

                ' Converting Seconds to milliseconds and set span of X Scale 
                Time = DateTime.FromOADate(0)
                Time = Time.AddMilliseconds(FormMain.DataAcquisitionInterval * Xaxis.Span)
                GraphControlList(i).XAxis(0).Span = Time.ToOADate

                ' Set Grid lines Visibility, scale type and tick counts for the grid lines of X Scale
                GraphControlList(i).XAxis(0).GridLinesVisible = Xaxis.GridLineVisible
                GraphControlList(i).XAxis(0).ScaleType = Xaxis.ScaleType


                ' Set the Y Scale Tick type (Linear or Logarithm)
                GraphControlList(i).YAxis(0).ScaleType = GraphPropertyList(i).YAxis.ScaleType

                ' Set the Y Axis Title name
                GraphControlList(i).YAxis(0).Title = GraphPropertyList(i).YAxis.Title & GetLevelUnitAsString(i)

                ' Set the Y Axis Minimum Scale
                GraphControlList(i).YAxis(0).Min = GraphPropertyList(i).YAxis.MinScale

                ' Set the span of Y Axis
                GraphControlList(i).YAxis(0).Span = GraphPropertyList(i).YAxis.Span

                ' Set the Grid lines Visibility, Grid lines tick counts for the Gridlines for Y Scale
                GraphControlList(i).YAxis(0).GridLinesVisible = GraphPropertyList(i).YAxis.GridLineVisible

                ' Set the Scale Tick type (Linear or Logarithm)
                GraphControlList(i).YAxis(0).ScaleType = GraphPropertyList(i).YAxis.ScaleType
            Next


        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try


    End Sub

#End Region

    ''' <summary>
    ''' Applies Xaxis to each plot and, where GraphPropertyList has entries, the background and Y
    ''' axis settings as well. An empty list is allowed: on the graph screen the plots then keep
    ''' their background and Y axis as they are. Off the graph screen the fixed gradient is applied
    ''' regardless. ShowGraphPlot calls this method.
    ''' </summary>
    Public Sub CustomSetGraphProperty()
        Dim i As Integer
        Dim TitleName() As String = New String(2) {" ( " + LangDef.LoadString("psiTxt") + " )", " ( " + LangDef.LoadString("CelsiusTxt") + " )", " (mS)"}
        Dim Time As System.DateTime
        Try
            For i = 0 To GraphControlList.Count - 1
                ' Set Background starting color, ending color and gradient Direction
                'for Report there is no GraphPropertyList so no need to check for the conditions
                If FormMain.eScreenType = FormMain.ScreenType.Graph_Screen Then
                    ' A non-empty list must hold an entry for each of the three plots, since it is
                    ' indexed by plot.
                    If (GraphPropertyList.Count > 0) Then
                        GraphControlList(i).BackGroundGradientEnabled = GraphPropertyList(i).Background.GradientEnabled
                        GraphControlList(i).BackGroundColor = GraphPropertyList(i).Background.BackgroundColor
                        GraphControlList(i).BackGroundGradientStartColor = GraphPropertyList(i).Background.BackgroundStartColor
                        GraphControlList(i).BackGroundGradientStopColor = GraphPropertyList(i).Background.BackgroundEndColor
                        GraphControlList(i).BackGroundGradientDirection = GraphPropertyList(i).Background.GradientDirection
                    End If
                Else
                    GraphControlList(i).BackGroundGradientEnabled = True
                    GraphControlList(i).BackGroundGradientStartColor = Drawing.Color.FromArgb(255, 33, 203, 182)
                    GraphControlList(i).BackGroundGradientStopColor = Drawing.Color.FromArgb(255, 179, 251, 238)
                    GraphControlList(i).BackGroundGradientDirection = CType(1, iPlotLibrary.TxiFillDirection)

                End If

                ' Set X Axis Title Name and Minimum Scale
                GraphControlList(i).XAxis(0).Title = Xaxis.Title
                GraphControlList(i).XAxis(0).Min = Xaxis.MinScale

                ' Converting Seconds to milliseconds
                Time = DateTime.FromOADate(0)
                Time = Time.AddMilliseconds(FormMain.DataAcquisitionInterval * Xaxis.Span)

                ' Set Grid lines Visibility, scale type and tick counts for the grid lines of X Scale
                GraphControlList(i).XAxis(0).GridLinesVisible = Xaxis.GridLineVisible
                GraphControlList(i).XAxis(0).ScaleType = Xaxis.ScaleType

                'for Report there is no GraphPropertyList so no need to check for the conditions
                If (GraphPropertyList.Count > 0) Then
                    ' Set the Y Scale Tick type (Linear or Logarithm)
                    GraphControlList(i).YAxis(0).ScaleType = GraphPropertyList(i).YAxis.ScaleType

                    ' Set the Y Axis Title name
                    GraphControlList(i).YAxis(0).Title = GraphPropertyList(i).YAxis.Title & GetLevelUnitAsString(i)

                    ' Set the Y Axis Minimum Scale
                    GraphControlList(i).YAxis(0).Min = GraphPropertyList(i).YAxis.MinScale

                    ' Set the span of Y Axis
                    GraphControlList(i).YAxis(0).Span = GraphPropertyList(i).YAxis.Span

                    ' Set the Grid lines Visibility, Grid lines tick counts for the Gridlines for Y Scale
                    GraphControlList(i).YAxis(0).GridLinesVisible = GraphPropertyList(i).YAxis.GridLineVisible

                    ' Set the Scale Tick type (Linear or Logarithm)
                    GraphControlList(i).YAxis(0).ScaleType = GraphPropertyList(i).YAxis.ScaleType
                End If
            Next


        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try


    End Sub

#Region "Set All Channel property"

    ' Set all Channel properties individually  transducer wise 
    Public Sub SetChannelProperty(ByVal ChannelNo As Integer, ByVal index As Integer)

        ' Styles channel ChannelNo on every plot from TransducerProperty, first choosing a style
        ' index for the transducer at position index if it has none (-1). The choice is the lowest
        ' index no transducer holds: with 0 and 2 taken, the transducer gets 1. The loop always
        ' ends, because with this transducer at -1 a free index is found below the transducer
        ' count. TransducerProperty therefore needs entries up to one less than that count.
        Dim ChannelColorIndex, CheckIndex As Integer
        Dim i, j As Integer
        Dim TransducerItem As Transducer
        Try

            ' Set Channel length
            ChannelColorIndex = FormMain.Common.TransducerList(index).GraphChannelPropertyIndex
            j = 0
            While ChannelColorIndex = -1

                i = 0
                While i < FormMain.Common.TransducerList.Count
                    If FormMain.Common.TransducerList(i).GraphChannelPropertyIndex = j Then
                        Exit While
                    End If
                    i = i + 1
                End While

                If i = FormMain.Common.TransducerList.Count Then
                    ChannelColorIndex = j
                    ' Read, change and store back, so the new index lands in the list whether
                    ' Transducer is a class or a structure.
                    TransducerItem = FormMain.Common.TransducerList(index)
                    TransducerItem.GraphChannelPropertyIndex = j
                    FormMain.Common.TransducerList(index) = TransducerItem
                End If
                j = j + 1
            End While


            ' Every channel is made visible here; UpdateCheckBoxList sets visibility again
            ' afterwards from the connection state.
            For i = 0 To GraphControlList.Count - 1
                ' Set all line properties like type of marker, color, line type
                GraphControlList(i).Channel(ChannelNo).TraceLineStyle = TransducerProperty(ChannelColorIndex).LineStyle
                ' Set the Width of the trace line 
                GraphControlList(i).Channel(ChannelNo).TraceLineWidth = 1
                ' set the Marker style
                GraphControlList(i).Channel(ChannelNo).MarkersStyle = TransducerProperty(ChannelColorIndex).MarkerStyle
                ' Set Marker Size
                GraphControlList(i).Channel(ChannelNo).MarkersSize = 3
                ' Set Marker Visibility
                GraphControlList(i).Channel(ChannelNo).MarkersVisible = True
                ' Set the Channel Color
                GraphControlList(i).Channel(ChannelNo).Color = TransducerProperty(ChannelColorIndex).Color
                ' Set Trace of line Visibility
                GraphControlList(i).Channel(ChannelNo).Visible = True
            Next

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

#End Region

#Region "RGB color conversion to System Color"

    'RGB color conversion to System Color
    Public Function SystemColorFromRGBColor(ByVal Color As Long) As System.Drawing.Color
        ' Unpacks the RGB() integer layout, with red in the lowest byte, green next and blue
        ' above. RGB(10, 20, 30) is 1971210, giving 1971210 Mod 256 = 10, then 7700 Mod 256 = 20,
        ' then 30. If FromArgb throws, the exception is logged and the function returns the
        ' default Color.
        Dim Red, Green, Blue As Integer
        Dim DefaultColor As Integer

        Try
            DefaultColor = RGB(255, 255, 0)
            Red = Color Mod 256
            Color = (Color - Red) / 256
            Green = Color Mod 256
            Color = (Color - Green) / 256
            Blue = Color Mod 256

            SystemColorFromRGBColor = System.Drawing.Color.FromArgb(Red, Green, Blue)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Function

#End Region

#Region "Start Stop Graph"

    ''' <summary>
    ''' Only adds missing channels, and only while acquisition is running.
    ''' </summary>
    Public Sub StartStopGraph()
        Try
            FormMain.AddToLog("StartStopGraph()")
            If FormMain.IsAcquisitionRunning Then
                AddDeleteChannel()
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

#End Region

#Region "Add Data To Transducer"

    ' Adding the current values of a transducer to its channel in all graphs
    Public Sub AddDataToTransducer(ByVal ChannelNo As Integer, ByVal CurTime As DateTime, ByVal ConnectionStatus As Boolean, ByVal nIndex As Integer)
        ' PrevTime is Static, so one value is shared by every call whatever the channel and kept
        ' between calls; it starts as the first call's CurTime. Time grows by the minutes between
        ' successive calls: two calls 30 seconds apart add 0.5.
        Static PrevTime As DateTime = CurTime
        Dim TimeDiff As TimeSpan
        Dim PressureValue As Integer
        Dim i, j, k As Integer

        Try
            FormMain.AddToLog("In AddDataToTransducer ")
            TimeDiff = CurTime - PrevTime

            ' The first sample after a clear empties every channel on the three plots, restarts
            ' Time at 0 and makes this sample's time the X axis minimum for the next property
            ' pass.
            If TimeZero = False Then
                Time += TimeDiff.TotalMinutes
            Else
                TimeZero = False
                Time = 0
                PrevTime = CurTime
                Xaxis.MinScale = CurTime.ToOADate

                For i = 0 To FormMain.AxiPlotPressure.ChannelCount - 1
                    FormMain.AxiPlotPressure.Channel(i).Clear()
                Next

                For j = 0 To FormMain.AxiPlotTemperature.ChannelCount - 1
                    FormMain.AxiPlotTemperature.Channel(j).Clear()
                Next

                For k = 0 To FormMain.AxiPlotConductivity.ChannelCount - 1
                    FormMain.AxiPlotConductivity.Channel(k).Clear()
                Next
            End If

            PressureValue = FormMain.Common.TransducerList(nIndex).Pressure.GraphDisplayValue

            ' A connected transducer adds its pressure and temperature values at the sample's OLE
            ' date, and conductivity only if it supports it. A disconnected one adds a null point
            ' on all three plots, so the trace shows a gap.
            If ConnectionStatus Then
                FormMain.AxiPlotPressure.Channel(ChannelNo).AddXY(CurTime.ToOADate, FormMain.Common.TransducerList(nIndex).Pressure.GraphDisplayValue)
                FormMain.AxiPlotTemperature.Channel(ChannelNo).AddXY(CurTime.ToOADate, FormMain.Common.TransducerList(nIndex).Temperature.GraphDisplayValue)
                If FormMain.Common.TransducerList(nIndex).SupportConductivity Then
                    FormMain.AxiPlotConductivity.Channel(ChannelNo).AddXY(CurTime.ToOADate, FormMain.Common.TransducerList(nIndex).Conductivity.GraphDisplayValue)
                End If
            Else
                FormMain.AxiPlotPressure.Channel(ChannelNo).AddXNull(CurTime.ToOADate)
                FormMain.AxiPlotTemperature.Channel(ChannelNo).AddXNull(CurTime.ToOADate)
                FormMain.AxiPlotConductivity.Channel(ChannelNo).AddXNull(CurTime.ToOADate)

                ' Eight plus signs split into nine empty fields, so the unit-change methods find
                ' no value for this null point and leave it alone, while entry numbers stay
                ' aligned with points.
                If FormMain.Common.TransducerList.Count = 1 Then
                    PrevGraphPointInDiffUnit.Add("++++++++")
                End If

                If FormMain.nNoOfConductivitySupportTrans = 1 Then
                    PrevGraphPointInDiffUnitForCond.Add("++++++++")
                End If
            End If

            ' Sets the ring buffer of this channel on all three plots to 5000 points on every
            ' call.
            FormMain.AxiPlotPressure.Channel(ChannelNo).RingBufferSize = 5000
            FormMain.AxiPlotTemperature.Channel(ChannelNo).RingBufferSize = 5000
            FormMain.AxiPlotConductivity.Channel(ChannelNo).RingBufferSize = 5000

            PrevTime = CurTime
            ' Only the pressure plot's X axis is zoomed to fit here.
            FormMain.AxiPlotPressure.XAxis(0).ZoomToFit()

        Catch ex As Exception
            FormMain.AddToLog("In AddDataToTransducer Exception" & ex.Message)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

#End Region

#Region "Initialize Lists"

    ' Adding the graph controls to the graph control list
    Public Sub InitGraphControlList()
        ' The order of these adds fixes plot index 0 as pressure, 1 as temperature and 2 as
        ' conductivity; the list is appended to, not replaced.
        Try
            GraphControlList.Add(FormMain.AxiPlotPressure)
            GraphControlList.Add(FormMain.AxiPlotTemperature)
            GraphControlList.Add(FormMain.AxiPlotConductivity)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ' Reading the graph settings from GraphSettings.xml
    Private Sub ReadGraphSettingsXML()
        ' Reads GraphSettings.xml from the application's startup folder; any exception is logged
        ' and swallowed.
        Try
            Dim FilePath As String
            Dim GraphSettings As New ReadWriteGraphSettingsXML
            FilePath = Application.StartupPath
            GraphSettings.ReadGraphSettingsFromXML(FilePath & "\GraphSettings.xml")
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ' Adding the transducer check boxes to the check box list
    Public Sub InitCheckBoxList()
        ' Check box k serves transducer index k - 1, matching the order of Legendlist.
        Try
            CheckBoxList.Add(FormMain.CheckBoxTransducer1)
            CheckBoxList.Add(FormMain.CheckBoxTransducer2)
            CheckBoxList.Add(FormMain.CheckBoxTransducer3)
            CheckBoxList.Add(FormMain.CheckBoxTransducer4)
            CheckBoxList.Add(FormMain.CheckBoxTransducer5)
            CheckBoxList.Add(FormMain.CheckBoxTransducer6)
            CheckBoxList.Add(FormMain.CheckBoxTransducer7)
            CheckBoxList.Add(FormMain.CheckBoxTransducer8)
            CheckBoxList.Add(FormMain.CheckBoxTransducer9)
            CheckBoxList.Add(FormMain.CheckBoxTransducer10)
            CheckBoxList.Add(FormMain.CheckBoxTransducer11)
            CheckBoxList.Add(FormMain.CheckBoxTransducer12)
            CheckBoxList.Add(FormMain.CheckBoxTransducer13)
            CheckBoxList.Add(FormMain.CheckBoxTransducer14)
            CheckBoxList.Add(FormMain.CheckBoxTransducer15)
            CheckBoxList.Add(FormMain.CheckBoxTransducer16)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

#End Region

#Region "Set Graph Channel For Transducer"
    ''' <summary>
    ''' Returns the lowest channel number missing from UsedChannel and records it there. With {0, 2}
    ''' the scan finds 1 free; with {0, 1, 2} all of 0 to 2 are taken, so 3, the list's count, is
    ''' added and returned. The fallback never duplicates a number while the list holds no
    ''' duplicates, because n distinct numbers covering 0 to n - 1 cannot include n. The last Return
    ''' is reached only after an exception.
    ''' </summary>
    Public Function SetGraphChannelForTransducer(ByVal SerialNo As Integer) As Integer

        Dim ChannelNo As Integer
        Dim Index As Integer
        Dim UsedChannelNo As Integer
        Try

            For ChannelNo = 0 To UsedChannel.Count - 1
                Index = UsedChannel.IndexOf(ChannelNo)

                If Index = -1 Then

                    UsedChannelNo = ChannelNo
                    UsedChannel.Add(UsedChannelNo)
                    Return ChannelNo
                End If
            Next

            UsedChannel.Add(UsedChannel.Count)
            Return UsedChannel.Count - 1
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
        Return UsedChannel.Count

    End Function
#End Region

#Region "Removed Item for Used channel"

    ''' <summary>
    ''' List.Remove drops the first occurrence of the number and does nothing if it is absent. The
    ''' channel's points are left in place, unlike in ClearGraphChannel.
    ''' </summary>
    Public Sub RemovedItemFromUsedChannel(ByVal ChannelNo As Integer)

        Try
            UsedChannel.Remove(ChannelNo)
        Catch

        End Try


    End Sub
#End Region

#Region "RGB color converion to Argb Color"

    'RGB color converion to Argb Color
    'this function is using for loading the XML config file 
    ' as because all the color property store as a color in ARGB format
    Public Function RGBColorFromArgbColor(ByVal Color As Long) As Integer

        ' Takes a colour stored as 0xAARRGGBB, drops alpha and repacks it in the RGB() layout:
        ' &HFF102030 gives red 16, green 32 and blue 48, and returns 3153936.
        ' SystemColorFromRGBColor reverses this.
        Dim red, green, blue As Integer

        Try
            red = (Color And &HFF0000) >> 16
            green = (Color And &HFF00) >> 8
            blue = (Color And &HFF)

            Return RGB(red, green, blue)
        Catch ex As System.Exception
            FormMain.LogExceptionInfo(ex)
        End Try

    End Function

#End Region
#Region "Clear channel data"
    ''' <summary>
    ''' Empties channel ChannelNo on each plot and frees its number in UsedChannel for
    ''' SetGraphChannelForTransducer.
    ''' </summary>
    Public Sub ClearGraphChannel(ByVal ChannelNo As Integer)
        Dim i As Integer
        Try

            For i = 0 To GraphControlList.Count - 1
                GraphControlList(i).Channel(ChannelNo).Clear()
            Next
            UsedChannel.Remove(ChannelNo)

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
#End Region
#Region "Delete All Log File channel"
    ' Deleting log file channel if theere is any logfile channel for log file
    Public Sub DeleteLogFileChannel()
        ' Deletes each listed channel number from all three plots, walking the list from its last
        ' entry to its first, then empties the list; with an empty list nothing happens.
        Try
            If FileLogChannelList.Count > 0 Then
                For i As Integer = FileLogChannelList.Count - 1 To 0 Step -1
                    GraphControlList(0).DeleteChannel(FileLogChannelList(i))
                    GraphControlList(1).DeleteChannel(FileLogChannelList(i))
                    GraphControlList(2).DeleteChannel(FileLogChannelList(i))
                Next
                FileLogChannelList.Clear()
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

#End Region
#Region "Show Graph Point Data"

    ''' <summary>
    ''' Shows the value of point DataIndex of one channel with two annotations, created on first use
    ''' and reused afterwards. Annotation 0 is a text box with the point's date, time and value to
    ''' three decimals. Annotation 1 is a small filled box in the channel's colour, centred on the
    ''' point. An index beyond the channel's points leaves both annotations as they were.
    ''' </summary>
    Public Sub ShowGraphPointData(ByVal AxiPlotGraph As AxiPlotLibrary.AxiPlotX, ByVal ChannelIndex As Integer, ByVal DataIndex As Integer, Optional ByVal Marker As Boolean = False)
        Try
            Dim Span As Double
            Dim nXposition, nYposition As Double
            Dim CurTime As DateTime

            If (AxiPlotGraph.Channel(ChannelIndex).Count > DataIndex) Then
                nXposition = AxiPlotGraph.Channel(ChannelIndex).DataX(DataIndex)
                nYposition = AxiPlotGraph.Channel(ChannelIndex).DataY(DataIndex)
            Else
                Exit Sub
            End If
            CurTime = DateTime.FromOADate(nXposition)

            If AxiPlotGraph.AnnotationCount = 0 Then
                AxiPlotGraph.AddAnnotation()
            End If

            AxiPlotGraph.Annotation(0).Style = CType(6, iPlotLibrary.TxiPlotAnnotationStyle)
            AxiPlotGraph.Annotation(0).Reference = CType(1, iPlotLibrary.TxiPlotReferenceType)
            AxiPlotGraph.Annotation(0).ChannelName = AxiPlotGraph.Channel(ChannelIndex).Name
            AxiPlotGraph.Annotation(0).X = nXposition
            AxiPlotGraph.Annotation(0).Y = nYposition
            AxiPlotGraph.Annotation(0).FontColor = RGB(0, 0, 0)
            AxiPlotGraph.Annotation(0).Width = AxiPlotGraph.XAxis(0).Span * 0.5
            Span = AxiPlotGraph.DataView(0).Height
            ' Heights scale the Y span by 20 over the data view height: a span of 10 in a view 200
            ' high gives a box 1 Y unit tall.
            AxiPlotGraph.Annotation(0).Height = AxiPlotGraph.YAxis(0).Span * 100 * 0.2 / (AxiPlotGraph.DataView(0).Height)
            AxiPlotGraph.Annotation(0).PenWidth = 1
            AxiPlotGraph.Annotation(0).PenColor = RGB(0, 0, 0)
            ' The box starts 0.85 of its height above the point so it does not cover the marker.
            AxiPlotGraph.Annotation(0).Y = AxiPlotGraph.Annotation(0).Y + AxiPlotGraph.Annotation(0).Height * 0.85

            ' Near the top, the box flips to 0.85 of its height below the point; near the bottom,
            ' its lower edge is pinned to the axis minimum. With Min 0, Span 10, height 1 and a
            ' point at 9.8, Y starts at 10.65, crosses the top and moves to 8.95.
            If AxiPlotGraph.Annotation(0).Y + AxiPlotGraph.Annotation(0).Height / 2 > AxiPlotGraph.YAxis(0).Min + AxiPlotGraph.YAxis(0).Span Then
                AxiPlotGraph.Annotation(0).Y = AxiPlotGraph.Annotation(0).Y - 1.7 * AxiPlotGraph.Annotation(0).Height
            ElseIf AxiPlotGraph.Annotation(0).Y - AxiPlotGraph.Annotation(0).Height / 2 < AxiPlotGraph.YAxis(0).Min Then
                AxiPlotGraph.Annotation(0).Y = AxiPlotGraph.YAxis(0).Min + AxiPlotGraph.Annotation(0).Height / 2
            End If

            ' The box is half the X span wide and centred on the point, then shifted so it stays
            ' inside the visible X range.
            If AxiPlotGraph.Annotation(0).X + AxiPlotGraph.Annotation(0).Width / 2 > AxiPlotGraph.XAxis(0).Min + AxiPlotGraph.XAxis(0).Span Then
                AxiPlotGraph.Annotation(0).X = AxiPlotGraph.XAxis(0).Min + AxiPlotGraph.XAxis(0).Span - AxiPlotGraph.Annotation(0).Width / 2
            ElseIf AxiPlotGraph.Annotation(0).X - AxiPlotGraph.Annotation(0).Width / 2 < AxiPlotGraph.XAxis(0).Min Then
                AxiPlotGraph.Annotation(0).X = AxiPlotGraph.XAxis(0).Min + AxiPlotGraph.Annotation(0).Width / 2
            End If

            AxiPlotGraph.Annotation(0).BrushStyle = CType(0, iPlotLibrary.TxBrushStyle)
            AxiPlotGraph.Annotation(0).BrushColor = RGB(255, 255, 225)
            AxiPlotGraph.Annotation(0).Text = CurTime.ToString() + " ,  " + nYposition.ToString("0.###")
            AxiPlotGraph.Annotation(0).Visible = True

            If AxiPlotGraph.AnnotationCount < 2 Then
                AxiPlotGraph.AddAnnotation()
            End If
            AxiPlotGraph.Annotation(1).Style = CType(7, iPlotLibrary.TxiPlotAnnotationStyle)
            AxiPlotGraph.Annotation(1).Reference = CType(1, iPlotLibrary.TxiPlotReferenceType)
            AxiPlotGraph.Annotation(1).ChannelName = AxiPlotGraph.Channel(ChannelIndex).Name
            AxiPlotGraph.Annotation(1).FontColor = RGB(0, 0, 255)
            ' The marker is 2% of the X span wide and half the text box's relative height, set by
            ' its corners around the point.
            AxiPlotGraph.Annotation(1).Width = AxiPlotGraph.XAxis(0).Span * 0.02
            Span = AxiPlotGraph.DataView(0).Height
            AxiPlotGraph.Annotation(1).Height = AxiPlotGraph.YAxis(0).Span * 100 * 0.1 / (AxiPlotGraph.DataView(0).Height)
            AxiPlotGraph.Annotation(1).X = nXposition - AxiPlotGraph.Annotation(1).Width / 2
            AxiPlotGraph.Annotation(1).Y = nYposition - AxiPlotGraph.Annotation(1).Height / 2
            AxiPlotGraph.Annotation(1).X2 = nXposition + AxiPlotGraph.Annotation(1).Width / 2
            AxiPlotGraph.Annotation(1).Y2 = nYposition + AxiPlotGraph.Annotation(1).Height / 2
            AxiPlotGraph.Annotation(1).PenWidth = 2
            AxiPlotGraph.Annotation(1).PenColor = AxiPlotGraph.Channel(ChannelIndex).Color
            AxiPlotGraph.Annotation(1).BrushStyle = CType(0, iPlotLibrary.TxBrushStyle)
            AxiPlotGraph.Annotation(1).BrushColor = AxiPlotGraph.Channel(ChannelIndex).Color
            AxiPlotGraph.Annotation(1).Visible = True
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
#End Region

#Region "Set Graph Center"
    Public Sub SetGraphInCenter(ByVal AxiPlotGraph As AxiPlotLibrary.AxiPlotX)
        ' Moves both axes so the visible channels' data sits in the middle, keeping the current
        ' spans. Data from X 10 to 20 with span 4 puts the X minimum at 13; Y data from 2 to 8
        ' with span 10 puts the Y minimum at 0. The maxima start at 0 and the minima at those
        ' maxima, so with no visible channel both centres are 0, and when all visible values are
        ' negative the maximum used is 0.
        Dim XMax As Double = 0
        Dim XMin, XCenter As Double
        Dim YMax As Double = 0
        Dim YMin, YCenter As Double
        Dim i, j As Integer

        Try

            For i = 0 To AxiPlotGraph.ChannelCount - 1
                If AxiPlotGraph.Channel(i).Visible = True Then
                    If XMax < AxiPlotGraph.Channel(i).GetXMax Then
                        XMax = AxiPlotGraph.Channel(i).GetXMax
                    End If
                    If YMax < AxiPlotGraph.Channel(i).GetYMax Then
                        YMax = AxiPlotGraph.Channel(i).GetYMax
                    End If
                End If
            Next i

            XMin = XMax
            YMin = YMax

            'Get the minimum of Min values for X and Y

            For j = 0 To AxiPlotGraph.ChannelCount - 1
                If AxiPlotGraph.Channel(j).Visible = True Then
                    If XMin > AxiPlotGraph.Channel(j).GetXMin Then
                        XMin = AxiPlotGraph.Channel(j).GetXMin
                    End If

                    If YMin > AxiPlotGraph.Channel(j).GetYMin Then
                        YMin = AxiPlotGraph.Channel(j).GetYMin
                    End If
                End If

            Next j

            XCenter = (XMax + XMin) / 2
            YCenter = (YMax + YMin) / 2

            AxiPlotGraph.XAxis(0).Min = XCenter - AxiPlotGraph.XAxis(0).Span / 2

            AxiPlotGraph.YAxis(0).Min = YCenter - AxiPlotGraph.YAxis(0).Span / 2

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try


    End Sub

#End Region

#Region "Get Level unean as string "

    'this function is used for getting the level unit as string which is the spacialized string as selected 
    'by the user for pressure, temperature, conductivity
    Public Function GetLevelUnitAsString(ByVal GraphType As Integer) As String

        ' Builds the unit suffix of a plot's Y title: the loaded unit string inside spaced
        ' brackets. A specific unit is used only with exactly one transducer and
        ' m_bPreviouslyDisconnected False; otherwise a fixed default is given per plot. A unit
        ' number without a case, or a GraphType other than 0 to 2, returns an empty string, so the
        ' title gets no suffix.
        Dim LevelStr As String = ""

        Try
            If GraphType = 0 Then
                If (FormMain.Common.TransducerList.Count = 1) And Not FormMain.m_bPreviouslyDisconnected Then
                    Select Case FormMain.Common.TransducerList(0).Pressure.Unit
                        Case 0
                            LevelStr = " ( " + LangDef.LoadString("ftH2OTxt") + " )"
                        Case 1
                            LevelStr = " ( " + LangDef.LoadString("psiTxt") + " )"
                        Case 2
                            LevelStr = " ( " + LangDef.LoadString("kPaTxt") + " )"
                        Case 3
                            LevelStr = " ( " + LangDef.LoadString("cmH2OTxt") + " )"
                        Case 4
                            LevelStr = " ( " + LangDef.LoadString("mH2OTxt") + " )"
                        Case 5
                            LevelStr = " ( " + LangDef.LoadString("mmH2OTxt") + " )"
                        Case 9
                            LevelStr = " ( " + LangDef.LoadString("UserUnitTxt") + " )"
                    End Select

                    ' The absolute-sensor text goes just inside the closing bracket; on an empty
                    ' string Replace finds nothing and the suffix stays empty.
                    If FormMain.Common.TransducerList(0).HasAbsoluteSensor Then
                        LevelStr = LevelStr.Replace(" )", LangDef.LoadString("AbsSensorTxt") + " )")
                    End If

                Else
                    LevelStr = " ( " + LangDef.LoadString("psiTxt") + " )"
                End If
            ElseIf GraphType = 1 Then
                If (FormMain.Common.TransducerList.Count = 1) And Not FormMain.m_bPreviouslyDisconnected Then
                    Select Case FormMain.Common.TransducerList(0).Temperature.Unit
                        Case 0
                            LevelStr = " ( " + LangDef.LoadString("CelsiusTxt") + " )"
                        Case 1
                            LevelStr = " ( " + LangDef.LoadString("FahrenheitTxt") + " )"
                    End Select

                Else
                    LevelStr = " ( " + LangDef.LoadString("CelsiusTxt") + " )"
                End If

            ElseIf GraphType = 2 Then
                If (FormMain.Common.TransducerList.Count = 1) And Not FormMain.m_bPreviouslyDisconnected Then
                    Select Case FormMain.Common.TransducerList(0).Conductivity.Unit
                        Case 0
                            LevelStr = " ( s )"
                        Case 1
                            LevelStr = " ( " + LangDef.LoadString("SpcmTxt") + " )"
                        Case 2
                            LevelStr = " ( " + LangDef.LoadString("mSpcmTxt") + " )"
                        Case 3
                            LevelStr = " ( " + LangDef.LoadString("uSpcmTxt") + " )"
                        Case 4
                            LevelStr = " ( " + LangDef.LoadString("MohmcmTxt") + " )"
                        Case 5
                            LevelStr = " ( " + LangDef.LoadString("mgplTxt") + " )"
                        Case 6
                            LevelStr = " ( " + LangDef.LoadString("pptTxt") + " )"

                    End Select
                Else
                    LevelStr = " ( " + LangDef.LoadString("uSpcmTxt") + " )"
                End If
            End If

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
        Return LevelStr
    End Function
#End Region
#Region "Plot channels for  Pressure Graph"

    'Updating graph with multiple channel for For Pressure 
    Public Sub ChangePressureGraphAccordigtoUnit()

        ' With exactly one transducer, rewrites the Y values of its pressure channel from
        ' PrevGraphPointInDiffUnit, taking field pUnit of entry j for point j. For entry
        ' "10+20+30", unit 2 gives 30, and any unit above 5 reads field 1 and gives 20. An empty
        ' field, as in the null-point placeholders, leaves the point unchanged. An entry missing
        ' for a point, or one with too few fields, throws and the Catch logs it, leaving the
        ' earlier points converted.
        Dim pChannelNO As Integer

        If FormMain.Common.TransducerList.Count = 1 Then
            Try

                pChannelNO = FormMain.Common.TransducerList(0).GraphChannel
                Dim pUnit As Integer = FormMain.Common.TransducerList(0).Pressure.Unit

                Dim j As Integer

                If pUnit > 5 Then
                    For j = 0 To GraphControlList(0).Channel(pChannelNO).Count - 1
                        Dim strSplit As String() = PrevGraphPointInDiffUnit(j).Split("+"c)
                        If strSplit(1) <> "" Then
                            GraphControlList(0).Channel(pChannelNO).DataY(j) = Convert.ToDouble(strSplit(1))
                        End If
                    Next
                Else
                    For j = 0 To GraphControlList(0).Channel(pChannelNO).Count - 1
                        Dim strSplit As String() = PrevGraphPointInDiffUnit(j).Split("+"c)
                        If strSplit(pUnit) <> "" Then
                            GraphControlList(0).Channel(pChannelNO).DataY(j) = Convert.ToDouble(strSplit(pUnit))
                            Trace.WriteLine(j.ToString + " : " + strSplit(pUnit))
                        End If
                        GraphControlList(0).YAxis(0).ZoomToFit()
                    Next
                End If

            Catch ex As Exception
                FormMain.LogExceptionInfo(ex)
            End Try
        End If

    End Sub

#End Region
#Region "Plot channels for  Conductivity Graph"

    'Updating graph with multiple channel for For Conductivity
    Public Sub ChangeConductivityGraphAccordigtoUnit()

        ' Does the same for the conductivity plot when FormMain counts exactly one conductivity
        ' transducer, reading field pUnit of PrevGraphPointInDiffUnitForCond without the above-5
        ' fallback. FindIndex returns -1 when no transducer supports conductivity, and Math.Max
        ' turns that into index 0.
        Dim pChannelNO As Integer

        If FormMain.nNoOfConductivitySupportTrans = 1 Then
            Try
                Dim nCondIndex As Integer = Math.Max(0, FormMain.Common.TransducerList.FindIndex(Function(t) t.SupportConductivity))
                pChannelNO = FormMain.Common.TransducerList(nCondIndex).GraphChannel
                Dim pUnit As Integer = FormMain.Common.TransducerList(nCondIndex).Conductivity.Unit

                Dim j As Integer

                For j = 0 To GraphControlList(2).Channel(pChannelNO).Count - 1
                    Dim strSplit As String() = PrevGraphPointInDiffUnitForCond(j).Split("+"c)

                    If strSplit(pUnit) <> "" Then
                        GraphControlList(2).Channel(pChannelNO).DataY(j) = Convert.ToDouble(strSplit(pUnit))
                        Trace.WriteLine(j.ToString + " : " + strSplit(pUnit))
                    End If

                    GraphControlList(2).YAxis(0).ZoomToFit()
                Next

            Catch ex As Exception
                FormMain.LogExceptionInfo(ex)
            End Try
        End If
    End Sub
#End Region
#Region "Plot channels for  Temperature Graph"

    'Updating graph with multiple channel for For Temp
    Public Sub ChangeTemperatureGraphAccordigtoUnit()
        ' Converts the single transducer's temperature points in place, taking them to be in the
        ' other unit. Centigrade applies (5F - 160) / 9, so 212 becomes 100; Fahrenheit applies 9C
        ' / 5 + 32, so 100 becomes 212. Because values are converted rather than reread, call this
        ' once per unit change; a second call with the same unit converts again.
        Dim tUnit As TemperatureUnit

        Dim j, ChannelNo As Integer
        If FormMain.Common.TransducerList.Count = 1 Then
            Try


                tUnit = FormMain.Common.TransducerList(0).Temperature.Unit
                ChannelNo = FormMain.Common.TransducerList(0).GraphChannel

                Select Case tUnit

                    Case TemperatureUnit.Centigrade
                        For j = 0 To GraphControlList(1).Channel(ChannelNo).Count - 1
                            GraphControlList(1).Channel(ChannelNo).DataY(j) = ((((5 * (GraphControlList(1).Channel(ChannelNo).DataY(j))) - 160) / 9))
                        Next

                    Case TemperatureUnit.Fahrenheit
                        For j = 0 To GraphControlList(1).Channel(ChannelNo).Count - 1
                            GraphControlList(1).Channel(ChannelNo).DataY(j) = ((((9 * (GraphControlList(1).Channel(ChannelNo).DataY(j))) / 5) + 32))
                        Next

                End Select
            Catch ex As Exception
                FormMain.LogExceptionInfo(ex)
            End Try
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Only rezooms the conductivity Y axis for a single transducer; the points themselves are not
    ''' touched.
    ''' </summary>
    Public Sub ChangeConductGraphAccordigtoUnit()
        Try
            If (FormMain.Common.TransducerList.Count = 1) Then
                GraphControlList(2).YAxis(0).ZoomToFit()
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

#Region " Function for setting the location and size "

    ' this function is for setting the location and size for the change of resolution and screen size
    Public Sub SetPannelLocationAndSize()

        ' Stacks the legend: PanelMainGraph goes directly under PanelName, and each PanelTrans row
        ' directly under the one before it, starting from PanelTrans1. Each row's check box and
        ' legend label are centred vertically in the row. A row 26 high and a check box 17 high
        ' give 13 - 8.5 = 4.5, which becomes 4 when the Point is built, because the conversion to
        ' a whole number rounds halves to even.
        Try

            FormMain.PanelMainGraph.Location = New Point(FormMain.PanelMainGraph.Location.X, FormMain.PanelName.Location.Y + FormMain.PanelName.Height)

            FormMain.CheckBoxAllTransducer.Location = New Point(FormMain.CheckBoxAllTransducer.Location.X, (FormMain.PanelName.Height / 2) - (FormMain.CheckBoxAllTransducer.Height / 2))
            FormMain.CheckBoxTransducer1.Location = New Point(FormMain.CheckBoxTransducer1.Location.X, (FormMain.PanelTrans1.Height / 2) - (FormMain.CheckBoxTransducer1.Height / 2))
            FormMain.LabelLegend1.Location = New Point(FormMain.LabelLegend1.Location.X, (FormMain.PanelTrans1.Height / 2) - (FormMain.LabelLegend1.Height / 2))

            FormMain.PanelTrans2.Location = New Point(FormMain.PanelTrans2.Location.X, FormMain.PanelTrans1.Location.Y + FormMain.PanelTrans1.Height)
            FormMain.CheckBoxTransducer2.Location = New Point(FormMain.CheckBoxTransducer2.Location.X, (FormMain.PanelTrans2.Height / 2) - (FormMain.CheckBoxTransducer2.Height / 2))
            FormMain.LabelLegend2.Location = New Point(FormMain.LabelLegend2.Location.X, (FormMain.PanelTrans2.Height / 2) - (FormMain.LabelLegend2.Height / 2))

            FormMain.Paneltrans3.Location = New Point(FormMain.Paneltrans3.Location.X, FormMain.PanelTrans2.Location.Y + FormMain.PanelTrans2.Height)
            FormMain.CheckBoxTransducer3.Location = New Point(FormMain.CheckBoxTransducer3.Location.X, (FormMain.Paneltrans3.Height / 2) - (FormMain.CheckBoxTransducer3.Height / 2))
            FormMain.LabelLegend3.Location = New Point(FormMain.LabelLegend3.Location.X, (FormMain.Paneltrans3.Height / 2) - (FormMain.LabelLegend3.Height / 2))

            FormMain.PanelTrans4.Location = New Point(FormMain.PanelTrans4.Location.X, FormMain.Paneltrans3.Location.Y + FormMain.Paneltrans3.Height)
            FormMain.CheckBoxTransducer4.Location = New Point(FormMain.CheckBoxTransducer4.Location.X, (FormMain.PanelTrans4.Height / 2) - (FormMain.CheckBoxTransducer4.Height / 2))
            FormMain.LabelLegend4.Location = New Point(FormMain.LabelLegend4.Location.X, (FormMain.PanelTrans4.Height / 2) - (FormMain.LabelLegend4.Height / 2))

            FormMain.PanelTrans5.Location = New Point(FormMain.PanelTrans5.Location.X, FormMain.PanelTrans4.Location.Y + FormMain.PanelTrans4.Height)
            FormMain.CheckBoxTransducer5.Location = New Point(FormMain.CheckBoxTransducer5.Location.X, (FormMain.PanelTrans5.Height / 2) - (FormMain.CheckBoxTransducer5.Height / 2))
            FormMain.LabelLegend5.Location = New Point(FormMain.LabelLegend5.Location.X, (FormMain.PanelTrans5.Height / 2) - (FormMain.LabelLegend5.Height / 2))

            FormMain.PanelTrans6.Location = New Point(FormMain.PanelTrans6.Location.X, FormMain.PanelTrans5.Location.Y + FormMain.PanelTrans5.Height)
            FormMain.CheckBoxTransducer6.Location = New Point(FormMain.CheckBoxTransducer6.Location.X, (FormMain.PanelTrans6.Height / 2) - (FormMain.CheckBoxTransducer6.Height / 2))
            FormMain.LabelLegend6.Location = New Point(FormMain.LabelLegend6.Location.X, (FormMain.PanelTrans6.Height / 2) - (FormMain.LabelLegend6.Height / 2))

            FormMain.PanelTrans7.Location = New Point(FormMain.PanelTrans7.Location.X, FormMain.PanelTrans6.Location.Y + FormMain.PanelTrans6.Height)
            FormMain.CheckBoxTransducer7.Location = New Point(FormMain.CheckBoxTransducer7.Location.X, (FormMain.PanelTrans7.Height / 2) - (FormMain.CheckBoxTransducer7.Height / 2))
            FormMain.LabelLegend7.Location = New Point(FormMain.LabelLegend7.Location.X, (FormMain.PanelTrans7.Height / 2) - (FormMain.LabelLegend7.Height / 2))

            FormMain.PanelTrans8.Location = New Point(FormMain.PanelTrans8.Location.X, FormMain.PanelTrans7.Location.Y + FormMain.PanelTrans7.Height)
            FormMain.CheckBoxTransducer8.Location = New Point(FormMain.CheckBoxTransducer8.Location.X, (FormMain.PanelTrans8.Height / 2) - (FormMain.CheckBoxTransducer8.Height / 2))
            FormMain.LabelLegend8.Location = New Point(FormMain.LabelLegend8.Location.X, (FormMain.PanelTrans8.Height / 2) - (FormMain.LabelLegend8.Height / 2))

            FormMain.PanelTrans9.Location = New Point(FormMain.PanelTrans9.Location.X, FormMain.PanelTrans8.Location.Y + FormMain.PanelTrans8.Height)
            FormMain.CheckBoxTransducer9.Location = New Point(FormMain.CheckBoxTransducer9.Location.X, (FormMain.PanelTrans9.Height / 2) - (FormMain.CheckBoxTransducer9.Height / 2))
            FormMain.LabelLegend9.Location = New Point(FormMain.LabelLegend9.Location.X, (FormMain.PanelTrans9.Height / 2) - (FormMain.LabelLegend9.Height / 2))

            FormMain.PanelTrans10.Location = New Point(FormMain.PanelTrans10.Location.X, FormMain.PanelTrans9.Location.Y + FormMain.PanelTrans9.Height)
            FormMain.CheckBoxTransducer10.Location = New Point(FormMain.CheckBoxTransducer10.Location.X, (FormMain.PanelTrans10.Height / 2) - (FormMain.CheckBoxTransducer10.Height / 2))
            FormMain.LabelLegend10.Location = New Point(FormMain.LabelLegend10.Location.X, (FormMain.PanelTrans10.Height / 2) - (FormMain.LabelLegend10.Height / 2))

            FormMain.PanelTrans11.Location = New Point(FormMain.PanelTrans11.Location.X, FormMain.PanelTrans10.Location.Y + FormMain.PanelTrans10.Height)
            FormMain.CheckBoxTransducer11.Location = New Point(FormMain.CheckBoxTransducer11.Location.X, (FormMain.PanelTrans11.Height / 2) - (FormMain.CheckBoxTransducer11.Height / 2))
            FormMain.LabelLegend11.Location = New Point(FormMain.LabelLegend11.Location.X, (FormMain.PanelTrans11.Height / 2) - (FormMain.LabelLegend11.Height / 2))

            FormMain.PanelTrans12.Location = New Point(FormMain.PanelTrans12.Location.X, FormMain.PanelTrans11.Location.Y + FormMain.PanelTrans11.Height)
            FormMain.CheckBoxTransducer12.Location = New Point(FormMain.CheckBoxTransducer12.Location.X, (FormMain.PanelTrans12.Height / 2) - (FormMain.CheckBoxTransducer12.Height / 2))
            FormMain.LabelLegend12.Location = New Point(FormMain.LabelLegend12.Location.X, (FormMain.PanelTrans12.Height / 2) - (FormMain.LabelLegend12.Height / 2))

            FormMain.PanelTrans13.Location = New Point(FormMain.PanelTrans13.Location.X, FormMain.PanelTrans12.Location.Y + FormMain.PanelTrans12.Height)
            FormMain.CheckBoxTransducer13.Location = New Point(FormMain.CheckBoxTransducer13.Location.X, (FormMain.PanelTrans13.Height / 2) - (FormMain.CheckBoxTransducer13.Height / 2))
            FormMain.LabelLegend13.Location = New Point(FormMain.LabelLegend13.Location.X, (FormMain.PanelTrans13.Height / 2) - (FormMain.LabelLegend13.Height / 2))

            FormMain.PanelTrans14.Location = New Point(FormMain.PanelTrans14.Location.X, FormMain.PanelTrans13.Location.Y + FormMain.PanelTrans13.Height)
            FormMain.CheckBoxTransducer14.Location = New Point(FormMain.CheckBoxTransducer14.Location.X, (FormMain.PanelTrans14.Height / 2) - (FormMain.CheckBoxTransducer14.Height / 2))
            FormMain.LabelLegend14.Location = New Point(FormMain.LabelLegend14.Location.X, (FormMain.PanelTrans14.Height / 2) - (FormMain.LabelLegend14.Height / 2))

            FormMain.PanelTrans15.Location = New Point(FormMain.PanelTrans15.Location.X, FormMain.PanelTrans14.Location.Y + FormMain.PanelTrans14.Height)
            FormMain.CheckBoxTransducer15.Location = New Point(FormMain.CheckBoxTransducer15.Location.X, (FormMain.PanelTrans15.Height / 2) - (FormMain.CheckBoxTransducer15.Height / 2))
            FormMain.LabelLegend15.Location = New Point(FormMain.LabelLegend15.Location.X, (FormMain.PanelTrans15.Height / 2) - (FormMain.LabelLegend15.Height / 2))

            FormMain.PanelTrans16.Location = New Point(FormMain.PanelTrans16.Location.X, FormMain.PanelTrans15.Location.Y + FormMain.PanelTrans15.Height)
            FormMain.CheckBoxTransducer16.Location = New Point(FormMain.CheckBoxTransducer16.Location.X, (FormMain.PanelTrans16.Height / 2) - (FormMain.CheckBoxTransducer16.Height / 2))
            FormMain.LabelLegend16.Location = New Point(FormMain.LabelLegend16.Location.X, (FormMain.PanelTrans16.Height / 2) - (FormMain.LabelLegend16.Height / 2))

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' For each plot marked in PTCStatus, shows it and enables its button with the pressed image
    ''' when its support flag is True; otherwise it hides the plot and disables the button with the
    ''' grey image. Plots not marked are left exactly as they are. VisibleGraphCount gains one for
    ''' each plot shown and is never reset here.
    ''' </summary>
    Public Sub VsibleApporipateGraphControl()
        Dim GraphControlIndex As Integer

        For GraphControlIndex = 0 To GraphControlList.Count - 1
            If PTCStatus(GraphControlIndex) Then

                ' And binds tighter than Or, so this reads as three index-and-flag pairs, any one
                ' of which shows the plot.
                If (GraphControlIndex = 0) And (bPressureSupport = True) _
                Or _
                (GraphControlIndex = 1) And (bTemperatureSupport = True) _
                Or _
                (GraphControlIndex = 2) And (bConductivitySupport = True) Then
                    GraphControlList(GraphControlIndex).Visible = True
                    VisibleGraphCount += 1
                    Select Case GraphControlIndex
                        Case 0
                            FormMain.ButtonPressure.Enabled = True
                            HomeScreen.SetBackgroundImage(FormMain.ButtonPressure, My.Resources.L_pressed, True)
                        Case 1
                            FormMain.ButtonTemperature.Enabled = True
                            HomeScreen.SetBackgroundImage(FormMain.ButtonTemperature, My.Resources.T_pressed_border, True)
                        Case 2
                            FormMain.ButtonConductivity.Enabled = True
                            HomeScreen.SetBackgroundImage(FormMain.ButtonConductivity, My.Resources.Cpressed, True)
                    End Select
                Else
                    GraphControlList(GraphControlIndex).Visible = False
                    Select Case GraphControlIndex
                        Case 0
                            FormMain.ButtonPressure.Enabled = False
                            HomeScreen.SetBackgroundImage(FormMain.ButtonPressure, My.Resources.Grey_L, True)
                        Case 1
                            FormMain.ButtonTemperature.Enabled = False
                            HomeScreen.SetBackgroundImage(FormMain.ButtonTemperature, My.Resources.Grey_T, True)
                        Case 2
                            FormMain.ButtonConductivity.Enabled = False
                            HomeScreen.SetBackgroundImage(FormMain.ButtonConductivity, My.Resources.Grey_C2, True)
                    End Select
                End If
            End If
        Next

    End Sub

End Class
