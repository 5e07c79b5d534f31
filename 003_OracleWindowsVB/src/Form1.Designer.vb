Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents btnFill As System.Windows.Forms.Button
    Friend WithEvents OracleDataAdapter1 As System.Data.OracleClient.OracleDataAdapter
    Friend WithEvents OracleSelectCommand1 As System.Data.OracleClient.OracleCommand
    Friend WithEvents OracleInsertCommand1 As System.Data.OracleClient.OracleCommand
    Friend WithEvents OracleUpdateCommand1 As System.Data.OracleClient.OracleCommand
    Friend WithEvents OracleDeleteCommand1 As System.Data.OracleClient.OracleCommand
    Friend WithEvents OracleConnection1 As System.Data.OracleClient.OracleConnection
    Friend WithEvents DsEmp1 As OracleWindowsVB.dsEmp

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.btnFill = New System.Windows.Forms.Button
        Me.OracleDataAdapter1 = New System.Data.OracleClient.OracleDataAdapter
        Me.OracleDeleteCommand1 = New System.Data.OracleClient.OracleCommand
        Me.OracleConnection1 = New System.Data.OracleClient.OracleConnection
        Me.OracleInsertCommand1 = New System.Data.OracleClient.OracleCommand
        Me.OracleSelectCommand1 = New System.Data.OracleClient.OracleCommand
        Me.OracleUpdateCommand1 = New System.Data.OracleClient.OracleCommand
        Me.DsEmp1 = New dsEmp
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsEmp1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGrid1
        '
        Me.DataGrid1.DataMember = "EMP"
        Me.DataGrid1.DataSource = Me.DsEmp1
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(16, 56)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(352, 200)
        Me.DataGrid1.TabIndex = 0
        '
        'btnFill
        '
        Me.btnFill.Location = New System.Drawing.Point(16, 16)
        Me.btnFill.Name = "btnFill"
        Me.btnFill.TabIndex = 1
        Me.btnFill.Text = "Fill Grid"
        '
        'OracleDataAdapter1
        '
        Me.OracleDataAdapter1.DeleteCommand = Me.OracleDeleteCommand1
        Me.OracleDataAdapter1.InsertCommand = Me.OracleInsertCommand1
        Me.OracleDataAdapter1.SelectCommand = Me.OracleSelectCommand1
        Me.OracleDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "EMP", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("EMPNO", "EMPNO"), New System.Data.Common.DataColumnMapping("ENAME", "ENAME"), New System.Data.Common.DataColumnMapping("JOB", "JOB"), New System.Data.Common.DataColumnMapping("MGR", "MGR"), New System.Data.Common.DataColumnMapping("HIREDATE", "HIREDATE"), New System.Data.Common.DataColumnMapping("SAL", "SAL"), New System.Data.Common.DataColumnMapping("COMM", "COMM"), New System.Data.Common.DataColumnMapping("DEPTNO", "DEPTNO")})})
        Me.OracleDataAdapter1.UpdateCommand = Me.OracleUpdateCommand1
        '
        'OracleDeleteCommand1
        '
        Me.OracleDeleteCommand1.CommandText = "DELETE FROM EMP WHERE (EMPNO = :Original_EMPNO) AND (COMM = :Original_COMM OR :O" & _
        "riginal_COMM IS NULL AND COMM IS NULL) AND (DEPTNO = :Original_DEPTNO OR :Origin" & _
        "al_DEPTNO IS NULL AND DEPTNO IS NULL) AND (ENAME = :Original_ENAME OR :Original" & _
        "_ENAME IS NULL AND ENAME IS NULL) AND (HIREDATE = :Original_HIREDATE OR :Origina" & _
        "l_HIREDATE IS NULL AND HIREDATE IS NULL) AND (JOB = :Original_JOB OR :Original_J" & _
        "OB IS NULL AND JOB IS NULL) AND (MGR = :Original_MGR OR :Original_MGR IS NULL AN" & _
        "D MGR IS NULL) AND (SAL = :Original_SAL OR :Original_SAL IS NULL AND SAL IS NULL" & _
        ")"
        Me.OracleDeleteCommand1.Connection = Me.OracleConnection1
        Me.OracleDeleteCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":Original_EMPNO", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "EMPNO", System.Data.DataRowVersion.Original, Nothing))
        Me.OracleDeleteCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":Original_COMM", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "COMM", System.Data.DataRowVersion.Original, Nothing))
        Me.OracleDeleteCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":Original_DEPTNO", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(2, Byte), CType(0, Byte), "DEPTNO", System.Data.DataRowVersion.Original, Nothing))
        Me.OracleDeleteCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":Original_ENAME", System.Data.OracleClient.OracleType.VarChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ENAME", System.Data.DataRowVersion.Original, Nothing))
        Me.OracleDeleteCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":Original_HIREDATE", System.Data.OracleClient.OracleType.DateTime, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "HIREDATE", System.Data.DataRowVersion.Original, Nothing))
        Me.OracleDeleteCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":Original_JOB", System.Data.OracleClient.OracleType.VarChar, 9, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "JOB", System.Data.DataRowVersion.Original, Nothing))
        Me.OracleDeleteCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":Original_MGR", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "MGR", System.Data.DataRowVersion.Original, Nothing))
        Me.OracleDeleteCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":Original_SAL", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "SAL", System.Data.DataRowVersion.Original, Nothing))
        '
        'OracleConnection1
        '
        Me.OracleConnection1.ConnectionString = "user id=scott;data source=dbserver.example;password=YOUR_PASSWORD"
        '
        'OracleInsertCommand1
        '
        Me.OracleInsertCommand1.CommandText = "INSERT INTO EMP(EMPNO, ENAME, JOB, MGR, HIREDATE, SAL, COMM, DEPTNO) VALUES (:EMP" & _
        "NO, :ENAME, :JOB, :MGR, :HIREDATE, :SAL, :COMM, :DEPTNO)"
        Me.OracleInsertCommand1.Connection = Me.OracleConnection1
        Me.OracleInsertCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":EMPNO", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "EMPNO", System.Data.DataRowVersion.Current, Nothing))
        Me.OracleInsertCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":ENAME", System.Data.OracleClient.OracleType.VarChar, 10, "ENAME"))
        Me.OracleInsertCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":JOB", System.Data.OracleClient.OracleType.VarChar, 9, "JOB"))
        Me.OracleInsertCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":MGR", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "MGR", System.Data.DataRowVersion.Current, Nothing))
        Me.OracleInsertCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":HIREDATE", System.Data.OracleClient.OracleType.DateTime, 0, "HIREDATE"))
        Me.OracleInsertCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":SAL", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "SAL", System.Data.DataRowVersion.Current, Nothing))
        Me.OracleInsertCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":COMM", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "COMM", System.Data.DataRowVersion.Current, Nothing))
        Me.OracleInsertCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":DEPTNO", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(2, Byte), CType(0, Byte), "DEPTNO", System.Data.DataRowVersion.Current, Nothing))
        '
        'OracleSelectCommand1
        '
        Me.OracleSelectCommand1.CommandText = "SELECT EMPNO, ENAME, JOB, MGR, HIREDATE, SAL, COMM, DEPTNO FROM EMP"
        Me.OracleSelectCommand1.Connection = Me.OracleConnection1
        '
        'OracleUpdateCommand1
        '
        Me.OracleUpdateCommand1.CommandText = "UPDATE EMP SET EMPNO = :EMPNO, ENAME = :ENAME, JOB = :JOB, MGR = :MGR, HIREDATE " & _
        "= :HIREDATE, SAL = :SAL, COMM = :COMM, DEPTNO = :DEPTNO WHERE (EMPNO = :Original" & _
        "_EMPNO) AND (COMM = :Original_COMM OR :Original_COMM IS NULL AND COMM IS NULL) A" & _
        "ND (DEPTNO = :Original_DEPTNO OR :Original_DEPTNO IS NULL AND DEPTNO IS NULL) AN" & _
        "D (ENAME = :Original_ENAME OR :Original_ENAME IS NULL AND ENAME IS NULL) AND (HI" & _
        "REDATE = :Original_HIREDATE OR :Original_HIREDATE IS NULL AND HIREDATE IS NULL) " & _
        "AND (JOB = :Original_JOB OR :Original_JOB IS NULL AND JOB IS NULL) AND (MGR = :Or" & _
        "iginal_MGR OR :Original_MGR IS NULL AND MGR IS NULL) AND (SAL = :Original_SAL OR" & _
        " :Original_SAL IS NULL AND SAL IS NULL)"
        Me.OracleUpdateCommand1.Connection = Me.OracleConnection1
        Me.OracleUpdateCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":EMPNO", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "EMPNO", System.Data.DataRowVersion.Current, Nothing))
        Me.OracleUpdateCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":ENAME", System.Data.OracleClient.OracleType.VarChar, 10, "ENAME"))
        Me.OracleUpdateCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":JOB", System.Data.OracleClient.OracleType.VarChar, 9, "JOB"))
        Me.OracleUpdateCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":MGR", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "MGR", System.Data.DataRowVersion.Current, Nothing))
        Me.OracleUpdateCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":HIREDATE", System.Data.OracleClient.OracleType.DateTime, 0, "HIREDATE"))
        Me.OracleUpdateCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":SAL", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "SAL", System.Data.DataRowVersion.Current, Nothing))
        Me.OracleUpdateCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":COMM", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "COMM", System.Data.DataRowVersion.Current, Nothing))
        Me.OracleUpdateCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":DEPTNO", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(2, Byte), CType(0, Byte), "DEPTNO", System.Data.DataRowVersion.Current, Nothing))
        Me.OracleUpdateCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":Original_EMPNO", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "EMPNO", System.Data.DataRowVersion.Original, Nothing))
        Me.OracleUpdateCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":Original_COMM", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "COMM", System.Data.DataRowVersion.Original, Nothing))
        Me.OracleUpdateCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":Original_DEPTNO", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(2, Byte), CType(0, Byte), "DEPTNO", System.Data.DataRowVersion.Original, Nothing))
        Me.OracleUpdateCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":Original_ENAME", System.Data.OracleClient.OracleType.VarChar, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ENAME", System.Data.DataRowVersion.Original, Nothing))
        Me.OracleUpdateCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":Original_HIREDATE", System.Data.OracleClient.OracleType.DateTime, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "HIREDATE", System.Data.DataRowVersion.Original, Nothing))
        Me.OracleUpdateCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":Original_JOB", System.Data.OracleClient.OracleType.VarChar, 9, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "JOB", System.Data.DataRowVersion.Original, Nothing))
        Me.OracleUpdateCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":Original_MGR", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "MGR", System.Data.DataRowVersion.Original, Nothing))
        Me.OracleUpdateCommand1.Parameters.Add(New System.Data.OracleClient.OracleParameter(":Original_SAL", System.Data.OracleClient.OracleType.Number, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "SAL", System.Data.DataRowVersion.Original, Nothing))
        '
        'DsEmp1
        '
        Me.DsEmp1.DataSetName = "dsEmp"
        Me.DsEmp1.Locale = New System.Globalization.CultureInfo("en-US")
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(384, 266)
        Me.Controls.Add(Me.btnFill)
        Me.Controls.Add(Me.DataGrid1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsEmp1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
