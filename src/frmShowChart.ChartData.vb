' Loads one security's bars into the chart control, switches how they are drawn, and runs the
' trade simulator that shows the bars of GameMode one at a time. LoadSecurityData names the
' security's files and picks the days to load, then calls UpdateChart, which rebuilds the series
' named sSymbol & ".open", ".high", ".low", ".close" and ".volume", plus the close copy sSymbol &
' " " that ChangeChartType makes for line charts. HSNoChange tells the scroll bar handler which
' value changes come from the code itself. In the simulator, ToSecurities is the last bar shown,
' GameStatus the open position, and GameStartValue, GameStartRecord and GameLineName the entry
' that Timer1 and btnExit_Click read. btnBuy_Click and btnShort_Click first reveal a candle,
' btnStopLoss_Click draws the line named "SLLvl", and each new candle checks that line and may
' close the position.
Partial Public Class frmShowChart
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Edits the start and end of the trendline named m_name: the dialog gets the line's dates and
    ''' values, and, when LineUpdate comes back True, the chosen dates are turned into record
    ''' numbers by walking the close series from the line's current ends, and the line is moved
    ''' there.
    ''' </summary>
    Private Sub LineParametersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineParametersToolStripMenuItem.Click

        Dim FirstDate, SDTDP1, LineEDate, EDTDP2 As Date
        ' Despite their names these hold record numbers, not dates: the line's current left and
        ' right records.
        Dim StartDate, EndDate As Long
        Dim TemporalLeft, TemporalRight As Long
        Dim XD, ED As Date

        With VelriVia
            StartDate = .GetObjectStartRecord(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, m_name)
            EndDate = .GetObjectEndRecord(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, m_name)


            ' A record number becomes a date by reading its Julian date from the close series and
            ' converting it back.
            FirstDate = .FromJulianDate(.GetJDate(sSymbol & ".close", .GetObjectStartRecord(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, m_name)))
            ' The date goes through a day, month-name and year string and is parsed again, so
            ' LineSDT holds only the day of the bar.
            LineSDT = Convert.ToDateTime(Format$(FirstDate.Day, "00") & "-" & MonthInWords(Format$(FirstDate.Month, "00")) & "-" & FirstDate.Year)


            LineSVL = .GetObjectStartValue(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, m_name)

            LineEDate = .FromJulianDate(.GetJDate(sSymbol & ".close", .GetObjectEndRecord(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, m_name)))
            LineEDT = Convert.ToDateTime(Format$(LineEDate.Day, "00") & "-" & MonthInWords(Format$(LineEDate.Month, "00")) & "-" & LineEDate.Year)
            LineEVL = .GetObjectEndValue(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, m_name)

            ' Cleared before the dialog opens so that only this edit can set it; a True left over
            ' from an earlier edit would otherwise move the line after a cancel.
            LineUpdate = False

            Dim frmLineParam As New frmLineParameters
            With frmLineParam
                ' Each value box accepts half the lowest low to twice the highest high of the
                ' loaded bars; lows down to 80 and highs up to 120 give a range of 40 to 240.
                .NStartValue.Minimum = VelriVia.GetMinValue(sSymbol & ".Low") / 2
                .NStartValue.Maximum = VelriVia.GetMaxValue(sSymbol & ".High") * 2
                .NEndValue.Minimum = VelriVia.GetMinValue(sSymbol & ".Low") / 2
                .NEndValue.Maximum = VelriVia.GetMaxValue(sSymbol & ".High") * 2

                ' Both day and month are 01, so this string reads as 1 January 1990 whatever the
                ' culture's date order; the pickers run from then to a year past today.
                .dtStartDate.MinDate = Convert.ToDateTime("01/01/1990")
                .dtStartDate.MaxDate = System.DateTime.Now.Date.AddDays(365)
                .dtEndDate.MinDate = Convert.ToDateTime("01/01/1990")
                .dtEndDate.MaxDate = System.DateTime.Now.Date.AddDays(365)

                .dtStartDate.Value = LineSDT.Date
                ' FormatNumber rounds to 2 decimals with no digit grouping, so the string converts
                ' straight back to a number; 123.456 shows as 123.46.
                .NStartValue.Value = FormatNumber(LineSVL, 2, TriState.True, TriState.False, TriState.False)
                .dtEndDate.Value = LineEDT.Date
                .NEndValue.Value = FormatNumber(LineEVL, 2, TriState.True, TriState.False, TriState.False)
                .ShowDialog()
                ' Lets pending paint messages for the chart run after the dialog closes, before
                ' the line is moved.
                Application.DoEvents()
                If LineUpdate = True Then
                    ' Read from Value: a picker's Text is empty once the closed dialog's window is gone.
                    SDTDP1 = .dtStartDate.Value.Date
                    ' The new values are rounded to 2 decimals the same way they were shown.
                    LineSVL = FormatNumber(.NStartValue.Value, 2, TriState.True, TriState.False, TriState.False)
                    EDTDP2 = .dtEndDate.Value.Date
                    LineEVL = FormatNumber(.NEndValue.Value, 2, TriState.True, TriState.False, TriState.False)
                End If
            End With
            frmLineParam = Nothing

            ' Nothing below runs when the dialog left LineUpdate False, so the line stays where it
            ' was.
            If LineUpdate = True Then
                ' Each search starts from the line's current record and date and steps one record
                ' at a time.
                TemporalLeft = StartDate : TemporalRight = EndDate
                XD = LineSDT : ED = LineEDT
                ' For an earlier start the walk goes left until it reads a record dated on or
                ' before the chosen day. The loop steps one past that record, so adding 1 lands
                ' back on it: records 98, 99 and 100 dated 3, 4 and 5 January with 4 January
                ' chosen end on 99.
                If DateDiff(DateInterval.Day, LineSDT, SDTDP1) < 0 Then
                    Do While SDTDP1 < XD
                        XD = .FromJulianDate(.GetJDate(sSymbol & ".close", TemporalLeft))
                        TemporalLeft = TemporalLeft - 1
                    Loop
                    TemporalLeft = TemporalLeft + 1
                ElseIf DateDiff(DateInterval.Day, LineSDT, SDTDP1) > 0 Then
                    Do While XD < SDTDP1
                        XD = .FromJulianDate(.GetJDate(sSymbol & ".close", TemporalLeft))
                        TemporalLeft = TemporalLeft + 1
                    Loop
                    TemporalLeft = TemporalLeft - 1
                End If
                ' The end of the line is found the same way, starting from its current right
                ' record and date.
                If DateDiff(DateInterval.Day, LineEDT, EDTDP2) < 0 Then
                    Do While EDTDP2 < ED
                        ED = .FromJulianDate(.GetJDate(sSymbol & ".close", TemporalRight))
                        TemporalRight = TemporalRight - 1
                    Loop
                    TemporalRight = TemporalRight + 1
                ElseIf DateDiff(DateInterval.Day, LineEDT, EDTDP2) > 0 Then
                    Do While ED < EDTDP2
                        ED = .FromJulianDate(.GetJDate(sSymbol & ".close", TemporalRight))
                        TemporalRight = TemporalRight + 1
                    Loop
                    TemporalRight = TemporalRight - 1
                End If
                ' Lets the UI catch up before the line is repositioned.
                Application.DoEvents()
                ' The arguments are the line's left record and start value, then its right record
                ' and end value.
                .SetObjectPosition(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, m_name, TemporalLeft, LineSVL, TemporalRight, LineEVL)

                .Update()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Sets the window caption from the security name and the periodicity text, with every
    ''' backquote in the name shown as an apostrophe.
    ''' </summary>
    Public Sub SetChartTitle()
        If GameMode = True Then
            ' In the simulator TTLPeriodicity is kept as LoadSecurityData set it, "(Daily)".
            Text = Replace(GameSecurityName, "`", "'") & " " & TTLPeriodicity
        Else
            ' Outside the simulator the text is rebuilt each time: a weekly Heikin-Ashi chart
            ' gives "(Weekly : Heikin-Ashi)".
            If vMethod = "Standard" Then
                TTLPeriodicity = "(" & vPeriodicity & ")"
            Else
                TTLPeriodicity = "(" & vPeriodicity & " : Heikin-Ashi)"
            End If
            Text = Replace(MFsSelectedName, "`", "'") & " " & TTLPeriodicity
        End If
    End Sub

    ''' <summary>
    ''' Opens the security that MFsSelectedPath, MFsSelectedFile, MFsSelectedName and
    ''' MFsSelectedSymbol name in this window: it names the chart's own files, loads LoadDays of
    ''' daily bars and shows the last ShowDays of them, then puts back what was saved for the
    ''' security (indicators, drawings, view) and records it in the recent list.
    ''' </summary>
    Public Sub LoadSecurityData()

        ' The trimmed symbol prefixes every series name this form creates and reads.
        sSymbol = Trim(MFsSelectedSymbol)
        SecurityName = MFsSelectedName
        ' The trade simulator hides the security behind its own name and symbol, and keeps its
        ' files apart from the security's own.
        If GameMode = True Then
            sSymbol = GameSecuritySymbol
            TTLPeriodicity = "(Daily)"
        End If

        ' One set of files per data folder and symbol, in the system folder under mci: the data
        ' folder and symbol with every character a file name cannot hold made "_". For example
        ' C:\Data\NSE\ and INFY give mci\C__Data_NSE__INFY.1d for the daily drawings.
        Dim FileKey As String = Trim(MFsSelectedPath) & "_" & Trim(MFsSelectedSymbol)
        If GameMode = True Then FileKey = GameSecuritySymbol
        ' The doubled quote inside this literal is one quote character, so the loop replaces nine
        ' characters: \ / : * ? " < > and |.
        For Each c As Char In "\/:*?""<>|"
            FileKey = FileKey.Replace(c, "_"c)
        Next
        Dim FileBase As String = GetSystemDir() & "\mci\" & FileKey
        ' Makes sure the mci folder exists before any of the files below is written or copied; an
        ' existing folder is left as it is.
        My.Computer.FileSystem.CreateDirectory(GetSystemDir() & "\mci")
        ' One file per periodicity for drawings (.1d daily, then weekly, monthly, quarterly and
        ' yearly), plus numbered files; FileMCI3 stands for the saved view, and FileMCI2 and
        ' FileMCI5 are what a chart template fills.
        FileMCI1D = FileBase & ".1d"
        FileMCI1W = FileBase & ".1w"
        FileMCI1M = FileBase & ".1m"
        FileMCI1Q = FileBase & ".1q"
        FileMCI1Y = FileBase & ".1y"
        FileMCI2 = FileBase & ".2"
        FileMCI3 = FileBase & ".3"
        FileMCI4 = FileBase & ".4"
        FileMCI5 = FileBase & ".5"
        FileMCI6 = FileBase & ".6"

        ' The open options give the days, unless the caller set this chart's own.
        If LoadDaysForThisChart = 0 Then LoadDaysForThisChart = LoadDays
        If ShowDaysForThisChart = 0 Then ShowDaysForThisChart = ShowDays
        ' The volume setting is taken from the open options each time; only the day counts keep a
        ' value that is already set.
        ShowVOLUMEForThisChart = ShowVOLUME

        ' The window is shown with its working label before the data is read, and DoEvents lets it
        ' paint.
        lblWorking.Visible = True
        Me.Show()
        My.Application.DoEvents()

        ' A security opened for the first time (no saved view) takes the chart template of the
        ' open options: its indicators, colours and days.
        Dim Template As String = "" & GetChartTemplate()
        ' Mid from position 11 drops this ten-character prefix and keeps the template's own name.
        If Template.StartsWith("ELDELIN - ") Then Template = Mid(Template, 11)
        If GameMode = False AndAlso Template <> "" AndAlso Template <> "None" AndAlso My.Computer.FileSystem.FileExists(FileMCI3) = False Then
            LoadChartTemplateViewStatus(Template)
            ' The template's day counts take effect only when they are positive; otherwise the
            ' values set above stay.
            If TemplateLoadDays > 0 Then LoadDaysForThisChart = TemplateLoadDays
            If TemplateShowDays > 0 Then ShowDaysForThisChart = TemplateShowDays
            ' Template files sit in the mct folder under the template name: name1.tf overwrites
            ' FileMCI2 and name2.tf overwrites FileMCI5, and either is skipped when it is missing.
            Dim TemplateFile As String = GetSystemDir() & "\mct\" & Template
            If My.Computer.FileSystem.FileExists(TemplateFile & "1.tf") Then
                My.Computer.FileSystem.CopyFile(TemplateFile & "1.tf", FileMCI2, True)
            End If
            If My.Computer.FileSystem.FileExists(TemplateFile & "2.tf") Then
                My.Computer.FileSystem.CopyFile(TemplateFile & "2.tf", FileMCI5, True)
            End If
        End If
        ' UpdateChart falls back to this count when the chart has no window of its own to keep.
        ShowMaxRecords = ShowDaysForThisChart

        ' Every security opens as daily candles; the saved view below changes that.
        ChartPeriodicity = CPeriodicity.ChartDaily
        vPeriodicity = "Daily"
        vChartType = "Candle"
        ' 501 is the candle type of ChangeChartType.
        CurrentChartType = 501
        SetChartTitle()
        UpdateChart(501)
        ' When nothing could be loaded, a label is already showing in the chart's place, so the
        ' chart stays hidden and nothing is restored or added to the recent list.
        If UnableToLoadChart = True Then Exit Sub
        VelriVia.Visible = True

        If GameMode = False Then
            LoadIndicaor(False)
            ' The daily drawings go on before the saved view, which saves them when it turns the
            ' chart to another periodicity.
            If My.Computer.FileSystem.FileExists(FileMCI1D) = True Then
                VelriVia.LoadObjectTemplate(FileMCI1D)
            End If
            LoadViewStatus()
            SaveRecentSecurities()
            LoadRecentSecurities()
        End If

        If UpdateChartColoursForReSeting = True Then UpdateChartColours()
        VelriVia.Update()
        My.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Fills the chart with the security's bars for ChartPeriodicity, Heikin-Ashi bars unless
    ''' vMethod is "Standard", as ChartType, keeping the number of bars shown (a view that showed
    ''' all of its bars shows as many as a new chart: ShowMaxRecords). The special types 1
    ''' to 7 are built as candles; ChangeChartTP puts them back. The chart is left hidden for the
    ''' caller to show; with no bars to show a label takes its place and UnableToLoadChart is set.
    ''' </summary>
    Public Sub UpdateChart(ByVal ChartType As Integer)

        ' The periodicity letter given to the database reader; any periodicity not listed below
        ' reads daily bars.
        Dim Periodicity As String = "D"
        Select Case ChartPeriodicity
            Case CPeriodicity.ChartWeekly : Periodicity = "W"
            Case CPeriodicity.ChartMonthly : Periodicity = "M"
            Case CPeriodicity.ChartQuarterly : Periodicity = "Q"
            Case CPeriodicity.ChartYearly : Periodicity = "Y"
        End Select

        ' Any runtime error from here on leaves the chart hidden and shows the unable-to-load
        ' label instead of raising.
        On Error GoTo UpdateChart_Error

        UnableToLoadChart = False
        lblNothingToDisplay.Visible = False
        lblUnableToLoadData.Visible = False
        ' The chart stays hidden while its series are rebuilt; LoadSecurityData shows it again
        ' once loading has worked.
        VelriVia.Visible = False
        My.Application.DoEvents()

        ' A security missing from its folder, or one whose data file is missing or empty, has
        ' nothing to show.
        Dim Security As Metafile = Nothing
        ' The folder's portfolio is opened afresh on each call, so it reflects the folder as it is
        ' now.
        portfolio = New Portfolio(MFsSelectedPath, True, False)
        ' The symbol is looked up first padded to 14 characters with spaces, then trimmed; "INFY"
        ' is tried as INFY followed by 10 spaces, then as INFY.
        Dim Index As Integer = portfolio.FindSecurityBySymbol(MFsSelectedSymbol.PadRight(14, " "c))
        If Index = -1 Then Index = portfolio.FindSecurityBySymbol(Trim(MFsSelectedSymbol))
        If Index <> -1 Then
            Security = portfolio.Security(Index)
            Security.LoadQuotes()
            ' Loads LoadDaysForThisChart of the security's bars at the chosen periodicity into
            ' TSDB, whose recordset and count are read next.
            TSDB.OpenMetaStockFormatDatabase(Security, LoadDaysForThisChart, Periodicity)
            TSrsOHLCV = TSDB.getRecordset
            TotalRecordCount = TSDB.getRecordCount
        End If
        ' Security is tested first because TotalRecordCount still holds the previous chart's count
        ' when the symbol is not found.
        If Security Is Nothing OrElse TotalRecordCount <= 0 Then
            TotalRecordCount = 0
            UnableToLoadChart = True
            lblWorking.Visible = False
            lblNothingToDisplay.Visible = True
            Exit Sub
        End If

        ' The trade simulator starts at a random bar between a quarter and three quarters of the
        ' data, and shows the later bars one at a time.
        If GameMode = True AndAlso RndmFSTTM = True Then
            ' Randomize seeds the generator from the system timer, so each game starts at a
            ' different place.
            Randomize()
            RndmFSTTM = False
            ' With 1000 records, 250 + Int(Rnd() * 500) + 1 gives a start from 251 to 750.
            ' Clearing RndmFSTTM keeps that start for later rebuilds until the flag is set again.
            ToSecurities = TotalRecordCount \ 4 + CInt(Int(Rnd() * (TotalRecordCount \ 2))) + 1
        End If
        ' IIf evaluates both values and returns an Object, which is converted to Integer here; a
        ' game stops at the bars revealed so far.
        Dim LastRecord As Integer = IIf(GameMode, ToSecurities, TotalRecordCount)

        With VelriVia
            ' Read before the series are removed. A new chart (0 shown) or a view of all its bars
            ' takes ShowMaxRecords, while a chart of 1000 bars showing 120 keeps 120.
            Dim Shown As Integer = .VisibleRecordCount
            If Shown = 0 Or Shown >= .RecordCount Then Shown = ShowMaxRecords

            ' Every price series and the line-chart copy go, and ClearDrawings removes the drawn
            ' objects, which is why LoadSecurityData loads the daily drawings again afterwards.
            .RemoveSeries(sSymbol & " ")
            .RemoveSeries(sSymbol & ".open")
            .RemoveSeries(sSymbol & ".high")
            .RemoveSeries(sSymbol & ".low")
            .RemoveSeries(sSymbol & ".close")
            .RemoveSeries(sSymbol & ".volume")
            .ClearDrawings()

            Dim QDate As Date
            Dim JDate, O, H, L, C, HAOpen, HAClose As Double
            For i As Integer = FromSecurities To LastRecord
                ' The date comes back as text and is parsed with CDate under the current culture.
                QDate = CDate(TSrsOHLCV.getField("Date").getStrValue(i))
                ' Each bar is keyed by the Julian date of its day at midnight.
                JDate = .ToJulianDate(QDate.Year, QDate.Month, QDate.Day, 0, 0, 0)
                O = TSrsOHLCV.getValue("Open", i)
                H = TSrsOHLCV.getValue("High", i)
                L = TSrsOHLCV.getValue("Low", i)
                C = TSrsOHLCV.getValue("Close", i)
                If vMethod <> "Standard" Then
                    ' Heikin-Ashi: the close is the bar's average, the open the middle of the
                    ' previous Heikin-Ashi body, and the high and low take both in.
                    If i = FromSecurities Then HAOpen = (O + C) / 2 Else HAOpen = (HAOpen + HAClose) / 2
                    HAClose = (O + H + L + C) / 4
                    H = Math.Max(H, Math.Max(HAOpen, HAClose))
                    L = Math.Min(L, Math.Min(HAOpen, HAClose))
                    O = HAOpen
                    C = HAClose
                End If
                .AppendValue(sSymbol & ".open", JDate, O)
                .AppendValue(sSymbol & ".high", JDate, H)
                .AppendValue(sSymbol & ".low", JDate, L)
                .AppendValue(sSymbol & ".close", JDate, C)
                .AppendValue(sSymbol & ".volume", JDate, TSrsOHLCV.getValue("Volume", i))
            Next
            ' Only the text "No" hides the volume series; any other value leaves it showing.
            If ShowVOLUMEForThisChart = "No" Then .SeriesVisible(sSymbol & ".volume") = False
            ' Shows the kept number of bars, ending at the last one.
            .MaxDisplayRecords = Shown
            .ResetYScale(0)
        End With

        If ChartType >= 1 And ChartType <= 7 Then ChartType = 501
        ' ChangeChartType also records the type in ChartDisplayType and applies the chart's
        ' colours.
        ChangeChartType(ChartType)

        ' The scroll bar's value is the last bar shown, from a screenful to the last bar.
        HSNoChange = True
        With HScrollBar1
            ' With 1000 bars and 120 visible the bar runs from 120 to 1000 and sits on the last
            ' visible bar. It is enabled only when there are more bars than fit.
            .Maximum = VelriVia.RecordCount
            .Minimum = VelriVia.VisibleRecordCount
            .LargeChange = 1
            .SmallChange = 1
            .Value = VelriVia.LastVisibleRecord
            .Enabled = (VelriVia.RecordCount > VelriVia.VisibleRecordCount)
        End With
        HScrollValue = HScrollBar1.Value
        HSNoChange = False

        lblWorking.Visible = False
        Exit Sub

' Also reached from an error in the bar loop or the chart calls; the working label goes and the
' error label takes its place.
UpdateChart_Error:
        UnableToLoadChart = True
        lblWorking.Visible = False
        lblUnableToLoadData.Visible = True

    End Sub

    ''' <summary>
    ''' Shows the bars as 500 OHLC bars, 501 candles, 502 a line of the closes (the series named by
    ''' the symbol and a space), 506 HLC bars, or 1 to 7 one of the special price styles (1 point
    ''' and figure, 2 Renko, 3 Kagi, 4 three line break, 5 equivolume, 6 equivolume shadow, 7
    ''' candle volume), which the list of price styles hands to the chart.
    ''' </summary>
    Public Sub ChangeChartType(ByVal ChartType As Integer)
        With VelriVia
            ' The close copy is removed on every change, so only a line chart (502) has it; it is
            ' rebuilt from the close series below.
            .RemoveSeries(sSymbol & " ")
            ChartDisplayType = ChartType
            If ChartType >= 1 And ChartType <= 7 Then
                ' A special style is chosen through the list, whose SelectedIndexChanged handler
                ' gives the chart that index as its type.
                cboPriceStyles.SelectedIndex = ChartType
            Else
                ' Index 0 makes that handler do nothing, so the chart type is set directly here.
                cboPriceStyles.SelectedIndex = 0
                .ChartType = ChartType
            End If
            If ChartType = 502 Then
                ' Records are numbered from 1 to RecordCount.
                For i As Integer = 1 To .RecordCount
                    .AppendValue(sSymbol & " ", .GetJDate(sSymbol & ".close", i), .GetValue(sSymbol & ".close", i))
                Next
            End If
        End With
        SetChartColors()
    End Sub

    ''' <summary>
    ''' After a change of periodicity, which rebuilds the chart in candles, puts a special price
    ''' style (1 to 7) back; the other types are already in place.
    ''' </summary>
    Public Sub ChangeChartTP(ByVal ChartType As Integer)
        If ChartType >= 1 And ChartType <= 7 Then ChangeChartType(ChartType)
    End Sub

    Private Sub VelriVia_EnumPriceStyle(ByVal sender As Object, ByVal e As AxSTOCKCHARTXLib.EnumPriceStyleEventArgs) Handles VelriVia.EnumPriceStyle
        ' Each style the chart reports is appended as it is raised, which keeps list positions
        ' equal to the style codes.
        cboPriceStyles.Items.Add(e.Name)
    End Sub

    Private Sub cboPriceStyles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPriceStyles.SelectedIndexChanged
        ' The list holds the chart's price styles in the order of their codes; 0, the standard
        ' style, leaves the chart type to ChangeChartType.
        If cboPriceStyles.SelectedIndex > 0 Then
            ' The selected position is used as the chart type; 1 to 7 are the special price
            ' styles.
            VelriVia.ChartType = cboPriceStyles.SelectedIndex
            VelriVia.Update()
        End If
    End Sub

    Private Sub HScrollBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrollBar1.ValueChanged
        ' Changes made by the code itself come with HSNoChange set.
        If HSNoChange = True Then Exit Sub
        With VelriVia
            ' The window keeps its width and ends on the scroll bar's value.
            Dim Width As Integer = .VisibleRecordCount
            .LastVisibleRecord = HScrollBar1.Value
            ' A value of 500 with 120 bars visible shows bars 380 to 500.
            .FirstVisibleRecord = HScrollBar1.Value - Width
            .ResetYScale(0)
        End With
        ' The value is also kept in HScrollValue for use outside this handler.
        HScrollValue = HScrollBar1.Value
    End Sub

    Private Sub BarManager1_CommandClick(ByVal sender As Object, ByVal e As ActiproSoftware.UIStudio.Bar.BarCommandLinkEventArgs) Handles BarManager1.CommandClick
        Application.DoEvents()
        ' Chooses the action by the command's full name; a name not listed does nothing. The
        ' handlers called here get Nothing for both sender and e.
        Select Case e.Command.FullName
            Case "PopupDeleteObject.Delete"
                ctmDeleteObject_Click(Nothing, Nothing)
            Case "PopupDeleteObject.ChangeColour"
                ChangeColourToolStripMenuItem_Click(Nothing, Nothing)
            Case "PopupDeleteObject.LineParameters"
                LineParametersToolStripMenuItem_Click(Nothing, Nothing)
            Case "PopupDeleteObject.CreateParallelLine"
                mnuCreateParallelLine_Click(Nothing, Nothing)
            Case "PopupDeleteObject.ExtendRight"
                ExtendRightToolStripMenuItem_Click(Nothing, Nothing)
            Case "PopupDeleteObject.ExtendLeft"
                ExtendLeftToolStripMenuItem_Click(Nothing, Nothing)
            Case "PopupAddToTemplateList.AddThisSecuritytoFavoriteSecuritiesList"
                SaveMyFavorites(False, SecurityName, sSelectedSymbol, MFsSelectedSymbol, SecurityName)
                LoadMyFavorites()
            Case "PopupAddToTemplateList.AddtoTemplateList"
                frmTemplateName.ShowDialog()
            Case "PopupDeleteObject.nFibonacciExtentionToolStripMenuItem"
                CalculateFibonacciExtentions()
            Case "PopupDeleteObject.IncreaseWidth"
                ' "I" widens and "D" narrows.
                IncreaseDecreaseWidth("I")
            Case "PopupDeleteObject.DecreaseWidth"
                IncreaseDecreaseWidth("D")
        End Select
    End Sub

    ''' <summary>
    ''' Sets the price panel's scale from the bars now visible, with room above and below, and the
    ''' volume panel's scale from the visible volumes.
    ''' </summary>
    Sub AdjustScaleY()
        Dim LowestValue, Distance As Double
        Dim DefaultDiff As Integer

        If UnableToLoadChart = True Then Exit Sub

        With VelriVia

            ' Turns the scroll bar off when every bar fits; this method never turns it back on.
            If .RecordCount <= .VisibleRecordCount Then
                HScrollBar1.Enabled = False
            End If


            ' The padding is 5% of the visible high-low range on each side, plus ScaleYDistUp
            ' above and ScaleYDistDown below; highs of 120 and lows of 100 pad by 1, giving 121 +
            ' ScaleYDistUp down to 99 - ScaleYDistDown.
            Distance = (.GetVisibleMaxValue(sSymbol & ".high") - .GetVisibleMinValue(sSymbol & ".low")) / 10
            Distance = Distance / 2

            '******************************************************                    
            DefaultDiff = 0

            .SetYScale(.GetPanelBySeriesName(sSymbol & ".close"), .GetVisibleMaxValue(sSymbol & ".high") + Distance + _
             ScaleYDistUp + DefaultDiff, .GetVisibleMinValue(sSymbol & ".low") - Distance - ScaleYDistDown)

            '******************************************************

            LowestValue = .GetVisibleMinValue(sSymbol & ".volume")
            ' The volume scale starts at the visible minimum but never below 0.
            If LowestValue < 0 Then LowestValue = 0
            ' The top gets 20% headroom over the visible range: volumes from 0 to 5000 scale up to
            ' 6000.
            Distance = (.GetVisibleMaxValue(sSymbol & ".volume") - LowestValue) / 5
            .SetYScale(.GetPanelBySeriesName(sSymbol & ".volume"), .GetVisibleMaxValue(sSymbol & ".volume") + Distance, LowestValue)

        End With
    End Sub

    ''' <summary>
    ''' Reveals the next bar in the simulator, updates the open position's profit or loss, moves the
    ''' view to the new bar and checks the stop-loss line.
    ''' </summary>
    Private Sub btnNextCandle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextCandle.Click
        Dim ProfitLoss, CurrentDate As Double
        Dim dtCurrDate As Date
        Dim TemporalStopLoss, TemporalMaxValue, TemporalMinValue As Double

        Application.DoEvents()
        ' Records remain while ToSecurities is below the count. At the last record the buttons are
        ' hidden, GameLastRecord is set and any open position is closed before the message.
        If (ToSecurities < TSDB.getRecordCount) Then
            ToSecurities = ToSecurities + 1
        Else
            btnBuy.Visible = False
            btnShort.Visible = False
            btnExit.Visible = False
            btnStopLoss.Visible = False
            btnNextCandle.Visible = False
            Application.DoEvents()

            GameLastRecord = True
            ' Because GameLastRecord is set first, btnExit_Click leaves the trade buttons hidden.
            btnExit_Click(Nothing, Nothing)
            MsgBox(" Last Record Reached...          ", MsgBoxStyle.Information, "TRADE-SIMULATOR")
            Exit Sub
        End If

        Application.DoEvents()
        With VelriVia

            '*** Add a new 'Candle'
            dtCurrDate = TSrsOHLCV.getField("Date").getStrValue(ToSecurities)
            CurrentDate = .ToJulianDate(dtCurrDate.Year, dtCurrDate.Month, dtCurrDate.Day, 0, 0, 0)
            Application.DoEvents()


            .AppendValue(sSymbol & ".open", CurrentDate, TSrsOHLCV.getField("Open").getValue(ToSecurities))
            .AppendValue(sSymbol & ".high", CurrentDate, TSrsOHLCV.getField("High").getValue(ToSecurities))
            .AppendValue(sSymbol & ".low", CurrentDate, TSrsOHLCV.getField("Low").getValue(ToSecurities))
            .AppendValue(sSymbol & ".close", CurrentDate, TSrsOHLCV.getField("Close").getValue(ToSecurities))
            .AppendValue(sSymbol & ".volume", CurrentDate, TSrsOHLCV.getField("Volume").getValue(ToSecurities))
            .Update()
            '***

            ProfitLoss = 0.0#
            ' The result is for one unit: an entry of 100 with a close of 103 shows 3.00 for a buy
            ' and -3.00 for a short. With a leading digit off, 0.5 shows as .50.
            If GameStatus = "BUY" Then
                ProfitLoss = .GetValue(sSymbol & ".close", .RecordCount) - GameStartValue
                frmTradeSimulatorPanel.lblProfitLoss.Text = FormatNumber(ProfitLoss, 2, TriState.False, TriState.False, TriState.False)
            End If
            If GameStatus = "SHORT" Then
                ProfitLoss = GameStartValue - .GetValue(sSymbol & ".close", .RecordCount)
                frmTradeSimulatorPanel.lblProfitLoss.Text = FormatNumber(ProfitLoss, 2, TriState.False, TriState.False, TriState.False)
            End If
            Application.DoEvents()
        End With

        With HScrollBar1
            ' HSNoChange is cleared here, so setting Value runs the ValueChanged handler, which
            ' moves the view to end on the new bar.
            Me.HSNoChange = False
            HScrollValue = VelriVia.RecordCount

            .Minimum = VelriVia.VisibleRecordCount
            .Maximum = VelriVia.RecordCount
            .LargeChange = 1
            .SmallChange = 1
            .Value = VelriVia.RecordCount
            .Enabled = True
            ' Scrolling stays off until there are more bars than fit.
            If VelriVia.RecordCount <= VelriVia.VisibleRecordCount Then
                .Enabled = False
            End If

        End With

        Application.DoEvents()
        With VelriVia
            '***** Stop-Loss test 
            TemporalMaxValue = .GetValue(sSymbol & ".high", .RecordCount)
            TemporalMinValue = .GetValue(sSymbol & ".low", .RecordCount)
            TemporalStopLoss = .GetObjectEndValue(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, "SLLvl")
            Application.DoEvents()
            ' A buy's stop-loss fires when the new candle's low goes below it and a short's when
            ' its high goes above it, so a candle that opens beyond the level triggers it too; a
            ' level exactly equal to the low or high does not. With no stop-loss line the level
            ' reads 0.
            If (GameStatus = "BUY" And TemporalStopLoss > TemporalMinValue) Or (GameStatus = "SHORT" And TemporalStopLoss > 0 And TemporalStopLoss < TemporalMaxValue) Then
                ' The flag makes btnExit_Click close at the stop-loss level instead of the last
                ' bar's typical price, and is cleared at once so later exits use the typical
                ' price.
                GameStopLossTriggered = True
                btnExit_Click(Nothing, Nothing)
                GameStopLossTriggered = False
            End If
            '*****
        End With
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Opens a buy: a candle is revealed first, unless the data has run out, and the entry is drawn
    ''' on that bar.
    ''' </summary>
    Private Sub btnBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuy.Click
        Application.DoEvents()
        If GameLastRecord = False Then
            btnNextCandle_Click(Nothing, Nothing)
        End If

        Dim ASL As String
        Dim SDT, EDT As Long
        Dim XPixel, YPixel As Single
        Dim BULvl As Double

        With VelriVia
            'Add buy indicator
            SDT = 0 : EDT = .VisibleRecordCount
            XPixel = .GetXPixel(EDT) 'Pixel values
            ' The pixel positions are worked out from the visible count and the last bar's low.
            YPixel = .GetYPixel(0, .GetValue(sSymbol & ".LOW", .RecordCount))


            '************************************************
            ' The entry is the typical price rounded to 2 decimals.
            BULvl = Math.Round((.GetValue(sSymbol & ".high", .RecordCount) + .GetValue(sSymbol & ".low", _
               .RecordCount) + .GetValue(sSymbol & ".close", .RecordCount)) / 3, 2)

            ' The current time as text is appended to keep the names of game objects distinct from
            ' each other.
            ASL = "BLvl" & System.DateTime.Now

            ' A horizontal line at the entry price, from record -50 to 500 records past the last
            ' bar, so it spans the chart in both directions.
            .DrawTrendLine(SDT, BULvl, -50, BULvl, .RecordCount + 500, ASL)
            .set_ObjectWeight(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, ASL, _
               2)
            .set_ObjectStyle(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, ASL, _
               4)
            .set_ObjectColor(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, ASL, _
               System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Lime))
            ' Entry and exit marks are made unselectable, so they cannot be picked with the mouse.
            .set_ObjectSelectable(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, ASL, _
               False)
            .set_ObjectZOrder(ASL, STOCKCHARTXLib.ObjectType.ObjectType_Trendline, _
                STOCKCHARTXLib.ZOrder.ZTOPMOST)

            ' Timer1 and btnExit_Click find the entry through these three values.
            GameLineName = ASL
            GameStartRecord = .RecordCount
            GameStartValue = BULvl
            .Update()

            GameStatus = "BUY"

            btnBuy.Visible = False
            btnShort.Visible = False
            btnStopLoss.Visible = True
            btnExit.Visible = True

            btnShort.Text = "SELL"

            Application.DoEvents()

        End With
    End Sub

    ''' <summary>
    ''' Opens a short the same way as a buy, with a down arrow above the bar and a red entry line.
    ''' </summary>
    Private Sub btnShort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShort.Click
        Dim ASL As String
        Dim SDT, EDT As Long
        Dim XPixel, YPixel As Single
        Dim SHRlvl As Double

        Application.DoEvents()
        If GameLastRecord = False Then
            btnNextCandle_Click(Nothing, Nothing)
        End If
        ' Only draws the short while records remain after the advance; at the last record nothing
        ' is drawn and GameStatus is left as it was.
        If (ToSecurities < TSDB.getRecordCount) Then
            With VelriVia

                'Add buy indicator
                SDT = 0 : EDT = .VisibleRecordCount
                XPixel = .GetXPixel(EDT) 'Pixel values
                YPixel = .GetYPixel(0, .GetValue(sSymbol & ".high", .RecordCount))
                Application.DoEvents()

                '***Sell arrows       
                .DrawLineStudy(STOCKCHARTXLib.StudyType.StudyType_DOWNARROW, "AAA")
                .set_LineStudyParam("AAA", 1, 180)
                ASL = "SArrow" & System.DateTime.Now
                ' The arrow goes 2 price units above the last bar's high, on the last record.
                .AddSymbolObject(0, .GetValue(sSymbol & ".high", .RecordCount) + 2, .RecordCount, STOCKCHARTXLib.SymbolType.SymbolType_DOWNARROW, ASL, "")
                ' The symbol type is cast to the object type that these calls take.
                .set_ObjectSelectable(CType(STOCKCHARTXLib.SymbolType.SymbolType_DOWNARROW, STOCKCHARTXLib.ObjectType), ASL, False)
                .set_ObjectZOrder(ASL, CType(STOCKCHARTXLib.SymbolType.SymbolType_DOWNARROW, STOCKCHARTXLib.ObjectType), STOCKCHARTXLib.ZOrder.ZTOPMOST)


                '****
                SHRlvl = Math.Round((.GetValue(sSymbol & ".high", .RecordCount) + .GetValue(sSymbol & ".low", _
                   .RecordCount) + .GetValue(sSymbol & ".close", .RecordCount)) / 3, 2)
                ASL = "SLvl" & System.DateTime.Now
                Application.DoEvents()
                .DrawTrendLine(SDT, SHRlvl, -50, SHRlvl, .RecordCount + 500, ASL)
                .set_ObjectWeight(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, ASL, _
                   2)
                .set_ObjectStyle(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, ASL, _
                  4)
                .set_ObjectColor(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, ASL, _
                   System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red))
                .set_ObjectSelectable(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, ASL, _
                    False)
                .set_ObjectZOrder(ASL, STOCKCHARTXLib.ObjectType.ObjectType_Trendline, _
                    STOCKCHARTXLib.ZOrder.ZTOPMOST)

                GameLineName = ASL
                GameStartRecord = .RecordCount
                GameStartValue = SHRlvl
                .Update()

                GameStatus = "SHORT"

                btnBuy.Visible = False
                btnShort.Visible = False
                btnStopLoss.Visible = True
                btnExit.Visible = True

                Application.DoEvents()

            End With
        End If
    End Sub

    ''' <summary>
    ''' Draws the stop-loss line for the open position, 1% from the entry price; Timer1 then watches
    ''' it for a buy.
    ''' </summary>
    Private Sub btnStopLoss_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopLoss.Click
        GameStopLossTriggered = False
        Dim ASL As String
        Dim SLvl As Double = 0.0#
        If GameStatus = "BUY" Then
            ' An entry of 100 puts a buy's stop-loss at 99 and a short's at 101; with no position
            ' the level stays 0.
            SLvl = GameStartValue - (GameStartValue * 1.0 / 100.0)
        End If
        If GameStatus = "SHORT" Then
            SLvl = GameStartValue + (GameStartValue * 1.0 / 100.0)
        End If

        ' The fixed name is how btnNextCandle_Click, Timer1_Tick and btnExit_Click find this line.
        ASL = "SLLvl"
        With VelriVia
            .DrawTrendLine(0, SLvl, -50, SLvl, .RecordCount + 500, ASL)
            .set_ObjectWeight(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, ASL, _
               2)
            .set_ObjectStyle(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, ASL, _
               4)
            .set_ObjectColor(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, ASL, _
               System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Fuchsia))
            ' Unlike the entry and exit marks, this line is not made unselectable.
            .set_ObjectZOrder(ASL, STOCKCHARTXLib.ObjectType.ObjectType_Trendline, _
                STOCKCHARTXLib.ZOrder.ZTOPMOST)
        End With
        ' Hidden so only one stop-loss is set per position; the exit hides it again. A buy's
        ' stop-loss is watched (Timer1) until the exit, so that it is not moved above the buy price.
        btnStopLoss.Visible = False
        Timer1.Enabled = (GameStatus = "BUY")
    End Sub

    ''' <summary>
    ''' Runs only while a buy has a stop-loss, watching where that stop-loss has been moved.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim EndVal, SL As Double

        With VelriVia

            '******* Stop-Loss test
            SL = .GetObjectEndValue(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, "SLLvl")
            ' The entry line is horizontal, so its end value is the entry price.
            EndVal = .GetObjectEndValue(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, GameLineName)
            ' Whenever the stop-loss is above the entry line's end value, it is moved 10% below
            ' that value, e.g. entry 100 moves it to 90.
            ' It is moved before the message, so the ticks while the message shows find it moved.
            If SL > EndVal Then
                .SetObjectPosition(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, "SLLvl", -50, (EndVal - ((EndVal * 10) / 100)), .RecordCount + 500, (EndVal - ((EndVal * 10) / 100)))
                MsgBox(" Stop-Loss should not be more than Buy price     ", MsgBoxStyle.Critical, "VelriVia®")
            End If
            '******
        End With
    End Sub

    ''' <summary>
    ''' Closes the open position: the entry line is replaced by a line from entry to exit with a
    ''' square marker at the exit bar, and the stop-loss line goes. Positions open and close in
    ''' turn, since the trade buttons come back only when no position is open.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Dim ASL, ExitLine As String
        Dim StartValue As Double
        Dim AExitLvl As Double

        ' The buy's stop-loss watch ends here, before its entry line is removed.
        Timer1.Enabled = False
        Application.DoEvents()

        If GameStatus = "BUY" Then

            With VelriVia

                ' The horizontal entry line gives way to a sloping line from the entry bar and
                ' price to the last bar and exit price.
                .RemoveObject(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, GameLineName)

                'Draw trendline
                ASL = "TRADE" & System.DateTime.Now
                StartValue = 0.0#
                ' A triggered stop-loss exits at the stop-loss level; otherwise the exit is the
                ' last bar's typical price, not rounded, so H 110, L 104 and C 107 exit at 107.
                If GameStopLossTriggered = True Then
                    StartValue = .GetObjectEndValue(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, "SLLvl")
                Else
                    StartValue = ((.GetValue(sSymbol & ".high", .RecordCount) + .GetValue(sSymbol & ".low", .RecordCount) + .GetValue(sSymbol & ".close", .RecordCount)) / 3)
                End If
                .DrawTrendLine(.GetPanelBySeriesName(sSymbol & ".close"), GameStartValue, GameStartRecord, StartValue, .RecordCount, ASL)
                .set_ObjectWeight(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, ASL, _
                   2)
                .set_ObjectColor(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, ASL, _
                   System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Lime))
                .set_ObjectSelectable(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, ASL, _
                    False)
                .set_ObjectZOrder(ASL, STOCKCHARTXLib.ObjectType.ObjectType_Trendline, _
                    STOCKCHARTXLib.ZOrder.ZTOPMOST)

                AExitLvl = .GetValue(sSymbol & ".low", .RecordCount)
                ' The square goes 2 below a low of up to 50 and 4 below a higher one: a low of 48
                ' puts it at 46, a low of 120 at 116.
                AExitLvl = IIf(AExitLvl <= 50, AExitLvl - 2, AExitLvl - 4)
                ExitLine = "SExit" & System.DateTime.Now
                Application.DoEvents

                .AddSymbolObject(0, AExitLvl, .RecordCount, _
                STOCKCHARTXLib.SymbolType.SymbolType_SQUARE, ExitLine, "")
                .set_ObjectSelectable(CType(STOCKCHARTXLib.SymbolType.SymbolType_SQUARE, STOCKCHARTXLib.ObjectType), ExitLine, False)
                .set_ObjectZOrder(ExitLine, CType(STOCKCHARTXLib.SymbolType.SymbolType_SQUARE, STOCKCHARTXLib.ObjectType), STOCKCHARTXLib.ZOrder.ZTOPMOST)
                ' Clearing the status here keeps the short block below from also running for the
                ' same exit.
                GameStatus = ""
                btnStopLoss.Visible = False

                btnBuy.Text = "BUY"
                btnShort.Text = "SHORT"

                Application.DoEvents
            End With
        End If

        If GameStatus = "SHORT" Then

            With VelriVia

                .RemoveObject(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, GameLineName)

                'Draw trendline
                ASL = "TRADE" & System.DateTime.Now
                StartValue = 0.0#
                If GameStopLossTriggered = True Then
                    ' A triggered stop-loss exits at its level, as for a buy.
                    StartValue = .GetObjectEndValue(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, "SLLvl")
                Else
                    StartValue = ((.GetValue(sSymbol & ".high", .RecordCount) + .GetValue(sSymbol & ".low", .RecordCount) + .GetValue(sSymbol & ".close", .RecordCount)) / 3)
                End If
                .DrawTrendLine(.GetPanelBySeriesName(sSymbol & ".close"), GameStartValue, GameStartRecord, StartValue, .RecordCount, ASL)
                .set_ObjectWeight(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, ASL, _
                   2)
                .set_ObjectColor(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, ASL, _
                   System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red))
                .set_ObjectSelectable(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, ASL, _
                    False)
                .set_ObjectZOrder(ASL, STOCKCHARTXLib.ObjectType.ObjectType_Trendline, _
                    STOCKCHARTXLib.ZOrder.ZTOPMOST)

                AExitLvl = .GetValue(sSymbol & ".high", .RecordCount)
                ' The square goes above the high: 2 above a high of up to 50, 4 above a higher
                ' one.
                AExitLvl = IIf(AExitLvl <= 50, AExitLvl + 2, AExitLvl + 4)
                ExitLine = "SExit" & System.DateTime.Now
                Application.DoEvents

                .AddSymbolObject(0, AExitLvl, .RecordCount, _
                STOCKCHARTXLib.SymbolType.SymbolType_SQUARE, ExitLine, "")
                .set_ObjectSelectable(CType(STOCKCHARTXLib.SymbolType.SymbolType_SQUARE, STOCKCHARTXLib.ObjectType), ExitLine, False)
                .set_ObjectSelectable(CType(STOCKCHARTXLib.SymbolType.SymbolType_SQUARE, STOCKCHARTXLib.ObjectType), ExitLine, False)
                .set_ObjectZOrder(ExitLine, CType(STOCKCHARTXLib.SymbolType.SymbolType_SQUARE, STOCKCHARTXLib.ObjectType), STOCKCHARTXLib.ZOrder.ZTOPMOST)
                GameStatus = ""
                btnStopLoss.Visible = False

                btnBuy.Text = "BUY"
                btnShort.Text = "SHORT"

                Application.DoEvents
            End With

        End If

        ' The stop-loss line is removed whether or not a position was open.
        VelriVia.RemoveObject(STOCKCHARTXLib.ObjectType.ObjectType_Trendline, _
           "SLLvl")

        ' After the last record the buttons stay hidden, as btnNextCandle_Click left them;
        ' otherwise a new buy or short can be opened.
        If GameLastRecord = False Then
            btnBuy.Visible = True
            btnShort.Visible = True
            btnStopLoss.Visible = False
            btnExit.Visible = False
        End If
    End Sub

End Class
