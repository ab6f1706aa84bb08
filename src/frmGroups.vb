Public Class frmGroups
    ''' <summary>
    ''' The group to edit; "" makes a new group. Set it before the window is shown. The pickers
    ''' (frmSelectSecurity, frmSelectSecurityFromGroup, frmSearchSecurity) add to DataGridView1
    ''' while SelectSecuritiesForGroups is True, which Add sets around them.
    ''' </summary>
    Public GRPNameForEditing As String = ""

    Private Sub frmGroups_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
    End Sub

    Private Sub frmGroups_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        DataGridView1.Rows.Clear()
        If GRPNameForEditing = "" Then
            Me.Text = " New Security Group"
        Else
            Me.Text = " Security Group : " & GRPNameForEditing
        End If
        ' The group file is <system directory>\mcg\<group name>.g: per line the encrypted name,
        ' symbol and data file path, as frmSelectSecurityFromGroup reads it.
        Dim MCG As String = GetSystemDir() & "\mcg\" & GRPNameForEditing & ".g"
        If GRPNameForEditing <> "" AndAlso My.Computer.FileSystem.FileExists(MCG) Then
            Dim myDES As New Simple3Des("147852")
            Using MyReader1 As New Microsoft.VisualBasic.FileIO.TextFieldParser(MCG)
                MyReader1.TextFieldType = FileIO.FieldType.Delimited
                MyReader1.SetDelimiters(",")
                While Not MyReader1.EndOfData
                    Try
                        Dim currentRow As String() = MyReader1.ReadFields()
                        DataGridView1.Rows.Add(AddCommaAndLF(myDES.DecryptData(currentRow(0))), _
                                               AddCommaAndLF(myDES.DecryptData(currentRow(1))), _
                                               AddCommaAndLF(myDES.DecryptData(currentRow(2))))
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    End Try
                End While
            End Using
        End If
        ManageDataGridView()
    End Sub

    Private Sub ManageDataGridView()
        DataGridView1.Sort(DataGridView1.Columns("Name"), System.ComponentModel.ListSortDirection.Ascending)
        DataGridView1.Visible = DataGridView1.Rows.Count > 0
        lblNothingToDisplay.Visible = Not DataGridView1.Visible
        cmdRemove.Visible = DataGridView1.Visible
        txtCount.Text = DataGridView1.Rows.Count
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        With frmAddSecurity
            .FolderOrGroup = ""
            ' With no security groups the folder route is taken without asking, as in frmAlert.
            If My.Forms.MDIParent.DGSecurityGroups.Rows.Count = 0 Then
                .FolderOrGroup = "Folder"
            Else
                .ShowDialog()
            End If
            SelectSecuritiesForGroups = True
            If .FolderOrGroup = "Folder" Then frmSelectSecurity.ShowDialog()
            If .FolderOrGroup = "Group" Then frmSelectSecurityFromGroup.ShowDialog()
            SelectSecuritiesForGroups = False
            .Close()
        End With
        ManageDataGridView()
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        For Each Row As DataGridViewRow In DataGridView1.SelectedRows
            DataGridView1.Rows.Remove(Row)
        Next
        ManageDataGridView()
    End Sub

    ''' <summary>
    ''' Saves the list as &lt;system folder&gt;\mcg\&lt;name&gt;.g, the name asked for in
    ''' frmGroupName as frmSearchSecurity does; an edited group keeps its name unless changed.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim gname As String
        Dim StrSaveCancel As String
        Dim glistfile As String

        ' Asked again when an existing group other than the edited one is not to be overwritten.
        Do
            With frmGroupName
                .txtGroupName.Text = GRPNameForEditing
                .SaveCancel = ""
                .ShowDialog()
                gname = Trim(.txtGroupName.Text)
                StrSaveCancel = .SaveCancel
                .Close()
            End With
            If StrSaveCancel <> "S" Or gname = "" Then Exit Sub
            If Not My.Computer.FileSystem.DirectoryExists(GetSystemDir() & "\mcg") Then
                My.Computer.FileSystem.CreateDirectory(GetSystemDir() & "\mcg")
            End If
            glistfile = GetSystemDir() & "\mcg\" & gname & ".g"
        Loop While gname <> GRPNameForEditing AndAlso My.Computer.FileSystem.FileExists(glistfile) AndAlso _
            MsgBox(" Security Group Already Exists." & vbCrLf & vbCrLf & " Do you want to Overwrite it ?     ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "VelriVia®") = MsgBoxResult.No

        ' The lines are written in path order, as frmSearchSecurity writes them.
        DataGridView1.Sort(DataGridView1.Columns("FileName"), System.ComponentModel.ListSortDirection.Ascending)
        Dim s As New Simple3Des("147852")
        Dim eff As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(glistfile, False)
        For Each Row As DataGridViewRow In DataGridView1.Rows
            eff.WriteLine(s.EncryptData(RemoveCommaAndLF(Row.Cells("Name").Value)) & "," & _
                          s.EncryptData(RemoveCommaAndLF(Row.Cells("Symbol").Value)) & "," & _
                          s.EncryptData(RemoveCommaAndLF(Row.Cells("FileName").Value)))
        Next
        eff.Close()

        ' The group list is reloaded so a new group shows up.
        LoadSecurityGroups()
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
