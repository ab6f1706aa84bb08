' The start: a new user passes the evaluation gate into the main window (FreshInstall starts it).
Imports System.Windows.Forms

<Collection("System folder")>
Public Class StartTests

    <Fact>
    Public Sub ANewUserGetsTheMainWindowBehindTheTrialGate()
        Assert.True(FreshInstall.Main.Visible)
        Assert.Equal(" VelriVia® Professional", FreshInstall.Main.Text)
        Assert.Equal(10, DEMOCOUNT())
        Assert.True(File.Exists(Path.Combine(FreshInstall.StartFolder, "windbl.dat")))
        Assert.True(File.Exists(Path.Combine(FreshInstall.StartFolder, "windtw.dat")))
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
