' Loads diary rows for the chosen project and task, then renders them in the report viewer.
Imports Microsoft.Reporting.WinForms
Public Class frmProjectTaskNotes
    Public intProjectID As Integer
    Public intTaskID As Integer

    Private Sub frmProjectTaskNotes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The refresh comes after Fill so the report draws the loaded rows.
        Me.ProjectTaskDiaryTableAdapter.Fill(Me.dsProjectTaskNotes.ProjectTaskDiary, intProjectID, intTaskID)
        Me.ReportViewer1.RefreshReport()
    End Sub
End Class
