' Stand-in for the OleDb provider, which Mono does not implement. It is compiled into ClasMirevik
' only on non-Windows builds and keeps the members that ClasData calls, doing the work on the
' SQLite database file that the connection string's Data Source names (Mono.Data.Sqlite).
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim builder As New Common.DbConnectionStringBuilder With {.ConnectionString = connectionString}
            ' Only the Data Source key is read, and Provider and every other key are dropped, so
            ' the named file opens as SQLite. The real OleDbConnection instead loads the provider
            ' the string names.
            Sqlite = New SqliteConnection("Data Source=" & builder("Data Source").ToString)
        End Sub

        Public ReadOnly Property State() As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Sqlite.BeginTransaction())
        End Function
    End Class

    Public Class OleDbTransaction
        Friend ReadOnly Sqlite As SqliteTransaction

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

    Public Class OleDbCommand
        Private ReadOnly mCommand As SqliteCommand

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            mCommand = New SqliteCommand(cmdText, connection.Sqlite)
        End Sub

        Public WriteOnly Property Transaction() As OleDbTransaction
            Set(ByVal Value As OleDbTransaction)
                mCommand.Transaction = Value.Sqlite
            End Set
        End Property

        Public Function ExecuteScalar() As Object
            Return mCommand.ExecuteScalar()
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return mCommand.ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly mAdapter As SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            mAdapter = New SqliteDataAdapter(selectCommandText, selectConnection.Sqlite)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return mAdapter.Fill(dataSet)
        End Function
    End Class

End Namespace
