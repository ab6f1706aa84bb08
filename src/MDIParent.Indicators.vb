Partial Public Class MDIParent

    ''' <summary>Add Indicator (menu and the Indicators drop-down) opens the dialog on the active chart.</summary>
    Private Sub AddIndicatorToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddIndicatorToolStripMenuItem1.Click, ToolStripMenuItem22.Click
        If Not TypeOf ActiveMdiChild Is frmShowChart Then Exit Sub
        Using Dialog As New frmFunctionProperties
            Dialog.ShowDialog()
        End Using
    End Sub

End Class
