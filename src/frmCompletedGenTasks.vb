Imports Microsoft.Reporting.WinForms

Public Class frmCompletedGenTasks
    Public datStart As Date
    Public datEnd As Date

    Private Sub frmCompletedGenTasks_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' datStart and datEnd must be set before the form loads, because Load passes them straight
        ' to the query.
        Me.TaskExecutionTableAdapter.Fill(Me.dsCompletedGenTasks.TaskExecution, datStart, datEnd)
        rvCompletedGenTasks.RefreshReport()
    End Sub
End Class
