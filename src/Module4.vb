''' <summary>
''' Adds one technical indicator to the chart on the active MDI child, with one public Sub per
''' indicator and every Sub following the same sequence. Each Sub takes the series name from
''' IndicatorText and its settings from the module-level INDPara* values and INDColour1, so those
''' must be set before the call. The sequence is: remove any series with that name, pick a panel,
''' add the indicator series, fill its numbered input properties, colour it, make it non-selectable,
''' in some Subs draw a line at 0 through DrawHorizontalLine, and refresh. Any runtime error jumps
''' to a local handler that shows Err.Description and passes the name to RemoveIndicaor.
''' </summary>
Module Module4

    ''' <summary>
    ''' Builds an Ease of Movement series in a new panel. Property 1 is the bare symbol, property 2
    ''' is its volume series, property 3 is INDParaInt1, and property 4 is a code mapped from the
    ''' text in INDParaStr1.
    ''' </summary>
    Public Sub EaseofMovement()
        ' An error from any step, on either pass, jumps to err_. The handler ends the Sub without
        ' Resume, so every step after the failing one is skipped.
        On Error GoTo err_
        Dim counter As Integer
        Dim iIndplot As Integer
        ' Declared as Object, not String. It holds the series name that is used as the key in
        ' every chart call below and in the error handler.
        Dim tmpname As Object
        Dim chartfrm As frmShowChart

        ' The whole build runs twice. Each pass begins with RemoveSeries on the same name, so the
        ' series left on the chart is the one configured by the second pass. Each pass also calls
        ' AddChartPanel again.
        For counter = 1 To 2

            tmpname = IndicatorText
            ' ActiveMdiChild is converted to frmShowChart. If no child is active, chartfrm is
            ' Nothing, and the With block raises an error that lands in err_.
            chartfrm = MDIParent.ActiveMdiChild

            With chartfrm.VelriVia

                ' Clears any existing series with this name before AddIndicatorSeries uses the
                ' name again below.
                .RemoveSeries(tmpname)
                .Update()

                ' Returns the index of a new panel, which is passed to AddIndicatorSeries to place
                ' the series.
                iIndplot = .AddChartPanel

                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.Indicator_EaseOfMovement, tmpname, iIndplot, False)

                .IndPropStr(tmpname, 1) = chartfrm.sSymbol
                ' The volume input name is built as symbol plus ".volume". For symbol X this gives
                ' "X.volume".
                .IndPropStr(tmpname, 2) = chartfrm.sSymbol & ".volume"

                .IndPropInt(tmpname, 3) = INDParaInt1

                ' Maps INDParaStr1 to the integer stored in property 4: Simple gives 0,
                ' Exponential 1, Time Series 2, Triangular 3, Variable 4 and Weighted 7. Codes 5
                ' and 6 are never produced here. Text matching none of these Cases leaves property
                ' 4 unset.
                Select Case INDParaStr1

                    Case "Simple"
                        .IndPropInt(tmpname, 4) = 0
                    Case "Exponential"
                        .IndPropInt(tmpname, 4) = 1
                    Case "Time Series"
                        .IndPropInt(tmpname, 4) = 2
                    Case "Triangular"
                        .IndPropInt(tmpname, 4) = 3
                    Case "Variable"
                        .IndPropInt(tmpname, 4) = 4
                    Case "Weighted"
                        .IndPropInt(tmpname, 4) = 7
                End Select

                ' INDColour1 is a .NET Color. ColorTranslator.ToOle turns it into the OLE colour
                ' integer that the COM control's SeriesColor property takes.
                .SeriesColor(tmpname) = System.Drawing.ColorTranslator.ToOle(INDColour1)

                .ObjectSelectable(STOCKCHARTXLib.ObjectType.ObjectType_Indicator, tmpname) = False

                ' Adds a horizontal line at 0 for this indicator name. The Update that follows
                ' redraws the chart with the line in place.
                DrawHorizontalLine(tmpname, 0, True)
                .Update()
            End With

        Next counter
        Exit Sub

' Reached from any failing step. tmpname holds the name from the latest pass, so that name is
' passed to RemoveIndicaor after the message is shown. An error raised inside the handler itself
' is not caught here and goes to the caller.
err_:


        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(tmpname)
    End Sub

    ''' <summary>
    ''' Same sequence as EaseofMovement, for the Chaikin volatility oscillator. Property 1 is the
    ''' bare symbol, properties 2 and 3 take INDParaInt1 and INDParaInt2, and property 4 takes the
    ''' code mapped from INDParaStr1.
    ''' </summary>
    Public Sub ChaikinVolatilityOscillator()
        On Error GoTo err_
        Dim counter As Integer
        Dim iIndplot As Integer
        Dim tmpname As Object
        Dim chartfrm As frmShowChart

        For counter = 1 To 2

            tmpname = IndicatorText
            chartfrm = MDIParent.ActiveMdiChild

            With chartfrm.VelriVia

                .RemoveSeries(tmpname)
                .Update()

                iIndplot = .AddChartPanel

                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.Indicator_OHLCChaikinVolOsc, tmpname, iIndplot, False)

                .IndPropStr(tmpname, 1) = chartfrm.sSymbol
                .IndPropInt(tmpname, 2) = INDParaInt1
                .IndPropInt(tmpname, 3) = INDParaInt2

                ' Uses the same text-to-code table as EaseofMovement. For example, "Triangular"
                ' stores 3 and "Weighted" stores 7, while unmatched text stores nothing.
                Select Case INDParaStr1

                    Case "Simple"
                        .IndPropInt(tmpname, 4) = 0
                    Case "Exponential"
                        .IndPropInt(tmpname, 4) = 1
                    Case "Time Series"
                        .IndPropInt(tmpname, 4) = 2
                    Case "Triangular"
                        .IndPropInt(tmpname, 4) = 3
                    Case "Variable"
                        .IndPropInt(tmpname, 4) = 4
                    Case "Weighted"
                        .IndPropInt(tmpname, 4) = 7
                End Select

                .SeriesColor(tmpname) = System.Drawing.ColorTranslator.ToOle(INDColour1)

                .ObjectSelectable(STOCKCHARTXLib.ObjectType.ObjectType_Indicator, tmpname) = False

                ' Line at 0 for the oscillator, drawn before the final refresh as in
                ' EaseofMovement.
                DrawHorizontalLine(tmpname, 0, True)
                .Update()
            End With

        Next counter
        Exit Sub

' Same handler as above: it shows the error and passes the current name to RemoveIndicaor.
err_:


        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(tmpname)
    End Sub

    ''' <summary>
    ''' Adds the historical volatility index in a new panel. It uses one price field chosen by
    ''' INDParaStr1 and three integer settings.
    ''' </summary>
    Public Sub HistoricalVolatilityIndex()
        On Error GoTo err_
        Dim counter As Integer
        Dim iIndplot As Integer
        Dim tmpname As Object
        Dim chartfrm As frmShowChart

        For counter = 1 To 2

            tmpname = IndicatorText
            chartfrm = MDIParent.ActiveMdiChild

            With chartfrm.VelriVia

                .RemoveSeries(tmpname)
                .Update()

                iIndplot = .AddChartPanel

                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.Indicator_OHLCVHistoricalVolIndex, tmpname, iIndplot, False)
                ' Builds the input series name from the symbol and the field text. With symbol X
                ' and "Close", property 1 becomes "X.Close". Text other than Open, High, Low or
                ' Close leaves property 1 unset.
                Select Case INDParaStr1

                    Case "Open"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Close"
                End Select

                .IndPropInt(tmpname, 2) = INDParaInt1
                ' The slots are crossed relative to the parameter numbering: property 3 takes
                ' INDParaInt3 and property 4 takes INDParaInt2. Code that fills these values must
                ' match that order.
                .IndPropInt(tmpname, 3) = INDParaInt3
                .IndPropInt(tmpname, 4) = INDParaInt2

                .SeriesColor(tmpname) = System.Drawing.ColorTranslator.ToOle(INDColour1)

                .ObjectSelectable(STOCKCHARTXLib.ObjectType.ObjectType_Indicator, tmpname) = False

                DrawHorizontalLine(tmpname, 0, True)
                .Update()
            End With

        Next counter
        Exit Sub

' Same handler pattern: it shows the message, then removes the current indicator name.
err_:


        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(tmpname)
    End Sub

    ''' <summary>
    ''' Adds a custom-average series (Indicator_AvgCustom) either on the price panel or in its own
    ''' panel. Property 1 is one price field, property 2 is INDParaInt1 and property 3 is the Double
    ''' INDParaDbl1.
    ''' </summary>
    Public Sub VIDYAMovingAverage()
        On Error GoTo err_
        Dim counter As Integer
        Dim iIndplot As Integer
        Dim tmpname As Object
        Dim chartfrm As frmShowChart

        For counter = 1 To 2

            tmpname = IndicatorText
            chartfrm = MDIParent.ActiveMdiChild

            With chartfrm.VelriVia

                .RemoveSeries(tmpname)
                .Update()

                ' When INDParaStr2 is exactly "Main Panel", the series goes onto the panel that
                ' holds the symbol's close series, so it overlays price. Any other text gets a new
                ' panel.
                If INDParaStr2 = "Main Panel" Then

                    ' Looks up the panel by the series name built as symbol plus ".close".
                    iIndplot = .GetPanelBySeriesName(chartfrm.sSymbol & ".close")

                Else
                    iIndplot = .AddChartPanel
                End If
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.Indicator_AvgCustom, tmpname, iIndplot, False)
                Select Case INDParaStr1

                    Case "Open"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Close"
                End Select

                .IndPropInt(tmpname, 2) = INDParaInt1
                ' This is the only Double setting in the module, so property 3 is written through
                ' IndPropDbl rather than IndPropInt.
                .IndPropDbl(tmpname, 3) = INDParaDbl1

                .ObjectSelectable(STOCKCHARTXLib.ObjectType.ObjectType_Indicator, tmpname) = False

                .SeriesColor(tmpname) = System.Drawing.ColorTranslator.ToOle(INDColour1)

                ' No DrawHorizontalLine call is made for this series; only the refresh follows.
                .Update()

            End With

        Next counter
        Exit Sub

' Same handler pattern as the other Subs.
err_:


        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(tmpname)
    End Sub

    ''' <summary>
    ''' Adds Welles Wilder smoothing of one price field, with INDParaInt1 in property 2. The series
    ''' is placed on the price panel or a new panel by the same "Main Panel" rule as
    ''' VIDYAMovingAverage.
    ''' </summary>
    Public Sub WellesWildersSmoothing()
        On Error GoTo err_
        Dim counter As Integer
        Dim iIndplot As Integer
        Dim tmpname As Object
        Dim chartfrm As frmShowChart

        For counter = 1 To 2

            tmpname = IndicatorText
            chartfrm = MDIParent.ActiveMdiChild

            With chartfrm.VelriVia

                .RemoveSeries(tmpname)
                .Update()

                If INDParaStr2 = "Main Panel" Then

                    iIndplot = .GetPanelBySeriesName(chartfrm.sSymbol & ".close")

                Else
                    iIndplot = .AddChartPanel
                End If

                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.Indicator_WellesWildersSmoothing, tmpname, iIndplot, False)


                ' Field selection works as in HistoricalVolatilityIndex. For example, "Low" with
                ' symbol X gives "X.Low".
                Select Case INDParaStr1

                    Case "Open"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Close"
                End Select
                .IndPropInt(tmpname, 2) = INDParaInt1

                .ObjectSelectable(STOCKCHARTXLib.ObjectType.ObjectType_Indicator, tmpname) = False

                .SeriesColor(tmpname) = System.Drawing.ColorTranslator.ToOle(INDColour1)

                .Update()
            End With

        Next counter
        Exit Sub

' Same handler pattern as the other Subs.
err_:


        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(tmpname)
    End Sub

    ''' <summary>
    ''' Adds the performance indicator in a new panel. Its only input is the price field chosen by
    ''' INDParaStr1; no integer settings or zero line are applied.
    ''' </summary>
    Public Sub PerformanceIndex()
        On Error GoTo err_
        Dim counter As Integer
        Dim iIndplot As Integer
        Dim tmpname As Object
        Dim chartfrm As frmShowChart

        For counter = 1 To 2

            tmpname = IndicatorText
            chartfrm = MDIParent.ActiveMdiChild

            With chartfrm.VelriVia

                .RemoveSeries(tmpname)
                .Update()

                iIndplot = .AddChartPanel

                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.Indicator_Performance, tmpname, iIndplot, False)
                ' For example, "High" gives symbol plus ".High". Unmatched text leaves property 1
                ' unset.
                Select Case INDParaStr1

                    Case "Open"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Close"
                End Select

                .SeriesColor(tmpname) = System.Drawing.ColorTranslator.ToOle(INDColour1)

                .ObjectSelectable(STOCKCHARTXLib.ObjectType.ObjectType_Indicator, tmpname) = False

                .Update()
            End With

        Next counter
        Exit Sub

' Same handler pattern as the other Subs.
err_:


        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(tmpname)
    End Sub

    ''' <summary>
    ''' Adds the prime number oscillator in a new panel from one price field, with no numeric
    ''' settings. It draws the line at 0 like the first three Subs.
    ''' </summary>
    Public Sub PrimeNumbersOscillator()
        On Error GoTo err_
        Dim counter As Integer
        Dim iIndplot As Integer
        Dim tmpname As Object
        Dim chartfrm As frmShowChart

        For counter = 1 To 2

            tmpname = IndicatorText
            chartfrm = MDIParent.ActiveMdiChild

            With chartfrm.VelriVia

                .RemoveSeries(tmpname)
                .Update()

                iIndplot = .AddChartPanel

                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.Indicator_PrimeNumberOsc, tmpname, iIndplot, False)
                Select Case INDParaStr1

                    Case "Open"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Close"
                End Select

                .SeriesColor(tmpname) = System.Drawing.ColorTranslator.ToOle(INDColour1)

                .ObjectSelectable(STOCKCHARTXLib.ObjectType.ObjectType_Indicator, tmpname) = False

                ' Line at 0 for this oscillator, drawn before the refresh.
                DrawHorizontalLine(tmpname, 0, True)
                .Update()
            End With

        Next counter
        Exit Sub

' Same handler pattern as the other Subs.
err_:


        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(tmpname)
    End Sub

    ''' <summary>
    ''' Adds the negative volume index in a new panel. Property 1 is one price field and property 2
    ''' is the symbol's volume series.
    ''' </summary>
    Public Sub NegativeVolumeIndex()
        On Error GoTo err_
        Dim counter As Integer
        Dim iIndplot As Integer
        Dim tmpname As Object
        Dim chartfrm As frmShowChart

        For counter = 1 To 2

            tmpname = IndicatorText
            chartfrm = MDIParent.ActiveMdiChild

            With chartfrm.VelriVia

                .RemoveSeries(tmpname)
                .Update()

                iIndplot = .AddChartPanel

                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.Indicator_NegVolIndex, tmpname, iIndplot, False)
                Select Case INDParaStr1

                    Case "Open"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Close"
                End Select

                ' The volume name is fixed as symbol plus ".volume", whatever INDParaStr1 says.
                .IndPropStr(tmpname, 2) = chartfrm.sSymbol & ".volume"

                .SeriesColor(tmpname) = System.Drawing.ColorTranslator.ToOle(INDColour1)

                .ObjectSelectable(STOCKCHARTXLib.ObjectType.ObjectType_Indicator, tmpname) = False

                .Update()
            End With

        Next counter
        Exit Sub

' Same handler pattern as the other Subs.
err_:


        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(tmpname)
    End Sub

    ''' <summary>
    ''' Adds on-balance volume in a new panel, with the same two inputs as NegativeVolumeIndex: a
    ''' chosen price field and the volume series.
    ''' </summary>
    Public Sub OnBalanceVolume()
        On Error GoTo err_
        Dim counter As Integer
        Dim iIndplot As Integer
        Dim tmpname As Object
        Dim chartfrm As frmShowChart

        For counter = 1 To 2

            tmpname = IndicatorText
            chartfrm = MDIParent.ActiveMdiChild

            With chartfrm.VelriVia

                .RemoveSeries(tmpname)
                .Update()

                iIndplot = .AddChartPanel

                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.Indicator_OnBalVolume, tmpname, iIndplot, False)
                Select Case INDParaStr1

                    Case "Open"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Close"
                End Select

                ' The volume input is set independently of the price field chosen above.
                .IndPropStr(tmpname, 2) = chartfrm.sSymbol & ".volume"

                .SeriesColor(tmpname) = System.Drawing.ColorTranslator.ToOle(INDColour1)

                .ObjectSelectable(STOCKCHARTXLib.ObjectType.ObjectType_Indicator, tmpname) = False

                .Update()
            End With

        Next counter
        Exit Sub

' Same handler pattern as the other Subs.
err_:


        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(tmpname)
    End Sub

    ''' <summary>
    ''' Adds the positive volume index in a new panel, built from a chosen price field and the
    ''' volume series exactly as in NegativeVolumeIndex.
    ''' </summary>
    Public Sub PositiveVolumeIndex()
        On Error GoTo err_
        Dim counter As Integer
        Dim iIndplot As Integer
        Dim tmpname As Object
        Dim chartfrm As frmShowChart

        For counter = 1 To 2

            tmpname = IndicatorText
            chartfrm = MDIParent.ActiveMdiChild

            With chartfrm.VelriVia

                .RemoveSeries(tmpname)
                .Update()

                iIndplot = .AddChartPanel

                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.Indicator_PosVolIndex, tmpname, iIndplot, False)
                Select Case INDParaStr1

                    Case "Open"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Close"
                End Select

                ' The volume series name is symbol plus ".volume", as in the other volume-based
                ' Subs.
                .IndPropStr(tmpname, 2) = chartfrm.sSymbol & ".volume"

                .SeriesColor(tmpname) = System.Drawing.ColorTranslator.ToOle(INDColour1)

                .ObjectSelectable(STOCKCHARTXLib.ObjectType.ObjectType_Indicator, tmpname) = False

                .Update()
            End With

        Next counter
        Exit Sub

' Same handler pattern as the other Subs.
err_:


        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(tmpname)
    End Sub

    ''' <summary>
    ''' Adds price and volume trend in a new panel, from a chosen price field in property 1 and the
    ''' volume series in property 2. No zero line is drawn.
    ''' </summary>
    Public Sub PriceandVolumeTrend()
        On Error GoTo err_
        Dim counter As Integer
        Dim iIndplot As Integer
        Dim tmpname As Object
        Dim chartfrm As frmShowChart

        For counter = 1 To 2

            tmpname = IndicatorText
            chartfrm = MDIParent.ActiveMdiChild

            With chartfrm.VelriVia

                .RemoveSeries(tmpname)
                .Update()

                iIndplot = .AddChartPanel

                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.Indicator_PriceandVolumeTrend, tmpname, iIndplot, False)
                Select Case INDParaStr1

                    Case "Open"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(tmpname, 1) = chartfrm.sSymbol & ".Close"
                End Select

                ' The volume input is again fixed to symbol plus ".volume".
                .IndPropStr(tmpname, 2) = chartfrm.sSymbol & ".volume"

                .SeriesColor(tmpname) = System.Drawing.ColorTranslator.ToOle(INDColour1)

                .ObjectSelectable(STOCKCHARTXLib.ObjectType.ObjectType_Indicator, tmpname) = False

                .Update()
            End With

        Next counter
        Exit Sub

' Same handler pattern: it shows the message, then removes the series named by tmpname.
err_:


        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(tmpname)
    End Sub

End Module
