Imports ADODB
''' <summary>
''' Windows form for managing security user groups, the functions each group may use, and user
''' logins. Its list views, combo boxes and check boxes are filled from and written back to the
''' tbSecurity tables through ExecRS and ExecQuery.
''' </summary>
Public Class frmUserLogin
    ''' <summary>
    ''' Relabels tabs, group boxes, labels, buttons and list view column headers when iLanguage is
    ''' Simplified or Traditional Chinese. Any other value leaves the designer text unchanged.
    ''' Columns are addressed by index, so this must run after the column sets exist.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "用户管理"
                Me.TabPage1.Text = "用户群组"
                Me.TabPage3.Text = "用户"

                Me.GroupBox2.Text = "用户群组"
                Me.GroupBox3.Text = "用户明细"

                Me.Label3.Text = "群组代码"
                Me.Label4.Text = "群组描述"

                Me.lstUserGroup.Columns(1).Text = "群组代码"
                Me.lstUserGroup.Columns(2).Text = "描述"

                Me.ListView1.Columns(2).Text = "描述"

                Me.Button4.Text = "全选"
                Me.Button5.Text = "取消"

                Me.Button1.Text = "添加"
                Me.Button2.Text = "删除"
                Me.Button3.Text = "更新"
                Me.Button6.Text = "密码"

                Me.ListView2.Columns(1).Text = "用户ID"
                Me.ListView2.Columns(2).Text = "姓名"

                Me.Label5.Text = "用户ID"
                Me.Label6.Text = "姓名"
                Me.Label7.Text = "部门"
                Me.Label8.Text = "密码"
                Me.Label9.Text = "确认密码"
                Me.Label11.Text = "用户群组"
                Me.GroupBox1.Text = "允许显示任务列表"

            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "使用者管理"
                Me.TabPage1.Text = "使用者群組"
                Me.TabPage3.Text = "使用者"

                Me.GroupBox2.Text = "使用者群組"
                Me.GroupBox3.Text = "使用者詳細資料"

                Me.Label3.Text = "群組編號"
                Me.Label4.Text = "群組描述"

                Me.lstUserGroup.Columns(1).Text = "群組編號"
                Me.lstUserGroup.Columns(2).Text = "描述"

                Me.ListView1.Columns(2).Text = "描述"

                Me.Button4.Text = "全選"
                Me.Button5.Text = "取消"

                Me.Button1.Text = "新增"
                Me.Button2.Text = "刪除"
                Me.Button3.Text = "更新"
                Me.Button6.Text = "密碼"

                Me.ListView2.Columns(1).Text = "使用者ID"
                Me.ListView2.Columns(2).Text = "姓名"

                Me.Label5.Text = "使用者ID"
                Me.Label6.Text = "姓名"
                Me.Label7.Text = "部門"
                Me.Label8.Text = "密碼"
                Me.Label9.Text = "確認密碼"
                Me.Label11.Text = "使用者群組"
                Me.GroupBox1.Text = "允許顯示工作清單"

            End If
        Catch ex As System.Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Escapes a value for a single-quoted SQL literal by doubling backslashes and single quotes,
    ''' for example O'Neil becomes O''Neil. Appending "" turns Nothing into an empty string before
    ''' Replace runs.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue & "", "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Turns text into a numeric SQL literal. Surrounding blanks are trimmed first, so " 42 " gives
    ''' 42, while "abc" or an empty box gives the literal NULL. This keeps the concatenated
    ''' statements well-formed.
    ''' </summary>
    Private Function SqlNumber(ByVal sValue As String) As String
        Dim lValue As Long
        If Long.TryParse(Trim(sValue & ""), lValue) Then
            Return lValue.ToString()
        End If
        Return "NULL"
    End Function

    ''' <summary>
    ''' Loads the function list, groups, users and job types in that order, then sets up the
    ''' display-job choices. Each loader catches and reports its own errors, so one failing query
    ''' does not stop the later ones.
    ''' </summary>
    Private Sub frmUserLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ApplyLanguage()
            ReloadFunctionList()
            ReloadGroupList()
            ReloadUserList()
            ReloadJobType()
            ' UCase makes the comparison case-insensitive, so only the VENDOR login sees the
            ' password button. It also sees the bulk-encrypt button, but only when
            ' iEncryptPassword is "1".
            If UCase(g_UserID) = "VENDOR" Then
                Button6.Visible = True
                If iEncryptPassword = "1" Then
                    Button7.Visible = True
                End If

            End If
            'With iEncryptPassword:0 for plain pawword,1 for encrypted
            'Display Jobs
            cboDisplayJob.Items.Clear()
            ' Each item starts with a code before the dash. Before(cboDisplayJob.Text, "-") saves
            ' that code to sShowAddedBy, and ListView2_SelectedIndexChanged maps codes 1 and 2
            ' back to indexes 1 and 2, with anything else landing on index 0.
            cboDisplayJob.Items.Add("3-All")
            cboDisplayJob.Items.Add("1-AddedBy User")
            cboDisplayJob.Items.Add("2-AddedBy Dept")
            cboDisplayJob.SelectedIndex = 0  'show all by default
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Shows one of the nine job type check boxes for each row of tbJobDetail, captioned with the
    ''' row's first two columns, ordered by sJobType. Check boxes beyond the row count keep their
    ''' designer visibility.
    ''' </summary>
    Sub ReloadJobType()
        Dim ssql As String
        Dim oRs As New ADODB.Recordset
        Dim iCount As Short = 0
        Dim uCheckBox As CheckBox() = {CheckBox1, CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox6, CheckBox7, CheckBox8, CheckBox9}

        Try
            ' The subquery appends the total row count to every row, giving the loop its bound
            ' without a separate query. Reading it at Fields(2) assumes tbJobDetail has exactly
            ' two columns of its own.
            ssql = "Select *,(select count(*) from tbjobDetail) from tbJobDetail " &
                   "order by sJobType"
            If ExecRS(ssql, oRs) Then
                ' The count is read from the first row only, and MoveNext advances one row per
                ' check box. With 3 rows, CheckBox1 to CheckBox3 get the three rows in sJobType
                ' order.
                For iCount = 0 To oRs.Fields(2).Value - 1
                    uCheckBox(iCount).Visible = True
                    uCheckBox(iCount).Text = oRs.Fields(0).Value.trim & " - " & oRs.Fields(1).Value.trim

                    oRs.MoveNext()
                Next
            End If
            oRs = Nothing
        Catch ex As System.Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Fills both the group list view and the user group combo from tbSecurityUserGroup. Combo
    ''' items are built as "id || description", and other handlers read the ID back by taking the
    ''' text before "||".
    ''' </summary>
    Sub ReloadGroupList()
        Dim sSql As String
        Dim oRs As New ADODB.Recordset
        Try
            sSql = "select * from tbSecurityUserGroup order by UserGroupId"
            If ExecRS(sSql, oRs) Then
                PortToListViewNew(Me.lstUserGroup, oRs, True, 0)
            End If

            ' The same query is run a second time so the combo loop gets its own recordset,
            ' starting from its first row.
            If ExecRS(sSql, oRs) Then
                cboUserGroup.Items.Clear()
                Do While Not oRs.EOF
                    cboUserGroup.Items.Add(oRs.Fields(0).Value & " || " & oRs.Fields(1).Value)
                    oRs.MoveNext()
                Loop
            End If

        Catch ex As System.Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Produces the next group ID as the current maximum UserGroupId plus one; a maximum of 7 gives
    ''' 8. A return of 0 means the query failed or threw, and Button1_Click inserts with whatever
    ''' value comes back.
    ''' </summary>
    Private Function GetUserGroupID() As Integer
        Dim sSql As String
        Dim oRs As New ADODB.Recordset
        Try
            sSql = "Select Max(UserGroupId) from tbSecurityUserGroup"
            If ExecRS(sSql, oRs) Then
                If Not oRs Is Nothing Then
                    If Not oRs.EOF Then
                        GetUserGroupID = IIf(String.IsNullOrEmpty(oRs.Fields(0).Value.ToString), 1, oRs.Fields(0).Value) + 1
                        Exit Function
                    Else
                        GetUserGroupID = 1
                        Exit Function
                    End If
                Else
                    GetUserGroupID = 1
                    Exit Function
                End If
            Else
                GetUserGroupID = 0
            End If

        Catch ex As System.Exception
            GetUserGroupID = 0
        End Try
    End Function
    ''' <summary>
    ''' Copies the focused group's code and description into the edit boxes. It then checks exactly
    ''' the functions linked to that group in tbSecurityUserGroupFunction. lblGroupCodeSelected
    ''' keeps the code that Button3_Click later updates.
    ''' </summary>
    Private Sub lstUserGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstUserGroup.SelectedIndexChanged
        If Me.lstUserGroup.FocusedItem Is Nothing Then Exit Sub
        Dim iItemIndex As Integer = Me.lstUserGroup.FocusedItem.Index
        Dim sSql As String
        Dim oRs As New ADODB.Recordset
        Dim sSelFunction As String
        Try
            lblGroupCodeSelected.Text = Me.lstUserGroup.Items(iItemIndex).SubItems(1).Text
            txtGCode.Text = Me.lstUserGroup.Items(iItemIndex).SubItems(1).Text
            txtGDesc.Text = Me.lstUserGroup.Items(iItemIndex).SubItems(2).Text

            ' SubItems(1) holds the group code shown in the list, so the lookup uses the displayed
            ' code, not the item's position.
            sSql = "Select FunctionId from tbSecurityUserGroupFunction where UserGroupId = " & SqlNumber(txtGCode.Text)
            If ExecRS(sSql, oRs) Then
                Dim i As Integer
                ' Every check is cleared first, so functions of the previously selected group do
                ' not stay ticked when the new group has fewer or none.
                For i = 0 To Me.ListView1.Items.Count - 1
                    Me.ListView1.Items(i).Checked = False
                Next
                ' Each list item rewinds the recordset with MoveFirst and scans all linked
                ' function IDs. The cost is items times rows: 20 functions and 5 links means 100
                ' comparisons. Trim removes padding from the stored FunctionId before the text
                ' compare.
                If Not oRs.EOF Then
                    For i = 0 To Me.ListView1.Items.Count - 1
                        oRs.MoveFirst()
                        Do While Not oRs.EOF
                            sSelFunction = Trim(oRs.Fields(0).Value)
                            If Me.ListView1.Items(i).SubItems(1).Text = sSelFunction Then
                                Me.ListView1.Items(i).Checked = True
                            End If
                            oRs.MoveNext()
                        Loop
                    Next
                End If
                oRs.Close()
                oRs = Nothing
            End If
        Catch ex As System.Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Fills ListView1 with every row of tbSecurityFunction ordered by FunctionId. SubItems(1) of
    ''' each item is the function ID that the group handlers compare and insert.
    ''' </summary>
    Sub ReloadFunctionList()
        Dim sSql As String
        Dim oRs As New ADODB.Recordset
        Try
            sSql = "Select * from tbSecurityFunction order by FunctionId"
            If ExecRS(sSql, oRs) Then
                PortToListViewNew(Me.ListView1, oRs, True, 0)
            End If
            oRs = Nothing
        Catch ex As System.Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Ticks every function in ListView1. Nothing is saved until Add or Update is clicked on the
    ''' group tab.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Dim i As Integer
            For i = 0 To Me.ListView1.Items.Count - 1
                Me.ListView1.Items(i).Checked = True
            Next
        Catch ex As System.Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim i As Integer
        For i = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(i).Checked = False
        Next
    End Sub
    ''' <summary>
    ''' Fills ListView2 with only ID and name. The remaining user fields are fetched per user when a
    ''' row is selected.
    ''' </summary>
    Sub ReloadUserList()
        Dim sSql As String
        Dim oRs As New ADODB.Recordset
        Try
            sSql = "Select sUserID,sUserName from tbSecurityUser order by sUserID"
            If ExecRS(sSql, oRs) Then
                PortToListViewNew(Me.ListView2, oRs, True, 0)
            End If
        Catch ex As System.Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Loads the focused user's stored record into the edit controls. Password, department,
    ''' display-job choice, refresh time, job type checks and user group all come from a fresh query
    ''' by user ID, not from the list row.
    ''' </summary>
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        If ListView2.FocusedItem Is Nothing Then Exit Sub
        Dim iItemIndex As Integer = ListView2.FocusedItem.Index
        Dim sSql As String
        Dim oRs As New ADODB.Recordset
        Dim uCheckBox As CheckBox() = {CheckBox1, CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox6, CheckBox7, CheckBox8, CheckBox9}
        Try
            lblID.Text = ListView2.Items(iItemIndex).SubItems(1).Text
            txtUserID.Text = ListView2.Items(iItemIndex).SubItems(1).Text
            txtName.Text = ListView2.Items(iItemIndex).SubItems(2).Text
            ' The ID shown in column 1 is the key. lblID keeps it unchanged even if txtUserID is
            ' later edited, which lets Button3_Click rename a user.
            sSql = "Select * from tbSecurityUser where sUserId = '" & SqlText(txtUserID.Text) & "'"
            If ExecRS(sSql, oRs) Then
                txtPassword.Text = Trim(oRs.Fields("sUserPassword").Value & "")
                txtcpassword.Text = Trim(oRs.Fields("sUserPassword").Value & "")
                ' The loaded password text is stored in Tag so Button3_Click can tell whether it
                ' was edited. An untouched encrypted value is written back as is, not encrypted a
                ' second time.
                txtPassword.Tag = txtPassword.Text
                txtDeptCode.Text = Trim(oRs.Fields("sDept").Value & "")

                ' Stored codes 1 and 2 select the matching combo index. Any other value, including
                ' 3, selects index 0, the "3-All" item.
                If Trim(oRs.Fields("sShowAddedBy").Value) = "1" Then
                    cboDisplayJob.SelectedIndex = 1
                ElseIf Trim(oRs.Fields("sShowAddedBy").Value) = "2" Then
                    cboDisplayJob.SelectedIndex = 2
                Else
                    cboDisplayJob.SelectedIndex = 0
                End If
                txtRefreshTimer.Text = Trim(oRs.Fields("RefreshTime").Value & "")

                Dim i As Integer
                ' All nine check boxes are cleared before the record's JobType1 to JobType9
                ' columns are applied. Check box i takes column JobType(i+1).
                For i = 0 To uCheckBox.Count - 1
                    uCheckBox(i).Checked = False
                Next
                Dim sUserGroupSelected As String
                If Not oRs.EOF Then
                    For i = 0 To uCheckBox.Count - 1
                        uCheckBox(i).Checked = oRs.Fields("JobType" & i + 1).Value
                    Next
                    sUserGroupSelected = oRs.Fields("UserGroupId").Value

                    'Try to find a usergroupname based on the usergroupID
                    For i = 0 To cboUserGroup.Items.Count - 1
                        ' Combo items have the form "id || description", so the text before "||",
                        ' trimmed, is compared with the user's UserGroupId. If nothing matches,
                        ' the combo keeps its previous selection.
                        If Before(cboUserGroup.Items(i), "||").Trim = sUserGroupSelected Then
                            cboUserGroup.SelectedIndex = i
                            Exit For
                        End If
                    Next
                End If
                oRs.Close()
                oRs = Nothing
            End If
        Catch ex As System.Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' The column currently carrying a sort marker. It is shared by the column-click handlers of
    ''' all three list views, so a click in one list strips the marker from the last sorted column
    ''' in any of them.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Toggles the sort direction when the same column is clicked again and starts ascending for a
    ''' new column. The direction is recorded as a "&gt; " or "&lt; " prefix on the header text.
    ''' Clicking Name three times gives "&gt; Name", "&lt; Name", "&gt; Name".
    ''' </summary>
    Private Sub ListView2_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader =
                Me.ListView2.Columns(e.Column)

            Dim sort_order As System.Windows.Forms.SortOrder
            ' With no column sorted yet there is no prefix to strip, so this branch only picks
            ' ascending.
            If m_SortingColumn Is Nothing Then
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            Else
                ' See if this is the same column.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    sort_order = SortOrder.Ascending
                End If
                ' Removes the two-character prefix from the previously marked column before the
                ' new marker is added, so prefixes never pile up on a header.
                m_SortingColumn.Text =
                    m_SortingColumn.Text.Substring(2)
            End If
            ' Display the new sort order.
            m_SortingColumn = new_sorting_column
            ' The marker direction is read back on the next click: "> " means the current sort is
            ' ascending, so the same column then flips to descending.
            If sort_order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If
            ' Create a comparer.
            Me.ListView2.ListViewItemSorter =
                New ListViewComparer(e.Column, sort_order)
            ' Sort.
            Me.ListView2.Sort()
        Catch ex As System.Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Same toggle as ListView2_ColumnClick, applied to the group list. It shares m_SortingColumn
    ''' with the other two list views.
    ''' </summary>
    Private Sub lstUserGroup_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lstUserGroup.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader =
                Me.lstUserGroup.Columns(e.Column)

            Dim sort_order As System.Windows.Forms.SortOrder
            If m_SortingColumn Is Nothing Then
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            Else
                ' See if this is the same column.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    sort_order = SortOrder.Ascending
                End If
                m_SortingColumn.Text =
                    m_SortingColumn.Text.Substring(2)
            End If
            ' Display the new sort order.
            m_SortingColumn = new_sorting_column
            If sort_order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If
            ' Create a comparer.
            Me.lstUserGroup.ListViewItemSorter =
                New ListViewComparer(e.Column, sort_order)
            ' Sort.
            Me.lstUserGroup.Sort()
        Catch ex As System.Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Same toggle as ListView2_ColumnClick, applied to the function list. Sorting changes item
    ''' order but not checks, since they stay on their items.
    ''' </summary>
    Private Sub ListView1_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader =
                Me.ListView1.Columns(e.Column)

            Dim sort_order As System.Windows.Forms.SortOrder
            If m_SortingColumn Is Nothing Then
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            Else
                ' See if this is the same column.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    sort_order = SortOrder.Ascending
                End If
                m_SortingColumn.Text =
                    m_SortingColumn.Text.Substring(2)
            End If
            ' Display the new sort order.
            m_SortingColumn = new_sorting_column
            If sort_order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If
            ' Create a comparer.
            Me.ListView1.ListViewItemSorter =
                New ListViewComparer(e.Column, sort_order)
            ' Sort.
            Me.ListView1.Sort()
        Catch ex As System.Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Adds a record depending on the active tab. Tab 0 inserts a new group with its checked
    ''' functions. Tab 1 inserts a user after checking for an empty ID, a password mismatch and an
    ''' existing ID, in that order.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim oRs As New ADODB.Recordset
        Dim sSql As String
        Dim sErrmsg As String = ""
        Dim iUserGroupId As Integer

        Try
            If Me.TabControl1.SelectedIndex = 0 Then
                If txtGDesc.Text = "" Then
                    MessageBox.Show(Me, "Invalid User Group", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Else
                    ' The new ID is computed as the current maximum plus one just before the
                    ' insert. Two clients adding at once could compute the same value.
                    iUserGroupId = GetUserGroupID()
                    sSql = "Insert Into tbSecurityUserGroup values(" & iUserGroupId & ", '" & SqlText(txtGDesc.Text.Trim()) & "')"
                    If Not ExecQuery(sSql, sErrmsg) Then
                        DisplayMessage("tbSecurityUserGroup Add function : " & sErrmsg, "Err")
                    End If
                    ' Clears any function links already stored under the new ID before the checked
                    ' functions are inserted, so the group ends up with exactly the ticked set.
                    sSql = "Delete From tbSecurityUserGroupFunction where UserGroupId = " & iUserGroupId
                    If Not ExecQuery(sSql, sErrmsg) Then
                        DisplayMessage("tbSecurityUserGroup Add function : " & sErrmsg, "Err")
                    End If
                    Dim Item2 As Object
                    Dim i As Integer
                    For Each Item2 In Me.ListView1.CheckedItems
                        ' The counter i walks CheckedItems in step with the For Each, so each
                        ' insert takes the function ID from SubItems(1) of the next checked item.
                        sSql = "Insert into tbSecurityUserGroupFunction Values (" & iUserGroupId & "," & SqlNumber(Me.ListView1.CheckedItems(i).SubItems(1).Text) & ")"
                        If Not ExecQuery(sSql, sErrmsg) Then
                            DisplayMessage("tbSecurityUserGroup Add function : " & sErrmsg)
                        End If
                        i = i + 1
                    Next
                    ' Logs only the last statement built, together with the current login.
                    DisplayMessage("Security Function Add " & sSql & " - " & g_UserID)
                    ReloadFunctionList()
                    ReloadGroupList()
                    txtGCode.Text = ""
                    txtGDesc.Text = ""
                End If
            ElseIf Me.TabControl1.SelectedIndex = 1 Then
                If txtUserID.Text = "" Then
                    MessageBox.Show(Me, "Invalid User ID", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' The plain text of both boxes must match before anything else is checked,
                ' including whether the ID already exists.
                If Not (txtPassword.Text = txtcpassword.Text) Then
                    MessageBox.Show(Me, "Password and confirm Password does not match! Please re-enter", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtcpassword.Focus()
                    Exit Sub
                End If

                ' Matches on the trimmed ID, which is also the value inserted, so " bob" and "bob"
                ' count as duplicates.
                If RecExist("sUserId", "tbSecurityUser", "sUserId='" & SqlText(Trim(txtUserID.Text)) & "'") = True Then
                    MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                Dim sPassword As String
                ' With encryption on, the key is a fixed prefix plus the lowercased user ID.
                ' Button3_Click, Button6_Click and Button7_Click build the same key, so IDs
                ' differing only in case share a key.
                If iEncryptPassword = 0 Then  'Plain password used
                    sPassword = txtPassword.Text
                Else ' encrypted password used
                    sPassword = Crypto.Encrypt(txtPassword.Text, "vms123" & txtUserID.Text.ToLower)
                End If
                ' The insert lists values by position, so the order must match the column order of
                ' tbSecurityUser. Group ID, department and display-job code come from the combos'
                ' text before "||" and before "-".
                sSql = "Insert into tbSecurityUser values('" & SqlText(Trim(txtUserID.Text)) & "','" & SqlText(Trim(txtName.Text)) & "','" & SqlText(sPassword) & "'," &
                       SqlNumber(Before(cboUserGroup.Text, "||").Trim) & ",'" & SqlText(txtDeptCode.Text.Trim()) & "','" & SqlText(Before(cboDisplayJob.Text, "-")) & "','3',"
                ' Each job type is written as the numeric CheckState value: 0 for unchecked, 1 for
                ' checked. The order follows JobType1 to JobType9 as
                ' ListView2_SelectedIndexChanged reads them.
                sSql = sSql & CheckBox1.CheckState & ","
                sSql = sSql & CheckBox2.CheckState & ","
                sSql = sSql & CheckBox3.CheckState & ","
                sSql = sSql & CheckBox4.CheckState & ","
                sSql = sSql & CheckBox5.CheckState & ","
                sSql = sSql & CheckBox6.CheckState & ","
                sSql = sSql & CheckBox7.CheckState & ","
                sSql = sSql & CheckBox8.CheckState & ","
                sSql = sSql & CheckBox9.CheckState & ","
                ' Today's date is written twice as dd/MM/yyyy text, between fixed flag values. An
                ' empty or non-numeric refresh time becomes NULL through SqlNumber.
                sSql = sSql & "1,'" & Now.ToString("dd/MM/yyyy") & "','" & Now.ToString("dd/MM/yyyy") & "',1,1,1,1,1,1," & SqlNumber(txtRefreshTimer.Text.Trim()) & ")"
                If Not ExecQuery(sSql, sErrmsg) Then
                    DisplayMessage("frmSecurity Add usergroup : " & sErrmsg, "Err")
                    Exit Sub
                End If

                DisplayMessage("User Login added:" & Trim(txtUserID.Text) & "-" & Trim(txtName.Text) & "," & Before(cboUserGroup.Text, "||").Trim)
                ReloadUserList()
            End If
        Catch ex As System.Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Deletes every selected row on the active tab. Selected codes are joined into an IN list, so
    ''' groups 3 and 5 give "(3,5)" and users a and b give "('a','b')".
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim sSelCodes As String = ""
        Dim strxsql As String
        Dim sErrMsg As String = ""
        Dim i As Short = 0
        Try
            If Me.TabControl1.SelectedIndex = 0 Then
                Dim Item1 As ListViewItem
                ' The counter i indexes SelectedItems alongside the For Each, and its first value
                ' decides whether the opening parenthesis is written.
                For Each Item1 In Me.lstUserGroup.SelectedItems
                    If i = 0 Then
                        sSelCodes = "(" & SqlNumber(Me.lstUserGroup.SelectedItems(i).SubItems(1).Text)
                    Else
                        sSelCodes = sSelCodes & "," & SqlNumber(Me.lstUserGroup.SelectedItems(i).SubItems(1).Text)
                    End If
                    i += 1
                Next
                sSelCodes = sSelCodes & ")"

                ' Group rows are deleted before their function links. A failure on either is
                ' reported, and the second delete still runs.
                strxsql = "Delete From tbSecurityUserGroup where UserGroupId in " & sSelCodes
                If Not ExecQuery(strxsql, sErrMsg) Then
                    DisplayMessage("tbSecurityUserGroup Delete function : " & sErrMsg)
                End If
                strxsql = "Delete From tbSecurityUserGroupFunction where UserGroupId in " & sSelCodes
                If Not ExecQuery(strxsql, sErrMsg) Then
                    DisplayMessage("tbSecurityUserGroup Delete function : " & sErrMsg)
                End If
                ReloadFunctionList()
                ReloadGroupList()
                txtGCode.Text = ""
                txtGDesc.Text = ""
            ElseIf Me.TabControl1.SelectedIndex = 1 Then
                Dim Item2 As ListViewItem
                ' User IDs are quoted one by one with SqlText, and the closing quote and
                ' parenthesis are added after the loop.
                For Each Item2 In Me.ListView2.SelectedItems
                    If i = 0 Then
                        sSelCodes = "('" & SqlText(Me.ListView2.SelectedItems(i).SubItems(1).Text)
                    Else
                        sSelCodes = sSelCodes & "','" & SqlText(Me.ListView2.SelectedItems(i).SubItems(1).Text)
                    End If
                    i += 1
                Next
                sSelCodes = sSelCodes & "')"

                strxsql = "Delete From tbSecurityUser Where sUserId in " & sSelCodes

                If Not ExecQuery(strxsql, sErrMsg) Then
                    DisplayMessage("tbSecurityUser Delete function : " & sErrMsg)
                    Exit Sub
                End If
                DisplayMessage("User Login deleted:" & strxsql)
                ReloadUserList()
            End If
        Catch ex As System.Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Saves edits for the active tab. On the group tab, the selected group's function links are
    ''' replaced with the currently checked functions. On the user tab, every editable column of the
    ''' user chosen in ListView2 is rewritten.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim oRs As New ADODB.Recordset
        Dim strxsql As String
        Dim sErrmsg As String = ""

        Try
            If Me.TabControl1.SelectedIndex = 0 Then
                'Delete from tbSecurityUserGroupFunction all the associated usergroupID
                strxsql = "Delete From tbSecurityUserGroupFunction where UserGroupId = " & SqlNumber(lblGroupCodeSelected.Text)
                ' The delete-then-insert order makes the stored links equal the ticked set.
                ' Unticked functions disappear and no link is duplicated.
                If Not ExecQuery(strxsql, sErrmsg) Then
                    DisplayMessage("tbSecurityUserGroup Add function : " & sErrmsg, "Err")
                End If
                Dim Item2 As Object
                Dim i As Integer
                For Each Item2 In Me.ListView1.CheckedItems
                    ' lblGroupCodeSelected is set only by lstUserGroup_SelectedIndexChanged, so
                    ' the group being updated is the last one clicked, whatever txtGCode now
                    ' holds.
                    strxsql = "Insert into tbSecurityUserGroupFunction Values (" & SqlNumber(lblGroupCodeSelected.Text) & "," & SqlNumber(Me.ListView1.CheckedItems(i).SubItems(1).Text) & ")"
                    If Not ExecQuery(strxsql, sErrmsg) Then
                        DisplayMessage("tbSecurityUserGroup Add function : " & sErrmsg)
                    End If
                    i = i + 1
                Next
                ReloadFunctionList()
                ReloadGroupList()
                txtGCode.Text = ""
                txtGDesc.Text = ""
            ElseIf Me.TabControl1.SelectedIndex = 1 Then
                ' Only the two password boxes are compared. Other fields are sent as typed, with
                ' numeric ones passed through SqlNumber.
                If txtPassword.Text <> txtcpassword.Text Then
                    MessageBox.Show(Me, "Password and confirm Password does not match! Please re-enter", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtcpassword.Focus()
                    Exit Sub
                End If
                Dim sPassword As String
                'iEncryptPassword 0 for plain pawword,1 for encrypted
                If iEncryptPassword = 0 Then  'Plain password used
                    ' In plain mode the password is trimmed before saving. In encrypted mode the
                    ' untrimmed text is encrypted.
                    sPassword = txtPassword.Text.Trim
                ElseIf txtPassword.Text = txtPassword.Tag Then ' unchanged: still the stored, encrypted text
                    sPassword = txtPassword.Text
                Else ' encrypted password used
                    sPassword = Crypto.Encrypt(txtPassword.Text, "vms123" & txtUserID.Text.ToLower)
                End If
                ' sUserId is set from the edit box while the WHERE clause uses lblID, so changing
                ' the ID text renames the user.
                strxsql = "update tbSecurityUser set sUserId = '" & SqlText(txtUserID.Text.Trim) & "', sUserName = '" & SqlText(Trim(txtName.Text)) & "'," & _
                        "sUserPassword = '" & SqlText(sPassword) & "'," &
                        "UserGroupID = " & SqlNumber(Before(cboUserGroup.Text, "||").Trim) & ",sDept = '" & SqlText(txtDeptCode.Text.Trim()) & "',sShowAddedBy='" & SqlText(Before(cboDisplayJob.Text, "-")) & "'"
                strxsql = strxsql & ",JobType1=" & CheckBox1.CheckState
                strxsql = strxsql & ",JobType2=" & CheckBox2.CheckState
                strxsql = strxsql & ",JobType3=" & CheckBox3.CheckState
                strxsql = strxsql & ",JobType4=" & CheckBox4.CheckState
                strxsql = strxsql & ",JobType5=" & CheckBox5.CheckState
                strxsql = strxsql & ",JobType6=" & CheckBox6.CheckState
                strxsql = strxsql & ",JobType7=" & CheckBox7.CheckState
                strxsql = strxsql & ",JobType8=" & CheckBox8.CheckState
                strxsql = strxsql & ",JobType9=" & CheckBox9.CheckState
                strxsql = strxsql & ",RefreshTime=" & SqlNumber(txtRefreshTimer.Text.Trim())
                ' lblID holds the ID loaded by the last ListView2 selection, which keeps the
                ' target row fixed even when the ID itself is edited.
                strxsql = strxsql & " where sUserId = '" & SqlText(lblID.Text) & "'"
                If Not ExecQuery(strxsql, sErrmsg) Then
                    DisplayMessage("tbSecurityUserGroup Add function : " & sErrmsg)
                    Exit Sub
                End If
                DisplayMessage("User Login updated:" & Trim(txtUserID.Text) & "-" & Trim(txtName.Text) & "," & Before(cboUserGroup.Text, "||").Trim)
                ReloadUserList()
            End If
        Catch ex As System.Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the password in the edit box. In encrypted mode it is decrypted with the same ID-based
    ''' key used for saving.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If iEncryptPassword = 0 Then
            MsgBox(txtPassword.Text)
        Else
            MsgBox(Crypto.Decrypt(txtPassword.Text, "vms123" & txtUserID.Text.ToLower))
        End If
    End Sub

    ''' <summary>
    ''' Encrypts every stored password in one pass after a Yes/No confirmation. Rows whose password
    ''' ends in "=" are skipped, so running it again leaves those values as they are.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Try
            'Then encrypt all user passwords
            If MessageBox.Show("You are going to encrypt all user passwords. " & vbCrLf & "Are you sure to continue ?", "Question", MessageBoxButtons.YesNo) = DialogResult.No Then
                Exit Sub
            End If
            Dim strxsql As String
            Dim objRecordsetFrom As New ADODB.Recordset
            Dim sPassword As String
            Dim sEncryptedPassword As String
            Dim sErrMsg As String = ""
            ' Ordering by sUserName only fixes the visiting order. Each row is updated by its own
            ' sUserID.
            strxsql = "Select * from tbSecurityUser order by sUserName"
            If (Common.ExecRS(strxsql, objRecordsetFrom)) Then
                If Not objRecordsetFrom.EOF Then
                    Do While Not objRecordsetFrom.EOF
                        sPassword = objRecordsetFrom.Fields("sUserPassword").Value.trim
                        ' A trailing "=" is taken as the sign of an already encrypted value. A
                        ' plain password that happens to end in "=" is therefore left unencrypted.
                        If Microsoft.VisualBasic.Right(sPassword, 1) <> "=" Then
                            ' The key is built from the row's own sUserId lowercased, matching the
                            ' key Button1_Click and Button3_Click use. The result of each update
                            ' is not checked, so one failing row does not stop the loop.
                            sEncryptedPassword = Crypto.Encrypt(sPassword, "vms123" & objRecordsetFrom.Fields("sUserId").Value.ToLower)
                            strxsql = "Update tbSecurityUser set sUserPassword ='" & SqlText(sEncryptedPassword) & "' where sUserID='" & SqlText(objRecordsetFrom.Fields("sUserId").Value & "") & "'"
                            Common.ExecQuery(strxsql, sErrMsg)
                        End If
                        objRecordsetFrom.MoveNext()
                    Loop
                End If
                objRecordsetFrom = Nothing
            End If

        Catch ex As System.Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

End Class
