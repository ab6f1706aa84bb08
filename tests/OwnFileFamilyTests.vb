' Data files written by one routine and read by another, through an open chart window.
Imports System.Drawing
Imports System.Windows.Forms

<Collection("System folder")>
Public Class OwnFileFamilyTests

    ' A chart window, the active child of the main window.
    Private Shared Function ActiveChart() As frmShowChart
        Dim main As MDIParent = ChartWindowTests.StartedMain()
        Dim chart As New frmShowChart
        chart.MdiParent = main
        chart.FileMCI2 = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString)
        chart.Show()
        chart.Activate()
        Application.DoEvents()
        Assert.Same(chart, main.ActiveMdiChild)
        Return chart
    End Function

    <Fact>
    Public Sub AColourSchemeSavedIsLoadedIntoTheChart()
        Dim chart As frmShowChart = ActiveChart()
        Dim scheme As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".cs")
        Dim c() As String = {Color.Red, Color.Green, Color.Blue, Color.Yellow, Color.White, Color.Black, Color.Gray,
                             Color.Silver, Color.Lime, Color.Maroon, Color.Navy}.Select(Function(x) CStr(ColorTranslator.ToOle(x))).ToArray
        SaveColourScheme(scheme, c(0), c(1), c(2), c(3), c(4), c(5), c(6), c(7), c(8), c(9), c(10))
        LoadColourScheme(scheme)
        Assert.Equal(ColorTranslator.ToOle(Color.Red), ColorTranslator.ToOle(chart.cCandleUpColour))
        Assert.Equal(ColorTranslator.ToOle(Color.Silver), ColorTranslator.ToOle(chart.cHorizontalSeparatorColour))
        Assert.Equal(ColorTranslator.ToOle(Color.Navy), ColorTranslator.ToOle(chart.cLineColour))
        chart.Close()
        File.Delete(scheme)
    End Sub

End Class
