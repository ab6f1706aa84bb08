' The system folder, the local message store and the refused web connection, through Module1's own
' functions. Kept out of the test build until Module1 is in the program's build (step 10).
<Collection("System folder")>
Public Class HostTests
    Implements IDisposable

    Private ReadOnly Sys As String = Path.Combine(Path.GetTempPath(), "velrivia-sys-" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Sys)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "system", "winmcmo.dat"), Path.Combine(Sys, "winmcmo.dat"))
        Environment.SetEnvironmentVariable("VELRIVIA_SYSTEM_DIR", Sys)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("VELRIVIA_SYSTEM_DIR", Nothing)
        Directory.Delete(Sys, True)
    End Sub

    Private Sub AddMessage(ByVal cn As ADODB.Connection, ByVal Day As Date, ByVal Subject As String)
        cn.Execute("insert into MESSAGES ([Date], [Subject], [MSGText], [VisitURL], [PictureName], [RTFName]) values (#" & Format(Day, "dd-MMM-yyyy") & "#, '" & Replace(Subject, "'", "''") & "', 'text', '', '', '')")
    End Sub

    <Fact>
    Public Sub GetSystemDirAnswersTheConfiguredFolder()
        Assert.Equal(Sys, Module1.GetSystemDir())
    End Sub

    <Fact>
    Public Sub CompactingKeepsEachMessageWithItsUidDateAndFlags()
        File.Copy(Path.Combine(Sys, "winmcmo.dat"), Path.Combine(Sys, "winmcm.dat"))
        Dim cn As New ADODB.Connection
        cn.Open("Driver={Microsoft Access Driver (*.mdb)};PWD=YOUR_DB_PASSWORD;DBQ=" & Sys & "\winmcm.dat")
        AddMessage(cn, #3/1/2024#, "gone")
        AddMessage(cn, #3/5/2024#, "It's read")
        AddMessage(cn, #3/7/2024#, "unread")
        cn.Execute("delete from MESSAGES where [Subject] = 'gone'")
        cn.Execute("update MESSAGES set [IsRead] = TRUE, [IsDeleted] = TRUE where [Date] = #" & Format(#3/5/2024#, "dd-MMM-yyyy") & "#")
        cn.Close()

        Module1.CompactMessageFile()

        Assert.False(File.Exists(Path.Combine(Sys, "winmcmnew.dat")))
        cn.Open("Driver={Microsoft Access Driver (*.mdb)};PWD=YOUR_DB_PASSWORD;DBQ=" & Sys & "\winmcm.dat")
        Dim rs As New ADODB.Recordset
        rs.Open("select * from MESSAGES order by UID", cn)
        Assert.Equal(2L, CLng(rs.Fields("UID").Value))
        Assert.Equal(#3/5/2024#, CDate(rs.Fields("Date").Value))
        Assert.Equal("It's read", rs.Fields("Subject").Value)
        Assert.True(rs.Fields("IsRead").Value AndAlso rs.Fields("IsDeleted").Value)
        rs.MoveNext()
        Assert.Equal(3L, CLng(rs.Fields("UID").Value))
        Assert.False(rs.Fields("IsRead").Value OrElse rs.Fields("IsDeleted").Value)
        rs.MoveNext()
        Assert.True(rs.EOF)
        rs.Close()
        cn.Close()
    End Sub

    <Fact>
    Public Sub WithoutTheServerNoMessageIsFetchedButTheStoreIsMade()
        Module1.ShowConnectonMessage = False
        Assert.False(Module1.CheckForNewMessage())
        Assert.Equal(0, Module1.WEBCon.State)
        Assert.True(File.Exists(Path.Combine(Sys, "winmcm.dat")))
    End Sub
End Class
