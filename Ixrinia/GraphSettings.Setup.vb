' Builds and runs a graph-settings form: the sixteen per-transducer labels and line-style,
' marker-style and color combo boxes are gathered into lists so code can reach them by index, then
' filled with localized text, transducer names and image-drawn marker entries. InitSettingsScreens
' fixes the setup order, and the control lists must exist before anything indexes them.
' SetChannelProperty copies one bank of eight rows into the eight preview channels, with
' eMoreButtonPressed choosing the bank. The background handlers share the SettingChanged flag: the
' apply-to-all copy raises it so its own edits do not clear the apply-to-all boxes, and any user
' edit otherwise unchecks all three. Closing hands control back to the main form's home screen.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Partial Public Class GraphSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pushes the style and color rows into the preview plot's channels 0 to 7. When
    ''' eMoreButtonPressed is Released, channel n reads list row n (transducers 1 to 8). Otherwise
    ''' it reads row n + 8, so channel 2 takes row 10, the eleventh transducer's controls. The four
    ''' lists must already be filled by InitAllControlListList. If they are not, Item throws, the
    ''' exception is logged, and channels after the failing one keep their old settings.
    ''' </summary>
    Private Sub SetChannelProperty()
        Try
            If eMoreButtonPressed = ButtonPressed.Released Then
                For iIndex As Integer = 0 To 7

                    ' The combo's SelectedIndex is cast directly to the plot library's enum, so
                    ' the order of the combo items must match the enum's value order.
                    AxiPlotPreview.Channel(iIndex).MarkersStyle = CType(TransducerMarkerStyleComboBoxList.Item(iIndex).SelectedIndex, iPlotLibrary.TxiPlotMarkerStyle)
                    AxiPlotPreview.Channel(iIndex).TraceLineStyle = CType(TransducerLineStyleComboBoxList.Item(iIndex).SelectedIndex, iPlotLibrary.TxiPlotLineStyle)
                    ' The picked color is packed with ToArgb, passed through
                    ' RGBColorFromArgbColor, and converted with CUInt for the channel's Color
                    ' property.
                    AxiPlotPreview.Channel(iIndex).Color = CUInt(RGBColorFromArgbColor(TransducerColorComboBoxList.Item(iIndex).SelectedColor.ToArgb()))
                Next iIndex

            Else

                For iIndex As Integer = 0 To 7

                    ' Same mapping as above, shifted by 8 to read the second bank of controls
                    ' (transducers 9 to 16).
                    AxiPlotPreview.Channel(iIndex).MarkersStyle = CType(TransducerMarkerStyleComboBoxList.Item(iIndex + 8).SelectedIndex, iPlotLibrary.TxiPlotMarkerStyle)
                    AxiPlotPreview.Channel(iIndex).TraceLineStyle = CType(TransducerLineStyleComboBoxList.Item(iIndex + 8).SelectedIndex, iPlotLibrary.TxiPlotLineStyle)
                    AxiPlotPreview.Channel(iIndex).Color = CUInt(RGBColorFromArgbColor(TransducerColorComboBoxList.Item(iIndex + 8).SelectedColor.ToArgb()))
                Next iIndex
            End If
        Catch exp As Exception
            FormMain.LogExceptionInfo(exp)
        End Try
    End Sub

    ''' <summary>
    ''' Owner-draw handler shared by all sixteen marker-style combo boxes. It paints the ImageList1
    ''' image whose position equals the item index at the item's top-left corner. The "Item n" text
    ''' is never drawn, so the image is the only thing the user sees. An index of -1 means there is
    ''' no item to draw, and it is skipped to avoid an out-of-range image lookup. No background or
    ''' focus rectangle is drawn here.
    ''' </summary>
    Private Sub MarkerStyleTansducer1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles MarkerStyleTansducer1.DrawItem, MarkerStyleTansducer2.DrawItem, MarkerStyleTansducer3.DrawItem, MarkerStyleTansducer4.DrawItem _
, MarkerStyleTansducer5.DrawItem, MarkerStyleTansducer6.DrawItem, MarkerStyleTansducer7.DrawItem, MarkerStyleTansducer8.DrawItem, MarkerStyleTansducer9.DrawItem, MarkerStyleTansducer10.DrawItem _
, MarkerStyleTansducer11.DrawItem, MarkerStyleTansducer12.DrawItem, MarkerStyleTansducer13.DrawItem, MarkerStyleTansducer14.DrawItem, MarkerStyleTansducer15.DrawItem, MarkerStyleTansducer16.DrawItem

        Try

            ' Draw the item into the graphics object passed by the ComboBox
            If (e.Index <> -1) Then
                e.Graphics.DrawImage([ImageList1].Images(e.Index), e.Bounds.Left, e.Bounds.Top)
            End If
        Catch exp As Exception
            FormMain.LogExceptionInfo(exp)
        End Try
    End Sub

    ''' <summary>
    ''' Sizes every marker item to the image list's image size, so each row fits exactly one image.
    ''' WinForms raises this event only when the combo boxes use variable owner-draw mode.
    ''' </summary>
    Private Sub MarkerStyleTansducer1_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles MarkerStyleTansducer1.MeasureItem, MarkerStyleTansducer2.MeasureItem, MarkerStyleTansducer3.MeasureItem, MarkerStyleTansducer4.MeasureItem _
, MarkerStyleTansducer5.MeasureItem, MarkerStyleTansducer6.MeasureItem, MarkerStyleTansducer7.MeasureItem, MarkerStyleTansducer8.MeasureItem, MarkerStyleTansducer9.MeasureItem, MarkerStyleTansducer10.MeasureItem _
, MarkerStyleTansducer11.MeasureItem, MarkerStyleTansducer12.MeasureItem, MarkerStyleTansducer13.MeasureItem, MarkerStyleTansducer14.MeasureItem, MarkerStyleTansducer15.MeasureItem, MarkerStyleTansducer16.MeasureItem

        Try

            ' Set the height and width of an item in the ComboBox
            e.ItemHeight = ImageList1.ImageSize.Height
            e.ItemWidth = ImageList1.ImageSize.Width
        Catch exp As Exception
            FormMain.LogExceptionInfo(exp)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a display name into each of the sixteen transducer labels. Slot i (1-based) uses
    ''' entry i - 1 of FormMain.Common.TransducerList when one exists, and "Transducer" &amp; i
    ''' otherwise. Transducers beyond the sixteenth are ignored. TransducerLabelList must already
    ''' hold the sixteen labels, which InitSettingsScreens ensures by building the lists first.
    ''' </summary>
    Public Sub InitTransducerName()
        Try
            Dim transduername As String

            For i As Integer = 1 To 16

                If i <= FormMain.Common.TransducerList.Count Then

                    ' Under VB string comparison a site name of Nothing also equals "", so only a
                    ' non-empty site produces the "name@site" form.
                    If Not FormMain.Common.TransducerList.Item(i - 1).SiteName = "" Then
                        transduername = FormMain.Common.TransducerList.Item(i - 1).TransducerName & "@" & FormMain.Common.TransducerList.Item(i - 1).SiteName
                    Else
                        transduername = FormMain.Common.TransducerList.Item(i - 1).TransducerName
                    End If
                    ' Names longer than 20 characters keep their first 17 characters plus "...",
                    ' which is exactly 20. For example, a 25-character "name@site" shows 17
                    ' characters and the ellipsis. A name of exactly 20 characters is shown
                    ' unchanged.
                    If transduername.Length > 20 Then

                        Me.TransducerLabelList.Item(i - 1).Text = transduername.Substring(0, 17) & "..."

                    Else
                        Me.TransducerLabelList.Item(i - 1).Text = transduername
                    End If

                Else

                    ' Fallback label for slots with no transducer entry, for example
                    ' "Transducer12" when the list holds fewer than 12 entries.
                    Me.TransducerLabelList.Item(i - 1).Text = "Transducer" & i.ToString

                End If

            Next i

        Catch exp As Exception
            FormMain.LogExceptionInfo(exp)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the label list in order, so index n holds LabelTransducer(n+1). InitTransducerName
    ''' relies on this order. Clearing first keeps repeated calls from appending a second set of
    ''' sixteen.
    ''' </summary>
    Public Sub UpdateTransducerLabelList()
        Try
            Me.TransducerLabelList.Clear()
            Me.TransducerLabelList.Add(Me.LabelTransducer1)
            Me.TransducerLabelList.Add(Me.LabelTransducer2)
            Me.TransducerLabelList.Add(Me.LabelTransducer3)
            Me.TransducerLabelList.Add(Me.LabelTransducer4)
            Me.TransducerLabelList.Add(Me.LabelTransducer5)
            Me.TransducerLabelList.Add(Me.LabelTransducer6)
            Me.TransducerLabelList.Add(Me.LabelTransducer7)
            Me.TransducerLabelList.Add(Me.LabelTransducer8)
            Me.TransducerLabelList.Add(Me.LabelTransducer9)
            Me.TransducerLabelList.Add(Me.LabelTransducer10)
            Me.TransducerLabelList.Add(Me.LabelTransducer11)
            Me.TransducerLabelList.Add(Me.LabelTransducer12)
            Me.TransducerLabelList.Add(Me.LabelTransducer13)
            Me.TransducerLabelList.Add(Me.LabelTransducer14)
            Me.TransducerLabelList.Add(Me.LabelTransducer15)
            Me.TransducerLabelList.Add(Me.LabelTransducer16)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same rebuild for the line-style combo boxes. SetChannelProperty maps list index n (or n + 8)
    ''' to a preview channel through this order.
    ''' </summary>
    Public Sub UpdateTransducerLineStyleComboBoxList()
        Try
            Me.TransducerLineStyleComboBoxList.Clear()
            Me.TransducerLineStyleComboBoxList.Add(Me.LineStyleTansducer1)
            Me.TransducerLineStyleComboBoxList.Add(Me.LineStyleTansducer2)
            Me.TransducerLineStyleComboBoxList.Add(Me.LineStyleTansducer3)
            Me.TransducerLineStyleComboBoxList.Add(Me.LineStyleTansducer4)
            Me.TransducerLineStyleComboBoxList.Add(Me.LineStyleTansducer5)
            Me.TransducerLineStyleComboBoxList.Add(Me.LineStyleTansducer6)
            Me.TransducerLineStyleComboBoxList.Add(Me.LineStyleTansducer7)
            Me.TransducerLineStyleComboBoxList.Add(Me.LineStyleTansducer8)
            Me.TransducerLineStyleComboBoxList.Add(Me.LineStyleTansducer9)
            Me.TransducerLineStyleComboBoxList.Add(Me.LineStyleTansducer10)
            Me.TransducerLineStyleComboBoxList.Add(Me.LineStyleTansducer11)
            Me.TransducerLineStyleComboBoxList.Add(Me.LineStyleTansducer12)
            Me.TransducerLineStyleComboBoxList.Add(Me.LineStyleTansducer13)
            Me.TransducerLineStyleComboBoxList.Add(Me.LineStyleTansducer14)
            Me.TransducerLineStyleComboBoxList.Add(Me.LineStyleTansducer15)
            Me.TransducerLineStyleComboBoxList.Add(Me.LineStyleTansducer16)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same rebuild for the marker-style combo boxes. InitSettingsScreens also loops over this list
    ''' to fill their items.
    ''' </summary>
    Public Sub UpdateTransducerMarkerStyleComboBoxList()
        Try
            Me.TransducerMarkerStyleComboBoxList.Clear()
            Me.TransducerMarkerStyleComboBoxList.Add(Me.MarkerStyleTansducer1)
            Me.TransducerMarkerStyleComboBoxList.Add(Me.MarkerStyleTansducer2)
            Me.TransducerMarkerStyleComboBoxList.Add(Me.MarkerStyleTansducer3)
            Me.TransducerMarkerStyleComboBoxList.Add(Me.MarkerStyleTansducer4)
            Me.TransducerMarkerStyleComboBoxList.Add(Me.MarkerStyleTansducer5)
            Me.TransducerMarkerStyleComboBoxList.Add(Me.MarkerStyleTansducer6)
            Me.TransducerMarkerStyleComboBoxList.Add(Me.MarkerStyleTansducer7)
            Me.TransducerMarkerStyleComboBoxList.Add(Me.MarkerStyleTansducer8)
            Me.TransducerMarkerStyleComboBoxList.Add(Me.MarkerStyleTansducer9)
            Me.TransducerMarkerStyleComboBoxList.Add(Me.MarkerStyleTansducer10)
            Me.TransducerMarkerStyleComboBoxList.Add(Me.MarkerStyleTansducer11)
            Me.TransducerMarkerStyleComboBoxList.Add(Me.MarkerStyleTansducer12)
            Me.TransducerMarkerStyleComboBoxList.Add(Me.MarkerStyleTansducer13)
            Me.TransducerMarkerStyleComboBoxList.Add(Me.MarkerStyleTansducer14)
            Me.TransducerMarkerStyleComboBoxList.Add(Me.MarkerStyleTansducer15)
            Me.TransducerMarkerStyleComboBoxList.Add(Me.MarkerStyleTansducer16)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same rebuild for the color combo boxes. SetChannelProperty reads SelectedColor from these by
    ''' index.
    ''' </summary>
    Public Sub UpdateTransducerColorComboBoxList()
        Try
            Me.TransducerColorComboBoxList.Clear()
            Me.TransducerColorComboBoxList.Add(Me.ColorTansducer1)
            Me.TransducerColorComboBoxList.Add(Me.ColorTansducer2)
            Me.TransducerColorComboBoxList.Add(Me.ColorTansducer3)
            Me.TransducerColorComboBoxList.Add(Me.ColorTansducer4)
            Me.TransducerColorComboBoxList.Add(Me.ColorTansducer5)
            Me.TransducerColorComboBoxList.Add(Me.ColorTansducer6)
            Me.TransducerColorComboBoxList.Add(Me.ColorTansducer7)
            Me.TransducerColorComboBoxList.Add(Me.ColorTansducer8)
            Me.TransducerColorComboBoxList.Add(Me.ColorTansducer9)
            Me.TransducerColorComboBoxList.Add(Me.ColorTansducer10)
            Me.TransducerColorComboBoxList.Add(Me.ColorTansducer11)
            Me.TransducerColorComboBoxList.Add(Me.ColorTansducer12)
            Me.TransducerColorComboBoxList.Add(Me.ColorTansducer13)
            Me.TransducerColorComboBoxList.Add(Me.ColorTansducer14)
            Me.TransducerColorComboBoxList.Add(Me.ColorTansducer15)
            Me.TransducerColorComboBoxList.Add(Me.ColorTansducer16)
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Cancel closes the form without any save step in this handler.
    ''' </summary>
    Private Sub ButtonCancel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonCancel.MouseClick

        Me.Close()

    End Sub

    ''' <summary>
    ''' Entry point for preparing the screen, and its step order matters. The control lists are
    ''' built first because InitTransducerName and the marker loop index into them. Strings and
    ''' names are loaded next. The marker combo boxes then receive one item per image before
    ''' InitSettings and InitTransducerProperty run. Any exception is logged and the remaining steps
    ''' are skipped.
    ''' </summary>
    Public Sub InitSettingsScreens()

        Try
            '*******initialisation of controls  list to enable accessing of controls from a list********
            InitAllControlListList()


            '***initialisation of lables with the text strings depending upon the language selected ****

            LoadStringFromStringTable()


            '***		To initialise the transducer names into the labels  **********

            InitTransducerName()

            ' A VB array bound is the upper index, so Count - 1 gives exactly Count slots. With 10
            ' images the items are "Item 0" to "Item 9". The texts are placeholders, since
            ' DrawItem shows only the image at the same index.
            Dim comboBoxItems(Me.ImageList1.Images.Count - 1) As String

            For i As Integer = 0 To Me.ImageList1.Images.Count - 1

                comboBoxItems(i) = "Item " & i.ToString

            Next

            ' Clearing before AddRange keeps a second call from doubling each combo's items.
            For i As Integer = 0 To TransducerMarkerStyleComboBoxList.Count - 1

                TransducerMarkerStyleComboBoxList.Item(i).Items.Clear()

                TransducerMarkerStyleComboBoxList.Item(i).Items.AddRange(comboBoxItems)

                ' Shows every marker image in the drop-down without scrolling. WinForms rejects
                ' values outside 1 to 100, so an empty image list raises an exception here, which
                ' is logged and skips the later setup calls.
                TransducerMarkerStyleComboBoxList.Item(i).MaxDropDownItems = Me.ImageList1.Images.Count


            Next

            '***********************************************************************************************
            '						Initialising graph settings screen 
            '***********************************************************************************************

            InitSettings()

            InitTransducerProperty()
        Catch exp As Exception
            FormMain.LogExceptionInfo(exp)

        End Try
    End Sub
    ''' <summary>
    ''' Builds all four control lists. Each builder clears its list first, so calling this again
    ''' does not grow them.
    ''' </summary>
    Public Sub InitAllControlListList()
        Try
            UpdateTransducerLabelList()
            UpdateTransducerLineStyleComboBoxList()
            UpdateTransducerMarkerStyleComboBoxList()
            UpdateTransducerColorComboBoxList()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Apply-to-all handler for the three background checkboxes. By MouseUp the click has already
    ''' toggled Checked, so only a check (not an uncheck) copies settings. The source tab is chosen
    ''' by the tab control's selected position matched against each page's TabIndex, not by which
    ''' checkbox was clicked. Setting a box's Checked in code raises no MouseUp, so the handler does
    ''' not re-enter itself.
    ''' </summary>
    Private Sub CheckBoxBGcolor_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxLevelApplyToAllGraph.MouseUp, CheckBoxTemperatureApplyToAllGraph.MouseUp, CheckBoxConductivityApplyToAllGraph.MouseUp
        Dim CheckBoxBGcolor As CheckBox = DirectCast(sender, CheckBox)

        Try
            If CheckBoxBGcolor.Checked Then
                ' Raised while copying so the CheckedChanged, SelectedIndexChanged and
                ' ColorChanged handlers below, fired by these assignments, do not uncheck the
                ' apply-to-all boxes this method is setting.
                SettingChanged = True
                Select Case MindteckTabControl1.SelectedIndex

                    ' Copies the pressure tab's solid/gradient choice, solid color, gradient
                    ' direction, and start and end colors to the temperature and conductivity
                    ' tabs, then checks their apply-to-all boxes so all three show the shared
                    ' state.
                    Case PressureTab.TabIndex

                        RadioButtonTemperatureBGSolid.Checked = RadioButtonLevelBGSolid.Checked
                        RadioButtonConductivityBGSolid.Checked = RadioButtonLevelBGSolid.Checked

                        RadioButtonConductivityBGGradient.Checked = RadioButtonLevelBGGradient.Checked
                        RadioButtonTemperatureBGGradient.Checked = RadioButtonLevelBGGradient.Checked

                        TemperatureBGSolidColor.SelectedColor = PressureBGSolidColor.SelectedColor
                        ConductivityBGSolidColor.SelectedColor = PressureBGSolidColor.SelectedColor

                        TemperatureBGGradientDirection.SelectedIndex = PressureBGGradientDirection.SelectedIndex
                        ConductivityBGGradientDirection.SelectedIndex = PressureBGGradientDirection.SelectedIndex

                        TemperatureBGGradientStartColor.SelectedColor = PressureBGGradientStartColor.SelectedColor
                        ConductivityBGGradientStartColor.SelectedColor = PressureBGGradientStartColor.SelectedColor

                        TemperatureBGGradientEndColor.SelectedColor = PressureBGGradientEndcolor.SelectedColor
                        ConductivityBGGradientEndColor.SelectedColor = PressureBGGradientEndcolor.SelectedColor

                        CheckBoxTemperatureApplyToAllGraph.Checked = True
                        CheckBoxConductivityApplyToAllGraph.Checked = True
                    ' Same copy with the temperature tab as the source and the pressure and
                    ' conductivity tabs as targets.
                    Case TemperatureTab.TabIndex

                        RadioButtonLevelBGSolid.Checked = RadioButtonTemperatureBGSolid.Checked
                        RadioButtonConductivityBGSolid.Checked = RadioButtonTemperatureBGSolid.Checked

                        RadioButtonLevelBGGradient.Checked = RadioButtonTemperatureBGGradient.Checked
                        RadioButtonConductivityBGGradient.Checked = RadioButtonTemperatureBGGradient.Checked

                        PressureBGSolidColor.SelectedColor = TemperatureBGSolidColor.SelectedColor
                        ConductivityBGSolidColor.SelectedColor = TemperatureBGSolidColor.SelectedColor

                        PressureBGGradientDirection.SelectedIndex = TemperatureBGGradientDirection.SelectedIndex
                        ConductivityBGGradientDirection.SelectedIndex = TemperatureBGGradientDirection.SelectedIndex

                        PressureBGGradientStartColor.SelectedColor = TemperatureBGGradientStartColor.SelectedColor
                        ConductivityBGGradientStartColor.SelectedColor = TemperatureBGGradientStartColor.SelectedColor

                        PressureBGGradientEndcolor.SelectedColor = TemperatureBGGradientEndColor.SelectedColor
                        ConductivityBGGradientEndColor.SelectedColor = TemperatureBGGradientEndColor.SelectedColor

                        CheckBoxLevelApplyToAllGraph.Checked = True
                        CheckBoxConductivityApplyToAllGraph.Checked = True
                    ' Same copy with the conductivity tab as the source and the pressure and
                    ' temperature tabs as targets.
                    Case ConductivityTab.TabIndex
                        RadioButtonLevelBGSolid.Checked = RadioButtonConductivityBGSolid.Checked
                        RadioButtonTemperatureBGSolid.Checked = RadioButtonConductivityBGSolid.Checked
                        RadioButtonLevelBGGradient.Checked = RadioButtonConductivityBGGradient.Checked
                        RadioButtonTemperatureBGGradient.Checked = RadioButtonConductivityBGGradient.Checked


                        PressureBGSolidColor.SelectedColor = ConductivityBGSolidColor.SelectedColor
                        TemperatureBGSolidColor.SelectedColor = ConductivityBGSolidColor.SelectedColor

                        PressureBGGradientDirection.SelectedIndex = ConductivityBGGradientDirection.SelectedIndex
                        TemperatureBGGradientDirection.SelectedIndex = ConductivityBGGradientDirection.SelectedIndex

                        PressureBGGradientStartColor.SelectedColor = ConductivityBGGradientStartColor.SelectedColor
                        TemperatureBGGradientStartColor.SelectedColor = ConductivityBGGradientStartColor.SelectedColor

                        PressureBGGradientEndcolor.SelectedColor = ConductivityBGGradientEndColor.SelectedColor
                        TemperatureBGGradientEndColor.SelectedColor = ConductivityBGGradientEndColor.SelectedColor

                        CheckBoxLevelApplyToAllGraph.Checked = True
                        CheckBoxTemperatureApplyToAllGraph.Checked = True
                End Select
                ' Lowered again so later edits made by the user count as individual changes.
                SettingChanged = False
            End If

        Catch exp As Exception
            FormMain.LogExceptionInfo(exp)

        End Try
    End Sub

    ''' <summary>
    ''' Any change to a solid/gradient radio button breaks the shared background, so all three
    ''' apply-to-all boxes are cleared. Switching a pair raises this once for the button turned off
    ''' and once for the one turned on. Changes made during the apply-to-all copy are ignored
    ''' through SettingChanged.
    ''' </summary>
    Private Sub RadioButtonBGSolid_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonLevelBGGradient.CheckedChanged, RadioButtonLevelBGSolid.CheckedChanged, RadioButtonTemperatureBGGradient.CheckedChanged, RadioButtonTemperatureBGSolid.CheckedChanged, RadioButtonConductivityBGGradient.CheckedChanged, RadioButtonConductivityBGSolid.CheckedChanged
        Try
            If Not SettingChanged Then

                Me.CheckBoxLevelApplyToAllGraph.Checked = False
                Me.CheckBoxTemperatureApplyToAllGraph.Checked = False
                Me.CheckBoxConductivityApplyToAllGraph.Checked = False
            End If
        Catch exp As Exception
            FormMain.LogExceptionInfo(exp)

        End Try

    End Sub

    ''' <summary>
    ''' Same rule for the three gradient-direction selectors: a user change clears every
    ''' apply-to-all box.
    ''' </summary>
    Private Sub BGGradientDirection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PressureBGGradientDirection.SelectedIndexChanged, TemperatureBGGradientDirection.SelectedIndexChanged, ConductivityBGGradientDirection.SelectedIndexChanged
        Try
            If Not SettingChanged Then

                Me.CheckBoxLevelApplyToAllGraph.Checked = False
                Me.CheckBoxTemperatureApplyToAllGraph.Checked = False
                Me.CheckBoxConductivityApplyToAllGraph.Checked = False
            End If
        Catch exp As Exception
            FormMain.LogExceptionInfo(exp)

        End Try

    End Sub
    ''' <summary>
    ''' Same rule for clicks on the conductivity gradient start color picker, the one color picker
    ''' not in the shared click handler below.
    ''' </summary>
    Private Sub ConductivityBGGradientStartColor_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ConductivityBGGradientStartColor.MouseClick
        Try
            If Not SettingChanged Then

                Me.CheckBoxLevelApplyToAllGraph.Checked = False
                Me.CheckBoxTemperatureApplyToAllGraph.Checked = False
                Me.CheckBoxConductivityApplyToAllGraph.Checked = False
            End If
        Catch exp As Exception
            FormMain.LogExceptionInfo(exp)

        End Try

    End Sub
    ''' <summary>
    ''' Same rule for color changes from all nine background color pickers, whether a solid, start
    ''' or end color.
    ''' </summary>
    Private Sub BGColor_ColorChanged(ByVal sender As Object, ByVal e As ColorComboTestApp.ColorChangeArgs) Handles ConductivityBGGradientEndColor.ColorChanged, ConductivityBGGradientStartColor.ColorChanged, ConductivityBGSolidColor.ColorChanged, PressureBGGradientEndcolor.ColorChanged, PressureBGGradientStartColor.ColorChanged, PressureBGSolidColor.ColorChanged, TemperatureBGGradientEndColor.ColorChanged, TemperatureBGGradientStartColor.ColorChanged, TemperatureBGSolidColor.ColorChanged
        Try
            If Not SettingChanged Then

                Me.CheckBoxLevelApplyToAllGraph.Checked = False
                Me.CheckBoxTemperatureApplyToAllGraph.Checked = False
                Me.CheckBoxConductivityApplyToAllGraph.Checked = False
            End If
        Catch exp As Exception
            FormMain.LogExceptionInfo(exp)

        End Try

    End Sub
    ''' <summary>
    ''' Same rule on a mouse click on the other eight color pickers. Opening a picker clears the
    ''' boxes even if no new color is then chosen.
    ''' </summary>
    Private Sub BGColor_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ConductivityBGGradientEndColor.MouseClick, ConductivityBGSolidColor.MouseClick, PressureBGGradientEndcolor.MouseClick, PressureBGGradientStartColor.MouseClick, PressureBGSolidColor.MouseClick, TemperatureBGGradientEndColor.MouseClick, TemperatureBGGradientStartColor.MouseClick, TemperatureBGSolidColor.MouseClick
        Try
            If Not SettingChanged Then

                Me.CheckBoxLevelApplyToAllGraph.Checked = False
                Me.CheckBoxTemperatureApplyToAllGraph.Checked = False
                Me.CheckBoxConductivityApplyToAllGraph.Checked = False
            End If
        Catch exp As Exception
            FormMain.LogExceptionInfo(exp)

        End Try


    End Sub

    ''' <summary>
    ''' Fills every caption on the form from LangDef.LoadString by resource key. The same keys
    ''' (title, min scale, span, grid line, scale type, log, linear, solid, gradient, start and end
    ''' color) are reused for each tab and for the x axis. If a lookup throws, the exception is
    ''' logged and the captions after it keep their designer text.
    ''' </summary>
    Public Sub LoadStringFromStringTable()
        Try
            '****************************************** Level setting tab ********************************************************
            PressureTab.Text = LangDef.LoadString("GraphSettingsLevelTabTxt")
            TemperatureTab.Text = LangDef.LoadString("GraphSettingsTemperatureTabTxt")
            ConductivityTab.Text = LangDef.LoadString("GraphSettingsConductivityTabTxt")

            IxriniaGroupBoxYAxis.GroupTitle = LangDef.LoadString("Y-AxisTxt")
            IxriniaGroupBoxBackGroundColor.GroupTitle = LangDef.LoadString("BackgroundColorTxt")
            IxriniaGroupBoxXAxis.GroupTitle = LangDef.LoadString("X-AxisTxt")

            '********** Level y axis

            LabelLevelYAxisTitle.Text = LangDef.LoadString("TitleTxt")
            LabelLevelYAxisMinScale.Text = LangDef.LoadString("MinScaleTxt")
            LabelLevelYAxisSpan.Text = LangDef.LoadString("SpanTxt")
            CheckboxLevelYAxisGridLine.Text = LangDef.LoadString("GridLineVisibleTxt")
            LabelLevelYAxisScaleType.Text = LangDef.LoadString("ScaleTypeTxt")
            RadioButtonlevelYAxisLog10.Text = LangDef.LoadString("LogTxt")
            RadioButtonLevelYAxisLinear.Text = LangDef.LoadString("LinearTxt")

            '********** Level background**********************************

            RadioButtonLevelBGSolid.Text = LangDef.LoadString("SolidTxt")
            RadioButtonLevelBGGradient.Text = LangDef.LoadString("GradientTxt")
            LabelLevelBGStartColor.Text = LangDef.LoadString("StartColorTxt")
            LabelLevelBGEndColor.Text = LangDef.LoadString("EndColor")
            CheckBoxLevelApplyToAllGraph.Text = LangDef.LoadString("ApplyToAllGraphTxt")

            '****************************************** Temperature setting tab ********************************************************

            LabelTemperatureYAxisTitle.Text = LangDef.LoadString("TitleTxt")
            LabelTemperatureYaxisMinScale.Text = LangDef.LoadString("MinScaleTxt")
            LabelTemperatureYAxisSpan.Text = LangDef.LoadString("SpanTxt")
            CheckboxTemperatureYAxisGridLine.Text = LangDef.LoadString("GridLineVisibleTxt")
            LabelTemperatureYaxisScaleType.Text = LangDef.LoadString("ScaleTypeTxt")
            RadioButtonTemperatureYAxisLog10.Text = LangDef.LoadString("LogTxt")
            RadioButtonTemperatureYAxisLinear.Text = LangDef.LoadString("LinearTxt")

            '********** Temperature background**********************************

            RadioButtonTemperatureBGSolid.Text = LangDef.LoadString("SolidTxt")
            RadioButtonTemperatureBGGradient.Text = LangDef.LoadString("GradientTxt")
            LabelTemperatureBGStartColor.Text = LangDef.LoadString("StartColorTxt")
            LabelTemperatureBGEndColor.Text = LangDef.LoadString("EndColor")
            CheckBoxTemperatureApplyToAllGraph.Text = LangDef.LoadString("ApplyToAllGraphTxt")

            '****************************************** Condictivity setting tab ********************************************************
            LabelCondictivityYAxisTitle.Text = LangDef.LoadString("TitleTxt")
            LabelCondictivityYaxisMinScale.Text = LangDef.LoadString("MinScaleTxt")
            LabelConductivityYAxisSpan.Text = LangDef.LoadString("SpanTxt")
            CheckboxConductivityYAxisGridLine.Text = LangDef.LoadString("GridLineVisibleTxt")
            LabelCondictivityYaxisScaleType.Text = LangDef.LoadString("ScaleTypeTxt")
            RadioButtonConductivityYAxisLog10.Text = LangDef.LoadString("LogTxt")
            RadioButtonConductivityYAxisLinear.Text = LangDef.LoadString("LinearTxt")

            '********** Condictivity background**********************************

            RadioButtonConductivityBGSolid.Text = LangDef.LoadString("SolidTxt")
            RadioButtonConductivityBGGradient.Text = LangDef.LoadString("GradientTxt")
            LabelCondictivityBGStartColor.Text = LangDef.LoadString("StartColorTxt")
            LabelCondictivityBGEndColor.Text = LangDef.LoadString("EndColor")
            CheckBoxConductivityApplyToAllGraph.Text = LangDef.LoadString("ApplyToAllGraphTxt")

            ' ***********************************x axis             	
            LabelXAxisTitle.Text = LangDef.LoadString("TitleTxt")
            LabelXAxisMinScale.Text = LangDef.LoadString("MinScaleTxt")
            LabelXAxisSpan.Text = LangDef.LoadString("SpanTxt")
            CheckboxXAxisGridLine.Text = LangDef.LoadString("GridLineVisibleTxt")
            LabelXaxisScaleType.Text = LangDef.LoadString("ScaleTypeTxt")
            RadioButtonXAxisLog10.Text = LangDef.LoadString("LogTxt")
            RadioButtonXAxisLinear.Text = LangDef.LoadString("LinearTxt")


            ' *******************************************Transducer setting *************************

            LabelLineStyle.Text = LangDef.LoadString("LineStyleTxt")
            LabelMarkerStyle.Text = LangDef.LoadString("MarkerStyleTxt")
            ButtonSave.Text = LangDef.LoadString("Save")
            ButtonPreview.Text = LangDef.LoadString("PreviewTxt")
        Catch exp As Exception
            FormMain.LogExceptionInfo(exp)

        End Try
    End Sub
    ''' <summary>
    ''' Closes the settings view from its close picture. It clears the main container, resets the
    ''' tab view image to index 0, and returns to the home screen. If the current screen type is not
    ''' the graph screen, the type becomes Home_Screen and the list-view button is set from the
    ''' transducer count. ShowHomeScreen and ManageViewAndGraphButton then run in every case.
    ''' </summary>
    Private Sub PictureBoxClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxClose.Click
        Try
            FormMainContainer.ClearContainer()

            'Reset the backColorFrompicturebox
            FormMain.SetTabViewBackImage(0)
            If FormMain.eScreenType <> FormMain.ScreenType.Graph_Screen Then

                FormMain.eScreenType = FormMain.ScreenType.Home_Screen

                ' With 0 transducers the button is left as it was. With 1 to 4 it is enabled, and
                ' with more than 4 (for example 5) it is disabled.
                If Not FormMain.Common.TransducerList.Count = 0 Then
                    If FormMain.Common.TransducerList.Count > 4 Then


                        FormMain.ButtonListView.Enabled = False
                    Else
                        FormMain.ButtonListView.Enabled = True
                    End If
                End If
            End If
            FormMain.ShowHomeScreen()
            FormMain.ManageViewAndGraphButton()

        Catch exp As Exception
            FormMain.LogExceptionInfo(exp)

        End Try

    End Sub

End Class
