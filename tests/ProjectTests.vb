''' <summary>
''' Drives the project screens through their real controls on the UI thread, then checks both the
''' visible controls and the database. It covers defining a project, ordering and editing its tasks,
''' renames, running a project and its tasks to done, and importing. Each test gets a fresh database
''' from NewDatabase and does its UI work inside OnUiThread, with database checks made inside and
''' after that block. DefineProject is the shared first step and files every project under Work and
''' Site. Tasks reads a project's task names back in TaskOrder. Answering pairs an action with the
''' reply given to the dialog that action raises.
''' </summary>
Public Class ProjectTests

    ''' <summary>Opens Projects > Definitions and makes a project with its tasks, as a user types them.</summary>
    Private Shared Function DefineProject(main As frmMain, project As String, ParamArray tasks() As String) As frmNewProject
        ' The menu click opens the definition window, and OpenForm then hands back that open
        ' instance so its controls can be driven directly.
        main.NewProjectToolStripMenuItem1.PerformClick()
        Dim definition As frmNewProject = OpenForm(Of frmNewProject)()
        TypeInto(definition.cboCategories, "Work")
        TypeInto(definition.cboSubCategories, "Site")
        TypeInto(definition.cboProjects, project)
        ' Focus is put on the task box before the first task is typed, in the same order a user
        ' moves from the project box to the tasks.
        definition.txtTasks.Focus()
        ' Each task is entered with two hours and added through btnNewTasks, so a blank task
        ' string goes through the same add click as any other.
        For Each task In tasks
            TypeInto(definition.txtTasks, task)
            TypeInto(definition.txtHours, "2")
            definition.btnNewTasks.PerformClick()
        Next
        Return definition
    End Function

    ''' <summary>
    ''' Rows come back sorted by TaskOrder, not by insertion, so the assertions check the saved
    ''' order. The tests pass 1 for the first project defined and 2 for the second.
    ''' </summary>
    Private Shared Function Tasks(database As String, projectID As Integer) As String()
        Return Query(database, "Select ProjectTask From ProjectTasks Where ProjectID = ? Order By TaskOrder", projectID).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()).ToArray()
    End Function

    <Fact>
    Public Sub AProjectIsDefinedWithOrderedTasks()
        ' Defines a project, reorders, edits and deletes its tasks, and renames it, then checks
        ' that the list, the main grid and the tables agree.
        Dim database As String = NewDatabase()
        OnUiThread(Sub()
                       Dim main As frmMain = StartMain()
                       ' The fourth task is an empty string, and the list holds only three
                       ' afterwards, so a blank task is not added.
                       Dim definition As frmNewProject = DefineProject(main, "Launch", "Plan", "Build", "Ship", "")
                       Assert.Equal({"Plan", "Build", "Ship"}, definition.lstProjectTasks.Items.Cast(Of String))
                       ' Selecting and then clicking the list runs the list's click handling, not
                       ' only a change of SelectedIndex.
                       Dim pick = Sub(index As Integer)
                                      definition.lstProjectTasks.SelectedIndex = index
                                      ClickOn(definition.lstProjectTasks)
                                  End Sub
                       ' Each btnTaskOrder click begins or ends a round of sorting. The expected
                       ' order follows if the first pick is moved to the second pick's place.
                       ' Plan, Build, Ship becomes Build, Ship, Plan. A lone pick of Plan changes
                       ' nothing, and moving Build from index 0 to 1 then gives Ship, Build, Plan.
                       Dim sort = Sub() definition.btnTaskOrder.PerformClick()
                       sort() : pick(0) : pick(2) : sort()
                       ' A task picked alone is let go when sorting ends.
                       sort() : pick(2) : sort()
                       sort() : pick(0) : pick(1) : sort()
                       Assert.Equal({"Ship", "Build", "Plan"}, definition.lstProjectTasks.Items.Cast(Of String))
                       ' The index is looked up by name because the sorting has moved the tasks.
                       ' Picking a task switches btnNewTasks into edit mode.
                       pick(definition.lstProjectTasks.Items.IndexOf("Build"))
                       Assert.Equal("Edit Task", definition.btnNewTasks.Text)
                       ' Tabbing onto the button does nothing, and Enter on it runs it once.
                       ReleaseKey(definition.btnNewTasks, Keys.Tab)
                       Assert.Equal("Edit Task", definition.btnNewTasks.Text)
                       definition.btnNewTasks.PerformClick()
                       ReleaseKey(definition.btnNewTasks, Keys.Return)
                       Assert.Equal("Save Changes", definition.btnNewTasks.Text)
                       ' Another task's name is not taken by an edit.
                       TypeInto(definition.txtTasks, "Ship")
                       ' Saving "Ship" over Build is refused. The stored order Ship, Build, Plan
                       ' also shows that the new order from the sorting reached the table.
                       definition.btnNewTasks.PerformClick()
                       Assert.Equal({"Ship", "Build", "Plan"}, Tasks(database, 1))
                       pick(definition.lstProjectTasks.Items.IndexOf("Build"))
                       ' Build is deleted once its confirmation is answered Yes.
                       Answering(Sub(dialog) ClickText(dialog, "Yes"), Sub() definition.btnDelete.PerformClick())
                       ' The rename dialog has exactly one text box, which Single relies on. The
                       ' new name is typed there and accepted with OK.
                       Answering(Sub(dialog)
                                     dialog.Controls.OfType(Of TextBox)().Single().Text = "Launch Two"
                                     ClickText(dialog, "OK")
                                 End Sub, Sub() definition.btnEditProjectName.PerformClick())
                       definition.Close()
                       ' The project name sits in the second cell of each main grid row, and only
                       ' the renamed project is listed.
                       Assert.Equal({"Launch Two"}, main.dgvProjects.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value))
                   End Sub)
        ' Only Ship and Plan remain, still in the sorted order, after the deletion.
        Assert.Equal({"Ship", "Plan"}, Tasks(database, 1))
        ' The rename also reached both remaining task rows, not just the project row.
        Assert.Equal(2, Query(database, "Select * From ProjectTasks Where Project = 'Launch Two'").Rows.Count)
        ' After Build was deleted, the order numbers are 1 and 2 with no gap left behind.
        Assert.Equal({1L, 2L}, Query(database, "Select TaskOrder From ProjectTasks Order By TaskOrder").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
    End Sub

    <Fact>
    Public Sub RenamingASubCategoryOrProjectLeavesTheSameNamesElsewhere()
        ' Seeds a Home/Site project that shares its names with the one being renamed, to show
        ' renames touch only the Work rows.
        Dim database As String = NewDatabase()
        OnUiThread(Sub()
                       Dim main As frmMain = StartMain()
                       ' These rows sit under category Home with the same sub-category, project
                       ' and task names that the Work project will use or be renamed from.
                       Execute(database, "Insert Into SubCategories (SubCategory, Category) Values ('Site', 'Home')")
                       Execute(database, "Insert Into Projects (Project, Category, SubCategory) Values ('Launch', 'Home', 'Site')")
                       Execute(database, "Insert Into ProjectTasks (ProjectID, Project, ProjectTask, Category, SubCategory) Values (1, 'Launch', 'Dig', 'Home', 'Site')")
                       Execute(database, "Insert Into TaskDefinition (Task, Category, SubCategory) Values ('Weed', 'Home', 'Site')")
                       Execute(database, "Insert Into TaskNames (TaskName, Category, SubCategory) Values ('Weed', 'Home', 'Site')")
                       Dim definition As frmNewProject = DefineProject(main, "Launch", "Plan")
                       ' Each pair holds a button name and the text for its dialog. The project
                       ' becomes Launch Two, then its sub-category becomes Yard.
                       For Each edit In {({"btnEditProjectName", "Launch Two"}), ({"btnEditSubCategory", "Yard"})}
                           Answering(Sub(dialog)
                                         dialog.Controls.OfType(Of TextBox)().Single().Text = edit(1)
                                         ClickText(dialog, "OK")
                                     End Sub, Sub() Click(definition, edit(0)))
                       Next
                   End Sub)
        ' Ordering by Category puts Home before Work, so each table must hold the untouched Home
        ' row and the fully renamed Work row.
        For Each table In {"Projects", "ProjectTasks"}
            Assert.Equal({"Home Site Launch", "Work Yard Launch Two"}, Query(database, "Select Category || ' ' || SubCategory || ' ' || Project From " & table & " Order By Category").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
        Next
        ' The sub-category and task tables still hold the Home/Site rows after Site was renamed to
        ' Yard under Work.
        For Each table In {"SubCategories", "TaskDefinition", "TaskNames"}
            Assert.Equal({"Home Site"}, Query(database, "Select Category || ' ' || SubCategory From " & table & " Where Category = 'Home'").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
        Next
    End Sub

    <Fact>
    Public Sub TheExecutionWindowKeepsTheProjectItWasStartedFor()
        ' Starts Beta's window, then works through pausing, diary notes, list items and adding a
        ' task from inside that window.
        Dim database As String = NewDatabase()
        OnUiThread(Sub()
                       Dim main As frmMain = StartMain()
                       ' Alpha becomes project 1 and Beta project 2, and each definition window is
                       ' closed before the next is opened.
                       DefineProject(main, "Alpha", "A1", "A2").Close()
                       DefineProject(main, "Beta", "B1", "B2").Close()
                       SelectRow(main.dgvProjects, 1)
                       main.btnProjectStart.PerformClick()
                       Dim execution As frmProjectExecution = OpenForm(Of frmProjectExecution)()
                       ' Choosing Alpha in the main grid after the window is open leaves the
                       ' window on Beta's tasks.
                       SelectRow(main.dgvProjects, 0)
                       Assert.Equal({"B1", "B2"}, execution.dgvProjectTasks.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value))
                       ' Row 1 is B2. It is started, then paused with an excuse, which sets the
                       ' statuses and the excuse row checked at the end.
                       SelectRow(execution.dgvProjectTasks, 1)
                       execution.btnProjectTaskStart.PerformClick()
                       PauseWithExcuse(execution.btnProjectTaskStart, "Waiting on parts")
                       ' B2 is chosen again before the notes are added, and the notes are later
                       ' expected under B2.
                       SelectRow(execution.dgvProjectTasks, 1)
                       ' The misspelling is deliberate. The edit below replaces it, and only the
                       ' corrected text is expected to be saved.
                       TypeInto(execution.txtNote, "Call the suplier")
                       execution.btnAdd.PerformClick()
                       TypeInto(execution.txtNote, "Scrap this")
                       execution.btnAdd.PerformClick()
                       ' Diary row 0 is the first note. The first btnEdit click loads it for
                       ' editing and the second saves the retyped text.
                       SelectRow(execution.dgvDiary, 0)
                       execution.btnEdit.PerformClick()
                       TypeInto(execution.txtNote, "Call the supplier")
                       execution.btnEdit.PerformClick()
                       ' Row 1 is the throwaway note, deleted once the prompt is answered Yes.
                       SelectRow(execution.dgvDiary, 1)
                       Answering(Sub(dialog) ClickText(dialog, "Yes"), Sub() execution.btnDelete.PerformClick())
                       execution.tabProjectTasks.SelectedTab = execution.TabPage2
                       TypeInto(execution.txtListItem, "Bolts")
                       execution.btnAddListItem.PerformClick()
                       ' The definition window opened from here already belongs to Beta, so only
                       ' the task name is typed. Closing it adds a third row to the execution
                       ' grid.
                       execution.NewProjectTaskToolStripMenuItem.PerformClick()
                       Dim definition As frmNewProject = OpenForm(Of frmNewProject)()
                       TypeInto(definition.txtTasks, "B3")
                       definition.btnNewTasks.PerformClick()
                       definition.Close()
                       Assert.Equal(3, execution.dgvProjectTasks.RowCount)
                       execution.Close()
                   End Sub)
        Assert.Equal({"B1", "B2", "B3"}, Tasks(database, 2))
        ' Alpha was never started and stays Idle. Beta reads Stopped after its window is closed.
        Assert.Equal({"Idle", "Stopped"}, Query(database, "Select Status From Projects Order By ProjectID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
        Assert.Equal("Stopped", Query(database, "Select Status From ProjectTasks Where ProjectTask = 'B2'").Rows(0)(0))
        ' The excuse row records project 2, the class Project, and the category and sub-category
        ' it was defined under.
        Assert.Equal({"2", "Project", "Work", "Site", "Waiting on parts"}, Query(database, "Select ProjectID, Class, Category, SubCategory, Excuse From Excuses").Rows(0).ItemArray.Select(Function(v) v.ToString()))
        Assert.Equal({"2 B2 Call the supplier"}, Query(database, "Select ProjectID || ' ' || ProjectTask || ' ' || DiaryItem From ProjectTaskDiary").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
        Assert.Equal({"2", "B2", "Bolts"}, Query(database, "Select ProjectID, ProjectTask, ListItem From ProjectTaskLists").Rows(0).ItemArray.Select(Function(v) v.ToString()))
    End Sub

    ''' <summary>
    ''' The expected run time is traced in the comment on the Done click below.
    ''' </summary>
    <Fact>
    Public Sub AProjectRunsToDoneAndIsViewedAmongTheCompleted()
        ' Runs Gamma's tasks to done with back-dated pause and resume times, finishes the project,
        ' and views it among the completed.
        Dim database As String = NewDatabase()
        OnUiThread(Sub()
                       Dim main As frmMain = StartMain()
                       DefineProject(main, "Gamma", "G1", "G2").Close()
                       SelectRow(main.dgvProjects, 0)
                       main.btnProjectStart.PerformClick()
                       Dim execution As frmProjectExecution = OpenForm(Of frmProjectExecution)()
                       SelectRow(execution.dgvProjectTasks, 0)
                       execution.btnProjectTaskStart.PerformClick()
                       SelectRow(execution.dgvProjectTasks, 0)
                       TypeInto(execution.txtNote, "Poured the base")
                       execution.btnAdd.PerformClick()
                       ' A pause begun yesterday and a start two days ago count whole.
                       PauseWithExcuse(execution.btnProjectTaskStart, "Waiting on parts")
                       ' Moving PauseStart back 25 hours means the resume click below records 25
                       ' whole pause hours.
                       Execute(database, "Update ProjectTasks Set PauseStart = ? Where TaskID = 1", Stamp(Date.Now.AddHours(-25)))
                       SelectRow(execution.dgvProjectTasks, 0)
                       execution.btnProjectTaskStart.PerformClick()
                       Assert.Equal(25L, Query(database, "Select PauseHours From ProjectTasks Where TaskID = 1").Rows(0)(0))
                       ' The resume is set to two days ago at the current time, 48 hours back.
                       Execute(database, "Update ProjectTasks Set DateOnResume = ?, TimeOnResume = ? Where TaskID = 1", Stamp(Date.Today.AddDays(-2)), Stamp(Date.Now))
                       SelectRow(execution.dgvProjectTasks, 0)
                       ' The 48 hours less the 25 paused gives 23, and the pattern also accepts
                       ' 22. The finished G1 then drops out of the grid.
                       execution.btnProjectTaskDone.PerformClick()
                       Assert.Matches("^The task took 2[23] hrs", OpenForm(Of frmMessage)().lblMessage.Text)
                       Assert.Equal({"G2"}, execution.dgvProjectTasks.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value))
                       SelectRow(main.dgvProjects, 0)
                       ' Start on a project whose window is open closes that window and relabels
                       ' the button Resume. The next click opens a new window.
                       main.btnProjectStart.PerformClick()
                       Assert.True(execution.IsDisposed)
                       Assert.Equal("Resume", main.btnProjectStart.Text)
                       SelectRow(main.dgvProjects, 0)
                       main.btnProjectStart.PerformClick()
                       execution = OpenForm(Of frmProjectExecution)()
                       Assert.True(execution.Visible)
                       SelectRow(execution.dgvProjectTasks, 0)
                       execution.btnProjectTaskStart.PerformClick()
                       PauseWithExcuse(execution.btnProjectTaskStart, "Waiting on parts")
                       ' G2 is paused 25 hours back as well, so the Done below has pause time to
                       ' add.
                       Execute(database, "Update ProjectTasks Set PauseStart = ? Where TaskID = 2", Stamp(Date.Now.AddHours(-25)))
                       SelectRow(main.dgvProjects, 0)
                       ' Answering No leaves the project Resumed.
                       Answering(Sub(dialog) ClickText(dialog, "No"), Sub() main.btnProjectDone.PerformClick())
                       Assert.Equal("Resumed", Query(database, "Select Status From Projects").Rows(0)(0))
                       ' Done on a running project stops its tasks, adding their time, and closes its window.
                       Answering(Sub(dialog) ClickText(dialog, "Yes"), Sub() main.btnProjectDone.PerformClick())
                       Assert.True(execution.IsDisposed)
                       ' G2's status is read back as Stopped, with its 25 pause hours stored.
                       Assert.Equal({"Stopped", "25"}, Query(database, "Select Status, PauseHours From ProjectTasks Where TaskID = 2").Rows(0).ItemArray.Select(Function(v) v.ToString()))
                       Assert.True(main.lblNoProjects.Visible)
                       Assert.StartsWith("The project took", OpenForm(Of frmMessage)().lblMessage.Text)
                       ' The completed list is filtered by category and sub-category before a row
                       ' can be chosen.
                       main.CompletedToolStripMenuItem.PerformClick()
                       Dim completed As frmViewCompletedProject = OpenForm(Of frmViewCompletedProject)()
                       completed.cboCategories.SelectedItem = "Work"
                       completed.cboSubCategories.SelectedItem = "Site"
                       SelectRow(completed.dgvProjects, 0)
                       completed.btnDetails.PerformClick()
                       Dim details As frmCompletedProject = OpenForm(Of frmCompletedProject)()
                       Assert.Equal({"G1", "G2"}, details.dgvProjectTasks.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value))
                       SelectRow(details.dgvProjectTasks, 0)
                       ' G1's diary note, added while it ran, shows against it in the details.
                       Assert.Equal("Poured the base", details.dgvDiary.Rows(0).Cells(1).Value)
                   End Sub)
        Dim project As DataRow = Query(database, "Select Status, DateEnd From Projects").Rows(0)
        ' The finished project is stored as Done, ending today.
        Assert.Equal({"Done", Date.Today.ToString()}, project.ItemArray.Select(Function(v) v.ToString()))
    End Sub

    <Fact>
    Public Sub ImportCopiesAnotherProjectsTasksWithTheirNotesAndLists()
        ' Copies Alpha's tasks into an empty Delta, along with the note and list item seeded for
        ' A1.
        Dim database As String = NewDatabase()
        OnUiThread(Sub()
                       Dim main As frmMain = StartMain()
                       DefineProject(main, "Alpha", "A1", "A2").Close()
                       ' The note and list item are tied to project 1 and task 1, which is A1.
                       Execute(database, "Insert Into ProjectTaskDiary (ProjectID, TaskID, ProjectTask, DiaryItem) Values (1, 1, 'A1', 'Check the plans')")
                       Execute(database, "Insert Into ProjectTaskLists (ProjectID, TaskID, ProjectTask, ListItem) Values (1, 1, 'A1', 'Ruler')")
                       ' Delta is defined with no tasks, so every task it ends up with comes from
                       ' the import.
                       Dim definition As frmNewProject = DefineProject(main, "Delta")
                       definition.btnImport.PerformClick()
                       Dim import As frmImportProjectDef = OpenForm(Of frmImportProjectDef)()
                       import.cboCategories.SelectedItem = "Work"
                       import.cboSubCategories.SelectedItem = "Site"
                       import.cboProjects.SelectedItem = "Alpha"
                       import.btnImport.PerformClick()
                       ' After the import window has done its work, btnImport is clicked again,
                       ' and then the list shows the copied tasks.
                       definition.btnImport.PerformClick()
                       Assert.Equal({"A1", "A2"}, definition.lstProjectTasks.Items.Cast(Of String))
                   End Sub)
        Assert.Equal({"A1", "A2"}, Tasks(database, 2))
        ' A1 and A2 hold TaskID 1 and 2, so A1's copy is TaskID 3, and its note follows it to that
        ' id under project 2.
        Assert.Equal({"2", "3", "Check the plans"}, Query(database, "Select ProjectID, TaskID, DiaryItem From ProjectTaskDiary Where ProjectID = 2").Rows(0).ItemArray.Select(Function(v) v.ToString()))
        Assert.Equal({"2", "3", "Ruler"}, Query(database, "Select ProjectID, TaskID, ListItem From ProjectTaskLists Where ProjectID = 2").Rows(0).ItemArray.Select(Function(v) v.ToString()))
    End Sub

End Class
