Public Class frmPMSScrips
    ' The scrips are kept in <system folder>\winpms.dat, per line the encrypted Name, Symbol,
    ' FileName and UID; the transactions of a scrip in <system folder>\mcp\<UID>.p.

    ''' <summary>
    ''' The columns of frmPMSTransactions' grid that are stored, in file order; DTDT is kept as
    ''' ticks.
    ''' </summary>
    Private ReadOnly TransactionColumns() As String = {"DTDT", "DT", "BuySell", "Quantity", "Rate", "Amount", _
                                                       "ProfitLossPoints", "ProfitLossAmt", "ProfitLossPct", "Remarks"}

    Private Sub frmPMSScrips_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme
    End Sub

    Private Sub frmPMSScrips_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        DataGridView1.Rows.Clear()
        For Each Fields As String() In ReadList(GetSystemDir() & "\winpms.dat")
            DataGridView1.Rows.Add(Fields)
        Next
        ManageDataGridView()
    End Sub

    Private Sub ManageDataGridView()
        DataGridView1.Sort(DataGridView1.Columns("Name"), System.ComponentModel.ListSortDirection.Ascending)
        DataGridView1.Visible = DataGridView1.Rows.Count > 0
        lblNothingToDisplay.Visible = Not DataGridView1.Visible
        cmdRemove.Visible = DataGridView1.Visible
        cmdTransactions.Visible = DataGridView1.Visible
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
    End Sub

    Private Sub SaveScrips()
        Dim Rows As New List(Of String())
        For Each Row As DataGridViewRow In DataGridView1.Rows
            Rows.Add(New String() {Row.Cells("Name").Value, Row.Cells("Symbol").Value, Row.Cells("FileName").Value, Row.Cells("UID").Value})
        Next
        WriteList(GetSystemDir() & "\winpms.dat", Rows)
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' The picker (and the search it opens) adds the chosen securities, each with a new UID,
        ' while this flag is set.
        SelectSecuritiesForPortfolio = True
        frmSelectSecurity.ShowDialog()
        SelectSecuritiesForPortfolio = False
        SaveScrips()
        ManageDataGridView()
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        ' A removed scrip takes its transactions with it.
        For Each Row As DataGridViewRow In DataGridView1.SelectedRows
            If My.Computer.FileSystem.FileExists(GetSystemDir() & "\mcp\" & Row.Cells("UID").Value & ".p") Then
                My.Computer.FileSystem.DeleteFile(GetSystemDir() & "\mcp\" & Row.Cells("UID").Value & ".p")
            End If
            DataGridView1.Rows.Remove(Row)
        Next
        SaveScrips()
        ManageDataGridView()
    End Sub

    ''' <summary>
    ''' Opens frmPMSTransactions for the current scrip with its stored transactions, and stores
    ''' them again once the window is closed.
    ''' </summary>
    Private Sub cmdTransactions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTransactions.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        If Not My.Computer.FileSystem.DirectoryExists(GetSystemDir() & "\mcp") Then
            My.Computer.FileSystem.CreateDirectory(GetSystemDir() & "\mcp")
        End If
        Dim TransactionsFile As String = GetSystemDir() & "\mcp\" & DataGridView1.CurrentRow.Cells("UID").Value & ".p"
        Dim frm As New frmPMSTransactions
        With frm
            .txtName.Text = DataGridView1.CurrentRow.Cells("Name").Value
            .txtSymbol.Text = DataGridView1.CurrentRow.Cells("Symbol").Value
            .txtUID.Text = DataGridView1.CurrentRow.Cells("UID").Value
            For Each Fields As String() In ReadList(TransactionsFile)
                Dim Count As Integer = .DataGridView1.Rows.Add()
                .DataGridView1.Rows(Count).Cells("DTDT").Value = New Date(CLng(Fields(0)))
                For c As Integer = 1 To TransactionColumns.Length - 1
                    ' The gain cells stay empty on rows other than SELL, as btnAdd leaves them.
                    If Fields(c) <> "" Then .DataGridView1.Rows(Count).Cells(TransactionColumns(c)).Value = Fields(c)
                Next
            Next
            ' As after btnAdd, a filled list replaces the empty view; the form's Load sums it up.
            If .DataGridView1.Rows.Count > 0 Then
                .lblNothingToDisplay.Visible = False
                .DataGridView2.Visible = False
            End If
            .ShowDialog()

            Dim Rows As New List(Of String())
            For Each Row As DataGridViewRow In .DataGridView1.Rows
                Dim Fields(TransactionColumns.Length - 1) As String
                Fields(0) = CStr(CDate(Row.Cells("DTDT").Value).Ticks)
                For c As Integer = 1 To TransactionColumns.Length - 1
                    Fields(c) = CStr(Row.Cells(TransactionColumns(c)).Value)
                Next
                Rows.Add(Fields)
            Next
            WriteList(TransactionsFile, Rows)
            .Dispose()
        End With
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        cmdTransactions_Click(Nothing, Nothing)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads a list file: one record a line, each field encrypted and its commas and line breaks
    ''' encoded (RemoveCommaAndLF), as the program keeps its alerts. A missing file is an empty
    ''' list.
    ''' </summary>
    Private Function ReadList(ByVal FileName As String) As List(Of String())
        Dim Rows As New List(Of String())
        If Not My.Computer.FileSystem.FileExists(FileName) Then Return Rows
        Dim dtenc As New Simple3Des("147852")
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(FileName)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            While Not MyReader.EndOfData
                Try
                    Rows.Add(MyReader.ReadFields().Select(Function(Field) AddCommaAndLF(dtenc.DecryptData(Field))).ToArray())
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                End Try
            End While
        End Using
        Return Rows
    End Function

    Private Sub WriteList(ByVal FileName As String, ByVal Rows As List(Of String()))
        Dim dtenc As New Simple3Des("147852")
        Dim writer As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(FileName, False)
        For Each Fields As String() In Rows
            writer.WriteLine(String.Join(",", Fields.Select(Function(Field) dtenc.EncryptData(RemoveCommaAndLF(Field)))))
        Next
        writer.Close()
    End Sub
End Class
