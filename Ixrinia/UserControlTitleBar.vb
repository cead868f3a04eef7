' A title-bar control whose Header property passes through to a label's text, and whose close
' picture closes the hosting form.
Imports System.Windows.Forms

Public Class UserControlTitleBar

    Public Property Header() As String

        Get
            Return Labelheader.Text
        End Get
        Set(ByVal value As String)
            Labelheader.Text = value
        End Set

    End Property

    Private Sub PictureBoxClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxClose.Click

        Dim form As Form = ParentForm
        ' ParentForm is Nothing when the control is not placed on a form, so clicking close then
        ' does nothing.
        If form IsNot Nothing Then
            form.Close()
        End If

    End Sub

End Class
