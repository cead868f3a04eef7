''' <summary>
''' Shows the transducers that belong to one site in a grid, with a Back button to the site list and
''' a close button to the home screen. Before the form loads, the caller sets m_strSiteName. The
''' Load handler then localizes the captions and calls PopulateTransducerList, which reads
''' Transducers.xml from the startup folder and adds a row for each SerialNo element whose Site
''' child equals that name. Load then sizes the grid and group box to show at most 13 rows.
''' SetSitTransducereListColumWidth rescales fonts, column widths and row heights from the size of
''' the main panel.
''' </summary>
Public Class FormSiteTransducer
#Region "Declarations"
    ''' <summary>
    ''' Its values are used as grid indexes: SerialNo is column 0 and Name is column 1.
    ''' </summary>
    Enum ColumnHeader
        SerialNo
        Name
    End Enum
    ''' <summary>
    ''' This must be set before the form loads. If it is Nothing, PopulateTransducerList returns
    ''' before clearing, so rows from an earlier fill stay in the grid.
    ''' </summary>
    Public m_strSiteName As String = Nothing
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

    ''' <summary>
    ''' It walks the top-level reader node by node, and for each node that has a SerialNo attribute
    ''' it scans only that node's subtree for its Site and Name children.
    ''' </summary>
    Private Sub PopulateTransducerList()
        If m_strSiteName Is Nothing Then Exit Sub
        DataGridViewTransducers.Rows.Clear()
        Dim strFileName As String = Application.StartupPath & "\" & "Transducers.xml"
        ' The grid has already been cleared at this point, so a missing file leaves it empty.
        If IO.File.Exists(strFileName) = False Then Exit Sub
        ' This flag flips after each added row, so rows alternate starting with light blue: blue,
        ' white, blue, and so on.
        Dim bColorChange As Boolean = True
        Try
            Using xmlSiteReader As New Xml.XmlTextReader(strFileName)
                ' With the resolver set to Nothing, no external DTDs or entities referenced by the
                ' file are fetched.
                xmlSiteReader.XmlResolver = Nothing
                While xmlSiteReader.Read()
                    Dim strSerialNo As String = xmlSiteReader.GetAttribute("SerialNo")
                    Dim strSiteName As String = ""
                    Dim strSiteLocation As String = ""
                    ' GetAttribute returns Nothing when the attribute is absent, and VB treats
                    ' Nothing as equal to "", so such nodes are skipped.
                    If strSerialNo <> "" Then
                        ' The subtree reader cannot read past the current element. Closing it at
                        ' the end moves the outer reader past the whole element, so the outer loop
                        ' continues with the next sibling.
                        Dim xmlTransducerReader As Xml.XmlReader = xmlSiteReader.ReadSubtree()
                        While xmlTransducerReader.Read
                            If xmlTransducerReader.NodeType = Xml.XmlNodeType.Element And xmlTransducerReader.Name = "Site" Then
                                strSiteLocation = xmlTransducerReader.ReadElementString
                                ' When the site matches, the values are kept and the scan goes on
                                ' looking for the Name element.
                                If strSiteLocation = m_strSiteName Then
                                Else
                                    ' When the site does not match, all three values are cleared
                                    ' and the scan stops, so the check below rejects this
                                    ' transducer.
                                    strSiteLocation = ""
                                    strSiteName = ""
                                    strSerialNo = ""
                                    Exit While
                                End If
                            ElseIf xmlTransducerReader.NodeType = Xml.XmlNodeType.Element And xmlTransducerReader.Name = "Name" Then
                                strSiteName = xmlTransducerReader.ReadElementString
                            End If
                        End While
                        ' A row is added only if a matching Site element was found; a transducer
                        ' with no Site element is never listed.
                        If strSiteLocation <> "" AndAlso strSerialNo <> "" Then
                            DataGridViewTransducers.Rows.Add()
                            ' Rows.Count - 1 is the index of the row that Rows.Add just appended.
                            DataGridViewTransducers.Rows(DataGridViewTransducers.Rows.Count - 1).Cells(ColumnHeader.SerialNo).Value = strSerialNo
                            DataGridViewTransducers.Rows(DataGridViewTransducers.Rows.Count - 1).Cells(ColumnHeader.Name).Value = strSiteName

                            If bColorChange Then
                                DataGridViewTransducers.Rows(DataGridViewTransducers.Rows.Count - 1).DefaultCellStyle.BackColor = Color.FromArgb(225, 244, 250)
                                bColorChange = False
                            Else
                                DataGridViewTransducers.Rows(DataGridViewTransducers.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
                                bColorChange = True
                            End If
                        End If
                        xmlTransducerReader.Close()
                    End If
                End While
                xmlSiteReader.Close()
            End Using
        Catch ex As Exception
            ' Rows added before the failure stay in the grid.
            Trace.WriteLine("Exception " & ex.StackTrace & ex.Message)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub FormSiteTransducer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            IxriniaGroupBoxTransducers.GroupTitle = m_strSiteName
            ButtonBack.Text = LangDef.LoadString("BackTxt")
            DataGridViewTransducers.Columns.Item(ColumnHeader.SerialNo).HeaderText = LangDef.LoadString("SerialNoTxt")
            DataGridViewTransducers.Columns.Item(ColumnHeader.Name).HeaderText = LangDef.LoadString("TransducerNameTxt")

            ' The grid is filled before sizing because the height depends on the row count and on
            ' the height of the first row.
            PopulateTransducerList()
            Dim iAddHeight As Integer = 0
            Dim iAddWidth As Integer = 0
            ' Example: with a row height of 22 and 5 rows, the grid grows by 110. With 20 rows, it
            ' is capped at 13 × 22 = 286 and gains 17 pixels of width for the vertical scrollbar.
            If DataGridViewTransducers.Rows.Count > 0 Then
                If DataGridViewTransducers.Rows.Count > 13 Then
                    iAddHeight = DataGridViewTransducers.Rows(0).Height * 13
                    iAddWidth = 17
                Else
                    iAddHeight = DataGridViewTransducers.Rows(0).Height * DataGridViewTransducers.Rows.Count
                End If
            End If
            DataGridViewTransducers.Height = DataGridViewTransducers.ColumnHeadersHeight + iAddHeight
            DataGridViewTransducers.Width = DataGridViewTransducers.Width + iAddWidth
            IxriniaGroupBoxTransducers.Height = IxriniaGroupBoxTransducers.Height + iAddHeight
            ' This centres the transducer box vertically inside the site box; the Double result of
            ' / is converted back to Integer when assigned.
            IxriniaGroupBoxTransducers.Top = IxriniaGroupBoxSite.Height / 2 - IxriniaGroupBoxTransducers.Height / 2
        Catch ex As Exception
            Trace.WriteLine("Exception " & ex.StackTrace & ex.Message)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Scale factors are the panel size divided by a 771×415 reference. When the main form is
    ''' minimized, the factors stored in FormMain.Common are used instead of the panel size.
    ''' </summary>
    Public Sub SetSitTransducereListColumWidth()
        Try
            Dim dFactorW As Double = FormMain.PanelCenter.Width / 771
            Dim dFactorH As Double = FormMain.PanelCenter.Height / 415
            If FormMain.WindowState = FormWindowState.Minimized Then
                dFactorW = FormMain.Common.m_Wfactor
                dFactorH = FormMain.Common.m_Hfactor
            End If
            Dim dCurrentSiteNoFontSize As Double = DataGridViewTransducers.RowsDefaultCellStyle.Font.Size
            Dim iTotalcolmWidth As Integer = 0
            Dim iCurrentHeaderFontSize As Single = 0
            ' The smaller factor is used so text fits on both axes. Example: a 1542×622 panel
            ' gives factors 2 and about 1.5, so both fonts become 8 × 1.5 ≈ 12.
            If dFactorW < dFactorH Then
                iCurrentHeaderFontSize = CSng((8 * dFactorW))
                dCurrentSiteNoFontSize = 8 * dFactorW
            Else
                iCurrentHeaderFontSize = CSng((8 * dFactorH))
                dCurrentSiteNoFontSize = 8 * dFactorH
            End If
            Dim fntColumnHeader As New Font("Calibri", iCurrentHeaderFontSize, FontStyle.Regular)
            DataGridViewTransducers.ColumnHeadersDefaultCellStyle.Font = fntColumnHeader
            Dim iCurrentNamesFontSize As Single = CSng(dCurrentSiteNoFontSize)
            DataGridViewTransducers.RowsDefaultCellStyle.Font = New Font("Calibri", iCurrentNamesFontSize, FontStyle.Regular)

            DataGridViewTransducers.ColumnHeadersHeight = (40 * dFactorH)
            DataGridViewTransducers.ColumnHeadersDefaultCellStyle.Font = fntColumnHeader
            DataGridViewTransducers.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Example: with dFactorW = 1.5, the serial column is Floor(228) = 228 wide and the
            ' name column is Floor(210) = 210.
            DataGridViewTransducers.Columns(ColumnHeader.SerialNo).Width = CInt(Math.Floor(152 * dFactorW))
            iTotalcolmWidth += DataGridViewTransducers.Columns(ColumnHeader.SerialNo).Width

            DataGridViewTransducers.Columns(ColumnHeader.Name).Width = CInt(Math.Floor(140 * dFactorW))
            iTotalcolmWidth += DataGridViewTransducers.Columns(ColumnHeader.Name).Width

            For iRowIndex As Integer = 0 To DataGridViewTransducers.Rows.Count - 1
                DataGridViewTransducers.Rows(iRowIndex).Height = (21 * dFactorH)
            Next
            ' Beyond 13 rows the grid scrolls, so 17 pixels are added for the scrollbar; the +4
            ' below allows for the border.
            If DataGridViewTransducers.Rows.Count > 13 Then
                iTotalcolmWidth += 17
            End If
            DataGridViewTransducers.Width = iTotalcolmWidth + 4
            ' The square of the row count is positive only when there is at least one row, so
            ' Rows(0) is read only when it exists.
            If DataGridViewTransducers.Rows.Count * DataGridViewTransducers.Rows.Count > 0 Then
                DataGridViewTransducers.Height = (DataGridViewTransducers.ColumnHeadersHeight + (Math.Min(DataGridViewTransducers.Rows.Count, 13) * DataGridViewTransducers.Rows(0).Height)) + 4
            Else
                DataGridViewTransducers.Height = DataGridViewTransducers.ColumnHeadersHeight
            End If
        Catch ex As Exception
            Trace.WriteLine("Exception " & ex.StackTrace & ex.Message)
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' This returns to the home screen. The screen type is reset to Home_Screen unless a graph is
    ''' showing.
    ''' </summary>
    Private Sub PictureBoxClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.Click
        Try
            FormMainContainer.ClearContainer()
            FormMain.SetTabViewBackImage(0)
            If FormMain.eScreenType <> FormMain.ScreenType.Graph_Screen Then
                FormMain.eScreenType = FormMain.ScreenType.Home_Screen
                ' The list-view button is enabled only when there are 4 or fewer transducers.
                If FormMain.Common.TransducerList.Count > 4 Then
                    FormMain.ButtonListView.Enabled = False
                Else
                    FormMain.ButtonListView.Enabled = True
                End If
            End If
            FormMain.ShowHomeScreen()
            FormMain.ManageViewAndGraphButton()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The site list is refreshed first, so the re-shown view reflects current data before it is
    ''' put back in the container.
    ''' </summary>
    Private Sub ButtonBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBack.Click
        Try
            FormSiteListView.UpdateSiteList()
            FormMainContainer.ClearContainer()
            FormMainContainer.AddItemsToContainer(FormSiteListView)
            FormMainContainer.AddContainerToMainWindow()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
End Class
