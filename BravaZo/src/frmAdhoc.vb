Imports System.IO
Imports ADODB
Public Class frmAdhoc
    ''' <summary>
    ''' Holds the column header that currently shows the sort marker ("&gt; " or "&lt; "). The
    ''' lstAdhocMsg and lstUser click handlers share it, so a click in one list strips the marker
    ''' from the last sorted column even when that column belongs to the other list.
    ''' </summary>
    Dim m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' AdhocID text of the row chosen in lstAdhocMsg. LoadPicture places it directly into its
    ''' tbMobilePhoto query as nJobID, which matches because Button2 stores photos under the same
    ''' lJobID it writes to tbGroupPaging.AdhocID.
    ''' </summary>
    Dim m_strJobID As String
    ''' <summary>
    ''' sPic1 to sPic3 hold bare file names (Path.GetFileName) of photos that LoadPicture downloads
    ''' into the application base directory. ClearPictureBox deletes those files and empties these
    ''' names, so only the viewed message's photos stay on disk.
    ''' </summary>
    Dim sPic1 As String = ""
    Dim sPic2 As String = ""
    Dim sPic3 As String = ""
    ''' <summary>
    ''' sPic4 to sPic6 hold the full paths of up to three attachments for the outgoing message.
    ''' OpenFileDialog1_FileOk fills them strictly in order, and Button2 uploads whichever are
    ''' non-empty.
    ''' </summary>
    Dim sPic4 As String = ""
    Dim sPic5 As String = ""
    Dim sPic6 As String = ""
    ''' <summary>
    ''' Picks the mode for ReloadStaff. When True, single users from tbPagingGroup are listed as
    ''' well as groups. When False, only group names are listed. The two option handlers set it, and
    ''' Load sets it to True.
    ''' </summary>
    Dim bShowAllUser As Boolean

    ''' <summary>
    ''' Relabels captions for the two Chinese settings. Any other iLanguage value leaves every
    ''' caption unchanged. Column indices count from 0, so the lstAdhocMsg labels start at column 2
    ''' and the other lists start at column 1. The columns below those indices keep their existing
    ''' text.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try

            If iLanguage = language.Chinese Then
                Me.Text = "特设消息"
                TabPage1.Text = "编写及发送消息"
                TabPage2.Text = "查询消息状态"
                GroupBox1.Text = "筛选器"
                GroupBox2.Text = "选择日期"
                GroupBox3.Text = "搜索"
                GroupBox4.Text = "列出所有特设消息"
                GroupBox5.Text = "消息明细"
                GroupBox6.Text = "图像"
                GroupBox7.Text = "选择用户/群组"
                GroupBox8.Text = "已选择用户/群组"
                GroupBox9.Text = "群组明细"
                GroupBox10.Text = "特设消息"
                GroupBox11.Text = "紧急特设"
                GroupBox12.Text = "图像"
                Label1.Text = "开始日期"
                Label2.Text = "结束日期"
                Label3.Text = "关键字"
                Label4.Text = "发送者"
                Label5.Text = "描述"
                Label6.Text = "紧急代码"
                Label9.Text = "物业"
                Label10.Text = "部门"
                RadioButton1.Text = "描述"
                RadioButton2.Text = "接收者"
                optShowAllUser.Text = "显示所有用户"
                optShowGroups.Text = "显示所有群组"
                Button1.Text = "刷新"
                Button2.Text = "立刻发送"
                Button3.Text = "模板"
                Button4.Text = "载入图像"
                Button5.Text = "清除图像"
                Button6.Text = "寻找代码"
                Button7.Text = "拨出设置"
                Button8.Text = "添加 ==>"
                Button9.Text = "<== 删除"
                Button10.Text = "添加"
                ' Columns 2 to 8 line up with the history query's fields dtAddedDate through
                ' nPicture, so the ID column before them is left untitled here.
                lstAdhocMsg.Columns(2).Text = "日期"
                lstAdhocMsg.Columns(3).Text = "发送者"
                lstAdhocMsg.Columns(4).Text = "描述"
                lstAdhocMsg.Columns(5).Text = "发送给"
                lstAdhocMsg.Columns(6).Text = "接收者"
                lstAdhocMsg.Columns(7).Text = "阅读日期"
                lstAdhocMsg.Columns(8).Text = "相片"

                lstUser.Columns(1).Text = "名称"
                lstUser.Columns(2).Text = "电话号码"
                lstUser.Columns(3).Text = "描述"

                lstGroupUsers.Columns(1).Text = "名称"
                lstGroupUsers.Columns(2).Text = "电话号码"
                lstGroupUsers.Columns(3).Text = "描述"

                lstSelectedUser.Columns(1).Text = "名称"
                lstSelectedUser.Columns(2).Text = "电话号码"
                lstSelectedUser.Columns(3).Text = "描述"
                lblQCnt.Text = "记录总数"


            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "特設訊息"
                TabPage1.Text = "撰寫及傳送訊息"
                TabPage2.Text = "查詢訊息狀態"
                GroupBox1.Text = "篩選器"
                GroupBox2.Text = "選擇日期"
                GroupBox3.Text = "搜尋"
                GroupBox4.Text = "列出所有特設訊息"
                GroupBox5.Text = "訊息詳細資料"
                GroupBox6.Text = "圖像"
                GroupBox7.Text = "選擇使用者/群組"
                GroupBox8.Text = "已選擇使用者/群組"
                GroupBox9.Text = "群組詳細資料"
                GroupBox10.Text = "特設訊息"
                GroupBox11.Text = "緊急特設"
                GroupBox12.Text = "圖像"
                Label1.Text = "開始日期"
                Label2.Text = "結束日期"
                Label3.Text = "關鍵字"
                Label4.Text = "傳送者"
                Label5.Text = "描述"
                Label6.Text = "緊急編號"
                Label9.Text = "物業"
                Label10.Text = "部門"
                RadioButton1.Text = "描述"
                RadioButton2.Text = "接收者"
                optShowAllUser.Text = "顯示所有使用者"
                optShowGroups.Text = "顯示所有群組"
                Button1.Text = "重新整理"
                Button2.Text = "立刻傳送"
                Button3.Text = "範本"
                Button4.Text = "載入圖像"
                Button5.Text = "清除圖像"
                Button6.Text = "尋找編號"
                Button7.Text = "撥出設定"
                Button8.Text = "新增 ==>"
                Button9.Text = "<== 刪除"
                Button10.Text = "新增"

                lstAdhocMsg.Columns(2).Text = "日期"
                lstAdhocMsg.Columns(3).Text = "傳送者"
                lstAdhocMsg.Columns(4).Text = "描述"
                lstAdhocMsg.Columns(5).Text = "傳送給"
                lstAdhocMsg.Columns(6).Text = "接收者"
                lstAdhocMsg.Columns(7).Text = "閱讀日期"
                lstAdhocMsg.Columns(8).Text = "相片"

                lstUser.Columns(1).Text = "名稱"
                lstUser.Columns(2).Text = "電話號碼"
                lstUser.Columns(3).Text = "描述"

                lstGroupUsers.Columns(1).Text = "名稱"
                lstGroupUsers.Columns(2).Text = "電話號碼"
                lstGroupUsers.Columns(3).Text = "描述"

                lstSelectedUser.Columns(1).Text = "名稱"
                lstSelectedUser.Columns(2).Text = "電話號碼"
                lstSelectedUser.Columns(3).Text = "描述"

                lblQCnt.Text = "記錄總數"

            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try

    End Sub

    ''' <summary>
    ''' Startup order matters. Captions are set first, then the property filter is filled, then the
    ''' recipient list is loaded, and finally the sent-message history for the current date range is
    ''' loaded.
    ''' </summary>
    Private Sub frmAdhoc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sSql As String
        Dim rs As Recordset = New ADODB.Recordset

        Try
            ApplyLanguage()
            sSql = "select nBlock,BlockDesc from BlockNo order by nBlock"
            ' "*" is the no-filter entry. The property and department handlers test for it and
            ' then call ReloadStaff without a property argument.
            cboProperty.Items.Add("*")
            If ExecRS(sSql, rs) Then
                If rs.EOF = False Then
                    Do While Not rs.EOF
                        ' The combo holds BlockDesc (field 1), not nBlock. ReloadStaff therefore
                        ' compares the chosen text with tbPagingGroup.sProperty and with
                        ' BlockNo.BlockDesc.
                        cboProperty.Items.Add(rs.Fields(1).Value)
                        rs.MoveNext()
                    Loop
                    rs.Close()
                End If
                rs = Nothing
            End If

            ' Setting SelectedIndex to 0 raises cboProperty_SelectedIndexChanged. That runs
            ' ReloadStaff while bShowAllUser is still False, so the explicit ReloadStaff after
            ' setting the flag is the call that lists single users.
            cboProperty.SelectedIndex = 0
            bShowAllUser = True

            ReloadStaff()

            ' Every new message starts with this sender prefix. ReloadEmergency and ResetInputs
            ' restore the same text.
            txtMessage.Text = "From: " & g_UserID & "-->"
            ReloadAdhocMsg()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub
    ''' <summary>
    ''' Lists the members of one paging group in lstGroupUsers and ticks all of them. Button10 then
    ''' copies the ticked members into lstSelectedUser. The query keeps members whose joined pager
    ''' number does not end in "Grp", so other groups are not nested as members.
    ''' </summary>
    Private Sub ReloadGroupStaff(Optional ByVal DCode As String = "")
        Dim sSql As String
        Dim rs As Recordset = New ADODB.Recordset

        sSql = ""
        Try
            If DCode <> "" Then
                sSql = "select tbPagingGroupDetail.sPagerNo,tbPagingGroup.sCallingNo,tbPagingGroup.sPagingName from tbPagingGroupDetail LEFT OUTER JOIN tbPagingGroup "
                ' SUBSTRING(x, LEN(x) - 2, 3) takes the last three characters. For a pager number
                ' "ABCGrp" (length 6) it reads from position 4 and yields "Grp", so that row is
                ' dropped.
                sSql += "ON tbPagingGroupDetail.sCallingNo=tbPagingGroup.sCallingNo where tbPagingGroupDetail.sGroupName='" & SqlText(DCode) & "' AND (SUBSTRING(tbPagingGroup.sPagerNo, LEN(tbPagingGroup.sPagerNo) - 2, 3) <> 'Grp')"
            End If
            sSql += " order by sPagerNo"
            lstGroupUsers.Items.Clear()
            If ExecRS(sSql, rs) Then
                If rs.EOF = False Then
                    PortToListViewNew(lstGroupUsers, rs)
                    rs.Close()
                Else
                    lstGroupUsers.Items.Clear()
                End If
            End If
            rs = Nothing
            ' All members start ticked, so by default Button10 copies the whole group. Each tick
            ' change raises lstGroupUsers_ItemChecked, which recounts and shows the number ticked.
            For i = 0 To lstGroupUsers.Items.Count - 1
                lstGroupUsers.Items(i).Checked = True
            Next
            lblQCnt.Text = "Total : " & lstGroupUsers.Items.Count

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds lstUser. In all-users mode it first lists tbPagingGroup entries, filtered by
    ''' property DCode and department D2Code, with "Grp" pager numbers excluded. It also refreshes
    ''' cboDepartment for the chosen property. In every mode it then lists group names, narrowed to
    ''' the property's group prefix when more than one property exists. Either filter value "*" or
    ''' "" means no filter on that column.
    ''' </summary>
    Private Sub ReloadStaff(Optional ByVal DCode As String = "", Optional ByVal D2Code As String = "")
        Dim sSql As String
        Dim rs As Recordset = New ADODB.Recordset
        Dim rs1 As Recordset = New ADODB.Recordset
        Dim iCnt As Integer
        Try
            lstUser.Items.Clear()
            If bShowAllUser Then
                sSql = "select sPagerNo,sCallingNo,sPagingName from tbPagingGroup"
                If DCode <> "" Then
                    If DCode <> "*" Then sSql = sSql & " where sProperty = '" & SqlText(DCode) & "'"
                    If D2Code <> "" And D2Code <> "*" Then
                        ' InStr returns the 1-based position of " where ", so any value above 1
                        ' means a where clause already exists and the next condition must join
                        ' with AND. For example, property "A" with department "B" gives "where
                        ' sProperty = 'A' AND sDepartment='B' AND SUBSTRING(...) <> 'Grp'".
                        If InStr(sSql, " where ", CompareMethod.Text) > 1 Then
                            sSql = sSql & " AND sDepartment='" & SqlText(D2Code) & "'"
                        Else
                            sSql = sSql & " where sDepartment='" & SqlText(D2Code) & "'"
                        End If
                    End If
                    If InStr(sSql, " where ", CompareMethod.Text) > 1 Then
                        sSql &= " AND SUBSTRING(sPagerNo, LEN(sPagerNo) - 2, 3) <> 'Grp'"
                    Else
                        sSql &= " where SUBSTRING(sPagerNo, LEN(sPagerNo) - 2, 3) <> 'Grp'"
                    End If

                Else
                    ' Without a property argument, the only condition is the "Grp" suffix
                    ' exclusion, so every single user across all properties is listed.
                    sSql &= " where SUBSTRING(sPagerNo, LEN(sPagerNo) - 2, 3) <> 'Grp'"
                End If
                sSql &= " order by sPagerNo"
                If ExecRS(sSql, rs) Then
                    If rs.EOF = False Then
                        PortToListViewNew(lstUser, rs)
                        rs.Close()
                    Else
                        lstUser.Items.Clear()
                    End If
                End If

                'reload department usercode

                If DCode <> "*" And D2Code = "" Then
                    sSql = "select distinct sDepartment from tbPagingGroup where sProperty='" & SqlText(DCode) & "' order by sDepartment"
                    If ExecRS(sSql, rs) Then
                        cboDepartment.Items.Clear()
                        cboDepartment.Items.Add("*")
                        If rs.EOF = False Then
                            Do While Not rs.EOF
                                If Not String.IsNullOrEmpty(rs.Fields(0).Value.ToString) Then
                                    cboDepartment.Items.Add(rs.Fields(0).Value)
                                End If

                                rs.MoveNext()

                            Loop
                            rs.Close()

                        End If

                        rs = Nothing
                    End If
                End If
            End If

            '********************************
            '*** Show Group only
            '********************************

            If DCode <> "" Then
                ' Counts the rows in BlockNo to decide how to filter the group list. With exactly
                ' one property, every group is listed, whatever DCode is.
                sSql = "Select count(*) from blockno"
                iCnt = 0
                If ExecRS(sSql, rs) Then
                    If rs.EOF = False Then
                        iCnt = rs.Fields(0).Value
                        rs.Close()
                    End If
                    rs = Nothing
                End If

                If iCnt = 1 Then
                    'select all group if only 1 sGroupMobile
                    sSql = "select distinct sGroupName from tbPagingGroupDetail order by sGroupName"
                Else
                    sSql = "select sGroupMobile from BlockNo where BlockDesc ='" & SqlText(DCode) & "'"
                    If ExecRS(sSql, rs1) Then
                        ' Keeps groups whose name starts with the property's sGroupMobile value.
                        ' With sGroupMobile "_AB", the condition is left(sGroupName,3)='_AB'. If
                        ' no BlockNo row has this BlockDesc, reading Fields(0) raises an error
                        ' that the Catch reports.
                        sSql = "select distinct sGroupName from tbPagingGroupDetail where left(sGroupName," & Len(rs1.Fields(0).Value) & ")='" & SqlText(rs1.Fields(0).Value) & "' order by sGroupName"
                        rs1.Close()
                    End If
                    rs1 = Nothing
                End If
            Else
                sSql = "select distinct sGroupName from tbPagingGroupDetail order by sGroupName"
            End If
            ' Group rows are added to lstUser after any user rows, with False as the third
            ' argument to PortToListViewNew. An empty group result clears lstUser, including the
            ' user rows loaded above.
            If ExecRS(sSql, rs) Then
                If rs.EOF = False Then
                    PortToListViewNew(lstUser, rs, False)
                    rs.Close()
                Else
                    lstUser.Items.Clear()
                End If
            End If
            rs = Nothing


        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try

    End Sub
    ''' <summary>
    ''' Fills lstAdhocMsg with sent messages between the two date pickers, newest AdhocID first.
    ''' Search is only tested for being empty. When it is not empty, the filter text comes from
    ''' txtFind, matched with LIKE against the remarks (RadioButton1) or the recipient pager number
    ''' (RadioButton2).
    ''' </summary>
    Private Sub ReloadAdhocMsg(Optional ByVal Search As String = "")
        Dim sSql As String
        Dim rs As Recordset = New ADODB.Recordset


        Try

            If Search = "" Then

                sSql = "select tbGroupPaging.AdhocID,tbGroupPaging.dtAddedDate,tbGroupPaging.sAddedBy,tbGroupPaging.sRemarks,tbGroupPaging.sPagingGroupNo,tbPagingGroup.sPagerNo,tbGroupPaging.dtReadDate,tbGroupPaging.nPicture "
                ' The end date runs to 23:59:59, so the whole last day is included. Because the
                ' right(sPagerNo,3) test sits in the WHERE clause, rows whose sPagingGroupNo has
                ' no match in tbPagingGroup get a NULL pager number, the comparison is not true,
                ' and those rows are left out. That also applies to '_All' sends unless
                ' tbPagingGroup has a '_All' calling number.
                sSql += "from tbGroupPaging  LEFT OUTER JOIN tbPagingGroup ON tbGroupPaging.sPagingGroupNo=tbPagingGroup.sCallingNo where right(tbPagingGroup.sPagerNo,3) <> 'Grp' AND dtAddeddate between '" & DTStartDate.Value.ToString("yyyy-MM-dd") & " 00:00:00' AND '" & DTEndDate.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
            Else

                sSql = "select tbGroupPaging.AdhocID,tbGroupPaging.dtAddedDate,tbGroupPaging.sAddedBy,tbGroupPaging.sRemarks,tbGroupPaging.sPagingGroupNo,tbPagingGroup.sPagerNo,tbGroupPaging.dtReadDate,tbGroupPaging.nPicture "
                If RadioButton1.Checked Then
                    sSql = sSql & "from tbGroupPaging  LEFT OUTER JOIN tbPagingGroup ON tbGroupPaging.sPagingGroupNo=tbPagingGroup.sCallingNo where right(tbPagingGroup.sPagerNo,3) <> 'Grp' AND dtAddeddate between '" & DTStartDate.Value.ToString("yyyy-MM-dd") & " 00:00:00' AND '" & DTEndDate.Value.ToString("yyyy-MM-dd") & " 23:59:59' And tbGroupPaging.sRemarks Like '%" & txtFind.Text.Replace("'", "''") & "%'"
                ElseIf RadioButton2.Checked Then
                    sSql = sSql & "from tbGroupPaging  LEFT OUTER JOIN tbPagingGroup ON tbGroupPaging.sPagingGroupNo=tbPagingGroup.sCallingNo where right(tbPagingGroup.sPagerNo,3) <> 'Grp' AND dtAddeddate between '" & DTStartDate.Value.ToString("yyyy-MM-dd") & " 00:00:00' AND '" & DTEndDate.Value.ToString("yyyy-MM-dd") & " 23:59:59' And tbPagingGroup.sPagerNo Like '%" & txtFind.Text.Replace("'", "''") & "%'"
                End If
            End If

            ' Each selected field lands one subitem to the right of its position in the select
            ' list. So SubItems(1) is AdhocID, SubItems(3) is sAddedBy and SubItems(4) is
            ' sRemarks, which the selection handler relies on.
            sSql &= " order by AdhocID desc"
            ' The timestamp is refreshed on every reload, even when the query fails or returns
            ' nothing.
            If iLanguage = language.Chinese Then lblUpdated.Text = "最后更新：" & Now() Else If iLanguage = language.ChineseTraditional Then lblUpdated.Text = "最後更新：" & Now() Else lblUpdated.Text = "Last updated on :" & Now()
            lstAdhocMsg.Items.Clear()
            If ExecRS(sSql, rs) Then

                If rs.EOF = False Then
                    PortToListViewNew(lstAdhocMsg, rs)
                    rs.Close()
                Else
                    lstAdhocMsg.Items.Clear()
                End If
                rs = Nothing
            End If


        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try

    End Sub
    ''' <summary>
    ''' Loads an emergency code's preset. The code's message goes into txtMessage and its paging
    ''' group becomes the only entry in lstSelectedUser. An empty Search still queries, matching
    ''' code=''.
    ''' </summary>
    Private Sub ReloadEmergency(Optional ByVal Search As String = "")
        Dim sSql As String
        Dim rs As Recordset = New ADODB.Recordset


        Try

            If Search = "" Then

                sSql = "select * from tbEmergency where code=''"
            Else
                sSql = "select * from tbEmergency where code='" & Search.Replace("'", "''") & "'"

            End If
            ' The selection is cleared first, so entering a code replaces any recipients already
            ' chosen.
            lstSelectedUser.Items.Clear()
            If ExecRS(sSql, rs) Then

                If rs.EOF = False Then
                    Do While Not rs.EOF
                        txtMessage.Text = rs.Fields("sMessage").Value.trim
                        lblGroups.Text = rs.Fields("sPageGroup").Value.trim
                        ' Each row is numbered one past the current count and built like the group
                        ' rows from AddItemToSelectedUser: the group name goes into both
                        ' SubItems(1) and SubItems(2). Button2 sees the leading "_" in SubItems(2)
                        ' and expands the group.
                        Dim iNoItem As Int16 = lstSelectedUser.Items.Count
                        iNoItem = iNoItem + 1
                        Dim lvi As New ListViewItem(iNoItem.ToString)

                        lvi.SubItems.Add(lblGroups.Text)
                        lvi.SubItems.Add(lblGroups.Text)

                        lstSelectedUser.Items.Add(lvi)

                        ' Each matching row reloads lstGroupUsers, so with several rows the member
                        ' list, txtMessage and lblGroups all end up showing the last row.
                        ReloadGroupStaff(lblGroups.Text)

                        rs.MoveNext()
                    Loop
                    rs.Close()
                Else
                    ' An existing but unmatched code only resets the prefix, with a trailing space
                    ' here. The not-found box below appears only when ExecRS itself returns False.
                    txtMessage.Text = "From: " + g_UserID + "--> "
                    lblGroups.Text = ""
                End If
                rs = Nothing
            Else
                If iLanguage = language.Chinese Then MsgBox(Search & " 没有在数据库中找到！！！！") Else If iLanguage = language.ChineseTraditional Then MsgBox(Search & " 沒有在資料庫中找到！！！！") Else MsgBox(Search & " Not found in the database!!!!")
                lstGroupUsers.Items.Clear()
                txtMessage.Text = "From: " + g_UserID + "--> "
            End If

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ReloadAdhocMsg()
    End Sub

    ''' <summary>
    ''' Shows the sender, description and photos of the focused history row. The sender's name comes
    ''' from GetPagedName, looked up by the sAddedBy value.
    ''' </summary>
    Private Sub lstAdhocMsg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAdhocMsg.SelectedIndexChanged
        Dim ind As Int32
        Try
            If lstAdhocMsg.FocusedItem Is Nothing Then Exit Sub
            ind = lstAdhocMsg.FocusedItem.Index
            lstAdhocMsg.Items(ind).Focused = True


            ' AdhocID is kept as text and reused unquoted in LoadPicture's numeric nJobID
            ' comparison.
            m_strJobID = lstAdhocMsg.Items(ind).SubItems(1).Text
            lblAddedBy.Text = lstAdhocMsg.Items(ind).SubItems(3).Text & "-" & GetPagedName(lstAdhocMsg.Items(ind).SubItems(3).Text)
            ' Line feeds are removed so a multi-line remark shows on one line in the label.
            lblDescription.Text = lstAdhocMsg.Items(ind).SubItems(4).Text.Trim.Replace(vbLf, "")

            LoadPicture()


        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub

    Private Sub txtFind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged

    End Sub

    ''' <summary>
    ''' Only Enter runs the search. The detail labels are blanked first because the previously shown
    ''' row may no longer be in the list.
    ''' </summary>
    Private Sub txtFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFind.KeyDown
        If e.KeyCode = Keys.Enter Then
            lblAddedBy.Text = ".."
            lblDescription.Text = ".."
            ReloadAdhocMsg(txtFind.Text.Trim)
        End If
    End Sub

    ''' <summary>
    ''' Toggles the sort of the clicked column. A first click, or a click on a different column,
    ''' sorts ascending and marks the header "&gt; ". A second click on a header marked "&gt; "
    ''' sorts descending and marks it "&lt; ". A third click, finding "&lt; ", goes back to
    ''' ascending. ListViewComparer performs the actual compare.
    ''' </summary>
    Private Sub lstAdhocMsg_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstAdhocMsg.ColumnClick
        Dim new_sorting_column As ColumnHeader = lstAdhocMsg.Columns(e.Column)

        Dim sort_order As SortOrder
        Try
            If (m_SortingColumn Is Nothing) Then
                sort_order = SortOrder.Ascending
            Else
                If (new_sorting_column.Equals(m_SortingColumn)) Then
                    If (m_SortingColumn.Text.StartsWith("> ")) Then
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    sort_order = SortOrder.Ascending
                End If

                ' Removes the two-character marker from the previously sorted header before the
                ' new marker is applied, so markers never stack up. Because m_SortingColumn is
                ' shared, this header may belong to lstUser.
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If

            m_SortingColumn = new_sorting_column

            If (sort_order = SortOrder.Ascending) Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If
            lstAdhocMsg.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            lstAdhocMsg.Sort()

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub
    ''' <summary>
    ''' Deletes the downloaded copies of the viewed message's photos from the base directory, blanks
    ''' PictureBox1 to PictureBox3 and forgets the names. LoadPicture calls it first, and the form
    ''' does so again on closing.
    ''' </summary>
    Private Sub ClearPictureBox()
        Try
            If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & sPic1) Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & sPic1)
            End If
            If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & sPic2) Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & sPic2)
            End If
            If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & sPic3) Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & sPic3)
            End If
            PictureBox1.Image = Nothing
            PictureBox2.Image = Nothing
            PictureBox3.Image = Nothing
            sPic1 = ""
            sPic2 = ""
            sPic3 = ""
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub
    ''' <summary>
    ''' Discards the attachments chosen for the outgoing message. Emptying sPic4 to sPic6 lets the
    ''' next FileOk start again at the first slot. Button5 calls it, and so does Button2 after
    ''' sending.
    ''' </summary>
    Private Sub ClearPictureBox2()
        Try
            If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & sPic4) Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & sPic4)
            End If
            If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & sPic5) Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & sPic5)
            End If
            If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & sPic6) Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & sPic6)
            End If
            PictureBox4.Image = Nothing
            PictureBox5.Image = Nothing
            PictureBox6.Image = Nothing
            sPic4 = ""
            sPic5 = ""
            sPic6 = ""
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub
    ''' <summary>
    ''' Fetches up to three 'Message' photos for the selected AdhocID from tbMobilePhoto. Each sPath
    ''' is downloaded from sServerUrl into the base directory under its bare file name and shown in
    ''' PictureBox1 to PictureBox3 in row order. Rows after the third leave i at 4, match no branch
    ''' and are skipped.
    ''' </summary>
    Private Sub LoadPicture()
        Dim sSql As String
        Dim rs As Recordset = New ADODB.Recordset
        Dim i As Integer = 1

        ' m_strJobID is empty until a row is chosen. Only the selection handler calls this method,
        ' and it sets the ID first.
        sSql = "select * from tbMobilePhoto where nJobID=" & m_strJobID & " AND nPhotoType='Message'"
        Try

            Call ClearPictureBox()
            If ExecRS(sSql, rs) Then
                If rs.EOF = False Then
                    Do While Not rs.EOF
                        If i = 1 Then
                            sPic1 = Path.GetFileName(rs.Fields("sPath").Value)
                            ' My.Computer.Network.DownloadFile does not overwrite by default, so
                            ' any existing local copy is deleted before the download.
                            If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & sPic1) Then
                                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & sPic1)
                            End If
                            DisplayMessage(sServerUrl & "/" & rs.Fields("sPath").Value & ":" & sPic1)
                            My.Computer.Network.DownloadFile(sServerUrl & "/" & rs.Fields("sPath").Value, AppDomain.CurrentDomain.BaseDirectory & sPic1)

                            PictureBox1.ImageLocation = AppDomain.CurrentDomain.BaseDirectory & sPic1
                            i = i + 1
                        ElseIf i = 2 Then
                            sPic2 = Path.GetFileName(rs.Fields("sPath").Value)
                            If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & sPic2) Then
                                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & sPic2)
                            End If
                            My.Computer.Network.DownloadFile(sServerUrl & "/" & rs.Fields("sPath").Value, AppDomain.CurrentDomain.BaseDirectory & sPic2)
                            PictureBox2.ImageLocation = AppDomain.CurrentDomain.BaseDirectory & sPic2
                            i = i + 1
                        ElseIf i = 3 Then
                            sPic3 = Path.GetFileName(rs.Fields("sPath").Value)
                            If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & sPic3) Then
                                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & sPic3)
                            End If
                            My.Computer.Network.DownloadFile(sServerUrl & "/" & rs.Fields("sPath").Value, AppDomain.CurrentDomain.BaseDirectory & sPic3)
                            PictureBox3.ImageLocation = AppDomain.CurrentDomain.BaseDirectory & sPic3
                            i = i + 1
                        End If
                        rs.MoveNext()
                    Loop
                End If
                rs.Close()
            End If


        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub
    ''' <summary>
    ''' Removes downloaded photo files when the form closes. Attachments in sPic4 to sPic6 are left
    ''' alone here.
    ''' </summary>
    Private Sub frmAdhoc_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Call ClearPictureBox()

    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

    End Sub

    Private Sub PictureBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        ' The path is wrapped in quotes so a base directory with spaces still reaches Explorer as
        ' one argument, and Explorer opens the file with its associated viewer.
        Shell("Explorer """ & AppDomain.CurrentDomain.BaseDirectory & sPic1 & """")
    End Sub

    ''' <summary>
    ''' "*" reloads without any property filter. Any other entry filters by that BlockDesc and,
    ''' through ReloadStaff, also rebuilds the department list.
    ''' </summary>
    Private Sub cboProperty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProperty.SelectedIndexChanged
        If Not cboProperty.Text = "*" Then
            ReloadStaff(cboProperty.Text.Trim)
        Else
            ReloadStaff()
        End If
    End Sub

    ''' <summary>
    ''' The department is applied only together with a property. Under "*" the department choice is
    ''' ignored and the full list is shown.
    ''' </summary>
    Private Sub cboDepartment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepartment.SelectedIndexChanged
        If Not cboProperty.Text = "*" Then
            ReloadStaff(cboProperty.Text.Trim, cboDepartment.Text.Trim)
        Else
            ReloadStaff()
        End If
    End Sub

    ''' <summary>
    ''' Each option handler sets bShowAllUser from its own checked state, so the flag stays
    ''' consistent whichever of the pair fires last. The list is then rebuilt for the current
    ''' property, and the department filter resets.
    ''' </summary>
    Private Sub optShowAllUser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optShowAllUser.CheckedChanged
        If optShowAllUser.Checked Then
            bShowAllUser = True
        Else
            bShowAllUser = False
        End If
        If Not cboProperty.Text = "*" Then
            ReloadStaff(Trim(cboProperty.Text))
        Else
            ReloadStaff()
        End If

    End Sub

    Private Sub optShowGroups_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optShowGroups.CheckedChanged
        If optShowGroups.Checked Then
            bShowAllUser = False
        Else
            bShowAllUser = True
        End If
        If Not cboProperty.Text = "*" Then
            ReloadStaff(Trim(cboProperty.Text))
        Else
            ReloadStaff()
        End If

    End Sub

    ''' <summary>
    ''' frmJobTemplateReport is modal. After it closes, the shared sServiceSelected text is appended
    ''' to the message, so a previous selection may be appended again.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim ffrm As Form = New frmJobTemplateReport
        Try
            ffrm.ShowDialog()
            txtMessage.Text &= sServiceSelected
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try

    End Sub
    ''' <summary>
    ''' Moves the highlighted rows of lstUser into lstSelectedUser and numbers each as the count
    ''' plus one. i indexes SelectedItems in step with the For Each. A name starting with "_" marks
    ''' a group; as with any other row, an empty name makes Substring throw, and the Catch reports
    ''' it.
    ''' </summary>
    Private Sub AddItemToSelectedUser()
        Dim strTmp1 As String = ""
        Dim strTmp2 As String
        Dim i As Int16 = 0
        Dim iNoItem As Int16 = 0

        Try
            For Each lvi As ListViewItem In lstUser.SelectedItems
                iNoItem = lstSelectedUser.Items.Count
                iNoItem = iNoItem + 1
                Dim lviTemp As New ListViewItem(iNoItem.ToString)
                strTmp1 = lstUser.SelectedItems.Item(i).SubItems(1).Text
                ' For a group, the name is written into both subitems, because Button2 reads
                ' SubItems(2) as the recipient and needs the "_" prefix there to expand the group.
                If strTmp1.Substring(0, 1) = "_" Then
                    strTmp2 = lstUser.SelectedItems.Item(i).SubItems(1).Text
                    ' Shows the group's members for optional individual picks. When several groups
                    ' are added at once, lstGroupUsers ends up showing only the last one.
                    ReloadGroupStaff(strTmp1)
                Else
                    strTmp2 = lstUser.SelectedItems.Item(i).SubItems(2).Text
                End If
                lviTemp.SubItems.Add(strTmp1)
                lviTemp.SubItems.Add(strTmp2)
                ' Group rows get no third subitem. Single users carry their third column, which
                ' the user query fills from sPagingName.
                If Not strTmp1.Substring(0, 1) = "_" Then lviTemp.SubItems.Add(lstUser.SelectedItems.Item(i).SubItems(3).Text)
                lstSelectedUser.Items.Add(lviTemp)

                i += 1
            Next
            ' Rows are removed only after all of them are copied, so the index-based reads above
            ' see an unchanged SelectedItems.
            For Each lvi As ListViewItem In lstUser.SelectedItems
                lstUser.Items.Remove(lvi)
            Next

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try

    End Sub
    ''' <summary>
    ''' The reverse of AddItemToSelectedUser. Highlighted rows of lstSelectedUser go back into
    ''' lstUser with the same subitem shape and a new number, and are then removed from the
    ''' selection.
    ''' </summary>
    Private Sub RemoveItemInSelectedUser()
        Dim strTmp1 As String
        Dim strTmp2 As String
        Dim i As Int16 = 0
        Dim iNoItem As Int16 = 0
        Try
            For Each lvi As ListViewItem In lstSelectedUser.SelectedItems

                iNoItem = lstUser.Items.Count
                iNoItem = iNoItem + 1
                Dim lviTemp As New ListViewItem(iNoItem.ToString)
                strTmp1 = lstSelectedUser.SelectedItems.Item(i).SubItems(1).Text
                If strTmp1.Substring(0, 1) = "_" Then
                    strTmp2 = lstSelectedUser.SelectedItems.Item(i).SubItems(1).Text
                Else
                    strTmp2 = lstSelectedUser.SelectedItems.Item(i).SubItems(2).Text
                End If
                lviTemp.SubItems.Add(strTmp1)
                lviTemp.SubItems.Add(strTmp2)
                If Not strTmp1.Substring(0, 1) = "_" Then lviTemp.SubItems.Add(lstSelectedUser.SelectedItems.Item(i).SubItems(3).Text)
                lstUser.Items.Add(lviTemp)
                i += 1
            Next
            ' Sorting by the Sorting property orders lstUser by item text, which here is the row
            ' number assigned on insert.
            lstUser.Sorting = SortOrder.Ascending
            For Each lvi As ListViewItem In lstSelectedUser.SelectedItems
                lstSelectedUser.Items.Remove(lvi)
            Next
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        AddItemToSelectedUser()
    End Sub

    Private Sub lstUser_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstUser.SelectedIndexChanged

    End Sub

    Private Sub PictureBox2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.DoubleClick
        Shell("Explorer """ & AppDomain.CurrentDomain.BaseDirectory & sPic2 & """")

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        RemoveItemInSelectedUser()
    End Sub

    Private Sub PictureBox3_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.DoubleClick
        Shell("Explorer """ & AppDomain.CurrentDomain.BaseDirectory & sPic3 & """")
    End Sub

    Private Sub lstSelectedUser_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSelectedUser.SelectedIndexChanged

    End Sub

    Private Sub lstUser_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstUser.MouseDoubleClick
        AddItemToSelectedUser()
    End Sub

    ''' <summary>
    ''' Sets the shared bAdhoc flag before opening frmCodeTemplate modally. Afterwards, whatever is
    ''' in txtEmergency is loaded as an emergency code, replacing the recipient selection.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim ffrm As Form
        Try
            bAdhoc = True
            ffrm = New frmCodeTemplate
            ffrm.ShowDialog()

            ReloadEmergency(txtEmergency.Text)
            txtMessage.Focus()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try

    End Sub

    ''' <summary>
    ''' Same toggle as lstAdhocMsg_ColumnClick, working on lstUser. The marker field is shared, so
    ''' sorting here strips the marker from a history column and the next click there starts
    ''' ascending.
    ''' </summary>
    Private Sub lstUser_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstUser.ColumnClick
        Dim new_sorting_column As ColumnHeader = lstUser.Columns(e.Column)

        Dim sort_order As SortOrder
        Try
            If (m_SortingColumn Is Nothing) Then
                sort_order = SortOrder.Ascending
            Else
                If (new_sorting_column.Equals(m_SortingColumn)) Then
                    If (m_SortingColumn.Text.StartsWith("> ")) Then
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    sort_order = SortOrder.Ascending
                End If

                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If

            m_SortingColumn = new_sorting_column

            If (sort_order = SortOrder.Ascending) Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If
            lstUser.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            lstUser.Sort()


        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try


    End Sub


    ''' <summary>
    ''' Copies every ticked member of lstGroupUsers into lstSelectedUser, using subitems 1 to 3.
    ''' Both the user query and the group-member query select sPagerNo, sCallingNo and sPagingName
    ''' in that order, so these rows line up with single-user rows. Members already present are
    ''' added again, and lstGroupUsers is left as it is.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim iPos As Int16
        Dim i As Integer = 0
        Dim iCnt As Integer = 0
        Try
            For Each lvi1 As ListViewItem In Me.lstGroupUsers.CheckedItems
                For Each ctl As ListViewItem.ListViewSubItem In lstGroupUsers.CheckedItems.Item(i).SubItems
                    iCnt = iCnt + 1
                Next
                iCnt = 0

                iPos = lstSelectedUser.Items.Count
                iPos = iPos + 1
                Dim lvi As New ListViewItem(iPos.ToString)
                lvi.SubItems.Add(lstGroupUsers.CheckedItems.Item(i).SubItems(1).Text)
                lvi.SubItems.Add(lstGroupUsers.CheckedItems.Item(i).SubItems(2).Text)
                lvi.SubItems.Add(lstGroupUsers.CheckedItems.Item(i).SubItems(3).Text)
                lstSelectedUser.Items.Add(lvi)
                i = i + 1
            Next
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub

    Private Sub lstSelectedUser_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSelectedUser.MouseDoubleClick
        RemoveItemInSelectedUser()
    End Sub

    Private Sub txtEmergency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmergency.KeyDown
        If e.KeyCode = Keys.Enter Then
            ReloadEmergency(txtEmergency.Text)
            txtMessage.Focus()
        End If
    End Sub

    Private Sub lstGroupUsers_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lstGroupUsers.ItemCheck

    End Sub

    ''' <summary>
    ''' Recounts ticked members on every tick change rather than adjusting by one, so the label
    ''' stays right after ReloadGroupStaff ticks a whole list in one loop.
    ''' </summary>
    Private Sub lstGroupUsers_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lstGroupUsers.ItemChecked
        Dim iCnt As Integer
        For i As Integer = 0 To lstGroupUsers.Items.Count - 1
            If lstGroupUsers.Items(i).Checked = True Then iCnt = iCnt + 1
        Next
        If iLanguage = language.Chinese Then lblSelected.Text = "已选择：" & iCnt Else If iLanguage = language.ChineseTraditional Then lblSelected.Text = "已選擇：" & iCnt Else lblSelected.Text = "Selected : " & iCnt
    End Sub

    ''' <summary>
    ''' Only sets up and shows the file dialog. A picked file is handled in OpenFileDialog1_FileOk,
    ''' which also stores the folder reopened here next time.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            OpenFileDialog1.Title = "Please Select a Picture File"
            If sLastBrowseFolder = "" Then
                OpenFileDialog1.InitialDirectory = "C:\temp"
            Else
                OpenFileDialog1.InitialDirectory = sLastBrowseFolder
            End If

            OpenFileDialog1.Filter = "My pictures (*.jpg;*.bmp)|*.jpg;*.jpeg;*.bmp|All Files(*.*) |*.*"
            OpenFileDialog1.ShowDialog()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub

    ''' <summary>
    ''' Any open frmCallOutMobile default instance is closed first, so Show always brings up a
    ''' freshly loaded form.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            If Application.OpenForms.OfType(Of frmCallOutMobile)().Any Then
                frmCallOutMobile.Close()
            End If
            frmCallOutMobile.Show()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub

    Private Sub lstGroupUsers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstGroupUsers.SelectedIndexChanged

    End Sub

    Private Sub txtEmergency_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmergency.TextChanged

    End Sub

    ''' <summary>
    ''' Opens the chosen file to confirm it is readable, remembers its folder, and stores the path
    ''' in the first empty slot of sPic4 to sPic6. Filling in order means a later slot is only used
    ''' when the earlier ones are full. A fourth file is refused with a message.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Dim myStream As Stream
        Try
            myStream = OpenFileDialog1.OpenFile
            If (myStream IsNot Nothing) Then
                sLastBrowseFolder = Path.GetDirectoryName(OpenFileDialog1.FileName)
                If sPic4 = "" Then
                    sPic4 = OpenFileDialog1.FileName.ToString
                    PictureBox4.ImageLocation = sPic4
                Else
                    If sPic5 = "" Then
                        sPic5 = OpenFileDialog1.FileName.ToString
                        PictureBox5.ImageLocation = sPic5
                    Else
                        If sPic6 = "" Then
                            sPic6 = OpenFileDialog1.FileName.ToString
                            PictureBox6.ImageLocation = sPic6
                        Else
                            MsgBox("Max 3 photos allowed!")
                        End If
                    End If
                End If
                myStream.Close()
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ClearPictureBox2()
    End Sub

    ''' <summary>
    ''' Sends the message to every row of lstSelectedUser under one new job number. Attachments are
    ''' uploaded by FTP first and recorded in tbMobilePhoto. Each recipient then gets a delivery
    ''' row, in gcm_message when iVELRANEXServer is 0 and in tbGCMMessage otherwise, plus a
    ''' tbGroupPaging history row. Finally the form is reset.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim iCntAdd As Int16 = 0
        Dim strMobile As String
        Dim sSQL As String = ""
        Dim sSQL2 As String
        Dim rs As ADODB.Recordset = New ADODB.Recordset
        Dim sErr As String = ""
        Dim iPictureCnt As Int16 = 0
        Try
            ' One counter value covers the whole send. It names the FTP folder, keys
            ' tbMobilePhoto.nJobID and becomes AdhocID and JobID on every recipient row, which is
            ' how LoadPicture later finds the photos.
            Dim lJobID As Long = SendGetNextJobCounter("Adhoc")
            ' Only the first slot creates the FTP folder. Slots fill in order and ClearPictureBox2
            ' empties all three together, so whenever sPic5 or sPic6 is set, sPic4 is set too and
            ' the folder already exists.
            If Not sPic4 = "" Then
                'Upload to FTP if anything
                FtpFolderCreate("ftp://" & sServerIP & "/uploads/message/" & lJobID, sFTP_Login, sFTP_Password)
                uploadFileViaFTP("ftp://" & sServerIP & "/uploads/message/" & lJobID, sPic4, sFTP_Login, sFTP_Password)
                iPictureCnt = iPictureCnt + 1
                ' Only the file name is kept in sPath. C:\pics\a.jpg on job 1205 is stored as
                ' 'uploads/message/1205/a.jpg', the same relative path LoadPicture appends to
                ' sServerUrl.
                sSQL = "insert into tbMobilePhoto (nJobID, sPath, nPhotoType) values (" & lJobID & ",'uploads/message/" & lJobID & "/" & Path.GetFileName(sPic4) & "','Message')"
                If Not ExecQuery(sSQL, sErr) Then
                    DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                End If

            End If
            If Not sPic5 = "" Then
                'Upload to FTP if anything

                uploadFileViaFTP("ftp://" & sServerIP & "/uploads/message/" & lJobID, sPic5, sFTP_Login, sFTP_Password)
                iPictureCnt = iPictureCnt + 1
                sSQL = "insert into tbMobilePhoto (nJobID, sPath, nPhotoType) values (" & lJobID & ",'uploads/message/" & lJobID & "/" & Path.GetFileName(sPic5) & "','Message')"
                If Not ExecQuery(sSQL, sErr) Then
                    DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                End If

            End If
            If Not sPic6 = "" Then
                'Upload to FTP if anything

                uploadFileViaFTP("ftp://" & sServerIP & "/uploads/message/" & lJobID, sPic6, sFTP_Login, sFTP_Password)
                iPictureCnt = iPictureCnt + 1
                sSQL = "insert into tbMobilePhoto (nJobID, sPath, nPhotoType) values (" & lJobID & ",'uploads/message/" & lJobID & "/" & Path.GetFileName(sPic6) & "','Message')"
                If Not ExecQuery(sSQL, sErr) Then
                    DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                End If

            End If

            ' iPictureCnt now equals the number of attachments (0 to 3) and is stored with every
            ' recipient row. iCntAdd counts recipients processed, whether or not their inserts
            ' succeeded, since failures are only logged.
            For Each lvi As ListViewItem In lstSelectedUser.Items
                strMobile = lvi.SubItems(1).Text
                ' Only SubItems(2) counts. For a group row it holds the "_" name, and for a single
                ' user it holds the value from the second column of that list.
                strMobile = lvi.SubItems(2).Text

                If strMobile.Substring(0, 1) = "_" Then
                    'must be group, need to explode to each user
                    If strMobile = "_All" Then
                        ' '_All' is written as a single tbGCMMessage row and a single
                        ' tbGroupPaging row, with no expansion, and counts as one recipient.
                        sSQL = "insert into tbGCMMessage (sType,JobID,userPaged,sAddedBy,sMessage,nPicture) VALUES ("
                        sSQL = sSQL & "'Adhoc'," & lJobID & ","
                        sSQL = sSQL & "N'_All',"
                        sSQL = sSQL & "N'" & g_UserID & "',"
                        sSQL = sSQL & "N'" & Trim(txtMessage.Text).Replace("'", "''") & "',"
                        sSQL = sSQL & iPictureCnt & ")"

                        If Not ExecQuery(sSQL, sErr) Then
                            DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                        End If
                        sSQL = "insert into tbGroupPaging (AdhocID, dtAddedDate, sAddedBy, sPagingGroupNo, sJobType, "
                        sSQL = sSQL & " sRemarks,nPicture) values ( "
                        sSQL = sSQL & lJobID & ",'" & Now().ToString("yyyy-MM-dd HH:mm:ss") & ".000','" & g_UserID & "','_All','"
                        sSQL = sSQL & "888',N'" & txtMessage.Text.Trim.Replace("'", "''") & "'," & iPictureCnt & ")"
                        If Not ExecQuery(sSQL, sErr) Then
                            DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                        End If

                        iCntAdd = iCntAdd + 1
                    Else
                        ' Expands the group to its members' non-blank calling numbers, in sorted
                        ' order. Each member gets its own delivery row and history row and adds
                        ' one to iCntAdd.
                        sSQL2 = "select sCallingNo from tbPagingGroupDetail where sGroupName = '" & SqlText(strMobile) & "' AND sCallingNo <> '' ORDER BY sCallingNo"

                        If ExecRS(sSQL2, rs) Then
                            If rs.EOF Then Exit Sub
                            Do While Not rs.EOF
                                ' iVELRANEXServer 0 sends through ExecQueryGCM into gcm_message,
                                ' with jobid left as a blank string and the job number carried in
                                ' messageid. Any other value writes tbGCMMessage through
                                ' ExecQuery.
                                If iVELRANEXServer = 0 Then ' submit to GCM
                                    sSQL = "Insert into gcm_message (user,type,jobid,messageid,message,includePhoto) VALUES ('"
                                    sSQL = sSQL & SqlText(rs.Fields(0).Value) & "','Adhoc',' ','" & lJobID & "',N'" & Trim(txtMessage.Text).Replace("'", "''") & "','" & iPictureCnt & "')"
                                    If Not ExecQueryGCM(sSQL) Then
                                        DisplayMessage("Failed to insert into GCM:", "Err")
                                    End If
                                Else
                                    sSQL = "insert into tbGCMMessage (sType,JobID,userPaged,sAddedBy,sMessage,nPicture) VALUES ("
                                    sSQL = sSQL & "'Adhoc'," & lJobID & ","
                                    sSQL = sSQL & "N'" & SqlText(rs.Fields(0).Value) & "',"
                                    sSQL = sSQL & "N'" & g_UserID & "',"
                                    sSQL = sSQL & "N'" & Trim(txtMessage.Text).Replace("'", "''") & "',"
                                    sSQL = sSQL & iPictureCnt & ")"
                                    If Not ExecQuery(sSQL, sErr) Then
                                        DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                                    End If

                                End If

                                ' The history row stores the member's calling number in
                                ' sPagingGroupNo. ReloadAdhocMsg joins that column to
                                ' tbPagingGroup.sCallingNo to show the recipient's pager number.
                                sSQL = "insert into tbGroupPaging (AdhocID, dtAddedDate, sAddedBy, sPagingGroupNo, sJobType, "
                                sSQL = sSQL & " sRemarks,nPicture) values ( "
                                sSQL = sSQL & lJobID & ",'" & Now().ToString("yyyy-MM-dd HH:mm:ss") & ".000','" & g_UserID & "','" & SqlText(rs.Fields(0).Value) & "','"
                                sSQL = sSQL & "888',N'" & txtMessage.Text.Trim.Replace("'", "''") & "'," & iPictureCnt & ")"
                                If Not ExecQuery(sSQL, sErr) Then
                                    DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                                End If
                                rs.MoveNext()
                                iCntAdd = iCntAdd + 1
                            Loop
                            rs.Close()
                        End If
                        rs = Nothing
                    End If
                Else
                    ' check if Individual NUMBER
                    '************************************************

                    If iVELRANEXServer = 0 Then ' submit to GCM
                        ' A single recipient takes the same two paths as a group member, with
                        ' strMobile as the user value.
                        sSQL = "Insert into gcm_message (user,type,jobid,messageid,message,includePhoto) VALUES ('"
                        sSQL = sSQL & SqlText(strMobile) & "','Adhoc',' ','" & lJobID & "',N'" & Trim(txtMessage.Text).Replace("'", "''") & "','" & iPictureCnt & "')"
                        If Not ExecQueryGCM(sSQL) Then
                            DisplayMessage("Failed to insert into GCM:", "Err")
                        End If
                    Else
                        sSQL = "insert into tbGCMMessage (sType,JobID,userPaged,sAddedBy,sMessage,nPicture) VALUES ('Adhoc',"
                        sSQL = sSQL & lJobID & ","
                        sSQL = sSQL & "N'" & SqlText(strMobile) & "',"
                        sSQL = sSQL & "N'" & g_UserID & "',"
                        sSQL = sSQL & "N'" & Trim(txtMessage.Text).Replace("'", "''") & "',"
                        sSQL = sSQL & iPictureCnt & ")"
                        If Not ExecQuery(sSQL, sErr) Then
                            DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                        End If

                    End If

                    ' The timestamp is built as text in yyyy-MM-dd HH:mm:ss followed by ".000".
                    ' Quotes in the message are doubled and the N prefix keeps it a Unicode
                    ' literal.
                    sSQL = "insert into tbGroupPaging (AdhocID, dtAddedDate, sAddedBy, sPagingGroupNo, sJobType, "
                    sSQL = sSQL & " sRemarks,nPicture) values ( "
                    sSQL = sSQL & lJobID & ",'" & Now().ToString("yyyy-MM-dd HH:mm:ss") & ".000','" & g_UserID & "','" & SqlText(strMobile) & "','"
                    sSQL = sSQL & "888',N'" & txtMessage.Text.Trim.Replace("'", "''") & "'," & iPictureCnt & ")"
                    If Not ExecQuery(sSQL, sErr) Then
                        DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                    End If
                    iCntAdd = iCntAdd + 1
                End If

            Next
            ' The total shown counts recipient rows handled, so a ten-member group adds ten, while
            ' '_All' adds one.
            MessageBox.Show("Total number of record(s) updated :" & iCntAdd, "Result", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DisplayMessage(iCntAdd & " Adhoc messages sent")
            Call ResetInputs()
            Call ClearPictureBox2()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try


    End Sub
    ''' <summary>
    ''' Clears the message and both recipient lists. It then rebuilds lstUser for the current
    ''' property and department, so users moved into the selection come back, restores the sender
    ''' prefix and reloads the history so the new send shows up.
    ''' </summary>
    Private Sub ResetInputs()
        Try
            txtMessage.Text = ""
            lstSelectedUser.Items.Clear()
            lstGroupUsers.Items.Clear()
            ReloadStaff(cboProperty.Text.Trim, cboDepartment.Text.Trim)
            txtMessage.Text = "From: " + g_UserID + "-->"
            ReloadAdhocMsg()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub
    ''' <summary>
    ''' Prepares a value for a quoted SQL literal by doubling each single quote, so it's becomes
    ''' it''s. Convert.ToString turns Nothing and DBNull into an empty string, so this never returns
    ''' Nothing.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
End Class
