' Lets the user pick, apply, add, edit and delete colour schemes kept as ".cs" files in an "mccs"
' folder under the Windows system directory. The combo box is filled from that folder's file
' names. Applying a scheme passes the selected name to SetColorScheme and then loads the matching
' file with LoadColourScheme. Adding and editing open frmColours as a modal dialog, then refill or
' reselect the list and reapply.
Imports VB = Microsoft.VisualBasic
Public Class frmColorSchemes

    Private Sub frmColorSchemes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme   'setting forms background color as per Theme

        LoadColorScheme()

        Dim STemp As String = GetColourScheme()

        ' An empty or placeholder scheme name falls back to the built-in "SBCM - Cool Gray", so
        ' the combo box starts on a real scheme.
        If STemp = "None" Or STemp = "Default" Or STemp = "" Then STemp = "SBCM - Cool Gray"

        cmbColorScheme.Text = STemp

    End Sub

    Private Sub LoadColorScheme()
        cmbColorScheme.Items.Clear()
        Dim STemp As String, Path As String, sb As System.Text.StringBuilder
        sb = New System.Text.StringBuilder(MAX_PATH)
        Call GetSystemDirectory(sb, MAX_PATH)  'getting sys dir to MCCS folder
        STemp = sb.ToString()
        Path = STemp & "\mccs"

        ' The folder is created when it is missing, so GetFiles below finds an empty folder
        ' instead of a missing one on first use.
        If Not My.Computer.FileSystem.DirectoryExists(Path) Then My.Computer.FileSystem.CreateDirectory(Path)
        My.Application.DoEvents()

        For Each STemp In My.Computer.FileSystem.GetFiles(Path)
            ' Drops the last three characters of each file name, the ".cs" extension, so "Blue.cs"
            ' is listed as "Blue". Every file in the folder is listed, whatever its extension.
            cmbColorScheme.Items.Add(My.Computer.FileSystem.GetName(STemp).Substring(0, Len(My.Computer.FileSystem.GetName(STemp)) - 3))
        Next

    End Sub

    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNew.Click
        Dim xForm As New frmColours()
        xForm.OriginalScheme = GetColourScheme()
        xForm.ShowDialog()

        ' On cancel, the scheme that was current before the dialog opened is selected again and
        ' reapplied.
        If xForm.CancelButtonclicked = True Then
            cmbColorScheme.Text = xForm.OriginalScheme
            xForm.Dispose()
            cmdApply_Click(Nothing, Nothing)
            Exit Sub
        End If

        xForm.Dispose()
        xForm = Nothing
        ' The list is refilled so that a newly saved scheme appears before the current scheme is
        ' selected.
        LoadColorScheme()

        Dim STemp As String
        STemp = GetColourScheme()  'get cur scheme

        cmbColorScheme.Text = STemp

    End Sub

    Private Sub cmbColorScheme_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbColorScheme.SelectedIndexChanged
        ' Schemes whose names start with "SBCM" hide Edit and Delete, so they cannot be changed
        ' from this form.
        If cmbColorScheme.Text.StartsWith("SBCM") Then
            cmdEdit.Visible = False
            cmdDelete.Visible = False
        Else
            cmdEdit.Visible = True
            cmdDelete.Visible = True
        End If
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If MsgBox(" Do you want to Delete Colour Scheme '" & cmbColorScheme.Text & "' ?     ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "VelriVia®") = MsgBoxResult.No Then Exit Sub

        Dim Path As String, sb As System.Text.StringBuilder
        sb = New System.Text.StringBuilder(MAX_PATH)
        Call GetSystemDirectory(sb, MAX_PATH)  'getting sys dir to MCCS folder
        ' Rebuilds the file name from the combo text, reversing the extension stripping done in
        ' LoadColorScheme.
        Path = sb.ToString() & "\mccs\" & cmbColorScheme.Text & ".cs"

        If My.Computer.FileSystem.FileExists(Path) Then My.Computer.FileSystem.DeleteFile(Path)
        My.Application.DoEvents()

        LoadColorScheme()

        ' Selects the first scheme left after the delete, if any remain.
        If cmbColorScheme.Items.Count > 0 Then cmbColorScheme.SelectedIndex = 0
        cmdDelete.Visible = False

        cmdApply_Click(Nothing, Nothing)

    End Sub

    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        SetColorScheme(cmbColorScheme.Text)

        Dim Path As String, sb As System.Text.StringBuilder
        sb = New System.Text.StringBuilder(MAX_PATH)
        Call GetSystemDirectory(sb, MAX_PATH)  'getting sys dir to MCCS folder
        Path = sb.ToString() & "\mccs\" & cmbColorScheme.Text & ".cs"
        Call LoadColourScheme(Path)

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim SAns As String
        SAns = GetColourScheme()
        ' Remembers the scheme that was current before editing, so it can be reselected and
        ' reapplied after the dialog closes.
        If SAns = "" Then SAns = "Default"

        Dim xForm As New frmColours()
        With xForm
            .OriginalScheme = cmbColorScheme.Text
            .EditMode = True
            .txtName.Text = cmbColorScheme.Text
            .txtName.TabStop = False
            .cmdResetToDefault.Visible = False
            .ShowDialog()
        End With

        cmbColorScheme.Text = SAns

        cmdApply_Click(Nothing, Nothing)

        xForm.Dispose()
        xForm = Nothing

    End Sub

End Class
