Imports Microsoft.Reporting.WinForms

''' <summary>
''' Shows a report of task executions between datStart and datEnd, which callers must set before
''' showing the form, since Load reads them.
''' </summary>
Public Class frmUndoneGenTasks
    Public datStart As Date
    Public datEnd As Date

    Private Sub frmUndoneGenTasks_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.TaskExecutionTableAdapter.Fill(Me.dsUndoneGenTasks.TaskExecution, datStart, datEnd)
        rvUndoneGenTasks.RefreshReport()
    End Sub
End Class
