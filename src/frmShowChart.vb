' Holds the state of a Windows Forms chart window, and builds and disposes it. Most members are
' public fields that other code reads and writes: chart type and periodicity defaults, load and
' show day counts, colours, zoom and visible range, file strings for each period, and a group of
' Game fields that track start and end records and values. A database object, two record sets and
' a portfolio group are created with each form instance. The constructor calls
' InitializeComponent, and Dispose releases the components container before the base form is
' disposed.
Imports STOCKCHARTXLib
Imports System.Math
Imports System.Diagnostics

Imports Ionic.Zip
Imports ActiproSoftware.Products
Imports ActiproSoftware.Products.Docking
Imports ActiproSoftware.UIStudio.Dock



<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmShowChart

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This may stay Nothing, so Dispose tests it before use.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Public IntraDayChartShown As Boolean = False
    ''' <summary>
    ''' Field initializers run after MyBase.New and before InitializeComponent. Each form therefore
    ''' gets its own database and record set objects before any designer setup runs.
    ''' </summary>
    Private TSDB As TA_Database = New TA_Database()
    Private TSrsOHLCV As TA_RecordSet = New TA_RecordSet()
    Private TSNextrsOHLCV As TA_RecordSet = New TA_RecordSet()
    ''' <summary>
    ''' Both flags begin True on every new form instance.
    ''' </summary>
    Public ShowingChartPeriodicityForFirstTime As Boolean = True
    Public ShowingChartTypeForFirstTime As Boolean = True
    Public TemplateChartType As String = ""
    Public TemplatePeriodicity As String = ""
    ''' <summary>
    ''' Template and per-chart day counts all start at zero.
    ''' </summary>
    Public TemplateLoadDays As Integer = 0
    Public TemplateShowDays As Integer = 0
    Public LoadDaysForThisChart As Integer = 0
    Public ShowDaysForThisChart As Integer = 0
    Public ShowVOLUMEForThisChart As String = "Yes"
    Public GameMode As Boolean = False
    Public DisableGameMode As Boolean = False
    Public GameSecurityName As String = ""
    Public GameSecuritySymbol As String = ""
    Public GameStatus As String = ""
    Public GameStartRecord As Integer = 0
    Public GameStartValue As Double = 0
    Public GameEndRecord As Integer = 0
    Public GameEndValue As Double = 0
    Public GameLineName As String = ""
    Public GameLastRecord As Boolean = False
    Public GameStopLossTriggered As Boolean = False
    Private RndmFSTTM As Boolean = True
    Private FromSecurities As Integer = 1
    Private ToSecurities As Integer = 1
    Public sSelectedSymbol As String
    Public TotalRecordCount As Integer = 0
    Private ItemRightClick As Boolean = False
    Public MFsSelectedFile As String = ""
    Public MFsSelectedName As String = ""
    Public MFsSelectedSymbol As String = ""
    Public MFsSelectedPath As String = ""
    Public ScaleYDistUp As Double = 0
    Public ScaleYDistDown As Double = 0
    Public TextWriteMode As Boolean = False
    Public TTLPeriodicity As String = ""
    Private PfG As PortfolioGroup = New PortfolioGroup()
    Private portfolio As Portfolio
    Public ShowDataInBlackColour As Boolean = False
    Public CurrentRecord As Integer
    Public SecurityName As String
    Public FirstTimeLoadingData As Boolean = True
    Public VelriViaInfo As String
    Public VelriViaInfo1D As String
    Public VelriViaInfo1W As String
    Public VelriViaInfo1M As String
    Public VelriViaInfo1Q As String
    Public VelriViaInfo1Y As String
    Public VelriViaInfo2 As String
    Public VelriViaInfo3 As String
    Public VelriViaInfo4 As String
    Public VelriViaInfo5 As String
    Public VelriViaInfo6 As String
    ''' <summary>
    ''' Each period suffix (1D, 1W, 1M, 1Q, 1Y, 2 to 6) has one current string here and a matching
    ''' Old string below. All of them start empty.
    ''' </summary>
    Public FileMCI1D As String = ""
    Public FileMCI1W As String = ""
    Public FileMCI1M As String = ""
    Public FileMCI1Q As String = ""
    Public FileMCI1Y As String = ""
    Public FileMCI2 As String = ""
    Public FileMCI3 As String = ""
    Public FileMCI4 As String = ""
    Public FileMCI5 As String = ""
    Public FileMCI6 As String = ""
    Public OldFileMCI1D As String = ""
    Public OldFileMCI1W As String = ""
    Public OldFileMCI1M As String = ""
    Public OldFileMCI1Q As String = ""
    Public OldFileMCI1Y As String = ""
    Public OldFileMCI2 As String = ""
    Public OldFileMCI3 As String = ""
    Public OldFileMCI4 As String = ""
    Public OldFileMCI5 As String = ""
    Public OldFileMCI6 As String = ""
    ''' <summary>
    ''' The default scheme uses white up candles, black down candles and wicks, black bars, lines
    ''' and volume, a white background and a light gray grid.
    ''' </summary>
    Public cCandleUpColour As System.Drawing.Color = System.Drawing.Color.White
    Public cCandleDownColour As System.Drawing.Color = System.Drawing.Color.Black
    Public cCandleWickColour As System.Drawing.Color = System.Drawing.Color.Black
    Public cBarUpColour As System.Drawing.Color = System.Drawing.Color.Black
    Public cBarDownColour As System.Drawing.Color = System.Drawing.Color.Black
    Public cLineColour As System.Drawing.Color = System.Drawing.Color.Black
    Public cVolumeColour As System.Drawing.Color = System.Drawing.Color.Black
    Public cForegroundColour As System.Drawing.Color = System.Drawing.Color.Black
    Public cBackgroundColour As System.Drawing.Color = System.Drawing.Color.White
    Public cGridColour As System.Drawing.Color = System.Drawing.Color.LightGray
    Public cHorizontalSeparatorColour As System.Drawing.Color = System.Drawing.Color.Black
    ''' <summary>
    ''' Chart text defaults are Candle, Daily and Standard. Grid and scale settings start empty.
    ''' </summary>
    Public vChartType As String = "Candle"
    Public vPeriodicity As String = "Daily"
    Public vGridX As String = ""
    Public vGridY As String = ""
    Public vScale As String = ""
    Public vMethod As String = "Standard"
    Public vZoom As Integer = 0
    Public vVisibleFirst As Integer = 0
    Public vVisibleLast As Integer = 0
    Public ShowMaxRecords As Double
    Public DefaultLineColour As System.Drawing.Color
    Private m_name As String
    Private m_objectType As Integer
    Private m_record As Integer
    Private m_X As Single
    Private m_Y As Single
    Public sSymbol As String
    Public HSNoChange As Boolean
    Public HScrollValue As Integer
    ''' <summary>
    ''' Declared As Object but holding a Boolean, so comparisons against it are resolved at run time
    ''' through late binding.
    ''' </summary>
    Public FormLoaded As Object = False
    ''' <summary>
    ''' Members take the values 0 to 4 in declaration order, from Daily to Yearly.
    ''' </summary>
    Public Enum CPeriodicity
        ChartDaily
        ChartWeekly
        ChartMonthly
        ChartQuarterly
        ChartYearly
    End Enum
    ''' <summary>
    ''' This is not initialized, so it starts at 0, which is ChartDaily.
    ''' </summary>
    Public ChartPeriodicity As CPeriodicity
    Public ChartDisplayType As Double
    Private FirstTimeFormLoading As Boolean = True

    Public Sub New()
        ' The base Form constructor must run first. Field initializers then run before
        ' InitializeComponent builds the controls.
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The debugger steps over this method instead of into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso short-circuits, so components.Dispose is only called when disposing is True and
        ' the container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is always disposed, whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

End Class
