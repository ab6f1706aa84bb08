' Checks a web database for a newer program version, fills the security-groups grid from files on
' disk, checks whether the machine is on battery, and shows or hides indicator series on the
' active chart window. The version check reads the edition code in MCVersion and the connection in
' WEBCon, and leaves its result in NewVersionFoundOnWeb and NewVersionNumber for later readers.
' The group loader and the indicator toggle both work on the main MDI form: the loader rebuilds
' DGSecurityGroups and then enables or disables four group commands from the resulting row count.
Imports System.IO
Imports System.Runtime.InteropServices
Imports ADODB
Imports System.Drawing.Printing
Imports System.Text
Imports System.Security.Cryptography
Imports System.Security
Imports System.Data.SqlClient

Partial Module Module1

    ''' <summary>
    ''' Compares the version stored on the web for this edition with the version recorded locally in
    ''' the registry, and sets NewVersionFoundOnWeb and NewVersionNumber for callers to read
    ''' afterwards.
    ''' </summary>
    Public Sub CheckForNewVersionOfEXE()


        Dim MC As Recordset


        Dim TempStr As String


        MC = New ADODB.Recordset
        TempStr = ""

        ' Maps the edition code to the Description used as the database key; a code not listed
        ' here leaves TempStr empty, and that is what gets queried.
        Select Case MCVersion
            Case "MC"
                TempStr = "VelriVia"
            Case "MCP"
                TempStr = "VelriVia Professional"
            Case "MCU"
                TempStr = "VelriVia Ultimate"
        End Select

        ' Reset before the query, so a missing row leaves the flag False rather than carrying over
        ' a previous result.
        NewVersionFoundOnWeb = False
        MC.Open("select PROGVersion from [GENERALINFO] where [Description] = '" & TempStr & "'", _
                WEBCon, _
                CursorTypeEnum.adOpenForwardOnly, _
                LockTypeEnum.adLockReadOnly)

        ' Only the first row is read; the forward-only, read-only cursor is enough because the
        ' record is never revisited or edited.
        If Not MC.EOF Then

            Dim Current_LocalVersion As String
            Current_LocalVersion = ""

            ' GetValue returns the "" default when the value is missing, and Nothing when the key
            ' itself is missing; Trim treats Nothing as "", so both cases compare as an empty
            ' local version.
            Current_LocalVersion = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ELDELIN Solutions\VelriVia", "PROGVersion", "")

            ' Plain text equality after trimming, not a numeric comparison: web "2.1 " against
            ' local "2.1" counts as the same, while web "2.0" against local "2.1" still sets the
            ' flag, because any difference counts as new.
            If Trim(MC.Fields.Item("PROGVersion").Value().ToString) = Trim(Current_LocalVersion) Then
            Else
                NewVersionFoundOnWeb = True
            End If

            ' Stored whether or not the versions differ; when no row is found it keeps whatever
            ' value it held before.
            NewVersionNumber = Trim(MC.Fields.Item("PROGVersion").Value().ToString)
        End If


        MC.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds the security-groups grid from the file names in the "mcg" folder under the Windows
    ''' system directory, then matches the group commands to whether any group exists.
    ''' </summary>
    Public Sub LoadSecurityGroups()

        Dim LPPath As Text.StringBuilder
        Dim DirFiles As String

        Dim CurRsCount As Integer
        Dim TempStr As String

        With MDIParent
            .DGSecurityGroups.Rows.Clear()
        End With

        ' Lets the cleared grid repaint before the folder scan, which may take a while.
        My.Application.DoEvents()

        'List the Current Files Available within this Directory
        LPPath = New Text.StringBuilder(MAX_PATH)
        ' The API writes the system directory into the buffer without a trailing backslash, which
        ' is why "\mcg" is appended with its own separator.
        Call GetSystemDirectory(LPPath, MAX_PATH)

        With MDIParent
            If My.Computer.FileSystem.DirectoryExists(LPPath.ToString & "\mcg") Then

                For Each DirFiles In My.Computer.FileSystem.GetFiles(LPPath.ToString & "\mcg")
                    ' Only names ending in ".g" count as groups; the check is case-sensitive, so a
                    ' file ending ".G" is skipped.
                    If My.Computer.FileSystem.GetName(DirFiles).EndsWith(".g") Then
                        ' The row count taken before Add is the index the appended row receives,
                        ' so the name is written into the new row.
                        CurRsCount = .DGSecurityGroups.Rows.Count
                        .DGSecurityGroups.Rows.Add()
                        TempStr = My.Computer.FileSystem.GetName(DirFiles)
                        ' Drops the two-character ".g" suffix, so "Tech.g" is listed as "Tech".
                        TempStr = TempStr.Substring(0, TempStr.Length - 2)
                        .DGSecurityGroups.Rows(CurRsCount).Cells(0).Value = TempStr
                    End If
                    My.Application.DoEvents()
                Next
                ' Sorting runs only when the folder exists; otherwise the grid stays empty.
                .DGSecurityGroups.Sort(.DGSecurityGroups.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
            End If


            ' Also reached when the folder is missing, so an empty grid always leaves Edit,
            ' Delete, OpenGroup and Scanner disabled.
            If .DGSecurityGroups.Rows.Count = 0 Then
                CType(.BarManager1.Commands("Groups.Edit"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Enabled = False
                CType(.BarManager1.Commands("Groups.Delete"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Enabled = False
                CType(.BarManager1.Commands("Groups.OpenGroup"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Enabled = False
                CType(.BarManager1.Commands("Groups.Scanner"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Enabled = False

            Else
                CType(.BarManager1.Commands("Groups.Edit"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Enabled = True
                CType(.BarManager1.Commands("Groups.Delete"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Enabled = True
                CType(.BarManager1.Commands("Groups.OpenGroup"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Enabled = True
                CType(.BarManager1.Commands("Groups.Scanner"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Enabled = True

            End If
        End With

    End Sub

    ''' <summary>
    ''' Check if Running on Battery before Downloading EOD or Intraday Data.
    ''' </summary>
    ''' <returns>True if on Battery, False if On Power</returns>
    Public Function CheckForBattery() As Boolean

        Dim fCharge As System.Single
        'Variable to store float.

        With System.Windows.Forms.SystemInformation.PowerStatus

            fCharge = CType(.BatteryLifePercent, Single) * 100

            ' Only an Offline power line counts as battery; Online and Unknown both return False,
            ' so the caller goes ahead. On battery the user is told why, and True tells the caller
            ' to stop.
            If Not (.PowerLineStatus = System.Windows.Forms.PowerLineStatus.Offline) Then
                Return False
            Else
                MsgBox("Your Computer is running on Battery Power" & vbCrLf & vbCrLf & _
                    "To Continue, please connect to the External Power Supply", vbCritical, "VelriVia®")
                Return True
            End If

        End With

    End Function


    ''' <summary>
    ''' Sets the visibility of every chart series that belongs to the named indicator on the active
    ''' chart window. Multi-series indicators are matched by name prefix, and single-series ones by
    ''' exact name in the Select below.
    ''' </summary>
    Public Sub ShowHideIndicator(ByVal INDName As String, ByVal ShowHide As Boolean)

        Dim LocalForm As VelriVia.frmShowChart
        Dim tmpSeriesName As String


        ' With no active child the method exits at the next line; an active child of another form
        ' type fails this conversion.
        LocalForm = MDIParent.ActiveMdiChild
        If LocalForm Is Nothing Then Exit Sub

        With LocalForm.VelriVia

            ' Keeps the exact text passed in, because the prefix blocks below overwrite INDName
            ' with the base indicator name while the series itself is named by the full text.
            tmpSeriesName = INDName

            ' The price series is named differently by chart type: the symbol plus a space for a
            ' line chart, and the symbol plus ".close" otherwise.
            If INDName = "Chart" Then
                If LocalForm.vChartType = "Line" Then
                    .SeriesVisible(LocalForm.sSymbol & " ") = ShowHide
                Else
                    .SeriesVisible(LocalForm.sSymbol & ".close") = ShowHide
                End If
            End If

            ' Mid returns the whole string when it is shorter than the requested length, so short
            ' names simply fail these prefix tests without error.
            If Mid(INDName, 1, Len("Linear Regression")) = "Linear Regression" Then .SeriesVisible(tmpSeriesName) = ShowHide
            If Mid(INDName, 1, Len("MA-")) = "MA-" Then .SeriesVisible(tmpSeriesName) = ShowHide

            ' Requires an exact length so "Aroon Oscillator" is not caught here; it falls through
            ' to its own case in the Select.
            If Len(INDName) = Len("Aroon") Then
                If Mid(INDName, 1, Len("Aroon")) = "Aroon" Then
                    .SeriesVisible("Aroon") = ShowHide
                    .SeriesVisible("Aroon down") = ShowHide
                    INDName = "Aroon"
                End If
            End If

            ' For example, "Bollinger Bands (20)" sets the base, TOP and BOTTOM series, and then
            ' INDName becomes "Bollinger Bands", which no case below matches.
            If Mid(INDName, 1, Len("Bollinger Bands")) = "Bollinger Bands" Then
                .SeriesVisible("Bollinger Bands") = ShowHide
                .SeriesVisible("Bollinger Bands TOP") = ShowHide
                .SeriesVisible("Bollinger Bands BOTTOM") = ShowHide
                INDName = "Bollinger Bands"
            End If

            If Mid(INDName, 1, Len("Directional Movement System")) = "Directional Movement System" Then
                .SeriesVisible("Directional Movement System") = ShowHide
                .SeriesVisible("Directional Movement System DI+") = ShowHide
                .SeriesVisible("Directional Movement System DI-") = ShowHide
                INDName = "Directional Movement System"
            End If

            ' The base name set here also matches the "Fractal Chaos Bands" case below, so the
            ' series named by the original text is set once more there.
            If Mid(INDName, 1, Len("Fractal Chaos Bands")) = "Fractal Chaos Bands" Then
                .SeriesVisible("Fractal Chaos Bands") = ShowHide
                .SeriesVisible("Fractal Chaos Bands HIGH") = ShowHide
                INDName = "Fractal Chaos Bands"
            End If

            If Mid(INDName, 1, Len("High Low Bands")) = "High Low Bands" Then
                .SeriesVisible("High Low Bands") = ShowHide
                .SeriesVisible("High Low Bands TOP") = ShowHide
                .SeriesVisible("High Low Bands BOTTOM") = ShowHide
                INDName = "High Low Bands"
            End If

            ' Exact length again, so that "MACD Histogram" is left for its own block just below.
            If Len(INDName) = Len("MACD") Then
                If Mid(INDName, 1, Len("MACD")) = "MACD" Then
                    .SeriesVisible("MACD") = ShowHide
                    .SeriesVisible("MACD Signal") = ShowHide
                    INDName = "MACD"
                End If
            End If

            If Mid(INDName, 1, Len("MACD Histogram")) = "MACD Histogram" Then
                .SeriesVisible("MACD Histogram") = ShowHide
                .SeriesVisible("MACD Histogram Signal") = ShowHide
                INDName = "MACD Histogram"
            End If

            If Mid(INDName, 1, Len("Moving Average Envelope")) = "Moving Average Envelope" Then
                .SeriesVisible("Moving Average Envelope") = ShowHide
                .SeriesVisible("Moving Average Envelope TOP") = ShowHide
                .SeriesVisible("Moving Average Envelope BOTTOM") = ShowHide
                INDName = "Moving Average Envelope"
            End If

            If Mid(INDName, 1, Len("Price Oscillator")) = "Price Oscillator" Then
                .SeriesVisible("Price Oscillator") = ShowHide
                .SeriesVisible("Price Oscillator Signal") = ShowHide
                INDName = "Price Oscillator"
            End If

            If Mid(INDName, 1, Len("Prime Numbers Bands")) = "Prime Numbers Bands" Then
                .SeriesVisible("Prime Numbers Bands") = ShowHide
                .SeriesVisible("Prime Numbers Bands TOP") = ShowHide
                .SeriesVisible("Prime Numbers Bands BOTTOM") = ShowHide
                INDName = "Prime Numbers Bands"
            End If

            If Mid(INDName, 1, Len("Stochastic Momentum Index")) = "Stochastic Momentum Index" Then
                .SeriesVisible("Stochastic Momentum Index") = ShowHide
                .SeriesVisible("Stochastic Momentum Index %K") = ShowHide
                INDName = "Stochastic Momentum Index"
            End If

            If Mid(INDName, 1, Len("Stochastic Oscillator")) = "Stochastic Oscillator" Then
                .SeriesVisible("Stochastic Oscillator") = ShowHide
                .SeriesVisible("Stochastic Oscillator %K") = ShowHide
                INDName = "Stochastic Oscillator"
            End If

            ' The remaining indicators draw one series named exactly as passed; any name that
            ' matches none of these cases changes nothing.
            Select Case INDName

                Case "Accumulation Swing Index" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Aroon Oscillator" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Average True Range" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Chaikin Money Flow" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Chaikin Volatility Oscillator" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Chande Momentum Oscillator" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Commodity Channel Index" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Comparative Relative Strength" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Detrended Price Oscillator" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Ease of Movement" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Fractal Chaos Bands" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "High Minus Low" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Historical Volatility Index" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Mass Index" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Median Price" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Momentum Oscillator" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Money Flow Index" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Negative Volume Index" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "On Balance Volume" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Parabolic SAR" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Performance Index" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Positive Volume Index" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Price Volume Trend" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Price Rate of Change (ROC)" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Prime Numbers Oscillator" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Rainbow Oscillator" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Relative Strength Index (RSI)" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Standard Deviations" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Swing Index" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Trade Volume Index" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "TRIX" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Typical Price" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Ultimate Oscillator" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Vertical Horizontal Filter" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "VIDYA Moving Average" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Volume Oscillator" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Volume Rate of Change (ROC)" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "Weighted Close" : .SeriesVisible(tmpSeriesName) = ShowHide
                ' These names use a backtick rather than an apostrophe, so callers must pass them
                ' in exactly that form.
                Case "Welles Wilder`s Smoothing" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "William`s %R" : .SeriesVisible(tmpSeriesName) = ShowHide
                Case "William`s Accumulation/Distribution" : .SeriesVisible(tmpSeriesName) = ShowHide

            End Select

            ' Lets the chart repaint with the changed visibility before control returns.
            My.Application.DoEvents()

        End With


    End Sub


End Module
