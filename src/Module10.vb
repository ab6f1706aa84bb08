' Splits delimited text lines into fields, honouring a qualifier character, and uses that splitter
' to fill a ListView with a preview of up to eight lines of a file. Each field is wrapped in a
' MySection object inside a VB Collection, so callers read the 1-based items and take their
' Section text. PreviewFile splits every shown line twice: once while reading, to find the widest
' row for the column headers, and again when building the rows.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Net.WebClient
Imports System.Exception
Imports System.Runtime.InteropServices
Module Module10
    ''' <summary>
    ''' Scans the line one character at a time. A qualifier toggles an in-quotes flag and is never
    ''' copied. A delimiter ends a field only outside quotes, and any other character is appended.
    ''' Example with ',' and '"': the line a,"b,c",d gives a, bc and d, because the comma inside
    ''' quotes is dropped rather than kept.
    ''' </summary>
    Function SplitDelimitedLine(ByVal CurrentLine As String, _
                              ByVal Delimiter As String, ByVal Qualifier As String) As Collection

        Dim Coll As New Collection, bGoodData As Boolean, lNumValues As Integer

        Dim lPosition As Integer, sSection As String, sCurrentLetter As Char

        bGoodData = True : lNumValues = 0 : sSection = ""

        For lPosition = 1 To Len(CurrentLine)

            sCurrentLetter = Mid(CurrentLine, lPosition, 1)

            Select Case sCurrentLetter

                Case Is = Qualifier

                    If bGoodData = True Then
                        bGoodData = False
                    Else
                        bGoodData = True
                    End If

                Case Is = Delimiter

                    If bGoodData = True Then
                        Coll.Add(New MySection(sSection))
                        sSection = ""
                        lNumValues = lNumValues + 1
                    End If

                Case Else

                    sSection = sSection & sCurrentLetter

            End Select
        Next

        ' The last field is added only if the quotes are closed, so a line with an unmatched
        ' qualifier loses its final field. An empty line still yields one empty field.
        If bGoodData = True Then
            Coll.Add(New MySection(sSection))
        End If

        SplitDelimitedLine = Coll
    End Function
    ''' <summary>
    ''' Clears lv, skips the first IgnoreLines lines and shows at most eight lines after them. It
    ''' adds one 100-pixel column per field of the widest shown line, headed 'Column 1', 'Column 2'
    ''' and so on.
    ''' </summary>
    Private Sub PreviewFile(ByRef lv As ListView, ByVal FileName As String, _
                          ByVal Delimiter As String, ByVal Qualifier As String, ByVal IgnoreLines As Integer)

        Dim TheFile As StreamReader, i As Integer, CurrentLine As String, Col As Collection

        Dim ThisRow As ListViewItem
        Dim ThisSubItem As ListViewItem.ListViewSubItem


        Dim MyArray(7) As String

        lv.Columns.Clear()
        lv.Clear()

        TheFile = File.OpenText(FileName)

        Dim sMySection As MySection

        Dim FieldCount As Integer = 0, icol As Integer = 0

        ' Reads 8 + IgnoreLines lines. Past the end of the file, ReadLine gives Nothing, which
        ' splits into one empty field.
        For i = 1 To 8 + IgnoreLines

            CurrentLine = TheFile.ReadLine
            Col = SplitDelimitedLine(CurrentLine, Delimiter, Qualifier)

            If i > IgnoreLines Then
                MyArray(icol) = CurrentLine
                icol = icol + 1
                If FieldCount < Col.Count Then
                    FieldCount = Col.Count
                End If
            End If

        Next

        For i = 1 To FieldCount
            lv.Columns.Add("Column " & i, 100, HorizontalAlignment.Left)
        Next

        For i = 0 To 7
            ' Empty and Nothing entries both compare equal to "" here, so blank lines and lines
            ' past the end of the file produce no row.
            If MyArray(i) <> "" Then

                Col = SplitDelimitedLine(MyArray(i), Delimiter, Qualifier)

                For icol = 1 To Col.Count

                    sMySection = Col.Item(icol)

                    If icol = 1 Then
                        ThisRow = New System.Windows.Forms.ListViewItem(sMySection.Section)
                    Else
                        ThisSubItem = New System.Windows.Forms.ListViewItem.ListViewSubItem
                        ThisSubItem.Text = sMySection.Section
                        ThisRow.SubItems.Add(ThisSubItem)
                    End If

                Next

                lv.Items.Add(ThisRow)
            End If
        Next
        TheFile.Close()
        sMySection = Nothing
    End Sub

    Public Class MySection
        Public Section As String
        Sub New(ByVal newName As String)
            Me.Section = newName
        End Sub
    End Class

End Module
