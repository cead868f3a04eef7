Imports System.IO
Imports Ixrinia.Common

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The rules the jobs rest on that need no gage, through the program's own classes and its
''' default FormMain.
''' </summary>
Public Class RuleTests

    ''' <summary>
    ''' The default FormMain instance is shared by every test. The tests also change shared lists
    ''' and parameters on Common, so each test saves them first and puts them back in Finally.
    ''' </summary>
    Private ReadOnly Main As Ixrinia.FormMain = Ixrinia.My.MyProject.Forms.FormMain

    <Fact>
    Public Sub IdentifyParsers_SplitTheGagesIdentifyString()
        ' The identify reply is a fixed-width string. The asserts below show how it splits:
        ' address 0, vendor VENDOR01, model 555, firmware 100, serial 012345, hardware 2, and the
        ' calibration date from the final digits.
        Dim strInfo As String = "013VENDOR01555   1000123452240115"
        Assert.Equal("0", Main.GetAddress(strInfo))
        Assert.Equal("VENDOR01", Main.GetVendor(strInfo))
        Assert.Equal("555", Main.GetModel(strInfo))
        Assert.Equal("100", Main.GetFWVersion(strInfo))
        Assert.Equal("012345", Main.GetSerialNumber(strInfo))
        Assert.Equal("2", Main.GetHWVersion(strInfo))
        Assert.Equal("2024/01/15", Main.GetCalibrationDate(strInfo))
        ' Cut to 31 characters, one short of the full reply, the calibration date is expected back
        ' as the raw "2401" rather than a formatted date.
        Assert.Equal("2401", Main.GetCalibrationDate(strInfo.Substring(0, 31)))
    End Sub

    <Fact>
    Public Sub UnitConversions_GoBothWays()
        ' 10 psi is expected as 23.073 feet of water to six places, a factor of 2.3073 per psi.
        Assert.Equal(23.073, Main.GetValueFromPsiUnit(LevelUnit.FeetOfH2O, 10), 6)
        ' Each unit must round-trip 12.5 psi out and back to nine places, so the two conversions
        ' have to stay exact inverses.
        For Each eUnit As LevelUnit In New LevelUnit() {LevelUnit.FeetOfH2O, LevelUnit.psi, LevelUnit.kPa, LevelUnit.cmH2O, LevelUnit.mH2O, LevelUnit.mmH2O}
            Assert.Equal(12.5, Main.GetValueInPsiUnit(eUnit, Main.GetValueFromPsiUnit(eUnit, 12.5)), 9)
        Next
        Assert.Equal(212, Main.GetTemperatureFromDegC(TemperatureUnit.Fahrenheit, 100), 9)
        Assert.Equal(100, Main.GetTemperatureInCentigrade(TemperatureUnit.Fahrenheit, 212), 9)
        Assert.Equal(21.5, Main.GetTemperatureInCentigrade(TemperatureUnit.Centigrade, 21.5), 9)
        ' A copy of the shared list, so Finally can restore it after the list is replaced.
        Dim lstSaved As New List(Of Transducer)(Ixrinia.Common.Common.TransducerList)
        Try
            Ixrinia.Common.Common.TransducerList.Clear()
            Ixrinia.Common.Common.TransducerList.AddRange({New Transducer(16), New Transducer(16)})
            ' mS/cm is graphed as µS/cm: 1.5 becomes 1500, while 250 µS/cm passes through as 250.
            Assert.Equal(1500, Main.GetGraphValueForConductivity(ConductivityUnit.mSperCm, 1.5), 9)
            Assert.Equal(250, Main.GetGraphValueForConductivity(ConductivityUnit.uSperCm, 250), 9)
        Finally
            Ixrinia.Common.Common.TransducerList.Clear()
            Ixrinia.Common.Common.TransducerList.AddRange(lstSaved)
        End Try
    End Sub

    <Fact>
    Public Sub IsTestOverlapped_RefusesATestThatRunsDuringAnother()
        Dim lstSaved As New List(Of Transducer)(Ixrinia.Common.Common.TransducerList)
        Dim stcSavedParam As AutoLogTestParam = Ixrinia.Common.Common.AutoLogParam
        Try
            Dim stcGage As New Transducer(16)
            Dim stcTest As TestNormalParam = stcGage(0)
            stcTest.TestStatus = LogStatus.Pending
            stcTest.StartTime = "2026/12/20_10:00:00"
            stcTest.EndTime = "2026/12/20_11:00:00"
            ' The edited test is written back through the gage's indexer so the gage holds the new
            ' status and times.
            stcGage(0) = stcTest
            Ixrinia.Common.Common.TransducerList.Clear()
            Ixrinia.Common.Common.TransducerList.Add(stcGage)
            Ixrinia.Common.Common.AutoLogParam.StartTime = "2026/12/20_10:30:00"
            Ixrinia.Common.Common.AutoLogParam.EndTime = "2026/12/20_12:00:00"
            ' The new window, 10:30 to 12:00, cuts into the pending 10:00 to 11:00 test in slot 0,
            ' so test 2 is refused. Asked for test 1, which is that same slot, the check reports
            ' no overlap.
            Assert.True(Main.IsTestOverlapped(0, 2))
            Assert.False(Main.IsTestOverlapped(0, 1))
            ' A start exactly at the other test's 11:00 end only touches it, and that is not an
            ' overlap.
            Ixrinia.Common.Common.AutoLogParam.StartTime = "2026/12/20_11:00:00"
            Assert.False(Main.IsTestOverlapped(0, 2))
        Finally
            Ixrinia.Common.Common.TransducerList.Clear()
            Ixrinia.Common.Common.TransducerList.AddRange(lstSaved)
            Ixrinia.Common.Common.AutoLogParam = stcSavedParam
        End Try
    End Sub

    <Fact>
    Public Sub FindList_MatchesTheWholeKeyOfQueuedEntries()
        Dim lstQueue As New List(Of String) From {"BatteryClick:2", "TestSummaryForEndActive:1:3"}
        ' The key must match the whole text before the first colon. "TestSummary" is only a prefix
        ' of "TestSummaryForEndActive", so it is not found. An empty queue finds nothing.
        Assert.True(Ixrinia.Common.Common.FindList(lstQueue, "BatteryClick"))
        Assert.False(Ixrinia.Common.Common.FindList(lstQueue, "TestSummary"))
        Assert.False(Ixrinia.Common.Common.FindList(New List(Of String), "SyncAll"))
    End Sub

    <Fact>
    Public Sub TestSetup_WrittenToXmlReadsBack()
        Dim stcSaved As AutoLogTestParam = Ixrinia.Common.Common.AutoLogParam
        ' GetTempFileName creates an empty file, and Finally deletes it.
        Dim strFile As String = Path.GetTempFileName()
        Try
            Ixrinia.Common.Common.AutoLogParam.InitDeafult()
            Ixrinia.Common.Common.AutoLogParam.TestName = "Well 7"
            Ixrinia.Common.Common.AutoLogParam.ScanType = ScanType.EventBased
            Ixrinia.Common.Common.AutoLogParam.Delta = 0.25
            Ixrinia.Common.Common.AutoLogParam.LevelAlarmHi = 12.5
            ' Fields left at their InitDeafult values are checked later against what the file
            ' gives back.
            Dim stcWritten As AutoLogTestParam = Ixrinia.Common.Common.AutoLogParam
            Dim objXml As New Ixrinia.ReadWriteGraphSettingsXML()
            objXml.WriteAutoLogSettingsToXML(strFile)
            ' A fresh parameter set means every value read back can only have come from the file.
            Ixrinia.Common.Common.AutoLogParam = New AutoLogTestParam()
            objXml.ReadTestSettingsFromXML(strFile)
            Dim stcRead As AutoLogTestParam = Ixrinia.Common.Common.AutoLogParam
            Assert.Equal("Well 7", stcRead.TestName)
            Assert.Equal(ScanType.EventBased, stcRead.ScanType)
            Assert.Equal(0.25, stcRead.Delta)
            Assert.Equal(12.5, stcRead.LevelAlarmHi)
            Assert.Equal(stcWritten.StartTime, stcRead.StartTime)
            Assert.Equal(stcWritten.Period, stcRead.Period)
            Assert.Equal(stcWritten.PressureMeasurement, stcRead.PressureMeasurement)
        Finally
            File.Delete(strFile)
            Ixrinia.Common.Common.AutoLogParam = stcSaved
        End Try
    End Sub

    <Fact>
    Public Sub WriteATD_TurnsAReadScannedDataReplyIntoCsvRows()
        Dim strSite As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "TruBlue", "TruBlueData", "Site")
        Dim stcGage As New Transducer(16)
        stcGage.TransducerSerialNumber = "012345"
        Dim objWriter As New Ixrinia.WriteATD()
        ' The reply is the address "0", then records of a "+yyyyMMddHHmm" time, level and
        ' temperature, ending in "E". "+202612151000" becomes 2026/12/15 and 10:00:00.
        objWriter.WriteAutoLogDataToCsv("0+202612151000,1.5,20.25,+202612151005,-2,21,E", 0, "Well7", "PT", False, stcGage)
        objWriter.CloseAutologDataFile(True)
        ' Earlier runs may leave files with the same name pattern, so the most recently written
        ' one is taken.
        Dim strFile As String = Directory.GetFiles(strSite, "Well7_012345_*.csv").OrderBy(Function(f) File.GetLastWriteTime(f)).Last()
        Dim astrLines() As String = File.ReadAllLines(strFile)
        File.Delete(strFile)
        ' Header lines come before the column row, so the data rows are found relative to that
        ' row.
        Dim nColumns As Integer = Array.FindIndex(astrLines, Function(l) l.StartsWith("ID,"))
        Assert.StartsWith("ID,Scan No,Serial No,Date,Time,Level(", astrLines(nColumns))
        Assert.Equal("Well7,1,012345,2026/12/15,10:00:00,1.5,20.25", astrLines(nColumns + 1))
        Assert.Equal("Well7,2,012345,2026/12/15,10:05:00,-2,21", astrLines(nColumns + 2))
        ' Exactly two data rows: the closing "E" adds none.
        Assert.Equal(nColumns + 3, astrLines.Length)
    End Sub

End Class
