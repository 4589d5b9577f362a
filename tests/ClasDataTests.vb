Imports ClasMirevik

Public Class ClasDataTests
    ''' <summary>
    ''' xUnit creates a new test-class instance for each test, so this ClasData is not shared
    ''' between tests.
    ''' </summary>
    Private ReadOnly data As New ClasData

    ''' <summary>A connection to a new database file with the table 学生 (学号, 成绩) and two rows.</summary>
    Private Function Connect() As Object
        ' Each call gets a new database file, so every test starts from the same two rows.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString & ".db")
        ' System.Data and ClasMirevik both hold an OleDbConnection here, so it is made by name.
        Dim conn As Object = Activator.CreateInstance(GetType(ClasData).Assembly.GetType("System.Data.OleDb.OleDbConnection"), "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file)
        Assert.True(data.ExeNonQuery("CREATE TABLE 学生 (学号 TEXT, 成绩 REAL)", conn))
        ' If either statement fails, ExeNonQuery returns False and the test stops here.
        Assert.True(data.ExeNonQuery("INSERT INTO 学生 VALUES ('A01', 80), ('A02', 70)", conn))
        Return conn
    End Function

    <Fact>
    Sub ScalarReturnsTheValueAndLeavesTheConnectionOpen()
        Dim conn = Connect()
        ' SQLite gives COUNT(*) as a 64-bit integer, hence 2L rather than 2.
        Assert.Equal(2L, data.GetExecuteScalar("SELECT COUNT(*) FROM 学生", conn))
        ' conn is typed Object, so State is read late-bound.
        Assert.Equal(ConnectionState.Open, conn.State)
        ' Invalid SQL makes GetExecuteScalar return Nothing rather than throw.
        Assert.Null(data.GetExecuteScalar("SELECT FROM", conn))
    End Sub

    <Fact>
    Sub TableHoldsTheQueryRows()
        Dim table As DataTable = data.GetDataToTable("SELECT 学号, 成绩 FROM 学生 ORDER BY 学号", Connect())
        Assert.Equal({"A01", "A02"}, table.Rows.Cast(Of DataRow).Select(Function(r) r("学号")))
    End Sub

    <Fact>
    Sub CommitKeepsOnlyAStatementThatChangedRowsAndClosesTheConnection()
        Dim conn = Connect()
        ' GetExecuteScalar works after ExeNonQueryCommit has closed the connection, so it must
        ' open the connection itself.
        Dim count = Function(sql As String) data.GetExecuteScalar("SELECT COUNT(*) FROM 学生 WHERE " & sql, conn)
        Assert.True(data.ExeNonQueryCommit("UPDATE 学生 SET 成绩 = 90 WHERE 学号 = 'A01'", conn))
        Assert.Equal(ConnectionState.Closed, conn.State)
        Assert.Equal(1L, count("成绩 = 90"))
        ' No row has 学号 'none'; zero changed rows make the call return False.
        Assert.False(data.ExeNonQueryCommit("UPDATE 学生 SET 成绩 = 0 WHERE 学号 = 'none'", conn))
        Assert.Equal(ConnectionState.Closed, conn.State)
        ' An unknown column also returns False, and the connection is still left closed.
        Assert.False(data.ExeNonQueryCommit("UPDATE 学生 SET 无此列 = 0", conn))
        Assert.Equal(ConnectionState.Closed, conn.State)
        ' Both scores, 90 and 70, are above 0, so neither failed update changed a row.
        Assert.Equal(2L, count("成绩 > 0"))
    End Sub

    <Fact>
    Sub NonQueryIsFalseForBadSql()
        ' A missing table makes ExeNonQuery return False instead of throwing.
        Assert.False(data.ExeNonQuery("DELETE FROM 无此表", Connect()))
    End Sub
End Class
