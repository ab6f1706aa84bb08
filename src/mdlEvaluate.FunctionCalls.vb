' Rewrites a formula string by evaluating its bracketed technical-analysis calls one at a time and
' replacing each with a numbered reference of the form !n!. CSTA finds the first closing bracket,
' walks back to its opening bracket, and reads the five characters before that as the function
' token. It calls the matching routine and stores the result in the module-level ARR at the slot
' given by incrementing ARRNumber. It then replaces every identical call text later in the string
' with the same reference and calls itself again while any "]" remains, so inner calls are
' resolved before the calls that contain them. An unrecognised token turns the whole result into
' the text "Invalid Function".
Option Strict Off
Option Explicit On

Imports System.Math

Partial Module mdlEvaluate

    ''' <summary>
    ''' Returns the input unchanged apart from RemPlusMinus when it holds no "]"; otherwise returns
    ''' the rewritten formula. Every function case adds one ARR entry and raises ARRNumber by one.
    ''' Entries made before an invalid token is met are kept, because ARRNumber is never lowered
    ''' here.
    ''' </summary>
    Public Function CSTA(ByVal Exp As String) As String
        ' </ CSTA = Creates Subsequent Technical Analysis >
        ' ------------------------------------------------------------
        ' this function takes as input a formatted string with technical
        ' analysis formulas inside and stores the results in ARR.

        ' it returns a modified formatted string with ? parameters
        ' substituted by references to the array so as to properly
        ' evaluate the formula later with evaluate_formula().

        ' start of all input must be an input token:
        ' TOKENS:
        '   AbbreviationsOfFunctionForSubsequentTechnicalAnalysis[content]
        '   °°ARRAbbreviationsOfFunctionForSubsequentTechnicalAnalysis[content]

        Dim NewForm As String
        ' Stays unassigned (Nothing) when the brackets are empty, as in "°°CMO[]", because it is
        ' only set inside the scan loop when a non-"[" character is seen.
        Dim Params As String ' parentheses + param
        Dim Started As String ' string that "leads" to a vaild input token
        Dim Check As String ' start of input + "[" + param + "]"
        ' i holds the position of the first "]", j the scan position moving left from i, and s the
        ' length of the text from j up to just before i.
        Dim i As Integer
        Dim s As Integer
        Dim j As Integer

        ' Normalised first, so every position computed below refers to the string RemPlusMinus
        ' returns; that string is also the result when no bracket is found.
        Exp = RemPlusMinus(Exp)

        ' Default result, kept only when the string contains no "]" at all.
        CSTA = Exp

        ' Taking the first "]" means the innermost call that closes earliest is handled first. In
        ' "°°°MA[°°CMO[C;9];1;5]" the CMO call closes first, so it is replaced before MA is
        ' examined.
        i = InStr(1, Exp, "]")
        ' Without any "]" nothing is evaluated and nothing is added to ARR.
        If i > 0 Then
            ' With s at 0 and j at i, the first loop step looks at the character just before "]".
            s = 0
            j = i

            ' Trace on "A>°°CMO[C;9]": i is 12, and the loop moves j to 11, 10 and 9 with Params
            ' "9", ";9" and "C;9". It stops at j = 8, where "[" sits, leaving Params as the exact
            ' text inside the brackets.
            Do ' start search for variable begin token
                s = s + 1
                j = j - 1
                ' When there is no "[" before the "]", j reaches 0, Check is never set, and the
                ' Select below falls to Case Else.
                If j = 0 Then
                    Exit Do
                End If
                ' Because s always equals i - j, Mid(Exp, j, s) spans from j up to i - 1, so
                ' Params grows one character leftward on each step.
                If Mid(Exp, j, 1) <> "[" Then
                    Params = Mid(Exp, j, s)
                End If
                If Mid(Exp, j, 1) = "[" Then Exit Do
            Loop
            ' Reset on each call. It stays empty both when j is 5 or less and when j is exactly 6,
            ' where the token itself starts at position 1.
            Started = ""
            If j > 5 Then
                ' Every token is exactly five characters ending just before "[", so the text
                ' before it is j-6 long. A "[" at a position below 6 leaves no room for a token,
                ' so Check stays unassigned and falls to Case Else.
                Started = Mid(Exp, 1, j - 6) ' caclulate start of formatted string
            End If

            ' In the example, j = 8 gives Check = Mid(Exp, 3, 5) = "°°CMO" and Started = "A>".
            ' Each Case label below is five characters long, with shorter names filled out by
            ' leading "°", so a token must fill these five characters exactly.
            If j > 5 Then Check = Mid(Exp, j - 5, 5) ' <- the 5 chars preceding "["

            ' Matching is by whole-string equality against the labels as written; any other five
            ' characters, including a misspelled name, land in Case Else.
            Select Case Check

                ' Unlike the function cases below, this one puts the result in ReturnArray, leaves
                ' ARR and ARRNumber unchanged, and does not assign NewForm.
                Case "°°ARR" ' XARRAY[Input]

                    ReturnArray = CreateArray(Params) ' return arraylist obj

                Case "°°ASI" ' AccumulativeSwingIndex[Open;High;Low;Close;LimitMove]

                    ' This is the pattern shared by each function case: reserve the next ARR
                    ' index, store the computed result there, then rebuild the formula as the
                    ' prefix, "!n!", and everything after the "]". With ARRNumber at 3 beforehand,
                    ' the example becomes "A>!4!".
                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_ASI(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°ARN" ' AverageReturn[Input;Period]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_ARN(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°°AO" ' AwesomeOscillator[High;Low;ShortPeriod;LongPeriod]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_AOS(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°ATR" ' AverageTrueRange[High;Low;Period;Method]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_ATR(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°°BB" ' BollingerBand[Input;Multiple;BBSMAperiod]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_BLB(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°CMF" ' ChaikinMoneyFlow[High;Low;Close;Volume;Period]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_CMF(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°CVO" ' ChaikinVolatility[High;Low;Period]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_CVO(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°CMO" ' ChandeMomentumOscillator[Input;Period]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_CMO(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°CCI" ' CommodityChannelIndex[High;Low;Close;Period]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_CCI(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°CRS" ' ComparativeRelativeStrength[Input;Input;SMAperiodOrEMAperiod<negative,SMA/positive,EMA>]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_CRS(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°DPO" ' Detrended Price Oscillator[Input;Period]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_DPO(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°DMS" ' DiffNetWorthToMarket[Input]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_DMS(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°EOM" ' EaseOfMovement[SimpleOrExponential;High;Low;Volume;Period]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_EOM(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°FCB" ' FractalChaosBand[High;Low]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_FCB(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°FCO" ' FractalChaosOscillator[Input]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_FCO(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°HLB" ' Highest/LowestBands[High;Low;Period]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_HLB(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°HML" ' HighestMinusLowest[High;Low;Period]

                    ARRNumber = ARRNumber + 1
                    ' f_HML is called without Params, so whatever is written inside these brackets
                    ' does not reach it. The same holds for f_TPR, f_WCL and f_WAD below.
                    ARR(ARRNumber) = f_HML()

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°HVI" ' HistoricalVolatilityIndex[High;Low;Period]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_HVI(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°LRG" ' LeastSquaresRegression[Input;Period]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_LRG(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°MACD" ' MovingAverageConvergence-Divergence[Input;SMAperiodOrEMAperiod<negative,SMA/positive,EMA>]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_MCD(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°°MI" ' MassIndex[High;Low;SmoothingPeriod;SumPeriod]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_MSS(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°°MO" ' MomentumOscillator[Input;Period]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_MOS(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°MFI" ' MoneyFlowIndex[High;Low;Close;Volume;Period]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_MFI(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°°MA" ' MovingAverage[Input;TypeMovingAverage;SimpleMovingAveragePeriodOrExponentialMovingAverage;WeightingFactor(01-99 Only used for EMA)]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_MOV(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°MAE" ' MovingAverageEnvelope[Type;SMAperiodOrEMAperiod<negative,SMA/positive,EMA>;UpperPercentage;LowerPercantage]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_MAE(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°NVI" ' NegativeVolumeIndex[Close;Volume]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_NVI(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°OBV" ' OnBalanceVolume[Close;Volume]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_OBV(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°PSAR" ' ParabolicSAR[High;Low;Close;AcceleratorFactor;MaximumAccelation]
                    'Returns the SAR day
                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_PSR(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°PVI" ' PositiveVolumeIndex[Close;Volume]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_PVI(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°PVT" ' PriceVolumeTrend[Input;Volume]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_PVT(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°°PO" ' PriceOscillator[Input;ShortPeriod;LongPeriod]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_POS(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°PROC" 'PriceRateOfChange[Input;SMAperiodOrEMAperiod<negative,SMA/positive,EMA>;Period]

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = f_ROC(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°°RO" 'RateOfChange[Input;Period]

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = f_ROS(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°RSI_" 'RelativeStrengthIndex[Input;Period]

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = f_RSI(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°°SD" ' StandardDeviation[Input;Period]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_STD(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°SMI" ' StochasticMomentumIndex[High;Low;Input;InputPeriod;SmoothingPeriod;DoubleSmoothingPeriod]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_SMI(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°°SO" ' StochasticOscillator[High;Low;Close;FastPeriod;SlowPeriod;SmoothingPeriod]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_SOS(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°°SI" 'Swing Index

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = f_SWI(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°TVI" ' TrendVigorIndex[Input;ShortPeriod;LongPeriod;SignalPeriod]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_TVI(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°TRIX" 'TripleSmoothExponentialOscillator

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = f_TRX(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°°TP" 'Typical Price[High;Low;Close]

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = f_TPR()

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°°UO" ' UltimateOscillator[High;Low;Close;ShortPeriod;MidPeriod;LongPeriod]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_UOS(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°VHF" ' VerticalHorizontalFilter[Input;Period]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_VHF(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°VMA" ' VariableMovingAverage[Input;TypeMovingAverage;SimpleMovingAveragePeriodOrExponentialMovingAverage;Period]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_VMA(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°°VO" ' VolumeOscillator[Volume;ShortPeriod;LongPeriod]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_VOS(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°VROC" 'VolumeRateOfChange[Input;Period]

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = f_VRC(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°°WC" 'WeightedClose[High;Low;Close;TypeOfWeightedClose<0=Typical Price,1=Median Price,2=Weighted Close>]

                    ARRNumber = ARRNumber + 1
                    ' The TypeOfWeightedClose named in the bracket text is not passed by this
                    ' call, since f_WCL receives no arguments here.
                    ARR(ARRNumber) = f_WCL()

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°WWS" 'WildersWilderSmoothing[Input;Length]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_WWS(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°WPR" 'WilliamsPercentR[High;Low;Close]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_WPR(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°WAD" 'WilliamsAccumulationDistribution[High;Low;Close]

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = f_WAD()

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "C°°MS"

                    ARRNumber = ARRNumber + 1
                    ' Candle-pattern tokens pass a fixed pattern name to
                    ' TA_Functions_2.CandlePatternFinder and do not use Params, so the token alone
                    ' selects the pattern.
                    ARR(ARRNumber) = TA_Functions_2.CandlePatternFinder("Morning Star")

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "C°°ES"

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = TA_Functions_2.CandlePatternFinder("Evening Star")

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "C°°PL"

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = TA_Functions_2.CandlePatternFinder("Piercing Line")

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "C°BLE"

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = TA_Functions_2.CandlePatternFinder("Bullish Engulfing Line")

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "C°BLD"

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = TA_Functions_2.CandlePatternFinder("Bullish Doji Star")

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "C°°HM"

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = TA_Functions_2.CandlePatternFinder("Hanging Man")

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "C°°DC"

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = TA_Functions_2.CandlePatternFinder("Dark Cloud Cover")

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "C°BRE"

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = TA_Functions_2.CandlePatternFinder("Bearish Engulfing Line")

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "C°BRD"

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = TA_Functions_2.CandlePatternFinder("Bearish Doji Star")

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "C°°SS"

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = TA_Functions_2.CandlePatternFinder("Shooting Star")

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "C°°ST"

                    ARRNumber = ARRNumber + 1
                    ARR(ARRNumber) = TA_Functions_2.CandlePatternFinder("Spinning Top")

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°°IF"

                    ARRNumber = ARRNumber + 1

                    ' XIF and the X-prefixed routines below receive Params as written. Because
                    ' inner calls are replaced first, Params can already contain !n! references
                    ' left by earlier passes.
                    ARR(ARRNumber) = XIF(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°XOVR"

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = XOV(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°GAP"

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = XGAP(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°BREF"

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = XBREF(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°HGIH"

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = XHIGHEST(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°WOL"

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = XLOWEST(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°PDS"

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = XBARSINCEPERIOD(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°DTS"

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = XBARSINCEDATE(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°SUM"

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = XSUM(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°MAX"

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = XMAX(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°MIN"

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = XMIN(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case "°°CHK"

                    ARRNumber = ARRNumber + 1

                    ARR(ARRNumber) = XCHK(Params)

                    NewForm = Started & "!" & ARRNumber & "!" & Mid(Exp, i + 1)

                Case Else

                    ' The failure text replaces the whole formula. A recursive call that returns
                    ' it passes it up as NewForm, so an unknown token at any depth makes the
                    ' outermost result "Invalid Function", while ARR entries already stored stay
                    ' in place.
                    CSTA = "Invalid Function"
                    Exit Function

            End Select

            ' Rebuilds the exact call text, for example "°°CMO[C;9]", so that later copies of the
            ' same call reuse the same "!n!" instead of being computed again. Only text after the
            ' first call can hold a complete copy, since an earlier copy would have put its "]"
            ' before i.
            Check = Check & "[" & Params & "]"
            ' A count of -1 replaces all occurrences, and vbBinaryCompare makes the match
            ' case-sensitive, so "°°CMO[c;9]" would not be merged with "°°CMO[C;9]".
            NewForm = Replace$(NewForm, Check, "!" & ARRNumber & "!", 1, -1, vbBinaryCompare)

            ' Recursion continues while a "]" remains, and each function case removes its own "]"
            ' from NewForm. With ARRNumber starting at 3, "°°°MA[°°CMO[C;9];1;5]" becomes
            ' "°°°MA[!4!;1;5]" on the first pass and "!5!" on the second.
            If InStr(1, NewForm, "]") > 0 Then
                NewForm = CSTA(NewForm)
            End If

            ' The result refers to ARR only through the !n! indices, so it is meaningful only
            ' while those ARR entries are kept unchanged.
            CSTA = NewForm

        End If

    End Function

End Module
