Imports System.IO
Imports System.Net.Sockets

Public Class LoginTests

    <Fact>
    Public Sub FirstRunWritesTheDsnThatTheNextStartConnectsThrough()
        Dim dat As String = Path.Combine(Application.StartupPath, "FirstRun.dat")
        ' The line count is taken before the click, so the later check is relative to it. A
        ' missing FirstRun.dat counts as 0 lines.
        Dim lines As Integer = If(File.Exists(dat), File.ReadAllLines(dat).Length, 0)
        Dim f As frmFirstRun = Forms.frmFirstRun
        f.Show()
        f.txtServerIP.Text = "127.0.0.1\H4TEST"
        ' After "DNS updated!" the handler ends the process (End); the test stops it at that box
        ' instead (the handler's Catch then shows an error box, which is closed).
        Dim boxes As Func(Of List(Of Form)) = Function() Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
        ' The timer t watches for the success box. The timer closer closes every open message box
        ' every 100 ms, but only once t has started it. Both are Forms timers, so their Tick runs
        ' on the UI thread inside the message box's modal loop.
        Dim closer As New Timer With {.Interval = 100}, t As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub() boxes().ForEach(Sub(m) m.Close())
        AddHandler t.Tick, Sub()
                               ' The box's text is read from its private msgbox_text field by
                               ' reflection. t is stopped before the throw, so the exception is
                               ' raised only once. closer is started so the error box that follows
                               ' is closed and PerformClick can return.
                               If boxes().Any(Function(m) CStr(m.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m)) = "DNS updated!") Then
                                   t.Stop() : closer.Start()
                                   Throw New OperationCanceledException()
                               End If
                           End Sub
        Try
            t.Start()
            f.Button1.PerformClick()
            closer.Stop()
            ' The DSN is read from the 32-bit ODBC key under WOW6432Node. If the DSN was never
            ' written, k is Nothing and the next line fails.
            Dim k = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\ODBC\ODBC.INI\CallCenter")
            Assert.Equal("127.0.0.1\H4TEST", k.GetValue("Server"))
            Assert.Equal("127.0.0.1", INI.ProfileGetItem("General", "CCServerIP", "", ""))
            Assert.Equal(lines + 1, File.ReadAllLines(dat).Length)
            ' The shared connection is cleared first, so the ConnectDB result comes from a new
            ' connect after the DSN change.
            g_Connection = Nothing
            Assert.True(ConnectDB())
        Finally
            ' The cleanup order matters. Dispose the timers, close any box still open, and let
            ' DoEvents process those closes. Then UseDatabase runs, as the other tests do at their
            ' start.
            t.Dispose() : closer.Dispose()
            boxes().ForEach(Sub(m) m.Close())
            Application.DoEvents()
            UseDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' The stored password is encrypted and iEncryptPassword is 1. A listener stands in for the
    ''' server on 127.0.0.2. After a successful login, the user's ID and department are set, the
    ''' dialog is hidden, and the server has received a Login message carrying the encrypted
    ''' password.
    ''' </summary>
    <Fact>
    Public Sub LoginChecksTheEncryptedPasswordSendsLoginAndSetsTheDept()
        UseDatabase() : MakeUser("pw1") : iEncryptPassword = 1 : g_UserDept = Nothing
        Dim l As TcpListener = Listen()
        Try
            Dim f As frmLogin = Forms.frmLogin
            f.Show() : Server("127.0.0.1")
            f.txtUserID.Text = LoginUserID : f.txtPassword.Text = "pw1"
            f.Button1.PerformClick()
            Assert.Equal(LoginUserID, g_UserID)
            Assert.Equal("H4DEPT", g_UserDept)
            Assert.False(f.Visible)
            ' The client's connection waits in the listener's backlog, so it can be accepted after
            ' the click has finished. ReadUntil then returns everything sent up to "</Login>".
            Assert.Contains("<Login><UserId>h4user</UserId><Password>" & Crypto.Encrypt("pw1", "vms123h4user") & "</Password>", ReadUntil(l.AcceptTcpClient(), "</Login>"))
        Finally
            Done(l)
        End Try
    End Sub

    <Fact>
    Public Sub WrongPasswordKeepsTheDialog()
        ' g_UserID is set to "nobody" beforehand, so the last assertion proves a failed login
        ' leaves it alone.
        UseDatabase() : MakeUser("pw1") : iEncryptPassword = 1 : g_UserID = "nobody"
        Dim l As TcpListener = Listen()
        Dim f As frmLogin = Forms.frmLogin
        Try
            f.Show() : Server("127.0.0.1")
            f.txtUserID.Text = LoginUserID : f.txtPassword.Text = "pw2"
            ' Pressing Enter in the password box is expected to submit the form just as the button
            ' does.
            Raise(f.txtPassword, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("Invalid User ID or Password!", f.lblResult.Text)
            Assert.True(f.Visible)
            Assert.Equal("nobody", g_UserID)
        Finally
            ' A failed login leaves the dialog visible, so it is closed here.
            f.Close() : Done(l)
        End Try
    End Sub

    ' The program's start: FirstRun.dat present -> connect, login dialog, the user's menu
    ' rights, title, refresh timer, and the update prompt that starts QuaneTra.exe.
    <Fact>
    Public Sub StartLogsInAppliesTheRightsAndStartsTheUpdater()
        UseDatabase() : MakeUser("pw1") : g_UserDept = Nothing
        Dim dir As String = Application.StartupPath, dat As String = Path.Combine(dir, "FirstRun.dat")
        Dim q As String = Path.Combine(dir, "QuaneTra.exe"), marker As String = Path.Combine(Path.GetTempPath(), "h4-quanetra-started")
        ' An empty FirstRun.dat is created if missing, so the start takes the path for a file that
        ' is present.
        If Not File.Exists(dat) Then File.WriteAllText(dat, "")
        File.Delete(marker)
        ' The old executable is deleted before MakeUpdater saves a new one into the same folder.
        File.Delete(q) : MakeUpdater(dir, marker)
        ' The stored version is raised to 4.0.5, above the client's 4.0.4 shown in the title. This
        ' is what brings up the update prompt. The Finally block sets it back.
        ExecQuery("update tbCCSsetting set setting_value = '4.0.5' where setting_name = 'BravaZo_version'", "")
        Dim l As TcpListener = Listen()
        ' Every 200 ms, this timer fills in and submits any visible login dialog. That lets
        ' main.Show get past the login it opens.
        Dim login As New Timer With {.Interval = 200}
        AddHandler login.Tick, Sub()
                                   For Each f As frmLogin In Application.OpenForms.OfType(Of frmLogin).Where(Function(x) x.Visible).ToList()
                                       f.txtUserID.Text = LoginUserID : f.txtPassword.Text = "pw1" : f.Button1.PerformClick()
                                   Next
                               End Sub
        Forms.frmMain = Nothing ' a new main window, as at the program's start
        Dim main As frmMain = Forms.frmMain
        Try
            login.Start()
            ' Exactly one dialog text is expected while the main window starts: the update prompt.
            Dim texts As List(Of String) = CloseDialogs(Sub() main.Show())
            Server("127.0.0.1")
            Assert.Equal({"Please execute the QuaneTra to update application to the latest version!"}, texts)
            Assert.Contains("<Login><UserId>h4user</UserId>", ReadUntil(l.AcceptTcpClient(), "</Login>"))
            Assert.Equal("H4DEPT", g_UserDept)
            Assert.Equal("Login as : h4user", main.ToolStripStatusLabel2.Text)
            ' The title is made of the client version and the Company_Name setting.
            Assert.Equal("Job Dispatch Client version 4.0.4 --> " & Scalar("select setting_value from tbCCSsetting where setting_name = 'Company_Name'"), main.Text)
            Assert.True(main.Timer1.Enabled)
            ' MakeUser gives group 94 only functions 10 and 20. These three items are expected to
            ' be available and the next three hidden.
            Assert.True(main.NewJobToolStripMenuItem.Available AndAlso main.ToolStripButton1.Available AndAlso main.UserLoginToolStripMenuItem.Available)
            Assert.False(main.PrintReportToolStripMenuItem.Available OrElse main.ToolStripButton4.Available OrElse main.DMLogToolStripMenuItem.Available)
            Assert.True(main.ChangePasswordToolStripMenuItem.Enabled)
            ' The test waits until the updater process has written its folder. It checks for
            ' non-empty text because the file can exist before its contents are written.
            Pump(Function() File.Exists(marker) AndAlso File.ReadAllText(marker) <> "")
            Assert.Equal(dir, File.ReadAllText(marker).TrimEnd("/"c))
        Finally
            login.Dispose()
            ExecQuery("update tbCCSsetting set setting_value = '4.0.4' where setting_name = 'BravaZo_version'", "")
            File.Delete(q) : File.Delete(marker)
            main.Close() : Done(l)
        End Try
    End Sub
End Class

''' <summary>A user of these tests (group 94: New Job and User Login rights) and a VELRANEX server on 127.0.0.2.</summary>
Friend Module LoginUser
    ''' <summary>
    ''' This matches the literal 'h4user' in the SQL and in the encryption key used by MakeUser and
    ''' the tests.
    ''' </summary>
    Public Const LoginUserID As String = "h4user"

    ''' <summary>
    ''' The user is dropped first, so a run that ended early leaves no duplicate row. The password
    ''' is stored encrypted with the same key the login checks.
    ''' </summary>
    Public Sub MakeUser(pw As String)
        DropUser()
        ExecQuery("insert into tbSecurityUser (sUserId, sUserName, sUserPassword, UserGroupId, sDept, sShowAddedBy, sShowByType, JobType1, JobType2, JobType3, JobType4, JobType5, JobType6, JobType7, JobType8, JobType9, nStatus0, nStatus1, nStatus2, nStatus3, nStatus4, nStatus5, RefreshTime) values ('h4user', 'H4', '" & Crypto.Encrypt(pw, "vms123h4user") & "', 94, 'H4DEPT', '3', '3', 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 5)", "")
        ' This single insert grants group 94 two function rows, 10 and 20.
        ExecQuery("insert into tbSecurityUserGroupFunction (UserGroupId, FunctionID) values (94, 10), (94, 20)", "")
    End Sub

    Public Sub DropUser()
        ExecQuery("delete from tbSecurityUser where sUserId = 'h4user'", "")
        ExecQuery("delete from tbSecurityUserGroupFunction where UserGroupId = 94", "")
    End Sub

    ''' <summary>The INI is shared by every test run here, so 127.0.0.2 is set only while connecting.</summary>
    Public Function Listen() As TcpListener
        ' The listener binds a fixed address and port. Start fails if the port is still bound, so
        ' every Listen needs a matching Done.
        Dim l As New TcpListener(Net.IPAddress.Parse("127.0.0.2"), 2288)
        l.Start() : Server("127.0.0.2")
        Return l
    End Function

    Public Sub Server(ip As String)
        INI.ProfileSaveItem("General", "CCServerIP", ip, "")
    End Sub

    Public Sub Done(l As TcpListener)
        ' Done restores the INI, then stops the listener, then removes the test user.
        Server("127.0.0.1") : l.Stop() : DropUser()
    End Sub

    ''' <summary>What the client sent, up to and including the text until (at most 5 s).</summary>
    Public Function ReadUntil(c As TcpClient, until As String) As String
        Dim s As String = "", buf(4095) As Byte
        ' A Read that gets no data for 5000 ms throws. A Read returning 0 means the client closed,
        ' and whatever was read so far is returned.
        c.ReceiveTimeout = 5000
        Do While Not s.Contains(until)
            Dim n As Integer = c.GetStream().Read(buf, 0, buf.Length)
            If n = 0 Then Exit Do
            s &= Text.Encoding.UTF8.GetString(buf, 0, n)
        Loop
        Return s
    End Function

    ''' <summary>Saves dir/QuaneTra.exe, a program that writes the folder it runs from into marker.</summary>
    Public Sub MakeUpdater(dir As String, marker As String)
        ' AssemblyBuilderAccess.Save lets the assembly be written to dir as a file.
        Dim ab = AppDomain.CurrentDomain.DefineDynamicAssembly(New Reflection.AssemblyName("QuaneTra"), Reflection.Emit.AssemblyBuilderAccess.Save, dir)
        Dim tb = ab.DefineDynamicModule("QuaneTra", "QuaneTra.exe").DefineType("Updater")
        Dim main = tb.DefineMethod("Main", Reflection.MethodAttributes.Public Or Reflection.MethodAttributes.Static)
        Dim il = main.GetILGenerator()
        ' The IL pushes marker, then AppDomain.CurrentDomain.BaseDirectory, then calls
        ' File.WriteAllText(path, contents). The two pushes match that argument order.
        il.Emit(Reflection.Emit.OpCodes.Ldstr, marker)
        il.Emit(Reflection.Emit.OpCodes.Call, GetType(AppDomain).GetProperty("CurrentDomain").GetGetMethod())
        il.Emit(Reflection.Emit.OpCodes.Callvirt, GetType(AppDomain).GetProperty("BaseDirectory").GetGetMethod())
        il.Emit(Reflection.Emit.OpCodes.Call, GetType(File).GetMethod("WriteAllText", {GetType(String), GetType(String)}))
        il.Emit(Reflection.Emit.OpCodes.Ret)
        tb.CreateType()
        ' Main becomes the entry point of the exe before Save writes the file.
        ab.SetEntryPoint(main)
        ab.Save("QuaneTra.exe")
    End Sub

    ''' <summary>Lets the form's events run until cond holds (at most 5 s).</summary>
    Public Sub Pump(cond As Func(Of Boolean))
        Dim t As Date = Now.AddSeconds(5)
        ' The loop gives up silently after 5 s, so callers assert the condition afterwards.
        Do Until cond() OrElse Now > t
            Application.DoEvents() : Threading.Thread.Sleep(20)
        Loop
    End Sub
End Module
