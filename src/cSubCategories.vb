''' <summary>
''' Looks up and adds rows of the SubCategories table, where each subcategory is paired with a
''' category. fnSubCategoryExists counts matching pairs so a caller can check for a duplicate before
''' calling sInsertNewSubCategory, which does no check of its own. Both methods open their own
''' connection from the Maelstrom connection string and bind two positional text parameters.
''' </summary>
Public Class cSubCategories

    Public Function fnSubCategoryExists(pSubCategory As String, pCategory As String) As Integer

        Dim sSQLSELECT As String

        Dim SubCategoryCount As Integer = 0


        ' The result is the number of matching rows rather than a Boolean: 0 means the pair is
        ' absent, and a count above 1 means it was inserted more than once.
        sSQLSELECT = "Select SubCategory From SubCategories Where SubCategory = ? And Category = ?"

        Using MaelstromConnection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)

            MaelstromConnection.Open()

            Dim MaelstromCommand As New OleDb.OleDbCommand(sSQLSELECT, MaelstromConnection)

            Dim MaelstromDR As OleDb.OleDbDataReader

            Dim paramSubCategory As New OleDb.OleDbParameter
            paramSubCategory.OleDbType = OleDb.OleDbType.WChar
            ' For a WChar parameter, Size caps how many characters are sent, so text longer than
            ' 100 characters is compared in shortened form.
            paramSubCategory.Size = 100
            paramSubCategory.Value = pSubCategory

            Dim paramCategory As New OleDb.OleDbParameter
            paramCategory.OleDbType = OleDb.OleDbType.WChar
            paramCategory.Size = 100
            paramCategory.Value = pCategory

            MaelstromCommand.Parameters.Add(paramSubCategory)
            MaelstromCommand.Parameters.Add(paramCategory)

            MaelstromDR = MaelstromCommand.ExecuteReader()

            Do While MaelstromDR.Read()

                SubCategoryCount = SubCategoryCount + 1

            Loop

            MaelstromDR.Close()

        End Using

        Return SubCategoryCount

    End Function

    Public Sub sInsertNewSubCategory(pSubCategory As String, pCategory As String)

        Dim sSQLInsert As String

        sSQLInsert = "Insert Into SubCategories (SubCategory, Category) Values (?, ?)"

        Using MaelstromConnection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)

            MaelstromConnection.Open()

            Dim MaelstromCommand As New OleDb.OleDbCommand(sSQLInsert, MaelstromConnection)

            Dim paramSubCategory As New OleDb.OleDbParameter
            paramSubCategory.OleDbType = OleDb.OleDbType.WChar
            paramSubCategory.Size = 100
            paramSubCategory.Value = pSubCategory

            Dim paramCategory As New OleDb.OleDbParameter
            paramCategory.OleDbType = OleDb.OleDbType.WChar
            paramCategory.Size = 100
            paramCategory.Value = pCategory

            ' Parameters bind by position, so the subcategory must be added before the category to
            ' match the column list.
            MaelstromCommand.Parameters.Add(paramSubCategory)
            MaelstromCommand.Parameters.Add(paramCategory)


            MaelstromCommand.ExecuteNonQuery()

        End Using

    End Sub
End Class
