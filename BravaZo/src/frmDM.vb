Imports ADODB
Imports System.IO
Imports System.Net

Public Class frmDM
    ''' <summary>
    ''' Holds the ID of the log entry last loaded from lstDM by double-click, taken from the same
    ''' sub-item that fills LogID.
    ''' </summary>
    Dim sSelectedJobCode As String
    ''' <summary>
    ''' Either "Room" or "InterDept", and only RadioButton1_CheckedChanged sets it. Button1_Click
    ''' compares it with "Room" alone, so any other value, including Nothing before either radio
    ''' button has changed, saves through the inter-department branch.
    ''' </summary>
    Dim sJobType As String
    ''' <summary>
    ''' Runs both when RadioButton1 becomes checked and when it becomes unchecked because
    ''' RadioButton2 was chosen. The Else branch is therefore the inter-department mode. Each mode
    ''' moves its own group box to (21,50), shows it, and parks the other one hidden at (200,100).
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        Try
            If RadioButton1.Checked Then
                GroupBox1.Location = New Point(21, 50)
                GroupBox2.Location = New Point(200, 100)
                GroupBox1.Visible = True
                GroupBox2.Visible = False

                sJobType = "Room"
            Else
                GroupBox2.Location = New Point(21, 50)
                GroupBox1.Location = New Point(200, 100)
                GroupBox1.Visible = False
                GroupBox2.Visible = True
                ' The department list is read again on every switch into inter-department mode, so
                ' departments added to tbPagingGroup while the form is open still appear.
                LoadDeptCombo()
                sJobType = "InterDept"
            End If

        Catch ex As Exception
            ' Builds a message of the form "frmDM-RadioButton1_CheckedChanged :<error text>" from
            ' reflection, so each handler's errors name the method they came from. Every catch
            ' block below uses the same pattern.
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Fills cboChooseDept with each distinct sDepartment from tbPagingGroup in sorted order.
    ''' Choosing an item there raises cboChooseDept_SelectedIndexChanged, which loads the
    ''' requesters.
    ''' </summary>
    Private Sub LoadDeptCombo()
        Dim sSQL As String
        Dim oRs As Recordset
        oRs = New Recordset
        Try

            ' Clearing first stops repeated mode switches from appending the same departments
            ' again.
            cboChooseDept.Items.Clear()

            sSQL = "select distinct sDepartment from tbPagingGroup order by sDepartment"
            If Common.ExecRS(sSQL, oRs) Then
                ' An empty table leaves cboChooseDept with no items, so no requester list can be
                ' loaded in inter-department mode.
                If (oRs.EOF) Then
                    Exit Sub
                End If
                While Not oRs.EOF
                    cboChooseDept.Items.Add(oRs.Fields(0).Value)
                    oRs.MoveNext()
                End While
                oRs.Close()
            End If
            oRs = Nothing
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the designer captions with Simplified or Traditional Chinese text according to
    ''' Common.iLanguage. Any other language keeps the designer captions. The lstDM column indexes
    ''' used here run from 1 to 23, match the sub-item positions that lstDM_MouseDoubleClick reads,
    ''' and leave column 0 untouched.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If Common.iLanguage = language.Chinese Then
                Me.Text = "值班经理日志"
                TabPage1.Text = "创建/编辑"
                TabPage2.Text = "调查"
                RadioButton1.Text = "客人"
                RadioButton2.Text = "跨部门"
                GroupBox1.Text = "客人"
                GroupBox2.Text = "跨部门"
                Label3.Text = "物业"
                Label4.Text = "房间号码"
                Label5.Text = "客人名字"
                Label6.Text = "已入住"
                Label7.Text = "语言"
                Label8.Text = "抵达日期"
                Label9.Text = "离开日期"
                Label10.Text = "位置"
                Label11.Text = "物业"
                Label12.Text = "部门"
                Label13.Text = "要求者"
                Label14.Text = "位置"
                Label15.Text = "状态"
                Label16.Text = "案件分组"
                Label17.Text = "案件部门"
                Label18.Text = "事件日期"
                Label19.Text = "附件"
                Button1.Text = "储存"
                Button2.Text = "取消/新建"
                Button3.Text = "打印"
                Button4.Text = "浏览"
                Button9.Text = "上传"
                Button6.Text = "查找"
                Button5.Text = "删除"
                lstviewFile.Columns(0).Text = "文件"

                GroupBox3.Text = "筛选"
                GroupBox4.Text = "列表"
                GroupBox5.Text = "事件日期范围"
                Label20.Text = "物业"
                Label21.Text = "案件分组"
                Label22.Text = "案件部门"
                Label23.Text = "创建者"
                Label24.Text = "房间/位置"
                Label25.Text = "状态"
                Label26.Text = "事件明细"
                Label27.Text = "客人名字"
                Label28.Text = "开始"
                Label29.Text = "结束"
                Button7.Text = "打印结果"
                Button8.Text = "搜索"

                lstDM.Columns(1).Text = "日志ID"
                lstDM.Columns(2).Text = "物业"
                lstDM.Columns(3).Text = "创建日期"
                lstDM.Columns(4).Text = "创建者"
                lstDM.Columns(5).Text = "房间"
                lstDM.Columns(6).Text = "客人名字"
                lstDM.Columns(7).Text = "已入住"
                lstDM.Columns(8).Text = "语言"
                lstDM.Columns(9).Text = "位置"
                lstDM.Columns(10).Text = "抵达"
                lstDM.Columns(11).Text = "离开"
                lstDM.Columns(12).Text = "状态"
                lstDM.Columns(13).Text = "案件分组"

                lstDM.Columns(14).Text = "案件部门"
                lstDM.Columns(15).Text = "事件日期"

                lstDM.Columns(16).Text = "附件"
                lstDM.Columns(17).Text = "事件明细"
                lstDM.Columns(18).Text = "事件调查结果"
                lstDM.Columns(19).Text = "结案日期"
                lstDM.Columns(20).Text = "结案者"
                lstDM.Columns(21).Text = "取消日期"
                lstDM.Columns(22).Text = "取消者"
                lstDM.Columns(23).Text = "房间"

            ElseIf Common.iLanguage = language.ChineseTraditional Then
                Me.Text = "值班經理日誌"
                TabPage1.Text = "建立/編輯"
                TabPage2.Text = "調查"
                RadioButton1.Text = "住客"
                RadioButton2.Text = "跨部門"
                GroupBox1.Text = "住客"
                GroupBox2.Text = "跨部門"
                Label3.Text = "物業"
                Label4.Text = "房間號碼"
                Label5.Text = "住客名字"
                Label6.Text = "已入住"
                Label7.Text = "語言"
                Label8.Text = "抵達日期"
                Label9.Text = "離開日期"
                Label10.Text = "位置"
                Label11.Text = "物業"
                Label12.Text = "部門"
                Label13.Text = "要求者"
                Label14.Text = "位置"
                Label15.Text = "狀態"
                Label16.Text = "案件分組"
                Label17.Text = "案件部門"
                Label18.Text = "事件日期"
                Label19.Text = "附件"
                Button1.Text = "儲存"
                Button2.Text = "取消/新增"
                Button3.Text = "列印"
                Button4.Text = "瀏覽"
                Button9.Text = "上載"
                Button6.Text = "尋找"
                Button5.Text = "刪除"
                lstviewFile.Columns(0).Text = "檔案"

                GroupBox3.Text = "篩選"
                GroupBox4.Text = "清單"
                GroupBox5.Text = "事件日期範圍"
                Label20.Text = "物業"
                Label21.Text = "案件分組"
                Label22.Text = "案件部門"
                Label23.Text = "建立者"
                Label24.Text = "房間/位置"
                Label25.Text = "狀態"
                Label26.Text = "事件詳細資料"
                Label27.Text = "住客名字"
                Label28.Text = "開始"
                Label29.Text = "結束"
                Button7.Text = "列印結果"
                Button8.Text = "搜索"

                lstDM.Columns(1).Text = "日誌ID"
                lstDM.Columns(2).Text = "物業"
                lstDM.Columns(3).Text = "建立日期"
                lstDM.Columns(4).Text = "建立者"
                lstDM.Columns(5).Text = "房間"
                lstDM.Columns(6).Text = "住客名字"
                lstDM.Columns(7).Text = "已入住"
                lstDM.Columns(8).Text = "語言"
                lstDM.Columns(9).Text = "位置"
                lstDM.Columns(10).Text = "抵達"
                lstDM.Columns(11).Text = "離開"
                lstDM.Columns(12).Text = "狀態"
                lstDM.Columns(13).Text = "案件分組"

                lstDM.Columns(14).Text = "案件部門"
                lstDM.Columns(15).Text = "事件日期"

                lstDM.Columns(16).Text = "附件"
                lstDM.Columns(17).Text = "事件詳細資料"
                lstDM.Columns(18).Text = "事件調查結果"
                lstDM.Columns(19).Text = "結案日期"
                lstDM.Columns(20).Text = "結案者"
                lstDM.Columns(21).Text = "取消日期"
                lstDM.Columns(22).Text = "取消者"
                lstDM.Columns(23).Text = "房間"

            End If
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Order matters here. ReloadCombo must fill the filter combos and select their "All" entries
    ''' before DMFilterAndReload reads them. With an empty cboChooseStatus, for example, Text would
    ''' be "" rather than "All", and the first search would add sStatus='' and show no rows.
    ''' </summary>
    Private Sub frmDM_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ApplyLanguage()
            ' DTIncidentTime shows and edits only the time, as an up/down spinner. The date half
            ' of the incident comes from DTIncidentDate, and Button1_Click joins the two into one
            ' timestamp.
            DTIncidentTime.Format = DateTimePickerFormat.Custom
            DTIncidentTime.CustomFormat = "HH:mm:ss"
            DTIncidentTime.Value = Now
            DTIncidentTime.ShowUpDown = True
            ReloadCombo()
            DMFilterAndReload()


        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' When checked, the date-range box is hidden and DMFilterAndReload adds no IncidentDate
    ''' condition, so the search covers all dates.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            GroupBox5.Visible = False

        Else
            GroupBox5.Visible = True

        End If
    End Sub
    ''' <summary>
    ''' Fills the property, case group, creator, case department and status combos, for both the
    ''' entry tab and the search tab. Only the three property combos are cleared first, so calling
    ''' this a second time would append further copies to the other combos.
    ''' </summary>
    Private Sub ReloadCombo()
        Dim sSQL As String
        Dim oRs As Recordset
        oRs = New Recordset

        Try
            cboProperty.Items.Clear()
            cboProperty1.Items.Clear()
            cboChooseProperty.Items.Clear()

            ' "All" sits at index 0 of the two combos that allow every property. cboProperty1 gets
            ' no "All", so its index 0 is the first block read.
            cboChooseProperty.Items.Add("All")
            cboProperty.Items.Add("All")

            sSQL = "select nBlock,BlockDesc from BlockNo order by nBlock"
            If Common.ExecRS(sSQL, oRs) Then
                While Not oRs.EOF
                    ' Each property item is "nBlock-BlockDesc" (block 3 with description "Tower"
                    ' becomes "3-Tower"). This whole text is what Button1_Click stores in Property
                    ' and what the property filter compares against.
                    cboChooseProperty.Items.Add(oRs.Fields(0).Value & "-" & oRs.Fields(1).Value)
                    cboProperty.Items.Add(oRs.Fields(0).Value & "-" & oRs.Fields(1).Value)
                    cboProperty1.Items.Add(oRs.Fields(0).Value & "-" & oRs.Fields(1).Value)
                    oRs.MoveNext()
                End While
                oRs = Nothing
            End If

            ' Setting SelectedIndex to 0 on an empty combo throws ArgumentOutOfRangeException. If
            ' BlockNo has no rows, cboProperty1 throws, the catch shows the error, and none of the
            ' combos below are filled.
            cboProperty.SelectedIndex = 0
            cboProperty1.SelectedIndex = 0

            cboChooseProperty.SelectedIndex = 0
            ' cboChooseCaseGroup gets "All" first, while cboCaseGroup on the entry tab holds only
            ' real service codes.
            cboChooseCaseGroup.Items.Add("All")
            sSQL = "select distinct ServiceCode from tbDMCode order by ServiceCode"
            If Common.ExecRS(sSQL, oRs) Then
                While Not oRs.EOF
                    cboCaseGroup.Items.Add(oRs.Fields(0).Value)
                    cboChooseCaseGroup.Items.Add(oRs.Fields(0).Value)
                    oRs.MoveNext()
                End While
                oRs = Nothing
            End If
            ' As with the property combos, an empty tbDMCode makes this line throw and stops the
            ' rest of the loading.
            cboCaseGroup.SelectedIndex = 0
            cboChooseCaseGroup.SelectedIndex = 0

            cboChooseCreatedBy.Items.Add("All")
            ' The creator filter lists only users who have already created at least one log entry.
            sSQL = "select distinct CreatedBy from tbDMLog order by CreatedBy"
            If Common.ExecRS(sSQL, oRs) Then
                While Not oRs.EOF
                    cboChooseCreatedBy.Items.Add(oRs.Fields(0).Value)
                    oRs.MoveNext()
                End While
                oRs = Nothing
            End If
            cboChooseCreatedBy.SelectedIndex = 0

            cboChooseCaseDept.Items.Add("All")
            ' Case-department filter items are "dept - items", with spaces around the hyphen. The
            ' CaseDept filter compares the column with this exact text.
            sSQL = "select dept,items from tbDMCode order by dept,items"
            If Common.ExecRS(sSQL, oRs) Then
                While Not oRs.EOF
                    cboChooseCaseDept.Items.Add(oRs.Fields(0).Value & " - " & oRs.Fields(1).Value)
                    oRs.MoveNext()
                End While
                oRs = Nothing
            End If
            cboChooseCaseDept.SelectedIndex = 0

            ' Status values are fixed here, not read from the database. Button1_Click matches the
            ' literal strings "Completed" and "Cancelled" to stamp closing or cancelling details,
            ' so renaming an item here changes that behaviour.
            cboStatus.Items.Add("Opened")
            cboStatus.Items.Add("Pending")
            cboStatus.Items.Add("Cancelled")
            cboStatus.Items.Add("Completed")

            cboStatus.SelectedIndex = 0

            ' Same statuses as the entry combo, with "All" at index 0 meaning no status condition.
            cboChooseStatus.Items.Add("All")
            cboChooseStatus.Items.Add("Opened")
            cboChooseStatus.Items.Add("Pending")
            cboChooseStatus.Items.Add("Cancelled")
            cboChooseStatus.Items.Add("Completed")
            cboChooseStatus.SelectedIndex = 0

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Builds two filters side by side from the search tab: a SQL WHERE fragment passed to
    ''' ReloadDMLog, and a report selection formula kept in Common.sDMPrintResults for
    ''' Button7_Click. The formula uses {tbDMLog.field} references, * wildcards and datetime().
    ''' bFirst records whether a condition has been added yet, so later conditions are joined with "
    ''' AND ". Both strings receive their conditions in the same order.
    ''' </summary>
    Private Sub DMFilterAndReload()
        Try

            Dim sSQL As String
            sSQL = ""
            ' Reset on every search, so that printing never reuses a filter from an earlier
            ' search.
            Common.sDMPrintResults = ""
            Dim bFirst As Boolean = True
            If Not txtChooseRoom.Text = "" Then
                If bFirst = True Then
                    ' Room text is matched against both Room and sLocation, because
                    ' inter-department entries store their location in Room and their department
                    ' in sLocation. Typing "12" finds rooms such as "1203" as well as locations
                    ' containing "12". SqlText escapes the SQL copy, while the formula copy takes
                    ' the raw text.
                    sSQL = " (Room Like N'%" & SqlText(txtChooseRoom.Text) & "%' or sLocation Like N'%" & SqlText(txtChooseRoom.Text) & "%')"
                    bFirst = False
                    Common.sDMPrintResults = "({tbDMLog.Room} Like '*" & txtChooseRoom.Text & "*' OR {tbDMLog.sLocation} Like '*" & txtChooseRoom.Text & "*')"
                Else
                    sSQL = sSQL & " AND (Room Like N'%" & SqlText(txtChooseRoom.Text) & "%' or sLocation Like N'%" & SqlText(txtChooseRoom.Text) & "%')"
                    Common.sDMPrintResults = Common.sDMPrintResults & " AND ({tbDMLog.Room} Like '*" & txtChooseRoom.Text & "*' OR {tbDMLog.sLocation} Like '*" & txtChooseRoom.Text & "*')"
                End If
            End If


            ' The range is exclusive at both ends. An incident stamped exactly 00:00:00.000 on the
            ' start day is not matched, and neither is one at 23:59:59.500 on the end day, because
            ' the comparisons are > and <.
            If Not CheckBox1.Checked Then
                If bFirst = True Then
                    ' The dates go in as 'yyyy-MM-dd hh:mm:ss.fff' string literals and the server
                    ' converts them for comparison with IncidentDate. The formula copy uses
                    ' datetime() literals without milliseconds.
                    sSQL = " (IncidentDate >'" & DTStartDate.Value.ToString("yyyy-MM-dd") & " 00:00:00.000' AND IncidentDate <'" & DTEndDate.Value.ToString("yyyy-MM-dd") & " 23:59:59.000')"
                    bFirst = False
                    Common.sDMPrintResults = "{tbDMLog.IncidentDate} > datetime('" & DTStartDate.Value.ToString("yyyy-MM-dd") & " 00:00:00') AND {tbDMLog.IncidentDate} < datetime('" & DTEndDate.Value.ToString("yyyy-MM-dd") & " 23:59:59')"
                Else
                    sSQL = sSQL & " AND (IncidentDate >'" & DTStartDate.Value.ToString("yyyy-MM-dd") & " 00:00:00.000' AND IncidentDate <'" & DTEndDate.Value.ToString("yyyy-MM-dd") & " 23:59:59.000')"
                    Common.sDMPrintResults = Common.sDMPrintResults & " AND {tbDMLog.IncidentDate} > datetime('" & DTStartDate.Value.ToString("yyyy-MM-dd") & " 00:00:00') AND {tbDMLog.IncidentDate} < datetime('" & DTEndDate.Value.ToString("yyyy-MM-dd") & " 23:59:59')"
                End If
            End If


            ' Status is an exact match on the chosen text, not a LIKE.
            If Not cboChooseStatus.Text = "All" Then
                If bFirst = True Then
                    sSQL = " sStatus='" & SqlText(cboChooseStatus.Text) & "'"
                    bFirst = False
                    Common.sDMPrintResults = "{tbDMLog.sStatus}='" & cboChooseStatus.Text & "'"
                Else
                    sSQL = sSQL & " AND sStatus='" & SqlText(cboChooseStatus.Text) & "'"
                    Common.sDMPrintResults = Common.sDMPrintResults & " AND {tbDMLog.sStatus}='" & cboChooseStatus.Text & "'"
                End If
            End If
            ' The N prefix keeps the literal as Unicode, so Chinese guest names match. The %
            ' wildcards on both sides give a contains search.
            If Not txtChooseGuestName.Text = "" Then
                If bFirst = True Then
                    sSQL = " GuestName Like N'%" & SqlText(txtChooseGuestName.Text) & "%'"
                    bFirst = False
                    Common.sDMPrintResults = "{tbDMLog.GuestName} Like '*" & txtChooseGuestName.Text & "*'"
                Else
                    sSQL = sSQL & " AND GuestName Like N'%" & SqlText(txtChooseGuestName.Text) & "%'"
                    Common.sDMPrintResults = Common.sDMPrintResults & " AND {tbDMLog.GuestName} Like '*" & txtChooseGuestName.Text & "*'"
                End If
            End If
            ' Contains search on the incident detail text, built the same way as the guest-name
            ' filter.
            If Not txtChooseIncidentDetail.Text = "" Then
                If bFirst = True Then
                    sSQL = " IncidentDetail Like N'%" & SqlText(txtChooseIncidentDetail.Text) & "%'"
                    bFirst = False
                    Common.sDMPrintResults = "{tbDMLog.IncidentDetail} Like '*" & txtChooseIncidentDetail.Text & "*'"
                Else
                    sSQL = sSQL & " AND IncidentDetail Like N'%" & SqlText(txtChooseIncidentDetail.Text) & "%'"
                    Common.sDMPrintResults = Common.sDMPrintResults & " AND {tbDMLog.IncidentDetail} Like '*" & txtChooseIncidentDetail.Text & "*'"
                End If
            End If
            ' Exact match on the creator's user ID as listed in cboChooseCreatedBy.
            If Not cboChooseCreatedBy.Text = "All" Then
                If bFirst = True Then
                    sSQL = " CreatedBy='" & SqlText(cboChooseCreatedBy.Text) & "'"
                    bFirst = False
                    Common.sDMPrintResults = "{tbDMLog.CreatedBy} ='" & cboChooseCreatedBy.Text & "'"
                Else
                    sSQL = sSQL & " AND CreatedBy='" & SqlText(cboChooseCreatedBy.Text) & "'"
                    Common.sDMPrintResults = Common.sDMPrintResults & " AND {tbDMLog.CreatedBy} ='" & cboChooseCreatedBy.Text & "'"
                End If
            End If
            ' Exact match on the service code chosen in cboChooseCaseGroup.
            If Not cboChooseCaseGroup.Text = "All" Then
                If bFirst = True Then
                    sSQL = " CaseGroup='" & SqlText(cboChooseCaseGroup.Text) & "'"
                    bFirst = False
                    Common.sDMPrintResults = "{tbDMLog.CaseGroup} ='" & cboChooseCaseGroup.Text & "'"
                Else
                    sSQL = sSQL & " AND CaseGroup='" & SqlText(cboChooseCaseGroup.Text) & "'"
                    Common.sDMPrintResults = Common.sDMPrintResults & " AND {tbDMLog.CaseGroup} ='" & cboChooseCaseGroup.Text & "'"
                End If
            End If
            ' Exact match on the "dept - items" text, which only finds rows whose CaseDept was
            ' saved in that same form.
            If Not cboChooseCaseDept.Text = "All" Then
                If bFirst = True Then
                    sSQL = " CaseDept='" & SqlText(cboChooseCaseDept.Text) & "'"
                    bFirst = False
                    Common.sDMPrintResults = "{tbDMLog.CaseDept} ='" & cboChooseCaseDept.Text & "'"
                Else
                    sSQL = sSQL & " AND CaseDept='" & SqlText(cboChooseCaseDept.Text) & "'"
                    Common.sDMPrintResults = Common.sDMPrintResults & " AND {tbDMLog.CaseDept} ='" & cboChooseCaseDept.Text & "'"
                End If
            End If
            ' Compares Property with the full "nBlock-BlockDesc" text. Rows saved from cboProperty
            ' or cboProperty1 store that same format.
            If Not cboChooseProperty.Text = "All" Then
                If bFirst = True Then
                    bFirst = False
                    ' This first-condition fragment has no leading space. That is harmless,
                    ' because ReloadDMLog appends the fragment after "where ".
                    sSQL = "property='" & SqlText(cboChooseProperty.Text) & "'"
                    Common.sDMPrintResults = "{tbDMLog.Property}='" & cboChooseProperty.Text & "'"
                Else
                    sSQL = sSQL & " AND property='" & SqlText(cboChooseProperty.Text) & "'"
                    Common.sDMPrintResults = Common.sDMPrintResults & " AND {tbDMLog.Property} ='" & cboChooseProperty.Text & "'"
                End If
            End If

            ' An empty fragment, when every filter is "All" or blank and the date box is ticked,
            ' makes ReloadDMLog load the whole table.
            ReloadDMLog(sSQL)
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' key is a bare WHERE condition without the word "where". An empty key selects every row of
    ''' tbDMLog. Rows are copied into lstDM by Common.PortToListViewNew, and their column order is
    ''' what the sub-item indexes in lstDM_MouseDoubleClick rely on.
    ''' </summary>
    Private Sub ReloadDMLog(Optional ByVal key As String = "")
        Dim sSQL As String
        Dim oRs As Recordset
        oRs = New Recordset
        Try
            lstDM.Items.Clear()

            If key = "" Then
                sSQL = "select * from tbDMLog"

            Else
                sSQL = "select * from tbDMLog where " & key
            End If
            If Common.ExecRS(sSQL, oRs) Then
                If Not oRs.EOF Then
                    Common.PortToListViewNew(lstDM, oRs, True, 0)
                    oRs.Close()
                Else
                    ' A query with no rows leaves lstDM empty. If Common.ExecRS fails, the list
                    ' stays cleared from the top of the method.
                    lstDM.Items.Clear()
                End If
                oRs = Nothing
            End If
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Search button: re-runs the filter from the current control values, which also refreshes the
    ''' formula that Button7_Click prints.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        DMFilterAndReload()
    End Sub
    ''' <summary>
    ''' Lists the attachment files kept in the FTP folder DMLog/&lt;LogID&gt; into lstviewFile. Each
    ''' line of the directory listing becomes one item holding a bare file name. Button1_Click
    ''' relies on those names being unrooted to tell them apart from local files added by Button4.
    ''' </summary>
    Private Sub GetAllFilesInFTP(LogID As String)
        Try
            Dim directories As New List(Of String)
            Dim request As FtpWebRequest
            request = DirectCast(WebRequest.Create("ftp://" & Common.sServerIP & "/DMLog/" & LogID), FtpWebRequest)
            ' The list is cleared before the request is sent, so a missing folder or a connection
            ' error leaves it empty and shows the error message.
            lstviewFile.Items.Clear()
            request.Method = WebRequestMethods.Ftp.ListDirectory
            request.Credentials = New NetworkCredential(Common.sFTP_Login, Common.sFTP_Password)
            Dim response As FtpWebResponse = DirectCast(request.GetResponse(), FtpWebResponse)
            Dim stream As Stream = response.GetResponseStream()
            Using reader As New StreamReader(stream)
                ' Peek returns -1 once the listing stream is exhausted, so every returned line is
                ' added, including the last one.
                While (reader.Peek() <> -1)
                    lstviewFile.Items.Add(reader.ReadLine())

                End While
            End Using
            response.Close()
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub
    ''' <summary>
    ''' Loads the double-clicked log entry into the entry tab. The loop walks SelectedItems with its
    ''' own counter, so when several rows are selected each one overwrites the fields and the last
    ''' one wins. Sub-item 1 is the ID, 16 the attachment count and 23 the room flag.
    ''' </summary>
    Private Sub lstDM_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lstDM.MouseDoubleClick
        Try
            Dim index As Short = 0
            For Each item As ListViewItem In lstDM.SelectedItems
                LogID.Text = lstDM.SelectedItems(index).SubItems(1).Text
                sSelectedJobCode = lstDM.SelectedItems(index).SubItems(1).Text

                ' Sub-item 16 holds the attachment count saved by Button1_Click. An empty or "0"
                ' count skips the FTP listing and just clears the file list.
                If Not (lstDM.SelectedItems(index).SubItems(16).Text = "" Or lstDM.SelectedItems(index).SubItems(16).Text = "0") Then
                    GetAllFilesInFTP(LogID.Text)
                Else
                    lstviewFile.Items.Clear()
                End If

                ' CBool accepts "True"/"False" and numeric text such as "1" or "0". Any other text
                ' throws InvalidCastException, which the catch reports, leaving the form partly
                ' filled.
                If CBool(lstDM.SelectedItems(index).SubItems(23).Text) Then
                    GroupBox1.Location = New Point(21, 50)
                    GroupBox2.Location = New Point(200, 100)
                    GroupBox1.Visible = True
                    GroupBox2.Visible = False
                    ' Changing the radio buttons raises RadioButton1_CheckedChanged, which sets
                    ' sJobType so that Button1_Click saves the entry in the same mode it was
                    ' loaded in.
                    RadioButton1.Checked = True
                    RadioButton2.Checked = False
                    cboProperty.Text = lstDM.SelectedItems(index).SubItems(2).Text
                    txtRoomNo.Text = lstDM.SelectedItems(index).SubItems(5).Text
                    txtGuestName.Text = lstDM.SelectedItems(index).SubItems(6).Text
                    txtCheckedIn.Text = lstDM.SelectedItems(index).SubItems(7).Text
                    txtLanguage.Text = lstDM.SelectedItems(index).SubItems(8).Text
                    txtLocation.Text = lstDM.SelectedItems(index).SubItems(9).Text
                    ' The sub-item text is converted implicitly to a date. Text that cannot be
                    ' parsed throws and the remaining fields are not loaded.
                    DTCIDate.Value = lstDM.SelectedItems(index).SubItems(10).Text
                    DTCODate.Value = lstDM.SelectedItems(index).SubItems(11).Text
                Else
                    GroupBox2.Location = New Point(21, 50)
                    GroupBox1.Location = New Point(200, 100)
                    GroupBox1.Visible = False
                    GroupBox2.Visible = True
                    RadioButton1.Checked = False
                    ' This must run before cboChooseDept.Text is set below. The resulting
                    ' CheckedChanged event calls LoadDeptCombo, which clears cboChooseDept, and
                    ' would wipe a value assigned earlier.
                    RadioButton2.Checked = True
                    ' In inter-department rows, Room holds the location, GuestName holds the
                    ' requester and sLocation holds the department, mirroring how Button1_Click
                    ' writes them.
                    txtLocation1.Text = lstDM.SelectedItems(index).SubItems(5).Text
                    cboRequest.Text = lstDM.SelectedItems(index).SubItems(6).Text
                    cboChooseDept.Text = lstDM.SelectedItems(index).SubItems(9).Text
                    cboProperty1.Text = lstDM.SelectedItems(index).SubItems(2).Text
                End If
                cboStatus.Text = lstDM.SelectedItems(index).SubItems(12).Text
                cboCaseGroup.Text = lstDM.SelectedItems(index).SubItems(13).Text
                txtCaseDepartment.Text = lstDM.SelectedItems(index).SubItems(14).Text
                ' The same stored timestamp feeds both pickers: DTIncidentDate shows its date and
                ' DTIncidentTime, set to HH:mm:ss, shows its time.
                DTIncidentDate.Value = lstDM.SelectedItems(index).SubItems(15).Text
                DTIncidentTime.Value = lstDM.SelectedItems(index).SubItems(15).Text
                ' The attachment count is copied as text. Button1_Click recalculates it from
                ' lstviewFile when saving, rather than reading this box.
                txtAttachment.Text = lstDM.SelectedItems(index).SubItems(16).Text
                txtIncident.Text = lstDM.SelectedItems(index).SubItems(17).Text
                txtFinding.Text = lstDM.SelectedItems(index).SubItems(18).Text
                index = index + 1
            Next
            ' Switches to the first tab so the loaded entry is visible for editing.
            TabControl1.SelectedIndex = 0
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Prints one log entry. The report file name and two parameters are placed in shared fields on
    ''' Common before frmReport is created and shown. The first parameter is a selection formula on
    ''' {tbDMLog.ID}; the second is caption text.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Common.sReportName = "DMLogByID.rpt"

            Common.GetParameters = New List(Of String)
            Common.GetParameters.Add("{tbDMLog.ID} = " & LogID.Text)
            Common.GetParameters.Add("Log ID :  " & LogID.Text)

            ' Any report window already open is closed first, so only one frmReport exists at a
            ' time.
            Dim fc As frmReport = Application.OpenForms.OfType(Of frmReport).FirstOrDefault()
            If Not fc Is Nothing Then
                fc.Close()
            End If
            Dim fReport As New frmReport
            fReport.Show()
            Me.Cursor = Cursors.Default
            Common.DisplayMessage("DM printed for ID: " & LogID.Text, "")

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the entry fields and LogID. An empty LogID is what makes the next Button1_Click
    ''' insert a new row instead of updating one. Status, case group, property and the
    ''' inter-department fields (txtLocation1, cboRequest, cboChooseDept) keep their values.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try

            txtRoomNo.Text = ""
            txtGuestName.Text = ""
            txtCheckedIn.Text = ""
            txtLanguage.Text = ""
            txtLocation.Text = ""
            DTCIDate.Value = Now
            DTCODate.Value = Now
            txtCaseDepartment.Text = ""

            txtAttachment.Text = ""
            txtCaseDepartment.Text = ""
            txtFinding.Text = ""
            DTIncidentDate.Value = Now
            DTIncidentTime.Value = Now
            txtIncident.Text = ""
            txtFinding.Text = ""
            lstviewFile.Items.Clear()
            LogID.Text = ""

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Adds the full path of a chosen local file to lstviewFile and sets txtAttachment to the item
    ''' count. That count includes any server files already listed for the entry.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try

            OpenFileDialog1.Title = "Please Select a Picture File"
            OpenFileDialog1.InitialDirectory = "C:\temp"

            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Full paths are rooted. That is how Button1_Click picks out these new files for
                ' upload on an update, skipping server names that are already stored.
                lstviewFile.Items.Add(OpenFileDialog1.FileName.ToString)
                txtAttachment.Text = lstviewFile.Items.Count
            End If


        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes each checked file from DMLog/&lt;LogID&gt; on the FTP server, then drops it from the
    ''' list. A failing delete, for example for a checked item that is only a local path, throws.
    ''' The catch stops the loop, items already handled stay removed, and txtAttachment is not
    ''' updated.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Try
            Dim i = 0
            Dim j = 0

            For Each strItem In lstviewFile.CheckedItems
                ' Only requestD, with the DeleteFile method, is sent. This request object is
                ' created with credentials but never issued.
                Dim request As FtpWebRequest = CType(FtpWebRequest.Create("ftp://" & Common.sServerIP & "/DMLog/" & LogID.Text & "\" & CType(strItem, ListViewItem).SubItems(0).Text), FtpWebRequest)
                request.Credentials = New NetworkCredential(Common.sFTP_Login, Common.sFTP_Password)

                Dim requestD As FtpWebRequest = CType(FtpWebRequest.Create("ftp://" & Common.sServerIP & "/DMLog/" & LogID.Text & "\" & CType(strItem, ListViewItem).SubItems(0).Text), FtpWebRequest)
                requestD.Credentials = New NetworkCredential(Common.sFTP_Login, Common.sFTP_Password)
                requestD.Method = WebRequestMethods.Ftp.DeleteFile
                Dim responseD As FtpWebResponse = CType(requestD.GetResponse(), FtpWebResponse)
                i = i + 1
                j = j + 1

                lstviewFile.Items.Remove(strItem)
            Next
            ' After all deletions, the count shown becomes the number of files still listed.
            txtAttachment.Text = lstviewFile.Items.Count
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Common.FtpFolderCreate("ftp://" & Common.sServerIP & "/DMLog/" & "12", Common.sFTP_Login, Common.sFTP_Password)
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the template dialog closes, so the focus moves to txtCaseDepartment
    ''' only afterwards.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim fDMTemplate As New frmCodeTemplate()
        frmDMTemplate.ShowDialog()
        txtCaseDepartment.Focus()
    End Sub

    ''' <summary>
    ''' Prints the search results using the formula saved by the last DMFilterAndReload, not the
    ''' current control values. Changing a filter without pressing Search prints the earlier filter.
    ''' The date-range caption is added even when CheckBox1 excludes dates from the filter.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Common.sReportName = "DMLogByResults.rpt"

            Common.GetParameters = New List(Of String)
            Common.GetParameters.Add(Common.sDMPrintResults)
            Common.GetParameters.Add("Date Range :  " & DTStartDate.Value & " To " & DTEndDate.Value)

            Dim fc As frmReport = Application.OpenForms.OfType(Of frmReport).FirstOrDefault()
            If Not fc Is Nothing Then
                fc.Close()
            End If
            Dim fReport As New frmReport
            fReport.Show()
            Me.Cursor = Cursors.Default
            Common.DisplayMessage("DM results printed between " & DTStartDate.Value & " To " & DTEndDate.Value, "")

        Catch ex As Exception
            ' Restoring the cursor here keeps the wait cursor from staying on after a failure.
            ' Button3_Click has no such reset.
            Me.Cursor = Cursors.Default
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Looks up a room when Enter is pressed in txtRoomNo and fills the guest name, check-in date,
    ''' language, property and, where present, check-out date. The query text is built on every key
    ''' press but runs only for Enter. The LEFT OUTER JOIN keeps rooms with no matching tbVIP row.
    ''' </summary>
    Private Sub txtRoomNo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRoomNo.KeyDown
        Dim sSQL As String
        Dim oRs As Recordset
        oRs = New Recordset
        Try
            sSQL = "select * from Room LEFT OUTER JOIN tbVIP on Room.VIP = tbVIP.VIP where Room.RoomNo ='" & SqlText(Trim(txtRoomNo.Text)) & "'"
            If e.KeyCode = Keys.Enter Then
                If Common.ExecRS(sSQL, oRs) Then
                    If Not oRs.EOF Then
                        txtGuestName.Text = oRs.Fields("GuestName").Value
                        ' A blank CheckInDate leaves DTCIDate unchanged instead of failing the
                        ' date conversion.
                        If Trim(oRs.Fields("CheckInDate").Value) <> "" Then
                            DTCIDate.Value = Trim(oRs.Fields("CheckInDate").Value)
                        End If
                        txtLanguage.Text = oRs.Fields("Language").Value

                        Dim sProperty As String
                        sProperty = ""
                        ' BlockNo is kept only when the field is neither Nothing nor empty.
                        If Not String.IsNullOrEmpty(oRs.Fields("BlockNo").Value) Then
                            sProperty = oRs.Fields("BlockNo").Value
                        End If
                        If Not sProperty = "" Then
                            ' The BlockNo text is converted to an integer and used as a position
                            ' in cboProperty, where position 0 is the "All" item added by
                            ' ReloadCombo. The chosen item is whichever entry sits at that
                            ' position in nBlock order.
                            cboProperty.SelectedIndex = sProperty
                        End If
                        ' Common.FieldExists guards the read, so a result without a CheckOutDate
                        ' column leaves DTCODate as it was.
                        If Common.FieldExists(oRs, "CheckOutDate") Then
                            If Not Trim(oRs.Fields("CheckOutDate").Value) = "" Then
                                DTCODate.Value = Trim(oRs.Fields("CheckOutDate").Value)
                            End If
                        End If
                        oRs.Close()
                        If Not sProperty = "" Then
                            ' The property index is assigned again after the recordset is closed,
                            ' using the value saved in sProperty.
                            cboProperty.SelectedIndex = sProperty
                        End If
                    Else
                        ' Common.iLanguageCode 0 gives the English message. Any other value shows
                        ' the Chinese one.
                        If Common.iLanguageCode = 0 Then
                            MsgBox("No room found !!")
                        Else
                            MsgBox("没有这个房号 !!")
                        End If
                    End If
                    oRs = Nothing
                Else
                    ' Only this branch, where Common.ExecRS itself fails, clears txtRoomNo and
                    ' returns focus to it. A query that simply finds no room keeps the typed text.
                    If Common.iLanguageCode = 0 Then
                        MsgBox("No room found !!")
                    Else
                        MsgBox("没有这个房号 !!")
                    End If
                    txtRoomNo.Text = ""
                    txtRoomNo.Focus()

                End If

            End If
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub


    ''' <summary>
    ''' Saves the entry with one of four statements: insert or update, each in room mode (sJobType
    ''' "Room") or inter-department mode. An empty LogID means insert. After the SQL succeeds,
    ''' attachments are uploaded to DMLog/&lt;id&gt; and the form is cleared.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim sSQL As String
            Dim i = 0
            Dim sJobCode As String
            sJobCode = ""
            Dim oRs = New Recordset
            Dim iCount As Short = 0
            ' The attachment count stored in sAttachment is every item in lstviewFile, both names
            ' already on the server and newly added local paths. Double-click later reads this
            ' count to decide whether to list the FTP folder.
            i = lstviewFile.Items.Count
            If sJobType = "Room" Then
                If LogID.Text = "" Then
                    ' Room-mode insert with 18 columns. bRoom is 1 so that lstDM_MouseDoubleClick
                    ' reloads the row into the guest-room box.
                    sSQL = "Insert into tbDMLog (Property,CreatedDate,CreatedBy,Room,GuestName,sCheckIn,sLanguage,sLocation,ArrivalDate,DepartureDate,sStatus,CaseGroup,CaseDept,IncidentDate,sAttachment,IncidentDetail,IncidentFinding,bRoom) VALUES (N'"
                    ' Property stores the full "nBlock-BlockDesc" text, matching what the property
                    ' filter compares. CreatedDate is the client clock and CreatedBy is
                    ' Common.g_UserID.
                    sSQL = sSQL & SqlText(Trim(cboProperty.Text)) & "','" & Now().ToString("yyyy-MM-dd HH:mm:ss") & ".000','" & Common.g_UserID & "','" & SqlText(Trim(txtRoomNo.Text)) & "',N'" & SqlText(Trim(txtGuestName.Text)) & "','" & SqlText(Trim(txtCheckedIn.Text)) & "','" & SqlText(Trim(txtLanguage.Text)) & "',N'" & SqlText(txtLocation.Text) & "','" & DTCIDate.Value.ToString("yyyy-MM-dd") & "','" & DTCODate.Value.ToString("yyyy-MM-dd") & "','"
                    sSQL = sSQL & SqlText(Trim(cboStatus.Text)) & "',N'" & SqlText(Trim(cboCaseGroup.Text)) & "',N'" & SqlText(Trim(txtCaseDepartment.Text)) & "','" & DTIncidentDate.Value.ToString("yyyy-MM-dd") & " " & DTIncidentTime.Value.ToString("HH:mm:ss") & ".000','" & i & "',N'" & SqlText(Trim(txtIncident.Text)) & "',N'" & SqlText(Trim(txtFinding.Text)) & "',1)"
                Else
                    ' The room-mode update rewrites every editable column from the form. The
                    ' attachment count is recalculated from lstviewFile each time.
                    sSQL = "Update tbDMLog set Property = N'" & SqlText(Trim(cboProperty.Text)) & "',sStatus='" & SqlText(cboStatus.Text) & "',sAttachment ='" & i & "',IncidentDetail=N'" & SqlText(txtIncident.Text) & "',IncidentFinding=N'" & SqlText(txtFinding.Text) & "'"

                    'if closed date
                    If cboStatus.Text = "Completed" Then
                        ' The closing stamp is written on every save while the status is
                        ' "Completed". Re-saving a completed entry moves ClosedDate to the new
                        ' time and ClosedBy to the current user. "Cancelled" works the same way.
                        sSQL = sSQL & ",ClosedDate='" & Now().ToString("yyyy-MM-dd HH:mm:ss") & ".000',ClosedBy='" & Common.g_UserID & "'"
                    ElseIf cboStatus.Text = "Cancelled" Then
                        sSQL = sSQL & ",CancelledDate='" & Now().ToString("yyyy-MM-dd HH:mm:ss") & ".000',CancelledBy='" & Common.g_UserID & "'"
                    End If
                    sSQL = sSQL & ",ArrivalDate='" & DTCIDate.Value.ToString("yyyy-MM-dd") & "',DepartureDate='" & DTCODate.Value.ToString("yyyy-MM-dd") & "'"
                    sSQL = sSQL & ",Room='" & SqlText(txtRoomNo.Text) & "',GuestName=N'" & SqlText(txtGuestName.Text) & "',sCheckIn='" & SqlText(txtCheckedIn.Text)
                    sSQL = sSQL & "',sLanguage='" & SqlText(txtLanguage.Text) & "',sLocation=N'" & SqlText(txtLocation.Text) & "',IncidentDate='" & DTIncidentDate.Value.ToString("yyyy-MM-dd") & " " & DTIncidentTime.Value.ToString("HH:mm:ss") & ".000'"
                    sSQL = sSQL & ",CaseGroup=N'" & SqlText(cboCaseGroup.Text) & "',CaseDept=N'" & SqlText(txtCaseDepartment.Text) & "',bRoom=1"
                    ' The ID goes in unquoted, so LogID must hold the numeric ID loaded from
                    ' lstDM.
                    sSQL = sSQL & " where ID =" & LogID.Text
                End If
            Else
                If LogID.Text = "" Then
                    ' The inter-department insert reuses the room-mode columns. Room takes the
                    ' location, GuestName takes the requester ("name-number" from cboRequest) and
                    ' sLocation takes the department. The arrival, departure, check-in and
                    ' language values still come from the room-mode controls.
                    sSQL = "Insert into tbDMLog (Property,CreatedDate,CreatedBy,Room,GuestName,sCheckIn,sLanguage,sLocation,ArrivalDate,DepartureDate,sStatus,CaseGroup,CaseDept,IncidentDate,sAttachment,IncidentDetail,IncidentFinding,bRoom) VALUES (N'"
                    sSQL = sSQL & SqlText(Trim(cboProperty1.Text)) & "','" & Now().ToString("yyyy-MM-dd HH:mm:ss") & "','" & Common.g_UserID & "',N'" & SqlText(txtLocation1.Text) & "',N'" & SqlText(cboRequest.Text) & "','" & SqlText(Trim(txtCheckedIn.Text)) & "','" & SqlText(Trim(txtLanguage.Text)) & "',N'" & SqlText(Trim(cboChooseDept.Text)) & "','" & DTCIDate.Value.ToString("yyyy-MM-dd") & "','" & DTCODate.Value.ToString("yyyy-MM-dd") & "','"
                    sSQL = sSQL & SqlText(Trim(cboStatus.Text)) & "',N'" & SqlText(Trim(cboCaseGroup.Text)) & "',N'" & SqlText(Trim(txtCaseDepartment.Text)) & "','" & DTIncidentDate.Value.ToString("yyyy-MM-dd") & " " & DTIncidentTime.Value.ToString("HH:mm:ss") & ".000','" & i & "',N'" & SqlText(Trim(txtIncident.Text)) & "',N'" & SqlText(Trim(txtFinding.Text)) & "',0)"

                Else
                    ' The inter-department update leaves ArrivalDate, DepartureDate, sCheckIn,
                    ' sLanguage and IncidentDate as they are.
                    sSQL = "Update tbDMLog set Property = N'" & SqlText(Trim(cboProperty1.Text)) & "',sStatus='" & SqlText(cboStatus.Text) & "',sAttachment ='" & i & "',IncidentDetail=N'" & SqlText(Trim(txtIncident.Text)) & "',IncidentFinding=N'" & SqlText(Trim(txtFinding.Text)) & "'"
                    sSQL = sSQL & ",CaseGroup=N'" & SqlText(cboCaseGroup.Text) & "',CaseDept=N'" & SqlText(Trim(txtCaseDepartment.Text)) & "'"
                    sSQL = sSQL & ",Room=N'" & SqlText(txtLocation1.Text) & "',GuestName=N'" & SqlText(cboRequest.Text) & "',sLocation=N'" & SqlText(Trim(cboChooseDept.Text)) & "',bRoom=0"
                    If cboStatus.Text = "Completed" Then
                        sSQL = sSQL & ",ClosedDate='" & Now().ToString("yyyy-MM-dd HH:mm:ss") & ".000',ClosedBy='" & Common.g_UserID & "'"

                    ElseIf cboStatus.Text = "Cancelled" Then
                        sSQL = sSQL & ",CancelledDate='" & Now().ToString("yyyy-MM-dd HH:mm:ss") & ".000',CancelledBy='" & Common.g_UserID & "'"
                    End If
                    sSQL = sSQL & " where ID =" & LogID.Text
                End If
            End If
            ' If the statement fails, the SQL text is shown and the method stops. No files are
            ' uploaded and the form keeps its contents, so the user can retry.
            If Not Common.ExecQuery(sSQL, sJobCode) Then
                Common.DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                Exit Sub
            End If

            ' @@IDENTITY returns the last identity value generated on the connection. That value
            ' names the new FTP folder DMLog/<id>. Every item in the list is then uploaded, since
            ' a new entry has no server files listed.
            If LogID.Text = "" Then
                sSQL = "select @@IDENTITY"
                If Common.ExecRS(sSQL, oRs) Then

                    If Not oRs.EOF Then
                        Common.FtpFolderCreate("ftp://" & Common.sServerIP & "/DMLog/" & (oRs.Fields(0).Value), Common.sFTP_Login, Common.sFTP_Password)

                        For Each lwItem As ListViewItem In lstviewFile.Items
                            Common.uploadFileViaFTP("ftp://" & Common.sServerIP & "/DMLog/" & (oRs.Fields(0).Value), lwItem.SubItems(0).Text, Common.sFTP_Login, Common.sFTP_Password)
                            iCount = iCount + 1
                        Next

                        lstviewFile.Items.Clear()
                        MsgBox("DM Log ID :" & oRs.Fields(0).Value & " Created.")
                        oRs.Close()
                    End If

                    oRs = Nothing
                End If
            Else
                ' Empties the local folder that lstviewFile_DoubleClick downloads into before
                ' uploading.
                Common.DeleteFilesFromFolder("C:\Temp_VELRANEX")

                ' Files already on the server are listed by bare name; only files added from disk
                ' (full paths) are uploaded.
                For Each lwItem As ListViewItem In lstviewFile.Items
                    If Not Path.IsPathRooted(lwItem.SubItems(0).Text) Then Continue For
                    Common.uploadFileViaFTP("ftp://" & Common.sServerIP & "/DMLog/" & LogID.Text, lwItem.SubItems(0).Text, Common.sFTP_Login, Common.sFTP_Password)
                    iCount = iCount + 1
                Next
                ' The list is cleared without being re-read from the server. Double-clicking the
                ' entry in lstDM lists the stored files again.
                lstviewFile.Items.Clear()
                MsgBox("DM Log ID :" & LogID.Text & " Updated.")
                Common.DisplayMessage("DM Added for ID: " & LogID.Text, "")
            End If

            ' Calls the clear handler so LogID becomes empty and the next save inserts. lstDM is
            ' not reloaded here, and pressing Search shows the saved row.
            Button2_Click(sender, e)
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the requesters for the chosen department from tbPagingGroup. When
    ''' cboChooseProperty.Text is "*" the query covers every property. Otherwise sProperty must
    ''' equal the text that Common.After returns for cboProperty1.Text and "-".
    ''' </summary>
    Private Sub cboChooseDept_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboChooseDept.SelectedIndexChanged
        Dim sSQL As String
        Dim oRs As Recordset
        oRs = New Recordset
        Try

            cboRequest.Items.Clear()
            If Trim(cboChooseProperty.Text) = "*" Then
                sSQL = "select sPagerNo,sCallingNo,sPagingName from tbPagingGroup where sDepartment='" & SqlText(Trim(cboChooseDept.Text)) & "' order by sPagingName"

            Else
                sSQL = "select sPagerNo,sCallingNo,sPagingName from tbPagingGroup where sProperty='" & SqlText((Common.After(cboProperty1.Text, "-")).Trim) & "' AND sDepartment='" & SqlText(Trim(cboChooseDept.Text)) & "' order by sPagingName"

            End If
            If Common.ExecRS(sSQL, oRs) Then
                While Not oRs.EOF
                    ' Each requester appears as "sPagingName-sCallingNo", and Button1_Click stores
                    ' that text in GuestName.
                    cboRequest.Items.Add(oRs.Fields(2).Value & "-" & oRs.Fields(1).Value)
                    oRs.MoveNext()
                End While
                oRs = Nothing
            End If
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Opens an attachment. For an unsaved entry, with LogID empty, the item is a local path and
    ''' Explorer opens it directly. For a saved entry, the file is downloaded from
    ''' DMLog/&lt;LogID&gt; into the local temp folder and opened there. With no focused item,
    ''' FocusedItem is Nothing and the catch reports the error.
    ''' </summary>
    Private Sub lstviewFile_DoubleClick(sender As Object, e As EventArgs) Handles lstviewFile.DoubleClick
        Try
            Dim intOne As Integer
            intOne = lstviewFile.FocusedItem.Index
            lstviewFile.Items.Item(intOne).Focused = True

            If LogID.Text = "" Then
                Shell("Explorer """ & lstviewFile.Items.Item(intOne).SubItems(0).Text.Trim & """")
            Else
                If Not System.IO.Directory.Exists("C:\TEMP_VELRANEX\") Then
                    System.IO.Directory.CreateDirectory("C:\TEMP_VELRANEX\")
                End If

                Dim sFileName As String = lstviewFile.Items.Item(intOne).SubItems(0).Text.Trim
                ' The combined path is fully resolved, and the download goes ahead only if its
                ' directory is exactly the temp folder, compared without regard to case. A name
                ' such as "..\a.txt" resolves to C:\a.txt, whose directory C:\ does not match, so
                ' the method returns without downloading.
                Dim sLocalPath As String = Path.GetFullPath(Path.Combine("C:\TEMP_VELRANEX\", sFileName))
                If Not String.Equals(Path.GetDirectoryName(sLocalPath), Path.GetFullPath("C:\TEMP_VELRANEX"), StringComparison.OrdinalIgnoreCase) Then
                    Exit Sub
                End If

                Common.DownloadFileViaFTP("ftp://" & Common.sServerIP & "/DMLog/" & LogID.Text, sFileName, Common.sFTP_Login, Common.sFTP_Password, "C:\TEMP_VELRANEX\")
                ' Explorer opens the downloaded copy, which Button1_Click and form closing later
                ' delete.
                Shell("Explorer ""C:\Temp_VELRANEX\" & sFileName & """")
            End If


        Catch ex As Exception

            Common.DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub lstviewFile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstviewFile.SelectedIndexChanged

    End Sub

    Private Sub lstDM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstDM.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Deletes the downloaded attachment copies when the form closes.
    ''' </summary>
    Private Sub frmDM_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Common.DeleteFilesFromFolder("C:\Temp_VELRANEX")
    End Sub

    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a '...' SQL literal. For example, it's
    ''' becomes it''s. Callers supply the surrounding quotes and any N prefix.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(sValue, "'", "''")
    End Function
End Class
