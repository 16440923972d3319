' One test per dispatcher job, through the forms' own handlers.
Public Class JobData
    Implements IDisposable

    ''' <summary>
    ''' Dispose runs first, so rows left by an interrupted run are cleared before seeding.
    ''' </summary>
    Public Sub New()
        UseDatabase()
        Dispose()
        ' Seeds three rooms and their data. H9T1 has VIP and email, H9T2 shares 'Hnine Test' in
        ' its guest name, and H9T3 has no check-out or VIP. There are two runners in H9TDept and
        ' one without a department. Job code 9394 goes through H9TPath to H9TP1, and its level-1
        ' expiry of 25 minutes becomes the job duration. A lobby location sits on floor H9TF.
        Run("insert into Room (RoomNo,ExtNo,GuestName,CustomerID,CheckInDate,CheckOutDate,Language,BlockNo,GroupID,Email,VIP) values ('H9T1','H9TE1','Mr Hnine Test','H9TC1','2024-06-01 14:00:00','2024-06-08 12:00:00','EN','1','Room','h9t@example.com','H9TV'),('H9T2','H9TE2','Ms Hnine Test','H9TC2','2024-06-02 14:00:00','2024-06-09 12:00:00','ZH','1','Room',NULL,NULL),('H9T3','H9TE3','Mr Hthree Test','H9TC3','2024-06-03 14:00:00',NULL,'EN','1','Room',NULL,NULL)",
            "insert into tbVIP (VIP,VIPDesc) values ('H9TV','GoldVIP')",
            "insert into tbPagingGroup (sPagingName,sPagerNo,sCallingNo,sProperty,sDepartment) values ('H9T Runner','H9TP1','93921','Hotel','H9TDept'),('H9T Runner2','H9TP2','93922','Hotel','H9TDept'),('H9T Nodept','H9TP3','93923','Hotel',NULL)",
            "insert into tbJobInput (sJobGroup,JobDetail,sJobCode) values ('009','H9T Towel','9394')",
            "insert into tbEscalationByJobcode (sJobCode,sPath) values ('9394','H9TPath')",
            "insert into tbCallPath values ('H9TPath',0,'000000','235959','H9TP1')",
            "insert into tbLocation (LocationID,Floor,Location,sProperty) values ('H9TL1','H9TF','H9T Lobby','Hotel')",
            "insert into tbJobExpireLocation (sFloor,sJobType,sPath,sSite) values ('H9TF','009','H9TPath','Hotel')",
            "insert into tbJobExpireByJob (sJobCode,nExpireLevel,nExpireTimer) values ('9394',1,25)",
            "insert into tbMaterialItem (itemDesc) values ('H9T Bulb')")
    End Sub

    ''' <summary>
    ''' Results are ignored, so cleanup deletes for tables without matching rows still let the rest
    ''' run.
    ''' </summary>
    Public Shared Sub Run(ParamArray sqls() As String)
        For Each s As String In sqls
            ExecQuery(s, "")
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Jobs are found by room number, so child tables are cleared through this subquery before
        ' the tbJobMaster rows are deleted. Afterwards the subquery would find nothing.
        Const jobs As String = "(select nJobID from tbJobMaster where sRoomNo in ('H9T1','H9T3','H9TL1'))"
        Run("delete from tbPrintSlipRequest where nJobID in " & jobs, "delete from tbJobFollowUp where nJobID in " & jobs,
            "delete from tbMaterial where nJobID in " & jobs, "delete from tbCourtesy where Agent='H9T Agent'",
            "delete from tbPrintSlipRequest where nJobID in (select nJobID from tbJobMasterSchedule where sRoomNo='H9T1')",
            "delete from tbJobMaster where sRoomNo in ('H9T1','H9T3','H9TL1')", "delete from tbVIP where VIP='H9TV'", "delete from tbJobMasterSchedule where sRoomNo='H9T1'",
            "delete from tbJobMasterScheduleLog where sRoomNo='H9T1'", "delete from tbJobSent where sJobcode='9394'",
            "delete from tbJobReminder where sPagingName in ('H9TP1','H9TP2')", "delete from tbGroupPaging where sPagingGroupNo='93921'",
            "delete from tbGCMMessage where userPaged in ('H9TP1','H9TP2','93921')", "delete from Room where RoomNo in ('H9T1','H9T2','H9T3')",
            "delete from tbPagingGroup where sDepartment='H9TDept' or sPagerNo='H9TP3'", "delete from tbJobInput where sJobCode in ('9394','9395')",
            "delete from tbEscalationByJobcode where sJobCode='9394'", "delete from tbCallPath where sPath='H9TPath'",
            "delete from tbLocation where LocationID='H9TL1'", "delete from tbJobExpireLocation where sFloor='H9TF'",
            "delete from tbJobExpireByJob where sJobCode in ('9394','9395','9396')", "delete from tbMaterialItem where itemDesc='H9T Bulb'",
            "delete from tbPM where JobCode='9394'", "delete from ScheduleReport where Users='H9TDept'")
        sServerIP = "127.0.0.1"
        ' Pushes for both runner calling numbers are also cleared from the separate gcm database.
        ExecQueryGCM("delete from gcm_message where user in ('93921','93922')")
    End Sub
End Class

''' <summary>
''' xUnit builds one JobData for the whole class before its tests and disposes it after them, so
''' seeding and cleanup happen once.
''' </summary>
Public Class JobTests
    Implements IClassFixture(Of JobData)

    Private Shared ReadOnly Enter As New KeyEventArgs(Keys.Enter)

    ''' <summary>
    ''' Runs before each test. It resets the tester user, turns off completion mail and restores the
    ''' push template, because some tests change it.
    ''' </summary>
    Public Sub New(data As JobData)
        UseDatabase()
        sServerIP = "127.0.0.1" : g_UserID = "h9tester" : iEmail_CompletedJob = 0
        sFormatNewMessage = "#<JobID>#R<Room> <GuestName> <Content> (<JobDuration>min)"
    End Sub

    ''' <summary>
    ''' Returns the latest push for the job ID from the gcm database, as 'user|message'.
    ''' </summary>
    Private Shared Function Gcm(id As Long) As String
        Using c As New MySql.Data.MySqlClient.MySqlConnection("server=127.0.0.1;uid=root;pwd=YOUR_GCM_PASSWORD;Database=gcm")
            c.Open()
            Return CStr(New MySql.Data.MySqlClient.MySqlCommand("select concat(user,'|',message) from gcm_message where messageid='" & id & "' order by id desc limit 1", c).ExecuteScalar())
        End Using
    End Function

    ''' <summary>Runs action; when a form of type T opens, hands it to onOpen.</summary>
    Private Shared Sub WhileOpen(Of T As Form)(action As Action, onOpen As Action(Of T))
        ' A Windows Forms timer ticks on the UI thread even while action is blocked in a modal
        ' dialog's message loop, so onOpen can drive that dialog. The timer stops before onOpen
        ' runs, so it fires only once.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim d As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                If d IsNot Nothing AndAlso d.Visible Then tm.Stop() : onOpen(d)
                            End Sub
        tm.Start()
        Try
            action()
        Finally
            ' Disposing in Finally keeps the timer from outliving the action, even when the action
            ' throws.
            tm.Dispose()
        End Try
    End Sub

    Private Shared Function OpenNewJob() As frmNewJob
        Dim f As frmNewJob = Forms.frmNewJob
        f.Show()
        ' Choosing the Hotel property lets the form load the property's runners and locations.
        f.cboChooseProperty.SelectedItem = "Hotel"
        Return f
    End Function

    ''' <summary>
    ''' Searches for the towel, picks code 9394 in column 4 and double-clicks it to take the item.
    ''' An optional detail replaces the item text. Enter and then a carriage-return key press on the
    ''' runner box commit the line.
    ''' </summary>
    Private Shared Sub AddItem(f As frmNewJob, qty As String, Optional detail As String = Nothing)
        f.txtSearch.Text = "H9T Towel" : Raise(f.txtSearch, "OnKeyDown", Enter)
        Pick(f.lstJob, 4, "9394")
        Raise(f.lstJob, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        If detail IsNot Nothing Then f.txtItemSelected.Text = detail
        f.txtQuantity.Text = qty
        Raise(f.cboIndv, "OnKeyDown", Enter)
        Raise(f.cboIndv, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    Private Shared Sub Send(f As frmNewJob)
        f.Button1.PerformClick()
        ' The main window's timer is switched off after each send so it does not run on during
        ' later tests.
        Forms.frmMain.Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Inserts an open job for H9T1 with a fresh counter ID, assigned to H9TP1, duration 30 and a
    ''' fixed future expiry at 10:00, plus its level-0 reminder. The reply, courtesy and re-assign
    ''' tests start from this row.
    ''' </summary>
    Private Shared Function NewJobRow() As Long
        Dim id As Long = SendGetNextNewJobCounter()
        JobData.Run("insert into tbJobMaster (nJobID,dtAddedDate,sAddedBy,nStatus,sRoomNo,sExtNo,sGuestCode,sJobType,sGuestName,nAssignType,sAssignToDept,sAssignToUser,sRemarks,nIsNew,sAddedUserDept,sJobCode,Duration,dtNextExpire,sMobileNo,nPicture) values (" &
                    id & ",now(),'h9tester',1,'H9T1','H9TE1','H9TC1','009','Mr Hnine Test',0,'H9T Runner','H9TP1','Mr Hnine Test-1 x H9T Towel',1,'','9394',30,'2030-01-01 10:00:00','93921',0)",
                    "insert into tbJobReminder (nJobID,sAddedBy,dtAddedDate,nStatus,sRemarks,nIsNew,sPagingName) values (" & id & ",'h9tester',now(),0,'Job Expiry Level : 0',0,'H9TP1')")
        Return id
    End Function

    <Fact>
    Public Sub NewJobForARoomGuestSendsOneJobPerItemAndPushesIt()
        ' Tests with iVELRANEXServer 0 read the push from the gcm database; those with 1 read it
        ' from tbGCMMessage.
        iVELRANEXServer = 0
        Dim f As frmNewJob = OpenNewJob()
        ' Enter on the room number loads the guest from Room.
        f.txtRoomNo.Text = "H9T1" : Raise(f.txtRoomNo, "OnKeyDown", Enter)
        Assert.Equal("Mr Hnine Test", f.txtCustName.Text)
        AddItem(f, "2")
        Assert.Equal(1, f.lstJobItems.Items.Count)
        ' The runner column holds 'name || calling number;pager'.
        Assert.Equal("H9T Runner || 93921;H9TP1", f.lstJobItems.Items(0).SubItems(4).Text)
        ' The second item gets an empty detail, and its job's remarks start with the guest name
        ' and '-3 x '.
        AddItem(f, "3", "")
        Send(f)
        Assert.NotNull(Scalar("select 1 from tbJobMaster where sRoomNo='H9T1' and sRemarks like 'Mr Hnine Test-3 x %'"))
        Dim id As Long = CLng(Scalar("select nJobID from tbJobMaster where sRoomNo='H9T1' and sRemarks like '%2 x H9T Towel%'"))
        ' One job per item: status 1, runner pager H9TP1, duration 25 from the level-1 expiry of
        ' 9394, and the runner's calling number as mobile number.
        Assert.Equal("1|H9TP1|25|93921", Scalar("select concat(nStatus,'|',sAssignToUser,'|',Duration,'|',sMobileNo) from tbJobMaster where nJobID=" & id))
        Assert.Equal(2L, CLng(Scalar("select nQty from tbJobSent where nJobID=" & id)))
        Assert.Equal("93921|#" & id & "#RH9T1 Mr Hnine Test 2 x H9T Towel  (25min)", Gcm(id))
    End Sub

    <Fact>
    Public Sub GuestNameWithSeveralRoomsIsPickedFromTheRoomList()
        Dim f As frmNewJob = OpenNewJob()
        Try
            f.txtCustName.Text = "Hnine Test"
            ' Two rooms match the name, so Enter opens a room list as a dialog. WhileOpen picks
            ' H9T2 and double-clicks it.
            WhileOpen(Of frmRoomList)(Sub() Raise(f.txtCustName, "OnKeyDown", Enter),
                                      Sub(l)
                                          Pick(l.ListView1, 2, "H9T2")
                                          Raise(l.ListView1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                                      End Sub)
            Assert.Equal("Ms Hnine Test", f.txtCustName.Text)
            ' The dates must be H9T2's seeded check-in and check-out, not H9T1's.
            Assert.Equal(#6/2/2024 2:00:00 PM#, CDate(f.txtCIDate.Text))
            Assert.Equal(#6/9/2024 12:00:00 PM#, CDate(f.txtCODate.Text))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LookingUpARoomWithoutVIPOrCheckOutBlanksTheLastRooms()
        iVELRANEXServer = 0 : sFormatNewMessage = "#<JobID>#R<Room> <VIP>"
        Dim f As frmNewJob = OpenNewJob()
        f.txtRoomNo.Text = "H9T1" : Raise(f.txtRoomNo, "OnKeyDown", Enter)
        Assert.Equal("GoldVIP", f.txtVIP.Text)
        f.txtRoomNo.Text = "H9T3" : Raise(f.txtRoomNo, "OnKeyDown", Enter)
        ' Looking up H9T3 after H9T1 must blank the VIP and check-out fields instead of keeping
        ' H9T1's values.
        Assert.Equal("|", f.txtVIP.Text.Trim() & "|" & f.txtCODate.Text.Trim())
        AddItem(f, "1")
        Send(f)
        Dim id As Long = CLng(Scalar("select nJobID from tbJobMaster where sRoomNo='H9T3'"))
        ' The template holds only ID, room and VIP. H9T3 has no VIP, so the push is trimmed before
        ' comparing.
        Assert.Equal("93921|#" & id & "#RH9T3", Gcm(id).Trim())
    End Sub

    Private Shared Function SendCommonAreaJob(typedRequester As String) As Long
        iVELRANEXServer = 1
        Dim f As frmNewJob = OpenNewJob()
        f.TabControl1.SelectedIndex = 1
        ' OpenNewJob has already chosen Hotel, so the property goes to '*' and back to make the
        ' selection actually change.
        f.cboChooseProperty.SelectedItem = "*" : f.cboChooseProperty.SelectedItem = "Hotel"
        f.cboFloor.SelectedItem = "H9TF" : Assert.Equal("H9TF", f.cboFloor.Text)
        Pick(f.lstLocation, 1, "H9TL1")
        ' The department is chosen by the index of the item whose text is 'H9TDept'.
        f.cboChooseDept.SelectedIndex = f.cboChooseDept.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString() = "H9TDept")
        ' A requester is picked from the list; typedRequester, if not empty, is typed over it.
        f.cboRequest.SelectedItem = "H9T Runner2 93922" : f.txtRequest.Text = typedRequester
        AddItem(f, "4")
        Send(f)
        ' The newest common-area job for the lobby location is taken as the one just sent.
        Return CLng(Scalar("select max(nJobID) from tbJobMaster where sRoomNo='H9TL1' and sGuestCode='CommonArea'"))
    End Function

    <Fact>
    Public Sub CommonAreaJobWithATypedRequesterNamesHimInTheJobAndThePush()
        Dim id As Long = SendCommonAreaJob("Lifeguard Tom")
        Assert.Equal("Lifeguard Tom", Scalar("select sGuestName from tbJobMaster where nJobID=" & id))
        ' The typed name replaces the picked requester both in the guest name and in the push
        ' text.
        Assert.Equal("#" & id & "#RH9TL1-H9T Lobby Lifeguard Tom 4 x H9T Towel  (25min)", Scalar("select sMessage from tbGCMMessage where userPaged='H9TP1' and JobID=" & id))
    End Sub

    <Fact>
    Public Sub NewJobForACommonAreaGoesToTbGCMMessage()
        Dim id As Long = SendCommonAreaJob("")
        ' With nothing typed, the picked requester entry becomes the guest name, and the extension
        ' holds the floor.
        Assert.Equal("H9TF|H9T Runner2 93922|H9TP1|25", Scalar("select concat(sExtNo,'|',sGuestName,'|',sAssignToUser,'|',Duration) from tbJobMaster where nJobID=" & id))
        Assert.Equal("#" & id & "#RH9TL1-H9T Lobby H9T Runner2 93922 4 x H9T Towel  (25min)", Scalar("select sMessage from tbGCMMessage where userPaged='H9TP1' and JobID=" & id))
        ' Sending also creates a level-0 reminder for the runner's pager.
        Assert.Equal("Job Expiry Level : 0", Scalar("select sRemarks from tbJobReminder where sPagingName='H9TP1' and nJobID=" & id))
    End Sub

    <Fact>
    Public Sub ScheduledNewJobIsKeptForLaterWithoutAPush()
        iVELRANEXServer = 1
        Dim f As frmNewJob = OpenNewJob()
        f.txtRoomNo.Text = "H9T1" : Raise(f.txtRoomNo, "OnKeyDown", Enter)
        ' A leading line break is put into the room box, while the scheduled row must still store
        ' plain H9T1.
        f.txtRoomNo.Text = vbCrLf & "H9T1"
        f.chkSchedule.Checked = True
        ' The scheduled time is 09:00.
        f.DTDate.Value = #1/2/2030# : f.DTTime.Value = #1/2/2030 9:00:00 AM#
        AddItem(f, "1")
        Send(f)
        Dim id As Long = CLng(Scalar("select nJobID from tbJobMasterSchedule where sRoomNo='H9T1'"))
        ' Status 8 marks the job as scheduled. The expiry is the scheduled time plus the 25-minute
        ' timer: 09:00 becomes 09:25.
        Assert.Equal("8|2030-01-02 09:25:00", Scalar("select concat(nStatus,'|',dtNextExpire) from tbJobMasterSchedule where nJobID=" & id))
        Assert.Equal("H9T1", Scalar("select sRoomNo from tbJobMasterScheduleLog where nJobID=" & id))
        ' A scheduled job sends no push.
        Assert.Null(Scalar("select 1 from tbGCMMessage where JobID=" & id & " and userPaged='H9TP1'"))
    End Sub

    <Fact>
    Public Sub ReplyCompletedSettlesTheJobAndPagesTheRunnerThoughTheGuestMailIsRefused()
        ' Completion mail is switched on; the job must still be settled and the runner paged.
        iVELRANEXServer = 0 : iEmail_CompletedJob = 1
        Dim id As Long = NewJobRow()
        Dim r As New frmReplyJob
        r.ShowMessageDetail(CStr(id), "Opened")
        r.txtMessage.Text = "done"
        r.ToolStripButton1.PerformClick()
        Assert.Equal("0|h9tester", Scalar("select concat(nStatus,'|',sSettledBy) from tbJobMaster where nJobID=" & id))
        ' The follow-up text is status, ' - Completed ** ', the user, ' ** ', and the typed
        ' message.
        Assert.Equal("0 - Completed ** h9tester ** done", Scalar("select sRemarks from tbJobFollowUp where nJobID=" & id))
        Assert.Equal("Job Completed", Scalar("select sRemarks from tbGroupPaging where sPagingGroupNo='93921' order by dtAddedDate desc"))
        ' The completion push carries the job ID in brackets.
        Assert.Equal("93921|Job Completed#(" & id & ")", Gcm(id))
    End Sub

    <Fact>
    Public Sub ReplyExtendedAddsTheTimeAndMaterialsAreAddedAndDeleted()
        Dim id As Long = NewJobRow()
        Dim r As New frmReplyJob
        r.ShowMessageDetail(CStr(id))
        ' Status index 4 with 1 day, 2 hours and 30 minutes: 1440 + 120 + 30 = 1590 minutes.
        r.cboStatus.SelectedIndex = 4 : r.cboDay.Text = "1" : r.cboHour.Text = "2" : r.cboMin.Text = "30"
        r.ToolStripButton2.PerformClick()
        ' Button2 opens the material window, which is found among the open forms.
        Dim m As frmMaterialInput = Application.OpenForms.OfType(Of frmMaterialInput).Single()
        m.cboMaterial.SelectedItem = m.cboMaterial.Items.Cast(Of String).First(Function(s) s.StartsWith("H9T Bulb||"))
        m.txtQty.Text = "3" : m.Button1.PerformClick()
        Assert.Equal("3", Scalar("select sItemQty from tbMaterial where nJobID=" & id))
        m.lstMaterial.Items(0).Selected = True : m.Button2.PerformClick()
        Assert.Null(Scalar("select 1 from tbMaterial where nJobID=" & id))
        m.Close()
        r.ToolStripButton1.PerformClick()
        ' The turnaround time is 1590 and the duration becomes 30 + 1590 = 1620. The expiry moves
        ' from 10:00 to 12:30 on the next day.
        Assert.Equal("4|1590|1620|2030-01-02 12:30:00", Scalar("select concat(nStatus,'|',nTurnAroundTime,'|',Duration,'|',dtNextExpire) from tbJobMaster where nJobID=" & id))
    End Sub

    <Fact>
    Public Sub CourtesyCallIsSaved()
        Dim id As Long = NewJobRow()
        Dim c As New frmCourtesy
        c.ShowMessageDetail(CStr(id))
        Assert.Equal("H9T1", c.lblRoomNo.Text)
        c.TabControl1.SelectedIndex = 1
        ' The comment has an apostrophe and a trailing space. The saved remark keeps the
        ' apostrophe and drops the space.
        c.RadioButton2.Checked = True : c.txtAgent.Text = "H9T Agent" : c.txtComment.Text = "it's late "
        c.Button1.PerformClick()
        ' RadioButton2 is stored as status 2.
        Assert.Equal("2|it's late", Scalar("select concat(Status,'|',Remarks) from tbCourtesy where JobID=" & id))
        ' Saving a courtesy call also sets the job's sCourtesy flag to 1.
        Assert.Equal(1, CInt(Scalar("select sCourtesy from tbJobMaster where nJobID=" & id)))
    End Sub

    <Fact>
    Public Sub ReAssignMovesTheJobAndPushesToTbGCMMessage()
        iVELRANEXServer = 1
        Dim id As Long = NewJobRow()
        Dim a As New frmAssignJob
        a.ShowMessageDetail(CStr(id))
        a.cboDept.SelectedItem = "H9TDept"
        ' The runner item is 'name||calling number;pager'.
        a.cboRunner.SelectedItem = "H9T Runner2||93922;H9TP2"
        a.Button1.PerformClick()
        Assert.Equal("H9TP2|H9T Runner2|93922", Scalar("select concat(sAssignToUser,'|',sAssignToDept,'|',sMobileNo) from tbJobMaster where nJobID=" & id))
        ' The follow-up names the job, the user and both runners.
        Assert.Equal("ReAssign Job " & id & " By:h9tester From : H9T Runner To : H9T Runner2", Scalar("select sRemarks from tbJobFollowUp where nJobID=" & id))
        ' The new runner's push uses the job's stored remarks as its content.
        Assert.Equal("#" & id & "#RH9T1 Mr Hnine Test Mr Hnine Test-1 x H9T Towel (25min)", Scalar("select sMessage from tbGCMMessage where userPaged='H9TP2' and JobID=" & id))
    End Sub

    <Fact>
    Public Sub JobCodeIsAddedUpdatedAndDeletedWithItsSixExpiryLevels()
        Dim e As frmEditJob = Forms.frmEditJob
        e.Show()
        ' The code '93x5' is not numeric, so the first save is refused with a single message.
        e.txtCode.Text = "93x5" : e.txtGroup.Text = "009" : e.txtDesc.Text = "H9T Pillow"
        Assert.Equal({"Please ensure that the item code is a numeric code !!"}, CloseDialogs(Sub() e.Button1.PerformClick()))
        e.txtCode.Text = "9395"
        Dim boxes As TextBox() = {e.txtTimer1, e.txtTimer2, e.txtTimer3, e.txtTimer4, e.txtTimer5, e.txtTimer6}
        ' The six expiry timers get 5, 10, 15, 20, 25 and 30 minutes for levels 1 to 6.
        For i = 0 To 5 : boxes(i).Text = CStr(5 * (i + 1)) : Next
        CloseDialogs(Sub() e.Button1.PerformClick())
        Assert.Equal("1:5,2:10,3:15,4:20,5:25,6:30", Scalar("select group_concat(concat(nExpireLevel,':',nExpireTimer) order by nExpireLevel) from tbJobExpireByJob where sJobCode='9395'"))
        e.txtFilter.Text = "H9T Pillow" : Raise(e.txtFilter, "OnKeyDown", Enter)
        Pick(e.lstJob, 2, "9395")
        Assert.Equal("30", e.txtTimer6.Text)
        ' Timer 2 is cleared and the code box is changed to 9396. The update still applies to the
        ' selected 9395: the row is renamed, level 2 is dropped and five levels remain, and
        ' nothing is stored under 9396.
        e.txtTimer2.Text = "" : e.txtDesc.Text = "H9T Pillow case" : e.txtCode.Text = "9396"
        e.Button2.PerformClick()
        Assert.Equal("H9T Pillow case|5", Scalar("select concat(JobDetail,'|',(select count(*) from tbJobExpireByJob where sJobCode='9395')) from tbJobInput where sJobCode='9395'"))
        Assert.Null(Scalar("select 1 from tbJobExpireByJob where sJobCode='9396'"))
        Pick(e.lstJob, 2, "9395")
        ' Deleting removes the job code together with all its expiry levels.
        CloseDialogs(Sub() e.Button3.PerformClick())
        Assert.Null(Scalar("select 1 from tbJobInput where sJobCode='9395' union select 1 from tbJobExpireByJob where sJobCode='9395'"))
        e.Close()
    End Sub

    <Fact>
    Public Sub MaintenanceScheduleIsAddedFromBothPickersUpdatedAndDeleted()
        Dim s As frmScheduleJob = Forms.frmScheduleJob
        s.Show()
        s.cboCategory.Text = "H9T Cat"
        ' Each picture box opens a search dialog, which WhileOpen fills with the key and code:
        ' first the towel job code, then the lobby location.
        For Each p In {New With {.Box = s.PictureBox1, .Key = "H9T Towel", .Code = "9394"}, New With {.Box = s.PictureBox2, .Key = "H9T Lobby", .Code = "H9TL1"}}
            WhileOpen(Of frmSearchItems)(Sub() Raise(p.Box, "OnClick", EventArgs.Empty),
                                         Sub(d)
                                             d.txtSearch.Text = p.Key
                                             Pick(d.lstJob, 1, p.Code)
                                         End Sub)
        Next
        ' Both pickers must have filled the code and the description label on the schedule form.
        Assert.Equal("9394|H9T Towel|H9TL1|H9T Lobby", String.Join("|", s.cboJobCode.Text, s.lblJobDetail.Text, s.cboLocation.Text, s.lblLocation.Text))
        s.cboInterval.SelectedItem = "Weekly"
        s.Button1.PerformClick()
        ' A new schedule is saved with status 1 and location type 0.
        Assert.Equal("Weekly|1|0", Scalar("select concat(Interval,'|',Jobstatus,'|',LocationType) from tbPM where JobCode='9394'"))
        ' Saving the same job code again is refused with a single message.
        Assert.Equal({"Record Already Exist"}, CloseDialogs(Sub() s.Button1.PerformClick()))
        Pick(s.lstSchedule, 3, "9394")
        ' Status index 1 is stored as 2.
        s.cboInterval.Text = "Monthly" : s.cboStatus.SelectedIndex = 1
        s.Button2.PerformClick()
        Assert.Equal("Monthly|2", Scalar("select concat(Interval,'|',Jobstatus) from tbPM where JobCode='9394'"))
        Pick(s.lstSchedule, 3, "9394")
        s.Button3.PerformClick()
        Assert.Null(Scalar("select 1 from tbPM where JobCode='9394'"))
        s.Close()
    End Sub

    <Fact>
    Public Sub ReportScheduleIsAddedUpdatedAndDeleted()
        Dim r As frmScheduleReport = Forms.frmScheduleReport
        r.Show()
        r.txtUsers.Text = "H9TDept" : r.txtEmail.Text = "h9t"
        ' An address without an @ is refused, and nothing is saved.
        Assert.Equal({"Email : h9t is an invalid Email Address! "}, CloseDialogs(Sub() r.Button2.PerformClick()))
        ' Several addresses separated by semicolons are accepted and stored as typed.
        r.txtUsers.Text = "H9TDept" : r.txtEmail.Text = "a9@example.com;b9@example.com" : r.cboInterval.SelectedItem = "Weekly"
        r.Button2.PerformClick()
        Assert.Equal("Weekly|1|a9@example.com;b9@example.com", Scalar("select concat(Interval,'|',status,'|',Email) from ScheduleReport where Users='H9TDept'"))
        ' Column 7 of the schedule list holds the users.
        Pick(r.lstSchedule, 7, "H9TDept")
        r.cboStatus.SelectedIndex = 1 : r.cboInterval.Text = "Monthly"
        r.Button3.PerformClick()
        Assert.Equal("Monthly|2", Scalar("select concat(Interval,'|',status) from ScheduleReport where Users='H9TDept'"))
        Pick(r.lstSchedule, 7, "H9TDept")
        r.Button4.PerformClick()
        Assert.Null(Scalar("select 1 from ScheduleReport where Users='H9TDept'"))
        r.Close()
    End Sub
End Class
