''' <summary>
''' Keeps category and subcategory names consistent across the database. One method counts the
''' Categories rows with a given name, one inserts a category, and each of the rest renames a
''' category or subcategory in a single table: Categories, SubCategories, Projects, ProjectTasks,
''' TaskDefinition or TaskNames. Every method opens its own connection from the
''' MaelstromConnectionString setting and closes it when its Using block ends, so calls share no
''' state and no transaction spans two calls. A full rename therefore takes one call per table, and
''' the caller picks the order. OleDb fills the ? placeholders by position, so each method adds its
''' parameters in the order the placeholders appear in the SQL, not in the order it builds them.
''' </summary>
Public Class cCategories

    ''' <summary>
    ''' Returns how many Categories rows carry exactly this name rather than a True/False flag, so
    ''' callers test the result against zero. For example, two rows named Work give 2 and an unknown
    ''' name gives 0.
    ''' </summary>
    Public Function fnCategoryExists(ByVal pCategory As String) As Integer
        Dim vCount As Integer = 0
        ' Select * fetches every column even though only the number of rows is used. The single ?
        ' is filled by the one parameter added below.
        Dim vSQL As String = "Select * From Categories Where Category = ?"

        Using vcn As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            vcn.Open()
            With New OleDb.OleDbCommand(vSQL, vcn)
                Dim pms As OleDb.OleDbParameter

                pms = New OleDb.OleDbParameter
                pms.OleDbType = OleDb.OleDbType.WChar
                ' For a variable-length type, Size caps the value sent at 100 characters, so a
                ' longer name is cut to its first 100 characters before the comparison.
                pms.Size = 100
                pms.Value = pCategory
                .Parameters.Add(pms)

                Dim dtr As OleDb.OleDbDataReader = .ExecuteReader
                ' The reader exposes no row count, so rows are counted by reading them one at a
                ' time. The loop body runs once per matching row.
                Do While dtr.Read
                    vCount += 1
                Loop
                ' The reader is closed here, while the connection is still open, before the Using
                ' block disposes the connection.
                dtr.Close()
            End With
        End Using

        ' Assigning to the function name sets the return value. With no matching rows the loop
        ' never runs and 0 is returned.
        fnCategoryExists = vCount

    End Function

    ''' <summary>
    ''' Adds one Categories row with only the Category column set. Nothing here looks for an
    ''' existing row, so calling fnCategoryExists beforehand and checking for zero is how a
    ''' duplicate can be avoided.
    ''' </summary>
    Public Sub sInsertNewCategory(ByVal pCategory As String)
        Dim vSQL As String = "Insert Into Categories (Category) " & _
                      "Values (" & _
                      "?" & _
                      ")"

        Using vcn As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            vcn.Open()
            With New OleDb.OleDbCommand(vSQL, vcn)
                Dim pms As OleDb.OleDbParameter

                pms = New OleDb.OleDbParameter
                pms.OleDbType = OleDb.OleDbType.WChar
                pms.Size = 100
                pms.Value = pCategory
                .Parameters.Add(pms)
            
                ' The affected-row count is discarded, so a failed insert shows up only as an
                ' exception raised from OleDb.
                .ExecuteNonQuery()
            End With
        End Using

    End Sub

    ''' <summary>
    ''' Every Categories row whose Category equals pCurrentCategory takes pEditedCategory. A current
    ''' name that matches nothing changes no rows and raises no error.
    ''' </summary>
    Public Sub sEditCategory(ByVal pCurrentCategory As String, ByVal pEditedCategory As String)
        Dim vSQL As String = "Update Categories " & _
                      "Set Category = ? " & _
                      "Where Category = ?"

        Using vcn As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            vcn.Open()
            With New OleDb.OleDbCommand(vSQL, vcn)
                Dim pms1, pms2 As OleDb.OleDbParameter

                pms1 = New OleDb.OleDbParameter
                pms1.OleDbType = OleDb.OleDbType.WChar
                pms1.Size = 100
                pms1.Value = pCurrentCategory

                pms2 = New OleDb.OleDbParameter
                pms2.OleDbType = OleDb.OleDbType.WChar
                pms2.Size = 100
                pms2.Value = pEditedCategory
                ' The new name is added first and the current name second because the first ? is
                ' the Set value and the second is the Where test. Swapping these two lines would
                ' rename the wrong rows: renaming Work to Home would then turn every Home row into
                ' Work.
                .Parameters.Add(pms2)
                .Parameters.Add(pms1)

                .ExecuteNonQuery()
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Uses the same positional rename as sEditCategory, applied to the Category column of
    ''' SubCategories, so subcategories stay under the renamed category.
    ''' </summary>
    Public Sub sEditSubCategoryCategory(ByVal pCurrentCategory As String, ByVal pEditedCategory As String)
        Dim vSQL As String = "Update SubCategories " & _
                      "Set Category = ? " & _
                      "Where Category = ?"

        Using vcn As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            vcn.Open()
            With New OleDb.OleDbCommand(vSQL, vcn)
                Dim pms1, pms2 As OleDb.OleDbParameter

                pms1 = New OleDb.OleDbParameter
                pms1.OleDbType = OleDb.OleDbType.WChar
                pms1.Size = 100
                pms1.Value = pCurrentCategory

                pms2 = New OleDb.OleDbParameter
                pms2.OleDbType = OleDb.OleDbType.WChar
                pms2.Size = 100
                pms2.Value = pEditedCategory
                .Parameters.Add(pms2)
                .Parameters.Add(pms1)

                .ExecuteNonQuery()
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Carries a category rename into Projects, binding the new name before the current one just as
    ''' sEditCategory does.
    ''' </summary>
    Public Sub sEditProjectCategory(ByVal pCurrentCategory As String, ByVal pEditedCategory As String)
        Dim vSQL As String = "Update Projects " & _
                      "Set Category = ? " & _
                      "Where Category = ?"

        Using vcn As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            vcn.Open()
            With New OleDb.OleDbCommand(vSQL, vcn)
                Dim pms1, pms2 As OleDb.OleDbParameter

                pms1 = New OleDb.OleDbParameter
                pms1.OleDbType = OleDb.OleDbType.WChar
                pms1.Size = 100
                pms1.Value = pCurrentCategory

                pms2 = New OleDb.OleDbParameter
                pms2.OleDbType = OleDb.OleDbType.WChar
                pms2.Size = 100
                pms2.Value = pEditedCategory
                .Parameters.Add(pms2)
                .Parameters.Add(pms1)

                .ExecuteNonQuery()
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Carries a category rename into ProjectTasks, with the same Set-then-Where parameter order.
    ''' </summary>
    Public Sub sEditProjectTaskCategory(ByVal pCurrentCategory As String, ByVal pEditedCategory As String)
        Dim vSQL As String = "Update ProjectTasks " & _
                      "Set Category = ? " & _
                      "Where Category = ?"

        Using vcn As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            vcn.Open()
            With New OleDb.OleDbCommand(vSQL, vcn)
                Dim pms1, pms2 As OleDb.OleDbParameter

                pms1 = New OleDb.OleDbParameter
                pms1.OleDbType = OleDb.OleDbType.WChar
                pms1.Size = 100
                pms1.Value = pCurrentCategory

                pms2 = New OleDb.OleDbParameter
                pms2.OleDbType = OleDb.OleDbType.WChar
                pms2.Size = 100
                pms2.Value = pEditedCategory
                .Parameters.Add(pms2)
                .Parameters.Add(pms1)

                .ExecuteNonQuery()
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Carries a category rename into TaskDefinition, with the same Set-then-Where parameter order.
    ''' </summary>
    Public Sub sEditTaskDefinitionCategory(ByVal pCurrentCategory As String, ByVal pEditedCategory As String)
        Dim vSQL As String = "Update TaskDefinition " & _
                      "Set Category = ? " & _
                      "Where Category = ?"

        Using vcn As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            vcn.Open()
            With New OleDb.OleDbCommand(vSQL, vcn)
                Dim pms1, pms2 As OleDb.OleDbParameter

                pms1 = New OleDb.OleDbParameter
                pms1.OleDbType = OleDb.OleDbType.WChar
                pms1.Size = 100
                pms1.Value = pCurrentCategory

                pms2 = New OleDb.OleDbParameter
                pms2.OleDbType = OleDb.OleDbType.WChar
                pms2.Size = 100
                pms2.Value = pEditedCategory
                .Parameters.Add(pms2)
                .Parameters.Add(pms1)

                .ExecuteNonQuery()
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Carries a category rename into TaskNames. Each per-table rename runs on its own connection,
    ''' so if one call throws partway through a full rename, the tables handled by earlier calls
    ''' keep the new name.
    ''' </summary>
    Public Sub sEditTaskNameCategory(ByVal pCurrentCategory As String, ByVal pEditedCategory As String)
        Dim vSQL As String = "Update TaskNames " & _
                      "Set Category = ? " & _
                      "Where Category = ?"

        Using vcn As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            vcn.Open()
            With New OleDb.OleDbCommand(vSQL, vcn)
                Dim pms1, pms2 As OleDb.OleDbParameter

                pms1 = New OleDb.OleDbParameter
                pms1.OleDbType = OleDb.OleDbType.WChar
                pms1.Size = 100
                pms1.Value = pCurrentCategory

                pms2 = New OleDb.OleDbParameter
                pms2.OleDbType = OleDb.OleDbType.WChar
                pms2.Size = 100
                pms2.Value = pEditedCategory
                .Parameters.Add(pms2)
                .Parameters.Add(pms1)

                .ExecuteNonQuery()
            End With
        End Using
    End Sub


    ''' <summary>
    ''' Matches on SubCategory within its Category, so a subcategory of the same name under another
    ''' category keeps its name.
    ''' </summary>
    Public Sub sEditSubCategory(ByVal pCurrentSubCategory As String, ByVal pEditedSubCategory As String, ByVal pCategory As String)
        ' Three placeholders in order: the new subcategory for Set, then the current subcategory
        ' and the category for the Where test.
        Dim vSQL As String = "Update SubCategories " & _
                      "Set SubCategory = ? " & _
                      "Where SubCategory = ? And Category = ?"

        Using vcn As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            vcn.Open()
            With New OleDb.OleDbCommand(vSQL, vcn)
                Dim pms1, pms2, pms3 As OleDb.OleDbParameter

                pms1 = New OleDb.OleDbParameter
                pms1.OleDbType = OleDb.OleDbType.WChar
                pms1.Size = 100
                pms1.Value = pCurrentSubCategory

                pms2 = New OleDb.OleDbParameter
                pms2.OleDbType = OleDb.OleDbType.WChar
                pms2.Size = 100
                pms2.Value = pEditedSubCategory

                pms3 = New OleDb.OleDbParameter
                pms3.OleDbType = OleDb.OleDbType.WChar
                pms3.Size = 100
                pms3.Value = pCategory
                ' Adding pms2, pms1, pms3 matches Set, the first Where test and the second Where
                ' test. For example, renaming Email to Mail under Work binds Mail, Email, Work.
                .Parameters.Add(pms2)
                .Parameters.Add(pms1)
                .Parameters.Add(pms3)

                .ExecuteNonQuery()
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Carries a subcategory rename into Projects. Like sEditSubCategory, it matches by name within
    ''' the category.
    ''' </summary>
    Public Sub sEditProjectSubCategory(ByVal pCurrentSubCategory As String, ByVal pEditedSubCategory As String, ByVal pCategory As String)
        ' pCategory is compared with the Category value as it currently stands in Projects. If the
        ' category has already been renamed in this table, the new category name must be passed,
        ' or no rows match.
        Dim vSQL As String = "Update Projects " & _
                      "Set SubCategory = ? " & _
                      "Where SubCategory = ? And Category = ?"

        Using vcn As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            vcn.Open()
            With New OleDb.OleDbCommand(vSQL, vcn)
                Dim pms1, pms2, pms3 As OleDb.OleDbParameter

                pms1 = New OleDb.OleDbParameter
                pms1.OleDbType = OleDb.OleDbType.WChar
                pms1.Size = 100
                pms1.Value = pCurrentSubCategory

                pms2 = New OleDb.OleDbParameter
                pms2.OleDbType = OleDb.OleDbType.WChar
                pms2.Size = 100
                pms2.Value = pEditedSubCategory

                pms3 = New OleDb.OleDbParameter
                pms3.OleDbType = OleDb.OleDbType.WChar
                pms3.Size = 100
                pms3.Value = pCategory
                ' The order is new subcategory, old subcategory, category. Adding pms1 first would
                ' make the Set write the old name and the Where look for the new one.
                .Parameters.Add(pms2)
                .Parameters.Add(pms1)
                .Parameters.Add(pms3)

                .ExecuteNonQuery()
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Carries a subcategory rename into ProjectTasks, matching by name within the category.
    ''' </summary>
    Public Sub sEditProjectTaskSubCategory(ByVal pCurrentSubCategory As String, ByVal pEditedSubCategory As String, ByVal pCategory As String)
        ' Because the Where also tests Category, this must run with the category name that
        ' ProjectTasks holds at the time of the call.
        Dim vSQL As String = "Update ProjectTasks " & _
                      "Set SubCategory = ? " & _
                      "Where SubCategory = ? And Category = ?"

        Using vcn As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            vcn.Open()
            With New OleDb.OleDbCommand(vSQL, vcn)
                Dim pms1, pms2, pms3 As OleDb.OleDbParameter

                pms1 = New OleDb.OleDbParameter
                pms1.OleDbType = OleDb.OleDbType.WChar
                pms1.Size = 100
                pms1.Value = pCurrentSubCategory

                pms2 = New OleDb.OleDbParameter
                pms2.OleDbType = OleDb.OleDbType.WChar
                pms2.Size = 100
                pms2.Value = pEditedSubCategory

                pms3 = New OleDb.OleDbParameter
                pms3.OleDbType = OleDb.OleDbType.WChar
                pms3.Size = 100
                pms3.Value = pCategory
                ' Same binding order as sEditSubCategory. With only two of the three parameters
                ' added, the statement could not be run.
                .Parameters.Add(pms2)
                .Parameters.Add(pms1)
                .Parameters.Add(pms3)

                .ExecuteNonQuery()
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Carries a subcategory rename into TaskDefinition, matching by name within the category.
    ''' </summary>
    Public Sub sEditTaskDefinitionSubCategory(ByVal pCurrentSubCategory As String, ByVal pEditedSubCategory As String, ByVal pCategory As String)
        ' Both the subcategory and the category must match exactly for a TaskDefinition row to
        ' change. Rows that share the subcategory name under other categories stay as they are.
        Dim vSQL As String = "Update TaskDefinition " & _
                      "Set SubCategory = ? " & _
                      "Where SubCategory = ? And Category = ?"

        Using vcn As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            vcn.Open()
            With New OleDb.OleDbCommand(vSQL, vcn)
                Dim pms1, pms2, pms3 As OleDb.OleDbParameter

                pms1 = New OleDb.OleDbParameter
                pms1.OleDbType = OleDb.OleDbType.WChar
                pms1.Size = 100
                pms1.Value = pCurrentSubCategory

                pms2 = New OleDb.OleDbParameter
                pms2.OleDbType = OleDb.OleDbType.WChar
                pms2.Size = 100
                pms2.Value = pEditedSubCategory

                pms3 = New OleDb.OleDbParameter
                pms3.OleDbType = OleDb.OleDbType.WChar
                pms3.Size = 100
                pms3.Value = pCategory
                ' The new name fills Set, and the current subcategory and category fill the two
                ' Where tests, in that order.
                .Parameters.Add(pms2)
                .Parameters.Add(pms1)
                .Parameters.Add(pms3)

                .ExecuteNonQuery()
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Carries a subcategory rename into TaskNames, matching by name within the category.
    ''' </summary>
    Public Sub sEditTaskNameSubCategory(ByVal pCurrentSubCategory As String, ByVal pEditedSubCategory As String, ByVal pCategory As String)
        ' Last of the per-table subcategory renames. Like the category renames, each call commits
        ' on its own connection, with no link to the other calls.
        Dim vSQL As String = "Update TaskNames " & _
                      "Set SubCategory = ? " & _
                      "Where SubCategory = ? And Category = ?"

        Using vcn As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            vcn.Open()
            With New OleDb.OleDbCommand(vSQL, vcn)
                Dim pms1, pms2, pms3 As OleDb.OleDbParameter

                pms1 = New OleDb.OleDbParameter
                pms1.OleDbType = OleDb.OleDbType.WChar
                pms1.Size = 100
                pms1.Value = pCurrentSubCategory

                pms2 = New OleDb.OleDbParameter
                pms2.OleDbType = OleDb.OleDbType.WChar
                pms2.Size = 100
                pms2.Value = pEditedSubCategory

                pms3 = New OleDb.OleDbParameter
                pms3.OleDbType = OleDb.OleDbType.WChar
                pms3.Size = 100
                pms3.Value = pCategory
                .Parameters.Add(pms2)
                .Parameters.Add(pms1)
                .Parameters.Add(pms3)

                ' A Where test that matches nothing is not an error. ExecuteNonQuery's row count
                ' is dropped, so the caller cannot tell whether any TaskNames row changed.
                .ExecuteNonQuery()
            End With
        End Using
    End Sub

End Class
