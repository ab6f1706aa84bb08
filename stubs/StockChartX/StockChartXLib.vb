' A plain stand-in for the StockChartX ActiveX chart (a commercial renderer that cannot be had here):
' the enumerations of its type library, STOCKCHARTXLib, with the names the program uses. The values
' follow what the program implies: the moving-average types 0 to 4 and 7, series 497, text 504,
' trend lines 604, a symbol's object type equal to its symbol type, ScaleType_Linear = scLinear.

Namespace STOCKCHARTXLib

    Public Enum Indicator
        MA_SIMPLE = 0
        MA_EXPONENTIAL = 1
        MA_TIMESERIES = 2
        MA_TRIANGULAR = 3
        MA_VARIABLE = 4
        MA_WEIGHTED = 7
        BOLLINGERBANDS = 10
        CHANDEMOMENTUM
        MA_ENVELOPE
        MA_LINEARREG
        MA_LINEARREGINTCPT
        MA_LINEARREGR2
        MA_LINEARREGSLOPE
        MOMENTUMOSCL
        OSCILLATOR
        RATEOFCHANGE
        RELATIVESTRENGTHINDX
        STDDEV
        TRIX
        VERTICHORI
        Indicator_AvgCustom
        Indicator_EaseOfMovement
        Indicator_NegVolIndex
        Indicator_OHLCChaikinVolOsc
        Indicator_OHLCVHistoricalVolIndex
        Indicator_OnBalVolume
        Indicator_Performance
        Indicator_PosVolIndex
        Indicator_PriceandVolumeTrend
        Indicator_PrimeNumberOsc
        Indicator_WellesWildersSmoothing
        siAccumulationSwingIndex
        siAroon
        siAroonOscillator
        siAverageTrueRange
        siChaikinMoneyFlow
        siCommodityChannelIndex
        siComparative
        siDirectionalMovementSystem
        siFractalChaosBands
        siFractalChaosOscillator
        siHighLowBands
        siHighMinusLow
        siMACD
        siMACDHist
        siMassIndex
        siMedianPrice
        siMoneyFlowIndex
        siParabolicSAR
        siPriceOscillator
        siPrimeNumberBands
        siRainbow
        siStochMomentum
        siStochastic
        siSwingIndex
        siTradeVolumeIndex
        siTypicalPrice
        siUltimate
        siVOSC
        siVolumeRateofChangeROC
        siWeightedClose
        siWilliamsAccumulationDistribution
        siWilliamsR
    End Enum

    ''' <summary>The class of a chart object. The chart finds objects by name; the type is kept and reported.</summary>
    Public Enum ObjectType
        OBJECT_SERIES = 497
        siObjClassSeries = 497
        ObjectType_Indicator = 497
        ObjectType_Trendline = 604
        objTrendLine = 604
        objHorizLine = 604
    End Enum

    Public Enum SymbolType
        soBuySymbolObject = 1
        scSellSignal = 2
        scExitSignal = 3
        scExitLongSignal = 4
        scExitShortSignal = 5
        scUserDefined = 6
        SymbolType_SQUARE = 7
        SymbolType_DOWNARROW = 8
    End Enum

    Public Enum StudyType
        scEllipse = 1
        scRectangle = 2
        scFibonacciRet = 3
        scFibonacciArc = 4
        scFibonacciFans = 5
        scFibonacciTime = 6
        scGannFan = 7
        scSpeedLines = 8
        scTironeLevels = 9
        scQuadrantLine = 10
        scRaffRegression = 11
        scStdErr = 12
        StudyType_DOWNARROW = 13
    End Enum

    Public Enum ScaleType
        scLinear = 0
        ScaleType_Linear = 0
        scSemiLog = 1
    End Enum

    Public Enum ZOrder
        zBottom = 0
        ZTOPMOST = 2
    End Enum

End Namespace
