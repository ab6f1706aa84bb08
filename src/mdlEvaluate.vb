' Evaluates an expression string to a Double by rewriting the text step by step until only a
' number remains. On its first call Parse does a one-time preparation: it rewrites symbols and
' function names, and replaces each OPEN, HIGH, LOW, CLOSE or VOLUME word with a "!n!" token whose
' record set is stored in ARR. It then resolves brackets, parentheses, comparisons and arithmetic
' in a fixed order. Each operator function replaces its leftmost operation with the computed
' number and calls itself until that operator is gone. Parentheses calls Parse again for inner
' text, and FRSTTM keeps those nested calls from repeating the preparation, so FRSTTM must be set
' back to True before a new expression.
Imports System.Math
Imports System
Partial Module mdlEvaluate

    Public DSSNavigatorFunctions() As String
    Public DSSNavigatorFunctionsStrings() As String
    Public DSSNavigatorFunctionsStringsShow() As String
    Public DSSNavigatorFunctionsIcons() As String

    ''' <summary>
    ''' True makes the next Parse call run the one-time preparation; Parse clears it and nothing
    ''' here sets it back.
    ''' </summary>
    Public FRSTTM As Boolean = True
    Public ScanDB As TA_Database = New TA_Database
    Public ScanrsOHLCV As New TA_RecordSet
    ''' <summary>
    ''' Slots are filled by pre-incrementing ARRNumber, so slot 0 stays unused here; ARRNumber is
    ''' never reset in this module, so slots accumulate across expressions.
    ''' </summary>
    Public ARR(110) As TA_RecordSet
    Public ARRNumber As Integer = 0
    Public ReturnArray As TA_RecordSet

    Public ColArray() As TA_RecordSet

    ''' <summary>
    ''' Set by Parse on any error and never cleared here, so callers must reset it before each
    ''' evaluation.
    ''' </summary>
    Public ErrorFoundInExpression As Boolean = False
    Private VarInString As Boolean = False

    Public Function Parse(ByVal Exp As String) As Double
        On Error GoTo L1
        Dim v As Boolean
        Dim x As Integer
        v = False
        ' An input with no character in the range 32 to 127 is treated as empty, and Parse then
        ' returns 0.
        For x = 32 To 127
            If InStr(Exp, Chr(x), CompareMethod.Text) <> 0 Then v = True : Exit For
        Next x

        If v = False Then Exp = ""
        If Exp = Nothing Then Exp = ""
        If FRSTTM = True Then
            FRSTTM = False
            ' "!" delimits the slot tokens created below, so a "!" already in the raw input is
            ' rejected as an error.
            If InStr(1, Exp, "!") > 0 Then GoTo L1
            Exp = ReplaceLogicalSymbols(Exp)
            Exp = RemSpaces(Exp)
            Exp = ReplaceFunctionNames(Exp)

            Dim localExp As String = ""

            ' Matching is case-insensitive and every occurrence is replaced by the same token; for
            ' "CLOSE-OPEN" with ARRNumber at 0, OPEN takes slot 1 and CLOSE slot 2, giving
            ' "!2!-!1!".
            If InStr(1, Exp.ToUpper, "OPEN") > 0 Then
                ARRNumber = ARRNumber + 1
                ARR(ARRNumber) = CreateArray("OPEN")
                Exp = Replace(Exp, "OPEN", "!" & ARRNumber & "!", 1, , vbTextCompare)
            End If
            If InStr(1, Exp.ToUpper, "HIGH") > 0 Then
                ARRNumber = ARRNumber + 1
                ARR(ARRNumber) = CreateArray("HIGH")
                Exp = Replace(Exp, "HIGH", "!" & ARRNumber & "!", 1, , vbTextCompare)
            End If
            If InStr(1, Exp.ToUpper, "LOW") > 0 Then
                ARRNumber = ARRNumber + 1
                ARR(ARRNumber) = CreateArray("LOW")
                Exp = Replace(Exp, "LOW", "!" & ARRNumber & "!", 1, , vbTextCompare)
            End If
            If InStr(1, Exp.ToUpper, "CLOSE") > 0 Then
                ARRNumber = ARRNumber + 1
                ARR(ARRNumber) = CreateArray("CLOSE")
                Exp = Replace(Exp, "CLOSE", "!" & ARRNumber & "!", 1, , vbTextCompare)
            End If
            If InStr(1, Exp.ToUpper, "VOLUME") > 0 Then
                ARRNumber = ARRNumber + 1
                ARR(ARRNumber) = CreateArray("VOLUME")
                Exp = Replace(Exp, "VOLUME", "!" & ARRNumber & "!", 1, , vbTextCompare)
            End If

            If InStr(1, Exp, "÷") > 0 Then
                Exp = VarName(Exp)
            End If
        End If

        Exp = RemPlusMinus(Exp)

        If InStr(1, Exp, "[") > 0 Then Exp = CSTA(Exp)

        If InStr(1, Exp, "(") > 0 Then Exp = Parentheses(Exp)

        ' Comparison symbols are resolved after parentheses but before any arithmetic operator.
        If InStr(1, Exp, "ã") > 0 Then Exp = Compare(Exp, "ã")
        If InStr(1, Exp, "õ") > 0 Then Exp = Compare(Exp, "õ")
        If InStr(1, Exp, "ä") > 0 Then Exp = Compare(Exp, "ä")
        If InStr(1, Exp, "ö") > 0 Then Exp = Compare(Exp, "ö")

        If InStr(1, Exp, ">") > 0 Then Exp = Compare(Exp, ">") ' GT
        If InStr(1, Exp, "<") > 0 Then Exp = Compare(Exp, "<") ' LT
        If InStr(1, Exp, "=") > 0 Then Exp = Compare(Exp, "=") ' EQ
        If InStr(1, Exp, "±") > 0 Then Exp = Compare(Exp, "±")
        If InStr(1, Exp, "»") > 0 Then Exp = Compare(Exp, "»")
        If InStr(1, Exp, "«") > 0 Then Exp = Compare(Exp, "«")

        If InStr(1, Exp, "|") > 0 Then Exp = Abso(Exp)
        ' Order sets precedence: power, then division, multiplication, subtraction, addition;
        ' "8/2*4" becomes "4*4" then 16, and "2+3*4" becomes "2+12" then 14.
        If InStr(1, Exp, "^") > 0 Then Exp = Power(Exp)
        If InStr(1, Exp, "/") > 0 Then Exp = Div(Exp)
        If InStr(1, Exp, "*") > 0 Then Exp = Mul(Exp)
        ' The search starts at position 2 so a leading minus sign on a lone negative number is not
        ' taken as subtraction.
        If InStr(2, Exp, "-") > 0 Then Exp = Subt(Exp)
        If InStr(1, Exp, "+") > 0 Then Exp = Add(Exp)

        Exp = RemPlusMinus(Exp)
        If Exp = "" Then Exp = 0
        ' The remaining text is converted implicitly to Double; if it is not numeric, the
        ' conversion error jumps to L1.
        Return Exp
' Reached only on error; no Return runs on this path, so the function gives 0 with the flag set.
L1:
        ErrorFoundInExpression = True

    End Function

    ''' <summary>
    ''' The left operand is read backwards from the first "*" to the previous "+", "/" or
    ''' non-adjacent "-", and the right operand forwards to the next operator. Both are multiplied
    ''' and spliced back, so "2+3*4*5" becomes "2+12*5", then "2+60".
    ''' </summary>
    Public Function Mul(ByVal Exp As String) As String

        Exp = RemPlusMinus(Exp)
        Dim s2 As String
        Dim Second As String
        Dim First As String

        Dim result As String
        Dim x1 As Integer
        Dim y As Integer
        Dim z As Integer
        Dim e As Integer
        Dim o As Integer
        Dim bl1 As Boolean
        Dim bl2 As Boolean

        Mul = Exp

        x1 = InStr(1, Exp, "*")
        If x1 > 0 Then

            y = 0 : z = x1
            Do
                y = y + 1 : z = z - 1
                If z = 0 Then Exit Do
                ' A "-" directly before "*" (y = 1) stays inside the left operand rather than
                ' ending it.
                If Mid(Exp, z, 1) <> "+" And (Mid(Exp, z, 1) <> "-" Or y = 1) And Mid(Exp, z, 1) <> "/" Then s2 = Mid(Exp, z, y)
            Loop Until Mid(Exp, z, 1) = "+" Or (Mid(Exp, z, 1) = "-" And y <> 1) Or Mid(Exp, z, 1) = "/"
            First = Mid(Exp, 1, z)

            y = 0 : z = x1
            Do
                y = y + 1 : z = z + 1
                ' When y is 1, a "-" right after "*" is kept as the right operand's sign, so
                ' "3*-4" gives -12.
                If Mid(Exp, z, 1) <> "+" And (Mid(Exp, z, 1) <> "-" Or y = 1) And Mid(Exp, z, 1) <> "*" And Mid(Exp, z, 1) <> "/" Then
                    Second = Mid(Exp, x1 + 1, y)
                End If
            Loop Until Mid(Exp, z, 1) = "+" Or (Mid(Exp, z, 1) = "-" And y <> 1) Or Mid(Exp, z, 1) = "*" Or Mid(Exp, z, 1) = "/" Or _
            z > Len(Exp)

            Dim Ans As Double
            ' Both strings are converted implicitly to Double; non-numeric operands raise an error
            ' that reaches Parse's handler.
            Ans = s2 * Second
            result = First & Ans & Mid(Exp, z)
            ' Recursion continues left to right until no "*" remains.
            If InStr(1, result, "*") > 0 Then result = Mul(result)
            Exp = result
        End If

        Mul = Exp

    End Function

    ''' <summary>
    ''' Parse runs Subt first, so a "-" left here is mostly a sign. The left operand keeps a "-"
    ''' only when it is the first character: "-3+1" gives s2 "-3" and First "", so the result is
    ''' "-2".
    ''' </summary>
    Public Function Add(ByVal Exp As String) As String

        Exp = RemPlusMinus(Exp)

        Dim s2 As String
        Dim Second As String
        Dim First As String

        Dim result As String
        Dim x1 As Integer
        Dim y As Integer
        Dim z As Integer
        Dim e As Integer
        Dim o As Integer
        Dim bl1 As Boolean
        Dim bl2 As Boolean

        Add = Exp

        x1 = InStr(1, Exp, "+")
        If x1 > 0 Then

            y = 0 : z = x1
            Do
                y = y + 1 : z = z - 1
                If z = 0 Then Exit Do
                If (Mid(Exp, z, 1) <> "-" Or z = 1) And Mid(Exp, z, 1) <> "*" And Mid(Exp, z, 1) <> "/" Then s2 = Mid(Exp, z, y)
            Loop Until Mid(Exp, z, 1) = "*" Or (Mid(Exp, z, 1) = "-" And z <> 1) Or Mid(Exp, z, 1) = "/"
            First = Mid(Exp, 1, z)

            y = 0 : z = x1
            Do
                y = y + 1 : z = z + 1
                ' The right operand stops at any operator, so it never carries a leading sign.
                If Mid(Exp, z, 1) <> "+" And Mid(Exp, z, 1) <> "-" And Mid(Exp, z, 1) <> "*" And Mid(Exp, z, 1) <> "/" Then
                    Second = Mid(Exp, x1 + 1, y)
                End If

            Loop Until Mid(Exp, z, 1) = "+" Or Mid(Exp, z, 1) = "-" Or Mid(Exp, z, 1) = "*" Or Mid(Exp, z, 1) = "/" Or _
            z > Len(Exp)

            Dim Ans As Double
            Ans = CDbl(s2) + CDbl(Second)
            result = First & Ans & Mid(Exp, z)

            If InStr(1, result, "+") > 0 Then result = Add(result)
            Exp = result
        End If
        Add = Exp
    End Function

    Public Function Subt(ByVal Exp As String) As String

        Exp = RemPlusMinus(Exp)
        Dim s1 As String
        Dim Second As String
        Dim First As String
        Dim result As String
        Dim x1 As Integer
        Dim y As Integer
        Dim z As Integer
        Dim e As Integer
        Dim o As Integer
        Dim bl1 As Boolean
        Dim bl2 As Boolean

        Subt = Exp

        x1 = InStr(1, Exp, "-")
        ' A "-" in position 1 is a sign, so the search moves on; if there is no later "-", x1
        ' becomes 0 and the text is returned unchanged.
        If x1 = 1 Then x1 = InStr(2, Exp, "-")
        If x1 > 1 Then

            y = 0 : z = x1
            Do
                y = y + 1 : z = z - 1
                If z = 0 Then Exit Do
                ' The left scan does not stop at "-", so the sign in "-3-2" stays with the operand
                ' and the result is -5; in "2+3-5" the scan stops at "+", giving First "2+" and
                ' result "2+-2".
                If Mid(Exp, z, 1) <> "+" And Mid(Exp, z, 1) <> "*" And Mid(Exp, z, 1) <> "/" Then s1 = Mid(Exp, z, y)
            Loop Until Mid(Exp, z, 1) = "*" Or Mid(Exp, z, 1) = "+" Or Mid(Exp, z, 1) = "/"
            First = Mid(Exp, 1, z)

            y = 0 : z = x1
            Do
                y = y + 1 : z = z + 1
                If Mid(Exp, z, 1) <> "+" And Mid(Exp, z, 1) <> "-" And Mid(Exp, z, 1) <> "*" And Mid(Exp, z, 1) <> "/" Then
                    Second = Mid(Exp, x1 + 1, y)
                End If
            Loop Until Mid(Exp, z, 1) = "+" Or Mid(Exp, z, 1) = "-" Or Mid(Exp, z, 1) = "*" Or Mid(Exp, z, 1) = "/" Or _
            z > Len(Exp)

            Dim Ans As Double
            Ans = s1 - Second
            result = First & Ans & Mid(Exp, z)

            ' Every "-" in the result, including a new negative sign, triggers another pass, which
            ' ends once only a leading "-" remains.
            If InStr(1, result, "-") > 0 Then result = Subt(result)
            Exp = result
        End If

        Subt = Exp
    End Function

    ''' <summary>
    ''' The first ")" is paired with the nearest "(" to its left, so the innermost group is
    ''' evaluated first: "2*(3+(1+1))" becomes "2*(3+2)", then "2*5".
    ''' </summary>
    Public Function Parentheses(ByVal Exp As String) As String

        Exp = RemPlusMinus(Exp)
        Dim Inside As String
        Dim First As String

        Dim result As String
        Dim x1 As Integer
        Dim y As Integer
        Dim z As Integer
        Dim e As Integer
        Dim o As Integer
        Dim bl1 As Boolean
        Dim bl2 As Boolean

        Parentheses = Exp

        x1 = InStr(1, Exp, ")")
        If x1 > 0 Then

            y = 0 : z = x1
            Do
                y = y + 1 : z = z - 1
                If z = 0 Then Exit Do
                ' Inside grows one character at a time until "(" is met; for "()" it is never
                ' assigned and Parse returns 0 for it.
                If Mid(Exp, z, 1) <> "(" Then Inside = Mid(Exp, z, y)
            Loop Until Mid(Exp, z, 1) = "("
            First = ""

            If z > 0 Then
                First = Mid(Exp, 1, z - 1)
            End If

            ' The nested Parse runs with FRSTTM already False, so the inner text gets no token or
            ' name rewriting.
            result = First & Parse(Inside) & Mid(Exp, x1 + 1)
            ' The test reads the input, not the result, so one more call checks the rewritten text
            ' and returns it unchanged once no ")" is left.
            If InStr(1, Exp, ")") > 0 Then result = Parentheses(result)
            Exp = result
        End If

        Parentheses = Exp
    End Function

    Public Function Div(ByVal Exp As String) As String
        ' Errors raised inside Div do not reach Parse's handler. Any error is acted on below.
        On Error Resume Next
        Exp = RemPlusMinus(Exp)

        Dim s2 As String
        Dim Second As String
        Dim First As String

        Dim result As String
        Dim x1 As Integer
        Dim y As Integer
        Dim z As Integer
        Dim e As Integer
        Dim o As Integer
        Dim bl1 As Boolean
        Dim bl2 As Boolean

        Div = Exp

        x1 = InStr(1, Exp, "/")
        If x1 > 0 Then

            y = 0 : z = x1
            Do
                y = y + 1 : z = z - 1
                If z = 0 Then Exit Do
                ' The left operand stops at "+", "*" or a "-" that is not directly before "/";
                ' "2*8/4" gives First "2*" and s2 "8", then "2*2".
                If Mid(Exp, z, 1) <> "+" And (Mid(Exp, z, 1) <> "-" Or y = 1) And Mid(Exp, z, 1) <> "*" Then s2 = Mid(Exp, z, y)
            Loop Until Mid(Exp, z, 1) = "+" Or (Mid(Exp, z, 1) = "-" And y <> 1) Or Mid(Exp, z, 1) = "*"
            First = Mid(Exp, 1, z)

            y = 0 : z = x1
            Do
                y = y + 1 : z = z + 1
                If Mid(Exp, z, 1) <> "+" And (Mid(Exp, z, 1) <> "-" Or y = 1) And Mid(Exp, z, 1) <> "*" And Mid(Exp, z, 1) <> "/" Then
                    Second = Mid(Exp, x1 + 1, y)
                End If

            Loop Until Mid(Exp, z, 1) = "+" Or (Mid(Exp, z, 1) = "-" And y <> 1) Or Mid(Exp, z, 1) = "*" Or Mid(Exp, z, 1) = "/" Or _
            z > Len(Exp)

            ' A zero divisor yields 0 in place of the quotient instead of an error.
            If Second = 0 Then
                result = First & 0 & Mid(Exp, z)
            Else
                Dim Ans As Double
                Ans = s2 / Second
                ' Converting to Decimal first keeps the spliced text in plain digits; a quotient
                ' beyond Decimal's range raises an error that leads to "Impossible".
                result = First & CDec(Ans) & Mid(Exp, z)
            End If

            ' Any runtime error, such as an operand that does not convert to a number, gives the
            ' non-numeric "Impossible", which then fails Parse's final conversion to Double, which
            ' sets ErrorFoundInExpression.
            If Err.Number <> 0 Then
                Div = "Impossible"
                Exit Function
            End If

            ' Division repeats left to right, so "8/2/2" becomes "4/2", then 2.
            If InStr(1, result, "/") > 0 Then result = Div(result)
            Exp = result
        End If

        Div = Exp
    End Function

    Public Function Power(ByVal Exp As String) As String

        Exp = RemPlusMinus(Exp)
        Dim s2 As String
        Dim Second As String
        Dim First As String

        Dim result As String
        Dim x1 As Integer
        Dim y As Integer
        Dim z As Integer
        Dim e As Integer
        Dim o As Integer
        Dim bl1 As Boolean
        Dim bl2 As Boolean

        Power = Exp

        x1 = InStr(1, Exp, "^")
        If x1 > 0 Then

            y = 0 : z = x1
            Do
                y = y + 1 : z = z - 1
                If z = 0 Then Exit Do
                ' The left operand may carry a "-" only at position 1, and the right one may start
                ' with "-", so "2^-1" gives 0.5.
                If Mid(Exp, z, 1) <> "+" And (Mid(Exp, z, 1) <> "-" Or z = 1) And Mid(Exp, z, 1) <> "*" And Mid(Exp, z, 1) <> "/" Then s2 = Mid(Exp, z, y)
            Loop Until Mid(Exp, z, 1) = "+" Or (Mid(Exp, z, 1) = "-" And z <> 1) Or Mid(Exp, z, 1) = "*" Or Mid(Exp, z, 1) = "/"
            First = Mid(Exp, 1, z)

            y = 0 : z = x1
            Do
                y = y + 1 : z = z + 1
                If Mid(Exp, z, 1) <> "+" And (Mid(Exp, z, 1) <> "-" Or y = 1) And Mid(Exp, z, 1) <> "*" And Mid(Exp, z, 1) <> "/" Then
                    Second = Mid(Exp, x1 + 1, y)
                End If

            Loop Until Mid(Exp, z, 1) = "+" Or (Mid(Exp, z, 1) = "-" And y <> 1) Or Mid(Exp, z, 1) = "*" Or Mid(Exp, z, 1) = "/" Or _
            z > Len(Exp)

            Dim Ans As Double
            ' Because the leftmost "^" is evaluated first, "2^3^2" becomes "8^2", then 64.
            Ans = s2 ^ Second
            result = First & Ans & Mid(Exp, z)

            If InStr(1, result, "^") > 0 Then result = Power(result)
            Exp = result
        End If

        Power = Exp
    End Function

End Module
