' Loads project tasks filtered by project, category and subcategory, then renders them in the
' report viewer.
Imports Microsoft.Reporting.WinForms
Public Class frmProjectTaskRpt
    ''' <summary>
    ''' Assign these before the form loads; they default to empty strings.
    ''' </summary>
    Public strProject As String = ""
    Public strCategory As String = ""
    Public strSubCategory As String = ""

    Private Sub frmProjectTaskRpt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ProjectTasksTableAdapter.Fill(Me.dsProjectTasks.ProjectTasks, strProject, strCategory, strSubCategory)
        Me.ReportViewer1.RefreshReport()
    End Sub
End Class
