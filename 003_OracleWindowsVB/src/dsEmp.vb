''' <summary>
''' The DataSet that Form1's grid shows: the EMP table, typed as OracleDataAdapter1's parameters
''' say, with EMPNO its key.
''' </summary>
Public Class dsEmp
    Inherits DataSet

    Public Sub New()
        Dim emp As DataTable = Tables.Add("EMP")
        emp.Columns.Add("EMPNO", GetType(Decimal))
        emp.Columns.Add("ENAME", GetType(String))
        emp.Columns.Add("JOB", GetType(String))
        emp.Columns.Add("MGR", GetType(Decimal))
        emp.Columns.Add("HIREDATE", GetType(DateTime))
        emp.Columns.Add("SAL", GetType(Decimal))
        emp.Columns.Add("COMM", GetType(Decimal))
        emp.Columns.Add("DEPTNO", GetType(Decimal))
        emp.PrimaryKey = New DataColumn() {emp.Columns("EMPNO")}
    End Sub
End Class
