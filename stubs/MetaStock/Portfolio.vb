' Replacement for the MetaStock.Data.MetafileIO reader library (not to be had here).
' Reads a MetaStock data folder: MASTER (53-byte records), EMASTER (192-byte records, long names)
' and the F<n>.DAT quote files, whose numbers are Microsoft Binary Format single reals.
Imports System.IO

Namespace MetaStock.Data.MetafileIO

    ''' <summary>The securities of one MetaStock data folder, in MASTER order.</summary>
    Public Class Portfolio
        Private ReadOnly m_Folder As String
        Private ReadOnly m_Securities As New List(Of Metafile)

        Public Sub New(ByVal Folder As String, ByVal ReadNames As Boolean, ByVal LoadQuotesNow As Boolean)
            m_Folder = Folder
            Dim dir As String = Folder.TrimEnd("\"c, "/"c)
            Dim master As String = Path.Combine(dir, "MASTER")
            If Not File.Exists(master) Then Exit Sub
            Dim longNames As New Dictionary(Of Integer, String)
            Dim emaster As String = Path.Combine(dir, "EMASTER")
            If File.Exists(emaster) Then
                Dim e As Byte() = File.ReadAllBytes(emaster)
                For r As Integer = 1 To e.Length \ 192 - 1
                    Dim longName As String = Text(e, r * 192 + 139, 53)
                    If longName <> "" Then longNames(e(r * 192 + 2)) = longName
                Next
            End If
            Dim m As Byte() = File.ReadAllBytes(master)
            For r As Integer = 1 To m.Length \ 53 - 1
                Dim o As Integer = r * 53
                Dim number As Integer = m(o)
                If number = 0 Then Continue For
                Dim name As String = Text(m, o + 7, 16)
                If ReadNames AndAlso longNames.ContainsKey(number) Then name = longNames(number)
                m_Securities.Add(New Metafile(dir, number, m(o + 4), name, Text(m, o + 36, 14), _
                    Metafile.ToDate(Metafile.MbfToSingle(m, o + 25)), Metafile.ToDate(Metafile.MbfToSingle(m, o + 29)), _
                    ChrW(m(o + 33))))
            Next
            If LoadQuotesNow Then m_Securities.ForEach(Sub(s) s.LoadQuotes())
        End Sub

        Friend ReadOnly Property Folder() As String
            Get
                Return m_Folder
            End Get
        End Property

        Public ReadOnly Property SecurityCount() As Integer
            Get
                Return m_Securities.Count
            End Get
        End Property

        ''' <summary>The security at a 0-based index; the same object on every call.</summary>
        Public ReadOnly Property Security(ByVal Index As Integer) As Metafile
            Get
                Return m_Securities(Index)
            End Get
        End Property

        ''' <summary>The security of a symbol (trailing spaces and case aside), or Nothing.</summary>
        Public ReadOnly Property Security(ByVal Symbol As String) As Metafile
            Get
                Dim i As Integer = FindSecurityBySymbol(Symbol)
                If i = -1 Then Return Nothing
                Return m_Securities(i)
            End Get
        End Property

        Public Function FindSecurityBySymbol(ByVal Symbol As String) As Integer
            Return m_Securities.FindIndex(Function(s) String.Equals(s.Symbol, Trim(Symbol), StringComparison.OrdinalIgnoreCase))
        End Function

        Private Shared Function Text(ByVal b As Byte(), ByVal Offset As Integer, ByVal Length As Integer) As String
            Dim s As String = System.Text.Encoding.GetEncoding(28591).GetString(b, Offset, Length)
            Dim nul As Integer = s.IndexOf(ChrW(0))
            If nul >= 0 Then s = s.Substring(0, nul)
            Return s.Trim()
        End Function
    End Class

    ''' <summary>Portfolios kept by the folder string they were opened with.</summary>
    Public Class PortfolioGroup
        Private ReadOnly m_Portfolios As New Dictionary(Of String, Portfolio)

        Public Sub Add(ByVal Folder As Portfolio)
            m_Portfolios(Folder.Folder) = Folder
        End Sub

        Public ReadOnly Property Portfolio(ByVal Folder As String) As Portfolio
            Get
                Return m_Portfolios(Folder)
            End Get
        End Property
    End Class

End Namespace
