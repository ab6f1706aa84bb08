' Shows the quote history of the security selected in the active chart window in a grid, and
' exports that history to a CSV file. Load styles and sizes the grid while it is hidden. Shown
' opens the portfolio, finds the security, fills one row per quote and decides whether the volume
' column stays visible. Button1 reloads the same quotes and passes them to XportSingle.
' ShowVolumeColumn links the two paths: Shown sets it, and XportSingle reads it to choose whether
' the CSV has a VOLUME column.
Imports AxSTOCKCHARTXLib
Imports STOCKCHARTXLib


Public Class frmViewData

    ''' <summary>
    ''' Each Shown and each Button1 click adds a newly constructed Portfolio to this group, then
    ''' looks it up again by path.
    ''' </summary>
    Dim PfG As New PortfolioGroup
    Dim ChartPortfolio As Portfolio
    ''' <summary>
    ''' Reset to False at the start of each Shown and set to True when any quote has a volume above
    ''' zero. XportSingle reads the value Shown left behind.
    ''' </summary>
    Dim ShowVolumeColumn As Boolean = False


    Private Sub frmViewData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme

        ' CType throws InvalidCastException unless the active MDI child is a frmShowChart, so this
        ' form is only usable while a chart window is active.
        Dim frmActive As frmShowChart = CType(My.Forms.MDIParent.ActiveMdiChild(), frmShowChart)


        Me.Text = " Security Data : " & frmActive.MFsSelectedName

        Panel1.Visible = True

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        With DataGridView1
            .Visible = False
            My.Application.DoEvents()
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            Dim i As Integer = 0    '** Adjusting Column Width
            ' Each width is grid width / column count + 25, and the Double result is rounded into
            ' Width. For example, an 800-pixel grid with 8 columns gives 125 per column.
            For i = 0 To .ColumnCount - 1
                '** Automatically Fill 95% DataGridView 
                .Columns(i).Width = (.Width / .ColumnCount) + 25
            Next

            ' Turning auto-size off keeps the widths computed above instead of letting the grid
            ' recompute them.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        End With


    End Sub

    Private Sub frmViewData_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown


        Dim frmActive As frmShowChart = CType(My.Forms.MDIParent.ActiveMdiChild(), frmShowChart)


        Dim SelectedPortfolioPath As String
        Dim Security As Metafile
        Dim SelectedPortfolioSymbol As String
        Dim Index As Integer
        Dim Plot As Integer

        DataGridView1.Visible = False
        Panel1.Visible = True
        ShowVolumeColumn = False

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        My.Application.DoEvents()


        SelectedPortfolioPath = frmActive.MFsSelectedPath
        ' The first lookup uses the symbol padded with spaces to 14 characters ("ABC" plus 11
        ' spaces). If that returns -1, the lookup is repeated with the trimmed symbol.
        SelectedPortfolioSymbol = frmActive.MFsSelectedSymbol.PadRight(14, Microsoft.VisualBasic.Chr(32))

        ChartPortfolio = New Portfolio(SelectedPortfolioPath, True, False)


        DataGridView1.Rows.Clear()

        PfG.add(ChartPortfolio)
        Index = PfG.Portfolio(SelectedPortfolioPath).FindSecurityBySymbol(SelectedPortfolioSymbol)

        If Index = -1 Then Index = PfG.Portfolio(SelectedPortfolioPath).FindSecurityBySymbol(Trim(frmActive.MFsSelectedSymbol))

        Security = PfG.Portfolio(SelectedPortfolioPath).Security(Index)

        Security.LoadQuotes()

        PfG.Portfolio(SelectedPortfolioPath).Security(Index).Sort(True)

        ' With no quotes, the grid stays hidden and the placeholder panel stays up. The export
        ' button is hidden, so Button1 can only be clicked after a data load.
        If Security.CountQuotes <= 0 Then
            lblNothingToDisplay.Visible = True
            Button1.Visible = False
            Me.Cursor = System.Windows.Forms.Cursors.Default
            My.Application.DoEvents()
            Exit Sub
        End If

        lblNothingToDisplay.Visible = False
        Button1.Visible = True

        ' The count check runs before this wait. The loop pumps messages until the security
        ' reports its quotes as loaded.
        Do While Security.QuotesAreLoaded = False : My.Application.DoEvents() : Loop

        Plot = 0

        If Security.CountQuotes > 0 Then
            For Plot = 0 To (Security.CountQuotes - 1)
                DataGridView1.Rows.Add()
                ' Dates appear as two-digit day, month name, year. Day 7 gives "07", and month 3
                ' is passed to MonthInWords as the string "03".
                DataGridView1.Rows(Plot).Cells(0).Value = Format(Security.GetQuote(Plot).QDate.Day, "00") & "-" & MonthInWords(Format(Security.GetQuote(Plot).QDate.Month, "00")) & "-" & Security.GetQuote(Plot).QDate.Year
                If Security.TimeFrame = "I" Then
                    Dim strHH, strMM, strSS, strQTime As String
                    strQTime = Security.GetQuote(Plot).QTime
                    ' The time string is reversed so that two-digit pairs can be cut from its end.
                    ' For "93015", the reversed text is "51039": strHH becomes "15", strMM becomes
                    ' "30", and the single leftover "9" plus "0" reversed gives "09". The cell
                    ' therefore shows "09:30:15", hours first. A six-character "143015" gives
                    ' "14:30:15".
                    strQTime = StrReverse(strQTime)
                    strHH = strQTime.Substring(0, 2)
                    strHH = StrReverse(strHH)
                    strMM = strQTime.Substring(2, 2)
                    strMM = StrReverse(strMM)
                    If Len(strQTime) < 6 Then
                        strSS = strQTime.Substring(4, 1)
                        strSS = strSS + "0"
                    Else
                        strSS = strQTime.Substring(4, 2)
                    End If
                    strSS = StrReverse(strSS)
                    DataGridView1.Rows(Plot).Cells(1).Value = strSS + ":" + strMM + ":" + strHH
                    DataGridView1.Columns(1).Visible = True
                Else
                    DataGridView1.Columns(1).Visible = False
                End If

                ' Open, high and low appear only when the security stores them. Column visibility
                ' is reset on every row, but each row comes from the same security, so the result
                ' is the same.
                If Security.StoredFields.FieldOpenPrice = True Then
                    DataGridView1.Rows(Plot).Cells(2).Value = Format(Security.GetQuote(Plot).QOpen, "###,##0.00")
                    DataGridView1.Columns(2).Visible = True
                Else
                    DataGridView1.Columns(2).Visible = False
                End If
                If Security.StoredFields.FieldHigh = True Then
                    DataGridView1.Rows(Plot).Cells(3).Value = Format(Security.GetQuote(Plot).QHigh, "###,##0.00")
                    DataGridView1.Columns(3).Visible = True
                Else
                    DataGridView1.Columns(3).Visible = False
                End If
                If Security.StoredFields.FieldLow = True Then
                    DataGridView1.Rows(Plot).Cells(4).Value = Format(Security.GetQuote(Plot).QLow, "###,##0.00")
                    DataGridView1.Columns(4).Visible = True
                Else
                    DataGridView1.Columns(4).Visible = False
                End If

                ' Close is always filled and column 6 is always hidden. Volume is stored as an
                ' Int64 so that any positive value can switch on ShowVolumeColumn.
                DataGridView1.Rows(Plot).Cells(5).Value = Format(Security.GetQuote(Plot).QClose, "###,##0.00")
                DataGridView1.Columns(6).Visible = False
                DataGridView1.Rows(Plot).Cells(7).Value = Convert.ToInt64(Security.GetQuote(Plot).QVolume)
                If (Convert.ToInt64(Security.GetQuote(Plot).QVolume) > 0) Then ShowVolumeColumn = True
            Next
        End If
        ' After a VB For loop, Plot is one past the last index (it equals CountQuotes), so Plot -
        ' 1 selects the last row filled.
        DataGridView1.CurrentCell = DataGridView1.Rows(Plot - 1).Cells(0)

        Security.UnloadQuotes()
        ' Waits until the unload is reported complete before the grid is revealed.
        Do While Security.QuotesAreLoaded = True : My.Application.DoEvents() : Loop

        ' The volume column is first made visible, then hidden again if no quote had volume. In
        ' that case the remaining columns are widened with +42 instead of +25.
        DataGridView1.Columns("Column7").Visible = True
        If Not ShowVolumeColumn Then
            With DataGridView1
                .Columns("Column7").Visible = False
                My.Application.DoEvents()
                Dim i As Integer = 0   '** Adjusting Column Width
                For i = 0 To .ColumnCount - 1
                    .Columns(i).Width = .Width / .ColumnCount + 42
                Next
            End With
        End If

        ' Replaces the WhiteSmoke alternating colour set in Load once the data is in place.
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
        DataGridView1.Visible = True
        Panel1.Visible = False
        DataGridView1.Focus()
        My.Application.DoEvents()
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()
        My.Application.DoEvents()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim ActiveChart As frmShowChart = CType(My.Forms.MDIParent.ActiveMdiChild(), frmShowChart)

        Dim Security As Metafile
        Dim SelectedPortfolioPath As String
        Dim SelectedPortfolioSymbol As String
        Dim Index As Integer
        Dim returnValue As Integer
        Dim Path As String = ""

        ' The dialog runs before any loading. Path is read whatever the result, but it is only
        ' used when the result is OK.
        With FolderBrowserDialog1
            .ShowNewFolderButton = True
            .Description = "Select Folder to Save '" & ActiveChart.MFsSelectedName & ".csv'"
            returnValue = .ShowDialog()
            Path = .SelectedPath
        End With

        My.Application.DoEvents()

        SelectedPortfolioPath = ActiveChart.MFsSelectedPath
        SelectedPortfolioSymbol = ActiveChart.MFsSelectedSymbol.PadRight(14, Microsoft.VisualBasic.Chr(32))

        ' A fresh Portfolio is built and searched the same way as in Shown, padded symbol first,
        ' then the trimmed one, so the export reads freshly loaded quotes instead of the grid
        ' contents.
        ChartPortfolio = New Portfolio(SelectedPortfolioPath, True, False)

        PfG.add(ChartPortfolio)
        Index = PfG.Portfolio(SelectedPortfolioPath).FindSecurityBySymbol(SelectedPortfolioSymbol)
        If Index = -1 Then Index = PfG.Portfolio(SelectedPortfolioPath).FindSecurityBySymbol(Trim(ActiveChart.MFsSelectedSymbol))
        Security = PfG.Portfolio(SelectedPortfolioPath).Security(Index)

        Security.LoadQuotes()
        PfG.Portfolio(SelectedPortfolioPath).Security(Index).Sort(True)
        Do While Security.QuotesAreLoaded = False : My.Application.DoEvents() : Loop

        ' The file is written only when the folder dialog returned OK.
        If returnValue = DialogResult.OK Then

            If XportSingle(Path, ActiveChart.MFsSelectedName, Security) = True Then
                MsgBox(" '" & ActiveChart.MFsSelectedName & ".csv' Saved at '" & Path & "'       ", MsgBoxStyle.Information, "VelriVia®")
            Else
                MsgBox(" '" & ActiveChart.MFsSelectedName & ".csv' Could NOT be Saved at '" & Path & "'       ", MsgBoxStyle.Critical, "VelriVia®")
            End If
        End If
        ' Quotes are unloaded even when the dialog was cancelled. Unlike Shown, this does not wait
        ' for QuotesAreLoaded to become False.
        Security.UnloadQuotes()

    End Sub

    ''' <summary>
    ''' Writes path\Symbol.csv with a header and one line per quote, and returns True after Save.
    ''' The NormalCSV constructor runs before On Error is set, so an error there reaches the caller
    ''' instead of returning False.
    ''' </summary>
    Private Function XportSingle(ByRef path As String, ByRef Symbol As String, ByRef MFSecurity As Metafile) As Boolean

        Dim n_csv As New NormalCSV(path & "\" & Symbol & ".csv")
        ' From here on, any runtime error jumps to L0, and the caller then shows the "Could NOT be
        ' Saved" message.
        On Error GoTo L0
        Dim Index As Integer = 0

        n_csv.DeleteALL()

        ' The VOLUME column depends on what the last Shown found, so the CSV matches the grid's
        ' visible columns.
        If ShowVolumeColumn = False Then
            ' FormatNumber is called with two decimals, a leading zero, no parentheses and no
            ' digit grouping. Without grouping, a value like 1234.5 is written as "1234.50", with
            ' no thousands comma that would split the field. The grid, by contrast, shows
            ' "1,234.50".
            n_csv.WriteCSVLine("DATE,OPEN,HIGH,LOW,CLOSE")
            For Index = 0 To MFSecurity.CountQuotes - 1 Step 1
                n_csv.WriteCSVLine( _
                    Convert.ToString(Format(MFSecurity.GetQuote(Index).QDate.Day, "00")) & _
                    "-" & MonthInWords(Convert.ToString(Format(MFSecurity.GetQuote(Index).QDate.Month, "00"))) & _
                    "-" & Convert.ToString(MFSecurity.GetQuote(Index).QDate.Year) & "," & _
                    FormatNumber(MFSecurity.GetQuote(Index).QOpen, 2, TriState.True, TriState.False, TriState.False) & "," & _
                    FormatNumber(MFSecurity.GetQuote(Index).QHigh, 2, TriState.True, TriState.False, TriState.False) & "," & _
                    FormatNumber(MFSecurity.GetQuote(Index).QLow, 2, TriState.True, TriState.False, TriState.False) & "," & _
                    FormatNumber(MFSecurity.GetQuote(Index).QClose, 2, TriState.True, TriState.False, TriState.False))
                My.Application.DoEvents()
            Next
        Else
            n_csv.WriteCSVLine("DATE,OPEN,HIGH,LOW,CLOSE,VOLUME")
            For Index = 0 To MFSecurity.CountQuotes - 1 Step 1
                n_csv.WriteCSVLine( _
                    Convert.ToString(Format(MFSecurity.GetQuote(Index).QDate.Day, "00")) & _
                    "-" & MonthInWords(Convert.ToString(Format(MFSecurity.GetQuote(Index).QDate.Month, "00"))) & _
                    "-" & Convert.ToString(MFSecurity.GetQuote(Index).QDate.Year) & "," & _
                    FormatNumber(MFSecurity.GetQuote(Index).QOpen, 2, TriState.True, TriState.False, TriState.False) & "," & _
                    FormatNumber(MFSecurity.GetQuote(Index).QHigh, 2, TriState.True, TriState.False, TriState.False) & "," & _
                    FormatNumber(MFSecurity.GetQuote(Index).QLow, 2, TriState.True, TriState.False, TriState.False) & "," & _
                    FormatNumber(MFSecurity.GetQuote(Index).QClose, 2, TriState.True, TriState.False, TriState.False) & "," & _
                    Convert.ToString(MFSecurity.GetQuote(Index).QVolume))
                My.Application.DoEvents()
            Next
        End If

        ' Return True exits before the label, so L0 is reached only through the error handler.
        n_csv.Save()
        Return True
L0:     Return False
    End Function


End Class
