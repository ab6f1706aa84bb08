' The start: a new user passes the evaluation gate into the main window.
Imports System.Windows.Forms
Imports ActiproSoftware.UIStudio.Bar

<Collection("System folder")>
Public Class StartTests

    <Fact>
    Public Sub ANewUserGetsTheMainWindowBehindTheTrialGate()
        Dim main As MDIParent = ChartWindowTests.StartedMain()
        Assert.True(main.Visible)
        Assert.Equal(" VelriVia® Professional", main.Text)
        Assert.Equal(10, DEMOCOUNT())
        Assert.True(File.Exists(GetSystemDir() & "\windbl.dat"))
        Assert.True(File.Exists(GetSystemDir() & "\windtw.dat"))
    End Sub

    <Fact>
    Public Sub EveryCommandTheCodeLooksUpExistsWithItsType()
        Dim commands As BarCommandCollection = ChartWindowTests.StartedMain().BarManager1.Commands
        Dim buttons As New List(Of String) From {"Groups.Delete", "Groups.Edit", "Groups.OpenGroup", "Groups.Scanner", "Help.Magnifier",
            "PopupTemplate.RemoveSelectedTemplatefromThisList", "ViewChartMethod.Heikin-Ashi", "ViewChartMethod.Standard",
            "ViewChartType.BarHLC", "ViewChartType.BarOHLC", "ViewChartType.Candle", "ViewChartType.Line", "ViewGrids.ShowXGrid",
            "ViewGrids.ShowYGrid", "ViewPeriodicity.Daily", "ViewPeriodicity.Monthly", "ViewPeriodicity.Quarterly",
            "ViewPeriodicity.Weekly", "ViewPeriodicity.Yearly", "ViewScaleYAlignment.AlignLeft", "ViewScaleYAlignment.AlignRight"}
        For Each scheme As Char In "ABCDEFGHIJK"
            buttons.Add("WindowsLayoutLayoutScheme.Scheme" & scheme)
        Next
        For Each name As String In buttons
            Assert.IsType(Of BarButtonCommand)(commands(name))
        Next
        Assert.IsType(Of BarExpanderButtonCommand)(commands("Windows.WindowList"))
    End Sub

    <Fact>
    Public Sub TheStartAfterTheLastEvaluationIsRefused()
        ChartWindowTests.StartedMain()
        ' One evaluation left, then the next start counts it down as DemoCheck does.
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "ProcessID", 66)
        SetCNTRToRegistry(False)
        Assert.Equal(0, DEMOCOUNT())
        Dim gate As New frmDemoCheck
        gate.Show()
        Application.DoEvents()
        Assert.True(gate.lblInfo6.Visible)
        Assert.False(gate.lblNoOfTimes.Visible)
        Assert.NotEqual("Click Here, to Continue Evaluation, WITHOUT Registration", gate.btnCancel.Text)
        gate.Dispose()
        SetCNTRToRegistry(True)
    End Sub
End Class
