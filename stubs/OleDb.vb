' Stand-in for System.Data.OleDb on the Jet provider, which Mono does not have: the members the
' program calls, handing on to SQLite through Mono.Data.Sqlite. The Access file named by the
' connection string is an SQLite file, made from schema.sql beside it when absent, and the Jet SQL
' the program writes is turned into SQLite's before it runs.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public ConnectionString As String
        Friend Sqlite As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(JetFormat))
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If Sqlite Is Nothing Then Return ConnectionState.Closed
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            Dim file As String = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Replace("\", "/")
            Dim schema As String = Path.Combine(Path.GetDirectoryName(file), "schema.sql")
            Dim create As Boolean = Not IO.File.Exists(file)
            Sqlite = New SqliteConnection("Data Source=" & file & ";Version=3;Default Timeout=5")
            Sqlite.Open()
            If create And IO.File.Exists(schema) Then
                Using c As New SqliteCommand(IO.File.ReadAllText(schema), Sqlite)
                    c.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
            Sqlite = Nothing
        End Sub

        Public Function BeginTransaction(ByVal level As IsolationLevel) As OleDbTransaction
            Return New OleDbTransaction(Sqlite.BeginTransaction(level))
        End Function
    End Class

    Public Class OleDbTransaction
        Friend Sqlite As SqliteTransaction

        Friend Sub New(ByVal transaction As SqliteTransaction)
            Sqlite = transaction
        End Sub

        Public Sub Commit()
            Sqlite.Commit()
        End Sub

        Public Sub Rollback()
            Sqlite.Rollback()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ' Jet binds by position, so the name is not used.
        Public Sub AddWithValue(ByVal name As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Public ReadOnly Parameters As New OleDbParameterCollection
        Private ReadOnly text As String
        Private ReadOnly connection As OleDbConnection
        Private ReadOnly transaction As OleDbTransaction

        Public Sub New(ByVal sql As String, ByVal con As OleDbConnection, Optional ByVal tran As OleDbTransaction = Nothing)
            text = sql
            connection = con
            transaction = tran
        End Sub

        ' Turns Jet SQL into SQLite's: "delete * from" loses its star, each ? outside a quoted
        ' literal becomes a numbered parameter, and a #date# literal becomes sortable text.
        Private Function Prepare() As SqliteCommand
            Dim sql As String = Regex.Replace(text, "^\s*delete\s+\*\s+from", "delete from", RegexOptions.IgnoreCase)
            Dim sb As New StringBuilder
            Dim quoted As Boolean = False
            Dim n As Integer = 0
            Dim i As Integer = 0
            While i < sql.Length
                Dim ch As Char = sql(i)
                If ch = "'"c Then
                    quoted = Not quoted
                    sb.Append(ch)
                ElseIf Not quoted And ch = "?"c Then
                    sb.Append("@p" & n)
                    n += 1
                ElseIf Not quoted And ch = "#"c And sql.IndexOf("#"c, i + 1) > i Then
                    Dim e As Integer = sql.IndexOf("#"c, i + 1)
                    sb.Append("'" & CDate(sql.Substring(i + 1, e - i - 1)).ToString("yyyy-MM-dd HH:mm:ss") & "'")
                    i = e
                Else
                    sb.Append(ch)
                End If
                i += 1
            End While
            Dim c As New SqliteCommand(sb.ToString(), connection.Sqlite)
            If transaction IsNot Nothing Then c.Transaction = transaction.Sqlite
            For p As Integer = 0 To Parameters.Values.Count - 1
                c.Parameters.AddWithValue("@p" & p, Parameters.Values(p))
            Next
            Return c
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = Prepare()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using c As SqliteCommand = Prepare()
                Return c.ExecuteScalar()
            End Using
        End Function

        ' The rows are read at once and the statement closed, so an open reader holds no lock.
        Public Function ExecuteReader() As OleDbDataReader
            Using c As SqliteCommand = Prepare()
                Using r As SqliteDataReader = c.ExecuteReader()
                    Return New OleDbDataReader(r)
                End Using
            End Using
        End Function

        Public Sub Dispose()
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly names As New List(Of String)
        Private ReadOnly rows As New List(Of Object())
        Private row As Integer = -1
        Private closed As Boolean

        Friend Sub New(ByVal r As SqliteDataReader)
            For i As Integer = 0 To r.FieldCount - 1
                names.Add(r.GetName(i))
            Next
            While r.Read()
                Dim values(r.FieldCount - 1) As Object
                r.GetValues(values)
                rows.Add(values)
            End While
        End Sub

        Public Function Read() As Boolean
            If closed Then Throw New InvalidOperationException("The reader is closed.")
            row += 1
            Return row < rows.Count
        End Function

        Public Function GetValue(ByVal i As Integer) As Object
            If closed Then Throw New InvalidOperationException("The reader is closed.")
            Return rows(row)(i)
        End Function

        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                Return GetValue(i)
            End Get
        End Property

        ' Like Jet, a column name matches whatever its case.
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase)))
            End Get
        End Property

        Public Sub Close()
            closed = True
        End Sub
    End Class

    Public Class OleDbDataAdapter
    End Class

    ' Jet's Format(value, 'Short Date') and the like, on the date text the program stores.
    <SqliteFunction(Name:="Format", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetFormat
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim d As Date
            If Date.TryParse(Convert.ToString(args(0)), d) Then Return Format(d, Convert.ToString(args(1)))
            Return args(0)
        End Function
    End Class

End Namespace
