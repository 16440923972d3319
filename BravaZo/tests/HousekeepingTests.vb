' Housekeeping, concierge, materials, PMS options, users and the log, each opened from the main
' window's menu. Rows use H11 codes.
Imports System.Reflection

Public Class HousekeepingTests

    ''' <summary>
    ''' Fails the test with the statement itself as the message when ExecQuery returns False, so a
    ''' broken setup or cleanup names the SQL that failed.
    ''' </summary>
    Private Shared Sub Q(sql As String)
        Assert.True(ExecQuery(sql, ""), sql)
    End Sub

    ''' <summary>
    ''' ApplyLoginMenu is non-public on frmMain, so it is reached by reflection. If it is renamed or
    ''' changes signature, GetMethod returns Nothing and the Invoke call throws a
    ''' NullReferenceException.
    ''' </summary>
    Private Shared Sub ApplyLoginMenu(m As frmMain)
        GetType(frmMain).GetMethod("ApplyLoginMenu", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m, Nothing)
    End Sub

    ''' <summary>Clicks a menu item of the main window as admin sees it.</summary>
    Private Shared Sub Menu(item As Func(Of frmMain, ToolStripMenuItem))
        ' Order matters: the database is selected and the user is set to admin before the menu
        ' visibility is recomputed. Only then is the item clicked on the shared main window.
        UseDatabase()
        g_UserID = "admin"
        ApplyLoginMenu(Forms.frmMain)
        ' ToolStripItem.PerformClick raises Click only for an item that is enabled and available.
        ' That is why the login menu is applied just before the click.
        item(Forms.frmMain).PerformClick()
    End Sub

    ''' <summary>
    ''' Matches the sub-item text in column col exactly and returns the first hit. First throws when
    ''' no row matches, so a missing row fails the test here rather than at a later assertion.
    ''' </summary>
    Private Shared Function Row(lv As ListView, col As Integer, text As String) As ListViewItem
        Return lv.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(col).Text = text)
    End Function

    ''' <summary>
    ''' Clearing first leaves this row as the only selected and focused item for handlers that read
    ''' SelectedItems or FocusedItem.
    ''' </summary>
    Private Shared Sub Pick(it As ListViewItem)
        it.ListView.SelectedItems.Clear()
        it.Focused = True : it.Selected = True
    End Sub

    ''' <summary>
    ''' Deletes every row these tests create, found by the H11 prefixes, the fixed roster work date
    ''' and the test maid name, and closes any leftover report windows. Tests call it before and
    ''' after their work, so rows left by a failed run do not break the next one.
    ''' </summary>
    Private Shared Sub Clean()
        UseDatabase()
        ' Group function rows are deleted through a subquery on the group description before the
        ' group itself. In the other order the subquery would find no group and the function rows
        ' would stay.
        For Each s In {"Room where RoomNo like 'H11R%'", "tbAssignRoom where Room like 'H11R%'", "tbDutyRosterRA where RA like 'H11T%'",
                       "tbDutyRoster where workDate='2031-01-05'", "tbConcierge where sJobCode='H11T'", "tbConciergeStock where Itemcode='H11T'",
                       "tbConciergeJobCode where sJobCode='H11T'", "tbConciergeCategory where CategoryItem='H11TCat'", "tbJobInput where sJobCode='H11T'",
                       "tbLinen where maid='H11TMaid'", "tbMaterial where PostBy='H11TMaid'", "tbLinenItem where itemDesc like 'H11T%'",
                       "tbMaterialItem where itemDesc like 'H11T%'", "Log where sUser='h11tuser'", "tbSecurityUser where sUserName like 'H11T%'",
                       "tbSecurityUserGroupFunction where UserGroupId in (select UserGroupId from tbSecurityUserGroup where description='H11T group')",
                       "tbSecurityUserGroup where description='H11T group'"}
            Q("delete from " & s)
        Next
        ' ToList copies the report forms first, because closing a form removes it from
        ' Application.OpenForms while that collection is being enumerated.
        For Each f As Form In Application.OpenForms.OfType(Of frmReport)().ToList() : f.Close() : Next
    End Sub

    ''' <summary>
    ''' The three Channel values 3, 5 and 4 are the per-room credits the roster test adds up: 3+5
    ''' gives 8, and adding 4 gives 12.
    ''' </summary>
    Private Shared Sub Rooms()
        Q("insert into Room (RoomNo,GuestName,BlockNo,GroupID,Channel,StatusID) values ('H11R1','A','1','Room',3,'H11F'),('H11R2','B','1','Room',5,'H11F'),('H11R3','C','1','Room',4,'H11F')")
    End Sub

    <Fact>
    Public Sub AssignRoomAssignsAndUnassignsCheckedRooms()
        Clean() : Rooms()
        Menu(Function(m) m.AssignRoomToolStripMenuItem)
        Dim f = Forms.frmAssignRoom
        ' Column 3 of the assign list holds the room number; the check marks the room for the next
        ' assign click.
        Row(f.lstAssignRoom, 3, "H11R1").Checked = True
        f.cboAssignTo.Text = "H11TMaid" : f.txtOtherRemark.Text = "late"
        ' Button1 stores the chosen maid and the remark for each checked room, read back joined as
        ' 'H11TMaid|late'.
        f.Button1.PerformClick()
        Assert.Equal("H11TMaid|late", Scalar("select concat(AssignTo,'|',Remarks) from tbAssignRoom where Room='H11R1'"))
        ' Both R1 and R2 are checked before Button2 unassigns; afterwards R1 must have no
        ' assignment row.
        Row(f.lstAssignRoom, 3, "H11R1").Checked = True
        Row(f.lstAssignRoom, 3, "H11R2").Checked = True
        f.Button2.PerformClick()
        Assert.Null(Scalar("select id from tbAssignRoom where Room='H11R1'"))
        ' Only the report name placed in the shared sReportName is checked, not the report output.
        f.Button4.PerformClick()
        Assert.Equal("AssignRoom.rpt", sReportName)
        f.Close() : Clean()
    End Sub

    <Fact>
    Public Sub ConciergeItemsCategoriesAndJobCodesAreKept()
        Clean()
        Q("insert into tbJobInput (sJobGroup,JobDetail,sJobCode) values ('004','H11T item','H11T')")
        Menu(Function(m) m.ConciergeToolStripMenuItem)
        Dim f = Forms.frmConcierge
        ' The job code on tab 2 and the category on tab 1 are created first, because the item
        ' saved on tab 0 refers to both by their text.
        f.TabControl1.SelectedIndex = 2
        f.cboLang2.Text = "eng" : f.cboJobCode2.Text = "H11T" : f.txtJobDesc.Text = "H11T Umbrella" : f.Button9.PerformClick()
        f.TabControl1.SelectedIndex = 1
        f.cboLang.Text = "eng" : f.txtCatItem.Text = "H11TCat" : f.txtCatDesc.Text = "T" : f.Button4.PerformClick()
        f.TabControl1.SelectedIndex = 0
        ' The apartment charge is set to a non-numeric value on purpose so the first save hits the
        ' validation message.
        f.txtGroup.Text = "H11G" : f.cboCategory.Text = "H11TCat" : f.cboJobCode.Text = "H11T" : f.txtGuestCharge.Text = "15" : f.txtAptCharge.Text = "x"
        ' The refused save shows exactly this one message, so no tbConcierge row exists until the
        ' corrected click below.
        Assert.Equal({"Please ensure that the Apartment Charge is a numeric code !!"}, CloseDialogs(Sub() f.Button1.PerformClick()))
        f.txtAptCharge.Text = "12.5" : f.Button1.PerformClick()
        ' The stored row joins category, apartment charge at four decimals (12.5 becomes 12.5000)
        ' and a starting stock of 0.
        Assert.Equal("H11TCat|12.5000|0", Scalar("select concat(category,'|',AptCharge,'|',CurrentStock) from tbConcierge where sJobCode='H11T'"))
        ' Selecting the item fills the form, including the English description label taken from
        ' the job code made on tab 2.
        Pick(Row(f.lstJob, 4, "H11T"))
        Assert.Equal("H11T Umbrella", f.lblEng.Text)
        f.txtGuestCharge.Text = "20" : f.Button2.PerformClick()
        Assert.Equal(20D, CDec(Scalar("select GuestCharge from tbConcierge where sJobCode='H11T'")))
        ' A thousands separator is accepted: '1,200' is stored as 1200.
        f.txtGuestCharge.Text = "1,200" : f.Button2.PerformClick()
        Assert.Equal(1200D, CDec(Scalar("select GuestCharge from tbConcierge where sJobCode='H11T'")))
        ' Deletion runs in the reverse order of creation: item, then category, then job code.
        Pick(Row(f.lstJob, 4, "H11T")) : f.Button3.PerformClick()
        f.TabControl1.SelectedIndex = 1 : Pick(Row(f.lstCategory, 3, "H11TCat")) : f.Button6.PerformClick()
        f.TabControl1.SelectedIndex = 2 : Pick(Row(f.lstJobCode, 3, "H11T")) : f.Button7.PerformClick()
        ' The three table counts are summed, so any row left in any of them makes the total
        ' non-zero.
        Assert.Equal(0L, CLng(Scalar("select (select count(*) from tbConcierge where sJobCode='H11T')+(select count(*) from tbConciergeCategory where CategoryItem='H11TCat')+(select count(*) from tbConciergeJobCode where sJobCode='H11T')")))
        f.Close() : Clean()
    End Sub

    <Fact>
    Public Sub StockInAddsToCurrentStockAndStockOutTakesOff()
        Clean()
        ' Seeds a job code and a concierge item with current stock 5, so each stock move is
        ' checked against a known base.
        Q("insert into tbConciergeJobCode (sJobCode,Language,Description) values ('H11T','eng','H11T Umbrella')")
        Q("insert into tbConcierge (ConciergeGroup,category,sJobCode,AptCharge,GuestCharge,CurrentStock,ReserveStock,Availability) values ('G','C','H11T',0,0,5,0,1)")
        Menu(Function(m) m.InventoryToolStripMenuItem)
        Dim f = Forms.frmConciergeStock
        ' The job code is given as description, '~~', then code. The unit price 2.5 drives the
        ' logged total prices.
        f.cboJobCode.Text = "H11T Umbrella~~H11T" : f.txtUnitPrice.Text = "2.5"
        ' Direction index 0 is stock in: 5 + 1000 gives 1005, and the quantity carries a thousands
        ' separator.
        f.txtQty.Text = "1,000" : f.cboDir.SelectedIndex = 0 : f.Button1.PerformClick()
        Assert.Equal(1005, CInt(Scalar("select CurrentStock from tbConcierge where sJobCode='H11T'")))
        ' Direction index 1 is stock out: 1005 − 3 gives 1002.
        f.txtQty.Text = "3" : f.cboDir.SelectedIndex = 1 : f.Button1.PerformClick()
        Assert.Equal(1002, CInt(Scalar("select CurrentStock from tbConcierge where sJobCode='H11T'")))
        ' Each move is logged with total price = quantity × unit price, read back in ID order:
        ' 1000 × 2.5 = 2500 and 3 × 2.5 = 7.5.
        Assert.Equal("Stock In 2500.0000|Stock Out 7.5000", Scalar("select group_concat(concat(Direction,' ',TotalPrice) order by ID separator '|') from tbConciergeStock where Itemcode='H11T'"))
        f.Button2.PerformClick()
        ' Button2 reloads the movement list; both log rows for the item must appear.
        Assert.Equal(2, f.lstJob.Items.Cast(Of ListViewItem)().Count(Function(i) i.SubItems(4).Text = "H11T"))
        f.Close() : Clean()
    End Sub

    <Fact>
    Public Sub RoomAssignmentKeepsToTheRACreditAndSavesPriorities()
        Clean() : Rooms()
        ' Two maids with the same credit limit of 9, so switching between them shows that the
        ' running total belongs to one maid.
        Q("insert into tbDutyRosterRA (Property,RA,bSupervisor,credit) values ('Hotel','H11TMaid',0,9),('Hotel','H11TMaid2',0,9)")
        Menu(Function(m) m.RAAssignmentToolStripMenuItem)
        Dim f = Forms.frmRoomAssignment
        ' This work date is the one Clean deletes roster rows for.
        f.DTDate.Value = New Date(2031, 1, 5)
        f.cboAssignTo.SelectedItem = "H11TMaid"
        ' Choosing a maid shows her credit limit from tbDutyRosterRA.
        Assert.Equal("9", f.lblRACredit.Text)
        Row(f.lstRoom, 1, "H11R1").Checked = True : Row(f.lstRoom, 1, "H11R2").Checked = True
        ' Checked rooms add their Channel values: R1 (3) + R2 (5) = 8.
        Assert.Equal("8", f.lblTotalCredit.Text)
        f.cboAssignTo.SelectedItem = "H11TMaid2"
        ' The other maid starts at 0, and both rooms are checked again after switching back.
        Assert.Equal("0", f.lblTotalCredit.Text)
        f.cboAssignTo.SelectedItem = "H11TMaid"
        Row(f.lstRoom, 1, "H11R1").Checked = True : Row(f.lstRoom, 1, "H11R2").Checked = True
        Dim exceeded = {"Credit Exceeded! Please remove some of the assignment"}
        ' Adding R3 (4) gives 3+5+4 = 12, which is over the limit of 9. The check raises the
        ' warning, yet the label still shows 12.
        Assert.Equal(exceeded, CloseDialogs(Sub() Row(f.lstRoom, 1, "H11R3").Checked = True))
        Assert.Equal("12", f.lblTotalCredit.Text)
        ' While the total is over the limit, Button8 refuses to move rooms into the selected list,
        ' so that list stays empty.
        Assert.Equal(exceeded, CloseDialogs(Sub() f.Button8.PerformClick()))
        Assert.Equal(0, f.lstRoomSelected.Items.Count)
        ' Unchecking R3 takes the total back to 8, within the limit, so the move goes through.
        Row(f.lstRoom, 1, "H11R3").Checked = False
        f.Button8.PerformClick()
        Assert.Equal("8", f.lblTotalCredit.Text)
        f.Button1.PerformClick()
        ' Saving writes one roster row per selected room, with priorities in steps of 10 in list
        ' order: R1 gets 10 and R2 gets 20.
        Assert.Equal("H11R1 10,H11R2 20", Scalar("select group_concat(concat(roomNumber,' ',priority) order by priority) from tbDutyRoster where maid='H11TMaid' and workDate='2031-01-05'"))
        f.Close() : Clean()
    End Sub

    <Fact>
    Public Sub RAReportsFilterOnTheChosenDate()
        ' No rows are seeded; only each report's name and date filter are checked.
        Menu(Function(m) m.RAAssignmentToolStripMenuItem)
        Dim f = Forms.frmRoomAssignment
        f.DTDate.Value = New Date(2031, 1, 5)
        ' names and buttons are parallel arrays: button i opens 'AssignRoom' + names(i) + '.rpt'.
        Dim names = {"ByRA", "ByRoom", "BySupervisor", "CompletedByRA", "CompletedByRoom", "InOutByRoom", "InOutByRA", "CompletedBySupervisor", "InOutBySupervisor"}
        Dim buttons = {f.Button2, f.Button3, f.Button10, f.Button4, f.Button5, f.Button6, f.Button7, f.Button11, f.Button12}
        For i = 0 To 8
            buttons(i).PerformClick()
            Assert.Equal("AssignRoom" & names(i) & ".rpt", sReportName)
            ' The first three reports filter on tbDutyRoster and the other six on
            ' tbDutyRosterReport. All nine compare against midnight of the chosen date.
            Assert.StartsWith(If(i < 3, "{tbDutyRoster.", "{tbDutyRosterReport."), GetParameters(0))
            Assert.EndsWith("= datetime('2031-01-05 00:00:00')", GetParameters(0))
        Next
        f.Close() : Clean()
    End Sub

    <Fact>
    Public Sub RADatabaseAddsUpdatesAndDeletesStaff()
        Clean()
        Menu(Function(m) m.RADatabaseToolStripMenuItem)
        Dim f = Forms.frmRADatabase
        ' The supervisor flag is chosen as the text 'True' and stored as 1, so the row reads back
        ' as '1 7'.
        f.cboProperty.Text = "Hotel" : f.cboRA.Text = "H11TSup" : f.cboSupervisor.Text = "True" : f.txtCredit.Text = "7"
        f.Button1.PerformClick()
        Assert.Equal("1 7", Scalar("select concat(bSupervisor,' ',credit) from tbDutyRosterRA where RA='H11TSup'"))
        Pick(Row(f.lstRA, 3, "H11TSup"))
        ' Selecting the row maps the stored 1 back to the text 'True'.
        Assert.Equal("True", f.cboSupervisor.Text)
        f.cboSupervisor.Text = "False" : f.txtCredit.Text = "8" : f.Button2.PerformClick()
        Assert.Equal("0 8", Scalar("select concat(bSupervisor,' ',credit) from tbDutyRosterRA where RA='H11TSup'"))
        Pick(Row(f.lstRA, 3, "H11TSup")) : f.Button3.PerformClick()
        Assert.Null(Scalar("select ID from tbDutyRosterRA where RA='H11TSup'"))
        f.Button4.PerformClick()
        Assert.Equal("PrintRA.rpt", sReportName)
        f.Close() : Clean()
    End Sub

    ''' <summary>
    ''' Shared add, update, delete and print cycle for the linen and material item forms, which
    ''' differ only in controls, table and report. b holds the add, update, delete and print buttons
    ''' in that order, and the list shows the description in column 2.
    ''' </summary>
    Private Shared Sub ItemsAreAddedUpdatedAndDeleted(txt As TextBox, lst As ListView, b As Button(), table As String, report As String)
        txt.Text = "H11T item" : b(0).PerformClick()
        Pick(Row(lst, 2, "H11T item"))
        txt.Text = "H11T item 2" : b(1).PerformClick()
        Assert.Equal(1L, CLng(Scalar("select count(*) from " & table & " where itemDesc='H11T item 2'")))
        Pick(Row(lst, 2, "H11T item 2")) : b(2).PerformClick()
        ' The prefix LIKE confirms that neither the original nor the renamed description is left.
        Assert.Null(Scalar("select itemId from " & table & " where itemDesc like 'H11T%'"))
        b(3).PerformClick()
        Assert.Equal(report, sReportName)
        ' The form is found through the text box and closed here, since the calling tests do not
        ' close it.
        txt.FindForm().Close()
    End Sub

    <Fact>
    Public Sub LinenItemsAreKept()
        Clean()
        Menu(Function(m) m.LinenItemsToolStripMenuItem)
        Dim f = Forms.frmLinenItem
        ItemsAreAddedUpdatedAndDeleted(f.txtItemDescription, f.lstLinen, {f.Button1, f.Button2, f.Button3, f.Button4}, "tbLinenItem", "PrintLinenItem.rpt")
    End Sub

    <Fact>
    Public Sub MaterialItemsAreKept()
        Clean()
        Menu(Function(m) m.ItemsToolStripMenuItem)
        Dim f = Forms.frmMaterialItem
        ItemsAreAddedUpdatedAndDeleted(f.txtItemDescription, f.lstMaterial, {f.Button1, f.Button2, f.Button3, f.Button4}, "tbMaterialItem", "PrintMaterialItem.rpt")
    End Sub

    <Fact>
    Public Sub LinenReportListsTheDaysRowsFilledOutsideTheProgram()
        Clean()
        ' Only the item is seeded before the form opens.
        Q("insert into tbLinenItem (itemDesc) values ('H11T towel')")
        Menu(Function(m) m.LineReportToolStripMenuItem)
        Dim f = Forms.frmLinenReport
        Dim id = Scalar("select itemId from tbLinenItem where itemDesc='H11T towel'")
        ' The linen rows are inserted after the form has opened: one dated now and one three days
        ' earlier, both for the test maid.
        Q("insert into tbLinen values ('H11R1'," & id & ",2,now(),'H11TMaid'),('H11R1'," & id & ",5,adddate(now(), -3),'H11TMaid')")
        ' Button1 has to query again to see rows added after the form loaded.
        f.Button1.PerformClick()
        Dim mine = f.lstLinen.Items.Cast(Of ListViewItem)().Where(Function(i) i.SubItems(5).Text = "H11TMaid")
        ' Only today's row, quantity 2, may appear for the maid; Single fails if the older row is
        ' listed too.
        Assert.Equal("H11T towel 2", mine.Single().SubItems(2).Text & " " & mine.Single().SubItems(3).Text)
        f.Button7.PerformClick()
        Dim d = Today.ToString("yyyy-MM-dd")
        Assert.Equal("LinenSummaryByRA.rpt", sReportName)
        ' The summary report filter covers today from 00:00:00 to 23:59:59 on tbLinen.txnDate.
        Assert.Equal("{tbLinen.txnDate} >= datetime('" & d & " 00:00:00') AND {tbLinen.txnDate} <= datetime('" & d & " 23:59:59')", GetParameters(0))
        f.Close() : Clean()
    End Sub

    <Fact>
    Public Sub MaterialReportListsTheDaysMaterialUsed()
        Clean()
        Q("insert into tbMaterialItem (itemDesc) values ('H11T fuse')")
        ' The insert takes the new material item's ID through a select; job 9911 and quantity '3'
        ' are the values the list must show.
        Q("insert into tbMaterial (nJobID,sItemId,sItemQty,sLastUpdate,PostBy) select 9911,itemId,'3',now(),'H11TMaid' from tbMaterialItem where itemDesc='H11T fuse'")
        Menu(Function(m) m.ItemReportToolStripMenuItem)
        Dim f = Forms.frmMaterialReport
        f.Button1.PerformClick()
        Dim it = f.lstMaterial.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(6).Text = "H11TMaid")
        ' The list shows job ID in column 1, item description in column 3 and quantity in column
        ' 4.
        Assert.Equal("9911 H11T fuse 3", it.SubItems(1).Text & " " & it.SubItems(3).Text & " " & it.SubItems(4).Text)
        f.Button2.PerformClick()
        Assert.Equal("MaterialDetailByJobID.rpt", sReportName)
        ' Only the lower bound of the filter is checked: today at midnight on sLastUpdate.
        Assert.StartsWith("{tbMaterial.sLastUpdate} >= datetime('" & Today.ToString("yyyy-MM-dd") & " 00:00:00')", GetParameters(0))
        f.Close() : Clean()
    End Sub

    <Fact>
    Public Sub GroupRightsReachTheMenusOfItsUsers()
        Clean()
        Menu(Function(w) w.UserLoginToolStripMenuItem)
        ' The encryption mode is saved here so it can be restored after the user is created with
        ' encryption on.
        Dim f = Forms.frmUserLogin, oldMode = iEncryptPassword
        f.TabControl1.SelectedIndex = 0 : f.txtGDesc.Text = "H11T group"
        For Each it As ListViewItem In f.ListView1.Items
            ' The assignment sets every row's check, so function IDs 17 and 20 are granted and
            ' every other function is cleared.
            it.Checked = it.SubItems(1).Text = "17" OrElse it.SubItems(1).Text = "20"
        Next
        f.Button1.PerformClick()
        Dim gid = CStr(Scalar("select UserGroupId from tbSecurityUserGroup where description='H11T group'"))
        Dim rights = "select group_concat(FunctionID order by FunctionID) from tbSecurityUserGroupFunction where UserGroupId=" & gid
        Assert.Equal("17,20", Scalar(rights))
        ' A user of the group whose ID is the group's number, with an encrypted password.
        iEncryptPassword = 1
        f.TabControl1.SelectedIndex = 1
        f.txtUserID.Text = gid : f.txtName.Text = "H11T" : f.txtPassword.Text = "pw" : f.txtcpassword.Text = "pw"
        ' The user group is given as 'id || description'.
        f.cboUserGroup.Text = gid & " || H11T group" : f.Button1.PerformClick()
        Dim m As New frmMain
        g_UserID = gid : ApplyLoginMenu(m)
        ' A fresh frmMain under the new user shows the items its group grants and hides the PMS
        ' option item.
        Assert.Equal({True, True, False}, {m.AssignRoomToolStripMenuItem.Available, m.UserLoginToolStripMenuItem.Available, m.PmsOptionToolStripMenuItem.Available})
        m.Dispose()
        ' Updating the user without retyping the password keeps it; deleting the user keeps the group's rights.
        Pick(Row(f.ListView2, 1, gid)) : f.txtName.Text = "H11T 2" : f.Button3.PerformClick()
        iEncryptPassword = oldMode
        ' The stored password must equal Crypto.Encrypt of the plain text with a key made from a
        ' fixed prefix and the user ID. This shows the update kept the encrypted value.
        Assert.Equal(Crypto.Encrypt("pw", "vms123" & gid), Scalar("select sUserPassword from tbSecurityUser where sUserName='H11T 2'"))
        Pick(Row(f.ListView2, 1, gid)) : f.Button2.PerformClick()
        Assert.Null(Scalar("select sUserId from tbSecurityUser where sUserId='" & gid & "'"))
        Assert.Equal("17,20", Scalar(rights))
        f.TabControl1.SelectedIndex = 0
        Pick(Row(f.lstUserGroup, 2, "H11T group")) : f.Button2.PerformClick()
        ' Deleting the group removes its function rows. group_concat over no rows returns NULL,
        ' which Scalar gives back as DBNull.
        Assert.True(IsDBNull(Scalar(rights)))
        f.Close()
    End Sub

    <Fact>
    Public Sub PmsOptionsAreSavedAndAskForARestart()
        UseDatabase()
        Dim names = {"EscalationAlert", "ReplyJobOK", "Send_CheckoutAssignRoom"}
        Dim sql = "select group_concat(setting_value order by setting_name) from tbCCSsetting where setting_name in ('EscalationAlert','ReplyJobOK','Send_CheckoutAssignRoom')"
        ' The current values are read in setting_name order, which is also the order of names, so
        ' the Finally block writes each one back under its own name.
        Dim old = CStr(Scalar(sql)).Split(","c)
        Try
            Menu(Function(m) m.PmsOptionToolStripMenuItem)
            Dim f = Forms.frmPmsiOption
            f.cboCONotification.SelectedIndex = 1 : f.chkAlert.Checked = True : f.chkReplyOK.Checked = False
            ' Saving shows exactly one dialog, checked only by its opening words about restarting
            ' the service.
            Assert.StartsWith("You are required to restart the VelranexServer service", CloseDialogs(Sub() f.Button1.PerformClick()).Single())
            ' In setting_name order: alert on is 1, reply-OK off is 0, and checkout notification
            ' index 1 is 1.
            Assert.Equal("1,0,1", Scalar(sql))
            ' The option form closes itself after a save.
            Assert.False(Application.OpenForms.OfType(Of frmPmsiOption)().Any())
        Finally
            For i = 0 To 2 : Q("update tbCCSsetting set setting_value='" & old(i) & "' where setting_name='" & names(i) & "'") : Next
        End Try
    End Sub

    <Fact>
    Public Sub MobileUserManagementOpensAppadminUnderTheServerUrl()
        ' No browser here: the "server" is a folder whose appadmin the system runs when opened.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "h11web" & Now.Ticks), page = dir & "/appadmin"
        ' The fake server is a temporary folder named with the current ticks, so repeated runs get
        ' separate folders.
        IO.Directory.CreateDirectory(dir)
        ' The page is a shell script that only touches a marker file; chmod makes it executable so
        ' opening the URL runs it.
        IO.File.WriteAllText(page, "#!/bin/sh" & vbLf & "touch '" & page & ".opened'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & page).WaitForExit()
        Dim oldUrl = sServerUrl
        sServerUrl = dir
        ' sServerUrl is swapped only around the click and restored right after.
        Forms.frmMain.ToolStripMenuItem5.PerformClick()
        sServerUrl = oldUrl
        ' The marker is polled every 100 ms, up to 50 times (5 seconds), since the page may run
        ' after the click has returned.
        For i = 1 To 50
            If IO.File.Exists(page & ".opened") Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(IO.File.Exists(page & ".opened"))
        IO.Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub LogViewerFiltersByUserAndTypeAndShowsTheText()
        Clean()
        ' Two entries for one user, one of type Log and one of type Err.
        Q("insert into Log (sType,sUser,sIP,dtDateTime,logtext) values ('Log','h11tuser','10.0.0.11',now(),'H11T line'),('Err','h11tuser','10.0.0.11',now(),'H11T failure')")
        Menu(Function(m) m.LogToolStripMenuItem)
        Dim f = Forms.frmLog
        ' Turning off the Log type and refreshing with Button4 leaves only the Err entry.
        f.cboUserID.SelectedItem = "h11tuser" : f.chkLog.Checked = False : f.Button4.PerformClick()
        Assert.Equal(1, f.lstAuditTrail.Items.Count)
        ' Selecting the entry shows its full log text in TextBox1.
        Pick(f.lstAuditTrail.Items(0))
        Assert.Equal("H11T failure", f.TextBox1.Text)
        f.Close() : Clean()
    End Sub
End Class
