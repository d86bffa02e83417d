' The typed DataSets of the report forms: each holds the table that its form's BindingSource
' names, and its ...TableAdapters namespace holds the adapter whose Fill the form's Load calls.

''' <summary>
''' Fills a report table from one parameterized query, with the values bound to its ? placeholders
''' in order.
''' </summary>
Public MustInherit Class ReportTableAdapter
    ''' <summary>
    ''' True by default, so each Fill replaces the table's rows. Set it to False to append:
    ''' FillTable then keeps the earlier rows and adds the query's rows after them.
    ''' </summary>
    Public Property ClearBeforeFill As Boolean = True

    ''' <summary>
    ''' Opens a new connection from the MaelstromConnectionString setting on each call and closes it
    ''' on return, so no connection outlives a Fill. The rows go into whatever table the caller
    ''' passes.
    ''' </summary>
    Protected Function FillTable(ByVal dataTable As DataTable, ByVal selectCommand As String, ByVal ParamArray values() As Object) As Integer
        ' The table is cleared before the connection opens, so a failing open or query leaves it
        ' empty rather than holding its old rows.
        If ClearBeforeFill Then dataTable.Clear()
        Using connection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            connection.Open()
            Dim adapter As New OleDb.OleDbDataAdapter(selectCommand, connection)
            ' Parameters bind by position, not by name. The nth value fills the nth ? in
            ' selectCommand, so the values must come in placeholder order and in the same count.
            For Each value In values
                adapter.SelectCommand.Parameters.AddWithValue("?", value)
            Next
            Return adapter.Fill(dataTable)
        End Using
    End Function
End Class

Public Class dsCompletedGenTasks
    Inherits DataSet
    ''' <summary>
    ''' The table is added with no columns when the DataSet is built. Its columns come from the
    ''' first Fill, because a data adapter adds missing columns by default. Its name is the one the
    ''' query reads.
    ''' </summary>
    Public ReadOnly TaskExecution As DataTable = Tables.Add("TaskExecution")
End Class

Namespace dsCompletedGenTasksTableAdapters
    Public Class TaskExecutionTableAdapter
        Inherits ReportTableAdapter
        ''' <summary>
        ''' Both bounds are inclusive, and only rows whose Status is exactly 'Done' come back. They
        ''' are ordered by DateEnd, with Task breaking ties. datStart binds to the first ? and
        ''' datEnd to the second.
        ''' </summary>
        Public Function Fill(ByVal dataTable As DataTable, ByVal datStart As Date, ByVal datEnd As Date) As Integer
            Return FillTable(dataTable, "Select Task, Category, SubCategory, DateEnd, PauseTime, RunTime, TotalTime From TaskExecution " &
                             "Where Status = 'Done' And DateEnd >= ? And DateEnd <= ? Order By DateEnd, Task", datStart, datEnd)
        End Function
    End Class
End Namespace

Public Class dsUndoneGenTasks
    Inherits DataSet
    Public ReadOnly TaskExecution As DataTable = Tables.Add("TaskExecution")
End Class

Namespace dsUndoneGenTasksTableAdapters
    Public Class TaskExecutionTableAdapter
        Inherits ReportTableAdapter
        ''' <summary>
        ''' This filters on FrequencyDate, not DateEnd. A row whose Status is NULL fails Status
        ''' &lt;&gt; 'Done', since an SQL comparison with NULL is never true, so that row is left
        ''' out.
        ''' </summary>
        Public Function Fill(ByVal dataTable As DataTable, ByVal datStart As Date, ByVal datEnd As Date) As Integer
            Return FillTable(dataTable, "Select Task, Category, SubCategory, Frequency, FrequencyDate, Priority, Status From TaskExecution " &
                             "Where Status <> 'Done' And FrequencyDate >= ? And FrequencyDate <= ? Order By FrequencyDate, Task", datStart, datEnd)
        End Function
    End Class
End Namespace

Public Class dsListOfProjectTasks
    Inherits DataSet
    Public ReadOnly ProjectTasks As DataTable = Tables.Add("ProjectTasks")
End Class

Namespace dsListOfProjectTasksTableAdapters
    Public Class ProjectTasksTableAdapter
        Inherits ReportTableAdapter
        ''' <summary>
        ''' There is no Status filter: every task of the project comes back, in TaskOrder.
        ''' </summary>
        Public Function Fill(ByVal dataTable As DataTable, ByVal intProjectID As Integer) As Integer
            Return FillTable(dataTable, "Select ProjectTask, Days, Hours, Minutes, Priority, Status From ProjectTasks " &
                             "Where ProjectID = ? Order By TaskOrder", intProjectID)
        End Function
    End Class
End Namespace

Public Class dsListOfCompProjectTasks
    Inherits DataSet
    Public ReadOnly ProjectTasks As DataTable = Tables.Add("ProjectTasks")
End Class

Namespace dsListOfCompProjectTasksTableAdapters
    Public Class ProjectTasksTableAdapter
        Inherits ReportTableAdapter
        ''' <summary>
        ''' Same ProjectID filter and TaskOrder sort as the dsListOfProjectTasks adapter, so the
        ''' rows match; only the columns differ, giving the timing fields.
        ''' </summary>
        Public Function Fill(ByVal dataTable As DataTable, ByVal intProjectID As Integer) As Integer
            Return FillTable(dataTable, "Select ProjectTask, DateStart, DateEnd, PauseTime, RunTime, TotalTime From ProjectTasks " &
                             "Where ProjectID = ? Order By TaskOrder", intProjectID)
        End Function
    End Class
End Namespace

Public Class dsProjectTaskNotes
    Inherits DataSet
    Public ReadOnly ProjectTaskDiary As DataTable = Tables.Add("ProjectTaskDiary")
End Class

Namespace dsProjectTaskNotesTableAdapters
    Public Class ProjectTaskDiaryTableAdapter
        Inherits ReportTableAdapter
        ''' <summary>
        ''' intProjectID binds to ProjectID and intTaskID to TaskID, in that order. Diary items come
        ''' back in DiaryID order.
        ''' </summary>
        Public Function Fill(ByVal dataTable As DataTable, ByVal intProjectID As Integer, ByVal intTaskID As Integer) As Integer
            Return FillTable(dataTable, "Select ProjectTask, DiaryItem From ProjectTaskDiary " &
                             "Where ProjectID = ? And TaskID = ? Order By DiaryID", intProjectID, intTaskID)
        End Function
    End Class
End Namespace

Public Class dsProjectTasklist
    Inherits DataSet
    Public ReadOnly ProjectTaskLists As DataTable = Tables.Add("ProjectTaskLists")
End Class

Namespace dsProjectTasklistTableAdapters
    Public Class ProjectTaskListsTableAdapter
        Inherits ReportTableAdapter
        ''' <summary>
        ''' Same two-key filter as the diary adapter, with list items in ListID order.
        ''' </summary>
        Public Function Fill(ByVal dataTable As DataTable, ByVal intProjectID As Integer, ByVal intTaskID As Integer) As Integer
            Return FillTable(dataTable, "Select ProjectTask, ListItem From ProjectTaskLists " &
                             "Where ProjectID = ? And TaskID = ? Order By ListID", intProjectID, intTaskID)
        End Function
    End Class
End Namespace

Public Class dsProjectTasks
    Inherits DataSet
    Public ReadOnly ProjectTasks As DataTable = Tables.Add("ProjectTasks")
End Class

Namespace dsProjectTasksTableAdapters
    Public Class ProjectTasksTableAdapter
        Inherits ReportTableAdapter
        ''' <summary>
        ''' All three strings must match exactly, and a NULL column never equals a bound value.
        ''' </summary>
        Public Function Fill(ByVal dataTable As DataTable, ByVal strProject As String, ByVal strCategory As String, ByVal strSubCategory As String) As Integer
            Return FillTable(dataTable, "Select ProjectTask, Days, Hours, Minutes, Priority From ProjectTasks " &
                             "Where Project = ? And Category = ? And SubCategory = ? Order By TaskOrder", strProject, strCategory, strSubCategory)
        End Function
    End Class
End Namespace
