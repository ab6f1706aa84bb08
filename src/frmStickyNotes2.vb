''' <summary>
''' A sticky note. The main window opens one for each file in the system folder's mcsn folder,
''' names it "StickyNote#####" and deletes the file; the note writes itself back there under its
''' name, with its size and position, when it closes. An emptied note is not written back.
''' </summary>
Public Class frmStickyNotes2

    Private Sub frmStickyNotes2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Notes still open when the program ends get no FormClosing, so they are written then: the
        ' main window ends the program with End, which raises no ApplicationExit.
        AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf SaveNote
    End Sub

    Private Sub frmStickyNotes2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler AppDomain.CurrentDomain.ProcessExit, AddressOf SaveNote
        SaveNote(Nothing, Nothing)
    End Sub

    Private Sub SaveNote(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sb As New System.Text.StringBuilder(MAX_PATH)
        GetSystemDirectory(sb, MAX_PATH)
        If Trim(RichTextBox1.Text) <> "" Then
            My.Computer.FileSystem.CreateDirectory(sb.ToString & "\mcsn")
            RichTextBox1.SaveFile(sb.ToString & "\mcsn\" & Me.Name, RichTextBoxStreamType.RichText)
        End If
        FormToRegistry.SetFormSize(Me)
    End Sub

End Class
