' Counts how many chart bars the quotes of one security would produce at a daily ("D"), weekly
' ("W"), monthly ("M"), quarterly ("Q") or yearly ("Y") periodicity. CountNoOfRecords walks either
' all quotes or only the last LoadNoOfDaysFromDB of them. It skips a quote whose date repeats the
' previous one, and it counts a bar whenever a quote starts a new period relative to the last
' processed date. The two loops differ only in their index range, so a change to the period rules
' must be made in both.
Imports ADODB

Module TA_Modules

    Public Function CountNoOfRecords(ByVal MFSecurity As Metafile, ByVal LoadNoOfDaysFromDB As Integer, ByVal ChartPeriodicity As String) As Integer
        ' The 1800-01-01 value acts as a sentinel for "no quote processed yet", so the first quote
        ' never closes a period.
        Dim SavedStartDate As Date = "01/01/1800"
        Dim TempDate As Date
        Dim iDay As Integer, iMonth As Integer, iYear As Integer
        Dim temp1 As Integer, temp2 As Integer
        Dim iFrequency As Short
        Dim temp3 As Integer

        Dim uOpen As Double = 0
        Dim uHigh As Double = 0
        Dim uLow As Double = 0
        Dim uClose As Double = 0
        Dim uVolume As Double = 0

        ' TempI holds the previous distinct quote date for the duplicate check. In weekly mode
        ' YearEnd holds the previous quote's date, so its day of week can be compared.
        Dim TempI As Date = "01/01/1800"
        Dim YearEnd As Date = "01/01/1800"

        ' Any runtime error goes to the handler at the end, which re-raises it as error 1012.
        On Error GoTo OpenDatabase_Err

        temp1 = LoadNoOfDaysFromDB
        temp2 = 0

        If MFSecurity.CountQuotes < temp1 Then
            temp2 = 1
        ElseIf MFSecurity.CountQuotes - temp1 <= temp1 Then
            temp2 = 1
        Else
            temp2 = MFSecurity.CountQuotes - temp1

        End If

        temp3 = CInt(IIf(MFSecurity.CountQuotes < temp1, MFSecurity.CountQuotes, temp1))

        ' The function's return variable doubles as the running bar counter.
        CountNoOfRecords = 0
        iFrequency = 0

        Dim frmymm As Integer
        Dim frmmm As Integer
        Dim frmdd As Integer
        Dim NewYear As Boolean
        Dim ii1 As Integer

        ' With fewer quotes than requested, every quote is scanned from index 0. If the counts are
        ' equal, the else branch runs, and its range also starts at 0.
        If MFSecurity.CountQuotes < temp1 Then
            For ii1 = 0 To MFSecurity.CountQuotes - 1

                iYear = MFSecurity.GetQuote(ii1).QDate.Year
                iMonth = MFSecurity.GetQuote(ii1).QDate.Month
                iDay = MFSecurity.GetQuote(ii1).QDate.Day
                frmymm = SavedStartDate.Year
                frmmm = SavedStartDate.Month
                frmdd = SavedStartDate.Day
                NewYear = False
                ' Rebuilding the date from year, month and day and passing it through the short
                ' date format drops any time of day. Two quotes on the same calendar day therefore
                ' compare equal.
                TempDate = CDate(FormatDateTime(CDate(CStr(iYear) & "/" & CStr(iMonth) & "/" & CStr(iDay)), DateFormat.ShortDate))
                ' A quote on the same date as the previous one is ignored entirely, so it neither
                ' counts nor changes SavedStartDate.
                If TempI = TempDate Then
                Else
                    TempI = CDate(FormatDateTime(CDate(CStr(iYear) & "/" & CStr(iMonth) & "/" & CStr(iDay)), DateFormat.ShortDate))
                    Select Case ChartPeriodicity
                        Case "D"
                            ' In daily mode each distinct date is one bar, with no need for a
                            ' closing +1.
                            iFrequency = iFrequency + 1
                            CountNoOfRecords = CountNoOfRecords + 1
                        Case "W"
                            If SavedStartDate <> "01/01/1800" Then
                                YearEnd = CDate(CStr(frmymm) & "/" & CStr(frmmm) & "/" & CStr(frmdd))

                            End If

                            ' A new week starts on any Saturday, or when the day-of-week number
                            ' drops below the previous quote's. For example, Friday (5) followed
                            ' by Monday (1) gives 1 < 5, so a new bar starts.
                            If TempI.DayOfWeek = DayOfWeek.Saturday Or (TempI.DayOfWeek < YearEnd.DayOfWeek And SavedStartDate <> "01/01/1800") Then
                                NewYear = True

                            End If

                        Case "M"
                            ' A new month bar starts whenever the month differs from the previous
                            ' quote's month.
                            If SavedStartDate.Month <> MFSecurity.GetQuote(ii1).QDate.Month And SavedStartDate <> "01/01/1800" Then
                                NewYear = True

                            End If


                        Case "Q"
                            ' A quarter starts only on a month change into January, April, July or
                            ' October. If the data jumps from March straight to May, no quarter
                            ' boundary is counted there.
                            If SavedStartDate.Month <> MFSecurity.GetQuote(ii1).QDate.Month And (MFSecurity.GetQuote(ii1).QDate.Month = 1 Or MFSecurity.GetQuote(ii1).QDate.Month = 4 Or MFSecurity.GetQuote(ii1).QDate.Month = 7 Or MFSecurity.GetQuote(ii1).QDate.Month = 10) And SavedStartDate <> "01/01/1800" Then
                                NewYear = True

                            End If


                        Case "Y"
                            ' frmymm was taken from SavedStartDate before it is overwritten, so
                            ' this compares the previous quote's year with the current one.
                            If frmymm <> iYear And SavedStartDate <> "01/01/1800" Then
                                NewYear = True

                            End If

                    End Select

                    If ChartPeriodicity <> "D" Then
                        ' Reaching a boundary closes the bar that was open, so the count rises by
                        ' one and the running open/high/low/close/volume totals restart at zero.
                        If NewYear = True Then
                            iFrequency = iFrequency + 1
                            CountNoOfRecords = CountNoOfRecords + 1
                            SavedStartDate = "01/01/1800"

                            uOpen = 0
                            uHigh = 0
                            uLow = 0
                            uClose = 0
                            uVolume = 0


                        End If

                        ' The current quote becomes the reference date for the next boundary test.
                        SavedStartDate = MFSecurity.GetQuote(ii1).QDate


                        uClose = MFSecurity.GetQuote(ii1).QClose

                        uVolume = uVolume + MFSecurity.GetQuote(ii1).QVolume

                        ' A zero value means "not yet set", so the first quote of a period
                        ' supplies the open, high and low. Later quotes only widen the high and
                        ' low.
                        If uOpen = 0 Then uOpen = MFSecurity.GetQuote(ii1).QOpen
                        If uHigh = 0 Then uHigh = MFSecurity.GetQuote(ii1).QHigh
                        If uHigh < MFSecurity.GetQuote(ii1).QHigh Then uHigh = MFSecurity.GetQuote(ii1).QHigh
                        If uLow = 0 Then uLow = MFSecurity.GetQuote(ii1).QLow
                        If uLow > MFSecurity.GetQuote(ii1).QLow Then uLow = MFSecurity.GetQuote(ii1).QLow




                    End If

                End If

                ' DoEvents keeps the UI responsive during long quote series.
                System.Windows.Forms.Application.DoEvents()
            Next
            ' Boundaries only close bars, so the last open bar is added here. For example, months
            ' Jan, Jan, Feb, Mar give 2 boundaries and a return of 3. With no quotes at all, a
            ' non-daily call still returns 1.
            If ChartPeriodicity <> "D" Then Return CountNoOfRecords + 1

        Else

            ' Only the most recent LoadNoOfDaysFromDB quotes are scanned. For example, 500 quotes
            ' with a limit of 200 covers indexes 300 to 499.
            For ii1 = MFSecurity.CountQuotes - LoadNoOfDaysFromDB To MFSecurity.CountQuotes - 1

                iYear = MFSecurity.GetQuote(ii1).QDate.Year
                iMonth = MFSecurity.GetQuote(ii1).QDate.Month
                iDay = MFSecurity.GetQuote(ii1).QDate.Day
                frmymm = SavedStartDate.Year
                frmmm = SavedStartDate.Month
                frmdd = SavedStartDate.Day
                NewYear = False
                TempDate = CDate(FormatDateTime(CDate(CStr(iYear) & "/" & CStr(iMonth) & "/" & CStr(iDay)), DateFormat.ShortDate))
                ' This is the same duplicate-date skip as in the full-series loop.
                If TempI = TempDate Then
                Else

                    TempI = CDate(FormatDateTime(CDate(CStr(iYear) & "/" & CStr(iMonth) & "/" & CStr(iDay)), DateFormat.ShortDate))
                    Select Case ChartPeriodicity
                        Case "D"
                            iFrequency = iFrequency + 1
                            CountNoOfRecords = CountNoOfRecords + 1
                        Case "W"
                            If SavedStartDate <> "01/01/1800" Then
                                YearEnd = CDate(CStr(frmymm) & "/" & CStr(frmmm) & "/" & CStr(frmdd))

                            End If
                            If TempI.DayOfWeek = DayOfWeek.Saturday Or (TempI.DayOfWeek < YearEnd.DayOfWeek And SavedStartDate <> "01/01/1800") Then
                                NewYear = True

                            End If

                        Case "M"
                            If SavedStartDate.Month <> MFSecurity.GetQuote(ii1).QDate.Month And SavedStartDate <> "01/01/1800" Then
                                NewYear = True


                            End If


                        Case "Q"
                            If SavedStartDate.Month <> MFSecurity.GetQuote(ii1).QDate.Month And (MFSecurity.GetQuote(ii1).QDate.Month = 1 Or MFSecurity.GetQuote(ii1).QDate.Month = 4 Or MFSecurity.GetQuote(ii1).QDate.Month = 7 Or MFSecurity.GetQuote(ii1).QDate.Month = 10) And SavedStartDate <> "01/01/1800" Then
                                NewYear = True

                            End If

                        Case "Y"
                            If frmymm <> iYear And SavedStartDate <> "01/01/1800" Then
                                NewYear = True

                            End If

                    End Select

                    If ChartPeriodicity <> "D" Then
                        If NewYear = True Then
                            iFrequency = iFrequency + 1
                            CountNoOfRecords = CountNoOfRecords + 1
                            SavedStartDate = "01/01/1800"

                            uOpen = 0
                            uHigh = 0
                            uLow = 0
                            uClose = 0
                            uVolume = 0


                        End If

                        SavedStartDate = MFSecurity.GetQuote(ii1).QDate


                        uClose = MFSecurity.GetQuote(ii1).QClose

                        uVolume = uVolume + MFSecurity.GetQuote(ii1).QVolume

                        If uOpen = 0 Then uOpen = MFSecurity.GetQuote(ii1).QOpen
                        If uHigh = 0 Then uHigh = MFSecurity.GetQuote(ii1).QHigh
                        If uHigh < MFSecurity.GetQuote(ii1).QHigh Then uHigh = MFSecurity.GetQuote(ii1).QHigh
                        If uLow = 0 Then uLow = MFSecurity.GetQuote(ii1).QLow
                        If uLow > MFSecurity.GetQuote(ii1).QLow Then uLow = MFSecurity.GetQuote(ii1).QLow




                    End If
                End If
                System.Windows.Forms.Application.DoEvents()
            Next
            ' This adds the still-open final bar, exactly as in the other branch.
            If ChartPeriodicity <> "D" Then Return CountNoOfRecords + 1
        End If
        ' Only daily mode reaches this line with the bare count of distinct dates.
        Return CountNoOfRecords
        Exit Function
OpenDatabase_Err:
        ' The original description is kept but tagged with number 1012 and source "OpenDatabase",
        ' so callers see a single error code for any failure here.
        Err.Raise(1012, "OpenDatabase", Err.Description)

    End Function
    Function OpenDBWithPeriodiciy() As Boolean


    End Function

End Module
