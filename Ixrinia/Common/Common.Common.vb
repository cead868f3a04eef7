Namespace Common

    ''' <summary>
    ''' Program-wide constants reachable as Common.X from any file.
    ''' </summary>
    Public Module CommonConstants
        ''' <summary>
        ''' Test slots on one transducer, T1 to T16 (New Transducer(16), tests 0 to 15).
        ''' </summary>
        Public Const IFC_MEM_TESTS As Integer = 16
    End Module

    ''' <summary>
    ''' The shared data of the program: the transducer list, the test being set up, the site list,
    ''' the layout factors and the settings read at start-up. FormMain holds it in its field Common,
    ''' which is never assigned, so every member is Shared and every form sees the same data. Data
    ''' members are fields, because callers assign their sub-fields and call their Subs in place.
    ''' Inside this namespace the simple name Common means this class; the namespace's own types
    ''' are written Ixrinia.Common.X here.
    ''' </summary>
    Public NotInheritable Class Common

        ''' <summary>
        ''' Same values as Ixrinia.Common.ScanType, against which AutoLogParam.ScanType is compared.
        ''' </summary>
        Public Enum LogScanType
            Linear = 0
            LinearAverage = 1
            Logarithmic = 2
            EventBased = 3
        End Enum

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The discovered transducers; the list is replaced as a whole after each discovery.
        ''' </summary>
        Public Shared TransducerList As New List(Of Ixrinia.Common.Transducer)
        ''' <summary>
        ''' Index in TransducerList of the transducer whose reply is being handled, -1 when the
        ''' address is unknown.
        ''' </summary>
        Public Shared CurrentTransID As Integer
        Public Shared AutoLogParam As Ixrinia.Common.AutoLogTestParam
        Public Shared m_AlarmForLevel As Ixrinia.Common.AlarmForLevel
        Public Shared m_astcSiteInfoCollection As New List(Of Ixrinia.Common.SiteInfo)
        ''' <summary>
        ''' Base location and size of each child screen control, keyed by its handle.
        ''' </summary>
        Public Shared ChildScreenBaseLocationAndSize As New List(Of Ixrinia.Common.BaseLocation)

        ''' <summary>
        ''' Screen DPI over 96 (120 DPI gives 1.25). Layout code divides by it, so it is never 0.
        ''' </summary>
        Public Shared m_DPIFactor As Double = GetScreenDPIFactor()
        ''' <summary>
        ''' Main panel size over its 771 x 415 design size, kept for use while minimized.
        ''' </summary>
        Public Shared m_Wfactor As Double = 1.0
        Public Shared m_Hfactor As Double = 1.0
        Public Shared m_LocationX, m_LocationY, m_Width, m_Height As Integer

        ''' <summary>
        ''' Data acquisition interval in seconds, as text.
        ''' </summary>
        Public Shared m_strDataAcqInterval As String = "900"
        Public Shared m_bContAutoDisc As Boolean
        ''' <summary>
        ''' How many transducers a discovery looks for, 1 to 16. Until the settings file says
        ''' otherwise, two, as DormeRex.DiscoverTransducers itself takes by default.
        ''' </summary>
        Public Shared m_nNoTransToAutoDiscover As Integer = 2
        Public Shared m_bGlobalUnitChecked As Boolean
        Public Shared m_strGlobalLevelUnit As String = ""
        Public Shared m_strGlobalTempUnit As String = ""

        Public Shared CurrTemperatureReadingTime, CurrLebelReadingTime As Date
        Public Shared CurrentBattStatus As Double
        ''' <summary>
        ''' Memory used in percent; keeps fractions such as 50.5.
        ''' </summary>
        Public Shared CurrentMemStatus As Double
        Public Shared CurrentDateTime, CurrentPCTime As Date
        Public Shared CurrentNumScan As Integer
        Public Shared LastTakenReadingTime As Date

        ''' <summary>
        ''' DpiX of the screen over 96, or 1.0 when the screen cannot be asked.
        ''' </summary>
        Private Shared Function GetScreenDPIFactor() As Double
            Dim dFactor As Double = 1.0
            Try
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    If g.DpiX > 0 Then dFactor = g.DpiX / 96.0
                End Using
            Catch ex As Exception
                Trace.WriteLine(ex.Message)
            End Try
            Return dFactor
        End Function

        ''' <summary>
        ''' Centres child in parent without changing its size. A child larger than the parent is
        ''' placed at 0 on that axis.
        ''' </summary>
        Public Shared Sub SetControlInCenter(ByVal parent As Control, ByVal child As Control)
            child.Left = Math.Max(0, CInt(parent.Width / 2 - child.Width / 2))
            child.Top = Math.Max(0, CInt(parent.Height / 2 - child.Height / 2))
        End Sub

        ''' <summary>
        ''' Top left corner that centres dlg on owner, moved where needed to keep dlg inside the
        ''' working area of the owner's screen.
        ''' </summary>
        Public Shared Function GetDialogStartPoint(ByVal owner As Form, ByVal dlg As Form) As Point
            Dim rectWork As Rectangle = Screen.FromControl(owner).WorkingArea
            Dim nLeft As Integer = owner.Left + (owner.Width - dlg.Width) \ 2
            Dim nTop As Integer = owner.Top + (owner.Height - dlg.Height) \ 2
            nLeft = Math.Max(rectWork.Left, Math.Min(nLeft, rectWork.Right - dlg.Width))
            nTop = Math.Max(rectWork.Top, Math.Min(nTop, rectWork.Bottom - dlg.Height))
            Return New Point(nLeft, nTop)
        End Function

        ''' <summary>
        ''' True when an entry of the command queue has the key before its first ':'; entries look
        ''' like "BatteryClick:2". The key must match whole, so "TestSummary" does not find
        ''' "TestSummaryForEndActive:1:3".
        ''' </summary>
        Public Shared Function FindList(ByVal list As List(Of String), ByVal key As String) As Boolean
            If list Is Nothing Then Return False
            For Each strEntry As String In list
                If strEntry IsNot Nothing AndAlso String.Equals(strEntry.Split(":"c)(0), key, StringComparison.Ordinal) Then
                    Return True
                End If
            Next
            Return False
        End Function

    End Class

End Namespace
