Imports System.Runtime.InteropServices

''' <summary>
''' Price bands. Each method returns a new record set holding the one band named by BandType, in a
''' field of that name; any other BandType returns an empty record set. MAType codes: 1 simple, 2
''' exponential, 3 time series, 4 variable, 5 triangular, 6 weighted, 7 VIDYA with 0.65. Periods
''' below 1 or above the record count raise 1101, and other failures are raised again as 1105.
''' </summary>
<ProgId("Bands_NET.Bands")> Public Class TA_Bands

    ''' <summary>
    ''' "Top" and "Bottom": the moving average plus or minus StandardDeviations standard deviations
    ''' of the Periods values around it, from bar Periods + 1 on (TA_General.StandardDeviation).
    ''' </summary>
    Public Function BollingerBands(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, ByVal StandardDeviations As Integer, ByVal MAType As Integer, ByVal BandType As String) As TA_RecordSet
        Dim General As New TA_General
        Dim Output As New TA_Field
        Dim MA, StdDev As TA_Field
        Dim i, nRecordCount, Sign As Integer
        nRecordCount = Data.getRecordCount
        If (Periods < 1 Or Periods > nRecordCount) Then
            Err.Raise(1101, "Bands.BollingerBands", "Invalid Periods")
        End If
        On Error GoTo ErrorHandler
        BollingerBands = New TA_RecordSet
        If BandType = "Top" Then
            Sign = 1
        ElseIf BandType = "Bottom" Then
            Sign = -1
        Else
            Exit Function
        End If
        Output.initialize(nRecordCount, BandType)
        MA = MovingAverage(Data, Source, Periods, MAType)
        StdDev = General.StandardDeviation(Data, Source, Periods, StandardDeviations, MAType, "SD").getField("SD")
        For i = Periods + 1 To nRecordCount
            Output.setValue(i, MA.getValue(i) + Sign * StdDev.getValue(i))
        Next i
        Data.MoveFirst()
        BollingerBands.addField(Output)
        Exit Function
ErrorHandler:
        Err.Raise(1105, "Bands.BollingerBands.UnexpectedError", "An unexpected error has occured")
    End Function

    ''' <summary>
    ''' "High" and "Low": the highest fractal high (a high above the two highs before it and not
    ''' below the two after it) or the lowest fractal low confirmed within the last Periods bars. A
    ''' fractal is confirmed two bars after its own bar; with none in the window the band keeps its
    ''' previous value.
    ''' </summary>
    Public Function FractalChaosBands(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, ByVal Periods As Integer, ByVal BandType As String) As TA_RecordSet
        Dim Output As New TA_Field
        Dim Price As TA_Field
        Dim i, j, nRecordCount As Integer
        Dim Value, Band As Double
        Dim Found As Boolean
        nRecordCount = Data.getRecordCount
        If (Periods < 1 Or Periods > nRecordCount) Then
            Err.Raise(1101, "Bands.FractalChaosBands", "Invalid Periods")
        End If
        On Error GoTo ErrorHandler
        FractalChaosBands = New TA_RecordSet
        If BandType <> "High" And BandType <> "Low" Then Exit Function
        Price = OHLCV.getField(BandType)
        Output.initialize(nRecordCount, BandType)
        For i = 5 To nRecordCount
            Found = False
            ' j is the bar that confirms a fractal on bar j - 2.
            For j = maxVal(5, i - Periods + 1) To i
                Value = Price.getValue(j - 2)
                If BandType = "High" Then
                    If Value > Price.getValue(j - 4) And Value > Price.getValue(j - 3) And Value >= Price.getValue(j - 1) And Value >= Price.getValue(j) Then
                        If Not Found Or Value > Band Then Band = Value
                        Found = True
                    End If
                ElseIf Value < Price.getValue(j - 4) And Value < Price.getValue(j - 3) And Value <= Price.getValue(j - 1) And Value <= Price.getValue(j) Then
                    If Not Found Or Value < Band Then Band = Value
                    Found = True
                End If
            Next j
            Output.setValue(i, Band)
            Application.DoEvents()
        Next i
        Data.MoveFirst()
        FractalChaosBands.addField(Output)
        Exit Function
ErrorHandler:
        Err.Raise(1105, "Bands.FractalChaosBands.UnexpectedError", "An unexpected error has occured")
    End Function

    ''' <summary>
    ''' "Top", "Median" and "Bottom": the triangular moving averages of the highs, the closes and the
    ''' lows.
    ''' </summary>
    Public Function HighLowBands(ByRef Data As TA_Database, ByRef High As TA_Field, ByRef Low As TA_Field, ByRef Close As TA_Field, ByVal Periods As Integer, ByVal BandType As String) As TA_RecordSet
        Dim MovingAverage As New TA_MovingAverage
        HighLowBands = New TA_RecordSet
        Select Case BandType
            Case "Top"
                HighLowBands = MovingAverage.TriangularMovingAverage(Data, High, Periods, BandType)
            Case "Median"
                HighLowBands = MovingAverage.TriangularMovingAverage(Data, Close, Periods, BandType)
            Case "Bottom"
                HighLowBands = MovingAverage.TriangularMovingAverage(Data, Low, Periods, BandType)
        End Select
    End Function

    ''' <summary>
    ''' "Top" and "Bottom": the moving average times 1 + Shift and 1 - Shift, Shift being a fraction
    ''' (0.02 for 2 %).
    ''' </summary>
    Public Function MovingAverageEnvelope(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, ByVal MAType As Integer, ByVal Shift As Double, ByVal BandType As String) As TA_RecordSet
        Dim Output As TA_Field
        Dim i, nRecordCount As Integer
        nRecordCount = Data.getRecordCount
        If (Periods < 1 Or Periods > nRecordCount) Then
            Err.Raise(1101, "Bands.MovingAverageEnvelope", "Invalid Periods")
        End If
        On Error GoTo ErrorHandler
        MovingAverageEnvelope = New TA_RecordSet
        If BandType = "Top" Then
            Shift = 1 + Shift
        ElseIf BandType = "Bottom" Then
            Shift = 1 - Shift
        Else
            Exit Function
        End If
        Output = MovingAverage(Data, Source, Periods, MAType)
        Output.setName(BandType)
        For i = 1 To nRecordCount
            Output.setValue(i, Output.getValue(i) * Shift)
        Next i
        MovingAverageEnvelope.addField(Output)
        Exit Function
ErrorHandler:
        Err.Raise(1105, "Bands.MovingAverageEnvelope.UnexpectedError", "An unexpected error has occured")
    End Function

    Private Function MovingAverage(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, ByVal MAType As Integer) As TA_Field
        Dim MA As New TA_MovingAverage
        Select Case MAType
            Case 1
                MovingAverage = MA.SimpleMovingAverage(Data, Source, Periods, "MA").getField("MA")
            Case 2
                MovingAverage = MA.ExponentialMovingAverage(Data, Source, Periods, "MA").getField("MA")
            Case 3
                MovingAverage = MA.TimeSeriesMovingAverage(Data, Source, Periods, "MA").getField("MA")
            Case 4
                MovingAverage = MA.VariableMovingAverage(Data, Source, Periods, "MA").getField("MA")
            Case 5
                MovingAverage = MA.TriangularMovingAverage(Data, Source, Periods, "MA").getField("MA")
            Case 6
                MovingAverage = MA.WeightedMovingAverage(Data, Source, Periods, "MA").getField("MA")
            Case 7
                MovingAverage = MA.VIDYA(Data, Source, Periods, 0.65, "MA").getField("MA")
        End Select
    End Function
End Class
