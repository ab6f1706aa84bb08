' Evaluates textual scan functions and returns each result as a TA_RecordSet. Every X function
' takes its arguments as one comma-separated string, which SplitDelimitedLine splits with the
' double quote as the quoting character. Pieces are matched to parameters by position and replace
' defaults set beforehand, and pieces beyond the expected count are ignored. CreateArray turns
' field expressions into record sets, and the module passes those to IIff, CrossOver, Gap, BRef,
' HighestVal, LowestVal or a TA_General method, most of them together with the shared ScanDB.
' Several functions read only the "Result" field of what CreateArray returns, so that field name
' is what links the two sides.
Option Strict Off
Option Explicit On
Module mdlScanModule2

    ''' <summary>
    ''' Takes three positional arguments (test, value-if-true, value-if-false), turns each into a
    ''' record set and lets IIff choose between the last two by the test. An argument left out stays
    ''' an empty string but is still passed to CreateArray.
    ''' </summary>
    Public Function XIF(ByVal PARAMTRS As String) As TA_RecordSet
        Dim iFLDTest As String = ""
        Dim iFLDTrue As String = ""
        Dim iFLDFalse As String = ""
        Dim tmpPARAM As String
        Dim colParams As Collection
        Dim clsObj As MySection
        Dim objOscillator As New TA_Oscillator
        Dim TestRS As TA_RecordSet

        tmpPARAM = PARAMTRS
        colParams = SplitDelimitedLine(tmpPARAM, ",", Chr(34))

        For iParam = 1 To colParams.Count
            ' The Collection is 1-based, so iParam doubles as the argument position, and Option
            ' Strict Off allows its Object item to be assigned to a MySection without a cast.
            clsObj = colParams(iParam)
            Select Case iParam
                Case 1
                    iFLDTest = clsObj.Section
                Case 2
                    iFLDTrue = clsObj.Section
                Case 3
                    iFLDFalse = clsObj.Section
            End Select
        Next iParam

        TestRS = CreateArray(iFLDTest)

        XIF = IIff(ScanDB, TestRS, CreateArray(iFLDTrue), CreateArray(iFLDFalse))
    End Function

    ''' <summary>
    ''' Takes the arguments crossover type, first series, second series and an optional day-check
    ''' series. For example, "U,CLOSE,OPEN,3" gives an Upward crossing of CLOSE over OPEN with
    ''' DayChk built from "3".
    ''' </summary>
    Public Function XOV(ByVal PARAMTRS As String) As TA_RecordSet
        Dim tmpPARAM As String
        Dim curOVType As String = ""
        Dim curRS1FLD As String = ""
        Dim curRS2FLD As String = ""
        Dim curDaysFLD As String = ""

        Dim colParams As Collection
        Dim clsObj As MySection

        Dim RS1 As TA_RecordSet
        Dim RS2 As TA_RecordSet
        Dim tmpRS As TA_RecordSet
        Dim DayChk As TA_RecordSet

        '{ Types: 
        '      Upward  |"U"  
        '      Downward|"D"  
        '}

        tmpPARAM = PARAMTRS

        colParams = SplitDelimitedLine(tmpPARAM, ",", Chr(34))

        For iParam = 1 To colParams.Count
            clsObj = colParams(iParam)
            Select Case iParam
                Case 1
                    curOVType = clsObj.Section
                Case 2
                    curRS1FLD = clsObj.Section
                Case 3
                    curRS2FLD = clsObj.Section
                Case 4
                    curDaysFLD = clsObj.Section
            End Select
        Next iParam

        RS1 = CreateArray(curRS1FLD)
        RS2 = CreateArray(curRS2FLD)
        DayChk = CreateArray(curDaysFLD)

        'compute scan
        Dim curOVtype1 As String = ""
        ' The match is case-sensitive, so "u" or "upward" matches neither case and leaves
        ' curOVtype1 empty for CrossOver.
        Select Case curOVType
            Case "U", "Upward"
                curOVtype1 = "Upward"
            Case "D", "Downward"
                curOVtype1 = "Downward"
        End Select

        ' DayChk is always built, but CrossOver receives it only when a fourth argument was given;
        ' otherwise it receives Nothing.
        If curDaysFLD = "" Then
            tmpRS = CrossOver(ScanDB, curOVtype1, RS1, RS2, Nothing)
        Else
            tmpRS = CrossOver(ScanDB, curOVtype1, RS1, RS2, DayChk)
        End If
        'return scan
        Return tmpRS
    End Function

    ''' <summary>
    ''' Takes only the gap direction, and with no argument it defaults to "U". The short forms here
    ''' are "Up" and "Down", not the "Upward" and "Downward" that XOV accepts, and the match is
    ''' case-sensitive.
    ''' </summary>
    Public Function XGAP(Optional ByVal PARAMTRS As String = "U") As TA_RecordSet
        Dim iGapType As String = ""
        Dim tmpPARAM As String

        '{ Types: 
        '      Up            |"U"	
        '      Down          |"D"
        '}
        tmpPARAM = PARAMTRS
        Select Case tmpPARAM
            Case "U", "Up"
                iGapType = "Upward"
            Case "D", "Down"
                iGapType = "Downward"
        End Select

        ' The gap is computed from ScanrsOHLCV, the price bars, rather than from a field
        ' expression parsed out of the arguments.
        XGAP = Gap(ScanDB, ScanrsOHLCV, iGapType)
    End Function

    ''' <summary>
    ''' Takes a field expression and a bar offset, which default to CLOSE and "1". Passing Nothing
    ''' keeps both defaults, and "HIGH" alone gives HIGH with offset 1. The offset stays a string
    ''' when it reaches BRef.
    ''' </summary>
    Public Function XBREF(ByVal PARAMTRS As String) As TA_RecordSet
        Dim FLD As String = "CLOSE"
        Dim PERD As String = "1"
        Dim iFLD As TA_RecordSet
        Dim curBARS As TA_RecordSet

        If PARAMTRS Is Nothing Then
        Else
            Dim tmpPARAM As String
            Dim colParams As Collection
            Dim clsObj As MySection

            tmpPARAM = PARAMTRS
            colParams = SplitDelimitedLine(tmpPARAM, ",", Chr(34))

            For iParam = 1 To colParams.Count
                clsObj = colParams(iParam)
                Select Case iParam
                    Case 1
                        FLD = clsObj.Section
                    Case 2
                        PERD = clsObj.Section
                End Select
            Next iParam
        End If

        iFLD = CreateArray(FLD)

        XBREF = BRef(ScanDB, iFLD, PERD)
    End Function

    ''' <summary>
    ''' The argument order is return type first, then field, then bar count, with the defaults
    ''' VALUE, CLOSE and 14. For example, "p,HIGH,20" looks for the highest HIGH over "20" bars and
    ''' asks for the result as a PERIOD.
    ''' </summary>
    Public Function XHIGHEST(ByVal PARAMTRS As String) As TA_RecordSet
        Dim FIELD As TA_Field
        Dim TYPE As String = "CLOSE"
        Dim iFLD As TA_RecordSet
        Dim NoB As String = "14"
        Dim RETURN_TYPE As String = "VALUE"
        Dim curHighest As TA_RecordSet
        Dim tmpPARAM As String
        Dim colParams As Collection
        Dim clsObj As MySection
        Dim objGeneric As New TA_General
        '{ Types: 
        '      Date    |"D"  
        '      Period  |"P"  
        '      Value   |"V"
        '}

        If PARAMTRS Is Nothing Then

        Else
            tmpPARAM = PARAMTRS
            colParams = SplitDelimitedLine(tmpPARAM, ",", Chr(34))

            For iParam = 1 To colParams.Count
                clsObj = colParams(iParam)
                Select Case iParam
                    Case 1
                        RETURN_TYPE = clsObj.Section
                    Case 2
                        TYPE = clsObj.Section
                    Case 3
                        NoB = clsObj.Section
                End Select
            Next iParam
        End If

        iFLD = CreateArray(TYPE)
        ' Only the "Result" column of the built record set is handed on to HighestVal.
        FIELD = iFLD.getField("Result")
        'return hi
        Select Case RETURN_TYPE.ToUpper
            Case "V", "VALUE"
                RETURN_TYPE = "VALUE"
            Case "P", "PERIOD"
                RETURN_TYPE = "PERIOD"
            Case "D", "DATE"
                RETURN_TYPE = "DATE"
        End Select
        curHighest = HighestVal(ScanDB, FIELD, NoB, RETURN_TYPE)
        Return curHighest
    End Function
    ''' <summary>
    ''' Parses its arguments exactly as XHIGHEST does (return type, field, bar count with the same
    ''' defaults) but sends them to LowestVal.
    ''' </summary>
    Public Function XLOWEST(ByVal PARAMTRS As String) As TA_RecordSet
        Dim FIELD As TA_Field
        Dim TYPE As String = "CLOSE"
        Dim iFLD As TA_RecordSet
        Dim NoB As String = "14"
        Dim RETURN_TYPE As String = "VALUE"
        Dim curHighest As TA_RecordSet
        Dim tmpPARAM As String
        Dim colParams As Collection
        Dim clsObj As MySection
        Dim objGeneric As New TA_General
        '{ Types: 
        '      Date    |"D"  
        '      Period  |"P"  
        '      Value   |"V"
        '}

        If PARAMTRS Is Nothing Then

        Else
            tmpPARAM = PARAMTRS
            colParams = SplitDelimitedLine(tmpPARAM, ",", Chr(34))

            For iParam = 1 To colParams.Count
                clsObj = colParams(iParam)
                Select Case iParam
                    Case 1
                        RETURN_TYPE = clsObj.Section
                    Case 2
                        TYPE = clsObj.Section
                    Case 3
                        NoB = clsObj.Section
                End Select
            Next iParam
        End If

        iFLD = CreateArray(TYPE)
        FIELD = iFLD.getField("Result")
        'return hi
        Select Case RETURN_TYPE.ToUpper
            Case "V", "VALUE"
                RETURN_TYPE = "VALUE"
            Case "P", "PERIOD"
                RETURN_TYPE = "PERIOD"
            Case "D", "DATE"
                RETURN_TYPE = "DATE"
        End Select
        curHighest = LowestVal(ScanDB, FIELD, NoB, RETURN_TYPE)
        Return curHighest
    End Function
    ''' <summary>
    ''' The whole argument string is a single field expression and is not split, so a comma in it
    ''' reaches CreateArray unparsed. ScanDB is not passed here.
    ''' </summary>
    Public Function XBARSINCEPERIOD(ByVal FLD As String) As TA_RecordSet
        Dim objGeneric As New TA_General
        Dim FIELD As TA_Field
        Dim iFLD As TA_RecordSet
        iFLD = CreateArray(FLD)
        FIELD = iFLD.getField("Result")
        XBARSINCEPERIOD = objGeneric.BarSincePeriod(FIELD)
    End Function
    ''' <summary>
    ''' Mirrors XBARSINCEPERIOD except that it calls BarSinceDateA, and it likewise passes no
    ''' ScanDB.
    ''' </summary>
    Public Function XBARSINCEDATE(ByVal FLD As String) As TA_RecordSet
        Dim objGeneric As New TA_General
        Dim FIELD As TA_Field
        Dim iFLD As TA_RecordSet
        iFLD = CreateArray(FLD)
        FIELD = iFLD.getField("Result")
        XBARSINCEDATE = objGeneric.BarSinceDateA(FIELD)
    End Function

    ''' <summary>
    ''' Both arguments (field and period) default to empty strings. PERD must therefore be supplied
    ''' as numeric text.
    ''' </summary>
    Public Function XSUM(ByVal PARAMTRS As String) As TA_RecordSet
        Dim objGeneric As New TA_General
        Dim tmpPARAMTRS As String
        Dim colParams As Collection
        Dim classObj As MySection
        Dim FLD As String = ""
        Dim PERD As String = ""
        Dim iFLD As TA_RecordSet
        Dim FIELD As TA_Field

        'XSUM(close,15)
        'close: field
        '15   : period

        If PARAMTRS Is Nothing Then
        Else
            tmpPARAMTRS = PARAMTRS
            colParams = SplitDelimitedLine(tmpPARAMTRS, ",", Chr(34))

            For ParamCount = 1 To colParams.Count
                classObj = colParams(ParamCount)
                Select Case ParamCount
                    Case 1
                        FLD = classObj.Section
                    Case 2
                        PERD = classObj.Section
                End Select
            Next ParamCount
        End If

        iFLD = CreateArray(FLD)
        FIELD = iFLD.getField("Result")
        ' CInt throws InvalidCastException on the empty default or on non-numeric text, and it
        ' rounds fractional text to even, so "15.5" becomes 16.
        XSUM = objGeneric.Summation(ScanDB, FIELD, CInt(PERD))
    End Function
    ''' <summary>
    ''' Takes two operands, each a field expression or a number. Both are built with CreateArray,
    ''' and their "Result" fields go to TA_General.Maximum with ScanDB.
    ''' </summary>
    Public Function XMAX(ByVal PARAMTRS As String) As TA_RecordSet

        Dim FLD1 As String = ""
        Dim FLD2 As String = ""

        Dim RS1 As TA_RecordSet
        Dim RS2 As TA_RecordSet

        Dim Field1 As TA_Field
        Dim Field2 As TA_Field
        Dim objGeneric As New TA_General

        Dim tmpPARAM As String
        Dim colParams As Collection
        Dim clsObj As MySection

        '{params: 
        ' 1. FieldA|Number  
        ' 2. FieldB|Number
        '}

        tmpPARAM = PARAMTRS

        colParams = SplitDelimitedLine(tmpPARAM, ",", Chr(34))

        '/* Get Parameters */
        For iParam = 1 To colParams.Count()
            clsObj = colParams(iParam)
            Select Case iParam
                Case 1
                    FLD1 = clsObj.Section
                Case 2
                    FLD2 = clsObj.Section
            End Select
        Next iParam

        ' Each operand is built separately, so a missing second argument still reaches CreateArray
        ' as an empty string.
        RS1 = CreateArray(FLD1)
        RS2 = CreateArray(FLD2)
        Field1 = RS1.getField("Result")
        Field2 = RS2.getField("Result")

        XMAX = objGeneric.Maximum(ScanDB, Field1, Field2)
    End Function

    ''' <summary>
    ''' Parses and builds its operands the same way as XMAX, but combines them with
    ''' TA_General.Minimum.
    ''' </summary>
    Public Function XMIN(ByVal PARAMTRS As String) As TA_RecordSet
        Dim FLD1 As String = ""
        Dim FLD2 As String = ""
        Dim RS1 As TA_RecordSet
        Dim RS2 As TA_RecordSet
        Dim Field1 As TA_Field
        Dim Field2 As TA_Field
        Dim objGeneric As New TA_General
        Dim tmpPARAM As String
        Dim colParams As Collection
        Dim clsObj As MySection

        '{params: 
        ' 1. FieldA|Number  
        ' 2. FieldB|Number
        '}

        tmpPARAM = PARAMTRS

        colParams = SplitDelimitedLine(tmpPARAM, ",", Chr(34))

        '/* Get Parameters */
        For iParam = 1 To colParams.Count()
            clsObj = colParams(iParam)
            Select Case iParam
                Case 1
                    FLD1 = clsObj.Section
                Case 2
                    FLD2 = clsObj.Section
            End Select
        Next iParam

        RS1 = CreateArray(FLD1)
        RS2 = CreateArray(FLD2)
        Field1 = RS1.getField("Result")
        Field2 = RS2.getField("Result")

        XMIN = objGeneric.Minimum(ScanDB, Field1, Field2)
    End Function

    ''' <summary>
    ''' Parses the same field-and-period pair as XSUM and passes them to CheckForPeriod. A missing
    ''' or non-numeric period again makes CInt throw before CheckForPeriod is ever called.
    ''' </summary>
    Public Function XCHK(ByVal PARAMTRS As String) As TA_RecordSet
        Dim objGeneric As New TA_General
        Dim tmpPARAMTRS As String
        Dim colParams As Collection
        Dim classObj As MySection
        Dim FLD As String = ""
        Dim PERD As String = ""
        Dim iFLD As TA_RecordSet
        Dim FIELD As TA_Field

        'XCHK(close,15)
        'close: field
        '15   : period

        If PARAMTRS Is Nothing Then
        Else
            tmpPARAMTRS = PARAMTRS
            colParams = SplitDelimitedLine(tmpPARAMTRS, ",", Chr(34))

            For ParamCount = 1 To colParams.Count
                classObj = colParams(ParamCount)
                Select Case ParamCount
                    Case 1
                        FLD = classObj.Section
                    Case 2
                        PERD = classObj.Section
                End Select
            Next ParamCount
        End If

        iFLD = CreateArray(FLD)
        FIELD = iFLD.getField("Result")
        XCHK = objGeneric.CheckForPeriod(ScanDB, FIELD, CInt(PERD))
    End Function
End Module
