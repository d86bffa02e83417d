''' <summary>
''' Keeps trial and purchase state in the Purple table. Each method opens a fresh OleDb connection
''' from the Maelstrom connection string and closes it when its Using block ends. fnTrialStarted
''' counts rows so a caller can tell whether a trial row has been written yet, and
''' sInsertStartEndDates adds one. fnProgramPurchased reads the Purchased flag back, while
''' sProgramPurchased sets it. No method filters by row, so together they treat the whole table as
''' one trial record.
''' </summary>
Public Class cPurple

    ' Assumes a Table 'Purple' is being tracked w/ New-ness

    ' Purple Table
    ' ----------------------------
    ' | TrialStart | Trial End |
    ' ----------------------------
    ' |  01/01/2012    01/31/2012
    ' |
    ' ----------------------------

    Public Function fnTrialStarted() As Integer

        Dim sSQLSELECT As String

        Dim PurpleCount As Integer = 0


        ' Every row is read only to be counted, so the result is the table's row count; 0 means no
        ' trial row has been inserted yet.
        sSQLSELECT = "Select * From Purple"

        Using MaelstromConnection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)

            MaelstromConnection.Open()

            Dim MaelstromCommand As New OleDb.OleDbCommand(sSQLSELECT, MaelstromConnection)

            Dim MaelstromDR As OleDb.OleDbDataReader

            MaelstromDR = MaelstromCommand.ExecuteReader()

            Do While MaelstromDR.Read()

                PurpleCount = PurpleCount + 1

            Loop

            MaelstromDR.Close()

        End Using

        Return PurpleCount


    End Function

    Public Sub sInsertStartEndDates(pTrialStart As Date, pTrialEnd As Date, pPurchased As Boolean)

        Dim sSQLInsert As String

        ' OleDb placeholders are positional, so the three parameters must be added in the same
        ' order as the column list here.
        sSQLInsert = "Insert Into Purple (TrialStart, TrialEnd, Purchased) Values (?, ?, ?)"

        Using MaelstromConnection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)

            MaelstromConnection.Open()

            Dim MaelstromCommand As New OleDb.OleDbCommand(sSQLInsert, MaelstromConnection)

            Dim paramTrialStart As New OleDb.OleDbParameter
            paramTrialStart.OleDbType = OleDb.OleDbType.Date
            paramTrialStart.Value = pTrialStart

            Dim paramTrialEnd As New OleDb.OleDbParameter
            paramTrialEnd.OleDbType = OleDb.OleDbType.Date
            paramTrialEnd.Value = pTrialEnd

            Dim paramPurchased As New OleDb.OleDbParameter
            paramPurchased.OleDbType = OleDb.OleDbType.Boolean
            paramPurchased.Value = pPurchased

            MaelstromCommand.Parameters.Add(paramTrialStart)
            MaelstromCommand.Parameters.Add(paramTrialEnd)
            MaelstromCommand.Parameters.Add(paramPurchased)
            MaelstromCommand.ExecuteNonQuery()

        End Using

    End Sub

    Public Function fnProgramPurchased() As Boolean

        Dim sSQLSELECT As String

        Dim vPurchased As Boolean = False


        ' With more than one row, the loop leaves vPurchased holding the value from the last row
        ' read; an empty table returns False.
        sSQLSELECT = "Select Purchased From Purple"

        Using MaelstromConnection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)

            MaelstromConnection.Open()

            Dim MaelstromCommand As New OleDb.OleDbCommand(sSQLSELECT, MaelstromConnection)

            Dim MaelstromDR As OleDb.OleDbDataReader

            MaelstromDR = MaelstromCommand.ExecuteReader()

            Do While MaelstromDR.Read()

                ' The column value is turned into its text form and CBool parses that text, so a
                ' stored True reads back as True.
                vPurchased = CBool(MaelstromDR.Item(0).ToString())

            Loop

            MaelstromDR.Close()

        End Using

        Return vPurchased


    End Function

    Public Sub sProgramPurchased()

        Dim sSqlUpdate As String
        ' There is no Where clause, so Purchased becomes True on every row in the table.
        sSqlUpdate = "Update Purple Set Purchased = ?"

        Using MaelstromConnection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)

            MaelstromConnection.Open()

            Dim MaelstromCommand As New OleDb.OleDbCommand(sSqlUpdate, MaelstromConnection)
            Dim MaelstromParam_Purchased As New OleDb.OleDbParameter
            MaelstromParam_Purchased.OleDbType = OleDb.OleDbType.Boolean
            MaelstromParam_Purchased.Value = TriState.True
            MaelstromCommand.Parameters.Add(MaelstromParam_Purchased)


            MaelstromCommand.ExecuteNonQuery()

        End Using

    End Sub

End Class
