' Expiry times, runner assignment and batch escalation, through the forms opened from
' the main window. Own rooms 9998-10002 (10001 missing), paths H8T1/H8T2, codes 8871/8872, floor H8TF.
Public Class EscalationTests
    ''' <summary>
    ''' The four seeded rooms. 10001 is left out, so the batch range 9998-10002 yields 4 rows, not
    ''' 5. The quotes let Contains match a whole room number.
    ''' </summary>
    Const Rooms As String = "('9998','9999','10000','10002')"

    Private Shared Sub Seed()
        UseDatabase()
        ' Clean runs first, so rows left by an interrupted earlier run cannot cause duplicate
        ' refusals.
        Clean()
        ' Path H8T1 has two levels, H8A then H8B, and H8T2 has one. Every level is active from
        ' 000000 to 235959.
        For Each q As String In {"insert into Room (RoomNo,GroupID,BlockNo) values ('9998',' ','1'),('9999',' ','1'),('10000',' ','1'),('10002',' ','1')",
                         "insert into tbCallPath values ('H8T1',0,'000000','235959','H8A'),('H8T1',1,'000000','235959','H8B'),('H8T2',0,'000000','235959','H8C')",
                         "insert into tbJobInput (sJobGroup,JobDetail,sJobCode) values ('008','H8 iron','8871'),('008','H8 board','8872')",
                         "insert into tbLocation (LocationID,Floor,Location,sProperty) values ('H8LOC','H8TF','H8 lobby','Hotel')"}
            Assert.True(ExecQuery(q, ""))
        Next
    End Sub

    Private Shared Sub Clean()
        For Each q As String In {"delete from tbRoomEscalationDetail where sRoom in " & Rooms, "delete from tbRoomEscalationDetailByJob where sRoom in " & Rooms,
                         "delete from tbPmsiNotify where sRoom in " & Rooms, "delete from tbEscalationByJobcode where sJobCode='8871'",
                         "delete from tbJobExpireLocationByRoom where sFloor='H8TF'", "delete from tbJobExpireLocation where sFloor='H8TF'",
                         "delete from tbJobExpireByJob where sJobCode in ('8871','8872')", "delete from tbJobExpireAction where sJobType='008' and nExpireLevel=6",
                         "delete from Room where RoomNo in " & Rooms, "delete from tbCallPath where sPath in ('H8T1','H8T2')",
                         "delete from tbJobInput where sJobCode in ('8871','8872')", "delete from tbLocation where LocationID='H8LOC'"}
            ' Results are ignored, so Clean works whether or not the rows exist.
            ExecQuery(q, "")
        Next
    End Sub

    ''' <summary>Selects the one row matching, as a click does.</summary>
    Private Shared Sub Pick(lst As ListView, match As Func(Of ListViewItem, Boolean))
        Dim item = lst.Items.Cast(Of ListViewItem).Single(match)
        item.Focused = True : item.Selected = True
    End Sub

    ''' <summary>One tab: add (and its duplicate refusal), row to fields with the path's levels, update, delete.</summary>
    Private Shared Sub Crud(f As frmJobAssignment, tab As Integer, inputs As Control(), values As String(), path As ComboBox, add As Button, upd As Button, del As Button,
                            lst As ListView, keyCol As Integer, key As String, pathView As ListView, rows As String)
        f.TabControl1.SelectedIndex = tab
        ' inputs and values pair by index, e.g. cboRoom gets "9998" and cboJobType gets "008".
        For i = 0 To inputs.Length - 1 : inputs(i).Text = values(i) : Next
        path.Text = "H8T1" : add.PerformClick()
        ' rows is "column from table where key", so prefixing "select" reads the stored path.
        ' After the delete it reads Null.
        Assert.Equal("H8T1", Scalar("select " & rows))
        Assert.Equal({"Record Already Exist"}, CloseDialogs(Sub() add.PerformClick()))
        ' The path box and level list are cleared so the next asserts prove that selecting the row
        ' reloads them.
        path.Text = "" : If pathView IsNot Nothing Then pathView.Items.Clear()
        Pick(lst, Function(i) i.SubItems(keyCol).Text = key)
        Assert.Equal("H8T1", path.Text)
        ' Selecting a row also lists the path's levels in order, with the level name in column 4.
        If pathView IsNot Nothing Then Assert.Equal({"H8A", "H8B"}, pathView.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(4).Text))
        path.Text = "H8T2" : upd.PerformClick()
        Assert.Equal("H8T2", Scalar("select " & rows))
        Pick(lst, Function(i) i.SubItems(keyCol).Text = key) : del.PerformClick()
        Assert.Null(Scalar("select " & rows))
    End Sub

    <Fact>
    Public Sub RunnerAssignmentEachTabAddsUpdatesDeletesAndShowsPath()
        Seed()
        Try
            Forms.frmMain.RunnerAssignmentToolStripMenuItem.PerformClick()
            Dim f As frmJobAssignment = Forms.frmJobAssignment
            With f
                Crud(f, 0, { .cboRoom, .cboJobType}, {"9998", "008"}, .cboPager, .Button1, .Button2, .Button3, .lstExt, 1, "9998", .lstCallPathDetail, "sPath from tbRoomEscalationDetail where sRoom='9998'")
                Crud(f, 1, { .cboJobCodeByCode, .cboRoomByCode}, {"8871", "9998"}, .cboPagerByCode, .Button10, .Button9, .Button8, .lstExtByJob, 2, "9998", .lstCallPathDetail2, "sPath from tbRoomEscalationDetailByJob where sRoom='9998'")
                Crud(f, 2, { .cboJobCodeByCode3, .cboProperty}, {"8871", "Hotel"}, .cboPagerByCode3, .Button16, .Button15, .Button14, .lstByCode, 2, "8871", .lstCallPathDetail3, "sPath from tbEscalationByJobcode where sJobCode='8871'")
                Crud(f, 3, { .cboJobCodeByCode2, .cboFloor}, {"8871", "H8TF"}, .cboPagerByCode2, .Button20, .Button19, .Button18, .lstByLocation, 2, "H8TF", .lstCallPathDetail4, "sPath from tbJobExpireLocationByRoom where sFloor='H8TF'")
                ' The PMSI tab has no level list, so Nothing skips those checks. Its path column
                ' is sCallPath.
                Crud(f, 4, { .cboRoomPmsi, .cboPmsiType, .txtVIP}, {"9998", "CheckOut", "V8"}, .cboPager3, .Button23, .Button22, .Button21, .lstPmsi, 2, "9998", Nothing, "sCallPath from tbPmsiNotify where sRoom='9998'")
                Crud(f, 5, { .cboProperty2, .cboJobTypeLocation, .cboFloor2}, {"Hotel", "008", "H8TF"}, .cboPager4, .Button24, .Button25, .Button26, .lstByLocationJobType, 2, "H8TF", .lstCallPathDetail5, "sPath from tbJobExpireLocation where sFloor='H8TF'")
            End With
        Finally
            Clean()
        End Try
    End Sub

    ''' <summary>One batch form: create over 9998-10002 (start shorter than end), then re-path the ticked rows.</summary>
    Private Shared Sub Batch(f As frmJobAssignment, tab As Integer, open As Button, form As Func(Of Form), kind As String, value As String, table As String, pathCol As String, shown As ListView)
        f.TabControl1.SelectedIndex = tab : open.PerformClick()
        Dim b As Form = form()
        ' b is typed as Form, so controls are found by name across nested containers, taking the
        ' first match.
        Dim c = Function(name As String) b.Controls.Find(name, True)(0)
        c("cboStartRm").Text = "9998" : c("cboEndRm").Text = "10002" : c(kind).Text = value : c("cboPager").Text = "H8T1"
        ' The range covers five numbers but only four rooms exist, so four rows are made and
        ' reported in one dialog.
        Assert.Equal({"4 record(s) created."}, CloseDialogs(Sub() CType(c("Button1"), Button).PerformClick()))
        Assert.Equal(4, CInt(Scalar("select count(*) from " & table & " where sRoom in " & Rooms)))
        ' The new rows show in the main form's list, checked through room 10002.
        Assert.Contains(shown.Items.Cast(Of ListViewItem), Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(s) s.Text = "10002"))
        CType(c("TabControl1"), TabControl).SelectedIndex = 1
        For Each i As ListViewItem In CType(c("lstJobCode"), ListView).Items
            ' Only rows for the four test rooms are ticked, so other rows keep their path.
            i.Checked = Rooms.Contains("'" & i.SubItems(2).Text & "'")
        Next
        c("cboPager1").Text = "H8T2" : CType(c("Button2"), Button).PerformClick()
        ' All four ticked rows now carry H8T2.
        Assert.Equal(4, CInt(Scalar("select count(*) from " & table & " where " & pathCol & "='H8T2' and sRoom in " & Rooms)))
    End Sub

    <Fact>
    Public Sub BatchFormsCreateOverRoomRangeAndUpdateTickedRows()
        Seed()
        Try
            Forms.frmMain.RunnerAssignmentToolStripMenuItem.PerformClick()
            Dim f As frmJobAssignment = Forms.frmJobAssignment
            Batch(f, 0, f.Button6, Function() Forms.FrmBatchByJobType, "cboJobType", "008", "tbRoomEscalationDetail", "sPath", f.lstExt)
            Batch(f, 1, f.Button12, Function() Forms.frmBatchByJobCode, "cboJobCode", "8871", "tbRoomEscalationDetailByJob", "sPath", f.lstExtByJob)
            Batch(f, 4, f.Button28, Function() Forms.frmBatchPmsiNotify, "cboPmsiType", "CheckIn", "tbPmsiNotify", "sCallPath", f.lstPmsi)
        Finally
            Clean()
        End Try
    End Sub

    <Fact>
    Public Sub ExpiryTimesByJobTypeByJobCodeAndBatch()
        Seed()
        ' The highest existing ID is recorded so Finally removes only rows this test made by
        ' batch.
        Dim top As Integer = CInt(Scalar("select coalesce(max(ID),0) from tbJobExpireByJob"))
        Try
            Forms.frmMain.ExpiryTimeToolStripMenuItem.PerformClick()
            Dim x As frmExpiryTime = Forms.frmExpiryTime
            Dim byType = "select nExpireTimer from tbJobExpireAction where sJobType='008' and nExpireLevel=6"
            ' Add, update and delete on the job-type expiry for type 008 at level 6.
            x.cboJobType3.Text = "008" : x.cboLevel3.Text = "6" : x.txtExpireTime.Text = "11" : x.Button1.PerformClick()
            Assert.Equal(11, CInt(Scalar(byType)))
            x.txtExpireTime.Text = "12" : x.Button2.PerformClick()
            Assert.Equal(12, CInt(Scalar(byType)))
            Pick(x.lstExpireTiming, Function(i) i.SubItems(1).Text = "008" AndAlso i.SubItems(2).Text = "6") : x.Button3.PerformClick()
            Assert.Null(Scalar(byType))

            x.TabControl1.SelectedIndex = 1
            Dim byCode = "select nExpireTimer from tbJobExpireByJob where sJobCode='8871' and nExpireLevel=2"
            x.cboJobCode.Text = "8871" : x.cboLevel4.Text = "2" : x.txtExpireJob.Text = "5" : x.Button8.PerformClick()
            Assert.Equal(5, CInt(Scalar(byCode)))
            Pick(x.lstExpireByJob, Function(i) i.SubItems(2).Text = "8871") : x.txtExpireJob.Text = "7" : x.Button7.PerformClick()
            Assert.Equal(7, CInt(Scalar(byCode)))
            Pick(x.lstExpireByJob, Function(i) i.SubItems(2).Text = "8871") : x.Button6.PerformClick()
            Assert.Null(Scalar(byCode))

            ' Batch create makes the type's missing codes only: 8871 has level 3 already, 8872 not.
            Assert.True(ExecQuery("insert into tbJobExpireByJob (sJobCode,nExpireLevel,nExpireTimer) values ('8871',3,99)", ""))
            x.Button9.PerformClick()
            Dim b As frmBatchTimeByJobCode = Forms.frmBatchTimeByJobCode
            b.cboJobType.Text = "008" : b.cboLevel.Text = "3" : b.txtExpireTime.Text = "12"
            Assert.Single(CloseDialogs(Sub() b.Button1.PerformClick()))
            ' A sum of 99 shows the batch neither changed the existing 8871 row nor added a second
            ' one, which would give 111.
            Assert.Equal(99, CInt(Scalar("select sum(nExpireTimer) from tbJobExpireByJob where sJobCode='8871' and nExpireLevel=3")))
            Assert.Equal(12, CInt(Scalar("select nExpireTimer from tbJobExpireByJob where sJobCode='8872' and nExpireLevel=3")))
            b.TabControl1.SelectedIndex = 1
            For Each i As ListViewItem In b.lstJobCode.Items
                ' Ticks only the level-3 rows of the test codes. Updating to 15 sets both,
                ' overwriting the 99, so the sum is 30.
                i.Checked = i.SubItems(2).Text.StartsWith("887") AndAlso i.SubItems(4).Text = "3"
            Next
            b.txtExpireTime1.Text = "15" : b.Button2.PerformClick()
            Assert.Equal(30, CInt(Scalar("select sum(nExpireTimer) from tbJobExpireByJob where sJobCode in ('8871','8872') and nExpireLevel=3")))
        Finally
            ' The batch over type 008 can make level-3 rows for its other codes as well. Clean
            ' removes only 8871 and 8872, so newer level-3 rows with a leading 8 are deleted here.
            ExecQuery("delete from tbJobExpireByJob where ID > " & top & " and nExpireLevel=3 and LEFT(sJobCode,1)='8'", "")
            Clean()
        End Try
    End Sub
End Class
