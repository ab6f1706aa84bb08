' Routes menu and toolbar commands of the MDI parent window to the chart control of the active
' child window. Almost every handler casts ActiveMdiChild to frmShowChart and calls its VelriVia
' chart to add signal symbols, start line studies, draw horizontal or vertical lines, switch grids
' and scales, clear drawings or change the chart type. Many handlers only forward to another
' handler, so two menus run one body of code. Checked marks are kept in step across the ToolStrip
' items, the mnu items and the BarManager1 commands: a reset routine clears the whole group before
' one item is marked. Module1 holds the shared state (chart type, display method, solid rectangle
' key), and grid and alignment changes are written through Module1.SaveViewStatus.
Imports ADODB
Imports System.Drawing.Printing
Imports Ionic.Zip


Partial Public Class MDIParent
  Inherits System.Windows.Forms.Form


  ''' <summary>
  ''' Each signal handler follows one pattern and differs only in the SymbolType it passes. The
  ''' first DoEvents lets pending messages, such as the closing menu, be handled before the chart is
  ''' used.
  ''' </summary>
  Private Sub SellToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SellToolStripMenuItem.Click
   My.Application.DoEvents()
   ' The handler expects the active child to be a frmShowChart. With no active child, TmpChild is
   ' Nothing and the chart call below fails.
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   My.Application.DoEvents()
   ' The symbol type chooses the marker, and Date.Now is passed as the second argument, so each
   ' click passes a different time.
   TmpChild.VelriVia.AddUserSymbolObject(STOCKCHARTXLib.SymbolType.scSellSignal, Date.Now, "")

 End Sub

 ''' <summary>
 ''' This is the same pattern as the sell signal, with scExitSignal.
 ''' </summary>
 Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
   My.Application.DoEvents()
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   My.Application.DoEvents()
   TmpChild.VelriVia.AddUserSymbolObject(STOCKCHARTXLib.SymbolType.scExitSignal, Date.Now, "")


 End Sub

 ''' <summary>
 ''' This is the same pattern, with scExitLongSignal.
 ''' </summary>
 Private Sub ExitLongToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitLongToolStripMenuItem.Click
   My.Application.DoEvents()
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   My.Application.DoEvents()
   TmpChild.VelriVia.AddUserSymbolObject(STOCKCHARTXLib.SymbolType.scExitLongSignal, Date.Now, "")

 End Sub

 ''' <summary>
 ''' This is the same pattern, with scExitShortSignal.
 ''' </summary>
 Private Sub ExitShortToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitShortToolStripMenuItem.Click
   My.Application.DoEvents()
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   My.Application.DoEvents()
   TmpChild.VelriVia.AddUserSymbolObject(STOCKCHARTXLib.SymbolType.scExitShortSignal, Date.Now, "")

 End Sub

 ''' <summary>
 ''' This is the same pattern, with scUserDefined as the symbol type.
 ''' </summary>
 Private Sub SignlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SignlToolStripMenuItem.Click
   My.Application.DoEvents()
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   My.Application.DoEvents()
   TmpChild.VelriVia.AddUserSymbolObject(STOCKCHARTXLib.SymbolType.scUserDefined, Date.Now, "")

 End Sub

 ''' <summary>
 ''' Each mnu handler passes its sender and e straight to the matching ToolStripMenuItem handler, so
 ''' both menus share one behavior. A change belongs in the target handler, not here.
 ''' </summary>
 Private Sub mnuDaily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDaily.Click
   DailyToolStripMenuItem_Click(sender, e)


 End Sub

 Private Sub mnuWeekly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWeekly.Click
   WeeklyToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuMonthly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMonthly.Click
   MonthlyToolStripMenuItem_Click(sender, e)

 End Sub
 Private Sub mnuQuarterly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQuarterly.Click
   QuarterlyToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuYearly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuYearly.Click
   YearlyToolStripMenuItem_Click(sender, e)


 End Sub

 ''' <summary>
 ''' This forwarder is Public, unlike the other chart type forwarders in this file, so code outside
 ''' the form can also call it.
 ''' </summary>
 Public Sub mnuCandle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCandle.Click
   CandleToolStripMenuItem_Click(sender, e)


 End Sub

 Private Sub mnuBarOHLC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBarOHLC.Click
   BarOHLCToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuBarHLC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBarHLC.Click
   BarHLCToolStripMenuItem_Click(sender, e)


 End Sub

 Private Sub mnuLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLine.Click
   LineToolStripMenuItem_Click(sender, e)


 End Sub


 ''' <summary>
 ''' These five forwarders feed the second set of signal menu items into the handlers above. BUY
 ''' goes to BuyToolStripMenuItem_Click, which is defined elsewhere in the class.
 ''' </summary>
 Private Sub BUYToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUYToolStripMenuItem1.Click
   BuyToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub SELLToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SELLToolStripMenuItem1.Click
   SellToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub EXITToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EXITToolStripMenuItem2.Click
   ExitToolStripMenuItem1_Click(sender, e)

 End Sub

 Private Sub EXITToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EXITToolStripMenuItem3.Click
   ExitLongToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub ExitShortToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitShortToolStripMenuItem1.Click
   ExitShortToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub SignalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SignalToolStripMenuItem.Click
   SignlToolStripMenuItem_Click(sender, e)


 End Sub

 ''' <summary>
 ''' Zoom from the menu reuses the toolbar zoom handlers unchanged.
 ''' </summary>
 Private Sub ZoomInToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomInToolStripMenuItem.Click
   ZOOMIN_Click(sender, e)

 End Sub

 Private Sub ZoomOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomOutToolStripMenuItem.Click
   ZOOMOUT_Click(sender, e)

 End Sub

 ''' <summary>
 ''' The crosshair menu item runs the toolbar button handler, after first letting pending messages
 ''' be processed.
 ''' </summary>
 Private Sub CrossHairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrossHairToolStripMenuItem.Click
   My.Application.DoEvents()
   ToolStripButton1_Click(sender, e)

 End Sub

 ''' <summary>
 ''' Each line study handler passes a StudyType and a key to DrawLineStudy on the active chart. The
 ''' user then completes the shape on the chart.
 ''' </summary>
 Private Sub EllipseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles EllipseToolStripMenuItem.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   ' The key is the current time, so separate clicks get separate keys.
   TmpChild.VelriVia.DrawLineStudy(STOCKCHARTXLib.StudyType.scEllipse, Date.Now)

 End Sub

 Private Sub RectangleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles RectangleToolStripMenuItem.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   TmpChild.VelriVia.DrawLineStudy(STOCKCHARTXLib.StudyType.scRectangle, Date.Now)

 End Sub

 Private Sub FibonacciRetracementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles FibonacciRetracementToolStripMenuItem.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   ' The retracement's key is "FR" followed by the current time, while the other studies pass the
   ' time alone.
   TmpChild.VelriVia.DrawLineStudy(STOCKCHARTXLib.StudyType.scFibonacciRet, "FR" & Date.Now)

 End Sub

 Private Sub FibonacciArcToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles FibonacciArcToolStripMenuItem.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   TmpChild.VelriVia.DrawLineStudy(STOCKCHARTXLib.StudyType.scFibonacciArc, Date.Now)
 End Sub

 Private Sub FibonacciFanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles FibonacciFanToolStripMenuItem.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   TmpChild.VelriVia.DrawLineStudy(STOCKCHARTXLib.StudyType.scFibonacciFans, Date.Now)
 End Sub

 Private Sub FibonacciTimeZonesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles FibonacciTimeZonesToolStripMenuItem.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   TmpChild.VelriVia.DrawLineStudy(STOCKCHARTXLib.StudyType.scFibonacciTime, Date.Now)

 End Sub

 Private Sub GannFanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles GannFanToolStripMenuItem.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   TmpChild.VelriVia.DrawLineStudy(STOCKCHARTXLib.StudyType.scGannFan, Date.Now)

 End Sub

 Private Sub SpeedLinesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles SpeedLinesToolStripMenuItem.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   TmpChild.VelriVia.DrawLineStudy(STOCKCHARTXLib.StudyType.scSpeedLines, Date.Now)

 End Sub

 Private Sub TironeLevelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles TironeLevelsToolStripMenuItem.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   TmpChild.VelriVia.DrawLineStudy(STOCKCHARTXLib.StudyType.scTironeLevels, Date.Now)

 End Sub

 Private Sub QuadrantLinesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles QuadrantLinesToolStripMenuItem.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   TmpChild.VelriVia.DrawLineStudy(STOCKCHARTXLib.StudyType.scQuadrantLine, Date.Now)

 End Sub

 Private Sub RaffRegressionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles RaffRegressionToolStripMenuItem.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   TmpChild.VelriVia.DrawLineStudy(STOCKCHARTXLib.StudyType.scRaffRegression, Date.Now)

 End Sub

 Private Sub ErrorChannelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles ErrorChannelsToolStripMenuItem.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   TmpChild.VelriVia.DrawLineStudy(STOCKCHARTXLib.StudyType.scStdErr, Date.Now)

 End Sub

 Private Sub SolidRectangleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles SolidRectangleToolStripMenuItem.Click
   ' The key is kept in Module1.SolidRectangleKey, so it outlives this handler. It is assigned
   ' before DrawLineStudy, so it already holds the new key while the rectangle is being drawn;
   ' the chart's UserDrawingComplete fills the rectangle of that key. Apart from this, it is drawn
   ' with the same StudyType as the plain rectangle.
   Module1.SolidRectangleKey = Date.Now

   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   TmpChild.VelriVia.DrawLineStudy(STOCKCHARTXLib.StudyType.scRectangle, Module1.SolidRectangleKey)


 End Sub

 ''' <summary>
 ''' These forwarders let the second drawing menu reuse the line study handlers. The solid rectangle
 ''' forwarder also sets Module1.SolidRectangleKey, because it runs the same handler.
 ''' </summary>
 Private Sub mnuEllipse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEllipse.Click
   EllipseToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuRectangle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRectangle.Click
   RectangleToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuSolidRectangle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSolidRectangle.Click
   SolidRectangleToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuFibonacciRetracement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFibonacciRetracement.Click
   FibonacciRetracementToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuFibonacciArc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFibonacciArc.Click
   FibonacciArcToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuFibonacciFan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFibonacciFan.Click
   FibonacciFanToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuFibonacciTimeZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFibonacciTimeZone.Click
   FibonacciTimeZonesToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuGannFan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGannFan.Click
   GannFanToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuSpeedLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSpeedLines.Click
   SpeedLinesToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuTironeLevels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTironeLevels.Click
   TironeLevelsToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuQuadrantLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQuadrantLines.Click
   QuadrantLinesToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuRaffRegressionChannels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRaffRegressionChannels.Click
   RaffRegressionToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuStandardErrorChannels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStandardErrorChannels.Click
   ErrorChannelsToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub InsertText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles InsertText.Click
   My.Application.DoEvents()
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   ' TextWriteMode is set on the child before the text object is requested, so the child sees the
   ' mode already on while the text is placed.
   TmpChild.TextWriteMode = True

   My.Application.DoEvents()

   ' The font name and size are set before AddUserDefinedText, so the new text area takes these
   ' settings.
   TmpChild.VelriVia.TextAreaFontName = "Verdana"
   TmpChild.VelriVia.TextAreaFontSize = 110

   ' The text key is "TX" plus the current time, which keeps it apart from the "HL", "VL" and "FR"
   ' keys used elsewhere in this file.
   TmpChild.VelriVia.AddUserDefinedText("TX" & Date.Now)


 End Sub

 ''' <summary>
 ''' The menu item and the toolbar button share the insert text code.
 ''' </summary>
 Private Sub TextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextToolStripMenuItem.Click
   InsertText_Click(sender, e)

 End Sub


 Private Sub HorizontalLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles HorizontalLine.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   Dim StudyTitle As String
   Dim LineValue As Double
   With TmpChild.VelriVia
     ' The key prefix "HL" marks the line as horizontal.
     StudyTitle = "HL" & Date.Now()
     ' The level is the midpoint of the visible close range. For example, a visible maximum of 120
     ' and a minimum of 80 give (120 + 80) / 2 = 100.
     LineValue = (.GetVisibleMaxValue(TmpChild.sSymbol & ".close") + _
          .GetVisibleMinValue(TmpChild.sSymbol & ".close")) / 2
     ' The arguments are read as panel, value, record, value, record, key. Both ends use
     ' LineValue, so the line is flat. It runs from record -1000 to TotalRecordCount + 1000, so it
     ' reaches past the first and last bar even after scrolling.
     .DrawTrendLine(.GetPanelBySeriesName(TmpChild.sSymbol & ".close"), LineValue, _
       -1000, LineValue, TmpChild.TotalRecordCount + 1000, StudyTitle)
   End With
 End Sub

 Private Sub VerticalLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles VerticalLine.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   With TmpChild.VelriVia
     ' The counterpart of the horizontal line: it stands on the middle visible record and runs
     ' from half the lowest low to twice the highest high, the range frmLineParameters allows.
     Dim LineRecord As Integer = (.FirstVisibleRecord + .LastVisibleRecord) \ 2
     ' The line stands on LineRecord at both ends. With first and last visible records of 100 and
     ' 151, (100 + 151) \ 2 = 125 by integer division. A lowest low of 40 and a highest high of 90
     ' give a span from 20 to 180.
     .DrawTrendLine(.GetPanelBySeriesName(TmpChild.sSymbol & ".close"), .GetMinValue(TmpChild.sSymbol & ".low") / 2, _
       LineRecord, .GetMaxValue(TmpChild.sSymbol & ".high") * 2, LineRecord, "VL" & Date.Now())
   End With
 End Sub

 Public Sub ShowXGridToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowXGridToolStripMenuItem.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   With TmpChild.VelriVia
     ' The grid is switched over, and the menu item and the bar command show the new state.
     .XGrid = Not .XGrid
     ' The new grid state is copied into the menu item and the bar command, so both show the same
     ' check.
     ShowXGridToolStripMenuItem.Checked = .XGrid
     CType(BarManager1.Commands("ViewGrids.ShowXGrid"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = .XGrid
     ' Update redraws the chart so the grid change appears at once.
     .Update()
   End With
   My.Application.DoEvents()
   ' SaveViewStatus stores the new grid setting. It sits between DoEvents calls so the redraw is
   ' handled before and after the save.
   Module1.SaveViewStatus()
   My.Application.DoEvents()

 End Sub

 ''' <summary>
 ''' This is the Y grid version of the X grid toggle. It keeps the same order: flip, sync the
 ''' checks, update, save.
 ''' </summary>
 Public Sub ShowYGridToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowYGridToolStripMenuItem.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   With TmpChild.VelriVia
     .YGrid = Not .YGrid
     ShowYGridToolStripMenuItem.Checked = .YGrid
     CType(BarManager1.Commands("ViewGrids.ShowYGrid"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = .YGrid
     .Update()
   End With
   My.Application.DoEvents()
   Module1.SaveViewStatus()
   My.Application.DoEvents()

 End Sub

 ''' <summary>
 ''' Right and left alignment are mutually exclusive. Both the menu items and the bar commands are
 ''' set as a pair, so exactly one stays checked.
 ''' </summary>
 Public Sub AlignRightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignRightToolStripMenuItem.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   With TmpChild.VelriVia
     AlignRightToolStripMenuItem.Checked = True
     AlignLeftToolStripMenuItem.Checked = False
     CType(BarManager1.Commands("ViewScaleYAlignment.AlignRight"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = True
     CType(BarManager1.Commands("ViewScaleYAlignment.AlignLeft"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
     ' ScaleAlignment 2 is paired with vScale "Right", and the left handler pairs 1 with "Left".
     ' Both must change together.
     .ScaleAlignment = 2
     TmpChild.vScale = "Right"
   End With
   My.Application.DoEvents()
   Module1.SaveViewStatus()
   My.Application.DoEvents()

 End Sub

 ''' <summary>
 ''' This mirrors the right alignment handler, with the checks reversed and ScaleAlignment 1.
 ''' </summary>
 Public Sub AlignLeftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignLeftToolStripMenuItem.Click
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   With TmpChild.VelriVia
     AlignRightToolStripMenuItem.Checked = False
     AlignLeftToolStripMenuItem.Checked = True
     CType(BarManager1.Commands("ViewScaleYAlignment.AlignRight"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
     CType(BarManager1.Commands("ViewScaleYAlignment.AlignLeft"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = True
     .ScaleAlignment = 1
     TmpChild.vScale = "Left"
   End With
   My.Application.DoEvents()
   Module1.SaveViewStatus()
   My.Application.DoEvents()

 End Sub

 Private Sub SemiLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles SemiLogToolStripMenuItem.Click

   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   With TmpChild.VelriVia
     SemiLogToolStripMenuItem.Checked = True
     LinearToolStripMenuItem.Checked = False
     ' After the scale type changes, the Y scale of the panel holding the close series is redrawn.
     ' Unlike the grids and alignment, this setting is not passed to SaveViewStatus, and no bar
     ' command is updated.
     .ScaleType = STOCKCHARTXLib.ScaleType.scSemiLog
     .ReDrawYScale(.GetPanelBySeriesName(TmpChild.sSymbol & ".close"))
   End With

 End Sub

 ''' <summary>
 ''' This mirrors the semi-log handler, with scLinear and the checks reversed.
 ''' </summary>
 Private Sub LinearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles LinearToolStripMenuItem.Click

   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   With TmpChild.VelriVia
     SemiLogToolStripMenuItem.Checked = False
     LinearToolStripMenuItem.Checked = True
     .ScaleType = STOCKCHARTXLib.ScaleType.scLinear
     .ReDrawYScale(.GetPanelBySeriesName(TmpChild.sSymbol & ".close"))
   End With


 End Sub

 Private Sub ClearAllDrawingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllDrawingsToolStripMenuItem.Click
   My.Application.DoEvents()
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   ' The game mode check runs only when DisableGameMode is False. When it is True, clearing is
   ' allowed even in game mode.
   If TmpChild.DisableGameMode Then
     'none
   ElseIf TmpChild.GameMode Then
     MsgBox(" This function is Not Available in Virtual Trading Window     ", MsgBoxStyle.Information, "VelriVia®")
     Exit Sub
   End If

   ' Nothing is cleared or deleted unless the user answers Yes.
   If MsgBox(" Do you want to Clear All Drawings ?     ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "VelriVia®") = MsgBoxResult.Yes Then
     With TmpChild.VelriVia
       My.Application.DoEvents()
       TmpChild.Cursor = Cursors.WaitCursor
       .ClearDrawings()
       ' After the drawings are removed from the chart, the five stored FileMCI1 files of the
       ' child are deleted, so the cleared state is also kept on disk. Each deletion is guarded by
       ' FileExists, so missing files are skipped.
       If My.Computer.FileSystem.FileExists(TmpChild.FileMCI1D) Then My.Computer.FileSystem.DeleteFile(TmpChild.FileMCI1D)
       If My.Computer.FileSystem.FileExists(TmpChild.FileMCI1W) Then My.Computer.FileSystem.DeleteFile(TmpChild.FileMCI1W)
       If My.Computer.FileSystem.FileExists(TmpChild.FileMCI1M) Then My.Computer.FileSystem.DeleteFile(TmpChild.FileMCI1M)
       If My.Computer.FileSystem.FileExists(TmpChild.FileMCI1Q) Then My.Computer.FileSystem.DeleteFile(TmpChild.FileMCI1Q)
       If My.Computer.FileSystem.FileExists(TmpChild.FileMCI1Y) Then My.Computer.FileSystem.DeleteFile(TmpChild.FileMCI1Y)
       ' When the FileMCI2 file exists, LoadIndicaor(False) runs before the indicator question is
       ' asked.
       If My.Computer.FileSystem.FileExists(TmpChild.FileMCI2) Then Module1.LoadIndicaor(False)
       ' AndAlso keeps the second question from showing when there is no FileMCI2 file.
       If My.Computer.FileSystem.FileExists(TmpChild.FileMCI2) AndAlso _
         MsgBox(" All Drawings are now Cleared..." & vbCrLf & vbCrLf & _
         " Do you want to Remove All Indicators, also ?     ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "VelriVia®") = MsgBoxResult.Yes _
       Then
         ' The indicators are removed first and then their file is deleted, which is guarded again
         ' by FileExists.
         Module1.RemoveAllIndicators()
         If My.Computer.FileSystem.FileExists(TmpChild.FileMCI2) Then My.Computer.FileSystem.DeleteFile(TmpChild.FileMCI2)
       End If
       TmpChild.Cursor = Cursors.Default
       My.Application.DoEvents()
     End With
   End If
   ' Refresh runs on every path that passes the game mode check, including a No answer.
   TmpChild.VelriVia.Refresh()

 End Sub

 ''' <summary>
 ''' The menu items share the horizontal and vertical line code with the toolbar buttons.
 ''' </summary>
 Private Sub HorizontalLineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontalLineToolStripMenuItem.Click
   HorizontalLine_Click(sender, e)

 End Sub

 Private Sub VerticalLineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalLineToolStripMenuItem.Click
   VerticalLine_Click(sender, e)

 End Sub

 ''' <summary>
 ''' Every extended chart type handler follows the same steps. It clears all chart type checks,
 ''' checks its own two items, sets ChartTypeDisplayMethod to 2, removes the series named by the
 ''' symbol plus a trailing space, calls ChangeChartType with its code, and records the same code in
 ''' Module1.CurrentChartType.
 ''' </summary>
 Private Sub CandleVolumeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CandleVolumeToolStripMenuItem.Click
   My.Application.DoEvents()
   ' The reset comes before the new checks are set, so only the chosen type stays checked in both
   ' menus.
   ResetChartTypeCheckedStatus()
   CandleVolumeToolStripMenuItem.Checked = True
   mnuCandleVolume.Checked = True
   Module1.ChartTypeDisplayMethod = 2
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   With TmpChild
     ' The old series is removed before ChangeChartType builds the new view.
     .VelriVia.RemoveSeries(TmpChild.sSymbol & " ")
     ' Code 7 goes with candle volume. CurrentChartType must hold the same number passed to
     ' ChangeChartType.
     .ChangeChartType(7)
     Module1.CurrentChartType = 7
   End With

 End Sub

 ''' <summary>
 ''' This follows the same steps as candle volume, with code 5.
 ''' </summary>
 Private Sub EquivolumeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EquivolumeToolStripMenuItem.Click
   My.Application.DoEvents()
   ResetChartTypeCheckedStatus()
   EquivolumeToolStripMenuItem.Checked = True
   mnuEquivolume.Checked = True
   Module1.ChartTypeDisplayMethod = 2
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   With TmpChild
     .VelriVia.RemoveSeries(TmpChild.sSymbol & " ")
     .ChangeChartType(5)
     Module1.CurrentChartType = 5
   End With

 End Sub

 ''' <summary>
 ''' This follows the same steps, with code 6.
 ''' </summary>
 Private Sub EquivolumeShadowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EquivolumeShadowToolStripMenuItem.Click
   My.Application.DoEvents()
   ResetChartTypeCheckedStatus()
   EquivolumeShadowToolStripMenuItem.Checked = True
   mnuEquivolumeShadow.Checked = True
   Module1.ChartTypeDisplayMethod = 2
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   With TmpChild
     .VelriVia.RemoveSeries(TmpChild.sSymbol & " ")
     .ChangeChartType(6)
     Module1.CurrentChartType = 6
   End With

 End Sub

 ''' <summary>
 ''' This follows the same steps, with code 3.
 ''' </summary>
 Private Sub KagiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KagiToolStripMenuItem.Click
   My.Application.DoEvents()
   ResetChartTypeCheckedStatus()
   KagiToolStripMenuItem.Checked = True
   mnuKagi.Checked = True
   Module1.ChartTypeDisplayMethod = 2
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   With TmpChild
     .VelriVia.RemoveSeries(TmpChild.sSymbol & " ")
     .ChangeChartType(3)
     Module1.CurrentChartType = 3
   End With

 End Sub

 ''' <summary>
 ''' This follows the same steps, with code 1.
 ''' </summary>
 Private Sub PointFigureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PointFigureToolStripMenuItem.Click
   My.Application.DoEvents()
   ResetChartTypeCheckedStatus()
   PointFigureToolStripMenuItem.Checked = True
   mnuPointAndFigure.Checked = True
   Module1.ChartTypeDisplayMethod = 2
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   With TmpChild
     .VelriVia.RemoveSeries(TmpChild.sSymbol & " ")
     .ChangeChartType(1)
     Module1.CurrentChartType = 1
   End With

 End Sub

 ''' <summary>
 ''' This follows the same steps, with code 2.
 ''' </summary>
 Private Sub RenkoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenkoToolStripMenuItem.Click
   My.Application.DoEvents()
   ResetChartTypeCheckedStatus()
   RenkoToolStripMenuItem.Checked = True
   mnuRenko.Checked = True
   Module1.ChartTypeDisplayMethod = 2
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   With TmpChild
     .VelriVia.RemoveSeries(TmpChild.sSymbol & " ")
     .ChangeChartType(2)
     Module1.CurrentChartType = 2
   End With

 End Sub

 ''' <summary>
 ''' This follows the same steps, with code 4.
 ''' </summary>
 Private Sub ThreeLineBreakToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThreeLineBreakToolStripMenuItem.Click
   My.Application.DoEvents()
   ResetChartTypeCheckedStatus()
   ThreeLineBreakToolStripMenuItem.Checked = True
   mnuThreeLineBreak.Checked = True
   Module1.ChartTypeDisplayMethod = 2
   Dim TmpChild As frmShowChart = Me.ActiveMdiChild
   With TmpChild
     .VelriVia.RemoveSeries(TmpChild.sSymbol & " ")
     .ChangeChartType(4)
     Module1.CurrentChartType = 4
   End With

 End Sub

 ''' <summary>
 ''' All eleven ToolStrip items and all eleven mnu items are cleared, but only the four bar commands
 ''' for Candle, BarOHLC, BarHLC and Line. The caller checks the chosen items afterwards.
 ''' </summary>
 Public Sub ResetChartTypeCheckedStatus()
   CType(BarManager1.Commands("ViewChartType.Candle"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
   CType(BarManager1.Commands("ViewChartType.BarOHLC"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
   CType(BarManager1.Commands("ViewChartType.BarHLC"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
   CType(BarManager1.Commands("ViewChartType.Line"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
   CandleToolStripMenuItem.Checked = False
   BarOHLCToolStripMenuItem.Checked = False
   BarHLCToolStripMenuItem.Checked = False
   LineToolStripMenuItem.Checked = False
   CandleVolumeToolStripMenuItem.Checked = False
   EquivolumeToolStripMenuItem.Checked = False
   EquivolumeShadowToolStripMenuItem.Checked = False
   KagiToolStripMenuItem.Checked = False
   PointFigureToolStripMenuItem.Checked = False
   RenkoToolStripMenuItem.Checked = False
   ThreeLineBreakToolStripMenuItem.Checked = False
   mnuCandle.Checked = False
   mnuBarOHLC.Checked = False
   mnuBarHLC.Checked = False
   mnuLine.Checked = False
   mnuCandleVolume.Checked = False
   mnuEquivolume.Checked = False
   mnuEquivolumeShadow.Checked = False
   mnuKagi.Checked = False
   mnuPointAndFigure.Checked = False
   mnuRenko.Checked = False
   mnuThreeLineBreak.Checked = False
   My.Application.DoEvents()

 End Sub

 ''' <summary>
 ''' These forwarders send the second menu's extended chart types to the ToolStrip handlers above,
 ''' so both menus run the same checks and chart change.
 ''' </summary>
 Private Sub mnuCandleVolume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCandleVolume.Click
   CandleVolumeToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuEquivolume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEquivolume.Click
   EquivolumeToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuEquivolumeShadow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEquivolumeShadow.Click
   EquivolumeShadowToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuKagi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKagi.Click
   KagiToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuPointAndFigure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPointAndFigure.Click
   PointFigureToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuRenko_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRenko.Click
   RenkoToolStripMenuItem_Click(sender, e)

 End Sub

 Private Sub mnuThreeLineBreak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThreeLineBreak.Click
   ThreeLineBreakToolStripMenuItem_Click(sender, e)

 End Sub

 ''' <summary>
 ''' The five periodicities are cleared in all three places: ToolStrip items, mnu items and bar
 ''' commands. The caller then checks only the chosen one.
 ''' </summary>
 Public Sub ResetPeriodicityCheckedStatus()
   DailyToolStripMenuItem.Checked = False
   WeeklyToolStripMenuItem.Checked = False
   MonthlyToolStripMenuItem.Checked = False
   QuarterlyToolStripMenuItem.Checked = False
   YearlyToolStripMenuItem.Checked = False
   mnuDaily.Checked = False
   mnuWeekly.Checked = False
   mnuMonthly.Checked = False
   mnuQuarterly.Checked = False
   mnuYearly.Checked = False
   CType(BarManager1.Commands("ViewPeriodicity.Daily"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
   CType(BarManager1.Commands("ViewPeriodicity.Weekly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
   CType(BarManager1.Commands("ViewPeriodicity.Monthly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
   CType(BarManager1.Commands("ViewPeriodicity.Quarterly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
   CType(BarManager1.Commands("ViewPeriodicity.Yearly"), ActiproSoftware.UIStudio.Bar.BarButtonCommand).Checked = False
   My.Application.DoEvents()

 End Sub

 Private Sub PopulateIndicatorDropDown()

 End Sub


End Class
