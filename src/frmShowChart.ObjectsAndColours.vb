' Handles the right-click object commands, the colour scheme and the indicator data window of a
' chart form. A right-click on the chart stores the item's name, type, record and position in
' m_name, m_objectType and related fields, then opens a popup menu chosen from the name's prefix
' or the type. Each menu handler then acts on that stored item through the VelriVia chart control.
' Fibonacci extension lines and labels are tied to their retracement by a name ending in "% - "
' plus the retracement's name. Colours are held in the c...Colour fields, which UpdateChartColours
' loads and SetChartColors applies, and the data window is filled row by row from a decrypted
' indicator file.
Imports System.Math
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Partial Public Class frmShowChart
    Inherits System.Windows.Forms.Form

#Region "Right-Click Chart Object Commands"
    ''' <summary>
    ''' Opens the colour dialog on the right-clicked object's colour and stores the choice as an OLE
    ''' colour. ShowDialog's result is not read, so on Cancel the dialog keeps the colour it was
    ''' given and that colour is written back unchanged. A retracement, an extension line or an
    ''' extension label then offers to recolour the objects tied to it.
    ''' </summary>
    Private Sub ChangeColourToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChangeColourToolStripMenuItem.Click
        With Me.VelriVia
            ColorDialog1.AnyColor = True
            ColorDialog1.AllowFullOpen = True
            ColorDialog1.Color = .ObjectColor(m_objectType, m_name)
            ColorDialog1.ShowDialog()                                   ' Let User Choose New Colour
            .ObjectColor(m_objectType, m_name) = ColorTranslator.ToOle(ColorDialog1.Color)
            '// fibonacci   FELVL138.2% - FR1/1/2006 8:00:00.000 PM-1
            If m_name.StartsWith("FR") Then
                ' An extension set counts as present if any of its seven lines (type 604) has
                ' weight 1 or any of its seven labels (type 504) has text. Only then is the user
                ' asked. The names are the level, "% - " and the retracement name, as
                ' CalculateFibonacciExtentions builds them.
                If .ObjectWeight(604, "FELVL138.2% - " & m_name) = 1 Or .ObjectWeight(604, "FELVL150.0% - " & m_name) = 1 Or .ObjectWeight(604, "FELVL161.8% - " & m_name) = 1 Or .ObjectWeight(604, "FELVL231.8% - " & m_name) = 1 Or .ObjectWeight(604, "FELVL261.8% - " & m_name) = 1 Or .ObjectWeight(604, "FELVL361.8% - " & m_name) = 1 Or .ObjectWeight(604, "FELVL423.6% - " & m_name) = 1 Or (.ObjectText(504, "FETXT138.2% - " & m_name) <> "" Or .ObjectText(504, "FETXT150.0% - " & m_name) <> "" Or .ObjectText(504, "FETXT161.8% - " & m_name) <> "" Or .ObjectText(504, "FETXT231.8% - " & m_name) <> "" Or .ObjectText(504, "FETXT261.8% - " & m_name) <> "" Or .ObjectText(504, "FETXT361.8% - " & m_name) <> "" Or .ObjectText(504, "FETXT423.6% - " & m_name) <> "") Then
                    If MsgBox(" Change Colour of Fibonacci Extensions also ?     ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "VelriVia®") = MsgBoxResult.Yes Then
                        .ObjectColor(604, "FELVL138.2% - " & m_name) = ColorTranslator.ToOle(ColorDialog1.Color)
                        .ObjectColor(604, "FELVL150.0% - " & m_name) = ColorTranslator.ToOle(ColorDialog1.Color)
                        .ObjectColor(604, "FELVL161.8% - " & m_name) = ColorTranslator.ToOle(ColorDialog1.Color)
                        .ObjectColor(604, "FELVL231.8% - " & m_name) = ColorTranslator.ToOle(ColorDialog1.Color)
                        .ObjectColor(604, "FELVL261.8% - " & m_name) = ColorTranslator.ToOle(ColorDialog1.Color)
                        .ObjectColor(604, "FELVL361.8% - " & m_name) = ColorTranslator.ToOle(ColorDialog1.Color)
                        .ObjectColor(604, "FELVL423.6% - " & m_name) = ColorTranslator.ToOle(ColorDialog1.Color)
                        ' now for the Text
                        .ObjectColor(504, "FETXT138.2% - " & m_name) = ColorTranslator.ToOle(ColorDialog1.Color)
                        .ObjectColor(504, "FETXT150.0% - " & m_name) = ColorTranslator.ToOle(ColorDialog1.Color)
                        .ObjectColor(504, "FETXT161.8% - " & m_name) = ColorTranslator.ToOle(ColorDialog1.Color)
                        .ObjectColor(504, "FETXT231.8% - " & m_name) = ColorTranslator.ToOle(ColorDialog1.Color)
                        .ObjectColor(504, "FETXT261.8% - " & m_name) = ColorTranslator.ToOle(ColorDialog1.Color)
                        .ObjectColor(504, "FETXT361.8% - " & m_name) = ColorTranslator.ToOle(ColorDialog1.Color)
                        .ObjectColor(504, "FETXT423.6% - " & m_name) = ColorTranslator.ToOle(ColorDialog1.Color)
                    End If
                End If
            End If
            '// fibonacci
            '// line
            If m_name.StartsWith("FELVL") Then
                ' Mid from character 6 drops the five-letter prefix, so "FELVL138.2% - FR..."
                ' gives "138.2% - FR...". Putting "FELVL" or "FETXT" back in front names the line
                ' or its label.
                Dim sLabel As String = "FELVL" & Mid(m_name, 6, Len(m_name) - 5)
                Dim sText As String = "FETXT" & Mid(m_name, 6, Len(m_name) - 5)
                If .ObjectText(504, sText) <> "" Then
                    If MsgBox(" Change Colour of Associated Text also ?     ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "VelriVia®") = MsgBoxResult.Yes Then
                        .ObjectColor(504, sText) = ColorTranslator.ToOle(ColorDialog1.Color)
                    End If
                End If
                ' The line takes the new colour whether or not its label was recoloured.
                .ObjectColor(604, sLabel) = ColorTranslator.ToOle(ColorDialog1.Color)
            End If
            '// line
            '// text
            If m_name.StartsWith("FETXT") Then
                Dim sLabel As String = "FELVL" & Mid(m_name, 6, Len(m_name) - 5)
                Dim sText As String = "FETXT" & Mid(m_name, 6, Len(m_name) - 5)
                ' The paired line is taken as present only when its weight reads 1.
                If .ObjectWeight(604, sLabel) = 1 Then
                    If MsgBox(" Change Colour of Associated Line also ?     ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "VelriVia®") = MsgBoxResult.Yes Then
                        .ObjectColor(604, sLabel) = ColorTranslator.ToOle(ColorDialog1.Color)
                    End If
                End If
                ' The label takes the new colour whether or not the line was recoloured.
                .ObjectColor(504, sText) = ColorTranslator.ToOle(ColorDialog1.Color)
            End If
            '// text
            .Update()
        End With
    End Sub

    ''' <summary>
    ''' Same dialog flow as the command above, but only the stored object is recoloured, with no
    ''' paired objects.
    ''' </summary>
    Private Sub ChangeColourToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeColourToolStripMenuItem1.Click
        With Me.VelriVia
            ColorDialog1.AnyColor = True
            ColorDialog1.AllowFullOpen = True
            ColorDialog1.Color = .ObjectColor(m_objectType, m_name)
            ColorDialog1.ShowDialog()                                   ' Let User Choose New Colour
            .ObjectColor(m_objectType, m_name) = ColorTranslator.ToOle(ColorDialog1.Color)
            .Update()
        End With
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub

    ''' <summary>
    ''' Rebuilds the trend line with its start pushed one segment back along its slope, keeping its
    ''' colour and weight. The old line is removed and a new one, named "TL" plus the current date
    ''' and time, is drawn.
    ''' </summary>
    Private Sub ExtendLeftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtendLeftToolStripMenuItem.Click
        With Me.VelriVia
            Dim x1 As Double = .GetObjectStartRecord(604, m_name)
            Dim y1 As Double = .GetObjectStartValue(604, m_name)
            Dim x2 As Double = .GetObjectEndRecord(604, m_name)
            Dim y2 As Double = .GetObjectEndValue(604, m_name)
            ' hyp is the segment's length in record and value units, and x3, y3 step back twice
            ' that from the end. This works out to x1 - (x2 - x1) and y1 - (y2 - y1): (10,
            ' 100)-(20, 110) gives hyp 14.14 and a new start of (0, 90).
            Dim hyp As Double = (y2 - y1) / Sin(Atan((y2 - y1) / (x2 - x1)))
            Dim x3 As Double = x2 - Cos(Atan((y2 - y1) / (x2 - x1))) * hyp * 2
            Dim y3 As Double = y2 - Sin(Atan((y2 - y1) / (x2 - x1))) * hyp * 2
            Dim iLineWeight As Integer = .ObjectWeight(604, m_name)
            ' LineColor is set to the old line's colour before drawing and reset to
            ' DefaultLineColour afterwards, as around each DrawTrendLine in this file.
            .LineColor = (.ObjectColor(604, m_name))
            .RemoveObject(604, m_name)
            Dim sName As String = "TL" & CStr(System.DateTime.Now)
            ' A flat line has Sin(Atan(0)) = 0, so hyp would divide by zero; it is extended by
            ' record arithmetic instead, keeping y1. For a vertical line, Double division gives
            ' infinity and Atan a right angle, so the general formula still applies.
            If y1 = y2 Then
                .DrawTrendLine(.GetPanelBySeriesName(sSymbol & ".close"), y1, CInt(x1 - (x2 - x1)), y2, CInt(x2), sName)
            Else
                .DrawTrendLine(.GetPanelBySeriesName(sSymbol & ".close"), y3, CInt(x3), y2, CInt(x2), sName)
            End If
            .LineColor = DefaultLineColour
            ' The weight is set through the new name, since the old object is already gone.
            .ObjectWeight(604, sName) = iLineWeight
        End With
    End Sub

    Private Sub ExtendRightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtendRightToolStripMenuItem.Click
        With Me.VelriVia
            ' Records are held as Integer here, so the new end record is a whole number.
            Dim x1 As Integer = .GetObjectStartRecord(604, m_name)
            Dim y1 As Double = .GetObjectStartValue(604, m_name)
            Dim x2 As Integer = .GetObjectEndRecord(604, m_name)
            Dim y2 As Double = .GetObjectEndValue(604, m_name)
            Dim iLineWeight As Integer = .ObjectWeight(604, m_name)
            .LineColor = (.ObjectColor(604, m_name))
            .RemoveObject(604, m_name)
            ' The mirror of Extend Left: the new end lies one segment beyond the old end, so
            ' (10, 100)-(20, 110) becomes (10, 100)-(30, 120).
            Dim sName As String = "TL" & CStr(System.DateTime.Now)
            .DrawTrendLine(.GetPanelBySeriesName(sSymbol & ".close"), y1, x1, y2 + (y2 - y1), x2 + (x2 - x1), sName)
            .LineColor = DefaultLineColour
            .ObjectWeight(604, sName) = iLineWeight
        End With
    End Sub

    Private Sub mnuCreateParallelLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCreateParallelLine.Click
        With Me.VelriVia
            ' The copy keeps the line's records, colour and weight, and lies a tenth of the visible
            ' price range below it.
            Dim Gap As Double = (.GetVisibleMaxValue(sSymbol & ".high") - .GetVisibleMinValue(sSymbol & ".low")) / 10
            Dim iLineWeight As Integer = .ObjectWeight(604, m_name)
            .LineColor = (.ObjectColor(604, m_name))
            Dim sName As String = "TL" & CStr(System.DateTime.Now)
            ' A visible high of 120 and low of 100 give a gap of 2, so (10, 110)-(20, 115) is
            ' copied to (10, 108)-(20, 113). The original line stays.
            .DrawTrendLine(.GetPanelBySeriesName(sSymbol & ".close"), .GetObjectStartValue(604, m_name) - Gap, .GetObjectStartRecord(604, m_name), _
                           .GetObjectEndValue(604, m_name) - Gap, .GetObjectEndRecord(604, m_name), sName)
            .LineColor = DefaultLineColour
            .ObjectWeight(604, sName) = iLineWeight
            .Update()
        End With
    End Sub

    Private Sub ctmDeleteObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteObject.Click
        With Me.VelriVia
            ' The object is removed by the type stored at right-click.
            .RemoveObject(m_objectType, m_name)
            ' A Fibonacci retracement takes its extension lines and their labels with it.
            If m_name.StartsWith("FR") Then
                ' Each level's line and label names are rebuilt from FibonacciExtensionLevels, so
                ' this list must match the names CalculateFibonacciExtentions draws.
                For Each sLevel As String In FibonacciExtensionLevels
                    .RemoveObject(604, "FELVL" & sLevel & "% - " & m_name)
                    .RemoveObject(504, "FETXT" & sLevel & "% - " & m_name)
                Next
            End If
            .Update()
        End With
    End Sub

    Private Sub mnuDeleteSeries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteSeries.Click
        ' Removes the right-clicked series through RemoveIndicaor, then redraws.
        RemoveIndicaor(m_name)
        VelriVia.Update()
    End Sub

    ''' <summary>The extension levels of frmFibonacciExtensions, in the order of its LVLArray slots 1 to 7.</summary>
    Private ReadOnly FibonacciExtensionLevels() As String = {"138.2", "150.0", "161.8", "231.8", "261.8", "361.8", "423.6"}

    ''' <summary>
    ''' Asks which extension levels to add to the Fibonacci retracement m_name and draws each as a
    ''' line across the retracement, "FELVL138.2% - " and the retracement's name, with its label
    ''' "FETXT138.2% - " and the name, in the retracement's colour. The retracement's levels run
    ''' from its end (0) to its start (1), so 1.382 lies beyond the start.
    ''' </summary>
    Private Sub CalculateFibonacciExtentions()
        With Me.VelriVia
            Dim x1 As Integer = .GetObjectStartRecord(m_objectType, m_name)
            Dim y1 As Double = .GetObjectStartValue(m_objectType, m_name)
            Dim x2 As Integer = .GetObjectEndRecord(m_objectType, m_name)
            Dim y2 As Double = .GetObjectEndValue(m_objectType, m_name)
            Dim frmFE As New frmFibonacciExtensions
            ' Each panel lists the levels in the order they stand on the chart, highest first.
            frmFE.pnlDown.Visible = (y1 > y2)
            frmFE.pnlUp.Visible = Not (y1 > y2)
            frmFE.ShowDialog()
            ' If the dialog leaves LVLArray as Nothing, nothing is drawn and the retracement is
            ' unchanged.
            If frmFE.LVLArray Is Nothing Then Exit Sub
            Dim Colour As Color = .ObjectColor(m_objectType, m_name)
            .LineColor = Colour
            ' Slots 1 to 7 map to FibonacciExtensionLevels(0) to (6); an empty slot skips that
            ' level.
            For i As Integer = 1 To 7
                If frmFE.LVLArray(i) IsNot Nothing Then
                    ' Level counts from the end y2 toward and past the start y1. With start 100,
                    ' end 150 and a slot value of 1.382, Level = 150 + (100 - 150) * 1.382 = 80.9.
                    Dim Level As Double = y2 + (y1 - y2) * Val(frmFE.LVLArray(i))
                    Dim sLevel As String = FibonacciExtensionLevels(i - 1) & "% - " & m_name
                    ' Each line runs from the lower to the higher record, so it spans the
                    ' retracement whichever way it was drawn; its label sits at the right end.
                    .DrawTrendLine(.GetPanelBySeriesName(sSymbol & ".close"), Level, Math.Min(x1, x2), Level, Math.Max(x1, x2), "FELVL" & sLevel)
                    .AddSymbolObject(.GetPanelBySeriesName(sSymbol & ".close"), Level, Math.Max(x1, x2), STOCKCHARTXLib.SymbolType.scUserDefined, "FETXT" & sLevel, FibonacciExtensionLevels(i - 1) & "%")
                    ' The label's colour is set on its own, as type 504, to the retracement's
                    ' colour.
                    .ObjectColor(504, "FETXT" & sLevel) = ColorTranslator.ToOle(Colour)
                End If
            Next
            .LineColor = DefaultLineColour
            frmFE.Close()
            .Update()
        End With
    End Sub

    Private Sub IncreaseDecreaseWidth(ByVal Mode As String)
        With Me.VelriVia
            ' "I" makes the object one step thicker, "D" one step thinner down to 1.
            Dim iLineWeight As Integer = .ObjectWeight(m_objectType, m_name)
            ' Any Mode other than "I" thins the object; a weight of 1 stays 1.
            If Mode = "I" Then
                iLineWeight = iLineWeight + 1
            ElseIf iLineWeight > 1 Then
                iLineWeight = iLineWeight - 1
            End If
            .ObjectWeight(m_objectType, m_name) = iLineWeight
            .Update()
        End With
    End Sub

    ''' <summary>
    ''' Stores the name, type, record and position in the m_ fields read by the command handlers
    ''' above, sets ItemRightClick, and picks a popup from BarManager1.
    ''' </summary>
    Private Sub VelriVia_ItemRightClick(ByVal sender As Object, ByVal e As AxSTOCKCHARTXLib.ChartItemEventArgs) Handles VelriVia.ItemRightClick
        ' The object commands act on the object or series kept here.
        m_name = e.Name
        m_objectType = e.ObjectType
        m_record = e.Record
        m_X = e.X
        m_Y = e.Y
        ItemRightClick = True
        Dim Popup As String
        ' Names are tested before types, so a retracement, extension, horizontal or vertical line
        ' gets its own menu whatever its object type.
        If m_objectType = STOCKCHARTXLib.ObjectType.OBJECT_SERIES Then
            ' The price series offer the favourites and template lists; an indicator, its removal.
            If m_name.StartsWith(sSymbol & ".") Or m_name = sSymbol & " " Then
                Popup = "PopupMenuAddToTemplateList"
            Else
                ' Any other series gets the delete-series menu directly and skips the popup below.
                ctmDeleteSeries.Show(VelriVia, CInt(e.X), CInt(e.Y))
                Exit Sub
            End If
        ElseIf m_name.StartsWith("FR") Then
            Popup = "PopupMenu_5_items"
        ElseIf m_name.StartsWith("FELVL") Or m_name.StartsWith("FETXT") Then
            Popup = "PopupMenu_2_items"
        ElseIf m_name.StartsWith("HL") Or m_name.StartsWith("VL") Then
            ' A horizontal or vertical line already spans the chart, so it is not extended.
            Popup = "PopupMenu_3_items"
        ElseIf m_objectType = STOCKCHARTXLib.ObjectType.ObjectType_Trendline Then
            Popup = "PopupMenu_4_items"
        ElseIf m_objectType = 504 Or m_objectType = 605 Then
            Popup = "PopupMenu_2_items"
        Else
            Popup = "PopupMenu_1_item"
        End If
        BarManager1.PopupMenus(Popup).Show(VelriVia, New Point(CInt(e.X), CInt(e.Y)))
    End Sub

    Private Sub VelriVia_UserDrawingComplete(ByVal sender As Object, ByVal e As AxSTOCKCHARTXLib.ChartItemEventArgs) Handles VelriVia.UserDrawingComplete
        ' A text typed on the chart is finished, so the main window's key shortcuts work again.
        TextWriteMode = False
        ' The rectangle begun by Insert > Drawing Tools > Solid Rectangle is drawn: it is made solid.
        If e.Name = SolidRectangleKey Then VelriVia.set_ObjectFilled(e.ObjectType, e.Name, True)
    End Sub
#End Region

#Region "Chart Colours"
    ''' <summary>Puts the colours kept in the c...Colour fields on the chart, as LoadColourScheme does.</summary>
    Public Sub SetChartColors()
        With Me.VelriVia
            ' The candle colours are set first and replaced by the bar colours when
            ' ChartDisplayType is 500.
            .UpColor = cCandleUpColour
            .DownColor = cCandleDownColour
            .set_SeriesColor(sSymbol + ".close", ColorTranslator.ToOle(cCandleWickColour))
            .set_SeriesColor(sSymbol + ".volume", ColorTranslator.ToOle(cVolumeColour))
            ' Volume is drawn at weight 8, which ResizeVolumeBars also sets after a zoom.
            .set_SeriesWeight(sSymbol + ".volume", 8)
            .ChartForeColor = cForegroundColour
            .ChartBackColor = cBackgroundColour
            ' The background gradient runs from the background colour at the top to white at the
            ' bottom.
            .BackGradientTop = cBackgroundColour
            .BackGradientBottom = Color.White
            .Gridcolor = cGridColour
            .HorizontalSeparatorColor = cHorizontalSeparatorColour
            If ChartDisplayType = 502 Then
                .set_SeriesColor(sSymbol + " ", ColorTranslator.ToOle(cLineColour))
            ElseIf ChartDisplayType = 500 Then
                .UpColor = cBarUpColour
                .DownColor = cBarDownColour
            End If
            .Update()
        End With
    End Sub

    ''' <summary>
    ''' Loads the chart's own colours (FileMCI5) or, without them, those of its colour scheme, and
    ''' puts them on the chart. Skipped while the chart types are being switched.
    ''' </summary>
    Public Sub UpdateChartColours()
        If DoNotUpdateChartColours = True Then Exit Sub
        If My.Computer.FileSystem.FileExists(FileMCI5) = True Then
            LoadColourScheme(FileMCI5)
        Else
            LoadColours()
        End If
        ' SetChartColors reads the c...Colour fields, so the load must come first.
        SetChartColors()
    End Sub

    ''' <summary>Keeps the chart's colours in FileMCI5, in the field order of a colour scheme file.</summary>
    Private Sub SaveChartColours()
        ' Eleven colours are passed as OLE values in this order: candle up, candle down, wick,
        ' volume, foreground, background, grid, separator, bar up, bar down and line.
        SaveColours(ColorTranslator.ToOle(cCandleUpColour), ColorTranslator.ToOle(cCandleDownColour), ColorTranslator.ToOle(cCandleWickColour), _
                    ColorTranslator.ToOle(cVolumeColour), ColorTranslator.ToOle(cForegroundColour), ColorTranslator.ToOle(cBackgroundColour), _
                    ColorTranslator.ToOle(cGridColour), ColorTranslator.ToOle(cHorizontalSeparatorColour), ColorTranslator.ToOle(cBarUpColour), _
                    ColorTranslator.ToOle(cBarDownColour), ColorTranslator.ToOle(cLineColour))
    End Sub
#End Region
    ''' <summary>
    ''' After a zoom, HScrollValue takes the scroll bar's position, with HSNoChange raised only
    ''' during that copy. The bar's Minimum becomes the number of visible records, and the bar is
    ''' disabled when every record fits.
    ''' </summary>
    Public Sub VelriVia_Zoom(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VelriVia.Zoom
        Me.HSNoChange = True
        Me.HScrollValue = HScrollBar1.Value
        Me.HSNoChange = False
        HScrollBar1.Enabled = True

        HScrollBar1.Minimum = Me.VelriVia.VisibleRecordCount
        ' With 80 records and 100 visible, the bar is disabled; with 300 records and 100 visible,
        ' it stays on with Minimum 100.
        If Me.VelriVia.RecordCount <= Me.VelriVia.VisibleRecordCount Then HScrollBar1.Enabled = False
        ResizeVolumeBars()
    End Sub
    ''' <summary>
    ''' Reapplies the volume series colour and its weight of 8.
    ''' </summary>
    Private Sub ResizeVolumeBars()

        Dim iWidth As Integer
        Dim iDTW As Double
        iWidth = VelriVia.Width - 200
        iDTW = iWidth / Me.VelriVia.VisibleRecordCount * 0.1
        Me.VelriVia.SeriesColor(sSymbol & ".volume") = ColorTranslator.ToOle(cVolumeColour)
        Me.VelriVia.SeriesWeight(sSymbol & ".volume") = 8
    End Sub


    ''' <summary>
    ''' Reads the indicator file (FileMCI2) of the active chart window and adds one data window
    ''' label per indicator line, each showing that line's value at the last visible bar.
    ''' </summary>
    Sub UpdateDataInWindow()
        Application.DoEvents()
        ' The file comes from the active MDI child, while AddLabel reads values from this form's
        ' chart.
        Dim cdoc As frmShowChart = Me.MdiParent.ActiveMdiChild
        ' Every field is decrypted with Simple3Des and passed through AddCommaAndLF before use.
        Dim DecryptString As New Simple3Des("147852")
        Dim sSerial As String = ""
        Dim lInstalled As String = ""
        Dim lExpiry As String = ""
        Dim lNextUpdate As String = ""
        Dim lLastUpdate As String = ""
        Dim sAccessKey As String = ""
        Dim val As String = ""
        Dim val2 As String = ""
        Dim val3 As String = ""
        Dim sCl As String = ""

        ' With no indicator file, the window shows lblNoData instead of the panel.
        If My.Computer.FileSystem.FileExists(cdoc.FileMCI2) = False Then
            frmDataWindow.lblNoData.Visible = True
            frmDataWindow.Panel1.Visible = False
            frmDataWindow.Text = " " & SecurityName & " : Indicator Data Window"
            Return
        End If
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(cdoc.FileMCI2)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            Dim currentRow As String()
            ' j is the data window row, counted across the whole file so that labels stack one
            ' below another.
            Dim j As Integer = 1
            ' Loop through all fields in the file. 
            ' If any lines are corrupt, skip them and continue parsing. 
            Dim currentField As String
            While Not MyReader.EndOfData
                Try
                    currentRow = MyReader.ReadFields()
                    Application.DoEvents()
                    ' Fields are taken by position: field 1 is the indicator name and fields 8 to
                    ' 10 are the colours given to AddLabel. Each slot keeps its earlier value when
                    ' a row is shorter.
                    Dim count As Integer = 1
                    For Each currentField In currentRow
                        currentField = AddCommaAndLF(DecryptString.DecryptData(currentField))
                        Application.DoEvents()

                        Select Case count
                            Case 1
                                sSerial = ""
                                sSerial = currentField
                            Case 2
                                lInstalled = ""
                                lInstalled = currentField
                            Case 3
                                lExpiry = ""
                                lExpiry = currentField
                            Case 4
                                lNextUpdate = ""
                                lNextUpdate = currentField
                            Case 5
                                lLastUpdate = ""
                                lLastUpdate = currentField
                            Case 6
                                sAccessKey = ""
                                sAccessKey = currentField
                            Case 7
                                val = ""
                                val = currentField
                            Case 8
                                val2 = ""
                                val2 = currentField
                            Case 9
                                val3 = ""
                                val3 = currentField
                            Case 10
                                sCl = ""
                                sCl = currentField
                        End Select
                        count += 1
                    Next

                    ' Aroon and MACD must match exactly, by length as well. The indicators below
                    ' match by prefix, since Mid from 1 over the prefix's length compares only the
                    ' start of the name.
                    If Len(sSerial) = Len("Aroon") Then
                        If Mid(sSerial, 1, Len("Aroon")) = "Aroon" Then
                            sSerial = "Aroon"
                            ' Multi-line indicators add one row per line. The first name is the
                            ' chart series to read and the last is the caption; they differ where
                            ' the indicator's own name holds one of its lines, as "Aroon" shown as
                            ' "Aroon Up".
                            AddLabel(j, sSerial, val2, "Aroon Up") : j = j + 1
                            sSerial = "Aroon Down"
                            AddLabel(j, sSerial, val3, sSerial) : j = j + 1
                            Continue While
                        End If
                    End If
                    If Mid(sSerial, 1, Len("Bollinger Bands")) = "Bollinger Bands" Then
                        sSerial = "Bollinger Bands Top"
                        AddLabel(j, sSerial, val2, sSerial) : j = j + 1
                        sSerial = "Bollinger Bands"
                        AddLabel(j, sSerial, val2, sSerial) : j = j + 1
                        sSerial = "Bollinger Bands Bottom"
                        AddLabel(j, sSerial, val2, sSerial) : j = j + 1
                        Continue While
                    End If
                    If Mid(sSerial, 1, Len("Directional Movement System")) = "Directional Movement System" Then
                        sSerial = "Directional Movement System DI+"
                        AddLabel(j, sSerial, val2, sSerial) : j = j + 1
                        sSerial = "Directional Movement System"
                        AddLabel(j, sSerial, val3, "Directional Movement System ADX") : j = j + 1
                        sSerial = "Directional Movement System DI-"
                        AddLabel(j, sSerial, sCl, sSerial) : j = j + 1
                        Continue While
                    End If
                    If Mid(sSerial, 1, Len("Fractal Chaos Bands")) = "Fractal Chaos Bands" Then
                        sSerial = "Fractal Chaos Bands High"
                        AddLabel(j, sSerial, val2, sSerial) : j = j + 1
                        sSerial = "Fractal Chaos Bands"
                        AddLabel(j, sSerial, val2, "Fractal Chaos Bands Low") : j = j + 1
                        Continue While
                    End If
                    If Mid(sSerial, 1, Len("High Low Bands")) = "High Low Bands" Then
                        sSerial = "High Low Bands Top"
                        AddLabel(j, sSerial, val2, sSerial) : j = j + 1
                        sSerial = "High Low Bands"
                        AddLabel(j, sSerial, val2, sSerial) : j = j + 1
                        sSerial = "High Low Bands Bottom"
                        AddLabel(j, sSerial, val2, sSerial) : j = j + 1
                        Continue While
                    End If
                    If Len(sSerial) = Len("MACD") Then
                        If Mid(sSerial, 1, Len("MACD")) = "MACD" Then
                            sSerial = "MACD"
                            AddLabel(j, sSerial, val2, sSerial) : j = j + 1
                            sSerial = "MACD Signal"
                            ' For MACD, "MACD" takes its colour from field 8 and "MACD Signal"
                            ' from field 9.
                            AddLabel(j, sSerial, val3, sSerial) : j = j + 1
                            Continue While
                        End If
                    End If
                    If Mid(sSerial, 1, Len("Moving Average Envelope")) = "Moving Average Envelope" Then
                        sSerial = "Moving Average Envelope Top"
                        AddLabel(j, sSerial, val2, sSerial) : j = j + 1
                        sSerial = "Moving Average Envelope"
                        AddLabel(j, sSerial, val2, "Moving Average Envelope Bottom") : j = j + 1
                        Continue While
                    End If
                    If Mid(sSerial, 1, Len("Prime Numbers Bands")) = "Prime Numbers Bands" Then
                        sSerial = "Prime Numbers Bands"
                        AddLabel(j, sSerial, val2, "Prime Numbers Bands Top") : j = j + 1
                        sSerial = "Prime Numbers Bands Bottom"
                        AddLabel(j, sSerial, val2, sSerial) : j = j + 1
                        Continue While
                    End If
                    If Mid(sSerial, 1, Len("Stochastic Momentum Index")) = "Stochastic Momentum Index" Then
                        sSerial = "Stochastic Momentum Index"
                        AddLabel(j, sSerial, val3, "Stochastic Momentum Index %D") : j = j + 1
                        sSerial = "Stochastic Momentum Index %K"
                        AddLabel(j, sSerial, val2, sSerial) : j = j + 1
                        Continue While
                    End If
                    If Mid(sSerial, 1, Len("Stochastic Oscillator")) = "Stochastic Oscillator" Then
                        sSerial = "Stochastic Oscillator"
                        AddLabel(j, sSerial, val3, "Stochastic Oscillator %D") : j = j + 1
                        sSerial = "Stochastic Oscillator %K"
                        AddLabel(j, sSerial, val2, sSerial) : j = j + 1
                        Continue While
                    End If
                    ' Any other indicator gets a single row under its own name, coloured by field
                    ' 8.
                    AddLabel(j, sSerial, val2, sSerial) : j = j + 1
                    Application.DoEvents()
                Catch ex As MalformedLineException
                End Try
            End While
        End Using
    End Sub

    ''' <summary>
    ''' Puts row Row of the data window: Caption and the series' value at the last bar shown, in the
    ''' series' colour (an OLE colour as text).
    ''' </summary>
    Private Sub AddLabel(ByVal Row As Integer, ByVal SeriesName As String, ByVal Colour As String, ByVal Caption As String)
        Dim lblRow As New Label
        lblRow.AutoSize = True
        ' Rows are 20 pixels apart starting at y = 5, so row 3 sits at y = 45.
        lblRow.Location = New Point(5, 5 + (Row - 1) * 20)
        ' Val reads the colour text as a number, which CInt and FromOle turn into a Color.
        lblRow.ForeColor = ColorTranslator.FromOle(CInt(Val(Colour)))
        ' FormatNumber gives two decimals, a leading zero, no parentheses for negatives and no
        ' digit grouping, so 1234.5 shows as 1234.50.
        lblRow.Text = Caption & " : " & FormatNumber(VelriVia.GetValue(SeriesName, VelriVia.LastVisibleRecord), 2, TriState.True, TriState.False, TriState.False)
        frmDataWindow.Panel1.Controls.Add(lblRow)
    End Sub
End Class
