Public Class frmAlertDetails
    ''' <summary>
    ''' "Save" after Save, "Cancel" after Cancel or when the window is closed.
    ''' </summary>
    Public SaveCancel As String = "Cancel"

    Private Sub frmAlertDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
    End Sub

    Private Sub frmAlertDetails_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        ' The caller fills Name, Symbol and FileName before it shows the window; the condition
        ' starts afresh each time.
        SaveCancel = "Cancel"
        cmbOHLCV.SelectedIndex = 3
        cmbCondition.SelectedIndex = 0
        txtValue.Text = ""
        txtMessage.Text = ""
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveCancel = "Save"
        Me.Close()
        My.Application.DoEvents()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        SaveCancel = "Cancel"
        Me.Close()
        My.Application.DoEvents()
    End Sub
End Class
