''' <summary>
''' Keeps a text file's contents in memory as a single string of name=value entries, each ended by a
''' comma, and edits that string in place. The constructor loads the file, strips line breaks and
''' only then sets state to 1; every other public method throws while state is still 0. Write, Read,
''' ReadIgnore and Delete all locate entries through FindEntry, and Save overwrites the file with
''' the edited string.
''' </summary>
Public Class NormalCSV
    Private FileN As String
    Private Data As String
    Private state As Integer = 0
    Sub New(ByVal File As String)
        Dim mystream As System.IO.FileStream
        Try
            Me.FileN = File
            mystream = New System.IO.FileStream(Me.FileN, IO.FileMode.OpenOrCreate)
            Dim reader As New System.IO.StreamReader(mystream)
            Me.Data = reader.ReadToEnd
            ' Line feeds and carriage returns are removed so the text is one line and only commas
            ' separate entries.
            Me.Data = Replace(Me.Data, Chr(10), "")
            Me.Data = Replace(Me.Data, Chr(13), "")
            ' Reached only if opening and reading succeeded, so a failed load leaves every other
            ' method throwing.
            Me.state = 1
        Catch ex As Exception
            MsgBox("CSV file not loaded: " & ex.Message)

        Finally
            If Not mystream Is Nothing Then
                mystream.Close()
                mystream.Close()
            End If
        End Try
    End Sub
    Private Function FindEntry(ByVal name As String) As Integer
        If Me.Data Is Nothing Then Return -1
        ' A comma is prefixed so a name at the very start still matches, and the trailing "="
        ' stops "b" matching "ab=". Because the prefix shifts everything by one, the returned
        ' index is the name's start in Data: for "a=1,b=2," and "b", ",b=" sits at 4, where "b"
        ' begins.
        Return ("," & Me.Data.Replace(Chr(10), ",")).IndexOf("," & name & "=")
    End Function
    Sub Close()
        Me.FileN = Nothing
        Me.Data = Nothing
        Me.Finalize()
    End Sub

    Function Write(ByVal Name As String, ByVal value As String) As Integer
        If Me.state = 0 Then Throw New Exception("No CSV file loaded")
        Dim i1 As Integer
        If Me.Data Is Nothing Then
            i1 = -1
        Else
            i1 = FindEntry(Name)
        End If
        If i1 < 0 Then
            ' A missing name is appended with its own trailing comma, keeping every entry
            ' comma-terminated.
            Me.Data = Me.Data & Name & "=" & value & ","

            Return 1 '</NOTFOUND>
        End If
        Dim Index As Integer
        ' Skips the name and "=" to reach the value. For "a=1,b=2," and Write("b","9"): i1=4,
        ' Index=6, one character is removed and "9" inserted, giving "a=1,b=9,".
        Index = i1 + Name.Length + 1
        Me.Data = Me.Data.Remove(Index, Me.Data.Substring(Index).IndexOf(","))
        Me.Data = Me.Data.Insert(Index, value)

        Return 1

    End Function
    Function WriteCSVLine(ByVal value As String) As Integer
        If Me.state = 0 Then Throw New Exception("No CSV file loaded")
        Me.Data = Me.Data & value & Chr(10)
        Return 1
    End Function
    Function Read(ByVal name As String) As String
        Dim temp, Return_Value As String
        If Me.state = 0 Then Throw New Exception("CSV file not loaded")
        If FindEntry(name) < 0 Then '</NOTFOUND>
            Throw New Exception("Name not found")
        End If
        Dim Index As Integer
        Index = FindEntry(name) + name.Length + 1
        temp = Me.Data.Substring(Index)
        ' The value runs from Index up to the next comma.
        Return_Value = Me.Data.Substring(Index, temp.IndexOf(","))
        Return Return_Value
    End Function
    Function ReadAll() As String()
        If Me.state = 0 Then Throw New Exception("CSV file not loaded")
        Try
            ' The trailing comma yields a final empty element, so "a=1," splits into "a=1" and "".
            Return Split(Me.Data, ",")
        Catch ex As Exception
            Throw New Exception("Could not Read Contents")
        End Try
    End Function
    Function ReadIgnore(ByVal name As String) As String ' <returns a null string "" if not found </Returns>
        If Me.state = 0 Then Throw New Exception("File not loaded")
        Dim temp, Return_Value As String
        If FindEntry(name) < 0 Then '</NOTFOUND>
            Return ""
        End If
        Dim Index As Integer
        Index = FindEntry(name) + name.Length + 1
        temp = Me.Data.Substring(Index)
        Return_Value = Me.Data.Substring(Index, temp.IndexOf(","))
        Return Return_Value
    End Function
    Function Delete(ByVal name As String) As Integer
        If Me.state = 0 Then Throw New Exception("CSV file not loaded")
        If FindEntry(name) < 0 Then
            Throw New Exception("Name not found")
        End If
        Dim position As Integer
        Dim take As Integer
        position = FindEntry(name)
        take = Me.Data.Substring(position).IndexOf(",")
        ' Removes the entry plus its comma: for "a=1,b=2," and "b", position 4 and take 3 leave
        ' "a=1,".
        Me.Data = Me.Data.Remove(position, take + 1)
        Return 1
    End Function
    Function DeleteALL() As Integer
        If Me.state = 0 Then Throw New Exception("CSV file not loaded")
        Me.Data = ""
        Return 1
    End Function
    Function Save() As Integer
        If Me.state = 0 Then Throw New Exception("No CSV loaded")
        Dim Return_Value As Integer = 0
        Dim mystream As System.IO.FileStream
        Dim myWriter As System.IO.StreamWriter
        Try
            ' Create truncates any existing file; the newline WriteLine adds is stripped again on
            ' the next load.
            mystream = New System.IO.FileStream(Me.FileN, IO.FileMode.Create)
            myWriter = New System.IO.StreamWriter(mystream)
            myWriter.WriteLine(Me.Data)
            Return_Value = 1
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Not mystream Is Nothing Then
                myWriter.Close()
                mystream.Close()
            End If
        End Try
        Return Return_Value

    End Function
End Class
