''' <summary>
''' Builds an encrypted scan report for a set of securities and then closes itself. On first
''' activation it reads column definitions from a file in the "mcn" folder under the system
''' directory, and it writes two header rows to a report in "mcnr". ProcessEachRow then takes
''' securities from a group file or a ".ns" list in "mcns", loads each one's quotes and evaluates up
''' to ten column formulas plus a filter through the shared Parse state (FRSTTM, ARR, ARRNumber,
''' ReturnArray, ErrorFoundInExpression, ScanDB). Every security that passes the filter adds one row
''' to the report. The report writer in file stays open from the header rows until ProcessEachRow
''' returns, and StopScnning, set on closing, ends the scan loops. SearchInDirectories and
''' ProcessFolder walk a folder tree, evaluating each recently updated security in the same way.
''' </summary>
Public Class frmUpdateSecurities
    Private DB As New TA_Database
    Private rsOHLCV As New TA_RecordSet
    ''' <summary>
    ''' First holds the path of the matching definition file, then is reused by ProcessEachRow for
    ''' the path of the securities list being read.
    ''' </summary>
    Private FLFLNMNM As String = ""
    Private RPTNM As String = ""
    ''' <summary>
    ''' Makes the Activated handler do its work only once, because the form can be activated again,
    ''' for example after a message box closes.
    ''' </summary>
    Private FSTTM As Boolean = True
    Private portfolio As Portfolio
    Public GRPNM As String = ""
    Public NavFLNM As String = ""
    Public NavFLNMNM As String = ""
    Public GRPFileName As String = ""
    Public CalledForGroupScanning As Boolean = False
    ''' <summary>
    ''' Set when the form closes. The scan loops check it before loading each security's data.
    ''' </summary>
    Private StopScnning As Boolean = False

    Private DirToProcess As String = ""
    Private FileToProcess As String = ""
    Public PeriodicityToProcess As String = ""
    Private FilterConditionToProcess As String = ""
    ''' <summary>
    ''' ColText, ColHeader and ColShowYN are filled at indexes 1 to 10, one per report column. Index
    ''' 0 is never used.
    ''' </summary>
    Private ColText() As String
    Private ColHeader() As String
    Private ColShowYN() As String

    ''' <summary>
    ''' Holds the ten encrypted values of the row being written, reused for the header rows and for
    ''' every data row.
    ''' </summary>
    Private Para() As String
    Private ParaName As String = ""
    Private ParaSymbol As String = ""
    Private ParaFileName As String = ""
    ''' <summary>
    ''' The report writer, opened in the Activated handler and written by ProcessEachRow and
    ''' ProcessFolder until it is closed after ProcessEachRow.
    ''' </summary>
    Private file As System.IO.StreamWriter


    Private Sub frmUpdateSecurities_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim i As Integer

        My.Application.DoEvents()
        lblMiddle.Visible = True
        ' FSTTM is cleared at once, so any activation raised while the long scan below pumps
        ' messages does not start a second run.
        If FSTTM Then
            FSTTM = False
            ColText = Nothing
            ColHeader = Nothing
            ColShowYN = Nothing
            ColArray = Nothing
            ' ReDim(10) gives indexes 0 to 10, which matches the 1-based loops used elsewhere.
            ReDim ColText(10)
            ReDim ColHeader(10)
            ReDim ColShowYN(10)
            ReDim ColArray(10)

            Dim pu As System.Text.StringBuilder = New System.Text.StringBuilder(MAX_PATH)
            ' GetSystemDirectory fills pu with the system directory path. Every working folder
            ' ("mcn", "mcnr", "mcns") is a subfolder of it.
            GetSystemDirectory(pu, MAX_PATH)
            If My.Computer.FileSystem.DirectoryExists(pu.ToString & "\mcn") = False Then
                My.Computer.FileSystem.CreateDirectory(pu.ToString & "\mcn")
            End If
            ' The first file whose GetNavFileNMNM result equals NavFLNMNM is chosen. If none
            ' matches, FLFLNMNM keeps its previous value.
            For Each fl As String In My.Computer.FileSystem.GetFiles(pu.ToString & "\mcn")
                If NavFLNMNM = GetNavFileNMNM(fl) Then
                    FLFLNMNM = fl
                    Exit For
                End If
            Next
            FileToProcess = FLFLNMNM

            Dim D3 As New Simple3Des("147852")
            Dim RowText As String = ""
            Dim RWNM As String = ""
            Dim DRNM As String = ""
            Dim COLWDT As String = ""
            Dim FLTRNM As String = ""
            Dim ColNumber As Integer = 1
            ' Each line holds up to five encrypted fields: header name, show flag, formula or
            ' directory, row text and filter. RWNM, COLWDT and DRNM are not cleared between lines,
            ' so a line with fewer fields reuses the previous line's values for the missing ones.
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(FLFLNMNM)
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.SetDelimiters(",")
                Dim currentRow As String()
                While Not (MyReader.EndOfData)
                    Try
                        currentRow = MyReader.ReadFields()
                        Dim currentField As String
                        Dim FieldNumber As Integer = 1
                        For Each currentField In currentRow
                            Select Case FieldNumber
                                Case 1
                                    RWNM = ""
                                    RWNM = AddCommaAndLF(D3.DecryptData(currentField))
                                Case 2
                                    COLWDT = ""
                                    COLWDT = AddCommaAndLF(D3.DecryptData(currentField))
                                Case 3
                                    DRNM = ""
                                    DRNM = AddCommaAndLF(D3.DecryptData(currentField))
                                Case 4
                                    RowText = ""
                                    RowText = AddCommaAndLF(D3.DecryptData(currentField))
                                Case 5
                                    FLTRNM = ""
                                    FLTRNM = AddCommaAndLF(D3.DecryptData(currentField))
                            End Select
                            FieldNumber += 1
                        Next

                        If ColNumber = 1 Then
                            DirToProcess = DRNM
                            FilterConditionToProcess = FLTRNM
                        Else
                            Select Case ColNumber
                                Case 2
                                    ColHeader(1) = RWNM & ""
                                    ColShowYN(1) = COLWDT
                                    ColText(1) = DRNM & ""
                                Case 3
                                    ColHeader(2) = RWNM & ""
                                    ColShowYN(2) = COLWDT
                                    ColText(2) = DRNM & ""
                                Case 4
                                    ColHeader(3) = RWNM & ""
                                    ColShowYN(3) = COLWDT
                                    ColText(3) = DRNM & ""
                                Case 5
                                    ColHeader(4) = RWNM & ""
                                    ColShowYN(4) = COLWDT
                                    ColText(4) = DRNM & ""
                                Case 6
                                    ColHeader(5) = RWNM & ""
                                    ColShowYN(5) = COLWDT
                                    ColText(5) = DRNM & ""
                                Case 7
                                    ColHeader(6) = RWNM & ""
                                    ColShowYN(6) = COLWDT
                                    ColText(6) = DRNM & ""
                                Case 8
                                    ColHeader(7) = RWNM & ""
                                    ColShowYN(7) = COLWDT
                                    ColText(7) = DRNM & ""
                                Case 9
                                    ColHeader(8) = RWNM & ""
                                    ColShowYN(8) = COLWDT
                                    ColText(8) = DRNM & ""
                                Case 10
                                    ColHeader(9) = RWNM & ""
                                    ColShowYN(9) = COLWDT
                                    ColText(9) = DRNM & ""
                                Case 11
                                    ColHeader(10) = RWNM & ""
                                    ColShowYN(10) = COLWDT
                                    ColText(10) = DRNM & ""
                            End Select
                        End If
                        ' A MalformedLineException is thrown by ReadFields before this increment,
                        ' so a bad line is skipped without using up a column slot.
                        ColNumber += 1
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    End Try
                End While
            End Using

            If My.Computer.FileSystem.DirectoryExists(pu.ToString & "\mcnr") = False Then
                My.Computer.FileSystem.CreateDirectory(pu.ToString & "\mcnr")
            End If
            If My.Computer.FileSystem.DirectoryExists(pu.ToString & "\mcns") = False Then
                My.Computer.FileSystem.CreateDirectory(pu.ToString & "\mcns")
            End If

            ' The report is named after the definition file with "r" appended. Any old report is
            ' deleted and the writer opens with append False, so each run starts an empty report.
            RPTNM = My.Computer.FileSystem.GetName(FLFLNMNM) + "r"
            If My.Computer.FileSystem.FileExists(pu.ToString & "\mcnr\" & Trim(RPTNM)) Then
                My.Computer.FileSystem.DeleteFile(pu.ToString & "\mcnr\" & Trim(RPTNM))
            End If
            file = My.Computer.FileSystem.OpenTextFileWriter(pu.ToString & "\mcnr\" & Trim(RPTNM), False)

            Para = Nothing
            ReDim Para(10)
            ' Header row 1 has 13 fields: "Name", "Symbol", the ten column headers and "FileName".
            ' Data rows from ProcessEachRow carry 14 fields, because a date comes before the file
            ' name.
            ParaName = D3.EncryptData(RemoveCommaAndLF("Name"))
            ParaSymbol = D3.EncryptData(RemoveCommaAndLF("Symbol"))
            For i = 1 To 10
                Para(i) = D3.EncryptData(RemoveCommaAndLF(Trim(ColHeader(i))))
            Next i
            ParaFileName = D3.EncryptData(RemoveCommaAndLF("FileName"))
            file.WriteLine(ParaName & "," & ParaSymbol & "," & Para(1) & "," & Para(2) & "," & Para(3) & "," & Para(4) & "," & Para(5) & "," & Para(6) & "," & Para(7) & "," & Para(8) & "," & Para(9) & "," & Para(10) & "," & ParaFileName)

            ' Header row 2 holds the periodicity, the group name or "None", the ten show flags and
            ' "0".
            ParaName = D3.EncryptData(RemoveCommaAndLF(PeriodicityToProcess))
            If CalledForGroupScanning = True Then
                ParaSymbol = D3.EncryptData(RemoveCommaAndLF(GRPNM))
            Else
                ParaSymbol = D3.EncryptData(RemoveCommaAndLF("None"))
            End If
            For i = 1 To 10
                Para(i) = D3.EncryptData(RemoveCommaAndLF(Trim(ColShowYN(i))))
            Next i
            ParaFileName = D3.EncryptData(RemoveCommaAndLF("0"))
            file.WriteLine(ParaName & "," & ParaSymbol & "," & Para(1) & "," & Para(2) & "," & Para(3) & "," & Para(4) & "," & Para(5) & "," & Para(6) & "," & Para(7) & "," & Para(8) & "," & Para(9) & "," & Para(10) & "," & ParaFileName)

            ' ProcessEachRow can return early when no securities list is found. The report is
            ' still closed here and then holds only the two header rows.
            ProcessEachRow()
            file.Close()

            ' Closing raises FormClosing, which shows "Done..." and sets StopScnning.
            Me.Close()
        End If


    End Sub

    Private Sub frmUpdateSecurities_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        pctRoll.Visible = False
        My.Application.DoEvents()
        lblTop.Visible = False
        lblBottom.Visible = False
        lblMiddle.Text = "Done..."
        lblMiddle.Visible = True
        My.Application.DoEvents()
        ' Pauses 200 ms after repainting, so "Done..." is shown before the form goes.
        Sleep(200)
        StopScnning = True
    End Sub

    ''' <summary>
    ''' Depth-first walk: a folder's subfolders are searched before the folder itself is processed.
    ''' Because the recursion comes before the name check, the three skipped folder names still have
    ''' their subfolders processed.
    ''' </summary>
    Private Sub SearchInDirectories(ByVal subDirs() As System.IO.DirectoryInfo)
        Dim pu As System.Text.StringBuilder = New System.Text.StringBuilder(MAX_PATH)
        GetSystemDirectory(pu, MAX_PATH)

        For Each subDir As System.IO.DirectoryInfo In subDirs
            Dim subD As System.IO.DirectoryInfo() = subDir.GetDirectories()
            If subD.Length <> 0 Then
                SearchInDirectories(subD)
            End If
            If subDir.Name = "VelriVia Info" Or subDir.Name = "VelriVia Data" Or subDir.Name = "MSSmart" Then
            Else
                ProcessFolder(subDir.FullName)
            End If
        Next
    End Sub

    ''' <summary>
    ''' LoadDaysForAnalysis stays 50 for Daily or for any periodicity not listed. For example,
    ''' Weekly loads 250 days and Yearly loads 6000.
    ''' </summary>
    Private Sub ProcessFolder(ByVal FLDR As String)
        Dim D3 As New Simple3Des("147852")
        LoadDaysForAnalysis = 50
        Dim Periodicity As String = PeriodicityToProcess
        Select Case Periodicity
            Case "Daily"
                LoadDaysForAnalysis = 50
            Case "Weekly"
                LoadDaysForAnalysis = 250
            Case "Monthly"
                LoadDaysForAnalysis = 1000
            Case "Quarterly"
                LoadDaysForAnalysis = 3500
            Case "Yearly"
                LoadDaysForAnalysis = 6000
        End Select

        ' Only folders that contain a MASTER file are treated as securities databases. Every
        ' security in them is checked in index order.
        If My.Computer.FileSystem.FileExists(FLDR + "\MASTER") Then
            portfolio = New Portfolio(FLDR, True, False)
            For i As Integer = 0 To portfolio.SecurityCount - 1
                Dim pSec As Metafile = portfolio.Security(i)
                pSec.LoadQuotes()
                If pSec.CountQuotes <= 0 Then
                Else
                    'Process only those for which we have recent data

                    If DateDiff(DateInterval.Day, pSec.LDate, Now.Date) <= 5 Then
                        lblMiddle.Text = Trim(pSec.GetName)
                        My.Application.DoEvents()


                        If StopScnning = True Then Exit For
                        ' Only the first letter of the periodicity is passed, for example "W" for
                        ' Weekly.
                        DB.OpenMetaStockFormatDatabase(pSec, LoadDaysForAnalysis, Mid(Periodicity, 1, 1))
                        rsOHLCV = DB.getRecordset
                        ' The current database and recordset are placed in the shared ScanDB and
                        ' ScanrsOHLCV before any formula is parsed for this security.
                        ScanDB = DB
                        ScanrsOHLCV = rsOHLCV
                        ' Securities with 30 or fewer records are skipped, and no row is written
                        ' for them.
                        If DB.getRecordCount > 30 Then
                            For COL As Integer = 1 To 10
                                If Trim(ColText(COL)) = "" Then
                                Else
                                    ' The shared parser state is reset before each parse: a fresh
                                    ' array of 111 recordsets (indexes 0 to 110), a zero counter,
                                    ' no result and no error. The formula is wrapped as
                                    ' "°°ARR[...]" and its outcome is read back from ReturnArray.
                                    FRSTTM = True
                                    ARR = Nothing
                                    ARR = New TA_RecordSet(110) {}
                                    ARRNumber = 0
                                    ReturnArray = Nothing
                                    ErrorFoundInExpression = False
                                    Parse("°°ARR[" & Trim(ColText(COL)) & "]")
                                    If ErrorFoundInExpression Then
                                        ColArray(COL) = Nothing
                                    Else
                                        ColArray(COL) = ReturnArray
                                    End If
                                End If
                            Next

                            ParaName = D3.EncryptData(RemoveCommaAndLF(portfolio.Security(i).Name))
                            ParaSymbol = D3.EncryptData(RemoveCommaAndLF(portfolio.Security(i).Symbol))
                            Dim Res As String
                            For COLNO As Integer = 1 To 10
                                Res = ""
                                If ColArray(COLNO) Is Nothing Then
                                    Res = "0"
                                Else
                                    ' Reads the Result value at the last record, which is the most
                                    ' recent bar.
                                    Res = ColArray(COLNO).getValue("Result", DB.getRecordCount)
                                End If
                                ' Values of "1" or "0" are kept as they are. Anything else is
                                ' formatted to two decimals without digit grouping, so 1234.567
                                ' becomes "1234.57".
                                If Res = "1" Or Res = "0" Then
                                Else
                                    Res = FormatNumber(Res, 2, TriState.True, TriState.False, TriState.False)
                                End If
                                Para(COLNO) = D3.EncryptData(RemoveCommaAndLF(Trim(Res)))
                            Next

                            ' The file name written is the folder path joined with the security's
                            ' file name.
                            ParaFileName = D3.EncryptData(RemoveCommaAndLF(FLDR + "\" + portfolio.Security(i).FileName))

                            If ParseFilterCondition(Trim(FilterConditionToProcess.ToUpper)) Then
                                file.WriteLine(ParaName & "," & ParaSymbol & "," & Para(1) & "," & Para(2) & "," & Para(3) & "," & Para(4) & "," & Para(5) & "," & Para(6) & "," & Para(7) & "," & Para(8) & "," & Para(9) & "," & Para(10) & "," & ParaFileName)
                            End If
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Callers pass the filter upper-cased. A filter with no character coded 32 to 127, such as an
    ''' empty one, makes every security pass. A parse error makes the security fail. Otherwise the
    ''' security passes only when Result at the last record equals 1.
    ''' </summary>
    Private Function ParseFilterCondition(ByVal FLTR As String) As Boolean
        Dim OldValue As Boolean = True
        Dim TEST As Boolean = False
        For CH As Integer = 32 To 127
            If InStr(FLTR, Chr(CH), CompareMethod.Text) Then TEST = True : Exit For
        Next
        If TEST = False Then FLTR = ""

        If FLTR = "" Then
            Return (OldValue)
        End If
        ' Uses the same shared parser state as the column formulas, so it runs only after Para
        ' already holds this security's values. ColArray keeps its own references to earlier
        ' results even though ReturnArray is reset here.
        FRSTTM = True
        ARR = Nothing
        ARR = New TA_RecordSet(110) {}
        ARRNumber = 0
        ReturnArray = Nothing
        ErrorFoundInExpression = False
        Parse("°°ARR[" & Trim(FLTR) & "]")
        If ErrorFoundInExpression Then
            OldValue = False
            Return (OldValue)
        Else
            OldValue = IIf(ReturnArray.getValue("Result", DB.getRecordCount) = 1, True, False)
            Return (OldValue)
        End If
    End Function

    Private Sub frmUpdateSecurities_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Repaints the pctRoll picture when focus returns, since the scan keeps the form busy.
        pctRoll.Update()
        pctRoll.Refresh()
        My.Application.DoEvents()
    End Sub

    Private Sub frmUpdateSecurities_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        My.Application.DoEvents()
        ' The form is owned by the MDI parent and takes the theme's back colour. Only the middle
        ' label and pctRoll are visible while scanning.
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
        lblTop.Visible = False
        lblBottom.Visible = False
        lblMiddle.Visible = True
        pctRoll.Visible = True
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reads the securities list and writes one 14-field report row for each security that has
    ''' enough data and passes the filter.
    ''' </summary>
    Private Sub ProcessEachRow()
        Dim D3 As New Simple3Des("147852")
        Dim pu As System.Text.StringBuilder = New System.Text.StringBuilder(MAX_PATH)
        GetSystemDirectory(pu, MAX_PATH)

        ' Empties the grid on frmScanSecuritiesSelected before a new scan.
        frmScanSecuritiesSelected.DataGridView1.Rows.Clear()

        Dim OldDRNM As String = ""
        Dim FlAssinedInThisGroup As Boolean = True

        ' Group scans read GRPFileName directly. Otherwise the list must be a file in "mcns" named
        ' NavFLNMNM followed by ".ns". If there is none, the form hides, sets
        ' SecuritiesNotSelected and exits without writing data rows.
        If CalledForGroupScanning = True Then
            FLFLNMNM = GRPFileName
        Else
            FLFLNMNM = ""
            For Each fl As String In My.Computer.FileSystem.GetFiles(pu.ToString & "\mcns")
                If NavFLNMNM & ".ns" = My.Computer.FileSystem.GetName(fl) Then
                    FLFLNMNM = fl
                    Exit For
                End If
            Next
            If FLFLNMNM = "" Then
                Me.Hide()
                My.Application.DoEvents()
                SecuritiesNotSelected = True
                MsgBox(" Need to Select Securities for Scanning     ", vbInformation + vbOKOnly, "DSS Navigator*")
                Exit Sub
            End If
        End If

        ' The largest number in any formula sets the history depth: a value of 200 or more is
        ' multiplied by 10, anything smaller by 6. For example, a largest number of 50 gives 300
        ' days, so Daily loads 300 and Weekly still loads its floor of 1000.
        Dim maxDays As Integer = GetMaxValueFromFormula()

        If maxDays >= 200 Then
            maxDays *= 10
        Else
            maxDays *= 6
        End If

        ' 1200 is kept only for a periodicity not listed below. Each listed one uses maxDays or
        ' its own floor, whichever is larger.
        LoadDaysForAnalysis = 1200
        Dim Periodicity As String = PeriodicityToProcess
        Select Case Periodicity
            Case "Daily"
                LoadDaysForAnalysis = IIf(maxDays >= 200, maxDays, 200)
            Case "Weekly"
                LoadDaysForAnalysis = IIf(maxDays >= 1000, maxDays, 1000)
            Case "Monthly"
                LoadDaysForAnalysis = IIf(maxDays >= 2500, maxDays, 2500)
            Case "Quarterly"
                LoadDaysForAnalysis = IIf(maxDays >= 3500, maxDays, 3500)
            Case "Yearly"
                LoadDaysForAnalysis = IIf(maxDays > 6000, maxDays, 6000)
        End Select

        My.Application.DoEvents()

        Dim SymbolName As String = ""
        Dim SymbolSymbol As String = ""
        Dim SymbolFileName As String = ""
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(FLFLNMNM)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            '--------------------------------------------------
            If CalledForGroupScanning = False Then
                If MyReader.EndOfData = True Then
                    Me.Hide()
                    My.Application.DoEvents()
                    SecuritiesNotSelected = True
                    MsgBox(" Need to Select Securities for Scanning     ", vbInformation + vbOKOnly, "DSS Navigator*")
                End If
            End If
            '--------------------------------------------------
            While Not (MyReader.EndOfData)
                Try
                    Dim currentRow As String()
                    currentRow = MyReader.ReadFields()
                    Dim currentField As String
                    Dim ColNumber As Integer = 1
                    For Each currentField In currentRow
                        Select Case ColNumber
                            Case 1
                                SymbolName = ""
                                SymbolName = AddCommaAndLF(D3.DecryptData(currentField))
                            Case 2
                                SymbolSymbol = ""
                                SymbolSymbol = AddCommaAndLF(D3.DecryptData(currentField))
                            Case 3
                                SymbolFileName = ""
                                SymbolFileName = AddCommaAndLF(D3.DecryptData(currentField))
                        End Select
                        ColNumber += 1
                    Next

                    ' The Portfolio is reopened only when a row's parent folder differs from the
                    ' previous row's. For example, rows in folders A, A, B, A open it three times.
                    If My.Computer.FileSystem.GetParentPath(SymbolFileName) <> OldDRNM Then
                        OldDRNM = My.Computer.FileSystem.GetParentPath(SymbolFileName)
                        FlAssinedInThisGroup = True
                    Else
                        FlAssinedInThisGroup = False
                    End If

                    lblMiddle.Text = Trim(SymbolName)
                    ' Rows whose folder has no MASTER file are skipped without a message.
                    If My.Computer.FileSystem.FileExists(OldDRNM + "\MASTER") Then
                        If FlAssinedInThisGroup Then
                            portfolio = New Portfolio(OldDRNM, True, False)
                        End If
                        Dim pSec As Metafile
                        ' The symbol is first tried padded with spaces to 14 characters, then as
                        ' it stands.
                        pSec = portfolio.Security(SymbolSymbol.PadRight(14, " "c))
                        If pSec Is Nothing Then
                            pSec = portfolio.Security(SymbolSymbol)
                        End If
                        If pSec Is Nothing Then
                            MsgBox(" '" & SymbolName & "' is not available at '" & OldDRNM & "'    ", MsgBoxStyle.Critical, "DSS Navigator*")
                            ' Jumps to the end of the Try block, which moves on to the next list
                            ' row.
                            GoTo NexTASA
                        End If

                        pSec.LoadQuotes()
                        If pSec.CountQuotes <= 0 Then GoTo NexTASA
                        ' The stop check comes before opening each security's data. The caller
                        ' still closes the report after this exit.
                        If StopScnning = True Then Exit Sub
                        DB.OpenMetaStockFormatDatabase(pSec, LoadDaysForAnalysis, Mid(Periodicity, 1, 1))
                        rsOHLCV = DB.getRecordset
                        ScanDB = DB
                        ScanrsOHLCV = rsOHLCV
                        If DB.getRecordCount > 30 Then
                            ' ColArray is cleared for each security, so a column left unevaluated
                            ' reads as "0" rather than a previous security's result.
                            ColArray = Nothing
                            ReDim ColArray(10)

                            For i As Integer = 1 To 10
                                Dim Test As Boolean = False
                                ' A formula counts as present only if it contains a character
                                ' coded 32 to 127. Trim turns a missing ColText into "", so that
                                ' column stays Nothing.
                                For CH As Integer = 32 To 127
                                    If InStr(Trim(ColText(i)), Chr(CH), CompareMethod.Text) Then Test = True : Exit For
                                Next
                                If Test = True Then
                                    FRSTTM = True
                                    ARR = Nothing
                                    ARR = New TA_RecordSet(110) {}
                                    ARRNumber = 0
                                    ReturnArray = Nothing
                                    ErrorFoundInExpression = False
                                    Parse("°°ARR[" & Trim(ColText(i)) & "]")
                                    If ErrorFoundInExpression Then
                                        ColArray(i) = Nothing
                                    Else
                                        ColArray(i) = ReturnArray
                                    End If
                                End If
                            Next

                            ParaName = D3.EncryptData(RemoveCommaAndLF(SymbolName))
                            ParaSymbol = D3.EncryptData(RemoveCommaAndLF(SymbolSymbol))
                            Dim Res As String
                            Dim Fld As TA_Field
                            For COLNO As Integer = 1 To 10
                                Res = ""
                                If ColArray(COLNO) Is Nothing Then
                                    Res = "0"
                                Else
                                    Fld = ColArray(COLNO).getField("Result")
                                    ' Results whose field note is "STRVAL" are read as text. All
                                    ' others are read as values.
                                    If Fld.getNote.getNote = "STRVAL" Then
                                        Res = Fld.getStrValue(DB.getRecordCount)
                                    Else
                                        Res = ColArray(COLNO).getValue("Result", DB.getRecordCount)
                                    End If
                                End If
                                ' "1" and "0" are kept, numeric text such as "45.678" becomes
                                ' "45.68", and non-numeric text is written unchanged.
                                If Res = "1" Or Res = "0" Then
                                ElseIf IsNumeric(Res) Then
                                    Res = FormatNumber(Res, 2, TriState.True, TriState.False, TriState.False)
                                End If
                                Para(COLNO) = D3.EncryptData(RemoveCommaAndLF(Trim(Res)))
                            Next

                            ParaFileName = D3.EncryptData(RemoveCommaAndLF(SymbolFileName))

                            ' The date of the last record is written as a two-digit day,
                            ' MonthInWords of the two-digit month, and the year, joined by
                            ' hyphens.
                            Dim dt As Date = CDate(ScanrsOHLCV.getField("Date").getStrValue(DB.getRecordCount))
                            Dim DateValue As String = D3.EncryptData(RemoveCommaAndLF(Format(dt.Day, "00") & "-" & MonthInWords(Format(dt.Month, "00")) & "-" & CStr(dt.Year)))
                            ' The filter is parsed after Para and DateValue are built, so its
                            ' reuse of the parser state does not change this row's values.
                            If ParseFilterCondition(Trim(FilterConditionToProcess.ToUpper)) Then
                                file.WriteLine(ParaName & "," & ParaSymbol & "," & Para(1) & "," & Para(2) & "," & Para(3) & "," & Para(4) & "," & Para(5) & "," & Para(6) & "," & Para(7) & "," & Para(8) & "," & Para(9) & "," & Para(10) & "," & DateValue & "," & ParaFileName)
                            End If
                        End If
                    End If
NexTASA:
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                End Try
            End While
        End Using
    End Sub

    ''' <summary>
    ''' Collects every run of digits in the ten formulas and returns the largest. For example,
    ''' "RSI(14)&gt;70 AND C&gt;MOV(C,20)" yields 14, 70 and 20, so it returns 70. A run is stored
    ''' only when a non-digit follows it, and "." is not a digit, so "1.5" gives 1 and 5.
    ''' </summary>
    Private Function GetMaxValueFromFormula() As Double
        Dim y As Integer = 1
        Dim TSTNUM(100) As String
        For i As Integer = 1 To 10
            Dim Value As String = ""
            For Chr As Integer = 1 To Len(ColText(i))
                If IsNumeric(Mid(ColText(i), Chr, 1)) Then
                    Value &= Mid(ColText(i), Chr, 1)
                Else
                    If Value <> "" Then
                        ' Found runs go into TSTNUM from index 1 upward, and y counts the next
                        ' free slot.
                        TSTNUM(y) = Value
                        y += 1
                        Value = ""
                    End If
                End If
            Next
        Next

        Dim maxValue As Double = 0
        ' Slots 1 to 100 are all compared, including any left unfilled.
        For i As Integer = 1 To 100
            If CDbl(TSTNUM(i)) > maxValue Then
                maxValue = CDbl(TSTNUM(i))
            End If
        Next
        TSTNUM = Nothing
        Return maxValue
    End Function

End Class
