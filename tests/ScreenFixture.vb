<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'Opens the User Profile screen as the host does, on the sample data loaded anew, and answers its dialogs.
Public MustInherit Class ScreenFixture
    Implements IDisposable
    ''' <summary>
    ''' Database that every test seeds, points the screen's session at, and reads back through Rows.
    ''' </summary>
    Protected Const Dsn As String = "server=127.0.0.1;port=3307;database=aderp;uid=aderp;pwd=aderp"
    Protected UserForm As ADUserMang
    Protected Messages As New List(Of String)
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    ''' <summary>
    ''' A WinForms timer ticks on the UI thread, so Watch runs inside a modal dialog's message loop
    ''' and can act while the test's click is still blocked.
    ''' </summary>
    Private ReadOnly Watcher As New Timer With {.Interval = 50}
    ''' <summary>
    ''' Last dialog acted on; without it, a dialog still open at the next tick would get a second
    ''' answer.
    ''' </summary>
    Private Handled As Form

    Protected Sub Open(Optional ByVal access As String = "1111")
        ' Walks four folders up from the test binaries and into src, where the SQL scripts are.
        Dim src As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src")
        ' Dropping the tables and then running the schema and the sample data gives every test the
        ' same starting rows. Exec_SQL returns "" only on success, so a failed load stops the test
        ' here.
        Dim sqlstr As String = "drop table if exists adusers,admenu,aduserauth,aduserbrans,aduserdb,glaccts,branches,modules,dashboards;"
        sqlstr &= IO.File.ReadAllText(IO.Path.Combine(src, "schema.sql")) & IO.File.ReadAllText(IO.Path.Combine(src, "sample.sql"))
        Assert.Equal("", Exec_SQL("MYSQL", Dsn, sqlstr))
        ' Session values are set before ADUserMang is created and shown, because its title and
        ' rights come from them.
        dsnCompType = "MYSQL"
        dsnCompStr = Dsn
        sUserId = "TESTER"
        sCompName = "Sample Company"
        sMenudesc = "User Profile"
        sAccess = access
        sComponentPath = IO.Path.GetDirectoryName(GetType(ADUserMang).Assembly.Location)
        AddHandler Watcher.Tick, AddressOf Watch
        Watcher.Start()
        UserForm = New ADUserMang
        UserForm.Show()
        ' Lets queued window messages from showing the form run before the test acts.
        Application.DoEvents()
    End Sub

    'Each dialog that opens over the screen gets the next answer; one with none left is closed.
    Protected Sub OnDialogs(ByVal ParamArray actions() As Action(Of Form))
        For Each act In actions
            Answers.Enqueue(act)
        Next
    End Sub

    'Presses the message box's button of that text; Watch has recorded its message.
    Protected Function Press(ByVal button As String) As Action(Of Form)
        Return Sub(dlg As Form) dlg.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
    End Function

    Private Sub Watch(ByVal sender As Object, ByVal e As EventArgs)
        ' The newest visible form other than the screen is treated as the dialog.
        Dim dlg As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f IsNot UserForm AndAlso f.Visible)
        If dlg Is Nothing OrElse dlg Is Handled Then Exit Sub
        Handled = dlg
        ' When the dialog's type has the private field msgbox_text, its text is recorded, so
        ' Messages keeps texts in the order the dialogs appeared.
        Dim text As FieldInfo = dlg.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If text IsNot Nothing Then Messages.Add(text.GetValue(dlg))
        ' Answers are used first in, first out; with none queued the dialog is closed, so an
        ' unexpected dialog never blocks a test.
        If Answers.Count > 0 Then Answers.Dequeue()(dlg) Else dlg.Close()
    End Sub

    Protected Function Rows(ByVal query As String) As String
        Dim dtTable As DataTable = GetData("MYSQL", Dsn, query)
        ' Cells are joined by commas and rows by semicolons: two rows of two columns give
        ' "a,b;c,d". A null becomes empty, which gives the trailing comma in "0,".
        Return String.Join(";", dtTable.Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Watcher.Stop()
        ' Closes the screen only if a test has not already closed it.
        If UserForm IsNot Nothing AndAlso Not UserForm.IsDisposed Then UserForm.Close()
    End Sub
End Class
