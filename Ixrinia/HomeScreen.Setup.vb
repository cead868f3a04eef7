Imports TransducerDisplayControl

''' <summary>
''' The home screen's set-up of its four meter displays and of the list: which displays are in
''' use for the transducers found, where they sit and how their values are laid out, which view is
''' shown, and the icons that follow the acquisition state.
''' </summary>
Partial Public Class HomeScreen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The home screen lives inside FormMain's centre panel (FormMain.InitHomeComponents), so it
    ''' is not a top-level window. The four displays are known from the start; InitTransducer sets
    ''' which of them are in use.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.TopLevel = False
        TransducerControls = {TransducerDisplayControl1, TransducerDisplayControl2, TransducerDisplayControl3, TransducerDisplayControl4}
        ListTransducer = New List(Of DisplayControl)
    End Sub

    ''' <summary>
    ''' Builds the screen for the transducers just discovered: the displays in use and their
    ''' layout, one list row per transducer (rows of transducers no longer there are removed) and
    ''' no alarm pending, the state the alarm display starts from.
    ''' </summary>
    Public Sub InitHomeScreen()
        Dim nCount As Integer = FormMain.Common.TransducerList.Count
        Try
            For i As Integer = 0 To nCount - 1
                Dim objTransducer As Common.Transducer = FormMain.Common.TransducerList(i)
                objTransducer.AlarmStatus = Common.AlarmWarningStatus.Clear
                FormMain.Common.TransducerList(i) = objTransducer
            Next
            While DataGridViewTransducer.Rows.Count > nCount
                DataGridViewTransducer.Rows.RemoveAt(DataGridViewTransducer.Rows.Count - 1)
            End While

            HideTransducer()
            InitTransducer()
            SetTransducerControlProperty()
            SetTransducerChildControlProperty()
            ' Scales the displays to the panel, adds the list rows and fills in the values.
            ResizeTransducerDisplayControl()
            EnableTransducers(FormMain.IsAcquisitionRunning)
            EnableGridView(FormMain.IsAcquisitionRunning)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Takes one meter display per transducer, up to four (ListTransducer), each raising its
    ''' events with its transducer's index. With five or more transducers no display is used.
    ''' </summary>
    Public Sub InitTransducer()
        Try
            ListTransducer.Clear()
            For i As Integer = 0 To TransducerControls.Length - 1
                TransducerControls(i).TransducerID = i
                If FormMain.Common.TransducerList.Count < 5 And i < FormMain.Common.TransducerList.Count Then
                    ListTransducer.Add(TransducerControls(i))
                End If
            Next
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Places the displays in use side by side in the 720 x 360 home screen (its size for a 771 x
    ''' 415 centre panel; ResizeTransducerDisplayControl then scales them to the panel): one wide
    ''' display for a single transducer, otherwise equal columns. Each gets the background for
    ''' their number (Screen11, Screen21, Screen31) and the orange band while its transducer is
    ''' marked hot swapped.
    ''' </summary>
    Public Sub SetTransducerControlProperty()
        Const SCREEN_WIDTH As Integer = 720
        Const GAP As Integer = 6
        Dim nCount As Integer = ListTransducer.Count
        Dim nWidth As Integer = 420
        Dim nLeft As Integer
        Dim bmpBack As Bitmap
        Try
            If nCount = 0 Then
                Exit Sub
            End If
            If nCount > 1 Then
                nWidth = (SCREEN_WIDTH - (nCount + 1) * GAP) \ nCount
            End If
            nLeft = (SCREEN_WIDTH - nCount * nWidth - (nCount - 1) * GAP) \ 2

            For i As Integer = 0 To nCount - 1
                Select Case nCount
                    Case 1
                        bmpBack = My.Resources.Screen11
                    Case 2
                        bmpBack = My.Resources.Screen21
                    Case Else
                        bmpBack = My.Resources.Screen31
                End Select
                ListTransducer(i).BackColor = Color.Transparent
                SetBackgroundImage(ListTransducer(i), bmpBack, False)
                ListTransducer(i).BackgroundImageLayout = ImageLayout.Stretch
                ListTransducer(i).Location = New Point(nLeft + i * (nWidth + GAP), 10)
                ListTransducer(i).Size = New Size(nWidth, 340)
                ListTransducer(i).ShowBorder = FormMain.Common.TransducerList(i).Hotswapped
            Next
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out the values and buttons inside each display in use, at the displays' base size:
    ''' the title on top, then level, temperature and conductivity in fonts that grow as fewer
    ''' displays share the screen (x1 for four up to x2 for one), the acquisition time, and the row
    ''' of status buttons at the bottom. SetPressure, SetTemperature and SetConductivity place the
    ''' unit labels beside their values.
    ''' </summary>
    Public Sub SetTransducerChildControlProperty()
        Dim nCount As Integer = ListTransducer.Count
        Dim sngScale As Single
        Dim nButtonSize As Integer
        Dim nButtonTop As Integer
        Try
            If nCount = 0 Then
                Exit Sub
            End If
            sngScale = CSng(1 + (4 - nCount) / 3)
            nButtonSize = CInt(24 * sngScale)

            For Each objDisplay As DisplayControl In ListTransducer
                objDisplay.Title.Font = New Font(objDisplay.Title.Font.FontFamily, 10 * sngScale, FontStyle.Bold)
                objDisplay.Title.Location = New Point(8, 8)
                objDisplay.Pressure.Font = New Font(objDisplay.Pressure.Font.FontFamily, 18 * sngScale, FontStyle.Bold)
                objDisplay.Pressure.Location = New Point(8, 45)
                objDisplay.PressureUnit.Font = New Font(objDisplay.PressureUnit.Font.FontFamily, 8 * sngScale, FontStyle.Regular)
                objDisplay.Temperature.Font = New Font(objDisplay.Temperature.Font.FontFamily, 14 * sngScale, FontStyle.Regular)
                objDisplay.Temperature.Location = New Point(8, 130)
                objDisplay.TemperatureUnit.Font = New Font(objDisplay.TemperatureUnit.Font.FontFamily, 8 * sngScale, FontStyle.Regular)
                objDisplay.Conductivity.Font = New Font(objDisplay.Conductivity.Font.FontFamily, 14 * sngScale, FontStyle.Regular)
                objDisplay.Conductivity.Location = New Point(8, 185)
                objDisplay.ConductivityUnit.Font = New Font(objDisplay.ConductivityUnit.Font.FontFamily, 8 * sngScale, FontStyle.Regular)
                objDisplay.AcquisitionTime.Font = New Font(objDisplay.AcquisitionTime.Font.FontFamily, 8 * sngScale, FontStyle.Regular)

                ' Battery, memory, test, alarm, link and time, evenly spread along the bottom.
                nButtonTop = objDisplay.Height - nButtonSize - 10
                objDisplay.AcquisitionTime.Location = New Point(8, nButtonTop - objDisplay.AcquisitionTime.Height - 8)
                Dim aButtons() As Button = {objDisplay.Battery, objDisplay.Memory, objDisplay.Log, objDisplay.Alarm, objDisplay.Link, objDisplay.Time}
                For nButton As Integer = 0 To aButtons.Length - 1
                    aButtons(nButton).Size = New Size(nButtonSize, nButtonSize)
                    aButtons(nButton).Location = New Point(8 + nButton * (objDisplay.Width - 16 - nButtonSize) \ (aButtons.Length - 1), nButtonTop)
                Next
            Next
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the home screen in the current view, with the values and icons as they are now: the
    ''' meter displays of the transducers (up to four), or the list (list view, or five and more
    ''' transducers).
    ''' </summary>
    Public Sub ShowCurrentView()
        Dim nCount As Integer = FormMain.Common.TransducerList.Count
        Try
            Me.Show()
            Me.BringToFront()
            If nCount = 0 Then
                HideTransducer()
                Exit Sub
            End If

            If FormMain.eViewType = FormMain.ViewType.List_View Or nCount > 4 Then
                For Each objDisplay As DisplayControl In TransducerControls
                    objDisplay.Visible = False
                Next
                InitTransducerListView(nCount)
                DataGridViewTransducer.Visible = True
            Else
                DataGridViewTransducer.Visible = False
                For i As Integer = 0 To TransducerControls.Length - 1
                    TransducerControls(i).Visible = (i < nCount)
                Next
            End If

            For i As Integer = 0 To nCount - 1
                UpdateDisplay(i, FormMain.IsAcquisitionRunning)
            Next
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the four meter displays and the list, e.g. while the graph is shown or the
    ''' transducers are discovered again.
    ''' </summary>
    Public Sub HideTransducer()
        Try
            For Each objDisplay As DisplayControl In TransducerControls
                objDisplay.Visible = False
            Next
            DataGridViewTransducer.Visible = False
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the meter displays in the acquisition state bEnable, as EnableGridView does for the
    ''' list: coloured status icons while acquiring and grey ones while stopped (the Set* routines
    ''' pick them from that state), and the alarm shown only while acquiring with one pending.
    ''' </summary>
    Public Sub EnableTransducers(ByVal bEnable As Boolean)
        Try
            For i As Integer = 0 To ListTransducer.Count - 1
                SetConnectionStatus(i)
                SetTime(i)
                SetBatteryLevel(i)
                SetMemoryLevel(i)
                SetTestStatusIndicator(i)
                ListTransducer(i).Alarm.Visible = bEnable AndAlso FormMain.Common.TransducerList(i).AlarmStatus <> Common.AlarmWarningStatus.Clear
            Next
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Battery icon of display id, stretched over its button like the other status icons.
    ''' </summary>
    Public Sub SetBatteryBackImage(ByVal BatteryImage As Image, ByVal id As Integer)
        Try
            If FormMain.Common.TransducerList.Count < 5 Then
                SetBackgroundImage(ListTransducer(id).Battery, BatteryImage)
                ListTransducer(id).Battery.BackgroundImageLayout = ImageLayout.Stretch
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

End Class
