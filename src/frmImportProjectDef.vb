' Copies the unfinished tasks of an existing project into a new project, chosen through three
' linked dropdowns. Loading fills the category list, picking a category fills its subcategories,
' and picking a subcategory fills the projects of that pair. Import reads the chosen project's
' incomplete tasks in task order and inserts each under intNewProjectID, named by the public
' fields. It then copies each old task's diary notes and list items onto the new task. Every query
' and insert opens its own connection, so the copy helpers run while the outer task reader is
' still open.
Imports System.Data.OleDb

Public Class frmImportProjectDef
    ''' <summary>
    ''' Category, subcategory and project names given to every inserted task; these public fields,
    ''' not the dropdown choices, name the copies, so the caller sets them before Import is clicked.
    ''' </summary>
    Public strCategory As String = ""
    Public strSubCategory As String = ""
    Public strProject As String = ""
    ''' <summary>
    ''' ID of the project that receives the copied tasks; it stays 0 unless the caller sets it
    ''' before Import.
    ''' </summary>
    Public intNewProjectID As Integer = 0

    ''' <summary>
    ''' Fills the category dropdown from the first column of every Categories row, so that column
    ''' must hold the category name.
    ''' </summary>
    Private Sub sGetCategories()
        'Categories
        cboCategories.Items.Clear()
        Using OleDBConn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            OleDBConn.Open()
            Dim strSQL As String = "Select * From Categories"
            Dim OleDBCmd As New OleDbCommand(strSQL, OleDBConn)
            Dim OleDBReader As OleDbDataReader = OleDBCmd.ExecuteReader()
            Do While OleDBReader.Read()
                ' Items appear in whatever order the table returns them, since the query sets no
                ' order.
                cboCategories.Items.Add(OleDBReader(0).ToString)
            Loop
            OleDBReader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Refills the subcategory dropdown with the subcategories of pCategory; blanking the text
    ''' first keeps a subcategory of the previously picked category from staying shown.
    ''' </summary>
    Private Sub sGetSubCategories(ByVal pCategory As String)
        cboSubCategories.Text = ""
        cboSubCategories.Items.Clear()
        Using OleDBConn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            OleDBConn.Open()
            Dim OleDBParam As OleDbParameter
            Dim strSQL As String = "Select SubCategory From SubCategories Where Category = ?"
            Dim OleDBCmd As New OleDbCommand(strSQL, OleDBConn)
            'Parameters can be added in any order to an ADO command
            'However they MUST BE SPECIFIED in THE SEQUENCE that they
            'appear in the command
            'OLE DB does not recognize named or keyed paramters
            OleDBParam = New OleDbParameter
            OleDBParam.OleDbType = OleDbType.WChar
            OleDBParam.Size = 100
            OleDBParam.Value = pCategory
            OleDBCmd.Parameters.Add(OleDBParam)
            Dim OleDBReader As OleDbDataReader = OleDBCmd.ExecuteReader()
            Do While OleDBReader.Read()
                cboSubCategories.Items.Add(OleDBReader(0).ToString)
            Loop
            OleDBReader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Refills the project dropdown with projects matching both the category and the subcategory,
    ''' again clearing the old text and items first.
    ''' </summary>
    Private Sub sGetProjects(ByVal pCategory As String, ByVal pSubCategory As String)
        cboProjects.Text = ""
        cboProjects.Items.Clear()
        Using OleDBConn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            OleDBConn.Open()
            Dim OleDBParam As OleDbParameter
            Dim strSQL As String = "Select Project From Projects Where Category = ? And SubCategory = ?"
            Dim OleDBCmd As New OleDbCommand(strSQL, OleDBConn)
            'Parameters can be added in any order to an ADO command
            'However they MUST BE SPECIFIED in THE SEQUENCE that they
            'appear in the command
            'OLE DB does not recognize named or keyed paramters
            OleDBParam = New OleDbParameter
            OleDBParam.OleDbType = OleDbType.WChar
            OleDBParam.Size = 100
            OleDBParam.Value = pCategory
            Dim OleDBParam2 As OleDbParameter
            OleDBParam2 = New OleDbParameter
            OleDBParam2.OleDbType = OleDbType.WChar
            OleDBParam2.Size = 100
            OleDBParam2.Value = pSubCategory
            OleDBCmd.Parameters.Add(OleDBParam)
            OleDBCmd.Parameters.Add(OleDBParam2)
            Dim OleDBReader As OleDbDataReader = OleDBCmd.ExecuteReader()
            Do While OleDBReader.Read()
                cboProjects.Items.Add(OleDBReader(0).ToString)
            Loop
            OleDBReader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Copies every task of the named project whose Completed flag is False. Rows arrive sorted by
    ''' TaskOrder, so tasks with orders 3, 1, 2 are inserted as 1, 2, 3; each copy keeps its old
    ''' days, hours, minutes, priority and order but starts as Idle.
    ''' </summary>
    Private Sub sImportProjectTasks(ByVal pProject As String, ByVal pCategory As String, ByVal pSubCategory As String)
        Using OleDBConn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            OleDBConn.Open()
            Dim OleDBParam2 As OleDbParameter
            Dim strSQL As String = "Select ProjectTask, ProjectID, TaskID, Days, Hours, Minutes, Priority, TaskOrder " & _
            "From ProjectTasks Where Project = ? And Category = ? And SubCategory = ? And Completed = False Order By TaskOrder"
            Dim OleDBCmd As New OleDbCommand(strSQL, OleDBConn)
            'Parameters can be added in any order to an ADO command
            'However they MUST BE SPECIFIED in THE SEQUENCE that they
            'appear in the command
            'OLE DB does not recognize named or keyed paramters
            Dim OleDBParam1 As New OleDbParameter
            OleDBParam1.OleDbType = OleDbType.WChar
            OleDBParam1.Size = 100
            OleDBParam1.Value = pProject
            OleDBParam2 = New OleDbParameter
            OleDBParam2.OleDbType = OleDbType.WChar
            OleDBParam2.Size = 100
            OleDBParam2.Value = pCategory
            Dim OleDBParam3 As New OleDbParameter
            OleDBParam3.OleDbType = OleDbType.WChar
            OleDBParam3.Size = 100
            OleDBParam3.Value = pSubCategory
            OleDBCmd.Parameters.Add(OleDBParam1)
            OleDBCmd.Parameters.Add(OleDBParam2)
            OleDBCmd.Parameters.Add(OleDBParam3)
            Dim OleDBReader As OleDbDataReader = OleDBCmd.ExecuteReader()
            Dim strProjectTask As String = ""
            Dim strPriority As String = ""
            Dim intTaskID As Integer = 0
            Dim intOldProjectID As Integer
            Dim intOldTaskID As Integer
            Dim intDays As Integer
            Dim intHours As Integer
            Dim intMinutes As Integer
            Dim intTaskOrder As Integer
            ' One cProjects instance serves every insert in the loop.
            Dim clsProjects As New cProjects
            Do While OleDBReader.Read()
                strProjectTask = OleDBReader(0).ToString
                ' Numeric columns are read as text and converted, so each must hold a whole
                ' number; an empty value makes the conversion throw and stops the copy partway,
                ' keeping the tasks already inserted.
                intOldProjectID = CType(OleDBReader(1).ToString, Integer)
                intOldTaskID = CType(OleDBReader(2).ToString, Integer)
                intDays = CType(OleDBReader(3).ToString, Integer)
                intHours = CType(OleDBReader(4).ToString, Integer)
                intMinutes = CType(OleDBReader(5).ToString, Integer)
                strPriority = OleDBReader(6).ToString
                intTaskOrder = CType(OleDBReader(7).ToString, Integer)
                'Adds the project task to the new project
                clsProjects.sInsertNewProjectTask(intNewProjectID, strProject, strProjectTask, strCategory, strSubCategory, _
                                                intDays, intHours, intMinutes, "Idle", strPriority, intTaskOrder)
                ' The new TaskID is found again by project ID and task name: the row just inserted
                ' is the newest of that name, so the notes and list items land on it.
                intTaskID = CInt(fnGetProjectTaskID(intNewProjectID, strProjectTask))
                'Processes the project task notes
                sGetProjectTasksNotes(intOldProjectID, intOldTaskID, intNewProjectID, intTaskID, strProjectTask)
                'Processes the project task lists
                sGetProjectTaskList(intOldProjectID, intOldTaskID, intNewProjectID, intTaskID, strProjectTask)
            Loop
            ' The reader closes only after every task, with its notes and list items, has been
            ' copied.
            OleDBReader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Returns 0 when no row matches. With several matches it keeps the newest, the highest TaskID.
    ''' </summary>
    Private Function fnGetProjectTaskID(ByVal pProjectID As Long, ByVal pProjectTask As String) As Long
        Dim strSQL As String
        Dim lngTaskID As Long = 0
        strSQL = "Select TaskID From ProjectTasks Where ProjectID = ? And ProjectTask = ? Order By TaskID"

        Using OleDBConn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            OleDBConn.Open()
            Dim OleDBCmd As New OleDbCommand(strSQL, OleDBConn)
            'Parameters can be added in any order to an ADO command
            'However they MUST BE SPECIFIED in THE SEQUENCE that they
            'appear in the command
            'OLE DB does not recognize named or keyed paramters
            Dim OleDBParam1 As New OleDbParameter
            OleDBParam1.OleDbType = OleDbType.Double
            OleDBParam1.Value = pProjectID
            Dim OleDBParam2 As New OleDbParameter
            OleDBParam2.OleDbType = OleDbType.WChar
            OleDBParam2.Size = 100
            OleDBParam2.Value = pProjectTask
            OleDBCmd.Parameters.Add(OleDBParam1)
            OleDBCmd.Parameters.Add(OleDBParam2)
            Dim OleDBReader As OleDbDataReader = OleDBCmd.ExecuteReader()
            ' Matches are read in ascending TaskID order and each one overwrites lngTaskID, so the
            ' last row read wins; matches 12 and 15 give 15.
            Do While OleDBReader.Read()
                lngTaskID = CType(OleDBReader(0).ToString, Long)
            Loop
            OleDBReader.Close()
        End Using
        Return lngTaskID
    End Function

    ''' <summary>
    ''' Copies the old task's diary items to the new task: rows are found by the old project and
    ''' task IDs, and each is reinserted under the new IDs and the new task name.
    ''' </summary>
    Private Sub sGetProjectTasksNotes(ByVal pOldProjectID As Long, ByVal pOldTaskID As Long, _
                                      ByVal pNewProjectID As Long, ByVal pNewTaskID As Long, ByVal pNewProjectTask As String)
        Using OleDBConn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            'Selects all the project task diary items
            OleDBConn.Open()
            Dim strSQL As String = "Select DiaryItem From ProjectTaskDiary Where ProjectID = ? And TaskID = ?"
            Dim OleDBCmd As New OleDbCommand(strSQL, OleDBConn)
            Dim OleDBParam1 As New OleDbParameter
            OleDBParam1.OleDbType = OleDbType.Double
            OleDBParam1.Value = pOldProjectID
            Dim OleDBParam2 As New OleDbParameter
            OleDBParam2.OleDbType = OleDbType.Double
            OleDBParam2.Value = pOldTaskID
            OleDBCmd.Parameters.Add(OleDBParam1)
            OleDBCmd.Parameters.Add(OleDBParam2)
            Dim OleDBReader As OleDbDataReader = OleDBCmd.ExecuteReader()
            Dim strDiaryItem As String = ""
            ' The new IDs are narrowed with CInt because the insert takes Integer IDs; a value
            ' beyond the Integer range throws an OverflowException.
            Do While OleDBReader.Read()
                strDiaryItem = OleDBReader(0).ToString
                'Adds the notes
                Call sInsertProjectTaskDiary(CInt(pNewProjectID), CInt(pNewTaskID), pNewProjectTask, strDiaryItem)
            Loop
            OleDBReader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Adds one diary row on a fresh connection per call, so copying 3 notes opens 3 connections
    ''' besides the one holding the reader.
    ''' </summary>
    Private Sub sInsertProjectTaskDiary(ByVal pProjectID As Integer, ByVal pTaskID As Integer, _
                            ByVal pProjectTask As String, ByVal pDiaryItem As String)
        Dim strSQL As String = "Insert Into ProjectTaskDiary (ProjectID, TaskID, ProjectTask, DiaryItem) Values (?, ?, ?, ?)"
        Using OleDBConn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            OleDBConn.Open()
            Dim OleDBCmd As New OleDbCommand(strSQL, OleDBConn)
            Dim OleDBParam1 As New OleDbParameter
            OleDBParam1.OleDbType = OleDbType.Integer
            OleDBParam1.Value = pProjectID
            Dim OleDBParam2 As New OleDbParameter
            OleDBParam2.OleDbType = OleDbType.Integer
            OleDBParam2.Value = pTaskID
            Dim OleDBParam3 As New OleDbParameter
            OleDBParam3.OleDbType = OleDbType.WChar
            OleDBParam3.Size = 100
            OleDBParam3.Value = pProjectTask
            Dim OleDBParam4 As New OleDbParameter
            OleDBParam4.OleDbType = OleDbType.WChar
            OleDBParam4.Size = 144
            OleDBParam4.Value = pDiaryItem
            OleDBCmd.Parameters.Add(OleDBParam1)
            OleDBCmd.Parameters.Add(OleDBParam2)
            OleDBCmd.Parameters.Add(OleDBParam3)
            OleDBCmd.Parameters.Add(OleDBParam4)
            OleDBCmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Same copy as the diary notes but for the task's list items, again moving each row from the
    ''' old IDs to the new IDs and task name.
    ''' </summary>
    Private Sub sGetProjectTaskList(ByVal pOldProjectID As Long, ByVal pOldTaskID As Long, _
                                      ByVal pNewProjectID As Long, ByVal pNewTaskID As Long, ByVal pNewProjectTask As String)
        Using OleDBConn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            'Selects all the project task list items
            OleDBConn.Open()
            Dim strSQL As String = "Select ListItem From ProjectTaskLists Where ProjectID = ? And TaskID = ?"
            Dim OleDBCmd As New OleDbCommand(strSQL, OleDBConn)
            Dim OleDBParam1 As New OleDbParameter
            OleDBParam1.OleDbType = OleDbType.Double
            OleDBParam1.Value = pOldProjectID
            Dim OleDBParam2 As New OleDbParameter
            OleDBParam2.OleDbType = OleDbType.Double
            OleDBParam2.Value = pOldTaskID
            OleDBCmd.Parameters.Add(OleDBParam1)
            OleDBCmd.Parameters.Add(OleDBParam2)
            Dim OleDBReader As OleDbDataReader = OleDBCmd.ExecuteReader()
            Dim strListItem As String = ""
            Do While OleDBReader.Read()
                strListItem = OleDBReader(0).ToString
                'Adds the list items
                Call sInsertProjectTaskListItem(CInt(pNewProjectID), CInt(pNewTaskID), pNewProjectTask, strListItem)
            Loop
            OleDBReader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Adds one list row on its own connection; its item text parameter is declared with size 100,
    ''' where the diary insert uses 144.
    ''' </summary>
    Private Sub sInsertProjectTaskListItem(ByVal pProjectID As Integer, ByVal pTaskID As Integer, _
                            ByVal pProjectTask As String, ByVal pListItem As String)
        Dim strSQL As String = "Insert Into ProjectTaskLists (ProjectID, TaskID, ProjectTask, ListItem) Values (?, ?, ?, ?)"
        Using OleDBConn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            OleDBConn.Open()
            Dim OleDBCmd As New OleDbCommand(strSQL, OleDBConn)
            Dim OleDBParam1 As New OleDbParameter
            OleDBParam1.OleDbType = OleDbType.Integer
            OleDBParam1.Value = pProjectID
            Dim OleDBParam2 As New OleDbParameter
            OleDBParam2.OleDbType = OleDbType.Integer
            OleDBParam2.Value = pTaskID
            Dim OleDBParam3 As New OleDbParameter
            OleDBParam3.OleDbType = OleDbType.WChar
            OleDBParam3.Size = 100
            OleDBParam3.Value = pProjectTask
            Dim OleDBParam4 As New OleDbParameter
            OleDBParam4.OleDbType = OleDbType.WChar
            OleDBParam4.Size = 100
            OleDBParam4.Value = pListItem
            OleDBCmd.Parameters.Add(OleDBParam1)
            OleDBCmd.Parameters.Add(OleDBParam2)
            OleDBCmd.Parameters.Add(OleDBParam3)
            OleDBCmd.Parameters.Add(OleDBParam4)
            OleDBCmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Only categories load at start; the subcategory and project lists fill as selections are
    ''' made.
    ''' </summary>
    Private Sub frmImportProjectDef_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = Color.Cornsilk

        Call sGetCategories()
    End Sub

    Private Sub cboCategories_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategories.SelectedIndexChanged
        ' An empty category text skips the query and leaves the subcategory list as it was.
        If Len(cboCategories.Text) > 0 Then
            Call sGetSubCategories(cboCategories.Text)
        End If
    End Sub

    Private Sub cboSubCategories_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubCategories.SelectedIndexChanged
        ' The category dropdown's current text is passed along, so the projects listed match the
        ' pair the user sees.
        If Len(cboSubCategories.Text) > 0 Then
            Call sGetProjects(cboCategories.Text, cboSubCategories.Text)
        End If
    End Sub

    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ' The dropdown texts pick the source project; with no project chosen the query finds no
        ' rows and nothing is copied.
        Call sImportProjectTasks(cboProjects.Text, cboCategories.Text, cboSubCategories.Text)

        ' Disposing closes the form once the copy finishes; an exception during the copy skips
        ' this and leaves the form open.
        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes the form without touching the database.
        Me.Dispose()
    End Sub


End Class
