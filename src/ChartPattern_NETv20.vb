' Computes two measures over a TA_Field read by 1-based period: how far a window's final value has
' retraced the window's high-low range, and the average number of periods before a later value
' falls between an earlier value's neighbours. PercentRetracement gets the extremes and their
' periods from TA_General and returns a TA_Note, while Analyze returns a rounded average. Errors
' inside each trap are re-raised as code 1105.
Option Explicit On

<System.Runtime.InteropServices.ProgId("ChartPattern_NET.ChartPattern")> _
Public Class TA_ChartPattern
  Public Function PercentRetracement(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal StartPeriod As Integer, ByVal EndPeriod As Integer) As TA_Note
    Dim BeginingMaximum As Double
    Dim BeginingMaximumPeriod As Integer
    Dim EndValue As Double
    Dim Difference As Double
    Dim Divisor As Integer
    Dim Element As TA_General
    Dim BeginingRange As Double
    Dim EndingMinimum As Double
    Dim EndingMinimumPeriod As Integer
    Dim RecordCount As Integer
    Dim Result As TA_Note
    Dim Temp As Double
    RecordCount = Data.getRecordCount()
    Divisor = EndPeriod - StartPeriod
    Element = New TA_General
    ' These checks run before the error trap is set, so they raise 1010, not 1105.
    If RecordCount < EndPeriod Then
      Err.Raise(1010, "PercentRetracement", "Invalid end period")
    ElseIf StartPeriod < 1 Then
      Err.Raise(1010, "PercentRetracement", "Invalid start period")
    End If
    Result = Element.MaxValue(Source, StartPeriod, EndPeriod)
    BeginingMaximum = Result.getValue()
    BeginingMaximumPeriod = Result.getPeriod()
    Result = Element.MinValue(Source, StartPeriod, EndPeriod)
    EndingMinimum = Result.getValue()
    EndingMinimumPeriod = Result.getPeriod()
    On Error GoTo ERROR_TRAPPED
    EndValue = Source.getValue(EndPeriod)
    BeginingRange = BeginingMaximum - EndingMinimum
    ' A high that comes later than the low means an advance. Example: low 40, high 50, end 48
    ' gives 100 - (8/10*100) = 20. When both periods are equal, the MinValue note from above is
    ' returned unchanged.
    If BeginingMaximumPeriod > EndingMinimumPeriod Then
      Result = Element.MinValue(Source, BeginingMaximumPeriod, EndPeriod)
      Temp = Result.getValue()
      Difference = 100 - (((EndValue - EndingMinimum) / BeginingRange) * 100)
      Result.setNote("ADVANCING")
      Result.setPeriod(0)
      Result.setValue(Difference)
    ElseIf EndingMinimumPeriod > BeginingMaximumPeriod Then
      Result = Element.MaxValue(Source, EndingMinimumPeriod, EndPeriod)
      Temp = Result.getValue()
      ' Example: high 50 followed by low 40, with end 45, gives 100 - (5/10*100) = 50.
      Difference = 100 - (((BeginingMaximum - EndValue) / BeginingRange) * 100)
      Result.setNote("DECLINING")
      Result.setPeriod(0)
      Result.setValue(Difference)
    End If
    PercentRetracement = Result
    Exit Function
ERROR_TRAPPED:
    Err.Raise(1105, "ChartPattern.PercentRetracement.UnexpectedError", "An unexpected error has occured")
  End Function
End Class

<System.Runtime.InteropServices.ProgId("Cycle_NET.Cycle")> _
Public Class TA_Cycle
  Public Function Analyze(ByRef Source As TA_Field) As Short
    Dim FirstValue As Double
    Dim FinalValue As Integer
    Dim SecondValue As Double
    Dim Location As Double
    Dim WorkArea As Integer
    Dim Counter As Integer
    Dim Count As Integer
    Dim RecordCount As Integer
    Dim Ending As Integer
    On Error GoTo ERROR_TRAPPED
    RecordCount = Source.getRecordCount()
    For Count = 2 To RecordCount - 1
      Ending = CInt(Count + 2)
      SecondValue = Source.getValue(Count)
      FirstValue = Source.getValue(Count - 1)
      Location = Source.getValue(Count + 1)
      ' Scanning starts two periods ahead, which skips the next value itself.
      For Counter = Ending To RecordCount
        If ((Source.getValue(Counter) > Location) And (Source.getValue(Counter) < FirstValue)) Then
          FirstValue = 0
          Exit For
        End If
      Next Counter
      ' Zero flags a match. With Ending 4 and a match at Counter 6, 3 is added.
      If FirstValue = 0 Then FinalValue = (FinalValue + CInt((Counter - Ending)) + 1)
      WorkArea = WorkArea + 1
    Next Count
    ' Averages over the RecordCount - 2 interior periods, and CShort rounds the quotient.
    FinalValue = CShort(FinalValue / (RecordCount - 2))
    Analyze = FinalValue
    Exit Function
ERROR_TRAPPED:
    Err.Raise(1105, "Cycle.Analyze.UnexpectedError", "An unexpected error has occured")
  End Function
End Class
