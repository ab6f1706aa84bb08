Imports Ionic.Zip

Partial Public Class MDIParent
    Inherits System.Windows.Forms.Form

    ' The chart that the next drag zooms into (Zoom Box), and the record where that drag began.
    Private WithEvents ZoomBoxChart As AxSTOCKCHARTXLib.AxStockChartX
    Private ZoomBoxFirstRecord As Integer

    ''' <summary>
    ''' Runs the bar command whose link was clicked, by its FullName (Category.Name). The links of
    ''' the window list are made at run time as "WindowActivate." with the window title in Tag.
    ''' </summary>
    Private Sub BarManager1_CommandClick(ByVal sender As Object, ByVal e As ActiproSoftware.UIStudio.Bar.BarCommandLinkEventArgs) Handles BarManager1.CommandClick
        Application.DoEvents()
        Select Case e.Command.FullName
            Case "File.OpenSecurity"
                OpenFile(Nothing, Nothing)
            Case "File.SearchSecurity"
                SearchToolStripMenuItem_Click(Nothing, Nothing)
            Case "File.SecurityOpenOptions"
                SecurityOpenOptionsToolStripMenuItem_Click(Nothing, Nothing)
            Case "File.Alert"
                ToolStripButton4_Click(Nothing, Nothing)
            Case "File.MessagesfromELDELINSecurities"
                ToolStripButtonMessenger_Click(Nothing, Nothing)
            Case "File.LoadDefaultSettingsofToolBarandWindows"
                LoadDefaultToolBarAndWindowsSettings()
            Case "File.Exit"
                ExitToolsStripMenuItem_Click(Nothing, Nothing)
            Case "Main Menu.About"
                AboutToolStripMenuItem1_Click(Nothing, Nothing)
            Case "Add-Ons.Navigator"
                Dim FRM As New frmScanSecuritySettings
                FRM.ShowDialog()
            Case "ViewChartType.Candle"
                CandleToolStripMenuItem_Click(Nothing, Nothing)
            Case "ViewChartType.BarOHLC"
                BarOHLCToolStripMenuItem_Click(Nothing, Nothing)
            Case "ViewChartType.BarHLC"
                BarHLCToolStripMenuItem_Click(Nothing, Nothing)
            Case "ViewChartType.Line"
                LineToolStripMenuItem_Click(Nothing, Nothing)
            Case "ViewPeriodicity.Daily"
                DailyToolStripMenuItem_Click(Nothing, Nothing)
            Case "ViewPeriodicity.Weekly"
                WeeklyToolStripMenuItem_Click(Nothing, Nothing)
            Case "ViewPeriodicity.Monthly"
                MonthlyToolStripMenuItem_Click(Nothing, Nothing)
            Case "ViewPeriodicity.Quarterly"
                QuarterlyToolStripMenuItem_Click(Nothing, Nothing)
            Case "ViewPeriodicity.Yearly"
                YearlyToolStripMenuItem_Click(Nothing, Nothing)
            Case "ViewScaleYAlignment.AlignRight"
                AlignRightToolStripMenuItem_Click(Nothing, Nothing)
            Case "ViewScaleYAlignment.AlignLeft"
                AlignLeftToolStripMenuItem_Click(Nothing, Nothing)
            Case "ViewGrids.ShowXGrid"
                ShowXGridToolStripMenuItem_Click(Nothing, Nothing)
            Case "ViewGrids.ShowYGrid"
                ShowYGridToolStripMenuItem_Click(Nothing, Nothing)
            Case "ViewChartMethod.Standard"
                ChangeChartMethod("Standard")
            Case "ViewChartMethod.Heikin-Ashi"
                ChangeChartMethod("Heikin-Ashi")
            Case "Windows.RecentSecurities"
                twRecentSecurities.Visible = Not twRecentSecurities.Visible
            Case "Windows.MyFavorite"
                twMyFavorite.Visible = Not twMyFavorite.Visible
            Case "Windows.SecurityGroups"
                twGroups.Visible = Not twGroups.Visible
            Case "Windows.ChartTemplates"
                twTemplates.Visible = Not twTemplates.Visible
            Case "Windows.KeyBoardShortCuts"
                ' The keys MDIParent_KeyPress handles while a chart window is active.
                MsgBox(" Keyboard Shortcuts on a Chart" & vbCrLf & vbCrLf & _
                       " P" & vbTab & "Previous Security" & vbCrLf & " N" & vbTab & "Next Security" & vbCrLf & _
                       " S" & vbTab & "Standard" & vbCrLf & " H" & vbTab & "Heikin-Ashi" & vbCrLf & _
                       " D" & vbTab & "Daily" & vbCrLf & " W" & vbTab & "Weekly" & vbCrLf & " M" & vbTab & "Monthly" & vbCrLf & _
                       " Q" & vbTab & "Quarterly" & vbCrLf & " Y" & vbTab & "Yearly" & vbCrLf & _
                       " C" & vbTab & "Candle" & vbCrLf & " B" & vbTab & "Bar (OHLC)" & vbCrLf & " L" & vbTab & "Line" & vbCrLf & _
                       " + or =" & vbTab & "Zoom In" & vbCrLf & " -" & vbTab & "Zoom Out" & vbCrLf & _
                       " R" & vbTab & "Reset to Default View" & vbCrLf & " T" & vbTab & "Notes", MsgBoxStyle.Information, "VelriVia®")
            Case "WindowActivate."
                For Each ChildForm As Form In Me.MdiChildren
                    If ChildForm.Text = CStr(e.Command.Tag) Then ChildForm.Activate()
                Next
            Case "Help.CheckforUpdates"
                ' The check the start makes for a registered user, asked for from the menu.
                If CheckForInternetConnection() = False Then Exit Sub
                If OpenWebConnection() = False Then Exit Sub
                CheckForNewVersionOfEXE()
                If NewVersionFoundOnWeb Then
                    Dim MsgStr As String = " NEW Updates for VelriVia® are available " & _
                    "    " & vbCrLf & vbCrLf & " Do you want to Download and Install them Now ?    "
                    If MsgBox(MsgStr, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "VelriVia®") = MsgBoxResult.Yes Then
                        Call DownloadNewUpdates2()
                    End If
                End If
            Case "Help.StickyNotes"
                ' A new note is named as LoadStickyNotes names them; it writes itself to mcsn when it closes.
                Dim NoteNumber As Integer = NewStickyNoteNumber()
                Dim StickyNote As New frmStickyNotes2
                StickyNote.Name = "StickyNote" + Format(NoteNumber, "00000")
                StickuNotesCounter(NoteNumber) = StickyNote.Name
                StickyNote.Show()
            Case "Help.Calculator"
                ShellandWait("calc.exe")
            Case "Help.Magnifier"
                Magnifier()
            Case "PopupRecentList.SecurityDetails"
                ShowSecurityDetails(DGRecentSecurities, 1)
            Case "PopupRecentList.RemovefromThisList"
                If DGRecentSecurities.CurrentRow Is Nothing Then Exit Sub
                With DGRecentSecurities.CurrentRow
                    SaveRecentSecurities(True, Trim(.Cells(0).Value), Trim(.Cells(1).Value), Trim(.Cells(2).Value), Trim(.Cells(3).Value))
                End With
                LoadRecentSecurities()
            Case "PopupRecentList.RemoveAllSecuritiesandClearthisList"
                ClearRecentSecuritiesListToolStripMenuItem_Click(Nothing, Nothing)
            Case "PopupMyFavorites.SecurityDetails"
                ShowSecurityDetails(DGFavoriteSecurities, 2)
            Case "PopupMyFavorites.RemoveSelectedSecurityfromThisList"
                If DGFavoriteSecurities.CurrentRow Is Nothing Then Exit Sub
                With DGFavoriteSecurities.CurrentRow
                    SaveMyFavorites(True, Trim(.Cells(0).Value), Trim(.Cells(1).Value), Trim(.Cells(2).Value), Trim(.Cells(3).Value))
                End With
                LoadMyFavorites()
            Case "PopupMyFavorites.RemoveAllSecuritiesandClearthisList"
                ClearMyFvoriteList()
            Case "PopupTemplate.ExportTemplate"
                ExportChartTemplate()
            Case "PopupTemplate.ImportTemplate"
                ImportChartTemplate()
            Case "PopupTemplate.RemoveSelectedTemplatefromThisList"
                RemoveChartTemplate()
            Case "Groups.OpenGroup"
                DataGridView4_CellDoubleClick(Nothing, Nothing)
            Case "Groups.New", "Groups.Edit"
                ' The selected group is edited; "" makes a new one.
                frmGroups.GRPNameForEditing = ""
                If e.Command.FullName = "Groups.Edit" Then frmGroups.GRPNameForEditing = DGSecurityGroups.CurrentRow.Cells(0).Value
                frmGroups.ShowDialog()
                LoadSecurityGroups()
            Case "Groups.Delete"
                Dim GroupName As String = DGSecurityGroups.CurrentRow.Cells(0).Value
                If MsgBox(" Do you want to Delete Security Group '" & GroupName & "' ?     ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "VelriVia®") = MsgBoxResult.Yes Then
                    Dim GroupFile As String = GetSystemDir() & "\mcg\" & GroupName & ".g"
                    If My.Computer.FileSystem.FileExists(GroupFile) Then My.Computer.FileSystem.DeleteFile(GroupFile)
                    LoadSecurityGroups()
                End If
            Case "Groups.Scanner"
                ScanGroupWithDSSNavigator()
            Case Else
                ' WindowsLayoutLayoutScheme.SchemeA ... SchemeK: the name is the theme.
                If e.Command.FullName.StartsWith("WindowsLayoutLayoutScheme.") Then
                    LoadTheme(Replace(e.Command.FullName, "WindowsLayoutLayoutScheme.", ""))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The items that act on the active chart are enabled only while a chart window is active, as
    ''' Timer1_Tick does for the bar commands; with no chart they would have nothing to act on. The
    ''' timer also catches the close of the last chart, which raises no MdiChildActivate under Mono.
    ''' </summary>
    Private Sub EnableChartItems(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate, Timer1.Tick
        Dim ChartActive As Boolean = TypeOf Me.ActiveMdiChild Is frmShowChart
        For Each Item As ToolStripItem In New ToolStripItem() {OpenPreviousSecurityToolStripMenuItem, OpenNextSecurityToolStripMenuItem, _
            SecurityDataToolStripMenuItem, NoToolStripMenuItem, ToolStripDropDownButton5, ToolStripDropDownButton4, ScaleToolStripMenuItem, _
            ToolStripMenuItem20, ZoomToolStripMenuItem, CrossHairToolStripMenuItem, DataWindow, ResetToDefauToolStripMenuItem, InsertMenu, _
            ToolStripDropDownButton6, PreviousSecurityToolStripButton, NextSecurityToolStripButton, CHARTTYPE, PERIODICITY, ZOOMIN, ZOOMOUT, _
            ZOOMBOX, ZOOMALL, CROSSHAIR, TRENDLINE, HorizontalLine, VerticalLine, InsertText, ToolStripDropDownButton1, _
            ToolStripDropDownButton2, ToolStripButton1, ViewData, Notes, ToolStripButtonCompanyInfo}
            Item.Enabled = ChartActive
        Next
    End Sub

    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem1.Click
        frmAbout.ShowDialog()
    End Sub

    ''' <summary>The search route of OpenFile; the flag is set back to "O" for the next open.</summary>
    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        OpenOrSearchSecurity = "S"
        OpenFile(Nothing, Nothing)
        OpenOrSearchSecurity = "O"
    End Sub

    Private Sub PreviousSecurityToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousSecurityToolStripButton.Click, OpenPreviousSecurityToolStripMenuItem.Click
        ReopenActiveChart(-1, False)
    End Sub

    Private Sub NextSecurityToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextSecurityToolStripButton.Click, OpenNextSecurityToolStripMenuItem.Click
        ReopenActiveChart(1, False)
    End Sub

    ''' <summary>Opens the active chart's security again without its saved view (FileMCI3).</summary>
    Private Sub ResetToDefauToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetToDefauToolStripMenuItem.Click
        ReopenActiveChart(0, True)
    End Sub

    ''' <summary>
    ''' Closes the active chart and opens in its place the security StepBy places away from it in
    ''' its data folder (MASTER order): -1 the previous, 1 the next, 0 the same one. ResetView
    ''' deletes the saved view after the close has written it, so the chart opens as by default.
    ''' </summary>
    Private Sub ReopenActiveChart(ByVal StepBy As Integer, ByVal ResetView As Boolean)
        Dim ChildChart As frmShowChart = CType(Me.ActiveMdiChild, frmShowChart)
        If ChildChart.GameMode = True Then
            MsgBox(" This function is Not Available in Virtual Trading Window     ", MsgBoxStyle.Information, "VelriVia®")
            Exit Sub
        End If
        Dim FolderPath As String = ChildChart.MFsSelectedPath.TrimEnd("\"c, "/"c) & "\"
        Dim ChartPortfolio As New Portfolio(FolderPath, True, False)
        Dim Index As Integer = ChartPortfolio.FindSecurityBySymbol(ChildChart.MFsSelectedSymbol.PadRight(14, Microsoft.VisualBasic.Chr(32)))
        If Index = -1 Then Index = ChartPortfolio.FindSecurityBySymbol(Trim(ChildChart.MFsSelectedSymbol))
        If Index = -1 Then Exit Sub
        Index += StepBy
        If Index < 0 Or Index >= ChartPortfolio.SecurityCount Then Exit Sub

        Dim ViewFile As String = ChildChart.FileMCI3
        ChildChart.Close()
        My.Application.DoEvents()
        If ResetView AndAlso My.Computer.FileSystem.FileExists(ViewFile) Then My.Computer.FileSystem.DeleteFile(ViewFile)

        Dim MDIChildForm As New frmShowChart
        MDIChildForm.MdiParent = Me
        MDIChildForm.MFsSelectedPath = FolderPath
        MDIChildForm.MFsSelectedSymbol = Trim(ChartPortfolio.Security(Index).Symbol)
        MDIChildForm.MFsSelectedName = Trim(ChartPortfolio.Security(Index).Name)
        MDIChildForm.MFsSelectedFile = FolderPath & ChartPortfolio.Security(Index).FileName
        MDIChildForm.sSelectedSymbol = MDIChildForm.MFsSelectedFile
        My.Application.DoEvents()
        ' Loaded as the recent-list and group openers load a chart.
        Dim PrevApplyingTemplate As Boolean = ApplyingTemplate
        Dim PrevResettingView As Boolean = ResettingView
        ApplyingTemplate = False
        ResettingView = True
        UpdateChartColoursForReSeting = True
        MDIChildForm.LoadSecurityData()
        UpdateChartColoursForReSeting = False
        ApplyingTemplate = PrevApplyingTemplate
        ResettingView = PrevResettingView
    End Sub

    Private Sub ZOOMALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZOOMALL.Click, ZoomResetToolStripMenuItem.Click
        Dim ChildChart As frmShowChart = CType(Me.ActiveMdiChild, frmShowChart)
        ' Every record is shown.
        ChildChart.VelriVia.FirstVisibleRecord = 0
        ChildChart.VelriVia.LastVisibleRecord = ChildChart.VelriVia.RecordCount
        ' The scroll bar and the volume bars follow, as after the chart's own ZoomIn and ZoomOut.
        ChildChart.VelriVia_Zoom(Nothing, Nothing)
    End Sub

    ''' <summary>The next drag across the active chart chooses the records it shows.</summary>
    Private Sub ZOOMBOX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZOOMBOX.Click, ZoomBoxToolStripMenuItem.Click
        ZoomBoxChart = CType(Me.ActiveMdiChild, frmShowChart).VelriVia
        ZoomBoxChart.Cursor = Cursors.Cross
    End Sub

    Private Sub ZoomBoxChart_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ZoomBoxChart.MouseDown
        ZoomBoxFirstRecord = RecordAtX(e.X)
    End Sub

    Private Sub ZoomBoxChart_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ZoomBoxChart.MouseUp
        Dim LastRecord As Integer = RecordAtX(e.X)
        Dim ChildChart As frmShowChart = CType(ZoomBoxChart.FindForm(), frmShowChart)
        ZoomBoxChart.Cursor = Cursors.Default
        ZoomBoxChart = Nothing
        ' A drag over fewer than two records leaves the view as it was.
        If Math.Abs(LastRecord - ZoomBoxFirstRecord) < 2 Then Exit Sub
        With ChildChart.VelriVia
            .LastVisibleRecord = Math.Max(ZoomBoxFirstRecord, LastRecord)
            .FirstVisibleRecord = Math.Min(ZoomBoxFirstRecord, LastRecord) - 1
        End With
        ChildChart.VelriVia_Zoom(Nothing, Nothing)
    End Sub

    ''' <summary>The visible record of the Zoom Box chart drawn nearest to a mouse X.</summary>
    Private Function RecordAtX(ByVal X As Integer) As Integer
        With ZoomBoxChart
            RecordAtX = .FirstVisibleRecord + 1
            For Record As Integer = .FirstVisibleRecord + 1 To .LastVisibleRecord
                If Math.Abs(.GetXPixel(Record) - X) < Math.Abs(.GetXPixel(RecordAtX) - X) Then RecordAtX = Record
            Next
        End With
    End Function

    ''' <summary>
    ''' The company-information links from mdsi.dat end where the symbol goes ("...?symbol="); the
    ''' page for the active chart's symbol opens in the browser.
    ''' </summary>
    Private Sub CompanyInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LatestQuoteToolStripMenuItem.Click, _
        CompanyAddressToolStripMenuItem.Click, ShareholdingPatternToolStripMenuItem.Click, BoardMeetingsToolStripMenuItem.Click, _
        CorporateAnnouncementsToolStripMenuItem.Click, CorporateActionsToolStripMenuItem.Click, FinancialResultsToolStripMenuItem.Click, _
        AnnualReportsToolStripMenuItem.Click, ResultsComparisonToolStripMenuItem.Click
        Dim URL As String = CompanyInformationURL(sender)
        If URL <> "" Then ShellandWait(URL)
    End Sub

    ''' <summary>The page of the Company Info item for the active chart's symbol; "" where mdsi.dat has no link.</summary>
    Friend Function CompanyInformationURL(ByVal sender As Object) As String
        Dim ChildChart As frmShowChart = CType(Me.ActiveMdiChild, frmShowChart)
        Dim URL As String = ""
        Select Case True
            Case sender Is LatestQuoteToolStripMenuItem : URL = siLatestQuote
            Case sender Is CompanyAddressToolStripMenuItem : URL = siCompanyAddress
            Case sender Is ShareholdingPatternToolStripMenuItem : URL = siShareholdingPattern
            Case sender Is BoardMeetingsToolStripMenuItem : URL = siBoardMeetings
            Case sender Is CorporateAnnouncementsToolStripMenuItem : URL = siCorporateAnnouncements
            Case sender Is CorporateActionsToolStripMenuItem : URL = siCorporateActions
            Case sender Is FinancialResultsToolStripMenuItem : URL = siFinancialResults
            Case sender Is AnnualReportsToolStripMenuItem : URL = siAnnualReports
            Case sender Is ResultsComparisonToolStripMenuItem : URL = siResultsComparison
        End Select
        If URL = "" Then Return ""
        Return URL & Uri.EscapeDataString(Trim(ChildChart.MFsSelectedSymbol))
    End Function

    Private Sub ClearRecentSecuritiesListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearRecentSecuritiesListToolStripMenuItem.Click
        If MsgBox(" Do you want to Clear Recent Securities List ?     ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "VelriVia®") = MsgBoxResult.Yes Then
            Dim RecentFile As String = GetSystemDir() & "\winmc.dat"
            If My.Computer.FileSystem.FileExists(RecentFile) Then My.Computer.FileSystem.DeleteFile(RecentFile)
            LoadRecentSecurities()
        End If
    End Sub

    ''' <summary>A File > Recent Securities item: its row in the Recent Securities window is opened.</summary>
    Friend Sub RecentSecurityMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For Each Row As DataGridViewRow In DGRecentSecurities.Rows
            If Row.Cells(1).Value = CType(sender, ToolStripItem).Tag Then
                DGRecentSecurities.CurrentCell = Row.Cells(0)
                DataGridView1_CellContentDoubleClick(Nothing, Nothing)
                Exit Sub
            End If
        Next
    End Sub

    Private Sub ColourSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColourSettingsToolStripMenuItem.Click, ToolStripButton3.Click
        frmColorSchemes.ShowDialog()
    End Sub

    ''' <summary>Shows the indicator values of the active chart; Timer1_Tick closes the window when no chart is active.</summary>
    Private Sub DataWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataWindow.Click
        Dim ChildChart As frmShowChart = CType(Me.ActiveMdiChild, frmShowChart)
        DataWindowActive = True
        If Not frmDataWindow.Visible Then frmDataWindow.Show(Me)
        frmDataWindow.ResetAllLabels()
        ChildChart.UpdateDataInWindow()
    End Sub

    ''' <summary>Starts the Meta-Data program, where the registry names it.</summary>
    Private Sub MetaDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MetaDataToolStripMenuItem.Click
        ShellandWait(GetMetaDataPath())
    End Sub

    Private Sub Notes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Notes.Click, NoToolStripMenuItem.Click
        frmNotes.ShowDialog()
    End Sub

    ''' <summary>
    ''' A submitted registration without its user ID asks for the ID, as at start; otherwise the
    ''' trial dialog opens with its registration buttons, without using up a start.
    ''' </summary>
    Private Sub RegistrationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrationToolStripMenuItem.Click
        ' Opened from the menu, neither form uses up an evaluation start.
        CalledFromMainMenu = True
        If GetRegistrationSubmissionCompletedFromRegistry() = "1" Then
            frmUserID.ShowDialog()
        Else
            DemoCheck()
        End If
        CalledFromMainMenu = False
    End Sub

    Private Sub RemoveIndicatorToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveIndicatorToolStripMenuItem1.Click, ToolStripMenuItem26.Click
        frmRemoveIndicator.ShowDialog()
    End Sub

    Private Sub ViewData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewData.Click, SecurityDataToolStripMenuItem.Click
        frmViewData.ShowDialog()
    End Sub

    Private Sub SecurityOpenOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecurityOpenOptionsToolStripMenuItem.Click, ToolStripButton5.Click
        frmSecurityOpenOptions.ShowDialog()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        frmAlert.ShowDialog()
    End Sub

    Private Sub ToolStripButtonMessenger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonMessenger.Click, MessagesFromELDELINSecuritiesToolStripMenuItem.Click
        frmMessageLog.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem23.Click
        Magnifier()
    End Sub

    Private Sub PortfolioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortfolioToolStripMenuItem.Click
        frmPMSScrips.ShowDialog()
    End Sub

    Private Sub TradeSimulatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TradeSimulatorToolStripMenuItem.Click
        frmTradeSimulatorPanel.Show()
    End Sub

    ''' <summary>Module11.Migrate: an old plain 15-field file written again with its fields encrypted.</summary>
    Private Sub MigrateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MigrateToolStripMenuItem.Click
        OpenFileDialog1.Filter = "All Files (*.*)|*.*"
        OpenFileDialog1.Title = " Old File to Migrate"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        SaveFileDialog1.Filter = "All Files (*.*)|*.*"
        SaveFileDialog1.Title = " Save Migrated File As"
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Migrate(OpenFileDialog1.FileName, SaveFileDialog1.FileName)
        MsgBox(" '" & OpenFileDialog1.FileName & "' Migrated to '" & SaveFileDialog1.FileName & "'    ", MsgBoxStyle.Information, "VelriVia®")
    End Sub

    ''' <summary>A right click on a group selects it for the Groups popup menu.</summary>
    Private Sub DataGridView4_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGSecurityGroups.CellMouseDown
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then DGSecurityGroups.CurrentCell = DGSecurityGroups.Rows(e.RowIndex).Cells(0)
    End Sub

    ''' <summary>The selected recent (1) or favourite (2) security in frmViewSecurityDetails.</summary>
    Private Sub ShowSecurityDetails(ByVal Grid As DataGridView, ByVal GridNumber As Integer)
        If Grid.CurrentRow Is Nothing Then Exit Sub
        With frmViewSecurityDetails
            .DataGridViewNumber = GridNumber
            .txtSecName.Text = Grid.CurrentRow.Cells(3).Value
            .txtSecSymbol.Text = Grid.CurrentRow.Cells(2).Value
            .txtPath.Text = My.Computer.FileSystem.GetParentPath(Grid.CurrentRow.Cells(1).Value)
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' The selected template's file name in mct, without the part suffix ("1.tf", "2.tf", "3.tf").
    ''' The list shows the shipped templates with the "ELDELIN - " prefix their files lack.
    ''' </summary>
    Private Function SelectedTemplateName() As String
        Return Replace(DGChartTemplates.CurrentRow.Cells(0).Value, "ELDELIN - ", "")
    End Function

    ''' <summary>Writes the selected template's files into one zip file the user names.</summary>
    Private Sub ExportChartTemplate()
        If DGChartTemplates.CurrentRow Is Nothing Then Exit Sub
        Dim TemplateName As String = SelectedTemplateName()
        Dim TemplateFile As String = GetSystemDir() & "\mct\" & TemplateName
        SaveFileDialog1.Filter = "Chart Template (*.zip)|*.zip"
        SaveFileDialog1.Title = " Export Chart Template"
        SaveFileDialog1.FileName = TemplateName
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Using Zip As New ZipFile
            For Each Part As String In New String() {"1.tf", "2.tf", "3.tf"}
                If My.Computer.FileSystem.FileExists(TemplateFile & Part) Then
                    Zip.AddEntry(TemplateName & Part, My.Computer.FileSystem.ReadAllBytes(TemplateFile & Part))
                End If
            Next
            Zip.Save(SaveFileDialog1.FileName)
        End Using
        MsgBox(" '" & TemplateName & "' Exported to '" & SaveFileDialog1.FileName & "'    ", MsgBoxStyle.Information, "VelriVia®")
    End Sub

    ''' <summary>Puts the template files of an exported zip into mct and lists the new names.</summary>
    Private Sub ImportChartTemplate()
        OpenFileDialog1.Filter = "Chart Template (*.zip)|*.zip"
        OpenFileDialog1.Title = " Import Chart Template"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Using Zip As ZipFile = ZipFile.Read(OpenFileDialog1.FileName)
            For Each Entry As ZipEntry In Zip
                Using Target As IO.Stream = IO.File.Create(GetSystemDir() & "\mct\" & IO.Path.GetFileName(Entry.FileName))
                    Entry.Extract(Target)
                End Using
            Next
        End Using
        LoadChartTemplates()
    End Sub

    Private Sub RemoveChartTemplate()
        If DGChartTemplates.CurrentRow Is Nothing Then Exit Sub
        Dim TemplateName As String = DGChartTemplates.CurrentRow.Cells(0).Value
        If MsgBox(" Do you want to Remove Chart Template '" & TemplateName & "' ?     ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "VelriVia®") = MsgBoxResult.No Then Exit Sub
        Dim TemplateFile As String = GetSystemDir() & "\mct\" & SelectedTemplateName()
        For Each Part As String In New String() {"1.tf", "2.tf", "3.tf"}
            If My.Computer.FileSystem.FileExists(TemplateFile & Part) Then My.Computer.FileSystem.DeleteFile(TemplateFile & Part)
        Next
        DGChartTemplates.Rows.Remove(DGChartTemplates.CurrentRow)
    End Sub

End Class
