' Runs SQL text against an OleDb connection that the caller supplies and owns. One method reads a
' single value, one fills a DataTable, and two run statements that change data, one of them inside
' a transaction. The scalar read leaves the connection open, while both statement runners close it
' afterward.
Imports System.Data.OleDb

Public Class ClasData

    Public Function GetExecuteScalar(ByVal strSql As String, ByVal Conn As OleDbConnection) As Object
        If Conn.State = ConnectionState.Closed Then Conn.Open()
        Dim myOleDbCommand As OleDbCommand
        Try
            myOleDbCommand = New OleDbCommand(strSql, Conn)
            GetExecuteScalar = myOleDbCommand.ExecuteScalar()
        Catch ex As Exception
            ' Any failure, such as bad SQL, yields Nothing, the same result as a query that finds
            ' no row.
            GetExecuteScalar = Nothing
        End Try
    End Function

    Public Function GetDataToTable(ByVal strSql As String, ByVal conn As OleDbConnection) As DataTable
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(strSql, conn)
        da.Fill(ds)
        ' Only the first result set is returned; Fill opens and closes a closed connection by
        ' itself, and errors propagate to the caller.
        GetDataToTable = ds.Tables(0)
    End Function

    Public Function ExeNonQueryCommit(ByVal strSql As String, ByVal conn As OleDbConnection) As Boolean '需要提交
        If conn.State = ConnectionState.Closed Then conn.Open()
        Dim mytran As OleDbTransaction = conn.BeginTransaction
        Dim mycommand As OleDbCommand = New OleDbCommand(strSql, conn)
        mycommand.Transaction = mytran
        Try
            ' Commits only when at least one row is affected; zero rows leaves the transaction
            ' uncommitted and returns the default False.
            If mycommand.ExecuteNonQuery > 0 Then
                mytran.Commit()
                ExeNonQueryCommit = True
            End If
        Catch ex As Exception
            mytran.Rollback()
            ExeNonQueryCommit = False
        Finally
            conn.Close()
        End Try
    End Function

    Public Function ExeNonQuery(ByVal strSql As String, ByVal conn As OleDbConnection) As Boolean '都无需提交
        If conn.State = ConnectionState.Closed Then conn.Open()
        Dim myOleDbCommand As OleDbCommand = New OleDbCommand(strSql, conn)
        Try
            myOleDbCommand.ExecuteNonQuery()
            ExeNonQuery = True
        Catch ex As Exception
            ExeNonQuery = False
        Finally
            conn.Close()
        End Try
    End Function


End Class
