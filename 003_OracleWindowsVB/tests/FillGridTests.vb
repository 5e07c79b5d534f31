Imports System.IO
Imports Xunit

Public Class FillGridTests

    <Fact>
    Public Sub FillGridPutsEveryEmployeeIntoTheGrid()
        ' A new file for each run, set before Form1 is created.
        Environment.SetEnvironmentVariable("SCOTT_DB", Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".db"))
        Using form As New Form1()
            form.Show()
            Dim grid As DataGrid = CType(form.Controls("DataGrid1"), DataGrid)
            ' PerformClick runs btnFill's Click handler at once, so the grid is filled when the
            ' next line reads it.
            CType(form.Controls("btnFill"), Button).PerformClick()

            Dim emp As DataTable = CType(grid.DataSource, DataSet).Tables("EMP")
            Assert.Equal(7, emp.Rows.Count)
            Dim ward As DataRow = emp.Rows.Find(7521D)
            Assert.Equal("WARD", ward("ENAME"))
            Assert.Equal("SALESMAN", ward("JOB"))
            Assert.Equal(7698D, ward("MGR"))
            Assert.Equal(New DateTime(1981, 2, 22), ward("HIREDATE"))
            Assert.Equal(1250.5D, ward("SAL"))
            Assert.Equal(500D, ward("COMM"))
            Assert.Equal(30D, ward("DEPTNO"))
            ' EMPNO 7839 has no commission, which arrives as DBNull rather than 0.
            Assert.Equal(DBNull.Value, emp.Rows.Find(7839D)("COMM"))
            ' Also checks that the grid's own binding sees all 7 rows.
            Assert.Equal(7, form.BindingContext(grid.DataSource, grid.DataMember).Count)
        End Using
    End Sub

End Class
