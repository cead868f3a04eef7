' Refreshes one transducer's readings and status icons on the home screen, both in a grid row of
' DataGridViewTransducer and in its meter control from FormMain.TransducerControls. Every method
' takes an index ID that is used both into FormMain.Common.TransducerList and as the grid row
' index, so grid rows must stay in the same order as the list. Meter controls are only touched
' while the list holds fewer than five transducers. Icons switch to grey variants when FormMain's
' acquisition or running flags are off. Most methods trace and log exceptions through
' FormMain.LogExceptionInfo, while a few discard them silently.
Imports System.IO.Ports
Imports System.Threading.Thread
Imports Ixrinia.Common
Imports Ixrinia.My.Resources
Imports TransducerDisplayControl
Imports System.Drawing

Partial Public Class HomeScreen
    Inherits System.Windows.Forms.Form

#Region "Changes Made on 14/09/2013"

    ''' <summary>
    ''' Puts a connection icon in cell 0 of row ID. Coloured icons are used while acquisition runs
    ''' and grey ones otherwise, each with a connected and a disconnected variant. Each branch
    ''' builds a new Bitmap from the resource before changing it, so the transparency change does
    ''' not alter the resource image itself. Any exception, for example an ID outside the list or
    ''' the grid, is discarded without a trace or a log entry.
    ''' </summary>
    Private Sub UpdateRestTransducerConnectionImmage(ByVal ID As Integer)
        Try

            Dim image As Bitmap = Nothing
            If FormMain.IsAcquisitionRunning = True Then
                If FormMain.Common.TransducerList(ID).Connected Then
                    image = New Bitmap(Resources.Color_ConMouseEnter)
                    ' The top-left pixel is taken as the background colour, and every pixel of
                    ' that colour becomes transparent.
                    image.MakeTransparent(image.GetPixel(0, 0))
                    DataGridViewTransducer.Rows(ID).Cells(0).Value = image
                Else
                    image = New Bitmap(Resources.Color_DisConMouseEnter)
                    image.MakeTransparent(image.GetPixel(0, 0))
                    DataGridViewTransducer.Rows(ID).Cells(0).Value = image

                End If
            Else
                If FormMain.Common.TransducerList(ID).Connected Then
                    image = New Bitmap(Resources.grey_ConChain)
                    image.MakeTransparent(image.GetPixel(0, 0))
                    DataGridViewTransducer.Rows(ID).Cells(0).Value = image

                Else
                    image = New Bitmap(Resources.grey_DisConChain)
                    image.MakeTransparent(image.GetPixel(0, 0))
                    DataGridViewTransducer.Rows(ID).Cells(0).Value = image
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Shows in cell 5 whether any of the transducer's first 16 entries has an Active test status.
    ''' The scan stops at the first Active entry. While FormMain.IsRunning, the highlighted icon is
    ''' used if one was found and the plain icon otherwise. When not running, the grey icon is used
    ''' no matter what the scan found. The meter indicator is then refreshed through
    ''' SetTestStatusIndicator.
    ''' </summary>
    Public Sub UpdateTestStatus(ByVal nTransducerIndex As Integer, ByVal bIsRunning As Boolean)
        Dim bParameterLimit As Boolean = False
        Dim TestStatusImage As LogStatus
        Try
            ' The loop expects the transducer's indexer to accept indexes 0 to 15. An index it
            ' rejects raises an exception, which skips every cell update below.
            For iIndex = 0 To 15
                TestStatusImage = FormMain.Common.TransducerList(nTransducerIndex)(iIndex).TestStatus
                If TestStatusImage = LogStatus.Active Then
                    bParameterLimit = True
                    Exit For
                End If
            Next
            If FormMain.IsRunning Then
                If bParameterLimit Then

                    Dim objNewImage As Bitmap = Resources.TestStatus_highlight_ListView
                    ' The previous cell value is kept so it can be disposed once the cell holds
                    ' the new image. The implicit cast requires the cell to hold a Bitmap or
                    ' Nothing.
                    Dim objOldImage As Bitmap = DataGridViewTransducer.Rows(nTransducerIndex).Cells(5).Value
                    DataGridViewTransducer.Rows(nTransducerIndex).Cells(5).Value = objNewImage

                    If objOldImage IsNot Nothing Then
                        objOldImage.Dispose()
                    End If
                Else

                    Dim objNewImage As Bitmap = Resources.TestStatus_ListView
                    Dim objOldImage As Bitmap = DataGridViewTransducer.Rows(nTransducerIndex).Cells(5).Value
                    DataGridViewTransducer.Rows(nTransducerIndex).Cells(5).Value = objNewImage

                    If objOldImage IsNot Nothing Then
                        objOldImage.Dispose()
                    End If
                End If
            Else

                Dim objNewImage As Bitmap = Resources.Grey_TestStatus_ListView
                Dim objOldImage As Bitmap = DataGridViewTransducer.Rows(nTransducerIndex).Cells(5).Value
                DataGridViewTransducer.Rows(nTransducerIndex).Cells(5).Value = objNewImage

                If objOldImage IsNot Nothing Then
                    objOldImage.Dispose()
                End If
            End If
            SetTestStatusIndicator(nTransducerIndex)
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the display name to cell 1. A name that is blank after trimming is replaced by the
    ''' serial number, both in the list and in the cell, with no truncation. Otherwise the cell
    ''' shows the name followed by "@" and the site name when there is one.
    ''' </summary>
    Public Sub UpdateListViewTransducerName(ByVal ID As Integer)
        Try
            If FormMain.Common.TransducerList(ID).TransducerName.Trim = "" Then
                Dim objTransducer As Transducer
                objTransducer = FormMain.Common.TransducerList(ID)
                ' The entry is read, changed and then assigned back, so the stored list entry
                ' carries the new name.
                objTransducer.TransducerName = FormMain.Common.TransducerList(ID).TransducerSerialNumber
                FormMain.Common.TransducerList(ID) = objTransducer
                DataGridViewTransducer.Rows(ID).Cells(1).Value = FormMain.Common.TransducerList(ID).TransducerName
            Else
                Dim strTransducerNameImage As String = ""
                Dim StrTransName As String = ""
                StrTransName = FormMain.Common.TransducerList(ID).TransducerName
                If Not FormMain.Common.TransducerList(ID).SiteName = "" Then
                    StrTransName &= "@" & FormMain.Common.TransducerList(ID).SiteName
                End If
                ' The text is capped at 20 characters. A 24-character name@site keeps its first 17
                ' characters and gets "..." appended, for 20 in total.
                If StrTransName.Length > 20 Then
                    StrTransName = StrTransName.Substring(0, 17) & "..."
                End If
                DataGridViewTransducer.Rows(ID).Cells(1).Value = StrTransName
            End If
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    Public Sub UpdateListViewTransducerTime(ByVal ID As Integer)
        Try
            DataGridViewTransducer.Rows(ID).Cells(2).Value = FormMain.Common.TransducerList(ID).TransducerTime
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The image work happens in DisconnectedTransducerImage; only the exception logging is added
    ''' here.
    ''' </summary>
    Public Sub UpdateListViewConnectionStatus(ByVal ID As Integer)
        Try
            DisconnectedTransducerImage(ID)
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    Public Sub UpdateListViewTransducerBatteryStatus(ByVal ID As Integer)
        Try
            ' The raw BatteryLevel is shown with a percent sign and no rounding or range check.
            DataGridViewTransducer.Rows(ID).Cells(3).Value = FormMain.Common.TransducerList(ID).BatteryLevel.ToString & "%"
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    Public Sub UpdateListViewTransducerMemoryStatus(ByVal ID As Integer)
        Try
            ' MemoryEmpty is shown as stored, with a percent sign appended.
            DataGridViewTransducer.Rows(ID).Cells(4).Value = FormMain.Common.TransducerList(ID).MemoryEmpty.ToString & "%"
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Cell 7 shows the zero-padded pressure from PadZeroToPressureData, followed by its unit label
    ''' in parentheses. The TOC text is added only when the transducer has TOC enabled and FormMain
    ''' allows TOC for that unit. The absolute-sensor text always comes after it. Unlike
    ''' SetPressure, no "*" follows the TOC text here.
    ''' </summary>
    Public Sub UpdateListViewLevel(ByVal ID As Integer)
        Try

            Dim strLevel As String
            Dim objTransducer As Transducer = FormMain.Common.TransducerList(ID)
            strLevel = FormMain.GetPressureUnit(objTransducer.Pressure.Unit)
            If objTransducer.TOCEnabled AndAlso FormMain.IsTOCAllowed(strLevel) Then
                strLevel += LangDef.LoadString("TOCTxt")
            End If
            If objTransducer.HasAbsoluteSensor Then
                strLevel += LangDef.LoadString("AbsSensorTxt")
            End If
            ' The unit label is what IsTOCAllowed was checked against, so the TOC check sees the
            ' bare unit before any suffix is added.
            DataGridViewTransducer.Rows(ID).Cells(7).Value = PadZeroToPressureData(ID) & " (" & strLevel & ")"
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    Public Sub UpdateListViewTemperature(ByVal ID As Integer)
        Try
            Dim objTransducer As Transducer = FormMain.Common.TransducerList(ID)
            ' "#,##0.0" gives one decimal place with group separators, so 1234.56 becomes
            ' "1,234.6" under a culture that uses comma grouping.
            DataGridViewTransducer.Rows(ID).Cells(8).Value = objTransducer.Temperature.Value.ToString("#,##0.0") & " (" & FormMain.GetTemperatureUnit(objTransducer.Temperature.Unit) & ")"
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' When DisplayConductivity is False, the cell shows "--" and the method returns before the
    ''' transducer is read. Otherwise µS/cm values get one decimal place and other units get three.
    ''' For example, 250.04 µS/cm shows as "250.0", while 0.25 in another unit shows as "0.250".
    ''' </summary>
    Public Sub UpdateListViewConductivity(ByVal ID As Integer, Optional ByVal DisplayConductivity As Boolean = True)
        Try
            If Not DisplayConductivity Then
                DataGridViewTransducer.Rows(ID).Cells(9).Value = "--"
                Exit Sub
            End If

            Dim objTransducer As Transducer = FormMain.Common.TransducerList(ID)
            Dim strConductivityValue As String = ""
            If FormMain.Common.TransducerList(ID).Conductivity.Unit = ConductivityUnit.uSperCm Then
                strConductivityValue = FormMain.Common.TransducerList(ID).Conductivity.Value.ToString("F1")
            Else
                strConductivityValue = FormMain.Common.TransducerList(ID).Conductivity.Value.ToString("F3")
            End If
            DataGridViewTransducer.Rows(ID).Cells(9).Value = strConductivityValue & " (" & FormMain.GetConductivityUnit(objTransducer.Conductivity.Unit) & ")"
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the meter title. A blank name is replaced by the serial number and stored back into the
    ''' list, and that title is written even when there are five or more transducers. A non-blank
    ''' name is only applied under five transducers, with the site appended after "@".
    ''' </summary>
    Public Sub SetName(ByVal ID As Integer)
        Try
            If FormMain.Common.TransducerList(ID).TransducerName.Trim = "" Then
                Dim objTransducer As Transducer
                objTransducer = FormMain.Common.TransducerList(ID)
                objTransducer.TransducerName = FormMain.Common.TransducerList(ID).TransducerSerialNumber
                FormMain.Common.TransducerList(ID) = objTransducer
                FormMain.TransducerControls(ID).Title.Text = FormMain.Common.TransducerList(ID).TransducerName
            Else
                Dim strTransducerNameImage As String = ""
                If FormMain.Common.TransducerList.Count < 5 Then
                    Dim StrTransName As String = ""
                    StrTransName = FormMain.Common.TransducerList(ID).TransducerName
                    If Not FormMain.Common.TransducerList(ID).SiteName = "" Then
                        StrTransName = StrTransName & "@" & FormMain.Common.TransducerList(ID).SiteName
                    End If


                    ' A lone transducer allows 65 characters, so longer text becomes 62 characters
                    ' plus "..." (65 in total). With several transducers the limit is 27, and
                    ' longer text becomes 25 characters plus "...". A 30-character title shared
                    ' among two transducers is therefore shown as 28 characters.
                    If FormMain.Common.TransducerList.Count = 1 And StrTransName.Length > 65 Then
                        StrTransName = StrTransName.Substring(0, 62) & "..."
                    ElseIf FormMain.Common.TransducerList.Count > 1 And StrTransName.Length > 27 Then
                        StrTransName = StrTransName.Substring(0, 25) & "..."
                    End If


                    FormMain.TransducerControls(ID).Title.Text = StrTransName
                End If
            End If
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Picks a battery icon for the meter. BatteryLevel is converted to an integer with
    ''' Convert.ToInt32, which rounds to the nearest whole number. Upper bounds of 10, 25, 50, 75
    ''' and 100 pick the icon, so a level of 60 shows Battery75. A value above 100 keeps the
    ''' Battery10 default. Exceptions here are traced but not logged.
    ''' </summary>
    Public Sub SetBatteryLevel(ByVal ID As Integer)
        Try
            Dim battery As Integer
            battery = Convert.ToInt32(FormMain.Common.TransducerList(ID).BatteryLevel)
            If FormMain.Common.TransducerList.Count < 5 Then
                Dim battImage As Bitmap = Resources.Battery10
                ' Without acquisition running, the grey icon wins whatever the level.
                If Not FormMain.IsAcquisitionRunning Then
                    battImage = Resources.Grey_Battery
                ElseIf battery <= 10 Then
                    battImage = Resources.Battery10
                ElseIf battery <= 25 Then
                    battImage = Resources.Battery25
                ElseIf battery <= 50 Then
                    battImage = Resources.Battery50
                ElseIf battery <= 75 Then
                    battImage = Resources.Battery75
                ElseIf battery <= 100 Then
                    battImage = Resources.Battery100
                End If
                SetBatteryBackImage(battImage, ID)
            End If
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Picks a memory icon from 100 minus MemoryEmpty. A MemoryEmpty of 30 gives 70 and so
    ''' Memoryicon75. Values up to 99 fall into the 25, 50, 75 or 90 bands. Only a result of 100 or
    ''' more, that is MemoryEmpty of 0 or less, shows Memoryicon100. This icon is gated by
    ''' FormMain.IsRunning rather than the acquisition flag.
    ''' </summary>
    Public Sub SetMemoryLevel(ByVal ID As Integer)

        Try
            Dim memoryImage As Bitmap
            If FormMain.Common.TransducerList.Count < 5 Then
                Dim Avail_Memory As Integer
                Avail_Memory = 100 - Convert.ToInt32(FormMain.Common.TransducerList(ID).MemoryEmpty)
                If FormMain.IsRunning = True Then
                    If Avail_Memory <= 0 Then
                        memoryImage = Resources.Memoryicon0
                    ElseIf Avail_Memory <= 25 Then
                        memoryImage = Resources.Memoryicon25
                    ElseIf Avail_Memory <= 50 Then
                        memoryImage = Resources.Memoryicon50
                    ElseIf Avail_Memory <= 75 Then
                        memoryImage = Resources.Memoryicon75
                    ElseIf Avail_Memory <= 99 Then
                        memoryImage = Resources.Memoryicon90
                    Else
                        memoryImage = Resources.Memoryicon100
                    End If
                Else
                    memoryImage = Resources.grey_memory
                End If
                SetBackgroundImage(FormMain.TransducerControls(ID).Memory, memoryImage, True)
                ' Stretch layout makes the icon fill the memory control whatever the bitmap's
                ' size.
                FormMain.TransducerControls(ID).Memory.BackgroundImageLayout = ImageLayout.Stretch
            End If
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The synchronized icon needs three things at once: acquisition running, the transducer
    ''' synchronized, and no auto-discovery in progress. If any is missing the not-synchronized icon
    ''' is used, and the grey icon is used when acquisition is stopped. The icon is chosen before
    ''' the count check, so a bad ID is logged even when no meter is updated.
    ''' </summary>
    Public Sub SetTime(ByVal ID As Integer)
        Try
            Dim objTransducer As Transducer = FormMain.Common.TransducerList(ID)
            Dim image As Bitmap = Nothing

            If FormMain.IsAcquisitionRunning Then
                If objTransducer.IsSynchronized = True And FormMain.IsAutoDiscoverInProgress = False Then
                    image = Resources.Time_sync
                Else
                    image = Resources.Time_not_sync
                End If
            Else
                image = Resources.Grey_Time
            End If
            If FormMain.Common.TransducerList.Count < 5 Then
                SetBackgroundImage(TransducerControls(ID).Time, image, True)
            End If
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the meter link icon to grey or coloured by acquisition state, with linked or unlinked
    ''' by connection. UpdateHeaderAndRowCheckbox runs on every call, including when there are five
    ''' or more transducers and no meter is changed.
    ''' </summary>
    Public Sub SetConnectionStatus(ByVal ID As Integer)
        Try
            If FormMain.Common.TransducerList.Count < 5 Then

                Dim image As Bitmap
                If Not FormMain.IsAcquisitionRunning Then
                    If FormMain.Common.TransducerList(ID).Connected Then
                        image = Resources.grey_linked
                    Else
                        image = Resources.grey_unlinked
                    End If
                Else
                    If FormMain.Common.TransducerList(ID).Connected Then
                        image = Resources.linked1
                    Else
                        image = Resources.unlinked1
                    End If
                End If
                SetBackgroundImage(FormMain.TransducerControls(ID).Link, image, False)

                FormMain.TransducerControls(ID).Link.BackgroundImageLayout = ImageLayout.Stretch
            End If

            UpdateHeaderAndRowCheckbox()
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Chooses the cell 0 connection icon exactly as UpdateRestTransducerConnectionImmage does, and
    ''' also discards any exception silently.
    ''' </summary>
    Public Sub UpdateListViewImage(ByVal ID As Integer)
        Try
            If Not FormMain.IsAcquisitionRunning Then
                If FormMain.Common.TransducerList(ID).Connected Then
                    Dim objBitmap As New Bitmap(Resources.grey_ConChain)
                    objBitmap.MakeTransparent(objBitmap.GetPixel(0, 0))
                    DataGridViewTransducer.Rows(ID).Cells(0).Value = objBitmap
                Else
                    Dim objBitmap As New Bitmap(Resources.grey_DisConChain)
                    objBitmap.MakeTransparent(objBitmap.GetPixel(0, 0))
                    DataGridViewTransducer.Rows(ID).Cells(0).Value = objBitmap
                End If
                Exit Sub
            Else
                If FormMain.Common.TransducerList(ID).Connected Then
                    Dim objBitmap As New Bitmap(Resources.Color_ConMouseEnter)
                    objBitmap.MakeTransparent(objBitmap.GetPixel(0, 0))
                    DataGridViewTransducer.Rows(ID).Cells(0).Value = objBitmap
                Else
                    Dim objBitmap As New Bitmap(Resources.Color_DisConMouseEnter)
                    objBitmap.MakeTransparent(objBitmap.GetPixel(0, 0))
                    DataGridViewTransducer.Rows(ID).Cells(0).Value = objBitmap
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The first entry's test status is converted before the count check. If that entry cannot be
    ''' read, the exception is logged and the meter indicator is left unchanged.
    ''' </summary>
    Public Sub UpdateTestStatusInMeterView(ByVal ID As Integer)
        Dim TestStatusImage As Bitmap = Nothing
        Dim TestStatus As Integer
        Try
            TestStatus = Convert.ToInt32(FormMain.Common.TransducerList(ID)(0).TestStatus)
            If FormMain.Common.TransducerList.Count < 5 Then
                SetTestStatusIndicator(ID)
            End If
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)

        End Try
    End Sub
    ''' <summary>
    ''' Clears an alarm. It hides the meter alarm control (only under five transducers), puts a
    ''' blank image in cell 6, and then stores AlarmWarningStatus.Clear back into the list entry.
    ''' Because the display is changed first, a failure there leaves the stored alarm status
    ''' uncleared.
    ''' </summary>
    Public Sub AcknowledgeAlarmWarning(ByVal ID As Integer)
        Try
            Dim objTransducer As Transducer
            Dim bitmp As Bitmap = Resources.NoImage

            bitmp.MakeTransparent(bitmp.GetPixel(0, 0))
            If FormMain.Common.TransducerList.Count < 5 Then
                FormMain.TransducerControls(ID).Alarm.Visible = False
            End If
            DataGridViewTransducer.Rows(ID).Cells(6).Value = bitmp

            objTransducer = FormMain.Common.TransducerList(ID)
            objTransducer.AlarmStatus = AlarmWarningStatus.Clear
            FormMain.Common.TransducerList(ID) = objTransducer
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Sets the meter pressure text and its unit label. The unit label gets the TOC text plus "*"
    ''' when TOC is enabled and allowed for that unit, and then the absolute-sensor text. The label
    ''' is then positioned after the text is set.
    ''' </summary>
    Public Sub SetPressure(ByVal ID As Integer)
        Try
            Dim strPressureUnit As String
            Dim pPressureUnitPoint As Point
            If FormMain.Common.TransducerList.Count < 5 Then
                FormMain.TransducerControls(ID).Pressure.Text = PadZeroToPressureData(ID)
                strPressureUnit = FormMain.GetPressureUnit(FormMain.Common.TransducerList(ID).Pressure.Unit)
                If FormMain.Common.TransducerList(ID).TOCEnabled AndAlso FormMain.IsTOCAllowed(strPressureUnit) Then
                    strPressureUnit += LangDef.LoadString("TOCTxt") & "*"
                End If
                If FormMain.Common.TransducerList(ID).HasAbsoluteSensor Then
                    strPressureUnit += LangDef.LoadString("AbsSensorTxt")
                End If
                FormMain.TransducerControls(ID).PressureUnit.Text = strPressureUnit


                ' The unit label is placed just right of the pressure value, with the two bottom
                ' edges aligned. Its position is X = Pressure.X + Pressure.Width and Y =
                ' Pressure.Bottom − PressureUnit.Height.
                pPressureUnitPoint = New Point(FormMain.TransducerControls(ID).Pressure.Location.X + FormMain.TransducerControls(ID).Pressure.Width, FormMain.TransducerControls(ID).Pressure.Location.Y + FormMain.TransducerControls(ID).Pressure.Height - FormMain.TransducerControls(ID).PressureUnit.Height)

                ' If the label would run past the meter control's width, it is pulled left so its
                ' right edge meets the control's edge, and moved down 35 pixels. For example, a
                ' pressure label at X 20 with width 200 and a unit label 80 wide in a control 260
                ' wide ends at 300. The unit label therefore moves to X 180 and 35 pixels lower.
                If (pPressureUnitPoint.X + FormMain.TransducerControls(ID).PressureUnit.Width) > (CType(FormMain.TransducerControls(ID), Control).Width) Then
                    pPressureUnitPoint.X = CType(FormMain.TransducerControls(ID), Control).Width - FormMain.TransducerControls(ID).PressureUnit.Width
                    pPressureUnitPoint.Y = pPressureUnitPoint.Y + 35
                End If

                FormMain.TransducerControls(ID).PressureUnit.Location = pPressureUnitPoint
            End If
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)

        End Try
    End Sub
    Public Sub SetAcquisitionTime(ByVal ID As Integer)
        Try
            If FormMain.Common.TransducerList.Count < 5 Then
                ' "yyy" prints the year with at least three digits, so four-digit years appear in
                ' full. "MMM" is the current culture's abbreviated month name, and HH uses the
                ' 24-hour clock.
                FormMain.TransducerControls(ID).AcquisitionTime.Text = FormMain.Common.TransducerList(ID).CurrentLevelAndTemperatureTime.ToString("dd MMM yyy HH:mm:ss")
            End If
        Catch ex As Exception
            Trace.WriteLine(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)

        End Try
    End Sub
End Class
