' Decrypts a saved scanner definition and evaluates its up to ten column formulas over one
' security's quotes, writing one grid row per bar. Load puts up a working message, and the first
' Activated or Shown event runs GetColumnFormulas and then ProcessEachRow, which must come in that
' order because ProcessEachRow reads ColText. The run then either leaves the grid open for viewing
' and CSV export, or passes the grid to btnApply_Click to colour the active chart and disposes the
' form. The formula evaluation works through shared state (ScanDB, ScanrsOHLCV, ARR, ARRNumber,
' ReturnArray, ErrorFoundInExpression), which each evaluation resets before calling Parse. Callers
' set the public fields before the form is shown.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.IO
''' <summary>
''' Runs the saved scanner's column formulas over one security's quotes and fills the grid. It then
''' colours the bars of the active chart from the UP and DOWN columns. Activated does the whole run,
''' and the form then closes itself. Opened by the scan report's Show Back Data (ShowBackData), it
''' shows the rows instead, until closed, and colours no chart.
''' </summary>
Public Class frmApplyToChart
    ''' <summary>
    ''' Cleared by the first run; nothing in this form sets it back, so later activations do
    ''' nothing.
    ''' </summary>
    Dim FSTTIME As Boolean = True
    ''' <summary>
    ''' Shown in Load with "Working..." and closed at the end of the run, or earlier when
    ''' btnApply_Click finds the UP and DOWN columns missing or holding values above 1.
    ''' </summary>
    Dim FRMMSG As New frmConnectingToWebServer
    ''' <summary>
    ''' The three colours are reduced to their R, G and B parts with RGB before they are given to
    ''' the chart's bars.
    ''' </summary>
    Public ColourUP As Color
    Public ColourNeutral As Color
    Public ColourDown As Color
    ''' <summary>
    ''' Holds "A" or "D"; a click on the date header sorts the opposite way to this value and then
    ''' flips it.
    ''' </summary>
    Dim DTSortOrder As String = "A"
    ''' <summary>
    ''' Compared with GetNavFileNMNM of each file in the mcn folder; the first file that matches is
    ''' the scanner that is read.
    ''' </summary>
    Public NavFLNMNM As String = ""
    Public ScannerName As String = ""
    ''' <summary>
    ''' Only its parent folder is used, as the portfolio folder that holds the security.
    ''' </summary>
    Public sFile As String = ""
    Public sName As String = ""
    ''' <summary>
    ''' Looked up first padded to 14 characters and then as given.
    ''' </summary>
    Public sSymbol As String = ""
    ''' <summary>
    ''' Only its first character reaches the database; the whole text appears in the title and in
    ''' the export file name.
    ''' </summary>
    Public PeriodicityForScanning As String = ""
    Public ShowBackData As Boolean = False
    Private DB As New TA_Database
    Private rsOHLCV As New TA_RecordSet
    ''' <summary>
    ''' Full path of the matched scanner file; it stays empty when no file in the folder matches.
    ''' </summary>
    Private FLFLNMNM As String = ""
    Private SecPortfolio As Portfolio
    ''' <summary>
    ''' DirToProcess, PeriodicityToProcess and FilterConditionToProcess are filled from the first
    ''' row of the scanner file.
    ''' </summary>
    Private DirToProcess As String = ""
    Private FileToProcess As String = ""
    Private PeriodicityToProcess As String = ""
    Private FilterConditionToProcess As String = ""
    ''' <summary>
    ''' ColText, ColHeader and ColShowYN are indexed 1 to 10 by column number; index 0 is never
    ''' filled.
    ''' </summary>
    Private ColText() As String
    Private ColHeader() As String
    Private ColShowYN() As String
    Private Para() As String
    Private ParaName As String = ""
    Private ParaSymbol As String = ""
    Private ParaFileName As String = ""
    Private file As System.IO.StreamWriter

    Private Sub frmBackData_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated, Me.Shown
        ' Activated fires each time the form gains focus, so FSTTIME limits the run to the first
        ' activation. Shown starts it too: under a window manager Mono does not activate a form
        ' whose Load shows the box.
        If FSTTIME = True Then
            FSTTIME = False
        Else
            Exit Sub
        End If
        ' The grid stays hidden while rows are added and is shown only in back data mode.
        DataGridView1.Visible = False

        GetColumnFormulas()
        ProcessEachRow()

        ' A column's flag must be exactly "1" for it to be visible; a blank or missing flag hides
        ' the column.
        Dim c As Integer = 1
        Do While c <= 10
            DataGridView1.Columns("COL" & c).HeaderText = Trim(ColHeader(c))
            DataGridView1.Columns("COL" & c).Visible = IIf(ColShowYN(c) = "1", True, False)
            c = c + 1
        Loop

        ' Called directly so the Filler width is worked out again after the column visibility has
        ' changed.
        frmBackData_Resize(Nothing, Nothing)

        ' The back data is shown, with room for its rows, before the grid goes to the last of them.
        If ShowBackData Then Me.ClientSize = New Size(800, 500) : Me.CenterToScreen() : DataGridView1.Visible = True
        ' Selecting the DT cell of the last row added scrolls the grid down to that row.
        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.RowCount - 1).Cells("DT")
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
        lblLoadingData.Visible = False
        PictureBox1.Visible = False
        My.Application.DoEvents()

        ' The border becomes sizable only after the work is done.
        Me.FormBorderStyle = FormBorderStyle.Sizable
        Me.MaximizeBox = True
        My.Application.DoEvents()
        If ShowBackData Then
            btnExportToCSV.Visible = True
            FRMMSG.Close()
            Exit Sub
        End If
        ' Called with Nothing arguments; it reads only the grid and the active chart, so no event
        ' data is needed.
        btnApply_Click(Nothing, Nothing)
        My.Application.DoEvents()
        With FRMMSG
            .lblMsg.Text = "Done..."
            My.Application.DoEvents()
        End With
        FRMMSG.Close()
        ' Focus goes back to the main window before this form is disposed.
        My.Forms.MDIParent.Focus()
        ' Disposed, not closed: Mono drops Close() while the modal Navigator is the active form.
        Me.Dispose()
    End Sub
    Private Sub frmBackData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps the form off screen while it works, since it closes itself when done; the back
        ' data is worked out on screen, under the security's and the scanner's names.
        If ShowBackData Then
            Me.Text = " " & sName & " (" & PeriodicityForScanning & ") - [Scanner : " & Trim(ScannerName) & "]"
        Else
            ' Moves the form off screen.
            Me.Left = -2000
        End If
        ' With the main window as owner, the form stays above that window.
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme

        ' The message is shown before the long run so the user has something on screen during it.
        With FRMMSG
            .lblMsg.Text = "Working..."
            .Show()
        End With

        DataGridView1.Visible = False
        lblLoadingData.Visible = True
        PictureBox1.Visible = True

        ' Headers are trimmed, and each header cell takes the same alignment as its column's
        ' cells.
        For i As Integer = 0 To DataGridView1.Columns.Count - 1
            With DataGridView1.Columns(i)
                .HeaderText = Trim(.HeaderText)
                .HeaderCell.Style.Alignment = .DefaultCellStyle.Alignment
            End With
        Next i
        My.Application.DoEvents()

    End Sub
    Private Sub ProcessEachRow()
        Dim DP As New Simple3Des("147852")

        Dim pth As New System.Text.StringBuilder(MAX_PATH)
        GetSystemDirectory(pth, MAX_PATH)

        ' Clearing the rows first means a second run does not add rows after the old ones.
        DataGridView1.Rows.Clear()

        ' A trailing backslash is added to the folder that holds sFile, and the portfolio is
        ' opened on it.
        Dim PNM As String = My.Computer.FileSystem.GetParentPath(sFile) & "\"

        SecPortfolio = New Portfolio(PNM, True, False)

        Dim Klass As Metafile
        ' The padded form is tried first, for example "ABC" followed by 11 spaces; the bare symbol
        ' is used only when that lookup returns Nothing.
        Klass = SecPortfolio.Security(sSymbol.PadRight(14, " "))

        If Klass Is Nothing Then
            Klass = SecPortfolio.Security(sSymbol)
        End If

        ' The quotes are loaded before the database is opened with their count, and the period
        ' letter is the first character, so "Daily" gives "D".
        Klass.LoadQuotes()
        DB.OpenMetaStockFormatDatabase(Klass, Klass.CountQuotes, Mid(PeriodicityForScanning, 1, 1))
        rsOHLCV = DB.getRecordset

        ' Parse evaluates against these shared copies, so they must be set before any formula is
        ' parsed.
        ScanDB = DB
        ScanrsOHLCV = rsOHLCV
        ColArray = Nothing
        ' The array has indexes 0 to 10; columns use 1 to 10.
        ColArray = New TA_RecordSet(10) {}
        Dim c As Integer = 1

        Do While c <= 10
            ' A blank formula leaves ColArray(c) as Nothing, and that column later shows "0" on
            ' every row.
            If Trim(ColText(c)) <> "" Then
                'EVALUATE CONDITION USING   Evaluate MODULE

                FRSTTM = True
                ARR = Nothing
                ARR = New TA_RecordSet(110) {}
                ARRNumber = 0
                ReturnArray = Nothing
                ErrorFoundInExpression = False
                Parse("°°ARR[" & Trim(ColText(c)) & "]")

                ' A formula that fails to parse gives Nothing, so it shows "0" just like a blank
                ' column.
                If ErrorFoundInExpression = True Then
                    ColArray(c) = Nothing
                Else
                    ColArray(c) = ReturnArray
                End If

            End If
            c = c + 1
        Loop

        ' Rows are added for y from 0 to the record count, and row 0 is removed at the end, so
        ' grid row y holds record y while the loop runs.
        For y As Integer = 0 To DB.getRecordCount
            DataGridView1.Rows.Add()
            If y <> 0 Then
                For i As Integer = 1 To DataGridView1.ColumnCount - 1
                    Dim aDate As DateTime = CDate(ScanrsOHLCV.getField("Date").getStrValue(y))
                    ' DT holds display text: a two-digit day, the month through MonthInWords and
                    ' the year, such as "05-" & MonthInWords("03") & "-2021". DTDT keeps the
                    ' DateTime, and sorting uses it.
                    DataGridView1.Rows(y).Cells("DT").Value = Format(aDate.Day, "00") & "-" & MonthInWords(Format(aDate.Month, "00")) & "-" & aDate.Year
                    DataGridView1.Rows(y).Cells("DTDT").Value = aDate
                    Dim A As Integer = 1
                    Dim Cvalue As String
                    Dim fld As TA_Field
                    Do While A <= 10
                        Cvalue = ""
                        If ColArray(A) Is Nothing Then
                            Cvalue = "0"
                        Else
                            fld = ColArray(A).getField("Result")
                            ' Fields noted STRVAL carry text and have every "¨" removed; other
                            ' fields are read as values at record y.
                            If fld.getNote.getNote = "STRVAL" Then
                                Cvalue = fld.getStrValue(y)
                                Cvalue = Replace(Cvalue, "¨", "", 1, -1, CompareMethod.Text)
                            Else
                                Cvalue = ColArray(A).getValue("Result", y)
                            End If
                        End If

                        ' Exact "1" and "0" are kept as they are, because btnApply_Click compares
                        ' them as text. Other numbers get two decimals with a leading zero and no
                        ' grouping, so 1234.5 becomes "1234.50" and .5 becomes "0.50". Any other
                        ' text is left unchanged.
                        If Cvalue = "1" Or Cvalue = "0" Then
                            'DO NOTHING
                        Else
                            If IsNumeric(Cvalue) = True Then
                                Cvalue = FormatNumber(Cvalue, 2, TriState.True, TriState.False, TriState.False)
                            Else
                                'DO NOTHING
                            End If
                        End If
                        DataGridView1.Rows(y).Cells("COL" & A).Value = Cvalue

                        ' Repainting and pumping events at each cell keeps the form responsive
                        ' during a long run.
                        PictureBox1.Update()
                        My.Application.DoEvents()
                        A = A + 1
                    Loop
                Next
            End If
        Next
        ' Removes the row 0 added at the start, so the first grid row holds record 1.
        DataGridView1.Rows.RemoveAt(0)

        PictureBox1.Visible = False
        lblLoadingData.Text = "Done..."
        My.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' An empty filter passes. Otherwise the same shared parser state is reset, and the filter
    ''' passes only when its Result at the last record, index DB.getRecordCount, equals 1. A parse
    ''' error makes it fail.
    ''' </summary>
    Private Function ParseFilterCondition(ByVal FLTR As String) As Boolean
        ParseFilterCondition = True

        If FLTR = "" Then
            Exit Function
        End If

        FRSTTM = True
        ARR = Nothing
        ARR = New TA_RecordSet(110) {}
        ARRNumber = 0
        ReturnArray = Nothing
        ErrorFoundInExpression = False
        Parse("°°ARR[" & Trim(FLTR) & "]")

        If ErrorFoundInExpression = True Then
            ParseFilterCondition = False
        Else
            ParseFilterCondition = IIf(ReturnArray.getValue("Result", DB.getRecordCount) = 1, True, False)
        End If


    End Function
    Private Sub GetColumnFormulas()
        ' All four arrays are recreated with 11 slots, so values from an earlier scanner cannot
        ' carry over.
        ColText = Nothing
        ColHeader = Nothing
        ColShowYN = Nothing
        ColArray = Nothing
        ColText = New String(10) {}
        ColHeader = New String(10) {}
        ColShowYN = New String(10) {}
        ColArray = New TA_RecordSet(10) {}

        Dim A As String
        Dim H As String
        Dim S As String

        Dim PRD As String = ""
        Dim FLT As String = ""

        Dim Ctr As Integer

        Dim pth As New System.Text.StringBuilder(MAX_PATH)
        GetSystemDirectory(pth, MAX_PATH)

        ' The mcn folder under the system directory is created when it is missing, so GetFiles has
        ' a folder to list.
        If My.Computer.FileSystem.DirectoryExists(pth.ToString & "\mcn") = False Then
            My.Computer.FileSystem.CreateDirectory(pth.ToString & "\mcn")
        End If

        For Each foundFile As String In My.Computer.FileSystem.GetFiles( _
            pth.ToString & "\mcn")

            If NavFLNMNM = GetNavFileNMNM(foundFile) Then
                FLFLNMNM = foundFile
                Exit For
            End If
        Next
        FileToProcess = FLFLNMNM
        ' Each field is decrypted and then passed through AddCommaAndLF before it is used.
        Dim oDP As New Simple3Des("147852")

        A = ""
        H = ""
        S = ""
        PRD = ""
        FLT = ""

        ' Ctr counts the rows read. Row 1 gives the folder, periodicity and filter from fields 3
        ' to 5. Rows 2 to 11 give the header, show flag and formula for columns 1 to 10, and later
        ' rows are ignored.
        Ctr = 1

        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser( _
                FLFLNMNM)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            Dim currentRow As String()

            ' Loop through all fields in the file.  
            While Not MyReader.EndOfData
                Try
                    currentRow = MyReader.ReadFields()

                    Dim currentField As String
                    Dim currentCol As Integer = 1

                    ' Fields past the fifth are ignored. H, A and S are reset only when their
                    ' field is present, so a short row keeps the previous row's values for the
                    ' fields it lacks.
                    For Each currentField In currentRow

                        Select Case currentCol
                            Case 1
                                H = ""
                                H = AddCommaAndLF(oDP.DecryptData(currentField))
                            Case 2
                                A = ""
                                A = AddCommaAndLF(oDP.DecryptData(currentField))
                            Case 3
                                S = ""
                                S = AddCommaAndLF(oDP.DecryptData(currentField))
                            Case 4
                                PRD = ""
                                PRD = AddCommaAndLF(oDP.DecryptData(currentField))
                            Case 5
                                FLT = ""
                                FLT = AddCommaAndLF(oDP.DecryptData(currentField))
                        End Select


                        currentCol = currentCol + 1

                    Next

                    If Ctr = 1 Then
                        DirToProcess = S
                        PeriodicityToProcess = PRD
                        FilterConditionToProcess = FLT
                    Else
                        ' Row Ctr fills column Ctr minus 1; for example, row 4 sets column 3.
                        Select Case Ctr
                            Case 2
                                ColHeader(1) = H & ""
                                ColShowYN(1) = A
                                ColText(1) = S & ""
                            Case 3
                                ColHeader(2) = H & ""
                                ColShowYN(2) = A
                                ColText(2) = S & ""
                            Case 4
                                ColHeader(3) = H & ""
                                ColShowYN(3) = A
                                ColText(3) = S & ""
                            Case 5
                                ColHeader(4) = H & ""
                                ColShowYN(4) = A
                                ColText(4) = S & ""
                            Case 6
                                ColHeader(5) = H & ""
                                ColShowYN(5) = A
                                ColText(5) = S & ""
                            Case 7
                                ColHeader(6) = H & ""
                                ColShowYN(6) = A
                                ColText(6) = S & ""
                            Case 8
                                ColHeader(7) = H & ""
                                ColShowYN(7) = A
                                ColText(7) = S & ""
                            Case 9
                                ColHeader(8) = H & ""
                                ColShowYN(8) = A
                                ColText(8) = S & ""
                            Case 10
                                ColHeader(9) = H & ""
                                ColShowYN(9) = A
                                ColText(9) = S & ""
                            Case 11
                                ColHeader(10) = H & ""
                                ColShowYN(10) = A
                                ColText(10) = S & ""
                        End Select
                    End If

                    ' Reached only when the row was read, so a malformed line is skipped without
                    ' using a slot, and the next good row takes its column.
                    Ctr = Ctr + 1
                Catch ex As _
                        Microsoft.VisualBasic.FileIO.MalformedLineException

                End Try
            End While
        End Using

    End Sub
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
    Private Sub frmBackData_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Used to leave room for the vertical scroll bar when the rows overflow the grid.
        Dim scrollBarWidth As Integer = SystemInformation.VerticalScrollBarWidth

        ' Resize the master DataGridView column.
        With DataGridView1
            ' Adds up the widths of the visible columns other than Filler.
            Dim totalWidth As Double = 0
            Dim j As Integer
            For j = 0 To .ColumnCount - 1
                If .Columns(j).Visible Then
                    If .Columns(j).Name = "Filler" Then
                        Continue For
                    End If
                    totalWidth += .Columns(j).Width
                End If
            Next j
            ' Filler takes the width left by the visible columns, so the grid shows no blank area
            ' on the right; where that is less than a column's minimum width it is hidden.
            If .Width - totalWidth - 3 >= .Columns("Filler").MinimumWidth Then
                ' For example, an 800-wide grid with 600 of visible columns gives Filler a width
                ' of 197.
                .Columns("Filler").Width = CInt(.Width - totalWidth - 3)
                .Columns("Filler").Visible = True
            Else
                .Columns("Filler").Visible = False
            End If

            If .Rows.Count > 0 Then
                ' Header height is taken as one row height. When the rows plus the header reach
                ' the grid height, a scroll bar is expected, so Filler narrows by the bar's width
                ' but not below its minimum.
                If .Height <= .Rows.Count * .Rows(0).Height + .Rows(0).Height + 2 Then
                    .Columns("Filler").Width = Math.Max(.Columns("Filler").MinimumWidth, .Columns("Filler").Width - scrollBarWidth)
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Any existing file is replaced. The first line holds the visible columns' headers, and each
    ''' grid row follows as its visible cell values joined by commas in column order.
    ''' </summary>
    Private Function XportSingle(ByRef FLNM As String) As Boolean
        If My.Computer.FileSystem.FileExists(FLNM) Then
            My.Computer.FileSystem.DeleteFile(FLNM)
        End If

        Dim csv As NormalCSV
        csv = New NormalCSV(FLNM)

        ' From here on, an error jumps to L0, and the function returns False.
        On Error GoTo L0

        Dim RecCount As Integer = 0

        csv.DeleteALL()

        Dim ln As String = ""
        For COLUMNS As Integer = 0 To DataGridView1.ColumnCount - 1
            ' Hidden columns are left out of both the header and the data lines, so the two stay
            ' aligned.
            If DataGridView1.Columns(COLUMNS).Visible = True Then
                If ln = "" Then
                    ln = DataGridView1.Columns(COLUMNS).HeaderText
                Else
                    ln = ln & "," & DataGridView1.Columns(COLUMNS).HeaderText
                End If
            End If
        Next
        csv.WriteCSVLine(ln)

        For ROWS As Integer = 0 To DataGridView1.RowCount - 1
            ln = ""
            For COLUMNS As Integer = 0 To DataGridView1.ColumnCount - 1
                If DataGridView1.Columns(COLUMNS).Visible = True Then
                    If ln = "" Then
                        ln = DataGridView1.Rows(ROWS).Cells(COLUMNS).Value
                    Else
                        ln = ln & "," & DataGridView1.Rows(ROWS).Cells(COLUMNS).Value
                    End If
                End If
            Next

            csv.WriteCSVLine(ln)
        Next

        csv.Save()

        Return True
L0:
        Return False
    End Function
    Private Sub btnExportToCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportToCSV.Click
        With FolderBrowserDialog1
            .ShowNewFolderButton = True
            .Description = "Select Folder to Save the File"
            ' Cancelling the folder dialog leaves without writing anything.
            If .ShowDialog <> vbOK Then Exit Sub
        End With
        ' The name joins the security, the scanner and the periodicity, for example "ABC -
        ' Breakout - Daily.csv".
        Dim Fil As String = Trim(sName) & " - " & Trim(ScannerName) & " - " & PeriodicityForScanning & ".csv"
        If XportSingle(FolderBrowserDialog1.SelectedPath & "\" & Fil) Then
            MsgBox(" '" & Fil & "' Saved at '" & FolderBrowserDialog1.SelectedPath & "'       ", MsgBoxStyle.Information, "DSS Navigator*")
        Else
            MsgBox(" '" & Fil & "' Could NOT be Saved at '" & FolderBrowserDialog1.SelectedPath & "'       ", MsgBoxStyle.Critical, "DSS Navigator*")
        End If
    End Sub

    ''' <summary>
    ''' Forces the loading picture box to repaint.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PictureBox1.Refresh()
    End Sub

    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        With DataGridView1
            ' Sorting on the date header uses the hidden DateTime column, so rows order by date
            ' and not by the month text.
            If e.ColumnIndex = .Columns("DT").Index Then
                If DTSortOrder = "A" Then
                    .Sort(.Columns("DTDT"), System.ComponentModel.ListSortDirection.Descending)
                    DTSortOrder = "D"
                Else
                    .Sort(.Columns("DTDT"), System.ComponentModel.ListSortDirection.Ascending)
                    DTSortOrder = "A"
                End If
            Else
                ' A click on any other header sets "D", so the next date click sorts ascending.
                DTSortOrder = "D"
            End If
        End With
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Dim ChartForm As VelriVia.frmShowChart
        Dim i As Integer = 1
        ' The chart to colour must be the active MDI child.
        ChartForm = CType(My.Forms.MDIParent.ActiveMdiChild, VelriVia.frmShowChart)
        With ChartForm
            ' The date of the chart's first bar on the close series is turned from its Julian form
            ' into the grid's DT text format, so rows can be matched to it as strings.
            Dim DT As Date = CType(.VelriVia.FromJulianDate(.VelriVia.GetJDate(.sSymbol & ".close", 1)), Date)

            Dim DT_STR As String = Format(DT.Day, "00") & "-" & MonthInWords(Format(DT.Month, "00")) & "-" & DT.Year
            Dim DG_DT_STR As String
            Dim DG_UP As Integer = 0
            Dim DG_DOWN As Integer = 0

            With Me.DataGridView1
                ' Columns are found by exact header text, starting after column 0; if two headers
                ' match, the later one is used.
                For i = 1 To .ColumnCount - 1
                    If .Columns(i).HeaderText = "UP" Then DG_UP = i
                    If .Columns(i).HeaderText = "DOWN" Then DG_DOWN = i
                Next

                ' If either column is missing, the user is told, and the chart is left unchanged.
                If DG_UP = 0 Or DG_DOWN = 0 Then
                    FRMMSG.Close()
                    MsgBox(" Columns UP and DOWN with Values 1 or 0 are required..." & vbCrLf & vbCrLf & " (Important : No 'FILTER CONDITION' should be provided)", MsgBoxStyle.Information, "VelriVia®")
                    Exit Sub
                End If

                Dim RR As Integer
                Dim DDT As Date
                Dim Cnt As Integer
                Dim T As Integer

                For RR = 0 To .RowCount - 1
                    ' The cell at index 2 is read as the row's date.
                    DDT = CDate(.Rows(RR).Cells(2).Value)
                    DG_DT_STR = Format(DDT.Day, "00") & "-" & MonthInWords(Format(DDT.Month, "00")) & "-" & DDT.Year

                    If DG_DT_STR = DT_STR Then
                        ' Cnt pairs each grid row from the match onward with a chart bar. If the
                        ' match is row 40, row 40 colours bar 1 and row 41 colours bar 2.
                        Cnt = 0
                        For T = RR To DataGridView1.RowCount - 1
                            Cnt = Cnt + 1
                            ' DOWN is tested after UP, so a row with both set to "1" ends up with
                            ' the down colour. Both "0" give neutral, and values such as "0.50"
                            ' leave the bar unchanged.
                            If DataGridView1.Rows(T).Cells(DG_UP).Value.ToString = "1" Then
                                ChartForm.VelriVia.BarColor(Cnt, ChartForm.sSymbol & ".close") = RGB(Me.ColourUP.R, Me.ColourUP.G, Me.ColourUP.B)
                            End If
                            If DataGridView1.Rows(T).Cells(DG_DOWN).Value.ToString = "1" Then
                                ChartForm.VelriVia.BarColor(Cnt, ChartForm.sSymbol & ".close") = RGB(Me.ColourDown.R, Me.ColourDown.G, Me.ColourDown.B)
                            End If
                            If DataGridView1.Rows(T).Cells(DG_UP).Value.ToString = "0" And DataGridView1.Rows(T).Cells(DG_DOWN).Value.ToString = "0" Then
                                ChartForm.VelriVia.BarColor(Cnt, ChartForm.sSymbol & ".close") = RGB(Me.ColourNeutral.R, Me.ColourNeutral.G, Me.ColourNeutral.B)
                            End If
                            ' A value above 1 stops the loop with a message; bars already coloured
                            ' keep their colours and the title is not changed.
                            If CDbl(DataGridView1.Rows(T).Cells(DG_UP).Value) > 1 Or CDbl(DataGridView1.Rows(T).Cells(DG_DOWN).Value) > 1 Then
                                FRMMSG.Close()
                                MsgBox(" Columns UP and DOWN with Values 1 or 0 are required..." & vbCrLf & vbCrLf & " (Important : No 'FILTER CONDITION' should be provided)", MsgBoxStyle.Information, "VelriVia®")
                                Exit Sub
                            End If
                        Next
                        ' The title changes only when a row matched the first bar. With no match,
                        ' the loop ends with the chart unchanged and no message.
                        ChartForm.Text = ChartForm.MFsSelectedName & " (" & ChartForm.vPeriodicity & ") - [Scanner : " & Trim(Me.ScannerName) & "]"
                        Exit For
                    End If

                Next
            End With
        End With
    End Sub
End Class
