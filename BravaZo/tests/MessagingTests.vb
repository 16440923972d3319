' Ad-hoc messages, call-out, speed dial, divert, mobiles and groups, through
' the forms' handlers, against the FTP and HTTP servers of stubs/start-servers.sh.
Friend Module MessagingSupport
    ''' <summary>
    ''' Root folder that CloseForms searches, subfolders included, for files whose names start with
    ''' t10, so that pictures uploaded by a test are removed after it.
    ''' </summary>
    Public Const Www As String = "/var/tmp/bravazo-www/"

    ''' <summary>What frmMain reads at start, and the upload folders the real web server has.</summary>
    Public Sub UseServers()
        ' The globals set here are read by the forms' handlers. g_UserID matters beyond login:
        ' Dispose deletes rows by sAddedBy='T10user', and new ad-hoc messages start with "From:
        ' T10user-->".
        UseDatabase()
        g_UserID = "T10user" : sServerIP = "127.0.0.1" : sServerUrl = "http://127.0.0.1:8000"
        ' iVELRANEXServer is left at 1 here, and AllGoesOutOnce restores that value after
        ' switching it off.
        sFTP_Login = "ftpuser" : sFTP_Password = "ftppass" : iVELRANEXServer = 1
        ' Creates the FTP folders ahead of time so that uploads under uploads/message and DMLog
        ' find their parent folders, as they would on the real server.
        FtpFolderCreate("ftp://127.0.0.1/uploads/message", sFTP_Login, sFTP_Password)
        FtpFolderCreate("ftp://127.0.0.1/DMLog", sFTP_Login, sFTP_Password)
    End Sub

    Public Sub Exec(ParamArray sqls() As String)
        ' The SQL text is the assertion message, so a failing seed or cleanup names its statement.
        For Each s In sqls : Assert.True(ExecQuery(s, ""), s) : Next
    End Sub

    Public Sub Click(c As Control)
        ' Calls the protected OnClick through Raise, so the form's Click handler runs without a
        ' user or a visible mouse.
        Raise(c, "OnClick", EventArgs.Empty)
    End Sub

    Public Sub Enter(c As Control)
        ' Raises KeyDown with Keys.Enter, which is the key the search and code text boxes react
        ' to.
        Raise(c, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>Focuses and selects the only row whose sub-item col reads text.</summary>
    Public Function Pick(lv As ListView, col As Integer, text As String) As ListViewItem
        ' Clearing first matters in a multi-select list: a leftover selection would also reach the
        ' handler.
        lv.SelectedItems.Clear()
        ' The SubItems.Count guard skips rows that are too short to have column col. A missing row
        ' gives Nothing, which tests use with Assert.Null to show that a row has left a list.
        Dim it = lv.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.SubItems.Count > col AndAlso i.SubItems(col).Text = text)
        ' Both Focused and Selected are set so that the same pick works for handlers that read
        ' either FocusedItem or SelectedItems.
        If it IsNot Nothing Then it.Focused = True : it.Selected = True
        Return it
    End Function

    Public Function Col(lv As ListView, c As Integer) As String()
        ' Unlike Pick, there is no length guard here, so every row must have column c or the
        ' Select throws.
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(c).Text).ToArray()
    End Function

    ''' <summary>Runs action; when a dialog of type T is open, hands it to use, then sees it closed.</summary>
    Public Sub OnOpen(Of T As Form)(use As Action(Of T), action As Action)
        ' The action usually opens a modal dialog and blocks inside its message loop. Ticks of
        ' this 100 ms timer still fire there, which is how the dialog can be reached while action
        ' has not returned.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim d = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                ' Ticks pass until a T form exists and is shown; before that there
                                ' is nothing to hand over.
                                If d Is Nothing OrElse Not d.Visible Then Return
                                ' Stopping first keeps a later tick from handing the same dialog
                                ' to use a second time while use is still running.
                                tm.Stop()
                                ' Errors from use are swallowed so the dialog still gets closed
                                ' and action can return; a bad pick then shows up as a failed
                                ' assertion on the main form.
                                Try : use(d) : Catch : End Try
                                ' A double-click in use may already have closed the dialog.
                                ' Otherwise this Close ends its modal loop so that action returns.
                                If d.Visible Then d.Close()
                            End Sub
        tm.Start()
        ' The Finally disposes the timer even when action throws, so no stray ticks reach later
        ' tests.
        Try : action() : Finally : tm.Dispose() : End Try
    End Sub

    ''' <summary>The first column of every row, joined with commas.</summary>
    Public Function Values(sql As String) As String
        Dim rs As ADODB.Recordset = Nothing, l As New List(Of String)
        ' ExecRS gives False for an empty result, so no rows yields "". Rows keep the query's
        ' order, which is why callers add "order by 1"; for example, three rows 9100101, 9100102
        ' and 9100103 give "9100101,9100102,9100103".
        If ExecRS(sql, rs) Then
            Do While Not rs.EOF : l.Add(CStr(rs.Fields(0).Value)) : rs.MoveNext() : Loop
        End If
        Return String.Join(",", l)
    End Function

    Public Function MakePic(name As String) As String
        ' A 4x4 JPEG in the temp folder under the given name. Uploads keep that name, so the t10
        ' prefix lets the Www cleanup and the tbMobilePhoto delete in Dispose find the copies.
        Dim p = IO.Path.Combine(IO.Path.GetTempPath(), name)
        Using b As New Drawing.Bitmap(4, 4) : b.Save(p, Drawing.Imaging.ImageFormat.Jpeg) : End Using
        Return p
    End Function

    ''' <summary>Closes the forms a test opened and drops the T10 files it put on the servers.</summary>
    Public Sub CloseForms()
        ' ToList takes a snapshot, because closing a form removes it from OpenForms during the
        ' loop. frmMain is kept open because ReportTests drives its menus.
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) Not TypeOf x Is frmMain).ToList() : f.Close() : Next
        ' AllDirectories is needed to reach the per-message folders under uploads/message.
        For Each p In IO.Directory.GetFiles(Www, "t10*", IO.SearchOption.AllDirectories) : IO.File.Delete(p) : Next
    End Sub
End Module

''' <summary>
''' xUnit builds one instance per test, so the constructor seeds and Dispose cleans around each
''' test. The seed and all the rows the forms add carry T10, X10 or 91001 markers, and Dispose
''' deletes by those markers.
''' </summary>
Public Class MessagingTests
    Implements IDisposable

    Public Sub New()
        UseServers()
        ' Three pagers share department T10D, and one pager with a NULL department uses the X10
        ' prefix so the T10 search lists exclude it. Group _T10Team has Amy and Bob, and code T10E
        ' pages that group.
        Exec("insert into tbPagingGroup (sPagingName,sPagerNo,sCallingNo,sProperty,sDepartment) values ('T10 Amy','T10Amy','9100101','Hotel','T10D'),('T10 Bob','T10Bob','9100102','Hotel','T10D'),('T10 Cat','T10Cat','9100103','Hotel','T10D'),('X10 Nodept','X10Nod','9200109','Hotel',NULL)",
             "insert into tbPagingGroupDetail (sGroupName,sCallingNo,sPagerNo) values ('_T10Team','9100101','T10Amy'),('_T10Team','9100102','T10Bob')",
             "insert into tbEmergency (code,sMessage,sProperty,sPageGroup) values ('T10E','T10 fire drill','*','_T10Team')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseForms()
        ' Deleting details by sCallingNo like '91001%' also catches 9100104 and 9100105, which the
        ' mobile test creates. _T10Crew is the group that the group-members test builds.
        Exec("delete from tbPagingGroup where sPagingName like 'T10 %' or sPagerNo='X10Nod'", "delete from tbPagingGroupDetail where sCallingNo like '91001%' or sGroupName='_T10Crew'",
             "delete from tbEmergency where code like 'T10%'", "delete from tbGroupPaging where sAddedBy='T10user'", "delete from tbGCMMessage where sAddedBy='T10user'",
             "delete from tbJobInput where sJobCode='T10U'", "delete from tbMobilePhoto where sPath like 'uploads/message/%/t10%'", "delete from tbCallOutMobile where code='T10E'", "delete from tbPagingGroupDivert where sPagerNo='T10Amy'",
             "delete from tbCallPath where sPath='T10P'")
    End Sub

    Private Function Adhoc() As frmAdhoc
        ' Forms.frmAdhoc is the default instance; once CloseForms closes it, the next access
        ' yields a fresh one.
        Forms.frmAdhoc.Show()
        Return Forms.frmAdhoc
    End Function

    Private Sub LoadPic(f As frmAdhoc, p As String)
        f.OpenFileDialog1.FileName = p
        ' Raising FileOk runs the picture handler as if the user had chosen the file, without
        ' showing the dialog.
        Raise(f.OpenFileDialog1, "OnFileOk", New ComponentModel.CancelEventArgs())
    End Sub

    <Fact>
    Public Sub RecipientsMoveAndAGroupOpensItsMembers()
        Dim f = Adhoc()
        ' Button8 moves the picked row to lstSelectedUser, and the next two asserts check that it
        ' left lstUser.
        Pick(f.lstUser, 1, "T10Amy") : Click(f.Button8)
        Assert.Equal("9100101", Pick(f.lstSelectedUser, 1, "T10Amy").SubItems(2).Text)
        Assert.Null(Pick(f.lstUser, 1, "T10Amy"))
        ' Button9 sends the selected row back to lstUser.
        Click(f.Button9)
        Assert.NotNull(Pick(f.lstUser, 1, "T10Amy"))
        ' Adding a group puts its members into lstGroupUsers, all checked.
        Pick(f.lstUser, 1, "_T10Team") : Click(f.Button8)
        Assert.Equal({"T10Amy", "T10Bob"}, Col(f.lstGroupUsers, 1))
        Assert.Equal(2, f.lstGroupUsers.CheckedItems.Count)
        ' Button10 adds the checked members' numbers after the group row, giving the three
        ' column-2 values checked next.
        Click(f.Button10)
        Assert.Equal({"_T10Team", "9100101", "9100102"}, Col(f.lstSelectedUser, 2))
        ' Choosing a property fills the departments, so T10D from the seeded pagers must appear.
        f.cboProperty.SelectedItem = "Hotel"
        Assert.Contains("T10D", f.cboDepartment.Items.Cast(Of Object).Select(Function(o) CStr(o)))
    End Sub

    <Fact>
    Public Sub TemplateCodeAndPictures()
        Exec("insert into tbJobInput (sJobGroup,JobDetail,sJobCode) values ('009','T10 Umbrella','T10U')")
        Dim f = Adhoc()
        OnOpen(Of frmJobTemplateReport)(Sub(d)
                                            Pick(d.lstJob, 3, "T10 Umbrella")
                                            Raise(d.lstJob, "OnDoubleClick", EventArgs.Empty)
                                        End Sub, Sub() Click(f.Button3))
        Assert.Equal("From: T10user-->T10 Umbrella", f.txtMessage.Text)
        OnOpen(Of frmCodeTemplate)(Sub(d)
                                       Pick(d.lstMessage, 2, "T10E")
                                       Raise(d.lstMessage, "OnDoubleClick", EventArgs.Empty)
                                   End Sub, Sub() Click(f.Button6))
        Assert.Equal("T10E", f.txtEmergency.Text)
        Assert.Equal("T10 fire drill", f.txtMessage.Text)
        Assert.Equal({"_T10Team"}, Col(f.lstSelectedUser, 2))
        Assert.Equal({"T10Amy", "T10Bob"}, Col(f.lstGroupUsers, 1))
        f.txtEmergency.Text = "T10none"
        ' An unknown code plus Enter gives exactly one message box, whose text CloseDialogs
        ' returns.
        Assert.Equal({"T10none Not found in the database!!!!"}, CloseDialogs(Sub() Enter(f.txtEmergency)))
        Dim p = MakePic("t10a.jpg")
        ' Three loads fill PictureBox4, PictureBox5 and PictureBox6 in turn; a fourth is refused
        ' with a message.
        For i = 1 To 3 : LoadPic(f, p) : Next
        Assert.Equal({p, p, p}, {f.PictureBox4.ImageLocation, f.PictureBox5.ImageLocation, f.PictureBox6.ImageLocation})
        Assert.Equal({"Max 3 photos allowed!"}, CloseDialogs(Sub() LoadPic(f, p)))
        ' Button5 clears the pictures, so the next load raises no message box.
        Click(f.Button5)
        Assert.Empty(CloseDialogs(Sub() LoadPic(f, p)))
    End Sub

    <Fact>
    Public Sub SendExpandsTheGroupAndUploadsThePicture()
        Dim f = Adhoc()
        Pick(f.lstUser, 1, "_T10Team") : Click(f.Button8)
        Pick(f.lstUser, 1, "T10Cat") : Click(f.Button8)
        f.txtMessage.Text = "T10 hello"
        Dim p = MakePic("t10b.jpg") : LoadPic(f, p)
        ' The send is expected to take the next Adhoc counter value. This holds because the
        ' assembly turns off parallel tests.
        Dim id = CLng(Scalar("select Count from CounterMessage where CounterType='Adhoc'")) + 1
        ' Three records: the group expands to Amy and Bob, and Cat adds a third number.
        Assert.Equal({"Total number of record(s) updated :3"}, CloseDialogs(Sub() Click(f.Button2)))
        ' tbGroupPaging stores member numbers, not the group name.
        Assert.Equal("9100101,9100102,9100103", Values($"select sPagingGroupNo from tbGroupPaging where AdhocID={id} order by 1"))
        Assert.Equal("9100101,9100102,9100103", Values($"select userPaged from tbGCMMessage where JobID={id} order by 1"))
        Assert.Equal(3L, CLng(Scalar($"select count(*) from tbGCMMessage where JobID={id} and sMessage='T10 hello' and nPicture=1")))
        Assert.Equal($"uploads/message/{id}/t10b.jpg", Scalar($"select sPath from tbMobilePhoto where nJobID={id} and nPhotoType='Message'"))
        ' Fetching the file over HTTP and comparing its bytes shows that the FTP upload landed
        ' where the web server serves it.
        Assert.Equal(IO.File.ReadAllBytes(p), New Net.WebClient().DownloadData($"{sServerUrl}/uploads/message/{id}/t10b.jpg"))
        ' After a send, the message falls back to its prefix and the recipients list is emptied.
        Assert.Equal("From: T10user-->", f.txtMessage.Text)
        Assert.Equal(0, f.lstSelectedUser.Items.Count)
    End Sub

    <Fact>
    Public Sub AllGoesOutOnceAndNumbersGoToGcmWithoutVelranex()
        Dim f = Adhoc()
        ' The rows are added straight into the list, with _All in both name and number columns.
        f.lstSelectedUser.Items.Add(New ListViewItem({"1", "_All", "_All"}))
        f.lstSelectedUser.Items.Add(New ListViewItem({"2", "T10Cat", "9100103", "T10 Cat"}))
        f.txtMessage.Text = "T10 all"
        ' With 0, plain numbers go to the separate gcm database. The Finally puts the shared
        ' global back to 1 even if the assert fails.
        iVELRANEXServer = 0
        Dim id = CLng(Scalar("select Count from CounterMessage where CounterType='Adhoc'")) + 1
        Try
            Assert.Equal({"Total number of record(s) updated :2"}, CloseDialogs(Sub() Click(f.Button2)))
        Finally
            iVELRANEXServer = 1
        End Try
        ' _All gets a single tbGCMMessage row; the number 9100103 is checked in the gcm database
        ' instead.
        Assert.Equal("_All", Scalar($"select userPaged from tbGCMMessage where JobID={id}"))
        Assert.Equal(1L, CLng(Scalar($"select count(*) from tbGCMMessage where JobID={id}")))
        Assert.Equal(2L, CLng(Scalar($"select count(*) from tbGroupPaging where AdhocID={id} and sPagingGroupNo in ('_All','9100103')")))
        Dim c As New MySql.Data.MySqlClient.MySqlConnection("server=127.0.0.1;uid=root;pwd=YOUR_GCM_PASSWORD;Database=gcm")
        c.Open()
        Assert.Equal("9100103", New MySql.Data.MySqlClient.MySqlCommand($"select user from gcm_message where type='Adhoc' and messageid='{id}' and message='T10 all'", c).ExecuteScalar())
        c.Close()
    End Sub

    <Fact>
    Public Sub SendGetNextJobCounterCountsOnAndKnowsOnlyItsRows()
        ' Each call advances the counter by one. An unknown counter type gives -1 and creates no
        ' row.
        Dim n = SendGetNextJobCounter("Adhoc")
        Assert.Equal(n + 1, SendGetNextJobCounter("Adhoc"))
        Assert.Equal(-1L, SendGetNextJobCounter("T10none"))
        Assert.Null(Scalar("select Count from CounterMessage where CounterType='T10none'"))
    End Sub

    <Fact>
    Public Sub StatusListsMessagesAndFetchesTheirPictures()
        ' The id is drawn from the real counter, so it cannot clash with an id that a send hands
        ' out.
        Dim id = SendGetNextJobCounter("Adhoc")
        Exec($"insert into tbGroupPaging (AdhocID,dtAddedDate,sAddedBy,sPagingGroupNo,sJobType,sRemarks,nPicture) values ({id},'{Now:yyyy-MM-dd HH:mm:ss}','T10user','9100103','888','T10 status',1)",
             $"insert into tbMobilePhoto (nJobID,sPath,nPhotoType) values ({id},'uploads/message/{id}/t10c.jpg','Message')")
        FtpFolderCreate($"ftp://127.0.0.1/uploads/message/{id}", sFTP_Login, sFTP_Password)
        ' The picture is placed on the FTP server in the same layout that a send uses, so the
        ' status tab can fetch it.
        uploadFileViaFTP($"ftp://127.0.0.1/uploads/message/{id}", MakePic("t10c.jpg"), sFTP_Login, sFTP_Password)
        Dim f = Adhoc()
        ' Tab 1 is the status list, and Button1 loads it.
        f.TabControl1.SelectedIndex = 1 : Click(f.Button1)
        Assert.Equal("T10Cat", Pick(f.lstAdhocMsg, 1, CStr(id)).SubItems(6).Text)
        ' The form downloads the picture of the picked row into the application folder under its
        ' own file name and deletes it when it closes, as the last assert checks.
        Dim local = AppDomain.CurrentDomain.BaseDirectory & "t10c.jpg"
        Assert.Equal(local, f.PictureBox1.ImageLocation)
        Assert.True(IO.File.Exists(local))
        Assert.Equal("T10 status", f.lblDescription.Text)
        ' RadioButton2 switches the search to pager name, which is column 6.
        f.RadioButton2.Checked = True : f.txtFind.Text = "T10Cat" : Enter(f.txtFind)
        Assert.Equal({"T10Cat"}, Col(f.lstAdhocMsg, 6).Distinct())
        f.Close()
        Assert.False(IO.File.Exists(local))
    End Sub

    <Fact>
    Public Sub CallOutMobilesAddUpdateDeletePrint()
        ' Button7 shows the call-out form; the test relies on it showing the same default instance
        ' that f already refers to.
        Dim f = Forms.frmCallOutMobile : Forms.frmAdhoc.Show() : Click(Forms.frmAdhoc.Button7)
        Assert.Contains("9100101", f.cboMobile.Items.Cast(Of Object).Select(Function(o) CStr(o)))
        f.cboCode.Text = "T10E" : f.cboMobile.Text = "9100101" : f.txtVoiceFile.Text = "t10.wav"
        Click(f.Button1)
        ' The property is saved as '*' even though none was entered.
        Assert.Equal("*|9100101|t10.wav", Scalar("select concat(sProperty,'|',sMobile,'|',sVoiceFile) from tbCallOutMobile where code='T10E'"))
        Assert.Equal({"Record Already Exist"}, CloseDialogs(Sub() Click(f.Button1)))
        ' Update and delete act on the row picked by code in column 3.
        Pick(f.lstCallOut, 3, "T10E") : f.txtVoiceFile.Text = "t10b.wav" : Click(f.Button2)
        Assert.Equal("t10b.wav", Scalar("select sVoiceFile from tbCallOutMobile where code='T10E'"))
        Pick(f.lstCallOut, 3, "T10E") : Click(f.Button3)
        Assert.Null(Scalar("select ID from tbCallOutMobile where code='T10E'"))
        ' Printing is checked through the sReportName global that it sets, not through a viewer.
        Click(f.Button4)
        Assert.Equal("PrintCallOut.rpt", sReportName)
    End Sub

    <Fact>
    Public Sub DivertAddUpdateDelete()
        Dim f = Forms.frmDivert : f.Show()
        ' Choosing a pager name fills in its number, and choosing a divert number fills in its
        ' name.
        f.cboPagerName.SelectedItem = "T10Amy"
        Assert.Equal("9100101", f.cboPagerNumber.Text)
        f.cboDivertPagerNumber.SelectedItem = "9100102"
        Assert.Equal("T10Bob", f.cboDivertPagerName.Text)
        Click(f.Button1)
        Assert.Equal("9100101>T10Bob/9100102", Scalar("select concat(sCallingNo,'>',sDivertPagerNo,'/',sDivertCallingNo) from tbPagingGroupDivert where sPagerNo='T10Amy'"))
        Assert.Equal({"Record Already Exist"}, CloseDialogs(Sub() Click(f.Button1)))
        ' Renaming the divert target to T10Cat also changes the saved divert number to 9100103.
        Pick(f.lstDivert, 2, "T10Amy") : f.cboDivertPagerName.SelectedItem = "T10Cat" : Click(f.Button2)
        Assert.Equal("9100103", Scalar("select sDivertCallingNo from tbPagingGroupDivert where sPagerNo='T10Amy'"))
        Pick(f.lstDivert, 2, "T10Amy") : Click(f.Button3)
        Assert.Null(Scalar("select ID from tbPagingGroupDivert where sPagerNo='T10Amy'"))
    End Sub

    <Fact>
    Public Sub MobilesAreSavedAndEachChangeIsPosted()
        ' FileShare.ReadWrite is needed because the HTTP stub keeps the log open for writing.
        Using r As New IO.StreamReader(New IO.FileStream("/var/tmp/http.log", IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite))
            r.BaseStream.Seek(0, IO.SeekOrigin.End) ' what the mobile server stand-in logs from here on
            Dim f = Forms.frmMobile : f.Show()
            ' An empty PagerNo is refused before anything is saved.
            Assert.Equal({"Please input the PagerNo !!"}, CloseDialogs(Sub() Click(f.Button1)))
            f.txtPagerNo.Text = "T10Dan" : f.txtPagingNumber.Text = "9100104" : f.txtDescription.Text = "T10 Dan"
            Click(f.Button1)
            Assert.Equal("9100104", Scalar("select sCallingNo from tbPagingGroup where sPagerNo='T10Dan'"))
            Assert.Equal({"Record Already Exist"}, CloseDialogs(Sub() Click(f.Button1)))
            ' Dan is put into a group and a call path so the update can be seen renaming him there
            ' too.
            Exec("insert into tbPagingGroupDetail (sGroupName,sCallingNo,sPagerNo) values ('_T10Team','9100104','T10Dan')",
                 "insert into tbCallPath (sPath,nLevel,sPagerNo) values ('T10P',1,'T10Dan')")
            Pick(f.lstMobile, 2, "T10Dan") : f.txtPagerNo.Text = "T10Dave" : f.txtPagingNumber.Text = "9100105"
            Click(f.Button2)
            Assert.Equal("9100105", Scalar("select sCallingNo from tbPagingGroup where sPagerNo='T10Dave'"))
            Assert.Equal("9100105", Scalar("select sCallingNo from tbPagingGroupDetail where sPagerNo='T10Dave'"))
            Assert.Equal("T10Dave", Scalar("select sPagerNo from tbCallPath where sPath='T10P'"))
            Pick(f.lstMobile, 2, "T10Dave") : Click(f.Button3)
            Assert.Null(Scalar("select id from tbPagingGroup where sPagerNo='T10Dave'"))
            Click(f.Button4)
            Assert.Equal("PagingGroup.rpt", sReportName)
            ' Each of add, update and delete posts one request, and the update also carries the
            ' old number. Lines are split on LF only.
            Assert.Equal({"BravaZo.php action=add maid_id=9100104", "BravaZo.php action=update maid_id=9100105 old_maid_id=9100104",
                          "BravaZo.php action=delete maid_id=9100105"}, r.ReadToEnd().Split({vbLf}, StringSplitOptions.None).Where(Function(x) x.StartsWith("BravaZo.php")))
        End Using
    End Sub

    <Fact>
    Public Sub GroupMembersAddUpdateDeletePrint()
        Dim f = Forms.frmMobile : f.Show() : f.TabControl1.SelectedIndex = 1
        ' The T10 search lists the three seeded pagers and leaves out the X10 one.
        f.txtSearch.Text = "T10" : Enter(f.txtSearch)
        Assert.Equal({"T10Amy", "T10Bob", "T10Cat"}, Col(f.lstPagerNo, 1))
        f.txtGroupName.Text = "T10Crew"
        ' Group names must start with an underscore.
        Assert.Equal({"Please use the _ as the first character !!"}, CloseDialogs(Sub() Click(f.Button5)))
        f.txtGroupName.Text = "_T10Crew" : Pick(f.lstPagerNo, 1, "T10Cat") : Click(f.Button5)
        Assert.Equal("9100103", Scalar("select sCallingNo from tbPagingGroupDetail where sGroupName='_T10Crew' and sPagerNo='T10Cat'"))
        Assert.Equal({"Record Already Exist"}, CloseDialogs(Sub() Click(f.Button5)))
        f.cboChooseGroup.SelectedItem = "_T10Crew"
        Assert.Equal({"_T10Crew"}, Col(f.lstPageGroup, 2))
        ' Button6 replaces the member of the picked row, Cat, with the pager picked in lstPagerNo.
        Pick(f.lstPageGroup, 4, "T10Cat") : Pick(f.lstPagerNo, 1, "T10Bob") : Click(f.Button6)
        Assert.Equal("9100102", Scalar("select sCallingNo from tbPagingGroupDetail where sGroupName='_T10Crew' and sPagerNo='T10Bob'"))
        ' The first pick sets the group box again, which reloads the list and drops the pick.
        Pick(f.lstPageGroup, 4, "T10Bob") : Pick(f.lstPageGroup, 4, "T10Bob") : Click(f.Button7)
        ' Button7 removed the only member of _T10Crew, so no detail row is left.
        Assert.Null(Scalar("select ID from tbPagingGroupDetail where sGroupName='_T10Crew'"))
        Click(f.Button8) : Assert.Equal("PagingGroupDetail.rpt", sReportName)
        Click(f.Button9) : Assert.Equal("PagingGroupByMobileDetail.rpt", sReportName)
    End Sub

    <Fact>
    Public Sub SpeedDialCodesAddUpdateDeletePrint()
        Dim f = Forms.frmAdhocSpeedDial : f.Show()
        ' As with call-out codes, the saved property is '*'.
        f.txtCode.Text = "T10S" : f.txtMessage.Text = "T10 lift fault" : f.cboPager.SelectedItem = "_T10Team"
        Click(f.cmdAdd)
        Assert.Equal("T10 lift fault|*|_T10Team", Scalar("select concat(sMessage,'|',sProperty,'|',sPageGroup) from tbEmergency where code='T10S'"))
        Pick(f.lstAdhoc, 2, "T10S") : f.txtMessage.Text = "T10 lift fixed" : Click(f.cmdUpdate)
        Assert.Equal("T10 lift fixed", Scalar("select sMessage from tbEmergency where code='T10S'"))
        Pick(f.lstAdhoc, 2, "T10S") : Click(f.cmdDelete)
        Assert.Null(Scalar("select id from tbEmergency where code='T10S'"))
        Click(f.cmdPrint)
        Assert.Equal("PrintSpeedDial.rpt", sReportName)
    End Sub
End Class
