''' <summary>
''' Checks what happens at startup with licences and the trial, answering the startup form that
''' appears when the main window is shown. The Answering handlers act only when the dialog is
''' frmStartup. The trial record is read from the Purple table, and the purchase flag from the
''' settings.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub LicenceCheckRefusesAMadeUpKey()
        ' A made-up key is refused by the key check.
        OnUiThread(Sub() Assert.False(New frmStartup().fmodValidKey("1234567890")))
    End Sub

    <Fact>
    Public Sub FirstStartBeginsA30DayTrialShownBeforeTheMainWindow()
        Dim database As String = NewDatabase()
        OnUiThread(Sub()
                       Dim trialMessage As String = Nothing
                       Answering(Sub(dialog)
                                     If TypeOf dialog Is frmStartup Then
                                         trialMessage = Find(Of Label)(dialog, "lblTrialMessage").Text
                                         Click(dialog, "btnContinue")
                                     End If
                                 End Sub,
                                 Sub() Global.MyMaelstrom.My.MyProject.Forms.frmMain.Show())
                       Assert.Equal("Your trial expires in 30 days.", trialMessage)
                       Dim main As frmMain = Global.MyMaelstrom.My.MyProject.Forms.frmMain
                       Assert.True(main.Visible)
                       Assert.True(Find(Of Label)(main, "lblNoTasks").Visible)
                       Assert.True(Find(Of Label)(main, "lblNoProjects").Visible)
                   End Sub)
        ' One trial row is written, starting today and ending 30 days later.
        Dim purple As DataTable = Query(database, "Select TrialStart, TrialEnd, Purchased From Purple")
        Assert.Equal(1, purple.Rows.Count)
        Assert.Equal(Date.Today, CDate(purple.Rows(0)("TrialStart")))
        Assert.Equal(Date.Today.AddDays(30), CDate(purple.Rows(0)("TrialEnd")))
    End Sub

    <Fact>
    Public Sub RegisterWithAKeyThatIsNotValidLeavesTheProgramUnpurchased()
        Dim database As String = NewDatabase()
        ' The main window is started once first, and the register attempt comes in a later call.
        OnUiThread(Sub() StartMain())
        OnUiThread(Sub()
                       Answering(Sub(dialog)
                                     If TypeOf dialog Is frmStartup Then
                                         Find(Of TextBox)(dialog, "txtKey").Text = "1234567890"
                                         Click(dialog, "btnRegister")
                                     End If
                                 End Sub,
                                 Sub() Global.MyMaelstrom.My.MyProject.Forms.frmMain.Show())
                       Assert.False(Global.MyMaelstrom.My.MySettings.Default.gblnPurchased)
                   End Sub)
        ' The failed register also leaves the stored Purchased flag false.
        Assert.False(CBool(Query(database, "Select Purchased From Purple").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub AnExpiredTrialEndsTheProgramAfterItsMessage()
        Dim database As String = NewDatabase()
        OnUiThread(Sub() StartMain())
        ' The trial's end is moved to yesterday so the next start finds it expired.
        Execute(database, "Update Purple Set TrialStart = ?, TrialEnd = ?", "2026-01-01 00:00:00", Stamp(Date.Today.AddDays(-1)))
        OnUiThread(Sub()
                       Dim trialMessage As String = Nothing
                       Dim main As frmMain = Global.MyMaelstrom.My.MyProject.Forms.frmMain
                       Answering(Sub(dialog)
                                     If TypeOf dialog Is frmStartup Then
                                         trialMessage = Find(Of Label)(dialog, "lblTrialMessage").Text
                                         Click(dialog, "btnContinue")
                                     End If
                                 End Sub,
                                 Sub() main.Show())
                       Assert.StartsWith("The trial has ended.", trialMessage)
                       ' After Continue on the expired-trial message, the main window is disposed.
                       Assert.True(main.IsDisposed)
                   End Sub)
    End Sub

End Class
