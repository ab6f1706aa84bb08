' Handles the main MDI window's file, view and window menu commands, its single-key chart
' shortcuts, its start-up sequence and its shutdown. Opening a security goes through the shared
' frmAddSecurity dialog to choose folder or group, then through a new frmShowChart child that
' loads the pick; a daily chart is mirrored into three sets of periodicity checks. Load hides the
' window, captures the designer-built bar and tool-window layouts before applying saved ones, sets
' defaults, runs edition and registration checks, disables most bar commands and fills the
' tool-window lists. Flags such as OpenOrSearchSecurity, UnableToLoadChart, ApplicationIsClosing
' and MainWindowLoaded carry state between these handlers and the rest of the program.
Imports System.IO
Imports System.Security
Imports System.Text

Partial Public Class MDIParent
    Inherits System.Windows.Forms.Form

    Private Sub ShowNewForm(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ChildForm As New frmShowChart
        ChildForm.MdiParent = Me
        ' The counter is raised before the caption is built, so the first window is titled "Window
        ' 1", the second "Window 2", and numbers are never reused after a close.
        m_ChildFormNumber += 1

        ChildForm.Text = "Window " & m_ChildFormNumber
        ChildForm.Show()
    End Sub

    Private Sub OpenFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click, OpenToolStripMenuItem.Click
        ' An OpenOrSearchSecurity of "S" skips the folder-or-group question and goes straight to
        ' loading a chart.
        If OpenOrSearchSecurity = "S" Then GoTo L0
        With frmAddSecurity
            .FolderOrGroup = ""
            .Text = " Open Security"
            ' With no security groups there is nothing to pick from, so the dialog is not shown
            ' and the folder route is taken as if chosen.
            If DGSecurityGroups.Rows.Count = 0 Then
                .FolderOrGroup = "Folder"
            Else
                .ShowDialog()
            End If
            If .FolderOrGroup = "Folder" Then GoTo L0
            ' Picking from a group opens the group selector instead of a chart here, and
            ' SelectSecuritiesForScanning is cleared once it returns.
            If .FolderOrGroup = "Group" Then
                frmSelectSecurityFromGroup.ShowDialog()
                SelectSecuritiesForScanning = False
            End If
            ' The same dialog form also serves the add-security flow, so its caption is put back
            ' before it is closed.
            .Text = " Add Security"
            .Close()
        End With
        Exit Sub
L0:
        Application.DoEvents()
        Dim ChildForm As New frmShowChart
        ChildForm.MdiParent = Me
        ChildForm.GetSecurity(OpenOrSearchSecurity)
        ' GetSecurity hands the pick to the chart and clears TempsSelectedFile.
        If ChildForm.MFsSelectedFile = "" Then Exit Sub
        ' The flag is reset here so that a failed load does not make the next open fail as well.
        If UnableToLoadChart Then UnableToLoadChart = False : Exit Sub
        ' A chart that opens on daily periods marks Daily in the main menu, the popup menu and the
        ' bar commands; the handler of the periodicity its saved view switched to has ticked that.
        If ChildForm.ChartPeriodicity = frmShowChart.CPeriodicity.ChartDaily Then
            DailyToolStripMenuItem.Checked = True
            WeeklyToolStripMenuItem.Checked = False
            MonthlyToolStripMenuItem.Checked = False
            QuarterlyToolStripMenuItem.Checked = False
            YearlyToolStripMenuItem.Checked = False
            mnuDaily.Checked = True
            mnuWeekly.Checked = False
            mnuMonthly.Checked = False
            mnuQuarterly.Checked = False
            mnuYearly.Checked = False
            CType(Me.BarManager1.Commands("ViewPeriodicity.Daily"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = True
            CType(Me.BarManager1.Commands("ViewPeriodicity.Weekly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
            CType(Me.BarManager1.Commands("ViewPeriodicity.Monthly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
            CType(Me.BarManager1.Commands("ViewPeriodicity.Quarterly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
            CType(Me.BarManager1.Commands("ViewPeriodicity.Yearly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
        End If
        ' Runs last, after the menu checks, so the chart picks up the current colours once its
        ' data is loaded.
        ChildForm.UpdateChartColours()
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Create an instance if the save dialog box
        Dim saveFileDialog1 As New SaveFileDialog

        ' Set filter options
        saveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' The filter offers text files first, with all files as the fallback choice.
        saveFileDialog1.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"

        ' Show save dialog box
        Dim result As DialogResult = saveFileDialog1.ShowDialog(Me)

        ' In this case, you can find the file by calling
        ' saveFileDialog1.FileName.
        If (result = DialogResult.OK) Then
            Dim _FileName As String = saveFileDialog1.FileName
        End If

    End Sub

    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Closes the main window rather than calling Application.Exit: Mono raises FormClosing
        ' there while it holds its list of open forms, and the End in MDIParent_FormClosing then
        ' waits for ever on the finalizer, which takes each form it finalizes off that list.
        Me.Close()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click

    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click

    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click

    End Sub

    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
        ' The toolbar's visibility follows the menu item's check state at the time the handler
        ' runs.
        Me.ToolStrip.Visible = Me.ToolBarToolStripMenuItem.Checked
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        Me.StatusStrip.Visible = Me.StatusBarToolStripMenuItem.Checked
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' MdiChildren returns an array, so closing a child inside the loop does not disturb the
        ' enumeration; DoEvents lets each close be processed before the next.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
            Application.DoEvents()
        Next
    End Sub

    Private Sub MDIParent_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' During a restart the close-down work still runs, but the handler returns without
        ' minimising, hiding or End, so the normal close continues.
        If ApplicationRestart Then ApplicationIsClosing = True : CloseDownProcess() : Exit Sub

        Application.DoEvents()

        ApplicationIsClosing = True
        CloseDownProcess()

        ' The window is minimised and hidden before End, so it disappears while the process ends.
        Me.WindowState = FormWindowState.Minimized

        Application.DoEvents()
        Me.Visible = False
        End
    End Sub

    Private Sub MDIParent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' If there is no active child, or it is not a frmShowChart, the access below raises an
        ' error and control jumps to L0, so the key is ignored.
        On Error GoTo L0
        Dim ChildForm As frmShowChart = Me.ActiveMdiChild
        ' While the chart takes typed text, keys go to the text and are not treated as shortcuts.
        If ChildForm.TextWriteMode = True Then Exit Sub

        Application.DoEvents()

        ' UCase makes letter shortcuts case-insensitive, so "d" and "D" both switch to daily.
        Select Case UCase(e.KeyChar)
            Case "P" : Call PreviousSecurityToolStripButton_Click(Nothing, Nothing)
            Case "N" : Call NextSecurityToolStripButton_Click(Nothing, Nothing)
            Case "S" : Call ChangeChartMethod("Standard")
            Case "H" : Call ChangeChartMethod("Heikin-Ashi")
            Case "D" : Call DailyToolStripMenuItem_Click(Nothing, Nothing)
            Case "W" : Call WeeklyToolStripMenuItem_Click(Nothing, Nothing)
            Case "M" : Call MonthlyToolStripMenuItem_Click(Nothing, Nothing)
            Case "Q" : Call QuarterlyToolStripMenuItem_Click(Nothing, Nothing)
            Case "Y" : Call YearlyToolStripMenuItem_Click(Nothing, Nothing)
            Case "C" : Call CandleToolStripMenuItem_Click(Nothing, Nothing)
            Case "B" : Call BarOHLCToolStripMenuItem_Click(Nothing, Nothing)
            Case "L" : Call LineToolStripMenuItem_Click(Nothing, Nothing)
            ' Both "=" and "+" zoom in, so the key works with or without Shift.
            Case "=" : Call ZOOMIN_Click(Nothing, Nothing)
            Case "+" : Call ZOOMIN_Click(Nothing, Nothing)
            Case "-" : Call ZOOMOUT_Click(Nothing, Nothing)
            Case "R" : Call ResetToDefauToolStripMenuItem_Click(Nothing, Nothing)
            Case "T" : Call Notes_Click(Nothing, Nothing)
        End Select
L0:
    End Sub

    Private Sub MDIParent1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The window stays hidden while layouts, theme and title are applied, and is only shown
        ' and maximised further down.
        Me.Visible = False

        CType(Me.StatusBar1.Panels(0), ActiproSoftware.UIStudio.Bar.StatusBarLabelPanel).Text = "Copyright © ELDELIN Solutions 2005-" & Year(Now)

        ' The version shown in the second status panel comes from the registry, with an empty
        ' default when the value is absent.
        Dim RegVersion As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "PROGVersion", "")
        CType(Me.StatusBar1.Panels(1), ActiproSoftware.UIStudio.Bar.StatusBarLabelPanel).Text = RegVersion

        Application.DoEvents()

        ' The MdiClient is the control that fills the area behind child windows, so colouring it
        ' sets the workspace background.
        For Each Ctrl As System.Windows.Forms.Control In Me.Controls
            If TypeOf Ctrl Is MdiClient Then
                Ctrl.BackColor = Color.DimGray
            End If
        Next
        Application.DoEvents()

        If My.User.IsInRole(ApplicationServices.BuiltInRole.Administrator) = True Then
        End If

        ' Only the three edition codes set a title; any other MCVersion leaves MCName, and so the
        ' caption, as it was.
        Select Case MCVersion
            Case "MC" : MCName = " VelriVia® Standard"
            Case "MCP" : MCName = " VelriVia® Professional"
            Case "MCU" : MCName = " VelriVia® Ultimate"
        End Select
        Me.Text = MCName

        Application.DoEvents()

        ' GetSystemDirectory fills the buffer with the system directory path, which is the folder
        ' used for all four layout files below.
        Dim sValue As New StringBuilder(MAX_PATH)
        GetSystemDirectory(sValue, MAX_PATH)

        ApplicationRestart = False

        ' Any old windbl.dat is deleted and then rewritten, so it always holds the bar layout as
        ' built by the designer, captured before a saved layout is loaded over it.
        Dim FullFilePath As String = sValue.ToString & "\windbl.dat"
        If My.Computer.FileSystem.FileExists(FullFilePath) Then My.Computer.FileSystem.DeleteFile(FullFilePath)
        Application.DoEvents()
        If My.Computer.FileSystem.FileExists(FullFilePath) = False Then
            BarManager1.SaveBarLayoutToFile(FullFilePath, False)
        End If
        ' windtw.dat likewise captures the designer tool-window layout before a saved one is
        ' applied.
        FullFilePath = sValue.ToString & "\windtw.dat"
        If My.Computer.FileSystem.FileExists(FullFilePath) Then My.Computer.FileSystem.DeleteFile(FullFilePath)
        Application.DoEvents()
        If My.Computer.FileSystem.FileExists(FullFilePath) = False Then
            DockManager1.SaveToolWindowLayoutToFile(FullFilePath, True)
        End If

        ' winbl.dat and wintw.dat are the saved layouts; each is loaded only if its file exists,
        ' otherwise the designer layout stays.
        FullFilePath = sValue.ToString & "\winbl.dat"
        If My.Computer.FileSystem.FileExists(FullFilePath) Then
            BarManager1.LoadBarLayoutFromFile(FullFilePath)
        End If

        FullFilePath = sValue.ToString & "\wintw.dat"
        If My.Computer.FileSystem.FileExists(FullFilePath) Then
            DockManager1.LoadToolWindowLayoutFromFile(FullFilePath)
        End If

        SelectedTheme = GetTheme()

        LoadTheme(SelectedTheme)

        Application.DoEvents()

        Me.Visible = True
        Me.WindowState = FormWindowState.Maximized
        Application.DoEvents()

        ' The timer is stopped so that Timer1_Tick can be run once directly, without a timed tick
        ' overlapping it, and is then restarted.
        Me.Timer1.Enabled = False
        Application.DoEvents()
        Call Timer1_Tick(Nothing, Nothing)
        Application.DoEvents()
        Me.Timer1.Enabled = True


        CurrentChartType = 501
        LoadDays = GetLoadDays()
        ShowDays = GetShowDays()
        ShowVOLUME = GetShowVOLUME()
        ' A stored value of zero means no setting, so defaults apply: 1400 days loaded and 60 days
        ' shown.
        If LoadDays = 0 Then LoadDays = 1400
        If ShowDays = 0 Then ShowDays = 60

        frmAbout.Size = New Size(414, 309)
        frmAbout.ShowDialog()

        UpdateSecurityNSEInfoURLs()

        Dim MCVer As String = EncryptedUSERID()
        If MCVer = "" Then
            MCVer = MCVersion
        Else
            If Len(MCVer) = 0 Then
            End If
            ' Mid drops the first seven and last two characters; for example, a 12-character value
            ' keeps characters 8 to 10, the three-character edition code.
            MCVer = Mid(MCVer, 8, Len(MCVer) - 9)
        End If
        ' A difference between the stored edition and the running one is only acted on for stored
        ' "MC" against running "MCP", which sets DoNotUpgradeToPROFESSIONAL and shows the second
        ' message.
        If MCVer <> MCVersion Then
            Dim UPGMsg As String = ""
            If MCVer = "MC" And MCVersion = "MCP" Then
                DoNotUpgradeToPROFESSIONAL = True
                UPGMsg = " You are a Registered User of VelriVia® Standard Edition." & vbCrLf & vbCrLf _
                & " However, you are Now using VelriVia® Professional." & vbCrLf & vbCrLf & " Do you want to Upgrade to VelriVia® Professional ?"
                UPGMsg = " You are a Registered User of VelriVia® Standard Edition." & vbCrLf & vbCrLf _
                & " However, you are Now using VelriVia® Professional." & vbCrLf & vbCrLf & " Please contact ELDELIN Solutions to Upgrade."
                MsgBox(UPGMsg, MsgBoxStyle.Information, "VelriVia®")
            End If
            If MCVer = "MC" And MCVersion = "MCU" Then
            End If
            If MCVer = "MCP" And MCVersion = "MCU" Then
            End If
        End If

        ' With registration submitted, a missing encrypted user ID opens the user-ID form;
        ' otherwise verification runs with the two connection flags set only for the length of
        ' that dialog and restored after it.
        If GetRegistrationSubmissionCompletedFromRegistry() = "1" Then
            If GetEncryptedUSERIDFromRegistry() = "" Then
                frmUserID.ShowDialog()
            Else
                JustChekingInternetConnection = True
                ShowConnectonMessage = False
                frmRegVerification.ShowDialog()
                ShowConnectonMessage = True
                JustChekingInternetConnection = False
            End If
        Else
            ' An unregistered copy runs in demo mode: a failed DemoCheck ends the process at once,
            ' otherwise the demo timer is started with the session period.
            If DemoCheck() = False Then End
            tmrDemoSession.Interval = DemoSessionPeriodInMilliSeconds
            tmrDemoSession.Enabled = True
        End If

        If NewMessageArrived Then
            Dim MsgStr As String = " You have NEW Message(s), from ELDELIN Solutions " & _
            "    "
            MsgBox(MsgStr, MsgBoxStyle.Information, "VelriVia®")
            Call ToolStripButtonMessenger_Click(Nothing, Nothing)
        End If

        ' The registration menu item is shown unless registration is submitted and an encrypted
        ' user ID is stored.
        If GetRegistrationSubmissionCompletedFromRegistry() = "1" Then
            If GetEncryptedUSERIDFromRegistry() = "" Then RegistrationToolStripMenuItem.Visible = True
        Else
            RegistrationToolStripMenuItem.Visible = True
        End If

        If NewVersionFoundOnWeb Then
            Dim MsgStr As String = " NEW Updates for VelriVia® are available " & _
            "    " & vbCrLf & vbCrLf & " Do you want to Download and Install them Now ?    "
            If MsgBox(MsgStr, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "VelriVia®") = MsgBoxResult.Yes Then

                Call DownloadNewUpdates2()
            End If

        End If

        ' The alert message form is shown non-modally, and DoEvents lets it paint before the
        ' remaining load work runs.
        With FRMAlertMsg
            .lblMsg.Text = "Checking for Alerts"
            .lblMsg.ForeColor = Color.Black
            .Show()
            Application.DoEvents()
        End With

        OpenChildFormCount = 0

        ' ReDim Preserve keeps existing entries and sizes both arrays to 500 slots, indexes 0 to
        ' 499.
        ReDim Preserve OpenChildFormSymbols(499)
        ReDim Preserve AddedIndicators(499)

        On Error Resume Next
        Dim ItemCount As Integer = Me.BarManager1.Commands.Count

        ' For each popup command not in the list, Enabled is cleared; for a command of another
        ' type the cast fails and, under On Error Resume Next, the assignment is skipped.
        For i As Integer = 0 To ItemCount
            Dim XX As String = CType(BarManager1.Commands(i), ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand).FullName
            If XX = "Main Menu.File" Or XX = "Main Menu.Windows" Or XX = "Windows.Layout" Or _
            XX = "MainMenu.Help" Or XX = "WindowsLayout.LayoutScheme" Or _
            XX = "WindowsLayout.MenuAppearance" Then GoTo XXX1
            If XX = "WindowsLayout.LayoutScheme" Then GoTo XXX1
            CType(BarManager1.Commands(i), ActiproSoftware.UIStudio.Bar.BarPopupButtonCommand).Enabled = False
XXX1:
        Next

        ' Every button command is disabled except the listed file, help, window-list, template and
        ' layout commands and any whose full name starts with "Groups." or
        ' "WindowsLayoutLayoutScheme.".
        For i As Integer = 0 To ItemCount
            Dim XX As String = CType(BarManager1.Commands(i), ActiproSoftware.UIStudio.Bar.BarButtonCommand).FullName

            If XX = "File.Exit" Or _
            XX = "File.OpenSecurity" Or _
            XX = "File.SearchSecurity" Or _
            XX = "File.SecurityOpenOptions" Or _
            XX = "File.MessagesfromELDELINSecurities" Or _
            XX = "Main Menu.About" Or _
            XX = "Help.CheckforUpdates" Or _
            XX = "File.Alert" Or _
            XX = "Help.Content" Or _
            XX = "File.LoadDefaultSettingsofToolBarandWindows" Or _
            XX = "Windows.RecentSecurities" Or _
            XX = "Windows.MyFavorite" Or _
            XX = "Windows.SecurityGroups" Or _
            XX = "Windows.ChartTemplates" Or _
            XX = "Windows.KeyBoardShortCuts" Or _
            XX = "Add-Ons.Navigator" Or _
            XX = "Help.StickyNotes" Or _
            XX = "Help.Calculator" Or _
            XX = "PopupTemplate.ExportTemplate" Or _
            XX = "PopupTemplate.ImportTemplate" Or _
            XX.StartsWith("Groups.") Or _
            XX = "PopupRecentList.RemovefromThisList" Or _
            XX = "PopupMyFavorites.RemoveSelectedSecurityfromThisList" Or _
            XX = "PopupTemplate.RemoveSelectedTemplatefromThisList" Or _
            XX.StartsWith("WindowsLayoutLayoutScheme.") _
            Then GoTo XXX2

            CType(BarManager1.Commands(i), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Enabled = False
XXX2:
        Next
        Application.DoEvents()

        ' The timer work is run once more directly, after the bar commands have been disabled.
        Call Timer1_Tick(sender, e)
        Application.DoEvents()



        ' Each grid is cleared before its list is loaded, so running the load again does not
        ' duplicate rows.
        DGRecentSecurities.Rows.Clear()
        LoadRecentSecurities()
        DGFavoriteSecurities.Rows.Clear()
        LoadMyFavorites()
        DGChartTemplates.Rows.Clear()
        LoadChartTemplates()
        DGSecurityGroups.Rows.Clear()
        LoadSecurityGroups()
        Me.tmrToolWindows.Enabled = True
        Application.DoEvents()
        LoadStickyNotes()

        ' MainWindowLoaded is set only after everything above has run; if ShownBeforeLoaded is
        ' set, the Shown handler is called again now that loading is complete.
        MainWindowLoaded = True
        If ShownBeforeLoaded Then MDIParent_Shown(Me, EventArgs.Empty)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CROSSHAIR.Click
        Application.DoEvents()
        ' The assignment needs the active child to be a frmShowChart, whose chart control then has
        ' its crosshairs turned on.
        Dim ChildForm As frmShowChart = Me.ActiveMdiChild
        ChildForm.VelriVia.CrossHairs = True
    End Sub
End Class
