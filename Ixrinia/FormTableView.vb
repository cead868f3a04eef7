Imports System.Threading
Imports System.Globalization

Public Class FormTableView
    ''' <summary>
    ''' Private var to hold the CSV file path
    ''' </summary>
    ''' <remarks></remarks>
    Private m_strFilePath As String

    ''' <summary>
    ''' Exception raised while the CSV file was read, if any
    ''' </summary>
    ''' <remarks></remarks>
    Private m_LoadException As Exception

    ''' <summary>
    ''' Public method to be called by outside to assign the file path 
    ''' </summary>
    ''' <param name="strFilePath"></param>
    ''' <remarks></remarks>
    Public Sub SetFilePath(ByVal strFilePath As String)
        ' Must be called before the form loads, because Load reads this path.
        m_strFilePath = strFilePath
    End Sub

    ''' <summary>
    ''' On load read from the CSV and assign it to grid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FormTableView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormMain.AddToLog("GridView Operation Start")
        Try

            dgvCSVData.Visible = False

            'If two files are opened together then the crash occurs
            PictureBoxClose.Visible = False

            ' The worker thread is joined at once, so the load runs to completion before Load
            ' continues and the UI thread waits for it.
            Dim _ThreadLoadCSV As New System.Threading.Thread(AddressOf LoadCSVFileAsync)

            ' Start the thread and join
            m_LoadException = Nothing
            _ThreadLoadCSV.Start()
            _ThreadLoadCSV.Join()
            If (m_LoadException IsNot Nothing) Then
                Throw m_LoadException
            End If

            ' Bound only after the join, so the grid always receives the fully built table.
            dgvCSVData.DataSource = ApplicationConstant.csvDataTable
        Catch ex As Exception
            FormMain.AddToLog("Load CSV Exception")
            FormMain.AddToLog(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
            Throw ex
        End Try

        'Set the column width and font
        SetColumWidthAndFont()

        Try
            FormMain.AddToLog("Sheet Appearence")
            FormMain.AddToLog("AxSpreadsheetViewLog Visible")

            FormMain.SetStatusBarText("Sheet is Ready...", FormMain.StatusBarAlarmLevel.AlarmLevel_Information)
            FormMain.Common.ChildScreenBaseLocationAndSize.Clear()
            FormMain.ChangeScreenbutton()

        Catch ex As Exception
            FormMain.AddToLog("Sheet Appearence exception")
            FormMain.AddToLog(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
            Throw ex
        End Try
        FormMain.AddToLog("AxSpreadsheetViewLog Operation End")
    End Sub


    Private Sub PictureBoxClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBoxClose.Click
        Try
            FormMainContainer.ClearContainer()
            FormMain.SetTabViewBackImage(0)
            ' The graph screen keeps its screen type; every other screen returns to home.
            If (FormMain.eScreenType <> FormMain.ScreenType.Graph_Screen) Then
                FormMain.eScreenType = FormMain.ScreenType.Home_Screen
                ' The list view button is enabled only for 1 to 4 transducers.
                If (FormMain.Common.TransducerList.Count > 4) Then
                    FormMain.ButtonListView.Enabled = False
                ElseIf (FormMain.Common.TransducerList.Count = 0) Then
                    FormMain.ButtonListView.Enabled = False
                Else
                    FormMain.ButtonListView.Enabled = True
                End If
            End If

            ' The temporary file is removed on every close, before the home screen is shown.
            If System.IO.File.Exists(FormMain.m_strTempFilePath) Then
                System.IO.File.Delete(FormMain.m_strTempFilePath)
            End If

            FormMain.ShowHomeScreen()
            FormMain.ManageViewAndGraphButton()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Set column width and font for the grid
    ''' </summary>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Globalization", "CA1303")> _
    Public Sub SetColumWidthAndFont()

        Dim M_Wfactor As Double
        Dim M_Hfactor As Double

        M_Wfactor = FormMain.PanelCenter.Width / 870
        M_Hfactor = FormMain.PanelCenter.Height / 415

        If FormMain.WindowState = FormWindowState.Minimized Then
            M_Wfactor = FormMain.Common.m_Wfactor
            M_Hfactor = FormMain.Common.m_Hfactor
        End If

        Try

            dgvCSVData.BorderStyle = BorderStyle.Fixed3D
            dgvCSVData.CellBorderStyle = DataGridViewCellBorderStyle.Raised
            dgvCSVData.BackgroundColor = Color.LightSkyBlue

            dgvCSVData.Font = New Font(FontFamily.GenericSerif, 6.5, FontStyle.Regular, GraphicsUnit.Pixel)

            dgvCSVData.RowsDefaultCellStyle.BackColor = Color.DeepSkyBlue
            dgvCSVData.RowsDefaultCellStyle.ForeColor = Color.Black
            dgvCSVData.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.[False]

            Dim iRowLoop As Integer

            ' Row 0 is never checked. The match ignores case and surrounding spaces, so " id "
            ' also counts, and only the first match is styled.
            For iRowLoop = 1 To dgvCSVData.Rows.Count - 1
                'Search from ID on 

                If dgvCSVData.Rows(iRowLoop).Cells(0).Value.ToString.Trim.ToUpper = "ID" Then

                    dgvCSVData.Rows(iRowLoop).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                    dgvCSVData.Rows(iRowLoop).DefaultCellStyle.BackColor = Color.SkyBlue

                    dgvCSVData.Rows(iRowLoop).DefaultCellStyle.Font = New Font(FontFamily.GenericSerif, 11.5, FontStyle.Bold, GraphicsUnit.Pixel)

                    Exit Sub
                End If

            Next

        Catch ex As Exception
            FormMain.AddToLog("Find ID from CSV exception")
            FormMain.AddToLog(ex.StackTrace)
            FormMain.LogExceptionInfo(ex)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Load the CSV File From the File Path
    ''' Convert it to Datatable
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadCSVFileAsync()
        Try
            Dim fileData() As String
            Dim datarow As Data.DataRow
            Dim ColumnData() As String
            Dim column As Int16
            Dim strSplit As String
            Dim i As Integer

            ' Separator follows the UI language: English uses ",", any other language uses ";".
            ' For example, "1;2;3" splits into three fields only under a non-English culture.
            If (CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en") Then
                strSplit = ","
            Else
                strSplit = ";"
            End If

            'Create new data table
            ApplicationConstant.csvDataTable = New Data.DataTable("CSV Data Table", strSplit)
            'Read all the File not just the number of row
            fileData = System.IO.File.ReadAllLines(m_strFilePath)

            'Loop from 0 .Last row counter
            For i = 0 To fileData.Length - 1
                datarow = Nothing
                'Split the Column based on Delimiters
                ColumnData = fileData.GetValue(i).ToString().Split(strSplit)

                ' A line with a single field becomes a one-cell row holding the whole trimmed
                ' line.
                If (ColumnData.Length() > 1) Then
                    'Create Rows

                    datarow = ApplicationConstant.csvDataTable.NewRow()

                    'Column count from 0 to Last column
                    For column = 0 To ColumnData.Length() - 1
                        ' Columns are added whenever a line has more fields than the table has
                        ' columns, so the widest line sets the table width.
                        If (column >= ApplicationConstant.csvDataTable.Columns.Count) Then

                            ApplicationConstant.csvDataTable.Columns.Add()

                        End If
                        'Assign column for each row
                        datarow.Item(column) = ColumnData.GetValue(column).ToString.Trim()
                    Next
                Else

                    datarow = ApplicationConstant.csvDataTable.NewRow()
                    ' The first column is created here only when the file's first line has a
                    ' single field.
                    If (i = 0) Then

                        ApplicationConstant.csvDataTable.Columns.Add()
                    End If
                    datarow(0) = fileData.GetValue(i).ToString.Trim()

                End If

                ' Every line adds a row, including blank ones, so grid rows match file lines one
                ' to one.
                ApplicationConstant.csvDataTable.Rows.Add(datarow)
            Next
        Catch ex As Exception
            m_LoadException = ex
            System.Threading.Thread.CurrentThread.Abort()
        Finally
        End Try

    End Sub

End Class
