''' <summary>
''' Lets the user narrow completed projects by category and then by sub-category, and open one of
''' them in frmCompletedProject. On load the category list is filled. Choosing a category reloads
''' the sub-categories. Choosing a sub-category runs sRefreshProjectList, which passes both combo
''' texts to GetProjects as positional query parameters. RowEnter records the ProjectID of the
''' entered row, and the details button hands that ID to the new form.
''' </summary>
Public Class frmViewCompletedProject
    Private ProjectBindingSource As New BindingSource
    Private ProjectDataAdapter As New OleDb.OleDbDataAdapter
    ''' <summary>
    ''' ID of the grid row last entered. It is 0 after each reload until a row is entered, and it is
    ''' the value passed to the details form.
    ''' </summary>
    Private intProjectID As Integer = 0
    Private strProject As String = ""

    'Get categories
    Private Sub sGetCategories()
        ' Cleared first so that reloading does not duplicate entries. Only the first column of
        ' each Categories row is listed.
        cboCategories.Items.Clear()
        Using ProjectConnection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            ProjectConnection.Open()
            Dim selectCommand As String = "Select * From Categories"

            Dim categoryCommand As New OleDb.OleDbCommand(selectCommand, ProjectConnection)
            Dim categoryReader As OleDb.OleDbDataReader = categoryCommand.ExecuteReader()

            Do While categoryReader.Read()
                cboCategories.Items.Add(categoryReader(0).ToString)
            Loop
            categoryReader.Close()

        End Using
    End Sub
    'Get sub-categories - filtered by category
    Private Sub sGetSubCategories(ByVal pCategory As String)
        ' Cleared so that a sub-category from the previous category cannot stay selected. The
        ' sub-category handler ignores empty text.
        cboSubCategories.Text = ""
        cboSubCategories.Items.Clear()
        Using SubCategoryConnection As New OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            SubCategoryConnection.Open()

            Dim Subcommand As String
            Dim parameterSub As OleDb.OleDbParameter

            ' OLE DB binds "?" placeholders by position, so this single parameter supplies the
            ' category, as wide text of up to 100 characters.
            Subcommand = "Select SubCategory From SubCategories Where Category = ?"

            Dim SubcategoryCommand As New OleDb.OleDbCommand(Subcommand, SubCategoryConnection)

            parameterSub = New OleDb.OleDbParameter
            parameterSub.OleDbType = OleDb.OleDbType.WChar
            parameterSub.Size = 100
            parameterSub.Value = pCategory
            SubcategoryCommand.Parameters.Add(parameterSub)

            Dim SubcategoryReader As OleDb.OleDbDataReader = SubcategoryCommand.ExecuteReader()

            Do While SubcategoryReader.Read()
                cboSubCategories.Items.Add(SubcategoryReader(0).ToString) 'SubCategory
            Loop

            SubcategoryReader.Close()
        End Using
    End Sub
    'Get completed projects
    Private Sub GetProjects(ByVal selectCommand As String, ByVal ParamArray parameterValues() As String)
        dgvProjects.Columns.Clear()  'Ensure new columns can be added without error
        ' Reset so that no ID from the previous list survives. RowEnter sets it again when a row
        ' of the new list is entered.
        intProjectID = 0
        Using ProjectConnection As New System.Data.OleDb.OleDbConnection(My.Settings.MaelstromConnectionString)
            ProjectConnection.Open()

            ' Create the dataadapter using the default select command.
            ProjectDataAdapter = New System.Data.OleDb.OleDbDataAdapter(selectCommand, ProjectConnection)
            For Each parameterValue As String In parameterValues
                ' Values are bound in order, not by name, so parameterValues must follow the order
                ' of the "?" marks in selectCommand.
                ProjectDataAdapter.SelectCommand.Parameters.AddWithValue("?", parameterValue)
            Next

            ' Create and fill the DataTable.
            Dim ProjectDataTable As New DataTable()
            ProjectDataTable.Locale = System.Globalization.CultureInfo.InvariantCulture
            ProjectDataAdapter.Fill(ProjectDataTable)
            ' Set the data source to the source BindingSource.
            ProjectBindingSource.DataSource = ProjectDataTable
            ' The grid makes the new table's columns only when its data source is set again.
            dgvProjects.DataSource = Nothing
            dgvProjects.DataSource = ProjectBindingSource

            ' An empty result shows the notice and disables Details, so the button cannot open a
            ' project with a zero ID from this list.
            If ProjectDataTable.Rows.Count <= 0 Then
                lblNoProjects.Visible = True
                btnDetails.Enabled = False
            Else
                lblNoProjects.Visible = False
                btnDetails.Enabled = True
            End If
        End Using
    End Sub
    Public Sub sRefreshProjectList()
        Dim strCommand As String = "Select ProjectID, Project, DateStart, DateEnd, TotalTime From Projects Where Status = 'Done'" & _
                                    " And Category = ? And SubCategory = ?"
        ' The category text fills the first "?" and the sub-category text fills the second.
        GetProjects(strCommand, cboCategories.Text, cboSubCategories.Text)

        ' Column indexes follow the SELECT list: 0 is ProjectID, 1 is Project, 2 is DateStart, 3
        ' is DateEnd and 4 is TotalTime. ProjectID is hidden but RowEnter still reads it, so
        ' reordering the query breaks both places.
        dgvProjects.Columns(0).Visible = False

        dgvProjects.Columns(1).Width = 250

        dgvProjects.Columns(2).Width = 70
        dgvProjects.Columns(2).HeaderText = "Started"

        dgvProjects.Columns(3).Width = 70
        dgvProjects.Columns(3).HeaderText = "Completed"

        dgvProjects.Columns(4).Width = 157
        dgvProjects.Columns(4).HeaderText = "Time To Complete"

    End Sub
    Private Sub frmViewCompletedProject_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BackColor = Color.Cornsilk
        dgvProjects.DataSource = ProjectBindingSource
        sGetCategories()
    End Sub

    Private Sub cboCategories_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCategories.SelectedIndexChanged
        ' Ignores selection changes that leave the text empty, so sub-categories are never queried
        ' for a blank category.
        If Len(cboCategories.Text) <= 0 Then Exit Sub
        sGetSubCategories(cboCategories.Text)
    End Sub

    Private Sub cboSubCategories_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSubCategories.SelectedIndexChanged
        If Len(cboSubCategories.Text) <= 0 Then Exit Sub
        sRefreshProjectList()
    End Sub

    Private Sub dgvProjects_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProjects.RowEnter
        ' Takes the ID from hidden column 0 and the name from column 1 of the entered row.
        intProjectID = CInt(dgvProjects.Rows(e.RowIndex).Cells(0).Value)
        strProject = CStr(dgvProjects.Rows(e.RowIndex).Cells(1).Value)
        btnDetails.Enabled = True
    End Sub

    Private Sub btnDetails_Click(sender As Object, e As EventArgs) Handles btnDetails.Click
        Dim vForm As New frmCompletedProject
        vForm.intProjectID = intProjectID
        vForm.Show()
        ' The list form is disposed once the details form is shown, so reaching the list again
        ' needs a new instance.
        Dispose()
    End Sub
End Class
