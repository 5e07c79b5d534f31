Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFill.Click
        ' Fill opens the connection itself; rows go to EMP, the grid's DataMember.
        Me.OracleDataAdapter1.Fill(Me.DsEmp1, "EMP")
    End Sub

End Class
