''' <summary>
''' Produces a 0/1 series, sized by ScanDB's record count, that marks each bar whose candlestick
''' pattern matches TP; TA_CandleStick identifies the pattern from the ScanrsOHLCV data.
''' </summary>
Module TA_Functions_2

    Public Function CandlePatternFinder(ByVal TP As String) As TA_RecordSet

        Dim ARSIZE, I As Integer
        Dim RESVal As Double
        Dim Fld As TA_Field
        Dim CSp As TA_CandleStick
        Dim Note As TA_Note


        ARSIZE = ScanDB.getRecordCount
        Dim rsRET As New TA_RecordSet
        Fld = New TA_Field
        Fld.initialize(ARSIZE, "Result")

        CSp = New TA_CandleStick

        ' Bars 1 and 2 are never checked and keep their initialized value.
        For I = 3 To ARSIZE

            Note = CSp.IdentifyPattern(ScanrsOHLCV, I)
            If Note.getNote = CStr(TP) Then
                RESVal = 1
            Else
                RESVal = 0
            End If
            Fld.setValue(I, RESVal)

        Next I

        rsRET.addField(Fld)

        Return rsRET

    End Function

End Module
