''' <summary>
''' Each method opens its own connection from My.Settings.MaelstromConnectionString, runs one
''' statement and closes the connection again. No state is kept between calls, and no transaction
''' spans two calls, so a name insert followed by a definition insert can leave one row without the
''' other if the second call fails.
''' </summary>
Public Class cTasks


    ''' <summary>
    ''' Returns how many TaskNames rows match all three values. It returns 0 when none match, and 2
    ''' if the table holds two identical rows, so a caller should test for greater than 0 rather
    ''' than equal to 1.
    ''' </summary>
    Public Function fnTaskNameExists(ByVal pTaskName As String, ByVal pCategory As String, ByVal pSubCategory As String) As Integer

        Dim _Count As Integer = 0

        Dim sql As String 'sql variable
        sql = "Select TaskName From TaskNames Where TaskName = ? And Category = ? And SubCategory = ?"

        'define the connection
        Using MyMaelstromConnection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            ' Using disposes the connection at End Using, even when Open or the query throws. The
            ' exception still reaches the caller.
            MyMaelstromConnection.Open()

            'define the command with the sql and connection
            Dim rtcommand As New OleDb.OleDbCommand(sql, MyMaelstromConnection)

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamTaskName As New OleDb.OleDbParameter
            ParamTaskName.OleDbType = OleDb.OleDbType.WChar
            ParamTaskName.Size = 100
            ParamTaskName.Value = pTaskName

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamCat As New OleDb.OleDbParameter
            ParamCat.OleDbType = OleDb.OleDbType.WChar
            ParamCat.Size = 100
            ParamCat.Value = pCategory

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamSubCat As New OleDb.OleDbParameter
            ParamSubCat.OleDbType = OleDb.OleDbType.WChar
            ParamSubCat.Size = 100
            ParamSubCat.Value = pSubCategory

            ' The add order must follow the Where clause: TaskName, then Category, then
            ' SubCategory.
            rtcommand.Parameters.Add(ParamTaskName)
            rtcommand.Parameters.Add(ParamCat)
            rtcommand.Parameters.Add(ParamSubCat)

            Dim reader As OleDb.OleDbDataReader 'create reader variable
            reader = rtcommand.ExecuteReader 'get results from query

            ' Every row read adds one to the count. Three matching rows give 3, and an empty
            ' result leaves 0.
            Do While reader.Read()
                _Count += 1
            Loop
            ' The reader is closed before End Using disposes the connection it reads from.
            reader.Close()
        End Using

        Return _Count

    End Function

    ''' <summary>
    ''' Inserts one TaskNames row. Nothing here checks for an existing row with the same three
    ''' values, so fnTaskNameExists has to be asked first to avoid duplicates.
    ''' </summary>
    Public Sub sInsertNewTaskName(ByVal pTaskName As String, ByVal pCategory As String, ByVal pSubCategory As String)

        'sql variable
        Dim sql As String
        sql = "Insert Into TaskNames (TaskName, Category, SubCategory) Values (?, ?, ?)"

        'define the connection
        Using MyMaelstromConnection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            MyMaelstromConnection.Open()

            'define the command with the sql and connection
            Dim rtcommand As New OleDb.OleDbCommand(sql, MyMaelstromConnection)

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamTaskName As New OleDb.OleDbParameter
            ParamTaskName.OleDbType = OleDb.OleDbType.WChar
            ParamTaskName.Size = 100
            ParamTaskName.Value = pTaskName

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamCat As New OleDb.OleDbParameter
            ParamCat.OleDbType = OleDb.OleDbType.WChar
            ParamCat.Size = 100
            ParamCat.Value = pCategory

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamSubCat As New OleDb.OleDbParameter
            ParamSubCat.OleDbType = OleDb.OleDbType.WChar
            ParamSubCat.Size = 100
            ParamSubCat.Value = pSubCategory

            ' The add order must follow the Values list: TaskName, Category, SubCategory.
            rtcommand.Parameters.Add(ParamTaskName)
            rtcommand.Parameters.Add(ParamCat)
            rtcommand.Parameters.Add(ParamSubCat)
            rtcommand.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Returns how many TaskDefinition rows match Task, Category and SubCategory. It returns 0 for
    ''' none and can be above 1 if duplicates were inserted.
    ''' </summary>
    Public Function fnTaskDefinitionExists(ByVal pTask As String, ByVal pCategory As String, ByVal pSubCategory As String) As Integer

        Dim _Count As Integer = 0

        Dim sql As String 'sql variable
        sql = "Select Task From TaskDefinition Where Task = ? And Category = ? And SubCategory = ?"

        'define the connection
        Using MyMaelstromConnection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            MyMaelstromConnection.Open()

            'define the command with the sql and connection
            Dim rtcommand As New OleDb.OleDbCommand(sql, MyMaelstromConnection)

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamTask As New OleDb.OleDbParameter
            ParamTask.OleDbType = OleDb.OleDbType.WChar
            ParamTask.Size = 100
            ParamTask.Value = pTask

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamCat As New OleDb.OleDbParameter
            ParamCat.OleDbType = OleDb.OleDbType.WChar
            ParamCat.Size = 100
            ParamCat.Value = pCategory

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamSubCat As New OleDb.OleDbParameter
            ParamSubCat.OleDbType = OleDb.OleDbType.WChar
            ParamSubCat.Size = 100
            ParamSubCat.Value = pSubCategory

            ' The add order follows the Where clause: Task, Category, SubCategory.
            rtcommand.Parameters.Add(ParamTask)
            rtcommand.Parameters.Add(ParamCat)
            rtcommand.Parameters.Add(ParamSubCat)

            Dim reader As OleDb.OleDbDataReader 'create reader variable
            reader = rtcommand.ExecuteReader 'get results from query

            Do While reader.Read()
                _Count += 1
            Loop
            reader.Close()
        End Using

        Return _Count

    End Function

    ''' <summary>
    ''' Inserts one TaskDefinition row. Nothing here checks for an existing row with the same Task,
    ''' Category and SubCategory, so calling it twice stores two rows; fnTaskDefinitionExists gives
    ''' that answer beforehand.
    ''' </summary>
    Public Sub sInsertNewTaskDefinition(ByVal pTask As String, ByVal pCategory As String, ByVal pSubCategory As String, ByVal pDays As Integer, ByVal pHours As Integer, ByVal pMinutes As Integer, _
                                        ByVal pFrequency As String, ByVal pFrequencyDate As Date, ByVal pFrequencyMonthDay As Integer, ByVal pFrequencyDay As String, ByVal pPriority As String)


        'sql variable
        Dim sql As String
        ' The eleven ? placeholders follow the column list order, so the Parameters.Add calls
        ' below must keep exactly this order.
        sql = "Insert Into TaskDefinition (Task, Category, SubCategory, Days, Hours, Minutes, Frequency, FrequencyDate, FrequencyMonthDay, FrequencyDay, Priority) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

        'define the connection
        Using MyMaelstromConnection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            MyMaelstromConnection.Open()

            'define the command with the sql and connection
            Dim rtcommand As New OleDb.OleDbCommand(sql, MyMaelstromConnection)

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamTask As New OleDb.OleDbParameter
            ParamTask.OleDbType = OleDb.OleDbType.WChar
            ParamTask.Size = 100
            ParamTask.Value = pTask

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamCat As New OleDb.OleDbParameter
            ParamCat.OleDbType = OleDb.OleDbType.WChar
            ParamCat.Size = 100
            ParamCat.Value = pCategory

            Dim ParamSubCat As New OleDb.OleDbParameter
            ParamSubCat.OleDbType = OleDb.OleDbType.WChar
            ParamSubCat.Size = 100
            ParamSubCat.Value = pSubCategory

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamDays As New OleDb.OleDbParameter
            ParamDays.OleDbType = OleDb.OleDbType.Integer
            ParamDays.Value = pDays

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamHours As New OleDb.OleDbParameter
            ParamHours.OleDbType = OleDb.OleDbType.Integer
            ParamHours.Value = pHours


            'create the parameter and add it to the Parameters collection of the command
            Dim ParamMinutes As New OleDb.OleDbParameter
            ParamMinutes.OleDbType = OleDb.OleDbType.Integer
            ParamMinutes.Value = pMinutes

            Dim ParamFrequency As New OleDb.OleDbParameter
            ParamFrequency.OleDbType = OleDb.OleDbType.WChar
            ParamFrequency.Size = 30
            ParamFrequency.Value = pFrequency

            Dim ParamFrequencyDate As New OleDb.OleDbParameter
            ParamFrequencyDate.OleDbType = OleDb.OleDbType.Date
            ParamFrequencyDate.Value = pFrequencyDate

            Dim ParamFrequencyMonthDay As New OleDb.OleDbParameter
            ParamFrequencyMonthDay.OleDbType = OleDb.OleDbType.Integer
            ParamFrequencyMonthDay.Value = pFrequencyMonthDay

            Dim ParamFrequencyDay As New OleDb.OleDbParameter
            ParamFrequencyDay.OleDbType = OleDb.OleDbType.Char
            ParamFrequencyDay.Size = 10
            ParamFrequencyDay.Value = pFrequencyDay

            Dim ParamPriority As New OleDb.OleDbParameter
            ParamPriority.OleDbType = OleDb.OleDbType.Char
            ParamPriority.Size = 10
            ParamPriority.Value = pPriority


            ' The add order matches the column list of the Insert: Task through Minutes, then the
            ' four frequency columns, then Priority.
            rtcommand.Parameters.Add(ParamTask)
            rtcommand.Parameters.Add(ParamCat)
            rtcommand.Parameters.Add(ParamSubCat)
            rtcommand.Parameters.Add(ParamDays)
            rtcommand.Parameters.Add(ParamHours)
            rtcommand.Parameters.Add(ParamMinutes)
            rtcommand.Parameters.Add(ParamFrequency)
            rtcommand.Parameters.Add(ParamFrequencyDate)
            rtcommand.Parameters.Add(ParamFrequencyMonthDay)
            rtcommand.Parameters.Add(ParamFrequencyDay)
            rtcommand.Parameters.Add(ParamPriority)
            rtcommand.ExecuteNonQuery()
        End Using

    End Sub


    ''' <summary>
    ''' Overwrites the schedule of an existing TaskDefinition row identified by Task, Category and
    ''' SubCategory. All eight values are written, so any field the caller does not want to change
    ''' must be passed with its current value.
    ''' </summary>
    Public Sub sUpdateTaskDefinition(ByVal pTask As String, ByVal pCategory As String, ByVal pSubCategory As String, ByVal pDays As Integer, ByVal pHours As Integer, ByVal pMinutes As Integer, _
                                        ByVal pFrequency As String, ByVal pFrequencyDate As Date, ByVal pFrequencyMonthDay As Integer, ByVal pFrequencyDay As String, ByVal pPriority As String)

        'sql variable
        Dim sql As String
        ' Only the schedule, frequency and priority columns are set. Task, Category and
        ' SubCategory are the key in the Where clause and cannot be changed here. If no row
        ' matches, nothing is written and no error is raised.
        sql = "Update TaskDefinition Set Days = ?, Hours = ?, Minutes = ?, Frequency = ?, FrequencyDate = ?, FrequencyMonthDay = ?, FrequencyDay = ?, Priority = ? " &
              "Where Task = ? And Category = ? And SubCategory = ?"

        'define the connection
        Using MyMaelstromConnection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            MyMaelstromConnection.Open()

            Dim rtcommand As New OleDb.OleDbCommand(sql, MyMaelstromConnection)

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamDays As New OleDb.OleDbParameter
            ParamDays.OleDbType = OleDb.OleDbType.Integer
            ParamDays.Value = pDays

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamHours As New OleDb.OleDbParameter
            ParamHours.OleDbType = OleDb.OleDbType.Integer
            ParamHours.Value = pHours


            'create the parameter and add it to the Parameters collection of the command
            Dim ParamMinutes As New OleDb.OleDbParameter
            ParamMinutes.OleDbType = OleDb.OleDbType.Integer
            ParamMinutes.Value = pMinutes

            Dim ParamFrequency As New OleDb.OleDbParameter
            ParamFrequency.OleDbType = OleDb.OleDbType.WChar
            ParamFrequency.Size = 30
            ParamFrequency.Value = pFrequency

            Dim ParamFrequencyDate As New OleDb.OleDbParameter
            ParamFrequencyDate.OleDbType = OleDb.OleDbType.Date
            ParamFrequencyDate.Value = pFrequencyDate

            Dim ParamFrequencyMonthDay As New OleDb.OleDbParameter
            ParamFrequencyMonthDay.OleDbType = OleDb.OleDbType.Integer
            ParamFrequencyMonthDay.Value = pFrequencyMonthDay

            Dim ParamFrequencyDay As New OleDb.OleDbParameter
            ParamFrequencyDay.OleDbType = OleDb.OleDbType.Char
            ParamFrequencyDay.Size = 10
            ParamFrequencyDay.Value = pFrequencyDay

            Dim ParamPriority As New OleDb.OleDbParameter
            ParamPriority.OleDbType = OleDb.OleDbType.Char
            ParamPriority.Size = 10
            ParamPriority.Value = pPriority

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamTask As New OleDb.OleDbParameter
            ParamTask.OleDbType = OleDb.OleDbType.WChar
            ParamTask.Size = 100
            ParamTask.Value = pTask

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamCat As New OleDb.OleDbParameter
            ParamCat.OleDbType = OleDb.OleDbType.WChar
            ParamCat.Size = 100
            ParamCat.Value = pCategory

            Dim ParamSubCat As New OleDb.OleDbParameter
            ParamSubCat.OleDbType = OleDb.OleDbType.WChar
            ParamSubCat.Size = 100
            ParamSubCat.Value = pSubCategory

            ' OLE DB binds each ? by position and ignores parameter names. These are therefore
            ' added in placeholder order: the eight Set values first, then the three Where keys.
            ' The order in which the parameters were created above does not matter, but this order
            ' does.
            rtcommand.Parameters.Add(ParamDays)
            rtcommand.Parameters.Add(ParamHours)
            rtcommand.Parameters.Add(ParamMinutes)
            rtcommand.Parameters.Add(ParamFrequency)
            rtcommand.Parameters.Add(ParamFrequencyDate)
            rtcommand.Parameters.Add(ParamFrequencyMonthDay)
            rtcommand.Parameters.Add(ParamFrequencyDay)
            rtcommand.Parameters.Add(ParamPriority)
            rtcommand.Parameters.Add(ParamTask)
            rtcommand.Parameters.Add(ParamCat)
            rtcommand.Parameters.Add(ParamSubCat)
            rtcommand.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Moves FrequencyDate for one task, but only if that task is stored with the given Frequency.
    ''' </summary>
    Public Sub sUpdateBiAnnualTaskDate(ByVal pTask As String, ByVal pCategory As String, ByVal pSubCategory As String, ByVal pFrequency As String, ByVal pFrequencyDate As Date)

        'sql variable
        Dim sql As String
        ' The extra Frequency condition means the date only moves when the stored Frequency equals
        ' pFrequency. A row with a different frequency, or no matching row at all, is left
        ' unchanged and no error is raised.
        sql = "Update TaskDefinition Set FrequencyDate = ?  Where Task = ? And Category = ? And SubCategory = ? And Frequency = ?"

        'define the connection
        Using MyMaelstromConnection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            MyMaelstromConnection.Open()

            Dim rtcommand As New OleDb.OleDbCommand(sql, MyMaelstromConnection)

            Dim ParamFrequency As New OleDb.OleDbParameter
            ParamFrequency.OleDbType = OleDb.OleDbType.WChar
            ParamFrequency.Size = 30
            ParamFrequency.Value = pFrequency

            Dim ParamFrequencyDate As New OleDb.OleDbParameter
            ParamFrequencyDate.OleDbType = OleDb.OleDbType.Date
            ParamFrequencyDate.Value = pFrequencyDate

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamTask As New OleDb.OleDbParameter
            ParamTask.OleDbType = OleDb.OleDbType.WChar
            ParamTask.Size = 100
            ParamTask.Value = pTask

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamCat As New OleDb.OleDbParameter
            ParamCat.OleDbType = OleDb.OleDbType.WChar
            ParamCat.Size = 100
            ParamCat.Value = pCategory

            Dim ParamSubCat As New OleDb.OleDbParameter
            ParamSubCat.OleDbType = OleDb.OleDbType.WChar
            ParamSubCat.Size = 100
            ParamSubCat.Value = pSubCategory

            ' Frequency is created first but added last because its ? is the last one in the Where
            ' clause. Adding it earlier would bind the date to Task and shift every key by one
            ' slot.
            rtcommand.Parameters.Add(ParamFrequencyDate)
            rtcommand.Parameters.Add(ParamTask)
            rtcommand.Parameters.Add(ParamCat)
            rtcommand.Parameters.Add(ParamSubCat)
            rtcommand.Parameters.Add(ParamFrequency)
            rtcommand.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Moves FrequencyDate for one task, but only if that task is stored with the given Frequency.
    ''' </summary>
    Public Sub sUpdateAnnualTaskDate(ByVal pTask As String, ByVal pCategory As String, ByVal pSubCategory As String, ByVal pFrequency As String, ByVal pFrequencyDate As Date)

        'sql variable
        Dim sql As String
        ' This is the same statement as the bi-annual update. Only the pFrequency value passed in
        ' decides which kind of task is moved, and a mismatch updates nothing without any error.
        sql = "Update TaskDefinition Set FrequencyDate = ?  Where Task = ? And Category = ? And SubCategory = ? And Frequency = ?"

        'define the connection
        Using MyMaelstromConnection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            MyMaelstromConnection.Open()

            Dim rtcommand As New OleDb.OleDbCommand(sql, MyMaelstromConnection)

            Dim ParamFrequency As New OleDb.OleDbParameter
            ParamFrequency.OleDbType = OleDb.OleDbType.WChar
            ParamFrequency.Size = 30
            ParamFrequency.Value = pFrequency

            Dim ParamFrequencyDate As New OleDb.OleDbParameter
            ParamFrequencyDate.OleDbType = OleDb.OleDbType.Date
            ParamFrequencyDate.Value = pFrequencyDate

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamTask As New OleDb.OleDbParameter
            ParamTask.OleDbType = OleDb.OleDbType.WChar
            ParamTask.Size = 100
            ParamTask.Value = pTask

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamCat As New OleDb.OleDbParameter
            ParamCat.OleDbType = OleDb.OleDbType.WChar
            ParamCat.Size = 100
            ParamCat.Value = pCategory

            Dim ParamSubCat As New OleDb.OleDbParameter
            ParamSubCat.OleDbType = OleDb.OleDbType.WChar
            ParamSubCat.Size = 100
            ParamSubCat.Value = pSubCategory

            ' Frequency is added last to match the final ? in the Where clause. Any other order
            ' binds the date and the keys to the wrong placeholders.
            rtcommand.Parameters.Add(ParamFrequencyDate)
            rtcommand.Parameters.Add(ParamTask)
            rtcommand.Parameters.Add(ParamCat)
            rtcommand.Parameters.Add(ParamSubCat)
            rtcommand.Parameters.Add(ParamFrequency)
            rtcommand.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Returns the row count that ExecuteNonQuery reports as deleted. This is 0 when nothing
    ''' matched and above 1 when several rows share the key. Only TaskDefinition is touched, so a
    ''' TaskNames row with the same names remains.
    ''' </summary>
    Public Function fnDeleteTask(ByVal pTask As String, ByVal pCategory As String, ByVal pSubCategory As String) As Integer

        Dim _Count As Integer = 0

        Dim sql As String 'sql variable
        sql = "Delete From TaskDefinition Where Task = ? And Category = ? And SubCategory = ?"

        'define the connection
        Using MyMaelstromConnection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            MyMaelstromConnection.Open()

            'define the command with the sql and connection
            Dim rtcommand As New OleDb.OleDbCommand(sql, MyMaelstromConnection)

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamTask As New OleDb.OleDbParameter
            ParamTask.OleDbType = OleDb.OleDbType.WChar
            ParamTask.Size = 100
            ParamTask.Value = pTask

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamCat As New OleDb.OleDbParameter
            ParamCat.OleDbType = OleDb.OleDbType.WChar
            ParamCat.Size = 100
            ParamCat.Value = pCategory

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamSubCat As New OleDb.OleDbParameter
            ParamSubCat.OleDbType = OleDb.OleDbType.WChar
            ParamSubCat.Size = 100
            ParamSubCat.Value = pSubCategory

            ' The three keys are added in the Where clause order. A swapped order would match, and
            ' delete, different rows or none.
            rtcommand.Parameters.Add(ParamTask)
            rtcommand.Parameters.Add(ParamCat)
            rtcommand.Parameters.Add(ParamSubCat)
            _Count = rtcommand.ExecuteNonQuery()
        End Using
        Return _Count

    End Function

    ''' <summary>
    ''' Returns the number of TaskNames rows deleted, 0 when nothing matched. TaskDefinition rows
    ''' that use this name are not removed here.
    ''' </summary>
    Public Function fnDeleteTaskName(ByVal pTaskName As String, ByVal pCategory As String, ByVal pSubCategory As String) As Integer

        Dim _Count As Integer = 0

        Dim sql As String 'sql variable
        sql = "Delete From TaskNames Where TaskName = ? And Category = ? And SubCategory = ?"

        'define the connection
        Using MyMaelstromConnection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            MyMaelstromConnection.Open()

            'define the command with the sql and connection
            Dim rtcommand As New OleDb.OleDbCommand(sql, MyMaelstromConnection)

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamTaskName As New OleDb.OleDbParameter
            ParamTaskName.OleDbType = OleDb.OleDbType.WChar
            ParamTaskName.Size = 100
            ParamTaskName.Value = pTaskName

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamCat As New OleDb.OleDbParameter
            ParamCat.OleDbType = OleDb.OleDbType.WChar
            ParamCat.Size = 100
            ParamCat.Value = pCategory

            'create the parameter and add it to the Parameters collection of the command
            Dim ParamSubCat As New OleDb.OleDbParameter
            ParamSubCat.OleDbType = OleDb.OleDbType.WChar
            ParamSubCat.Size = 100
            ParamSubCat.Value = pSubCategory

            ' The keys are added in the Where clause order TaskName, Category, SubCategory.
            rtcommand.Parameters.Add(ParamTaskName)
            rtcommand.Parameters.Add(ParamCat)
            rtcommand.Parameters.Add(ParamSubCat)
            _Count = rtcommand.ExecuteNonQuery()
        End Using
        Return _Count

    End Function


End Class
