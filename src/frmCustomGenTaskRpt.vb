''' <summary>
''' Lets the user choose a date range and either completed or undone general tasks, then opens the
''' matching report form and disposes itself. The two radio-button handlers uncheck each other, so
''' at most one choice is checked. If neither is checked, the Else branch opens the undone-tasks
''' form. A From date later than To first moves To up to From. Converting through ToShortDateString
''' and CDate keeps only the date part, so the time of day is dropped.
''' </summary>
Public Class frmCustomGenTaskRpt

    Private Sub frmCustomGenTaskRpt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BackColor = Color.Cornsilk
    End Sub

    Private Sub rbCompletedTasks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCompletedTasks.CheckedChanged
        If rbCompletedTasks.Checked Then
            rbUndoneTasks.Checked = False
        End If
    End Sub

    Private Sub rbUndoneTasks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUndoneTasks.CheckedChanged

        If rbUndoneTasks.Checked Then
            rbCompletedTasks.Checked = False
        End If

    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click

        Dim frmC As frmCompletedGenTasks
        Dim frmU As frmUndoneGenTasks

        If dtpFrom.Value > dtpTo.Value Then
            dtpTo.Value = dtpFrom.Value
        End If


        If rbCompletedTasks.Checked = True Then
            frmC = New frmCompletedGenTasks
            frmC.datStart = CDate(dtpFrom.Value.ToShortDateString())
            frmC.datEnd = CDate(dtpTo.Value.ToShortDateString())
            frmC.Show()

        Else
            frmU = New frmUndoneGenTasks
            frmU.datStart = CDate(dtpFrom.Value.ToShortDateString())
            frmU.datEnd = CDate(dtpTo.Value.ToShortDateString())
            frmU.Show()

        End If

        Me.Dispose()


    End Sub
End Class
