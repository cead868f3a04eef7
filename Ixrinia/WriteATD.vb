Imports System.IO
Imports System.Globalization

''' <summary>
''' Writes the program's data files under MyDocuments\TruBlue\TruBlueData:
''' - the live data file, opened after each discovery in the Live folder;
''' - the logged data file of a test, written from the ReadScannedData replies while the test is
'''   extracted, in the Site folder;
''' - Temp1.csv, a copy of a data file for the table or graph view.
''' A data file starts with lines of one field each (title and details), then the column row whose
''' first field is "ID", then one row per record. Fields are separated by "," with "." decimals
''' when the UI language is English and by ";" with the culture's decimals otherwise, as
''' FormTableView reads them. Closed files are moved into a subfolder named by their date
''' (yyyy-MM-dd) on exit, as FindAndRemoveLegasy does with older files.
''' </summary>
Public Class WriteATD

    ''' <summary>
    ''' The temp file written by the last ReadAndWriteTempFor* call.
    ''' </summary>
    Public m_TempFileName As String = ""

    Private m_swLiveFile As StreamWriter
    Private m_strLiveFilePath As String = ""
    Private m_nLiveScanNo As Integer
    Private m_swAutologFile As StreamWriter
    Private m_strAutologFilePath As String = ""
    ''' <summary>
    ''' Transducer and channels of the open autolog file; a reply for another one starts a new file.
    ''' </summary>
    Private m_strAutologKey As String = ""
    Private m_nAutologScanNo As Integer
    Private m_nAutologColumns As Integer
    ''' <summary>
    ''' Files closed in this session with the date of their last write, moved by
    ''' MoveFileToDataFileLocation.
    ''' </summary>
    Private m_lstClosedFiles As New List(Of KeyValuePair(Of String, Date))
    Private ReadOnly m_objFileLock As New Object

    ''' <summary>
    ''' MyDocuments\TruBlue\TruBlueData, the folder FormMain creates Site and Live in.
    ''' </summary>
    Private Shared Function GetDataDirectory() As String
        Return Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "TruBlue", "TruBlueData")
    End Function

    ''' <summary>
    ''' "," for an English UI, ";" otherwise; the same rule as FormTableView's reader.
    ''' </summary>
    Private Shared Function GetSeparator() As Char
        If CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "en" Then Return ","c
        Return ";"c
    End Function

    ''' <summary>
    ''' A text for a one-field line or a cell: the separators are replaced by spaces.
    ''' </summary>
    Private Shared Function CleanField(ByVal strText As String, ByVal chSeparator As Char) As String
        If strText Is Nothing Then Return ""
        Return strText.Replace(chSeparator, " "c).Replace(ControlChars.Cr, " "c).Replace(ControlChars.Lf, " "c).Trim()
    End Function

    ''' <summary>
    ''' Unit text for the column titles, spelled as FormBaroCompensation looks for them
    ''' (Level(PSI), Level(ftH2O) ...).
    ''' </summary>
    Private Shared Function GetUnitText(ByVal eMeasure As Ixrinia.Common.MeasureParam, ByVal nUnit As Integer) As String
        Dim astrUnits() As String
        Select Case eMeasure
            Case Ixrinia.Common.MeasureParam.Level
                If nUnit = Ixrinia.Common.LevelUnit.UserUnit Then Return "User Unit"
                astrUnits = {"ftH2O", "PSI", "kPa", "cmH2O", "mH2O", "mmH2O"}
            Case Ixrinia.Common.MeasureParam.Temperature
                astrUnits = {"C", "F"}
            Case Else
                astrUnits = {"S", "S/cm", "mS/cm", "uS/cm", "Mohm-cm", "mg/l", "ppt"}
        End Select
        If nUnit >= 0 AndAlso nUnit < astrUnits.Length Then Return astrUnits(nUnit)
        Return nUnit.ToString()
    End Function

    ''' <summary>
    ''' Writes the first lines of a data file: title, one line per detail, an empty line, then the
    ''' column row.
    ''' </summary>
    Private Shared Sub WriteFileHeader(ByVal sw As StreamWriter, ByVal eFileType As FormMain.WriteFileType, ByVal astrDetails() As String, ByVal astrColumns() As String, ByVal chSeparator As Char)
        If eFileType = FormMain.WriteFileType.Autolog_File Then
            sw.WriteLine("Logged Data")
        Else
            sw.WriteLine("Live Data")
        End If
        For Each strDetail As String In astrDetails
            sw.WriteLine(CleanField(strDetail, chSeparator))
        Next
        sw.WriteLine("")
        sw.WriteLine(String.Join(chSeparator, astrColumns))
        sw.Flush()
    End Sub

    ''' <summary>
    ''' Opens a new live data file LiveData_yyyy-MM-dd_HH-mm-ss.csv in strPath (the Live folder)
    ''' and writes its header. The file left open before is closed first.
    ''' </summary>
    Public Sub CreateLiveDataFile(ByVal strPath As String)
        SyncLock m_objFileLock
            Try
                CloseLiveDataFile()
                Dim dtNow As Date = Date.Now
                Dim chSeparator As Char = GetSeparator()
                Directory.CreateDirectory(strPath)
                m_strLiveFilePath = GetFreePath(strPath, "LiveData_" & dtNow.ToString("yyyy-MM-dd_HH-mm-ss", CultureInfo.InvariantCulture) & ".csv")
                m_swLiveFile = New StreamWriter(New FileStream(m_strLiveFilePath, FileMode.Create, FileAccess.Write, FileShare.ReadWrite))
                WriteFileHeader(m_swLiveFile, FormMain.WriteFileType.LiveData_File, {"Started: " & dtNow.ToString("G")}, _
                                {"ID", "Scan No", "Serial No", "Date", "Time", "Level", "Level Unit", "Temperature", "Temperature Unit", "Conductivity", "Conductivity Unit"}, chSeparator)
                m_nLiveScanNo = 0
            Catch ex As Exception
                m_swLiveFile = Nothing
                FormMain.LogExceptionInfo(ex)
            End Try
        End SyncLock
    End Sub

    ''' <summary>
    ''' Adds one scan to the live data file: a row for every connected transducer with its last
    ''' level, temperature and (where supported) conductivity and their units. Does nothing while
    ''' no live file is open.
    ''' </summary>
    Public Sub WriteLiveData(ByVal lstTransducers As List(Of Ixrinia.Common.Transducer))
        SyncLock m_objFileLock
            If m_swLiveFile Is Nothing OrElse lstTransducers Is Nothing Then Exit Sub
            Try
                Dim chSeparator As Char = GetSeparator()
                Dim objCulture As CultureInfo = If(chSeparator = ","c, CultureInfo.InvariantCulture, CultureInfo.CurrentCulture)
                Dim dtNow As Date = Date.Now
                m_nLiveScanNo += 1
                For Each objTransducer As Ixrinia.Common.Transducer In lstTransducers
                    If Not objTransducer.Connected Then Continue For
                    Dim strCond As String = "", strCondUnit As String = ""
                    If objTransducer.SupportConductivity Then
                        strCond = objTransducer.Conductivity.Value.ToString(objCulture)
                        strCondUnit = GetUnitText(Ixrinia.Common.MeasureParam.Conductivity, objTransducer.Conductivity.Unit)
                    End If
                    Dim astrRow() As String = {CleanField(objTransducer.TransducerName, chSeparator), m_nLiveScanNo.ToString(), CleanField(objTransducer.TransducerSerialNumber, chSeparator), _
                        dtNow.ToShortDateString(), dtNow.ToString("HH:mm:ss"), _
                        objTransducer.Pressure.Value.ToString(objCulture), GetUnitText(Ixrinia.Common.MeasureParam.Level, objTransducer.Pressure.Unit), _
                        objTransducer.Temperature.Value.ToString(objCulture), GetUnitText(Ixrinia.Common.MeasureParam.Temperature, objTransducer.Temperature.Unit), _
                        strCond, strCondUnit}
                    m_swLiveFile.WriteLine(String.Join(chSeparator, astrRow))
                Next
                m_swLiveFile.Flush()
            Catch ex As Exception
                FormMain.LogExceptionInfo(ex)
            End Try
        End SyncLock
    End Sub

    ''' <summary>
    ''' Closes the live data file; it is moved into its date folder on exit. Safe when none is open.
    ''' </summary>
    Public Sub CloseLiveDataFile()
        SyncLock m_objFileLock
            If m_swLiveFile Is Nothing Then Exit Sub
            Try
                m_swLiveFile.Close()
                m_lstClosedFiles.Add(New KeyValuePair(Of String, Date)(m_strLiveFilePath, File.GetLastWriteTime(m_strLiveFilePath)))
            Catch ex As Exception
                FormMain.LogExceptionInfo(ex)
            Finally
                m_swLiveFile = Nothing
            End Try
        End SyncLock
    End Sub

    ''' <summary>
    ''' Appends a ReadScannedData reply to the logged data file, with "," and "." decimals.
    ''' </summary>
    Public Sub WriteAutoLogDataToCsv(ByVal strData As String, ByVal nTransID As Integer, ByVal strTransName As String, ByVal strMeasureParam As String, ByVal bHighSpeed As Boolean, ByVal objTransducer As Ixrinia.Common.Transducer)
        WriteAutoLogData(strData, nTransID, strTransName, strMeasureParam, bHighSpeed, objTransducer, ","c, CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' Appends a ReadScannedData reply to the logged data file, with ";" and the culture's decimals.
    ''' </summary>
    Public Sub WriteAutoLogDataToSemi(ByVal strData As String, ByVal nTransID As Integer, ByVal strTransName As String, ByVal strMeasureParam As String, ByVal bHighSpeed As Boolean, ByVal objTransducer As Ixrinia.Common.Transducer)
        WriteAutoLogData(strData, nTransID, strTransName, strMeasureParam, bHighSpeed, objTransducer, ";"c, CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' The reply is "&lt;address&gt;+yyyyMMddHHmm,v1,v2,+yyyyMMddHHmm,v3,v4,..." with one value
    ''' per measured channel in each record: the serial reply and the high speed block as
    ''' DormeRex.ParseByteToASCII builds it (which separates with ";" and writes the culture's
    ''' decimals outside English). Each record becomes the row
    ''' ID, Scan No, Serial No, Date, Time, values in the order of the channel letters of
    ''' strMeasureParam (P level, T temperature, B board temperature, V supply, C conductivity,
    ''' E external supply). ID is the transducer name. The first reply after the file was closed, or
    ''' for another transducer or channel set, opens a new file
    ''' &lt;name&gt;_&lt;serial&gt;_yyyy-MM-dd_HH-mm-ss.csv in the Site folder and writes its header;
    ''' bHighSpeed only changes the file's details line.
    ''' </summary>
    Private Sub WriteAutoLogData(ByVal strData As String, ByVal nTransID As Integer, ByVal strTransName As String, ByVal strMeasureParam As String, ByVal bHighSpeed As Boolean, _
                                 ByVal objTransducer As Ixrinia.Common.Transducer, ByVal chSeparator As Char, ByVal objOutCulture As CultureInfo)
        SyncLock m_objFileLock
            Try
                ' The reply's own separator tells how its numbers are written.
                Dim chInSeparator As Char = ","c
                Dim objInCulture As CultureInfo = CultureInfo.InvariantCulture
                If strData.Contains(";") Then
                    chInSeparator = ";"c
                    objInCulture = CultureInfo.CurrentCulture
                End If
                Dim lstRecords As List(Of String()) = SplitScannedData(strData, chInSeparator, objInCulture)
                If lstRecords.Count = 0 Then Exit Sub

                Dim strKey As String = nTransID.ToString() & ":" & objTransducer.TransducerSerialNumber & ":" & strMeasureParam
                If m_swAutologFile Is Nothing OrElse strKey <> m_strAutologKey Then
                    CloseAutologDataFile(True)
                    OpenAutologDataFile(strTransName, strMeasureParam, bHighSpeed, objTransducer, lstRecords(0).Length - 1, chSeparator)
                    m_strAutologKey = strKey
                End If

                Dim strID As String = CleanField(strTransName, chSeparator)
                Dim strSerialNo As String = CleanField(objTransducer.TransducerSerialNumber, chSeparator)
                For Each astrRecord As String() In lstRecords
                    m_nAutologScanNo += 1
                    Dim lstRow As New List(Of String) From {strID, m_nAutologScanNo.ToString(), strSerialNo}
                    Dim dtRecord As Date
                    If Date.TryParseExact(astrRecord(0), {"yyyyMMddHHmm", "yyyyMMddHHmmss"}, CultureInfo.InvariantCulture, DateTimeStyles.None, dtRecord) Then
                        If chSeparator = ","c Then
                            lstRow.Add(dtRecord.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture))
                        Else
                            lstRow.Add(dtRecord.ToString("dd.MM.yyyy", CultureInfo.InvariantCulture))
                        End If
                        lstRow.Add(dtRecord.ToString("HH:mm:ss", CultureInfo.InvariantCulture))
                    Else
                        lstRow.Add(CleanField(astrRecord(0), chSeparator))
                        lstRow.Add("")
                    End If
                    ' Values beyond the columns of the header are dropped so that no row is
                    ' wider than the column row.
                    For nValue As Integer = 1 To Math.Min(astrRecord.Length - 1, m_nAutologColumns)
                        lstRow.Add(Double.Parse(astrRecord(nValue), NumberStyles.Float, objInCulture).ToString(objOutCulture))
                    Next
                    m_swAutologFile.WriteLine(String.Join(chSeparator, lstRow.ToArray()))
                Next
                m_swAutologFile.Flush()
            Catch ex As Exception
                FormMain.LogExceptionInfo(ex)
            End Try
        End SyncLock
    End Sub

    ''' <summary>
    ''' Splits a ReadScannedData reply into records: field 0 is the time stamp, the rest the
    ''' values. A record ends at the first field that is not a number, which drops the trailing
    ''' character of the reply.
    ''' </summary>
    Private Shared Function SplitScannedData(ByVal strData As String, ByVal chSeparator As Char, ByVal objCulture As CultureInfo) As List(Of String())
        Dim lstRecords As New List(Of String())
        Dim nStart As Integer = strData.IndexOf("+"c)
        If nStart < 0 Then Return lstRecords
        Dim astrRecords() As String = strData.Substring(nStart + 1).Split(New String() {chSeparator & "+"}, StringSplitOptions.RemoveEmptyEntries)
        For Each strRecord As String In astrRecords
            Dim astrFields() As String = strRecord.Split(chSeparator)
            Dim lstFields As New List(Of String) From {astrFields(0).Trim()}
            Dim dValue As Double
            For nField As Integer = 1 To astrFields.Length - 1
                If Not Double.TryParse(astrFields(nField).Trim(), NumberStyles.Float, objCulture, dValue) Then Exit For
                lstFields.Add(astrFields(nField).Trim())
            Next
            If lstFields(0) <> "" Then lstRecords.Add(lstFields.ToArray())
        Next
        Return lstRecords
    End Function

    ''' <summary>
    ''' Opens the logged data file of one transducer and writes its header. The columns
    ''' after Time follow the channel letters; a reply with more values than letters adds
    ''' "Value n" columns.
    ''' </summary>
    Private Sub OpenAutologDataFile(ByVal strTransName As String, ByVal strMeasureParam As String, ByVal bHighSpeed As Boolean, ByVal objTransducer As Ixrinia.Common.Transducer, _
                                    ByVal nValueCount As Integer, ByVal chSeparator As Char)
        Dim lstColumns As New List(Of String) From {"ID", "Scan No", "Serial No", "Date", "Time"}
        Dim strLetters As String = ""
        For Each chLetter As Char In If(strMeasureParam, "").ToUpperInvariant()
            If "PTBVCE".IndexOf(chLetter) < 0 OrElse strLetters.IndexOf(chLetter) >= 0 Then Continue For
            strLetters &= chLetter
            Select Case chLetter
                Case "P"c
                    lstColumns.Add("Level(" & FormMain.strDisplayPressureUnitForUploadData & ")")
                Case "T"c
                    lstColumns.Add("Temp(" & GetUnitText(Ixrinia.Common.MeasureParam.Temperature, objTransducer.Temperature.Unit) & ")")
                Case "B"c
                    lstColumns.Add("Board Temp(C)")
                Case "V"c
                    lstColumns.Add("Supply Volt(V)")
                Case "C"c
                    lstColumns.Add("Conductivity(" & GetUnitText(Ixrinia.Common.MeasureParam.Conductivity, objTransducer.Conductivity.Unit) & ")")
                Case "E"c
                    lstColumns.Add("External Volt(V)")
            End Select
        Next
        For nExtra As Integer = strLetters.Length + 1 To nValueCount
            lstColumns.Add("Value " & nExtra.ToString())
        Next
        m_nAutologColumns = lstColumns.Count - 5

        Dim dtNow As Date = Date.Now
        Dim strFolder As String = Path.Combine(GetDataDirectory(), "Site")
        Directory.CreateDirectory(strFolder)
        Dim strFileName As String = String.Join("_", {strTransName, objTransducer.TransducerSerialNumber, dtNow.ToString("yyyy-MM-dd_HH-mm-ss", CultureInfo.InvariantCulture)})
        For Each chInvalid As Char In Path.GetInvalidFileNameChars()
            strFileName = strFileName.Replace(chInvalid, "-"c)
        Next
        m_strAutologFilePath = GetFreePath(strFolder, strFileName & ".csv")
        m_swAutologFile = New StreamWriter(New FileStream(m_strAutologFilePath, FileMode.Create, FileAccess.Write, FileShare.ReadWrite))
        m_nAutologScanNo = 0

        Dim strTransfer As String = "Serial"
        If bHighSpeed Then strTransfer = "High Speed"
        WriteFileHeader(m_swAutologFile, FormMain.WriteFileType.Autolog_File, _
                        {"Transducer: " & strTransName, "Serial Number: " & objTransducer.TransducerSerialNumber, "Model: " & objTransducer.TransducerModelNumber, _
                         "Site: " & objTransducer.SiteName, "Measured: " & strLetters, _
                         "Number of Scans: " & Ixrinia.Common.Common.CurrentNumScan.ToString(), "Extracted: " & dtNow.ToString("G") & " (" & strTransfer & ")"}, _
                        lstColumns.ToArray(), chSeparator)
    End Sub

    ''' <summary>
    ''' Closes the open logged data file. With bKeepFile it stays and is moved into its date
    ''' folder on exit; without it the file is deleted, e.g. after an interrupted extraction. Safe
    ''' when none is open.
    ''' </summary>
    Public Sub CloseAutologDataFile(ByVal bKeepFile As Boolean)
        SyncLock m_objFileLock
            If m_swAutologFile Is Nothing Then Exit Sub
            Try
                m_swAutologFile.Close()
                If bKeepFile Then
                    m_lstClosedFiles.Add(New KeyValuePair(Of String, Date)(m_strAutologFilePath, File.GetLastWriteTime(m_strAutologFilePath)))
                Else
                    File.Delete(m_strAutologFilePath)
                End If
            Catch ex As Exception
                FormMain.LogExceptionInfo(ex)
            Finally
                m_swAutologFile = Nothing
                m_strAutologKey = ""
            End Try
        End SyncLock
    End Sub

    ''' <summary>
    ''' Moves the files closed in this session into the yyyy-MM-dd subfolder of their folder.
    ''' </summary>
    Public Sub MoveFileToDataFileLocation()
        SyncLock m_objFileLock
            For Each kvpFile As KeyValuePair(Of String, Date) In m_lstClosedFiles
                Try
                    If File.Exists(kvpFile.Key) Then MoveIntoDateFolder(kvpFile.Key, kvpFile.Value)
                Catch ex As Exception
                    FormMain.LogExceptionInfo(ex)
                End Try
            Next
            m_lstClosedFiles.Clear()
        End SyncLock
    End Sub

    ''' <summary>
    ''' Moves the files that lie directly in TruBlueData\&lt;strFolder&gt; (Site or Live) from older
    ''' versions into yyyy-MM-dd subfolders by their last write date. Files open now are left.
    ''' </summary>
    Public Sub FindAndRemoveLegasy(ByVal strFolder As String)
        SyncLock m_objFileLock
            Dim strDirectory As String = Path.Combine(GetDataDirectory(), strFolder)
            If Not Directory.Exists(strDirectory) Then Exit Sub
            For Each strFile As String In Directory.GetFiles(strDirectory)
                Try
                    If (m_swLiveFile IsNot Nothing AndAlso PathsEqual(strFile, m_strLiveFilePath)) OrElse _
                       (m_swAutologFile IsNot Nothing AndAlso PathsEqual(strFile, m_strAutologFilePath)) Then Continue For
                    MoveIntoDateFolder(strFile, File.GetLastWriteTime(strFile))
                Catch ex As Exception
                    FormMain.LogExceptionInfo(ex)
                End Try
            Next
        End SyncLock
    End Sub

    Private Shared Function PathsEqual(ByVal strPath1 As String, ByVal strPath2 As String) As Boolean
        Return String.Equals(Path.GetFullPath(strPath1), Path.GetFullPath(strPath2), StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' strFileName in strFolder, or when that exists the first free name with "_1", "_2" ...
    ''' before the extension, so no file is overwritten.
    ''' </summary>
    Private Shared Function GetFreePath(ByVal strFolder As String, ByVal strFileName As String) As String
        Dim strTarget As String = Path.Combine(strFolder, strFileName)
        Dim nCopy As Integer = 0
        While File.Exists(strTarget)
            nCopy += 1
            strTarget = Path.Combine(strFolder, Path.GetFileNameWithoutExtension(strFileName) & "_" & nCopy.ToString() & Path.GetExtension(strFileName))
        End While
        Return strTarget
    End Function

    ''' <summary>
    ''' Moves strFile into the subfolder yyyy-MM-dd of its folder.
    ''' </summary>
    Private Shared Sub MoveIntoDateFolder(ByVal strFile As String, ByVal dtFile As Date)
        Dim strDateFolder As String = Path.Combine(Path.GetDirectoryName(strFile), dtFile.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture))
        Directory.CreateDirectory(strDateFolder)
        File.Move(strFile, GetFreePath(strDateFolder, Path.GetFileName(strFile)))
    End Sub

    ''' <summary>
    ''' Copies a data file to MyDocuments\TruBlue\Temp1.csv for viewing, with all its lines.
    ''' </summary>
    Public Sub ReadAndWriteTempForView(ByVal strFileName As String)
        WriteTempFile(strFileName, True, True)
    End Sub

    ''' <summary>
    ''' The same without the Scan No column, and without the detail lines above the column row
    ''' unless bWithHeader.
    ''' </summary>
    Public Sub ReadAndWriteTempForViewWithOutScanNo(ByVal strFileName As String, ByVal bWithHeader As Boolean)
        WriteTempFile(strFileName, False, bWithHeader)
    End Sub

    ''' <summary>
    ''' Writes Temp1.csv in the shape FormTableView shows: the first line is the file name alone,
    ''' then the lines from the column row on ("ID" in field 0; without one, the first line with
    ''' several fields). The source is opened shared, so the open live file can be viewed too.
    ''' Sets m_TempFileName and FormMain.m_strTempFilePath, which are deleted after viewing.
    ''' </summary>
    Private Sub WriteTempFile(ByVal strFileName As String, ByVal bWithScanNo As Boolean, ByVal bWithHeader As Boolean)
        Try
            Dim chSeparator As Char = GetSeparator()
            Dim lstLines As New List(Of String)
            Using srSource As New StreamReader(New FileStream(strFileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                While Not srSource.EndOfStream
                    lstLines.Add(srSource.ReadLine())
                End While
            End Using

            ' The column row sets where Scan No is.
            Dim nColumnRow As Integer = lstLines.FindIndex(Function(s) s.Split(chSeparator)(0).Trim().ToUpperInvariant() = "ID")
            If nColumnRow < 0 Then nColumnRow = lstLines.FindIndex(Function(s) s.Contains(chSeparator))
            Dim nScanNoColumn As Integer = -1
            If nColumnRow >= 0 Then
                Dim astrColumns() As String = lstLines(nColumnRow).Split(chSeparator)
                If Not bWithScanNo Then nScanNoColumn = Array.FindIndex(astrColumns, Function(s) s.Trim().ToUpperInvariant() = "SCAN NO")
            End If

            m_TempFileName = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "TruBlue", "Temp1.csv")
            Directory.CreateDirectory(Path.GetDirectoryName(m_TempFileName))
            Using swTemp As New StreamWriter(m_TempFileName, False)
                swTemp.WriteLine(CleanField(Path.GetFileName(strFileName), chSeparator))
                For nLine As Integer = 0 To lstLines.Count - 1
                    If nLine < nColumnRow Then
                        ' Lines above the column row hold one field each in the program's files.
                        If bWithHeader Then swTemp.WriteLine(CleanField(lstLines(nLine), chSeparator))
                        Continue For
                    End If
                    Dim lstFields As New List(Of String)(lstLines(nLine).Split(chSeparator))
                    If lstFields.Count > 1 AndAlso nScanNoColumn >= 0 AndAlso nScanNoColumn < lstFields.Count Then lstFields.RemoveAt(nScanNoColumn)
                    swTemp.WriteLine(String.Join(chSeparator, lstFields.ToArray()))
                Next
            End Using
            FormMain.m_strTempFilePath = m_TempFileName
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

End Class
