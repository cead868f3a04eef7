Imports System.Linq
Imports System.Reflection
Imports System.Threading

''' <summary>
''' The program run in this process as its own start runs it: the default FormMain shown on an STA
''' thread with its message loop, against the gage stand-in (tests/run starts it; GAGE_ADDRESSES
''' names its gages). The loop is DoEvents rather than Application.Run, whose loop under Mono does
''' not end when its form closes inside a nested DoEvents (the program's command waits). Default
''' form instances belong to the thread that made them, so all that reaches the forms goes
''' through OnUI.
''' </summary>
Public Class RunningProgram
    Implements IDisposable

    Public ReadOnly Addresses As String() = If(Environment.GetEnvironmentVariable("GAGE_ADDRESSES"), "0 1").Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) s.Substring(0, 1)).ToArray()
    Public Form As Ixrinia.FormMain
    Private ReadOnly UIThread As Thread
    ''' <summary>A control of the UI thread that outlives its forms, to reach that thread.</summary>
    Private UI As Control

    ''' <summary>Starts the program from its defaults, e.g. as the fixture of a test class.</summary>
    Public Sub New()
        Me.New(False)
    End Sub

    ''' <summary>
    ''' Starts the program from its defaults (no settings file left in its folder by an earlier
    ''' run, unless bKeepSettings: a start that reads what the last close saved), its discovery
    ''' looking for as many transducers as the stand-in has (two by default).
    ''' </summary>
    Friend Sub New(ByVal bKeepSettings As Boolean)
        Dim created As New ManualResetEvent(False)
        If Not bKeepSettings Then IO.File.Delete(IO.Path.Combine(Application.StartupPath, "InitialFormSettings.bin"))
        Ixrinia.Common.Common.m_nNoTransToAutoDiscover = Addresses.Length
        UIThread = New Thread(Sub()
                                  Dim bClosed As Boolean = False
                                  UI = New Control()
                                  UI.CreateControl()
                                  ' Under Mono every WinForms synchronization context posts (BackgroundWorker
                                  ' completions) through one control, made on the thread of the first program
                                  ' run in this process: each program here takes it on its own thread.
                                  Dim fiPost As FieldInfo = GetType(WindowsFormsSynchronizationContext).GetField("invoke_control", BindingFlags.NonPublic Or BindingFlags.Static)
                                  If fiPost IsNot Nothing Then fiPost.SetValue(Nothing, UI)
                                  Form = Ixrinia.My.MyProject.Forms.FormMain
                                  AddHandler Form.FormClosed, Sub() bClosed = True
                                  created.Set()
                                  Form.Show()
                                  Do Until bClosed
                                      Application.DoEvents()
                                      Thread.Sleep(10)
                                  Loop
                                  ' A form that only hides when closed (FormWait) would stay in OpenForms, where
                                  ' the next program here takes the first form for its main window.
                                  For Each frmLeft As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) Not f.InvokeRequired).ToArray()
                                      frmLeft.Dispose()
                                  Next
                                  UI.Dispose()
                              End Sub)
        UIThread.SetApartmentState(ApartmentState.STA)
        UIThread.IsBackground = True
        UIThread.Start()
        created.WaitOne()
    End Sub

    ''' <summary>Runs f on the program's UI thread; a thread that gives no answer in two minutes fails the test.</summary>
    Public Function OnUI(Of T)(ByVal f As Func(Of T)) As T
        Dim arCall As IAsyncResult = UI.BeginInvoke(f)
        If Not arCall.AsyncWaitHandle.WaitOne(120000) Then
            Throw New TimeoutException("The program's UI thread gave no answer.")
        End If
        Return CType(UI.EndInvoke(arCall), T)
    End Function

    ''' <summary>Waits until f, run on the UI thread, holds; False once the seconds are over.</summary>
    Public Function WaitUntilOnUI(ByVal f As Func(Of Boolean), ByVal nSeconds As Integer) As Boolean
        Dim deadline As Date = Now.AddSeconds(nSeconds)
        While Not OnUI(f)
            If Now > deadline Then Return False
            Thread.Sleep(100)
        End While
        Return True
    End Function

    ''' <summary>
    ''' Closes the program's windows as its user would (closing FormMain closes the port). A
    ''' dialog it still opens after that, such as the first-time update question, goes in the
    ''' next round.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For nRound As Integer = 1 To 60
            UI.BeginInvoke(New MethodInvoker(Sub()
                                                 For Each frmOpen As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) Not f.InvokeRequired).ToArray()
                                                     frmOpen.Close()
                                                 Next
                                             End Sub))
            If UIThread.Join(1000) Then Exit For
        Next
    End Sub
End Class

Public Class StartTests

    <Fact>
    Public Sub Start_FirstAutoDiscoverListsTheGagesAndTheHomeScreenShowsThem()
        Using p As New RunningProgram()
            ' What the home screen shows of each listed transducer: address, whether its meter is
            ' on the screen in the main window, and whether the meter's title starts with its name.
            Dim fShown As Func(Of String()) = Function() p.Form.Common.TransducerList.Select(
                Function(t, i) t.TransducerAddress & " " & (p.Form.PanelCenter.Contains(p.Form.TransducerControls(i)) AndAlso p.Form.TransducerControls(i).Visible) &
                               " " & p.Form.TransducerControls(i).Title.Text.StartsWith(t.TransducerName.Substring(0, Math.Min(25, t.TransducerName.Length)))).ToArray()
            Dim astrExpected As String() = p.Addresses.Select(Function(a) a & " True True").ToArray()
            p.WaitUntilOnUI(Function() fShown().SequenceEqual(astrExpected), 60)
            Assert.Equal(astrExpected, p.OnUI(fShown))
        End Using
    End Sub

End Class
