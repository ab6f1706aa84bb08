''' <summary>
''' Each public routine here builds one indicator on the chart in the active MDI child. It reads the
''' indicator name from IndicatorText and casts the active child to frmShowChart. It then removes
''' any series already under that name, puts the new series either in a fresh panel or in the panel
''' holding the symbol's close series, and sets its source symbol, colour and selectability before
''' refreshing. The routines take no arguments and read shared values such as INDParaStr1 and
''' INDColour1, so those must be set before a call. Any runtime error sends control to a handler
''' that shows the message and passes the current name to RemoveIndicaor.
''' </summary>
Module Module5

#Region "High Minus Low"

    ''' <summary>
    ''' This routine always puts the series in a new panel and has no Main Panel choice. The body
    ''' runs twice, so the chart ends as the second pass leaves it.
    ''' </summary>
    Public Sub HighMinusLow()

        ' Any runtime error below, such as a failed cast or a library call that rejects a name,
        ' jumps to Errorhandler and abandons the rest of both passes.
        On Error GoTo Errorhandler

        Dim intCount As Integer
        ' Declared as Object and filled from IndicatorText on each pass. It stays Nothing until
        ' the first assignment, and that is what the handler receives if reading IndicatorText
        ' itself fails.
        Dim strIndicatorName As Object
        Dim intNewPanel As Integer
        Dim frmChart As frmShowChart

        ' The second pass rereads IndicatorText and the active child, removes the series the first
        ' pass just built, and builds it again. Each pass calls AddChartPanel afresh.
        For intCount = 1 To 2

            strIndicatorName = IndicatorText

            ' CType throws if the active child is a different form type, and yields Nothing if no
            ' child is active, which makes the With line fail. Both cases land in Errorhandler.
            frmChart = CType(MDIParent.ActiveMdiChild, frmShowChart)

            With frmChart.VelriVia

                '----CLEAR
                '--------------------------------------------
                .RemoveSeries(strIndicatorName)
                ' The chart is refreshed straight after clearing, so the removal is already shown
                ' if a later step fails and the handler runs.
                .Update()
                '--------------------------------------------

                '----CREATE
                '--------------------------------------------
                intNewPanel = .AddChartPanel
                ' The series must exist before IndPropStr, SeriesColor and ObjectSelectable can
                ' address it by name, which is why those follow the add. The last argument is
                ' False in every routine of this module.
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.siHighMinusLow, strIndicatorName, intNewPanel, False)
                '--------------------------------------------

                '----PARAMETERS
                '--------------------------------------------
                .IndPropStr(strIndicatorName, 1) = frmChart.sSymbol
                '--------------------------------------------

                '----SERIES & COLOUR
                '--------------------------------------------
                .SeriesColor(strIndicatorName) = ColorTranslator.ToOle(INDColour1)
                '--------------------------------------------

                '----OTHER
                '--------------------------------------------
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.siObjClassSeries, strIndicatorName) = False
                '--------------------------------------------

                .Update()

            End With

        Next intCount

        ' Without this exit the successful path would fall into the handler and hand the
        ' just-built name to RemoveIndicaor.
        Exit Sub

' Reached only through On Error. strIndicatorName still holds the name read on the pass that
' failed.
Errorhandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        ' Runs after the message box is dismissed. The name from the failed pass, possibly with a
        ' half-built series under it, is handed to RemoveIndicaor.
        RemoveIndicaor(strIndicatorName)

    End Sub

#End Region

#Region "Median Price"

    ''' <summary>
    ''' Same steps as HighMinusLow, except INDParaStr1 decides where the series goes.
    ''' </summary>
    Public Sub MedianPrice()

        On Error GoTo Errorhandler

        Dim intCount As Integer
        Dim strIndicatorName As Object
        Dim intNewPanel As Integer
        Dim frmChart As frmShowChart

        For intCount = 1 To 2

            strIndicatorName = IndicatorText

            frmChart = CType(MDIParent.ActiveMdiChild, frmShowChart)

            With frmChart.VelriVia

                '----CLEAR
                '--------------------------------------------
                .RemoveSeries(strIndicatorName)
                .Update()
                '--------------------------------------------

                '----WHICH PANEL
                '--------------------------------------------
                If INDParaStr1 = "Main Panel" Then
                    ' When INDParaStr1 equals "Main Panel", the series joins the panel found
                    ' through the close series name. For example, sSymbol "ABC" looks up
                    ' "ABC.close". Any other text creates a new panel instead.
                    intNewPanel = .GetPanelBySeriesName(frmChart.sSymbol & ".close")
                Else
                    intNewPanel = .AddChartPanel
                End If
                '--------------------------------------------

                '----CREATE
                '--------------------------------------------
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.siMedianPrice, strIndicatorName, intNewPanel, False)
                '--------------------------------------------

                '----PARAMETERS
                '--------------------------------------------
                .IndPropStr(strIndicatorName, 1) = frmChart.sSymbol
                '--------------------------------------------

                '----SERIES & COLOUR
                '--------------------------------------------
                .SeriesColor(strIndicatorName) = ColorTranslator.ToOle(INDColour1)
                '--------------------------------------------

                '----OTHER
                '--------------------------------------------
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.siObjClassSeries, strIndicatorName) = False
                '--------------------------------------------

                .Update()

            End With

        Next intCount

        ' Ends the successful path before the handler.
        Exit Sub

Errorhandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(strIndicatorName)

    End Sub

#End Region

#Region "Prime Numbers Bands"

    ''' <summary>
    ''' This indicator yields a base series plus TOP and BOTTOM companions, and all three are
    ''' cleared, coloured and locked together.
    ''' </summary>
    Public Sub PrimeNumbersBands()

        On Error GoTo Errorhandler

        Dim intCount As Integer
        Dim strIndicatorName As Object
        Dim intNewPanel As Integer
        Dim frmChart As frmShowChart

        For intCount = 1 To 2

            strIndicatorName = IndicatorText

            frmChart = CType(MDIParent.ActiveMdiChild, frmShowChart)

            With frmChart.VelriVia

                '----CLEAR
                '--------------------------------------------
                .RemoveSeries(strIndicatorName)
                ' The suffixed names are removed as well, so band series left from an earlier
                ' build under the same name do not stay on the chart.
                .RemoveSeries(strIndicatorName & " TOP")
                .RemoveSeries(strIndicatorName & " BOTTOM")
                ' One refresh covers all three removals.
                .Update()
                '--------------------------------------------

                '----WHICH PANEL
                '--------------------------------------------
                If INDParaStr1 = "Main Panel" Then
                    ' Same panel rule as MedianPrice: exactly "Main Panel" reuses the close
                    ' series' panel, and anything else gets a new one.
                    intNewPanel = .GetPanelBySeriesName(frmChart.sSymbol & ".close")
                Else
                    intNewPanel = .AddChartPanel
                End If
                '--------------------------------------------

                '----CREATE
                '--------------------------------------------
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.siPrimeNumberBands, strIndicatorName, intNewPanel, False)
                '--------------------------------------------

                '----PARAMETERS
                '--------------------------------------------
                .IndPropStr(strIndicatorName, 1) = frmChart.sSymbol
                '--------------------------------------------

                '----SERIES & COLOUR
                '--------------------------------------------
                .SeriesColor(strIndicatorName) = ColorTranslator.ToOle(INDColour1)
                ' Only the base series is added, yet the TOP and BOTTOM series are coloured here.
                ' This relies on AddIndicatorSeries having created the companions under these
                ' exact suffixed names. All three share INDColour1.
                .SeriesColor(strIndicatorName & " TOP") = ColorTranslator.ToOle(INDColour1)
                .SeriesColor(strIndicatorName & " BOTTOM") = ColorTranslator.ToOle(INDColour1)
                '--------------------------------------------

                '----OTHER
                '--------------------------------------------
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.siObjClassSeries, strIndicatorName) = False
                ' Each series is made unselectable on its own line, so a companion left off this
                ' list would stay selectable.
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.siObjClassSeries, strIndicatorName & " TOP") = False
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.siObjClassSeries, strIndicatorName & " BOTTOM") = False
                '--------------------------------------------

                .Update()

            End With

        Next intCount

        Exit Sub

Errorhandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        ' Only the base name is passed, whether or not the TOP and BOTTOM series were created
        ' before the error.
        RemoveIndicaor(strIndicatorName)

    End Sub

#End Region

#Region "Typical Price"

    ''' <summary>
    ''' Follows the MedianPrice pattern with the siTypicalPrice indicator, including the INDParaStr1
    ''' panel choice.
    ''' </summary>
    Public Sub TypicalPrice()

        On Error GoTo Errorhandler

        Dim intCount As Integer
        Dim strIndicatorName As Object
        Dim intNewPanel As Integer
        Dim frmChart As frmShowChart

        For intCount = 1 To 2

            strIndicatorName = IndicatorText

            frmChart = CType(MDIParent.ActiveMdiChild, frmShowChart)

            With frmChart.VelriVia

                '----CLEAR
                '--------------------------------------------
                .RemoveSeries(strIndicatorName)
                .Update()
                '--------------------------------------------

                '----WHICH PANEL
                '--------------------------------------------
                If INDParaStr1 = "Main Panel" Then
                    ' For example, "Main Panel" with sSymbol "XYZ" reuses the panel holding
                    ' "XYZ.close". A new panel is added only on the Else branch.
                    intNewPanel = .GetPanelBySeriesName(frmChart.sSymbol & ".close")
                Else
                    intNewPanel = .AddChartPanel
                End If
                '--------------------------------------------

                '----CREATE
                '--------------------------------------------
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.siTypicalPrice, strIndicatorName, intNewPanel, False)
                '--------------------------------------------

                '----PARAMETERS
                '--------------------------------------------
                .IndPropStr(strIndicatorName, 1) = frmChart.sSymbol
                '--------------------------------------------

                '----SERIES & COLOUR
                '--------------------------------------------
                .SeriesColor(strIndicatorName) = ColorTranslator.ToOle(INDColour1)
                '--------------------------------------------

                '----OTHER
                '--------------------------------------------
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.siObjClassSeries, strIndicatorName) = False
                '--------------------------------------------

                .Update()

            End With

        Next intCount

        Exit Sub

Errorhandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        ' The name handed over is the one from whichever of the two passes raised the error.
        RemoveIndicaor(strIndicatorName)

    End Sub

#End Region

#Region "Weighted Close"

    ''' <summary>
    ''' Follows the MedianPrice pattern with the siWeightedClose indicator, and also reads
    ''' INDParaStr1 to pick the panel.
    ''' </summary>
    Public Sub WeightedClose()

        On Error GoTo Errorhandler

        Dim intCount As Integer
        Dim strIndicatorName As Object
        Dim intNewPanel As Integer
        Dim frmChart As frmShowChart

        For intCount = 1 To 2

            strIndicatorName = IndicatorText

            frmChart = CType(MDIParent.ActiveMdiChild, frmShowChart)

            With frmChart.VelriVia

                '----CLEAR
                '--------------------------------------------
                .RemoveSeries(strIndicatorName)
                .Update()
                '--------------------------------------------

                '----WHICH PANEL
                '--------------------------------------------
                If INDParaStr1 = "Main Panel" Then
                    ' Reuses the close series' panel only when INDParaStr1 matches "Main Panel"
                    ' exactly. Otherwise a new panel is created.
                    intNewPanel = .GetPanelBySeriesName(frmChart.sSymbol & ".close")
                Else
                    intNewPanel = .AddChartPanel
                End If
                '--------------------------------------------

                '----CREATE
                '--------------------------------------------
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.siWeightedClose, strIndicatorName, intNewPanel, False)
                '--------------------------------------------

                '----PARAMETERS
                '--------------------------------------------
                .IndPropStr(strIndicatorName, 1) = frmChart.sSymbol
                '--------------------------------------------

                '----SERIES & COLOUR
                '--------------------------------------------
                .SeriesColor(strIndicatorName) = ColorTranslator.ToOle(INDColour1)
                '--------------------------------------------

                '----OTHER
                '--------------------------------------------
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.siObjClassSeries, strIndicatorName) = False
                '--------------------------------------------

                .Update()

            End With

        Next intCount

        Exit Sub

Errorhandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        ' Shows the error first, then passes the name on, as every routine in this module does.
        RemoveIndicaor(strIndicatorName)

    End Sub

#End Region

#Region "Williams Accumulation Distribution"

    ''' <summary>
    ''' Like HighMinusLow, this always puts the series in a new panel and never reads INDParaStr1.
    ''' </summary>
    Public Sub WilliamsAccumulationDistribution()

        On Error GoTo Errorhandler

        Dim intCount As Integer
        Dim strIndicatorName As Object
        Dim intNewPanel As Integer
        Dim frmChart As frmShowChart

        For intCount = 1 To 2

            strIndicatorName = IndicatorText

            frmChart = CType(MDIParent.ActiveMdiChild, frmShowChart)

            With frmChart.VelriVia

                '----CLEAR
                '--------------------------------------------
                .RemoveSeries(strIndicatorName)
                .Update()
                '--------------------------------------------

                '----CREATE
                '--------------------------------------------
                intNewPanel = .AddChartPanel
                ' The panel number comes straight from AddChartPanel on this pass, so each of the
                ' two passes places the series in the panel it just added.
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.siWilliamsAccumulationDistribution, strIndicatorName, intNewPanel, False)
                '--------------------------------------------

                '----PARAMETERS
                '--------------------------------------------
                .IndPropStr(strIndicatorName, 1) = frmChart.sSymbol
                '--------------------------------------------

                '----SERIES & COLOUR
                '--------------------------------------------
                .SeriesColor(strIndicatorName) = ColorTranslator.ToOle(INDColour1)
                '--------------------------------------------

                '----OTHER
                '--------------------------------------------
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.siObjClassSeries, strIndicatorName) = False
                '--------------------------------------------

                .Update()

            End With

        Next intCount

        ' Skips the handler on success.
        Exit Sub

Errorhandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(strIndicatorName)

    End Sub

#End Region

End Module
