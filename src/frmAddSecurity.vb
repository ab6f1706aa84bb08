Public Class frmAddSecurity
    ''' <summary>
    ''' "Folder" or "Group" after OK. Cancel, or closing the window, leaves "" (the callers set
    ''' it to "" before they show the window).
    ''' </summary>
    Public FolderOrGroup As String = ""

    Private Sub frmAddSecurity_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If optFolder.Checked Then
            FolderOrGroup = "Folder"
        Else
            FolderOrGroup = "Group"
        End If
        Me.Close()
        My.Application.DoEvents()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        FolderOrGroup = ""
        Me.Close()
        My.Application.DoEvents()
    End Sub
End Class
