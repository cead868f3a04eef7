' Picks and records a screen resolution, and rescales WinForms control trees to a new size.
' InitDisplaySettings must run first: it fills the shared m_stcDisplayInfo with the primary
' screen's bounds, which AdjustDisplaySettings and RestoreDisplaySettings then compare against and
' overwrite. Only SetResolution calls ChangeDisplaySettings through the user32 declarations. The
' rescaling routines walk a ControlCollection recursively, multiplying each control's location,
' size and font by width and height factors. DisplayControlSettings and
' MainContainerDisplaySettings scale from a baseline stored once per control handle in lists on
' FormMain, found through FindID and the module field value; the other two scale whatever values
' the control currently has.
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Reflection

Public Module DisplaySettings
    ''' <summary>
    ''' Target resolution for AdjustDisplaySettings. An exact 1024 x 768 mode is taken when it is
    ''' enumerated; otherwise these values act as the lower bounds for the width and height of the
    ''' fallback choice.
    ''' </summary>
    Public Const MIN_SCREEN_WIDTH = 1024
    Public Const MIN_SCREEN_HEIGHT = 768

    ''' <summary>
    ''' Shared record of the resolution. The startup fields are written only by InitDisplaySettings,
    ''' while the changed fields track the size last chosen by AdjustDisplaySettings or put back by
    ''' RestoreDisplaySettings.
    ''' </summary>
    Public Structure DisplayInfo
        Dim nScreenWidthAtStartup As Integer
        Dim nScreenHeightAtStartup As Integer
        Dim nChangedScreenWidth As Integer
        Dim nChangedScreenHeight As Integer
        ''' <summary>
        ''' Filled from the current mode's colour depth each time AdjustDisplaySettings runs.
        ''' </summary>
        Dim nBitPerPixelAtStartup As Integer
    End Structure

    ''' <summary>
    ''' Module-level, so its values persist between the Init, Adjust and Restore calls for the life
    ''' of the process; before InitDisplaySettings runs, every field is zero.
    ''' </summary>
    Private m_stcDisplayInfo As New DisplayInfo

    ''' <summary>
    ''' Handle of the control being processed. FindID compares against it, so it must be set just
    ''' before each List.Find call. A recursive call later overwrites it, which does no harm because
    ''' Find has already returned by then.
    ''' </summary>
    Private value As IntPtr
    ' User32 constants
    Private Const DM_BITSPERPEL As Integer = &H40000
    ''' <summary>
    ''' Flags for DEVMODE.dmFields that tell ChangeDisplaySettings which members to apply. Both
    ''' routines OR the three flags together so that width, height and depth are all honoured.
    ''' </summary>
    Private Const DM_PELSWIDTH As Integer = &H80000
    Private Const DM_PELSHEIGHT As Integer = &H100000
    ''' <summary>
    ''' ChangeDisplaySettings returns zero on success and other codes for restart-needed or failure
    ''' cases, so SetResolution tests for this exact value.
    ''' </summary>
    Private Const DISP_CHANGE_SUCCESSFUL As Integer = 0

    ''' <summary>
    ''' Matches the native POINTL layout of two 32-bit integers, 8 bytes in all, so it spans the
    ''' same bytes as the four Short printer fields in DEVMODE_union1.
    ''' </summary>
    Private Structure POINTL
        Public x As Integer
        Public y As Integer
    End Structure


    ''' <summary>
    ''' Managed mirror of the Win32 DEVMODE. Field order and sizes must match the native layout,
    ''' because the struct is passed by reference to user32 and dmSize is taken from Marshal.SizeOf.
    ''' CharSet.Auto pairs with the Auto declarations so that the string width and the chosen API
    ''' variant agree.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
Private Structure DEVMODE

        Private Const CCDEVICENAME As Integer = 32
        Private Const CCFORMNAME As Integer = 32

        ''' <summary>
        ''' ByValTStr with SizeConst 32 marshals an inline fixed buffer of 32 characters rather than
        ''' a pointer, as the native struct expects.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=CCDEVICENAME)> _
        Public dmDeviceName As String

        Public dmSpecVersion As Short
        Public dmDriverVersion As Short
        Public dmSize As Short
        Public dmDriverExtra As Short
        Public dmFields As Integer
        ''' <summary>
        ''' In the native struct, the printer and display members share these 8 bytes; the explicit
        ''' layout below reproduces that overlap.
        ''' </summary>
        Public u1 As DEVMODE_union1
        Public dmScale As Short
        Public dmCopies As Short
        Public dmDefaultSource As Short
        Public dmPrintQuality As Short
        Public dmColor As Short
        Public dmDuplex As Short
        Public dmYResolution As Short
        Public dmTTOption As Short
        Public dmCollate As Short

        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=CCFORMNAME)> _
        Public dmFormName As String

        ''' <summary>
        ''' Keeps the 16-bit slot ahead of dmBitsPerPel so that the following members line up with
        ''' the native struct.
        ''' </summary>
        Public dmUnusedPadding As Short
        Public dmBitsPerPel As Short
        Public dmPelsWidth As Integer
        Public dmPelsHeight As Integer
        Public u2 As DEVMODE_union2
        Public dmDisplayFrequency As Integer
        Public dmICMMethod As Integer
        Public dmICMIntent As Integer
        Public dmMediaType As Integer
        Public dmDitherType As Integer
        Public dmReserved1 As Integer
        Public dmReserved2 As Integer
        Public dmPanningWidth As Integer
        Public dmPanningHeight As Integer
    End Structure
    ''' <summary>
    ''' Explicit offsets reproduce the native union: the four Short printer fields fill bytes 0 to
    ''' 7, and dmPosition spans the same 8 bytes.
    ''' </summary>
    <StructLayout(LayoutKind.Explicit)> _
    Private Structure DEVMODE_union1

        <FieldOffset(0)> _
        Public dmOrientation As Short
        <FieldOffset(2)> _
        Public dmPaperSize As Short
        <FieldOffset(4)> _
        Public dmPaperLength As Short
        <FieldOffset(6)> _
        Public dmPaperWidth As Short
        <FieldOffset(0)> _
        Public dmPosition As POINTL
    End Structure
    ''' <summary>
    ''' Both members sit at offset 0, so writing one overwrites the other, as in the native 4-byte
    ''' union.
    ''' </summary>
    <StructLayout(LayoutKind.Explicit)> _
    Private Structure DEVMODE_union2
        <FieldOffset(0)> _
        Public dmDisplayFlags As Integer
        <FieldOffset(0)> _
        Public dmNup As Integer
    End Structure


    ''' <summary>
    ''' Passing Nothing as the device name enumerates the current display device. A mode index of -1
    ''' asks for the current settings, and indexes from 0 upward walk the supported modes until the
    ''' call returns False.
    ''' </summary>
    Private Declare Auto Function EnumDisplaySettings Lib "user32.dll" _
        Alias "EnumDisplaySettings" _
        (ByVal lpszDeviceName As String, _
        ByVal iModeNum As Integer, _
        ByRef lpDevMode As DEVMODE) As Boolean

    ''' <summary>
    ''' Flags of 0 change the mode for the current session only, without writing the registry.
    ''' </summary>
    Private Declare Auto Function ChangeDisplaySettings Lib "user32.dll" _
        Alias "ChangeDisplaySettings" _
        (ByRef lpDevMode As DEVMODE, _
        ByVal dwFlags As Integer) As Integer

    ''' <summary>
    ''' Applies a mode to the default display. Mode 0 fills a fully populated DEVMODE as a template,
    ''' and only the width, height and depth flagged in dmFields are overwritten before the struct
    ''' goes to ChangeDisplaySettings. Returns False if the enumeration fails or if the change code
    ''' is anything but success; the result is not recorded in m_stcDisplayInfo.
    ''' </summary>
    Public Function SetResolution(ByVal Width As Integer, ByVal Height As Integer, ByVal BitsPerPixel As Short) As Boolean

        Dim stcDevMode As New DEVMODE
        ' dmSize must be set before the call, because user32 reads it to learn which version of
        ' the structure it was given.
        stcDevMode.dmSize = CShort(Marshal.SizeOf(stcDevMode))
        If Not EnumDisplaySettings(Nothing, 0, stcDevMode) Then
            Return False
        End If
        ' Replaces whatever flags mode 0 reported, so that only these three members are applied.
        stcDevMode.dmFields = DM_BITSPERPEL Or DM_PELSWIDTH Or DM_PELSHEIGHT

        stcDevMode.dmPelsWidth = Width
        stcDevMode.dmPelsHeight = Height
        stcDevMode.dmBitsPerPel = BitsPerPixel
        If ChangeDisplaySettings(stcDevMode, 0) = DISP_CHANGE_SUCCESSFUL Then
            ' If the settings change succeeded, return true
            Return True
        Else
            ' The settings change was unsuccessful, return false
            Return False
        End If
    End Function

    ''' <summary>
    ''' Snapshots the primary screen bounds as both the startup and the current resolution. It must
    ''' run before AdjustDisplaySettings and RestoreDisplaySettings, whose comparisons otherwise
    ''' start from zeros. Any exception is logged through FormMain.
    ''' </summary>
    Public Sub InitDisplaySettings()
        Try
            m_stcDisplayInfo.nScreenWidthAtStartup = (Screen.PrimaryScreen.Bounds.Width)
            m_stcDisplayInfo.nScreenHeightAtStartup = (Screen.PrimaryScreen.Bounds.Height)

            m_stcDisplayInfo.nChangedScreenWidth = (Screen.PrimaryScreen.Bounds.Width)
            m_stcDisplayInfo.nChangedScreenHeight = (Screen.PrimaryScreen.Bounds.Height)
            Trace.WriteLine("PC Resolution at startup " + m_stcDisplayInfo.nScreenWidthAtStartup.ToString + " X " + m_stcDisplayInfo.nScreenHeightAtStartup.ToString)

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses a target resolution at the current colour depth, refresh rate and dmScale. An exact
    ''' 1024 x 768 mode wins; otherwise the narrowest stored mode at least 1024 wide with a height
    ''' of at least 768 is used. The choice is only written to m_stcDisplayInfo and traced, with no
    ''' display API call here. The result is bOk, which stays True on every path, including after a
    ''' logged exception.
    ''' </summary>
    Public Function AdjustDisplaySettings() As Boolean
        Dim bOk As Boolean = True
        Dim nBpp As Integer = 0
        Dim nFreq As Integer = 0
        Dim nScale As Integer = 0
        Dim nMode As Long
        Dim dwPelsWidth As Integer
        Dim dwPelsHeight As Integer
        Dim nIndex As Integer
        Dim stcCurrentMode As New DEVMODE
        Dim stcDevMode As New DEVMODE
        Try
            stcCurrentMode.dmSize = CShort(Marshal.SizeOf(stcCurrentMode))
            ' Index -1 reads the active mode, whose depth, frequency and scale become the filter
            ' for the enumeration below. The Boolean result is not checked.
            EnumDisplaySettings(Nothing, -1, stcCurrentMode)

            nBpp = stcCurrentMode.dmBitsPerPel
            nFreq = stcCurrentMode.dmDisplayFrequency
            nScale = stcCurrentMode.dmScale

            ' Defaults used when an exact match is found early; the fallback path overwrites both.
            dwPelsWidth = MIN_SCREEN_WIDTH
            dwPelsHeight = MIN_SCREEN_HEIGHT

            m_stcDisplayInfo.nBitPerPixelAtStartup = nBpp
            stcDevMode.dmFields = DM_BITSPERPEL Or _
                               DM_PELSWIDTH Or _
                               DM_PELSHEIGHT

            stcDevMode.dmDeviceName = ""
            stcDevMode.dmFormName = ""

            stcDevMode.dmSize = CShort(Marshal.SizeOf(stcDevMode))

            ' Let's go through the verrrrrry long list of possible display modes.
            nMode = 0
            Dim bRes1024Available As Boolean = False
            ' 51 rows of (width, height). The value 9999 marks an empty row, so after the
            ' ascending sort all unused rows sit at the end. nResIndex stops at 50, so at most 50
            ' modes are stored and row 50 keeps 9999.
            Dim dwResolution As Integer(,) = New Integer(50, 1) {}
            For nIndex = 0 To 50
                dwResolution(nIndex, 0) = 9999
                dwResolution(nIndex, 1) = 9999
            Next
            Dim nResIndex As Integer = 0
            ' nMode counts up from 0 until EnumDisplaySettings returns False, so every mode the
            ' driver lists is visited unless an exact match exits early.
            While EnumDisplaySettings(Nothing, nMode, stcDevMode)
                'Find the setting that's the best available match for our desired.

                If (stcDevMode.dmBitsPerPel = nBpp AndAlso _
                    stcDevMode.dmDisplayFrequency = nFreq AndAlso _
                    stcDevMode.dmScale = nScale) Then
                    ' An exact 1024 x 768 at the current depth, frequency and scale ends the
                    ' search; bRes1024Available then skips the sort and the fallback.
                    If stcDevMode.dmPelsWidth = MIN_SCREEN_WIDTH AndAlso stcDevMode.dmPelsHeight = MIN_SCREEN_HEIGHT Then
                        dwPelsWidth = MIN_SCREEN_WIDTH
                        dwPelsHeight = MIN_SCREEN_HEIGHT
                        bRes1024Available = True
                        Exit While
                    Else
                        ' Only the width is bounded here. Heights under 768 are still stored and
                        ' are rejected later in the selection loop; qualifying modes beyond the
                        ' fiftieth are dropped.
                        If stcDevMode.dmPelsWidth >= MIN_SCREEN_WIDTH AndAlso (nResIndex < 50) Then
                            dwResolution(nResIndex, 0) = stcDevMode.dmPelsWidth
                            dwResolution(nResIndex, 1) = stcDevMode.dmPelsHeight
                            nResIndex = nResIndex + 1
                            bRes1024Available = False
                        End If
                    End If
                End If
                nMode = nMode + 1
            End While

            If (bRes1024Available = False) Then
                Dim i As Integer
                Dim j As Integer = 0
                Dim dwWTemp As Integer = 0
                Dim dwHTemp As Integer = 0
                i = 0
                j = 0

                ' Each pass bubbles the largest remaining width to row i. The swap uses a strict
                ' greater-than, so rows of equal width keep their enumeration order, and each
                ' height moves with its width. Example: (1280,1024), (1152,864), 9999... sorts to
                ' (1152,864), (1280,1024), 9999...
                For i = 50 To 1 Step -1
                    For j = 0 To i - 1
                        If dwResolution(j, 0) > dwResolution(j + 1, 0) Then
                            dwWTemp = dwResolution(j + 1, 0)
                            dwHTemp = dwResolution(j + 1, 1)
                            dwResolution(j + 1, 0) = dwResolution(j, 0)
                            dwResolution(j + 1, 1) = dwResolution(j, 1)
                            dwResolution(j, 0) = dwWTemp
                            dwResolution(j, 1) = dwHTemp
                        End If
                    Next
                Next
                Dim dwResTemp As Integer = 0
                Dim dwResHTemp As Integer = 0
                ' Starts from the smallest stored width; a dwResHTemp of 9999 means that no height
                ' has qualified yet.
                dwResTemp = dwResolution(0, 0)
                dwResHTemp = 9999
                ' Scans only the rows sharing the smallest width that has a height of at least 768,
                ' and keeps the smallest such height. Example: rows (1280,1024), (1280,800),
                ' (1360,768) yield 1280 x 800. If no mode was stored, every row holds 9999 and
                ' that becomes the result.
                For i = 0 To 50
                    ' While no height is held, wider rows keep being examined, and a later match
                    ' also moves dwResTemp to that row's width. Example: sorted rows (1152,864),
                    ' (1280,1024) give 1152 x 864, and the scan stops at the 1280 row.
                    If dwResolution(i, 0) > dwResTemp AndAlso dwResHTemp < 9999 Then
                        Exit For
                    End If
                    If dwResolution(i, 1) >= MIN_SCREEN_HEIGHT AndAlso (dwResolution(i, 1) < dwResHTemp) Then
                        dwResHTemp = dwResolution(i, 1)
                        dwResTemp = dwResolution(i, 0)
                    End If
                Next
                dwPelsWidth = dwResTemp
                dwPelsHeight = dwResHTemp
            End If

            ' Compares the recorded size with the constants, not with the size chosen above. When
            ' the recorded size is already 1024 x 768, nothing is written, even if the chosen size
            ' differs.
            If m_stcDisplayInfo.nChangedScreenWidth <> MIN_SCREEN_WIDTH OrElse m_stcDisplayInfo.nChangedScreenHeight <> MIN_SCREEN_HEIGHT Then
                Trace.WriteLine("Try to set PC Resolution at  " + dwPelsWidth.ToString + " X " + dwPelsHeight.ToString)
                ' bOk is True here on every path, so this branch runs whenever the outer test
                ' passes.
                If bOk Then
                    m_stcDisplayInfo.nChangedScreenWidth = dwPelsWidth
                    m_stcDisplayInfo.nChangedScreenHeight = dwPelsHeight
                    Trace.WriteLine("PC Resolution changed at  " + dwPelsWidth.ToString + " X " + dwPelsHeight.ToString)
                End If
            End If

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
        Return bOk
    End Function

    ' Records the resolution at startup as the current one again.
    Public Function RestoreDisplaySettings() As Boolean
        Dim bOk As Boolean = True
        Try
            ' Acts only when the recorded size differs from the startup size, so a second call
            ' logs nothing. It writes the startup values back into the shared record and logs
            ' through FormMain.AddToLog; this code does not touch the screen mode itself.
            If m_stcDisplayInfo.nChangedScreenWidth <> m_stcDisplayInfo.nScreenWidthAtStartup OrElse m_stcDisplayInfo.nChangedScreenHeight <> m_stcDisplayInfo.nScreenHeightAtStartup Then
                FormMain.AddToLog("Try to restore PC Resolution at  " + m_stcDisplayInfo.nScreenWidthAtStartup.ToString + " X " + m_stcDisplayInfo.nScreenHeightAtStartup.ToString + " from " + m_stcDisplayInfo.nChangedScreenWidth.ToString + " X " + m_stcDisplayInfo.nChangedScreenHeight.ToString)
                If bOk Then
                    m_stcDisplayInfo.nChangedScreenWidth = m_stcDisplayInfo.nScreenWidthAtStartup
                    m_stcDisplayInfo.nChangedScreenHeight = m_stcDisplayInfo.nScreenHeightAtStartup
                    FormMain.AddToLog("PC Resolution restored at  " + m_stcDisplayInfo.nScreenWidthAtStartup.ToString + " X " + m_stcDisplayInfo.nScreenHeightAtStartup.ToString)
                End If
            End If

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
        Return bOk
    End Function

    ''' <summary>
    ''' Rescales a control tree on the main form from per-handle baselines kept in
    ''' FormMain.BaseLocationAndSize, so repeated calls with new factors never compound rounding.
    ''' The named transducer, grid and plot controls are skipped along with their children. Ordinary
    ''' controls get a floored location and size, plus a font scaled by the smaller factor and
    ''' FormMain.Common.m_DPIFactor; a few named panels get special sizing. Each child has its own
    ''' Try, so one failure is logged and the loop goes on.
    ''' </summary>
    Public Sub DisplayControlSettings(ByVal Coll As Control.ControlCollection, ByVal Wfactor As Double, ByVal Hfactor As Double)
        Dim childcontrol As Control

        For Each childcontrol In Coll
            Try


                If childcontrol.Name = "TransducerDisplayControl1" Or childcontrol.Name = "TransducerDisplayControl2" Or childcontrol.Name = "TransducerDisplayControl3" Or childcontrol.Name = "TransducerDisplayControl4" Or childcontrol.Name = "DataGridViewTransducer" _
                  Or childcontrol.Name = "AxiPlotPressure" Or childcontrol.Name = "AxiPlotTemperature" Or childcontrol.Name = "AxiPlotConductivity" Then
                Else
                    Trace.WriteLine("Change Control = " + childcontrol.Name)
                    Dim isfound As Boolean = False
                    Dim newPoint As Point
                    Dim newSize As Size
                    Dim newlefttop As Point
                    Dim leftedge As Integer
                    Dim topedge As Integer
                    Dim screenleft As Integer
                    Dim screentop As Integer
                    Dim offsetX As Integer
                    Dim offsetY As Integer
                    Dim formmainhandle As IntPtr
                    ' Reading Handle forces the window handle to be created, and this value is the
                    ' key FindID matches on.
                    value = childcontrol.Handle

                    ' Return, not Continue: with no main form instance, the rest of this
                    ' collection and its children are left untouched.
                    If My.Forms.m_FormMain Is Nothing Then
                        Return
                    End If

                    ' On the first visit no entry matches, so Handle comes back zero, and the
                    ' control's present geometry and font size become its baseline. The font size
                    ' is stored through CInt, so an 8.25 pt font is kept as 8.
                    Dim stcLocationAndSize As Common.BaseLocation = FormMain.BaseLocationAndSize.Find(AddressOf FindID)
                    If stcLocationAndSize.Handle = 0 Then
                        stcLocationAndSize.Handle = value
                        stcLocationAndSize.Point = childcontrol.Location
                        stcLocationAndSize.Size = childcontrol.Size
                        stcLocationAndSize.FontSize = CInt(childcontrol.Font.Size)
                        If childcontrol.Name = "TransducerDisplayControl1" Or childcontrol.Name = "TransducerDisplayControl2" Or childcontrol.Name = "TransducerDisplayControl3" Or childcontrol.Name = "TransducerDisplayControl4" Then
                        Else
                            FormMain.BaseLocationAndSize.Add(stcLocationAndSize)
                        End If

                    End If
                    If childcontrol.Name = "" Then
                    Else
                        ' HomeScreen is only resized, by the factors and the DPI factor, and then
                        ' centred in PanelCenter. Its location is not scaled, and its children are
                        ' still recursed into.
                        If childcontrol.Name = "HomeScreen" Then
                            childcontrol.BackColor = Color.Red




                            childcontrol.Width = CInt(System.Math.Floor(stcLocationAndSize.Size.Width * Wfactor * FormMain.Common.m_DPIFactor))
                            childcontrol.Height = CInt(System.Math.Floor(stcLocationAndSize.Size.Height * Hfactor * FormMain.Common.m_DPIFactor))

                            FormMain.Common.SetControlInCenter(FormMain.PanelCenter, childcontrol)


                        ElseIf childcontrol.Name = "FormMainContainer" Then
                            ' Continue For skips both the scaling and the recursion into its
                            ' children.
                            Continue For
                        ElseIf childcontrol.Name = "PanelGraphControl" Then
                            ' Sized to fill PanelCenter regardless of the factors; Continue For
                            ' leaves its children unscaled.
                            childcontrol.Width = FormMain.PanelCenter.Width
                            childcontrol.Height = FormMain.PanelCenter.Height
                            FormMain.Common.SetControlInCenter(FormMain.PanelCenter, childcontrol)
                            Continue For
                        Else
                            ' Example: a baseline at (100, 40) with size 200 x 30, Wfactor 1.25
                            ' and Hfactor 1.5 becomes (125, 60) with size 250 x 45. Floor
                            ' truncates fractions, so 0.6 px is dropped.
                            newPoint = New Point(CInt(System.Math.Floor(stcLocationAndSize.Point.X * Wfactor)), CInt(System.Math.Floor(stcLocationAndSize.Point.Y * Hfactor)))


                            childcontrol.Location = newPoint
                            childcontrol.Width = CInt(System.Math.Floor(stcLocationAndSize.Size.Width * Wfactor))
                            childcontrol.Height = CInt(System.Math.Floor(stcLocationAndSize.Size.Height * Hfactor))
                            Dim NewFontSize As Double
                            ' The font follows the smaller factor so that text fits both
                            ' dimensions: a baseline of 8 pt with factors 1.25 and 1.5 and a DPI
                            ' factor of 1.0 gives 10 pt. A zero or negative result makes the Font
                            ' constructor throw, and the surrounding Try logs it.
                            If Wfactor < Hfactor Then
                                NewFontSize = stcLocationAndSize.FontSize * Wfactor * FormMain.Common.m_DPIFactor
                            Else
                                NewFontSize = stcLocationAndSize.FontSize * Hfactor * FormMain.Common.m_DPIFactor
                            End If
                            Dim newFontXtra As Single = NewFontSize
                            Dim newFont As Font = New Font(childcontrol.Font.FontFamily.Name, newFontXtra, childcontrol.Font.Style)
                            childcontrol.Font = newFont
                        End If

                        Try

                            ' The recursion uses the same factors; nested controls get their own
                            ' baseline entries in the same list.
                            Dim ccoll As Control.ControlCollection = childcontrol.Controls
                            If ccoll.Count > 0 Then
                                DisplayControlSettings(ccoll, Wfactor, Hfactor)
                            Else
                            End If
                        Catch ex As Exception
                            FormMain.LogExceptionInfo(ex)
                        End Try
                    End If
                End If
            Catch ex As Exception
                FormMain.LogExceptionInfo(ex)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Scales controls from their current geometry rather than from a stored baseline, so each call
    ''' multiplies on top of the last. Meeting any of the four transducer display names returns from
    ''' the whole sub, leaving the remaining siblings unscaled.
    ''' </summary>
    Public Sub TransducerDisplayControlSettings(ByVal Coll As Control.ControlCollection, ByVal Wfactor As Double, ByVal Hfactor As Double)
        Dim childcontrol As Control
        For Each childcontrol In Coll
            Try

                If childcontrol.Name = "TransducerDisplayControl1" Or childcontrol.Name = "TransducerDisplayControl2" Or childcontrol.Name = "TransducerDisplayControl3" Or childcontrol.Name = "TransducerDisplayControl4" Then
                    Return
                Else

                    Dim isfound As Boolean = False


                    ' CInt rounds half to even, unlike the Floor used elsewhere: an X of 10 with
                    ' Wfactor 1.25 gives 12.5, stored as 12, while 14 gives 17.5 and becomes 18.
                    Dim newPoint As Point = New Point(CInt((childcontrol.Location.X * Wfactor)), CInt(childcontrol.Location.Y * Hfactor))
                    childcontrol.Location = newPoint
                    childcontrol.Width = CInt((childcontrol.Size.Width * Wfactor))
                    childcontrol.Height = CInt((childcontrol.Size.Height * Hfactor))

                    Dim NewFontSize As Double = 0
                    If Wfactor < Hfactor Then
                        NewFontSize = childcontrol.Font.Size * Wfactor * FormMain.Common.m_DPIFactor
                    Else
                        NewFontSize = childcontrol.Font.Size * Hfactor * FormMain.Common.m_DPIFactor
                    End If
                    Dim newFontXtra As Single = NewFontSize
                    Dim newFont As Font = New Font(childcontrol.Font.FontFamily.Name, newFontXtra, childcontrol.Font.Style)
                    childcontrol.Font = newFont

                    Try


                        Dim ccoll As Control.ControlCollection = childcontrol.Controls
                        If ccoll.Count > 0 Then
                            ' Children are handed to DisplayControlSettings, not to this sub, so
                            ' below the first level the baseline-driven rules and skip names
                            ' apply.
                            DisplayControlSettings(ccoll, Wfactor, Hfactor)
                        Else
                        End If
                    Catch ex As Exception
                        FormMain.LogExceptionInfo(ex)
                    End Try
                End If
            Catch ex As Exception
                FormMain.LogExceptionInfo(ex)
            End Try
        Next

    End Sub

    ''' <summary>
    ''' Predicate for List.Find: it returns True when the entry's handle equals the module field
    ''' value, which the caller sets before each Find.
    ''' </summary>
    Private Function FindID(ByVal bk As Common.BaseLocation) As Boolean
        If bk.Handle = value Then
            Return True
        End If
        Return False
    End Function


    ''' <summary>
    ''' Rescales a child screen's control tree from baselines in
    ''' FormMain.Common.ChildScreenBaseLocationAndSize, a separate list from the main form's. Unlike
    ''' DisplayControlSettings, it applies no DPI factor to fonts. After a control's children are
    ''' scaled, certain named forms get their column widths or panel layout recomputed.
    ''' </summary>
    Public Sub MainContainerDisplaySettings(ByVal Coll As Control.ControlCollection, ByVal Wfactor As Double, ByVal Hfactor As Double)
        Dim childcontrol As Control
        For Each childcontrol In Coll
            Try
                If childcontrol.Name = "" Then
                Else
                    ' These two labels are placed at fixed coordinates before the baseline lookup.
                    ' On a first visit, the fixed spot becomes the baseline and is scaled like any
                    ' other; on later visits, the stored baseline decides the position.
                    If childcontrol.Name = "LabelNoUpdate" Then
                        childcontrol.Left = 5
                        childcontrol.Top = 31
                    ElseIf childcontrol.Name = "LabelCheckUpdate" Then
                        childcontrol.Left = 30
                        childcontrol.Top = 13
                    End If

                    Dim isfound As Boolean = False
                    Dim l As IntPtr
                    Dim newPoint As Point
                    Dim newSize As Size
                    Dim newlefttop As Point
                    Dim leftedge As Integer
                    Dim topedge As Integer
                    Dim screenleft As Integer
                    Dim screentop As Integer
                    Dim offsetX As Integer
                    Dim offsetY As Integer

                    value = childcontrol.Handle

                    ' Line A: Use Find to get the object.
                    Dim stcLocationAndSize As Common.BaseLocation = FormMain.Common.ChildScreenBaseLocationAndSize.Find(AddressOf FindID)
                    If stcLocationAndSize.Handle = 0 Then
                        stcLocationAndSize.Handle = value
                        stcLocationAndSize.Point = childcontrol.Location
                        stcLocationAndSize.Size = childcontrol.Size
                        stcLocationAndSize.FontSize = CInt(childcontrol.Font.Size)

                        FormMain.Common.ChildScreenBaseLocationAndSize.Add(stcLocationAndSize)

                    End If
                    If childcontrol.Name = "MindteckTabControl1" Then
                        newlefttop = childcontrol.Location
                    End If

                    newPoint = New Point(CInt(System.Math.Floor(stcLocationAndSize.Point.X * Wfactor)), CInt(System.Math.Floor(stcLocationAndSize.Point.Y * Hfactor)))
                    childcontrol.Location = newPoint


                    ' DataGridViewTest is moved but keeps its size.
                    If childcontrol.Name = "DataGridViewTest" Then
                    Else
                        childcontrol.Width = CInt(System.Math.Floor(stcLocationAndSize.Size.Width * Wfactor))
                        childcontrol.Height = CInt(System.Math.Floor(stcLocationAndSize.Size.Height * Hfactor))
                    End If


                    Dim oType As System.Type = childcontrol.GetType()

                    ' Fonts are left alone for controls whose direct base type is named Form and
                    ' for the three control types named here. Only the immediate base type name is
                    ' checked, so a form derived from another custom form still gets its font
                    ' rescaled.
                    If Not (oType.BaseType.Name = "Form") And Not (oType.Name = "ColorComboBox") And Not (oType.Name = "MindteckTabControl") And Not (oType.Name = "MindteckTabPage") Then

                        Dim NewFontSize As Double
                        If Wfactor < Hfactor Then
                            NewFontSize = stcLocationAndSize.FontSize * Wfactor
                        Else
                            NewFontSize = stcLocationAndSize.FontSize * Hfactor
                        End If

                        Dim newFontXtra As Single = NewFontSize
                        Dim newFont As Font = New Font(childcontrol.Font.FontFamily.Name, newFontXtra, childcontrol.Font.Style)
                        childcontrol.Font = newFont
                    End If
                    Try

                        Dim ccoll As Control.ControlCollection = childcontrol.Controls
                        If ccoll.Count > 0 Then
                            MainContainerDisplaySettings(ccoll, Wfactor, Hfactor)
                        Else
                        End If

                        ' These hooks run after the recursive call, so each form sizes its columns
                        ' or panels from children that are already scaled.
                        If (childcontrol.Name = "Test") Then

                            Test.SetColumWidth()
                        ElseIf (childcontrol.Name = "FormConfigure") Then
                            FormConfigure.SetConfigParamColumWidth()
                        ElseIf (childcontrol.Name = "FormSiteListView") Then
                            FormSiteListView.SetSiteListColumWidth()
                        ElseIf (childcontrol.Name = "FormSiteTransducer") Then
                            FormSiteTransducer.SetSitTransducereListColumWidth()
                        ElseIf (childcontrol.Name = "FormTableView") Then
                            FormTableView.PictureBoxClose.Visible = True
                            FormTableView.dgvCSVData.Visible = True
                        ElseIf (childcontrol.Name = "FormSiteSettings") Then
                            FormSiteSettings.SetPannelLocationAndSize()
                        ElseIf (childcontrol.Name = "TestSetupWizard") Then
                            TestSetupWizard.SetPannelLocationAndSize()
                        ElseIf (childcontrol.Name = "FormFwSwUpgrade") Then
                            FormFwSwUpgrade.SetPannelLocationAndSize()
                        End If
                    Catch ex As Exception
                        FormMain.LogExceptionInfo(ex)
                    End Try
                End If
            Catch ex As Exception
                FormMain.LogExceptionInfo(ex)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Scales every control in the tree with no name filtering and no stored baseline, so the
    ''' factors compound across calls. Location goes through CInt, which rounds half to even, while
    ''' width and height are floored; fonts use the smaller factor without the DPI factor. Example:
    ''' with Wfactor 0.5, an X of 103 becomes 52, because 51.5 rounds to even, but a width of 103
    ''' becomes 51.
    ''' </summary>
    Public Sub ChildScreenSettings(ByVal Coll As Control.ControlCollection, ByVal Wfactor As Double, ByVal Hfactor As Double)
        Dim childcontrol As Control
        For Each childcontrol In Coll
            Try
                Dim newPoint As Point = New Point(CInt((childcontrol.Location.X * Wfactor)), CInt(childcontrol.Location.Y * Hfactor))
                childcontrol.Location = newPoint
                childcontrol.Width = CInt(System.Math.Floor(childcontrol.Size.Width * Wfactor))
                childcontrol.Height = CInt(System.Math.Floor(childcontrol.Size.Height * Hfactor))

                Dim NewFontSize As Double
                If Wfactor < Hfactor Then
                    NewFontSize = childcontrol.Font.Size * Wfactor
                Else
                    NewFontSize = childcontrol.Font.Size * Hfactor
                End If

                Dim newFontXtra As Single = NewFontSize
                Dim newFont As Font = New Font(childcontrol.Font.FontFamily.Name, newFontXtra, childcontrol.Font.Style)
                childcontrol.Font = newFont

                Try

                    Dim ccoll As Control.ControlCollection = childcontrol.Controls
                    If ccoll.Count > 0 Then
                        ChildScreenSettings(ccoll, Wfactor, Hfactor)

                    Else
                    End If
                Catch ex As Exception
                    FormMain.LogExceptionInfo(ex)
                End Try
            Catch ex As Exception
                FormMain.LogExceptionInfo(ex)
            End Try
        Next
    End Sub
End Module
