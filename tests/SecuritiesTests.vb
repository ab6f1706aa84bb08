' The securities jobs from the main window (open, search, recent, favourites, previous/next,
' groups, alerts, open options, view data), on a copy of the sample data under a fresh system folder.
Imports System.Windows.Forms

''' <summary>
''' Tests in one xUnit collection never run in parallel with each other, which these need because
''' they all drive the same Main window and write into the same system folder.
''' </summary>
<Collection("System folder")>
Public Class SecuritiesTests
    Inherits SystemFolderTest

    ''' <summary>
    ''' Shadows the inherited NSE so that every path in these tests, including the one the search
    ''' window must report, points into the copy under Sys and not into the sample data itself.
    ''' </summary>
    Private Shadows ReadOnly NSE As String = Path.Combine(Sys, "data", "NSE")

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own copy of the sample
    ''' data. The last security path is then pointed at that copy, so the writes the tests provoke
    ''' (groups, favourites, exports) land in it.
    ''' </summary>
    Public Sub New()
        My.Computer.FileSystem.CopyDirectory(PriceDataTests.SampleRoot, Path.Combine(Sys, "data"))
        SetLastSecurityPath(Path.Combine(Sys, "data"))
    End Sub

    ''' <summary>
    ''' CType throws if the active MDI child is some other form, and yields Nothing when no child is
    ''' open.
    ''' </summary>
    Private Function Chart() As frmShowChart
        Return CType(Main.ActiveMdiChild, frmShowChart)
    End Function

    ''' <summary>
    ''' Blank lines are dropped, so a trailing empty line does not count. A file that exists but
    ''' holds nothing gives an empty array, while a missing file makes ReadAllLines throw; the tests
    ''' that expect no file check File.Exists instead.
    ''' </summary>
    Private Function Lines(ByVal SystemFile As String) As String()
        Return File.ReadAllLines(Path.Combine(Sys, SystemFile)).Where(Function(l) l <> "").ToArray
    End Function

    ''' <summary>The picker's step: the security Symbol in the NSE data folder.</summary>
    Private Function Pick(ByVal Symbol As String) As Action(Of Form)
        ' Returned as a step for Answering to apply to the picker window. Single throws unless
        ' exactly one data folder ends in NSE and exactly one row carries the symbol.
        Return Sub(f As Form)
                   Dim picker As frmSelectSecurity = CType(f, frmSelectSecurity)
                   picker.cmbDataFolder.SelectedItem = picker.cmbDataFolder.Items.Cast(Of String).Single(Function(d) d.EndsWith("NSE"))
                   ' Symbols are stored padded with spaces, so the cell is trimmed before it is
                   ' compared.
                   picker.DataGridView1.CurrentCell = picker.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) Trim(r.Cells("Symbol").Value) = Symbol).Cells(0)
                   picker.cmdApply.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Opens through the toolbar's Open button, with the picker answered by Pick.
    ''' </summary>
    Private Shadows Sub Open(ByVal Symbol As String)
        Answering(Sub() Main.OpenToolStripButton.PerformClick(), Pick(Symbol))
    End Sub

    <Fact>
    Public Sub OpenTakesTheFolderPickAndListsItAsRecent()
        Open("RELIANCE")
        ' A setting that differs from the default and can be seen after the chart closes and
        ' reopens.
        Chart().cBackgroundColour = Drawing.Color.Navy
        ' The handler is called directly with no sender or event arguments, as the menu item would
        ' on a click.
        Main.WeeklyToolStripMenuItem_Click(Nothing, Nothing)
        Chart().Close()
        Open("INFY")
        Open("RELIANCE")
        ' The colours and the periodicity RELIANCE's chart kept when it closed, ticked as it shows.
        Assert.Equal(Drawing.Color.Navy.ToArgb, Chart().cBackgroundColour.ToArgb)
        ' All four periodicity controls must agree: the two weekly menu items, the bar command and
        ' a cleared Daily item.
        Assert.Equal({False, True, True, True}, {Main.DailyToolStripMenuItem.Checked, Main.WeeklyToolStripMenuItem.Checked, Main.mnuWeekly.Checked, CType(Main.BarManager1.Commands("ViewPeriodicity.Weekly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked})
        ' Once RELIANCE's chart is closed, INFY's chart is the remaining child, so the following
        ' Chart() calls read INFY.
        Chart().Close()

        Assert.Equal("INFY", Trim(Chart().MFsSelectedSymbol))
        Assert.EndsWith("(Daily)", Chart().Text)
        Assert.Equal(Chart().MFsSelectedName, Main.DGRecentSecurities.Rows(0).Cells(0).Value)
        ' RELIANCE was opened twice but holds one line, so the recent list keeps two entries for
        ' the two securities.
        Assert.Equal(2, Lines("winmc.dat").Length)
        Assert.Equal("2. " & Chart().MFsSelectedName, Main.RecentSecuritiesToolStripMenuItem.DropDownItems(1).Text)
    End Sub

    <Fact>
    Public Sub SearchBySymbolHandsTheRowOnToBeOpened()
        Answering(Sub() Main.SearchToolStripMenuItem.PerformClick(),
                  Sub(f As Form)
                      Dim search As frmSearchSecurity = CType(f, frmSearchSecurity)
                      ' Index 1 of the search-in list is the choice this test relies on to find by
                      ' symbol. The lower-case "tata" still finds TATASTEEL.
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
                      ' A search with no text is refused with a prompt, not run over every
                      ' security.
                      search.cmdSearch.PerformClick()
                      Assert.StartsWith("Enter your Search Characters", search.Label1.Text)
                      search.txtSearchecurity.Text = "zz"
                      search.cmdSearch.PerformClick()
                      Assert.StartsWith("No Securities were found", search.Label1.Text)
                      ' With nothing found there is nothing to apply, so Apply is hidden and the
                      ' search can only be cancelled.
                      Assert.False(search.cmdApply.Visible)
                      search.cmdCancel.PerformClick()
                  End Sub)

        Assert.Empty(Main.MdiChildren)
    End Sub

    <Fact>
    Public Sub TheRecentListOpensShowsDetailsRemovesAndClears()
        Open("INFY")
        Open("RELIANCE")
        ' All charts are closed first, so the next chart can only come from the recent list.
        For Each child As Form In Main.MdiChildren
            child.Close()
        Next
        ' The question asked before opening is answered Yes.
        Answering(Sub() Main.RecentSecuritiesToolStripMenuItem.DropDownItems(0).PerformClick(), "Yes")
        Assert.Equal("INFY", Trim(Chart().MFsSelectedSymbol))

        ' Column 2 of the recent grid holds the symbol.
        Main.DGRecentSecurities.CurrentCell = Main.DGRecentSecurities.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(2).Value = "RELIANCE").Cells(0)
        Answering(Sub() Click(Main.tbRecentSecurities, "Details..."),
                  Sub(f As Form)
                      Assert.Equal(NSE, CType(f, frmViewSecurityDetails).txtPath.Text)
                      Click(f, "Open Security")
                  End Sub, "Yes")
        Assert.Equal("RELIANCE", Trim(Chart().MFsSelectedSymbol))

        ' Remove acts on the current row, RELIANCE, and leaves INFY's line.
        Click(Main.tbRecentSecurities, "Remove")
        Assert.Single(Lines("winmc.dat"))
        ' Clearing deletes winmc.dat outright, unlike the favourites, whose file is left with no
        ' lines.
        Answering(Sub() Main.ClearRecentSecuritiesListToolStripMenuItem.PerformClick(), "Yes")
        Assert.Equal(0, Main.DGRecentSecurities.Rows.Count)
        Assert.False(File.Exists(Path.Combine(Sys, "winmc.dat")))
    End Sub

    <Fact>
    Public Sub ARecentSecurityWhoseFolderIsGoneIsNotOpened()
        ' A recent entry in the same five comma-separated fields the application writes, pointing
        ' at a data file in a folder that does not exist.
        File.WriteAllText(Path.Combine(Sys, "winmc.dat"), "GONE LTD," & Path.Combine(Sys, "gone", "F1.DAT") & ",GONE,GONE LTD,1" & vbCrLf)
        LoadRecentSecurities()
        ' The double-click handler reads the grid's current row, so no event arguments are needed.
        ' The first box is answered Yes and the not-available box OK.
        Answering(Sub() Main.DataGridView1_CellContentDoubleClick(Nothing, Nothing), "Yes", "OK")

        ' Messages(1) is the second box, the one after the question.
        Assert.StartsWith(" 'GONE LTD' is not available at", Messages(1))
        Assert.Empty(Main.MdiChildren)
    End Sub

    ''' <summary>The chart's popup command, as its right-click shows it.</summary>
    Private Sub AddToFavourites()
        Dim popup As ToolStripDropDown = Chart().BarManager1.PopupMenus("PopupMenuAddToTemplateList")
        ' Shown over the chart control at a point inside it, as a right-click would show it, so
        ' the item's click acts on this chart. Closing the menu afterwards lets the next call show
        ' it afresh.
        popup.Show(Chart().VelriVia, New Drawing.Point(10, 10))
        Click(popup, "Add This Security to Favorite Securities List")
        popup.Close()
    End Sub

    <Fact>
    Public Sub AFavouriteIsAddedOnceThenOpensIsRemovedAndCleared()
        Open("TATASTEEL")
        AddToFavourites()
        ' Added twice on purpose: the duplicate must not make a second line.
        AddToFavourites()
        Assert.Single(Lines("winmf.dat"))
        Assert.Equal(1, Main.DGFavoriteSecurities.Rows.Count)

        Chart().Close()
        Main.DGFavoriteSecurities.CurrentCell = Main.DGFavoriteSecurities.Rows(0).Cells(0)
        ' Called with no event arguments, so it opens the grid's current row.
        Answering(Sub() Main.DataGridView2_CellContentDoubleClick(Nothing, Nothing), "Yes")
        Assert.Equal("TATASTEEL", Trim(Chart().MFsSelectedSymbol))

        Open("INFY")
        AddToFavourites()
        ' Remove takes the current favourite out, leaving one of the two.
        Click(Main.tbMyFavorite, "Remove")
        Assert.Single(Lines("winmf.dat"))
        Answering(Sub() Click(Main.tbMyFavorite, "Clear List"), "Yes")
        Assert.Equal(0, Main.DGFavoriteSecurities.Rows.Count)
        Assert.Empty(Lines("winmf.dat"))
    End Sub

    <Fact>
    Public Sub PreviousAndNextFollowTheFolderOrder()
        ' Portfolio's index gives the folder order. Opening security 1, the middle one, means both
        ' next and previous exist.
        Dim folder As New Portfolio(NSE & "\", True, False)
        Open(Trim(folder.Security(1).Symbol))

        Main.NextSecurityToolStripButton.PerformClick()
        Assert.Equal(Trim(folder.Security(2).Symbol), Trim(Chart().MFsSelectedSymbol))
        ' Two steps back, one by the menu item and one by the toolbar button, go from security 2
        ' to security 0.
        Main.OpenPreviousSecurityToolStripMenuItem.PerformClick()
        Main.PreviousSecurityToolStripButton.PerformClick()
        Assert.Equal(Trim(folder.Security(0).Symbol), Trim(Chart().MFsSelectedSymbol))
        ' Previous and next replace the chart in its window instead of opening another.
        Assert.Single(Main.MdiChildren)
    End Sub

    ''' <summary>Every sample security found by the search and saved as the group Name.</summary>
    Private Sub SaveAsGroup(ByVal Name As String, ParamArray Answers() As Object)
        ' The plain case types the name and presses Save, with Answers taking any boxes that
        ' follow.
        SaveAsGroup(Sub(f As Form) GroupName(f, Name, "Save"), Answers)
    End Sub

    Private Sub SaveAsGroup(ByVal NameStep As Action(Of Form), ParamArray Answers() As Object)
        ' The steps are listed in the order the windows open: the search, then the group-name
        ' window raised by Save As Group, then whatever Answers adds. The search's lambda must be
        ' converted to Action(Of Form) explicitly, because inside an Object array it would
        ' otherwise have no delegate type.
        Answering(Sub() Main.SearchToolStripMenuItem.PerformClick(),
                  New Object() {CType(Sub(f As Form)
                             Dim search As frmSearchSecurity = CType(f, frmSearchSecurity)
                             ' "LIMITED" appears in the name of every sample security, so the
                             ' group gets all four lines.
                             search.txtSearchecurity.Text = "LIMITED"
                             search.cmdSearch.PerformClick()
                             search.btnSaveAsGroup.PerformClick()
                             search.cmdCancel.PerformClick()
                         End Sub, Action(Of Form)), NameStep}.Concat(Answers).ToArray)
    End Sub

    Private Sub GroupName(ByVal f As Form, ByVal Name As String, ByVal Button As String)
        CType(f, frmGroupName).txtGroupName.Text = Name
        ' Click presses the button found by its caption.
        Click(f, Button)
    End Sub

    <Fact>
    Public Sub ASearchSavedAsAGroupIsEditedAndDeleted()
        SaveAsGroup("All")
        Assert.Equal(4, Lines("mcg\All.g").Length)
        Assert.Equal("All", Main.DGSecurityGroups.Rows(0).Cells(0).Value)

        Answering(Sub() Click(Main.ToolBar1, "Edit"),
                  Sub(f As Form)
                      Dim groups As frmGroups = CType(f, frmGroups)
                      Assert.Equal(" Security Group : All", groups.Text)
                      ' The first member is taken out, so the saved group must fall from 4 lines
                      ' to 3.
                      groups.DataGridView1.Rows(0).Selected = True
                      groups.cmdRemove.PerformClick()
                      groups.cmdSave.PerformClick()
                  End Sub,
                  Sub(f As Form) Click(f, "Save"))
        Assert.Equal(3, Lines("mcg\All.g").Length)

        Answering(Sub() Click(Main.ToolBar1, "Delete"), "Yes")
        Assert.False(File.Exists(Path.Combine(Sys, "mcg\All.g")))
        Assert.Equal(0, Main.DGSecurityGroups.Rows.Count)
    End Sub

    <Fact>
    Public Sub AnExistingGroupNameIsAskedToBeOverwritten()
        SaveAsGroup("All")
        ' An empty name is refused; the window then closed by its title bar saves nothing.
        SaveAsGroup(Sub(f As Form)
                        ' The empty name raises the Required box, answered OK. The window is then
                        ' closed directly, without Save or Cancel.
                        GroupName(f, "", "Save")
                        f.Close()
                    End Sub, "OK")
        Assert.Equal({" Security Group Name Required     "}, Messages)
        Assert.Equal({"All.g"}, Directory.GetFiles(Path.Combine(Sys, "mcg")).Select(Function(f) Path.GetFileName(f)))

        ' Marked content shows whether the later save overwrites the file.
        File.WriteAllText(Path.Combine(Sys, "mcg\All.g"), "kept" & vbCrLf)
        ' The Already Exists question is answered No. The name window that follows is cancelled,
        ' leaving the marked file as it was.
        SaveAsGroup("All", "No", Sub(f As Form) GroupName(f, "", "Cancel"))

        Assert.StartsWith(" Security Group Already Exists.", Messages(0))
        Assert.Equal({"kept"}, Lines("mcg\All.g"))
    End Sub

    <Fact>
    Public Sub OpenFromAGroupOpensTheSelectedMembers()
        SaveAsGroup("All")
        Answering(Sub() Main.OpenToolStripButton.PerformClick(),
                  Sub(f As Form)
                      ' Chooses opening from a group, which leads to the group picker instead of
                      ' the folder picker.
                      CType(f, frmAddSecurity).optGroup.Checked = True
                      Click(f, "OK")
                  End Sub,
                  Sub(f As Form)
                      Dim picker As frmSelectSecurityFromGroup = CType(f, frmSelectSecurityFromGroup)
                      ' The group holds all four securities, so selecting every row must open four
                      ' charts.
                      Assert.Equal("4", picker.txtCount.Text)
                      picker.DataGridView1.SelectAll()
                      picker.cmdOpen.PerformClick()
                      picker.cmdCancel.PerformClick()
                  End Sub)

        Assert.Equal(4, Main.MdiChildren.Length)
    End Sub

    ''' <summary>The alert's details: CLOSE >= Value.</summary>
    Private Function AlertDetails(ByVal Value As String) As Action(Of Form)
        Return Sub(f As Form)
                   Dim details As frmAlertDetails = CType(f, frmAlertDetails)
                   ' Index 0 of the condition list is greater-or-equal, as the condition text in
                   ' the grid shows.
                   details.cmbCondition.SelectedIndex = 0
                   details.txtValue.Text = Value
                   details.txtMessage.Text = "Above " & Value
                   details.cmdSave.PerformClick()
               End Sub
    End Function

    Private Function LastClose(ByVal Symbol As String) As Double
        ' The portfolio finds a security by its symbol padded with spaces to 14 characters.
        Dim security As Metafile = New Portfolio(NSE, True, False).Security(Symbol.PadRight(14, " "c))
        security.LoadQuotes()
        ' Quotes are counted from zero, so the last one is at CountQuotes - 1.
        Return security.GetQuote(security.CountQuotes - 1).QClose
    End Function

    <Fact>
    Public Sub AnAlertIsAddedCheckedAndRemoved()
        ' Captured inside the step, because the alert window is closed before Answering returns.
        Dim shown As frmAlertDisplay = Nothing
        Answering(Sub() Main.ToolStripButton4.PerformClick(),
                  Sub(f As Form)
                      Dim alerts As frmAlert = CType(f, frmAlert)
                      alerts.cmdAdd.PerformClick()
                      Assert.Equal("CLOSE >= 1", alerts.DataGridView1.Rows(0).Cells("Condition").Value)
                      ' Adding writes the alert to winaltrs.dat at once, not when the window
                      ' closes.
                      Assert.Single(Lines("winaltrs.dat"))
                      alerts.cmdCheckAlert.PerformClick()
                      shown = Application.OpenForms.OfType(Of frmAlertDisplay).Single
                      alerts.cmdRemove.PerformClick()
                      alerts.cmdCancel.PerformClick()
                  End Sub, Pick("INFY"), AlertDetails("1"))

        ' The display formats the value to two decimals and shows the last close beside it.
        Assert.Equal("CLOSE >= 1.00", shown.txtCondition.Text)
        Assert.Equal("CLOSE = " & FormatNumber(LastClose("INFY"), 2, TriState.True, TriState.False, TriState.False), shown.txtCurrentValue.Text)
        shown.Close()
        ' Removing the alert leaves the file with no lines.
        Assert.Empty(Lines("winaltrs.dat"))
    End Sub

    <Fact>
    Public Sub AnAlertWithNoValueIsNotAdded()
        Answering(Sub() Main.ToolStripButton4.PerformClick(),
                  Sub(f As Form)
                      CType(f, frmAlert).cmdAdd.PerformClick()
                      Assert.Equal(0, CType(f, frmAlert).DataGridView1.Rows.Count)
                      CType(f, frmAlert).cmdCancel.PerformClick()
                  End Sub, Pick("INFY"), AlertDetails(""))

        ' With no value, no alert is ever written, so the file is never created.
        Assert.False(File.Exists(Path.Combine(Sys, "winaltrs.dat")))
    End Sub

    <Fact>
    Public Sub TheStartShowsAMetAlertThatOpensItsSecurity()
        Answering(Sub() Main.ToolStripButton4.PerformClick(),
                  Sub(f As Form)
                      CType(f, frmAlert).cmdAdd.PerformClick()
                      CType(f, frmAlert).cmdCancel.PerformClick()
                  End Sub, Pick("RELIANCE"), AlertDetails("1"))

        ' Called directly instead of restarting the program. INFY's threshold of 1 is met by its
        ' close, as the previous test's display shows.
        ScanSecuritiesForAlertAtStartup()
        Dim shown As frmAlertDisplay = Application.OpenForms.OfType(Of frmAlertDisplay).Single
        Assert.Equal("Above 1", shown.txtMessage.Text)
        shown.btnOpen.PerformClick()
        Assert.Equal("RELIANCE", Trim(Chart().MFsSelectedSymbol))
        ' Opening the security from the display also closes the display.
        Assert.Empty(Application.OpenForms.OfType(Of frmAlertDisplay))
    End Sub

    <Fact>
    Public Sub OpenOptionsHoldForTheNextChart()
        Try
            Answering(Sub() Main.ToolStripButton5.PerformClick(),
                      Sub(f As Form)
                          Dim options As frmSecurityOpenOptions = CType(f, frmSecurityOpenOptions)
                          options.nudLoadDays.Value = 500
                          options.nudShowDays.Value = 120
                          options.cmbShowVolume.Text = "No"
                          options.cmdSave.PerformClick()
                      End Sub, "OK")
            Assert.Equal(500, CInt(GetLoadDays()))
            Open("INFY")
            ' The chart loads the 500 bars it was told to, and shows 120 of them.
            Assert.Equal(500, Chart().VelriVia.RecordCount)
            Assert.Equal(120, Chart().VelriVia.VisibleRecordCount)
            Assert.False(Chart().VelriVia.SeriesVisible("INFY.volume"))
        Finally
            ' These settings are kept both in storage and in shared variables, and later tests in
            ' the collection would see them. So both are put back even if an assertion fails.
            SetLoadDays(1400) : LoadDays = 1400
            SetShowDays(60) : ShowDays = 60
            SetShowVOLUME("Yes") : ShowVOLUME = "Yes"
        End Try
    End Sub

    <Fact>
    Public Sub ViewDataListsTheQuotesAndExportsThemToCSV()
        Open("INFY")
        Dim rows As Integer
        ' Button1 exports into Sys. The two OK answers cover its boxes, the second being the save
        ' message read below.
        Answering(Sub() Main.ViewData.PerformClick(),
                  Sub(f As Form)
                      Dim view As frmViewData = CType(f, frmViewData)
                      rows = view.DataGridView1.Rows.Count
                      view.FolderBrowserDialog1.SelectedPath = Sys
                      view.Button1.PerformClick()
                      view.btnCancel.PerformClick()
                  End Sub, "OK", "OK")

        Dim csv As String() = Lines(Chart().MFsSelectedName & ".csv")
        Assert.StartsWith("DATE,OPEN,HIGH,LOW,CLOSE", csv(0))
        ' A header line plus one line per quote shown in the grid.
        Assert.Equal(rows + 1, csv.Length)
        Assert.StartsWith(" '" & Chart().MFsSelectedName & ".csv' Saved at '" & Sys & "'", Messages(1))
    End Sub
End Class
