''' <summary>
''' Holds shared trading helpers: a license key, an OHLCV price bar, moving-average kinds, and max,
''' min and range-scaling functions.
''' </summary>
Module modGlobals

    Public Const m_ls As String = "YOUR-LICENSE-KEY"
	Public LicenseString As String
    ''This is the way to get the OHLCV bar
    Public Structure Bar
        Public OpenPrice As Double
        Public HighPrice As Double
        Public LowPrice As Double
        Public ClosePrice As Double
        Public Volume As Double
    End Structure

	''' <summary>
	''' Numbering starts at 1, so the default value 0 matches no member.
	''' </summary>
	Public Enum MovingAverageType
		Simple = 1
		Exponential = 2
		TimeSeries = 3
		Variable = 4
		Triangular = 5
		Weighted = 6
		VIDYA = 7
	End Enum


    ''' <summary>
    ''' If either value is NaN, the comparison is false, so Value2 is returned.
    ''' </summary>
    Public Function maxVal(ByVal Value1 As Double, ByVal Value2 As Double) As Double
        If Value1 > Value2 Then
            Return Value1
        Else
            Return Value2
        End If
    End Function

    Public Function minVal(ByVal Value1 As Double, ByVal Value2 As Double) As Double
        If Value1 < Value2 Then
            Return Value1
        Else
            Return Value2
        End If
    End Function

    Public Function normalize(ByVal Max As Double, ByVal Min As Double, ByVal Value As Double) As Double
        If Max = Min Then

        Else
            ' Scales Value linearly against the range: Max 10, Min 0, Value 5 gives 0.5. Values
            ' outside the range fall outside 0 to 1.
            Return (Value - Min) / (Max - Min)
        End If
    End Function

End Module
