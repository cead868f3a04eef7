Imports System.Windows.Forms

Partial Public Class GraphSettings
    Inherits System.Windows.Forms.Form

    Public Enum ButtonPressed
        Pressed = &H1
        Released = &H2
    End Enum

    ''' <summary>
    ''' Recursively gives every descendant of objControl a regular Calibri font of 8.25 points
    ''' scaled against a 771x415 reference size of FormMain.PanelCenter.
    ''' </summary>
    Public Sub SetAllFont(ByVal objControl As Control)
        Try

            Dim m_Factor As Double
            Dim m_Wfactor As Double
            Dim m_Hfactor As Double

            m_Wfactor = CDbl(FormMain.PanelCenter.Width) / CDbl(771)
            m_Hfactor = CDbl(FormMain.PanelCenter.Height) / CDbl(415)

            ' When minimized, the factors stored in FormMain.Common replace those taken from the
            ' panel's current size.
            If (FormMain.WindowState = FormWindowState.Minimized) Then
                m_Wfactor = FormMain.Common.m_Wfactor
                m_Hfactor = FormMain.Common.m_Hfactor
            End If

            m_Factor = 0

            ' The smaller factor wins, so a 1542x415 panel gives factors 2 and 1, and the size
            ' becomes 8.25 points.
            If (CDbl(m_Wfactor) < CDbl(m_Hfactor)) Then
                m_Factor = m_Wfactor
            Else
                m_Factor = m_Hfactor
            End If

            Dim Control As System.Windows.Forms.Control

            For Each Control In objControl.Controls
                Dim sngFontsize As Single
                sngFontsize = CSng((8.25 * m_Factor))

                Dim T As Type
                T = Control.GetType
                ' Controls whose type name is ColorComboBox keep their font, but their children
                ' are still recursed into.
                If (T.Name <> "ColorComboBox") Then
                    Control.Font = New System.Drawing.Font("Calibri", sngFontsize, System.Drawing.FontStyle.Regular)
                End If

                SetAllFont(Control)

            Next Control
        Catch ex As Exception
            ' The exception is logged, not rethrown, and any remaining controls at that level are
            ' skipped.
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

End Class


#Region " END OF CLASS "
'Class End
#End Region
