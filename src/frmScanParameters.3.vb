Partial Public Class frmScanParameters
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles binds through the WithEvents field cmdCancel, declared in the other half of this
    ''' partial class. Nothing from the fields is read or saved here.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' If the form was shown with ShowDialog, Close sets DialogResult to Cancel when it is
        ' still None. It also hides rather than disposes the form, so the caller can still read
        ' its controls and must dispose it.
        Me.Close()
    End Sub

End Class
