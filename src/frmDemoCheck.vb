''' <summary>
''' Shows how many evaluation runs remain, using DEMOCOUNT(), and offers three paths: online
''' verification, continuing without registration, or re-registration. Each path sets the shared
''' ShowRegistrationForm flag before the form closes, and the caller can read it afterwards. When no
''' runs remain, closing the form without that flag set ends the application.
''' </summary>
Public Class frmDemoCheck

    Private Sub btnVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerify.Click
        ShowRegistrationForm = False
        ' If the connection check fails, the flag stays False and the form stays open.
        If CheckForInternetConnection() = False Then Exit Sub
        ShowRegistrationForm = True
        Me.Close()
    End Sub

    Private Sub frmDemoCheck_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        frmRegVerification.Hide()
    End Sub

    Private Sub frmDemoCheck_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' FormClosing also runs after Me.Close(), so the buttons that lead to registration set the
        ' flag first to avoid being ended here.
        If DEMOCOUNT() <= 0 Then
            If ShowRegistrationForm = False Then End
        End If

    End Sub

    Private Sub frmDemoCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ShowRegistrationForm = False
        Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
        lblNoOfTimes.Text = DEMOCOUNT()
        If DEMOCOUNT() = 1 Then
            lblInfo5.Text = "more time"
        End If
        ' A count of zero or below hides the count labels; otherwise Cancel is widened into a
        ' continue-evaluation button.
        If DEMOCOUNT() <= 0 Then
            lblInfo4.Visible = False
            lblInfo5.Visible = False
            lblNoOfTimes.Visible = False
            lblInfo6.Visible = True
            lblInfo7.Visible = False
        Else
            btnCancel.Text = "Click Here, to Continue Evaluation, WITHOUT Registration"
            btnCancel.Width = 459
            btnCancel.Location = New Point(10, 244)
        End If
        Select Case MCVersion
            Case "MC"
                Me.Text = " VelriVia® Standard"
            Case "MCP"
                Me.Text = " VelriVia® Professional"
            Case "MCU"
                Me.Text = " VelriVia® Ultimate"
        End Select

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ShowRegistrationForm = False
        If DEMOCOUNT() <= 0 Then End
        Me.Close()
        My.Application.DoEvents()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Setting the flag before Close keeps FormClosing from ending the application when no runs
        ' remain.
        ShowRegistrationForm = True
        Me.Close()
        frmRe_Registration.ShowDialog()
    End Sub

End Class
