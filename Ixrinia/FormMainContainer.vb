Partial Public Class FormMainContainer

    Public Base_Width As Integer
    Public Base_Height As Integer

    ''' <summary>
    ''' To check if particular form is already added in the formmain container,
    ''' This function returns true if the form has already added.
    ''' </summary>
    ''' <param name="frm"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsFormExist(ByVal frm As Form) As Boolean
        Dim bIsFormExist As Boolean = False
        Try
            For Each ctrl As Control In Me.Controls
                ' Matches by Name rather than by instance, so any control sharing the form's name
                ' counts as present.
                If ctrl.Name = frm.Name Then
                    bIsFormExist = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
        Return bIsFormExist
    End Function

    ''' <summary>
    ''' Clear all the forms from the formmain container
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearContainer()
        Try
            Dim ctrl As Control
            Dim ctrlArray(Me.Controls.Count - 1) As Control
            Me.Controls.CopyTo(ctrlArray, 0)
            For Each ctrl In ctrlArray
                If TypeOf ctrl Is Form Then
                    Dim frm As Form = CType(ctrl, Form)
                    frm.Close()
                End If
            Next
            FormMain.Graph.HideGraph()
            HomeScreen.Hide()

            ' Do not disable the Run button if the transducer list is empty
            If FormMain.Common.TransducerList.Count Then
                FormMain.EnableRunButton(True)
            End If


            FormMain.LabelSaveFileName.Visible = False


            ' Hosted forms are closed first. Clear only detaches controls and does not close them.
            Me.Controls.Clear()
            Me.Hide()

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' To add the form into formmaincontainer;
    ''' If the form is already added then un hide the form
    ''' </summary>
    ''' <param name="frm"></param>
    ''' <remarks></remarks>
    Public Sub AddItemsToContainer(ByVal frm As Form)
        ' Scale is relative to a 771 x 415 design panel times the DPI factor. For example, a 1542
        ' x 830 panel at factor 1 gives 2 and 2.
        Dim fScaleX As Double = (FormMain.PanelCenter.Width / 771) * FormMain.Common.m_DPIFactor
        Dim fScaleY As Double = (FormMain.PanelCenter.Height / 415) * FormMain.Common.m_DPIFactor
        Try
            ' A form loads when it joins the shown container. The first time, and after
            ' ClearContainer hid it (an emptied container would stay above the home screen and
            ' take its clicks), the container goes into the main window first, so that the form
            ' loads before the layout below.
            If Me.Parent Is Nothing OrElse Not Me.Visible Then
                AddContainerToMainWindow()
            End If
            Me.Size = frm.Size

            ' The base size is taken before scaling so it holds the form's unscaled size.
            Me.Base_Width = Me.Size.Width
            Me.Base_Height = Me.Size.Height

            ' A top-level form cannot be added as a child control, so this must come before
            ' Controls.Add.
            frm.TopLevel = False
            ' Placed by the container: Mono would centre a form shown with StartPosition
            ' CenterScreen on the screen even inside another control.
            frm.StartPosition = FormStartPosition.Manual
            ' The form is centred in the unscaled container, and the container is scaled
            ' afterwards.
            frm.Top = (Me.Height / 2) - (frm.Height / 2)
            frm.Left = (Me.Width / 2) - (frm.Width / 2)
            frm.Show()
            Me.Controls.Add(frm)

            Me.Width = Me.Width * fScaleX
            Me.Height = Me.Height * fScaleY

            FormMain.Common.SetControlInCenter(FormMain.PanelCenter, Me)

            DisplaySettings.MainContainerDisplaySettings(Me.Controls, fScaleX, fScaleY)

            frm.Invalidate()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' To add form container into formmain and centralise formcontainer
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AddContainerToMainWindow()
        Try

            ' Needed before the container is added to PanelCenter as a child.
            Me.TopLevel = False
            Dim intLeft As Integer

            Dim intTop As Integer


            intLeft = 0
            intTop = 0


            intLeft = (FormMain.Width / 2) - (Me.Width / 2)


            FormMain.PanelCenter.Controls.Add(Me)
            intLeft = 0
            intTop = 0

            intLeft = (FormMain.PanelCenter.Width / 2) - (Me.Width / 2)
            ' The offset is clamped so a container larger than the panel keeps its top-left corner
            ' visible.
            If intLeft < 0 Then
                intLeft = 0
            End If
            Me.Left = intLeft

            intTop = (FormMain.PanelCenter.Height / 2) - (Me.Height / 2)
            If intTop < 0 Then
                intTop = 0
            End If
            Me.Top = intTop

            Me.Show()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, False)
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' &H20 is WS_EX_TRANSPARENT, so windows beneath paint first and show through.
            cp.ExStyle = cp.ExStyle Or &H20
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        Try


            ' With no background image the base fill is skipped. Drawing with a transparent pen
            ' paints nothing, leaving the area see-through.
            If (Me.BackgroundImage Is Nothing) Then
                pevent.Graphics.DrawRectangle(Pens.Transparent, pevent.ClipRectangle)
            Else
                MyBase.OnPaintBackground(pevent)
            End If

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

End Class
