' The start: a new user passes the evaluation gate into the main window (FreshInstall starts it).
Imports System.Windows.Forms
Imports ActiproSoftware.UIStudio.Bar

''' <summary>
''' Tests in the same xUnit collection never run in parallel with each other, so these tests can
''' share the registry, environment variables and the FreshInstall state in turn.
''' </summary>
<Collection("System folder")>
Public Class StartTests

    <Fact>
    Public Sub ANewUserGetsTheMainWindowBehindTheTrialGate()
        Assert.True(FreshInstall.Main.Visible)
        Assert.Equal(" VelriVia® Professional", FreshInstall.Main.Text)
        ' A fresh install starts with ten evaluations; the last test restores this count in its
        ' Finally so tests that run after it see the same value.
        Assert.Equal(10, DEMOCOUNT())
        ' Only the files' existence is checked here, not their contents.
        Assert.True(File.Exists(Path.Combine(FreshInstall.StartFolder, "windbl.dat")))
        Assert.True(File.Exists(Path.Combine(FreshInstall.StartFolder, "windtw.dat")))
    End Sub

    <Fact>
    Public Sub EveryCommandTheCodeLooksUpExistsWithItsType()
        Dim commands As BarCommandCollection = FreshInstall.Main.BarManager1.Commands
        Dim buttons As New List(Of String) From {"Groups.Delete", "Groups.Edit", "Groups.OpenGroup", "Groups.Scanner", "Help.Magnifier",
            "PopupTemplate.RemoveSelectedTemplatefromThisList", "ViewChartMethod.Heikin-Ashi", "ViewChartMethod.Standard",
            "ViewChartType.BarHLC", "ViewChartType.BarOHLC", "ViewChartType.Candle", "ViewChartType.Line", "ViewGrids.ShowXGrid",
            "ViewGrids.ShowYGrid", "ViewPeriodicity.Daily", "ViewPeriodicity.Monthly", "ViewPeriodicity.Quarterly",
            "ViewPeriodicity.Weekly", "ViewPeriodicity.Yearly", "ViewScaleYAlignment.AlignLeft", "ViewScaleYAlignment.AlignRight"}
        ' The letters A through K add 11 names, SchemeA to SchemeK.
        For Each scheme As Char In "ABCDEFGHIJK"
            buttons.Add("WindowsLayoutLayoutScheme.Scheme" & scheme)
        Next
        For Each name As String In buttons
            ' Assert.IsType needs the exact type, so a command whose class derives from
            ' BarButtonCommand would fail here.
            Assert.IsType(Of BarButtonCommand)(commands(name))
        Next
        ' This command is checked apart from the list because it has a different command type.
        Assert.IsType(Of BarExpanderButtonCommand)(commands("Windows.WindowList"))
    End Sub

    <Fact>
    Public Sub TheSystemFolderIsTheConfiguredOneAndTheServerIsOutOfReach()
        Dim configured As String = FreshInstall.NewFolder()
        ' The variable is set before GetSystemDir runs, so the call must return exactly this new
        ' folder.
        Environment.SetEnvironmentVariable("VELRIVIA_SYSTEM_DIR", configured)
        Try
            Assert.Equal(configured, GetSystemDir())
            ShowConnectonMessage = False
            Assert.False(OpenWebConnection())
            ' After the failed attempt, the connection's State is still 0.
            Assert.Equal(0, WEBCon.State)
        Finally
            ' Clearing the variable and deleting the folder with its contents keeps the next tests
            ' in the collection from seeing this folder.
            Environment.SetEnvironmentVariable("VELRIVIA_SYSTEM_DIR", Nothing)
            Directory.Delete(configured, True)
        End Try
    End Sub

    ''' <summary>Each form that no other test opens is made as the program makes it: a missing resource or a broken designer fails here.</summary>
    <Fact>
    Public Sub EveryOtherFormOpens()
        Dim tested() As Type = {GetType(MDIParent), GetType(frmShowChart), GetType(frmDemoCheck), GetType(frmAbout), GetType(frmTradeSimulatorPanel),
            GetType(frmPMSScrips), GetType(frmSelectSecurity), GetType(frmPMSTransactions), GetType(frmPMSTransactionDetails), GetType(frmMessageLog),
            GetType(frmMessage), GetType(frmConnectingToWebServer), GetType(frmRegistration), GetType(frmRe_Registration)}
        Dim failed As New List(Of String)
        For Each t As Type In GetType(MDIParent).Assembly.GetTypes().Where(Function(f) f.IsSubclassOf(GetType(Form)) AndAlso Not tested.Contains(f))
            Try
                ' Activator.CreateInstance needs a public parameterless constructor. The form is
                ' disposed without being shown, so only its construction runs.
                CType(Activator.CreateInstance(t), Form).Dispose()
            Catch ex As Exception
                ' Reflection wraps a constructor's exception in a TargetInvocationException, so
                ' the inner message is the useful one when there is one.
                failed.Add(t.Name & ": " & If(ex.InnerException, ex).Message)
            End Try
        Next
        ' Failures are gathered first, so one run lists every broken form instead of stopping at
        ' the first.
        Assert.Empty(failed)
    End Sub

    <Fact>
    Public Sub TheStartAfterTheLastEvaluationIsRefused()
        ' One evaluation left, then the next start counts it down as DemoCheck does.
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Resource\KeyBinding", "ProcessID", 66)
        SetCNTRToRegistry(False)
        Try
            Assert.Equal(0, DEMOCOUNT())
            Using gate As New frmDemoCheck
                gate.Show()
                ' Pending window messages are processed here, so the form's start-up work has
                ' finished before the controls are checked.
                Application.DoEvents()
                Assert.True(gate.lblInfo6.Visible)
                Assert.False(gate.lblNoOfTimes.Visible)
                Assert.NotEqual("Click Here, to Continue Evaluation, WITHOUT Registration", gate.btnCancel.Text)
            End Using
        Finally
            ' The fresh install's ten evaluations, for the other tests.
            SetCNTRToRegistry(True)
        End Try
    End Sub
End Class
