Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' The program's panel. The designers place it as PSIPanel and use only what Panel already has
''' (border, auto scroll, background image, child controls).
''' </summary>
Public Class PSIPanel
    Inherits Panel
End Class

''' <summary>
''' The program's group box for the alarm and scan blocks of the test wizard; plain GroupBox
''' behaviour.
''' </summary>
Public Class PSIGroupBox
    Inherits GroupBox
End Class

''' <summary>
''' The program's grid for the transducer list, the settings grid and the site lists. The forms
''' handle the DataGridView events (CellClick, CellEndEdit, CellMouseEnter ...) directly.
''' </summary>
Public Class PSIDataGridView
    Inherits DataGridView
End Class

Namespace Global.Ixrinia_CustomGroupBox.Controls

    ''' <summary>
    ''' A container that paints a rounded box with a border, an optional shadow, a background
    ''' gradient or a plain fill, and a title with an optional image in its top left corner. It
    ''' derives from Panel, so children, padding and AutoScroll work as on a panel.
    ''' </summary>
    Public Class IxriniaGroupBox
        Inherits Panel

        ''' <summary>
        ''' How BackgroundColor runs into BackgroundGradientColor inside the box. None fills with
        ''' BackgroundColor alone; the two Center modes put BackgroundGradientColor in the middle
        ''' and BackgroundColor at both edges.
        ''' </summary>
        Public Enum GroupBoxGradientMode
            None = 0
            Vertical
            ForwardDiagonal
            BackwardDiagonal
            DiagonalLinear
            DarkToLight
            HorizontalCenter
            Vertical_Center
        End Enum

        Private m_clrBackground As Color = Color.White
        Private m_clrBackgroundGradient As Color = Color.White
        Private m_eGradientMode As GroupBoxGradientMode = GroupBoxGradientMode.None
        Private m_clrBorder As Color = Color.Black
        Private m_sngBorderThickness As Single = 1.0!
        Private m_clrCustomGroupBox As Color = Color.White
        Private m_imgGroup As Image
        Private m_strGroupTitle As String = ""
        Private m_nOpacity As Integer = 100
        Private m_bPaintGroupBox As Boolean
        Private m_nRoundCorners As Integer = 10
        Private m_clrShadow As Color = Color.DarkGray
        Private m_bShadow As Boolean
        Private m_nShadowThickness As Integer = 3

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
        End Sub

        Public Property BackgroundColor() As Color
            Get
                Return m_clrBackground
            End Get
            Set(ByVal value As Color)
                m_clrBackground = value
                Invalidate()
            End Set
        End Property

        Public Property BackgroundGradientColor() As Color
            Get
                Return m_clrBackgroundGradient
            End Get
            Set(ByVal value As Color)
                m_clrBackgroundGradient = value
                Invalidate()
            End Set
        End Property

        Public Property BackgroundGradientMode() As GroupBoxGradientMode
            Get
                Return m_eGradientMode
            End Get
            Set(ByVal value As GroupBoxGradientMode)
                m_eGradientMode = value
                Invalidate()
            End Set
        End Property

        Public Property BorderColor() As Color
            Get
                Return m_clrBorder
            End Get
            Set(ByVal value As Color)
                m_clrBorder = value
                Invalidate()
            End Set
        End Property

        Public Property BorderThickness() As Single
            Get
                Return m_sngBorderThickness
            End Get
            Set(ByVal value As Single)
                m_sngBorderThickness = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' The fill of the box when PaintGroupBox is True, in place of the background gradient.
        ''' </summary>
        Public Property CustomGroupBoxColor() As Color
            Get
                Return m_clrCustomGroupBox
            End Get
            Set(ByVal value As Color)
                m_clrCustomGroupBox = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Drawn before the title, 16 x 16; Nothing draws no image.
        ''' </summary>
        Public Property GroupImage() As Image
            Get
                Return m_imgGroup
            End Get
            Set(ByVal value As Image)
                m_imgGroup = value
                Invalidate()
            End Set
        End Property

        Public Property GroupTitle() As String
            Get
                Return m_strGroupTitle
            End Get
            Set(ByVal value As String)
                m_strGroupTitle = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Opacity of the box fill in percent, 0 (clear) to 100 (solid).
        ''' </summary>
        Public Property OpacityControl() As Integer
            Get
                Return m_nOpacity
            End Get
            Set(ByVal value As Integer)
                m_nOpacity = Math.Max(0, Math.Min(100, value))
                Invalidate()
            End Set
        End Property

        Public Property PaintGroupBox() As Boolean
            Get
                Return m_bPaintGroupBox
            End Get
            Set(ByVal value As Boolean)
                m_bPaintGroupBox = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Corner radius in pixels; 0 gives square corners.
        ''' </summary>
        Public Property RoundCorners() As Integer
            Get
                Return m_nRoundCorners
            End Get
            Set(ByVal value As Integer)
                m_nRoundCorners = Math.Max(0, value)
                Invalidate()
            End Set
        End Property

        Public Property ShadowColor() As Color
            Get
                Return m_clrShadow
            End Get
            Set(ByVal value As Color)
                m_clrShadow = value
                Invalidate()
            End Set
        End Property

        Public Property ShadowControl() As Boolean
            Get
                Return m_bShadow
            End Get
            Set(ByVal value As Boolean)
                m_bShadow = value
                Invalidate()
            End Set
        End Property

        Public Property ShadowThickness() As Integer
            Get
                Return m_nShadowThickness
            End Get
            Set(ByVal value As Integer)
                m_nShadowThickness = Math.Max(0, value)
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' A rounded rectangle path; with a radius of 0 the plain rectangle.
        ''' </summary>
        Private Function GetRoundedPath(ByVal rect As RectangleF, ByVal nRadius As Integer) As GraphicsPath
            Dim path As New GraphicsPath()
            Dim fDiameter As Single = Math.Min(nRadius * 2, Math.Min(rect.Width, rect.Height))
            If fDiameter <= 0 Then
                path.AddRectangle(rect)
                Return path
            End If
            path.AddArc(rect.X, rect.Y, fDiameter, fDiameter, 180, 90)
            path.AddArc(rect.Right - fDiameter, rect.Y, fDiameter, fDiameter, 270, 90)
            path.AddArc(rect.Right - fDiameter, rect.Bottom - fDiameter, fDiameter, fDiameter, 0, 90)
            path.AddArc(rect.X, rect.Bottom - fDiameter, fDiameter, fDiameter, 90, 90)
            path.CloseFigure()
            Return path
        End Function

        ''' <summary>
        ''' The brush for the box: CustomGroupBoxColor when PaintGroupBox is set, otherwise the
        ''' background colours in the gradient mode. The alpha follows OpacityControl.
        ''' </summary>
        Private Function GetFillBrush(ByVal rect As RectangleF) As Brush
            Dim nAlpha As Integer = CInt(m_nOpacity * 255 / 100)
            Dim clrStart As Color = Color.FromArgb(nAlpha * m_clrBackground.A \ 255, m_clrBackground)
            Dim clrEnd As Color = Color.FromArgb(nAlpha * m_clrBackgroundGradient.A \ 255, m_clrBackgroundGradient)
            If m_bPaintGroupBox Then
                Return New SolidBrush(Color.FromArgb(nAlpha * m_clrCustomGroupBox.A \ 255, m_clrCustomGroupBox))
            End If
            Select Case m_eGradientMode
                Case GroupBoxGradientMode.Vertical
                    Return New LinearGradientBrush(rect, clrStart, clrEnd, LinearGradientMode.Vertical)
                Case GroupBoxGradientMode.ForwardDiagonal
                    Return New LinearGradientBrush(rect, clrStart, clrEnd, LinearGradientMode.ForwardDiagonal)
                Case GroupBoxGradientMode.BackwardDiagonal
                    Return New LinearGradientBrush(rect, clrStart, clrEnd, LinearGradientMode.BackwardDiagonal)
                Case GroupBoxGradientMode.DiagonalLinear
                    Return New LinearGradientBrush(rect, clrStart, clrEnd, 45.0!)
                Case GroupBoxGradientMode.DarkToLight
                    Return New LinearGradientBrush(rect, ControlPaint.Dark(clrStart), clrEnd, LinearGradientMode.Vertical)
                Case GroupBoxGradientMode.HorizontalCenter, GroupBoxGradientMode.Vertical_Center
                    Dim eMode As LinearGradientMode = LinearGradientMode.Horizontal
                    If m_eGradientMode = GroupBoxGradientMode.Vertical_Center Then eMode = LinearGradientMode.Vertical
                    Dim brushCenter As New LinearGradientBrush(rect, clrStart, clrEnd, eMode)
                    brushCenter.SetBlendTriangularShape(0.5!)
                    Return brushCenter
                Case Else
                    Return New SolidBrush(clrStart)
            End Select
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim nShadow As Integer = If(m_bShadow, m_nShadowThickness, 0)
            Dim fHalfBorder As Single = m_sngBorderThickness / 2
            Dim rectBox As New RectangleF(fHalfBorder, fHalfBorder, Width - 1 - nShadow - m_sngBorderThickness, Height - 1 - nShadow - m_sngBorderThickness)
            If rectBox.Width <= 0 OrElse rectBox.Height <= 0 Then Exit Sub

            ' The shadow is the same shape moved right and down by its thickness, drawn first so
            ' the box covers all but its lower right edge.
            If nShadow > 0 Then
                Dim rectShadow As RectangleF = rectBox
                rectShadow.Offset(nShadow, nShadow)
                Using pathShadow As GraphicsPath = GetRoundedPath(rectShadow, m_nRoundCorners), brushShadow As New SolidBrush(m_clrShadow)
                    g.FillPath(brushShadow, pathShadow)
                End Using
            End If

            Using pathBox As GraphicsPath = GetRoundedPath(rectBox, m_nRoundCorners), brushFill As Brush = GetFillBrush(rectBox)
                g.FillPath(brushFill, pathBox)
                If m_sngBorderThickness > 0 Then
                    Using penBorder As New Pen(m_clrBorder, m_sngBorderThickness)
                        g.DrawPath(penBorder, pathBox)
                    End Using
                End If
            End Using

            ' The title sits inside the top left corner, after the image when there is one.
            Dim nTextLeft As Integer = Math.Max(m_nRoundCorners, 6)
            If m_imgGroup IsNot Nothing Then
                g.DrawImage(m_imgGroup, nTextLeft, 4, 16, 16)
                nTextLeft += 20
            End If
            If Not String.IsNullOrEmpty(m_strGroupTitle) Then
                TextRenderer.DrawText(g, m_strGroupTitle, Font, New Point(nTextLeft, 4), ForeColor)
            End If
        End Sub

    End Class

End Namespace
