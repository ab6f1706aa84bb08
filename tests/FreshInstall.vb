' The tests that run the program share one fresh install: an empty registry, so that the run
' starts as a new user behind the evaluation gate.
<CollectionDefinition("System folder")>
Public Class SystemFolderCollection
    Implements ICollectionFixture(Of FreshInstall)
End Class

Public Class FreshInstall
    Public Sub New()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Path.GetTempPath(), "velrivia-reg-" & Guid.NewGuid.ToString("N")))
    End Sub
End Class
