' Stand-in for the .NET wrapper of the iPlot ActiveX plot control (AxiPlotLibrary.AxiPlotX), which
' can't be had here. A plain UserControl: it holds channels, one X and one Y axis, annotations, a
' data view and a toolbar, and draws them with GDI+.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports iPlotLibrary

Namespace AxiPlotLibrary

   ''' <summary>
   ''' Arguments of OnMouseUpDataView: the button (1 left, 2 right, 4 middle) and the position in
   ''' the plot's pixels.
   ''' </summary>
   Public Class IiPlotXEvents_OnMouseUpDataViewEvent

      Public button As Integer
      Public x As Integer
      Public y As Integer

      Public Sub New(ByVal button As Integer, ByVal x As Integer, ByVal y As Integer)
         Me.button = button
         Me.x = x
         Me.y = y
      End Sub

   End Class

   ''' <summary>
   ''' A plot of X/Y channels over one X axis and one Y axis.
   ''' </summary>
   Public Class AxiPlotX
      Inherits UserControl
      Implements ISupportInitialize

      Public Event OnMouseUpDataView(ByVal sender As Object, ByVal e As IiPlotXEvents_OnMouseUpDataViewEvent)

      ' Default trace colours, as OLE (BGR) colours, given to new channels in turn.
      Private Shared ReadOnly s_ChannelColors() As Color = {Color.Red, Color.Blue, Color.Green, Color.Magenta, _
         Color.DarkOrange, Color.Teal, Color.Purple, Color.Brown}
      ' The gradient angles of the eight linear fill directions, in TxiFillDirection order.
      Private Shared ReadOnly s_GradientAngles() As Single = {90, 270, 0, 180, 45, 225, 315, 135}

      Friend ReadOnly Channels As New List(Of iPlotChannel)
      Private ReadOnly m_Annotations As New List(Of iPlotAnnotation)
      Private ReadOnly m_XAxis() As iPlotAxis
      Private ReadOnly m_YAxis() As iPlotAxis
      Private ReadOnly m_DataView() As iPlotDataView
      Private ReadOnly m_ToolBar() As iPlotToolBar
      Private m_ChannelsMade As Integer
      Private m_Initializing As Boolean
      Private m_GradientEnabled As Boolean
      Private m_BackGroundColor As Color = Color.White
      Private m_GradientStartColor As Color = Color.White
      Private m_GradientStopColor As Color = Color.LightGray
      Private m_GradientDirection As TxiFillDirection = TxiFillDirection.ifdTopBottom

      Public Sub New()
         SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or _
                  ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
         m_XAxis = New iPlotAxis() {New iPlotAxis(Me, True)}
         m_YAxis = New iPlotAxis() {New iPlotAxis(Me, False)}
         m_DataView = New iPlotDataView() {New iPlotDataView(Me)}
         m_ToolBar = New iPlotToolBar() {New iPlotToolBar(Me)}
         AddChannel()
      End Sub

      ''' <summary>
      ''' The ActiveX state that the designer stores in the form's resources (Nothing when they hold
      ''' none). It is kept as given; the plot is set up by the calls below instead.
      ''' </summary>
      Public Property OcxState() As AxHost.State

      Public Sub BeginInit() Implements ISupportInitialize.BeginInit
         m_Initializing = True
      End Sub

      Public Sub EndInit() Implements ISupportInitialize.EndInit
         m_Initializing = False
         Invalidate()
      End Sub

#Region "Channels, axes and other parts"

      Public ReadOnly Property ChannelCount() As Integer
         Get
            Return Channels.Count
         End Get
      End Property

      ''' <summary>
      ''' Channel number Index. Channels up to Index are added when the plot has fewer, as the
      ''' designer's set-up would hold them (the graph settings preview draws on channels 0 to 7).
      ''' </summary>
      Public Function Channel(ByVal Index As Integer) As IiPlotChannelX
         While Channels.Count <= Index
            AddChannel()
         End While
         Return Channels(Index)
      End Function

      Public Sub AddChannel()
         Dim oColor As Color = s_ChannelColors(m_ChannelsMade Mod s_ChannelColors.Length)
         m_ChannelsMade += 1
         Channels.Add(New iPlotChannel(Me, "Channel " & m_ChannelsMade, CUInt(ColorTranslator.ToOle(oColor))))
         Invalidate()
      End Sub

      ''' <summary>
      ''' Removes channel Index; the channels after it move down one number.
      ''' </summary>
      Public Sub DeleteChannel(ByVal Index As Integer)
         Channels.RemoveAt(Index)
         Invalidate()
      End Sub

      Public Function XAxis(ByVal Index As Integer) As IiPlotAxisX
         Return m_XAxis(Index)
      End Function

      Public Function YAxis(ByVal Index As Integer) As IiPlotAxisX
         Return m_YAxis(Index)
      End Function

      Public Function DataView(ByVal Index As Integer) As iPlotDataView
         Return m_DataView(Index)
      End Function

      Public Function ToolBar(ByVal Index As Integer) As IiPlotToolBarX
         Return m_ToolBar(Index)
      End Function

      Public ReadOnly Property AnnotationCount() As Integer
         Get
            Return m_Annotations.Count
         End Get
      End Property

      Public Sub AddAnnotation()
         m_Annotations.Add(New iPlotAnnotation(Me))
      End Sub

      Public Function Annotation(ByVal Index As Integer) As iPlotAnnotation
         Return m_Annotations(Index)
      End Function

      ''' <summary>
      ''' In select mode (toolbar DoButtonClickSelect) a mouse click selects the axis it falls on.
      ''' </summary>
      Friend SelectMode As Boolean

#End Region

#Region "Background"

      Public Property BackGroundGradientEnabled() As Boolean
         Get
            Return m_GradientEnabled
         End Get
         Set(ByVal value As Boolean)
            m_GradientEnabled = value
            Invalidate()
         End Set
      End Property

      ''' <summary>
      ''' The background colour when the gradient is off.
      ''' </summary>
      Public Property BackGroundColor() As Color
         Get
            Return m_BackGroundColor
         End Get
         Set(ByVal value As Color)
            m_BackGroundColor = value
            Invalidate()
         End Set
      End Property

      Public Property BackGroundGradientStartColor() As Color
         Get
            Return m_GradientStartColor
         End Get
         Set(ByVal value As Color)
            m_GradientStartColor = value
            Invalidate()
         End Set
      End Property

      Public Property BackGroundGradientStopColor() As Color
         Get
            Return m_GradientStopColor
         End Get
         Set(ByVal value As Color)
            m_GradientStopColor = value
            Invalidate()
         End Set
      End Property

      Public Property BackGroundGradientDirection() As TxiFillDirection
         Get
            Return m_GradientDirection
         End Get
         Set(ByVal value As TxiFillDirection)
            m_GradientDirection = value
            Invalidate()
         End Set
      End Property

#End Region

#Region "Mouse"

      Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
         MyBase.OnMouseDown(e)
         If SelectMode Then
            Dim rView As Rectangle = DataViewRectangle()
            m_XAxis(0).UserSelected = e.Y > rView.Bottom AndAlso e.X >= rView.Left
            m_YAxis(0).UserSelected = e.X < rView.Left AndAlso e.Y <= rView.Bottom
         End If
      End Sub

      Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
         MyBase.OnMouseUp(e)
         If DataViewRectangle().Contains(e.Location) Then
            Dim nButton As Integer
            Select Case e.Button
               Case MouseButtons.Left
                  nButton = 1
               Case MouseButtons.Right
                  nButton = 2
               Case MouseButtons.Middle
                  nButton = 4
            End Select
            RaiseEvent OnMouseUpDataView(Me, New IiPlotXEvents_OnMouseUpDataViewEvent(nButton, e.X, e.Y))
         End If
      End Sub

#End Region

#Region "Painting"

      ''' <summary>
      ''' The data view in pixels: the control less the room for the axis labels and titles.
      ''' </summary>
      Friend Function DataViewRectangle() As Rectangle
         Dim nDecimals As Integer
         Dim nLabelWidth As Integer = 0
         For Each dTick As Double In m_YAxis(0).Ticks(nDecimals)
            nLabelWidth = Math.Max(nLabelWidth, MeasureText(LabelText(m_YAxis(0), dTick, nDecimals), m_YAxis(0).LabelsFont).Width)
         Next
         Dim nLeft As Integer = 10 + nLabelWidth + TitleHeight(m_YAxis(0))
         Dim nBottom As Integer = 10 + MeasureText("0", m_XAxis(0).LabelsFont).Height + TitleHeight(m_XAxis(0))
         Dim nTop As Integer = 4 + MeasureText("0", m_YAxis(0).LabelsFont).Height \ 2
         Dim nRight As Integer = 6
         For Each dTick As Double In m_XAxis(0).Ticks(nDecimals)
            nRight = Math.Max(nRight, 6 + MeasureText(LabelText(m_XAxis(0), dTick, nDecimals), m_XAxis(0).LabelsFont).Width \ 2)
         Next
         Return New Rectangle(nLeft, nTop, Math.Max(1, Width - nLeft - nRight), Math.Max(1, Height - nTop - nBottom))
      End Function

      Private Shared Function MeasureText(ByVal Text As String, ByVal oFont As iPlotFont) As Size
         Using fntText As Font = oFont.ToFont()
            Return TextRenderer.MeasureText(Text, fntText)
         End Using
      End Function

      Private Shared Function TitleHeight(ByVal oAxis As iPlotAxis) As Integer
         If oAxis.Title = "" Then
            Return 0
         End If
         Return MeasureText(oAxis.Title, oAxis.TitleFont).Height + 2
      End Function

      Private Shared Function LabelText(ByVal oAxis As iPlotAxis, ByVal Value As Double, ByVal Decimals As Integer) As String
         If oAxis.IsLogarithmic Then
            Return Value.ToString("G4")
         End If
         Return Value.ToString("F" & Decimals)
      End Function

      ''' <summary>
      ''' An OLE (BGR) colour as a Color.
      ''' </summary>
      Private Shared Function OleColor(ByVal Value As UInteger) As Color
         Return ColorTranslator.FromOle(BitConverter.ToInt32(BitConverter.GetBytes(Value), 0))
      End Function

      ''' <summary>
      ''' A data point in pixels, kept within a range GDI+ can draw.
      ''' </summary>
      Private Function ToPoint(ByVal rView As Rectangle, ByVal X As Double, ByVal Y As Double) As PointF
         Return New PointF(Bound(rView.Left + m_XAxis(0).Fraction(X) * rView.Width), _
                           Bound(rView.Bottom - m_YAxis(0).Fraction(Y) * rView.Height))
      End Function

      Private Shared Function Bound(ByVal Value As Double) As Single
         If Double.IsNaN(Value) OrElse Value < -100000 Then
            Return -100000
         End If
         Return CSng(Math.Min(Value, 100000))
      End Function

      Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
         MyBase.OnPaint(e)
         If m_Initializing Then
            Exit Sub
         End If
         Dim g As Graphics = e.Graphics
         Dim rView As Rectangle = DataViewRectangle()
         PaintBackGround(g)
         PaintAxis(g, m_XAxis(0), rView)
         PaintAxis(g, m_YAxis(0), rView)
         g.DrawRectangle(Pens.Gray, rView)
         g.SetClip(rView)
         For Each oChannel As iPlotChannel In Channels
            PaintChannel(g, oChannel, rView)
         Next
         For Each oAnnotation As iPlotAnnotation In m_Annotations
            PaintAnnotation(g, oAnnotation, rView)
         Next
         g.ResetClip()
      End Sub

      ''' <summary>
      ''' Fills the control in the background colour, or in a gradient from the start to the stop
      ''' colour: linear for the first eight directions, from the centre out (or in) for the others.
      ''' </summary>
      Private Sub PaintBackGround(ByVal g As Graphics)
         Dim rAll As Rectangle = ClientRectangle
         If rAll.Width <= 0 OrElse rAll.Height <= 0 Then
            Exit Sub
         End If
         Dim nDirection As Integer = m_GradientDirection
         If Not m_GradientEnabled Then
            Using brBack As New SolidBrush(m_BackGroundColor)
               g.FillRectangle(brBack, rAll)
            End Using
         ElseIf nDirection < TxiFillDirection.ifdRectangleOut Then
            Using brBack As New LinearGradientBrush(rAll, m_GradientStartColor, m_GradientStopColor, s_GradientAngles(Math.Max(0, nDirection)))
               g.FillRectangle(brBack, rAll)
            End Using
         Else
            ' "Out" runs from the start colour in the centre to the stop colour at the edge, "In"
            ' the other way.
            Dim bOut As Boolean = (nDirection = TxiFillDirection.ifdRectangleOut OrElse nDirection = TxiFillDirection.ifdCircleOut)
            Dim clrEdge As Color = If(bOut, m_GradientStopColor, m_GradientStartColor)
            Using pthBack As New GraphicsPath()
               If nDirection >= TxiFillDirection.ifdCircleOut Then
                  pthBack.AddEllipse(rAll)
               Else
                  pthBack.AddRectangle(rAll)
               End If
               Using brEdge As New SolidBrush(clrEdge), brBack As New PathGradientBrush(pthBack)
                  brBack.CenterColor = If(bOut, m_GradientStartColor, m_GradientStopColor)
                  brBack.SurroundColors = New Color() {clrEdge}
                  g.FillRectangle(brEdge, rAll)
                  g.FillPath(brBack, pthBack)
               End Using
            End Using
         End If
      End Sub

      ''' <summary>
      ''' Draws an axis line with its ticks, labels, title and (when visible) grid lines; a
      ''' selected axis is drawn thick in the highlight colour.
      ''' </summary>
      Private Sub PaintAxis(ByVal g As Graphics, ByVal oAxis As iPlotAxis, ByVal rView As Rectangle)
         Dim bHorizontal As Boolean = oAxis Is m_XAxis(0)
         Dim nDecimals As Integer
         Dim lstTicks As List(Of Double) = oAxis.Ticks(nDecimals)
         Using fntLabels As Font = oAxis.LabelsFont.ToFont(), fntTitle As Font = oAxis.TitleFont.ToFont(), _
               penAxis As New Pen(If(oAxis.UserSelected, SystemColors.Highlight, Color.Black), If(oAxis.UserSelected, 3, 1)), _
               penGrid As New Pen(Color.Gray)
            penGrid.DashStyle = DashStyle.Dot
            If bHorizontal Then
               g.DrawLine(penAxis, rView.Left, rView.Bottom, rView.Right, rView.Bottom)
            Else
               g.DrawLine(penAxis, rView.Left, rView.Top, rView.Left, rView.Bottom)
            End If
            Dim nLabelHeight As Integer = 0
            For Each dTick As Double In lstTicks
               Dim strLabel As String = LabelText(oAxis, dTick, nDecimals)
               Dim szLabel As SizeF = g.MeasureString(strLabel, fntLabels)
               nLabelHeight = CInt(szLabel.Height)
               If bHorizontal Then
                  Dim sX As Single = CSng(rView.Left + oAxis.Fraction(dTick) * rView.Width)
                  g.DrawLine(penAxis, sX, rView.Bottom, sX, rView.Bottom + 4)
                  If oAxis.GridLinesVisible Then g.DrawLine(penGrid, sX, rView.Top, sX, rView.Bottom)
                  g.DrawString(strLabel, fntLabels, Brushes.Black, sX - szLabel.Width / 2, rView.Bottom + 5)
               Else
                  Dim sY As Single = CSng(rView.Bottom - oAxis.Fraction(dTick) * rView.Height)
                  g.DrawLine(penAxis, rView.Left - 4, sY, rView.Left, sY)
                  If oAxis.GridLinesVisible Then g.DrawLine(penGrid, rView.Left, sY, rView.Right, sY)
                  g.DrawString(strLabel, fntLabels, Brushes.Black, rView.Left - 5 - szLabel.Width, sY - szLabel.Height / 2)
               End If
            Next
            If oAxis.Title <> "" Then
               Dim szTitle As SizeF = g.MeasureString(oAxis.Title, fntTitle)
               If bHorizontal Then
                  g.DrawString(oAxis.Title, fntTitle, Brushes.Black, rView.Left + (rView.Width - szTitle.Width) / 2, rView.Bottom + 6 + nLabelHeight)
               Else
                  g.TranslateTransform(2, rView.Top + (rView.Height + szTitle.Width) / 2)
                  g.RotateTransform(-90)
                  g.DrawString(oAxis.Title, fntTitle, Brushes.Black, 0, 0)
                  g.ResetTransform()
               End If
            End If
         End Using
      End Sub

      ''' <summary>
      ''' Draws a visible channel's points joined by lines; a null point breaks the line.
      ''' </summary>
      Private Sub PaintChannel(ByVal g As Graphics, ByVal oChannel As iPlotChannel, ByVal rView As Rectangle)
         If Not oChannel.Visible Then
            Exit Sub
         End If
         Dim clrTrace As Color = OleColor(oChannel.Color)
         Dim lstRun As New List(Of PointF)
         Using penTrace As New Pen(clrTrace, Math.Max(1, oChannel.TraceLineWidth))
            If oChannel.TraceLineStyle >= TxiPlotLineStyle.iplsSolid AndAlso oChannel.TraceLineStyle <= TxiPlotLineStyle.iplsDashDotDot Then
               penTrace.DashStyle = CType(oChannel.TraceLineStyle, DashStyle)
            End If
            For i As Integer = 0 To oChannel.Count - 1
               If Double.IsNaN(oChannel.YData(i)) Then
                  If lstRun.Count > 1 Then g.DrawLines(penTrace, lstRun.ToArray())
                  lstRun.Clear()
               Else
                  Dim ptData As PointF = ToPoint(rView, oChannel.XData(i), oChannel.YData(i))
                  lstRun.Add(ptData)
                  If oChannel.MarkersVisible Then PaintMarker(g, clrTrace, oChannel.MarkersStyle, oChannel.MarkersSize, ptData)
               End If
            Next
            If lstRun.Count > 1 Then g.DrawLines(penTrace, lstRun.ToArray())
         End Using
      End Sub

      Private Shared Sub PaintMarker(ByVal g As Graphics, ByVal clrMarker As Color, ByVal eStyle As TxiPlotMarkerStyle, ByVal nSize As Integer, ByVal pt As PointF)
         Dim s As Single = Math.Max(1, nSize)
         Dim x As Single = pt.X
         Dim y As Single = pt.Y
         Using penMarker As New Pen(clrMarker), brMarker As New SolidBrush(clrMarker)
            Select Case eStyle
               Case TxiPlotMarkerStyle.ipmsDiamond
                  g.FillPolygon(brMarker, New PointF() {New PointF(x, y - s), New PointF(x + s, y), New PointF(x, y + s), New PointF(x - s, y)})
               Case TxiPlotMarkerStyle.ipmsCircle
                  g.FillEllipse(brMarker, x - s, y - s, 2 * s, 2 * s)
               Case TxiPlotMarkerStyle.ipmsUpTriangle
                  g.FillPolygon(brMarker, New PointF() {New PointF(x, y - s), New PointF(x + s, y + s), New PointF(x - s, y + s)})
               Case TxiPlotMarkerStyle.ipmsDownTriangle
                  g.FillPolygon(brMarker, New PointF() {New PointF(x, y + s), New PointF(x + s, y - s), New PointF(x - s, y - s)})
               Case TxiPlotMarkerStyle.ipmsLeftTriangle
                  g.FillPolygon(brMarker, New PointF() {New PointF(x - s, y), New PointF(x + s, y - s), New PointF(x + s, y + s)})
               Case TxiPlotMarkerStyle.ipmsRightTriangle
                  g.FillPolygon(brMarker, New PointF() {New PointF(x + s, y), New PointF(x - s, y - s), New PointF(x - s, y + s)})
               Case TxiPlotMarkerStyle.ipmsPlus, TxiPlotMarkerStyle.ipmsStar
                  g.DrawLine(penMarker, x - s, y, x + s, y)
                  g.DrawLine(penMarker, x, y - s, x, y + s)
                  If eStyle = TxiPlotMarkerStyle.ipmsStar Then
                     g.DrawLine(penMarker, x - s, y - s, x + s, y + s)
                     g.DrawLine(penMarker, x - s, y + s, x + s, y - s)
                  End If
               Case TxiPlotMarkerStyle.ipmsCross
                  g.DrawLine(penMarker, x - s, y - s, x + s, y + s)
                  g.DrawLine(penMarker, x - s, y + s, x + s, y - s)
               Case TxiPlotMarkerStyle.ipmsVerticalLine
                  g.DrawLine(penMarker, x, y - s, x, y + s)
               Case Else
                  g.FillRectangle(brMarker, x - s, y - s, 2 * s, 2 * s)
            End Select
         End Using
      End Sub

      ''' <summary>
      ''' Draws a visible annotation: a text box of Width by Height centred on X, Y, or a rectangle
      ''' from X, Y to X2, Y2; in the channel's axis units or in percent of the data view.
      ''' </summary>
      Private Sub PaintAnnotation(ByVal g As Graphics, ByVal oAnnotation As iPlotAnnotation, ByVal rView As Rectangle)
         If Not oAnnotation.Visible Then
            Exit Sub
         End If
         Dim pt1, pt2 As PointF
         With oAnnotation
            If .Style = TxiPlotAnnotationStyle.ipasRectangle Then
               pt1 = AnnotationPoint(oAnnotation, .X, .Y, rView)
               pt2 = AnnotationPoint(oAnnotation, .X2, .Y2, rView)
            Else
               pt1 = AnnotationPoint(oAnnotation, .X - .Width / 2, .Y - .Height / 2, rView)
               pt2 = AnnotationPoint(oAnnotation, .X + .Width / 2, .Y + .Height / 2, rView)
            End If
            Dim rBox As RectangleF = RectangleF.FromLTRB(Math.Min(pt1.X, pt2.X), Math.Min(pt1.Y, pt2.Y), Math.Max(pt1.X, pt2.X), Math.Max(pt1.Y, pt2.Y))
            If .BrushStyle = TxBrushStyle.bsSolid Then
               Using brBox As New SolidBrush(OleColor(.BrushColor))
                  g.FillRectangle(brBox, rBox)
               End Using
            End If
            Using penBox As New Pen(OleColor(.PenColor), Math.Max(1, .PenWidth))
               g.DrawRectangle(penBox, rBox.X, rBox.Y, rBox.Width, rBox.Height)
            End Using
            If .Text <> "" Then
               Using brText As New SolidBrush(OleColor(.FontColor)), sfCentre As New StringFormat()
                  sfCentre.Alignment = StringAlignment.Center
                  sfCentre.LineAlignment = StringAlignment.Center
                  g.DrawString(.Text, Font, brText, rBox, sfCentre)
               End Using
            End If
         End With
      End Sub

      Private Function AnnotationPoint(ByVal oAnnotation As iPlotAnnotation, ByVal X As Double, ByVal Y As Double, ByVal rView As Rectangle) As PointF
         If oAnnotation.Reference = TxiPlotReferenceType.iprtChannel Then
            Return ToPoint(rView, X, Y)
         End If
         Return New PointF(Bound(rView.Left + X / 100 * rView.Width), Bound(rView.Bottom - Y / 100 * rView.Height))
      End Function

#End Region

   End Class

End Namespace
