''' <summary>
''' Drives the general-task screens end to end. Each test gets a new database, works the forms on a
''' UI thread through frmMain's default instance, then checks both the forms and the rows left in
''' the database by querying it directly. Define opens frmNewTask from the main menu, fills it,
''' accepts it and closes it, and the tests build their tasks with it. Where a test needs time to
''' have passed, it rewrites timestamps with Execute in the Stamp text format between clicks, so the
''' program reads the rewritten values on its next step.
''' </summary>
Public Class GeneralTaskTests

    ''' <summary>Defines a task in frmNewTask, opened from the main window's menu, and accepts it.</summary>
    Private Shared Sub Define(main As frmMain, category As String, subCategory As String, task As String,
                              frequency As String, Optional day As String = Nothing, Optional dated As Date = Nothing)
        main.TaskDefinitionStripMenuItem.PerformClick()
        Dim definition As frmNewTask = OpenForm(Of frmNewTask)()
        TypeInto(definition.cboCategories, category)
        TypeInto(definition.cboSubCategories, subCategory)
        TypeInto(definition.cboTasks, task)
        TypeInto(definition.txtDays, "0")
        ' The box is focused before its item is set, as TypeInto does for the other boxes, so the
        ' change happens with it focused as under a user.
        definition.cboFrequency.Focus()
        definition.cboFrequency.SelectedItem = frequency
        If day IsNot Nothing Then definition.cboDayDate.Text = day
        ' An omitted dated is Nothing, which is Date.MinValue, so the picker is left unchanged. A
        ' caller therefore can't ask for 1 January of year 1.
        If dated <> Nothing Then definition.dtpFrequency.Value = dated
        definition.cboPriority.Text = "Important"
        definition.btnAccept.PerformClick()
        definition.Close()
    End Sub

    Private Shared Function GridTasks(main As frmMain) As List(Of String)
        ' Cell 1 of each row holds the task name that the tests compare against.
        Return main.dgvToDo.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToList()
    End Function

    <Fact>
    Public Sub DefinitionsDueTodayJoinTheDayListOnce()
        Dim database As String = NewDatabase()
        ' Tomorrow's weekday name in the current culture, e.g. Tuesday when today is Monday, so
        ' the weekly task is not due today.
        Dim notToday As String = Date.Today.AddDays(1).ToString("dddd")
        OnUiThread(Sub()
                       Dim main As frmMain = StartMain()
                       Define(main, "Home", "Garden", "Water plants", "Daily beginning...", dated:=Date.Today)
                       Define(main, "Home", "Garden", "Mow lawn", "Weekly on...", day:=notToday)
                       Assert.Equal({"Water plants"}, GridTasks(main))
                       Assert.False(main.lblNoTasks.Visible)
                   End Sub)
        Dim definitions As DataTable = Query(database, "Select Task, Category, SubCategory, Frequency, FrequencyDay, Priority From TaskDefinition Order By Task")
        Assert.Equal(2, definitions.Rows.Count)
        ' Ordered by Task, row 0 is Mow lawn, and its FrequencyDay must be the exact day name
        ' chosen.
        Assert.Equal({"Mow lawn", "Home", "Garden", "Weekly on...", notToday, "Important"}, definitions.Rows(0).ItemArray.Select(Function(v) v.ToString()))
        ' A second start on the same database lists the task again but must not add a second
        ' TaskExecution row.
        OnUiThread(Sub() Assert.Equal({"Water plants"}, GridTasks(StartMain())))
        Assert.Equal(1, Query(database, "Select * From TaskExecution").Rows.Count)
    End Sub

    <Fact>
    Public Sub ChoosingATaskLoadsItsDefinitionAndDeleteRemovesIt()
        Dim database As String = NewDatabase()
        OnUiThread(Sub()
                       Dim main As frmMain = StartMain()
                       Define(main, "Home", "Garden", "Mow lawn", "Monthly on...", day:="12")
                       main.TaskDefinitionStripMenuItem.PerformClick()
                       Dim definition As frmNewTask = OpenForm(Of frmNewTask)()
                       definition.cboCategories.SelectedItem = "Home"
                       definition.cboSubCategories.SelectedItem = "Garden"
                       definition.cboTasks.SelectedItem = "Mow lawn"
                       Assert.Equal({"Monthly on...", "12", "Important"}, {definition.cboFrequency.Text, definition.cboDayDate.Text, definition.cboPriority.Text})
                       ' The Yes answer confirms the dialog that the delete button opens.
                       Answering(Sub(dialog) ClickText(dialog, "Yes"), Sub() definition.btnDeleteTask.PerformClick())
                       Assert.Empty(definition.cboTasks.Items)
                   End Sub)
        ' Deleting removes both the definition and its name in TaskNames.
        Assert.Equal(0, Query(database, "Select * From TaskDefinition").Rows.Count)
        Assert.Equal(0, Query(database, "Select * From TaskNames").Rows.Count)
    End Sub

    <Fact>
    Public Sub AcceptWithNoTaskNameSavesNothingAndAsksForIt()
        Dim database As String = NewDatabase()
        OnUiThread(Sub()
                       Dim main As frmMain = StartMain()
                       main.TaskDefinitionStripMenuItem.PerformClick()
                       Dim definition As frmNewTask = OpenForm(Of frmNewTask)()
                       TypeInto(definition.cboCategories, "Home")
                       TypeInto(definition.cboSubCategories, "Garden")
                       definition.cboFrequency.Focus()
                       definition.cboFrequency.SelectedItem = "Daily beginning..."
                       ' PerformClick does nothing on a disabled button, so Accept is enabled by
                       ' hand to reach its handler with the task box empty.
                       definition.btnAccept.Enabled = True
                       definition.btnAccept.PerformClick()
                       ' Moving focus to the empty task box is how the form asks for the name.
                       Assert.Same(definition.cboTasks, definition.ActiveControl)
                   End Sub)
        Assert.Equal(0, Query(database, "Select * From TaskDefinition").Rows.Count)
    End Sub

    <Fact>
    Public Sub ATaskIsTimedThroughStartPauseResumeAndDone()
        Dim database As String = NewDatabase()
        OnUiThread(Sub()
                       Dim main As frmMain = StartMain()
                       Define(main, "Home", "Garden", "Water plants", "Once on...", dated:=Date.Today)
                       SelectRow(main.dgvToDo, 0)
                       main.btnStart.PerformClick()
                       Assert.Equal("Pause", main.btnStart.Text)
                       Assert.Equal("Started", Query(database, "Select Status From TaskExecution").Rows(0)(0))
                       PauseWithExcuse(main.btnStart, "Phone rang")
                       Assert.Equal("Resume", main.btnStart.Text)
                       Assert.False(main.btnDone.Enabled)
                       ' A pause begun yesterday counts whole.
                       Execute(database, "Update TaskExecution Set PauseStart = ?", Stamp(Date.Now.AddHours(-25)))
                       main.btnStart.PerformClick()
                       Assert.Equal("Pause", main.btnStart.Text)
                       Assert.True(main.btnDone.Enabled)
                       Assert.Equal(25L, Query(database, "Select PauseHours From TaskExecution").Rows(0)(0))
                       ' So does a start yesterday.
                       Dim started As Date = Date.Now.AddMinutes(-10).AddDays(-1)
                       ' The start moves to 24 h 10 min ago, stored as a date plus a time on year
                       ' 1, with 1 min and 90 s already paused. 150 s of pause is 2 min 30 s.
                       ' 24:10:00 minus 0:02:30 leaves 24 hrs 7 mins 30 secs, plus the few seconds
                       ' the test takes, hence 3\d.
                       Execute(database, "Update TaskExecution Set DateStart = ?, StartTime = ?, PauseSeconds = 90, PauseMinutes = 1, PauseHours = 0",
                               Stamp(started.Date), "0001-01-01 " & started.ToString("HH:mm:ss"))
                       main.btnDone.PerformClick()
                       ' With its only task done, the day list is empty and the no-tasks label
                       ' shows.
                       Assert.True(main.lblNoTasks.Visible)
                       Assert.Matches("^The task took 24 hrs 7 mins 3\d secs to complete\.$", OpenForm(Of frmMessage)().lblMessage.Text)
                   End Sub)
        Dim task As DataRow = Query(database, "Select Status, DateEnd, PauseTime, Pauses From TaskExecution").Rows(0)
        Assert.Equal("Done", task("Status"))
        Assert.Equal(Date.Today, task("DateEnd"))
        Assert.Equal(" 2 mins 30 secs", task("PauseTime"))
        Assert.Equal(1L, task("Pauses"))
        Dim excuse As DataRow = Query(database, "Select Class, Task, Excuse From Excuses").Rows(0)
        ' The excuse typed at the pause is kept with class General and the task's name.
        Assert.Equal({"General", "Water plants", "Phone rang"}, excuse.ItemArray.Select(Function(v) v.ToString()))
    End Sub

    <Fact>
    Public Sub TheStartSweepsMarkOldOpenRowsIncomplete()
        Dim database As String = NewDatabase()
        ' This first start makes the program create the database, so the inserts below find its
        ' tables.
        OnUiThread(Sub() StartMain())
        Dim lastDecember As String = Stamp(Date.Today.AddMonths(-12))
        Dim aWeekAgo As String = Stamp(Date.Today.AddDays(-7))
        Dim yesterday As String = Stamp(Date.Today.AddDays(-1))
        Dim today As String = Stamp(Date.Today)
        ' Each row's task name joins its frequency and date, so the rows stay distinct. Three rows
        ' are dated before today and the last is dated today.
        For Each row In {({"Monthly on...", lastDecember}), ({"Weekly on...", aWeekAgo}), ({"Daily beginning...", yesterday}), ({"Weekly on...", today})}
            Execute(database, "Insert Into TaskExecution (Task, Frequency, FrequencyDate) Values (?, ?, ?)", row(0) & " " & row(1), row(0), row(1))
        Next
        OnUiThread(Sub() Assert.Equal(1, StartMain().dgvToDo.RowCount))
        Dim statuses As DataTable = Query(database, "Select Status From TaskExecution Order By TaskID")
        ' In TaskID order, which follows the inserts, the three older rows become Incomplete. Only
        ' today's row stays Idle, and it is the one row the grid shows.
        Assert.Equal({"Incomplete", "Incomplete", "Incomplete", "Idle"}, statuses.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
    End Sub

End Class
