' Price data: a sample security read through Portfolio/Metafile and loaded by TA_Database, asking
' for more days than the file holds (the branch that reads every quote; a chart asks for fewer).
Public Class PriceDataTests

    ''' <summary>The folder the tests were built into, with the samples and the shipped system folder.</summary>
    Friend Shared ReadOnly OutputFolder As String = Path.GetDirectoryName(GetType(PriceDataTests).Assembly.Location)
    ''' <summary>
    ''' A caller names a subfolder of this root, and LoadSample opens that subfolder as one
    ''' Portfolio.
    ''' </summary>
    Friend Shared ReadOnly SampleRoot As String = Path.Combine(OutputFolder, "samples")

    Friend Shared Function LoadSample(ByVal Folder As String, ByVal Symbol As String, ByVal Periodicity As String) As TA_Database
        ' The symbol is padded with spaces to 14 characters before it is looked up.
        Dim security As Metafile = New Portfolio(Path.Combine(SampleRoot, Folder), True, False).Security(Symbol.PadRight(14, " "c))
        security.LoadQuotes()
        Dim db As New TA_Database
        ' 5000 days is more than the sample holds, so all of its quotes are loaded; "D", "W" or
        ' "M" picks daily, weekly or monthly bars.
        db.OpenMetaStockFormatDatabase(security, 5000, Periodicity)
        Return db
    End Function

    Private Shared Function RowOf(ByVal db As TA_Database, ByVal Day As Date) As Integer
        Dim dates As TA_Field = db.getRecordset.getField("Date")
        ' Rows run from 1 to getRecordCount; -1 comes back when no bar has that date.
        For i As Integer = 1 To db.getRecordCount
            If CDate(dates.getStrValue(i)) = Day Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Prices are compared to 2 decimals and volume to whole units.
    ''' </summary>
    Private Shared Sub AssertBar(ByVal db As TA_Database, ByVal Row As Integer, ByVal O As Double, ByVal H As Double, ByVal L As Double, ByVal C As Double, ByVal V As Double)
        Dim rs As TA_RecordSet = db.getRecordset
        Assert.Equal(O, rs.getValue("Open", Row), 2)
        Assert.Equal(H, rs.getValue("High", Row), 2)
        Assert.Equal(L, rs.getValue("Low", Row), 2)
        Assert.Equal(C, rs.getValue("Close", Row), 2)
        Assert.Equal(V, rs.getValue("Volume", Row), 0)
    End Sub

    <Fact>
    Public Sub DailyBarsComeInDateOrderWithTheirPrices()
        Dim db As TA_Database = LoadSample("NSE", "INFY", "D")
        Assert.Equal(1575, CInt(db.getRecordCount))
        Dim dates As TA_Field = db.getRecordset.getField("Date")
        Assert.Equal(#12/1/2020#, CDate(dates.getStrValue(1)))
        Assert.Equal(#12/14/2026#, CDate(dates.getStrValue(1575)))
        ' Each date must be strictly later than the one before, so no day is repeated or out of
        ' order.
        For i As Integer = 2 To 1575
            Assert.True(CDate(dates.getStrValue(i)) > CDate(dates.getStrValue(i - 1)))
        Next
        AssertBar(db, 1, 1245.6, 1262.88, 1237.59, 1261.79, 319500)
    End Sub

    <Fact>
    Public Sub WeeklyAndMonthlyBarsRollUpTheirDays()
        Dim weekly As TA_Database = LoadSample("NSE", "INFY", "W")
        ' Each rolled-up bar is found by its date and checked for all five values.
        AssertBar(weekly, RowOf(weekly, #1/8/2021#), 1359.24, 1405.64, 1336.5, 1368.94, 1143000)
        Dim monthly As TA_Database = LoadSample("NSE", "INFY", "M")
        AssertBar(monthly, RowOf(monthly, #2/26/2021#), 1397.8, 1423.16, 1313.03, 1397.13, 4638800)
    End Sub

    <Fact>
    Public Sub AbsentFolderOrSymbolGivesNothingToOpen()
        ' A folder that does not exist yields no securities rather than an error.
        Assert.Equal(0, New Portfolio(Path.Combine(SampleRoot, "NOWHERE"), True, False).SecurityCount)
        ' A trailing backslash on the folder is accepted.
        Dim nse As New Portfolio(Path.Combine(SampleRoot, "NSE") & "\", True, False)
        Assert.Equal(3, nse.SecurityCount)
        Assert.Null(nse.Security("ABSENT".PadRight(14, " "c)))
        Assert.Equal(-1, nse.FindSecurityBySymbol("ABSENT"))
        ' A lowercase, unpadded symbol still finds its security, so this lookup ignores case and
        ' padding.
        Assert.Equal("RELIANCE INDUSTRIES LIMITED", nse.Security("reliance").Name)
    End Sub
End Class
