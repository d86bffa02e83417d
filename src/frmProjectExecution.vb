' Runs the tasks of one project: a grid lists the project's tasks that are not Done, and a single
' button moves the selected task through Start, Pause and Resume, with Stop and Done closing out
' its timing. Status changes and time records go through cProjects, while this form reads
' ProjectTasks directly to fill the grid and to total pause and run times. Entering a task row
' sets the shared intTaskID, strProjectTask and intTaskRowIndex that the task buttons, the notes
' tab and the list tab all act on, and reloads that task's notes and list items. The start
' button's caption is the state the click handler branches on, so RowEnter must set it from the
' row's status first. Closing the form stops every running or paused task and hands control back
' to frmMain.
Imports System.Data.OleDb
Imports System.Math
Public Class frmProjectExecution
    ''' <summary>
    ''' Feeds the task grid; GetData gives it a fresh DataTable on every refresh, so the grid never
    ''' holds rows from an earlier query.
    ''' </summary>
    Dim bindingSource1 As New BindingSource()
    ''' <summary>
    ''' Replaced with a new adapter on each GetData call and used there only to Fill the table.
    ''' </summary>
    Dim dataAdapter As New OleDbDataAdapter
    Dim taskReader As OleDbDataReader
    ''' <summary>
    ''' intTaskID is the selected task, 0 when none; GetData resets it and RowEnter sets it, and
    ''' btnProjectTaskStart_Click ignores clicks while it is 0 or less. intTaskRowIndex is that
    ''' task's grid row, -1 until a row is entered; sManageTaskExecution reads the row's status
    ''' through it.
    ''' </summary>
    Dim intTaskID As Integer = 0, intTaskRowIndex As Integer = -1
    Dim strProjectTask As String = ""
    ''' <summary>
    ''' Totals in seconds shared by the Done handler and the two total-string functions:
    ''' fnGetTotalPauseTimeString fills intPauseSeconds and fnGetTotalTimeString fills
    ''' intTotalTimeSeconds. The handler subtracts them into intTaskTimeSeconds and then sets all
    ''' three back to 0.
    ''' </summary>
    Dim intPauseSeconds As Integer = 0, intTotalTimeSeconds As Integer = 0, intTaskTimeSeconds As Integer = 0
    ''' <summary>
    ''' The project this window was opened for; frmMain sets it before showing the window, and
    ''' cProjects' task methods act on it.
    ''' </summary>
    Public intProjectID As Integer = 0
    ''' <summary>The names of that project, kept at Load from the settings that frmMain set for it.</summary>
    Dim strCategory As String = "", strSubCategory As String = "", strProject As String = ""

    '*****************************************************************************************
    Private Function fnGetTotalPauseTimeString(pTaskId As Double) As String
        ' Reads the task's stored pause parts and returns them as text such as "1 hr 5 mins 3
        ' secs". As a side effect it sets the form field intPauseSeconds to their sum in seconds,
        ' which btnProjectTaskDone_Click needs. It returns an empty string when every part is zero
        ' or no row matches.
        Dim strPauseStatement As String
        Dim intPauseSecs As Integer, intPauseMinutes As Integer
        Dim strPauseString As String, strHr As String, strMin As String, strS As String
        Dim intPauseHours As Integer, intPauseDays As Integer
        strPauseString = ""
        intPauseSecs = 0 : intPauseMinutes = 0 : intPauseHours = 0 : intPauseDays = 0
        ' Only TaskID is a positional parameter. ProjectID is built into the text from
        ' intProjectID.
        strPauseStatement = "Select PauseSeconds, PauseMinutes, PauseHours, PauseDays " & _
                            "From ProjectTasks Where TaskID = ? " & _
                            "And ProjectID = " & intProjectID
        ' Each call opens its own connection from the settings string, and Using closes it even
        ' when the query throws.
        Using PauseConnection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            PauseConnection.Open()
            Dim PauseCommand As OleDbCommand = New OleDbCommand(strPauseStatement, PauseConnection)
            Dim PauseReader As OleDbDataReader, pausetaskid As OleDbParameter = New OleDbParameter
            ' The task ID is bound as a Double to the single ? placeholder.
            pausetaskid.OleDbType = OleDbType.Double : pausetaskid.Value = pTaskId : PauseCommand.Parameters.Add(pausetaskid)
            PauseReader = PauseCommand.ExecuteReader
            ' If several rows matched, the last one read would win; with no row, every part stays
            ' 0.
            Do While PauseReader.Read
                ' Each value goes through ToString and is then converted to Integer. A DBNull
                ' gives an empty string, which that conversion rejects with an exception, so these
                ' columns must hold numbers.
                intPauseSecs = PauseReader(0).ToString
                intPauseMinutes = PauseReader(1).ToString
                intPauseHours = PauseReader(2).ToString
                intPauseDays = PauseReader(3).ToString
            Loop
            PauseReader.Close()
        End Using

        ' Only seconds, minutes and hours go into the total. For example, 75 s, 2 min and 1 hr
        ' give 75 + 120 + 3600 = 3795.
        intPauseSeconds = intPauseSecs
        If intPauseMinutes > 0 Then intPauseSeconds += (intPauseMinutes * 60)
        If intPauseHours > 0 Then intPauseSeconds += (intPauseHours * 3600)
        ' Seconds over 59 carry into minutes before the text is built: 75 s with 2 min becomes 3
        ' min 15 s.
        If intPauseSecs > 59 Then
            intPauseMinutes += intPauseSecs \ 60
            intPauseSecs = intPauseSecs Mod 60
            If intPauseSecs < 0 Then intPauseSecs = (intPauseSecs * -1)
        End If
        ' Minutes over 59 carry into hours in the same way: 130 min becomes 2 hrs 10 mins.
        If intPauseMinutes > 59 Then
            intPauseHours += intPauseMinutes \ 60
            intPauseMinutes = intPauseMinutes Mod 60
            If intPauseMinutes < 0 Then intPauseMinutes = (intPauseMinutes * -1)
        End If

        strHr = "hr" : strMin = "min" : strS = "sec"
        ' A unit is plural only above 1, and any part that is 0 is left out of the text below.
        If intPauseHours > 1 Then strHr = "hrs" Else strHr = "hr"
        If intPauseMinutes > 1 Then strMin = "mins" Else strMin = "min"
        If intPauseSecs > 1 Then strS = "secs" Else strS = "sec"
        ' Only the hours part starts without a space, so a pause under an hour comes back with a
        ' leading space, for example " 5 mins 3 secs".
        If intPauseHours > 0 Then strPauseString = intPauseHours & " " & strHr
        If intPauseMinutes > 0 Then strPauseString += " " & intPauseMinutes & " " & strMin
        If intPauseSecs > 0 Then strPauseString += " " & intPauseSecs & " " & strS

        Return strPauseString

    End Function

    '*****************************************************************************************
    Private Function fnGetTotalTimeString(pTaskID As String) As String
        ' Works like fnGetTotalPauseTimeString but on the TotalTime columns, and it also counts
        ' days. It sets intTotalTimeSeconds and returns text led by days. The caller passes an
        ' Integer ID, which VB converts to the String parameter and then binds as a Double.
        Dim strTotalStatement As String
        Dim intTotalSecs As Integer, intTotalTimeMinutes As Integer
        Dim strTotalString As String, strD As String, strHr As String, strMin As String, strS As String
        Dim intTotalTimeHours As Integer, intTotalTimeDays As Integer

        strTotalString = ""
        intTotalSecs = 0 : intTotalTimeMinutes = 0 : intTotalTimeHours = 0 : intTotalTimeDays = 0
        strTotalStatement = "Select TotalTimeSeconds, TotalTimeMinutes, TotalTimeHours, TotalTimeDays " & _
                            "From ProjectTasks Where TaskID = ? " & _
                            "And ProjectID = " & intProjectID
        Using ProjectTotalTimeConnection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            ProjectTotalTimeConnection.Open()
            Dim ProjectTotalTimeCommand As OleDbCommand = New OleDbCommand(strTotalStatement, ProjectTotalTimeConnection)
            Dim ProjectTotalTimeReader As OleDbDataReader, pt_TaskID As OleDbParameter = New OleDbParameter
            ' The ID is the only positional parameter; ProjectID is written into the statement
            ' text.
            pt_TaskID.OleDbType = OleDbType.Double : pt_TaskID.Value = pTaskID
            ProjectTotalTimeCommand.Parameters.Add(pt_TaskID)
            ProjectTotalTimeReader = ProjectTotalTimeCommand.ExecuteReader
            Do While ProjectTotalTimeReader.Read
                ' As in the pause query, a DBNull here would fail the Integer conversion.
                intTotalSecs = ProjectTotalTimeReader(0).ToString
                intTotalTimeMinutes = ProjectTotalTimeReader(1).ToString
                intTotalTimeHours = ProjectTotalTimeReader(2).ToString
                intTotalTimeDays = ProjectTotalTimeReader(3).ToString
            Loop
            ProjectTotalTimeReader.Close()
        End Using
        ' A day counts as 86400 s. For example, 10 s, 5 min, 2 hr and 1 day give 10 + 300 + 7200 +
        ' 86400 = 93910.
        intTotalTimeSeconds = intTotalSecs
        If intTotalTimeMinutes > 0 Then intTotalTimeSeconds += (intTotalTimeMinutes * 60)
        If intTotalTimeHours > 0 Then intTotalTimeSeconds += (intTotalTimeHours * 3600)
        If intTotalTimeDays > 0 Then intTotalTimeSeconds += (intTotalTimeDays * 86400)
        ' Seconds carry into minutes: 130 s with 0 min becomes 2 min 10 s.
        If intTotalSecs > 59 Then
            intTotalTimeMinutes += intTotalSecs \ 60
            intTotalSecs = intTotalSecs Mod 60
            If intTotalSecs < 0 Then intTotalSecs = (intTotalSecs * -1)
        End If
        ' Minutes carry into hours, but hours do not carry into days, so stored hours of 30 stay
        ' "30 hrs".
        If intTotalTimeMinutes > 59 Then
            intTotalTimeHours += intTotalTimeMinutes \ 60
            intTotalTimeMinutes = intTotalTimeMinutes Mod 60
            If intTotalTimeMinutes < 0 Then intTotalTimeMinutes = (intTotalTimeMinutes * -1)
        End If
        strD = "day" : strHr = "hr" : strMin = "min" : strS = "sec"
        If intTotalTimeDays > 1 Then strD = "days" Else strD = "day"
        If intTotalTimeHours > 1 Then strHr = "hrs" Else strHr = "hr"
        If intTotalTimeMinutes > 1 Then strMin = "mins" Else strMin = "min"
        If intTotalSecs > 1 Then strS = "secs" Else strS = "sec"
        ' Days start the string, and each later part adds a leading space, so a total under a day
        ' begins with a space.
        If intTotalTimeDays > 0 Then strTotalString = intTotalTimeDays & " " & strD
        If intTotalTimeHours > 0 Then strTotalString += " " & intTotalTimeHours & " " & strHr
        If intTotalTimeMinutes > 0 Then strTotalString += " " & intTotalTimeMinutes & " " & strMin
        If intTotalSecs > 0 Then strTotalString += " " & intTotalSecs & " " & strS


        Return strTotalString
    End Function

    '***************************************************************************************************
    Private Function fnGetRunTimeString(pintRunTimeSeconds As Integer) As String
        ' Splits a seconds count into hour, minute and second text. As a side effect it writes the
        ' full count to the project's run time through cProjects, passing 0 for the two middle
        ' arguments. The local intTaskTimeSeconds hides the form field of the same name, so the
        ' field is not changed here.
        Dim intTaskTimeSeconds As Integer
        Dim intTaskTimeMinutes As Integer
        Dim intTaskTimeHours As Integer
        Dim objProjects As cProjects
        Dim strRuntimeString As String
        Dim strHr As String, strMin As String, strS As String
        strRuntimeString = ""
        intTaskTimeSeconds = pintRunTimeSeconds
        intTaskTimeMinutes = 0
        intTaskTimeHours = 0
        objProjects = New cProjects
        ' The remainder is found as minutes*60 minus seconds, which comes out 0 or negative and is
        ' then made positive. For 125 s: minutes = 2, 120 - 125 = -5, so 5 s.
        If intTaskTimeSeconds > 59 Then
            intTaskTimeMinutes += intTaskTimeSeconds \ 60
            intTaskTimeSeconds = (intTaskTimeMinutes * 60) - intTaskTimeSeconds
            If intTaskTimeSeconds < 0 Then intTaskTimeSeconds = (intTaskTimeSeconds * -1)
        End If
        ' The same steps move minutes into hours. For 130 min: hours = 2, 120 - 130 = -10, so 10
        ' min.
        If intTaskTimeMinutes > 59 Then
            intTaskTimeHours += intTaskTimeMinutes \ 60
            intTaskTimeMinutes = (intTaskTimeHours * 60) - intTaskTimeMinutes
            If intTaskTimeMinutes < 0 Then intTaskTimeMinutes = (intTaskTimeMinutes * -1)
        End If
        ' Receives the whole seconds count before the split. A count of zero or less is still
        ' written, and the text returned is then empty, because no part is above 0.
        objProjects.sUpdateProjectRunTime(pintRunTimeSeconds, 0, 0, intProjectID)

        strHr = "hr" : strMin = "min" : strS = "sec"
        ' Plural above 1; zero parts are dropped, and without hours the text starts with a space.
        If intTaskTimeHours > 1 Then strHr = "hrs" Else strHr = "hr"
        If intTaskTimeMinutes > 1 Then strMin = "mins" Else strMin = "min"
        If intTaskTimeSeconds > 1 Then strS = "secs" Else strS = "sec"
        If intTaskTimeHours > 0 Then strRuntimeString = intTaskTimeHours & " " & strHr
        If intTaskTimeMinutes > 0 Then strRuntimeString += " " & intTaskTimeMinutes & " " & strMin
        If intTaskTimeSeconds > 0 Then strRuntimeString += " " & intTaskTimeSeconds & " " & strS

        Return strRuntimeString
    End Function

    '*****************************************************************************************
    Private Sub sManageTaskExecution()
        ' Acts on the start button's caption: "Start" records the start and shows Pause, "Pause"
        ' records the pause, shows Resume and asks for a reason, and "Resume" either restarts a
        ' stopped task or measures and stores the pause that is ending. Any other caption only
        ' refreshes the grid.
        Dim objProjects As New cProjects
        Dim dtTaskTime As Date, dtNewStartTime As Date
        Dim dtNewPauseStart As Date, dtNewPauseEnd As Date
        Dim intNewPauseSeconds As Integer, intNewPauseMinutes As Integer, intNewPauseHours As Integer
        '******************************************************************************************************
        If btnProjectTaskStart.Text = "Start" Then
            ' TimeOfDay carries only the time, so the date goes separately as today's short date
            ' string. The same date and time are passed for both start pairs.
            dtNewStartTime = TimeOfDay
            objProjects.sChangeTaskStatus("Started", intTaskID)
            objProjects.sUpdateTaskStartDate(intTaskID, Today.ToShortDateString, dtNewStartTime.ToLongTimeString, _
                                                Today.ToShortDateString, dtNewStartTime.ToLongTimeString)
            btnProjectTaskStart.Text = "Pause"
            ' Stop becomes available once the task runs. Done keeps whatever state RowEnter gave
            ' it until the grid refresh below and the next row entry.
            btnStop.Enabled = True

            '******************************************************************************************************
        ElseIf btnProjectTaskStart.Text = "Resume" Then
            ' Reads column 3 (Status) of the row RowEnter recorded, so it depends on
            ' intTaskRowIndex still pointing at the selected task.
            If dgvProjectTasks.Rows(intTaskRowIndex).Cells(3).Value = "Stopped" Then
                'calcs for stop date/time handled from project main
                dtNewPauseStart = TimeOfDay
                ' A stopped task had its time closed by sManageStops, so resuming it passes the
                ' current date and time to cProjects instead of working out a pause length.
                objProjects.sProjectTaskWasStopped(intTaskID, Today.ToShortDateString, dtNewPauseStart.ToLongTimeString)
                objProjects.sChangeTaskStatus("Resumed", intTaskID)
                btnProjectTaskStart.Text = "Pause"
            Else
                ' Gets the pause start that sTaskPausing saved when the Pause branch ran for this
                ' task.
                dtNewPauseStart = objProjects.fnGetTaskPauseStart(intTaskID)
                ' Both ends keep their dates, so a pause that runs past midnight is measured whole.
                dtNewPauseEnd = Now
                ' Whole seconds between the two moments. Paused at 23:50:00 and resumed at
                ' 00:10:30 the next day gives 1230.
                intNewPauseSeconds = DateDiff(DateInterval.Second, dtNewPauseStart, dtNewPauseEnd)
                intNewPauseHours = 0 : intNewPauseMinutes = 0
                ' 3725 s becomes 62 min and 5 s here, then 1 hr 2 min in the next block; 1230 s
                ' becomes 20 min 30 s.
                If intNewPauseSeconds > 59 Then
                    intNewPauseMinutes = intNewPauseSeconds \ 60
                    intNewPauseSeconds = intNewPauseSeconds - (intNewPauseMinutes * 60)
                    If intNewPauseSeconds < 0 Then intNewPauseSeconds = intNewPauseSeconds * -1
                End If
                If intNewPauseMinutes > 59 Then
                    intNewPauseHours = intNewPauseMinutes \ 60
                    intNewPauseMinutes = intNewPauseMinutes - (intNewPauseHours * 60)
                    If intNewPauseMinutes < 0 Then intNewPauseMinutes = intNewPauseMinutes * -1
                End If
                ' The split pause goes to cProjects with the "Resumed" status.
                objProjects.sTaskResuming("Resumed", intNewPauseSeconds, intNewPauseMinutes, intNewPauseHours, intTaskID)
                btnProjectTaskStart.Text = "Pause"
            End If
            '******************************************************************************************************************************
        ElseIf btnProjectTaskStart.Text = "Pause" Then
            dtTaskTime = Now
            ' The pause is recorded, date included, before the reason dialog opens, so it is saved
            ' whatever the user does in the dialog.
            objProjects.sTaskPausing("Paused", dtTaskTime, intTaskID)
            ' The caption changes before the modal dialog opens, so it already reads Resume while
            ' the dialog is shown.
            btnProjectTaskStart.Text = "Resume"
            ' The reason dialog is modal and gets the category names, task ID, task name, project
            ' ID and the class "Project". It runs before the grid refresh below.
            Dim objExcuses As New frmExcuses
            objExcuses.strCategory = strCategory
            objExcuses.strSubCategory = strSubCategory
            objExcuses.intTaskID = intTaskID
            objExcuses.strTask = strProjectTask
            objExcuses.intProjectID = intProjectID
            objExcuses.strClass = "Project"
            objExcuses.ShowDialog()
        End If
        ' Runs after every branch, so the grid rows and colours show the status just written.
        sRefreshProjectTasks()
    End Sub
    '**************************************************************************************************
    Private Sub sManageStops()
        ' Measures from the task's recorded start to now and stores the result through
        ' sProjectTaskStopping as seconds, minutes, hours and whole days. It does not change the
        ' status: btnStop_Click and sShutDownRunningTasks set "Stopped" after calling it, and the
        ' Done handler sets "Done".
        Dim dtTaskTime As Date, dtStartDate As Date
        Dim intTaskTimeSeconds As Integer, intTaskTimeMinutes As Integer, intTaskTimeHours As Integer
        Dim dtOrigStartTime As Date, intTaskTimeDays As Integer
        Dim objProjects As New cProjects
        Dim dtTimeSince As Date, dtMidnight As Date
        intTaskTimeSeconds = 0 : intTaskTimeMinutes = 0 : intTaskTimeHours = 0 : intTaskTimeDays = 0
        dtStartDate = objProjects.fnGetTaskStart(intTaskID)
        dtStartDate = dtStartDate.ToShortDateString
        dtOrigStartTime = objProjects.fnGetTaskStartTime(intTaskID)
        dtOrigStartTime = dtOrigStartTime.ToLongTimeString
        dtTaskTime = TimeOfDay
        dtTaskTime = dtTaskTime.ToLongTimeString

        ' Different day from the start: the span is split into the rest of the start day, the
        ' whole days between, and the part of today up to now.
        If Today.ToShortDateString <> dtStartDate Then
            ' Counts only whole days in between. Started Monday and stopped Wednesday gives 2 - 1
            ' = 1 day; started yesterday gives 0.
            intTaskTimeDays = DateDiff(DateInterval.Day, dtStartDate, Today)
            intTaskTimeDays = intTaskTimeDays - 1
            If intTaskTimeDays < 0 Then intTaskTimeDays = 0
            ' 23:59:59 marks the end of the start day. A start at 22:00:00 gives 7199 s up to it.
            dtMidnight = #11:59:59 PM#
            dtMidnight = dtMidnight.ToLongTimeString
            intTaskTimeSeconds = DateDiff(DateInterval.Second, dtOrigStartTime, dtMidnight)
            ' An unset Date is midnight of its base date, so keeping its time gives 00:00:00. The
            ' next DateDiff then adds the seconds since midnight: stopping at 01:30:00 adds 5400,
            ' so the 22:00:00 example totals 12599 s.
            dtTimeSince = Nothing
            dtTimeSince = dtTimeSince.ToLongTimeString
            intTaskTimeSeconds += DateDiff(DateInterval.Second, dtTimeSince, dtTaskTime)
        Else
            ' Same day: started 09:00:00 and stopped 10:15:30 gives 4530 s, which becomes 75 min
            ' 30 s and then 1 hr 15 min 30 s below.
            intTaskTimeSeconds = DateDiff(DateInterval.Second, dtOrigStartTime, dtTaskTime)
        End If
        ' Seconds over 59 move into minutes by subtraction: 4530 s gives 75 min and 4530 - 4500 =
        ' 30 s.
        If intTaskTimeSeconds > 59 Then
            intTaskTimeMinutes = intTaskTimeSeconds \ 60
            intTaskTimeSeconds = intTaskTimeSeconds - (intTaskTimeMinutes * 60)
            If intTaskTimeSeconds < 0 Then intTaskTimeSeconds = intTaskTimeSeconds * -1
        End If

        ' Minutes over 59 move into hours. Hours are not folded into days, so days come only from
        ' the whole-day count above.
        If intTaskTimeMinutes > 59 Then
            intTaskTimeHours = intTaskTimeMinutes \ 60
            intTaskTimeMinutes = intTaskTimeMinutes - (intTaskTimeHours * 60)
            If intTaskTimeMinutes < 0 Then intTaskTimeMinutes = intTaskTimeMinutes * -1
        End If
        objProjects.sProjectTaskStopping(intTaskID, intTaskTimeSeconds, intTaskTimeMinutes, intTaskTimeHours, intTaskTimeDays)
    End Sub
    '***********************************************************************************
    Private Sub sSetProjectTaskRowColours()
        ' Colours each row by its Status cell: Idle in FloralWhite, Started or Resumed in
        ' LightCyan, Paused or Stopped in LightSalmon. A row with any other status keeps its
        ' current colour.
        Dim rowIndex As Integer = 0
        Dim strStatus As Object
        If dgvProjectTasks.RowCount <= 0 Then Exit Sub
        For rowIndex = 0 To dgvProjectTasks.RowCount - 1
            ' The cell value is held as Object, so the comparisons below are done by VB's
            ' late-bound rules.
            strStatus = dgvProjectTasks.Rows(rowIndex).Cells(3).Value
            If strStatus = "Idle" Then
                dgvProjectTasks.Rows(rowIndex).DefaultCellStyle.BackColor = Color.FloralWhite
            ElseIf strStatus = "Started" OrElse strStatus = "Resumed" Then
                dgvProjectTasks.Rows(rowIndex).DefaultCellStyle.BackColor = Color.LightCyan
            ElseIf strStatus = "Paused" OrElse strStatus = "Stopped" Then
                dgvProjectTasks.Rows(rowIndex).DefaultCellStyle.BackColor = Color.LightSalmon
            End If
        Next
    End Sub
    '**********************************************************************************
    Private Sub GetData(ByVal selectCommand As String)
        ' Clearing the columns first lets the rebind build them from the new table. Resetting
        ' intTaskID means no task is selected until RowEnter runs again.
        dgvProjectTasks.Columns.Clear()
        intTaskID = 0
        Using Connection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            Connection.Open()
            ' Create a new data adapter based on the specified query.
            dataAdapter = New OleDbDataAdapter(selectCommand, Connection)
            ' Populate a new data table and bind it to the BindingSource.
            Dim table As DataTable = New DataTable()
            ' The table's culture is set to the invariant culture before filling.
            table.Locale = System.Globalization.CultureInfo.InvariantCulture
            dataAdapter.Fill(table)
            bindingSource1.DataSource = table
            ' The grid makes the new table's columns only when its data source is set again.
            dgvProjectTasks.DataSource = Nothing
            dgvProjectTasks.DataSource = bindingSource1
            ' With no tasks, the empty-list label shows and all three task buttons are turned off,
            ' so nothing can act on a stale selection.
            If table.Rows.Count <= 0 Then
                lblNoProjectTasks.Visible = True
                btnProjectTaskStart.Enabled = False
                btnProjectTaskDone.Enabled = False
                btnStop.Enabled = False
            Else
                lblNoProjectTasks.Visible = False
            End If

        End Using
    End Sub
    '********************************************************************************************
    Public Sub sRefreshProjectTasks()
        ' Lists the project's tasks that are not Done, in TaskOrder. Column 0 is TaskID, 1 the
        ' task name, 2 Priority and 3 Status, and other methods read cells by these indexes, so
        ' the select list must keep this order. The routine is Public, so code outside this form
        ' can call it.
        GetData("Select TaskID, ProjectTask, Priority, Status " & _
                "From ProjectTasks Where Status <> 'Done' And ProjectID = " & intProjectID & _
                " Order By TaskOrder")
        ' Sizes the four columns from the select above; the table's schema gives the grid these
        ' columns even when it has no rows.
        dgvProjectTasks.Columns(0).Width = 10
        dgvProjectTasks.Columns(1).Width = 275
        dgvProjectTasks.Columns(2).Width = 75
        dgvProjectTasks.Columns(3).Width = 70
        sSetProjectTaskRowColours()
    End Sub

    '************************************************************************************************
    Public Sub sShutDownRunningTasks()
        ' Goes through every grid row and, for a Started, Resumed or Paused task, stores its
        ' elapsed time and marks it Stopped. Idle and Stopped rows are skipped.
        Dim intRows As Integer, rowIndex As Integer = 0, strStatus As Object
        Dim objProjects As New cProjects
        ' With no rows the range is 0 To -1, so the loop body does not run.
        intRows = dgvProjectTasks.Rows.Count - 1
        For rowIndex = 0 To intRows
            strStatus = dgvProjectTasks.Rows(rowIndex).Cells(3).Value
            If strStatus = "Started" OrElse strStatus = "Resumed" OrElse strStatus = "Paused" Then
                ' intTaskID is overwritten with each running task's ID because sManageStops works
                ' on that field. After the loop it holds the last task stopped, not the row the
                ' user selected, and the grid itself is not refreshed.
                intTaskID = dgvProjectTasks.Rows(rowIndex).Cells(0).Value
                sManageStops()
                objProjects.sChangeTaskStatus("Stopped", intTaskID)
            End If
        Next
    End Sub
    '*******************************************************************************************
    Public Sub frmProjectExecution_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Running tasks are stopped first. frmMain then receives this project's ID and the caption
        ' "Stop" on its project button, and both are set before sManageProjectExecution is called.
        sShutDownRunningTasks()
        frmMain.intProjectID = intProjectID
        frmMain.btnProjectStart.Text = "Stop"
        frmMain.sManageProjectExecution()
    End Sub
    '**********************************************************************************
    Private Sub frmProjectExecution_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The three grids are bound to their binding sources before any data is loaded into them.
        dgvProjectTasks.DataSource = bindingSource1
        dgvDiary.DataSource = bindingSource2
        dgvList.DataSource = bindingSource3
        BackColor = Color.Cornsilk
        ' Tasks load first, then the notes and list items for the current intTaskID.
        sRefreshProjectTasks()
        sGetNotes()
        dgvDiary.Columns(0).Visible = False
        dgvDiary.Columns(1).Width = 252
        dgvDiary.Columns(1).HeaderText = "Notes"
        sGetListItems()
        dgvList.Columns(0).Visible = False
        dgvList.Columns(1).Width = 252
        dgvList.Columns(1).HeaderText = "List Items"
        txtNote.BackColor = Color.Azure
        txtListItem.BackColor = Color.Azure
        TabPage1.BackColor = Color.Cornsilk
        TabPage2.BackColor = Color.Cornsilk
        ' The category, sub-category and project names come from the settings frmMain set. Only
        ' the button handlers and the title use them, so reading them after the grids load is
        ' enough.
        strCategory = My.Settings.gstrCategory : strSubCategory = My.Settings.gstrSubCategory : strProject = My.Settings.gstrProject
        lblTitle.Text = strCategory & " " & strSubCategory & ": " & strProject
    End Sub

    '*******************************************************************************************
    Private Sub dgvProjectTasks_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProjectTasks.RowEnter
        ' Entering a task row makes it the selection and sets the buttons from its status. Idle
        ' shows Start with Done and Stop off. Started or Resumed shows Pause with all three on.
        ' Paused shows Resume with Done off. Stopped shows Resume with Done and Stop off. Any
        ' other status turns all three off. The notes and list are then reloaded for the newly
        ' selected task.
        Dim strTaskStatus As Object
        ' An empty grid turns the three task buttons off and leaves the selection fields as they
        ' were.
        If dgvProjectTasks.RowCount <= 0 Then
            btnProjectTaskStart.Enabled = False
            btnProjectTaskDone.Enabled = False
            btnStop.Enabled = False
            Exit Sub
        End If
        ' The cell values are converted implicitly to the field types; these three fields are what
        ' the task buttons, notes and list use.
        intTaskID = dgvProjectTasks.Rows(e.RowIndex).Cells(0).Value
        strProjectTask = dgvProjectTasks.Rows(e.RowIndex).Cells(1).Value
        intTaskRowIndex = e.RowIndex
        btnProjectTaskStart.Enabled = True
        btnProjectTaskDone.Enabled = True
        btnStop.Enabled = True
        strTaskStatus = dgvProjectTasks.Rows(e.RowIndex).Cells(3).Value
        If strTaskStatus = "Idle" Then
            btnProjectTaskStart.Text = "Start"
            btnProjectTaskDone.Enabled = False
            btnStop.Enabled = False
        ElseIf strTaskStatus = "Started" OrElse strTaskStatus = "Resumed" Then
            btnProjectTaskStart.Text = "Pause"
            btnProjectTaskDone.Enabled = True
            btnStop.Enabled = True
        ElseIf strTaskStatus = "Paused" Then
            btnProjectTaskStart.Text = "Resume"
            btnProjectTaskDone.Enabled = False
        ElseIf strTaskStatus = "Stopped" Then
            btnProjectTaskStart.Text = "Resume"
            btnProjectTaskDone.Enabled = False
            btnStop.Enabled = False
        Else
            btnProjectTaskStart.Enabled = False
            btnProjectTaskDone.Enabled = False
            btnStop.Enabled = False
        End If
        ' Recolours the rows, then loads the entered task's notes and list items and reapplies
        ' their column layout.
        sSetProjectTaskRowColours()
        sGetNotes()
        dgvDiary.Columns(0).Visible = False
        dgvDiary.Columns(1).Width = 252
        dgvDiary.Columns(1).HeaderText = "Notes"
        sGetListItems()
        dgvList.Columns(0).Visible = False
        dgvList.Columns(1).Width = 252
        dgvList.Columns(1).HeaderText = "List Items"
    End Sub

    '***********************************************************************************************************************************
    Private Sub btnProjectTaskDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProjectTaskDone.Click
        ' Order matters here. The pause total is read first (setting intPauseSeconds), then
        ' sManageStops stores the final elapsed time, then the total time is read (setting
        ' intTotalTimeSeconds) so it includes that last stretch.
        Dim objProjects As New cProjects
        Dim strPauseString As String
        Dim dtFinishDate As Date = Today
        Dim strTotalTimeString As String = "", strRunTime As String = ""
        Dim objMessage As frmMessage

        strPauseString = fnGetTotalPauseTimeString(intTaskID)
        sManageStops()
        strTotalTimeString = fnGetTotalTimeString(intTaskID)
        'task time is the run time without the pauses
        intTaskTimeSeconds = intTotalTimeSeconds - intPauseSeconds
        strRunTime = fnGetRunTimeString(intTaskTimeSeconds)
        ' Resets the shared totals so the next Done starts from 0.
        intPauseSeconds = 0
        intTotalTimeSeconds = 0
        intTaskTimeSeconds = 0
        ' Saves the finish date and the three time texts, then marks the task Done. The refresh
        ' then drops it from the grid, because the grid's query leaves out Done tasks.
        objProjects.sProjectTaskComplete(intTaskID, dtFinishDate.ToShortDateString, _
                                         strPauseString, strTotalTimeString, strRunTime)
        objProjects.sChangeTaskStatus("Done", intTaskID)
        sRefreshProjectTasks()
        ' The message reaches frmMessage through the gstrMessage setting, and the message window
        ' is shown modelessly.
        My.Settings.gstrMessage = "The task took " & strRunTime & " to complete."
        objMessage = New frmMessage
        objMessage.Show()
    End Sub

    '*********************************************************************************************
    Private Sub btnProjectTaskStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProjectTaskStart.Click
        ' Clicks are ignored while no task is selected.
        If intTaskID <= 0 Then Exit Sub
        sManageTaskExecution()
    End Sub

    '***********************************************************************
    Private Sub btnStop_Click(sender As System.Object, e As System.EventArgs) Handles btnStop.Click
        Dim objProjects As cProjects

        ' The elapsed time is stored before the status becomes Stopped, and the refresh then
        ' recolours the row and lets RowEnter's rules apply.
        sManageStops()
        objProjects = New cProjects
        objProjects.sChangeTaskStatus("Stopped", intTaskID)
        sRefreshProjectTasks()
    End Sub

    '***********************************************************************
    Private Sub NewProjectTaskToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewProjectTaskToolStripMenuItem.Click
        ' Sets the gblnProjectTaskList setting, then opens frmNewProject prefilled with this
        ' project's names and ID. sGetProjectInfo runs only after those fields are set. The window
        ' is modeless, so this grid is not reloaded here.
        My.Settings.gblnProjectTaskList = True
        Dim objProject As New frmNewProject
        objProject.cboCategories.Text = strCategory
        objProject.cboSubCategories.Text = strSubCategory
        objProject.cboProjects.Text = strProject
        objProject.intProjectID = intProjectID
        objProject.sGetProjectInfo()
        objProject.Show()
    End Sub

    '*******************************************************************************************************************
    Private Sub sInsertProjectTaskDiary(ByVal pProjectID As Integer, pTaskID As Integer, pProjectTask As String, pDiaryItem As String)
        ' Adds a note to ProjectTaskDiary for the given project and task. OleDb fills the ? marks
        ' by position, so the parameters are added in the column-list order.
        Dim strInsertStatement As String = "Insert Into ProjectTaskDiary " & _
                                           "(ProjectID, TaskID, ProjectTask, DiaryItem) " & _
                                           "Values (?, ?, ?, ?)"


        Using InsertConnection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            InsertConnection.Open()
            Dim InsertCommand As OleDbCommand = New OleDbCommand(strInsertStatement, InsertConnection)
            Dim pProject_ID As OleDbParameter = New OleDbParameter
            pProject_ID.OleDbType = OleDbType.Integer : pProject_ID.Value = pProjectID
            Dim p_TaskID As OleDbParameter = New OleDbParameter
            p_TaskID.OleDbType = OleDbType.Integer : p_TaskID.Value = pTaskID
            Dim p_projecttask As OleDbParameter = New OleDbParameter
            ' The task name parameter is declared with size 100 and the note parameter with size
            ' 144.
            p_projecttask.OleDbType = OleDbType.WChar : p_projecttask.Size = 100 : p_projecttask.Value = pProjectTask
            Dim p_note As OleDbParameter = New OleDbParameter
            p_note.OleDbType = OleDbType.WChar : p_note.Size = 144 : p_note.Value = pDiaryItem
            InsertCommand.Parameters.Add(pProject_ID)
            InsertCommand.Parameters.Add(p_TaskID)
            InsertCommand.Parameters.Add(p_projecttask)
            InsertCommand.Parameters.Add(p_note)
            InsertCommand.ExecuteNonQuery()
        End Using

    End Sub

    '**************************************************************************************
    Public Sub sUpdateNote(ByVal pDiaryID As Integer, pNote As String)
        ' Replaces the text of one note, found by its DiaryID.
        Dim strUpdateStatement As String = "Update ProjectTaskDiary " & _
                                           "Set DiaryItem = ? " & _
                                           "Where DiaryID = ?"
        Using UpdateConnection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            UpdateConnection.Open()
            Dim UpdateCommand As OleDbCommand = New OleDbCommand(strUpdateStatement, UpdateConnection)
            Dim p_DiaryID As OleDbParameter = New OleDbParameter
            p_DiaryID.OleDbType = OleDbType.Integer : p_DiaryID.Value = pDiaryID
            Dim p_diaryitem As OleDbParameter = New OleDbParameter
            p_diaryitem.OleDbType = OleDbType.WChar : p_diaryitem.Size = 144 : p_diaryitem.Value = pNote
            ' The text is added before the ID, even though the ID parameter was created first,
            ' because OleDb binds by position and DiaryItem's ? comes first.
            UpdateCommand.Parameters.Add(p_diaryitem)
            UpdateCommand.Parameters.Add(p_DiaryID)
            UpdateCommand.ExecuteNonQuery()
        End Using
    End Sub

    '******************************************************************************
    Private Function fnDeleteDiaryItem(ByVal pDiaryID As Integer) As Integer
        ' Deletes one note by its ID and returns the number of rows removed, 0 when the ID matches
        ' nothing; the caller here ignores the result.
        Dim strDeleteStatement As String
        Dim intResults As Integer = 0
        strDeleteStatement = "Delete From ProjectTaskDiary Where DiaryID = ?"
        Using deleteConnection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            deleteConnection.Open()
            Dim deleteCommand As OleDbCommand = New OleDbCommand(strDeleteStatement, deleteConnection)
            Dim p_diaryID As OleDbParameter = New OleDbParameter
            p_diaryID.OleDbType = OleDbType.Integer : p_diaryID.Value = pDiaryID
            deleteCommand.Parameters.Add(p_diaryID)
            intResults = deleteCommand.ExecuteNonQuery
        End Using
        Return intResults
    End Function

   
    ''' <summary>
    ''' State for the notes tab: the adapter and binding source behind dgvDiary.
    ''' </summary>
    Dim dataAdapterNotes As New OleDbDataAdapter
    Dim bindingSource2 As New BindingSource()
    ''' <summary>
    ''' intDiaryID is the selected note's ID, reset to 0 on each reload and set by
    ''' dgvDiary_RowEnter. intRowIndex is its row, -1 until a note row is entered.
    ''' </summary>
    Dim intDiaryID As Integer = 0, intRowIndex As Integer = -1
    Private Sub sGetNotes()
        ' Loads the notes saved for the current project and selected task.
        Dim strSelect As String = "Select DiaryID, DiaryItem From ProjectTaskDiary " & _
                                      "Where ProjectID = " & intProjectID & " And TaskID = " & intTaskID

        dgvDiary.Columns.Clear()
        ' The selected note is cleared before the reload.
        intDiaryID = 0
        Using NotesConnection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            NotesConnection.Open()
            dataAdapterNotes = New OleDbDataAdapter(strSelect, NotesConnection)
            Dim table As DataTable = New DataTable()
            table.Locale = System.Globalization.CultureInfo.InvariantCulture
            dataAdapterNotes.Fill(table)
            bindingSource2.DataSource = table
            ' The grid makes the new table's columns only when its data source is set again.
            dgvDiary.DataSource = Nothing
            dgvDiary.DataSource = bindingSource2
            ' Edit and Delete are available only while the task has at least one note.
            If table.Rows.Count <= 0 Then
                btnEdit.Enabled = False
                btnDelete.Enabled = False
            Else
                btnEdit.Enabled = True
                btnDelete.Enabled = True
            End If
        End Using
        ' Hides the ID column and names the text column; several callers repeat these settings
        ' after calling this routine.
        dgvDiary.Columns(0).Visible = False
        dgvDiary.Columns(1).Width = 252
        dgvDiary.Columns(1).HeaderText = "Notes"
    End Sub

    '*****************************************************************
    Private Sub sSaveEditedNote()
        ' Writes the box text over the note in intDiaryID, reloads the notes, then returns the
        ' buttons from edit mode to normal and empties the box.
        sUpdateNote(intDiaryID, txtNote.Text)
        sGetNotes()
        dgvDiary.Columns(0).Visible = False
        dgvDiary.Columns(1).Width = 252
        btnEdit.Text = "Edit Selected Note"
        btnDelete.Enabled = True
        btnAdd.Enabled = True
        txtNote.Text = vbNullString
        txtNote.Focus()
    End Sub
    '*****************************************************************
    Private Sub sSaveNewNote()
        ' The new note is tied to the current project, the selected task and that task's name.
        sInsertProjectTaskDiary(intProjectID, intTaskID, strProjectTask, txtNote.Text)
        sGetNotes()
        dgvDiary.Columns(0).Visible = False
        dgvDiary.Columns(1).Width = 252
        txtNote.Text = vbNullString
        txtNote.Focus()
    End Sub

    '********************************************************************
    Private Sub dgvDiary_RowEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDiary.RowEnter
        ' Records the entered note's ID and row for the Edit and Delete buttons.
        intDiaryID = dgvDiary.Rows(e.RowIndex).Cells(0).Value
        intRowIndex = e.RowIndex
    End Sub

    '********************************************************************
    Private Sub txtNote_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNote.KeyUp
        ' Enter saves the note. Line breaks the key may have added are removed first, and text
        ' under 3 characters after that is not saved.
        If e.KeyCode = Keys.Enter Then
            txtNote.Text = Replace(txtNote.Text, vbCr, vbNullString)
            txtNote.Text = Replace(txtNote.Text, vbLf, vbNullString)
            If Len(txtNote.Text) < 3 Then
                txtNote.Focus()
                Exit Sub
            End If
            ' The "Save Changes" caption means an edit is in progress, so Enter updates that note
            ' instead of adding one.
            If btnEdit.Text = "Save Changes" Then
                sSaveEditedNote()
            Else
                sSaveNewNote()
            End If
        End If
    End Sub

    '******************************************************************************
    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click
        ' The same 3-character minimum as the Enter key applies here.
        If Len(txtNote.Text) < 3 Then
            txtNote.Focus()
            Exit Sub
        End If
        sSaveNewNote()
    End Sub

    Private Sub btnEdit_Click(sender As System.Object, e As System.EventArgs) Handles btnEdit.Click
        ' Nothing happens until a note row has been entered.
        If intRowIndex < 0 Then Exit Sub
        ' The first click copies the selected note into the box and turns off Delete and Add until
        ' the edit is saved; the second click saves it.
        If btnEdit.Text = "Edit Selected Note" Then
            txtNote.Text = dgvDiary.Rows(intRowIndex).Cells(1).Value
            btnEdit.Text = "Save Changes"
            btnDelete.Enabled = False
            btnAdd.Enabled = False
        ElseIf btnEdit.Text = "Save Changes" Then
            sSaveEditedNote()
        End If
    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        ' Only a negative ID is caught here. Otherwise the user must confirm, and a Yes deletes
        ' the note and reloads the grid.
        If intDiaryID < 0 Then
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            Exit Sub
        End If

        If MsgBox("You're about to delete the selected note. Are you sure?", MsgBoxStyle.YesNo, "Delete Note?") = vbYes Then
            fnDeleteDiaryItem(intDiaryID)
            sGetNotes()
            dgvDiary.Columns(0).Visible = False
            dgvDiary.Columns(1).Width = 252
        End If
    End Sub
    '*******************************************************************************************************************
    Private Sub sInsertProjectTaskListItem(ByVal pProjectID As Integer, pTaskID As Integer, pProjectTask As String, pListItem As String)
        ' Adds a list item to ProjectTaskLists for the given project and task, adding the
        ' parameters in the column-list order that OleDb's positional binding needs.
        Dim strInsertStatement As String = "Insert Into ProjectTaskLists " & _
                                           "(ProjectID, TaskID, ProjectTask, ListItem) " & _
                                           "Values (?, ?, ?, ?)"


        Using InsertConnection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            InsertConnection.Open()
            Dim InsertCommand As OleDbCommand = New OleDbCommand(strInsertStatement, InsertConnection)
            Dim pProject_ID As OleDbParameter = New OleDbParameter
            pProject_ID.OleDbType = OleDbType.Integer : pProject_ID.Value = pProjectID
            Dim p_TaskID As OleDbParameter = New OleDbParameter
            p_TaskID.OleDbType = OleDbType.Integer : p_TaskID.Value = pTaskID
            Dim p_projecttask As OleDbParameter = New OleDbParameter
            p_projecttask.OleDbType = OleDbType.WChar : p_projecttask.Size = 100 : p_projecttask.Value = pProjectTask
            Dim p_ListItem As OleDbParameter = New OleDbParameter
            ' The list item parameter is declared with size 100 on insert; sUpdateListItem
            ' declares it with 144.
            p_ListItem.OleDbType = OleDbType.WChar : p_ListItem.Size = 100 : p_ListItem.Value = pListItem
            InsertCommand.Parameters.Add(pProject_ID)
            InsertCommand.Parameters.Add(p_TaskID)
            InsertCommand.Parameters.Add(p_projecttask)
            InsertCommand.Parameters.Add(p_ListItem)
            InsertCommand.ExecuteNonQuery()
        End Using

    End Sub

    '*************************************************************************************************************
    Public Sub sUpdateListItem(ByVal pListID As Integer, pListItem As String)
        ' Replaces the text of one list item, found by its ListID.
        Dim strUpdateStatement As String = "Update ProjectTaskLists " & _
                                           "Set ListItem = ? " & _
                                           "Where ListID = ?"
        Using UpdateConnection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            UpdateConnection.Open()
            Dim UpdateCommand As OleDbCommand = New OleDbCommand(strUpdateStatement, UpdateConnection)
            Dim p_ListID As OleDbParameter = New OleDbParameter
            p_ListID.OleDbType = OleDbType.Integer : p_ListID.Value = pListID
            Dim p_ListItem As OleDbParameter = New OleDbParameter
            p_ListItem.OleDbType = OleDbType.WChar : p_ListItem.Size = 144 : p_ListItem.Value = pListItem
            ' The text is added before the ID to match the order of the ? marks.
            UpdateCommand.Parameters.Add(p_ListItem)
            UpdateCommand.Parameters.Add(p_ListID)
            UpdateCommand.ExecuteNonQuery()
        End Using
    End Sub
    '********************************************************************************************************
    Private Function fnDeleteListItem(ByVal pListID As Integer) As Integer
        ' Deletes one list item by ID and returns the number of rows removed, which the caller
        ' ignores.
        Dim strDeleteStatement As String
        Dim intResults As Integer = 0
        strDeleteStatement = "Delete From ProjectTaskLists Where ListID = ?"
        Using deleteConnection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            deleteConnection.Open()
            Dim deleteCommand As OleDbCommand = New OleDbCommand(strDeleteStatement, deleteConnection)
            Dim p_ListID As OleDbParameter = New OleDbParameter
            p_ListID.OleDbType = OleDbType.Integer : p_ListID.Value = pListID
            deleteCommand.Parameters.Add(p_ListID)
            intResults = deleteCommand.ExecuteNonQuery
        End Using
        Return intResults
    End Function
    '***************************************************************************
    Dim dataAdapterListItems As New OleDbDataAdapter
    ''' <summary>
    ''' Feeds the list-item grid, in the same way bindingSource2 feeds the notes grid.
    ''' </summary>
    Dim bindingSource3 As New BindingSource()
    ''' <summary>
    ''' intListItemID is the selected item's ID, reset to 0 on each reload. intListRowIndex is its
    ''' row, -1 until an item row is entered.
    ''' </summary>
    Dim intListItemID As Integer = 0, intListRowIndex As Integer = -1
    Private Sub sGetListItems()
        ' Loads the list items for the current project and selected task, following the same steps
        ' as sGetNotes.
        Dim strSelect As String = "Select ListID, ListItem From ProjectTaskLists " & _
                                      "Where ProjectID = " & intProjectID & " And TaskID = " & intTaskID

        dgvList.Columns.Clear()
        intListItemID = 0
        Using ListConnection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            ListConnection.Open()
            dataAdapterListItems = New OleDbDataAdapter(strSelect, ListConnection)
            Dim table As DataTable = New DataTable()
            table.Locale = System.Globalization.CultureInfo.InvariantCulture
            dataAdapterListItems.Fill(table)
            bindingSource3.DataSource = table
            ' The grid makes the new table's columns only when its data source is set again.
            dgvList.DataSource = Nothing
            dgvList.DataSource = bindingSource3
            ' Edit and Delete are available only while the task has at least one list item.
            If table.Rows.Count <= 0 Then
                btnEditListItem.Enabled = False
                btnDeleteListItem.Enabled = False
            Else
                btnEditListItem.Enabled = True
                btnDeleteListItem.Enabled = True
            End If
        End Using
        dgvList.Columns(0).Visible = False
        dgvList.Columns(1).Width = 252
        dgvList.Columns(1).HeaderText = "List Items"
    End Sub

    '*****************************************************************
    Private Sub sSaveEditedListItem()
        ' Saves the edited text to intListItemID, reloads the list and leaves edit mode.
        sUpdateListItem(intListItemID, txtListItem.Text)
        sGetListItems()
        dgvList.Columns(0).Visible = False
        dgvList.Columns(1).Width = 252
        btnEditListItem.Text = "Edit Selected Item"
        btnDeleteListItem.Enabled = True
        btnAddListItem.Enabled = True
        txtListItem.Text = vbNullString
        txtListItem.Focus()
    End Sub
    '*****************************************************************
    Private Sub sSaveNewListItem()
        ' The new item is tied to the current project, the selected task and the task's name.
        sInsertProjectTaskListItem(intProjectID, intTaskID, strProjectTask, txtListItem.Text)
        sGetListItems()
        dgvList.Columns(0).Visible = False
        dgvList.Columns(1).Width = 252
        txtListItem.Text = vbNullString
        txtListItem.Focus()
    End Sub

    '********************************************************************
    Private Sub dgvList_RowEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvList.RowEnter
        ' Records the entered item's ID and row for the Edit and Delete buttons.
        intListItemID = dgvList.Rows(e.RowIndex).Cells(0).Value
        intListRowIndex = e.RowIndex
    End Sub

    '********************************************************************
    Private Sub txtListItem_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtListItem.KeyUp
        ' Enter saves the item once line breaks are removed and at least 3 characters remain;
        ' while the caption reads "Save Changes", Enter updates the item being edited.
        If e.KeyCode = Keys.Enter Then
            txtListItem.Text = Replace(txtListItem.Text, vbCr, vbNullString)
            txtListItem.Text = Replace(txtListItem.Text, vbLf, vbNullString)
            If Len(txtListItem.Text) < 3 Then
                txtListItem.Focus()
                Exit Sub
            End If
            If btnEditListItem.Text = "Save Changes" Then
                sSaveEditedListItem()
            Else
                sSaveNewListItem()
            End If
        End If
    End Sub

    '******************************************************************************
    Private Sub btnAddListItem_Click(sender As System.Object, e As System.EventArgs) Handles btnAddListItem.Click
        ' Rejects text under 3 characters, as the Enter key does.
        If Len(txtListItem.Text) < 3 Then
            txtListItem.Focus()
            Exit Sub
        End If
        sSaveNewListItem()
    End Sub

    Private Sub btnEditListItem_Click(sender As System.Object, e As System.EventArgs) Handles btnEditListItem.Click
        ' The first click loads the selected item into the box and locks Delete and Add; the
        ' second click saves it.
        If intListRowIndex < 0 Then Exit Sub
        If btnEditListItem.Text = "Edit Selected Item" Then
            txtListItem.Text = dgvList.Rows(intListRowIndex).Cells(1).Value
            btnEditListItem.Text = "Save Changes"
            btnDeleteListItem.Enabled = False
            btnAddListItem.Enabled = False
        ElseIf btnEditListItem.Text = "Save Changes" Then
            sSaveEditedListItem()
        End If
    End Sub

    Private Sub btnDeleteListItem_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteListItem.Click
        ' Only a negative ID is caught; otherwise the user must confirm before the item is deleted
        ' and the list reloaded.
        If intListItemID < 0 Then
            btnEditListItem.Enabled = False
            btnDeleteListItem.Enabled = False
            Exit Sub
        End If

        If MsgBox("You're about to delete the selected item. Are you sure?", MsgBoxStyle.YesNo, "Delete Item?") = vbYes Then
            fnDeleteListItem(intListItemID)
            sGetListItems()
            dgvList.Columns(0).Visible = False
            dgvList.Columns(1).Width = 252
        End If
    End Sub

    '*******************************************************************************
    Private Sub btnPrintNotes_Click(sender As System.Object, e As System.EventArgs) Handles btnPrintNotes.Click
        ' Opens the notes window modelessly for the current project and selected task.
        Dim objNotes As New frmProjectTaskNotes
        objNotes.intProjectID = intProjectID
        objNotes.intTaskID = intTaskID
        objNotes.Show()
    End Sub

    '***********************************************************************************
    Private Sub btnPrintList_Click(sender As System.Object, e As System.EventArgs) Handles btnPrintList.Click
        ' Opens the list window modelessly for the current project and selected task.
        Dim objList As New frmProjectTaskList
        objList.intProjectID = intProjectID
        objList.intTaskID = intTaskID
        objList.Show()
    End Sub

    '************************************************************************************
    Private Sub PrintProjectTasksToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrintProjectTasksToolStripMenuItem.Click
        ' Opens the task list window for the whole project; only the project ID is passed.
        Dim objProjectTasks As New frmListOfProjectTasks
        objProjectTasks.intProjectID = intProjectID
        objProjectTasks.Show()
    End Sub
End Class
