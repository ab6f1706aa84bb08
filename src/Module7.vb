''' <summary>
''' Adds technical indicators to the chart control of the active chart window, with one public Sub
''' per indicator plus a helper that draws fixed horizontal reference lines. Each indicator Sub
''' takes the series name from Module1.IndicatorText and its settings from the shared globals
''' INDParaInt1–3, INDParaDbl1, INDParaStr1–2 and INDColour1–2. It then removes any series of that
''' name, creates a new chart panel, adds the indicator series there and fills its numbered
''' properties before redrawing. DrawHorizontalLine must run after the series exists, because it
''' finds the panel through the series name. Any error shows a message box and hands the series name
''' to RemoveIndicaor.
''' </summary>
Module Module7
    ''' <summary>
    ''' Builds a volume oscillator in a new panel from the symbol's volume series. Property 1 names
    ''' the source series, properties 2 and 3 take INDParaInt1 and INDParaInt2, and property 4 takes
    ''' the point or percent mode.
    ''' </summary>
    Public Sub VolumeOscillator()
        Dim obj As frmShowChart
        Dim StockObj As AxSTOCKCHARTXLib.AxStockChartX
        Dim ChartPanelID As Integer
        Dim i As Integer
        ' Series name used as the key for every later call on the control, including the cleanup
        ' on the error path.
        Dim IndicatorText As Object

        ' Errors raised here, or inside DrawHorizontalLine, which has no handler of its own, jump
        ' to ErrExit. That includes the assignment failing when the active MDI child is not a
        ' frmShowChart, or when no child is open and obj.VelriVia is read from Nothing.
        On Error GoTo ErrExit
        ' The whole setup runs twice, and each pass starts by removing the series of the same
        ' name, so the series added on the first pass is removed and rebuilt on the second.
        For i = 1 To 2
            IndicatorText = Module1.IndicatorText
            obj = MDIParent.ActiveMdiChild
            StockObj = obj.VelriVia
            With StockObj
                .RemoveSeries(IndicatorText)
                .Update()
                ' The indicator gets a new panel of its own rather than sharing an existing one,
                ' and the returned ID goes straight into AddIndicatorSeries.
                ChartPanelID = .AddChartPanel
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.siVOSC, IndicatorText, ChartPanelID, False) 'Add Actual Indicator to Chart
                ' Source is the volume field of the window's symbol; for example, a symbol XYZ
                ' gives the series name XYZ.volume.
                .IndPropStr(IndicatorText, 1) = String.Concat(obj.sSymbol, ".volume")
                .IndPropInt(IndicatorText, 2) = INDParaInt1
                .IndPropInt(IndicatorText, 3) = INDParaInt2
                ' Only the two listed strings set property 4; any other value leaves it as
                ' AddIndicatorSeries created it.
                Select Case INDParaStr1
                    Case "Point"
                        .IndPropInt(IndicatorText, 4) = 1
                    Case "Percent"
                        .IndPropInt(IndicatorText, 4) = 2
                End Select
                ' ToOle turns the .NET Color into the OLE colour integer that the ActiveX control
                ' takes.
                .SeriesColor(IndicatorText) = System.Drawing.ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.objTrendLine, IndicatorText) = False
                ' Zero line on the indicator's panel, which has to follow AddIndicatorSeries
                ' because DrawHorizontalLine locates the panel by this series name.
                Call DrawHorizontalLine(IndicatorText, 0)
                .Update()
            End With
        Next
        Exit Sub
ErrExit:
        ' Exit Sub above keeps the normal path from falling into this block. After the message,
        ' the series name is passed to RemoveIndicaor.
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        Call RemoveIndicaor(IndicatorText)
    End Sub
    ''' <summary>
    ''' Trade volume index built from one chosen price field (property 1) and the symbol's volume
    ''' (property 2), with INDParaDbl1 as its single double setting; no reference line is drawn.
    ''' </summary>
    Public Sub TradeVolumeIndex()
        Dim obj As frmShowChart
        Dim StockObj As AxSTOCKCHARTXLib.AxStockChartX
        Dim ChartPanelID As Integer
        Dim i As Integer
        Dim IndicatorText As Object

        On Error GoTo ErrExit
        For i = 1 To 2
            IndicatorText = Module1.IndicatorText
            obj = MDIParent.ActiveMdiChild
            StockObj = obj.VelriVia
            With StockObj
                .RemoveSeries(IndicatorText)
                .Update()
                ChartPanelID = .AddChartPanel
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.siTradeVolumeIndex, IndicatorText, ChartPanelID, False) 'Add Actual Indicator to Chart

                ' INDParaStr1 picks the price field; for example, "High" with symbol XYZ gives
                ' XYZ.High. A string outside the four cases leaves property 1 unset.
                Select Case INDParaStr1
                    Case "Open"
                        .IndPropStr(IndicatorText, 1) = String.Concat(obj.sSymbol, ".Open")
                    Case "High"
                        .IndPropStr(IndicatorText, 1) = String.Concat(obj.sSymbol, ".High")
                    Case "Low"
                        .IndPropStr(IndicatorText, 1) = String.Concat(obj.sSymbol, ".Low")
                    Case "Close"
                        .IndPropStr(IndicatorText, 1) = String.Concat(obj.sSymbol, ".Close")
                End Select

                .IndPropStr(IndicatorText, 2) = String.Concat(obj.sSymbol, ".volume")
                .IndPropDbl(IndicatorText, 3) = INDParaDbl1
                .SeriesColor(IndicatorText) = System.Drawing.ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.objTrendLine, IndicatorText) = False
                .Update()
            End With
        Next
        Exit Sub

ErrExit:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        Call RemoveIndicaor(IndicatorText)
    End Sub
    ''' <summary>
    ''' Compares two price fields of the same symbol: INDParaStr1 chooses property 1 and INDParaStr2
    ''' chooses property 2, each through the same four-way mapping to symbol plus field suffix.
    ''' </summary>
    Public Sub ComparativeRelativeStrength()
        Dim obj As frmShowChart
        Dim StockObj As AxSTOCKCHARTXLib.AxStockChartX
        Dim ChartPanelID As Integer
        Dim i As Integer
        Dim IndicatorText As Object

        On Error GoTo ErrExit
        For i = 1 To 2
            IndicatorText = Module1.IndicatorText
            obj = MDIParent.ActiveMdiChild
            StockObj = obj.VelriVia
            With StockObj
                .RemoveSeries(IndicatorText)
                .Update()
                ChartPanelID = .AddChartPanel
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.siComparative, IndicatorText, ChartPanelID, False) 'Add Actual Indicator to Chart

                Select Case INDParaStr1
                    Case "Open"
                        .IndPropStr(IndicatorText, 1) = String.Concat(obj.sSymbol, ".Open")
                    Case "High"
                        .IndPropStr(IndicatorText, 1) = String.Concat(obj.sSymbol, ".High")
                    Case "Low"
                        .IndPropStr(IndicatorText, 1) = String.Concat(obj.sSymbol, ".Low")
                    Case "Close"
                        .IndPropStr(IndicatorText, 1) = String.Concat(obj.sSymbol, ".Close")
                End Select

                ' The second field is chosen independently, and nothing stops it from naming the
                ' same field as property 1.
                Select Case INDParaStr2
                    Case "Open"
                        .IndPropStr(IndicatorText, 2) = String.Concat(obj.sSymbol, ".Open")
                    Case "High"
                        .IndPropStr(IndicatorText, 2) = String.Concat(obj.sSymbol, ".High")
                    Case "Low"
                        .IndPropStr(IndicatorText, 2) = String.Concat(obj.sSymbol, ".Low")
                    Case "Close"
                        .IndPropStr(IndicatorText, 2) = String.Concat(obj.sSymbol, ".Close")
                End Select
                .SeriesColor(IndicatorText) = System.Drawing.ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.objTrendLine, IndicatorText) = False
                .Update()
            End With
        Next
        Exit Sub
ErrExit:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        Call RemoveIndicaor(IndicatorText)
    End Sub
    ''' <summary>
    ''' Ultimate oscillator on the bare symbol name with no field suffix, using three integer
    ''' settings from INDParaInt1–3 and a reference line at 50.
    ''' </summary>
    Public Sub UltimateOscillator()
        Dim obj As frmShowChart
        Dim StockObj As AxSTOCKCHARTXLib.AxStockChartX
        Dim ChartPanelID As Integer
        Dim i As Integer
        Dim IndicatorText As Object

        On Error GoTo ErrExit
        For i = 1 To 2
            IndicatorText = Module1.IndicatorText
            obj = MDIParent.ActiveMdiChild
            StockObj = obj.VelriVia
            With StockObj
                .RemoveSeries(IndicatorText)
                .Update()
                ChartPanelID = .AddChartPanel
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.siUltimate, IndicatorText, ChartPanelID, False) 'Add Actual Indicator to Chart
                .IndPropStr(IndicatorText, 1) = obj.sSymbol
                .IndPropInt(IndicatorText, 2) = INDParaInt1
                .IndPropInt(IndicatorText, 3) = INDParaInt2
                .IndPropInt(IndicatorText, 4) = INDParaInt3
                .SeriesColor(IndicatorText) = System.Drawing.ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.objTrendLine, IndicatorText) = False
                Call DrawHorizontalLine(IndicatorText, 50)
                .Update()
            End With
        Next
        Exit Sub
ErrExit:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        Call RemoveIndicaor(IndicatorText)
    End Sub
    ''' <summary>
    ''' Works with two series, the base name and the base name plus " %K". Both are removed before
    ''' the rebuild and both are coloured and made unselectable after it.
    ''' </summary>
    Public Sub StochasticOscillator()
        Dim obj As frmShowChart
        Dim StockObj As AxSTOCKCHARTXLib.AxStockChartX
        Dim ChartPanelID As Integer
        Dim i As Integer
        Dim IndicatorText As Object

        On Error GoTo ErrExit
        For i = 1 To 2
            IndicatorText = Module1.IndicatorText
            obj = MDIParent.ActiveMdiChild
            StockObj = obj.VelriVia
            With StockObj
                .RemoveSeries(IndicatorText)
                .RemoveSeries(IndicatorText & " %K")
                .Update()
                ChartPanelID = .AddChartPanel
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.siStochastic, IndicatorText, ChartPanelID, False) 'Add Actual Indicator to Chart
                .IndPropStr(IndicatorText, 1) = obj.sSymbol
                .IndPropInt(IndicatorText, 2) = INDParaInt1
                .IndPropInt(IndicatorText, 3) = INDParaInt2
                .IndPropInt(IndicatorText, 4) = INDParaInt3
                ' Maps the averaging choice to the integer put in property 5: Simple 0,
                ' Exponential 1, Time Series 2, Triangular 3, Variable 4, Weighted 7. An unmatched
                ' string leaves the property unset.
                Select Case INDParaStr1
                    Case "Simple"
                        .IndPropInt(IndicatorText, 5) = 0
                    Case "Exponential"
                        .IndPropInt(IndicatorText, 5) = 1
                    Case "Weighted"
                        .IndPropInt(IndicatorText, 5) = 7
                    Case "Time Series"
                        .IndPropInt(IndicatorText, 5) = 2
                    Case "Triangular"
                        .IndPropInt(IndicatorText, 5) = 3
                    Case "Variable"
                        .IndPropInt(IndicatorText, 5) = 4
                End Select
                ' INDColour2 paints the base series and INDColour1 paints the %K series.
                .SeriesColor(IndicatorText) = System.Drawing.ColorTranslator.ToOle(INDColour2)
                .SeriesColor(IndicatorText & " %K") = System.Drawing.ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.objTrendLine, IndicatorText) = False
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.objTrendLine, IndicatorText & " %K") = False
                Call DrawHorizontalLine(IndicatorText, 20) ' Oversold
                Call DrawHorizontalLine(IndicatorText, 80) ' Overbought
                ' Pins the panel's Y range to 100 at the top and 0 at the bottom, so the 20 and 80
                ' lines keep fixed positions whatever the data range.
                .SetYScale(.GetPanelBySeriesName(IndicatorText), 100, 0)
                .Update()
            End With
        Next
        Exit Sub
ErrExit:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        Call RemoveIndicaor(IndicatorText)
    End Sub
    ''' <summary>
    ''' Stochastic momentum index with the same two-series layout as the stochastic oscillator.
    ''' Properties 6 and 7 take averaging types from INDParaStr1 and INDParaStr2 through the same
    ''' Simple 0 … Weighted 7 mapping, and a zero line is drawn.
    ''' </summary>
    Public Sub StochasticMomentumIndex()
        Dim obj As frmShowChart
        Dim StockObj As AxSTOCKCHARTXLib.AxStockChartX
        Dim ChartPanelID As Integer
        Dim i As Integer
        Dim IndicatorText As Object

        On Error GoTo ErrExit
        For i = 1 To 2
            IndicatorText = Module1.IndicatorText
            obj = MDIParent.ActiveMdiChild
            StockObj = obj.VelriVia
            With StockObj
                .RemoveSeries(IndicatorText)
                .RemoveSeries(IndicatorText & " %K")
                .Update()
                ChartPanelID = .AddChartPanel
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.siStochMomentum, IndicatorText, ChartPanelID, False) 'Add Actual Indicator to Chart
                .IndPropStr(IndicatorText, 1) = obj.sSymbol
                .IndPropInt(IndicatorText, 2) = INDParaInt1
                .IndPropInt(IndicatorText, 3) = INDParaInt2
                .IndPropInt(IndicatorText, 4) = INDParaInt3
                .IndPropInt(IndicatorText, 5) = INDParaInt3
                Select Case INDParaStr1
                    Case "Simple"
                        .IndPropInt(IndicatorText, 6) = 0
                    Case "Exponential"
                        .IndPropInt(IndicatorText, 6) = 1
                    Case "Weighted"
                        .IndPropInt(IndicatorText, 6) = 7
                    Case "Time Series"
                        .IndPropInt(IndicatorText, 6) = 2
                    Case "Triangular"
                        .IndPropInt(IndicatorText, 6) = 3
                    Case "Variable"
                        .IndPropInt(IndicatorText, 6) = 4
                End Select
                Select Case INDParaStr2
                    Case "Simple"
                        .IndPropInt(IndicatorText, 7) = 0
                    Case "Exponential"
                        .IndPropInt(IndicatorText, 7) = 1
                    Case "Weighted"
                        .IndPropInt(IndicatorText, 7) = 7
                    Case "Time Series"
                        .IndPropInt(IndicatorText, 7) = 2
                    Case "Triangular"
                        .IndPropInt(IndicatorText, 7) = 3
                    Case "Variable"
                        .IndPropInt(IndicatorText, 7) = 4
                End Select
                .SeriesColor(IndicatorText) = System.Drawing.ColorTranslator.ToOle(INDColour2)
                .SeriesColor(IndicatorText & " %K") = System.Drawing.ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.objTrendLine, IndicatorText) = False
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.objTrendLine, IndicatorText & " %K") = False
                Call DrawHorizontalLine(IndicatorText, 0)
                .Update()
            End With
        Next
        Exit Sub
ErrExit:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        Call RemoveIndicaor(IndicatorText)
    End Sub
    ''' <summary>
    ''' Draws a non-selectable horizontal line at value VL on the panel that holds series KY and
    ''' sends it to the bottom of the drawing order. ForIndicator changes only the key prefix, IHL
    ''' when True and HL when False.
    ''' </summary>
    Public Sub DrawHorizontalLine(ByVal KY As String, ByVal VL As Double, Optional ByVal ForIndicator As Boolean = True)
        Dim Obj As frmShowChart
        Dim stObj As AxSTOCKCHARTXLib.AxStockChartX
        Dim key As String

        Obj = MDIParent.ActiveMdiChild
        stObj = Obj.VelriVia
        With stObj
            If ForIndicator = True Then
                ' The key joins the prefix, the value and the current date-time as text; for
                ' example, VL 20 gives IHL20 followed by the time, so lines at one level drawn at
                ' different times get different keys.
                key = "IHL" & VL & Date.Now
            Else
                key = "HL" & VL & Date.Now
            End If
            ' A trend line with equal start and end values is horizontal. x runs from -10 to
            ' RecordCount + 10000, so the line reaches past both ends of the loaded records.
            .DrawTrendLine(.GetPanelBySeriesName(KY), VL, -10, VL, .RecordCount + 10000, key)
            .ObjectSelectable(STOCKCHARTXLib.ObjectType.objTrendLine, key) = False
            ' zBottom places the line beneath the other chart objects so it does not cover the
            ' indicator plot.
            .ObjectZOrder(key, STOCKCHARTXLib.ObjectType.objTrendLine) = STOCKCHARTXLib.ZOrder.zBottom
            .Update()
        End With
    End Sub
End Module
