''' <summary>
''' Lets an operator queue service jobs for a guest room or a common-area location, then writes each
''' one to the job tables and notifies its runner. Looking up a room, extension, guest number or
''' guest name fills the guest fields. Picking a job from lstJob or cboCode runs a runner lookup
''' that fills cboIndv, and Enter on cboIndv appends a row to lstJobItems. Button1 then walks those
''' rows and gives each a fresh job ID, which every table row it writes shares. The selected tab (0
''' room, 1 common area) and chkSchedule decide which tables and which clock each step uses.
''' </summary>
Public Class frmNewJob

    ''' <summary>
    ''' Header that currently carries the "&gt; " or "&lt; " sort marker. lstJob_ColumnClick strips
    ''' the two-character prefix from it before it marks the newly clicked column.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Job code of the last pick from lstJob or cboCode. cboIndv_KeyDown copies it into column 1 of
    ''' the next lstJobItems row, and Button1 reads it back from there.
    ''' </summary>
    Private sSelectedJobCode As String
    ''' <summary>
    ''' Gate checked at the start of both runner lookups. It starts True and nothing here sets it
    ''' False, so the lookups run from the first pick.
    ''' </summary>
    Dim bJobComboLoaded As Boolean = True
    ''' <summary>
    ''' Last index applied from cboChooseProperty. Its change handler reloads departments only when
    ''' the new index differs, so selecting "*" at index 0 during Load causes no reload.
    ''' </summary>
    Dim cboPropertySelected As Integer
    ''' <summary>
    ''' Overwrites the designer captions with Simplified or Traditional Chinese text, chosen by the
    ''' shared iLanguage value; any other value leaves the designer text. Column 0 of each ListView
    ''' is left alone. The indexes used here must match the designer's column order, because
    ''' lstJobItems columns 1 to 6 are the same positions that cboIndv_KeyDown fills.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "创建任务"

                ' Tabs
                TabPage1.Text = "客房"
                TabPage2.Text = "公共区域" ' Common Area

                ' Group boxes
                GroupBox1.Text = "客人信息"
                GroupBox2.Text = "计划时间"
                GroupBox3.Text = "客人要求"
                GroupBox4.Text = "其他服务明细"
                GroupBox5.Text = "分配给"

                ' Labels
                Label1.Text = "物业"
                Label2.Text = "房间号码"
                Label3.Text = "分机号码"
                Label4.Text = "客人号码"
                Label5.Text = "客人名称"
                Label6.Text = "入住日期"
                Label7.Text = "预期退房"
                Label8.Text = "VIP"
                Label9.Text = "语言"
                Label10.Text = "日期"
                Label11.Text = "时间"
                Label12.Text = "代码"
                Label13.Text = "搜索"
                Label14.Text = "x 数量"
                Label15.Text = "预先分配"
                Label16.Text = "按部门筛选"
                lblDivert.Text = "转发"   ' Diverted to vs Assigned To

                ' ListView column headers (lstJob)
                lstJob.Columns(1).Text = "部门"
                lstJob.Columns(2).Text = "群组"
                lstJob.Columns(3).Text = "描述"
                lstJob.Columns(4).Text = "代码"

                ' ListView column headers (lstJobItems)
                lstJobItems.Columns(1).Text = "代码"
                lstJobItems.Columns(2).Text = "描述"
                lstJobItems.Columns(3).Text = "数量"
                lstJobItems.Columns(4).Text = "发送对象"
                lstJobItems.Columns(5).Text = "其他"
                lstJobItems.Columns(6).Text = "位置ID"

                ' Buttons
                Button1.Text = "现在发送"
                Button2.Text = "删除"

                ' Internal Job groupbox and labels
                GroupBox6.Text = "内部任务"
                Label17.Text = "物业"
                Label18.Text = "楼层"
                Label19.Text = "位置"
                Label20.Text = "部门"
                Label21.Text = "要求者"

                ' Location ListView headers
                lstLocation.Columns(3).Text = "位置"

                ' CheckBox
                chkSchedule.Text = "计划任务"

            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "建立工作"

                ' Tabs
                TabPage1.Text = "客房"
                TabPage2.Text = "公共區域" ' Common Area

                ' Group boxes
                GroupBox1.Text = "住客訊息"
                GroupBox2.Text = "排程時間"
                GroupBox3.Text = "住客要求"
                GroupBox4.Text = "其他服務詳細資料"
                GroupBox5.Text = "分配給"

                ' Labels
                Label1.Text = "物業"
                Label2.Text = "房間號碼"
                Label3.Text = "分機號碼"
                Label4.Text = "住客號碼"
                Label5.Text = "住客名稱"
                Label6.Text = "入住日期"
                Label7.Text = "預期退房"
                Label8.Text = "VIP"
                Label9.Text = "語言"
                Label10.Text = "日期"
                Label11.Text = "時間"
                Label12.Text = "編號"
                Label13.Text = "搜尋"
                Label14.Text = "x 數量"
                Label15.Text = "預先分配"
                Label16.Text = "依部門篩選"
                lblDivert.Text = "轉寄"     ' Diverted to vs Assigned To

                ' ListView column headers (lstJob)
                lstJob.Columns(1).Text = "部門"
                lstJob.Columns(2).Text = "群組"
                lstJob.Columns(3).Text = "描述"
                lstJob.Columns(4).Text = "編號"

                ' ListView column headers (lstJobItems)
                lstJobItems.Columns(1).Text = "編號"
                lstJobItems.Columns(2).Text = "描述"
                lstJobItems.Columns(3).Text = "數量"
                lstJobItems.Columns(4).Text = "傳送對象"
                lstJobItems.Columns(5).Text = "其他"
                lstJobItems.Columns(6).Text = "位置ID"

                ' Buttons
                Button1.Text = "現在傳送"
                Button2.Text = "刪除"

                ' Internal Job groupbox and labels
                GroupBox6.Text = "內部工作"
                Label17.Text = "物業"
                Label18.Text = "樓層"
                Label19.Text = "位置"
                Label20.Text = "部門"
                Label21.Text = "要求者"

                ' Location ListView headers
                lstLocation.Columns(3).Text = "位置"

                ' Checkbox
                chkSchedule.Text = "工作排程"

            End If
            ' English doesn't need any changes
        Catch ex As Exception
            ' Error pattern used throughout the form: it reports "Type-Method :message" through
            ' DisplayMessage with the "Err" kind instead of rethrowing, so the form stays open
            ' after a failure.
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Fills both property combos with "*" followed by each BlockDesc in nBlock order, so combo
    ''' index N is the Nth property. The room lookups send that index as BlockNo, and ReloadRoomInfo
    ''' maps a BlockNo back to an index. The two agree when the nBlock values run 1, 2, 3 in list
    ''' order.
    ''' </summary>
    Private Sub frmNewJob_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rs As New ADODB.Recordset
        Dim blockSQL As String
        Try
            blockSQL = "select nBlock,BlockDesc from BlockNo order by nBlock"
            cboProperty.Items.Add("*")
            cboChooseProperty.Items.Add("*")
            ' Selecting "*" fires cboChooseProperty's handler, but cboPropertySelected is still 0,
            ' so no department reload happens here.
            cboProperty.SelectedIndex = 0
            cboChooseProperty.SelectedIndex = 0
            If ExecRS(blockSQL, rs) Then
                If Not rs.EOF Then
                    While Not rs.EOF
                        cboProperty.Items.Add(rs.Fields(1).Value)
                        cboChooseProperty.Items.Add(rs.Fields(1).Value)
                        rs.MoveNext()
                    End While
                    rs.Close()
                End If
                ' A count of 2 means "*" plus exactly one property, so that property is
                ' preselected. Setting cboChooseProperty to 1 already runs ReloadDept through its
                ' handler. The field assignment after it keeps the guard in step.
                If cboProperty.Items.Count = 2 Then
                    cboProperty.SelectedIndex = 1
                    cboChooseProperty.SelectedIndex = 1
                    cboPropertySelected = 1
                End If
                rs = Nothing
            End If
            ' Departments load before the paging entries. ReloadPaging with no department code
            ' lists every tbPagingGroup entry for cboIndv and cboRequest.
            ReloadDept()
            ReloadPaging()
            txtRoomNo.Focus()
            Dim TTROOM As New ToolTip()
            TTROOM.ShowAlways = True
            TTROOM.UseFading = True
            TTROOM.IsBalloon = True
            ' These tooltips describe the Enter handlers on the guest number and guest name boxes,
            ' which run the Room lookups below.
            TTROOM.SetToolTip(txtCustID, "keyin the Guest Folio + <Enter> to search")
            TTROOM.SetToolTip(txtCustName, "keyin the Guest Name + <Enter> to search")

            txtRoomNo.Text = ""
            ' Light green marks the field that expects input next. Each step of the entry chain
            ' turns the finished field white and the next one green.
            txtRoomNo.BackColor = Color.LightGreen
            txtRoomNo.Focus()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub
    ''' <summary>
    ''' Binds cboCode to every tbJobInput row as "code || detail", so the cboCode handlers can split
    ''' the text on "||". For example, "2015 || Extra towel" gives job code "2015" and item text
    ''' "Extra towel". Auto-complete over the list items lets the operator type part of an entry.
    ''' </summary>
    Private Sub reloadJobCombo()
        Dim rs As New ADODB.Recordset
        Dim sSQL As String

        Try
            sSQL = "select * from tbJobInput order by sJobCode"
            Dim col As New Collection
            If ExecRS(sSQL, rs) Then
                If Not rs.EOF Then
                    While Not rs.EOF
                        Dim s As New Dept(rs.Fields("sJobCode").Value & " || " & rs.Fields("JobDetail").Value)
                        col.Add(s)
                        rs.MoveNext()
                    End While
                End If
            End If
            rs = Nothing
            cboCode.DataSource = New System.Windows.Forms.BindingSource(col, Nothing)
            cboCode.DisplayMember = "DeptName"
            col = Nothing
            ' With no rows the bound list is empty, and setting SelectedIndex to 0 raises; the
            ' Catch reports it and the auto-complete settings below are not applied.
            cboCode.SelectedIndex = 0
            cboCode.DropDownStyle = ComboBoxStyle.DropDown
            cboCode.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            cboCode.AutoCompleteSource = AutoCompleteSource.ListItems
            bJobComboLoaded = True

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the level-1 expiry timer for a common-area job, which Button1 adds as minutes
    ''' through DateAdd "n". It first asks tbJobExpireByJob for the exact job code. It then falls
    ''' back to tbJobExpireAction by job type, built as "00" plus the code's first character, so
    ''' code "2015" gives type "002". The result is 0 when ExecRS reports failure on both queries or
    ''' anything raises.
    ''' </summary>
    Private Function GetExpiryTimeForLocation(ByVal ItemCode As String) As Long
        Dim sJobType As String = ""
        Dim SQL As String
        Dim rs As New ADODB.Recordset

        Try
            SQL = "Select nExpireTimer From tbJobExpireByJob Where sJobCode = '" & ItemCode & "' AND nExpireLevel = 1"
            If ExecRS(SQL, rs) Then
                ' Only the first field of the current row is read. CLng raises on a null timer,
                ' and the Catch turns that into 0.
                Dim nExpireTimer As Long = CLng(rs.Fields(0).Value)
                rs.Close()
                rs = Nothing
                Return nExpireTimer
            End If

            ' Substring(0, 1) raises on an empty code, so an empty ItemCode that reaches this
            ' point also ends in the Catch and returns 0.
            sJobType = "00" + ItemCode.Substring(0, 1)
            SQL = "SELECT nExpireTimer From tbJobExpireAction WHERE (nExpireLevel = 1) AND (sJobType = '" & sJobType & "')"

            If ExecRS(SQL, rs) Then
                Dim nExpireTimer As Long = CLng(rs.Fields(0).Value)
                rs.Close()
                rs = Nothing
                Return nExpireTimer
            Else
                Return 0
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Sends every row of lstJobItems. Each row gets its own ID from SendGetNextNewJobCounter, and
    ''' that ID ties together its tbJobSent, job or schedule, print-slip, message, reminder and
    ''' stock rows. A failed insert is reported and the loop carries on. A raised exception, such as
    ''' a non-numeric code or quantity, ends the loop in the Catch, which leaves later rows unsent
    ''' and the form open. Only after all rows are processed does it refresh frmMain, restart its
    ''' timer and close.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sJobType As String = ""
        Dim SQL As String
        Dim NextCounter As Long
        Dim sJobDetail As String
        Dim sDeptList As String
        Dim dtStartTime As String
        Dim nExpireTimer As Long
        Dim nStatus As Short = 0
        Dim sRemarks As String
        Dim sJobCode As String
        Dim sQuantity As String
        Dim sGuestCode As String
        Dim sPagerInfo As String
        Dim sAssignUser As String
        Dim sPagingLine As String = ""

        Try
            For Each itm As ListViewItem In lstJobItems.Items
                ' Column 4 holds the runner text from cboIndv, in the "Name || CallingNo ;
                ' PagerNo" form built by ReloadPaging or the runner lookups. For "Housekeeping ||
                ' 1234 ; 88": sDeptList is "Housekeeping", sPagerInfo is "1234 ; 88", sGuestCode
                ' is "88" and sAssignUser is "1234". Trimming makes the spaced and unspaced ";"
                ' forms split the same way.
                sDeptList = Common.Before(itm.SubItems(4).Text, "||").Trim
                sPagerInfo = Common.After(itm.SubItems(4).Text, "||").Trim
                sGuestCode = Common.After(sPagerInfo, ";").Trim
                sAssignUser = Common.Before(sPagerInfo, ";").Trim
                ' A description starting with "**" marks an item that prints no slip. bPrintSlip
                ' becomes False, and the marker is stripped from the remark text and put in front
                ' of the stored sRemarks instead. sRemarks reads "quantity x description others":
                ' quantity 2, description "Towel" and others "extra pillow" give "2 x Towel extra
                ' pillow".
                If itm.SubItems(2).Text.StartsWith("**") Then
                    bPrintSlip = False
                    sRemarks = itm.SubItems(3).Text & " x " & itm.SubItems(2).Text.Substring(2).Replace(vbCrLf, "") & " " & itm.SubItems(5).Text.Replace(vbCrLf, "")
                Else
                    bPrintSlip = True
                    sRemarks = itm.SubItems(3).Text & " x " & itm.SubItems(2).Text.Replace(vbCrLf, "") & " " & itm.SubItems(5).Text.Replace(vbCrLf, "")
                End If
                sJobCode = itm.SubItems(1).Text
                ' One counter per row, taken before any insert, so every table written for this
                ' row shares the same nJobID.
                NextCounter = SendGetNextNewJobCounter()
                ' Integer division by 1000 gives the job type from a four-digit code, padded to
                ' three digits: "2015" gives 2 and then "002". The result goes into the sJobType
                ' column, not a quantity column. CInt raises on a non-numeric code.
                sQuantity = CStr(CInt(sJobCode) \ 1000)
                sQuantity = sQuantity.PadLeft(3, CChar("0"))
                SQL = "insert into tbJobSent (nJobID, sJobcode,nQty) values ( "
                ' The quantity goes through SqlNumber, so non-numeric text is stored as NULL in
                ' tbJobSent. The job rows below store the raw text in sQty.
                SQL = SQL & NextCounter & "," & "'" & itm.SubItems(1).Text.Trim & "'," & SqlNumber(itm.SubItems(3).Text) & ")"

                If Not ExecQuery(SQL, "") Then
                    DisplayMessage(Me.Name & " Add : " & SQL, "Err")
                End If
                ' Tab 0 is the room path, and its expiry timer comes from GetExpiryTime. Tab 1
                ' uses GetExpiryTimeForLocation instead.
                If TabControl1.SelectedIndex = 0 Then
                    nExpireTimer = GetExpiryTime(itm.SubItems(1).Text)
                    ' Scheduled room jobs go to tbJobMasterSchedule with status 8, and the
                    ' DTDate/DTTime moment becomes dtAddedDate. dtNextExpire is that moment plus
                    ' the timer in minutes: 14:00 with a timer of 30 gives 14:30.
                    If chkSchedule.Checked = True Then
                        SQL = "insert into tbJobMasterSchedule (nJobID, dtAddedDate, sAddedBy, nStatus, sRoomNo, sExtNo, sGuestCode, sJobType, sGuestName, "
                        SQL = SQL & " nAssignType, sAssignToDept, sAssignToUser, sRemarks, nIsNew, sNotifyUsers, sAddedUserDept,sJobCode,sCourtesy,Duration,dtNextExpire,sMobileNo,sOther,sQty,nPicture,transID,sEmail,Amt) values ( "
                        ' Values follow the column list. The literal 8 fills nStatus, while the
                        ' local nStatus (always 0 here) fills nAssignType further on. sJobType
                        ' receives the padded job type held in sQuantity.
                        SQL = SQL & NextCounter & ",'" & DTDate.Value.ToString("yyyy-MM-dd") & " " & DTTime.Value.ToString("HH:mm:ss") & ".000" & "','" & g_UserID & "', 8,'" &
                            SqlText(txtRoomNo.Text.Trim) & "','" & SqlText(txtExtNo.Text) & "','" & SqlText(txtCustID.Text) & "','" & sQuantity & "',N'" & SqlText(txtCustName.Text) & "',"
                        ' The two branches differ only in the "**" prefix on sRemarks. The
                        ' trailing empty strings fill transID, sEmail and Amt.
                        If bPrintSlip = True Then
                            SQL = SQL & nStatus & ",'" & SqlText(sDeptList) & "','" & SqlText(sGuestCode) & "',N'" & SqlText(Trim(txtCustName.Text)) & "-" & SqlText(sRemarks.Replace(vbCrLf, "")) & "',1,'','" & g_UserDept & "','" & itm.SubItems(1).Text.Trim & "',0," & nExpireTimer & ",'" & DateAdd("n", nExpireTimer, DTDate.Value.ToString("yyyy-MM-dd") & " " & DTTime.Value.ToString("HH:mm:ss")).ToString("yyyy-MM-dd HH:mm:ss") & ".000" & "','" & SqlText(sAssignUser.Replace(vbCrLf, "")) & "','" & SqlText(itm.SubItems(5).Text.Trim) & "','" & SqlText(itm.SubItems(3).Text.Trim) & "',0,'','','')"
                        Else
                            SQL = SQL & nStatus & ",'" & SqlText(sDeptList) & "','" & SqlText(sGuestCode) & "',N'**" & SqlText(Trim(txtCustName.Text)) & "-" & SqlText(sRemarks.Replace(vbCrLf, "")) & "',1,'','" & g_UserDept & "','" & itm.SubItems(1).Text.Trim & "',0," & nExpireTimer & ",'" & DateAdd("n", nExpireTimer, DTDate.Value.Date + DTTime.Value.TimeOfDay).ToString("yyyy-MM-dd HH:mm:ss") & ".000" & "','" & SqlText(sAssignUser.Replace(vbCrLf, "")) & "','" & SqlText(itm.SubItems(5).Text.Trim) & "','" & SqlText(itm.SubItems(3).Text.Trim) & "',0,'','','')"
                        End If
                        ' Log row for the scheduled job, keyed by the same nJobID, with nAction 0.
                        ' dtCreated is the real current time, not the scheduled time. Its
                        ' sAssignToUser column receives sGuestCode, the pager part of the runner
                        ' text.
                        Dim tmp As String = ""
                        tmp = "insert into tbJobMasterScheduleLog (nJobID,dtAddedDate,sAddedBy,sRoomNo,sGuestName,"
                        tmp = tmp & "sAssignToUser, sRemarks,dtCreated,nAction) values ("
                        tmp = tmp & NextCounter & ",'" & DTDate.Value.ToString("yyyy-MM-dd") & " " & DTTime.Value.ToString("HH:mm:ss") & ".000" & "','" & g_UserID & "','"
                        tmp = tmp & SqlText(txtRoomNo.Text.Trim) & "','"
                        tmp = tmp & SqlText(txtCustName.Text) & "','"
                        If bPrintSlip = True Then
                            tmp = tmp & SqlText(sGuestCode) & "',N'" & SqlText(Trim(txtCustName.Text)) & "-" & SqlText(sRemarks.Replace(vbCrLf, "")) & "','"
                        Else
                            tmp = tmp & SqlText(sGuestCode) & "',N'**" & SqlText(Trim(txtCustName.Text)) & "-" & SqlText(sRemarks.Replace(vbCrLf, "")) & "','"
                        End If
                        tmp = tmp & Format(Now, "yyyy-MM-dd HH:mm:ss.000") & "',0)"
                        If Not ExecQuery(tmp, "") Then
                            DisplayMessage(Me.Name & " Schedule Job Add : " & tmp, "Err")
                        End If

                    Else
                        ' Immediate room jobs take status 1. They use the current time both for
                        ' dtAddedDate and as the base for dtNextExpire.
                        SQL = "insert into tbJobMaster (nJobID, dtAddedDate, sAddedBy, nStatus, sRoomNo, sExtNo, sGuestCode, sJobType, sGuestName, "
                        SQL = SQL & " nAssignType, sAssignToDept, sAssignToUser, sRemarks, nIsNew, sNotifyUsers, sAddedUserDept,sJobCode,sCourtesy,Duration,dtNextExpire,sMobileNo,sOther,sQty,nPicture) values ( "
                        SQL = SQL & NextCounter & ",'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & ".000" & "','" & g_UserID & "', 1,'" &
                            SqlText(txtRoomNo.Text.Trim) & "','" & SqlText(txtExtNo.Text.Trim) & "','" & SqlText(txtCustID.Text.Trim) & "','" & sQuantity & "',N'" & SqlText(txtCustName.Text.Trim) & "',"
                        If bPrintSlip = True Then
                            SQL = SQL & nStatus & ",'" & SqlText(sDeptList) & "','" & SqlText(sGuestCode) & "',N'" & SqlText(txtCustName.Text.Trim) & "-" & SqlText(sRemarks.Replace(vbCrLf, "")) & "',1,'','" & g_UserDept & "','" & itm.SubItems(1).Text.Trim & "',0,"
                        Else
                            SQL = SQL & nStatus & ",'" & SqlText(sDeptList) & "','" & SqlText(sGuestCode) & "',N'**" & SqlText(txtCustName.Text.Trim) & "-" & SqlText(sRemarks.Replace(vbCrLf, "")) & "',1,'','" & g_UserDept & "','" & itm.SubItems(1).Text.Trim & "',0,"
                        End If
                        SQL = SQL & nExpireTimer & ",'" & DateAdd("n", nExpireTimer, Now).ToString("yyyy-MM-dd HH:mm:ss") & ".000" & "','" & SqlText(sAssignUser.Replace(vbCrLf, "")) & "',N'" & SqlText(itm.SubItems(5).Text.Trim) & "','" & SqlText(itm.SubItems(3).Text.Trim) & "',0)"
                    End If

                    ' Runs whichever insert the scheduled or immediate branch built. A failure
                    ' only reports the SQL text, and the print-slip and message steps still run
                    ' for this row.
                    If Not ExecQuery(SQL, "") Then
                        DisplayMessage(Me.Name & " Add : " & SQL, "Err")
                    End If
                Else
                    ' Get common area expiry time
                    nExpireTimer = GetExpiryTimeForLocation(itm.SubItems(1).Text)
                    ' Common-area jobs reuse the tbJobMaster columns: the location ID from column
                    ' 6 goes into sRoomNo, the floor into sExtNo, the fixed text CommonArea into
                    ' sGuestCode and the requester into sGuestName. This branch does not consult
                    ' chkSchedule, so these rows are always written as immediate jobs.
                    SQL = "insert into tbJobMaster (nJobID, dtAddedDate, sAddedBy, nStatus, sRoomNo, sExtNo, sGuestCode, sJobType, sGuestName, "
                    SQL = SQL & " nAssignType, sAssignToDept, sAssignToUser, sRemarks, nIsNew, sNotifyUsers, sAddedUserDept,sJobCode,sCourtesy,Duration,dtNextExpire,sMobileNo,sOther,sQty,nPicture) values ( "
                    ' location ID in sRoomNo, requester in sGuestName
                    If txtRequest.Text = "" Then
                        ' A requester typed in txtRequest takes precedence over the cboRequest
                        ' selection. cboRequest's change handler clears txtRequest, so a later
                        ' pick from the combo wins.
                        SQL = SQL & NextCounter & ",'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & ".000" & "','" & g_UserID & "', 1,'" &
                            itm.SubItems(6).Text.Replace(vbCrLf, "") & "','" & SqlText(cboFloor.Text.Trim) & "','" & "CommonArea" & "','" & sQuantity & "',N'" & SqlText(cboRequest.Text.Trim) & "',"
                    Else
                        SQL = SQL & NextCounter & ",'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & ".000" & "','" & g_UserID & "', 1,'" &
                            itm.SubItems(6).Text.Replace(vbCrLf, "") & "','" & SqlText(cboFloor.Text.Trim) & "','" & "CommonArea" & "','" & sQuantity & "',N'" & SqlText(txtRequest.Text.Trim) & "',"
                    End If

                    ' On this tab the remarks are prefixed with the selected location name instead
                    ' of a guest name.
                    If bPrintSlip = True Then
                        SQL = SQL & nStatus & ",'" & SqlText(sDeptList) & "','" & SqlText(sGuestCode) & "',N'" & SqlText(txtLocationSelected.Text.Trim) & "-" & SqlText(sRemarks.Replace(vbCrLf, "")) & "',1,'','" & g_UserDept & "','" & itm.SubItems(1).Text.Trim & "',0,"
                    Else
                        SQL = SQL & nStatus & ",'" & SqlText(sDeptList) & "','" & SqlText(sGuestCode) & "',N'**" & SqlText(txtLocationSelected.Text.Trim) & "-" & SqlText(sRemarks.Replace(vbCrLf, "")) & "',1,'','" & g_UserDept & "','" & itm.SubItems(1).Text.Trim & "',0,"
                    End If
                    SQL = SQL & nExpireTimer & ",'" & DateAdd("n", nExpireTimer, Now).ToString("yyyy-MM-dd HH:mm:ss") & ".000" & "','" & SqlText(sAssignUser.Replace(vbCrLf, "")) & "',N'" & SqlText(itm.SubItems(5).Text.Trim) & "','" & SqlText(itm.SubItems(3).Text.Trim) & "',0)"

                    If Not ExecQuery(SQL, "") Then
                        DisplayMessage(Me.Name & " Add : " & SQL, "Err")
                    End If
                End If
                ' A print-slip request is queued for every row, including rows whose description
                ' started with "**".
                SQL = "insert into tbPrintSlipRequest (nJobID) values (" & CStr(NextCounter) & ")"
                If Not ExecQuery(SQL, "") Then
                    DisplayMessage(Me.Name & " Add : " & SQL, "Err")
                End If

                'Send to Gcm
                If chkSchedule.Checked = False Then
                    ' Scheduled jobs send no message at creation; immediate jobs on either tab do.
                    Dim sMessage As String = ""

                    If TabControl1.SelectedIndex = 0 Then
                        ' For room jobs the message carries the room, guest name, VIP and language
                        ' fields. For common-area jobs, "locationID-locationName" takes the room's
                        ' place and the requester takes the guest's. The expiry timer is passed as
                        ' text.
                        sMessage = Common.FormatSMS("New", CStr(NextCounter), txtRoomNo.Text, txtCustName.Text, txtVIP.Text, txtLang.Text, "", sRemarks.Replace(vbCrLf, ""), CStr(nExpireTimer))
                    Else
                        sMessage = Common.FormatSMS("New", CStr(NextCounter), itm.SubItems(6).Text.Replace(vbCrLf, "") + "-" + txtLocationSelected.Text.Trim, If(txtRequest.Text = "", cboRequest.Text.Trim, txtRequest.Text.Trim), txtVIP.Text, txtLang.Text, "", sRemarks.Replace(vbCrLf, ""), CStr(nExpireTimer))
                    End If

                    ' iVELRANEXServer chooses the message route. A value of 0 writes to
                    ' gcm_message through ExecQueryGCM, addressed to sAssignUser. Any other value
                    ' writes tbGCMMessage addressed to the pager part of sPagerInfo and adds a
                    ' level-0 tbJobReminder row.
                    If iVELRANEXServer = 0 Then
                        SQL = "Insert into gcm_message (user,type,jobid,messageid,message,includePhoto) VALUES ('"
                        SQL = SQL & SqlText(sAssignUser.Replace(vbCrLf, "")) & "','" & "New" & "',' ','" & CStr(NextCounter) & "',N'" & SqlText(sMessage) & "','" & "0" & "')"
                        If Not Common.ExecQueryGCM(SQL) Then
                            Common.DisplayMessage("Failed to insert into GCM:", "Err")
                        End If
                    Else

                        SQL = "insert into tbGCMMessage (sType,JobID,userPaged,sAddedBy,sMessage,nPicture) VALUES ("
                        SQL = SQL & "'New'," & CStr(NextCounter) & ","
                        SQL = SQL & "N'" & SqlText(Common.After(sPagerInfo, ";").Trim.Replace(vbCrLf, "")) & "',"
                        SQL = SQL & "N'" & g_UserID & "',"
                        SQL = SQL & "N'" & SqlText(sMessage) & "',"
                        SQL = SQL & "0)"
                        If Not ExecQuery(SQL, "") Then
                            DisplayMessage(Me.Name & " Add : " & SQL, "Err")
                        End If
                        ' Insert record into tbJobReminder
                        sPagingLine = "Insert Into tbJobReminder (nJobID,sAddedBy,dtAddedDate,nStatus,sRemarks,nIsNew,sPagingName) VALUES ("
                        sPagingLine = sPagingLine & CStr(NextCounter) & ","
                        sPagingLine = sPagingLine & "N'" & g_UserID & "',"
                        ' The "yyy" year pattern prints at least three digits, so a four-digit
                        ' year comes out the same as with "yyyy".
                        sPagingLine = sPagingLine & "'" & Now.ToString("yyy-MM-dd HH:mm:ss") & ".000" & "',"
                        sPagingLine = sPagingLine & "0,"
                        sPagingLine = sPagingLine & "'" & "Job Expiry Level : 0" & "',"
                        sPagingLine = sPagingLine & "0,'" & SqlText(Common.After(sPagerInfo, ";").Trim.Replace(vbCrLf, "")) & "')"
                        If Not ExecQuery(sPagingLine, "") Then
                            DisplayMessage("tbJobReminder Add level 0 : " & sPagingLine, "Err")
                        End If
                    End If

                End If
                ' When iGallazoApp is 1, job codes listed in tbConcierge are treated as stock
                ' items. The quantity is subtracted from CurrentStock, and a 'Stock Out' movement
                ' is recorded against the room.
                If iGallazoApp = 1 Then
                    ' Update concierge stock if the job code is a concierge item
                    If RecExist("sJobCode", "tbConcierge", "sJobCode='" & SqlText(sJobCode) & "'") Then

                        ' CDbl reads the quantity in the current culture and raises on non-numeric
                        ' text. Formatting with the invariant culture keeps a "." decimal point in
                        ' the SQL, so 1.5 is written as 1.5 even where the locale uses a comma.
                        Dim dItemQty As Double = CDbl(itm.SubItems(3).Text.Trim)
                        Dim sItemQty As String = dItemQty.ToString(System.Globalization.CultureInfo.InvariantCulture)
                        Dim sTmpSQL As String = "Update tbConcierge set CurrentStock=CurrentStock - " & sItemQty & " where sJobCode='" & SqlText(sJobCode) & "'"
                        ExecQuery(sTmpSQL, "")

                        ' The unit price is fixed at 0, so TotalPrice is 0 for any quantity. The
                        ' results of the two stock statements are not checked.
                        Dim UnitPrice As String = "0"
                        sPagingLine = "insert into tbConciergeStock (sRoomNo,Itemcode,Quantity,UnitPrice,TotalPrice,Direction,sUserId,sRemark) VALUES ("
                        sPagingLine = sPagingLine & "'" & SqlText(txtRoomNo.Text) & "',"
                        sPagingLine = sPagingLine & "'" & SqlText(sJobCode) & "',"
                        sPagingLine = sPagingLine & sItemQty & ","
                        sPagingLine = sPagingLine & UnitPrice & ","
                        sPagingLine = sPagingLine & (CDbl(UnitPrice) * dItemQty).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sPagingLine = sPagingLine & "'Stock Out','eConcierge',"
                        sPagingLine = sPagingLine & "N'Auto Post from PC')"
                        ExecQuery(sPagingLine, "")
                        DisplayMessage("tbConcierge and stock updated!", "")
                    End If
                End If

            Next itm
            ' Reached only when every row went through without a raised exception. frmMain then
            ' reloads its job list and restarts Timer1, with iCurrentTime reset to 0.
            frmMain.ReloadJob()

            iCurrentTime = 0
            frmMain.Timer1.Enabled = True
            Me.Close()

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Lists the distinct departments in tbPagingGroup, filtered by the property combo of the
    ''' current tab (cboProperty on tab 0, cboChooseProperty on tab 1) unless it shows "*". The same
    ''' collection, led by "*", is bound to cboFilterDept and cboChooseDept through separate
    ''' BindingSource objects, so each combo keeps its own position. On tab 1 it also rebuilds
    ''' cboFloor for the chosen property. DCode is not read.
    ''' </summary>
    Private Sub ReloadDept(Optional ByVal DCode As String = "")
        Dim rs As New ADODB.Recordset
        Dim SQL As String = ""
        Dim t As String
        Try
            t = TabControl1.SelectedIndex.ToString
            Select Case t
                Case "0"
                    If cboProperty.Text = "*" Then
                        SQL = "select distinct sDepartment from tbPagingGroup order by sDepartment"
                    Else
                        SQL = "select distinct sDepartment from tbPagingGroup where sProperty='" & SqlText(Trim(cboProperty.Text)) & "' order by sDepartment"
                    End If
                Case "1"
                    If cboChooseProperty.Text = "*" Then
                        SQL = "select distinct sDepartment from tbPagingGroup order by sDepartment"
                    Else
                        SQL = "select distinct sDepartment from tbPagingGroup where sProperty='" & SqlText(Trim(cboChooseProperty.Text)) & "' order by sDepartment"
                    End If
            End Select
            Dim col As New Collection
            If ExecRS(SQL, rs) Then
                If Not rs.EOF Then
                    ' "*" is added only when at least one department comes back. With none, the
                    ' list is empty, setting SelectedIndex to 0 raises, and the Catch skips the
                    ' floor rebuild.
                    col.Add("*")
                    While Not rs.EOF
                        ' DBNull converts to an empty string here, so null and blank department
                        ' names are both skipped.
                        If Not String.IsNullOrEmpty(rs.Fields(0).Value.ToString) Then
                            Dim s As New Dept(rs.Fields(0).Value)
                            col.Add(s)
                        End If
                        rs.MoveNext()
                    End While
                End If
            End If
            rs = Nothing
            cboFilterDept.DataSource = New System.Windows.Forms.BindingSource(col, Nothing)
            cboFilterDept.DisplayMember = "DeptName"
            cboChooseDept.DataSource = New System.Windows.Forms.BindingSource(col, Nothing)
            cboChooseDept.DisplayMember = "DeptName"

            col = Nothing
            cboFilterDept.SelectedIndex = 0
            cboChooseDept.SelectedIndex = 0
            cboChooseDept.DropDownStyle = ComboBoxStyle.DropDown
            cboChooseDept.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            cboChooseDept.AutoCompleteSource = AutoCompleteSource.ListItems

            ' Floors are reloaded only on the common-area tab. "*" stays first, so index 0 means
            ' every floor. Setting the index fires cboFloor's handler, which rebuilds the location
            ' list.
            If TabControl1.SelectedIndex = 1 Then
                cboFloor.Items.Clear()
                cboFloor.Items.Add("*")
                SQL = "select distinct Floor from tbLocation where sProperty ='" & SqlText(Trim(cboChooseProperty.Text)) & "' order by Floor "
                If ExecRS(SQL, rs) Then
                    If Not rs.EOF Then

                        While Not rs.EOF
                            If Not String.IsNullOrEmpty(rs.Fields(0).Value.ToString) Then
                                cboFloor.Items.Add(rs.Fields(0).Value)
                            End If
                            rs.MoveNext()
                        End While
                    End If
                End If
                rs = Nothing
                cboFloor.SelectedIndex = 0
            End If

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Loads runner entries as "Name || CallingNo ; PagerNo", the form that Button1_Click splits
    ''' when it sends. Without a department code it lists every tbPagingGroup row. With a code it
    ''' filters by that department and, unless "*" is shown, by the current tab's property. The same
    ''' entries go to cboIndv and cboRequest, each through its own BindingSource.
    ''' </summary>
    Private Sub ReloadPaging(Optional ByVal DCode As String = "") '  DCode is Department Code
        Dim rs As New ADODB.Recordset
        Dim SQL As String = ""
        Dim t As String
        Try
            If DCode = "" Then
                SQL = "select sPagerNo,sCallingNo,sPagingName from tbPagingGroup order by sPagingName"

            Else
                t = TabControl1.SelectedIndex.ToString
                Select Case t
                    Case "0"
                        If cboProperty.Text = "*" Then
                            SQL = "select sPagerNo,sCallingNo,sPagingName from tbPagingGroup where sDepartment='" & SqlText(DCode) & "' order by sPagingName"
                        Else
                            SQL = "select sPagerNo,sCallingNo,sPagingName from tbPagingGroup where sProperty='" & SqlText(cboProperty.Text) & "' AND sDepartment='" & SqlText(DCode) & "' order by sPagingName"
                        End If

                    Case "1"
                        If cboChooseProperty.Text = "*" Then
                            SQL = "select sPagerNo,sCallingNo,sPagingName from tbPagingGroup where sDepartment='" & SqlText(DCode) & "' order by sPagingName"
                        Else
                            SQL = "select sPagerNo,sCallingNo,sPagingName from tbPagingGroup where sProperty='" & SqlText(cboChooseProperty.Text) & "' AND sDepartment='" & SqlText(DCode) & "' order by sPagingName"
                        End If
                End Select
            End If

            Dim col As New Collection
            If ExecRS(SQL, rs) Then
                If Not rs.EOF Then
                    While Not rs.EOF
                        ' Rows whose paging name is empty are left out of both combos.
                        If Not String.IsNullOrEmpty(rs.Fields(2).Value) Then
                            Dim s As New Dept(rs.Fields(2).Value & " || " & rs.Fields(1).Value & " ; " & rs.Fields(0).Value)
                            col.Add(s)
                        End If
                        rs.MoveNext()
                    End While
                End If
            End If
            rs = Nothing
            cboIndv.DataSource = New System.Windows.Forms.BindingSource(col, Nothing)
            cboIndv.DisplayMember = "DeptName"

            cboRequest.DataSource = New System.Windows.Forms.BindingSource(col, Nothing)
            cboRequest.DisplayMember = "DeptName"

            col = Nothing

            ' An empty result leaves nothing to select, so this line raises and the Catch skips
            ' the auto-complete setup. Otherwise the first runner is preselected and typed text
            ' completes against the bound entries.
            cboIndv.SelectedIndex = 0
            cboIndv.DropDownStyle = ComboBoxStyle.DropDown
            cboIndv.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            cboIndv.AutoCompleteSource = AutoCompleteSource.ListItems

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub chkSchedule_CheckedChanged(sender As Object, e As EventArgs)
        If chkSchedule.Checked = True Then
            GroupBox2.Visible = True
        Else
            GroupBox2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Enter runs the job search with the trimmed text; an empty box lists every job.
    ''' </summary>
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then

            ReloadJobList(txtSearch.Text.Trim)
        End If
    End Sub
    ''' <summary>
    ''' Fills lstJob from tbJobInput, joined to tbJobDetail for the group description, excluding
    ''' group '000' and ordered by code. A non-blank key keeps only jobs whose JobDetail contains
    ''' it; the N'%key%' literal lets Unicode text match. The left join keeps jobs whose group has
    ''' no tbJobDetail row. The double-click handler reads the job detail and code from subitems 3
    ''' and 4 of these rows.
    ''' </summary>
    Private Sub ReloadJobList(ByVal SearchKey As String)
        Try
            Dim rs As New ADODB.Recordset
            Dim SQL As String
            If Trim(SearchKey) <> "" Then
                SQL = "select tbJobDetail.Description,tbJobInput.sJobGroup,tbJobInput.JobDetail,tbJobInput.sJobCode,tbJobInput.ID " &
                         " from tbJobInput " &
                         "LEFT OUTER JOIN tbJobDetail ON tbJobDetail.sJobType=tbJobInput.sJobGroup " &
                         "where sJobGroup <> '000' AND JobDetail Like N'%" & SqlText(SearchKey) & "%' ORDER BY sJobCode"

            Else
                SQL = "select tbJobDetail.Description,tbJobInput.sJobGroup,tbJobInput.JobDetail,tbJobInput.sJobCode,tbJobInput.ID " &
                        "from tbJobInput " &
                        "LEFT OUTER JOIN tbJobDetail ON tbJobDetail.sJobType=tbJobInput.sJobGroup " &
                        "where sJobGroup <> '000' ORDER BY sJobCode"
            End If
            ' The list is cleared before the query, so a failed or empty search shows no jobs
            ' instead of the previous results.
            lstJob.Items.Clear()
            If ExecRS(SQL, rs) Then
                If rs Is Nothing Then
                    MsgBox("Nothing found !")
                    Exit Sub
                End If
                If Not rs.EOF Then
                    Call PortToListViewNew(lstJob, rs, True, 0)
                    rs.Close()
                Else
                    lstJob.Items.Clear()
                End If
                rs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Sorts lstJob by the clicked column and shows the direction as a "&gt; " (ascending) or "&lt;
    ''' " (descending) prefix on the header. A new column starts ascending; clicking the same column
    ''' again flips it, so "Code" becomes "&gt; Code", then "&lt; Code", then "&gt; Code". The old
    ''' prefix is removed by dropping exactly two characters, so both markers must stay two
    ''' characters long.
    ''' </summary>
    Private Sub lstJob_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstJob.ColumnClick
        ' Get the new sorting column
        Try
            Dim new_sorting_column As ColumnHeader =
                lstJob.Columns(e.Column)

            ' Figure out the new sorting order
            Dim sort_order As System.Windows.Forms.SortOrder
            If m_SortingColumn Is Nothing Then
                ' New column. Sort ascending
                sort_order = SortOrder.Ascending
            Else
                ' See if this is the same column
                If new_sorting_column.Equals(m_SortingColumn) Then
                    ' Same column Switch the sort order
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    ' New column sort ascending
                    sort_order = SortOrder.Ascending
                End If
                ' Remove the old sort indicator
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If

            ' Display the new sort order
            m_SortingColumn = new_sorting_column
            If sort_order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create a comparer
            lstJob.ListViewItemSorter =
                New ListViewComparer(e.Column, sort_order)

            ' Sort
            lstJob.Sort()
        Catch ex As Exception
            ' Display error Pop
            Common.DisplayMessage(Me.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Takes the job detail and code from the selected lstJob rows, then looks up the runner for
    ''' that code: by floor on the common-area tab, by room otherwise. With several rows selected,
    ''' each is processed in turn and the last one's values remain. Focus then moves to the quantity
    ''' box.
    ''' </summary>
    Private Sub lstJob_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lstJob.MouseDoubleClick
        Dim i As Short = 0
        Dim itmx As ListViewItem
        Try


            For Each itmx In lstJob.SelectedItems
                txtItemSelected.Text = lstJob.SelectedItems(i).SubItems(3).Text
                sSelectedJobCode = lstJob.SelectedItems(i).SubItems(4).Text
                If TabControl1.SelectedIndex = 1 Then
                    GetRunnerAssignedByLocation(sSelectedJobCode)
                Else
                    GetRunnerAssigned(sSelectedJobCode)
                End If
                i = CShort(i + 1)
            Next itmx
            txtQuantity.Focus()
            txtQuantity.BackColor = Color.LightGreen

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Selects the whole quantity, so typing replaces it instead of appending to it.
    ''' </summary>
    Private Sub txtQuantity_GotFocus(sender As Object, e As EventArgs) Handles txtQuantity.GotFocus
        txtQuantity.SelectionStart = 0
        txtQuantity.SelectionLength = Len(txtQuantity.Text)
    End Sub

    ''' <summary>
    ''' Enter moves the entry chain from the quantity box to the free-text others box.
    ''' </summary>
    Private Sub txtQuantity_KeyDown(sender As Object, e As KeyEventArgs) Handles txtQuantity.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtOthers.Focus()
            txtOthers.BackColor = Color.LightGreen
            txtQuantity.BackColor = Color.White
        End If
    End Sub

    Private Sub txtOthers_TextChanged(sender As Object, e As EventArgs) Handles txtOthers.TextChanged

    End Sub
    ''' <summary>
    ''' Enter moves on to cboIndv, where the next Enter adds the item to lstJobItems.
    ''' </summary>
    Private Sub txtOthers_KeyDown(sender As Object, e As KeyEventArgs) Handles txtOthers.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboIndv.Focus()
            cboIndv.BackColor = Color.LightGreen
            txtOthers.BackColor = Color.White
        End If

    End Sub
    ''' <summary>
    ''' Removes the highlighted rows from lstJobItems. The row numbers in column 0 are not
    ''' renumbered.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        For Each item As ListViewItem In lstJobItems.SelectedItems
            lstJobItems.Items.Remove(item)
        Next
    End Sub

    ''' <summary>
    ''' Enter looks the room up in Room, along with its VIP description. A found room fills the
    ''' guest fields and focus moves to the job search. When the query returns no row, the fields
    ''' are kept; when ExecRS reports failure, every guest field is cleared.
    ''' </summary>
    Private Sub txtRoomNo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRoomNo.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                Dim rs As New ADODB.Recordset
                Dim SQL As String
                ' Unless "*" is shown, BlockNo is compared with cboProperty's index. The first
                ' property after "*" is index 1 and matches BlockNo '1'.
                If cboProperty.Text = "*" Then
                    SQL = "select * from Room LEFT OUTER JOIN tbVIP on Room.VIP = tbVIP.VIP where Room.RoomNo ='" & SqlText(Trim(txtRoomNo.Text)) & "'"
                Else
                    SQL = "select * from Room LEFT OUTER JOIN tbVIP on Room.VIP = tbVIP.VIP where Room.RoomNo ='" & SqlText(Trim(txtRoomNo.Text)) & "' AND BlockNo ='" & cboProperty.SelectedIndex & "'"
                End If

                If ExecRS(SQL, rs) Then
                    If Not rs.EOF Then
                        ReloadRoomInfo(rs)
                        txtRoomNo.BackColor = Color.White
                        txtSearch.Focus()
                    Else
                        MessageBox.Show("Room Not Found !")
                        txtRoomNo.Focus()
                    End If
                Else
                    MessageBox.Show("Room Not Found !")
                    ClearRoomInfo()
                    txtRoomNo.Focus()
                End If
                rs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub

    ''' <summary>
    ''' Copies the current row of a Room lookup into the guest fields. Null or empty values show as
    ''' a single space, because DBNull.ToString is empty. CheckOutDate is read only when the
    ''' recordset has that field.
    ''' </summary>
    Private Sub ReloadRoomInfo(ByVal rs As ADODB.Recordset)
        Try
            txtRoomNo.Text = ""
            txtRoomNo.Text = rs.Fields("RoomNo").Value
            txtExtNo.Text = rs.Fields("ExtNo").Value
            If String.IsNullOrEmpty(rs.Fields("Guestname").Value.ToString) Then
                txtCustName.Text = " "
            Else
                txtCustName.Text = rs.Fields("GuestName").Value
            End If
            If String.IsNullOrEmpty(rs.Fields("CustomerID").Value.ToString) Then
                txtCustID.Text = " "
            Else
                txtCustID.Text = rs.Fields("CustomerID").Value
            End If
            If String.IsNullOrEmpty(rs.Fields("CheckInDate").Value.ToString) Then
                txtCIDate.Text = " "
            Else
                txtCIDate.Text = rs.Fields("CheckInDate").Value
            End If
            If String.IsNullOrEmpty(rs.Fields("Language").Value.ToString) Then
                txtLang.Text = " "
            Else
                txtLang.Text = rs.Fields("Language").Value
            End If
            If String.IsNullOrEmpty(rs.Fields("VIPDesc").Value.ToString) Then
                txtVIP.Text = " "
            Else
                txtVIP.Text = rs.Fields("VIPDesc").Value
            End If
            Dim sBlockNo As String = ""
            If Not String.IsNullOrEmpty(rs.Fields("BlockNo").Value.ToString) Then
                sBlockNo = rs.Fields("BlockNo").Value
            End If
            If sBlockNo <> "" Then
                ' A non-empty BlockNo selects the property at that index, so it must be numeric
                ' and within cboProperty's range. Otherwise the Catch reports it and the check-out
                ' date is left unset. cboProperty's change handler is empty, so this selection
                ' does not reload departments.
                cboProperty.SelectedIndex = CInt(sBlockNo)
            End If
            If FieldExists(rs, "CheckOutDate") Then
                If String.IsNullOrEmpty(rs.Fields("CheckOutDate").Value.ToString) Then
                    txtCODate.Text = " "
                Else
                    txtCODate.Text = Trim(rs.Fields("CheckOutDate").Value)
                End If
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Empties every guest field; the lookups call it when ExecRS reports failure.
    ''' </summary>
    Private Sub ClearRoomInfo()
        txtRoomNo.Clear()
        txtExtNo.Clear()
        txtCustName.Clear()
        txtCustID.Clear()
        txtCIDate.Clear()
        txtLang.Clear()
        txtVIP.Clear()
        txtCODate.Clear()
    End Sub
    ''' <summary>
    ''' Same lookup as the room number, keyed on the extension instead, with the same property
    ''' filter by index.
    ''' </summary>
    Private Sub txtExtNo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtExtNo.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                Dim rs As New ADODB.Recordset
                Dim SQL As String

                If cboProperty.Text = "*" Then
                    SQL = "select * from Room LEFT OUTER JOIN tbVIP on Room.VIP = tbVIP.VIP where Room.ExtNo ='" & SqlText(Trim(txtExtNo.Text)) & "'"
                Else
                    SQL = "select * from Room LEFT OUTER JOIN tbVIP on Room.VIP = tbVIP.VIP where Room.ExtNo ='" & SqlText(Trim(txtExtNo.Text)) & "' AND BlockNo ='" & cboProperty.SelectedIndex & "'"
                End If

                If ExecRS(SQL, rs) Then
                    If Not rs.EOF Then
                        ReloadRoomInfo(rs)
                        txtSearch.Focus()
                    Else
                        MessageBox.Show("Extension Not Found !")
                        txtExtNo.Focus()
                    End If
                Else
                    MessageBox.Show("Extension Not Found !")
                    ClearRoomInfo()
                    txtExtNo.Focus()
                End If
                rs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Lookup by guest number with the same property filter. Carriage-return/line-feed pairs are
    ''' then removed from the displayed guest name.
    ''' </summary>
    Private Sub txtCustID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCustID.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                Dim rs As New ADODB.Recordset
                Dim SQL As String
                If cboProperty.Text = "*" Then
                    SQL = "select * from Room LEFT OUTER JOIN tbVIP on Room.VIP = tbVIP.VIP where Room.CustomerID ='" & SqlText(Trim(txtCustID.Text)) & "'"
                Else
                    SQL = "select * from Room LEFT OUTER JOIN tbVIP on Room.VIP = tbVIP.VIP where Room.CustomerID ='" & SqlText(Trim(txtCustID.Text)) & "' AND BlockNo ='" & cboProperty.SelectedIndex & "'"
                End If
                If ExecRS(SQL, rs) Then
                    If Not rs.EOF Then
                        ReloadRoomInfo(rs)
                        txtCustName.Text = txtCustName.Text.Replace(vbCrLf, "")
                        txtSearch.Focus()
                    Else
                        MessageBox.Show("Guest No. Not Found !")
                        txtCustID.Focus()
                    End If
                Else
                    MessageBox.Show("Guest No. Not Found !")
                    ClearRoomInfo()
                    txtCustID.Focus()
                End If
                rs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try

    End Sub
    ''' <summary>
    ''' Partial name search that handles Unicode. Guest fields are cleared first, so nothing from a
    ''' previous guest remains if the list dialog is used.
    ''' </summary>
    Private Sub txtCustName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCustName.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                Dim rs As New ADODB.Recordset
                Dim SQL As String
                If cboProperty.Text = "*" Then
                    SQL = "select BlockNo,RoomNo,Extno,CustomerID,GuestName,CheckinDate,checkoutdate,tbVIP.VIPDesc,language,(select count(*) from room r1 where GuestName Like N'%" & SqlText(Trim(txtCustName.Text)) & "%') from Room LEFT OUTER JOIN tbVIP on Room.VIP = tbVIP.VIP where Room.GuestName Like N'%" & SqlText(Trim(txtCustName.Text)) & "%'"
                Else
                    SQL = "select BlockNo,RoomNo,Extno,CustomerID,GuestName,CheckinDate,checkoutdate,tbVIP.VIPDesc,language,(select count(*) from room r1 where GuestName Like N'%" & SqlText(Trim(txtCustName.Text)) & "%') " &
                    " from Room LEFT OUTER JOIN tbVIP on Room.VIP = tbVIP.VIP where Room.GuestName Like N'%" & SqlText(Trim(txtCustName.Text)) & "%' AND BlockNo ='" & cboProperty.SelectedIndex & "'"
                End If
                If ExecRS(SQL, rs) Then
                    If Not rs.EOF Then
                        ClearRoomInfo()
                        ' Column 9 is the unnamed subquery count of matching rooms across all
                        ' properties, ignoring the property filter. Under 2 fills the fields from
                        ' the first row; 2 or more opens frmRoomList with the rows. A name
                        ' matching one room in this property and one elsewhere therefore still
                        ' opens the list.
                        If rs.Fields(9).Value < 2 Then
                            ReloadRoomInfo(rs)
                            txtCustName.Text = txtCustName.Text.Replace(vbCrLf, "")
                        Else
                            Dim dlg As New frmRoomList
                            dlg.ReloadMessage(rs)
                            dlg.ShowDialog()
                        End If
                        txtSearch.Focus()
                    Else
                        MessageBox.Show("CustomerName Not Found !")
                        txtCustName.Focus()
                    End If
                Else
                    MessageBox.Show("CustomerName Not Found !")
                    ClearRoomInfo()
                    txtCustName.Focus()
                End If

                rs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub

    ''' <summary>
    ''' Narrows the runner list to the chosen department. Picking "*" leaves the current list as it
    ''' is; it does not restore all entries.
    ''' </summary>
    Private Sub cboFilterDept_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFilterDept.SelectedIndexChanged
        If cboFilterDept.Text <> "*" Then
            ReloadPaging(cboFilterDept.Text)
        End If
    End Sub

    ''' <summary>
    ''' Reloads departments, and on tab 1 floors too, only when the index has really changed;
    ''' cboPropertySelected holds the last applied value.
    ''' </summary>
    Private Sub cboChooseProperty_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboChooseProperty.SelectedIndexChanged
        If cboPropertySelected <> cboChooseProperty.SelectedIndex Then
            cboPropertySelected = cboChooseProperty.SelectedIndex
            ReloadDept()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds lstLocation from tbLocation for the chosen property and floor; "*" in either combo
    ''' drops that filter. The list is cleared first, so an empty or failed query leaves no
    ''' locations. The selection handler reads the ID and location name from subitems 1 and 3 of
    ''' these rows.
    ''' </summary>
    Private Sub ReloadFloor()
        Dim rs As New ADODB.Recordset
        Dim sSQL As String
        Try
            lstLocation.Items.Clear()
            If cboChooseProperty.Text = "*" Then
                If cboFloor.Text.Trim = "*" Then
                    sSQL = "select LocationID,Floor,Location from tbLocation order by Floor"
                Else
                    sSQL = "select LocationID,Floor,Location from tbLocation where Floor='" & SqlText(Trim(cboFloor.Text)) & "' order by Floor"
                End If
            Else
                If cboFloor.Text.Trim = "*" Then
                    sSQL = "select LocationID,Floor,Location from tbLocation where sProperty='" & SqlText(Trim(cboChooseProperty.Text)) & "' order by Floor"
                Else
                    sSQL = "select LocationID,Floor,Location from tbLocation where Floor='" & SqlText(Trim(cboFloor.Text)) & "' AND sProperty='" & SqlText(Trim(cboChooseProperty.Text)) & "' order by Floor"
                End If
            End If
            If ExecRS(sSQL, rs) Then
                If Not rs.EOF Then
                    Call PortToListViewNew(lstLocation, rs, True, 0)
                End If
            End If
            rs = Nothing
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub
    Private Sub cboFloor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFloor.SelectedIndexChanged
        ' Change Floor reload list
        ReloadFloor()
    End Sub

    ''' <summary>
    ''' Records the focused location. Its name feeds the remark and message text. Its ID goes
    ''' through lblLocationID into column 6 of the next lstJobItems row and then into sRoomNo of the
    ''' common-area job. With no focused item, the previous values are kept.
    ''' </summary>
    Private Sub lstLocation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstLocation.SelectedIndexChanged
        Try
            If lstLocation.FocusedItem Is Nothing Then Exit Sub
            Dim i As Integer = lstLocation.FocusedItem.Index
            lstLocation.Items.Item(i).Focused = True
            txtLocationSelected.Text = lstLocation.Items.Item(i).SubItems(3).Text.Trim
            lblLocationID.Text = lstLocation.Items.Item(i).SubItems(1).Text.Trim
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub


    ''' <summary>
    ''' Clearing txtRequest lets the cboRequest pick be used, because Button1 prefers a non-empty
    ''' txtRequest.
    ''' </summary>
    Private Sub cboRequest_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRequest.SelectedIndexChanged
        Try
            txtRequest.Text = ""
            txtSearch.Focus()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds cboRequest as plain "Name CallingNo" items for the chosen department and property.
    ''' The DataSource must be released first, because a bound ComboBox does not allow Items.Clear.
    ''' With property "*" the department filter is always applied. With a property chosen and
    ''' department "*", every department of that property is listed.
    ''' </summary>
    Private Sub cboChooseDept_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboChooseDept.SelectedIndexChanged
        Dim rs As New ADODB.Recordset
        Dim SQL As String
        Try
            cboRequest.DataSource = Nothing
            cboRequest.Items.Clear()
            If cboChooseProperty.Text = "*" Then
                SQL = "select sPagerNo,sCallingNo,sPagingName from tbPagingGroup where sDepartment='" & SqlText(Trim(cboChooseDept.Text)) & "' order by sPagingName"
            Else
                If cboChooseDept.Text = "*" Then
                    SQL = "select sPagerNo,sCallingNo,sPagingName from tbPagingGroup where sProperty='" & SqlText(Trim(cboChooseProperty.Text)) & "' order by sPagingName"
                Else
                    SQL = "select sPagerNo,sCallingNo,sPagingName from tbPagingGroup where sProperty='" & SqlText(Trim(cboChooseProperty.Text)) & "' AND sDepartment='" & SqlText(Trim(cboChooseDept.Text)) & "' order by sPagingName"
                End If
            End If
            If ExecRS(SQL, rs) Then
                If Not rs.EOF Then
                    While Not rs.EOF
                        If Not String.IsNullOrEmpty(rs.Fields(2).Value.ToString) Then
                            ' Trim is late-bound on the field values, so a null calling number
                            ' raises there and the Catch stops filling at that row.
                            cboRequest.Items.Add(rs.Fields(2).Value.trim & " " & rs.Fields(1).Value.trim)
                        End If
                        rs.MoveNext()
                    End While
                End If
            End If
            rs = Nothing
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub
    ''' <summary>
    ''' Enter appends the current pick in the column order Button1 reads: 0 row number, 1 job code,
    ''' 2 description, 3 quantity, 4 runner text, 5 others, 6 location ID. The row number is the
    ''' count plus one, so it can repeat after a deletion: deleting row 2 of 3 and adding gives
    ''' another "3". The quantity is not checked here.
    ''' </summary>
    Private Sub cboIndv_KeyDown(sender As Object, e As KeyEventArgs) Handles cboIndv.KeyDown
        Dim nQty As Integer = 0
        Dim i As Short
        Try
            If e.KeyValue = Keys.Enter Then
                i = 0
                i = CShort(lstJobItems.Items.Count)
                i = CShort(i + 1)
                Dim itmx As ListViewItem
                itmx = New System.Windows.Forms.ListViewItem(i.ToString)
                itmx.SubItems.Add(sSelectedJobCode)
                itmx.SubItems.Add(txtItemSelected.Text)
                itmx.SubItems.Add(txtQuantity.Text)
                itmx.SubItems.Add(cboIndv.Text)
                itmx.SubItems.Add(txtOthers.Text)
                itmx.SubItems.Add(lblLocationID.Text)
                lstJobItems.Items.Add(itmx)
                nQty = nQty + 1

                ' Resets the search and item fields for the next entry. The quantity and runner
                ' text stay and carry over unless the operator changes them.
                txtSearch.Text = ""
                txtSearch.Focus()
                txtItemSelected.Text = ""
                txtOthers.Text = ""
                cboIndv.BackColor = Color.LightGreen
                cboIndv.BackColor = Color.White
                ' Once a scheduled item is queued, the checkbox is locked. A runner found with the
                ' DTTime time therefore cannot end up on a job sent as immediate.
                If chkSchedule.Checked = True Then
                    chkSchedule.Enabled = False
                End If
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Splits the "code || detail" text of the pick and runs the runner lookup for the current tab,
    ''' the same as a double-click in lstJob.
    ''' </summary>
    Private Sub cboCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCode.SelectedIndexChanged
        Try
            txtItemSelected.Text = Common.After(cboCode.Text, "||").Trim
            sSelectedJobCode = Common.Before(cboCode.Text, "||").Trim
            If TabControl1.SelectedIndex = 1 Then
                GetRunnerAssignedByLocation(sSelectedJobCode)
            Else
                GetRunnerAssigned(sSelectedJobCode)
            End If

            txtQuantity.Focus()
            txtQuantity.BackColor = Color.LightGreen
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Enter on typed or auto-completed text does the same split and lookup as a selection change.
    ''' </summary>
    Private Sub cboCode_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCode.KeyDown
        Try
            If e.KeyValue = Keys.Enter Then
                txtItemSelected.Text = Common.After(cboCode.Text, "||").Trim
                sSelectedJobCode = Common.Before(cboCode.Text, "||").Trim
                If TabControl1.SelectedIndex = 1 Then
                    GetRunnerAssignedByLocation(sSelectedJobCode)
                Else
                    GetRunnerAssigned(sSelectedJobCode)
                End If
                txtQuantity.Focus()
                txtQuantity.BackColor = Color.LightGreen
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If bJobComboLoaded = False Then
            Timer1.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Finds the level-0 runner on the call path for a room-tab job and puts "Name ||
    ''' CallingNo;PagerNo" into cboIndv. It tries, in order: the escalation path for the exact job
    ''' code, the room-specific path for that code, then the room path for the job type ("00" plus
    ''' the code's first character). If a diversion exists for the found pager, it replaces the
    ''' entry.
    ''' </summary>
    Private Sub GetRunnerAssigned(ByVal sJobCode As String)    ' by Jobcode
        Dim rs As New ADODB.Recordset
        Dim SQL As String
        Dim RangeDivert As String = ""
        Dim sTmp As String = ""
        Try
            ' Room number without carriage-return/line-feed pairs, used to match sRoom in the
            ' room-specific tables.
            sTmp = Common.TrimCrLf(txtRoomNo.Text)
            sTmp.Replace(Chr(9), "")
            If Not bJobComboLoaded Then Exit Sub
            If chkSchedule.Checked = True Then
                SQL = "SELECT tbPagingGroup.sPagerNo, tbPagingGroup.sCallingNo, tbPagingGroup.sPagingName "
                SQL = SQL & "FROM   (tbEscalationByJobcode INNER JOIN tbCallPath ON tbEscalationByJobcode.sPath=tbCallPath.sPath) INNER JOIN tbPagingGroup ON tbCallPath.sPagerNo=tbPagingGroup.sPagerNo "
                SQL = SQL & "where tbCallPath.nLevel = 0 AND tbEscalationByJobcode.sJobCode = '" & SqlText(sJobCode) & "'"
                ' The time is compared as an HHmmss string against dtStartTime and dtEndTime, so
                ' 14:05:30 becomes "140530". Scheduled jobs use the DTTime time, immediate ones
                ' the current time. The earliest-starting matching window comes first, and only
                ' that row is used.
                SQL = SQL & " AND ('" & DTTime.Value.ToString("HHmmss") & "' BETWEEN tbCallPath.dtStartTime AND tbCallPath.dtEndTime) order by tbCallPath.dtStartTime"
            Else
                SQL = "SELECT tbPagingGroup.sPagerNo, tbPagingGroup.sCallingNo, tbPagingGroup.sPagingName "
                SQL = SQL & "FROM   (tbEscalationByJobcode INNER JOIN tbCallPath ON tbEscalationByJobcode.sPath=tbCallPath.sPath) INNER JOIN tbPagingGroup ON tbCallPath.sPagerNo=tbPagingGroup.sPagerNo "
                SQL = SQL & "where tbCallPath.nLevel = 0 AND tbEscalationByJobcode.sJobCode = '" & SqlText(sJobCode) & "'"
                SQL = SQL & " AND ('" & Now.ToString("HHmmss") & "' BETWEEN tbCallPath.dtStartTime AND tbCallPath.dtEndTime) order by tbCallPath.dtStartTime"
            End If
            ' The next level is tried only when ExecRS reports failure. A query that succeeds with
            ' no rows leaves cboIndv unchanged and ends the lookup.
            If Common.ExecRS(SQL, rs) Then
                If Not rs.EOF Then
                    ' Check if the PagerNo is Divert
                    RangeDivert = CheckDivert(rs.Fields(0).Value)
                    If RangeDivert = "" Then
                        cboIndv.Text = rs.Fields(2).Value.trim & " || " & rs.Fields(1).Value.trim & ";" & rs.Fields(0).Value.trim

                    Else
                        cboIndv.Text = RangeDivert
                    End If
                End If
                Exit Sub
            Else
                If chkSchedule.Checked = True Then
                    SQL = "SELECT tbPagingGroup.sPagerNo, tbPagingGroup.sCallingNo, tbPagingGroup.sPagingName "
                    SQL = SQL & "FROM   (tbRoomEscalationDetailByJob INNER JOIN tbCallPath ON tbRoomEscalationDetailByJob.sPath=tbCallPath.sPath) INNER JOIN tbPagingGroup ON tbCallPath.sPagerNo=tbPagingGroup.sPagerNo "
                    SQL = SQL & "where tbCallPath.nLevel = 0 AND tbRoomEscalationDetailByJob.sJobCode = '" & SqlText(sJobCode) & "'" & " AND tbRoomEscalationDetailByJob.sRoom = '" & SqlText(sTmp) & "'"
                    SQL = SQL & " AND ('" & DTTime.Value.ToString("HHmmss") & "' BETWEEN tbCallPath.dtStartTime AND tbCallPath.dtEndTime) order by tbCallPath.dtStartTime"
                Else
                    SQL = "SELECT tbPagingGroup.sPagerNo, tbPagingGroup.sCallingNo, tbPagingGroup.sPagingName "
                    SQL = SQL & "FROM   (tbRoomEscalationDetailByJob INNER JOIN tbCallPath ON tbRoomEscalationDetailByJob.sPath=tbCallPath.sPath) INNER JOIN tbPagingGroup ON tbCallPath.sPagerNo=tbPagingGroup.sPagerNo "
                    SQL = SQL & "where tbCallPath.nLevel = 0 AND tbRoomEscalationDetailByJob.sJobCode = '" & SqlText(sJobCode) & "'" & " AND tbRoomEscalationDetailByJob.sRoom = '" & SqlText(sTmp) & "'"
                    SQL = SQL & " AND ('" & Now.ToString("HHmmss") & "' BETWEEN tbCallPath.dtStartTime AND tbCallPath.dtEndTime) order by tbCallPath.dtStartTime"
                End If

                If ExecRS(SQL, rs) Then
                    If Not rs.EOF Then
                        ' Check if the PagerNo is Divert
                        RangeDivert = CheckDivert(rs.Fields(0).Value)
                        If RangeDivert = "" Then
                            cboIndv.Text = rs.Fields(2).Value.trim & " || " & rs.Fields(1).Value.trim & ";" & rs.Fields(0).Value.trim

                        Else
                            cboIndv.Text = RangeDivert
                        End If
                    End If
                    Exit Sub
                Else
                    If chkSchedule.Checked = True Then
                        SQL = "SELECT tbPagingGroup.sPagerNo, tbPagingGroup.sCallingNo, tbPagingGroup.sPagingName, tbRoomEscalationDetail.sRoom "
                        SQL = SQL & "FROM   (tbRoomEscalationDetail tbRoomEscalationDetail INNER JOIN tbCallPath ON tbRoomEscalationDetail.sPath=tbCallPath.sPath) INNER JOIN tbPagingGroup ON tbCallPath.sPagerNo=tbPagingGroup.sPagerNo "
                        ' Code "2015" gives job type "002". An empty code raises in Substring and
                        ' ends in the Catch.
                        SQL = SQL & "where tbCallPath.nLevel = 0 AND tbRoomEscalationDetail.sJobType = '00" & SqlText(sJobCode.Substring(0, 1)) & "' AND tbRoomEscalationDetail.sRoom = '" & SqlText(sTmp) & "'"
                        SQL = SQL & " AND ('" & DTTime.Value.ToString("HHmmss") & "' BETWEEN tbCallPath.dtStartTime AND tbCallPath.dtEndTime) order by tbCallPath.dtStartTime"
                    Else
                        SQL = "Select tbPagingGroup.sPagerNo,tbPagingGroup.sCallingNo,tbPagingGroup.sPagingName From tbRoomEscalationDetail "
                        SQL = SQL & " INNER JOIN tbCallPath ON tbRoomEscalationDetail.sPath=tbCallPath.sPath INNER JOIN tbPagingGroup ON tbCallPath.sPagerNo=tbPagingGroup.sPagerNo "
                        SQL = SQL & "where tbCallPath.nLevel = 0 AND tbRoomEscalationDetail.sJobType = '00" & SqlText(sJobCode.Substring(0, 1)) & "' AND tbRoomEscalationDetail.sRoom = '" & SqlText(sTmp) & "'"
                        SQL = SQL & " AND ('" & Now.ToString("HHmmss") & "' BETWEEN tbCallPath.dtStartTime AND tbCallPath.dtEndTime) order by tbCallPath.dtStartTime"

                    End If
                    If ExecRS(SQL, rs) Then
                        If Not rs.EOF Then
                            ' Check if the PagerNo is Divert
                            RangeDivert = CheckDivert(rs.Fields(0).Value)
                            If RangeDivert = "" Then
                                cboIndv.Text = rs.Fields(2).Value.trim & " || " & rs.Fields(1).Value.trim & ";" & rs.Fields(0).Value.trim

                            Else
                                cboIndv.Text = RangeDivert
                            End If
                        End If
                    Else
                        ' The operator is warned that no runner is assigned only when all three
                        ' queries fail.
                        DisplayMessage("GetRunnerAssigned Not Found:" & SQL, "")
                        MessageBox.Show("No Runner is assigned for this job:" & sJobCode, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    End If
                End If
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Common-area version of GetRunnerAssigned. It looks up the level-0 runner by job code and the
    ''' selected floor in tbJobExpireLocationByRoom, then by job type and floor in
    ''' tbJobExpireLocation. The result format, diversion handling, time window and fallback rule
    ''' are the same as in GetRunnerAssigned.
    ''' </summary>
    Private Sub GetRunnerAssignedByLocation(ByVal sJobCode As String) ' by Jobcode
        Dim rs As New ADODB.Recordset
        Dim SQL As String
        Dim RangeDivert As String = ""
        Try
            If Not bJobComboLoaded Then Exit Sub

            If chkSchedule.Checked = True Then
                SQL = "SELECT tbPagingGroup.sPagerNo, tbPagingGroup.sCallingNo, tbPagingGroup.sPagingName FROM (tbJobExpireLocationByRoom"
                SQL = SQL & " LEFT Outer JOIN tbCallPath ON tbJobExpireLocationByRoom.sPath=tbCallPath.sPath) INNER JOIN tbPagingGroup ON tbCallPath.sPagerNo=tbPagingGroup.sPagerNo "
                ' cboFloor is matched as shown, so with "*" selected only paths stored for floor
                ' "*" match.
                SQL = SQL & "where tbCallPath.nLevel = 0 AND tbJobExpireLocationByRoom.sJobCode = '" & SqlText(sJobCode) & "'" & " AND tbJobExpireLocationByRoom.sFloor = '" & SqlText(cboFloor.Text.Trim) & "'"
                SQL = SQL & " AND ('" & DTTime.Value.ToString("HHmmss") & "' BETWEEN tbCallPath.dtStartTime AND tbCallPath.dtEndTime) order by tbCallPath.dtStartTime"
            Else
                SQL = "SELECT tbPagingGroup.sPagerNo, tbPagingGroup.sCallingNo, tbPagingGroup.sPagingName FROM (tbJobExpireLocationByRoom"
                SQL = SQL & " LEFT Outer JOIN tbCallPath ON tbJobExpireLocationByRoom.sPath=tbCallPath.sPath) INNER JOIN tbPagingGroup ON tbCallPath.sPagerNo=tbPagingGroup.sPagerNo "
                SQL = SQL & "where tbCallPath.nLevel = 0 AND tbJobExpireLocationByRoom.sJobCode = '" & SqlText(sJobCode) & "'" & " AND tbJobExpireLocationByRoom.sFloor = '" & SqlText(cboFloor.Text.Trim) & "'"
                SQL = SQL & " AND ('" & Now.ToString("HHmmss") & "' BETWEEN tbCallPath.dtStartTime AND tbCallPath.dtEndTime) order by tbCallPath.dtStartTime"
            End If
            If Common.ExecRS(SQL, rs) Then
                If Not rs.EOF Then
                    ' Check if the PagerNo is Divert
                    RangeDivert = CheckDivert(rs.Fields(0).Value)
                    If RangeDivert = "" Then
                        cboIndv.Text = rs.Fields(2).Value.trim & " || " & rs.Fields(1).Value.trim & ";" & rs.Fields(0).Value.trim
                    Else
                        cboIndv.Text = RangeDivert
                    End If
                End If
                Exit Sub
            Else
                If chkSchedule.Checked = True Then
                    SQL = "SELECT tbPagingGroup.sPagerNo, tbPagingGroup.sCallingNo, tbPagingGroup.sPagingName, tbJobExpireLocation.sFloor "
                    SQL = SQL & "FROM   (tbJobExpireLocation  LEFT Outer JOIN tbCallPath ON tbJobExpireLocation.sPath=tbCallPath.sPath)  LEFT Outer JOIN tbPagingGroup ON tbCallPath.sPagerNo=tbPagingGroup.sPagerNo "
                    ' Only the scheduled fallback also filters sSite by the chosen property; the
                    ' immediate fallback matches any site.
                    SQL = SQL & "where tbCallPath.nLevel = 0 AND tbJobExpireLocation.sJobType = '00" & SqlText(sJobCode.Substring(0, 1)) & "'" & " AND tbJobExpireLocation.sFloor = '" & SqlText(cboFloor.Text.Trim) & "'"
                    SQL = SQL & " AND ('" & DTTime.Value.ToString("HHmmss") & "' BETWEEN tbCallPath.dtStartTime AND tbCallPath.dtEndTime) AND tbJobExpireLocation.sSite = '" & SqlText(Trim(cboChooseProperty.Text)) & "' order by tbCallPath.dtStartTime"
                Else
                    SQL = "SELECT tbPagingGroup.sPagerNo, tbPagingGroup.sCallingNo, tbPagingGroup.sPagingName "
                    SQL = SQL & "FROM   (tbJobExpireLocation tbJobExpireLocation INNER JOIN tbCallPath ON tbJobExpireLocation.sPath=tbCallPath.sPath) INNER JOIN tbPagingGroup ON tbCallPath.sPagerNo=tbPagingGroup.sPagerNo "
                    SQL = SQL & "where tbCallPath.nLevel = 0 AND tbJobExpireLocation.sJobType = '00" & SqlText(sJobCode.Substring(0, 1)) & "'" & " AND tbJobExpireLocation.sFloor = '" & SqlText(cboFloor.Text.Trim) & "'"
                    SQL = SQL & " AND ('" & Now.ToString("HHmmss") & "' BETWEEN tbCallPath.dtStartTime AND tbCallPath.dtEndTime) order by tbCallPath.dtStartTime"
                End If
                If Common.ExecRS(SQL, rs) Then
                    If Not rs.EOF Then
                        ' Check if the PagerNo is Divert
                        RangeDivert = CheckDivert(rs.Fields(0).Value)
                        If RangeDivert = "" Then
                            cboIndv.Text = rs.Fields(2).Value.trim & " || " & rs.Fields(1).Value.trim & ";" & rs.Fields(0).Value.trim

                        Else
                            cboIndv.Text = RangeDivert
                        End If
                    End If
                    Exit Sub
                Else
                    DisplayMessage("GetRunnerAssignedByLocation Not Found:" & SQL, "")
                    MessageBox.Show("No Runner is assigned for this job:" & sJobCode, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the diversion target for a pager as "Name || CallingNo;PagerNo" and sets lblDivert
    ''' to name the original pager; returns "" when there is none. The name comes from a left join
    ''' to tbPagingGroup. If the target pager has no entry there, the name is null, the late-bound
    ''' Trim raises, and the Catch returns "", so the undiverted runner is used.
    ''' </summary>
    Private Function CheckDivert(PagerNo As String) As String
        Dim rs As New ADODB.Recordset
        Dim SQL As String
        Try
            SQL = "SELECT tbPagingGroupDivert.sDivertPagerNo, tbPagingGroupDivert.sDivertCallingNo, tbPagingGroup.sPagingName FROM tbPagingGroupDivert tbPagingGroupDivert LEFT OUTER JOIN "
            SQL = SQL & "tbPagingGroup tbPagingGroup ON tbPagingGroupDivert.sDivertPagerNo=tbPagingGroup.sPagerNo  WHERE tbPagingGroupDivert.sPagerNo = '" & PagerNo & "'"
            If ExecRS(SQL, rs) Then
                If Not rs.EOF Then
                    lblDivert.Text = "Diverted from: " + PagerNo
                    Return rs.Fields("sPagingName").Value.trim & " || " & rs.Fields("sDivertCallingNo").Value.trim & ";" & rs.Fields("sDivertPagerNo").Value.trim
                End If
            End If
            Return ""
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Shows the schedule date and time boxes only while scheduling is ticked. Those values set the
    ''' schedule time and the runner lookup time.
    ''' </summary>
    Private Sub chkSchedule_CheckedChanged_1(sender As Object, e As EventArgs) Handles chkSchedule.CheckedChanged
        If chkSchedule.Checked = True Then
            GroupBox2.Visible = True
        Else
            GroupBox2.Visible = False
        End If
    End Sub

    Private Sub lstJob_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstJob.SelectedIndexChanged

    End Sub


    Private Sub txtExtNo_TextChanged(sender As Object, e As EventArgs) Handles txtExtNo.TextChanged

    End Sub

    Private Sub txtCustID_TextChanged(sender As Object, e As EventArgs) Handles txtCustID.TextChanged

    End Sub

    Private Sub txtLocationSelected_TextChanged(sender As Object, e As EventArgs) Handles txtLocationSelected.TextChanged

    End Sub

    ''' <summary>
    ''' Tab in the room box runs the same lookup as Enter. PreviewKeyDown still receives Tab, which
    ''' a TextBox's KeyDown does not get by default.
    ''' </summary>
    Private Sub txtRoomNo_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles txtRoomNo.PreviewKeyDown
        If e.KeyCode = Keys.Tab Then
            Dim rs As New ADODB.Recordset
            Dim SQL As String
            If cboProperty.Text = "*" Then
                SQL = "select * from Room LEFT OUTER JOIN tbVIP on Room.VIP = tbVIP.VIP where Room.RoomNo ='" & SqlText(Trim(txtRoomNo.Text)) & "'"
            Else
                SQL = "select * from Room LEFT OUTER JOIN tbVIP on Room.VIP = tbVIP.VIP where Room.RoomNo ='" & SqlText(Trim(txtRoomNo.Text)) & "' AND BlockNo ='" & cboProperty.SelectedIndex & "'"
            End If

            If ExecRS(SQL, rs) Then
                If Not rs.EOF Then
                    ReloadRoomInfo(rs)
                    txtRoomNo.BackColor = Color.White
                    txtSearch.Focus()
                Else
                    MessageBox.Show("Room Not Found !")
                    txtRoomNo.Focus()
                End If
            Else
                MessageBox.Show("Room Not Found !")
                ClearRoomInfo()
                txtRoomNo.Focus()
            End If
            rs = Nothing
        End If
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged

    End Sub

    Private Sub txtRoomNo_TextChanged(sender As Object, e As EventArgs) Handles txtRoomNo.TextChanged

    End Sub

    Private Sub cboIndv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboIndv.SelectedIndexChanged

    End Sub

    Private Sub TabControl1_MouseClick(sender As Object, e As MouseEventArgs) Handles TabControl1.MouseClick

    End Sub

    ''' <summary>
    ''' Switching to the common-area tab rebuilds cboFloor for cboChooseProperty and then the
    ''' location list; switching back to tab 0 changes nothing. Departments are not reloaded here,
    ''' so the department lists keep the filter of the property last applied.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Dim rs As New ADODB.Recordset
        Dim SQL As String = ""

        Try

            If TabControl1.SelectedIndex = 1 Then
                cboFloor.Items.Clear()
                cboFloor.Items.Add("*")
                SQL = "select distinct Floor from tbLocation where sProperty ='" & SqlText(Trim(cboChooseProperty.Text)) & "' order by Floor "
                If ExecRS(SQL, rs) Then
                    If Not rs.EOF Then
                        While Not rs.EOF
                            If Not String.IsNullOrEmpty(rs.Fields(0).Value.ToString) Then
                                cboFloor.Items.Add(rs.Fields(0).Value)
                            End If
                            rs.MoveNext()
                        End While
                    End If
                End If
                rs = Nothing
                cboFloor.SelectedIndex = 0
                ReloadFloor()
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    Private Sub GroupBox3_Enter(sender As Object, e As EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub cboProperty_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboProperty.SelectedIndexChanged

    End Sub

    Private Sub txtQuantity_TextChanged(sender As Object, e As EventArgs) Handles txtQuantity.TextChanged

    End Sub

    ''' <summary>
    ''' Restarts frmMain.Timer1 however the form closes, including without sending. Button1 also
    ''' enables it before closing.
    ''' </summary>
    Private Sub frmNewJob_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        frmMain.Timer1.Enabled = True
    End Sub

    ' Doubles single quotes so a value can sit inside a SQL string literal
    Private Function SqlText(ByVal value As String) As String
        ' For example, it's becomes it''s. Nothing becomes an empty string, so callers can
        ' concatenate the result directly.
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ' Formats a quantity as a numeric SQL literal, or NULL when it is not a number
    Private Function SqlNumber(ByVal value As String) As String
        Dim n As Double
        ' Parses in the current culture and formats in the invariant one. " 2 " gives 2, and 1.5
        ' in a culture that uses "." gives 1.5; blank or non-numeric text gives NULL.
        If value IsNot Nothing AndAlso Double.TryParse(value.Trim, n) Then
            Return n.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return "NULL"
    End Function

    ''' <summary>
    ''' Wrapper bound as the combo items. DeptName is the DisplayMember and ToString returns it too,
    ''' so a combo's Text is the whole string that the "||" splitting works on.
    ''' </summary>
    Public Class Dept
        Public Property DeptName As String
        Public Sub New(deptName As String)
            Me.DeptName = deptName
        End Sub
        Public Overrides Function ToString() As String
            Return DeptName
        End Function
    End Class
End Class
