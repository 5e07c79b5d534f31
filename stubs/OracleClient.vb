' Stand-in for System.Data.OracleClient (Oracle's OCI library is not to be had): the members that
' 003's Form1 calls, on SQLite through SqliteStandIn.vb.
Imports System.Data.Common
Imports SqliteStandIn

Namespace Global.System.Data.OracleClient

    Public Class OracleConnection
        Inherits StandInConnection
    End Class

    Public Class OracleCommand
        Inherits StandInCommand
    End Class

    Public Class OracleDataAdapter
        Inherits DbDataAdapter
    End Class

    Public Enum OracleType
        DateTime = DbType.DateTime
        Number = DbType.Decimal
        VarChar = DbType.AnsiString
    End Enum

    ''' <summary>SQLite binds ":name" placeholders by the parameter's name, as Oracle does.</summary>
    Public Class OracleParameter
        Inherits StandInParameter

        Public Sub New(name As String, type As OracleType, size As Integer, sourceColumn As String)
            MyBase.New(name, CType(type, DbType), size, sourceColumn)
        End Sub

        Public Sub New(name As String, type As OracleType, size As Integer, direction As ParameterDirection, isNullable As Boolean, precision As Byte, scale As Byte, sourceColumn As String, sourceVersion As DataRowVersion, value As Object)
            MyBase.New(name, CType(type, DbType), size, direction, isNullable, precision, scale, sourceColumn, sourceVersion, value)
        End Sub
    End Class

End Namespace
