' Runs the main window of a task and project timer whose data lives in an OLE DB database. It
' shows two grids: one of task execution rows that are not Done or Incomplete, and one of projects
' that are not Done. On load it checks the trial or purchase state and marks overdue weekly,
' bi-weekly and monthly rows Incomplete. It then creates today's execution rows from
' TaskDefinition for each frequency and loads both grids. Entering a grid row stores its ID in
' intTaskID or intProjectID and sets the start button's caption from the row's status, and the
' start handlers switch on that caption. Every reload through GetData or GetProjects sets the
' selected ID back to 0, so the start handlers do nothing until a row is entered again.
Imports System.Data.OleDb
''' <summary>
''' The form keeps its selection and execution state in the fields below. Both grids are refilled
''' from the database after each change rather than edited in place.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' bindingSource1 feeds dgvToDo and ProjectBindingSource feeds dgvProjects. GetData and
    ''' GetProjects give each of them a new DataTable on every reload instead of changing rows.
    ''' </summary>
    Dim bindingSource1 As New BindingSource()
    Dim ProjectBindingSource As New BindingSource()
    ''' <summary>
    ''' Both adapters are replaced with new ones inside GetData and GetProjects, so the instances
    ''' made here are used only until the first load.
    ''' </summary>
    Dim dataAdapter As New OleDbDataAdapter()
    Dim ProjectDataAdapter As New OleDbDataAdapter()
    ''' <summary>
    ''' A form-level reader shared by the task generators and the overdue scans. Each of those
    ''' assigns it, reads to the end and closes it before its connection is disposed, so their calls
    ''' must not be nested.
    ''' </summary>
    Dim taskReader As OleDbDataReader
    Dim datStart As Date, datEnd As Date
    ''' <summary>
    ''' The ID of the task row last entered in dgvToDo, where 0 means no selection. GetData resets
    ''' it, and btnStart_Click ignores clicks while it is 0 or less.
    ''' </summary>
    Dim intTaskID As Integer = 0
    ''' <summary>
    ''' The text, category and sub-category of the selected task. The Pause branch of
    ''' sManageTaskExecution passes them to the excuse dialog.
    ''' </summary>
    Dim strGeneralTask As String = ""
    ''' <summary>
    ''' The ID of the project row last entered in dgvProjects. GetProjects resets it to 0, and
    ''' btnProjectStart_Click ignores clicks while it is 0 or less.
    ''' </summary>
    Public intProjectID As Integer = 0
    Dim strGeneralTaskCategory As String = ""
    Dim strGeneralTaskSubCategory As String = ""
    Dim blnTick As Boolean = False
    Dim strView As String = "Tasks"
    ''' <summary>
    ''' True only between a Start or Resume that shows frmProjectExecution and the Stop that
    ''' disposes it. It keeps Stop from disposing a window that this session never opened.
    ''' </summary>
    Dim blnProjectExecutionRunning As Boolean = False

    ''' <summary>
    ''' Resets both purchase flags to False, then takes one of three paths from cPurple. With no
    ''' trial recorded (fnTrialStarted returns 0), it stores a 30-day trial beginning today and
    ''' shows frmStartup. With a trial but no purchase, it only shows frmStartup. Otherwise it sets
    ''' gblnPurchased to True. frmStartup is shown modally, so frmMain_Load reads the flags only
    ''' after the dialog closes.
    ''' </summary>
    Public Sub sStartup() ' startup - check for trial and if purchased

        Dim clsPurple As New cPurple

        My.Settings.gblnPurchased = False
        My.Settings.gblnTrialEnded = False

        If clsPurple.fnTrialStarted = 0 Then ' not purchased and no trial -> start now

            ' Create start and expiration dates now.
            Dim datTrialEnd As Date
            ' Date.Today is already midnight, so the short-date round trip leaves it unchanged.
            ' The end date is 30 days later: a trial begun on the 1st of a 31-day month ends on
            ' the 31st.
            Dim datTrialStart As Date = Date.Today
            datTrialStart = datTrialStart.ToShortDateString
            datTrialEnd = DateAdd(DateInterval.Day, 30, datTrialStart)
            datTrialEnd = datTrialEnd.ToShortDateString
            clsPurple.sInsertStartEndDates(datTrialStart, datTrialEnd, False)

            frmStartup.ShowDialog()


        ElseIf Not clsPurple.fnProgramPurchased = True Then ' trial already started and not purchased

            My.Settings.gblnPurchased = False
            frmStartup.ShowDialog() 'get in their face if you haven't paid up.
        Else
            My.Settings.gblnPurchased = True

        End If


    End Sub

    ''' <summary>
    ''' Formats the stored pause of one task as text such as "1 hr 5 mins 30 secs". Carried minutes
    ''' and hours are added to the stored PauseMinutes and PauseHours. Parts equal to 0 are left out,
    ''' so a task with no pause gives an empty string. Text without an hours part starts with a space.
    ''' </summary>
    Private Function fnGetTotalPauseTimeString(ByVal pTaskId As Double) As String
        Dim strPause As String, intPauseSeconds As Integer, intPauseMinutes As Integer, intPauseHours As Integer, intPauseDays As Integer
        Dim strTotalPauseTime As String = ""
        Dim strHours As String, strMinutes As String, strSeconds As String
        intPauseSeconds = 0
        intPauseMinutes = 0
        intPauseHours = 0
        intPauseDays = 0
        ' If several rows share the TaskID, the last row read wins. If none match, every part
        ' stays 0 and the result is an empty string.
        strPause = "Select PauseSeconds, PauseMinutes, PauseHours, PauseDays " & _
                   "From TaskExecution " & _
                   "Where TaskID = ?"
        Using conn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim command As New OleDbCommand(strPause, conn)
            Dim parmTaskId As New OleDbParameter
            parmTaskId.OleDbType = OleDbType.Double
            parmTaskId.Value = pTaskId
            command.Parameters.Add(parmTaskId)
            Dim pReader As OleDbDataReader = command.ExecuteReader
            While pReader.Read
                ' Each column goes through ToString and back to Integer. A Null column gives an
                ' empty string, which does not convert, so these columns must hold numbers.
                intPauseSeconds = pReader.Item(0).ToString
                intPauseMinutes = pReader.Item(1).ToString
                intPauseHours = pReader.Item(2).ToString
                intPauseDays = pReader.Item(3).ToString
            End While
            pReader.Close()
        End Using
        ' Overflow is carried upward. Example: 125 s, 58 min and 0 h gives 2 extra minutes and 5
        ' s; the 60 min then carry to 1 h 0 min, and the text is "1 hr 5 secs".
        If intPauseSeconds > 59 Then
            Dim intTotalMinutes As Integer = intPauseSeconds \ 60
            intPauseSeconds = intPauseSeconds - (intTotalMinutes * 60)
            If intPauseSeconds < 0 Then
                intPauseSeconds = intPauseSeconds * -1
            End If
            intPauseMinutes = intPauseMinutes + intTotalMinutes
        End If
        If intPauseMinutes > 59 Then
            Dim intTotalHours As Integer = intPauseMinutes \ 60
            intPauseMinutes = intPauseMinutes - (intTotalHours * 60)
            If intPauseMinutes < 0 Then
                intPauseMinutes = intPauseMinutes * -1
            End If
            intPauseHours = intPauseHours + intTotalHours
        End If
        strHours = "hr"
        strMinutes = "min"
        strSeconds = "sec"
        ' The singular word is used only for exactly 1. Both 0 and larger counts get the plural,
        ' though parts equal to 0 are never printed.
        If intPauseHours > 1 Or intPauseHours = 0 Then
            strHours = "hrs"
        Else
            strHours = "hr"
        End If
        If intPauseMinutes > 1 Or intPauseMinutes = 0 Then
            strMinutes = "mins"
        Else
            strMinutes = "min"
        End If
        If intPauseSeconds > 1 Or intPauseSeconds = 0 Then
            strSeconds = "secs"
        Else
            strSeconds = "sec"
        End If
        If intPauseHours > 0 Then
            strTotalPauseTime = intPauseHours & " " & strHours
        End If
        If intPauseMinutes > 0 Then
            strTotalPauseTime = strTotalPauseTime & " " & intPauseMinutes & " " & strMinutes
        End If
        If intPauseSeconds > 0 Then
            strTotalPauseTime = strTotalPauseTime & " " & intPauseSeconds & " " & strSeconds
        End If
        Return strTotalPauseTime
    End Function

    ''' <summary>
    ''' Reads the same pause columns as fnGetTotalPauseTimeString and returns hours times 3,600 plus
    ''' minutes times 60 plus seconds, adding only positive parts. Example: 1 h, 5 min and 30 s give
    ''' 3,930. A missing row gives 0, and with several rows the last one read is used.
    ''' </summary>
    Private Function fnGetPauseSeconds(ByVal pTaskId As Double) As Integer
        Dim strPause As String, intPauseSeconds As Integer, intPauseMinutes As Integer, intPauseHours As Integer, intPauseDays As Integer
        Dim intTotalSeconds As Integer = 0
        intPauseSeconds = 0
        intPauseMinutes = 0
        intPauseHours = 0
        intPauseDays = 0
        strPause = "Select PauseSeconds, PauseMinutes, PauseHours, PauseDays " & _
                   "From TaskExecution " & _
                   "Where TaskID = ?"
        Using conn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim command As New OleDbCommand(strPause, conn)
            Dim parmTaskId As New OleDbParameter
            parmTaskId.OleDbType = OleDbType.Double
            parmTaskId.Value = pTaskId
            command.Parameters.Add(parmTaskId)
            Dim pReader As OleDbDataReader = command.ExecuteReader
            While pReader.Read
                intPauseSeconds = pReader.Item(0).ToString
                intPauseMinutes = pReader.Item(1).ToString
                intPauseHours = pReader.Item(2).ToString
                intPauseDays = pReader.Item(3).ToString
            End While
            pReader.Close()
        End Using

        If intPauseHours > 0 Then
            intTotalSeconds = intTotalSeconds + (intPauseHours * 3600)
        End If
        If intPauseMinutes > 0 Then
            intTotalSeconds = intTotalSeconds + (intPauseMinutes * 60)
        End If
       
        If intPauseSeconds > 0 Then
            intTotalSeconds = intTotalSeconds + intPauseSeconds
        End If
        
       
        Return intTotalSeconds
    End Function
    ''' <summary>
    ''' Turns a count of seconds into the same hr, min and sec text as the pause formatter, carrying
    ''' seconds into minutes and minutes into hours. Example: 3,930 gives 65 min 30 s, then 1 h 5
    ''' min, so "1 hr 5 mins 30 secs". Zero or a negative count gives an empty string, because no
    ''' part is greater than 0. pintSeconds is ByVal, so the caller's value is untouched.
    ''' </summary>
    Private Function fnGetTotalTimeString(ByVal pintSeconds As Integer) As String
        Dim intSeconds As Integer, intMinutes As Integer, intHours As Integer
        Dim strTotalString As String = ""
        Dim strHours As String, strMinutes As String, strSeconds As String
        intSeconds = 0
        intMinutes = 0
        intHours = 0

        If pintSeconds > 59 Then
            intMinutes = pintSeconds \ 60
            pintSeconds = pintSeconds - (intMinutes * 60)
            If pintSeconds < 0 Then
                pintSeconds = pintSeconds * -1
            End If
        End If
        If intMinutes > 59 Then
            intHours = intMinutes \ 60
            intMinutes = intMinutes - (intHours * 60)
            If intMinutes < 0 Then
                intMinutes = intMinutes * -1
            End If
        End If
        strHours = "hr"
        strMinutes = "min"
        strSeconds = "sec"
        If intHours > 1 Or intHours = 0 Then
            strHours = "hrs"
        Else
            strHours = "hr"
        End If
        If intMinutes > 1 Or intMinutes = 0 Then
            strMinutes = "mins"
        Else
            strMinutes = "min"
        End If
        If pintSeconds > 1 Or pintSeconds = 0 Then
            strSeconds = "secs"
        Else
            strSeconds = "sec"
        End If
        If intHours > 0 Then
            strTotalString = intHours & " " & strHours
        End If
        If intMinutes > 0 Then
            strTotalString = strTotalString & " " & intMinutes & " " & strMinutes
        End If
        If pintSeconds > 0 Then
            strTotalString = strTotalString & " " & pintSeconds & " " & strSeconds
        End If
        Return strTotalString
    End Function


    ''' <summary>
    ''' Formats a project's stored RunSeconds, RunMinutes and RunHours the same way as the pause
    ''' text, adding carried minutes and hours to the stored ones. Example: 4,000 s, 10 min and 2 h
    ''' carry 66 min and leave 40 s; the 76 min then carry 1 h, giving "3 hrs 16 mins 40 secs". A
    ''' project with no matching row gives an empty string.
    ''' </summary>
    Private Function fnGetTotalRunTimeString(ByVal pProjectId As Double) As String
        Dim strProject As String, intRunSeconds As Integer, intRunMinutes As Integer, intRunHours As Integer
        Dim strTotalRunTime As String = ""
        Dim strHours As String, strMinutes As String, strSeconds As String
        intRunSeconds = 0
        intRunMinutes = 0
        intRunHours = 0
        strProject = "Select RunSeconds, RunMinutes, RunHours " & _
                   "From Projects " & _
                   "Where ProjectID = ?"
        Using conn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim command As New OleDbCommand(strProject, conn)
            Dim parmProjectId As New OleDbParameter
            parmProjectId.OleDbType = OleDbType.Double
            parmProjectId.Value = pProjectId
            command.Parameters.Add(parmProjectId)
            Dim pReader As OleDbDataReader = command.ExecuteReader
            While pReader.Read
                intRunSeconds = pReader.Item(0).ToString
                intRunMinutes = pReader.Item(1).ToString
                intRunHours = pReader.Item(2).ToString

            End While
            pReader.Close()
        End Using
        If intRunSeconds > 59 Then
            Dim intTotalMinutes As Integer = intRunSeconds \ 60
            intRunSeconds = intRunSeconds - (intTotalMinutes * 60)
            If intRunSeconds < 0 Then
                intRunSeconds = intRunSeconds * -1
            End If
            intRunMinutes = intRunMinutes + intTotalMinutes
          
        End If

        If intRunMinutes > 59 Then
            Dim intTotalHours As Integer = intRunMinutes \ 60
            intRunMinutes = intRunMinutes - (intTotalHours * 60)
            If intRunMinutes < 0 Then
                intRunMinutes = intRunMinutes * -1
            End If
            intRunHours = intRunHours + intTotalHours
        End If

        strHours = "hr"
        strMinutes = "min"
        strSeconds = "sec"
        If intRunHours > 1 Or intRunHours = 0 Then
            strHours = "hrs"
        Else
            strHours = "hr"
        End If
        If intRunMinutes > 1 Or intRunMinutes = 0 Then
            strMinutes = "mins"
        Else
            strMinutes = "min"
        End If
        If intRunSeconds > 1 Or intRunSeconds = 0 Then
            strSeconds = "secs"
        Else
            strSeconds = "sec"
        End If
        If intRunHours > 0 Then
            strTotalRunTime = intRunHours & " " & strHours
        End If
        If intRunMinutes > 0 Then
            strTotalRunTime = strTotalRunTime & " " & intRunMinutes & " " & strMinutes
        End If
        If intRunSeconds > 0 Then
            strTotalRunTime = strTotalRunTime & " " & intRunSeconds & " " & strSeconds
        End If
        Return strTotalRunTime


    End Function
    ''' <summary>
    ''' Creates execution rows for one-time definitions whose FrequencyDate equals pDate. A
    ''' definition gets a row only when fnOneTimeTaskDone returns 0 or less for its category,
    ''' sub-category, task, frequency and short date. frmMain_Load and sRefreshTasks both call this
    ''' method, and that check decides whether a later call adds anything.
    ''' </summary>
    Private Sub sGetOneTimeTasks(ByVal pFrequency As String, ByVal pDate As Date)
        Using conn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim parmFrequency As OleDbParameter
            Dim strCommand As String = "Select * From TaskDefinition Where Frequency = ? And FrequencyDate = ?"
            Dim command As New OleDbCommand(strCommand, conn)
            parmFrequency = New OleDbParameter
            parmFrequency.OleDbType = OleDbType.WChar
            parmFrequency.Size = 30
            parmFrequency.Value = pFrequency
            Dim parmDate As OleDbParameter
            parmDate = New OleDbParameter
            parmDate.OleDbType = OleDbType.Date
            parmDate.Value = pDate
            command.Parameters.Add(parmFrequency)
            command.Parameters.Add(parmDate)
            ' This assigns the shared taskReader field. The reader stays open while the
            ' cTaskExecution check and insert run for each row.
            taskReader = command.ExecuteReader()
            Dim strTask As String, strCategory As String, strPriority As String, strSubCategory As String, strFrequency As String, strFrequencyDate As String
            Dim clsTask As New cTaskExecution
            strFrequencyDate = ""
            strTask = ""
            strSubCategory = ""
            strCategory = ""
            strPriority = ""
            strFrequency = ""
            ' Select * is read by position. Columns 0, 1, 2, 6, 7 and 10 of TaskDefinition feed
            ' the task, category, sub-category, frequency, frequency date and priority. Reordering
            ' that table's columns changes what these reads get.
            While taskReader.Read() = True
                strTask = taskReader(0).ToString
                strCategory = taskReader(1).ToString
                strSubCategory = taskReader(2).ToString
                strFrequency = taskReader(6).ToString
                strFrequencyDate = taskReader(7).ToString
                strPriority = taskReader(10).ToString
                ' FrequencyDate is turned into text and back into a Date. The check and the insert
                ' then receive only its short-date text, so a time part never takes part in
                ' matching.
                Dim datFrequencyDate As Date = strFrequencyDate
                If clsTask.fnOneTimeTaskDone(strCategory, strSubCategory, strTask, strFrequency, datFrequencyDate.ToShortDateString) <= 0 Then
                    clsTask.sInsertOneTimeTaskExecution(strCategory, strSubCategory, strTask, strFrequency, datFrequencyDate.ToShortDateString, strPriority)
                End If
            End While
            taskReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Handles daily definitions that began on or before pDate. A definition gets a row dated its
    ''' start date when fnDailyTaskDone finds none for that date. Otherwise it gets a row dated
    ''' today when none is found for today. So a definition that began three days ago gets its
    ''' start-date row on one call and today's row on a later call, and the days between get no row
    ''' here.
    ''' </summary>
    Private Sub sGetDailyTasks(ByVal pFrequency As String, ByVal pDate As Date)
        Using conn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim parmFrequency As OleDbParameter
            Dim strCommand As String = "Select * From TaskDefinition Where Frequency = ? And FrequencyDate <= ?"
            Dim command As New OleDbCommand(strCommand, conn)
            parmFrequency = New OleDbParameter
            parmFrequency.OleDbType = OleDbType.WChar
            parmFrequency.Size = 30
            parmFrequency.Value = pFrequency
            Dim parmDate As OleDbParameter
            parmDate = New OleDbParameter
            parmDate.OleDbType = OleDbType.Date
            parmDate.Value = pDate
            command.Parameters.Add(parmFrequency)
            command.Parameters.Add(parmDate)
            taskReader = command.ExecuteReader()
            Dim strTask As String, strCategory As String, strPriority As String, strSubCategory As String, strFrequency As String, strFrequencyDate As String
            Dim clsTask As New cTaskExecution
            strFrequencyDate = ""
            strTask = ""
            strSubCategory = ""
            strCategory = ""
            strPriority = ""
            strFrequency = ""
            While taskReader.Read() = True
                strTask = taskReader(0).ToString
                strCategory = taskReader(1).ToString
                strSubCategory = taskReader(2).ToString
                strFrequency = taskReader(6).ToString
                strFrequencyDate = taskReader(7).ToString
                strPriority = taskReader(10).ToString
                Dim datFrequencyDate As Date = strFrequencyDate
                If clsTask.fnDailyTaskDone(strCategory, strSubCategory, strTask, strFrequency, datFrequencyDate.ToShortDateString) <= 0 Then
                    clsTask.sInsertDailyTaskExecution(strCategory, strSubCategory, strTask, strFrequency, datFrequencyDate.ToShortDateString, strPriority)
                Else
                    If clsTask.fnDailyTaskDone(strCategory, strSubCategory, strTask, strFrequency, Date.Today.ToShortDateString) <= 0 Then
                        clsTask.sInsertDailyTaskExecution(strCategory, strSubCategory, strTask, strFrequency, Date.Today.ToShortDateString, strPriority)
                    End If
                End If
            End While
            taskReader.Close()
        End Using
    End Sub
   

    ''' <summary>
    ''' Adds a row dated today for each weekly definition whose FrequencyDay text equals pDay, the
    ''' weekday name from ToString("dddd"). That name follows the current culture, so stored
    ''' FrequencyDay values must be in the same language to match. A row is added only when
    ''' fnWeeklyTaskDone returns 0 or less for the task, its day and today's date.
    ''' </summary>
    Private Sub sGetWeeklyTasks(ByVal pFrequency As String, ByVal pDay As String)
        Using conn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim parmFrequency As OleDbParameter
            Dim strCommand As String = "Select * From TaskDefinition Where Frequency = ? And FrequencyDay = ?"
            Dim command As New OleDbCommand(strCommand, conn)
            Dim datReportDate As Date
            parmFrequency = New OleDbParameter
            parmFrequency.OleDbType = OleDbType.WChar
            parmFrequency.Size = 30
            parmFrequency.Value = pFrequency
            Dim parmDay As OleDbParameter
            parmDay = New OleDbParameter
            parmDay.OleDbType = OleDbType.WChar
            parmDay.Size = 10
            parmDay.Value = pDay
            command.Parameters.Add(parmFrequency)
            command.Parameters.Add(parmDay)
            taskReader = command.ExecuteReader()
            Dim strTask As String, strCategory As String, strPriority As String, strSubCategory As String, strFrequency As String, strFrequencyDay As String
            Dim clsTask As New cTaskExecution
            strTask = ""
            strSubCategory = ""
            strCategory = ""
            strPriority = ""
            strFrequencyDay = ""
            strFrequency = ""
            datReportDate = Date.Today.ToShortDateString
            While taskReader.Read() = True
                strTask = taskReader(0).ToString
                strCategory = taskReader(1).ToString
                strSubCategory = taskReader(2).ToString
                strFrequency = taskReader(6).ToString
                ' Weekly rows read FrequencyDay from column 9, instead of the FrequencyDate at
                ' column 7 that the date-based generators use.
                strFrequencyDay = taskReader(9).ToString
                strPriority = taskReader(10).ToString
                If clsTask.fnWeeklyTaskDone(strCategory, strSubCategory, strTask, strFrequency, strFrequencyDay, datReportDate) <= 0 Then
                    clsTask.sInsertWeeklyTaskExecution(strCategory, strSubCategory, strTask, strFrequency, datReportDate, strFrequencyDay, strPriority)
                End If
            End While
            taskReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Uses the same query shape as the weekly generator, with 'Bi-weekly on...' and its own check
    ''' and insert. This method itself tests only the weekday. Whether a row is added in a given
    ''' week rests on fnBiWeeklyTaskDone returning 0 or less.
    ''' </summary>
    Private Sub sGetBiWeeklyTasks(ByVal pFrequency As String, ByVal pDay As String)
        Using conn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim parmFrequency As OleDbParameter
            Dim strCommand As String = "Select * From TaskDefinition Where Frequency = ? And FrequencyDay = ?"
            Dim command As New OleDbCommand(strCommand, conn)
            Dim datReportDate As Date
            parmFrequency = New OleDbParameter
            parmFrequency.OleDbType = OleDbType.WChar
            parmFrequency.Size = 30
            parmFrequency.Value = pFrequency
            Dim parmDay As OleDbParameter
            parmDay = New OleDbParameter
            parmDay.OleDbType = OleDbType.WChar
            parmDay.Size = 10
            parmDay.Value = pDay
            command.Parameters.Add(parmFrequency)
            command.Parameters.Add(parmDay)
            taskReader = command.ExecuteReader()
            Dim strTask As String, strCategory As String, strPriority As String, strSubCategory As String, strFrequency As String, strFrequencyDay As String
            Dim clsTask As New cTaskExecution
            strTask = ""
            strSubCategory = ""
            strCategory = ""
            strPriority = ""
            strFrequencyDay = ""
            strFrequency = ""
            datReportDate = Date.Today.ToShortDateString
            While taskReader.Read() = True
                strTask = taskReader(0).ToString
                strCategory = taskReader(1).ToString
                strSubCategory = taskReader(2).ToString
                strFrequency = taskReader(6).ToString
                strFrequencyDay = taskReader(9).ToString
                strPriority = taskReader(10).ToString
                If clsTask.fnBiWeeklyTaskDone(strCategory, strSubCategory, strTask, strFrequency, strFrequencyDay, datReportDate) <= 0 Then
                    clsTask.sInsertBiWeeklyTaskExecution(strCategory, strSubCategory, strTask, strFrequency, datReportDate, strFrequencyDay, strPriority)
                End If
            End While
            taskReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Selects monthly definitions whose FrequencyMonthDay equals today's day number. A definition
    ''' set to a day that a month lacks, such as 31, therefore matches only in months that have that
    ''' day. Each match gets a row dated today when fnMonthlyTaskDone returns 0 or less.
    ''' </summary>
    Private Sub sGetMonthlyTasks(ByVal pFrequency As String, ByVal pDay As Integer)
        Using conn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim parmFrequency As OleDbParameter
            Dim strCommand As String = "Select * From TaskDefinition Where Frequency = ? And FrequencyMonthDay = ?"
            Dim command As New OleDbCommand(strCommand, conn)
            Dim datReportDate As Date
            parmFrequency = New OleDbParameter
            parmFrequency.OleDbType = OleDbType.WChar
            parmFrequency.Size = 30
            parmFrequency.Value = pFrequency
            Dim parmDay As OleDbParameter
            parmDay = New OleDbParameter
            parmDay.OleDbType = OleDbType.Integer
            parmDay.Value = pDay
            command.Parameters.Add(parmFrequency)
            command.Parameters.Add(parmDay)
            taskReader = command.ExecuteReader()
            Dim strTask As String, strCategory As String, strPriority As String, strSubCategory As String, strFrequency As String, intFrequencyDay As Integer
            Dim clsTask As New cTaskExecution
            strTask = ""
            strSubCategory = ""
            strCategory = ""
            strPriority = ""
            intFrequencyDay = 0
            strFrequency = ""
            datReportDate = Date.Today.ToShortDateString
            While taskReader.Read() = True
                strTask = taskReader(0).ToString
                strCategory = taskReader(1).ToString
                strSubCategory = taskReader(2).ToString
                strFrequency = taskReader(6).ToString
                ' Column 8 holds the month day. Its text is converted to Integer, so the column
                ' must hold a number.
                intFrequencyDay = taskReader(8).ToString
                strPriority = taskReader(10).ToString
                If clsTask.fnMonthlyTaskDone(strCategory, strSubCategory, strTask, strFrequency, intFrequencyDay, datReportDate) <= 0 Then
                    clsTask.sInsertMonthlyTaskExecution(strCategory, strSubCategory, strTask, strFrequency, datReportDate, intFrequencyDay, strPriority)
                End If
            End While
            taskReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Selects twice-yearly definitions due on or before pDate. A definition with no row for its
    ''' FrequencyDate gets one, and its date is then moved to six months after today, not six months
    ''' after the old date. So a definition that fell due two months ago next comes due six months
    ''' from this run.
    ''' </summary>
    Private Sub sGetBiAnnualTasks(ByVal pFrequency As String, ByVal pDate As Date)
        Using conn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim parmFrequency As OleDbParameter
            Dim strCommand As String = "Select * From TaskDefinition Where Frequency = ? And FrequencyDate <= ?"
            Dim command As New OleDbCommand(strCommand, conn)
            parmFrequency = New OleDbParameter
            parmFrequency.OleDbType = OleDbType.WChar
            parmFrequency.Size = 30
            parmFrequency.Value = pFrequency
            Dim parmDate As OleDbParameter
            parmDate = New OleDbParameter
            parmDate.OleDbType = OleDbType.Date
            parmDate.Value = pDate
            command.Parameters.Add(parmFrequency)
            command.Parameters.Add(parmDate)
            taskReader = command.ExecuteReader()
            Dim strTask As String, strCategory As String, strPriority As String, strSubCategory As String, strFrequency As String, strFrequencyDate As String
            Dim clsTask As New cTaskExecution
            strFrequencyDate = ""
            strTask = ""
            strSubCategory = ""
            strCategory = ""
            strPriority = ""
            strFrequency = ""
            While taskReader.Read() = True
                strTask = taskReader(0).ToString
                strCategory = taskReader(1).ToString
                strSubCategory = taskReader(2).ToString
                strFrequency = taskReader(6).ToString
                strFrequencyDate = taskReader(7).ToString
                strPriority = taskReader(10).ToString
                Dim datFrequencyDate As Date = strFrequencyDate
                If clsTask.fnBiAnnualTaskDone(strCategory, strSubCategory, strTask, strFrequency, datFrequencyDate.ToShortDateString) <= 0 Then
                    clsTask.sInsertBiAnnualTaskExecution(strCategory, strSubCategory, strTask, strFrequency, datFrequencyDate.ToShortDateString, strPriority)
                    Dim datHalfYear As Date
                    Dim datToday As Date = Date.Today.ToShortDateString
                    ' DateAdd by months keeps the day number but drops to the month's last day
                    ' when that day is missing. For example, the 31st can land on the 30th or on
                    ' the last day of February.
                    datHalfYear = DateAdd(DateInterval.Month, 6, datToday)

                    ' The definition's date is moved only inside the same check that inserted its
                    ' execution row, so a definition that fnBiAnnualTaskDone reports as done keeps
                    ' its date.
                    Dim clsTasks As New cTasks
                    clsTasks.sUpdateBiAnnualTaskDate(strTask, strCategory, strSubCategory, strFrequency, datHalfYear.ToShortDateString)
                End If
            End While
            taskReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Works like the twice-yearly generator, except that the due date moves one year past today
    ''' once a row has been added.
    ''' </summary>
    Private Sub sGetAnnualTasks(ByVal pFrequency As String, ByVal pDate As Date)
        Using conn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim parmFrequency As OleDbParameter
            Dim strCommand As String = "Select * From TaskDefinition Where Frequency = ? And FrequencyDate <= ?"
            Dim command As New OleDbCommand(strCommand, conn)
            parmFrequency = New OleDbParameter
            parmFrequency.OleDbType = OleDbType.WChar
            parmFrequency.Size = 30
            parmFrequency.Value = pFrequency
            Dim parmDate As OleDbParameter
            parmDate = New OleDbParameter
            parmDate.OleDbType = OleDbType.Date
            parmDate.Value = pDate
            command.Parameters.Add(parmFrequency)
            command.Parameters.Add(parmDate)
            taskReader = command.ExecuteReader()
            Dim strTask As String, strCategory As String, strPriority As String, strSubCategory As String, strFrequency As String, strFrequencyDate As String
            Dim clsTask As New cTaskExecution
            strFrequencyDate = ""
            strTask = ""
            strSubCategory = ""
            strCategory = ""
            strPriority = ""
            strFrequency = ""
            While taskReader.Read() = True
                strTask = taskReader(0).ToString
                strCategory = taskReader(1).ToString
                strSubCategory = taskReader(2).ToString
                strFrequency = taskReader(6).ToString
                strFrequencyDate = taskReader(7).ToString
                strPriority = taskReader(10).ToString
                Dim datFrequencyDate As Date = strFrequencyDate
                If clsTask.fnAnnualTaskDone(strCategory, strSubCategory, strTask, strFrequency, datFrequencyDate.ToShortDateString) <= 0 Then
                    clsTask.sInsertAnnualTaskExecution(strCategory, strSubCategory, strTask, strFrequency, datFrequencyDate.ToShortDateString, strPriority)
                    ' The next due date is one year from today. A run on a leap day lands on the
                    ' 28th of February the next year.
                    Dim datNextYear As Date
                    Dim datToday As Date = Date.Today.ToShortDateString
                    datNextYear = DateAdd(DateInterval.Year, 1, datToday)

                    Dim clsTasks As New cTasks
                    clsTasks.sUpdateAnnualTaskDate(strTask, strCategory, strSubCategory, strFrequency, datNextYear.ToShortDateString)
                End If
            End While
            taskReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Scans every weekly execution row of any date. A row is marked Incomplete when its date is
    ''' more than six days before today and its status is neither Incomplete nor Done. Example: a
    ''' row dated seven days ago gives a DateDiff of 7 and is marked, while one dated six days ago
    ''' is left alone. The week-start arguments do not affect a Day interval.
    ''' </summary>
    Private Sub sGetUndoneWeeklyTasks()
        Using conn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            ' Here the frequency text is written into the SQL, while the generators pass theirs as
            ' parameters. Either way it must match the stored text exactly.
            Dim strCommand As String = "Select * From TaskExecution Where Frequency = 'Weekly on...'"
            Dim command As New OleDbCommand(strCommand, conn)
            taskReader = command.ExecuteReader()
            Dim dblTaskId As Double, datReportDate As Date, datExecDate As Date, strStatus As String
            Dim clsTask As New cTaskExecution
            datReportDate = Date.Today.ToShortDateString
            While taskReader.Read() = True
                ' Columns are read by position: 2 into the task ID, 5 into the execution date and
                ' 16 into the status. A Null ID or date does not convert, so those columns must be
                ' filled.
                dblTaskId = taskReader(2).ToString
                datExecDate = taskReader(5).ToString
                strStatus = taskReader(16).ToString
                If DateDiff(DateInterval.Day, datExecDate, datReportDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 6 Then
                    If strStatus <> "Incomplete" And strStatus <> "Done" Then
                        clsTask.sChangeStatus("Incomplete", dblTaskId)
                    End If
                End If
            End While
            taskReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The same scan for bi-weekly rows, with a limit of 13 days, so a row is marked from the 14th
    ''' day after its date.
    ''' </summary>
    Private Sub sGetUndoneBiWeeklyTasks()
        Using conn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim strCommand As String = "Select * From TaskExecution Where Frequency = 'Bi-weekly on...'"
            Dim command As New OleDbCommand(strCommand, conn)
            taskReader = command.ExecuteReader()
            Dim dblTaskId As Double, datReportDate As Date, datExecDate As Date, strStatus As String
            Dim clsTask As New cTaskExecution
            datReportDate = Date.Today.ToShortDateString
            While taskReader.Read() = True
                dblTaskId = taskReader(2).ToString
                datExecDate = taskReader(5).ToString
                strStatus = taskReader(16).ToString
                If DateDiff(DateInterval.Day, datExecDate, datReportDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 13 Then
                    If strStatus <> "Incomplete" And strStatus <> "Done" Then
                        clsTask.sChangeStatus("Incomplete", dblTaskId)
                    End If
                End If
            End While
            taskReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The same scan for monthly rows. A Month interval compares only the month and year, so the
    ''' execution date's day and time do not change the result.
    ''' </summary>
    Private Sub sGetUndoneMonthlyTasks()
        Using conn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim strCommand As String = "Select * From TaskExecution Where Frequency = 'Monthly on...'"
            Dim command As New OleDbCommand(strCommand, conn)
            taskReader = command.ExecuteReader()
            Dim dblTaskId As Double, datExecDate As Date, strStatus As String
            Dim clsTask As New cTaskExecution
            While taskReader.Read() = True
                dblTaskId = taskReader(2).ToString
                datExecDate = taskReader(5).ToString
                strStatus = taskReader(16).ToString
                ' Whole months are compared, so a row from any earlier month, in this year or an
                ' earlier one, is marked.
                If DateDiff(DateInterval.Month, datExecDate, Date.Today) > 0 Then
                    If strStatus <> "Incomplete" And strStatus <> "Done" Then
                        clsTask.sChangeStatus("Incomplete", dblTaskId)
                    End If
                End If
            End While
            taskReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Runs the generator for one frequency string, then reloads the to-do grid without Done or
    ''' Incomplete rows. An unknown frequency runs no generator but still reloads the grid. The
    ''' generators here receive today's short-date text, which converts back to the same midnight
    ''' Date.
    ''' </summary>
    Public Sub sRefreshTasks(ByVal strFrequency As String)
        Select Case strFrequency
            Case "Once on..."
                Me.sGetOneTimeTasks("Once on...", Date.Today.ToShortDateString)
            Case "Daily beginning..."
                Me.sGetDailyTasks("Daily beginning...", Date.Today.ToShortDateString)
            Case "Weekly on..."
                sGetWeeklyTasks("Weekly on...", Date.Today.ToString("dddd"))
            Case "Bi-weekly on..."
                Me.sGetBiWeeklyTasks("Bi-weekly on...", Date.Today.ToString("dddd"))
            Case "Monthly on..."
                Me.sGetMonthlyTasks("Monthly on...", Date.Today.Day)
            Case "Twice yearly beginning..."
                sGetBiAnnualTasks("Twice yearly beginning...", Date.Today)
            Case "Once a year on..."
                sGetAnnualTasks("Once a year on...", Date.Today)
        End Select
        GetData("Select TaskID, Task, Priority, Status " & _
                "From TaskExecution " & _
                "Where Status <> 'Done' And Status <> 'Incomplete'")
        ' Widths are set by index after each load, because GetData rebuilds the columns. The
        ' columns follow the select list: ID, Task, Priority and Status.
        dgvToDo.Columns(0).Width = 10
        dgvToDo.Columns(1).Width = 275
        dgvToDo.Columns(2).Width = 75
        dgvToDo.Columns(3).Width = 70
       
    End Sub

    ''' <summary>
    ''' Advances the selected task according to btnStart's caption. Start stores status Started with
    ''' the start date and time. Pause stores the pause moment and opens the excuse dialog. Resume
    ''' stores the length of the pause. The frequency is read first so that the refresh at the end
    ''' runs the matching generator; that refresh reloads the grid and leaves intTaskID at 0.
    ''' </summary>
    Public Sub sManageTaskExecution()
        'added new code for tracking pauses
        Dim strfrequency As String = ""
        Dim clsTask As New cTaskExecution
        strfrequency = clsTask.fnGetFrequency(intTaskID)
        If btnStart.Text = "Start" Then
            Dim datTaskStartTime As Date
            datTaskStartTime = TimeOfDay
            ' The round trip through ToLongTimeString keeps only the time of day on the base date
            ' and drops fractions of a second. The start date is stored beside it, in DateStart.
            datTaskStartTime = datTaskStartTime.ToLongTimeString
            clsTask.sChangeStatus("Started", intTaskID)
            clsTask.sUpdateTaskStartDate(intTaskID, Date.Today.ToShortDateString, datTaskStartTime)
            btnStart.Text = "Pause"
        ElseIf btnStart.Text = "Resume" Then

            Dim datPauseStart As Date, datResumeTime As Date
            datPauseStart = clsTask.fnGetTaskPauseStart(intTaskID)
            datResumeTime = Now
            Dim intSeconds As Integer, intMinutes As Integer, intHours As Integer
            ' Pause length is the time from the stored pause start, date included, to now. Example:
            ' paused 10:15:00, resumed 11:20:30 gives 3,930 s, split below into 1 h 5 min 30 s.
            intSeconds = DateDiff(DateInterval.Second, datPauseStart, datResumeTime)
            intMinutes = 0
            intHours = 0
            If intSeconds > 59 Then
                intMinutes = intSeconds \ 60
                intSeconds = intSeconds - (intMinutes * 60)
                If intSeconds < 0 Then
                    intSeconds = intSeconds * -1
                End If

            End If
            If intMinutes > 59 Then
                intHours = intMinutes \ 60
                intMinutes = intMinutes - (intHours * 60)
                If intMinutes < 0 Then
                    intMinutes = intMinutes * -1
                End If
            End If

            ' sTaskResuming receives this pause as separate seconds, minutes and hours, each below
            ' 60 except hours, together with status Resumed.
            clsTask.sTaskResuming("Resumed", intSeconds, intMinutes, intHours, intTaskID)
            btnStart.Text = "Pause"
        ElseIf btnStart.Text = "Pause" Then 'here we pause and start something we can't get to immediately
            Dim datPauseTime As Date
            datPauseTime = Now
            ' The pause time is saved, date included, before the excuse dialog opens. ShowDialog is
            ' modal, so the refresh below waits until the dialog closes.
            clsTask.sTaskPausing("Paused", datPauseTime, intTaskID)
            btnStart.Text = "Resume"
            Dim frmExcuses As New frmExcuses
            frmExcuses.strCategory = strGeneralTaskCategory
            frmExcuses.strSubCategory = strGeneralTaskSubCategory
            frmExcuses.intTaskID = intTaskID
            frmExcuses.strTask = strGeneralTask
            frmExcuses.intProjectID = 0
            frmExcuses.strClass = "General"
            frmExcuses.ShowDialog()
        End If
        ' The refresh regenerates only this task's frequency, then reloads the whole grid and
        ' recolours its rows. Because intTaskID is 0 afterwards, the next click needs a row to be
        ' entered again.
        sRefreshTasks(strfrequency)
        sSetTaskRowColours()

    End Sub


    ''' <summary>
    ''' Advances the selected project according to btnProjectStart's caption. Start records status
    ''' Started with the start date and time and shows the execution window. Resume records Resumed
    ''' and shows the window. Stop records Stopped, closes every running or paused task of the
    ''' project with its time, and disposes the window. sStopRunningProjectTasks reads intProjectID,
    ''' so it must run before the final refresh, which sets intProjectID to 0.
    ''' </summary>
    Public Sub sManageProjectExecution()
        'added new code for tracking pauses
        Dim clsProject As New cProjects
        ' The execution window keeps the project it is opened or stopped for, whatever row the
        ' grid moves to afterwards.
        frmProjectExecution.intProjectID = intProjectID
        ' Only Start records a start date and time. Resume changes the status alone, so the stored
        ' project start is kept across stops.
        If btnProjectStart.Text = "Start" Then ' started
            clsProject.sChangeStatus("Started", intProjectID)
            Dim datProjStartTime As Date
            datProjStartTime = TimeOfDay
            datProjStartTime = datProjStartTime.ToLongTimeString
            clsProject.sUpdateProjectStartDate(intProjectID, Date.Today.ToShortDateString, datProjStartTime)
            btnProjectStart.Text = "Stop"
            frmProjectExecution.Show()
            blnProjectExecutionRunning = True
        ElseIf btnProjectStart.Text = "Resume" Then
            clsProject.sChangeStatus("Resumed", intProjectID)
            btnProjectStart.Text = "Stop"
            frmProjectExecution.Show()
            blnProjectExecutionRunning = True
        ElseIf btnProjectStart.Text = "Stop" Then
            clsProject.sChangeStatus("Stopped", intProjectID)
            sStopRunningProjectTasks()
            If blnProjectExecutionRunning Then
                ' frmProjectExecution is the form's default instance. After Dispose, the next
                ' reference in Start or Resume gets a new instance, which is given intProjectID
                ' before Show.
                frmProjectExecution.Dispose()
                blnProjectExecutionRunning = False
            End If

            btnProjectStart.Text = "Resume"

        End If
        sRefreshProjectList()

    End Sub
    ''' <summary>
    ''' Closes the open tasks of the project in intProjectID. A Started or Resumed task has its
    ''' running time since its start added through sManageStops, and its status is set to Stopped. A
    ''' Paused task instead has its current pause length stored through sProjectTaskWasPaused. The
    ''' local taskReader hides the form's field, so this loop leaves the shared reader alone.
    ''' </summary>
    Private Sub sStopRunningProjectTasks()
        Dim dblTaskId As Double, strStatus As String
        Dim clsProject As New cProjects
        dblTaskId = 0
        strStatus = ""
        Using conn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim command As OleDbCommand
            Dim strCommand As String = "Select TaskID, Status From ProjectTasks " & _
                                       "Where (Status = 'Started' Or Status = 'Resumed' Or Status = 'Paused') And ProjectID = ?"
            command = New OleDbCommand(strCommand, conn)
            Dim parmProjectId As New OleDbParameter
            parmProjectId.OleDbType = OleDbType.Double
            parmProjectId.Value = intProjectID
            command.Parameters.Add(parmProjectId)
            Dim taskReader As OleDbDataReader = command.ExecuteReader
            While taskReader.Read
                dblTaskId = taskReader(0).ToString
                strStatus = taskReader(1).ToString
                If strStatus = "Resumed" Or strStatus = "Started" Then

                    Call sManageStops(dblTaskId)


                    clsProject.sChangeTaskStatus("Stopped", dblTaskId)

                Else
                    Call sProjectTaskWasPaused(dblTaskId)
                End If
            End While
            taskReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Measures how long a project task has run since its stored start and passes the result to
    ''' sProjectTaskStopping as seconds, minutes, hours and a count of whole days between. The
    ''' parameter hides the form's intTaskID. Example: started at 22:00:00 yesterday and stopped at
    ''' 01:30:00 today gives 0 whole days and 7,199 + 5,400 = 12,599 s, which is split below into 3
    ''' h 29 min 59 s.
    ''' </summary>
    Private Sub sManageStops(ByVal intTaskID As Double)
        Dim datTaskStartDate As Date, datTaskStartTime As Date, datTaskStopTime As Date
        Dim intDays As Integer = 0
        Dim intMinutesToAdd As Integer = 0
        Dim intHoursToAdd As Integer = 0
        Dim intSecondsToAdd As Integer = 0
        Dim clsProject As New cProjects

        datTaskStartDate = clsProject.fnGetTaskStart(intTaskID)
        ' Both stored values are cut by text round trips. The start date keeps only its day, and
        ' the start time becomes a time of day on the base date, so it can be compared with
        ' TimeOfDay below.
        datTaskStartDate = datTaskStartDate.ToShortDateString
        datTaskStartTime = clsProject.fnGetTaskStartTime(intTaskID)
        datTaskStartTime = datTaskStartTime.ToLongTimeString
        datTaskStopTime = TimeOfDay

        If Date.Today.ToShortDateString <> datTaskStartDate Then
            ' Example: a start two days ago gives 2 - 1 = 1 whole day. A start yesterday gives 0,
            ' and the floor stops any count below 0.
            intDays = DateDiff(DateInterval.Day, datTaskStartDate, Date.Today)
            intDays = intDays - 1 'so we don't count the start and end days
            If intDays < 0 Then
                intDays = 0
            End If
            ' The first span runs from the start time to one second before midnight.
            Dim datMidnight As Date = #11:59:59 PM#
            datMidnight = datMidnight.ToLongTimeString
            intSecondsToAdd = DateDiff(DateInterval.Second, datTaskStartTime, datMidnight)
            Dim datDayStart As New Date
            ' A new Date is midnight on the base date, so this second span is the stop time's
            ' seconds since midnight.
            datDayStart = datDayStart.ToLongTimeString
            intSecondsToAdd = intSecondsToAdd + DateDiff(DateInterval.Second, datDayStart, datTaskStopTime)


        Else
            ' On the same day, the span is the stop time of day minus the start time of day.
            intSecondsToAdd = DateDiff(DateInterval.Second, datTaskStartTime, datTaskStopTime)
        End If

        ' Seconds carry into minutes and minutes into hours. Hours are not carried into days, so
        ' the whole-day count and the hours stay separate values.
        If intSecondsToAdd > 59 Then
            intMinutesToAdd = intSecondsToAdd \ 60
            intSecondsToAdd = intSecondsToAdd - (intMinutesToAdd * 60)
            If intSecondsToAdd < 0 Then
                intSecondsToAdd = intSecondsToAdd * -1
            End If
        End If
        If intMinutesToAdd > 59 Then
            intHoursToAdd = intMinutesToAdd \ 60
            intMinutesToAdd = intMinutesToAdd - (intHoursToAdd * 60)
            If intMinutesToAdd < 0 Then
                intMinutesToAdd = intMinutesToAdd * -1
            End If
        End If

        clsProject.sProjectTaskStopping(intTaskID, intSecondsToAdd, intMinutesToAdd, intHoursToAdd, intDays)


    End Sub
    ''' <summary>
    ''' Measures the time from the stored pause start, date included, to now, split into hours,
    ''' minutes and seconds.
    ''' </summary>
    Private Sub sProjectTaskWasPaused(ByVal intTaskID As Double)
        Dim datTaskPauseTime As Date
        Dim clsProject As New cProjects

        datTaskPauseTime = clsProject.fnGetTaskPauseStart(intTaskID)
        Dim datCurrentTime As Date = Now
        Dim intSeconds As Integer, intMinutes As Integer, intHours As Integer

        intSeconds = DateDiff(DateInterval.Second, datTaskPauseTime, datCurrentTime)
        intMinutes = 0
        intHours = 0

        If intSeconds > 59 Then
            intMinutes = intSeconds \ 60
            intSeconds = intSeconds - (intMinutes * 60)
            If intSeconds < 0 Then
                intSeconds = intSeconds * -1
            End If

        End If
        If intMinutes > 59 Then
            intHours = intMinutes \ 60
            intMinutes = intMinutes - (intHours * 60)
            If intMinutes < 0 Then
                intMinutes = intMinutes * -1
            End If
        End If
        ' The paused span is stored through sTaskResuming with status Stopped. A task that was
        ' paused when its project stops therefore ends Stopped, like the running ones.
        clsProject.sTaskResuming("Stopped", intSeconds, intMinutes, intHours, intTaskID)


    End Sub
    ''' <summary>
    ''' Reloads dgvToDo through bindingSource1, which is bound to the grid again after each load. intTaskID
    ''' goes back to 0 so Start does nothing until a row is entered again.
    ''' </summary>
    Private Sub GetData(ByVal selectCommand As String)

        ' Specify Columns
        dgvToDo.Columns.Clear()
        intTaskID = 0

        ' Specify a connection string.
        Using connection As New OleDbConnection( _
            My.Settings.MaelstromConnectionString)

            ' Create the DataAdapter & DataTable.
            connection.Open()
            dataAdapter = New OleDbDataAdapter(selectCommand, connection)

            Dim table As New DataTable()
            ' The invariant locale governs comparisons done by the DataTable itself, such as
            ' sorting and filtering. It does not change how values are read from the database.
            table.Locale = System.Globalization.CultureInfo.InvariantCulture

            ' Fill the DataTable.
            dataAdapter.Fill(table)
            bindingSource1.DataSource = table
            ' The grid makes the new table's columns only when its data source is set again.
            dgvToDo.DataSource = Nothing
            dgvToDo.DataSource = bindingSource1

            ' An empty result disables Start and Done, and only entering a row enables them again.
            ' A non-empty result leaves the buttons as they were.
            If table.Rows.Count <= 0 Then ' no rows to show
                lblNoTasks.Visible = True
                btnStart.Enabled = False
                btnDone.Enabled = False
            Else 'rows
                lblNoTasks.Visible = False

            End If

        End Using
    End Sub
    ''' <summary>
    ''' The project-grid twin of GetData. It rebuilds dgvProjects from the query through
    ''' ProjectBindingSource and sets intProjectID to 0, so btnProjectStart_Click does nothing until
    ''' a project row is entered again. Callers set the widths and colours afterwards.
    ''' </summary>
    Private Sub GetProjects(ByVal selectCommand As String)

        ' Specify Columns
        dgvProjects.Columns.Clear()
        intProjectID = 0

        ' Specify a connection string.
        Using connection As New OleDbConnection( _
            My.Settings.MaelstromConnectionString)

            ' Create the DataAdapter & DataTable.
            connection.Open()
            ProjectDataAdapter = New OleDbDataAdapter(selectCommand, connection)

            Dim table As New DataTable()
            table.Locale = System.Globalization.CultureInfo.InvariantCulture

            ' Fill the DataTable.
            ProjectDataAdapter.Fill(table)
            ProjectBindingSource.DataSource = table
            ' The grid makes the new table's columns only when its data source is set again.
            dgvProjects.DataSource = Nothing
            dgvProjects.DataSource = ProjectBindingSource

            If table.Rows.Count <= 0 Then ' no rows to show
                lblNoProjects.Visible = True
                btnProjectStart.Enabled = False
                btnProjectDone.Enabled = False
            Else 'rows
                lblNoProjects.Visible = False

            End If

        End Using
    End Sub
    ''' <summary>
    ''' Copies the project's name, category and sub-category into My.Settings values. With several
    ''' matches the last row wins, and with none the previous values stay.
    ''' </summary>
    Private Sub sSetProjectTaskParameterVariables(ByVal pProjectId As Double)
        Using conn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim strProject As String = "Select Project, Category, SubCategory From Projects " & _
                                        "Where ProjectID = ?"
            Dim command As New OleDbCommand(strProject, conn)
            Dim parmProjectId As New OleDbParameter
            parmProjectId.OleDbType = OleDbType.Double
            parmProjectId.Value = pProjectId
            command.Parameters.Add(parmProjectId)
            Dim pReader As OleDbDataReader = command.ExecuteReader
            While pReader.Read
                My.Settings.gstrProject = pReader(0).ToString
                My.Settings.gstrCategory = pReader(1).ToString
                My.Settings.gstrSubCategory = pReader(2).ToString
            End While
            pReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Fills the category and sub-category fields that the Pause branch of sManageTaskExecution
    ''' passes to the excuse dialog. If the task row is missing, the values from the previous
    ''' selection stay.
    ''' </summary>
    Private Sub sSetGeneralTaskParameterVariables(ByVal pTaskId As Double)
        Using conn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim strProject As String = "Select Category, SubCategory From TaskExecution " & _
                                        "Where TaskID = ?"
            Dim command As New OleDbCommand(strProject, conn)
            Dim parmProjectId As New OleDbParameter
            parmProjectId.OleDbType = OleDbType.Double
            parmProjectId.Value = pTaskId
            command.Parameters.Add(parmProjectId)
            Dim pReader As OleDbDataReader = command.ExecuteReader
            While pReader.Read
                strGeneralTaskCategory = pReader(0).ToString
                strGeneralTaskSubCategory = pReader(1).ToString
            End While
            pReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Colours each to-do row by the status in column 3. Idle, running and Paused rows each get a
    ''' colour, and any other status keeps the default. With no rows, it disables Start and Done and
    ''' returns.
    ''' </summary>
    Private Sub sSetTaskRowColours()
        If dgvToDo.RowCount <= 0 Then
            btnStart.Enabled = False
            btnDone.Enabled = False
            Exit Sub
        End If
        For intRow = 0 To dgvToDo.RowCount - 1
            Select Case dgvToDo.Rows(intRow).Cells(3).Value
                Case "Idle"
                    dgvToDo.Rows(intRow).DefaultCellStyle.BackColor = Color.FloralWhite
                Case "Started", "Resumed"
                    dgvToDo.Rows(intRow).DefaultCellStyle.BackColor = Color.LightCyan
                Case "Paused"
                    dgvToDo.Rows(intRow).DefaultCellStyle.BackColor = Color.LightSalmon
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Reloads the projects that are not Done, sets the column widths after the columns are
    ''' rebuilt, and recolours the rows. intProjectID is 0 afterwards.
    ''' </summary>
    Public Sub sRefreshProjectList()
        GetProjects("Select ProjectID, Project, Priority, Status From Projects Where Status <> 'Done'")
        dgvProjects.Columns(0).Width = 10
        dgvProjects.Columns(1).Width = 275
        dgvProjects.Columns(2).Width = 75
        dgvProjects.Columns(3).Width = 70
        sSetProjectRowColours()
    End Sub

    ''' <summary>
    ''' The project counterpart of sSetTaskRowColours. Stopped takes the colour that Paused has in
    ''' the task grid.
    ''' </summary>
    Private Sub sSetProjectRowColours()
        If dgvProjects.RowCount <= 0 Then
            btnProjectStart.Enabled = False
            btnProjectDone.Enabled = False
            Exit Sub
        End If
        For intRow = 0 To dgvProjects.RowCount - 1
            Select Case dgvProjects.Rows(intRow).Cells(3).Value
                Case "Idle"
                    dgvProjects.Rows(intRow).DefaultCellStyle.BackColor = Color.FloralWhite
                Case "Started", "Resumed"
                    dgvProjects.Rows(intRow).DefaultCellStyle.BackColor = Color.LightCyan
                Case "Stopped"
                    dgvProjects.Rows(intRow).DefaultCellStyle.BackColor = Color.LightSalmon
            End Select
        Next

    End Sub

    ''' <summary>
    ''' The order matters here. The purchase check can end the form before any database work.
    ''' Overdue rows are marked Incomplete next, then each generator adds today's rows. Only then is
    ''' the grid loaded, so it shows the new rows and hides the ones just marked.
    ''' </summary>
    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        'determine if trial is running or if program is purchased - warn if either is with DateDiff
        sStartup()

        If My.Settings.gblnPurchased = False And My.Settings.gblnTrialEnded = True Then
           
            ' Dispose ends this form inside its own Load event, and Exit Sub keeps the rest of
            ' Load from touching the disposed controls.
            Me.Dispose()
            Exit Sub

        End If

        ' complete any unfinished tasks
        Dim clsTask As New cTaskExecution
        ' Daily rows are handed to cTaskExecution with today's short date, while weekly, bi-weekly
        ' and monthly rows are scanned by this form's own methods.
        clsTask.sDailyTaskIncomplete(Date.Today.ToShortDateString)
        sGetUndoneWeeklyTasks()
        sGetUndoneBiWeeklyTasks()
        sGetUndoneMonthlyTasks()

        ' first setup the task lists
        Me.sGetOneTimeTasks("Once on...", Date.Today)
        sGetDailyTasks("Daily beginning...", Date.Today)
        Me.sGetWeeklyTasks("Weekly on...", Date.Today.ToString("dddd"))
        Me.sGetBiWeeklyTasks("Bi-weekly on...", Date.Today.ToString("dddd"))
        Me.sGetMonthlyTasks("Monthly on...", Date.Today.Day)
        Me.sGetBiAnnualTasks("Twice yearly beginning...", Date.Today)
        Me.sGetAnnualTasks("Once a year on...", Date.Today)
      

        ' The grid is bound here; GetData replaces bindingSource1's data source and binds it again.
        dgvToDo.DataSource = bindingSource1
        GetData("Select TaskID, Task, Priority, Status " & _
                "From TaskExecution " & _
                "Where Status <> 'Done' And Status <> 'Incomplete'")
        dgvToDo.Columns(0).Width = 10
        dgvToDo.Columns(1).Width = 275
        dgvToDo.Columns(2).Width = 75
        dgvToDo.Columns(3).Width = 70
        sSetTaskRowColours()
        ' The project grid is bound here; GetProjects replaces ProjectBindingSource's data source
        ' and binds it again.
        dgvProjects.DataSource = ProjectBindingSource
        sRefreshProjectList()

        Me.BackColor = Color.Cornsilk

    End Sub


    Private Sub btnStart_Click(sender As System.Object, e As System.EventArgs) Handles btnStart.Click

        ' intTaskID is 0 after every reload until a row is entered, so a click straight after a
        ' reload does nothing.
        If intTaskID <= 0 Then
            Exit Sub
        End If
        sManageTaskExecution()

    End Sub

    ''' <summary>
    ''' Takes the task ID and text from columns 0 and 1, and loads the category and sub-category
    ''' when the ID is positive. It then sets the button captions from the status in column 3. The
    ''' caption chosen here is the state that sManageTaskExecution switches on, and Done is enabled
    ''' only for a Started or Resumed task.
    ''' </summary>
    Private Sub dgvToDo_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvToDo.RowEnter
        intTaskID = dgvToDo.Rows(e.RowIndex).Cells(0).Value
        strGeneralTask = dgvToDo.Rows(e.RowIndex).Cells(1).Value
        If intTaskID > 0 Then
            Call sSetGeneralTaskParameterVariables(intTaskID)
        End If
        btnStart.Enabled = True
        btnDone.Enabled = True
        Select Case dgvToDo.Rows(e.RowIndex).Cells(3).Value
            Case "Idle"
                btnStart.Text = "Start"
                btnDone.Enabled = False
            Case "Started", "Resumed"
                btnStart.Text = "Pause"
                btnDone.Enabled = True
            Case "Paused"
                btnStart.Text = "Resume"
                btnDone.Enabled = False
            ' Any status other than the listed ones disables both buttons, so such a row cannot be
            ' started or finished from here.
            Case Else
                btnStart.Enabled = False
                btnDone.Enabled = False

        End Select
        sSetTaskRowColours()

    End Sub

    ''' <summary>
    ''' Completes the selected task. It reads the task's pause as text and as seconds, works out the
    ''' total and elapsed time from the stored start, and writes them through sTaskComplete. It then
    ''' reloads the grid and shows the elapsed time in a message window. Only a Started or Resumed
    ''' task reaches this handler, since RowEnter enables Done for no other status.
    ''' </summary>
    Private Sub btnDone_Click(sender As System.Object, e As System.EventArgs) Handles btnDone.Click
        Dim clsTask As New cTaskExecution
        Dim strPauseSeconds As String = fnGetTotalPauseTimeString(intTaskID)
        Dim intPauseSeconds As Integer = fnGetPauseSeconds(intTaskID)
        Dim datTaskStartDate As Date, datTaskStartTime As Date, datToday As Date, datTimeNow As Date
        datTaskStartDate = clsTask.fnGetTaskStart(intTaskID)
        datTaskStartTime = clsTask.fnGetTaskStartTime(intTaskID)
        datToday = Date.Today
        datTimeNow = TimeOfDay
        ' Start time and current time are cut to a time of day, so only their TimeOfDay parts are
        ' joined to the start date and to today below.
        datTaskStartTime = datTaskStartTime.ToLongTimeString
        datTimeNow = datTimeNow.ToLongTimeString
        ' Total is the time from the start date and time to now; elapsed is total minus stored
        ' pause. Example: start 09:00:00, now 10:30:00, pause 600 s gives total 5,400 s "1 hr 30
        ' mins" and elapsed 4,800 s "1 hr 20 mins".
        Dim intTotalSeconds As Integer = DateDiff(DateInterval.Second, datTaskStartDate.Add(datTaskStartTime.TimeOfDay), datToday.Add(datTimeNow.TimeOfDay))
        Dim strTotalString As String = fnGetTotalTimeString(intTotalSeconds)
        ' Elapsed can fall to 0 or below when the stored pause is larger than the total, and
        ' fnGetTotalTimeString then returns an empty string.
        Dim intElapsed As Integer = intTotalSeconds - intPauseSeconds
        Dim strElapsed As String = fnGetTotalTimeString(intElapsed)

        clsTask.sTaskComplete(intTaskID, datToday.ToShortDateString, strPauseSeconds, strElapsed, strTotalString, datTimeNow)

        GetData("Select TaskID, Task, Priority, Status " & _
                "From TaskExecution " & _
                "Where Status <> 'Done' And Status <> 'Incomplete'")
        dgvToDo.Columns(0).Width = 10
        dgvToDo.Columns(1).Width = 275
        dgvToDo.Columns(2).Width = 75
        dgvToDo.Columns(3).Width = 70
        sSetTaskRowColours()
        My.Settings.gstrMessage = "The task took " & strElapsed & " to complete."
        Dim frmMesg As New frmMessage
        ' frmMessage is shown modelessly, so this handler ends while the message window is still
        ' open.
        frmMesg.Show()
    End Sub

    ''' <summary>
    ''' The project version of the task RowEnter handler. Stopped offers Resume and still allows
    ''' Done, so a stopped project can be finished without running it again.
    ''' </summary>
    Private Sub dgvProjects_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProjects.RowEnter
        intProjectID = dgvProjects.Rows(e.RowIndex).Cells(0).Value
        If intProjectID > 0 Then
            Call sSetProjectTaskParameterVariables(intProjectID)
        End If
        btnProjectStart.Enabled = True
        btnProjectDone.Enabled = True
        Select Case dgvProjects.Rows(e.RowIndex).Cells(3).Value
            Case "Idle"
                btnProjectStart.Text = "Start"
                btnProjectDone.Enabled = False
            Case "Started", "Resumed"
                btnProjectStart.Text = "Stop"
                btnProjectDone.Enabled = True
            Case "Stopped"

                btnProjectStart.Text = "Resume"
                btnProjectDone.Enabled = True

            Case Else
                btnProjectStart.Enabled = False
                btnProjectDone.Enabled = False

        End Select
        sSetProjectRowColours()
    End Sub

    Private Sub btnProjectStart_Click(sender As System.Object, e As System.EventArgs) Handles btnProjectStart.Click
        ' intProjectID is 0 after every project reload until a row is entered, so a click straight
        ' after a reload does nothing.
        If intProjectID <= 0 Then
            Exit Sub
        End If

        sManageProjectExecution()


    End Sub

    ''' <summary>
    ''' Asks for confirmation and stops the project first if it is running. It then stores the end
    ''' time, end date and formatted run time, sets status Done, and reloads the grid, which drops
    ''' the finished project because the grid lists only projects not Done.
    ''' </summary>
    Private Sub btnProjectDone_Click(sender As System.Object, e As System.EventArgs) Handles btnProjectDone.Click
        Dim intAnswer As Integer
        intAnswer = MsgBox("You have clicked to end the project. Click 'No' to continue the project. Click 'Yes' to end the project.", _
                        MsgBoxStyle.YesNo, "End Project?")
        If intAnswer <> MsgBoxResult.Yes Then Exit Sub
        ' A running project is stopped first, as Stop does, so its running tasks are stopped with
        ' their time added and its execution window closes. The refresh there moves intProjectID.
        If btnProjectStart.Text = "Stop" Then
            Dim intDoneProjectID As Integer = intProjectID
            sManageProjectExecution()
            intProjectID = intDoneProjectID
        End If
        Dim clsProject As New cProjects
        Dim datProjectEndTime As Date = TimeOfDay
        datProjectEndTime = datProjectEndTime.ToLongTimeString
        Dim datProjectEndDate As Date = Date.Today
        ' The run time is read after any Stop pass above, from the project's RunSeconds,
        ' RunMinutes and RunHours.
        Dim strProjectTime As String = fnGetTotalRunTimeString(intProjectID)
        clsProject.sProjectComplete(intProjectID, datProjectEndTime, datProjectEndDate, strProjectTime)
        clsProject.sChangeStatus("Done", intProjectID)

        GetProjects("Select ProjectID, Project, Priority, Status From Projects Where Status <> 'Done'")
        dgvProjects.Columns(0).Width = 10
        dgvProjects.Columns(1).Width = 275
        dgvProjects.Columns(2).Width = 75
        dgvProjects.Columns(3).Width = 70
        sSetProjectRowColours()

        My.Settings.gstrMessage = "The project took " & strProjectTime & " to complete."
        Dim frmMesg As New frmMessage
        frmMesg.Show()

    End Sub


    Private Sub TaskDefinitionStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TaskDefinitionStripMenuItem.Click
        Dim frmNT As New frmNewTask
        frmNT.Show()
    End Sub

    Private Sub NewProjectToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles NewProjectToolStripMenuItem1.Click
        Dim frmProject As New frmNewProject
        frmProject.Show()
    End Sub

    Private Sub CompTodayToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CompTodayToolStripMenuItem.Click
        Dim frmComp As New frmCompletedGenTasks
        ' The today and yesterday reports pass the same day as both start and end.
        frmComp.datStart = Date.Today
        frmComp.datEnd = Date.Today
        frmComp.Show()

    End Sub


    Private Sub CompYesterdayToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CompYesterdayToolStripMenuItem.Click
        Dim datYesterday As Date = DateAdd(DateInterval.Day, -1, Date.Today)
        Dim frmComp As New frmCompletedGenTasks
        frmComp.datStart = datYesterday
        frmComp.datEnd = datYesterday
        frmComp.Show()

    End Sub

    Private Sub CompThisWeekToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CompThisWeekToolStripMenuItem.Click
        Dim frmComp As New frmCompletedGenTasks
        Dim intDayOfWeek As Integer = 0
        ' Weekday with Sunday first gives 1 for Sunday through 7 for Saturday, so stepping back
        ' weekday - 1 days lands on this week's Sunday. Example: Wednesday is 4, giving -3. On a
        ' Sunday the offset is 0, and the range is just today.
        intDayOfWeek = Weekday(Date.Today, FirstDayOfWeek.Sunday)
        Dim Days As Double = intDayOfWeek - 1
        If Days > 0 Then
            Days = Days * -1
        End If
        Dim datThisWeek As Date = DateAdd(DateInterval.Day, Days, Date.Today)
        frmComp.datStart = datThisWeek
        frmComp.datEnd = Date.Today
        frmComp.Show()
    End Sub

    Private Sub CompLastWeekToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CompLastWeekToolStripMenuItem.Click
        Dim frmComp As New frmCompletedGenTasks
        Dim intDayOfWeek As Integer = 0
        intDayOfWeek = Weekday(Date.Today, FirstDayOfWeek.Sunday)
        Dim Days As Double = intDayOfWeek - 1
        If Days > 0 Then
            Days = Days * -1
        End If
        Dim datThisWeek As Date = DateAdd(DateInterval.Day, Days, Date.Today)
        ' Last week runs from the Sunday seven days before this week's Sunday to the Saturday just
        ' before this week's Sunday. Example: on a Wednesday, this week's Sunday is three days
        ' back, so the range ends four days back and starts ten days back.
        Dim datPrevDay As Date = DateAdd(DateInterval.Day, -1, datThisWeek)
        Dim datPrevWeek As Date = DateAdd(DateInterval.Day, -6, datPrevDay)
        frmComp.datStart = datPrevWeek
        frmComp.datEnd = datPrevDay
        frmComp.Show()

    End Sub

    Private Sub CompThisMonthToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CompThisMonthToolStripMenuItem.Click
        Dim frmComp As New frmCompletedGenTasks
        Dim datToday As Date = Date.Today
        Dim intDayOfMonth As Integer = 0
        intDayOfMonth = datToday.Day
        ' Steps back day - 1 days to the first of the month. On the 17th that is 16 days, and on
        ' the 1st it is 0.
        Dim Days As Double = intDayOfMonth - 1
        If Days > 0 Then
            Days = Days * -1
        End If
        Dim datThisMonth As Date = DateAdd(DateInterval.Day, Days, Date.Today)
        frmComp.datStart = datThisMonth
        frmComp.datEnd = Date.Today
        frmComp.Show()

    End Sub

    Private Sub UnfTodayToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UnfTodayToolStripMenuItem.Click
        ' The unfinished-task reports use the same date ranges as the completed-task reports
        ' above, passed to frmUndoneGenTasks instead.
        Dim frmUG As New frmUndoneGenTasks
        frmUG.datStart = Date.Today
        frmUG.datEnd = Date.Today
        frmUG.Show()
    End Sub


    Private Sub UnfYesterdayToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UnfYesterdayToolStripMenuItem.Click
        Dim datYesterday As Date = DateAdd(DateInterval.Day, -1, Date.Today)
        Dim frmUG As New frmUndoneGenTasks
        frmUG.datStart = datYesterday
        frmUG.datEnd = datYesterday
        frmUG.Show()

    End Sub

    Private Sub UnfThisWeekToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UnfThisWeekToolStripMenuItem.Click
        Dim frmUG As New frmUndoneGenTasks
        Dim intDayOfWeek As Integer = 0
        ' The same Sunday-based start of week as the completed-task report: Wednesday is 4, so the
        ' range starts three days back.
        intDayOfWeek = Weekday(Date.Today, FirstDayOfWeek.Sunday)
        Dim Days As Double = intDayOfWeek - 1
        If Days > 0 Then
            Days = Days * -1
        End If
        Dim datThisWeek As Date = DateAdd(DateInterval.Day, Days, Date.Today)
        frmUG.datStart = datThisWeek
        frmUG.datEnd = Date.Today
        frmUG.Show()


    End Sub

    Private Sub UnfLastWeekToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UnfLastWeekToolStripMenuItem.Click
        Dim frmUG As New frmUndoneGenTasks
        Dim intDayOfWeek As Integer = 0
        intDayOfWeek = Weekday(Date.Today, FirstDayOfWeek.Sunday)
        Dim Days As Double = intDayOfWeek - 1
        If Days > 0 Then
            Days = Days * -1
        End If
        Dim datThisWeek As Date = DateAdd(DateInterval.Day, Days, Date.Today)
        ' The same last-week range as the completed-task report: the previous Sunday through the
        ' Saturday before this week's Sunday.
        Dim datPrevDay As Date = DateAdd(DateInterval.Day, -1, datThisWeek)
        Dim datPrevWeek As Date = DateAdd(DateInterval.Day, -6, datPrevDay)
        frmUG.datStart = datPrevWeek
        frmUG.datEnd = datPrevDay
        frmUG.Show()


    End Sub

    Private Sub UnfThisMonthToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UnfThisMonthToolStripMenuItem.Click
        Dim frmUG As New frmUndoneGenTasks
        Dim datToday As Date = Date.Today
        Dim intDayOfMonth As Integer = 0
        intDayOfMonth = datToday.Day
        ' The same first-of-month start as the completed-task report: on the 17th it steps back 16
        ' days.
        Dim Days As Double = intDayOfMonth - 1
        If Days > 0 Then
            Days = Days * -1
        End If
        Dim datThisMonth As Date = DateAdd(DateInterval.Day, Days, Date.Today)
        frmUG.datStart = datThisMonth
        frmUG.datEnd = Date.Today
        frmUG.Show()

    End Sub

    Private Sub CustomToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles CustomToolStripMenuItem1.Click
        Dim frmCust As New frmCustomGenTaskRpt
        frmCust.Show()
    End Sub


    Private Sub CompletedToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CompletedToolStripMenuItem.Click
        Dim frmVPC As New frmViewCompletedProject
        frmVPC.Show()
    End Sub
End Class
