''' <summary>
''' The indicator data window. frmShowChart.UpdateDataInWindow fills it: AddLabel puts one row of
''' labels a series into Panel1, and a chart with no indicator file shows lblNoData instead.
''' </summary>
Public Class frmDataWindow

    Private Sub frmDataWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = FormBackColorAsPerTheme
    End Sub

    ''' <summary>
    ''' Removes every row AddLabel put into Panel1 and shows the empty panel again, ready for the
    ''' rows of the chart that UpdateDataInWindow reads next.
    ''' </summary>
    Public Sub ResetAllLabels()
        For i As Integer = Panel1.Controls.Count - 1 To 0 Step -1
            Panel1.Controls(i).Dispose()
        Next
        lblNoData.Visible = False
        Panel1.Visible = True
    End Sub

End Class
