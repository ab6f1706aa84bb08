Public Class frmSelectSecurity
    ''' <summary>
    ''' True when the window was closed without a security being taken; False after Select/Open
    ''' or a pick made through the search.
    ''' </summary>
    Public CloseClicked As Boolean = False

    ''' <summary>
    ''' The security picked in frmSearchSecurity, which fills these (full data file path, name,
    ''' symbol, folder). Cleared before each search; still "" when the search picked nothing.
    ''' </summary>
    Public SearchTempsSelectedFile As String = ""
    Public SearchTempsSelectedName As String = ""
    Public SearchTempsSelectedSymbol As String = ""
    Public SearchTempsSelectedPath As String = ""

    Private Sub frmSelectSecurity_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
        ' The root folder is the one the search and the trade simulator look below.
        txtRootFolder.Text = GetLastSecurityPath()
        ListDataFolders()
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        FolderBrowserDialog1.SelectedPath = txtRootFolder.Text
        If FolderBrowserDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        txtRootFolder.Text = FolderBrowserDialog1.SelectedPath
        SetLastSecurityPath(txtRootFolder.Text)
        ListDataFolders()
    End Sub

    ''' <summary>
    ''' Lists the data folders (those holding a MASTER file): the root itself and every folder
    ''' below it, leaving out the folders the search leaves out.
    ''' </summary>
    Private Sub ListDataFolders()
        cmbDataFolder.Items.Clear()
        DataGridView1.Rows.Clear()
        Dim Root As String = txtRootFolder.Text
        If Root <> "" AndAlso My.Computer.FileSystem.DirectoryExists(Root) Then
            If My.Computer.FileSystem.FileExists(Root & "\MASTER") Then cmbDataFolder.Items.Add(Root)
            For Each Dire As String In IO.Directory.GetDirectories(Root, "*", IO.SearchOption.AllDirectories)
                Dim DireName As String = My.Computer.FileSystem.GetName(Dire)
                If DireName = "VelriVia Info" Or DireName = "VelriVia Data" Or DireName = "MSSmart" Then Continue For
                If My.Computer.FileSystem.FileExists(Dire & "\MASTER") Then cmbDataFolder.Items.Add(Dire)
            Next
        End If
        ' Selecting the first folder lists its securities.
        If cmbDataFolder.Items.Count > 0 Then cmbDataFolder.SelectedIndex = 0
        ManageDataGridView()
    End Sub

    Private Sub cmbDataFolder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDataFolder.SelectedIndexChanged
        DataGridView1.Rows.Clear()
        Dim Folder As New Portfolio(cmbDataFolder.Text, True, False)
        For i As Integer = 0 To Folder.SecurityCount - 1
            ' The FileName cell holds the full path: the folder plus the security's data file.
            DataGridView1.Rows.Add(Folder.Security(i).Name, Folder.Security(i).Symbol, cmbDataFolder.Text & "\" & Folder.Security(i).FileName)
        Next
        DataGridView1.Sort(DataGridView1.Columns("Name"), System.ComponentModel.ListSortDirection.Ascending)
        ManageDataGridView()
    End Sub

    Private Sub ManageDataGridView()
        ' The "Nothing to Display" label stands in for an empty list.
        DataGridView1.Visible = DataGridView1.Rows.Count > 0
        lblNothingToDisplay.Visible = Not DataGridView1.Visible
        cmdApply.Enabled = DataGridView1.Visible
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub

    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        TempsSelectedName = DataGridView1.CurrentRow.Cells("Name").Value
        TempsSelectedSymbol = DataGridView1.CurrentRow.Cells("Symbol").Value
        TempsSelectedFile = DataGridView1.CurrentRow.Cells("FileName").Value
        TempsSelectedPath = My.Computer.FileSystem.GetParentPath(TempsSelectedFile) & "\"

        ' As in frmSearchSecurity, only the first target whose flag is set gets the selection:
        ' alert (the current row), then scanning, portfolio and groups (every selected row).
        If SelectSecuritiesForAlert Then
            SelectedSecurityName = TempsSelectedName
            SelectedSecuritySymbol = TempsSelectedSymbol
            SelectedSecurityFileName = TempsSelectedFile
        ElseIf SelectSecuritiesForScanning Then
            AddSelectedRows(frmScanSecuritiesSelected.DataGridView1, False)
        ElseIf SelectSecuritiesForPortfolio Then
            AddSelectedRows(frmPMSScrips.DataGridView1, True)
        ElseIf SelectSecuritiesForGroups Then
            AddSelectedRows(frmGroups.DataGridView1, False)
        End If

        CloseClicked = False
        Me.Close()
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Appends the selected securities to a caller's list (0 Name, 1 Symbol, 2 FileName), leaving
    ''' out a file already listed; a portfolio entry gets a new uppercase GUID as its UID.
    ''' </summary>
    Private Sub AddSelectedRows(ByVal Target As DataGridView, ByVal WithUID As Boolean)
        For Each Row As DataGridViewRow In DataGridView1.SelectedRows
            Dim FlagEntrynew As Boolean = True
            For k As Integer = 0 To Target.Rows.Count - 1
                If Target.Rows(k).Cells(2).Value = Row.Cells("FileName").Value Then
                    FlagEntrynew = False
                    Exit For
                End If
            Next
            If FlagEntrynew Then
                Dim IC As Integer = Target.Rows.Add(Row.Cells("Name").Value, Row.Cells("Symbol").Value, Row.Cells("FileName").Value)
                If WithUID Then Target.Rows(IC).Cells("UID").Value = Guid.NewGuid.ToString.ToUpper
            End If
        Next
    End Sub

    ''' <summary>
    ''' The search: frmSearchSecurity hands its pick on itself (the Temps* values, the alert
    ''' values or the caller's list). A pick also ends this window as Select does. Called without
    ''' this window open (File.SearchSecurity), it is the search alone.
    ''' </summary>
    Public Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SearchTempsSelectedFile = ""
        SearchTempsSelectedName = ""
        SearchTempsSelectedSymbol = ""
        SearchTempsSelectedPath = ""
        frmSearchSecurity.ShowDialog()
        If SearchTempsSelectedFile = "" Then Exit Sub
        CloseClicked = False
        If Me.Visible Then Me.Close()
        My.Application.DoEvents()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmSelectSecurity_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Closed with nothing taken unless Select or the search takes a security.
        If Me.Visible Then CloseClicked = True
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        cmdApply_Click(Nothing, Nothing)
    End Sub
End Class
