' Handles the parent window's chart menu commands: zoom, chart type, periodicity, trend line and
' buy marker, plus a timer that turns main menu commands off and on. Most handlers act on the
' active MDI child cast to frmShowChart and on the chart object it holds. The chart type handlers
' record their choice in CurrentChartType, and the periodicity handlers read it back to rebuild
' the chart in the same type. Each periodicity handler saves the outgoing periodicity's drawings
' before it changes ChartPeriodicity, and most handlers end with SaveViewStatus.
' DoNotUpdateChartColours is raised around every rebuild and lowered again before SaveViewStatus
' runs.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Data.OleDb
Imports STOCKCHARTXLib

Partial Public Class MDIParent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Zooms the active chart in by one step while keeping the same last record at its right edge,
    ''' then resizes the horizontal scroll bar to the new number of visible records.
    ''' </summary>
    Public Sub ZOOMIN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZOOMIN.Click
        ' The active MDI child must be a frmShowChart. With any other form, or no child open,
        ' the handler does nothing.
        Dim ChildChart As Global.VelriVia.frmShowChart = TryCast(Me.ActiveMdiChild, Global.VelriVia.frmShowChart)
        If ChildChart Is Nothing Then Exit Sub
        Dim iLastVisibleRecord As Integer
        With ChildChart.VelriVia

            ' The last visible record is captured before ZoomIn, which can change it, so it can be
            ' written back afterwards and the right edge stays on the same bar.
            iLastVisibleRecord = .LastVisibleRecord
            ' ZoomInProcessing is shared with other code in the parent: zoom in sets it True and
            ' zoom out sets it False.
            ZoomInProcessing = True
            .ZoomIn(1)
            ' HSNoChange is True only while the right edge is restored and the scroll value is
            ' copied into HScrollValue, and False again straight after, so code that reads it sees
            ' True only in that window.
            ChildChart.HSNoChange = True
            .LastVisibleRecord = iLastVisibleRecord
            ChildChart.HScrollValue = ChildChart.HScrollBar1.Value
            ChildChart.HSNoChange = False

            ChildChart.HScrollBar1.Enabled = True

            ' The scroll bar's minimum is set to the visible record count. For example, 500
            ' records with 120 visible gives a minimum of 120 and leaves the bar enabled.
            ChildChart.HScrollBar1.Minimum = .VisibleRecordCount

            ' When every record already fits on screen, for example 80 records with 120 visible,
            ' there is nothing to scroll and the bar is disabled.
            If .RecordCount <= .VisibleRecordCount Then
                ChildChart.HScrollBar1.Enabled = False
            End If

        End With
    End Sub

    ''' <summary>
    ''' Same steps as ZOOMIN_Click with ZoomOut. This handler has no Nothing check, and CType
    ''' requires the active child to be a frmShowChart.
    ''' </summary>
    Public Sub ZOOMOUT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZOOMOUT.Click
        Dim ChildChart As Global.VelriVia.frmShowChart = CType(Me.ActiveMdiChild, Global.VelriVia.frmShowChart)
        Dim iLastVisibleRecord As Integer
        With ChildChart.VelriVia

            iLastVisibleRecord = .LastVisibleRecord
            ' Zooming out clears ZoomInProcessing, the flag that zooming in sets.
            ZoomInProcessing = False

            ' As with zoom in, the last visible record saved before ZoomOut is restored right
            ' after it, so the chart widens to the left of the same right edge.
            .ZoomOut(1)
            ChildChart.HSNoChange = True
            .LastVisibleRecord = iLastVisibleRecord
            ChildChart.HScrollValue = ChildChart.HScrollBar1.Value
            ChildChart.HSNoChange = False

            ChildChart.HScrollBar1.Enabled = True
            ChildChart.HScrollBar1.Minimum = .VisibleRecordCount

            If .RecordCount <= .VisibleRecordCount Then
                ChildChart.HScrollBar1.Enabled = False
            End If

        End With
    End Sub

    ''' <summary>
    ''' Switches the active chart to the type this handler labels "Candle" (code 501). All four
    ''' chart type handlers follow the same order: check the load flag, move the check marks,
    ''' rebuild the series, record the type, then save the view.
    ''' </summary>
    Public Sub CandleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CandleToolStripMenuItem.Click
        Dim ChildChart As Global.VelriVia.frmShowChart = CType(Me.ActiveMdiChild, Global.VelriVia.frmShowChart)

        ' DoEvents lets pending messages run before UnableToLoadChart is read, so a value set by
        ' that work is seen here.
        My.Application.DoEvents()
        If UnableToLoadChart = True Then
            Exit Sub
        End If
        ' The check marks are cleared first and then set on all three places that show the chart
        ' type: the tool strip item, the bar manager command and the mnu item. This keeps exactly
        ' one choice marked in each.
        ResetChartTypeCheckedStatus()

        CandleToolStripMenuItem.Checked = True
        ' The bar command is found by its key string and cast to a button command, so the key must
        ' exist in BarManager1.Commands for this line to succeed.
        CType(BarManager1.Commands("ViewChartType.Candle"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = True
        mnuCandle.Checked = True

        ' ChartTypeDisplayMethod is set to 1 by every chart type handler.
        ChartTypeDisplayMethod = 1

        ' DoNotUpdateChartColours stays True for the whole series change and goes back to False
        ' before SaveViewStatus, so colour updates are held off only during the rebuild.
        DoNotUpdateChartColours = True

        With ChildChart
            ' The series named by the symbol followed by one space is removed before the type
            ' changes.
            .VelriVia.RemoveSeries(.sSymbol & " ")
            .ChangeChartType(501)
            ' The close series weight is 1 here and 2 in the two bar handlers, and the periodicity
            ' handlers repeat the same rule when they rebuild.
            .VelriVia.SeriesWeight(.sSymbol & ".close") = 1
            ' CurrentChartType is what the periodicity handlers pass to UpdateChart, so it must
            ' match the type just applied.
            CurrentChartType = 501
            .vChartType = "Candle"

        End With

        DoNotUpdateChartColours = False

        My.Application.DoEvents()
        ' The view is saved only after the type, its label and the colour flag have all been
        ' updated, so the saved state reflects the new type.
        SaveViewStatus()
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Same steps as the Candle handler, with code 500, the label "BarOHLC" and a close series
    ''' weight of 2.
    ''' </summary>
    Public Sub BarOHLCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarOHLCToolStripMenuItem.Click

        Dim ChildChart As Global.VelriVia.frmShowChart = CType(Me.ActiveMdiChild, Global.VelriVia.frmShowChart)

        My.Application.DoEvents()
        If UnableToLoadChart = True Then
            Exit Sub
        End If

        ResetChartTypeCheckedStatus()

        BarOHLCToolStripMenuItem.Checked = True
        CType(BarManager1.Commands("ViewChartType.BarOHLC"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = True
        mnuBarOHLC.Checked = True

        ChartTypeDisplayMethod = 1

        DoNotUpdateChartColours = True

        With ChildChart
            .VelriVia.RemoveSeries(.sSymbol & " ")
            .ChangeChartType(500)
            .VelriVia.SeriesWeight(.sSymbol & ".close") = 2
            CurrentChartType = 500
            .vChartType = "BarOHLC"

        End With

        DoNotUpdateChartColours = False

        My.Application.DoEvents()
        SaveViewStatus()
        My.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Same steps as the Candle handler, with code 506, the label "BarHLC" and a close series
    ''' weight of 2.
    ''' </summary>
    Public Sub BarHLCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarHLCToolStripMenuItem.Click
        Dim ChildChart As Global.VelriVia.frmShowChart = CType(Me.ActiveMdiChild, Global.VelriVia.frmShowChart)
        My.Application.DoEvents()
        If UnableToLoadChart = True Then
            Exit Sub
        End If

        ResetChartTypeCheckedStatus()

        BarHLCToolStripMenuItem.Checked = True
        CType(BarManager1.Commands("ViewChartType.BarHLC"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = True
        mnuBarHLC.Checked = True

        ChartTypeDisplayMethod = 1

        DoNotUpdateChartColours = True

        With ChildChart
            .VelriVia.RemoveSeries(.sSymbol & " ")
            .ChangeChartType(506)
            .VelriVia.SeriesWeight(.sSymbol & ".close") = 2
            CurrentChartType = 506
            .vChartType = "BarHLC"

        End With

        DoNotUpdateChartColours = False

        My.Application.DoEvents()
        SaveViewStatus()
        My.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Same steps as the Candle handler, with code 502 and the label "Line".
    ''' </summary>
    Public Sub LineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineToolStripMenuItem.Click
        Dim ChildChart As Global.VelriVia.frmShowChart = CType(Me.ActiveMdiChild, Global.VelriVia.frmShowChart)

        ' As in the other chart type handlers, the check marks are cleared only after
        ' UnableToLoadChart is tested.
        My.Application.DoEvents()
        If UnableToLoadChart = True Then
            Exit Sub
        End If

        ResetChartTypeCheckedStatus()

        LineToolStripMenuItem.Checked = True
        CType(BarManager1.Commands("ViewChartType.Line"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = True
        mnuLine.Checked = True

        ChartTypeDisplayMethod = 1

        DoNotUpdateChartColours = True

        With ChildChart

            .VelriVia.RemoveSeries(.sSymbol & " ")

            ' No close series weight is set for this type. The periodicity handlers treat 502 as a
            ' special case and rebuild with 501 before switching back to 502.
            .ChangeChartType(502)
            CurrentChartType = 502
            .vChartType = "Line"
        End With

        DoNotUpdateChartColours = False

        My.Application.DoEvents()
        SaveViewStatus()
        My.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Saves the active chart's drawings for the periodicity it still shows, into that
    ''' periodicity's object template, before a periodicity handler rebuilds the chart.
    ''' </summary>
    Private Sub SavePreviousPeriodicityDetails()
        ' Must run before ChartPeriodicity or vPeriodicity changes, because it chooses the file
        ' from vPeriodicity. The periodicity handlers set vPeriodicity only at their end, so here
        ' it still names the outgoing periodicity.
        Dim ChildChart As Global.VelriVia.frmShowChart = CType(Me.ActiveMdiChild, Global.VelriVia.frmShowChart)
        Dim TemplateFile As String = ""
        ' Each of the five periodicity names selects its own template path. Any other value leaves
        ' TemplateFile empty.
        Select Case ChildChart.vPeriodicity
            Case "Daily" : TemplateFile = ChildChart.FileMCI1D
            Case "Weekly" : TemplateFile = ChildChart.FileMCI1W
            Case "Monthly" : TemplateFile = ChildChart.FileMCI1M
            Case "Quarterly" : TemplateFile = ChildChart.FileMCI1Q
            Case "Yearly" : TemplateFile = ChildChart.FileMCI1Y
        End Select
        ' If vPeriodicity matched none of the five names, nothing is saved.
        If TemplateFile = "" Then Exit Sub
        ' The old file is deleted before saving, so the template holds only the drawings saved
        ' now.
        If My.Computer.FileSystem.FileExists(TemplateFile) = True Then
            My.Computer.FileSystem.DeleteFile(TemplateFile)
        End If
        ChildChart.VelriVia.SaveObjectTemplate(TemplateFile)
    End Sub
    '********************PERIODICITY**************************************************************************************************
    Public Sub DailyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DailyToolStripMenuItem.Click
        ' Switches the active chart to daily bars. It saves the old periodicity's drawings, moves
        ' the check marks, rebuilds in the current chart type, then loads the indicator and the
        ' daily drawing template.
        Dim ChildChart As Global.VelriVia.frmShowChart = CType(Me.ActiveMdiChild, Global.VelriVia.frmShowChart)
        ' When DisableGameMode is True, the GameMode check is skipped and the switch goes ahead
        ' even in game mode. In that case the GameMode tests on the loading steps further down
        ' stop the indicator and daily template from being loaded.
        If ChildChart.DisableGameMode = True Then
            'DO NOTHING
        ElseIf ChildChart.GameMode = True Then
            MsgBox(" This function is Not Available in Virtual Trading Window     ", MsgBoxStyle.Information, "VelriVia®")
            Exit Sub
        End If

        My.Application.DoEvents()
        ' Drawings are saved while the chart still shows the old periodicity. After
        ' ChartPeriodicity changes, vPeriodicity and the drawings on screen would no longer match.
        SavePreviousPeriodicityDetails()

        ' As with chart types, the check marks are cleared and then set on the tool strip item,
        ' the bar command and the mnu item.
        ResetPeriodicityCheckedStatus()

        DailyToolStripMenuItem.Checked = True
        CType(BarManager1.Commands("ViewPeriodicity.Daily"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = True
        mnuDaily.Checked = True
        With ChildChart.VelriVia
            My.Application.DoEvents()
            ChildChart.Cursor = Cursors.WaitCursor

            DoNotUpdateChartColours = True

            ' ChartPeriodicity must be set before UpdateChart so the rebuild uses daily data.
            ChildChart.ChartPeriodicity = frmShowChart.CPeriodicity.ChartDaily


            ' When the current type is 502, the chart is rebuilt as 501 and then changed to 502,
            ' the same code the Line handler applies. For any other type, the chart is rebuilt
            ' directly in that type.
            If CurrentChartType = 502 Then
                ChildChart.UpdateChart(501)
                ChildChart.ChangeChartType(502)
            Else
                ChildChart.UpdateChart(CurrentChartType)
                ' Types other than 501 get a close series weight of 2, matching the OHLC and HLC
                ' handlers. 501 keeps the weight that UpdateChart gives it.
                If CurrentChartType <> 501 Then
                    .SeriesWeight(ChildChart.sSymbol & ".close") = 2
                End If

            End If
            ' ChangeChartTP is given the current type after either path, including 502.
            ChildChart.ChangeChartTP(CurrentChartType)
            DoNotUpdateChartColours = False

            ' If loading failed, the cursor is restored and the handler stops. vPeriodicity then
            ' keeps its old name while the check marks already show Daily.
            If UnableToLoadChart = True Then
                ChildChart.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The indicator file is shared by all periodicities, so it is reloaded after every
            ' rebuild, here only outside game mode.
            If My.Computer.FileSystem.FileExists(ChildChart.FileMCI2) = True AndAlso ChildChart.GameMode = False Then
                'load Indicator
                LoadIndicaor(False)
            End If

            ' Only the daily template is loaded here. It holds the drawings that
            ' SavePreviousPeriodicityDetails wrote the last time the chart left daily.
            If My.Computer.FileSystem.FileExists(ChildChart.FileMCI1D) = True AndAlso ChildChart.GameMode = False Then

                .LoadObjectTemplate(ChildChart.FileMCI1D)

            End If
            ChildChart.Cursor = Cursors.Default
            ' vPeriodicity is updated only after a successful rebuild. The next periodicity switch
            ' reads it to decide which template to save.
            ChildChart.vPeriodicity = "Daily"

            ' The title is refreshed only when SetNewChartTitle is True.
            If SetNewChartTitle = True Then ChildChart.SetChartTitle()
            ' In this handler the chart is made visible after the templates load. The other
            ' periodicity handlers do it before.
            .Visible = True
            My.Application.DoEvents()
            SaveViewStatus()
            My.Application.DoEvents()

        End With
    End Sub
    ''' <summary>
    ''' Same steps as the daily handler, with three differences: it always refuses in game mode, it
    ''' shows the chart before loading files, and it loads the weekly template.
    ''' </summary>
    Public Sub WeeklyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeeklyToolStripMenuItem.Click

        Dim ChildChart As Global.VelriVia.frmShowChart = CType(Me.ActiveMdiChild, Global.VelriVia.frmShowChart)

        ' A game-mode chart gets a message and is left unchanged: no drawings are saved and no
        ' check marks move.
        If ChildChart.GameMode = True Then
            MsgBox(" This function is Not Available in Virtual Trading Window     ", MsgBoxStyle.Information, "VelriVia®")
            Exit Sub
        End If


        My.Application.DoEvents()
        SavePreviousPeriodicityDetails()


        ResetPeriodicityCheckedStatus()

        WeeklyToolStripMenuItem.Checked = True
        CType(BarManager1.Commands("ViewPeriodicity.Weekly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = True
        mnuWeekly.Checked = True

        With ChildChart.VelriVia
            My.Application.DoEvents()
            ChildChart.Cursor = Cursors.WaitCursor

            DoNotUpdateChartColours = True

            ChildChart.ChartPeriodicity = frmShowChart.CPeriodicity.ChartWeekly


            If CurrentChartType = 502 Then
                ChildChart.UpdateChart(501)
                ChildChart.ChangeChartType(502)
            Else
                ChildChart.UpdateChart(CurrentChartType)
                If CurrentChartType <> 501 Then
                    .SeriesWeight(ChildChart.sSymbol & ".close") = 2
                End If

            End If
            ChildChart.ChangeChartTP(CurrentChartType)
            DoNotUpdateChartColours = False

            If UnableToLoadChart = True Then
                ChildChart.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The chart is shown before the indicator and template load, so their loading happens
            ' on a visible chart.
            .Visible = True

            ' The indicator loads whenever its file exists. Game mode has already been ruled out
            ' above.
            If My.Computer.FileSystem.FileExists(ChildChart.FileMCI2) = True Then
                'load Indicator
                LoadIndicaor(False)
            End If

            ' The weekly template holds the drawings last saved when the chart left weekly.
            If My.Computer.FileSystem.FileExists(ChildChart.FileMCI1W) = True Then

                .LoadObjectTemplate(ChildChart.FileMCI1W)

            End If
            ChildChart.Cursor = Cursors.Default
            ChildChart.vPeriodicity = "Weekly"

            If SetNewChartTitle = True Then ChildChart.SetChartTitle()

            My.Application.DoEvents()
            SaveViewStatus()
            My.Application.DoEvents()

        End With
    End Sub
    ''' <summary>
    ''' Same steps as the weekly handler, with monthly data and the monthly template.
    ''' </summary>
    Public Sub MonthlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthlyToolStripMenuItem.Click
        Dim ChildChart As Global.VelriVia.frmShowChart = CType(Me.ActiveMdiChild, Global.VelriVia.frmShowChart)

        If ChildChart.GameMode = True Then
            MsgBox(" This function is Not Available in Virtual Trading Window     ", MsgBoxStyle.Information, "VelriVia®")
            Exit Sub
        End If

        My.Application.DoEvents()
        SavePreviousPeriodicityDetails()


        ResetPeriodicityCheckedStatus()

        MonthlyToolStripMenuItem.Checked = True
        CType(BarManager1.Commands("ViewPeriodicity.Monthly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = True
        mnuMonthly.Checked = True

        With ChildChart.VelriVia
            My.Application.DoEvents()
            ChildChart.Cursor = Cursors.WaitCursor

            DoNotUpdateChartColours = True

            ChildChart.ChartPeriodicity = frmShowChart.CPeriodicity.ChartMonthly

            If CurrentChartType = 502 Then
                ChildChart.UpdateChart(501)
                ChildChart.ChangeChartType(502)
            Else
                ChildChart.UpdateChart(CurrentChartType)
                If CurrentChartType <> 501 Then
                    .SeriesWeight(ChildChart.sSymbol & ".close") = 2
                End If

            End If
            ChildChart.ChangeChartTP(CurrentChartType)
            DoNotUpdateChartColours = False

            If UnableToLoadChart = True Then
                ChildChart.Cursor = Cursors.Default
                Exit Sub
            End If

            .Visible = True

            If My.Computer.FileSystem.FileExists(ChildChart.FileMCI2) = True Then
                'load Indicator
                LoadIndicaor(False)
            End If

            If My.Computer.FileSystem.FileExists(ChildChart.FileMCI1M) = True Then

                .LoadObjectTemplate(ChildChart.FileMCI1M)

            End If
            ChildChart.Cursor = Cursors.Default
            ChildChart.vPeriodicity = "Monthly"

            If SetNewChartTitle = True Then ChildChart.SetChartTitle()

            My.Application.DoEvents()
            SaveViewStatus()
            My.Application.DoEvents()

        End With
    End Sub

    ''' <summary>
    ''' Same steps as the weekly handler, with quarterly data and the quarterly template.
    ''' </summary>
    Public Sub QuarterlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuarterlyToolStripMenuItem.Click
        Dim ChildChart As Global.VelriVia.frmShowChart = CType(Me.ActiveMdiChild, Global.VelriVia.frmShowChart)

        If ChildChart.GameMode = True Then
            MsgBox(" This function is Not Available in Virtual Trading Window     ", MsgBoxStyle.Information, "VelriVia®")
            Exit Sub
        End If

        My.Application.DoEvents()
        SavePreviousPeriodicityDetails()

        ResetPeriodicityCheckedStatus()

        QuarterlyToolStripMenuItem.Checked = True
        CType(BarManager1.Commands("ViewPeriodicity.Quarterly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = True
        mnuQuarterly.Checked = True

        With ChildChart.VelriVia
            My.Application.DoEvents()
            ChildChart.Cursor = Cursors.WaitCursor

            DoNotUpdateChartColours = True

            ChildChart.ChartPeriodicity = frmShowChart.CPeriodicity.ChartQuarterly

            If CurrentChartType = 502 Then
                ChildChart.UpdateChart(501)
                ChildChart.ChangeChartType(502)
            Else
                ChildChart.UpdateChart(CurrentChartType)
                If CurrentChartType <> 501 Then
                    .SeriesWeight(ChildChart.sSymbol & ".close") = 2
                End If

            End If
            ChildChart.ChangeChartTP(CurrentChartType)
            DoNotUpdateChartColours = False

            If UnableToLoadChart = True Then
                ChildChart.Cursor = Cursors.Default
                Exit Sub
            End If

            .Visible = True

            If My.Computer.FileSystem.FileExists(ChildChart.FileMCI2) = True Then
                'load Indicator
                LoadIndicaor(False)
            End If

            If My.Computer.FileSystem.FileExists(ChildChart.FileMCI1Q) = True Then

                .LoadObjectTemplate(ChildChart.FileMCI1Q)

            End If
            ChildChart.Cursor = Cursors.Default
            ChildChart.vPeriodicity = "Quarterly"

            If SetNewChartTitle = True Then ChildChart.SetChartTitle()

            My.Application.DoEvents()
            SaveViewStatus()
            My.Application.DoEvents()

        End With
    End Sub
    ''' <summary>
    ''' Same steps as the weekly handler, with yearly data and the yearly template.
    ''' </summary>
    Public Sub YearlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YearlyToolStripMenuItem.Click
        Dim ChildChart As Global.VelriVia.frmShowChart = CType(Me.ActiveMdiChild, Global.VelriVia.frmShowChart)

        If ChildChart.GameMode = True Then
            MsgBox(" This function is Not Available in Virtual Trading Window     ", MsgBoxStyle.Information, "VelriVia®")
            Exit Sub
        End If

        My.Application.DoEvents()
        SavePreviousPeriodicityDetails()


        ResetPeriodicityCheckedStatus()

        YearlyToolStripMenuItem.Checked = True
        CType(BarManager1.Commands("ViewPeriodicity.Yearly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = True
        mnuYearly.Checked = True

        With ChildChart.VelriVia
            My.Application.DoEvents()
            ChildChart.Cursor = Cursors.WaitCursor

            DoNotUpdateChartColours = True

            ChildChart.ChartPeriodicity = frmShowChart.CPeriodicity.ChartYearly

            If CurrentChartType = 502 Then
                ChildChart.UpdateChart(501)
                ChildChart.ChangeChartType(502)
            Else
                ChildChart.UpdateChart(CurrentChartType)
                If CurrentChartType <> 501 Then
                    .SeriesWeight(ChildChart.sSymbol & ".close") = 2
                End If

            End If
            ChildChart.ChangeChartTP(CurrentChartType)
            DoNotUpdateChartColours = False

            If UnableToLoadChart = True Then
                ChildChart.Cursor = Cursors.Default
                Exit Sub
            End If

            .Visible = True

            If My.Computer.FileSystem.FileExists(ChildChart.FileMCI2) = True Then
                'load Indicator
                LoadIndicaor(False)
            End If

            If My.Computer.FileSystem.FileExists(ChildChart.FileMCI1Y) = True Then

                .LoadObjectTemplate(ChildChart.FileMCI1Y)

            End If
            ChildChart.Cursor = Cursors.Default
            ChildChart.vPeriodicity = "Yearly"

            If SetNewChartTitle = True Then ChildChart.SetChartTitle()

            My.Application.DoEvents()
            SaveViewStatus()
            My.Application.DoEvents()

        End With
    End Sub
    ''' <summary>
    ''' Serves both the TRENDLINE button and its menu item. It adds a user trend line to the active
    ''' chart.
    ''' </summary>
    Private Sub TRENDLINE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TRENDLINE.Click, TrendLineToolStripMenuItem.Click
        My.Application.DoEvents()
        With CType(Me.ActiveMdiChild, Global.VelriVia.frmShowChart)
            With .VelriVia
                ' The line's name is "TL" followed by the current time as a string in the current
                ' culture's format, so clicks in different seconds give different names.
                .AddUserTrendLine("TL" & DateTime.Now)
            End With
        End With
    End Sub

    ''' <summary>
    ''' On each tick, looks through the active child's controls and, depending on each one, either
    ''' disables or re-enables most bar manager commands. The commands named in the lists are never
    ''' changed.
    ''' </summary>
    Public Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' With On Error Resume Next, any failing statement is skipped and the next one runs,
        ' including a failed cast when the active child is not a chart form.
        On Error Resume Next

        With CType(Me.ActiveMdiChild, Global.VelriVia.frmShowChart)
            My.Application.DoEvents()
            Dim iValue As Integer
            Dim NumberO As Integer
            Dim MenuW1 As String
            Dim MenuW2 As String
            Dim iMenuValue As Integer
            Dim NumberN2 As Integer
            Dim MenuW1D As String
            Dim MenuW2D As String
            Dim iMenuValueD As Integer
            With CType(Me.ActiveMdiChild, Global.VelriVia.frmShowChart)
                ' Every control on the child runs one of the two passes: a horizontal scroll bar
                ' runs the disable pass and any other control runs the enable pass.
                For iValue = 0 To .Controls.Count - 1
                    If TypeOf .Controls(iValue) Is System.Windows.Forms.HScrollBar Then ' to disable all menu sub menu in mainform window
                        ' AllMenuHidden and AllMenuShown record which pass ran last. If the pass
                        ' this control asks for already ran, the whole tick ends here, not just
                        ' this control's turn.
                        If AllMenuHidden = True Then
                            Exit Sub
                        End If

                        ' The data window is closed each time the disable pass runs.
                        frmDataWindow.Close()

                        'Disable the menu item
                        On Error Resume Next
                        NumberO = BarManager1.Commands.Count
                        ' Each command is tried both as a popup button command and as a button
                        ' command. A failed cast throws, and since the Enabled line repeats the
                        ' same cast, that line is skipped too. Only the cast that succeeds changes
                        ' Enabled.
                        For iMenuValue = 0 To NumberO
                            MenuW2 = CType(BarManager1.Commands.Item(iMenuValue), ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand).FullName
                            ' Popup commands whose full name is in this list keep their current
                            ' state. Every other popup command is disabled.
                            If MenuW2 = "Main Menu.File" Or MenuW2 = "Main Menu.Windows" Or MenuW2 = "MainMenu.Help" Or MenuW2 = "File.LoadDefaultSettingsofToolBarandWindows" _
                            Or MenuW2 = "Windows.Layout" Or MenuW2 = "WindowsLayout.LayoutScheme" Or MenuW2 = "WindowsLayout.MenuAppearance" Or MenuW2 = "WindowsLayout.LayoutScheme" Then

                            Else
                                CType(BarManager1.Commands.Item(iMenuValue), ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand).Enabled = False
                            End If
                            MenuW1 = CType(BarManager1.Commands.Item(iMenuValue), ActiproSoftware.UIStudio.Bar.BarButtonCommand).FullName
                            ' Button commands named in this list, or whose name starts with
                            ' "Groups." or "WindowsLayoutLayoutScheme.", keep their current state.
                            ' All others are disabled.
                            If MenuW1 = "File.Exit" Or MenuW1 = "File.OpenSecurity" Or MenuW1 = "File.SearchSecurity" Or MenuW1 = "File.Alert" Or MenuW1 = "Help.Content" _
                             Or MenuW1 = "File.SecurityOpenOptions" Or MenuW1 = "File.MessagesfromELDELINSecurities" Or MenuW1 = "Add-Ons.Navigator" _
                             Or MenuW1 = "File.LoadDefaultSettingsofToolBarandWindows" Or MenuW1 = "Main Menu.About" Or MenuW1 = "Help.CheckforUpdates" Or MenuW1 = "Windows.RecentSecurities" _
                             Or MenuW1 = "Windows.MyFavorite" Or MenuW1 = "Windows.SecurityGroups" Or MenuW1 = "Windows.ChartTemplates" Or MenuW1 = "Windows.KeyBoardShortCuts" _
                             Or MenuW1 = "PopupRecentList.RemovefromThisList" Or MenuW1 = "PopupRecentList.RemoveAllSecuritiesandClearthisList" Or MenuW1 = "Help.StickyNotes" _
                             Or MenuW1 = "Help.Calculator" Or MenuW1 = "PopupTemplate.ExportTemplate" Or MenuW1 = "PopupTemplate.ImportTemplate" Or MenuW1.StartsWith("Groups.") _
                             Or MenuW1 = "PopupRecentList.RemovefromThisList" Or MenuW1 = "PopupMyFavorites.RemoveSelectedSecurityfromThisList" _
                             Or MenuW1 = "PopupTemplate.RemoveSelectedTemplatefromThisList" Or MenuW1.StartsWith("WindowsLayoutLayoutScheme.") Then

                            Else
                                CType(BarManager1.Commands.Item(iMenuValue), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Enabled = False
                            End If
                        Next iMenuValue
                        ' The flags are set as a pair, so a later control or tick asking for the
                        ' disable pass exits early until the enable pass has run.
                        AllMenuHidden = True
                        AllMenuShown = False
                    Else
                        If AllMenuShown = True Then
                            Exit Sub
                        End If
                        'Enable the menu item
                        On Error Resume Next
                        NumberN2 = BarManager1.Commands.Count

                        ' The enable pass walks the same commands and turns Enabled back on for
                        ' everything outside its lists.
                        For iMenuValueD = 0 To NumberN2
                            MenuW2D = CType(BarManager1.Commands.Item(iMenuValueD), ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand).FullName
                            ' This list also includes "Help.CheckforUpdates", so that popup
                            ' command is left alone by the enable pass but can be disabled by the
                            ' disable pass.
                            If MenuW2D = "Main Menu.File" Or MenuW2D = "Main Menu.Windows" Or MenuW2D = "MainMenu.Help" Or MenuW2D = "Help.CheckforUpdates" Or MenuW2D = "File.LoadDefaultSettingsofToolBarandWindows" _
                            Or MenuW2D = "Windows.Layout" Or MenuW2D = "WindowsLayout.LayoutScheme" Or MenuW2D = "WindowsLayout.MenuAppearance" Or MenuW2D = "WindowsLayout.LayoutScheme" Then

                            Else

                                CType(BarManager1.Commands.Item(iMenuValueD), ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand).Enabled = True
                            End If
                            MenuW1D = CType(BarManager1.Commands.Item(iMenuValueD), ActiproSoftware.UIStudio.Bar.BarButtonCommand).FullName
                            If MenuW1D = "File.Exit" Or MenuW1D = "File.OpenSecurity" Or MenuW1D = "File.SearchSecurity" Or MenuW1D = "File.Alert" Or MenuW1D = "Help.Content" _
                             Or MenuW1D = "File.SecurityOpenOptions" Or MenuW1D = "File.MessagesfromELDELINSecurities" Or MenuW1D = "Add-Ons.Navigator" _
                             Or MenuW1D = "File.LoadDefaultSettingsofToolBarandWindows" Or MenuW1D = "Main Menu.About" Or MenuW1D = "Help.CheckforUpdates" Or MenuW1D = "Windows.RecentSecurities" _
                             Or MenuW1D = "Windows.MyFavorite" Or MenuW1D = "Windows.SecurityGroups" Or MenuW1D = "Windows.ChartTemplates" Or MenuW1D = "Windows.KeyBoardShortCuts" _
                             Or MenuW1D = "PopupRecentList.RemovefromThisList" Or MenuW1D = "PopupRecentList.RemoveAllSecuritiesandClearthisList" Or MenuW1D = "Help.StickyNotes" _
                             Or MenuW1D = "Help.Calculator" Or MenuW1D = "PopupTemplate.ExportTemplate" Or MenuW1D = "PopupTemplate.ImportTemplate" Or MenuW1D.StartsWith("Groups.") _
                             Or MenuW1D = "PopupRecentList.RemovefromThisList" Or MenuW1D = "PopupMyFavorites.RemoveSelectedSecurityfromThisList" _
                             Or MenuW1D = "PopupTemplate.RemoveSelectedTemplatefromThisList" Or MenuW1D.StartsWith("WindowsLayoutLayoutScheme.") Then

                            Else

                                CType(BarManager1.Commands.Item(iMenuValueD), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Enabled = True
                            End If

                        Next iMenuValueD

                        ' The flags are flipped the other way, so the enable pass runs again only
                        ' after a disable pass.
                        AllMenuShown = True
                        AllMenuHidden = False

                    End If
                    ' DoEvents runs once per control, after whichever pass that control triggered.
                    My.Application.DoEvents()
                Next iValue
            End With
        End With
    End Sub

    ''' <summary>
    ''' Places a buy symbol object on the active chart at the current time.
    ''' </summary>
    Private Sub BuyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuyToolStripMenuItem.Click
        My.Application.DoEvents()
        With CType(Me.ActiveMdiChild, Global.VelriVia.frmShowChart)
            My.Application.DoEvents()
            .VelriVia.AddUserSymbolObject(SymbolType.soBuySymbolObject, DateTime.Now, "")
        End With
    End Sub

End Class
