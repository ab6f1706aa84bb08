Imports System.IO
Imports System.Text

Partial Public Class frmScanParameters
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks every non-empty column formula and the filter condition against sample data, then
    ''' asks about protection. It then writes the scanner to &lt;system&gt;\mcn\&lt;GUID&gt;.n as
    ''' one header line plus ten column lines, and its securities to \mcns\&lt;GUID&gt;.ns, and
    ''' carries the \mcnr file over. A blank name or any invalid formula returns before any file is
    ''' touched, leaving the form open for correction.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        If Trim(txtName.Text) = "" Then
            MsgBox(" Name is Required     ", vbInformation, "DSS Navigator*")
            txtName.Focus()
            Exit Sub
        End If

        ' A modeless progress window is shown while formulas are evaluated, and every early return
        ' below closes it first.
        Dim FrmCWS As New frmConnectingToWebServer
        With FrmCWS
            .lblMsg.Text = "Verifying Column Formulas" & vbCrLf & vbCrLf & "and Filter Condition"
            .Show()
        End With

        ' ColArray is rebuilt for this save with eleven slots (0 to 10). Slot 0 stays unused, each
        ' valid column's result goes into its own index, and blank columns stay Nothing.
        ColArray = Nothing
        ColArray = New TA_RecordSet(10) {}
        ' This must run before any CheckColumnFormula call, because it loads the recordset the
        ' formulas are evaluated on.
        LoadScanDataForChecking()

        Dim ColFormula As String
        ' The cases differ only in their index. A blank formula is skipped, an invalid one aborts
        ' with its column number, and a valid one keeps the evaluation result.
        For i As Integer = 1 To 10
            Select Case i
                Case 1
                    ColFormula = Trim(SyntaxBoxToFLD(1))
                    If ColFormula <> "" Then
                        ' CheckColumnFormula clears ReturnArray at its start, so the result has to
                        ' be stored in ColArray before the next column is checked.
                        If Not CheckColumnFormula(ColFormula) Then
                            FrmCWS.Close()
                            MsgBox(" Column " & i & " Formula is InValid     ", vbCritical, "DSS Navigator*")
                            Exit Sub
                        End If
                        ColArray(1) = ReturnArray
                    End If
                Case 2
                    ColFormula = Trim(SyntaxBoxToFLD(2))
                    If ColFormula <> "" Then
                        If Not CheckColumnFormula(ColFormula) Then
                            FrmCWS.Close()
                            MsgBox(" Column " & i & " Formula is InValid     ", vbCritical, "DSS Navigator*")
                            Exit Sub
                        End If
                        ColArray(2) = ReturnArray
                    End If
                Case 3
                    ColFormula = Trim(SyntaxBoxToFLD(3))
                    If ColFormula <> "" Then
                        If Not CheckColumnFormula(ColFormula) Then
                            FrmCWS.Close()
                            MsgBox(" Column " & i & " Formula is InValid     ", vbCritical, "DSS Navigator*")
                            Exit Sub
                        End If
                        ColArray(3) = ReturnArray
                    End If
                Case 4
                    ColFormula = Trim(SyntaxBoxToFLD(4))
                    If ColFormula <> "" Then
                        If Not CheckColumnFormula(ColFormula) Then
                            FrmCWS.Close()
                            MsgBox(" Column " & i & " Formula is InValid     ", vbCritical, "DSS Navigator*")
                            Exit Sub
                        End If
                        ColArray(4) = ReturnArray
                    End If
                Case 5
                    ColFormula = Trim(SyntaxBoxToFLD(5))
                    If ColFormula <> "" Then
                        If Not CheckColumnFormula(ColFormula) Then
                            FrmCWS.Close()
                            MsgBox(" Column " & i & " Formula is InValid     ", vbCritical, "DSS Navigator*")
                            Exit Sub
                        End If
                        ColArray(5) = ReturnArray
                    End If
                Case 6
                    ColFormula = Trim(SyntaxBoxToFLD(6))
                    If ColFormula <> "" Then
                        If Not CheckColumnFormula(ColFormula) Then
                            FrmCWS.Close()
                            MsgBox(" Column " & i & " Formula is InValid     ", vbCritical, "DSS Navigator*")
                            Exit Sub
                        End If
                        ColArray(6) = ReturnArray
                    End If
                Case 7
                    ColFormula = Trim(SyntaxBoxToFLD(7))
                    If ColFormula <> "" Then
                        If Not CheckColumnFormula(ColFormula) Then
                            FrmCWS.Close()
                            MsgBox(" Column " & i & " Formula is InValid     ", vbCritical, "DSS Navigator*")
                            Exit Sub
                        End If
                        ColArray(7) = ReturnArray
                    End If
                Case 8
                    ColFormula = Trim(SyntaxBoxToFLD(8))
                    If ColFormula <> "" Then
                        If Not CheckColumnFormula(ColFormula) Then
                            FrmCWS.Close()
                            MsgBox(" Column " & i & " Formula is InValid     ", vbCritical, "DSS Navigator*")
                            Exit Sub
                        End If
                        ColArray(8) = ReturnArray
                    End If
                Case 9
                    ColFormula = Trim(SyntaxBoxToFLD(9))
                    If ColFormula <> "" Then
                        If Not CheckColumnFormula(ColFormula) Then
                            FrmCWS.Close()
                            MsgBox(" Column " & i & " Formula is InValid     ", vbCritical, "DSS Navigator*")
                            Exit Sub
                        End If
                        ColArray(9) = ReturnArray
                    End If
                Case 10
                    ColFormula = Trim(SyntaxBoxToFLD(10))
                    If ColFormula <> "" Then
                        If Not CheckColumnFormula(ColFormula) Then
                            FrmCWS.Close()
                            MsgBox(" Column " & i & " Formula is InValid     ", vbCritical, "DSS Navigator*")
                            Exit Sub
                        End If
                        ColArray(10) = ReturnArray
                    End If
            End Select
        Next

        ' Editor 11 is the filter condition. It is validated the same way, but its result is not
        ' kept.
        Dim FilterCondition As String = Trim(SyntaxBoxToFLD(11))
        If FilterCondition <> "" Then
            If Not CheckColumnFormula(FilterCondition) Then
                FrmCWS.Close()
                MsgBox(" Filter Condition Formula is InValid     ", vbCritical, "DSS Navigator*")
                Exit Sub
            End If
        End If

        FrmCWS.Close()

        ' DoEvents processes pending messages so the closed progress window goes away before the
        ' question box appears.
        My.Application.DoEvents()

        ' An unprotected scanner is saved with whatever ScanPassword holds after the optional
        ' frmScanPassword dialog, which stays empty if the user declines. A protected one reuses
        ' the PasswordForFormula loaded with the file.
        ScanPassword = ""

        If IsProtected = False Then
            If MsgBox(" Do you want to Protect Column Formulas using Password ?     ", vbQuestion + vbYesNo, "DSS Navigator*") = vbYes Then
                frmScanPassword.ShowDialog()
            End If
        Else
            ScanPassword = PasswordForFormula
        End If

        ' A second progress window covers the writing phase.
        FrmCWS = Nothing
        FrmCWS = New frmConnectingToWebServer
        With FrmCWS
            .lblMsg.Text = "Saving Settings..."
            .Show()
        End With

        'Generates a unique file name

        Dim NavFile As String = ""
        NavFile = Format(Now.Day, "00") & Format(Now.Month, "00") & Now.Year & Format(Now.Hour, "00") & Format(Now.Minute, "00") & Format(Now.Second, "00") & Now.Millisecond
        NavFile = "MCN" & StrReverse(NavFile)
        Dim NavGuid As Guid = Guid.NewGuid()
        ' The base name of all files for this save is a freshly generated GUID string, so every
        ' save, including an edit, writes under a new name.
        NavFile = NavGuid.ToString

        Dim IsQTW As Boolean = False

        ' The files live under the Windows system directory, read through GetSystemDirectory into
        ' a MAX_PATH buffer. The three subfolders hold the .n definitions, the .ns security lists
        ' and the .nr files, and they are created on the first save.
        Dim sb As StringBuilder = New StringBuilder(MAX_PATH)
        Call GetSystemDirectory(sb, MAX_PATH)
        If Not My.Computer.FileSystem.DirectoryExists(sb.ToString & "\mcn") Then
            My.Computer.FileSystem.CreateDirectory(sb.ToString & "\mcn")
        End If

        If Not My.Computer.FileSystem.DirectoryExists(sb.ToString & "\mcns") Then
            My.Computer.FileSystem.CreateDirectory(sb.ToString & "\mcns")
        End If

        If Not My.Computer.FileSystem.DirectoryExists(sb.ToString & "\mcnr") Then
            My.Computer.FileSystem.CreateDirectory(sb.ToString & "\mcnr")
        End If

        My.Application.DoEvents()

        Dim Dencode As New Simple3Des("147852")
        'write 

        Dim ObjWriteN As StreamWriter

        ' A new scanner or Save Copy leaves the existing files alone and copies any old .nr to the
        ' new name. An edit instead renames the old .ns and .nr to the new name and deletes the
        ' old .n.
        If FileToSave = "" Or SaveAsCopy = True Then

            If My.Computer.FileSystem.FileExists(sb.ToString & "\mcnr\" & GetNavFileNMNM(FileToSave) & ".nr") Then
                My.Computer.FileSystem.CopyFile(sb.ToString & "\mcnr\" & GetNavFileNMNM(FileToSave) & ".nr", sb.ToString & "\mcnr\" & NavFile & ".nr")
            End If

            ObjWriteN = My.Computer.FileSystem.OpenTextFileWriter(sb.ToString & "\mcn\" & Trim(NavFile) & ".n", False)
        Else

            If My.Computer.FileSystem.FileExists(sb.ToString & "\mcnr\" & GetNavFileNMNM(FileToSave) & ".nr") Then
                My.Computer.FileSystem.RenameFile(sb.ToString & "\mcnr\" & GetNavFileNMNM(FileToSave) & ".nr", NavFile & ".nr")
            End If

            If My.Computer.FileSystem.FileExists(sb.ToString & "\mcns\" & GetNavFileNMNM(FileToSave) & ".ns") Then
                My.Computer.FileSystem.RenameFile(sb.ToString & "\mcns\" & GetNavFileNMNM(FileToSave) & ".ns", NavFile & ".ns")
            End If

            ' The old definition is removed so that Load, which takes the first file in \mcn whose
            ' GetNavFileNMNM matches, finds the rewritten file rather than the previous one.
            If My.Computer.FileSystem.FileExists(FileToSave) Then
                My.Computer.FileSystem.DeleteFile(FileToSave)
            End If

            ObjWriteN = My.Computer.FileSystem.OpenTextFileWriter(sb.ToString & "\mcn\" & Trim(NavFile) & ".n", False)
        End If

        My.Application.DoEvents()

        Dim MyName As String = ""
        Dim MyDescription As String = ""
        Dim MyFolder As String = ""
        Dim MyPeriod As String = ""
        Dim MyColFormula As String = ""
        Dim MyPassword As String = ""
        Dim MyCreatedFilename As String = ""

        ' Each field is trimmed and has its commas and line breaks encoded by RemoveCommaAndLF, so
        ' TextFieldParser's comma split stays aligned, and is then encrypted. ReadScannerRows
        ' undoes this with DecryptData followed by AddCommaAndLF.
        MyName = Dencode.EncryptData(RemoveCommaAndLF(Trim(txtName.Text)))
        MyDescription = Dencode.EncryptData(RemoveCommaAndLF(Trim(txtDescription.Text)))
        MyFolder = Dencode.EncryptData(RemoveCommaAndLF(Trim(txtDataFolder.Text)))
        MyPeriod = Dencode.EncryptData(RemoveCommaAndLF(Trim(cmbPeriodicity.Text)))
        MyColFormula = Dencode.EncryptData(RemoveCommaAndLF(Trim(Trim(SyntaxBoxToFLD(11)))))
        MyPassword = Dencode.EncryptData(RemoveCommaAndLF(Trim(ScanPassword)))
        ' Load reads the header's first six fields, in this order, as name, description, data
        ' folder, periodicity, filter condition and password. The seventh field holds the GUID
        ' name and is not read back there.
        MyCreatedFilename = Dencode.EncryptData(RemoveCommaAndLF(Trim(NavFile)))

        'Security Name, Security Description, Security Datafolder, Security Period, Security ColFormula, Security Password, CreatedFilename
        ObjWriteN.WriteLine(RemoveCommaAndLF(MyName) & "," & RemoveCommaAndLF(MyDescription) & "," & RemoveCommaAndLF(MyFolder) & "," & RemoveCommaAndLF(MyPeriod) & "," & RemoveCommaAndLF(MyColFormula) & "," & RemoveCommaAndLF(MyPassword) & "," & RemoveCommaAndLF(MyCreatedFilename))

        Dim MyColumnTitle As String = ""
        Dim MyColumnIsShown As String = ""
        Dim MyColumnFormula As String = ""

        ' Ten column lines always follow the header, even for blank columns, so row i in Load maps
        ' to column i's title, shown flag ("1" or "0") and formula.
        For i As Integer = 1 To 10
            MyColumnTitle = ""
            MyColumnIsShown = ""
            MyColumnFormula = ""
            ' These trailing fields are cleared on each pass, so only the first three fields of a
            ' column line carry column data.
            MyPeriod = ""
            MyColFormula = ""
            MyPassword = ""
            MyCreatedFilename = ""

            Select Case i
                Case 1
                    MyColumnTitle = Trim(txtColumnTitle1.Text)
                    MyColumnIsShown = IIf(chkShowThisColumn1.Checked, "1", "0")
                    MyColumnFormula = Trim(SyntaxBoxToFLD(1))
                Case 2
                    MyColumnTitle = Trim(txtColumnTitle2.Text)
                    MyColumnIsShown = IIf(chkShowThisColumn2.Checked, "1", "0")
                    MyColumnFormula = Trim(SyntaxBoxToFLD(2))
                Case 3
                    MyColumnTitle = Trim(txtColumnTitle3.Text)
                    MyColumnIsShown = IIf(chkShowThisColumn3.Checked, "1", "0")
                    MyColumnFormula = Trim(SyntaxBoxToFLD(3))
                Case 4
                    MyColumnTitle = Trim(txtColumnTitle4.Text)
                    MyColumnIsShown = IIf(chkShowThisColumn4.Checked, "1", "0")
                    MyColumnFormula = Trim(SyntaxBoxToFLD(4))
                Case 5
                    MyColumnTitle = Trim(txtColumnTitle5.Text)
                    MyColumnIsShown = IIf(chkShowThisColumn5.Checked, "1", "0")
                    MyColumnFormula = Trim(SyntaxBoxToFLD(5))
                Case 6
                    MyColumnTitle = Trim(txtColumnTitle6.Text)
                    MyColumnIsShown = IIf(chkShowThisColumn6.Checked, "1", "0")
                    MyColumnFormula = Trim(SyntaxBoxToFLD(6))
                Case 7
                    MyColumnTitle = Trim(txtColumnTitle7.Text)
                    MyColumnIsShown = IIf(chkShowThisColumn7.Checked, "1", "0")
                    MyColumnFormula = Trim(SyntaxBoxToFLD(7))
                Case 8
                    MyColumnTitle = Trim(txtColumnTitle8.Text)
                    MyColumnIsShown = IIf(chkShowThisColumn8.Checked, "1", "0")
                    MyColumnFormula = Trim(SyntaxBoxToFLD(8))
                Case 9
                    MyColumnTitle = Trim(txtColumnTitle9.Text)
                    MyColumnIsShown = IIf(chkShowThisColumn9.Checked, "1", "0")
                    MyColumnFormula = Trim(SyntaxBoxToFLD(9))
                Case 10
                    MyColumnTitle = Trim(txtColumnTitle10.Text)
                    MyColumnIsShown = IIf(chkShowThisColumn10.Checked, "1", "0")
                    MyColumnFormula = Trim(SyntaxBoxToFLD(10))
            End Select

            ObjWriteN.WriteLine(Dencode.EncryptData(RemoveCommaAndLF(MyColumnTitle)) & "," & Dencode.EncryptData(RemoveCommaAndLF(MyColumnIsShown)) & "," & Dencode.EncryptData(RemoveCommaAndLF(MyColumnFormula)) & "," & Dencode.EncryptData(RemoveCommaAndLF(MyPeriod)) & "," & Dencode.EncryptData(RemoveCommaAndLF(MyColFormula)) & "," & RemoveCommaAndLF(MyPassword) & "," & RemoveCommaAndLF(MyCreatedFilename))
        Next

        ObjWriteN.Close()

        ' The securities list is rebuilt from frmScanSecuritiesSelected's grid, writing cells 0 to
        ' 2 of each row in the same order that Load adds them back. It overwrites any .ns file
        ' renamed above.
        Dim ObjWriteNS As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(sb.ToString & "\mcns\" & Trim(NavFile) & ".ns", False)

        With frmScanSecuritiesSelected
            ' The sort on the third cell means the file follows that value's order rather than the
            ' order of selection.
            .DataGridView1.Sort(.DataGridView1.Columns(2), System.ComponentModel.ListSortDirection.Ascending)
            My.Application.DoEvents()

            For RowIndex As Integer = 0 To .DataGridView1.Rows.Count - 1
                MyName = ""
                MyDescription = ""
                MyFolder = ""
                MyName = .DataGridView1.Rows(RowIndex).Cells(0).Value
                MyDescription = .DataGridView1.Rows(RowIndex).Cells(1).Value
                MyFolder = .DataGridView1.Rows(RowIndex).Cells(2).Value
                ObjWriteNS.WriteLine(Dencode.EncryptData(RemoveCommaAndLF(MyName)) & "," & Dencode.EncryptData(RemoveCommaAndLF(MyDescription)) & "," & Dencode.EncryptData(RemoveCommaAndLF(MyFolder)))
            Next

        End With

        ObjWriteNS.Close()
        ' The grid belongs to the shared default form instance, and Load appends to it. Clearing
        ' it here keeps this scanner's securities out of the next one opened.
        frmScanSecuritiesSelected.DataGridView1.Rows.Clear()

        FrmCWS.Close()

        My.Application.DoEvents()

        ' Reaching this point means every file has been written. Failed checks return earlier with
        ' the form still open.
        Me.Close()

    End Sub

    ''' <summary>
    ''' The formula text of one editor: 1 to 10 are the column boxes, 11 the filter condition.
    ''' </summary>
    Private Function SyntaxBoxToFLD(ByVal Index As Integer) As String
        ' An index outside 1 to 11 throws, through SyntaxBoxOf.
        Return SyntaxBoxOf(Index).Document.Text
    End Function

    Private Function SyntaxBoxOf(ByVal Index As Integer) As Alsing.Windows.Forms.SyntaxBoxControl
        ' The lookup array is built on every call. Index 1 maps to SyntaxBox1, 10 to SyntaxBox10
        ' and 11 to SyntaxBoxFilterCondition.
        Dim Box() As Alsing.Windows.Forms.SyntaxBoxControl = {SyntaxBox1, SyntaxBox2, SyntaxBox3, SyntaxBox4, SyntaxBox5, SyntaxBox6, SyntaxBox7, SyntaxBox8, SyntaxBox9, SyntaxBox10, SyntaxBoxFilterCondition}
        Return Box(Index - 1)
    End Function

    ''' <summary>
    ''' Evaluates a formula on the loaded scan data as frmApplyToChart does; on success the
    ''' result is left in ReturnArray.
    ''' </summary>
    Private Function CheckColumnFormula(ByVal Formula As String) As Boolean
        ' The evaluator's shared state is reset before each parse. FRSTTM is set, ARR becomes a
        ' new 111-slot array (0 to 110) with ARRNumber back at 0, and ReturnArray and
        ' ErrorFoundInExpression are cleared so a previous formula's result or error cannot decide
        ' this one.
        FRSTTM = True
        ARR = Nothing
        ARR = New TA_RecordSet(110) {}
        ARRNumber = 0
        ReturnArray = Nothing
        ErrorFoundInExpression = False
        ' The formula is wrapped in the °°ARR[...] form handed to Parse. Success is judged only by
        ' ErrorFoundInExpression after Parse returns.
        Parse("°°ARR[" & Trim(Formula) & "]")
        Return Not ErrorFoundInExpression
    End Function

    ''' <summary>
    ''' Loads the data CheckColumnFormula evaluates on, as frmUpdateSecurities loads a security: the
    ''' first security to scan, else the first one in the data folder (the last one opened when the
    ''' scanner names none). With neither, every formula is found invalid.
    ''' </summary>
    Private Sub LoadScanDataForChecking()
        Dim pSec As Metafile = Nothing
        With frmScanSecuritiesSelected.DataGridView1
            If .Rows.Count > 0 Then
                ' The portfolio is opened on the parent folder of the first row's third cell. The
                ' security is looked up by the second cell padded to 14 characters, then unpadded
                ' if that finds nothing; for example, "ABC" is first tried as "ABC" followed by 11
                ' spaces.
                Dim PF As New Portfolio(My.Computer.FileSystem.GetParentPath(.Rows(0).Cells(2).Value), True, False)
                pSec = PF.Security(CStr(.Rows(0).Cells(1).Value).PadRight(14, " "c))
                If pSec Is Nothing Then pSec = PF.Security(CStr(.Rows(0).Cells(1).Value))
            End If
        End With
        If pSec Is Nothing Then
            ' IIf evaluates both branches, so GetLastSecurityPath runs even when a folder is
            ' typed. MSDirPath keeps whichever folder is used.
            MSDirPath = IIf(Trim(txtDataFolder.Text) = "", GetLastSecurityPath(), Trim(txtDataFolder.Text))
            Dim PF As New Portfolio(MSDirPath, True, False)
            ' The first security the portfolio lists in that folder is used.
            If PF.SecurityCount > 0 Then pSec = PF.Security(0)
        End If
        ' ScanDB is replaced on every call, so data from an earlier save is not reused. Without a
        ' security it is never opened.
        ScanDB = New TA_Database
        If pSec IsNot Nothing Then
            pSec.LoadQuotes()
            ' Quotes are loaded before the database is opened. The periodicity passed is the first
            ' character of cmbPeriodicity's text, so "Weekly" would pass "W".
            ScanDB.OpenMetaStockFormatDatabase(pSec, LoadDaysForAnalysis, Mid(cmbPeriodicity.Text, 1, 1))
        End If
        ScanrsOHLCV = ScanDB.getRecordset
    End Sub

End Class
