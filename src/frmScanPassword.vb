''' <summary>
''' Asks the password that protects a scanner's column formulas. OK sets ScanPassword, which the
''' scanner editor's save writes; Cancel leaves it empty, so the scanner is saved unprotected.
''' </summary>
Public Class frmScanPassword
    Private Sub frmScanPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If txtPassword.Text = "" Then
            MsgBox(" Password is Required     ", vbInformation, "DSS Navigator*")
            txtPassword.Focus()
            Exit Sub
        End If
        If txtPassword.Text <> txtConfirmPassword.Text Then
            MsgBox(" Password and Confirm Password do not Match     ", vbInformation, "DSS Navigator*")
            txtConfirmPassword.Focus()
            Exit Sub
        End If
        ScanPassword = txtPassword.Text
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The default instance is shown again for the next scanner, so it is left empty.
    ''' </summary>
    Private Sub frmScanPassword_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        txtPassword.Text = ""
        txtConfirmPassword.Text = ""
    End Sub
End Class
