''' <summary>
''' Wraps each technical indicator as a scan function that returns a TA_RecordSet, so a scan can
''' call it by a short code with optional text arguments. Each call depends on the shared ScanDB and
''' ScanrsOHLCV values holding the data to scan. Functions that take parameters start from fixed
''' defaults and then replace them by position from a comma-separated string split by
''' SplitDelimitedLine. They normalise option names case-insensitively before calling a freshly
''' created indicator object. Functions that accept a source field first turn the field name into a
''' series through mdlEvaluate.CreateArray and pass on only its Result field. Moving-average names
''' become integer codes through the private GetMAType helper.
''' </summary>
Module mdlScanModule1

    ''' <summary>
    ''' Passes LIMITMove through as text, untouched, so its default "3" reaches
    ''' AccumulativeSwingIndex as a string; the output field is named Result.
    ''' </summary>
    Public Function f_ASI(Optional ByVal LIMITMove As String = "3") As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Index
        rs = ind.AccumulativeSwingIndex(ScanDB, ScanrsOHLCV, LIMITMove, "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Accepts up to two comma-separated values: the output type (Up/Down, or U/D), then periods,
    ''' default 14. A Nothing string skips parsing and keeps both defaults, and values past the
    ''' second are ignored because the Select has no case for them.
    ''' </summary>
    Public Function f_ARN(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        Dim sOTPTTyp As String = "Up"
        Dim Periods As String = "14"

        ' The GoTo jumps over the whole parse so only the defaults reach the call; an empty but
        ' non-Nothing string still goes through SplitDelimitedLine.
        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        ' SplitDelimitedLine is given a comma separator and a double-quote character; the
        ' Collection it returns is 1-based, which is why the loop runs from 1 to Count.
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            ' Each item is a MySection whose Section holds the text of one value; its position
            ' nFA, not any name, decides which setting it replaces.
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sOTPTTyp = Sct.Section
                ' CInt turns the text into a whole number, rounding "14.6" to 15, and the result
                ' is stored back into the String Periods as "15"; text that is not a number raises
                ' an InvalidCastException here.
                Case 2 : Periods = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        Dim OTPTTyp As String = ""
        ' ToUpper makes matching case-insensitive, so "up", "U" and "Up" all select "Up"; any
        ' other text leaves OTPTTyp empty, and that empty string is what Aroon receives.
        Select Case sOTPTTyp.ToUpper
            Case "U", "UP" : OTPTTyp = "Up"
            Case "D", "DOWN" : OTPTTyp = "Down"
        End Select
        ' With the parameter string "Down,20" the call receives 20 and "Down"; with Nothing it
        ' receives 14 and "Up".
        rs = ind.Aroon(ScanDB, ScanrsOHLCV, CInt(Periods), OTPTTyp)
        Return rs
    End Function
    ''' <summary>
    ''' Uses Aroon in its Oscillator mode, so unlike f_ARN there is no output choice; PERIODS is
    ''' converted with CInt at the call, for example "14" becomes 14.
    ''' </summary>
    Public Function f_AOS(Optional ByVal PERIODS As String = "14") As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        rs = ind.Aroon(ScanDB, ScanrsOHLCV, CInt(PERIODS), "Oscillator")
        Return rs
    End Function
    ''' <summary>
    ''' Wraps AverageTrueRange over the OHLCV data with the period as its only setting, default 14.
    ''' </summary>
    Public Function f_ATR(Optional ByVal PERIODS As String = "14") As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        rs = ind.AverageTrueRange(ScanDB, ScanrsOHLCV, CInt(PERIODS), "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: output band (Top/Bottom), source field, MA periods, MA type name,
    ''' deviation. The defaults give a 20-period simple average of CLOSE with 2 deviations and the
    ''' Top band.
    ''' </summary>
    Public Function f_BLB(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Bands
        Dim sMAPeriods As String = "20"
        Dim sMATp As String = "SIMPLE"
        Dim sFLD As String = "CLOSE"
        Dim nDevation As String = "2"
        Dim sOTPTTyp As String = "Top"

        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        ' Each pass replaces one default, so "Bottom,HIGH" changes only the band and the field and
        ' keeps 20, SIMPLE and 2.
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sOTPTTyp = Sct.Section
                Case 2 : sFLD = Sct.Section
                Case 3 : sMAPeriods = CInt(Sct.Section)
                Case 4 : sMATp = Sct.Section
                ' The deviation passes through CInt, so a supplied "2.5" is stored as "2" and
                ' "1.6" as "2", and CLng later keeps it whole; fractional deviations cannot reach
                ' BollingerBands from here.
                Case 5 : nDevation = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        ' GetMAType maps the name to an integer code, "SIMPLE" giving 1; an unrecognised name
        ' gives 0.
        Dim MATp As Integer = GetMAType(sMATp)
        Dim OTPTTyp As String = ""
        Select Case sOTPTTyp.ToUpper
            Case "T", "TOP" : OTPTTyp = "Top"
            Case "B", "BOTTOM" : OTPTTyp = "Bottom"
        End Select
        ' CreateArray turns the field name into a TA_RecordSet and only its Result field is handed
        ' on, so the bands are computed on that one series rather than on the full OHLCV set.
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        ' With all defaults BollingerBands receives 20, 2, the code 1 and "Top".
        rs = ind.BollingerBands(ScanDB, rsCA.getField("Result"), CInt(sMAPeriods), CLng(nDevation), MATp, OTPTTyp)

        Return rs
    End Function
    ''' <summary>
    ''' Wraps ChaikinMoneyFlow over the OHLCV data; the default period is 21, unlike the 14 used by
    ''' most functions here.
    ''' </summary>
    Public Function f_CMF(Optional ByVal PERIODS As String = "21") As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Index
        rs = ind.ChaikinMoneyFlow(ScanDB, ScanrsOHLCV, CInt(PERIODS), "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: periods, MA type name, MA periods, with the MA type placed before its own
    ''' periods. Defaults are 10, SIMPLE and 10.
    ''' </summary>
    Public Function f_CVO(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        Dim Periods As String = "10"
        Dim MAPeriods As String = "10"
        Dim MATp As String = "SIMPLE"

        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : Periods = CInt(Sct.Section)
                Case 2 : MATp = Sct.Section
                Case 3 : MAPeriods = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        ' The name is turned into a code only after parsing, so a type name given in any letter
        ' case is accepted.
        Dim MAType As Integer = GetMAType(MATp)
        rs = ind.ChaikinVolatility(ScanDB, ScanrsOHLCV, CInt(Periods), CInt(MAPeriods), MAType, "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: source field, then periods; defaults are CLOSE and 20.
    ''' </summary>
    Public Function f_CMO(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        Dim sFLD As String = "CLOSE"
        Dim sPeriods As String = "20"
        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sFLD = Sct.Section
                Case 2 : sPeriods = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        ' The oscillator runs on the series CreateArray built from sFLD, so any field name
        ' CreateArray accepts can drive it.
        rs = ind.ChandeMomentumOscillator(ScanDB, rsCA.getField("Result"), CInt(sPeriods), "Result")

        Return rs
    End Function
    ''' <summary>
    ''' Wraps CommodityChannelIndex over the OHLCV data with a default period of 14.
    ''' </summary>
    Public Function f_CCI(Optional ByVal PERIODS As String = "14") As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Index
        rs = ind.CommodityChannelIndex(ScanDB, ScanrsOHLCV, CInt(PERIODS), "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Takes two field names, default CLOSE and HIGH, builds a series for each and passes the first
    ''' and second series in that order, so swapping the arguments swaps the two sides of the
    ''' comparison.
    ''' </summary>
    Public Function f_CRS(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Index
        Dim sFLD1 As String = "CLOSE"
        Dim sFLD2 As String = "HIGH"

        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sFLD1 = Sct.Section
                Case 2 : sFLD2 = Sct.Section
            End Select
        Next
OUTAhere:
        Dim rsCA1 As TA_RecordSet = mdlEvaluate.CreateArray(sFLD1)
        Dim rsCA2 As TA_RecordSet = mdlEvaluate.CreateArray(sFLD2)
        rs = ind.ComparativeRelativeStrength(ScanDB, rsCA1.getField("Result"), rsCA2.getField("Result"), "Result")

        Return rs
    End Function
    ''' <summary>
    ''' Positional values: source field, periods, MA type name; defaults are CLOSE, 20 and SIMPLE.
    ''' </summary>
    Public Function f_DPO(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        Dim sFLD As String = "CLOSE"
        Dim sPeriods As String = "20"
        Dim sMATp As String = "SIMPLE"
        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sFLD = Sct.Section
                Case 2 : sPeriods = CInt(Sct.Section)
                Case 3 : sMATp = Sct.Section
            End Select
        Next
OUTAhere:
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        Dim MAType As Integer = GetMAType(sMATp)
        rs = ind.DetrendedPriceOscillator(ScanDB, rsCA.getField("Result"), CInt(sPeriods), MAType, "Result")

        Return rs
    End Function
    ''' <summary>
    ''' Positional values: the output line (ADX, DI+ or DI-), then periods, default 14.
    ''' </summary>
    Public Function f_DMS(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        Dim Periods As String = "14"
        Dim sOTPTTyp As String = "ADX"

        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sOTPTTyp = Sct.Section
                Case 2 : Periods = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        Dim OTPTTyp As String = ""
        Select Case sOTPTTyp.ToUpper
            ' The short codes P/DIP and N/DIN select the DI+ and DI- outputs, so the choice can be
            ' typed without a plus or minus sign; an unmatched code leaves OTPTTyp empty.
            Case "A", "ADX" : OTPTTyp = "ADX"
            Case "P", "DIP" : OTPTTyp = "DI+"
            Case "N", "DIN" : OTPTTyp = "DI-"
        End Select
        rs = ind.DirectionalMovementSystem(ScanDB, ScanrsOHLCV, CInt(Periods), OTPTTyp)
        'Because sometimes we use ADX but sometimes DI+ and DI-
        For nFld As Integer = 1 To rs.getFieldCount
            rs.renameField(rs.getName(nFld), "Result")
        Next nFld
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: periods, then MA type name; defaults are 14 and SIMPLE.
    ''' </summary>
    Public Function f_EOM(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        Dim Periods As String = "14"
        Dim sMATp As String = "SIMPLE"
        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : Periods = CInt(Sct.Section)
                Case 2 : sMATp = Sct.Section
            End Select
        Next
OUTAhere:
        Dim MAType As Integer = GetMAType(sMATp)
        rs = ind.EaseOfMovement(ScanDB, ScanrsOHLCV, CInt(Periods), MAType, "Result")

        Return rs
    End Function
    ''' <summary>
    ''' Positional values: band (High/Low or H/L), then periods, default 14; an unmatched band name
    ''' leaves OTPTTyp empty.
    ''' </summary>
    Public Function f_FCB(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Bands
        Dim Periods As String = "14"
        Dim sOTPTTyp As String = "High"

        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sOTPTTyp = Sct.Section
                Case 2 : Periods = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        Dim OTPTTyp As String = ""
        Select Case sOTPTTyp.ToUpper
            Case "H", "HIGH" : OTPTTyp = "High"
            Case "L", "LOW" : OTPTTyp = "Low"
        End Select
        rs = ind.FractalChaosBands(ScanDB, ScanrsOHLCV, CInt(Periods), OTPTTyp)
        Return rs
    End Function
    ''' <summary>
    ''' PERIODS is converted and passed without an output name, unlike most calls here, which name
    ''' their field Result.
    ''' </summary>
    Public Function f_FCO(Optional ByVal PERIODS As String = "14") As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        rs = ind.ChaosFractalOscillator(ScanDB, ScanrsOHLCV, CInt(PERIODS))
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: band (Top, Median or Bottom, also T/M/B), then periods, default 14.
    ''' </summary>
    Public Function f_HLB(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Bands
        Dim nPeriods As String = "14"
        Dim sOTPTTyp As String = "Top"
        Dim OTPTTyp As String = ""

        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sOTPTTyp = Sct.Section
                Case 2 : nPeriods = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        Select Case sOTPTTyp.ToUpper
            Case "T", "TOP" : OTPTTyp = "Top"
            Case "M", "MEDIAN" : OTPTTyp = "Median"
            Case "B", "BOTTOM" : OTPTTyp = "Bottom"
        End Select
        ' The High, Low and Close fields are taken straight from ScanrsOHLCV, so these bands take
        ' no source field and no CreateArray step is involved.
        rs = ind.HighLowBands(ScanDB, ScanrsOHLCV.getField("High"), ScanrsOHLCV.getField("Low"), ScanrsOHLCV.getField("Close"), CInt(nPeriods), OTPTTyp)
        Return rs
    End Function
    ''' <summary>
    ''' Takes no parameters; HighMinusLow runs on the whole OHLCV set and is given an empty output
    ''' name.
    ''' </summary>
    Public Function f_HML() As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_General
        rs = ind.HighMinusLow(ScanDB, ScanrsOHLCV, "")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: source field, periods, type, days, while the call order is periods, days,
    ''' type, so the third and fourth values swap places on the way through. Defaults are CLOSE, 14,
    ''' 2 and 365.
    ''' </summary>
    Public Function f_HVI(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Index
        Dim Periods As String = "14"
        Dim sFLD As String = "CLOSE"
        Dim Days As String = "365"
        Dim nTp As String = "2"

        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sFLD = Sct.Section
                Case 2 : Periods = CInt(Sct.Section)
                Case 3 : nTp = CInt(Sct.Section)
                Case 4 : Days = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        rs = ind.HistoricalVolatility(ScanDB, rsCA.getField("Result"), CInt(Periods), CInt(Days), CInt(nTp), "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: source field, periods, and which regression value to return: Slope,
    ''' Intercept, Forecast or RSquared, or their first letters.
    ''' </summary>
    Public Function f_LRG(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_LinearRegression
        Dim sFLD As String = "CLOSE"
        Dim sPeriods As String = "14"
        Dim sRET As String = "Forecast"
        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sFLD = Sct.Section
                Case 2 : sPeriods = CInt(Sct.Section)
                Case 3 : sRET = Sct.Section
            End Select
        Next
OUTAhere:
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        Dim TPTP As String = ""
        ' An unrecognised return name leaves TPTP empty, and Regression receives "".
        Select Case sRET.ToUpper
            Case "S", "SLOPE" : TPTP = "Slope"
            Case "I", "INTERCEPT" : TPTP = "Intercept"
            Case "F", "FORECAST" : TPTP = "Forecast"
            Case "R", "RSQUARED" : TPTP = "RSquared"
        End Select
        rs = ind.Regression(ScanDB, rsCA.getField("Result"), CInt(sPeriods), TPTP)

        Return rs
    End Function
    ''' <summary>
    ''' Positional values: output (MA/M/Indicator/I or Signal/S), then three periods with defaults
    ''' 9, 13 and 26, which MACD receives in that order.
    ''' </summary>
    Public Function f_MCD(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        Dim sPeriods1 As String = "9"
        Dim sPeriods2 As String = "13"
        Dim sPeriods3 As String = "26"
        Dim PARAMS As String = "MA"

        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : PARAMS = Sct.Section
                Case 2 : sPeriods1 = CInt(Sct.Section)
                Case 3 : sPeriods2 = CInt(Sct.Section)
                Case 4 : sPeriods3 = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        Dim sRET As String = ""
        Select Case PARAMS.ToUpper
            ' Both "MA" and "INDICATOR", and their first letters, select the same MA output.
            Case "M", "MA", "I", "INDICATOR" : sRET = "MA"
            Case "S", "SIGNAL" : sRET = "Signal"
        End Select
        rs = ind.MACD(ScanDB, ScanrsOHLCV, CInt(sPeriods1), CInt(sPeriods2), CInt(sPeriods3), sRET, "Result")

        Return rs
    End Function
    ''' <summary>
    ''' Wraps MassIndex with a default of 25 periods and an empty output name.
    ''' </summary>
    Public Function f_MSS(Optional ByVal PERIODS As String = "25") As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Index
        rs = ind.MassIndex(ScanDB, ScanrsOHLCV, CInt(PERIODS), "")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: source field, then periods; defaults are CLOSE and 12.
    ''' </summary>
    Public Function f_MOS(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        Dim Periods As String = "12"
        Dim sFLD As String = "CLOSE"

        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sFLD = Sct.Section
                Case 2 : Periods = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        rs = ind.Momentum(ScanDB, rsCA.getField("Result"), CInt(Periods), "")
        Return rs
    End Function
    ''' <summary>
    ''' Wraps MoneyFlowIndex over the OHLCV data with a default of 14 periods.
    ''' </summary>
    Public Function f_MFI(Optional ByVal PERIODS As String = "14") As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Index
        rs = ind.MoneyFlowIndex(ScanDB, ScanrsOHLCV, CInt(PERIODS), "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: source field, periods, MA type name; defaults are CLOSE, 25 and SIMPLE.
    ''' Here the type name picks which TA_MovingAverage method runs instead of being turned into a
    ''' code.
    ''' </summary>
    Public Function f_MOV(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_MovingAverage
        Dim sFLD As String = "CLOSE"
        Dim Periods As String = "25"
        Dim MATp As String = "SIMPLE"

        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sFLD = Sct.Section
                Case 2 : Periods = CInt(Sct.Section)
                Case 3 : MATp = Sct.Section
            End Select
        Next
OUTAhere:
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        ' "T" selects TimeSeriesMovingAverage while "TR" selects TriangularMovingAverage, so the
        ' two-letter code must be typed in full; if no case matches, rs stays Nothing and Nothing
        ' is returned.
        Select Case MATp.ToUpper
            Case "S", "SIMPLE"
                rs = ind.SimpleMovingAverage(ScanDB, rsCA.getField("Result"), CInt(Periods), "Result")
            Case "E", "EXPONENTIAL"
                rs = ind.ExponentialMovingAverage(ScanDB, rsCA.getField("Result"), CInt(Periods), "Result")
            Case "W", "WEIGHTED"
                rs = ind.WeightedMovingAverage(ScanDB, rsCA.getField("Result"), CInt(Periods), "Result")
            Case "V", "VARIABLE"
                rs = ind.VariableMovingAverage(ScanDB, rsCA.getField("Result"), CInt(Periods), "Result")
            Case "T", "TIMESERIES"
                rs = ind.TimeSeriesMovingAverage(ScanDB, rsCA.getField("Result"), CInt(Periods), "Result")
            Case "TR", "TRIANGULAR"
                rs = ind.TriangularMovingAverage(ScanDB, rsCA.getField("Result"), CInt(Periods), "Result")
        End Select

        Return rs
    End Function
    ''' <summary>
    ''' Positional values: envelope side (Top/Bottom), source field, MA periods, MA type name,
    ''' percentage; defaults are Top, CLOSE, 25, SIMPLE and 0.02.
    ''' </summary>
    Public Function f_MAE(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Bands
        Dim sMAPeriods As String = "25"
        Dim sMATp As String = "SIMPLE"
        Dim sFLD As String = "CLOSE"
        Dim nDevation As String = "0.02"
        Dim sOTPTTyp As String = "Top"

        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sOTPTTyp = Sct.Section
                Case 2 : sFLD = Sct.Section
                Case 3 : sMAPeriods = CInt(Sct.Section)
                Case 4 : sMATp = Sct.Section
                ' Only a supplied fifth value is divided by 100: "5" gives 0.05, and "2.5" gives
                ' CInt 2 and then 0.02. When no fifth value is given, the default "0.02" already
                ' holds that scaled value and reaches CDbl as 0.02.
                Case 5 : nDevation = CInt(Sct.Section) : nDevation = nDevation / 100
            End Select
        Next
OUTAhere:
        Dim MATp As Integer = GetMAType(sMATp)
        Dim OTPTTyp As String = ""
        Select Case sOTPTTyp.ToUpper
            Case "T", "TOP" : OTPTTyp = "Top"
            Case "B", "BOTTOM" : OTPTTyp = "Bottom"
        End Select
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        ' CDbl reads the stored text, for example "0.05", and passes it as the envelope width.
        rs = ind.MovingAverageEnvelope(ScanDB, rsCA.getField("Result"), CInt(sMAPeriods), MATp, CDbl(nDevation), OTPTTyp)

        Return rs
    End Function
    ''' <summary>
    ''' Builds the price series from FLD, default CLOSE, and pairs it with the Volume field of
    ''' ScanrsOHLCV; f_OBV, f_PVI and f_PVT follow the same pattern.
    ''' </summary>
    Public Function f_NVI(Optional ByVal FLD As String = "CLOSE") As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Index
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(FLD)
        rs = ind.NegativeVolumeIndex(ScanDB, rsCA.getField("Result"), ScanrsOHLCV.getField("Volume"), "")
        Return rs
    End Function
    ''' <summary>
    ''' On-balance volume over the chosen price field and the volume field, with an empty output
    ''' name.
    ''' </summary>
    Public Function f_OBV(Optional ByVal FLD As String = "CLOSE") As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Index
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(FLD)
        rs = ind.OnBalanceVolume(ScanDB, rsCA.getField("Result"), ScanrsOHLCV.getField("Volume"), "")
        Return rs
    End Function
    ''' <summary>
    ''' Performance needs only the price series built from FLD; no volume or period is involved.
    ''' </summary>
    Public Function f_PRF(Optional ByVal FLD As String = "CLOSE") As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Index
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(FLD)
        rs = ind.Performance(ScanDB, rsCA.getField("Result"), "")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: two numbers, defaults 0.02 and 0.20, both read with CDbl at the call; the
    ''' first is stored as typed, and the second is converted once while parsing.
    ''' </summary>
    Public Function f_PSR(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        Dim nOPTN1 As String = "0.02"
        Dim nOPTN2 As String = "0.20"
        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : nOPTN1 = Sct.Section
                Case 2 : nOPTN2 = CDbl(Sct.Section)
            End Select
        Next
OUTAhere:
        ' Only the High and Low fields are passed, so this indicator takes neither Close nor
        ' volume.
        rs = ind.ParabolicSAR(ScanDB, ScanrsOHLCV.getField("High"), ScanrsOHLCV.getField("Low"), CDbl(nOPTN1), CDbl(nOPTN2), "")
        Return rs
    End Function
    ''' <summary>
    ''' Positive volume index on the chosen price field plus the Volume field.
    ''' </summary>
    Public Function f_PVI(Optional ByVal FLD As String = "CLOSE") As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Index
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(FLD)
        rs = ind.PositiveVolumeIndex(ScanDB, rsCA.getField("Result"), ScanrsOHLCV.getField("Volume"), "")
        Return rs
    End Function
    ''' <summary>
    ''' Price-volume trend on the chosen price field plus the Volume field.
    ''' </summary>
    Public Function f_PVT(Optional ByVal FLD As String = "CLOSE") As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Index
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(FLD)
        rs = ind.PriceVolumeTrend(ScanDB, rsCA.getField("Result"), ScanrsOHLCV.getField("Volume"), "")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: source field, MA type name, Periods1 and Periods2; defaults are CLOSE,
    ''' SIMPLE, 13 and 26.
    ''' </summary>
    Public Function f_POS(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        Dim sFLD As String = "CLOSE"
        Dim MATp As String = "SIMPLE"
        Dim Periods1 As String = "13"
        Dim Periods2 As String = "26"

        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sFLD = Sct.Section
                Case 2 : MATp = Sct.Section
                Case 3 : Periods1 = CInt(Sct.Section)
                Case 4 : Periods2 = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        Dim MAType As Integer = GetMAType(MATp)
        ' Periods2 is passed ahead of Periods1, so with the defaults PriceOscillator receives 26
        ' and then 13.
        rs = ind.PriceOscillator(ScanDB, rsCA.getField("Result"), CInt(Periods2), CInt(Periods1), MAType, "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: source field, then periods; defaults are CLOSE and 12, and PriceROC gets
    ''' an empty output name.
    ''' </summary>
    Public Function f_ROC(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_General
        Dim sFLD As String = "CLOSE"
        Dim Periods As String = "12"

        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sFLD = Sct.Section
                Case 2 : Periods = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        rs = ind.PriceROC(ScanDB, rsCA.getField("Result"), CInt(Periods), "")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: source field, MA type name, periods; defaults are CLOSE, SIMPLE and 9.
    ''' Unlike the other field-based calls, the whole record set from CreateArray is passed, not
    ''' just one field.
    ''' </summary>
    Public Function f_ROS(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        Dim sFLD As String = "CLOSE"
        Dim sMATp As String = "SIMPLE"
        Dim Periods As String = "9"
        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sFLD = Sct.Section
                Case 2 : sMATp = Sct.Section
                Case 3 : Periods = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        Dim MAType As Integer = GetMAType(sMATp)
        ' RainbowOscillator reads the series from a field named Close.
        rsCA.getField("Result").setName("Close")
        rs = ind.RainbowOscillator(ScanDB, rsCA, CInt(Periods), MAType, "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: source field, then periods; defaults are CLOSE and 14.
    ''' </summary>
    Public Function f_RSI(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Index
        Dim sFLD As String = "CLOSE"
        Dim Periods As String = "14"
        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sFLD = Sct.Section
                Case 2 : Periods = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        rs = ind.RelativeStrengthIndex(ScanDB, rsCA.getField("Result"), CInt(Periods), "Result")

        Return rs
    End Function
    ''' <summary>
    ''' Positional values: source field, periods, MA type name, and a fourth whole number with
    ''' default 2; the fourth value goes through CInt, so "1.5" becomes 2.
    ''' </summary>
    Public Function f_STD(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_General
        Dim sFLD As String = "CLOSE"
        Dim Periods As String = "14"
        Dim sMATp As String = "SIMPLE"
        Dim nokama As String = "2"
        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sFLD = Sct.Section
                Case 2 : Periods = CInt(Sct.Section)
                Case 3 : sMATp = Sct.Section
                Case 4 : nokama = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        Dim MA As Integer = GetMAType(sMATp)
        rs = ind.StandardDeviation(ScanDB, rsCA.getField("Result"), CInt(Periods), CInt(nokama), MA, "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: output (%K/%D or K/D), fast periods, slow periods, D periods, K MA type,
    ''' K periods, D MA type; at the call the K periods follow the D periods.
    ''' </summary>
    Public Function f_SMI(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Index
        Dim nFast_Periods As String = "5"
        Dim nSLOW_Periods As String = "3"
        Dim nD_Periods As String = "3"
        Dim nK_Periods As String = "3"
        Dim sMATp_K As String = "SIMPLE"
        Dim sMATp_D As String = "SIMPLE"
        ' The default output name is empty, so with no parameters the ToUpper check matches
        ' nothing and StochasticMomentumIndex receives an empty output name.
        Dim sOTPTTyp As String = ""

        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sOTPTTyp = Sct.Section
                Case 2 : nFast_Periods = CInt(Sct.Section)
                Case 3 : nSLOW_Periods = CInt(Sct.Section)
                Case 4 : nD_Periods = CInt(Sct.Section)
                Case 5 : sMATp_K = Sct.Section
                Case 6 : nK_Periods = CInt(Sct.Section)
                Case 7 : sMATp_D = Sct.Section
            End Select
        Next
OUTAhere:
        Dim MATp_K As Integer = GetMAType(sMATp_K)
        Dim MATp_D As Integer = GetMAType(sMATp_D)
        Dim OTPTTyp As String = ""
        Select Case sOTPTTyp.ToUpper
            Case "K", "%K" : OTPTTyp = "%K"
            Case "D", "%D" : OTPTTyp = "%D"
        End Select
        ' With no parameters this receives 5, 3, 3, 3, the codes 1 and 1, and "".
        rs = ind.StochasticMomentumIndex(ScanDB, ScanrsOHLCV, CInt(nFast_Periods), CInt(nSLOW_Periods), _
            CInt(nD_Periods), CInt(nK_Periods), MATp_K, MATp_D, OTPTTyp)

        Return rs
    End Function
    ''' <summary>
    ''' Positional values: output (%K/%D or K/D), K periods, D periods, slow periods, MA type name;
    ''' defaults are %K, 9, 3, 9 and SIMPLE.
    ''' </summary>
    Public Function f_SOS(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        Dim nK_Periods As String = "9"
        Dim nD_Periods As String = "3"
        Dim nSLOW_Periods As String = "9"
        Dim sMATp As String = "SIMPLE"
        Dim sOTPTTyp As String = "%K"

        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sOTPTTyp = Sct.Section
                Case 2 : nK_Periods = CInt(Sct.Section)
                Case 3 : nD_Periods = CInt(Sct.Section)
                Case 4 : nSLOW_Periods = CInt(Sct.Section)
                Case 5 : sMATp = Sct.Section
            End Select
        Next
OUTAhere:
        Dim MATp As Integer = GetMAType(sMATp)
        Dim OTPTTyp As String = ""
        Select Case sOTPTTyp.ToUpper
            Case "K", "%K" : OTPTTyp = "%K"
            Case "D", "%D" : OTPTTyp = "%D"
        End Select
        ' With the defaults StochasticOscillator receives 9, 3, 9, the code 1 and "%K".
        rs = ind.StochasticOscillator(ScanDB, ScanrsOHLCV, CInt(nK_Periods), CInt(nD_Periods), CInt(nSLOW_Periods), _
            MATp, OTPTTyp)

        Return rs
    End Function
    ''' <summary>
    ''' Passes LIMITMove as text, default "3", to SwingIndex.
    ''' </summary>
    Public Function f_SWI(Optional ByVal LIMITMove As String = "3") As TA_RecordSet
        Dim ind As New TA_Index
        Dim rs As TA_RecordSet
        rs = ind.SwingIndex(ScanDB, ScanrsOHLCV, LIMITMove, "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: source field, then a minimum price move read as a Double, default 0.13;
    ''' the volume always comes from ScanrsOHLCV.
    ''' </summary>
    Public Function f_TVI(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Index
        Dim sFLD As String = "CLOSE"
        Dim nMinPriceForMove As String = "0.13"
        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sFLD = Sct.Section
                Case 2 : nMinPriceForMove = CDbl(Sct.Section)
            End Select
        Next
OUTAhere:
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        rs = ind.TradeVolumeIndex(ScanDB, rsCA.getField("Result"), ScanrsOHLCV.getField("Volume"), CDbl(nMinPriceForMove), "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: source field, then periods; defaults are CLOSE and 12.
    ''' </summary>
    Public Function f_TRX(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        Dim sFLD As String = "CLOSE"
        Dim Periods As String = "12"
        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sFLD = Sct.Section
                Case 2 : Periods = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        rs = ind.TRIX(ScanDB, rsCA.getField("Result"), CInt(Periods), "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Takes no parameters and returns TypicalPrice over the OHLCV set as Result.
    ''' </summary>
    Public Function f_TPR() As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_General
        rs = ind.TypicalPrice(ScanDB, ScanrsOHLCV, "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: three periods, defaults 7, 14 and 28, passed in that order.
    ''' </summary>
    Public Function f_UOS(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        Dim Periods1 As String = "7"
        Dim Periods2 As String = "14"
        Dim Periods3 As String = "28"

        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : Periods1 = CInt(Sct.Section)
                Case 2 : Periods2 = CInt(Sct.Section)
                Case 3 : Periods3 = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        rs = ind.UltimateOscillator(ScanDB, ScanrsOHLCV, CInt(Periods1), CInt(Periods2), CInt(Periods3), "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: source field, then periods; defaults are CLOSE and 28.
    ''' </summary>
    Public Function f_VHF(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        Dim sFLD As String = "CLOSE"
        Dim Periods As String = "28"
        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sFLD = Sct.Section
                Case 2 : Periods = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        rs = ind.VerticalHorizontalFilter(ScanDB, rsCA.getField("Result"), CInt(Periods), "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: source field, periods, and a Double factor with default 0.65, which VIDYA
    ''' receives after CDbl.
    ''' </summary>
    Public Function f_VMA(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_MovingAverage
        Dim Periods As String = "14"
        Dim sFLD As String = "CLOSE"
        Dim CMO As String = "0.65"
        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sFLD = Sct.Section
                Case 2 : Periods = CInt(Sct.Section)
                Case 3 : CMO = CDbl(Sct.Section)
            End Select
        Next
OUTAhere:
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        rs = ind.VIDYA(ScanDB, rsCA.getField("Result"), CInt(Periods), CDbl(CMO), "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: output (Points/PNT or Percent/PCT), two periods, MA type name; defaults
    ''' are Points, 1, 25 and SIMPLE.
    ''' </summary>
    Public Function f_VOS(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        Dim sMATp As String = "SIMPLE"
        Dim Periods1 As String = "1"
        Dim Periods2 As String = "25"
        Dim sOTPTTyp As String = "Points"

        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sOTPTTyp = Sct.Section
                Case 2 : Periods1 = CInt(Sct.Section)
                Case 3 : Periods2 = CInt(Sct.Section)
                Case 4 : sMATp = Sct.Section
            End Select
        Next
OUTAhere:
        Dim MATp As Integer = GetMAType(sMATp)
        Dim OTPTTyp As String = ""
        Select Case sOTPTTyp.ToUpper
            ' The output names become the digits "1" and "2" because VolumeOscillator takes the
            ' choice as an integer after CInt.
            Case "PNT", "POINTS" : OTPTTyp = "1"
            Case "PCT", "PERCENT" : OTPTTyp = "2"
        End Select
        ' Only the Volume field goes in; prices play no part in this oscillator.
        rs = ind.VolumeOscillator(ScanDB, ScanrsOHLCV.getField("Volume"), CInt(Periods1), CInt(Periods2), MATp, CInt(OTPTTyp), "Result")

        Return rs
    End Function
    ''' <summary>
    ''' Volume rate of change over the Volume field, default 14 periods.
    ''' </summary>
    Public Function f_VRC(Optional ByVal PERIODS As String = "14") As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_General
        rs = ind.VolumeROC(ScanDB, ScanrsOHLCV.getField("Volume"), CInt(PERIODS), "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Takes no parameters; WeightedClose runs over the OHLCV set, with the output named Result.
    ''' </summary>
    Public Function f_WCL() As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_General
        rs = ind.WeightedClose(ScanDB, ScanrsOHLCV, "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Positional values: source field, then periods; defaults are CLOSE and 14.
    ''' WellesWilderSmoothing receives the series alone, without ScanDB.
    ''' </summary>
    Public Function f_WWS(ByVal PARAMTRS As String) As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_MovingAverage
        Dim sFLD As String = "CLOSE"
        Dim Periods As String = "14"
        If PARAMTRS Is Nothing Then GoTo OUTAhere
        Dim MyPARAMS As String = PARAMTRS
        Dim Prms As Collection = SplitDelimitedLine(MyPARAMS, ",", """")
        Dim Sct As MySection
        Dim nFA As Integer
        For nFA = 1 To Prms.Count
            Sct = CType(Prms(nFA), MySection)
            Select Case nFA
                Case 1 : sFLD = Sct.Section
                Case 2 : Periods = CInt(Sct.Section)
            End Select
        Next
OUTAhere:
        Dim rsCA As TA_RecordSet = mdlEvaluate.CreateArray(sFLD)
        rs = ind.WellesWilderSmoothing(rsCA.getField("Result"), CInt(Periods), "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Williams %R over the OHLCV data with a default of 14 periods.
    ''' </summary>
    Public Function f_WPR(Optional ByVal PERIODS As String = "14") As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        rs = ind.WilliamsPctR(ScanDB, ScanrsOHLCV, CInt(PERIODS), "Result")
        Return rs
    End Function
    ''' <summary>
    ''' Takes no parameters; Williams accumulation/distribution runs over the OHLCV set.
    ''' </summary>
    Public Function f_WAD() As TA_RecordSet
        Dim rs As TA_RecordSet
        Dim ind As New TA_Oscillator
        rs = ind.WilliamsAccumulationDistribution(ScanDB, ScanrsOHLCV, "Result")
        Return rs
    End Function

    ''' <summary>
    ''' Maps a moving-average name or its short code to the integer the indicator classes take: S 1,
    ''' E 2, T 3, V 4, TR 5, W 6. Matching ignores case, and a name with no case leaves the Select,
    ''' so the function returns Integer's default 0. Since "T" means TimeSeries, the triangular type
    ''' must be written TR.
    ''' </summary>
    Private Function GetMAType(ByVal TPTP As String) As Integer
        Select Case TPTP.ToUpper
            Case "S", "SIMPLE" : Return 1
            Case "E", "EXPONENTIAL" : Return 2
            Case "W", "WEIGHTED" : Return 6
            Case "V", "VARIABLE" : Return 4
            Case "T", "TIMESERIES" : Return 3
            Case "TR", "TRIANGULAR" : Return 5
        End Select
    End Function

End Module
