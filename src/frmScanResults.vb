''' <summary>
''' Shows the results of a saved scan in a grid and lets the user act on them. On first activation
''' the form matches a file in the system directory's mcn folder against NavFLNMNM and reads its
''' companion report from mcnr. Each report field is decrypted: the first line supplies column
''' headers, the second line supplies column visibility flags plus the periodicity and group boxes,
''' and later lines become grid rows. NavFLNMNM and NavFLNM must be set before the form is first
''' activated. The buttons work on the filled grid: they open charts for the selected rows, show
''' back data for the current row, export the visible columns to CSV, or save every row as an
''' encrypted security group in mcg.
''' </summary>
Public Class frmScanResults

    Public CalledForGroupScanning As Boolean = False

    Dim DB As New TA_Database
    Dim rsOHLCV As New TA_RecordSet

    Dim objPortfolio As Portfolio

    Dim ColText() As String
    Dim ColHeader() As String
    Dim ColShowYN() As String

    Dim Para() As String
    Dim ParaName As String = ""
    Dim ParaSymbol As String = ""
    Dim ParaFileName As String = ""

    Dim FileToProcess As String = ""
    ''' <summary>
    ''' Full path of the mcn file whose GetNavFileNMNM value equals NavFLNMNM; it stays empty when
    ''' no file matches.
    ''' </summary>
    Dim FLFLNMNM As String = ""
    ''' <summary>
    ''' Report file name: the matched file's name with "r" appended, so a file named scan1 is paired
    ''' with mcnr\scan1r.
    ''' </summary>
    Dim RPTNM As String = ""

    ''' <summary>
    ''' Activated fires every time the form regains focus, so this flag limits report loading to the
    ''' first activation.
    ''' </summary>
    Dim FSTTM As Boolean = True

#Region "Declaring Navigator File variables."
    ''' <summary>
    ''' NavFLNM is the name shown in txtName, in chart titles and in export file names; NavFLNMNM is
    ''' the key compared against each mcn file.
    ''' </summary>
    Public NavFLNM As String = ""
    Public NavFLNMNM As String = ""
    ''' <summary>
    ''' Becomes True when data rows carry different CreatedOn values; it controls whether grid
    ''' columns 12 and 13 are shown.
    ''' </summary>
    Dim ShowLastDateColumn As Boolean = False
#End Region

    ''' <summary>
    ''' Set while one chart form is being built in Button1_Click and cleared once it is built.
    ''' </summary>
    Dim FormOpening As Boolean = False

#Region "Activated Event"


    ''' <summary>
    ''' Shared loop index used by the Activated handler and by XportSingle; Resize and
    ''' btnSaveAsGroup_Click declare their own local i.
    ''' </summary>
    Dim i As Integer

    Private Sub frmScanResults_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        System.Windows.Forms.Application.DoEvents()

        ShowLastDateColumn = False

        ' Everything below runs once per form instance, because the flag is cleared immediately.
        If FSTTM Then

            FSTTM = False

            Dim intTmp As Integer

            Dim sds As Simple3Des

            Dim SystemPath As New Text.StringBuilder(MAX_PATH)

            ' GetSystemDirectory writes the Windows system directory into the buffer; the mcn,
            ' mcnr and mcg folders all live under it.
            GetSystemDirectory(SystemPath, MAX_PATH)

            If Not My.Computer.FileSystem.DirectoryExists(SystemPath.ToString & "\mcn") Then

                My.Computer.FileSystem.CreateDirectory(SystemPath.ToString & "\mcn")

            End If

            ' The first file whose derived name matches is taken, and the search stops there.
            For Each NavFile As String In My.Computer.FileSystem.GetFiles(SystemPath.ToString & "\mcn")

                If NavFLNMNM = GetNavFileNMNM(NavFile) Then

                    FLFLNMNM = NavFile
                    Exit For

                End If

            Next

            FileToProcess = FLFLNMNM

            sds = New Simple3Des("147852")

            RPTNM = My.Computer.FileSystem.GetName(FLFLNMNM) + "r"

            ' A missing report leaves the grid empty, so the code further down shows "Nothing to
            ' Display" instead of results.
            If My.Computer.FileSystem.FileExists(SystemPath.ToString & "\mcnr\" & Trim(RPTNM)) Then

                Dim PERIOD As String = ""
                Dim GROUP As String = ""
                Dim A() As String = Nothing
                Dim AVLN As String

                ' Indices 0 to 12; fields 2 to 11 land in A(1) to A(10) through A(i - 1), and A(0)
                ' is not filled by this mapping.
                ReDim A(12)

                Dim FileNM As String = ""
                Dim CreatedOn As String = ""
                Dim LastDate As String = ""

                ' Counts successfully read lines: 1 is the header line, 2 is the visibility line,
                ' and 3 onward are data rows.
                Dim SRLNOI As Integer = 1

#Region " Reading The Text File To Load Grid"

                Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(SystemPath.ToString & "\mcnr\" & Trim(RPTNM))

                    MyReader.TextFieldType = FileIO.FieldType.Delimited
                    MyReader.SetDelimiters(",")
                    Dim currentRow As String()
                    'Loop through all fields in the file. 
                    'Corrupt lines are skipped. 
                    While Not MyReader.EndOfData
                        Try

                            currentRow = MyReader.ReadFields()
                            Dim currentField As String
                            ' i is reused here as the field position within the current line.
                            i = 0

                            For Each currentField In currentRow

                                ' Field layout per line: 0 goes to grid column 0, 1 to column 1, 2
                                ' to 11 to columns 2 to 11, 12 is CreatedOn, and 13 is the file
                                ' path.
                                Select Case i

                                    Case 0
                                        PERIOD = ""
                                        PERIOD = (AddCommaAndLF(sds.DecryptData(currentField)))
                                    Case 1
                                        GROUP = ""
                                        GROUP = (AddCommaAndLF(sds.DecryptData(currentField)))
                                    Case 12
                                        CreatedOn = ""
                                        CreatedOn = (AddCommaAndLF(sds.DecryptData(currentField)))
                                    Case 13
                                        FileNM = ""
                                        FileNM = (AddCommaAndLF(sds.DecryptData(currentField)))

                                    Case Else
                                        A(i + 1 - 2) = (AddCommaAndLF(sds.DecryptData(currentField)))

                                End Select

                                i = i + 1

                            Next

                            Select Case SRLNOI

                                Case 1

                                    ' Header line: grid columns 2 to 11 take their titles from
                                    ' A(1) to A(10), so field 2 titles column 2.
                                    DataGridView1.Columns(0).HeaderText = Trim(PERIOD) & ""
                                    DataGridView1.Columns(1).HeaderText = Trim(GROUP) & ""
                                    DataGridView1.Columns(14).HeaderText = Trim(FileNM) & ""

                                    For i = 1 To 10

                                        DataGridView1.Columns(i + 1).HeaderText = Trim(A(i)) & ""

                                    Next

                                ' Visibility line: a value of exactly "1" shows column i + 1, and
                                ' any other value hides it; for example A(3) = "0" hides column 4.
                                Case 2

                                    'columns availability

                                    DataGridView1.Columns(0).Visible = True
                                    DataGridView1.Columns(1).Visible = True
                                    DataGridView1.Columns(14).Visible = False

                                    txtPeriodicity.Text = PERIOD
                                    txtGroup.Text = GROUP

                                    For i = 1 To 10

                                        DataGridView1.Columns(i + 1).Visible = IIf(A(i) = "1", True, False)

                                    Next


                                    'end of columns availability.

                                Case Else
                                    ' Every line after the second adds one grid row and fills it
                                    ' from the fields just decrypted.
                                    DataGridView1.Rows.Add()
                                    intTmp = DataGridView1.Rows.Count - 1

                                    DataGridView1.Rows(intTmp).Cells(0).Value = (PERIOD)
                                    DataGridView1.Rows(intTmp).Cells(1).Value = (GROUP)

                                    ' The first data row's CreatedOn becomes the reference; with
                                    ' CreatedOn values X, X, Y, the third row sets
                                    ' ShowLastDateColumn.
                                    If LastDate = "" Then
                                        LastDate = CreatedOn
                                    End If


                                    If LastDate <> CreatedOn Then
                                        ShowLastDateColumn = True
                                    End If


                                    ' Column 14 holds the security's file path, which the chart,
                                    ' back-data and group-saving code read later.
                                    DataGridView1.Rows(intTmp).Cells(13).Value = (CreatedOn)

                                    DataGridView1.Rows(intTmp).Cells(14).Value = (FileNM)

                                    'column display check
                                    For i = 1 To 10

                                        ' "1" and "0" are kept as they are; other numbers get two
                                        ' decimals, a leading zero, a minus sign and no grouping,
                                        ' so "1234.5" becomes "1234.50" and "-.3" becomes "-0.30".
                                        If (IsNumeric(A(i))) Then
                                            AVLN = A(i)
                                            If AVLN = "1" Or AVLN = "0" Then

                                            ElseIf (IsNumeric(AVLN)) Then

                                                AVLN = FormatNumber(AVLN, 2, TriState.True, TriState.False, TriState.False)

                                            End If

                                            DataGridView1.Rows(intTmp).Cells(i + 1).Value = AVLN

                                        Else
                                            ' Non-numeric text is trimmed and every "¨" character
                                            ' is removed before it is shown.
                                            Dim sName1 As String
                                            sName1 = Trim(A(i))

                                            If i = 13 Then
                                                DataGridView1.Rows(intTmp).Cells("LastDate").Value = Replace(sName1, "¨", "", 1, -1, CompareMethod.Text)
                                            Else
                                                DataGridView1.Rows(intTmp).Cells(i + 1).Value = Replace(sName1, "¨", "", 1, -1, CompareMethod.Text)
                                            End If

                                        End If

                                    Next


                            End Select

                            ' Only reached when the line parsed; a malformed line raises before
                            ' this point and does not advance the counter, so the header and
                            ' visibility roles fall to the next well-formed lines.
                            SRLNOI = SRLNOI + 1

                            'end of adding items in the grid

                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException

                        End Try

                    End While

                End Using

#End Region

            End If

            'formatting of grid begin.
            If DataGridView1.Rows.Count > 0 Then

                ' Rows are ordered by column 0 ascending before display.
                DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

                Dim vsbWidth As Integer = SystemInformation.VerticalScrollBarWidth

                With DataGridView1

                    ' More than 9 rows are taken to need a vertical scrollbar, so column 1 gives
                    ' up that scrollbar's width.
                    If .RowCount > 9 Then
                        .Columns(1).Width = .Columns(1).Width - vsbWidth
                    End If

                End With

                ' Columns 12 and 13 appear only when the data rows' creation dates differ.
                DataGridView1.Columns(12).HeaderText = ""
                DataGridView1.Columns(12).Visible = ShowLastDateColumn

                DataGridView1.Columns(13).HeaderText = "Last Record Date"
                DataGridView1.Columns(13).Visible = ShowLastDateColumn

                DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.White

                txtRowCount.Text = DataGridView1.Rows.Count
                lblCount.Visible = True
                txtRowCount.Visible = True
                txtName.Text = NavFLNM
                ' The creation time shown is the report file's last write time, not a value read
                ' from its contents.
                txtCreatedOn.Text = My.Computer.FileSystem.GetFileInfo(SystemPath.ToString & "\mcnr\" & Trim(RPTNM)).LastWriteTime
                lblCreatedOn.Visible = True
                lblName.Visible = True
                txtCreatedOn.Visible = True
                txtName.Visible = True
                lblPeriodicity.Visible = True
                txtPeriodicity.Visible = True

                lblGroup.Visible = True
                txtGroup.Visible = True

                Label1.Text = ""
                DataGridView2.Visible = False
                System.Windows.Forms.Application.DoEvents()

                ' The filler column is resized only after column visibility is final, because
                ' Resize sums the widths of the visible columns.
                Call frmScanResults_Resize(Nothing, Nothing)

                DataGridView1.Visible = True
                Button1.Visible = True
                btnBackData.Visible = True
                btnExportToCSV.Visible = True
                btnSaveAsGroup.Visible = True
                System.Windows.Forms.Application.DoEvents()

                DataGridView1.Focus()

            Else
                ' With no rows, the placeholder grid and Label1 carry the message and every action
                ' button is hidden.
                Label1.Text = "Nothing to Display"
                DataGridView2.Visible = True
                Button1.Visible = False
                btnBackData.Visible = False
                btnExportToCSV.Visible = False
                btnSaveAsGroup.Visible = False
                cmdCancel.Focus()
            End If


#Region "Formatting Column Header Justification and Format"
            ' Header alignment is copied from the cell alignment, and the "S" header format set in
            ' Load is cleared.
            For i = 2 To DataGridView1.Columns.Count - 1

                With DataGridView1.Columns(i)

                    .HeaderText = Trim(.HeaderText) & ""
                    .HeaderCell.Style.Alignment = .DefaultCellStyle.Alignment

                    .HeaderCell.Style.Format = Nothing

                End With
                System.Windows.Forms.Application.DoEvents()

            Next
#End Region

            System.Windows.Forms.Application.DoEvents()

        End If

    End Sub
#End Region


    ''' <summary>
    ''' Puts the form into a "Loading..." state with the result controls hidden until the Activated
    ''' handler fills the grid.
    ''' </summary>
    Private Sub frmScanResults_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Owner = My.Forms.MDIParent

        Me.BackColor = FormBackColorAsPerTheme

        DataGridView2.Visible = True

        Label1.Text = "Loading..."

        DataGridView1.Visible = False
        lblCount.Visible = False
        txtRowCount.Visible = False


        DataGridView1.Rows.Clear()

        lblCreatedOn.Visible = False
        lblName.Visible = False
        txtCreatedOn.Visible = False
        txtName.Visible = False

        lblGroup.Visible = False
        txtGroup.Visible = False

#Region "Formatting Column Header Justification and Format"
        For i = 2 To DataGridView1.Columns.Count - 1

            With DataGridView1.Columns(i)

                .HeaderText = Format(Trim(.HeaderText) & "", "")
                .HeaderCell.Style.Alignment = .DefaultCellStyle.Alignment

                ' This temporary header format is removed again once the first activation has
                ' loaded the data.
                .HeaderCell.Style.Format = "S"

            End With

            System.Windows.Forms.Application.DoEvents()

        Next
#End Region

        System.Windows.Forms.Application.DoEvents()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens one chart window for each selected row, keeping the button and grid disabled and a
    ''' progress form open until all have loaded.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        My.Forms.MDIParent.Focus()

        Button1.Enabled = False
        DataGridView1.Enabled = False

        Dim oForm As New frmConnectingToWebServer
        With oForm

            If DataGridView1.SelectedRows.Count > 1 Then
                .lblMsg.Text = "Opening Selected Securities. Please wait..."
            Else
                .lblMsg.Text = "Opening Selected Security. Please wait..."
            End If
            .Show()
        End With

        Dim ctr As Integer

        For ctr = 0 To DataGridView1.Rows.Count - 1

            If DataGridView1.Rows(ctr).Selected Then

                While FormOpening

                End While

                ' FormOpening stays True from here until the chart for this row has finished
                ' loading.
                FormOpening = True

                Dim frmTemp As New frmShowChart

                With frmTemp
                    .MdiParent = My.Forms.MDIParent

                    ' The chart takes the path from column 14, the symbol from column 1 and the
                    ' name from column 0; MFsSelectedPath is the file's parent folder with a
                    ' trailing backslash.
                    .sSelectedSymbol = Trim(DataGridView1.Rows(ctr).Cells(14).Value)

                    .MFsSelectedPath = My.Computer.FileSystem.GetParentPath(DataGridView1.Rows(ctr).Cells(14).Value) + "\"
                    .MFsSelectedSymbol = DataGridView1.Rows(ctr).Cells(1).Value
                    .MFsSelectedName = Trim(DataGridView1.Rows(ctr).Cells(0).Value)
                    .MFsSelectedFile = Trim(DataGridView1.Rows(ctr).Cells(14).Value)
                    System.Windows.Forms.Application.DoEvents()

                    Dim ApplyingTemplateStatus As Boolean

                    Dim ResettingViewStatus As Boolean

                    ' The global ApplyingTemplate and ResettingView values are saved, forced to
                    ' False and True while LoadSecurityData runs, then restored, so other code
                    ' sees their earlier values again.
                    ApplyingTemplateStatus = ApplyingTemplate
                    ResettingViewStatus = ResettingView

                    ApplyingTemplate = False
                    ResettingView = True

                    UpdateChartColoursForReSeting = True
                    .LoadSecurityData()
                    UpdateChartColoursForReSeting = False
                    ApplyingTemplate = ApplyingTemplateStatus
                    ResettingView = ResettingViewStatus

                    .Text = .Text & " - [Scanner : " & Trim(NavFLNM) & "]"


                    System.Windows.Forms.Application.DoEvents()


                    Dim OMDIChild As MDIParent
                    OMDIChild = My.Forms.MDIParent

                    ' When the chart's FileMCI3 file does not exist, the parent's menu items,
                    ' context items and toolbar commands are all set to Daily, with the other
                    ' periodicities unchecked.
                    If Not My.Computer.FileSystem.FileExists(.FileMCI3) Then

                        OMDIChild.DailyToolStripMenuItem.Checked = True
                        OMDIChild.WeeklyToolStripMenuItem.Checked = False
                        OMDIChild.MonthlyToolStripMenuItem.Checked = False
                        OMDIChild.QuarterlyToolStripMenuItem.Checked = False
                        OMDIChild.YearlyToolStripMenuItem.Checked = False

                        OMDIChild.mnuDaily.Checked = True
                        OMDIChild.mnuWeekly.Checked = False
                        OMDIChild.mnuMonthly.Checked = False
                        OMDIChild.mnuQuarterly.Checked = False
                        OMDIChild.mnuYearly.Checked = False

                        CType(OMDIChild.BarManager1.Commands("ViewPeriodicity.Daily"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = True
                        CType(OMDIChild.BarManager1.Commands("ViewPeriodicity.Weekly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
                        CType(OMDIChild.BarManager1.Commands("ViewPeriodicity.Monthly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
                        CType(OMDIChild.BarManager1.Commands("ViewPeriodicity.Quarterly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
                        CType(OMDIChild.BarManager1.Commands("ViewPeriodicity.Yearly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False

                    End If

                    System.Windows.Forms.Application.DoEvents()
                    FormOpening = False
                End With
            End If

        Next

        Me.Focus()

        oForm.Close()
        oForm = Nothing

        Button1.Enabled = True
        DataGridView1.Enabled = True

        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A double-click on any cell opens charts for every selected row, not only the row that was
    ''' clicked.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        Call Button1_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' The sum of the visible non-filler column widths decides the filler width; for example, a
    ''' grid 800 wide with 650 of columns gives a filler of 147, but never less than its
    ''' MinimumWidth.
    ''' </summary>
    Private Sub frmScanResults_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        Dim vsbWidth As Integer = SystemInformation.VerticalScrollBarWidth

        Dim dgwidth As Double
        Dim i As Integer

        With DataGridView1

            dgwidth = 0
            For i = 0 To (.ColumnCount - 1)
                If .Columns(i).Visible = True Then

                    If .Columns(i).Name = "Filler" Then
                    Else
                        dgwidth = dgwidth + .Columns(i).Width
                    End If

                End If
            Next

            If dgwidth < .Width Then

                .Columns("Filler").Width = Math.Max(.Columns("Filler").MinimumWidth, CInt(.Width - dgwidth - 3))
                .Columns("Filler").Visible = True

            Else
                .Columns("Filler").Visible = False

            End If

            ' Rows(0) is read below, so an empty grid stops here.
            If .Rows.Count <= 0 Then
                Exit Sub
            End If

            ' If the rows plus one extra row height plus 2 reach the grid height, a scrollbar is
            ' assumed; for example, 30 rows of 20 give 622, which is at least a height of 500, so
            ' the filler shrinks by the scrollbar width.
            If .Height <= (.Rows.Count * .Rows.Item(0).Height) + .Rows.Item(0).Height + 2 Then

                .Columns("Filler").Width = Math.Max(.Columns("Filler").MinimumWidth, .Columns("Filler").Width - vsbWidth)

            End If

        End With

        ' The placeholder grid's single column is kept as wide as the message label.
        DataGridView2.Columns(0).Width = Label1.Width

    End Sub

    Private Sub frmScanResults_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        DataGridView2.Columns(0).Width = Label1.Width

    End Sub

    ''' <summary>
    ''' Opens back data for the grid's current row, passing the scanner key, periodicity and that
    ''' row's path, symbol and name.
    ''' </summary>
    Private Sub btnBackData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackData.Click

        Dim ofrmBackData As New frmApplyToChart

        With ofrmBackData
            .ScannerName = txtName.Text
            .NavFLNMNM = NavFLNMNM

            .PeriodicityForScanning = txtPeriodicity.Text
            .ShowBackData = True

            .sFile = Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(14).Value)
            .sSymbol = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value
            .sName = Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value)
            .Show()
        End With

    End Sub

    ''' <summary>
    ''' Builds the export file name from name, periodicity and created-on text; for example "Scan1",
    ''' "Daily" and "a/b c:d" give "Scan1 - Daily - a-b c-d.csv".
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportToCSV.Click

        Dim FLNMExcolB As String

        Dim result As Integer

        Dim XportFLDir As String = ""

        With FolderBrowserDialog1

            .ShowNewFolderButton = True
            .Description = "Select Folder to Save the File"
            result = .ShowDialog

            XportFLDir = .SelectedPath

        End With


        Dim Fil As String
        Fil = Trim(txtName.Text) & " - " & Trim(txtPeriodicity.Text) & " - " & Replace(Trim(txtCreatedOn.Text), "/", "-", 1, -1, CompareMethod.Text) & ".csv"

        Fil = Replace(Fil, ":", "-", 1, -1, CompareMethod.Text)
        FLNMExcolB = XportFLDir & "\" & Fil

        ' The file is written only when the folder dialog returned OK.
        If result = vbOK Then
            If XportSingle(FLNMExcolB) Then
                MsgBox(" '" & Fil & "' Saved at '" & XportFLDir & "'       ", MsgBoxStyle.Information, "DSS Navigator*")
            Else
                MsgBox(" '" & Fil & "' Could NOT be Saved at '" & XportFLDir & "'       ", MsgBoxStyle.Critical, "DSS Navigator*")

            End If

        End If

    End Sub
    ''' <summary>
    ''' A value as one CSV field: in quotes, with its quotes doubled, when it holds a comma or a
    ''' quote, so "Tata Motors, DVR" stays one column.
    ''' </summary>
    Private Shared Function CSVField(ByVal Value As Object) As String
        ' Concatenating with "" turns a Nothing cell value into an empty field.
        Dim Text As String = "" & Value
        If InStr(Text, ",") = 0 And InStr(Text, """") = 0 Then Return Text
        Return """" & Replace(Text, """", """""") & """"
    End Function
    ''' <summary>
    ''' Writes three label lines and a blank line, then a header line and one line per row, using
    ''' only visible columns in their grid order; an error after On Error returns False.
    ''' </summary>
    Private Function XportSingle(ByRef FLNM As String) As Boolean

        If My.Computer.FileSystem.FileExists(FLNM) Then
            My.Computer.FileSystem.DeleteFile(FLNM)
        End If

        DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        Dim CSVOut As New NormalCSV(FLNM)

        Dim strDTA As String

        ' Errors raised before this line, in the delete, the sort or the NormalCSV construction,
        ' are not caught here and reach the caller.
        On Error GoTo err1

        Dim ColCount As Integer

        ColCount = 0

        CSVOut.DeleteALL()

        CSVOut.WriteCSVLine("Name," & Trim(txtName.Text))
        CSVOut.WriteCSVLine("Periodicity," & Trim(txtPeriodicity.Text))
        CSVOut.WriteCSVLine("Created On," & Trim(txtCreatedOn.Text))
        CSVOut.WriteCSVLine("")

        strDTA = ("")

        For i = 0 To DataGridView1.ColumnCount - 1

            If DataGridView1.Columns(i).Visible Then
                ' An empty strDTA decides whether a separating comma is added before the next
                ' field.
                If strDTA = "" Then

                    strDTA = CSVField(DataGridView1.Columns(i).HeaderText)

                Else

                    strDTA = (strDTA & "," & CSVField(DataGridView1.Columns(i).HeaderText))

                End If
            End If

        Next

        CSVOut.WriteCSVLine(strDTA)

        For j = 0 To DataGridView1.RowCount - 1


            strDTA = ("")

            For i = 0 To DataGridView1.ColumnCount - 1

                If DataGridView1.Columns(i).Visible Then
                    If strDTA = "" Then

                        strDTA = CSVField(DataGridView1.Rows(j).Cells(i).Value)

                    Else

                        strDTA = (strDTA & "," & CSVField(DataGridView1.Rows(j).Cells(i).Value))

                    End If
                End If

            Next

            CSVOut.WriteCSVLine(strDTA)

        Next

        CSVOut.Save()

        Return True

err1:

        Return False

    End Function

    ''' <summary>
    ''' Asks for a group name until the name is new or overwrite is confirmed, then writes each
    ''' row's name, symbol and file path, encrypted, to mcg\&lt;name&gt;.g.
    ''' </summary>
    Private Sub btnSaveAsGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAsGroup.Click

        Dim Name As String
        Dim Symbol As String
        Dim FILE As String

        Dim FLFLNM As String

        Dim FileToSave As String

        Dim oStreamWriter As System.IO.StreamWriter

        Dim sds As Simple3Des

        Dim SystemPath As Text.StringBuilder

        Dim oldColHeader As String

        Dim i As Integer

        Do

            oldColHeader = ""

            With frmGroupName

                .txtGroupName.Text = ""

                .ShowDialog()

                oldColHeader = .txtGroupName.Text

                ' Any result other than "S" from the name dialog abandons the save without writing
                ' a file.
                If .SaveCancel <> "S" Then .Close() : Exit Sub

                .Close()

            End With

            Name = ""
            Symbol = ""
            FILE = ""

            SystemPath = New Text.StringBuilder(MAX_PATH)

            GetSystemDirectory(SystemPath, MAX_PATH)

            FLFLNM = SystemPath.ToString & "\mcg"

            If Not My.Computer.FileSystem.DirectoryExists(FLFLNM) Then

                My.Computer.FileSystem.CreateDirectory(FLFLNM)

            End If

            Application.DoEvents()

            FileToSave = FLFLNM & "\" & Trim(oldColHeader) & ".g"

        Loop While My.Computer.FileSystem.FileExists(FileToSave) AndAlso MsgBox(" Security Group Already Exists." & vbNewLine & vbNewLine & " Do you want to Overwrite it ?     ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "VelriVia®") = MsgBoxResult.No

        If My.Computer.FileSystem.FileExists(FileToSave) Then

            My.Computer.FileSystem.DeleteFile(FileToSave)

        End If

        ' Append is False and the old file was deleted, so the group file holds only the rows
        ' written below.
        oStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(SystemPath.ToString & "\mcg\" & Trim(oldColHeader) & ".g", False)

        ' Sorting by column 2 here also changes the row order the user sees in the grid.
        DataGridView1.Sort(DataGridView1.Columns(2), System.ComponentModel.ListSortDirection.Ascending)


        Application.DoEvents()

        sds = New Simple3Des("147852")

        For i = 0 To DataGridView1.Rows.Count - 1

            Name = ""
            Symbol = ""
            FILE = ""

            Name = DataGridView1.Rows(i).Cells("Name").Value
            Symbol = DataGridView1.Rows(i).Cells("Symbol").Value
            FILE = DataGridView1.Rows(i).Cells("FileName").Value

            ' Commas and line breaks are handled by RemoveCommaAndLF before encryption, so each
            ' line has exactly three comma-separated encrypted fields.
            oStreamWriter.WriteLine(sds.EncryptData(RemoveCommaAndLF(Name)) & "," & sds.EncryptData(RemoveCommaAndLF(Symbol)) & "," & sds.EncryptData(RemoveCommaAndLF(FILE)))

        Next

        oStreamWriter.Close()

        Application.DoEvents()

        ' Reloads the security groups once the new group file has been written.
        Call LoadSecurityGroups()

        Application.DoEvents()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
