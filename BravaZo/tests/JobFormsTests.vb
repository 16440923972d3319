' The job forms: job detail, query, call paths, lost and found.
' Rows use job IDs 961xx and names starting H6T, and are removed afterwards.
Public Class JobFormsTests

    ''' <summary>
    ''' Inserts a job dated daysAgo days back, with the given status, job type and guest code. The
    ''' room is 'H6T-' plus the ID and the remarks are 'H6T job ' plus the ID, which the tests read
    ''' back. The date is written as yyyy-MM-dd HH:mm:ss text and also used as the next expiry.
    ''' </summary>
    Private Shared Sub AddJob(id As Integer, daysAgo As Integer, status As Integer, jobType As String, guestCode As String)
        Dim d As String = Now.AddDays(-daysAgo).ToString("yyyy-MM-dd HH:mm:ss")
        Assert.True(ExecQuery("insert into tbJobMaster (nJobID,dtAddedDate,sAddedBy,nStatus,sRoomNo,sExtNo,sGuestCode,sJobType,sGuestName,sAssignToDept,sAssignToUser,sRemarks,sSettledBy,nCount,nTurnAroundTime,sAddedUserDept,sCourtesy,nPicture,Duration,dtNextExpire) values (" &
            id & ",'" & d & "','admin'," & status & ",'H6T-" & id & "','','" & guestCode & "','" & jobType & "','','HSKP','H6T','H6T job " & id & "','',0,0,'ADMIN',0,0,30,'" & d & "')", ""))
    End Sub

    ''' <summary>
    ''' Results are ignored, so the cleanup still runs when no job was ever inserted.
    ''' </summary>
    Private Shared Sub RemoveJobs()
        ExecQuery("delete from tbJobMaster where nJobID between 96100 and 96199", "")
        ExecQuery("delete from tbJobFollowUp where nJobID between 96100 and 96199", "")
    End Sub

    <Fact>
    Public Sub DoubleClickShowsJobDetailWithoutSurveyTab()
        UseDatabase()
        Try
            AddJob(96101, 0, 1, "001", "Guest")
            ExecQuery("insert into tbJobFollowUp (nJobID,sAddedBy,dtAddedDate,nStatus,sRemarks,nIsNew) values (96101,'admin',now(),1,'H6T on the way',0)", "")
            ' The main window's double-click handler takes the job ID from lblJobID, so the label
            ' is set before the event is raised.
            Forms.frmMain.lblJobID.Text = "96101"
            Raise(Forms.frmMain.ListView1, "OnDoubleClick", EventArgs.Empty)
            Dim f As frmViewMessage = Application.OpenForms.OfType(Of frmViewMessage).Single()
            Assert.True(f.Visible)
            ' The detail window must hold only the Job Detail tab.
            Assert.Equal(New String() {"Job Detail"}, f.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray())
            Assert.Equal("H6T-96101", f.lblRoomNo.Text)
            Assert.Equal("H6T job 96101", f.txtMessage.Text)
            ' The follow-up appears as the first child of the first history node, and its text
            ' ends with the remark.
            Assert.EndsWith("H6T on the way", f.tvwHistory.Nodes(0).Nodes(0).Text)
            f.Close()
        Finally
            RemoveJobs()
        End Try
    End Sub

    ''' <summary>
    ''' Column 3 holds the job ID. Only IDs starting 961 are kept, so other jobs in the database do
    ''' not affect the checks, and sorting makes the order fixed.
    ''' </summary>
    Private Shared Function Listed(f As frmJobView) As String()
        Return f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(3).Text).Where(Function(s) s.StartsWith("961")).OrderBy(Function(s) s).ToArray()
    End Function

    <Fact>
    Public Sub QueryListsTheChosenDatesStatusesDeptsAndLocation()
        UseDatabase()
        Try
            AddJob(96111, 0, 1, "001", "Guest")
            AddJob(96112, 0, 0, "002", "CommonArea")
            AddJob(96113, 2, 3, "001", "Guest")
            Forms.frmMain.QueryToolStripMenuItem.PerformClick()
            Dim f As frmJobView = Forms.frmJobView
            Assert.True(f.Visible)
            ' With the default filters, the two jobs added today appear; the one two days old
            ' falls outside the default start date.
            Assert.Equal({"96111", "96112"}, Listed(f))
            ' Each filter is turned off again before the next one, so each check tests one filter:
            ' common area keeps 96112, status 1 keeps 96111, and dept 2 keeps 96112, the only job
            ' of type 002.
            f.chkCommonArea.Checked = True
            Assert.Equal({"96112"}, Listed(f))
            f.chkCommonArea.Checked = False
            f.chkStatus1.Checked = True
            Assert.Equal({"96111"}, Listed(f))
            f.chkStatus1.Checked = False
            f.chkDept2.Checked = True
            Assert.Equal({"96112"}, Listed(f))
            f.chkDept2.Checked = False
            ' Status 3 alone matches nothing until the start date moves back two days to reach
            ' 96113.
            f.chkStatus3.Checked = True
            Assert.Empty(Listed(f))
            f.DTStartDate.Value = Now.AddDays(-2)
            Assert.Equal({"96113"}, Listed(f))
            f.Close()
        Finally
            RemoveJobs()
        End Try
    End Sub

    <Fact>
    Public Sub CallPathAddUpdateDelete()
        UseDatabase()
        Dim q As String = "select count(*) from tbCallPath where sPath='H6TPath'"
        Try
            Forms.frmMain.CallPathToolStripMenuItem.PerformClick()
            Dim f As frmCallPath = Forms.frmCallPath
            f.cboPath.Text = "H6TPath"
            f.txtLevel.Text = "0"
            f.DTStart.Value = Today.AddHours(8)
            f.DTEnd.Value = Today.AddHours(18).AddSeconds(-1)
            ' The receiver holds a quote and a backslash, and the read-back checks that both are
            ' stored unchanged.
            f.cboReceiver.Text = "H6TO'Neil\x"
            f.Button1.PerformClick()
            ' Start and end times are stored as HHmmss, so 08:00:00 and 17:59:59 read back as
            ' 080000 and 175959.
            Assert.Equal("080000-175959-H6TO'Neil\x", CStr(Scalar("select concat(dtStartTime,'-',dtEndTime,'-',sPagerNo) from tbCallPath where sPath='H6TPath' and nLevel=0")))
            Assert.Equal("H6TPath", CStr(f.lstPath.SelectedItem))
            Assert.Equal(1, f.lstCallPath.Items.Count)

            ' The same five values again are refused.
            Assert.Contains("Record Already Exist", CloseDialogs(Sub() f.Button1.PerformClick()))
            ' The refused duplicate leaves the count at one row.
            Assert.Equal(1L, CLng(Scalar(q)))

            f.lstCallPath.Items(0).Selected = True
            f.txtLevel.Text = "1"
            ' Changing the level updates the selected row in place, so the count stays at 1.
            f.Button2.PerformClick()
            Assert.Equal(1, CInt(Scalar("select nLevel from tbCallPath where sPath='H6TPath'")))
            Assert.Equal(1L, CLng(Scalar(q)))

            f.lstCallPath.Items(0).Selected = True
            f.Button3.PerformClick()
            Assert.Equal(0L, CLng(Scalar(q)))
            ' With its last row deleted, the path also drops out of the path list.
            Assert.False(f.lstPath.Items.Contains("H6TPath"))
            f.Close()
        Finally
            ExecQuery("delete from tbCallPath where sPath='H6TPath'", "")
        End Try
    End Sub

    <Fact>
    Public Sub LostAndFoundRecordUpdatePrintDelete()
        UseDatabase()
        Try
            Forms.frmMain.LostAndFoundToolStripMenuItem.PerformClick()
            Dim f As frmLostAndFound = Forms.frmLostAndFound
            f.DTFound.Value = New Date(2026, 3, 4, 10, 30, 0)
            f.txtLocation.Text = "Lobby"
            ' The description holds a quote and a backslash, and the queries below look for them
            ' unchanged.
            f.txtDescription.Text = "H6T umbrella, O'Neil\x"
            f.txtFoundBy.Text = "Anna"
            f.Button1.PerformClick()
            ' The doubled quote in the SQL literal matches the single quote that was saved.
            Dim id As String = CStr(Scalar("select ID from tbLostAndFound where sDescription='H6T umbrella, O''Neil\x'"))
            Assert.Equal("2026-03-04 10:30", CDate(Scalar("select dtFound from tbLostAndFound where ID=" & id)).ToString("yyyy-MM-dd HH:mm"))
            Dim item As ListViewItem = f.lstItem.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = id)

            item.Selected = True
            f.txtRemarks.Text = "At front desk"
            f.Button2.PerformClick()
            Assert.Equal("At front desk", CStr(Scalar("select sRemarks from tbLostAndFound where ID=" & id)))
            ' Updating the remarks leaves the location as it was.
            Assert.Equal("Lobby", CStr(Scalar("select sLocation from tbLostAndFound where ID=" & id)))

            f.lstItem.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = id).Selected = True
            f.Button4.PerformClick()
            Assert.Single(Application.OpenForms.OfType(Of frmReport))
            Assert.Equal("LostAndFound.rpt", sReportName)
            ' The report gets a filter on the selected ID and a title.
            Assert.Equal(New String() {"{tbLostAndFound.ID} = " & id, "Lost And Found"}, GetParameters.ToArray())
            ' All job parameters except index 1 are compared: ID, location, description, finder
            ' and remarks.
            Assert.Equal(New String() {id, "Lobby", "H6T umbrella, O'Neil\x", "Anna", "At front desk"}, GetJobParameters.Where(Function(v, i) i <> 1).ToArray())
            Application.OpenForms.OfType(Of frmReport).Single().Close()

            f.lstItem.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = id).Selected = True
            f.Button3.PerformClick()
            Assert.Null(Scalar("select ID from tbLostAndFound where ID=" & id))
            Assert.DoesNotContain(f.lstItem.Items.Cast(Of ListViewItem), Function(i) i.SubItems(1).Text = id)
            f.Close()
        Finally
            ' Cleanup by prefix also removes a row if the test failed before reading its ID.
            ExecQuery("delete from tbLostAndFound where sDescription like 'H6T%'", "")
        End Try
    End Sub
End Class
