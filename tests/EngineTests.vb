' The indicator engine on small hand-made series, loaded through TA_Database.OpenDatabase.
Public Class EngineTests

    ' Closes 10, 12, 11, 14, 13, 16, 15, 14; each high is the close + 1 and each low the close - 1.
    Private Shared ReadOnly Db As TA_Database = OpenBars("10;11;9;10", "12;13;11;12", "11;12;10;11", "14;15;13;14", "13;14;12;13", "16;17;15;16", "15;16;14;15", "14;15;13;14")
    Private Shared ReadOnly Close As TA_Field = Db.getRecordset.getField("Close")

    Private Shared Function OpenBars(ByVal ParamArray OHLC() As String) As TA_Database
        Dim file As String = Path.GetTempFileName()
        System.IO.File.WriteAllLines(file, OHLC.Select(Function(Bar, i) "d" & i & ";0;" & Bar & ";1000"))
        Dim result As New TA_Database
        result.OpenDatabase(file, ";")
        System.IO.File.Delete(file)
        Return result
    End Function

    Private Shared Function ErrorNumber(ByVal Action As Action) As Integer
        Try
            Action()
        Catch
            Return Err.Number
        End Try
        Return 0
    End Function

    <Fact>
    Public Sub MovingAveragesFollowTheirDefinitions()
        Dim MA As New TA_MovingAverage
        Dim sma As TA_Field = MA.SimpleMovingAverage(Db, Close, 5, "SMA").getField("SMA")
        Assert.Equal(0, sma.getValue(4))
        Assert.Equal(12, sma.getValue(5), 6)
        Assert.Equal(13.2, sma.getValue(6), 6)
        Dim ema As TA_Field = MA.ExponentialMovingAverage(Db, Close, 5, "EMA").getField("EMA")
        Assert.Equal(12, ema.getValue(5), 6)
        Assert.Equal(125 / 9, ema.getValue(7), 6)
        Assert.Equal(67 / 6, MA.WeightedMovingAverage(Db, Close, 3, "W").getValue("W", 3), 6)
        Assert.Equal(118 / 9, MA.TriangularMovingAverage(Db, Close, 5, "T").getValue("T", 6), 6)
        Assert.Equal(13.24, MA.WellesWilderSmoothing(Close, 5, "WWS").getValue("WWS", 7), 6)
    End Sub

    <Fact>
    Public Sub RelativeStrengthIndexUsesWilderAverages()
        ' Seeded on bar 3 with gains 1 and losses 0.5, then (2, 0.25) on bar 4 and (1, 0.625) on bar 5.
        Dim rsi As TA_Field = New TA_Index().RelativeStrengthIndex(Db, Close, 2, "RSI").getField("RSI")
        Assert.Equal(800 / 9, rsi.getValue(4), 6)
        Assert.Equal(160 / 2.6, rsi.getValue(5), 6)
    End Sub

    <Fact>
    Public Sub AWindowThatOnlyRisesReadsOneHundred()
        Dim Rising As TA_Database = OpenBars("10;11;9;10", "11;12;10;11", "12;13;11;12", "13;14;12;13")
        Assert.Equal(100, New TA_Index().RelativeStrengthIndex(Rising, Rising.getRecordset.getField("Close"), 2, "RSI").getValue("RSI", 4), 6)
        Assert.Equal(100, New TA_Index().MoneyFlowIndex(Rising, Rising.getRecordset, 2, "MFI").getValue("MFI", 4), 6)
    End Sub

    <Fact>
    Public Sub ASeriesOfMoreThan32767BarsIsLoadedAndMeasured()
        Dim Lengthy As TA_Database = OpenBars(Enumerable.Range(1, 33000).Select(Function(i) (10 + i / 100) & ";" & (11 + i / 100) & ";" & (9 + i / 100) & ";" & (10 + i / 100)).ToArray)
        Assert.Equal(33000, Lengthy.getRecordCount)
        Assert.Equal(100, New TA_Index().MoneyFlowIndex(Lengthy, Lengthy.getRecordset, 2, "MFI").getValue("MFI", 33000), 6)
    End Sub

    <Fact>
    Public Sub SwingIndexTakesALargestMoveThatIsTied()
        ' Bar 2's low is bar 1's close, so H - C1 and H - L tie at 2: R = 2, K = 2 and SI = 50 × 1.5 / 2 × 2 / 1.
        Dim Touch As TA_Database = OpenBars("10;11;9;10", "10;12;10;11")
        Assert.Equal(75, New TA_Index().SwingIndex(Touch, Touch.getRecordset, 1, "SI").getValue("SI", 2), 6)
    End Sub

    <Fact>
    Public Sub CommodityChannelIndexMeasuresTheWindowFromItsOwnAverage()
        ' Bar 6: typical prices 14, 13, 16 average 14.33 with a mean deviation of 1.11.
        Assert.Equal(100, New TA_Index().CommodityChannelIndex(Db, Db.getRecordset, 3, "CCI").getValue("CCI", 6), 6)
    End Sub

    <Fact>
    Public Sub HistoricalVolatilityTakesNaturalLogChanges()
        ' Closes 100, 110, 100: the changes ln 1.1 and -ln 1.1 have a deviation of ln 1.1.
        Dim Swing As TA_Database = OpenBars("100;101;99;100", "110;111;109;110", "100;101;99;100")
        Assert.Equal(Math.Log(1.1), New TA_Index().HistoricalVolatility(Swing, Swing.getRecordset.getField("Close"), 2, 1, 1, "HV").getValue("HV", 3), 6)
    End Sub

    <Fact>
    Public Sub MacdIsTheShortEmaLessTheLongEma()
        ' EMA(2) runs 11, 11, 13, 13, 15 from bar 2; EMA(5) is 12 and then 13.33.
        Dim macd As TA_RecordSet = New TA_Oscillator().MACD(Db, Db.getRecordset, 4, 2, 5, "MA")
        Assert.Equal(1, macd.getValue("MACD", 5), 6)
        Assert.Equal(5 / 3, macd.getValue("MACD", 6), 6)
    End Sub

    <Fact>
    Public Sub WilliamsPctRTakesTheRangeOfItsOwnWindow()
        ' Bars 2 and 3: highs 13 and 12, lows 11 and 10, close 11; bar 4's low of 7 lies outside.
        Dim Dip As TA_Database = OpenBars("10;11;9;10", "12;13;11;12", "11;12;10;11", "8;9;7;8")
        Assert.Equal(-200 / 3, New TA_Oscillator().WilliamsPctR(Dip, Dip.getRecordset, 2, "W").getValue("W", 3), 6)
    End Sub

    <Fact>
    Public Sub RegressionGivesSlopeAndLineEndPoint()
        ' Closes 10, 12, 11, 14 against 1 to 4: slope 5.5 / 5, end point 11.75 + 1.5 x 1.1.
        Assert.Equal(1.1, New TA_LinearRegression().Regression(Db, Close, 4, "Slope").getValue("Slope", 4), 6)
        Assert.Equal(13.4, New TA_MovingAverage().TimeSeriesMovingAverage(Db, Close, 4, "TS").getValue("TS", 4), 6)
        ' A 200-bar window of closes 1 to 200.
        Dim Line As TA_Database = OpenBars(Enumerable.Range(1, 200).Select(Function(i) i & ";" & i + 1 & ";" & i - 1 & ";" & i).ToArray)
        Assert.Equal(1, New TA_LinearRegression().Regression(Line, Line.getRecordset.getField("Close"), 200, "Slope").getValue("Slope", 200), 6)
    End Sub

    <Fact>
    Public Sub BandsAreNamedByTheirBandType()
        Dim bands As New TA_Bands
        ' Two-bar windows (12, 11) and (11, 14): averages 11.5 and 12.5, deviations 0.5 and 1.5.
        Assert.Equal(10.5, bands.BollingerBands(Db, Close, 2, 2, 1, "Bottom").getValue("Bottom", 3), 6)
        Assert.Equal(15.5, bands.BollingerBands(Db, Close, 2, 2, 1, "Top").getValue("Top", 4), 6)
        Assert.Equal(12.24, bands.MovingAverageEnvelope(Db, Close, 5, 1, 0.02, "Top").getValue("Top", 5), 6)
        Assert.Equal(12, bands.HighLowBands(Db, Db.getRecordset.getField("High"), Db.getRecordset.getField("Low"), Close, 5, "Median").getValue("Median", 5), 6)
        ' The high of 17 on bar 6 is a fractal once bar 8 is in.
        Dim fractal As TA_RecordSet = bands.FractalChaosBands(Db, Db.getRecordset, 5, "High")
        Assert.Equal(0, fractal.getValue("High", 7))
        Assert.Equal(17, fractal.getValue("High", 8))
        Assert.Equal(0, bands.BollingerBands(Db, Close, 2, 2, 1, "Median").getFieldCount)
    End Sub

    <Fact>
    Public Sub CandlePatternIsNamedOnTheBarThatEndsIt()
        ' A black bar 24 to 20 engulfed by a white bar 19 to 25, then a plain white bar.
        Dim candles As TA_RecordSet = OpenBars("25;26;23;24", "24;25;19;20", "19;26;18;25", "25;28;24;27").getRecordset
        Dim candle As New TA_CandleStick
        Assert.Equal("Bullish Engulfing Line", candle.IdentifyPattern(candles, 3).getNote)
        Assert.Equal("", candle.IdentifyPattern(candles, 4).getNote)
        Assert.Equal(1101, ErrorNumber(Sub() candle.IdentifyPattern(candles, 2)))
    End Sub

    <Fact>
    Public Sub BadPeriodsRaiseTheEngineErrors()
        Assert.Equal(1101, ErrorNumber(Sub() Call New TA_MovingAverage().SimpleMovingAverage(Db, Close, 9)))
        ' A failing moving average inside the standard deviation is reported as 1102.
        Assert.Equal(1102, ErrorNumber(Sub() Call New TA_General().StandardDeviation(Db, Close, 0, 2, 1)))
        Assert.Equal(1015, ErrorNumber(Sub() Call New TA_Oscillator().PriceOscillator(Db, Close, 5, 5, 1)))
    End Sub
End Class
