' Moves graph configuration between FormMain.Graph and the controls of the settings dialog, and
' draws a sample preview. InitSettings and InitTransducerProperty copy axis, background and
' per-transducer line, marker and color values into the controls. UpdateTransDucerProperty writes
' the sixteen transducer rows back. Text_Validated stops the scale text boxes from being left
' blank. ManipulateAndAddDataToGraph fills eight preview channels with stacked sine waves before
' calling SetChannelProperty, which ButtonMore_Click also calls whenever it toggles the expanded
' transducer panel. Most methods catch exceptions and hand them to FormMain.LogExceptionInfo, so a
' failure stops that method partway without reaching the caller.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Globalization
Imports Ixrinia.Common
Imports TransducerDisplayControl
Imports ColorComboTestApp

Partial Public Class GraphSettings


    ''' <summary>
    ''' Loads the X axis and then the Pressure, Temperature and Conductivity Y axes and backgrounds,
    ''' in that order, from FormMain.Graph into the controls. If one read throws, every control
    ''' after it keeps its previous value, because the single Try wraps the whole sequence.
    ''' </summary>
    Public Sub InitSettings()
        Try
            XAxisTitle.Text = FormMain.Graph.Xaxis.Title

            Dim MinValue As String

            ' MinScale is an OLE Automation date, a Double counting days from 1899-12-30, so 2.5
            ' is 1900-01-01 12:00:00. English UI cultures get year-first text and others get
            ' day-first text. In the custom format, "/" is replaced by the culture's date
            ' separator, while "." is kept literally.
            If (CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en") Then
                MinValue = Date.FromOADate(FormMain.Graph.Xaxis.MinScale).ToString("yyyy/MM/dd")
            Else
                MinValue = Date.FromOADate(FormMain.Graph.Xaxis.MinScale).ToString("dd.MM.yyyy")
            End If
            DateTimePickMinScaleDate.Text = MinValue
            ' The time of day goes to a separate picker, so the date picker and the time picker
            ' together represent the one MinScale value.
            MinValue = Date.FromOADate(FormMain.Graph.Xaxis.MinScale).ToString("HH:mm:ss")
            DateTimePickMinScaleTime.Text = MinValue
            ' The numeric Span is assigned to Text through VB's implicit conversion, which formats
            ' the number as a string.
            XAxisSpan.Text = FormMain.Graph.Xaxis.Span
            CheckboxXAxisGridLine.Checked = FormMain.Graph.Xaxis.GridLineVisible
            ' Any scale type other than linear is shown as Log10, so the radio pair always has one
            ' button selected.
            If (FormMain.Graph.Xaxis.ScaleType = iPlotLibrary.TxiPlotScaleType.iPlScaleLinear) Then
                RadioButtonXAxisLinear.Checked = True
            Else
                RadioButtonXAxisLog10.Checked = True
            End If

            'Level
            PressureYAxisTitle.Text = FormMain.Graph.GraphPropertyList(GraphCurveType.Pressure).YAxis.Title
            ' Pressure values fill the controls whose names use "Level".
            PressureYAxisMinScale.Text = FormMain.Graph.GraphPropertyList(GraphCurveType.Pressure).YAxis.MinScale
            PressureYAxisSpan.Text = FormMain.Graph.GraphPropertyList(GraphCurveType.Pressure).YAxis.Span
            CheckboxLevelYAxisGridLine.Checked = FormMain.Graph.GraphPropertyList(GraphCurveType.Pressure).YAxis.GridLineVisible
            If (FormMain.Graph.GraphPropertyList(GraphCurveType.Pressure).YAxis.ScaleType = iPlotLibrary.TxiPlotScaleType.iPlScaleLinear) Then
                RadioButtonLevelYAxisLinear.Checked = True
            Else
                RadioButtonlevelYAxisLog10.Checked = True
            End If
            ' The two radio buttons are set from the same flag, negated for the second, so exactly
            ' one of Gradient or Solid is shown as selected.
            RadioButtonLevelBGGradient.Checked = FormMain.Graph.GraphPropertyList(GraphCurveType.Pressure).Background.GradientEnabled
            RadioButtonLevelBGSolid.Checked = Not FormMain.Graph.GraphPropertyList(GraphCurveType.Pressure).Background.GradientEnabled
            PressureBGSolidColor.SelectedColor = FormMain.Graph.GraphPropertyList(GraphCurveType.Pressure).Background.BackgroundColor
            PressureBGGradientStartColor.SelectedColor = FormMain.Graph.GraphPropertyList(GraphCurveType.Pressure).Background.BackgroundStartColor
            PressureBGGradientEndcolor.SelectedColor = FormMain.Graph.GraphPropertyList(GraphCurveType.Pressure).Background.BackgroundEndColor
            ' GradientDirection is used directly as the list position, so its values have to match
            ' the item order of the direction combo.
            PressureBGGradientDirection.SelectedIndex = FormMain.Graph.GraphPropertyList(GraphCurveType.Pressure).Background.GradientDirection

            'Temperature
            TemperatureYAxisTitle.Text = FormMain.Graph.GraphPropertyList(GraphCurveType.Temperature).YAxis.Title
            ' Same pattern as Pressure, applied to the Temperature curve.
            TemperatureYAxisMinScale.Text = FormMain.Graph.GraphPropertyList(GraphCurveType.Temperature).YAxis.MinScale
            TemperatureYAxisSpan.Text = FormMain.Graph.GraphPropertyList(GraphCurveType.Temperature).YAxis.Span
            CheckboxTemperatureYAxisGridLine.Checked = FormMain.Graph.GraphPropertyList(GraphCurveType.Temperature).YAxis.GridLineVisible
            If (FormMain.Graph.GraphPropertyList(GraphCurveType.Temperature).YAxis.ScaleType = iPlotLibrary.TxiPlotScaleType.iPlScaleLinear) Then
                RadioButtonTemperatureYAxisLinear.Checked = True
            Else
                RadioButtonTemperatureYAxisLog10.Checked = True
            End If
            RadioButtonTemperatureBGGradient.Checked = FormMain.Graph.GraphPropertyList(GraphCurveType.Temperature).Background.GradientEnabled
            RadioButtonTemperatureBGSolid.Checked = Not FormMain.Graph.GraphPropertyList(GraphCurveType.Temperature).Background.GradientEnabled
            TemperatureBGSolidColor.SelectedColor = FormMain.Graph.GraphPropertyList(GraphCurveType.Temperature).Background.BackgroundColor
            TemperatureBGGradientStartColor.SelectedColor = FormMain.Graph.GraphPropertyList(GraphCurveType.Temperature).Background.BackgroundStartColor
            TemperatureBGGradientEndColor.SelectedColor = FormMain.Graph.GraphPropertyList(GraphCurveType.Temperature).Background.BackgroundEndColor
            TemperatureBGGradientDirection.SelectedIndex = FormMain.Graph.GraphPropertyList(GraphCurveType.Temperature).Background.GradientDirection

            'Conductivity
            ConductivityYAxisTitle.Text = FormMain.Graph.GraphPropertyList(GraphCurveType.Conductivity).YAxis.Title
            ' Same pattern again for the Conductivity curve.
            ConductivityYAxisMinScale.Text = FormMain.Graph.GraphPropertyList(GraphCurveType.Conductivity).YAxis.MinScale
            ConductivityYAxisSpan.Text = FormMain.Graph.GraphPropertyList(GraphCurveType.Conductivity).YAxis.Span
            CheckboxConductivityYAxisGridLine.Checked = FormMain.Graph.GraphPropertyList(GraphCurveType.Conductivity).YAxis.GridLineVisible
            If (FormMain.Graph.GraphPropertyList(GraphCurveType.Conductivity).YAxis.ScaleType = iPlotLibrary.TxiPlotScaleType.iPlScaleLinear) Then
                RadioButtonConductivityYAxisLinear.Checked = True
            Else
                RadioButtonConductivityYAxisLog10.Checked = True
            End If
            RadioButtonConductivityBGGradient.Checked = FormMain.Graph.GraphPropertyList(GraphCurveType.Conductivity).Background.GradientEnabled
            RadioButtonConductivityBGSolid.Checked = Not FormMain.Graph.GraphPropertyList(GraphCurveType.Conductivity).Background.GradientEnabled
            ConductivityBGSolidColor.SelectedColor = FormMain.Graph.GraphPropertyList(GraphCurveType.Conductivity).Background.BackgroundColor
            ConductivityBGGradientStartColor.SelectedColor = FormMain.Graph.GraphPropertyList(GraphCurveType.Conductivity).Background.BackgroundStartColor
            ConductivityBGGradientEndColor.SelectedColor = FormMain.Graph.GraphPropertyList(GraphCurveType.Conductivity).Background.BackgroundEndColor
            ConductivityBGGradientDirection.SelectedIndex = FormMain.Graph.GraphPropertyList(GraphCurveType.Conductivity).Background.GradientDirection

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the sixteen display rows. Row k shows transducer k's GraphChannelPropertyIndex entry
    ''' when that transducer exists and the index is not -1; otherwise it shows entry k. Example:
    ''' with 3 transducers where transducer 1 has index 5, row 1 shows entry 5 and rows 3 to 15 show
    ''' entries 3 to 15.
    ''' </summary>
    Public Sub InitTransducerProperty()
        Try
            Dim pID As Integer
            For k As Integer = 0 To 15
                If (k < FormMain.Common.TransducerList.Count) Then
                    pID = FormMain.Common.TransducerList(k).GraphChannelPropertyIndex
                Else
                    pID = k
                End If
                If (pID = -1) Then pID = k

                ' The stored LineStyle and MarkerStyle numbers are used as combo positions. The
                ' stored color goes through SystemColorFromRGBColor before it reaches the color
                ' combo.
                TransducerLineStyleComboBoxList(k).SelectedIndex = FormMain.Graph.TransducerProperty(pID).LineStyle
                TransducerMarkerStyleComboBoxList(k).SelectedIndex = FormMain.Graph.TransducerProperty(pID).MarkerStyle
                TransducerColorComboBoxList(k).SelectedColor = FormMain.Graph.SystemColorFromRGBColor(FormMain.Graph.TransducerProperty(pID).Color)
            Next
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes each row's controls back to TransducerProperty(0) through TransducerProperty(15) by
    ''' fixed position. It reads the individually named controls and does not apply the
    ''' GraphChannelPropertyIndex lookup that InitTransducerProperty uses when loading.
    ''' </summary>
    Public Sub UpdateTransDucerProperty()
        Try
            FormMain.Graph.TransducerProperty(0).LineStyle = LineStyleTansducer1.SelectedIndex
            FormMain.Graph.TransducerProperty(0).MarkerStyle = MarkerStyleTansducer1.SelectedIndex
            ' ToArgb yields a packed ARGB integer, which RGBColorFromArgbColor turns into the
            ' value stored in Color. The same conversion repeats for every row below.
            FormMain.Graph.TransducerProperty(0).Color = RGBColorFromArgbColor(ColorTansducer1.SelectedColor.ToArgb)

            FormMain.Graph.TransducerProperty(1).LineStyle = LineStyleTansducer2.SelectedIndex
            FormMain.Graph.TransducerProperty(1).MarkerStyle = MarkerStyleTansducer2.SelectedIndex
            FormMain.Graph.TransducerProperty(1).Color = RGBColorFromArgbColor(ColorTansducer2.SelectedColor.ToArgb)

            FormMain.Graph.TransducerProperty(2).LineStyle = LineStyleTansducer3.SelectedIndex
            FormMain.Graph.TransducerProperty(2).MarkerStyle = MarkerStyleTansducer3.SelectedIndex
            FormMain.Graph.TransducerProperty(2).Color = RGBColorFromArgbColor(ColorTansducer3.SelectedColor.ToArgb)

            FormMain.Graph.TransducerProperty(3).LineStyle = LineStyleTansducer4.SelectedIndex
            FormMain.Graph.TransducerProperty(3).MarkerStyle = MarkerStyleTansducer4.SelectedIndex
            FormMain.Graph.TransducerProperty(3).Color = RGBColorFromArgbColor(ColorTansducer4.SelectedColor.ToArgb)

            FormMain.Graph.TransducerProperty(4).LineStyle = LineStyleTansducer5.SelectedIndex
            FormMain.Graph.TransducerProperty(4).MarkerStyle = MarkerStyleTansducer5.SelectedIndex
            FormMain.Graph.TransducerProperty(4).Color = RGBColorFromArgbColor(ColorTansducer5.SelectedColor.ToArgb)

            FormMain.Graph.TransducerProperty(5).LineStyle = LineStyleTansducer6.SelectedIndex
            FormMain.Graph.TransducerProperty(5).MarkerStyle = MarkerStyleTansducer6.SelectedIndex
            FormMain.Graph.TransducerProperty(5).Color = RGBColorFromArgbColor(ColorTansducer6.SelectedColor.ToArgb)

            FormMain.Graph.TransducerProperty(6).LineStyle = LineStyleTansducer7.SelectedIndex
            FormMain.Graph.TransducerProperty(6).MarkerStyle = MarkerStyleTansducer7.SelectedIndex
            FormMain.Graph.TransducerProperty(6).Color = RGBColorFromArgbColor(ColorTansducer7.SelectedColor.ToArgb)

            FormMain.Graph.TransducerProperty(7).LineStyle = LineStyleTansducer8.SelectedIndex
            FormMain.Graph.TransducerProperty(7).MarkerStyle = MarkerStyleTansducer8.SelectedIndex
            FormMain.Graph.TransducerProperty(7).Color = RGBColorFromArgbColor(ColorTansducer8.SelectedColor.ToArgb)

            FormMain.Graph.TransducerProperty(8).LineStyle = LineStyleTansducer9.SelectedIndex
            FormMain.Graph.TransducerProperty(8).MarkerStyle = MarkerStyleTansducer9.SelectedIndex
            FormMain.Graph.TransducerProperty(8).Color = RGBColorFromArgbColor(ColorTansducer9.SelectedColor.ToArgb)

            FormMain.Graph.TransducerProperty(9).LineStyle = LineStyleTansducer10.SelectedIndex
            FormMain.Graph.TransducerProperty(9).MarkerStyle = MarkerStyleTansducer10.SelectedIndex
            FormMain.Graph.TransducerProperty(9).Color = RGBColorFromArgbColor(ColorTansducer10.SelectedColor.ToArgb)

            FormMain.Graph.TransducerProperty(10).LineStyle = LineStyleTansducer11.SelectedIndex
            FormMain.Graph.TransducerProperty(10).MarkerStyle = MarkerStyleTansducer11.SelectedIndex
            FormMain.Graph.TransducerProperty(10).Color = RGBColorFromArgbColor(ColorTansducer11.SelectedColor.ToArgb)

            FormMain.Graph.TransducerProperty(11).LineStyle = LineStyleTansducer12.SelectedIndex
            FormMain.Graph.TransducerProperty(11).MarkerStyle = MarkerStyleTansducer12.SelectedIndex
            FormMain.Graph.TransducerProperty(11).Color = RGBColorFromArgbColor(ColorTansducer12.SelectedColor.ToArgb)

            FormMain.Graph.TransducerProperty(12).LineStyle = LineStyleTansducer13.SelectedIndex
            FormMain.Graph.TransducerProperty(12).MarkerStyle = MarkerStyleTansducer13.SelectedIndex
            FormMain.Graph.TransducerProperty(12).Color = RGBColorFromArgbColor(ColorTansducer13.SelectedColor.ToArgb)

            FormMain.Graph.TransducerProperty(13).LineStyle = LineStyleTansducer14.SelectedIndex
            FormMain.Graph.TransducerProperty(13).MarkerStyle = MarkerStyleTansducer14.SelectedIndex
            FormMain.Graph.TransducerProperty(13).Color = RGBColorFromArgbColor(ColorTansducer14.SelectedColor.ToArgb)

            FormMain.Graph.TransducerProperty(14).LineStyle = LineStyleTansducer15.SelectedIndex
            FormMain.Graph.TransducerProperty(14).MarkerStyle = MarkerStyleTansducer15.SelectedIndex
            FormMain.Graph.TransducerProperty(14).Color = RGBColorFromArgbColor(ColorTansducer15.SelectedColor.ToArgb)

            FormMain.Graph.TransducerProperty(15).LineStyle = LineStyleTansducer16.SelectedIndex
            FormMain.Graph.TransducerProperty(15).MarkerStyle = MarkerStyleTansducer16.SelectedIndex
            FormMain.Graph.TransducerProperty(15).Color = RGBColorFromArgbColor(ColorTansducer16.SelectedColor.ToArgb)

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after focus leaves any of the seven scale or span boxes. An empty box or a lone minus
    ''' sign is rejected, a message is shown and focus is sent back with Select. The text is not
    ''' reverted, and other non-numeric text is not checked here.
    ''' </summary>
    Private Sub Text_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TemperatureYAxisSpan.Validated, TemperatureYAxisMinScale.Validated, PressureYAxisSpan.Validated, PressureYAxisMinScale.Validated, ConductivityYAxisSpan.Validated, ConductivityYAxisMinScale.Validated, XAxisSpan.Validated
        Try
            Dim tb As TextBox = CType(sender, TextBox)
            If (tb.Text = "" OrElse tb.Text = "-") Then
                FormMessage.ShowMessageBox(LangDef.LoadString("FieldCanNotBeBlankTxt"), "", "OK", "Cancel", True, "")
                tb.Select()
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Draws sample curves across the preview's current X range. xSpacing is Span/4 and the loop
    ''' places a point every 4 units from Min, so Min 0 and Span 100 give 25 points at x = 4, 8,
    ''' ..., 100. ySpacing is one tenth of the Y span, which sets the wave height and the gap
    ''' between channels.
    ''' </summary>
    Sub ManipulateAndAddDataToGraph()
        Dim value, xSpacing, ySpacing, minValue As Double
        Dim tmpValue As Integer
        xSpacing = AxiPlotPreview.XAxis(0).Span / 4
        ySpacing = AxiPlotPreview.YAxis(0).Span / 10
        ' CInt rounds the axis minimum to a whole number, so points land on integer x values.
        minValue = CInt(AxiPlotPreview.XAxis(0).Min)
        ' Clearing first stops repeated calls from appending to old points. These calls sit
        ' outside the Try, so an exception here reaches the caller.
        AxiPlotPreview.Channel(0).Clear()
        AxiPlotPreview.Channel(1).Clear()
        AxiPlotPreview.Channel(2).Clear()
        AxiPlotPreview.Channel(3).Clear()
        AxiPlotPreview.Channel(4).Clear()
        AxiPlotPreview.Channel(5).Clear()
        AxiPlotPreview.Channel(6).Clear()
        AxiPlotPreview.Channel(7).Clear()
        Try
            ' The Double upper bound is converted to Integer for the loop. With an X span of 10,
            ' xSpacing is 2.5, which rounds to 2, giving two points.
            For i As Integer = 1 To xSpacing
                tmpValue = minValue + (i * 4)
                ' Multiplying x by 10 degrees makes one sine period span 36 x units.
                value = Math.Sin(DegreesToRadians(tmpValue * 10))
                ' The first channel runs from 2 to 2*ySpacing+2. Example: with a Y span of 100,
                ' ySpacing is 10; at x = 4, sin(40°) is about 0.643, giving about 18.43.
                value = value * ySpacing + ySpacing + 2
                AxiPlotPreview.Channel(0).AddXY(tmpValue, value)
                ' Each following channel is the previous one raised by ySpacing+1, so channel 7 at
                ' x = 4 sits near 18.43 + 7*11 = 95.43 and the eight curves stack without
                ' touching.
                value = value + ySpacing + 1
                AxiPlotPreview.Channel(1).AddXY(tmpValue, value)
                value = value + ySpacing + 1
                AxiPlotPreview.Channel(2).AddXY(tmpValue, value)
                value = value + ySpacing + 1
                AxiPlotPreview.Channel(3).AddXY(tmpValue, value)
                value = value + ySpacing + 1
                AxiPlotPreview.Channel(4).AddXY(tmpValue, value)
                value = value + ySpacing + 1
                AxiPlotPreview.Channel(5).AddXY(tmpValue, value)
                value = value + ySpacing + 1
                AxiPlotPreview.Channel(6).AddXY(tmpValue, value)
                value = value + ySpacing + 1
                AxiPlotPreview.Channel(7).AddXY(tmpValue, value)
                ' Restores the minimum captured before the loop after each point is added, so the
                ' visible range keeps starting at the same x.
                AxiPlotPreview.XAxis(0).Min = minValue
            Next
            ' Channel properties are applied only after all points have been added.
            SetChannelProperty()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Converts degrees to radians as 2π·degrees/360, so 90 gives π/2.
    ''' </summary>
    Private Function DegreesToRadians(ByVal degrees As Double) As Double
        Try
            Return (2 * Math.PI * degrees / 360)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Function

    ''' <summary>
    ''' Toggles the expanded transducer view. The arrow text shows which way the next click goes.
    ''' The scroll offset of 200 is scaled by PanelCenter's height relative to 415, so a height of
    ''' 830 gives a factor of 2 and a scroll to 400.
    ''' </summary>
    Private Sub ButtonMore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMore.Click
        Try
            Dim tmpFactor = FormMain.PanelCenter.Height / 415
            ' In both branches the state flag is flipped before SetChannelProperty is called, so
            ' that call runs with the new state.
            If (eMoreButtonPressed = ButtonPressed.Released) Then
                ButtonMore.Text = "<"
                eMoreButtonPressed = ButtonPressed.Pressed
                SetChannelProperty()
                PanelTransducerProperty.AutoScrollPosition = New System.Drawing.Point(0, 200 * tmpFactor)
            Else
                ButtonMore.Text = ">"
                eMoreButtonPressed = ButtonPressed.Released
                SetChannelProperty()
                ' Collapsing returns the panel to its top.
                PanelTransducerProperty.AutoScrollPosition = New System.Drawing.Point(0, 0)
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

End Class
