' Indicators and chart templates on sample charts, through the Add Indicator dialog,
' frmRemoveIndicator, the data window, frmTemplateName and the Chart Templates list.
Imports System.Windows.Forms

''' <summary>
''' Joins the collection that shares the one started main window, so these tests run one at a time
''' against it.
''' </summary>
<Collection("System folder")>
Public Class IndicatorTests
    Inherits SystemFolderTest

    ''' <summary>
    ''' One text names the entry in the Add Indicator list, the series on the chart and the first
    ''' field of the indicator file's row, as the tests below check.
    ''' </summary>
    Private Const RSI As String = "Relative Strength Index (RSI)"

    ' Adds the indicator with the dialog, setting the parameter controls named to the values given
    ' (name, value, name, value...) and answering the message boxes that come.
    Private Shared Sub AddIndicator(ByVal Name As String, ByVal Values() As Object, ByVal ParamArray Answers() As Object)
        ' Disposing at the end of the block closes the dialog, so it is not left among the open
        ' forms.
        Using dialog As New frmFunctionProperties
            dialog.Show()
            dialog.ListBox1.SelectedItem = Name
            ' Values holds name/value pairs read two at a time, so its length must be even:
            ' {"nPeriods_2", 14, "cmbSource_2", "Close"} gives i = 0 and 2.
            For i As Integer = 0 To Values.Length - 1 Step 2
                Dim c As Control = dialog.tbParameters.Controls(CStr(Values(i)))
                ' A NumericUpDown takes its value as Decimal; any other control, such as a source
                ' combo, gets it as text.
                If TypeOf c Is NumericUpDown Then CType(c, NumericUpDown).Value = CDec(Values(i + 1)) Else c.Text = CStr(Values(i + 1))
            Next
            ' Apply runs inside Answering, so its message boxes are answered from Answers in
            ' order, and an unanswered box or an unused answer fails the test.
            Answering(Sub() dialog.cmdApply.PerformClick(), Answers)
        End Using
    End Sub

    ' The decrypted rows of an indicator file.
    Private Shared Function Rows(ByVal FileMCI2 As String) As List(Of String())
        ' Blank lines are dropped and every comma-separated field is decrypted on its own, so a
        ' row reads as the indicator's name followed by its parameters.
        Dim crypt As New Simple3Des("147852")
        Return File.ReadAllLines(FileMCI2).Where(Function(l) l <> "").Select(Function(l) l.Split(","c).Select(Function(f) crypt.DecryptData(f)).ToArray).ToList
    End Function

    <Fact>
    Public Sub AnRsiAddedIsOnTheChartAndInItsFileAndComesBack()
        Dim chart As frmShowChart = Open("INFY")
        AddIndicator(RSI, {"nPeriods_2", 14, "cmbSource_2", "Close"})
        Dim row() As String = Rows(chart.FileMCI2).Single
        Assert.Equal({RSI, "14", "Close"}, row.Take(3).ToArray)
        Assert.True(chart.VelriVia.GetPanelBySeriesName(RSI) > 0)

        ' Switching to weekly and back to daily reloads the chart; the indicator must come back
        ' with its file row unchanged.
        Main.WeeklyToolStripMenuItem_Click(Nothing, Nothing)
        Main.DailyToolStripMenuItem_Click(Nothing, Nothing)
        Assert.True(chart.VelriVia.GetPanelBySeriesName(RSI) > 0)
        Assert.Equal(row, Rows(chart.FileMCI2).Single)

        chart.Close()
        ' A new chart of the same security restores the indicator from its file.
        chart = Open("INFY")
        Assert.True(chart.VelriVia.GetPanelBySeriesName(RSI) > 0)
    End Sub

    <Fact>
    Public Sub ARemovedIndicatorLeavesTheChartAndItsFile()
        Dim chart As frmShowChart = Open("INFY")
        AddIndicator(RSI, {})
        Using list As New frmRemoveIndicator
            list.Show()
            ' Activated fills the list.
            Raise(list, "OnActivated", EventArgs.Empty)
            list.ListBox1.SelectedItem = RSI
            list.cmdRemove.PerformClick()
        End Using
        ' The series is gone: -1 here, against a panel above 0 while it was on the chart.
        Assert.Equal(-1, chart.VelriVia.GetPanelBySeriesName(RSI))
        ' Removing the only indicator deletes the file rather than leaving it empty.
        Assert.False(File.Exists(chart.FileMCI2))
    End Sub

    <Fact>
    Public Sub AnIndicatorTheChartRefusesLeavesNoSeriesNorRow()
        Dim chart As frmShowChart = Open("INFY")
        AddIndicator(RSI, {})
        ' Weekly bars are fewer, so a period of RecordCount + 1 cannot fit the chart.
        Main.WeeklyToolStripMenuItem_Click(Nothing, Nothing)
        ' A moving average over more weeks than the chart holds.
        AddIndicator("Moving Average", {"nPeriods_2", chart.VelriVia.RecordCount + 1, "cmbLocation_2", "Separate Panel"}, "OK")
        Assert.Single(Messages)
        ' The name the refused average would have had, e.g. "MA-Simple (Close-53)" on a chart of
        ' 52 weeks.
        Dim name As String = "MA-Simple (Close-" & (chart.VelriVia.RecordCount + 1) & ")"
        Assert.Equal(-1, chart.VelriVia.GetPanelBySeriesName(name))
        ' The RSI row stays, and no row was written for the refused average.
        Assert.Equal({RSI}, Rows(chart.FileMCI2).Select(Function(r) r(0)).ToArray)
    End Sub

    <Fact>
    Public Sub TheDataWindowListsEachLineOfAnIndicator()
        Open("INFY")
        AddIndicator("MACD", {})
        Main.DataWindow.PerformClick()
        Dim window As frmDataWindow = Global.VelriVia.My.MyProject.Forms.frmDataWindow
        ' Only each label's text before its first colon, trimmed, is compared, so the values shown
        ' after it don't matter.
        Assert.Equal({"MACD", "MACD Signal"}, window.Panel1.Controls.Cast(Of Control).Select(Function(l) l.Text.Split(":"c)(0).Trim))
        Assert.True(window.Visible)
        Assert.False(window.lblNoData.Visible)
    End Sub

    <Fact>
    Public Sub ATemplateSavedWithAnIndicatorBringsItToAnotherSecurity()
        Dim chart As frmShowChart = Open("INFY")
        AddIndicator(RSI, {})
        Using name As New frmTemplateName
            name.Show()
            name.txtTemplateName.Text = "RSI only"
            Answering(Sub() name.cmdSave.PerformClick(), "OK")
        End Using
        Assert.Equal({" 'RSI only' Added to Chart Template List        "}, Messages)
        Dim template As String = Path.Combine(Sys, "mct", "RSI only")
        ' The template is stored under mct as its name with "1.tf" appended, in the same text as
        ' the chart's indicator file.
        Assert.Equal(File.ReadAllText(chart.FileMCI2), File.ReadAllText(template & "1.tf"))

        ' A new window binding the grid leaves it with no current row, as this does.
        Main.DGChartTemplates.CurrentCell = Nothing
        Dim other As frmShowChart = Open("RELIANCE")
        Assert.Equal(-1, other.VelriVia.GetPanelBySeriesName(RSI))
        ' Single finds the template's row by its first cell and fails if there is none or more
        ' than one.
        Dim row As Integer = Main.DGChartTemplates.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = "RSI only").Index
        Main.DGChartTemplates.CurrentCell = Main.DGChartTemplates.Rows(row).Cells(0)
        Assert.True(Main.BarManager1.Commands("PopupTemplate.RemoveSelectedTemplatefromThisList").Enabled)
        ' The double click goes through Raise and its question is answered "Yes"; the asserts
        ' below show the template applied to the second chart.
        Answering(Sub() Raise(Main.DGChartTemplates, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, row)), "Yes")
        Assert.True(other.VelriVia.GetPanelBySeriesName(RSI) > 0)
        Assert.Equal(File.ReadAllText(template & "1.tf"), File.ReadAllText(other.FileMCI2))
    End Sub
End Class
