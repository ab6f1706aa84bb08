' Rewrites a comma-separated file into a new file whose fields are each encrypted, and moves text
' values between strings and temporary files. Migrate reads the old file row by row with a
' TextFieldParser and maps up to fifteen positional fields. It cleans each field with
' RemoveCommaAndLF, encrypts it with a Module9.Simple3Des instance and appends a fifteen-field
' line to the new file. FLDToFile and FileToFLD form a pair: the first writes a cleaned string to
' a GUID-named file in the temp folder and returns its path, and the second reads a file back into
' one string.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Net.WebClient
Imports System.Exception
Imports System.Runtime.InteropServices
Module Module11
    ''' <summary>
    ''' NewFile is deleted first because rows are later appended, so the output holds only this
    ''' run's rows. Each output line carries fifteen comma-joined values, even when the input row is
    ''' shorter.
    ''' </summary>
    Sub Migrate(ByVal OldFile As String, ByVal NewFile As String)

        If My.Computer.FileSystem.FileExists(NewFile) = True Then
            My.Computer.FileSystem.DeleteFile(NewFile)
        End If

        ' One encryptor instance, built from a fixed key, serves every field of every row.
        Dim e3 As New Module9.Simple3Des("YOUR_ENCRYPTION_KEY")

        Dim bSymbol As String = "", bSymLen As String = "", bp As String = "", bpLen As String = "", bv As String = "", bvLen As String = ""
        Dim sSymbol As String = "", sSymLen As String = "", sp As String = "", spLen As String = "", sv As String = "", svLen As String = ""
        Dim Id1 As String = "", Id2 As String = "", Id3 As String = ""

        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(OldFile)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            Dim currentRow As String()
            Dim Indx As Boolean = True

            While Not MyReader.EndOfData
                currentRow = MyReader.ReadFields()
                Dim currentField As String
                Dim fnum As Integer = 1
                ' Fields are taken by position, and any past the 15th are ignored. The holders are
                ' cleared at the start of each row, so a row with fewer fields leaves the missing
                ' ones empty.
                bSymbol = "" : bSymLen = "" : bp = "" : bpLen = "" : bv = "" : bvLen = "" : sSymbol = "" : sSymLen = ""
                sp = "" : spLen = "" : sv = "" : svLen = "" : Id1 = "" : Id2 = "" : Id3 = ""
                For Each currentField In currentRow


                    Select Case fnum
                        Case Is = 1 : bSymbol = "" : bSymbol = currentField
                        Case Is = 2 : bSymLen = "" : bSymLen = currentField
                        Case Is = 3 : bp = "" : bp = currentField
                        Case Is = 4 : bpLen = "" : bpLen = currentField
                        Case Is = 5 : bv = "" : bv = currentField
                        Case Is = 6 : bvLen = "" : bvLen = currentField
                        Case Is = 7 : sSymbol = "" : sSymbol = currentField
                        Case Is = 8 : sSymLen = "" : sSymLen = currentField
                        Case Is = 9 : sp = "" : sp = currentField
                        Case Is = 10 : spLen = "" : spLen = currentField
                        Case Is = 11 : sv = "" : sv = currentField
                        Case Is = 12 : svLen = "" : svLen = currentField
                        Case Is = 13 : Id1 = "" : Id1 = currentField
                        Case Is = 14 : Id2 = "" : Id2 = currentField
                        Case Is = 15 : Id3 = "" : Id3 = currentField
                    End Select

                    fnum = fnum + 1
                Next
                Dim Bsym As String, BSymLn As String, Bpr As String, Bprln As String, Bvol As String, BvolLn As String
                Dim Ssym As String, SSymLn As String, Spr As String, SprLn As String, Svol As String, SvolLn As String
                Dim s3 As StreamWriter
                Bsym = e3.EncryptData(RemoveCommaAndLF(bSymbol))
                BSymLn = e3.EncryptData(RemoveCommaAndLF(bSymLen))
                Bpr = e3.EncryptData(RemoveCommaAndLF(bp))
                Bprln = e3.EncryptData(RemoveCommaAndLF(bpLen))
                Bvol = e3.EncryptData(RemoveCommaAndLF(bv))
                BvolLn = e3.EncryptData(RemoveCommaAndLF(bvLen))
                Ssym = e3.EncryptData(RemoveCommaAndLF(sSymbol))
                SSymLn = e3.EncryptData(RemoveCommaAndLF(sSymLen))
                Spr = e3.EncryptData(RemoveCommaAndLF(sp))
                SprLn = e3.EncryptData(RemoveCommaAndLF(spLen))
                Svol = e3.EncryptData(RemoveCommaAndLF(sv))
                SvolLn = e3.EncryptData(RemoveCommaAndLF(svLen))
                Dim ID01 As String, ID02 As String, ID03 As String
                ID01 = e3.EncryptData(RemoveCommaAndLF(Id1))
                ID02 = e3.EncryptData(RemoveCommaAndLF(Id2))
                ID03 = e3.EncryptData(RemoveCommaAndLF(Id3))

                ' The writer is opened in append mode and closed after every row, so each row is
                ' written out before the next one is read.
                s3 = My.Computer.FileSystem.OpenTextFileWriter(NewFile, True)
                My.Application.DoEvents()
                s3.WriteLine(Bsym & "," & BSymLn & "," & Bpr & "," & Bprln & "," & Bvol & "," & BvolLn & "," & _
                             Ssym & "," & SSymLn & "," & Spr & "," & SprLn & "," & Svol & "," & SvolLn & "," & _
                             ID01 & "," & ID02 & "," & ID03)
                My.Application.DoEvents()
                s3.Close()
                My.Application.DoEvents()
            End While

        End Using

    End Sub
    ''' <summary>
    ''' Returns the path of a new temp file named by a fresh GUID. The content is FLD trimmed,
    ''' emptied if it holds no character with code 32 to 127, and stripped of trailing characters
    ''' outside that range. Example: 'AB' followed by Chr(13) and Chr(10) is written as 'AB'.
    ''' </summary>
    Public Function FLDToFile(ByVal FLD As String) As String
        Dim FileGUID As String = Guid.NewGuid.ToString
        Dim FLNM As String
        FLNM = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & FileGUID
        Dim strChr As String
        Dim str As StreamWriter
        FLD = Trim(FLD)
        Dim IsText As Boolean = False
        Dim i As Integer
        For i = 32 To 127
            ' InStr returns a position, so any nonzero match counts as True. One character in the
            ' 32 to 127 range is enough to keep the text.
            If InStr(FLD, Chr(i), CompareMethod.Text) Then
                IsText = True
                Exit For
            End If
        Next i
        If IsText = False Then
            FLD = ""
        End If
        If FLD <> "" Then
            ' Reversing lets the loop drop characters from the end by removing them from the
            ' front. The loop always stops, because the check above guarantees that at least one
            ' character with code 32 to 127 exists.
            FLD = StrReverse(Trim(FLD))
            Dim fSTOP As Boolean = False
            Do Until fSTOP = True
                strChr = Mid(FLD, 1, 1)
                For i = 32 To 127
                    If strChr = Chr(i) Then
                        fSTOP = True
                        Exit For
                    End If
                Next i
                If fSTOP = False Then
                    FLD = Mid(FLD, 2, Len(FLD) - 1)
                End If
            Loop

            FLD = StrReverse(Trim(FLD))
        End If
        ' False means overwrite. WriteLine adds a line break after the text, which FileToFLD later
        ' reads back.
        str = My.Computer.FileSystem.OpenTextFileWriter(FLNM, False)
        My.Application.DoEvents()
        str.WriteLine(FLD)
        My.Application.DoEvents()
        str.Close()
        My.Application.DoEvents()
        FLDToFile = FLNM
    End Function
    ''' <summary>
    ''' Reads the whole file into one string with a CrLf after each line, then returns "" if no
    ''' character with code 32 to 127 is present. Trim removes only spaces, so the trailing CrLf
    ''' stays: a file written by FLDToFile from 'AB' comes back as 'AB' plus CrLf.
    ''' </summary>
    Public Function FileToFLD(ByVal FLNM As String) As String
        Dim sFLD As String = ""
        Dim f As StreamReader
        f = My.Computer.FileSystem.OpenTextFileReader(FLNM)
        Dim line As String
        Do While Not f.EndOfStream
            sFLD = sFLD + f.ReadLine
            ' Peek returns the next character's code as an Integer (-1 at the end), which becomes
            ' a numeric string here. It never equals vbCrLf, so a CrLf is added after every line.
            line = f.Peek()
            If line <> vbCrLf Then
                sFLD = sFLD & vbCrLf
            End If
        Loop
        sFLD = Trim(sFLD)
        Dim IsText As Boolean = False
        Dim i As Integer
        For i = 32 To 127
            If InStr(sFLD, Chr(i), CompareMethod.Text) Then
                IsText = True
                Exit For
            End If
        Next i
        If IsText = False Then
            sFLD = ""
        End If
        FileToFLD = Trim(sFLD)
        f.Close()
        My.Application.DoEvents()
    End Function
End Module
