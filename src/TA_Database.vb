' Loads price history into seven parallel column fields (Date, Time, Open, High, Low, Close,
' Volume) and exposes them as one recordset with a 1-based current-row cursor. Data arrives in one
' of three ways: attaching an already built recordset, parsing a delimited text file, or reading
' quotes from a Metafile and optionally rolling them up into weekly, monthly, quarterly or yearly
' bars. Both loaders size every field to m_RecordCount before filling rows from 1 onward. They
' register the fields in the recordset only after filling. All Move methods go through
' setPosition, which enforces the cursor range.
#Region "Extended Database Class for Technical Analysis (database object)"
Public Class TA_Database
    ''' <summary>
    ''' One field per column; the loaders in this class fill rows 1 to m_RecordCount and leave row 0
    ''' unused.
    ''' </summary>
    Private m_Date, m_Time, m_Open, m_High, m_Low, m_Close, m_Volume As TA_Field
    Private m_Recordset As TA_RecordSet
    ''' <summary>
    ''' Current row; setPosition keeps it between 1 and m_RecordCount + 1, and CloseDatabase sets it
    ''' to -1.
    ''' </summary>
    Private m_Index As Integer
    Private m_RecordCount As Integer
    '---- Illustration of Adding the following fields to the database
    'progression, weight, jdate, advances, declines, ma200
    '----
    Public WriteOnly Property RecordsetCache() As TA_RecordSet
        Set(ByVal value As TA_RecordSet)
            ' Attaches an existing recordset instead of loading one; columns are looked up by
            ' name, so the recordset must contain fields named Date, Open, High, Low, Close and
            ' Volume.
            m_Recordset = value
            m_Date = m_Recordset.getField("Date")
            m_Open = m_Recordset.getField("Open")
            m_High = m_Recordset.getField("High")
            m_Low = m_Recordset.getField("Low")
            m_Close = m_Recordset.getField("Close")
            m_Volume = m_Recordset.getField("Volume")
            ' The row count comes from the Open field alone, so every column is expected to share
            ' its length.
            m_RecordCount = m_Open.getRecordCount
        End Set
    End Property
    Public Function getRecordset() As TA_RecordSet
        getRecordset = m_Recordset
    End Function

    Public Function getRecordCount() As Integer
        getRecordCount = m_RecordCount
    End Function

    Public Function setPosition(ByVal Index As Integer) As Short
        ' Valid positions run from 1 to m_RecordCount + 1, the extra slot acting as an end marker;
        ' out-of-range values raise error 1001 with BOF or EOF as the description and leave
        ' m_Index unchanged.
        If Index < 1 Then
            Err.Raise(1001, "setPosition", "BOF")
        ElseIf Index > m_RecordCount + 1 Then
            Err.Raise(1001, "setPosition", "EOF")
        Else
            m_Index = Index
        End If
    End Function
    Public Function getPosition() As Integer
        getPosition = m_Index
    End Function

    Public Function MoveNext() As Short
        ' With 5 records, MoveLast sets 5, one MoveNext reaches 6, and a second raises EOF because
        ' 7 exceeds 5 + 1.
        MoveNext = setPosition(getPosition + 1)
    End Function
    Public Function MovePrevious() As Short
        MovePrevious = setPosition(getPosition - 1)
    End Function
    Public Function MoveFirst() As Short
        MoveFirst = setPosition(1)
    End Function
    Public Function MoveLast() As Short
        MoveLast = setPosition(getRecordCount)
    End Function

    ''' <summary>
    ''' Reads the file twice: once to count lines so every field can be sized, once to parse. Each
    ''' line needs date, time, open, high, low and close, each followed by Delimiter, then volume
    ''' last; with a comma, d,t,10,12,9,11,500 gives Date d, Time t, Open 10, High 12, Low 9, Close
    ''' 11 and Volume 500.
    ''' </summary>
    Public Sub OpenDatabase(ByVal FileName As String, ByVal Delimiter As String)

        ' Any failure, including price text that cannot convert to Double, jumps to
        ' OpenDatabase_Error.
        On Error GoTo OpenDatabase_Error

        Dim LineStr As String
        Dim I As Integer
        Dim Index As Short
        Dim FileNo As Integer

        m_Recordset = New TA_RecordSet
        m_Date = New TA_Field
        m_Time = New TA_Field
        m_Open = New TA_Field
        m_High = New TA_Field
        m_Low = New TA_Field
        m_Close = New TA_Field
        m_Volume = New TA_Field

        '   First time through - thru away reading, trying to get the total number of lines.
        FileNo = FreeFile()
        FileOpen(FileNo, FileName, OpenMode.Input, , OpenShare.LockRead)
        Do While Not EOF(FileNo)
            LineStr = LineInput(FileNo)
            I = I + 1
        Loop
        m_RecordCount = I
        FileClose(FileNo)
        '   Second time through.  This time, save the data
        I = 0
        m_Date.initialize(m_RecordCount, "Date")
        m_Time.initialize(m_RecordCount, "Time")
        m_Open.initialize(m_RecordCount, "Open")
        m_High.initialize(m_RecordCount, "High")
        m_Low.initialize(m_RecordCount, "Low")
        m_Close.initialize(m_RecordCount, "Close")
        m_Volume.initialize(m_RecordCount, "Volume")
        FileNo = FreeFile()
        FileOpen(FileNo, FileName, OpenMode.Input, , OpenShare.LockRead)
        Do While Not EOF(FileNo)
            I = I + 1
            LineStr = LineInput(FileNo)
            '   date
            Index = InStr(LineStr, Delimiter)
            If Index Then
                m_Date.setStrValue(I, Mid$(LineStr, 1, Index - 1))
                LineStr = Mid$(LineStr, Index + 1)
            End If
            '   time
            Index = InStr(LineStr, Delimiter)
            If Index Then
                m_Time.setStrValue(I, Mid$(LineStr, 1, Index - 1))
                LineStr = Mid$(LineStr, Index + 1)
            End If
            '   open
            Index = InStr(LineStr, Delimiter)
            If Index Then
                ' Open, High, Low, Close and Volume pass text into a Double parameter, so each
                ' piece is converted to a number at the call; Date and Time keep their text.
                m_Open.setValue(I, Mid$(LineStr, 1, Index - 1))
                LineStr = Mid$(LineStr, Index + 1)
            End If
            '   high
            Index = InStr(LineStr, Delimiter)
            If Index Then
                m_High.setValue(I, Mid$(LineStr, 1, Index - 1))
                LineStr = Mid$(LineStr, Index + 1)
            End If
            '   low
            Index = InStr(LineStr, Delimiter)
            If Index Then
                m_Low.setValue(I, Mid$(LineStr, 1, Index - 1))
                LineStr = Mid$(LineStr, Index + 1)
            End If
            '   close
            Index = InStr(LineStr, Delimiter)
            If Index Then
                m_Close.setValue(I, Mid$(LineStr, 1, Index - 1))
                LineStr = Mid$(LineStr, Index + 1)
            End If
            '   volume (assume is LAST FIELD, so no final delimiter
            m_Volume.setValue(I, LineStr)

            ' Processes pending window messages so the interface stays responsive; event handlers
            ' can therefore run while the fields are only partly filled.
            Application.DoEvents()
        Loop

        ' With an empty file m_RecordCount is 0, and position 1 still lies within 1 to 0 + 1, so
        ' this does not raise.
        MoveFirst()

        ' Fields join the recordset only after every row is filled, in column order from Date to
        ' Volume.
        m_Recordset.addField(m_Date)
        m_Recordset.addField(m_Time)
        m_Recordset.addField(m_Open)
        m_Recordset.addField(m_High)
        m_Recordset.addField(m_Low)
        m_Recordset.addField(m_Close)
        m_Recordset.addField(m_Volume)

        FileClose(FileNo)
        Exit Sub

OpenDatabase_Error:

        ' Closes the file and raises error 1012, carrying over the original message.
        FileClose(FileNo)
        Err.Raise(1012, "OpenDatabase", Err.Description)

    End Sub

    Public Sub CloseDatabase()
        ' Afterwards setPosition rejects every index: anything below 1 gives BOF, and 1 or more
        ' exceeds -1 + 1 = 0 and gives EOF.
        m_RecordCount = -1
        m_Index = -1
        m_Recordset = Nothing
    End Sub

    ''' <summary>
    ''' Builds the columns from a Metafile's quotes, covering at most the last LoadNoOfDaysFromDB of
    ''' them. ChartPeriodicity D writes one row per quote; W, M, Q and Y merge consecutive quotes
    ''' into one bar per week, month, quarter or year. A quote dated the same day as the one before
    ''' it is skipped.
    ''' </summary>
    Public Sub OpenMetaStockFormatDatabase(ByVal MFSecurity As Metafile, ByVal LoadNoOfDaysFromDB As Integer, ByVal ChartPeriodicity As String)

        Dim OldDate As Date
        ' The fixed early date assigned here is the sentinel meaning no bar is in progress;
        ' OldDate holds it until the first quote is aggregated.
        OldDate = CDate("01/01/1800")
        Dim OldTime As Date
        OldTime = CDate("00:00:00")
        Dim OpenPrice As Double
        OpenPrice = 0
        Dim HighPrice As Double
        HighPrice = 0
        Dim LowPrice As Double
        LowPrice = 0
        Dim ClosePrice As Double
        ClosePrice = 0
        Dim QuoteVolume As Double
        QuoteVolume = 0
        Dim NewDate As Date
        NewDate = CDate("01/01/1800")
        Dim iDay, iMonth, iYear As Integer
        Dim CloneRefDate As Date
        CloneRefDate = CDate("01/01/1800")

        On Error GoTo OpenMetaStockFormatDatabase_Error

        Dim I, NoOfDays, PosStartDay As Integer
        Dim J As Integer
        Dim NoOfRecs As Integer
        Dim I_Day, I_Month, I_Year As Integer

        m_Recordset = New TA_RecordSet
        m_Date = New TA_Field
        m_Time = New TA_Field
        m_Open = New TA_Field
        m_High = New TA_Field
        m_Low = New TA_Field
        m_Close = New TA_Field
        m_Volume = New TA_Field

        NoOfDays = LoadNoOfDaysFromDB
        PosStartDay = 0
        If MFSecurity.CountQuotes < NoOfDays Then
            PosStartDay = 1
        Else
            If (MFSecurity.CountQuotes - NoOfDays) <= NoOfDays Then
                PosStartDay = 1
            Else
                PosStartDay = MFSecurity.CountQuotes - NoOfDays
            End If
        End If

        ' NoOfRecs is the smaller of the quote count and the requested days: 80 quotes with 100
        ' days requested gives 80, and 250 quotes gives 100.
        NoOfRecs = IIf(MFSecurity.CountQuotes < NoOfDays, MFSecurity.CountQuotes, NoOfDays)

        If ChartPeriodicity <> "D" Then
            ' For aggregated periodicities the bar count comes from CountNoOfRecords; it must be
            ' at least the number of bars written below, because a row above m_RecordCount raises
            ' 1105.
            m_RecordCount = CountNoOfRecords(MFSecurity, LoadNoOfDaysFromDB, ChartPeriodicity)
        Else
            m_RecordCount = NoOfRecs
        End If

        m_Date.initialize(m_RecordCount, "Date")
        m_Time.initialize(m_RecordCount, "Time")
        m_Open.initialize(m_RecordCount, "Open")
        m_High.initialize(m_RecordCount, "High")
        m_Low.initialize(m_RecordCount, "Low")
        m_Close.initialize(m_RecordCount, "Close")
        m_Volume.initialize(m_RecordCount, "Volume")

        '   Second time through.  This time, save the data
        J = 0
        ' With fewer quotes than requested, every quote is read from index 0; otherwise the Else
        ' branch reads only the last LoadNoOfDaysFromDB.
        If MFSecurity.CountQuotes < NoOfDays Then
            For I = 0 To MFSecurity.CountQuotes - 1
                I_Year = MFSecurity.GetQuote(I).QDate.Year
                I_Month = MFSecurity.GetQuote(I).QDate.Month
                I_Day = MFSecurity.GetQuote(I).QDate.Day

                ' iYear, iMonth and iDay capture the date of the bar in progress before OldDate is
                ' overwritten below; a closed bar is dated from them.
                iYear = OldDate.Year
                iMonth = OldDate.Month
                iDay = OldDate.Day

                Dim IsEndOfPeriod As Boolean = False

                ' Rebuilding the date from year, month and day drops any time of day, so quotes
                ' are compared by calendar day only.
                Dim QuoteDate As Date = CDate(FormatDateTime(CDate(I_Year & "/" & I_Month & "/" & I_Day), vbShortDate))
                ' A quote on the same day as the previous processed one is skipped entirely: it
                ' adds no row and is not aggregated.
                If CloneRefDate = QuoteDate Then
                Else

                    CloneRefDate = CDate(FormatDateTime(CDate(I_Year & "/" & I_Month & "/" & I_Day), vbShortDate))
                    Select Case ChartPeriodicity
                        Case "D"
                            J = J + 1
                            m_Date.setStrValue(J, MFSecurity.GetQuote(I).QDate)
                            ' Daily rows in this branch also fill Time; the last-days branch below
                            ' leaves it unset.
                            m_Time.setValue(J, MFSecurity.GetQuote(I).QTime)
                            m_Open.setValue(J, MFSecurity.GetQuote(I).QOpen)
                            m_High.setValue(J, MFSecurity.GetQuote(I).QHigh)
                            m_Low.setValue(J, MFSecurity.GetQuote(I).QLow)
                            m_Close.setValue(J, MFSecurity.GetQuote(I).QClose)
                            m_Volume.setValue(J, MFSecurity.GetQuote(I).QVolume)
                        Case "W"
                            If OldDate <> CDate("01/01/1800") Then
                                NewDate = CDate(iYear & "/" & iMonth & "/" & iDay)
                            End If

                            ' And binds tighter than Or, so a Saturday quote ends the week by
                            ' itself; otherwise the week ends when the weekday number drops, as
                            ' with a Monday (1) after a Friday (5).
                            If CloneRefDate.DayOfWeek = DayOfWeek.Saturday Or CloneRefDate.DayOfWeek < NewDate.DayOfWeek And OldDate <> CDate("01/01/1800") Then
                                IsEndOfPeriod = True
                            End If
                        Case "M"
                            ' A month change closes the bar, as when the previous quote falls in
                            ' month 3 and the current one in month 4.
                            If OldDate.Month <> MFSecurity.GetQuote(I).QDate.Month Then
                                If OldDate <> CDate("01/01/1800") Then
                                    IsEndOfPeriod = True
                                End If
                            End If
                        Case "Q"
                            ' A quarter closes only when the month changes into 1, 4, 7 or 10;
                            ' month 3 to 4 closes a bar, 4 to 5 does not.
                            If (OldDate.Month <> MFSecurity.GetQuote(I).QDate.Month) And (MFSecurity.GetQuote(I).QDate.Month = 1 Or MFSecurity.GetQuote(I).QDate.Month = 4 Or MFSecurity.GetQuote(I).QDate.Month = 7 Or MFSecurity.GetQuote(I).QDate.Month = 10) Then
                                If OldDate <> CDate("01/01/1800") Then
                                    IsEndOfPeriod = True
                                End If
                            End If
                        Case "Y"
                            If iYear <> I_Year And OldDate <> CDate("01/01/1800") Then
                                IsEndOfPeriod = True
                            End If
                        Case Else
                    End Select

                    If ChartPeriodicity <> "D" Then
                        If IsEndOfPeriod Then
                            J = J + 1
                            ' The closed bar takes the date of its last quote and the accumulated
                            ' prices, with no Time value. The accumulators then reset, so the
                            ' current quote starts a new bar.
                            m_Date.setStrValue(J, FormatDateTime(CDate(iYear & "/" & iMonth & "/" & iDay), vbShortDate))
                            m_Open.setValue(J, OpenPrice)
                            m_High.setValue(J, HighPrice)
                            m_Low.setValue(J, LowPrice)
                            m_Close.setValue(J, ClosePrice)
                            m_Volume.setValue(J, QuoteVolume)

                            OldDate = CDate("01/01/1800")

                            OpenPrice = 0
                            HighPrice = 0
                            LowPrice = 0
                            ClosePrice = 0
                            QuoteVolume = 0
                        End If

                        ' Every processed quote is folded into the bar in progress: close is the
                        ' latest, volume is summed, open is the first seen, high is the running
                        ' maximum and low the running minimum.
                        OldDate = MFSecurity.GetQuote(I).QDate
                        ClosePrice = MFSecurity.GetQuote(I).QClose
                        QuoteVolume = QuoteVolume + MFSecurity.GetQuote(I).QVolume

                        ' 0 marks open, high and low as not yet set. Quotes (O,H,L,C,V) of
                        ' (10,12,9,11,100) then (11,13,10,12,200) give a bar of 10, 13, 9, 12 and
                        ' 300.
                        If OpenPrice = 0 Then OpenPrice = MFSecurity.GetQuote(I).QOpen
                        If HighPrice = 0 Then HighPrice = MFSecurity.GetQuote(I).QHigh
                        If HighPrice < MFSecurity.GetQuote(I).QHigh Then HighPrice = MFSecurity.GetQuote(I).QHigh
                        If LowPrice = 0 Then LowPrice = MFSecurity.GetQuote(I).QLow
                        If LowPrice > MFSecurity.GetQuote(I).QLow Then LowPrice = MFSecurity.GetQuote(I).QLow

                    End If
                End If

                Application.DoEvents()

            Next
            If ChartPeriodicity <> "D" Then
                ' The period still open at the last quote is the last bar, after the closed ones.
                J = J + 1
                m_Date.setStrValue(J, OldDate)
                m_Open.setValue(J, OpenPrice)
                m_High.setValue(J, HighPrice)
                m_Low.setValue(J, LowPrice)
                m_Close.setValue(J, ClosePrice)
                m_Volume.setValue(J, QuoteVolume)
            End If
        Else
            ' Starts LoadNoOfDaysFromDB quotes before the end, so 250 quotes with 100 days
            ' requested reads indices 150 to 249; the per-quote logic matches the branch above.
            For I = MFSecurity.CountQuotes - LoadNoOfDaysFromDB To MFSecurity.CountQuotes - 1
                I_Year = MFSecurity.GetQuote(I).QDate.Year
                I_Month = MFSecurity.GetQuote(I).QDate.Month
                I_Day = MFSecurity.GetQuote(I).QDate.Day

                iYear = OldDate.Year
                iMonth = OldDate.Month
                iDay = OldDate.Day

                Dim IsEndOfPeriod As Boolean = False

                Dim QuoteDate As Date = CDate(FormatDateTime(CDate(I_Year & "/" & I_Month & "/" & I_Day), vbShortDate))
                If CloneRefDate = QuoteDate Then
                Else

                    CloneRefDate = CDate(FormatDateTime(CDate(I_Year & "/" & I_Month & "/" & I_Day), vbShortDate))
                    Select Case ChartPeriodicity
                        Case "D"
                            J = J + 1
                            m_Date.setStrValue(J, MFSecurity.GetQuote(I).QDate)
                            m_Open.setValue(J, MFSecurity.GetQuote(I).QOpen)
                            m_High.setValue(J, MFSecurity.GetQuote(I).QHigh)
                            m_Low.setValue(J, MFSecurity.GetQuote(I).QLow)
                            m_Close.setValue(J, MFSecurity.GetQuote(I).QClose)
                            m_Volume.setValue(J, MFSecurity.GetQuote(I).QVolume)
                        Case "W"
                            If OldDate <> CDate("01/01/1800") Then
                                NewDate = CDate(iYear & "/" & iMonth & "/" & iDay)
                            End If

                            If CloneRefDate.DayOfWeek = DayOfWeek.Saturday Or CloneRefDate.DayOfWeek < NewDate.DayOfWeek And OldDate <> CDate("01/01/1800") Then
                                IsEndOfPeriod = True
                            End If
                        Case "M"
                            If OldDate.Month <> MFSecurity.GetQuote(I).QDate.Month Then
                                If OldDate <> CDate("01/01/1800") Then
                                    IsEndOfPeriod = True
                                End If
                            End If
                        Case "Q"
                            If (OldDate.Month <> MFSecurity.GetQuote(I).QDate.Month) And (MFSecurity.GetQuote(I).QDate.Month = 1 Or MFSecurity.GetQuote(I).QDate.Month = 4 Or MFSecurity.GetQuote(I).QDate.Month = 7 Or MFSecurity.GetQuote(I).QDate.Month = 10) Then
                                If OldDate <> CDate("01/01/1800") Then
                                    IsEndOfPeriod = True
                                End If
                            End If
                        Case "Y"
                            If iYear <> I_Year And OldDate <> CDate("01/01/1800") Then
                                IsEndOfPeriod = True
                            End If
                        Case Else
                    End Select

                    If ChartPeriodicity <> "D" Then
                        If IsEndOfPeriod Then
                            J = J + 1
                            m_Date.setStrValue(J, FormatDateTime(CDate(iYear & "/" & iMonth & "/" & iDay), vbShortDate))
                            m_Open.setValue(J, OpenPrice)
                            m_High.setValue(J, HighPrice)
                            m_Low.setValue(J, LowPrice)
                            m_Close.setValue(J, ClosePrice)
                            m_Volume.setValue(J, QuoteVolume)

                            OldDate = CDate("01/01/1800")

                            OpenPrice = 0
                            HighPrice = 0
                            LowPrice = 0
                            ClosePrice = 0
                            QuoteVolume = 0
                        End If

                        OldDate = MFSecurity.GetQuote(I).QDate
                        ClosePrice = MFSecurity.GetQuote(I).QClose
                        QuoteVolume = QuoteVolume + MFSecurity.GetQuote(I).QVolume

                        If OpenPrice = 0 Then OpenPrice = MFSecurity.GetQuote(I).QOpen
                        If HighPrice = 0 Then HighPrice = MFSecurity.GetQuote(I).QHigh
                        If HighPrice < MFSecurity.GetQuote(I).QHigh Then HighPrice = MFSecurity.GetQuote(I).QHigh
                        If LowPrice = 0 Then LowPrice = MFSecurity.GetQuote(I).QLow
                        If LowPrice > MFSecurity.GetQuote(I).QLow Then LowPrice = MFSecurity.GetQuote(I).QLow

                    End If
                End If

                Application.DoEvents()
            Next
            If ChartPeriodicity <> "D" Then
                ' The period still open at the last quote is the last bar, after the closed ones.
                J = J + 1
                m_Date.setStrValue(J, OldDate)
                m_Open.setValue(J, OpenPrice)
                m_High.setValue(J, HighPrice)
                m_Low.setValue(J, LowPrice)
                m_Close.setValue(J, ClosePrice)
                m_Volume.setValue(J, QuoteVolume)
            End If
        End If


        ' Registration happens only after filling; an error reaching the handler skips these
        ' lines.
        m_Recordset.addField(m_Date)
        m_Recordset.addField(m_Time)
        m_Recordset.addField(m_Open)
        m_Recordset.addField(m_High)
        m_Recordset.addField(m_Low)
        m_Recordset.addField(m_Close)
        m_Recordset.addField(m_Volume)

        Exit Sub


' Reaching this label ends the method without raising; the fields are not added, so m_Recordset
' stays the empty recordset created above.
OpenMetaStockFormatDatabase_Error:


    End Sub

    Public Sub OpenMetaStockFormatDatabaseIntraDay(ByVal MFSecurity As Metafile, ByVal LoadNoOfDaysFromDB As Integer, ByVal BarSize As Integer)


    End Sub


End Class
#End Region
