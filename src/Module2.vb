' Builds technical-indicator series on the chart control of the active MDI child form, with one
' public Sub per indicator type. Each Sub reads the indicator key from IndicatorText and removes
' any series already stored under that key and its suffixed companions. It then picks or creates a
' panel, adds the indicator, fills its numbered input properties from the form's symbol and
' INDParaInt1, and colours it from INDColour1 to INDColour3. Some Subs also draw reference lines
' or fix the Y scale. These module-level settings are only read here, so a caller must set them
' before calling a Sub, and any error jumps to a handler that shows the message and passes the key
' to RemoveIndicaor.
Imports STOCKCHARTXLib

Module Module2
    ''' <summary>
    ''' Aroon oscillator in a new panel of its own, with a zero reference line. Property slot 1
    ''' receives the chart symbol and slot 2 receives the integer parameter.
    ''' </summary>
    Public Sub AroonIndexandOscillator()
        ' Any runtime error from here on, including one inside the chart control, transfers to e1.
        ' The loop is not resumed after that.
        On Error GoTo e1
        Dim ChartForm As frmShowChart
        Dim _i As Integer
        Dim sKey As Object
        ' The build runs twice. The second pass starts by removing the series the first pass
        ' added, so it rebuilds them rather than adding a second copy under the same key.
        For _i = 1 To 2
            ' sKey is typed Object but is used as a series name throughout, both directly and
            ' joined with suffixes through the & operator.
            sKey = IndicatorText

            ' If there is no active child, or it is not a frmShowChart, this assignment or the
            ' following member access raises an error, and control goes to e1.
            ChartForm = MDIParent.ActiveMdiChild
            Dim IndPanelId As Integer
            With ChartForm.VelriVia
                ' Clearing the key first lets the Sub be called again for an indicator that is
                ' already on the chart without the name clashing.
                .RemoveSeries((sKey))
                ' AddChartPanel returns the id of the newly created panel, which becomes the
                ' target of AddIndicatorSeries.
                IndPanelId = .AddChartPanel()
                .AddIndicatorSeries(Indicator.siAroonOscillator, sKey, IndPanelId, False)
                .IndPropStr(sKey, 1) = ChartForm.sSymbol
                .IndPropInt(sKey, 2) = INDParaInt1
                ' ColorTranslator.ToOle turns the .NET Color into the OLE colour integer that the
                ' COM control's SeriesColor property takes.
                .SeriesColor(sKey) = ColorTranslator.ToOle(INDColour1)

                'draw a 0 line
                Call DrawHorizontalLine(sKey, 0, True)

                ' Sets the selectable flag of the new series to False, using the same first
                ' argument that every Sub here passes.
                .ObjectSelectable(497, sKey) = False

            End With
ExitHere:
        Next
    Exit Sub
' Err.Description comes from whichever call failed. RemoveIndicaor then receives the key of the
' pass that was running, and the Sub ends there.
e1: MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(sKey)
    End Sub

    ''' <summary>
    ''' Aroon draws two series in a new panel: the main key and a companion named "&lt;key&gt;
    ''' down". For example, a key of "Aroon" gives "Aroon down".
    ''' </summary>
    Public Sub Aroon()
        On Error GoTo e1
        Dim ChartForm As frmShowChart
        Dim _i As Integer
        Dim sKey As Object
        For _i = 1 To 2
            sKey = IndicatorText

            ChartForm = MDIParent.ActiveMdiChild
            Dim IndPanelId As Integer
            With ChartForm.VelriVia
                .RemoveSeries((sKey))
                ' The companion is removed along with the main key. The Sub styles and colours it
                ' after AddIndicatorSeries without adding it itself.
                .RemoveSeries((sKey) & " down")
                IndPanelId = .AddChartPanel()

                .AddIndicatorSeries(Indicator.siAroon, sKey, IndPanelId, False)
                .IndPropStr(sKey, 1) = ChartForm.sSymbol
                .IndPropInt(sKey, 2) = INDParaInt1
                .SeriesColor(sKey) = ColorTranslator.ToOle(INDColour1)

                ' Only the companion receives style 2 and INDColour2. The main line keeps the
                ' default style and INDColour1.
                .SeriesStyle((sKey) & " down") = 2
                .SeriesColor((sKey) & " down") = ColorTranslator.ToOle(INDColour2)

                'draw a 30 and 70 line
                Call DrawHorizontalLine(sKey, 30, True)
                Call DrawHorizontalLine(sKey, 70, True)

                .ObjectSelectable(497, sKey) = False
                .ObjectSelectable(497, (sKey) & " down") = False
                ' GetPanelBySeriesName finds the panel holding sKey, which here is the panel just
                ' created. The bounds are passed upper first, so the scale runs from 100 down to
                ' 0.
                .SetYScale(.GetPanelBySeriesName(sKey), 100, 0)
            End With
ExitHere:
        Next
    Exit Sub
e1: MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(sKey)
    End Sub

    ''' <summary>
    ''' Average true range in a new panel, with one series and no reference line or fixed scale.
    ''' </summary>
    Public Sub AverageTrueRange()
        On Error GoTo e1
        Dim ChartForm As frmShowChart
        Dim _i As Integer
        Dim sKey As Object
        For _i = 1 To 2
            sKey = IndicatorText

            ChartForm = MDIParent.ActiveMdiChild
            Dim IndPanelId As Integer
            With ChartForm.VelriVia
                .RemoveSeries((sKey))
                IndPanelId = .AddChartPanel()
                .AddIndicatorSeries(Indicator.siAverageTrueRange, sKey, IndPanelId, False)
                .IndPropStr(sKey, 1) = ChartForm.sSymbol
                .IndPropInt(sKey, 2) = INDParaInt1
                .SeriesColor(sKey) = ColorTranslator.ToOle(INDColour1)

                .ObjectSelectable(497, sKey) = False

            End With
ExitHere:
        Next
    Exit Sub
e1: MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(sKey)
    End Sub

    ''' <summary>
    ''' Commodity channel index in a new panel, with a zero reference line drawn after the series is
    ''' set up.
    ''' </summary>
    Public Sub CommodityChannelIndex()
        On Error GoTo e1
        Dim ChartForm As frmShowChart
        Dim _i As Integer
        Dim sKey As Object
        For _i = 1 To 2
            sKey = IndicatorText

            ChartForm = MDIParent.ActiveMdiChild
            Dim IndPanelId As Integer
            With ChartForm.VelriVia
                .RemoveSeries((sKey))
                IndPanelId = .AddChartPanel()
                .AddIndicatorSeries(Indicator.siCommodityChannelIndex, sKey, IndPanelId, False)
                .IndPropStr(sKey, 1) = ChartForm.sSymbol
                .IndPropInt(sKey, 2) = INDParaInt1
                .SeriesColor(sKey) = ColorTranslator.ToOle(INDColour1)

                .ObjectSelectable(497, sKey) = False

                Call DrawHorizontalLine(sKey, 0, True)
            End With
ExitHere:
        Next
    Exit Sub
e1: MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(sKey)
    End Sub

    ''' <summary>
    ''' Directional movement uses three series: the main key plus "&lt;key&gt; DI+" and "&lt;key&gt;
    ''' DI-". All three are removed first and made non-selectable afterwards.
    ''' </summary>
    Public Sub DirectionalMovementSystem()
        On Error GoTo e1
        Dim ChartForm As frmShowChart
        Dim _i As Integer
        Dim sKey As Object
        For _i = 1 To 2
            sKey = IndicatorText

            ChartForm = MDIParent.ActiveMdiChild
            Dim IndPanelId As Integer
            With ChartForm.VelriVia
                .RemoveSeries((sKey))
                .RemoveSeries((sKey) & " DI+")
                .RemoveSeries((sKey) & " DI-")
                IndPanelId = .AddChartPanel()
                .AddIndicatorSeries(Indicator.siDirectionalMovementSystem, sKey, IndPanelId, False)
                .IndPropStr(sKey, 1) = ChartForm.sSymbol
                .IndPropInt(sKey, 2) = INDParaInt1

                ' The colours are not in suffix order: the main line takes INDColour2, DI+ takes
                ' INDColour1 and DI- takes INDColour3.
                .SeriesColor(sKey) = ColorTranslator.ToOle(INDColour2)
                .SeriesColor((sKey) & " DI+") = ColorTranslator.ToOle(INDColour1)
                .SeriesColor((sKey) & " DI-") = ColorTranslator.ToOle(INDColour3)

                .ObjectSelectable(497, sKey) = False
                .ObjectSelectable(497, (sKey) & " DI+") = False
                .ObjectSelectable(497, (sKey) & " DI-") = False
                'draw a 0 line
                Call DrawHorizontalLine(sKey, 0, True)
            End With
ExitHere:
        Next
    Exit Sub
e1: MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(sKey)
    End Sub

    ''' <summary>
    ''' Fractal chaos bands use the main key and a "&lt;key&gt; HIGH" companion. They can be
    ''' overlaid on the price panel instead of getting a new one.
    ''' </summary>
    Public Sub FractalChaosBands()
        On Error GoTo e1
        Dim ChartForm As frmShowChart
        Dim _i As Integer
        Dim sKey As Object
        For _i = 1 To 2
            sKey = IndicatorText

            ChartForm = MDIParent.ActiveMdiChild
            Dim IndPanelId As Integer
            With ChartForm.VelriVia
                .RemoveSeries((sKey))
                .RemoveSeries((sKey) & " HIGH")

                ' When INDParaStr1 is exactly "Main Panel", the bands share the panel of the
                ' symbol's close series. For example, symbol "ABC" looks up "ABC.close". Any other
                ' value creates a new panel.
                If INDParaStr1 = "Main Panel" Then
                    IndPanelId = .GetPanelBySeriesName(ChartForm.sSymbol & ".close")
                Else
                    IndPanelId = .AddChartPanel()
                End If

                .AddIndicatorSeries(Indicator.siFractalChaosBands, sKey, IndPanelId, False)
                .IndPropStr(sKey, 1) = ChartForm.sSymbol
                .IndPropInt(sKey, 2) = INDParaInt1
                ' Only the main key is given INDColour1. The HIGH companion is made non-selectable
                ' but is not coloured here.
                .SeriesColor(sKey) = ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(497, sKey) = False
                .ObjectSelectable(497, (sKey) & " HIGH") = False
            End With
ExitHere:
        Next
    Exit Sub
e1: MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(sKey)
    End Sub

    ''' <summary>
    ''' Fractal chaos oscillator in a new panel, with a zero reference line.
    ''' </summary>
    Public Sub FractalChaosOscillator()
        On Error GoTo e1
        Dim ChartForm As frmShowChart
        Dim _i As Integer
        Dim sKey As Object
        For _i = 1 To 2
            sKey = IndicatorText

            ChartForm = MDIParent.ActiveMdiChild
            Dim IndPanelId As Integer
            With ChartForm.VelriVia
                .RemoveSeries((sKey))
                IndPanelId = .AddChartPanel()
                .AddIndicatorSeries(Indicator.siFractalChaosOscillator, sKey, IndPanelId, False)
                .IndPropStr(sKey, 1) = ChartForm.sSymbol
                .IndPropInt(sKey, 2) = INDParaInt1
                .SeriesColor(sKey) = ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(497, sKey) = False
                'draw a 0 line
                Call DrawHorizontalLine(sKey, 0, True)
            End With
ExitHere:
        Next
    Exit Sub
e1: MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(sKey)
    End Sub

    ''' <summary>
    ''' High/low bands use a main line plus "&lt;key&gt; TOP" and "&lt;key&gt; BOTTOM". Like
    ''' FractalChaosBands, they can go on the price panel when INDParaStr1 is "Main Panel".
    ''' </summary>
    Public Sub HighLowBands()
        On Error GoTo e1
        Dim ChartForm As frmShowChart
        Dim _i As Integer
        Dim sKey As Object
        For _i = 1 To 2
            sKey = IndicatorText

            ChartForm = MDIParent.ActiveMdiChild
            Dim IndPanelId As Integer
            With ChartForm.VelriVia
                .RemoveSeries((sKey))
                .RemoveSeries((sKey) & " TOP")
                .RemoveSeries((sKey) & " BOTTOM")
                If INDParaStr1 = "Main Panel" Then
                    IndPanelId = .GetPanelBySeriesName(ChartForm.sSymbol & ".close")
                Else
                    IndPanelId = .AddChartPanel()
                End If
                .AddIndicatorSeries(Indicator.siHighLowBands, sKey, IndPanelId, False)
                .IndPropStr(sKey, 1) = ChartForm.sSymbol
                .IndPropInt(sKey, 2) = INDParaInt1

                ' Both outer bands share INDColour2, so INDColour1 sets the middle line apart.
                .SeriesColor(sKey) = ColorTranslator.ToOle(INDColour1)
                .SeriesColor((sKey) & " TOP") = ColorTranslator.ToOle(INDColour2)
                .SeriesColor((sKey) & " BOTTOM") = ColorTranslator.ToOle(INDColour2)

                .ObjectSelectable(497, sKey) = False
                .ObjectSelectable(497, (sKey) & " TOP") = False
                .ObjectSelectable(497, (sKey) & " BOTTOM") = False

                ' The zero line is drawn for both panel choices, including when the bands sit on
                ' the price panel.
                Call DrawHorizontalLine(sKey, 0, True)
            End With
ExitHere:
        Next
    Exit Sub
e1: MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(sKey)
    End Sub

    ''' <summary>
    ''' Mass index in a new panel, with one series and no reference line.
    ''' </summary>
    Public Sub MassIndex()
        On Error GoTo e1
        Dim ChartForm As frmShowChart
        Dim _i As Integer
        Dim sKey As Object
        For _i = 1 To 2
            sKey = IndicatorText

            ChartForm = MDIParent.ActiveMdiChild
            Dim IndPanelId As Integer
            With ChartForm.VelriVia
                .RemoveSeries((sKey))
                IndPanelId = .AddChartPanel()
                .AddIndicatorSeries(Indicator.siMassIndex, sKey, IndPanelId, False)
                .IndPropStr(sKey, 1) = ChartForm.sSymbol
                .IndPropInt(sKey, 2) = INDParaInt1
                .SeriesColor(sKey) = ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(497, sKey) = False
            End With
ExitHere:
        Next
    Exit Sub
e1: MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(sKey)
    End Sub

    ''' <summary>
    ''' Williams %R in a new panel, with negative levels throughout.
    ''' </summary>
    Public Sub WilliamsR()
        On Error GoTo e1
        Dim ChartForm As frmShowChart
        Dim _i As Integer
        Dim sKey As Object
        For _i = 1 To 2
            sKey = IndicatorText

            ChartForm = MDIParent.ActiveMdiChild
            Dim IndPanelId As Integer
            With ChartForm.VelriVia
                .RemoveSeries((sKey))
                IndPanelId = .AddChartPanel()
                .AddIndicatorSeries(Indicator.siWilliamsR, sKey, IndPanelId, False)
                .IndPropStr(sKey, 1) = ChartForm.sSymbol
                .IndPropInt(sKey, 2) = INDParaInt1
                .SeriesColor(sKey) = ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(497, sKey) = False

                'draw a -20 and -80 line
                Call DrawHorizontalLine(sKey, -20, True)
                Call DrawHorizontalLine(sKey, -80, True)
                .SetYScale(.GetPanelBySeriesName(sKey), 0, -100)

            End With
ExitHere:
        Next
    Exit Sub
e1: MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(sKey)
    End Sub

    ''' <summary>
    ''' Chaikin money flow needs volume as well as price. The volume series name is built from the
    ''' symbol, so "ABC" gives "ABC.volume".
    ''' </summary>
    Public Sub ChaikinMoneyFlow()
        On Error GoTo e1
        Dim ChartForm As frmShowChart
        Dim _i As Integer
        Dim sKey As Object
        For _i = 1 To 2
            sKey = IndicatorText

            ChartForm = MDIParent.ActiveMdiChild
            Dim IndPanelId As Integer
            With ChartForm.VelriVia
                .RemoveSeries((sKey))
                IndPanelId = .AddChartPanel()
                .AddIndicatorSeries(Indicator.siChaikinMoneyFlow, sKey, IndPanelId, False)
                .IndPropStr(sKey, 1) = ChartForm.sSymbol
                ' Because slot 2 holds the volume name, the integer parameter moves to slot 3
                ' here, unlike the single-input indicators.
                .IndPropStr(sKey, 2) = (ChartForm.sSymbol & ".volume")
                .IndPropInt(sKey, 3) = INDParaInt1
                .SeriesColor(sKey) = ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(497, sKey) = False
                'draw a 0 line
                Call DrawHorizontalLine(sKey, 0, True)
            End With
ExitHere:
        Next
    Exit Sub
e1: MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(sKey)
    End Sub

    ''' <summary>
    ''' Money flow index takes the same three inputs as ChaikinMoneyFlow: the symbol,
    ''' "&lt;symbol&gt;.volume" and the integer in slot 3.
    ''' </summary>
    Public Sub MoneyFlowIndex()
        On Error GoTo e1
        Dim ChartForm As frmShowChart
        Dim _i As Integer
        Dim sKey As Object
        For _i = 1 To 2
            sKey = IndicatorText

            ChartForm = MDIParent.ActiveMdiChild
            Dim IndPanelId As Integer
            With ChartForm.VelriVia
                .RemoveSeries((sKey))
                IndPanelId = .AddChartPanel()
                .AddIndicatorSeries(Indicator.siMoneyFlowIndex, sKey, IndPanelId, False)
                .IndPropStr(sKey, 1) = ChartForm.sSymbol
                .IndPropStr(sKey, 2) = (ChartForm.sSymbol & ".volume")
                .IndPropInt(sKey, 3) = INDParaInt1
                .SeriesColor(sKey) = ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(497, sKey) = False

                'draw a 20 and 80 line
                Call DrawHorizontalLine(sKey, 20, True)
                Call DrawHorizontalLine(sKey, 80, True)
                .SetYScale(.GetPanelBySeriesName(sKey), 100, 0)

            End With
ExitHere:
        Next
    Exit Sub
e1: MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(sKey)
    End Sub

    ''' <summary>
    ''' Volume rate of change reads only the volume series. Slot 1 gets "&lt;symbol&gt;.volume"
    ''' instead of the bare symbol, and the integer stays in slot 2.
    ''' </summary>
    Public Sub VolumeRateofChangeROC()
        On Error GoTo e1
        Dim ChartForm As frmShowChart
        Dim _i As Integer
        Dim sKey As Object
        For _i = 1 To 2
            sKey = IndicatorText

            ChartForm = MDIParent.ActiveMdiChild
            Dim IndPanelId As Integer
            With ChartForm.VelriVia
                .RemoveSeries((sKey))
                IndPanelId = .AddChartPanel()
                .AddIndicatorSeries(Indicator.siVolumeRateofChangeROC, sKey, IndPanelId, False)
                .IndPropStr(sKey, 1) = (ChartForm.sSymbol & ".volume")
                .IndPropInt(sKey, 2) = INDParaInt1
                .SeriesColor(sKey) = ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(497, sKey) = False
                'draw a 0 line
                Call DrawHorizontalLine(sKey, 0, True)
            End With
ExitHere:
        Next
    Exit Sub
e1: MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(sKey)
    End Sub

    ''' <summary>
    ''' Swing index in a new panel, with a zero reference line.
    ''' </summary>
    Public Sub SwingIndex()
        On Error GoTo e1
        Dim ChartForm As frmShowChart
        Dim _i As Integer
        Dim sKey As Object
        For _i = 1 To 2
            sKey = IndicatorText

            ChartForm = MDIParent.ActiveMdiChild
            Dim IndPanelId As Integer
            With ChartForm.VelriVia
                .RemoveSeries((sKey))
                IndPanelId = .AddChartPanel()
                .AddIndicatorSeries(Indicator.siSwingIndex, sKey, IndPanelId, False)
                .IndPropStr(sKey, 1) = ChartForm.sSymbol
                ' Slot 2 is set through IndPropDbl, so INDParaInt1 is widened to a Double. For
                ' example, 3 is stored as 3.0.
                .IndPropDbl(sKey, 2) = INDParaInt1
                .SeriesColor(sKey) = ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(497, sKey) = False

                'draw a 0 line
                Call DrawHorizontalLine(sKey, 0, True)
            End With
ExitHere:
        Next
    Exit Sub
e1: MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(sKey)
    End Sub

    ''' <summary>
    ''' Accumulation swing index takes the same inputs as SwingIndex, including the Double in slot
    ''' 2, but draws no reference line.
    ''' </summary>
    Public Sub AccumulationSwingIndex()
        On Error GoTo e1
        Dim ChartForm As frmShowChart
        Dim _i As Integer
        Dim sKey As Object
        For _i = 1 To 2
            sKey = IndicatorText

            ChartForm = MDIParent.ActiveMdiChild
            Dim IndPanelId As Integer
            With ChartForm.VelriVia
                .RemoveSeries((sKey))
                IndPanelId = .AddChartPanel()
                .AddIndicatorSeries(Indicator.siAccumulationSwingIndex, sKey, IndPanelId, False)
                .IndPropStr(sKey, 1) = ChartForm.sSymbol
                ' As in SwingIndex, the integer setting is passed as a Double through IndPropDbl.
                .IndPropDbl(sKey, 2) = INDParaInt1
                .SeriesColor(sKey) = ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(497, sKey) = False
            End With
ExitHere:
        Next
    Exit Sub
e1: MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(sKey)
    End Sub
End Module
