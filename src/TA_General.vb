' Computes technical-analysis series over bar data. Each indicator method reads 1-based bar values
' from TA_Field inputs and writes results into a new TA_Field sized to the database record count.
' It then returns that field wrapped in a TA_RecordSet under a caller-chosen or default name.
' Methods that take a TA_Database move its cursor as they loop and leave it on the first record.
' PriceROC, VolumeROC and StandardDeviation read source values at the cursor position, and
' StandardDeviation gets its average from TA_MovingAverage. MaxValue, MinValue and the BarSince
' date methods turn bar indexes into dates through the Date field of ScanrsOHLCV, and each method
' reports unexpected failures as error 1105.
Imports System.Runtime.InteropServices

''' <summary>
''' Exposed to COM under a fixed ProgId. It declares no fields, so each call depends only on its
''' arguments, the database cursor and ScanrsOHLCV.
''' </summary>
<ProgId("General_NET.General")> Public Class TA_General
    ''' <summary>
    ''' Highest High over a trailing window of Periods+1 bars ending at each bar. For example, with
    ''' Periods 2, bar 3 compares bars 3, 2 and 1. Bars 1 to Periods are never written and keep
    ''' whatever initialize leaves in them.
    ''' </summary>
    Public Function HHV(ByRef Data As TA_Database, ByRef High As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim HHVField As New TA_Field
        Dim HVal As Double
        Dim Index1 As Integer
        Dim Index2 As Integer
        Dim RecordCount As Integer
        Dim RS As New TA_RecordSet
        On Error GoTo ErrHandler
        ' An empty alias falls back to the indicator name, which becomes the output field's name
        ' inside the returned record set.
        If FieldAliasName = "" Then
            FieldAliasName = "HHV"
        End If
        RecordCount = Data.getRecordCount
        HHVField.initialize(RecordCount, FieldAliasName)
        ' The cursor only moves in step with the loop; values are read by explicit index. The
        ' cursor is reset to the first record before returning.
        Data.MoveFirst()
        ' Starting at Periods+1 keeps the lowest index read, Index2 minus Periods, at 1 or above.
        For Index2 = Periods + 1 To RecordCount
            HVal = High.getValue(Index2)
            For Index1 = Index2 To Index2 - Periods Step -1
                If High.getValue(Index1) > HVal Then
                    HVal = High.getValue(Index1)
                End If
            Next Index1
            HHVField.setValue(Index2, HVal)
            Data.MoveNext()
            ' DoEvents processes pending window messages between bars so a UI caller stays
            ' responsive, but other event code can run in the middle of the calculation.
            System.Windows.Forms.Application.DoEvents()
        Next Index2
        Data.MoveFirst()
        RS.addField(HHVField)
        Return RS
' Reached only through an error, because Return exits before this label. Any failure is re-raised
' as 1105 with the method name in the source.
ErrHandler:
        Err.Raise(1105, "General.HHV.UnexpectedError", "An unexpected error has occured")
    End Function
    ''' <summary>
    ''' HHV with the comparison reversed. For example, Lows 5, 3, 4 on bars 1 to 3 with Periods 2
    ''' give 3 at bar 3; earlier bars stay unwritten.
    ''' </summary>
    Public Function LLV(ByRef Data As TA_Database, ByRef Low As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim LLVField As New TA_Field
        Dim LVal As Double
        Dim Index1 As Integer
        Dim Index2 As Integer
        Dim RecordCount As Integer
        Dim RS As New TA_RecordSet
        On Error GoTo ErrHandler
        If FieldAliasName = "" Then
            FieldAliasName = "LLV"
        End If
        RecordCount = Data.getRecordCount
        LLVField.initialize(RecordCount, FieldAliasName)
        Data.MoveFirst()
        For Index2 = Periods + 1 To RecordCount
            LVal = Low.getValue(Index2)
            For Index1 = Index2 To Index2 - Periods Step -1
                If Low.getValue(Index1) < LVal Then
                    LVal = Low.getValue(Index1)
                End If
            Next Index1
            LLVField.setValue(Index2, LVal)
            Data.MoveNext()
            System.Windows.Forms.Application.DoEvents()
        Next Index2
        Data.MoveFirst()
        RS.addField(LLVField)
        Return RS
ErrHandler:
        Err.Raise(1105, "General.LLV.UnexpectedError", "An unexpected error has occured")
    End Function
    ''' <summary>
    ''' Bar range for every record, read by field name from OHLCV, so that record set needs High and
    ''' Low fields with at least getRecordCount values. High 12 and Low 8 give 4.
    ''' </summary>
    Public Function HighMinusLow(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim HML As New TA_Field
        Dim Value As Double
        Dim Index As Integer
        Dim RecordCount As Integer
        Dim RS As New TA_RecordSet
        On Error GoTo ErrHandler
        If FieldAliasName = "" Then
            FieldAliasName = "HighMinusLow"
        End If
        RecordCount = Data.getRecordCount
        HML.initialize(RecordCount, FieldAliasName)
        Data.MoveFirst()
        For Index = 1 To RecordCount
            Value = OHLCV.getField("High").getValue(Index) - OHLCV.getField("Low").getValue(Index)
            HML.setValue(Index, Value)
            Data.MoveNext()
            System.Windows.Forms.Application.DoEvents()
        Next Index
        Data.MoveFirst()
        RS.addField(HML)
        Return RS
ErrHandler:
        Err.Raise(1105, "General.HighMinusLow.UnexpectedError", "An unexpected error has occured")
    End Function
    ''' <summary>
    ''' Midpoint of each bar's range: High 12 and Low 8 give (12+8)/2 = 10.
    ''' </summary>
    Public Function MedianPrice(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim MP As New TA_Field
        Dim Value As Double
        Dim Index As Integer
        Dim RecordCount As Integer
        Dim RS As New TA_RecordSet
        On Error GoTo ErrHandler
        If FieldAliasName = "" Then
            FieldAliasName = "MedianPrice"
        End If
        RecordCount = Data.getRecordCount
        MP.initialize(RecordCount, FieldAliasName)
        Data.MoveFirst()
        For Index = 1 To RecordCount
            Value = (OHLCV.getField("High").getValue(Index) + OHLCV.getField("Low").getValue(Index)) / 2
            MP.setValue(Index, Value)
            Data.MoveNext()
            System.Windows.Forms.Application.DoEvents()
        Next Index
        Data.MoveFirst()
        RS.addField(MP)
        Return RS
ErrHandler:
        Err.Raise(1105, "General.MedianPrice.UnexpectedError", "An unexpected error has occured")
    End Function
    ''' <summary>
    ''' Average of High, Low and Close per bar: 12, 8 and 10 give 30/3 = 10. It also requires a
    ''' Close field in OHLCV.
    ''' </summary>
    Public Function TypicalPrice(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim TP As New TA_Field
        Dim Value As Double
        Dim Index As Integer
        Dim RecordCount As Integer
        Dim RS As New TA_RecordSet
        On Error GoTo ErrHandler
        If FieldAliasName = "" Then
            FieldAliasName = "TypicalPrice"
        End If
        RecordCount = Data.getRecordCount
        TP.initialize(RecordCount, FieldAliasName)
        Data.MoveFirst()
        For Index = 1 To RecordCount
            Value = (OHLCV.getField("High").getValue(Index) + OHLCV.getField("Low").getValue(Index) + OHLCV.getField("Close").getValue(Index)) / 3
            TP.setValue(Index, Value)
            Data.MoveNext()
            System.Windows.Forms.Application.DoEvents()
        Next Index
        Data.MoveFirst()
        RS.addField(TP)
        Return RS
ErrHandler:
        Err.Raise(1105, "General.TypicalPrice.UnexpectedError", "An unexpected error has occured")
    End Function
    ''' <summary>
    ''' Close counts twice in a four-part average: High 12, Low 8 and Close 11 give (12+8+22)/4 =
    ''' 10.5.
    ''' </summary>
    Public Function WeightedClose(ByRef Data As TA_Database, ByRef OHLCV As TA_RecordSet, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim WC As New TA_Field
        Dim Value As Double
        Dim Index As Integer
        Dim RecordCount As Integer
        Dim RS As New TA_RecordSet
        On Error GoTo ErrHandler
        If FieldAliasName = "" Then
            FieldAliasName = "WeightedClose"
        End If
        RecordCount = Data.getRecordCount
        WC.initialize(RecordCount, FieldAliasName)
        Data.MoveFirst()
        For Index = 1 To RecordCount
            Value = (OHLCV.getField("High").getValue(Index) + OHLCV.getField("Low").getValue(Index) + OHLCV.getField("Close").getValue(Index) * 2) / 4
            WC.setValue(Index, Value)
            Data.MoveNext()
            System.Windows.Forms.Application.DoEvents()
        Next Index
        Data.MoveFirst()
        RS.addField(WC)
        Return RS
ErrHandler:
        Err.Raise(1105, "General.WeightedClose.UnexpectedError", "An unexpected error has occured")
    End Function
    ''' <summary>
    ''' Percentage change in Volume against the value Periods bars earlier, written from bar
    ''' Periods+1 onward. Volume 200 then 250 with Periods 1 gives 25.
    ''' </summary>
    Public Function VolumeROC(ByRef Data As TA_Database, ByRef Volume As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim Value As Double
        Dim ROC As New TA_Field
        Dim PreviousValue As Double
        Dim Index As Integer
        Dim RecordCount As Integer
        Dim RS As New TA_RecordSet
        On Error GoTo ErrHandler
        If FieldAliasName = "" Then
            FieldAliasName = "VolumeROC"
        End If
        RecordCount = Data.getRecordCount
        ROC.initialize(RecordCount, FieldAliasName)
        ' The cursor starts at the first bar with a full lookback. Each pass steps it back Periods
        ' bars to read the earlier volume and then forward again, so the cursor stays on Index
        ' when the current volume is read.
        Data.setPosition(Periods + 1)
        For Index = Periods + 1 To RecordCount
            Data.setPosition(Data.getPosition - Periods)
            PreviousValue = Volume.getValue(Data.getPosition)
            Data.setPosition(Data.getPosition + Periods)
            ' When the earlier volume is zero the division is skipped. Value then keeps what it
            ' held from the previous bar, or zero on the first bar, and that value is written.
            If PreviousValue <> 0 Then
                Value = (Volume.getValue(Data.getPosition) - PreviousValue) / PreviousValue * 100
            End If
            ROC.setValue(Index, Value)
            Data.MoveNext()
            System.Windows.Forms.Application.DoEvents()
        Next Index
        Data.MoveFirst()
        RS.addField(ROC)
        Return RS
ErrHandler:
        Err.Raise(1105, "General.VolumeROC.UnexpectedError", "An unexpected error has occured")
    End Function
    ''' <summary>
    ''' Percentage change of Source against Periods bars back. For example, 50 then 55 with Periods
    ''' 1 gives (55-50)/50*100 = 10. No check is made on the earlier value before dividing.
    ''' </summary>
    Public Function PriceROC(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim ROC As New TA_Field
        Dim PreviousValue As Double
        Dim Value As Double
        Dim Index As Integer
        Dim RecordCount As Integer
        Dim RS As New TA_RecordSet
        On Error GoTo ErrHandler
        If FieldAliasName = "" Then
            FieldAliasName = "PriceROC"
        End If
        RecordCount = Data.getRecordCount
        ROC.initialize(RecordCount, FieldAliasName)
        Data.setPosition(Periods + 1)
        For Index = Periods + 1 To RecordCount
            ' Both reads use the cursor position, which starts at Periods+1 and advances with
            ' MoveNext, so it equals Index on every pass.
            PreviousValue = Source.getValue(Data.getPosition - Periods)
            Value = (Source.getValue(Data.getPosition) - PreviousValue) / PreviousValue * 100
            ROC.setValue(Index, Value)
            Data.MoveNext()
            System.Windows.Forms.Application.DoEvents()
        Next Index
        Data.MoveFirst()
        RS.addField(ROC)
        Return RS
ErrHandler:
        Err.Raise(1105, "General.PriceROC.UnexpectedError", "An unexpected error has occured")
    End Function
    ''' <summary>
    ''' Sums the products of absolute bar-to-bar changes, divides by RecordCount-2 and subtracts the
    ''' result from 1. For example, Source1 1, 3, 4 and Source2 2, 2, 5 give products 2*0 and 1*3.
    ''' That is a sum of 3, divided by 1, returning 1-3 = -2.
    ''' </summary>
    Public Function CorrelationAnalysis(ByRef Source1 As TA_Field, ByRef Source2 As TA_Field) As Double
        On Error GoTo ErrHandler
        Dim CorCoef As Double
        Dim Temp1, Temp2, Prod As Double
        Dim RecordCount As Integer
        Dim Index As Integer
        ' Only Source1's count bounds the loop, so Source2 must hold at least as many values. With
        ' exactly two records the divisor below is zero.
        RecordCount = Source1.getRecordCount
        For Index = 2 To RecordCount
            'Step1
            Temp1 = System.Math.Abs(Source1.getValue(Index) - Source1.getValue(Index - 1))
            Temp2 = System.Math.Abs(Source2.getValue(Index) - Source2.getValue(Index - 1))
            Prod = Temp1 * Temp2
            'Step2
            CorCoef = CorCoef + Prod
            System.Windows.Forms.Application.DoEvents()
        Next Index
        'Step3
        CorCoef = CorCoef / (RecordCount - 2)
        CorrelationAnalysis = 1 - CorCoef
        Exit Function
ErrHandler:
        Err.Raise(1105, "General.CorrelationAnalysis.UnexpectedError", "An unexpected error has occured")
    End Function
    ''' <summary>
    ''' Rolling deviation of Source from a chosen moving average over Periods bars, scaled by
    ''' StandardDeviations. Results are written from bar Periods+1 onward at the cursor position.
    ''' </summary>
    Public Function StandardDeviation(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer, ByVal StandardDeviations As Integer, ByVal MAType As Integer, Optional ByVal FieldAliasName As String = "") As TA_RecordSet
        Dim MA As New TA_MovingAverage
        Dim Index1 As Integer
        Dim Index2 As Integer
        Dim RecordCount As Integer
        Dim RS As New TA_RecordSet
        Dim StdDev As New TA_Field
        On Error GoTo ErrHandler
        RecordCount = Data.getRecordCount
        If FieldAliasName = "" Then
            FieldAliasName = "StandardDeviation"
        End If
        StdDev.initialize(RecordCount, FieldAliasName)
        ' While the moving average is built, any failure goes to L0 and surfaces as 1102 rather
        ' than the generic 1105.
        On Error GoTo L0
        ' Maps MAType to an average: 1 simple, 2 exponential, 3 time series, 4 variable, 5
        ' triangular, 6 weighted, 7 VIDYA with a fixed 0.65 argument. Each result lands in a field
        ' named Temp.
        Select Case MAType
            Case 1
                RS = MA.SimpleMovingAverage(Data, Source, Periods, "Temp")
            Case 2
                RS = MA.ExponentialMovingAverage(Data, Source, Periods, "Temp")
            Case 3
                RS = MA.TimeSeriesMovingAverage(Data, Source, Periods, "Temp")
            Case 5
                RS = MA.TriangularMovingAverage(Data, Source, Periods, "Temp")
            Case 4
                RS = MA.VariableMovingAverage(Data, Source, Periods, "Temp")
            Case 6
                RS = MA.WeightedMovingAverage(Data, Source, Periods, "Temp")
            Case 7
                RS = MA.VIDYA(Data, Source, Periods, 0.65, "Temp")
        End Select
        On Error GoTo ErrHandler
        Dim StandardDev As Double
        Dim MovingAverage As Double
        ' The cursor and Index2 advance together. Each pass walks the cursor back Periods bars and
        ' then restores it, so the write below goes to the current bar.
        Data.setPosition(Periods + 1)
        For Index2 = Periods + 1 To RecordCount
            StandardDev = 0
            MovingAverage = RS.getValue("Temp", Data.getPosition)
            For Index1 = 1 To Periods
                ' Every bar in the window is measured against the single average taken at the
                ' window's newest bar, not its own bar's average.
                StandardDev = StandardDev + System.Math.Pow(Source.getValue(Data.getPosition) - MovingAverage, 2)
                Data.MovePrevious()
            Next
            Data.setPosition(Data.getPosition + Periods)
            ' MovingAverage is reused to hold the result. For example, values 4 and 2 around an
            ' average of 3 give squares summing to 2; divided by 2 and square-rooted that is 1,
            ' and StandardDeviations 2 makes it 2.
            MovingAverage = StandardDeviations * System.Math.Sqrt(StandardDev / Periods)
            StdDev.setValue(Data.getPosition, MovingAverage)
            Data.MoveNext()
        Next Index2
        ' Dropping the Temp field keeps the intermediate average out of the record set handed
        ' back.
        RS.removeField("Temp")
        RS.addField(StdDev)
        Data.MoveFirst()
        StandardDeviation = RS
        MA = Nothing
        Exit Function
' Reached only when building the moving average fails; Exit Function above keeps the normal path
' out.
L0:     Err.Raise(1102, "General.StandardDeviation.MAError", "Error calculating moving average")
        Exit Function
ErrHandler:
        Err.Raise(1105, "General.StandardDeviation.UnexpectedError", "An unexpected error has occured")
    End Function
    ''' <summary>
    ''' Finds the largest Source value from StartPeriod to EndPeriod inclusive and returns its bar,
    ''' its value and its date text as a TA_Note.
    ''' </summary>
    Public Function MaxValue(ByRef Source As TA_Field, ByVal StartPeriod As Integer, ByVal EndPeriod As Integer) As TA_Note
        Dim Value As Double
        Dim Index As Integer
        Dim StoreAtPeriod As Integer
        Dim Note As String
        Dim Result As New TA_Note
        On Error GoTo ErrHandler
        ' The handler is already active, so this raise jumps to ErrHandler and the caller receives
        ' 1105, not 1010.
        If StartPeriod > EndPeriod Then Err.Raise(1010, "MaxValue", "Invalid period")
        For Index = StartPeriod To EndPeriod
            ' The first bar of the range seeds the search, so any value, negative included, can
            ' be the maximum. A tie keeps the earliest bar.
            If Index = StartPeriod OrElse Source.getValue(Index) > Value Then
                Value = Source.getValue(Index)
                StoreAtPeriod = Index
                Dim Date_Value As Date
                Dim FieldDates As TA_Field = ScanrsOHLCV.getField("Date")
                ' Aligns the two series at their last bar, so Source may be shorter than the Date
                ' field. With 100 dates and 60 source values, bar 60 maps to date 100 and bar 1 to
                ' date 41.
                Date_Value = FieldDates.getStrValue(FieldDates.getRecordCount - (Source.getRecordCount - Index))
                ' Builds day-month-year text from a two-digit day, the two-digit month passed
                ' through MonthInWords, and the year, then wraps it in ¨ marks.
                Dim DateVal As String = Format(Date_Value.Day, "00") & "-" & MonthInWords(Format(Date_Value.Month, "00")) & "-" & Date_Value.Year
                Note = "¨" & DateVal & "¨"
            End If
        Next Index
        Result.setPeriod(StoreAtPeriod)
        Result.setValue(Value)
        Result.setNote(Note)
        MaxValue = Result
        Exit Function
ErrHandler:
        Err.Raise(1105, "General.MaxValue.UnexpectedError", "An unexpected error has occured")
    End Function
    ''' <summary>
    ''' Smallest Source value over StartPeriod to EndPeriod inclusive, returned the same way as
    ''' MaxValue.
    ''' </summary>
    Public Function MinValue(ByRef Source As TA_Field, ByVal StartPeriod As Integer, ByVal EndPeriod As Integer) As TA_Note
        Dim Value As Double
        Dim Index As Integer
        Dim StoreAtPeriod As Integer
        Dim Note As String
        Dim Result As New TA_Note
        On Error GoTo ErrHandler
        If StartPeriod > EndPeriod Then Err.Raise(1010, "MinValue", "Invalid period")
        Dim MinDate_Value As Date
        Dim FieldDates As TA_Field
        ' Seeding value, bar and date from StartPeriod means that bar's date is reported when
        ' nothing lower follows. The loop then revisits StartPeriod without effect.
        Value = Source.getValue(StartPeriod)
        StoreAtPeriod = StartPeriod
        FieldDates = ScanrsOHLCV.getField("Date")
        MinDate_Value = FieldDates.getStrValue(FieldDates.getRecordCount - (Source.getRecordCount - StartPeriod))
        Dim MinDateVal As String = Format(MinDate_Value.Day, "00") & "-" & MonthInWords(Format(MinDate_Value.Month, "00")) & "-" & MinDate_Value.Year
        Note = "¨" & MinDateVal & "¨"
        For Index = StartPeriod To EndPeriod
            ' The strict comparison keeps the earliest bar on ties.
            If Source.getValue(Index) < Value Then
                Value = Source.getValue(Index)
                StoreAtPeriod = Index
                FieldDates = ScanrsOHLCV.getField("Date")
                MinDate_Value = FieldDates.getStrValue(FieldDates.getRecordCount - (Source.getRecordCount - Index))
                MinDateVal = Format(MinDate_Value.Day, "00") & "-" & MonthInWords(Format(MinDate_Value.Month, "00")) & "-" & MinDate_Value.Year
                Note = "¨" & MinDateVal & "¨"
            End If
        Next Index
        Result.setPeriod(StoreAtPeriod)
        Result.setValue(Value)
        Result.setNote(Note)
        MinValue = Result
        Exit Function
ErrHandler:
        Err.Raise(1105, "General.MinValue.UnexpectedError", "An unexpected error has occured")
    End Function
    ''' <summary>
    ''' For each bar with a value of 1 or more, stores how many bars it lies before the last record.
    ''' The distances are packed at the end of the output, newest signal last.
    ''' </summary>
    Public Function BarSincePeriod(ByRef Source As TA_Field) As TA_RecordSet
        On Error GoTo ErrHandler
        Dim b As Integer
        Dim Index1 As Integer
        Dim Index2 As Integer
        Dim Position As Integer
        Dim t As Integer
        Dim RecordCount As Integer
        Dim Result As New TA_Field
        Dim Output As New TA_Field
        Dim RS As New TA_RecordSet
        RecordCount = Source.getRecordCount
        t = 0
        Result.initialize(RecordCount, "Result")
        Output.initialize(RecordCount, "BarSince")
        b = 0
        ' First pass collects the indexes of qualifying bars into Result slots 1 to t, in bar
        ' order.
        For Index1 = 1 To RecordCount
            If Source.getValue(Index1) >= 1 Then
                t = t + 1
                Result.setValue(t, Index1)
            End If
        Next Index1
        ' Second pass fills Output backward from the last record. For example, with 5 records and
        ' signals at bars 2 and 4, Output(5) = 5-4 = 1 and Output(4) = 5-2 = 3. Earlier slots are
        ' not written.
        Position = RecordCount
        For Index2 = t To 1 Step -1
            Output.setValue(Position, RecordCount - Result.getValue(Index2))
            Position = Position - 1
        Next Index2
        RS.addField(Output)
        Return RS
ErrHandler:
        Err.Raise(1105, "General.BarSincePeriod.UnexpectedError", "An unexpected error has occured")
    End Function
    Public Function BarSinceDate(ByRef Source As TA_Field) As String
        Const Constant As String = "¨NA¨"
        Dim Date_Value As Date
        Dim FieldDates As TA_Field
        Dim DateVal As String
        Dim Index As Integer
        Dim RecordCount As Integer
        On Error GoTo ErrHandler
        BarSinceDate = Constant
        RecordCount = Source.getRecordCount
        ' Scans from the newest bar back and returns the date of the latest bar with a value of 1
        ' or more. "¨NA¨" is returned when nothing matches.
        For Index = RecordCount To 1 Step -1
            If Source.getValue(Index) >= 1 Then
                FieldDates = ScanrsOHLCV.getField("Date")
                ' Uses the same end-aligned date lookup as MaxValue, so the newest Source bar maps
                ' to the newest date.
                Date_Value = FieldDates.getStrValue(FieldDates.getRecordCount - (Source.getRecordCount - Index))
                DateVal = Format(Date_Value.Day, "00") & "-" & MonthInWords(Format(Date_Value.Month, "00")) & "-" & Date_Value.Year
                BarSinceDate = "¨" & DateVal & "¨"
                Exit Function
            End If
        Next Index
        Exit Function
ErrHandler:
        Err.Raise(1105, "General.BarSinceDate.UnexpectedError", "An unexpected error has occured")
    End Function
    ''' <summary>
    ''' Produces one text value per bar holding the date of the most recent bar so far with a value
    ''' of 1 or more.
    ''' </summary>
    Public Function BarSinceDateA(ByRef Source As TA_Field) As TA_RecordSet
        On Error GoTo ErrHandler
        Dim b As Integer
        Dim Index1 As Integer
        Dim t As Integer
        Dim RecordCount As Integer
        Dim Result As New TA_Field
        Dim Output As New TA_Field
        Dim RS As New TA_RecordSet
        RecordCount = Source.getRecordCount
        t = 0
        Result.initialize(RecordCount, "BarSinceDateA")
        Output.initialize(RecordCount, "BarSinceDateA")
        Dim Date_Value As Date
        Dim FieldDates As TA_Field
        Dim DateVal As String
        Dim BarSinceDate As String
        Const Constant As String = "¨NA¨"
        BarSinceDate = Constant
        b = 0
        ' t rises on both branches and so always equals Index1. Bars without a signal repeat the
        ' last date found, or the NA constant before the first signal.
        For Index1 = 1 To RecordCount
            If Source.getValue(Index1) >= 1 Then
                t = t + 1
                FieldDates = ScanrsOHLCV.getField("Date")
                Date_Value = FieldDates.getStrValue(FieldDates.getRecordCount - (Source.getRecordCount - Index1))
                DateVal = Format(Date_Value.Day, "00") & "-" & MonthInWords(Format(Date_Value.Month, "00")) & "-" & Date_Value.Year
                BarSinceDate = DateVal
                Result.setStrValue(t, "¨" & BarSinceDate & "¨")
                ' Each written bar also sets the field's note to STRVAL, marking the field as
                ' holding text values.
                Result.getNote.setNote("STRVAL")
            Else
                t = t + 1
                Result.setStrValue(t, "¨" & BarSinceDate & "¨")
                Result.getNote.setNote("STRVAL")
            End If
        Next Index1
        RS.addField(Result)
        Return RS
ErrHandler:
        Err.Raise(1105, "General.BarSincePeriod.UnexpectedError", "An unexpected error has occured")
    End Function
    ''' <summary>
    ''' Rolling sum of the latest Periods bars, written from bar Periods+1 onward. For example,
    ''' Periods 3 at bar 4 sums bars 4, 3 and 2; bar Periods itself is left unwritten.
    ''' </summary>
    Public Function Summation(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer) As TA_RecordSet
        On Error GoTo ErrHandler
        Dim Index1 As Integer
        Dim Index2 As Integer
        Dim RecordCount As Integer
        Dim Total As New TA_Field
        Dim RS As New TA_RecordSet
        Dim Value As Double
        RecordCount = Data.getRecordCount
        Total.initialize(RecordCount, "Summation")
        For Index1 = Periods + 1 To RecordCount
            Value = 0
            For Index2 = Index1 To Index1 - Periods + 1 Step -1
                Value = Value + Source.getValue(Index2)
            Next Index2
            Total.setValue(Index1, Value)
        Next Index1
        RS.addField(Total)
        Summation = RS
        Exit Function
ErrHandler:
        Err.Raise(1105, "General.Summation.UnexpectedError", "An unexpected error has occured")
    End Function
    ''' <summary>
    ''' Combines the two sources bar by bar through maxVal over the database record count, so both
    ''' fields need that many values.
    ''' </summary>
    Public Function Maximum(ByRef Data As TA_Database, ByRef Source1 As TA_Field, ByRef Source2 As TA_Field) As TA_RecordSet
        On Error GoTo ErrHandler
        Dim Value As Double
        Dim Index As Integer
        Dim RecordCount As Integer
        Dim Total As New TA_Field
        Dim RS As New TA_RecordSet
        RecordCount = Data.getRecordCount
        Total.initialize(RecordCount, "Maximum")
        For Index = 1 To RecordCount
            Value = maxVal(Source1.getValue(Index), Source2.getValue(Index))
            Total.setValue(Index, Value)
        Next Index
        RS.addField(Total)
        Maximum = RS
        Exit Function
ErrHandler:
        Err.Raise(1105, "General.Maximum.UnexpectedError", "An unexpected error has occured")
    End Function
    ''' <summary>
    ''' Same bar-by-bar pairing as Maximum, using minVal.
    ''' </summary>
    Public Function Minimum(ByRef Data As TA_Database, ByRef Source1 As TA_Field, ByRef Source2 As TA_Field) As TA_RecordSet
        On Error GoTo ErrHandler
        Dim Value As Double
        Dim Index As Integer
        Dim RecordCount As Integer
        Dim Total As New TA_Field
        Dim RS As New TA_RecordSet
        RecordCount = Data.getRecordCount
        Total.initialize(RecordCount, "Minimum")
        For Index = 1 To RecordCount
            Value = minVal(Source1.getValue(Index), Source2.getValue(Index))
            Total.setValue(Index, Value)
        Next Index
        RS.addField(Total)
        Minimum = RS
        Exit Function
ErrHandler:
        Err.Raise(1105, "General.Minimum.UnexpectedError", "An unexpected error has occured")
    End Function
    ''' <summary>
    ''' Writes 1 when any of the latest Periods bars holds 1, and 0 otherwise, starting at bar
    ''' Periods+1 with the same window as Summation.
    ''' </summary>
    Public Function CheckForPeriod(ByRef Data As TA_Database, ByRef Source As TA_Field, ByVal Periods As Integer) As TA_RecordSet
        On Error GoTo ErrHandler
        Dim Index1 As Integer
        Dim Index2 As Integer
        Dim RecordCount As Integer
        Dim Total As New TA_Field
        Dim RS As New TA_RecordSet
        Dim Value As Double
        RecordCount = Data.getRecordCount
        Total.initialize(RecordCount, "CheckForPeriod")
        For Index1 = Periods + 1 To RecordCount
            Value = 0
            For Index2 = Index1 To Index1 - Periods + 1 Step -1
                ' CInt rounds half to even, so a value of 1.4 counts as 1 while 0.5 and 1.5 do
                ' not.
                If CInt(Source.getValue(Index2)) = 1 Then Value = 1
            Next Index2
            Total.setValue(Index1, Value)
        Next Index1
        RS.addField(Total)
        CheckForPeriod = RS
        Exit Function
ErrHandler:
        Err.Raise(1105, "General.Summation.UnexpectedError", "An unexpected error has occured")
    End Function
End Class
