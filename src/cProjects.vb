''' <summary>
''' Reads and writes the Projects and ProjectTasks tables through OleDb, one SQL statement per
''' public method. Every method opens its own connection from My.Settings.MaelstromConnectionString
''' inside a Using block and disposes it before returning, so no state is held between calls and no
''' two calls share a transaction. Projects rows are found either by Project, Category and
''' SubCategory or by ProjectID. The task timing methods find a row by TaskID together with the
''' shared frmProjectExecution.intProjectID. Timing values written by one method are read back by
''' another: the resume columns by the fnGet...Start readers, and PauseStart by fnGetTaskPauseStart.
''' </summary>
Public Class cProjects


    ''' <summary>
    ''' Counts the Projects rows whose Project, Category and SubCategory all equal the arguments,
    ''' and returns that count rather than a flag. Zero means the triple is not stored. A result of
    ''' 2 or more means the same triple is stored more than once, so a caller testing for existence
    ''' should compare against zero, not against one.
    ''' </summary>
    Public Function fnProjectExists(pProject As String, _
                                    pCategory As String, _
                                    pSubCategory As String) As Integer

        ' Starting at zero means a query with no matching rows returns 0.
        Dim _intCount As Integer = 0
        Dim strSql As String

        ' The three ? markers are positional. Only the number of returned rows matters here, so
        ' the selected column is never read.
        strSql = ("Select Project From Projects " &
                  "Where Project = ? And Category = ? And SubCategory = ?")

        ' The connection lives only for this call. End Using closes and disposes it on a normal
        ' exit and on an exception alike, so nothing stays open between calls.
        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            ' Only this parameter is created in its Dim. The others get a New instance just before
            ' their properties are set, and touching one of them before that assignment would
            ' raise a NullReferenceException. Most methods in the class follow the same pattern.
            Dim paramProject As New OleDb.OleDbParameter
            Dim paramCategory As OleDb.OleDbParameter
            Dim paramSubCategory As OleDb.OleDbParameter
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)
            Dim mDataReader As OleDb.OleDbDataReader

            ' Size 100 caps the characters sent for a WChar value, so a longer name is cut to its
            ' first 100 characters before the database compares it.
            paramProject.OleDbType = OleDb.OleDbType.WChar
            paramProject.Size = 100
            paramProject.Value = pProject

            paramCategory = New OleDb.OleDbParameter
            paramCategory.OleDbType = OleDb.OleDbType.WChar
            paramCategory.Size = 100
            paramCategory.Value = pCategory

            paramSubCategory = New OleDb.OleDbParameter
            paramSubCategory.OleDbType = OleDb.OleDbType.WChar
            paramSubCategory.Size = 100
            paramSubCategory.Value = pSubCategory

            ' OleDb binds parameters by position, not by name, so the Add calls must follow the
            ' order of the ? markers: Project, Category, SubCategory. Adding them in another order
            ' would compare each value against the wrong column without raising any error.
            cmd.Parameters.Add(paramProject)
            cmd.Parameters.Add(paramCategory)
            cmd.Parameters.Add(paramSubCategory)

            mDataReader = cmd.ExecuteReader

            ' Each row read adds one to the count; the column values are not inspected.
            While mDataReader.Read
                _intCount = _intCount + 1
            End While
            mDataReader.Close()
        End Using

        Return _intCount
    End Function


    ''' <summary>
    ''' Looks up the ProjectID of the project with these three keys and returns 0 when no row
    ''' matches. When several rows match, each Read overwrites the variable, so the last row
    ''' delivered wins. The query has no Order By, so the database decides which row that is.
    ''' </summary>
    Public Function fnGetProjectID(pProject As String,
                                   pCategory As String,
                                   pSubCategory As String) As Long

        Dim strSql As String
        Dim _lngProjectID As Long = 0

        strSql = ("Select ProjectID From Projects " &
                  "Where Project = ? And Category = ? And SubCategory = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim paramProject As New OleDb.OleDbParameter
            Dim paramCategory As OleDb.OleDbParameter
            Dim paramSubCategory As OleDb.OleDbParameter
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)
            Dim mDataReader As OleDb.OleDbDataReader

            paramProject.OleDbType = OleDb.OleDbType.WChar
            paramProject.Size = 100
            paramProject.Value = pProject

            paramCategory = New OleDb.OleDbParameter
            paramCategory.OleDbType = OleDb.OleDbType.WChar
            paramCategory.Size = 100
            paramCategory.Value = pCategory

            paramSubCategory = New OleDb.OleDbParameter
            paramSubCategory.OleDbType = OleDb.OleDbType.WChar
            paramSubCategory.Size = 100
            paramSubCategory.Value = pSubCategory

            cmd.Parameters.Add(paramProject)
            cmd.Parameters.Add(paramCategory)
            cmd.Parameters.Add(paramSubCategory)

            mDataReader = cmd.ExecuteReader


            While mDataReader.Read
                ' The field goes through ToString and is then converted to Long on assignment. An
                ' ID of 42 travels as the text "42" and lands as 42.
                _lngProjectID = mDataReader(0).ToString()
            End While
            mDataReader.Close()

        End Using

        Return _lngProjectID
    End Function

    ''' <summary>
    ''' Inserts one Projects row from the given names, dates and priority. Status is not a
    ''' parameter: the literal 'Idle' is written into the SQL, so every row added here starts as
    ''' Idle. ProjectID is not in the column list, so its value is left to the table, and
    ''' fnGetProjectID reads it back by the three keys. This method does not call fnProjectExists,
    ''' so repeated calls with the same keys add further rows unless the table itself refuses them.
    ''' </summary>
    Public Sub sInsertNewProject(pProject As String,
                                 pCategory As String,
                                 pSubCategory As String,
                                 pProjectStart As Date,
                                 pProjectDue As Date,
                                 pPriority As String)

        ' There are six markers for seven columns. The 'Idle' literal sits between the ProjectDue
        ' and Priority markers, so the sixth parameter added binds to Priority.
        Dim strSql = ("Insert Into Projects " &
                      "(Project, Category, SubCategory, ProjectStart, ProjectDue, Status, Priority)" &
                      " Values (?, ?, ?, ?, ?, 'Idle', ?)")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim paramProject As New OleDb.OleDbParameter
            Dim paramCategory As OleDb.OleDbParameter
            Dim paramSubCategory As OleDb.OleDbParameter
            Dim paramProjectStart As OleDb.OleDbParameter
            Dim paramProjectDue As OleDb.OleDbParameter
            Dim paramPriority As OleDb.OleDbParameter
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            paramProject.OleDbType = OleDb.OleDbType.WChar
            paramProject.Size = 100
            paramProject.Value = pProject

            paramCategory = New OleDb.OleDbParameter
            paramCategory.OleDbType = OleDb.OleDbType.WChar
            paramCategory.Size = 100
            paramCategory.Value = pCategory

            paramSubCategory = New OleDb.OleDbParameter
            paramSubCategory.OleDbType = OleDb.OleDbType.WChar
            paramSubCategory.Size = 100
            paramSubCategory.Value = pSubCategory

            ' A Date-typed parameter carries the time of day as well as the date, so whatever time
            ' pProjectStart holds is sent along with it.
            paramProjectStart = New OleDb.OleDbParameter
            paramProjectStart.OleDbType = OleDb.OleDbType.Date
            paramProjectStart.Value = pProjectStart

            paramProjectDue = New OleDb.OleDbParameter
            paramProjectDue.OleDbType = OleDb.OleDbType.Date
            paramProjectDue.Value = pProjectDue

            ' Priority is limited to 10 characters here; a longer value is cut to its first 10.
            paramPriority = New OleDb.OleDbParameter
            paramPriority.OleDbType = OleDb.OleDbType.WChar
            paramPriority.Size = 10
            paramPriority.Value = pPriority

            ' The Add order is Project, Category, SubCategory, ProjectStart, ProjectDue, Priority.
            ' This matches the column list with the 'Idle' literal skipped.
            cmd.Parameters.Add(paramProject)
            cmd.Parameters.Add(paramCategory)
            cmd.Parameters.Add(paramSubCategory)
            cmd.Parameters.Add(paramProjectStart)
            cmd.Parameters.Add(paramProjectDue)
            cmd.Parameters.Add(paramPriority)

            cmd.ExecuteNonQuery()
        End Using
    End Sub


    ''' <summary>
    ''' Rewrites ProjectStart, ProjectDue and Priority of the project found by its three keys. The
    ''' keys themselves and Status are left as they are; a rename goes through sEditProjectName
    ''' instead. The row count from ExecuteNonQuery is discarded, so keys that match nothing end the
    ''' call quietly with no change.
    ''' </summary>
    Public Sub sUpdateProject(pProject As String,
                              pCategory As String,
                              pSubCategory As String,
                              pProjectStart As Date,
                              pProjectDue As Date,
                              pPriority As String)

        Dim strSql = ("Update Projects Set ProjectStart = ?, ProjectDue = ?, Priority = ? " &
                      "Where Project = ? And Category = ? And SubCategory = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim paramProject As New OleDb.OleDbParameter
            Dim paramCategory As OleDb.OleDbParameter
            Dim paramSubCategory As OleDb.OleDbParameter
            Dim paramProjectStart As OleDb.OleDbParameter
            Dim paramProjectDue As OleDb.OleDbParameter
            Dim paramPriority As OleDb.OleDbParameter
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            paramProject.OleDbType = OleDb.OleDbType.WChar
            paramProject.Size = 100
            paramProject.Value = pProject

            paramCategory = New OleDb.OleDbParameter
            paramCategory.OleDbType = OleDb.OleDbType.WChar
            paramCategory.Size = 100
            paramCategory.Value = pCategory

            paramSubCategory = New OleDb.OleDbParameter
            paramSubCategory.OleDbType = OleDb.OleDbType.WChar
            paramSubCategory.Size = 100
            paramSubCategory.Value = pSubCategory

            paramProjectStart = New OleDb.OleDbParameter
            paramProjectStart.OleDbType = OleDb.OleDbType.Date
            paramProjectStart.Value = pProjectStart

            paramProjectDue = New OleDb.OleDbParameter
            paramProjectDue.OleDbType = OleDb.OleDbType.Date
            paramProjectDue.Value = pProjectDue

            paramPriority = New OleDb.OleDbParameter
            paramPriority.OleDbType = OleDb.OleDbType.WChar
            ' Priority is capped at 100 characters in this method.
            paramPriority.Size = 100
            paramPriority.Value = pPriority

            ' The SET values are added first and the WHERE keys last. Positional binding follows
            ' the ? markers in the statement, not the order in which the parameters were built.
            cmd.Parameters.Add(paramProjectStart)
            cmd.Parameters.Add(paramProjectDue)
            cmd.Parameters.Add(paramPriority)
            cmd.Parameters.Add(paramProject)
            cmd.Parameters.Add(paramCategory)
            cmd.Parameters.Add(paramSubCategory)

            cmd.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Sets the Status text of the single project identified by ProjectID, which is received and
    ''' bound as a Double. Status is sent with Size 10, so a longer word is cut to its first 10
    ''' characters. A ProjectID that matches no row changes nothing.
    ''' </summary>
    Public Sub sChangeStatus(pStatus As String,
                             pProjectID As Double)


        Dim strSql = ("Update Projects Set Status = ? " &
                      "Where ProjectID = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            Dim paramStatus As New OleDb.OleDbParameter
            Dim paramProjectID As OleDb.OleDbParameter

            paramStatus.OleDbType = OleDb.OleDbType.WChar
            paramStatus.Size = 10
            paramStatus.Value = pStatus

            paramProjectID = New OleDb.OleDbParameter
            paramProjectID.OleDbType = OleDb.OleDbType.Double
            paramProjectID.Value = pProjectID

            cmd.Parameters.Add(paramStatus)
            cmd.Parameters.Add(paramProjectID)

            cmd.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Stores a project's start date and time and, in the same statement, copies them into
    ''' DateOnResume and TimeOnResume. fnGetProjectStart and fnGetProjectTimeStart read only the
    ''' resume columns. Seeding them here means those readers return the first start until something
    ''' else overwrites the resume columns.
    ''' </summary>
    Public Sub sUpdateProjectStartDate(pProjectID As Double,
                                       pDateStart As Date,
                                       pTimeStart As Date)

        Dim strSql = ("Update Projects Set DateStart = ?, TimeStart = ?, DateOnResume = ?, TimeOnResume = ? " &
                      "Where ProjectID = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            Dim paramDateStart As New OleDb.OleDbParameter
            Dim paramTimeStart As OleDb.OleDbParameter
            Dim paramDateOnResume As OleDb.OleDbParameter
            Dim paramTimeOnResume As OleDb.OleDbParameter
            Dim paramProjectID As OleDb.OleDbParameter

            paramDateStart.OleDbType = OleDb.OleDbType.Date
            paramDateStart.Value = pDateStart

            paramTimeStart = New OleDb.OleDbParameter
            paramTimeStart.OleDbType = OleDb.OleDbType.Date
            paramTimeStart.Value = pTimeStart

            paramDateOnResume = New OleDb.OleDbParameter
            paramDateOnResume.OleDbType = OleDb.OleDbType.Date
            ' The resume columns receive the same two arguments as the start columns; there is no
            ' separate resume input.
            paramDateOnResume.Value = pDateStart

            paramTimeOnResume = New OleDb.OleDbParameter
            paramTimeOnResume.OleDbType = OleDb.OleDbType.Date
            paramTimeOnResume.Value = pTimeStart

            paramProjectID = New OleDb.OleDbParameter
            paramProjectID.OleDbType = OleDb.OleDbType.Double
            paramProjectID.Value = pProjectID

            cmd.Parameters.Add(paramDateStart)
            cmd.Parameters.Add(paramTimeStart)
            cmd.Parameters.Add(paramDateOnResume)
            cmd.Parameters.Add(paramTimeOnResume)
            cmd.Parameters.Add(paramProjectID)

            cmd.ExecuteNonQuery()

        End Using
    End Sub

    ''' <summary>
    ''' Executes the complete statement text supplied by the caller exactly as given, with no
    ''' parameters bound and the affected-row count discarded. Any values inside the text must
    ''' already be in the form the provider expects, including quotes around text and delimiters
    ''' around dates, because nothing here formats them.
    ''' </summary>
    Public Sub sProjectResuming(cmdString As String)

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(cmdString, conn)

            cmd.ExecuteNonQuery()

        End Using
    End Sub

    ''' <summary>
    ''' Adds the given amounts to RunSeconds, RunMinutes and RunHours of one project instead of
    ''' replacing them, so each call builds on earlier ones. The statement does no carry between
    ''' units: with RunSeconds at 50 and pSeconds 20, the column becomes 70, not 10 with a minute
    ''' added. Under standard SQL arithmetic a counter that holds Null stays Null after the
    ''' addition, so the counters need a starting value.
    ''' </summary>
    Public Sub sUpdateProjectRunTime(pSeconds As Integer,
                                     pMinutes As Integer,
                                     pHours As Integer,
                                     pProjectID As Double)

        Dim strSql = ("Update Projects Set RunSeconds = RunSeconds + ?, RunMinutes = RunMinutes + ?, RunHours = RunHours + ? " &
                      "Where ProjectID = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            Dim paramRunSeconds As New OleDb.OleDbParameter
            Dim paramRunMinutes As OleDb.OleDbParameter
            Dim paramRunHours As OleDb.OleDbParameter
            Dim paramProjectID As OleDb.OleDbParameter

            paramRunSeconds.OleDbType = OleDb.OleDbType.Double
            paramRunSeconds.Value = pSeconds

            paramRunMinutes = New OleDb.OleDbParameter
            paramRunMinutes.OleDbType = OleDb.OleDbType.Integer
            paramRunMinutes.Value = pMinutes

            paramRunHours = New OleDb.OleDbParameter
            paramRunHours.OleDbType = OleDb.OleDbType.Integer
            paramRunHours.Value = pHours

            paramProjectID = New OleDb.OleDbParameter
            paramProjectID.OleDbType = OleDb.OleDbType.Double
            paramProjectID.Value = pProjectID

            ' Seconds, minutes and hours fill the three SET markers, and ProjectID fills the WHERE
            ' marker.
            cmd.Parameters.Add(paramRunSeconds)
            cmd.Parameters.Add(paramRunMinutes)
            cmd.Parameters.Add(paramRunHours)
            cmd.Parameters.Add(paramProjectID)

            cmd.ExecuteNonQuery()

        End Using
    End Sub

    ''' <summary>
    ''' Returns DateOnResume, the date the project's timing was last set to run from, rather than
    ''' DateStart. When no row matches, the variable keeps the default Date, midnight on 1 January
    ''' 0001, and that value is returned as is.
    ''' </summary>
    Public Function fnGetProjectStart(pProjectID As Double) As Date
        Dim strSql As String
        Dim _dtmDateStart As Date

        strSql = "Select DateOnResume From Projects Where ProjectID = ?"

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim paramProjectID As New OleDb.OleDbParameter
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            paramProjectID.OleDbType = OleDb.OleDbType.Double
            paramProjectID.Value = pProjectID

            cmd.Parameters.Add(paramProjectID)

            Dim mDataReader As OleDb.OleDbDataReader = cmd.ExecuteReader

            While mDataReader.Read
                ' The field is turned into text and converted back to Date on assignment, using
                ' the current culture in both directions. A matched row with an empty field would
                ' give an empty string, which does not convert to Date.
                _dtmDateStart = mDataReader(0).ToString()
            End While
            mDataReader.Close()

        End Using

        Return _dtmDateStart
    End Function

    ''' <summary>
    ''' Writes TimeEnd, DateEnd and the TotalTime text of one project by ProjectID. pTimeEnd comes
    ''' before pDateEnd in the signature, the SQL and the Add calls alike. Both are Date, so
    ''' arguments swapped at a call site would land in the wrong columns without an error. TotalTime
    ''' is sent with Size 25, so longer text is cut to 25 characters.
    ''' </summary>
    Public Sub sProjectComplete(pProjectID As Double,
                                pTimeEnd As Date,
                                pDateEnd As Date,
                                pTotalTime As String)

        Dim strSql = ("Update Projects Set TimeEnd = ?, DateEnd = ?, TotalTime = ? " &
                      "Where ProjectID = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            Dim paramTimeEnd As New OleDb.OleDbParameter
            Dim paramDateEnd As OleDb.OleDbParameter
            Dim paramTotalTime As OleDb.OleDbParameter
            Dim paramProjectID As OleDb.OleDbParameter

            paramTimeEnd.OleDbType = OleDb.OleDbType.Date
            paramTimeEnd.Value = pTimeEnd

            paramDateEnd = New OleDb.OleDbParameter
            paramDateEnd.OleDbType = OleDb.OleDbType.Date
            paramDateEnd.Value = pDateEnd

            paramTotalTime = New OleDb.OleDbParameter
            paramTotalTime.OleDbType = OleDb.OleDbType.WChar
            paramTotalTime.Size = 25
            paramTotalTime.Value = pTotalTime

            paramProjectID = New OleDb.OleDbParameter
            paramProjectID.OleDbType = OleDb.OleDbType.Double
            paramProjectID.Value = pProjectID

            cmd.Parameters.Add(paramTimeEnd)
            cmd.Parameters.Add(paramDateEnd)
            cmd.Parameters.Add(paramTotalTime)
            cmd.Parameters.Add(paramProjectID)

            cmd.ExecuteNonQuery()

        End Using

    End Sub


    ''' <summary>
    ''' Returns TimeOnResume, the companion of fnGetProjectStart. That method gives the resume date
    ''' and this one gives its time of day, both as last written, for example by
    ''' sUpdateProjectStartDate. With no matching row the default Date is returned.
    ''' </summary>
    Public Function fnGetProjectTimeStart(pProjectID As Double) As Date

        Dim strSql As String
        Dim _dtmTimeStart As Date

        strSql = "Select TimeOnResume From Projects Where ProjectID = ?"

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim paramProjectID As New OleDb.OleDbParameter
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            paramProjectID.OleDbType = OleDb.OleDbType.Double
            paramProjectID.Value = pProjectID

            cmd.Parameters.Add(paramProjectID)

            Dim mDataReader As OleDb.OleDbDataReader = cmd.ExecuteReader

            While mDataReader.Read
                _dtmTimeStart = mDataReader(0).ToString()
            End While
            mDataReader.Close()
        End Using
        Return _dtmTimeStart
    End Function
#Region "ProjectTaskSubs"

    ''' <summary>
    ''' Counts ProjectTasks rows with this task name under the project named by the three keys. It
    ''' returns 0 when the task is absent and more than 1 for duplicates. The match is on names, not
    ''' on ProjectID, so after a rename, task rows not updated by sEditProjectTaskProjectName no
    ''' longer match the new name.
    ''' </summary>
    Public Function fnProjectTaskExists(pProjectTask As String,
                                        pProject As String,
                                        pCategory As String,
                                        pSubCategory As String) As Integer

        Dim intCount As Integer = 0
        Dim strSql As String

        ' Select * fetches every column, but only the number of rows is used.
        strSql = ("Select * From ProjectTasks " &
                  "Where ProjectTask = ? And Project = ? And Category = ? And SubCategory = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim paramProjectTask As New OleDb.OleDbParameter
            Dim paramProject As OleDb.OleDbParameter
            Dim paramCategory As OleDb.OleDbParameter
            Dim paramSubCategory As OleDb.OleDbParameter
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)
            Dim mDataReader As OleDb.OleDbDataReader

            paramProjectTask.OleDbType = OleDb.OleDbType.WChar
            paramProjectTask.Size = 100
            paramProjectTask.Value = pProjectTask

            paramProject = New OleDb.OleDbParameter
            paramProject.OleDbType = OleDb.OleDbType.WChar
            paramProject.Size = 100
            paramProject.Value = pProject

            paramCategory = New OleDb.OleDbParameter
            paramCategory.OleDbType = OleDb.OleDbType.WChar
            paramCategory.Size = 100
            paramCategory.Value = pCategory

            paramSubCategory = New OleDb.OleDbParameter
            paramSubCategory.OleDbType = OleDb.OleDbType.WChar
            paramSubCategory.Size = 100
            paramSubCategory.Value = pSubCategory

            cmd.Parameters.Add(paramProjectTask)
            cmd.Parameters.Add(paramProject)
            cmd.Parameters.Add(paramCategory)
            cmd.Parameters.Add(paramSubCategory)

            mDataReader = cmd.ExecuteReader

            While mDataReader.Read
                intCount = intCount + 1
            End While
            mDataReader.Close()
        End Using

        Return intCount

    End Function

    ''' <summary>
    ''' Inserts one task row. ProjectID is passed explicitly here and is not taken from
    ''' frmProjectExecution.intProjectID, so the two can differ.
    ''' </summary>
    Public Sub sInsertNewProjectTask(pProjectID As Long,
                                     pProject As String,
                                     pProjectTask As String,
                                     pCategory As String,
                                     pSubCategory As String,
                                     pDays As Integer,
                                     pHours As Integer,
                                     pMinutes As Integer,
                                     pStatus As String,
                                     pPriority As String,
                                     pTaskOrder As Integer)


        ' The eleven markers follow the order of the column list, and the Add calls further down
        ' follow that order exactly.
        Dim strSql = ("Insert Into ProjectTasks " &
                      "(ProjectID, Project, ProjectTask, Category, SubCategory, Days, Hours, Minutes, Status, Priority, TaskOrder) " &
                      "Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim paramProjectID As New OleDb.OleDbParameter
            Dim paramProject As OleDb.OleDbParameter
            Dim paramProjectTask As OleDb.OleDbParameter
            Dim paramCategory As OleDb.OleDbParameter
            Dim paramSubCategory As OleDb.OleDbParameter
            Dim paramDays As OleDb.OleDbParameter
            Dim paramHours As OleDb.OleDbParameter
            Dim paramMinutes As OleDb.OleDbParameter
            Dim paramStatus As OleDb.OleDbParameter
            Dim paramPriority As OleDb.OleDbParameter
            Dim paramTaskOrder As OleDb.OleDbParameter
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            ' The Long ID is bound as a Double, so 42 is sent as 42.0. Whole numbers up to 2 to
            ' the 53rd power convert exactly.
            paramProjectID.OleDbType = OleDb.OleDbType.Double
            paramProjectID.Value = pProjectID

            paramProject = New OleDb.OleDbParameter
            paramProject.OleDbType = OleDb.OleDbType.WChar
            paramProject.Size = 100
            paramProject.Value = pProject

            paramProjectTask = New OleDb.OleDbParameter
            paramProjectTask.OleDbType = OleDb.OleDbType.WChar
            paramProjectTask.Size = 100
            paramProjectTask.Value = pProjectTask

            paramCategory = New OleDb.OleDbParameter
            paramCategory.OleDbType = OleDb.OleDbType.WChar
            paramCategory.Size = 100
            paramCategory.Value = pCategory

            paramSubCategory = New OleDb.OleDbParameter
            paramSubCategory.OleDbType = OleDb.OleDbType.WChar
            paramSubCategory.Size = 100
            paramSubCategory.Value = pSubCategory

            paramDays = New OleDb.OleDbParameter
            paramDays.OleDbType = OleDb.OleDbType.Integer
            paramDays.Value = pDays

            paramHours = New OleDb.OleDbParameter
            paramHours.OleDbType = OleDb.OleDbType.Integer
            paramHours.Value = pHours

            paramMinutes = New OleDb.OleDbParameter
            paramMinutes.OleDbType = OleDb.OleDbType.Integer
            paramMinutes.Value = pMinutes

            ' Status and Priority are each capped at 10 characters by their Size.
            paramStatus = New OleDb.OleDbParameter
            paramStatus.OleDbType = OleDb.OleDbType.WChar
            paramStatus.Size = 10
            paramStatus.Value = pStatus

            paramPriority = New OleDb.OleDbParameter
            paramPriority.OleDbType = OleDb.OleDbType.WChar
            paramPriority.Size = 10
            paramPriority.Value = pPriority

            paramTaskOrder = New OleDb.OleDbParameter
            paramTaskOrder.OleDbType = OleDb.OleDbType.Integer
            paramTaskOrder.Value = pTaskOrder

            cmd.Parameters.Add(paramProjectID)
            cmd.Parameters.Add(paramProject)
            cmd.Parameters.Add(paramProjectTask)
            cmd.Parameters.Add(paramCategory)
            cmd.Parameters.Add(paramSubCategory)
            cmd.Parameters.Add(paramDays)
            cmd.Parameters.Add(paramHours)
            cmd.Parameters.Add(paramMinutes)
            cmd.Parameters.Add(paramStatus)
            cmd.Parameters.Add(paramPriority)
            cmd.Parameters.Add(paramTaskOrder)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Finds the task by ProjectID and its current name, then writes the new name together with the
    ''' Days, Hours, Minutes and Priority values. Passing the same name for both name arguments
    ''' keeps the name and changes only the other fields. Every task of that project carrying the
    ''' current name is updated, so duplicate names change together. The ProjectID comes from the
    ''' argument here, not from frmProjectExecution.intProjectID.
    ''' </summary>
    Public Sub sUpdateProjectTask(pProjectID As Long,
                                  pCurrentProjectTaskName As String,
                                  pEditedProjectTaskName As String,
                                  pDays As Integer,
                                  pHours As Integer,
                                  pMinutes As Integer,
                                  pPriority As String)

        Dim strSql = ("Update ProjectTasks Set ProjectTask = ?, Days = ?, Hours = ?, Minutes = ?, Priority = ? " &
                      "Where ProjectID = ? And ProjectTask = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)
            Dim paramProjectID As New OleDb.OleDbParameter
            Dim paramPriorProjectTask As OleDb.OleDbParameter
            Dim paramNewProjectTask As OleDb.OleDbParameter
            Dim paramDays As OleDb.OleDbParameter
            Dim paramHours As OleDb.OleDbParameter
            Dim paramMinutes As OleDb.OleDbParameter
            Dim paramPriority As OleDb.OleDbParameter


            paramProjectID.OleDbType = OleDb.OleDbType.Double
            paramProjectID.Size = 100
            paramProjectID.Value = pProjectID

            paramPriorProjectTask = New OleDb.OleDbParameter
            paramPriorProjectTask.OleDbType = OleDb.OleDbType.WChar
            paramPriorProjectTask.Size = 100
            paramPriorProjectTask.Value = pCurrentProjectTaskName

            paramNewProjectTask = New OleDb.OleDbParameter
            paramNewProjectTask.OleDbType = OleDb.OleDbType.WChar
            paramNewProjectTask.Size = 100
            paramNewProjectTask.Value = pEditedProjectTaskName

            paramDays = New OleDb.OleDbParameter
            paramDays.OleDbType = OleDb.OleDbType.Integer
            paramDays.Value = pDays

            paramHours = New OleDb.OleDbParameter
            paramHours.OleDbType = OleDb.OleDbType.Integer
            paramHours.Value = pHours

            paramMinutes = New OleDb.OleDbParameter
            paramMinutes.OleDbType = OleDb.OleDbType.Integer
            paramMinutes.Value = pMinutes

            paramPriority = New OleDb.OleDbParameter
            paramPriority.OleDbType = OleDb.OleDbType.WChar
            paramPriority.Size = 10
            paramPriority.Value = pPriority

            ' The new name fills the first SET marker and the current name fills the last WHERE
            ' marker, which is why the two name parameters are added far apart.
            cmd.Parameters.Add(paramNewProjectTask)
            cmd.Parameters.Add(paramDays)
            cmd.Parameters.Add(paramHours)
            cmd.Parameters.Add(paramMinutes)
            cmd.Parameters.Add(paramPriority)
            cmd.Parameters.Add(paramProjectID)
            cmd.Parameters.Add(paramPriorProjectTask)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Sets TaskOrder for the task found by its name and the project's three name keys, not by
    ''' TaskID or ProjectID. Reordering a whole list takes one call per task, each on its own
    ''' connection, so an interrupted sequence can leave some tasks with new positions and others
    ''' with old ones. Nothing here checks that positions are unique.
    ''' </summary>
    Public Sub sUpdateProjectTaskOrder(pProject As String,
                                       pProjectTask As String,
                                       pCategory As String,
                                       pSubCategory As String,
                                       pTaskOrder As Integer)

        Dim strSql = ("Update ProjectTasks Set TaskOrder = ? " &
                      "Where Project = ? And ProjectTask = ? And Category = ? And SubCategory = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim paramTaskOrder As New OleDb.OleDbParameter
            Dim paramProject As OleDb.OleDbParameter
            Dim paramProjectTask As OleDb.OleDbParameter
            Dim paramCategory As OleDb.OleDbParameter
            Dim paramSubCategory As OleDb.OleDbParameter
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            paramTaskOrder.OleDbType = OleDb.OleDbType.Integer
            paramTaskOrder.Value = pTaskOrder

            paramProject = New OleDb.OleDbParameter
            paramProject.OleDbType = OleDb.OleDbType.WChar
            paramProject.Size = 100
            paramProject.Value = pProject

            paramProjectTask = New OleDb.OleDbParameter
            paramProjectTask.OleDbType = OleDb.OleDbType.WChar
            paramProjectTask.Size = 100
            paramProjectTask.Value = pProjectTask

            paramCategory = New OleDb.OleDbParameter
            paramCategory.OleDbType = OleDb.OleDbType.WChar
            paramCategory.Size = 100
            paramCategory.Value = pCategory

            paramSubCategory = New OleDb.OleDbParameter
            paramSubCategory.OleDbType = OleDb.OleDbType.WChar
            paramSubCategory.Size = 100
            paramSubCategory.Value = pSubCategory

            ' TaskOrder is added first because its marker is in the SET clause, ahead of the four
            ' WHERE markers.
            cmd.Parameters.Add(paramTaskOrder)
            cmd.Parameters.Add(paramProject)
            cmd.Parameters.Add(paramProjectTask)
            cmd.Parameters.Add(paramCategory)
            cmd.Parameters.Add(paramSubCategory)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the task with this name under the project's three keys and returns the row count
    ''' from ExecuteNonQuery. The count is 0 when nothing matched, 1 for a single task, and more
    ''' when the same name was stored more than once.
    ''' </summary>
    Public Function fnDeleteProjectTask(pProject As String,
                                        pProjectTask As String,
                                        pCategory As String,
                                        pSubCategory As String) As Integer

        Dim strSql As String
        Dim _intDeleted As Integer = 0

        strSql = ("Delete From ProjectTasks " &
                  "Where Project = ? And ProjectTask = ? And Category = ? And SubCategory = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim paramProject As New OleDb.OleDbParameter
            Dim paramProjectTask As OleDb.OleDbParameter
            Dim paramCategory As OleDb.OleDbParameter
            Dim paramSubCategory As OleDb.OleDbParameter
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            paramProject.OleDbType = OleDb.OleDbType.WChar
            paramProject.Size = 100
            paramProject.Value = pProject

            paramProjectTask = New OleDb.OleDbParameter
            paramProjectTask.OleDbType = OleDb.OleDbType.WChar
            paramProjectTask.Size = 100
            paramProjectTask.Value = pProjectTask

            paramCategory = New OleDb.OleDbParameter
            paramCategory.OleDbType = OleDb.OleDbType.WChar
            paramCategory.Size = 100
            paramCategory.Value = pCategory

            paramSubCategory = New OleDb.OleDbParameter
            paramSubCategory.OleDbType = OleDb.OleDbType.WChar
            paramSubCategory.Size = 100
            paramSubCategory.Value = pSubCategory

            cmd.Parameters.Add(paramProject)
            cmd.Parameters.Add(paramProjectTask)
            cmd.Parameters.Add(paramCategory)
            cmd.Parameters.Add(paramSubCategory)

            _intDeleted = cmd.ExecuteNonQuery()
        End Using

        Return _intDeleted
    End Function

    ''' <summary>
    ''' Deletes every task of the project named by the three keys and returns how many rows were
    ''' removed. A result of 0 is normal for a project with no tasks and is not a failure.
    ''' </summary>
    Public Function fnDeleteAllProjectTasks(pProject As String,
                                            pCategory As String,
                                            pSubCategory As String) As Integer

        Dim strSql As String
        Dim _intDeleted As Integer = 0

        strSql = ("Delete From ProjectTasks " &
                  "Where Project = ? And Category = ? And SubCategory = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim paramProject As New OleDb.OleDbParameter
            Dim paramCategory As OleDb.OleDbParameter
            Dim paramSubCategory As OleDb.OleDbParameter
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            paramProject.OleDbType = OleDb.OleDbType.WChar
            paramProject.Size = 100
            paramProject.Value = pProject

            paramCategory = New OleDb.OleDbParameter
            paramCategory.OleDbType = OleDb.OleDbType.WChar
            paramCategory.Size = 100
            paramCategory.Value = pCategory

            paramSubCategory = New OleDb.OleDbParameter
            paramSubCategory.OleDbType = OleDb.OleDbType.WChar
            paramSubCategory.Size = 100
            paramSubCategory.Value = pSubCategory

            cmd.Parameters.Add(paramProject)
            cmd.Parameters.Add(paramCategory)
            cmd.Parameters.Add(paramSubCategory)

            _intDeleted = cmd.ExecuteNonQuery()
        End Using

        Return _intDeleted
    End Function

    ''' <summary>
    ''' Deletes the Projects row for the three keys and returns the affected-row count. This
    ''' statement touches only Projects. Task rows with the same three keys are removed by
    ''' fnDeleteAllProjectTasks, a separate call on its own connection, so the two deletions do not
    ''' form one unit.
    ''' </summary>
    Public Function fnDeleteProject(pProject As String,
                                pCategory As String,
                                pSubCategory As String) As Integer

        Dim strSql As String
        Dim _intDeleted As Integer = 0

        strSql = ("Delete From Projects " &
                  "Where Project = ? And Category = ? And SubCategory = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim paramProject As New OleDb.OleDbParameter
            Dim paramCategory As OleDb.OleDbParameter
            Dim paramSubCategory As OleDb.OleDbParameter
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            paramProject.OleDbType = OleDb.OleDbType.WChar
            paramProject.Size = 100
            paramProject.Value = pProject

            paramCategory = New OleDb.OleDbParameter
            paramCategory.OleDbType = OleDb.OleDbType.WChar
            paramCategory.Size = 100
            paramCategory.Value = pCategory

            paramSubCategory = New OleDb.OleDbParameter
            paramSubCategory.OleDbType = OleDb.OleDbType.WChar
            paramSubCategory.Size = 100
            paramSubCategory.Value = pSubCategory

            cmd.Parameters.Add(paramProject)
            cmd.Parameters.Add(paramCategory)
            cmd.Parameters.Add(paramSubCategory)

            _intDeleted = cmd.ExecuteNonQuery()
        End Using

        Return _intDeleted
    End Function

    ''' <summary>
    ''' Renames a project in the Projects table only. ProjectTasks rows keep their own copy of the
    ''' name, and lookups such as fnProjectTaskExists and fnDeleteAllProjectTasks match on it.
    ''' sEditProjectTaskProjectName therefore has to be called with the same four arguments to keep
    ''' the tasks attached. Nothing here checks that the new name is free under the same Category
    ''' and SubCategory.
    ''' </summary>
    Public Sub sEditProjectName(pCurrentProjectName As String,
                                pEditedProjectName As String,
                                pCategory As String,
                                pSubCategory As String)

        ' The Category and SubCategory keep a project of the same name elsewhere as it is.
        Dim strSql = ("Update Projects Set Project = ? " &
                      "Where Project = ? And Category = ? And SubCategory = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            ' The Category and SubCategory parameters are created in their Dim here, so only
            ' paramEdited receives a New below.
            Dim paramProject As New OleDb.OleDbParameter
            Dim paramEdited As OleDb.OleDbParameter
            Dim paramCategory As New OleDb.OleDbParameter
            Dim paramSubCategory As New OleDb.OleDbParameter

            paramProject.OleDbType = OleDb.OleDbType.WChar
            paramProject.Size = 100
            paramProject.Value = pCurrentProjectName

            paramEdited = New OleDb.OleDbParameter
            paramEdited.OleDbType = OleDb.OleDbType.WChar
            paramEdited.Size = 100
            paramEdited.Value = pEditedProjectName

            paramCategory.OleDbType = OleDb.OleDbType.WChar
            paramCategory.Size = 100
            paramCategory.Value = pCategory

            paramSubCategory.OleDbType = OleDb.OleDbType.WChar
            paramSubCategory.Size = 100
            paramSubCategory.Value = pSubCategory

            ' The edited name is added first because it fills the SET marker; the current name
            ' follows as the first WHERE value.
            cmd.Parameters.Add(paramEdited)
            cmd.Parameters.Add(paramProject)
            cmd.Parameters.Add(paramCategory)
            cmd.Parameters.Add(paramSubCategory)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Applies the same rename to every ProjectTasks row of the project, matching on the old name
    ''' and the two category keys. The ProjectID stored in those rows is not touched. Running this
    ''' without sEditProjectName, or the reverse, leaves the two tables holding different names for
    ''' one project.
    ''' </summary>
    Public Sub sEditProjectTaskProjectName(pCurrentProjectName As String,
                                pEditedProjectName As String,
                                pCategory As String,
                                pSubCategory As String)

        Dim strSql = ("Update ProjectTasks Set Project = ? " &
                     "Where Project = ? And Category = ? And SubCategory = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            Dim paramProject As New OleDb.OleDbParameter
            Dim paramEdited As OleDb.OleDbParameter
            Dim paramCategory As New OleDb.OleDbParameter
            Dim paramSubCategory As New OleDb.OleDbParameter

            paramProject.OleDbType = OleDb.OleDbType.WChar
            paramProject.Size = 100
            paramProject.Value = pCurrentProjectName

            paramEdited = New OleDb.OleDbParameter
            paramEdited.OleDbType = OleDb.OleDbType.WChar
            paramEdited.Size = 100
            paramEdited.Value = pEditedProjectName

            paramCategory.OleDbType = OleDb.OleDbType.WChar
            paramCategory.Size = 100
            paramCategory.Value = pCategory

            paramSubCategory.OleDbType = OleDb.OleDbType.WChar
            paramSubCategory.Size = 100
            paramSubCategory.Value = pSubCategory

            ' The edited name goes first for the SET marker, followed by the three WHERE keys in
            ' statement order.
            cmd.Parameters.Add(paramEdited)
            cmd.Parameters.Add(paramProject)
            cmd.Parameters.Add(paramCategory)
            cmd.Parameters.Add(paramSubCategory)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Sets the Status of one task, capped at 10 characters by the parameter Size. The task is
    ''' identified by TaskID, bound as a Double, together with the shared project ID set below.
    ''' </summary>
    Public Sub sChangeTaskStatus(pStatus As String,
                                 pTaskID As Double)

        Dim strSql = ("Update ProjectTasks Set Status = ? " &
                       "Where TaskID = ? And ProjectID = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)


            Dim paramStatus As New OleDb.OleDbParameter
            Dim paramTaskID As OleDb.OleDbParameter
            Dim paramProjectID As OleDb.OleDbParameter

            paramStatus.OleDbType = OleDb.OleDbType.WChar
            paramStatus.Size = 10
            paramStatus.Value = pStatus

            paramTaskID = New OleDb.OleDbParameter
            paramTaskID.OleDbType = OleDb.OleDbType.Double
            paramTaskID.Value = pTaskID

            paramProjectID = New OleDb.OleDbParameter
            paramProjectID.OleDbType = OleDb.OleDbType.Double
            ' Task statements are limited to the project of the execution window,
            ' frmProjectExecution.intProjectID. That value must be set to the owning project before
            ' any task call, or the update matches no rows.
            paramProjectID.Value = frmProjectExecution.intProjectID

            ' The order Status, TaskID, ProjectID follows the markers. TaskID must come before
            ' ProjectID because the WHERE clause names them in that order.
            cmd.Parameters.Add(paramStatus)
            cmd.Parameters.Add(paramTaskID)
            cmd.Parameters.Add(paramProjectID)

            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Records a task's first start in DateStart and StartTime and its resume point in DateOnResume
    ''' and TimeOnResume, all in one statement. Unlike sUpdateProjectStartDate, the resume values
    ''' are separate arguments, so they may or may not equal the start. The column here is named
    ''' StartTime, whereas Projects uses TimeStart.
    ''' </summary>
    Public Sub sUpdateTaskStartDate(pTaskID As Double,
                                    pDateStart As Date,
                                    pStartTime As Date,
                                    pDateOnResume As Date,
                                    pTimeOnResume As Date)

        Dim strSql = ("Update ProjectTasks Set DateStart = ?, StartTime = ?, DateOnResume = ?, TimeOnResume = ? " &
                      "Where TaskID = ? And ProjectID = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            Dim paramDateStart As New OleDb.OleDbParameter
            Dim paramTimeStart As OleDb.OleDbParameter
            Dim paramDateOnResume As OleDb.OleDbParameter
            Dim paramTimeOnResume As OleDb.OleDbParameter
            Dim paramTaskID As OleDb.OleDbParameter
            Dim paramProjectID As OleDb.OleDbParameter

            paramDateStart.OleDbType = OleDb.OleDbType.Date
            paramDateStart.Value = pDateStart

            paramTimeStart = New OleDb.OleDbParameter
            paramTimeStart.OleDbType = OleDb.OleDbType.Date
            paramTimeStart.Value = pStartTime

            paramDateOnResume = New OleDb.OleDbParameter
            paramDateOnResume.OleDbType = OleDb.OleDbType.Date
            paramDateOnResume.Value = pDateOnResume

            paramTimeOnResume = New OleDb.OleDbParameter
            paramTimeOnResume.OleDbType = OleDb.OleDbType.Date
            paramTimeOnResume.Value = pTimeOnResume

            paramTaskID = New OleDb.OleDbParameter
            paramTaskID.OleDbType = OleDb.OleDbType.Double
            paramTaskID.Value = pTaskID

            paramProjectID = New OleDb.OleDbParameter
            paramProjectID.OleDbType = OleDb.OleDbType.Double
            ' This is the same shared project ID as in sChangeTaskStatus, and the task timing
            ' statements that follow are scoped by it too.
            paramProjectID.Value = frmProjectExecution.intProjectID

            cmd.Parameters.Add(paramDateStart)
            cmd.Parameters.Add(paramTimeStart)
            cmd.Parameters.Add(paramDateOnResume)
            cmd.Parameters.Add(paramTimeOnResume)
            cmd.Parameters.Add(paramTaskID)
            cmd.Parameters.Add(paramProjectID)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Adds the elapsed seconds, minutes, hours and days to the task's running totals instead of
    ''' replacing them. The signature lists units from seconds up to days, the same order as the SET
    ''' clause. No carry between units happens: 40 seconds added to 45 stored gives 85.
    ''' </summary>
    Public Sub sProjectTaskStopping(pTaskID As Double,
                                    pSeconds As Integer,
                                    pMinutes As Integer,
                                    pHours As Integer,
                                    pDays As Integer)

        Dim strSql = ("Update ProjectTasks Set TotalTimeSeconds = TotalTimeSeconds + ?, TotalTimeMinutes = TotalTimeMinutes + ?, TotalTimeHours = TotalTimeHours + ?, TotalTimeDays = TotalTimeDays + ? " &
                      "Where TaskID = ? And ProjectID = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            Dim paramSeconds As New OleDb.OleDbParameter
            Dim paramMinutes As OleDb.OleDbParameter
            Dim paramHours As OleDb.OleDbParameter
            Dim paramDays As OleDb.OleDbParameter
            Dim paramTaskID As OleDb.OleDbParameter
            Dim paramProjectID As OleDb.OleDbParameter

            paramSeconds.OleDbType = OleDb.OleDbType.Integer
            paramSeconds.Value = pSeconds

            paramMinutes = New OleDb.OleDbParameter
            paramMinutes.OleDbType = OleDb.OleDbType.Integer
            paramMinutes.Value = pMinutes

            paramHours = New OleDb.OleDbParameter
            paramHours.OleDbType = OleDb.OleDbType.Integer
            paramHours.Value = pHours

            paramDays = New OleDb.OleDbParameter
            paramDays.OleDbType = OleDb.OleDbType.Integer
            paramDays.Value = pDays

            paramTaskID = New OleDb.OleDbParameter
            paramTaskID.OleDbType = OleDb.OleDbType.Double
            paramTaskID.Value = pTaskID

            paramProjectID = New OleDb.OleDbParameter
            paramProjectID.OleDbType = OleDb.OleDbType.Double
            paramProjectID.Value = frmProjectExecution.intProjectID

            ' Four amounts fill the SET markers, then TaskID and ProjectID fill the WHERE markers.
            cmd.Parameters.Add(paramSeconds)
            cmd.Parameters.Add(paramMinutes)
            cmd.Parameters.Add(paramHours)
            cmd.Parameters.Add(paramDays)
            cmd.Parameters.Add(paramTaskID)
            cmd.Parameters.Add(paramProjectID)

            cmd.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Moves only the task's resume point, writing the two arguments into DateOnResume and
    ''' TimeOnResume. DateStart and StartTime keep the first start, so nothing is written to the
    ''' start columns. fnGetTaskStart and fnGetTaskStartTime read these resume columns, so later
    ''' readings measure from the moment given here.
    ''' </summary>
    Public Sub sProjectTaskWasStopped(pTaskID As Double,
                                      pDateStart As Date,
                                      pStartTime As Date)

        Dim strSql = ("Update ProjectTasks Set DateOnResume = ?, TimeOnResume = ? " &
                      "Where TaskID = ? And ProjectID = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()

            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            Dim paramDateOnResume As New OleDb.OleDbParameter
            Dim paramTimeOnResume As OleDb.OleDbParameter
            Dim paramTaskID As OleDb.OleDbParameter
            Dim paramProjectID As OleDb.OleDbParameter

            paramDateOnResume.OleDbType = OleDb.OleDbType.Date
            paramDateOnResume.Value = pDateStart

            paramTimeOnResume = New OleDb.OleDbParameter
            paramTimeOnResume.OleDbType = OleDb.OleDbType.Date
            paramTimeOnResume.Value = pStartTime

            paramTaskID = New OleDb.OleDbParameter
            paramTaskID.OleDbType = OleDb.OleDbType.Double
            paramTaskID.Value = pTaskID

            paramProjectID = New OleDb.OleDbParameter
            paramProjectID.OleDbType = OleDb.OleDbType.Double
            paramProjectID.Value = frmProjectExecution.intProjectID

            cmd.Parameters.Add(paramDateOnResume)
            cmd.Parameters.Add(paramTimeOnResume)
            cmd.Parameters.Add(paramTaskID)
            cmd.Parameters.Add(paramProjectID)

            cmd.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Returns the task's DateOnResume within the project held by frmProjectExecution.intProjectID.
    ''' If the TaskID belongs to another project, or no row matches, the default Date comes back:
    ''' midnight on 1 January 0001.
    ''' </summary>
    Public Function fnGetTaskStart(pTaskID As Double) As Date
        Dim strSql As String
        Dim _dtmDateStart As Date

        strSql = "Select DateOnResume From ProjectTasks Where TaskID = ? And ProjectID = ?"

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            Dim paramTaskID As New OleDb.OleDbParameter
            paramTaskID.OleDbType = OleDb.OleDbType.Double
            paramTaskID.Value = pTaskID

            Dim paramProjectID As New OleDb.OleDbParameter
            paramProjectID.OleDbType = OleDb.OleDbType.Double
            paramProjectID.Value = frmProjectExecution.intProjectID

            cmd.Parameters.Add(paramTaskID)
            cmd.Parameters.Add(paramProjectID)

            Dim mDataReader As OleDb.OleDbDataReader = cmd.ExecuteReader

            While mDataReader.Read
                ' The value makes a round trip through text and back to Date, as in
                ' fnGetProjectStart, using the current culture both ways.
                _dtmDateStart = mDataReader(0).ToString()
            End While
            mDataReader.Close()

        End Using

        Return _dtmDateStart

    End Function

    ''' <summary>
    ''' Returns only the time of day of the task's TimeOnResume; the date part read from the column
    ''' is not kept.
    ''' </summary>
    Public Function fnGetTaskStartTime(pTaskID As Double) As Date

        Dim strSql As String
        Dim _dtmTimeStart As Date

        strSql = "Select TimeOnResume From ProjectTasks Where TaskID = ? And ProjectID = ?"

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            Dim paramTaskID As New OleDb.OleDbParameter
            paramTaskID.OleDbType = OleDb.OleDbType.Double
            paramTaskID.Value = pTaskID

            Dim paramProjectID As New OleDb.OleDbParameter
            paramProjectID.OleDbType = OleDb.OleDbType.Double
            paramProjectID.Value = frmProjectExecution.intProjectID

            cmd.Parameters.Add(paramTaskID)
            cmd.Parameters.Add(paramProjectID)

            Dim mDataReader As OleDb.OleDbDataReader = cmd.ExecuteReader

            While mDataReader.Read
                _dtmTimeStart = mDataReader(0).ToString()
            End While
            mDataReader.Close()
        End Using
        ' The value is formatted with ToLongTimeString, and that text is converted back to Date
        ' for the return type, which keeps only the time. For example, a stored 3 March 14:05:09
        ' returns as 14:05:09 on 1 January 0001. With no matching row the result is midnight.
        Return _dtmTimeStart.ToLongTimeString
    End Function

    ''' <summary>
    ''' Reads PauseStart, which sTaskPausing writes, for one task of the current project. With no
    ''' matching row the default Date is returned.
    ''' </summary>
    Public Function fnGetTaskPauseStart(pTaskID As Double) As Date

        Dim strSql As String
        Dim _dtmPauseStart As Date

        strSql = "Select PauseStart From ProjectTasks Where TaskID = ? And ProjectID = ?"

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            Dim paramTaskID As New OleDb.OleDbParameter
            paramTaskID.OleDbType = OleDb.OleDbType.Double
            paramTaskID.Value = pTaskID

            Dim paramProjectID As New OleDb.OleDbParameter
            paramProjectID.OleDbType = OleDb.OleDbType.Double
            paramProjectID.Value = frmProjectExecution.intProjectID

            cmd.Parameters.Add(paramTaskID)
            cmd.Parameters.Add(paramProjectID)

            Dim mDataReader As OleDb.OleDbDataReader = cmd.ExecuteReader

            While mDataReader.Read
                _dtmPauseStart = mDataReader(0).ToString()
            End While
            mDataReader.Close()
        End Using
        ' The date and the time of day are both returned, so a pause can be measured across days.
        Return _dtmPauseStart
    End Function

    ''' <summary>
    ''' Sets the task's new Status and adds the given pause duration, split into seconds, minutes
    ''' and hours, to its pause counters. The counters accumulate across pauses without carrying
    ''' between units. Unlike the other task methods, the WHERE clause lists ProjectID before
    ''' TaskID, and the Add calls below follow that order.
    ''' </summary>
    Public Sub sTaskResuming(pStatus As String,
                             pSeconds As Integer,
                             pMinutes As Integer,
                             pHours As Integer,
                             pTaskID As Double)

        Dim strSql = ("Update ProjectTasks Set Status = ?, PauseSeconds = PauseSeconds + ?, PauseMinutes = PauseMinutes + ?, PauseHours = PauseHours + ? " &
                      "Where ProjectID = ? And TaskID = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            Dim paramStatus As New OleDb.OleDbParameter
            Dim paramSeconds As OleDb.OleDbParameter
            Dim paramMinutes As OleDb.OleDbParameter
            Dim paramHours As OleDb.OleDbParameter
            Dim paramProjectID As OleDb.OleDbParameter
            Dim paramTaskID As OleDb.OleDbParameter

            paramStatus.OleDbType = OleDb.OleDbType.WChar
            paramStatus.Size = 10
            paramStatus.Value = pStatus

            paramSeconds = New OleDb.OleDbParameter
            paramSeconds.OleDbType = OleDb.OleDbType.Integer
            paramSeconds.Value = pSeconds

            paramMinutes = New OleDb.OleDbParameter
            paramMinutes.OleDbType = OleDb.OleDbType.Integer
            paramMinutes.Value = pMinutes

            paramHours = New OleDb.OleDbParameter
            paramHours.OleDbType = OleDb.OleDbType.Integer
            paramHours.Value = pHours

            paramProjectID = New OleDb.OleDbParameter
            paramProjectID.OleDbType = OleDb.OleDbType.Double
            paramProjectID.Value = frmProjectExecution.intProjectID

            paramTaskID = New OleDb.OleDbParameter
            paramTaskID.OleDbType = OleDb.OleDbType.Double
            paramTaskID.Value = pTaskID

            cmd.Parameters.Add(paramStatus)
            cmd.Parameters.Add(paramSeconds)
            cmd.Parameters.Add(paramMinutes)
            cmd.Parameters.Add(paramHours)
            ' ProjectID is added before TaskID here, matching this statement's WHERE order.
            ' Copying the TaskID-first order from the neighbouring methods would bind each ID to
            ' the wrong column.
            cmd.Parameters.Add(paramProjectID)
            cmd.Parameters.Add(paramTaskID)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Stores the new Status and the moment the pause began; fnGetTaskPauseStart reads that moment
    ''' back. A second call before resuming overwrites PauseStart with the later moment.
    ''' </summary>
    Public Sub sTaskPausing(pStatus As String,
                            pPauseStart As Date,
                            pTaskID As Double)

        Dim strSql = ("Update ProjectTasks Set Status = ?, PauseStart = ? " &
                      "Where TaskID = ? And ProjectID = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            Dim paramStatus As New OleDb.OleDbParameter
            Dim paramPauseStart As OleDb.OleDbParameter
            Dim paramTaskID As OleDb.OleDbParameter
            Dim paramProjectID As OleDb.OleDbParameter

            paramStatus.OleDbType = OleDb.OleDbType.WChar
            paramStatus.Size = 10
            paramStatus.Value = pStatus

            paramPauseStart = New OleDb.OleDbParameter
            paramPauseStart.OleDbType = OleDb.OleDbType.Date
            paramPauseStart.Value = pPauseStart

            paramTaskID = New OleDb.OleDbParameter
            paramTaskID.OleDbType = OleDb.OleDbType.Double
            paramTaskID.Value = pTaskID

            paramProjectID = New OleDb.OleDbParameter
            paramProjectID.OleDbType = OleDb.OleDbType.Double
            paramProjectID.Value = frmProjectExecution.intProjectID

            cmd.Parameters.Add(paramStatus)
            cmd.Parameters.Add(paramPauseStart)
            cmd.Parameters.Add(paramTaskID)
            cmd.Parameters.Add(paramProjectID)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Writes the end date and three duration texts, PauseTime, TotalTime and RunTime, each capped
    ''' at 75 characters. The numeric counters that sProjectTaskStopping and sTaskResuming add to
    ''' are left as they are.
    ''' </summary>
    Public Sub sProjectTaskComplete(pTaskID As Double,
                                    pDateEnd As Date,
                                    pPauseTime As String,
                                    pTotalTime As String,
                                    pRunTime As String)

        Dim strSql = ("Update ProjectTasks Set DateEnd = ?, PauseTime = ?, TotalTime = ?, RunTime = ? " &
                      "Where TaskID = ? And ProjectID = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            Dim paramDateEnd As New OleDb.OleDbParameter
            Dim paramPauseTime As OleDb.OleDbParameter
            Dim paramTotalTime As OleDb.OleDbParameter
            Dim paramRunTime As OleDb.OleDbParameter
            Dim paramTaskID As OleDb.OleDbParameter
            Dim paramProjectID As OleDb.OleDbParameter

            paramDateEnd.OleDbType = OleDb.OleDbType.Date
            paramDateEnd.Value = pDateEnd

            paramPauseTime = New OleDb.OleDbParameter
            paramPauseTime.OleDbType = OleDb.OleDbType.WChar
            paramPauseTime.Size = 75
            paramPauseTime.Value = pPauseTime

            paramTotalTime = New OleDb.OleDbParameter
            paramTotalTime.OleDbType = OleDb.OleDbType.WChar
            paramTotalTime.Size = 75
            paramTotalTime.Value = pTotalTime

            paramRunTime = New OleDb.OleDbParameter
            paramRunTime.OleDbType = OleDb.OleDbType.WChar
            paramRunTime.Size = 75
            paramRunTime.Value = pRunTime

            paramTaskID = New OleDb.OleDbParameter
            paramTaskID.OleDbType = OleDb.OleDbType.Double
            paramTaskID.Value = pTaskID

            paramProjectID = New OleDb.OleDbParameter
            paramProjectID.OleDbType = OleDb.OleDbType.Double
            paramProjectID.Value = frmProjectExecution.intProjectID

            cmd.Parameters.Add(paramDateEnd)
            cmd.Parameters.Add(paramPauseTime)
            cmd.Parameters.Add(paramTotalTime)
            cmd.Parameters.Add(paramRunTime)
            cmd.Parameters.Add(paramTaskID)
            cmd.Parameters.Add(paramProjectID)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Overwrites only the TotalTime text of one task in the current project, capped at 75
    ''' characters. The task ID arrives as a String and is handed to a Double-typed parameter, so it
    ''' should hold a number such as "17".
    ''' </summary>
    Public Sub sRecordTaskTotalTime(pTaskID As String,
                                    pTotalTime As String)

        Dim strSql = ("Update ProjectTasks Set TotalTime = ? " &
                      "Where TaskID = ? And ProjectID = ?")

        Using conn = New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            conn.Open()
            Dim cmd As New OleDb.OleDbCommand(strSql, conn)

            Dim paramTotalTime As New OleDb.OleDbParameter
            Dim paramTaskID As OleDb.OleDbParameter
            Dim paramProjectID As OleDb.OleDbParameter

            paramTotalTime.OleDbType = OleDb.OleDbType.WChar
            paramTotalTime.Size = 75
            paramTotalTime.Value = pTotalTime

            paramTaskID = New OleDb.OleDbParameter
            paramTaskID.OleDbType = OleDb.OleDbType.Double
            paramTaskID.Value = pTaskID

            paramProjectID = New OleDb.OleDbParameter
            paramProjectID.OleDbType = OleDb.OleDbType.Double
            paramProjectID.Value = frmProjectExecution.intProjectID

            cmd.Parameters.Add(paramTotalTime)
            cmd.Parameters.Add(paramTaskID)
            cmd.Parameters.Add(paramProjectID)

            cmd.ExecuteNonQuery()
        End Using
    End Sub

#End Region

End Class
