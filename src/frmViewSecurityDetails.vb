''' <summary>
''' Hides itself and asks the MDI parent to run the double-click handler of one of its two grids,
''' chosen by DataGridViewNumber, then closes through the cancel handler.
''' </summary>
Public Class frmViewSecurityDetails
    ''' <summary>
    ''' A value of 1 selects DataGridView1; any other value, including the default 0, selects
    ''' DataGridView2.
    ''' </summary>
    Public DataGridViewNumber As Integer

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
        My.Application.DoEvents()
    End Sub

    Private Sub btnOpenSecurity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenSecurity.Click
        Me.Hide()
        With My.Forms.MDIParent
            If DataGridViewNumber = 1 Then
                .DataGridView1_CellContentDoubleClick(Nothing, Nothing)
            Else
                .DataGridView2_CellContentDoubleClick(Nothing, Nothing)
            End If
        End With
        ' Closes only after the parent's handler has returned.
        cmdCancel_Click(Nothing, Nothing)
    End Sub
    Private Sub frmViewSecurityDetails_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
    End Sub
End Class
