''' <summary>
''' The securities a scanner scans: DataGridView1 holds Name, Symbol and FileName. The editor's Load
''' fills it from the scanner's mcns list and its save writes it back; the pickers add to it while
''' SelectSecuritiesForScanning is True.
''' </summary>
Public Class frmScanSecuritiesSelected
    Private Sub frmScanSecuritiesSelected_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        With frmAddSecurity
            .FolderOrGroup = ""
            ' With no security groups, the folder-or-group choice is skipped.
            If My.Forms.MDIParent.DGSecurityGroups.Rows.Count = 0 Then
                .FolderOrGroup = "Folder"
            Else
                .ShowDialog()
            End If
            SelectSecuritiesForScanning = True
            If .FolderOrGroup = "Folder" Then frmSelectSecurity.ShowDialog()
            If .FolderOrGroup = "Group" Then frmSelectSecurityFromGroup.ShowDialog()
            SelectSecuritiesForScanning = False
            .Close()
        End With
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        For Each Row As DataGridViewRow In DataGridView1.SelectedRows
            DataGridView1.Rows.Remove(Row)
        Next
    End Sub

    ''' <summary>
    ''' Closing a dialog only hides it, so the list stays for the editor's save to read.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
