' Duty-manager log entry and enquiry, and DM codes, through frmDM, frmDMTemplate and
' frmDMCodeInput; attachments go to the FTP server of stubs/start-servers.sh.
Public Class DMTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test gets this seed: a DM code and a
    ''' guest room, both prefixed T10, that the forms look up.
    ''' </summary>
    Public Sub New()
        UseServers()
        Exec("insert into tbDMCode (ServiceCode,Dept,Items) values ('T10G','T10Front','Noise')",
             "insert into Room (RoomNo,GuestName,CheckInDate,CheckOutDate,Language,BlockNo) values ('T10R1','T10 Guest','2026-01-02','2026-01-05','EN','1')")
    End Sub

    ''' <summary>
    ''' Forms are closed before the rows are deleted. The deletes match the T10 prefix and the
    ''' T10user creator, so logs and the paging group created during a test are removed too.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseForms()
        Exec("delete from tbDMCode where ServiceCode like 'T10%'", "delete from Room where RoomNo='T10R1'",
             "delete from tbDMLog where CreatedBy='T10user'", "delete from tbPagingGroup where sPagerNo='T10Amy'")
    End Sub

    ''' <summary>
    ''' Inserts a log for the seeded room directly, bypassing the form, and returns its ID as text.
    ''' The highest T10user ID is taken as the new row, so no other T10user insert may happen in
    ''' between.
    ''' </summary>
    Private Function NewLog(status As String, files As Integer) As String
        Exec($"insert into tbDMLog (Property,CreatedDate,CreatedBy,Room,GuestName,ArrivalDate,DepartureDate,sStatus,CaseGroup,CaseDept,IncidentDate,sAttachment,IncidentDetail,bRoom) values ('1-Hotel','{Now:yyyy-MM-dd HH:mm:ss}','T10user','T10R1','T10 Guest','2026-01-02','2026-01-05','{status}','T10G','T10Front - Noise','{Now:yyyy-MM-dd HH:mm:ss}','{files}','T10 noisy',1)")
        Return CStr(Scalar("select max(ID) from tbDMLog where CreatedBy='T10user'"))
    End Function

    Private Function Enquiry() As frmDM
        ' Tab 1 holds the enquiry controls the tests use: the filters, Button8 and lstDM.
        Forms.frmDM.Show() : Forms.frmDM.TabControl1.SelectedIndex = 1
        Return Forms.frmDM
    End Function

    <Fact>
    Public Sub DMCodesAddUpdateDeletePrint()
        Dim f = Forms.frmDMCodeInput : f.Show()
        f.txtServiceCode.Text = "T10H" : f.txtDept.Text = "T10Eng" : f.txtItems.Text = "Leak"
        Click(f.Button1)
        Assert.Equal("T10Eng|Leak", Scalar("select concat(Dept,'|',Items) from tbDMCode where ServiceCode='T10H'"))
        ' Adding the same code a second time is refused with one dialog, and no second row is
        ' written.
        Assert.Equal({"Record Already Exist"}, CloseDialogs(Sub() Click(f.Button1)))
        ' Column 2 of lstCode holds the service code. Update and delete act on the row selected
        ' here.
        Pick(f.lstCode, 2, "T10H") : f.txtDept.Text = "T10Engineering" : Click(f.Button2)
        Assert.Equal("T10Engineering", Scalar("select Dept from tbDMCode where ServiceCode='T10H'"))
        Pick(f.lstCode, 2, "T10H") : Click(f.Button3)
        Assert.Null(Scalar("select ID from tbDMCode where ServiceCode='T10H'"))
        Click(f.Button4)
        Assert.Equal("PrintDMCode.rpt", sReportName)
    End Sub

    <Fact>
    Public Sub GuestAndInterDeptLogsAreSavedWithTheirAttachments()
        Dim f = Forms.frmDM : f.Show()
        ' Entering the room fills guest, language and property from the seeded Room row. BlockNo
        ' '1' shows as SelectedIndex 1.
        f.txtRoomNo.Text = "T10R1" : Enter(f.txtRoomNo)
        Assert.Equal({"T10 Guest", "EN", "1"}, {f.txtGuestName.Text, f.txtLanguage.Text, CStr(f.cboProperty.SelectedIndex)})
        f.cboCaseGroup.SelectedItem = "T10G"
        ' The template form opened by Button6 is handled as it opens. Double-clicking the Noise
        ' row copies "Dept - Items" into the case department.
        OnOpen(Of frmDMTemplate)(Sub(d)
                                     Pick(d.lstJob, 4, "Noise")
                                     Raise(d.lstJob, "OnDoubleClick", EventArgs.Empty)
                                 End Sub, Sub() Click(f.Button6))
        Assert.Equal("T10Front - Noise", f.txtCaseDepartment.Text)
        f.txtIncident.Text = "T10 noisy" : f.lstviewFile.Items.Add(MakePic("t10dm.jpg"))
        Dim msgs = CloseDialogs(Sub() Click(f.Button1))
        Dim id = Scalar("select max(ID) from tbDMLog where CreatedBy='T10user'")
        Assert.Equal({$"DM Log ID :{id} Created."}, msgs)
        Assert.Equal("T10R1|T10 Guest|Opened|T10Front - Noise|1|1", Scalar($"select concat(Room,'|',GuestName,'|',sStatus,'|',CaseDept,'|',sAttachment,'|',bRoom) from tbDMLog where ID={id}"))
        Assert.True(IO.File.Exists($"{Www}DMLog/{id}/t10dm.jpg"))
        Assert.Equal("", f.txtRoomNo.Text)
        Exec("insert into tbPagingGroup (sPagingName,sPagerNo,sCallingNo,sProperty,sDepartment) values ('T10 Amy','T10Amy','9100101','Hotel','T10D')")
        ' RadioButton2 makes an inter-department log. The request list shows paging entries for
        ' the chosen department as "name-number". The saved row stores location in Room, request
        ' in GuestName, department in sLocation, and bRoom 0.
        Click(f.RadioButton2)
        f.cboChooseDept.SelectedItem = "T10D"
        Assert.Equal({"T10 Amy-9100101"}, f.cboRequest.Items.Cast(Of Object).Select(Function(o) CStr(o)))
        f.cboRequest.SelectedIndex = 0 : f.txtLocation1.Text = "T10 Lobby"
        CloseDialogs(Sub() Click(f.Button1))
        Assert.Equal("T10 Lobby|T10 Amy-9100101|T10D|0", Scalar("select concat(Room,'|',GuestName,'|',sLocation,'|',bRoom) from tbDMLog where CreatedBy='T10user' order by ID desc"))
    End Sub

    <Fact>
    Public Sub EnquiryOpensALogListsAndDeletesItsFilesAndPrints()
        ' The file is uploaded over FTP, so the enquiry finds a real attachment under DMLog/<id>.
        Dim id = NewLog("Opened", 1)
        FtpFolderCreate($"ftp://127.0.0.1/DMLog/{id}", sFTP_Login, sFTP_Password)
        uploadFileViaFTP($"ftp://127.0.0.1/DMLog/{id}", MakePic("t10e.jpg"), sFTP_Login, sFTP_Password)
        Dim f = Enquiry()
        f.txtChooseRoom.Text = "T10R1" : Click(f.Button8)
        Pick(f.lstDM, 1, id)
        ' Double-clicking the row loads the log into the entry fields and its files into
        ' lstviewFile.
        Raise(f.lstDM, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.Equal({id, "T10R1", "T10 Guest", "T10Front - Noise"}, {f.LogID.Text, f.txtRoomNo.Text, f.txtGuestName.Text, f.txtCaseDepartment.Text})
        Assert.Equal({"t10e.jpg"}, Col(f.lstviewFile, 0))
        ' Deleting a ticked file removes it from the served folder and sets the attachment count
        ' to 0.
        f.lstviewFile.Items(0).Checked = True : Click(f.Button5)
        Assert.False(IO.File.Exists($"{Www}DMLog/{id}/t10e.jpg"))
        Assert.Equal("0", f.txtAttachment.Text)
        Click(f.Button3)
        Assert.Equal({"DMLogByID.rpt", $"{{tbDMLog.ID}} = {id}"}, {sReportName, GetParameters(0)})
        f.cboStatus.SelectedItem = "Completed" : f.txtFinding.Text = "T10 settled"
        ' Completing the log records ClosedBy, and the attachment count stays 0 after the delete
        ' above.
        Assert.Equal({$"DM Log ID :{id} Updated."}, CloseDialogs(Sub() Click(f.Button1)))
        Assert.Equal("Completed|T10 settled|T10user|0", Scalar($"select concat(sStatus,'|',IncidentFinding,'|',ClosedBy,'|',sAttachment) from tbDMLog where ID={id}"))
        Pick(f.lstDM, 1, id) : Raise(f.lstDM, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        ' Switching an existing guest log to inter-department moves the location into Room and
        ' sets bRoom to 0.
        Click(f.RadioButton2) : f.txtLocation1.Text = "T10 Lobby"
        CloseDialogs(Sub() Click(f.Button1))
        Assert.Equal("T10 Lobby|0", Scalar($"select concat(Room,'|',bRoom) from tbDMLog where ID={id}"))
        Click(f.Button7)
        Assert.Equal({"DMLogByResults.rpt", sDMPrintResults}, {sReportName, GetParameters(0)})
    End Sub

    <Fact>
    Public Sub DMFiltersMatchTheStoredCaseDeptAndKeepTheOthersOnRoomMatches()
        ' Two logs that differ only in status, so the status filter alone separates them.
        Dim opened = NewLog("Opened", 0), done = NewLog("Completed", 0)
        Dim f = Enquiry()
        f.cboChooseCaseDept.SelectedItem = "T10Front - Noise" : Click(f.Button8)
        Assert.Equal("T10Front - Noise", f.cboChooseCaseDept.Text)
        Assert.Equal({opened, done}, Col(f.lstDM, 1))
        ' Adding room and status narrows the list to the completed log. The room term matches Room
        ' or sLocation with wildcards, as the print formula shows.
        f.txtChooseRoom.Text = "T10R1" : f.cboChooseStatus.SelectedItem = "Completed" : Click(f.Button8)
        Assert.Equal({done}, Col(f.lstDM, 1))
        Assert.StartsWith("({tbDMLog.Room} Like '*T10R1*' OR {tbDMLog.sLocation} Like '*T10R1*') AND ", sDMPrintResults)
    End Sub
End Class
