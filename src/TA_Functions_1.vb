''' <summary>
''' Builds per-bar signal series from other series: crossings of two or three lines, price gaps
''' between neighbouring bars, a series shifted back a number of bars, a per-bar choice between two
''' series, and rolling highest or lowest values. Each function sizes its output to
''' Data.getRecordCount, fills one new TA_Field and returns it inside a fresh TA_RecordSet. Most
''' functions first rename every field of their input recordsets to "Result", so the loops can read
''' any input through getField("Result"). Functions that compare a bar with the one before it start
''' at bar 2, and bar 1 keeps its initialized value.
''' </summary>
Module TA_Functions_1

    ''' <summary>
    ''' Marks bars where FLD1 crosses FLD2; when FLD3 is given, FLD2 must also cross FLD3 in the
    ''' same direction on the same bar. Before TP is applied, an upward cross is 1, a downward cross
    ''' is -1, and anything else is 0.
    ''' </summary>
    Public Function CrossOver(ByRef Data As TA_Database, ByVal TP As String, ByVal FLD1 As TA_RecordSet, _
                                    ByVal FLD2 As TA_RecordSet, Optional ByVal FLD3 As TA_RecordSet = Nothing) As TA_RecordSet

        Dim ARSIZE, I As Integer
        Dim TMPVAL As Double
        Dim Fld As TA_Field
        ARSIZE = Data.getRecordCount

        Dim rsRET As New TA_RecordSet

        ' Renaming lets the loop below read each input under one field name, whatever that field
        ' was called before.
        For I = 1 To FLD1.getFieldCount
            FLD1.renameField(FLD1.getName(I), "Result")
        Next
        For I = 1 To FLD2.getFieldCount
            FLD2.renameField(FLD2.getName(I), "Result")
        Next
        If FLD3 Is Nothing Then
        Else
            For I = 1 To FLD3.getFieldCount
                FLD3.renameField(FLD3.getName(I), "Result")
            Next
        End If

        TMPVAL = 0

        Fld = New TA_Field
        Fld.initialize(ARSIZE, "CrossOver")

        ' Starts at 2 because each bar is compared with the previous one.
        For I = 2 To ARSIZE

            If FLD3 Is Nothing Then
                ' The comparisons are strict, so a bar whose lines were equal on the previous bar
                ' is not a cross. Example: FLD1 going 9 then 11 against FLD2 at 10 then 10 gives
                ' 1, but FLD1 going 10 then 11 against the same FLD2 gives 0.
                If FLD1.getField("Result").getValue(I) > FLD2.getField("Result").getValue(I) And (FLD1.getField("Result").getValue(I - 1) < FLD2.getField("Result").getValue(I - 1)) Then
                    TMPVAL = 1
                ElseIf FLD1.getField("Result").getValue(I) < FLD2.getField("Result").getValue(I) And (FLD1.getField("Result").getValue(I - 1) > FLD2.getField("Result").getValue(I - 1)) Then
                    TMPVAL = -1
                Else
                    TMPVAL = 0
                End If
            Else
                ' All four conditions must hold together: FLD1 crosses above FLD2 and FLD2 crosses
                ' above FLD3 between the same two bars. A cross by only one pair gives 0.
                If FLD1.getField("Result").getValue(I) > FLD2.getField("Result").getValue(I) And (FLD1.getField("Result").getValue(I - 1) < FLD2.getField("Result").getValue(I - 1)) And _
                    FLD2.getField("Result").getValue(I) > FLD3.getField("Result").getValue(I) And (FLD2.getField("Result").getValue(I - 1) < FLD3.getField("Result").getValue(I - 1)) Then
                    TMPVAL = 1
                ElseIf FLD1.getField("Result").getValue(I) < FLD2.getField("Result").getValue(I) And (FLD1.getField("Result").getValue(I - 1) > FLD2.getField("Result").getValue(I - 1)) And _
                    FLD2.getField("Result").getValue(I) < FLD3.getField("Result").getValue(I) And (FLD2.getField("Result").getValue(I - 1) > FLD3.getField("Result").getValue(I - 1)) Then
                    TMPVAL = -1
                Else
                    TMPVAL = 0
                End If
            End If


            ' "Upward" keeps only 1 as 1, and "Downward" turns -1 into 1; any other TP matches no
            ' Case and leaves the signed -1, 0 or 1.
            Select Case TP
                Case "Upward"
                    If TMPVAL = 1 Then
                        TMPVAL = 1
                    Else : TMPVAL = 0
                    End If

                Case "Downward"
                    If TMPVAL = -1 Then
                        TMPVAL = 1
                    Else : TMPVAL = 0

                    End If
            End Select
            Fld.setValue(I, TMPVAL)

        Next I
        rsRET.addField(Fld)
        Return rsRET
    End Function

    ''' <summary>
    ''' Flags gaps between bars using the "High" and "Low" fields of RS, with TP applied in the same
    ''' way as in CrossOver.
    ''' </summary>
    Public Function Gap(ByRef Data As TA_Database, ByVal RS As TA_RecordSet, ByVal TP As String) As TA_RecordSet

        Dim ARSIZE, I As Integer
        Dim TMPVAL As Double
        Dim Fld As TA_Field
        ARSIZE = Data.getRecordCount

        Dim rsRET As New TA_RecordSet

        TMPVAL = 0

        Fld = New TA_Field
        Fld.initialize(ARSIZE, "Gap")

        For I = 2 To ARSIZE

            ' Example: previous High 10 and current Low 10.5 gives 1. Bars that touch, such as
            ' previous High 10 and current Low 10, give 0.
            If RS.getField("High").getValue(I - 1) < RS.getField("Low").getValue(I) Then
                TMPVAL = 1
            ElseIf RS.getField("High").getValue(I) < RS.getField("Low").getValue(I - 1) Then
                TMPVAL = -1
            Else : TMPVAL = 0
            End If
            Select Case TP
                Case "Upward"
                    If TMPVAL = 1 Then
                        TMPVAL = 1
                    Else : TMPVAL = 0
                    End If

                Case "Downward"
                    If TMPVAL = -1 Then
                        TMPVAL = 1
                    Else : TMPVAL = 0

                    End If
            End Select
            Fld.setValue(I, TMPVAL)

        Next I
        rsRET.addField(Fld)
        Return rsRET
    End Function

    Public Function BRef(ByRef Data As TA_Database, ByVal FLD As TA_RecordSet, ByVal PRD As String) As TA_RecordSet

        Dim TMPVAL As String = ""
        Dim ARSIZE, I As Integer
        Dim ResFld As TA_Field
        ARSIZE = Data.getRecordCount
        Dim seletaField As TA_Field
        Dim rsRET As New TA_RecordSet
        For I = 1 To FLD.getFieldCount
            FLD.renameField(FLD.getName(I), "Result")
        Next
        ResFld = New TA_Field
        ResFld.initialize(ARSIZE, "BRef")

        Dim bln As Boolean = False

        ' Bars below PRD + 1 are left as initialized.
        For I = PRD + 1 To ARSIZE
            seletaField = FLD.getField("Result")

            ' A source noted "STRVAL" holds text, so its string is copied and the result is marked
            ' the same way. Numeric values pass through the String TMPVAL and then back into
            ' setValue.
            If seletaField.getNote.getNote = "STRVAL" Then
                TMPVAL = seletaField.getStrValue(I - PRD)
                bln = True
            Else
                TMPVAL = seletaField.getValue(I - PRD)
                bln = False
            End If

            If bln Then
                ResFld.setStrValue(I, TMPVAL)
                ResFld.getNote.setNote("STRVAL")
            Else
                ResFld.setValue(I, TMPVAL)
            End If
        Next I
        rsRET.addField(ResFld)
        Return rsRET
    End Function

    ''' <summary>
    ''' Bar by bar, takes the RET1 value where the condition RS is 1 and the RET2 value otherwise.
    ''' Text sources noted "STRVAL" are copied as strings and mark the result as text.
    ''' </summary>
    Public Function IIff(ByRef Data As TA_Database, ByVal RS As TA_RecordSet, ByVal RET1 As TA_RecordSet, ByVal RET2 As TA_RecordSet) As TA_RecordSet

        Dim ARSIZE, I, J As Integer
        Dim TMPVAL As String = ""
        Dim Fld As TA_Field
        ARSIZE = Data.getRecordCount

        Dim rsRET As New TA_RecordSet
        Dim bln As Boolean = False

        For J = 1 To RS.getFieldCount
            RS.renameField(RS.getName(J), "Result")
        Next
        For J = 1 To RET1.getFieldCount
            RET1.renameField(RET1.getName(J), "Result")
        Next
        For J = 1 To RET2.getFieldCount
            RET2.renameField(RET2.getName(J), "Result")
        Next

        Fld = New TA_Field
        Fld.initialize(ARSIZE, "IIFF")
        Dim seletaField As TA_Field
        ' Starts at bar 1 because no earlier bar is read.
        For I = 1 To ARSIZE

            ' CInt rounds the condition first. So 0.6 or 1.4 selects RET1, while 0, -1 or 1.5
            ' (which rounds to 2) select RET2.
            If CInt(RS.getValue("Result", I)) = 1 Then
                seletaField = RET1.getField("Result")
                If seletaField.getNote.getNote = "STRVAL" Then
                    TMPVAL = seletaField.getStrValue(I)
                    bln = True
                Else
                    TMPVAL = seletaField.getValue(I)
                End If
            Else
                seletaField = RET2.getField("Result")
                If seletaField.getNote.getNote = "STRVAL" Then
                    TMPVAL = seletaField.getStrValue(I)
                    bln = True
                Else
                    TMPVAL = seletaField.getValue(I)
                End If
            End If

            If bln Then
                Fld.setStrValue(I, TMPVAL)
                Fld.getNote.setNote("STRVAL")
            Else
                Fld.setValue(I, TMPVAL)
            End If

        Next I
        rsRET.addField(Fld)
        Return rsRET
    End Function

    ''' <summary>
    ''' Gives a rolling maximum over the last PRD bars, found by TA_General.MaxValue over bars I -
    ''' PRD + 1 through I; for example, PRD "5" at bar 20 covers bars 16 to 20. RETTP, matched
    ''' without regard to case, chooses what is stored: the value, the note's period, or the note's
    ''' text as a string field marked "STRVAL". Any other RETTP leaves the bar as initialized.
    ''' </summary>
    Public Function HighestVal(ByRef Data As TA_Database, ByVal FLD As TA_Field, ByVal PRD As String, ByVal RETTP As String) As TA_RecordSet

        Dim I, ARSIZE As Integer
        Dim ResFld As TA_Field
        Dim TA_Calc As New TA_General
        ARSIZE = Data.getRecordCount

        Dim rsRET As New TA_RecordSet
        Dim TMPVAL As String = ""

        ResFld = New TA_Field
        ResFld.initialize(ARSIZE, "HighstVal")
        ' Only bars from PRD upward have a full window, so lower bars keep their initialized
        ' value. The downward direction does not change the result, because each bar is computed
        ' on its own.
        For I = ARSIZE To CInt(PRD) Step -1
            Dim note As New TA_Note
            note = TA_Calc.MaxValue(FLD, I - PRD + 1, I)

            Select Case RETTP.ToUpper
                Case "VALUE"
                    TMPVAL = note.getValue
                    ResFld.setValue(I, TMPVAL)
                Case "PERIOD"
                    TMPVAL = note.getPeriod
                    ResFld.setValue(I, TMPVAL)
                Case "DATE"
                    TMPVAL = note.getNote
                    ResFld.setStrValue(I, TMPVAL)
                    ResFld.getNote.setNote("STRVAL")
            End Select
        Next I
        rsRET.addField(ResFld)
        Return rsRET
    End Function

    ''' <summary>
    ''' Works like HighestVal, but uses TA_General.MinValue for the rolling minimum over the same
    ''' PRD-bar window, with the same RETTP choices.
    ''' </summary>
    Public Function LowestVal(ByRef Data As TA_Database, ByVal FLD As TA_Field, ByVal PRD As String, ByVal RETTP As String) As TA_RecordSet

        Dim I, ARSIZE As Integer
        Dim ResFld As TA_Field
        Dim TA_Calc As New TA_General
        ARSIZE = Data.getRecordCount

        Dim rsRET As New TA_RecordSet
        Dim TMPVAL As String = ""

        ResFld = New TA_Field
        ResFld.initialize(ARSIZE, "LowestVal")

        ' As in HighestVal, bars below PRD are not filled.
        For I = ARSIZE To CInt(PRD) Step -1

            Dim note As New TA_Note
            note = TA_Calc.MinValue(FLD, I - PRD + 1, I)

            Select Case RETTP.ToUpper

                Case "VALUE"
                    TMPVAL = note.getValue
                    ResFld.setValue(I, TMPVAL)
                Case "PERIOD"
                    TMPVAL = note.getPeriod
                    ResFld.setValue(I, TMPVAL)
                Case "DATE"
                    TMPVAL = note.getNote
                    ResFld.setStrValue(I, TMPVAL)
                    ResFld.getNote.setNote("STRVAL")
            End Select
        Next I
        rsRET.addField(ResFld)
        Return rsRET
    End Function

End Module
