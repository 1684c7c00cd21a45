<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Every test class is in this collection, so that the service stand-in is stopped when the run ends.
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ServiceStandIn)
End Class

Public Class ServiceStandIn
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        NewForms()
        StopService()
        IO.Directory.Delete(DataFolder, True)
    End Sub
End Class

' Runs the program's own forms as the program joins them: Form1's default instance with its dialogs, a fresh copy
' of the shipped library beside the program (here the test host, in the SDK's folder; removed when the run ends), and
' the service stand-in restarted for each test.
' Dialogs are answered by a script of steps, each taken when its form is open; every message box is read and answered
' by Answer, Yes unless a test says otherwise.
Friend Module Harness
    Friend ReadOnly Repo As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
    Friend ReadOnly DataFolder As String = IO.Path.Combine(Application.StartupPath, "Data") & IO.Path.DirectorySeparatorChar
    Friend ReadOnly Messages As New List(Of String)
    Friend ReadOnly ServiceLog As New List(Of String)
    Friend Answer As Func(Of DialogResult)
    Private ReadOnly Steps As New Queue(Of Func(Of Boolean))
    Private WithEvents Script As New Timer With {.Interval = 50}
    Private Service As Diagnostics.Process

    Friend ReadOnly Property Main As Form1
        Get
            Return Global.elraRix.My.MyProject.Forms.Form1
        End Get
    End Property

    ' A fresh start: new forms, an empty library, the service stand-in with its catalogue as shipped, and the program's
    ' own Startup.
    Friend Sub Fresh()
        NewForms()
        StopService()
        ServiceLog.Clear()
        Messages.Clear()
        Steps.Clear()
        Answer = Function() DialogResult.Yes
        StartService()
        If IO.Directory.Exists(DataFolder) Then IO.Directory.Delete(DataFolder, True)
        IO.Directory.CreateDirectory(DataFolder)
        IO.File.Copy(IO.Path.Combine(Repo, "src", "Data", "mags.evravik"), DataFolder & "mags.evravik")
        GetType(Global.elraRix.My.MyApplication).GetMethod("OnStartup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Global.elraRix.My.MyProject.Application, {New ApplicationServices.StartupEventArgs(New Collections.ObjectModel.ReadOnlyCollection(Of String)({}))})
    End Sub

    ' The service stand-in with its catalogue as shipped; what it logs goes to ServiceLog.
    Friend Sub StartService()
        Dim configuration As String = IO.Path.GetFileName(IO.Path.GetDirectoryName(AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar)))
        Service = New Diagnostics.Process()
        Service.StartInfo = New Diagnostics.ProcessStartInfo("mono", IO.Path.Combine(Repo, "stubs", "EmagazineServer", "bin", configuration, "net48", "EmagazineServer.exe")) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        AddHandler Service.OutputDataReceived, Sub(sender, e) If e.Data IsNot Nothing Then SyncLock ServiceLog : ServiceLog.Add(e.Data) : End SyncLock
        Dim started As Integer = ServiceLog.Count
        Service.Start()
        Service.BeginOutputReadLine()
        WaitFor(Function() ServiceLog.Count > started)
    End Sub

    Friend Sub StopService()
        If Service IsNot Nothing AndAlso Not Service.HasExited Then Service.Kill() : Service.WaitForExit()
    End Sub

    ' The program started anew on the same library and service; a download still going is cancelled as the user would.
    Friend Sub NewForms()
        If Main.grpDownload.Visible Then Main.btnCancel.PerformClick()
        With Global.elraRix.My.MyProject.Forms
            .Form1 = Nothing
            .frmLogin = Nothing
            .frmMode = Nothing
            .frmLanguage = Nothing
            .frmBookList = Nothing
        End With
    End Sub

    ' Adds a step: when a visible form of type T is open, act on it.
    Friend Sub [When](Of T As Form)(ByVal act As Action(Of T))
        Steps.Enqueue(Function()
                          Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                          If f Is Nothing Then Return False
                          f.BeginInvoke(Sub() act(f))
                          Return True
                      End Function)
    End Sub

    ' Runs action with the script going, then waits until every step is taken and done holds.
    Friend Sub Run(ByVal action As Action, Optional ByVal done As Func(Of Boolean) = Nothing)
        Script.Start()
        action()
        WaitFor(Function() Steps.Count = 0 AndAlso (done Is Nothing OrElse done()))
        Script.Stop()
    End Sub

    ' Opens Form1 as the program does at start; its Load signs in through frmLogin.
    Friend Sub Start(Optional ByVal done As Func(Of Boolean) = Nothing)
        Run(Sub() Main.Show(), done)
    End Sub

    Friend Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline As Date = Date.Now.AddSeconds(30)
        Do Until condition()
            If Date.Now > deadline Then Throw New TimeoutException("steps left: " & Steps.Count & "; messages: " & String.Join(" | ", Messages))
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Private Sub Script_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Script.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible).ToList()
            Messages.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
            box.DialogResult = Answer()
            Return
        Next
        If Steps.Count > 0 AndAlso Steps.Peek()() Then Steps.Dequeue()
    End Sub

    Friend Sub SignIn(ByVal email As String, ByVal password As String)
        [When](Of frmLogin)(Sub(f)
                                f.txtEmail.Text = email
                                f.txtPassword.Text = password
                                f.OK.PerformClick()
                            End Sub)
    End Sub

    ' A user's click on item index of a book list: the mouse down that the lists' handlers read, then the check box.
    Friend Sub Tick(ByVal list As ListView, ByVal index As Integer)
        Dim r As Drawing.Rectangle = list.GetItemRect(index)
        Raise(list, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0))
        list.Items(index).Checked = Not list.Items(index).Checked
    End Sub

    ' Raises a control's event as a user's action would, through its protected On... method.
    Friend Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        control.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
    End Sub

    ' frmMode's choice. Under Mono the OK button's DialogResult raises FormClosing before its Click handler sets
    ' Tag, so the first click is refused and a user clicks twice.
    Friend Sub ChooseMode(ByVal offline As Boolean)
        [When](Of frmMode)(Sub(f)
                               f.rdOffline.Checked = offline
                               f.rdOnline.Checked = Not offline
                               f.btnOK.PerformClick()
                               f.btnOK.PerformClick()
                           End Sub)
    End Sub

    ' A new account of the new version signs in, online unless said, and picks books 2, 3 (two parts) and 5.
    Friend Sub ChooseNewReaderBooks(Optional ByVal offline As Boolean = False)
        SignIn("new@example.com", "secret")
        ChooseMode(offline)
        [When](Of frmLanguage)(Sub(f)
                                   Tick(f.myStandardEng, 0)
                                   Tick(f.myStandardAra, 1)
                                   Tick(f.myOptionalAra, 0)
                                   f.btnOK.PerformClick()
                               End Sub)
    End Sub

    ' The same, and the program goes on until its downloads are done.
    Friend Sub SignInNewReader()
        ChooseNewReaderBooks()
        Start(AddressOf AllDownloaded)
    End Sub

    Friend Function Cover(ByVal id As Integer) As Control
        Return Main.flpCovers.Controls.Cast(Of Control)().Single(Function(c) CInt(c.Tag) = id)
    End Function

    Friend Function Covers() As Integer()
        Return Main.flpCovers.Controls.Cast(Of Control)().Select(Function(c) CInt(c.Tag)).ToArray()
    End Function

    Friend Function Issue(ByVal id As Integer) As Data.DataRow
        Return Rows("SELECT * FROM issues WHERE issueID = " & id)(0)
    End Function

    Friend Function AllDownloaded() As Boolean
        Return Not Main.grpDownload.Visible AndAlso {"2", "3", "5"}.All(Function(id) IO.File.Exists(DataFolder & id & ".pdf") AndAlso IO.File.Exists(DataFolder & id & ".gif"))
    End Function

    ' Rows of the program's library, read through the program's own data access.
    Friend Function Rows(ByVal sql As String) As Data.DataRowCollection
        Dim connection As New OleDb.OleDbConnection("Data Source=" & DataFolder & "mags.evravik")
        Dim ds As New Data.DataSet
        connection.Open()
        Dim adapter As New OleDb.OleDbDataAdapter With {.SelectCommand = New OleDb.OleDbCommand(sql, connection)}
        adapter.Fill(ds)
        connection.Close()
        Return ds.Tables(0).Rows
    End Function

    Friend Sub Execute(ByVal sql As String)
        Dim connection As New OleDb.OleDbConnection("Data Source=" & DataFolder & "mags.evravik")
        connection.Open()
        Dim command As New OleDb.OleDbCommand(sql, connection)
        command.ExecuteNonQuery()
        connection.Close()
    End Sub
End Module


