Partial Module mdlEvaluate

    ''' <summary>
    ''' Fills the help-text table for the navigator. Each call builds a new array and swaps it in,
    ''' so code still holding the previous array keeps the old texts. Entries are placed by number,
    ''' so inserting one in the middle moves every later index up by one.
    ''' </summary>
    Public Sub PopulateDSSNavigatorFunctionsStringsShowArrayStringShow()
        ' New String(182) gives 183 slots, 0 through 182. Slot 0 is never assigned, so it stays
        ' Nothing, and the texts run from 1 to 182. To add a text past 182, raise this bound
        ' first, or the assignment throws IndexOutOfRangeException.
        DSSNavigatorFunctionsStringsShow = New String(182) {}
    
    
        ' Function entries use lines joined by vbCrLf: "NAME : Title", then "Syntax :", then the
        ' alias line, then "Default Value :" and/or "Return Value :". The name before " : " is
        ' upper case.
        DSSNavigatorFunctionsStringsShow(1) = "AO : Aroon Oscillator" & vbCrLf & "Syntax : AO[ <Period> ]" & vbCrLf & "AROONOSC may also be used in place of AO" & vbCrLf & "Default Value : AO[ 14 ]"
        
        ' Alias pairs such as ARN and AROON (3) each get their own entry. The two texts carry the
        ' same syntax and defaults, and only the name and the alias line swap. Editing one means
        ' editing its partner too.
        DSSNavigatorFunctionsStringsShow(2) = "ARN : Aroon" & vbCrLf & "Syntax : ARN[ <RetType>, <Period> ]" & vbCrLf & "AROON may also be used in place of ARN" & vbCrLf & "Default Value : ARN[ U, 14 ]"
        
        ' Partner of ARN at index 2. Apart from the function name, the default line is the same,
        ' so both show U for <RetType> and 14 for <Period>.
        DSSNavigatorFunctionsStringsShow(3) = "AROON : Aroon" & vbCrLf & "Syntax : AROON[ <RetType>, <Period> ]" & vbCrLf & "ARN may also be used in place of Aroon" & vbCrLf & "Default Value : AROON[ U, 14 ]"
        
        ' Partner of AO at index 1. They are far apart because entries 1 to 134 run roughly in
        ' alphabetical order of name, not in alias pairs.
        DSSNavigatorFunctionsStringsShow(4) = "AROONOSC : Aroon Oscillator" & vbCrLf & "Syntax : AroonOsc[ <Period> ]" & vbCrLf & "AO may also be used in place of AroonOsc" & vbCrLf & "Default Value : AROONOSC[ 14 ]"
        
        ' Partner of ASIndex at index 6. The one parameter <LMTMove> defaults to 3, and the same
        ' value appears in SWI and SWIndex at 108 and 109.
        DSSNavigatorFunctionsStringsShow(5) = "ASI : Accumulation Swing Index" & vbCrLf & "Syntax : ASI[ <LMTMove> ]" & vbCrLf & "ASIndex may also be used in place of ASI" & vbCrLf & "Default Value : ASI[ 3 ]"
        
        ' Entries that take a <Condition> carry a Return Value line and no Default Value line. The
        ' same holds for DateSince, PeriodSince and IF.
        DSSNavigatorFunctionsStringsShow(6) = "ASIndex : Accumulation Swing Index" & vbCrLf & "Syntax : ASIndex[ <LMTMove> ]" & vbCrLf & "ASI may also be used in place of ASIndex" & vbCrLf & "Default Value : ASIndex[ 3 ]"
        
        ' CLOSE, HIGH, LOW, OPEN and VOLUME are one-line texts with no vbCrLf. These are the data
        ' arrays that defaults such as CLOSE in BackValue[ CLOSE, 1 ] refer to.
        DSSNavigatorFunctionsStringsShow(7) = "ATR : Average True Range" & vbCrLf & "Syntax : ATR[ <Period> ]" & vbCrLf & "AvrgTRange may also be used in place of ATR" & vbCrLf & "Default Value : ATR[ 14 ]"
        
        ' Partner of ATR at index 7. Both texts give a single <Period> defaulting to 14.
        DSSNavigatorFunctionsStringsShow(8) = "AVRGTRANGE : Average True Range" & vbCrLf & "Syntax : AvrgTRange[ <Period> ]" & vbCrLf & "ATR may also be used in place of AvrgTRange" & vbCrLf & "Default Value : AvrgTRange[ 14 ]"
        
        ' This text has five lines joined by four vbCrLf: name, syntax, alias, default and return.
        ' Only this entry, BVAL at 16, HIGHEST at 48 and LOWEST at 58 have both a Default Value
        ' and a Return Value line.
        DSSNavigatorFunctionsStringsShow(9) = "BACKVALUE : Back Value" & vbCrLf & "Syntax : BackValue[ <DataArray>, <Period> ]" & vbCrLf & "BVAL may also be used in place of BackValue" & vbCrLf & "Default Value : BackValue[ CLOSE, 1 ]" & vbCrLf & "Return Value : Previous Value, <Period>s back, in <DataArray>"
        
        ' Worked example of reading a default with the codes below: in BB[ T, CLOSE, 20, S, 2 ], T
        ' is Top (178), CLOSE is the data array (24) and S is Simple (177). The 20 and 2 are plain
        ' numbers for <Period> and <StdDev>.
        DSSNavigatorFunctionsStringsShow(10) = "BB : Bollinger Bands" & vbCrLf & "Syntax : BB[ <RetType>, <DataArray>, <Period>, <MAType>, <StdDev> ]" & vbCrLf & "BBands may also be used in place of BB" & vbCrLf & "Default Value : BB[ T, CLOSE, 20, S, 2 ]"
        
        ' Partner of BB at index 10. The five parameters and their defaults are given in the same
        ' order in both texts.
        DSSNavigatorFunctionsStringsShow(11) = "BBANDS : Bollinger Bands" & vbCrLf & "Syntax : BBands[ <RetType>, <DataArray>, <Period>, <MAType>, <StdDev> ]" & vbCrLf & "BB may also be used in place of BBands" & vbCrLf & "Default Value : BBands[ T, CLOSE, 20, S, 2 ]"
        
        ' Candle-pattern entries take no parameters, but their defaults still show empty brackets,
        ' as in BEARISHDOJISTAR[].
        DSSNavigatorFunctionsStringsShow(12) = "BEARISHDOJISTAR : Bearish Doji Star" & vbCrLf & "Syntax : BearishDojiStar[ <NoParameter> ]" & vbCrLf & "Default Value : BEARISHDOJISTAR[]"
        
        ' Candle-pattern texts have no alias line, so each has exactly three lines. There are
        ' eleven of them: 12 to 15, 31, 40, 46, 72, 83, 99 and 103.
        DSSNavigatorFunctionsStringsShow(13) = "BEARISHENGULF : Bearish Engulf" & vbCrLf & "Syntax : BearishEngulf[ <NoParameter> ]" & vbCrLf & "Default Value : BEARISHENGULF[]"
        
        ' The title "Bullish Doji Star" is the same string that CSTA passes to CandlePatternFinder
        ' for the "C°BLD" token.
        DSSNavigatorFunctionsStringsShow(14) = "BULLISHDOJISTAR : Bullish Doji Star" & vbCrLf & "Syntax : BullishDojiStar[ <NoParameter> ]" & vbCrLf & "Default Value : BULLISHDOJISTAR[]"
        
        ' A parameterless pattern. Its default line is the upper-case name followed by "[]", with
        ' no space inside the brackets.
        DSSNavigatorFunctionsStringsShow(15) = "BULLISHENGULF : Bullish Engulf" & vbCrLf & "Syntax : BullishEngulf[ <NoParameter> ]" & vbCrLf & "Default Value : BULLISHENGULF[]"
        
        ' Partner of BACKVALUE at index 9. It has the same five-line layout, and its return line
        ' is word for word the same.
        DSSNavigatorFunctionsStringsShow(16) = "BVAL : Back Value" & vbCrLf & "Syntax : BVAL[ <DataArray>, <Period> ]" & vbCrLf & "BackValue may also be used in place of BVAL" & vbCrLf & "Default Value : BVAL[ CLOSE, 1 ]" & vbCrLf & "Return Value : Previous Value, <Period>s back, in <DataArray>"
        
        ' Partner of CCIndex at index 18. Both default to a period of 14.
        DSSNavigatorFunctionsStringsShow(17) = "CCI : Commodity Channel Index" & vbCrLf & "Syntax : CCI[ <Period> ]" & vbCrLf & "CCIndex may also be used in place of CCI" & vbCrLf & "Default Value : CCI[ 14 ]"
        
        ' Only the name and the alias line differ from entry 17. The syntax and the default use
        ' the mixed-case "CCIndex".
        DSSNavigatorFunctionsStringsShow(18) = "CCINDEX : Commodity Channel Index" & vbCrLf & "Syntax : CCIndex[ <Period> ]" & vbCrLf & "CCI may also be used in place of CCIndex" & vbCrLf & "Default Value : CCIndex[ 14 ]"
        
        ' The default picks V, which is Value (181). The Return Value line lists value, period or
        ' date, and these line up with the V, P (173) and D (164) codes.
        DSSNavigatorFunctionsStringsShow(19) = "CHAIKINMF : Chaikin Money Flow" & vbCrLf & "Syntax : ChaikinMF[ <Period> ]" & vbCrLf & "CMF may also be used in place of ChaikinMF" & vbCrLf & "Default Value : ChaikinMF[ 21 ]"
        
        ' Partner of CVO at index 30. In the default "10, S, 10", the middle S is the <MAType>
        ' code listed at 177. The first 10 fills <Period> and the second fills <ROC>.
        DSSNavigatorFunctionsStringsShow(20) = "CHAIKINVOSC : Chaikin Volatility Oscillator" & vbCrLf & "Syntax : ChaikinVOsc[ <Period>, <MAType>, <ROC> ]" & vbCrLf & "CVO may also be used in place of ChaikinVOsc" & vbCrLf & "Default Value : ChaikinVOsc[ 10, S, 10 ]"
        
        ' Partner of CMO at index 26. The alphabetical order puts five entries between them.
        DSSNavigatorFunctionsStringsShow(21) = "CHANDEMOSC : Chande Momentum Oscillator" & vbCrLf & "Syntax : ChandeMOSc[ <DataArray>, <Period> ]" & vbCrLf & "CMO may also be used in place of ChandeMOSc" & vbCrLf & "Default Value : ChandeMOSc[ CLOSE, 20 ]"
        
        ' Partner of CHECKPERIOD at index 23, which comes right after it. This pair takes a
        ' <Condition> and a <Period>, and the return line states what is checked.
        DSSNavigatorFunctionsStringsShow(22) = "CHK : Check Period" & vbCrLf & "Syntax : CHK[ <Condition>, <Period> ]" & vbCrLf & "CheckPeriod may also be used in place of CHK" & vbCrLf & "Return Value : Checks if the <Condition> is TRUE, within the last <Period>s"
        
        ' F in the default is Forecast (166).
        DSSNavigatorFunctionsStringsShow(23) = "CHECKPERIOD" & vbCrLf & "Syntax : CheckPeriod[ <Condition>, <Period> ]" & vbCrLf & "CHK may also be used in place of CheckPeriod" & vbCrLf & "Return Value : Checks if the <Condition> is TRUE, within the last <Period>s"
        
        ' A single-line entry with no syntax. Defaults such as CMO[ CLOSE, 20 ] use this name as
        ' the <DataArray> argument.
        DSSNavigatorFunctionsStringsShow(24) = "CLOSE : Security Data Value"
        
        ' Partner of CHAIKINMF at index 19. Both default to a period of 21.
        DSSNavigatorFunctionsStringsShow(25) = "CMF : Chaikin Money Flow" & vbCrLf & "Syntax : CMF[ <Period> ]" & vbCrLf & "ChaikinMF may also be used in place of CMF" & vbCrLf & "Default Value : CMF[ 21 ]"
        
        ' The default CMO[ CLOSE, 20 ] fills <DataArray> with the CLOSE data array at index 24 and
        ' <Period> with 20.
        DSSNavigatorFunctionsStringsShow(26) = "CMO : Chande Momentum Oscillator" & vbCrLf & "Syntax : CMO[ <DataArray>, <Period> ]" & vbCrLf & "ChandeMOSc may also be used in place of CMO" & vbCrLf & "Default Value : CMO[ CLOSE, 20 ]"
        
        ' Partner of XOVR at index 134, the last function entry. The syntax lists four parameters,
        ' and the return line gives 1 or 0 in place of a default.
        DSSNavigatorFunctionsStringsShow(27) = "CROSSOVER : Crossover" & vbCrLf & "Syntax : CrossOver[ <RetType>, <DataArray1>, <DataArray2>, <DataArray3> ]" & vbCrLf & "XOVR may also be used in place of CrossOver" & vbCrLf & "Return Value : 1 (TRUE) or 0 (FALSE)"
        
        ' Takes two data arrays. Its default uses CLOSE and HIGH, which are the single-line
        ' entries at 24 and 47.
        DSSNavigatorFunctionsStringsShow(28) = "CRS : Comparative Relative Strength " & vbCrLf & "Syntax : CRS[ <DataArray1>, <DataArray2> ]" & vbCrLf & "CRStrength may also be used in place of CRS" & vbCrLf & "Default Value : CRS[ CLOSE, HIGH ]"
        
        ' Partner of CRS at index 28. Like its partner, the title line ends with a trailing space
        ' before vbCrLf.
        DSSNavigatorFunctionsStringsShow(29) = "CRSTRENGTH : Comparative Relative Strength " & vbCrLf & "Syntax : CRStrength[ <DataArray1>, <DataArray2> ]" & vbCrLf & "CRS may also be used in place of CRStrength" & vbCrLf & "Default Value : CRStrength[ CLOSE, HIGH ]"
        
        ' Partner of CHAIKINVOSC at index 20, with the same "10, S, 10" default.
        DSSNavigatorFunctionsStringsShow(30) = "CVO : Chaikin Volatility Oscillator" & vbCrLf & "Syntax : CVO[ <Period>, <MAType>, <ROC> ]" & vbCrLf & "ChaikinVOsc may also be used in place of CVO" & vbCrLf & "Default Value : CVO[ 10, S, 10 ]"
        
        ' The title "Dark Cloud Cover" is the same string CSTA passes to CandlePatternFinder for
        ' "C°°DC".
        DSSNavigatorFunctionsStringsShow(31) = "DARKCLOUDCOVER : Dark Cloud Cover" & vbCrLf & "Syntax : DarkCloudCover[ <NoParameter> ]" & vbCrLf & "Default Value : DARKCLOUDCOVER[]"
        
        ' Partner of DTS at index 37. It takes a single <Condition>, and its return line describes
        ' a date, not a value.
        DSSNavigatorFunctionsStringsShow(32) = "DATESINCE : Date Since" & vbCrLf & "Syntax : DateSince[ <Condition> ]" & vbCrLf & "DTS may also be used in place of DateSince" & vbCrLf & "Return Value : The Date, on which the <Condition> was last time TRUE"
        
        ' Partner of DMS at index 34. Both default to A and 14.
        DSSNavigatorFunctionsStringsShow(33) = "DIRMOVSYS : Directional Movement System" & vbCrLf & "Syntax : DirMovSys[ <RetType>, <Period> ]" & vbCrLf & "DMS may also be used in place of DirMovSys" & vbCrLf & "Default Value : DirMovSys[ A, 14 ]"
        
        DSSNavigatorFunctionsStringsShow(34) = "DMS : Directional Movement System" & vbCrLf & "Syntax : DMS[ <RetType>, <Period> ]" & vbCrLf & "DirMovSys may also be used in place of DMS" & vbCrLf & "Default Value : DMS[ A, 14 ]"
        
        ' Partner of DPOsc at index 36. Its three parameters end with <MAType>, which defaults to
        ' S.
        DSSNavigatorFunctionsStringsShow(35) = "DPO : Detrended Price Oscillator" & vbCrLf & "Syntax : DPO[ <DataArray>, <Period>, <MAType> ]" & vbCrLf & "DPOsc may also be used in place of DPO" & vbCrLf & "Default Value : DPO[ CLOSE, 20, S ]"
        
        DSSNavigatorFunctionsStringsShow(36) = "DPOSC : Detrended Price Oscillator" & vbCrLf & "Syntax : DPOsc[ <DataArray>, <Period>, <MAType> ]" & vbCrLf & "DPO may also be used in place of DPOsc" & vbCrLf & "Default Value : DPOsc[ CLOSE, 20, S ]"
        
        ' Its wording matches DATESINCE at 32, with the name and the alias line swapped.
        DSSNavigatorFunctionsStringsShow(37) = "DTS : Date Since" & vbCrLf & "Syntax : DTS[ <Condition> ]" & vbCrLf & "DateSince may also be used in place of DTS" & vbCrLf & "Return Value : The Date, on which the <Condition> was last time TRUE"
        
        ' Partner of EOM at index 39. The default is 14 for <Period> and S for <MAType>.
        DSSNavigatorFunctionsStringsShow(38) = "EASEOFMOVE : Ease of Movement" & vbCrLf & "Syntax : EaseOfMove[ <Period>, <MAType> ]" & vbCrLf & "EOM may also be used in place of EaseOfMove" & vbCrLf & "Default Value : EaseOfMove[ 14, S ]"
        
        DSSNavigatorFunctionsStringsShow(39) = "EOM : Ease of Movement" & vbCrLf & "Syntax : EOM[ <Period>, <MAType> ]" & vbCrLf & "EaseOfMove may also be used in place of EOM" & vbCrLf & "Default Value : EOM[ 14, S ]"
        
        ' The title "Evening Star" is the same string CSTA passes to CandlePatternFinder for
        ' "C°°ES".
        DSSNavigatorFunctionsStringsShow(40) = "EVENINGSTAR : Evening Star" & vbCrLf & "Syntax : EveningStar[ <NoParameter> ]" & vbCrLf & "Default Value : EVENINGSTAR[]"
        
        ' Partner of FractalCBand at index 43. The default <RetType> H is the code listed at 167
        ' as High.
        DSSNavigatorFunctionsStringsShow(41) = "FCB : Fractal Chaos Bands" & vbCrLf & "Syntax : FCB[ <RetType>, <Period> ]" & vbCrLf & "FractalCBand may also be used in place of FCB" & vbCrLf & "Default Value : FCB[ H, 14 ]"
        
        ' Partner of FractalCOsc at index 44. Both default to a period of 14.
        DSSNavigatorFunctionsStringsShow(42) = "FCO : Fractal Chaos Oscillator" & vbCrLf & "Syntax : FCO[ <Period> ]" & vbCrLf & "FractalCOsc may also be used in place of FCO" & vbCrLf & "Default Value : FCO[ 14 ]"
        
        DSSNavigatorFunctionsStringsShow(43) = "FRACTALCBAND : Fractal Chaos Bands" & vbCrLf & "Syntax : FractalCBand[ <RetType>, <Period> ]" & vbCrLf & "FCB may also be used in place of FractalCBand" & vbCrLf & "Default Value : FractalCBand[ H, 14 ]"
        
        DSSNavigatorFunctionsStringsShow(44) = "FRACTALCOSC : Fractal Chaos Oscillator" & vbCrLf & "Syntax : FractalCOsc[ <Period> ]" & vbCrLf & "FCO may also be used in place of FractalCOsc" & vbCrLf & "Default Value : FractalCOsc[ 14 ]"
        
        ' The first line is the bare name with no " : " separator. The same holds for CHECKPERIOD,
        ' HIGHEST, IF, LOWEST, MACD, MAXIMUM, MINIMUM, SUMMATION and TRIX. This text has three
        ' lines and no alias.
        DSSNavigatorFunctionsStringsShow(45) = "GAP" & vbCrLf & "Syntax : Gap[ <RetType> ]" & vbCrLf & "Return Value : 1 (TRUE) or 0 (FALSE)"
        
        ' The title "Hanging Man" is the same string CSTA passes to CandlePatternFinder for
        ' "C°°HM".
        DSSNavigatorFunctionsStringsShow(46) = "HANGINGMAN : Hanging Man" & vbCrLf & "Syntax : HangingMan[ <NoParameter> ]" & vbCrLf & "Default Value : HANGINGMAN[]"
        
        ' One of the five single-line data-array entries, with CLOSE, LOW, OPEN and VOLUME. It is
        ' filed alphabetically among the functions.
        DSSNavigatorFunctionsStringsShow(47) = "HIGH : Security Data Value"
        
        ' There is no alias, so this text has four lines: name, syntax, default and return. In the
        ' default, V is Value (181), CLOSE is the data array, and 14 is the look-back period.
        DSSNavigatorFunctionsStringsShow(48) = "HIGHEST" & vbCrLf & "Syntax : Highest[ <RetType>, <DataArray>, <Period> ]" & vbCrLf & "Default Value : HIGHEST[ V, CLOSE, 14 ]" & vbCrLf & "Return Value : Either Value or Period or Date  of the Highest Value, found during the last <Period>s, in <DataArray>"
        
        ' Partner of HLB at index 51. Both default to T and 14.
        DSSNavigatorFunctionsStringsShow(49) = "HIGHLOWBANDS : High Low Bands" & vbCrLf & "Syntax : HighLowBands[ <RetType>, <Period> ]" & vbCrLf & "HLB may also be used in place of HighLowBands" & vbCrLf & "Default Value : HighLowBands[ T, 14 ]"
        
        ' A parameterless function that, unlike the candle patterns, has an alias. It therefore
        ' spans four lines. Its partner is HML at 52.
        DSSNavigatorFunctionsStringsShow(50) = "HIGHMINUSLOW : High Minus Low" & vbCrLf & "Syntax : HighMinusLow[ <NoParameter> ]" & vbCrLf & "HML may also be used in place of HighMinusLow" & vbCrLf & "Default Value : HighMinusLow[]"
        
        ' <MAF> is a plain number, so the default 0.13 is not one of the codes at 162 to 182.
        DSSNavigatorFunctionsStringsShow(51) = "HLB : High Low Bands" & vbCrLf & "Syntax : HLB[ <RetType>, <Period> ]" & vbCrLf & "HighLowBands may also be used in place of HLB" & vbCrLf & "Default Value : HLB[ T, 14 ]"
        
        DSSNavigatorFunctionsStringsShow(52) = "HML : High Minus Low" & vbCrLf & "Syntax : HML[ <NoParameter> ]" & vbCrLf & "HighMinusLow may also be used in place of HML" & vbCrLf & "Default Value : HML[]"
        
        ' Partner of HVIndex at index 54. The four defaults fill <DataArray>, <Period>, <StdDev>
        ' and <BH> in order: CLOSE, 25, 2 and 365.
        DSSNavigatorFunctionsStringsShow(53) = "HVI : Historical Volatility Index" & vbCrLf & "Syntax : HVI[ <DataArray>, <Period>, <StdDev>, <BH> ]" & vbCrLf & "HVIndex may also be used in place of HVI" & vbCrLf & "Default Value : HVI[ CLOSE, 25, 2, 365 ]"
        
        DSSNavigatorFunctionsStringsShow(54) = "HVINDEX : Historical Volatility Index" & vbCrLf & "Syntax : HVIndex[ <DataArray>, <Period>, <StdDev>, <BH> ]" & vbCrLf & "HVI may also be used in place of HVIndex" & vbCrLf & "Default Value : HVIndex[ CLOSE, 25, 2, 365 ]"
        
        ' The only entry with a three-argument <Condition> syntax. The return line states which of
        ' <Return1> or <Return2> comes back. There is no alias.
        DSSNavigatorFunctionsStringsShow(55) = "IF" & vbCrLf & "Syntax : IF[ <Condition>, <Return1>, <Return2> ]" & vbCrLf & "Return Value : If the <Condition> is TRUE then <Return1>. Otherwise, <Return2>"
        
        ' Partner of LRG at index 59. Three entries lie between them in the alphabetical order.
        DSSNavigatorFunctionsStringsShow(56) = "LINEARREGR : Linear Regression" & vbCrLf & "Syntax : LinearRegr[ <DataArray>, <Period>, <Type> ]" & vbCrLf & "LRG may also be used in place of LinearRegr" & vbCrLf & "Default Value : LinearRegr[ CLOSE, 14, F ]"
        
        ' A single-line data-array entry, like CLOSE at 24 and HIGH at 47.
        DSSNavigatorFunctionsStringsShow(57) = "LOW : Security Data Value"
        
        ' Matches HIGHEST at 48 in every line except Highest/Lowest. A change to one usually
        ' belongs in both.
        DSSNavigatorFunctionsStringsShow(58) = "LOWEST" & vbCrLf & "Syntax : Lowest[ <RetType>, <DataArray>, <Period> ]" & vbCrLf & "Default Value : LOWEST[ V, CLOSE, 14 ]" & vbCrLf & "Return Value : Either Value or Period or Date  of the Lowest Value, found during the last <Period>s, in <DataArray>"
        
        DSSNavigatorFunctionsStringsShow(59) = "LRG : Linear Regression" & vbCrLf & "Syntax : LRG[ <DataArray>, <Period>, <Type> ]" & vbCrLf & "LinearRegr may also be used in place of LRG" & vbCrLf & "Default Value : LRG[ CLOSE, 14, F ]"
        
        ' Partner of MOVINGAVRG at index 74. The default picks S, the Simple code at 177, with a
        ' period of 25.
        DSSNavigatorFunctionsStringsShow(60) = "MA : Moving Average" & vbCrLf & "Syntax : MA[ <DataArray>, <Period>, <MAType> ]" & vbCrLf & "MovingAvrg may also be used in place of MA" & vbCrLf & "Default Value : MA[ CLOSE, 25, S ]"
        
        ' No alias, so three lines. The defaults 9, 13 and 26 fill <Period>, <SC> and <LC> in that
        ' order.
        DSSNavigatorFunctionsStringsShow(61) = "MACD" & vbCrLf & "Syntax : MACD[ <RetType>, <Period>, <SC>, <LC> ]" & vbCrLf & "Default Value : MACD[ I, 9, 13, 26 ]"
        
        ' This is the last function entry. The operators and other names start at 135.
        DSSNavigatorFunctionsStringsShow(62) = "MAE : Moving Average Envelope" & vbCrLf & "Syntax : MAE[ <RetType>, <DataArray>, <Period>, <MAType>, <SHFT> ]" & vbCrLf & "MovAvrgEnv may also be used in place of MAE" & vbCrLf & "Default Value : MAE[ T, CLOSE, 25, S, 2 ]"
        
        ' Partner of MSS at index 75. Both default to a period of 25.
        DSSNavigatorFunctionsStringsShow(63) = "MASSINDEX : Mass Index" & vbCrLf & "Syntax : MassIndex[ <Period> ]" & vbCrLf & "MSS may also be used in place of MassIndex" & vbCrLf & "Default Value : MassIndex[ 25 ]"
        
        ' Entries 138 to 157 are column variables: COLUMN1 to COLUMN10, then COL1 to COL10. That
        ' makes twenty single-line texts.
        DSSNavigatorFunctionsStringsShow(64) = "MAX : Maximum" & vbCrLf & "Syntax : MAX[ <DataArray1>, <DataArray2> ]" & vbCrLf & "Maximum may also be used in place of MAX" & vbCrLf & "Return Value : Maximum Value, between <DataArray1> and <DataArray2>"
        
        ' Partner of MAX at index 64. Each returns the larger value of the two data arrays.
        DSSNavigatorFunctionsStringsShow(65) = "MAXIMUM" & vbCrLf & "Syntax : Maximum[ <DataArray1>, <DataArray2> ]" & vbCrLf & "MAX may also be used in place of Maximum" & vbCrLf & "Return Value : Maximum Value, between <DataArray1> and <DataArray2>"
        
        ' Partner of MFIndex at index 67. Both default to 14.
        DSSNavigatorFunctionsStringsShow(66) = "MFI : Money Flow Index" & vbCrLf & "Syntax : MFI[ <Period> ]" & vbCrLf & "MFIndex may also be used in place of MFI" & vbCrLf & "Default Value : MFI[ 14 ]"
        
        DSSNavigatorFunctionsStringsShow(67) = "MFINDEX : Money Flow Index" & vbCrLf & "Syntax : MFIndex[ <Period> ]" & vbCrLf & "MFI may also be used in place of MFIndex" & vbCrLf & "Default Value : MFIndex[ 14 ]"
        
        ' Matches MAX at 64 except for Minimum and Maximum. Its alias MINIMUM sits at 69.
        DSSNavigatorFunctionsStringsShow(68) = "MIN : Minimum" & vbCrLf & "Syntax : MIN[ <DataArray1>, <DataArray2> ]" & vbCrLf & "Minimum may also be used in place of MIN" & vbCrLf & "Return Value : Minimum Value, between <DataArray1> and <DataArray2>"
        
        DSSNavigatorFunctionsStringsShow(69) = "MINIMUM" & vbCrLf & "Syntax : Minimum[ <DataArray1>, <DataArray2> ]" & vbCrLf & "MIN may also be used in place of Minimum" & vbCrLf & "Return Value : Minimum Value, between <DataArray1> and <DataArray2>"
        
        ' Partner of MomentumOsc at index 71. Both default to CLOSE and 25.
        DSSNavigatorFunctionsStringsShow(70) = "MOM : Momentum Oscillator" & vbCrLf & "Syntax : MOM[ <DataArray>, <Period> ]" & vbCrLf & "MomentumOsc may also be used in place of MOM" & vbCrLf & "Default Value : MOM[ CLOSE, 25 ]"
        
        DSSNavigatorFunctionsStringsShow(71) = "MOMENTUMOSC : Momentum Oscillator" & vbCrLf & "Syntax : MomentumOsc[ <DataArray>, <Period> ]" & vbCrLf & "MOM may also be used in place of MomentumOsc" & vbCrLf & "Default Value : MomentumOsc[ CLOSE, 25 ]"
        
        ' The title "Morning Star" is the same string CSTA passes to CandlePatternFinder for
        ' "C°°MS".
        DSSNavigatorFunctionsStringsShow(72) = "MORNINGSTAR : Morning Star" & vbCrLf & "Syntax : MorningStar[ <NoParameter> ]" & vbCrLf & "Default Value : MORNINGSTAR[]"
        
        ' Partner of MAE at index 62. The default is T, CLOSE, 25, S and a shift <SHFT> of 2.
        DSSNavigatorFunctionsStringsShow(73) = "MOVAVRGENV : Moving Average Envelope" & vbCrLf & "Syntax : MovAvrgEnv[ <RetType>, <DataArray>, <Period>, <MAType>, <SHFT> ]" & vbCrLf & "MAE may also be used in place of MovAvrgEnv" & vbCrLf & "Default Value : MovAvrgEnv[ T, CLOSE, 25, S, 2 ]"
        
        ' Entries 158 to 161 are logical values: TRUE, FALSE, YES and NO.
        DSSNavigatorFunctionsStringsShow(74) = "MOVINGAVRG : Moving Average" & vbCrLf & "Syntax : MovingAvrg[ <DataArray>, <Period>, <MAType> ]" & vbCrLf & "MA may also be used in place of MovingAvrg" & vbCrLf & "Default Value : MovingAvrg[ CLOSE, 25, S ]"
        
        ' Name and alias line swapped relative to MASSINDEX at 63. All other text is the same.
        DSSNavigatorFunctionsStringsShow(75) = "MSS : Mass Index" & vbCrLf & "Syntax : MSS[ <Period> ]" & vbCrLf & "MassIndex may also be used in place of MSS" & vbCrLf & "Default Value : MSS[ 25 ]"
        
        ' Entries 162 to 182 are the short codes passed as <RetType>, <MAType> or <Type>. One code
        ' can mean different things for different functions, so a text may list several meanings.
        ' For example, DMS[ A, 14 ] at 34 picks A, which is ADX.
        DSSNavigatorFunctionsStringsShow(76) = "NVI : Negative Volume Index" & vbCrLf & "Syntax : NVI[ <DataArray> ]" & vbCrLf & "NVIndex may also be used in place of NVI" & vbCrLf & "Default Value : NVI[ CLOSE ]"
        
        ' D carries three meanings at once: %D for stochastic returns, Down for directional
        ' returns, and Date for returns such as Highest or Lowest.
        DSSNavigatorFunctionsStringsShow(77) = "NVINDEX : Negative Volume Index" & vbCrLf & "Syntax : NVIndex[ <DataArray> ]" & vbCrLf & "NVI may also be used in place of NVIndex" & vbCrLf & "Default Value : NVIndex[ CLOSE ]"
        
        ' Partner of OnBalVolume at index 79. Its single parameter defaults to CLOSE.
        DSSNavigatorFunctionsStringsShow(78) = "OBV : On Balance Volume" & vbCrLf & "Syntax : OBV[ <DataArray> ]" & vbCrLf & "OnBalVolume may also be used in place of OBV" & vbCrLf & "Default Value : OBV[ CLOSE ]"
        
        ' MACD[ I, 9, 13, 26 ] at 61 picks I, which is Indicator. Intercept is the other meaning
        ' listed here.
        DSSNavigatorFunctionsStringsShow(79) = "ONBALVOLUME : On Balance Volume" & vbCrLf & "Syntax : OnBalVolume[ <DataArray> ]" & vbCrLf & "OBV may also be used in place of OnBalVolume" & vbCrLf & "Default Value : OnBalVolume[ CLOSE ]"
        
        ' A single-line data-array entry. It has no syntax, alias or default line.
        DSSNavigatorFunctionsStringsShow(80) = "OPEN : Security Data Value"
        
        ' Partner of PSAR at index 89. The defaults 0.02 and 0.20 are plain numbers for <MinAF>
        ' and <MaxAF>, not codes.
        DSSNavigatorFunctionsStringsShow(81) = "PARABLCSAR : Parabolic SAR" & vbCrLf & "Syntax : ParablcSAR[ <MinAF>, <MaxAF> ]" & vbCrLf & "PSAR may also be used in place of ParablcSAR" & vbCrLf & "Default Value : ParablcSAR[ 0.02, 0.20 ]"
        
        ' PCT and PNT are three-letter codes beside the one-letter ones. VOL's default at 121
        ' picks PNT, which is Points.
        DSSNavigatorFunctionsStringsShow(82) = "PERIODSINCE : Period Since" & vbCrLf & "Syntax : PeriodSince[ <Condition> ]" & vbCrLf & "PRDS may also be used in place of PeriodSince" & vbCrLf & "Return Value : The Period, since when the <Condition> was last time TRUE"
        
        ' The title "Piercing Line" is the same string CSTA passes to CandlePatternFinder for
        ' "C°°PL".
        DSSNavigatorFunctionsStringsShow(83) = "PIERCINGLINE : Piercing Line" & vbCrLf & "Syntax : PiercingLine[ <NoParameter> ]" & vbCrLf & "Default Value : PIERCINGLINE[]"
        
        ' T is the <RetType> picked by the defaults of BB, MAE and HLB.
        DSSNavigatorFunctionsStringsShow(84) = "PRDS : Period Since" & vbCrLf & "Syntax : PRDS[ <Condition> ]" & vbCrLf & "PeriodSince may also be used in place of PRDS" & vbCrLf & "Return Value : The Period, since when the <Condition> was last time TRUE"
        
        ' Partner of PRO at index 87. Here <MAType> is the second parameter, ahead of the two
        ' periods 13 and 26.
        DSSNavigatorFunctionsStringsShow(85) = "PRICEOSC : Price Oscillator" & vbCrLf & "Syntax : PriceOsc[ <DataArray>, <MAType>, <SC>, <LC> ]" & vbCrLf & "PRO may also be used in place of PriceOsc" & vbCrLf & "Default Value : PriceOsc[ CLOSE, S, 13, 26 ]"
        
        ' This is the last entry, and its index must equal the upper bound set at the start of the
        ' method.
        DSSNavigatorFunctionsStringsShow(86) = "PRICEROC : Price Rate of Change " & vbCrLf & "Syntax : PriceROC[ <DataArray>, <Period> ]" & vbCrLf & "PROC may also be used in place of PriceROC" & vbCrLf & "Default Value : PriceROC[ CLOSE, 12 ]"
        
        ' Uses the same 13 and 26 as MACD at 61 for <SC> and <LC>.
        DSSNavigatorFunctionsStringsShow(87) = "PRO : Price Oscillator" & vbCrLf & "Syntax : PRO[ <DataArray>, <MAType>, <SC>, <LC> ]" & vbCrLf & "PriceOsc may also be used in place of PRO" & vbCrLf & "Default Value : PRO[ CLOSE, S, 13, 26 ]"
        
        ' Partner of PRICEROC at index 86. Both default to CLOSE and 12.
        DSSNavigatorFunctionsStringsShow(88) = "PROC : Price Rate of Change " & vbCrLf & "Syntax : PROC[ <DataArray>, <Period> ]" & vbCrLf & "PriceROC may also be used in place of PROC" & vbCrLf & "Default Value : PROC[ CLOSE, 12 ]"
        
        ' Name and alias swapped relative to PARABLCSAR at 81. The default numbers are the same.
        DSSNavigatorFunctionsStringsShow(89) = "PSAR : Parabolic SAR" & vbCrLf & "Syntax : PSAR[ <MinAF>, <MaxAF> ]" & vbCrLf & "ParablcSAR may also be used in place of PSAR" & vbCrLf & "Default Value : PSAR[ 0.02, 0.20 ]"
        
        ' Partner of PVIndex at index 91. It takes a single <DataArray> defaulting to CLOSE.
        DSSNavigatorFunctionsStringsShow(90) = "PVI : Positive Volume Index" & vbCrLf & "Syntax : PVI[ <DataArray> ]" & vbCrLf & "PVIndex may also be used in place of PVI" & vbCrLf & "Default Value : PVI[ CLOSE ]"
        
        DSSNavigatorFunctionsStringsShow(91) = "PVINDEX : Positive Volume Index" & vbCrLf & "Syntax : PVIndex[ <DataArray> ]" & vbCrLf & "PVI may also be used in place of PVIndex" & vbCrLf & "Default Value : PVIndex[ CLOSE ]"
        
        ' Partner of PVTrend at index 93, with the same single-parameter layout as PVI.
        DSSNavigatorFunctionsStringsShow(92) = "PVT : Price Volume Trend" & vbCrLf & "Syntax : PVT[ <DataArray> ]" & vbCrLf & "PVTrend may also be used in place of PVT" & vbCrLf & "Default Value : PVT[ CLOSE ]"
        
        DSSNavigatorFunctionsStringsShow(93) = "PVTREND : Price Volume Trend" & vbCrLf & "Syntax : PVTrend[ <DataArray> ]" & vbCrLf & "PVT may also be used in place of PVTrend" & vbCrLf & "Default Value : PVTrend[ CLOSE ]"
        
        ' Partner of RO at index 95. In the default, S fills <MAType> and 9 fills the third
        ' parameter.
        DSSNavigatorFunctionsStringsShow(94) = "RAINBOWOSC : Rainbow Oscillator" & vbCrLf & "Syntax : RainbowOsc[ <DataArray>, <MAType>, <StdDev> ]" & vbCrLf & "RO may also be used in place of RainbowOsc" & vbCrLf & "Default Value : RainbowOsc[ CLOSE, S, 9 ]"
        
        DSSNavigatorFunctionsStringsShow(95) = "RO : Rainbow Oscillator" & vbCrLf & "Syntax : RO[ <DataArray>, <MAType>, <StdDev> ]" & vbCrLf & "RainbowOsc may also be used in place of RO" & vbCrLf & "Default Value : RO[ CLOSE, S, 9 ]"
        
        ' Partner of RSIndex at index 97. Its syntax writes "<Data Array>" with a space, like TRIX
        ' at 111.
        DSSNavigatorFunctionsStringsShow(96) = "RSI : Relative Strength Index " & vbCrLf & "Syntax : RSI[ <Data Array>, <Period> ]" & vbCrLf & "RSIndex may also be used in place of RSI" & vbCrLf & "Default Value : RSI[ CLOSE, 25 ]"
        
        DSSNavigatorFunctionsStringsShow(97) = "RSINDEX : Relative Strength Index " & vbCrLf & "Syntax : RSIndex[ <Data Array>, <Period> ]" & vbCrLf & "RSI may also be used in place of RSIndex" & vbCrLf & "Default Value : RSIndex[ CLOSE, 25 ]"
        
        ' Partner of StdDev at index 104, which is six entries later. The defaults are CLOSE, 14,
        ' S and 2.
        DSSNavigatorFunctionsStringsShow(98) = "SD : Standard Deviations" & vbCrLf & "Syntax : SD[ <DataArray>, <Period>, <Type>, <StdDev> ]" & vbCrLf & "StdDev may also be used in place of SD" & vbCrLf & "Default Value : SD[ CLOSE, 14, S, 2 ]"
        
        ' The title "Shooting Star" is the same string CSTA passes to CandlePatternFinder for
        ' "C°°SS".
        DSSNavigatorFunctionsStringsShow(99) = "SHOOTINGSTAR : Shooting Star" & vbCrLf & "Syntax : ShootingStar[ <NoParameter> ]" & vbCrLf & "Default Value : SHOOTINGSTAR[]"
        
        ' Seven parameters, the longest syntax in the table. The default starts with K, the %K
        ' code at 169, and uses S for both moving-average types.
        DSSNavigatorFunctionsStringsShow(100) = "SMI : Stochastic Momentum Index" & vbCrLf & "Syntax : SMI[ <RetType>, <KPRD>, <KSMT>, <KDBL>, <MAType1>, <DPRD>, <MAType2> ]" & vbCrLf & "SMIndex may also be used in place of SMI" & vbCrLf & "Default Value : SMI[ K, 5, 3, 3, S, 3, S ]"
        
        DSSNavigatorFunctionsStringsShow(101) = "SMINDEX : Stochastic Momentum Index" & vbCrLf & "Syntax : SMIndex[ <RetType>, <KPRD>, <KSMT>, <KDBL>, <MAType1>, <DPRD>, <MAType2> ]" & vbCrLf & "SMI may also be used in place of SMIndex" & vbCrLf & "Default Value : SMIndex[ K, 5, 3, 3, S, 3, S ]"
        
        ' Partner of StochOsc at index 105. The default K, 9, 3, 9, S fills <RetType>, <KPRD>,
        ' <KSLW>, <DPRD> and <MAType>.
        DSSNavigatorFunctionsStringsShow(102) = "SO : Stochastic Oscillator" & vbCrLf & "Syntax : SO[ <RetType>, <KPRD>, <KSLW>, <DPRD>, <MAType> ]" & vbCrLf & "StochOsc may also be used in place of SO" & vbCrLf & "Default Value : SO[ K, 9, 3, 9, S ]"
        
        ' The title "Spinning Top" is the same string CSTA passes to CandlePatternFinder for
        ' "C°°ST".
        DSSNavigatorFunctionsStringsShow(103) = "SPINNINGTOP : Spinning Top" & vbCrLf & "Syntax : Spinning Top[ <NoParameter> ]" & vbCrLf & "Default Value : SPINNINGTOP[]"
        
        DSSNavigatorFunctionsStringsShow(104) = "STDDEV : Standard Deviations" & vbCrLf & "Syntax : StdDev[ <DataArray>, <Period>, <Type>, <StdDev> ]" & vbCrLf & "SD may also be used in place of StdDev" & vbCrLf & "Default Value : StdDev[ CLOSE, 14, S, 2 ]"
        
        DSSNavigatorFunctionsStringsShow(105) = "STOCHOSC : Stochastic Oscillator" & vbCrLf & "Syntax : StochOsc[ <RetType>, <KPRD>, <KSLW>, <DPRD>, <MAType> ]" & vbCrLf & "SO may also be used in place of StochOsc" & vbCrLf & "Default Value : StochOsc[ K, 9, 3, 9, S ]"
        
        ' Partner of SUMMATION at index 107. There is a return line in place of a default.
        DSSNavigatorFunctionsStringsShow(106) = "SUM : Summation" & vbCrLf & "Syntax : SUM[ <DataArray>, <Period> ]" & vbCrLf & "Summation may also be used in place of SUM" & vbCrLf & "Return Value : Total of <DataArray>, for the last <Period>s"
        
        DSSNavigatorFunctionsStringsShow(107) = "SUMMATION" & vbCrLf & "Syntax : Summation[ <DataArray>, <Period> ]" & vbCrLf & "SUM may also be used in place of Summation" & vbCrLf & "Return Value : Total of <DataArray>, for the last <Period>s"
        
        ' Partner of SWIndex at index 109. The <LMTMove> default of 3 matches ASI at 5.
        DSSNavigatorFunctionsStringsShow(108) = "SWI : Swing Index" & vbCrLf & "Syntax : SWI[ <LMTMove> ]" & vbCrLf & "SWIndex may also be used in place of SWI" & vbCrLf & "Default Value : SWI[ 3 ]"
        
        DSSNavigatorFunctionsStringsShow(109) = "SWINDEX : Swing Index" & vbCrLf & "Syntax : SWIndex[ <LMTMove> ]" & vbCrLf & "SWI may also be used in place of SWIndex" & vbCrLf & "Default Value : SWIndex[ 3 ]"
        
        ' Partner of TYPICALPRC at index 114. Because of its alias, this parameterless function
        ' has four lines.
        DSSNavigatorFunctionsStringsShow(110) = "TP : Typical Price" & vbCrLf & "Syntax : TP[ <NoParameter> ]" & vbCrLf & "TypicalPrc may also be used in place of TP" & vbCrLf & "Default Value : TP[]"
        
        ' No alias, so three lines. The default is CLOSE and a period of 12.
        DSSNavigatorFunctionsStringsShow(111) = "TRIX" & vbCrLf & "Syntax : TRIX[ <Data Array>, <Period> ]" & vbCrLf & "Default Value : TRIX[ CLOSE, 12 ]"
        
        ' Partner of TVIndex at index 113. Both default to CLOSE and 0.13.
        DSSNavigatorFunctionsStringsShow(112) = "TVI : Trade Volume Index" & vbCrLf & "Syntax : TVI[ <DataArray>, <MAF> ]" & vbCrLf & "TVIndex may also be used in place of TVI" & vbCrLf & "Default Value : TVI[ CLOSE, 0.13 ]"
        
        DSSNavigatorFunctionsStringsShow(113) = "TVINDEX : Trade Volume Index" & vbCrLf & "Syntax : TVIndex[ <DataArray>, <MAF> ]" & vbCrLf & "TVI may also be used in place of TVIndex" & vbCrLf & "Default Value : TVIndex[ CLOSE, 0.13 ]"
        
        DSSNavigatorFunctionsStringsShow(114) = "TYPICALPRC : Typical Price" & vbCrLf & "Syntax : TypicalPrc[ <NoParameter> ]" & vbCrLf & "TP may also be used in place of TypicalPrc" & vbCrLf & "Default Value : TypicalPrc[]"
        
        ' Partner of UO at index 116. Each default period doubles the one before: 7, 14, then 28.
        DSSNavigatorFunctionsStringsShow(115) = "ULTIMATEOSC : Ultimate Oscillator" & vbCrLf & "Syntax : UltimateOsc[ <C1>, <C2>, <C3> ]" & vbCrLf & "UO may also be used in place of UltimateOsc" & vbCrLf & "Default Value : UltimateOsc[ 7, 14, 28 ]"
        
        DSSNavigatorFunctionsStringsShow(116) = "UO : Ultimate Oscillator" & vbCrLf & "Syntax : UO[ <C1>, <C2>, <C3> ]" & vbCrLf & "UltimateOsc may also be used in place of UO" & vbCrLf & "Default Value : UO[ 7, 14, 28 ]"
        
        ' Partner of VHFilter at index 118. Both default to CLOSE and 28.
        DSSNavigatorFunctionsStringsShow(117) = "VHF : Vertical Horizontal Filter" & vbCrLf & "Syntax : VHF[ <DataArray>, <Period> ]" & vbCrLf & "VHFilter may also be used in place of VHF" & vbCrLf & "Default Value : VHF[ CLOSE, 28 ]"
        
        DSSNavigatorFunctionsStringsShow(118) = "VHFILTER : Vertical Horizontal Filter" & vbCrLf & "Syntax : VHFilter[ <DataArray>, <Period> ]" & vbCrLf & "VHF may also be used in place of VHFilter" & vbCrLf & "Default Value : VHFilter[ CLOSE, 28 ]"
        
        ' Partner of VIDYAMOVAVRG at index 120. The <R2S> default is written ".65", without a
        ' leading zero.
        DSSNavigatorFunctionsStringsShow(119) = "VID : VIDYA Moving Average" & vbCrLf & "Syntax : VID[ <DataArray>, <Period>, <R2S> ]" & vbCrLf & "VidyaMovAvrg may also be used in place of VID" & vbCrLf & "Default Value : VID[ CLOSE, 14, .65 ]"
        
        DSSNavigatorFunctionsStringsShow(120) = "VIDYAMOVAVRG : VIDYA Moving Average" & vbCrLf & "Syntax : VidyaMovAvrg[ <DataArray>, <Period>, <R2S> ]" & vbCrLf & "VID may also be used in place of VidyaMovAvrg" & vbCrLf & "Default Value : VidyaMovAvrg[ CLOSE, 14, .65 ]"
        
        ' Partner of VOLUMEOSC at index 123, with VOLUME at 122 between them. The default fills
        ' four values: PNT, 1, 25 and S.
        DSSNavigatorFunctionsStringsShow(121) = "VOL : Volume Oscillator" & vbCrLf & "Syntax : VOL[ <RetType> <ST>, <LT>, <Type> ]" & vbCrLf & "VolumeOsc may also be used in place of VOL" & vbCrLf & "Default Value : VOL[ PNT, 1, 25, S ]"
        
        ' The last of the five single-line data-array entries.
        DSSNavigatorFunctionsStringsShow(122) = "VOLUME : Security Data Value"
        
        DSSNavigatorFunctionsStringsShow(123) = "VOLUMEOSC : Volume Oscillator" & vbCrLf & "Syntax : VolumeOsc[ <RetType> <ST>, <LT>, <Type> ]" & vbCrLf & "VOL may also be used in place of VolumeOsc" & vbCrLf & "Default Value : VolumeOsc[ PNT, 1, 25, S ]"
        
        ' Partner of VROC at index 125. Both default to 14.
        DSSNavigatorFunctionsStringsShow(124) = "VOLUMEROC : Volume Rate of Change " & vbCrLf & "Syntax : VolumeROC[ <Period> ]" & vbCrLf & "VROC may also be used in place of VolumeROC" & vbCrLf & "Default Value : VolumeROC[ 14 ]"
        
        DSSNavigatorFunctionsStringsShow(125) = "VROC : Volume Rate of Change " & vbCrLf & "Syntax : VROC[ <Period> ]" & vbCrLf & "VolumeROC may also be used in place of VROC" & vbCrLf & "Default Value : VROC[ 14 ]"
        
        ' Partner of WILLAD at index 129. Both are parameterless and show "[]" as the default.
        DSSNavigatorFunctionsStringsShow(126) = "WAD : William`s Accumulation/Distribution" & vbCrLf & "Syntax : WAD[ <NoParameter> ]" & vbCrLf & "WillAD may also be used in place of WAD" & vbCrLf & "Default Value : WAD[]"
        
        ' Partner of WCLOSE at index 128. Both take no parameters.
        DSSNavigatorFunctionsStringsShow(127) = "WC : Weighted Close" & vbCrLf & "Syntax : WC[ <NoParameter> ]" & vbCrLf & "WClose may also be used in place of WC" & vbCrLf & "Default Value : WC[]"
        
        DSSNavigatorFunctionsStringsShow(128) = "WCLOSE : Weighted Close" & vbCrLf & "Syntax : WClose[ <NoParameter> ]" & vbCrLf & "WC may also be used in place of WClose" & vbCrLf & "Default Value : WClose[]"
        
        DSSNavigatorFunctionsStringsShow(129) = "WILLAD : William`s Accumulation/Distribution" & vbCrLf & "Syntax : WillAD[ <NoParameter> ]" & vbCrLf & "WAD may also be used in place of WillAD" & vbCrLf & "Default Value : WillAD[]"
        
        ' Partner of WPR at index 131. Both default to a period of 14.
        DSSNavigatorFunctionsStringsShow(130) = "WILLPERR : William`s %R" & vbCrLf & "Syntax : WillPerR[ <Period> ]" & vbCrLf & "WPR may also be used in place of WillPerR" & vbCrLf & "Default Value : WillPerR[ 14 ]"
        
        DSSNavigatorFunctionsStringsShow(131) = "WPR : William`s %R" & vbCrLf & "Syntax : WPR[ <Period> ]" & vbCrLf & "WillPerR may also be used in place of WPR" & vbCrLf & "Default Value : WPR[ 14 ]"
        
        ' Partner of WWSMOOTHING at index 133. Both default to CLOSE and 14.
        DSSNavigatorFunctionsStringsShow(132) = "WWS : Welles Wilder`s Smoothing" & vbCrLf & "Syntax : WWS[ <DataArray>, <Period> ]" & vbCrLf & "WWSmoothing may also be used in place of WWS" & vbCrLf & "Default Value : WWS[ CLOSE, 14 ]"
        
        DSSNavigatorFunctionsStringsShow(133) = "WWSMOOTHING : Welles Wilder`s Smoothing" & vbCrLf & "Syntax : WWSmoothing[ <DataArray>, <Period> ]" & vbCrLf & "WWS may also be used in place of WWSmoothing" & vbCrLf & "Default Value : WWSmoothing[ CLOSE, 14 ]"
        
        ' The last function entry. From 135 on, every text is a single "NAME : Kind" line with no
        ' vbCrLf.
        DSSNavigatorFunctionsStringsShow(134) = "XOVR : Crossover" & vbCrLf & "Syntax : XOVR[ <RetType>, <DataArray1>, <DataArray2>, <DataArray3> ]" & vbCrLf & "CrossOver may also be used in place of XOVR" & vbCrLf & "Return Value : 1 (TRUE) or 0 (FALSE)"
        
        ' First of three logical operators, at 135 to 137. These are not in alphabetical order.
        DSSNavigatorFunctionsStringsShow(135) = "AND : Logical Operator"
        
        DSSNavigatorFunctionsStringsShow(136) = "OR : Logical Operator"
        
        DSSNavigatorFunctionsStringsShow(137) = "NOT : Logical Operator"
        
        ' COLUMNn is stored at 137 + n. For example, COLUMN1 is at 138 and COLUMN10 is at 147.
        DSSNavigatorFunctionsStringsShow(138) = "COLUMN1 : Column Variable"
        
        DSSNavigatorFunctionsStringsShow(139) = "COLUMN2 : Column Variable"
        
        DSSNavigatorFunctionsStringsShow(140) = "COLUMN3 : Column Variable"
        
        DSSNavigatorFunctionsStringsShow(141) = "COLUMN4 : Column Variable"
        
        DSSNavigatorFunctionsStringsShow(142) = "COLUMN5 : Column Variable"
        
        DSSNavigatorFunctionsStringsShow(143) = "COLUMN6 : Column Variable"
        
        DSSNavigatorFunctionsStringsShow(144) = "COLUMN7 : Column Variable"
        
        DSSNavigatorFunctionsStringsShow(145) = "COLUMN8 : Column Variable"
        
        DSSNavigatorFunctionsStringsShow(146) = "COLUMN9 : Column Variable"
        
        ' Kept in numeric order, so COLUMN10 comes after COLUMN9 rather than after COLUMN1.
        DSSNavigatorFunctionsStringsShow(147) = "COLUMN10 : Column Variable"
        
        ' The short forms follow at 147 + n. For example, COL1 is at 148 and COL10 is at 157.
        DSSNavigatorFunctionsStringsShow(148) = "COL1 : Column Variable"
        
        DSSNavigatorFunctionsStringsShow(149) = "COL2 : Column Variable"
        
        DSSNavigatorFunctionsStringsShow(150) = "COL3 : Column Variable"
        
        DSSNavigatorFunctionsStringsShow(151) = "COL4 : Column Variable"
        
        DSSNavigatorFunctionsStringsShow(152) = "COL5 : Column Variable"
        
        DSSNavigatorFunctionsStringsShow(153) = "COL6 : Column Variable"
        
        DSSNavigatorFunctionsStringsShow(154) = "COL7 : Column Variable"
        
        DSSNavigatorFunctionsStringsShow(155) = "COL8 : Column Variable"
        
        DSSNavigatorFunctionsStringsShow(156) = "COL9 : Column Variable"
        
        ' The last column variable. The logical values start at the next index.
        DSSNavigatorFunctionsStringsShow(157) = "COL10 : Column Variable"
        
        ' TRUE and FALSE at 158 and 159 are followed by YES and NO at 160 and 161.
        DSSNavigatorFunctionsStringsShow(158) = "TRUE : Logical Value"
        
        DSSNavigatorFunctionsStringsShow(159) = "FALSE : Logical Value"
        
        DSSNavigatorFunctionsStringsShow(160) = "YES : Logical Value"
        
        DSSNavigatorFunctionsStringsShow(161) = "NO : Logical Value"
        
        ' The codes are in alphabetical order. Multi-letter codes follow their first letter: PCT
        ' and PNT after P, and TR after T.
        DSSNavigatorFunctionsStringsShow(162) = "A : ADX"
        
        DSSNavigatorFunctionsStringsShow(163) = "B : Bottom"
        
        ' One of several codes whose text lists more than one meaning, separated by " / ".
        DSSNavigatorFunctionsStringsShow(164) = "D : %D / Down / Date"
        
        DSSNavigatorFunctionsStringsShow(165) = "E : Exponential"
        
        DSSNavigatorFunctionsStringsShow(166) = "F : Forecast"
        
        DSSNavigatorFunctionsStringsShow(167) = "H : High"
        
        ' Indicator is the meaning picked by the MACD default at 61.
        DSSNavigatorFunctionsStringsShow(168) = "I : Indicator / Intercept"
        
        DSSNavigatorFunctionsStringsShow(169) = "K : %K"
        
        DSSNavigatorFunctionsStringsShow(170) = "L : Low"
        
        DSSNavigatorFunctionsStringsShow(171) = "M : Median"
        
        ' Its meaning DIN pairs with DIP under P at 173.
        DSSNavigatorFunctionsStringsShow(172) = "N : DIN"
        
        ' Also covers Period for return types such as HIGHEST or LOWEST.
        DSSNavigatorFunctionsStringsShow(173) = "P : Period / DIP"
        
        DSSNavigatorFunctionsStringsShow(174) = "PCT : Percent"
        
        DSSNavigatorFunctionsStringsShow(175) = "PNT : Points"
        
        DSSNavigatorFunctionsStringsShow(176) = "R : Rsquared"
        
        ' This is the <MAType> code used in the defaults of MA, BB, DPO, EOM, PRO, SMI and SO.
        DSSNavigatorFunctionsStringsShow(177) = "S : Simple / Signal / Slope"
        
        ' The default code for BB, MAE and HLB. TimeSeries is its other listed meaning.
        DSSNavigatorFunctionsStringsShow(178) = "T : Top / TimeSeries"
        
        ' Two letters long, so it sits after T in the alphabetical order of codes.
        DSSNavigatorFunctionsStringsShow(179) = "TR : Triangular"
        
        DSSNavigatorFunctionsStringsShow(180) = "U : Up"
        
        DSSNavigatorFunctionsStringsShow(181) = "V : Value / Variable"
        
        ' Index 182 is the last slot that New String(182) allocates.
        DSSNavigatorFunctionsStringsShow(182) = "W : Weighted"
    
    End Sub

    
End Module
