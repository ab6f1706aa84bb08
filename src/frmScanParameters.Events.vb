' Drives the scanner-parameters dialog: on load it finds the saved scanner file whose name matches
' NavFLNMNM, decrypts it through ReadScannerRows and spreads its header row and up to ten column
' rows over the fields, the ten formula editors and frmScanSecuritiesSelected. Protected formulas
' stay hidden behind pnlPassword until Button4 accepts PasswordForFormula. cmdSaveCopy reuses
' cmdSave_Click with SaveAsCopy raised for the duration of that call. Typing in any editor sets
' that editor's own updated flag. pctHelp looks up the word at the caret in the function
' catalogue.
Partial Public Class frmScanParameters
    Inherits System.Windows.Forms.Form

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' When editing (NavFLNMNM set), reads the scanner file cmdSave wrote into the fields and its
    ''' securities list into frmScanSecuritiesSelected. Protected formulas stay behind pnlPassword.
    ''' </summary>
    Private Sub frmScanParameters_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Attaching the dialog to the MDI parent keeps it tied to the main window.
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
        cmbPeriodicity.SelectedIndex = 0
        cmdSecurities.Visible = True
        pctHelp.Visible = True
        ' Every file in the mcn folder is checked, and the first one whose GetNavFileNMNM result
        ' equals NavFLNMNM becomes FileToSave. If none matches, FileToSave keeps its earlier
        ' value.
        If NavFLNMNM <> "" AndAlso My.Computer.FileSystem.DirectoryExists(GetSystemDir() & "\mcn") Then
            For Each fl As String In My.Computer.FileSystem.GetFiles(GetSystemDir() & "\mcn")
                If GetNavFileNMNM(fl) = NavFLNMNM Then FileToSave = fl : Exit For
            Next
        End If
        If FileToSave <> "" Then
            Dim Titles() As TextBox = {txtColumnTitle1, txtColumnTitle2, txtColumnTitle3, txtColumnTitle4, txtColumnTitle5, txtColumnTitle6, txtColumnTitle7, txtColumnTitle8, txtColumnTitle9, txtColumnTitle10}
            Dim Shown() As CheckBox = {chkShowThisColumn1, chkShowThisColumn2, chkShowThisColumn3, chkShowThisColumn4, chkShowThisColumn5, chkShowThisColumn6, chkShowThisColumn7, chkShowThisColumn8, chkShowThisColumn9, chkShowThisColumn10}
            Dim Rows As List(Of String()) = ReadScannerRows(FileToSave)
            ' Row 0 is the header, read as name, description, data folder, periodicity, filter
            ' condition and formula password, in that order.
            txtName.Text = Rows(0)(0)
            txtDescription.Text = Rows(0)(1)
            txtDataFolder.Text = Rows(0)(2)
            cmbPeriodicity.Text = Rows(0)(3)
            SyntaxBoxFilterCondition.Document.Text = Rows(0)(4)
            PasswordForFormula = Rows(0)(5)
            ' An empty stored password means the formulas are not protected.
            IsProtected = (PasswordForFormula <> "")
            ' Rows 1 onward fill columns 1 onward, and the count is capped at ten. For example, a
            ' file with four rows fills columns 1 to 3 and leaves 4 to 10 at their designer
            ' values, while rows past the eleventh are ignored.
            For i As Integer = 1 To Math.Min(10, Rows.Count - 1)
                Titles(i - 1).Text = Rows(i)(0)
                ' Only the text "1" ticks the box; any other value leaves it unticked.
                Shown(i - 1).Checked = (Rows(i)(1) = "1")
                SyntaxBoxOf(i).Document.Text = Rows(i)(2)
            Next
            ' The securities list lives in mcns under the same name with an .ns extension. The
            ' first three fields of each row are appended to the grid of the shared
            ' frmScanSecuritiesSelected instance.
            If My.Computer.FileSystem.FileExists(GetSystemDir() & "\mcns\" & NavFLNMNM & ".ns") Then
                For Each Row As String() In ReadScannerRows(GetSystemDir() & "\mcns\" & NavFLNMNM & ".ns")
                    frmScanSecuritiesSelected.DataGridView1.Rows.Add(Row(0), Row(1), Row(2))
                Next
            End If
            cmdSaveCopy.Visible = True
        End If
        ' This runs after the file is read, so the panel reflects the loaded password. When no
        ' file was found, it uses whatever IsProtected already held.
        pnlPassword.Visible = IsProtected
    End Sub

    ''' <summary>
    ''' The rows of a scanner file, each field decrypted with the key the scanner files share.
    ''' </summary>
    Private Function ReadScannerRows(ByVal FLNM As String) As List(Of String())
        Dim D3 As New Simple3Des("147852")
        Dim Rows As New List(Of String())
        ' Fields are split on commas. Each field is decrypted separately by the same Simple3Des
        ' instance and then passed through AddCommaAndLF.
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(FLNM)
            MyReader.SetDelimiters(",")
            While Not MyReader.EndOfData
                Rows.Add(MyReader.ReadFields().Select(Function(F) AddCommaAndLF(D3.DecryptData(F))).ToArray)
            End While
        End Using
        Return Rows
    End Function

    Private Sub frmScanParameters_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' FSTTM is cleared here so focus is placed only on the first activation, not each time the
        ' window regains focus.
        If FSTTM Then
            FSTTM = False
            If pnlPassword.Visible Then txtPassword.Focus() Else txtName.Focus()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The dialog opens at the folder already entered.
        FolderBrowserDialog1.SelectedPath = txtDataFolder.Text
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then txtDataFolder.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>
    ''' The right password uncovers the formulas; IsProtected stays, so cmdSave keeps the password.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If txtPassword.Text = PasswordForFormula Then
            pnlPassword.Visible = False
            txtName.Focus()
        Else
            MsgBox(" Incorrect Password     ", vbCritical, "DSS Navigator*")
            txtPassword.Focus()
        End If
    End Sub

    Private Sub txtPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
        ' Enter acts like Button4. Setting Handled keeps the keystroke from reaching the text box.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Button4_Click(sender, e)
        End If
    End Sub

    Private Sub cmdSaveCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveCopy.Click
        ' SaveAsCopy is raised only for the duration of the cmdSave_Click call, so that the save
        ' routine can tell a copy from an ordinary save.
        SaveAsCopy = True
        cmdSave_Click(sender, e)
        SaveAsCopy = False
    End Sub

    Private Sub cmdSecurities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSecurities.Click
        ' The selection form is shown modally over this dialog.
        frmScanSecuritiesSelected.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows the catalogue's help for the function name at the caret of the shown column's editor,
    ''' or the catalogue's names when the caret is on none.
    ''' </summary>
    Private Sub pctHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctHelp.Click
        PopulateDSSNavigatorFunctionsArray()
        PopulateDSSNavigatorFunctionsStringsShowArrayStringShow()
        ' Tab index 0 maps to editor 1, so the editor matches the column tab on show.
        Dim Box As Alsing.Windows.Forms.SyntaxBoxControl = SyntaxBoxOf(tbColumns.SelectedIndex + 1)
        Dim First As Integer = Box.SelectionStart
        Dim Last As Integer = First
        ' These loops widen the caret position into the word of letters and digits around it. For
        ' "ABS(CLOSE)" with the caret at 6, First stops at 4 because of "(" and Last stops at 9
        ' because of ")", which gives "CLOSE".
        Do While First > 0 AndAlso Char.IsLetterOrDigit(Box.Text(First - 1))
            First -= 1
        Loop
        Do While Last < Box.TextLength AndAlso Char.IsLetterOrDigit(Box.Text(Last))
            Last += 1
        Loop
        Dim i As Integer = Array.IndexOf(DSSNavigatorFunctions, Box.Text.Substring(First, Last - First).ToUpper)
        ' IndexOf returns -1 when nothing matches. Any result not above zero, including a match at
        ' index 0, shows the full catalogue instead.
        If i > 0 Then
            MsgBox(DSSNavigatorFunctionsStringsShow(i), vbInformation, "DSS Navigator*")
        Else
            ' The names are joined with two spaces, and Trim drops the spaces at either end.
            MsgBox(Trim(Join(DSSNavigatorFunctions, "  ")), vbInformation, "DSS Navigator*")
        End If
    End Sub

    ''' <summary>
    ''' A key typed in an editor marks that column (or the filter condition) as changed.
    ''' </summary>
    Private Sub SyntaxBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SyntaxBox1.KeyPress, SyntaxBox2.KeyPress, SyntaxBox3.KeyPress, SyntaxBox4.KeyPress, SyntaxBox5.KeyPress, SyntaxBox6.KeyPress, SyntaxBox7.KeyPress, SyntaxBox8.KeyPress, SyntaxBox9.KeyPress, SyntaxBox10.KeyPress, SyntaxBoxFilterCondition.KeyPress
        ' The sender's control name picks the flag. Each editor has its own flag, and the flags
        ' are only set here, never cleared.
        Select Case CType(sender, Control).Name
            Case "SyntaxBox1" : SyntaxBox1FSTColumnUpdated = True
            Case "SyntaxBox2" : SyntaxBox2FSTColumnUpdated = True
            Case "SyntaxBox3" : SyntaxBox3FSTColumnUpdated = True
            Case "SyntaxBox4" : SyntaxBox4FSTColumnUpdated = True
            Case "SyntaxBox5" : SyntaxBox5FSTColumnUpdated = True
            Case "SyntaxBox6" : SyntaxBox6FSTColumnUpdated = True
            Case "SyntaxBox7" : SyntaxBox7FSTColumnUpdated = True
            Case "SyntaxBox8" : SyntaxBox8FSTColumnUpdated = True
            Case "SyntaxBox9" : SyntaxBox9FSTColumnUpdated = True
            Case "SyntaxBox10" : SyntaxBox10FSTColumnUpdated = True
            Case "SyntaxBoxFilterCondition" : SyntaxBoxFilterConditionFSTColumnUpdated = True
        End Select
    End Sub

End Class
