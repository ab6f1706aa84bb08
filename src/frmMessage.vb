''' <summary>
''' One message of the message log. frmMessageLog fills the date and subject and shows each part
''' the message has (text, picture, RTF file); the parts left hidden take no room.
''' </summary>
Public Class frmMessage

    Private Sub frmMessage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = FormBackColorAsPerTheme
    End Sub

    Private Sub frmMessage_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The RTF part fills the rest of the window; without one, the last part shown does.
        If Not rtbMessage.Visible Then
            If pctMessage.Visible Then pctMessage.Dock = DockStyle.Fill Else txtMessage.Dock = DockStyle.Fill
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
        My.Application.DoEvents()
    End Sub

End Class
