' Lets the user find securities whose name, symbol or either contains the typed text, ignoring
' case, in the folders below the last security path, and pass the chosen results on to other
' forms. A search walks the folder tree recursively and opens each folder that holds a MASTER file
' as a Portfolio. It hands every match to LoadSecurities, which may take the name and symbol from
' a mapping database, appends a grid row and re-sorts. DataGridView1, with Name, Symbol and
' FileName columns, is the one store of results shared by the search, apply, selection and save
' handlers. Apply copies the current row into frmSelectSecurity and shared variables, then adds
' the selected rows to whichever target form the set selection flag names; Save as Group writes
' the visible rows to an encrypted .g file.
Imports ADODB
Public Class frmSearchSecurity
    '15072009
    Dim searchPortfolio As Portfolio
    Public MSDirPath As String = ""
    '15072009

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        ' Only a truly empty box stops here; spaces alone pass, trim to an empty string, and
        ' Contains("") is True for every name, so every security is listed.
        If txtSearchecurity.Text = "" Then
            txtSearchecurity.Focus()
            Exit Sub
        End If
        ' The grid is hidden and emptied first so rows from an earlier search never mix with the
        ' new ones.
        DataGridView1.Visible = False
        DataGridView1.Rows.Clear()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Select Case cmbSearchIn.SelectedIndex
            Case 0
                Label1.Text = "Searching for '" & Trim(txtSearchecurity.Text) & "'" & vbCrLf & vbCrLf & "WITHIN the Security Names"
            Case 1
                Label1.Text = "Searching for '" & Trim(txtSearchecurity.Text) & "'" & vbCrLf & vbCrLf & "WITHIN the Security Symbols"
            Case 2
                Label1.Text = "Searching for '" & Trim(txtSearchecurity.Text) & "'" & vbCrLf & vbCrLf & "WITHIN the Security Names and Symbols"
        End Select

        ' Only the subfolders of the root are passed on, so a MASTER file in the root folder
        ' itself is never read.
        Dim Dire As IO.DirectoryInfo
        Dim DirePath As String = GetLastSecurityPath()
        Dire = New IO.DirectoryInfo(DirePath)
        SearchInDirectories(Dire.GetDirectories())
        Dim currentindex As Integer
        currentindex = DataGridView1.RowCount - 1
        Dim tint As Integer = 0
        ' Rows with an empty symbol or name are hidden, not removed; Trim of Nothing gives "", so
        ' a null symbol is caught by the first test.
        For tint = 0 To currentindex
            If Trim(DataGridView1.Rows(tint).Cells(1).Value) = Nothing Then
                DataGridView1.Rows(tint).Visible = False
            ElseIf Trim(DataGridView1.Rows(tint).Cells(1).Value.ToString) = "" Then
                DataGridView1.Rows(tint).Visible = False
            ElseIf Trim(DataGridView1.Rows(tint).Cells(0).Value.ToString) = "" Then
                DataGridView1.Rows(tint).Visible = False
            Else
                Continue For
            End If
            currentindex = currentindex - 1
        Next

        Application.DoEvents()
        ' RowCount still counts hidden rows, so this branch runs only when no row was added at
        ' all.
        If DataGridView1.RowCount = 0 Then
            Select Case cmbSearchIn.SelectedIndex
                Case 0
                    Label1.Text = "No Securities were found" & vbCrLf & vbCrLf & "having '" & txtSearchecurity.Text & "'" & vbCrLf & vbCrLf & "WITHIN their Names"
                Case 1
                    Label1.Text = "No Securities were found" & vbCrLf & vbCrLf & "having '" & txtSearchecurity.Text & "'" & vbCrLf & vbCrLf & "WITHIN their Symbols"
                Case 2
                    Label1.Text = "No Securities were found" & vbCrLf & vbCrLf & "having '" & txtSearchecurity.Text & "'" & vbCrLf & vbCrLf & "WITHIN their Names or Symbols"
            End Select
            ' Apply and Save as Group are offered only when there are results to act on.
            cmdApply.Visible = False
            btnSaveAsGroup.Visible = False
        Else
            DataGridView1.Visible = True
            cmdApply.Visible = True
            btnSaveAsGroup.Visible = True
            Label1.Text = "Nothing to Display"
            ' Panel1 holds the status label; with results it is hidden and the grid shown in its
            ' place.
            Panel1.Visible = False
            ' Ctrl+Home is queued and the grid takes focus, so the first row is active for
            ' keyboard use.
            SendKeys.Send("^{HOME}")
            DataGridView1.Focus()
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' Recursion runs before the name check, so folders named "VelriVia Info", "VelriVia Data"
    ''' or "MSSmart" are not read themselves, but their subfolders still are. Deeper folders add
    ''' their matches before their parent does.
    ''' </summary>
    Private Sub SearchInDirectories(ByVal subDirs As System.IO.DirectoryInfo())
        ' Depth-first: each folder's subfolders are searched before the folder itself, so deeper
        ' matches reach the grid first.
        For Each subDir As System.IO.DirectoryInfo In subDirs

            Dim subsubDirs As System.IO.DirectoryInfo() = subDir.GetDirectories()

            If subsubDirs.Length <> 0 Then
                SearchInDirectories(subsubDirs)
            End If
            ' Names are compared exactly and case-sensitively, so a folder that differs only in
            ' case is still read.
            If subDir.Name = "VelriVia Info" Or subDir.Name = "VelriVia Data" Or subDir.Name = "MSSmart" Then
                Continue For
            End If
            ' Only a folder with a file named exactly MASTER counts as a portfolio folder.
            If My.Computer.FileSystem.FileExists(subDir.FullName & "\" & "MASTER") = True Then
                Dim temitemInt As Integer

                Dim tempname As String
                Dim tempsymbol As String
                Dim tempfile As String

                searchPortfolio = New Portfolio(subDir.FullName, True, False)
                ' Mode 0 tests names, mode 1 symbols, mode 2 either; the search text is trimmed
                ' and both sides uppercased, so " inf " matches "Infosys" in mode 0.
                For temitemInt = 0 To searchPortfolio.SecurityCount - 1
                    Select Case cmbSearchIn.SelectedIndex
                        Case 0
                            If searchPortfolio.Security(temitemInt).Name.ToUpper.Contains(Trim(txtSearchecurity.Text.ToUpper)) Then
                                ' The stored path joins the folder path and the security's file
                                ' name; it later serves as the duplicate key on the target forms.
                                tempfile = subDir.FullName & "\" & searchPortfolio.Security(temitemInt).FileName
                                tempname = searchPortfolio.Security(temitemInt).Name
                                tempsymbol = searchPortfolio.Security(temitemInt).Symbol
                                LoadSecurities(tempname, tempsymbol, tempfile)
                            Else
                                Continue For
                            End If
                        Case 1
                            If searchPortfolio.Security(temitemInt).Symbol.ToUpper.Contains(Trim(txtSearchecurity.Text.ToUpper)) Then
                                tempfile = subDir.FullName & "\" & searchPortfolio.Security(temitemInt).FileName
                                tempname = searchPortfolio.Security(temitemInt).Name
                                tempsymbol = searchPortfolio.Security(temitemInt).Symbol
                                LoadSecurities(tempname, tempsymbol, tempfile)
                            Else
                                Continue For
                            End If
                        Case 2

                            ' Or evaluates both sides, so Name and Symbol must both be non-null
                            ' for a security to be tested here.
                            If (searchPortfolio.Security(temitemInt).Name.ToUpper.Contains(Trim(txtSearchecurity.Text.ToUpper)) Or _
                                    searchPortfolio.Security(temitemInt).Symbol.ToUpper.Contains(Trim(txtSearchecurity.Text.ToUpper))) Then
                                tempfile = subDir.FullName & "\" & searchPortfolio.Security(temitemInt).FileName
                                tempname = searchPortfolio.Security(temitemInt).Name
                                tempsymbol = searchPortfolio.Security(temitemInt).Symbol
                                LoadSecurities(tempname, tempsymbol, tempfile)
                            Else
                                Continue For
                            End If

                    End Select

                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Adds one result row: NM and SM are the portfolio's name and symbol, FN the full data file
    ''' path; when the mapping database applies, its NAME and SYMBOL replace NM and SM.
    ''' </summary>
    Private Sub LoadSecurities(ByVal NM As String, ByVal SM As String, ByVal FN As String)
        Application.DoEvents()
        ' Any runtime error moves on to the next statement, so a failed open leaves UseMSDB False
        ' and a failed query leaves the recordset closed, which selects the fallback branch.
        On Error Resume Next
        Dim conn As Connection
        Dim UseMSDB As Boolean = False
        ' 09032010 Adjust Start
        conn = New Connection
        ' 09032010 Adjust End
        Dim itemp As Integer
        Dim STRNM As String
        Dim STRSM As String
        Dim sFileName As String

        Dim mapped_rs As Recordset = New Recordset

        ' The mapping database is opened only if winmd.dat exists in the system folder, FN lies
        ' under the metadata security folder, its parent folder does not end in INDICES, FN
        ' contains \NSE\, and the marker file is present.
        If My.Computer.FileSystem.FileExists(GetSystemDir() + "\" + "winmd.dat") Then
            If FN.ToUpper.StartsWith(GetLastMetaDataSecurityFolderPath().ToUpper & "\") Then
                ' The reversed path is cut to 7 characters and reversed back, giving its last 7
                ' characters; for a parent "C:\MD\INDICES" this is "INDICES" and nothing is
                ' opened. The test is case-sensitive.
                If StrReverse(Mid(StrReverse(My.Computer.FileSystem.GetParentPath(FN)), 1, 7)) = "INDICES" Then
                Else
                    If InStr(FN, "\NSE\") Then
                        If My.Computer.FileSystem.FileExists(GetLastMetaDataSecurityFolderPath() & "\Meta-Data™ - © ELDELIN Solutions Private Limited") Then
                            conn.CursorLocation = CursorLocationEnum.adUseClient
                            conn.Open("Driver={Microsoft Access Driver (*.mdb)};PWD=YOUR_DB_PASSWORD;DBQ=" & GetSystemDir() & "\winmd.dat", "", "", -1)
                            ' UseMSDB follows the real connection state, so a failed open simply
                            ' leaves the portfolio values in use.
                            UseMSDB = (conn.State = ObjectStateEnum.adStateOpen)
                        End If
                    End If
                End If

            End If

        End If
        ' Captured before Rows.Add, so it indexes the row about to be appended at the end.
        itemp = DataGridView1.Rows.Count

        If UseMSDB Then

            ' Single quotes in the symbol are doubled to keep the SQL literal intact; if several
            ' rows match, the first one is used.
            mapped_rs.Open("select SYMBOL, NAME from MAPPING where SYMBOL = '" & Replace(SM, "'", "''") & "' order by SYMBOL", conn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly, -1)
            If mapped_rs.State = ObjectStateEnum.adStateOpen AndAlso Not mapped_rs.EOF Then
                ' Backticks become apostrophes in every branch, so the grid never shows a backtick
                ' in a name.
                STRNM = Replace(CStr(mapped_rs.Fields("NAME").Value), "`", "'")
                STRSM = CStr(mapped_rs.Fields("SYMBOL").Value)
            Else
                STRNM = Replace(Trim(NM), "`", "'")
                STRSM = SM
            End If
            mapped_rs.Close()
        Else
            STRNM = Replace(Trim(NM), "`", "'")
            STRSM = SM
        End If

        sFileName = FN
        ' An empty file path adds no row, though the resize and sort below still run.
        If sFileName = "" Then
        Else
            DataGridView1.Rows.Add()
            DataGridView1.Rows(itemp).Cells(0).Value = STRNM
            DataGridView1.Rows(itemp).Cells(1).Value = STRSM
            DataGridView1.Rows(itemp).Cells(2).Value = FN
        End If
        If UseMSDB Then
            conn.Close()
        End If

        Application.DoEvents()
        Dim temInt As Integer = SystemInformation.VerticalScrollBarWidth

        ' Over 15 rows a vertical scrollbar is assumed, so column 1 gives up its width to keep the
        ' grid from scrolling sideways.
        If DataGridView1.RowCount > 15 Then
            DataGridView1.Columns(1).Width = DataGridView1.Width - DataGridView1.Columns(0).Width - temInt
        Else
            DataGridView1.Columns(1).Width = DataGridView1.Width - DataGridView1.Columns(0).Width
        End If
        Application.DoEvents()
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
        ' Re-sorting by name after every add keeps the grid in name order as results arrive.
        DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        Application.DoEvents()
        ' Moving the current cell to the first row also raises SelectionChanged, which refreshes
        ' the folder box.
        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
        Application.DoEvents()
    End Sub

    Private Sub frmSearchSecurity_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.txtSearchecurity.Focus()
    End Sub

    Private Sub frmSearchSecurity_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form is owned by the MDI parent so it stays above the main window.
        Me.Owner = My.Forms.MDIParent

        Me.BackColor = FormBackColorAsPerTheme

        Panel1.Visible = True
        DataGridView1.Visible = False
        DataGridView1.Rows.Clear()
        txtSearchecurity.Text = ""
        txtDataFolder.Text = ""
        btnSaveAsGroup.Visible = False
        cmdApply.Visible = False
        ' Searching both names and symbols is the default; setting the index also raises
        ' SelectedIndexChanged, which sets the same prompt text.
        cmbSearchIn.SelectedIndex = 2
        Application.DoEvents()
        Label1.Text = "Enter your Search Characters in the TextBox above" & vbCrLf & vbCrLf & "These Characters will be Searched" & vbCrLf & vbCrLf & "WITHIN the Security Names and Symbols"


    End Sub
    '15072009

    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        ' Only the current row feeds these single-selection fields, even when several rows are
        ' selected.
        frmSelectSecurity.SearchTempsSelectedFile = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value
        frmSelectSecurity.SearchTempsSelectedName = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value
        frmSelectSecurity.SearchTempsSelectedSymbol = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value
        frmSelectSecurity.SearchTempsSelectedPath = My.Computer.FileSystem.GetParentPath(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value)
        TempsSelectedFile = frmSelectSecurity.SearchTempsSelectedFile
        TempsSelectedName = frmSelectSecurity.SearchTempsSelectedName
        TempsSelectedSymbol = frmSelectSecurity.SearchTempsSelectedSymbol
        ' A trailing backslash is added only to the shared path, not to the frmSelectSecurity
        ' copy.
        TempsSelectedPath = frmSelectSecurity.SearchTempsSelectedPath & "\"

        ' The flags are checked in order and only the first true one is acted on.
        If SelectSecuritiesForAlert Then
            SelectedSecurityName = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("Name").Value
            SelectedSecuritySymbol = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("Symbol").Value
            ' Cells are read by column name here, while the search fills them by index 0, 1 and 2,
            ' so the column order must match these names.
            SelectedSecurityFileName = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("FileName").Value
        ElseIf SelectSecuritiesForScanning Then
            Dim rowIndex As Integer
            Dim k As Integer
            Dim FlagEntrynew As Boolean = True
            ' Every selected row is copied, not just the current one.
            For rowIndex = 0 To DataGridView1.Rows.Count - 1
                If Not DataGridView1.Rows(rowIndex).Selected Then
                    'No actions are taken for unselected rows.
                Else
                    'This code performs a task for selected rows.

                    With frmScanSecuritiesSelected
                        FlagEntrynew = True
                        For k = 0 To .DataGridView1.Rows.Count - 1
                            ' An entry is skipped when the target already holds this path.
                            If .DataGridView1.Rows(k).Cells(2).Value = DataGridView1.Rows(rowIndex).Cells("FileName").Value Then
                                FlagEntrynew = False
                                Exit For
                            End If
                        Next
                        If FlagEntrynew Then
                            .DataGridView1.Rows.Add()
                            Dim IC As Integer = .DataGridView1.Rows.Count - 1
                            .DataGridView1.Rows(IC).Cells(0).Value = DataGridView1.Rows(rowIndex).Cells("Name").Value
                            .DataGridView1.Rows(IC).Cells(1).Value = DataGridView1.Rows(rowIndex).Cells("Symbol").Value
                            .DataGridView1.Rows(IC).Cells(2).Value = DataGridView1.Rows(rowIndex).Cells("FileName").Value
                        End If
                    End With
                End If
            Next
        ElseIf SelectSecuritiesForPortfolio Then
            Dim rowIndex As Integer
            Dim k As Integer
            Dim FlagEntrynew As Boolean = True
            For rowIndex = 0 To DataGridView1.Rows.Count - 1
                If Not DataGridView1.Rows(rowIndex).Selected Then
                    'No actions are taken for unselected rows.
                Else
                    'This code performs a task for selected rows.

                    With frmPMSScrips
                        FlagEntrynew = True
                        For k = 0 To .DataGridView1.Rows.Count - 1
                            ' The file path in column 2 of the target is the duplicate key; a
                            ' security already listed there is not added twice.
                            If .DataGridView1.Rows(k).Cells(2).Value = DataGridView1.Rows(rowIndex).Cells("FileName").Value Then
                                FlagEntrynew = False
                                Exit For
                            End If
                        Next
                        If FlagEntrynew Then

                            .DataGridView1.Rows.Add()

                            Dim IC As Integer = .DataGridView1.Rows.Count - 1
                            .DataGridView1.Rows(IC).Cells("Name").Value = DataGridView1.Rows(rowIndex).Cells("Name").Value
                            .DataGridView1.Rows(IC).Cells("Symbol").Value = DataGridView1.Rows(rowIndex).Cells("Symbol").Value
                            .DataGridView1.Rows(IC).Cells("FileName").Value = DataGridView1.Rows(rowIndex).Cells("FileName").Value
                            ' Each row added to the portfolio form gets a fresh uppercase GUID as
                            ' its UID.
                            .DataGridView1.Rows(IC).Cells("UID").Value = Guid.NewGuid.ToString.ToUpper

                        End If
                    End With
                End If
            Next
        ElseIf SelectSecuritiesForGroups Then
            Dim rowIndex As Integer
            Dim k As Integer
            Dim FlagEntrynew As Boolean = True
            For rowIndex = 0 To DataGridView1.Rows.Count - 1
                If Not DataGridView1.Rows(rowIndex).Selected Then
                    'No actions are taken for unselected rows.
                Else
                    'This code performs a task for selected rows.

                    With frmGroups
                        FlagEntrynew = True
                        For k = 0 To .DataGridView1.Rows.Count - 1
                            ' A duplicate is found the same way as for scanning, by the file path
                            ' in column 2.
                            If .DataGridView1.Rows(k).Cells(2).Value = DataGridView1.Rows(rowIndex).Cells("FileName").Value Then
                                FlagEntrynew = False
                                Exit For
                            End If
                        Next
                        If FlagEntrynew Then

                            .DataGridView1.Rows.Add()

                            Dim IC As Integer = .DataGridView1.Rows.Count - 1
                            .DataGridView1.Rows(IC).Cells(0).Value = DataGridView1.Rows(rowIndex).Cells("Name").Value
                            .DataGridView1.Rows(IC).Cells(1).Value = DataGridView1.Rows(rowIndex).Cells("Symbol").Value
                            .DataGridView1.Rows(IC).Cells(2).Value = DataGridView1.Rows(rowIndex).Cells("FileName").Value
                        End If
                    End With
                End If
            Next
        End If

        ' The results are cleared before closing so a reopened form starts empty.
        DataGridView1.Visible = False
        DataGridView1.Rows.Clear()
        txtSearchecurity.Text = ""
        Application.DoEvents()
        Me.Close()
        Application.DoEvents()

    End Sub
    '15072009

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Empty values tell frmSelectSecurity that nothing was chosen; the shared Temps variables
        ' keep whatever they held before.
        frmSelectSecurity.SearchTempsSelectedFile = ""
        frmSelectSecurity.SearchTempsSelectedName = ""
        frmSelectSecurity.SearchTempsSelectedSymbol = ""
        frmSelectSecurity.SearchTempsSelectedPath = ""
        DataGridView1.Visible = False
        DataGridView1.Rows.Clear()
        txtSearchecurity.Text = ""
        Application.DoEvents()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking applies the current row as if Apply were pressed.
    ''' </summary>
    Private Sub DataGridView1_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        cmdApply_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Enter in the search box runs the search.
    ''' </summary>
    Private Sub txtSearchecurity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearchecurity.KeyPress

        If e.KeyChar = Chr(13) Then
            cmdSearch_Click(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking anywhere in a cell, not only on its content, also applies.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        cmdApply_Click(Nothing, Nothing)
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        ' CurrentRow is Nothing while the grid is being cleared or filled, so the handler returns
        ' early then.
        If DataGridView1.CurrentRow Is Nothing Then
            Exit Sub
        End If
        ' Shows the folder of the selected security's file.
        txtDataFolder.Text = My.Computer.FileSystem.GetParentPath(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value)
    End Sub

    Private Sub cmbSearchIn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearchIn.SelectedIndexChanged
        ' Index 0 is names, 1 symbols and 2 both, matching the cases in the search.
        Select Case cmbSearchIn.SelectedIndex
            Case 0
                Label1.Text = "Enter your Search Characters in the TextBox above" & vbCrLf & vbCrLf & "These Characters will be Searched" & vbCrLf & vbCrLf & "WITHIN the Security Names"
            Case 1
                Label1.Text = "Enter your Search Characters in the TextBox above" & vbCrLf & vbCrLf & "These Characters will be Searched" & vbCrLf & vbCrLf & "WITHIN the Security Symbols"
            Case 2
                Label1.Text = "Enter your Search Characters in the TextBox above" & vbCrLf & vbCrLf & "These Characters will be Searched" & vbCrLf & vbCrLf & "WITHIN the Security Names and Symbols"
        End Select
    End Sub

    ''' <summary>
    ''' Writes the visible results as a named group file in the mcg folder under the system
    ''' directory, then reloads the group list.
    ''' </summary>
    Private Sub btnSaveAsGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAsGroup.Click
        Dim commonfolder As String
        Dim glistfile As String
        Dim gname As String
        Dim StrSaveCancel As String
        Dim c8, s1, i1 As String
        Dim sb1 As System.Text.StringBuilder

        ' Repeats until the user cancels, gives a new name, or agrees to overwrite an existing
        ' group.
        Do
            gname = ""
            StrSaveCancel = ""
            With frmGroupName
                .txtGroupName.Text = ""
                .ShowDialog()
                gname = .txtGroupName.Text
                StrSaveCancel = .SaveCancel
                .Close()
            End With
            ' Only a SaveCancel of "S" goes on; any other value leaves without writing.
            If StrSaveCancel <> "S" Then
                Exit Sub
            End If
            c8 = ""
            s1 = ""
            i1 = ""


            ' GetSystemDirectory fills a MAX_PATH buffer with the system folder; the mcg folder
            ' under it is created on first use.
            sb1 = New System.Text.StringBuilder(MAX_PATH)

            GetSystemDirectory(sb1, MAX_PATH)

            commonfolder = sb1.ToString + "\mcg"

            If Not My.Computer.FileSystem.DirectoryExists(commonfolder) Then
                My.Computer.FileSystem.CreateDirectory(commonfolder)
            End If
            Application.DoEvents()
            ' The name is trimmed, so " Banks " gives "<system folder>\mcg\Banks.g".
            glistfile = commonfolder & "\" & Trim(gname) & ".g"

            If My.Computer.FileSystem.FileExists(glistfile) = True Then

                ' Answering No asks for a name again; Yes leaves the loop and the old file is
                ' replaced.
                If MsgBox(" Security Group Already Exists." & vbCrLf & vbCrLf & " Do you want to Overwrite it ?     ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "VelriVia®") = MsgBoxResult.No Then
                Else
                    Exit Do
                End If

            Else
                Exit Do
            End If
        Loop
        If My.Computer.FileSystem.FileExists(glistfile) = True Then
            My.Computer.FileSystem.DeleteFile(glistfile)
        End If

        ' This path is built the same way as glistfile, and False opens the file for overwrite,
        ' not append.
        Dim eff As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(sb1.ToString & "\mcg\" & Trim(gname) & ".g", False)
        ' Rows are written sorted by file path, and the grid stays in that order afterwards.
        DataGridView1.Sort(DataGridView1.Columns(2), System.ComponentModel.ListSortDirection.Ascending)
        Application.DoEvents()
        Dim s As New Simple3Des("147852")
        Dim i As Integer
        For i = 0 To DataGridView1.Rows.Count - 1
            ' Hidden rows, those with an empty name or symbol, are left out of the group.
            If Not DataGridView1.Rows(i).Visible Then
                Continue For
            End If
            c8 = ""
            s1 = ""
            i1 = ""
            c8 = DataGridView1.Rows(i).Cells("Name").Value
            s1 = DataGridView1.Rows(i).Cells("Symbol").Value
            i1 = DataGridView1.Rows(i).Cells("FileName").Value
            ' Each line holds three separately encrypted fields joined by commas; every value
            ' passes through RemoveCommaAndLF before it is encrypted.
            eff.WriteLine(s.EncryptData(RemoveCommaAndLF(c8)) & "," & s.EncryptData(RemoveCommaAndLF(s1)) & "," & s.EncryptData(RemoveCommaAndLF(i1)))
        Next
        eff.Close()
        Application.DoEvents()

        ' The group list is reloaded so the new or replaced group shows at once.
        LoadSecurityGroups()

        Application.DoEvents()

    End Sub
    '15072009


End Class
