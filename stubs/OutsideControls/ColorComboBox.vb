' Stand-in for ColorComboTestApp.ColorComboBox, an owner-drawn colour picker combo box from an outside
' library that can't be had here. The class keeps its name: the program's files check it by name.
Namespace ColorComboTestApp

   ''' <summary>
   ''' Carries the colour just chosen in a ColorComboBox.
   ''' </summary>
   Public Class ColorChangeArgs
      Inherits EventArgs

      Public ReadOnly color As Color

      Public Sub New(ByVal color As Color)
         Me.color = color
      End Sub

   End Class

   ''' <summary>
   ''' A drop-down list of the named colours, each drawn as a swatch with its name. When Extended,
   ''' a last item "More colors..." opens the colour dialog and adds the colour chosen there.
   ''' </summary>
   Public Class ColorComboBox
      Inherits ComboBox

      Public Event ColorChanged(ByVal sender As Object, ByVal e As ColorChangeArgs)

      Private Const MoreColorsText As String = "More colors..."
      Private m_Extended As Boolean

      Public Sub New()
         DrawMode = DrawMode.OwnerDrawFixed
         DropDownStyle = ComboBoxStyle.DropDownList
         DropDownWidth = 130
         For Each eKnown As KnownColor In [Enum].GetValues(GetType(KnownColor))
            Dim clrKnown As Color = Color.FromKnownColor(eKnown)
            If Not clrKnown.IsSystemColor AndAlso clrKnown.A = 255 Then
               Items.Add(clrKnown)
            End If
         Next
      End Sub

      Public Property Extended() As Boolean
         Get
            Return m_Extended
         End Get
         Set(ByVal value As Boolean)
            If value AndAlso Not m_Extended Then
               Items.Add(MoreColorsText)
            ElseIf m_Extended AndAlso Not value Then
               Items.Remove(MoreColorsText)
            End If
            m_Extended = value
         End Set
      End Property

      ''' <summary>
      ''' The chosen colour. Setting a colour that is not listed (matched by its ARGB value) adds it.
      ''' </summary>
      Public Property SelectedColor() As Color
         Get
            If TypeOf SelectedItem Is Color Then
               Return CType(SelectedItem, Color)
            End If
            Return Color.Empty
         End Get
         Set(ByVal value As Color)
            For Each oItem As Object In Items
               If TypeOf oItem Is Color AndAlso CType(oItem, Color).ToArgb() = value.ToArgb() Then
                  SelectedItem = oItem
                  Exit Property
               End If
            Next
            Dim nIndex As Integer = Items.Count
            If m_Extended Then
               nIndex -= 1
            End If
            Items.Insert(nIndex, value)
            SelectedIndex = nIndex
         End Set
      End Property

      Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
         If m_Extended AndAlso MoreColorsText.Equals(SelectedItem) Then
            Using dlgColor As New ColorDialog()
               If dlgColor.ShowDialog(Me) = DialogResult.OK Then
                  SelectedColor = dlgColor.Color
               Else
                  SelectedIndex = -1
               End If
            End Using
            Exit Sub
         End If
         MyBase.OnSelectedIndexChanged(e)
         RaiseEvent ColorChanged(Me, New ColorChangeArgs(SelectedColor))
      End Sub

      Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
         e.DrawBackground()
         If e.Index >= 0 Then
            Dim oItem As Object = Items(e.Index)
            Dim nTextLeft As Integer = e.Bounds.Left + 2
            If TypeOf oItem Is Color Then
               Dim rSwatch As New Rectangle(e.Bounds.Left + 2, e.Bounds.Top + 2, Math.Max(1, Math.Min(24, e.Bounds.Width - 4)), Math.Max(1, e.Bounds.Height - 4))
               Using brSwatch As New SolidBrush(CType(oItem, Color))
                  e.Graphics.FillRectangle(brSwatch, rSwatch)
               End Using
               e.Graphics.DrawRectangle(Pens.Black, rSwatch)
               nTextLeft = rSwatch.Right + 4
            End If
            Dim strText As String = If(TypeOf oItem Is Color, CType(oItem, Color).Name, oItem.ToString())
            TextRenderer.DrawText(e.Graphics, strText, e.Font, New Point(nTextLeft, e.Bounds.Top), e.ForeColor)
         End If
         e.DrawFocusRectangle()
         MyBase.OnDrawItem(e)
      End Sub

   End Class

End Namespace
