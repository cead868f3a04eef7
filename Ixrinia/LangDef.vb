''' <summary>
''' Supplies localized strings from the resources bound to this class under the fixed culture "en".
''' InitLangDef creates the shared resource manager and sets the thread's UI culture; LoadString
''' reads through that manager, or, if it is still unset, builds a temporary one and sets the
''' culture for that single lookup.
''' </summary>
Public Class LangDef

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private m_strCulture As String = "en"
    Private m_ResourceManager As Resources.ResourceManager

    Public Sub InitLangDef()
        Try
            m_ResourceManager = New Resources.ResourceManager(GetType(LangDef))
            Dim ci As New Globalization.CultureInfo(m_strCulture)
            ' GetString without a culture argument uses the thread's current UI culture, so this
            ' choice selects the resource set.
            System.Threading.Thread.CurrentThread.CurrentUICulture = ci
        Catch expt As Exception
            FormMain.AddToLog("Locale '" + m_strCulture + "' isn't supported")
            FormMain.LogExceptionInfo(expt)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Returns an empty string when the lookup throws.
    ''' </summary>
    Public Function LoadString(ByVal StrId As String) As String
        Dim sRet As String = ""
        Try
            If m_ResourceManager Is Nothing Then
                Dim ResourceManager As New Resources.ResourceManager(GetType(LangDef))
                Dim ci As New Globalization.CultureInfo(m_strCulture)
                System.Threading.Thread.CurrentThread.CurrentUICulture = ci
                sRet = ResourceManager.GetString(StrId)
                ResourceManager = Nothing
                ci = Nothing
            Else
                sRet = m_ResourceManager.GetString(StrId)
            End If
            Return sRet
        Catch expt As Exception
            FormMain.LogExceptionInfo(expt)
            Return sRet
        End Try

    End Function

End Class
