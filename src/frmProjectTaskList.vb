' Loads task-list rows for the chosen project and task, then renders them in the report viewer.
Imports Microsoft.Reporting.WinForms
Public Class frmProjectTaskList
    ''' <summary>
    ''' Set both IDs before the form loads; if unset, they stay 0.
    ''' </summary>
    Public intProjectID As Integer
    Public intTaskID As Integer

    Private Sub frmProjectTaskList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ProjectTaskListsTableAdapter.Fill(Me.dsProjectTasklist.ProjectTaskLists, intProjectID, intTaskID)
        Me.ReportViewer1.RefreshReport()
    End Sub
End Class
