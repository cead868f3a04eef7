''' <summary>
''' The program's message box: a message, an optional second line (e.g. "Are you sure?") and two
''' buttons whose texts the caller gives. The first button returns DialogResult.OK, the second (and
''' closing the box) DialogResult.Cancel.
''' </summary>
Partial Public Class FormMessage

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Shows the box modally over the main window and returns OK or Cancel. bShowCancel False
    ''' leaves only the first button. A call from a worker thread is run on the thread of the main
    ''' window, which the caller waits for.
    ''' </summary>
    Public Shared Function ShowMessageBox(ByVal strText As String, ByVal strCaption As String, ByVal strOKText As String, ByVal strCancelText As String, ByVal bShowCancel As Boolean, ByVal strSubText As String) As DialogResult
        Dim frmOwner As Form = Nothing
        If Application.OpenForms.Count > 0 Then
            frmOwner = Application.OpenForms(0)
        End If
        If frmOwner IsNot Nothing AndAlso frmOwner.IsHandleCreated AndAlso frmOwner.InvokeRequired Then
            Return CType(frmOwner.Invoke(New Func(Of DialogResult)(Function() ShowMessageBox(strText, strCaption, strOKText, strCancelText, bShowCancel, strSubText))), DialogResult)
        End If

        Using frmMessage As New FormMessage()
            frmMessage.SetMessage(strText, strCaption, strOKText, strCancelText, bShowCancel, strSubText)
            If frmOwner IsNot Nothing AndAlso frmOwner.Visible Then
                Return frmMessage.ShowDialog(frmOwner)
            End If
            frmMessage.StartPosition = FormStartPosition.CenterScreen
            Return frmMessage.ShowDialog()
        End Using
    End Function

    ''' <summary>
    ''' Fills the box and grows it to the height of the message text.
    ''' </summary>
    Private Sub SetMessage(ByVal strText As String, ByVal strCaption As String, ByVal strOKText As String, ByVal strCancelText As String, ByVal bShowCancel As Boolean, ByVal strSubText As String)
        Me.Text = strCaption
        LabelMessage.Text = strText
        LabelSubText.Text = strSubText
        ButtonOK.Text = strOKText
        ButtonCancel.Text = strCancelText
        ButtonCancel.Visible = bShowCancel
        If Not bShowCancel Then
            ' The only button takes the place of the second one.
            ButtonOK.Left = ButtonCancel.Left
        End If

        Dim nTextHeight As Integer = TextRenderer.MeasureText(strText, LabelMessage.Font, New Size(LabelMessage.Width, Integer.MaxValue), TextFormatFlags.WordBreak).Height
        Dim nGrow As Integer = Math.Max(0, nTextHeight - LabelMessage.Height)
        LabelMessage.Height += nGrow
        LabelSubText.Top += nGrow
        LabelSubText.Visible = (strSubText <> "")
        If Not LabelSubText.Visible Then
            nGrow -= LabelSubText.Height
        End If
        ButtonOK.Top += nGrow
        ButtonCancel.Top += nGrow
        Me.ClientSize = New Size(Me.ClientSize.Width, Me.ClientSize.Height + nGrow)
    End Sub

End Class
