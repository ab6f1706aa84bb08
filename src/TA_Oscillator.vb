' Computes a set of technical-analysis oscillators over the bars of a TA_Database. Each public
' function reads input fields or an OHLCV record set and returns a new TA_RecordSet whose output
' fields are sized to the database's record count. Many methods step a cursor on Data with
' setPosition, MoveNext and MovePrevious, and reset it with MoveFirst before returning; others
' index fields directly by bar number. Several results are chained from TA_MovingAverage,
' TA_Index, TA_General and TA_LinearRegression, with the smoothing picked by an integer MAType
' code from 1 to 7. Once the On Error handler is armed, failures surface as error 1105 with a
' source naming the method.
Imports System.Math
Imports System.Runtime.InteropServices
''' <summary>
''' The ProgId attribute gives COM clients a fixed name for creating this class. The class holds no
''' fields, so the only state the methods share is the cursor of the Data object passed into each
''' call.
''' </summary>
<ProgId("Oscillator_NET.Oscillator")> _
Public Class TA_Oscillator

    ''' <summary>
    ''' Parabolic SAR. Bar 1 only seeds the extremes, and values are written from bar 2.
    ''' </summary>
    Public Function ParabolicSAR(ByRef Data As TA_Database, ByRef HighPrice As TA_Field, ByRef LowPrice As TA_Field, Optional ByVal MinAF As Double = 0.02, Optional ByVal MaxAF As Double = 0.2, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        ' MA is the output field. Only bars 2 onward are written, so bar 1 keeps whatever value
        ' initialize gives it.
        Dim MA As New TA_Field
        On Error GoTo ErrorHandler
        ' An empty alias falls back to the default field name, as in every method below that takes
        ' FieldAliasName.
        If FieldAliasName = "" Then FieldAliasName = "ParabolicSAR"
        Dim iCount As Integer
        Dim iTrend As Short
        Dim AF As Double
        Dim nFirstHP As Double
        Dim nFirstLP As Double
        Dim nPrevHP As Double
        Dim nPrevLP As Double
        Dim nLP As Double
        Dim nHP As Double
        Dim nPrevAF As Double
        Dim nSAR As Double
        ' nRecordCount sets both the output size and the last bar of the loop.
        Dim nRecordCount As Integer = Data.getRecordCount
        MA.initialize(nRecordCount, FieldAliasName)
        Dim tempRS As TA_RecordSet
        Dim lBar As Double
        Dim i As Integer = 2
        ' The cursor starts at bar 2 and moves forward with MoveNext once per pass, in step with
        ' iCount. Values are read and written by iCount, not by the cursor.
        Data.setPosition(i)
        nFirstHP = HighPrice.getValue(1)
        nFirstLP = LowPrice.getValue(1)
        ' The starting trend compares the rise in high from bar 1 to bar 2 with the rise in low.
        ' If the low rose more, the trend starts down with SAR at the bar-1 high; otherwise it
        ' starts up with SAR at the bar-1 low. Example: highs 10 to 11 (+1) and lows 9 to 9.5
        ' (+0.5) give 1 < 0.5 false, so the trend starts up with SAR 9.
        If (HighPrice.getValue(2) - HighPrice.getValue(1)) < (LowPrice.getValue(2) - LowPrice.getValue(1)) Then
            nSAR = nFirstHP
            iTrend = -1
        Else
            nSAR = nFirstLP
            iTrend = 1
        End If

        ' AF is the factor applied on the current bar, while nPrevAF is the factor being built for
        ' later bars. The copy at the end of each pass means that an acceleration earned on a new
        ' extreme takes effect one bar later.
        AF = MinAF
        lBar = nSAR
        nHP = nFirstHP
        nLP = nFirstLP
        ' nPrevHP and nPrevLP hold the extremes as of the previous bar. The SAR step uses them, so
        ' a new extreme set on this bar only moves the SAR from the next bar onward.
        nPrevHP = nHP
        nPrevLP = nLP
        nPrevAF = MinAF

        For iCount = i To nRecordCount
            ' In an up trend only the highest high is tracked, and each new high bumps the factor
            ' by MinAF up to MaxAF.
            If iTrend = 1 Then
                If HighPrice.getValue(iCount) > nHP Then
                    nHP = HighPrice.getValue(iCount)
                    ' The factor grows while it is below MaxAF, and the last step is capped at
                    ' MaxAF when MinAF does not divide MaxAF evenly.
                    If nPrevAF < MaxAF Then
                        nPrevAF = Min(nPrevAF + MinAF, MaxAF)
                    End If
                End If
                ' The SAR moves toward the previous bar's extreme by the fraction AF of the gap.
                ' Example: SAR 100, AF 0.02 and extreme high 110 give 100 + 0.02 × 10 = 100.2.
                lBar = nSAR + AF * (nPrevHP - nSAR)
                ' A low below the new SAR flips the trend to down. The SAR jumps to the previous
                ' extreme high, the factor resets to MinAF, and this bar's low becomes the new
                ' extreme low.
                If LowPrice.getValue(iCount) < lBar Then
                    iTrend = -1
                    nPrevAF = MinAF
                    lBar = nPrevHP
                    ' nHP is cleared because a down trend never reads it; it is set again from the
                    ' bar's high when the trend flips back up.
                    nHP = 0
                    nLP = LowPrice.getValue(iCount)
                End If
            ElseIf iTrend = -1 Then
                If LowPrice.getValue(iCount) < nLP Then
                    nLP = LowPrice.getValue(iCount)
                    If nPrevAF < MaxAF Then
                        nPrevAF = Min(nPrevAF + MinAF, MaxAF)
                    End If
                End If
                ' Example: SAR 50, AF 0.04 and extreme low 45 give 50 + 0.04 × (−5) = 49.8.
                lBar = nSAR + AF * (nPrevLP - nSAR)
                If HighPrice.getValue(iCount) > lBar Then
                    iTrend = 1
                    nPrevAF = MinAF
                    lBar = nPrevLP
                    ' nLP is cleared for the same reason nHP is cleared in the up branch.
                    nLP = 0
                    nHP = HighPrice.getValue(iCount)
                End If
            End If
            ' These four copies carry the state forward and must come after the branch. Moving
            ' them before it would let this bar's extreme and factor feed this bar's SAR.
            nPrevHP = nHP
            nPrevLP = nLP
            nSAR = lBar
            AF = nPrevAF
            ' The stored value is lBar, which is either the stepped SAR or, on a reversal, the
            ' previous extreme.
            MA.setValue(iCount, lBar)
            Data.MoveNext()
            Application.DoEvents()
        Next
        ' The cursor is returned to bar 1 so the caller finds Data where most methods here leave
        ' it.
        Data.MoveFirst()
        tempRS = New TA_RecordSet
        tempRS.addField(MA)
        ' Return leaves before the ErrorHandler label, so the handler only runs when a runtime
        ' error jumps to it.
        Return tempRS
' Any runtime error in the body lands here and is raised again as error 1105. The error's original
' number and text are not carried into the new error.
ErrorHandler:
        Err.Raise(1105, "Oscillator.ParabolicSAR.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Sums the up moves and the down moves of Source over the last Periods bar-to-bar changes and
    ''' reports 100 × (gains − losses) / (gains + losses). The result runs from +100 for straight
    ''' rises to −100 for straight falls. Example: changes +2, −1 and +3 give 100 × (5 − 1) / 6 ≈
    ''' 66.67.
    ''' </summary>
    Public Function ChandeMomentumOscillator(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim Output As New TA_Field
        Dim i, j, nRecordCount As Integer
        Dim oRecordSet As New TA_RecordSet
        Dim NGAIN, NLOSS, NCMO, PCP, CCP As Double
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "CMO"
        nRecordCount = Data.getRecordCount
        Output.initialize(nRecordCount, FieldAliasName)
        Data.MoveFirst()
        ' Each pass places the cursor at j − Periods, reads the changes ending at bars j−Periods
        ' through j−1, and stores the result at bar j−1. Example: with Periods 3 and j 5 it reads
        ' changes 1→2, 2→3 and 3→4 and writes bar 4. The first output bar is therefore Periods+1
        ' and the last is nRecordCount.
        For j = Periods + 2 To nRecordCount + 1
            Data.setPosition(j - Periods)
            NGAIN = 0
            NLOSS = 0
            For i = 1 To Periods
                ' Stepping back reads the previous value and stepping forward reads the current
                ' one. The MoveNext at the end of the pass then leaves the cursor one bar further
                ' on for the next pair.
                Data.MovePrevious()
                PCP = Source.getValue(Data.getPosition)
                Data.MoveNext()
                CCP = Source.getValue(Data.getPosition)
                ' A change of exactly zero adds to neither sum, so flat bars only shrink the
                ' window's total movement.
                If CCP > PCP Then
                    NGAIN = NGAIN + (CCP - PCP)
                ElseIf CCP < PCP Then
                    NLOSS = NLOSS + (PCP - CCP)
                End If
                Data.MoveNext()
            Next i
            ' After the inner loop the cursor sits one past the window; stepping back puts it on
            ' bar j−1, where the result belongs.
            Data.MovePrevious()
            NCMO = (100 * (NGAIN - NLOSS)) / (NGAIN + NLOSS)
            Output.setValue(Data.getPosition, NCMO)
            Data.MoveNext()
            Application.DoEvents()
        Next j
        Data.MoveFirst()
        oRecordSet.addField(Output)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.CMO.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Expresses Source as a percentage of its value Periods bars earlier, centred on 100: 100 +
    ''' (now − then) / then × 100. Example: 110 now and 100 then give 110, and 90 now gives 90.
    ''' </summary>
    Public Function Momentum(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim Output As New TA_Field
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "Momentum"
        Dim i, nRecordCount As Integer
        Dim BackPrice As Double
        nRecordCount = Data.getRecordCount
        Output.initialize(nRecordCount, FieldAliasName)
        Dim oRecordSet As TA_RecordSet
        ' The first output bar is Periods+2. Bars before it are never written.
        Data.setPosition(Periods + 2)
        For i = Periods + 2 To nRecordCount
            ' The cursor jumps back Periods bars to read the older value, then returns to the same
            ' bar. The MoveNext below is therefore the only net movement per pass.
            Data.setPosition(Data.getPosition - Periods)
            BackPrice = Source.getValue(Data.getPosition)
            Data.setPosition(Data.getPosition + Periods)
            BackPrice = 100 + (Source.getValue(Data.getPosition) - BackPrice) / BackPrice * 100
            ' The result is stored at the cursor bar, which matches i because the cursor started
            ' at Periods+2 and advances once per pass.
            Output.setValue(Data.getPosition(), BackPrice)
            Data.MoveNext()
            Application.DoEvents()
        Next
        Data.MoveFirst()
        oRecordSet = New TA_RecordSet
        oRecordSet.addField(Output)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.Momentum.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Runs ExponentialMovingAverage three times in a chain, each pass smoothing the field produced
    ''' by the pass before. It then reports the one-bar percentage change of the triple-smoothed
    ''' series.
    ''' </summary>
    Public Function TRIX(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim TEMA, TRI As TA_Field
        Dim MA As New TA_MovingAverage
        TEMA = New TA_Field
        TRI = New TA_Field
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "TRIX"
        Dim i, nRecordCount As Integer
        Dim RL As Double
        Dim oRecordSet As TA_RecordSet
        ' The aliases EMA1, EMA2 and EMA3 let each stage find the previous stage's field by name
        ' with getField.
        Dim tempRS As TA_RecordSet = MA.ExponentialMovingAverage(Data, Source, Periods, "EMA1")
        tempRS = MA.ExponentialMovingAverage(Data, tempRS.getField("EMA1"), Periods, "EMA2")
        tempRS = MA.ExponentialMovingAverage(Data, tempRS.getField("EMA2"), Periods, "EMA3")
        TEMA = tempRS.getField("EMA3")
        nRecordCount = Data.getRecordCount
        TRI.initialize(nRecordCount, FieldAliasName)
        i = 2
        Data.setPosition(i)
        ' The loop starts at bar 2 because each value needs the smoothed value of the bar before
        ' it.
        For i = 2 To nRecordCount
            ' The cursor steps back to read the prior smoothed value and forward again to read and
            ' write the current bar; the MoveNext at the end of the pass advances to the next bar.
            Data.MovePrevious()
            RL = TEMA.getValue(Data.getPosition())
            Data.MoveNext()
            ' A prior value of exactly 0 is skipped and that bar's slot is left unwritten, which
            ' avoids a division by zero. Example: 50 then 50.5 gives ((50.5 − 50) / 50) × 100 = 1.
            If RL <> 0 Then
                RL = ((TEMA.getValue(Data.getPosition) - RL) / RL) * 100
                TRI.setValue(Data.getPosition, RL)
            End If
            Data.MoveNext()
            Application.DoEvents()
        Next
        Data.MoveFirst()
        oRecordSet = New TA_RecordSet
        oRecordSet.addField(TRI)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.TRIX.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Combines three windows of buying pressure divided by true range, weighted 4:2:1 for Cycle1,
    ''' Cycle2 and Cycle3, and scales the result to a 0 to 100 range. Buying pressure on a bar is
    ''' the close minus the lower of the low and the prior close. True range is the greatest of high
    ''' − low, high − prior close and prior close − low.
    ''' </summary>
    Public Function UltimateOscillator(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, ByVal Cycle1 As Integer, ByVal Cycle2 As Integer, ByVal Cycle3 As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim Output As New TA_Field
        Dim i, j As Integer
        Dim nRecordCount As Integer
        Dim k As Integer
        Dim BP, TR, BP21, BP22, BP23 As Double
        Dim TR21, TR22, TR23, LF As Double
        Dim REF_LOW As Double
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "UltimateOscillator"
        nRecordCount = Data.getRecordCount
        Output.initialize(nRecordCount, FieldAliasName)
        ' k is the longest of the three cycles. Starting at k+2 makes the oldest prior close read
        ' by the longest window fall on bar 1.
        k = Cycle1
        If Cycle2 > k Then k = Cycle2
        If Cycle3 > k Then k = Cycle3
        Dim oRecordSet As TA_RecordSet
        Data.setPosition(k + 2)
        ' The loop runs to nRecordCount+1 because each pass writes at bar i−1, so the last output
        ' lands on the final bar.
        For i = k + 2 To nRecordCount + 1
            BP21 = 0
            BP22 = 0
            BP23 = 0
            TR21 = 0
            TR22 = 0
            TR23 = 0
            ' Each window covers bars i−Cycle through i−1, so the three sums share their last bar
            ' and differ only in how far back they reach. Example: cycles 7, 14 and 28 with i 30
            ' give windows 23–29, 16–29 and 2–29.
            Data.setPosition(i - Cycle1)
            For j = 1 To Cycle1
                ' REF_LOW is the lower of this bar's low and the prior close, so a gap down from
                ' the prior close counts toward the floor.
                If OHLCV.getField("Low").getValue(Data.getPosition) < OHLCV.getField("Close").getValue(Data.getPosition() - 1) Then REF_LOW = OHLCV.getField("Low").getValue(Data.getPosition()) Else REF_LOW = OHLCV.getField("Close").getValue(Data.getPosition() - 1)
                BP = OHLCV.getField("Close").getValue(Data.getPosition()) - REF_LOW
                TR = OHLCV.getField("High").getValue(Data.getPosition()) - OHLCV.getField("Low").getValue(Data.getPosition())
                ' These two tests widen TR to the larger gap between the high or low and the prior
                ' close when that gap exceeds the bar's own high − low.
                If TR < OHLCV.getField("High").getValue(Data.getPosition()) - OHLCV.getField("Close").getValue(Data.getPosition() - 1) Then
                    TR = OHLCV.getField("High").getValue(Data.getPosition()) - OHLCV.getField("Close").getValue(Data.getPosition() - 1)
                End If
                If TR < OHLCV.getField("Close").getValue(Data.getPosition() - 1) - OHLCV.getField("Low").getValue(Data.getPosition()) Then
                    TR = OHLCV.getField("Close").getValue(Data.getPosition() - 1) - OHLCV.getField("Low").getValue(Data.getPosition())
                End If
                BP21 = BP21 + BP
                TR21 = TR21 + TR
                ' Each inner loop leaves the cursor at i, which is why the next window finds its
                ' start by subtracting its cycle from the current position.
                Data.MoveNext()
            Next j
            Data.setPosition(Data.getPosition() - Cycle2)
            For j = 1 To Cycle2
                If OHLCV.getField("Low").getValue(Data.getPosition) < OHLCV.getField("Close").getValue(Data.getPosition() - 1) Then REF_LOW = OHLCV.getField("Low").getValue(Data.getPosition()) Else REF_LOW = OHLCV.getField("Close").getValue(Data.getPosition() - 1)
                BP = OHLCV.getField("Close").getValue(Data.getPosition()) - REF_LOW
                TR = OHLCV.getField("High").getValue(Data.getPosition()) - OHLCV.getField("Low").getValue(Data.getPosition())
                If TR < OHLCV.getField("High").getValue(Data.getPosition()) - OHLCV.getField("Close").getValue(Data.getPosition() - 1) Then
                    TR = OHLCV.getField("High").getValue(Data.getPosition()) - OHLCV.getField("Close").getValue(Data.getPosition() - 1)
                End If
                If TR < OHLCV.getField("Close").getValue(Data.getPosition() - 1) - OHLCV.getField("Low").getValue(Data.getPosition()) Then
                    TR = OHLCV.getField("Close").getValue(Data.getPosition() - 1) - OHLCV.getField("Low").getValue(Data.getPosition())
                End If
                BP22 = BP22 + BP
                TR22 = TR22 + TR
                Data.MoveNext()
            Next j
            Data.setPosition(Data.getPosition() - Cycle3)
            For j = 1 To Cycle3
                If OHLCV.getField("Low").getValue(Data.getPosition) < OHLCV.getField("Close").getValue(Data.getPosition() - 1) Then REF_LOW = OHLCV.getField("Low").getValue(Data.getPosition()) Else REF_LOW = OHLCV.getField("Close").getValue(Data.getPosition() - 1)
                BP = OHLCV.getField("Close").getValue(Data.getPosition()) - REF_LOW
                TR = OHLCV.getField("High").getValue(Data.getPosition()) - OHLCV.getField("Low").getValue(Data.getPosition())
                If TR < OHLCV.getField("High").getValue(Data.getPosition()) - OHLCV.getField("Close").getValue(Data.getPosition() - 1) Then
                    TR = OHLCV.getField("High").getValue(Data.getPosition()) - OHLCV.getField("Close").getValue(Data.getPosition() - 1)
                End If
                If TR < OHLCV.getField("Close").getValue(Data.getPosition() - 1) - OHLCV.getField("Low").getValue(Data.getPosition()) Then
                    TR = OHLCV.getField("Close").getValue(Data.getPosition() - 1) - OHLCV.getField("Low").getValue(Data.getPosition())
                End If
                BP23 = BP23 + BP
                TR23 = TR23 + TR
                Data.MoveNext()
            Next j
            ' After the third window the cursor is at i; stepping back puts it on i−1, the bar
            ' whose windows were just summed.
            Data.MovePrevious()
            ' Example: ratios 0.6, 0.5 and 0.4 give (4 × 0.6 + 2 × 0.5 + 0.4) / 7 × 100 = 3.8 / 7
            ' × 100 ≈ 54.29.
            LF = (4 * (BP21 / TR21) + 2 * (BP22 / TR22) + (BP23 / TR23)) / 7 * 100
            Output.setValue(Data.getPosition, LF)
            Data.MoveNext()
            Application.DoEvents()
        Next i
        Data.MoveFirst()
        oRecordSet = New TA_RecordSet
        oRecordSet.addField(Output)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.UltimateOscillator.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Divides the range of Source over a Periods window (highest minus lowest) by the sum of
    ''' absolute bar-to-bar changes. Values near 1 mean movement in one direction, and small values
    ''' mean back-and-forth movement. Example: with Periods 3 and values 10, 12, 11, 14 on bars 1–4,
    ''' the window 2–4 has range 3 and changes 2 + 1 + 3 = 6, giving 0.5 at bar 4.
    ''' </summary>
    Public Function VerticalHorizontalFilter(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim Output As New TA_Field
        Dim HCP, LCP As Double
        Dim i, j, nRecordCount As Integer
        Dim oRecordSet As New TA_RecordSet
        Dim CCPLow As Double
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "VerticalHorizontalFilter"
        nRecordCount = Data.getRecordCount
        Output.initialize(nRecordCount, FieldAliasName)
        Data.setPosition(Periods + 2)
        For j = Periods + 2 To nRecordCount + 1
            ' Both passes over the window start at bar j−Periods and end at j−1, where the result
            ' is stored.
            Data.setPosition(j - Periods)
            HCP = Source.getValue(Data.getPosition)
            LCP = Source.getValue(Data.getPosition)
            For i = 1 To Periods
                ' A value updates at most one extreme. That is enough because both extremes start
                ' at the window's first value, so a new low can never also exceed the high.
                If (Source.getValue(Data.getPosition) < LCP) Then LCP = Source.getValue(Data.getPosition) Else If (Source.getValue(Data.getPosition) > HCP) Then HCP = Source.getValue(Data.getPosition)
                Data.MoveNext()
            Next i
            CCPLow = 0
            ' The cursor is rewound to the window start for the second pass, which sums the
            ' changes.
            Data.setPosition(j - Periods)
            For i = 1 To Periods
                ' The change for the window's first bar reaches back to bar j−Periods−1, one bar
                ' before the values used for the range.
                CCPLow = CCPLow + Abs(Source.getValue(Data.getPosition) - Source.getValue(Data.getPosition - 1))
                Data.MoveNext()
            Next i
            Data.MovePrevious()
            Output.setValue(Data.getPosition, (Abs(HCP - LCP)) / CCPLow)
            Data.MoveNext()
            Application.DoEvents()
        Next j
        Data.MoveFirst()
        oRecordSet.addField(Output)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.VerticalHorizontalFilter.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Places the close within the highest high and lowest low of the last Periods bars, scaled
    ''' from 0 at the high to −100 at the low. Example: high 20, low 10 and close 12 give ((20 − 12)
    ''' / 10) × −100 = −80.
    ''' </summary>
    Public Function WilliamsPctR(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim Output As New TA_Field
        Dim HH, LL As Double
        Dim i, k, nRecordCount As Integer
        Dim oRecordSet As New TA_RecordSet
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "WilliamsPctR"
        nRecordCount = Data.getRecordCount
        Output.initialize(nRecordCount, FieldAliasName)
        Data.setPosition(Periods + 2)
        For k = Periods + 2 To nRecordCount + 1
            ' HH starts at 0, so only highs above 0 can set it. LL starts from the window's first
            ' low.
            HH = 0
            ' The window is bars k−Periods through k−1. The MovePrevious after the loop lands on
            ' k−1, which takes both the close and the result.
            Data.setPosition(k - Periods)
            LL = OHLCV.getField("Low").getValue(Data.getPosition)
            For i = 1 To Periods
                If OHLCV.getField("High").getValue(Data.getPosition) > HH Then HH = OHLCV.getField("High").getValue(Data.getPosition)
                If OHLCV.getField("Low").getValue(Data.getPosition) < LL Then LL = OHLCV.getField("Low").getValue(Data.getPosition)
                Data.MoveNext()
            Next i
            Data.MovePrevious()
            Output.setValue(Data.getPosition, ((HH - OHLCV.getField("Close").getValue(Data.getPosition)) / (HH - LL)) * -100)
            Data.MoveNext()
            Application.DoEvents()
        Next k
        Data.MoveFirst()
        oRecordSet.addField(Output)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.WilliamsPctR.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Keeps a running total from bar 2. On an up close each bar adds close − true low, on a down
    ''' close it adds close − true high, and an unchanged close adds 0. The true high and true low
    ''' stretch the bar's high and low to the prior close.
    ''' </summary>
    Public Function WilliamsAccumulationDistribution(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim Output As New TA_Field
        Dim i, nRecordCount As Integer
        Dim TRH, TRL, AD As Double
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "WilliamsAccumulationDistribution"
        nRecordCount = Data.getRecordCount
        Output.initialize(nRecordCount, FieldAliasName)
        Dim oRecordSet As TA_RecordSet
        Data.setPosition(2)
        For i = 2 To nRecordCount
            ' TRH is the larger of the prior close and the high, and TRL is the smaller of the
            ' prior close and the low. Example: prior close 10 with high 12 and low 9.5. A close
            ' of 11 adds 11 − 9.5 = 1.5, and a close of 9.8 adds 9.8 − 12 = −2.2.
            TRH = OHLCV.getField("Close").getValue(Data.getPosition() - 1)
            If OHLCV.getField("High").getValue(Data.getPosition()) > TRH Then TRH = OHLCV.getField("High").getValue(Data.getPosition())
            TRL = OHLCV.getField("Close").getValue(Data.getPosition() - 1)
            If OHLCV.getField("Low").getValue(Data.getPosition()) < TRL Then TRL = OHLCV.getField("Low").getValue(Data.getPosition())
            If OHLCV.getField("Close").getValue(Data.getPosition()) > OHLCV.getField("Close").getValue(Data.getPosition() - 1) Then
                AD = OHLCV.getField("Close").getValue(Data.getPosition()) - TRL
            ElseIf OHLCV.getField("Close").getValue(Data.getPosition()) < OHLCV.getField("Close").getValue(Data.getPosition() - 1) Then
                AD = OHLCV.getField("Close").getValue(Data.getPosition()) - TRH
            Else
                AD = 0
            End If
            ' The total builds on the output's previous bar, so bar 1 supplies the starting value
            ' from initialize. The cursor has to advance exactly one bar per pass because every
            ' read goes through getPosition.
            Output.setValue(Data.getPosition(), AD + Output.getValue(Data.getPosition() - 1))
            Data.MoveNext()
            Application.DoEvents()
        Next
        Data.MoveFirst()
        oRecordSet = New TA_RecordSet
        oRecordSet.addField(Output)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.WilliamsAccumultaionDistribution.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Compares a short and a long moving average of Volume. PointsOrPercent 1 gives the difference
    ''' in points and 2 gives it as a percent of the long average. MAType codes are 1 simple, 2
    ''' exponential, 3 time series, 4 variable, 5 triangular, 6 weighted and 7 VIDYA with 0.65. The
    ''' Cases list 5 before 4, but matching is by value, so the order does not matter.
    ''' </summary>
    Public Function VolumeOscillator(ByRef Data As TA_Database, ByRef Volume As TA_Field, ByVal ShortTerm As Integer, ByVal LongTerm As Integer, ByVal MAType As Integer, ByVal PointsOrPercent As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim Output As New TA_Field
        Dim MA As New TA_MovingAverage
        Dim oRecordSetShort, oRecordSetLong As TA_RecordSet
        Dim i, nRecordCount As Integer
        Dim VO As Double
        Dim oRecordSet As New TA_RecordSet
        oRecordSetShort = New TA_RecordSet
        oRecordSetLong = New TA_RecordSet
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "VolumeOscillator"
        nRecordCount = Data.getRecordCount
        Output.initialize(nRecordCount, FieldAliasName)
        ' An MAType outside 1 to 7 matches no Case and leaves both record sets as the empty ones
        ' created above.
        Select Case MAType
            Case 1
                oRecordSetShort = MA.SimpleMovingAverage(Data, Volume, ShortTerm, "MA1")
                oRecordSetLong = MA.SimpleMovingAverage(Data, Volume, LongTerm, "MA2")
            Case 2
                oRecordSetShort = MA.ExponentialMovingAverage(Data, Volume, ShortTerm, "MA1")
                oRecordSetLong = MA.ExponentialMovingAverage(Data, Volume, LongTerm, "MA2")
            Case 3
                oRecordSetShort = MA.TimeSeriesMovingAverage(Data, Volume, ShortTerm, "MA1")
                oRecordSetLong = MA.TimeSeriesMovingAverage(Data, Volume, LongTerm, "MA2")
            Case 5
                oRecordSetShort = MA.TriangularMovingAverage(Data, Volume, ShortTerm, "MA1")
                oRecordSetLong = MA.TriangularMovingAverage(Data, Volume, LongTerm, "MA2")
            Case 4
                oRecordSetShort = MA.VariableMovingAverage(Data, Volume, ShortTerm, "MA1")
                oRecordSetLong = MA.VariableMovingAverage(Data, Volume, LongTerm, "MA2")
            Case 6
                oRecordSetShort = MA.WeightedMovingAverage(Data, Volume, ShortTerm, "MA1")
                oRecordSetLong = MA.WeightedMovingAverage(Data, Volume, LongTerm, "MA2")
            Case 7
                oRecordSetShort = MA.VIDYA(Data, Volume, ShortTerm, 0.65, "MA1")
                oRecordSetLong = MA.VIDYA(Data, Volume, LongTerm, 0.65, "MA2")
        End Select
        ' Reads go through the cursor position while the write uses i. The two name the same bar
        ' only if the cursor is on bar 1 when the loop begins.
        For i = 1 To nRecordCount
            ' Example: short average 1200 and long average 1000 give 200 in points or 20 in
            ' percent.
            If PointsOrPercent = 1 Then
                VO = oRecordSetShort.getField("MA1").getValue(Data.getPosition) - oRecordSetLong.getField("MA2").getValue(Data.getPosition)
            ElseIf PointsOrPercent = 2 Then
                ' When the long average is 0 or less, VO is not recomputed and the previous bar's
                ' value is written again. With a PointsOrPercent other than 1 or 2, VO never
                ' changes from 0.
                If oRecordSetLong.getField("MA2").getValue(Data.getPosition) > 0 Then
                    VO = ((oRecordSetShort.getField("MA1").getValue(Data.getPosition) - oRecordSetLong.getField("MA2").getValue(Data.getPosition)) / oRecordSetLong.getField("MA2").getValue(Data.getPosition)) * 100
                End If
            End If
            Output.setValue(i, VO)
            Data.MoveNext()
            Application.DoEvents()
        Next
        Data.MoveFirst()
        oRecordSet.addField(Output)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.VolumeOscillator.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Smooths the high − low spread with the chosen moving average, then reports the percent
    ''' change of that smoothed spread over ROC bars. Example: a smoothed spread of 2 ROC bars ago
    ''' and 2.5 now gives ((2 − 2.5) / 2) × −100 = 25.
    ''' </summary>
    Public Function ChaikinVolatility(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, ByVal Periods As Integer, ByVal ROC As Integer, ByVal MAType As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim Output As New TA_Field
        Dim i, x, nRecordCount As Integer
        Dim B As Double
        Dim HL As TA_Field
        Dim tempDS As TA_RecordSet
        Dim MA As New TA_MovingAverage
        Dim ActHL2, ActHL1 As Double
        Dim oRecordSet As New TA_RecordSet
        tempDS = New TA_RecordSet
        HL = New TA_Field
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "ChaikinVolatility"
        nRecordCount = Data.getRecordCount
        Output.initialize(nRecordCount, FieldAliasName)
        HL.initialize(nRecordCount, "HL")
        Data.MoveFirst()
        ' HL is filled for every bar through the cursor from bar 1, so the moving average sees a
        ' complete series.
        For i = 1 To nRecordCount
            HL.setValue(Data.getPosition, OHLCV.getField("High").getValue(Data.getPosition) - OHLCV.getField("Low").getValue(Data.getPosition))
            Data.MoveNext()
        Next i
        Select Case MAType
            Case 1
                tempDS = MA.SimpleMovingAverage(Data, HL, Periods, "HLMA")
            Case 2
                tempDS = MA.ExponentialMovingAverage(Data, HL, Periods, "HLMA")
            Case 3
                tempDS = MA.TimeSeriesMovingAverage(Data, HL, Periods, "HLMA")
            Case 5
                tempDS = MA.TriangularMovingAverage(Data, HL, Periods, "HLMA")
            Case 4
                tempDS = MA.VariableMovingAverage(Data, HL, Periods, "HLMA")
            Case 6
                tempDS = MA.WeightedMovingAverage(Data, HL, Periods, "HLMA")
            Case 7
                tempDS = MA.VIDYA(Data, HL, Periods, 0.65, "HLMA")
        End Select
        ' Starting at ROC+1 keeps the look-back bar, ROC bars earlier, at bar 1 or later.
        i = ROC + 1
        Data.setPosition(i)
        For x = i To nRecordCount
            ActHL2 = tempDS.getField("HLMA").getValue(Data.getPosition - ROC)
            ActHL1 = tempDS.getField("HLMA").getValue(Data.getPosition)
            ' Not binds more loosely than =, so this reads as "neither value is 0". If either is
            ' 0, B keeps its previous value, or 0 on the first bars, and that value is written.
            If Not ActHL2 = 0 And Not ActHL1 = 0 Then
                B = ((ActHL2 - ActHL1) / ActHL2) * -100
            End If
            ' x and the cursor both start at ROC+1 and both advance once per pass, so writing at x
            ' and reading at the cursor refer to the same bar.
            Output.setValue(x, B)
            Data.MoveNext()
            Application.DoEvents()
        Next x
        Data.MoveFirst()
        oRecordSet.addField(Output)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.ChaikinVolitlity.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Builds raw %K as (close − lowest low) / (highest high − lowest low) × 100 over KPeriods. It
    ''' optionally slows %K with a moving average over KSlowingPeriods, then builds %D as a moving
    ''' average of %K over DPeriods. TP "%K" or "%D" keeps only that field, and any other TP returns
    ''' both.
    ''' </summary>
    Public Function StochasticOscillator(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, ByVal KPeriods As Integer, ByVal KSlowingPeriods As Integer, ByVal DPeriods As Integer, ByVal MAType As Integer, ByVal TP As String) As TA_RecordSet
        Dim TEMP As TA_RecordSet
        Dim K As TA_Field
        Dim AHCP, ALCP As Double
        Dim MA As New TA_MovingAverage
        K = New TA_Field
        Dim i, k_, nRecordCount As Integer
        Dim TEMP_Data As New TA_RecordSet
        Dim RK1 As Double
        On Error GoTo ErrorHandler
        nRecordCount = Data.getRecordCount
        K.initialize(nRecordCount, "%K")
        Data.setPosition(KPeriods + 2)
        ' Each window is bars i−KPeriods through i−1, with the result stored at i−1. Example:
        ' highest high 50, lowest low 40 and close 47 give 70.
        For i = KPeriods + 2 To nRecordCount + 1
            Data.setPosition(i - KPeriods)
            AHCP = OHLCV.getField("High").getValue(Data.getPosition)
            ALCP = OHLCV.getField("Low").getValue(Data.getPosition)
            For k_ = 1 To KPeriods
                If OHLCV.getField("High").getValue(Data.getPosition) > AHCP Then AHCP = OHLCV.getField("High").getValue(Data.getPosition)
                If OHLCV.getField("Low").getValue(Data.getPosition) < ALCP Then ALCP = OHLCV.getField("Low").getValue(Data.getPosition)
                Data.MoveNext()
            Next k_
            Data.MovePrevious()
            RK1 = ((OHLCV.getField("Close").getValue(Data.getPosition) - ALCP) / (AHCP - ALCP)) * 100
            K.setValue(Data.getPosition, RK1)
            Data.MoveNext()
        Next i
        ' With slowing of 1 or less, the raw field is added directly. Either way TEMP_Data then
        ' holds a field named "%K" for the next line to fetch.
        If KSlowingPeriods > 1 Then
            Select Case MAType
                Case 1
                    TEMP_Data = MA.SimpleMovingAverage(Data, K, KSlowingPeriods, "%K")
                Case 2
                    TEMP_Data = MA.ExponentialMovingAverage(Data, K, KSlowingPeriods, "%K")
                Case 3
                    TEMP_Data = MA.TimeSeriesMovingAverage(Data, K, KSlowingPeriods, "%K")
                Case 5
                    TEMP_Data = MA.TriangularMovingAverage(Data, K, KSlowingPeriods, "%K")
                Case 4
                    TEMP_Data = MA.VariableMovingAverage(Data, K, KSlowingPeriods, "%K")
                Case 6
                    TEMP_Data = MA.WeightedMovingAverage(Data, K, KSlowingPeriods, "%K")
                Case 7
                    TEMP_Data = MA.VIDYA(Data, K, KSlowingPeriods, 0.65, "%K")
            End Select
        Else
            TEMP_Data.addField(K)
        End If
        ' K is repointed to the possibly slowed field, so %D is always built from the %K that gets
        ' returned.
        K = TEMP_Data.getField("%K")
        Select Case MAType
            Case 1
                TEMP = MA.SimpleMovingAverage(Data, K, DPeriods, "%D")
            Case 2
                TEMP = MA.ExponentialMovingAverage(Data, K, DPeriods, "%D")
            Case 3
                TEMP = MA.TimeSeriesMovingAverage(Data, K, DPeriods, "%D")
            Case 5
                TEMP = MA.TriangularMovingAverage(Data, K, DPeriods, "%D")
            Case 4
                TEMP = MA.VariableMovingAverage(Data, K, DPeriods, "%D")
            Case 6
                TEMP = MA.WeightedMovingAverage(Data, K, DPeriods, "%D")
            Case 7
                TEMP = MA.VIDYA(Data, K, DPeriods, 0.65, "%D")
        End Select
        Data.MoveFirst()
        ' %D joins %K in TEMP_Data, and the Select below removes whichever one TP does not ask
        ' for.
        TEMP_Data.addField(TEMP.getField("%D"))
        Select Case TP
            Case "%K"
                TEMP_Data.removeField("%D")
            Case "%D"
                TEMP_Data.removeField("%K")
        End Select
        Return TEMP_Data
ErrorHandler:
        Err.Raise(1105, "Oscillator.StochasticOscillator.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Works by index, not by cursor. Computes (RSI − lowest RSI) / (highest RSI − lowest RSI) × 100
    ''' over KPeriods. Example: RSI 60 with low 40 and high 70 gives about 66.67.
    ''' </summary>
    Public Function StochasticRSI(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, ByVal RSIPeriods As Integer, ByVal KPeriods As Integer) As TA_RecordSet
        Dim RSI As TA_Field
        Dim oGeneral As TA_General
        Dim i_, i As Integer
        Dim oRecordSet As TA_RecordSet
        Dim HH As TA_RecordSet
        Dim LL As TA_RecordSet
        Dim oIndex As New TA_Index
        oGeneral = New TA_General
        RSI = New TA_Field
        oRecordSet = New TA_RecordSet
        On Error GoTo ErrorHandler
        ' RSI is taken from the close over RSIPeriods, and the lowest and highest of those RSI
        ' values over KPeriods come back as fields named "LLV" and "HHV".
        Dim tempDS As TA_RecordSet = oIndex.RelativeStrengthIndex(Data, OHLCV.getField("Close"), RSIPeriods, "RSI")
        LL = oGeneral.LLV(Data, tempDS.getField("RSI"), KPeriods, "LLV")
        HH = oGeneral.HHV(Data, tempDS.getField("RSI"), KPeriods, "HHV")
        i_ = Data.getRecordCount
        ' The output is named "StochasticRSI" and has no alias parameter.
        RSI.initialize(i_, "StochasticRSI")
        ' The loop starts at bar KPeriods and writes by index without touching the cursor, so bars
        ' before KPeriods keep their initial values.
        For i = KPeriods To i_
            Dim hh_ As Double = HH.getValue("HHV", i)
            Dim ll_ As Double = LL.getValue("LLV", i)

            ' m_ is how far the RSI sits above the window low and n_ is the window's full span;
            ' their ratio times 100 gives the position.
            Dim m_ As Double = tempDS.getValue("RSI", i) - LL.getValue("LLV", i)
            Dim n_ As Double = HH.getValue("HHV", i) - LL.getValue("LLV", i)
            ' RSI at the lowest value or a flat window stores 0 instead of dividing.
            If Not m_ = 0 And Not n_ = 0 Then
                RSI.setValue(i, (m_ / n_) * 100)
            Else
                RSI.setValue(i, 0)
            End If

        Next
        oRecordSet.addField(RSI)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.StochasticRSI.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Places the RSI of Source within its own Periods-bar low-to-high window as a fraction from 0 to 1, not
    ''' scaled by 100. Example: low 10, high 20 and value 15 give 0.5.
    ''' </summary>
    Public Function StochRSI(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "StochRSI") As TA_RecordSet
        Dim Output As TA_Field
        Dim HighestHigh As Double
        Dim LowestLow As Double
        Dim MA As TA_MovingAverage
        Dim oIndex As TA_Index
        Dim i, j, nRecordCount As Integer
        Dim Num As Double
        Dim oRecordSet As New TA_RecordSet
        MA = New TA_MovingAverage
        Output = New TA_Field
        oIndex = New TA_Index
        On Error GoTo ErrorHandler
        ' The RSI length and the window length are the same Periods value.
        Dim RSI_ As TA_RecordSet = oIndex.RelativeStrengthIndex(Data, Source, Periods, "RSI")
        Dim RSIField As TA_Field = RSI_.getField("RSI")
        nRecordCount = Data.getRecordCount
        Output.initialize(nRecordCount, FieldAliasName)
        Data.setPosition(Periods + 2)
        ' As in the other windowed methods, each window covers bars j−Periods through j−1 and the
        ' result is stored at j−1. Example: window RSI values 40, 55 and 70 with 70 last give (70
        ' − 40) / (70 − 40) = 1.
        For j = Periods + 2 To nRecordCount + 1
            Data.setPosition(j - Periods)
            HighestHigh = RSIField.getValue(Data.getPosition)
            LowestLow = RSIField.getValue(Data.getPosition)
            For i = 1 To Periods
                If RSIField.getValue(Data.getPosition) > HighestHigh Then HighestHigh = RSIField.getValue(Data.getPosition)
                If RSIField.getValue(Data.getPosition) < LowestLow Then LowestLow = RSIField.getValue(Data.getPosition)
                Data.MoveNext()
            Next
            Data.MovePrevious()
            ' The result is not multiplied by 100, unlike StochasticRSI above.
            Num = (RSIField.getValue(Data.getPosition) - LowestLow) / (HighestHigh - LowestLow)
            Output.setValue(Data.getPosition(), Num)
            Data.MoveNext()
        Next
        Data.MoveFirst()
        oRecordSet.addField(Output)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.StochRSI.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Gives the percent gap between the short-cycle and long-cycle moving averages of Source,
    ''' relative to the long one: (short − long) / long × 100. LowMA holds the LongCycle average and
    ''' HighMA the ShortCycle one. Example: short average 105 and long average 100 give 5.
    ''' </summary>
    Public Function PriceOscillator(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal LongCycle As Integer, ByVal ShortCycle As Integer, ByVal MAType As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim LowMA, HighMA As TA_RecordSet
        Dim Output As New TA_Field
        Dim MA As New TA_MovingAverage
        ' This check runs before On Error is armed, so error 1015 reaches the caller as is. Equal
        ' cycles are rejected as well.
        If LongCycle <= ShortCycle Then
            Err.Raise(1015, "PriceOscillator", "ShortCycle must be less than LongCycle")
            Exit Function
        End If
        Dim i, nRecordCount As Integer
        Dim Num As Double
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "PriceOscillator"
        nRecordCount = Data.getRecordCount
        Output.initialize(nRecordCount, FieldAliasName)
        Select Case MAType
            Case 1
                ' Both averages use the alias "MA", but they live in separate record sets, so the
                ' names do not clash.
                LowMA = MA.SimpleMovingAverage(Data, Source, LongCycle, "MA")
                HighMA = MA.SimpleMovingAverage(Data, Source, ShortCycle, "MA")
            Case 2
                LowMA = MA.ExponentialMovingAverage(Data, Source, LongCycle, "MA")
                HighMA = MA.ExponentialMovingAverage(Data, Source, ShortCycle, "MA")
            Case 3
                LowMA = MA.TimeSeriesMovingAverage(Data, Source, LongCycle, "MA")
                HighMA = MA.TimeSeriesMovingAverage(Data, Source, ShortCycle, "MA")
            Case 5
                LowMA = MA.TriangularMovingAverage(Data, Source, LongCycle, "MA")
                HighMA = MA.TriangularMovingAverage(Data, Source, ShortCycle, "MA")
            Case 4
                LowMA = MA.VariableMovingAverage(Data, Source, LongCycle, "MA")
                HighMA = MA.VariableMovingAverage(Data, Source, ShortCycle, "MA")
            Case 6
                LowMA = MA.WeightedMovingAverage(Data, Source, LongCycle, "MA")
                HighMA = MA.WeightedMovingAverage(Data, Source, ShortCycle, "MA")
            Case 7
                LowMA = MA.VIDYA(Data, Source, LongCycle, 0.65, "MA")
                HighMA = MA.VIDYA(Data, Source, ShortCycle, 0.65, "MA")
        End Select
        ' Output starts one bar past the value maxVal returns for the two cycles and runs to the
        ' last bar.
        Data.setPosition(CShort(maxVal(LongCycle, ShortCycle) + 1))
        For i = CShort(maxVal(LongCycle, ShortCycle) + 1) To nRecordCount
            Num = ((HighMA.getValue("MA", Data.getPosition) - LowMA.getValue("MA", Data.getPosition)) / LowMA.getValue("MA", Data.getPosition)) * 100
            Output.setValue(Data.getPosition, Num)
            Data.MoveNext()
            Application.DoEvents()
        Next
        Data.MoveFirst()
        Dim oRecordSet As New TA_RecordSet
        oRecordSet.addField(Output)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.PriceOscillator.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' The MACD line is the short EMA (SCL) of close minus the long EMA (LCL), written from bar
    ''' SignalPeriods+1. The signal line is an EMA of that line over SignalPeriods. TP "MA" returns
    ''' the line, "Signal" returns the signal, and any other TP returns an empty record set.
    ''' </summary>
    Public Function MACD(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, ByVal SignalPeriods As Integer, ByVal SCL As Integer, ByVal LCL As Integer, ByVal TP As String, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim ema3, ema2 As TA_RecordSet
        Dim Output As New TA_Field
        Dim Output2 As New TA_Field
        Dim MA As New TA_MovingAverage
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "MACD"
        Dim i As Integer
        Dim nRecordCount As Integer
        Dim ema3Temp As Double
        nRecordCount = Data.getRecordCount
        Output.initialize(nRecordCount, FieldAliasName)
        Output2.initialize(nRecordCount, FieldAliasName & "Signal")
        ema3 = MA.ExponentialMovingAverage(Data, OHLCV.getField("Close"), LCL, "EMA")
        ema2 = MA.ExponentialMovingAverage(Data, OHLCV.getField("Close"), SCL, "EMA")
        ' The first written bar depends on SignalPeriods, not on SCL or LCL. Example: short EMA
        ' 101.3 and long EMA 100.8 give a MACD value of 0.5.
        Data.setPosition(SignalPeriods + 1)
        For i = SignalPeriods + 1 To nRecordCount
            ema3Temp = ema2.getValue("EMA", Data.getPosition) - ema3.getValue("EMA", Data.getPosition)
            Output.setValue(Data.getPosition, ema3Temp)
            Data.MoveNext()
            Application.DoEvents()
        Next
        ' ema3 is reused here to hold the signal average of the finished MACD field.
        ema3 = MA.ExponentialMovingAverage(Data, Output, SignalPeriods, "EMA")
        Output2 = ema3.getField("EMA")
        ' Renaming replaces the "EMA" alias, so the signal field carries FieldAliasName followed
        ' by "Signal".
        Output2.setName(FieldAliasName & "Signal")
        Data.MoveFirst()
        Dim oRecordSet As New TA_RecordSet
        Select Case TP
            Case "MA"
                oRecordSet.addField(Output)
            Case "Signal"
                oRecordSet.addField(Output2)
        End Select
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.MACD.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' For each bar, divides the move of the high-low midpoint by a box ratio of volume over the
    ''' high − low range and multiplies by 10000. The result is then smoothed with the chosen moving
    ''' average. Example: midpoint 10 to 10.5, volume 20000 and range 2 give a box ratio of 10000,
    ''' and 0.5 / 10000 × 10000 = 0.5.
    ''' </summary>
    Public Function EaseOfMovement(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, ByVal Periods As Integer, ByVal MAType As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim EMV, BoxRatio As Double
        Dim MovingAverage As TA_RecordSet
        Dim MA As New TA_MovingAverage
        Dim Output As New TA_Field
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "EaseOfMovement"
        Dim i, nRecordCount As Integer
        nRecordCount = Data.getRecordCount
        Output.initialize(nRecordCount, FieldAliasName)
        ' The loop starts at bar 2 because each value needs the prior bar's midpoint.
        Data.setPosition(2)
        For i = 2 To nRecordCount
            EMV = (((OHLCV.getValue("High", Data.getPosition) + OHLCV.getValue("Low", Data.getPosition)) / 2) - ((OHLCV.getValue("High", Data.getPosition - 1) + OHLCV.getValue("Low", Data.getPosition - 1)) / 2))
            BoxRatio = OHLCV.getValue("Volume", Data.getPosition) / (OHLCV.getValue("High", Data.getPosition) - OHLCV.getValue("Low", Data.getPosition))
            EMV = EMV / BoxRatio
            Output.setValue(Data.getPosition, EMV * 10000)
            Data.MoveNext()
            Application.DoEvents()
        Next
        Select Case MAType
            Case 1
                MovingAverage = MA.SimpleMovingAverage(Data, Output, Periods, "MA")
            Case 2
                MovingAverage = MA.ExponentialMovingAverage(Data, Output, Periods, "MA")
            Case 3
                MovingAverage = MA.TimeSeriesMovingAverage(Data, Output, Periods, "MA")
            Case 5
                MovingAverage = MA.TriangularMovingAverage(Data, Output, Periods, "MA")
            Case 4
                MovingAverage = MA.VariableMovingAverage(Data, Output, Periods, "MA")
            Case 6
                MovingAverage = MA.WeightedMovingAverage(Data, Output, Periods, "MA")
            Case 7
                MovingAverage = MA.VIDYA(Data, Output, Periods, 0.65, "MA")
        End Select
        ' Output is replaced by the smoothed field and renamed, so the raw per-bar values are not
        ' returned.
        Output = MovingAverage.getField("MA")
        Output.setName(FieldAliasName)
        Data.MoveFirst()
        Dim oRecordSet As New TA_RecordSet
        oRecordSet.addField(Output)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.EaseOfMovement.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Subtracts from Source a moving average read from an earlier bar, which takes the trend out
    ''' of the price.
    ''' </summary>
    Public Function DetrendedPriceOscillator(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, ByVal MAType As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim MovingAverage As TA_RecordSet
        Dim Output As TA_Field
        Dim MA As New TA_MovingAverage
        Output = New TA_Field
        Dim i, nRecordCount As Integer
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "DetrendedPriceOscillator"
        nRecordCount = Data.getRecordCount
        Output.initialize(nRecordCount, FieldAliasName)
        Select Case MAType
            Case 1
                MovingAverage = MA.SimpleMovingAverage(Data, Source, Periods, "MA")
            Case 2
                MovingAverage = MA.ExponentialMovingAverage(Data, Source, Periods, "MA")
            Case 3
                MovingAverage = MA.TimeSeriesMovingAverage(Data, Source, Periods, "MA")
            Case 5
                MovingAverage = MA.TriangularMovingAverage(Data, Source, Periods, "MA")
            Case 4
                MovingAverage = MA.VariableMovingAverage(Data, Source, Periods, "MA")
            Case 6
                MovingAverage = MA.WeightedMovingAverage(Data, Source, Periods, "MA")
            Case 7
                MovingAverage = MA.VIDYA(Data, Source, Periods, 0.65, "MA")
        End Select
        ' At the first bar, Periods+1, the average is read at Periods − Periods\2, which is at
        ' least bar 1 for any positive Periods. Example: with Periods 20, bar 30 reads the average
        ' at bar 19.
        Data.setPosition(Periods + 1)
        For i = Periods + 1 To nRecordCount
            ' Periods \ 2 is an integer division, so the offset is the same on every bar.
            ' Example: with Periods 21 the offset is a fixed 11, and with Periods 20 it is also
            ' a fixed 11.
            Output.setValue(Data.getPosition, Source.getValue(Data.getPosition) - MovingAverage.getValue("MA", CInt(Data.getPosition - ((Periods \ 2) + 1))))
            Data.MoveNext()
            Application.DoEvents()
        Next
        Data.MoveFirst()
        Dim oRecordSet As New TA_RecordSet
        oRecordSet.addField(Output)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.DetrendedPriceOscillator.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Averages TrueRange with a simple moving average over Periods and renames the result. MAType
    ''' is not offered here, so the average is always simple.
    ''' </summary>
    Public Function AverageTrueRange(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim TemporaryField As TA_Field
        Dim MA As TA_MovingAverage
        Dim nRecordCount As Integer
        Dim oRecordSet_ As TA_RecordSet
        Dim oRecordSet As New TA_RecordSet
        TemporaryField = New TA_Field
        MA = New TA_MovingAverage
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "ATR"
        nRecordCount = Data.getRecordCount
        ' TrueRange is called without an alias, so its field is named "TR".
        TemporaryField = TrueRange(Data, OHLCV).getField("TR")
        oRecordSet = MA.SimpleMovingAverage(Data, TemporaryField, Periods, "A")
        TemporaryField = oRecordSet.getField("A")
        ' The field arrives named "A" from the average and takes FieldAliasName here.
        TemporaryField.setName(FieldAliasName)
        Data.MoveFirst()
        oRecordSet_ = New TA_RecordSet
        oRecordSet_.addField(TemporaryField)
        Return oRecordSet_
ErrorHandler:
        Err.Raise(1105, "Oscillator.AverageTrueRange.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Computes each bar's true range from bar 2 by direct index, without moving the cursor. It
    ''' takes the greatest of high − low, |high − prior close| and |prior close − low|. Example:
    ''' prior close 10 with high 12 and low 11 gives 1, 2 and 1, so the result is 2.
    ''' </summary>
    Public Function TrueRange(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim oRecordSet As New TA_RecordSet
        Dim TrueRange_Field As New TA_Field
        Dim i, nrows As Integer
        On Error GoTo ErrorHandler
        If FieldAliasName = "" Then FieldAliasName = "TR"
        nrows = Data.getRecordCount
        TrueRange_Field.initialize(nrows, FieldAliasName)
        Dim CR, HR, LR As Double
        For i = 2 To nrows
            CR = OHLCV.getValue("High", i) - OHLCV.getValue("Low", i)
            HR = Abs(OHLCV.getValue("High", i) - OHLCV.getValue("Close", (i - 1)))
            LR = Abs(OHLCV.getValue("Close", i - 1) - OHLCV.getValue("Low", i))
            ' Starting temp at 0 means a negative high − low can never be chosen.
            Dim temp As Double = 0
            If CR > temp Then
                temp = CR
            End If
            If HR > temp Then
                temp = HR
            End If
            If LR > temp Then
                temp = LR
            End If
            TrueRange_Field.setValue(i, temp)
            Application.DoEvents()
        Next
        TrueRange_Field.setName(FieldAliasName)
        Data.MoveFirst()
        oRecordSet = New TA_RecordSet
        oRecordSet.addField(TrueRange_Field)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.TrueRange.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Builds Wilder-style directional indicators. True range and the up and down moves are each
    ''' passed through WellesWilderSmoothing, and DI = 100 × smoothed move / smoothed range. DX =
    ''' 100 × |DI+ − DI−| / (DI+ + DI−), and ADX is a running average of DX. TP "DI+", "DI-" or
    ''' "ADX" chooses the returned field; any other TP returns an empty record set.
    ''' </summary>
    Public Function DirectionalMovementSystem(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, ByVal Periods As Integer, ByVal TP As String) As TA_RecordSet
        Dim TS As TA_RecordSet
        Dim ADX, NumCount, ADXR, DMIN, DMIP As TA_Field
        Dim RD As TA_Field
        Dim DM_NEG As New TA_Field
        TS = New TA_RecordSet
        ADXR = New TA_Field
        ADX = New TA_Field
        NumCount = New TA_Field
        Dim i, k As Double
        Dim MA As TA_MovingAverage
        Dim j, nRecordCount As Integer
        Dim oRecordSet As TA_RecordSet
        Dim TrueRange As TA_Field
        Dim RU As New TA_Field
        RD = New TA_Field
        DMIN = New TA_Field
        DMIP = New TA_Field
        MA = New TA_MovingAverage
        On Error GoTo ErrorHandler
        nRecordCount = Data.getRecordCount
        ' Me is needed because the local variable TrueRange hides the method of the same name.
        TrueRange = Me.TrueRange(Data, OHLCV, "TR").getField("TR")
        Dim tempDS_DM, tempDS_DI As TA_RecordSet
        Dim tempDS As TA_RecordSet = MA.WellesWilderSmoothing(TrueRange, Periods, "TRSum")
        RU.initialize(nRecordCount, "UpDMI")
        RD.initialize(nRecordCount, "DnDMI")
        DMIN.initialize(nRecordCount, "DI-")
        DMIP.initialize(nRecordCount, "DI+")
        For j = 2 To nRecordCount
            ' i is the rise in high and k is the fall in low from the prior bar. Example: high 12
            ' to 13 gives i = 1 and low 10 to 9.5 gives k = 0.5, so the up move is 1 and the down
            ' move is 0.
            i = OHLCV.getValue("High", j) - OHLCV.getValue("High", j - 1)
            k = OHLCV.getValue("Low", j - 1) - OHLCV.getValue("Low", j)
            ' And binds tighter than Or, so both moves zero out when both are negative or when
            ' they are equal. Otherwise only the larger move is kept.
            If i < 0 And k < 0 Or i = k Then
                RU.setValue(j, 0)
                RD.setValue(j, 0)
            ElseIf i > k Then
                RU.setValue(j, i)
                RD.setValue(j, 0)
            ElseIf i < k Then
                RU.setValue(j, 0)
                RD.setValue(j, k)
            End If
            Application.DoEvents()
        Next
        tempDS_DM = MA.WellesWilderSmoothing(RU, Periods, "DM+Sum")
        tempDS_DI = MA.WellesWilderSmoothing(RD, Periods, "DM-Sum")
        For j = 2 To nRecordCount
            ' Round with 0 digits rounds halves to even, so 22.5 becomes 22. Example: smoothed up
            ' move 5 and smoothed range 20 give DI+ 25.
            DMIP.setValue(j, System.Math.Round(100 * tempDS_DM.getValue("DM+Sum", j) / tempDS.getValue("TRSum", j), 0))
            DMIN.setValue(j, System.Math.Round(100 * tempDS_DI.getValue("DM-Sum", j) / tempDS.getValue("TRSum", j), 0))
            Application.DoEvents()
        Next j
        DM_NEG.initialize(nRecordCount, "DX")
        For j = 2 To nRecordCount
            ' Example: DI+ 25 and DI− 15 give 100 × 10 / 40 = 25.
            DM_NEG.setValue(j, System.Math.Round(100 * (Math.Abs(DMIP.getValue(j) - DMIN.getValue(j)) / (DMIP.getValue(j) + DMIN.getValue(j))), 0))
            Application.DoEvents()
        Next j
        ADX.initialize(nRecordCount, "ADX")
        ' ADX is added to TS before the loop, and every read and write then goes through TS by
        ' field name.
        TS.addField(ADX)
        For j = Periods + 1 To nRecordCount
            ' Each ADX value is (previous ADX × (Periods − 1) + DX) / Periods, rounded. The first
            ' pass reads bar Periods, which still holds its initial value. Example: Periods 14,
            ' previous 20 and DX 34 give (260 + 34) / 14 = 21.
            Dim d_ As Double = System.Math.Round((TS.getValue("ADX", j - 1) * (Periods - 1) + DM_NEG.getValue(j)) / Periods, 0)
            TS.setValue("ADX", j, d_)
            Application.DoEvents()
        Next j
        ADXR.initialize(nRecordCount, "ADXR")
        For j = Periods + 1 To nRecordCount
            ' ADXR averages each ADX with the one before it.
            ADXR.setValue(j, System.Math.Round((TS.getValue("ADX", j) + TS.getValue("ADX", j - 1)) / 2, 0))
            Application.DoEvents()
        Next j
        Data.MoveFirst()
        oRecordSet = New TA_RecordSet
        Select Case TP
            Case "DI+"
                oRecordSet.addField(DMIP)
            Case "DI-"
                oRecordSet.addField(DMIN)
            Case "ADX"
                oRecordSet.addField(TS.getField("ADX"))
        End Select
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.DirectionalMovementSystem.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Marks fractal highs with +1 and fractal lows with −1. At bar i, bar i−2's high must beat
    ''' bars i−4 and i−3 and be at least as high as bars i−1 and i; lows are tested the same way in
    ''' reverse. Example: highs 10, 11, 13, 12 and 12 on bars i−4 to i mark +1.
    ''' </summary>
    Public Function ChaosFractalOscillator(ByVal Data As TA_Database, ByVal OHLCV As TA_RecordSet, _
    ByVal Periods As Integer) As TA_RecordSet
        Dim oRecordSet As New TA_RecordSet
        On Error GoTo ErrorHandler
        If Periods < 1 Then Periods = 100
        Dim i, nRecordCount As Integer
        Dim MA As New TA_MovingAverage
        Dim HC As New TA_Field
        Dim High As New TA_Field
        Dim Low As New TA_Field
        Dim Output As New TA_Field
        Dim TR1 As New TA_Field
        Dim TR2 As New TA_Field
        Dim TR3 As New TA_Field
        Dim TR4 As New TA_Field
        Dim BL1 As New TA_Field
        Dim BL2 As New TA_Field
        Dim BL3 As New TA_Field
        Dim BL4 As New TA_Field

        nRecordCount = Data.getRecordCount
        High = OHLCV.getField("High")
        Low = OHLCV.getField("Low")

        Output.initialize(nRecordCount, "Chaos Fractal Oscillator")
        TR1.initialize(nRecordCount, "High 1")
        TR2.initialize(nRecordCount, "High 2")
        TR3.initialize(nRecordCount, "High 3")
        TR4.initialize(nRecordCount, "High 4")
        BL1.initialize(nRecordCount, "Low 1")
        BL2.initialize(nRecordCount, "Low 2")
        BL3.initialize(nRecordCount, "Low 3")
        BL4.initialize(nRecordCount, "Low 4")

        ' The lag fields are filled from bar 5, so the four-bar look-back stays at bar 1 or later.
        ' Bars 1–4 keep their initial values.
        For i = 5 To nRecordCount
            TR1.setValue(i, High.getValue(i - 4))
            BL1.setValue(i, Low.getValue(i - 4))
            TR2.setValue(i, High.getValue(i - 3))
            BL2.setValue(i, Low.getValue(i - 3))
            TR3.setValue(i, High.getValue(i - 2))
            BL3.setValue(i, Low.getValue(i - 2))
            TR4.setValue(i, High.getValue(i - 1))
            BL4.setValue(i, Low.getValue(i - 1))
        Next i

        For i = 2 To nRecordCount
            ' The strict > on the older two bars and the >= on the newer two mean equal highs to
            ' the right still allow a mark, but equal highs to the left do not.
            If TR3.getValue(i) > TR1.getValue(i) And TR3.getValue(i) > TR2.getValue(i) And TR3.getValue(i) >= TR4.getValue(i) And TR3.getValue(i) >= High.getValue(i) Then
                Output.setValue(i, 1)
            End If
            ' The low test runs after the high test, so a bar that meets both ends with −1.
            If BL3.getValue(i) < BL1.getValue(i) And BL3.getValue(i) < BL2.getValue(i) And BL3.getValue(i) <= BL4.getValue(i) And BL3.getValue(i) <= Low.getValue(i) Then
                Output.setValue(i, -1)
            End If
        Next i
        oRecordSet.addField(Output)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.ChaosFractalOscillator.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Returns +1 on a bar where the medium average crosses above the long one while the short
    ''' average is also above it. It returns −1 on the opposite cross and 0 otherwise. Each bar is
    ''' checked against the one before it, starting at bar 2.
    ''' </summary>
    Public Function GoldenDeathCross(ByVal Data As TA_Database, ByVal Source As TA_Field, _
    ByVal ShortTerm As Integer, ByVal MediumTerm As Integer, _
    ByVal LongTerm As Integer, ByVal MAType As Integer, _
    Optional ByVal FieldAliasName As String = "GoldenDeathCross") As TA_RecordSet

        Dim Output As New TA_Field
        Dim MA As New TA_MovingAverage
        Dim ShortMovingAverage, MediumMovingAverage, LongMovingAverage As TA_RecordSet
        Dim i, nRecordCount As Integer
        Dim oRecordSet As New TA_RecordSet
        ShortMovingAverage = New TA_RecordSet
        MediumMovingAverage = New TA_RecordSet
        LongMovingAverage = New TA_RecordSet
        ' This check runs before On Error is armed, so error 1109 reaches the caller as is. Equal
        ' terms pass.
        If ShortTerm > MediumTerm Or MediumTerm > LongTerm Then
            Err.Raise(1109, "Oscillator.GoldenDeathCross", "Short term or medium term MA cannot be greater than long term MA")
        End If
        On Error GoTo ErrorHandler

        nRecordCount = Data.getRecordCount
        Output.initialize(nRecordCount, FieldAliasName)

        Select Case MAType
            Case 1
                ShortMovingAverage = MA.SimpleMovingAverage(Data, Source, ShortTerm, "MA1")
                MediumMovingAverage = MA.SimpleMovingAverage(Data, Source, MediumTerm, "MA2")
                LongMovingAverage = MA.SimpleMovingAverage(Data, Source, LongTerm, "MA3")
            Case 2
                ShortMovingAverage = MA.ExponentialMovingAverage(Data, Source, ShortTerm, "MA1")
                MediumMovingAverage = MA.ExponentialMovingAverage(Data, Source, MediumTerm, "MA2")
                LongMovingAverage = MA.ExponentialMovingAverage(Data, Source, LongTerm, "MA3")
            Case 3
                ShortMovingAverage = MA.TimeSeriesMovingAverage(Data, Source, ShortTerm, "MA1")
                MediumMovingAverage = MA.TimeSeriesMovingAverage(Data, Source, MediumTerm, "MA2")
                LongMovingAverage = MA.TimeSeriesMovingAverage(Data, Source, LongTerm, "MA3")
            Case 5
                ShortMovingAverage = MA.TriangularMovingAverage(Data, Source, ShortTerm, "MA1")
                MediumMovingAverage = MA.TriangularMovingAverage(Data, Source, MediumTerm, "MA2")
                LongMovingAverage = MA.TriangularMovingAverage(Data, Source, LongTerm, "MA3")
            Case 4
                ShortMovingAverage = MA.VariableMovingAverage(Data, Source, ShortTerm, "MA1")
                MediumMovingAverage = MA.VariableMovingAverage(Data, Source, MediumTerm, "MA2")
                LongMovingAverage = MA.VariableMovingAverage(Data, Source, LongTerm, "MA3")
            Case 6
                ShortMovingAverage = MA.WeightedMovingAverage(Data, Source, ShortTerm, "MA1")
                MediumMovingAverage = MA.WeightedMovingAverage(Data, Source, MediumTerm, "MA2")
                LongMovingAverage = MA.WeightedMovingAverage(Data, Source, LongTerm, "MA3")
            Case 7
                ShortMovingAverage = MA.VIDYA(Data, Source, ShortTerm, 0.65, "MA1")
                MediumMovingAverage = MA.VIDYA(Data, Source, MediumTerm, 0.65, "MA2")
                LongMovingAverage = MA.VIDYA(Data, Source, LongTerm, 0.65, "MA3")
        End Select

        For i = 2 To nRecordCount
            Dim GOLDEN As Double
            ' The comparisons are strict, so a previous bar where the medium and long averages are
            ' exactly equal counts as no cross.
            If MediumMovingAverage.getField("MA2").getValue(i) > LongMovingAverage.getField("MA3").getValue(i) _
            And ShortMovingAverage.getField("MA1").getValue(i) > LongMovingAverage.getField("MA3").getValue(i) _
            And MediumMovingAverage.getField("MA2").getValue(i - 1) < LongMovingAverage.getField("MA3").getValue(i - 1) _
            Then
                GOLDEN = 1
            ElseIf MediumMovingAverage.getField("MA2").getValue(i) < LongMovingAverage.getField("MA3").getValue(i) _
           And ShortMovingAverage.getField("MA1").getValue(i) < LongMovingAverage.getField("MA3").getValue(i) _
           And MediumMovingAverage.getField("MA2").getValue(i - 1) > LongMovingAverage.getField("MA3").getValue(i - 1) _
           Then
                GOLDEN = -1
            Else
                GOLDEN = 0
            End If
            Output.setValue(i, GOLDEN)
        Next i
        oRecordSet.addField(Output)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.GoldenDeathCross.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' For each bar from Periods+1, finds how many bars ago the highest high and the lowest low
    ''' occurred, among the current bar and the Periods bars before it. It maps each to (Periods −
    ''' bars since) / Periods × 100, and the oscillator is Up minus Down. TP "Up", "Down" or
    ''' "Oscillator" chooses the returned field.
    ''' </summary>
    Public Function Aroon(ByVal Data As TA_Database, ByVal OHLCV As TA_RecordSet, _
    ByVal Periods As Integer, ByVal TP As String) As TA_RecordSet
        Dim AroonDown, AroonOsc As TA_Field
        Dim AroonUp As New TA_Field
        AroonDown = New TA_Field
        AroonOsc = New TA_Field
        On Error GoTo ErrorHandler
        Dim HighValue, LowValue As Double
        Dim HighValueIndex, LowValueIndex As Integer
        Dim i, j As Integer
        Dim oRecordSet As TA_RecordSet
        Dim nRowCount As Integer = Data.getRecordCount

        AroonUp.initialize(nRowCount, "Aroon Up")
        AroonDown.initialize(nRowCount, "Aroon Down")
        AroonOsc.initialize(nRowCount, "Aroon Oscillator")
        For i = Periods + 1 To nRowCount
            ' The search is seeded with the current bar and then scans from the oldest bar forward
            ' using strict comparisons. The current bar therefore wins ties with earlier bars, and
            ' among earlier bars the oldest one wins.
            HighValue = OHLCV.getValue("High", i)
            LowValue = OHLCV.getValue("Low", i)
            HighValueIndex = i
            LowValueIndex = i
            For j = i - Periods To i - 1
                If OHLCV.getValue("High", j) > HighValue Then
                    HighValue = OHLCV.getValue("High", j)
                    HighValueIndex = j
                End If
                If OHLCV.getValue("Low", j) < LowValue Then
                    LowValue = OHLCV.getValue("Low", j)
                    LowValueIndex = j
                End If
            Next j
            ' / is floating-point division in VB, so the result stays fractional. Example: Periods
            ' 14 with the high 3 bars ago gives 11/14 × 100 ≈ 78.57, and the low 10 bars ago gives
            ' 4/14 × 100 ≈ 28.57, so the oscillator is 50.
            AroonUp.setValue(i, ((Periods - (i - HighValueIndex)) / Periods) * 100)
            AroonDown.setValue(i, ((Periods - (i - LowValueIndex)) / Periods) * 100)
            AroonOsc.setValue(i, AroonUp.getValue(i) - AroonDown.getValue(i))
        Next i
        oRecordSet = New TA_RecordSet
        Select Case TP
            Case "Up"
                oRecordSet.addField(AroonUp)
            Case "Down"
                oRecordSet.addField(AroonDown)
            Case "Oscillator"
                oRecordSet.addField(AroonOsc)
        End Select
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.Aroon.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Sums close minus a moving average of close for each length from 2 to Levels, then divides
    ''' the total by Levels. Example: with Levels 3, lengths 2 and 3, close 100 and averages 98 and
    ''' 97, the result is (2 + 3) / 3 ≈ 1.67.
    ''' </summary>
    Public Function RainbowOscillator(ByVal Data As TA_Database, ByVal OHLCV As TA_RecordSet, _
    ByVal Levels As Integer, ByVal MAType As Integer, _
    Optional ByVal FieldAliasName As String = "Rainbow") As TA_RecordSet
        Dim tempDS As TA_RecordSet
        Dim Output As TA_Field
        Dim j As Integer
        Dim MA As New TA_MovingAverage
        Output = New TA_Field
        On Error GoTo ErrorHandler
        Dim i As Integer
        Dim nRecordCount As Integer
        ' The optional default is already "Rainbow", so this fallback only applies when a caller
        ' passes an empty string.
        If FieldAliasName = "" Then FieldAliasName = "Rainbow Oscillator"
        nRecordCount = Data.getRecordCount
        Output.initialize(nRecordCount, FieldAliasName)
        Dim oRecordSet As TA_RecordSet
        Dim Source As TA_Field
        Dim num1 As Double
        Source = OHLCV.getField("Close")
        For j = 2 To Levels
            Select Case MAType
                Case 1
                    tempDS = MA.SimpleMovingAverage(Data, Source, j, "MA")
                Case 2
                    tempDS = MA.ExponentialMovingAverage(Data, Source, j, "MA")
                Case 3
                    tempDS = MA.TimeSeriesMovingAverage(Data, Source, j, "MA")
                Case 5
                    tempDS = MA.TriangularMovingAverage(Data, Source, j, "MA")
                Case 4
                    tempDS = MA.VariableMovingAverage(Data, Source, j, "MA")
                Case 6
                    tempDS = MA.WeightedMovingAverage(Data, Source, j, "MA")
                Case 7
                    ' Like the other types, this case uses j as the length on each
                    ' pass.
                    tempDS = MA.VIDYA(Data, Source, j, 0.65, "MA")
            End Select
            For i = 1 To nRecordCount
                num1 = tempDS.getValue("MA", i)
                ' Each pass adds onto the total left by the earlier lengths, so the bar's slot
                ' accumulates across the whole j loop.
                Output.setValue(i, OHLCV.getValue("Close", i) - num1 + Output.getValue(i))
            Next i
        Next j
        For i = 1 To nRecordCount
            num1 = Output.getValue(i)
            Output.setValue(i, Output.getValue(i) / Levels)
        Next i
        MA = Nothing
        oRecordSet = New TA_RecordSet
        oRecordSet.addField(Output)
        Return oRecordSet
ErrorHandler:
        Err.Raise(1105, "Oscillator.RainbowOscillator.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function

    ''' <summary>
    ''' Runs ChandeMomentumOscillator over Source and asks TA_LinearRegression.Regression for an
    ''' "RSquared" field of that series. Each value v is then rescaled to 100 × (v − 0.5) × 2.
    ''' Example: 0.8 becomes 60, 0.5 becomes 0, 0 becomes −100 and 1 becomes 100.
    ''' </summary>
    Public Function LinearMomentumOscillator(ByVal Data As TA_Database, ByVal Source As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAlias As String = "LMO") As TA_RecordSet
        Dim LMO As TA_Field
        Dim temp As New TA_LinearRegression
        LMO = New TA_Field
        On Error GoTo ErrorHandler
        Dim _finit As Integer
        Dim nRecordCount As Integer
        nRecordCount = Data.getRecordCount
        LMO.initialize(nRecordCount, FieldAlias)
        Dim Climo As TA_RecordSet
        Dim cmo As TA_RecordSet = ChandeMomentumOscillator(Data, Source, Periods, "CMO")
        LMO = temp.Regression(Data, cmo.getField("CMO"), Periods, "RSquared").getField("RSquared")
        ' The regression field arrives as "RSquared" and takes FieldAlias here.
        LMO.setName(FieldAlias)
        For _finit = 1 To nRecordCount
            LMO.setValue(_finit, 100 * ((LMO.getValue(_finit) - 0.5) * 2))
        Next _finit
        Climo = New TA_RecordSet
        Climo.addField(LMO)
        ' Assigning to the function name sets the return value, and the Exit Function below leaves
        ' before the handler.
        LinearMomentumOscillator = Climo
        temp = Nothing
        Exit Function
ErrorHandler:
        Err.Raise(1105, "Oscillator.LinearMomentumOscillator.UnexpectedError", "An unexpected error has occured")
        Exit Function
    End Function
End Class
