' The main window's designer body: the plain menus and tool strip, the status strips, the bar
' manager with its commands, menu bar and popup menus, the tool windows with their grids, and the
' timers and dialogs. The toolbar drop-downs hold the *ToolStripMenuItem items and the menus the mnu*
' items, since a ToolStripItem has one owner. BarManager1 and its Help.Magnifier command exist
' before the form's size is set, because MDIParent_SizeChanged reads them.
Partial Public Class MDIParent
    Inherits System.Windows.Forms.Form

    Friend WithEvents PortfolioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TradeSimulatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MigrateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim mainMenuFileBarPopupButtonCommand As ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand
        Dim mainMenuViewBarPopupButtonCommand As ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand
        Dim mainMenuWindowsBarPopupButtonCommand As ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand
        Dim mainMenuHelpBarPopupButtonCommand As ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand
        Dim mainMenuAboutBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim addOnsNavigatorBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim fileOpenSecurityBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim fileSearchSecurityBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim fileSecurityOpenOptionsBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim fileAlertBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim fileMessagesfromELDELINSecuritiesBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim fileLoadDefaultSettingsofToolBarandWindowsBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim fileExitBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim viewChartTypeBarPopupButtonCommand As ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand
        Dim viewPeriodicityBarPopupButtonCommand As ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand
        Dim viewChartMethodBarPopupButtonCommand As ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand
        Dim viewScaleYAlignmentBarPopupButtonCommand As ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand
        Dim viewGridsBarPopupButtonCommand As ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand
        Dim viewChartTypeCandleBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim viewChartTypeBarOHLCBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim viewChartTypeBarHLCBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim viewChartTypeLineBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim viewPeriodicityDailyBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim viewPeriodicityWeeklyBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim viewPeriodicityMonthlyBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim viewPeriodicityQuarterlyBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim viewPeriodicityYearlyBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim viewChartMethodStandardBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim viewChartMethodHeikinAshiBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim viewScaleYAlignmentAlignRightBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim viewScaleYAlignmentAlignLeftBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim viewGridsShowXGridBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim viewGridsShowYGridBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim windowsRecentSecuritiesBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim windowsMyFavoriteBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim windowsSecurityGroupsBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim windowsChartTemplatesBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim windowsLayoutBarPopupButtonCommand As ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand
        Dim windowsKeyBoardShortCutsBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim windowsWindowListBarExpanderButtonCommand As ActiproSoftware.UIStudio.Bar.BarExpanderButtonCommand
        Dim windowsLayoutLayoutSchemeBarPopupButtonCommand As ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand
        Dim windowsLayoutMenuAppearanceBarPopupButtonCommand As ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand
        Dim windowsLayoutLayoutSchemeSchemeABarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim windowsLayoutLayoutSchemeSchemeBBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim windowsLayoutLayoutSchemeSchemeCBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim windowsLayoutLayoutSchemeSchemeDBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim windowsLayoutLayoutSchemeSchemeEBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim windowsLayoutLayoutSchemeSchemeFBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim windowsLayoutLayoutSchemeSchemeGBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim windowsLayoutLayoutSchemeSchemeHBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim windowsLayoutLayoutSchemeSchemeIBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim windowsLayoutLayoutSchemeSchemeJBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim windowsLayoutLayoutSchemeSchemeKBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim helpContentBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim helpCheckforUpdatesBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim helpStickyNotesBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim helpCalculatorBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim helpMagnifierBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupRecentListSecurityDetailsBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupRecentListRemovefromThisListBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupRecentListRemoveAllSecuritiesandClearthisListBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupMyFavoritesSecurityDetailsBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupMyFavoritesRemoveSelectedSecurityfromThisListBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupMyFavoritesRemoveAllSecuritiesandClearthisListBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupTemplateExportTemplateBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupTemplateImportTemplateBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim popupTemplateRemoveSelectedTemplatefromThisListBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim groupsOpenGroupBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim groupsNewBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim groupsEditBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim groupsDeleteBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim groupsScannerBarButtonCommand As ActiproSoftware.UIStudio.Bar.BarButtonCommand
        Dim mainMenuToolBar As ActiproSoftware.UIStudio.Bar.ToolBar
        Dim popupRecentListPopupMenu As ActiproSoftware.UIStudio.Bar.PopupMenu
        Dim popupMyFavoritesPopupMenu As ActiproSoftware.UIStudio.Bar.PopupMenu
        Dim popupTemplatePopupMenu As ActiproSoftware.UIStudio.Bar.PopupMenu
        Dim groupsPopupMenu As ActiproSoftware.UIStudio.Bar.PopupMenu
        Dim copyrightStatusBarLabelPanel As ActiproSoftware.UIStudio.Bar.StatusBarLabelPanel = New ActiproSoftware.UIStudio.Bar.StatusBarLabelPanel
        Dim versionStatusBarLabelPanel As ActiproSoftware.UIStudio.Bar.StatusBarLabelPanel = New ActiproSoftware.UIStudio.Bar.StatusBarLabelPanel
        Dim sbRecentSecuritiesStatusBarLabelPanel As ActiproSoftware.UIStudio.Bar.StatusBarLabelPanel = New ActiproSoftware.UIStudio.Bar.StatusBarLabelPanel
        Dim sbMyFavoriteStatusBarLabelPanel As ActiproSoftware.UIStudio.Bar.StatusBarLabelPanel = New ActiproSoftware.UIStudio.Bar.StatusBarLabelPanel
        Dim sbChartTemplatesStatusBarLabelPanel As ActiproSoftware.UIStudio.Bar.StatusBarLabelPanel = New ActiproSoftware.UIStudio.Bar.StatusBarLabelPanel
        Dim statusBar2StatusBarLabelPanel As ActiproSoftware.UIStudio.Bar.StatusBarLabelPanel = New ActiproSoftware.UIStudio.Bar.StatusBarLabelPanel
        mainMenuFileBarPopupButtonCommand = New ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand("Main Menu", "File", "&File", -1)
        mainMenuViewBarPopupButtonCommand = New ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand("Main Menu", "View", "&View", -1)
        mainMenuWindowsBarPopupButtonCommand = New ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand("Main Menu", "Windows", "&Windows", -1)
        mainMenuHelpBarPopupButtonCommand = New ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand("MainMenu", "Help", "&Help", -1)
        mainMenuAboutBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("Main Menu", "About", "&About", -1)
        addOnsNavigatorBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("Add-Ons", "Navigator", "DSS &Navigator...", -1)
        fileOpenSecurityBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("File", "OpenSecurity", "&Open Security...", -1)
        fileSearchSecurityBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("File", "SearchSecurity", "&Search Security...", -1)
        fileSecurityOpenOptionsBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("File", "SecurityOpenOptions", "Security Open &Options...", -1)
        fileAlertBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("File", "Alert", "&Alerts...", -1)
        fileMessagesfromELDELINSecuritiesBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("File", "MessagesfromELDELINSecurities", "&Messages from ELDELIN Securities...", -1)
        fileLoadDefaultSettingsofToolBarandWindowsBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("File", "LoadDefaultSettingsofToolBarandWindows", "Load &Default Settings of ToolBar and Windows", -1)
        fileExitBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("File", "Exit", "E&xit", -1)
        viewChartTypeBarPopupButtonCommand = New ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand("View", "ChartType", "Chart &Type", -1)
        viewPeriodicityBarPopupButtonCommand = New ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand("View", "Periodicity", "&Periodicity", -1)
        viewChartMethodBarPopupButtonCommand = New ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand("View", "ChartMethod", "Chart &Method", -1)
        viewScaleYAlignmentBarPopupButtonCommand = New ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand("View", "ScaleYAlignment", "Price &Scale", -1)
        viewGridsBarPopupButtonCommand = New ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand("View", "Grids", "&Grid", -1)
        viewChartTypeCandleBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("ViewChartType", "Candle", "Candle", -1)
        viewChartTypeBarOHLCBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("ViewChartType", "BarOHLC", "Bar (OHLC)", -1)
        viewChartTypeBarHLCBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("ViewChartType", "BarHLC", "Bar (HLC)", -1)
        viewChartTypeLineBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("ViewChartType", "Line", "Line", -1)
        viewPeriodicityDailyBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("ViewPeriodicity", "Daily", "Daily", -1)
        viewPeriodicityWeeklyBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("ViewPeriodicity", "Weekly", "Weekly", -1)
        viewPeriodicityMonthlyBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("ViewPeriodicity", "Monthly", "Monthly", -1)
        viewPeriodicityQuarterlyBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("ViewPeriodicity", "Quarterly", "Quarterly", -1)
        viewPeriodicityYearlyBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("ViewPeriodicity", "Yearly", "Yearly", -1)
        viewChartMethodStandardBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("ViewChartMethod", "Standard", "Standard", -1)
        viewChartMethodHeikinAshiBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("ViewChartMethod", "Heikin-Ashi", "Heikin-Ashi", -1)
        viewScaleYAlignmentAlignRightBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("ViewScaleYAlignment", "AlignRight", "Align Right", -1)
        viewScaleYAlignmentAlignLeftBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("ViewScaleYAlignment", "AlignLeft", "Align Left", -1)
        viewGridsShowXGridBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("ViewGrids", "ShowXGrid", "Show X Grid", -1)
        viewGridsShowYGridBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("ViewGrids", "ShowYGrid", "Show Y Grid", -1)
        windowsRecentSecuritiesBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("Windows", "RecentSecurities", "&Recent Securities", -1)
        windowsMyFavoriteBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("Windows", "MyFavorite", "My &Favorite Securities", -1)
        windowsSecurityGroupsBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("Windows", "SecurityGroups", "Security &Groups", -1)
        windowsChartTemplatesBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("Windows", "ChartTemplates", "Chart &Templates", -1)
        windowsLayoutBarPopupButtonCommand = New ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand("Windows", "Layout", "&Layout", -1)
        windowsKeyBoardShortCutsBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("Windows", "KeyBoardShortCuts", "&Keyboard Shortcuts", -1)
        windowsWindowListBarExpanderButtonCommand = New ActiproSoftware.UIStudio.Bar.BarExpanderButtonCommand("Windows", "WindowList", "Window List", -1)
        windowsLayoutLayoutSchemeBarPopupButtonCommand = New ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand("WindowsLayout", "LayoutScheme", "Layout &Scheme", -1)
        windowsLayoutMenuAppearanceBarPopupButtonCommand = New ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand("WindowsLayout", "MenuAppearance", "&Menu Appearance", -1)
        windowsLayoutLayoutSchemeSchemeABarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("WindowsLayoutLayoutScheme", "SchemeA", "Scheme A", -1)
        windowsLayoutLayoutSchemeSchemeBBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("WindowsLayoutLayoutScheme", "SchemeB", "Scheme B", -1)
        windowsLayoutLayoutSchemeSchemeCBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("WindowsLayoutLayoutScheme", "SchemeC", "Scheme C", -1)
        windowsLayoutLayoutSchemeSchemeDBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("WindowsLayoutLayoutScheme", "SchemeD", "Scheme D", -1)
        windowsLayoutLayoutSchemeSchemeEBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("WindowsLayoutLayoutScheme", "SchemeE", "Scheme E", -1)
        windowsLayoutLayoutSchemeSchemeFBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("WindowsLayoutLayoutScheme", "SchemeF", "Scheme F", -1)
        windowsLayoutLayoutSchemeSchemeGBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("WindowsLayoutLayoutScheme", "SchemeG", "Scheme G", -1)
        windowsLayoutLayoutSchemeSchemeHBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("WindowsLayoutLayoutScheme", "SchemeH", "Scheme H", -1)
        windowsLayoutLayoutSchemeSchemeIBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("WindowsLayoutLayoutScheme", "SchemeI", "Scheme I", -1)
        windowsLayoutLayoutSchemeSchemeJBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("WindowsLayoutLayoutScheme", "SchemeJ", "Scheme J", -1)
        windowsLayoutLayoutSchemeSchemeKBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("WindowsLayoutLayoutScheme", "SchemeK", "Scheme K", -1)
        helpContentBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("Help", "Content", "&Contents", -1)
        helpCheckforUpdatesBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("Help", "CheckforUpdates", "Check for &Updates...", -1)
        helpStickyNotesBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("Help", "StickyNotes", "&Sticky Note", -1)
        helpCalculatorBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("Help", "Calculator", "&Calculator", -1)
        helpMagnifierBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("Help", "Magnifier", "&Magnifier", -1)
        popupRecentListSecurityDetailsBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupRecentList", "SecurityDetails", "&Details...", -1)
        popupRecentListRemovefromThisListBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupRecentList", "RemovefromThisList", "&Remove", -1)
        popupRecentListRemoveAllSecuritiesandClearthisListBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupRecentList", "RemoveAllSecuritiesandClearthisList", "&Clear List", -1)
        popupMyFavoritesSecurityDetailsBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupMyFavorites", "SecurityDetails", "&Details...", -1)
        popupMyFavoritesRemoveSelectedSecurityfromThisListBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupMyFavorites", "RemoveSelectedSecurityfromThisList", "&Remove", -1)
        popupMyFavoritesRemoveAllSecuritiesandClearthisListBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupMyFavorites", "RemoveAllSecuritiesandClearthisList", "&Clear List", -1)
        popupTemplateExportTemplateBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupTemplate", "ExportTemplate", "&Export...", -1)
        popupTemplateImportTemplateBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupTemplate", "ImportTemplate", "&Import...", -1)
        popupTemplateRemoveSelectedTemplatefromThisListBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("PopupTemplate", "RemoveSelectedTemplatefromThisList", "&Remove", -1)
        groupsOpenGroupBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("Groups", "OpenGroup", "&Open", -1)
        groupsNewBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("Groups", "New", "&New", -1)
        groupsEditBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("Groups", "Edit", "&Edit", -1)
        groupsDeleteBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("Groups", "Delete", "&Delete", -1)
        groupsScannerBarButtonCommand = New ActiproSoftware.UIStudio.Bar.BarButtonCommand("Groups", "Scanner", "&Scan", -1)
        mainMenuToolBar = New ActiproSoftware.UIStudio.Bar.ToolBar
        popupRecentListPopupMenu = New ActiproSoftware.UIStudio.Bar.PopupMenu("PopupRecentList")
        popupMyFavoritesPopupMenu = New ActiproSoftware.UIStudio.Bar.PopupMenu("PopupMyFavorites")
        popupTemplatePopupMenu = New ActiproSoftware.UIStudio.Bar.PopupMenu("PopupTemplate")
        groupsPopupMenu = New ActiproSoftware.UIStudio.Bar.PopupMenu("Groups")
        Me.BarManager1 = New ActiproSoftware.UIStudio.Bar.BarManager(Me.components)
        Me.UiRendererManager1 = New ActiproSoftware.WinUICore.UIRendererManager(Me.components)
        Me.DockManager1 = New ActiproSoftware.UIStudio.Dock.DockManager(Me.components)
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.RecentSecuritiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearRecentSecuritiesListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripSeparator
        Me.OpenPreviousSecurityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenNextSecurityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem41 = New System.Windows.Forms.ToolStripSeparator
        Me.SecurityDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripSeparator
        Me.SecurityOpenOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton5 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCandle = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBarOHLC = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBarHLC = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLine = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCandleVolume = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEquivolume = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEquivolumeShadow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuKagi = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPointAndFigure = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRenko = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuThreeLineBreak = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton4 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDaily = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWeekly = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMonthly = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuQuarterly = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuYearly = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripSeparator
        Me.ScaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AlignRightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AlignLeftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator
        Me.ScaleTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SemiLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LinearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowXGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowYGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripSeparator
        Me.ZoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZoomInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZoomOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator
        Me.ZoomBoxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZoomResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CrossHairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripSeparator
        Me.DataWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripSeparator
        Me.ResetToDefauToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColourSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripSeparator
        Me.InsertMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.TrendLineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HorizontalLineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VerticalLineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEllipse = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRectangle = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSolidRectangle = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFibonacciRetracement = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFibonacciArc = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFibonacciFan = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFibonacciTimeZone = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuGannFan = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSpeedLines = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuTironeLevels = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuQuadrantLines = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuRaffRegressionChannels = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStandardErrorChannels = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.SymbolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BuyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SellToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitLongToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitShortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SignlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator
        Me.AdditionalSymbolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator
        Me.ClearAllDrawingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.PortfolioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TradeSimulatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem36 = New System.Windows.Forms.ToolStripSeparator
        Me.MetaDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MessagesFromELDELINSecuritiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem40 = New System.Windows.Forms.ToolStripSeparator
        Me.MigrateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.DummyWindowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.RegistrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.PreviousSecurityToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.NextSecurityToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator
        Me.CHARTTYPE = New System.Windows.Forms.ToolStripDropDownButton
        Me.CandleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BarOHLCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BarHLCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.CandleVolumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EquivolumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EquivolumeShadowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator
        Me.KagiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PointFigureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RenkoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ThreeLineBreakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PERIODICITY = New System.Windows.Forms.ToolStripDropDownButton
        Me.DailyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WeeklyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MonthlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.QuarterlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.YearlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ZOOMIN = New System.Windows.Forms.ToolStripButton
        Me.ZOOMOUT = New System.Windows.Forms.ToolStripButton
        Me.ZOOMBOX = New System.Windows.Forms.ToolStripButton
        Me.ZOOMALL = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.CROSSHAIR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.TRENDLINE = New System.Windows.Forms.ToolStripButton
        Me.HorizontalLine = New System.Windows.Forms.ToolStripButton
        Me.VerticalLine = New System.Windows.Forms.ToolStripButton
        Me.InsertText = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.EllipseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RectangleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SolidRectangleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.FibonacciRetracementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FibonacciArcToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FibonacciFanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FibonacciTimeZonesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.GannFanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SpeedLinesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.TironeLevelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.QuadrantLinesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.RaffRegressionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ErrorChannelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.BUYToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SELLToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.EXITToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.EXITToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitShortToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.SignalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.AddIndicatorToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator
        Me.RemoveIndicatorToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.ViewData = New System.Windows.Forms.ToolStripButton
        Me.Notes = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonCompanyInfo = New System.Windows.Forms.ToolStripDropDownButton
        Me.LatestQuoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem37 = New System.Windows.Forms.ToolStripSeparator
        Me.CompanyAddressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShareholdingPatternToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem38 = New System.Windows.Forms.ToolStripSeparator
        Me.BoardMeetingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CorporateAnnouncementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CorporateActionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem39 = New System.Windows.Forms.ToolStripSeparator
        Me.FinancialResultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AnnualReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResultsComparisonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonMessenger = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.BarDockArea1 = New ActiproSoftware.UIStudio.Bar.BarDockArea
        Me.BarDockArea2 = New ActiproSoftware.UIStudio.Bar.BarDockArea
        Me.BarDockArea3 = New ActiproSoftware.UIStudio.Bar.BarDockArea
        Me.BarDockArea4 = New ActiproSoftware.UIStudio.Bar.BarDockArea
        Me.BarDockArea5 = New ActiproSoftware.UIStudio.Bar.BarDockArea
        Me.StatusBar1 = New ActiproSoftware.UIStudio.Bar.StatusBar
        Me.AutoHideContainer1 = New ActiproSoftware.UIStudio.Dock.AutoHideContainer
        Me.AutoHideContainer2 = New ActiproSoftware.UIStudio.Dock.AutoHideContainer
        Me.AutoHideTabStripPanel1 = New ActiproSoftware.UIStudio.Dock.AutoHideTabStripPanel
        Me.AutoHideTabStripPanel2 = New ActiproSoftware.UIStudio.Dock.AutoHideTabStripPanel
        Me.twRecentSecurities = New ActiproSoftware.UIStudio.Dock.ToolWindow
        Me.DGRecentSecurities = New System.Windows.Forms.DataGridView
        Me.SName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SecPath = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SecSymbol = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SecName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tbRecentSecurities = New ActiproSoftware.UIStudio.Bar.ToolBar
        Me.sbRecentSecurities = New ActiproSoftware.UIStudio.Bar.StatusBar
        Me.twMyFavorite = New ActiproSoftware.UIStudio.Dock.ToolWindow
        Me.DGFavoriteSecurities = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tbMyFavorite = New ActiproSoftware.UIStudio.Bar.ToolBar
        Me.sbMyFavorite = New ActiproSoftware.UIStudio.Bar.StatusBar
        Me.twTemplates = New ActiproSoftware.UIStudio.Dock.ToolWindow
        Me.DGChartTemplates = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tbChartTemplate = New ActiproSoftware.UIStudio.Bar.ToolBar
        Me.sbChartTemplates = New ActiproSoftware.UIStudio.Bar.StatusBar
        Me.twGroups = New ActiproSoftware.UIStudio.Dock.ToolWindow
        Me.DGSecurityGroups = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolBar1 = New ActiproSoftware.UIStudio.Bar.ToolBar
        Me.StatusBar2 = New ActiproSoftware.UIStudio.Bar.StatusBar
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrToolWindows = New System.Windows.Forms.Timer(Me.components)
        Me.tmrDemoSession = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AutoHideContainer1.SuspendLayout()
        Me.twRecentSecurities.SuspendLayout()
        CType(Me.DGRecentSecurities, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.twMyFavorite.SuspendLayout()
        CType(Me.DGFavoriteSecurities, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.twTemplates.SuspendLayout()
        CType(Me.DGChartTemplates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.twGroups.SuspendLayout()
        CType(Me.DGSecurityGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.Commands.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommand() {mainMenuFileBarPopupButtonCommand, mainMenuViewBarPopupButtonCommand, mainMenuWindowsBarPopupButtonCommand, mainMenuHelpBarPopupButtonCommand, mainMenuAboutBarButtonCommand, addOnsNavigatorBarButtonCommand, fileOpenSecurityBarButtonCommand, fileSearchSecurityBarButtonCommand, fileSecurityOpenOptionsBarButtonCommand, fileAlertBarButtonCommand, fileMessagesfromELDELINSecuritiesBarButtonCommand, fileLoadDefaultSettingsofToolBarandWindowsBarButtonCommand, fileExitBarButtonCommand, viewChartTypeBarPopupButtonCommand, viewPeriodicityBarPopupButtonCommand, viewChartMethodBarPopupButtonCommand, viewScaleYAlignmentBarPopupButtonCommand, viewGridsBarPopupButtonCommand, viewChartTypeCandleBarButtonCommand, viewChartTypeBarOHLCBarButtonCommand, viewChartTypeBarHLCBarButtonCommand, viewChartTypeLineBarButtonCommand, viewPeriodicityDailyBarButtonCommand, viewPeriodicityWeeklyBarButtonCommand, viewPeriodicityMonthlyBarButtonCommand, viewPeriodicityQuarterlyBarButtonCommand, viewPeriodicityYearlyBarButtonCommand, viewChartMethodStandardBarButtonCommand, viewChartMethodHeikinAshiBarButtonCommand, viewScaleYAlignmentAlignRightBarButtonCommand, viewScaleYAlignmentAlignLeftBarButtonCommand, viewGridsShowXGridBarButtonCommand, viewGridsShowYGridBarButtonCommand, windowsRecentSecuritiesBarButtonCommand, windowsMyFavoriteBarButtonCommand, windowsSecurityGroupsBarButtonCommand, windowsChartTemplatesBarButtonCommand, windowsLayoutBarPopupButtonCommand, windowsKeyBoardShortCutsBarButtonCommand, windowsWindowListBarExpanderButtonCommand, windowsLayoutLayoutSchemeBarPopupButtonCommand, windowsLayoutMenuAppearanceBarPopupButtonCommand, windowsLayoutLayoutSchemeSchemeABarButtonCommand, windowsLayoutLayoutSchemeSchemeBBarButtonCommand, windowsLayoutLayoutSchemeSchemeCBarButtonCommand, windowsLayoutLayoutSchemeSchemeDBarButtonCommand, windowsLayoutLayoutSchemeSchemeEBarButtonCommand, windowsLayoutLayoutSchemeSchemeFBarButtonCommand, windowsLayoutLayoutSchemeSchemeGBarButtonCommand, windowsLayoutLayoutSchemeSchemeHBarButtonCommand, windowsLayoutLayoutSchemeSchemeIBarButtonCommand, windowsLayoutLayoutSchemeSchemeJBarButtonCommand, windowsLayoutLayoutSchemeSchemeKBarButtonCommand, helpContentBarButtonCommand, helpCheckforUpdatesBarButtonCommand, helpStickyNotesBarButtonCommand, helpCalculatorBarButtonCommand, helpMagnifierBarButtonCommand, popupRecentListSecurityDetailsBarButtonCommand, popupRecentListRemovefromThisListBarButtonCommand, popupRecentListRemoveAllSecuritiesandClearthisListBarButtonCommand, popupMyFavoritesSecurityDetailsBarButtonCommand, popupMyFavoritesRemoveSelectedSecurityfromThisListBarButtonCommand, popupMyFavoritesRemoveAllSecuritiesandClearthisListBarButtonCommand, popupTemplateExportTemplateBarButtonCommand, popupTemplateImportTemplateBarButtonCommand, popupTemplateRemoveSelectedTemplatefromThisListBarButtonCommand, groupsOpenGroupBarButtonCommand, groupsNewBarButtonCommand, groupsEditBarButtonCommand, groupsDeleteBarButtonCommand, groupsScannerBarButtonCommand})
        '
        'mainMenuFileBarPopupButtonCommand
        '
        Dim mainMenuFileCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(fileOpenSecurityBarButtonCommand)
        Dim mainMenuFileCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(fileSearchSecurityBarButtonCommand)
        Dim mainMenuFileCommandLink3 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(fileSecurityOpenOptionsBarButtonCommand)
        mainMenuFileCommandLink3.BeginAGroup = True
        Dim mainMenuFileCommandLink4 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(fileAlertBarButtonCommand)
        Dim mainMenuFileCommandLink5 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(fileMessagesfromELDELINSecuritiesBarButtonCommand)
        Dim mainMenuFileCommandLink6 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(fileLoadDefaultSettingsofToolBarandWindowsBarButtonCommand)
        mainMenuFileCommandLink6.BeginAGroup = True
        Dim mainMenuFileCommandLink7 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(fileExitBarButtonCommand)
        mainMenuFileCommandLink7.BeginAGroup = True
        mainMenuFileBarPopupButtonCommand.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {mainMenuFileCommandLink1, mainMenuFileCommandLink2, mainMenuFileCommandLink3, mainMenuFileCommandLink4, mainMenuFileCommandLink5, mainMenuFileCommandLink6, mainMenuFileCommandLink7})
        '
        'mainMenuViewBarPopupButtonCommand
        '
        Dim mainMenuViewCommandLink1 As ActiproSoftware.UIStudio.Bar.BarCommandLink = New ActiproSoftware.UIStudio.Bar.BarCommandLink(viewChartTypeBarPopupButtonCommand)
        Dim mainMenuViewCommandLink2 As ActiproSoftware.UIStudio.Bar.BarCommandLink = New ActiproSoftware.UIStudio.Bar.BarCommandLink(viewPeriodicityBarPopupButtonCommand)
        Dim mainMenuViewCommandLink3 As ActiproSoftware.UIStudio.Bar.BarCommandLink = New ActiproSoftware.UIStudio.Bar.BarCommandLink(viewChartMethodBarPopupButtonCommand)
        Dim mainMenuViewCommandLink4 As ActiproSoftware.UIStudio.Bar.BarCommandLink = New ActiproSoftware.UIStudio.Bar.BarCommandLink(viewScaleYAlignmentBarPopupButtonCommand)
        mainMenuViewCommandLink4.BeginAGroup = True
        Dim mainMenuViewCommandLink5 As ActiproSoftware.UIStudio.Bar.BarCommandLink = New ActiproSoftware.UIStudio.Bar.BarCommandLink(viewGridsBarPopupButtonCommand)
        mainMenuViewBarPopupButtonCommand.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {mainMenuViewCommandLink1, mainMenuViewCommandLink2, mainMenuViewCommandLink3, mainMenuViewCommandLink4, mainMenuViewCommandLink5})
        '
        'viewChartTypeBarPopupButtonCommand
        '
        Dim viewChartTypeCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(viewChartTypeCandleBarButtonCommand)
        Dim viewChartTypeCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(viewChartTypeBarOHLCBarButtonCommand)
        Dim viewChartTypeCommandLink3 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(viewChartTypeBarHLCBarButtonCommand)
        Dim viewChartTypeCommandLink4 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(viewChartTypeLineBarButtonCommand)
        viewChartTypeBarPopupButtonCommand.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {viewChartTypeCommandLink1, viewChartTypeCommandLink2, viewChartTypeCommandLink3, viewChartTypeCommandLink4})
        '
        'viewPeriodicityBarPopupButtonCommand
        '
        Dim viewPeriodicityCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(viewPeriodicityDailyBarButtonCommand)
        Dim viewPeriodicityCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(viewPeriodicityWeeklyBarButtonCommand)
        Dim viewPeriodicityCommandLink3 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(viewPeriodicityMonthlyBarButtonCommand)
        Dim viewPeriodicityCommandLink4 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(viewPeriodicityQuarterlyBarButtonCommand)
        Dim viewPeriodicityCommandLink5 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(viewPeriodicityYearlyBarButtonCommand)
        viewPeriodicityBarPopupButtonCommand.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {viewPeriodicityCommandLink1, viewPeriodicityCommandLink2, viewPeriodicityCommandLink3, viewPeriodicityCommandLink4, viewPeriodicityCommandLink5})
        '
        'viewChartMethodBarPopupButtonCommand
        '
        Dim viewChartMethodCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(viewChartMethodStandardBarButtonCommand)
        Dim viewChartMethodCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(viewChartMethodHeikinAshiBarButtonCommand)
        viewChartMethodBarPopupButtonCommand.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {viewChartMethodCommandLink1, viewChartMethodCommandLink2})
        '
        'viewScaleYAlignmentBarPopupButtonCommand
        '
        Dim viewScaleYAlignmentCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(viewScaleYAlignmentAlignRightBarButtonCommand)
        Dim viewScaleYAlignmentCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(viewScaleYAlignmentAlignLeftBarButtonCommand)
        viewScaleYAlignmentBarPopupButtonCommand.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {viewScaleYAlignmentCommandLink1, viewScaleYAlignmentCommandLink2})
        '
        'viewGridsBarPopupButtonCommand
        '
        Dim viewGridsCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(viewGridsShowXGridBarButtonCommand)
        Dim viewGridsCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(viewGridsShowYGridBarButtonCommand)
        viewGridsBarPopupButtonCommand.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {viewGridsCommandLink1, viewGridsCommandLink2})
        '
        'mainMenuWindowsBarPopupButtonCommand
        '
        Dim mainMenuWindowsCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(windowsRecentSecuritiesBarButtonCommand)
        Dim mainMenuWindowsCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(windowsMyFavoriteBarButtonCommand)
        Dim mainMenuWindowsCommandLink3 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(windowsSecurityGroupsBarButtonCommand)
        Dim mainMenuWindowsCommandLink4 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(windowsChartTemplatesBarButtonCommand)
        Dim mainMenuWindowsCommandLink5 As ActiproSoftware.UIStudio.Bar.BarCommandLink = New ActiproSoftware.UIStudio.Bar.BarCommandLink(windowsLayoutBarPopupButtonCommand)
        mainMenuWindowsCommandLink5.BeginAGroup = True
        Dim mainMenuWindowsCommandLink6 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(windowsKeyBoardShortCutsBarButtonCommand)
        Dim mainMenuWindowsCommandLink7 As ActiproSoftware.UIStudio.Bar.BarCommandLink = New ActiproSoftware.UIStudio.Bar.BarCommandLink(windowsWindowListBarExpanderButtonCommand)
        mainMenuWindowsCommandLink7.BeginAGroup = True
        mainMenuWindowsBarPopupButtonCommand.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {mainMenuWindowsCommandLink1, mainMenuWindowsCommandLink2, mainMenuWindowsCommandLink3, mainMenuWindowsCommandLink4, mainMenuWindowsCommandLink5, mainMenuWindowsCommandLink6, mainMenuWindowsCommandLink7})
        '
        'windowsLayoutBarPopupButtonCommand
        '
        Dim windowsLayoutCommandLink1 As ActiproSoftware.UIStudio.Bar.BarCommandLink = New ActiproSoftware.UIStudio.Bar.BarCommandLink(windowsLayoutLayoutSchemeBarPopupButtonCommand)
        Dim windowsLayoutCommandLink2 As ActiproSoftware.UIStudio.Bar.BarCommandLink = New ActiproSoftware.UIStudio.Bar.BarCommandLink(windowsLayoutMenuAppearanceBarPopupButtonCommand)
        windowsLayoutBarPopupButtonCommand.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {windowsLayoutCommandLink1, windowsLayoutCommandLink2})
        '
        'windowsLayoutLayoutSchemeBarPopupButtonCommand
        '
        Dim windowsLayoutLayoutSchemeCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(windowsLayoutLayoutSchemeSchemeABarButtonCommand)
        Dim windowsLayoutLayoutSchemeCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(windowsLayoutLayoutSchemeSchemeBBarButtonCommand)
        Dim windowsLayoutLayoutSchemeCommandLink3 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(windowsLayoutLayoutSchemeSchemeCBarButtonCommand)
        Dim windowsLayoutLayoutSchemeCommandLink4 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(windowsLayoutLayoutSchemeSchemeDBarButtonCommand)
        Dim windowsLayoutLayoutSchemeCommandLink5 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(windowsLayoutLayoutSchemeSchemeEBarButtonCommand)
        Dim windowsLayoutLayoutSchemeCommandLink6 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(windowsLayoutLayoutSchemeSchemeFBarButtonCommand)
        Dim windowsLayoutLayoutSchemeCommandLink7 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(windowsLayoutLayoutSchemeSchemeGBarButtonCommand)
        Dim windowsLayoutLayoutSchemeCommandLink8 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(windowsLayoutLayoutSchemeSchemeHBarButtonCommand)
        Dim windowsLayoutLayoutSchemeCommandLink9 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(windowsLayoutLayoutSchemeSchemeIBarButtonCommand)
        Dim windowsLayoutLayoutSchemeCommandLink10 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(windowsLayoutLayoutSchemeSchemeJBarButtonCommand)
        Dim windowsLayoutLayoutSchemeCommandLink11 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(windowsLayoutLayoutSchemeSchemeKBarButtonCommand)
        windowsLayoutLayoutSchemeBarPopupButtonCommand.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {windowsLayoutLayoutSchemeCommandLink1, windowsLayoutLayoutSchemeCommandLink2, windowsLayoutLayoutSchemeCommandLink3, windowsLayoutLayoutSchemeCommandLink4, windowsLayoutLayoutSchemeCommandLink5, windowsLayoutLayoutSchemeCommandLink6, windowsLayoutLayoutSchemeCommandLink7, windowsLayoutLayoutSchemeCommandLink8, windowsLayoutLayoutSchemeCommandLink9, windowsLayoutLayoutSchemeCommandLink10, windowsLayoutLayoutSchemeCommandLink11})
        '
        'windowsLayoutMenuAppearanceBarPopupButtonCommand
        '
        Dim windowsLayoutMenuAppearanceCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(fileLoadDefaultSettingsofToolBarandWindowsBarButtonCommand)
        windowsLayoutMenuAppearanceBarPopupButtonCommand.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {windowsLayoutMenuAppearanceCommandLink1})
        '
        'mainMenuHelpBarPopupButtonCommand
        '
        Dim mainMenuHelpCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(helpCheckforUpdatesBarButtonCommand)
        Dim mainMenuHelpCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(helpStickyNotesBarButtonCommand)
        mainMenuHelpCommandLink2.BeginAGroup = True
        Dim mainMenuHelpCommandLink3 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(helpCalculatorBarButtonCommand)
        Dim mainMenuHelpCommandLink4 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(helpMagnifierBarButtonCommand)
        mainMenuHelpBarPopupButtonCommand.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {mainMenuHelpCommandLink1, mainMenuHelpCommandLink2, mainMenuHelpCommandLink3, mainMenuHelpCommandLink4})
        '
        'mainMenuToolBar
        '
        mainMenuToolBar.Name = "MainMenu"
        mainMenuToolBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        mainMenuToolBar.Dock = System.Windows.Forms.DockStyle.None
        Dim mainMenuCommandLink1 As ActiproSoftware.UIStudio.Bar.BarCommandLink = New ActiproSoftware.UIStudio.Bar.BarCommandLink(mainMenuFileBarPopupButtonCommand)
        Dim mainMenuCommandLink2 As ActiproSoftware.UIStudio.Bar.BarCommandLink = New ActiproSoftware.UIStudio.Bar.BarCommandLink(mainMenuViewBarPopupButtonCommand)
        Dim mainMenuCommandLink3 As ActiproSoftware.UIStudio.Bar.BarCommandLink = New ActiproSoftware.UIStudio.Bar.BarCommandLink(mainMenuWindowsBarPopupButtonCommand)
        Dim mainMenuCommandLink4 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(addOnsNavigatorBarButtonCommand)
        Dim mainMenuCommandLink5 As ActiproSoftware.UIStudio.Bar.BarCommandLink = New ActiproSoftware.UIStudio.Bar.BarCommandLink(mainMenuHelpBarPopupButtonCommand)
        Dim mainMenuCommandLink6 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(mainMenuAboutBarButtonCommand)
        mainMenuToolBar.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {mainMenuCommandLink1, mainMenuCommandLink2, mainMenuCommandLink3, mainMenuCommandLink4, mainMenuCommandLink5, mainMenuCommandLink6})
        '
        'popupRecentListPopupMenu
        '
        Dim popupRecentListCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupRecentListSecurityDetailsBarButtonCommand)
        Dim popupRecentListCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupRecentListRemovefromThisListBarButtonCommand)
        popupRecentListCommandLink2.BeginAGroup = True
        Dim popupRecentListCommandLink3 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupRecentListRemoveAllSecuritiesandClearthisListBarButtonCommand)
        popupRecentListPopupMenu.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {popupRecentListCommandLink1, popupRecentListCommandLink2, popupRecentListCommandLink3})
        Me.BarManager1.PopupMenus.Add(popupRecentListPopupMenu)
        '
        'popupMyFavoritesPopupMenu
        '
        Dim popupMyFavoritesCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupMyFavoritesSecurityDetailsBarButtonCommand)
        Dim popupMyFavoritesCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupMyFavoritesRemoveSelectedSecurityfromThisListBarButtonCommand)
        popupMyFavoritesCommandLink2.BeginAGroup = True
        Dim popupMyFavoritesCommandLink3 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupMyFavoritesRemoveAllSecuritiesandClearthisListBarButtonCommand)
        popupMyFavoritesPopupMenu.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {popupMyFavoritesCommandLink1, popupMyFavoritesCommandLink2, popupMyFavoritesCommandLink3})
        Me.BarManager1.PopupMenus.Add(popupMyFavoritesPopupMenu)
        '
        'popupTemplatePopupMenu
        '
        Dim popupTemplateCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupTemplateExportTemplateBarButtonCommand)
        Dim popupTemplateCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupTemplateImportTemplateBarButtonCommand)
        Dim popupTemplateCommandLink3 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupTemplateRemoveSelectedTemplatefromThisListBarButtonCommand)
        popupTemplateCommandLink3.BeginAGroup = True
        popupTemplatePopupMenu.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {popupTemplateCommandLink1, popupTemplateCommandLink2, popupTemplateCommandLink3})
        Me.BarManager1.PopupMenus.Add(popupTemplatePopupMenu)
        '
        'groupsPopupMenu
        '
        Dim groupsCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(groupsOpenGroupBarButtonCommand)
        Dim groupsCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(groupsNewBarButtonCommand)
        groupsCommandLink2.BeginAGroup = True
        Dim groupsCommandLink3 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(groupsEditBarButtonCommand)
        Dim groupsCommandLink4 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(groupsDeleteBarButtonCommand)
        Dim groupsCommandLink5 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(groupsScannerBarButtonCommand)
        groupsCommandLink5.BeginAGroup = True
        groupsPopupMenu.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {groupsCommandLink1, groupsCommandLink2, groupsCommandLink3, groupsCommandLink4, groupsCommandLink5})
        Me.BarManager1.PopupMenus.Add(groupsPopupMenu)
        Me.BarManager1.ToolBars.AddRange(New ActiproSoftware.UIStudio.Bar.ToolBar() {mainMenuToolBar, Me.tbRecentSecurities, Me.tbMyFavorite, Me.tbChartTemplate, Me.ToolBar1})
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.EditMenu, Me.ViewMenu, Me.InsertMenu, Me.ToolStripDropDownButton6, Me.ToolsMenu, Me.WindowsMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1016, 24)
        Me.MenuStrip.TabIndex = 0
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator3, Me.RecentSecuritiesToolStripMenuItem, Me.ClearRecentSecuritiesListToolStripMenuItem, Me.ToolStripMenuItem30, Me.OpenPreviousSecurityToolStripMenuItem, Me.OpenNextSecurityToolStripMenuItem, Me.ToolStripMenuItem41, Me.SecurityDataToolStripMenuItem, Me.NoToolStripMenuItem, Me.ToolStripMenuItem34, Me.SecurityOpenOptionsToolStripMenuItem, Me.ToolStripSeparator4, Me.SaveToolStripMenuItem, Me.PrintToolStripMenuItem, Me.ToolStripSeparator5, Me.ExitToolStripMenuItem})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Text = "&File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Text = "&Open Security..."
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Text = "&Search Security..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'RecentSecuritiesToolStripMenuItem
        '
        Me.RecentSecuritiesToolStripMenuItem.Name = "RecentSecuritiesToolStripMenuItem"
        Me.RecentSecuritiesToolStripMenuItem.Text = "&Recent Securities"
        '
        'ClearRecentSecuritiesListToolStripMenuItem
        '
        Me.ClearRecentSecuritiesListToolStripMenuItem.Name = "ClearRecentSecuritiesListToolStripMenuItem"
        Me.ClearRecentSecuritiesListToolStripMenuItem.Text = "&Clear Recent Securities List"
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        '
        'OpenPreviousSecurityToolStripMenuItem
        '
        Me.OpenPreviousSecurityToolStripMenuItem.Enabled = False
        Me.OpenPreviousSecurityToolStripMenuItem.Name = "OpenPreviousSecurityToolStripMenuItem"
        Me.OpenPreviousSecurityToolStripMenuItem.Text = "Open &Previous Security"
        '
        'OpenNextSecurityToolStripMenuItem
        '
        Me.OpenNextSecurityToolStripMenuItem.Enabled = False
        Me.OpenNextSecurityToolStripMenuItem.Name = "OpenNextSecurityToolStripMenuItem"
        Me.OpenNextSecurityToolStripMenuItem.Text = "Open &Next Security"
        '
        'ToolStripMenuItem41
        '
        Me.ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        '
        'SecurityDataToolStripMenuItem
        '
        Me.SecurityDataToolStripMenuItem.Enabled = False
        Me.SecurityDataToolStripMenuItem.Name = "SecurityDataToolStripMenuItem"
        Me.SecurityDataToolStripMenuItem.Text = "Security &Data..."
        '
        'NoToolStripMenuItem
        '
        Me.NoToolStripMenuItem.Enabled = False
        Me.NoToolStripMenuItem.Name = "NoToolStripMenuItem"
        Me.NoToolStripMenuItem.Text = "No&tes..."
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        '
        'SecurityOpenOptionsToolStripMenuItem
        '
        Me.SecurityOpenOptionsToolStripMenuItem.Name = "SecurityOpenOptionsToolStripMenuItem"
        Me.SecurityOpenOptionsToolStripMenuItem.Text = "Security Open O&ptions..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Visible = False
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Visible = False
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Visible = False
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Text = "&Print"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripSeparator6, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator7, Me.SelectAllToolStripMenuItem})
        Me.EditMenu.Visible = False
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Text = "&Edit"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.Text = "&Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.Text = "&Redo"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Text = "Cu&t"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Text = "&Paste"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton5, Me.ToolStripDropDownButton4, Me.ToolStripMenuItem32, Me.ScaleToolStripMenuItem, Me.ToolStripMenuItem20, Me.ToolStripMenuItem24, Me.ZoomToolStripMenuItem, Me.CrossHairToolStripMenuItem, Me.ToolStripMenuItem27, Me.DataWindow, Me.ToolStripMenuItem23, Me.ToolStripMenuItem31, Me.ResetToDefauToolStripMenuItem, Me.ColourSettingsToolStripMenuItem, Me.ToolStripMenuItem35, Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem18, Me.ToolStripMenuItem28, Me.ToolStripMenuItem29, Me.ToolStripMenuItem14, Me.ToolStripMenuItem33})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Text = "&View"
        '
        'ToolStripDropDownButton5
        '
        Me.ToolStripDropDownButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCandle, Me.mnuBarOHLC, Me.mnuBarHLC, Me.mnuLine, Me.ToolStripMenuItem25, Me.mnuCandleVolume, Me.mnuEquivolume, Me.mnuEquivolumeShadow, Me.ToolStripSeparator18, Me.mnuKagi, Me.mnuPointAndFigure, Me.mnuRenko, Me.mnuThreeLineBreak})
        Me.ToolStripDropDownButton5.Enabled = False
        Me.ToolStripDropDownButton5.Name = "ToolStripDropDownButton5"
        Me.ToolStripDropDownButton5.Text = "Chart &Type"
        '
        'mnuCandle
        '
        Me.mnuCandle.Name = "mnuCandle"
        Me.mnuCandle.Text = "Candle"
        '
        'mnuBarOHLC
        '
        Me.mnuBarOHLC.Name = "mnuBarOHLC"
        Me.mnuBarOHLC.Text = "Bar (OHLC)"
        '
        'mnuBarHLC
        '
        Me.mnuBarHLC.Name = "mnuBarHLC"
        Me.mnuBarHLC.Text = "Bar (HLC)"
        '
        'mnuLine
        '
        Me.mnuLine.Name = "mnuLine"
        Me.mnuLine.Text = "Line"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        '
        'mnuCandleVolume
        '
        Me.mnuCandleVolume.Name = "mnuCandleVolume"
        Me.mnuCandleVolume.Text = "Candle Volume"
        '
        'mnuEquivolume
        '
        Me.mnuEquivolume.Name = "mnuEquivolume"
        Me.mnuEquivolume.Text = "Equivolume"
        '
        'mnuEquivolumeShadow
        '
        Me.mnuEquivolumeShadow.Name = "mnuEquivolumeShadow"
        Me.mnuEquivolumeShadow.Text = "Equivolume Shadow"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        '
        'mnuKagi
        '
        Me.mnuKagi.Name = "mnuKagi"
        Me.mnuKagi.Text = "Kagi"
        '
        'mnuPointAndFigure
        '
        Me.mnuPointAndFigure.Name = "mnuPointAndFigure"
        Me.mnuPointAndFigure.Text = "Point && Figure"
        '
        'mnuRenko
        '
        Me.mnuRenko.Name = "mnuRenko"
        Me.mnuRenko.Text = "Renko"
        '
        'mnuThreeLineBreak
        '
        Me.mnuThreeLineBreak.Name = "mnuThreeLineBreak"
        Me.mnuThreeLineBreak.Text = "Three Line Break"
        '
        'ToolStripDropDownButton4
        '
        Me.ToolStripDropDownButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDaily, Me.mnuWeekly, Me.mnuMonthly, Me.mnuQuarterly, Me.mnuYearly})
        Me.ToolStripDropDownButton4.Enabled = False
        Me.ToolStripDropDownButton4.Name = "ToolStripDropDownButton4"
        Me.ToolStripDropDownButton4.Text = "&Periodicity"
        '
        'mnuDaily
        '
        Me.mnuDaily.Name = "mnuDaily"
        Me.mnuDaily.Text = "Daily"
        '
        'mnuWeekly
        '
        Me.mnuWeekly.Name = "mnuWeekly"
        Me.mnuWeekly.Text = "Weekly"
        '
        'mnuMonthly
        '
        Me.mnuMonthly.Name = "mnuMonthly"
        Me.mnuMonthly.Text = "Monthly"
        '
        'mnuQuarterly
        '
        Me.mnuQuarterly.Name = "mnuQuarterly"
        Me.mnuQuarterly.Text = "Quarterly"
        '
        'mnuYearly
        '
        Me.mnuYearly.Name = "mnuYearly"
        Me.mnuYearly.Text = "Yearly"
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        '
        'ScaleToolStripMenuItem
        '
        Me.ScaleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlignRightToolStripMenuItem, Me.AlignLeftToolStripMenuItem, Me.ToolStripMenuItem13, Me.ScaleTypeToolStripMenuItem})
        Me.ScaleToolStripMenuItem.Enabled = False
        Me.ScaleToolStripMenuItem.Name = "ScaleToolStripMenuItem"
        Me.ScaleToolStripMenuItem.Text = "&Scale"
        '
        'AlignRightToolStripMenuItem
        '
        Me.AlignRightToolStripMenuItem.Name = "AlignRightToolStripMenuItem"
        Me.AlignRightToolStripMenuItem.Text = "Align &Right"
        '
        'AlignLeftToolStripMenuItem
        '
        Me.AlignLeftToolStripMenuItem.Name = "AlignLeftToolStripMenuItem"
        Me.AlignLeftToolStripMenuItem.Text = "Align &Left"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        '
        'ScaleTypeToolStripMenuItem
        '
        Me.ScaleTypeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SemiLogToolStripMenuItem, Me.LinearToolStripMenuItem})
        Me.ScaleTypeToolStripMenuItem.Name = "ScaleTypeToolStripMenuItem"
        Me.ScaleTypeToolStripMenuItem.Text = "Scale &Type"
        '
        'SemiLogToolStripMenuItem
        '
        Me.SemiLogToolStripMenuItem.Name = "SemiLogToolStripMenuItem"
        Me.SemiLogToolStripMenuItem.Text = "&Semi-Log"
        '
        'LinearToolStripMenuItem
        '
        Me.LinearToolStripMenuItem.Name = "LinearToolStripMenuItem"
        Me.LinearToolStripMenuItem.Text = "&Linear"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowXGridToolStripMenuItem, Me.ShowYGridToolStripMenuItem})
        Me.ToolStripMenuItem20.Enabled = False
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Text = "&Grid"
        '
        'ShowXGridToolStripMenuItem
        '
        Me.ShowXGridToolStripMenuItem.Name = "ShowXGridToolStripMenuItem"
        Me.ShowXGridToolStripMenuItem.Text = "Show &X Grid"
        '
        'ShowYGridToolStripMenuItem
        '
        Me.ShowYGridToolStripMenuItem.Name = "ShowYGridToolStripMenuItem"
        Me.ShowYGridToolStripMenuItem.Text = "Show &Y Grid"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        '
        'ZoomToolStripMenuItem
        '
        Me.ZoomToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomInToolStripMenuItem, Me.ZoomOutToolStripMenuItem, Me.ToolStripMenuItem17, Me.ZoomBoxToolStripMenuItem, Me.ZoomResetToolStripMenuItem})
        Me.ZoomToolStripMenuItem.Enabled = False
        Me.ZoomToolStripMenuItem.Name = "ZoomToolStripMenuItem"
        Me.ZoomToolStripMenuItem.Text = "&Zoom"
        '
        'ZoomInToolStripMenuItem
        '
        Me.ZoomInToolStripMenuItem.Name = "ZoomInToolStripMenuItem"
        Me.ZoomInToolStripMenuItem.Text = "Zoom &In"
        '
        'ZoomOutToolStripMenuItem
        '
        Me.ZoomOutToolStripMenuItem.Name = "ZoomOutToolStripMenuItem"
        Me.ZoomOutToolStripMenuItem.Text = "Zoom &Out"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        '
        'ZoomBoxToolStripMenuItem
        '
        Me.ZoomBoxToolStripMenuItem.Name = "ZoomBoxToolStripMenuItem"
        Me.ZoomBoxToolStripMenuItem.Text = "Zoom &Box"
        '
        'ZoomResetToolStripMenuItem
        '
        Me.ZoomResetToolStripMenuItem.Name = "ZoomResetToolStripMenuItem"
        Me.ZoomResetToolStripMenuItem.Text = "Zoom &Reset"
        '
        'CrossHairToolStripMenuItem
        '
        Me.CrossHairToolStripMenuItem.Enabled = False
        Me.CrossHairToolStripMenuItem.Name = "CrossHairToolStripMenuItem"
        Me.CrossHairToolStripMenuItem.Text = "&Cross Hair"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        '
        'DataWindow
        '
        Me.DataWindow.Enabled = False
        Me.DataWindow.Name = "DataWindow"
        Me.DataWindow.Text = "&Data Window"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Text = "&Magnifier"
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        '
        'ResetToDefauToolStripMenuItem
        '
        Me.ResetToDefauToolStripMenuItem.Enabled = False
        Me.ResetToDefauToolStripMenuItem.Name = "ResetToDefauToolStripMenuItem"
        Me.ResetToDefauToolStripMenuItem.Text = "&Reset to Default View"
        '
        'ColourSettingsToolStripMenuItem
        '
        Me.ColourSettingsToolStripMenuItem.Name = "ColourSettingsToolStripMenuItem"
        Me.ColourSettingsToolStripMenuItem.Text = "C&olour Settings..."
        '
        'ToolStripMenuItem35
        '
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Text = "&Toolbar"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Text = "Status &Bar"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Visible = False
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Visible = False
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Visible = False
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Visible = False
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Visible = False
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Visible = False
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        '
        'ToolStripMenuItem33
        '
        Me.ToolStripMenuItem33.Visible = False
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        '
        'InsertMenu
        '
        Me.InsertMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TrendLineToolStripMenuItem, Me.HorizontalLineToolStripMenuItem, Me.VerticalLineToolStripMenuItem, Me.TextToolStripMenuItem, Me.ToolStripMenuItem12, Me.ToolStripDropDownButton3, Me.ToolStripSeparator12, Me.SymbolToolStripMenuItem, Me.ToolStripMenuItem15, Me.ClearAllDrawingsToolStripMenuItem})
        Me.InsertMenu.Enabled = False
        Me.InsertMenu.Name = "InsertMenu"
        Me.InsertMenu.Text = "&Insert"
        '
        'TrendLineToolStripMenuItem
        '
        Me.TrendLineToolStripMenuItem.Name = "TrendLineToolStripMenuItem"
        Me.TrendLineToolStripMenuItem.Text = "&Trend Line"
        '
        'HorizontalLineToolStripMenuItem
        '
        Me.HorizontalLineToolStripMenuItem.Name = "HorizontalLineToolStripMenuItem"
        Me.HorizontalLineToolStripMenuItem.Text = "&Horizontal Line"
        '
        'VerticalLineToolStripMenuItem
        '
        Me.VerticalLineToolStripMenuItem.Name = "VerticalLineToolStripMenuItem"
        Me.VerticalLineToolStripMenuItem.Text = "&Vertical Line"
        '
        'TextToolStripMenuItem
        '
        Me.TextToolStripMenuItem.Name = "TextToolStripMenuItem"
        Me.TextToolStripMenuItem.Text = "Te&xt"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEllipse, Me.mnuRectangle, Me.mnuSolidRectangle, Me.ToolStripSeparator13, Me.mnuFibonacciRetracement, Me.mnuFibonacciArc, Me.mnuFibonacciFan, Me.mnuFibonacciTimeZone, Me.ToolStripSeparator14, Me.mnuGannFan, Me.mnuSpeedLines, Me.ToolStripSeparator15, Me.mnuTironeLevels, Me.mnuQuadrantLines, Me.ToolStripSeparator16, Me.mnuRaffRegressionChannels, Me.mnuStandardErrorChannels})
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Text = "&Drawing Tools"
        '
        'mnuEllipse
        '
        Me.mnuEllipse.Name = "mnuEllipse"
        Me.mnuEllipse.Text = "Ellipse"
        '
        'mnuRectangle
        '
        Me.mnuRectangle.Name = "mnuRectangle"
        Me.mnuRectangle.Text = "Rectangle"
        '
        'mnuSolidRectangle
        '
        Me.mnuSolidRectangle.Name = "mnuSolidRectangle"
        Me.mnuSolidRectangle.Text = "Solid Rectangle"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'mnuFibonacciRetracement
        '
        Me.mnuFibonacciRetracement.Name = "mnuFibonacciRetracement"
        Me.mnuFibonacciRetracement.Text = "Fibonacci Retracement"
        '
        'mnuFibonacciArc
        '
        Me.mnuFibonacciArc.Name = "mnuFibonacciArc"
        Me.mnuFibonacciArc.Text = "Fibonacci Arc"
        '
        'mnuFibonacciFan
        '
        Me.mnuFibonacciFan.Name = "mnuFibonacciFan"
        Me.mnuFibonacciFan.Text = "Fibonacci Fan"
        '
        'mnuFibonacciTimeZone
        '
        Me.mnuFibonacciTimeZone.Name = "mnuFibonacciTimeZone"
        Me.mnuFibonacciTimeZone.Text = "Fibonacci Time Zones"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'mnuGannFan
        '
        Me.mnuGannFan.Name = "mnuGannFan"
        Me.mnuGannFan.Text = "Gann Fan"
        '
        'mnuSpeedLines
        '
        Me.mnuSpeedLines.Name = "mnuSpeedLines"
        Me.mnuSpeedLines.Text = "Speed Lines"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'mnuTironeLevels
        '
        Me.mnuTironeLevels.Name = "mnuTironeLevels"
        Me.mnuTironeLevels.Text = "Tirone Levels"
        '
        'mnuQuadrantLines
        '
        Me.mnuQuadrantLines.Name = "mnuQuadrantLines"
        Me.mnuQuadrantLines.Text = "Quadrant Lines"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        '
        'mnuRaffRegressionChannels
        '
        Me.mnuRaffRegressionChannels.Name = "mnuRaffRegressionChannels"
        Me.mnuRaffRegressionChannels.Text = "Raff Regression Channel"
        '
        'mnuStandardErrorChannels
        '
        Me.mnuStandardErrorChannels.Name = "mnuStandardErrorChannels"
        Me.mnuStandardErrorChannels.Text = "Standard Error Channel"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'SymbolToolStripMenuItem
        '
        Me.SymbolToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuyToolStripMenuItem, Me.SellToolStripMenuItem, Me.ExitToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ExitLongToolStripMenuItem, Me.ExitShortToolStripMenuItem, Me.SignlToolStripMenuItem, Me.ToolStripMenuItem19, Me.AdditionalSymbolsToolStripMenuItem})
        Me.SymbolToolStripMenuItem.Name = "SymbolToolStripMenuItem"
        Me.SymbolToolStripMenuItem.Text = "&Symbol"
        '
        'BuyToolStripMenuItem
        '
        Me.BuyToolStripMenuItem.Name = "BuyToolStripMenuItem"
        Me.BuyToolStripMenuItem.Text = "&Buy"
        '
        'SellToolStripMenuItem
        '
        Me.SellToolStripMenuItem.Name = "SellToolStripMenuItem"
        Me.SellToolStripMenuItem.Text = "&Sell"
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Text = "&Exit"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'ExitLongToolStripMenuItem
        '
        Me.ExitLongToolStripMenuItem.Name = "ExitLongToolStripMenuItem"
        Me.ExitLongToolStripMenuItem.Text = "Exit &Long"
        '
        'ExitShortToolStripMenuItem
        '
        Me.ExitShortToolStripMenuItem.Name = "ExitShortToolStripMenuItem"
        Me.ExitShortToolStripMenuItem.Text = "Exit S&hort"
        '
        'SignlToolStripMenuItem
        '
        Me.SignlToolStripMenuItem.Name = "SignlToolStripMenuItem"
        Me.SignlToolStripMenuItem.Text = "Si&gnal"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Visible = False
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        '
        'AdditionalSymbolsToolStripMenuItem
        '
        Me.AdditionalSymbolsToolStripMenuItem.Visible = False
        Me.AdditionalSymbolsToolStripMenuItem.Name = "AdditionalSymbolsToolStripMenuItem"
        Me.AdditionalSymbolsToolStripMenuItem.Text = "&Additional Symbols..."
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        '
        'ClearAllDrawingsToolStripMenuItem
        '
        Me.ClearAllDrawingsToolStripMenuItem.Name = "ClearAllDrawingsToolStripMenuItem"
        Me.ClearAllDrawingsToolStripMenuItem.Text = "&Clear All Drawings"
        '
        'ToolStripDropDownButton6
        '
        Me.ToolStripDropDownButton6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem22, Me.ToolStripSeparator19, Me.ToolStripMenuItem26})
        Me.ToolStripDropDownButton6.Enabled = False
        Me.ToolStripDropDownButton6.Name = "ToolStripDropDownButton6"
        Me.ToolStripDropDownButton6.Text = "In&dicators"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Text = "&Add Indicator..."
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Text = "&Remove Indicator..."
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PortfolioToolStripMenuItem, Me.TradeSimulatorToolStripMenuItem, Me.ToolStripMenuItem36, Me.MetaDataToolStripMenuItem, Me.MessagesFromELDELINSecuritiesToolStripMenuItem, Me.ToolStripMenuItem40, Me.MigrateToolStripMenuItem, Me.OptionsToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Text = "&Tools"
        '
        'PortfolioToolStripMenuItem
        '
        Me.PortfolioToolStripMenuItem.Name = "PortfolioToolStripMenuItem"
        Me.PortfolioToolStripMenuItem.Text = "&Portfolio..."
        '
        'TradeSimulatorToolStripMenuItem
        '
        Me.TradeSimulatorToolStripMenuItem.Name = "TradeSimulatorToolStripMenuItem"
        Me.TradeSimulatorToolStripMenuItem.Text = "&Trade-Simulator..."
        '
        'ToolStripMenuItem36
        '
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        '
        'MetaDataToolStripMenuItem
        '
        Me.MetaDataToolStripMenuItem.Name = "MetaDataToolStripMenuItem"
        Me.MetaDataToolStripMenuItem.Text = "&Meta-Data"
        '
        'MessagesFromELDELINSecuritiesToolStripMenuItem
        '
        Me.MessagesFromELDELINSecuritiesToolStripMenuItem.Name = "MessagesFromELDELINSecuritiesToolStripMenuItem"
        Me.MessagesFromELDELINSecuritiesToolStripMenuItem.Text = "M&essages from ELDELIN Securities..."
        '
        'ToolStripMenuItem40
        '
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        '
        'MigrateToolStripMenuItem
        '
        Me.MigrateToolStripMenuItem.Name = "MigrateToolStripMenuItem"
        Me.MigrateToolStripMenuItem.Text = "Mi&grate Old File..."
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Visible = False
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Text = "&Options..."
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ToolStripSeparator21, Me.DummyWindowsToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Text = "&Windows"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Text = "&Cascade"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Text = "Tile &Vertical"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Text = "Tile &Horizontal"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Text = "&Arrange Icons"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Text = "C&lose All"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Visible = False
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        '
        'DummyWindowsToolStripMenuItem
        '
        Me.DummyWindowsToolStripMenuItem.Visible = False
        Me.DummyWindowsToolStripMenuItem.Name = "DummyWindowsToolStripMenuItem"
        Me.DummyWindowsToolStripMenuItem.Text = "Windows"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem1, Me.ToolStripSeparator11, Me.RegistrationToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Visible = False
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Visible = False
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Text = "&Index"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Visible = False
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Text = "&About VelriVia..."
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Visible = False
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'RegistrationToolStripMenuItem
        '
        Me.RegistrationToolStripMenuItem.Visible = False
        Me.RegistrationToolStripMenuItem.Name = "RegistrationToolStripMenuItem"
        Me.RegistrationToolStripMenuItem.Text = "&Registration..."
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Visible = False
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripButton, Me.SaveToolStripButton, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.ToolStripSeparator2, Me.ToolStripSeparator1, Me.PreviousSecurityToolStripButton, Me.NextSecurityToolStripButton, Me.ToolStripSeparator25, Me.CHARTTYPE, Me.PERIODICITY, Me.ToolStripSeparator10, Me.ZOOMIN, Me.ZOOMOUT, Me.ZOOMBOX, Me.ZOOMALL, Me.ToolStripSeparator9, Me.CROSSHAIR, Me.ToolStripSeparator17, Me.TRENDLINE, Me.HorizontalLine, Me.VerticalLine, Me.InsertText, Me.ToolStripDropDownButton1, Me.ToolStripDropDownButton2, Me.ToolStripMenuItem3, Me.ToolStripButton1, Me.ToolStripSeparator20, Me.ViewData, Me.Notes, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSeparator22, Me.ToolStripButtonCompanyInfo, Me.ToolStripSeparator23, Me.ToolStripButtonMessenger, Me.ToolStripButton4, Me.ToolStripSeparator24, Me.ToolStripButton5})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip.Location = New System.Drawing.Point(0, 49)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1016, 25)
        Me.ToolStrip.TabIndex = 1
        Me.ToolStrip.Text = "ToolStrip"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.OpenToolStripButton.ToolTipText = "Open Security"
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Text = "Open"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SaveToolStripButton.Visible = False
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Text = "Save"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PrintToolStripButton.Visible = False
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Text = "Print"
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PrintPreviewToolStripButton.Visible = False
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Text = "Print Preview"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Visible = False
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'PreviousSecurityToolStripButton
        '
        Me.PreviousSecurityToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PreviousSecurityToolStripButton.ToolTipText = "Previous Security (P)"
        Me.PreviousSecurityToolStripButton.Enabled = False
        Me.PreviousSecurityToolStripButton.Name = "PreviousSecurityToolStripButton"
        Me.PreviousSecurityToolStripButton.Text = "Previous"
        '
        'NextSecurityToolStripButton
        '
        Me.NextSecurityToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.NextSecurityToolStripButton.ToolTipText = "Next Security (N)"
        Me.NextSecurityToolStripButton.Enabled = False
        Me.NextSecurityToolStripButton.Name = "NextSecurityToolStripButton"
        Me.NextSecurityToolStripButton.Text = "Next"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        '
        'CHARTTYPE
        '
        Me.CHARTTYPE.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CandleToolStripMenuItem, Me.BarOHLCToolStripMenuItem, Me.BarHLCToolStripMenuItem, Me.LineToolStripMenuItem, Me.ToolStripMenuItem1, Me.CandleVolumeToolStripMenuItem, Me.EquivolumeToolStripMenuItem, Me.EquivolumeShadowToolStripMenuItem, Me.ToolStripMenuItem16, Me.KagiToolStripMenuItem, Me.PointFigureToolStripMenuItem, Me.RenkoToolStripMenuItem, Me.ThreeLineBreakToolStripMenuItem})
        Me.CHARTTYPE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CHARTTYPE.ToolTipText = "Chart Type"
        Me.CHARTTYPE.Enabled = False
        Me.CHARTTYPE.Name = "CHARTTYPE"
        Me.CHARTTYPE.Text = "Chart Type"
        '
        'CandleToolStripMenuItem
        '
        Me.CandleToolStripMenuItem.Name = "CandleToolStripMenuItem"
        Me.CandleToolStripMenuItem.Text = "Candle"
        '
        'BarOHLCToolStripMenuItem
        '
        Me.BarOHLCToolStripMenuItem.Name = "BarOHLCToolStripMenuItem"
        Me.BarOHLCToolStripMenuItem.Text = "Bar (OHLC)"
        '
        'BarHLCToolStripMenuItem
        '
        Me.BarHLCToolStripMenuItem.Name = "BarHLCToolStripMenuItem"
        Me.BarHLCToolStripMenuItem.Text = "Bar (HLC)"
        '
        'LineToolStripMenuItem
        '
        Me.LineToolStripMenuItem.Name = "LineToolStripMenuItem"
        Me.LineToolStripMenuItem.Text = "Line"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'CandleVolumeToolStripMenuItem
        '
        Me.CandleVolumeToolStripMenuItem.Name = "CandleVolumeToolStripMenuItem"
        Me.CandleVolumeToolStripMenuItem.Text = "Candle Volume"
        '
        'EquivolumeToolStripMenuItem
        '
        Me.EquivolumeToolStripMenuItem.Name = "EquivolumeToolStripMenuItem"
        Me.EquivolumeToolStripMenuItem.Text = "Equivolume"
        '
        'EquivolumeShadowToolStripMenuItem
        '
        Me.EquivolumeShadowToolStripMenuItem.Name = "EquivolumeShadowToolStripMenuItem"
        Me.EquivolumeShadowToolStripMenuItem.Text = "Equivolume Shadow"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        '
        'KagiToolStripMenuItem
        '
        Me.KagiToolStripMenuItem.Name = "KagiToolStripMenuItem"
        Me.KagiToolStripMenuItem.Text = "Kagi"
        '
        'PointFigureToolStripMenuItem
        '
        Me.PointFigureToolStripMenuItem.Name = "PointFigureToolStripMenuItem"
        Me.PointFigureToolStripMenuItem.Text = "Point && Figure"
        '
        'RenkoToolStripMenuItem
        '
        Me.RenkoToolStripMenuItem.Name = "RenkoToolStripMenuItem"
        Me.RenkoToolStripMenuItem.Text = "Renko"
        '
        'ThreeLineBreakToolStripMenuItem
        '
        Me.ThreeLineBreakToolStripMenuItem.Name = "ThreeLineBreakToolStripMenuItem"
        Me.ThreeLineBreakToolStripMenuItem.Text = "Three Line Break"
        '
        'PERIODICITY
        '
        Me.PERIODICITY.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DailyToolStripMenuItem, Me.WeeklyToolStripMenuItem, Me.MonthlyToolStripMenuItem, Me.QuarterlyToolStripMenuItem, Me.YearlyToolStripMenuItem})
        Me.PERIODICITY.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PERIODICITY.ToolTipText = "Periodicity"
        Me.PERIODICITY.Enabled = False
        Me.PERIODICITY.Name = "PERIODICITY"
        Me.PERIODICITY.Text = "Periodicity"
        '
        'DailyToolStripMenuItem
        '
        Me.DailyToolStripMenuItem.Name = "DailyToolStripMenuItem"
        Me.DailyToolStripMenuItem.Text = "Daily"
        '
        'WeeklyToolStripMenuItem
        '
        Me.WeeklyToolStripMenuItem.Name = "WeeklyToolStripMenuItem"
        Me.WeeklyToolStripMenuItem.Text = "Weekly"
        '
        'MonthlyToolStripMenuItem
        '
        Me.MonthlyToolStripMenuItem.Name = "MonthlyToolStripMenuItem"
        Me.MonthlyToolStripMenuItem.Text = "Monthly"
        '
        'QuarterlyToolStripMenuItem
        '
        Me.QuarterlyToolStripMenuItem.Name = "QuarterlyToolStripMenuItem"
        Me.QuarterlyToolStripMenuItem.Text = "Quarterly"
        '
        'YearlyToolStripMenuItem
        '
        Me.YearlyToolStripMenuItem.Name = "YearlyToolStripMenuItem"
        Me.YearlyToolStripMenuItem.Text = "Yearly"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'ZOOMIN
        '
        Me.ZOOMIN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ZOOMIN.ToolTipText = "Zoom In (+)"
        Me.ZOOMIN.Enabled = False
        Me.ZOOMIN.Name = "ZOOMIN"
        Me.ZOOMIN.Text = "Zoom In"
        '
        'ZOOMOUT
        '
        Me.ZOOMOUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ZOOMOUT.ToolTipText = "Zoom Out (-)"
        Me.ZOOMOUT.Enabled = False
        Me.ZOOMOUT.Name = "ZOOMOUT"
        Me.ZOOMOUT.Text = "Zoom Out"
        '
        'ZOOMBOX
        '
        Me.ZOOMBOX.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ZOOMBOX.ToolTipText = "Zoom Box: drag across the chart"
        Me.ZOOMBOX.Enabled = False
        Me.ZOOMBOX.Name = "ZOOMBOX"
        Me.ZOOMBOX.Text = "Zoom Box"
        '
        'ZOOMALL
        '
        Me.ZOOMALL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ZOOMALL.ToolTipText = "Zoom All"
        Me.ZOOMALL.Enabled = False
        Me.ZOOMALL.Name = "ZOOMALL"
        Me.ZOOMALL.Text = "Zoom All"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'CROSSHAIR
        '
        Me.CROSSHAIR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CROSSHAIR.ToolTipText = "Cross Hair"
        Me.CROSSHAIR.Enabled = False
        Me.CROSSHAIR.Name = "CROSSHAIR"
        Me.CROSSHAIR.Text = "Cross Hair"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'TRENDLINE
        '
        Me.TRENDLINE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TRENDLINE.ToolTipText = "Trend Line"
        Me.TRENDLINE.Enabled = False
        Me.TRENDLINE.Name = "TRENDLINE"
        Me.TRENDLINE.Text = "Trend Line"
        '
        'HorizontalLine
        '
        Me.HorizontalLine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.HorizontalLine.ToolTipText = "Horizontal Line"
        Me.HorizontalLine.Enabled = False
        Me.HorizontalLine.Name = "HorizontalLine"
        Me.HorizontalLine.Text = "Horizontal Line"
        '
        'VerticalLine
        '
        Me.VerticalLine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.VerticalLine.ToolTipText = "Vertical Line"
        Me.VerticalLine.Enabled = False
        Me.VerticalLine.Name = "VerticalLine"
        Me.VerticalLine.Text = "Vertical Line"
        '
        'InsertText
        '
        Me.InsertText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.InsertText.ToolTipText = "Insert Text"
        Me.InsertText.Enabled = False
        Me.InsertText.Name = "InsertText"
        Me.InsertText.Text = "Text"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EllipseToolStripMenuItem, Me.RectangleToolStripMenuItem, Me.SolidRectangleToolStripMenuItem, Me.ToolStripMenuItem4, Me.FibonacciRetracementToolStripMenuItem, Me.FibonacciArcToolStripMenuItem, Me.FibonacciFanToolStripMenuItem, Me.FibonacciTimeZonesToolStripMenuItem, Me.ToolStripMenuItem5, Me.GannFanToolStripMenuItem, Me.SpeedLinesToolStripMenuItem, Me.ToolStripMenuItem6, Me.TironeLevelsToolStripMenuItem, Me.QuadrantLinesToolStripMenuItem, Me.ToolStripMenuItem7, Me.RaffRegressionToolStripMenuItem, Me.ErrorChannelsToolStripMenuItem})
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.ToolTipText = "Drawing Tools"
        Me.ToolStripDropDownButton1.Enabled = False
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Text = "Drawing Tools"
        '
        'EllipseToolStripMenuItem
        '
        Me.EllipseToolStripMenuItem.Name = "EllipseToolStripMenuItem"
        Me.EllipseToolStripMenuItem.Text = "Ellipse"
        '
        'RectangleToolStripMenuItem
        '
        Me.RectangleToolStripMenuItem.Name = "RectangleToolStripMenuItem"
        Me.RectangleToolStripMenuItem.Text = "Rectangle"
        '
        'SolidRectangleToolStripMenuItem
        '
        Me.SolidRectangleToolStripMenuItem.Name = "SolidRectangleToolStripMenuItem"
        Me.SolidRectangleToolStripMenuItem.Text = "Solid Rectangle"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        '
        'FibonacciRetracementToolStripMenuItem
        '
        Me.FibonacciRetracementToolStripMenuItem.Name = "FibonacciRetracementToolStripMenuItem"
        Me.FibonacciRetracementToolStripMenuItem.Text = "Fibonacci Retracement"
        '
        'FibonacciArcToolStripMenuItem
        '
        Me.FibonacciArcToolStripMenuItem.Name = "FibonacciArcToolStripMenuItem"
        Me.FibonacciArcToolStripMenuItem.Text = "Fibonacci Arc"
        '
        'FibonacciFanToolStripMenuItem
        '
        Me.FibonacciFanToolStripMenuItem.Name = "FibonacciFanToolStripMenuItem"
        Me.FibonacciFanToolStripMenuItem.Text = "Fibonacci Fan"
        '
        'FibonacciTimeZonesToolStripMenuItem
        '
        Me.FibonacciTimeZonesToolStripMenuItem.Name = "FibonacciTimeZonesToolStripMenuItem"
        Me.FibonacciTimeZonesToolStripMenuItem.Text = "Fibonacci Time Zones"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        '
        'GannFanToolStripMenuItem
        '
        Me.GannFanToolStripMenuItem.Name = "GannFanToolStripMenuItem"
        Me.GannFanToolStripMenuItem.Text = "Gann Fan"
        '
        'SpeedLinesToolStripMenuItem
        '
        Me.SpeedLinesToolStripMenuItem.Name = "SpeedLinesToolStripMenuItem"
        Me.SpeedLinesToolStripMenuItem.Text = "Speed Lines"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        '
        'TironeLevelsToolStripMenuItem
        '
        Me.TironeLevelsToolStripMenuItem.Name = "TironeLevelsToolStripMenuItem"
        Me.TironeLevelsToolStripMenuItem.Text = "Tirone Levels"
        '
        'QuadrantLinesToolStripMenuItem
        '
        Me.QuadrantLinesToolStripMenuItem.Name = "QuadrantLinesToolStripMenuItem"
        Me.QuadrantLinesToolStripMenuItem.Text = "Quadrant Lines"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        '
        'RaffRegressionToolStripMenuItem
        '
        Me.RaffRegressionToolStripMenuItem.Name = "RaffRegressionToolStripMenuItem"
        Me.RaffRegressionToolStripMenuItem.Text = "Raff Regression Channel"
        '
        'ErrorChannelsToolStripMenuItem
        '
        Me.ErrorChannelsToolStripMenuItem.Name = "ErrorChannelsToolStripMenuItem"
        Me.ErrorChannelsToolStripMenuItem.Text = "Standard Error Channel"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BUYToolStripMenuItem1, Me.SELLToolStripMenuItem1, Me.EXITToolStripMenuItem2, Me.ToolStripMenuItem8, Me.EXITToolStripMenuItem3, Me.ExitShortToolStripMenuItem1, Me.ToolStripMenuItem9, Me.SignalToolStripMenuItem})
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton2.ToolTipText = "Signals"
        Me.ToolStripDropDownButton2.Enabled = False
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Text = "Signals"
        '
        'BUYToolStripMenuItem1
        '
        Me.BUYToolStripMenuItem1.Name = "BUYToolStripMenuItem1"
        Me.BUYToolStripMenuItem1.Text = "Buy"
        '
        'SELLToolStripMenuItem1
        '
        Me.SELLToolStripMenuItem1.Name = "SELLToolStripMenuItem1"
        Me.SELLToolStripMenuItem1.Text = "Sell"
        '
        'EXITToolStripMenuItem2
        '
        Me.EXITToolStripMenuItem2.Name = "EXITToolStripMenuItem2"
        Me.EXITToolStripMenuItem2.Text = "Exit"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        '
        'EXITToolStripMenuItem3
        '
        Me.EXITToolStripMenuItem3.Name = "EXITToolStripMenuItem3"
        Me.EXITToolStripMenuItem3.Text = "Exit Long"
        '
        'ExitShortToolStripMenuItem1
        '
        Me.ExitShortToolStripMenuItem1.Name = "ExitShortToolStripMenuItem1"
        Me.ExitShortToolStripMenuItem1.Text = "Exit Short"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        '
        'SignalToolStripMenuItem
        '
        Me.SignalToolStripMenuItem.Name = "SignalToolStripMenuItem"
        Me.SignalToolStripMenuItem.Text = "Signal"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddIndicatorToolStripMenuItem1, Me.ToolStripMenuItem21, Me.RemoveIndicatorToolStripMenuItem1})
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.ToolTipText = "Indicators"
        Me.ToolStripButton1.Enabled = False
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Indicators"
        '
        'AddIndicatorToolStripMenuItem1
        '
        Me.AddIndicatorToolStripMenuItem1.Name = "AddIndicatorToolStripMenuItem1"
        Me.AddIndicatorToolStripMenuItem1.Text = "Add Indicator..."
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        '
        'RemoveIndicatorToolStripMenuItem1
        '
        Me.RemoveIndicatorToolStripMenuItem1.Name = "RemoveIndicatorToolStripMenuItem1"
        Me.RemoveIndicatorToolStripMenuItem1.Text = "Remove Indicator..."
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        '
        'ViewData
        '
        Me.ViewData.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ViewData.ToolTipText = "Security Data"
        Me.ViewData.Enabled = False
        Me.ViewData.Name = "ViewData"
        Me.ViewData.Text = "Data"
        '
        'Notes
        '
        Me.Notes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Notes.ToolTipText = "Notes (T)"
        Me.Notes.Enabled = False
        Me.Notes.Name = "Notes"
        Me.Notes.Text = "Notes"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.ToolTipText = "Colour Settings"
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Colours"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        '
        'ToolStripButtonCompanyInfo
        '
        Me.ToolStripButtonCompanyInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LatestQuoteToolStripMenuItem, Me.ToolStripMenuItem37, Me.CompanyAddressToolStripMenuItem, Me.ShareholdingPatternToolStripMenuItem, Me.ToolStripMenuItem38, Me.BoardMeetingsToolStripMenuItem, Me.CorporateAnnouncementsToolStripMenuItem, Me.CorporateActionsToolStripMenuItem, Me.ToolStripMenuItem39, Me.FinancialResultsToolStripMenuItem, Me.AnnualReportsToolStripMenuItem, Me.ResultsComparisonToolStripMenuItem})
        Me.ToolStripButtonCompanyInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCompanyInfo.ToolTipText = "Company Information"
        Me.ToolStripButtonCompanyInfo.Enabled = False
        Me.ToolStripButtonCompanyInfo.Name = "ToolStripButtonCompanyInfo"
        Me.ToolStripButtonCompanyInfo.Text = "Company Info"
        '
        'LatestQuoteToolStripMenuItem
        '
        Me.LatestQuoteToolStripMenuItem.Name = "LatestQuoteToolStripMenuItem"
        Me.LatestQuoteToolStripMenuItem.Text = "Latest Quote"
        '
        'ToolStripMenuItem37
        '
        Me.ToolStripMenuItem37.Name = "ToolStripMenuItem37"
        '
        'CompanyAddressToolStripMenuItem
        '
        Me.CompanyAddressToolStripMenuItem.Name = "CompanyAddressToolStripMenuItem"
        Me.CompanyAddressToolStripMenuItem.Text = "Company Address"
        '
        'ShareholdingPatternToolStripMenuItem
        '
        Me.ShareholdingPatternToolStripMenuItem.Name = "ShareholdingPatternToolStripMenuItem"
        Me.ShareholdingPatternToolStripMenuItem.Text = "Shareholding Pattern"
        '
        'ToolStripMenuItem38
        '
        Me.ToolStripMenuItem38.Name = "ToolStripMenuItem38"
        '
        'BoardMeetingsToolStripMenuItem
        '
        Me.BoardMeetingsToolStripMenuItem.Name = "BoardMeetingsToolStripMenuItem"
        Me.BoardMeetingsToolStripMenuItem.Text = "Board Meetings"
        '
        'CorporateAnnouncementsToolStripMenuItem
        '
        Me.CorporateAnnouncementsToolStripMenuItem.Name = "CorporateAnnouncementsToolStripMenuItem"
        Me.CorporateAnnouncementsToolStripMenuItem.Text = "Corporate Announcements"
        '
        'CorporateActionsToolStripMenuItem
        '
        Me.CorporateActionsToolStripMenuItem.Name = "CorporateActionsToolStripMenuItem"
        Me.CorporateActionsToolStripMenuItem.Text = "Corporate Actions"
        '
        'ToolStripMenuItem39
        '
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        '
        'FinancialResultsToolStripMenuItem
        '
        Me.FinancialResultsToolStripMenuItem.Name = "FinancialResultsToolStripMenuItem"
        Me.FinancialResultsToolStripMenuItem.Text = "Financial Results"
        '
        'AnnualReportsToolStripMenuItem
        '
        Me.AnnualReportsToolStripMenuItem.Name = "AnnualReportsToolStripMenuItem"
        Me.AnnualReportsToolStripMenuItem.Text = "Annual Reports"
        '
        'ResultsComparisonToolStripMenuItem
        '
        Me.ResultsComparisonToolStripMenuItem.Name = "ResultsComparisonToolStripMenuItem"
        Me.ResultsComparisonToolStripMenuItem.Text = "Results Comparison"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        '
        'ToolStripButtonMessenger
        '
        Me.ToolStripButtonMessenger.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonMessenger.ToolTipText = "Messages from ELDELIN Securities"
        Me.ToolStripButtonMessenger.Name = "ToolStripButtonMessenger"
        Me.ToolStripButtonMessenger.Text = "Messages"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.ToolTipText = "Alerts"
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Alerts"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.ToolTipText = "Security Open Options"
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Open Options"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.ToolStripStatusLabel1})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 706)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1016, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Text = "Ready"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BarDockArea1
        '
        Me.BarDockArea1.Controls.Add(mainMenuToolBar)
        Me.BarDockArea1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockArea1.Name = "BarDockArea1"
        '
        'BarDockArea2
        '
        Me.BarDockArea2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockArea2.Name = "BarDockArea2"
        '
        'BarDockArea3
        '
        Me.BarDockArea3.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockArea3.Name = "BarDockArea3"
        '
        'BarDockArea4
        '
        Me.BarDockArea4.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockArea4.Name = "BarDockArea4"
        '
        'BarDockArea5
        '
        Me.BarDockArea5.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockArea5.Name = "BarDockArea5"
        '
        'StatusBar1
        '
        copyrightStatusBarLabelPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        versionStatusBarLabelPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBar1.Panels.AddRange(New ActiproSoftware.UIStudio.Bar.StatusBarPanel() {copyrightStatusBarLabelPanel, versionStatusBarLabelPanel})
        Me.StatusBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(1016, 24)
        Me.StatusBar1.TabIndex = 6
        Me.StatusBar1.TabStop = False
        Me.StatusBar1.Text = "StatusBar1"
        '
        'AutoHideContainer1
        '
        Me.AutoHideContainer1.Controls.Add(Me.twGroups)
        Me.AutoHideContainer1.Controls.Add(Me.twTemplates)
        Me.AutoHideContainer1.Controls.Add(Me.twMyFavorite)
        Me.AutoHideContainer1.Controls.Add(Me.twRecentSecurities)
        Me.AutoHideContainer1.Dock = System.Windows.Forms.DockStyle.Left
        Me.AutoHideContainer1.Name = "AutoHideContainer1"
        Me.AutoHideContainer1.Size = New System.Drawing.Size(250, 600)
        Me.AutoHideContainer1.TabIndex = 3
        '
        'AutoHideContainer2
        '
        Me.AutoHideContainer2.Dock = System.Windows.Forms.DockStyle.Right
        Me.AutoHideContainer2.Name = "AutoHideContainer2"
        Me.AutoHideContainer2.Size = New System.Drawing.Size(0, 600)
        Me.AutoHideContainer2.Visible = False
        '
        'AutoHideTabStripPanel1
        '
        Me.AutoHideTabStripPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.AutoHideTabStripPanel1.Name = "AutoHideTabStripPanel1"
        Me.AutoHideTabStripPanel1.Size = New System.Drawing.Size(0, 600)
        Me.AutoHideTabStripPanel1.Visible = False
        '
        'AutoHideTabStripPanel2
        '
        Me.AutoHideTabStripPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.AutoHideTabStripPanel2.Name = "AutoHideTabStripPanel2"
        Me.AutoHideTabStripPanel2.Size = New System.Drawing.Size(0, 600)
        Me.AutoHideTabStripPanel2.Visible = False
        '
        'twRecentSecurities
        '
        Me.twRecentSecurities.Controls.Add(Me.DGRecentSecurities)
        Me.twRecentSecurities.Controls.Add(Me.tbRecentSecurities)
        Me.twRecentSecurities.Controls.Add(Me.sbRecentSecurities)
        Me.twRecentSecurities.Dock = System.Windows.Forms.DockStyle.Top
        Me.twRecentSecurities.Name = "twRecentSecurities"
        Me.twRecentSecurities.Size = New System.Drawing.Size(250, 150)
        Me.twRecentSecurities.TabIndex = 0
        Me.twRecentSecurities.Text = "Recent Securities"
        '
        'DGRecentSecurities
        '
        Me.DGRecentSecurities.AllowUserToAddRows = False
        Me.DGRecentSecurities.AllowUserToDeleteRows = False
        Me.DGRecentSecurities.AllowUserToResizeRows = False
        Me.DGRecentSecurities.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGRecentSecurities.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGRecentSecurities.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SName, Me.SecPath, Me.SecSymbol, Me.SecName})
        Me.DGRecentSecurities.ContextMenuStrip = popupRecentListPopupMenu
        Me.DGRecentSecurities.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGRecentSecurities.MultiSelect = False
        Me.DGRecentSecurities.Name = "DGRecentSecurities"
        Me.DGRecentSecurities.ReadOnly = True
        Me.DGRecentSecurities.RowHeadersVisible = False
        Me.DGRecentSecurities.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGRecentSecurities.TabIndex = 0
        '
        'SName
        '
        Me.SName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.SName.HeaderText = "Recent Securities"
        Me.SName.Name = "SName"
        Me.SName.ReadOnly = True
        '
        'SecPath
        '
        Me.SecPath.HeaderText = "Path"
        Me.SecPath.Name = "SecPath"
        Me.SecPath.ReadOnly = True
        Me.SecPath.Visible = False
        '
        'SecSymbol
        '
        Me.SecSymbol.HeaderText = "Symbol"
        Me.SecSymbol.Name = "SecSymbol"
        Me.SecSymbol.ReadOnly = True
        Me.SecSymbol.Visible = False
        '
        'SecName
        '
        Me.SecName.HeaderText = "Name"
        Me.SecName.Name = "SecName"
        Me.SecName.ReadOnly = True
        Me.SecName.Visible = False
        '
        'tbRecentSecurities
        '
        Dim tbRecentSecuritiesBarCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupRecentListSecurityDetailsBarButtonCommand)
        Dim tbRecentSecuritiesBarCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupRecentListRemovefromThisListBarButtonCommand)
        tbRecentSecuritiesBarCommandLink2.BeginAGroup = True
        Dim tbRecentSecuritiesBarCommandLink3 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupRecentListRemoveAllSecuritiesandClearthisListBarButtonCommand)
        Me.tbRecentSecurities.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {tbRecentSecuritiesBarCommandLink1, tbRecentSecuritiesBarCommandLink2, tbRecentSecuritiesBarCommandLink3})
        Me.tbRecentSecurities.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbRecentSecurities.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbRecentSecurities.Name = "tbRecentSecurities"
        '
        'sbRecentSecurities
        '
        sbRecentSecuritiesStatusBarLabelPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        sbRecentSecuritiesStatusBarLabelPanel.Text = "Double-click to Open"
        Me.sbRecentSecurities.GripperVisible = False
        Me.sbRecentSecurities.Panels.AddRange(New ActiproSoftware.UIStudio.Bar.StatusBarPanel() {sbRecentSecuritiesStatusBarLabelPanel})
        Me.sbRecentSecurities.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.sbRecentSecurities.Name = "sbRecentSecurities"
        Me.sbRecentSecurities.Size = New System.Drawing.Size(250, 22)
        Me.sbRecentSecurities.TabStop = False
        '
        'twMyFavorite
        '
        Me.twMyFavorite.Controls.Add(Me.DGFavoriteSecurities)
        Me.twMyFavorite.Controls.Add(Me.tbMyFavorite)
        Me.twMyFavorite.Controls.Add(Me.sbMyFavorite)
        Me.twMyFavorite.Dock = System.Windows.Forms.DockStyle.Top
        Me.twMyFavorite.Name = "twMyFavorite"
        Me.twMyFavorite.Size = New System.Drawing.Size(250, 150)
        Me.twMyFavorite.TabIndex = 1
        Me.twMyFavorite.Text = "My Favorite Securities"
        '
        'DGFavoriteSecurities
        '
        Me.DGFavoriteSecurities.AllowUserToAddRows = False
        Me.DGFavoriteSecurities.AllowUserToDeleteRows = False
        Me.DGFavoriteSecurities.AllowUserToResizeRows = False
        Me.DGFavoriteSecurities.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGFavoriteSecurities.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGFavoriteSecurities.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        Me.DGFavoriteSecurities.ContextMenuStrip = popupMyFavoritesPopupMenu
        Me.DGFavoriteSecurities.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGFavoriteSecurities.MultiSelect = False
        Me.DGFavoriteSecurities.Name = "DGFavoriteSecurities"
        Me.DGFavoriteSecurities.ReadOnly = True
        Me.DGFavoriteSecurities.RowHeadersVisible = False
        Me.DGFavoriteSecurities.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGFavoriteSecurities.TabIndex = 0
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.HeaderText = "My Favorite Securities"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Path"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Visible = False
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Symbol"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'tbMyFavorite
        '
        Dim tbMyFavoriteBarCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupMyFavoritesSecurityDetailsBarButtonCommand)
        Dim tbMyFavoriteBarCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupMyFavoritesRemoveSelectedSecurityfromThisListBarButtonCommand)
        tbMyFavoriteBarCommandLink2.BeginAGroup = True
        Dim tbMyFavoriteBarCommandLink3 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupMyFavoritesRemoveAllSecuritiesandClearthisListBarButtonCommand)
        Me.tbMyFavorite.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {tbMyFavoriteBarCommandLink1, tbMyFavoriteBarCommandLink2, tbMyFavoriteBarCommandLink3})
        Me.tbMyFavorite.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbMyFavorite.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbMyFavorite.Name = "tbMyFavorite"
        '
        'sbMyFavorite
        '
        sbMyFavoriteStatusBarLabelPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        sbMyFavoriteStatusBarLabelPanel.Text = "Double-click to Open"
        Me.sbMyFavorite.GripperVisible = False
        Me.sbMyFavorite.Panels.AddRange(New ActiproSoftware.UIStudio.Bar.StatusBarPanel() {sbMyFavoriteStatusBarLabelPanel})
        Me.sbMyFavorite.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.sbMyFavorite.Name = "sbMyFavorite"
        Me.sbMyFavorite.Size = New System.Drawing.Size(250, 22)
        Me.sbMyFavorite.TabStop = False
        '
        'twTemplates
        '
        Me.twTemplates.Controls.Add(Me.DGChartTemplates)
        Me.twTemplates.Controls.Add(Me.tbChartTemplate)
        Me.twTemplates.Controls.Add(Me.sbChartTemplates)
        Me.twTemplates.Dock = System.Windows.Forms.DockStyle.Top
        Me.twTemplates.Name = "twTemplates"
        Me.twTemplates.Size = New System.Drawing.Size(250, 150)
        Me.twTemplates.TabIndex = 2
        Me.twTemplates.Text = "Chart Templates"
        '
        'DGChartTemplates
        '
        Me.DGChartTemplates.AllowUserToAddRows = False
        Me.DGChartTemplates.AllowUserToDeleteRows = False
        Me.DGChartTemplates.AllowUserToResizeRows = False
        Me.DGChartTemplates.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGChartTemplates.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGChartTemplates.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        Me.DGChartTemplates.ContextMenuStrip = popupTemplatePopupMenu
        Me.DGChartTemplates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGChartTemplates.MultiSelect = False
        Me.DGChartTemplates.Name = "DGChartTemplates"
        Me.DGChartTemplates.ReadOnly = True
        Me.DGChartTemplates.RowHeadersVisible = False
        Me.DGChartTemplates.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGChartTemplates.TabIndex = 0
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn5.HeaderText = "Chart Templates"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Column3"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Column4"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Visible = False
        '
        'tbChartTemplate
        '
        Dim tbChartTemplateBarCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupTemplateExportTemplateBarButtonCommand)
        Dim tbChartTemplateBarCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupTemplateImportTemplateBarButtonCommand)
        Dim tbChartTemplateBarCommandLink3 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(popupTemplateRemoveSelectedTemplatefromThisListBarButtonCommand)
        tbChartTemplateBarCommandLink3.BeginAGroup = True
        Me.tbChartTemplate.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {tbChartTemplateBarCommandLink1, tbChartTemplateBarCommandLink2, tbChartTemplateBarCommandLink3})
        Me.tbChartTemplate.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbChartTemplate.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbChartTemplate.Name = "tbChartTemplate"
        '
        'sbChartTemplates
        '
        sbChartTemplatesStatusBarLabelPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        sbChartTemplatesStatusBarLabelPanel.Text = "Double-click to Apply"
        Me.sbChartTemplates.GripperVisible = False
        Me.sbChartTemplates.Panels.AddRange(New ActiproSoftware.UIStudio.Bar.StatusBarPanel() {sbChartTemplatesStatusBarLabelPanel})
        Me.sbChartTemplates.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.sbChartTemplates.Name = "sbChartTemplates"
        Me.sbChartTemplates.Size = New System.Drawing.Size(250, 22)
        Me.sbChartTemplates.TabStop = False
        '
        'twGroups
        '
        Me.twGroups.Controls.Add(Me.DGSecurityGroups)
        Me.twGroups.Controls.Add(Me.ToolBar1)
        Me.twGroups.Controls.Add(Me.StatusBar2)
        Me.twGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.twGroups.Name = "twGroups"
        Me.twGroups.Size = New System.Drawing.Size(250, 150)
        Me.twGroups.TabIndex = 3
        Me.twGroups.Text = "Security Groups"
        '
        'DGSecurityGroups
        '
        Me.DGSecurityGroups.AllowUserToAddRows = False
        Me.DGSecurityGroups.AllowUserToDeleteRows = False
        Me.DGSecurityGroups.AllowUserToResizeRows = False
        Me.DGSecurityGroups.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGSecurityGroups.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGSecurityGroups.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        Me.DGSecurityGroups.ContextMenuStrip = groupsPopupMenu
        Me.DGSecurityGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGSecurityGroups.MultiSelect = False
        Me.DGSecurityGroups.Name = "DGSecurityGroups"
        Me.DGSecurityGroups.ReadOnly = True
        Me.DGSecurityGroups.RowHeadersVisible = False
        Me.DGSecurityGroups.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGSecurityGroups.TabIndex = 0
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn9.HeaderText = "Security Groups"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Column3"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Visible = False
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Column4"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Visible = False
        '
        'ToolBar1
        '
        Dim toolBar1BarCommandLink1 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(groupsOpenGroupBarButtonCommand)
        Dim toolBar1BarCommandLink2 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(groupsNewBarButtonCommand)
        toolBar1BarCommandLink2.BeginAGroup = True
        Dim toolBar1BarCommandLink3 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(groupsEditBarButtonCommand)
        Dim toolBar1BarCommandLink4 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(groupsDeleteBarButtonCommand)
        Dim toolBar1BarCommandLink5 As ActiproSoftware.UIStudio.Bar.BarButtonLink = New ActiproSoftware.UIStudio.Bar.BarButtonLink(groupsScannerBarButtonCommand)
        toolBar1BarCommandLink5.BeginAGroup = True
        Me.ToolBar1.CommandLinks.AddRange(New ActiproSoftware.UIStudio.Bar.BarCommandLink() {toolBar1BarCommandLink1, toolBar1BarCommandLink2, toolBar1BarCommandLink3, toolBar1BarCommandLink4, toolBar1BarCommandLink5})
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolBar1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolBar1.Name = "ToolBar1"
        '
        'StatusBar2
        '
        statusBar2StatusBarLabelPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        statusBar2StatusBarLabelPanel.Text = "Double-click to Open"
        Me.StatusBar2.GripperVisible = False
        Me.StatusBar2.Panels.AddRange(New ActiproSoftware.UIStudio.Bar.StatusBarPanel() {statusBar2StatusBarLabelPanel})
        Me.StatusBar2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBar2.Name = "StatusBar2"
        Me.StatusBar2.Size = New System.Drawing.Size(250, 22)
        Me.StatusBar2.TabStop = False
        '
        'TopToolStripPanel
        '
        Me.TopToolStripPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'BottomToolStripPanel
        '
        Me.BottomToolStripPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'LeftToolStripPanel
        '
        Me.LeftToolStripPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Vertical
        '
        'RightToolStripPanel
        '
        Me.RightToolStripPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Vertical
        '
        'ContentPanel
        '
        Me.ContentPanel.Name = "ContentPanel"
        Me.ContentPanel.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'tmrToolWindows
        '
        Me.tmrToolWindows.Interval = 500
        '
        'tmrDemoSession
        '
        Me.tmrDemoSession.Interval = 1000
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = ""
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'UiRendererManager1
        '
        Me.UiRendererManager1.ColorSchemeType = 6
        '
        'DockManager1
        '
        Me.DockManager1.HostForm = Me
        '
        'MDIParent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.IsMdiContainer = True
        Me.ClientSize = New System.Drawing.Size(1016, 728)
        Me.Controls.Add(Me.AutoHideContainer1)
        Me.Controls.Add(Me.AutoHideContainer2)
        Me.Controls.Add(Me.AutoHideTabStripPanel1)
        Me.Controls.Add(Me.AutoHideTabStripPanel2)
        Me.Controls.Add(Me.LeftToolStripPanel)
        Me.Controls.Add(Me.RightToolStripPanel)
        Me.Controls.Add(Me.BarDockArea3)
        Me.Controls.Add(Me.BarDockArea4)
        Me.Controls.Add(Me.BarDockArea2)
        Me.Controls.Add(Me.BarDockArea5)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.BarDockArea1)
        Me.Controls.Add(Me.TopToolStripPanel)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.BottomToolStripPanel)
        Me.Controls.Add(Me.StatusStrip)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MDIParent"
        Me.Text = "VelriVia"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGRecentSecurities, System.ComponentModel.ISupportInitialize).EndInit()
        Me.twRecentSecurities.ResumeLayout(False)
        CType(Me.DGFavoriteSecurities, System.ComponentModel.ISupportInitialize).EndInit()
        Me.twMyFavorite.ResumeLayout(False)
        CType(Me.DGChartTemplates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.twTemplates.ResumeLayout(False)
        CType(Me.DGSecurityGroups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.twGroups.ResumeLayout(False)
        Me.AutoHideContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
