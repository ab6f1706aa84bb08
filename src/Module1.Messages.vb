' Keeps a local Access message file in the system directory up to date with messages read from a
' remote database, and draws moving-average crossover buy and sell marks on the active chart
' window. CheckForNewMessage first rebuilds the local file through CompactMessageFile. It then
' opens the web connection and pulls common and per-user messages dated on or after the last
' verification date. Their picture and RTF attachments go through DownloadFileFromWeb into an mcm
' subfolder, guarded by IsInsideFolder, and rows not already present are inserted. Advisor1 must
' set the shared INDPara* and INDColour1 globals before each MovingAverageForAdvice call, because
' that method reads them to build a hidden average series.
Option Strict Off
Option Explicit On

Imports System.Text
Imports System.IO
Imports System.Data.OleDb
Imports Ionic.Zip
Imports System.Math
Imports System.Data.SqlClient
Imports System.Security.Cryptography


Partial Module Module1

    ''' <summary>
    ''' Turns the value into a string, so Nothing becomes empty, and doubles every single quote:
    ''' it's becomes it''s, which stays inside a '...' SQL literal. Callers still wrap the result in
    ''' quotes themselves; dates and booleans are formatted separately.
    ''' </summary>
    Private Function SqlEscape(ByVal Value As Object) As String
        Return Replace("" & Value, "'", "''")
    End Function

    Private Function IsInsideFolder(ByVal BaseFolder As String, ByVal FilePath As String) As Boolean
        Dim BaseFull As String
        Dim FileFull As String
        Try
            ' Normalising the base to exactly one trailing separator stops a sibling folder such
            ' as mcm2 from matching mcm by plain prefix.
            BaseFull = Path.GetFullPath(BaseFolder).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
            FileFull = Path.GetFullPath(FilePath)
        Catch ex As Exception
            ' A path that GetFullPath cannot resolve (bad characters, wrong format) counts as
            ' outside, so the caller drops the attachment.
            Return False
        End Try
        ' GetFullPath has already collapsed any ..\ parts, so a name like ..\x.bmp resolves above
        ' mcm and fails the prefix test. The length test rejects the folder itself, since mcm\
        ' resolves to exactly BaseFull.
        Return FileFull.StartsWith(BaseFull, StringComparison.OrdinalIgnoreCase) AndAlso FileFull.Length > BaseFull.Length
    End Function

    ''' <summary>
    ''' Rebuilds winmcm.dat by copying every MESSAGES row into a fresh copy of the template
    ''' winmcmo.dat and then copying that copy back over winmcm.dat. Note the connection names:
    ''' newcn reads the existing winmcm.dat and oldcn writes the new winmcmnew.dat.
    ''' </summary>
    Public Sub CompactMessageFile()
        Dim pstrSrcPath As String
        Dim pstrSrcPath2 As String

        Dim oldcn As ADODB.Connection
        Dim newcn As ADODB.Connection
        Dim rst As ADODB.Recordset
        Dim strSQL As String
        Dim NewDate As Date

        Dim strSystemDir As New System.Text.StringBuilder(MAX_PATH)
        GetSystemDirectory(strSystemDir, MAX_PATH)

        ' On first run there is no working file yet, so the template itself becomes the source
        ' that gets copied below.
        If Not My.Computer.FileSystem.FileExists(strSystemDir.ToString & "\winmcm.dat") Then
            My.Computer.FileSystem.CopyFile(strSystemDir.ToString & "\winmcmo.dat", strSystemDir.ToString & "\winmcm.dat", True)
        End If

        ' Overwrites any winmcmnew.dat left from an earlier run, so the rows are inserted into a
        ' copy that starts as the template.
        My.Computer.FileSystem.CopyFile(strSystemDir.ToString & "\winmcmo.dat", strSystemDir.ToString & "\winmcmnew.dat", True)
        My.Application.DoEvents()

        oldcn = New ADODB.Connection
        pstrSrcPath = strSystemDir.ToString & "\winmcmnew.dat"
        oldcn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        oldcn.Open("Driver={Microsoft Access Driver (*.mdb)};PWD=YOUR_DB_PASSWORD;DBQ=" & pstrSrcPath & "")

        newcn = New ADODB.Connection
        pstrSrcPath2 = strSystemDir.ToString & "\winmcm.dat"
        newcn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        newcn.Open("Driver={Microsoft Access Driver (*.mdb)};PWD=YOUR_DB_PASSWORD;DBQ=" & pstrSrcPath2 & "")


        rst = New ADODB.Recordset
        rst.Open("select [UID], [Date], [Subject], [MSGText], [VisitURL], [PictureName], [RTFName], [IsRead], [IsDeleted] from [MESSAGES]", newcn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not rst.EOF Then
            rst.MoveFirst()
        End If
        While Not rst.EOF
            NewDate = rst.Fields("Date").value

            ' The date is written as an Access #MM/dd/yyyy# literal, so only the day survives and
            ' any time part of the source value is dropped. IsRead and IsDeleted are written as
            ' the bare yes/No literals rather than quoted strings.
            strSQL = "insert into MESSAGES ([UID], [Date], [Subject], [MSGText], [VisitURL], [PictureName], [RTFName], [IsRead], [IsDeleted]) values ( '" & SqlEscape(rst.Fields("UID").value) & "', #" & Format(NewDate, "MM/dd/yyyy") & "#, '" & SqlEscape(rst.Fields("Subject").value) & "', '" & SqlEscape(rst.Fields("MSGText").value) & "', '" & SqlEscape(rst.Fields("VisitURL").value) & "', '" & SqlEscape(rst.Fields("PictureName").value) & "', '" & SqlEscape(rst.Fields("RTFName").value) & "', " & IIf(rst.Fields("IsRead").value, "yes", "No") & ", " & IIf(rst.Fields("IsDeleted").value, "yes", "No") & ")"

            ' Every row is copied, including those flagged IsDeleted, because the select has no
            ' filter.
            oldcn.Execute(strSQL)
            rst.MoveNext()
        End While


        rst.Close()
        rst = Nothing

        'Finally, close and dispose the Recordset and Connection objects.

        newcn.Close()
        newcn = Nothing


        ' Both connections must be closed before the copy below, or the Access files stay locked
        ' and the overwrite of winmcm.dat can fail.
        oldcn.Close()
        oldcn = Nothing

        My.Computer.FileSystem.CopyFile(strSystemDir.ToString & "\winmcmnew.dat", strSystemDir.ToString & "\winmcm.dat", True)
        My.Application.DoEvents()

        ' The temporary file is removed only after it has replaced winmcm.dat.
        If My.Computer.FileSystem.FileExists(strSystemDir.ToString & "\winmcmnew.dat") Then
            My.Computer.FileSystem.DeleteFile(strSystemDir.ToString & "\winmcmnew.dat")
        End If
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Returns True as soon as a file exists at PathAndFileName after an attempt, and False after
    ''' all attempts fail. On Error Resume Next means a failed download never raises to the caller.
    ''' Because success is judged only by file existence, a file already at that path counts as
    ''' success on the first pass.
    ''' </summary>
    Public Function DownloadFileFromWeb(ByVal FromURL As String, ByVal PathAndFileName As String, Optional ByVal IsSunday As Boolean = False) As Boolean
        On Error Resume Next
        Dim I As Integer
        Dim TotalTry As Integer
        ' 25 tries normally, 5 when IsSunday is set. Each try may wait up to the 5000 ms timeout,
        ' so a dead link can block for roughly 25 × 5 s ≈ 125 s, or about 25 s on Sunday.
        TotalTry = 25
        If IsSunday Then
            TotalTry = 5
        End If
        For I = 1 To TotalTry
            ' Empty credentials, no progress UI, a 5000 ms timeout and overwrite set to True, so a
            ' partial file from an earlier try is replaced.
            My.Computer.Network.DownloadFile(FromURL, PathAndFileName, "", "", False, 5000, True)

            My.Application.DoEvents()
            If My.Computer.FileSystem.FileExists(PathAndFileName) Then
                DownloadFileFromWeb = True
                Exit For
            Else
                DownloadFileFromWeb = False
                Call Sleep(100)
            End If
            My.Application.DoEvents()
        Next I
    End Function


    ''' <summary>
    ''' Returns False only when the web connection cannot be opened, and True otherwise, whether or
    ''' not anything new came in. NewMessageArrived is the flag that reports actual new rows.
    ''' </summary>
    Public Function CheckForNewMessage() As Boolean
        Dim LastChekDate As String
        Dim rst As New ADODB.Recordset
        Dim rst2 As ADODB.Recordset
        Dim PicFile As String
        Dim RTFFile As String
        Dim SomeDate As Date
        Dim SQLInsert As String
        Dim pstrSrcPath As String

        Dim oldcn As ADODB.Connection
        Dim strSystemDir As New System.Text.StringBuilder(MAX_PATH)


        CheckForNewMessage = False

        ' Compaction runs before anything else, while no connection to winmcm.dat is open, since
        ' it overwrites that file.
        CompactMessageFile()

        JustChekingInternetConnection = False
        If Not OpenWebConnection() Then
            Exit Function
        End If

        CheckForNewMessage = True

        ' With no stored verification date, today is used, so only messages dated today or later
        ' are fetched. The Date becomes a String under Option Strict Off and is parsed back by
        ' Convert.ToDateTime below.
        LastChekDate = IIf(mdlRegistration.EncryptedLastVerificationDate = "", Now.Date, mdlRegistration.EncryptedLastVerificationDate)


        GetSystemDirectory(strSystemDir, MAX_PATH)
        oldcn = New ADODB.Connection
        ' Attachments are saved in this subfolder, and IsInsideFolder checks paths against it, so
        ' it must exist before any download.
        If Not My.Computer.FileSystem.DirectoryExists(strSystemDir.ToString & "\mcm") Then
            My.Computer.FileSystem.CreateDirectory(strSystemDir.ToString & "\mcm")
        End If
        pstrSrcPath = strSystemDir.ToString & "\winmcm.dat"
        If Not My.Computer.FileSystem.FileExists(strSystemDir.ToString & "\winmcm.dat") Then
            My.Computer.FileSystem.CopyFile(strSystemDir.ToString & "\winmcmo.dat", strSystemDir.ToString & "\winmcm.dat", True)
        End If

        oldcn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        oldcn.Open("Driver={Microsoft Access Driver (*.mdb)};PWD=YOUR_DB_PASSWORD;DBQ=" & pstrSrcPath & "")

        CheckForNewVersionOfEXE()

        NewMessageArrived = False

        ' The remote filter compares [Date] to a quoted dd-MMM-yyyy string, unlike the
        ' #yyyy-MM-dd# literals used on the local Access file. Ordering by date inserts older
        ' messages first.
        rst.Open("select * from [COMMONMESSAGE] where ([Product] = 'VelriVia' or [Product] = 'ALL') and [Date] >= '" & Format(Convert.ToDateTime(LastChekDate), "dd-MMM-yyyy") & "' order by [Date]", WEBCon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not rst.EOF Then
            rst.MoveFirst()
        End If
        While Not rst.EOF
            rst2 = New ADODB.Recordset
            SomeDate = rst.Fields("Date").value
            ' A message is treated as already stored when the local file has a row with the same
            ' date and subject. Two different messages sharing both would keep only the first.
            rst2.Open("select * from MESSAGES where [Date] = #" & Format(SomeDate, "yyyy-MM-dd") & "# and [Subject] = '" & SqlEscape(rst.Fields("Subject").value) & "'", oldcn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If rst2.EOF Then
                rst2.Close()
                PicFile = ""
                If Not IsDBNull(rst.Fields("PictureName").value) Then
                    PicFile = strSystemDir.ToString & "\mcm\" & rst.Fields("PictureName").value

                    ' Names that resolve outside mcm are not downloaded and are stored as an empty
                    ' path. A name that passes is stored with its full local path even if every
                    ' download attempt failed.
                    If IsInsideFolder(strSystemDir.ToString & "\mcm", PicFile) Then
                        DownloadFileFromWeb("https://www.chartvendor.example/download/MSGPICS/" & rst.Fields("PictureName").value, PicFile)
                    Else
                        PicFile = ""
                    End If
                End If

                RTFFile = ""
                If Not IsDBNull(rst.Fields("RTFName").value) Then
                    RTFFile = strSystemDir.ToString & "\mcm\" & rst.Fields("RTFName").value
                    If IsInsideFolder(strSystemDir.ToString & "\mcm", RTFFile) Then
                        DownloadFileFromWeb("https://www.chartvendor.example/download/MSGRTFS/" & rst.Fields("RTFName").value, RTFFile)
                    Else
                        RTFFile = ""
                    End If
                End If
                SomeDate = rst.Fields("Date").value
                ' UID, IsRead and IsDeleted are not listed, so new rows take whatever defaults the
                ' MESSAGES table defines.
                SQLInsert = "insert into MESSAGES ([Date], [Subject], [MSGText], [VisitURL], [PictureName], [RTFName]) values ( #" & Format(SomeDate, "yyyy-MM-dd") & "#, '" & SqlEscape(rst.Fields("Subject").value) & "', '" & SqlEscape(rst.Fields("MSGText").value) & "', '" & SqlEscape(rst.Fields("VisitURL").value) & "', '" & SqlEscape(PicFile) & "', '" & SqlEscape(RTFFile) & "')"
                oldcn.Execute(SQLInsert)
                NewMessageArrived = True
            Else
                rst2.Close()
            End If
            rst2 = Nothing
            rst.MoveNext()
        End While

        rst.Close()

        ' Per-user messages are fetched only when a UID is registered. The loop repeats the
        ' common-message logic, additionally filtered by that UID, reusing rst after it was
        ' closed.
        If Not mdlRegistration.GetUIDFromRegistry = "" Then
            rst.Open("select * from [USERMESSAGE] where ([Product] = 'VelriVia' or [Product] = 'ALL') and [Date] >= '" & Format(Convert.ToDateTime(LastChekDate), "dd-MMM-yyyy") & "' and [UID] = '" & SqlEscape(mdlRegistration.GetUIDFromRegistry) & "' order by [Date]", WEBCon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rst.EOF Then
                rst.MoveFirst()
            End If
            While Not rst.EOF
                rst2 = New ADODB.Recordset
                SomeDate = rst.Fields("Date").value
                rst2.Open("select * from MESSAGES where [Date] = #" & Format(SomeDate, "yyyy-MM-dd") & "# and [Subject] = '" & SqlEscape(rst.Fields("Subject").value) & "'", oldcn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If rst2.EOF Then
                    rst2.Close()
                    PicFile = ""
                    If Not IsDBNull(rst.Fields("PictureName").value) Then
                        PicFile = strSystemDir.ToString & "\mcm\" & rst.Fields("PictureName").value
                        If IsInsideFolder(strSystemDir.ToString & "\mcm", PicFile) Then
                            DownloadFileFromWeb("https://www.chartvendor.example/download/MSGPICS/" & rst.Fields("PictureName").value, PicFile)
                        Else
                            PicFile = ""
                        End If
                    End If

                    RTFFile = ""
                    If Not IsDBNull(rst.Fields("RTFName").value) Then
                        RTFFile = strSystemDir.ToString & "\mcm\" & rst.Fields("RTFName").value
                        If IsInsideFolder(strSystemDir.ToString & "\mcm", RTFFile) Then
                            DownloadFileFromWeb("https://www.chartvendor.example/download/MSGRTFS/" & rst.Fields("RTFName").value, RTFFile)
                        Else
                            RTFFile = ""
                        End If
                    End If
                    SomeDate = rst.Fields("Date").value
                    SQLInsert = "insert into MESSAGES ([Date], [Subject], [MSGText], [VisitURL], [PictureName], [RTFName]) values ( #" & Format(SomeDate, "yyyy-MM-dd") & "#, '" & SqlEscape(rst.Fields("Subject").value) & "', '" & SqlEscape(rst.Fields("MSGText").value) & "', '" & SqlEscape(rst.Fields("VisitURL").value) & "', '" & SqlEscape(PicFile) & "', '" & SqlEscape(RTFFile) & "')"
                    oldcn.Execute(SQLInsert)
                    NewMessageArrived = True
                Else
                    rst2.Close()
                End If
                rst2 = Nothing
                rst.MoveNext()
            End While
            rst.Close()
        End If

        rst = Nothing
        oldcn.Close()
        oldcn = Nothing
    End Function

    Public Function MonthInWords(ByVal MNTH As String) As String
        ' Val reads the leading number, so "03" and "3.5abc" both give Mar. Input outside 1 to 12,
        ' or empty, matches no branch and the function returns Nothing.
        If Val(MNTH) = 1 Then
            MonthInWords = "Jan"
        ElseIf Val(MNTH) = 2 Then
            MonthInWords = "Feb"
        ElseIf Val(MNTH) = 3 Then
            MonthInWords = "Mar"
        ElseIf Val(MNTH) = 4 Then
            MonthInWords = "Apr"
        ElseIf Val(MNTH) = 5 Then
            MonthInWords = "May"
        ElseIf Val(MNTH) = 6 Then
            MonthInWords = "Jun"
        ElseIf Val(MNTH) = 7 Then
            MonthInWords = "Jul"
        ElseIf Val(MNTH) = 8 Then
            MonthInWords = "Aug"
        ElseIf Val(MNTH) = 9 Then
            MonthInWords = "Sep"
        ElseIf Val(MNTH) = 10 Then
            MonthInWords = "Oct"
        ElseIf Val(MNTH) = 11 Then
            MonthInWords = "Nov"
        ElseIf Val(MNTH) = 12 Then
            MonthInWords = "Dec"
        End If
    End Function

    ''' <summary>
    ''' Builds a hidden 10-period exponential average (red) and a 26-period one (blue) of the close.
    ''' It marks each crossover with a symbol and then removes both averages. The active MDI child
    ''' must be a frmShowChart, or the CType cast throws.
    ''' </summary>
    Public Sub Advisor1()
        Dim X1 As Integer, X2 As Integer, XMAX As Integer, SIG As Integer
        Dim AD1Name As String, AD2Name As String
        Dim AD1 As Double, AD2 As Double
        Dim AdvName As String
        Dim XTemp As Integer, XTemp2 As Integer
        Dim ChartForm As frmShowChart


        ' These globals are the inputs MovingAverageForAdvice reads, so they must be set before
        ' each call. Only the period and colour change between the two calls.
        INDParaStr1 = "Close"
        INDParaStr2 = "Main Panel"
        INDParaStr3 = "Exponential"
        INDParaInt1 = 10
        INDColour1 = Color.Red

        ' The returned name, e.g. ADV-Exponential (Close-10), is the series key used by GetValue
        ' and RemoveSeries below.
        AD1Name = MovingAverageForAdvice()

        INDParaInt1 = 26
        INDColour1 = Color.Blue

        AD2Name = MovingAverageForAdvice()


        ChartForm = CType(MDIParent.ActiveMdiChild, frmShowChart)
        With ChartForm.VelriVia
            XMAX = .RecordCount
            ' The walk goes from the newest record backwards. Setting X1 = X2 at the end makes
            ' Next continue from X2 − 1, so each search starts just before the previous crossover.
            For X1 = XMAX To 1 Step -1
                X2 = .CrossOverRecord(X1, AD1Name, AD2Name)
                AD1 = .GetValue(AD1Name, X2)
                AD2 = .GetValue(AD2Name, X2)
                AdvName = "Adv-" & CStr(X1)

                ' The short average above the long one at the crossover gives a buy mark 2 below
                ' that bar's low. Otherwise a sell mark goes 2 above the high, with the value
                ' truncated to Integer by CInt.
                If AD1 > AD2 Then
                    ' BUY ADVICE
                    XTemp = CInt(.GetValue(ChartForm.sSymbol + ".low", X2) - 2)
                    .AddSymbolObject(0, XTemp, X2, 1, AdvName, "")
                    ' ObjectSelectable is given the same numeric code that was passed to
                    ' AddSymbolObject for this mark, together with its Adv-<record> name.
                    .ObjectSelectable(1, AdvName) = False
                Else
                    ' SELL ADVICE
                    XTemp2 = CInt(.GetValue(ChartForm.sSymbol + ".high", X2) + 2)
                    .AddSymbolObject(0, XTemp2, X2, 2, AdvName, "")
                    .ObjectSelectable(2, AdvName) = False
                End If
                X1 = X2
            Next X1
            ' The averages exist only to find crossovers, so they are taken off the chart once the
            ' marks are placed.
            .RemoveSeries(AD1Name)
            .RemoveSeries(AD2Name)
        End With
    End Sub


    ''' <summary>
    ''' Adds a hidden moving-average series to the active chart from the INDPara* and INDColour1
    ''' globals and returns its name. The name is built from type, price field and period, so equal
    ''' settings always yield the same name.
    ''' </summary>
    Public Function MovingAverageForAdvice() As String
        Dim AverageType As String
        Dim AverageName As String

        Dim AverageVariable As String
        Dim XPanel As Integer
        Dim S2, AVRGDAY As String
        Dim S4, SName As String, SIND As String
        Dim T2, S, s1, s3, s5, A, T4 As String
        Dim T8, T6, T, tt, t11 As String, X As Integer, r, u, y As Integer
        Dim ChartForm As frmShowChart

        On Error GoTo l0

        ' The body runs twice. Each pass starts with RemoveSeries on the same name, so the second
        ' pass replaces the first series instead of adding a duplicate.
        For X = 1 To 2
            AverageName = "ADV-" & INDParaStr3 & " (" & INDParaStr1 & "-" & CStr(INDParaInt1) & ")"

            ' The return value is set before any chart call, so even after the error handler runs
            ' the caller still receives the name.
            MovingAverageForAdvice = AverageName

            ChartForm = CType(MDIParent.ActiveMdiChild, frmShowChart)

            With ChartForm.VelriVia
                .RemoveSeries(AverageName)

                ' Any value other than Main Panel creates a new panel. Main Panel reuses the panel
                ' holding the symbol's close series.
                If INDParaStr2 = "Main Panel" Then
                    XPanel = .GetPanelBySeriesName(ChartForm.sSymbol + ".close")
                Else
                    XPanel = .AddChartPanel
                End If

                Select Case INDParaStr3
                    Case "Simple"
                        .AddIndicatorSeries(0, AverageName, XPanel, False)
                    Case "Exponential"
                        .AddIndicatorSeries(1, AverageName, XPanel, False)
                    Case "Weighted"
                        .AddIndicatorSeries(7, AverageName, XPanel, False)
                    Case "Time Series"
                        .AddIndicatorSeries(2, AverageName, XPanel, False)
                    Case "Triangular"
                        .AddIndicatorSeries(3, AverageName, XPanel, False)
                    Case "Variable"
                        .AddIndicatorSeries(4, AverageName, XPanel, False)
                End Select

                ' A price field other than the four listed leaves the indicator's source property
                ' unset.
                Select Case INDParaStr1
                    Case "Open"
                        .IndPropStr(AverageName, 1) = ChartForm.sSymbol & ".Open"
                    Case "High"
                        .IndPropStr(AverageName, 1) = ChartForm.sSymbol & ".High"
                    Case "Low"
                        .IndPropStr(AverageName, 1) = ChartForm.sSymbol & ".Low"
                    Case "Close"
                        .IndPropStr(AverageName, 1) = ChartForm.sSymbol & ".Close"
                End Select

                ' CShort limits the period to 32767. A larger value raises an overflow and jumps
                ' to the handler.
                .IndPropInt(AverageName, 2) = CShort(INDParaInt1)
                .SeriesColor(AverageName) = ColorTranslator.ToOle(INDColour1)

                .ObjectSelectable(497, AverageName) = False
                ' The series is hidden and made unselectable because it is only read through
                ' GetValue by the caller.
                .SeriesVisible(AverageName) = False
            End With
        Next X

        Exit Function
' Shows the error text and removes whatever series of that name was partly built, so a failed call
' leaves no stray indicator behind.
l0:
        MsgBox(Err.Description, MsgBoxStyle.Information, "VelriVia®")
        RemoveIndicaor(AverageName)
    End Function


End Module
