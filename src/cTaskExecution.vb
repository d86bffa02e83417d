''' <summary>
''' Reads, counts, inserts and updates rows of the TaskExecution table over OLE DB, with one SQL
''' statement per member. Every member opens its own connection from
''' My.Settings.MaelstromConnectionString inside a Using block, binds its arguments to positional ?
''' markers in the order the markers appear, runs the statement and closes the connection, so no
''' state is kept between calls. The fn…TaskDone counters match on the same columns that the
''' sInsert… methods write, so a caller can check for an existing row before adding one. Members
''' keyed by TaskID then record start, pause, resume, postpone and completion details on that row.
''' The two sweep methods mark older Daily and Weekly rows Incomplete unless their Status is already
''' Done or Incomplete.
''' </summary>
Public Class cTaskExecution

    ''' <summary>
    ''' Returns how many rows have Category, SubCategory, Task, Frequency and FrequencyDate all
    ''' equal to the arguments, and 0 when there are none. These are the columns
    ''' sInsertOneTimeTaskExecution writes apart from Priority, so a non-zero result means a row for
    ''' this combination already exists. Priority, Status and the counters play no part in the
    ''' match.
    ''' </summary>
    Function fnOneTimeTaskDone(pCategory As String, pSubCategory As String, pTask As String, pFrequency As String,
                               pFrequencyDate As Date) As Integer
        Dim mSQLstring As String
        Dim mResult As Integer = 0

        ' OLE DB ignores parameter names and binds values strictly by the order of the
        ' Parameters.Add calls, so the five Add calls below must follow the order of these ?
        ' markers. Reordering either one silently compares the wrong columns.
        mSQLstring = "Select * From TaskExecution Where Category = ? And SubCategory = ? And Task = ? " &
                "And Frequency = ? And FrequencyDate = ?"

        ' The Using block closes the connection when the method leaves, including when Open,
        ' ExecuteReader or Read throws. Nothing here catches exceptions, so connection and SQL
        ' errors reach the caller.
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterCat As New Data.OleDb.OleDbParameter
            mParameterCat.OleDbType = Data.OleDb.OleDbType.WChar
            ' Size declares the parameter's length: 100 characters for Category, SubCategory and
            ' Task, and 30 for Frequency. The same sizes are used in every member of this class
            ' that binds these columns.
            mParameterCat.Size = 100
            mParameterCat.Value = pCategory
            mCommand.Parameters.Add(mParameterCat)

            Dim mParameterSubCat As New Data.OleDb.OleDbParameter
            mParameterSubCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterSubCat.Size = 100
            mParameterSubCat.Value = pSubCategory
            mCommand.Parameters.Add(mParameterSubCat)

            Dim mParameterTask As New Data.OleDb.OleDbParameter
            mParameterTask.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterTask.Size = 100
            mParameterTask.Value = pTask
            mCommand.Parameters.Add(mParameterTask)

            Dim mParameterFrequency As New Data.OleDb.OleDbParameter
            mParameterFrequency.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterFrequency.Size = 30
            mParameterFrequency.Value = pFrequency
            mCommand.Parameters.Add(mParameterFrequency)

            Dim mParameterFrequencyDate As New Data.OleDb.OleDbParameter
            ' FrequencyDate is matched with plain equality on a Date value, which includes the
            ' time of day. A pFrequencyDate of midnight only matches a stored midnight value, and
            ' a date carrying a time only matches the same time.
            mParameterFrequencyDate.OleDbType = Data.OleDb.OleDbType.Date
            mParameterFrequencyDate.Value = pFrequencyDate
            mCommand.Parameters.Add(mParameterFrequencyDate)

            Dim mReader As Data.OleDb.OleDbDataReader
            ' The matching rows are counted by reading them rather than with Count(*), so the
            ' column values themselves are never used.
            mReader = mCommand.ExecuteReader

            ' With no match, Read returns False at once and mResult stays 0. Each duplicate row
            ' adds 1, so two identical inserts for one combination give 2.
            While mReader.Read
                mResult += 1
            End While
            ' The reader is closed explicitly before the Using block closes the connection it runs
            ' on.
            mReader.Close()

        End Using
        Return mResult
    End Function

    ''' <summary>
    ''' Identical in query and binding to fnOneTimeTaskDone. The query contains no frequency of its
    ''' own, so only the pFrequency text the caller passes separates daily rows from rows of other
    ''' frequencies. This is the counter paired with sInsertDailyTaskExecution.
    ''' </summary>
    Function fnDailyTaskDone(pCategory As String, pSubCategory As String, pTask As String, pFrequency As String,
                             pFrequencyDate As Date) As Integer
        Dim mSQLstring As String
        Dim mResult As Integer = 0

        ' The five markers are the same as in fnOneTimeTaskDone, so changing the WHERE clause here
        ' means changing the Add order below to match.
        mSQLstring = "Select * From TaskExecution Where Category = ? And SubCategory = ? And Task = ? " &
                "And Frequency = ? And FrequencyDate = ?"

        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterCat As New Data.OleDb.OleDbParameter
            mParameterCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterCat.Size = 100
            mParameterCat.Value = pCategory
            mCommand.Parameters.Add(mParameterCat)

            Dim mParameterSubCat As New Data.OleDb.OleDbParameter
            mParameterSubCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterSubCat.Size = 100
            mParameterSubCat.Value = pSubCategory
            mCommand.Parameters.Add(mParameterSubCat)

            Dim mParameterTask As New Data.OleDb.OleDbParameter
            mParameterTask.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterTask.Size = 100
            mParameterTask.Value = pTask
            mCommand.Parameters.Add(mParameterTask)

            Dim mParameterFrequency As New Data.OleDb.OleDbParameter
            mParameterFrequency.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterFrequency.Size = 30
            mParameterFrequency.Value = pFrequency
            mCommand.Parameters.Add(mParameterFrequency)

            Dim mParameterFrequencyDate As New Data.OleDb.OleDbParameter
            mParameterFrequencyDate.OleDbType = Data.OleDb.OleDbType.Date
            mParameterFrequencyDate.Value = pFrequencyDate
            ' FrequencyDate is bound last because its marker is last. As in the other counters, a
            ' time of day in the argument must equal the stored time for a row to count.
            mCommand.Parameters.Add(mParameterFrequencyDate)

            Dim mReader As Data.OleDb.OleDbDataReader
            mReader = mCommand.ExecuteReader

            While mReader.Read
                mResult += 1
            End While
            mReader.Close()

        End Using
        Return mResult
    End Function

    ''' <summary>
    ''' Like fnDailyTaskDone, but it also requires FrequencyDay to match. In the WHERE clause
    ''' FrequencyDay comes before FrequencyDate, which is the reverse of the order used by
    ''' sInsertWeeklyTaskExecution's signature and column list, so callers must place these two
    ''' arguments separately for each method.
    ''' </summary>
    Function fnWeeklyTaskDone(pCategory As String, pSubCategory As String, pTask As String, pFrequency As String,
                              pFrequencyDay As String, pFrequencyDate As Date) As Integer
        Dim mSQLstring As String
        Dim mResult As Integer = 0

        ' Six markers in the order Category, SubCategory, Task, Frequency, FrequencyDay,
        ' FrequencyDate. The Add calls below follow exactly this sequence.
        mSQLstring = "Select * From TaskExecution Where Category = ? And SubCategory = ? And Task = ? " &
                "And Frequency = ? And FrequencyDay = ? And FrequencyDate = ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterCat As New Data.OleDb.OleDbParameter
            mParameterCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterCat.Size = 100
            mParameterCat.Value = pCategory
            mCommand.Parameters.Add(mParameterCat)

            Dim mParameterSubCat As New Data.OleDb.OleDbParameter
            mParameterSubCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterSubCat.Size = 100
            mParameterSubCat.Value = pSubCategory
            mCommand.Parameters.Add(mParameterSubCat)

            Dim mParameterTask As New Data.OleDb.OleDbParameter
            mParameterTask.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterTask.Size = 100
            mParameterTask.Value = pTask
            mCommand.Parameters.Add(mParameterTask)

            Dim mParameterFrequency As New Data.OleDb.OleDbParameter
            mParameterFrequency.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterFrequency.Size = 30
            mParameterFrequency.Value = pFrequency
            mCommand.Parameters.Add(mParameterFrequency)

            Dim mParameterFrequencyDay As New Data.OleDb.OleDbParameter
            mParameterFrequencyDay.OleDbType = Data.OleDb.OleDbType.WChar
            ' FrequencyDay is bound as WChar with Size 10. It is inserted between Frequency and
            ' FrequencyDate because that is where its marker sits in the WHERE clause.
            mParameterFrequencyDay.Size = 10
            mParameterFrequencyDay.Value = pFrequencyDay
            mCommand.Parameters.Add(mParameterFrequencyDay)

            Dim mParameterFrequencyDate As New Data.OleDb.OleDbParameter
            mParameterFrequencyDate.OleDbType = Data.OleDb.OleDbType.Date
            mParameterFrequencyDate.Value = pFrequencyDate
            mCommand.Parameters.Add(mParameterFrequencyDate)

            Dim mReader As Data.OleDb.OleDbDataReader
            ' A row only counts when all six values match, so a row stored with a different
            ' FrequencyDay text for the same FrequencyDate is not counted.
            mReader = mCommand.ExecuteReader

            While mReader.Read
                mResult += 1
            End While
            mReader.Close()

        End Using
        Return mResult
    End Function

    ''' <summary>
    ''' Same query and binding as fnWeeklyTaskDone, including the FrequencyDay test. Bi-weekly rows
    ''' are told apart from weekly ones only by the pFrequency text the caller supplies.
    ''' </summary>
    Function fnBiWeeklyTaskDone(pCategory As String, pSubCategory As String, pTask As String, pFrequency As String,
                                pFrequencyDay As String, pFrequencyDate As Date) As Integer
        Dim mSQLstring As String
        Dim mResult As Integer = 0

        ' The marker order, with FrequencyDay before FrequencyDate, is shared with
        ' fnWeeklyTaskDone. The Add calls below are ordered to match it.
        mSQLstring = "Select * From TaskExecution Where Category = ? And SubCategory = ? And Task = ? " &
                "And Frequency = ? And FrequencyDay = ? And FrequencyDate = ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterCat As New Data.OleDb.OleDbParameter
            mParameterCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterCat.Size = 100
            mParameterCat.Value = pCategory
            mCommand.Parameters.Add(mParameterCat)

            Dim mParameterSubCat As New Data.OleDb.OleDbParameter
            mParameterSubCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterSubCat.Size = 100
            mParameterSubCat.Value = pSubCategory
            mCommand.Parameters.Add(mParameterSubCat)

            Dim mParameterTask As New Data.OleDb.OleDbParameter
            mParameterTask.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterTask.Size = 100
            mParameterTask.Value = pTask
            mCommand.Parameters.Add(mParameterTask)

            Dim mParameterFrequency As New Data.OleDb.OleDbParameter
            mParameterFrequency.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterFrequency.Size = 30
            mParameterFrequency.Value = pFrequency
            mCommand.Parameters.Add(mParameterFrequency)

            Dim mParameterFrequencyDay As New Data.OleDb.OleDbParameter
            mParameterFrequencyDay.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterFrequencyDay.Size = 10
            mParameterFrequencyDay.Value = pFrequencyDay
            mCommand.Parameters.Add(mParameterFrequencyDay)

            Dim mParameterFrequencyDate As New Data.OleDb.OleDbParameter
            mParameterFrequencyDate.OleDbType = Data.OleDb.OleDbType.Date
            mParameterFrequencyDate.Value = pFrequencyDate
            mCommand.Parameters.Add(mParameterFrequencyDate)

            Dim mReader As Data.OleDb.OleDbDataReader
            ' The result counts every matching row, so a value above 1 means more than one row
            ' exists for this combination.
            mReader = mCommand.ExecuteReader

            While mReader.Read
                mResult += 1
            End While
            mReader.Close()

        End Using
        Return mResult
    End Function

    ''' <summary>
    ''' Like the other counters, but it also requires FrequencyMonthDay to equal the integer
    ''' argument. The value is compared as given, with no range check on it here.
    ''' </summary>
    Function fnMonthlyTaskDone(pCategory As String, pSubCategory As String, pTask As String, pFrequency As String,
                               pFrequencyMonthDay As Integer, pFrequencyDate As Date) As Integer
        Dim mSQLstring As String
        Dim mResult As Integer = 0

        ' Markers run Category, SubCategory, Task, Frequency, FrequencyMonthDay, FrequencyDate.
        ' The integer parameter therefore goes fifth, before the date.
        mSQLstring = "Select * From TaskExecution Where Category = ? And SubCategory = ? And Task = ? " &
                "And Frequency = ? And FrequencyMonthDay = ? And FrequencyDate = ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterCat As New Data.OleDb.OleDbParameter
            mParameterCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterCat.Size = 100
            mParameterCat.Value = pCategory
            mCommand.Parameters.Add(mParameterCat)

            Dim mParameterSubCat As New Data.OleDb.OleDbParameter
            mParameterSubCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterSubCat.Size = 100
            mParameterSubCat.Value = pSubCategory
            mCommand.Parameters.Add(mParameterSubCat)

            Dim mParameterTask As New Data.OleDb.OleDbParameter
            mParameterTask.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterTask.Size = 100
            mParameterTask.Value = pTask
            mCommand.Parameters.Add(mParameterTask)

            Dim mParameterFrequency As New Data.OleDb.OleDbParameter
            mParameterFrequency.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterFrequency.Size = 30
            mParameterFrequency.Value = pFrequency
            mCommand.Parameters.Add(mParameterFrequency)

            Dim mParameterFrequencyMonthDay As New Data.OleDb.OleDbParameter
            ' An Integer parameter has a fixed width, so no Size is set, unlike the text
            ' parameters.
            mParameterFrequencyMonthDay.OleDbType = Data.OleDb.OleDbType.Integer
            mParameterFrequencyMonthDay.Value = pFrequencyMonthDay
            mCommand.Parameters.Add(mParameterFrequencyMonthDay)

            Dim mParameterFrequencyDate As New Data.OleDb.OleDbParameter
            mParameterFrequencyDate.OleDbType = Data.OleDb.OleDbType.Date
            mParameterFrequencyDate.Value = pFrequencyDate
            mCommand.Parameters.Add(mParameterFrequencyDate)

            Dim mReader As Data.OleDb.OleDbDataReader
            mReader = mCommand.ExecuteReader

            While mReader.Read
                mResult += 1
            End While
            mReader.Close()

        End Using
        Return mResult
    End Function

    ''' <summary>
    ''' Same five-column match as fnOneTimeTaskDone, paired with sInsertBiAnnualTaskExecution. Only
    ''' the caller's pFrequency text distinguishes these rows from the others.
    ''' </summary>
    Function fnBiAnnualTaskDone(pCategory As String, pSubCategory As String, pTask As String, pFrequency As String,
                                pFrequencyDate As Date) As Integer
        Dim mSQLstring As String
        Dim mResult As Integer = 0

        mSQLstring = "Select * From TaskExecution Where Category = ? And SubCategory = ? And Task = ? " &
                "And Frequency = ? And FrequencyDate = ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterCat As New Data.OleDb.OleDbParameter
            mParameterCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterCat.Size = 100
            mParameterCat.Value = pCategory
            mCommand.Parameters.Add(mParameterCat)

            Dim mParameterSubCat As New Data.OleDb.OleDbParameter
            mParameterSubCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterSubCat.Size = 100
            mParameterSubCat.Value = pSubCategory
            mCommand.Parameters.Add(mParameterSubCat)

            Dim mParameterTask As New Data.OleDb.OleDbParameter
            mParameterTask.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterTask.Size = 100
            mParameterTask.Value = pTask
            mCommand.Parameters.Add(mParameterTask)

            Dim mParameterFrequency As New Data.OleDb.OleDbParameter
            mParameterFrequency.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterFrequency.Size = 30
            mParameterFrequency.Value = pFrequency
            mCommand.Parameters.Add(mParameterFrequency)

            Dim mParameterFrequencyDate As New Data.OleDb.OleDbParameter
            mParameterFrequencyDate.OleDbType = Data.OleDb.OleDbType.Date
            mParameterFrequencyDate.Value = pFrequencyDate
            mCommand.Parameters.Add(mParameterFrequencyDate)

            Dim mReader As Data.OleDb.OleDbDataReader
            ' As in every counter here, rows are tallied one by one and the column values are
            ' discarded.
            mReader = mCommand.ExecuteReader

            While mReader.Read
                mResult += 1
            End While
            mReader.Close()

        End Using
        Return mResult
    End Function

    ''' <summary>
    ''' Same five-column match again, paired with sInsertAnnualTaskExecution. A zero result means no
    ''' row with this Frequency text and FrequencyDate exists yet.
    ''' </summary>
    Function fnAnnualTaskDone(pCategory As String, pSubCategory As String, pTask As String, pFrequency As String,
                                pFrequencyDate As Date) As Integer
        Dim mSQLstring As String
        Dim mResult As Integer = 0

        mSQLstring = "Select * From TaskExecution Where Category = ? And SubCategory = ? And Task = ? " &
                "And Frequency = ? And FrequencyDate = ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterCat As New Data.OleDb.OleDbParameter
            mParameterCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterCat.Size = 100
            mParameterCat.Value = pCategory
            mCommand.Parameters.Add(mParameterCat)

            Dim mParameterSubCat As New Data.OleDb.OleDbParameter
            mParameterSubCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterSubCat.Size = 100
            mParameterSubCat.Value = pSubCategory
            mCommand.Parameters.Add(mParameterSubCat)

            Dim mParameterTask As New Data.OleDb.OleDbParameter
            mParameterTask.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterTask.Size = 100
            mParameterTask.Value = pTask
            mCommand.Parameters.Add(mParameterTask)

            Dim mParameterFrequency As New Data.OleDb.OleDbParameter
            mParameterFrequency.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterFrequency.Size = 30
            mParameterFrequency.Value = pFrequency
            mCommand.Parameters.Add(mParameterFrequency)

            Dim mParameterFrequencyDate As New Data.OleDb.OleDbParameter
            mParameterFrequencyDate.OleDbType = Data.OleDb.OleDbType.Date
            mParameterFrequencyDate.Value = pFrequencyDate
            mCommand.Parameters.Add(mParameterFrequencyDate)

            Dim mReader As Data.OleDb.OleDbDataReader
            ' When no row matches, the loop body never runs and 0 is returned without error.
            mReader = mCommand.ExecuteReader

            While mReader.Read
                mResult += 1
            End While
            mReader.Close()

        End Using
        Return mResult
    End Function

    ''' <summary>
    ''' Returns the Frequency text of the row with this TaskID. If there is no such row, it returns
    ''' the empty string mResult starts with.
    ''' </summary>
    Function fnGetFrequency(pTaskID As Double) As String
        Dim mSQLstring As String
        Dim mResult As String = ""

        ' TaskID is compared as a Double because the parameter below is bound with
        ' OleDbType.Double. Every TaskID-based member in this class binds the ID the same way.
        mSQLstring = "Select Frequency From TaskExecution Where TaskID = ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterID As New Data.OleDb.OleDbParameter
            mParameterID.OleDbType = Data.OleDb.OleDbType.Double
            mParameterID.Value = pTaskID
            mCommand.Parameters.Add(mParameterID)

            Dim mReader As Data.OleDb.OleDbDataReader
            mReader = mCommand.ExecuteReader

            ' If several rows share the TaskID, each pass overwrites mResult, so the last row read
            ' wins. A Null Frequency turns into an empty string through DBNull's ToString.
            While mReader.Read
                mResult = mReader(0).ToString
            End While
            mReader.Close()

        End Using
        Return mResult
    End Function

    ''' <summary>
    ''' Reads back PauseStart, the column sTaskPausing stamps. With no matching row, the unset Date
    ''' in mResult is returned.
    ''' </summary>
    Function fnGetTaskPauseStart(pTaskID As Double) As Date
        Dim mSQLstring As String
        Dim mResult As Date

        mSQLstring = "Select PauseStart From TaskExecution Where TaskID = ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterID As New Data.OleDb.OleDbParameter
            mParameterID.OleDbType = Data.OleDb.OleDbType.Double
            mParameterID.Value = pTaskID
            mCommand.Parameters.Add(mParameterID)

            Dim mReader As Data.OleDb.OleDbDataReader
            mReader = mCommand.ExecuteReader

            While mReader.Read
                ' The value is turned into text and back with CDate, both under the current
                ' culture. A Null PauseStart yields an empty string, which CDate cannot convert,
                ' so the call then throws InvalidCastException.
                mResult = CDate(mReader(0).ToString)
            End While
            mReader.Close()

        End Using
        Return mResult
    End Function

    ''' <summary>
    ''' Returns DateStart, the day the task was started. With no matching row, the result is the
    ''' unset Date.
    ''' </summary>
    Function fnGetTaskStart(pTaskID As Double) As Date
        Dim mSQLstring As String
        Dim mResult As Date

        ' DateStart is the column sUpdateTaskStartDate writes from its pDateStart argument.
        mSQLstring = "Select DateStart From TaskExecution Where TaskID = ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterID As New Data.OleDb.OleDbParameter
            mParameterID.OleDbType = Data.OleDb.OleDbType.Double
            mParameterID.Value = pTaskID
            mCommand.Parameters.Add(mParameterID)

            Dim mReader As Data.OleDb.OleDbDataReader
            mReader = mCommand.ExecuteReader

            While mReader.Read
                ' This uses the same string round trip as fnGetTaskPauseStart, so a Null DateStart
                ' makes CDate throw instead of returning the unset Date.
                mResult = CDate(mReader(0).ToString)
            End While
            mReader.Close()

        End Using
        Return mResult
    End Function

    ''' <summary>
    ''' Reads StartTime for the task and returns only its time of day, with the date part discarded.
    ''' </summary>
    Function fnGetTaskStartTime(pTaskID As Double) As Date
        Dim mSQLstring As String
        Dim mResult As Date

        ' StartTime is written by sUpdateTaskStartDate from its pStartTime argument.
        mSQLstring = "Select StartTime From TaskExecution Where TaskID = ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterID As New Data.OleDb.OleDbParameter
            mParameterID.OleDbType = Data.OleDb.OleDbType.Double
            mParameterID.Value = pTaskID
            mCommand.Parameters.Add(mParameterID)

            Dim mReader As Data.OleDb.OleDbDataReader
            mReader = mCommand.ExecuteReader

            While mReader.Read
                ' As in the other getters, the last matching row wins, and a Null value fails in
                ' CDate.
                mResult = CDate(mReader(0).ToString)
            End While
            mReader.Close()

        End Using
        ' ToLongTimeString keeps only the time, formatted with the current culture's long time
        ' pattern. CDate of a time-only string returns that time on the default date. For example,
        ' a stored 14:05:09 on any day comes back as 14:05:09 on the default day, and with no
        ' matching row the result is midnight.
        Return CDate(mResult.ToLongTimeString)
    End Function

    ''' <summary>
    ''' Adds one row with six columns. It does no existence check of its own, so calling it twice
    ''' for the same values creates two rows, and fnOneTimeTaskDone then returns 2. TaskID, Status
    ''' and the counters are not in the column list, so this insert does not set them.
    ''' </summary>
    Sub sInsertOneTimeTaskExecution(pCategory As String, pSubCategory As String, pTask As String, pFrequency As String,
                                    pFrequencyDate As Date, pPriority As String)
        Dim mSQLstring As String

        ' The six markers follow the column list, and the Add calls below must keep that same
        ' order: Category, SubCategory, Task, Frequency, FrequencyDate, Priority.
        mSQLstring = "Insert Into TaskExecution (Category, SubCategory, Task, Frequency, FrequencyDate, Priority) " &
            "Values (?, ?, ?, ?, ?, ?)"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterCat As New Data.OleDb.OleDbParameter
            mParameterCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterCat.Size = 100
            mParameterCat.Value = pCategory
            mCommand.Parameters.Add(mParameterCat)

            Dim mParameterSubCat As New Data.OleDb.OleDbParameter
            mParameterSubCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterSubCat.Size = 100
            mParameterSubCat.Value = pSubCategory
            mCommand.Parameters.Add(mParameterSubCat)

            Dim mParameterTask As New Data.OleDb.OleDbParameter
            mParameterTask.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterTask.Size = 100
            mParameterTask.Value = pTask
            mCommand.Parameters.Add(mParameterTask)

            Dim mParameterFrequency As New Data.OleDb.OleDbParameter
            mParameterFrequency.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterFrequency.Size = 30
            mParameterFrequency.Value = pFrequency
            mCommand.Parameters.Add(mParameterFrequency)

            Dim mParameterFrequencyDate As New Data.OleDb.OleDbParameter
            mParameterFrequencyDate.OleDbType = Data.OleDb.OleDbType.Date
            mParameterFrequencyDate.Value = pFrequencyDate
            mCommand.Parameters.Add(mParameterFrequencyDate)

            Dim mParameterPriority As New Data.OleDb.OleDbParameter
            ' Priority is bound as Char with Size 10, while the other text columns use WChar.
            mParameterPriority.OleDbType = Data.OleDb.OleDbType.Char
            mParameterPriority.Size = 10
            mParameterPriority.Value = pPriority
            mCommand.Parameters.Add(mParameterPriority)

            ' The affected-row count returned by ExecuteNonQuery is ignored. A failure such as a
            ' constraint error surfaces only as an exception.
            mCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Same statement and binding as sInsertOneTimeTaskExecution. The Frequency text stored comes
    ''' from pFrequency, and sDailyTaskIncomplete only sweeps rows whose Frequency is exactly 'Daily
    ''' beginning...'.
    ''' </summary>
    Sub sInsertDailyTaskExecution(pCategory As String, pSubCategory As String, pTask As String, pFrequency As String,
                                    pFrequencyDate As Date, pPriority As String)
        Dim mSQLstring As String

        mSQLstring = "Insert Into TaskExecution (Category, SubCategory, Task, Frequency, FrequencyDate, Priority) " &
            "Values (?, ?, ?, ?, ?, ?)"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterCat As New Data.OleDb.OleDbParameter
            mParameterCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterCat.Size = 100
            mParameterCat.Value = pCategory
            mCommand.Parameters.Add(mParameterCat)

            Dim mParameterSubCat As New Data.OleDb.OleDbParameter
            mParameterSubCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterSubCat.Size = 100
            mParameterSubCat.Value = pSubCategory
            mCommand.Parameters.Add(mParameterSubCat)

            Dim mParameterTask As New Data.OleDb.OleDbParameter
            mParameterTask.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterTask.Size = 100
            mParameterTask.Value = pTask
            mCommand.Parameters.Add(mParameterTask)

            Dim mParameterFrequency As New Data.OleDb.OleDbParameter
            mParameterFrequency.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterFrequency.Size = 30
            mParameterFrequency.Value = pFrequency
            mCommand.Parameters.Add(mParameterFrequency)

            Dim mParameterFrequencyDate As New Data.OleDb.OleDbParameter
            mParameterFrequencyDate.OleDbType = Data.OleDb.OleDbType.Date
            mParameterFrequencyDate.Value = pFrequencyDate
            mCommand.Parameters.Add(mParameterFrequencyDate)

            Dim mParameterPriority As New Data.OleDb.OleDbParameter
            mParameterPriority.OleDbType = Data.OleDb.OleDbType.Char
            mParameterPriority.Size = 10
            mParameterPriority.Value = pPriority
            mCommand.Parameters.Add(mParameterPriority)

            ' No duplicate check is made here. Pairing this call with fnDailyTaskDone is what
            ' keeps a combination to one row.
            mCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Inserts seven columns, adding FrequencyDay. The signature takes pFrequencyDate before
    ''' pFrequencyDay, and the column list keeps that order, the reverse of the WHERE clause in
    ''' fnWeeklyTaskDone. Only rows whose Frequency is exactly 'Weekly on...' are later swept by
    ''' sWeeklyTaskIncomplete.
    ''' </summary>
    Sub sInsertWeeklyTaskExecution(pCategory As String, pSubCategory As String, pTask As String, pFrequency As String,
                                    pFrequencyDate As Date, pFrequencyDay As String, pPriority As String)
        Dim mSQLstring As String

        ' The FrequencyDate marker comes fifth and the FrequencyDay marker sixth, so the two Add
        ' calls below must stay in that order.
        mSQLstring = "Insert Into TaskExecution (Category, SubCategory, Task, Frequency, FrequencyDate, " &
            "FrequencyDay, Priority) Values (?, ?, ?, ?, ?, ?, ?)"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterCat As New Data.OleDb.OleDbParameter
            mParameterCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterCat.Size = 100
            mParameterCat.Value = pCategory
            mCommand.Parameters.Add(mParameterCat)

            Dim mParameterSubCat As New Data.OleDb.OleDbParameter
            mParameterSubCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterSubCat.Size = 100
            mParameterSubCat.Value = pSubCategory
            mCommand.Parameters.Add(mParameterSubCat)

            Dim mParameterTask As New Data.OleDb.OleDbParameter
            mParameterTask.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterTask.Size = 100
            mParameterTask.Value = pTask
            mCommand.Parameters.Add(mParameterTask)

            Dim mParameterFrequency As New Data.OleDb.OleDbParameter
            mParameterFrequency.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterFrequency.Size = 30
            mParameterFrequency.Value = pFrequency
            mCommand.Parameters.Add(mParameterFrequency)

            Dim mParameterFrequencyDate As New Data.OleDb.OleDbParameter
            mParameterFrequencyDate.OleDbType = Data.OleDb.OleDbType.Date
            mParameterFrequencyDate.Value = pFrequencyDate
            mCommand.Parameters.Add(mParameterFrequencyDate)

            ' Swapping this Add with the FrequencyDate one would send the day text to the date
            ' column and the date to the day column.
            Dim mParameterFrequencyDay As New Data.OleDb.OleDbParameter
            mParameterFrequencyDay.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterFrequencyDay.Size = 10
            mParameterFrequencyDay.Value = pFrequencyDay
            mCommand.Parameters.Add(mParameterFrequencyDay)

            Dim mParameterPriority As New Data.OleDb.OleDbParameter
            mParameterPriority.OleDbType = Data.OleDb.OleDbType.Char
            mParameterPriority.Size = 10
            mParameterPriority.Value = pPriority
            mCommand.Parameters.Add(mParameterPriority)

            mCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Same seven-column insert as sInsertWeeklyTaskExecution. The stored Frequency text is
    ''' whatever the caller passes, which is what later separates bi-weekly rows from weekly ones.
    ''' </summary>
    Sub sInsertBiWeeklyTaskExecution(pCategory As String, pSubCategory As String, pTask As String, pFrequency As String,
                                    pFrequencyDate As Date, pFrequencyDay As String, pPriority As String)
        Dim mSQLstring As String

        mSQLstring = "Insert Into TaskExecution (Category, SubCategory, Task, Frequency, FrequencyDate, " &
            "FrequencyDay, Priority) Values (?, ?, ?, ?, ?, ?, ?)"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterCat As New Data.OleDb.OleDbParameter
            mParameterCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterCat.Size = 100
            mParameterCat.Value = pCategory
            mCommand.Parameters.Add(mParameterCat)

            Dim mParameterSubCat As New Data.OleDb.OleDbParameter
            mParameterSubCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterSubCat.Size = 100
            mParameterSubCat.Value = pSubCategory
            mCommand.Parameters.Add(mParameterSubCat)

            Dim mParameterTask As New Data.OleDb.OleDbParameter
            mParameterTask.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterTask.Size = 100
            mParameterTask.Value = pTask
            mCommand.Parameters.Add(mParameterTask)

            Dim mParameterFrequency As New Data.OleDb.OleDbParameter
            mParameterFrequency.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterFrequency.Size = 30
            mParameterFrequency.Value = pFrequency
            mCommand.Parameters.Add(mParameterFrequency)

            Dim mParameterFrequencyDate As New Data.OleDb.OleDbParameter
            mParameterFrequencyDate.OleDbType = Data.OleDb.OleDbType.Date
            mParameterFrequencyDate.Value = pFrequencyDate
            mCommand.Parameters.Add(mParameterFrequencyDate)

            Dim mParameterFrequencyDay As New Data.OleDb.OleDbParameter
            mParameterFrequencyDay.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterFrequencyDay.Size = 10
            mParameterFrequencyDay.Value = pFrequencyDay
            mCommand.Parameters.Add(mParameterFrequencyDay)

            Dim mParameterPriority As New Data.OleDb.OleDbParameter
            mParameterPriority.OleDbType = Data.OleDb.OleDbType.Char
            mParameterPriority.Size = 10
            mParameterPriority.Value = pPriority
            mCommand.Parameters.Add(mParameterPriority)

            ' Like the other inserts, this runs a single statement with no existence check.
            mCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Inserts seven columns, with FrequencyMonthDay as an Integer after FrequencyDate. No range
    ''' check is applied to the month day here, so any integer the caller passes is written.
    ''' </summary>
    Sub sInsertMonthlyTaskExecution(pCategory As String, pSubCategory As String, pTask As String, pFrequency As String,
                                    pFrequencyDate As Date, pFrequencyMonthDay As Integer, pPriority As String)
        Dim mSQLstring As String

        mSQLstring = "Insert Into TaskExecution (Category, SubCategory, Task, Frequency, FrequencyDate, " &
            "FrequencyMonthDay, Priority) Values (?, ?, ?, ?, ?, ?, ?)"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterCat As New Data.OleDb.OleDbParameter
            mParameterCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterCat.Size = 100
            mParameterCat.Value = pCategory
            mCommand.Parameters.Add(mParameterCat)

            Dim mParameterSubCat As New Data.OleDb.OleDbParameter
            mParameterSubCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterSubCat.Size = 100
            mParameterSubCat.Value = pSubCategory
            mCommand.Parameters.Add(mParameterSubCat)

            Dim mParameterTask As New Data.OleDb.OleDbParameter
            mParameterTask.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterTask.Size = 100
            mParameterTask.Value = pTask
            mCommand.Parameters.Add(mParameterTask)

            Dim mParameterFrequency As New Data.OleDb.OleDbParameter
            mParameterFrequency.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterFrequency.Size = 30
            mParameterFrequency.Value = pFrequency
            mCommand.Parameters.Add(mParameterFrequency)

            Dim mParameterFrequencyDate As New Data.OleDb.OleDbParameter
            mParameterFrequencyDate.OleDbType = Data.OleDb.OleDbType.Date
            mParameterFrequencyDate.Value = pFrequencyDate
            mCommand.Parameters.Add(mParameterFrequencyDate)

            ' Bound sixth to match the column list; its Integer type needs no Size.
            Dim mParameterFrequencyMonthDay As New Data.OleDb.OleDbParameter
            mParameterFrequencyMonthDay.OleDbType = Data.OleDb.OleDbType.Integer
            mParameterFrequencyMonthDay.Value = pFrequencyMonthDay
            mCommand.Parameters.Add(mParameterFrequencyMonthDay)

            Dim mParameterPriority As New Data.OleDb.OleDbParameter
            mParameterPriority.OleDbType = Data.OleDb.OleDbType.Char
            mParameterPriority.Size = 10
            mParameterPriority.Value = pPriority
            mCommand.Parameters.Add(mParameterPriority)

            mCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Same six-column insert as the one-time and daily variants. Only pFrequency gives the row its
    ''' frequency.
    ''' </summary>
    Sub sInsertBiAnnualTaskExecution(pCategory As String, pSubCategory As String, pTask As String, pFrequency As String,
                                    pFrequencyDate As Date, pPriority As String)
        Dim mSQLstring As String

        mSQLstring =
            "Insert Into TaskExecution (Category, SubCategory, Task, Frequency, FrequencyDate, Priority) " &
            "Values (?, ?, ?, ?, ?, ?)"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterCat As New Data.OleDb.OleDbParameter
            mParameterCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterCat.Size = 100
            mParameterCat.Value = pCategory
            mCommand.Parameters.Add(mParameterCat)

            Dim mParameterSubCat As New Data.OleDb.OleDbParameter
            mParameterSubCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterSubCat.Size = 100
            mParameterSubCat.Value = pSubCategory
            mCommand.Parameters.Add(mParameterSubCat)

            Dim mParameterTask As New Data.OleDb.OleDbParameter
            mParameterTask.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterTask.Size = 100
            mParameterTask.Value = pTask
            mCommand.Parameters.Add(mParameterTask)

            Dim mParameterFrequency As New Data.OleDb.OleDbParameter
            mParameterFrequency.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterFrequency.Size = 30
            mParameterFrequency.Value = pFrequency
            mCommand.Parameters.Add(mParameterFrequency)

            Dim mParameterFrequencyDate As New Data.OleDb.OleDbParameter
            mParameterFrequencyDate.OleDbType = Data.OleDb.OleDbType.Date
            mParameterFrequencyDate.Value = pFrequencyDate
            mCommand.Parameters.Add(mParameterFrequencyDate)

            Dim mParameterPriority As New Data.OleDb.OleDbParameter
            mParameterPriority.OleDbType = Data.OleDb.OleDbType.Char
            mParameterPriority.Size = 10
            mParameterPriority.Value = pPriority
            mCommand.Parameters.Add(mParameterPriority)

            ' This single statement adds exactly one row and runs no duplicate check.
            mCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Same six-column insert again, paired with fnAnnualTaskDone for the existence check.
    ''' </summary>
    Sub sInsertAnnualTaskExecution(pCategory As String, pSubCategory As String, pTask As String, pFrequency As String,
                                    pFrequencyDate As Date, pPriority As String)
        Dim mSQLstring As String

        mSQLstring =
            "Insert Into TaskExecution (Category, SubCategory, Task, Frequency, FrequencyDate, Priority) " &
            "Values (?, ?, ?, ?, ?, ?)"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterCat As New Data.OleDb.OleDbParameter
            mParameterCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterCat.Size = 100
            mParameterCat.Value = pCategory
            mCommand.Parameters.Add(mParameterCat)

            Dim mParameterSubCat As New Data.OleDb.OleDbParameter
            mParameterSubCat.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterSubCat.Size = 100
            mParameterSubCat.Value = pSubCategory
            mCommand.Parameters.Add(mParameterSubCat)

            Dim mParameterTask As New Data.OleDb.OleDbParameter
            mParameterTask.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterTask.Size = 100
            mParameterTask.Value = pTask
            mCommand.Parameters.Add(mParameterTask)

            Dim mParameterFrequency As New Data.OleDb.OleDbParameter
            mParameterFrequency.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterFrequency.Size = 30
            mParameterFrequency.Value = pFrequency
            mCommand.Parameters.Add(mParameterFrequency)

            Dim mParameterFrequencyDate As New Data.OleDb.OleDbParameter
            mParameterFrequencyDate.OleDbType = Data.OleDb.OleDbType.Date
            mParameterFrequencyDate.Value = pFrequencyDate
            mCommand.Parameters.Add(mParameterFrequencyDate)

            Dim mParameterPriority As New Data.OleDb.OleDbParameter
            mParameterPriority.OleDbType = Data.OleDb.OleDbType.Char
            mParameterPriority.Size = 10
            mParameterPriority.Value = pPriority
            mCommand.Parameters.Add(mParameterPriority)

            ' The affected-row count is not used.
            mCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Sets Status to 'Incomplete' on every row whose Frequency is exactly 'Daily beginning...',
    ''' whose FrequencyDate is earlier than the argument, and whose Status is neither 'Incomplete'
    ''' nor 'Done'. Rows already marked either way are left untouched.
    ''' </summary>
    Sub sDailyTaskIncomplete(pFrequencyDate As Date)
        Dim mSQLstring As String

        ' A row whose Status is Null fails both <> tests, because any comparison with Null is not
        ' true, so it is not updated. The Frequency text must match exactly; a row stored with any
        ' other text, such as 'Daily', is never swept here.
        mSQLstring = "Update TaskExecution Set Status = 'Incomplete' Where Status <> ? And Status <> ? " &
            "And Frequency = 'Daily beginning...' And FrequencyDate < ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterStatus As New Data.OleDb.OleDbParameter
            mParameterStatus.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterStatus.Size = 10
            ' 'Incomplete' is exactly 10 characters, which fits the declared Size of 10. This
            ' first marker makes rows already marked Incomplete drop out of the update.
            mParameterStatus.Value = "Incomplete"
            mCommand.Parameters.Add(mParameterStatus)

            Dim mParameterStatusDone As New Data.OleDb.OleDbParameter
            mParameterStatusDone.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterStatusDone.Size = 10
            ' 'Done' is the Status that sTaskComplete writes, so completed rows are never reset by
            ' this sweep.
            mParameterStatusDone.Value = "Done"
            mCommand.Parameters.Add(mParameterStatusDone)

            Dim mParameterFrequencyDate As New Data.OleDb.OleDbParameter
            mParameterFrequencyDate.OleDbType = Data.OleDb.OleDbType.Date
            mParameterFrequencyDate.Value = pFrequencyDate
            mCommand.Parameters.Add(mParameterFrequencyDate)

            ' The number of rows swept is not returned, so callers cannot tell whether any row
            ' changed.
            mCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Same sweep as sDailyTaskIncomplete, but only for rows whose Frequency is exactly 'Weekly
    ''' on...'. Rows with other weekly-style texts, including bi-weekly ones, are untouched.
    ''' </summary>
    Sub sWeeklyTaskIncomplete(pFrequencyDate As Date)
        Dim mSQLstring As String

        ' As in the daily sweep, a Null Status fails both <> tests, and FrequencyDate must be
        ' strictly earlier than the argument.
        mSQLstring = "Update TaskExecution Set Status = 'Incomplete' Where Status <> ? And Status <> ? " &
            "And Frequency = 'Weekly on...' And FrequencyDate < ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterStatus As New Data.OleDb.OleDbParameter
            mParameterStatus.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterStatus.Size = 10
            mParameterStatus.Value = "Incomplete"
            mCommand.Parameters.Add(mParameterStatus)

            Dim mParameterStatusDone As New Data.OleDb.OleDbParameter
            mParameterStatusDone.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterStatusDone.Size = 10
            mParameterStatusDone.Value = "Done"
            mCommand.Parameters.Add(mParameterStatusDone)

            Dim mParameterFrequencyDate As New Data.OleDb.OleDbParameter
            mParameterFrequencyDate.OleDbType = Data.OleDb.OleDbType.Date
            mParameterFrequencyDate.Value = pFrequencyDate
            mCommand.Parameters.Add(mParameterFrequencyDate)

            ' Running it again with the same date changes nothing more, because swept rows now
            ' fail the first Status test.
            mCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Adds 1 to Postpones inside the database, so there is no separate read and write for another
    ''' caller to interleave with. A Null Postpones stays Null, since Null + 1 is Null. An unknown
    ''' TaskID updates no rows and raises no error.
    ''' </summary>
    Sub sIncrementPostpone(pTaskID As Double)
        Dim mSQLstring As String

        mSQLstring = "Update TaskExecution Set Postpones = Postpones + 1 Where TaskID = ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterTaskID As New Data.OleDb.OleDbParameter
            mParameterTaskID.OleDbType = Data.OleDb.OleDbType.Double
            mParameterTaskID.Value = pTaskID
            mCommand.Parameters.Add(mParameterTaskID)

            ' The affected-row count is ignored, so a missing TaskID goes unnoticed.
            mCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Adds 1 to Pauses for the task, with the same Null and missing-ID behaviour as
    ''' sIncrementPostpone. sTaskPausing also adds 1 to Pauses, so calling both for one pause counts
    ''' it twice.
    ''' </summary>
    Sub sIncrementPause(pTaskID As Double)
        Dim mSQLstring As String

        mSQLstring = "Update TaskExecution Set Pauses = Pauses + 1 Where TaskID = ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterTaskID As New Data.OleDb.OleDbParameter
            mParameterTaskID.OleDbType = Data.OleDb.OleDbType.Double
            mParameterTaskID.Value = pTaskID
            mCommand.Parameters.Add(mParameterTaskID)

            mCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Adds 1 to Resumes. sTaskResuming does not touch this column, so this is the member that
    ''' counts resumes.
    ''' </summary>
    Sub sIncrementResume(pTaskID As Double)
        Dim mSQLstring As String

        mSQLstring = "Update TaskExecution Set Resumes = Resumes + 1 Where TaskID = ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterTaskID As New Data.OleDb.OleDbParameter
            mParameterTaskID.OleDbType = Data.OleDb.OleDbType.Double
            mParameterTaskID.Value = pTaskID
            mCommand.Parameters.Add(mParameterTaskID)

            mCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Writes any status text up to the declared Size of 10 characters, with no check on its value.
    ''' A status other than 'Done' or 'Incomplete' leaves older daily and weekly rows open to the
    ''' sweep methods.
    ''' </summary>
    Sub sChangeStatus(pStatus As String, pTaskID As Double)
        Dim mSQLstring As String

        ' Status is bound first and TaskID second, matching the two markers.
        mSQLstring = "Update TaskExecution Set Status = ? Where TaskID = ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterStatus As New Data.OleDb.OleDbParameter
            mParameterStatus.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterStatus.Size = 10
            mParameterStatus.Value = pStatus
            mCommand.Parameters.Add(mParameterStatus)

            Dim mParameterTaskID As New Data.OleDb.OleDbParameter
            mParameterTaskID.OleDbType = Data.OleDb.OleDbType.Double
            mParameterTaskID.Value = pTaskID
            mCommand.Parameters.Add(mParameterTaskID)

            mCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Writes both values exactly as passed. fnGetTaskStart reads back the date and
    ''' fnGetTaskStartTime only the time of day.
    ''' </summary>
    Sub sUpdateTaskStartDate(pTaskID As Double, pDateStart As Date, pStartTime As Date)
        Dim mSQLstring As String

        ' The markers run DateStart, StartTime, TaskID. The Add calls follow that order, with
        ' TaskID last because it belongs to the WHERE clause.
        mSQLstring = "Update TaskExecution Set DateStart = ?, StartTime = ? Where TaskID = ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            ' The command runs on the connection opened just above and is executed once.
            Dim mCommand As New OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterDateStart As New Data.OleDb.OleDbParameter
            mParameterDateStart.OleDbType = Data.OleDb.OleDbType.Date
            mParameterDateStart.Value = pDateStart
            mCommand.Parameters.Add(mParameterDateStart)

            Dim mParameterStartTime As New Data.OleDb.OleDbParameter
            ' StartTime is bound as a full Date. It is fnGetTaskStartTime's conversion, not this
            ' write, that drops the date part on reading.
            mParameterStartTime.OleDbType = Data.OleDb.OleDbType.Date
            mParameterStartTime.Value = pStartTime
            mCommand.Parameters.Add(mParameterStartTime)

            Dim mParameterTaskID As New Data.OleDb.OleDbParameter
            mParameterTaskID.OleDbType = Data.OleDb.OleDbType.Double
            mParameterTaskID.Value = pTaskID
            mCommand.Parameters.Add(mParameterTaskID)

            mCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Sets Status, adds 1 to Pauses and stamps PauseStart in one statement, so all three change
    ''' together or none do. fnGetTaskPauseStart reads the stamped PauseStart back. Each call
    ''' overwrites PauseStart, so only the latest pause start is kept.
    ''' </summary>
    Sub sTaskPausing(pStatus As String, pPauseStart As Date, pTaskID As Double)
        Dim mSQLstring As String

        ' The markers are Status, PauseStart, TaskID. Pauses is incremented in SQL and so takes no
        ' parameter slot.
        mSQLstring = "Update TaskExecution Set Status = ?, Pauses = Pauses + 1, PauseStart = ? Where TaskID = ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterStatus As New Data.OleDb.OleDbParameter
            mParameterStatus.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterStatus.Size = 10
            mParameterStatus.Value = pStatus
            mCommand.Parameters.Add(mParameterStatus)

            ' PauseStart keeps its full date and time, and fnGetTaskPauseStart returns it through
            ' a culture-based string round trip.
            Dim mParameterPauseStart As New Data.OleDb.OleDbParameter
            mParameterPauseStart.OleDbType = Data.OleDb.OleDbType.Date
            mParameterPauseStart.Value = pPauseStart
            mCommand.Parameters.Add(mParameterPauseStart)

            Dim mParameterTaskID As New Data.OleDb.OleDbParameter
            mParameterTaskID.OleDbType = Data.OleDb.OleDbType.Double
            mParameterTaskID.Value = pTaskID
            mCommand.Parameters.Add(mParameterTaskID)

            mCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Sets Status and adds the given seconds, minutes and hours to three separate columns, with no
    ''' carry between them. For example, two resumes after 50 and 30 seconds leave PauseSeconds at
    ''' 80 while PauseMinutes is unchanged. Resumes and PauseStart are not touched, and a Null pause
    ''' column stays Null after the addition.
    ''' </summary>
    Sub sTaskResuming(pStatus As String, pSeconds As Integer, pMinutes As Integer, pHours As Integer, pTaskID As Double)
        Dim mSQLstring As String

        ' Five markers: Status, the three amounts and TaskID. The signature lists the amounts in
        ' the same seconds, minutes, hours order, so the Add calls below follow it directly.
        mSQLstring = "Update TaskExecution Set Status = ?, PauseSeconds = PauseSeconds + ?, PauseMinutes = PauseMinutes + ?, " &
            "PauseHours = PauseHours + ? Where TaskID = ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterStatus As New Data.OleDb.OleDbParameter
            mParameterStatus.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterStatus.Size = 10
            mParameterStatus.Value = pStatus
            mCommand.Parameters.Add(mParameterStatus)

            Dim mParameterPauseSeconds As New Data.OleDb.OleDbParameter
            mParameterPauseSeconds.OleDbType = Data.OleDb.OleDbType.Integer
            ' Negative values are not rejected and would subtract from the stored total.
            mParameterPauseSeconds.Value = pSeconds
            mCommand.Parameters.Add(mParameterPauseSeconds)

            Dim mParameterPauseMinutes As New Data.OleDb.OleDbParameter
            mParameterPauseMinutes.OleDbType = Data.OleDb.OleDbType.Integer
            mParameterPauseMinutes.Value = pMinutes
            mCommand.Parameters.Add(mParameterPauseMinutes)

            Dim mParameterPauseHours As New Data.OleDb.OleDbParameter
            mParameterPauseHours.OleDbType = Data.OleDb.OleDbType.Integer
            mParameterPauseHours.Value = pHours
            mCommand.Parameters.Add(mParameterPauseHours)

            Dim mParameterTaskID As New Data.OleDb.OleDbParameter
            mParameterTaskID.OleDbType = Data.OleDb.OleDbType.Double
            mParameterTaskID.Value = pTaskID
            mCommand.Parameters.Add(mParameterTaskID)

            ' All four columns change in one statement for the given TaskID.
            mCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Stores the end date and time, the pause, run and total times as text of up to 25 characters,
    ''' and sets Status to 'Done'. No pause columns are read here, so the three time strings must
    ''' already be computed and formatted by the caller. Because 'Done' is the value both sweep
    ''' methods skip, completed rows are never marked Incomplete afterwards.
    ''' </summary>
    Sub sTaskComplete(pTaskID As Double, pDateEnd As Date, pPauseTime As String, pRunTime As String,
                      pTotalTime As String, pEndTime As Date)
        Dim mSQLstring As String

        ' Status is set with a literal, so it takes no marker. The six markers are DateEnd,
        ' PauseTime, RunTime, TotalTime, EndTime and TaskID, in that order, and the Add calls
        ' below match them one for one.
        mSQLstring = "Update TaskExecution Set DateEnd = ?, PauseTime = ?, RunTime = ?, TotalTime = ?, " &
            "EndTime = ?, Status = 'Done'  Where TaskID = ?"
        Using mConnection As New Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            mConnection.Open()
            Dim mCommand As New Data.OleDb.OleDbCommand(mSQLstring, mConnection)

            Dim mParameterDateEnd As New Data.OleDb.OleDbParameter
            mParameterDateEnd.OleDbType = Data.OleDb.OleDbType.Date
            mParameterDateEnd.Value = pDateEnd
            mCommand.Parameters.Add(mParameterDateEnd)

            Dim mParameterPauseTime As New Data.OleDb.OleDbParameter
            mParameterPauseTime.OleDbType = Data.OleDb.OleDbType.WChar
            ' The three time strings share Size 25, and they are stored exactly as formatted by
            ' the caller.
            mParameterPauseTime.Size = 25
            mParameterPauseTime.Value = pPauseTime
            mCommand.Parameters.Add(mParameterPauseTime)

            Dim mParameterRunTime As New Data.OleDb.OleDbParameter
            mParameterRunTime.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterRunTime.Size = 25
            mParameterRunTime.Value = pRunTime
            mCommand.Parameters.Add(mParameterRunTime)

            Dim mParameterTotalTime As New Data.OleDb.OleDbParameter
            mParameterTotalTime.OleDbType = Data.OleDb.OleDbType.WChar
            mParameterTotalTime.Size = 25
            mParameterTotalTime.Value = pTotalTime
            mCommand.Parameters.Add(mParameterTotalTime)

            Dim mParameterEndTime As New Data.OleDb.OleDbParameter
            ' EndTime is bound as a full Date, just as StartTime is in sUpdateTaskStartDate.
            mParameterEndTime.OleDbType = Data.OleDb.OleDbType.Date
            mParameterEndTime.Value = pEndTime
            mCommand.Parameters.Add(mParameterEndTime)

            Dim mParameterTaskID As New Data.OleDb.OleDbParameter
            mParameterTaskID.OleDbType = Data.OleDb.OleDbType.Double
            mParameterTaskID.Value = pTaskID
            mCommand.Parameters.Add(mParameterTaskID)

            ' If TaskID matches no row, nothing is written and no error is raised.
            mCommand.ExecuteNonQuery()
        End Using
    End Sub

End Class
