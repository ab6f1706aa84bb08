''' <summary>
''' ProgId names this class for COM clients as Index_NET.Index. Each method computes one indicator
''' over the bars of Data and returns a new TA_RecordSet holding one field. Bar positions count from
''' 1. Bars a method does not write keep the value initialize gave them. Parameter checks raise
''' 1101, 1107 or 1108, and the handlers report other failures as 1105.
''' </summary>
<System.Runtime.InteropServices.ProgId("Index_NET.Index")> Public Class TA_Index
  
  '------------------------------------------------------------------------------------------------------------------
  'Money Flow Index
  '
  'The money flow index "normalizes" the money flow indicator by calculating it as a oscillator which moves from 0 to 100
  '   Money Flow Index = 100 - 100 / (1 + Positive Money Flow I / Negative Money Flow)
  Public Function MoneyFlowIndex(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
    
    Dim m_MoneyFlowIndex As New TA_Field
    If FieldAliasName = "" Then FieldAliasName = "MoneyFlowIndex"
    
    Dim m_RecordCount As Integer, iCounter As Integer, iCounter2 As Integer
    Dim m_PositiveMoneyFlow As Double
    Dim m_NegativeMoneyFlow As Double
    Dim m_Volume As Double
    Dim m_MoneyFlow As Double
    Dim m_TypicalPrice As Double
    Dim m_TypicalPricePrevios As Double
    
    m_RecordCount = Data.getRecordCount()
    
    ' This is raised before On Error is set, so the caller receives 1101 itself rather than the
    ' generic 1105.
    If (Periods < 1 Or Periods > m_RecordCount) Then
      Err.Raise(1101, "Index.MoneyFlowIndex", "Invalid Periods")
    End If
    
    m_MoneyFlowIndex.initialize(m_RecordCount, FieldAliasName)
    
    ' From here on, any failure is reported only as 1105 and the original error details are
    ' dropped.
    On Error GoTo ErrorHandler
    
    Dim m_MoneyFlowRatio As Double
    Dim m_MoneyFlowIndexValue As Double
    
    Data.setPosition(Periods + 2)
    
    ' Each pass sets s = iCounter - Periods and compares bars s to s + Periods - 1 with their
    ' predecessors. The result goes on the last of those bars. With Periods 14 the first value
    ' lands on bar 15, built from the changes on bars 2 to 15, and the last lands on the final
    ' record.
    For iCounter = Periods + 2 To m_RecordCount + 1
      
      m_PositiveMoneyFlow = 0
      m_NegativeMoneyFlow = 0
      
      Data.setPosition(iCounter - Periods)
      
      For iCounter2 = 1 To Periods
        
        Data.MovePrevious()
        
        ' m_TypicalPrice is read one bar back, so it is the earlier bar of each compared pair.
        ' m_TypicalPricePrevios below is the later bar, and its price and volume make up the flow.
        m_TypicalPrice = (OHLCV.getField("High").getValue(Data.getPosition) + OHLCV.getField("Low").getValue(Data.getPosition) + OHLCV.getField("Close").getValue(Data.getPosition)) / 3
        
        Data.MoveNext()
        
        m_Volume = OHLCV.getField("Volume").getValue(Data.getPosition)
        
        ' Volume below 1 counts as 1, so bars with zero volume still carry their typical price
        ' into the flow sums.
        If (m_Volume < 1) Then m_Volume = 1
        
        m_TypicalPricePrevios = (OHLCV.getField("High").getValue(Data.getPosition) + OHLCV.getField("Low").getValue(Data.getPosition) + OHLCV.getField("Close").getValue(Data.getPosition)) / 3
        
        ' Equal typical prices add to neither sum.
        If (m_TypicalPricePrevios > m_TypicalPrice) Then
          m_PositiveMoneyFlow = m_PositiveMoneyFlow + m_TypicalPricePrevios * m_Volume
        ElseIf (m_TypicalPricePrevios < m_TypicalPrice) Then
          m_NegativeMoneyFlow = m_NegativeMoneyFlow + m_TypicalPricePrevios * m_Volume
        End If
        
        Data.MoveNext()
        
      Next
      
      Data.MovePrevious()
      
      ' A window with no falling bar divides by 0, giving an infinite ratio and an index of 100;
      ' one with no rising bar gives 0. A window with neither writes nothing.
      If (m_PositiveMoneyFlow <> 0 Or m_NegativeMoneyFlow <> 0) Then
      
        m_MoneyFlowRatio = m_PositiveMoneyFlow / m_NegativeMoneyFlow
        ' Example: a positive flow of 300 and a negative flow of 100 give a ratio of 3, so the
        ' index is 100 - 100 / 4 = 75.
        m_MoneyFlowIndexValue = 100 - (100 / (1 + m_MoneyFlowRatio))
        
        m_MoneyFlowIndex.setValue(Data.getPosition, m_MoneyFlowIndexValue)
      
      End If
            
      ' Pumps the Windows Forms message queue so the interface stays responsive on long series. UI
      ' event handlers can run here while Data's cursor is in the middle of the calculation.
      Application.DoEvents()
            
    Next
    
    ' Data's cursor is shared with the caller and the other indicators. On success, every method
    ' here leaves it on the first record.
    Data.MoveFirst()
    
    MoneyFlowIndex = New TA_RecordSet
    MoneyFlowIndex.addField(m_MoneyFlowIndex)
    
    ' Leaves before the handler label. Falling through would raise 1105 on success.
    Exit Function
    
ErrorHandler:
    
    Err.Raise(1105, "Index.MoneyFlowIndex.UnexpectedError", "An unexpected error has occured")
    
  End Function
  
  '------------------------------------------------------------------------------------------------------------------
  'Trade Volume Index
  '
  'The trade volume index is used to measure the volume flow in or out of a commodity. It assumes money flows in when prices rise and vice versa.
  '   TVI = Price then TVI = TVI_PrevVal + V I (+V), where V is the volume of the current day
  '   Price < Price then TVI = TVI_PrevVal - V I (-V)
  '   Price = Price then TVI = TVI_PrevVal
  Public Function TradeVolumeIndex(ByRef Data As TA_Database, ByRef Source As TA_Field, ByRef Volume As TA_Field, ByVal MinTickValue As Double, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
    
    Dim m_TradeVolumeIndex As New TA_Field
    If FieldAliasName = "" Then FieldAliasName = "TradeVolumeIndex"
    
    Dim m_RecordCount As Integer, iCounter As Integer
    Dim m_PriceDifference As Double
    Dim m_PriceDirection As Short
    Dim m_PrevPriceDirection As Short
    Dim m_TradeVolumeIndexVal As Double
    
    m_RecordCount = Data.getRecordCount()
    
    ' Zero is accepted. In that case any nonzero change sets the direction.
    If (MinTickValue < 0) Then
      Err.Raise(1107, "Index.TradeVolumeIndex", "Invalid MinTickValue")
    End If
    
    m_TradeVolumeIndex.initialize(m_RecordCount, FieldAliasName)
    
    On Error GoTo ErrorHandler
    
    Data.setPosition(2)
        
    For iCounter = 2 To m_RecordCount
    
      m_PriceDifference = Source.getValue(Data.getPosition) - Source.getValue(Data.getPosition - 1)

      ' A move larger than MinTickValue sets the direction. Example: with MinTickValue 0.5, an up
      ' bar followed by a +0.3 bar adds the volume of both bars.
      If (m_PriceDifference > MinTickValue) Then
        m_PriceDirection = 1
      ElseIf (m_PriceDifference < -1 * (MinTickValue)) Then
        m_PriceDirection = -1
      End If
      
      ' Inside the tick band, including a zero change, the direction carries over. Before the
      ' first move beyond the band the direction is 0, and the index stays 0.
      If m_PriceDifference <= MinTickValue And m_PriceDifference >= -1 * (MinTickValue) Then
        m_PriceDirection = m_PrevPriceDirection
      End If
      
      m_PrevPriceDirection = m_PriceDirection
      
      If (m_PriceDirection = 1) Then
        m_TradeVolumeIndexVal = m_TradeVolumeIndexVal + Volume.getValue(Data.getPosition)
      ElseIf (m_PriceDirection = -1) Then
        m_TradeVolumeIndexVal = m_TradeVolumeIndexVal - Volume.getValue(Data.getPosition)
      End If
      
      ' Bar 1 is never written, so the running total starts from bar 2.
      m_TradeVolumeIndex.setValue(Data.getPosition, m_TradeVolumeIndexVal)
      
      Data.MoveNext()
            
      Application.DoEvents()
            
    Next
    
    Data.MoveFirst()
    
    TradeVolumeIndex = New TA_RecordSet
    TradeVolumeIndex.addField(m_TradeVolumeIndex)
    
    Exit Function
    
ErrorHandler:
    
    Err.Raise(1105, "Index.TradeVolumeIndex.UnexpectedError", "An unexpected error has occured")
    
  End Function
  
  '------------------------------------------------------------------------------------------------------------------
  'Swing Index
  '
  'In technical analysis, the Swing Index is an indicator, used to determine when the trends will be ending. The Swing Index is a
  'component of the accumulative swing index (ASI), which was developed by J. Welles Wilder and is employed by a large number of
  'technicians. This theory should be used along with other technical/fundamental analysis tools and one should see if the
  'breakdown (on daily charts) also shows up on weekly and monthly charts.
  '   Swing Index = 50 * ((Close - Close_Prev + (Close-Open)/2 + Close_Prev - Open_Prev)/R)* K / T
  '   K = Max( |High - Close_Prev|, |Low - Close_Prev| )
  '   R = If( |High - Close_Prev| is max)-> |High - Close_Prev| - 1/2|Low - Close_Prev| + 1/4|Close-Open|
  '       If( |Low - Close_Prev| is max)-> |Low - Close_Prev| - 1/2|High - Close_Prev| + 1/4|Close-Open|
  '       If( |High - Low| is max)-> |High - Low| + 1/4|Close_Prev - Open_Prev|
  '   T = Limit move value (syminfo.minmov * syminfo.pointvalue)
  Public Function SwingIndex(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, ByVal LimitMoveValue As Double, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
    
    Dim m_SwingIndex As New TA_Field
    If FieldAliasName = "" Then FieldAliasName = "SwingIndex"
    
    Dim m_RecordCount As Integer, iCounter As Integer, iCounter2 As Integer
    
    Dim VOpen As Double, VOpenPrev As Double, VClose As Double, VClosePrev As Double, VHigh As Double, VHighPrev As Double, VLow As Double, VLowPrev As Double
    Dim VHC As Double, VLC As Double, VLH As Double, R As Double, K As Double, T As Double, SI As Double
  
    m_RecordCount = Data.getRecordCount()
    
    ' Only negative values are rejected, so 0 passes.
    If (LimitMoveValue < 0) Then
      Err.Raise(1108, "Index.SwingIndex", "Invalid LimitMoveValue")
    End If
    
    m_SwingIndex.initialize(m_RecordCount, FieldAliasName)
    
    On Error GoTo ErrorHandler
    
    Data.setPosition(2)
        
    For iCounter = 2 To m_RecordCount
      
      VOpenPrev = OHLCV.getField("Open").getValue(Data.getPosition - 1)
      VOpen = OHLCV.getField("Open").getValue(Data.getPosition)
      VHighPrev = OHLCV.getField("High").getValue(Data.getPosition - 1)
      VHigh = OHLCV.getField("High").getValue(Data.getPosition)
      VLowPrev = OHLCV.getField("Low").getValue(Data.getPosition - 1)
      VLow = OHLCV.getField("Low").getValue(Data.getPosition)
      VClosePrev = OHLCV.getField("Close").getValue(Data.getPosition - 1)
      VClose = OHLCV.getField("Close").getValue(Data.getPosition)
      K = maxVal(Math.Abs(VHigh - VClosePrev), Math.Abs(VLow - VClosePrev))
    
      VHC = Math.Abs(VHigh - VClosePrev)
      VLC = Math.Abs(VLow - VClosePrev)
      ' VLH is not wrapped in Abs, so it relies on High being at least Low.
      VLH = VHigh - VLow
      
      ' When two of VHC, VLC and VLH share the largest value, the first matching branch runs;
      ' the tied formulas give the same R.
      If (VHC >= VLC And VHC >= VLH) Then
        ' In all three cases the last term of R uses the previous bar's close minus open.
        R = Math.Abs(VHigh - VClosePrev) - (0.5 * Math.Abs(VLow - VClosePrev)) + (0.25 * Math.Abs(VClosePrev - VOpenPrev))
      ElseIf (VLC >= VHC And VLC >= VLH) Then
        R = Math.Abs(VLow - VClosePrev) - (0.5 * Math.Abs(VHigh - VClosePrev)) + (0.25 * Math.Abs(VClosePrev - VOpenPrev))
      ElseIf (VLH > VHC And VLH > VLC) Then
        R = Math.Abs(VHigh - VLow) + (0.25 * Math.Abs(VClosePrev - VOpenPrev))
      End If
      
      ' Double division does not raise, so an R or LimitMoveValue of 0 gives infinity or NaN here.
      ' Example: the previous bar has O 10 and C 11; the current bar has O 11, H 13, L 10.5 and C
      ' 12.5. Then VHC is 2, VLC is 0.5 and VLH is 2.5, so R = 2.5 + 0.25 × 1 = 2.75 and K = 2.
      ' The bracket is 1.5 + 0.75 + 0.25 = 2.5. With T 3, SI = 50 × 2.5 / 2.75 × 2 / 3 ≈ 30.3.
      SI = 50 * (VClose - VClosePrev + (0.5 * (VClose - VOpen)) + (0.25 * (VClosePrev - VOpenPrev))) / R * K / LimitMoveValue
      m_SwingIndex.setValue(Data.getPosition, SI)
      
      Data.MoveNext()
      
      Application.DoEvents()
            
    Next
    
    Data.MoveFirst()
    
    SwingIndex = New TA_RecordSet
    SwingIndex.addField(m_SwingIndex)
    
    Exit Function
    
ErrorHandler:
    
    Err.Raise(1105, "Index.SwingIndex.UnexpectedError", "An unexpected error has occured")
    
  End Function
  
  '------------------------------------------------------------------------------------------------------------------
  'Accumulative Swing Index
  '
  'The Accumulative Swing Index is an indicator developed by J. Welles Wilder as part of the Directional Movement System which also includes
  '   the average directional movement index (ADX), the average directional movement rating (ADXR) and the directional movement index (DMI).
  '   It is calculated with intermediate results from Wilder's volatility indicator parabolic time/price system (also known as Parabolic SAR).
  '   The calculation of the Accumulative Swing Index requires the Swing Index which in turn uses the True Range, also developed by Wilder,
  '   to encapsulate price changes within a certain time (usually one day). Since the intended time frame of the Accumulative Swing Index is typically
  '   daily trading, the T multiplier in the True Range is "limit move value", which is the amount in ticks (or points) that an index is able
  '   to change by in a day. In an instance like trading stock futures, the limit move value is exchange-traded and set by the Chicago Mercantile
  '   Exchange.
  Public Function AccumulativeSwingIndex(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, ByVal LimitMoveValue As Double, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
    
    Dim m_AccumulativeSwingIndex As New TA_Field
    
    Dim m_RecordCount As Integer, iCounter As Integer
    Dim SIValue As Double
    
    Dim SwingIndexResult As TA_RecordSet
    Dim Index As New TA_Index
    
    If FieldAliasName = "" Then FieldAliasName = "AccumulativeSwingIndex"
    
    m_RecordCount = Data.getRecordCount()
    
    ' Checked here as well, so a negative value is reported under this method's source name before
    ' SwingIndex runs.
    If (LimitMoveValue < 0) Then
      Err.Raise(1108, "Index.AccumulativeSwingIndex", "Invalid LimitMoveValue")
    End If
    
    ' This runs before On Error is set, so errors raised inside SwingIndex, including 1108, reach
    ' the caller with their own number. SwingIndex also moves Data's cursor and leaves it on the
    ' first record.
    SwingIndexResult = Index.SwingIndex(Data, OHLCV, LimitMoveValue, "SI")
    
    m_AccumulativeSwingIndex.initialize(m_RecordCount, FieldAliasName)
    
    On Error GoTo ErrorHandler
    
    Data.setPosition(2)
        
    For iCounter = 2 To m_RecordCount
      
      ' This is a running total: ASI[n] = SI[n] + ASI[n-1]. Bar 1 is never written, so the sum
      ' starts from its initialized value. Example: SI values of 30, -10 and 5 on bars 2 to 4 give
      ' 30, 20 and 25 when bar 1 holds 0.
      SIValue = SwingIndexResult.getValue("SI", Data.getPosition) + (m_AccumulativeSwingIndex.getValue(Data.getPosition - 1))
      
      m_AccumulativeSwingIndex.setValue(Data.getPosition, SIValue)
      
      Data.MoveNext()
      
      Application.DoEvents()
            
    Next
    
    Data.MoveFirst()
    
    AccumulativeSwingIndex = New TA_RecordSet
    AccumulativeSwingIndex.addField(m_AccumulativeSwingIndex)
    
    Exit Function
    
ErrorHandler:
    
    Err.Raise(1105, "Index.AccumulativeSwingIndex.UnexpectedError", "An unexpected error has occured")
    
  End Function
  
  '------------------------------------------------------------------------------------------------------------------
  Public Function RelativeStrengthIndex(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
  
    Dim m_RelativeStrengthIndex As New TA_Field
    ' AU and AD hold the running average gain and loss for each bar. They are not returned.
    Dim m_AU As New TA_Field
    Dim m_AD As New TA_Field
    If FieldAliasName = "" Then FieldAliasName = "RelativeStrengthIndex"
    
    Dim m_RecordCount As Integer, iCounter As Integer, iCounter2 As Integer
    Dim m_Gain As Double, m_GainAvgPrev As Double, m_GainAvg As Double, m_GainAvgTotal As Double
    Dim m_Loss As Double, m_LossAvgPrev As Double, m_LossAvg As Double, m_LossAvgTotal As Double
    Dim m_Relative As Double
    Dim m_RelativeStrengthIndex_Temp As Double

    m_RecordCount = Data.getRecordCount()

    If (Periods < 1 Or Periods > m_RecordCount) Then
      Err.Raise(1101, "Index.RelativeStrengthIndex", "Invalid Periods")
    End If

    m_RelativeStrengthIndex.initialize(m_RecordCount, FieldAliasName)
    m_AU.initialize(m_RecordCount, "AU")
    m_AD.initialize(m_RecordCount, "AD")

    On Error GoTo ErrorHandler

    Data.setPosition(2)
    ' Seed pass: the changes on bars 2 to Periods + 1 are averaged into AU and AD, which are
    ' stored on bar Periods + 1.
    For iCounter = 1 To Periods
      
      m_Gain = 0
      m_Loss = 0
      
      ' Gains and losses are both kept as positive amounts. An unchanged bar adds to neither.
      If Source.getValue(Data.getPosition) > Source.getValue(Data.getPosition - 1) Then
        m_Gain = Source.getValue(Data.getPosition) - Source.getValue(Data.getPosition - 1)
        m_GainAvgTotal = m_GainAvgTotal + m_Gain
      ElseIf Source.getValue(Data.getPosition) < Source.getValue(Data.getPosition - 1) Then
        m_Loss = Source.getValue(Data.getPosition - 1) - Source.getValue(Data.getPosition)
        m_LossAvgTotal = m_LossAvgTotal + m_Loss
      End If

      Data.MoveNext()

    Next

    Data.MovePrevious()

    m_GainAvgTotal = m_GainAvgTotal / Periods
    m_AU.setValue(Data.getPosition, m_GainAvgTotal)
    m_LossAvgTotal = m_LossAvgTotal / Periods
    m_AD.setValue(Data.getPosition, m_LossAvgTotal)

    ' With no losses the ratio is infinite and RSI is 100. With no gains the ratio is 0 and RSI
    ' is 0.
    If m_GainAvgTotal = 0 Then
      m_Relative = 0
    Else
      m_Relative = m_GainAvgTotal / m_LossAvgTotal
    End If

    m_RelativeStrengthIndex_Temp = 100 - (100 / (1 + m_Relative))

    ' The loop starts at Periods + 3 so that the first bar written, Periods + 2, reads its
    ' previous AU and AD from the seeded bar Periods + 1. Each pass writes bar iCounter - 1, and
    ' the last pass writes the final record.
    For iCounter = Periods + 3 To m_RecordCount + 1

      Data.setPosition(iCounter - Periods)

      m_GainAvgTotal = 0
      m_LossAvgTotal = 0

      For iCounter2 = 1 To Periods

        m_Gain = 0
        m_Loss = 0

        If Source.getValue(Data.getPosition) > Source.getValue(Data.getPosition - 1) Then
          m_Gain = Source.getValue(Data.getPosition) - Source.getValue(Data.getPosition - 1)
          m_GainAvgTotal = m_GainAvgTotal + m_Gain
        ElseIf Source.getValue(Data.getPosition) < Source.getValue(Data.getPosition - 1) Then
          m_Loss = Source.getValue(Data.getPosition - 1) - Source.getValue(Data.getPosition)
          m_LossAvgTotal = m_LossAvgTotal + m_Loss
        End If

        Data.MoveNext()

      Next

      Data.MovePrevious()

      ' Wilder smoothing: the previous average × (Periods - 1), plus this bar's gain, all divided
      ' by Periods. m_Gain and m_Loss come from the last bar scanned, which is the bar being
      ' written. Example with Periods 14: (1.0 × 13 + 2.8) / 14 ≈ 1.129.
      m_GainAvgTotal = ((m_AU.getValue(Data.getPosition - 1) * (Periods - 1)) + m_Gain) / Periods
      m_LossAvgTotal = ((m_AD.getValue(Data.getPosition - 1) * (Periods - 1)) + m_Loss) / Periods
      m_AU.setValue(Data.getPosition, m_GainAvgTotal)
      m_AD.setValue(Data.getPosition, m_LossAvgTotal)

      If m_GainAvgTotal = 0 Then
        m_Relative = 0
      Else
        m_Relative = m_GainAvgTotal / m_LossAvgTotal
      End If

      m_RelativeStrengthIndex_Temp = 100 - (100 / (1 + m_Relative))
      m_RelativeStrengthIndex.setValue(Data.getPosition, m_RelativeStrengthIndex_Temp)

      Application.DoEvents()

    Next

    Data.MoveFirst()

    RelativeStrengthIndex = New TA_RecordSet
    RelativeStrengthIndex.addField(m_RelativeStrengthIndex)


    Exit Function

ErrorHandler:

    Err.Raise(1105, "Index.RelativeStrenghIndex.UnexpectedError", "An unexpected error has occured")

  End Function
   
  '------------------------------------------------------------------------------------------------------------------
  Public Function ComparativeRelativeStrength(ByRef Data As TA_Database, ByRef Source1 As TA_Field, ByRef Source2 As TA_Field, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        
    Dim m_ComparativeRelativeStrength As New TA_Field
    If FieldAliasName = "" Then FieldAliasName = "ComparativeRelativeStrength"
    
    Dim m_RecordCount As Integer, iCounter As Integer

    m_RecordCount = Data.getRecordCount()

    On Error GoTo ErrorHandler

    m_ComparativeRelativeStrength.initialize(m_RecordCount, FieldAliasName)

    ' There is no setPosition first, so the loop starts wherever Data's cursor is. Example: 50
    ' over 25 gives 2. A zero in Source2 yields infinity or NaN rather than an error.
    For iCounter = 1 To m_RecordCount
      m_ComparativeRelativeStrength.setValue(Data.getPosition, (Source1.getValue(Data.getPosition) / Source2.getValue(Data.getPosition)))
      Data.MoveNext()
    Next

    Data.MoveFirst()

    ComparativeRelativeStrength = New TA_RecordSet
    ComparativeRelativeStrength.addField(m_ComparativeRelativeStrength)

    Exit Function

ErrorHandler:

    Err.Raise(1105, "Index.ComparativeRelativeStrength.UnexpectedError", "An unexpected error has occured")

  End Function
  
  '------------------------------------------------------------------------------------------------------------------
  Public Function PriceVolumeTrend(ByRef Data As TA_Database, ByRef Source As TA_Field, ByRef Volume As TA_Field, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
    
    Dim m_PriceVolumeTrend As New TA_Field
    ' This is set before any other step and there is no parameter check, so every failure here
    ' surfaces as 1105.
    On Error GoTo ErrorHandler
    
    If FieldAliasName = "" Then FieldAliasName = "PriceVolumeTrend"

    Dim m_RecordCount As Integer, iCounter As Integer
    Dim m_PriceVolumeTrendValue As Double

    m_RecordCount = Data.getRecordCount()

    m_PriceVolumeTrend.initialize(m_RecordCount, FieldAliasName)

    Data.setPosition(2)

    For iCounter = 2 To m_RecordCount

      ' PVT[n] = PVT[n-1] + (change / previous close) × volume. Example: a close moving from 10 to
      ' 11 on volume 1000 adds 100. Bar 1 is never written.
      m_PriceVolumeTrendValue = (((Source.getValue(Data.getPosition) - Source.getValue(Data.getPosition - 1)) / Source.getValue(Data.getPosition - 1)) * _
                                 Volume.getValue(Data.getPosition)) + m_PriceVolumeTrend.getValue(Data.getPosition - 1)

      m_PriceVolumeTrend.setValue(Data.getPosition, m_PriceVolumeTrendValue)

      Data.MoveNext()

      Application.DoEvents()

    Next

    Data.MoveFirst()

    PriceVolumeTrend = New TA_RecordSet
    PriceVolumeTrend.addField(m_PriceVolumeTrend)

    Exit Function

ErrorHandler:

    Err.Raise(1105, "Index.PriceVolumeTrend.UnexpectedError", "An unexpected error has occured")

  End Function
       
  '------------------------------------------------------------------------------------------------------------------
  'Positive Volume Index
  'Takes the first data value as 1.
  Public Function PositiveVolumeIndex(ByRef Data As TA_Database, ByRef Source As TA_Field, ByRef Volume As TA_Field, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
    
    Dim m_PositiveVolumeIndex As New TA_Field
    If FieldAliasName = "" Then FieldAliasName = "PositiveVolumeIndex"

    Dim m_RecordCount As Integer, iCounter As Integer
    Dim m_PriceVolumeTrendValue As Double

    m_RecordCount = Data.getRecordCount()

    On Error GoTo ErrorHandler

    m_PositiveVolumeIndex.initialize(m_RecordCount, FieldAliasName)

    Data.setPosition(2)

    ' Bar 1 is seeded with 1 so that later bars compound from it.
    m_PositiveVolumeIndex.setValue(1, 1)

    For iCounter = 2 To m_RecordCount

      ' Only a volume strictly higher than the previous bar's moves the index; equal volume
      ' carries it over. A rise scales the index by 1 + the price change ratio, for example 1 × (1
      ' + (10.5 - 10) / 10) = 1.05.
      If Volume.getValue(Data.getPosition) > Volume.getValue(Data.getPosition - 1) Then
        m_PriceVolumeTrendValue = m_PositiveVolumeIndex.getValue(Data.getPosition - 1) + _
                                  ((Source.getValue(Data.getPosition) - Source.getValue(Data.getPosition - 1)) / _
                                  Source.getValue(Data.getPosition - 1)) * m_PositiveVolumeIndex.getValue(Data.getPosition - 1)
      Else
        m_PriceVolumeTrendValue = m_PositiveVolumeIndex.getValue(Data.getPosition - 1)
      End If

      m_PositiveVolumeIndex.setValue(Data.getPosition, m_PriceVolumeTrendValue)

      Data.MoveNext()

      Application.DoEvents()

    Next

    Data.MoveFirst()

    PositiveVolumeIndex = New TA_RecordSet
    PositiveVolumeIndex.addField(m_PositiveVolumeIndex)

    Exit Function

ErrorHandler:

    Err.Raise(1105, "Index.PositiveVolumeIndex.UnexpectedError", "An unexpected error has occured")

  End Function
   
  '------------------------------------------------------------------------------------------------------------------
  'will provide negative volume index data
  'Takes the first data value as 1.
  Public Function NegativeVolumeIndex(ByRef Data As TA_Database, ByRef Source As TA_Field, ByRef Volume As TA_Field, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
    
    Dim m_NegativeVolumeIndex As New TA_Field
    If FieldAliasName = "" Then FieldAliasName = "NegativeVolumeIndex"

    Dim m_RecordCount As Integer, iCounter As Integer
    Dim m_PriceVolumeTrendValue As Double

    m_RecordCount = Data.getRecordCount()

    On Error GoTo ErrorHandler

    m_NegativeVolumeIndex.initialize(m_RecordCount, FieldAliasName)

    Data.setPosition(2)

    m_NegativeVolumeIndex.setValue(1, 1)

    For iCounter = 2 To m_RecordCount

      ' Only a volume strictly lower than the previous bar's moves the index; equal volume carries
      ' it over.
      If Volume.getValue(Data.getPosition) < Volume.getValue(Data.getPosition - 1) Then
        m_PriceVolumeTrendValue = m_NegativeVolumeIndex.getValue(Data.getPosition - 1) + _
                                  ((Source.getValue(Data.getPosition) - Source.getValue(Data.getPosition - 1)) / _
                                  Source.getValue(Data.getPosition - 1)) * m_NegativeVolumeIndex.getValue(Data.getPosition - 1)
      Else
        m_PriceVolumeTrendValue = m_NegativeVolumeIndex.getValue(Data.getPosition - 1)
      End If

      m_NegativeVolumeIndex.setValue(Data.getPosition, m_PriceVolumeTrendValue)

      Data.MoveNext()

      Application.DoEvents()

    Next

    Data.MoveFirst()

    NegativeVolumeIndex = New TA_RecordSet
    NegativeVolumeIndex.addField(m_NegativeVolumeIndex)

    Exit Function

ErrorHandler:

    Err.Raise(1105, "Index.NegativeVolumeIndex.UnexpectedError", "An unexpected error has occured")

  End Function
  
  '------------------------------------------------------------------------------------------------------------------
  Public Function Performance(ByRef Data As TA_Database, ByRef Source As TA_Field, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
    
    Dim m_Performance As New TA_Field
    On Error GoTo ErrorHandler
    
    If FieldAliasName = "" Then FieldAliasName = "Performance"

    Dim m_RecordCount As Integer, iCounter As Integer
    Dim m_PerformanceValue As Double
    Dim FirstValue As Double

    m_RecordCount = Data.getRecordCount()

    m_Performance.initialize(m_RecordCount, FieldAliasName)

    Data.setPosition(2)

    ' This reads by index, not through the cursor, so the base is always bar 1. Example: a base of
    ' 20 and a current value of 25 give 25. Bar 1 itself is not written.
    FirstValue = Source.getValue(1)
      
    For iCounter = 2 To m_RecordCount

      m_PerformanceValue = (Source.getValue(Data.getPosition) - FirstValue) / FirstValue * 100

      m_Performance.setValue(Data.getPosition, m_PerformanceValue)

      Data.MoveNext()

      Application.DoEvents()

    Next

    Data.MoveFirst()

    Performance = New TA_RecordSet
    Performance.addField(m_Performance)

    Exit Function

ErrorHandler:

    Err.Raise(1105, "Index.Performance.UnexpectedError", "An unexpected error has occured")

  End Function
   
  '------------------------------------------------------------------------------------------------------------------
  Public Function OnBalanceVolume(ByRef Data As TA_Database, ByRef Source As TA_Field, ByRef Volume As TA_Field, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
    
    Dim m_OnBalanceVolume As New TA_Field
    On Error GoTo ErrorHandler

    If FieldAliasName = "" Then FieldAliasName = "OnBalanceVolume"

    Dim m_RecordCount As Integer, iCounter As Integer
    Dim m_PriceVolumeTrendValue As Double

    m_RecordCount = Data.getRecordCount()

    m_OnBalanceVolume.initialize(m_RecordCount, FieldAliasName)

    Data.setPosition(2)

    For iCounter = 2 To m_RecordCount

      ' An up close adds the bar's volume, a down close subtracts it, and an unchanged close
      ' carries the total. Bar 1 is not written. Example: with bar 1 at 0, bar 2 up on 500 and bar
      ' 3 down on 200 give 500 and then 300.
      If Source.getValue(Data.getPosition - 1) < Source.getValue(Data.getPosition) Then
        m_PriceVolumeTrendValue = m_OnBalanceVolume.getValue(Data.getPosition - 1) + Volume.getValue(Data.getPosition)
      ElseIf Source.getValue(Data.getPosition) < Source.getValue(Data.getPosition - 1) Then
        m_PriceVolumeTrendValue = m_OnBalanceVolume.getValue(Data.getPosition - 1) - Volume.getValue(Data.getPosition)
      Else
        m_PriceVolumeTrendValue = m_OnBalanceVolume.getValue(Data.getPosition - 1)
      End If

      m_OnBalanceVolume.setValue(Data.getPosition, m_PriceVolumeTrendValue)

      Data.MoveNext()

      Application.DoEvents()

    Next

    Data.MoveFirst()

    OnBalanceVolume = New TA_RecordSet
    OnBalanceVolume.addField(m_OnBalanceVolume)

    Exit Function

ErrorHandler:

    Err.Raise(1105, "Index.OnBalanceVolume.UnexpectedError", "An unexpected error has occured")

  End Function
 
  '------------------------------------------------------------------------------------------------------------------
  'Mass Index
  'The Mass Index is an indicator that uses the high-low range to identify trend reversals based on range expansions. The
  'range widens as volatility increases and narrows as volatility decreases.  Unlike other trading systems and indicators,
  'the Mass Index does not consider a trend's price or direction, just its range.  Price extremes are often obvious to the
  'naked eye; it's the narrowing of price extremes that indicates the Mass Index is rising and a reversal is coming. The
  'Mass Index line fluctuates around a baseline of 1.0, without a specific upper or lower bound.
  Public Function MassIndex(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
    
    Dim m_MassIndex As New TA_Field
    Dim General As New TA_General
    Dim MovingAverage As New TA_MovingAverage
    
    On Error GoTo ErrorHandler
    
    If FieldAliasName = "" Then FieldAliasName = "MassIndex"
    
    Dim iCounter As Integer, iCounter2 As Integer, m_RecordCount As Integer
    Dim m_Summation As Double
    
    m_RecordCount = Data.getRecordCount
    
    If (Periods < 1 Or Periods > m_RecordCount) Then
      Err.Raise(1101, "Index.MassIndex", "Invalid Periods")
    End If
    
    m_MassIndex.initialize(m_RecordCount, FieldAliasName)
    
    Dim m_HighMinusLow As TA_RecordSet = General.HighMinusLow(Data, OHLCV, "HML")
    ' Both averages use a fixed period of 9; Periods only sets the summation window. Each result
    ' holds its own field named "EMA".
    Dim m_MovingAverage As TA_RecordSet = MovingAverage.ExponentialMovingAverage(Data, m_HighMinusLow.getField("HML"), 9, "EMA")
    Dim m_MovingAverage2 As TA_RecordSet = MovingAverage.ExponentialMovingAverage(Data, m_MovingAverage.getField("EMA"), 9, "EMA")
    
    Data.setPosition(Periods * 2 + 1)
    
    ' Each pass sums EMA / EMA-of-EMA over bars iCounter - Periods to iCounter - 1 and writes the
    ' sum on the last of those bars. With Periods 25 the first value lands on bar 50, summing bars
    ' 26 to 50.
    For iCounter = Periods * 2 + 1 To m_RecordCount + 1
    
      m_Summation = 0
      
      Data.setPosition(iCounter - Periods)
    
        For iCounter2 = 1 To Periods
        
          ' A ratio of 1 on every bar gives a sum equal to Periods, for example 25. A zero in the
          ' second average yields infinity or NaN.
          m_Summation = m_Summation + (m_MovingAverage.getValue("EMA", Data.getPosition) / m_MovingAverage2.getValue("EMA", Data.getPosition))
          Data.MoveNext()
          
        Next
        
        Data.MovePrevious()
        
        m_MassIndex.setValue(Data.getPosition, m_Summation)
        
        Data.MoveNext()
        
        Application.DoEvents()
      
    Next
    
    Data.MoveFirst()
    
    MassIndex = New TA_RecordSet
    MassIndex.addField(m_MassIndex)
    
    Exit Function
    
ErrorHandler:
    
    Err.Raise(1105, "Index.MassIndex.UnexpectedError", "An unexpected error has occured")
  
  End Function
  
  '------------------------------------------------------------------------------------------------------------------
  'Chakin Money Flow
  'The Chaikin Money Flow indicator measures the volume flow in or out of a commodity. It assumes money flows in when
  'prices close in the upper part of the day's range. A rising indicator would suggest accumulation of the stock or commodity
  'and confirm a rising price trend. A declining indicator would suggest distribution and is used to confirm a declining price trend.
  '   Money Flow Volume = (Close - Low) - (High - Close) / (High - Low) x V olume
  '   Periods Money Flow Volume
  '   21 Period Sum
  '   21 Period Sum Volume
  '   Chaikin Oscillator = 21 Period Sum Money Flow Volume / 21 Period Sum Volume
  Public Function ChaikinMoneyFlow(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
    
    Dim m_ChaikinMoneyFlow As New TA_Field
    On Error GoTo ErrorHandler
    
    If FieldAliasName = "" Then FieldAliasName = "ChaikinMoneyFlow"

    Dim m_RecordCount As Integer, iCounter As Integer, iCounter2 As Integer
    Dim m_MoneyFlowVolume As Double
    Dim m_SumVolume As Double
    Dim m_Volume As Double

    m_RecordCount = Data.getRecordCount

    m_ChaikinMoneyFlow.initialize(m_RecordCount, FieldAliasName)

    ' Periods is not checked. Each value covers the Periods bars ending at iCounter, read by
    ' index. The first value covers bars 2 to Periods + 1, and bar 1 is never read.
    For iCounter = Periods + 1 To m_RecordCount

      m_MoneyFlowVolume = 0
      m_SumVolume = 0

      For iCounter2 = 0 To Periods - 1

        m_Volume = OHLCV.getValue("Volume", iCounter - iCounter2)

        ' The multiplier ((C - L) - (H - C)) / (H - L) runs from -1 to 1. Example: H 12, L 10 and
        ' C 11.5 give (1.5 - 0.5) / 2 = 0.5. A bar with High equal to Low yields NaN or infinity.
        m_MoneyFlowVolume = m_MoneyFlowVolume + ((((OHLCV.getValue("Close", iCounter - iCounter2) - OHLCV.getValue("Low", iCounter - iCounter2)) - _
                            (OHLCV.getValue("High", iCounter - iCounter2) - OHLCV.getValue("Close", iCounter - iCounter2))) / _
                            (OHLCV.getValue("High", iCounter - iCounter2) - OHLCV.getValue("Low", iCounter - iCounter2))) * m_Volume)

        m_SumVolume = m_SumVolume + m_Volume

      Next

      Dim m_Temp As Double = m_MoneyFlowVolume / m_SumVolume
      
      m_ChaikinMoneyFlow.setValue(iCounter, m_Temp)

      Application.DoEvents()

    Next

    Data.MoveFirst()

    ChaikinMoneyFlow = New TA_RecordSet
    ChaikinMoneyFlow.addField(m_ChaikinMoneyFlow)    


    Exit Function


ErrorHandler:

    Err.Raise(1105, "Index.ChaikinMoneyFlow.UnexpectedError", "An unexpected error has occured")

  End Function
  
  '------------------------------------------------------------------------------------------------------------------
  'Stochastic Momentum Index
  '
  'Index
  'It relationships the distance between two long moving-averaged High
  'Low lines to the location of the Close minus the midpart of the 2 HHLL values.
  '
  '
  'It has an oversold position where the SMI line crosses below the lower band
  'in the proximity of such i.e. -40, and is considered to be exiting an oversold
  'trading region when it rises back above it.
  '
  Public Function StochasticMomentumIndex(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, ByVal KPeriods As Integer, ByVal KSmooth As Integer, ByVal KDoubleSmooth As Integer, ByVal DPeriods As Integer, _
                                          ByVal MAType As Integer, ByVal PctD_MAType As Integer, ByVal TP As String) As TA_RecordSet
    
    Dim m_HHV As TA_Field
    Dim m_LLV As TA_Field
    Dim MovingAverage As New TA_MovingAverage
    Dim m_CHHLL As New TA_Field
    Dim m_HHLL As New TA_Field
    Dim m_PercentK As New TA_Field
    Dim m_PercentD As New TA_Field
    Dim General As New TA_General
    Dim m_RecordCount As Integer, iCounter As Integer
    Dim m_MovingAverage As TA_RecordSet
    
    ' HHV, LLV and the first %K bar all receive this reduced value.
    KPeriods = KPeriods - 1
   
    m_RecordCount = Data.getRecordCount()
    
    ' The field names are fixed as "%K" and "%D", and this method takes no alias.
    m_PercentK.initialize(m_RecordCount, "%K")
    m_PercentD.initialize(m_RecordCount, "%D")
    
    On Error GoTo ErrorHandler
    
    m_HHV = General.HHV(Data, OHLCV.getField("High"), KPeriods, "HHV").getField("HHV")
    m_LLV = General.LLV(Data, OHLCV.getField("Low"), KPeriods, "LLV").getField("LLV")
    
    m_HHLL.initialize(m_RecordCount, "HHLL")

    For iCounter = 1 To m_RecordCount
      m_HHLL.setValue(iCounter, m_HHV.getValue(iCounter) - m_LLV.getValue(iCounter))
      Application.DoEvents()
    Next

    m_CHHLL.initialize(m_RecordCount, "CHHLL")

    For iCounter = 1 To m_RecordCount
      m_CHHLL.setValue(iCounter, OHLCV.getValue("Close", iCounter) - 0.5 * (m_HHV.getValue(iCounter) + m_LLV.getValue(iCounter)))
      Application.DoEvents()
    Next

    ' The numerator and the denominator get the same smoothing in the same order, KSmooth and then
    ' KDoubleSmooth. A length of 1 or less skips that pass.
    If KSmooth > 1 Then
      ' MAType codes: 1 simple, 2 exponential, 3 time series, 4 variable, 5 triangular, 6
      ' weighted, 7 VIDYA with a fixed 0.65.
      Select Case MAType
        Case 1   'Simple
          ' Each result names its field "CHHLL" so that the getField below finds it.
          m_MovingAverage = MovingAverage.SimpleMovingAverage(Data, m_CHHLL, KSmooth, "CHHLL")
        Case 2   'Exponential
          m_MovingAverage = MovingAverage.ExponentialMovingAverage(Data, m_CHHLL, KSmooth, "CHHLL")
        Case 3   'Time series
          m_MovingAverage = MovingAverage.TimeSeriesMovingAverage(Data, m_CHHLL, KSmooth, "CHHLL")
        Case 5   'Triangular
          m_MovingAverage = MovingAverage.TriangularMovingAverage(Data, m_CHHLL, KSmooth, "CHHLL")
        Case 4   'Variable
          m_MovingAverage = MovingAverage.VariableMovingAverage(Data, m_CHHLL, KSmooth, "CHHLL")
        Case 6   'Weighted
          m_MovingAverage = MovingAverage.WeightedMovingAverage(Data, m_CHHLL, KSmooth, "CHHLL")
        Case 7   'VIDYA
          m_MovingAverage = MovingAverage.VIDYA(Data, m_CHHLL, KSmooth, 0.65, "CHHLL")
      End Select
      m_CHHLL = m_MovingAverage.getField("CHHLL")
    End If
    
    If KDoubleSmooth > 1 Then
      Select Case MAType
        Case 1   'Simple
          m_MovingAverage = MovingAverage.SimpleMovingAverage(Data, m_CHHLL, KDoubleSmooth, "CHHLL")
        Case 2   'Exponential
          m_MovingAverage = MovingAverage.ExponentialMovingAverage(Data, m_CHHLL, KDoubleSmooth, "CHHLL")
        Case 3   'Time series
          m_MovingAverage = MovingAverage.TimeSeriesMovingAverage(Data, m_CHHLL, KDoubleSmooth, "CHHLL")
        Case 5   'Triangular
          m_MovingAverage = MovingAverage.TriangularMovingAverage(Data, m_CHHLL, KDoubleSmooth, "CHHLL")
        Case 4   'Variable
          m_MovingAverage = MovingAverage.VariableMovingAverage(Data, m_CHHLL, KDoubleSmooth, "CHHLL")
        Case 6   'Weighted
          m_MovingAverage = MovingAverage.WeightedMovingAverage(Data, m_CHHLL, KDoubleSmooth, "CHHLL")
        Case 7   'VIDYA
          m_MovingAverage = MovingAverage.VIDYA(Data, m_CHHLL, KDoubleSmooth, 0.65, "CHHLL")
      End Select
      m_CHHLL = m_MovingAverage.getField("CHHLL")
    End If
    
    If KSmooth > 1 Then
      Select Case MAType
        Case 1   'Simple
          m_MovingAverage = MovingAverage.SimpleMovingAverage(Data, m_HHLL, KSmooth, "HHLL")
        Case 2   'Exponential
          m_MovingAverage = MovingAverage.ExponentialMovingAverage(Data, m_HHLL, KSmooth, "HHLL")
        Case 3   'Time series
          m_MovingAverage = MovingAverage.TimeSeriesMovingAverage(Data, m_HHLL, KSmooth, "HHLL")
        Case 5   'Triangular
          m_MovingAverage = MovingAverage.TriangularMovingAverage(Data, m_HHLL, KSmooth, "HHLL")
        Case 4   'Variable
          m_MovingAverage = MovingAverage.VariableMovingAverage(Data, m_HHLL, KSmooth, "HHLL")
        Case 6   'Weighted
          m_MovingAverage = MovingAverage.WeightedMovingAverage(Data, m_HHLL, KSmooth, "HHLL")
        Case 7   'VIDYA
          m_MovingAverage = MovingAverage.VIDYA(Data, m_HHLL, KSmooth, 0.65, "HHLL")
      End Select
      m_HHLL = m_MovingAverage.getField("HHLL")
    End If
    
    If KDoubleSmooth > 1 Then
      Select Case MAType
        Case 1   'Simple
          m_MovingAverage = MovingAverage.SimpleMovingAverage(Data, m_HHLL, KDoubleSmooth, "HHLL")
        Case 2   'Exponential
          m_MovingAverage = MovingAverage.ExponentialMovingAverage(Data, m_HHLL, KDoubleSmooth, "HHLL")
        Case 3   'Time series
          m_MovingAverage = MovingAverage.TimeSeriesMovingAverage(Data, m_HHLL, KDoubleSmooth, "HHLL")
        Case 5   'Triangular
          m_MovingAverage = MovingAverage.TriangularMovingAverage(Data, m_HHLL, KDoubleSmooth, "HHLL")
        Case 4   'Variable
          m_MovingAverage = MovingAverage.VariableMovingAverage(Data, m_HHLL, KDoubleSmooth, "HHLL")
        Case 6   'Weighted
          m_MovingAverage = MovingAverage.WeightedMovingAverage(Data, m_HHLL, KDoubleSmooth, "HHLL")
        Case 7   'VIDYA
          m_MovingAverage = MovingAverage.VIDYA(Data, m_HHLL, KDoubleSmooth, 0.65, "HHLL")
      End Select
      m_HHLL = m_MovingAverage.getField("HHLL")
    End If
    
    ' The loop starts at the reduced KPeriods + 1, which equals the KPeriods passed by the caller.
    ' Earlier %K bars keep their initialized values.
    For iCounter = KPeriods + 1 To m_RecordCount
      ' %K = 100 × (close minus range midpoint) / half the range. Example: a close 2 above the
      ' midpoint of a range 8 wide gives 100 × 2 / 4 = 50. A zero range yields infinity or NaN.
      m_PercentK.setValue(iCounter, 100 * (m_CHHLL.getValue(iCounter) / (0.5 * m_HHLL.getValue(iCounter))))
      Application.DoEvents()
    Next
    
    ' With DPeriods of 1 or less, %D is not filled from %K and stays as initialized.
    If DPeriods > 1 Then
      Select Case PctD_MAType
        Case 1   'Simple
          m_MovingAverage = MovingAverage.SimpleMovingAverage(Data, m_PercentK, DPeriods, "%D")
        Case 2   'Exponential
          m_MovingAverage = MovingAverage.ExponentialMovingAverage(Data, m_PercentK, DPeriods, "%D")
        Case 3   'Time series
          m_MovingAverage = MovingAverage.TimeSeriesMovingAverage(Data, m_PercentK, DPeriods, "%D")
        Case 5   'Triangular
          m_MovingAverage = MovingAverage.TriangularMovingAverage(Data, m_PercentK, DPeriods, "%D")
        Case 4   'Variable
          m_MovingAverage = MovingAverage.VariableMovingAverage(Data, m_PercentK, DPeriods, "%D")
        Case 6   'Weighted
          m_MovingAverage = MovingAverage.WeightedMovingAverage(Data, m_PercentK, DPeriods, "%D")
        Case 7   'VIDYA
          m_MovingAverage = MovingAverage.VIDYA(Data, m_PercentK, DPeriods, 0.65, "%D")
      End Select
      m_PercentD = m_MovingAverage.getField("%D")
    End If
    
    Data.MoveFirst()
    
    StochasticMomentumIndex = New TA_RecordSet
    
    ' Only the requested line is returned. Any TP other than "%K" or "%D" returns a record set
    ' with no field.
    Select Case TP
      Case "%K"
        StochasticMomentumIndex.addField(m_PercentK)
      Case "%D"
        StochasticMomentumIndex.addField(m_PercentD)
    End Select
    
    Exit Function
    
ErrorHandler:
    
    Err.Raise(1105, "Index.StochasticMomentumIndex.UnexpectedError", "An unexpected error has occured")
    
  End Function
  
  '------------------------------------------------------------------------------------------------------------------
  'Commodity Channel Index
  '
  'The commodity channel index (CCI) is a technical indicator that measures the difference between a security's price c..
  '
  '   TP = (High + Low + Close) / 3
  '   CCI = (TP - SMA(TP, n)) / (0.015 * AVGDEV(TP, n))
  '   n = number of periods
  Public Function CommodityChannelIndex(Data As TA_Database, OHLCV As TA_RecordSet, Periods As Integer, Optional FieldAliasName As String = "CCI") As TA_RecordSet
    
    Dim CommodityChannelIndexResult As New TA_RecordSet
    Dim TypicalPriceResult, TypicalPriceSMAResult As TA_RecordSet
    Dim General As New TA_General
    Dim MovingAverage As New TA_MovingAverage
    Dim cci As New TA_Field
    ' One As clause types every name in the list, so all three are Integer. The same holds for the
    ' declarations around it.
    Dim m_RecordCount, i, j As Integer
    Dim m_TotalDeviation, m_MeanDeviation, m_CommodityChannelIndex As Double
    
    On Error GoTo ErrorHandler
    
    m_RecordCount = Data.getRecordCount()
    
    ' Periods is not checked, and the alias defaults to "CCI".
    cci.initialize(m_RecordCount, FieldAliasName)
    
    TypicalPriceResult = General.TypicalPrice(Data, OHLCV, "TP")
    TypicalPriceSMAResult = MovingAverage.SimpleMovingAverage(Data, TypicalPriceResult.getField("TP"), Periods, "TPMA")
    
    ' The first 2 × Periods bars are set to 0. The loop below then overwrites bar 2 × Periods.
    For i = 1 To Periods * 2
      cci.setValue(i, 0.0)
    Next
    
    For i = Periods * 2 To m_RecordCount
      m_TotalDeviation = 0.0
      ' The mean deviation takes the Periods bars of the window from this bar's average.
      For j = i - Periods + 1 To i
        m_MeanDeviation = Math.Abs(TypicalPriceResult.getField("TP").getValue(j) - TypicalPriceSMAResult.getField("TPMA").getValue(i))
        m_TotalDeviation = m_TotalDeviation + m_MeanDeviation
      Next
      m_TotalDeviation = m_TotalDeviation / Periods
      ' 0.015 is the standard CCI scale. Example: a TP 3 above its average with a mean deviation
      ' of 2 gives 3 / (2 × 0.015) = 100. A zero deviation yields infinity or NaN.
      m_CommodityChannelIndex = (TypicalPriceResult.getField("TP").getValue(i) - TypicalPriceSMAResult.getField("TPMA").getValue(i)) / (m_TotalDeviation * 0.015)
      cci.setValue(i, m_CommodityChannelIndex)
    Next
    
    Data.MoveFirst()
    
    CommodityChannelIndexResult.addField(cci)
    
    ' Returning here keeps the success path from falling into the handler.
    Return CommodityChannelIndexResult
    
ErrorHandler:
    
    Err.Raise(1105, "Index.CommodityChannelIndex.UnexpectedError", "An unexpected error has occured")
    
  End Function
  
  '------------------------------------------------------------------------------------------------------------------
   'Historical Volatility
   '
   'The standard deviation of the logarithmic price changes over the given periods, annualized by the square root of
   'the number of bars in a year.
   Public Function HistoricalVolatility(Data As TA_Database, Source As TA_Field, Optional Periods As Integer = 30, Optional BarHistory As Integer = 365, Optional StandardDeviations As Integer = 2, Optional FieldAliasName As String = "Historical Volatility") As TA_RecordSet
   
   Dim HistoricalVolatilityResult As New TA_RecordSet
   Dim m_HistoricalVolatility As New TA_Field
   Dim m_RecordCount, iCounter As Integer
   Dim m_MovingAverageResult As TA_RecordSet
   Dim m_PriceChange, m_StandardDeviation As Double
   Dim General As New TA_General
   
   On Error GoTo ErrorHandler
   
   ' The record count comes from Source, not from Data.
   m_RecordCount = Source.getRecordCount
   
   m_HistoricalVolatility.initialize(m_RecordCount, FieldAliasName)
   
  ' Need to standardize the data
   For iCounter = 2 To m_RecordCount
    
     ' The natural log of the price ratio. Example: 110 over 100 gives about 0.0953. A zero or
     ' negative price gives -infinity or NaN rather than an error. Bar 1 gets no change.
     m_PriceChange = Math.Log(Source.getValue(iCounter) / Source.getValue(iCounter - 1))
     m_HistoricalVolatility.setValue(iCounter, m_PriceChange)

   Next
   
   'set this 1 for N or N-1 when calculating the standard deviation
   m_MovingAverageResult = General.StandardDeviation(Data, m_HistoricalVolatility, Periods, StandardDeviations, 1, "STDV")
   
   General = Nothing
   
   
   ' annualize the historical volatility
    For iCounter = 2 To m_RecordCount
       ' This field held the log changes and is overwritten only after StandardDeviation has
       ' produced STDV from them. Annualizing multiplies by the square root of BarHistory: a
       ' deviation of 0.01 with 365 bars gives 0.01 × 19.105 ≈ 0.191, a fraction rather than a
       ' percent.
       m_StandardDeviation = m_MovingAverageResult.getValue("STDV", iCounter) * Math.Sqrt(BarHistory)
       m_HistoricalVolatility.setValue(iCounter, m_StandardDeviation)
    Next
    
   m_MovingAverageResult = Nothing
  
   HistoricalVolatilityResult.addField(m_HistoricalVolatility)
   Data.MoveFirst()
   
   Return HistoricalVolatilityResult
   
ErrorHandler:
   Err.Raise(1105, "Index.HistoricalVolatility.UnexpectedError", "An unexpected error has occured")
   
 End Function
  
End Class
