' Restores a chart window's saved view settings, reads two small comma-delimited settings files,
' and provides standalone helpers for address checks, a connection probe and colour picking.
' LoadViewStatus decrypts each field of the active chart form's status file and applies it by
' position, mostly by calling the MDI parent's menu handlers so that menus and chart stay in step.
' The shared CalledFromLoadViewStatus flag stays raised for the whole read.
' LoadChartTemplateViewStatus and UpdateSecurityNSEInfoURLs read plain files under the system
' directory into form fields or module-level strings, clearing them first so a missing file leaves
' empty values. IsValidEmailAddress hands the part after '@' to IsValidIPHost, which either
' range-checks a four-part number or falls back to isTopLevelDomain.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO

Imports ADODB
Imports System
Imports System.Text
Imports System.IO
Imports System.Security
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports ActiproSoftware.UIStudio.Bar

Partial Module Module1

    ''' <summary>
    ''' Reapplies the active chart form's saved view. Each line of the file at FileMCI3 is split on
    ''' commas, and each decrypted field is applied by its position: 1 chart type, 2 periodicity, 3
    ''' and 4 grid flags, 5 alignment, 6 to 8 the record window, 9 a jump-to-end threshold, 10 the
    ''' method. Fields past the tenth are ignored, and nothing happens when no chart form is active
    ''' or the file does not exist.
    ''' </summary>
    Public Sub LoadViewStatus()

        Dim StatusStreamReader As TextFieldParser
        Dim currentField() As String
        Dim lineCount As Boolean
        Dim currentFieldCount As Integer
        Dim currentFieldValue As String
        Dim strHolder As String

        ' Precondition: the active MDI child must be a frmShowChart. With no active child the cast
        ' yields Nothing and the method returns; a child of another form type makes the cast
        ' throw.
        Dim ChartForm As frmShowChart = CType(MDIParent.ActiveMdiChild, frmShowChart)
        If ChartForm Is Nothing Then Exit Sub

        If (Not My.Computer.FileSystem.FileExists(ChartForm.FileMCI3)) Then Exit Sub

        ' Every field in the file is decrypted with this one cryptor, so the file must have been
        ' written with a matching key.
        Dim cryptor As New Simple3Des("147852")

        ' Raised before any menu handler runs so that other code can tell these calls come from a
        ' restore. The Finally block lowers it even when a field throws, for example CInt on
        ' non-numeric text. Because there is no Catch, the exception still leaves the method.
        CalledFromLoadViewStatus = True


        '------- READ FILE -------------------------------------------
        Try
        With ChartForm
            StatusStreamReader = New TextFieldParser(ChartForm.FileMCI3)
            Using StatusStreamReader
                StatusStreamReader.TextFieldType = FieldType.Delimited
                StatusStreamReader.SetDelimiters(",")

                lineCount = True

                'Do while there are more lines 
                Do While Not StatusStreamReader.EndOfData

                    ' Each line holds a full set of settings. When the file has several lines,
                    ' later lines are applied over earlier ones, and the scrollbar is reset after
                    ' every line.
                    currentField = StatusStreamReader.ReadFields()
                    'For every field in the line
                    currentFieldCount = 1
                    For Each currentFieldValue In currentField
                        ' The loop variable is overwritten with the decrypted text. strHolder, the
                        ' result of AddCommaAndLF, is the value every case below compares and
                        ' assigns.
                        currentFieldValue = cryptor.DecryptData(currentFieldValue)
                        strHolder = AddCommaAndLF(currentFieldValue)
                        ' Lets pending window messages run between fields, since the menu handlers
                        ' called below act on the live UI.
                        Application.DoEvents()

                        Select Case currentFieldCount

                            '--- chart type
                            Case 1
                                ' A handler is called only when the stored type differs, so
                                ' reloading the same type does not run it again. Text that matches
                                ' none of the four names calls no handler but is still stored in
                                ' vChartType on the next step.
                                Select Case strHolder
                                    Case "Candle"
                                        If .vChartType = "Candle" Then
                                        Else
                                            MDIParent.CandleToolStripMenuItem_Click(Nothing, Nothing)
                                        End If
                                    Case "BarOHLC"
                                        If .vChartType = "BarOHLC" Then
                                        Else
                                            MDIParent.BarOHLCToolStripMenuItem_Click(Nothing, Nothing)
                                        End If
                                    Case "BarHLC"
                                        If .vChartType = "BarHLC" Then
                                        Else
                                            MDIParent.BarHLCToolStripMenuItem_Click(Nothing, Nothing)
                                        End If
                                    Case "Line"
                                        If .vChartType = "Line" Then
                                        Else
                                            MDIParent.LineToolStripMenuItem_Click(Nothing, Nothing)
                                        End If
                                End Select


                                ' Assigned after the handler, so vChartType always ends equal to
                                ' the file's text, whatever the handler itself set.
                                .vChartType = strHolder

                                '--- periodicity
                            Case 2
                                ' Follows the same pattern as the chart type, with five recognised
                                ' periodicity names.
                                Select Case strHolder
                                    Case "Daily"
                                        If .vPeriodicity = "Daily" Then
                                        Else
                                            MDIParent.DailyToolStripMenuItem_Click(Nothing, Nothing)
                                        End If

                                    Case "Weekly"
                                        If .vPeriodicity = "Weekly" Then
                                        Else
                                            MDIParent.WeeklyToolStripMenuItem_Click(Nothing, Nothing)
                                        End If

                                    Case "Monthly"
                                        If .vPeriodicity = "Monthly" Then
                                        Else
                                            MDIParent.MonthlyToolStripMenuItem_Click(Nothing, Nothing)
                                        End If

                                    Case "Quarterly"
                                        If .vPeriodicity = "Quarterly" Then
                                        Else
                                            MDIParent.QuarterlyToolStripMenuItem_Click(Nothing, Nothing)
                                        End If

                                    Case "Yearly"
                                        If .vPeriodicity = "Yearly" Then
                                        Else
                                            MDIParent.YearlyToolStripMenuItem_Click(Nothing, Nothing)
                                        End If
                                End Select


                                .vPeriodicity = strHolder

                                '--- XGrid
                            Case 3
                                ' Only the exact text "Yes" turns the grid on; any other value,
                                ' including empty, turns it off. The bar command's check mark is
                                ' set to match so that the toolbar agrees with the chart.
                                If strHolder = "Yes" Then
                                    .VelriVia.XGrid = True
                                    CType(MDIParent.BarManager1.Commands("ViewGrids.ShowXGrid"), BarButtonCommand).Checked = True
                                Else
                                    .VelriVia.XGrid = False
                                    CType(MDIParent.BarManager1.Commands("ViewGrids.ShowXGrid"), BarButtonCommand).Checked = False
                                End If
                                '--- YGrid
                            Case 4
                                ' Uses the same "Yes"-only rule as the X grid, with its own bar
                                ' command.
                                If strHolder = "Yes" Then
                                    .VelriVia.YGrid = True
                                    CType(MDIParent.BarManager1.Commands("ViewGrids.ShowYGrid"), BarButtonCommand).Checked = True
                                Else
                                    .VelriVia.YGrid = False
                                    CType(MDIParent.BarManager1.Commands("ViewGrids.ShowYGrid"), BarButtonCommand).Checked = False
                                End If

                                '--- Alignment
                            Case 5
                                ' Only "Right" and "Left" are acted on, and other values leave the
                                ' alignment as it is. Unlike chart type and periodicity, the
                                ' handler runs even when the alignment already matches.
                                Select Case strHolder
                                    Case "Right"
                                        MDIParent.AlignRightToolStripMenuItem_Click(Nothing, Nothing)

                                    Case "Left"
                                        MDIParent.AlignLeftToolStripMenuItem_Click(Nothing, Nothing)
                                End Select

                                '--- MaxDisplayRecords
                            Case 6
                                ' CInt rounds fractional text, with halves going to even so "2.5"
                                ' becomes 2, and throws on non-numeric text, which ends the load.
                                ' The Y scale is reset after each change to the record window.
                                .VelriVia.MaxDisplayRecords = CInt(strHolder)
                                .VelriVia.ResetYScale(0)

                                '--- FirstCandle
                            Case 7
                                ' Sets the window's first record, using the same conversion and
                                ' Y-scale reset as the field before.
                                .VelriVia.FirstVisibleRecord = CInt(strHolder)
                                .VelriVia.ResetYScale(0)

                                '--- LastCandle
                            Case 8
                                ' Sets the window's last record. Fields 7 and 8 are applied
                                ' independently, so the window is whatever the two values give.
                                .VelriVia.LastVisibleRecord = CInt(strHolder)
                                .VelriVia.ResetYScale(0)

                            Case 9 '--- Last Days
                                Dim intOne As Integer
                                Dim intTwo As Integer
                                Dim intFour As Integer

                                ' The field is only a threshold. When more records exist than it,
                                ' the window keeps its width and moves to the end. For example,
                                ' First 100 and Last 150 with RecordCount 500 give a width of 50,
                                ' so First becomes 450 and Last 500. When RecordCount is not above
                                ' the value, nothing changes.
                                If .VelriVia.RecordCount > CDbl(strHolder) Then
                                    intOne = .VelriVia.FirstVisibleRecord
                                    intTwo = .VelriVia.LastVisibleRecord
                                    intFour = intTwo - intOne
                                    .VelriVia.FirstVisibleRecord = .VelriVia.RecordCount - intFour
                                    .VelriVia.LastVisibleRecord = .VelriVia.RecordCount
                                    .VelriVia.ResetYScale(0)
                                End If
                            Case 10 '--- Method
                                ' An empty field maps to "Standard", so ChangeChartMethod always
                                ' receives a name.
                                .vMethod = IIf(strHolder = "", "Standard", strHolder)
                                MDIParent.ChangeChartMethod(.vMethod)
                        End Select

                        currentFieldCount = currentFieldCount + 1
                        Application.DoEvents()

                    Next

                    ' Held True while Minimum and Value are assigned, so code that watches the
                    ' flag can tell these changes are programmatic.
                    ChartForm.HSNoChange = True
                    'the horizontal scrollbar
                    .HScrollBar1.Minimum = .VelriVia.VisibleRecordCount
                    ' The scrollbar position tracks the window's right edge: 50 visible records
                    ' ending at record 500 give Minimum 50 and Value 500. The Value must lie
                    ' between Minimum and the bar's Maximum or the assignment throws.
                    .HScrollBar1.Value = .VelriVia.LastVisibleRecord
                    'change the value
                    ChartForm.HScrollValue = ChartForm.HScrollBar1.Value 'save the current scrollbar value
                    ChartForm.HSNoChange = False 'reset it so that other users change will be recognized
                    ChartForm.HScrollBar1.Enabled = True

                    ' Disables scrolling when every record already fits, for example 80 records
                    ' with 100 visible.
                    If .VelriVia.RecordCount <= .VelriVia.VisibleRecordCount Then
                        ChartForm.HScrollBar1.Enabled = False
                    End If

                    Application.DoEvents()

                Loop
            End Using
        End With
        Finally
            CalledFromLoadViewStatus = False
        End Try
    End Sub

    ''' <summary>
    ''' Reads the template file named by the trimmed TMPLTNM from the mct folder under the system
    ''' directory. Fields 1 to 4 of each line go unencrypted into the active form's
    ''' TemplateChartType, TemplatePeriodicity, TemplateLoadDays and TemplateShowDays.
    ''' </summary>
    Public Sub LoadChartTemplateViewStatus(ByVal TMPLTNM As String)

        Dim currentField() As String
        Dim lineCount As Boolean
        Dim currentFieldCount As Integer
        Dim currentFieldValue As String

        Dim ChartForm As frmShowChart = CType(MDIParent.ActiveMdiChild, frmShowChart)
        If ChartForm Is Nothing Then Exit Sub

        ' Cleared before the file check, so a missing file or a short line leaves empty or zero
        ' values rather than a previous template's values.
        ChartForm.TemplateChartType = ""
        ChartForm.TemplatePeriodicity = ""
        ChartForm.TemplateLoadDays = 0
        ChartForm.TemplateShowDays = 0

        'GETTING SYSTEM32 DIRECTORY
        Dim buffer As StringBuilder = New StringBuilder(MAX_PATH)
        Dim fSyste32 As String
        ' This call binds to the form that takes a StringBuilder. The buffer holds MAX_PATH
        ' characters, and the return value is ignored.
        GetSystemDirectory(buffer, MAX_PATH)
        fSyste32 = buffer.ToString

        ' This path must stay identical to the one opened below; only the name and the "3.tf"
        ' suffix vary.
        If (Not My.Computer.FileSystem.FileExists(fSyste32 & "\mct\" & Trim(TMPLTNM) & "3.tf")) Then Exit Sub

        '------- READ FILE -------------------------------------------

        With ChartForm

            Using StatusStreamReader As TextFieldParser = New TextFieldParser(fSyste32 & "\mct\" & Trim(TMPLTNM) & "3.tf")
                StatusStreamReader.TextFieldType = FieldType.Delimited
                StatusStreamReader.SetDelimiters(",")

                lineCount = True

                'Do while there are more lines 
                Do While Not StatusStreamReader.EndOfData
                    currentField = StatusStreamReader.ReadFields()
                    'For every field in the line
                    currentFieldCount = 1
                    For Each currentFieldValue In currentField

                        ' Assignment is by position only, so with several lines the last line's
                        ' values win.
                        Select Case currentFieldCount
                            Case 1
                                .TemplateChartType = currentFieldValue
                            Case 2
                                .TemplatePeriodicity = currentFieldValue
                            Case 3
                                ' Val reads a leading number and gives 0 for text that is not
                                ' numeric: "30abc" becomes 30 and "abc" becomes 0. Unlike CInt in
                                ' LoadViewStatus, a bad value here never throws.
                                .TemplateLoadDays = Val(currentFieldValue)
                            Case 4
                                .TemplateShowDays = Val(currentFieldValue)
                        End Select

                        currentFieldCount = currentFieldCount + 1
                        Application.DoEvents()
                    Next
                Loop
            End Using
        End With
    End Sub

    Public Function IsValidEmailAddress(ByVal AddressString As String) As Boolean
        Dim DomainString As String
        Dim DelimPos As Integer
        Dim I As Integer

        ' Check for zero-length string.
        If Len(Trim(AddressString)) = 0 Then GoTo ExitFalse

        ' Check for illegal characters.
        For I = 1 To Len(AddressString)
            ' Mid is 1-based, so the loop runs from 1 to Len. Characters such as '.', '-' and '_'
            ' are not in the set and pass this check.
            If InStr("!#$%^&*()=+{}[]|\;:'/?>,< ", Mid(AddressString, I, 1)) > 0 Then GoTo ExitFalse
        Next I

        ' Locate @ separating user and domain names.
        DelimPos = InStr(AddressString, "@")

        ' Check for zero length user name or multiple delimiters.
        If ((DelimPos = 0) Or (Left(AddressString, 1) = "@")) Then GoTo ExitFalse

        ' Now check for Internet domain.
        DomainString = Mid(AddressString, DelimPos + 1)
        ' Together with the DelimPos test above, this enforces exactly one '@' in the address.
        If InStr(DomainString, "@") > 0 Then GoTo ExitFalse      ' Check for a second delimiter.

        ' Check for valid Internet host name in domain.
        IsValidEmailAddress = IsValidIPHost(UCase(DomainString))
        ' Leaves before the ExitFalse label so that the IsValidIPHost result stands.
        Exit Function

ExitFalse:
        IsValidEmailAddress = False
    End Function

    Private Function IsValidIPHost(ByVal HostString As String) As Boolean
        Dim Octets() As String
        Dim I As Integer
        Dim IsIPString As Boolean

        ' Return false if HostString is null, otherwise Split would kick out.
        If InStr(HostString, ".") = 0 Then GoTo ExitFalse

        ' The dot check above guarantees at least two parts here, so UBound is at least 1.
        Octets = Split(HostString, ".")
        ' Only exactly four parts take the numeric path. "1.2.3" goes to the label check with "3",
        ' which is not listed, giving False.
        If UBound(Octets) = 3 Then
            ' Return true if host string is an IP number; otherwise verify.
            IsIPString = True
            For I = 0 To 3
                ' Check to see whether the octets are all numeric.
                If (IsNumeric(Octets(I)) = False) Then
                    ' A single part that is not numeric sends the whole host to the label check
                    ' rather than failing it outright.
                    IsIPString = False
                    Exit For
                End If
            Next I
            If IsIPString = True Then
                ' First octet must not exceed 239.
                For I = 0 To 3
                    ' Check each octet for invalid numbers.
                    If I = 0 Then
                        IsValidIPHost = Val(Octets(I)) <= 239
                        If IsValidIPHost = False Then GoTo ExitFalse
                    Else
                        IsValidIPHost = (Val(Octets(I)) <= 255)
                        If IsValidIPHost = False Then GoTo ExitFalse
                    End If
                Next I
                ' Reached only after all four parts pass their range checks, leaving IsValidIPHost
                ' True.
                Exit Function
            End If
        End If

        ' If HostString is not an IP address, check for valid top level domain.
        IsValidIPHost = isTopLevelDomain((Octets(UBound(Octets))))
        Exit Function

ExitFalse:
        IsValidIPHost = False
    End Function

    ''' <summary>
    ''' Matches exactly and case-sensitively against 251 upper-case entries: seven three-letter
    ''' names at slots 0 to 6 and two-letter codes at slots 7 to 250. IsValidIPHost upper-cases the
    ''' host before calling, so in practice the match is case-insensitive.
    ''' </summary>
    Private Function isTopLevelDomain(ByVal DomainString As String) As Boolean
        Dim GenericDomains(250) As String
        Dim I As Integer

        GenericDomains(0) = "COM"
        GenericDomains(1) = "ORG"
        GenericDomains(2) = "NET"
        GenericDomains(3) = "EDU"
        GenericDomains(4) = "GOV"
        GenericDomains(5) = "MIL"
        GenericDomains(6) = "INT"

        ' The two-letter entries start here; order does not matter because the search below is
        ' linear.
        GenericDomains(7) = "AF"
        GenericDomains(8) = "AL"
        GenericDomains(9) = "DZ"
        GenericDomains(10) = "AS"
        GenericDomains(11) = "AD"
        GenericDomains(12) = "AO"
        GenericDomains(13) = "AI"
        GenericDomains(14) = "AQ"
        GenericDomains(15) = "AG"
        GenericDomains(16) = "AR"
        GenericDomains(17) = "AM"
        GenericDomains(18) = "AW"
        GenericDomains(19) = "AC"
        GenericDomains(20) = "AU"
        GenericDomains(21) = "AT"
        GenericDomains(22) = "AZ"
        GenericDomains(23) = "BS"
        GenericDomains(24) = "BH"
        GenericDomains(25) = "BD"
        GenericDomains(26) = "BB"
        GenericDomains(27) = "BY"
        GenericDomains(28) = "BZ"
        GenericDomains(29) = "BT"
        GenericDomains(30) = "BJ"
        GenericDomains(31) = "BE"
        GenericDomains(32) = "BM"
        GenericDomains(33) = "BO"
        GenericDomains(34) = "BA"
        GenericDomains(35) = "BW"
        GenericDomains(36) = "BV"
        GenericDomains(37) = "BR"
        GenericDomains(38) = "IO"
        GenericDomains(39) = "BN"
        GenericDomains(40) = "BG"
        GenericDomains(41) = "BF"
        GenericDomains(42) = "BI"
        GenericDomains(43) = "KH"
        GenericDomains(44) = "CM"
        GenericDomains(45) = "CA"
        GenericDomains(46) = "CV"
        GenericDomains(47) = "KY"
        GenericDomains(48) = "CF"
        GenericDomains(49) = "TD"
        GenericDomains(50) = "CL"
        GenericDomains(51) = "CN"
        GenericDomains(52) = "CX"
        GenericDomains(53) = "CC"
        GenericDomains(54) = "CO"
        GenericDomains(55) = "KM"
        GenericDomains(56) = "CD"
        GenericDomains(57) = "CG"
        GenericDomains(58) = "CK"
        GenericDomains(59) = "CR"
        GenericDomains(60) = "CI"
        GenericDomains(61) = "HR"
        GenericDomains(62) = "CU"
        GenericDomains(63) = "CY"
        GenericDomains(64) = "CZ"
        GenericDomains(65) = "DK"
        GenericDomains(66) = "DJ"
        GenericDomains(67) = "DM"
        GenericDomains(68) = "DO"
        GenericDomains(69) = "TP"

        GenericDomains(70) = "EC"
        GenericDomains(71) = "EG"
        GenericDomains(72) = "SV"
        GenericDomains(73) = "GQ"
        GenericDomains(74) = "ER"
        GenericDomains(75) = "EE"
        GenericDomains(76) = "ET"
        GenericDomains(77) = "FK"
        GenericDomains(78) = "FO"
        GenericDomains(79) = "FJ"
        GenericDomains(80) = "FI"
        GenericDomains(81) = "FR"
        GenericDomains(82) = "GF"
        GenericDomains(83) = "PF"
        GenericDomains(84) = "TF"
        GenericDomains(85) = "GA"
        GenericDomains(86) = "GM"
        GenericDomains(87) = "GE"
        GenericDomains(88) = "DE"
        GenericDomains(89) = "GH"
        GenericDomains(90) = "GI"
        GenericDomains(91) = "GR"
        GenericDomains(92) = "GL"
        GenericDomains(93) = "GD"
        GenericDomains(94) = "GP"
        GenericDomains(95) = "GU"
        GenericDomains(96) = "GT"
        GenericDomains(97) = "GG"
        GenericDomains(98) = "GN"
        GenericDomains(99) = "GW"
        GenericDomains(100) = "GY"
        GenericDomains(101) = "HT"
        GenericDomains(102) = "HM"
        GenericDomains(103) = "VA"
        GenericDomains(104) = "HN"
        GenericDomains(105) = "HK"
        GenericDomains(106) = "HU"
        GenericDomains(107) = "IS"
        GenericDomains(108) = "IN"
        GenericDomains(109) = "ID"
        GenericDomains(110) = "IR"
        GenericDomains(111) = "IQ"
        GenericDomains(112) = "IE"
        GenericDomains(113) = "IM"
        GenericDomains(114) = "IL"
        GenericDomains(115) = "IT"
        GenericDomains(116) = "JM"
        GenericDomains(117) = "JP"
        GenericDomains(118) = "JE"
        GenericDomains(119) = "JO"
        GenericDomains(120) = "KZ"
        GenericDomains(121) = "KE"
        GenericDomains(122) = "KI"
        GenericDomains(123) = "KP"
        GenericDomains(124) = "KR"
        GenericDomains(125) = "KW"
        GenericDomains(126) = "KG"
        GenericDomains(127) = "LA"
        GenericDomains(128) = "LV"
        GenericDomains(129) = "LB"
        GenericDomains(130) = "LS"
        GenericDomains(131) = "LR"
        GenericDomains(132) = "LY"
        GenericDomains(133) = "LI"
        GenericDomains(134) = "LT"
        GenericDomains(135) = "LU"
        GenericDomains(136) = "MO"
        GenericDomains(137) = "MK"
        GenericDomains(138) = "MG"
        GenericDomains(139) = "MW"
        GenericDomains(140) = "MY"
        GenericDomains(141) = "MV"
        GenericDomains(142) = "ML"
        GenericDomains(143) = "MT"
        GenericDomains(144) = "MH"
        GenericDomains(145) = "MQ"
        GenericDomains(146) = "MR"
        GenericDomains(147) = "MU"
        GenericDomains(148) = "YT"
        GenericDomains(149) = "MX"
        GenericDomains(150) = "FM"
        GenericDomains(151) = "MD"
        GenericDomains(152) = "MC"
        GenericDomains(153) = "MN"
        GenericDomains(154) = "MS"
        GenericDomains(155) = "MA"
        GenericDomains(156) = "MZ"
        GenericDomains(157) = "MM"
        GenericDomains(158) = "NA"
        GenericDomains(159) = "NR"
        GenericDomains(160) = "NP"
        GenericDomains(161) = "NL"
        GenericDomains(162) = "AN"
        GenericDomains(163) = "NC"
        GenericDomains(164) = "NZ"
        GenericDomains(165) = "NI"
        GenericDomains(166) = "NE"
        GenericDomains(167) = "NG"
        GenericDomains(168) = "NU"
        GenericDomains(169) = "NF"
        GenericDomains(170) = "MP"
        GenericDomains(171) = "NO"
        GenericDomains(172) = "OM"
        GenericDomains(173) = "PK"
        GenericDomains(174) = "PW"
        GenericDomains(175) = "PA"
        GenericDomains(176) = "PG"
        GenericDomains(177) = "PY"
        GenericDomains(178) = "PE"
        GenericDomains(179) = "PH"
        GenericDomains(180) = "PN"
        GenericDomains(181) = "PL"
        GenericDomains(182) = "PT"
        GenericDomains(183) = "PR"
        GenericDomains(184) = "QA"
        GenericDomains(185) = "RE"
        GenericDomains(186) = "RO"
        GenericDomains(187) = "RU"
        GenericDomains(188) = "RW"
        GenericDomains(189) = "KN"
        GenericDomains(190) = "LC"
        GenericDomains(191) = "VC"
        GenericDomains(192) = "WS"
        GenericDomains(193) = "SM"
        GenericDomains(194) = "ST"
        GenericDomains(195) = "SA"
        GenericDomains(196) = "SN"
        GenericDomains(197) = "SC"
        GenericDomains(198) = "SL"
        GenericDomains(199) = "SG"
        GenericDomains(200) = "SK"
        GenericDomains(201) = "SI"
        GenericDomains(202) = "SB"
        GenericDomains(203) = "SO"
        GenericDomains(204) = "ZA"
        GenericDomains(205) = "GS"
        GenericDomains(206) = "ES"
        GenericDomains(207) = "LK"
        GenericDomains(208) = "SH"
        GenericDomains(209) = "PM"
        GenericDomains(210) = "SD"
        GenericDomains(211) = "SR"
        GenericDomains(212) = "SJ"
        GenericDomains(213) = "SZ"
        GenericDomains(214) = "SE"
        GenericDomains(215) = "CH"
        GenericDomains(216) = "SY"
        GenericDomains(217) = "TW"
        GenericDomains(218) = "TJ"
        GenericDomains(219) = "TZ"
        GenericDomains(220) = "TH"
        GenericDomains(221) = "TG"
        GenericDomains(222) = "TK"
        GenericDomains(223) = "TO"
        GenericDomains(224) = "TT"
        GenericDomains(225) = "TN"
        GenericDomains(226) = "TR"
        GenericDomains(227) = "TM"
        GenericDomains(228) = "TC"
        GenericDomains(229) = "TV"
        GenericDomains(230) = "UG"
        GenericDomains(231) = "UA"
        GenericDomains(232) = "AE"
        GenericDomains(233) = "GB"
        GenericDomains(234) = "US"
        GenericDomains(235) = "UM"
        GenericDomains(236) = "UY"
        GenericDomains(237) = "UZ"
        GenericDomains(238) = "VU"
        GenericDomains(239) = "VE"
        GenericDomains(240) = "VN"
        GenericDomains(241) = "VG"
        GenericDomains(242) = "VI"
        GenericDomains(243) = "WF"
        GenericDomains(244) = "EH"
        GenericDomains(245) = "YE"
        GenericDomains(246) = "YU"
        GenericDomains(247) = "ZR"
        GenericDomains(248) = "ZM"
        GenericDomains(249) = "ZW"
        GenericDomains(250) = "UK"

        ' 251 - 1 is 250, the array's upper bound, so every entry is compared.
        For I = 0 To 251 - 1
            If GenericDomains(I) = DomainString Then
                isTopLevelDomain = True
                Exit Function
            End If
        Next I
        ' Reaching this line means no entry matched, so the function returns its default value,
        ' False.
        Exit Function

    End Function

    ''' <summary>
    ''' Returns the result of OpenWebConnection, showing a wait cursor during the attempt and a
    ''' critical message box on failure. JustChekingInternetConnection is True for the duration of
    ''' the call, so code reached from OpenWebConnection can tell this is only a check.
    ''' </summary>
    Public Function CheckForInternetConnection() As Boolean
        ' Flushes pending messages before the cursor change so the UI is current when the wait
        ' cursor appears.
        Application.DoEvents()
        MDIParent.Cursor = Cursors.WaitCursor
        JustChekingInternetConnection = True
        If Not OpenWebConnection() Then
            CheckForInternetConnection = False
            ' The cursor is restored and messages pumped before the message box, so the box does
            ' not appear under a wait cursor.
            MDIParent.Cursor = Cursors.Default
            Application.DoEvents()
            MsgBox(" Unable to Connect to Web Server     ", MsgBoxStyle.Critical, "VelriVia®")
        Else
            CheckForInternetConnection = True
        End If
        ' Both branches reach these lines, so the flag is lowered and the cursor reset whether or
        ' not the connection succeeded.
        JustChekingInternetConnection = False
        MDIParent.Cursor = Cursors.Default
        Application.DoEvents()
    End Function

    ''' <summary>
    ''' Opens a colour dialog preset to CLRS and returns the dialog's Color once it closes. The
    ''' ShowDialog result is not inspected, so the return value is whatever Color holds at that
    ''' point.
    ''' </summary>
    Public Function GetColor(ByVal CLRS As System.Drawing.Color) As System.Drawing.Color
        Dim fileDialog As New SaveFileDialog
        Dim dlg As New ColorDialog
        With dlg
            .Color = CLRS
            .ShowDialog()
            .Dispose()
            GetColor = .Color
        End With
    End Function

    ''' <summary>
    ''' Clears nine module-level strings, then fills them from mdsi.dat in the system directory, one
    ''' key,value pair per row. Keys are matched exactly against nine names and unknown keys are
    ''' ignored. A repeated key keeps the last row's value, and a missing file leaves all nine
    ''' empty.
    ''' </summary>
    Public Sub UpdateSecurityNSEInfoURLs()

        Dim strArray As String
        Dim strArrayVal As String
        Dim sfile As String

        ' Cleared before the file check, so values from an earlier call never survive a missing or
        ' partial file.
        siLatestQuote = ""
        siCompanyAddress = ""
        siShareholdingPattern = ""
        siBoardMeetings = ""
        siCorporateAnnouncements = ""
        siCorporateActions = ""
        siFinancialResults = ""
        siAnnualReports = ""
        siResultsComparison = ""

        'GETTING SYSTEM32 DIRECTORY
        Dim buffer As StringBuilder = New StringBuilder(MAX_PATH)
        Dim fSyste32 As String
        ' Uses the same StringBuilder form of GetSystemDirectory as the template loader.
        GetSystemDirectory(buffer, MAX_PATH)
        fSyste32 = buffer.ToString

        sfile = fSyste32 & "\mdsi.dat"

        If (Not My.Computer.FileSystem.FileExists(sfile)) Then Exit Sub

        strArray = ""
        strArrayVal = ""
        Using MyReader3 As FileIO.TextFieldParser = New FileIO.TextFieldParser(sfile)
            MyReader3.TextFieldType = FileIO.FieldType.Delimited
            MyReader3.SetDelimiters(",")

            Do While MyReader3.EndOfData = False

                ' Each row has its own Try. An exception while reading or applying a row is
                ' discarded and the loop moves on, so one bad row does not stop the others.
                Try
                    Dim currentRow3 As String()

                    currentRow3 = MyReader3.ReadFields()

                    Dim currentField3 As String
                    Dim currentCol3 As Integer = 1
                    ' Reset for each row, so a row holding only a key stores an empty value rather
                    ' than the previous row's value.
                    strArrayVal = ""

                    For Each currentField3 In currentRow3

                        Select Case currentCol3
                            Case 1
                                strArray = ""
                                strArray = currentField3

                            Case 2
                                strArrayVal = ""
                                strArrayVal = currentField3

                        End Select

                        currentCol3 += 1
                        ' Stops after the second column, so extra columns are ignored:
                        ' "BoardMeetings,x,y" stores "x" in siBoardMeetings.
                        If currentCol3 = 3 Then
                            Exit For
                        End If
                    Next

                    ' The string Select Case compares with the default binary text comparison, so
                    ' a key in different letter case matches none of the nine names.
                    Select Case strArray
                        Case "LatestQuote"
                            siLatestQuote = strArrayVal
                        Case "CompanyAddress"
                            siCompanyAddress = strArrayVal
                        Case "ShareholdingPattern"
                            siShareholdingPattern = strArrayVal
                        Case "BoardMeetings"
                            siBoardMeetings = strArrayVal
                        Case "CorporateAnnouncements"
                            siCorporateAnnouncements = strArrayVal
                        Case "CorporateActions"
                            siCorporateActions = strArrayVal
                        Case "FinancialResults"
                            siFinancialResults = strArrayVal
                        Case "AnnualReports"
                            siAnnualReports = strArrayVal
                        Case "ResultsComparison"
                            siResultsComparison = strArrayVal
                    End Select


                    Application.DoEvents()

                Catch ex As Exception
                End Try
            Loop
        End Using

    End Sub

End Module
