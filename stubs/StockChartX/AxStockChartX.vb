' A plain stand-in for the StockChartX ActiveX chart (a commercial renderer that cannot be had here).
' It keeps what the program puts in (series, records and dates, panels, scales, the visible window,
' colours, drawn objects) and answers the program's reads from that state; it computes no indicator.
' Painting and the mouse are in AxStockChartX.Paint.vb.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Windows.Forms
Imports STOCKCHARTXLib

Namespace AxSTOCKCHARTXLib

    ''' <summary>One price style offered by EnumPriceStyles; Style is the program's own code (0 = standard).</summary>
    Public Class EnumPriceStyleEventArgs
        Inherits EventArgs
        Public ReadOnly Name As String
        Public ReadOnly Style As Integer
        Public Sub New(ByVal name As String, ByVal style As Integer)
            Me.Name = name
            Me.Style = style
        End Sub
    End Class

    ''' <summary>A series or drawn object under the mouse: its name, object type, record and pixel position.</summary>
    Public Class ChartItemEventArgs
        Inherits EventArgs
        Public ReadOnly Name As String
        Public ReadOnly ObjectType As Integer
        Public ReadOnly Record As Integer
        Public ReadOnly X As Single
        Public ReadOnly Y As Single
        Public Sub New(ByVal name As String, ByVal objectType As Integer, ByVal record As Integer, ByVal x As Single, ByVal y As Single)
            Me.Name = name
            Me.ObjectType = objectType
            Me.Record = record
            Me.X = x
            Me.Y = y
        End Sub
    End Class

    ''' <summary>
    ''' The indexed value of a member the program both assigns as X(a[, b]) = v and calls as set_X(a[, b], v):
    ''' VB allows no property X beside a method set_X, so X is a function returning this indexer.
    ''' </summary>
    Public NotInheritable Class ChartIndexer
        Private ReadOnly m_Get As Func(Of Object, Object, Object)
        Private ReadOnly m_Set As Action(Of Object, Object, Object)
        Friend Sub New(ByVal getter As Func(Of Object, Object, Object), ByVal setter As Action(Of Object, Object, Object))
            m_Get = getter
            m_Set = setter
        End Sub
        Default Public Property Item(ByVal index As Object) As Object
            Get
                Return m_Get(index, Nothing)
            End Get
            Set(ByVal value As Object)
                m_Set(index, Nothing, value)
            End Set
        End Property
        Default Public Property Item(ByVal index1 As Object, ByVal index2 As Object) As Object
            Get
                Return m_Get(index1, index2)
            End Get
            Set(ByVal value As Object)
                m_Set(index1, index2, value)
            End Set
        End Property
    End Class

    Partial Public Class AxStockChartX
        Inherits Control
        Implements ISupportInitialize

        Private Const JulianOffset As Double = 2415018.5   ' Julian day of the OLE date 0 (30 Dec 1899)
        Private Const TypeSeries As Integer = 497
        Private Const TypeText As Integer = 504
        Private Const TypeLine As Integer = 604
        Private Const TypeStudy As Integer = 605

        Private Enum Kind
            Line
            Study
            Symbol
            Text
            StaticText
        End Enum

        Private Class Series
            Public Name As String
            Public Panel As Integer
            Public ReadOnly Values As New List(Of Double)   ' Values(r - 1) is record r; NaN is no value
            Public Color As Integer
            Public Weight As Integer = 1
            Public Style As Integer
            Public Visible As Boolean = True
            Public Selectable As Boolean = True
            Public Owner As String = ""                     ' the indicator a companion series belongs to
            Public ReadOnly Params As New Dictionary(Of Integer, Object)
            Public ReadOnly BarColors As New Dictionary(Of Integer, Integer)
        End Class

        Private Class DrawnObject
            Public Key As String
            Public Kind As Kind
            Public ObjectType As Integer
            Public SubType As Integer                       ' the StudyType or SymbolType
            Public Panel As Integer
            Public Rec1, Rec2 As Integer
            Public Val1, Val2 As Double
            Public Color As Integer
            Public Weight As Integer = 1
            Public Style As Integer
            Public ZOrder As Integer = 1
            Public Selectable As Boolean = True
            Public Filled As Boolean                        ' a rectangle painted solid
            Public Text As String = ""
            Public X, Y As Integer                          ' pixels, for static text
            Public ReadOnly Params As New Dictionary(Of Integer, Double)
        End Class

        Private Class PanelState
            Public Manual As Boolean
            Public Max, Min As Double
        End Class

        Private ReadOnly m_Dates As New List(Of Double)
        Private ReadOnly m_Series As New List(Of Series)
        Private ReadOnly m_Panels As New List(Of PanelState)
        Private ReadOnly m_Objects As New List(Of DrawnObject)
        Private m_First, m_Last As Integer
        Private m_MaxDisplay As Integer

        Public Event Zoom As EventHandler
        ''' <summary>Raised by EnumPriceStyles once for each price style.</summary>
        Public Event EnumPriceStyle As EventHandler(Of EnumPriceStyleEventArgs)
        ''' <summary>Raised when a series or drawn object is clicked with the right mouse button.</summary>
        Public Event ItemRightClick As EventHandler(Of ChartItemEventArgs)
        ''' <summary>Raised when the user has finished placing an object started by AddUser*, DrawLineStudy or AddUserDefinedText.</summary>
        Public Event UserDrawingComplete As EventHandler(Of ChartItemEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.Selectable, True)
            m_Panels.Add(New PanelState())
            AddHandler Application.Idle, AddressOf RepaintChangedLook
        End Sub

#Region "Host"
        ''' <summary>The designer's saved ActiveX state; accepted and ignored (the defaults are set above).</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>Recalculates and redraws the chart.</summary>
        Public Shadows Sub Update()
            Invalidate()
        End Sub
#End Region

#Region "Appearance"
        Public Property UpColor As Color = Color.Green
        Public Property DownColor As Color = Color.Red
        Public Property ChartForeColor As Color = Color.Black
        Public Property ChartBackColor As Color = Color.White
        Public Property BackGradientTop As Color = Color.White
        Public Property BackGradientBottom As Color = Color.White
        Public Property Gridcolor As Color = Color.LightGray
        Public Property HorizontalSeparatorColor As Color = Color.Black
        Public Property LineColor As Color = Color.Blue
        Public Property TextAreaFontName As String = "Arial"
        ''' <summary>In tenths of a point.</summary>
        Public Property TextAreaFontSize As Integer = 100
        Public Property XGrid As Boolean = True
        Public Property YGrid As Boolean = True
        Public Property ShowRecordsForXLabels As Boolean
        Public Property DisplayTitles As Boolean = True
        Public Property CrossHairs As Boolean
        Public Property ScaleType As ScaleType = ScaleType.scLinear
        ''' <summary>1 = Y scale on the left, 2 = on the right.</summary>
        Public Property ScaleAlignment As Integer = 2
        ''' <summary>
        ''' How the price series (sym.open/.high/.low/.close) are drawn, in the program's own codes:
        ''' 500 OHLC bars, 506 HLC bars, 502 line (the price group is then not drawn), anything else candles.
        ''' </summary>
        Public Property ChartType As Integer = 501

        ''' <summary>Raises EnumPriceStyle for each price style, in the order of the program's codes 0 to 7.</summary>
        Public Sub EnumPriceStyles()
            Dim names As String() = {"Standard", "Point & Figure", "Renko", "Kagi", "Three Line Break", "Equivolume", "Equivolume Shadow", "Candle Volume"}
            For i As Integer = 0 To names.Length - 1
                RaiseEvent EnumPriceStyle(Me, New EnumPriceStyleEventArgs(names(i), i))
            Next
        End Sub
#End Region

#Region "Records and series"
        Private Function FindSeries(ByVal name As String) As Series
            If name Is Nothing Then Return Nothing
            For Each s As Series In m_Series
                If String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase) Then Return s
            Next
            Return Nothing
        End Function

        Private Function ValueAt(ByVal s As Series, ByVal record As Integer) As Double
            If s Is Nothing OrElse record < 1 OrElse record > s.Values.Count Then Return Double.NaN
            Return s.Values(record - 1)
        End Function

        Private Function NewSeries(ByVal name As String, ByVal panel As Integer, ByVal owner As String) As Series
            Dim s As New Series With {.Name = name, .Panel = panel, .Owner = owner}
            s.Color = ColorTranslator.ToOle(If(owner = "" AndAlso panel = 0, Color.Black, Color.Blue))
            m_Series.Add(s)
            Return s
        End Function

        Public ReadOnly Property RecordCount As Integer
            Get
                Return m_Dates.Count
            End Get
        End Property

        ''' <summary>
        ''' Adds value to the series at the record of jdate: a later date adds a record shared by all
        ''' series, an existing date fills that record. An unknown series is created (".volume" in a
        ''' panel of its own, others in panel 0).
        ''' </summary>
        Public Sub AppendValue(ByVal name As String, ByVal jdate As Double, ByVal value As Double)
            Dim s As Series = FindSeries(name)
            If s Is Nothing Then
                s = NewSeries(name, If(name.EndsWith(".volume", StringComparison.OrdinalIgnoreCase), AddPanel(), 0), "")
            End If
            Dim n As Integer = m_Dates.Count
            Dim index As Integer
            If n = 0 OrElse jdate > m_Dates(n - 1) Then
                m_Dates.Add(jdate)
                index = n
                If m_Last = n Then
                    ' A window that shows the newest record follows the new one.
                    m_Last = n + 1
                    If m_MaxDisplay > 0 AndAlso m_Last - m_First > m_MaxDisplay Then m_First = m_Last - m_MaxDisplay
                End If
            Else
                index = m_Dates.BinarySearch(jdate)
                If index < 0 Then
                    index = Not index
                    m_Dates.Insert(index, jdate)
                    For Each other As Series In m_Series
                        If other.Values.Count > index Then other.Values.Insert(index, Double.NaN)
                    Next
                End If
            End If
            Do While s.Values.Count <= index
                s.Values.Add(Double.NaN)
            Loop
            s.Values(index) = value
        End Sub

        Public Function GetValue(ByVal name As String, ByVal record As Integer) As Double
            Dim v As Double = ValueAt(FindSeries(name), record)
            Return If(Double.IsNaN(v), 0, v)
        End Function

        ''' <summary>The Julian date of a record; beyond either end it moves on one day a record.</summary>
        Public Function GetJDate(ByVal name As String, ByVal record As Integer) As Double
            Dim n As Integer = m_Dates.Count
            If n = 0 Then Return ToJulianDate(Date.Today.Year, Date.Today.Month, Date.Today.Day, 0, 0, 0) + record - 1
            If record < 1 Then Return m_Dates(0) + record - 1
            If record > n Then Return m_Dates(n - 1) + record - n
            Return m_Dates(record - 1)
        End Function

        Public Function ToJulianDate(ByVal year As Integer, ByVal month As Integer, ByVal day As Integer, ByVal hour As Integer, ByVal minute As Integer, ByVal second As Integer) As Double
            Return New Date(year, month, day, hour, minute, second).ToOADate() + JulianOffset
        End Function

        Public Function FromJulianDate(ByVal jdate As Double) As Date
            Return Date.FromOADate(jdate - JulianOffset)
        End Function

        Private Function Extreme(ByVal name As String, ByVal fromRecord As Integer, ByVal toRecord As Integer, ByVal max As Boolean) As Double
            Dim s As Series = FindSeries(name)
            Dim result As Double = Double.NaN
            For r As Integer = fromRecord To toRecord
                Dim v As Double = ValueAt(s, r)
                If Not Double.IsNaN(v) AndAlso (Double.IsNaN(result) OrElse (max AndAlso v > result) OrElse (Not max AndAlso v < result)) Then result = v
            Next
            Return If(Double.IsNaN(result), 0, result)
        End Function

        Public Function GetMaxValue(ByVal name As String) As Double
            Return Extreme(name, 1, RecordCount, True)
        End Function

        Public Function GetMinValue(ByVal name As String) As Double
            Return Extreme(name, 1, RecordCount, False)
        End Function

        Public Function GetVisibleMaxValue(ByVal name As String) As Double
            Return Extreme(name, m_First + 1, m_Last, True)
        End Function

        Public Function GetVisibleMinValue(ByVal name As String) As Double
            Return Extreme(name, m_First + 1, m_Last, False)
        End Function

        ''' <summary>The nearest record at or before fromRecord where series1 crosses series2; 0 when there is none.</summary>
        Public Function CrossOverRecord(ByVal fromRecord As Integer, ByVal series1 As String, ByVal series2 As String) As Integer
            Dim s1 As Series = FindSeries(series1), s2 As Series = FindSeries(series2)
            For r As Integer = Math.Min(fromRecord, RecordCount) To 2 Step -1
                Dim d1 As Double = ValueAt(s1, r) - ValueAt(s2, r)
                Dim d0 As Double = ValueAt(s1, r - 1) - ValueAt(s2, r - 1)
                If Not Double.IsNaN(d1) AndAlso Not Double.IsNaN(d0) AndAlso d1 <> 0 AndAlso Math.Sign(d1) <> Math.Sign(d0) Then Return r
            Next
            Return 0
        End Function

        ''' <summary>
        ''' Removes the series, the companions AddIndicatorSeries made for it, and any panel left empty.
        ''' The records go with the last series that holds a value (indicator series hold none here).
        ''' </summary>
        Public Sub RemoveSeries(ByVal name As String)
            Dim s As Series = FindSeries(name)
            If s Is Nothing Then Exit Sub
            m_Series.RemoveAll(Function(x) x Is s OrElse String.Equals(x.Owner, s.Name, StringComparison.OrdinalIgnoreCase))
            If Not m_Series.Exists(Function(x) x.Values.Count > 0) Then
                m_Dates.Clear()
                m_First = 0
                m_Last = 0
            End If
            RemoveEmptyPanels()
        End Sub

        Public Property SeriesVisible(ByVal name As String) As Boolean
            Get
                Dim s As Series = FindSeries(name)
                Return s IsNot Nothing AndAlso s.Visible
            End Get
            Set(ByVal value As Boolean)
                Dim s As Series = FindSeries(name)
                If s IsNot Nothing Then s.Visible = value
            End Set
        End Property

        ''' <summary>The series colour as an OLE colour: SeriesColor(name) = ole.</summary>
        Public Function SeriesColor() As ChartIndexer
            Return New ChartIndexer(Function(name, unused) If(FindSeries(CStr(name))?.Color, 0),
                                    Sub(name, unused, value) set_SeriesColor(CStr(name), CLng(value)))
        End Function

        Public Sub set_SeriesColor(ByVal name As String, ByVal ole As Long)
            Dim s As Series = FindSeries(name)
            If s IsNot Nothing Then s.Color = OleInt(ole)
        End Sub

        Public Function SeriesWeight() As ChartIndexer
            Return New ChartIndexer(Function(name, unused) If(FindSeries(CStr(name))?.Weight, 0),
                                    Sub(name, unused, value) set_SeriesWeight(CStr(name), CInt(value)))
        End Function

        Public Sub set_SeriesWeight(ByVal name As String, ByVal weight As Integer)
            Dim s As Series = FindSeries(name)
            If s IsNot Nothing Then s.Weight = weight
        End Sub

        ''' <summary>The line style: 0 solid, 1 dash, 2 dot, 3 dash-dot, 4 dash-dot-dot.</summary>
        Public Property SeriesStyle(ByVal name As String) As Integer
            Get
                Dim s As Series = FindSeries(name)
                Return If(s Is Nothing, 0, s.Style)
            End Get
            Set(ByVal value As Integer)
                Dim s As Series = FindSeries(name)
                If s IsNot Nothing Then s.Style = value
            End Set
        End Property

        ''' <summary>The OLE colour of one record's bar or candle of a price series.</summary>
        Public Property BarColor(ByVal record As Integer, ByVal name As String) As Integer
            Get
                Dim s As Series = FindSeries(name)
                Dim c As Integer
                If s IsNot Nothing AndAlso s.BarColors.TryGetValue(record, c) Then Return c
                Return 0
            End Get
            Set(ByVal value As Integer)
                Dim s As Series = FindSeries(name)
                If s IsNot Nothing Then s.BarColors(record) = value
            End Set
        End Property

        ''' <summary>An OLE colour given as Integer, UInteger or Long, as the Integer ColorTranslator takes.</summary>
        Private Shared Function OleInt(ByVal ole As Long) As Integer
            ole = ole And &HFFFFFFFFL
            Return CInt(If(ole > Integer.MaxValue, ole - &H100000000L, ole))
        End Function
#End Region

#Region "Visible window"
        ' Records m_First + 1 to m_Last are shown: 0 <= m_First < m_Last <= RecordCount.
        Private Sub SetWindow(ByVal first As Integer, ByVal last As Integer)
            m_Last = Math.Max(0, Math.Min(last, RecordCount))
            m_First = Math.Max(0, Math.Min(first, m_Last - 1))
            Invalidate()
        End Sub

        Public Property FirstVisibleRecord As Integer
            Get
                Return m_First
            End Get
            Set(ByVal value As Integer)
                SetWindow(value, Math.Max(m_Last, value + 1))
            End Set
        End Property

        Public Property LastVisibleRecord As Integer
            Get
                Return m_Last
            End Get
            Set(ByVal value As Integer)
                SetWindow(m_First, value)
            End Set
        End Property

        Public ReadOnly Property VisibleRecordCount As Integer
            Get
                Return m_Last - m_First
            End Get
        End Property

        ''' <summary>The number of records shown; setting it shows that many records up to the last visible one.</summary>
        Public Property MaxDisplayRecords As Integer
            Get
                Return m_MaxDisplay
            End Get
            Set(ByVal value As Integer)
                m_MaxDisplay = value
                If value > 0 Then SetWindow(m_Last - value, m_Last)
            End Set
        End Property

        Public Sub ZoomIn(ByVal steps As Integer)
            Dim width As Integer = VisibleRecordCount
            For i As Integer = 1 To steps
                width = Math.Max(2, width - Math.Max(1, width \ 5))
            Next
            SetWindow(m_Last - width, m_Last)
            RaiseEvent Zoom(Me, EventArgs.Empty)
        End Sub

        Public Sub ZoomOut(ByVal steps As Integer)
            Dim width As Integer = VisibleRecordCount
            For i As Integer = 1 To steps
                width += Math.Max(1, width \ 4)
            Next
            Dim last As Integer = Math.Max(m_Last, width)
            SetWindow(last - width, last)
            RaiseEvent Zoom(Me, EventArgs.Empty)
        End Sub
#End Region

#Region "Panels and scales"
        Private Function AddPanel() As Integer
            m_Panels.Add(New PanelState())
            Return m_Panels.Count - 1
        End Function

        Private Function ValidPanel(ByVal panel As Integer) As Boolean
            Return panel >= 0 AndAlso panel < m_Panels.Count
        End Function

        ''' <summary>Drops every panel but 0 that holds no series, with its drawn objects.</summary>
        Private Sub RemoveEmptyPanels()
            For p As Integer = m_Panels.Count - 1 To 1 Step -1
                Dim panel As Integer = p
                If m_Series.Exists(Function(s) s.Panel = panel) Then Continue For
                m_Panels.RemoveAt(p)
                m_Objects.RemoveAll(Function(o) o.Panel = panel)
                For Each s As Series In m_Series
                    If s.Panel > p Then s.Panel -= 1
                Next
                For Each o As DrawnObject In m_Objects
                    If o.Panel > p Then o.Panel -= 1
                Next
            Next
        End Sub

        ''' <summary>Adds a panel below the others and returns its index (panels left empty before go first).</summary>
        Public Function AddChartPanel() As Integer
            RemoveEmptyPanels()
            Invalidate()
            Return AddPanel()
        End Function

        ''' <summary>The panel holding the series, or -1.</summary>
        Public Function GetPanelBySeriesName(ByVal name As String) As Integer
            Dim s As Series = FindSeries(name)
            Return If(s Is Nothing, -1, s.Panel)
        End Function

        ''' <summary>Fixes the panel's Y scale; the top is given first.</summary>
        Public Sub SetYScale(ByVal panel As Integer, ByVal max As Double, ByVal min As Double)
            If Not ValidPanel(panel) Then Exit Sub
            With m_Panels(panel)
                .Manual = True
                .Max = max
                .Min = min
            End With
            Invalidate()
        End Sub

        ''' <summary>Lets the panel's Y scale follow the visible values again.</summary>
        Public Sub ResetYScale(ByVal panel As Integer)
            If ValidPanel(panel) Then m_Panels(panel).Manual = False
            Invalidate()
        End Sub

        Public Sub ReDrawYScale(ByVal panel As Integer)
            Invalidate()
        End Sub
#End Region

#Region "Indicators"
        ''' <summary>
        ''' Creates the indicator series and its companion series in the panel; the parameters go
        ''' through IndPropStr/IndPropInt/IndPropDbl. The stand-in computes no indicator values.
        ''' </summary>
        Public Sub AddIndicatorSeries(ByVal type As Indicator, ByVal name As String, ByVal panel As Integer, ByVal userParams As Boolean)
            Dim old As Series = FindSeries(name)
            If old IsNot Nothing Then m_Series.RemoveAll(Function(x) x Is old OrElse String.Equals(x.Owner, old.Name, StringComparison.OrdinalIgnoreCase))
            If Not ValidPanel(panel) Then panel = 0
            NewSeries(name, panel, "")
            Dim companions As String() = {}
            Select Case type
                Case Indicator.siAroon : companions = {" down"}
                Case Indicator.siDirectionalMovementSystem : companions = {" DI+", " DI-"}
                Case Indicator.siFractalChaosBands : companions = {" HIGH"}
                Case Indicator.siHighLowBands, Indicator.BOLLINGERBANDS, Indicator.MA_ENVELOPE, Indicator.siPrimeNumberBands
                    companions = {" TOP", " BOTTOM"}
                Case Indicator.siMACD, Indicator.siMACDHist, Indicator.siPriceOscillator : companions = {" Signal"}
                Case Indicator.siStochastic, Indicator.siStochMomentum : companions = {" %K"}
            End Select
            For Each suffix As String In companions
                Dim existing As Series = FindSeries(name & suffix)
                If existing IsNot Nothing Then m_Series.Remove(existing)
                NewSeries(name & suffix, panel, name)
            Next
            Invalidate()
        End Sub

        ' The program only writes the parameters: one store of slots per series, shared by the three.
        Private Sub SetIndProp(ByVal name As String, ByVal slot As Integer, ByVal value As Object)
            Dim s As Series = FindSeries(name)
            If s IsNot Nothing Then s.Params(slot) = value
        End Sub

        Public WriteOnly Property IndPropStr(ByVal name As String, ByVal slot As Integer) As String
            Set(ByVal value As String)
                SetIndProp(name, slot, value)
            End Set
        End Property

        ''' <summary>A whole-number parameter (a period) longer than the records loaded cannot be worked out: it is refused.</summary>
        Public WriteOnly Property IndPropInt(ByVal name As String, ByVal slot As Integer) As Integer
            Set(ByVal value As Integer)
                If value > RecordCount Then Throw New ArgumentException("Invalid parameter " & slot & " for " & name & ": " & value & " is more than the " & RecordCount & " records")
                SetIndProp(name, slot, value)
            End Set
        End Property

        Public WriteOnly Property IndPropDbl(ByVal name As String, ByVal slot As Integer) As Double
            Set(ByVal value As Double)
                SetIndProp(name, slot, value)
            End Set
        End Property
#End Region

#Region "Drawn objects"
        Private Function FindObject(ByVal key As String) As DrawnObject
            If key Is Nothing Then Return Nothing
            For Each o As DrawnObject In m_Objects
                If String.Equals(o.Key, key, StringComparison.OrdinalIgnoreCase) Then Return o
            Next
            Return Nothing
        End Function

        Private Sub AddObject(ByVal o As DrawnObject)
            Dim old As DrawnObject = FindObject(o.Key)
            If old IsNot Nothing Then m_Objects.Remove(old)
            m_Objects.Add(o)
            Invalidate()
        End Sub

        ''' <summary>A line from (record1, value1) to (record2, value2) in the colour of LineColor.</summary>
        Public Sub DrawTrendLine(ByVal panel As Integer, ByVal value1 As Double, ByVal record1 As Integer, ByVal value2 As Double, ByVal record2 As Integer, ByVal key As String)
            If Not ValidPanel(panel) Then Exit Sub
            AddObject(New DrawnObject With {.Key = key, .Kind = Kind.Line, .ObjectType = TypeLine, .Panel = panel,
                      .Rec1 = record1, .Val1 = value1, .Rec2 = record2, .Val2 = value2, .Color = ColorTranslator.ToOle(LineColor)})
        End Sub

        Public Sub AddSymbolObject(ByVal panel As Integer, ByVal value As Double, ByVal record As Integer, ByVal type As SymbolType, ByVal key As String, ByVal text As String)
            If Not ValidPanel(panel) Then Exit Sub
            AddObject(New DrawnObject With {.Key = key, .Kind = Kind.Symbol, .ObjectType = type, .SubType = type, .Panel = panel,
                      .Rec1 = record, .Val1 = value, .Rec2 = record, .Val2 = value, .Text = If(text, ""), .Color = ColorTranslator.ToOle(ChartForeColor)})
        End Sub

        ''' <summary>A text at pixel (x, y) of the chart.</summary>
        Public Sub AddStaticText(ByVal panel As Integer, ByVal text As String, ByVal key As String, ByVal color As Long, ByVal selectable As Boolean, ByVal x As Integer, ByVal y As Integer)
            If Not ValidPanel(panel) Then Exit Sub
            AddObject(New DrawnObject With {.Key = key, .Kind = Kind.StaticText, .ObjectType = TypeText, .Panel = panel,
                      .Text = If(text, ""), .Color = OleInt(color), .Selectable = selectable, .X = x, .Y = y})
        End Sub

        ' The user places these with the mouse (AxStockChartX.Paint.vb); UserDrawingComplete tells when.
        Public Sub AddUserTrendLine(ByVal key As String)
            BeginPlacing(New DrawnObject With {.Key = key, .Kind = Kind.Line, .ObjectType = TypeLine})
        End Sub

        Public Sub AddUserSymbolObject(ByVal type As SymbolType, ByVal key As String, ByVal text As String)
            BeginPlacing(New DrawnObject With {.Key = key, .Kind = Kind.Symbol, .ObjectType = type, .SubType = type, .Text = If(text, "")})
        End Sub

        Public Sub AddUserDefinedText(ByVal key As String)
            BeginPlacing(New DrawnObject With {.Key = key, .Kind = Kind.Text, .ObjectType = TypeText})
        End Sub

        Public Sub DrawLineStudy(ByVal type As StudyType, ByVal key As String)
            BeginPlacing(New DrawnObject With {.Key = key, .Kind = Kind.Study, .ObjectType = TypeStudy, .SubType = type})
        End Sub

        Public Sub set_LineStudyParam(ByVal key As String, ByVal index As Integer, ByVal value As Double)
            Dim o As DrawnObject = If(FindObject(key), If(m_Placing IsNot Nothing AndAlso m_Placing.Key = key, m_Placing, Nothing))
            If o IsNot Nothing Then o.Params(index) = value
        End Sub

        ''' <summary>Removes the object of that name; a missing name is ignored.</summary>
        Public Sub RemoveObject(ByVal type As ObjectType, ByVal key As String)
            Dim o As DrawnObject = FindObject(key)
            If o IsNot Nothing Then m_Objects.Remove(o)
            Invalidate()
        End Sub

        ''' <summary>Removes every drawn object but the static texts.</summary>
        Public Sub ClearDrawings()
            m_Objects.RemoveAll(Function(o) o.Kind <> Kind.StaticText)
            m_Placing = Nothing
            Invalidate()
        End Sub

        Public Sub SetObjectPosition(ByVal type As ObjectType, ByVal key As String, ByVal record1 As Integer, ByVal value1 As Double, ByVal record2 As Integer, ByVal value2 As Double)
            Dim o As DrawnObject = FindObject(key)
            If o Is Nothing Then Exit Sub
            o.Rec1 = record1
            o.Val1 = value1
            o.Rec2 = record2
            o.Val2 = value2
            Invalidate()
        End Sub

        ' Reads of a missing object give 0 or "".
        Public Function GetObjectStartRecord(ByVal type As ObjectType, ByVal key As String) As Integer
            Return If(FindObject(key)?.Rec1, 0)
        End Function

        Public Function GetObjectEndRecord(ByVal type As ObjectType, ByVal key As String) As Integer
            Return If(FindObject(key)?.Rec2, 0)
        End Function

        Public Function GetObjectStartValue(ByVal type As ObjectType, ByVal key As String) As Double
            Return If(FindObject(key)?.Val1, 0)
        End Function

        Public Function GetObjectEndValue(ByVal type As ObjectType, ByVal key As String) As Double
            Return If(FindObject(key)?.Val2, 0)
        End Function

        Public ReadOnly Property ObjectText(ByVal type As ObjectType, ByVal key As String) As String
            Get
                Return If(FindObject(key)?.Text, "")
            End Get
        End Property

        ' The object members name a series or a drawn object; the name decides, series first.
        Private Sub SetItem(ByVal key As String, ByVal onSeries As Action(Of Series), ByVal onObject As Action(Of DrawnObject))
            Dim s As Series = FindSeries(key)
            Dim o As DrawnObject = FindObject(key)
            If s IsNot Nothing Then
                onSeries(s)
            ElseIf o IsNot Nothing Then
                onObject(o)
            End If
            Invalidate()
        End Sub

        Public Function ObjectSelectable() As ChartIndexer
            Return New ChartIndexer(Function(type, key) If(FindSeries(CStr(key))?.Selectable, If(FindObject(CStr(key))?.Selectable, False)),
                                    Sub(type, key, value) set_ObjectSelectable(CInt(type), CStr(key), CBool(value)))
        End Function

        Public Sub set_ObjectSelectable(ByVal type As ObjectType, ByVal key As String, ByVal selectable As Boolean)
            SetItem(key, Sub(s) s.Selectable = selectable, Sub(o) o.Selectable = selectable)
        End Sub

        ''' <summary>Read as a Color; set as an OLE colour.</summary>
        Public Function ObjectColor() As ChartIndexer
            Return New ChartIndexer(Function(type, key) ColorTranslator.FromOle(If(FindSeries(CStr(key))?.Color, If(FindObject(CStr(key))?.Color, 0))),
                                    Sub(type, key, value) set_ObjectColor(CInt(type), CStr(key), CLng(value)))
        End Function

        Public Sub set_ObjectColor(ByVal type As ObjectType, ByVal key As String, ByVal ole As Long)
            SetItem(key, Sub(s) s.Color = OleInt(ole), Sub(o) o.Color = OleInt(ole))
        End Sub

        ''' <summary>The line weight; 0 for a missing name.</summary>
        Public Function ObjectWeight() As ChartIndexer
            Return New ChartIndexer(Function(type, key) If(FindSeries(CStr(key))?.Weight, If(FindObject(CStr(key))?.Weight, 0)),
                                    Sub(type, key, value) set_ObjectWeight(CInt(type), CStr(key), CInt(value)))
        End Function

        Public Sub set_ObjectWeight(ByVal type As ObjectType, ByVal key As String, ByVal weight As Integer)
            SetItem(key, Sub(s) s.Weight = weight, Sub(o) o.Weight = weight)
        End Sub

        ''' <summary>The line style of a drawn object, as SeriesStyle.</summary>
        Public Sub set_ObjectStyle(ByVal type As ObjectType, ByVal key As String, ByVal style As Integer)
            Dim o As DrawnObject = FindObject(key)
            If o IsNot Nothing Then o.Style = style
            Invalidate()
        End Sub

        ''' <summary>A rectangle filled with its own colour, or hollow again.</summary>
        Public Sub set_ObjectFilled(ByVal type As ObjectType, ByVal key As String, ByVal filled As Boolean)
            Dim o As DrawnObject = FindObject(key)
            If o IsNot Nothing Then o.Filled = filled
            Invalidate()
        End Sub

        ''' <summary>ObjectZOrder(key, type) = z; the name comes first.</summary>
        Public Function ObjectZOrder() As ChartIndexer
            Return New ChartIndexer(Function(key, type) CType(If(FindObject(CStr(key))?.ZOrder, 1), ZOrder),
                                    Sub(key, type, value) set_ObjectZOrder(CStr(key), CInt(type), CInt(value)))
        End Function

        Public Sub set_ObjectZOrder(ByVal key As String, ByVal type As ObjectType, ByVal z As ZOrder)
            Dim o As DrawnObject = FindObject(key)
            If o IsNot Nothing Then o.ZOrder = z
            Invalidate()
        End Sub

        ''' <summary>Writes every drawn object to the file, one tab-separated line each.</summary>
        Public Sub SaveObjectTemplate(ByVal path As String)
            Dim ci As CultureInfo = CultureInfo.InvariantCulture
            Using w As New StreamWriter(path, False)
                For Each o As DrawnObject In m_Objects
                    Dim params As String = String.Join(";", o.Params.Select(Function(p) p.Key.ToString(ci) & "=" & p.Value.ToString("R", ci)))
                    w.WriteLine(String.Join(vbTab, CInt(o.Kind), o.ObjectType, o.SubType, o.Panel, o.Rec1, o.Val1.ToString("R", ci), o.Rec2,
                                            o.Val2.ToString("R", ci), o.Color, o.Weight, o.Style, o.ZOrder, If(o.Selectable, 1, 0), o.X, o.Y,
                                            params, Uri.EscapeDataString(o.Key), Uri.EscapeDataString(o.Text), If(o.Filled, 1, 0)))
                Next
            End Using
        End Sub

        ''' <summary>Adds the objects of a file written by SaveObjectTemplate; those of a panel the chart lacks are left out.</summary>
        Public Sub LoadObjectTemplate(ByVal path As String)
            Dim ci As CultureInfo = CultureInfo.InvariantCulture
            For Each line As String In File.ReadAllLines(path)
                Dim f As String() = line.Split(CChar(vbTab))
                If f.Length < 18 OrElse Not ValidPanel(Integer.Parse(f(3), ci)) Then Continue For
                Dim o As New DrawnObject With {.Kind = CType(Integer.Parse(f(0), ci), Kind), .ObjectType = Integer.Parse(f(1), ci),
                    .SubType = Integer.Parse(f(2), ci), .Panel = Integer.Parse(f(3), ci), .Rec1 = Integer.Parse(f(4), ci),
                    .Val1 = Double.Parse(f(5), ci), .Rec2 = Integer.Parse(f(6), ci), .Val2 = Double.Parse(f(7), ci),
                    .Color = Integer.Parse(f(8), ci), .Weight = Integer.Parse(f(9), ci), .Style = Integer.Parse(f(10), ci),
                    .ZOrder = Integer.Parse(f(11), ci), .Selectable = f(12) = "1", .X = Integer.Parse(f(13), ci),
                    .Y = Integer.Parse(f(14), ci), .Key = Uri.UnescapeDataString(f(16)), .Text = Uri.UnescapeDataString(f(17)),
                    .Filled = f.Length > 18 AndAlso f(18) = "1"}
                For Each p As String In f(15).Split(";"c)
                    Dim kv As String() = p.Split("="c)
                    If kv.Length = 2 Then o.Params(Integer.Parse(kv(0), ci)) = Double.Parse(kv(1), ci)
                Next
                AddObject(o)
            Next
        End Sub

#End Region

    End Class

End Namespace
