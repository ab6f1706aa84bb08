' Reads a saved list of indicators from the active chart window's indicator file and applies each
' one to that chart. Rows are read in file order, and each comma-separated field is decrypted with
' a fixed passphrase. Each row then fills up to ten slots: a name, six parameter strings and three
' colour values. The name selects an indicator routine. That routine gets its settings from
' module-level values (IndicatorText, INDColour1 to INDColour3 and the INDPara integers, strings
' and doubles) rather than from arguments, so these must be set before each call.
Partial Module Module1

    ''' <summary>
    ''' The sub returns silently, with nothing reset, when there is no active child window or its
    ''' indicator file does not exist. Otherwise the shared parameters are reset once and every row
    ''' of the file is dispatched in order.
    ''' </summary>
    Public Sub LoadIndicaor(Optional ByVal NewFormat As Boolean = False)
        Dim lTempstring As String
        Dim lsindname As String
        Dim Count As Integer
        Dim lTempparameter1 As String
        Dim lTempparameter2 As String
        Dim lTempparameter3 As String
        Dim lTempparameter4 As String
        Dim lTempparameter5 As String
        Dim lTempparameter6 As String
        Dim lTempparameter7 As String
        Dim lTempparameter8 As String
        Dim lTempparameter9 As String

        ' A missing active child gives Nothing and the sub exits. An active child of a different
        ' form type makes CType throw InvalidCastException instead.
        Dim currentChildForm As frmShowChart = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)
        If currentChildForm Is Nothing Then Exit Sub

        'check if file Data Ready?
        If Not My.Computer.FileSystem.FileExists(currentChildForm.FileMCI2) Then
            Exit Sub
        End If

        ' Fields only decode correctly if they were encrypted through Simple3Des with this same
        ' passphrase.
        Dim crypt As New Simple3Des("147852")
        ' The reset happens once, before the loop, not per row. An indicator that assigns fewer
        ' INDPara values than an earlier row therefore sees that row's leftovers in the ones it
        ' leaves alone.
        ResetAllINDPara()

        ' These temporaries are not cleared between rows either. If a two-field row follows a
        ' ten-field row, it still carries parameters 2 to 6 and the three colour fields of the
        ' earlier row.
        lTempstring = ""
        lTempparameter1 = ""
        lTempparameter2 = ""
        lTempparameter3 = ""
        lTempparameter4 = ""
        lTempparameter5 = ""
        lTempparameter6 = ""
        lTempparameter7 = ""
        lTempparameter8 = ""
        lTempparameter9 = ""

        ' The Using block closes the file even when a conversion or an indicator routine throws
        ' partway through. The exception still leaves the sub.
        Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(currentChildForm.FileMCI2)
            parser.TextFieldType = FileIO.FieldType.Delimited
            ' By default TextFieldParser treats a double-quoted field as one field even if it
            ' contains commas, and ReadFields skips blank lines.
            parser.SetDelimiters(",")

            Dim currentRow As String()

            ' Each pass through this loop handles one row, which describes one indicator.
            Do While Not parser.EndOfData
                currentRow = parser.ReadFields

                Dim currentField As String
                ' Count restarts at 1 on every row, so position 1 is the name, positions 2 to 7
                ' are parameters 1 to 6, and positions 8 to 10 are colours. A field at position 11
                ' or later matches no case and is dropped.
                Count = 1

                For Each currentField In currentRow
                    ' Each field is decrypted on its own. The commas that split the row are
                    ' therefore plain text, and only the field contents are encrypted.
                    currentField = crypt.DecryptData(currentField)

                    ' This runs after decryption, so its result is what the name comparisons and
                    ' numeric conversions below work on.
                    currentField = AddCommaAndLF(currentField)
                    Select Case Count
                        Case 1
                            lTempstring = ""
                            lTempstring = currentField
                        Case 2
                            lTempparameter1 = ""
                            lTempparameter1 = currentField
                        Case 3
                            lTempparameter2 = ""
                            lTempparameter2 = currentField
                        Case 4
                            lTempparameter3 = ""
                            lTempparameter3 = currentField
                        Case 5
                            lTempparameter4 = ""
                            lTempparameter4 = currentField
                        Case 6
                            lTempparameter5 = ""
                            lTempparameter5 = currentField
                        Case 7
                            lTempparameter6 = ""
                            lTempparameter6 = currentField
                        Case 8
                            lTempparameter7 = ""
                            lTempparameter7 = currentField
                        Case 9
                            lTempparameter8 = ""
                            lTempparameter8 = currentField
                        Case 10
                            lTempparameter9 = ""
                            lTempparameter9 = currentField
                    End Select

                    ' The counter moves on for every field, including fields past position 10, but
                    ' those never match a case.
                    Count = Count + 1
                Next
                ' The colours are taken from fields 8 to 10 on every row, before the name is
                ' looked at. Each text value is converted to the integer OLE colour that FromOle
                ' expects, so empty or non-numeric text throws. This happens, for example, on a
                ' first row with fewer than eight fields, where the temporaries still hold empty
                ' strings.
                INDColour1 = ColorTranslator.FromOle(lTempparameter7)
                INDColour2 = ColorTranslator.FromOle(lTempparameter8)
                INDColour3 = ColorTranslator.FromOle(lTempparameter9)

                ' Pending window messages are processed between rows. The form reference and the
                ' open parser were fixed at the start, so reading continues from the same file
                ' even if another child window becomes active meanwhile.
                Application.DoEvents()
                ' The full name text is published before any dispatch, so the routines called
                ' below can read it.
                IndicatorText = lTempstring
                lsindname = ""
                ' "Linear Regression" is exactly 17 characters, so any name beginning with it
                ' matches, whatever follows. Mid returns the whole string when it is shorter than
                ' 17 characters, so a short name simply fails the comparison.
                lsindname = Mid(lTempstring, 1, 17)
                If lsindname = "Linear Regression" Then
                    INDParaInt1 = CInt(lTempparameter1)
                    INDParaStr1 = lTempparameter2
                    INDParaStr2 = lTempparameter3
                    OLinearRegression()
                End If
                lsindname = ""
                ' This prefix test is independent of the one above and of the Select below. "MACD"
                ' yields "MAC" and does not match. No Select label begins with "MA-", so a
                ' moving-average row reaches only OMovingAverage.
                lsindname = Mid(lTempstring, 1, 3)
                If lsindname = "MA-" Then
                    INDParaInt1 = CInt(lTempparameter1)
                    INDParaStr1 = lTempparameter2
                    INDParaStr2 = lTempparameter3
                    INDParaStr3 = lTempparameter4
                    OMovingAverage()
                End If
                ' Only exact names are dispatched here. A name matching no label, including the
                ' prefixed forms handled above, leaves the row with nothing more done. Some labels
                ' use a backtick, so the same name written with an apostrophe would not match.
                Select Case lTempstring
                    Case "Accumulation Swing Index"
                        ' CInt rounds fractional text to the nearest even integer, so "14.5"
                        ' becomes 14. Non-numeric or empty text throws, which ends the whole load,
                        ' not just this row.
                        INDParaInt1 = CInt(lTempparameter1)
                        AccumulationSwingIndex()
                    Case "Aroon"
                        INDParaInt1 = CInt(lTempparameter1)
                        Aroon()
                    Case "Aroon Oscillator"
                        INDParaInt1 = CInt(lTempparameter1)
                        AroonIndexandOscillator()
                    Case "Average True Range"
                        INDParaInt1 = CInt(lTempparameter1)
                        AverageTrueRange()
                    Case "Bollinger Bands"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaStr1 = lTempparameter2
                        INDParaStr2 = lTempparameter3
                        INDParaInt2 = CInt(lTempparameter4)
                        INDParaStr3 = lTempparameter5
                        BollingerBands()
                    Case "Chaikin Money Flow"
                        INDParaInt1 = CInt(lTempparameter1)
                        ChaikinMoneyFlow()
                    Case "Chaikin Volatility Oscillator"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaStr1 = lTempparameter2
                        INDParaInt2 = CInt(lTempparameter3)
                        ChaikinVolatilityOscillator()
                    Case "Chande Momentum Oscillator"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaStr1 = lTempparameter2
                        ChandeMomentumOscillator()
                    Case "Commodity Channel Index"
                        INDParaInt1 = CInt(lTempparameter1)
                        CommodityChannelIndex()
                    Case "Comparative Relative Strength"
                        ' This indicator takes two string parameters and no numeric conversion, so
                        ' it cannot fail on number format.
                        INDParaStr1 = lTempparameter1
                        INDParaStr2 = lTempparameter2
                        ' Continue Do skips just this row. Rows after this one
                        ' are still drawn.
                        If INDParaStr1 = INDParaStr2 Then Continue Do
                        ComparativeRelativeStrength()
                    Case "Detrended Price Oscillator"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaStr1 = lTempparameter2
                        INDParaStr2 = lTempparameter3
                        DetrendedPriceOscillator()
                    Case "Directional Movement System"
                        INDParaInt1 = CInt(lTempparameter1)
                        DirectionalMovementSystem()
                    Case "Ease of Movement"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaStr1 = lTempparameter2
                        EaseofMovement()
                    Case "Fractal Chaos Bands"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaStr1 = lTempparameter2
                        FractalChaosBands()
                    Case "Fractal Chaos Oscillator"
                        INDParaInt1 = CInt(lTempparameter1)
                        FractalChaosOscillator()
                    Case "High Low Bands"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaStr1 = lTempparameter2
                        HighLowBands()
                    Case "High Minus Low"
                        ' No fields beyond the name and colours are assigned for this indicator.
                        ' The INDPara values still hold whatever earlier rows in this load set.
                        HighMinusLow()
                    Case "Historical Volatility Index"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaStr1 = lTempparameter2
                        INDParaInt2 = CInt(lTempparameter3)
                        INDParaInt3 = CInt(lTempparameter4)
                        HistoricalVolatilityIndex()
                    Case "MACD"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaInt2 = CInt(lTempparameter2)
                        INDParaInt3 = CInt(lTempparameter3)
                        MACD()
                    Case "MACD Histogram"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaInt2 = CInt(lTempparameter2)
                        INDParaInt3 = CInt(lTempparameter3)
                        MACDHistogram()
                    Case "Mass Index"
                        INDParaInt1 = CInt(lTempparameter1)
                        MassIndex()
                    Case "Median Price"
                        INDParaStr1 = lTempparameter1
                        MedianPrice()
                    Case "Momentum Oscillator"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaStr1 = lTempparameter2
                        MomentumOscillator()
                    Case "Money Flow Index"
                        INDParaInt1 = CInt(lTempparameter1)
                        MoneyFlowIndex()
                    Case "Moving Average Envelope"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaStr1 = lTempparameter2
                        INDParaStr2 = lTempparameter3
                        INDParaInt2 = CInt(lTempparameter4)
                        INDParaStr3 = lTempparameter5
                        MovingAverageEnvelope()
                    Case "Negative Volume Index"
                        INDParaStr1 = lTempparameter1
                        NegativeVolumeIndex()
                    Case "On Balance Volume"
                        INDParaStr1 = lTempparameter1
                        OnBalanceVolume()
                    Case "Parabolic SAR"
                        ' CDbl parses with the current culture's number format, so text such as
                        ' "0.02" may not give 0.02 under a culture that uses a comma as the
                        ' decimal separator. INDParaStr1 is not assigned here and keeps its
                        ' earlier value.
                        INDParaDbl1 = CDbl(lTempparameter1)
                        INDParaDbl2 = CDbl(lTempparameter2)
                        INDParaStr2 = lTempparameter3
                        ParabolicSAR()
                    Case "Performance Index"
                        INDParaStr1 = lTempparameter1
                        PerformanceIndex()
                    Case "Positive Volume Index"
                        INDParaStr1 = lTempparameter1
                        PositiveVolumeIndex()
                    Case "Price Volume Trend"
                        INDParaStr1 = lTempparameter1
                        PriceandVolumeTrend()
                    Case "Price Oscillator"
                        INDParaStr1 = lTempparameter1
                        INDParaInt1 = CInt(lTempparameter2)
                        INDParaInt2 = CInt(lTempparameter3)
                        INDParaStr2 = lTempparameter4
                        PriceOscillator()
                    Case "Price Rate of Change (ROC)"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaStr1 = lTempparameter2
                        PriceRateofChangeROC()
                    Case "Prime Numbers Bands"
                        INDParaStr1 = lTempparameter1
                        PrimeNumbersBands()
                    Case "Prime Numbers Oscillator"
                        INDParaStr1 = lTempparameter1
                        PrimeNumbersOscillator()
                    Case "Rainbow Oscillator"
                        INDParaStr1 = lTempparameter1
                        INDParaStr2 = lTempparameter2
                        INDParaInt1 = CInt(lTempparameter3)
                        RainbowOscillator()
                    Case "Relative Strength Index (RSI)"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaStr1 = lTempparameter2
                        RelativeStrengthIndexRSI()
                    Case "Standard Deviations"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaStr1 = lTempparameter2
                        INDParaStr2 = lTempparameter3
                        INDParaInt2 = CInt(lTempparameter4)
                        INDParaStr3 = lTempparameter5
                        StandardDeviations()
                    Case "Stochastic Momentum Index"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaInt2 = CInt(lTempparameter2)
                        INDParaInt3 = CInt(lTempparameter3)
                        INDParaInt4 = CInt(lTempparameter4)
                        INDParaStr1 = lTempparameter5
                        INDParaStr2 = lTempparameter6
                        StochasticMomentumIndex()
                    Case "Stochastic Oscillator"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaInt2 = CInt(lTempparameter2)
                        INDParaInt3 = CInt(lTempparameter3)
                        INDParaStr1 = lTempparameter4
                        StochasticOscillator()
                    Case "Swing Index"
                        INDParaInt1 = CInt(lTempparameter1)
                        SwingIndex()
                    Case "Trade Volume Index"
                        INDParaStr1 = lTempparameter1
                        ' The order here differs from most indicators: the string comes first and
                        ' the number second.
                        INDParaDbl1 = CDbl(lTempparameter2)
                        TradeVolumeIndex()
                    Case "TRIX"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaStr1 = lTempparameter2
                        TRIX()
                    Case "Typical Price"
                        INDParaStr1 = lTempparameter1
                        TypicalPrice()
                    Case "Ultimate Oscillator"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaInt2 = CInt(lTempparameter2)
                        INDParaInt3 = CInt(lTempparameter3)
                        UltimateOscillator()
                    Case "Vertical Horizontal Filter"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaStr1 = lTempparameter2
                        VerticalHorizontalFilter()
                    Case "VIDYA Moving Average"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaStr1 = lTempparameter2
                        INDParaDbl1 = CDbl(lTempparameter3)
                        INDParaStr2 = lTempparameter4
                        ' VIDYA is the only indicator here that mixes integer, string and double
                        ' parameters, drawing on fields 2 to 5.
                        VIDYAMovingAverage()
                    Case "Volume Oscillator"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaInt2 = CInt(lTempparameter2)
                        INDParaStr1 = lTempparameter3
                        VolumeOscillator()
                    Case "Volume Rate of Change (ROC)"
                        INDParaInt1 = CInt(lTempparameter1)
                        VolumeRateofChangeROC()
                    Case "Weighted Close"
                        INDParaStr1 = lTempparameter1
                        WeightedClose()
                    Case "Welles Wilder`s Smoothing"
                        INDParaInt1 = CInt(lTempparameter1)
                        INDParaStr1 = lTempparameter2
                        INDParaStr2 = lTempparameter3
                        WellesWildersSmoothing()
                    Case "William`s %R"
                        INDParaInt1 = CInt(lTempparameter1)
                        WilliamsR()
                    Case "William`s Accumulation/Distribution"
                        ' This indicator takes no parameters, like High Minus Low. As the last
                        ' label, it is followed only by the fall-through for unmatched names,
                        ' after which the loop reads the next row.
                        WilliamsAccumulationDistribution()
                End Select
            Loop
        End Using
    End Sub

End Module
