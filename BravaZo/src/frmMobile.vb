''' <summary>
''' Maintains mobile entries in tbPagingGroup and their group memberships in tbPagingGroupDetail
''' from a two-tab form. Rows are loaded through ExecRS into list views, and changes are written
''' with ExecQuery using SQL built by string concatenation. Selecting a list row copies its subitems
''' into the edit boxes, including the ID and old-value fields. The add, update and delete buttons
''' read those boxes, run their SQL, then reload the affected lists and combos. Mobile add, update
''' and delete also post maid_id notifications to BravaZo.php through HttpPost. The pager and group
''' lists, and the mobile duplicate check, leave out rows whose sPagerNo ends in Grp, while the
''' three list views share one sort-header field.
''' </summary>
Public Class frmMobile
    ''' <summary>
    ''' Header last clicked for sorting in any of the three list views, carrying a "&gt; " or "&lt;
    ''' " prefix in its text; it is shared, so clicking a header in another list strips the prefix
    ''' from this one and restarts at ascending.
    ''' </summary>
    Dim m_SortingColumn As ColumnHeader

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a '...' SQL literal, e.g. O'Neil becomes
    ''' O''Neil; every statement in this form that embeds typed text passes it through here first.
    ''' </summary>
    Private Function SqlSafe(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub ReloadMobile(Optional key As String = "")
        Dim RsTmp As New ADODB.Recordset
        Try
            lstMobile.Items.Clear()
            ' The mobile selection handler reads ID from subitem 1 through sDepartment from
            ' subitem 6, so this column order must stay in step with those indexes; unlike the
            ' other two lists, no Grp filter is applied here.
            Dim sSQL As String = "select id,sPagerNo,sCallingNo,SPagingName,sProperty,sDepartment from tbPagingGroup order by sPagerNo"
            If ExecRS(sSQL, RsTmp) Then
                ' Closing the recordset happens only on the non-empty path; with no rows the list
                ' is simply left cleared.
                If RsTmp.EOF = False Then
                    PortToListViewNew(lstMobile, RsTmp, True, 0)
                    RsTmp.Close()
                Else
                    lstMobile.Items.Clear()
                End If
                RsTmp = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub ReloadPageGroup(Optional DCode As String = "")
        Dim RsTmp As New ADODB.Recordset
        Try
            lstPageGroup.Items.Clear()
            Dim sSQL As String = ""
            ' A non-empty DCode restricts the list to one group name and sorts by description,
            ' while an empty DCode lists every group sorted by group then description.
            If DCode <> "" Then
                sSQL = "SELECT tbPagingGroupDetail.ID,tbPagingGroupDetail.sGroupName, tbPagingGroupDetail.sCallingNo, tbPagingGroupDetail.sPagerNo, tbPagingGroup.sPagingName"
                ' SUBSTRING(x, LEN(x) - 2, 3) takes the last three characters, e.g. "Lobby1Grp"
                ' (length 9) gives SUBSTRING from 7 for 3 = "Grp", so such rows are dropped; a
                ' detail row with no matching tbPagingGroup row yields NULL there, and the
                ' comparison then excludes it too.
                sSQL = sSQL + " FROM tbPagingGroupDetail tbPagingGroupDetail LEFT OUTER JOIN tbPagingGroup tbPagingGroup ON tbPagingGroupDetail.sCallingNo=tbPagingGroup.sCallingNo WHERE SUBSTRING(tbPagingGroup.sPagerNo, LEN(tbPagingGroup.sPagerNo) - 2, 3) <> 'Grp' AND tbPagingGroupDetail.sGroupName='" & SqlSafe(DCode) & "' ORDER BY tbPagingGroup.sPagingName"
            Else
                sSQL = "SELECT tbPagingGroupDetail.ID,tbPagingGroupDetail.sGroupName, tbPagingGroupDetail.sCallingNo, tbPagingGroupDetail.sPagerNo, tbPagingGroup.sPagingName"
                sSQL = sSQL & " FROM tbPagingGroupDetail tbPagingGroupDetail LEFT OUTER JOIN tbPagingGroup tbPagingGroup ON tbPagingGroupDetail.sCallingNo=tbPagingGroup.sCallingNo where SUBSTRING(tbPagingGroup.sPagerNo, LEN(tbPagingGroup.sPagerNo) - 2, 3) <> 'Grp' ORDER BY tbPagingGroupDetail.sGroupName,tbPagingGroup.sPagingName"
            End If
            If ExecRS(sSQL, RsTmp) Then
                If RsTmp.EOF = False Then
                    ' The group selection handler expects ID, group name, calling number and pager
                    ' number at subitems 1 to 4, matching the select order above.
                    PortToListViewNew(lstPageGroup, RsTmp, True, 0)
                    RsTmp.Close()
                Else
                    lstPageGroup.Items.Clear()
                End If
                RsTmp = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub ReloadPagerNo(Optional DCode As String = "")
        Dim RsTmp As New ADODB.Recordset
        Try
            lstPagerNo.Items.Clear()
            Dim sSQL As String = ""
            ' With a search key, a row matches when the key appears anywhere in sCallingNo or
            ' sPagingName, e.g. key "12" matches calling number "A120"; otherwise every non-Grp
            ' row is listed.
            If DCode <> "" Then
                sSQL = "select sPagerNo,sCallingNo,sPagingName from tbPagingGroup where (sCallingNo like '%" & SqlSafe(DCode) & "%' OR sPagingName Like '%" & SqlSafe(DCode) & "%') AND SUBSTRING(tbPagingGroup.sPagerNo, LEN(tbPagingGroup.sPagerNo) - 2, 3) <> 'Grp' order by sPagingName"
            Else
                sSQL = "select sPagerNo,sCallingNo,sPagingName from tbPagingGroup where SUBSTRING(tbPagingGroup.sPagerNo, LEN(tbPagingGroup.sPagerNo) - 2, 3) <> 'Grp' order by sPagingName"
            End If
            If ExecRS(sSQL, RsTmp) Then
                If RsTmp.EOF = False Then
                    ' lstPagerNo_SelectedIndexChanged reads sPagerNo from subitem 1 and sCallingNo
                    ' from subitem 2, so the select order here must not change.
                    PortToListViewNew(lstPagerNo, RsTmp, True, 0)
                    RsTmp.Close()
                Else
                    lstPagerNo.Items.Clear()
                End If
                RsTmp = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub ApplyLanguage()
        Try
            ' Only the two Chinese settings of the global iLanguage are handled; any other value
            ' leaves the designer captions in place, and the column indexes used assume the
            ' designer's column layout.
            If iLanguage = language.Chinese Then
                Text = "手机及群组"
                TabPage1.Text = "手机"
                TabPage2.Text = "手机群组"
                GroupBox1.Text = "明细"
                GroupBox2.Text = "列表"
                Label1.Text = "系统简称"
                Label2.Text = "手机简称"
                Label3.Text = "描述"
                Label4.Text = "物业"
                Label5.Text = "部门"
                lstMobile.Columns(2).Text = "系统简称"
                lstMobile.Columns(3).Text = "手机简称"
                lstMobile.Columns(4).Text = "描述"
                lstMobile.Columns(5).Text = "物业"
                lstMobile.Columns(6).Text = "部门"
                Button1.Text = "添加"
                Button2.Text = "更新"
                Button3.Text = "删除"
                Button4.Text = "打印"
                Label10.Text = "搜索"
                GroupBox3.Text = "群组明细"
                GroupBox4.Text = "个人手机"
                GroupBox5.Text = "列表"
                lstPagerNo.Columns(1).Text = "系统简称"
                lstPagerNo.Columns(2).Text = "手机简称"
                lstPagerNo.Columns(3).Text = "描述"
                lstPageGroup.Columns(2).Text = "群组名称"
                lstPageGroup.Columns(3).Text = "群组号码"
                lstPageGroup.Columns(4).Text = "系统简称"
                lstPageGroup.Columns(5).Text = "描述"
                Button5.Text = "添加"
                Button6.Text = "更新"
                Button7.Text = "删除"
                Button8.Text = "按群组打印"
                Button9.Text = "按用户打印"
            ElseIf iLanguage = language.ChineseTraditional Then
                Text = "手機及群組"
                TabPage1.Text = "手機"
                TabPage2.Text = "手機群組"
                GroupBox1.Text = "詳細資料"
                GroupBox2.Text = "清單"
                Label1.Text = "系統簡稱"
                Label2.Text = "手機簡稱"
                Label3.Text = "描述"
                Label4.Text = "物業"
                Label5.Text = "部門"
                lstMobile.Columns(2).Text = "系統簡稱"
                lstMobile.Columns(3).Text = "手機簡稱"
                lstMobile.Columns(4).Text = "描述"
                lstMobile.Columns(5).Text = "物業"
                lstMobile.Columns(6).Text = "部門"
                Button1.Text = "新增"
                Button2.Text = "更新"
                Button3.Text = "刪除"
                Button4.Text = "列印"
                Label10.Text = "搜尋"
                GroupBox3.Text = "群組詳細資料"
                GroupBox4.Text = "個人手機"
                GroupBox5.Text = "清單"
                lstPagerNo.Columns(1).Text = "系統簡稱"
                lstPagerNo.Columns(2).Text = "手機簡稱"
                lstPagerNo.Columns(3).Text = "描述"
                lstPageGroup.Columns(2).Text = "群組名稱"
                lstPageGroup.Columns(3).Text = "群組號碼"
                lstPageGroup.Columns(4).Text = "系統簡稱"
                lstPageGroup.Columns(5).Text = "描述"
                Button5.Text = "新增"
                Button6.Text = "更新"
                Button7.Text = "刪除"
                Button8.Text = "依群組列印"
                Button9.Text = "依使用者列印"
            End If
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub frmMobile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Captions are applied first so headers are renamed before any sort prefix is added;
            ' each loader has its own Try, so one failing query does not stop the others from
            ' filling.
            ApplyLanguage()
            ReloadMobile()
            LoadPropertyTable()
            LoadDeptTable()
            ReloadPagerNo()
            ReloadPageGroup()
            ReloadChooseGroup()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub lstMobile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstMobile.SelectedIndexChanged
        Try
            Dim lstIndex As Integer

            ' FocusedItem rather than the selection is used, and the early exit covers the moment
            ' the selection is cleared.
            If lstMobile.FocusedItem Is Nothing Then Exit Sub
            lstIndex = lstMobile.FocusedItem.Index
            lstMobile.Items.Item(lstIndex).Focused = True
            ID.Text = lstMobile.Items.Item(lstIndex).SubItems.Item(1).Text
            txtPagerNo.Text = lstMobile.Items.Item(lstIndex).SubItems.Item(2).Text
            ' oldPagerNo keeps the pager number as it was when selected, and Button2 uses it to
            ' find the matching rows in tbPagingGroupDetail and tbCallPath after a rename.
            oldPagerNo.Text = lstMobile.Items.Item(lstIndex).SubItems.Item(2).Text
            txtPagingNumber.Text = lstMobile.Items.Item(lstIndex).SubItems.Item(3).Text
            txtDescription.Text = lstMobile.Items.Item(lstIndex).SubItems.Item(4).Text
            cboProperty.Text = lstMobile.Items.Item(lstIndex).SubItems.Item(5).Text
            cboDepartment.Text = lstMobile.Items.Item(lstIndex).SubItems.Item(6).Text
            ' oldmaidid keeps the calling number at selection time, sent as old_maid_id in the
            ' update post.
            oldmaidid.Text = lstMobile.Items.Item(lstIndex).SubItems.Item(3).Text
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub lstMobile_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstMobile.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader = lstMobile.Columns(e.Column)
            Dim sort_order As SortOrder

            ' Sort direction rules: a first click or a click on a different header sorts
            ' ascending, and a repeat click on the same header object flips by reading its prefix.
            ' For example, "Name" becomes "> Name" (ascending), then "< Name" (descending), then
            ' "> Name" again.
            If m_SortingColumn Is Nothing Then
                sort_order = SortOrder.Ascending
            Else
                If new_sorting_column.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    sort_order = SortOrder.Ascending
                End If
                ' Substring(2) strips the two-character direction prefix from the previous header
                ' before the new prefix is written.
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If
            m_SortingColumn = new_sorting_column

            If sort_order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' The comparer is built from the clicked column index and the chosen order, then Sort
            ' applies it to the current items.
            lstMobile.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            lstMobile.Sort()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Sub LoadPropertyTable()
        Dim RsTmp As New ADODB.Recordset
        Try
            Dim sSQL As String
            cboProperty.Items.Clear()
            ' Fills the property combo in nBlock order with trimmed BlockDesc values.
            sSQL = "select BlockDesc from BlockNo order by nBlock"
            If ExecRS(sSQL, RsTmp) Then
                While RsTmp.EOF = False
                    cboProperty.Items.Add(RsTmp.Fields(0).Value.trim)
                    RsTmp.MoveNext()
                End While
                RsTmp.Close()
            End If
            ' When no rows are loaded, index 0 does not exist; the exception raised here is
            ' reported by the Catch below.
            cboProperty.SelectedIndex = 0
            RsTmp = Nothing
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Sub LoadDeptTable()
        Dim RsTmp As New ADODB.Recordset
        Try
            Dim sSQL As String
            cboDepartment.Items.Clear()
            ' Department names come from tbDivision sorted alphabetically; the add, update and
            ' delete handlers call this again, which resets the combo to its first entry.
            sSQL = "select Description from tbDivision order by Description"
            If ExecRS(sSQL, RsTmp) Then
                While RsTmp.EOF = False
                    cboDepartment.Items.Add(RsTmp.Fields(0).Value.trim)
                    RsTmp.MoveNext()
                End While
                RsTmp.Close()
            End If
            RsTmp = Nothing
            ' As with the property combo, an empty result makes this assignment raise and land in
            ' the Catch.
            cboDepartment.SelectedIndex = 0
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Sub ReloadChooseGroup()
        Dim RsTmp As New ADODB.Recordset
        Try
            Dim sSQL As String
            cboChooseGroup.Items.Clear()
            ' Lists each distinct group name once, for use as the filter in cboChooseGroup.
            sSQL = "select distinct sGroupName from tbPagingGroupDetail order by sGroupName"
            If ExecRS(sSQL, RsTmp) Then
                While RsTmp.EOF = False
                    cboChooseGroup.Items.Add(RsTmp.Fields(0).Value.trim)
                    RsTmp.MoveNext()
                End While
                RsTmp.Close()
            End If
            RsTmp = Nothing
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim RsTmp As New ADODB.Recordset
            Dim sSQL As String
            Dim sErrorDesc As String = ""
            ' The three required fields are checked in order, and focus moves to the first empty
            ' one before returning.
            If Trim(txtPagerNo.Text) = "" Then
                MsgBox("Please input the PagerNo !!")
                txtPagerNo.Focus()
                Exit Sub
            End If

            If Trim(txtPagingNumber.Text) = "" Then
                MsgBox("Please input the Pager Number !!")
                txtPagingNumber.Focus()
                Exit Sub
            End If

            If Trim(txtDescription.Text) = "" Then
                MsgBox("Please input the Description !!")
                txtDescription.Focus()
                Exit Sub
            End If

            ' A pager number counts as a duplicate only against non-Grp rows, using RIGHT for the
            ' same last-three-character test the list queries use.
            If RecExist("sPagerNo", "tbPagingGroup", "sPagerNo='" & SqlSafe(txtPagerNo.Text) & "' and right(sPagerNo,3) <>'Grp'") Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' N'...' literals carry text as Unicode for pager number, description, property and
            ' department; the calling number is written as a plain literal.
            sSQL = "Insert into tbPagingGroup (sPagerNo,sCallingNo,sPagingName,sProperty,sDepartment) VALUES (N'"
            sSQL = sSQL & SqlSafe(Trim(txtPagerNo.Text)) & "','" & SqlSafe(Trim(txtPagingNumber.Text)) & "',N'" & SqlSafe(Trim(txtDescription.Text)) & "',N'"
            sSQL = sSQL & SqlSafe(Trim(cboProperty.Text)) & "',N'" & SqlSafe(Trim(cboDepartment.Text)) & "')"
            If ExecQuery(sSQL, sErrorDesc) = False Then
                DisplayMessage(Me.Name + " Add : " & sSQL, "Err")
            End If

            ' The add post is sent once ExecQuery returns, with the trimmed calling number as
            ' maid_id.
            HttpPost("BravaZo.php", "maid_id=" & Trim(txtPagingNumber.Text) & "&action=add")

            DisplayMessage("Mobile Mobile added:" & txtPagerNo.Text & "-" & Trim(txtPagingNumber.Text) & "," & Trim(txtDescription.Text), "")
            ' Reloading rebuilds lstMobile from the table, so the new row appears with its
            ' database ID.
            ReloadMobile()
            LoadDeptTable()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim rstmp As New ADODB.Recordset
            Dim sSQL As String
            Dim sErrorDesc As String = ""
            If Trim(txtPagerNo.Text) = "" Then
                MsgBox("Please input the PagerNo !!")
                txtPagerNo.Focus()
                Exit Sub
            End If
            If Trim(txtPagingNumber.Text) = "" Then
                MsgBox("Please input the Pager Number !!")
                txtPagingNumber.Focus()
                Exit Sub
            End If

            If Trim(txtDescription.Text) = "" Then
                MsgBox("Please input the Description !!")
                txtDescription.Focus()
                Exit Sub
            End If

            sSQL = "Update tbPagingGroup Set sPagerNo = N'" & SqlSafe(Trim(txtPagerNo.Text)) & "', "
            sSQL = sSQL & "sCallingNo = '" & SqlSafe(Trim(txtPagingNumber.Text)) & "',"
            sSQL = sSQL & "sPagingName = N'" & SqlSafe(Trim(txtDescription.Text)) & "',"
            sSQL = sSQL & "sProperty=N'" & SqlSafe(Trim(cboProperty.Text)) & "',sDepartment=N'" & SqlSafe(Trim(cboDepartment.Text)) & "'"
            ' Only the row whose ID was copied into the ID box by the last selection is changed.
            sSQL = sSQL & " Where ID = " & ID.Text

            If ExecQuery(sSQL, sErrorDesc) = False Then
                DisplayMessage(Me.Name + " Add : " & sSQL, "Err")
            Else
                ' The endpoint is told about the change once tbPagingGroup is updated, with
                ' old_maid_id taken from the calling number at selection time.
                HttpPost("BravaZo.php", "maid_id=" & Trim(txtPagingNumber.Text) & "&old_maid_id=" & oldmaidid.Text & "&action=update")
            End If

            ' Membership rows are matched on the pager number as it was when selected, so a rename
            ' or new calling number carries into every group that holds this mobile.
            sSQL = "Update tbPagingGroupDetail Set sCallingNo = '" & SqlSafe(Trim(txtPagingNumber.Text)) & "',sPagerNo=N'" & SqlSafe(Trim(txtPagerNo.Text)) & "' Where sPagerNo = N'" & SqlSafe(oldPagerNo.Text) & "'"

            If ExecQuery(sSQL, sErrorDesc) = False Then
                DisplayMessage(Me.Name + " Add : " & sSQL, "Err")
            End If

            ' Call paths are matched the same way, so they follow a pager number rename.
            sSQL = "Update tbCallPath Set sPagerNo = N'" & SqlSafe(Trim(txtPagerNo.Text)) & "' Where sPagerNo = N'" & SqlSafe(oldPagerNo.Text) & "'"

            If ExecQuery(sSQL, sErrorDesc) = False Then
                DisplayMessage(Me.Name + " Add : " & sSQL, "Err")
            End If

            DisplayMessage("Mobile Mobile updated:" & txtPagerNo.Text & "-" & Trim(txtPagingNumber.Text) & "," & Trim(txtDescription.Text), "")
            ' The edit boxes, including oldPagerNo, keep their values after the reload until
            ' another row is selected.
            ReloadMobile()
            LoadDeptTable()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            Cursor = Cursors.WaitCursor
            ' sReportName and GetParameters are set before a new frmReport is created, with one
            ' empty string as the parameter list.
            sReportName = "PagingGroup.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add("")

            ' Closes the first open frmReport found, so the report is shown in a freshly created
            ' form.
            Dim openReportFrm As frmReport = Application.OpenForms().OfType(Of frmReport).FirstOrDefault()
            If openReportFrm IsNot Nothing Then
                openReportFrm.Close()
            End If

            Dim reportFrm As New frmReport
            reportFrm.Show()

            Cursor = Cursors.Default

            DisplayMessage("Mobile Mobile printed", "")
        Catch ex As Exception
            Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim sSQL As String = ""
        Dim sWhere As String = ""
        Dim sErrMsg As String = ""

        Dim lItm As ListViewItem
        Dim itmCtr As Short
        Dim sCallingNos As New List(Of String)

        itmCtr = 0
        Try
            ' Builds an SQL IN list from the ID in subitem 1 of each selected row, e.g. IDs 12, 15
            ' and 20 give "(12,15,20)".
            For Each lItm In lstMobile.SelectedItems
                If itmCtr = 0 Then
                    sWhere = "(" & lItm.SubItems(1).Text
                Else
                    sWhere = sWhere & "," & lItm.SubItems(1).Text
                End If

                ' One delete post is sent per selected row, using its calling number from subitem
                ' 3, after the table delete succeeds.
                sCallingNos.Add(lItm.SubItems(3).Text)
                itmCtr = itmCtr + 1
            Next
            ' With nothing selected the list becomes just ")", the delete fails in ExecQuery, and
            ' the error message path runs instead of any posts.
            sWhere = sWhere + ")"

            sSQL = "delete from tbPagingGroup where ID in " + sWhere
            If ExecQuery(sSQL, sErrMsg) = False Then
                DisplayMessage("frmMobile Delete function : " + sErrMsg, "")
            Else
                For Each sCallingNo As String In sCallingNos
                    HttpPost("BravaZo.php", "maid_id=" & sCallingNo & "&action=delete")
                    ' DoEvents between posts lets the form repaint while several rows are being
                    ' posted.
                    Application.DoEvents()
                Next
            End If

            ' The log message is written whether or not the delete succeeded, and the lists are
            ' reloaded either way.
            DisplayMessage("Mobile Deleted " + sSQL, "")
            ReloadMobile()
            LoadDeptTable()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs)
        HttpPost("BravaZo.php", "maid_id=" & Trim(txtPagingNumber.Text) & "&action=delete")
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Try
            Cursor = Cursors.WaitCursor
            ' Same report-opening steps as Button4, naming the group detail report.
            sReportName = "PagingGroupDetail.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add("")

            Dim openReportFrm As frmReport = Application.OpenForms().OfType(Of frmReport).FirstOrDefault()
            If openReportFrm IsNot Nothing Then
                openReportFrm.Close()
            End If

            Dim reportFrm As New frmReport
            reportFrm.Show()

            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Try
            Cursor = Cursors.WaitCursor
            ' Same report-opening steps, naming the by-mobile detail report.
            sReportName = "PagingGroupByMobileDetail.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add("")

            Dim openReportFrm As frmReport = Application.OpenForms().OfType(Of frmReport).FirstOrDefault()
            If openReportFrm IsNot Nothing Then
                openReportFrm.Close()
            End If

            Dim reportFrm As New frmReport
            reportFrm.Show()

            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub lstPagerNo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstPagerNo.SelectedIndexChanged
        Try
            Dim lstIndex As Integer

            If lstPagerNo.FocusedItem Is Nothing Then Exit Sub
            lstIndex = lstPagerNo.FocusedItem.Index
            lstPagerNo.Items.Item(lstIndex).Focused = True
            ' Copies the calling number and pager number into the membership boxes, ready for
            ' Button5 to add this mobile to the group named in txtGroupName.
            txtPagingNo.Text = lstPagerNo.Items.Item(lstIndex).SubItems.Item(2).Text
            txtPagerNo1.Text = lstPagerNo.Items.Item(lstIndex).SubItems.Item(1).Text
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub lstPagerNo_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstPagerNo.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader = lstPagerNo.Columns(e.Column)
            Dim sort_order As SortOrder

            If m_SortingColumn Is Nothing Then
                sort_order = SortOrder.Ascending
            Else
                If new_sorting_column.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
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

            If sort_order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            lstPagerNo.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            lstPagerNo.Sort()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub lstPageGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstPageGroup.SelectedIndexChanged
        Try
            Dim lstIndex As Integer

            If lstPageGroup.FocusedItem Is Nothing Then Exit Sub
            lstIndex = lstPageGroup.FocusedItem.Index
            lstPageGroup.Items.Item(lstIndex).Focused = True
            ' ID1 holds the tbPagingGroupDetail row ID that Button6 updates.
            ID1.Text = lstPageGroup.Items.Item(lstIndex).SubItems.Item(1).Text
            txtGroupName.Text = lstPageGroup.Items.Item(lstIndex).SubItems.Item(2).Text
            txtPagingNo.Text = lstPageGroup.Items.Item(lstIndex).SubItems.Item(3).Text
            txtPagerNo1.Text = lstPageGroup.Items.Item(lstIndex).SubItems.Item(4).Text
            ' The filter combo is given the row's group name, and Button6 and Button7 then reload
            ' the list using that text as the filter.
            cboChooseGroup.Text = lstPageGroup.Items.Item(lstIndex).SubItems.Item(2).Text
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub lstPageGroup_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstPageGroup.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader = lstPageGroup.Columns(e.Column)
            Dim sort_order As SortOrder

            If m_SortingColumn Is Nothing Then
                sort_order = SortOrder.Ascending
            Else
                If new_sorting_column.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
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

            If sort_order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            lstPageGroup.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            lstPageGroup.Sort()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        Dim SearchKey As String
        ' The search runs only when Enter is pressed, and an empty box reloads the full pager
        ' list.
        If e.KeyCode = Keys.Return Then
            SearchKey = txtSearch.Text

            If SearchKey <> "" Then
                ReloadPagerNo(txtSearch.Text)
            Else
                ReloadPagerNo()
            End If
        End If
    End Sub
    Private Sub Button5_Click_1(sender As Object, e As EventArgs) Handles Button5.Click
        Try
            Dim RsTmp As New ADODB.Recordset
            Dim sSQL As String
            Dim sErrorDesc As String = ""
            ' Group names must begin with an underscore; an empty name makes Substring raise, and
            ' the Catch reports it.
            If txtGroupName.Text.Substring(0, 1) <> "_" Then
                MsgBox("Please use the _ as the first character !!")
                txtGroupName.Focus()
                Exit Sub
            End If

            ' A duplicate is the same pager number already in the same group, and no Grp test is
            ' applied here.
            If RecExist("sPagerNo", "tbPagingGroupDetail", "sPagerNo='" & SqlSafe(txtPagerNo1.Text) & "' AND sGroupName='" & SqlSafe(txtGroupName.Text) & "'") Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            sSQL = "Insert into tbPagingGroupDetail (sGroupName,sCallingNo,sPagerNo) VALUES (N'"
            sSQL = sSQL & SqlSafe(Trim(txtGroupName.Text)) & "','" & SqlSafe(Trim(txtPagingNo.Text)) & "',N'" & SqlSafe(Trim(txtPagerNo1.Text)) & "')"
            If ExecQuery(sSQL, sErrorDesc) = False Then
                DisplayMessage(Me.Name + " Add : " & sSQL, "Err")
                ' On a failed insert the method returns before logging or reloading, so the lists
                ' stay as they were.
                Exit Sub
            End If

            DisplayMessage("Mobile Group added:" & txtGroupName.Text & "-" & Trim(txtPagingNo.Text) & "," & Trim(txtPagerNo1.Text), "")
            ReloadPageGroup()
            ' The filter combo is rebuilt so a newly created group name becomes selectable.
            ReloadChooseGroup()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub cboChooseGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboChooseGroup.SelectedIndexChanged
        ' "*" means show every group, and any other text filters to that exact trimmed group name.
        If cboChooseGroup.Text = "*" Then
            ReloadPageGroup("")
        Else
            ReloadPageGroup(Trim(cboChooseGroup.Text))
        End If
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            Dim rstmp As New ADODB.Recordset
            Dim sSQL As String
            Dim sErrorDesc As String = ""

            ' Only calling number and pager number are rewritten, for the row whose ID is in ID1;
            ' the group name stays as stored.
            sSQL = "Update tbPagingGroupDetail Set sCallingNo = '" & SqlSafe(Trim(txtPagingNo.Text)) & "',sPagerNo=N'" & SqlSafe(Trim(txtPagerNo1.Text)) & "'  where ID = " & ID1.Text
            If ExecQuery(sSQL, sErrorDesc) = False Then
                DisplayMessage(Me.Name + " Add : " & sSQL, "Err")
                Exit Sub
            End If
            DisplayMessage("Mobile Group updated:" & txtGroupName.Text & "-" & Trim(txtPagingNo.Text) & "," & Trim(txtPagerNo1.Text), "")
            ' Reloads using the filter combo's current text as the group filter, so an empty combo
            ' shows all groups.
            ReloadPageGroup(cboChooseGroup.Text)
            ReloadChooseGroup()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim sSQL As String = ""
        Dim sWhere As String = ""
        Dim sErrMsg As String = ""

        Dim lItm As ListViewItem
        Dim itmCtr As Short

        itmCtr = 0
        Try
            ' Builds the ID IN list from subitem 1, taking each selected item by its running
            ' position in SelectedItems.
            For Each lItm In lstPageGroup.SelectedItems
                If itmCtr = 0 Then
                    sWhere = "(" & lstPageGroup.SelectedItems(itmCtr).SubItems(1).Text
                Else
                    sWhere = sWhere & "," & lstPageGroup.SelectedItems(itmCtr).SubItems(1).Text
                End If

                Application.DoEvents()
                itmCtr = itmCtr + 1
            Next
            sWhere = sWhere + ")"

            ' A failed delete returns before the lists are reloaded; on success both the group
            ' list and the filter combo are refreshed, so a group whose last member was removed
            ' drops out of the combo.
            sSQL = "delete from tbPagingGroupDetail where ID in " + sWhere
            If ExecQuery(sSQL, sErrMsg) = False Then
                DisplayMessage("frmMobile Delete function : " + sErrMsg, "")
                Exit Sub
            End If

            DisplayMessage("Mobile Group Deleted " + sSQL, "")
            ReloadPageGroup(cboChooseGroup.Text)
            ReloadChooseGroup()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + Reflection.MethodBase.GetCurrentMethod().Name + " :" & ex.Message, "Err")
        End Try
    End Sub
End Class
