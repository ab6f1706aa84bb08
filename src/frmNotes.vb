''' <summary>
''' Lets the user view and edit plain-text notes for the chart in the main window's active MDI
''' child, using the file path held in that chart's FileMCI4. Load and save each look up the active
''' child separately, so saving writes to whichever chart is active at that moment.
''' </summary>
Public Class frmNotes

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim frmS As frmShowChart
        frmS = My.Forms.MDIParent.ActiveMdiChild
        ' Saving as plain text matches how the load reads the file, so no formatting is stored.
        RichTextBox1.SaveFile(frmS.FileMCI4, RichTextBoxStreamType.PlainText)
        Me.Close()
        My.Application.DoEvents()
    End Sub

    Private Sub frmNotes_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        RichTextBox1.Focus()
    End Sub

    Private Sub frmNotes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Making the main window the owner keeps this form above it.
        Me.Owner = My.Forms.MDIParent

        Me.BackColor = FormBackColorAsPerTheme

        Dim frmS As frmShowChart
        frmS = My.Forms.MDIParent.ActiveMdiChild
        Me.Text = " Notes on " & frmS.SecurityName
        ' The box is cleared first so that a chart without a notes file shows an empty box.
        RichTextBox1.Text = ""
        If My.Computer.FileSystem.FileExists(frmS.FileMCI4) Then
            RichTextBox1.LoadFile(frmS.FileMCI4, RichTextBoxStreamType.PlainText)
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
        My.Application.DoEvents()
    End Sub

End Class
