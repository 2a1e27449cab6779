' Stand-in for the Jet OLE DB engine, which can't be had here (Mono's System.Data.OleDb only throws
' NotImplementedException): the System.Data.OleDb members that clsTable calls, handing the work to
' SQLite through Mono.Data.Sqlite. The file is the connection string's Data Source; when it is
' missing it is made from the schema beside it (Data100.sql for Data100.mdb). Of Jet's SQL it
' translates only what SQLite lacks, `delete * from`, and it binds ? by position as Jet does.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Implements IDisposable
        Private ReadOnly File As String
        Friend ReadOnly Sqlite As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(JetDate))
        End Sub

        Public Sub New(connectionString As String)
            File = CStr(New Common.DbConnectionStringBuilder() With {.ConnectionString = connectionString}("Data Source"))
            Sqlite = New SqliteConnection("Data Source=" & File)
        End Sub

        Public Sub Open()
            Dim fresh As Boolean = Not IO.File.Exists(File)
            Sqlite.Open()
            If fresh Then
                Using schema As SqliteCommand = Sqlite.CreateCommand()
                    schema.CommandText = IO.File.ReadAllText(IO.Path.ChangeExtension(File, ".sql"))
                    schema.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand With {.Connection = Me}
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Friend Connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        ''' <summary>The SQLite command for this Jet SQL, its parameters bound in order.</summary>
        Friend Function ToSqlite() As SqliteCommand
            Dim sql As String = Regex.Replace(CommandText, "^\s*delete\s+\*", "delete", RegexOptions.IgnoreCase)
            Dim command As SqliteCommand = Connection.Sqlite.CreateCommand()
            command.CommandText = sql
            For Each value As Object In Parameters
                command.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return command
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = ToSqlite()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of Object)

        Public Sub AddWithValue(name As String, value As Object)
            Add(value)
        End Sub
    End Class

    Public Class OleDbDataReader
        Implements IDisposable
        Private ReadOnly Reader As SqliteDataReader

        Friend Sub New(reader As SqliteDataReader)
            Me.Reader = reader
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Reader.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return Reader(name)
            End Get
        End Property

        Public Function Read() As Boolean
            Return Reader.Read()
        End Function

        Public Sub Close()
            Reader.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Reader.Dispose()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Private ReadOnly Command As OleDbCommand

        Public Sub New(command As OleDbCommand)
            Me.Command = command
        End Sub

        Public Function Fill(table As DataTable) As Integer
            Using adapter As New SqliteDataAdapter(Command.ToSqlite())
                Return adapter.Fill(table)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>Compares text as dates where both sides are dates, as Jet's Date/Time column does.</summary>
    <SqliteFunction(Name:="JETDATE", FuncType:=FunctionType.Collation)>
    Friend Class JetDate
        Inherits SqliteFunction

        Public Overrides Function Compare(param1 As String, param2 As String) As Integer
            If IsDate(param1) AndAlso IsDate(param2) Then Return Date.Compare(CDate(param1), CDate(param2))
            Return String.CompareOrdinal(param1, param2)
        End Function
    End Class
End Namespace
