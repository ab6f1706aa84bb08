' A plain stand-in for the StockChartX ActiveX chart (a commercial renderer that cannot be had here):
' its plain painting (panels stacked, price as candles, bars or a line, volume bars, other series as
' lines, the drawn objects), pixel positions, and the mouse: placing user drawings, right clicks.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Globalization
Imports System.Windows.Forms
Imports STOCKCHARTXLib

Namespace AxSTOCKCHARTXLib

    Partial Public Class AxStockChartX

        Private Const AxisWidth As Integer = 60
        Private Const AxisHeight As Integer = 18
        Private m_Placing As DrawnObject           ' a user drawing waiting for the mouse
        Private m_PlacingStarted As Boolean
        Private m_Typing As DrawnObject            ' a user text taking the keys
        Private m_Mouse As New Point(-1, -1)

#Region "Geometry"
        Private Function PlotArea() As Rectangle
            Dim c As Rectangle = ClientRectangle
            Return New Rectangle(c.Left + If(ScaleAlignment = 1, AxisWidth, 0), c.Top, Math.Max(1, c.Width - AxisWidth), Math.Max(1, c.Height - AxisHeight))
        End Function

        ''' <summary>Panel 0 takes three shares of the height, every other panel one.</summary>
        Private Function PanelRect(ByVal panel As Integer) As Rectangle
            Dim area As Rectangle = PlotArea()
            Dim share As Double = area.Height / (m_Panels.Count + 2)
            Dim top As Double = If(panel = 0, 0, (panel + 2) * share)
            Return New Rectangle(area.Left, area.Top + CInt(top), area.Width, CInt(If(panel = 0, 3 * share, share)))
        End Function

        Private Function PanelAt(ByVal y As Integer) As Integer
            For p As Integer = 0 To m_Panels.Count - 1
                Dim r As Rectangle = PanelRect(p)
                If y >= r.Top AndAlso y < r.Bottom Then Return p
            Next
            Return -1
        End Function

        Private Function SlotWidth() As Double
            Return PlotArea().Width / Math.Max(1, VisibleRecordCount)
        End Function

        Private Function RecordX(ByVal record As Double) As Single
            Return CSng(PlotArea().Left + (record - m_First - 0.5) * SlotWidth())
        End Function

        Private Function RecordAt(ByVal x As Integer) As Integer
            Return m_First + 1 + CInt(Math.Floor((x - PlotArea().Left) / SlotWidth()))
        End Function

        ''' <summary>A panel's value range and rectangle.</summary>
        Private Structure YScale
            Public Min, Max As Double
            Public Log As Boolean
            Public Rect As Rectangle
        End Structure

        Private m_Scales As YScale()               ' the panels' scales while a paint or a hit test runs

        ''' <summary>The panel's scale: fixed by SetYScale, else the visible values of its shown series.</summary>
        Private Function ScaleOf(ByVal panel As Integer) As YScale
            If m_Scales IsNot Nothing Then Return m_Scales(panel)
            Dim st As PanelState = m_Panels(panel)
            Dim min, max As Double
            If st.Manual Then
                min = Math.Min(st.Min, st.Max)
                max = Math.Max(st.Min, st.Max)
            Else
                min = Double.NaN
                max = Double.NaN
                For Each s As Series In m_Series
                    If s.Panel <> panel OrElse Not s.Visible Then Continue For
                    For r As Integer = m_First + 1 To m_Last
                        Dim v As Double = ValueAt(s, r)
                        If Double.IsNaN(v) Then Continue For
                        If Double.IsNaN(min) OrElse v < min Then min = v
                        If Double.IsNaN(max) OrElse v > max Then max = v
                    Next
                Next
                If Double.IsNaN(min) Then
                    min = 0
                    max = 1
                End If
                Dim pad As Double = (max - min) * 0.05
                min -= pad
                max += pad
            End If
            If max - min < 0.000001 Then
                max += 1
                min -= 1
            End If
            Return New YScale With {.Min = min, .Max = max, .Rect = PanelRect(panel),
                                    .Log = panel = 0 AndAlso ScaleType = ScaleType.scSemiLog AndAlso min > 0}
        End Function

        ''' <summary>Fixes the panels' scales (Nothing lets them follow the state again).</summary>
        Private Sub HoldScales(ByVal hold As Boolean)
            m_Scales = Nothing
            If hold Then m_Scales = Enumerable.Range(0, m_Panels.Count).Select(Function(p) ScaleOf(p)).ToArray()
        End Sub

        Private Function ValueY(ByVal panel As Integer, ByVal value As Double) As Single
            Dim sc As YScale = ScaleOf(panel)
            Dim f As Double
            If sc.Log Then
                f = If(value > 0, (Math.Log(value) - Math.Log(sc.Min)) / (Math.Log(sc.Max) - Math.Log(sc.Min)), 0)
            Else
                f = (value - sc.Min) / (sc.Max - sc.Min)
            End If
            Return CSng(Math.Max(-1000000.0, Math.Min(1000000.0, sc.Rect.Bottom - f * sc.Rect.Height)))
        End Function

        Private Function YValue(ByVal panel As Integer, ByVal y As Integer) As Double
            Dim sc As YScale = ScaleOf(panel)
            Dim f As Double = (sc.Rect.Bottom - y) / Math.Max(1, sc.Rect.Height)
            Return If(sc.Log, Math.Exp(Math.Log(sc.Min) + f * (Math.Log(sc.Max) - Math.Log(sc.Min))), sc.Min + f * (sc.Max - sc.Min))
        End Function

        Public Function GetXPixel(ByVal record As Integer) As Single
            Return RecordX(record)
        End Function

        Public Function GetYPixel(ByVal panel As Integer, ByVal value As Double) As Single
            Return If(ValidPanel(panel), ValueY(panel, value), 0)
        End Function
#End Region

#Region "Painting"
        Private Shared Function MakePen(ByVal ole As Integer, ByVal weight As Integer, ByVal style As Integer) As Pen
            Dim p As New Pen(ColorTranslator.FromOle(ole), Math.Max(1, weight))
            Select Case style
                Case 1 : p.DashStyle = DashStyle.Dash
                Case 2 : p.DashStyle = DashStyle.Dot
                Case 3 : p.DashStyle = DashStyle.DashDot
                Case 4 : p.DashStyle = DashStyle.DashDotDot
            End Select
            Return p
        End Function

        Private Function PriceSibling(ByVal s As Series, ByVal field As String) As Series
            Dim cut As Integer = s.Name.LastIndexOf("."c)
            If cut < 0 Then Return Nothing
            Dim sibling As Series = FindSeries(s.Name.Substring(0, cut) & field)
            Return If(sibling IsNot Nothing AndAlso sibling.Panel = s.Panel, sibling, Nothing)
        End Function

        ''' <summary>True for sym.open/.high/.low when sym.close and the other fields are there: they are drawn with the close.</summary>
        Private Function IsPriceGroup(ByVal s As Series) As Boolean
            Dim close As Series = If(s.Name.EndsWith(".close", StringComparison.OrdinalIgnoreCase), s, PriceSibling(s, ".close"))
            Return close IsNot Nothing AndAlso PriceSibling(close, ".open") IsNot Nothing AndAlso PriceSibling(close, ".high") IsNot Nothing AndAlso PriceSibling(close, ".low") IsNot Nothing
        End Function

        ''' <summary>What the chart shows of its colours, grids and scale side, as last painted.</summary>
        Private m_Look As String
        Private Function Look() As String
            Return String.Join(",", UpColor.ToArgb, DownColor.ToArgb, ChartForeColor.ToArgb, ChartBackColor.ToArgb, BackGradientTop.ToArgb,
                               BackGradientBottom.ToArgb, Gridcolor.ToArgb, HorizontalSeparatorColor.ToArgb, XGrid, YGrid, ScaleAlignment,
                               String.Join(";", m_Series.Select(Function(s) s.Color & " " & s.Weight)))
        End Function

        ''' <summary>
        ''' When the program is idle, a chart whose colours, grids or scale side were changed (by a
        ''' colour dialog, say) draws itself again, as the control does without an Update.
        ''' </summary>
        Private Sub RepaintChangedLook(ByVal sender As Object, ByVal e As EventArgs)
            If IsDisposed Then
                RemoveHandler Application.Idle, AddressOf RepaintChangedLook
            ElseIf m_Look IsNot Nothing AndAlso m_Look <> Look() Then
                Invalidate()
            End If
        End Sub

        ''' <summary>
        ''' The chart is drawn here with GDI+ by the control itself. In the real AxStockChartX,
        ''' which is an AxHost wrapper, the hosted ActiveX control does its own drawing in its own
        ''' window.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            m_Look = Look()
            Dim g As Graphics = e.Graphics
            g.Clear(ChartBackColor)
            Dim area As Rectangle = PlotArea()
            If area.Width < 2 OrElse area.Height < 2 Then Exit Sub
            HoldScales(True)
            Try
                Dim ci As CultureInfo = CultureInfo.InvariantCulture
                Using fore As New SolidBrush(ChartForeColor), forePen As New Pen(ChartForeColor), grid As New Pen(Gridcolor), separator As New Pen(HorizontalSeparatorColor)
                    ' The X labels, one every 80 pixels or so, with their grid lines.
                    Dim stepRecords As Integer = Math.Max(1, CInt(Math.Ceiling(80 / SlotWidth())))
                    For r As Integer = m_First + 1 To m_Last Step stepRecords
                        Dim x As Single = RecordX(r)
                        If XGrid Then g.DrawLine(grid, x, area.Top, x, area.Bottom)
                        Dim label As String = If(ShowRecordsForXLabels, r.ToString(ci), FromJulianDate(m_Dates(r - 1)).ToString("dd-MMM-yy", ci))
                        g.DrawString(label, Font, fore, Math.Max(area.Left, x - 20), area.Bottom + 2)
                    Next
                    For p As Integer = 0 To m_Panels.Count - 1
                        Dim panel As Integer = p
                        Dim rect As Rectangle = PanelRect(panel)
                        If rect.Height < 2 Then Continue For
                        Using back As New LinearGradientBrush(rect, BackGradientTop, BackGradientBottom, LinearGradientMode.Vertical)
                            g.FillRectangle(back, rect)
                        End Using
                        ' Five levels with grid lines, labelled but for the lowest (it would meet the next panel's top).
                        For i As Integer = 0 To 4
                            Dim y As Single = rect.Bottom - i * rect.Height / 4.0F
                            If YGrid Then g.DrawLine(grid, rect.Left, y, rect.Right, y)
                            If i > 0 Then g.DrawString(YValue(panel, CInt(y)).ToString("G6", ci), Font, fore, If(ScaleAlignment = 1, 2, rect.Right + 2), Math.Max(rect.Top, y - Font.Height \ 2))
                        Next
                        If panel > 0 Then g.DrawLine(separator, rect.Left, rect.Top, rect.Right, rect.Top)
                        g.SetClip(rect)
                        For Each o As DrawnObject In m_Objects.Where(Function(x) x.Panel = panel AndAlso x.ZOrder <= 0 AndAlso x.Kind <> Kind.StaticText)
                            PaintObject(g, o)
                        Next
                        For Each s As Series In m_Series.Where(Function(x) x.Panel = panel AndAlso x.Visible)
                            PaintSeries(g, s, rect)
                        Next
                        For Each o As DrawnObject In m_Objects.Where(Function(x) x.Panel = panel AndAlso x.ZOrder > 0 AndAlso x.Kind <> Kind.StaticText).OrderBy(Function(x) x.ZOrder)
                            PaintObject(g, o)
                        Next
                        If m_PlacingStarted AndAlso m_Placing.Panel = panel Then PaintObject(g, m_Placing)
                        If DisplayTitles Then
                            Dim tx As Single = rect.Left + 4
                            For Each s As Series In m_Series.Where(Function(x) x.Panel = panel AndAlso x.Visible AndAlso (Not IsPriceGroup(x) OrElse x.Name.EndsWith(".close", StringComparison.OrdinalIgnoreCase)))
                                Dim title As String = If(IsPriceGroup(s), s.Name.Substring(0, s.Name.Length - 6), s.Name)
                                Using b As New SolidBrush(ColorTranslator.FromOle(s.Color))
                                    g.DrawString(title, Font, b, tx, rect.Top + 2)
                                End Using
                                tx += g.MeasureString(title, Font).Width + 8
                            Next
                        End If
                        g.ResetClip()
                    Next
                    For Each o As DrawnObject In m_Objects.Where(Function(x) x.Kind = Kind.StaticText)
                        PaintObject(g, o)
                    Next
                    g.DrawRectangle(forePen, area)
                    If CrossHairs AndAlso area.Contains(m_Mouse) Then
                        Using cross As New Pen(ChartForeColor) With {.DashStyle = DashStyle.Dot}
                            g.DrawLine(cross, area.Left, m_Mouse.Y, area.Right, m_Mouse.Y)
                            g.DrawLine(cross, m_Mouse.X, area.Top, m_Mouse.X, area.Bottom)
                        End Using
                    End If
                End Using
            Finally
                HoldScales(False)
            End Try
            MyBase.OnPaint(e)
        End Sub

        Private Sub PaintSeries(ByVal g As Graphics, ByVal s As Series, ByVal rect As Rectangle)
            Dim slot As Double = SlotWidth()
            Dim half As Single = CSng(Math.Max(1, slot * 0.3))
            If IsPriceGroup(s) Then
                If Not s.Name.EndsWith(".close", StringComparison.OrdinalIgnoreCase) OrElse ChartType = 502 Then Exit Sub
                Dim o As Series = PriceSibling(s, ".open"), h As Series = PriceSibling(s, ".high"), l As Series = PriceSibling(s, ".low")
                Using wick As New Pen(ColorTranslator.FromOle(s.Color))
                    For r As Integer = m_First + 1 To m_Last
                        Dim c As Double = ValueAt(s, r), op As Double = ValueAt(o, r)
                        If Double.IsNaN(c) OrElse Double.IsNaN(op) Then Continue For
                        Dim x As Single = RecordX(r)
                        Dim yh As Single = ValueY(s.Panel, If(Double.IsNaN(ValueAt(h, r)), Math.Max(c, op), ValueAt(h, r)))
                        Dim yl As Single = ValueY(s.Panel, If(Double.IsNaN(ValueAt(l, r)), Math.Min(c, op), ValueAt(l, r)))
                        Dim yo As Single = ValueY(s.Panel, op), yc As Single = ValueY(s.Panel, c)
                        Dim ole As Integer
                        Dim colour As Color = If(s.BarColors.TryGetValue(r, ole), ColorTranslator.FromOle(ole), If(c >= op, UpColor, DownColor))
                        If ChartType = 500 OrElse ChartType = 506 Then
                            Using bar As New Pen(colour, Math.Max(1, s.Weight))
                                g.DrawLine(bar, x, yh, x, yl)
                                If ChartType = 500 Then g.DrawLine(bar, x - half, yo, x, yo)
                                g.DrawLine(bar, x, yc, x + half, yc)
                            End Using
                        Else
                            g.DrawLine(wick, x, yh, x, yl)
                            Dim body As New RectangleF(x - half, Math.Min(yo, yc), 2 * half, Math.Max(1, Math.Abs(yo - yc)))
                            Using b As New SolidBrush(colour)
                                g.FillRectangle(b, body)
                            End Using
                            g.DrawRectangle(wick, body.X, body.Y, body.Width, body.Height)
                        End If
                    Next
                End Using
            ElseIf s.Name.EndsWith(".volume", StringComparison.OrdinalIgnoreCase) Then
                Dim baseY As Single = Math.Min(rect.Bottom, ValueY(s.Panel, 0))
                Using b As New SolidBrush(ColorTranslator.FromOle(s.Color))
                    For r As Integer = m_First + 1 To m_Last
                        Dim v As Double = ValueAt(s, r)
                        If Double.IsNaN(v) Then Continue For
                        Dim y As Single = ValueY(s.Panel, v)
                        g.FillRectangle(b, RecordX(r) - half, Math.Min(y, baseY), 2 * half, Math.Max(1, Math.Abs(baseY - y)))
                    Next
                End Using
            Else
                Using pen As Pen = MakePen(s.Color, s.Weight, s.Style)
                    Dim points As New List(Of PointF)
                    For r As Integer = m_First + 1 To m_Last + 1
                        Dim v As Double = ValueAt(s, r)
                        If r <= m_Last AndAlso Not Double.IsNaN(v) Then
                            points.Add(New PointF(RecordX(r), ValueY(s.Panel, v)))
                        Else
                            If points.Count > 1 Then g.DrawLines(pen, points.ToArray())
                            points.Clear()
                        End If
                    Next
                End Using
            End If
        End Sub

        Private Sub PaintObject(ByVal g As Graphics, ByVal o As DrawnObject)
            Dim colour As Color = ColorTranslator.FromOle(o.Color)
            If o.Kind = Kind.StaticText Then
                Using b As New SolidBrush(colour)
                    g.DrawString(o.Text, Font, b, o.X, o.Y)
                End Using
                Exit Sub
            End If
            If Not ValidPanel(o.Panel) Then Exit Sub
            Dim x1 As Single = RecordX(o.Rec1), y1 As Single = ValueY(o.Panel, o.Val1)
            Dim x2 As Single = RecordX(o.Rec2), y2 As Single = ValueY(o.Panel, o.Val2)
            Using pen As Pen = MakePen(o.Color, o.Weight, o.Style), b As New SolidBrush(colour)
                Select Case o.Kind
                    Case Kind.Line
                        Dim area As Rectangle = PlotArea()
                        If ClipX(x1, y1, x2, y2, area.Left - 2, area.Right + 2) Then g.DrawLine(pen, x1, y1, x2, y2)
                    Case Kind.Study
                        Dim box As New RectangleF(Math.Min(x1, x2), Math.Min(y1, y2), Math.Abs(x2 - x1), Math.Abs(y2 - y1))
                        Select Case CType(o.SubType, StudyType)
                            Case StudyType.scRectangle
                                If o.Filled Then g.FillRectangle(b, box)
                                g.DrawRectangle(pen, box.X, box.Y, box.Width, box.Height)
                            Case StudyType.scEllipse : g.DrawEllipse(pen, box)
                            Case StudyType.StudyType_DOWNARROW : PaintSymbol(g, b, SymbolType.SymbolType_DOWNARROW, x1, y1)
                            Case StudyType.scFibonacciRet
                                For Each level As Double In {0, 0.382, 0.5, 0.618, 1}
                                    Dim y As Single = ValueY(o.Panel, o.Val2 + (o.Val1 - o.Val2) * level)
                                    g.DrawLine(pen, box.Left, y, box.Right, y)
                                Next
                            Case Else : g.DrawLine(pen, x1, y1, x2, y2)
                        End Select
                    Case Kind.Symbol
                        PaintSymbol(g, b, CType(o.SubType, SymbolType), x1, y1)
                        g.DrawString(o.Text, Font, b, x1 + 6, y1 - 6)
                    Case Kind.Text
                        Using f As New Font(TextAreaFontName, Math.Max(6, TextAreaFontSize / 10.0F))
                            g.DrawString(o.Text & If(o Is m_Typing, "_", ""), f, b, x1, y1)
                        End Using
                End Select
            End Using
        End Sub

        Private Shared Sub PaintSymbol(ByVal g As Graphics, ByVal b As Brush, ByVal type As SymbolType, ByVal x As Single, ByVal y As Single)
            Select Case type
                Case SymbolType.soBuySymbolObject
                    g.FillPolygon(b, {New PointF(x, y - 6), New PointF(x - 5, y + 4), New PointF(x + 5, y + 4)})
                Case SymbolType.scSellSignal, SymbolType.SymbolType_DOWNARROW
                    g.FillPolygon(b, {New PointF(x, y + 6), New PointF(x - 5, y - 4), New PointF(x + 5, y - 4)})
                Case SymbolType.SymbolType_SQUARE
                    g.FillRectangle(b, x - 4, y - 4, 8, 8)
                Case Else
                    g.FillPolygon(b, {New PointF(x, y - 5), New PointF(x + 5, y), New PointF(x, y + 5), New PointF(x - 5, y)})
            End Select
        End Sub

        ''' <summary>Cuts the segment to left..right in x; False when nothing of it is left.</summary>
        Private Shared Function ClipX(ByRef x1 As Single, ByRef y1 As Single, ByRef x2 As Single, ByRef y2 As Single, ByVal left As Single, ByVal right As Single) As Boolean
            If x1 > x2 Then
                Dim tx As Single = x1, ty As Single = y1
                x1 = x2 : y1 = y2 : x2 = tx : y2 = ty
            End If
            If x2 < left OrElse x1 > right Then Return False
            If x2 > x1 Then
                Dim slope As Double = (y2 - y1) / (x2 - x1)
                If x1 < left Then
                    y1 = CSng(y1 + slope * (left - x1))
                    x1 = left
                End If
                If x2 > right Then
                    y2 = CSng(y2 - slope * (x2 - right))
                    x2 = right
                End If
            End If
            Return True
        End Function
#End Region

#Region "Mouse and keys"
        Private Sub BeginPlacing(ByVal o As DrawnObject)
            FinishTyping()
            o.Color = ColorTranslator.ToOle(If(o.Kind = Kind.Line OrElse o.Kind = Kind.Study, LineColor, ChartForeColor))
            m_Placing = o
            m_PlacingStarted = False
            Cursor = Cursors.Cross
        End Sub

        Private Function ItemArgs(ByVal name As String, ByVal type As Integer, ByVal pt As Point) As ChartItemEventArgs
            Return New ChartItemEventArgs(name, type, RecordAt(pt.X), pt.X, pt.Y)
        End Function

        ''' <summary>Ends the text the user is typing, if any.</summary>
        Private Sub FinishTyping()
            If m_Typing Is Nothing Then Exit Sub
            Dim o As DrawnObject = m_Typing
            m_Typing = Nothing
            Invalidate()
            RaiseEvent UserDrawingComplete(Me, New ChartItemEventArgs(o.Key, o.ObjectType, o.Rec1, RecordX(o.Rec1), ValueY(o.Panel, o.Val1)))
        End Sub

        ''' <summary>The selectable drawn object or shown series at the point, topmost object first.</summary>
        Private Function HitTest(ByVal pt As Point, ByRef name As String, ByRef type As Integer) As Boolean
            For Each o As DrawnObject In m_Objects.OrderByDescending(Function(x) x.ZOrder)
                If Not o.Selectable OrElse (o.Kind <> Kind.StaticText AndAlso Not ValidPanel(o.Panel)) Then Continue For
                Dim hit As Boolean
                If o.Kind = Kind.StaticText Then
                    hit = New Rectangle(o.X, o.Y, 200, Font.Height).Contains(pt)
                Else
                    Dim x1 As Single = RecordX(o.Rec1), y1 As Single = ValueY(o.Panel, o.Val1)
                    Dim x2 As Single = RecordX(o.Rec2), y2 As Single = ValueY(o.Panel, o.Val2)
                    Select Case o.Kind
                        Case Kind.Line : hit = SegmentDistance(pt, x1, y1, x2, y2) <= 4
                        Case Kind.Study : hit = RectangleF.FromLTRB(Math.Min(x1, x2) - 4, Math.Min(y1, y2) - 4, Math.Max(x1, x2) + 4, Math.Max(y1, y2) + 4).Contains(pt)
                        Case Else : hit = New RectangleF(x1 - 6, y1 - 6, If(o.Kind = Kind.Text, 120, 12), 18).Contains(pt)
                    End Select
                End If
                If hit Then
                    name = o.Key
                    type = o.ObjectType
                    Return True
                End If
            Next
            Dim panel As Integer = PanelAt(pt.Y)
            If panel < 0 Then Return False
            Dim r As Integer = RecordAt(pt.X)
            For Each s As Series In m_Series.Where(Function(x) x.Panel = panel AndAlso x.Visible AndAlso x.Selectable)
                Dim v As Double = ValueAt(s, r)
                If Double.IsNaN(v) Then Continue For
                Dim y As Single = ValueY(panel, v)
                Dim hit As Boolean
                If IsPriceGroup(s) Then
                    Dim h As Single = ValueY(panel, ValueAt(PriceSibling(s, ".high"), r)), l As Single = ValueY(panel, ValueAt(PriceSibling(s, ".low"), r))
                    hit = pt.Y >= Math.Min(h, l) - 3 AndAlso pt.Y <= Math.Max(h, l) + 3
                ElseIf s.Name.EndsWith(".volume", StringComparison.OrdinalIgnoreCase) Then
                    hit = pt.Y >= y - 3
                Else
                    hit = Math.Abs(pt.Y - y) <= 4
                End If
                If hit Then
                    name = If(IsPriceGroup(s), PriceSibling(s, ".close")?.Name, s.Name)
                    If name Is Nothing Then name = s.Name
                    type = TypeSeries
                    Return True
                End If
            Next
            Return False
        End Function

        Private Shared Function SegmentDistance(ByVal pt As Point, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single) As Double
            Dim dx As Double = x2 - x1, dy As Double = y2 - y1
            Dim t As Double = If(dx = 0 AndAlso dy = 0, 0, ((pt.X - x1) * dx + (pt.Y - y1) * dy) / (dx * dx + dy * dy))
            t = Math.Max(0, Math.Min(1, t))
            Return Math.Sqrt((pt.X - x1 - t * dx) ^ 2 + (pt.Y - y1 - t * dy) ^ 2)
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Focus()
            FinishTyping()
            If m_Placing IsNot Nothing Then
                Dim panel As Integer = PanelAt(e.Y)
                If e.Button <> MouseButtons.Left Then
                    m_Placing = Nothing
                    m_PlacingStarted = False
                    Cursor = Cursors.Default
                ElseIf panel >= 0 Then
                    With m_Placing
                        .Panel = panel
                        .Rec1 = RecordAt(e.X)
                        .Rec2 = .Rec1
                        .Val1 = YValue(panel, e.Y)
                        .Val2 = .Val1
                    End With
                    m_PlacingStarted = True
                End If
            ElseIf e.Button = MouseButtons.Right Then
                Dim name As String = Nothing, type As Integer
                HoldScales(True)
                Dim hit As Boolean = HitTest(e.Location, name, type)
                HoldScales(False)
                If hit Then RaiseEvent ItemRightClick(Me, ItemArgs(name, type, e.Location))
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            m_Mouse = e.Location
            If m_PlacingStarted AndAlso (m_Placing.Kind = Kind.Line OrElse m_Placing.Kind = Kind.Study) Then
                m_Placing.Rec2 = RecordAt(e.X)
                m_Placing.Val2 = YValue(m_Placing.Panel, e.Y)
            End If
            If m_PlacingStarted OrElse CrossHairs Then Invalidate()
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If m_PlacingStarted AndAlso e.Button = MouseButtons.Left Then
                Dim o As DrawnObject = m_Placing
                m_Placing = Nothing
                m_PlacingStarted = False
                Cursor = Cursors.Default
                AddObject(o)
                If o.Kind = Kind.Text Then
                    m_Typing = o                   ' the text ends with Enter, Escape or a click
                Else
                    RaiseEvent UserDrawingComplete(Me, ItemArgs(o.Key, o.ObjectType, e.Location))
                End If
            End If
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Return m_Typing IsNot Nothing OrElse MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If m_Typing IsNot Nothing Then
                Select Case e.KeyChar
                    Case ControlChars.Cr, ChrW(27)
                        FinishTyping()
                    Case ControlChars.Back
                        If m_Typing.Text.Length > 0 Then m_Typing.Text = m_Typing.Text.Substring(0, m_Typing.Text.Length - 1)
                    Case Else
                        If Not Char.IsControl(e.KeyChar) Then m_Typing.Text &= e.KeyChar
                End Select
                e.Handled = True
                Invalidate()
            End If
            MyBase.OnKeyPress(e)
        End Sub
#End Region

    End Class

End Namespace
