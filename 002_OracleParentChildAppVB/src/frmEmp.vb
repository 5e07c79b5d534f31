Option Explicit On 

Imports System.Data.OleDb

Public Class frmEmp

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New frmEmp())
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Try
            UpdateDataSet()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Try
            LoadDataSet()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnCancelAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelAll.Click
        ' This discards every pending edit, added row and deleted row in both tables; nothing is
        ' sent to the database.
        Me.objdsBob.RejectChanges()
    End Sub
#Region "Custom Methods"
    '-----------------------------------------------------------------------------
    '--  UpdateDataSet ends pending edits, collects the changed rows of the
    '--  dataset and sends them to the database.
    '-----------------------------------------------------------------------------
    Public Sub UpdateDataSet()
        Dim DeltaDataSet As dsBob

        'End edits on either tables before trying to save
        Me.BindingContext(objdsBob, "DEPT").EndCurrentEdit()
        Me.BindingContext(objdsBob, "EMP").EndCurrentEdit()

        'To save time, only copy those rows that have been changed 
        'and send them back to then the datasource
        DeltaDataSet = CType(objdsBob.GetChanges(), dsBob)
        ' GetChanges returns Nothing when no row changed, so no connection is opened then.
        If Not (DeltaDataSet Is Nothing) Then
            Try
                UpdateDataSource(DeltaDataSet)
                ' Merging the saved rows back and then accepting them clears their pending state,
                ' so the next update does not send them again.
                Me.objdsBob.Merge(DeltaDataSet)
                Me.objdsBob.AcceptChanges()
            Catch ex As Exception
                Throw ex
            End Try
        End If
    End Sub
    '-----------------------------------------------------------------------------
    '--  LoadDataSet fills a new dataset from the database, merges it into the
    '--  form's dataset and rebinds the master and detail grids.
    '-----------------------------------------------------------------------------
    Public Sub LoadDataSet()
        Dim dNewDataSet As New dsBob
        Try
            FillDataSet(dNewDataSet)
        Catch ex As Exception
            Throw ex
        End Try
        Try
            ' Grids are unbound before Clear so they do not react while rows are removed and
            ' merged.
            Me.grdEMP.DataSource = Nothing
            Me.grdDEPT.DataSource = Nothing

            Me.objdsBob.Clear()
            objdsBob.Merge(dNewDataSet)

            Me.grdDEPT.SetDataBinding(Me.objdsBob, "DEPT")
            ' Binding through the DEPT_EMP relation makes this grid show only the selected
            ' department's employees.
            Me.grdEMP.SetDataBinding(Me.objdsBob, "DEPT.DEPT_EMP")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '-----------------------------------------------------------------------------
    '--  UpdateDataSource gets called from UpdateDataSet routine. This method 
    '--  makes the actual database calls to update the master (DEPT) and detail 
    '--  (EMP) tables.
    '-----------------------------------------------------------------------------
    Public Sub UpdateDataSource(ByVal ChangedRows As dsBob)

        'Call Adapter Updates
        Try
            If Not ChangedRows Is Nothing Then
                Me.OleDbConnection1.Open()
                ' Deleted employees go first and deleted departments last; new and changed
                ' departments go before the other employees. So a new department reaches the
                ' database before the employee rows added under it, and a department is deleted
                ' only once its employees are deleted or moved.
                Me.OleDbDataAdapter2.Update(ChangedRows.Tables("EMP").Select(Nothing, Nothing, DataViewRowState.Deleted))
                Me.OleDbDataAdapter1.Update(ChangedRows.Tables("DEPT").Select(Nothing, Nothing, DataViewRowState.Added Or DataViewRowState.ModifiedCurrent))
                Me.OleDbDataAdapter2.Update(ChangedRows)
                Me.OleDbDataAdapter1.Update(ChangedRows)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            Me.OleDbConnection1.Close()
        End Try
    End Sub
    '-----------------------------------------------------------------------------
    '--  FillDataSet is called by LoadDataSet routine. This method fills the 
    '--  master (DEPT) and detail (EMP) tables.
    '-----------------------------------------------------------------------------
    Public Sub FillDataSet(ByVal dataSet As dsBob)
        'Prevents constraint errors when getting data from multiple tables
        dataSet.EnforceConstraints = False
        Try
            Me.OleDbConnection1.Open()
            OleDbDataAdapter1.Fill(dataSet)
            OleDbDataAdapter2.Fill(dataSet)
        Catch ex As Exception
            Throw ex
        Finally
            ' This is restored in Finally so a failed fill never leaves constraints off; turning
            ' it back on throws if loaded rows break the DEPT_EMP relation.
            dataSet.EnforceConstraints = True
            Me.OleDbConnection1.Close()
        End Try
    End Sub
#End Region
End Class
