' A WinForms user control that shows one transducer's readings and status, and re-raises the mouse
' activity of its child labels and buttons as its own events. Every event it raises carries
' m_TransducerID, so a host holding several of these controls can tell which one the user touched.
' The host fills in values by writing directly to the child controls returned by the read-only
' properties. m_bShowBorder is set through ShowBorder and read by the Paint handler.
' ePrevMouseEvent links ButtonTime's MouseDown to its MouseUp so that a right-button click is
' recognised only when the press started on that button.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Public Class DisplayControl

    ''' <summary>
    ''' These signatures add the transducer's ID to the usual click arguments, so one shared handler
    ''' in the host can serve every instance of the control.
    ''' </summary>
    Public Delegate Sub ItemClickHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal TransducerID As Integer)
    ''' <summary>
    ''' Enter, hover, leave and move notifications carry only the ID: no sender, coordinates or
    ''' event arguments reach subscribers.
    ''' </summary>
    Public Delegate Sub ItemEnterHandler(ByVal TransducerID As Integer)
    Public Delegate Sub ItemHoverHandler(ByVal TransducerID As Integer)
    Public Delegate Sub ItemLeaveHandler(ByVal TransducerID As Integer)
    ''' <summary>
    ''' The mouse-click variant keeps the MouseEventArgs, so subscribers can read which button was
    ''' pressed and where.
    ''' </summary>
    Public Delegate Sub ItemMouseClickHandler(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal TransducerID As Integer)
    Public Delegate Sub ItemMoveHandler(ByVal TransducerID As Integer)
    Public Delegate Sub TestHandler(ByVal Value As Integer)

    ''' <summary>
    ''' Records the last right-button phase seen on ButtonTime. MouseUp compares against Down to
    ''' make sure the press began on that button.
    ''' </summary>
    Private Enum MouseEvent As Integer
        Down = 0
        Leave = 1
        Up = 2
    End Enum

    ''' <summary>
    ''' Stamped onto every raised event. It stays 0 until the host assigns TransducerID, so
    ''' listeners see 0 for a control that was never tagged.
    ''' </summary>
    Private m_TransducerID As Integer = 0
    ''' <summary>
    ''' Read only by DisplayControl_Paint. Change it through ShowBorder so that a repaint follows.
    ''' </summary>
    Private m_bShowBorder As Boolean = False

    Public Event ReceiveClick As TestHandler
    ''' <summary>
    ''' These click events are wired to MouseClick, not Click, so their arguments include the mouse
    ''' button and position.
    ''' </summary>
    Public Event BatteryClick As ItemMouseClickHandler
    Public Event MemoryClick As ItemMouseClickHandler
    Public Event LogClick As ItemMouseClickHandler
    Public Event AlarmClick As ItemMouseClickHandler
    Public Event ChainLinkClick As ItemClickHandler
    Public Event LinkMouseClick As ItemMouseClickHandler
    Public Event TimeClick As ItemClickHandler
    Public Event TitleClick As ItemClickHandler
    Public Event TitleMouseClick As ItemMouseClickHandler
    Public Event TimeMouseClick As ItemMouseClickHandler
    Public Event TimeMouseHover As ItemHoverHandler
    Public Event BatteryMouseHover As ItemHoverHandler
    Public Event MemoryMouseHover As ItemHoverHandler
    Public Event AlarmMouseHover As ItemHoverHandler
    Public Event LogMouseHover As ItemHoverHandler
    Public Event LinkMouseHover As ItemHoverHandler
    Public Event TimeMouseMove As ItemMoveHandler
    Public Event BatteryMouseMove As ItemMoveHandler
    Public Event MemoryMouseMove As ItemMoveHandler
    Public Event AlarmMouseMove As ItemMoveHandler
    Public Event LogMouseMove As ItemMoveHandler
    Public Event LinkMouseMove As ItemMoveHandler
    Public Event TimeMouseEnter As ItemEnterHandler
    Public Event BatteryMouseEnter As ItemEnterHandler
    Public Event MemoryMouseEnter As ItemEnterHandler
    Public Event AlarmMouseEnter As ItemEnterHandler
    Public Event LogMouseEnter As ItemEnterHandler
    Public Event LinkMouseEnter As ItemEnterHandler
    Public Event TitleMouseEnter As ItemEnterHandler
    Public Event StatusMouseEnter As ItemEnterHandler
    Public Event LevelMouseEnter As ItemEnterHandler
    Public Event MemoryMouseLeave As ItemLeaveHandler
    Public Event AlarmMouseLeave As ItemLeaveHandler
    Public Event LogMouseLeave As ItemLeaveHandler
    Public Event LinkMouseLeave As ItemLeaveHandler
    Public Event StatusMouseLeave As ItemLeaveHandler
    Public Event TimeMouseLeave As ItemLeaveHandler
    Public Event BatteryMouseLeave As ItemLeaveHandler
    ''' <summary>
    ''' TitleMouseLeave and LevelMouseLeave use ItemEnterHandler. Its signature (one Integer)
    ''' matches ItemLeaveHandler, so subscribers write the same handler either way.
    ''' </summary>
    Public Event TitleMouseLeave As ItemEnterHandler
    Public Event LevelMouseLeave As ItemEnterHandler
    Public Event TimeLeftClick As ItemMouseClickHandler
    Public Event LevelMouseClick As ItemMouseClickHandler
    Public Event TemperatureMouseClick As ItemMouseClickHandler
    Public Event TemperatureMouseLeave As ItemLeaveHandler
    Public Event TemperatureMouseEnter As ItemEnterHandler
    Public Event ConductivityMouseClick As ItemMouseClickHandler
    Public Event ConductivityMouseLeave As ItemLeaveHandler
    Public Event ConductivityMouseEnter As ItemEnterHandler
    Public Event ControlSizeChanged As ItemClickHandler

    ''' <summary>
    ''' Plain storage with no range check. Changing it does not repaint, and it only affects events
    ''' raised afterwards.
    ''' </summary>
    Property TransducerID() As Integer
        Get
            Return m_TransducerID
        End Get
        Set(ByVal value As Integer)
            m_TransducerID = value
        End Set
    End Property

    ''' <summary>
    ''' Each label accessor returns the designer-created child control itself, so the caller's
    ''' changes to Text or colours show on screen immediately.
    ''' </summary>
    Public ReadOnly Property Title() As Windows.Forms.Label
        Get
            Return LabelTitle
        End Get
    End Property

    Public ReadOnly Property Pressure() As Windows.Forms.Label
        Get
            Return LabelPressure
        End Get
    End Property

    Public ReadOnly Property PressureUnit() As Windows.Forms.Label
        Get
            Return LabelPressureUnit
        End Get
    End Property

    Public ReadOnly Property Temperature() As Windows.Forms.Label
        Get
            Return LabelTemperature
        End Get
    End Property

    Public ReadOnly Property TemperatureUnit() As Windows.Forms.Label
        Get
            Return LabelTemperatureUnit
        End Get
    End Property

    Public ReadOnly Property Conductivity() As Windows.Forms.Label
        Get
            Return LabelConductivity
        End Get
    End Property

    Public ReadOnly Property ConductivityUnit() As Windows.Forms.Label
        Get
            Return LabelConductivityUnit
        End Get
    End Property

    Public ReadOnly Property AcquisitionTime() As Windows.Forms.Label
        Get
            Return LabelAcqTime
        End Get
    End Property

    ''' <summary>
    ''' The button accessors likewise hand out the live child buttons, which is how the host sets
    ''' their images. MakeAllBackgroundTransparent then processes those images.
    ''' </summary>
    Public ReadOnly Property Time() As Windows.Forms.Button
        Get
            Return ButtonTime
        End Get
    End Property

    Public ReadOnly Property Battery() As Windows.Forms.Button
        Get
            Return ButtonBattery
        End Get
    End Property

    Public ReadOnly Property Memory() As Windows.Forms.Button
        Get
            Return ButtonMemory
        End Get
    End Property

    Public ReadOnly Property Log() As Windows.Forms.Button
        Get
            Return ButtonLog
        End Get
    End Property

    Public ReadOnly Property Alarm() As Windows.Forms.Button
        Get
            Return ButtonAlarm
        End Get
    End Property

    Public ReadOnly Property Link() As Windows.Forms.Button
        Get
            Return ButtonLink
        End Get
    End Property

    Public Property ShowBorder() As Boolean
        Get
            Return m_bShowBorder
        End Get
        Set(ByVal value As Boolean)
            m_bShowBorder = value
            ' Forces a repaint so the top band appears or disappears without waiting for another
            ' redraw.
            Me.Invalidate()
        End Set
    End Property

    Private Sub DisplayControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These styles are applied at Load, not in a constructor, so any paint before Load uses
        ' the default styles. Double buffering here avoids flicker when the band is drawn.
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ContainerControl, True)
        ' Starting in Up means a right-button release with no matching press on ButtonTime is
        ' ignored.
        ePrevMouseEvent = MouseEvent.Up
    End Sub

    Public Sub MakeAllBackgroundTransparent()
        ' Covers the control itself plus the Memory, Battery, Log, Alarm and Link buttons.
        ' ButtonLink is the same object the Link property returns.
        SetBackgroundTransparent(Me)
        SetBackgroundTransparent(Memory)
        SetBackgroundTransparent(Battery)
        SetBackgroundTransparent(Log)
        SetBackgroundTransparent(Alarm)
        SetBackgroundTransparent(ButtonLink)
    End Sub

    ''' <summary>
    ''' Copies the background image into a new Bitmap and takes the colour at pixel (1,1) as the
    ''' key. It makes every pixel of exactly that colour transparent, then swaps in the copy. A
    ''' control with no background image is left untouched. An image smaller than 2x2 makes GetPixel
    ''' throw ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub SetBackgroundTransparent(ByVal control As Control)
        If Not control.BackgroundImage Is Nothing Then
            Dim bmp As Bitmap = New Bitmap(control.BackgroundImage)
            bmp.MakeTransparent(bmp.GetPixel(1, 1))
            control.BackgroundImage = bmp
        End If
    End Sub

#Region "Visual events"
    ''' <summary>
    ''' The title label forwards both MouseClick and Click. WinForms fires both for one click, so a
    ''' host subscribed to TitleMouseClick and TitleClick gets two notifications.
    ''' </summary>
    Private Sub LabelTitle_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelTitle.MouseClick
        RaiseEvent TitleMouseClick(sender, e, m_TransducerID)
    End Sub

    Private Sub LabelTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelTitle.Click
        RaiseEvent TitleClick(sender, e, m_TransducerID)
    End Sub


    ''' <summary>
    ''' ButtonTime has three click paths: TimeClick here from Click, TimeLeftClick from MouseClick,
    ''' and TimeMouseClick from the right-button Down/Up pair below.
    ''' </summary>
    Private Sub ButtonTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTime.Click
        RaiseEvent TimeClick(sender, e, m_TransducerID)
    End Sub

    ''' <summary>
    ''' Battery, Memory, Log and Alarm listen on MouseClick and pass the MouseEventArgs through, so
    ''' subscribers can branch on e.Button.
    ''' </summary>
    Private Sub ButtonBattery_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonBattery.MouseClick
        RaiseEvent BatteryClick(sender, e, m_TransducerID)
    End Sub

    Private Sub ButtonMemory_Click(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ButtonMemory.MouseClick
        RaiseEvent MemoryClick(sender, e, m_TransducerID)
    End Sub

    Private Sub ButtonLog_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonLog.MouseClick
        RaiseEvent LogClick(sender, e, m_TransducerID)
    End Sub

    Private Sub ButtonAlarm_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonAlarm.MouseClick
        RaiseEvent AlarmClick(sender, e, m_TransducerID)
    End Sub

    ''' <summary>
    ''' ButtonLink raises ChainLinkClick here from Click and also LinkMouseClick from MouseClick, so
    ''' a single click produces both.
    ''' </summary>
    Private Sub ButtonLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLink.Click
        RaiseEvent ChainLinkClick(sender, e, m_TransducerID)
    End Sub

    ''' <summary>
    ''' Clicking the pressure label is reported as LevelMouseClick. The host sees "Level", not
    ''' "Pressure", in the event names.
    ''' </summary>
    Private Sub LabelPressure_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelPressure.MouseClick
        RaiseEvent LevelMouseClick(sender, e, m_TransducerID)
    End Sub

    ''' <summary>
    ''' Draws nothing unless ShowBorder is on. When it is on, it fills a 40-pixel-high band across
    ''' the top in colour RGB(217, 79, 0). The band is drawn every paint, on top of the background
    ''' and under the child controls.
    ''' </summary>
    Private Sub DisplayControl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        With e.Graphics
            If m_bShowBorder Then
                Dim Brush As New SolidBrush(Color.FromArgb(217, 79, 0))
                Dim Pen As New Pen(Brush, 3)

                Dim Width As Integer = 0
                ' The band's width follows the background image when one is set, otherwise the
                ' control. For example, a 300-pixel image on a 350-pixel control gives a band from
                ' x=0 to 300, leaving 50 pixels at the right unfilled.
                If Not Me.BackgroundImage Is Nothing Then Width = Me.BackgroundImage.Width Else Width = Me.Width

                .FillRectangle(Brush, New Rectangle(0, 0, Width, 40))

                ' Both GDI objects are created per paint, so they are disposed per paint.
                If Not Brush Is Nothing Then Brush.Dispose()
                If Not Pen Is Nothing Then Pen.Dispose()
            End If
        End With
    End Sub

    Private Sub DisplayControl_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Lets the host relayout its grid of displays knowing which transducer's control changed
        ' size.
        RaiseEvent ControlSizeChanged(sender, e, m_TransducerID)
    End Sub

#Region "Hover"

    ''' <summary>
    ''' MouseHover fires once per entry, after the system hover delay. It suits tooltips better than
    ''' the move events below.
    ''' </summary>
    Private Sub ButtonBattery_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonBattery.MouseHover
        RaiseEvent BatteryMouseHover(m_TransducerID)
    End Sub

    Private Sub ButtonAlarm_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAlarm.MouseHover
        RaiseEvent AlarmMouseHover(m_TransducerID)
    End Sub

    Private Sub ButtonLink_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLink.MouseHover
        RaiseEvent LinkMouseHover(m_TransducerID)
    End Sub

    Private Sub ButtonLog_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLog.MouseHover
        RaiseEvent LogMouseHover(m_TransducerID)
    End Sub

    Private Sub ButtonMemory_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMemory.MouseHover
        RaiseEvent MemoryMouseHover(m_TransducerID)
    End Sub

    Private Sub ButtonTime_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTime.MouseHover
        RaiseEvent TimeMouseHover(m_TransducerID)
    End Sub

#End Region

#Region "Move"
    ''' <summary>
    ''' MouseMove fires for every pointer movement over the button, so these subscribers run very
    ''' often. Only the ID is passed, not the coordinates.
    ''' </summary>
    Private Sub ButtonBattery_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonBattery.MouseMove
        RaiseEvent BatteryMouseMove(m_TransducerID)
    End Sub

    Private Sub ButtonAlarm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonAlarm.MouseMove
        RaiseEvent AlarmMouseMove(m_TransducerID)
    End Sub

    Private Sub ButtonLink_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonLink.MouseMove
        RaiseEvent LinkMouseMove(m_TransducerID)
    End Sub

    Private Sub ButtonLog_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonLog.MouseMove
        RaiseEvent LogMouseMove(m_TransducerID)
    End Sub

    Private Sub ButtonMemory_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMemory.MouseMove
        RaiseEvent MemoryMouseMove(m_TransducerID)
    End Sub

    Private Sub ButtonTime_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonTime.MouseMove
        RaiseEvent TimeMouseMove(m_TransducerID)
    End Sub
#End Region

#Region "Enter"
    ''' <summary>
    ''' Enter events pair with the Leave region below so the host can highlight or describe the item
    ''' under the pointer.
    ''' </summary>
    Private Sub ButtonAlarm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAlarm.MouseEnter
        RaiseEvent AlarmMouseEnter(m_TransducerID)
    End Sub

    Private Sub ButtonBattery_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonBattery.MouseEnter
        RaiseEvent BatteryMouseEnter(m_TransducerID)
    End Sub

    Private Sub ButtonLink_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLink.MouseEnter
        RaiseEvent LinkMouseEnter(m_TransducerID)
    End Sub

    Private Sub ButtonLog_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLog.MouseEnter
        RaiseEvent LogMouseEnter(m_TransducerID)
    End Sub

    Private Sub ButtonMemory_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMemory.MouseEnter
        RaiseEvent MemoryMouseEnter(m_TransducerID)
    End Sub

    Private Sub ButtonTime_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTime.MouseEnter
        RaiseEvent TimeMouseEnter(m_TransducerID)
    End Sub

    Private Sub LabelTitle_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelTitle.MouseEnter
        RaiseEvent TitleMouseEnter(m_TransducerID)
    End Sub

    ''' <summary>
    ''' The pressure label reports entry as LevelMouseEnter, matching LevelMouseClick and
    ''' LevelMouseLeave.
    ''' </summary>
    Private Sub LabelPrssure_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelPressure.MouseEnter
        RaiseEvent LevelMouseEnter(m_TransducerID)
    End Sub
#End Region

#Region "Leave"
    ''' <summary>
    ''' Each leave handler mirrors an enter handler for the same child control, so subscribers can
    ''' keep an enter/leave pair balanced per ID.
    ''' </summary>
    Private Sub ButtonLog_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLog.MouseLeave
        RaiseEvent LogMouseLeave(m_TransducerID)
    End Sub

    Private Sub ButtonMemory_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMemory.MouseLeave
        RaiseEvent MemoryMouseLeave(m_TransducerID)
    End Sub

    Private Sub ButtonAlarm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAlarm.MouseLeave
        RaiseEvent AlarmMouseLeave(m_TransducerID)
    End Sub

    Private Sub ButtonLink_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLink.MouseLeave
        RaiseEvent LinkMouseLeave(m_TransducerID)
    End Sub

    ''' <summary>
    ''' These two have no Handles clause, so StatusMouseEnter and StatusMouseLeave are raised only
    ''' if something attaches them with AddHandler.
    ''' </summary>
    Private Sub ButtonStatus_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent StatusMouseEnter(m_TransducerID)
    End Sub

    Private Sub ButtonStatus_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent StatusMouseLeave(m_TransducerID)
    End Sub

    Private Sub ButtonTime_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTime.MouseLeave
        RaiseEvent TimeMouseLeave(m_TransducerID)
    End Sub

    Private Sub ButtonBattery_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonBattery.MouseLeave
        RaiseEvent BatteryMouseLeave(m_TransducerID)
    End Sub

    Private Sub LabelTitle_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelTitle.MouseLeave
        RaiseEvent TitleMouseLeave(m_TransducerID)
    End Sub

    ''' <summary>
    ''' Raises LevelMouseLeave, which is typed ItemEnterHandler but carries only the ID like the
    ''' other leave events.
    ''' </summary>
    Private Sub LabelPressure_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelPressure.MouseLeave
        RaiseEvent LevelMouseLeave(m_TransducerID)
    End Sub
#End Region


    ''' <summary>
    ''' Shared between ButtonTime's MouseDown and MouseUp. Load initialises it to Up.
    ''' </summary>
    Dim ePrevMouseEvent As MouseEvent
    Private Sub ButtonTime_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonTime.MouseDown
        ' Only a right-button press is recorded. Left presses go through Click and MouseClick
        ' instead.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ePrevMouseEvent = MouseEvent.Down
        End If
    End Sub

    Private Sub ButtonTime_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonTime.MouseUp
        ' Requires a right-button release and a recorded right-button press. The state is reset to
        ' Up before the bounds test, so a release outside the button still consumes the press and
        ' a new right press is needed.
        If e.Button = Windows.Forms.MouseButtons.Right And ePrevMouseEvent = MouseEvent.Down Then
            ePrevMouseEvent = MouseEvent.Up
            ' Raises the event only if the pointer is still over the button, so dragging off
            ' cancels it. On an 80x30 button, a release at (85, 10) fails X <= 80 and raises
            ' nothing. A release at exactly (80, 30) passes, because the edges are inclusive.
            If e.X >= 0 And e.Y >= 0 And e.X <= ButtonTime.Width And e.Y <= ButtonTime.Height Then
                RaiseEvent TimeMouseClick(sender, e, m_TransducerID)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Temperature label entry and exit follow the same pattern as the other labels, tagged with
    ''' the ID.
    ''' </summary>
    Private Sub LabelTemperature_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelTemperature.MouseEnter
        RaiseEvent TemperatureMouseEnter(m_TransducerID)
    End Sub

    Private Sub LabelTemperature_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelTemperature.MouseLeave
        RaiseEvent TemperatureMouseLeave(m_TransducerID)
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is attached to LabelConductivity.MouseClick, so clicks on the
    ''' value label, not the unit label, raise ConductivityMouseClick.
    ''' </summary>
    Private Sub LabelConductivityUnit_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelConductivity.MouseClick
        RaiseEvent ConductivityMouseClick(sender, e, m_TransducerID)
    End Sub

    Private Sub LabelConductivity_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelConductivity.MouseEnter
        RaiseEvent ConductivityMouseEnter(m_TransducerID)
    End Sub

    Private Sub LabelConductivity_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelConductivity.MouseLeave
        RaiseEvent ConductivityMouseLeave(m_TransducerID)
    End Sub


    ''' <summary>
    ''' Clicking the temperature label raises TemperatureMouseClick with the mouse arguments.
    ''' </summary>
    Private Sub LabelTemperature_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelTemperature.MouseClick
        RaiseEvent TemperatureMouseClick(sender, e, m_TransducerID)
    End Sub


    ''' <summary>
    ''' Second link notification: this one carries MouseEventArgs, alongside ChainLinkClick from the
    ''' Click handler.
    ''' </summary>
    Private Sub ButtonLink_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonLink.MouseClick
        RaiseEvent LinkMouseClick(sender, e, m_TransducerID)
    End Sub

    ''' <summary>
    ''' Raises TimeLeftClick without checking e.Button itself; the right-button path above reports
    ''' through TimeMouseClick instead.
    ''' </summary>
    Private Sub ButtonTime_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonTime.MouseClick
        RaiseEvent TimeLeftClick(sender, e, m_TransducerID)
    End Sub

#End Region


End Class
