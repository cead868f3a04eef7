' Stand-in for the iPlot ActiveX control's interop types (iPlotLibrary): the enums and the channel,
' axis, toolbar, annotation, data view and font objects that the plot hands out. The ActiveX control
' can't be had here; AxiPlotX (AxiPlotX.vb) holds and draws these objects.
Imports AxiPlotLibrary

Namespace iPlotLibrary

   ''' <summary>
   ''' Axis scale. The program's files use two spellings for the linear scale.
   ''' </summary>
   Public Enum TxiPlotScaleType
      iPlotLinear = 0
      iPlScaleLinear = 0
      iPlotLogarithmic = 1
   End Enum

   ''' <summary>
   ''' Trace line style, in the order of the line style combo boxes (same order as DashStyle).
   ''' </summary>
   Public Enum TxiPlotLineStyle
      iplsSolid = 0
      iplsDash = 1
      iplsDot = 2
      iplsDashDot = 3
      iplsDashDotDot = 4
   End Enum

   ''' <summary>
   ''' Marker shape, in the order of the marker style combo boxes.
   ''' </summary>
   Public Enum TxiPlotMarkerStyle
      ipmsRectangle = 0
      ipmsDiamond = 1
      ipmsCircle = 2
      ipmsUpTriangle = 3
      ipmsDownTriangle = 4
      ipmsLeftTriangle = 5
      ipmsRightTriangle = 6
      ipmsPlus = 7
      ipmsCross = 8
      ipmsStar = 9
      ipmsVerticalLine = 10
   End Enum

   ''' <summary>
   ''' Background gradient direction, in the order of the gradient direction combo boxes.
   ''' </summary>
   Public Enum TxiFillDirection
      ifdTopBottom = 0
      ifdBottomTop = 1
      ifdLeftRight = 2
      ifdRightLeft = 3
      ifdTopLeftBottomRight = 4
      ifdBottomRightTopLeft = 5
      ifdBottomLeftTopRight = 6
      ifdTopRightBottomLeft = 7
      ifdRectangleOut = 8
      ifdRectangleIn = 9
      ifdCircleOut = 10
      ifdCircleIn = 11
   End Enum

   ''' <summary>
   ''' Annotation shape: a text box centred on X, Y, or a rectangle from X, Y to X2, Y2.
   ''' </summary>
   Public Enum TxiPlotAnnotationStyle
      ipasTextBox = 6
      ipasRectangle = 7
   End Enum

   ''' <summary>
   ''' What annotation coordinates refer to: percent of the data view, or the channel's axes.
   ''' </summary>
   Public Enum TxiPlotReferenceType
      iprtDataView = 0
      iprtChannel = 1
   End Enum

   ''' <summary>
   ''' Annotation fill: solid in BrushColor, or none.
   ''' </summary>
   Public Enum TxBrushStyle
      bsSolid = 0
      bsClear = 1
   End Enum

   ''' <summary>
   ''' One trace of X/Y points. AddXNull adds a point with no Y, which leaves a gap in the line.
   ''' </summary>
   Public Interface IiPlotChannelX
      Sub Clear()
      Sub AddXY(ByVal X As Double, ByVal Y As Double)
      Sub AddXNull(ByVal X As Double)
      ReadOnly Property Count() As Integer
      ReadOnly Property DataX(ByVal Index As Integer) As Double
      Property DataY(ByVal Index As Integer) As Double
      Function GetXMax() As Double
      Function GetXMin() As Double
      Function GetYMax() As Double
      Function GetYMin() As Double
      Property Visible() As Boolean
      Property Color() As UInteger
      Property TraceLineStyle() As TxiPlotLineStyle
      Property TraceLineWidth() As Integer
      Property MarkersStyle() As TxiPlotMarkerStyle
      Property MarkersSize() As Integer
      Property MarkersVisible() As Boolean
      ReadOnly Property Name() As String
      Property RingBufferSize() As Integer
   End Interface

   ''' <summary>
   ''' An axis showing Min to Min + Span.
   ''' </summary>
   Public Interface IiPlotAxisX
      Property Min() As Double
      Property Span() As Double
      Property Title() As String
      Property GridLinesVisible() As Boolean
      Property ScaleType() As TxiPlotScaleType
      ReadOnly Property LabelsFont() As iPlotFont
      ReadOnly Property TitleFont() As iPlotFont
      Property UserSelected() As Boolean
      Sub Zoom(ByVal Value As Double)
      Sub ZoomToFit()
   End Interface

   ''' <summary>
   ''' The plot's toolbar.
   ''' </summary>
   Public Interface IiPlotToolBarX
      Sub DoButtonClickSelect()
   End Interface

   ''' <summary>
   ''' A font whose size can be set in place (as the OLE font of the ActiveX control).
   ''' </summary>
   Public Class iPlotFont

      Private ReadOnly m_Owner As Control
      Private m_Size As Double
      Private ReadOnly m_Style As FontStyle

      Friend Sub New(ByVal Owner As Control, ByVal Size As Double, ByVal Style As FontStyle)
         m_Owner = Owner
         m_Size = Size
         m_Style = Style
      End Sub

      Public Property Size() As Double
         Get
            Return m_Size
         End Get
         Set(ByVal value As Double)
            m_Size = value
            m_Owner.Invalidate()
         End Set
      End Property

      Friend Function ToFont() As Font
         Return New Font(FontFamily.GenericSansSerif, CSng(Math.Max(1.0, m_Size)), m_Style)
      End Function

   End Class

   ''' <summary>
   ''' A text box or rectangle drawn over the data view. Colours are OLE (BGR) colours.
   ''' </summary>
   Public Class iPlotAnnotation

      Private ReadOnly m_Owner As Control
      Private m_Visible As Boolean

      Public Style As TxiPlotAnnotationStyle = TxiPlotAnnotationStyle.ipasTextBox
      Public Reference As TxiPlotReferenceType = TxiPlotReferenceType.iprtDataView
      Public ChannelName As String = ""
      Public X As Double
      Public Y As Double
      Public X2 As Double
      Public Y2 As Double
      Public Width As Double
      Public Height As Double
      Public FontColor As UInteger
      Public PenColor As UInteger
      Public PenWidth As Integer = 1
      Public BrushColor As UInteger = &HFFFFFFUI
      Public BrushStyle As TxBrushStyle = TxBrushStyle.bsSolid
      Public Text As String = ""

      Friend Sub New(ByVal Owner As Control)
         m_Owner = Owner
      End Sub

      ''' <summary>
      ''' A new annotation stays hidden until it is made visible; showing or hiding repaints the plot.
      ''' </summary>
      Public Property Visible() As Boolean
         Get
            Return m_Visible
         End Get
         Set(ByVal value As Boolean)
            m_Visible = value
            m_Owner.Invalidate()
         End Set
      End Property

   End Class

   ''' <summary>
   ''' The data view: the area inside the axes where the channels are drawn.
   ''' </summary>
   Public Class iPlotDataView

      Private ReadOnly m_Plot As AxiPlotX

      Friend Sub New(ByVal Plot As AxiPlotX)
         m_Plot = Plot
      End Sub

      ''' <summary>
      ''' Height in pixels.
      ''' </summary>
      Public ReadOnly Property Height() As Integer
         Get
            Return m_Plot.DataViewRectangle().Height
         End Get
      End Property

   End Class

   Friend Class iPlotToolBar
      Implements IiPlotToolBarX

      Private ReadOnly m_Plot As AxiPlotX

      Friend Sub New(ByVal Plot As AxiPlotX)
         m_Plot = Plot
      End Sub

      ''' <summary>
      ''' Switches the mouse to select mode: a click on an axis selects it (UserSelected).
      ''' </summary>
      Public Sub DoButtonClickSelect() Implements IiPlotToolBarX.DoButtonClickSelect
         m_Plot.SelectMode = True
      End Sub

   End Class

   Friend Class iPlotChannel
      Implements IiPlotChannelX

      Private ReadOnly m_Owner As Control
      Private ReadOnly m_Name As String
      ' A null point (AddXNull) holds NaN as its Y.
      Friend ReadOnly XData As New List(Of Double)
      Friend ReadOnly YData As New List(Of Double)
      Private m_Visible As Boolean = True
      Private m_Color As UInteger
      Private m_LineStyle As TxiPlotLineStyle = TxiPlotLineStyle.iplsSolid
      Private m_LineWidth As Integer = 1
      Private m_MarkersStyle As TxiPlotMarkerStyle = TxiPlotMarkerStyle.ipmsRectangle
      Private m_MarkersSize As Integer = 3
      Private m_MarkersVisible As Boolean
      Private m_RingBufferSize As Integer

      Friend Sub New(ByVal Owner As Control, ByVal Name As String, ByVal Color As UInteger)
         m_Owner = Owner
         m_Name = Name
         m_Color = Color
      End Sub

      Public Sub Clear() Implements IiPlotChannelX.Clear
         XData.Clear()
         YData.Clear()
         m_Owner.Invalidate()
      End Sub

      Public Sub AddXY(ByVal X As Double, ByVal Y As Double) Implements IiPlotChannelX.AddXY
         XData.Add(X)
         YData.Add(Y)
         TrimToRingBuffer()
      End Sub

      Public Sub AddXNull(ByVal X As Double) Implements IiPlotChannelX.AddXNull
         AddXY(X, Double.NaN)
      End Sub

      ''' <summary>
      ''' With a ring buffer size above 0, only that many of the newest points are kept.
      ''' </summary>
      Private Sub TrimToRingBuffer()
         If m_RingBufferSize > 0 AndAlso XData.Count > m_RingBufferSize Then
            XData.RemoveRange(0, XData.Count - m_RingBufferSize)
            YData.RemoveRange(0, YData.Count - m_RingBufferSize)
         End If
         m_Owner.Invalidate()
      End Sub

      Public ReadOnly Property Count() As Integer Implements IiPlotChannelX.Count
         Get
            Return XData.Count
         End Get
      End Property

      Public ReadOnly Property DataX(ByVal Index As Integer) As Double Implements IiPlotChannelX.DataX
         Get
            Return XData(Index)
         End Get
      End Property

      Public Property DataY(ByVal Index As Integer) As Double Implements IiPlotChannelX.DataY
         Get
            Return YData(Index)
         End Get
         Set(ByVal value As Double)
            YData(Index) = value
            m_Owner.Invalidate()
         End Set
      End Property

      ''' <summary>
      ''' Largest X of all points, 0 when the channel is empty.
      ''' </summary>
      Public Function GetXMax() As Double Implements IiPlotChannelX.GetXMax
         Return Extreme(XData, True)
      End Function

      Public Function GetXMin() As Double Implements IiPlotChannelX.GetXMin
         Return Extreme(XData, False)
      End Function

      ''' <summary>
      ''' Largest Y of the points that are not null, 0 when there is none.
      ''' </summary>
      Public Function GetYMax() As Double Implements IiPlotChannelX.GetYMax
         Return Extreme(YData, True)
      End Function

      Public Function GetYMin() As Double Implements IiPlotChannelX.GetYMin
         Return Extreme(YData, False)
      End Function

      Private Shared Function Extreme(ByVal Values As List(Of Double), ByVal Largest As Boolean) As Double
         Dim dResult As Double = Double.NaN
         For Each dValue As Double In Values
            If Not Double.IsNaN(dValue) AndAlso (Double.IsNaN(dResult) OrElse (dValue > dResult) = Largest) Then
               dResult = dValue
            End If
         Next
         If Double.IsNaN(dResult) Then
            Return 0
         End If
         Return dResult
      End Function

      Public Property Visible() As Boolean Implements IiPlotChannelX.Visible
         Get
            Return m_Visible
         End Get
         Set(ByVal value As Boolean)
            m_Visible = value
            m_Owner.Invalidate()
         End Set
      End Property

      ''' <summary>
      ''' Trace colour as an OLE (BGR) colour, e.g. RGB(255, 0, 0) for red.
      ''' </summary>
      Public Property Color() As UInteger Implements IiPlotChannelX.Color
         Get
            Return m_Color
         End Get
         Set(ByVal value As UInteger)
            m_Color = value
            m_Owner.Invalidate()
         End Set
      End Property

      Public Property TraceLineStyle() As TxiPlotLineStyle Implements IiPlotChannelX.TraceLineStyle
         Get
            Return m_LineStyle
         End Get
         Set(ByVal value As TxiPlotLineStyle)
            m_LineStyle = value
            m_Owner.Invalidate()
         End Set
      End Property

      Public Property TraceLineWidth() As Integer Implements IiPlotChannelX.TraceLineWidth
         Get
            Return m_LineWidth
         End Get
         Set(ByVal value As Integer)
            m_LineWidth = value
            m_Owner.Invalidate()
         End Set
      End Property

      Public Property MarkersStyle() As TxiPlotMarkerStyle Implements IiPlotChannelX.MarkersStyle
         Get
            Return m_MarkersStyle
         End Get
         Set(ByVal value As TxiPlotMarkerStyle)
            m_MarkersStyle = value
            m_Owner.Invalidate()
         End Set
      End Property

      Public Property MarkersSize() As Integer Implements IiPlotChannelX.MarkersSize
         Get
            Return m_MarkersSize
         End Get
         Set(ByVal value As Integer)
            m_MarkersSize = value
            m_Owner.Invalidate()
         End Set
      End Property

      Public Property MarkersVisible() As Boolean Implements IiPlotChannelX.MarkersVisible
         Get
            Return m_MarkersVisible
         End Get
         Set(ByVal value As Boolean)
            m_MarkersVisible = value
            m_Owner.Invalidate()
         End Set
      End Property

      Public ReadOnly Property Name() As String Implements IiPlotChannelX.Name
         Get
            Return m_Name
         End Get
      End Property

      Public Property RingBufferSize() As Integer Implements IiPlotChannelX.RingBufferSize
         Get
            Return m_RingBufferSize
         End Get
         Set(ByVal value As Integer)
            m_RingBufferSize = value
            TrimToRingBuffer()
         End Set
      End Property

   End Class

   Friend Class iPlotAxis
      Implements IiPlotAxisX

      Private ReadOnly m_Plot As AxiPlotX
      Private ReadOnly m_Horizontal As Boolean
      Private m_Min As Double = 0
      Private m_Span As Double = 100
      Private m_Title As String = ""
      Private m_GridLinesVisible As Boolean
      Private m_ScaleType As TxiPlotScaleType = TxiPlotScaleType.iPlotLinear
      Private m_UserSelected As Boolean
      Private ReadOnly m_LabelsFont As iPlotFont
      Private ReadOnly m_TitleFont As iPlotFont

      Friend Sub New(ByVal Plot As AxiPlotX, ByVal Horizontal As Boolean)
         m_Plot = Plot
         m_Horizontal = Horizontal
         m_LabelsFont = New iPlotFont(Plot, 8, FontStyle.Regular)
         m_TitleFont = New iPlotFont(Plot, 8, FontStyle.Bold)
      End Sub

      Public Property Min() As Double Implements IiPlotAxisX.Min
         Get
            Return m_Min
         End Get
         Set(ByVal value As Double)
            m_Min = value
            m_Plot.Invalidate()
         End Set
      End Property

      Public Property Span() As Double Implements IiPlotAxisX.Span
         Get
            Return m_Span
         End Get
         Set(ByVal value As Double)
            m_Span = value
            m_Plot.Invalidate()
         End Set
      End Property

      Public Property Title() As String Implements IiPlotAxisX.Title
         Get
            Return m_Title
         End Get
         Set(ByVal value As String)
            m_Title = value
            m_Plot.Invalidate()
         End Set
      End Property

      Public Property GridLinesVisible() As Boolean Implements IiPlotAxisX.GridLinesVisible
         Get
            Return m_GridLinesVisible
         End Get
         Set(ByVal value As Boolean)
            m_GridLinesVisible = value
            m_Plot.Invalidate()
         End Set
      End Property

      Public Property ScaleType() As TxiPlotScaleType Implements IiPlotAxisX.ScaleType
         Get
            Return m_ScaleType
         End Get
         Set(ByVal value As TxiPlotScaleType)
            m_ScaleType = value
            m_Plot.Invalidate()
         End Set
      End Property

      Public ReadOnly Property LabelsFont() As iPlotFont Implements IiPlotAxisX.LabelsFont
         Get
            Return m_LabelsFont
         End Get
      End Property

      Public ReadOnly Property TitleFont() As iPlotFont Implements IiPlotAxisX.TitleFont
         Get
            Return m_TitleFont
         End Get
      End Property

      ''' <summary>
      ''' Set by a click on the axis in select mode; a selected axis is drawn highlighted.
      ''' </summary>
      Public Property UserSelected() As Boolean Implements IiPlotAxisX.UserSelected
         Get
            Return m_UserSelected
         End Get
         Set(ByVal value As Boolean)
            m_UserSelected = value
            m_Plot.Invalidate()
         End Set
      End Property

      ''' <summary>
      ''' Zooms about the centre: a factor above 0 divides the span by it (zoom in), a factor below
      ''' 0 multiplies the span by its size (Zoom(-2) doubles the span, zoom out).
      ''' </summary>
      Public Sub Zoom(ByVal Value As Double) Implements IiPlotAxisX.Zoom
         Dim dNewSpan As Double
         If Value < 0 Then
            dNewSpan = m_Span * -Value
         Else
            dNewSpan = m_Span / Value
         End If
         m_Min += (m_Span - dNewSpan) / 2
         m_Span = dNewSpan
         m_Plot.Invalidate()
      End Sub

      ''' <summary>
      ''' Sets Min and Span to the data of the visible channels (X or Y, as the axis lies). With a
      ''' single value the span is kept and centred on it; with no data nothing changes.
      ''' </summary>
      Public Sub ZoomToFit() Implements IiPlotAxisX.ZoomToFit
         Dim dLow As Double = Double.NaN
         Dim dHigh As Double = Double.NaN
         For Each oChannel As iPlotChannel In m_Plot.Channels
            If oChannel.Visible Then
               For i As Integer = 0 To oChannel.Count - 1
                  Dim dValue As Double
                  If m_Horizontal Then
                     dValue = oChannel.XData(i)
                  Else
                     dValue = oChannel.YData(i)
                  End If
                  If Not Double.IsNaN(dValue) Then
                     If Double.IsNaN(dLow) OrElse dValue < dLow Then dLow = dValue
                     If Double.IsNaN(dHigh) OrElse dValue > dHigh Then dHigh = dValue
                  End If
               Next
            End If
         Next
         If Double.IsNaN(dLow) Then
            Exit Sub
         End If
         If dHigh > dLow Then
            m_Min = dLow
            m_Span = dHigh - dLow
         Else
            m_Min = dLow - m_Span / 2
         End If
         m_Plot.Invalidate()
      End Sub

      ''' <summary>
      ''' Logarithmic scaling applies only where the whole range lies above 0.
      ''' </summary>
      Friend ReadOnly Property IsLogarithmic() As Boolean
         Get
            Return m_ScaleType = TxiPlotScaleType.iPlotLogarithmic AndAlso m_Min > 0 AndAlso m_Span > 0
         End Get
      End Property

      ''' <summary>
      ''' Where a value lies along the axis: 0 at Min, 1 at Min + Span.
      ''' </summary>
      Friend Function Fraction(ByVal Value As Double) As Double
         If IsLogarithmic Then
            Return (Math.Log10(Value) - Math.Log10(m_Min)) / (Math.Log10(m_Min + m_Span) - Math.Log10(m_Min))
         End If
         Return (Value - m_Min) / m_Span
      End Function

      ''' <summary>
      ''' About five evenly stepped tick values (1, 2 or 5 times a power of ten) inside the range;
      ''' on a logarithmic axis the steps are taken in powers of ten.
      ''' </summary>
      Friend Function Ticks(ByRef Decimals As Integer) As List(Of Double)
         Dim lstTicks As New List(Of Double)
         Dim dLow As Double = m_Min
         Dim dHigh As Double = m_Min + m_Span
         If IsLogarithmic Then
            dLow = Math.Log10(dLow)
            dHigh = Math.Log10(dHigh)
         End If
         Decimals = 0
         If Not (dHigh > dLow) OrElse Double.IsInfinity(dHigh - dLow) Then
            Return lstTicks
         End If
         Dim dRough As Double = (dHigh - dLow) / 5
         Dim dPower As Double = Math.Pow(10, Math.Floor(Math.Log10(dRough)))
         Dim dStep As Double = dPower * 10
         For Each dFactor As Double In New Double() {1, 2, 5}
            If dPower * dFactor >= dRough Then
               dStep = dPower * dFactor
               Exit For
            End If
         Next
         Decimals = CInt(Math.Max(0, Math.Min(10, -Math.Floor(Math.Log10(dStep)))))
         Dim dTick As Double = Math.Ceiling(dLow / dStep) * dStep
         While dTick <= dHigh + dStep * 0.000001
            If IsLogarithmic Then
               lstTicks.Add(Math.Pow(10, dTick))
            Else
               lstTicks.Add(dTick)
            End If
            dTick += dStep
         End While
         Return lstTicks
      End Function

   End Class

End Namespace
