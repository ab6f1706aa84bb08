Imports System.Runtime.InteropServices

''' <summary>
''' Moving averages of a field. Each method returns a new record set holding one field named by the
''' alias (or a default name), with rows 1 to the record count; bars before the first full window
''' keep their initial value. Periods below 1 or above the record count raise 1101 (the caller gets
''' it unchanged), and any other failure is raised again as 1105.
''' </summary>
<ProgId("MovingAverage_NET.MovingAverage")> Public Class TA_MovingAverage

    ''' <summary>
    ''' The mean of the Periods values ending at each bar, from bar Periods on.
    ''' </summary>
    Public Function SimpleMovingAverage(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        If FieldAliasName = "" Then FieldAliasName = "SimpleMovingAverage"
        SimpleMovingAverage = Window(Data, Source, Periods, False, FieldAliasName, "SimpleMovingAverage")
    End Function

    ''' <summary>
    ''' Seeded with the simple average on bar Periods, then EMA = EMA[-1] + 2 / (Periods + 1) ×
    ''' (value − EMA[-1]).
    ''' </summary>
    Public Function ExponentialMovingAverage(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        If FieldAliasName = "" Then FieldAliasName = "ExponentialMovingAverage"
        ExponentialMovingAverage = Smooth(Data, Source, Nothing, Periods, 2 / (Periods + 1), FieldAliasName, "ExponentialMovingAverage")
    End Function

    ''' <summary>
    ''' The end point, on each bar, of the least-squares line through the Periods values ending there.
    ''' </summary>
    Public Function TimeSeriesMovingAverage(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim LinearRegression As New TA_LinearRegression
        If (Periods < 1 Or Periods > Data.getRecordCount) Then
            Err.Raise(1101, "MovingAverage.TimeSeriesMovingAverage", "Invalid Periods")
        End If
        If FieldAliasName = "" Then FieldAliasName = "TimeSeriesMovingAverage"
        TimeSeriesMovingAverage = LinearRegression.TimeSeriesForecast(Data, Source, Periods, FieldAliasName)
    End Function

    ''' <summary>
    ''' A simple average of a simple average: (Periods + 1) / 2 bars, rounded up, then the rest of a
    ''' window of Periods bars. With Periods 5 that is 3 and 3, with Periods 4 it is 3 and 2.
    ''' </summary>
    Public Function TriangularMovingAverage(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim Output As New TA_Field
        Dim i, j, k, nRecordCount, Periods1, Periods2 As Integer
        Dim Sum, Sum2 As Double
        nRecordCount = Data.getRecordCount
        If (Periods < 1 Or Periods > nRecordCount) Then
            Err.Raise(1101, "MovingAverage.TriangularMovingAverage", "Invalid Periods")
        End If
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "TriangularMovingAverage"
        Output.initialize(nRecordCount, FieldAliasName)
        Periods1 = (Periods + 2) \ 2
        Periods2 = Periods + 1 - Periods1
        For i = Periods To nRecordCount
            Sum2 = 0
            For j = i - Periods2 + 1 To i
                Sum = 0
                For k = j - Periods1 + 1 To j
                    Sum = Sum + Source.getValue(k)
                Next k
                Sum2 = Sum2 + Sum / Periods1
            Next j
            Output.setValue(i, Sum2 / Periods2)
            Application.DoEvents()
        Next i
        Data.MoveFirst()
        TriangularMovingAverage = New TA_RecordSet
        TriangularMovingAverage.addField(Output)
        Exit Function
ErrorHandler:
        Err.Raise(1105, "MovingAverage.TriangularMovingAverage.UnexpectedError", "An unexpected error has occured")
    End Function

    ''' <summary>
    ''' Chande's variable moving average: an exponential average whose factor 2 / (Periods + 1) is
    ''' scaled on each bar by |CMO| / 100 of the 9-bar Chande momentum oscillator, so it follows
    ''' trends and stands still in flat markets.
    ''' </summary>
    Public Function VariableMovingAverage(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim Oscillator As New TA_Oscillator
        Dim CMO As TA_Field
        If (Periods < 1 Or Periods > Data.getRecordCount) Then
            Err.Raise(1101, "MovingAverage.VariableMovingAverage", "Invalid Periods")
        End If
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "VariableMovingAverage"
        CMO = Oscillator.ChandeMomentumOscillator(Data, Source, 9, "CMO").getField("CMO")
        On Error GoTo 0
        VariableMovingAverage = Smooth(Data, Source, CMO, Periods, 2 / (Periods + 1) / 100, FieldAliasName, "VariableMovingAverage")
        Exit Function
ErrorHandler:
        Err.Raise(1105, "MovingAverage.VariableMovingAverage.UnexpectedError", "An unexpected error has occured")
    End Function

    ''' <summary>
    ''' Linear weights 1 to Periods, the newest bar weighing most: for Periods 3, (v[-2] + 2 v[-1] +
    ''' 3 v) / 6.
    ''' </summary>
    Public Function WeightedMovingAverage(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        If FieldAliasName = "" Then FieldAliasName = "WeightedMovingAverage"
        WeightedMovingAverage = Window(Data, Source, Periods, True, FieldAliasName, "WeightedMovingAverage")
    End Function

    ''' <summary>
    ''' Variable index dynamic average: an exponential average whose factor on each bar is R2Scale ×
    ''' the R-squared of the Periods-bar linear regression ending there, so a clean trend (R-squared
    ''' near 1) is followed closely and noise (near 0) hardly moves it.
    ''' </summary>
    Public Function VIDYA(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, ByVal R2Scale As Double, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim LinearRegression As New TA_LinearRegression
        Dim RSquared As TA_Field
        If (Periods < 1 Or Periods > Data.getRecordCount) Then
            Err.Raise(1101, "MovingAverage.VIDYA", "Invalid Periods")
        End If
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "VIDYA"
        RSquared = LinearRegression.Regression(Data, Source, Periods, "RSquared").getField("RSquared")
        On Error GoTo 0
        VIDYA = Smooth(Data, Source, RSquared, Periods, R2Scale, FieldAliasName, "VIDYA")
        Exit Function
ErrorHandler:
        Err.Raise(1105, "MovingAverage.VIDYA.UnexpectedError", "An unexpected error has occured")
    End Function

    ''' <summary>
    ''' Wilder's smoothing: seeded with the simple average on bar Periods, then W = W[-1] + (value −
    ''' W[-1]) / Periods. It takes no database, so the record count is the Source's.
    ''' </summary>
    Public Function WellesWilderSmoothing(ByRef Source As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        If FieldAliasName = "" Then FieldAliasName = "WellesWilderSmoothing"
        WellesWilderSmoothing = Smooth(Nothing, Source, Nothing, Periods, 1 / Periods, FieldAliasName, "WellesWilderSmoothing")
    End Function

    ''' <summary>
    ''' The average of the Periods values ending at each bar, from bar Periods on, each value
    ''' weighing 1 or, when Weighted, its place 1 to Periods in the window.
    ''' </summary>
    Private Function Window(ByVal Data As TA_Database, ByVal Source As TA_Field, ByVal Periods As Integer, ByVal Weighted As Boolean, ByVal FieldAliasName As String, ByVal Name As String) As TA_RecordSet
        Dim Output As New TA_Field
        Dim i, j, nRecordCount As Integer
        Dim Sum, Weight, Weights As Double
        nRecordCount = Data.getRecordCount
        If (Periods < 1 Or Periods > nRecordCount) Then
            Err.Raise(1101, "MovingAverage." & Name, "Invalid Periods")
        End If
        On Error GoTo ErrorHandler
        Output.initialize(nRecordCount, FieldAliasName)
        For i = Periods To nRecordCount
            Sum = 0
            Weights = 0
            For j = 1 To Periods
                If Weighted Then Weight = j Else Weight = 1
                Sum = Sum + Weight * Source.getValue(i - Periods + j)
                Weights = Weights + Weight
            Next j
            Output.setValue(i, Sum / Weights)
            Application.DoEvents()
        Next i
        Data.MoveFirst()
        Window = New TA_RecordSet
        Window.addField(Output)
        Exit Function
ErrorHandler:
        Err.Raise(1105, "MovingAverage." & Name & ".UnexpectedError", "An unexpected error has occured")
    End Function

    ''' <summary>
    ''' The recursion the exponential averages share: the simple average of the first Periods values
    ''' on bar Periods, then each bar moves Factor × Scale of the way to the new value, Scale being
    ''' |Scale| on that bar when a Scale field is given (a NaN counts as 0), else 1.
    ''' </summary>
    Private Function Smooth(ByVal Data As TA_Database, ByVal Source As TA_Field, ByVal Scale As TA_Field, ByVal Periods As Integer, ByVal Factor As Double, ByVal FieldAliasName As String, ByVal Name As String) As TA_RecordSet
        Dim Output As New TA_Field
        Dim i, nRecordCount As Integer
        Dim Value, K As Double
        If Data Is Nothing Then nRecordCount = Source.getRecordCount Else nRecordCount = Data.getRecordCount
        If (Periods < 1 Or Periods > nRecordCount) Then
            Err.Raise(1101, "MovingAverage." & Name, "Invalid Periods")
        End If
        On Error GoTo ErrorHandler
        Output.initialize(nRecordCount, FieldAliasName)
        For i = 1 To Periods
            Value = Value + Source.getValue(i) / Periods
        Next i
        Output.setValue(Periods, Value)
        For i = Periods + 1 To nRecordCount
            K = 1
            If Not Scale Is Nothing Then
                K = Math.Abs(Scale.getValue(i))
                If Double.IsNaN(K) Then K = 0
            End If
            Value = Value + Factor * K * (Source.getValue(i) - Value)
            Output.setValue(i, Value)
            Application.DoEvents()
        Next i
        If Not Data Is Nothing Then Data.MoveFirst()
        Smooth = New TA_RecordSet
        Smooth.addField(Output)
        Exit Function
ErrorHandler:
        Err.Raise(1105, "MovingAverage." & Name & ".UnexpectedError", "An unexpected error has occured")
    End Function
End Class
