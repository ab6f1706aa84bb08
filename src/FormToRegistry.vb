''' <summary>
''' Keeps a form's size and position in the registry under the program's key, one subkey per form
''' name (the sticky notes are named "StickyNote#####").
''' </summary>
Module FormToRegistry
    Private Const FormsKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia\Forms\"

    ''' <summary>Puts the form where SetFormSize last left it; a form never saved keeps its place.</summary>
    Public Sub GetFormSize(ByVal frm As Form)
        Dim W As Integer = My.Computer.Registry.GetValue(FormsKey & frm.Name, "Width", 0)
        Dim H As Integer = My.Computer.Registry.GetValue(FormsKey & frm.Name, "Height", 0)
        If W = 0 Or H = 0 Then Exit Sub
        frm.StartPosition = FormStartPosition.Manual
        frm.Bounds = New Rectangle(My.Computer.Registry.GetValue(FormsKey & frm.Name, "Left", frm.Left), _
                                   My.Computer.Registry.GetValue(FormsKey & frm.Name, "Top", frm.Top), W, H)
    End Sub

    Public Sub SetFormSize(ByVal frm As Form)
        ' A minimised or maximised form is saved with its normal size and place.
        Dim B As Rectangle = If(frm.WindowState = FormWindowState.Normal, frm.Bounds, frm.RestoreBounds)
        My.Computer.Registry.SetValue(FormsKey & frm.Name, "Left", B.Left)
        My.Computer.Registry.SetValue(FormsKey & frm.Name, "Top", B.Top)
        My.Computer.Registry.SetValue(FormsKey & frm.Name, "Width", B.Width)
        My.Computer.Registry.SetValue(FormsKey & frm.Name, "Height", B.Height)
    End Sub
End Module
