Imports System.Text

''' <summary>
''' The libraries' own public calls that need no gage: the binary log parsers and the broadcast
''' check of DormeRex, and the meter control's forwarding of clicks.
''' </summary>
Public Class LibraryTests

    ''' <summary>
    ''' Builds a seven-byte stamp: year high byte then low byte, month, day, hour, and the minute as
    ''' two ASCII digit characters.
    ''' </summary>
    Private Shared Function Stamp(ByVal year As Integer, ByVal month As Byte, ByVal day As Byte, ByVal hour As Byte, ByVal minute As Integer) As Byte()
        Dim minuteText As String = minute.ToString("D2")
        Return New Byte() {CByte(year >> 8), CByte(year And &HFF), month, day, hour, CByte(AscW(minuteText(0))), CByte(AscW(minuteText(1)))}
    End Function

    <Fact>
    Public Sub ParseDateTimeToASCII_ReadsYearHighByteFirstAndAsciiMinutes()
        Dim rex As New DormeRex.DormeRex()
        ' Year, then month, day, hour and minute at two digits each, make twelve characters.
        Assert.Equal("202612150945", rex.ParseDateTimeToASCII(Stamp(2026, 12, 15, 9, 45)))
        Dim badMinute As Byte() = Stamp(2026, 1, 2, 3, 45)
        ' Only the last minute character is replaced by a non-digit. The expected text shows it
        ' read as 0, so minute 45 becomes 40.
        badMinute(6) = AscW("x"c)
        Assert.Equal("202601020340", rex.ParseDateTimeToASCII(badMinute))
        ' A buffer too short for a stamp yields an empty string.
        Assert.Equal("", rex.ParseDateTimeToASCII(New Byte() {1, 2}))
    End Sub

    <Fact>
    Public Sub ParseByteToASCII_PutsATimestampAfterEveryIMesCounterValues()
        Dim previous = Globalization.CultureInfo.CurrentCulture
        ' en-US fixes the decimal point in the formatted singles, and the Finally puts the
        ' thread's culture back even when an assert fails.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Try
            ' The block is a "D" marker, then two readings each made of a stamp and two
            ' BitConverter singles, then "E" with two zero bytes.
            Dim block As New List(Of Byte)
            block.Add(AscW("D"c))
            block.AddRange(Stamp(2026, 12, 15, 10, 0))
            block.AddRange(BitConverter.GetBytes(1.5F))
            block.AddRange(BitConverter.GetBytes(20.25F))
            block.AddRange(Stamp(2026, 12, 15, 10, 5))
            block.AddRange(BitConverter.GetBytes(-2.0F))
            block.AddRange(BitConverter.GetBytes(21.0F))
            block.AddRange(New Byte() {AscW("E"c), 0, 0})
            Dim rex As New DormeRex.DormeRex()
            ' With iMesCounter 2, a stamp is read after every two values and printed with a
            ' leading "+". Whole-number singles print without decimals, as -2 and 21 show.
            rex.iMesCounter = 2
            Assert.Equal("D+202612151000,1.5,20.25,+202612151005,-2,21,E", rex.ParseByteToASCII(block.ToArray()))
            ' With 0, the second stamp is not rendered as a timestamp, so only the opening text
            ' and the missing stamp are checked.
            rex.iMesCounter = 0
            Assert.StartsWith("D+202612151000,1.5,20.25,", rex.ParseByteToASCII(block.ToArray()))
            Assert.DoesNotContain("+202612151005", rex.ParseByteToASCII(block.ToArray()))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = previous
        End Try
    End Sub

    <Fact>
    Public Sub IsBrodcastMessage_KnowsAlarmLinesFromOrdinaryReplies()
        Dim rex As New DormeRex.DormeRex()
        ' An alarm line is an address character and an AHI, ALO, WHI, WLO or NLN code, with or
        ' without a signed value.
        For Each alarm As String In New String() {"1AHI+12.5", "2ALO-1", "3WHI", "4WLO+0.2", "5NLN"}
            Assert.True(rex.IsBrodcastMessage(alarm), alarm)
        Next
        ' An ordinary reading, a code with no address, an empty string and an address with another
        ' command must all be rejected.
        For Each reply As String In New String() {"1+12.5+20.1", "AHI", "", "1XRDT+2026"}
            Assert.False(rex.IsBrodcastMessage(reply), reply)
        Next
    End Sub

    <Fact>
    Public Sub DisplayControl_ForwardsAClickWithItsTransducerID()
        Using meter As New TransducerDisplayControl.DisplayControl()
            meter.TransducerID = 3
            Dim got As Integer = -1
            AddHandler meter.TimeClick, Sub(sender As Object, e As EventArgs, id As Integer) got = id
            ' The button is found by name through all nested controls. Its click must raise
            ' TimeClick with TransducerID as the third argument.
            CType(meter.Controls.Find("ButtonTime", True)(0), Button).PerformClick()
            Assert.Equal(3, got)
        End Using
    End Sub

End Class
