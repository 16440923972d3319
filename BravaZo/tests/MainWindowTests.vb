''' <summary>
''' Exercises the main window against real database rows and the shared INI. Jobs seeds jobs
''' 9400001–9400003, sets the login globals, checks every filter box, limits the dates to 3/3/2031
''' and clicks the toolbar refresh. Each test then changes rows, filters or timer counters and reads
''' back the listed job IDs through Ids. Pick selects a row the way a click does. Network tests
''' reuse Listen and Done from LoginUser, and each test removes its rows with ClearJobs or DropUser.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub LanguageMenuIsSavedAndReadAtNextStart()
        Dim main As frmMain = Forms.frmMain
        main.ChineseSimplifiedToolStripMenuItem.PerformClick()
        ' The language is stored in the INI's Advance section: "2" after the Chinese Simplified
        ' click, "1" after English. "1" is also the default when the item is missing.
        Assert.Equal("2", INI.ProfileGetItem("Advance", "Language", "1", ""))
        Assert.True(main.ChineseSimplifiedToolStripMenuItem.Checked)
        main.EnglishToolStripMenuItem.PerformClick()
        Assert.Equal("1", INI.ProfileGetItem("Advance", "Language", "1", ""))
        Assert.False(main.ChineseSimplifiedToolStripMenuItem.Checked)
    End Sub

    ''' <summary>Two live jobs on 2031-03-03 and one scheduled job of the test user, listed by the toolbar Refresh.</summary>
    Private Function Jobs() As frmMain
        ' ClearJobs runs first, so rows left by an earlier failed run don't clash on the fixed job
        ' IDs.
        UseDatabase() : ClearJobs()
        Dim cols As String = " (nJobID, dtAddedDate, sAddedBy, nStatus, sRoomNo, sGuestCode, sJobType, sGuestName, sAssignToUser, sRemarks, sAddedUserDept, nCount, dtNextExpire) values "
        ' The two live jobs differ in every filtered field. Job 9400001 has status 1, a Guest room
        ' and type 001. Job 9400002 has status 0, the Lobby as common area and type 002.
        ExecQuery("insert into tbJobMaster" & cols & "(9400001, '2031-03-03 10:00:00', 'h4user', 1, '9401', 'Guest', '001', 'Ann', 'amy', 'towels', 'H4DEPT', 0, '2031-03-03 10:30:00'), (9400002, '2031-03-03 11:00:00', 'h4user', 0, 'Lobby', 'CommonArea', '002', 'Bob', 'ben', 'lamp', 'H4DEPT', 0, '2031-03-03 11:30:00')", "")
        ' The scheduled job is dated 3/4, yet the date range of 3/3 still lists it.
        ExecQuery("insert into tbJobMasterSchedule" & cols & "(9400003, '2031-03-04 14:07:09', 'h4user', 8, '9403', 'Guest', '003', 'Cy', 'cal', 'fix tap', 'H4DEPT', 0, '2031-03-04 14:37:09')", "")
        g_UserID = LoginUserID : g_UserDept = "H4DEPT" : strShowAddedBy = "3"
        Dim main As frmMain = Forms.frmMain
        For Each c As CheckBox In {main.chkStatus0, main.chkStatus1, main.chkStatus2, main.chkStatus3, main.chkStatus4, main.chkStatus5, main.chkStatus6, main.chkDept1, main.chkDept2, main.chkDept3, main.chkDept4, main.chkDept5, main.chkDept6, main.chkDept7, main.chkDept8, main.chkDept9, main.chkRoom, main.chkCommonArea}
            c.Checked = True
        Next
        main.DTStartDate.Value = #3/3/2031# : main.DTEndDate.Value = #3/3/2031#
        main.ToolStripButton2.PerformClick()
        Return main
    End Function

    Private Sub ClearJobs()
        ExecQuery("delete from tbJobMaster where nJobID between 9400001 and 9400003", "")
        ExecQuery("delete from tbJobMasterSchedule where nJobID = 9400003", "")
        ExecQuery("delete from tbJobMasterScheduleLog where nJobID = 9400003", "")
    End Sub

    ''' <summary>Clicks row i as a user does (the focused row, then the list's SelectedIndexChanged).</summary>
    Private Sub Pick(main As frmMain, i As Integer)
        main.ListView1.Items(i).Focused = True
        ' OnSelectedIndexChanged is protected, so it is called by reflection. Setting Focused
        ' alone does not run the form's handler.
        GetType(ListView).GetMethod("OnSelectedIndexChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {GetType(EventArgs)}, Nothing).Invoke(main.ListView1, {EventArgs.Empty})
    End Sub

    Private Function Ids(main As frmMain) As String
        ' Sub-item 3 holds the job ID. The list comes newest first, e.g. 9400003 (3/4), then
        ' 9400002 (11:00), then 9400001 (10:00).
        Return String.Join(",", main.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(3).Text))
    End Function

    <Fact>
    Public Sub RefreshListsLiveAndScheduledJobsAndTheTimerReloads()
        Dim main As frmMain = Jobs()
        Assert.Equal("9400003,9400002,9400001", Ids(main))
        Assert.Equal("Scheduled", main.ListView1.Items(0).SubItems(2).Text)
        ExecQuery("delete from tbJobMaster where nJobID = 9400002", "")
        ' A scheduled job with no dtNextExpire is still listed.
        ExecQuery("update tbJobMasterSchedule set dtNextExpire = NULL where nJobID = 9400003", "")
        main.RefreshToolStripMenuItem.PerformClick()
        Assert.Equal("9400003,9400001", Ids(main))
        ExecQuery("delete from tbJobMaster where nJobID = 9400001", "")
        ' With iRefreshTime 1 and iCurrentTime 0, the first two ticks leave the list unchanged.
        ' Only the third reloads it and drops the deleted job.
        iRefreshTime = 1 : iCurrentTime = 0
        Raise(main.Timer1, "OnTick", EventArgs.Empty) : Raise(main.Timer1, "OnTick", EventArgs.Empty)
        Assert.Equal("9400003,9400001", Ids(main))
        Raise(main.Timer1, "OnTick", EventArgs.Empty)
        Assert.Equal("9400003", Ids(main))
        ' The scheduled job now belongs to another user and department. It stays listed because
        ' the test user is named between ^ marks in sNotifyUsers.
        ExecQuery("update tbJobMasterSchedule set sAddedBy = 'h4other', sAddedUserDept = 'H4OTHER', sNotifyUsers = '^" & LoginUserID & "^' where nJobID = 9400003", "")
        main.RefreshToolStripMenuItem.PerformClick()
        Assert.Equal("9400003", Ids(main))
        ClearJobs()
    End Sub

    <Fact>
    Public Sub StatusDeptPlaceAndDateFiltersApplyOnRefresh()
        Dim main As frmMain = Jobs()
        ' Each step clears one filter, refreshes, checks which live job drops out, then restores
        ' that filter. Status 1 hides 9400001, Dept2 hides 9400002 (type 002), and Room hides
        ' 9400001.
        main.chkStatus1.Checked = False : main.ToolStripButton2.PerformClick()
        Assert.Equal("9400003,9400002", Ids(main))
        main.chkStatus1.Checked = True : main.chkDept2.Checked = False : main.ToolStripButton2.PerformClick()
        Assert.Equal("9400003,9400001", Ids(main))
        main.chkDept2.Checked = True : main.chkRoom.Checked = False : main.ToolStripButton2.PerformClick()
        Assert.Equal("9400003,9400002", Ids(main))
        main.chkRoom.Checked = True : main.DTStartDate.Value = #3/4/2031# : main.DTEndDate.Value = #3/4/2031# : main.ToolStripButton2.PerformClick()
        Assert.Equal("9400003", Ids(main))
        ClearJobs()
    End Sub

    <Fact>
    Public Sub SelectingARowShowsItsJobAndStatus()
        Dim main As frmMain = Jobs()
        ' Row 1 is job 9400002, whose status 0 is shown as "Completed".
        Pick(main, 1)
        Assert.Equal("9400002", main.lblJobID.Text)
        Assert.Equal("Completed", main.lblStatus.Text)
        ClearJobs()
    End Sub

    <Fact>
    Public Sub DeleteScheduleLogsTheRowAndDeletesOnlyScheduledJobs()
        Dim main As frmMain = Jobs()
        Pick(main, 2)
        ' Row 2 is the live job 9400001, so the menu only shows its refusal.
        Assert.Equal({"Only Scheduled Job is allowed for this operation!"}, CloseDialogs(Sub() main.DeleteScheduleToolStripMenuItem.PerformClick()))
        Pick(main, 0)
        main.DeleteScheduleToolStripMenuItem.PerformClick()
        Assert.Equal("9400002,9400001", Ids(main))
        Assert.Null(Scalar("select nJobID from tbJobMasterSchedule where nJobID = 9400003"))
        ' The log keeps the deleted schedule's fields, with nAction 1.
        Assert.Equal("2031-03-04 14:07:09|h4user|9403|Cy|cal|fix tap|1", Scalar("select concat(dtAddedDate, '|', sAddedBy, '|', sRoomNo, '|', sGuestName, '|', sAssignToUser, '|', sRemarks, '|', nAction) from tbJobMasterScheduleLog where nJobID = 9400003"))
        ClearJobs()
    End Sub

    <Fact>
    Public Sub TimerReconnectsAfterTheServerClosesTheConnection()
        UseDatabase() : g_UserID = LoginUserID
        Dim main As frmMain = Forms.frmMain, l As Net.Sockets.TcpListener = Listen()
        Try
            Forms.frmLogin.TCPConnectServer()
            Assert.True(bServerConnection)
            ' The server side accepts and at once closes the connection. The client is then
            ' expected to clear bServerConnection by itself.
            l.AcceptTcpClient().Close()
            Pump(Function() Not bServerConnection)
            Assert.False(bServerConnection)
            iRefreshTime = 0 : iCurrentTime = 1
            Raise(main.Timer1, "OnTick", EventArgs.Empty)
            Server("127.0.0.1")
            Assert.StartsWith("Disconnected from iConnect VELRANEX Server! At IP :127.0.0.2:2288", main.ToolStripStatusLabel4.Text)
            Assert.True(bServerConnection)
            ' The new connection has not been accepted, so it is still pending.
            Assert.True(l.Pending())
            ' The counter is set back to 1 so the next tick runs the same path and reports the
            ' connection.
            iCurrentTime = 1
            Raise(main.Timer1, "OnTick", EventArgs.Empty)
            Assert.Equal("Connected to VELRANEX Server! At IP :127.0.0.2:2288", main.ToolStripStatusLabel4.Text)
        Finally
            Done(l)
        End Try
    End Sub

    <Fact>
    Public Sub ClosingSendsLogoutAndSavesTheFilters()
        UseDatabase() : MakeUser("pw1") : g_UserID = LoginUserID
        Dim main As frmMain = Forms.frmMain, l As Net.Sockets.TcpListener = Listen()
        Try
            Forms.frmLogin.TCPConnectServer() : Server("127.0.0.1")
            ' Room checked and common area unchecked is saved as sShowByType "1", where MakeUser
            ' stored "3". The status boxes are saved as 1 or 0.
            main.chkRoom.Checked = True : main.chkCommonArea.Checked = False
            main.chkStatus0.Checked = True : main.chkStatus1.Checked = False : main.chkStatus5.Checked = False
            Raise(main, "OnClosing", New ComponentModel.CancelEventArgs())
            Assert.Contains("<Logout><UserId>h4user</UserId>", ReadUntil(l.AcceptTcpClient(), "</Logout>"))
            Assert.Equal("1|1|0|0", Scalar("select concat(sShowByType, '|', nStatus0, '|', nStatus1, '|', nStatus5) from tbSecurityUser where sUserId = 'h4user'"))
        Finally
            Done(l)
        End Try
    End Sub

    <Fact>
    Public Sub ChangePasswordStoresTheKeyTheLoginUses()
        ' A wrong existing password must be rejected before the right one is accepted. The new
        ' password must be stored with the same key that MakeUser and the login use.
        UseDatabase() : MakeUser("old1") : g_UserID = LoginUserID : iEncryptPassword = 1
        Try
            Forms.frmMain.ChangePasswordToolStripMenuItem.PerformClick()
            Dim f As frmChangePassword = Forms.frmChangePassword
            f.txtExistingPW.Text = "bad" : f.txtNewPW.Text = "new2" : f.txtVerifyPW.Text = "new2"
            Assert.Equal({"Wrong Existing Password"}, CloseDialogs(Sub() f.Button1.PerformClick()))
            f.txtExistingPW.Text = "old1"
            Assert.Equal({"Password changed."}, CloseDialogs(Sub() f.Button1.PerformClick()))
            Assert.Equal(Crypto.Encrypt("new2", "vms123h4user"), Scalar("select sUserPassword from tbSecurityUser where sUserId = 'h4user'"))
        Finally
            DropUser()
        End Try
    End Sub
End Class
