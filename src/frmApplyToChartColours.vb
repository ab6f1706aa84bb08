''' <summary>
''' Lets the user choose an up, neutral and down colour, each held as a swatch's BackColor and
''' edited through the one shared colour dialog; Cancel marks OKCancel before closing.
''' </summary>
Public Class frmApplyToChartColours

    ''' <summary>
    ''' Only cmdCancel sets this, to "Cancel"; OK or closing the window leaves it empty.
    ''' </summary>
    Public OKCancel As String = ""

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Me.ColorDialog1.AnyColor = True
        Me.ColorDialog1.AllowFullOpen = True
        ' Seeding the picker with the current swatch means cancelling the picker hands back that
        ' same colour, leaving the swatch unchanged.
        Me.ColorDialog1.Color = Me.pctUp.BackColor
        Me.ColorDialog1.ShowDialog()
        Me.pctUp.BackColor = Me.ColorDialog1.Color
    End Sub

    Private Sub btnNeutral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNeutral.Click
        Me.ColorDialog1.AnyColor = True
        Me.ColorDialog1.AllowFullOpen = True
        Me.ColorDialog1.Color = Me.pctNeutral.BackColor
        Me.ColorDialog1.ShowDialog()
        Me.pctNeutral.BackColor = Me.ColorDialog1.Color
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Me.ColorDialog1.AnyColor = True
        Me.ColorDialog1.AllowFullOpen = True
        Me.ColorDialog1.Color = Me.pctDown.BackColor
        Me.ColorDialog1.ShowDialog()
        Me.pctDown.BackColor = Me.ColorDialog1.Color
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        OKCancel = "Cancel"
        ' Closing a dialog only hides it, so the caller can still read the swatch colours.
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' OK changes no field, so the empty OKCancel is what tells it apart from Cancel.
        Me.Close()
    End Sub
End Class
