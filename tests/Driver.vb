Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms as a user would: each test runs on its own UI thread (so the default
''' form instances are new), against a new database in a temporary folder.
''' </summary>
Public Module Driver

    Public Function NewDatabase() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "MyMaelstrom" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        AppDomain.CurrentDomain.SetData("DataDirectory", folder)
        Return Path.Combine(folder, "Maelstrom.accdb")
    End Function

    ''' <summary>Runs the work on a new UI thread and rethrows what it threw.</summary>
    Public Sub OnUiThread(work As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Threading.Thread(Sub()
                                               AddHandler Application.ThreadException, Sub(sender, e) failure = If(failure, e.Exception)
                                               Try
                                                   work()
                                               Catch ex As Exception
                                                   failure = If(failure, ex)
                                               End Try
                                               For Each form In Application.OpenForms.Cast(Of Form).ToList()
                                                   form.Dispose()
                                               Next
                                           End Sub)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        thread.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Does the work; each modal dialog that opens meanwhile (ShowDialog, MsgBox) is handed to
    ''' answer, which closes it.
    ''' </summary>
    Public Sub Answering(answer As Action(Of Form), work As Action)
        Dim busy As Boolean = False
        Dim handler As EventHandler = Sub(sender, e)
                                          If busy Then Exit Sub
                                          busy = True
                                          For Each form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible).ToList()
                                              answer(form)
                                          Next
                                          busy = False
                                      End Sub
        AddHandler Application.Idle, handler
        Try
            work()
        Finally
            RemoveHandler Application.Idle, handler
        End Try
    End Sub

    ''' <summary>The open form of that type (the last one opened).</summary>
    Public Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>Types into a box as a user does: focuses it, then types; moving on leaves it.</summary>
    Public Sub TypeInto(box As Control, text As String)
        box.Focus()
        box.Text = text
    End Sub

    ''' <summary>Selects a grid row as a click on it does.</summary>
    Public Sub SelectRow(grid As DataGridView, index As Integer)
        grid.CurrentCell = Nothing
        grid.CurrentCell = grid.Rows(index).Cells(1)
    End Sub

    ''' <summary>Clicks a control that has no PerformClick (a list box) on its selected item.</summary>
    Public Sub ClickOn(control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>Releases a key on a control, as the end of a key press on it does.</summary>
    Public Sub ReleaseKey(control As Control, key As Keys)
        GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {New KeyEventArgs(key)})
    End Sub

    Public Function Find(Of T As Control)(parent As Control, name As String) As T
        Return CType(parent.Controls.Find(name, True).Single(), T)
    End Function

    Public Sub Click(parent As Control, name As String)
        Find(Of Button)(parent, name).PerformClick()
    End Sub

    ''' <summary>Clicks the button of a message box whose caption is text.</summary>
    Public Sub ClickText(form As Form, text As String)
        form.Controls.OfType(Of Button)().Single(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    ''' <summary>Pauses with the button, giving the excuse in the dialog that opens.</summary>
    Public Sub PauseWithExcuse(button As Button, excuse As String)
        Answering(Sub(dialog)
                      TypeInto(CType(dialog, frmExcuses).txtExcuse, excuse)
                      CType(dialog, frmExcuses).btnOK.PerformClick()
                  End Sub,
                  Sub() button.PerformClick())
    End Sub

    ''' <summary>A moment as the database holds it.</summary>
    Public Function Stamp(moment As Date) As String
        Return moment.ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    Public Function Query(database As String, sql As String, ParamArray values() As Object) As DataTable
        Return WithCommand(database, sql, values, Function(command)
                                                      Dim table As New DataTable
                                                      table.Load(command.ExecuteReader())
                                                      Return table
                                                  End Function)
    End Function

    Public Sub Execute(database As String, sql As String, ParamArray values() As Object)
        WithCommand(database, sql, values, Function(command) command.ExecuteNonQuery())
    End Sub

    ''' <summary>Runs use on the statement, its ? placeholders bound to values in order.</summary>
    Private Function WithCommand(Of T)(database As String, sql As String, values() As Object, use As Func(Of SqliteCommand, T)) As T
        Using connection As New SqliteConnection("Data Source=" & database & ";Version=3;Journal Mode=Wal")
            connection.Open()
            Using command As New SqliteCommand(sql, connection)
                For Each value In values
                    command.Parameters.Add(New SqliteParameter With {.Value = value})
                Next
                Return use(command)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Starts the program's main window on the current database, past frmStartup's Continue, the
    ''' way the program does: the default instance of frmMain.
    ''' </summary>
    Public Function StartMain() As frmMain
        Answering(Sub(dialog) If TypeOf dialog Is frmStartup Then Click(dialog, "btnContinue"),
                  Sub() Global.MyMaelstrom.My.MyProject.Forms.frmMain.Show())
        Application.DoEvents()
        Return Global.MyMaelstrom.My.MyProject.Forms.frmMain
    End Function

End Module
