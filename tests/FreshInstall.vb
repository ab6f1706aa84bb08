' The tests that run the program share one fresh install: an empty registry, so that the run
' starts as a new user behind the evaluation gate, and the main window started once in a system
' folder of its own. Every test runs on one thread, the thread of the windows (Mono queues a
' window's messages to the thread that made it), in the test host's own application domain
' (xunit.runner.json): unloading a domain of its own finalizes every font and picture at once,
' which libgdiplus can crash on, and the host then never ends.
Imports System.Net
Imports System.Windows.Forms

<Assembly: CollectionBehavior(MaxParallelThreads:=1)>

<CollectionDefinition("System folder")>
Public Class SystemFolderCollection
    Implements ICollectionFixture(Of FreshInstall)
End Class

Public Class FreshInstall
    Implements IDisposable

    ''' <summary>The system folder of the start.</summary>
    Friend Shared ReadOnly StartFolder As String = NewFolder()
    Friend Shared Main As MDIParent

    Friend Shared Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "velrivia-" & Guid.NewGuid.ToString("N"))).FullName
    End Function

    ''' <summary>A port of this machine that nothing listens on.</summary>
    Friend Shared Function FreePort() As Integer
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    Public Sub New()
        ' An error in a window's event fails the test that raised it; unhandled, Mono would show
        ' its modal error dialog, which nothing answers outside Answering.
        AddHandler Application.ThreadException, Sub(sender As Object, e As Threading.ThreadExceptionEventArgs) Throw New Exception("A window's event failed", e.Exception)
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", NewFolder())
        ' The maker's web servers are out of reach: every request but this machine's goes to a closed port.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & FreePort(), True)
        ' The start, as the program starts: the about box is closed and the gate's prompt answered
        ' with "Continue Evaluation".
        Environment.SetEnvironmentVariable("VELRIVIA_SYSTEM_DIR", StartFolder)
        Main = Global.VelriVia.My.MyProject.Forms.MDIParent
        Answering(Sub() Main.Show(), "OK", Sub(gate As frmDemoCheck) gate.btnCancel.PerformClick())
        Environment.SetEnvironmentVariable("VELRIVIA_SYSTEM_DIR", Nothing)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(StartFolder, True)
    End Sub
End Class

''' <summary>
''' A test on the started program with a fresh system folder of its own, holding the shipped files
''' named. Afterwards every window but the main one is closed, and the main window's lists are read
''' again from the folder, now gone: empty for the next test.
''' </summary>
Public MustInherit Class SystemFolderTest
    Implements IDisposable

    Protected ReadOnly Sys As String = FreshInstall.NewFolder()
    Protected ReadOnly Main As MDIParent = FreshInstall.Main
    Protected Shared ReadOnly NSE As String = Path.Combine(PriceDataTests.SampleRoot, "NSE")

    Protected Sub New(ByVal ParamArray Shipped() As String)
        For Each name As String In Shipped
            Dim source As String = Path.Combine(PriceDataTests.OutputFolder, "system", name)
            If Directory.Exists(source) Then My.Computer.FileSystem.CopyDirectory(source, Path.Combine(Sys, name)) Else File.Copy(source, Path.Combine(Sys, name))
        Next
        Environment.SetEnvironmentVariable("VELRIVIA_SYSTEM_DIR", Sys)
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            If f IsNot Main Then f.Close()
        Next
        Application.DoEvents()
        Directory.Delete(Sys, True)
        LoadRecentSecurities()
        LoadMyFavorites()
        LoadSecurityGroups()
        Environment.SetEnvironmentVariable("VELRIVIA_SYSTEM_DIR", Nothing)
    End Sub

    ''' <summary>A chart of the security, opened as the recent and favourite lists open one.</summary>
    Protected Function Open(ByVal Symbol As String, Optional ByVal Folder As String = Nothing) As frmShowChart
        If Folder Is Nothing Then Folder = NSE
        Dim security As Metafile = New Portfolio(Folder, True, False).Security(Symbol)
        Dim chart As New frmShowChart With {.MdiParent = Main, .MFsSelectedPath = Folder & "\", .MFsSelectedSymbol = security.Symbol, .MFsSelectedName = security.Name}
        chart.MFsSelectedFile = Path.Combine(Folder, security.FileName)
        chart.sSelectedSymbol = chart.MFsSelectedFile
        UpdateChartColoursForReSeting = True
        chart.LoadSecurityData()
        UpdateChartColoursForReSeting = False
        Return chart
    End Function
End Class
