''' <summary>
''' A dialog that captures one buy or sell entry. Each time it is shown it resets its fields and
''' SaveCancel, the amount follows quantity times rate, and the Save or Cancel buttons set
''' SaveCancel before closing. The caller reads SaveCancel and the fields after the dialog closes.
''' </summary>
Public Class frmPMSTransactionDetails
    ''' <summary>
    ''' "Save" after Save, "Cancel" after Cancel or when the window is closed.
    ''' </summary>
    Public SaveCancel As String = "Cancel"

    Private Sub frmPMSTransactionDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
    End Sub

    Private Sub frmPMSTransactionDetails_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        ' This resets on every showing, so closing with the title bar reports "Cancel" even if the
        ' previous showing ended with Save.
        SaveCancel = "Cancel"
        DateTimePicker1.Value = Today
        cmbType.SelectedIndex = 0
        nudQuantity.Value = nudQuantity.Minimum
        nudRate.Value = 0
        txtRemarks.Text = ""
    End Sub

    ''' <summary>
    ''' Math.Min caps the product at nudAmount's Maximum, because assigning a larger Value throws.
    ''' For example, with a Maximum of 1,000,000, a quantity of 1000 at rate 5000 gives 5,000,000
    ''' and is stored as 1,000,000.
    ''' </summary>
    Private Sub nudQuantityRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudQuantity.ValueChanged, nudRate.ValueChanged
        ' The amount follows quantity times rate; it can still be typed over (charges, rounding).
        nudAmount.Value = Math.Min(nudAmount.Maximum, nudQuantity.Value * nudRate.Value)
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
