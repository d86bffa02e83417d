''' <summary>
''' Opens report windows, both through the main menu and by building them with their selection
''' fields set, and checks which rows each one shows. Rows are written straight into the tables with
''' Execute, and the main window is started once before that. Shown reads the names from the first
''' column of the grid inside a window's report viewer. Day turns a day offset from today into a
''' stored stamp.
''' </summary>
Public Class ReportTests

    ''' <summary>The rows a report window shows: the first column of each row of its viewer's grid.</summary>
    Private Shared Function Shown(report As Form) As String()
        ' The window must hold exactly one report viewer, and that viewer exactly one grid, or
        ' Single throws.
        Dim viewer As Control = report.Controls.OfType(Of Microsoft.Reporting.WinForms.ReportViewer)().Single()
        Dim grid As DataGridView = viewer.Controls.OfType(Of DataGridView)().Single()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
    End Function

    Private Shared Function Day(offset As Integer) As String
        Return Stamp(Date.Today.AddDays(offset))
    End Function

    <Fact>
    Public Sub CustomGeneralTaskReportsShowTheRowsOfTheirDates()
        Dim database As String = NewDatabase()
        OnUiThread(Sub() StartMain())
        ' The tasks fall on both sides of each date range. Done rows carry an end date, and the
        ' other rows have none.
        For Each row In {({"Filed taxes", "Done", Day(-3), Day(-2)}), ({"Washed car", "Done", Day(-1), Day(-1)}),
                         ({"Old chore", "Done", Day(-9), Day(-9)}), ({"Read mail", "Incomplete", Day(-2), Nothing}),
                         ({"Fix tap", "Idle", Day(-1), Nothing}), ({"Older chore", "Incomplete", Day(-8), Nothing})}
            Execute(database, "Insert Into TaskExecution (Task, Status, FrequencyDate, DateEnd) Values (?, ?, ?, ?)", row)
        Next
        OnUiThread(Sub()
                       Dim main As frmMain = StartMain()
                       main.CustomToolStripMenuItem1.PerformClick()
                       Dim custom As frmCustomGenTaskRpt = OpenForm(Of frmCustomGenTaskRpt)()
                       ' The range runs from three days back to today. That takes in Filed taxes
                       ' and Washed car but leaves out Old chore at nine days back.
                       custom.dtpFrom.Value = Date.Today.AddDays(-3)
                       custom.dtpTo.Value = Date.Today
                       custom.rbCompletedTasks.Checked = True
                       custom.btnShow.PerformClick()
                       Dim completed As frmCompletedGenTasks = OpenForm(Of frmCompletedGenTasks)()
                       Assert.Equal({"Filed taxes", "Washed car"}, Shown(completed))
                       ' The report's one label carries its title.
                       Assert.Equal("Completed General Tasks", completed.rvCompletedGenTasks.Controls.OfType(Of Label)().Single().Text)

                       main.CustomToolStripMenuItem1.PerformClick()
                       custom = OpenForm(Of frmCustomGenTaskRpt)()
                       custom.dtpFrom.Value = Date.Today.AddDays(-2)
                       ' These dates are in reverse order. Only Read mail, at two days back, is
                       ' expected. Fix tap at one day back and Older chore at eight days back are
                       ' left out.
                       custom.dtpTo.Value = Date.Today.AddDays(-5)
                       custom.rbUndoneTasks.Checked = True
                       custom.btnShow.PerformClick()
                       Dim undone As frmUndoneGenTasks = OpenForm(Of frmUndoneGenTasks)()
                       Assert.Equal({"Read mail"}, Shown(undone))

                       ' Built directly over three days back to today, the undone report takes in
                       ' the Idle Fix tap as well as the Incomplete Read mail.
                       undone = New frmUndoneGenTasks With {.datStart = Date.Today.AddDays(-3), .datEnd = Date.Today}
                       undone.Show()
                       Assert.Equal({"Read mail", "Fix tap"}, Shown(undone))
                   End Sub)
    End Sub

    <Fact>
    Public Sub ProjectReportsShowTheRowsOfTheirProjectAndTask()
        Dim database As String = NewDatabase()
        OnUiThread(Sub() StartMain())
        ' Project 1 holds Frame with order 2 and Roof with order 1, so its lists read Roof then
        ' Frame. Project 2's Dig never appears.
        For Each task In {({1, "Beta", "Frame", 2, "Done"}), ({1, "Beta", "Roof", 1, "Idle"}), ({2, "Other", "Dig", 1, "Idle"})}
            Execute(database, "Insert Into ProjectTasks (ProjectID, Project, ProjectTask, TaskOrder, Status, Category, SubCategory, RunTime) Values (?, ?, ?, ?, ?, 'Work', 'Site', ' 5 mins')", task)
        Next
        For Each note In {({1, 1, "Frame", "Level it"}), ({1, 1, "Frame", "Square it"}), ({1, 2, "Roof", "Tiles"})}
            ' Each note goes into both the diary and the list table, so both hold the same three
            ' rows.
            Execute(database, "Insert Into ProjectTaskDiary (ProjectID, TaskID, ProjectTask, DiaryItem) Values (?, ?, ?, ?)", note)
            Execute(database, "Insert Into ProjectTaskLists (ProjectID, TaskID, ProjectTask, ListItem) Values (?, ?, ?, ?)", note)
        Next
        OnUiThread(Sub()
                       Dim tasks As New frmListOfProjectTasks With {.intProjectID = 1}
                       tasks.Show()
                       Assert.Equal({"Roof", "Frame"}, Shown(tasks))
                       Dim completedTasks As New frmListOfCompProjectTasks With {.intProjectID = 1}
                       completedTasks.Show()
                       Assert.Equal({"Roof", "Frame"}, Shown(completedTasks))
                       Dim definition As New frmProjectTaskRpt With {.strProject = "Beta", .strCategory = "Work", .strSubCategory = "Site"}
                       definition.Show()
                       Assert.Equal({"Roof", "Frame"}, Shown(definition))
                       ' Task 1 has two diary notes, each shown by its task name, Frame.
                       Dim notes As New frmProjectTaskNotes With {.intProjectID = 1, .intTaskID = 1}
                       notes.Show()
                       Assert.Equal({"Frame", "Frame"}, Shown(notes))
                       ' Task 2 has one list item, shown by its task name, Roof.
                       Dim list As New frmProjectTaskList With {.intProjectID = 1, .intTaskID = 2}
                       list.Show()
                       Assert.Equal({"Roof"}, Shown(list))
                   End Sub)
    End Sub

End Class
