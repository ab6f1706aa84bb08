' Keeps a per-user favourites list, a chart-template list and stored price alerts in files under
' the Windows system directory, whose path each routine fetches with GetSystemDirectory into a
' MAX_PATH buffer. SaveMyFavorites rewrites winmf.dat through a temp file and LoadMyFavorites
' reads it back into the favourites grid, sorted by name. LoadChartTemplates and ClearTemplates
' list and empty the mct folder. Values in the nav and alert files are encrypted with a shared
' Simple3Des key, and RemoveCommaAndLF and AddCommaAndLF hide and restore commas and line breaks
' so each value fits in one comma-delimited field. ScanSecuritiesForAlertAtStartup decodes each
' alert row and hands it to ScanSecurityForAlert, which loads the security's quotes and shows a
' form when the condition holds.
#Region "Imports"

Imports ActiproSoftware.Shared.UI
Imports ActiproSoftware.UIStudio.Bar.Net20
Imports System.IO.Ports
Imports STOCKCHARTXLib
Imports System.IO
Imports System.IO.DirectoryInfo
Imports System.Security.Cryptography
Imports System.Text
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel
Imports Ionic.Zip

#End Region

Partial Module Module1

#Region "Constanst And API Declarations"

#End Region

#Region "Functions and Sub"


    ''' <summary>
    ''' Adds one four-field entry to winmf.dat, or removes a matching entry when RemoveFromList is
    ''' True. Every surviving row is copied to a temp file with a fresh running number as a fifth
    ''' column, and the temp file then replaces the original.
    ''' </summary>
    Public Sub SaveMyFavorites(Optional ByVal RemoveFromList As Boolean = False, Optional ByVal xFLD1 As String = "", Optional ByVal xFLD2 As String = "", Optional ByVal xFLD3 As String = "", Optional ByVal xFLD4 As String = "")
        Dim LC As Integer
        Dim sOutPutFileNmp1 As String
        Dim sOutPutFileNmTemp As String
        Dim sb As New System.Text.StringBuilder(MAX_PATH)
        Dim retval1 As Long = GetSystemDirectory(sb, MAX_PATH)
        sOutPutFileNmp1 = sb.ToString & "\winmf.dat"
        ' The temp file is opened in append mode, so it has to be gone before the rewrite starts;
        ' the last steps of this method delete it.
        sOutPutFileNmTemp = My.Computer.FileSystem.SpecialDirectories.Temp & "\winmfTemp.dat"
        LC = 1
        ' Opening and closing an append writer creates an empty file, so the parsers below always
        ' have a file to open.
        If Not My.Computer.FileSystem.FileExists(sOutPutFileNmp1) Then My.Computer.FileSystem.OpenTextFileWriter(sOutPutFileNmp1, True).Close()
        ' Removal skips the duplicate check and goes straight to the rewrite, which leaves out the
        ' matching row.
        If RemoveFromList Then
            GoTo FixSaveMyFavoritesAtEnd
        Else
            ' See If This Security Is Already In This List
            If My.Computer.FileSystem.FileExists(sOutPutFileNmp1) Then
                ' Duplicate check: any existing row whose first three fields match the first three
                ' arguments ends the method with the file unchanged; the fourth field is not
                ' compared.
                Using parser As Global.Microsoft.VisualBasic.FileIO.TextFieldParser = New Global.Microsoft.VisualBasic.FileIO.TextFieldParser(sOutPutFileNmp1)
                    With parser
                        .TextFieldType = Global.Microsoft.VisualBasic.FileIO.FieldType.Delimited
                        .SetDelimiters(",")
                        Dim currentRow As String()
                        While Not parser.EndOfData
                            currentRow = parser.ReadFields
                            Dim xFLD1H As String = ""
                            Dim xFLD2H As String = ""
                            Dim xFLD3H As String = ""
                            Dim xFLD4H As String = ""
                            Dim currentField As String
                            Dim LC2 As Integer = 1
                            For Each currentField In currentRow
                                Select Case LC2
                                    Case 1
                                        xFLD1H = currentField
                                    Case 2
                                        xFLD2H = currentField
                                    Case 3
                                        xFLD3H = currentField
                                    Case 4
                                        xFLD4H = currentField
                                End Select
                                LC2 = LC2 + 1
                            Next
                            Dim frmD As frmShowChart = MDIParent.ActiveMdiChild
                            With frmD
                                ' Both sides are trimmed here, so " ABC" and "ABC" count as the
                                ' same entry.
                                If Trim(xFLD1H) = Trim(xFLD1) And Trim(xFLD2H) = Trim(xFLD2) And Trim(xFLD3H) = Trim(xFLD3) Then
                                    'ALREADY IN LIST DO NOTHING
                                    Exit Sub
                                End If
                            End With
                            LC = LC + 1
                        End While
                    End With
                End Using
            Else
                LC = 1
            End If
            ' Continue

        End If
' Rewrite pass: reads every row and writes it to the temp file with its fields trimmed and a new
' sequence number.
FixSaveMyFavoritesAtEnd:
        Dim xFLD1S, xFLD2S, xFLD3S As String
        Dim aryCellsXS As String()
        Dim currentFieldXS As String
        Dim LC2XS As Integer
        Using parserXS As New TextFieldParser(sOutPutFileNmp1)
            With parserXS
                parserXS.TextFieldType = FieldType.Delimited
                parserXS.Delimiters = New String() {","}
                Dim XLC As Integer = 0
                xFLD1S = ""
                xFLD2S = ""
                xFLD3S = ""
                ' Get 2,3,4
                Dim xFLD4S As String
                While Not .EndOfData
                    ' Get 1
                    xFLD1S = ""
                    ' Fields are reset for each row, so a row with fewer than four fields writes
                    ' empty strings for the missing ones.
                    xFLD2S = ""
                    xFLD3S = ""
                    xFLD4S = ""
                    LC2XS = 1
                    ' Get 1,2,3
                    aryCellsXS = parserXS.ReadFields()
                    For Each currentFieldXS In aryCellsXS
                        Select Case LC2XS
                            Case 1
                                xFLD1S = currentFieldXS
                            Case 2
                                xFLD2S = currentFieldXS
                            Case 3
                                xFLD3S = currentFieldXS
                            Case 4
                                xFLD4S = currentFieldXS
                        End Select
                        LC2XS = LC2XS + 1
                    Next
                    XLC = XLC + 1
                    ' The writer is opened and closed for each row, appending one line at a time
                    ' to the temp file.
                    Dim sobj1 As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(sOutPutFileNmTemp, True)
                    If RemoveFromList = True Then
                        ' Removal drops a row only when all four fields match; the file's fields
                        ' are trimmed but the arguments are compared as given, so an argument with
                        ' stray spaces matches nothing.
                        If Not (xFLD1 = Trim(xFLD1S) And xFLD2 = Trim(xFLD2S) And xFLD3 = Trim(xFLD3S) And xFLD4 = Trim(xFLD4S)) Then
                            ' XLC counts rows read, including skipped ones, so removing the second
                            ' of three rows leaves rows numbered 1 and 3.
                            sobj1.WriteLine(Trim(xFLD1S) & "," & Trim(xFLD2S) & "," & Trim(xFLD3S) & "," & Trim(xFLD4S) & "," & XLC)
                        End If
                    Else
                        sobj1.WriteLine(Trim(xFLD1S) & "," & Trim(xFLD2S) & "," & Trim(xFLD3S) & "," & Trim(xFLD4S) & "," & XLC)
                    End If
                    sobj1.Close()
                    My.Application.DoEvents()
                End While
                ' On removal no new row is added; on an add, the new entry goes last with the next
                ' number, e.g. number 3 after two existing rows.
                If RemoveFromList Then GoTo ReplaceFavoritesFile
                XLC = XLC + 1
                Dim sobj As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(sOutPutFileNmTemp, True)
                sobj.WriteLine(Trim(xFLD1) & "," & Trim(xFLD2) & "," & Trim(xFLD3) & "," & Trim(xFLD4) & "," & XLC)
                sobj.Close()
            End With
        End Using
ReplaceFavoritesFile:
        ' Errors in the file swap are ignored; if no row was written the temp file doesn't exist,
        ' the copy fails, and winmf.dat is left deleted, which LoadMyFavorites treats as an empty
        ' list.
        On Error Resume Next
        ' The original is deleted first because CopyFile without overwrite fails when the target
        ' exists.
        If My.Computer.FileSystem.FileExists(sOutPutFileNmp1) Then My.Computer.FileSystem.DeleteFile(sOutPutFileNmp1)
        My.Computer.FileSystem.CopyFile(sOutPutFileNmTemp, sOutPutFileNmp1)
        My.Computer.FileSystem.DeleteFile(sOutPutFileNmTemp)
    End Sub


    ''' <summary>
    ''' Rebuilds the favourites grid from winmf.dat, putting the first four fields of each row into
    ''' columns 0 to 3; the fifth, numbering column is ignored.
    ''' </summary>
    Public Sub LoadMyFavorites()
        MDIParent.DGFavoriteSecurities.Rows.Clear()
        Dim LC As Integer = 0
        Dim sb As New System.Text.StringBuilder(MAX_PATH)
        Dim retval1 As Long = GetSystemDirectory(sb, MAX_PATH)
        Dim sOutPutFileNmp1 As String = sb.ToString() & "\winmf.dat"
        Dim mm As Integer = 0
        ' With no file the grid is simply left empty.
        If Not My.Computer.FileSystem.FileExists(sOutPutFileNmp1) Then Exit Sub
        Dim xFLD1 As String
        Dim xFLD2 As String
        Dim xFLD3 As String
        Dim xFLD4 As String
        Using parser As New TextFieldParser(sOutPutFileNmp1)
            With parser
                .TextFieldType = FieldType.Delimited
                .Delimiters = New String() {","}
                Dim aryCells As String()
                Dim currentField As String
                Dim FirstLine As Boolean = True
                While Not .EndOfData
                    aryCells = .ReadFields()
                    xFLD1 = ""
                    xFLD2 = ""
                    xFLD3 = ""
                    xFLD4 = ""
                    Dim LC2 As Integer = 1
                    For Each currentField In aryCells

                        Select Case LC2
                            Case 1
                                xFLD1 = currentField
                            Case 2
                                xFLD2 = currentField
                            Case 3
                                xFLD3 = currentField
                            Case 4
                                xFLD4 = currentField
                        End Select
                        LC2 = LC2 + 1
                    Next
                    With MDIParent
                        ' Rows with a blank first field are skipped, so blank lines add nothing to
                        ' the grid.
                        If Trim(xFLD1) <> "" Then
                            Dim NewRow As Integer = MDIParent.DGFavoriteSecurities.Rows.Add()
                            MDIParent.DGFavoriteSecurities.Rows(NewRow).Cells(0).Value = xFLD1
                            MDIParent.DGFavoriteSecurities.Rows(NewRow).Cells(1).Value = xFLD2
                            MDIParent.DGFavoriteSecurities.Rows(NewRow).Cells(2).Value = xFLD3
                            MDIParent.DGFavoriteSecurities.Rows(NewRow).Cells(3).Value = xFLD4
                        End If
                    End With
                    mm = mm + 1
                    With MDIParent
                        Dim ToolStripMenuItem1 As New ToolStripMenuItem
                        ' Ampersands are doubled because a single & in menu text marks a keyboard
                        ' shortcut.
                        ToolStripMenuItem1.Text = mm & ". " & Replace(xFLD1, "&", "&&")
                    End With
                End While
            End With
        End Using
        With MDIParent.DGFavoriteSecurities
            ' File order is not kept; the grid is sorted by the first column and the top row is
            ' selected so a favourite is always selected when any exist.
            .Sort(.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
            If .Rows.Count > 0 Then
                .Rows(0).Selected = True
            End If
        End With
    End Sub


    ''' <summary>
    ''' Lists chart templates from the mct folder in the grid, one row per template name, however
    ''' many numbered files share that name.
    ''' </summary>
    Public Sub LoadChartTemplates()
        Dim sTmp As String
        Dim sb1 As New System.Text.StringBuilder(MAX_PATH)
        Dim retval1 As Long = GetSystemDirectory(sb1, MAX_PATH)
        ' GetFiles throws if the mct folder does not exist, so the folder must be present before
        ' this is called.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(sb1.ToString & "\mct")
            ' Drops the last four characters of the file name, e.g. "TREND2.tf" becomes "TREND"; a
            ' name shorter than four characters makes Substring throw.
            sTmp = My.Computer.FileSystem.GetName(foundFile).Substring(0, Len(My.Computer.FileSystem.GetName(foundFile)) - 4)
            ' These two template names are shown with a fixed prefix; the duplicate check below
            ' compares the prefixed name.
            If sTmp = "GOLDEN-DEATH CROSS" Or sTmp = "MA-BB-PSAR" Then
                sTmp = "ELDELIN - " & sTmp
            End If
            If MDIParent.DGChartTemplates.RowCount = 0 Then
                ' Only files ending in 1.tf, 2.tf or 3.tf count, so TREND1.tf, TREND2.tf and
                ' TREND3.tf together give one "TREND" row.
                If My.Computer.FileSystem.GetName(foundFile).EndsWith("1.tf") Or My.Computer.FileSystem.GetName(foundFile).EndsWith("2.tf") Or My.Computer.FileSystem.GetName(foundFile).EndsWith("3.tf") Then
                    Dim NewRow As Integer = MDIParent.DGChartTemplates.Rows.Count
                    MDIParent.DGChartTemplates.Rows.Add()
                    MDIParent.DGChartTemplates.Rows(NewRow).Cells(0).Value = sTmp
                End If
            Else
                Dim AddItem As Boolean = False
                ' AddItem becomes True when the name is already in the grid, and in that case
                ' nothing is added.
                For i As Integer = 0 To MDIParent.DGChartTemplates.RowCount - 1
                    If MDIParent.DGChartTemplates.Rows(i).Cells(0).Value = sTmp Then
                        AddItem = True
                        Exit For
                    End If
                Next
                If AddItem = False Then
                    If My.Computer.FileSystem.GetName(foundFile).EndsWith("1.tf") Or My.Computer.FileSystem.GetName(foundFile).EndsWith("2.tf") Or My.Computer.FileSystem.GetName(foundFile).EndsWith("3.tf") Then
                        Dim NewRow As Integer = MDIParent.DGChartTemplates.Rows.Count
                        MDIParent.DGChartTemplates.Rows.Add()
                        MDIParent.DGChartTemplates.Rows(NewRow).Cells(0).Value = sTmp
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Deletes every file in the mct folder; like LoadChartTemplates it throws if the folder is
    ''' missing.
    ''' </summary>
    Public Sub ClearTemplates()
        Dim sb As New System.Text.StringBuilder(MAX_PATH)
        Dim retval As Long = GetSystemDirectory(sb, MAX_PATH)
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(sb.ToString & "\mct")
            ' The existence check skips any file removed between the listing and the delete.
            If My.Computer.FileSystem.FileExists(foundFile) Then
                My.Computer.FileSystem.DeleteFile(foundFile)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the first field of the first well-formed line of a nav file, decrypted and with
    ''' commas and line breaks restored.
    ''' </summary>
    Public Function GetNavName(ByVal FLNM As String) As String
        Dim Simple3Des As New Simple3Des("147852")
        Dim f1 As String
        Dim sb As New System.Text.StringBuilder(MAX_PATH)
        Dim retval1 As Long = GetSystemDirectory(sb, MAX_PATH)

        ' Creates the mcn folder as a side effect, even though the file read here is given by its
        ' full path.
        If Not My.Computer.FileSystem.DirectoryExists(sb.ToString & "\mcn") Then My.Computer.FileSystem.CreateDirectory(sb.ToString & "\mcn")
        ' A missing file gives an empty string; a file with no well-formed lines falls out of the
        ' loop and returns Nothing.
        If Not My.Computer.FileSystem.FileExists(Trim(FLNM)) Then Return ""
        Dim f11 As String = ""
        Dim cc As Integer = 1
        Using MyReader As New Global.Microsoft.VisualBasic.FileIO.TextFieldParser(Trim(FLNM))
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            Dim currentRow As String()
            'Loop through all fields in the file.
            'If any lines are corrupt, report an error and continue parsing.
            While Not MyReader.EndOfData
                ' A malformed line is skipped without advancing cc, so the next well-formed line
                ' is treated as the first.
                Try
                    currentRow = MyReader.ReadFields()
                    Dim currentField As String
                    Dim CurrentColumn As Integer = 1
                    'Loop through each field in the line
                    For Each currentField In currentRow
                        Select Case CurrentColumn
                            Case 1
                                f11 = ""
                                f11 = currentField
                        End Select
                        CurrentColumn = CurrentColumn + 1
                    Next
                    ' Only the first parsed line matters; the function returns on it, and a line
                    ' with no fields passes an empty string to DecryptData.
                    If cc = 1 Then
                        f1 = AddCommaAndLF(Simple3Des.DecryptData(f11))
                        Return f1
                    End If
                    cc = cc + 1
                Catch ex As FileIO.MalformedLineException
                End Try
            End While
        End Using
    End Function

    ''' <summary>
    ''' Same as GetNavName but takes the seventh field of the first well-formed line.
    ''' </summary>
    Public Function GetNavFileNMNM(ByVal FLNM As String) As String
        Dim Simple3Des As New Simple3Des("147852")
        Dim f4 As String
        Dim sb As New System.Text.StringBuilder(MAX_PATH)
        Dim retval1 As Long = GetSystemDirectory(sb, MAX_PATH)

        If Not My.Computer.FileSystem.DirectoryExists(sb.ToString & "\mcn") Then My.Computer.FileSystem.CreateDirectory(sb.ToString & "\mcn")
        If Not My.Computer.FileSystem.FileExists(Trim(FLNM)) Then Return ""

        Dim f41 As String = ""
        Dim cc As Integer = 1
        Using MyReader As New Global.Microsoft.VisualBasic.FileIO.TextFieldParser(Trim(FLNM))
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            Dim currentRow As String()
            'Loop through all fields in the file.
            'If any lines are corrupt, report an error and continue parsing.
            While Not MyReader.EndOfData
                Try

                    currentRow = MyReader.ReadFields()
                    Dim currentField As String
                    Dim CurrentColumn As Integer = 1
                    'Loop through each field in the line
                    For Each currentField In currentRow
                        Select Case CurrentColumn

                            ' If the first line has fewer than seven fields, f41 stays empty and
                            ' the empty string is decrypted.
                            Case 7

                                f41 = ""
                                f41 = currentField
                        End Select
                        CurrentColumn = CurrentColumn + 1
                    Next
                    If cc = 1 Then
                        f4 = AddCommaAndLF(Simple3Des.DecryptData(f41))

                        Return f4
                    End If
                    cc = cc + 1
                Catch ex As FileIO.MalformedLineException
                End Try
            End While
        End Using
    End Function

    ''' <summary>
    ''' Hides commas, LF, CRLF and CR behind single accented characters so text can be stored as one
    ''' field in a comma-delimited line.
    ''' </summary>
    Public Function RemoveCommaAndLF(ByVal Exp As String) As String
        Exp = Replace(Exp, ",", "ý", 1, -1, vbTextCompare)
        ' LF is replaced before CRLF, so the CRLF pass never matches: "a" CR LF "b" becomes "a" CR
        ' "ÿb" and then "aëÿb".
        Exp = Replace(Exp, vbLf, "ÿ", 1, -1, vbTextCompare)
        Exp = Replace(Exp, vbCrLf, "é", 1, -1, vbTextCompare)
        Exp = Replace(Exp, vbCr, "ë", 1, -1, vbTextCompare)
        RemoveCommaAndLF = "" & Exp
    End Function

    ''' <summary>
    ''' Reverses RemoveCommaAndLF; "aëÿb" comes back as "a" CR LF "b", because ÿ and ë are restored
    ''' to LF and CR separately.
    ''' </summary>
    Public Function AddCommaAndLF(ByVal Exp As String) As String
        ' Any of these characters already in the original text also turn into commas or line
        ' breaks here, and vbTextCompare makes the match ignore case, so uppercase forms are
        ' converted too.
        Exp = Replace(Exp, "ý", ",", 1, -1, vbTextCompare)
        Exp = Replace(Exp, "ÿ", vbLf, 1, -1, vbTextCompare)
        Exp = Replace(Exp, "é", vbCrLf, 1, -1, vbTextCompare)
        Exp = Replace(Exp, "ë", vbCr, 1, -1, vbTextCompare)
        AddCommaAndLF = "" & Exp
    End Function

    ''' <summary>
    ''' Checks every stored alert in winaltrs.dat once; each row holds eight encrypted fields, and
    ''' each decoded row is passed to ScanSecurityForAlert.
    ''' </summary>
    Public Sub ScanSecuritiesForAlertAtStartup()
        If MCVersion = "MC" Then Exit Sub

        Dim sb1 As New System.Text.StringBuilder(MAX_PATH)
        Dim retval1 As Long = GetSystemDirectory(sb1, MAX_PATH)
        Dim sOutPutFileNmp1 As String = sb1.ToString() & "\winaltrs.dat"

        If Not My.Computer.FileSystem.FileExists(sOutPutFileNmp1) Then Exit Sub

        Dim Simple3Des As New Simple3Des("147852")
        Dim FLNM As String = ""
        Dim FTYP As String = ""
        Dim FLNM1 As String = ""
        Dim FT As String = ""
        Dim NMNM As String = ""
        Dim USR As String = ""
        Dim TYPFLD As String = ""
        Dim CND As String = ""

        If My.Computer.FileSystem.FileExists(sOutPutFileNmp1) Then
            ' A malformed line is skipped and the scan goes on with the next one.
            Using MyReader As New Global.Microsoft.VisualBasic.FileIO.TextFieldParser(sOutPutFileNmp1)
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.SetDelimiters(",")
                Dim currentRow As String()
                'Loop through all fields in the file.
                'If any lines are corrupt, report an error and continue parsing.
                While Not MyReader.EndOfData
                    Try

                        currentRow = MyReader.ReadFields()
                        Dim currentField As String
                        Dim CurrentColumn As Integer = 1
                        'Loop through each field in the line
                        For Each currentField In currentRow
                            ' The field variables are declared outside the loop and set only when
                            ' their column is present, so a short row reuses values from the
                            ' previous row.
                            Select Case CurrentColumn

                                Case 1
                                    FLNM = ""
                                    FLNM = currentField
                                Case 2
                                    FTYP = ""
                                    FTYP = currentField
                                Case 3
                                    FLNM1 = ""
                                    FLNM1 = currentField
                                Case 4
                                    FT = ""
                                    FT = currentField
                                Case 5
                                    NMNM = ""
                                    NMNM = currentField
                                Case 6
                                    USR = ""
                                    USR = currentField
                                Case 7
                                    TYPFLD = ""
                                    TYPFLD = currentField
                                Case 8
                                    CND = ""
                                    CND = currentField
                            End Select
                            CurrentColumn = CurrentColumn + 1
                        Next
                        Dim FLNMNL As String = AddCommaAndLF(Simple3Des.DecryptData(FLNM))
                        Dim FTYPNL As String = AddCommaAndLF(Simple3Des.DecryptData(FTYP))
                        Dim FLNM1NL As String = AddCommaAndLF(Simple3Des.DecryptData(FLNM1))
                        Dim NMNMNL As String = AddCommaAndLF(Simple3Des.DecryptData(NMNM))
                        Dim USRNL As String = AddCommaAndLF(Simple3Des.DecryptData(USR))
                        Dim TYPFLDNL As String = AddCommaAndLF(Simple3Des.DecryptData(TYPFLD))
                        ' The threshold is converted to Double; a value that isn't numeric throws
                        ' an exception that the MalformedLineException handler doesn't catch,
                        ' which ends the scan.
                        Dim CNDNL As Double = AddCommaAndLF(Simple3Des.DecryptData(CND))
                        ' Column order as passed: 1 name, 2 symbol, 3 file path, 6 field name, 7
                        ' condition, 8 threshold and 5 message.
                        ScanSecurityForAlert(FLNMNL, FTYPNL, FLNM1NL, USRNL, TYPFLDNL, CNDNL, NMNMNL)
                        My.Application.DoEvents()
                    Catch ex As FileIO.MalformedLineException
                    End Try
                End While
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Returns True when field FLD of security SM at file PT meets condition CND against PRC, and
    ''' then shows an alert form. Returns False when it doesn't, when the file or security is
    ''' missing, or when the record set has no fields.
    ''' </summary>
    Public Function ScanSecurityForAlert(ByVal NM As String, ByVal SM As String, ByVal PT As String, ByVal FLD As String, ByVal CND As String, ByVal PRC As Double, ByVal MSG As String) As Boolean
        Dim AlertFound As Boolean = False
        Dim StockPath As String = PT
        ' StockPath keeps the full file path for the existence check and the form, while PT
        ' becomes its parent folder, which is opened as the portfolio.
        PT = My.Computer.FileSystem.GetParentPath(PT)
        ' Exit Function here returns the default False.
        If Not My.Computer.FileSystem.FileExists(StockPath) Then
            MsgBox(" '" & NM & "' is not available at '" & PT & "'    " & vbCrLf & vbCrLf & " Unable to Check for Alert                  ", MsgBoxStyle.Critical, "VelriVia®")
            Exit Function
        End If
        Dim TAData As New TA_Database
        Dim RSData As New TA_RecordSet
        Dim Folder As New Portfolio(PT, True, False)
        Dim MFCl As Metafile
        ' The symbol is tried first padded with spaces to 14 characters and then as given, so both
        ' stored forms are found.
        MFCl = Folder.Security(SM.PadRight(14, " "c))
        If MFCl Is Nothing Then MFCl = Folder.Security(SM)
        If MFCl Is Nothing Then
            MsgBox(" '" & NM & "' is not available at '" & PT & "'    ", MsgBoxStyle.Critical, "VelriVia®")
            Exit Function
        End If
        MFCl.LoadQuotes()
        Dim d1 As Object = MFCl.QuoteData(0).GetQTime
        TAData.OpenMetaStockFormatDatabase(MFCl, 50, MFCl.TimeFrame)
        RSData = TAData.getRecordset
        If RSData.getFieldCount > 0 Then
            ' Reads the named field at position getRecordCount of the record set.
            Dim d2 As Double = RSData.getField(FLD).getValue(TAData.getRecordCount)
            ' Any condition other than ">=" is treated as at-or-below: with PRC 100 and a value of
            ' 102, ">=" alerts and "<=" does not.
            If CND = ">=" Then
                If (d2 >= PRC) Then AlertFound = True
            Else
                If (d2 <= PRC) Then AlertFound = True
            End If
            If (AlertFound) Then
                Dim frmAlertDp As New frmAlertDisplay
                With frmAlertDp
                    ' CalledFromAlertWindoe marks a check started by hand: the form is centred,
                    ' and when nothing is found a "None" message is shown; the startup scan stays
                    ' silent.
                    If CalledFromAlertWindoe Then .StartPosition = FormStartPosition.CenterScreen
                    .txtName.Text = NM
                    .txtSymbol.Text = SM
                    .txtFileName.Text = StockPath
                    ' VOLUME is shown with no decimals, every other field with two.
                    If FLD = "VOLUME" Then
                        .txtCondition.Text = FLD & " " & CND & " " & FormatNumber(PRC, 0, TriState.True, TriState.False, TriState.False)
                        .txtCurrentValue.Text = FLD & " = " & FormatNumber(d2, 0, TriState.True, TriState.False, TriState.False)
                    Else
                        .txtCondition.Text = FLD & " " & CND & " " & FormatNumber(PRC, 2, TriState.True, TriState.False, TriState.False)
                        .txtCurrentValue.Text = FLD & " = " & FormatNumber(d2, 2, TriState.True, TriState.False, TriState.False)
                    End If
                    .txtMessage.Text = MSG
                    .Show()
                End With
            Else
                If CalledFromAlertWindoe Then
                    MsgBox(" None...          ", MsgBoxStyle.Information, "Alert")
                End If
            End If
            ' The database is closed only in this branch; when the record set has no fields it is
            ' left open.
            TAData.CloseDatabase()
            TAData = Nothing
            RSData = Nothing
        End If
        Return AlertFound
    End Function

    ''' <summary>
    ''' Sets a fixed black-on-white colour scheme on the active chart window's colour fields; the
    ''' active MDI child must be a frmShowChart for the assignment to work.
    ''' </summary>
    Public Sub SetDefaultChartColours()
        Dim FC As frmShowChart = MDIParent.ActiveMdiChild
        With FC
            .cCandleUpColour = Color.White
            .cCandleDownColour = Color.Black
            .cCandleWickColour = Color.Black
            .cVolumeColour = Color.LightGray
            .cForegroundColour = Color.Black
            .cBackgroundColour = Color.White
            .cGridColour = Color.Silver
            .cHorizontalSeparatorColour = Color.Black
            .cBarUpColour = Color.Black
            .cBarDownColour = Color.Black
            .cLineColour = Color.Black
        End With
    End Sub


#End Region

End Module
