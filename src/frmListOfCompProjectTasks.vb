''' <summary>
''' Fills the report's ProjectTasks table for the project whose ID is in intProjectID, then
''' refreshes the report viewer.
''' </summary>
Public Class frmListOfCompProjectTasks
    Public intProjectID As Integer = 0

    Private Sub frmListOfCompProjectTasks_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.ProjectTasksTableAdapter.Fill(Me.dsListOfCompProjectTasks.ProjectTasks, intProjectID)

        Me.ReportViewer1.RefreshReport()
    End Sub

End Class
