' The securities jobs from the main window (open, search, recent, favourites, previous/next,
' groups, alerts, open options, view data), on a copy of the sample data under a fresh system folder.
Imports System.Windows.Forms

<Collection("System folder")>
Public Class SecuritiesTests
    Implements IDisposable

    Private ReadOnly Sys As String = Path.Combine(Path.GetTempPath(), "velrivia-sys-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly NSE As String = Path.Combine(Sys, "data", "NSE")
    Private ReadOnly Main As MDIParent

    Public Sub New()
        My.Computer.FileSystem.CopyDirectory(PriceDataTests.SampleRoot, Path.Combine(Sys, "data"))
        Environment.SetEnvironmentVariable("VELRIVIA_SYSTEM_DIR", Sys)
        SetLastSecurityPath(Path.Combine(Sys, "data"))
        Main = ChartWindowTests.StartedMain()
        ' The lists of this system folder, as the start loads them.
        LoadRecentSecurities()
        LoadMyFavorites()
        LoadSecurityGroups()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each child As Form In Main.MdiChildren
            child.Close()
        Next
        Application.DoEvents()
        Environment.SetEnvironmentVariable("VELRIVIA_SYSTEM_DIR", Nothing)
        Directory.Delete(Sys, True)
    End Sub

    Private Function Chart() As frmShowChart
        Return CType(Main.ActiveMdiChild, frmShowChart)
    End Function

    Private Function Lines(ByVal SystemFile As String) As String()
        Return File.ReadAllLines(Path.Combine(Sys, SystemFile)).Where(Function(l) l <> "").ToArray
    End Function

    ''' <summary>The picker's step: the security Symbol in the NSE data folder.</summary>
    Private Function Pick(ByVal Symbol As String) As Action(Of Form)
        Return Sub(f As Form)
                   Dim picker As frmSelectSecurity = CType(f, frmSelectSecurity)
                   picker.cmbDataFolder.SelectedItem = picker.cmbDataFolder.Items.Cast(Of String).Single(Function(d) d.EndsWith("NSE"))
                   picker.DataGridView1.CurrentCell = picker.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) Trim(r.Cells("Symbol").Value) = Symbol).Cells(0)
                   picker.cmdApply.PerformClick()
               End Sub
    End Function

    Private Sub Open(ByVal Symbol As String)
        Answering(Sub() Main.OpenToolStripButton.PerformClick(), Pick(Symbol))
    End Sub

    <Fact>
    Public Sub OpenTakesTheFolderPickAndListsItAsRecent()
        Open("INFY")

        Assert.Equal("INFY", Trim(Chart().MFsSelectedSymbol))
        Assert.EndsWith("(Daily)", Chart().Text)
        Assert.Equal(Chart().MFsSelectedName, Main.DGRecentSecurities.Rows(0).Cells(0).Value)
        Assert.Single(Lines("winmc.dat"))
        Assert.Equal("1. " & Chart().MFsSelectedName, Main.RecentSecuritiesToolStripMenuItem.DropDownItems(0).Text)
    End Sub

    <Fact>
    Public Sub SearchBySymbolHandsTheRowOnToBeOpened()
        Answering(Sub() Main.SearchToolStripMenuItem.PerformClick(),
                  Sub(f As Form)
                      Dim search As frmSearchSecurity = CType(f, frmSearchSecurity)
                      search.cmbSearchIn.SelectedIndex = 1
                      search.txtSearchecurity.Text = "tata"
                      search.cmdSearch.PerformClick()
                      Assert.Equal(1, search.DataGridView1.Rows.Count)
                      Assert.Equal(NSE, search.txtDataFolder.Text)
                      search.cmdApply.PerformClick()
                  End Sub)

        Assert.Equal("TATASTEEL", Trim(Chart().MFsSelectedSymbol))
    End Sub

    <Fact>
    Public Sub AnEmptyOrUnfoundSearchOpensNothing()
        Answering(Sub() Main.SearchToolStripMenuItem.PerformClick(),
                  Sub(f As Form)
                      Dim search As frmSearchSecurity = CType(f, frmSearchSecurity)
                      search.cmdSearch.PerformClick()
                      Assert.StartsWith("Enter your Search Characters", search.Label1.Text)
                      search.txtSearchecurity.Text = "zz"
                      search.cmdSearch.PerformClick()
                      Assert.StartsWith("No Securities were found", search.Label1.Text)
                      Assert.False(search.cmdApply.Visible)
                      search.cmdCancel.PerformClick()
                  End Sub)

        Assert.Empty(Main.MdiChildren)
    End Sub

    <Fact>
    Public Sub TheRecentListOpensShowsDetailsRemovesAndClears()
        Open("INFY")
        Open("RELIANCE")
        For Each child As Form In Main.MdiChildren
            child.Close()
        Next
        Answering(Sub() Main.RecentSecuritiesToolStripMenuItem.DropDownItems(0).PerformClick(), "Yes")
        Assert.Equal("INFY", Trim(Chart().MFsSelectedSymbol))

        Main.DGRecentSecurities.CurrentCell = Main.DGRecentSecurities.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(2).Value = "RELIANCE").Cells(0)
        Answering(Sub() Click(Main.tbRecentSecurities, "Details..."),
                  Sub(f As Form)
                      Assert.Equal(NSE, CType(f, frmViewSecurityDetails).txtPath.Text)
                      Click(f, "Open Security")
                  End Sub, "Yes")
        Assert.Equal("RELIANCE", Trim(Chart().MFsSelectedSymbol))

        Click(Main.tbRecentSecurities, "Remove")
        Assert.Single(Lines("winmc.dat"))
        Answering(Sub() Click(Main.tbRecentSecurities, "Clear List"), "Yes")
        Assert.Equal(0, Main.DGRecentSecurities.Rows.Count)
        Assert.False(File.Exists(Path.Combine(Sys, "winmc.dat")))
    End Sub

    <Fact>
    Public Sub ARecentSecurityWhoseFolderIsGoneIsNotOpened()
        File.WriteAllText(Path.Combine(Sys, "winmc.dat"), "GONE LTD," & Path.Combine(Sys, "gone", "F1.DAT") & ",GONE,GONE LTD,1" & vbCrLf)
        LoadRecentSecurities()
        Answering(Sub() Main.DataGridView1_CellContentDoubleClick(Nothing, Nothing), "Yes", "OK")

        Assert.StartsWith(" 'GONE LTD' is not available at", Messages(1))
        Assert.Empty(Main.MdiChildren)
    End Sub

    ''' <summary>The chart's popup command, as its right-click shows it.</summary>
    Private Sub AddToFavourites()
        Dim popup As ToolStripDropDown = Chart().BarManager1.PopupMenus("PopupMenuAddToTemplateList")
        popup.Show(Chart().VelriVia, New Drawing.Point(10, 10))
        Click(popup, "Add This Security to Favorite Securities List")
        popup.Close()
    End Sub

    <Fact>
    Public Sub AFavouriteIsAddedOnceThenOpensIsRemovedAndCleared()
        Open("TATASTEEL")
        AddToFavourites()
        AddToFavourites()
        Assert.Single(Lines("winmf.dat"))
        Assert.Equal(1, Main.DGFavoriteSecurities.Rows.Count)

        Chart().Close()
        Main.DGFavoriteSecurities.CurrentCell = Main.DGFavoriteSecurities.Rows(0).Cells(0)
        Answering(Sub() Main.DataGridView2_CellContentDoubleClick(Nothing, Nothing), "Yes")
        Assert.Equal("TATASTEEL", Trim(Chart().MFsSelectedSymbol))

        Open("INFY")
        AddToFavourites()
        Click(Main.tbMyFavorite, "Remove")
        Assert.Single(Lines("winmf.dat"))
        Answering(Sub() Click(Main.tbMyFavorite, "Clear List"), "Yes")
        Assert.Equal(0, Main.DGFavoriteSecurities.Rows.Count)
        Assert.Empty(Lines("winmf.dat"))
    End Sub

    <Fact>
    Public Sub PreviousAndNextFollowTheFolderOrder()
        Dim folder As New Portfolio(NSE & "\", True, False)
        Open(Trim(folder.Security(1).Symbol))

        Main.NextSecurityToolStripButton.PerformClick()
        Assert.Equal(Trim(folder.Security(2).Symbol), Trim(Chart().MFsSelectedSymbol))
        Main.OpenPreviousSecurityToolStripMenuItem.PerformClick()
        Main.PreviousSecurityToolStripButton.PerformClick()
        Assert.Equal(Trim(folder.Security(0).Symbol), Trim(Chart().MFsSelectedSymbol))
        Assert.Single(Main.MdiChildren)
    End Sub
End Class
