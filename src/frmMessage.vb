''' <summary>
''' Shows the text of the gstrMessage setting, read when the form loads, and closes on OK.
''' </summary>
Public Class frmMessage

    Private Sub frmMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblMessage.Text = My.Settings.gstrMessage
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
