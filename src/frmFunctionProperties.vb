Option Explicit On
''' <summary>
''' The Add Indicator dialog. The list holds the indicators of Module8; choosing one moves the
''' parameter controls its routine reads from frmPanelHolder's panels into the Parameters tab.
''' Apply fills IndicatorText and the INDPara/INDColour values, saves the indicator's row in the
''' active chart's indicator file (SaveIndicator) and draws it with its routine.
''' </summary>
Friend Class frmFunctionProperties
    Inherits System.Windows.Forms.Form

    Private Holder As frmPanelHolder
    ''' <summary>The controls of frmPanelHolder's panels by name, wherever they are parented now.</summary>
    Private ReadOnly Parts As New Dictionary(Of String, Control)

    ''' <summary>
    ''' The routine that draws the indicator and its parameters, in the order LoadIndicaor reads
    ''' them back from the indicator file: each is a frmPanelHolder control and the value the routine
    ''' reads it from. Nothing for a name that is not an indicator of the list.
    ''' </summary>
    Private Function Parameters(ByVal Name As String, ByRef Routine As Action) As String
        ' Each indicator's spec is a comma-separated list of items of the form "controlName Slot".
        ' The item's position gives its index in cmdApply's Para array, and its slot picks the
        ' INDPara field it is written to. For example, BollingerBands makes five items, so Para(0)
        ' is the nPeriods_2 value and goes to INDParaInt1. Para(4) is the cmbLocation_2 text and
        ' goes to INDParaStr3. Routine is set only when a name matches.
        Select Case Name
            Case IND_AccumulationSwingIndex : Routine = AddressOf AccumulationSwingIndex : Return "nPeriods_1 Int1"
            Case IND_Aroon : Routine = AddressOf Aroon : Return "nPeriods_1 Int1"
            Case IND_AroonIndexAndOscillator : Routine = AddressOf AroonIndexandOscillator : Return "nPeriods_1 Int1"
            Case IND_AverageTrueRange : Routine = AddressOf AverageTrueRange : Return "nPeriods_1 Int1"
            Case IND_BollingerBands : Routine = AddressOf BollingerBands : Return "nPeriods_2 Int1,cmbSource_2 Str1,cmbMethod_2 Str2,nSTDDEVShift_2 Int2,cmbLocation_2 Str3"
            Case IND_ChaikinMoneyFlow : Routine = AddressOf ChaikinMoneyFlow : Return "nPeriods_1 Int1"
            Case IND_ChaikinVolatilityOscillator : Routine = AddressOf ChaikinVolatilityOscillator : Return "nCycle1_3 Int1,cmbMethod_3 Str1,nCycle2_3 Int2"
            Case IND_ChandeMomentumOscillator : Routine = AddressOf ChandeMomentumOscillator : Return "nPeriods_2 Int1,cmbSource_2 Str1"
            Case IND_CommodityChannelIndex : Routine = AddressOf CommodityChannelIndex : Return "nPeriods_1 Int1"
            Case IND_ComparativeRelativeStrength : Routine = AddressOf ComparativeRelativeStrength : Return "cmbSource_1 Str1,cmbSource2_1 Str2"
            Case IND_DetrendedPriceOscillator : Routine = AddressOf DetrendedPriceOscillator : Return "nPeriods_2 Int1,cmbSource_2 Str1,cmbMethod_2 Str2"
            Case IND_DirectionalMovementSystem : Routine = AddressOf DirectionalMovementSystem : Return "nPeriods_1 Int1"
            Case IND_EaseOfMovement : Routine = AddressOf EaseofMovement : Return "nPeriods_2 Int1,cmbMethod_2 Str1"
            Case IND_FractalChaosBands : Routine = AddressOf FractalChaosBands : Return "nPeriods_2 Int1,cmbLocation_2 Str1"
            Case IND_FractalChaosOscillator : Routine = AddressOf FractalChaosOscillator : Return "nPeriods_1 Int1"
            Case IND_HighLowBands : Routine = AddressOf HighLowBands : Return "nPeriods_2 Int1,cmbLocation_2 Str1"
            ' An empty spec means an indicator with no parameters. The tab then shows Panel4, and
            ' Apply saves six empty fields.
            Case IND_HighMinusLow : Routine = AddressOf HighMinusLow : Return ""
            Case IND_HistoricalVolatilityIndex : Routine = AddressOf HistoricalVolatilityIndex : Return "nPeriods_2 Int1,cmbSource_2 Str1,nSTDDEVShift_2 Int2,nBarHistory_2 Int3"
            Case IND_LinearRegression : Routine = AddressOf OLinearRegression : Return "nPeriods_2 Int1,cmbSource_2 Str1,cmbLinear_2 Str2"
            Case IND_MACD : Routine = AddressOf MACD : Return "nCycle1_3 Int1,nCycle2_3 Int2,nCycle3_3 Int3"
            Case IND_MACDHistogram : Routine = AddressOf MACDHistogram : Return "nCycle1_3 Int1,nCycle2_3 Int2,nCycle3_3 Int3"
            Case IND_MassIndex : Routine = AddressOf MassIndex : Return "nPeriods_1 Int1"
            Case IND_MedianPrice : Routine = AddressOf MedianPrice : Return "cmbLocation_2 Str1"
            Case IND_MomentumOscillator : Routine = AddressOf MomentumOscillator : Return "nPeriods_2 Int1,cmbSource_2 Str1"
            Case IND_MoneyFlowIndex : Routine = AddressOf MoneyFlowIndex : Return "nPeriods_1 Int1"
            Case IND_MovingAverage : Routine = AddressOf OMovingAverage : Return "nPeriods_2 Int1,cmbSource_2 Str1,cmbLocation_2 Str2,cmbMethod_2 Str3"
            Case IND_MovingAverageEnvelope : Routine = AddressOf MovingAverageEnvelope : Return "nPeriods_2 Int1,cmbSource_2 Str1,cmbMethod_2 Str2,nSTDDEVShift_2 Int2,cmbLocation_2 Str3"
            Case IND_NegativeVolumeIndex : Routine = AddressOf NegativeVolumeIndex : Return "cmbSource_2 Str1"
            Case IND_OnBalanceVolume : Routine = AddressOf OnBalanceVolume : Return "cmbSource_2 Str1"
            ' Position and slot number are independent. Here cmbLocation_3 is the third item, so
            ' it fills Para(2) even though its slot is Str2.
            Case IND_ParabolicSAR : Routine = AddressOf ParabolicSAR : Return "nMinAF_1 Dbl1,nMaxAF_1 Dbl2,cmbLocation_3 Str2"
            Case IND_PerformanceIndex : Routine = AddressOf PerformanceIndex : Return "cmbSource_2 Str1"
            Case IND_PositiveVolumeIndex : Routine = AddressOf PositiveVolumeIndex : Return "cmbSource_2 Str1"
            Case IND_PriceAndVolumeTrend : Routine = AddressOf PriceandVolumeTrend : Return "cmbSource_2 Str1"
            Case IND_PriceOscillator : Routine = AddressOf PriceOscillator : Return "cmbSource_1 Str1,nSortTerm_1 Int1,nLongTerm_1 Int2,cmbMethod_3 Str2"
            Case IND_PriceRateOfChangeROC : Routine = AddressOf PriceRateofChangeROC : Return "nPeriods_2 Int1,cmbSource_2 Str1"
            Case IND_PrimeNumbersBands : Routine = AddressOf PrimeNumbersBands : Return "cmbLocation_2 Str1"
            Case IND_PrimeNumbersOscillator : Routine = AddressOf PrimeNumbersOscillator : Return "cmbSource_2 Str1"
            ' The item order is the file order, not the slot order. For this indicator, Para(0)
            ' and Para(1) are the two combo texts and Para(2) is the period count.
            Case IND_RainbowOscillator : Routine = AddressOf RainbowOscillator : Return "cmbSource_2 Str1,cmbMethod_2 Str2,nPeriods_2 Int1"
            Case IND_RelativeStrengthIndexRSI : Routine = AddressOf RelativeStrengthIndexRSI : Return "nPeriods_2 Int1,cmbSource_2 Str1"
            Case IND_StandardDeviations : Routine = AddressOf StandardDeviations : Return "nPeriods_2 Int1,cmbSource_2 Str1,cmbMethod_2 Str2,nSTDDEVShift_2 Int2"
            ' This is the longest spec, with six items, so it fills every field of the row. A
            ' seventh item would fall outside cmdApply's Para array.
            Case IND_StochasticMomentumIndex : Routine = AddressOf StochasticMomentumIndex : Return "nKPeriods_5 Int1,nKSmoothing_5 Int2,nKDBLSmoothing_5 Int3,nDPeriods_5 Int4,cmbMethod_5 Str1,cmbDMethod_5 Str2"
            Case IND_StochasticOscillator : Routine = AddressOf StochasticOscillator : Return "nKPeriods_5 Int1,nKSmoothing_5 Int2,nDPeriods_5 Int3,cmbDMethod_5 Str1"
            Case IND_SwingIndex : Routine = AddressOf SwingIndex : Return "nPeriods_1 Int1"
            Case IND_TradeVolumeIndex : Routine = AddressOf TradeVolumeIndex : Return "cmbSource_1 Str1,nMinAF_1 Dbl1"
            Case IND_TRIX : Routine = AddressOf TRIX : Return "nPeriods_2 Int1,cmbSource_2 Str1"
            Case IND_TypicalPrice : Routine = AddressOf TypicalPrice : Return "cmbLocation_2 Str1"
            Case IND_UltimateOscillator : Routine = AddressOf UltimateOscillator : Return "nCycle1_3 Int1,nCycle2_3 Int2,nCycle3_3 Int3"
            Case IND_VerticalHorizontalFilter : Routine = AddressOf VerticalHorizontalFilter : Return "nPeriods_2 Int1,cmbSource_2 Str1"
            Case IND_VIDYAMovingAverage : Routine = AddressOf VIDYAMovingAverage : Return "nPeriods_2 Int1,cmbSource_2 Str1,nR2Scale_2 Dbl1,cmbLocation_2 Str2"
            Case IND_VolumeOscillator : Routine = AddressOf VolumeOscillator : Return "nSortTerm_1 Int1,nLongTerm_1 Int2,cmbPointPercent_1 Str1"
            Case IND_VolumeRateOfChangeROC : Routine = AddressOf VolumeRateofChangeROC : Return "nPeriods_1 Int1"
            Case IND_WeightedClose : Routine = AddressOf WeightedClose : Return "cmbLocation_2 Str1"
            Case IND_WellesWildersSmoothing : Routine = AddressOf WellesWildersSmoothing : Return "nPeriods_2 Int1,cmbSource_2 Str1,cmbLocation_2 Str2"
            Case IND_WilliamsR : Routine = AddressOf WilliamsR : Return "nPeriods_1 Int1"
            Case IND_WilliamsAccumulationDistribution : Routine = AddressOf WilliamsAccumulationDistribution : Return ""
        End Select
        ' Only Nothing marks a name with no routine. VB's "=" treats Nothing and "" alike, so Load
        ' tests IsNot Nothing to tell the two apart.
        Return Nothing
    End Function

    ''' <summary>
    ''' Load creates Holder before anything reads Parts. Selecting the first list item at the end
    ''' then fills the tab.
    ''' </summary>
    Private Sub frmFunctionProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Owner = My.Forms.MDIParent
        BackColor = FormBackColorAsPerTheme
        ' This frmPanelHolder is never shown. Its panels' controls are moved into tbParameters
        ' when needed.
        Holder = New frmPanelHolder
        For Each Panel As Control In Holder.Controls
            For Each c As Control In Panel.Controls
                ' Assignment rather than Add, so a name repeated on another panel would replace
                ' the earlier control. Every lookup depends on control names being unique across
                ' the panels.
                Parts(c.Name) = c
                ' Every choice starts filled; a price source starts at Close.
                If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).SelectedIndex = -1 Then
                    CType(c, ComboBox).SelectedIndex = If(c.Name.StartsWith("cmbSource_"), 3, 0)
                End If
            Next
        Next
        ' Panel4 is positioned once here. It is parented into the tab whenever the chosen
        ' indicator has no parameters.
        Holder.Panel4.Location = New Point(0, 0)
        ' Sorted is set before the items are added, so index 0 below is the first indicator
        ' alphabetically.
        ListBox1.Sorted = True
        ' The list is every indicator text of Module8 that has a routine here (the sub-line names
        ' such as "Aroon Up" have none).
        For Each Field As Reflection.FieldInfo In GetType(Module8).GetFields()
            ' GetFields returns the module's public shared fields, including constants, so
            ' GetValue(Nothing) reads each value. Passing Nothing for the ByRef Routine hands
            ' Parameters a temporary that is then discarded.
            If Field.Name.StartsWith("IND_") AndAlso Parameters(CStr(Field.GetValue(Nothing)), Nothing) IsNot Nothing Then
                ListBox1.Items.Add(Field.GetValue(Nothing))
            End If
        Next
        ' Setting the index raises SelectedIndexChanged, which fills the Parameters tab for the
        ' first indicator.
        ListBox1.SelectedIndex = 0
    End Sub

    ''' <summary>Shows the chosen indicator's parameters, one row each, or "No Parameter Required".</summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' This guards against a selection change arriving before Load has created Holder and
        ' filled Parts.
        If Holder Is Nothing Then Exit Sub
        ' Clear only unparents the previous rows. Those controls stay in Parts for reuse and are
        ' disposed in FormClosed.
        tbParameters.Controls.Clear()
        Dim Spec As String = Parameters(ListBox1.Text, Nothing)
        ' The list only holds indicators with a spec, so this test only ever meets the empty spec.
        If Spec = "" Then
            tbParameters.Controls.Add(Holder.Panel4)
            Exit Sub
        End If
        Dim Row As Integer = 0
        For Each Item As String In Spec.Split(","c)
            ' The part before the space is the control name. A name missing from Parts would throw
            ' KeyNotFoundException.
            Dim Value As Control = Parts(Item.Split(" "c)(0))
            ' The caption is the label of the same name: nPeriods_2 has lblPeriods_2.
            Dim Caption As Control = Parts("lbl" & Mid(Value.Name, If(TypeOf Value Is ComboBox, 4, 2)))
            ' Rows are 30 pixels apart, and each value sits 3 pixels above its caption. The third
            ' row (Row = 2) puts the caption at y 80 and the value at y 77.
            Caption.Location = New Point(14, 20 + Row * 30)
            Value.Location = New Point(178, 17 + Row * 30)
            ' Both controls are made visible each time, whatever state they had on their holder
            ' panel.
            Caption.Visible = True
            Value.Visible = True
            ' Adding a control to the tab removes it from its previous parent, whether that was a
            ' holder panel or this tab.
            tbParameters.Controls.Add(Caption)
            tbParameters.Controls.Add(Value)
            Row += 1
        Next
    End Sub

    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        ' ActiveMdiChild is Nothing when no child window is open. In that case Apply does nothing.
        Dim Chart As frmShowChart = CType(My.Forms.MDIParent.ActiveMdiChild, frmShowChart)
        If Chart Is Nothing OrElse ListBox1.SelectedIndex = -1 Then Exit Sub
        Dim Routine As Action = Nothing
        Dim Spec As String = Parameters(ListBox1.Text, Routine)
        ' The six parameter fields of the indicator file's row, in LoadIndicaor's order.
        Dim Para() As String = {"", "", "", "", "", ""}
        ' The reset runs before the parameter fields are written, so it cannot overwrite the
        ' values read below.
        ResetAllINDPara()
        IndicatorText = ListBox1.Text
        If Spec <> "" Then
            Dim i As Integer = 0
            For Each Item As String In Spec.Split(","c)
                Dim Value As Control = Parts(Item.Split(" "c)(0))
                ' A NumericUpDown gives its Decimal value as text, and every other control gives
                ' its Text. The same string goes to both the file row and the INDPara field.
                Para(i) = If(TypeOf Value Is NumericUpDown, CStr(CType(Value, NumericUpDown).Value), Value.Text)
                ' The slot after the space decides which global the routine will read. For
                ' example, "Dbl1" parses the string with CDbl into INDParaDbl1.
                Select Case Item.Split(" "c)(1)
                    Case "Int1" : INDParaInt1 = CInt(Para(i))
                    Case "Int2" : INDParaInt2 = CInt(Para(i))
                    Case "Int3" : INDParaInt3 = CInt(Para(i))
                    Case "Int4" : INDParaInt4 = CInt(Para(i))
                    Case "Dbl1" : INDParaDbl1 = CDbl(Para(i))
                    Case "Dbl2" : INDParaDbl2 = CDbl(Para(i))
                    Case "Str1" : INDParaStr1 = Para(i)
                    Case "Str2" : INDParaStr2 = Para(i)
                    Case "Str3" : INDParaStr3 = Para(i)
                End Select
                i += 1
            Next
        End If
        ' The three series colours are fixed. They are saved below as OLE colour integers in text
        ' form.
        INDColour1 = Color.Blue
        INDColour2 = Color.Red
        INDColour3 = Color.Green
        ' A moving average and a linear regression are kept under the series name their routine
        ' gives them, the names LoadIndicaor and RemoveIndicaor know them by.
        If IndicatorText = IND_MovingAverage Then IndicatorText = "MA-" & INDParaStr3 & " (" & INDParaStr1 & "-" & INDParaInt1 & ")"
        ' The cmbLinear_2 text is appended after a space.
        If IndicatorText = IND_LinearRegression Then IndicatorText = IndicatorText & " " & INDParaStr2
        ' The row goes in first (replacing one of the same name): a routine that fails removes
        ' its series and this row again through RemoveIndicaor.
        SaveIndicator(IndicatorText, Para(0), Para(1), Para(2), Para(3), Para(4), Para(5), CStr(ColorTranslator.ToOle(INDColour1)), CStr(ColorTranslator.ToOle(INDColour2)), CStr(ColorTranslator.ToOle(INDColour3)))
        ' The routine draws from the INDPara and INDColour values and the IndicatorText set above.
        ' The list only offers names whose Parameters call set Routine, so it is never Nothing
        ' here.
        Routine()
        ' The data window labels are reset, then the chart refills them so the new series shows
        ' up.
        frmDataWindow.ResetAllLabels()
        Chart.UpdateDataInWindow()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closing raises FormClosed, which disposes the borrowed controls.
        Me.Close()
    End Sub

    Private Sub frmFunctionProperties_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Holder is Nothing only if Load never ran, and then there is nothing to dispose.
        If Holder Is Nothing Then Exit Sub
        ' The controls are disposed through Parts because the ones moved into the tab are no
        ' longer children of Holder. Holder.Dispose alone would not reach them.
        For Each c As Control In Parts.Values
            c.Dispose()
        Next
        ' This releases the hidden form along with its panels, including Panel4 when it is not in
        ' the tab.
        Holder.Dispose()
    End Sub
End Class
