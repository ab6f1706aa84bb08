' Adds technical indicators to the chart control (VelriVia) on the active MDI child form, with one
' public procedure per indicator, all following one pattern. Each procedure builds a series name,
' removes any series already under that name, picks or creates a panel, adds the library
' indicator, and fills its numbered properties from the shared globals INDParaStr1 to INDParaStr3,
' INDParaInt1, INDParaInt2 and INDColour1 before refreshing the chart. IndicatorText and those
' globals must be set before a procedure is called, because each procedure reads them as they
' stand. Every procedure runs its body twice, and on any error it shows the message and passes the
' current series name to RemoveIndicaor.
Option Strict Off
Option Explicit On
Module Module3
#Region "Momentum"

    ''' <summary>
    ''' Adds a Chande momentum series in its own new panel, with a reference line at 0. The price
    ''' field comes from INDParaStr1 and property 2 comes from INDParaInt1.
    ''' </summary>
    Public Sub ChandeMomentumOscillator()
        Dim FrmTmp As frmShowChart
        'Add indicator to current chart
        On Error GoTo GenericErrorHandler
        ' Held as Object and converted with CStr at each use. It keeps the last name built, so the
        ' error handler can pass it on.
        Dim tmpStr As Object
        Dim I As Integer
        'Two windows
        For I = 1 To 2
            ' IndicatorText is read again on each pass, so both passes use the same name unless
            ' that global changes in between.
            tmpStr = IndicatorText
            ' With Option Strict Off, the active child is narrowed to frmShowChart implicitly. A
            ' child of another type raises a cast error. With no active child, FrmTmp is Nothing
            ' and the With line fails. Both cases go to the handler.
            FrmTmp = MDIParent.ActiveMdiChild
            With FrmTmp.VelriVia
                'Remove if exists to avoid error
                .RemoveSeries(CStr(tmpStr))
                ' Refreshes the chart after the removal and before a panel is made. On the second
                ' pass, the removal takes away the series the first pass just added, so only one
                ' series under this name is left afterwards.
                .Update()
                '-------------------------------------------------------------------
                Dim PanelID As Integer
                'add chart panel
                PanelID = .AddChartPanel()
                ' The property numbers below belong to this indicator series: 1 takes the source
                ' series name and 2 takes INDParaInt1. The False argument goes to the control
                ' unchanged.
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.CHANDEMOMENTUM, CStr(tmpStr), PanelID, False)
                ' Only the four exact values Open, High, Low and Close set property 1, each to the
                ' form's symbol plus that field. For example, symbol ABC with Close gives
                ' ABC.Close. Any other value leaves property 1 as the control set it.
                Select Case INDParaStr1
                    Case "Open"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Close"
                End Select
                .IndPropInt(CStr(tmpStr), 2) = INDParaInt1
                ' ColorTranslator.ToOle turns the .NET Color into the integer OLE colour form that
                ' the COM control takes.
                .SeriesColor(CStr(tmpStr)) = ColorTranslator.ToOle(INDColour1)
                ' Marks the series as not selectable on the chart.
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr)) = False
                'draw lines
                DrawHorizontalLine(CStr(tmpStr), 0, True)
                ' A second refresh, so the new settings and the reference line are drawn.
                .Update()
            End With
        Next I
        ' Reached only when both passes finish, so the handler below is skipped.
        Exit Sub

GenericErrorHandler:
        ' An error in either pass lands here. The message box shows the error text, and the
        ' remaining pass is not run.
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        ' tmpStr still holds the name from the failing pass, so the cleanup is given that series
        ' name.
        RemoveIndicaor(CStr(tmpStr))
    End Sub

    ''' <summary>
    ''' Same steps as ChandeMomentumOscillator, but it adds the rate-of-change indicator in a new
    ''' panel with a zero reference line.
    ''' </summary>
    Public Sub PriceRateofChangeROC()
        Dim FrmTmp As frmShowChart
        'Add indicator to current chart
        On Error GoTo GenericErrorHandler
        Dim tmpStr As Object
        Dim I As Integer
        'Two windows
        For I = 1 To 2
            tmpStr = IndicatorText
            FrmTmp = MDIParent.ActiveMdiChild
            With FrmTmp.VelriVia
                'Remove if exists to avoid error
                .RemoveSeries(CStr(tmpStr))
                .Update()
                '-------------------------------------------------------------------
                Dim PanelID As Integer
                'add chart panel
                PanelID = .AddChartPanel()
                ' Property 1 below takes the source field and property 2 takes INDParaInt1, the
                ' same layout as the other single-series oscillators.
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.RATEOFCHANGE, CStr(tmpStr), PanelID, False)
                Select Case INDParaStr1
                    Case "Open"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Close"
                End Select
                .IndPropInt(CStr(tmpStr), 2) = INDParaInt1
                .SeriesColor(CStr(tmpStr)) = ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr)) = False
                'draw lines
                DrawHorizontalLine(CStr(tmpStr), 0, True)
                ' Refresh after all settings and the zero line are applied.
                .Update()
            End With
        Next I
        Exit Sub

GenericErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(CStr(tmpStr))
    End Sub

    ''' <summary>
    ''' Adds the relative strength series in a new panel, with reference lines at 30 and 70 and a
    ''' fixed scale from 0 to 100.
    ''' </summary>
    Public Sub RelativeStrengthIndexRSI()
        Dim FrmTmp As frmShowChart
        'Add indicator to current chart
        On Error GoTo GenericErrorHandler
        Dim tmpStr As Object
        Dim I As Integer
        'Two windows
        For I = 1 To 2
            tmpStr = IndicatorText
            FrmTmp = MDIParent.ActiveMdiChild
            With FrmTmp.VelriVia
                'Remove if exists to avoid error
                .RemoveSeries(CStr(tmpStr))
                .Update()
                '-------------------------------------------------------------------
                Dim PanelID As Integer
                'add chart panel
                PanelID = .AddChartPanel()
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.RELATIVESTRENGTHINDX, CStr(tmpStr), PanelID, False)
                Select Case INDParaStr1
                    Case "Open"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Close"
                End Select
                .IndPropInt(CStr(tmpStr), 2) = INDParaInt1
                .SeriesColor(CStr(tmpStr)) = ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr)) = False
                'draw lines
                DrawHorizontalLine(CStr(tmpStr), 30, True)
                ' Together with the line at 30, this marks the two levels drawn on this panel.
                DrawHorizontalLine(CStr(tmpStr), 70, True)
                ' Looks up the panel by series name rather than reusing PanelID. It then sets that
                ' panel's scale with 100 and 0 as bounds, so the 30 and 70 lines keep a fixed
                ' height whatever the series values are.
                .SetYScale(.GetPanelBySeriesName(CStr(tmpStr)), 100, 0)
                .Update()
            End With
        Next I
        Exit Sub

GenericErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(CStr(tmpStr))
    End Sub

    ''' <summary>
    ''' Adds the TRIX series in a new panel with a zero reference line, using the same property
    ''' layout as the other oscillators.
    ''' </summary>
    Public Sub TRIX()
        Dim FrmTmp As frmShowChart
        'Add indicator to current chart
        On Error GoTo GenericErrorHandler
        Dim tmpStr As Object
        Dim I As Integer
        'Two windows
        For I = 1 To 2
            tmpStr = IndicatorText
            FrmTmp = MDIParent.ActiveMdiChild
            With FrmTmp.VelriVia
                'Remove if exists to avoid error
                .RemoveSeries(CStr(tmpStr))
                .Update()
                '-------------------------------------------------------------------
                Dim PanelID As Integer
                'add chart panel
                PanelID = .AddChartPanel()
                ' The library enum member has the same name as this procedure. Everything after
                ' this call matches PriceRateofChangeROC.
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.TRIX, CStr(tmpStr), PanelID, False)
                Select Case INDParaStr1
                    Case "Open"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Close"
                End Select
                ' INDParaInt1 goes into property 2, as in every single-series procedure here.
                .IndPropInt(CStr(tmpStr), 2) = INDParaInt1
                .SeriesColor(CStr(tmpStr)) = ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr)) = False
                'draw lines
                DrawHorizontalLine(CStr(tmpStr), 0, True)
                .Update()
            End With
        Next I
        Exit Sub

GenericErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(CStr(tmpStr))
    End Sub

    ''' <summary>
    ''' Adds the vertical horizontal filter series in a new panel with a zero reference line.
    ''' </summary>
    Public Sub VerticalHorizontalFilter()
        Dim FrmTmp As frmShowChart
        'Add indicator to current chart
        On Error GoTo GenericErrorHandler
        Dim tmpStr As Object
        Dim I As Integer
        'Two windows
        For I = 1 To 2
            tmpStr = IndicatorText
            FrmTmp = MDIParent.ActiveMdiChild
            With FrmTmp.VelriVia
                'Remove if exists to avoid error
                .RemoveSeries(CStr(tmpStr))
                .Update()
                '-------------------------------------------------------------------
                Dim PanelID As Integer
                'add chart panel
                PanelID = .AddChartPanel()
                ' Property 1 takes the source field and property 2 takes INDParaInt1, as in the
                ' procedures above.
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.VERTICHORI, CStr(tmpStr), PanelID, False)
                Select Case INDParaStr1
                    Case "Open"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Close"
                End Select
                .IndPropInt(CStr(tmpStr), 2) = INDParaInt1
                .SeriesColor(CStr(tmpStr)) = ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr)) = False
                'draw lines
                DrawHorizontalLine(CStr(tmpStr), 0, True)
                .Update()
            End With
        Next I
        Exit Sub

GenericErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(CStr(tmpStr))
    End Sub

#End Region
#Region "Moving Averages"
    ''' <summary>
    ''' Adds one of four linear-regression series, chosen by INDParaStr2, in a new panel, with no
    ''' reference line.
    ''' </summary>
    Public Sub OLinearRegression()
        Dim FrmTmp As frmShowChart
        'Add indicator to current chart
        On Error GoTo GenericErrorHandler
        Dim tmpStr As Object
        Dim I As Integer
        'Two windows
        For I = 1 To 2
            ' If reading IndicatorText fails on the next line, the handler receives this empty
            ' name rather than a name left over from the earlier pass.
            tmpStr = ""
            ' Len of the fixed text is 17. A longer IndicatorText is used as the name unchanged.
            ' Otherwise the INDParaStr2 choice is appended: for example, Linear Regression with
            ' Slope gives Linear Regression Slope, so each choice gets its own series name.
            If IndicatorText.Length > Len("Linear Regression") Then
                tmpStr = IndicatorText
            Else
                tmpStr = IndicatorText & " " & INDParaStr2
            End If
            FrmTmp = MDIParent.ActiveMdiChild
            With FrmTmp.VelriVia
                'Remove if exists to avoid error
                .RemoveSeries(CStr(tmpStr))
                .Update()
                'add chart panel
                Dim PanelID As Integer
                PanelID = .AddChartPanel()
                '-------------------------------------------------------------------
                Select Case INDParaStr2
                    Case "Forecast"
                        .AddIndicatorSeries(STOCKCHARTXLib.Indicator.MA_LINEARREG, CStr(tmpStr), PanelID, False)
                    Case "Intercept"
                        .AddIndicatorSeries(STOCKCHARTXLib.Indicator.MA_LINEARREGINTCPT, CStr(tmpStr), PanelID, False)
                    Case "R Squared"
                        .AddIndicatorSeries(STOCKCHARTXLib.Indicator.MA_LINEARREGR2, CStr(tmpStr), PanelID, False)
                    Case "Slope"
                        .AddIndicatorSeries(STOCKCHARTXLib.Indicator.MA_LINEARREGSLOPE, CStr(tmpStr), PanelID, False)
                End Select
                Select Case INDParaStr1
                    Case "Open"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Close"
                End Select
                ' Property 2 takes INDParaInt1 whichever of the four regression series was added.
                .IndPropInt(CStr(tmpStr), 2) = INDParaInt1
                .SeriesColor(CStr(tmpStr)) = ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr)) = False
                .Update()
            End With
        Next I
        Exit Sub

GenericErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(CStr(tmpStr))
    End Sub

    ''' <summary>
    ''' Adds the momentum oscillator series in a new panel, with reference lines at 0 and 100.
    ''' </summary>
    Public Sub MomentumOscillator()
        Dim FrmTmp As frmShowChart
        'Add indicator to current chart
        On Error GoTo GenericErrorHandler
        Dim tmpStr As Object
        Dim I As Integer
        'Two windows
        For I = 1 To 2
            tmpStr = IndicatorText
            FrmTmp = MDIParent.ActiveMdiChild
            With FrmTmp.VelriVia
                'Remove if exists to avoid error
                .RemoveSeries(CStr(tmpStr))
                .Update()
                '-------------------------------------------------------------------
                Dim PanelID As Integer
                'add chart panel
                PanelID = .AddChartPanel()
                ' Property 1 below is the source field and property 2 is INDParaInt1.
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.MOMENTUMOSCL, CStr(tmpStr), PanelID, False)
                Select Case INDParaStr1
                    Case "Open"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Close"
                End Select
                .IndPropInt(CStr(tmpStr), 2) = INDParaInt1
                .SeriesColor(CStr(tmpStr)) = ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr)) = False
                'draw lines
                DrawHorizontalLine(CStr(tmpStr), 0, True)
                ' Unlike RelativeStrengthIndexRSI, this procedure does not pin the panel's scale,
                ' so both lines sit wherever the panel's own scale places them.
                DrawHorizontalLine(CStr(tmpStr), 100, True)
                .Update()
            End With
        Next I
        Exit Sub

GenericErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(CStr(tmpStr))
    End Sub
    ''' <summary>
    ''' Adds a moving average of the type named in INDParaStr3, either over the price panel or in a
    ''' new panel.
    ''' </summary>
    Public Sub OMovingAverage()
        Dim FrmTmp As frmShowChart
        'Add indicator to current chart
        On Error GoTo GenericErrorHandler
        Dim tmpStr As Object
        Dim I As Integer
        'Two windows
        For I = 1 To 2
            ' The name carries the type, source field and INDParaInt1. For example, Simple, Close
            ' and 20 give MA-Simple (Close-20). The removal below therefore replaces only an
            ' average with the same three settings, and averages with other settings stay on the
            ' chart.
            tmpStr = "MA-" & INDParaStr3 & " (" & INDParaStr1 & "-" & INDParaInt1 & ")"
            FrmTmp = MDIParent.ActiveMdiChild
            With FrmTmp.VelriVia
                'Remove if exists to avoid error
                .RemoveSeries(CStr(tmpStr))
                .Update()
                '-------------------------------------------------------------------
                Dim PanelID As Integer
                'add chart panel
                If INDParaStr2 = "Main Panel" Then
                    PanelID = .GetPanelBySeriesName(CStr(FrmTmp.sSymbol & ".close"))
                Else
                    PanelID = .AddChartPanel()
                End If
                ' Six type names map to library enum members. An unmatched name adds no series.
                Select Case INDParaStr3
                    Case "Simple"
                        .AddIndicatorSeries(STOCKCHARTXLib.Indicator.MA_SIMPLE, CStr(tmpStr), PanelID, False)
                    Case "Exponential"
                        .AddIndicatorSeries(STOCKCHARTXLib.Indicator.MA_EXPONENTIAL, CStr(tmpStr), PanelID, False)
                    Case "Weighted"
                        .AddIndicatorSeries(STOCKCHARTXLib.Indicator.MA_WEIGHTED, CStr(tmpStr), PanelID, False)
                    Case "Time Series"
                        .AddIndicatorSeries(STOCKCHARTXLib.Indicator.MA_TIMESERIES, CStr(tmpStr), PanelID, False)
                    Case "Triangular"
                        .AddIndicatorSeries(STOCKCHARTXLib.Indicator.MA_TRIANGULAR, CStr(tmpStr), PanelID, False)
                    Case "Variable"
                        .AddIndicatorSeries(STOCKCHARTXLib.Indicator.MA_VARIABLE, CStr(tmpStr), PanelID, False)
                End Select
                Select Case INDParaStr1
                    Case "Open"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Close"
                End Select
                ' Property 2 takes INDParaInt1, the same value that appears in the series name.
                .IndPropInt(CStr(tmpStr), 2) = INDParaInt1
                .SeriesColor(CStr(tmpStr)) = ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr)) = False
                ' Only one series is named here, so there are no TOP or BOTTOM settings.
                .Update()
            End With
        Next I
        Exit Sub

GenericErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(CStr(tmpStr))
    End Sub

    ''' <summary>
    ''' Adds the library OSCILLATOR indicator in a new panel. Property 3 is set to an integer code
    ''' for the average type named in INDParaStr2.
    ''' </summary>
    Public Sub DetrendedPriceOscillator()
        Dim FrmTmp As frmShowChart
        'Add indicator to current chart
        On Error GoTo GenericErrorHandler
        Dim tmpStr As Object
        Dim I As Integer
        'Two windows
        For I = 1 To 2
            tmpStr = IndicatorText
            FrmTmp = MDIParent.ActiveMdiChild
            With FrmTmp.VelriVia
                'Remove if exists to avoid error
                .RemoveSeries(CStr(tmpStr))
                .Update()
                '-------------------------------------------------------------------
                Dim PanelID As Integer
                'add chart panel
                PanelID = .AddChartPanel()
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.OSCILLATOR, CStr(tmpStr), PanelID, False)
                Select Case INDParaStr1
                    Case "Open"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Close"
                End Select
                .IndPropInt(CStr(tmpStr), 2) = INDParaInt1
                ' The code table is Simple 0, Exponential 1, Time Series 2, Triangular 3, Variable
                ' 4 and Weighted 7. The same table is repeated in BollingerBands,
                ' StandardDeviations and MovingAverageEnvelope, so a change has to be made in all
                ' four. An unmatched name leaves property 3 unset by this code.
                Select Case INDParaStr2
                    Case "Simple"
                        .IndPropInt(CStr(tmpStr), 3) = 0
                    Case "Exponential"
                        .IndPropInt(CStr(tmpStr), 3) = 1
                    Case "Time Series"
                        .IndPropInt(CStr(tmpStr), 3) = 2
                    Case "Triangular"
                        .IndPropInt(CStr(tmpStr), 3) = 3
                    Case "Variable"
                        .IndPropInt(CStr(tmpStr), 3) = 4
                    Case "Weighted"
                        .IndPropInt(CStr(tmpStr), 3) = 7
                End Select
                .SeriesColor(CStr(tmpStr)) = ColorTranslator.ToOle(INDColour1)
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr)) = False
                'draw lines
                DrawHorizontalLine(CStr(tmpStr), 0, True)
                ' Refresh after the type code, colour and zero line are applied.
                .Update()
            End With
        Next I
        Exit Sub

GenericErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(CStr(tmpStr))
    End Sub

    ''' <summary>
    ''' Adds a band indicator with one AddIndicatorSeries call. Settings are then applied to three
    ''' names: the base name, and that name with TOP and BOTTOM appended.
    ''' </summary>
    Public Sub BollingerBands()
        Dim FrmTmp As frmShowChart
        'Add indicator to current chart
        On Error GoTo GenericErrorHandler
        Dim tmpStr As Object
        Dim I As Integer
        'Two windows
        For I = 1 To 2
            tmpStr = IndicatorText
            FrmTmp = MDIParent.ActiveMdiChild
            With FrmTmp.VelriVia
                'Remove if exists to avoid error
                .RemoveSeries(CStr(tmpStr))
                ' The TOP and BOTTOM names are removed too, so a rerun leaves no bands from an
                ' earlier run under this name.
                .RemoveSeries(CStr(tmpStr & " TOP"))
                .RemoveSeries(CStr(tmpStr & " BOTTOM"))
                .Update()
                '-------------------------------------------------------------------
                Dim PanelID As Integer
                'add chart panel
                If INDParaStr3 = "Main Panel" Then
                    PanelID = .GetPanelBySeriesName(CStr(FrmTmp.sSymbol & ".close"))
                Else
                    PanelID = .AddChartPanel()
                End If
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.BOLLINGERBANDS, CStr(tmpStr), PanelID, False)
                Select Case INDParaStr1
                    Case "Open"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Close"
                End Select
                ' Property 2 takes INDParaInt1, property 3 takes INDParaInt2 and property 4 takes
                ' the average-type code below.
                .IndPropInt(CStr(tmpStr), 2) = INDParaInt1
                .IndPropInt(CStr(tmpStr), 3) = INDParaInt2
                Select Case INDParaStr2
                    Case "Simple"
                        .IndPropInt(CStr(tmpStr), 4) = 0
                    Case "Exponential"
                        .IndPropInt(CStr(tmpStr), 4) = 1
                    Case "Time Series"
                        .IndPropInt(CStr(tmpStr), 4) = 2
                    Case "Triangular"
                        .IndPropInt(CStr(tmpStr), 4) = 3
                    Case "Variable"
                        .IndPropInt(CStr(tmpStr), 4) = 4
                    Case "Weighted"
                        .IndPropInt(CStr(tmpStr), 4) = 7
                End Select
                .SeriesColor(CStr(tmpStr)) = ColorTranslator.ToOle(INDColour1)
                ' The colour and selectable settings on the TOP and BOTTOM names depend on those
                ' series existing once the indicator is added, because only the base series is
                ' added here.
                .SeriesColor(CStr(tmpStr & " TOP")) = ColorTranslator.ToOle(INDColour1)
                .SeriesColor(CStr(tmpStr & " BOTTOM")) = ColorTranslator.ToOle(INDColour1)

                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr)) = False
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr & " TOP")) = False
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr & " BOTTOM")) = False

                ' One refresh after all three names are configured.
                .Update()
            End With
        Next I
        Exit Sub

GenericErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(CStr(tmpStr))
    End Sub

    ''' <summary>
    ''' Adds a standard-deviation series, always in a new panel. It uses the same property layout as
    ''' BollingerBands: 2 from INDParaInt1, 3 from INDParaInt2 and 4 the average-type code.
    ''' </summary>
    Public Sub StandardDeviations()
        Dim FrmTmp As frmShowChart
        'Add indicator to current chart
        On Error GoTo GenericErrorHandler
        Dim tmpStr As Object
        Dim I As Integer
        'Two windows
        For I = 1 To 2
            tmpStr = IndicatorText
            FrmTmp = MDIParent.ActiveMdiChild
            With FrmTmp.VelriVia
                'Remove if exists to avoid error
                .RemoveSeries(CStr(tmpStr))
                .Update()
                '-------------------------------------------------------------------
                Dim PanelID As Integer
                'add chart panel
                PanelID = .AddChartPanel()
                ' Only this one AddIndicatorSeries call is made. The settings that follow cover
                ' the base name and the TOP and BOTTOM names.
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.STDDEV, CStr(tmpStr), PanelID, False)
                Select Case INDParaStr1
                    Case "Open"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Close"
                End Select
                .IndPropInt(CStr(tmpStr), 2) = INDParaInt1
                .IndPropInt(CStr(tmpStr), 3) = INDParaInt2
                ' Same average-type code table as DetrendedPriceOscillator, written into property
                ' 4 here.
                Select Case INDParaStr2
                    Case "Simple"
                        .IndPropInt(CStr(tmpStr), 4) = 0
                    Case "Exponential"
                        .IndPropInt(CStr(tmpStr), 4) = 1
                    Case "Time Series"
                        .IndPropInt(CStr(tmpStr), 4) = 2
                    Case "Triangular"
                        .IndPropInt(CStr(tmpStr), 4) = 3
                    Case "Variable"
                        .IndPropInt(CStr(tmpStr), 4) = 4
                    Case "Weighted"
                        .IndPropInt(CStr(tmpStr), 4) = 7
                End Select
                ' Colours are set on the base name and the TOP and BOTTOM names, all from
                ' INDColour1, matching the band procedures.
                .SeriesColor(CStr(tmpStr)) = ColorTranslator.ToOle(INDColour1)
                .SeriesColor(CStr(tmpStr & " TOP")) = ColorTranslator.ToOle(INDColour1)
                .SeriesColor(CStr(tmpStr & " BOTTOM")) = ColorTranslator.ToOle(INDColour1)

                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr)) = False
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr & " TOP")) = False
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr & " BOTTOM")) = False

                .Update()
            End With
        Next I
        Exit Sub

GenericErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(CStr(tmpStr))
    End Sub

    ''' <summary>
    ''' Adds an envelope around a moving average, over the price panel or in a new one as
    ''' INDParaStr3 says.
    ''' </summary>
    Public Sub MovingAverageEnvelope()
        Dim FrmTmp As frmShowChart
        'Add indicator to current chart
        On Error GoTo GenericErrorHandler
        Dim tmpStr As Object
        Dim I As Integer
        'Two windows
        For I = 1 To 2
            tmpStr = IndicatorText
            FrmTmp = MDIParent.ActiveMdiChild
            With FrmTmp.VelriVia
                'Remove if exists to avoid error
                .RemoveSeries(CStr(tmpStr))
                ' As in BollingerBands, the TOP and BOTTOM names are cleared along with the base
                ' name before re-adding.
                .RemoveSeries(CStr(tmpStr & " TOP"))
                .RemoveSeries(CStr(tmpStr & " BOTTOM"))
                .Update()
                '-------------------------------------------------------------------
                Dim PanelID As Integer
                'add chart panel
                If INDParaStr3 = "Main Panel" Then
                    PanelID = .GetPanelBySeriesName(CStr(FrmTmp.sSymbol & ".close"))
                Else
                    PanelID = .AddChartPanel()
                End If
                ' On Main Panel, the envelope is added to the panel found by the symbol's .close
                ' series name.
                .AddIndicatorSeries(STOCKCHARTXLib.Indicator.MA_ENVELOPE, CStr(tmpStr), PanelID, False)
                Select Case INDParaStr1
                    Case "Open"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(CStr(tmpStr), 1) = FrmTmp.sSymbol & ".Close"
                End Select
                ' Property 2 takes INDParaInt1 and property 3 takes the average-type code. The
                ' order differs from BollingerBands, where the code goes in property 4.
                .IndPropInt(CStr(tmpStr), 2) = INDParaInt1
                Select Case INDParaStr2
                    Case "Simple"
                        .IndPropInt(CStr(tmpStr), 3) = 0
                    Case "Exponential"
                        .IndPropInt(CStr(tmpStr), 3) = 1
                    Case "Time Series"
                        .IndPropInt(CStr(tmpStr), 3) = 2
                    Case "Triangular"
                        .IndPropInt(CStr(tmpStr), 3) = 3
                    Case "Variable"
                        .IndPropInt(CStr(tmpStr), 3) = 4
                    Case "Weighted"
                        .IndPropInt(CStr(tmpStr), 3) = 7
                End Select
                ' Property 4 is a Double here, so INDParaInt2 is widened: for example, 5 becomes
                ' 5.0. No fractional value can come through this integer global.
                .IndPropDbl(CStr(tmpStr), 4) = INDParaInt2
                .SeriesColor(CStr(tmpStr)) = ColorTranslator.ToOle(INDColour1)
                .SeriesColor(CStr(tmpStr & " TOP")) = ColorTranslator.ToOle(INDColour1)
                .SeriesColor(CStr(tmpStr & " BOTTOM")) = ColorTranslator.ToOle(INDColour1)

                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr)) = False
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr & " TOP")) = False
                .ObjectSelectable(STOCKCHARTXLib.ObjectType.OBJECT_SERIES, CStr(tmpStr & " BOTTOM")) = False

                ' One refresh after all three names are configured.
                .Update()
            End With
        Next I
        Exit Sub

GenericErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        ' As in every procedure here, only the base name is handed to the cleanup call.
        RemoveIndicaor(CStr(tmpStr))
    End Sub

#End Region

End Module
