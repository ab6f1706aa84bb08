' Replacement for the MetaStock.Data.MetafileIO reader library (not to be had here): one security
' of a MetaStock folder and its F<n>.DAT quotes.
Imports System.IO

Namespace MetaStock.Data.MetafileIO

    ''' <summary>Which price fields a security's quote file holds.</summary>
    Public Class StoredFields
        Public FieldOpenPrice As Boolean
        Public FieldHigh As Boolean
        Public FieldLow As Boolean
        Friend FieldTime As Boolean
    End Class

    ''' <summary>One bar: date, time (HHMMSS), prices and volume.</summary>
    Public Class Quote
        Public QDate As Date
        Public QTime As Integer
        Public QOpen As Double
        Public QHigh As Double
        Public QLow As Double
        Public QClose As Double
        Public QVolume As Double

        Public Function GetQTime() As Integer
            Return QTime
        End Function
    End Class

    Public Class Metafile
        Private ReadOnly m_Folder As String
        Private ReadOnly m_FieldCount As Integer
        Private ReadOnly m_Stored As New StoredFields
        Private m_Quotes As New List(Of Quote)
        Private m_Loaded As Boolean

        Public ReadOnly Name As String
        Public ReadOnly Symbol As String
        Public ReadOnly FileName As String
        Public ReadOnly FDate As Date
        Public ReadOnly LDate As Date
        Public ReadOnly TimeFrame As String

        Friend Sub New(ByVal Folder As String, ByVal FileNumber As Integer, ByVal FieldCount As Integer, ByVal SecurityName As String, _
                       ByVal SecuritySymbol As String, ByVal FirstDate As Date, ByVal LastDate As Date, ByVal Frame As Char)
            m_Folder = Folder
            m_FieldCount = FieldCount
            Name = SecurityName
            Symbol = SecuritySymbol
            FileName = "F" & FileNumber & ".DAT"
            FDate = FirstDate
            LDate = LastDate
            TimeFrame = Frame
            m_Stored.FieldTime = FieldCount >= 8
            m_Stored.FieldOpenPrice = FieldCount >= 6
            m_Stored.FieldHigh = FieldCount >= 5
            m_Stored.FieldLow = FieldCount >= 5
        End Sub

        Public Function GetName() As String
            Return Name
        End Function

        Public ReadOnly Property StoredFields() As StoredFields
            Get
                Return m_Stored
            End Get
        End Property

        Public ReadOnly Property QuotesAreLoaded() As Boolean
            Get
                Return m_Loaded
            End Get
        End Property

        Public ReadOnly Property CountQuotes() As Integer
            Get
                Return m_Quotes.Count
            End Get
        End Property

        ''' <summary>The quote at a 0-based index, oldest first.</summary>
        Public Function GetQuote(ByVal Index As Integer) As Quote
            Return m_Quotes(Index)
        End Function

        Public ReadOnly Property QuoteData(ByVal Index As Integer) As Quote
            Get
                Return m_Quotes(Index)
            End Get
        End Property

        ''' <summary>Reads the quote file; a missing file leaves no quotes, loaded all the same.</summary>
        Public Sub LoadQuotes()
            Dim quotes As New List(Of Quote)
            Dim file As String = Path.Combine(m_Folder, FileName)
            Dim recordLength As Integer = m_FieldCount * 4
            If IO.File.Exists(file) AndAlso recordLength > 0 Then
                Dim b As Byte() = IO.File.ReadAllBytes(file)
                For o As Integer = recordLength To b.Length - recordLength Step recordLength
                    quotes.Add(ReadQuote(b, o))
                Next
            End If
            quotes.Sort(Function(a, c) a.QDate.CompareTo(c.QDate))
            m_Quotes = quotes
            m_Loaded = True
        End Sub

        Public Sub UnloadQuotes()
            m_Quotes = New List(Of Quote)
            m_Loaded = False
        End Sub

        Public Sub Sort(ByVal Ascending As Boolean)
            m_Quotes.Sort(Function(a, c) If(Ascending, a.QDate.CompareTo(c.QDate), c.QDate.CompareTo(a.QDate)))
        End Sub

        ' Field order by count: 4 D H L C; 5 D H L C V; 6 D O H L C V; 7 D O H L C V OI; 8 D T O H L C V OI.
        Private Function ReadQuote(ByVal b As Byte(), ByVal o As Integer) As Quote
            Dim q As New Quote
            Dim f As Integer = 0
            q.QDate = ToDate(MbfToSingle(b, o))
            If m_Stored.FieldTime Then f += 1 : q.QTime = CInt(MbfToSingle(b, o + f * 4))
            If m_Stored.FieldOpenPrice Then f += 1 : q.QOpen = MbfToSingle(b, o + f * 4)
            q.QHigh = MbfToSingle(b, o + (f + 1) * 4)
            q.QLow = MbfToSingle(b, o + (f + 2) * 4)
            q.QClose = MbfToSingle(b, o + (f + 3) * 4)
            If m_FieldCount > f + 4 Then q.QVolume = MbfToSingle(b, o + (f + 4) * 4)
            If Not m_Stored.FieldOpenPrice Then q.QOpen = q.QClose
            Return q
        End Function

        ''' <summary>Microsoft Binary Format single (exponent in the last byte, bias 129) to a Double.</summary>
        Friend Shared Function MbfToSingle(ByVal b As Byte(), ByVal o As Integer) As Double
            If b(o + 3) = 0 Then Return 0
            Dim exponent As Integer = b(o + 3) - 2
            Dim ieee(3) As Byte
            ieee(0) = b(o)
            ieee(1) = b(o + 1)
            ieee(2) = CByte((b(o + 2) And &H7F) Or ((exponent And 1) << 7))
            ieee(3) = CByte((b(o + 2) And &H80) Or (exponent >> 1))
            Return CDbl(CDec(BitConverter.ToSingle(ieee, 0)))
        End Function

        ''' <summary>A MetaStock date, YYMMDD with 100 added to the year after 1999 (1240115 = 15 Jan 2024).</summary>
        Friend Shared Function ToDate(ByVal Value As Double) As Date
            Dim v As Integer = CInt(Value)
            If v <= 0 Then Return Date.MinValue
            Return New Date(1900 + v \ 10000, (v \ 100) Mod 100, v Mod 100)
        End Function
    End Class

End Namespace
