''' <summary>
''' The About box, shown at every start and from Help, About: the edition's name, the version
''' stored in the registry and the copyright. It closes itself after a few seconds.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = FormBackColorAsPerTheme
        lblProductName.Text = MCName
        ' The version is read as the main window's status bar reads it; a missing value leaves the
        ' label empty.
        Dim RegVersion As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "PROGVersion", "")
        If RegVersion = "" Then
            lblVersion.Text = ""
        Else
            lblVersion.Text = "Version " & RegVersion
        End If
        lblCopyright.Text = "Copyright © ELDELIN Solutions 2005-" & Year(Now)
        Timer1.Enabled = True
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click, Timer1.Tick
        Timer1.Enabled = False
        Me.Close()
        My.Application.DoEvents()
    End Sub

End Class
