' Windows form for building a project under a category and sub-category and keeping its ordered
' task list in an OLE DB database. Three cascading combo boxes drive the form: a category loads
' its sub-categories, a sub-category loads its projects, and a project loads its dates, priority
' and open tasks. A typed name that is not stored yet is inserted when its box loses focus. Reads
' are done here with parameterized queries, while inserts, updates, renames and deletes go through
' cProjects, cCategories and cSubCategories. Button captions double as mode flags, and the
' form-level fields hold the project ID, the highest task order and the move state that these
' handlers share.
Imports System.Data.OleDb
Public Class frmNewProject
    ''' <summary>
    ''' Highest TaskOrder read by the last sGetProjectTasks load. Adding a task increments it and
    ''' stores the result as the new task's order, so with orders 1 to 3 loaded the next task gets
    ''' 4. When a load reads no rows, the value is left as it was.
    ''' </summary>
    Public intMaxTaskOrder As Integer = 0
    ''' <summary>
    ''' Index and text of the first task clicked in sort mode. -1 together with "" means no move is
    ''' pending, and sReorder puts both back to these values.
    ''' </summary>
    Public intMovingTaskIndex As Integer = -1
    ''' <summary>
    ''' Index and text of the second task clicked in sort mode, the task that the moving task is
    ''' placed next to.
    ''' </summary>
    Public intPushedTaskIndex As Integer = -1
    Public strMovingTask As String = ""
    Public strPushedTask As String = ""
    ''' <summary>
    ''' The name the task had when editing started, used to find the stored row, and the name typed
    ''' when saving. The two differ only on a rename.
    ''' </summary>
    Public strCurrentTaskName As String = ""
    Public strEditedTaskName As String = ""
    ''' <summary>
    ''' Key of the loaded or newly created project, looked up by name through cProjects and passed
    ''' on when tasks are inserted, updated or imported.
    ''' </summary>
    Public intProjectID As Long = 0
    ''' <summary>
    ''' Set once this form inserts a project, so closing the form tells the main form to reload its
    ''' project list.
    ''' </summary>
    Dim blnNewProject As Boolean = False
    ''' <summary>
    ''' Fills the category list from the first column of each Categories row, sorted by Category. It
    ''' runs on load and again after a rename.
    ''' </summary>
    Private Sub sGetCategories()
        Dim strSQL As String
        Dim adoCommand As OleDbCommand
        Dim adoDataReader As OleDbDataReader

        cboCategories.Items.Clear()
        ' Each query opens its own connection inside Using, so the connection is closed even when
        ' the read throws.
        Using adoConnection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            adoConnection.Open()
            strSQL = "Select * From Categories Order By Category"
            adoCommand = New OleDbCommand(strSQL, adoConnection)
            adoDataReader = adoCommand.ExecuteReader
            While adoDataReader.Read
                cboCategories.Items.Add(adoDataReader(0).ToString)
            End While
            adoDataReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Loads the sub-categories of one category and blanks the typed sub-category text, so a value
    ''' from the previous category is not left behind.
    ''' </summary>
    Private Sub sGetSubCategories(ByVal pCategory As String)
        Dim strSQL As String
        Dim adoCommand As OleDbCommand
        Dim adoDataReader As OleDbDataReader
        Dim adoParamCategory As OleDbParameter

        cboSubCategories.Text = ""
        cboSubCategories.Items.Clear()
        Using adoConnection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            adoConnection.Open()
            ' OLE DB binds "?" placeholders by position, not by name, so parameters must be added
            ' in the order their placeholders appear in the SQL.
            strSQL = "Select SubCategory From SubCategories Where Category = ? Order By SubCategory"
            adoCommand = New OleDbCommand(strSQL, adoConnection)
            adoParamCategory = New OleDbParameter()
            adoParamCategory.OleDbType = OleDbType.WChar
            ' Each text parameter is sent as a Unicode string of at most 100 characters.
            adoParamCategory.Size = 100
            adoParamCategory.Value = pCategory
            adoCommand.Parameters.Add(adoParamCategory)
            adoDataReader = adoCommand.ExecuteReader
            While adoDataReader.Read
                cboSubCategories.Items.Add(adoDataReader(0).ToString)
            End While
            adoDataReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Lists the projects of one category and sub-category pair. The box is cleared first, so an
    ''' empty result leaves it blank.
    ''' </summary>
    Private Sub sGetProjects(ByVal pCategory As String, ByVal pSubCategory As String)
        Dim strSQL As String
        Dim adoCommand As OleDbCommand
        Dim adoDataReader As OleDbDataReader
        Dim adoParamCategory As OleDbParameter
        Dim adoParamSubCategory As OleDbParameter

        cboProjects.Text = ""
        cboProjects.Items.Clear()
        Using adoConnection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            adoConnection.Open()
            strSQL = "Select Project From Projects Where Category = ? And SubCategory = ? Order By Project"
            adoCommand = New OleDbCommand(strSQL, adoConnection)
            adoParamCategory = New OleDbParameter()
            adoParamCategory.OleDbType = OleDbType.WChar
            adoParamCategory.Size = 100
            adoParamCategory.Value = pCategory
            adoParamSubCategory = New OleDbParameter()
            adoParamSubCategory.OleDbType = OleDbType.WChar
            adoParamSubCategory.Size = 100
            adoParamSubCategory.Value = pSubCategory
            ' Added in placeholder order: Category first, then SubCategory.
            adoCommand.Parameters.Add(adoParamCategory)
            adoCommand.Parameters.Add(adoParamSubCategory)
            adoDataReader = adoCommand.ExecuteReader
            While adoDataReader.Read
                cboProjects.Items.Add(adoDataReader(0).ToString)
            End While
            adoDataReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Copies the start date, due date and priority of the project matching all three names into
    ''' the form. Nothing is reset beforehand, so when no row matches the fields keep what they
    ''' showed, and when several rows match the last one read wins.
    ''' </summary>
    Private Sub sGetProjectSpecs(ByVal pProject As String, ByVal pCategory As String, ByVal pSubCategory As String)
        Dim strSQL As String
        Dim adoCommand As OleDbCommand
        Dim adoDataReader As OleDbDataReader
        Dim adoParamProject As OleDbParameter
        Dim adoParamCategory As OleDbParameter
        Dim adoParamSubCategory As OleDbParameter

        Using adoConnection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            adoConnection.Open()
            strSQL = "Select ProjectStart, ProjectDue, Priority From Projects Where Project = ? And Category = ? And SubCategory = ?"
            adoCommand = New OleDbCommand(strSQL, adoConnection)
            adoParamProject = New OleDbParameter()
            adoParamProject.OleDbType = OleDbType.WChar
            adoParamProject.Size = 100
            adoParamProject.Value = pProject
            adoParamCategory = New OleDbParameter()
            adoParamCategory.OleDbType = OleDbType.WChar
            adoParamCategory.Size = 100
            adoParamCategory.Value = pCategory
            adoParamSubCategory = New OleDbParameter()
            adoParamSubCategory.OleDbType = OleDbType.WChar
            adoParamSubCategory.Size = 100
            adoParamSubCategory.Value = pSubCategory
            adoCommand.Parameters.Add(adoParamProject)
            adoCommand.Parameters.Add(adoParamCategory)
            adoCommand.Parameters.Add(adoParamSubCategory)
            adoDataReader = adoCommand.ExecuteReader
            While adoDataReader.Read
                ' The values are read as text and turned back into dates with CDate, which parses
                ' them according to the current culture.
                dtpProjectStart.Value = CDate(adoDataReader(0).ToString)
                dtpProjectDue.Value = CDate(adoDataReader(1).ToString)
                cboPriority.Text = adoDataReader(2).ToString
            End While
            adoDataReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Reloads the open tasks of a project in TaskOrder order and records the largest order read.
    ''' Sorting and printing are allowed only when the list holds at least two tasks.
    ''' </summary>
    Private Sub sGetProjectTasks(ByVal pProject As String, ByVal pCategory As String, ByVal pSubCategory As String)
        Dim strSQL As String
        Dim adoCommand As OleDbCommand
        Dim adoDataReader As OleDbDataReader
        Dim adoParamProject As OleDbParameter
        Dim adoParamCategory As OleDbParameter
        Dim adoParamSubCategory As OleDbParameter

        lstProjectTasks.Items.Clear()
        Using adoConnection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            adoConnection.Open()
            ' Completed tasks are left out, so the list, its count and intMaxTaskOrder reflect
            ' only open tasks.
            strSQL = "Select ProjectTask, TaskOrder From ProjectTasks Where Project = ? And Category = ? And SubCategory = ? And Completed = False Order By TaskOrder"
            adoCommand = New OleDbCommand(strSQL, adoConnection)
            adoParamProject = New OleDbParameter()
            adoParamProject.OleDbType = OleDbType.WChar
            adoParamProject.Size = 100
            adoParamProject.Value = pProject
            adoParamCategory = New OleDbParameter()
            adoParamCategory.OleDbType = OleDbType.WChar
            adoParamCategory.Size = 100
            adoParamCategory.Value = pCategory
            adoParamSubCategory = New OleDbParameter()
            adoParamSubCategory.OleDbType = OleDbType.WChar
            adoParamSubCategory.Size = 100
            adoParamSubCategory.Value = pSubCategory
            adoCommand.Parameters.Add(adoParamProject)
            adoCommand.Parameters.Add(adoParamCategory)
            adoCommand.Parameters.Add(adoParamSubCategory)
            adoDataReader = adoCommand.ExecuteReader
            While adoDataReader.Read
                lstProjectTasks.Items.Add(adoDataReader(0).ToString)
                ' The rows arrive sorted by TaskOrder, so the last assignment leaves the largest
                ' order; orders 1, 2 and 5 leave 5.
                intMaxTaskOrder = CInt(adoDataReader(1).ToString)
            End While
            adoDataReader.Close()
        End Using
        If lstProjectTasks.Items.Count > 1 Then
            btnTaskOrder.Enabled = True
            btnPrint.Enabled = True
        Else
            btnTaskOrder.Enabled = False
            btnPrint.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Shows one task's days, hours, minutes and priority and then locks those fields. A clicked
    ''' task is therefore view-only until Edit Task unlocks it.
    ''' </summary>
    Private Sub sGetProjectTaskDefinition(ByVal pProject As String, ByVal pCategory As String, _
                                          ByVal pSubCategory As String, ByVal pProjectTask As String)
        Dim strSQL As String
        Dim adoCommand As OleDbCommand
        Dim adoDataReader As OleDbDataReader
        Dim adoParamProjectTask As OleDbParameter
        Dim adoParamCategory As OleDbParameter
        Dim adoParamSubCategory As OleDbParameter
        Dim adoParamProject As OleDbParameter

        ' Zeros are set first so a task with no matching row shows no stale times. The task name
        ' is filled in only when a row is found.
        txtDays.Text = "0"
        txtHours.Text = "0"
        txtMinutes.Text = "0"
        Using adoConnection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            adoConnection.Open()
            ' All four names are matched, since a task name only identifies a task within one
            ' project.
            strSQL = "Select Days, Hours, Minutes, Priority From ProjectTasks Where Project = ? And Category = ? And SubCategory = ? And ProjectTask = ?"
            adoCommand = New OleDbCommand(strSQL, adoConnection)
            adoParamProject = New OleDbParameter()
            adoParamProject.OleDbType = OleDbType.WChar
            adoParamProject.Size = 100
            adoParamProject.Value = pProject
            adoParamCategory = New OleDbParameter()
            adoParamCategory.OleDbType = OleDbType.WChar
            adoParamCategory.Size = 100
            adoParamCategory.Value = pCategory
            adoParamSubCategory = New OleDbParameter()
            adoParamSubCategory.OleDbType = OleDbType.WChar
            adoParamSubCategory.Size = 100
            adoParamSubCategory.Value = pSubCategory
            adoParamProjectTask = New OleDbParameter()
            adoParamProjectTask.OleDbType = OleDbType.WChar
            adoParamProjectTask.Size = 100
            adoParamProjectTask.Value = pProjectTask
            adoCommand.Parameters.Add(adoParamProject)
            adoCommand.Parameters.Add(adoParamCategory)
            adoCommand.Parameters.Add(adoParamSubCategory)
            adoCommand.Parameters.Add(adoParamProjectTask)
            adoDataReader = adoCommand.ExecuteReader
            While adoDataReader.Read
                txtDays.Text = adoDataReader(0).ToString
                txtHours.Text = adoDataReader(1).ToString
                txtMinutes.Text = adoDataReader(2).ToString
                cboTaskPriority.Text = adoDataReader(3).ToString
                txtTasks.Text = pProjectTask
            End While
            adoDataReader.Close()
            ' These fields stay locked until sbtnNewTaskRoutines switches the button to Save
            ' Changes and reopens them.
            txtTasks.ReadOnly = True
            txtDays.ReadOnly = True
            txtHours.ReadOnly = True
            txtMinutes.ReadOnly = True
            cboTaskPriority.Enabled = False
        End Using
    End Sub
    ''' <summary>
    ''' Moves strMovingTask next to strPushedTask in the list box only, building the new order in a
    ''' hidden ListBox. Nothing is saved until sorting is finished in btnTaskOrder_Click.
    ''' </summary>
    Private Sub sReorder()
        Dim lstBoxHold As New ListBox
        Dim intCnt As Integer
        Dim intRCnt As Integer

        ' Moving-up example: list A,B,C,D,E with D moving (index 3) and B pushed (index 1). The
        ' forward pass adds A, then D and B at index 1, then C, skips the old D and adds E, giving
        ' A,D,B,C,E.
        If intPushedTaskIndex < intMovingTaskIndex Then
            'The task is moving up. Pushed task will be added after the moving task.
            For intCnt = 0 To lstProjectTasks.Items.Count - 1
                If intCnt = intPushedTaskIndex Then
                    lstBoxHold.Items.Add(strMovingTask)
                    lstBoxHold.Items.Add(strPushedTask)
                Else
                    ' Both chosen tasks are skipped at their old positions because they were
                    ' already added together at the pushed position. The match is made by text.
                    If lstProjectTasks.Items(intCnt).ToString <> strMovingTask And lstProjectTasks.Items(intCnt).ToString <> strPushedTask Then
                        lstBoxHold.Items.Add(lstProjectTasks.Items(intCnt).ToString)
                    End If
                End If
            Next
        Else
            'The task is moving down. Pushed task will be added before the moving task.
            For intRCnt = lstProjectTasks.Items.Count - 1 To 0 Step -1
                ' Moving-down example: A,B,C,D,E with B moving (index 1) and D pushed (index 3).
                ' Walking from the end gives E, then B and D, then C, skips B, then A. Reversing
                ' that on copy-back yields A,C,D,B,E, so B lands just after D.
                If intRCnt = intPushedTaskIndex Then
                    lstBoxHold.Items.Add(strMovingTask)
                    lstBoxHold.Items.Add(strPushedTask)
                Else
                    If lstProjectTasks.Items(intRCnt).ToString <> strMovingTask And lstProjectTasks.Items(intRCnt).ToString <> strPushedTask Then
                        lstBoxHold.Items.Add(lstProjectTasks.Items(intRCnt).ToString)
                    End If
                End If
            Next
        End If
        ' In the moving-down case the holding list was built backwards, so it is copied back in
        ' reverse to restore top-to-bottom order.
        lstProjectTasks.Items.Clear()
        If intPushedTaskIndex < intMovingTaskIndex Then
            For intCnt = 0 To lstBoxHold.Items.Count - 1
                lstProjectTasks.Items.Add(lstBoxHold.Items(intCnt).ToString)
            Next
        Else
            For intRCnt = lstBoxHold.Items.Count - 1 To 0 Step -1
                lstProjectTasks.Items.Add(lstBoxHold.Items(intRCnt).ToString)
            Next
        End If
        ' Clearing the move state lets the next click in sort mode start a new move.
        strMovingTask = ""
        strPushedTask = ""
        intMovingTaskIndex = -1
        intPushedTaskIndex = -1
    End Sub
    ''' <summary>
    ''' Writes each list position as the stored TaskOrder, with 1 for the top task. For example,
    ''' after the task with order 2 is deleted from orders 1 to 4, the reloaded 1, 3, 4 become 1, 2,
    ''' 3.
    ''' </summary>
    Private Sub sReorderAfterDelete()
        Dim intCnt As Integer
        Dim strTaskName As String = ""
        Dim intTaskIndex As Integer = 0
        Dim cls As cProjects = New cProjects

        ' The loop runs from 1 to Count so the counter is the order to store; the list index is
        ' one less.
        For intCnt = 1 To lstProjectTasks.Items.Count
            intTaskIndex = intCnt - 1
            strTaskName = lstProjectTasks.Items(intTaskIndex).ToString
            cls.sUpdateProjectTaskOrder(cboProjects.Text, strTaskName, cboCategories.Text, cboSubCategories.Text, intCnt)
        Next intCnt
    End Sub
    ''' <summary>
    ''' Loads the chosen project's specs and task list and enables the project and task buttons.
    ''' With no project name it does nothing.
    ''' </summary>
    Public Sub sGetProjectInfo()
        If Len(cboProjects.Text) <= 0 Then Exit Sub
        btnEditProjectName.Enabled = True
        btnDeleteProject.Enabled = True
        sGetProjectSpecs(cboProjects.Text, cboCategories.Text, cboSubCategories.Text)
        sGetProjectTasks(cboProjects.Text, cboCategories.Text, cboSubCategories.Text)
        btnNewTasks.Enabled = True
    End Sub
    ''' <summary>
    ''' Serves both a click and a key release on btnNewTasks, and the button's caption selects the
    ''' step. Edit Task unlocks the fields, Save Changes writes the edit, and Add Project Task
    ''' inserts a new task.
    ''' </summary>
    Private Sub sbtnNewTaskRoutines()
        Dim cls As cProjects = Nothing

        If btnNewTasks.Text = "Edit Task" Then
            'Switch to tasks and time entry fields so task and/or time can be changed.
            btnNewTasks.Text = "Save Changes"
            txtTasks.ReadOnly = False
            txtDays.ReadOnly = False
            txtHours.ReadOnly = False
            txtMinutes.ReadOnly = False
            cboTaskPriority.Enabled = True
            btnDelete.Enabled = False
            ' The name before editing is kept because the update finds the stored task by it, even
            ' when the user types a new name.
            strCurrentTaskName = txtTasks.Text
            txtTasks.Focus()
        Else
            ' An empty task name saves nothing and just returns focus to the name box.
            If Len(txtTasks.Text) <= 0 Then
                txtTasks.Focus()
            Else
                ' Any time field that IsNumeric rejects becomes 0. IsNumeric accepts decimals,
                ' which CInt then rounds to even, so "2.5" is saved as 2 and "3.5" as 4. A value
                ' beyond the Integer range passes this check and makes CInt throw.
                If Not IsNumeric(txtDays.Text) Then
                    txtDays.Text = "0"
                End If
                If Not IsNumeric(txtHours.Text) Then
                    txtHours.Text = "0"
                End If
                If Not IsNumeric(txtMinutes.Text) Then
                    txtMinutes.Text = "0"
                End If
                cls = New cProjects
                If btnNewTasks.Text = "Save Changes" Then
                    strEditedTaskName = txtTasks.Text
                    ' A new name that another task of this project has already is not taken, which
                    ' keeps names unique for sorting and deleting by name; the rest of the edit is.
                    If strEditedTaskName <> strCurrentTaskName AndAlso _
                       cls.fnProjectTaskExists(strEditedTaskName, cboProjects.Text, cboCategories.Text, cboSubCategories.Text) > 0 Then
                        strEditedTaskName = strCurrentTaskName
                    End If
                    cls.sUpdateProjectTask(intProjectID, strCurrentTaskName, strEditedTaskName, _
                                           CInt(txtDays.Text), CInt(txtHours.Text), CInt(txtMinutes.Text), cboTaskPriority.Text)
                    'If the name of the task was changed, rebuild the task list.
                    If strEditedTaskName <> strCurrentTaskName Then
                        ' A rename reloads the list from the database so the old name is replaced.
                        ' Without a rename the list text is already right.
                        sGetProjectTasks(cboProjects.Text, cboCategories.Text, cboSubCategories.Text)
                    End If
                    btnNewTasks.Text = "Add Project Task"
                    btnTaskOrder.Enabled = True
                    ' Clearing the selection ends the edit, and the next click on a task loads it
                    ' afresh.
                    lstProjectTasks.SelectedIndex = -1
                ElseIf btnNewTasks.Text = "Add Project Task" Then
                    ' A name this project already uses is not inserted. The fields are still
                    ' cleared below, so the rejected entry simply disappears from the input boxes.
                    If cls.fnProjectTaskExists(txtTasks.Text, cboProjects.Text, cboCategories.Text, cboSubCategories.Text) <= 0 Then
                        intMaxTaskOrder = intMaxTaskOrder + 1
                        ' New tasks are stored with status "Idle" and placed after all existing
                        ' ones by taking the incremented intMaxTaskOrder.
                        cls.sInsertNewProjectTask(intProjectID, cboProjects.Text, txtTasks.Text, cboCategories.Text, _
                                              cboSubCategories.Text, CInt(txtDays.Text), CInt(txtHours.Text), CInt(txtMinutes.Text), _
                                              "Idle", cboTaskPriority.Text, intMaxTaskOrder)
                        ' The list is appended to rather than reloaded. This matches the stored
                        ' order because the new task has the largest TaskOrder.
                        lstProjectTasks.Items.Add(txtTasks.Text)
                        If lstProjectTasks.Items.Count > 1 Then btnTaskOrder.Enabled = True
                    End If
                End If
                ' After a save, an add or a rejected duplicate, the entry fields are reset for the
                ' next task.
                txtDays.Text = "0"
                txtHours.Text = "0"
                txtMinutes.Text = "0"
                txtTasks.Text = ""
                cboTaskPriority.Text = ""
                txtTasks.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' On close, refreshes the execution form's task list when the shared setting flag asks for it,
    ''' then clears the flag so each raised flag causes one refresh. The main project list is
    ''' reloaded only if this form created a project.
    ''' </summary>
    Private Sub frmNewProject_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If My.Settings.gblnProjectTaskList = True Then
            My.Forms.frmProjectExecution.sRefreshProjectTasks()
            My.Settings.gblnProjectTaskList = False
        End If
        If blnNewProject = True Then
            My.Forms.frmMain.sRefreshProjectList()
        End If
    End Sub

    ''' <summary>
    ''' Only categories are loaded at start; sub-categories, projects and tasks follow from the
    ''' user's choices.
    ''' </summary>
    Private Sub frmNewProject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = Color.Cornsilk
        sGetCategories()
    End Sub
    ''' <summary>
    ''' Enter moves down the chain from category to sub-category, project and start date, as the
    ''' other KeyUp handlers do.
    ''' </summary>
    Private Sub cboCategories_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCategories.KeyUp
        If e.KeyCode = Keys.Enter Then
            cboSubCategories.Focus()
        End If
    End Sub
    ''' <summary>
    ''' A typed category that fnCategoryExists reports as missing is inserted and added to the list,
    ''' so leaving the box is how a new category is created.
    ''' </summary>
    Private Sub cboCategories_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCategories.LostFocus
        Dim cls As cCategories = Nothing

        If Len(cboCategories.Text) > 0 Then
            cls = New cCategories
            If cls.fnCategoryExists(cboCategories.Text) = 0 Then
                cls.sInsertNewCategory(cboCategories.Text)
                cboCategories.Items.Add(cboCategories.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Choosing a category starts a fresh chain. Its sub-categories are loaded, and every
    ''' project-level field and task button is reset until a project is chosen.
    ''' </summary>
    Private Sub cboCategories_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCategories.SelectedIndexChanged
        'Get the sub-categories.
        If Len(cboCategories.Text) <= 0 Then Exit Sub
        '**************************************************************************************************************
        'BECAUSE IT MAKES SENSE TO HAVE THE EDIT CATEGORY ENABLED
        btnEditCategory.Enabled = True
        '**************************************************************************************************************
        sGetSubCategories(cboCategories.Text)
        ' The project list is cleared but not reloaded, because projects depend on a sub-category
        ' as well.
        cboProjects.Items.Clear()
        cboProjects.Text = ""
        dtpProjectStart.Value = Today
        dtpProjectDue.Value = Today
        txtTasks.Text = ""
        txtDays.Text = "0"
        txtHours.Text = "0"
        txtMinutes.Text = "0"
        lstProjectTasks.Items.Clear()
        btnTaskOrder.Enabled = False
        btnDelete.Enabled = False
        btnNewTasks.Enabled = False
        btnImport.Enabled = False
    End Sub
    ''' <summary>
    ''' Task entry is turned off when the category is blanked, since no project can be identified
    ''' without a category.
    ''' </summary>
    Private Sub cboCategories_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategories.TextChanged
        If Len(cboCategories.Text) <= 0 Then
            btnNewTasks.Enabled = False
            btnEditCategory.Enabled = False
        Else
            btnEditCategory.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Keeps the chain in order: the sub-category box cannot be used before a category is given.
    ''' </summary>
    Private Sub cboSubCategories_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubCategories.GotFocus
        If Len(cboCategories.Text) <= 0 Then
            cboCategories.Focus()
        End If
    End Sub
    Private Sub cboSubCategories_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSubCategories.KeyUp
        If e.KeyCode = Keys.Enter Then
            cboProjects.Focus()
        End If
    End Sub

    ''' <summary>
    ''' As with the category box, a typed sub-category not yet stored under the current category is
    ''' inserted. Without a category, the text is discarded and focus goes back to the category box.
    ''' </summary>
    Private Sub cboSubCategories_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubCategories.LostFocus
        Dim cls As cSubCategories = Nothing

        If Len(cboCategories.Text) <= 0 Then
            cboSubCategories.Text = ""
            cboCategories.Focus()
        Else
            If Len(cboSubCategories.Text) > 0 Then
                cls = New cSubCategories
                If cls.fnSubCategoryExists(cboSubCategories.Text, cboCategories.Text) = 0 Then
                    cls.sInsertNewSubCategory(cboSubCategories.Text, cboCategories.Text)
                    cboSubCategories.Items.Add(cboSubCategories.Text)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Choosing a sub-category loads its projects and resets the project fields. Task entry stays
    ''' off until a project is chosen or created.
    ''' </summary>
    Private Sub cboSubCategories_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubCategories.SelectedIndexChanged
        If Len(cboSubCategories.Text) <= 0 Then Exit Sub
        btnEditSubCategory.Enabled = True
        btnNewTasks.Enabled = False
        sGetProjects(cboCategories.Text, cboSubCategories.Text)
        dtpProjectStart.Value = Today
        dtpProjectDue.Value = Today
        txtTasks.Text = ""
        txtDays.Text = "0"
        txtHours.Text = "0"
        txtMinutes.Text = "0"
        lstProjectTasks.Items.Clear()
        btnTaskOrder.Enabled = False
        btnDelete.Enabled = False
        btnNewTasks.Enabled = False
        btnImport.Enabled = False
    End Sub
    ''' <summary>
    ''' The same ordering guard as the sub-category box, one level down.
    ''' </summary>
    Private Sub cboProjects_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProjects.GotFocus
        If Len(cboSubCategories.Text) <= 0 Then
            cboSubCategories.Focus()
        End If
    End Sub
    Private Sub cboProjects_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboProjects.KeyUp
        If e.KeyCode = Keys.Enter Then
            dtpProjectStart.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Leaving the project box with a new name creates the project dated today with Normal
    ''' priority. It also fetches the project's ID for later task inserts and sets blnNewProject for
    ''' the close handler.
    ''' </summary>
    Private Sub cboProjects_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProjects.LostFocus
        Dim cls As cProjects = Nothing

        If Len(cboSubCategories.Text) <= 0 Then
            cboProjects.Text = ""
            cboSubCategories.Focus()
        Else
            If Len(cboProjects.Text) > 0 Then
                cls = New cProjects
                If cls.fnProjectExists(cboProjects.Text, cboCategories.Text, cboSubCategories.Text) = 0 Then
                    cls.sInsertNewProject(cboProjects.Text, cboCategories.Text, cboSubCategories.Text, _
                                          Today, Today, "Normal")
                    cboProjects.Items.Add(cboProjects.Text)
                    btnNewTasks.Enabled = True
                    ' The ID is read back by name after the insert, because the insert call does
                    ' not return it.
                    intProjectID = cls.fnGetProjectID(cboProjects.Text, cboCategories.Text, cboSubCategories.Text)
                    blnNewProject = True
                    btnImport.Enabled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the chosen project into the form, then looks up its ID by the same three names; task
    ''' inserts and updates use that ID later.
    ''' </summary>
    Private Sub cboProjects_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProjects.SelectedIndexChanged
        Dim cls As cProjects = Nothing

        Call sGetProjectInfo()
        cls = New cProjects
        intProjectID = cls.fnGetProjectID(cboProjects.Text, cboCategories.Text, cboSubCategories.Text)
    End Sub
    ''' <summary>
    ''' Saves both dates and the priority whenever the start date loses focus, but only for a
    ''' project that is already stored. An empty priority is written as Normal.
    ''' </summary>
    Private Sub dtpProjectStart_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpProjectStart.LostFocus
        Dim cls As cProjects = Nothing

        cls = New cProjects
        If cls.fnProjectExists(cboProjects.Text, cboCategories.Text, cboSubCategories.Text) > 0 Then
            If cboPriority.Text = "" Then
                cboPriority.Text = "Normal"
            End If
            cls.sUpdateProject(cboProjects.Text, cboCategories.Text, cboSubCategories.Text, dtpProjectStart.Value, _
                               dtpProjectDue.Value, cboPriority.Text)
        End If
        ' Focus then moves to the due date, continuing the keyboard chain.
        dtpProjectDue.Focus()
    End Sub

    ''' <summary>
    ''' Performs the same save as the start-date handler, without moving focus.
    ''' </summary>
    Private Sub dtpProjectDue_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpProjectDue.LostFocus
        Dim cls As cProjects = Nothing

        cls = New cProjects
        If cls.fnProjectExists(cboProjects.Text, cboCategories.Text, cboSubCategories.Text) > 0 Then
            If cboPriority.Text = "" Then
                cboPriority.Text = "Normal"
            End If
            cls.sUpdateProject(cboProjects.Text, cboCategories.Text, cboSubCategories.Text, dtpProjectStart.Value, _
                               dtpProjectDue.Value, cboPriority.Text)
        End If
    End Sub
    ''' <summary>
    ''' Outside sort mode, a click shows the task's definition and offers editing. In sort mode, the
    ''' first click picks the task to move and the second click picks the task it is placed beside.
    ''' </summary>
    Private Sub lstProjectTasks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstProjectTasks.Click
        If lstProjectTasks.SelectedIndex = -1 Then
            btnDelete.Enabled = False
        Else
            btnDelete.Enabled = True
            If btnTaskOrder.Text = "Sorting Done" Then
                If intMovingTaskIndex = -1 And strMovingTask = "" Then
                    intMovingTaskIndex = lstProjectTasks.SelectedIndex
                    strMovingTask = lstProjectTasks.SelectedItem.ToString
                Else
                    ' Clicking the moving task again does nothing, so the move stays pending until
                    ' a different task is chosen.
                    If lstProjectTasks.SelectedItem.ToString = strMovingTask Then Exit Sub
                    intPushedTaskIndex = lstProjectTasks.SelectedIndex
                    strPushedTask = lstProjectTasks.SelectedItem.ToString
                    ' sReorder resets the move state, so every two distinct clicks make one move.
                    sReorder()
                End If
            Else
                sGetProjectTaskDefinition(cboProjects.Text, cboCategories.Text, cboSubCategories.Text, _
                                          lstProjectTasks.SelectedItem.ToString)
                ' Changing the caption makes the next press of btnNewTasks unlock the fields for
                ' editing.
                btnNewTasks.Text = "Edit Task"
                btnDelete.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected task after confirmation, reloads the list and renumbers the remaining
    ''' tasks so their stored orders run from 1 without gaps.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim strTaskName As String
        Dim cls As cProjects = Nothing

        If lstProjectTasks.SelectedIndex = -1 Then
            btnDelete.Enabled = False
        Else
            If MsgBox("You're about to delete the selected project task. Are you sure?", MsgBoxStyle.YesNo, _
                  "Delete Project Task?") = MsgBoxResult.Yes Then
                strTaskName = lstProjectTasks.SelectedItem.ToString
                cls = New cProjects
                cls.fnDeleteProjectTask(cboProjects.Text, strTaskName, cboCategories.Text, cboSubCategories.Text)
                lstProjectTasks.SelectedIndex = -1
                btnDelete.Enabled = False
                ' Reloading before renumbering gives the remaining tasks in their stored order,
                ' which sReorderAfterDelete then writes back as 1 to N.
                sGetProjectTasks(cboProjects.Text, cboCategories.Text, cboSubCategories.Text)
                If lstProjectTasks.Items.Count > 1 Then
                    btnTaskOrder.Enabled = True
                Else
                    btnTaskOrder.Enabled = False
                End If
                If lstProjectTasks.Items.Count > 0 Then
                    sReorderAfterDelete()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Renames the current category by passing the old and new names to six cCategories calls, then
    ''' reloads the list and selects the new name. An empty answer, which is also what Cancel
    ''' returns, changes nothing.
    ''' </summary>
    Private Sub btnEditCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditCategory.Click
        Dim cls As cCategories = Nothing
        Dim strOriginalCategoryName As String
        Dim strEditedCategoryName As String

        ' The old name is read before the list is reloaded, because every rename call needs it.
        strOriginalCategoryName = cboCategories.Text
        strEditedCategoryName = InputBox("Enter the edited Category Name", "")
        If Len(strEditedCategoryName) > 0 Then
            cls = New cCategories
            cls.sEditCategory(strOriginalCategoryName, strEditedCategoryName)
            cls.sEditSubCategoryCategory(strOriginalCategoryName, strEditedCategoryName)
            cls.sEditProjectCategory(strOriginalCategoryName, strEditedCategoryName)
            cls.sEditProjectTaskCategory(strOriginalCategoryName, strEditedCategoryName)
            cls.sEditTaskDefinitionCategory(strOriginalCategoryName, strEditedCategoryName)
            cls.sEditTaskNameCategory(strOriginalCategoryName, strEditedCategoryName)
            Call sGetCategories()
            cboCategories.Text = strEditedCategoryName
            cboCategories.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Renames the sub-category within the current category through five cCategories calls, then
    ''' reloads the sub-category list. An empty answer changes nothing.
    ''' </summary>
    Private Sub btnEditSubCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditSubCategory.Click
        Dim cls As cCategories = Nothing
        Dim strOriginalSubCategoryName As String
        Dim strEditedSubCategoryName As String

        strOriginalSubCategoryName = cboSubCategories.Text
        strEditedSubCategoryName = InputBox("Enter the edited Sub-Category Name", "")
        If Len(strEditedSubCategoryName) > 0 Then
            cls = New cCategories
            cls.sEditSubCategory(strOriginalSubCategoryName, strEditedSubCategoryName, cboCategories.Text)
            cls.sEditProjectSubCategory(strOriginalSubCategoryName, strEditedSubCategoryName, cboCategories.Text)
            cls.sEditProjectTaskSubCategory(strOriginalSubCategoryName, strEditedSubCategoryName, cboCategories.Text)
            cls.sEditTaskDefinitionSubCategory(strOriginalSubCategoryName, strEditedSubCategoryName, cboCategories.Text)
            cls.sEditTaskNameSubCategory(strOriginalSubCategoryName, strEditedSubCategoryName, cboCategories.Text)
            Call sGetSubCategories(cboCategories.Text)
            cboSubCategories.Text = strEditedSubCategoryName
            cboSubCategories.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Renames the project within its category and sub-category through sEditProjectName and
    ''' sEditProjectTaskProjectName, then reloads the project list. An empty answer changes nothing.
    ''' </summary>
    Private Sub btnEditProjectName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditProjectName.Click
        Dim cls As cProjects = Nothing
        Dim strOriginalProjectName As String
        Dim strEditedProjectName As String

        strOriginalProjectName = cboProjects.Text
        strEditedProjectName = InputBox("Enter the edited Project Name", "")
        If Len(strEditedProjectName) > 0 Then
            cls = New cProjects
            cls.sEditProjectName(strOriginalProjectName, strEditedProjectName, cboCategories.Text, cboSubCategories.Text)
            cls.sEditProjectTaskProjectName(strOriginalProjectName, strEditedProjectName, cboCategories.Text, cboSubCategories.Text)
            Call sGetProjects(cboCategories.Text, cboSubCategories.Text)
            cboProjects.Text = strEditedProjectName
            cboProjects.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Clicks and key releases both go through sbtnNewTaskRoutines, so both follow the
    ''' caption-driven steps.
    ''' </summary>
    Private Sub btnNewTasks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewTasks.Click
        sbtnNewTaskRoutines()
    End Sub
    ''' <summary>
    ''' Return moves through name, days, hours and minutes to the button, so a task can be entered
    ''' from the keyboard alone.
    ''' </summary>
    Private Sub txtTasks_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTasks.KeyUp
        If e.KeyCode = Keys.Return Then
            txtDays.Focus()
        End If
    End Sub
    Private Sub txtDays_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDays.KeyUp
        If e.KeyCode = Keys.Return Then
            txtHours.Focus()
        End If
    End Sub
    Private Sub txtHours_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHours.KeyUp
        If e.KeyCode = Keys.Return Then
            txtMinutes.Focus()
        End If
    End Sub
    Private Sub txtMinutes_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMinutes.KeyUp
        If e.KeyCode = Keys.Return Then
            btnNewTasks.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Any other key released while the button has focus runs the same routine as a click. Enter
    ''' and Space already click the button, and Tab with Shift only brings the focus to it.
    ''' </summary>
    Private Sub btnNewTasks_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnNewTasks.KeyUp
        Select Case e.KeyCode
            Case Keys.Return, Keys.Space, Keys.Tab, Keys.ShiftKey
            Case Else
                sbtnNewTaskRoutines()
        End Select
    End Sub

    ''' <summary>
    ''' Deletes the project and its tasks after confirmation, reloads the project list and resets
    ''' every project field and button. Focus goes back to the project box whether or not the user
    ''' confirmed.
    ''' </summary>
    Private Sub btnDeleteProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteProject.Click
        Dim cls As cProjects = Nothing

        If Len(cboProjects.Text) <= 0 Then Exit Sub
        If MsgBox("You're about to delete the project and all its associated tasks. Are you sure?", MsgBoxStyle.YesNo, _
                  "Delete Project?") = MsgBoxResult.Yes Then
            cls = New cProjects
            cls.fnDeleteProject(cboProjects.Text, cboCategories.Text, cboSubCategories.Text)
            cls.fnDeleteAllProjectTasks(cboProjects.Text, cboCategories.Text, cboSubCategories.Text)
            sGetProjects(cboCategories.Text, cboSubCategories.Text)
            dtpProjectStart.Value = Today
            dtpProjectDue.Value = Today
            txtTasks.Text = ""
            txtDays.Text = "0"
            txtHours.Text = "0"
            txtMinutes.Text = "0"
            cboTaskPriority.Text = "Normal"
            lstProjectTasks.Items.Clear()
            btnTaskOrder.Enabled = False
            btnDelete.Enabled = False
            btnNewTasks.Enabled = False
            btnDeleteProject.Enabled = False
            btnImport.Enabled = False
        End If
        cboProjects.Focus()
    End Sub
    ''' <summary>
    ''' Renaming needs a sub-category name to start from, so the button is enabled only while the
    ''' box has text.
    ''' </summary>
    Private Sub cboSubCategories_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubCategories.TextChanged
        If Len(cboSubCategories.Text) <= 0 Then
            btnEditSubCategory.Enabled = False
        Else
            btnEditSubCategory.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' The same rule applies to the project rename and delete buttons.
    ''' </summary>
    Private Sub cboProjects_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProjects.TextChanged
        If Len(cboProjects.Text) <= 0 Then
            btnEditProjectName.Enabled = False
            btnDeleteProject.Enabled = False
        Else
            btnEditProjectName.Enabled = True
            btnDeleteProject.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The caption is the mode flag. Sort Tasks enters sort mode and locks every other input so the
    ''' project cannot change while tasks are moved. Sorting Done saves the list positions as task
    ''' orders and unlocks everything.
    ''' </summary>
    Private Sub btnTaskOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTaskOrder.Click
        Dim intCnt As Integer
        Dim strTaskName As String = ""
        Dim intTaskIndex As Integer = 0
        Dim cls As cProjects = Nothing

        If btnTaskOrder.Text = "Sort Tasks" Then
            btnTaskOrder.Text = "Sorting Done"
            ' btnNewTasks is reset to Add Project Task so that leaving sort mode does not resume a
            ' half-started edit.
            btnNewTasks.Text = "Add Project Task"
            btnNewTasks.Enabled = False
            btnDelete.Enabled = False
            txtTasks.Text = ""
            txtDays.Text = "0"
            txtHours.Text = "0"
            txtMinutes.Text = "0"
            cboTaskPriority.Text = ""
            txtTasks.ReadOnly = True
            txtDays.ReadOnly = True
            txtHours.ReadOnly = True
            txtMinutes.ReadOnly = True
            cboTaskPriority.Enabled = False
            btnEditCategory.Enabled = False
            cboCategories.Enabled = False
            btnEditSubCategory.Enabled = False
            cboSubCategories.Enabled = False
            btnDeleteProject.Enabled = False
            btnEditProjectName.Enabled = False
            cboProjects.Enabled = False
            dtpProjectStart.Enabled = False
            dtpProjectDue.Enabled = False
            cboPriority.Enabled = False
            btnImport.Enabled = False
        Else
            cls = New cProjects
            ' The saved order is the list position plus one, so the list B, A, C stores B as 1, A
            ' as 2 and C as 3.
            For intCnt = 1 To lstProjectTasks.Items.Count
                intTaskIndex = intCnt - 1
                strTaskName = lstProjectTasks.Items(intTaskIndex).ToString
                cls.sUpdateProjectTaskOrder(cboProjects.Text, strTaskName, cboCategories.Text, cboSubCategories.Text, intCnt)
            Next intCnt
            btnTaskOrder.Text = "Sort Tasks"
            btnNewTasks.Enabled = True
            btnDelete.Enabled = False
            lstProjectTasks.SelectedIndex = -1
            ' A task picked without a second click is let go, so the next sort starts a new move.
            strMovingTask = ""
            intMovingTaskIndex = -1
            ' Leaving sort mode enables every control that was locked on entry, including import,
            ' regardless of their state before sorting.
            txtTasks.ReadOnly = False
            txtDays.ReadOnly = False
            txtHours.ReadOnly = False
            txtMinutes.ReadOnly = False
            cboTaskPriority.Enabled = True
            btnEditCategory.Enabled = True
            cboCategories.Enabled = True
            btnEditSubCategory.Enabled = True
            cboSubCategories.Enabled = True
            btnDeleteProject.Enabled = True
            btnEditProjectName.Enabled = True
            cboProjects.Enabled = True
            dtpProjectStart.Enabled = True
            dtpProjectDue.Enabled = True
            cboPriority.Enabled = True
            btnImport.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Changing the priority saves it together with both dates for a stored project, as the date
    ''' handlers do.
    ''' </summary>
    Private Sub cboPriority_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPriority.SelectedIndexChanged
        Dim cls As cProjects = Nothing

        cls = New cProjects
        If cls.fnProjectExists(cboProjects.Text, cboCategories.Text, cboSubCategories.Text) > 0 Then
            If cboPriority.Text = "" Then
                cboPriority.Text = "Normal"
            End If
            cls.sUpdateProject(cboProjects.Text, cboCategories.Text, cboSubCategories.Text, dtpProjectStart.Value, _
                               dtpProjectDue.Value, cboPriority.Text)
        End If
    End Sub

    ''' <summary>
    ''' Works in two steps driven by the caption. The first click opens the import form without
    ''' waiting and hands it the project's names and ID. The second click reloads the task list so
    ''' imported tasks appear.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim frmExistingProjects As frmImportProjectDef = Nothing

        If btnImport.Text = "Import Existing Project Definition" Then
            frmExistingProjects = New frmImportProjectDef
            frmExistingProjects.strCategory = cboCategories.Text
            frmExistingProjects.strSubCategory = cboSubCategories.Text
            frmExistingProjects.strProject = cboProjects.Text
            ' The ID is held as Long here and converted with CInt for the import form, which
            ' throws if the ID exceeds the Integer range.
            frmExistingProjects.intNewProjectID = CInt(intProjectID)
            frmExistingProjects.Show()
            btnImport.Text = "Refresh Task List"
        ElseIf btnImport.Text = "Refresh Task List" Then
            sGetProjectTasks(cboProjects.Text, cboCategories.Text, cboSubCategories.Text)
            btnImport.Text = "Import Existing Project Definition"
        End If
    End Sub

    ''' <summary>
    ''' Opens the task report form for the current project without waiting for it to close.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim frmPrintRpt As frmProjectTaskRpt = New frmProjectTaskRpt

        frmPrintRpt.strProject = cboProjects.Text
        frmPrintRpt.strCategory = cboCategories.Text
        frmPrintRpt.strSubCategory = cboSubCategories.Text
        frmPrintRpt.Show()
    End Sub
End Class
