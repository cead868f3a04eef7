Imports System.IO

''' <summary>
''' Subtracts atmospheric pressure from a level CSV file, using either a fixed psi value or values
''' interpolated from a baro CSV file. The result is written to a new CSV in the chosen unit.
''' </summary>
Public Class FormBaroCompensation

    Dim ToolTipError As ToolTip

    ' Generic list of type Satring that will store Rows of files that need to be written to Output file
    Private levelData As List(Of String)

    ' DataTabel for Holding Baro value
    Private baroData As DataTable

    ' Baro value is static value
    Dim baroValue As Double = 0.0


    ' In Sample File There are 17 Header for Sample Data 
    Private Const NUMBER_OF_HEADER_ROWS As Int16 = 17

    Private stringNewFileName As String

    Private WithEvents GenerateOutPutFileUsingBackGroundWorker As System.ComponentModel.BackgroundWorker
    Private OutPutUnit As String
    Private BaroFile As String
    Private CompensateFile As String
    Private OutputFileName As String
    Private SyncTimeValue As Integer
    ''' <summary>
    ''' True while the output file is being written; CloseForm will not close the form while it is
    ''' set.
    ''' </summary>
    Private OutPutFileCreationThreadRunning As Boolean = False
    Public Sub New()
        ' This call is required by the designer.
        Try
            InitializeComponent()
            ToolTipError = New ToolTip()
            levelData = New List(Of String)
            ' Creating DataTable for Processing data from Baro file
            baroData = New DataTable
            baroData.TableName = "BaroData"

            ' Declaring Column for Holding Acquisation Time with Seconds 

            Dim timeColumn As New DataColumn("AQTIME", Type.GetType("System.DateTime"))
            Dim valueColumn As New DataColumn("LEVELPSI", Type.GetType("System.Double"))

            ' Adding Column to Baro Table
            baroData.Columns.Add(timeColumn)
            baroData.Columns.Add(valueColumn)

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub CloseForm()
        Try
            ' While the output is being written, the form stays open and only shows a wait
            ' message.
            If OutPutFileCreationThreadRunning Then
                labelWait.Text = LangDef.LoadString("WaitForOutPutFileTxt")
            Else
                FormMainContainer.ClearContainer()
                FormMain.SetTabViewBackImage(0)

                If FormMain.eScreenType <> FormMain.ScreenType.Graph_Screen Then
                    FormMain.eScreenType = FormMain.ScreenType.Home_Screen
                    ' More than four transducers disables the list view, and one to four enables
                    ' it. With none, its state is left as it is.
                    If FormMain.Common.TransducerList.Count > 4 Then
                        FormMain.ButtonListView.Enabled = False
                    ElseIf FormMain.Common.TransducerList.Count > 0 Then
                        FormMain.ButtonListView.Enabled = True
                    End If
                End If
                FormMain.ShowHomeScreen()
                ' Always call this function to show set container Properties
                FormMain.ManageViewAndGraphButton()

            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub ButtonCancelCompensation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancelCompensation.Click
        CloseForm()

    End Sub
    Private Sub PictureBoxClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.Click
        CloseForm()
    End Sub

    Private Sub ButtonBrowseCompensateFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseCompensateFiles.Click
        Try

            OpenFileDialogBaro.Filter = "CSV File (*.csv)|*.csv|All Files|*.*"
            ' Providing Default File Name as Empty String 
            OpenFileDialogBaro.FileName = String.Empty
            ' The dialog result is not checked. FileName was cleared first, so an empty name
            ' afterwards means the dialog was cancelled.
            OpenFileDialogBaro.ShowDialog()

            ' If the Selected File Name from the OpenFileDialogBaro is Not Empty 
            ' Putting the SelectedFileName into Compensate file name
            If Not String.IsNullOrEmpty(OpenFileDialogBaro.FileName) Then
                TextBoxCompensateFile.Text = OpenFileDialogBaro.FileName
                ' Removes every ".csv", case-sensitive. "well.csv" gives "well_Compensated.csv",
                ' but "well.CSV" gives "well.CSV_Compensated.csv".
                TextBoxOutputFileName.Text = OpenFileDialogBaro.FileName.Replace(".csv", "") + "_Compensated.csv"
                TextBoxOutputFileName.Focus()
                ' Moves the caret to the end so the file-name part of a long path is visible.
                SendKeys.Send("{END}")
            End If
            TextBoxCompensateFile.Focus()
            SendKeys.Send("{END}")
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub ButtonBaroFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBaroFile.Click
        Try

            OpenFileDialogBaro.Filter = "CSV File (*.csv)|*.csv|All Files|*.*"
            ' Providing Default File Name as Empty String 
            OpenFileDialogBaro.FileName = String.Empty
            OpenFileDialogBaro.ShowDialog()

            ' If the Selected File Name from the OpenFileDialogBaro is Not Empty 
            ' Putting the SelectedFileName into Baro file name
            If Not String.IsNullOrEmpty(OpenFileDialogBaro.FileName) Then
                TextBoxBaroFile.Text = OpenFileDialogBaro.FileName
            End If
            TextBoxBaroFile.Focus()
            SendKeys.Send("{END}")

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub


    Private Sub FormBaroCompensation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            PopulateUnit()
            ' Empty context menus remove Paste from the right-click menu. Together with the
            ' Shift+Insert block, this keeps pasted text from getting past the key filters.
            TextBoxSyncTimeValue.ContextMenu = New ContextMenu()
            TextBoxBaroValue.ContextMenu = New ContextMenu()
            ' Populating Default Baro Value as 14.7 
            TextBoxBaroValue.Text = 14.7
            ' Populating Default Synctime as 3600
            TextBoxSyncTimeValue.Text = 3600
            GenerateOutPutFileUsingBackGroundWorker = New System.ComponentModel.BackgroundWorker

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub PopulateUnit()
        ComboBoxUnits.Items.Clear()
        ComboBoxUnits.Items.Add(LangDef.LoadString("psiTxt"))
        ComboBoxUnits.Items.Add(LangDef.LoadString("ftH2OTxt"))
        ComboBoxUnits.Items.Add(LangDef.LoadString("kPaTxt"))
        ComboBoxUnits.Items.Add(LangDef.LoadString("cmH2OTxt"))
        ComboBoxUnits.Items.Add(LangDef.LoadString("mH2OTxt"))
        ComboBoxUnits.Items.Add(LangDef.LoadString("mmH2OTxt"))
        ComboBoxUnits.SelectedIndex = 0
    End Sub

    Private Sub CheckBoxFromBaromFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxFromBaromFile.CheckedChanged
        Try
            LabelBaroFile.Enabled = CheckBoxFromBaromFile.Checked
            TextBoxBaroFile.Enabled = CheckBoxFromBaromFile.Checked
            ButtonBaroFile.Enabled = CheckBoxFromBaromFile.Checked
            LabelBaroValue.Enabled = Not CheckBoxFromBaromFile.Checked
            TextBoxBaroValue.Enabled = Not CheckBoxFromBaromFile.Checked
            If Not TextBoxBaroValue.Enabled Then
                TextBoxBaroValue.Text = String.Empty
            Else
                If String.IsNullOrEmpty(TextBoxBaroValue.Text.Trim) Then
                    TextBoxBaroValue.Text = 14.7
                End If
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try

    End Sub

    Private Sub TextBoxSyncTimeValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxSyncTimeValue.KeyDown
        ' Shift+Insert pastes into a TextBox; swallowing it keeps non-digit text out.
        If e.KeyCode = Keys.Insert AndAlso e.Modifiers = Keys.Shift Then
            e.Handled = True
        End If
    End Sub
    Private Sub TextBoxTime_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxSyncTimeValue.KeyPress
        Try
            ' Keys.D0 to Keys.D9 have the codes of the characters '0' to '9', and Keys.Back has
            ' the code of backspace. Only digits and backspace get through.
            If Not (Asc(e.KeyChar) >= CType(Keys.D0, Integer) AndAlso _
                    Asc(e.KeyChar) <= CType(Keys.D9, Integer) OrElse _
                        Asc(e.KeyChar) = CType(Keys.Back, Integer)) Then

                e.Handled = True
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Try
            If Not ValidateUserInput() Then
                Return
            End If

            If Not ConfirmationToWriteCompensetedValueToFile(TextBoxCompensateFile.Text, TextBoxOutputFileName.Text) Then
                Return
            End If

            ' Set before the work starts, so CloseForm only shows a wait text while the file is
            ' being written.
            OutPutFileCreationThreadRunning = True
            OutPutUnit = ComboBoxUnits.Text
            CompensateFile = TextBoxCompensateFile.Text.Trim
            OutputFileName = TextBoxOutputFileName.Text.Trim
            If String.IsNullOrEmpty(TextBoxSyncTimeValue.Text.Trim) Then
                SyncTimeValue = 0
            Else
                ' Digits-only input can still exceed Integer.MaxValue. Integer.Parse then throws,
                ' and the error branch reports the failure. An empty box gives a window of 0
                ' seconds, so every interpolated reading is flagged.
                SyncTimeValue = Integer.Parse(TextBoxSyncTimeValue.Text.Trim)
            End If

            If Not CheckBoxFromBaromFile.Checked Then
                baroValue = 0.0
                ' TryParse sets baroValue to 0 when the text does not parse, e.g. a lone ".", and
                ' then nothing is subtracted.
                Double.TryParse(TextBoxBaroValue.Text, baroValue)
            Else
                BaroFile = TextBoxBaroFile.Text.Trim
            End If
            Me.Cursor = FormWait.CreateCursor("CCur.ani")

            GenerateOutPutFile()
            ' Shown only after GenerateOutPutFile has returned without an exception.
            FormMessage.ShowMessageBox(LangDef.LoadString("OutputFileCompletedTxt"), "TruWare", "OK", "Cancel", True, "")
            CloseForm()


        Catch ex As Exception
            ChangeTheCursor()
            OutPutFileCreationThreadRunning = False
            FormMessage.ShowMessageBox(("Unable to create output file, please check log file for more details"), "Error", "OK", "Cancel", True, "")
            FormMain.LogExceptionInfo(ex)

        End Try

    End Sub

    Sub GenerateOutPutFile()
        Try

            labelWait.Text = "Please Wait..."
            ' Refresh and DoEvents let the wait text appear before the long synchronous work
            ' starts. Other UI events, such as close clicks, can also run here, which is why
            ' CloseForm checks OutPutFileCreationThreadRunning.
            Me.Refresh()
            Application.DoEvents()

            ' If the Checkbox present in the UI is checked 
            ' It means that Baro File is present, cleaing baro Table and reading from the File
            If CheckBoxFromBaromFile.Checked Then
                ' Cleared so rows from a previous run's baro file are not mixed in when OK is
                ' pressed again.
                baroData.Clear()
                ' Reading the Baro File and Updating Baro Table 
                ReadBaroFileAndPrepareList(BaroFile)
            End If


            ' Reading the Compenset data file and Updating Level Data 
            ReadAndCalculateData(CompensateFile, OutPutUnit)

            'Writing data into new compenset data file 
            WriteCompensetedDataToFile()


        Catch ex As Exception
            Throw ex


        Finally
            ' Cleared in Finally so that both the CloseForm after success and the error path find
            ' the flag off.
            OutPutFileCreationThreadRunning = False
            labelWait.Text = ""
            ChangeTheCursor()

        End Try
    End Sub

    Private Sub GenerateOutPutFileUsingBackGroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles GenerateOutPutFileUsingBackGroundWorker.DoWork

        Try

            GenerateOutPutFile()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            FormMain.LogExceptionInfo(ex)
            MessageBox.Show(("Unable to create output file, please check log file for more details"))

        Finally

        End Try

    End Sub

    Private Sub GenerateOutPutFileUsingBackGroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles GenerateOutPutFileUsingBackGroundWorker.RunWorkerCompleted

        Try
            e = Nothing
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        Finally
            ChangeTheCursor()
        End Try
    End Sub


    Sub ChangeTheCursor()
        Me.Cursor = Cursors.Arrow
        OutPutFileCreationThreadRunning = False

    End Sub


    Private Sub ReadBaroFileAndPrepareList(ByVal stringFile As String)
        ' Baro File Looks like this 
        'ID,Program Version,Baro Pressure (psi),Date (m/d/y),Time,Level(PSI),Temp(C),Pressure(psi),Pressure(ftH2O),Seal Count,Status,RSSI,Sample Date (UTC),Sample Time (UTC),Record Date (UTC),Record Time (UTC),Loc,Remark
        ' CSH-A-15,23.1,x,11/22/2008,12:28:42 pm,10.8604865,6.51,29.59179535,25.174473592050685,0,501,9,11/13/2008,17:20:58,11/13/2008,17:22:47,ABC,x


        'Declaring Variables
        Dim streamreader As System.IO.StreamReader
        Dim filestream As System.IO.FileStream = Nothing

        ' Initialising variable 
        streamreader = Nothing
        Dim strUnit As String = String.Empty

        Try
            ' Creating New instance for filestream and streamrider 
            filestream = New System.IO.FileStream(stringFile, IO.FileMode.Open, IO.FileAccess.Read)
            streamreader = New System.IO.StreamReader(stringFile)

            'Variable Holds one line of Baro file data 
            Dim strDataLine As String
            Dim strSplitLine() As String
            Dim levelDataCulumnNumber As Integer

            Do Until streamreader.EndOfStream
                ' Reading One line of Data from File 
                strDataLine = streamreader.ReadLine.Trim

                ' Spliting line of data with comma with comma 
                strSplitLine = strDataLine.Split(",")

                ' if splitline has lenght zero ignore it assuming it is garbage data 
                If strSplitLine.Length > 1 Then

                    ' If splitline is not having header row
                    If strSplitLine(0) <> "ID" Then
                        ' Rows with an empty date or level cell are skipped. CDbl on column 5 throws
                        ' for non-numeric text, which aborts the baro read.
                        If Not String.IsNullOrEmpty(strSplitLine(3)) AndAlso Not String.IsNullOrEmpty(strSplitLine(5)) Then
                            Dim splitline() As String = strSplitLine(3).Split("'")
                            Dim newRow As DataRow = baroData.NewRow()
                            Dim timeCulumn As DataColumn = baroData.Columns("AQTIME")
                            Dim levelPsiCulumn As DataColumn = baroData.Columns("LEVELPSI")
                            ' Same apostrophe handling as the level file. The date text and the
                            ' time in column 4 are converted to DateTime by the typed AQTIME column.
                            If strSplitLine(3).Contains("'") Then
                                newRow(timeCulumn.ColumnName) = splitline(1) & " " & strSplitLine(4)
                            Else
                                newRow(timeCulumn.ColumnName) = splitline(0) & " " & strSplitLine(4)
                            End If
                            ' The baro level is always read from column 5; only its unit comes
                            ' from the header. strUnit must already have been set by the ID row
                            ' for the unit lookup to match.
                            newRow(levelPsiCulumn.ColumnName) = FormMain.GetValueInPsiUnit(GetLevelUnitFromInputValue(strUnit), CDbl(strSplitLine(5)))
                            baroData.Rows.Add(newRow)

                        End If

                    Else

                        ' Getting values from Level Data  
                        If strSplitLine(5).ToUpper.StartsWith("LEVEL(", StringComparison.InvariantCultureIgnoreCase) Then
                            For levelDataCulumnNumber = 0 To strSplitLine.Length - 1
                                'If String Formating not same, you can change it here.
                                If String.Equals(strSplitLine(levelDataCulumnNumber), "Level(PSI)", StringComparison.InvariantCultureIgnoreCase) Then
                                    strUnit = strSplitLine(levelDataCulumnNumber)

                                ElseIf String.Equals(strSplitLine(levelDataCulumnNumber), "Level(ftH2O)", StringComparison.InvariantCultureIgnoreCase) Then
                                    strUnit = strSplitLine(levelDataCulumnNumber)

                                ElseIf String.Equals(strSplitLine(levelDataCulumnNumber), "Level(kPa)", StringComparison.InvariantCultureIgnoreCase) Then
                                    strUnit = strSplitLine(levelDataCulumnNumber)

                                ElseIf String.Equals(strSplitLine(levelDataCulumnNumber), "Level(cmH2O)", StringComparison.InvariantCultureIgnoreCase) Then
                                    strUnit = strSplitLine(levelDataCulumnNumber)

                                ElseIf String.Equals(strSplitLine(levelDataCulumnNumber), "Level(mH2O)", StringComparison.InvariantCultureIgnoreCase) Then
                                    strUnit = strSplitLine(levelDataCulumnNumber)

                                ElseIf String.Equals(strSplitLine(levelDataCulumnNumber), "Level(mmH2O)", StringComparison.InvariantCultureIgnoreCase) Then
                                    strUnit = strSplitLine(levelDataCulumnNumber)
                                Else
                                    Continue For
                                End If

                                Exit For
                            Next

                        End If

                    End If


                End If

            Loop

        Catch ex As Exception
            Throw New Exception(ex.ToString)
        Finally
            If streamreader IsNot Nothing Then
                streamreader.Close()
                streamreader.Dispose()
            End If

            If filestream IsNot Nothing Then
                filestream.Close()
                filestream.Dispose()
            End If


        End Try
    End Sub

    Private Sub ReadAndCalculateData(ByVal stringFile As String, ByVal OutPutUnit As String)
        ' Compenset OutFile Looks like this 
        ' ID,Program Version,Baro Pressure (psi),Date (m/d/y),Time,Level(PSI),Temp(C),Pressure(psi),Pressure(ftH2O),Seal Count,Status,RSSI,Sample Date (UTC),Sample Time (UTC),Record Date (UTC),Record Time (UTC),Loc,Remark
        '        CSH-A-15,23.1,x,11/22/2008,12:28:42 pm,184.6761063,34.6,504.8039841,- 4.148156355996644,0,501,9,11/14/2008,16:33:32,11/14/2008,16:35:21,ABC,x
        Dim streamreader As System.IO.StreamReader
        Dim filestream As System.IO.FileStream = Nothing
        ' Object Containing one line of data from file
        Dim levelDataObject As New LevelData
        ' Variable to Hold Level Data Number from Compenset Data
        Dim levelDataNumber As Integer = -1
        ' Varibale Holds Line Number Where compensed value need to be put
        Dim lineNumber As Integer = 0

        ' Variable Holds message in case passed data is out of Baro Sync Time ( for Baro File) or BAro File passed date is not present for complete time Synctimevalue before or after  
        Dim message As String = String.Empty
        ' Initialising variable 
        streamreader = Nothing

        Dim strUnit As String = String.Empty


        Dim strDataLine As String = String.Empty

        Try
            ' Creating New instance for filestream and streamrider 
            filestream = New System.IO.FileStream(stringFile, IO.FileMode.Open)
            streamreader = New System.IO.StreamReader(filestream)
            ' Lines left over from an earlier run would otherwise be written into the new file.
            levelData.Clear()

            'Variable Holds one line of Baro file data 
            Dim strLine As String
            Dim strSplitLine() As String
            Dim strseconSplit() As String
            Dim findBaroResult() As DataRow
            Dim findPreviousDataRow() As DataRow

            Do Until streamreader.EndOfStream
                message = String.Empty
                strLine = streamreader.ReadLine
                ' Spliting line of data with comma with comma 
                strSplitLine = strLine.Split(",")

                ' if splitline has lenght zero ignore it assuming it is garbage data 
                If strSplitLine.Length > 1 Then
                    ' If splitline is not having header row
                    If strSplitLine(0) <> "ID" Then

                        ' A row is compensated if it has both a date and a level, in the column
                        ' the header named; other rows are copied unchanged below.
                        If Not String.IsNullOrEmpty(strSplitLine(3)) AndAlso Not String.IsNullOrEmpty(strSplitLine(levelDataNumber)) Then
                            ' When the date cell holds an apostrophe, the part after the first one
                            ' is used, so "'11/22/2008" gives "11/22/2008". The time in column 4
                            ' is added to the date.
                            If strSplitLine(3).Contains("'") Then
                                strseconSplit = strSplitLine(3).Split("'")
                                levelDataObject.AqTime = CType(strseconSplit(1) & " " & strSplitLine(4), Date)
                            Else
                                levelDataObject.AqTime = CType(strSplitLine(3) & " " & strSplitLine(4), Date)
                            End If
                            ' levelDataNumber stays -1 until the ID header row has been read, so a
                            ' data row with a date before the header fails above and ends the run.
                            ' The level is read from, and its compensated value written back into,
                            ' the column the header named.
                            levelDataObject.RawValue = Convert.ToDouble(strSplitLine(levelDataNumber))
                            ' strUnit holds the heading of the level column, e.g. "Level(ftH2O)".
                            ' The reading is brought to psi so it matches the baro values, which
                            ' are also held in psi.
                            levelDataObject.ConvertedValue = FormMain.GetValueInPsiUnit(GetLevelUnitFromInputValue(strUnit), levelDataObject.RawValue)

                            If Not CheckBoxFromBaromFile.Checked Then
                                ' The fixed baro value is in psi, as the label says. For example,
                                ' a 20.0 psi reading with 14.7 gives 5.3 psi, which is then
                                ' converted to the chosen output unit.
                                levelDataObject.CompensatedValue = levelDataObject.ConvertedValue - baroValue
                                levelDataObject.CompensatedValue = FormMain.GetValueFromPsiUnit(GetLevelUnitFromOutPutUnit(GetUnitInH2OFormat(OutPutUnit)), levelDataObject.CompensatedValue)
                            Else

                                ' Getting baro Value Greater than present time
                                findBaroResult = baroData.Select("AQTIME > '" & levelDataObject.AqTime.ToString & "'", "AQTIME ASC")
                                findPreviousDataRow = baroData.Select("AQTIME < '" & levelDataObject.AqTime.ToString & "'", "AQTIME DESC")

                                ' Both neighbours exist, so the baro pressure is interpolated on
                                ' the straight line between the nearest earlier and nearest later
                                ' baro row. Example: 14.60 psi at 10:00 and 14.72 psi at 11:00
                                ' give a slope of 0.12 / 3600 psi per second. A reading at 10:30
                                ' is 1800 s before the later row, so the baro is 14.72 - 1800 ×
                                ' 0.12 / 3600 = 14.66 psi, and a 20.00 psi reading becomes 5.34
                                ' psi before unit conversion. Both filters are strict, so the two
                                ' rows always have different times and the slope never divides by
                                ' zero.
                                If (findBaroResult IsNot Nothing AndAlso findBaroResult.Length > 0) And _
                                   (findPreviousDataRow IsNot Nothing AndAlso findPreviousDataRow.Length > 0) Then


                                    ' checking if the data present in the Complete data file is within SyncTime value in case of Baro data avilable in file
                                    If System.Math.Abs(DateDiff(DateInterval.Second, CType(findBaroResult(0)("AQTIME"), Date), levelDataObject.AqTime)) > Integer.Parse(SyncTimeValue) Then
                                        ' Only the distance to the later baro row is tested
                                        ' against the sync time. The reading is still compensated,
                                        ' and this text goes into the last column of its output
                                        ' row.
                                        message = "Baro Data Aquisition Time Outside Of Sync Time Window"

                                    End If

                                    ' Calculate slope 
                                    Dim slope As Double = CalculateGradiant(CType(findBaroResult(0)("AQTIME"), Date), CType(findPreviousDataRow(0)("AQTIME"), Date), CDbl(findBaroResult(0)("LEVELPSI")), CDbl(findPreviousDataRow(0)("LEVELPSI")))

                                    'calculate Delta second for slope
                                    Dim datevalue As Date = CType(findBaroResult(0)("AQTIME"), Date)
                                    ' Seconds from the reading forward to the later baro row,
                                    ' rounded to a whole number on assignment to Int64.
                                    Dim deltasecond As Int64 = (datevalue - levelDataObject.AqTime).TotalSeconds

                                    ' calculating Delta
                                    levelDataObject.CompensatedValue = slope * deltasecond

                                    ' Calculating Adjusted Level by substracting Delta
                                    levelDataObject.CompensatedValue = findBaroResult(0)("LEVELPSI") - levelDataObject.CompensatedValue

                                    'Finally adding adjusted lelve into current level Psi 
                                    levelDataObject.CompensatedValue = levelDataObject.ConvertedValue - levelDataObject.CompensatedValue
                                    levelDataObject.CompensatedValue = FormMain.GetValueFromPsiUnit(GetLevelUnitFromOutPutUnit(GetUnitInH2OFormat(OutPutUnit)), levelDataObject.CompensatedValue)


                                ElseIf (findBaroResult Is Nothing OrElse findBaroResult.Length = 0) Or (findPreviousDataRow Is Nothing OrElse findPreviousDataRow.Length = 0) Then

                                    Dim topBaroPressureDataFromTable As DataRow = baroData.Rows(0)
                                    Dim latestBaroPressureDataFromTable As DataRow = baroData.Rows(baroData.Rows.Count - 1)
                                    ' If the passed data time is greater than top data time, substract latest time pressure data from current value 
                                    If levelDataObject.AqTime >= latestBaroPressureDataFromTable("AQTIME") Then
                                        levelDataObject.CompensatedValue = levelDataObject.ConvertedValue - latestBaroPressureDataFromTable("LEVELPSI")
                                        ' If the passed data time is topper than top data time, substract top time pressure data from current value 
                                    Else
                                        levelDataObject.CompensatedValue = levelDataObject.ConvertedValue - topBaroPressureDataFromTable("LEVELPSI")
                                    End If
                                    levelDataObject.CompensatedValue = FormMain.GetValueFromPsiUnit(GetLevelUnitFromOutPutUnit(GetUnitInH2OFormat(OutPutUnit)), levelDataObject.CompensatedValue)
                                End If
                            End If

                            ' using ByRef after prepairing value storing ro string variable rather than writing into file in same call
                            ' implementing this code to store data to Level Value generic list rather than writing into file  
                            Dim compensetedLineData As String = String.Empty
                            If PrepareCompensetedFileDataOneLineAtATime(strSplitLine, levelDataObject, message, compensetedLineData, levelDataNumber) Then
                                levelData.Add(compensetedLineData)
                                ' Each compensated row is written as soon as it is built, and the
                                ' list is then cleared. The next write call therefore sends only
                                ' new lines.
                                WriteCompensetedDataToFile()
                                levelDataObject.Clear()
                                levelData.Clear()
                            End If

                        Else
                            ' Data rows without a date or a level are copied unchanged, in their
                            ' place.
                            levelData.Add(strLine)
                            WriteCompensetedDataToFile()
                            levelDataObject.Clear()
                            levelData.Clear()
                        End If

                        ' Getting values from Level Data  level data row setting only once getting PSI 
                    ElseIf strSplitLine(0) = "ID" Then
                        Dim levelDataCulumnNumber As Integer
                        For levelDataCulumnNumber = 0 To strSplitLine.Length - 1
                            'If String Formating not same, you can change it here.
                            If String.Equals(strSplitLine(levelDataCulumnNumber), "Level(PSI)", StringComparison.InvariantCultureIgnoreCase) Then
                                strUnit = strSplitLine(levelDataCulumnNumber)
                                levelDataNumber = levelDataCulumnNumber

                            ElseIf String.Equals(strSplitLine(levelDataCulumnNumber), "Level(ftH2O)", StringComparison.InvariantCultureIgnoreCase) Then
                                strUnit = strSplitLine(levelDataCulumnNumber)
                                levelDataNumber = levelDataCulumnNumber

                            ElseIf String.Equals(strSplitLine(levelDataCulumnNumber), "Level(kPa)", StringComparison.InvariantCultureIgnoreCase) Then
                                strUnit = strSplitLine(levelDataCulumnNumber)
                                levelDataNumber = levelDataCulumnNumber

                            ElseIf String.Equals(strSplitLine(levelDataCulumnNumber), "Level(cmH2O)", StringComparison.InvariantCultureIgnoreCase) Then
                                strUnit = strSplitLine(levelDataCulumnNumber)
                                levelDataNumber = levelDataCulumnNumber

                            ElseIf String.Equals(strSplitLine(levelDataCulumnNumber), "Level(mH2O)", StringComparison.InvariantCultureIgnoreCase) Then
                                strUnit = strSplitLine(levelDataCulumnNumber)
                                levelDataNumber = levelDataCulumnNumber

                            ElseIf String.Equals(strSplitLine(levelDataCulumnNumber), "Level(mmH2O)", StringComparison.InvariantCultureIgnoreCase) Then
                                strUnit = strSplitLine(levelDataCulumnNumber)
                                levelDataNumber = levelDataCulumnNumber
                            Else
                                Continue For
                            End If

                            Exit For
                        Next
                        ' Converting string Unit to proper case
                        Dim LevelPressure As String = OutPutUnit
                        ' Only "psi" is normalised, to "PSI", so the heading reads "Level(PSI)".
                        ' Other units keep the combo text.
                        If String.Equals(LevelPressure, "PSI", StringComparison.InvariantCultureIgnoreCase) Then
                            LevelPressure = LevelPressure.ToUpper()
                        End If
                        'Changing the Level Data from the sample data file for output compentse file showing OutPutUnit Pressure Value
                        If strLine.Trim.EndsWith(",") Then
                            ' The header is only queued here. It goes out with the next write
                            ' call, which carries the first data or pass-through line, or with the
                            ' final write in GenerateOutPutFile if no line follows. The level
                            ' heading is renamed to the output unit, and a Remark heading is added
                            ' for the message column that ends each data row. Replace changes
                            ' every occurrence of that heading text on the line.
                            levelData.Add(strLine.Replace(strSplitLine(levelDataNumber), "Level(" + LevelPressure + ")") + "Remark,")
                        Else
                            levelData.Add(strLine.Replace(strSplitLine(levelDataNumber), "Level(" + LevelPressure + ")") + ",Remark,")
                        End If


                    Else

                        levelData.Add(strLine)
                        WriteCompensetedDataToFile()
                        levelDataObject.Clear()
                        levelData.Clear()

                    End If

                Else

                    ' Lines without a comma are copied unchanged, in their place.
                    levelData.Add(strLine)
                    WriteCompensetedDataToFile()
                    levelDataObject.Clear()
                    levelData.Clear()
                End If


                lineNumber = lineNumber + 1
            Loop

        Catch ex As Exception
            Throw New Exception(ex.ToString)

        Finally
            If streamreader IsNot Nothing Then
                streamreader.Close()
                streamreader.Dispose()
            End If

            If filestream IsNot Nothing Then
                filestream.Close()
                filestream.Dispose()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Maps the combo box unit text to the names GetLevelUnitFromOutPutUnit expects. Matching is
    ''' exact and case-sensitive, and any other text returns "PSI".
    ''' </summary>
    Private Function GetUnitInH2OFormat(ByVal strUnit As String) As String

        Dim result As String = "PSI"
        Try
            Select Case strUnit
                Case "psi"
                    result = "psi"

                ' Converting from input Ft to ftH20 
                Case "ft", "ftH2O"
                    result = "ftH2O"
                Case "kPa"
                    result = "kPa"
                Case "cm", "cmH2O"
                    result = "cmH2O"
                Case "m", "mH2O"
                    result = "mH2O"
                Case "mm", "mmH2O"
                    result = "mmH2O"
            End Select

            Return result

        Catch ex As Exception
        End Try

        Return result
    End Function

    ''' <summary>
    ''' This function split the input string and check for 
    ''' </summary>
    ''' <param name="splitLine">Seperated Level Data</param>
    ''' <param name="levelData">Level Data object</param>
    ''' <param name="levelColumn">The level column the header named</param>
    Private Function PrepareCompensetedFileDataOneLineAtATime(ByVal splitLine() As String, ByVal levelData As LevelData, ByVal message As String, ByRef compensetedFileLine As String, ByVal levelColumn As Integer) As Boolean
        Dim result As Boolean = True
        compensetedFileLine = String.Empty

        If splitLine Is Nothing Then
            result = False
        Else
            Try

                ' putting Compensted value in the Compenset data file 
                splitLine(levelColumn) = levelData.CompensatedValue.ToString("##0.######")

                'generating Splited line to store in Oulput
                Dim cellNumber As Integer
                ' Blank cells stay in their place, so each value keeps its heading; only an empty
                ' last cell (the row's closing comma) is left out. Each written cell is followed by
                ' a comma. The message, which may be empty, is added last under the Remark
                ' heading, so every row ends with a comma.
                For cellNumber = 0 To splitLine.Length() - 1
                    If splitLine(cellNumber).Length > 0 OrElse cellNumber < splitLine.Length() - 1 Then
                        compensetedFileLine += splitLine(cellNumber) & ","
                    End If


                Next
                ' Adding message in output file that the Compensetion value is out of Sync time
                compensetedFileLine += message & ","


                result = True

            Catch ex As Exception
                FormMain.LogExceptionInfo(ex)
                Throw New Exception(ex.ToString)

            End Try
        End If

        Return result

    End Function

    ''' <summary>
    ''' This function calculates changes in the Pressure and also Changes Time 
    ''' </summary>
    ''' <param name="BaroTimeOfAcqForGreater">Baro Acquired Time for Greater value</param>
    ''' <param name="BaroTimeOfAcqForLesser">Baro Acquired Time for Lesser value</param>
    ''' <param name="BaroPressureForGreater">Baro Pressure for Greater Value</param>
    ''' <param name="BaroPressureForLesser">Baro Pressure for Lesser Value</param>
    ''' <returns>Gradient/result</returns>
    Private Function CalculateGradiant(ByVal BaroTimeOfAcqForGreater As Date, _
                                       ByVal BaroTimeOfAcqForLesser As Date, _
                                       ByVal BaroPressureForGreater As Double, _
                                       ByVal BaroPressureForLesser As Double) As Double

        Dim result As Double
        ' Difference time
        Dim diffTime As TimeSpan = BaroTimeOfAcqForGreater - BaroTimeOfAcqForLesser
        ' difference denotes Pressure 
        Dim diffDenotes As Double = BaroPressureForGreater - BaroPressureForLesser
        ' Pressure change per second between the two baro rows. The caller passes a strictly later
        ' time first, so TotalSeconds is positive.
        result = diffDenotes / diffTime.TotalSeconds
        Return result
    End Function

    ''' <summary>
    ''' This code writes into new Coompensted data file. 
    ''' File is getting written one line at a time 
    ''' </summary>
    Private Sub WriteCompensetedDataToFile()

        ' This code takes Generic List (having one line of file data) from Level Data and write line by line in the Data file 
        'ID,Program Version,Baro Pressure (psi),Date (m/d/y),Time,Level(PSI),Temp(C),Pressure(psi),Pressure(ftH2O),Seal Count,Status,RSSI,Sample Date (UTC),Sample Time (UTC),Record Date (UTC),Record Time (UTC),Loc,Remark

        Static fileStream As Stream = Nothing
        ' Static locals keep their values between calls for this form instance. Only the very
        ' first call creates (truncates) the output file. Every later call appends, including
        ' calls from later runs. This relies on ConfirmationToWriteCompensetedValueToFile having
        ' deleted any old output file first; Append creates a missing file.
        Static streamWriter As StreamWriter = Nothing
        Try
            ' Creating new file stream and stream writer to open output file and write result if FileStream Object is nothing 
            ' Otherwise appending result in the file 
            If fileStream Is Nothing Then

                ' Creating new instance of FileStream
                ' FileMode.Create mode crate new File if in case file not exist other wise it overwrite existing file 
                fileStream = New FileStream(OutputFileName, FileMode.Create, FileAccess.ReadWrite)

                ' Creating new instance of Stream Writer 
                streamWriter = New StreamWriter(fileStream)
            Else
                ' Creating instance of FileStream with FileMode.Append option this mode append data to the end of the file 
                fileStream = New FileStream(OutputFileName, FileMode.Append, FileAccess.Write)
                streamWriter = New StreamWriter(fileStream)
            End If
            ' Looping on generic list For writing compeset level data in the data file 
            For Each levelLine As String In levelData
                streamWriter.WriteLine(levelLine)
            Next

        Catch ex As Exception
            Throw New Exception(ex.ToString)

        Finally

            'Closing File Stream and Strem Writer
            If streamWriter IsNot Nothing Then
                ' Flushed and closed after every call, so the file is reopened for each line and
                ' is complete on disk after each write.
                streamWriter.Flush()
                streamWriter.Close()
            End If

            If fileStream IsNot Nothing Then
                fileStream.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' This method ask for confirmation if the output file is already present 
    ''' </summary>
    Private Function ConfirmationToWriteCompensetedValueToFile(ByVal stringPath As String, ByRef stringNewFileName As String) As Boolean
        ' Starts as Yes, so a missing output file skips the prompt and counts as confirmed.
        Dim result As DialogResult = Windows.Forms.DialogResult.Yes
        Dim returnValue As Boolean = True
        Try
            If System.IO.File.Exists(stringNewFileName) Then
                result = MessageBox.Show(stringNewFileName & LangDef.LoadString("FileOverrideTxt"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            End If

            If result = Windows.Forms.DialogResult.No Then
                returnValue = False
            Else
                ' Deleting is needed because every later write appends. File.Delete does nothing
                ' for a file that does not exist, so this also runs when no prompt was shown.
                System.IO.File.Delete(stringNewFileName)
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
            Throw New Exception(ex.ToString)

        Finally

        End Try

        Return returnValue
    End Function

    Private Sub TextBoxBaroValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxBaroValue.KeyDown
        If e.KeyCode = Keys.Insert AndAlso e.Modifiers = Keys.Shift Then
            e.Handled = True
        End If
    End Sub
    Private Sub TextBoxBaroValue_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxBaroValue.KeyPress
        Try
            ' ("." & Nothing) is just ".", so a decimal point is let through before the digit
            ' check. More than one point is rejected in ValidateUserInput.
            If ("." & Nothing).IndexOf(e.KeyChar) >= 0 Then Exit Sub

            If Not (Asc(e.KeyChar) >= CType(Keys.D0, Integer) AndAlso _
                    Asc(e.KeyChar) <= CType(Keys.D9, Integer) OrElse _
                        Asc(e.KeyChar) = CType(Keys.Back, Integer)) Then
                e.Handled = True
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Function ValidateUserInput() As Boolean
        ErrorProvider.Clear()
        Try
            If String.IsNullOrEmpty(TextBoxCompensateFile.Text.Trim) Then
                ErrorProvider.SetError(TextBoxCompensateFile, LangDef.LoadString("FileToBeCompensateErrTxt"))
                Return False
            End If
            If Not TextBoxCompensateFile.Text.Trim.EndsWith(".csv", StringComparison.InvariantCultureIgnoreCase) Then
                ErrorProvider.SetError(TextBoxCompensateFile, LangDef.LoadString("FileToBeCompensateType"))
                Return False
            End If
            If CheckBoxFromBaromFile.Checked AndAlso String.IsNullOrEmpty(TextBoxBaroFile.Text.Trim) Then
                ErrorProvider.SetError(TextBoxBaroFile, LangDef.LoadString("BaroFileErrTxt"))
                Return False
            End If
            ' The baro file and the level file must differ; the comparison ignores case.
            If CheckBoxFromBaromFile.Checked AndAlso String.Equals(TextBoxCompensateFile.Text.Trim, TextBoxBaroFile.Text.Trim, StringComparison.InvariantCultureIgnoreCase) Then
                ErrorProvider.SetError(TextBoxBaroFile, LangDef.LoadString("BaroAndCompensateFileSameErrTxt"))
                Return False
            End If
            If CheckBoxFromBaromFile.Checked AndAlso Not TextBoxBaroFile.Text.Trim.EndsWith(".csv", StringComparison.InvariantCultureIgnoreCase) Then
                ErrorProvider.SetError(TextBoxBaroFile, LangDef.LoadString("BaroFileType"))
                Return False
            End If
            If Not CheckBoxFromBaromFile.Checked AndAlso String.IsNullOrEmpty(TextBoxBaroValue.Text.Trim) Then
                ErrorProvider.SetError(TextBoxBaroValue, LangDef.LoadString("BaroValueErrTxt"))
                Return False
            End If

            ' More than two parts means more than one decimal point, e.g. "14.7.1".
            If Not CheckBoxFromBaromFile.Checked AndAlso TextBoxBaroValue.Text.Trim.Split(".").Length > 2 Then
                ErrorProvider.SetError(TextBoxBaroValue, LangDef.LoadString("BaroValueInvalidErrTxt"))
                Return False
            End If

        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)

        End Try

        Return True

    End Function

    Private Function GetLevelUnitFromInputValue(ByVal unit As String) As Common.LevelUnit
        Try

            Select Case unit
                Case "Level(PSI)", 1
                    Return Common.LevelUnit.psi
                Case "Level(ftH2O)", 1
                    Return Common.LevelUnit.FeetOfH2O
                Case "Level(kPa)", 1
                    Return Common.LevelUnit.kPa
                Case "Level(cmH2O)", 1
                    Return Common.LevelUnit.cmH2O
                Case "Level(mH2O)", 1
                    Return Common.LevelUnit.mH2O
                Case "Level(mmH2O)", 1
                    Return Common.LevelUnit.mmH2O

            End Select
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
            Throw New Exception(ex.ToString)
        End Try

    End Function

    Private Function GetLevelUnitFromOutPutUnit(ByVal unit As String) As Common.LevelUnit
        Try

            Select Case unit
                Case "psi", 1
                    Return Common.LevelUnit.psi
                Case "ftH2O", 1
                    Return Common.LevelUnit.FeetOfH2O
                Case "kPa", 1
                    Return Common.LevelUnit.kPa
                Case "cmH2O", 1
                    Return Common.LevelUnit.cmH2O
                Case "mH2O", 1
                    Return Common.LevelUnit.mH2O
                Case "mmH2O", 1
                    Return Common.LevelUnit.mmH2O

            End Select
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
            Throw New Exception(ex.ToString)
        End Try

    End Function

End Class '  Form class
