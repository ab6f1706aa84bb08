' Maps an indicator name to the panel that holds its series in the active chart window. It does
' this by asking the chart control on the active frmShowChart child of MDIParent to look up the
' panel by series name. Names are tested in a fixed order. First come prefix checks: some pass the
' caller's full name and others pass a fixed family name. Then comes an exact-match list of
' single-series indicator names. The result is 0 when no chart window is active or when no test
' matches.
Imports System.Drawing.Printing
Imports System.Net.WebClient
Imports System.Exception
Imports System.Runtime.Serialization.Formatters.Binary
Partial Module Module1

    ''' <summary>
    ''' Returns the chart control's lookup result, converted to Integer. Precondition: the active
    ''' MDI child must be a frmShowChart or absent, because it is assigned straight to a
    ''' frmShowChart variable.
    ''' </summary>
    Function IndicatorPanelNumber(ByVal INDName As String) As Integer
        Dim ChildFrmPanel As frmShowChart
        ChildFrmPanel = MDIParent.ActiveMdiChild
        ' Returning Nothing from an Integer function yields 0, the same value the function gives
        ' when no name below matches.
        If ChildFrmPanel Is Nothing Then
            Return Nothing
        End If
        With ChildFrmPanel.VelriVia
            Dim indObject As Object
            ' The name is held as Object so that some branches can hand the lookup the caller's
            ' exact string, while the family branches pass a fixed literal instead.
            indObject = INDName
            ' Mid(INDName, 1, Len(prefix)) = prefix is a starts-with test: a shorter name yields a
            ' shorter string and fails. Linear Regression and MA- series keep their full name, so
            ' 'MA-20' is looked up as 'MA-20', not as 'MA-'.
            If Mid(INDName, 1, Len("Linear Regression")) = "Linear Regression" Then
                Return .GetPanelBySeriesName(indObject)
            End If
            If Mid(INDName, 1, Len("MA-")) = "MA-" Then
                Return .GetPanelBySeriesName(indObject)
            End If
            ' Aroon matches only when the name is exactly five characters long. So 'Aroon
            ' Oscillator' skips this branch and reaches its own case in the Select below.
            If Len(INDName) = Len("Aroon") Then
                If Mid(INDName, 1, Len("Aroon")) = "Aroon" Then
                    Return .GetPanelBySeriesName("Aroon")
                End If
            End If
            ' Each family prefix maps every variant to one base name. For example, 'Bollinger
            ' Bands (20)' starts with the 15-character prefix 'Bollinger Bands', so it is looked
            ' up as 'Bollinger Bands'.
            If Mid(INDName, 1, Len("Bollinger Bands")) = "Bollinger Bands" Then
                Return .GetPanelBySeriesName("Bollinger Bands")
            End If
            If Mid(INDName, 1, Len("Directional Movement System")) = "Directional Movement System" Then
                Return .GetPanelBySeriesName("Directional Movement System")
            End If
            If Mid(INDName, 1, Len("Fractal Chaos Bands")) = "Fractal Chaos Bands" Then
                Return .GetPanelBySeriesName("Fractal Chaos Bands")
            End If
            If Mid(INDName, 1, Len("High Low Bands")) = "High Low Bands" Then
                Return .GetPanelBySeriesName("High Low Bands")
            End If
            ' The exact-length guard keeps plain 'MACD' apart from 'MACD Histogram'. Without it,
            ' 'MACD Histogram' would pass a four-character prefix test and be sent to the MACD
            ' panel.
            If Len(INDName) = Len("MACD") Then
                If Mid(INDName, 1, Len("MACD")) = "MACD" Then
                    Return .GetPanelBySeriesName("MACD")
                End If
            End If
            If Mid(INDName, 1, Len("MACD Histogram")) = "MACD Histogram" Then
                Return .GetPanelBySeriesName("MACD Histogram")
            End If
            If Mid(INDName, 1, Len("Moving Average Envelope")) = "Moving Average Envelope" Then
                Return .GetPanelBySeriesName("Moving Average Envelope")
            End If
            If Mid(INDName, 1, Len("Price Oscillator")) = "Price Oscillator" Then
                Return .GetPanelBySeriesName("Price Oscillator")
            End If
            If Mid(INDName, 1, Len("Prime Numbers Bands")) = "Prime Numbers Bands" Then
                Return .GetPanelBySeriesName("Prime Numbers Bands")
            End If
            If Mid(INDName, 1, Len("Stochastic Momentum Index")) = "Stochastic Momentum Index" Then
                Return .GetPanelBySeriesName("Stochastic Momentum Index")
            End If
            If Mid(INDName, 1, Len("Stochastic Oscillator")) = "Stochastic Oscillator" Then
                Return .GetPanelBySeriesName("Stochastic Oscillator")
            End If
            ' Single-series indicators must match the whole name exactly, and each case passes the
            ' caller's string unchanged. Any name with extra characters falls through every case.
            Select Case INDName
                Case "Accumulation Swing Index"
                    Return .GetPanelBySeriesName(indObject)
                Case "Aroon Oscillator"
                    Return .GetPanelBySeriesName(indObject)
                Case "Average True Range"
                    Return .GetPanelBySeriesName(indObject)
                Case "Chaikin Money Flow"
                    Return .GetPanelBySeriesName(indObject)
                Case "Chaikin Volatility Oscillator"
                    Return .GetPanelBySeriesName(indObject)
                Case "Chande Momentum Oscillator"
                    Return .GetPanelBySeriesName(indObject)
                Case "Commodity Channel Index"
                    Return .GetPanelBySeriesName(indObject)
                Case "Comparative Relative Strength"
                    Return .GetPanelBySeriesName(indObject)
                Case "Detrended Price Oscillator"
                    Return .GetPanelBySeriesName(indObject)
                Case "Ease of Movement"
                    Return .GetPanelBySeriesName(indObject)
                Case "Fractal Chaos Bands"
                    Return .GetPanelBySeriesName(indObject)
                Case "High Minus Low"
                    Return .GetPanelBySeriesName(indObject)
                Case "Historical Volatility Index"
                    Return .GetPanelBySeriesName(indObject)
                Case "Mass Index"
                    Return .GetPanelBySeriesName(indObject)
                Case "Median Price"
                    Return .GetPanelBySeriesName(indObject)
                Case "Momentum Oscillator"
                    Return .GetPanelBySeriesName(indObject)
                Case "Money Flow Index"
                    Return .GetPanelBySeriesName(indObject)
                Case "Negative Volume Index"
                    Return .GetPanelBySeriesName(indObject)
                Case "On Balance Volume"
                    Return .GetPanelBySeriesName(indObject)
                Case "Parabolic SAR"
                    Return .GetPanelBySeriesName(indObject)
                Case "Performance Index"
                    Return .GetPanelBySeriesName(indObject)
                Case "Positive Volume Index"
                    Return .GetPanelBySeriesName(indObject)
                Case "Price Volume Trend"
                    Return .GetPanelBySeriesName(indObject)
                Case "Price Rate of Change (ROC)"
                    Return .GetPanelBySeriesName(indObject)
                Case "Prime Numbers Oscillator"
                    Return .GetPanelBySeriesName(indObject)
                Case "Rainbow Oscillator"
                    Return .GetPanelBySeriesName(indObject)
                Case "Relative Strength Index (RSI)"
                    Return .GetPanelBySeriesName(indObject)
                Case "Standard Deviations"
                    Return .GetPanelBySeriesName(indObject)
                Case "Swing Index"
                    Return .GetPanelBySeriesName(indObject)
                Case "Trade Volume Index"
                    Return .GetPanelBySeriesName(indObject)
                Case "TRIX"
                    Return .GetPanelBySeriesName(indObject)
                Case "Typical Price"
                    Return .GetPanelBySeriesName(indObject)
                Case "Ultimate Oscillator"
                    Return .GetPanelBySeriesName(indObject)
                Case "Vertical Horizontal Filter"
                    Return .GetPanelBySeriesName(indObject)
                Case "VIDYA Moving Average"
                    Return .GetPanelBySeriesName(indObject)
                Case "Volume Oscillator"
                    Return .GetPanelBySeriesName(indObject)
                Case "Volume Rate of Change (ROC)"
                    Return .GetPanelBySeriesName(indObject)
                Case "Weighted Close"
                    Return .GetPanelBySeriesName(indObject)
                Case "Welles Wilder`s Smoothing"
                    Return .GetPanelBySeriesName(indObject)
                Case "William`s %R"
                    Return .GetPanelBySeriesName(indObject)
                Case "William`s Accumulation/Distribution"
                    Return .GetPanelBySeriesName(indObject)
            End Select
            ' Reached only when nothing matched. After yielding to pending UI messages, the
            ' function ends without a Return, so its Integer result is the default 0.
            My.Application.DoEvents()
        End With
    End Function

End Module
