' Settings > Database (frmDatabase), each tab driven through its own handlers.
Public Class DatabaseFormTests

    ''' <summary>Settings > Database, then the tab (its buttons click only while it shows).</summary>
    Private Shared Function Open(tab As Integer) As frmDatabase
        ' Opens the form through the main menu so the menu handler's setup runs. The tab is then
        ' selected, because PerformClick does nothing on a button that cannot be selected.
        UseDatabase()
        Forms.frmMain.DatabaseToolStripMenuItem.PerformClick()
        Forms.frmDatabase.TabControl1.SelectedIndex = tab
        Return Forms.frmDatabase
    End Function

    ''' <summary>Selects (and focuses) the only row whose column <paramref name="col"/> is text, as a click does.</summary>
    Private Shared Sub Pick(list As ListView, text As String, Optional col As Integer = 1)
        list.SelectedItems.Clear()
        ' Single throws when no row or more than one row matches. A bad key therefore fails the
        ' test instead of acting on the wrong row.
        Dim it As ListViewItem = list.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(col).Text.Trim = text)
        it.Focused = True : it.Selected = True
    End Sub

    Private Shared Function Count(sql As String) As Integer
        ' The caller passes the table and its where clause. For example, "Room where RoomNo =
        ' 'H7R1'" becomes "select count(*) from Room where RoomNo = 'H7R1'".
        Return CInt(Scalar("select count(*) from " & sql))
    End Function

    <Fact>
    Public Sub JobTypesAddUpdateDelete()
        Dim f As frmDatabase = Open(0)
        f.txtJobType.Text = "Z71" : f.txtJobDescription.Text = "H7 job"
        f.Button8.PerformClick()
        Assert.Equal("H7 job", Scalar("select Description from tbJobDetail where sJobType = 'Z71'"))
        ' A second add with the same job type is refused with one dialog.
        Assert.Equal({"Record Already Exist"}, CloseDialogs(Sub() f.Button8.PerformClick()))
        ' Selecting the row copies its values back into the fields. Update and delete act on that
        ' selection.
        Pick(f.lstJobType, "Z71")
        Assert.Equal("H7 job", f.txtJobDescription.Text)
        f.txtJobDescription.Text = "H7 job 2"
        f.Button7.PerformClick()
        Assert.Equal("H7 job 2", Scalar("select Description from tbJobDetail where sJobType = 'Z71'"))
        Pick(f.lstJobType, "Z71")
        f.Button6.PerformClick()
        Assert.Equal(0, Count("tbJobDetail where sJobType = 'Z71'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub DepartmentsAddUpdateDelete()
        Dim f As frmDatabase = Open(1)
        f.txtDeptCode.Text = "H7D" : f.txtDeptDesc.Text = "H7 dept"
        f.Button1.PerformClick()
        Assert.Equal("H7 dept", Scalar("select Description from tbDivision where DivisionCode = 'H7D'"))
        Pick(f.lstDept, "H7D")
        f.txtDeptDesc.Text = "H7 dept 2"
        f.Button2.PerformClick()
        Assert.Equal("H7 dept 2", Scalar("select Description from tbDivision where DivisionCode = 'H7D'"))
        Pick(f.lstDept, "H7D")
        f.Button3.PerformClick()
        Assert.Equal(0, Count("tbDivision where DivisionCode = 'H7D'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub RoomsAddUpdateDeleteWithDigitsOnlyCredit()
        Dim f As frmDatabase = Open(2)
        For Each c In {"7"c, "x"c, ChrW(Keys.Back)}
            Dim e As New KeyPressEventArgs(c)
            Raise(f.txtCredit, "OnKeyPress", e)
            ' Credit accepts digits and backspace only. Handled is True just for "x", the one
            ' non-digit tried.
            Assert.Equal(c = "x"c, e.Handled)
        Next
        f.txtRoom.Text = "H7R1" : f.txtExt.Text = "H7E1" : f.txtGuestName.Text = "Mr H7" : f.txtCredit.Text = ""
        f.Button4.PerformClick()
        ' An empty credit is stored as Channel 0, and a typed value such as 12 is stored as given.
        Assert.Equal("0", Scalar("select Channel from Room where RoomNo = 'H7R1'"))
        Pick(f.lstRoom, "H7R1")
        f.txtGuestName.Text = "Ms H7" : f.txtCredit.Text = "12"
        f.Button5.PerformClick()
        Assert.Equal("Ms H7 12", Scalar("select concat(GuestName, ' ', Channel) from Room where RoomNo = 'H7R1'"))
        Pick(f.lstRoom, "H7R1")
        f.Button9.PerformClick()
        Assert.Equal(0, Count("Room where RoomNo = 'H7R1'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub LocationsKeepTheirCommonAreaRoomRow()
        Dim f As frmDatabase = Open(3)
        f.txtID.Text = "H7L1" : f.txtFloor.Text = "H7F" : f.txtLocation.Text = "H7 lobby" : f.cboProperty.SelectedIndex = 0
        f.Button11.PerformClick()
        Assert.Equal(1, Count("tbLocation where LocationID = 'H7L1'"))
        ' Adding a location also writes a Room row keyed by the location ID. It holds the floor in
        ' ExtNo, the name in GuestName, GroupID CommonArea, and BlockNo 1 for property index 0.
        Assert.Equal("H7F H7 lobby CommonArea 1", Scalar("select concat(ExtNo, ' ', GuestName, ' ', GroupID, ' ', BlockNo) from Room where RoomNo = 'H7L1'"))
        ' Update may rename the location: its Room row follows, and no second row is left.
        Pick(f.lstLocation, "H7L1")
        f.txtID.Text = "H7L2" : f.txtLocation.Text = "H7 hall"
        f.Button12.PerformClick()
        Assert.Equal("H7 hall", Scalar("select Location from tbLocation where LocationID = 'H7L2'"))
        Assert.Equal("H7 hall", Scalar("select GuestName from Room where RoomNo = 'H7L2' and GroupID = 'CommonArea'"))
        Assert.Equal(0, Count("Room where RoomNo = 'H7L1'"))
        Pick(f.lstLocation, "H7L2")
        f.Button13.PerformClick()
        ' Delete removes both the location row and its Room row. Summing the two counts checks
        ' both at once.
        Assert.Equal(0, Count("tbLocation where LocationID = 'H7L2'") + Count("Room where RoomNo = 'H7L2'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub SettingsAddUpdateDelete()
        Dim f As frmDatabase = Open(4)
        f.cboSettingName.Text = "H7_Setting" : f.txtValue.Text = "a"
        f.Button17.PerformClick()
        Assert.Equal("a", Scalar("select setting_value from tbCCSsetting where setting_name = 'H7_Setting'"))
        ' Column 2 of the settings list holds the name, so Pick is given col 2.
        Pick(f.lstSetting, "H7_Setting", 2)
        f.txtValue.Text = "b"
        f.Button16.PerformClick()
        Assert.Equal("b", Scalar("select setting_value from tbCCSsetting where setting_name = 'H7_Setting'"))
        Pick(f.lstSetting, "H7_Setting", 2)
        f.Button15.PerformClick()
        Assert.Equal(0, Count("tbCCSsetting where setting_name = 'H7_Setting'"))
        ' The deleted setting also leaves the list, so the list is reloaded after the delete.
        Assert.Empty(f.lstSetting.Items.Cast(Of ListViewItem).Where(Function(i) i.SubItems(2).Text = "H7_Setting"))
        f.Close()
    End Sub

    <Fact>
    Public Sub SlipPrintersAddUpdateDelete()
        Dim f As frmDatabase = Open(5)
        f.txtJobGroup.Text = "H7G" : f.cboProperty2.SelectedIndex = 0 : f.cboPrinters.Text = "H7P" : f.txtHeader.Text = "H7 head"
        f.Button20.PerformClick()
        ' sSite holds 1 for property index 0, followed by printer and header.
        Assert.Equal("1 H7P H7 head", Scalar("select concat(sSite, ' ', sPrintServer, ' ', sHeader) from tbPrintSlip where sJobGroup = 'H7G'"))
        f.txtJobGroup.Text = "H7G"
        Assert.Equal({"Record Already Exist"}, CloseDialogs(Sub() f.Button20.PerformClick()))
        Pick(f.lstSlipPrinter, "H7G", 2)
        Assert.Equal("H7 head", f.txtHeader.Text)
        f.txtHeader.Text = "H7 head 2"
        f.Button18.PerformClick()
        Assert.Equal("H7 head 2", Scalar("select sHeader from tbPrintSlip where sJobGroup = 'H7G'"))
        Pick(f.lstSlipPrinter, "H7G", 2)
        f.Button19.PerformClick()
        Assert.Equal(0, Count("tbPrintSlip where sJobGroup = 'H7G'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub SmtpSettingsAreShownAndSaved()
        Dim f As frmDatabase = Open(6)
        ' The subject is kept so that Finally writes it back. This leaves the shared SMTP settings
        ' as found, even if an assertion fails.
        Dim subject As String = f.txtEmailSubject.Text
        Assert.Equal(Scalar("select setting_value from tbCCSsetting where setting_name = 'smtp_server'"), f.txtSMTPServer.Text)
        ' The stored smtp_ssl number is the index of the connection-type combo.
        Assert.Equal(CInt(Scalar("select setting_value from tbCCSsetting where setting_name = 'smtp_ssl'")), f.cboConnectionType.SelectedIndex)
        Try
            f.txtEmailSubject.Text = "H7 subject"
            f.Button21.PerformClick()
            Assert.Equal("H7 subject", Scalar("select setting_value from tbCCSsetting where setting_name = 'smtp_email_subject'"))
            ' Saving rewrites the existing smtp_server row instead of adding a second one.
            Assert.Equal(1, Count("tbCCSsetting where setting_name = 'smtp_server'"))
        Finally
            f.txtEmailSubject.Text = subject
            f.Button21.PerformClick()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PrintButtonsOpenOneReport()
        Dim f As frmDatabase = Open(2)
        f.Button10.PerformClick()
        Assert.Equal("Room.rpt", sReportName)
        ' The tab is switched before Button14, since buttons on a hidden tab cannot be clicked.
        f.TabControl1.SelectedIndex = 3
        f.Button14.PerformClick()
        Assert.Equal("Location.rpt", sReportName)
        Dim reports = Application.OpenForms.OfType(Of frmReport).ToList()
        ' Two print clicks leave one frmReport, so the second replaces the first.
        Assert.Single(reports)
        reports(0).Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub ColumnClickSortsAndFlips()
        Dim f As frmDatabase = Open(0)
        Dim col As ColumnHeader = f.lstJobType.Columns(1), name As String = col.Text
        Dim types = Function() f.lstJobType.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToList()
        Raise(f.lstJobType, "OnColumnClick", New ColumnClickEventArgs(1))
        Dim up = types()
        ' Keeps only codes that sort below "003", so other job types do not affect the order
        ' check.
        Assert.Equal({"001", "002"}, up.Where(Function(t) t < "003").ToArray())
        Raise(f.lstJobType, "OnColumnClick", New ColumnClickEventArgs(1))
        ' The second click on the same column flips the marker from "> " to "< " and reverses the
        ' rows.
        Assert.Equal("< " & name, col.Text)
        up.Reverse()
        Assert.Equal(up, types())
        ' The marker is shared: a click in another list moves it there.
        Raise(f.lstSlipPrinter, "OnColumnClick", New ColumnClickEventArgs(2))
        Assert.Equal(name, col.Text)
        Assert.StartsWith("> ", f.lstSlipPrinter.Columns(2).Text)
        f.Close()
    End Sub
End Class
