Partial Module mdlEvaluate
    ''' <summary>
    ''' Returns Exp as it is; the value only passes through B.
    ''' </summary>
    Public Function RemSpaces(ByVal Exp As String) As String
        Dim B As String
        B = Exp
        RemSpaces = B
    End Function
    '------------------------------------------------------
	Public Sub IsValid(ByVal Exp As String)
        ' Walks Exp one character at a time and raises error vbObjectError + 555 at the first
        ' sequence it rejects. There is no handler here, so the error reaches the caller. Brackets
        ' and the operators * / + - ^ | always pass, except "|" directly followed by another "|".
        Dim I As Integer
        Dim C As String
        Dim Tmp As String
        Dim NUMERIC As Boolean = True
        For I = 1 To Len(Exp)
            C = Mid(Exp, I, 1)
            Select Case C
                Case "[", "]", "(", ")", "*", "/", "+", "-", "^", "|"
                    If C = "|" Then
                        ' Mid past the end returns a shorter string, so a "|" as the last
                        ' character gives "|" alone and passes.
                        Tmp = Mid(Exp, I, 2)
                        If Tmp = "||" Then
                            Err.Raise(vbObjectError + 555, "mdlParse", "Specified Text Sequence Not Allowed")
                        End If
                    End If
                Case Else
                    ' Any other character is judged alone. A digit is checked against the
                    ' character after it. Anything IsNumeric rejects must lie inside one of the
                    ' names tan, cos, sin or atn.
                    Select Case IsNumeric(Mid(Exp, I, 1))
                        Case False
                            Select Case I
                                Case 1
                                    ' At position 1, the first three characters must be one of the
                                    ' four names. So "x" or "log[2]" fails and "sin[1]" passes; no
                                    ' "[" is required here.
                                    Tmp = Mid(Exp, I, 3)
                                    If Tmp <> "tan" And Tmp <> "cos" And Tmp <> "sin" And Tmp <> "atn" Then Err.Raise(vbObjectError + 555, "mdlParse", "Specified Text Sequence Not Allowed")
                                Case 2
                                    ' At position 2, the same three characters starting at 1 are
                                    ' tested. The character must therefore belong to a name that
                                    ' opens the expression.
                                    Tmp = Mid(Exp, I - 1, 3)
                                    If Tmp <> "tan" And Tmp <> "cos" And Tmp <> "sin" And Tmp <> "atn" Then Err.Raise(vbObjectError + 555, "mdlParse", "Specified Text Sequence Not Allowed")
                                Case Is > 2
                                    ' Further in, the six characters starting two before this one
                                    ' must contain a name followed by "[". For "1+cos[2]", the "s"
                                    ' at position 5 sees "cos[2]" and passes; "cos" without "["
                                    ' fails.
                                    Tmp = Mid(Exp, I - 2, 6)
                                    If InStr(1, Tmp, "cos[", CompareMethod.Binary) = 0 And InStr(1, Tmp, "sin[", CompareMethod.Binary) = 0 And InStr(1, Tmp, "tan[", CompareMethod.Binary) = 0 And InStr(1, Tmp, "atn[", CompareMethod.Binary) = 0 Then Err.Raise(vbObjectError + 555, "mdlParse", "Specified Text Sequence Not Allowed")
                            End Select
                        ' NUMERIC is always True, so this branch handles the characters IsNumeric
                        ' accepts. A digit may not be followed directly by "[", "(", "s", "c", "t"
                        ' or "a", so "2(" and "2sin[" both fail.
                        Case NUMERIC
                            Tmp = Mid(Exp, I, 2)
                            If InStr(1, Tmp, "[", CompareMethod.Binary) > 0 Or InStr(1, Tmp, "(", CompareMethod.Binary) > 0 Or InStr(1, Tmp, "s", CompareMethod.Binary) > 0 Or InStr(1, Tmp, "c", CompareMethod.Binary) > 0 Or InStr(1, Tmp, "t", CompareMethod.Binary) > 0 Or InStr(1, Tmp, "a", CompareMethod.Binary) > 0 Then Err.Raise(vbObjectError + 555, "mdlParse", "Specified Text Sequence Not Allowed")
                    End Select
            End Select
        Next
    End Sub
    '------------------------------------------------------
    ''' <summary>Creates a TA_Column array from expression.</summary>
    ''' <param name="PARAMSTR">String containing the expression and its parameters.</param>
    ''' <returns>TA_Column array.</returns>
    ''' <remarks>Calls:Replace,RemPlusMinus,Parse.</remarks>
	Public Function CreateArray(ByVal PARAMSTR As String) As TA_RecordSet
		' Clean is the working copy for one record. It is reset from PARAMSTR at the start of
		' every pass, so no substitution carries over from the previous row.
		Dim Clean As String
        ' StrVal decides at the end of each pass whether Clean is stored as text or handed to
        ' Parse.
        Dim StrVal As Boolean
        Dim Row As Integer
        Dim ROWCOUNT As Integer
        Dim ResArray As TA_Field
        Dim CloseArray As TA_Field
        Dim OpenArray As TA_Field
		Dim LowArray As TA_Field
        Dim HighArray As TA_Field
        Dim VolumeArray As TA_Field
        ' NoteOfField holds whichever column field is being looked up. Its STRVAL note chooses
        ' between reading text and reading a number.
        Dim NoteOfField As TA_Field
        Dim TmpFld As TA_Field
        ' RecordX is the first record, both for the cursor and for the loop counter.
        Dim RecordX As Integer = 1
        Dim FN As String
        Dim ArrCol As TA_RecordSet
        Dim CntrFlds As Integer
        ' A missing formula is evaluated as "0" for every row.
        If PARAMSTR Is Nothing Then
            PARAMSTR = 0
        End If
        '------------------------------------------------------
        PARAMSTR = RemPlusMinus(PARAMSTR)
        ' ResArray collects one value per record, and ArrCol wraps it as the recordset this
        ' function returns.
        ResArray = New TA_Field
        ArrCol = New TA_RecordSet
        ' The five price fields are fetched once, before the loop, and then indexed by the cursor
        ' position on each pass.
        OpenArray = ScanrsOHLCV.getField("Open")
        HighArray = ScanrsOHLCV.getField("High")
        LowArray = ScanrsOHLCV.getField("Low")
        CloseArray = ScanrsOHLCV.getField("Close")
        VolumeArray = ScanrsOHLCV.getField("Volume")
        ' Only errors from here on are trapped, so a failing getField call above reaches the
        ' caller. After a trapped error the function returns Nothing, and ErrorFoundInExpression
        ' stays True until a caller resets it.
        On Error GoTo HandleErrorIsFound
        ' With a record count of 0 the loop below does not run, and the result field is added with
        ' no values set.
        ROWCOUNT = ScanDB.getRecordCount()
        ' The field is named "Result", the same name the column lookups below request with
        ' getField("Result").
        ResArray.initialize(ROWCOUNT, "Result")
        ScanDB.setPosition(RecordX)
        '-----------------------------------------
        Dim parval As Object
        ' Row only counts passes. Every read and write uses ScanDB.getPosition, so the cursor must
        ' start at record 1 and advance exactly once per pass.
        For Row = RecordX To ROWCOUNT
            StrVal = False
            Clean = PARAMSTR
            ' VarInString is not declared in this function. It is reset together with StrVal and
            ' Clean at the start of each pass, and read again after the references are resolved.
            VarInString = False
            ' A formula wrapped in ¨ is kept as text and its quotes are stripped. Column
            ' references must then be written in braces, such as {COL3}, and open, high, low,
            ' close and volume are not substituted.
            If PARAMSTR.StartsWith("¨") And PARAMSTR.EndsWith("¨") Then
                ' Drops the first and last character, so "¨abc¨" (length 5) gives Mid(…, 2, 3) =
                ' "abc". A lone "¨" gives a length of -1, which Mid rejects, and the handler runs.
                parval = Mid(PARAMSTR, 2, (Len(PARAMSTR) - 2))
                StrVal = True
                Clean = parval
                VarInString = True
            End If
            If VarInString = True Then
                ' Only the braced forms become CLMNn markers. A bare COL3 inside quoted text
                ' therefore stays as written.
                Clean = Replace(Clean, "{COL10}", "CLMN10", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COLUMN10}", "CLMN10", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COL1}", "CLMN1", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COLUMN1}", "CLMN1", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COL2}", "CLMN2", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COLUMN2}", "CLMN2", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COL3}", "CLMN3", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COLUMN3}", "CLMN3", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COL4}", "CLMN4", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COLUMN4}", "CLMN4", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COL5}", "CLMN5", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COLUMN5}", "CLMN5", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COL6}", "CLMN6", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COLUMN6}", "CLMN6", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COL7}", "CLMN7", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COLUMN7}", "CLMN7", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COL8}", "CLMN8", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COLUMN8}", "CLMN8", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COL9}", "CLMN9", , , CompareMethod.Text)
                Clean = Replace(Clean, "{COLUMN9}", "CLMN9", , , CompareMethod.Text)
            Else
                ' Matching is case-insensitive, so col3 and Column3 both become CLMN3. COLUMNn
                ' needs its own replacement because "COLUMN" never contains "COL" followed by a
                ' digit.
                Clean = Replace(Clean, "COL10", "CLMN10", , , CompareMethod.Text)
                Clean = Replace(Clean, "COLUMN10", "CLMN10", , , CompareMethod.Text)
                Clean = Replace(Clean, "COL1", "CLMN1", , , CompareMethod.Text)
                Clean = Replace(Clean, "COLUMN1", "CLMN1", , , CompareMethod.Text)
                Clean = Replace(Clean, "COL2", "CLMN2", , , CompareMethod.Text)
                Clean = Replace(Clean, "COLUMN2", "CLMN2", , , CompareMethod.Text)
                Clean = Replace(Clean, "COL3", "CLMN3", , , CompareMethod.Text)
                Clean = Replace(Clean, "COLUMN3", "CLMN3", , , CompareMethod.Text)
                Clean = Replace(Clean, "COL4", "CLMN4", , , CompareMethod.Text)
                Clean = Replace(Clean, "COLUMN4", "CLMN4", , , CompareMethod.Text)
                Clean = Replace(Clean, "COL5", "CLMN5", , , CompareMethod.Text)
                Clean = Replace(Clean, "COLUMN5", "CLMN5", , , CompareMethod.Text)
                Clean = Replace(Clean, "COL6", "CLMN6", , , CompareMethod.Text)
                Clean = Replace(Clean, "COLUMN6", "CLMN6", , , CompareMethod.Text)
                Clean = Replace(Clean, "COL7", "CLMN7", , , CompareMethod.Text)
                Clean = Replace(Clean, "COLUMN7", "CLMN7", , , CompareMethod.Text)
                Clean = Replace(Clean, "COL8", "CLMN8", , , CompareMethod.Text)
                Clean = Replace(Clean, "COLUMN8", "CLMN8", , , CompareMethod.Text)
                Clean = Replace(Clean, "COL9", "CLMN9", , , CompareMethod.Text)
                Clean = Replace(Clean, "COLUMN9", "CLMN9", , , CompareMethod.Text)
            End If
            '---------------------------------
            If ColArray(10) Is Nothing Then
                ' CLMN10 must be substituted before CLMN1. Replacing CLMN1 first would turn CLMN10
                ' into the column 1 value followed by 0; with 5 in column 1, that gives 50.
                Clean = Replace(Clean, "CLMN10", "0", , , CompareMethod.Text)
            Else
                NoteOfField = ColArray(10).getField("Result")
                If NoteOfField.getNote.getNote = "STRVAL" Then
                    ' A text value is wrapped in ¨ so the check after the reference loop treats
                    ' the row as text. If the stored text already carries ¨ quotes, they end up
                    ' doubled here, and the ¨¨ collapse after these lookups reduces them to one.
                    Clean = Replace(Clean, "CLMN10", String.Concat("¨", NoteOfField.getStrValue((ScanDB.getPosition())), "¨"), , , CompareMethod.Text)
                Else
                    ' The numeric value is converted to a string when it is passed as Replace's
                    ' replacement text.
                    Clean = Replace(Clean, "CLMN10", NoteOfField.getValue((ScanDB.getPosition())), , , CompareMethod.Text)
                End If
            End If
            ' A column that has not been computed counts as 0.
            If ColArray(1) Is Nothing Then
                Clean = Replace(Clean, "CLMN1", "0", , , CompareMethod.Text)
            Else
                NoteOfField = ColArray(1).getField("Result")
                If NoteOfField.getNote.getNote = "STRVAL" Then
                    Clean = Replace(Clean, "CLMN1", String.Concat("¨", NoteOfField.getStrValue((ScanDB.getPosition())), "¨"), , , CompareMethod.Text)
                Else
                    Clean = Replace(Clean, "CLMN1", NoteOfField.getValue((ScanDB.getPosition())), , , CompareMethod.Text)
                End If
            End If
            ' Columns 2 to 9 repeat the same lookup, each reading the row at the current cursor
            ' position.
            If ColArray(2) Is Nothing Then
                Clean = Replace(Clean, "CLMN2", "0", , , CompareMethod.Text)
            Else
                NoteOfField = ColArray(2).getField("Result")
                If NoteOfField.getNote.getNote = "STRVAL" Then
                    Clean = Replace(Clean, "CLMN2", String.Concat("¨", NoteOfField.getStrValue((ScanDB.getPosition())), "¨"), , , CompareMethod.Text)
                Else
                    Clean = Replace(Clean, "CLMN2", NoteOfField.getValue((ScanDB.getPosition())), , , CompareMethod.Text)
                End If
            End If
            If ColArray(3) Is Nothing Then
                Clean = Replace(Clean, "CLMN3", "0", , , CompareMethod.Text)
            Else
                NoteOfField = ColArray(3).getField("Result")
                If NoteOfField.getNote.getNote = "STRVAL" Then
                    Clean = Replace(Clean, "CLMN3", String.Concat("¨", NoteOfField.getStrValue((ScanDB.getPosition())), "¨"), , , CompareMethod.Text)
                Else
                    Clean = Replace(Clean, "CLMN3", NoteOfField.getValue((ScanDB.getPosition())), , , CompareMethod.Text)
                End If
            End If
            If ColArray(4) Is Nothing Then
                Clean = Replace(Clean, "CLMN4", "0", , , CompareMethod.Text)
            Else
                NoteOfField = ColArray(4).getField("Result")
                If NoteOfField.getNote.getNote = "STRVAL" Then
                    Clean = Replace(Clean, "CLMN4", String.Concat("¨", NoteOfField.getStrValue((ScanDB.getPosition())), "¨"), , , CompareMethod.Text)
                Else
                    Clean = Replace(Clean, "CLMN4", NoteOfField.getValue((ScanDB.getPosition())), , , CompareMethod.Text)
                End If
            End If
            If ColArray(5) Is Nothing Then
                Clean = Replace(Clean, "CLMN5", "0", , , CompareMethod.Text)
            Else
                NoteOfField = ColArray(5).getField("Result")
                If NoteOfField.getNote.getNote = "STRVAL" Then
                    Clean = Replace(Clean, "CLMN5", String.Concat("¨", NoteOfField.getStrValue((ScanDB.getPosition())), "¨"), , , CompareMethod.Text)
                Else
                    Clean = Replace(Clean, "CLMN5", NoteOfField.getValue((ScanDB.getPosition())), , , CompareMethod.Text)
                End If
            End If
            If ColArray(6) Is Nothing Then
                Clean = Replace(Clean, "CLMN6", "0", , , CompareMethod.Text)
            Else
                NoteOfField = ColArray(6).getField("Result")
                If NoteOfField.getNote.getNote = "STRVAL" Then
                    Clean = Replace(Clean, "CLMN6", String.Concat("¨", NoteOfField.getStrValue((ScanDB.getPosition())), "¨"), , , CompareMethod.Text)
                Else
                    Clean = Replace(Clean, "CLMN6", NoteOfField.getValue((ScanDB.getPosition())), , , CompareMethod.Text)
                End If
            End If
            If ColArray(7) Is Nothing Then
                Clean = Replace(Clean, "CLMN7", "0", , , CompareMethod.Text)
            Else
                NoteOfField = ColArray(7).getField("Result")
                If NoteOfField.getNote.getNote = "STRVAL" Then
                    Clean = Replace(Clean, "CLMN7", String.Concat("¨", NoteOfField.getStrValue((ScanDB.getPosition())), "¨"), , , CompareMethod.Text)
                Else
                    Clean = Replace(Clean, "CLMN7", NoteOfField.getValue((ScanDB.getPosition())), , , CompareMethod.Text)
                End If
            End If
            If ColArray(8) Is Nothing Then
                Clean = Replace(Clean, "CLMN8", "0", , , CompareMethod.Text)
            Else
                NoteOfField = ColArray(8).getField("Result")
                If NoteOfField.getNote.getNote = "STRVAL" Then
                    Clean = Replace(Clean, "CLMN8", String.Concat("¨", NoteOfField.getStrValue((ScanDB.getPosition())), "¨"), , , CompareMethod.Text)
                Else
                    Clean = Replace(Clean, "CLMN8", NoteOfField.getValue((ScanDB.getPosition())), , , CompareMethod.Text)
                End If
            End If
            If ColArray(9) Is Nothing Then
                Clean = Replace(Clean, "CLMN9", "0", , , CompareMethod.Text)
            Else
                NoteOfField = ColArray(9).getField("Result")
                If NoteOfField.getNote.getNote = "STRVAL" Then
                    Clean = Replace(Clean, "CLMN9", String.Concat("¨", NoteOfField.getStrValue((ScanDB.getPosition())), "¨"), , , CompareMethod.Text)
                Else
                    Clean = Replace(Clean, "CLMN9", NoteOfField.getValue((ScanDB.getPosition())), , , CompareMethod.Text)
                End If
            End If
            '------------------
            Clean = Replace(Clean, "¨¨", "¨", , , CompareMethod.Text)
            ' Only unquoted formulas receive price values. The names match in any letter case, so
            ' close is replaced by the current record's rounded close.
            If VarInString = False Then
                parval = 0
                ' Prices are rounded to 2 decimals and volume to 0, with no thousands separators,
                ' before insertion. For example, 101.256 becomes 101.26.
                parval = CDbl(FormatNumber(OpenArray.getValue((ScanDB.getPosition())), 2, TriState.True, TriState.False, TriState.False))
                Clean = Replace(Clean, "OPEN", parval, , , CompareMethod.Text)
                parval = CDbl(FormatNumber(HighArray.getValue((ScanDB.getPosition())), 2, TriState.True, TriState.False, TriState.False))
                Clean = Replace(Clean, "HIGH", parval, , , CompareMethod.Text)
                parval = CDbl(FormatNumber(LowArray.getValue((ScanDB.getPosition())), 2, TriState.True, TriState.False, TriState.False))
                Clean = Replace(Clean, "LOW", parval, , , CompareMethod.Text)
                parval = CDbl(FormatNumber(CloseArray.getValue((ScanDB.getPosition())), 2, TriState.True, TriState.False, TriState.False))
                Clean = Replace(Clean, "CLOSE", parval, , , CompareMethod.Text)
                ' Volume is rounded to 0 decimals, so 1234.6 is inserted as 1235.
                parval = CDbl(FormatNumber(VolumeArray.getValue((ScanDB.getPosition())), 0, TriState.True, TriState.False, TriState.False))
                Clean = Replace(Clean, "VOLUME", parval, , , CompareMethod.Text)
            End If
            '----------------
            Clean = Replace(Clean, "{!", "!", , , CompareMethod.Text)
            ' Together with the replacement above, a braced reference such as {!3!} becomes !3!,
            ' the form the loop below resolves.
            Clean = Replace(Clean, "!}", "!", , , CompareMethod.Text)
            '---------------
            Do While InStr(1, Clean, "!", CompareMethod.Binary) > 0
                ' Each pass resolves the first !n! reference. Replace then removes every copy of
                ' that reference, and the loop ends once no "!" remains in Clean.
                FN = GetArrayNumber(Clean)
                ' Renaming every field to "Result" lets getField("Result") find the value whatever
                ' the field was called.
                For CntrFlds = 1 To ARR(Val(FN)).getFieldCount
                    ARR(Val(FN)).renameField(ARR(Val(FN)).getName(CntrFlds), "Result")
                Next
                TmpFld = ARR(Val(FN)).getField("Result")
                If TmpFld.getNote.getNote = "STRVAL" Then
                    ' A text value is inserted without ¨ quotes, unlike the text columns
                    ' substituted above.
                    Clean = Replace(Clean, String.Concat("!", Trim(FN), "!"), TmpFld.getStrValue((ScanDB.getPosition())), , , CompareMethod.Binary)
                    StrVal = True
                Else
                    ' As a Decimal, a tiny value is written out in digits, not as "1.7E-05".
                    Clean = Replace(Clean, String.Concat("!", Trim(FN), "!"), CDec(TmpFld.getValue((ScanDB.getPosition()))), , , CompareMethod.Binary)
                    ' StrVal follows the last reference resolved. In "!1!+!2!" with entry 1 text
                    ' and entry 2 numeric, it ends False before the checks below.
                    StrVal = False
                End If
            Loop
            ' A quoted formula always yields text, whatever its references held.
            If VarInString = True Then
                StrVal = True
            End If
            '----------------
            If InStr(Clean, "¨", CompareMethod.Text) > 0 Then
                ' Any ¨ still in Clean marks the row as text. When an = or ± comparison is
                ' present, the row goes to Parse instead, so ¨A¨=¨B¨ is evaluated rather than
                ' stored as text.
                StrVal = True
                If InStr(Clean, "=", CompareMethod.Text) > 0 Then
                    StrVal = False
                End If
                If InStr(Clean, "±", CompareMethod.Text) > 0 Then
                    StrVal = False
                End If
            End If
            '------------------
            If StrVal = True Then
                parval = Clean
            Else
                ' Parse receives the formula with every column, price and !n! reference already
                ' replaced by a literal value.
                parval = Parse(Clean)
            End If
            If StrVal = True Then
                ' Both stores use the cursor position, the same record the lookups above read
                ' from.
                ResArray.setStrValue(ScanDB.getPosition, parval)
                ' The lookups above test the STRVAL note to choose getStrValue over getValue. The
                ' note belongs to the whole field, so one text row marks the entire result as
                ' text, and nothing here clears it.
                ResArray.getNote.setNote("STRVAL")
            Else
                ResArray.setValue(ScanDB.getPosition, parval)
            End If
            ScanDB.MoveNext()
        Next
        ' Lets the UI process pending messages once, after the whole history is evaluated, rather
        ' than per row.
        System.Windows.Forms.Application.DoEvents()
        '-----------------------------------------
        ScanDB.MoveFirst()
        ' The returned recordset holds this single field, named "Result".
        ArrCol.addField(ResArray)
        CreateArray = ArrCol
        ' Exit Function keeps the normal path out of the handler, which would otherwise set
        ' ErrorFoundInExpression.
        Exit Function
        '-------------------------------------------------------
HandleErrorIsFound:
        '-------------------------------------------------------
        ErrorFoundInExpression = True
    End Function
    '------------------------------------------------------
    ''' <summary>Get the number between ! characters.</summary>
    ''' <param name="Exp">String containing the expression.</param>
    ''' <returns>String.</returns>
    ''' <remarks></remarks>
    Function GetArrayNumber(ByVal Exp As String) As String
        ' Returns the text between the first "!" and the next one, or "" when Exp contains no "!".
        Dim S As Integer
        Dim I As Integer
        Dim B As String = vbNullString
        GetArrayNumber = ""
        S = InStr(1, Exp, "!", CompareMethod.Binary)
        If S > 0 Then
            Dim CNTR As Integer = 0
            ' Scanning starts at the first "!". For "!12!", S = 1: at I = 2, B = "1"; at I = 3, B
            ' = "12"; at I = 4 the "!" ends the loop and "12" is returned.
            I = S
            Do
                CNTR = CNTR + 1
                I = I + 1
                ' Reaching the end without a closing "!" raises the same error 555 that IsValid
                ' uses.
                If I > Len(Exp) Then Err.Raise(vbObjectError + 555, "mdlParse", "Specified Text Sequence Not Allowed")
                ' B is updated only for non-"!" characters. For "!!" it is never set and the
                ' function returns vbNullString.
                If Mid(Exp, I, 1) <> "!" Then
                    B = Mid$(Exp, CInt(S) + 1, CNTR)
                End If
            Loop While Mid(Exp, I, 1) <> "!"
            GetArrayNumber = B
        End If
    End Function

End Module
