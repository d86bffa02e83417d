' A Windows Forms dialog for defining tasks, each filed under a category and a subcategory, with a
' duration in days, hours and minutes, a recurrence frequency and a priority. The three combo
' boxes cascade. Picking a category loads its subcategories, picking a subcategory loads its task
' names, and picking a task loads its stored definition into the remaining controls. Each lookup
' opens its own OleDb connection from the settings connection string and reads rows with
' positional ? parameters. Names typed but not yet stored are inserted on LostFocus through
' cCategories, cSubCategories and cTasks. GotFocus handlers push focus back to an empty parent
' combo so the chain is filled in order, and Accept inserts or updates the definition and then
' asks frmMain to refresh.
Imports System.Data.OleDb

Public Class frmNewTask
#Region "Methods"

	''' <summary>
	''' Fills cboTasks with the task names stored for one category and subcategory pair. The text
	''' and items are cleared first, so a pair with no rows leaves an empty list instead of the
	''' previous pair's tasks.
	''' </summary>
	Private Sub sGetTasks(ByVal pCategory As String, ByVal pSubCategory As String)

		cboTasks.Text = ""
		cboTasks.Items.Clear()
		Dim oCmd As OleDb.OleDbCommand
		Dim oParam As OleDbParameter
		Dim oParamSubCategory As OleDbParameter
		Dim sSQL As String
		Dim oDr As OleDbDataReader

		' Using closes the connection even if the query throws, so each call leaves no open
		' connection behind.
		Using oCon = New OleDbConnection(My.Settings.MaelstromConnectionString)
			oCon.Open()

			sSQL = "Select TaskName From TaskNames " & _
						 "Where Category = ? And SubCategory = ?"
			oCmd = New OleDbCommand(sSQL, oCon)
			oParam = New OleDbParameter
			oParam.OleDbType = OleDb.OleDbType.WChar
			oParam.Size = 100
			oParam.Value = pCategory

			oParamSubCategory = New OleDbParameter
			oParamSubCategory.OleDbType = OleDb.OleDbType.WChar
			oParamSubCategory.Size = 100
			oParamSubCategory.Value = pSubCategory

			' OleDb binds ? placeholders by position, not by name, so these Add calls must stay in
			' the same order as Category and SubCategory in the SQL.
			oCmd.Parameters.Add(oParam)
			oCmd.Parameters.Add(oParamSubCategory)

			oDr = oCmd.ExecuteReader
			Do While oDr.Read = True
				cboTasks.Items.Add(oDr(0).ToString)
			Loop
			oDr.Close()
		End Using


	End Sub

	''' <summary>
	''' Loads one stored definition into the duration, frequency, day or date, and priority
	''' controls. Afterwards it enables editing and the Delete and Accept buttons.
	''' </summary>
	Private Sub sGetTaskDefinitionNumbers(ByVal pTask As String, ByVal pCategory As String, ByVal pSubCategory As String)

		Dim oCmd As OleDb.OleDbCommand
		Dim oParam As OleDbParameter
		Dim oParamCategory As OleDbParameter
		Dim oParamSubCategory As OleDbParameter
		Dim sSQL As String
		Dim oDr As OleDbDataReader

		Using oCon = New OleDbConnection(My.Settings.MaelstromConnectionString)
			oCon.Open()

			' Select * is read by ordinal below, so the TaskDefinition column order is a
			' dependency. Columns 3 to 5 hold days, hours and minutes, 6 the frequency text, 7 the
			' start date, 8 the day of month, 9 the weekday and 10 the priority.
			sSQL = "Select * From TaskDefinition " & _
						 "Where Task = ? And Category = ? And SubCategory = ?"
			oCmd = New OleDbCommand(sSQL, oCon)
			oParam = New OleDbParameter
			oParam.OleDbType = OleDb.OleDbType.WChar
			oParam.Size = 100
			oParam.Value = pTask

			oParamCategory = New OleDbParameter
			oParamCategory.OleDbType = OleDb.OleDbType.WChar
			oParamCategory.Size = 100
			oParamCategory.Value = pCategory

			oParamSubCategory = New OleDbParameter
			oParamSubCategory.OleDbType = OleDb.OleDbType.WChar
			oParamSubCategory.Size = 100
			oParamSubCategory.Value = pSubCategory

			oCmd.Parameters.Add(oParam)
			oCmd.Parameters.Add(oParamCategory)
			oCmd.Parameters.Add(oParamSubCategory)

			oDr = oCmd.ExecuteReader
			' If several rows match, each pass overwrites the controls, so the last row wins. If
			' none match, the controls keep whatever they showed before.
			Do While oDr.Read = True
				txtDays.Text = oDr(3).ToString
				txtHours.Text = oDr(4).ToString
				txtMinutes.Text = oDr(5).ToString
				cboFrequency.Text = oDr(6).ToString
				' The day list and the date picker are hidden and reset first, so only the control
				' that fits this row's frequency ends up visible.
				cboDayDate.Visible = False
				cboDayDate.Items.Clear()
				dtpFrequency.Visible = False
				dtpFrequency.Value = Now()

				' Matches on the frequency's display text, so these strings must equal the
				' cboFrequency item texts exactly. sSaveOrUpdate and
				' cboFrequency_SelectedIndexChanged branch on the item index instead.
				Select Case cboFrequency.Text
					Case "Once on...", "Daily beginning...", "Twice yearly beginning...", "Once a year on..."
						dtpFrequency.Visible = True
						' The stored value is read as text and assigned to the Date property,
						' which relies on an implicit string-to-Date conversion.
						dtpFrequency.Value = oDr(7).ToString
					Case "Weekly on...", "Bi-weekly on..."
						cboDayDate.Items.Add("Sunday")
						cboDayDate.Items.Add("Monday")
						cboDayDate.Items.Add("Tuesday")
						cboDayDate.Items.Add("Wednesday")
						cboDayDate.Items.Add("Thursday")
						cboDayDate.Items.Add("Friday")
						cboDayDate.Items.Add("Saturday")
						cboDayDate.Visible = True
						cboDayDate.Text = oDr(9).ToString
					Case "Monthly on..."
						cboDayDate.Items.Add("1")
						cboDayDate.Items.Add("2")
						cboDayDate.Items.Add("3")
						cboDayDate.Items.Add("4")
						cboDayDate.Items.Add("5")
						cboDayDate.Items.Add("6")
						cboDayDate.Items.Add("7")
						cboDayDate.Items.Add("8")
						cboDayDate.Items.Add("9")
						cboDayDate.Items.Add("10")
						cboDayDate.Items.Add("11")
						cboDayDate.Items.Add("12")
						cboDayDate.Items.Add("13")
						cboDayDate.Items.Add("14")
						cboDayDate.Items.Add("15")
						cboDayDate.Items.Add("16")
						cboDayDate.Items.Add("17")
						cboDayDate.Items.Add("18")
						cboDayDate.Items.Add("19")
						cboDayDate.Items.Add("20")
						cboDayDate.Items.Add("21")
						cboDayDate.Items.Add("22")
						cboDayDate.Items.Add("23")
						cboDayDate.Items.Add("24")
						cboDayDate.Items.Add("25")
						cboDayDate.Items.Add("26")
						cboDayDate.Items.Add("27")
						cboDayDate.Items.Add("28")
						cboDayDate.Items.Add("29")
						cboDayDate.Items.Add("30")
						cboDayDate.Items.Add("31")
						cboDayDate.Visible = True
						cboDayDate.Text = oDr(8).ToString
				End Select
				cboPriority.Text = oDr(10).ToString
			Loop
			oDr.Close()
		End Using

		' This runs after the reader loop even when no row was found, so Accept and Delete become
		' available either way.
		txtDays.Enabled = True
		txtHours.Enabled = True
		txtMinutes.Enabled = True
		btnDeleteTask.Enabled = True
		btnAccept.Enabled = True
		cboTasks.Focus()

	End Sub

	''' <summary>
	''' Fills cboCategories from the first column of every Categories row. It is called once, when
	''' the form loads.
	''' </summary>
	Private Sub sGetCategories()

		Dim oCmd As OleDb.OleDbCommand
		Dim sSQL As String
		Dim oDr As OleDbDataReader

		cboCategories.Items.Clear()

		Using oCon = New OleDbConnection(My.Settings.MaelstromConnectionString)
			oCon.Open()
			sSQL = "Select * From Categories"
			oCmd = New OleDbCommand(sSQL, oCon)

			oDr = oCmd.ExecuteReader
			Do While oDr.Read = True
				cboCategories.Items.Add(oDr(0).ToString)
			Loop
			oDr.Close()
		End Using
	End Sub

	''' <summary>
	''' Loads the subcategories of one category. Clearing the text here is what blanks the
	''' subcategory box whenever the category selection changes.
	''' </summary>
	Private Sub sGetSubCategories(ByVal pCategory As String)

		cboSubCategories.Text = ""
		cboSubCategories.Items.Clear()
		Dim oCmd As OleDb.OleDbCommand
		Dim oParam As OleDbParameter
		Dim sSQL As String
		Dim oDr As OleDbDataReader

		Using oCon = New OleDbConnection(My.Settings.MaelstromConnectionString)
			oCon.Open()

			sSQL = "Select SubCategory From SubCategories " & _
				   "Where Category = ?"
			oCmd = New OleDbCommand(sSQL, oCon)
			oParam = New OleDbParameter
			oParam.OleDbType = OleDb.OleDbType.WChar
			oParam.Size = 100
			oParam.Value = pCategory
			oCmd.Parameters.Add(oParam)

			oDr = oCmd.ExecuteReader
			Do While oDr.Read = True
				cboSubCategories.Items.Add(oDr(0).ToString)
			Loop
			oDr.Close()
		End Using

	End Sub

	''' <summary>
	''' Validates the form, fills in defaults, works out which frequency field applies, and then
	''' inserts or updates the definition through cTasks.
	''' </summary>
	Private Sub sSaveOrUpdate()

		Dim oTask As cTasks
		Dim sFrequencyType As String
		Dim dStartDate As Date
		Dim iStartsOnDay As Integer
		Dim sNthDayDate As String

		' Focus goes to the first empty combo, in the order category, subcategory, task, and
		' nothing is saved until all three have text.
		If Len(cboCategories.Text) <= 0 Then
			cboCategories.Focus()
			Exit Sub
		End If
		If Len(cboSubCategories.Text) <= 0 Then
			cboSubCategories.Focus()
			Exit Sub
		End If
		If Len(cboTasks.Text) <= 0 Then
			cboTasks.Focus()
			Exit Sub
		End If

		' Non-numeric durations are written back as 0, so the values passed on below are always
		' numeric text.
		If IsNumeric(txtDays.Text) = False Then
			txtDays.Text = 0
		End If

		If IsNumeric(txtHours.Text) = False Then
			txtHours.Text = 0
		End If

		If IsNumeric(txtMinutes.Text) = False Then
			txtMinutes.Text = 0
		End If

		sFrequencyType = cboFrequency.Text
		iStartsOnDay = 0
		sNthDayDate = ""
		' Branches on the item index, so the frequency list order must stay in step with these
		' cases. Only the field for the chosen index is set. For example, index 4 with day "15"
		' gives iStartsOnDay 15, sNthDayDate empty, and dStartDate left at the default Date. With
		' no item selected (index -1), all three keep their defaults.
		Select Case cboFrequency.SelectedIndex
			Case 0, 1, 5, 6
				dStartDate = dtpFrequency.Value
			Case 2, 3
				sNthDayDate = cboDayDate.Text
			Case 4
				If IsNumeric(cboDayDate.Text) Then
					' The day text is converted implicitly to Integer, and non-numeric text leaves
					' the value at 0.
					iStartsOnDay = cboDayDate.Text
				End If
		End Select

		If Len(cboPriority.Text) <= 0 Then
			cboPriority.Text = "Normal"
		End If

		oTask = New cTasks
		' A result of zero or less means no definition exists yet, so one is inserted. Otherwise
		' the existing definition is updated with the same arguments.
		If oTask.fnTaskDefinitionExists(cboTasks.Text, _
										cboCategories.Text, _
										cboSubCategories.Text) <= 0 Then
			oTask.sInsertNewTaskDefinition(cboTasks.Text, _
											cboCategories.Text, _
											cboSubCategories.Text, _
										   txtDays.Text, txtHours.Text, _
										   txtMinutes.Text, sFrequencyType, _
										   dStartDate.ToShortDateString, _
										   iStartsOnDay, sNthDayDate, cboPriority.Text)
		Else
			oTask.sUpdateTaskDefinition(cboTasks.Text, _
										cboCategories.Text, _
										cboSubCategories.Text, _
										txtDays.Text, txtHours.Text, _
										txtMinutes.Text, sFrequencyType, _
										dStartDate.ToShortDateString, _
										iStartsOnDay, sNthDayDate, _
										cboPriority.Text)
		End If

		' The main form is refreshed with the frequency text just saved, so its task lists reflect
		' the change.
		frmMain.sRefreshTasks(sFrequencyType)

		cboTasks.Focus()
		' Accept stays disabled until another task is picked or created.
		btnAccept.Enabled = False

	End Sub

#End Region

#Region "Events"

	Private Sub frmNewTask_Load(sender As System.Object, e As System.EventArgs) _
		Handles MyBase.Load

		Me.BackColor = Color.Cornsilk
		' The category list is filled on load. Subcategories and tasks load only as the cascade is
		' used.
		sGetCategories()

	End Sub

	Private Sub cboTasks_GotFocus(sender As System.Object, e As System.EventArgs) _
		Handles cboTasks.GotFocus

		' Stops a task from being entered before a subcategory exists by sending focus back up the
		' chain.
		If Len(cboSubCategories.Text) <= 0 Then
			cboSubCategories.Focus()
			Exit Sub
		End If

	End Sub

	''' <summary>
	''' Enter moves focus along category, subcategory, task, days, hours, minutes, frequency,
	''' priority and then Accept, as set by each KeyUp handler below.
	''' </summary>
	Private Sub cboTasks_KeyUp(sender As Object, _
							   e As System.Windows.Forms.KeyEventArgs) _
							 Handles cboTasks.KeyUp

		If e.KeyCode = Keys.Enter Then
			txtDays.Focus()
		End If

	End Sub

	''' <summary>
	''' A task name typed under the current category and subcategory is stored immediately if it
	''' isn't already there. It is added to the list with zero durations, and Accept is enabled so
	''' its definition can be saved.
	''' </summary>
	Private Sub cboTasks_LostFocus(sender As System.Object, e As System.EventArgs) _
		Handles cboTasks.LostFocus

		Dim oTask As cTasks

		If Len(cboTasks.Text) <= 0 Then
			Exit Sub
		End If
		' Without a subcategory the typed name has nowhere to belong, so it is discarded and focus
		' goes back up.
		If Len(cboSubCategories.Text) <= 0 Then
			cboTasks.Text = ""
			cboSubCategories.Focus()
			Exit Sub
		End If
		oTask = New cTasks
		If oTask.fnTaskNameExists(cboTasks.Text, cboCategories.Text, _
								  cboSubCategories.Text) = 0 Then
			oTask.sInsertNewTaskName(cboTasks.Text, cboCategories.Text, _
									 cboSubCategories.Text)
			cboTasks.Items.Add(cboTasks.Text)
			txtDays.Text = "0"
			txtHours.Text = "0"
			txtMinutes.Text = "0"
			btnAccept.Enabled = True
		End If

	End Sub

	''' <summary>
	''' The stored definition is loaded only when all three combo texts are present.
	''' </summary>
	Private Sub cboTasks_SelectedIndexChanged(sender As System.Object, _
											  e As System.EventArgs) _
											  Handles cboTasks.SelectedIndexChanged

		If Len(cboTasks.Text) <= 0 Then
			Exit Sub
		End If
		If Len(cboCategories.Text) <= 0 _
			Or Len(cboSubCategories.Text) <= 0 Then
			Exit Sub
		End If

		sGetTaskDefinitionNumbers(cboTasks.Text, _
								  cboCategories.Text, _
								  cboSubCategories.Text)

	End Sub

	Private Sub cboCategories_KeyUp(sender As Object, _
									e As System.Windows.Forms.KeyEventArgs) _
								  Handles cboCategories.KeyUp

		If e.KeyCode = Keys.Enter Then
			cboSubCategories.Focus()
		End If	

	End Sub

	''' <summary>
	''' A category typed on leaving the box is stored if new and added to the list. The subcategory
	''' text is cleared because a new category has no subcategories yet.
	''' </summary>
	Private Sub cboCategories_LostFocus(sender As System.Object, _
										e As System.EventArgs) _
									  Handles cboCategories.LostFocus

		Dim oCat As cCategories

		If Len(cboCategories.Text) <= 0 Then
			Exit Sub
		End If

		oCat = New cCategories
		If oCat.fnCategoryExists(cboCategories.Text) = 0 Then
			oCat.sInsertNewCategory(cboCategories.Text)
			cboCategories.Items.Add(cboCategories.Text)
			cboSubCategories.Text = ""
		End If

	End Sub

	''' <summary>
	''' Keeps subcategory entry from starting before a category is chosen.
	''' </summary>
	Private Sub cboSubCategories_GotFocus(sender As System.Object, _
										  e As System.EventArgs) _
										Handles cboSubCategories.GotFocus

		If Len(cboCategories.Text) <= 0 Then
			cboCategories.Focus()
			Exit Sub
		End If

	End Sub

	Private Sub cboSubCategories_KeyUp(sender As Object, _
									   e As System.Windows.Forms.KeyEventArgs) _
									 Handles cboSubCategories.KeyUp

		If e.KeyCode = Keys.Enter Then
			cboTasks.Focus()
		End If

	End Sub

	''' <summary>
	''' A new subcategory is stored under the current category and added to the list. The task text
	''' is cleared since no tasks exist under it yet. If no category is set, the typed text is
	''' dropped instead.
	''' </summary>
	Private Sub cboSubCategories_LostFocus(sender As System.Object, _
										   e As System.EventArgs) _
										 Handles cboSubCategories.LostFocus


		Dim oSub As cSubCategories

		If Len(cboSubCategories.Text) <= 0 Then
			Exit Sub
		End If

		If Len(cboCategories.Text) <= 0 Then
			cboSubCategories.Text = ""
			cboCategories.Focus()
			Exit Sub
		End If

		oSub = New cSubCategories
		If oSub.fnSubCategoryExists(cboSubCategories.Text, cboCategories.Text) = 0 Then
			oSub.sInsertNewSubCategory(cboSubCategories.Text, cboCategories.Text)
			cboSubCategories.Items.Add(cboSubCategories.Text)
			cboTasks.Text = ""
		End If

	End Sub

	''' <summary>
	''' Changing category reloads its subcategories and resets every control that depends on them.
	''' Both buttons stay off until a task is picked.
	''' </summary>
	Private Sub cboCategories_SelectedIndexChanged(sender As System.Object, _
												   e As System.EventArgs) _
												 Handles cboCategories.SelectedIndexChanged

		If Len(cboCategories.Text) <= 0 Then
			Exit Sub
		End If

		sGetSubCategories(cboCategories.Text)
		cboTasks.Text = ""
		cboTasks.Items.Clear()
		txtDays.Text = 0
		txtHours.Text = 0
		txtMinutes.Text = 0
		cboFrequency.Text = ""
		cboDayDate.Items.Clear()
		cboDayDate.Visible = False
		dtpFrequency.Value = Now()
		dtpFrequency.Visible = False
		btnDeleteTask.Enabled = False
		btnAccept.Enabled = False

	End Sub

	''' <summary>
	''' Same reset one level down: the task list is reloaded for the new subcategory, and the
	''' definition controls return to their empty state.
	''' </summary>
	Private Sub cboSubCategories_SelectedIndexChanged(sender As System.Object, _
													  e As System.EventArgs) _
													Handles cboSubCategories.SelectedIndexChanged


		If Len(cboSubCategories.Text) <= 0 Then
			Exit Sub
		End If

		sGetTasks(cboCategories.Text, cboSubCategories.Text)
		txtDays.Text = 0
		txtHours.Text = 0
		txtMinutes.Text = 0
		cboFrequency.Text = ""
		cboDayDate.Items.Clear()
		cboDayDate.Visible = False
		dtpFrequency.Value = Now()
		dtpFrequency.Visible = False
		btnDeleteTask.Enabled = False
		btnAccept.Enabled = False

	End Sub

	Private Sub btnAccept_Click(sender As System.Object, _
								e As System.EventArgs) Handles btnAccept.Click

		sSaveOrUpdate()

	End Sub

	Private Sub txtDays_KeyUp(sender As Object, _
							  e As System.Windows.Forms.KeyEventArgs) _
							 Handles txtDays.KeyUp


		If e.KeyCode = Keys.Enter Then
			txtHours.Focus()
		End If


	End Sub

	Private Sub txtHours_KeyUp(sender As Object, _
							   e As System.Windows.Forms.KeyEventArgs) _
							 Handles txtHours.KeyUp

		If e.KeyCode = Keys.Enter Then
			txtMinutes.Focus()
		End If	

	End Sub

	Private Sub txtMinutes_KeyUp(sender As Object, _
								 e As System.Windows.Forms.KeyEventArgs) _
							 Handles txtMinutes.KeyUp

		If e.KeyCode = Keys.Enter Then
			cboFrequency.Focus()
		End If

	End Sub

	Private Sub cboFrequency_KeyUp(sender As Object, _
								   e As System.Windows.Forms.KeyEventArgs) _
								 Handles cboFrequency.KeyUp

		If e.KeyCode = Keys.Enter Then
			cboPriority.Focus()
		End If

	End Sub

	''' <summary>
	''' Shows either the date picker or a filled day list, depending on the chosen frequency.
	''' </summary>
	Private Sub cboFrequency_SelectedIndexChanged( _
										  sender As System.Object, _
										  e As System.EventArgs) _
										Handles cboFrequency.SelectedIndexChanged

		' SelectedIndex is -1 when text is typed rather than picked from the list, and then
		' nothing is changed.
		If Len(cboFrequency.Text) <= 0 Or cboFrequency.SelectedIndex < 0 Then
			Exit Sub
		End If

		' Items are cleared before refilling, so switching from weekly to monthly doesn't leave
		' weekday names in the list.
		cboDayDate.Items.Clear()
		cboDayDate.Visible = False
		dtpFrequency.Value = Now()
		dtpFrequency.Visible = False
		Select Case cboFrequency.SelectedIndex
			Case 0, 1, 5, 6
				' Once on, Daily beginning, Twice yearly beginning, Once a year on...
				dtpFrequency.Visible = True
				cboDayDate.Visible = False
				dtpFrequency.Focus()
			Case 2, 3
				' Weekly on, Bi-weekly on.
				dtpFrequency.Visible = False
				cboDayDate.Items.Add("Sunday")
				cboDayDate.Items.Add("Monday")
				cboDayDate.Items.Add("Tuesday")
				cboDayDate.Items.Add("Wednesday")
				cboDayDate.Items.Add("Thursday")
				cboDayDate.Items.Add("Friday")
				cboDayDate.Items.Add("Saturday")
				cboDayDate.Visible = True
				cboDayDate.Focus()
			Case 4
				' Monthly on...
				dtpFrequency.Visible = False
				cboDayDate.Items.Add("1")
				cboDayDate.Items.Add("2")
				cboDayDate.Items.Add("3")
				cboDayDate.Items.Add("4")
				cboDayDate.Items.Add("5")
				cboDayDate.Items.Add("6")
				cboDayDate.Items.Add("7")
				cboDayDate.Items.Add("8")
				cboDayDate.Items.Add("9")
				cboDayDate.Items.Add("10")
				cboDayDate.Items.Add("11")
				cboDayDate.Items.Add("12")
				cboDayDate.Items.Add("13")
				cboDayDate.Items.Add("14")
				cboDayDate.Items.Add("15")
				cboDayDate.Items.Add("16")
				cboDayDate.Items.Add("17")
				cboDayDate.Items.Add("18")
				cboDayDate.Items.Add("19")
				cboDayDate.Items.Add("20")
				cboDayDate.Items.Add("21")
				cboDayDate.Items.Add("22")
				cboDayDate.Items.Add("23")
				cboDayDate.Items.Add("24")
				cboDayDate.Items.Add("25")
				cboDayDate.Items.Add("26")
				cboDayDate.Items.Add("27")
				cboDayDate.Items.Add("28")
				cboDayDate.Items.Add("29")
				cboDayDate.Items.Add("30")
				cboDayDate.Items.Add("31")
				cboDayDate.Visible = True
				cboDayDate.Focus()
		End Select

	End Sub

	''' <summary>
	''' After a Yes answer, the task's definition is removed first and then its name, and the task
	''' list is reloaded. Focus returns to cboTasks whichever answer was given.
	''' </summary>
	Private Sub btnDeleteTask_Click(sender As System.Object, _
									e As System.EventArgs) Handles btnDeleteTask.Click

		Dim oTask As cTasks

		If Len(cboTasks.Text) <= 0 Then
			Exit Sub
		End If
		If MsgBox("You're about to delete the Task. Are you sure?", _
							  MsgBoxStyle.YesNo, _
							  "Delete Task?") = MsgBoxResult.Yes Then
			oTask = New cTasks
			oTask.fnDeleteTask(cboTasks.Text, _
							   cboCategories.Text, _
							   cboSubCategories.Text)
			oTask.fnDeleteTaskName(cboTasks.Text, _
								   cboCategories.Text, _
								   cboSubCategories.Text)
			sGetTasks(cboCategories.Text, cboSubCategories.Text)
			txtDays.Text = 0
			txtHours.Text = 0
			txtMinutes.Text = 0
			cboFrequency.Text = ""
			cboDayDate.Items.Clear()
			cboDayDate.Visible = False
			dtpFrequency.Value = Now()
			dtpFrequency.Visible = False
			btnDeleteTask.Enabled = False
		End If
		cboTasks.Focus()

	End Sub

	Private Sub cboPriority_KeyUp(sender As Object, _
								  e As System.Windows.Forms.KeyEventArgs) _
								Handles cboPriority.KeyUp

		' The final step of the Enter chain lands on Accept, so pressing Enter again saves.
		If e.KeyCode = Keys.Enter Then
			btnAccept.Focus()
		End If

	End Sub

#End Region

End Class
