Imports System.Runtime.InteropServices

''' <summary>
''' Candlestick patterns ending on one bar of an OHLCV record set. A body is long when it is at least
''' 60 % of the bar's range, small when at most 30 %, and a doji when at most 10 %.
''' </summary>
<ProgId("CandleStick_NET.CandleStick")> Public Class TA_CandleStick

    ''' <summary>
    ''' Returns a note whose text names the pattern that ends on bar Period, or "" when there is none.
    ''' Three-bar patterns are tried first, then two-bar, then one-bar ones. Period must leave two bars
    ''' before it (3 or more), else 1101 is raised; other failures are raised again as 1105.
    ''' </summary>
    Public Function IdentifyPattern(ByRef OHLCV As TA_RecordSet, ByVal Period As Integer) As TA_Note
        Dim Result As New TA_Note
        Dim O(2), H(2), L(2), C(2), Body(2), Range(2), Top(2), Bottom(2) As Double
        Dim i As Integer
        If Period < 3 Or Period > OHLCV.getField("Close").getRecordCount Then
            Err.Raise(1101, "CandleStick.IdentifyPattern", "Invalid Period")
        End If
        On Error GoTo ErrorHandler
        ' Index 2 is bar Period, 1 the bar before it and 0 the one before that.
        For i = 0 To 2
            O(i) = OHLCV.getValue("Open", Period - 2 + i)
            H(i) = OHLCV.getValue("High", Period - 2 + i)
            L(i) = OHLCV.getValue("Low", Period - 2 + i)
            C(i) = OHLCV.getValue("Close", Period - 2 + i)
            Body(i) = Math.Abs(C(i) - O(i))
            Range(i) = H(i) - L(i)
            Top(i) = maxVal(O(i), C(i))
            Bottom(i) = minVal(O(i), C(i))
        Next i
        Dim LongBody1 As Boolean = Body(1) >= 0.6 * Range(1) And Range(1) > 0
        Dim Black1 As Boolean = C(1) < O(1), White1 As Boolean = C(1) > O(1)
        Dim UpperShadow As Double = H(2) - Top(2), LowerShadow As Double = Bottom(2) - L(2)
        If Body(0) >= 0.6 * Range(0) And Range(0) > 0 And Body(1) <= 0.3 * Range(1) And C(0) < O(0) And Top(1) < C(0) And C(2) > O(2) And C(2) > (O(0) + C(0)) / 2 Then
            ' A long black bar, a small body gapping below it, and a white bar closing above its middle.
            Result.setNote("Morning Star")
        ElseIf Body(0) >= 0.6 * Range(0) And Range(0) > 0 And Body(1) <= 0.3 * Range(1) And C(0) > O(0) And Bottom(1) > C(0) And C(2) < O(2) And C(2) < (O(0) + C(0)) / 2 Then
            Result.setNote("Evening Star")
        ElseIf LongBody1 And Black1 And C(2) > O(2) And O(2) < L(1) And C(2) > (O(1) + C(1)) / 2 And C(2) < O(1) Then
            ' A white bar opening below the black bar's low and closing into the upper half of its body.
            Result.setNote("Piercing Line")
        ElseIf LongBody1 And White1 And C(2) < O(2) And O(2) > H(1) And C(2) < (O(1) + C(1)) / 2 And C(2) > O(1) Then
            Result.setNote("Dark Cloud Cover")
        ElseIf Black1 And C(2) > O(2) And O(2) < C(1) And C(2) > O(1) Then
            ' The white body covers the whole black body before it.
            Result.setNote("Bullish Engulfing Line")
        ElseIf White1 And C(2) < O(2) And O(2) > C(1) And C(2) < O(1) Then
            Result.setNote("Bearish Engulfing Line")
        ElseIf LongBody1 And Black1 And Body(2) <= 0.1 * Range(2) And Top(2) < C(1) Then
            ' A doji whose body gaps below a long black body.
            Result.setNote("Bullish Doji Star")
        ElseIf LongBody1 And White1 And Body(2) <= 0.1 * Range(2) And Bottom(2) > C(1) Then
            Result.setNote("Bearish Doji Star")
        ElseIf C(1) > C(0) And LowerShadow >= 2 * Body(2) And UpperShadow <= 0.1 * Range(2) And Range(2) > 0 Then
            ' After a rise: a small body at the top of the bar with a lower shadow at least twice it.
            Result.setNote("Hanging Man")
        ElseIf C(1) > C(0) And UpperShadow >= 2 * Body(2) And LowerShadow <= 0.1 * Range(2) And Range(2) > 0 Then
            Result.setNote("Shooting Star")
        ElseIf Body(2) <= 0.3 * Range(2) And UpperShadow > Body(2) And LowerShadow > Body(2) Then
            ' A small body with a shadow longer than it on each side.
            Result.setNote("Spinning Top")
        End If
        If Result.getNote <> "" Then Result.setPeriod(Period)
        IdentifyPattern = Result
        Exit Function
ErrorHandler:
        Err.Raise(1105, "CandleStick.IdentifyPattern.UnexpectedError", "An unexpected error has occured")
    End Function
End Class
