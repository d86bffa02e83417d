Imports System.Data.OleDb

''' <summary>
''' Startup dialog that reads the trial start and end dates from the Purple table, shows them with a
''' countdown message and lets the user continue or enter a key. Load fills the labels and sets
''' gblnTrialEnded. The register button checks the typed key with fmodValidKey. On a match it
''' records the purchase through cPurple, and the dialog closes either way.
''' </summary>
Public Class frmStartup

    Private Sub sGetTrialStartAndEnd()
        Dim datStart As Date
        Dim datEnd As Date
        Dim intDayDifference As Long

        Dim strCommand As String
        strCommand = "Select TrialStart, TrialEnd From Purple"

        Using mycon As New OleDbConnection(My.Settings.MaelstromConnectionString)
            mycon.Open()
            Dim mycmd As OleDbCommand = New OleDbCommand(strCommand, mycon)
            Dim myReader As OleDbDataReader = mycmd.ExecuteReader()

            ' If the query returns several rows, the last row read wins. With no rows, both dates
            ' keep Date's default value.
            While myReader.Read()
                datStart = myReader(0).ToString
                datEnd = myReader(1).ToString
            End While

            myReader.Close()
        End Using

        ' The round trip through the short date text drops the time of day, so the comparisons
        ' below work on whole days.
        datStart = datStart.ToShortDateString
        datEnd = datEnd.ToShortDateString

        Dim datToday As Date
        datToday = Today.ToShortDateString

        lblTrialStart.Text = datStart
        lblTrialEnd.Text = datEnd

        ' This counts whole days from today to the end date. For example, today the 10th and an
        ' end date of the 13th gives 3, and the message reads "expires in 3 days".
        intDayDifference = DateDiff(DateInterval.Day, datToday, datEnd)

        If datToday > datEnd Then
            lblTrialMessage.Text = "The trial has ended. Click the 'Buy Your Registration Key Now' link to purchase MyMaelstrom."
            My.Settings.gblnTrialEnded = True
        Else
            If intDayDifference > 1 Then
                lblTrialMessage.Text = "Your trial expires in " & intDayDifference & " days."
            ElseIf intDayDifference = 1 Then
                lblTrialMessage.Text = "Your trial expires in 1 day."
            ElseIf intDayDifference = 0 Then
                lblTrialMessage.Text = "This is the last day of your trial."
            End If
            My.Settings.gblnTrialEnded = False
        End If
    End Sub
    ''' <summary>
    ''' A key is accepted if it equals the value computed for today or for any of the 20 days before
    ''' it, which makes 21 dates checked in all.
    ''' </summary>
    Public Function fmodValidKey(ByVal strKey As String) As Boolean
        Dim blnValidKey As Boolean = False
        Dim intDay As Integer
        Dim intMonth As Integer
        Dim intYear As Integer
        Dim datTrialStar As Date
        Dim i As Integer
        Dim lngCompareKey As Long

        intDay = DateAndTime.Day(Today)
        intMonth = Month(Today)
        intYear = Year(Today)
        datTrialStar = Today()

        For i = 1 To 21
            ' The / operator yields a Double, which the assignment converts to Long before it is
            ' compared as decimal text.
            lngCompareKey = (((((65 * intDay) - intMonth) * intDay) / (33 * intYear)) * 1000000000000000)

            If strKey = lngCompareKey.ToString Then
                blnValidKey = True
                Exit For
            Else
                blnValidKey = False
                lngCompareKey = 0
            End If

            ' DateAdd crosses month and year boundaries correctly, so day, month and year are read
            ' again from the new date.
            datTrialStar = DateAdd(DateInterval.Day, -1, datTrialStar)
            intDay = DateAndTime.Day(datTrialStar)
            intMonth = Month(datTrialStar)
            intYear = Year(datTrialStar)
        Next

        fmodValidKey = blnValidKey
    End Function
    Private Sub frmStartup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sGetTrialStartAndEnd()
    End Sub

    Private Sub lnkBuyNow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBuyNow.LinkClicked
        System.Diagnostics.Process.Start("http://www.trialshop.example/buy.html")
    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        ' Close ends the dialog; a modal dialog that disposes itself leaves the main window
        ' disabled under Mono.
        Me.Close()
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        Dim clsPurple As New cPurple

        ' An invalid key clears gblnPurchased instead of leaving it unchanged.
        If fmodValidKey(txtKey.Text) = True Then
            clsPurple.sProgramPurchased()
            My.Settings.gblnPurchased = True
        Else
            My.Settings.gblnPurchased = False
        End If

        Me.Close()
    End Sub

End Class
