' Shows a dialog that records an excuse for a task in the Excuses table. The caller fills the
' public fields with the task's context. OK, or Enter in the text box, then checks that the excuse
' has at least three characters, inserts one row through sInsertExcuse and closes the dialog.
' FormClosing disposes the form.
Imports System.Data.OleDb

Public Class frmExcuses

    ''' <summary>
    ''' Context for the inserted row; any field the caller leaves unset is stored with the default
    ''' shown here.
    ''' </summary>
    Public strCategory As String = ""
    Public strSubCategory As String = ""
    Public intTaskID As Integer = 0
    Public strTask As String = ""
    Public intProjectID As Integer = 0
    Public strClass As String = ""

    ''' <summary>
    ''' Inserts one row, opening and closing its own connection inside Using; errors from Open or
    ''' ExecuteNonQuery are not caught here.
    ''' </summary>
    Private Sub sInsertExcuse(ByVal pCategory As String, ByVal pSubCategory As String, _
                              ByVal pClass As String, ByVal pProjectID As Long, _
                              ByVal pTaskID As Long, ByVal pTask As String, _
                              ByVal pExcuse As String)

        Dim strSQL As String

        strSQL = "Insert Into Excuses (Category, SubCategory, Class, ProjectID, " & _
                 "TaskID, Task, Excuse) Values (?, ?, ?, ?, ?, ?, ?)"

        Using cnn = New OleDbConnection(My.Settings.MaelstromConnectionString)

            'Start Cmd
            cnn.Open()
            ' The OleDb placeholders are positional, so the Add calls below must stay in the
            ' column order of the SQL.
            Dim cmd = New OleDbCommand(strSQL, cnn)

            Dim pmsCategory As New OleDbParameter
            pmsCategory.OleDbType = OleDbType.WChar
            pmsCategory.Size = 100
            pmsCategory.Value = pCategory

            Dim pmsSubCategory As New OleDbParameter
            pmsSubCategory.OleDbType = OleDbType.WChar
            pmsSubCategory.Size = 100
            pmsSubCategory.Value = pSubCategory

            Dim pmsClass As New OleDbParameter
            pmsClass.OleDbType = OleDbType.WChar
            pmsClass.Size = 10
            pmsClass.Value = pClass

            Dim pmsProjectID As New OleDbParameter
            ' The Integer IDs arrive widened to Long and are sent with the Double parameter type.
            pmsProjectID.OleDbType = OleDbType.Double
            pmsProjectID.Value = pProjectID

            Dim pmsTaskID As New OleDbParameter
            pmsTaskID.OleDbType = OleDbType.Double
            pmsTaskID.Value = pTaskID

            Dim pmsTask As New OleDbParameter
            pmsTask.OleDbType = OleDbType.WChar
            pmsTask.Size = 100
            pmsTask.Value = pTask


            Dim pmsExcuse As New OleDbParameter
            pmsExcuse.OleDbType = OleDbType.WChar
            pmsExcuse.Size = 100
            pmsExcuse.Value = pExcuse

            cmd.Parameters.Add(pmsCategory)
            cmd.Parameters.Add(pmsSubCategory)
            cmd.Parameters.Add(pmsClass)
            cmd.Parameters.Add(pmsProjectID)
            cmd.Parameters.Add(pmsTaskID)
            cmd.Parameters.Add(pmsTask)
            cmd.Parameters.Add(pmsExcuse)

            cmd.ExecuteNonQuery()


        End Using


    End Sub


    Private Sub frmExcuses_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dispose()
    End Sub

    Private Sub frmExcuses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BackColor = Color.Cornsilk
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Text shorter than three characters, such as "ok", keeps the dialog open and writes
        ' nothing.
        If Len(txtExcuse.Text) < 3 Then
            txtExcuse.Focus()
            Exit Sub
        End If

        Call sInsertExcuse(strCategory, strSubCategory, strClass, intProjectID, intTaskID, strTask, txtExcuse.Text)

        ' Close ends the dialog (FormClosing disposes it); a modal dialog that disposes itself
        ' leaves its owner disabled under Mono.
        Close()


    End Sub

    ''' <summary>
    ''' Reacts only to Enter and repeats btnOK's check, insert and close steps.
    ''' </summary>
    Private Sub txtExcuse_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtExcuse.KeyUp

        If e.KeyCode = Keys.Enter Then
            ' Enter may already have put a line break in the text, so CR and LF are removed before
            ' the length check and the insert.
            txtExcuse.Text = Replace(txtExcuse.Text, vbCr, vbNullString)
            txtExcuse.Text = Replace(txtExcuse.Text, vbLf, vbNullString)
            If Len(txtExcuse.Text) < 3 Then
                txtExcuse.Focus()
                Exit Sub
            End If

            Call sInsertExcuse(strCategory, strSubCategory, strClass, intProjectID, intTaskID, strTask, txtExcuse.Text)

            Close()
        End If


    End Sub
End Class
