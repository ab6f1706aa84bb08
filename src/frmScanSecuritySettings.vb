''' <summary>
''' The DSS Navigator. It lists the saved scanners (the mcn\*.n files) and creates, edits, deletes
''' and runs them, shows their reports, and colours the active chart's bars with one. For a group
''' scan the caller sets CalledForGroupScanning and GroupFileName and shows Panel4, whose button
''' runs the selected scanner over that group's securities.
''' </summary>
Public Class frmScanSecuritySettings
    Public CalledForGroupScanning As Boolean = False
    ''' <summary>
    ''' Name and file key of the scanner a command acts on, taken from the grid's current row.
    ''' </summary>
    Public ScannerFLNM As String = ""
    Public ScannerFLNMNM As String = ""
    Public GroupFileName As String = ""
    ''' <summary>
    ''' The group's name, written into the scan report. When only GroupFileName is given, Load
    ''' takes it from the file name.
    ''' </summary>
    Public GRPNameForViewing As String = ""
    ''' <summary>
    ''' The number of groups in the main window's list; set by its group scan, not needed here.
    ''' </summary>
    Public GRPCount As Integer = 0
    Dim ScannerPeriodicity As String = ""

    Private Sub frmScanSecuritySettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
        If CalledForGroupScanning Then
            If GRPNameForViewing = "" Then
                GRPNameForViewing = Mid(GroupFileName, InStrRev(GroupFileName, "\") + 1)
                If GRPNameForViewing.EndsWith(".g") Then GRPNameForViewing = Mid(GRPNameForViewing, 1, Len(GRPNameForViewing) - 2)
            End If
            txtGroup.Text = GRPNameForViewing
        End If
        LoadScanners()
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Row 1 of a scanner file holds its name, description, data folder, periodicity, filter,
    ''' password and file key, each encrypted with the key the scanner's readers share.
    ''' </summary>
    Private Sub LoadScanners()
        DataGridView1.Rows.Clear()
        If Not My.Computer.FileSystem.DirectoryExists(GetSystemDir() & "\mcn") Then
            My.Computer.FileSystem.CreateDirectory(GetSystemDir() & "\mcn")
        End If
        Dim D3 As New Simple3Des("147852")
        For Each fl As String In My.Computer.FileSystem.GetFiles(GetSystemDir() & "\mcn", FileIO.SearchOption.SearchTopLevelOnly, "*.n")
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(fl)
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.SetDelimiters(",")
                Try
                    Dim F As String() = MyReader.ReadFields()
                    If F IsNot Nothing AndAlso F.Length >= 7 Then
                        DataGridView1.Rows.Add(AddCommaAndLF(D3.DecryptData(F(0))), AddCommaAndLF(D3.DecryptData(F(1))), AddCommaAndLF(D3.DecryptData(F(3))), AddCommaAndLF(D3.DecryptData(F(6))), fl)
                    End If
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                End Try
            End Using
        Next
        DataGridView1.Sort(DataGridView1.Columns("ScannerName"), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    ''' <summary>
    ''' Takes the scanner of the grid's current row; False when there is none.
    ''' </summary>
    Private Function ScannerSelected() As Boolean
        ScannerFLNM = ""
        ScannerFLNMNM = ""
        ScannerPeriodicity = ""
        If DataGridView1.CurrentRow Is Nothing Then Return False
        With DataGridView1.CurrentRow
            ScannerFLNM = .Cells("ScannerName").Value
            ScannerPeriodicity = .Cells("Periodicity").Value
            ScannerFLNMNM = .Cells("NavKey").Value
        End With
        Return True
    End Function

    ''' <summary>
    ''' The commands that act on a scanner are enabled only while one is selected.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim Selected As Boolean = (DataGridView1.CurrentRow IsNot Nothing)
        btnEdit.Enabled = Selected
        btnDelete.Enabled = Selected
        btnResults.Enabled = Selected
        btnApplyToChart.Enabled = Selected
        Button1.Enabled = Selected
        btnScanGroup.Enabled = Selected
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        EditScanner("", "")
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If Not ScannerSelected() Then Exit Sub
        EditScanner(ScannerFLNM, ScannerFLNMNM)
    End Sub

    ''' <summary>
    ''' An empty key opens the editor on a new scanner. The editor's Load fills the securities list
    ''' of the scanner it edits, and its save writes that list, so the list starts empty here.
    ''' </summary>
    Private Sub EditScanner(ByVal FLNM As String, ByVal FLNMNM As String)
        frmScanSecuritiesSelected.DataGridView1.Rows.Clear()
        Dim FRM As New frmScanParameters
        FRM.NavFLNM = FLNM
        FRM.NavFLNMNM = FLNMNM
        FRM.ShowDialog()
        FRM.Dispose()
        LoadScanners()
    End Sub

    ''' <summary>
    ''' The scanner's securities list (mcns) and its last report (mcnr) are deleted with it.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Not ScannerSelected() Then Exit Sub
        If MsgBox(" Delete Scanner '" & ScannerFLNM & "' ?     ", vbQuestion + vbYesNo, "DSS Navigator*") <> vbYes Then Exit Sub
        Dim NavFile As String = DataGridView1.CurrentRow.Cells("NavFile").Value
        For Each fl As String In New String() {NavFile, GetSystemDir() & "\mcns\" & ScannerFLNMNM & ".ns", GetSystemDir() & "\mcnr\" & My.Computer.FileSystem.GetName(NavFile) & "r"}
            If My.Computer.FileSystem.FileExists(fl) Then My.Computer.FileSystem.DeleteFile(fl)
        Next
        LoadScanners()
    End Sub

    ''' <summary>
    ''' Runs the selected scanner at its own periodicity, over its securities list or, for a group
    ''' scan, over the group, then shows the report. frmUpdateSecurities sets SecuritiesNotSelected
    ''' when the scanner has no securities list, and then there is no report to show.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, btnScanGroup.Click
        If Not ScannerSelected() Then Exit Sub
        SecuritiesNotSelected = False
        Dim FRM As New frmUpdateSecurities
        With FRM
            .NavFLNM = ScannerFLNM
            .NavFLNMNM = ScannerFLNMNM
            .PeriodicityToProcess = ScannerPeriodicity
            If CalledForGroupScanning Then
                .CalledForGroupScanning = True
                .GRPNM = GRPNameForViewing
                .GRPFileName = GroupFileName
            End If
            .ShowDialog()
        End With
        FRM.Dispose()
        If Not SecuritiesNotSelected Then btnResults_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Shown modeless, owned by the main window, so that the securities it opens can be used.
    ''' </summary>
    Private Sub btnResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResults.Click
        If Not ScannerSelected() Then Exit Sub
        Dim FRM As New frmScanResults
        With FRM
            .NavFLNM = ScannerFLNM
            .NavFLNMNM = ScannerFLNMNM
            .CalledForGroupScanning = CalledForGroupScanning
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' Runs the selected scanner over the active chart's security at the chart's periodicity and
    ''' colours its bars from the UP and DOWN columns, in the colours chosen first.
    ''' </summary>
    Private Sub btnApplyToChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyToChart.Click
        If Not ScannerSelected() Then Exit Sub
        If Not TypeOf My.Forms.MDIParent.ActiveMdiChild Is frmShowChart Then
            MsgBox(" Open the Chart to Apply the Scanner to     ", vbInformation, "DSS Navigator*")
            Exit Sub
        End If
        Dim ChartForm As frmShowChart = My.Forms.MDIParent.ActiveMdiChild
        frmApplyToChartColours.OKCancel = ""
        frmApplyToChartColours.ShowDialog()
        If frmApplyToChartColours.OKCancel = "Cancel" Then Exit Sub
        Dim FRM As New frmApplyToChart
        With FRM
            .NavFLNMNM = ScannerFLNMNM
            .ScannerName = ScannerFLNM
            .sFile = ChartForm.MFsSelectedFile
            .sName = ChartForm.MFsSelectedName
            .sSymbol = ChartForm.MFsSelectedSymbol
            .PeriodicityForScanning = ChartForm.vPeriodicity
            .ColourUP = frmApplyToChartColours.pctUp.BackColor
            .ColourNeutral = frmApplyToChartColours.pctNeutral.BackColor
            .ColourDown = frmApplyToChartColours.pctDown.BackColor
            .Show()
        End With
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
