' Turns a textual condition into a compact symbol form and evaluates single comparisons in it.
' ReplaceLogicalSymbols removes //…// comments and line breaks, parks each quoted literal behind a
' numbered placeholder, rewrites multi-character operators and keywords into one-character
' symbols, strips all spaces and then restores the literals. Compare takes text in that symbol
' form, splits it at the first occurrence of the given operator, evaluates both sides through
' Parse (or uppercases quoted sides for = and ±) and returns 1 or 0. Compare knows only the
' symbols ReplaceLogicalSymbols produces, so text has to pass through it first.
Partial Module mdlEvaluate


    'Vergleichsoperatoren auswerten
    Public Function Compare(ByVal Exp As String, ByVal OPR As String) As String

        Dim ExP1, Exp2 As String
        Dim P As Integer
        Dim iTmp As Integer
        Dim Result As String
        Compare = Exp
        ' P is the first occurrence of OPR; since every operator is one character, the operand
        ' sides are the text before P and after P, e.g. "3>2" with ">" gives P=2, "3" and "2".
        P = InStr(1, Exp, OPR)
        iTmp = 0

        ExP1 = Mid(Exp, 1, P - 1)
        Exp2 = Mid(Exp, P + 1)
        Dim v1, v2 As Object
        Select Case OPR

            Case ">"
                If Parse(ExP1) > Parse(Exp2) Then
                    Result = 1
                Else : Result = 0
                End If

            Case "<"
                If Parse(ExP1) < Parse(Exp2) Then
                    Result = 1
                Else : Result = 0
                End If

            Case "="
                ' Quoted operands compare case-insensitively here, as they do for ± below.
                If ExP1.StartsWith("¨") And Exp2.EndsWith("¨") Then
                    ' The test needs only the left side to start and the right side to end with a
                    ' quote mark; the marks stay part of the compared text.
                    v1 = ExP1.ToUpper
                    v2 = Exp2.ToUpper
                Else
                    v1 = Parse(ExP1)
                    v2 = Parse(Exp2)
                End If
                If v1 = v2 Then
                    Result = 1
                Else : Result = 0
                End If

            Case "±"
                If ExP1.StartsWith("¨") And Exp2.EndsWith("¨") Then
                    v1 = ExP1.ToUpper
                    v2 = Exp2.ToUpper
                Else
                    v1 = Parse(ExP1)
                    v2 = Parse(Exp2)
                End If
                If v1 <> v2 Then
                    Result = 1
                Else : Result = 0
                End If

            Case "»"
                If Parse(ExP1) >= Parse(Exp2) Then
                    Result = 1
                Else : Result = 0
                End If

            Case "«"
                If Parse(ExP1) <= Parse(Exp2) Then
                    Result = 1
                Else : Result = 0
                End If

            Case "ã"  ' AND
                ' The logical operators count only a parsed value equal to 1 as true; any other
                ' value counts as false.
                If Parse(ExP1) = 1 And Parse(Exp2) = 1 Then
                    Result = 1
                Else : Result = 0
                End If

            Case "õ" ' OR
                If Parse(ExP1) = 1 Or Parse(Exp2) = 1 Then
                    Result = 1
                Else : Result = 0
                End If

            Case "ä" ' AND Not
                If Parse(ExP1) = 1 And Not Parse(Exp2) = 1 Then
                    Result = 1
                Else : Result = 0
                End If

            Case "ö" ' OR Not
                If Parse(ExP1) = 1 Or Not Parse(Exp2) = 1 Then
                    Result = 1
                Else : Result = 0
                End If

        End Select

        If InStr(1, Result, OPR) > 0 Then
            Result = Compare(Result, OPR)
        End If

        Compare = Result

    End Function
    'Replace the logical symbols
    Public Function ReplaceLogicalSymbols(ByVal Exp As String) As String
        Dim Texter() As String
        ' AROONOSC contains "NO", which the keyword replacement further down would turn into "0",
        ' so it is masked here and restored at the end.
        Exp = Replace(Exp, "AROONOSC", "AR--N-SC",,, CompareMethod.Text)


        ' Line breaks become spaces so that keyword patterns such as " AND " still match across
        ' lines.
        Exp = Replace(Exp, vbCr, " ",,, CompareMethod.Text)
        Exp = Replace(Exp, vbCrLf, " ",,, CompareMethod.Text)
        Exp = Replace(Exp, vbLf, " ",,, CompareMethod.Text)
        ' Each pair of // markers encloses a comment; the loop cuts out the span from one ¤
        ' through the next, both included, and leaves a single space.
        Exp = Replace(Exp, "//", "¤",,, CompareMethod.Text)
        If InStr(1, Exp, "¤") Then
            Dim Header As Integer
            Dim Footer As Integer
            Do Until InStr(1, Exp, "¤") = 0
                Header = InStr(1, Exp, "¤")
                Footer = InStr(Header + 1, Exp, "¤")
                Dim CommentTerm As String = Mid(Exp, Header, Footer - Header + 1)
                Exp = Replace(Exp, CommentTerm, " ", , 1)
            Loop
        End If

        ' Quoted literals are taken out before operator rewriting and space removal so their
        ' contents survive unchanged; literal n is stored in Texter(n), counting from 1, and
        ' replaced by ¯n¯.
        Exp = Replace(Exp, """", "¨",,, CompareMethod.Text)
        Dim TextFlag As Boolean = False
        Dim nStep As Integer = 0
        If InStr(1, Exp, "¨") Then
            ReDim Texter(500)
NEXT_STEP:
            Dim Header As Integer
            Dim Footer As Integer
            Header = InStr(1, Exp, "¨")
            Footer = InStr(Header + 1, Exp, "¨")
            Dim BetweenTextFlag As String = Mid(Exp, Header, Footer - Header + 1)
            nStep = nStep + 1
            Texter(nStep) = BetweenTextFlag
            Exp = Replace(Exp, BetweenTextFlag, "¯" & nStep & "¯", , 1)
            If InStr(1, Exp, "¨") Then
                GoTo NEXT_STEP
            End If
            TextFlag = True
        End If

        Exp = Replace(Exp, "<=", "«",,, CompareMethod.Text)
        Exp = Replace(Exp, "<>", "±",,, CompareMethod.Text)
        Exp = Replace(Exp, "#", "±",,, CompareMethod.Text)
        Exp = Replace(Exp, ">=", "»",,, CompareMethod.Text)
        ' The NOT forms are rewritten before plain AND/OR so the longer match wins, and these
        ' patterns depend on their spaces, which are only removed afterwards; "a <= 5 AND b" ends
        ' as "a«5ãb".
        Exp = Replace(Exp, " AND NOT ", "ä",,, CompareMethod.Text)
        Exp = Replace(Exp, " OR NOT ", "ö",,, CompareMethod.Text)
        Exp = Replace(Exp, " AND ", "ã",,, CompareMethod.Text)
        Exp = Replace(Exp, " OR ", "õ",,, CompareMethod.Text)
        Exp = Replace(Exp, "TRUE", "1",,, CompareMethod.Text)
        Exp = Replace(Exp, "FALSE", "0",,, CompareMethod.Text)
        Exp = Replace(Exp, "YES", "1",,, CompareMethod.Text)
        Exp = Replace(Exp, "NO", "0",,, CompareMethod.Text)
        Exp = Replace(Exp, ":=", "÷",,, CompareMethod.Text)
        Exp = Replace(Exp, " ", "",,, CompareMethod.Text)

        ' Placeholders are put back in index order, stopping at the first unused slot of Texter or
        ' after slot 500.
        If TextFlag = True Then
            nStep = 1
            Do
                If Texter(nStep) Is Nothing Then GoTo BEGIN_REP
                Exp = Replace(Exp, "¯" & nStep & "¯", Texter(nStep),,, CompareMethod.Binary)
                nStep = nStep + 1
            Loop Until nStep > 500
        End If

BEGIN_REP:
        Exp = Replace(Exp, "AR--N-SC", "AROONOSC",,, CompareMethod.Text)

        ReplaceLogicalSymbols = Exp
    End Function

End Module
