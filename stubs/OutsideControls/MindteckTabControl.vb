' Stand-in for the Mindteck.Utilities.UI.Controls tab control library (tab control, tab page, tab
' drawer), which comes from outside the project and can't be had here.
Imports System.ComponentModel

Namespace Mindteck.Utilities.UI.Controls

   Public Enum YaScrollButtonStyle
      Normal = 0
      Flat = 1
   End Enum

   ''' <summary>
   ''' A page of a MindteckTabControl.
   ''' </summary>
   Public Class MindteckTabPage
      Inherits TabPage
   End Class

   ''' <summary>
   ''' Draws the tabs of a MindteckTabControl.
   ''' </summary>
   Public Class XlTabDrawer
      Inherits Component

      ''' <summary>
      ''' Fills the tab in its colour, frames it in the border colour and centres its text.
      ''' </summary>
      Friend Sub DrawTab(ByVal g As Graphics, ByVal rTab As Rectangle, ByVal Text As String, ByVal fntTab As Font, _
                         ByVal clrText As Color, ByVal clrTab As Color, ByVal clrBorder As Color)
         Using brTab As New SolidBrush(clrTab), penBorder As New Pen(clrBorder)
            g.FillRectangle(brTab, rTab)
            g.DrawRectangle(penBorder, rTab.X, rTab.Y, rTab.Width - 1, rTab.Height - 1)
         End Using
         TextRenderer.DrawText(g, Text, fntTab, rTab, clrText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
      End Sub

   End Class

   ''' <summary>
   ''' A tab control whose tabs are drawn by its TabDrawer: the selected one in ActiveColor, the
   ''' others in InactiveColor, in TabFont. TabDock sets the side the tabs sit on.
   ''' </summary>
   Public Class MindteckTabControl
      Inherits TabControl

      Private m_TabDock As DockStyle = DockStyle.Top

      Public Sub New()
         DrawMode = TabDrawMode.OwnerDrawFixed
      End Sub

      Public Property ActiveColor() As Color = SystemColors.ControlLightLight
      Public Property InactiveColor() As Color = SystemColors.Control
      Public Property BorderColor() As Color = SystemColors.ControlDark
      Public Property ImageIndex() As Integer = -1
      Public Property ScrollButtonStyle() As YaScrollButtonStyle
      Public Property TabDrawer() As XlTabDrawer = New XlTabDrawer()
      Public Property TabFont() As Font = Control.DefaultFont

      Public Property TabDock() As DockStyle
         Get
            Return m_TabDock
         End Get
         Set(ByVal value As DockStyle)
            m_TabDock = value
            Select Case value
               Case DockStyle.Bottom
                  Alignment = TabAlignment.Bottom
               Case DockStyle.Left
                  Alignment = TabAlignment.Left
               Case DockStyle.Right
                  Alignment = TabAlignment.Right
               Case Else
                  Alignment = TabAlignment.Top
            End Select
         End Set
      End Property

      Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
         Dim clrTab As Color = If(e.Index = SelectedIndex, ActiveColor, InactiveColor)
         TabDrawer.DrawTab(e.Graphics, e.Bounds, TabPages(e.Index).Text, TabFont, ForeColor, clrTab, BorderColor)
         MyBase.OnDrawItem(e)
      End Sub

   End Class

End Namespace
