' Builds and restyles the home screen's transducer grid and the icons laid over its column
' headers. InitTransducerListView scales the grid and its columns to FormMain.PanelCenter, centres
' a picture box over each header column and adds one row per transducer. EnableGridView later
' swaps every header icon and row between colour and grey versions. All images go through
' SetBackgroundImage, which disposes the control's previous background and, by default, makes the
' top-left pixel's colour transparent. DisconnectedTransducerImage flags a transducer, stops
' acquisition, shows a status message for ten seconds while WaitForDisplay runs on its own thread,
' then rebuilds the grid and may restart acquisition.
#Region "Imports"

Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Bitmap

#End Region

Partial Public Class HomeScreen
    Inherits System.Windows.Forms.Form

#Region "Global variables"

#End Region

#Region "Set image for transducer list which are on left on home screen "
    ''' <summary>
    ''' Set image for transducer list which are on left on home screen
    ''' </summary>
    ''' <param name="LogImage"></param>
    ''' <remarks></remarks>

    Public Sub SetLogBackImage(ByVal LogImage As Image, ByVal id As Integer)
        ' The three setters act only while fewer than five transducers are listed; with five or
        ' more the call does nothing. An id outside ListTransducer raises an exception that is
        ' logged, not passed to the caller.
        Try

            If FormMain.Common.TransducerList.Count < 5 Then
                ' SetBackgroundImage copies LogImage with its top-left colour made transparent and
                ' then disposes LogImage, so the caller cannot use that bitmap again.
                SetBackgroundImage(ListTransducer(id).Log, LogImage)
                ListTransducer(id).Log.BackgroundImageLayout = ImageLayout.Zoom

            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub

    Public Sub SetChainBackImage(ByVal ChainImage As Image, ByVal id As Integer)
        Try

            If FormMain.Common.TransducerList.Count < 5 Then

                ' False skips the transparent copy, so the control keeps ChainImage itself and it
                ' is not disposed here; it is disposed the next time this control's background is
                ' replaced through SetBackgroundImage.
                SetBackgroundImage(ListTransducer(id).Link, ChainImage, False)
                ListTransducer(id).Link.BackgroundImageLayout = ImageLayout.Stretch
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try


    End Sub

    Public Sub SetAlarmBackImage(ByVal AlarmImage As Image, ByVal id As Integer)
        Try
            If FormMain.Common.TransducerList.Count < 5 Then

                ' Transparency is on by default, so AlarmImage is copied and then disposed, as
                ' with the log image.
                SetBackgroundImage(ListTransducer(id).Alarm, AlarmImage)
                ListTransducer(id).Alarm.BackgroundImageLayout = ImageLayout.Stretch
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub
#End Region

#Region "Set DataGridViewTransducer"
    ''' <summary>
    ''' Make the grid transparent and show the items available in the grid
    ''' </summary>
    ''' <param name="nTransducer"></param>
    ''' <remarks></remarks>
    Public Sub InitTransducerListView(ByVal nTransducer As Integer)
        Try
            Dim SubItem As System.Windows.Forms.DataGridViewColumn
            Dim HFactor As Double
            Dim Factor As Double
            Dim icount As Integer
            Dim SubItemLeft As List(Of Integer)
            Dim AddColumn As Boolean
            Dim imgSetImage As Bitmap
            ' More than 16 transducers leaves the grid as it is; the row height below is worked
            ' out for 16 rows at most.
            If FormMain.Common.TransducerList.Count > 16 Then
                Exit Sub
            End If

            'Fit datagridview to the panel
            Factor = FormMain.PanelCenter.Width / 771
            ' Factor and HFactor scale a layout designed for a 771 by 415 panel; for example, a
            ' panel 1542 wide gives Factor 2, so column 1 becomes 222 pixels wide.
            HFactor = FormMain.PanelCenter.Height / 415

            ' While the main form is minimized, the factors stored in FormMain.Common replace the
            ' ones just worked out from the panel size.
            If FormMain.WindowState = FormWindowState.Minimized Then
                Factor = FormMain.Common.m_Wfactor
                HFactor = FormMain.Common.m_Hfactor
            End If
            SubItemLeft = New List(Of Integer)
            icount = 0

            imgSetImage = Nothing
            DataGridViewTransducer.BackgroundColor = System.Drawing.Color.FromArgb(240, 248, 255)

            Me.DataGridViewTransducer.Location = New System.Drawing.Point(2 * Factor, 0 * HFactor)
            Me.DataGridViewTransducer.Size = New System.Drawing.Size(715 * Factor, 428 * HFactor)

            ' The height mode is switched to EnableResizing so the header height set next takes
            ' effect, then set to DisableResizing so users cannot drag it.
            DataGridViewTransducer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.EnableResizing

            ' A zero HFactor would give a zero-height header, so the unscaled 38 is used instead.
            If HFactor <> 0 Then

                Me.DataGridViewTransducer.ColumnHeadersHeight = 38 * HFactor
            Else
                Me.DataGridViewTransducer.ColumnHeadersHeight = 38
            End If

            Me.DataGridViewTransducer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing

            Me.DataGridViewTransducer.RowHeadersWidth = 4
            Me.DataGridViewTransducer.Columns(0).Width = 50 * Factor
            Me.DataGridViewTransducer.Columns(1).Width = 111 * Factor
            Me.DataGridViewTransducer.Columns(2).Width = 116 * Factor
            Me.DataGridViewTransducer.Columns(3).Width = 55 * Factor
            Me.DataGridViewTransducer.Columns(4).Width = 40 * Factor
            Me.DataGridViewTransducer.Columns(5).Width = 60 * Factor
            Me.DataGridViewTransducer.Columns(6).Width = 37 * Factor

            ' Three layouts: with conduct and pressure, columns 7 to 9 share about 248 units; with
            ' pressure only, columns 7 and 8 get 124 each and column 9 shrinks to 4 and is hidden;
            ' otherwise only column 8 is widened, column 9 is hidden and column 7 keeps its width.
            If FormMain.bSupportConduct And FormMain.Graph.bPressureSupport = True Then
                Me.DataGridViewTransducer.Columns(7).Width = 83 * Factor
                Me.DataGridViewTransducer.Columns(8).Width = 83 * Factor
                Me.DataGridViewTransducer.Columns(9).Width = 82 * Factor
                Me.DataGridViewTransducer.Columns(9).Visible = True
            ElseIf FormMain.Graph.bPressureSupport = True Then
                Me.DataGridViewTransducer.Columns(7).Width = 124 * Factor
                Me.DataGridViewTransducer.Columns(8).Width = 124 * Factor
                Me.DataGridViewTransducer.Columns(9).Width = 4 * Factor
                Me.DataGridViewTransducer.Columns(9).Visible = False
            Else
                Me.DataGridViewTransducer.Columns(8).Width = 124 * Factor
                Me.DataGridViewTransducer.Columns(9).Width = 4 * Factor
                Me.DataGridViewTransducer.Columns(9).Visible = False
            End If

            ' Builds SubItemLeft, the left x of each column inside the grid: the first is 4, the
            ' row-header width, and each next one is the previous left plus the previous width. At
            ' Factor 1 this gives 4, 54, 165, 281 for columns 0 to 3. Hidden columns are still
            ' counted. Programmatic sort mode stops sorting on a header click, and the None glyph
            ' hides the arrow.
            For Each SubItem In Me.DataGridViewTransducer.Columns
                SubItem.SortMode = DataGridViewColumnSortMode.Programmatic
                SubItem.HeaderCell.SortGlyphDirection = SortOrder.None
                If icount = 0 Then
                    SubItemLeft.Add(4)
                Else
                    SubItemLeft.Add(SubItemLeft(icount - 1) + Me.DataGridViewTransducer.Columns(icount - 1).Width)
                End If

                icount = icount + 1
            Next
            Me.DataGridViewTransducer.ScrollBars = ScrollBars.None

            ' Parenting the check box to the grid makes its Top and Left grid coordinates: it is
            ' centred in the header (2 pixels lower) and over column 0 (3 pixels right), though it
            ' stays hidden.
            CheckBoxConnectAll.Visible = False
            CheckBoxConnectAll.BackColor = Color.Transparent
            CheckBoxConnectAll.Parent = Me.DataGridViewTransducer
            CheckBoxConnectAll.Size = New System.Drawing.Size(CheckBoxConnectAll.Width, CheckBoxConnectAll.Height)
            CheckBoxConnectAll.Top = CInt(DataGridViewTransducer.ColumnHeadersHeight / 2 - (CheckBoxConnectAll.Height / 2) + 2)
            Dim ic As Integer = DataGridViewTransducer.Columns(0).Width
            CheckBoxConnectAll.Left = CInt(((DataGridViewTransducer.Columns(0).Width - CheckBoxConnectAll.Size.Width) / 2) + 3)

            'PictureBoxName
            PictureBoxName.Visible = True
            PictureBoxName.BackColor = Color.Transparent
            ' Each header icon uses its colour image while acquisition runs and the grey one
            ' otherwise. Its Left is column left plus half the column width minus half the icon
            ' width; with column 1 at 54, 111 wide and a 30-wide icon, 54 + 55.5 - 15 = 94.5,
            ' which CInt rounds to the even 94.
            If FormMain.IsAcquisitionRunning Then
                imgSetImage = My.Resources.NameSlNo
            Else
                imgSetImage = My.Resources.Grey_NameSlNo
            End If

            SetBackgroundImage(PictureBoxName, imgSetImage)
            PictureBoxName.Parent = Me.DataGridViewTransducer
            PictureBoxName.Top = CInt(DataGridViewTransducer.ColumnHeadersHeight / 2 - PictureBoxName.Height / 2 + 2)
            ' The Name, Time, Battery and Alarm icons sit 2 pixels below the header's vertical
            ' centre; Memory, Test, Level, Temperature and Conduct do not.
            PictureBoxName.Left = CInt(SubItemLeft(1) + Me.DataGridViewTransducer.Columns(1).Width / 2 - PictureBoxName.Width / 2)


            'PictureBoxTime
            PictureBoxTime.Visible = True
            PictureBoxTime.BackColor = Color.Transparent
            If FormMain.IsAcquisitionRunning Then
                imgSetImage = My.Resources.Time_sync
            Else
                imgSetImage = My.Resources.Grey_Time
            End If
            SetBackgroundImage(PictureBoxTime, imgSetImage)
            PictureBoxTime.Parent = Me.DataGridViewTransducer
            PictureBoxTime.Top = CInt(DataGridViewTransducer.ColumnHeadersHeight / 2 - PictureBoxTime.Height / 2 + 2)
            PictureBoxTime.Left = CInt(SubItemLeft(2) + Me.DataGridViewTransducer.Columns(2).Width / 2 - PictureBoxTime.Width / 2)

            'PictureBoxBattery
            PictureBoxBattery.Visible = True
            PictureBoxBattery.BackColor = Color.Transparent
            If FormMain.IsAcquisitionRunning Then
                imgSetImage = My.Resources.Battery100
            Else
                imgSetImage = My.Resources.Grey_Battery
            End If

            SetBackgroundImage(PictureBoxBattery, imgSetImage)
            PictureBoxBattery.Parent = Me.DataGridViewTransducer
            PictureBoxBattery.Top = CInt(DataGridViewTransducer.ColumnHeadersHeight / 2 - PictureBoxBattery.Height / 2 + 2)
            PictureBoxBattery.Left = CInt(SubItemLeft(3) + Me.DataGridViewTransducer.Columns(3).Width / 2 - PictureBoxBattery.Width / 2)

            'PictureBoxMemory
            PictureBoxMemory.Visible = True
            PictureBoxMemory.BackColor = Color.Transparent
            If FormMain.IsAcquisitionRunning Then
                imgSetImage = My.Resources.Memoryicon0
            Else
                imgSetImage = My.Resources.grey_memory
            End If

            SetBackgroundImage(PictureBoxMemory, imgSetImage)
            PictureBoxMemory.Parent = Me.DataGridViewTransducer

            ' No +2 offset here, so this icon sits 2 pixels higher than the Battery icon beside
            ' it.
            PictureBoxMemory.Top = CInt(DataGridViewTransducer.ColumnHeadersHeight / 2 - PictureBoxMemory.Height / 2)
            PictureBoxMemory.Left = CInt(SubItemLeft(4) + Me.DataGridViewTransducer.Columns(4).Width / 2 - PictureBoxMemory.Width / 2)

            'PictureBoxTest

            PictureBoxTest.Visible = True
            PictureBoxTest.BackColor = Color.Transparent
            If FormMain.IsAcquisitionRunning Then
                imgSetImage = My.Resources.TestStatus
            Else
                imgSetImage = My.Resources.Grey_TestStatus
            End If

            SetBackgroundImage(PictureBoxTest, imgSetImage)
            PictureBoxTest.Parent = Me.DataGridViewTransducer
            PictureBoxTest.Top = CInt(DataGridViewTransducer.ColumnHeadersHeight / 2 - (PictureBoxTest.Height / 2))
            PictureBoxTest.Left = CInt(SubItemLeft(5) + Me.DataGridViewTransducer.Columns(5).Width / 2 - (PictureBoxTest.Width / 2))

            'PictureBoxAlarm
            PictureBoxAlarm.Visible = True
            PictureBoxAlarm.BackColor = Color.Transparent
            If FormMain.IsAcquisitionRunning Then
                imgSetImage = My.Resources.warning
            Else
                imgSetImage = My.Resources.greywarning
            End If

            SetBackgroundImage(PictureBoxAlarm, imgSetImage)
            PictureBoxAlarm.Parent = Me.DataGridViewTransducer
            PictureBoxAlarm.Top = CInt(DataGridViewTransducer.ColumnHeadersHeight / 2 - (PictureBoxAlarm.Height / 2) + 2)
            PictureBoxAlarm.Left = CInt(SubItemLeft(6) + Me.DataGridViewTransducer.Columns(6).Width / 2 - (PictureBoxAlarm.Width / 2))

            'Make Picture invisible if not supported

            If FormMain.Graph.bPressureSupport = True Then
                ' The level icon is placed over column 7 only when pressure is supported, with a
                ' further 2-pixel shift to the left.
                PictureBoxLevel.Visible = True
                PictureBoxLevel.BackColor = Color.Transparent
                If FormMain.IsAcquisitionRunning Then
                    imgSetImage = My.Resources.L
                Else
                    imgSetImage = My.Resources.Grey_L
                End If
                SetBackgroundImage(PictureBoxLevel, imgSetImage)
                PictureBoxLevel.Parent = Me.DataGridViewTransducer
                PictureBoxLevel.Top = CInt(DataGridViewTransducer.ColumnHeadersHeight / 2 - (PictureBoxLevel.Height / 2))
                PictureBoxLevel.Left = CInt(SubItemLeft(7) + Me.DataGridViewTransducer.Columns(7).Width / 2 - 2 - (PictureBoxLevel.Width / 2))
            Else
                ' This hides the conduct icon, but the bSupportConduct check further down sets its
                ' visibility again, and that later setting is the one that stays.
                PictureBoxConduct.Visible = False

                PictureBoxLevel.Visible = False
            End If

            'PictureBoxTemperature


            PictureBoxTemperature.Visible = True
            PictureBoxTemperature.BackColor = Color.Transparent
            If FormMain.IsAcquisitionRunning Then
                imgSetImage = My.Resources.T
            Else
                imgSetImage = My.Resources.Grey_T
            End If
            SetBackgroundImage(PictureBoxTemperature, imgSetImage)
            PictureBoxTemperature.Parent = Me.DataGridViewTransducer
            PictureBoxTemperature.Top = CInt(DataGridViewTransducer.ColumnHeadersHeight / 2 - (PictureBoxTemperature.Height / 2))
            ' The temperature icon is always shown over column 8, whichever column layout was
            ' chosen above.
            PictureBoxTemperature.Left = CInt(SubItemLeft(8) + Me.DataGridViewTransducer.Columns(8).Width / 2 - 2 - (PictureBoxTemperature.Width / 2))


            'PictureBoxConduct
            'make conduct invisible if not supported

            If FormMain.bSupportConduct Then
                PictureBoxConduct.Visible = True
                PictureBoxConduct.BackColor = Color.Transparent
                If FormMain.IsAcquisitionRunning Then
                    imgSetImage = My.Resources.C
                Else
                    imgSetImage = My.Resources.GreyCpressed1
                End If
                SetBackgroundImage(PictureBoxConduct, imgSetImage)
                PictureBoxConduct.Parent = Me.DataGridViewTransducer
                PictureBoxConduct.Top = CInt(DataGridViewTransducer.ColumnHeadersHeight / 2 - (PictureBoxConduct.Height / 2))
                ' Column 9's left comes from SubItemLeft(9), which already includes the widths of
                ' any hidden columns before it.
                PictureBoxConduct.Left = CInt(SubItemLeft(9) + Me.DataGridViewTransducer.Columns(9).Width / 2 - 2 - (PictureBoxConduct.Width / 2))
            Else
                PictureBoxConduct.Visible = False
            End If

            AddColumn = False
            ' Rows are added until the grid has one per transducer; none are removed here, so
            ' surplus rows from an earlier call stay. Row height is (grid height - header height -
            ' 32) / 16; at HFactor 1 that is (428 - 38 - 32) / 16 = 22.375, stored as 22.
            For icount = 0 To FormMain.Common.TransducerList.Count - 1
                If DataGridViewTransducer.Rows.Count < FormMain.Common.TransducerList.Count Then
                    DataGridViewTransducer.Rows.Add()
                End If
                DataGridViewTransducer.Rows(icount).Height = (DataGridViewTransducer.Height - DataGridViewTransducer.ColumnHeadersHeight - 32) / 16
            Next

            Me.DataGridViewTransducer.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' The grid is then shrunk to the header plus nTransducer rows plus 2 pixels: 4
            ' transducers with 22-pixel rows give 38 + 88 + 2 = 128. nTransducer comes from the
            ' caller and need not equal the list count.
            Me.DataGridViewTransducer.Height = CInt((DataGridViewTransducer.ColumnHeadersHeight))

            If DataGridViewTransducer.Rows.Count > 0 Then
                Me.DataGridViewTransducer.Height += (DataGridViewTransducer.Rows(0).Height) * nTransducer + 2
            End If
            ' The grid is shown only while the home screen is the current screen; otherwise its
            ' visibility is left as it is.
            If FormMain.eScreenType = FormMain.ScreenType.Home_Screen Then Me.DataGridViewTransducer.Show()

        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the control's background with a copy whose top-left pixel colour is transparent; a
    ''' control with no background is left alone.
    ''' </summary>
    Public Sub MakeBackgroundTransparent(ByVal control As Windows.Forms.Control)
        Try
            If Not control.BackgroundImage Is Nothing Then
                Dim img As New Bitmap(control.BackgroundImage)
                img.MakeTransparent(img.GetPixel(0, 0))
                control.BackgroundImage = img
            End If
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Disposes the control's current background first, so that image must not be shared with
    ''' another control. With bMakeTransparent the control gets a transparent copy and Bmp is
    ''' disposed; with False the control takes Bmp itself. A Nothing Bmp raises an exception in the
    ''' copy path, which is logged.
    ''' </summary>
    Public Sub SetBackgroundImage(ByVal control As Windows.Forms.Control, ByVal Bmp As Drawing.Bitmap, Optional ByVal bMakeTransparent As Boolean = True)
        Try
            If Not control.BackgroundImage Is Nothing Then

                control.BackgroundImage.Dispose()

            End If
            If bMakeTransparent = True Then
                Dim img As New Bitmap(Bmp)

                ' The pixel is read from Bmp, which has the same colour at (0, 0) as the copy.
                img.MakeTransparent(Bmp.GetPixel(0, 0))

                control.BackgroundImage = img

                If Not Bmp Is Nothing Then
                    Bmp.Dispose()
                End If
            Else
                control.BackgroundImage = Bmp
            End If

        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Grey out the gridview if transducer is not connected
    ''' </summary>
    ''' <param name="Enable"></param>
    ''' <remarks></remarks>
    Public Sub EnableGridView(ByVal Enable As Boolean)
        ' Switches the header icons, the header colours and each row's connection icon and colours
        ' between the acquisition look (Enable True) and the grey look. Rows are indexed by
        ' position in TransducerList, so the grid needs at least that many rows, as
        ' InitTransducerListView sets up.
        Try

            Dim mcolor As Boolean

            ' The grid stays enabled in both cases; the grey look is visual only.
            Me.DataGridViewTransducer.Enabled = True

            If Enable = True Then

                SetBackgroundImage(PictureBoxName, My.Resources.NameSlNo)
                SetBackgroundImage(PictureBoxTime, My.Resources.Time_sync)
                SetBackgroundImage(PictureBoxAlarm, My.Resources.warning)
                SetBackgroundImage(PictureBoxBattery, My.Resources.Battery100)
                SetBackgroundImage(PictureBoxMemory, My.Resources.Memoryicon0)
                SetBackgroundImage(PictureBoxTest, My.Resources.TestStatus)

                SetBackgroundImage(PictureBoxLevel, My.Resources.L)

                SetBackgroundImage(PictureBoxTemperature, My.Resources.T)
                SetBackgroundImage(PictureBoxConduct, My.Resources.C)
                'Back color of header columns
                Me.DataGridViewTransducer.ColumnHeadersDefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(53, 148, 206)
                Me.DataGridViewTransducer.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black

            Else
                SetBackgroundImage(PictureBoxName, My.Resources.Grey_NameSlNo)
                SetBackgroundImage(PictureBoxTime, My.Resources.Grey_Time)
                SetBackgroundImage(PictureBoxAlarm, My.Resources.greywarning)
                SetBackgroundImage(PictureBoxBattery, My.Resources.Grey_Battery)
                SetBackgroundImage(PictureBoxMemory, My.Resources.grey_memory)
                SetBackgroundImage(PictureBoxTest, My.Resources.Grey_TestStatus)

                SetBackgroundImage(PictureBoxLevel, My.Resources.Grey_L)

                SetBackgroundImage(PictureBoxTemperature, My.Resources.Grey_T)
                SetBackgroundImage(PictureBoxConduct, My.Resources.GreyCpressed1)
                Me.DataGridViewTransducer.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(0, 51, 171)
                Me.DataGridViewTransducer.ColumnHeadersDefaultCellStyle.ForeColor = Color.FromArgb(0, 235, 251)
            End If
            ' mcolor alternates row colours starting with the tinted one: rows 0 and 2 get light
            ' blue (or grey), rows 1 and 3 white. A hot-swapped transducer's row is orange in
            ' either position when enabled, and the alternation still moves on past it.
            mcolor = False
            For i As Integer = 0 To FormMain.Common.TransducerList.Count - 1
                Dim img As Bitmap = Nothing

                If Enable = True Then
                    If FormMain.Common.TransducerList(i).Connected Then
                        img = New Bitmap(My.Resources.Color_ConMouseEnter)
                    Else
                        img = New Bitmap(My.Resources.Color_DisConMouseEnter)
                    End If

                    img.MakeTransparent(img.GetPixel(0, 0))
                    ' Cell 0 shows whether the transducer is connected; cell 6 always gets
                    ' NoImage.
                    Me.DataGridViewTransducer.Rows(i).Cells(0).Value = img

                    Dim img1 As New Bitmap(My.Resources.NoImage)
                    img1.MakeTransparent(img1.GetPixel(0, 0))
                    Me.DataGridViewTransducer.Rows(i).Cells(6).Value = img1

                    If Not mcolor Then
                        If FormMain.Common.TransducerList(i).Hotswapped Then
                            Me.DataGridViewTransducer.Rows(i).DefaultCellStyle.BackColor = Color.FromArgb(217, 79, 0)
                        Else
                            Me.DataGridViewTransducer.Rows(i).DefaultCellStyle.BackColor = Color.FromArgb(225, 244, 250)
                        End If
                        mcolor = True
                    Else
                        If FormMain.Common.TransducerList(i).Hotswapped Then
                            Me.DataGridViewTransducer.Rows(i).DefaultCellStyle.BackColor = Color.FromArgb(217, 79, 0)
                        Else
                            Me.DataGridViewTransducer.Rows(i).DefaultCellStyle.BackColor = Color.White
                        End If
                        mcolor = False
                    End If

                Else
                    If FormMain.Common.TransducerList(i).Connected Then
                        img = New Bitmap(My.Resources.grey_ConChain)
                    Else
                        img = New Bitmap(My.Resources.grey_DisConChain)
                    End If

                    img.MakeTransparent(img.GetPixel(0, 0))
                    Me.DataGridViewTransducer.Rows(i).Cells(0).Value = img

                    Dim img1 As New Bitmap(My.Resources.NoImage)
                    img1.MakeTransparent(img1.GetPixel(0, 0))
                    Me.DataGridViewTransducer.Rows(i).Cells(6).Value = img1

                    If Not mcolor Then
                        Me.DataGridViewTransducer.Rows(i).DefaultCellStyle.BackColor = System.Drawing.Color.Gray
                        mcolor = True
                    Else
                        Me.DataGridViewTransducer.Rows(i).DefaultCellStyle.BackColor = Color.White
                        mcolor = False
                    End If
                End If

                ' The selection colour is set to the row's own colour, so selecting a row does not
                ' change how it looks.
                Me.DataGridViewTransducer.Rows(i).DefaultCellStyle.SelectionBackColor = Me.DataGridViewTransducer.Rows(i).DefaultCellStyle.BackColor

            Next
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Replace with disconnected transducer name Icon if a transducer is disconnected
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DisconnectedTransducerImage(ByVal Index As Integer)
        ' Flags the transducer at Index, shows the disconnected chain icon in its row and, unless
        ' auto-discovery is running, stops acquisition, shows a disconnect message, rebuilds the
        ' grid and restarts acquisition.
        Dim MousehoverImg As Bitmap

        Dim TempTransducer As Common.Transducer
        Try

            ' The record is read, its flags changed and stored back at the same index in the list.
            TempTransducer = FormMain.Common.TransducerList(Index)
            TempTransducer.Connected = True
            TempTransducer.ConnStatus = False

            FormMain.Common.TransducerList.Item(Index) = TempTransducer

            ' Set before the wait thread starts; WaitForDisplay clears it after ten seconds, which
            ' ends the message loop below.
            m_bDisConnectText = True

            MousehoverImg = Nothing

            If FormMain.IsAcquisitionRunning Then

                MousehoverImg = New Bitmap(My.Resources.Color_DisConMouseEnter)
            Else
                MousehoverImg = New Bitmap(My.Resources.grey_DisConChain)
            End If

            MousehoverImg.MakeTransparent(MousehoverImg.GetPixel(0, 0))
            Me.DataGridViewTransducer.Rows(Index).Cells(0).Value = MousehoverImg

            ' During auto-discovery only the flags and the row icon change.
            If Not FormMain.IsAutoDiscoverInProgress Then

                If FormMain.IsAcquisitionRunning Then
                    ' m_bAcquisitionForceStop records that acquisition was stopped here, so the
                    ' block near the end calls RunOrStopAcquisition again only when that flag is
                    ' still set, and clears it.
                    FormMain.m_bAcquisitionForceStop = True
                    FormMain.RunOrStopAcquisition(True)
                End If


                FormMain.SetStatusBarText("", FormMain.StatusBarAlarmLevel.AlarmLevel_Information)

                FormMain.UpdateGraphCheckBox(Index)

                ' The thread sleeps ten seconds and then clears m_bDisConnectText. Meanwhile this
                ' loop keeps rewriting the disconnect text and calls Application.DoEvents so the
                ' form keeps handling messages.
                Dim thrDisplayDisconnectText As System.Threading.Thread = New System.Threading.Thread(AddressOf WaitForDisplay)
                thrDisplayDisconnectText.Start()

                While m_bDisConnectText
                    FormMain.SetStatusBarText(String.Format(LangDef.LoadString("DisconnectedTxt"), FormMain.Common.TransducerList(Index).TransducerName), FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                    Application.DoEvents()
                End While
                ' After the message period the graph channel, connected list, grid and buttons are
                ' brought up to date for the changed transducer.
                FormMain.UpdateGraphChannelAccordingConnection(Index)
                FormMain.UpdateConnectedTransducerList(Index)
                RePopulatedataGridviewTransducer(FormMain.Common.TransducerList.Count)
                FormMain.ManageViewAndGraphButton()

                ' With no transducers left, acquisition is not restarted and the discovery-failure
                ' text is shown instead.
                If FormMain.Common.TransducerList.Count > 0 Then

                    If FormMain.m_bAcquisitionForceStop Then
                        FormMain.m_bAcquisitionForceStop = False
                        FormMain.RunOrStopAcquisition(True)
                    End If

                Else
                    FormMain.SetStatusBarText(LangDef.LoadString("DiscoverFailTxt"), FormMain.StatusBarAlarmLevel.AlarmLevel_Fatal)
                End If
            End If

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the thread started by DisconnectedTransducerImage: it sleeps 10000 ms, then clears
    ''' m_bDisConnectText to release that method's loop. Abort raises ThreadAbortException in this
    ''' thread, and the Catch clears the flag again, so the flag ends up False either way.
    ''' </summary>
    Public Sub WaitForDisplay()
        Try
            Threading.Thread.Sleep(10000)

            m_bDisConnectText = False
            If Threading.Thread.CurrentThread.IsAlive Then
                Threading.Thread.CurrentThread.Abort()
            End If
        Catch ex As Exception
            m_bDisConnectText = False

        End Try

    End Sub

#End Region

End Class
