' The trade simulator, portfolio transactions, the message log and its store, updates and
' registrations against the refusing server, company information links and the migration of an
' old file: run from the main window as the program joins them, answering their dialogs as a user
' would.
Imports System.Windows.Forms
Imports STOCKCHARTXLib

''' <summary>
''' Runs in the shared collection against the one started main window.
''' </summary>
<Collection("System folder")>
Public Class RemainingJobsTests
    Inherits SystemFolderTest

    Public Sub New()
        ' The files named are copied into this test's own system folder; winmcmo.dat is the empty
        ' store that Store copies from.
        MyBase.New("winmcmo.dat", "mdsi.dat")
        ' As at the start: a refused connection asks Retry or Cancel.
        ShowConnectonMessage = True
        SetLastSecurityPath(PriceDataTests.SampleRoot)
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        ' The base Dispose has closed the panel; clearing its default instance makes the next
        ' access through My.Forms build a fresh one.
        Global.VelriVia.My.MyProject.Forms.frmTradeSimulatorPanel = Nothing
    End Sub

    ''' <summary>The message store, opened as the program opens it (a copy of the shipped empty store when there is none yet).</summary>
    Private Function Store() As ADODB.Connection
        ' The copy is made only when the store is missing, so messages added earlier in the same
        ' test are kept.
        If Not File.Exists(Path.Combine(Sys, "winmcm.dat")) Then File.Copy(Path.Combine(Sys, "winmcmo.dat"), Path.Combine(Sys, "winmcm.dat"))
        Dim cn As New ADODB.Connection
        cn.Open("Driver={Microsoft Access Driver (*.mdb)};PWD=YOUR_DB_PASSWORD;DBQ=" & Sys & "\winmcm.dat")
        ' Each call opens a new connection, which the caller must close.
        Return cn
    End Function

    Private Sub AddMessage(ByVal Day As Date, ByVal Subject As String)
        With Store()
            ' The date goes in as a #...# literal in dd-MMM-yyyy form, and quotes in the subject
            ' are doubled, so "It's read" is stored intact.
            .Execute("insert into MESSAGES ([Date], [Subject], [MSGText], [VisitURL], [PictureName], [RTFName]) values (#" & Format(Day, "dd-MMM-yyyy") & "#, '" & Replace(Subject, "'", "''") & "', 'text', '', '', '')")
            .Close()
        End With
    End Sub

    ''' <summary>Every item of the window's tool strips and their menus, at any depth.</summary>
    Private Shared Function Items(ByVal Window As Control) As List(Of ToolStripItem)
        Dim all As New List(Of ToolStripItem)
        ' The lambda is declared as Nothing first so that its body can call itself for each
        ' drop-down's items.
        Dim add As Action(Of ToolStripItemCollection) = Nothing
        add = Sub(list)
                  For Each item As ToolStripItem In list
                      all.Add(item)
                      If TypeOf item Is ToolStripDropDownItem Then add(CType(item, ToolStripDropDownItem).DropDownItems)
                  Next
              End Sub
        For Each c As Control In Window.Controls
            If TypeOf c Is ToolStrip Then add(CType(c, ToolStrip).Items)
            ' Every child control is searched as well, so tool strips nested in panels are found
            ' too.
            all.AddRange(Items(c))
        Next
        Return all
    End Function

    <Fact>
    Public Sub TheTradeSimulatorPlaysARandomSecurityABarAtATime()
        Main.TradeSimulatorToolStripMenuItem.PerformClick()
        Dim panel As frmTradeSimulatorPanel = Global.VelriVia.My.MyProject.Forms.frmTradeSimulatorPanel
        ' Button2 starts the game, and the one message box it brings is answered OK.
        Answering(Sub() panel.Button2.PerformClick(), "OK")
        Assert.Equal(" Done...", Messages.Single)
        Dim chart As frmShowChart = CType(Main.ActiveMdiChild, frmShowChart)
        Assert.True(chart.GameMode)
        Assert.Equal("TRADE-SIMULATOR (Daily)", chart.Text)

        With chart.VelriVia
            ' BUY opens on the next bar, at its typical price rounded to 2 decimals.
            Dim bars As Integer = .RecordCount
            chart.btnBuy.PerformClick()
            Assert.Equal(bars + 1, .RecordCount)
            ' The lambda reads the last bar each time it is called: with high 12, low 10 and close
            ' 11 it gives 11.
            Dim typical = Function() Math.Round((.GetValue("TS.high", .RecordCount) + .GetValue("TS.low", .RecordCount) + .GetValue("TS.close", .RecordCount)) / 3, 2)
            Dim entry As Double = typical()
            Assert.Equal(entry, .GetObjectEndValue(ObjectType.ObjectType_Trendline, chart.GameLineName))
            chart.btnNextCandle.PerformClick()
            ' FormatNumber with 2 decimals, no leading digit, no parentheses and no grouping: a
            ' gain of 0.5 reads ".50" and a loss of 2 reads "-2.00".
            Assert.Equal(FormatNumber(.GetValue("TS.close", .RecordCount) - entry, 2, TriState.False, TriState.False, TriState.False), panel.lblProfitLoss.Text)

            ' The stop-loss is 1 % below; dragged above the buy price it is refused and put 10 % below.
            chart.btnStopLoss.PerformClick()
            ' With an entry of 100, the stop-loss line ends at 99.
            Assert.Equal(entry * 0.99, .GetObjectEndValue(ObjectType.ObjectType_Trendline, "SLLvl"), 6)
            ' The line is dragged to entry + 10 across all bars; the program moves it back itself,
            ' so the loop pumps messages until it is at or below the entry or 5 seconds pass,
            ' while the refusal box is answered OK.
            .SetObjectPosition(ObjectType.ObjectType_Trendline, "SLLvl", -50, entry + 10, .RecordCount + 500, entry + 10)
            Dim waited As Stopwatch = Stopwatch.StartNew
            Answering(Sub()
                          Do While .GetObjectEndValue(ObjectType.ObjectType_Trendline, "SLLvl") > entry AndAlso waited.ElapsedMilliseconds < 5000
                              Application.DoEvents()
                          Loop
                      End Sub, "OK")
            Assert.Equal(" Stop-Loss should not be more than Buy price     ", Messages.Single)
            ' The corrected line sits 10 % below the entry: 90 for an entry of 100.
            Assert.Equal(entry * 0.9, .GetObjectEndValue(ObjectType.ObjectType_Trendline, "SLLvl"), 6)

            Answering(Sub() Main.ClearAllDrawingsToolStripMenuItem.PerformClick(), "OK")
            Assert.Equal(" This function is Not Available in Virtual Trading Window     ", Messages.Single)
            ' The refused clearing leaves the stop-loss where it was.
            Assert.Equal(entry * 0.9, .GetObjectEndValue(ObjectType.ObjectType_Trendline, "SLLvl"), 6)

            ' The exit tells nothing, and the stop-loss watch ends with the trade.
            Answering(Sub() chart.btnExit.PerformClick())
            ' With no answers queued, any message box on exit would fail Answering, which is how
            ' the silent exit is checked.
            Assert.Equal("", chart.GameStatus)
            Assert.False(chart.Timer1.Enabled)
            ' The stop-loss line is gone, read here as an end value of 0.
            Assert.Equal(0, .GetObjectEndValue(ObjectType.ObjectType_Trendline, "SLLvl"))
            Assert.True(chart.btnBuy.Visible)

            ' SHORT opens the same way; a next candle wholly beyond its stop-loss closes it.
            chart.btnShort.PerformClick()
            ' Called after the short opens, typical() reads the new last bar, the short's entry
            ' bar.
            Assert.Equal(typical(), .GetObjectEndValue(ObjectType.ObjectType_Trendline, chart.GameLineName))
            chart.btnStopLoss.PerformClick()
            ' A stop-loss at 0.01 sits below the sample's prices, so the next candle lies wholly
            ' beyond it.
            .SetObjectPosition(ObjectType.ObjectType_Trendline, "SLLvl", -50, 0.01, .RecordCount + 500, 0.01)
            chart.btnNextCandle.PerformClick()
            Assert.Equal("", chart.GameStatus)
        End With
    End Sub

    <Fact>
    Public Sub APortfolioSaleIsMeasuredAgainstTheAverageCost()
        ' Dialog values are copied out inside the steps and asserted only after Answering returns,
        ' when the dialogs are closed.
        Dim sale As New Dictionary(Of String, Object)
        Dim position As New Dictionary(Of String, Object)
        Dim order As New List(Of String)
        ' enter builds a step for one transaction dialog; the two queued last answer the two
        ' dialogs that btnAdd opens, the buy first.
        Dim enter = Function(Type As String, Quantity As Decimal, Rate As Decimal, Day As Date) _
            Sub(details As Form)
                With CType(details, frmPMSTransactionDetails)
                    .DateTimePicker1.Value = Day
                    .cmbType.SelectedItem = Type
                    .nudQuantity.Value = Quantity
                    .nudRate.Value = Rate
                    .cmdSave.PerformClick()
                End With
            End Sub
        ' Each click that opens a modal dialog waits inside it while the timer answers it, so the
        ' queue follows the order of opening: scrips, the picker from cmdAdd, transactions, then
        ' the buy and the sale.
        Answering(Sub() Main.PortfolioToolStripMenuItem.PerformClick(),
                  Sub(scrips As Form)
                      With CType(scrips, frmPMSScrips)
                          .cmdAdd.PerformClick()
                          ' Selecting the added security's Name cell makes it the row whose
                          ' transactions cmdTransactions opens.
                          .DataGridView1.CurrentCell = .DataGridView1.Rows(0).Cells("Name")
                          .cmdTransactions.PerformClick()
                          .cmdClose.PerformClick()
                      End With
                  End Sub,
                  Sub(pick As Form) CType(pick, frmSelectSecurity).cmdApply.PerformClick(),
                  Sub(transactions As Form)
                      With CType(transactions, frmPMSTransactions)
                          .btnAdd.PerformClick()
                          .btnAdd.PerformClick()
                          ' Read after both entries, the BuySell column gives the rows' order.
                          order.AddRange(.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("BuySell").Value)))
                          For Each cell As DataGridViewCell In .DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("BuySell").Value = "SELL").Cells
                              sale(cell.OwningColumn.Name) = cell.Value
                          Next
                          For Each cell As DataGridViewCell In .DataGridView5.Rows(0).Cells
                              position(cell.OwningColumn.Name) = cell.Value
                          Next
                          .cmdClose.PerformClick()
                      End With
                  End Sub,
                  enter("BUY", 10, 100, #1/10/2024#), enter("SELL", 4, 120, #2/12/2024#))

        ' Rows in date order, and the position as per the latest.
        Assert.Equal({"BUY", "SELL"}, order)
        ' Traced from the entries: 120 - 100 = 20 points, 20 × 4 = 80, and 16.67 is 20 over the
        ' sale rate of 120.
        Assert.Equal("12-Feb-2024", sale("DT"))
        Assert.Equal("20.00", sale("ProfitLossPoints"))
        Assert.Equal("80.00", sale("ProfitLossAmt"))
        Assert.Equal("16.67", sale("ProfitLossPct"))
        Assert.Equal("As Per 12-Feb-2024", position("S3_AsPer"))
        ' 10 bought less 4 sold leaves 6; 520.00 is the buy's 1000 less the sale's 480, and 86.67
        ' is 520 over 6.
        Assert.Equal(6, position("S3_Quantity"))
        Assert.Equal("86.67", position("S3_Rate"))
        Assert.Equal("520.00", position("S3_Amount"))
        Assert.Equal(1, Directory.GetFiles(Path.Combine(Sys, "mcp"), "*.p").Length)
    End Sub

    <Fact>
    Public Sub AMessageIsDeletedOnlyOnceReadAndNoNewOnesComeFromTheServer()
        ' Opens its own connection for each query and returns the first field of the first row, or
        ' Nothing when no row matches.
        Dim query = Function(SQL As String) As Object
                        Dim cn As ADODB.Connection = Store()
                        Dim rs As New ADODB.Recordset
                        rs.Open(SQL, cn)
                        Dim value As Object = If(rs.EOF, Nothing, rs.Fields(0).Value)
                        rs.Close()
                        cn.Close()
                        Return value
                    End Function
        AddMessage(#3/1/2024#, "Welcome")
        Dim deleteBeforeReading, deleteAfterReading, readInStore As Boolean
        Dim shown As String = ""

        ' Answers in opening order: the log, the message that cmdView shows, "Yes" to the question
        ' that cmdDelete raises, and "Cancel" to the Retry-or-Cancel box of the check for new
        ' messages.
        Answering(Sub() Main.ToolStripButtonMessenger.PerformClick(),
                  Sub(log As Form)
                      With CType(log, frmMessageLog)
                          ' Read before and after viewing; the asserts below expect Delete to be
                          ' hidden first and shown after.
                          deleteBeforeReading = .cmdDelete.Visible
                          .cmdView.PerformClick()
                          deleteAfterReading = .cmdDelete.Visible
                          ' Queried while the log is still open, the store already has the message
                          ' marked read.
                          readInStore = query("select [IsRead] from MESSAGES")
                          .cmdDelete.PerformClick()
                          .cmdCheckForNew.PerformClick()
                          .cmdCancel.PerformClick()
                      End With
                  End Sub,
                  Sub(message As Form)
                      shown = CType(message, frmMessage).lblSubject.Text
                      CType(message, frmMessage).cmdClose.PerformClick()
                  End Sub,
                  "Yes", "Cancel")

        Assert.False(deleteBeforeReading)
        Assert.Equal("Welcome", shown)
        Assert.True(readInStore)
        Assert.True(deleteAfterReading)
        ' Deleted before the last verification (none: today), the row is purged.
        Assert.Null(query("select [UID] from MESSAGES"))
        ' The last box recorded is the refused check for new messages.
        Assert.Equal(" Unable to Connect to Web Server        ", Messages.Last)
    End Sub

    <Fact>
    Public Sub CompactingKeepsEachMessageWithItsUidDateAndFlags()
        AddMessage(#3/1/2024#, "gone")
        AddMessage(#3/5/2024#, "It's read")
        ' Three messages; the first is then deleted outright, and the second is marked both read
        ' and deleted.
        AddMessage(#3/7/2024#, "unread")
        With Store()
            .Execute("delete from MESSAGES where [Subject] = 'gone'")
            .Execute("update MESSAGES set [IsRead] = TRUE, [IsDeleted] = TRUE where [Date] = #" & Format(#3/5/2024#, "dd-MMM-yyyy") & "#")
            .Close()
        End With

        Module1.CompactMessageFile()

        Assert.False(File.Exists(Path.Combine(Sys, "winmcmnew.dat")))
        Dim cn As ADODB.Connection = Store()
        Dim rs As New ADODB.Recordset
        rs.Open("select * from MESSAGES order by UID", cn)
        ' The survivors keep UIDs 2 and 3, not renumbered after the removed first row, along with
        ' their dates, subjects and flags.
        Assert.Equal(2L, CLng(rs.Fields("UID").Value))
        Assert.Equal(#3/5/2024#, CDate(rs.Fields("Date").Value))
        Assert.Equal("It's read", rs.Fields("Subject").Value)
        Assert.True(rs.Fields("IsRead").Value AndAlso rs.Fields("IsDeleted").Value)
        rs.MoveNext()
        Assert.Equal(3L, CLng(rs.Fields("UID").Value))
        Assert.False(rs.Fields("IsRead").Value OrElse rs.Fields("IsDeleted").Value)
        rs.MoveNext()
        Assert.True(rs.EOF)
        rs.Close()
        cn.Close()
    End Sub

    <Fact>
    Public Sub CheckingForUpdatesMeetsTheRefusingServer()
        ' Items searches every menu level, since the item sits in a drop-down; "&" is dropped from
        ' texts before comparing.
        Dim check As ToolStripItem = Items(Main).First(Function(i) i.Text.Replace("&", "") = "Check for Updates...")
        ' "Cancel" answers the Retry-or-Cancel box and "OK" the box after it; the two texts differ
        ' only in trailing spaces.
        Answering(Sub() check.PerformClick(), "Cancel", "OK")
        Assert.Equal({" Unable to Connect to Web Server        ", " Unable to Connect to Web Server     "}, Messages)
        Assert.False(NewVersionFoundOnWeb)
    End Sub

    <Fact>
    Public Sub RegistrationsAreRefusedAndTheCopyStaysInEvaluation()
        ' The evaluation count is kept to show that no attempt below changes it.
        Dim count As Integer = DEMOCOUNT()
        ' Each submission meets the refusing server: Retry or Cancel, then the program says so.
        Dim refused = Sub(Job As Action, Steps() As Action(Of Form))
                          Answering(Job, Steps.Cast(Of Object).Concat({"Cancel", "OK"}).ToArray)
                          Assert.Equal(" Unable to Connect to Web Server     ", Messages.Last)
                      End Sub
        Dim trialDialog As Action = Sub() Main.RegistrationToolStripMenuItem.PerformClick()
        ' NEW registration: the trial dialog checks the connection first and stays for Continue.
        refused(trialDialog, {Sub(gate)
                                  ' Verify's boxes are answered while this step waits inside the
                                  ' click; Cancel then closes the gate.
                                  CType(gate, frmDemoCheck).btnVerify.PerformClick()
                                  CType(gate, frmDemoCheck).btnCancel.PerformClick()
                              End Sub})
        refused(Sub() Global.VelriVia.My.MyProject.Forms.frmRegistration.ShowDialog(),
                {Sub(form)
                     With CType(form, frmRegistration)
                         .txtName.Text = "A Trader"
                         .txtEmail.Text = "trader@example.com"
                         .btnSubmit.PerformClick()
                         .btnCancel.PerformClick()
                     End With
                 End Sub})
        ' The gate's Button1 opens the re-registration form, which the next step answers.
        refused(trialDialog, {Sub(gate) CType(gate, frmDemoCheck).Button1.PerformClick(),
                              Sub(form)
                                  With CType(form, frmRe_Registration)
                                      .txtUSERID.Text = "ABC123-MCP01"
                                      .txtEmail.Text = "trader@example.com"
                                      .btnVerify.PerformClick()
                                      .btnCancel.PerformClick()
                                  End With
                              End Sub})
        ' With a registration submitted, the menu opens the USER ID confirmation instead.
        SetRegistrationSubmissionCompletedToRegistry("1")
        Try
            Answering(trialDialog, Sub(confirm As Form) CType(confirm, frmUserID).btnCancel.PerformClick())
        Finally
            ' The reset sits in Finally, so later tests don't meet the flag even when this one
            ' fails.
            SetRegistrationSubmissionCompletedToRegistry(Chr(0))
        End Try
        Assert.NotEqual("1", GetRegistrationSubmissionCompletedFromRegistry())
        Assert.Equal("", GetEncryptedUSERIDFromRegistry())
        Assert.Equal(count, DEMOCOUNT())
    End Sub

    <Fact>
    Public Sub CompanyInformationLinksCarryTheChartSymbol()
        ' The links are refreshed first, then a chart is opened so the menu item has a symbol to
        ' carry.
        UpdateSecurityNSEInfoURLs()
        Open("INFY")
        Assert.Equal("https://www.exchange.example/companyinfo/address?symbol=INFY", Main.CompanyInformationURL(Main.CompanyAddressToolStripMenuItem))
    End Sub

    <Fact>
    Public Sub AnOldFileMigratesToEncryptedFields()
        Dim old As String = Path.Combine(Sys, "old.csv")
        Dim migrated As String = Path.Combine(Sys, "new.dat")
        Dim fields() As String = {"INFY", "4", "1500.5", "6", "1000", "4", "TCS", "3", "3200", "4", "50", "2", "1", "2", "a,b"}
        ' Fourteen fields are written plain and the last one quoted, since it holds a comma.
        File.WriteAllText(old, String.Join(",", fields.Take(14)) & ",""a,b""" & vbCrLf)
        ' The target already holds a line; Single below shows that the migration replaces it
        ' rather than appending.
        File.WriteAllText(migrated, "an older migration" & vbCrLf)

        Module11.Migrate(old, migrated)

        Dim lines() As String = File.ReadAllLines(migrated)
        Dim crypt As New Simple3Des("YOUR_ENCRYPTION_KEY")
        ' Each field is decrypted on its own after splitting on commas, so all 15 come back only
        ' if every encrypted field is free of commas.
        Assert.Equal(fields, lines.Single.Split(","c).Select(Function(f) AddCommaAndLF(crypt.DecryptData(f))).ToArray)
    End Sub
End Class
