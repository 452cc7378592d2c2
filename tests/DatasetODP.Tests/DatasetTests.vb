''' <summary>
''' Each test starts from Queried, which resets EMP to three rows, logs on as scott and presses
''' Query before driving the main window's buttons. The grid's bound DataTable is checked against
''' EMP as read through Sql on a separate connection, the way another user would see it.
''' </summary>
Public Class DatasetTests

    <Fact>
    Sub QueryFillsGridInEmpnoOrderAndEnablesUpdate()
        Dim main As frmDatasetODP = Queried()
        Dim emp As DataTable = Grid(main)
        Assert.Equal("EMPNO,ENAME,JOB,MGR,HIREDATE,SAL,COMM,DEPTNO", String.Join(",", emp.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName)))
        ' EMP was filled with 7900, 7369 and 7499 in that order, so this order comes from the
        ' query and not from insertion.
        Assert.Equal({7369D, 7499D, 7900D}, emp.Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("EMPNO"))))
        Assert.Equal("EMP", emp.TableName)
        Assert.True(main.cmdUpdate.Enabled)
        main.Close()
    End Sub

    <Fact>
    Sub QueryWithoutOpenConnectionShowsErrorAndDisablesUpdate()
        Dim main As frmDatasetODP = Queried()
        p_odpConn = New OracleConnection()
        ' Set up before the click, because the error box is modal and PerformClick returns only
        ' once it closes.
        Dim caption As Func(Of String) = CloseMessageBox()
        main.cmdQuery.PerformClick()
        Assert.Equal(main.Text, caption())
        Assert.False(main.cmdUpdate.Enabled)
        main.Close()
    End Sub

    <Fact>
    Sub UpdateWritesNewEditedAndDeletedRows()
        Dim main As frmDatasetODP = Queried()
        Dim emp As DataTable = Grid(main)
        ' SMITH has no commission, so the edit rests on the IS NULL half of the checks.
        emp.Rows(0)("EMPNO") = 7370
        emp.Rows(0)("ENAME") = "SMYTHE"
        emp.Rows(1).Delete()
        emp.Rows.Add(7934, "MILLER", "CLERK", 7782, New Date(1982, 1, 23), 1300, DBNull.Value, 10)
        main.cmdUpdate.PerformClick()
        Dim rows As DataTable = Sql("SELECT EMPNO, ENAME, HIREDATE FROM EMP ORDER BY EMPNO")
        Assert.Equal({"7370 SMYTHE", "7900 JAMES", "7934 MILLER"}, rows.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString() & " " & r(1).ToString()))
        Assert.Equal(New Date(1982, 1, 23), rows.Rows(2)("HIREDATE"))
        ' A successful Update leaves no pending changes, so every row it wrote was accepted.
        Assert.Null(emp.GetChanges())
        main.Close()
    End Sub

    <Fact>
    Sub UpdateOfRowChangedSinceQueryRaisesConcurrencyErrorAndKeepsChange()
        Dim main As frmDatasetODP = Queried()
        ' Another session raises ALLEN's salary from 1600 to 1700 after the grid was read, so the
        ' row's original values no longer match EMP.
        Sql("UPDATE EMP SET SAL = 1700 WHERE EMPNO = @p0", 7499)
        Dim allen As DataRow = Grid(main).Rows(1)
        allen("JOB") = "MANAGER"
        Dim caption As Func(Of String) = CloseMessageBox()
        main.cmdUpdate.PerformClick()
        Assert.Equal(main.Text, caption())
        Assert.StartsWith("Concurrency violation", allen.RowError)
        ' The failed row keeps its edit and stays Modified, while EMP still holds SALESMAN.
        Assert.Equal(DataRowState.Modified, allen.RowState)
        Assert.Equal("SALESMAN", Sql("SELECT JOB FROM EMP WHERE EMPNO = @p0", 7499).Rows(0)(0))
        main.cmdQuery.PerformClick()
        Assert.Equal(1700D, CDec(Grid(main).Rows(1)("SAL")))
        main.Close()
    End Sub

End Class
