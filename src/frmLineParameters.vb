''' <summary>
''' Start and end of a trend line: the chart fills the dates and values, and reads them back only
''' when OK has set LineUpdate.
''' </summary>
Public Class frmLineParameters

    Private Sub frmLineParameters_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = FormBackColorAsPerTheme
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        LineUpdate = True
        Me.Close()
        My.Application.DoEvents()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
        My.Application.DoEvents()
    End Sub

End Class
