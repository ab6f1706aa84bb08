Option Compare Text

#Region "Option Statements"

Option Explicit On

#End Region

Partial Module mdlEvaluate

#Region "Declarations"

    'DECLARATION OF THE EXPANDABLE ARRAY


#End Region

    ''' <summary>
    ''' Every token is padded with "°" to five characters before "["; candlestick pattern tokens
    ''' start with "C". Matches are not anchored, so a longer name ending in a listed name and "["
    ''' is rewritten too. Each replacement also sees the output of earlier ones, so a new token must
    ''' not contain any later search text.
    ''' </summary>
    Public Function ReplaceFunctionNames(ByVal Exp As String) As String

        'CHANGE NAME OF INDICATORS TO PRIVATE SYMBOL TO WORK AROUND PROBLEMS
        'WITH SIMULAR NAMES E.G. ADX AND ADXR...IT THEN PARSES THE NAME AS
        'VARIABLE

        Exp = Replace(Exp, "ASI[", "°°ASI[")
        Exp = Replace(Exp, "ASINDEX[", "°°ASI[")

        Exp = Replace(Exp, "ARN[", "°°ARN[")
        Exp = Replace(Exp, "AROON[", "°°ARN[")

        Exp = Replace(Exp, "AO[", "°°°AO[")
        Exp = Replace(Exp, "AROONOSC[", "°°°AO[")

        Exp = Replace(Exp, "ATR[", "°°ATR[")
        Exp = Replace(Exp, "AVRGTRANGE[", "°°ATR[")

        Exp = Replace(Exp, "BB[", "°°°BB[")
        Exp = Replace(Exp, "BBANDS[", "°°°BB[")

        Exp = Replace(Exp, "CMF[", "°°CMF[")
        Exp = Replace(Exp, "CHAIKINMF[", "°°CMF[")

        Exp = Replace(Exp, "CVO[", "°°CVO[")
        Exp = Replace(Exp, "CHAIKINVOSC[", "°°CVO[")

        Exp = Replace(Exp, "CMO[", "°°CMO[")
        Exp = Replace(Exp, "CHANDEMOSC[", "°°CMO[")

        Exp = Replace(Exp, "CCI[", "°°CCI[")
        Exp = Replace(Exp, "CCINDEX[", "°°CCI[")

        Exp = Replace(Exp, "CRS[", "°°CRS[")
        Exp = Replace(Exp, "CRSTRENGTH[", "°°CRS[")

        Exp = Replace(Exp, "DPO[", "°°DPO[")
        Exp = Replace(Exp, "DPOSC[", "°°DPO[")

        Exp = Replace(Exp, "DMS[", "°°DMS[")
        Exp = Replace(Exp, "DIRMOVSYS[", "°°DMS[")

        Exp = Replace(Exp, "EOM[", "°°EOM[")
        Exp = Replace(Exp, "EASEOFMOVE[", "°°EOM[")

        Exp = Replace(Exp, "FCB[", "°°FCB[")
        Exp = Replace(Exp, "FRACTALCBAND[", "°°FCB[")

        Exp = Replace(Exp, "FCO[", "°°FCO[")
        Exp = Replace(Exp, "FRACTALCOSC[", "°°FCO[")

        Exp = Replace(Exp, "HLB[", "°°HLB[")
        Exp = Replace(Exp, "HIGHLOWBANDS[", "°°HLB[")

        Exp = Replace(Exp, "HML[", "°°HML[")
        Exp = Replace(Exp, "HIGHMINUSLOW[", "°°HML[")

        Exp = Replace(Exp, "HVI[", "°°HVI[")
        Exp = Replace(Exp, "HVINDEX[", "°°HVI[")

        Exp = Replace(Exp, "LRG[", "°°LRG[")
        Exp = Replace(Exp, "LINEARREGR[", "°°LRG[")

        Exp = Replace(Exp, "MACD[", "°MACD[")

        Exp = Replace(Exp, "SMI[", "°°SMI[")

        Exp = Replace(Exp, "MSS[", "°°°MI[")
        Exp = Replace(Exp, "MASSINDEX[", "°°°MI[")

        Exp = Replace(Exp, "MOM[", "°°°MO[")
        Exp = Replace(Exp, "MOMENTUMOSC[", "°°°MO[")

        Exp = Replace(Exp, "MFI[", "°°MFI[")
        Exp = Replace(Exp, "MFINDEX[", "°°MFI[")

        Exp = Replace(Exp, "MA[", "°°°MA[")
        Exp = Replace(Exp, "MOVINGAVRG[", "°°°MA[")

        Exp = Replace(Exp, "MAE[", "°°MAE[")
        Exp = Replace(Exp, "MOVAVRGENV[", "°°MAE[")

        Exp = Replace(Exp, "NVI[", "°°NVI[")
        Exp = Replace(Exp, "NVINDEX[", "°°NVI[")

        Exp = Replace(Exp, "OBV[", "°°OBV[")
        Exp = Replace(Exp, "ONBALVOLUME[", "°°OBV[")

        Exp = Replace(Exp, "PSAR[", "°PSAR[")
        Exp = Replace(Exp, "PARABLCSAR[", "°PSAR[")

        Exp = Replace(Exp, "PVI[", "°°PVI[")
        Exp = Replace(Exp, "PVINDEX[", "°°PVI[")

        Exp = Replace(Exp, "PVT[", "°°PVT[")
        Exp = Replace(Exp, "PVTREND[", "°°PVT[")

        ' PRO[ must be rewritten before RO[, or RO[ would match inside it and leave "P°°°RO[".
        Exp = Replace(Exp, "PRO[", "°°°PO[")
        Exp = Replace(Exp, "PRICEOSC[", "°°°PO[")

        Exp = Replace(Exp, "PROC[", "°PROC[")
        Exp = Replace(Exp, "PRICEROC[", "°PROC[")

        Exp = Replace(Exp, "RO[", "°°°RO[")
        Exp = Replace(Exp, "RAINBOWOSC[", "°°°RO[")

        Exp = Replace(Exp, "RSI[", "°RSI_[")
        Exp = Replace(Exp, "RSINDEX[", "°RSI_[")

        Exp = Replace(Exp, "SD[", "°°°SD[")
        Exp = Replace(Exp, "STDDEV[", "°°°SD[")

        Exp = Replace(Exp, "SMINDEX[", "°°SMI[")

        Exp = Replace(Exp, "SO[", "°°°SO[")
        Exp = Replace(Exp, "STOCHOSC[", "°°°SO[")

        Exp = Replace(Exp, "SWI[", "°°°SI[")
        Exp = Replace(Exp, "SWINDEX[", "°°°SI[")

        Exp = Replace(Exp, "TVI[", "°°TVI[")
        Exp = Replace(Exp, "TVINDEX[", "°°TVI[")

        Exp = Replace(Exp, "TRIX[", "°TRIX[")

        Exp = Replace(Exp, "TP[", "°°°TP[")
        Exp = Replace(Exp, "TYPICALPRC[", "°°°TP[")

        Exp = Replace(Exp, "UO[", "°°°UO[")
        Exp = Replace(Exp, "ULTIMATEOSC[", "°°°UO[")

        Exp = Replace(Exp, "VHF[", "°°VHF[")
        Exp = Replace(Exp, "VHFILTER[", "°°VHF[")

        Exp = Replace(Exp, "VID[", "°°VMA[")
        Exp = Replace(Exp, "VIDYAMOVAVRG[", "°°VMA[")

        Exp = Replace(Exp, "VOL[", "°°°VO[")
        Exp = Replace(Exp, "VOLUMEOSC[", "°°°VO[")

        Exp = Replace(Exp, "VROC[", "°VROC[")
        Exp = Replace(Exp, "VOLUMEROC[", "°VROC[")

        Exp = Replace(Exp, "WC[", "°°°WC[")
        Exp = Replace(Exp, "WCLOSE[", "°°°WC[")

        Exp = Replace(Exp, "WWS[", "°°WWS[")
        Exp = Replace(Exp, "WWSMOOTHING[", "°°WWS[")

        Exp = Replace(Exp, "WPR[", "°°WPR[")
        Exp = Replace(Exp, "WILLPERR[", "°°WPR[")

        Exp = Replace(Exp, "WAD[", "°°WAD[")
        Exp = Replace(Exp, "WILLAD[", "°°WAD[")

        Exp = Replace(Exp, "XOVR[", "°XOVR[")
        Exp = Replace(Exp, "CROSSOVER[", "°XOVR[")


        Exp = Replace(Exp, "IF[", "°°°IF[")
        Exp = Replace(Exp, "GAP[", "°°GAP[")

        Exp = Replace(Exp, "BVAL[", "°BREF[")

        Exp = Replace(Exp, "BACKVALUE[", "°BREF[")

        Exp = Replace(Exp, "HIGHEST[", "°HGIH[")

        Exp = Replace(Exp, "LOWEST[", "°°WOL[")

        Exp = Replace(Exp, "DTS[", "°°DTS[")
        Exp = Replace(Exp, "DATESINCE[", "°°DTS[")

        Exp = Replace(Exp, "PRDS[", "°°PDS[")
        Exp = Replace(Exp, "PERIODSINCE[", "°°PDS[")

        Exp = Replace(Exp, "SUM[", "°°SUM[")
        Exp = Replace(Exp, "SUMMATION[", "°°SUM[")

        Exp = Replace(Exp, "MAX[", "°°MAX[")
        Exp = Replace(Exp, "MAXIMUM[", "°°MAX[")

        Exp = Replace(Exp, "MIN[", "°°MIN[")
        Exp = Replace(Exp, "MINIMUM[", "°°MIN[")

        Exp = Replace(Exp, "CHK[", "°°CHK[")
        Exp = Replace(Exp, "CHECKPERIOD[", "°°CHK[")

        Exp = Replace(Exp, "MORNINGSTAR[", "C°°MS[")

        Exp = Replace(Exp, "EVENINGSTAR[", "C°°ES[")

        Exp = Replace(Exp, "PIERCINGLINE[", "C°°PL[")

        Exp = Replace(Exp, "HANGINGMAN[", "C°°HM[")

        Exp = Replace(Exp, "DARKCLOUDCOVER[", "C°°DC[")

        Exp = Replace(Exp, "SHOOTINGSTAR[", "C°°SS[")

        Exp = Replace(Exp, "SPINNINGTOP[", "C°°ST[")

        Exp = Replace(Exp, "BULLISHENGULF[", "C°BLE[")

        Exp = Replace(Exp, "BEARISHENGULF[", "C°BRE[")

        Exp = Replace(Exp, "BULLISHDOJISTAR[", "C°BLD[")

        Exp = Replace(Exp, "BEARISHDOJISTAR[", "C°BRD[")

        Return Exp

    End Function

    Public Function VarName(ByVal Exp As String) As String

        'RETURNS AN ARRAY TO EVALUATE AS A VARIALBLE E.G. TO BE USED
        'IN OTHER FUNCTIONS

        Dim VName As String

        Dim S1 As Object
        Dim S2 As Object
        Dim sPeriod As String


        ' Exp is laid out as a six-character prefix, the variable name, "÷", its definition, ";"
        ' and the rest, so the name starts at character 7. Example: "°°ARR[V÷C;V*2]" gives S1 = 8,
        ' VName = "V", S2 = 10. Exp must hold a "÷" and a later ";", or the Mid lengths go
        ' negative.
        S1 = InStr(1, Exp, "÷", vbBinaryCompare)
        VName = Mid(Exp, 7, (S1 - 7))
        S2 = InStr(1, Exp, ";", vbBinaryCompare)

        ' The length S2 - S1 - 1 takes only the text between "÷" and ";" ("C" in the example). The
        ' Remove that follows drops characters 7 through S2, leaving "°°ARR[V*2]".
        sPeriod = Mid(Exp, S1 + 1, (S2 - 1) - (S1 - 1) - 1)

        'RESET EXPRESSION FOR NEXT EVALUTOR

        Exp = Exp.Remove(6, S2 - 7 + 1)

        'PARSE AND EVALUATE EXPRESSION

        ReturnArray = Nothing
        ' Both results are cleared before Parse so a value left by an earlier evaluation is not
        ' stored for this variable.
        ErrorFoundInExpression = False

        'MAKE SURE TO GET TO FINAL ~ ONLY..NOT INBETWEEN PARENTHESIS

        'PURPOSE OF PRIVATE FUNCTION BELOW IS TO COVER ANY VAIRABLE DEFINITIONS WITHIN
        'THE EXPRESSION..E.G..THINGS LIKE...BACKVALUE[O[0]...FOR THIS...WE HAVE TO
        'EVALUATE THE EXPRESSION INSIDE FIRST AND EVALUATE IT
        'AS AN ARRAY...OR...OPERATE...WHICH IS WHAT I CHOSE TO LET IT DO...
        'ONCE THE INTERNAL BRACKETS ARE EVALUATED...AND...WE PUSH IT
        'INTO A LOCAL ARRAY AND CALL IT ARR[LOCALARRAYNUMBERFIRST]...EXPANDING
        'LOCALARRAYNUMBER+1 AS WE ARE PROCESSING...AND THAT WAY WE CAN ACCESS THEM
        'FASTER BY MANIPULATING ARRAY INTEGER...THEN...WHEN EVALUATION IS DONE...

        Parse("°°ARR[" & Trim$(sPeriod) & "]")

        ' The slot number is taken even when the definition fails, so every variable keeps its own
        ' slot. ARR is not resized here; it must already reach index ARRNumber.
        ARRNumber += 1

        If ErrorFoundInExpression Then

            ARR(ARRNumber) = Nothing

        Else

            ARR(ARRNumber) = ReturnArray

        End If

        'MUST EVALUATE INNER (...) FIRST BEFORE EVALUATING WHOLE EXPRESSION...
        'NOTE: ( FIELD FROM PARSE WILL NOT TAKE '(' OR ')') WILL ONLY TAKE '[' ']'...
        'SO...I USE ( ) AS = BUT EVALUATE THEM AS [ ] BECAUSE OF THIS DIFFERENCE
        'WHICH ALLOWS ME TO EVALUATE EXPRESSION PROPERLY USING PARSE()...BUT,
        'TELLS EVALUATE FUNCTION TO EVLAUTE THEN AS ( )...IT IS JUST A RENAME...
        'NOW...FIGURE OUT ..IF INNER BRACKETS EXISTS

        Dim I() As String
        Dim X, N As Integer
        Dim Temp As String
        Dim InnerFound As Boolean
        Dim iC As Integer

        InnerFound = False
        iC = 0

        If InStr(1, Exp, "¨", vbBinaryCompare) <> 0 Then

            ReDim I(500)

StartOver:

            ' Each pair of "¨" marks an inner section. It is saved and swapped for "¯n¯" so the
            ' name replacement below leaves it untouched. An unmatched "¨" leaves N = 0 and a
            ' negative length. Replacing only the first match is enough, because Temp begins at
            ' the first "¨" still in Exp.
            X = InStr(1, Exp, "¨", vbBinaryCompare)
            N = InStr(X + 1, Exp, "¨", vbBinaryCompare)

            Temp = Mid(Exp, X, N - X + 1)

            'SAVE IT

            iC += 1

            I(iC) = Temp

            'REPLACE IT

            Exp = Replace(Exp, Temp, "¯" & CStr(iC) & "¯", 1, 1, vbBinaryCompare)

            'IF MORE LEFT..GET NEXT AND SAVE IT

            If InStr(1, Exp, "¨", vbBinaryCompare) <> 0 Then GoTo StartOver

            InnerFound = True

        End If

        'NOW...REMOVE SURROUNDING ARRAY SECTION AS I WILL EVALUATE THEM LATER ONE...
        'VarName On To Expression

        Exp = Mid(Exp, 6, Len(Exp) - 5)

        'REPLACE FOUND VARNAME IN EXPRESSION WITH [i]...IT GOT PUT IN EXPRESSION ABOVE
        'AS PART OF MY INITIAL EXPRESSION...I JUST NEED TO FIND EACH...REPLACE IT...
        'AND...I ALREADY HAVE AN ARRAY FOR THEM...VAR=...

        'REPLACE

        Exp = Replace(Exp, VName, "!" & CStr(ARRNumber) & "!", 1, -1, vbTextCompare)

        'IF VARIABLES ARE IN EXPRESSION...BE SURE TO REFRESH THEM NOW...
        'TO EVALUATE EXPRESSION PROPERLY...

        If InnerFound Then

            ' Inside restored sections only the braced form {name} gets rewritten below. Elsewhere
            ' every occurrence of the name, in any case, has already become !n!.
            iC = 1

            Do Until I(iC) Is Nothing

                ' The "¯" on both sides keep marker 1 from matching inside marker 10. Restoring
                ' stops at the first empty entry or after 500.
                Exp = Replace(Exp, "¯" & CStr(iC) & "¯", I(iC), 1, -1, vbBinaryCompare)
                iC += 1
                If iC > 500 Then Exit Do

            Loop

        End If

        'HERE I NOW REFERENCE AN ARR[] TO GET THE CORRECT VERSION NO MATTER HOW
        'MANY TIMES IT IS CALLED IN THE EQUATION..ABOVE IT IS WHATEVER IT IS IN
        'SPOT AS[scr] (PARSED VAR) AND NOW IT IS WHATEVER IN SPOT ARR[0] (ARRAY POSITION)
        'BASICALLY USING IMPLIED WITH (SIMILAR TO VB6 ($ or %)) AND CONVERTING
        'CONSTANT TO VARIABLE FOR SPEED (SCR AND 0)


        Exp = Replace(Exp, "{" & VName & "}", "{!" & CStr(ARRNumber) & "!}", 1, -1, vbTextCompare)

        ' The five-character prefix was dropped so the name replacement could not alter it. It is
        ' put back so Exp again starts with "°°ARR[" for a nested call.
        Exp = "°°ARR" & Exp

        'Replace orginal VAR with is correct ARR slot.ARR[ARNumber]
        'ONLY DO IF TRUE..OTHERWIES..DON'T AND STOP ANOTHER
        'ENHANCEMENT..REMEMBER...YOU CAN NEST MULTIPLE VARNAME
        'BE SURE TO DO FOR THOSE ALSO....

        If InStr(1, Exp, "÷", vbBinaryCompare) > 0 Then

            ' A remaining "÷" means another definition follows. The recursive call gives it the
            ' next slot.
            Exp = VarName(Exp)

        End If
        'Return new statement in expression

        VarName = Exp


    End Function


End Module
