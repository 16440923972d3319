' Rules the job forms rest on: expiry time, job counter, push text, runner lookup, guest mail.
Public Class JobRuleTests

    ''' <summary>
    ''' Statements run one after another and their results are ignored, so a failed cleanup delete
    ''' does not stop the ones after it.
    ''' </summary>
    Private Shared Sub Run(ParamArray sqls() As String)
        For Each s As String In sqls
            ExecQuery(s, "")
        Next
    End Sub

    <Fact>
    Public Sub GetExpiryTimeTakesTheJobCodeThenTheJobType()
        UseDatabase()
        ' Seeds job code Q91 with timers 7 and 99 and job type 00Q with timers 12 and 98, at
        ' levels 1 and 2.
        Run("insert into tbJobExpireByJob (sJobCode,nExpireLevel,nExpireTimer) values ('Q91',1,7),('Q91',2,99)",
            "insert into tbJobExpireAction (sJobType,nExpireLevel,nActionType,nRecipientType,nExpireTimer) values ('00Q',1,2,1,12),('00Q',2,2,1,98)")
        Try
            ' A job-code row wins, and its level-1 timer 7 is returned.
            Assert.Equal(7L, GetExpiryTime("Q91"))
            ' Q92 has no job-code row, so the level-1 timer of the job-type row, 12, is returned.
            Assert.Equal(12L, GetExpiryTime("Q92"))
            ' With neither row, the result is 0, the same as for an empty code.
            Assert.Equal(0L, GetExpiryTime("K91"))
            Assert.Equal(0L, GetExpiryTime(""))
        Finally
            Run("delete from tbJobExpireByJob where sJobCode='Q91'", "delete from tbJobExpireAction where sJobType='00Q'")
        End Try
    End Sub

    <Fact>
    Public Sub SendGetNextNewJobCounterCountsUp()
        UseDatabase()
        ' Two calls in a row must give rising numbers, and the stored counter must have reached at
        ' least the second one.
        Dim a As Long = SendGetNextNewJobCounter(), b As Long = SendGetNextNewJobCounter()
        Assert.True(a > 0 AndAlso b > a)
        Assert.True(CLng(Scalar("select CounterNo from CounterJob")) >= b)
    End Sub

    <Fact>
    Public Sub FormatSMSFillsTheNewTemplateOnly()
        Dim keep As String = sFormatNewMessage
        ' Every placeholder is used; the SPG argument is empty in both filled calls.
        sFormatNewMessage = "#<JobID>#R<Room> <GuestName>/<VIP>/<Language>/<SPG> <Content> (<JobDuration>min)"
        Try
            Assert.Equal("#12#R101 Mr A/Gold/EN/ 2 x Towel (15min)", FormatSMS("New", "12", "101", "Mr A", "Gold", "EN", "", "2 x Towel", "15"))
            ' All-empty values blank every placeholder except <Content>, which stays as literal
            ' text.
            Assert.Equal("##R /// <Content> (min)", FormatSMS("New", "", "", "", "", "", "", "", ""))
            ' Any type other than New gives an empty string, even when values are passed.
            Assert.Equal("", FormatSMS("Adhoc", "12", "101", "Mr A", "", "", "", "x", "15"))
        Finally
            sFormatNewMessage = keep
        End Try
    End Sub

    <Fact>
    Public Sub GetRunnerAssignedTakesJobCodeThenRoomJobThenRoomTypeWithinTheTimeWindow()
        UseDatabase()
        ' h is the hour twelve hours from now, so path C's one-hour window never contains the
        ' current time.
        Dim h As String = Now.AddHours(12).ToString("HH")
        ' Runners A and B have all-day paths, while C's path covers only hour h. A room plus
        ' job-type rule sends room H9RR, type 009, to path B.
        Run("insert into tbPagingGroup (sPagingName,sPagerNo,sCallingNo,sProperty,sDepartment) values ('H9R A','H9RA','1','Hotel','H9RD'),('H9R B','H9RB','2','Hotel','H9RD'),('H9R C','H9RC','3','Hotel','H9RD')",
            "insert into tbCallPath values ('H9RPA',0,'000000','235959','H9RA'),('H9RPB',0,'000000','235959','H9RB'),('H9RPC',0,'" & h & "0000','" & h & "5959','H9RC')",
            "insert into tbRoomEscalationDetail (sRoom,sJobType,sPath) values ('H9RR','009','H9RPB')")
        Dim f As frmNewJob = Forms.frmNewJob
        Try
            f.Show()
            f.txtRoomNo.Text = "H9RR"
            ' Types a code, presses Enter on the code box, and returns whatever runner the form
            ' filled in.
            Dim runner = Function(code As String) As String
                             f.cboCode.Text = code & " || x"
                             Raise(f.cboCode, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                             Return f.cboIndv.Text
                         End Function
            ' Only the room plus job-type rule applies, so runner B is chosen.
            Assert.Equal("H9R B || 2;H9RB", runner("9396"))
            Run("insert into tbRoomEscalationDetailByJob (sRoom,sJobCode,sPath) values ('H9RR','9396','H9RPA')")
            ' A room plus job-code row takes precedence, so runner A is chosen.
            Assert.Equal("H9R A || 1;H9RA", runner("9396"))
            Run("insert into tbEscalationByJobcode (sJobCode,sPath) values ('9396','H9RPC')")
            ' A job-code rule to path C is added and the job time is set to half past hour h.
            ' Without scheduling, the current time is still outside C's window, so A remains.
            f.DTTime.Value = Today.AddHours(CInt(h)).AddMinutes(30)
            f.cboIndv.Text = ""
            Assert.Equal("H9R A || 1;H9RA", runner("9396"))
            ' With scheduling on, the scheduled time falls inside C's window, so C is chosen.
            f.chkSchedule.Checked = True
            Assert.Equal("H9R C || 3;H9RC", runner("9396"))
            f.chkSchedule.Checked = False
            f.txtRoomNo.Text = "H9RX"
            ' Another room and another code have no rule at all, which produces the no-runner
            ' message.
            Assert.Equal({"No Runner is assigned for this job:9397"}, CloseDialogs(Sub() runner("9397")))
        Finally
            f.Close()
            ' The main window's timer is disabled after the form closes, the same step Send takes
            ' in JobTests.
            Forms.frmMain.Timer1.Enabled = False
            Run("delete from tbPagingGroup where sDepartment='H9RD'", "delete from tbCallPath where sPath like 'H9RP_'",
                "delete from tbRoomEscalationDetail where sRoom='H9RR'", "delete from tbRoomEscalationDetailByJob where sRoom='H9RR'",
                "delete from tbEscalationByJobcode where sJobCode='9396'")
        End Try
    End Sub

    <Fact>
    Public Sub GuestMailMeetsTheLicenceCheck()
        ' The exact licence error text comes back as the result of the call.
        Assert.Equal("The license code ""YOUR-EASENDMAIL-LICENSE-CODE"" is invalid.",
                     SendMailByEASendMail("guest@example.com", "Done", "Admin", "Job 1", "127.0.0.1", 25, "", "", "", False, False))
    End Sub
End Class
