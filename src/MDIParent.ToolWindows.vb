' Handles the main window's side panels of recent securities, favorite securities and chart
' templates, plus theme selection, the window list, a demo-session timeout and shutdown. A double
' click on a security row checks that its data file is present, then opens it in a new chart child
' window. A double click on a template row rebuilds the indicators of the active chart from the
' template files. Several handlers rely on shared form-level flags (FormOpening, ApplyingTemplate,
' ResettingView, ApplicationRestart) and on layout files kept in the Windows system directory.
' Shutdown saves the layouts unless a restart is pending, while the status-bar reset deletes them
' and then ends the process.
Imports ActiproSoftware.UIStudio
Imports ActiproSoftware.UIStudio.Bar
Imports System.Text
Imports ADODB
Imports Ionic.Zip
Imports System.IO
Imports System.threading
Imports System.Runtime.InteropServices


Partial Public Class MDIParent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has an empty body and no Handles clause, so a call to it changes nothing.
    ''' </summary>
    Private Sub ToolWindow1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the security on the current row of the recent-securities grid as a new chart child,
    ''' after a Yes/No prompt and two existence checks. It reads only the grid's current row and
    ''' never its arguments, so callers may pass Nothing for both.
    ''' </summary>
    Sub DataGridView1_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGRecentSecurities.CellContentDoubleClick

        ' Sends an Escape keystroke to whichever control has focus, and DoEvents lets it be
        ' processed before the reentrancy check below.
        SendKeys.Send("{ESC}")
        My.Application.DoEvents()

        ' The modal prompt and the DoEvents calls pump messages, so a second double click can
        ' re-enter this handler while the first is still running. FormOpening makes that second
        ' call return at once, and every exit path below sets it back to False.
        If FormOpening = True Then
            Exit Sub
        Else
            FormOpening = True
        End If

        ' Columns are read by position. Column 0 is the text shown in the prompt, 1 is the full
        ' data file path, 2 is the symbol and 3 is the name used in the missing-file message.
        Dim TmpSelectedSymbol As String = Me.DGRecentSecurities.Rows(DGRecentSecurities.CurrentRow.Index).Cells(0).Value
        Dim TmpSelectedPath As String = Me.DGRecentSecurities.Rows(DGRecentSecurities.CurrentRow.Index).Cells(1).Value
        Dim TmpSelectedSymb As String = Me.DGRecentSecurities.Rows(DGRecentSecurities.CurrentRow.Index).Cells(2).Value
        Dim TmpSelectedName As String = Me.DGRecentSecurities.Rows(DGRecentSecurities.CurrentRow.Index).Cells(3).Value
        My.Application.DoEvents()
        Dim rval As MsgBoxResult = MsgBox(" Do you want to Open '" & Trim(TmpSelectedSymbol) & "' ?     ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "VelriVia®")
        ' Any answer but Yes skips straight to the final reset of FormOpening, and no form is
        ' created.
        If rval = MsgBoxResult.Yes Then
            ' The folder is checked before the file, so each failure gets its own message. For a
            ' path "D:\Data\ABC.dat", a missing "D:\Data" gives the first message, and an existing
            ' folder without ABC.dat gives the second.
            If Not My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.GetParentPath(TmpSelectedPath)) Then
                MsgBox(" '" & TmpSelectedSymbol & "' is not available at '" & Trim(My.Computer.FileSystem.GetParentPath(TmpSelectedPath)) & "'    ", MsgBoxStyle.Critical, "VelriVia®")
                FormOpening = False
                Exit Sub
            Else
                If Not My.Computer.FileSystem.FileExists(TmpSelectedPath) Then
                    MsgBox(" Data File of '" & Trim(TmpSelectedName) & "' does not Exist at '" & Trim(My.Computer.FileSystem.GetParentPath(TmpSelectedPath)) & "'      ", MsgBoxStyle.Critical, "VelriVia®")
                    FormOpening = False
                    Exit Sub
                End If
            End If

            ' The child gets its folder with a trailing backslash ("D:\Data\" in the example
            ' above), while sSelectedSymbol and MFsSelectedFile both get the full file path. All
            ' of these are set before LoadSecurityData runs.
            Dim MDIChildForm As New frmShowChart

            MDIChildForm.MdiParent = Me
            MDIChildForm.sSelectedSymbol = TmpSelectedPath
            MDIChildForm.MFsSelectedPath = My.Computer.FileSystem.GetParentPath(TmpSelectedPath) & "\"
            MDIChildForm.MFsSelectedSymbol = TmpSelectedSymb
            MDIChildForm.MFsSelectedName = TmpSelectedName
            MDIChildForm.MFsSelectedFile = TmpSelectedPath
            My.Application.DoEvents()
            ' During the load ApplyingTemplate is forced False and ResettingView and
            ' UpdateChartColoursForReSeting are forced True. The previous values of the first two
            ' are restored afterwards, so a caller's state is unchanged once the chart has loaded.
            Dim PrevApplyingTemplate As Boolean = ApplyingTemplate
            Dim PrevResettingView As Boolean = ResettingView
            ApplyingTemplate = False
            ResettingView = True
            UpdateChartColoursForReSeting = True
            MDIChildForm.LoadSecurityData()
            UpdateChartColoursForReSeting = False
            ApplyingTemplate = PrevApplyingTemplate
            ResettingView = PrevResettingView
            My.Application.DoEvents()

            ' When the new chart has no FileMCI3 after loading, all three copies of the
            ' periodicity choice are set to Daily alone, so they stay in step: the toolstrip
            ' items, the mnu items and the bar commands.
            If Not My.Computer.FileSystem.FileExists(MDIChildForm.FileMCI3) Then
                Me.DailyToolStripMenuItem.Checked = True
                Me.WeeklyToolStripMenuItem.Checked = False
                Me.MonthlyToolStripMenuItem.Checked = False
                Me.QuarterlyToolStripMenuItem.Checked = False
                Me.YearlyToolStripMenuItem.Checked = False

                mnuDaily.Checked = True
                mnuWeekly.Checked = False
                mnuMonthly.Checked = False
                mnuQuarterly.Checked = False
                mnuYearly.Checked = False

                CType(BarManager1.Commands.Item("ViewPeriodicity.Daily"), BarButtonCommand).Checked = True
                CType(BarManager1.Commands.Item("ViewPeriodicity.Weekly"), BarButtonCommand).Checked = False
                CType(BarManager1.Commands.Item("ViewPeriodicity.Monthly"), BarButtonCommand).Checked = False
                CType(BarManager1.Commands.Item("ViewPeriodicity.Quarterly"), BarButtonCommand).Checked = False
                CType(BarManager1.Commands.Item("ViewPeriodicity.Yearly"), BarButtonCommand).Checked = False

            End If
        End If
        ' Reached both after a No answer and after a successful open, which frees the guard for
        ' the next double click.
        FormOpening = False
    End Sub

    ''' <summary>
    ''' A double click anywhere in a cell, not only on its content, takes the same path.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGRecentSecurities.CellDoubleClick
        DataGridView1_CellContentDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGRecentSecurities.CellMouseDown
        ' A right click selects the row under the mouse, so the popup menu acts on it.
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then DGRecentSecurities.CurrentCell = DGRecentSecurities.Rows(e.RowIndex).Cells(0)
    End Sub

    ''' <summary>
    ''' Same flow as the recent-securities handler but reads the favorites grid, whose columns
    ''' follow the same layout of display text, file path, symbol and name.
    ''' </summary>
    Sub DataGridView2_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGFavoriteSecurities.CellContentDoubleClick

        SendKeys.Send("{ESC}")
        My.Application.DoEvents()

        ' Shares the FormOpening flag with the recent-securities handler, so an open started from
        ' either grid blocks the other until it finishes.
        If FormOpening = True Then
            Exit Sub
        Else
            FormOpening = True
        End If

        Dim TmpSelectedSymbol As String = Me.DGFavoriteSecurities.Rows(DGFavoriteSecurities.CurrentRow.Index).Cells(0).Value
        Dim TmpSelectedPath As String = Me.DGFavoriteSecurities.Rows(DGFavoriteSecurities.CurrentRow.Index).Cells(1).Value
        Dim TmpSelectedSymb As String = Me.DGFavoriteSecurities.Rows(DGFavoriteSecurities.CurrentRow.Index).Cells(2).Value
        Dim TmpSelectedName As String = Me.DGFavoriteSecurities.Rows(DGFavoriteSecurities.CurrentRow.Index).Cells(3).Value
        My.Application.DoEvents()
        Dim rval As MsgBoxResult = MsgBox(" Do you want to Open '" & Trim(TmpSelectedSymbol) & "' ?     ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "VelriVia®")
        If rval = MsgBoxResult.Yes Then
            If Not My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.GetParentPath(TmpSelectedPath)) Then
                MsgBox(" '" & TmpSelectedSymbol & "' is not available at '" & Trim(My.Computer.FileSystem.GetParentPath(TmpSelectedPath)) & "'    ", MsgBoxStyle.Critical, "VelriVia®")
                FormOpening = False
                Exit Sub
            Else
                If Not My.Computer.FileSystem.FileExists(TmpSelectedPath) Then
                    MsgBox(" Data File of '" & Trim(TmpSelectedName) & "' does not Exist at '" & Trim(My.Computer.FileSystem.GetParentPath(TmpSelectedPath)) & "'      ", MsgBoxStyle.Critical, "VelriVia®")
                    FormOpening = False
                    Exit Sub
                End If
            End If

            Dim MDIChildForm As New frmShowChart

            MDIChildForm.MdiParent = Me
            MDIChildForm.sSelectedSymbol = TmpSelectedPath
            MDIChildForm.MFsSelectedPath = My.Computer.FileSystem.GetParentPath(TmpSelectedPath) & "\"
            MDIChildForm.MFsSelectedSymbol = TmpSelectedSymb
            MDIChildForm.MFsSelectedName = TmpSelectedName
            MDIChildForm.MFsSelectedFile = TmpSelectedPath
            My.Application.DoEvents()
            Dim PrevApplyingTemplate As Boolean = ApplyingTemplate
            Dim PrevResettingView As Boolean = ResettingView
            ApplyingTemplate = False
            ResettingView = True
            UpdateChartColoursForReSeting = True
            MDIChildForm.LoadSecurityData()
            UpdateChartColoursForReSeting = False
            ApplyingTemplate = PrevApplyingTemplate
            ResettingView = PrevResettingView
            My.Application.DoEvents()

            If Not My.Computer.FileSystem.FileExists(MDIChildForm.FileMCI3) Then
                Me.DailyToolStripMenuItem.Checked = True
                Me.WeeklyToolStripMenuItem.Checked = False
                Me.MonthlyToolStripMenuItem.Checked = False
                Me.QuarterlyToolStripMenuItem.Checked = False
                Me.YearlyToolStripMenuItem.Checked = False

                mnuDaily.Checked = True
                mnuWeekly.Checked = False
                mnuMonthly.Checked = False
                mnuQuarterly.Checked = False
                mnuYearly.Checked = False

                CType(BarManager1.Commands.Item("ViewPeriodicity.Daily"), BarButtonCommand).Checked = True
                CType(BarManager1.Commands.Item("ViewPeriodicity.Weekly"), BarButtonCommand).Checked = False
                CType(BarManager1.Commands.Item("ViewPeriodicity.Monthly"), BarButtonCommand).Checked = False
                CType(BarManager1.Commands.Item("ViewPeriodicity.Quarterly"), BarButtonCommand).Checked = False
                CType(BarManager1.Commands.Item("ViewPeriodicity.Yearly"), BarButtonCommand).Checked = False

            End If

        End If
        FormOpening = False
    End Sub

    ''' <summary>
    ''' Forwards whole-cell double clicks to the content handler, which reads the current row and
    ''' ignores its arguments.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGFavoriteSecurities.CellDoubleClick
        DataGridView2_CellContentDoubleClick(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' A right click on a data row makes that row current, so the following popup acts on it.
    ''' Header clicks give a RowIndex of -1 and are ignored.
    ''' </summary>
    Private Sub DataGridView2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGFavoriteSecurities.CellMouseDown
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then DGFavoriteSecurities.CurrentCell = DGFavoriteSecurities.Rows(e.RowIndex).Cells(0)
    End Sub

    ''' <summary>
    ''' After confirmation, empties the favorites store by deleting winmf.dat in the system
    ''' directory and recreating it with zero length. LoadMyFavorites then runs against the empty
    ''' file.
    ''' </summary>
    Sub ClearMyFvoriteList()
        My.Application.DoEvents()
        Dim rval As MsgBoxResult = MsgBox(" Do you want to Clear Favorite Securities List ?     ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "VelriVia®")
        If rval = MsgBoxResult.Yes Then
            ' GetSystemDirectory fills the StringBuilder, whose capacity is MAX_PATH characters,
            ' with the Windows system folder path.
            Dim SystemDir As New StringBuilder(MAX_PATH)
            GetSystemDirectory(SystemDir, MAX_PATH)
            Dim TmpFileName As String = SystemDir.ToString & "\winmf.dat"
            If My.Computer.FileSystem.FileExists(TmpFileName) Then
                My.Computer.FileSystem.DeleteFile(TmpFileName)
            End If
            ' OpenTextFileWriter in append mode creates the missing file, and closing it at once
            ' writes nothing. The result is an existing empty file rather than no file.
            If Not My.Computer.FileSystem.FileExists(TmpFileName) Then
                My.Computer.FileSystem.OpenTextFileWriter(TmpFileName, True).Close()
            End If
            LoadMyFavorites()
        End If
    End Sub

    ''' <summary>
    ''' Applies the chart template on the current row to the active chart child. With no active
    ''' child it sends Escape and stops without prompting.
    ''' </summary>
    Private Sub DataGridView3_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGChartTemplates.CellContentDoubleClick

        SendKeys.Send("{ESC}")
        My.Application.DoEvents()

        Dim sSystemFolder As New StringBuilder(MAX_PATH)
        GetSystemDirectory(sSystemFolder, MAX_PATH)

        Dim frmActive As frmShowChart = ActiveMdiChild

        If frmActive Is Nothing Then
            SendKeys.Send("{ESC}")
            Exit Sub
        Else
            My.Application.DoEvents()
            Dim sSelectedTemplate As String = Me.DGChartTemplates.Rows(DGChartTemplates.CurrentRow.Index).Cells(0).Value
            Dim rval As MsgBoxResult = MsgBox(" Apply Chart Template '" & Trim(sSelectedTemplate) & "' to '" & frmActive.MFsSelectedName & "' ?      ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "VelriVia®")
            If rval = MsgBoxResult.Yes Then

                ' These flags hold for the whole template application and are both cleared at the
                ' end rather than restored to their earlier values.
                ApplyingTemplate = True
                ResettingView = False

                ' The prefix "ELDELIN - " that LoadChartTemplates lists the shipped templates with is
                ' ten characters, so Mid from position 11 drops it: "ELDELIN - MA-BB-PSAR" becomes
                ' "MA-BB-PSAR", the name used for the files under mct.
                If sSelectedTemplate.StartsWith("ELDELIN - ") Then
                    sSelectedTemplate = Mid(sSelectedTemplate, 11)
                End If

                ' Indicators are removed and the data window labels reset before any chart file is
                ' touched, so the window shows no values from the old indicators.
                RemoveAllIndicators()

                frmDataWindow.ResetAllLabels()
                frmActive.UpdateDataInWindow()

                My.Application.DoEvents()

                ' This is a base path, and the suffixes "1.tf" and "2.tf" are appended below. With
                ' a system folder "C:\Windows\System32" and the template "MA-BB-PSAR", the first
                ' file is "C:\Windows\System32\mct\MA-BB-PSAR1.tf".
                Dim TemplateFile As String = sSystemFolder.ToString & "\mct\" & sSelectedTemplate

                ' The chart's FileMCI2 and FileMCI5 are deleted, and the indicators and colours
                ' are reloaded with them gone. A second reload after the template files are copied
                ' in then builds the chart from the template alone.
                If My.Computer.FileSystem.FileExists(frmActive.FileMCI2) Then
                    My.Computer.FileSystem.DeleteFile(frmActive.FileMCI2)
                End If

                If My.Computer.FileSystem.FileExists(frmActive.FileMCI5) Then
                    My.Computer.FileSystem.DeleteFile(frmActive.FileMCI5)
                End If

                LoadIndicaor(False)
                frmActive.UpdateChartColours()
                My.Application.DoEvents()

                With frmActive
                    ' LoadChartTemplateViewStatus is called before TemplateLoadDays and
                    ' TemplateShowDays are read below.
                    LoadChartTemplateViewStatus(sSelectedTemplate)

                    ' FileMCI3 is deleted both before and after the day counts are taken, so it is
                    ' absent when the indicators are reloaded.
                    If My.Computer.FileSystem.FileExists(.FileMCI3) Then
                        My.Computer.FileSystem.DeleteFile(.FileMCI3)
                    End If
                    ' A zero count from the template falls back to the global LoadDays or
                    ' ShowDays. For example, TemplateShowDays 0 with ShowDays 250 gives 250 for
                    ' ShowDaysForThisChart, ShowMaxRecords and MaxDisplayRecords alike.
                    .LoadDaysForThisChart = .TemplateLoadDays
                    .ShowDaysForThisChart = .TemplateShowDays
                    If .LoadDaysForThisChart = 0 Then .LoadDaysForThisChart = LoadDays
                    If .ShowDaysForThisChart = 0 Then .ShowDaysForThisChart = ShowDays
                    .ShowMaxRecords = .ShowDaysForThisChart
                    .VelriVia.MaxDisplayRecords = .ShowMaxRecords
                    If My.Computer.FileSystem.FileExists(.FileMCI3) Then
                        My.Computer.FileSystem.DeleteFile(.FileMCI3)
                    End If
                    ' Each template file overwrites the chart file of the same role. If a template
                    ' file is missing, that chart file stays deleted from the step above.
                    If My.Computer.FileSystem.FileExists(TemplateFile & "1.tf") Then
                        My.Computer.FileSystem.CopyFile(TemplateFile & "1.tf", frmActive.FileMCI2, True)
                    End If
                    If My.Computer.FileSystem.FileExists(TemplateFile & "2.tf") Then
                        My.Computer.FileSystem.CopyFile(TemplateFile & "2.tf", frmActive.FileMCI5, True)
                    End If
                    LoadIndicaor(False)
                    frmActive.UpdateChartColours()
                    My.Application.DoEvents()
                End With

                ApplyingTemplate = False
                ResettingView = False

                ' Resets the cursor on the parent and on three controls of the child to the
                ' default arrow after the reloads.
                Me.Cursor = Cursors.Default
                Me.Cursor = Cursors.Default
                frmActive.HScrollBar1.Cursor = Cursors.Default
                frmActive.StatusBar1.Cursor = Cursors.Default
                frmActive.pnlTradeSimultor.Cursor = Cursors.Default
                My.Application.DoEvents()

            End If
        End If
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Forwards whole-cell double clicks to the template handler, which reads the current row and
    ''' ignores its arguments.
    ''' </summary>
    Private Sub DataGridView3_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGChartTemplates.CellDoubleClick
        DataGridView3_CellContentDoubleClick(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' This grid handles the plain MouseDown, so the row comes from HitTest on the click point.
    ''' Outside any row, HitTest gives -1 and the current cell is left as it was.
    ''' </summary>
    Private Sub DataGridView3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGChartTemplates.MouseDown
        Dim RowIndex As Integer = DGChartTemplates.HitTest(e.X, e.Y).RowIndex
        If e.Button = MouseButtons.Right AndAlso RowIndex >= 0 Then DGChartTemplates.CurrentCell = DGChartTemplates.Rows(RowIndex).Cells(0)
    End Sub

    ''' <summary>
    ''' Unchecks each of the eleven layout-scheme commands, SchemeA through SchemeK, so LoadTheme
    ''' can check exactly one.
    ''' </summary>
    Sub ResetThemeChecks()
        CType(BarManager1.Commands.Item("WindowsLayoutLayoutScheme.SchemeA"), BarButtonCommand).Checked = False
        CType(BarManager1.Commands.Item("WindowsLayoutLayoutScheme.SchemeB"), BarButtonCommand).Checked = False
        CType(BarManager1.Commands.Item("WindowsLayoutLayoutScheme.SchemeC"), BarButtonCommand).Checked = False
        CType(BarManager1.Commands.Item("WindowsLayoutLayoutScheme.SchemeD"), BarButtonCommand).Checked = False
        CType(BarManager1.Commands.Item("WindowsLayoutLayoutScheme.SchemeE"), BarButtonCommand).Checked = False
        CType(BarManager1.Commands.Item("WindowsLayoutLayoutScheme.SchemeF"), BarButtonCommand).Checked = False
        CType(BarManager1.Commands.Item("WindowsLayoutLayoutScheme.SchemeG"), BarButtonCommand).Checked = False
        CType(BarManager1.Commands.Item("WindowsLayoutLayoutScheme.SchemeH"), BarButtonCommand).Checked = False
        CType(BarManager1.Commands.Item("WindowsLayoutLayoutScheme.SchemeI"), BarButtonCommand).Checked = False
        CType(BarManager1.Commands.Item("WindowsLayoutLayoutScheme.SchemeJ"), BarButtonCommand).Checked = False
        CType(BarManager1.Commands.Item("WindowsLayoutLayoutScheme.SchemeK"), BarButtonCommand).Checked = False
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Records the theme name, checks only its scheme command and disables the Magnifier command.
    ''' It then sets the renderer colour scheme and the form back colour for the name.
    ''' </summary>
    Sub LoadTheme(ByVal THEME As String)

        SelectedTheme = THEME

        ResetThemeChecks()

        CType(BarManager1.Commands.Item("WindowsLayoutLayoutScheme." & THEME), BarButtonCommand).Checked = True

        CType(BarManager1.Commands.Item("Help.Magnifier"), BarButtonCommand).Enabled = False
        ' Only SchemeA through SchemeI are listed. SchemeJ, SchemeK or any other name still gets
        ' its command checked, but the renderer scheme and back colour keep their previous values.
        ' SchemeC and SchemeF share the same back colour value. FromOle reads each integer as an
        ' OLE colour, whose lowest byte is red.
        Select Case THEME
            Case "SchemeA"
                UiRendererManager1.ColorSchemeType = 2
                FormBackColorAsPerTheme = System.Drawing.ColorTranslator.FromOle(16706781)
            Case "SchemeB"
                UiRendererManager1.ColorSchemeType = 3
                FormBackColorAsPerTheme = System.Drawing.ColorTranslator.FromOle(12445661)
            Case "SchemeC"
                UiRendererManager1.ColorSchemeType = 5
                FormBackColorAsPerTheme = System.Drawing.ColorTranslator.FromOle(16117228)
            Case "SchemeD"
                UiRendererManager1.ColorSchemeType = 4
                FormBackColorAsPerTheme = System.Drawing.ColorTranslator.FromOle(16316408)
            Case "SchemeE"
                UiRendererManager1.ColorSchemeType = 7
                FormBackColorAsPerTheme = System.Drawing.ColorTranslator.FromOle(16773091)

            Case "SchemeF"
                UiRendererManager1.ColorSchemeType = 8
                FormBackColorAsPerTheme = System.Drawing.ColorTranslator.FromOle(16117228)
            Case "SchemeG"
                UiRendererManager1.ColorSchemeType = 9
                FormBackColorAsPerTheme = System.Drawing.ColorTranslator.FromOle(13617862)
            Case "SchemeH"
                UiRendererManager1.ColorSchemeType = 1
                FormBackColorAsPerTheme = System.Drawing.ColorTranslator.FromOle(16054778)
            Case "SchemeI"
                UiRendererManager1.ColorSchemeType = 6
                FormBackColorAsPerTheme = System.Drawing.ColorTranslator.FromOle(14215660)
        End Select
    End Sub

    ''' <summary>
    ''' Runs on every tick of tmrToolWindows. For each of the three grids it shows that grid's tb
    ''' and sb controls when the grid has rows and hides them when it has none.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrToolWindows.Tick
        If Me.DGRecentSecurities.RowCount = 0 Then
            Me.tbRecentSecurities.Visible = False
            Me.sbRecentSecurities.Visible = False
        Else
            Me.tbRecentSecurities.Visible = True
            Me.sbRecentSecurities.Visible = True
        End If
        If Me.DGFavoriteSecurities.RowCount = 0 Then
            Me.tbMyFavorite.Visible = False
            Me.sbMyFavorite.Visible = False
        Else
            Me.tbMyFavorite.Visible = True
            Me.sbMyFavorite.Visible = True
        End If
        If Me.DGChartTemplates.RowCount = 0 Then
            Me.tbChartTemplate.Visible = False
            Me.sbChartTemplates.Visible = False
        Else
            Me.tbChartTemplate.Visible = True
            Me.sbChartTemplates.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' When the evaluation timer fires, it shows the elapsed-period message and runs
    ''' CloseDownProcess. End then stops the process at once, so all saving must happen inside
    ''' CloseDownProcess before that line.
    ''' </summary>
    Private Sub tmrDemoSession_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDemoSession.Tick
        MsgBox(" The Evaluation Period of " & EvaluationHRS & " has been Elapsed       " & vbCrLf & vbCrLf & "    This Evaluation Session will now be Closed Down     ", MsgBoxStyle.Information, "VelriVia®")
        Call CloseDownProcess()
        End
    End Sub

    ''' <summary>
    ''' Marks the application as closing. While ApplicationRestart is False, it saves the bar layout
    ''' to winbl.dat and the tool window layout to wintw.dat in the system folder. It then applies
    ''' the selected theme through SetTheme and closes all child windows.
    ''' </summary>
    Sub CloseDownProcess()
        My.Application.DoEvents()
        ApplicationIsClosing = True
        Dim SystemDir As New StringBuilder(MAX_PATH)
        GetSystemDirectory(SystemDir, MAX_PATH)
        If ApplicationRestart = False Then
            Dim TmpFileName As String = SystemDir.ToString & "\winbl.dat"
            ' Each layout file is deleted before saving, so the save always writes a new file.
            If My.Computer.FileSystem.FileExists(TmpFileName) Then
                My.Computer.FileSystem.DeleteFile(TmpFileName)
            End If
            My.Application.DoEvents()
            BarManager1.SaveBarLayoutToFile(TmpFileName, False)
            My.Application.DoEvents()

            TmpFileName = SystemDir.ToString & "\wintw.dat"
            If My.Computer.FileSystem.FileExists(TmpFileName) Then
                My.Computer.FileSystem.DeleteFile(TmpFileName)
            End If
            My.Application.DoEvents()
            DockManager1.SaveToolWindowLayoutToFile(TmpFileName, True)
            My.Application.DoEvents()
        End If
        SetTheme(SelectedTheme)
        CloseAllToolStripMenuItem_Click(Nothing, Nothing)
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Rebuilds the Window List popup each time it opens, with one link per MDI child caption in
    ''' sorted order. The link for the active child's caption gets True in the IIf argument.
    ''' </summary>
    Private Sub BarManager1_CommandPopup(ByVal sender As System.Object, ByVal e As ActiproSoftware.UIStudio.Bar.BarCommandLinkEventArgs) Handles BarManager1.CommandPopup
        If e.Command.FullName = "Windows.WindowList" Then
            Dim ExpanderButton As ActiproSoftware.UIStudio.Bar.BarExpanderButtonCommand = CType(e.Command, ActiproSoftware.UIStudio.Bar.BarExpanderButtonCommand)
            ExpanderButton.CommandLinks.Clear()
            Dim activeChild As frmShowChart = ActiveMdiChild
            Dim ctr As Integer = 0
            Dim ary() As String
            ' Captions are gathered into a 500-slot array. Unused slots hold Nothing, which sorts
            ' ahead of every caption.
            ReDim Preserve ary(499)
            Dim form As Form
            For Each form In Me.MdiChildren
                ary(ctr) = form.Text
                ctr = ctr + 1
            Next form
            Array.Sort(ary)

            Dim i As Integer
            For i = 0 To ary.Length - 1
                ' In VB, Nothing compares equal to "", so both empty slots and empty captions are
                ' skipped. With children "MSFT" and "ABC", the sorted array holds 498 Nothing
                ' entries, then "ABC" and "MSFT", which gives two links in that order.
                If ary(i) <> "" Then
                    Dim myText As String = ary(i)
                    Dim barLink As New ActiproSoftware.UIStudio.Bar.BarButtonLink("WindowActivate", String.Empty, myText, 0, True, True, IIf(ary(i) = activeChild.Text, True, False), False)
                    ' The caption is stored in the command's Tag.
                    barLink.Command.Tag = ary(i)
                    ExpanderButton.CommandLinks.Add(barLink)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Resets menus, toolbars and tool windows by deleting the four layout files windbl, windtw,
    ''' winbl and wintw from the system folder. It then re-registers mco.dll, sets
    ''' ApplicationRestart and ends the process.
    ''' </summary>
    Private Sub StatusBar1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBar1.DoubleClick
        Dim SystemDir As New StringBuilder(MAX_PATH)
        GetSystemDirectory(SystemDir, MAX_PATH)
        Dim TmpFileName As String = ""

        TmpFileName = SystemDir.ToString & "\windbl.dat"
        If My.Computer.FileSystem.FileExists(TmpFileName) Then
            My.Computer.FileSystem.DeleteFile(TmpFileName)
        End If

        TmpFileName = SystemDir.ToString & "\windtw.dat"
        If My.Computer.FileSystem.FileExists(TmpFileName) Then
            My.Computer.FileSystem.DeleteFile(TmpFileName)
        End If

        TmpFileName = SystemDir.ToString & "\winbl.dat"
        If My.Computer.FileSystem.FileExists(TmpFileName) Then
            My.Computer.FileSystem.DeleteFile(TmpFileName)
        End If

        TmpFileName = SystemDir.ToString & "\wintw.dat"
        If My.Computer.FileSystem.FileExists(TmpFileName) Then
            My.Computer.FileSystem.DeleteFile(TmpFileName)
        End If

        ' regsvr32 runs hidden and is not waited for; End below may run before it finishes. A
        ' host without regsvr32 (not Windows) goes on without it.
        Try
            Shell("REGSVR32 " & SystemDir.ToString & "\mco.dll", AppWinStyle.Hide, False, -1)
        Catch
        End Try

        ' The restart message is shown only when the reset is not part of RestartingForNewUpdates.
        If RestartingForNewUpdates = False Then
            MsgBox(" Menus And ToolBars will now be ReStored.      " & vbCrLf & vbCrLf & " Please ReStart VelriVia®.....      ", MsgBoxStyle.Information, "VelriVia®")
        End If

        ApplicationRestart = True

        End

    End Sub

    ''' <summary>
    ''' Runs the full status-bar reset, so a call here also ends the process.
    ''' </summary>
    Private Sub LoadDefaultToolBarAndWindowsSettings()
        StatusBar1_DoubleClick(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' When Shown fires before MainWindowLoaded is set, it records that in ShownBeforeLoaded and
    ''' returns without the alert scan. Otherwise it scans securities for alerts and closes
    ''' FRMAlertMsg.
    ''' </summary>
    Private Sub MDIParent_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not MainWindowLoaded Then
            ShownBeforeLoaded = True
            Exit Sub
        End If
        ' With evaluates FRMAlertMsg once, so the Close after the scan acts on the same form
        ' object, even if the variable changes in the meantime.
        With FRMAlertMsg
            Call ScanSecuritiesForAlertAtStartup()
            .Close()
        End With
        ' The tooltip lists the Magnifier's keys, one per line, with a tab before each key.
        CType(BarManager1.Commands.Item("Help.Magnifier"), BarButtonCommand).ToolTipText = "Magnifier" & vbCrLf & vbCrLf & "Enlarge Size" & vbTab & "+" & vbCrLf & "Reduce Size" & vbTab & "-" & vbCrLf & "Circle Shape" & vbTab & "C" & vbCrLf & "Square Shape" & vbTab & "S" & vbCrLf & vbCrLf & "Exit" & vbTab & vbTab & "Esc"
        ' The variable is cleared only after the form is closed, so later code finds no reference
        ' to it.
        FRMAlertMsg = Nothing

    End Sub

End Class
