''' <summary>
''' Computes a rolling least-squares line over a moving window of a source field, with x running 1
''' to Periods inside each window. Regression fills four per-record fields (slope, intercept,
''' end-of-window value and R-squared) and returns only the one named by TP. It moves the shared
''' Data cursor to read each window and finishes with the cursor on the first record.
''' TimeSeriesForecast requests the Forecast field from Regression and gives it a caller-chosen
''' name.
''' </summary>
<System.Runtime.InteropServices.ProgIdAttribute("LinearRegression_NET.LinearRegression")> _
Public Class TA_LinearRegression

    Public Function Regression(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, Optional ByVal TP As String = "") As TA_RecordSet

        Dim Slope As New TA_Field, Intercept As New TA_Field
        Dim Forecast As New TA_Field, RSquared As New TA_Field
        Dim d1 As Double, d2 As Double, d3 As Double, i As Short, i1 As Short, c As Integer
        Dim d As Double, s1 As Double, s2 As Double, SumXY As Double
        Dim RecordCount As Integer

        Dim r2 As Double
        Dim vals() As Double
        Dim temp As Double
        Dim SumY2 As Double, SumY As Double, SumX As Double
        Dim SumX2 As Double
        Dim current_period As Integer
        Dim PeriodCount As Short

        Regression = New TA_RecordSet

        RecordCount = Data.getRecordCount

        Slope.initialize(RecordCount, "Slope")
        Intercept.initialize(RecordCount, "Intercept")
        Forecast.initialize(RecordCount, "Forecast")
        RSquared.initialize(RecordCount, "RSquared")

        Data.MoveFirst()
        ' The first full window ends at record Periods, so earlier records are never written; each
        ' window covers records c - Periods + 1 through c.
        For c = Periods To RecordCount
            PeriodCount = Periods
            ReDim vals(PeriodCount)
            current_period = c
            Data.setPosition(c - Periods + 1)
            For i1 = 1 To Periods
                temp = Source.getValue(Data.getPosition)
                vals(i1) = temp
                Data.MoveNext()
            Next i1


            Data.setPosition(current_period)
            SumY = 0
            SumY2 = 0
            SumX = 0
            SumX2 = 0
            SumXY = 0
            For i = 1 To PeriodCount
                SumX += i
                SumY += vals(i)
                ' Squared as a Double: Short arithmetic would overflow from 182 (182 * 182 = 33124).
                SumX2 += CDbl(i) * i
                SumY2 += vals(i) * vals(i)
                SumXY += vals(i) * i
            Next i
            i = PeriodCount
            ' With Periods = 3 and values 2, 4, 6: SumX = 6, SumY = 12, SumX2 = 14, SumXY = 28, so
            ' d1 = 4, d2 = 2, slope = 2, intercept = 0, forecast = 6, d3 = 8 and r2 = 1.
            d1 = SumXY - SumX * SumY / i
            d2 = SumX2 - SumX * SumX / i
            d3 = SumY2 - SumY * SumY / i
            d = d1 / d2
            ' Intercept is mean Y minus slope times mean X, (i + 1) / 2.
            s1 = (1 / i) * SumY - ((i + 1) / 2) * d
            ' The forecast is the fitted line at x = i, the window's last point.
            s2 = i * d + s1
            ' When either product is zero, r2 keeps its value from before this window.
            If (d1 * d1 <> 0) And (d2 * d3 <> 0) Then
                r2 = d1 * d1 / (d2 * d3)
            End If
            If c >= Periods Then
                Slope.setvalue(c, d)
                Intercept.setvalue(c, s1)
                Forecast.setvalue(c, s2)
                RSquared.setvalue(c, r2)
            End If
            Data.MoveNext()
            System.Windows.Forms.Application.DoEvents()
        Next c

        ' Any other TP, including the default empty string, returns a record set with no field.
        Select Case TP
            Case "Slope"
                Regression.addField(Slope)
            Case "Intercept"
                Regression.addField(Intercept)
            Case "Forecast"
                Regression.addField(Forecast)
            Case "RSquared"
                Regression.addField(RSquared)
        End Select

        Data.MoveFirst()

    End Function

    Public Function TimeSeriesForecast(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet

        On Error GoTo ErrorTrap

        If FieldAliasName = "" Then FieldAliasName = "TimeSeriesForecast"

        TimeSeriesForecast = Regression(Data, Source, Periods, "Forecast")

        'We rename the field so that it no longer contains the word 'Forecast'.
        TimeSeriesForecast.renameField("Forecast", FieldAliasName)

        Data.MoveFirst()


        Exit Function

ErrorTrap:
        ' Every runtime error in this function is reported as error 1105.
        err.Raise(1105, "LinearRegression.TimeSeriesForecast.UnexpectedError", "An unexpected error has occured")
    End Function
End Class
