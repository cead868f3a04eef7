' Loads, previews and saves the graph appearance settings shown on this form. On load, the preview
' plot takes its background and Y axis look from the first stored property entry and its X axis
' look from the shared X axis settings. Preview copies the selected tab's controls and the X axis
' controls onto that plot. Save writes the X axis fields, rebuilds the property list in Pressure,
' Temperature, Conductivity order, writes the XML file, then reapplies and refreshes the main
' graph and returns to a screen. The date and time picker formats set on load are the same formats
' Save parses with.
Imports Mindteck.Utilities.UI.Controls
Imports AxiPlotLibrary
Imports iPlotLibrary
Imports System.Globalization
Imports ColorComboTestApp

Partial Public Class GraphSettings
    Inherits System.Windows.Forms.Form

    Private TransducerLabelList As New List(Of Label)
    Private TransducerLineStyleComboBoxList As New List(Of ComboBox)
    Private TransducerMarkerStyleComboBoxList As New List(Of ComboBox)
    Private TransducerColorComboBoxList As New List(Of ColorComboBox)

    ''' <summary>Set the preview graph from the current graph settings.</summary>
    ''' <param name="sender">The object, which called this functiom.</param>
    ''' <param name="e">Event argument.</param>
    Private Sub GraphSettings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Every step below runs inside one Try, so the first exception is logged and all later
        ' load steps are skipped.
        Try

            Dim i As Integer

            ' Empties the preview's channels 0 to 7, so the preview starts with no plotted data.
            For i = 0 To 7
                CType(AxiPlotPreview.Channel(i), IiPlotChannelX).Clear()
            Next

            ' Entry 0 is the one Save writes from the Pressure tab. The list must hold at least
            ' one entry; if it is empty, this read throws and the rest of the load is skipped.
            AxiPlotPreview.BackGroundGradientEnabled = _
                FormMain.Graph.GraphPropertyList(0).Background.GradientEnabled

            AxiPlotPreview.BackGroundGradientDirection = _
                             FormMain.Graph.GraphPropertyList(0).Background.GradientDirection

            AxiPlotPreview.BackGroundColor = _
                                   FormMain.Graph.GraphPropertyList(0).Background.BackgroundColor

            AxiPlotPreview.BackGroundGradientStartColor = _
                            FormMain.Graph.GraphPropertyList(0).Background.BackgroundStartColor

            AxiPlotPreview.BackGroundGradientStopColor = _
                              FormMain.Graph.GraphPropertyList(0).Background.BackgroundEndColor


            ' The Y grid flag comes from entry 0, but the X grid flag comes from the single shared
            ' X axis setting, not from any list entry.
            CType(AxiPlotPreview.YAxis(0), IiPlotAxisX).GridLinesVisible = _
                                                FormMain.Graph.GraphPropertyList(0).YAxis.GridLineVisible


            CType(AxiPlotPreview.XAxis(0), IiPlotAxisX).GridLinesVisible = _
                                                                FormMain.Graph.Xaxis.GridLineVisible

            CType(AxiPlotPreview.YAxis(0), IiPlotAxisX).Title = _
                                                 FormMain.Graph.GraphPropertyList(0).YAxis.Title

            CType(AxiPlotPreview.XAxis(0), IiPlotAxisX).Title = FormMain.Graph.Xaxis.Title

            ' Both preview axes get a fixed 0 to 100 range. Neither load nor Preview copies the
            ' saved min or span onto the preview.
            CType(AxiPlotPreview.XAxis(0), IiPlotAxisX).Min = 0
            CType(AxiPlotPreview.XAxis(0), IiPlotAxisX).Span = 100
            CType(AxiPlotPreview.YAxis(0), IiPlotAxisX).Min = 0
            CType(AxiPlotPreview.YAxis(0), IiPlotAxisX).Span = 100

            ' The "more" state starts released, the same reset Preview makes before it redraws.
            eMoreButtonPressed = ButtonPressed.Released

            'Setting active tab property of control to fix the form load issue
            MindteckTabControl1.SelectedTab = TemperatureTab
            ' Pressure is selected last, so it is the tab shown when the form opens.
            MindteckTabControl1.SelectedTab = ConductivityTab
            MindteckTabControl1.SelectedTab = PressureTab

            'to detect any changes applied to graph property
            SettingChanged = False

            'Restricting the format for Minscale date picker
            If CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en" Then
                ' Save joins the two picker texts and parses them with these same formats. For
                ' English this is "yyyy/MM/dd HH:mm:ss", so a change to either format must still
                ' match the text the pickers show.
                DateTimePickMinScaleDate.CustomFormat = "yyyy/MM/dd"
            Else
                DateTimePickMinScaleDate.CustomFormat = "dd.MM.yyyy"
            End If

            DateTimePickMinScaleTime.CustomFormat = "HH:mm:ss"

            'clear base screen property to set new values
            FormMain.Common.ChildScreenBaseLocationAndSize.Clear()

            ' Get the exact bounds for child screen
            ' based on resolution in which it is displayed
            AxiPlotPreview.Top /= FormMain.Common.m_DPIFactor
            ' Each bound is an Integer divided by the factor, then rounded back to an Integer.
            ' With a factor of 1.25, a Top of 100 becomes 80.
            AxiPlotPreview.Left /= FormMain.Common.m_DPIFactor
            AxiPlotPreview.Width /= FormMain.Common.m_DPIFactor
            AxiPlotPreview.Height /= FormMain.Common.m_DPIFactor

        Catch ex As Exception

            ' Only logged: the form still opens, with whatever settings were applied before the
            ' failure.
            FormMain.LogExceptionInfo(ex)

        End Try

    End Sub

    ''' <summary>Click event of the ButtonSave button. Method to save the graph setup properties for all the controls in form and refresh the graph.</summary>
    ''' <param name="sender">The object, which called this functiom.</param>
    ''' <param name="e">Event argument.</param>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click


        ' An exception at any step stops every later step, including the file write and the graph
        ' refresh.
        Try

            ' One variable is filled in and added for each of the three sections in turn.
            Dim GraphPropertySet As Common.GraphProperty = Nothing

            ' The X axis fields live once on the graph and are shared by all three sections.
            FormMain.Graph.Xaxis.Title = XAxisTitle.Text

            ' The date and time text is joined and parsed with the picker formats set on load.
            ' ToOADate counts days, with the time of day as a fraction: noon adds 0.5 to the day's
            ' whole number.
            FormMain.Graph.Xaxis.MinScale = _
                        DateTime.ParseExact(DateTimePickMinScaleDate.Text + " " + DateTimePickMinScaleTime.Text, _
                            DateTimePickMinScaleDate.CustomFormat + " " + DateTimePickMinScaleTime.CustomFormat, _
                            CultureInfo.CurrentCulture).ToOADate()

            FormMain.Graph.Xaxis.Span = XAxisSpan.Text

            FormMain.Graph.Xaxis.GridLineVisible = CheckboxXAxisGridLine.Checked


            If RadioButtonXAxisLinear.Checked Then

                FormMain.Graph.Xaxis.ScaleType = TxiPlotScaleType.iPlotLinear

            Else

                FormMain.Graph.Xaxis.ScaleType = TxiPlotScaleType.iPlotLogarithmic

            End If

            ' The list is emptied here and refilled by the three Add calls below. If a later step
            ' throws first, the list keeps fewer than three entries, because the catch only logs.
            FormMain.Graph.GraphPropertyList.Clear()

            'set Pressure Y axis property
            GraphPropertySet.YAxis.Title = PressureYAxisTitle.Text

            GraphPropertySet.YAxis.MinScale = PressureYAxisMinScale.Text

            GraphPropertySet.YAxis.Span = PressureYAxisSpan.Text

            GraphPropertySet.YAxis.GridLineVisible = CheckboxLevelYAxisGridLine.Checked

            ' The Pressure section reads from the controls named "Level".
            If RadioButtonLevelYAxisLinear.Checked Then

                GraphPropertySet.YAxis.ScaleType = TxiPlotScaleType.iPlotLinear
            Else

                GraphPropertySet.YAxis.ScaleType = TxiPlotScaleType.iPlotLogarithmic
            End If

            ' Both the solid colour and the gradient colours are stored whatever the radio choice.
            ' The flag alone decides which one the graph uses.
            GraphPropertySet.Background.GradientEnabled = RadioButtonLevelBGGradient.Checked
            GraphPropertySet.Background.BackgroundColor = PressureBGSolidColor.SelectedColor

            GraphPropertySet.Background.BackgroundStartColor = PressureBGGradientStartColor.SelectedColor

            GraphPropertySet.Background.BackgroundEndColor = PressureBGGradientEndcolor.SelectedColor

            ' The combo box index is stored as the direction, so the item order in each direction
            ' combo box must match the order of the plot's direction values.
            GraphPropertySet.Background.GradientDirection = PressureBGGradientDirection.SelectedIndex

            ' Adding the Pressure Property
            FormMain.Graph.GraphPropertyList.Add(GraphPropertySet)


            ' setting Temperature Y axis property
            GraphPropertySet.YAxis.Title = TemperatureYAxisTitle.Text
            GraphPropertySet.YAxis.MinScale = TemperatureYAxisMinScale.Text
            GraphPropertySet.YAxis.Span = TemperatureYAxisSpan.Text
            GraphPropertySet.YAxis.GridLineVisible = CheckboxTemperatureYAxisGridLine.Checked
            If RadioButtonTemperatureYAxisLinear.Checked Then
                GraphPropertySet.YAxis.ScaleType = TxiPlotScaleType.iPlotLinear
            Else
                GraphPropertySet.YAxis.ScaleType = TxiPlotScaleType.iPlotLogarithmic
            End If

            GraphPropertySet.Background.GradientEnabled = RadioButtonTemperatureBGGradient.Checked
            GraphPropertySet.Background.BackgroundColor = TemperatureBGSolidColor.SelectedColor

            GraphPropertySet.Background.BackgroundStartColor = TemperatureBGGradientStartColor.SelectedColor

            GraphPropertySet.Background.BackgroundEndColor = TemperatureBGGradientEndColor.SelectedColor

            GraphPropertySet.Background.GradientDirection = TemperatureBGGradientDirection.SelectedIndex

            ' Adding the Temperature Property
            FormMain.Graph.GraphPropertyList.Add(GraphPropertySet)


            'setting Conductivity Y axis property
            GraphPropertySet.YAxis.Title = ConductivityYAxisTitle.Text

            GraphPropertySet.YAxis.MinScale = ConductivityYAxisMinScale.Text

            GraphPropertySet.YAxis.Span = ConductivityYAxisSpan.Text

            GraphPropertySet.YAxis.GridLineVisible = CheckboxConductivityYAxisGridLine.Checked

            If RadioButtonConductivityYAxisLinear.Checked Then
                GraphPropertySet.YAxis.ScaleType = TxiPlotScaleType.iPlotLinear
            Else
                GraphPropertySet.YAxis.ScaleType = TxiPlotScaleType.iPlotLogarithmic
            End If

            GraphPropertySet.Background.GradientEnabled = RadioButtonConductivityBGGradient.Checked

            GraphPropertySet.Background.BackgroundColor = ConductivityBGSolidColor.SelectedColor

            GraphPropertySet.Background.BackgroundStartColor = ConductivityBGGradientStartColor.SelectedColor

            GraphPropertySet.Background.BackgroundEndColor = ConductivityBGGradientEndColor.SelectedColor

            GraphPropertySet.Background.GradientDirection = ConductivityBGGradientDirection.SelectedIndex

            ' After this third Add the list order is Pressure 0, Temperature 1, Conductivity 2.
            ' Load relies on index 0 being Pressure.
            FormMain.Graph.GraphPropertyList.Add(GraphPropertySet)

            ' Runs after the list is rebuilt and before the XML write and the graph refresh.
            UpdateTransDucerProperty()

            ' Creating the object for ReadWriteGraphSettingsXML class
            Dim objReadWriteXML As New ReadWriteGraphSettingsXML
            ' The file is written to the folder the executable was started from, under a fixed
            ' file name.
            Dim path As String = System.Windows.Forms.Application.StartupPath

            ' GraphSettings.xml file path
            objReadWriteXML.WriteGraphSettingsToXML(path & "\GraphSettings.xml")

            ' The properties are applied to the graph before the refresh that draws with them.
            FormMain.Graph.SetGraphProperty()

            'Update the graph control with the property values received
            FormMain.Graph.RefreshGraph()

            Dim iLoopCount As Integer

            ' Each transducer gets its own list position as its property index, so the transducer
            ' at position 2 gets 2. With an empty list the loop does not run.
            For iLoopCount = 0 To FormMain.Common.TransducerList.Count - 1

                'get the transducer object
                Dim TempTransducer As Common.Transducer = FormMain.Common.TransducerList.Item(iLoopCount)

                'assign the graph property for each transDucer
                TempTransducer.GraphChannelPropertyIndex = iLoopCount

                'Update the transducer object
                FormMain.Common.TransducerList.Item(iLoopCount) = TempTransducer
            Next

            ' Clear the existing screen before adding the new screen, if there is any.
            FormMainContainer.ClearContainer()

            FormMain.SetTabViewBackImage(0)

            'Set current screen to Home screen
            If FormMain.eScreenType = FormMain.ScreenType.Graph_Screen Then
                'do nothing
            Else
                FormMain.eScreenType = FormMain.ScreenType.Home_Screen

                If FormMain.Common.TransducerList.Count > 4 Then
                    FormMain.ButtonListView.Enabled = False
                Else
                    FormMain.ButtonListView.Enabled = True
                End If
            End If

            ' Runs in both branches, after the container was cleared above.
            FormMain.ShowHomeScreen()

            FormMain.ManageViewAndGraphButton()
        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)

        End Try

    End Sub

    ''' <summary>Function returns the RGB color value of the Argb input.</summary>
    Public Function RGBColorFromArgbColor(ByVal Color As Long) As Integer

        ' If anything here throws, the function returns its default value of 0.
        Try

            Dim TempRed As Integer
            Dim TempGreen As Integer
            Dim TempBlue As Integer

            ' The masks keep bits 16 to 23, 8 to 15 and 0 to 7, and any alpha byte above them is
            ' dropped. For &HFF123456, red is &H12 (18), green is &H34 (52) and blue is &H56 (86).
            TempRed = CInt((Color And 16711680) >> 16)
            TempGreen = CInt((Color And 65280) >> 8)
            TempBlue = CInt(Color And 255)

            ' RGB packs red into the low byte, so the example above returns &H563412. The byte
            ' order is reversed from the input.
            RGBColorFromArgbColor = RGB(TempRed, TempGreen, TempBlue)

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)

        End Try

    End Function

    ''' <summary>Click event of the ButtonPreview button. Method to preview the chaged properties for all the controls in form in the graph.</summary>
    ''' <param name="sender">The object, which called this functiom.</param>
    ''' <param name="e">Event argument.</param>
    Private Sub ButtonPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPreview.Click

        ' Before redrawing, the "more" state is reset, the property panel is scrolled back to the
        ' top and the button text is restored.
        eMoreButtonPressed = ButtonPressed.Released

        ' Reset the property settings scrolling
        PanelTransducerProperty.AutoScrollPosition = New Point(0, 0)

        ButtonMore.Text = ">"

        Try
            ' Only the tab that is showing is applied, so changes made on the other tabs do not
            ' appear in the preview. The tab names must match these Case strings exactly; a name
            ' that matches none leaves the Y axis and background unchanged.
            Select Case MindteckTabControl1.SelectedTab.Name

                Case "PressureTab"

                    CType(AxiPlotPreview.YAxis(0), IiPlotAxisX).Title = PressureYAxisTitle.Text

                    CType(AxiPlotPreview.YAxis(0), IiPlotAxisX).GridLinesVisible = CheckboxLevelYAxisGridLine.Checked

                    If RadioButtonLevelYAxisLinear.Checked Then

                        CType(AxiPlotPreview.YAxis(0), IiPlotAxisX).ScaleType = TxiPlotScaleType.iPlotLinear

                    Else
                        CType(AxiPlotPreview.YAxis(0), IiPlotAxisX).ScaleType = TxiPlotScaleType.iPlotLogarithmic
                    End If

                    AxiPlotPreview.BackGroundGradientEnabled = RadioButtonLevelBGGradient.Checked

                    AxiPlotPreview.BackGroundGradientDirection = PressureBGGradientDirection.SelectedIndex

                    AxiPlotPreview.BackGroundColor = PressureBGSolidColor.SelectedColor

                    AxiPlotPreview.BackGroundGradientStartColor = PressureBGGradientStartColor.SelectedColor

                    AxiPlotPreview.BackGroundGradientStopColor = PressureBGGradientEndcolor.SelectedColor


                Case "TemperatureTab"

                    CType(AxiPlotPreview.YAxis(0), IiPlotAxisX).Title = TemperatureYAxisTitle.Text

                    CType(AxiPlotPreview.YAxis(0), IiPlotAxisX).GridLinesVisible = CheckboxTemperatureYAxisGridLine.Checked

                    If RadioButtonTemperatureYAxisLinear.Checked Then
                        CType(AxiPlotPreview.YAxis(0), IiPlotAxisX).ScaleType = TxiPlotScaleType.iPlotLinear
                    Else
                        CType(AxiPlotPreview.YAxis(0), IiPlotAxisX).ScaleType = TxiPlotScaleType.iPlotLogarithmic
                    End If

                    AxiPlotPreview.BackGroundGradientEnabled = RadioButtonTemperatureBGGradient.Checked

                    AxiPlotPreview.BackGroundGradientDirection = TemperatureBGGradientDirection.SelectedIndex

                    AxiPlotPreview.BackGroundColor = TemperatureBGSolidColor.SelectedColor

                    AxiPlotPreview.BackGroundGradientStartColor = TemperatureBGGradientStartColor.SelectedColor

                    AxiPlotPreview.BackGroundGradientStopColor = TemperatureBGGradientEndColor.SelectedColor


                Case "ConductivityTab"

                    CType(AxiPlotPreview.YAxis(0), IiPlotAxisX).Title = ConductivityYAxisTitle.Text

                    CType(AxiPlotPreview.YAxis(0), IiPlotAxisX).GridLinesVisible = CheckboxConductivityYAxisGridLine.Checked

                    If RadioButtonConductivityYAxisLinear.Checked Then

                        CType(AxiPlotPreview.YAxis(0), IiPlotAxisX).ScaleType = TxiPlotScaleType.iPlotLinear
                    Else

                        CType(AxiPlotPreview.YAxis(0), IiPlotAxisX).ScaleType = TxiPlotScaleType.iPlotLogarithmic
                    End If

                    AxiPlotPreview.BackGroundGradientEnabled = RadioButtonConductivityBGGradient.Checked

                    AxiPlotPreview.BackGroundGradientDirection = ConductivityBGGradientDirection.SelectedIndex

                    AxiPlotPreview.BackGroundColor = ConductivityBGSolidColor.SelectedColor

                    AxiPlotPreview.BackGroundGradientStartColor = ConductivityBGGradientStartColor.SelectedColor

                    AxiPlotPreview.BackGroundGradientStopColor = ConductivityBGGradientEndColor.SelectedColor


            End Select

            ' The X axis settings are applied whichever tab is selected.
            CType(AxiPlotPreview.XAxis(0), IiPlotAxisX).Title = XAxisTitle.Text


            CType(AxiPlotPreview.XAxis(0), IiPlotAxisX).GridLinesVisible = CheckboxXAxisGridLine.Checked


            If RadioButtonXAxisLinear.Checked Then

                CType(AxiPlotPreview.XAxis(0), IiPlotAxisX).ScaleType = TxiPlotScaleType.iPlotLinear
            Else

                CType(AxiPlotPreview.XAxis(0), IiPlotAxisX).ScaleType = TxiPlotScaleType.iPlotLogarithmic
            End If

            ' Called last, so the data is added after every axis and background setting is already
            ' on the preview.
            ManipulateAndAddDataToGraph()

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)

        End Try

    End Sub

    ''' <summary>
    ''' InitializeComponent must run before anything touches the form's controls.
    ''' </summary>
    Public Sub New()

        Try

            InitializeComponent()
            StartPosition = FormStartPosition.CenterScreen

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)

        End Try

    End Sub

    ''' <summary>Sub for Check for Valid Character in KeyPress Event for the textboxes used in GraphSettings Form.</summary>
    ''' <param name="sender">The object, which called this functiom.</param>
    ''' <param name="e">Key press event argument.</param>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles PressureYAxisMinScale.KeyPress, PressureYAxisSpan.KeyPress, TemperatureYAxisMinScale.KeyPress, _
        ConductivityYAxisSpan.KeyPress, TemperatureYAxisSpan.KeyPress, ConductivityYAxisMinScale.KeyPress, _
        XAxisMinScale.KeyPress, XAxisSpan.KeyPress

        ' The sender must be a TextBox; any other sender makes the cast throw, and the key is then
        ' let through unfiltered.
        Try

            Dim TextMainWindowSet As TextBox
            TextMainWindowSet = CType(sender, TextBox)
            ' The length passed is the whole current text, not the caret position or the selected
            ' text.
            CheckInputValue(e, TextMainWindowSet.Text.Length, TextMainWindowSet.Name)

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)

        End Try
    End Sub

    ''' <summary>Sub for Check for Valid Character input for the textboxes used in GraphSettings Form.</summary>
    ''' <param name="e">Key press event argument.</param>
    ''' <param name="TextLength">Length of the text already in the text box.</param>
    ''' <param name="Name">Name of the text box, which calls this sub.</param>
    Private Sub CheckInputValue(ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal TextLength As Integer, ByVal Name As String)

        Try

            ' Lets through only digits, backspace, "." and "-". Any other key, including other
            ' control characters, is marked handled and dropped.
            If ((e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back And e.KeyChar <> "." And e.KeyChar <> "-") Then

                e.Handled = True

            ElseIf ((e.KeyChar = "-") And (TextLength > 0 Or Name.Contains("Span"))) Then

                e.Handled = True
            End If

        Catch ex As Exception

            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

End Class
