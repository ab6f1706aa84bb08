' Replacement for Microsoft ActiveX Data Objects (ADODB, COM), which Mono does not have.
' The program's Access files (the "Microsoft Access Driver" connection string, DBQ=<file>) are SQLite
' databases here, opened through Mono's Mono.Data.Sqlite. The Access idioms of the program's SQL
' (#date# literals, TRUE/yes/No) are translated; ? parameters are SQLite's own. A Provider=SQLOLEDB
' connection is the maker's licence and message server: it always refuses, and State stays 0.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Enum CursorLocationEnum
        adUseServer = 2
        adUseClient = 3
        adUseClientBatch = 3
    End Enum

    Public Enum CursorTypeEnum
        adOpenForwardOnly = 0
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockReadOnly = 1
    End Enum

    Public Enum CommandTypeEnum
        adCmdText = 1
    End Enum

    Public Enum DataTypeEnum
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Class Connection
        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
        Public Property ConnectionTimeout As Integer = 15
        Friend Db As SqliteConnection
        Friend Tx As SqliteTransaction

        Public ReadOnly Property State As Integer
            Get
                Return If(Db Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        ''' <summary>
        ''' UserID, Password and Options are ignored here, while ADO hands them to the provider; a
        ''' second Open also replaces Db without closing it, where ADO raises an error on an open
        ''' connection.
        ''' </summary>
        Public Sub Open(ByVal ConnectionString As String, Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As Integer = -1)
            Dim file As String = ""
            Dim server As Boolean = False
            For Each part As String In ConnectionString.Split(";"c)
                Dim kv() As String = part.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim.Equals("DBQ", StringComparison.OrdinalIgnoreCase) Then file = kv(1).Trim
                If kv(0).Trim.Equals("Provider", StringComparison.OrdinalIgnoreCase) Then server = True
            Next
            ' No server is to be had: SQLOLEDB (and any other provider) is refused, whatever else the string holds.
            If server OrElse file = "" Then Throw New COMException("[DBNETLIB] The server does not exist or access is denied.", &H80004005)
            file = file.Replace("\"c, Path.DirectorySeparatorChar)
            If Not IO.File.Exists(file) Then Throw New COMException("Could not find file '" & file & "'.", &H80004005)
            Dim cn As New SqliteConnection("Data Source=" & file)
            cn.Open()
            Db = cn
        End Sub

        Public Sub Close()
            ' Closing a closed connection does nothing here, whereas ADO raises an error.
            If Db Is Nothing Then Exit Sub
            Db.Dispose()
            Db = Nothing
            Tx = Nothing
        End Sub

        ''' <summary>
        ''' ADO's Execute returns a Recordset; this one returns nothing, so the rows of a query can
        ''' be read only through Recordset.Open.
        ''' </summary>
        Public Sub Execute(ByVal CommandText As String)
            Dim cmd As New Command With {.ActiveConnection = Me, .CommandText = CommandText}
            cmd.Execute()
        End Sub

        Public Sub BeginTrans()
            Tx = OpenDb().BeginTransaction()
        End Sub

        Public Sub CommitTrans()
            Tx.Commit()
            Tx = Nothing
        End Sub

        Public Sub RollbackTrans()
            Tx.Rollback()
            Tx = Nothing
        End Sub

        Friend Function OpenDb() As SqliteConnection
            If Db Is Nothing Then Throw New COMException("Operation is not allowed when the object is closed.", &H800A0E78)
            Return Db
        End Function
    End Class

    Public Class Parameter
        Friend Value As Object
    End Class

    Public Class Parameters
        Friend ReadOnly List As New List(Of Parameter)

        Public Sub Append(ByVal Item As Parameter)
            List.Add(Item)
        End Sub
    End Class

    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdText
        Public ReadOnly Property Parameters As New Parameters

        ''' <summary>Name, type, direction and size mean nothing to SQLite; ? takes the values in order.</summary>
        Public Function CreateParameter(ByVal Name As String, ByVal Type As DataTypeEnum, ByVal Direction As ParameterDirectionEnum, ByVal Size As Integer, ByVal Value As Object) As Parameter
            Return New Parameter With {.Value = Value}
        End Function

        Public Sub Execute()
            Using cmd As SqliteCommand = Prepare()
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Friend Function Prepare() As SqliteCommand
            Dim cmd As SqliteCommand = ActiveConnection.OpenDb().CreateCommand()
            cmd.Transaction = ActiveConnection.Tx
            cmd.CommandText = JetToSqlite(CommandText)
            For Each p As Parameter In Parameters.List
                cmd.Parameters.Add(New SqliteParameter With {.Value = p.Value})
            Next
            Return cmd
        End Function

        ''' <summary>
        ''' Rewrites the Jet idioms outside quoted text and [names]: #dd-MMM-yyyy#, #MM/dd/yyyy#
        ''' and #yyyy-MM-dd# become 'yyyy-MM-dd HH:mm:ss' text (how the DATETIME columns hold dates), TRUE and yes
        ''' become 1, FALSE and No become 0.
        ''' </summary>
        Friend Shared Function JetToSqlite(ByVal Sql As String) As String
            Dim sb As New StringBuilder
            Dim i As Integer = 0
            While i < Sql.Length
                Dim c As Char = Sql(i)
                If c = "'"c OrElse c = "["c Then
                    Dim close As Integer = Sql.IndexOf(If(c = "["c, "]"c, "'"c), i + 1)
                    If close < 0 Then close = Sql.Length - 1
                    sb.Append(Sql, i, close - i + 1)
                    i = close + 1
                ElseIf c = "#"c Then
                    Dim close As Integer = Sql.IndexOf("#"c, i + 1)
                    Dim d As Date = ParseJetDate(Sql.Substring(i + 1, close - i - 1))
                    sb.Append("'").Append(d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)).Append("'")
                    i = close + 1
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    Dim j As Integer = i
                    While j < Sql.Length AndAlso (Char.IsLetterOrDigit(Sql(j)) OrElse Sql(j) = "_"c)
                        j += 1
                    End While
                    Dim word As String = Sql.Substring(i, j - i)
                    Select Case word.ToUpperInvariant
                        Case "TRUE", "YES" : sb.Append("1")
                        Case "FALSE", "NO" : sb.Append("0")
                        Case Else : sb.Append(word)
                    End Select
                    i = j
                Else
                    sb.Append(c)
                    i += 1
                End If
            End While
            Return sb.ToString
        End Function

        ' The program formats these dates with the current culture (month names, date separator).
        Private Shared Function ParseJetDate(ByVal Text As String) As Date
            Dim formats() As String = {"dd-MMM-yyyy", "MM/dd/yyyy", "M/d/yyyy", "yyyy-MM-dd"}
            Dim d As Date
            If Date.TryParseExact(Text.Trim, formats, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            Return Date.ParseExact(Text.Trim, formats, CultureInfo.InvariantCulture, DateTimeStyles.None)
        End Function
    End Class

    ''' <summary>Reads every row at Open; NULL comes back as DBNull, DATETIME as Date, YESNO as Boolean.</summary>
    Public Class Recordset
        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
        Friend Names As New List(Of String)
        Friend Rows As New List(Of Object())
        Friend Position As Integer
        Private ReadOnly m_Fields As Fields

        Public Sub New()
            m_Fields = New Fields(Me)
        End Sub

        ''' <summary>
        ''' CursorType, LockType and Options take no effect: every row is read at once, so even a
        ''' forward-only recordset can go back with MoveFirst.
        ''' </summary>
        Public Sub Open(ByVal Source As Object, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly, Optional ByVal Options As Integer = -1)
            Dim cmd As Command = TryCast(Source, Command)
            If cmd Is Nothing Then cmd = New Command With {.ActiveConnection = CType(ActiveConnection, Connection), .CommandText = CStr(Source)}
            ' Opening a recordset that is already open clears it here, where ADO raises an error.
            Close()
            Using sc As SqliteCommand = cmd.Prepare(), reader As SqliteDataReader = sc.ExecuteReader()
                For i As Integer = 0 To reader.FieldCount - 1
                    Names.Add(reader.GetName(i))
                Next
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    Rows.Add(row)
                End While
            End Using
        End Sub

        ''' <summary>Open while it holds the columns of a query; a command that returns no rows leaves it closed, as in ADO.</summary>
        Public ReadOnly Property State As Integer
            Get
                Return If(Names.Count > 0, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return Position >= Rows.Count
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return m_Fields
            End Get
        End Property

        Public Sub MoveFirst()
            Position = 0
        End Sub

        Public Sub MoveNext()
            ' No check is made at EOF, unlike ADO, which raises an error; Position just keeps
            ' growing and EOF stays True.
            Position += 1
        End Sub

        Public Sub Close()
            Names.Clear()
            Rows.Clear()
            Position = 0
        End Sub
    End Class

    Public Class Fields
        Private ReadOnly m_Owner As Recordset

        Friend Sub New(ByVal Owner As Recordset)
            m_Owner = Owner
        End Sub

        ''' <summary>By column name (any case) or by 0-based position.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Dim i As Integer
                If TypeOf Index Is String Then
                    i = m_Owner.Names.FindIndex(Function(n) n.Equals(CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If i < 0 Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
                Else
                    ' A number is not checked here; one out of range fails only when Value is
                    ' read, and then with a .NET exception rather than ADO's error.
                    i = CInt(Index)
                End If
                Return New Field(m_Owner, i)
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly m_Owner As Recordset
        Private ReadOnly m_Index As Integer

        Friend Sub New(ByVal Owner As Recordset, ByVal Index As Integer)
            m_Owner = Owner
            m_Index = Index
        End Sub

        Public ReadOnly Property Value As Object
            Get
                ' Value is read-only here, unlike ADO's writable Field.Value; at EOF the list
                ' index throws ArgumentOutOfRangeException instead of ADO's BOF/EOF error.
                Return m_Owner.Rows(m_Owner.Position)(m_Index)
            End Get
        End Property
    End Class

End Namespace
