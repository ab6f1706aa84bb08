' Manages the chart child window's lifecycle and how a security is picked for it. Load hides the
' form, sets this chart's defaults and the chart control's grid, scale and title options, and
' fills the price-style list. Activated copies this form's settings into the MDI parent's menus
' and command bar, loads colours on the first activation only, and then shows the form.
' FormClosing releases the window's symbol slot, saves the chart template to a file chosen by
' periodicity, and saves the view status and colours. GetSecurity picks a security through the
' dialog or the search path, then loads its data with ResettingView forced on and ApplyingTemplate
' off, and restores both flags afterwards.
Imports ADODB
Imports STOCKCHARTXLib
Imports ActiproSoftware.UIStudio.Bar

Partial Public Class frmShowChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each group of options is cleared and then set from this form's own fields, so after
    ''' switching chart windows the parent shows only the active chart's settings.
    ''' </summary>
    Public Sub frmShowChart_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        My.Application.DoEvents()

        With CType(Me.MdiParent, MDIParent)

            .ShowXGridToolStripMenuItem.Checked = False
            .ShowYGridToolStripMenuItem.Checked = False
            CType(.BarManager1.Commands.Item("ViewGrids.ShowXGrid"), BarButtonCommand).Checked = False
            CType(.BarManager1.Commands.Item("ViewGrids.ShowYGrid"), BarButtonCommand).Checked = False

            ' The menu item and the bar command get the same value, which keeps the menus and the
            ' command bar in step.
            .ShowXGridToolStripMenuItem.Checked = VelriVia.XGrid
            .ShowYGridToolStripMenuItem.Checked = VelriVia.YGrid

            CType(.BarManager1.Commands.Item("ViewGrids.ShowXGrid"), BarButtonCommand).Checked = VelriVia.XGrid
            CType(.BarManager1.Commands.Item("ViewGrids.ShowYGrid"), BarButtonCommand).Checked = VelriVia.YGrid

            .AlignRightToolStripMenuItem.Checked = False
            .AlignLeftToolStripMenuItem.Checked = False
            CType(.BarManager1.Commands.Item("ViewScaleYAlignment.AlignRight"), BarButtonCommand).Checked = False
            CType(.BarManager1.Commands.Item("ViewScaleYAlignment.AlignLeft"), BarButtonCommand).Checked = False

            ' A value of 2, the one Load sets, checks Right, and any other value checks Left.
            If VelriVia.ScaleAlignment = 2 Then
                .AlignRightToolStripMenuItem.Checked = True
                CType(.BarManager1.Commands.Item("ViewScaleYAlignment.AlignRight"), BarButtonCommand).Checked = True
            Else
                .AlignLeftToolStripMenuItem.Checked = True
                CType(.BarManager1.Commands.Item("ViewScaleYAlignment.AlignLeft"), BarButtonCommand).Checked = True
            End If

            CType(.BarManager1.Commands.Item("ViewChartMethod.Standard"), BarButtonCommand).Checked = False
            CType(.BarManager1.Commands.Item("ViewChartMethod.Heikin-Ashi"), BarButtonCommand).Checked = False

            ' Any vMethod other than "Standard" is shown as Heikin-Ashi.
            If vMethod = "Standard" Then
                CType(.BarManager1.Commands.Item("ViewChartMethod.Standard"), BarButtonCommand).Checked = True
            Else
                CType(.BarManager1.Commands.Item("ViewChartMethod.Heikin-Ashi"), BarButtonCommand).Checked = True
            End If

            .SemiLogToolStripMenuItem.Checked = False
            .LinearToolStripMenuItem.Checked = False

            ' Any scale type other than linear is shown as semi-log.
            If VelriVia.ScaleType = ScaleType.ScaleType_Linear Then
                .LinearToolStripMenuItem.Checked = True
            Else
                .SemiLogToolStripMenuItem.Checked = True
            End If

            ' A periodicity outside the five cases leaves every periodicity item unchecked after
            ' this reset.
            .ResetPeriodicityCheckedStatus()

            Select Case ChartPeriodicity
                Case CPeriodicity.ChartDaily
                    .DailyToolStripMenuItem.Checked = True
                    .mnuDaily.Checked = True
                    CType(.BarManager1.Commands.Item("ViewPeriodicity.Daily"), BarButtonCommand).Checked = True
                Case CPeriodicity.ChartWeekly
                    .WeeklyToolStripMenuItem.Checked = True
                    .mnuWeekly.Checked = True
                    CType(.BarManager1.Commands.Item("ViewPeriodicity.Weekly"), BarButtonCommand).Checked = True
                Case CPeriodicity.ChartMonthly
                    .MonthlyToolStripMenuItem.Checked = True
                    .mnuMonthly.Checked = True
                    CType(.BarManager1.Commands.Item("ViewPeriodicity.Monthly"), BarButtonCommand).Checked = True
                Case CPeriodicity.ChartQuarterly
                    .QuarterlyToolStripMenuItem.Checked = True
                    .mnuQuarterly.Checked = True
                    CType(.BarManager1.Commands.Item("ViewPeriodicity.Quarterly"), BarButtonCommand).Checked = True
                Case CPeriodicity.ChartYearly
                    .YearlyToolStripMenuItem.Checked = True
                    .mnuYearly.Checked = True
                    CType(.BarManager1.Commands.Item("ViewPeriodicity.Yearly"), BarButtonCommand).Checked = True
            End Select

            .ResetChartTypeCheckedStatus()

            ' Only the codes 500, 501, 502 and 506 check an item, so any other code leaves the
            ' chart type unchecked. The default 501 set in Load checks Candle.
            Select Case ChartDisplayType
                Case 501 'Candle
                    .CandleToolStripMenuItem.Checked = True
                    .mnuCandle.Checked = True
                    CType(.BarManager1.Commands.Item("ViewChartType.Candle"), BarButtonCommand).Checked = True
                Case 500 'BarOHLC
                    .BarOHLCToolStripMenuItem.Checked = True
                    .mnuBarOHLC.Checked = True
                    CType(.BarManager1.Commands.Item("ViewChartType.BarOHLC"), BarButtonCommand).Checked = True
                Case 506 'Bar HLC
                    .BarHLCToolStripMenuItem.Checked = True
                    .mnuBarHLC.Checked = True
                    CType(.BarManager1.Commands.Item("ViewChartType.BarHLC"), BarButtonCommand).Checked = True
                Case 502 'Line
                    .LineToolStripMenuItem.Checked = True
                    .mnuLine.Checked = True
                    CType(.BarManager1.Commands.Item("ViewChartType.Line"), BarButtonCommand).Checked = True
            End Select

            ' Spring makes the first panel take up the width the other panels leave.
            .StatusBar1.Panels(0).AutoSize = StatusBarPanelAutoSize.Spring

        End With

        ' From here on errors are skipped, so a failure while loading colours does not stop Show
        ' or the setting of FormLoaded.
        On Error Resume Next

        My.Application.DoEvents()

        ' Colours are loaded only on the first activation. The flag is cleared after Show, so
        ' later activations skip this step.
        If FirstTimeFormLoading = True Then
            LoadColours()
            LoadColourScheme(GetChartColourScheme())
        End If

        ' Load hid the form, so it first becomes visible here, after the parent's menus are in
        ' sync.
        Me.Show()

        If FirstTimeFormLoading = True Then
            FirstTimeFormLoading = False
        End If

        My.Application.DoEvents()

        FormLoaded = True

        My.Application.DoEvents()

    End Sub

    Public Sub frmShowChart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' With the "nothing to display" label showing, the method returns before anything is
        ' saved, and the symbol slot and open count stay as they are.
        If lblNothingToDisplay.Visible = True Then
            Exit Sub
        End If

        On Error Resume Next
        ' The Tag is stored in SymbolNameToBeOpened just before FindIndex runs the
        ' FindChildFormSymbol predicate, and the matching slot is blanked. If no slot matches, the
        ' index is -1 and the error is skipped under Resume Next.
        SymbolNameToBeOpened = Me.Tag
        OpenChildFormSymbols(Array.FindIndex(OpenChildFormSymbols, AddressOf FindChildFormSymbol)) = ""

        OpenChildFormCount -= 1
        My.Application.DoEvents()

        ' The template goes to the file for the current vPeriodicity, and any existing file is
        ' deleted first. A periodicity string outside these five saves no template.
        Select Case vPeriodicity
            Case "Daily"
                If My.Computer.FileSystem.FileExists(FileMCI1D) = True Then
                    My.Computer.FileSystem.DeleteFile(FileMCI1D)
                End If
                VelriVia.SaveObjectTemplate(FileMCI1D)
            Case "Weekly"
                If My.Computer.FileSystem.FileExists(FileMCI1W) = True Then
                    My.Computer.FileSystem.DeleteFile(FileMCI1W)
                End If
                VelriVia.SaveObjectTemplate(FileMCI1W)
            Case "Monthly"
                If My.Computer.FileSystem.FileExists(FileMCI1M) = True Then
                    My.Computer.FileSystem.DeleteFile(FileMCI1M)
                End If
                VelriVia.SaveObjectTemplate(FileMCI1M)
            Case "Quarterly"
                If My.Computer.FileSystem.FileExists(FileMCI1Q) = True Then
                    My.Computer.FileSystem.DeleteFile(FileMCI1Q)
                End If
                VelriVia.SaveObjectTemplate(FileMCI1Q)
            Case "Yearly"
                If My.Computer.FileSystem.FileExists(FileMCI1Y) = True Then
                    My.Computer.FileSystem.DeleteFile(FileMCI1Y)
                End If
                VelriVia.SaveObjectTemplate(FileMCI1Y)
        End Select

        My.Application.DoEvents()

        ' The order is template, then view status, then chart colours, and last the scheme from
        ' GetColourScheme is applied through SetColorScheme.
        SaveViewStatus()

        My.Application.DoEvents()

        SaveChartColours()
        SetColorScheme(GetColourScheme())


        My.Application.DoEvents()

    End Sub

    Private Sub frmShowChart_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    Private Sub frmShowChart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        My.Application.DoEvents()

        ' The form stays hidden during setup and is shown in Activated.
        Me.Hide()

        ' The trade simulator panel is visible only in GameMode.
        If GameMode = True Then
            pnlTradeSimultor.Visible = True
        Else
            pnlTradeSimultor.Visible = False
        End If

        My.Application.DoEvents()

        ' These defaults are what Activated later shows in the parent's menus, for example
        ' ChartDisplayType 501 checks Candle.
        Me.ShowMaxRecords = Me.ShowDaysForThisChart
        Me.DefaultLineColour = Color.Blue
        Me.ChartDisplayType = 501 'Candle
        Me.vMethod = "Standard"

        With VelriVia
            .XGrid = True
            .YGrid = False
            .ScaleAlignment = 2
            .ShowRecordsForXLabels = False
            .DisplayTitles = True
            ' Update is called after the grid, alignment and title settings are set.
            .Update()
        End With

        ' The list is cleared before EnumPriceStyles runs. Setting SelectedIndex to 0 requires at
        ' least one item afterwards, because a ComboBox raises an error on an out-of-range index.
        With cboPriceStyles
            .Items.Clear()
            VelriVia.EnumPriceStyles()
            .SelectedIndex = 0
        End With

        My.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' "O" opens the selection dialog with an Open button, and any other value runs the dialog's
    ''' search handler directly.
    ''' </summary>
    Public Sub GetSecurity(ByVal OpenOrSearch As String)

        Dim Applying As Boolean
        Dim Resetting As Boolean

        TempsSelectedSymbol = ""

        If OpenOrSearch = "O" Then
            With frmSelectSecurity
                .cmdApply.Text = "Open"
                ' The dialog is modal. If CloseClicked is set the method returns, and the button
                ' text goes back to "Select" only after a selection.
                .ShowDialog()

                If .CloseClicked = True Then
                    Exit Sub
                End If

                .cmdApply.Text = "Select"
            End With
        Else
            ' When the search yields no file, this chart window closes instead of staying empty.
            frmSelectSecurity.Button2_Click(Nothing, Nothing)
            If TempsSelectedFile = "" Then
                Me.Close()

                Exit Sub
            End If
        End If

        ' The chosen file, not the symbol, goes into sSelectedSymbol. The temporary fields are
        ' cleared, so the next selection starts empty.
        sSelectedSymbol = TempsSelectedFile
        MFsSelectedFile = TempsSelectedFile
        MFsSelectedName = TempsSelectedName
        MFsSelectedSymbol = TempsSelectedSymbol
        MFsSelectedPath = TempsSelectedPath
        TempsSelectedFile = ""
        TempsSelectedName = ""
        TempsSelectedSymbol = ""
        TempsSelectedPath = ""

        ' An empty selection, which the Open path can produce, returns without loading data.
        If sSelectedSymbol = "" Then
            Exit Sub
        End If

        ' The caller's flag values are saved and forced for LoadSecurityData, then put back, so
        ' the load always runs as a view reset without template application.
        Applying = ApplyingTemplate
        Resetting = ResettingView

        ApplyingTemplate = False
        ResettingView = True

        LoadSecurityData()

        ApplyingTemplate = Applying
        ResettingView = Resetting

    End Sub

End Class
