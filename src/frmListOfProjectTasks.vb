Public Class frmListOfProjectTasks


    ''' <summary>
    ''' Must be set before Show; Load reads it once.
    ''' </summary>
    Public intProjectID As Integer = 0

    Private Sub frmListOfProjectTasks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Pass the project ID to get the appropriate tasks listed
        ProjectTasksTableAdapter.Fill(Me.dsListOfProjectTasks.ProjectTasks, intProjectID)
        ' Render only after Fill has loaded the rows.
        Me.ReportViewer1.RefreshReport()
    End Sub

End Class
