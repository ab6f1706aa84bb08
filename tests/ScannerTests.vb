' The DSS Navigator's jobs through its own forms, in a fresh system folder: a scanner defined and
' read back, a formula refused, a scan over the sample securities, its report exported and saved
' as a group, and a chart opened from it coloured by the scanner's UP and DOWN columns.
Imports System.Windows.Forms

<Collection("System folder")>
Public Class ScannerTests
    Inherits SystemFolderTest

    ' The list the editor saves and fills: the default instance of frmScanSecuritiesSelected.
    Private Shared Function ToScan() As DataGridView
        Return Global.VelriVia.My.MyProject.Forms.frmScanSecuritiesSelected.DataGridView1
    End Function

    Public Sub New()
        ToScan().Rows.Clear()
    End Sub

    Private Shared Sub Pump(ByVal Until As Func(Of Boolean))
        Dim Deadline As Date = Now.AddSeconds(20)
        Do Until Until() OrElse Now > Deadline
            Application.DoEvents()
        Loop
    End Sub

    ' Fills the editor as the user does, with the sample securities to scan and the columns given
    ' as title and formula, and presses Save, answering the dialogs that come; returns the texts
    ' of the message boxes.
    Private Function SaveScanner(ByVal Filter As String, ByVal Columns() As String, ByVal ParamArray Answers() As Object) As List(Of String)
        For Each Sec As Metafile In Enumerable.Range(0, 3).Select(Function(i) New Portfolio(NSE, True, False).Security(i))
            ToScan().Rows.Add(Sec.Name, Trim(Sec.Symbol), Path.Combine(NSE, Sec.FileName))
        Next
        Dim Editor As New frmScanParameters
        Editor.Show()
        Editor.txtName.Text = "Check"
        Editor.txtDescription.Text = "RSI, with a comma"
        For i As Integer = 1 To Columns.Length \ 2
            Editor.Controls.Find("txtColumnTitle" & i, True).Single.Text = Columns(2 * i - 2)
            CType(Editor.Controls.Find("chkShowThisColumn" & i, True).Single, CheckBox).Checked = True
            CType(Editor.Controls.Find("SyntaxBox" & i, True).Single, Alsing.Windows.Forms.SyntaxBoxControl).Document.Text = Columns(2 * i - 1)
        Next
        Editor.SyntaxBoxFilterCondition.Document.Text = Filter
        Answering(Sub() Editor.cmdSave.PerformClick(), Answers)
        Return Messages.ToList
    End Function

    Private Shared Function Password(ByVal Text As String) As Action(Of frmScanPassword)
        Return Sub(F)
                   F.txtPassword.Text = Text
                   F.txtConfirmPassword.Text = Text
                   F.cmdOK.PerformClick()
               End Sub
    End Function

    Private Shared Sub PressEnter(ByVal Box As TextBox)
        Raise(Box, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    Private Function Reopened() As frmScanParameters
        Dim Editor As New frmScanParameters With {.NavFLNMNM = GetNavFileNMNM(ScannerFiles.Single)}
        Editor.Show()
        Return Editor
    End Function

    Private Function ScannerFiles() As String()
        Return If(Directory.Exists(Path.Combine(Sys, "mcn")), Directory.GetFiles(Path.Combine(Sys, "mcn")), New String() {})
    End Function

    Private Navigator As frmScanSecuritySettings

    ' Runs the saved scanner from the Navigator and returns the results window it opens.
    Private Function ScanFromNavigator() As frmScanResults
        Navigator = New frmScanSecuritySettings
        Navigator.Show()
        Navigator.DataGridView1.CurrentCell = Navigator.DataGridView1.Rows(0).Cells(0)
        Pump(Function() Navigator.Button1.Enabled)
        ' The scan runs when its window is activated.
        Answering(Sub() Navigator.Button1.PerformClick(), Sub(F As frmUpdateSecurities) Raise(F, "OnActivated", EventArgs.Empty))
        Dim Results As frmScanResults = Application.OpenForms.OfType(Of frmScanResults).Single
        Raise(Results, "OnActivated", EventArgs.Empty)
        Return Results
    End Function

    <Fact>
    Public Sub AScannerSavedIsReadBackIntoTheEditor()
        Assert.Equal({" Do you want to Protect Column Formulas using Password ?     "}, SaveScanner("RSI[ CLOSE, 14 ] < 30", {"RSI", "RSI[ CLOSE, 14 ]"}, "No"))
        Assert.Equal(0, ToScan().Rows.Count)

        Dim Editor As frmScanParameters = Reopened()
        Assert.Equal("Check", Editor.txtName.Text)
        Assert.Equal("RSI, with a comma", Editor.txtDescription.Text)
        Assert.Equal("Daily", Editor.cmbPeriodicity.Text)
        Assert.Equal("RSI", Editor.txtColumnTitle1.Text)
        Assert.True(Editor.chkShowThisColumn1.Checked)
        Assert.Equal("RSI[ CLOSE, 14 ]", Editor.SyntaxBox1.Document.Text)
        Assert.Equal("", Editor.SyntaxBox2.Document.Text)
        Assert.Equal("RSI[ CLOSE, 14 ] < 30", Editor.SyntaxBoxFilterCondition.Document.Text)
        Assert.False(Editor.pnlPassword.Visible)
        Assert.True(Editor.cmdSaveCopy.Visible)
        Assert.Equal({"INFY", "RELIANCE", "TATASTEEL"}, ToScan().Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)))
        Editor.Close()
    End Sub

    <Fact>
    Public Sub ProtectedFormulasAreShownOnlyAfterTheirPassword()
        SaveScanner("", {"RSI", "RSI[ CLOSE, 14 ]"}, "Yes", Password("secret"))
        Dim Editor As frmScanParameters = Reopened()
        Assert.True(Editor.pnlPassword.Visible)
        Editor.txtPassword.Text = "guess"
        Answering(Sub() PressEnter(Editor.txtPassword), "OK")
        Assert.Equal({" Incorrect Password     "}, Messages)
        Assert.True(Editor.pnlPassword.Visible)
        Editor.txtPassword.Text = "secret"
        PressEnter(Editor.txtPassword)
        Assert.False(Editor.pnlPassword.Visible)
        ' Saved again, the formulas keep their password without the question.
        Answering(Sub() Editor.cmdSave.PerformClick())
        Assert.True(Reopened().pnlPassword.Visible)
    End Sub

    <Fact>
    Public Sub AFormulaTheEngineCannotReadIsRefused()
        Assert.Equal({" Column 1 Formula is InValid     "}, SaveScanner("", {"RSI", "RSI[ CLOSE"}, "OK"))
        Assert.Empty(ScannerFiles)
    End Sub

    ' Sets the formula engine up on INFY's daily bars, as a scan does for each security.
    Private Shared Sub EvaluateOnInfy()
        ScanDB = PriceDataTests.LoadSample("NSE", "INFY", "D")
        ScanrsOHLCV = ScanDB.getRecordset
        ColArray = New TA_RecordSet(10) {}
        FRSTTM = True
        ARRNumber = 0
        ErrorFoundInExpression = False
    End Sub

    <Fact>
    Public Sub AnIndicatorWithTinyValuesIsEvaluatedOnEveryBar()
        ' INFY's money flow passes close to zero (about -1.75E-05 on bar 233).
        EvaluateOnInfy()
        Parse("°°ARR[CMF[ 21 ] * 100]")
        Assert.False(ErrorFoundInExpression)
        Dim CMF As TA_RecordSet = New TA_Index().ChaikinMoneyFlow(ScanDB, ScanrsOHLCV, 21, "CMF")
        For Each Bar As Integer In {233, 1575}
            Assert.Equal(CMF.getValue("CMF", Bar) * 100, ReturnArray.getValue("Result", Bar), 9)
        Next
    End Sub

    <Fact>
    Public Sub TheRainbowOscillatorWorksOnTheFieldItIsGiven()
        EvaluateOnInfy()
        Parse("°°ARR[RAINBOWOSC[ OPEN, SIMPLE, 2 ]]")
        Assert.False(ErrorFoundInExpression)
        ' With 2 levels, one 2-bar average: (open - average) / 2, a quarter of the change in the open.
        Dim Open As TA_Field = ScanrsOHLCV.getField("Open")
        Assert.Equal((Open.getValue(1575) - Open.getValue(1574)) / 4, ReturnArray.getValue("Result", 1575), 9)
    End Sub

    <Fact>
    Public Sub ArithmeticIsWorkedLeftToRight()
        ' A division before a multiplication, a subtraction before an addition, a negative
        ' exponent, and a quotient too small to be written without an exponent.
        ErrorFoundInExpression = False
        Assert.Equal(8.0, Parse("8/2*2"), 9)
        Assert.Equal(9.0, Parse("10-3+2"), 9)
        Assert.Equal(0.5, Parse("2^-1"), 9)
        Assert.Equal(3.0, Parse("1/100000*300000"), 9)
        ' An absolute value nested in another.
        Assert.Equal(3.0, Parse("||-2|-5|"), 9)
        Assert.False(ErrorFoundInExpression)
    End Sub

    <Fact>
    Public Sub AScanReportsExactlyTheSecuritiesThatPassTheFilter()
        SaveScanner("RSI[ CLOSE, 14 ] > 40", {"RSI", "RSI[ CLOSE, 14 ]"}, "No")
        Dim Results As frmScanResults = ScanFromNavigator()

        ' By hand: the last RSI(14) of the 200 days the scan loads for a formula of 14 periods.
        Dim RSI As New Dictionary(Of String, Double)
        Dim Folder As New Portfolio(NSE, True, False)
        For i As Integer = 0 To Folder.SecurityCount - 1
            Dim Sec As Metafile = Folder.Security(i)
            Sec.LoadQuotes()
            Dim DB As New TA_Database
            DB.OpenMetaStockFormatDatabase(Sec, 200, "D")
            RSI(Trim(Sec.Symbol)) = New TA_Index().RelativeStrengthIndex(DB, DB.getRecordset.getField("Close"), 14, "RSI").getValue("RSI", DB.getRecordCount)
        Next
        Dim Passing As String() = RSI.Keys.Where(Function(k) RSI(k) > 40).OrderBy(Function(k) k).ToArray
        Assert.Equal(2, Passing.Length)

        Dim Rows As DataGridViewRow() = Results.DataGridView1.Rows.Cast(Of DataGridViewRow).ToArray
        Assert.Equal(Passing, Rows.Select(Function(r) CStr(r.Cells("Symbol").Value)).OrderBy(Function(k) k))
        Assert.Equal(FormatNumber(RSI("INFY"), 2, TriState.True, TriState.False, TriState.False), Rows.Single(Function(r) r.Cells("Symbol").Value = "INFY").Cells("COL1").Value)
        Assert.Equal("RSI", Results.DataGridView1.Columns("COL1").HeaderText)
        Assert.True(Results.DataGridView1.Columns("COL1").Visible)
        Assert.False(Results.DataGridView1.Columns("COL2").Visible)
        Assert.Equal("Daily", Results.txtPeriodicity.Text)
        Assert.Equal("None", Results.txtGroup.Text)
    End Sub

    <Fact>
    Public Sub TheResultsAreExportedToCsvWithTheirHeading()
        SaveScanner("RSI[ CLOSE, 14 ] < 30", {"RSI, 14", "RSI[ CLOSE, 14 ]"}, "No")
        Dim Results As frmScanResults = ScanFromNavigator()
        Dim Target As String = Path.Combine(Sys, "export")
        Directory.CreateDirectory(Target)
        Results.FolderBrowserDialog1.SelectedPath = Target
        Answering(Sub() Results.btnExportToCSV.PerformClick(), Sub(F As Form) F.DialogResult = DialogResult.OK, "OK")

        Dim CSV As String = Directory.GetFiles(Target).Single
        Dim FileName As String = "Check - Daily - " & Results.txtCreatedOn.Text.Replace("/", "-").Replace(":", "-") & ".csv"
        Assert.Equal(FileName, Path.GetFileName(CSV))
        Assert.Equal({" '" & FileName & "' Saved at '" & Target & "'       "}, Messages)
        ' The heading, a blank line, the visible columns (the Filler column last) and one row each;
        ' a title with a comma is quoted, so that it stays one column.
        Assert.Equal({"Name,Check", "Periodicity,Daily", "Created On," & Results.txtCreatedOn.Text, "", "Name,Symbol,""RSI, 14"",", "TATA STEEL LIMITED,TATASTEEL,27.86,", ""}, File.ReadAllLines(CSV))
    End Sub

    <Fact>
    Public Sub TheResultsAreSavedAsAGroupUnlessCancelled()
        SaveScanner("RSI[ CLOSE, 14 ] > 40", {"RSI", "RSI[ CLOSE, 14 ]"}, "No")
        Dim Results As frmScanResults = ScanFromNavigator()
        Answering(Sub() Results.btnSaveAsGroup.PerformClick(), Sub(F As frmGroupName) F.cmdCancel.PerformClick())
        Assert.False(Directory.Exists(Path.Combine(Sys, "mcg")))

        Answering(Sub() Results.btnSaveAsGroup.PerformClick(),
                  Sub(F As frmGroupName)
                      F.txtGroupName.Text = "Strong"
                      F.cmdSave.PerformClick()
                  End Sub)
        Dim D3 As New Simple3Des("147852")
        Assert.Equal({"INFY", "RELIANCE"}, File.ReadAllLines(Path.Combine(Sys, "mcg", "Strong.g")).Select(Function(l) D3.DecryptData(l.Split(","c)(1))).OrderBy(Function(k) k))
        Assert.Equal({"Strong"}, Main.DGSecurityGroups.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
    End Sub

    <Fact>
    Public Sub BackDataListsTheSecuritysBarsWithTheColumnsUntilClosedAndExportsThem()
        SaveScanner("", {"Close", "CLOSE", "MA", "MA[ CLOSE, 20, S ]", "RSI", "RSI[ CLOSE, 14 ]"}, "No")
        Dim Results As frmScanResults = ScanFromNavigator()
        Results.DataGridView1.CurrentCell = Results.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("Symbol").Value = "INFY").Cells(0)
        Results.btnBackData.PerformClick()
        ' It works as it is shown, with no activation (which a window manager may never give it).
        Dim Back As frmApplyToChart = Application.OpenForms.OfType(Of frmApplyToChart).Single
        Assert.True(Back.Visible And Back.DataGridView1.Visible And Back.Left >= 0)
        Assert.Equal(" INFOSYS LIMITED (Daily) - [Scanner : Check]", Back.Text)

        ' By hand: one row a day of INFY's, with its close.
        Dim DB As TA_Database = PriceDataTests.LoadSample("NSE", "INFY", "D")
        Dim Grid As DataGridView = Back.DataGridView1
        Assert.Equal(DB.getRecordCount, Grid.RowCount)
        Dim Latest As Date = CDate(DB.getRecordset.getField("Date").getStrValue(DB.getRecordCount))
        Dim LastClose As String = FormatNumber(DB.getRecordset.getValue("Close", DB.getRecordCount), 2, TriState.True, TriState.False, TriState.False)
        Assert.Equal({"Date", "Close", "MA", "RSI"}, Grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible And c.Name <> "Filler").Select(Function(c) c.HeaderText))
        Assert.Equal(LastClose, Grid.Rows(Grid.RowCount - 1).Cells("COL1").Value)
        ' The Date header sorts the latest first, then the earliest.
        Dim ByDate As New DataGridViewCellMouseEventArgs(Grid.Columns("DT").Index, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Raise(Grid, "OnColumnHeaderMouseClick", ByDate)
        Assert.Equal(Latest, Grid.Rows(0).Cells("DTDT").Value)
        Raise(Grid, "OnColumnHeaderMouseClick", ByDate)
        Assert.Equal(Latest, Grid.Rows(Grid.RowCount - 1).Cells("DTDT").Value)

        Dim Target As String = Path.Combine(Sys, "export")
        Directory.CreateDirectory(Target)
        Back.FolderBrowserDialog1.SelectedPath = Target
        Answering(Sub() Back.btnExportToCSV.PerformClick(), Sub(F As Form) F.DialogResult = DialogResult.OK, "OK")
        Dim FileName As String = "INFOSYS LIMITED - Check - Daily.csv"
        Assert.Equal({" '" & FileName & "' Saved at '" & Target & "'       "}, Messages)
        Dim Lines As String() = File.ReadAllLines(Path.Combine(Target, FileName))
        Assert.Equal(DB.getRecordCount + 2, Lines.Length)
        Assert.StartsWith("Date,Close,MA,RSI", Lines(0))
        Assert.StartsWith(Grid.Rows(Grid.RowCount - 1).Cells("DT").Value & "," & LastClose & ",", Lines(Lines.Length - 2))
        Assert.True(Back.Visible)
        Back.cmdCancel.PerformClick()
        Assert.False(Back.Visible)
    End Sub

    <Fact>
    Public Sub UpAndDownColumnsColourTheBarsOfTheChartOpenedFromTheResults()
        SaveScanner("", {"UP", "CLOSE > MA[ CLOSE, 20, S ]", "DOWN", "CLOSE < MA[ CLOSE, 20, S ]"}, "No")
        Dim Results As frmScanResults = ScanFromNavigator()
        Results.DataGridView1.ClearSelection()
        Results.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("Symbol").Value = "INFY").Selected = True
        Results.Button1.PerformClick()
        Dim Chart As frmShowChart = Main.ActiveMdiChild
        Assert.Equal("INFOSYS LIMITED (Daily) - [Scanner : Check]", Chart.Text)

        Answering(Sub() Navigator.btnApplyToChart.PerformClick(), Sub(F As frmApplyToChartColours) F.cmdOK.PerformClick())
        Assert.Empty(Application.OpenForms.OfType(Of frmApplyToChart))

        ' By hand: the chart's bars are the last of INFY's days; Up (lime) above the 20-day average,
        ' Down (red) below it.
        Dim DB As TA_Database = PriceDataTests.LoadSample("NSE", "INFY", "D")
        Dim MA As TA_Field = New TA_MovingAverage().SimpleMovingAverage(DB, DB.getRecordset.getField("Close"), 20, "MA").getField("MA")
        Dim Offset As Integer = DB.getRecordCount - Chart.VelriVia.RecordCount
        Dim Checked As Integer = 0
        For Bar As Integer = 1 To Chart.VelriVia.RecordCount
            Dim Difference As Double = DB.getRecordset.getValue("Close", Bar + Offset) - MA.getValue(Bar + Offset)
            If Math.Abs(Difference) > 0.05 Then
                Assert.Equal(If(Difference > 0, RGB(0, 255, 0), RGB(255, 0, 0)), Chart.VelriVia.BarColor(Bar, "INFY.close"))
                Checked += 1
            End If
        Next
        Assert.True(Checked > 1000)
        Assert.Equal("INFOSYS LIMITED (Daily) - [Scanner : Check]", Chart.Text)
        Chart.Close()
    End Sub

End Class
