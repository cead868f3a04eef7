' Stand-in for SmoothProgressBar.SmoothProgressBar, a user control from outside the project that can't
' be had here: a progress bar filled smoothly in one colour.
Namespace SmoothProgressBar

   ''' <summary>
   ''' Fills the share of its width that Value has reached between Minimum and Maximum. Values
   ''' outside the range are held at its ends.
   ''' </summary>
   Public Class SmoothProgressBar
      Inherits UserControl

      Private m_Minimum As Integer = 0
      Private m_Maximum As Integer = 100
      Private m_Value As Integer = 0
      Private m_ProgressBarColor As Color = Color.Blue

      Public Sub New()
         SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or _
                  ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
      End Sub

      Public Property Minimum() As Integer
         Get
            Return m_Minimum
         End Get
         Set(ByVal value As Integer)
            m_Minimum = value
            m_Maximum = Math.Max(m_Maximum, value)
            m_Value = Math.Max(m_Value, value)
            Invalidate()
         End Set
      End Property

      Public Property Maximum() As Integer
         Get
            Return m_Maximum
         End Get
         Set(ByVal value As Integer)
            m_Maximum = value
            m_Minimum = Math.Min(m_Minimum, value)
            m_Value = Math.Min(m_Value, value)
            Invalidate()
         End Set
      End Property

      Public Property Value() As Integer
         Get
            Return m_Value
         End Get
         Set(ByVal value As Integer)
            m_Value = Math.Min(m_Maximum, Math.Max(m_Minimum, value))
            Invalidate()
         End Set
      End Property

      Public Property ProgressBarColor() As Color
         Get
            Return m_ProgressBarColor
         End Get
         Set(ByVal value As Color)
            m_ProgressBarColor = value
            Invalidate()
         End Set
      End Property

      Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
         MyBase.OnPaint(e)
         If m_Maximum > m_Minimum Then
            Dim nFilled As Integer = CInt(CLng(ClientRectangle.Width) * (m_Value - m_Minimum) \ (m_Maximum - m_Minimum))
            Using brFill As New SolidBrush(m_ProgressBarColor)
               e.Graphics.FillRectangle(brFill, 0, 0, nFilled, ClientRectangle.Height)
            End Using
         End If
         ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, Border3DStyle.Sunken)
      End Sub

   End Class

End Namespace
