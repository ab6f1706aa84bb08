Partial Module mdlEvaluate
    '去除表达式里 "+-"、"--" 运算 
    Public Function RemPlusMinus(ByVal Exp As String) As String
        Dim i As Integer, t As String
        Dim endstr As String
        endstr = Exp
        i = InStr(1, Exp, "+-")
        If i > 0 Then
            ' Drops both sign characters and puts one minus in their place, so "3+-2" becomes
            ' "3-2".
            t = Left(Exp, i - 1) & "-" & Right(Exp, Len(Exp) - i - 1)
            If InStr(1, t, "+-") > 0 Then
                t = RemPlusMinus(t)
            End If
            endstr = t
        Else
            t = Exp
        End If
        ' Runs on t, which already has every "+-" replaced.
        i = InStr(1, t, "--")
        If i > 0 Then
            t = Left(t, i - 1) & "+" & Right(t, Len(t) - i - 1)
            If InStr(1, t, "--") > 0 Or InStr(1, t, "+-") > 0 Then
                t = RemPlusMinus(t)
            End If
            endstr = t
        End If
        RemPlusMinus = endstr
    End Function
    '取绝对值
    Public Function Abso(ByVal Exp As String) As String
        Dim i, j As Integer, t As String
        Abso = Exp
        i = InStr(1, Exp, "|")
        If i = 0 Then Exit Function
        j = InStr(i + 1, Exp, "|")
        ' A bar after an operator, "(" or another bar opens a nested pair. The first bar after a
        ' value closes the innermost pair, which opens at the last bar before it.
        Do While j > 0 AndAlso InStr("+-*/^(|", Mid(Exp, j - 1, 1)) > 0
            j = InStr(j + 1, Exp, "|")
        Loop
        Dim k As Integer = InStrRev(Exp, "|", j - 1)
        t = Mid(Exp, k + 1, j - k - 1)
        t = Parse(t)
        ' Only the first bar pair is replaced; "2*|-3|" gives "2*3". An outer pair left around a
        ' nested one is then worked the same way, so "||-2|-5|" gives 3.
        Abso = Mid(Exp, 1, k - 1) & Math.Abs(CDbl(t)) & Mid(Exp, j + 1)
        If k > i Then Abso = mdlEvaluate.Abso(Abso)
    End Function

End Module
