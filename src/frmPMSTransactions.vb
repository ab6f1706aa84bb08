''' <summary>
''' Keeps a grid of dated portfolio transactions and recomputes holding and profit summaries from
''' it. Entries come from the details dialog in btnAdd_Click, which stores each row's date, type,
''' quantity, rate, amount and, for SELL rows, a profit or loss measured against the current average
''' rate. After every add or remove, ManageDataGrid walks all rows and rewrites the total boxes and
''' the summary grids DataGridView3 to DataGridView5. The resize routine widths each grid's filler
''' column to take up the space left. Load must add the fixed summary rows before the first
''' ManageDataGrid call, because that method writes to those rows by index.
''' </summary>
Public Class frmPMSTransactions

    Private CalledFromLoadEvent As Boolean = False
    Private ProcessingFormResize As Boolean = False

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        Dim Count As Integer
        Dim ProfitLossAmt As Double
        Dim ProfitLosspct As Double
        Dim ProfitLossPoints As Double

        ' Uses the project's default instance of the details form; ShowDialog blocks until the
        ' user closes it, and its SaveCancel value decides whether a row is added.
        Dim objfrm As frmPMSTransactionDetails = frmPMSTransactionDetails
        objfrm.DateTimePicker1.Focus()
        objfrm.ShowDialog()

        If objfrm.SaveCancel = "Save" Then
            DataGridView1.Rows.Add()
            Count = DataGridView1.Rows.Count - 1

            ' DTDT keeps the raw DateTime for ordering, while DT holds the text shown in the
            ' picker's custom format.
            DataGridView1.Rows(Count).Cells("DTDT").Value = objfrm.DateTimePicker1.Value
            DataGridView1.Rows(Count).Cells("DT").Value = Format(objfrm.DateTimePicker1.Value, objfrm.DateTimePicker1.CustomFormat)
            DataGridView1.Rows(Count).Cells("BuySell").Value = objfrm.cmbType.Text
            DataGridView1.Rows(Count).Cells("Quantity").Value = objfrm.nudQuantity.Value
            ' Rate and amount are stored as two-decimal text with digit grouping off, so no
            ' thousands separator ends up in the cell.
            DataGridView1.Rows(Count).Cells("Rate").Value = FormatNumber(objfrm.nudRate.Value, 2, True, False, False)
            DataGridView1.Rows(Count).Cells("Amount").Value = FormatNumber(objfrm.nudAmount.Value, 2, True, False, False)
            DataGridView1.Rows(Count).Cells("Remarks").Value = objfrm.txtRemarks.Text

            ' Only SELL rows get profit and loss. They are measured against txtAvgRate, which
            ' still holds the average from the rows before this one because ManageDataGrid has not
            ' yet run. For example, with an average of 100.00 and a sale of 10 at 110 for 1100,
            ' the points are 10, the amount is 1100 - 10 * 100 = 100 and the percentage is 100 *
            ' 100 / 1100 = 9.09.
            If objfrm.cmbType.Text = "SELL" Then
                ProfitLossPoints = 0.0#
                ' Val reads the formatted average text. Because that text is written without
                ' grouping, Val gets the whole number and does not stop at a comma.
                ProfitLossPoints = CDbl(objfrm.nudRate.Value) - Val(txtAvgRate.Text)
                ProfitLossAmt = 0.0#
                ProfitLossAmt = CDbl(objfrm.nudAmount.Value) - CDbl(objfrm.nudQuantity.Value) * Val(txtAvgRate.Text)
                ProfitLosspct = 0.0#
                ' The percentage is taken against the sale amount, not the cost. With a zero
                ' amount the Double division yields Infinity or NaN instead of raising an error.
                ProfitLosspct = (ProfitLossAmt * 100.0#) / CDbl(objfrm.nudAmount.Value)
                DataGridView1.Rows(Count).Cells("ProfitLossPoints").Value = FormatNumber(ProfitLossPoints, 2, TriState.False, TriState.False, TriState.False)
                DataGridView1.Rows(Count).Cells("ProfitLossAmt").Value = FormatNumber(ProfitLossAmt, 2, True, False, False)
                DataGridView1.Rows(Count).Cells("ProfitLossPct").Value = FormatNumber(ProfitLosspct, 2, True, False, False)
            End If

            lblNothingToDisplay.Visible = False
            DataGridView2.Visible = False
            ' Rows are sorted on DTDT, not the display text in DT, so that the order is by date
            ' (its sortable format keeps it so where the grid sorts formatted text, as Mono's
            ' does). This order makes the last row in ManageDataGrid the latest one.
            DataGridView1.Sort(DataGridView1.Columns("DTDT"), System.ComponentModel.ListSortDirection.Ascending)

            TabStripPage2.Enabled = True
            ManageDataGrid()
        End If

        objfrm.Close()
        objfrm = Nothing

    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

        ' Only the totals are recomputed after a removal. Remaining SELL rows keep the profit and
        ' loss they were given when they were added.
        DataGridView1.Rows.Remove(DataGridView1.CurrentRow)
        ManageDataGrid()

    End Sub

    ''' <summary>
    ''' Recomputes every summary from scratch out of DataGridView1, so it holds no running state
    ''' between calls. BUY and PLUS add to the net quantity and amount; every other type subtracts.
    ''' For example, BUY 10 for 1000, BUY 10 for 1200, then SELL 5 for 600 leaves 15 units and 1600,
    ''' an average of 106.67. The sale's amount is subtracted at its selling price.
    ''' </summary>
    Private Sub ManageDataGrid()

        Dim Rw As Integer
        Dim vsBarWidth As Integer = System.Windows.Forms.SystemInformation.VerticalScrollBarWidth
        Dim Quantity As Integer = 0
        Dim Amount As Double = 0.0#
        Dim Profit As Double = 0.0#
        Dim ProfitPoints As Integer = 0
        Dim Loss As Double = 0.0#
        Dim LossPoints As Integer = 0
        Dim CountBuy As Integer = 0
        Dim CountSell As Integer = 0
        Dim QuantityBuy As Integer = 0
        Dim QuantitySell As Integer = 0
        Dim AmountBuy As Double = 0.0#
        Dim AmountSell As Double = 0.0#
        Dim CountProfit As Integer = 0
        Dim CountLoss As Integer = 0
        Dim AsPerDate As String = ""

        For Rw = 0 To DataGridView1.Rows.Count - 1
            ' After each pass this holds the DT text of the last row. Because the grid is sorted
            ' by date, that is the latest transaction.
            AsPerDate = DataGridView1.Rows(Rw).Cells("DT").Value
            If DataGridView1.Rows(Rw).Cells("BuySell").Value = "BUY" Or DataGridView1.Rows(Rw).Cells("BuySell").Value = "PLUS" Then
                Quantity = Quantity + CInt(DataGridView1.Rows(Rw).Cells("Quantity").Value)
                Amount = Amount + CDbl(DataGridView1.Rows(Rw).Cells("Amount").Value)
                CountBuy = CountBuy + 1
                QuantityBuy = QuantityBuy + CInt(DataGridView1.Rows(Rw).Cells("Quantity").Value)
                AmountBuy = AmountBuy + CDbl(DataGridView1.Rows(Rw).Cells("Amount").Value)
            Else
                Quantity = Quantity - CInt(DataGridView1.Rows(Rw).Cells("Quantity").Value)
                Amount = Amount - CDbl(DataGridView1.Rows(Rw).Cells("Amount").Value)
                CountSell = CountSell + 1
                QuantitySell = QuantitySell + CInt(DataGridView1.Rows(Rw).Cells("Quantity").Value)
                AmountSell = AmountSell + CDbl(DataGridView1.Rows(Rw).Cells("Amount").Value)
                ' MINUS rows reduce the holding but are left out of the profit and loss counts,
                ' since only SELL rows carry those cells.
                If DataGridView1.Rows(Rw).Cells("BuySell").Value <> "MINUS" Then
                    If (DataGridView1.Rows(Rw).Cells("ProfitLossPoints").Value >= 0) Then
                        ' The points totals are Integer, so the late-bound sum is rounded to a
                        ' whole number each time a row is added.
                        ProfitPoints = ProfitPoints + DataGridView1.Rows(Rw).Cells("ProfitLossPoints").Value
                        Profit = Profit + DataGridView1.Rows(Rw).Cells("ProfitLossAmt").Value
                        CountProfit = CountProfit + 1
                    Else
                        LossPoints = LossPoints + DataGridView1.Rows(Rw).Cells("ProfitLossPoints").Value
                        Loss = Loss + DataGridView1.Rows(Rw).Cells("ProfitLossAmt").Value
                        CountLoss = CountLoss + 1
                    End If
                End If
            End If
        Next
        txtTransactions.Text = "Total : " & DataGridView1.Rows.Count & "  [ Buy : " & CountBuy.ToString & "  Sell : " & CountSell.ToString & " ]"
        txtQuantity.Text = Quantity
        ' IIf evaluates both branches. This is harmless here because a zero quantity in Double
        ' division gives a non-finite value rather than an error, and the 0 branch is the one
        ' returned.
        txtAvgRate.Text = FormatNumber(IIf(Quantity = 0, 0, Amount / Quantity), 2, True, False, False)
        txtInvestment.Text = FormatNumber(Amount, 2, True, False, False)
        ' These row indexes depend on Load having added exactly two rows to DataGridView3, three
        ' to DataGridView4 and one to DataGridView5.
        DataGridView3.Rows(0).Cells("S_Count").Value = CountBuy
        DataGridView3.Rows(1).Cells("S_Count").Value = CountSell
        DataGridView3.Rows(0).Cells("S_Quantity").Value = QuantityBuy
        DataGridView3.Rows(1).Cells("S_Quantity").Value = QuantitySell
        DataGridView3.Rows(0).Cells("S_Rate").Value = FormatNumber(IIf(QuantityBuy = 0, 0, AmountBuy / QuantityBuy), 2, True, False, False)
        DataGridView3.Rows(1).Cells("S_Rate").Value = FormatNumber(IIf(QuantitySell = 0, 0, AmountSell / QuantitySell), 2, True, False, False)
        DataGridView3.Rows(0).Cells("S_Amount").Value = FormatNumber(AmountBuy, 2, True, False, False)
        DataGridView3.Rows(1).Cells("S_Amount").Value = FormatNumber(AmountSell, 2, True, False, False)
        DataGridView4.Rows(0).Cells("S2_Count").Value = CountProfit
        DataGridView4.Rows(1).Cells("S2_Count").Value = CountLoss
        ' Loss points and amounts add up as negatives, so Math.Abs gives their size. The OVERALL
        ' row is profit size minus loss size; for example, a profit of 50 and a loss of -20 give
        ' an overall of 30.
        DataGridView4.Rows(0).Cells("S2_Points").Value = Math.Abs(ProfitPoints)
        DataGridView4.Rows(1).Cells("S2_Points").Value = Math.Abs(LossPoints)
        DataGridView4.Rows(2).Cells("S2_Points").Value = Math.Abs(ProfitPoints) - Math.Abs(LossPoints)
        DataGridView4.Rows(0).Cells("S2_Amount").Value = FormatNumber(Math.Abs(Profit), 2, True, False, False)
        DataGridView4.Rows(1).Cells("S2_Amount").Value = FormatNumber(Math.Abs(Loss), 2, True, False, False)
        DataGridView4.Rows(2).Cells("S2_Amount").Value = FormatNumber(Math.Abs(Profit) - Math.Abs(Loss), 2, True, False, False)
        ' With no rows the previous "As Per" text is left in place, because the date is only
        ' written when a row was read.
        If AsPerDate <> "" Then DataGridView5.Rows(0).Cells("S3_AsPer").Value = "As Per " & AsPerDate
        DataGridView5.Rows(0).Cells("S3_Quantity").Value = Quantity
        DataGridView5.Rows(0).Cells("S3_Rate").Value = FormatNumber(IIf(Quantity = 0, 0, Amount / Quantity), 2, True, False, False)
        DataGridView5.Rows(0).Cells("S3_Amount").Value = FormatNumber(Amount, 2, True, False, False)

        btnRemove.Visible = True
        DataGridView1.Visible = True
        ' An empty grid is swapped for the placeholder grid and label, and the boxes are reset to
        ' zero text.
        If DataGridView1.Rows.Count <= 0 Then
            btnRemove.Visible = False
            DataGridView1.Visible = False
            DataGridView2.Visible = True
            lblNothingToDisplay.Visible = True
            txtQuantity.Text = 0
            txtAvgRate.Text = "0.00"
            txtInvestment.Text = "0.00"
        End If
        ' Showing or hiding the grid and changing its row count alter the room left, so the
        ' fillers are refitted.
        frmPMSTransactions_Resize(Nothing, Nothing)
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.White

    End Sub

    Private Sub frmPMSTransactions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The summary rows are created before ManageDataGrid, which writes into them by index.
        Me.Owner = My.Forms.MDIParent
        Me.BackColor = FormBackColorAsPerTheme

        DataGridView3.Rows.Add(2)
        DataGridView3.Rows(0).Cells("S_BuySell").Value = "BUY/PLUS"
        DataGridView3.Rows(1).Cells("S_BuySell").Value = "SELL/MINUS"

        DataGridView4.Rows.Add(3)
        DataGridView4.Rows(0).Cells("S2_GainLoss").Value = "PROFIT"
        DataGridView4.Rows(1).Cells("S2_GainLoss").Value = "LOSS"
        DataGridView4.Rows(2).Cells("S2_GainLoss").Value = "OVERALL"
        DataGridView4.Rows(2).DefaultCellStyle.BackColor = Color.WhiteSmoke
        DataGridView4.Rows(2).DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke

        DataGridView5.Rows.Add()

        ManageDataGrid()
        CalledFromLoadEvent = True
        frmPMSTransactions_Resize(Nothing, Nothing)
        CalledFromLoadEvent = False

    End Sub

    ''' <summary>
    ''' Sizes each grid's filler column to the width left over by its other visible columns, minus 3
    ''' pixels. For example, a 500-pixel grid with 400 pixels of columns gets a 97-pixel filler.
    ''' </summary>
    Private Sub frmPMSTransactions_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ProcessingFormResize = True

        Dim vsBarWidth As Integer = System.Windows.Forms.SystemInformation.VerticalScrollBarWidth
        Dim Width As Double
        Dim ColIndex As Integer

        With DataGridView1
            Width = 0.0#
            For ColIndex = 0 To .ColumnCount - 1
                If .Columns(ColIndex).Visible = True Then
                    If .Columns(ColIndex).Name = "Filler" Then
                    Else
                        Width = Width + .Columns(ColIndex).Width
                    End If
                End If
            Next
            If Width < .Width Then
                .Columns("Filler").Width = .Width - Width - 3
                .Columns("Filler").Visible = True
            Else
                .Columns("Filler").Visible = False
            End If
            If .Rows.Count > 0 Then
                ' The rows, plus one row height for the header and 2 pixels, are compared with the
                ' grid height to predict a vertical scroll bar. For example, 10 rows of 22 pixels
                ' give 244, so a grid 240 pixels high shrinks its filler by the scroll bar width,
                ' but not below its minimum width.
                If .Height <= (.Rows.Count) * (.Rows(0).Height) + .Rows(0).Height + 2 Then .Columns("Filler").Width = Math.Max(.Columns("Filler").MinimumWidth, .Columns("Filler").Width - vsBarWidth)
            End If
        End With
        With DataGridView3
            Width = 0.0#
            For ColIndex = 0 To .ColumnCount - 1
                If .Columns(ColIndex).Visible = True Then
                    If .Columns(ColIndex).Name = "Filler3" Then
                    Else
                        Width = Width + .Columns(ColIndex).Width
                    End If
                End If
            Next
            ' The filler shows only where the room left is at least a column's minimum width.
            If .Width - Width - 3 >= .Columns("Filler3").MinimumWidth Then
                .Columns("Filler3").Width = .Width - Width - 3
                .Columns("Filler3").Visible = True
            Else
                .Columns("Filler3").Visible = False
            End If
            ' Until Load adds DataGridView3's rows, the method stops here, so the later grids and
            ' DataGridView2 keep their current widths.
            If .Rows.Count <= 0 Then
                ProcessingFormResize = False
                Exit Sub
            End If
            If .Height <= .Rows.Count * .Rows(0).Height + .Rows(0).Height + 2 Then .Columns("Filler3").Width = .Columns("Filler3").Width
        End With
        With DataGridView4
            Width = 0.0#
            For ColIndex = 0 To .ColumnCount - 1
                If .Columns(ColIndex).Visible = True Then
                    If .Columns(ColIndex).Name = "Filler4" Then
                    Else
                        Width = Width + .Columns(ColIndex).Width
                    End If
                End If
            Next
            If Width < .Width Then
                .Columns("Filler4").Width = .Width - Width - 3
                .Columns("Filler4").Visible = True
            Else
                .Columns("Filler4").Visible = False
            End If
            If .Rows.Count <= 0 Then
                ProcessingFormResize = True
                Exit Sub
            End If
            If .Height <= .Rows.Count * .Rows(0).Height + .Rows(0).Height + 2 Then .Columns("Filler4").Width = .Columns("Filler4").Width
        End With
        With DataGridView5
            Width = 0.0#
            For ColIndex = 0 To .ColumnCount - 1
                If .Columns(ColIndex).Visible = True Then
                    If .Columns(ColIndex).Name = "Filler5" Then
                    Else
                        Width = Width + .Columns(ColIndex).Width
                    End If
                End If
            Next
            If .Width - Width - 3 >= .Columns("Filler5").MinimumWidth Then
                .Columns("Filler5").Width = .Width - Width - 3
                .Columns("Filler5").Visible = True
            Else
                .Columns("Filler5").Visible = False
            End If
            If .Rows.Count <= 0 Then
                ProcessingFormResize = False
                Exit Sub
            End If
            If .Height <= .Rows.Count * .Rows(0).Height + .Rows(0).Height + 2 Then .Columns("Filler5").Width = .Columns("Filler5").Width
        End With
        ' The placeholder grid's single column is matched to Label1's width so that it lines up
        ' with the label.
        DataGridView2.Columns(0).Width = Label1.Width

    End Sub

    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
    End Sub

    Private Sub DataGridView1_ColumnSortModeChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnSortModeChanged
    End Sub

    Private Sub DataGridView1_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
        CalledFromLoadEvent = True
        CalledFromLoadEvent = False
    End Sub

End Class
