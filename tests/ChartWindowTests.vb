' The chart window as the program opens a security: a new child of the main window filled by
' LoadSecurityData, as the recent and favourite lists do, with a fresh system folder.
Imports System.Windows.Forms

<Collection("System folder")>
Public Class ChartWindowTests
    Implements IDisposable

    Private ReadOnly Sys As String = Path.Combine(Path.GetTempPath(), "velrivia-sys-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly NSE As String = Path.Combine(PriceDataTests.SampleRoot, "NSE")
    Private ReadOnly Main As MDIParent

    ''' <summary>
    ''' The main window, started once as the program starts it, behind the evaluation gate: the about box is
    ''' closed and the gate's prompt answered with "Continue Evaluation". Only a shown
    ''' main window has an active child, which the modules work on.
    ''' </summary>
    Friend Shared Function StartedMain() As MDIParent
        Dim window As MDIParent = Global.VelriVia.My.MyProject.Forms.MDIParent
        If window.Visible Then Return window
        Answering(Sub() window.Show(), "OK", Sub(gate As Form) CType(gate, frmDemoCheck).btnCancel.PerformClick())
        Return window
    End Function

    Public Sub New()
        Directory.CreateDirectory(Sys)
        Environment.SetEnvironmentVariable("VELRIVIA_SYSTEM_DIR", Sys)
        Main = StartedMain()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each child As Form In Main.MdiChildren
            child.Close()
        Next
        Environment.SetEnvironmentVariable("VELRIVIA_SYSTEM_DIR", Nothing)
        Directory.Delete(Sys, True)
    End Sub

    Friend Shared Function Open(ByVal Folder As String, ByVal Security As Metafile) As frmShowChart
        Dim chart As New frmShowChart
        chart.MdiParent = StartedMain()
        chart.MFsSelectedFile = Path.Combine(Folder, Security.FileName)
        chart.sSelectedSymbol = chart.MFsSelectedFile
        chart.MFsSelectedPath = Folder & "\"
        chart.MFsSelectedSymbol = Security.Symbol
        chart.MFsSelectedName = Security.Name
        UpdateChartColoursForReSeting = True
        chart.LoadSecurityData()
        UpdateChartColoursForReSeting = False
        Return chart
    End Function

    Private Function Reopen(ByVal Chart As frmShowChart) As frmShowChart
        Chart.Close()
        Return Open(NSE, INFY)
    End Function

    Private Function INFY() As Metafile
        Dim security As Metafile = New Portfolio(NSE, True, False).Security("INFY")
        security.LoadQuotes()
        Return security
    End Function

    <Fact>
    Public Sub ASecurityOpensOnItsLastBarsTitledDaily()
        Dim chart As frmShowChart = Open(NSE, INFY)
        With chart.VelriVia
            Assert.Equal(Math.Min(LoadDays, INFY.CountQuotes), .RecordCount)
            Assert.Equal(INFY.GetQuote(INFY.CountQuotes - 1).QClose, .GetValue("INFY.close", .RecordCount))
            Assert.Equal(ShowDays, .VisibleRecordCount)
            Assert.Equal(.RecordCount, .LastVisibleRecord)
        End With
        Assert.Equal(INFY.Name & " (Daily)", chart.Text)
    End Sub

    <Fact>
    Public Sub WeeklyRollsTheDaysIntoWeeks()
        Dim chart As frmShowChart = Open(NSE, INFY)
        Dim bars As AxSTOCKCHARTXLib.AxStockChartX = chart.VelriVia
        ' The daily bars by week, Sunday to Saturday.
        Dim weeks = Enumerable.Range(1, bars.RecordCount).GroupBy(Function(r) bars.FromJulianDate(bars.GetJDate("INFY.close", r)).AddDays(-bars.FromJulianDate(bars.GetJDate("INFY.close", r)).DayOfWeek)).ToList
        Dim lastClose As Double = bars.GetValue("INFY.close", bars.RecordCount)
        Dim lastWeekHigh As Double = weeks.Last.Max(Function(r) bars.GetValue("INFY.high", r))

        Main.WeeklyToolStripMenuItem_Click(Nothing, Nothing)

        Assert.Equal(weeks.Count, bars.RecordCount)
        Assert.Equal(lastClose, bars.GetValue("INFY.close", bars.RecordCount))
        Assert.Equal(lastWeekHigh, bars.GetValue("INFY.high", bars.RecordCount))
        Assert.Equal(INFY.Name & " (Weekly)", chart.Text)
    End Sub

    <Fact>
    Public Sub TheViewSavedOnCloseComesBackOnReopening()
        Dim chart As frmShowChart = Open(NSE, INFY)
        Main.BarOHLCToolStripMenuItem_Click(Nothing, Nothing)
        Main.WeeklyToolStripMenuItem_Click(Nothing, Nothing)
        Dim weeks As Integer = chart.VelriVia.RecordCount

        chart = Reopen(chart)
        Assert.Equal("BarOHLC", chart.vChartType)
        Assert.Equal(500, chart.VelriVia.ChartType)
        Assert.Equal("Weekly", chart.vPeriodicity)
        Assert.Equal(weeks, chart.VelriVia.RecordCount)
        Assert.Equal(INFY.Name & " (Weekly)", chart.Text)
    End Sub

    <Fact>
    Public Sub ADrawnTrendLineSurvivesCloseAndReopen()
        Dim chart As frmShowChart = Open(NSE, INFY)
        chart.VelriVia.DrawTrendLine(0, 1000, 1300, 1500, 1390, "TL1")

        chart = Reopen(chart)
        Assert.Equal(1300, chart.VelriVia.GetObjectStartRecord(604, "TL1"))
        Assert.Equal(1500, chart.VelriVia.GetObjectEndValue(604, "TL1"))
    End Sub

    <Fact>
    Public Sub AMissingDataFileLeavesNothingToDisplay()
        Dim folder As String = Path.Combine(Sys, "NSE")
        My.Computer.FileSystem.CopyDirectory(NSE, folder)
        File.Delete(Path.Combine(folder, INFY.FileName))

        Dim chart As frmShowChart = Open(folder, INFY)
        Assert.True(UnableToLoadChart)
        Assert.Equal(0, chart.VelriVia.RecordCount)
        Assert.True(chart.lblNothingToDisplay.Visible)
        Assert.False(chart.VelriVia.Visible)
        Assert.False(File.Exists(Path.Combine(Sys, "winmc.dat")))
    End Sub
End Class
