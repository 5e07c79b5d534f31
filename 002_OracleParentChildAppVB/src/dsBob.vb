''' <summary>
''' The DataSet that frmEmp edits: DEPT and EMP, typed as the adapters' parameters say, with their
''' keys and the relation DEPT_EMP (and its foreign key) from DEPT.DEPTNO to EMP.DEPTNO.
''' </summary>
Public Class dsBob
    Inherits DataSet

    Public Sub New()
        Dim dept As DataTable = Tables.Add("DEPT")
        dept.Columns.Add("DEPTNO", GetType(Decimal))
        dept.Columns.Add("DNAME", GetType(String))
        dept.Columns.Add("LOC", GetType(String))
        dept.PrimaryKey = New DataColumn() {dept.Columns("DEPTNO")}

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

        Relations.Add("DEPT_EMP", dept.Columns("DEPTNO"), emp.Columns("DEPTNO"))
    End Sub
End Class
