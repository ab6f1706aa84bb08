Imports System.IO

Partial Module Module1

#Region "VARIABLES FOR CHARTS, CHILD FORMS AND INDICATORS"

    ''' <summary>
    ''' Declared without size and without any code here that fills it, so it stays Nothing until
    ''' another part of the program assigns it.
    ''' </summary>
    Public StickuNotesCounter() As String
    Public FormBackColorAsPerTheme As Color
    Public CurrentChartType As Integer
    Public SolidRectangleKey As String
    Public ChartTypeDisplayMethod As Integer
    Public OpenChildFormCount As Double
    Public OpenChildFormSymbols() As String
    Public SymbolNameToBeOpened As String
    Public IndicatorText As String
    Public LineSDT As Date
    Public LineSVL As Double
    Public LineEDT As Date
    Public LineEVL As Double
    Public IndicatorCount As Double
    Public AddedIndicators() As String
    Public IndicatorNameToBeAdded As String
    Public AdditionalSymbol As String
    Public AdditionalSymbolFont As String

    ''' <summary>
    ''' Scratch parameter slots for the indicator being configured; ResetAllINDPara sets the five
    ''' integers and five doubles to zero, the five strings to empty, and the three colours to red,
    ''' navy and red.
    ''' </summary>
    Public INDParaInt1 As Integer
    Public INDParaInt2 As Integer
    Public INDParaInt3 As Integer
    Public INDParaInt4 As Integer
    Public INDParaInt5 As Integer

    Public INDParaDbl1 As Double
    Public INDParaDbl2 As Double
    Public INDParaDbl3 As Double
    Public INDParaDbl4 As Double
    Public INDParaDbl5 As Double

    Public INDParaStr1 As String
    Public INDParaStr2 As String
    Public INDParaStr3 As String
    Public INDParaStr4 As String
    Public INDParaStr5 As String

    Public INDColour1 As Color
    Public INDColour2 As Color
    Public INDColour3 As Color

#End Region

#Region "UPGRADE TRACKING VARIABLES"

    Public AllowReRegistration As Boolean = False ' THIS SHOUlD BE SET TO FALSE BEFORE SENDING TO ANY CUSTOMER. THIS IS ONLY FOR DEVELOPMENT PURPOSE
    Public MCName As String = ""
    Public MCVersion As String = "MCP"
    Public DoNotUpgradeToPROFESSIONAL As Boolean = False
    Public DoNotUpgradeToULTIMATE As Boolean = False
    Public UPGRDFromTo As String = ""


#End Region

#Region "API DECLARATIONS"
    ''' <summary>
    ''' Buffer length passed to GetSystemDirectory, and the StringBuilder capacity used in
    ''' GetSQLServerDetails and LoadColours.
    ''' </summary>
    Public Const MAX_PATH As Integer = 256


#End Region

#Region "MINIMIM BAR SIZE FOR DB UPDATES"

    Public DBMinBarSize As Integer = 1

#End Region

#Region "START AND END TIME OF THE STOCK MARKET"
    ''' <summary>
    ''' Market hours are kept as 24-hour text in hh:mm:ss form rather than as Date values.
    ''' </summary>
    Public StockMarketStartTime As String = "09:15:00"
    Public StockMarketEndTime As String = "15:30:00"
#End Region

#Region "FORM STATUS"

    Public MaximizeMode As Boolean = False
    Public ModeType As Integer = 0
    Public ApplicationIsClosing As Boolean = False
    Public ZoomInProcessing As Boolean = False
    Public DoNotUpdateChartColours As Boolean = False
    Public UpdateChartColoursForReSeting As Boolean = False

#End Region

#Region "NEWS AND VELRIVIA PROG UPDATES"

    Public VelriViaUpdatesDownloadComplete As Boolean = False
    Public VelriViaUpdates As String = ""

#End Region

#Region "VARIABLES FOR SYMBOLS"

    Public SelectedSecurityName As String = ""
    Public SelectedSecuritySymbol As String = ""
    Public SelectedSecurityFileName As String = ""

#End Region

#Region "VARIABLES FOR GROUPS"

    Public SelectSecuritiesForScanning As Boolean = False
    Public SelectSecuritiesForPortfolio As Boolean = False
    Public SelectSecuritiesForAlert As Boolean = False
    Public SelectSecuritiesForGroups As Boolean = False
    Public SecuritiesGroupEditMode As Boolean = True ' SET TO TRUE TO ENABLE EDITING OF GROUPS and FALSE OTHERWISE

#End Region

#Region "VARIABLES FOR LOADING WORKSPACE IN ALERT WINDOW"
    Public CalledFromAlertWindoe As Boolean = False
#End Region

#Region "VARIABLES FOR LOADING VIEWS STATUS"
    Public CalledFromLoadViewStatus As Boolean = False
#End Region

#Region "VARIABLES FOR FROMTAGE DESIGN"
    Public TextCenter As String = ""
#End Region

#Region "VARIABLES FOR OPEN OR SEARCH SYMBOLS"
    Public OpenOrSearchSecurity As String = "O"
#End Region

#Region "VARIABLES FOR STARTING WITH NON ENCRYPTED DATA AS O DAYS EVALUATION PERIOD"
    Public ScanPassword As String = ""
#End Region

#Region "VARIABLES FOR DEMO VERSION OF VELRIVIA"
    Public ApplicationRestart As Boolean = False
    Public DemoNoOfTimes As Integer = 10
    Public VerificationNoOfTimes As Integer = 10
    ''' <summary>
    ''' 18,000,000 ms is 18,000 seconds, which is 300 minutes or five hours, the same span that
    ''' EvaluationHRS shows as text.
    ''' </summary>
    Public DemoSessionPeriodInMilliSeconds = 18000000
    Public EvaluationHRS As String = "Five Hours"
#End Region
#Region "VARIABLES FOR DISPLAYING MESSAGE SENT BY ELDELIN"
    Public NewMessageArrived As Boolean = False
#End Region

#Region "VARIABLES FOR DOWNLOADING HISTORICAL DATA"

    Public LoadDays As Integer = 1400
    Public ShowDays As Integer = 60  'SHOW DAYS IS USED AT THE TIME OF DAILY UPDATES TO FIND OUT HOW MANY DATA POINTS CAN BE INSERTED IN THE DATABASE
    'THIS NO CAN BE CHANGED AS PER THE VIEWS BEING DISPLAYED IN THE CHARTS

#End Region

#Region "VARIABLES FOR VOLUME DISPLAY"
    Public ShowVOLUME As String = "Yes"
#End Region

#Region "VARIABLES FOR THEME SELECTION AND CHART SERIES COLOUR SCHEME"

    Public SelectedTheme As String = "SchemeI"
    Public ChartColourScheme As String = "Default"

#End Region

#Region "VARIABLES FOR NAVIGATOR WINDOW"

    Public IndicatorForNavigator As Boolean = False

#End Region

#Region "VARIABLES FOR STARTUP VIEW"
    Public SecuritiesNotSelected As Boolean = False

#End Region

#Region "DB UPDATE PROCESS"
    Public LoadDaysForAnalysis As Integer = 400
#End Region

#Region "VARIABLES FOR CONNECTING TO MDB"

    ''' <summary>
    ''' WEBCon is replaced with a new connection on every OpenWebConnection call, and is set back to
    ''' Nothing after a connectivity-only check.
    ''' </summary>
    Public CON, WEBCon As ADODB.Connection

#End Region

#Region "VARIABLES FOR LOADING TEMPLATES"

    Public UnableToLoadChart As Boolean = False
    Public TempsSelectedPath As String = ""
    Public TempsSelectedFile As String = ""
    Public TempsSelectedName As String = ""
    Public TempsSelectedSymbol As String = ""
#End Region

#Region "ACCESING THE INTERNET"
    Public ShowConnectonMessage As Boolean = True
#End Region

#Region "OPENING FORMS USING TEMPLATES"

    Public ResettingView As Boolean = False
    Public ApplyingTemplate As Boolean = False
    Public SetNewChartTitle As Boolean = True

#End Region

#Region "DATA WINDOW"

    Public DataWindowActive As Boolean = False

#End Region

#Region "LINE DELETION"

    Public DeleteSeriesYN As Boolean = False

#End Region

#Region "SQL SERVER CONNECTION"

    ''' <summary>
    ''' Filled by GetSQLServerDetails from the downloaded CSV and then concatenated into the
    ''' connection string in OpenWebConnection; all four are cleared at the start of each read.
    ''' </summary>
    Public SQLServerIP As String = ""
    Public SQLServerUser As String = ""
    Public SQLServerPWD As String = ""
    Public SQLServerName As String = ""

#End Region

#Region "CONNECTION CLOSURE"
#End Region

#Region "SHARE DATA DOWNLOAD"

    Public NewVersionFoundOnWeb As Boolean = False
    Public NewVersionNumber As String = ""

#End Region

#Region "DELTA UPDATES FROM THE WEB"

    Public LineUpdate As Boolean = False

#End Region

#Region "VARIABLES FOR REGISTRATION"

    Public ShowRegistrationForm As Boolean = False
    Public JustChekingInternetConnection As Boolean = False

#End Region

#Region "FACTSHEET - STOCKINFO"

    Public siLatestQuote As String = ""
    Public siCompanyAddress As String = ""
    Public siShareholdingPattern As String = ""
    Public siBoardMeetings As String = ""
    Public siCorporateAnnouncements As String = ""
    Public siCorporateActions As String = ""
    Public siFinancialResults As String = ""
    Public siAnnualReports As String = ""
    Public siResultsComparison As String = ""

#End Region

#Region "DOWNLOADING LATEST VELRIVIA PROGRAMME FROM WEB TO UPGRADE AN EXISTING VERSION"

    Public VelriViaProg As String = ""
    Public DownloadingProgFromServer As Boolean = False
    Public VelriViaProgDownloadComplete As Boolean = False

#End Region

#Region "CHECKING INTERNET CONNECTION MESSAGE SHOWN"

    Public ShowMessageForInternetConnectionChecking As Boolean = False

#End Region

#Region "FUNCTIONS"

    ''' <summary>
    ''' GetSystemDirectory returns the number of characters it copied, so Left trims the padded
    ''' buffer down to just the path text.
    ''' </summary>
    Function GetSystemDir() As String

        Dim Buffer As String
        Dim BuffSize As Long

        Buffer = "                                                               "
        BuffSize = GetSystemDirectory(Buffer, MAX_PATH)
        GetSystemDir = Left(Buffer, BuffSize)

    End Function

    ''' <summary>
    ''' Returns True only when the ADO connection reaches an open state; when
    ''' JustChekingInternetConnection is set it closes the connection again, so the Boolean result
    ''' is the only thing the call leaves behind.
    ''' </summary>
    Function OpenWebConnection() As Boolean

        Dim ConTimeOut As Integer
        Dim ConStr As String

' Retry target: choosing Retry in the failure dialog jumps back here and repeats the whole
' sequence, including a fresh download of the server details.
SkipHere:
        OpenWebConnection = False
        ' From here on, no failure in the download, the CSV parse or Open raises an error; success
        ' is judged afterwards from WEBCon.State alone.
        On Error Resume Next
        ' DoEvents lets the connecting form paint and the UI stay responsive between the blocking
        ' steps.
        Call My.Application.DoEvents()
        If ShowConnectonMessage = True Then
            frmConnectingToWebServer.Show()
        End If
        Call My.Application.DoEvents()
        WEBCon = New ADODB.Connection
        WEBCon.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' A connectivity-only check uses a shorter 5-second timeout instead of 10, so a missing
        ' connection is reported faster.
        If JustChekingInternetConnection = True Then
            WEBCon.ConnectionTimeout = 5
        Else
            WEBCon.ConnectionTimeout = 10
            Call My.Application.DoEvents()
            ShowMessageForInternetConnectionChecking = False
        End If

        Dim ABCD As String
        ' The server details are written to a fixed temp file, parsed by GetSQLServerDetails, and
        ' then deleted so the file does not stay on disk.
        ABCD = My.Computer.FileSystem.SpecialDirectories.Temp + "\ssd.tmp"

        DownloadFileFromWeb("https://www.downloads.example/download/SQLServer.csv", ABCD, False)

        ' Must run after the download and before the connection string is built, because it reads
        ' the temp file and sets the four SQLServer fields used below.
        GetSQLServerDetails()
        If My.Computer.FileSystem.FileExists(ABCD) = True Then
            My.Computer.FileSystem.DeleteFile(ABCD)
        End If

        ' If the download failed, GetSQLServerDetails leaves all four fields empty, so the string
        ' has no server and Open leaves the state closed.
        ConStr = "Provider=SQLOLEDB.1;Data Source=" + SQLServerIP + ";User ID=" + SQLServerUser + ";Password=" + SQLServerPWD + ";Initial Catalog=" + SQLServerName

        WEBCon.Open(ConStr)
        Call My.Application.DoEvents()
        ' State 0 is ADO's closed state, meaning Open did not succeed.
        If WEBCon.State = 0 Then
            OpenWebConnection = False
            If ShowConnectonMessage = True Then
                frmConnectingToWebServer.Close()
            End If
            Call My.Application.DoEvents()
            If ShowConnectonMessage = True Then
                ' MsgBox returns 4 for the Retry button; Cancel falls through, and the method
                ' returns False.
                If MsgBox(" Unable to Connect to Web Server        ", MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel + MsgBoxStyle.DefaultButton1, "VelriVia®") = 4 Then
                    GoTo SkipHere
                End If
            End If
        Else
            OpenWebConnection = True
        End If


        ''Except For Check Internet

        If Not JustChekingInternetConnection = True Then
            ' For a real connection, WEBCon is left open for callers to use.
            Call My.Application.DoEvents()
        Else
            ' For a reachability test the connection was only needed to prove the server answers,
            ' so it is closed and released at once.
            WEBCon.Close()
            WEBCon = Nothing
        End If

        If ShowConnectonMessage = True Then
            frmConnectingToWebServer.Close()
        End If
        Call My.Application.DoEvents()

    End Function

    ''' <summary>
    ''' Reads the temp CSV written by OpenWebConnection; fields 1 to 4 map to IP, user, password and
    ''' database name.
    ''' </summary>
    Sub GetSQLServerDetails()

        ' Cleared first, so a missing or empty file leaves the fields empty instead of keeping
        ' values from an earlier call.
        SQLServerIP = ""
        SQLServerUser = ""
        SQLServerPWD = ""
        SQLServerName = ""

        Dim DB As String
        Dim Syspath As New System.Text.StringBuilder(MAX_PATH)
        GetSystemDirectory(Syspath, MAX_PATH)
        SetDllDirectory(Syspath, MAX_PATH)

        DB = My.Computer.FileSystem.SpecialDirectories.Temp + "\ssd.tmp"
        Dim currentRow As String() = Nothing

        ' With no downloaded file, the fields simply stay empty.
        If My.Computer.FileSystem.FileExists(DB) = False Then
            Exit Sub
        End If

        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(DB)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            ' Every row overwrites the fields, so the last row that parses is the one that counts.
            While Not MyReader.EndOfData
                Try
                    currentRow = MyReader.ReadFields()
                    Dim currentField As String
                    Dim C As Integer
                    ' C is the 1-based field position; for a row such as a,b,c,d,e the fields
                    ' become a, b, c and d, and e is never read.
                    C = 1
                    For Each currentField In currentRow
                        Select Case C
                            Case 1

                                SQLServerIP = ""
                                SQLServerIP = currentField
                            Case 2
                                SQLServerUser = ""
                                SQLServerUser = currentField
                            Case 3
                                SQLServerPWD = ""
                                SQLServerPWD = currentField
                            Case 4
                                SQLServerName = ""
                                SQLServerName = currentField
                        End Select

                        C = C + 1

                        ' Stops after the fourth field so any extra columns are ignored.
                        If C = 5 Then
                            Exit For
                        End If

                    Next
                    Call My.Application.DoEvents()
                Catch ex As Exception

                End Try
            End While
        End Using

    End Sub
    ''' <summary>
    ''' Compares against the shared SymbolNameToBeOpened field rather than a second argument, so
    ''' that field must be set before this test is used.
    ''' </summary>
    Function FindChildFormSymbol(ByVal s As String) As Boolean
        If s = SymbolNameToBeOpened Then
            FindChildFormSymbol = True
        Else
            FindChildFormSymbol = False
        End If
    End Function


    ''' <summary>
    ''' Same pattern as FindChildFormSymbol, but matching the shared IndicatorNameToBeAdded field.
    ''' </summary>
    Function FindIndicator(ByVal s As String) As Boolean
        If s = IndicatorNameToBeAdded Then
            FindIndicator = True
        Else
            FindIndicator = False
        End If
    End Function

    ''' <summary>
    ''' Restores the indicator parameter slots to their defaults before a new indicator is set up.
    ''' </summary>
    Sub ResetAllINDPara()
        INDParaInt1 = 0
        INDParaInt2 = 0
        INDParaInt3 = 0
        INDParaInt4 = 0
        INDParaInt5 = 0

        INDParaDbl1 = 0.0
        INDParaDbl2 = 0.0
        INDParaDbl3 = 0.0
        INDParaDbl4 = 0.0
        INDParaDbl5 = 0.0

        INDParaStr1 = ""
        INDParaStr2 = ""
        INDParaStr3 = ""
        INDParaStr4 = ""
        INDParaStr5 = ""

        INDColour1 = Color.Red
        INDColour2 = Color.Navy
        INDColour3 = Color.Red
    End Sub

    ''' <summary>
    ''' Writes the active chart's eleven colour values as one encrypted CSV line; LoadColourScheme
    ''' reads the same layout back by position, so the argument order must match its field order.
    ''' </summary>
    Sub SaveColours(ByVal Para1 As String, ByVal Para2 As String, ByVal Para3 As String, ByVal Para4 As String, ByVal Para5 As String, ByVal Para6 As String, ByVal Para7 As String, ByVal Para8 As String, ByVal Para9 As String, ByVal Para10 As String, ByVal Para11 As String)

        ' With no active MDI child there is no chart file to write, so nothing is saved.
        Dim frmShowChart As frmShowChart = CType(MDIParent.ActiveMdiChild, frmShowChart)
        If frmShowChart Is Nothing Then
            Exit Sub
        End If

        Dim sw As StreamWriter
        Dim x As New Simple3Des("<ENCRYPTION_KEY>")

        ' Commas and line feeds are removed before encryption so each value stays a single CSV
        ' field on a single line.
        Para1 = x.EncryptData(RemoveCommaAndLF(Para1))
        Para2 = x.EncryptData(RemoveCommaAndLF(Para2))
        Para3 = x.EncryptData(RemoveCommaAndLF(Para3))
        Para4 = x.EncryptData(RemoveCommaAndLF(Para4))
        Para5 = x.EncryptData(RemoveCommaAndLF(Para5))
        Para6 = x.EncryptData(RemoveCommaAndLF(Para6))
        Para7 = x.EncryptData(RemoveCommaAndLF(Para7))
        Para8 = x.EncryptData(RemoveCommaAndLF(Para8))
        Para9 = x.EncryptData(RemoveCommaAndLF(Para9))
        Para10 = x.EncryptData(RemoveCommaAndLF(Para10))
        Para11 = x.EncryptData(RemoveCommaAndLF(Para11))

        Call My.Application.DoEvents()
        ' The file is deleted first and then opened in append mode, so it ends up holding exactly
        ' one line.
        If My.Computer.FileSystem.FileExists(frmShowChart.FileMCI5) = True Then
            My.Computer.FileSystem.DeleteFile(frmShowChart.FileMCI5)
        End If

        sw = My.Computer.FileSystem.OpenTextFileWriter(frmShowChart.FileMCI5, True)
        sw.WriteLine(Para1 + "," + Para2 + "," + Para3 + "," + Para4 + "," + Para5 + "," + Para6 + "," + Para7 + "," + Para8 + "," + Para9 + "," + Para10 + "," + Para11)
        sw.Close()

        Call My.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Same format as SaveColours, but written to the caller's path instead of the active chart's
    ''' file, so the result can be read by LoadColourScheme.
    ''' </summary>
    Sub SaveColourScheme(ByVal FLNM As String, ByVal Para1 As String, ByVal Para2 As String, ByVal Para3 As String, ByVal Para4 As String, ByVal Para5 As String, ByVal Para6 As String, ByVal Para7 As String, ByVal Para8 As String, ByVal Para9 As String, ByVal Para10 As String, ByVal Para11 As String)

        Dim sw As StreamWriter
        Dim x As New Simple3Des("<ENCRYPTION_KEY>")

        Para1 = x.EncryptData(RemoveCommaAndLF(Para1))
        Para2 = x.EncryptData(RemoveCommaAndLF(Para2))
        Para3 = x.EncryptData(RemoveCommaAndLF(Para3))
        Para4 = x.EncryptData(RemoveCommaAndLF(Para4))
        Para5 = x.EncryptData(RemoveCommaAndLF(Para5))
        Para6 = x.EncryptData(RemoveCommaAndLF(Para6))
        Para7 = x.EncryptData(RemoveCommaAndLF(Para7))
        Para8 = x.EncryptData(RemoveCommaAndLF(Para8))
        Para9 = x.EncryptData(RemoveCommaAndLF(Para9))
        Para10 = x.EncryptData(RemoveCommaAndLF(Para10))
        Para11 = x.EncryptData(RemoveCommaAndLF(Para11))

        Call My.Application.DoEvents()
        ' Deleting before the append-mode open makes this an overwrite, so the file holds only the
        ' latest scheme.
        If My.Computer.FileSystem.FileExists(FLNM) = True Then
            My.Computer.FileSystem.DeleteFile(FLNM)
        End If
        Call My.Application.DoEvents()

        sw = My.Computer.FileSystem.OpenTextFileWriter(FLNM, True)
        sw.WriteLine(Para1 + "," + Para2 + "," + Para3 + "," + Para4 + "," + Para5 + "," + Para6 + "," + Para7 + "," + Para8 + "," + Para9 + "," + Para10 + "," + Para11)
        sw.Close()

        Call My.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Finds the scheme name for the active chart, falls back to a fixed default name, and applies
    ''' the colours stored in the system directory under mccs.
    ''' </summary>
    Sub LoadColours()

        Dim FLNM As String
        Dim CSN As String
        CSN = GetColourScheme()
        ' GetColourScheme can return Nothing, and VB treats Nothing = "" as True, so an unset
        ' scheme also ends up here and the default name is saved both globally and for the chart.
        If CSN = "None" Or CSN = "Default" Or CSN = "" Then
            CSN = "ELDELIN - Cool Gray"
            SetChartColourScheme(CSN)
            SetColorScheme(CSN)
        End If

        Dim Syspath As New System.Text.StringBuilder(MAX_PATH)
        GetSystemDirectory(Syspath, MAX_PATH)

        ' For example, a scheme named X becomes <system dir>\mccs\X.cs.
        FLNM = Syspath.ToString + "\mccs\" + CSN + ".cs"
        ' When the scheme file is missing, the default scheme name is stored and default colours
        ' applied; LoadColourScheme then returns without changes because the file is still
        ' missing.
        If My.Computer.FileSystem.FileExists(FLNM) = False Then
            SetColorScheme("ELDELIN - Cool Gray")
            SetDefaultChartColours()
        End If

        LoadColourScheme(FLNM)

    End Sub

    ''' <summary>
    ''' Saves the scheme name, encrypted, as the only line of the active chart's FileMCI6 file,
    ''' which GetColourScheme reads back.
    ''' </summary>
    Sub SetColorScheme(ByVal NM As String)

        ' Any failing step is skipped rather than raised, so the method never throws to its
        ' caller.
        On Error Resume Next

        Dim frmShowChart As frmShowChart = CType(MDIParent.ActiveMdiChild, frmShowChart)
        Dim sw As StreamWriter
        Dim x As New Simple3Des("<ENCRYPTION_KEY>")
        ' The name is stripped of commas and line feeds so it decrypts back as one CSV field.
        NM = x.EncryptData(RemoveCommaAndLF(NM))

        Call My.Application.DoEvents()
        If My.Computer.FileSystem.FileExists(frmShowChart.FileMCI6) = True Then
            My.Computer.FileSystem.DeleteFile(frmShowChart.FileMCI6)
        End If

        sw = My.Computer.FileSystem.OpenTextFileWriter(frmShowChart.FileMCI6, True)
        sw.WriteLine(NM)
        sw.Close()

        Call My.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Prefers the chart's own stored scheme name and falls back to the global chart colour scheme
    ''' when no chart is active or the chart has no FileMCI6 file.
    ''' </summary>
    Function GetColourScheme() As String

        Dim FN As String
        Dim frmShowChart As frmShowChart = CType(MDIParent.ActiveMdiChild, frmShowChart)
        ' An empty MDI area means there is no per-chart setting, so the global scheme is used.
        If frmShowChart Is Nothing Then
            GetColourScheme = GetChartColourScheme()
            Exit Function
        Else
            If My.Computer.FileSystem.FileExists(frmShowChart.FileMCI6) = False Then
                GetColourScheme = GetChartColourScheme()
                Exit Function
            End If
        End If

        Dim csr As New Simple3Des("<ENCRYPTION_KEY>")
        Dim strLDLF As String
        Dim currentRow As String() = Nothing

        FN = ""
        Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(frmShowChart.FileMCI6)

            parser.TextFieldType = FileIO.FieldType.Delimited
            parser.SetDelimiters(",")
            While Not parser.EndOfData
                Try
                    currentRow = parser.ReadFields()
                    Dim currentField As String
                    Dim C As Integer
                    C = 1
                    ' Each field is decrypted and then passed through AddCommaAndLF, which is
                    ' paired with the RemoveCommaAndLF used when writing.
                    For Each currentField In currentRow
                        currentField = AddCommaAndLF(csr.DecryptData(currentField))
                        ' The result is overwritten by each field, so it is the last field of the
                        ' last readable row, and Nothing if the file has no rows.
                        GetColourScheme = currentField
                        C = C + 1
                    Next

                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                End Try
            End While
        End Using

    End Function
    ''' <summary>
    ''' Reads one encrypted CSV line of eleven OLE colour integers, stores them on the active chart,
    ''' and pushes them into its chart control; it does nothing if there is no chart or no file.
    ''' </summary>
    Sub LoadColourScheme(ByVal FLNM As String)

        Dim frmShowChart As frmShowChart = CType(MDIParent.ActiveMdiChild, frmShowChart)
        If frmShowChart Is Nothing Then
            Exit Sub
        End If

        If My.Computer.FileSystem.FileExists(FLNM) = False Then
            Exit Sub
        End If

        ' Position, not name, decides each value: field 1 goes to C, 2 to Cu, 3 to Cd, 4 to Cw, 5
        ' to Fr, 6 to Bc, 7 to Gc, 8 to Hc, and 9 to 11 to BuCo, BdCo and LnCo.
        Dim C, Fr, Bc, Gc, Hc, Cu, Cd, Cw, BuCo, BdCo, LnCo As String
        Dim x As New Simple3Des("<ENCRYPTION_KEY>")
        Dim strLDLF As String
        Dim currentRow As String() = Nothing

        C = ""
        Cu = ""
        Cd = ""
        Cw = ""
        Fr = ""
        Bc = ""
        Gc = ""
        Hc = ""
        BuCo = ""
        BdCo = ""
        LnCo = ""

        Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(FLNM)

            parser.TextFieldType = FileIO.FieldType.Delimited
            parser.SetDelimiters(",")
            While Not parser.EndOfData
                Try
                    currentRow = parser.ReadFields()
                    Dim currentField As String
                    Dim C0 As Integer
                    C0 = 1
                    ' C0 counts field positions from 1, and any field past the eleventh matches no
                    ' case and is ignored.
                    For Each currentField In currentRow
                        currentField = AddCommaAndLF(x.DecryptData(currentField))
                        Select Case C0
                            Case 1
                                C = ""
                                C = currentField
                            Case 2
                                Cu = ""
                                Cu = currentField
                            Case 3
                                Cd = ""
                                Cd = currentField
                            Case 4
                                Cw = ""
                                Cw = currentField
                            Case 5
                                Fr = ""
                                Fr = currentField
                            Case 6
                                Bc = ""
                                Bc = currentField
                            Case 7
                                Gc = ""
                                Gc = currentField
                            Case 8
                                Hc = ""
                                Hc = currentField
                            Case 9
                                BuCo = ""
                                BuCo = currentField
                            Case 10
                                BdCo = ""
                                BdCo = currentField
                            Case 11
                                LnCo = ""
                                LnCo = currentField
                        End Select

                        C0 = C0 + 1
                    Next

                    ' Fields hold OLE colour integers; field 1 sets candle-up, 2 candle-down, 3
                    ' wick, 4 volume, 5 foreground, 6 background, 7 grid and 8 the horizontal
                    ' separator colour.
                    frmShowChart.cCandleUpColour = ColorTranslator.FromOle(CInt(C))
                    frmShowChart.cCandleDownColour = ColorTranslator.FromOle(CInt(Cu))
                    frmShowChart.cCandleWickColour = ColorTranslator.FromOle(CInt(Cd))
                    frmShowChart.cVolumeColour = ColorTranslator.FromOle(CInt(Cw))
                    frmShowChart.cForegroundColour = ColorTranslator.FromOle(CInt(Fr))
                    frmShowChart.cBackgroundColour = ColorTranslator.FromOle(CInt(Bc))
                    frmShowChart.cGridColour = ColorTranslator.FromOle(CInt(Gc))
                    frmShowChart.cHorizontalSeparatorColour = ColorTranslator.FromOle(CInt(Hc))
                    ' A line with only eight fields leaves the bar and line colours empty, so all
                    ' three take field 2, the candle-down value, instead of failing in CInt.
                    If BuCo = "" Then
                        BuCo = Cu
                    End If
                    If BdCo = "" Then
                        BdCo = Cu
                    End If
                    If LnCo = "" Then
                        LnCo = Cu
                    End If
                    frmShowChart.cBarUpColour = ColorTranslator.FromOle(CInt(BuCo))
                    frmShowChart.cBarDownColour = ColorTranslator.FromOle(CInt(BdCo))
                    frmShowChart.cLineColour = ColorTranslator.FromOle(CInt(LnCo))

                    ' Applied inside the row loop, so each readable row repaints the chart, and
                    ' the last row's colours are the ones left showing.
                    With frmShowChart.VelriVia
                        .UpColor = frmShowChart.cCandleUpColour
                        .DownColor = frmShowChart.cCandleDownColour
                        .set_SeriesColor(frmShowChart.sSymbol + ".close", ColorTranslator.ToOle(frmShowChart.cCandleWickColour))
                        .set_SeriesColor(frmShowChart.sSymbol + ".volume", ColorTranslator.ToOle(frmShowChart.cVolumeColour))
                        ' The volume series is always given weight 8 together with its colour.
                        .set_SeriesWeight(frmShowChart.sSymbol + ".volume", 8)
                        .ChartForeColor = frmShowChart.cForegroundColour
                        .ChartBackColor = frmShowChart.cBackgroundColour
                        .BackGradientTop = frmShowChart.cBackgroundColour
                        .BackGradientBottom = Color.White
                        .Gridcolor = frmShowChart.cGridColour
                        .HorizontalSeparatorColor = frmShowChart.cHorizontalSeparatorColour
                        ' Display type 502 colours the series keyed by the symbol plus a trailing
                        ' space with the line colour, while 500 replaces the candle up and down
                        ' colours set above with the bar colours.
                        If frmShowChart.ChartDisplayType = 502 Then
                            .set_SeriesColor(frmShowChart.sSymbol + " ", ColorTranslator.ToOle(frmShowChart.cLineColour))
                        ElseIf frmShowChart.ChartDisplayType = 500 Then
                            .UpColor = frmShowChart.cBarUpColour
                            .DownColor = frmShowChart.cBarDownColour

                        End If


                    End With
                    Call My.Application.DoEvents()
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                End Try
            End While
        End Using

    End Sub

    ''' <summary>
    ''' Replaces any saved entry for the indicator named in Para1, then appends ten encrypted fields
    ''' as one new line to the active chart's FileMCI2 file.
    ''' </summary>
    Sub SaveIndicator(ByVal Para1 As String, ByVal Para2 As String, ByVal Para3 As String, ByVal Para4 As String, ByVal Para5 As String, ByVal Para6 As String, ByVal Para7 As String, ByVal Para8 As String, ByVal Para9 As String, ByVal Para10 As String)

        ' Called before the chart check, so the old entry is removed even when there is no active
        ' chart to append the new line to.
        RemoveIndicaor(Para1)
        Dim frmShowChart As frmShowChart = CType(MDIParent.ActiveMdiChild, frmShowChart)
        If frmShowChart Is Nothing Then
            Exit Sub
        End If

        Dim sw As StreamWriter
        ' This file uses its own encryption key, different from the colour files, so any reader of
        ' FileMCI2 must decrypt with the same key.
        Dim x As New Simple3Des("147852")

        Para1 = x.EncryptData(RemoveCommaAndLF(Para1))
        Para2 = x.EncryptData(RemoveCommaAndLF(Para2))
        Para3 = x.EncryptData(RemoveCommaAndLF(Para3))
        Para4 = x.EncryptData(RemoveCommaAndLF(Para4))
        Para5 = x.EncryptData(RemoveCommaAndLF(Para5))
        Para6 = x.EncryptData(RemoveCommaAndLF(Para6))
        Para7 = x.EncryptData(RemoveCommaAndLF(Para7))
        Para8 = x.EncryptData(RemoveCommaAndLF(Para8))
        Para9 = x.EncryptData(RemoveCommaAndLF(Para9))
        Para10 = x.EncryptData(RemoveCommaAndLF(Para10))


        Call My.Application.DoEvents()

        ' Opened in append mode without deleting, so the file keeps one line per saved indicator.
        sw = My.Computer.FileSystem.OpenTextFileWriter(frmShowChart.FileMCI2, True)
        sw.WriteLine(Para1 + "," + Para2 + "," + Para3 + "," + Para4 + "," + Para5 + "," + Para6 + "," + Para7 + "," + Para8 + "," + Para9 + "," + Para10)
        sw.Close()

        Call My.Application.DoEvents()

    End Sub

#End Region

End Module
