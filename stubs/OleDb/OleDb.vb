' Stand-in for the Access database engine behind System.Data.OleDb, which can't be had here (Mono's
' OleDb is not implemented and the ACE provider exists only on Windows). Only the members the
' programs call, handing the work on to SQLite through Mono.Data.Sqlite: the .mdb files named by
' "Data Source" are SQLite databases made from the schema that ships with the settings program.
' Text compares as in Access, without regard to case: INSTR in a query is AccessInStr below, and the
' schema gives Singer_Name COLLATE NOCASE for "=".
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private _connectionString As String = ""
        Friend Sqlite As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(AccessInStr))
        End Sub

        Public Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                If Sqlite IsNot Nothing Then Throw New InvalidOperationException("The connection is open.")
                _connectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Opens the file named by "Data Source", where "\" is a path separator. The provider and
        ''' password parts are ignored.
        ''' </summary>
        Public Sub Open()
            If Sqlite IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Dim source As Match = Regex.Match(_connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase)
            If Not source.Success Then Throw New InvalidOperationException("The connection string names no Data Source.")
            Dim path As String = source.Groups(1).Value.Replace("\", "/")
            If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("Database file not found.", path)
            Dim connection As New SqliteConnection("Data Source=" & path)
            connection.Open()
            Sqlite = connection
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then
                Sqlite.Close()
                Sqlite = Nothing
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
            _connectionString = ""
        End Sub
    End Class

    ''' <summary>
    ''' Access's InStr(text, part) in a query: the 1-based position of part in text without regard to
    ''' case, 0 when it is not there, Null when either is Null. It takes the place of SQLite's instr.
    ''' </summary>
    <SqliteFunction(Name:="INSTR", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class AccessInStr
        Inherits SqliteFunction

        Public Overrides Function Invoke(args() As Object) As Object
            If IsDBNull(args(0)) OrElse IsDBNull(args(1)) Then Return DBNull.Value
            Return Convert.ToString(args(0)).IndexOf(Convert.ToString(args(1)), StringComparison.OrdinalIgnoreCase) + 1
        End Function
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>"?" placeholders take the values in the order they were added, whatever the names.</summary>
        Public Sub AddWithValue(parameterName As String, value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String, conn As OleDbConnection)
            CommandText = cmdText
            Connection = conn
        End Sub

        Private Function Prepare() As SqliteCommand
            If Connection Is Nothing OrElse Connection.Sqlite Is Nothing Then
                Throw New InvalidOperationException("The connection is not open.")
            End If
            Dim sql As String = CommandText
            ' Access's "SELECT TOP n ..." is SQLite's "SELECT ... LIMIT n".
            Dim top As Match = Regex.Match(sql, "^\s*SELECT\s+TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
            If top.Success Then sql = "SELECT " & sql.Substring(top.Length) & " LIMIT " & top.Groups(1).Value
            Dim command As New SqliteCommand(sql, Connection.Sqlite)
            For Each value As Object In Parameters.Values
                command.Parameters.Add(New SqliteParameter() With {.Value = value})
            Next
            Return command
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Prepare().ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Prepare().ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Public ReadOnly Property FieldCount As Integer
            Get
                Return reader.FieldCount
            End Get
        End Property

        ''' <summary>The column's value by name, matched case-insensitively.</summary>
        Default Public ReadOnly Property Item(name As String) As Object
            Get
                For i As Integer = 0 To reader.FieldCount - 1
                    If String.Equals(reader.GetName(i), name, StringComparison.OrdinalIgnoreCase) Then Return reader.GetValue(i)
                Next
                Throw New IndexOutOfRangeException(name)
            End Get
        End Property

        Public Sub Close()
            reader.Close()
        End Sub
    End Class

End Namespace
