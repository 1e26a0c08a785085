' Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0), which is Windows-only, and for
' Mono's System.Data.OleDb, which is not implemented. It holds only the members ClassDataBase calls
' and hands the work on to Mono.Data.Sqlite: the connection string's "Data Source" names an SQLite
' database file in place of the .mdb. Its other keys (database password, workgroup) are not used.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As Guid = Guid.NewGuid()
        Public Shared ReadOnly Columns As Guid = Guid.NewGuid()
    End Class

    Public Class OleDbConnection
        Friend Sqlite As SqliteConnection
        Public ConnectionString As String

        ''' <summary>
        ''' Like Jet, fails for a file that does not exist or is not a database.
        ''' </summary>
        Public Sub Open()
            Dim jet As New Common.DbConnectionStringBuilder()
            jet.ConnectionString = ConnectionString
            Sqlite = New SqliteConnection("Data Source=" & CStr(jet("Data Source")) & ";FailIfMissing=True")
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
        End Sub

        ''' <summary>
        ''' The restrictions take SQLite's layout, which is Jet's: catalog, schema, table, type.
        ''' </summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            Dim names As String() = Array.ConvertAll(restrictions, Function(r) If(r Is Nothing, Nothing, r.ToString()))
            Return Sqlite.GetSchema(If(schema = OleDbSchemaGuid.Tables, "Tables", "Columns"), names)
        End Function

        Public Function BeginTransaction(ByVal level As IsolationLevel) As OleDbTransaction
            Return New OleDbTransaction With {.Sqlite = Sqlite.BeginTransaction(level)}
        End Function

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function
    End Class

    Public Class OleDbTransaction
        Friend Sqlite As SqliteTransaction

        Public Sub Commit()
            Sqlite.Commit()
        End Sub

        Public Sub Rollback()
            Sqlite.Rollback()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Friend Sqlite As SqliteCommand
        Public Transaction As OleDbTransaction

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            Sqlite = New SqliteCommand(sql, connection.Sqlite)
        End Sub

        Public Property CommandText() As String
            Get
                Return Sqlite.CommandText
            End Get
            Set(ByVal Value As String)
                Sqlite.CommandText = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns the rows the statement changed, and 0 for one that changes none, as Jet does
        ''' (SQLite's own count repeats the previous statement's after CREATE or DROP).
        ''' </summary>
        Public Function ExecuteNonQuery() As Integer
            Dim before As Long = TotalChanges()
            Bind().ExecuteNonQuery()
            Return CInt(TotalChanges() - before)
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader With {.Sqlite = Bind().ExecuteReader()}
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub

        Private Function TotalChanges() As Long
            Using count As New SqliteCommand("SELECT total_changes()", Sqlite.Connection)
                Return CLng(count.ExecuteScalar())
            End Using
        End Function

        Friend Function Bind() As SqliteCommand
            If Transaction IsNot Nothing Then Sqlite.Transaction = Transaction.Sqlite
            Return Sqlite
        End Function
    End Class

    Public Class OleDbDataReader
        Friend Sqlite As SqliteDataReader

        Public Function GetSchemaTable() As DataTable
            Return Sqlite.GetSchemaTable()
        End Function

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public SelectCommand As OleDbCommand

        Public Function Fill(ByVal data As DataSet) As Integer
            Using adapter As New SqliteDataAdapter(SelectCommand.Bind())
                Return adapter.Fill(data)
            End Using
        End Function
    End Class

End Namespace
