' The chart window as the program opens a security: its periodicity, its view (chart type,
' periodicity, scale side, grid) kept over a close, and a security whose data file is gone.
<Collection("System folder")>
Public Class ChartWindowTests
    Inherits SystemFolderTest

    ''' <summary>
    ''' A fresh copy of INFY is loaded from the NSE folder, for its name and file name, apart from
    ''' any chart.
    ''' </summary>
    Private Function INFY() As Metafile
        Dim security As Metafile = New Portfolio(NSE, True, False).Security("INFY")
        security.LoadQuotes()
        Return security
    End Function

    <Fact>
    Public Sub WeeklyRollsTheDaysIntoWeeks()
        Dim chart As frmShowChart = Open("INFY")
        Dim bars As AxSTOCKCHARTXLib.AxStockChartX = chart.VelriVia
        Dim shown As Integer = bars.VisibleRecordCount
        ' The daily bars by week, Sunday to Saturday.
        Dim weeks = Enumerable.Range(1, bars.RecordCount).GroupBy(Function(r) bars.FromJulianDate(bars.GetJDate("INFY.close", r)).AddDays(-bars.FromJulianDate(bars.GetJDate("INFY.close", r)).DayOfWeek)).ToList
        Dim lastClose As Double = bars.GetValue("INFY.close", bars.RecordCount)
        Dim lastWeekHigh As Double = weeks.Last.Max(Function(r) bars.GetValue("INFY.high", r))

        Main.WeeklyToolStripMenuItem_Click(Nothing, Nothing)

        Assert.Equal(weeks.Count, bars.RecordCount)
        ' The week's bar keeps the last day's close, and its high is the highest daily high of
        ' that week.
        Assert.Equal(lastClose, bars.GetValue("INFY.close", bars.RecordCount))
        Assert.Equal(lastWeekHigh, bars.GetValue("INFY.high", bars.RecordCount))
        Assert.Equal(INFY.Name & " (Weekly)", chart.Text)
        ' Back from the yearly view, which shows all of its bars, to as many daily bars as at first.
        Main.YearlyToolStripMenuItem_Click(Nothing, Nothing)
        ' The yearly view shows every bar, and going back to daily must restore the first visible
        ' count.
        Assert.Equal(bars.RecordCount, bars.VisibleRecordCount)
        Main.DailyToolStripMenuItem_Click(Nothing, Nothing)
        Assert.Equal(shown, bars.VisibleRecordCount)
    End Sub

    <Fact>
    Public Sub TheViewSavedOnCloseComesBackOnReopeningUntilItIsReset()
        Dim chart As frmShowChart = Open("INFY")
        Main.BarOHLCToolStripMenuItem_Click(Nothing, Nothing)
        Main.WeeklyToolStripMenuItem_Click(Nothing, Nothing)
        Main.AlignLeftToolStripMenuItem.PerformClick()
        Main.ShowXGridToolStripMenuItem.PerformClick()
        Dim weeks As Integer = chart.VelriVia.RecordCount

        chart.Close()
        chart = Open("INFY")
        Assert.Equal("BarOHLC", chart.vChartType)
        Assert.Equal(500, chart.VelriVia.ChartType)
        Assert.Equal("Weekly", chart.vPeriodicity)
        Assert.Equal(weeks, chart.VelriVia.RecordCount)
        Assert.Equal(INFY.Name & " (Weekly)", chart.Text)
        ' The aligned-left scale reads 1, and the X grid, which ShowXGrid has just toggled, reads
        ' off.
        Assert.Equal({1, 0}, {chart.VelriVia.ScaleAlignment, If(chart.VelriVia.XGrid, 1, 0)})

        Main.ResetToDefauToolStripMenuItem.PerformClick()
        ' The reset opens the chart again, so it is fetched anew from the active MDI child.
        chart = CType(Main.ActiveMdiChild, frmShowChart)
        ' The defaults come back as alignment 2 with the grid shown.
        Assert.Equal({2, 1}, {chart.VelriVia.ScaleAlignment, If(chart.VelriVia.XGrid, 1, 0)})
    End Sub

    <Fact>
    Public Sub AMissingDataFileLeavesNothingToDisplay()
        Dim folder As String = Path.Combine(Sys, "NSE")
        ' The security folder is copied under Sys, and INFY's data file is deleted only in the
        ' copy.
        My.Computer.FileSystem.CopyDirectory(NSE, folder)
        File.Delete(Path.Combine(folder, INFY.FileName))

        Dim chart As frmShowChart = Open("INFY", folder)
        Assert.True(UnableToLoadChart)
        Assert.Equal(0, chart.VelriVia.RecordCount)
        Assert.True(chart.lblNothingToDisplay.Visible)
        Assert.False(chart.VelriVia.Visible)
        ' The failed load must not write winmc.dat into the system folder.
        Assert.False(File.Exists(Path.Combine(Sys, "winmc.dat")))
    End Sub
End Class
