''' <summary>
''' Holds one acquisition's timestamp, its raw, converted and compensated values and two
''' coordinates; Clear zeroes every number and stamps the time with the current local time.
''' </summary>
Public Structure LevelData
    Public AqTime As DateTime
    Public RawValue As Double
    Public ConvertedValue As Double
    Public CompensatedValue As Double
    Public XPrime As Double
    Public YPrime As Double

    Public Sub f()

    End Sub

    Public Sub Clear()
        AqTime = Now
        RawValue = 0
        ConvertedValue = 0
        CompensatedValue = 0
        XPrime = 0
        YPrime = 0
    End Sub
End Structure
