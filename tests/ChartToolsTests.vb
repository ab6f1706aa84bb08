' The chart tools and the window jobs as the main window runs them: menu and tool bar clicks,
' mouse clicks on the chart, and the dialogs they open answered as a user would, on a fresh
' system folder holding the installer's colour schemes.
Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports ActiproSoftware.UIStudio.Bar
Imports AxSTOCKCHARTXLib

''' <summary>
''' Every class in the "System folder" collection runs one test at a time, not alongside the others.
''' This class shares that collection with ChartWindowTests.
''' </summary>
<Collection("System folder")>
Public Class ChartToolsTests
    Inherits SystemFolderTest

    Public Sub New()
        ' The name handed to the base is the schemes folder that the colour-scheme test lists
        ' under Sys. That test expects the two shipped schemes to be there before any new one is
        ' saved.
        MyBase.New("mccs")
    End Sub

    ''' <summary>The mouse pressed at a record and price of the price panel and released there, or where it was dragged to.</summary>
    Private Shared Sub Mouse(ByVal Bars As AxStockChartX, ByVal Button As MouseButtons, ByVal Record As Integer, ByVal Value As Double, Optional ByVal ToRecord As Integer = 0, Optional ByVal ToValue As Double = 0)
        ' The record and price are turned into pixels on panel 0 with GetXPixel and GetYPixel, and
        ' CInt rounds them to the nearest whole pixel.
        Dim down As New MouseEventArgs(Button, 1, CInt(Bars.GetXPixel(Record)), CInt(Bars.GetYPixel(0, Value)), 0)
        ' A ToRecord of 0 means a plain click, so the release reuses the press point. For that
        ' reason record 0 can never be a drag target.
        Dim up As MouseEventArgs = If(ToRecord = 0, down, New MouseEventArgs(Button, 1, CInt(Bars.GetXPixel(ToRecord)), CInt(Bars.GetYPixel(0, ToValue)), 0))
        ' The move is raised at the release point before the up. A tool that follows the drag
        ' therefore sees where it ends before the button comes up.
        Raise(Bars, "OnMouseDown", down)
        Raise(Bars, "OnMouseMove", up)
        Raise(Bars, "OnMouseUp", up)
    End Sub

    ''' <summary>A right click on the chart, then the item of the popup menu it must have opened.</summary>
    Private Shared Sub Choose(ByVal Chart As frmShowChart, ByVal Record As Integer, ByVal Value As Double, ByVal Popup As String, ByVal Item As String)
        Mouse(Chart.VelriVia, MouseButtons.Right, Record, Value)
        ' The popup is looked up by its name, which carries its item count. If the right click did
        ' not land on an object, the Visible check fails.
        Dim menu As PopupMenu = Chart.BarManager1.PopupMenus(Popup)
        Assert.True(menu.Visible)
        ' Items are matched on their trimmed text, and First throws when no item has that text.
        menu.Items.Cast(Of ToolStripItem).First(Function(i) i.Text.Trim = Item).PerformClick()
        menu.Close()
    End Sub

    ''' <summary>The key of a drawing that the program named by Prefix and the time, since Since.</summary>
    Private Shared Function Drawn(ByVal Bars As AxStockChartX, ByVal Prefix As String, ByVal Since As Date) As String
        ' Five keys are tried: Prefix followed by the default string form of Since plus 0 to 4
        ' seconds. A key counts as drawn when its end record under type 604, the trend-line type,
        ' is nonzero. For Since 10:00:00 and prefix TL, the search stops at the first of
        ' TL10:00:00 to TL10:00:04 that exists. The drawing must therefore be made within five
        ' seconds of Since, or First throws.
        Return Enumerable.Range(0, 5).Select(Function(s) Prefix & Since.AddSeconds(s)).First(Function(k) Bars.GetObjectEndRecord(604, k) <> 0)
    End Function

    ''' <summary>An item of the main window's bars, by its text.</summary>
    Private Function BarItem(ByVal Text As String) As ToolStripItem
        ' The stack starts with the top-level items of every tool bar, and the search goes depth
        ' first. The loop has no other exit, so when no item matches, Pop throws once the stack is
        ' empty.
        Dim items As New Stack(Of ToolStripItem)(Main.BarManager1.ToolBars.SelectMany(Function(b) b.Items.Cast(Of ToolStripItem)))
        Do
            Dim item As ToolStripItem = items.Pop()
            ' Ampersands are stripped because they only mark mnemonic letters in item texts.
            If item.Text.Replace("&", "") = Text Then Return item
            If TypeOf item Is ToolStripDropDownItem Then
                For Each inner As ToolStripItem In CType(item, ToolStripDropDownItem).DropDownItems
                    items.Push(inner)
                Next
            End If
        Loop
    End Function

    <Fact>
    Public Sub TheChartTypesRedrawThePricesAndASpecialTypeOutlastsAPeriodicityChange()
        Dim bars As AxStockChartX = Open("INFY").VelriVia
        Main.LineToolStripMenuItem.PerformClick()
        Assert.Equal(502, bars.ChartType)
        ' With the line type, the series keyed "INFY " (with the trailing space) carries the
        ' closing price at the last record.
        Assert.Equal(bars.GetValue("INFY.close", bars.RecordCount), bars.GetValue("INFY ", bars.RecordCount))
        Main.KagiToolStripMenuItem.PerformClick()
        Assert.Equal(3, bars.ChartType)
        Assert.Equal(0, bars.GetValue("INFY ", bars.RecordCount))
        ' The handler is called directly with no sender. The asserted chart type must survive the
        ' change to weekly bars.
        Main.WeeklyToolStripMenuItem_Click(Nothing, Nothing)
        Assert.Equal(3, bars.ChartType)
    End Sub

    <Fact>
    Public Sub HeikinAshiClosesAverageTheDaysPrices()
        Dim chart As frmShowChart = Open("INFY")
        ' A separate Metafile is loaded from the NSE folder, so the expected prices come from the
        ' quotes and not from the chart.
        Dim infy As Metafile = New Portfolio(NSE, True, False).Security("INFY")
        infy.LoadQuotes()
        Dim last As Quote = infy.GetQuote(infy.CountQuotes - 1)
        Main.ChangeChartMethod("Heikin-Ashi")
        Assert.Equal(infy.Name & " (Daily : Heikin-Ashi)", chart.Text)
        ' A Heikin-Ashi close is the mean of the day's four prices, checked to 2 decimal places.
        ' For example, open 100, high 110, low 90 and close 104 give 101.
        Assert.Equal((last.QOpen + last.QHigh + last.QLow + last.QClose) / 4, chart.VelriVia.GetValue("INFY.close", chart.VelriVia.RecordCount), 2)
    End Sub

    <Fact>
    Public Sub ZoomInKeepsTheLastBarZoomBoxShowsTheDraggedBarsAndZoomAllShowsEveryBar()
        Dim bars As AxStockChartX = Open("INFY").VelriVia
        Dim shown As Integer = bars.VisibleRecordCount
        Dim last As Integer = bars.LastVisibleRecord
        Main.ZOOMIN.PerformClick()
        ' Zooming in must leave at least 2 bars and fewer than before. The last visible bar must
        ' stay where it was.
        Assert.InRange(bars.VisibleRecordCount, 2, shown - 1)
        Assert.Equal(last, bars.LastVisibleRecord)
        Main.ZOOMBOX.PerformClick()
        ' The box is dragged along the last close from 15 to 5 bars before the end.
        Mouse(bars, MouseButtons.Left, last - 15, bars.GetValue("INFY.close", last), last - 5, bars.GetValue("INFY.close", last))
        ' The first visible record reads one less than the dragged start, hence the +1.
        Assert.Equal({last - 15, last - 5}, {bars.FirstVisibleRecord + 1, bars.LastVisibleRecord})
        Main.ZOOMALL.PerformClick()
        Assert.Equal(bars.RecordCount, bars.VisibleRecordCount)
    End Sub

    <Fact>
    Public Sub TheDrawingToolsPutLinesAndMarkersWhereTheyBelong()
        Dim bars As AxStockChartX = Open("INFY").VelriVia
        ' Drawing keys carry the time, so the search for them starts from this moment.
        Dim since As Date = Date.Now
        Dim last As Integer = bars.LastVisibleRecord
        Main.HorizontalLine.PerformClick()
        Main.VerticalLine.PerformClick()
        ' The horizontal line is expected at the middle of the visible close range. For example, a
        ' visible high of 120 and low of 100 give 110.
        Dim level As Double = (bars.GetVisibleMaxValue("INFY.close") + bars.GetVisibleMinValue("INFY.close")) / 2
        Dim horizontal As String = Drawn(bars, "HL", since), vertical As String = Drawn(bars, "VL", since)
        Assert.Equal({level, level}, {bars.GetObjectStartValue(604, horizontal), bars.GetObjectEndValue(604, horizontal)})
        ' Integer division gives the middle record. First 100 and last 201 give 150.
        Dim middle As Integer = (bars.FirstVisibleRecord + last) \ 2
        Assert.Equal({middle, middle}, {bars.GetObjectStartRecord(604, vertical), bars.GetObjectEndRecord(604, vertical)})
        ' The vertical line runs from half the lowest low to twice the highest high, which reaches
        ' past the data at both ends.
        Assert.Equal({bars.GetMinValue("INFY.low") / 2, bars.GetMaxValue("INFY.high") * 2}, {bars.GetObjectStartValue(604, vertical), bars.GetObjectEndValue(604, vertical)})
        ' A trend line is dragged out, a buy marker clicked in.
        Main.TRENDLINE.PerformClick()
        Mouse(bars, MouseButtons.Left, last - 20, level, last - 10, level)
        Dim trend As String = Drawn(bars, "TL", since)
        Assert.Equal({last - 20, last - 10}, {bars.GetObjectStartRecord(604, trend), bars.GetObjectEndRecord(604, trend)})
        Main.BuyToolStripMenuItem.PerformClick()
        Mouse(bars, MouseButtons.Left, last - 3, level)
        ' The buy marker's key has an empty prefix, and its start record is read under type 0.
        Assert.Equal(last - 3, bars.GetObjectStartRecord(0, Drawn(bars, "", since)))
    End Sub

    <Fact>
    Public Sub ASolidRectangleIsDrawnFilledAndKeptSoAPlainOneStaysHollow()
        Dim chart As frmShowChart = Open("INFY")
        Dim last As Integer = chart.VelriVia.LastVisibleRecord
        Dim high As Double = chart.VelriVia.GetVisibleMaxValue("INFY.close"), low As Double = chart.VelriVia.GetVisibleMinValue("INFY.close")
        Main.SolidRectangleToolStripMenuItem.PerformClick()
        Mouse(chart.VelriVia, MouseButtons.Left, last - 40, high, last - 30, low)
        ' The plain one a second later, as the keys are the time.
        Dim solid As String = SolidRectangleKey
        Do While CStr(Date.Now) = solid
            Threading.Thread.Sleep(50)
        Loop
        Main.RectangleToolStripMenuItem.PerformClick()
        Mouse(chart.VelriVia, MouseButtons.Left, last - 20, high, last - 10, low)
        ' The colour at the middle of each, as painted; the solid one's again after a close and reopen.
        Dim Middle = Function(Bars As AxStockChartX, FromRecord As Integer) As Color
                         Using picture As New Bitmap(Bars.Width, Bars.Height)
                             Bars.DrawToBitmap(picture, New Rectangle(0, 0, Bars.Width, Bars.Height))
                             ' The control is painted into a bitmap. The pixel is sampled 5
                             ' records into each rectangle at the middle price, one pixel lower.
                             Return picture.GetPixel(CInt(Bars.GetXPixel(FromRecord + 5)), CInt(Bars.GetYPixel(0, (high + low) / 2)) + 1)
                         End Using
                     End Function
        ' The expected fill is the solid rectangle's own object colour. The plain rectangle must
        ' not show it, and the solid one must still show it after the reopen.
        Dim colour As Integer = chart.VelriVia.ObjectColor(604, solid).ToArgb
        Assert.Equal(colour, Middle(chart.VelriVia, last - 40).ToArgb)
        Assert.NotEqual(colour, Middle(chart.VelriVia, last - 20).ToArgb)
        chart.Close()
        chart = Open("INFY")
        Assert.Equal(colour, Middle(chart.VelriVia, last - 40).ToArgb)
    End Sub

    <Fact>
    Public Sub TheObjectPopupEditsTheLineUnderTheMouse()
        Dim chart As frmShowChart = Open("INFY")
        Dim bars As AxStockChartX = chart.VelriVia
        Dim last As Integer = bars.LastVisibleRecord
        Dim low As Double = bars.GetVisibleMinValue("INFY.low"), high As Double = bars.GetVisibleMaxValue("INFY.high")
        ' The arguments are panel, start value, start record, end value, end record and key. The
        ' click at last - 15 and the mid price falls on the line's midpoint.
        bars.DrawTrendLine(0, low, last - 25, high, last - 5, "TL1")
        ' Line Parameters: OK moves the line's end to the value given.
        Dim target As Decimal = Math.Round(CDec(high) + 10, 2)
        Answering(Sub() Choose(chart, last - 15, (low + high) / 2, "PopupMenu_4_items", "Line Parameters"),
                  Sub(d As frmLineParameters)
                      d.NEndValue.Value = target
                      d.cmdOK.PerformClick()
                  End Sub)
        Assert.True(LineUpdate)
        Assert.Equal({last - 25, last - 5}, {bars.GetObjectStartRecord(604, "TL1"), bars.GetObjectEndRecord(604, "TL1")})
        Assert.Equal(CDbl(target), bars.GetObjectEndValue(604, "TL1"))
        ' After the edit, the line's midpoint value is (low + target) / 2, so the click still hits
        ' it.
        Choose(chart, last - 15, (low + target) / 2, "PopupMenu_4_items", "Increase Width")
        Assert.Equal(2, CInt(bars.ObjectWeight(604, "TL1")))
        ' Extend to Right: the same line, twice as long to the right.
        Dim since As Date = Date.Now
        Choose(chart, last - 15, (low + target) / 2, "PopupMenu_4_items", "Extend to Right")
        Dim extended As String = Drawn(bars, "TL", since)
        ' Extend to Right removes the original line and draws a new one under a fresh TL key.
        Assert.Equal(0, bars.GetObjectEndRecord(604, "TL1"))
        ' The 20-record span is doubled, so the new end is last + 15.
        Assert.Equal({last - 25, last + 15}, {bars.GetObjectStartRecord(604, extended), bars.GetObjectEndRecord(604, extended)})
        ' The slope is kept, so the end value is low + 2 × (target − low). For example, low 100
        ' and target 200 give 300.
        Assert.Equal(2 * CDbl(target) - low, bars.GetObjectEndValue(604, extended), 6)
        ' A vertical line spans the chart, so its popup only deletes and colours it.
        since = Date.Now
        Main.VerticalLine.PerformClick()
        Dim vertical As String = Drawn(bars, "VL", since)
        ' A vertical line's popup has only three items.
        Choose(chart, bars.GetObjectStartRecord(604, vertical), high, "PopupMenu_3_items", "Delete")
        Assert.Equal(0, bars.GetObjectEndRecord(604, vertical))
    End Sub

    <Fact>
    Public Sub FibonacciExtensionsGoWithTheDraggedRetracement()
        Dim chart As frmShowChart = Open("INFY")
        Dim bars As AxStockChartX = chart.VelriVia
        Dim last As Integer = bars.LastVisibleRecord
        Dim low As Double = bars.GetVisibleMinValue("INFY.low"), high As Double = bars.GetVisibleMaxValue("INFY.high")
        Dim since As Date = Date.Now
        Main.FibonacciRetracementToolStripMenuItem.PerformClick()
        Mouse(bars, MouseButtons.Left, last - 30, high, last - 10, low)
        Dim retracement As String = Drawn(bars, "FR", since)
        ' The retracement's start value y1 and end value y2 come from the drag, from the high down
        ' to the low.
        Dim y1 As Double = bars.GetObjectStartValue(604, retracement), y2 As Double = bars.GetObjectEndValue(604, retracement)
        Answering(Sub() Choose(chart, last - 20, (y1 + y2) / 2, "PopupMenu_5_items", "Add Fibonacci Extensions"),
                  Sub(d As frmFibonacciExtensions)
                      Dim boxes As New List(Of Control)(d.Controls.Cast(Of Control))
                      boxes.AddRange(d.pnlUp.Controls.Cast(Of Control).Concat(d.pnlDown.Controls.Cast(Of Control)))
                      ' The check boxes are searched across the dialog and both of its panels, and
                      ' only a visible one labelled 161.8 % is ticked.
                      CType(boxes.First(Function(b) b.Visible AndAlso b.Text.Trim = "161.8 %"), CheckBox).Checked = True
                      d.cmdCancel.PerformClick()
                  End Sub)
        Dim extension As String = "161.8% - " & retracement
        ' The extension level is y2 + (y1 − y2) × 1.618. For example, y1 200 and y2 100 give
        ' 261.8. Its line and its label (text type 504) use the FELVL and FETXT prefixes followed
        ' by "161.8% - " and the retracement key.
        Assert.Equal(y2 + (y1 - y2) * 1.618, bars.GetObjectStartValue(604, "FELVL" & extension), 6)
        Assert.Equal("161.8%", bars.ObjectText(504, "FETXT" & extension))
        ' The 138.2% level was left unticked, so no line exists under its key.
        Assert.Equal(0, bars.GetObjectEndRecord(604, "FELVL138.2% - " & retracement))
        ' Deleting the retracement takes its extension with it.
        Choose(chart, last - 20, (y1 + y2) / 2, "PopupMenu_5_items", "Delete")
        ' Deleting the retracement through its popup must remove the extension's line as well.
        Assert.Equal({0, 0}, {bars.GetObjectEndRecord(604, retracement), bars.GetObjectEndRecord(604, "FELVL" & extension)})
    End Sub

    <Fact>
    Public Sub ADrawingComesBackWithTheChartUntilClearAllDrawingsIsConfirmed()
        Dim chart As frmShowChart = Open("INFY")
        ' This draws a line from value 1000 at record 1300 to value 1500 at record 1390.
        chart.VelriVia.DrawTrendLine(0, 1000, 1300, 1500, 1390, "TL1")
        ' Answering No to the confirmation must leave the line in place.
        Answering(Sub() Main.ClearAllDrawingsToolStripMenuItem.PerformClick(), "No")
        Assert.Equal(1300, chart.VelriVia.GetObjectStartRecord(604, "TL1"))
        chart.Close()
        chart = Open("INFY")
        Assert.Equal(1300, chart.VelriVia.GetObjectStartRecord(604, "TL1"))
        Assert.Equal(1500, chart.VelriVia.GetObjectEndValue(604, "TL1"))
        Answering(Sub() Main.ClearAllDrawingsToolStripMenuItem.PerformClick(), "Yes")
        Assert.Equal(0, chart.VelriVia.GetObjectStartRecord(604, "TL1"))
        ' A confirmed clear removes the line and also deletes the chart's FileMCI1D file, so
        ' nothing comes back on the next open.
        Assert.False(File.Exists(chart.FileMCI1D))
        chart.Close()
        Assert.Equal(0, Open("INFY").VelriVia.GetObjectStartRecord(604, "TL1"))
    End Sub

    <Fact>
    Public Sub AColourSchemeNeedsANameColoursTheChartItIsAppliedToAndGoesWhenDeleted()
        Dim chart As frmShowChart = Open("INFY")
        Dim schemes As String = Path.Combine(Sys, "mccs")
        ' The handlers answer the dialogs as they appear. In the colours dialog the first Save has
        ' no name, and the final OK answers the message that follows.
        Answering(Sub() Main.ToolStripButton3.PerformClick(),
                  Sub(d As frmColorSchemes)
                      d.cmdAddNew.PerformClick()
                      d.cmdApply.PerformClick()
                      d.cmdClose.PerformClick()
                  End Sub,
                  Sub(d As frmColours)
                      d.cmdSave.PerformClick()
                      d.txtName.Text = "Dark"
                      d.pctBackgroundColour.BackColor = Color.Black
                      d.cmdSave.PerformClick()
                  End Sub,
                  "OK")
        ' The nameless scheme was refused: Dark is the only new file.
        Assert.Equal({"Dark.cs", "ELDELIN - Cool Gray.cs", "SBCM - Cool Gray.cs"}, Directory.GetFiles(schemes).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        ' The applied scheme's black background must hold on this chart and again after it is
        ' reopened.
        Assert.Equal(Color.Black.ToArgb, chart.VelriVia.ChartBackColor.ToArgb)
        chart.Close()
        chart = Open("INFY")
        Assert.Equal(Color.Black.ToArgb, chart.VelriVia.ChartBackColor.ToArgb)
        ' Deleted, the scheme gives way to a shipped one; Reset to Default drops the chart's own colours.
        Answering(Sub() Main.ToolStripButton3.PerformClick(),
                  Sub(d As frmColorSchemes)
                      d.cmbColorScheme.Text = "Dark"
                      d.cmdDelete.PerformClick()
                      d.cmdAddNew.PerformClick()
                      d.cmdClose.PerformClick()
                  End Sub,
                  "Yes",
                  Sub(d As frmColours)
                      d.cmdResetToDefault.PerformClick()
                      d.cmdCancel.PerformClick()
                  End Sub,
                  "Yes")
        Assert.False(File.Exists(Path.Combine(schemes, "Dark.cs")))
        ' The reset deletes the chart's FileMCI5 file, and the background returns to white.
        Assert.False(File.Exists(chart.FileMCI5))
        Assert.Equal(Color.White.ToArgb, chart.VelriVia.ChartBackColor.ToArgb)
    End Sub

    <Fact>
    Public Sub ALayoutSchemeGivesTheDialogsItsColour()
        BarItem("Scheme B").PerformClick()
        Assert.Equal(ColorTranslator.FromOle(12445661), FormBackColorAsPerTheme)
        Assert.True(CType(Main.BarManager1.Commands("WindowsLayoutLayoutScheme.SchemeB"), BarButtonCommand).Checked)
        Assert.False(CType(Main.BarManager1.Commands("WindowsLayoutLayoutScheme.SchemeI"), BarButtonCommand).Checked)
        BarItem("Scheme I").PerformClick()
    End Sub

    <Fact>
    Public Sub ChartsTileSideBySideAndTheWindowListActivatesOne()
        Dim charts As frmShowChart() = {Open("INFY"), Open("RELIANCE"), Open("TATASTEEL")}
        Main.TileVerticalToolStripMenuItem.PerformClick()
        ' Tiled vertically, the three charts sit side by side: each has its own left edge and all
        ' share one top.
        Assert.Equal(3, charts.Select(Function(c) c.Left).Distinct.Count)
        Assert.Single(charts.Select(Function(c) c.Top).Distinct)
        Dim windows As ToolStripDropDownItem = CType(BarItem("Windows"), ToolStripDropDownItem)
        windows.ShowDropDown()
        ' The window list's chart entries are the items ending "(Daily)", and they are listed in
        ' title order.
        Dim titles As List(Of ToolStripItem) = windows.DropDownItems.Cast(Of ToolStripItem).Where(Function(i) i.Text.EndsWith("(Daily)")).ToList
        Assert.Equal(charts.Select(Function(c) c.Text).OrderBy(Function(t) t), titles.Select(Function(i) i.Text))
        titles.First(Function(i) i.Text = charts(0).Text).PerformClick()
        windows.HideDropDown()
        ' Clicking an entry makes that chart the active MDI child.
        Assert.Same(charts(0), Main.ActiveMdiChild)
    End Sub

    <Fact>
    Public Sub AChartNoteIsThereWhenTheNotesOpenAgain()
        Open("INFY")
        Answering(Sub() Main.Notes.PerformClick(), Sub(d As frmNotes)
                                                       d.RichTextBox1.Text = "buy above 120"
                                                       d.cmdSave.PerformClick()
                                                   End Sub)
        Dim shown As String = ""
        Answering(Sub() Main.Notes.PerformClick(), Sub(d As frmNotes)
                                                       ' The dialog's title and text are captured before
                                                       ' Cancel so they can be checked after it closes.
                                                       shown = d.Text & ": " & d.RichTextBox1.Text
                                                       d.cmdCancel.PerformClick()
                                                   End Sub)
        Assert.Equal(" Notes on INFOSYS LIMITED: buy above 120", shown)
    End Sub

    <Fact>
    Public Sub AStickyNoteIsSavedWhenItClosesAndBackWhereItWasAtTheNextStart()
        Dim Places As New Dictionary(Of String, Rectangle) From {{"call broker at 10", New Rectangle(40, 50, 300, 200)}, {"check RELIANCE results", New Rectangle(640, 420, 260, 180)}}
        For Each Place As KeyValuePair(Of String, Rectangle) In Places
            BarItem("Sticky Note").PerformClick()
            ' A new note is taken to be the last frmStickyNotes2 among the open forms.
            Dim note As frmStickyNotes2 = Application.OpenForms.OfType(Of frmStickyNotes2).Last
            note.RichTextBox1.Text = Place.Key
            note.Bounds = Place.Value
        Next
        ' The open notes are copied with ToList first, because closing a form changes
        ' Application.OpenForms during the loop.
        For Each note As frmStickyNotes2 In Application.OpenForms.OfType(Of frmStickyNotes2).Reverse.ToList
            note.Close()
            ' Each note is saved on close to a file under Sys\mcsn named after the form's Name.
            Assert.True(File.Exists(Path.Combine(Sys, "mcsn", note.Name)))
        Next
        ' The start loads every saved note, whatever order the folder lists them in, and takes its file back.
        GetType(MDIParent).GetMethod("LoadStickyNotes", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, Nothing)
        ' Notes are matched by their text, with trailing white space trimmed, so the order they
        ' load in does not matter. Each must reopen at the bounds it was given.
        Assert.Equal(Places, Application.OpenForms.OfType(Of frmStickyNotes2).ToDictionary(Function(n) n.RichTextBox1.Text.TrimEnd, Function(n) n.Bounds))
        ' After loading, the mcsn folder is empty again.
        Assert.Empty(Directory.GetFiles(Path.Combine(Sys, "mcsn")))
    End Sub

    <Fact>
    Public Sub TheMagnifierCoversTheMainWindowWithItsPictureUntilEscape()
        Dim picture As Size, covered As Rectangle
        Answering(Sub() Main.ToolStripMenuItem23.PerformClick(),
                  Sub(d As frmScreenCopy)
                      ' The picture's size and the form's bounds are read before Escape is raised.
                      picture = d.pic.Image.Size
                      covered = d.Bounds
                      Raise(d, "OnKeyDown", New KeyEventArgs(Keys.Escape))
                  End Sub)
        Assert.Equal(Main.Size, picture)
        Assert.Equal(Main.Bounds, covered)
    End Sub
End Class
