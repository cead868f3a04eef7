Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Threading.Tasks
Imports Ixrinia.Common

''' <summary>
''' What the Tools menu and the Favorites tab need from a running program: its screens, the
''' files it keeps beside itself (put back as they were when the test ends), clicks the forms
''' only take from the mouse, and answers to its message box.
''' </summary>
Public Class ToolsUse
    Implements IDisposable

    Public Shared ReadOnly Dir As String = Application.StartupPath
    ReadOnly Kept As New Dictionary(Of String, Byte())

    Public Sub New()
        For Each strName As String In {"Sites.xml", "Transducers.xml", "GraphSettings.xml", "InitialFormSettings.bin"}
            Dim strFile As String = Path.Combine(Dir, strName)
            Kept(strFile) = If(File.Exists(strFile), File.ReadAllBytes(strFile), Nothing)
            File.Delete(strFile)
        Next
    End Sub

    Friend Shared Function Screens() As Ixrinia.My.MyProject.MyForms
        Return Ixrinia.My.MyProject.Forms
    End Function

    ''' <summary>Waits for the first discovery to end with the stand-in's gages, answering No to the first run's update question.</summary>
    Public Shared Function Ready(ByVal p As RunningProgram) As Boolean
        Return p.WaitUntilOnUI(Function() Not Answer(False) AndAlso Ixrinia.Common.Common.TransducerList.Count = p.Addresses.Length AndAlso Not p.Form.IsAutoDiscoverInProgress, 90)
    End Function

    ''' <summary>Clicks the first (bOK) or second button of the open message box, if one is open.</summary>
    Public Shared Function Answer(ByVal bOK As Boolean) As Boolean
        Dim frm As Ixrinia.FormMessage = Application.OpenForms.OfType(Of Ixrinia.FormMessage)().FirstOrDefault(Function(f) f.Visible)
        If frm IsNot Nothing Then If bOK Then frm.ButtonOK.PerformClick() Else frm.ButtonCancel.PerformClick()
        Return frm IsNot Nothing
    End Function

    ''' <summary>Runs act on the UI thread while another thread answers the message box it opens; False when none opened.</summary>
    Public Shared Function Answering(ByVal p As RunningProgram, ByVal bOK As Boolean, ByVal act As Action) As Boolean
        Dim tAnswer As Task(Of Boolean) = Task.Run(Function() p.WaitUntilOnUI(Function() Answer(bOK), 20))
        p.OnUI(Function()
                   act()
                   Return True
               End Function)
        Return tAnswer.Result
    End Function

    ''' <summary>Raises a control's event the way its mouse or grid would (e.g. OnMouseClick).</summary>
    Public Shared Sub Raise(ByVal ctl As Control, ByVal strOn As String, ByVal e As EventArgs)
        ctl.GetType().GetMethod(strOn, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(ctl, {e})
    End Sub

    ''' <summary>A click on tab n (0 Home ... 3 Favorites) of the tab strip.</summary>
    Public Shared Sub Tab(ByVal p As RunningProgram, ByVal n As Integer)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, (2 * n + 1) * p.Form.PanelTabView.Width \ 10, 5, 0)
        Raise(p.Form.PanelTabView, "OnMouseDown", e)
        Raise(p.Form.PanelTabView, "OnMouseClick", e)
    End Sub

    ''' <summary>Starts the program afresh: the transducer list is Shared, so an earlier program's list goes first.</summary>
    Public Shared Function Start(Optional ByVal bKeepSettings As Boolean = False) As RunningProgram
        Ixrinia.Common.Common.TransducerList.Clear()
        Return New RunningProgram(bKeepSettings)
    End Function

    ''' <summary>
    ''' Starts the program, runs act on it once the first discovery has ended (or, bLoadOnly, once
    ''' its Load has read the settings), and closes it.
    ''' </summary>
    Public Shared Sub Run(ByVal act As Action(Of RunningProgram), Optional ByVal bKeepSettings As Boolean = False, Optional ByVal bLoadOnly As Boolean = False)
        Using p As RunningProgram = Start(bKeepSettings)
            Assert.True(If(bLoadOnly, p.WaitUntilOnUI(Function() p.Form.Formload, 30), Ready(p)))
            act(p)
            ' A discovery left running would go on after the close and take the next program's replies.
            If bLoadOnly Then p.WaitUntilOnUI(Function() Not Answer(False) AndAlso Not p.Form.FirstAutoDiscoverTimer.Enabled AndAlso Not p.Form.IsAutoDiscoverInProgress, 120)
        End Using
    End Sub

    Public Shared Function Hosts(ByVal frm As Form) As Boolean
        Return Screens.FormMainContainer.Controls.Contains(frm)
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        For Each kvp As KeyValuePair(Of String, Byte()) In Kept
            File.Delete(kvp.Key)
            If kvp.Value IsNot Nothing Then File.WriteAllBytes(kvp.Key, kvp.Value)
        Next
    End Sub
End Class

''' <summary>
''' One program for the tests below. Before it starts, the site file holds "North Well" and the
''' transducer file puts the stand-in's gage 0 (serial 240100 plus its address) there as "Pump".
''' </summary>
Public Class ToolsProgram
    Inherits ToolsUse
    Public ReadOnly P As RunningProgram

    Public Sub New()
        File.WriteAllText(Path.Combine(Dir, "Sites.xml"), "<Sites><Site><Name>North Well</Name><Location>Field 3</Location><Height>12</Height></Site></Sites>")
        Dim strSerial As String = (240100 + Convert.ToInt32(If(Environment.GetEnvironmentVariable("GAGE_ADDRESSES"), "0").Substring(0, 1), 16)).ToString()
        File.WriteAllText(Path.Combine(Dir, "Transducers.xml"), "<Transducers>" & vbLf & "<Transducer SerialNo=""" & strSerial & """>" & vbLf & "<Site>North Well</Site>" & vbLf & "<Name>Pump</Name>" & vbLf & "</Transducer>" & vbLf & "</Transducers>")
        P = Start()
        Ready(P)
    End Sub

    Public Overrides Sub Dispose()
        P.Dispose()
        MyBase.Dispose()
    End Sub
End Class

Public Class ToolsTests
    Implements IClassFixture(Of ToolsProgram)
    ReadOnly P As RunningProgram

    Public Sub New(ByVal fixture As ToolsProgram)
        P = fixture.P
        Assert.True(ToolsUse.Ready(P))
        P.OnUI(Function()
                   ToolsUse.Tab(P, 0)
                   Return True
               End Function)
    End Sub

    ''' <summary>Row 0 gets kPa, precision 2 and Fahrenheit; Apply to All copies them; Save sends them and the readings after it come in them.</summary>
    <Fact>
    Public Sub ConfigureUnit_ApplyToAllAndSave_TheGagesReadInTheNewUnits()
        Dim frm As Ixrinia.FormConfigure = Nothing
        Dim lstBefore As List(Of Transducer) = Nothing
        Try
            Dim nRows As Integer = P.OnUI(Function()
                                              P.Form.ConfigureUnitToolStripMenuItem.PerformClick()
                                              ' As the screen has read them from the gages, to be put back at the end.
                                              lstBefore = New List(Of Transducer)(Ixrinia.Common.Common.TransducerList)
                                              frm = ToolsUse.Screens.FormConfigure
                                              Dim grid As DataGridView = frm.DataGridViewConfigParam
                                              grid.CurrentCell = grid.Rows(0).Cells(3)
                                              grid.BeginEdit(True)
                                              grid.EditingControl.Text = "2"
                                              grid.EndEdit()
                                              grid.Rows(0).Cells(2).Value = P.Form.GetPressureUnit(LevelUnit.kPa)
                                              grid.Rows(0).Cells(7).Value = P.Form.GetTemperatureUnit(TemperatureUnit.Fahrenheit)
                                              Return grid.Rows.Count
                                          End Function)
            Assert.Equal(P.Addresses.Length, nRows)
            Assert.True(ToolsUse.Answering(P, True, Sub() frm.ButtonApplyToAll.PerformClick()))
            Assert.All(P.OnUI(Function() frm.DataGridViewConfigParam.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value & r.Cells(3).Value & r.Cells(7).Value).ToList()),
                       Sub(s) Assert.Equal(P.Form.GetPressureUnit(LevelUnit.kPa) & "2" & P.Form.GetTemperatureUnit(TemperatureUnit.Fahrenheit), s))

            P.OnUI(Function()
                       frm.ButtonSave.PerformClick()
                       Return True
                   End Function)
            Dim lstAfter As List(Of Transducer) = P.OnUI(Function() New List(Of Transducer)(Ixrinia.Common.Common.TransducerList))
            ' Back home, the emptied container is hidden: above the home screen it would take the meters' clicks.
            Assert.True(P.OnUI(Function() ToolsUse.Screens.HomeScreen.Visible AndAlso Not ToolsUse.Hosts(frm) AndAlso Not ToolsUse.Screens.FormMainContainer.Visible))
            Assert.All(lstAfter, Sub(t)
                                     Assert.Equal({LevelUnit.kPa, 2, TemperatureUnit.Fahrenheit}, {t.Pressure.Unit, t.Pressure.Precision, t.Temperature.Unit})
                                     ' The stand-in's gages stand at 9 to 13 psi, i.e. 62 to 90 kPa.
                                     Assert.InRange(t.Pressure.Value, 62, 90)
                                 End Sub)
        Finally
            If lstBefore IsNot Nothing Then P.OnUI(Function()
                       P.Form.m_ConfigTransducerList = lstBefore
                       P.Form.UpdateConfigParams()
                       Return True
                   End Function)
        End Try
    End Sub

    ''' <summary>A row whose apply box is cleared is not sent: that gage keeps its unit.</summary>
    <Fact>
    Public Sub ConfigureUnit_AnUntickedRowIsNotSent()
        Dim anUnit As Integer() = P.OnUI(Function()
                                          Dim nBefore As Integer = Ixrinia.Common.Common.TransducerList(0).Pressure.Unit
                                          P.Form.ConfigureUnitToolStripMenuItem.PerformClick()
                                          Dim grid As DataGridView = ToolsUse.Screens.FormConfigure.DataGridViewConfigParam
                                          grid.Rows(0).Cells(0).Value = False
                                          grid.Rows(0).Cells(2).Value = P.Form.GetPressureUnit(LevelUnit.mH2O)
                                          ToolsUse.Screens.FormConfigure.ButtonSave.PerformClick()
                                          Return {nBefore, Ixrinia.Common.Common.TransducerList(0).Pressure.Unit}
                                      End Function)
        Assert.Equal(anUnit(0), anUnit(1))
    End Sub

    ''' <summary>
    ''' The site read at start shows beside gage 0's name and in the list; a site is added and one
    ''' edited; View lists gage 0 under its site, and gage 1 under the site chosen on its Edit screen;
    ''' Delete takes the site off the gage and both files.
    ''' </summary>
    <Fact>
    Public Sub Sites_ListAddEditViewDelete_KeptInTheirFiles()
        ' Add, Edit and Save each close the list and show it anew, so it is taken afresh each time.
        Dim Sites As Func(Of DataGridView) = Function() ToolsUse.Screens.FormSiteListView.DataGridViewSites
        Dim astrRows As String() = P.OnUI(Function()
                                              Assert.Equal("Pump@North Well", P.Form.TransducerControls(0).Title.Text)
                                              ToolsUse.Tab(P, 3)
                                              Assert.True(ToolsUse.Hosts(ToolsUse.Screens.FormSiteListView))
                                              ToolsUse.Screens.FormSiteListView.btnAddSite.PerformClick()
                                              ToolsUse.Screens.FormSiteSettings.TextBoxSiteName.Text = "South Pond"
                                              ToolsUse.Screens.FormSiteSettings.ButtonSave.PerformClick()
                                              ToolsUse.Raise(Sites(), "OnCellClick", New DataGridViewCellEventArgs(9, 0))
                                              ToolsUse.Screens.FormSiteSettings.TextBoxLocation.Text = "Field 4"
                                              ToolsUse.Screens.FormSiteSettings.ButtonSave.PerformClick()
                                              Return Sites().Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value) & "/" & CStr(r.Cells(1).Value)).ToArray()
                                          End Function)
        Assert.Equal({"North Well/Field 4", "South Pond/"}, astrRows)
        Assert.Contains("<Location>Field 4</Location>", File.ReadAllText(Path.Combine(ToolsUse.Dir, "Sites.xml")))

        Dim View As Func(Of Integer, String()) = Function(nRow) P.OnUI(Function()
                                                                           ToolsUse.Raise(Sites(), "OnCellClick", New DataGridViewCellEventArgs(10, nRow))
                                                                           Dim grid As DataGridView = ToolsUse.Screens.FormSiteTransducer.DataGridViewTransducers
                                                                           Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value) & "/" & CStr(r.Cells(1).Value)).ToArray()
                                                                       End Function)
        Assert.Equal({P.OnUI(Function() Ixrinia.Common.Common.TransducerList(0).TransducerSerialNumber) & "/Pump"}, View(0))

        ' Gage 1 is put in South Pond on its Edit screen, as its menu item opens it.
        Dim strGage1 As String = P.OnUI(Function()
                                            Dim frm As Ixrinia.FormEditTransducer = ToolsUse.Screens.FormEditTransducer
                                            frm.m_nTransducerIndex = 1
                                            frm.Show()
                                            frm.ComboBoxSite.SelectedItem = "South Pond"
                                            frm.ButtonSave.PerformClick()
                                            ToolsUse.Tab(P, 3)
                                            Return Ixrinia.Common.Common.TransducerList(1).TransducerSerialNumber & "/" & Ixrinia.Common.Common.TransducerList(1).TransducerName
                                        End Function)
        Assert.Equal({strGage1}, View(1))

        Dim strTitle As String = P.OnUI(Function()
                                            ToolsUse.Tab(P, 3)
                                            Sites().CurrentCell = Sites().Rows(0).Cells(0)
                                            ToolsUse.Screens.FormSiteListView.btnDeleteSite.PerformClick()
                                            Return P.Form.TransducerControls(0).Title.Text
                                        End Function)
        Assert.Equal("Pump", strTitle)
        Assert.DoesNotContain("North Well", File.ReadAllText(Path.Combine(ToolsUse.Dir, "Sites.xml")))
        Assert.DoesNotContain("North Well", File.ReadAllText(Path.Combine(ToolsUse.Dir, "Transducers.xml")))
    End Sub

    <Fact>
    Public Sub Sites_AnEmptyNameIsRefused()
        Dim nSites As Integer = P.OnUI(Function() Ixrinia.Common.Common.m_astcSiteInfoCollection.Count)
        P.OnUI(Function()
                   ToolsUse.Tab(P, 3)
                   ToolsUse.Screens.FormSiteListView.btnAddSite.PerformClick()
                   ToolsUse.Screens.FormSiteSettings.TextBoxSiteName.Text = "  "
                   Return True
               End Function)
        Assert.True(ToolsUse.Answering(P, True, Sub() ToolsUse.Screens.FormSiteSettings.ButtonSave.PerformClick()))
        Assert.Equal(nSites, P.OnUI(Function() Ixrinia.Common.Common.m_astcSiteInfoCollection.Count))
        Assert.True(P.OnUI(Function() ToolsUse.Hosts(ToolsUse.Screens.FormSiteSettings)))
    End Sub

    <Fact>
    Public Sub AdvanceSettings_AnIntervalOfZeroIsRefused()
        Dim strInterval As String = P.OnUI(Function() Ixrinia.Common.Common.m_strDataAcqInterval)
        P.OnUI(Function()
                   P.Form.AdvanceSystemSettingsToolStripMenuItem.PerformClick()
                   ToolsUse.Screens.AdvanceSystemSettings.TextBoxAcqInterval.Text = "0"
                   Return True
               End Function)
        Assert.True(ToolsUse.Answering(P, True, Sub() ToolsUse.Screens.AdvanceSystemSettings.ButtonSave.PerformClick()))
        Assert.Equal(strInterval, Ixrinia.Common.Common.m_strDataAcqInterval)
        Assert.True(P.OnUI(Function() ToolsUse.Hosts(ToolsUse.Screens.AdvanceSystemSettings)))
    End Sub

End Class

''' <summary>The jobs whose settings must be in force at the next start: each closes the program and starts it again.</summary>
Public Class ToolsRestartTests

    <Fact>
    Public Sub AdvanceSettings_KeptWhenTheProgramClosesAndInForceAtTheNextStart()
        Dim aoShared As Object() = {Ixrinia.Common.Common.m_strDataAcqInterval, Ixrinia.Common.Common.m_bContAutoDisc, Ixrinia.Common.Common.m_strGlobalLevelUnit}
        Using kept As New ToolsUse()
            Try
                ToolsUse.Run(Sub(p) p.OnUI(Function()
                                               p.Form.AdvanceSystemSettingsToolStripMenuItem.PerformClick()
                                               Dim frm As Ixrinia.AdvanceSystemSettings = ToolsUse.Screens.AdvanceSystemSettings
                                               frm.TextBoxAcqInterval.Text = "7"
                                               frm.CheckBoxContAutoDisc.Checked = True
                                               frm.ComboBoxGlobalLevelUnit.SelectedIndex = LevelUnit.kPa
                                               frm.ComboBoxCmdTimeOut.SelectedItem = "3000"
                                               frm.CheckBoxHighSpeed.Checked = True
                                               frm.TextBoxServerPath.Text = "/srv/updates"
                                               frm.ButtonSave.PerformClick()
                                               Return True
                                           End Function))
                Ixrinia.Common.Common.m_strDataAcqInterval = "900"
                Ixrinia.Common.Common.m_bContAutoDisc = False
                Ixrinia.Common.Common.m_strGlobalLevelUnit = ""
                ToolsUse.Run(Sub(p) Assert.Equal({"7", "True", p.Form.GetPressureUnit(LevelUnit.kPa), "7000", "3000", "True", "/srv/updates"},
                                                 p.OnUI(Function() {Ixrinia.Common.Common.m_strDataAcqInterval, Ixrinia.Common.Common.m_bContAutoDisc.ToString(), Ixrinia.Common.Common.m_strGlobalLevelUnit,
                                                                    p.Form.DataAcquisitionInterval.ToString(), p.Form.CmdTimeOut.ToString(), p.Form.DormeRex1.bIsHighSpeedDataTransfer.ToString(), p.Form.m_strServerPath})), True, True)
            Finally
                Ixrinia.Common.Common.m_strDataAcqInterval = CStr(aoShared(0))
                Ixrinia.Common.Common.m_bContAutoDisc = CBool(aoShared(1))
                Ixrinia.Common.Common.m_strGlobalLevelUnit = CStr(aoShared(2))
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Level Y title, gradient background and gage 1's line and colour: the preview shows them,
    ''' Save writes and applies them, closing unsaved (the close box; the Cancel button is hidden)
    ''' leaves them and goes home, the next start reads them.
    ''' </summary>
    <Fact>
    Public Sub ConfigureGraph_PreviewSaveClose_ReadAgainAtTheNextStart()
        Using kept As New ToolsUse()
            ToolsUse.Run(Sub(p)
                             Dim frm As Ixrinia.GraphSettings = Nothing
                             Assert.Equal({True, True, True}, p.OnUI(Function()
                                                                         p.Form.ConfigGraphToolStripMenuItem.PerformClick()
                                                                         frm = ToolsUse.Screens.GraphSettings
                                                                         frm.XAxisTitle.Text = "Hours"
                                                                         frm.PressureYAxisTitle.Text = "Depth"
                                                                         frm.RadioButtonLevelBGGradient.Checked = True
                                                                         frm.LineStyleTansducer1.SelectedIndex = 2
                                                                         frm.ColorTansducer1.SelectedColor = System.Drawing.Color.Green
                                                                         frm.ButtonPreview.PerformClick()
                                                                         Return {ToolsUse.Hosts(frm), frm.AxiPlotPreview.YAxis(0).Title = "Depth", frm.AxiPlotPreview.BackGroundGradientEnabled}
                                                                     End Function))
                             Assert.Equal({"Depth ( psi )", "True", "True"}, p.OnUI(Function()
                                                                                        frm.ButtonSave.PerformClick()
                                                                                        Return {p.Form.AxiPlotPressure.YAxis(0).Title, p.Form.Graph.GraphPropertyList(0).Background.GradientEnabled.ToString(), ToolsUse.Screens.HomeScreen.Visible.ToString()}
                                                                                    End Function))
                             Assert.Contains("Depth", File.ReadAllText(Path.Combine(ToolsUse.Dir, "GraphSettings.xml")))
                             Assert.Equal({"Depth", "True", "Depth"}, p.OnUI(Function()
                                                                                 p.Form.ConfigGraphToolStripMenuItem.PerformClick()
                                                                                 frm = ToolsUse.Screens.GraphSettings
                                                                                 Dim strShown As String = frm.PressureYAxisTitle.Text
                                                                                 frm.PressureYAxisTitle.Text = "Other"
                                                                                 ToolsUse.Raise(frm.PictureBoxClose, "OnClick", EventArgs.Empty)
                                                                                 Return {strShown, ToolsUse.Screens.HomeScreen.Visible.ToString(), p.Form.Graph.GraphPropertyList(0).YAxis.Title}
                                                                             End Function))
                         End Sub)
            ToolsUse.Run(Sub(p) Assert.Equal({"Hours", "Depth", "Depth ( psi )", "2", CStr(RGB(0, 128, 0))},
                                             p.OnUI(Function() {p.Form.Graph.Xaxis.Title, p.Form.Graph.GraphPropertyList(0).YAxis.Title, p.Form.AxiPlotPressure.YAxis(0).Title,
                                                                CStr(p.Form.Graph.TransducerProperty(0).LineStyle), CStr(p.Form.Graph.TransducerProperty(0).Color)})), False, True)
        End Using
    End Sub

End Class
