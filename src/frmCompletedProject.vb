Imports System.Globalization
Imports System.Data
Imports System.Data.OleDb

Public Class frmCompletedProject
    ''' <summary>
    ''' The caller must set this before the form loads, because Load reads it to fetch the project
    ''' and its tasks.
    ''' </summary>
    Public intProjectID As Integer = 0
    Dim strProject As String = ""
    Dim strCategory As String = ""
    Dim strSubCategory As String = ""
    Dim intTaskID As Integer = 0
    Dim strTask As String = ""
    Dim bindingSource1 As New BindingSource()
    Dim dataAdapter As New OleDbDataAdapter()
    Dim taskReader As OleDbDataReader
    Dim intTaskRowIndex As Integer = -1
    Dim strProjectTask As String = ""

    Dim bindingSource2 As New BindingSource()
    Dim dataAdapterNotes As New OleDbDataAdapter()
    Dim intDiaryID As Integer = 0
    Dim intRowIndex As Integer = -1

    Dim bindingSource3 As New BindingSource()
    Dim dataAdapterListItems As New OleDbDataAdapter()
    Dim intListItemID As Integer = 0
    Dim intListRowIndex As Integer = -1


    Private Sub GetData(ByVal selectCommand As String, ByVal pProjectId As Integer)
        dgvProjectTasks.Columns.Clear()
        ' Loading the table can fire RowEnter for the first row, which sets intTaskID again. If
        ' there are no tasks, it stays 0 and the note and list queries run with 0.
        intTaskID = 0
        ' === ProjectTasks ===

        Using connection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            connection.Open()

            ' Create a new data adapter based on the specified query.
            dataAdapter = New OleDbDataAdapter(selectCommand, connection)
            ' OLE DB binds "?" parameters by position, not by name, so the add order must match
            ' the query.
            dataAdapter.SelectCommand.Parameters.AddWithValue("?", pProjectId)

            ' Populate a new data table and bind it to the BindingSource.
            Dim table As New DataTable
            table.Locale = CultureInfo.InvariantCulture
            dataAdapter.Fill(table)
            bindingSource1.DataSource = table
            ' The grid makes the new table's columns only when its data source is set again.
            dgvProjectTasks.DataSource = Nothing
            dgvProjectTasks.DataSource = bindingSource1

            If table.Rows.Count > 0 Then
                ' The empty-list label sits over the grid and is shown only when the project has
                ' no tasks.
                lblNoProjectTasks.Visible = False
            Else
                lblNoProjectTasks.Visible = True
            End If
        End Using
    End Sub
    Public Sub sRefreshProjectTasks()
        GetData("Select TaskID, ProjectTask, DateStart, DateEnd, RunTime From ProjectTasks Where ProjectID = ? Order By TaskOrder", intProjectID)
        ' These column indexes follow the column order of the SELECT above. Reordering that SELECT
        ' shifts which column each setting applies to.
        dgvProjectTasks.Columns(0).Visible = False
        dgvProjectTasks.Columns(1).Width = 250
        dgvProjectTasks.Columns(2).Width = 70
        dgvProjectTasks.Columns(2).HeaderText = "Started"
        dgvProjectTasks.Columns(3).Width = 70
        dgvProjectTasks.Columns(3).HeaderText = "Completed"
        dgvProjectTasks.Columns(4).Width = 157
        dgvProjectTasks.Columns(4).HeaderText = "Time To Complete"
    End Sub
    Private Sub sGetNotes()
        Dim strSQLNotes As String = ""
        strSQLNotes = "Select DiaryID, DiaryItem From ProjectTaskDiary Where ProjectID = ? And TaskID = ?"
        dgvDiary.Columns.Clear()
        intDiaryID = 0

        Using connection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            connection.Open()

            ' Create a new data adapter based on the specified query.
            dataAdapterNotes = New OleDbDataAdapter(strSQLNotes, connection)
            ' ProjectID is added first and TaskID second, matching the order of the placeholders
            ' in strSQLNotes.
            dataAdapterNotes.SelectCommand.Parameters.AddWithValue("?", intProjectID)
            dataAdapterNotes.SelectCommand.Parameters.AddWithValue("?", intTaskID)


            ' Populate a new data table and bind it to the BindingSource.
            Dim table As New DataTable
            table.Locale = CultureInfo.InvariantCulture
            dataAdapterNotes.Fill(table)
            bindingSource2.DataSource = table
            ' The grid makes the new table's columns only when its data source is set again.
            dgvDiary.DataSource = Nothing
            dgvDiary.DataSource = bindingSource2

        End Using
    End Sub
    Private Sub sGetListItems()
        Dim strSQLLists As String = ""
        strSQLLists = "Select ListID, ListItem From ProjectTaskLists Where ProjectID = ? And TaskID = ?"
        dgvList.Columns.Clear()
        intListItemID = 0

        Using connection As New OleDbConnection(My.Settings.MaelstromConnectionString)
            connection.Open()

            ' Create a new data adapter based on the specified query.
            dataAdapterListItems = New OleDbDataAdapter(strSQLLists, connection)
            dataAdapterListItems.SelectCommand.Parameters.AddWithValue("?", intProjectID)
            dataAdapterListItems.SelectCommand.Parameters.AddWithValue("?", intTaskID)


            ' Populate a new data table and bind it to the BindingSource.
            Dim table As New DataTable
            table.Locale = CultureInfo.InvariantCulture
            dataAdapterListItems.Fill(table)
            bindingSource3.DataSource = table
            ' The grid makes the new table's columns only when its data source is set again.
            dgvList.DataSource = Nothing
            dgvList.DataSource = bindingSource3
        End Using
    End Sub
    Private Sub sSetProjectTaskParameterVariables(ByVal pProjectId As Double)
        '=== Read in program parameter details to initialise variables ===
        Using cn As New OleDbConnection(My.Settings.MaelstromConnectionString)
            cn.Open()
            Dim sql As String = "Select Project, Category, SubCategory From Projects Where ProjectID = ?"

            ' NOTE: SELECT input parameters are ALWAYS passed as positional parameters in the order they appear in the statement.
            'When you use parameters with OLE DB, remember that the OLE DB provider doesn't pass parameters to the command by name
            'but only as positional parameters. In other words, the order in which parameters are added to the 
            'OleDbParameterCollection is important and should match the order of the parameters in the query.
            Dim cmd As New OleDbCommand(sql, cn)
            Dim paramProjectID As New OleDbParameter
            paramProjectID.OleDbType = OleDbType.Double
            paramProjectID.Value = pProjectId
            cmd.Parameters.Add(paramProjectID)

            Dim drParameterDetails As OleDbDataReader = cmd.ExecuteReader()
            While drParameterDetails.Read()
                strProject = drParameterDetails(0).ToString
                strCategory = drParameterDetails(1).ToString
                strSubCategory = drParameterDetails(2).ToString
            End While
            drParameterDetails.Close()
        End Using
    End Sub
    Private Sub frmCompletedProject_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Me.BackColor = Color.Cornsilk
        sSetProjectTaskParameterVariables(intProjectID)

        ' The grids are bound before any table is loaded, so each Fill makes its grid generate
        ' columns. The Columns(n) settings that follow each load depend on that, and would fail if
        ' the binding came later.
        dgvProjectTasks.DataSource = Me.bindingSource1


        dgvDiary.DataSource = Me.bindingSource2
        dgvList.DataSource = Me.bindingSource3

        Me.BackColor = Color.Cornsilk
        sRefreshProjectTasks()

        sGetNotes()
        ' sGetNotes clears the grid's columns, so the hidden ID, width and header must be set
        ' again after every load. The same applies in RowEnter.
        dgvDiary.Columns(0).Visible = False
        dgvDiary.Columns(1).Width = 252
        dgvDiary.Columns(1).HeaderText = "Notes"

        sGetListItems()
        dgvList.Columns(0).Visible = False
        dgvList.Columns(1).Width = 252
        dgvList.Columns(1).HeaderText = "List Items"

        TabPage1.BackColor = Color.Cornsilk
        TabPage2.BackColor = Color.Cornsilk

        lblTitle.Text = strCategory & " " & strSubCategory & ": " & strProject
    End Sub
    Private Sub dgvProjectTasks_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProjectTasks.RowEnter
        intTaskID = dgvProjectTasks.Rows(e.RowIndex).Cells(0).Value
        strProjectTask = dgvProjectTasks.Rows(e.RowIndex).Cells(1).Value
        intTaskRowIndex = e.RowIndex
        sGetNotes()
        dgvDiary.Columns(0).Visible = False
        dgvDiary.Columns(1).Width = 252
        dgvDiary.Columns(1).HeaderText = "Notes"

        sGetListItems()
        dgvList.Columns(0).Visible = False
        dgvList.Columns(1).Width = 252
        dgvList.Columns(1).HeaderText = "List Items"

    End Sub

    Private Sub btnPrintNotes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrintNotes.Click
        ' The print form receives the IDs through public fields set before Show. intTaskID is the
        ' ID of the task row entered most recently.
        Dim frmPrintNotes As New frmProjectTaskNotes
        frmPrintNotes.intProjectID = intProjectID
        frmPrintNotes.intTaskID = intTaskID
        frmPrintNotes.Show()
    End Sub

    Private Sub btnPrintList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrintList.Click
        Dim frmPrintList As New frmProjectTaskList
        frmPrintList.intProjectID = intProjectID
        frmPrintList.intTaskID = intTaskID
        frmPrintList.Show()
    End Sub

    Private Sub btnPrintListOfTasks_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrintListOfTasks.Click
        Dim frmPrintProjectTasks As New frmListOfCompProjectTasks
        frmPrintProjectTasks.intProjectID = intProjectID
        frmPrintProjectTasks.Show()
    End Sub

End Class
