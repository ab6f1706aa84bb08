''' <summary>
''' These routines build oscillator and stop indicators on the active chart. Each follows the same
''' sequence as the other indicator routines: clear, choose a panel, create, set parameters, colour,
''' lock and refresh, and each runs that sequence twice per call. All five also write integer or
''' double parameters from shared INDParaInt and INDParaDbl values. Three of them translate dropdown
''' text in INDParaStr1 or INDParaStr2 into a price field suffix or an integer code. Companion
''' series are named by appending " Signal" to the indicator name. Four of the five pass that name
''' and 0.0 to DrawHorizontalLine, and any error hands the name to RemoveIndicaor.
''' </summary>
Module Module6

#Region "MACD"

    ''' <summary>
    ''' Produces a base series and a " Signal" companion in a new panel, with three integer
    ''' parameters and a separate colour and style for the companion.
    ''' </summary>
    Public Sub MACD()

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
                ' The companion is cleared by its suffixed name, so a rebuild does not leave an
                ' old signal series behind.
                .RemoveSeries(strIndicatorName & " Signal")
                .Update()
                '--------------------------------------------

                '----CREATE
                '--------------------------------------------
                intNewPanel = .AddChartPanel
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.siMACD, strIndicatorName, intNewPanel, False)
                '--------------------------------------------

                '----PARAMETERS
                '--------------------------------------------
                .IndPropStr(strIndicatorName, 1) = frmChart.sSymbol
                ' The integers are assigned in reverse order. With INDParaInt1 = 1, INDParaInt2 =
                ' 2 and INDParaInt3 = 3, property 2 gets 3, property 3 gets 2 and property 4 gets
                ' 1. Swapping these changes which shared value drives which property.
                .IndPropInt(strIndicatorName, 2) = INDParaInt3
                .IndPropInt(strIndicatorName, 3) = INDParaInt2
                .IndPropInt(strIndicatorName, 4) = INDParaInt1
                '--------------------------------------------

                '----SERIES & COLOUR
                '--------------------------------------------
                .SeriesColor(strIndicatorName) = ColorTranslator.ToOle(INDColour1)
                ' Only the companion takes INDColour2 and style 2. The base series keeps
                ' INDColour1 and its default style.
                .SeriesColor(strIndicatorName & " Signal") = ColorTranslator.ToOle(INDColour2)
                .SeriesStyle(strIndicatorName & " Signal") = 2
                '--------------------------------------------

                '----OTHER
                '--------------------------------------------
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.siObjClassSeries, strIndicatorName) = False
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.siObjClassSeries, strIndicatorName & " Signal") = False
                ' Receives the indicator name, 0.0 and True after both series are locked. The call
                ' stays inside the With block, so Update refreshes the chart after it.
                DrawHorizontalLine(strIndicatorName, 0.0#, True)
                '--------------------------------------------

                .Update()

            End With

        Next intCount

        Exit Sub

Errorhandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        ' Only the base name is passed on, not the " Signal" companion.
        RemoveIndicaor(strIndicatorName)

    End Sub

#End Region

#Region "MACD Histogram"

    ''' <summary>
    ''' Same steps and the same reversed integer mapping as MACD, but with the siMACDHist indicator.
    ''' </summary>
    Public Sub MACDHistogram()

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
                .RemoveSeries(strIndicatorName & " Signal")
                .Update()
                '--------------------------------------------

                '----CREATE
                '--------------------------------------------
                intNewPanel = .AddChartPanel
                ' The " Signal" companion is coloured and styled below even though only the base
                ' is added here, so it relies on the library creating that name.
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.siMACDHist, strIndicatorName, intNewPanel, False)
                '--------------------------------------------

                '----PARAMETERS
                '--------------------------------------------
                .IndPropStr(strIndicatorName, 1) = frmChart.sSymbol
                ' As in MACD, property 2 gets INDParaInt3 and property 4 gets INDParaInt1.
                .IndPropInt(strIndicatorName, 2) = INDParaInt3
                .IndPropInt(strIndicatorName, 3) = INDParaInt2
                .IndPropInt(strIndicatorName, 4) = INDParaInt1
                '--------------------------------------------

                '----SERIES & COLOUR
                '--------------------------------------------
                .SeriesColor(strIndicatorName) = ColorTranslator.ToOle(INDColour1)
                .SeriesColor(strIndicatorName & " Signal") = ColorTranslator.ToOle(INDColour2)
                '--------------------------------------------

                '----OTHER
                '--------------------------------------------
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.siObjClassSeries, strIndicatorName) = False
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.siObjClassSeries, strIndicatorName & " Signal") = False
                ' Here the style is set after the selectability lines, whereas MACD sets it before
                ' them. Both run before Update.
                .SeriesStyle(strIndicatorName & " Signal") = 2
                DrawHorizontalLine(strIndicatorName, 0.0#, True)
                '--------------------------------------------

                .Update()

            End With

        Next intCount

        Exit Sub

Errorhandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        ' The handler receives the name read on the failed pass.
        RemoveIndicaor(strIndicatorName)

    End Sub

#End Region

#Region "Price Oscillator"

    ''' <summary>
    ''' INDParaStr1 picks the price field and INDParaStr2 picks an integer code for property 4.
    ''' </summary>
    Public Sub PriceOscillator()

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
                ' A " Signal" series is cleared and locked for this indicator, but it is given no
                ' colour.
                .RemoveSeries(strIndicatorName & " Signal")
                .Update()
                '--------------------------------------------

                '----CREATE
                '--------------------------------------------
                intNewPanel = .AddChartPanel
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.siPriceOscillator, strIndicatorName, intNewPanel, False)
                '--------------------------------------------

                '----PARAMETERS
                '--------------------------------------------
                Select Case INDParaStr1
                    ' Each case appends a field to the symbol. For example, "High" with sSymbol
                    ' "ABC" sets property 1 to "ABC.High". Text matching none of the four cases
                    ' leaves property 1 unset on this pass.
                    Case "Open"
                        .IndPropStr(strIndicatorName, 1) = frmChart.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(strIndicatorName, 1) = frmChart.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(strIndicatorName, 1) = frmChart.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(strIndicatorName, 1) = frmChart.sSymbol & ".Close"
                End Select
                ' Property 2 takes INDParaInt2 and property 3 takes INDParaInt1, the reverse of
                ' the names' order.
                .IndPropInt(strIndicatorName, 2) = INDParaInt2
                .IndPropInt(strIndicatorName, 3) = INDParaInt1
                ' Maps the text to codes 0 to 4, or 7 for "Weighted". For example, "Triangular"
                ' writes 3. Unmatched text writes nothing to property 4.
                Select Case INDParaStr2
                    Case "Simple"
                        .IndPropInt(strIndicatorName, 4) = 0
                    Case "Exponential"
                        .IndPropInt(strIndicatorName, 4) = 1
                    Case "Time Series"
                        .IndPropInt(strIndicatorName, 4) = 2
                    Case "Triangular"
                        .IndPropInt(strIndicatorName, 4) = 3
                    Case "Variable"
                        .IndPropInt(strIndicatorName, 4) = 4
                    Case "Weighted"
                        ' The codes do not run on from 4 to 5 here: "Weighted" maps to 7, so keep
                        ' the number as written if cases are added.
                        .IndPropInt(strIndicatorName, 4) = 7
                End Select
                '--------------------------------------------

                '----SERIES & COLOUR
                '--------------------------------------------
                .SeriesColor(strIndicatorName) = ColorTranslator.ToOle(INDColour1)
                '--------------------------------------------

                '----OTHER
                '--------------------------------------------
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.siObjClassSeries, strIndicatorName) = False
                ' The companion is locked by name even though this routine never adds it directly.
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.siObjClassSeries, strIndicatorName & " Signal") = False
                ' Receives the indicator name, 0.0 and True, as in MACD.
                DrawHorizontalLine(strIndicatorName, 0.0#, True)
                '--------------------------------------------

                .Update()

            End With

        Next intCount

        Exit Sub

Errorhandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(strIndicatorName)

    End Sub

#End Region

#Region "Parabolic SAR"

    ''' <summary>
    ''' This routine reads INDParaStr2, not INDParaStr1, for the panel choice, and writes two double
    ''' parameters.
    ''' </summary>
    Public Sub ParabolicSAR()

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
                If INDParaStr2 = "Main Panel" Then
                    ' "Main Panel" in INDParaStr2 reuses the panel holding the symbol's lowercase
                    ' ".close" series. Any other text adds a new panel.
                    intNewPanel = .GetPanelBySeriesName(frmChart.sSymbol & ".close")
                Else
                    intNewPanel = .AddChartPanel
                End If
                '--------------------------------------------

                '----CREATE
                '--------------------------------------------
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.siParabolicSAR, strIndicatorName, intNewPanel, False)
                '--------------------------------------------

                '----PARAMETERS
                '--------------------------------------------
                .IndPropStr(strIndicatorName, 1) = frmChart.sSymbol
                ' Double property 2 receives INDParaDbl1 and property 3 receives INDParaDbl2.
                .IndPropDbl(strIndicatorName, 2) = INDParaDbl1
                .IndPropDbl(strIndicatorName, 3) = INDParaDbl2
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

        ' This routine has no DrawHorizontalLine call. The exit keeps success out of the handler.
        Exit Sub

Errorhandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        ' The name from the failed pass goes to RemoveIndicaor.
        RemoveIndicaor(strIndicatorName)

    End Sub

#End Region

#Region "Rainbow Oscillator"

    ''' <summary>
    ''' Always uses a new panel, with one period-like integer and a code chosen from INDParaStr2.
    ''' </summary>
    Public Sub RainbowOscillator()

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
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.siRainbow, strIndicatorName, intNewPanel, False)
                '--------------------------------------------

                '----PARAMETERS
                '--------------------------------------------
                Select Case INDParaStr1
                    ' Same field mapping as PriceOscillator. For example, "Low" gives sSymbol &
                    ' ".Low", and unmatched text leaves property 1 unset.
                    Case "Open"
                        .IndPropStr(strIndicatorName, 1) = frmChart.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(strIndicatorName, 1) = frmChart.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(strIndicatorName, 1) = frmChart.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(strIndicatorName, 1) = frmChart.sSymbol & ".Close"
                End Select
                ' Only one shared integer is used, and it goes to property 2.
                .IndPropInt(strIndicatorName, 2) = INDParaInt1
                ' The codes here go to property 3 rather than property 4, with the same 0 to 4 and
                ' 7 values as in PriceOscillator.
                Select Case INDParaStr2
                    Case "Simple"
                        .IndPropInt(strIndicatorName, 3) = 0
                    Case "Exponential"
                        .IndPropInt(strIndicatorName, 3) = 1
                    Case "Time Series"
                        .IndPropInt(strIndicatorName, 3) = 2
                    Case "Triangular"
                        .IndPropInt(strIndicatorName, 3) = 3
                    Case "Variable"
                        .IndPropInt(strIndicatorName, 3) = 4
                    Case "Weighted"
                        .IndPropInt(strIndicatorName, 3) = 7
                End Select
                '--------------------------------------------

                '----SERIES & COLOUR
                '--------------------------------------------
                .SeriesColor(strIndicatorName) = ColorTranslator.ToOle(INDColour1)
                '--------------------------------------------

                '----OTHER
                '--------------------------------------------
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.siObjClassSeries, strIndicatorName) = False
                ' Receives the indicator name, 0.0 and True before the final refresh.
                DrawHorizontalLine(strIndicatorName, 0.0#, True)
                '--------------------------------------------

                .Update()

            End With

        Next intCount

        Exit Sub

Errorhandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        ' Errors from any step in either pass end here, handing over the name read on that pass.
        RemoveIndicaor(strIndicatorName)

    End Sub

#End Region

End Module
