''' <summary>
''' Holds display names of charting functions and indicators as string constants, in four groups by
''' prefix. FUN_A_ covers general value functions such as crossovers and highest or lowest values,
''' FUN_C_ candlestick patterns, FUN_D_ the price and volume fields, and IND_ technical indicators.
''' Because these are plain strings, any code comparing text against them needs the exact spelling,
''' spacing and punctuation of the value, not of the constant name.
''' </summary>
Module Module8

    'Indicator Names Constants
    Public Const FUN_A_Cross As String = "Crossover"
    ''' <summary>
    ''' Highest Value and Lowest Value are separate entries from Highest High and Lowest Low further
    ''' down, each with its own text.
    ''' </summary>
    Public Const FUN_A_Highest As String = "Highest Value"
    Public Const FUN_A_Lowest As String = "Lowest Value"
    ''' <summary>
    ''' Same text as IND_MedianPrice, so the two constants cannot be told apart by value alone.
    ''' </summary>
    Public Const FUN_A_Median As String = "Median Price"
    Public Const FUN_A_HighestHigh As String = "Highest High"
    Public Const FUN_A_LowestLow As String = "Lowest Low"
    Public Const FUN_A_GapUp As String = "Gap Up"
    Public Const FUN_A_GapDown As String = "Gap Down"
    Public Const FUN_A_PreviousValue As String = "Previous Value"
    Public Const FUN_A_Expression As String = "Expression"
    ''' <summary>
    ''' The slash and percent sign are part of the value and have to be kept when matching it.
    ''' </summary>
    Public Const FUN_A_PctAboveBelow As String = "% Above/Below"
    ''' <summary>
    ''' Candlestick pattern names start here, with bullish and bearish variants as separate entries.
    ''' </summary>
    Public Const FUN_C_MorningStar As String = "Morning Star"
    Public Const FUN_C_EveningStar As String = "Evening Star"
    Public Const FUN_C_PiercingLine As String = "Piercing Line"
    Public Const FUN_C_BullishEngulfingLine As String = "Bullish Engulfing Line"
    Public Const FUN_C_BullishDojiStar As String = "Bullish Doji Star"
    Public Const FUN_C_HangingMan As String = "Hanging Man"
    Public Const FUN_C_DarkCloudCover As String = "Dark Cloud Cover"
    Public Const FUN_C_BearishEngulfingLine As String = "Bearish Engulfing Line"
    Public Const FUN_C_BearishDojiStar As String = "Bearish Doji Star"
    Public Const FUN_C_ShootingStar As String = "Shooting Star"
    Public Const FUN_C_SpinningTop As String = "Spinning Top"
    Public Const FUN_C_HaramiCross As String = "Harami Cross"
    ''' <summary>
    ''' These four values are the same strings Module7 tests in its Select Case blocks. Volume is
    ''' capitalised, while Module7 appends a lower-case .volume suffix to the symbol.
    ''' </summary>
    Public Const FUN_D_Open As String = "Open"
    Public Const FUN_D_High As String = "High"
    Public Const FUN_D_Low As String = "Low"
    Public Const FUN_D_Close As String = "Close"
    Public Const FUN_D_Volume As String = "Volume"
    Public Const IND_AccumulationSwingIndex As String = "Accumulation Swing Index"
    ''' <summary>
    ''' Aroon has one entry for the whole indicator and separate entries for its up and down lines.
    ''' </summary>
    Public Const IND_Aroon As String = "Aroon"
    Public Const IND_Aroon_Up As String = "Aroon Up"
    Public Const IND_Aroon_Down As String = "Aroon Down"
    Public Const IND_AroonIndexAndOscillator As String = "Aroon Oscillator"
    Public Const IND_AverageTrueRange As String = "Average True Range"
    ''' <summary>
    ''' Bollinger Bands likewise has separate entries for the whole indicator and for its top and
    ''' bottom bands.
    ''' </summary>
    Public Const IND_BollingerBands As String = "Bollinger Bands"
    Public Const IND_BollingerBand_Top As String = "Bollinger Band Top"
    Public Const IND_BollingerBand_Bottom As String = "Bollinger Band Bottom"
    Public Const IND_ChaikinMoneyFlow As String = "Chaikin Money Flow"
    Public Const IND_ChaikinVolatilityOscillator As String = "Chaikin Volatility Oscillator"
    Public Const IND_ChandeMomentumOscillator As String = "Chande Momentum Oscillator"
    Public Const IND_CommodityChannelIndex As String = "Commodity Channel Index"
    ''' <summary>
    ''' Shares its name with a Sub in Module7; the Stochastic, Trade Volume Index, Ultimate
    ''' Oscillator and Volume Oscillator entries below do the same.
    ''' </summary>
    Public Const IND_ComparativeRelativeStrength As String = "Comparative Relative Strength"
    Public Const IND_DetrendedPriceOscillator As String = "Detrended Price Oscillator"
    Public Const IND_DirectionalMovementSystem As String = "Directional Movement System"
    Public Const IND_EaseOfMovement As String = "Ease of Movement"
    Public Const IND_FractalChaosBands As String = "Fractal Chaos Bands"
    Public Const IND_FractalChaosOscillator As String = "Fractal Chaos Oscillator"
    Public Const IND_HighLowBands As String = "High Low Bands"
    Public Const IND_HighMinusLow As String = "High Minus Low"
    Public Const IND_HistoricalVolatilityIndex As String = "Historical Volatility Index"
    Public Const IND_LinearRegression As String = "Linear Regression"
    Public Const IND_MACD As String = "MACD"
    Public Const IND_MACDHistogram As String = "MACD Histogram"
    Public Const IND_MassIndex As String = "Mass Index"
    Public Const IND_MedianPrice As String = "Median Price"
    Public Const IND_MomentumOscillator As String = "Momentum Oscillator"
    Public Const IND_MoneyFlowIndex As String = "Money Flow Index"
    Public Const IND_MovingAverage As String = "Moving Average"
    Public Const IND_MovingAverageEnvelope As String = "Moving Average Envelope"
    Public Const IND_NegativeVolumeIndex As String = "Negative Volume Index"
    Public Const IND_OnBalanceVolume As String = "On Balance Volume"
    Public Const IND_ParabolicSAR As String = "Parabolic SAR"
    Public Const IND_PerformanceIndex As String = "Performance Index"
    Public Const IND_PositiveVolumeIndex As String = "Positive Volume Index"
    ''' <summary>
    ''' The constant name contains And, but the text is Price Volume Trend without it.
    ''' </summary>
    Public Const IND_PriceAndVolumeTrend As String = "Price Volume Trend"
    Public Const IND_PriceOscillator As String = "Price Oscillator"
    ''' <summary>
    ''' The abbreviation in parentheses is part of the text, as in the RSI and Volume ROC entries.
    ''' </summary>
    Public Const IND_PriceRateOfChangeROC As String = "Price Rate of Change (ROC)"
    Public Const IND_PrimeNumbersBands As String = "Prime Numbers Bands"
    Public Const IND_PrimeNumbersOscillator As String = "Prime Numbers Oscillator"
    Public Const IND_RainbowOscillator As String = "Rainbow Oscillator"
    Public Const IND_RelativeStrengthIndexRSI As String = "Relative Strength Index (RSI)"
    Public Const IND_StandardDeviations As String = "Standard Deviations"
    Public Const IND_StochasticMomentumIndex As String = "Stochastic Momentum Index"
    Public Const IND_StochasticOscillator As String = "Stochastic Oscillator"
    Public Const IND_SwingIndex As String = "Swing Index"
    Public Const IND_TradeVolumeIndex As String = "Trade Volume Index"
    Public Const IND_TRIX As String = "TRIX"
    Public Const IND_TypicalPrice As String = "Typical Price"
    Public Const IND_UltimateOscillator As String = "Ultimate Oscillator"
    Public Const IND_VerticalHorizontalFilter As String = "Vertical Horizontal Filter"
    Public Const IND_VIDYAMovingAverage As String = "VIDYA Moving Average"
    Public Const IND_VolumeOscillator As String = "Volume Oscillator"
    Public Const IND_VolumeRateOfChangeROC As String = "Volume Rate of Change (ROC)"
    Public Const IND_WeightedClose As String = "Weighted Close"
    ''' <summary>
    ''' A backtick, not an apostrophe, marks the possessive here and in both William`s entries
    ''' below, so text typed with an apostrophe will not equal these values.
    ''' </summary>
    Public Const IND_WellesWildersSmoothing As String = "Welles Wilder`s Smoothing"
    Public Const IND_WilliamsR As String = "William`s %R"
    Public Const IND_WilliamsAccumulationDistribution As String = "William`s Accumulation/Distribution"

End Module
