' Shows the securities stored in one saved group file and lets the user open them as charts or
' hand them to the group, alert or scan screens. The group list comes from the main window's group
' grid. Picking a group calls UpdateDataGrid, which reads that group's file into the grid and then
' calls ManageDataGridView to set visibility, column width and selection. cmdOpen_Click checks
' global mode flags to decide where the selected rows go. For chart opening, each row is copied
' into the FLD fields before OpenSecurity reads them, so that order must hold.
Imports ActiproSoftware.UIStudio.Bar

Public Class frmSelectSecurityFromGroup
    ''' <summary>
    ''' Set by the caller before the form loads to preselect a group; when empty, Load selects the
    ''' first list entry instead.
    ''' </summary>
    Public GRPNameForViewing As String = ""

    ''' <summary>
    ''' FLD1 to FLD4 hand one selected row from cmdOpen_Click to OpenSecurity: FLD2 is the data file
    ''' path, FLD3 the symbol, and FLD1 and FLD4 the name column.
    ''' </summary>
    Dim FLD1 As String = ""
    Dim FLD2 As String = ""
    Dim FLD3 As String = ""
    Dim FLD4 As String = ""

    ''' <summary>
    ''' True while a double-click is loading a chart, so a second double-click processed by DoEvents
    ''' during that load is ignored.
    ''' </summary>
    Dim FormOpening As Boolean = False

    Private Sub frmSelectSecurityFromGroup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        DataGridView1.Focus()
    End Sub

    Private Sub frmSelectSecurityFromGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Making the main window the owner keeps this form tied to it while charts open as
        ' children of that window.
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
        cmbGroup.Items.Clear()
        With My.Forms.MDIParent
            ' With no groups, a single placeholder entry is added so the combo box still has an
            ' index 0 to select below.
            If .DGSecurityGroups.Rows.Count = 0 Then
                cmbGroup.Items.Insert(0, "No Group Available")
            Else
                For i As Integer = 0 To .DGSecurityGroups.Rows.Count - 1
                    cmbGroup.Items.Insert(cmbGroup.Items.Count, .DGSecurityGroups.Rows(i).Cells(0).Value)
                Next
            End If
        End With

        ' Changing the selection can raise SelectedIndexChanged, which already refreshes the grid;
        ' the explicit call below makes sure the grid is filled even when the index does not
        ' change.
        If GRPNameForViewing = "" Then
            cmbGroup.SelectedIndex = 0
        Else
            cmbGroup.SelectedItem = GRPNameForViewing
        End If

        Call UpdateDataGrid()
    End Sub

    Private Sub UpdateDataGrid()
        ' DoEvents lets pending paint and input run before the grid is cleared and refilled.
        My.Application.DoEvents()
        DataGridView1.Rows.Clear()
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
        DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        Dim secName, secSymbol, FileName, MCG As String
        Dim myDES As Simple3Des

        Dim TXTVAL As New System.Text.StringBuilder(MAX_PATH)
        GetSystemDirectory(TXTVAL, MAX_PATH)
        ' The group file is named after the combo text; for a group called Banks the path is the
        ' system directory followed by \mcg\Banks.g. A missing file leaves the grid empty.
        MCG = TXTVAL.ToString & "\mcg\" & cmbGroup.Text & ".g"
        ' Every field in the group file is passed through this object's DecryptData before it is
        ' shown.
        myDES = New Simple3Des("147852")
        secName = ""
        secSymbol = ""
        FileName = ""
        If My.Computer.FileSystem.FileExists(MCG) Then
            Using MyReader1 As New Microsoft.VisualBasic.FileIO.TextFieldParser(MCG)
                MyReader1.TextFieldType = FileIO.FieldType.Delimited
                MyReader1.SetDelimiters(",")
                Dim currentRow As String()
                ' Each line is read as comma-delimited fields. The first three fields, decrypted,
                ' become name, symbol and file path, and any further fields are ignored.
                While Not MyReader1.EndOfData
                    Try
                        currentRow = MyReader1.ReadFields()
                        Dim currentField As String
                        Dim Cnt As Integer = 1
                        For Each currentField In currentRow
                            Select Case Cnt
                                Case 1
                                    secName = ""
                                    secName = AddCommaAndLF(myDES.DecryptData(currentField))
                                Case 2
                                    secSymbol = ""
                                    secSymbol = AddCommaAndLF(myDES.DecryptData(currentField))
                                Case 3
                                    FileName = ""
                                    FileName = AddCommaAndLF(myDES.DecryptData(currentField))
                            End Select
                            Cnt = Cnt + 1
                        Next
                        ' Rows are added one at a time and filled by index, so columns 0, 1 and 2
                        ' must stay name, symbol and file path, because later handlers read them
                        ' by those positions.
                        DataGridView1.Rows.Add()
                        Dim roindex As Integer = DataGridView1.Rows.Count - 1
                        DataGridView1.Rows(roindex).Cells(0).Value = secName
                        DataGridView1.Rows(roindex).Cells(1).Value = secSymbol
                        DataGridView1.Rows(roindex).Cells(2).Value = FileName
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    End Try
                End While
            End Using
        End If

        My.Application.DoEvents()
        Call ManageDataGridView()
        My.Application.DoEvents()
    End Sub

    Private Sub ManageDataGridView()
        ' With rows, the real grid and Open button are shown and the count is displayed; with
        ' none, a label and the second grid are shown instead, and Open is hidden.
        If DataGridView1.Rows.Count > 0 Then
            lblNothingToDisplay.Visible = False
            DataGridView2.Visible = False
            DataGridView1.Visible = True
            cmdOpen.Visible = True
            txtCount.Text = DataGridView1.Rows.Count
        Else
            lblNothingToDisplay.Visible = True
            DataGridView2.Visible = True
            DataGridView1.Visible = False
            cmdOpen.Visible = False
            txtCount.Text = "0"
        End If

        My.Application.DoEvents()
        Dim iss As Integer = SystemInformation.VerticalScrollBarWidth
        ' Above 15 rows the grid needs a vertical scroll bar, so its width is taken off. With grid
        ' width 500, column 0 at 200 and a 17-pixel scroll bar, column 1 becomes 283 instead of
        ' 300.
        If DataGridView1.RowCount > 15 Then
            DataGridView1.Columns(1).Width = DataGridView1.Width - DataGridView1.Columns(0).Width - iss
        Else
            DataGridView1.Columns(1).Width = DataGridView1.Width - DataGridView1.Columns(0).Width
        End If

        My.Application.DoEvents()
        ' After sorting by name, every selection is cleared and only the first row is selected, so
        ' Open and double-click act on the top row.
        DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        If DataGridView1.Rows.Count > 0 Then
            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(i).Selected = False
            Next
            DataGridView1.Rows(0).Selected = True
        End If
        My.Application.DoEvents()
    End Sub

    Private Sub cmbGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGroup.SelectedIndexChanged
        Call UpdateDataGrid()
    End Sub

    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        ' Double-click acts only when exactly one row is selected; the row used below is the
        ' grid's current row.
        If DataGridView1.SelectedRows.Count <> 1 Then Exit Sub
        My.Forms.MDIParent.Focus()

        If FormOpening Then Exit Sub

        ' The grid stays disabled until loading ends, and the progress window is closed only after
        ' the chart has loaded.
        DataGridView1.Enabled = False
        Dim ConnectingFrm As New frmConnectingToWebServer
        If DataGridView1.SelectedRows.Count > 1 Then
            ConnectingFrm.lblMsg.Text = "Opening Selected Securities. Please wait..."
        Else
            ConnectingFrm.lblMsg.Text = "Opening Selected Security. Please wait..."
        End If
        ConnectingFrm.Show()

        FormOpening = True
        Dim newMDIChild As New frmShowChart

        newMDIChild.MdiParent = My.Forms.MDIParent

        ' Both sSelectedSymbol and MFsSelectedFile receive the trimmed file path from column 2;
        ' the folder comes from that path with a trailing backslash.
        newMDIChild.sSelectedSymbol = Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value)
        newMDIChild.MFsSelectedPath = My.Computer.FileSystem.GetParentPath(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value) & "\"
        newMDIChild.MFsSelectedSymbol = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value
        newMDIChild.MFsSelectedName = Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value)
        newMDIChild.MFsSelectedFile = Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value)

        My.Application.DoEvents()

        ' The shared flags are set so LoadSecurityData runs with ApplyingTemplate off,
        ' ResettingView on and chart-colour resetting on. The saved values are put back afterwards
        ' so other code sees them unchanged.
        Dim TMPApplyingTemplate As Boolean = ApplyingTemplate
        Dim TmpResettingView As Boolean = ResettingView
        ApplyingTemplate = False
        ResettingView = True
        UpdateChartColoursForReSeting = True
        newMDIChild.LoadSecurityData()
        UpdateChartColoursForReSeting = False
        ApplyingTemplate = TMPApplyingTemplate
        ResettingView = TmpResettingView
        My.Application.DoEvents()

        With My.Forms.MDIParent
            ' When the chart's FileMCI3 file does not exist, Daily periodicity is checked, and the
            ' others unchecked, on all three controls: the tool-strip menu, the mnu items and the
            ' toolbar commands. This keeps them in agreement.
            If My.Computer.FileSystem.FileExists(newMDIChild.FileMCI3) = False Then
                .DailyToolStripMenuItem.Checked = True
                .WeeklyToolStripMenuItem.Checked = False
                .MonthlyToolStripMenuItem.Checked = False
                .QuarterlyToolStripMenuItem.Checked = False
                .YearlyToolStripMenuItem.Checked = False
                .mnuDaily.Checked = True
                .mnuWeekly.Checked = False
                .mnuMonthly.Checked = False
                .mnuQuarterly.Checked = False
                .mnuYearly.Checked = False
                CType(.BarManager1.Commands("ViewPeriodicity.Daily"), BarButtonCommand).Checked = True
                CType(.BarManager1.Commands("ViewPeriodicity.Weekly"), BarButtonCommand).Checked = False
                CType(.BarManager1.Commands("ViewPeriodicity.Monthly"), BarButtonCommand).Checked = False
                CType(.BarManager1.Commands("ViewPeriodicity.Quarterly"), BarButtonCommand).Checked = False
                CType(.BarManager1.Commands("ViewPeriodicity.Yearly"), BarButtonCommand).Checked = False
            End If
        End With

        My.Application.DoEvents()
        FormOpening = False

        ConnectingFrm.Close()

        Me.Focus()
        DataGridView1.Enabled = True
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        ' Errors are suppressed, so a selection change with no current row, such as while rows are
        ' cleared, leaves the folder box as it was.
        On Error Resume Next
        ' Shows the folder holding the current row's data file.
        txtDataFolder.Text = My.Computer.FileSystem.GetParentPath(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        ' The global flags are checked in this order, and the first one set decides the action;
        ' when none is set, the selected securities are opened as charts.
        If SelectSecuritiesForGroups Then
            Dim AddInGroup As Boolean = True
            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(i).Selected = True Then
                    With frmGroups
                        AddInGroup = True
                        ' A selected row is added to the group form only when no row there already
                        ' has the same file path in column 2, so repeated clicks do not add
                        ' duplicates.
                        For j As Integer = 0 To .DataGridView1.Rows.Count - 1
                            If .DataGridView1.Rows(j).Cells(2).Value = DataGridView1.Rows(i).Cells("FileName").Value Then
                                AddInGroup = False
                                Exit For
                            End If
                        Next
                        If AddInGroup = True Then
                            .DataGridView1.Rows.Add()
                            Dim roindex As Integer = .DataGridView1.Rows.Count - 1
                            .DataGridView1.Rows(roindex).Cells(0).Value = DataGridView1.Rows(i).Cells("Name").Value
                            .DataGridView1.Rows(roindex).Cells(1).Value = DataGridView1.Rows(i).Cells("Symbol").Value
                            .DataGridView1.Rows(roindex).Cells(2).Value = DataGridView1.Rows(i).Cells("FileName").Value
                        End If
                    End With
                End If
            Next
        ElseIf SelectSecuritiesForAlert Then
            ' Alert mode takes only the current row, even when several are selected, and stores it
            ' in shared variables for the alert screen to read.
            SelectedSecurityName = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("Name").Value
            SelectedSecuritySymbol = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("Symbol").Value
            SelectedSecurityFileName = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("FileName").Value
        ElseIf SelectSecuritiesForScanning Then
            Dim AddInScanList As Boolean = True
            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(i).Selected = True Then
                    With frmScanSecuritiesSelected
                        AddInScanList = True
                        ' Same duplicate check as the group branch, comparing file paths against
                        ' the scan list's column 2.
                        For j As Integer = 0 To .DataGridView1.Rows.Count - 1
                            If .DataGridView1.Rows(j).Cells(2).Value = DataGridView1.Rows(i).Cells("FileName").Value Then
                                AddInScanList = False
                                Exit For
                            End If
                        Next
                        If AddInScanList = True Then
                            .DataGridView1.Rows.Add()
                            Dim roindex As Integer = .DataGridView1.Rows.Count - 1
                            .DataGridView1.Rows(roindex).Cells(0).Value = DataGridView1.Rows(i).Cells("Name").Value
                            .DataGridView1.Rows(roindex).Cells(1).Value = DataGridView1.Rows(i).Cells("Symbol").Value
                            .DataGridView1.Rows(roindex).Cells(2).Value = DataGridView1.Rows(i).Cells("FileName").Value
                        End If
                    End With
                End If
            Next
        Else
            ' Open stays disabled while the selected rows load one after another, so the loop
            ' cannot be started again from a click processed by DoEvents.
            cmdOpen.Enabled = False
            Dim ConnectingFrm As New frmConnectingToWebServer
            If DataGridView1.SelectedRows.Count > 1 Then
                ConnectingFrm.lblMsg.Text = "Opening Selected Securities. Please wait..."
            Else
                ConnectingFrm.lblMsg.Text = "Opening Selected Security. Please wait..."
            End If
            ConnectingFrm.Show()
            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(i).Selected = True Then

                    ' The row is copied into the shared fields first, because OpenSecurity takes
                    ' its input only from them.
                    FLD1 = DataGridView1.Rows(i).Cells(0).Value
                    FLD2 = DataGridView1.Rows(i).Cells(2).Value
                    FLD3 = DataGridView1.Rows(i).Cells(1).Value
                    FLD4 = DataGridView1.Rows(i).Cells(0).Value

                    OpenSecurity()
                End If
                My.Application.DoEvents()
            Next
            ConnectingFrm.Close()
            cmdOpen.Enabled = True
        End If
    End Sub

    Private Sub OpenSecurity()
        My.Application.DoEvents()

        ' The data folder is checked before the file, so the user is told which one is missing.
        ' Either failure shows a message and opens no chart, and the caller's loop goes on with
        ' the next row.
        If Not My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.GetParentPath(FLD2)) Then
            MsgBox(" '" & FLD1 & "'" & " is not available at '" & Trim(My.Computer.FileSystem.GetParentPath(FLD2)) & "'    ", MsgBoxStyle.Critical, "VelriVia®")
            Exit Sub
        ElseIf Not My.Computer.FileSystem.FileExists(FLD2) Then
            MsgBox(" Data File of " & "'" & Trim(FLD4) & "'" & " does not Exist at " & "'" & Trim(My.Computer.FileSystem.GetParentPath(FLD2)) & "'      ", MsgBoxStyle.Critical, "VelriVia®")
            Exit Sub
        End If

        Dim newMDIChild As New frmShowChart

        newMDIChild.MdiParent = My.Forms.MDIParent

        newMDIChild.sSelectedSymbol = FLD2
        newMDIChild.MFsSelectedPath = My.Computer.FileSystem.GetParentPath(FLD2) & "\"
        newMDIChild.MFsSelectedSymbol = FLD3
        newMDIChild.MFsSelectedName = FLD4
        newMDIChild.MFsSelectedFile = FLD2

        My.Application.DoEvents()

        ' The flags are saved, overridden and restored around LoadSecurityData just as in the
        ' double-click handler.
        Dim TMPApplyingTemplate As Boolean = ApplyingTemplate
        Dim TmpResettingView As Boolean = ResettingView
        ApplyingTemplate = False
        ResettingView = True
        UpdateChartColoursForReSeting = True
        newMDIChild.LoadSecurityData()
        UpdateChartColoursForReSeting = False
        ApplyingTemplate = TMPApplyingTemplate
        ResettingView = TmpResettingView
        My.Application.DoEvents()

        With My.Forms.MDIParent
            ' Resets every periodicity control to Daily when FileMCI3 is absent, matching the
            ' double-click path.
            If My.Computer.FileSystem.FileExists(newMDIChild.FileMCI3) = False Then
                .DailyToolStripMenuItem.Checked = True
                .WeeklyToolStripMenuItem.Checked = False
                .MonthlyToolStripMenuItem.Checked = False
                .QuarterlyToolStripMenuItem.Checked = False
                .YearlyToolStripMenuItem.Checked = False
                .mnuDaily.Checked = True
                .mnuWeekly.Checked = False
                .mnuMonthly.Checked = False
                .mnuQuarterly.Checked = False
                .mnuYearly.Checked = False
                CType(.BarManager1.Commands("ViewPeriodicity.Daily"), BarButtonCommand).Checked = True
                CType(.BarManager1.Commands("ViewPeriodicity.Weekly"), BarButtonCommand).Checked = False
                CType(.BarManager1.Commands("ViewPeriodicity.Monthly"), BarButtonCommand).Checked = False
                CType(.BarManager1.Commands("ViewPeriodicity.Quarterly"), BarButtonCommand).Checked = False
                CType(.BarManager1.Commands("ViewPeriodicity.Yearly"), BarButtonCommand).Checked = False
            End If
        End With
    End Sub

    Private Sub cmdDSSNavigatorScanner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDSSNavigatorScanner.Click
        Dim MCG As String
        Dim TXTVAL As New System.Text.StringBuilder(MAX_PATH)
        GetSystemDirectory(TXTVAL, MAX_PATH)
        ' Builds the same group file path as UpdateDataGrid, so the scanner works on the group
        ' currently shown.
        MCG = TXTVAL.ToString & "\mcg\" & cmbGroup.Text & ".g"

        Dim newScanderMDIChild As New frmScanSecuritySettings
        With newScanderMDIChild

            ' Adjusts the settings form's layout for group scanning before it is shown.
            .BarDockArea6.Enabled = False
            .Button1.Visible = False
            .Panel4.Visible = True
            .DataGridView1.Location = New Point(-1, 100)
            .DataGridView1.Size = New Size(509, 244)

            ' Flags the scanner as called for a group, clears its scanner file names and passes
            ' the group file path.
            .CalledForGroupScanning = True
            .ScannerFLNM = ""
            .ScannerFLNMNM = ""
            .GroupFileName = MCG

            My.Application.DoEvents()
            ' The settings form is shown modally and disposed once it closes, so each click builds
            ' a new one.
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
