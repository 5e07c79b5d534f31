Imports System.IO
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>
''' xUnit builds a new instance for each test, so each test gets its own form, its own failure list
''' and a database file that did not exist before, and no test sees another's changes.
''' </summary>
Public Class EmployeeUpdateTests
    Implements IDisposable

    Private ReadOnly form As New frmEmp()
    Private ReadOnly failures As New List(Of Exception)

    Public Sub New()
        ' Collects exceptions that Windows Forms reports through Application.ThreadException, so a
        ' test can check that loading raised none instead of relying on a thrown exception.
        AddHandler Application.ThreadException, Sub(sender, e) failures.Add(e.Exception)
        ' Set before Show and LoadDataSet. Database below opens the file named by the same
        ' variable, so its queries read the file the form is expected to have written.
        Environment.SetEnvironmentVariable("SCOTT_DB", Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".db"))
        form.Show()
        form.LoadDataSet()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Opens a new connection for each query and returns the first column of the first row. SQLite
    ''' integers come back as Long, which is why the assertions compare with 900L and 0L.
    ''' </summary>
    Private Function Database(sql As String) As Object
        Using connection As New SqliteConnection("Data Source=" & Environment.GetEnvironmentVariable("SCOTT_DB"))
            connection.Open()
            Return New SqliteCommand(sql, connection).ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Find works because dsBob makes EMPNO the EMP key. It returns Nothing for an unknown number.
    ''' </summary>
    Private Function Employee(empno As Decimal) As DataRow
        Return form.objdsBob.Tables("EMP").Rows.Find(empno)
    End Function

    <Fact>
    Public Sub LoadShowsDepartmentsWithOnlyTheirOwnEmployees()
        Assert.Empty(failures)
        Assert.Equal(4, form.objdsBob.Tables("DEPT").Rows.Count)
        Assert.Equal(7, form.objdsBob.Tables("EMP").Rows.Count)

        ' Position 2 is the third DEPT row, which the test expects to be department 30. The child
        ' list bound through DEPT.DEPT_EMP then holds only that department's employees.
        form.BindingContext(form.objdsBob, "DEPT").Position = 2
        Dim employees As CurrencyManager = CType(form.BindingContext(form.objdsBob, "DEPT.DEPT_EMP"), CurrencyManager)
        Assert.Equal(3, employees.Count)
        For Each employee As DataRowView In employees.List
            Assert.Equal(30D, employee("DEPTNO"))
        Next
    End Sub

    <Fact>
    Public Sub UpdateSendsEditsAddsAndDeletesOnce()
        Employee(7369D)("SAL") = 900D
        form.objdsBob.Tables("EMP").Rows.Add(8000D, "NEWMAN", "CLERK", 7566D, New DateTime(1990, 1, 2), 1000D, DBNull.Value, 20D)
        Employee(7521D).Delete()

        form.UpdateDataSet()

        Assert.Equal(900L, Database("SELECT SAL FROM EMP WHERE EMPNO = 7369"))
        Assert.Equal("NEWMAN", Database("SELECT ENAME FROM EMP WHERE EMPNO = 8000"))
        Assert.Equal(0L, Database("SELECT COUNT(*) FROM EMP WHERE EMPNO = 7521"))

        ' Nothing is pending after the first update, so the second UpdateDataSet must send nothing
        ' and leave this 950 in place rather than write 900 again.
        Database("UPDATE EMP SET SAL = 950 WHERE EMPNO = 7369")
        form.UpdateDataSet()
        Assert.Equal(950L, Database("SELECT SAL FROM EMP WHERE EMPNO = 7369"))
    End Sub

    <Fact>
    Public Sub UpdateDeletesADepartmentAfterItsEmployeesAreMovedOrDeleted()
        Employee(7499D)("DEPTNO") = 20D
        ' By default, the foreign key from DEPT_EMP cascades the delete to the employees still in
        ' 30. Of the 3 employees in department 30, 7499 has moved, so 2 go and 7 − 2 = 5 remain.
        form.objdsBob.Tables("DEPT").Rows.Find(30D).Delete()

        form.UpdateDataSet()

        Assert.Equal(0L, Database("SELECT COUNT(*) FROM DEPT WHERE DEPTNO = 30"))
        Assert.Equal(20L, Database("SELECT DEPTNO FROM EMP WHERE EMPNO = 7499"))
        Assert.Equal(5L, Database("SELECT COUNT(*) FROM EMP"))
    End Sub

    <Fact>
    Public Sub CancelAllDropsPendingChanges()
        Employee(7369D)("SAL") = 900D
        Employee(7521D).Delete()

        ' The click is expected to reject every pending change, so the following UpdateDataSet has
        ' nothing to send.
        CType(form.Controls("btnCancelAll"), Button).PerformClick()
        form.UpdateDataSet()

        Assert.Equal(800D, Employee(7369D)("SAL"))
        Assert.Equal(7, form.objdsBob.Tables("EMP").Rows.Count)
        Assert.Equal(800L, Database("SELECT SAL FROM EMP WHERE EMPNO = 7369"))
        Assert.Equal(7L, Database("SELECT COUNT(*) FROM EMP"))
    End Sub

    <Fact>
    Public Sub UpdateOfARowChangedBehindTheFormFailsAndKeepsTheEdit()
        Employee(7369D)("SAL") = 900D
        ' Only JOB changes here, yet the update must fail. This shows the UPDATE's WHERE compares
        ' JOB's original value too, and a DataAdapter raises DBConcurrencyException when that
        ' matches no row.
        Database("UPDATE EMP SET JOB = 'ANALYST' WHERE EMPNO = 7369")

        Assert.Throws(Of DBConcurrencyException)(Sub() form.UpdateDataSet())

        Assert.True(form.objdsBob.HasChanges())
        Assert.Equal(900D, Employee(7369D)("SAL"))
        Assert.Equal(800L, Database("SELECT SAL FROM EMP WHERE EMPNO = 7369"))
    End Sub

End Class
