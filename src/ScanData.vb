' The scan data and the month names the indicator engine (TA_General, TA_Functions_2) reads,
' moved here unchanged from mdlEvaluate.vb and Module1.6.vb so that the engine builds on its own.
Partial Module mdlEvaluate
    Public ScanDB As TA_Database = New TA_Database
    Public ScanrsOHLCV As New TA_RecordSet
End Module

Partial Module Module1
    ''' <summary>
    ''' Val reads the leading number, so "03" gives "Mar". Anything outside 1 to 12, or not numeric,
    ''' returns Nothing.
    ''' </summary>
    Public Function MonthInWords(ByVal MNTH As String) As String
        If Val(MNTH) = 1 Then
            MonthInWords = "Jan"
        ElseIf Val(MNTH) = 2 Then
            MonthInWords = "Feb"
        ElseIf Val(MNTH) = 3 Then
            MonthInWords = "Mar"
        ElseIf Val(MNTH) = 4 Then
            MonthInWords = "Apr"
        ElseIf Val(MNTH) = 5 Then
            MonthInWords = "May"
        ElseIf Val(MNTH) = 6 Then
            MonthInWords = "Jun"
        ElseIf Val(MNTH) = 7 Then
            MonthInWords = "Jul"
        ElseIf Val(MNTH) = 8 Then
            MonthInWords = "Aug"
        ElseIf Val(MNTH) = 9 Then
            MonthInWords = "Sep"
        ElseIf Val(MNTH) = 10 Then
            MonthInWords = "Oct"
        ElseIf Val(MNTH) = 11 Then
            MonthInWords = "Nov"
        ElseIf Val(MNTH) = 12 Then
            MonthInWords = "Dec"
        End If
    End Function
End Module
