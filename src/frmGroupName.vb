' Dialog that asks for a security group name and records in the public SaveCancel field whether
' the user saved ("S") or cancelled ("C"), so the caller can read that choice after the form
' closes.
Option Explicit On
Public Class frmGroupName
    ''' <summary>
    ''' Set only by the two buttons, so it stays Nothing if the form is closed another way.
    ''' </summary>
    Public SaveCancel As String
    Private Sub frmGroupName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        SaveCancel = "C"
        Me.Close()
        My.Application.DoEvents()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Set after the check, so a rejected empty name leaves SaveCancel unchanged.
        If txtGroupName.Text = "" Then
            MsgBox(" Security Group Name Required     ", vbExclamation, "VelriVia®")
            txtGroupName.Focus()
            Exit Sub
        End If
        SaveCancel = "S"
        Me.Close()
        My.Application.DoEvents()
    End Sub
End Class
