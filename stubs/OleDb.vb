' Stand-in for System.Data.OleDb (not implemented by Mono): the members that 002's frmEmp calls,
' on SQLite through SqliteStandIn.vb.
Imports System.Data.Common
Imports SqliteStandIn

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits StandInConnection
    End Class

    Public Class OleDbCommand
        Inherits StandInCommand
    End Class

    Public Class OleDbDataAdapter
        Inherits DbDataAdapter
    End Class

    Public Enum OleDbType
        DBTimeStamp = DbType.DateTime
        [Decimal] = DbType.Decimal
        VarChar = DbType.AnsiString
    End Enum

    ''' <summary>OLE DB binds "?" placeholders by position, so the name is not passed on.</summary>
    Public Class OleDbParameter
        Inherits StandInParameter

        Public Sub New(name As String, type As OleDbType, size As Integer, sourceColumn As String)
            MyBase.New(Nothing, CType(type, DbType), size, sourceColumn)
        End Sub

        Public Sub New(name As String, type As OleDbType, size As Integer, direction As ParameterDirection, isNullable As Boolean, precision As Byte, scale As Byte, sourceColumn As String, sourceVersion As DataRowVersion, value As Object)
            MyBase.New(Nothing, CType(type, DbType), size, direction, isNullable, precision, scale, sourceColumn, sourceVersion, value)
        End Sub
    End Class

End Namespace
