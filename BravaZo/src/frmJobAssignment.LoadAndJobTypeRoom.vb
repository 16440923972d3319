' Manages the job-assignment form and its first tab, which maps a room plus a job type to a call
' path stored in tbRoomEscalationDetail. On Load, the captions are localized, every lookup combo
' is filled from the database, and the room/job-type list is loaded; changing tabs calls the
' reload method for the selected tab. Picking a single row in lstExt or lstExtByJob copies its
' columns into the edit combos and a hidden ID label, then shows the steps of that call path. Add,
' Update and Delete build SQL from those controls, run it through ExecQuery and reload the list.
' Both column-click handlers sort through a ListViewComparer and share the m_SortingColumn field,
' whose header text carries a "> " or "< " marker.
Partial Public Class frmJobAssignment
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Retitles every tab, label, group box, button and list column in Simplified or Traditional
    ''' Chinese, depending on iLanguage. For any other language value, the captions set in the
    ''' designer stay as they are. Columns are addressed by fixed index. If a list has fewer columns
    ''' than an index used here, the call throws, the remaining captions are skipped, and the Catch
    ''' reports the error.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "任务分配"

                TabPage1.Text = "(3) 按任务类型+房间"
                TabPage2.Text = "(2) 按任务代码+房间"
                TabPage3.Text = "(1) 只按任务代码"
                TabPage4.Text = "(1) 按位置"
                TabPage7.Text = "PMSi通知"
                TabPage5.Text = "(2) 按位置任务类型"

                Label1.Text = "房间"
                Label2.Text = "任务类型"
                Label3.Text = "呼叫路径"
                GroupBox1.Text = "明细"
                GroupBox2.Text = "呼叫路径"
                ' Only columns 1 to 4 of each call-path detail list are retitled; column 0 keeps
                ' its designer caption.
                lstCallPathDetail.Columns.Item(1).Text = "层级"
                lstCallPathDetail.Columns.Item(2).Text = "开始时间"
                lstCallPathDetail.Columns.Item(3).Text = "结束时间"
                lstCallPathDetail.Columns.Item(4).Text = "接收者"
                ' In lstExt, column 4 holds the record ID (see lstExt_SelectedIndexChanged), so
                ' only columns 1 to 3 get display captions.
                lstExt.Columns.Item(1).Text = "房间"
                lstExt.Columns.Item(2).Text = "任务类型"
                lstExt.Columns.Item(3).Text = "呼叫路径"
                Button1.Text = "添加"
                Button2.Text = "更新"
                Button3.Text = "删除"
                Button4.Text = "按房间打印"
                Button5.Text = "按任务打印"
                Button6.Text = "批量创建/更新"

                Label5.Text = "任务代码"
                Label6.Text = "房间"
                Label4.Text = "呼叫路径"
                GroupBox4.Text = "明细"
                GroupBox10.Text = "呼叫路径"
                lstCallPathDetail2.Columns.Item(1).Text = "层级"
                lstCallPathDetail2.Columns.Item(2).Text = "开始时间"
                lstCallPathDetail2.Columns.Item(3).Text = "结束时间"
                lstCallPathDetail2.Columns.Item(4).Text = "接收者"
                ' In lstExtByJob, column 1 holds the record ID read by
                ' lstExtByJob_SelectedIndexChanged, so captions start at column 2.
                lstExtByJob.Columns.Item(2).Text = "房间"
                lstExtByJob.Columns.Item(3).Text = "任务类型"
                lstExtByJob.Columns.Item(4).Text = "呼叫路径"
                Button10.Text = "添加"
                Button9.Text = "更新"
                Button8.Text = "删除"
                Button11.Text = "按房间打印"
                Button12.Text = "按房间打印"

                Label8.Text = "任务代码"
                Label7.Text = "房间"
                Label9.Text = "呼叫路径"
                GroupBox6.Text = "明细"
                GroupBox11.Text = "呼叫路径"
                lstCallPathDetail3.Columns.Item(1).Text = "层级"
                lstCallPathDetail3.Columns.Item(2).Text = "开始时间"
                lstCallPathDetail3.Columns.Item(3).Text = "结束时间"
                lstCallPathDetail3.Columns.Item(4).Text = "接收者"
                lstByCode.Columns.Item(2).Text = "任务代码"
                lstByCode.Columns.Item(3).Text = "呼叫路径"
                lstByCode.Columns.Item(4).Text = "物业"
                Button16.Text = "添加"
                Button15.Text = "更新"
                Button14.Text = "删除"
                Button13.Text = "打印"

                Label10.Text = "任务代码"
                Label11.Text = "楼层"
                Label12.Text = "呼叫路径"
                GroupBox8.Text = "明细"
                GroupBox12.Text = "呼叫路径"
                lstCallPathDetail4.Columns.Item(1).Text = "层级"
                lstCallPathDetail4.Columns.Item(2).Text = "开始时间"
                lstCallPathDetail4.Columns.Item(3).Text = "结束时间"
                lstCallPathDetail4.Columns.Item(4).Text = "接收者"
                lstByLocation.Columns.Item(2).Text = "楼层"
                lstByLocation.Columns.Item(3).Text = "任务代码"
                lstByLocation.Columns.Item(4).Text = "呼叫路径"
                Button20.Text = "添加"
                Button19.Text = "更新"
                Button18.Text = "删除"
                Button17.Text = "打印"

                Label15.Text = "房间"
                Label14.Text = "类型"
                Label16.Text = "VIP"
                Label13.Text = "呼叫路径"
                GroupBox13.Text = "明细"
                lstPmsi.Columns.Item(2).Text = "房间"
                lstPmsi.Columns.Item(3).Text = "类型"
                lstPmsi.Columns.Item(4).Text = "VIP"
                lstPmsi.Columns.Item(5).Text = "呼叫路径"
                Button23.Text = "添加"
                Button22.Text = "更新"
                Button21.Text = "删除"
                Button7.Text = "打印"

                Label20.Text = "物业"
                Label19.Text = "任务类型"
                Label18.Text = "楼层"
                Label17.Text = "呼叫路径"
                GroupBox15.Text = "明细"
                GroupBox16.Text = "呼叫路径"
                lstCallPathDetail5.Columns.Item(1).Text = "层级"
                lstCallPathDetail5.Columns.Item(2).Text = "开始时间"
                lstCallPathDetail5.Columns.Item(3).Text = "结束时间"
                lstCallPathDetail5.Columns.Item(4).Text = "接收者"
                ' Column 5 is set before column 4 here; each assignment targets its own index, so
                ' the order has no effect.
                lstByLocationJobType.Columns.Item(2).Text = "楼层"
                lstByLocationJobType.Columns.Item(3).Text = "任务类型"
                lstByLocationJobType.Columns.Item(5).Text = "物业"
                lstByLocationJobType.Columns.Item(4).Text = "路径"
                Button24.Text = "添加"
                Button25.Text = "更新"
                Button26.Text = "删除"
                Button27.Text = "打印"
            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "工作分配"

                TabPage1.Text = "(3) 依工作類型+房間"
                TabPage2.Text = "(2) 依工作編號+房間"
                TabPage3.Text = "(1) 只依工作編號"
                TabPage4.Text = "(1) 依位置"
                TabPage7.Text = "PMSi通知"
                TabPage5.Text = "(2) 依位置工作類型"

                Label1.Text = "房間"
                Label2.Text = "工作類型"
                Label3.Text = "呼喚路徑"
                GroupBox1.Text = "詳細資料"
                GroupBox2.Text = "呼喚路徑"
                lstCallPathDetail.Columns.Item(1).Text = "層級"
                lstCallPathDetail.Columns.Item(2).Text = "開始時間"
                lstCallPathDetail.Columns.Item(3).Text = "結束時間"
                lstCallPathDetail.Columns.Item(4).Text = "接收者"
                lstExt.Columns.Item(1).Text = "房間"
                lstExt.Columns.Item(2).Text = "工作類型"
                lstExt.Columns.Item(3).Text = "呼喚路徑"
                Button1.Text = "新增"
                Button2.Text = "更新"
                Button3.Text = "刪除"
                Button4.Text = "依房間列印"
                Button5.Text = "依工作列印"
                Button6.Text = "批次建立/更新"

                Label5.Text = "工作編號"
                Label6.Text = "房間"
                Label4.Text = "呼喚路徑"
                GroupBox4.Text = "詳細資料"
                GroupBox10.Text = "呼喚路徑"
                lstCallPathDetail2.Columns.Item(1).Text = "層級"
                lstCallPathDetail2.Columns.Item(2).Text = "開始時間"
                lstCallPathDetail2.Columns.Item(3).Text = "結束時間"
                lstCallPathDetail2.Columns.Item(4).Text = "接收者"
                lstExtByJob.Columns.Item(2).Text = "房間"
                lstExtByJob.Columns.Item(3).Text = "工作類型"
                lstExtByJob.Columns.Item(4).Text = "呼喚路徑"
                Button10.Text = "新增"
                Button9.Text = "更新"
                Button8.Text = "刪除"
                Button11.Text = "依房間列印"
                Button12.Text = "依房間列印"

                Label8.Text = "工作編號"
                Label7.Text = "房間"
                Label9.Text = "呼喚路徑"
                GroupBox6.Text = "詳細資料"
                GroupBox11.Text = "呼喚路徑"
                lstCallPathDetail3.Columns.Item(1).Text = "層級"
                lstCallPathDetail3.Columns.Item(2).Text = "開始時間"
                lstCallPathDetail3.Columns.Item(3).Text = "結束時間"
                lstCallPathDetail3.Columns.Item(4).Text = "接收者"
                lstByCode.Columns.Item(2).Text = "工作編號"
                lstByCode.Columns.Item(3).Text = "呼喚路徑"
                lstByCode.Columns.Item(4).Text = "物業"
                Button16.Text = "新增"
                Button15.Text = "更新"
                Button14.Text = "刪除"
                Button13.Text = "列印"

                Label10.Text = "工作編號"
                Label11.Text = "樓層"
                Label12.Text = "呼喚路徑"
                GroupBox8.Text = "詳細資料"
                GroupBox12.Text = "呼喚路徑"
                lstCallPathDetail4.Columns.Item(1).Text = "層級"
                lstCallPathDetail4.Columns.Item(2).Text = "開始時間"
                lstCallPathDetail4.Columns.Item(3).Text = "結束時間"
                lstCallPathDetail4.Columns.Item(4).Text = "接收者"
                lstByLocation.Columns.Item(2).Text = "樓層"
                lstByLocation.Columns.Item(3).Text = "工作編號"
                lstByLocation.Columns.Item(4).Text = "呼喚路徑"
                Button20.Text = "新增"
                Button19.Text = "更新"
                Button18.Text = "刪除"
                Button17.Text = "列印"

                Label15.Text = "房間"
                Label14.Text = "類型"
                Label16.Text = "VIP"
                Label13.Text = "呼喚路徑"
                GroupBox13.Text = "詳細資料"
                lstPmsi.Columns.Item(2).Text = "房間"
                lstPmsi.Columns.Item(3).Text = "類型"
                lstPmsi.Columns.Item(4).Text = "VIP"
                lstPmsi.Columns.Item(5).Text = "呼喚路徑"
                Button23.Text = "新增"
                Button22.Text = "更新"
                Button21.Text = "刪除"
                Button7.Text = "列印"

                Label20.Text = "物業"
                Label19.Text = "工作類型"
                Label18.Text = "樓層"
                Label17.Text = "呼喚路徑"
                GroupBox15.Text = "詳細資料"
                GroupBox16.Text = "呼喚路徑"
                lstCallPathDetail5.Columns.Item(1).Text = "層級"
                lstCallPathDetail5.Columns.Item(2).Text = "開始時間"
                lstCallPathDetail5.Columns.Item(3).Text = "結束時間"
                lstCallPathDetail5.Columns.Item(4).Text = "接收者"
                lstByLocationJobType.Columns.Item(2).Text = "樓層"
                lstByLocationJobType.Columns.Item(3).Text = "工作類型"
                lstByLocationJobType.Columns.Item(5).Text = "物業"
                lstByLocationJobType.Columns.Item(4).Text = "路徑"
                Button24.Text = "新增"
                Button25.Text = "更新"
                Button26.Text = "刪除"
                Button27.Text = "列印"
            End If
        Catch ex As Exception
            ' The error text is the declaring type name, "-", the method name, " :" and the
            ' exception message, e.g. "frmJobAssignment-ApplyLanguage :Index was out of range".
            ' Every handler below uses the same pattern.
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' The steps run in a fixed order: captions first, then the lookup combos, then the first tab's
    ''' list through ReloadExtension with an empty filter. The other tabs' lists are loaded only
    ''' when their tab is selected.
    ''' </summary>
    Private Sub frmJobAssignment_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            ApplyLanguage()
            ReloadCombo()
            ReloadExtension("")

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset in the Catch as well, so a failure during loading does not leave
            ' the wait cursor showing.
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Fills every lookup combo on the form. Each query result is copied into all the combos that
    ''' need the same list, so one room query fills three room combos, and one path query fills six
    ''' pager combos. Each group clears its combos before adding items. If ExecRS returns False,
    ''' that group stays empty and the next group still runs.
    ''' </summary>
    Private Sub ReloadCombo()
        Dim sSql As String
        Dim rs As New ADODB.Recordset

        Try
            cboRoom.Items.Clear()
            cboRoomByCode.Items.Clear()
            cboRoomPmsi.Items.Clear()

            ' Rooms whose GroupID is 'CommonArea' are excluded. DISTINCT keeps a room number from
            ' appearing twice even if the Room table has several rows for it.
            sSql = "select distinct RoomNo from Room where GroupID <> 'CommonArea' order by RoomNo"
            If ExecRS(sSql, rs) Then
                If rs.EOF = False Then
                    While rs.EOF = False
                        cboRoom.Items.Add(rs(0).Value)
                        cboRoomByCode.Items.Add(rs(0).Value)
                        cboRoomPmsi.Items.Add(rs(0).Value)
                        rs.MoveNext()
                    End While
                End If
                ' The recordset is closed only on the success branch, after every row has been
                ' read.
                rs.Close()
                rs = Nothing
            End If

            cboJobCodeByCode.Items.Clear()
            cboJobCodeByCode3.Items.Clear()
            cboJobCodeByCode2.Items.Clear()
            ' The job codes come from tbJobInput and feed the three job-code combos used on the
            ' code-based tabs.
            sSql = "select distinct sJobCode from tbJobInput order by sJobCode"
            If ExecRS(sSql, rs) Then
                If rs.EOF = False Then
                    While rs.EOF = False
                        cboJobCodeByCode.Items.Add(rs(0).Value)
                        cboJobCodeByCode3.Items.Add(rs(0).Value)
                        cboJobCodeByCode2.Items.Add(rs(0).Value)
                        rs.MoveNext()
                    End While
                End If
                rs.Close()
                rs = Nothing
            End If

            cboJobType.Items.Clear()
            cboJobTypeLocation.Items.Clear()
            ' The job types come from tbJobDetail, not from the escalation table, so a type
            ' appears here even before any room is assigned to it.
            sSql = "select distinct sJobType from tbJobDetail order by sJobType"
            If ExecRS(sSql, rs) Then
                If rs.EOF = False Then
                    While rs.EOF = False
                        cboJobType.Items.Add(rs(0).Value)
                        cboJobTypeLocation.Items.Add(rs(0).Value)
                        rs.MoveNext()
                    End While
                End If
                rs.Close()
                rs = Nothing
            End If

            cboProperty.Items.Clear()
            cboProperty2.Items.Clear()
            ' Properties are listed in nBlock order rather than alphabetically, and without
            ' DISTINCT, so duplicate descriptions in BlockNo would appear twice.
            sSql = "select BlockDesc from BlockNo order by nBlock"
            If ExecRS(sSql, rs) Then
                If rs.EOF = False Then
                    While rs.EOF = False
                        cboProperty.Items.Add(rs(0).Value)
                        cboProperty2.Items.Add(rs(0).Value)
                        rs.MoveNext()
                    End While
                End If
                rs.Close()
                rs = Nothing
            End If
            ' This needs at least one BlockNo row. With none, setting SelectedIndex to 0 throws
            ' ArgumentOutOfRangeException, the Catch reports it, and the floor, PMSi type and
            ' call-path combos below stay unfilled.
            cboProperty.SelectedIndex = 0
            cboProperty2.SelectedIndex = 0

            cboFloor.Items.Clear()
            cboFloor2.Items.Clear()
            sSql = "select distinct Floor from tbLocation order by Floor"
            If ExecRS(sSql, rs) Then
                If rs.EOF = False Then
                    While rs.EOF = False
                        cboFloor.Items.Add(rs(0).Value)
                        cboFloor2.Items.Add(rs(0).Value)
                        rs.MoveNext()
                    End While
                End If
                rs.Close()
                rs = Nothing
            End If

            ' The PMSi notification types are a fixed list in code, not read from the database;
            ' index 0 preselects CheckIn.
            cboPmsiType.Items.Add("CheckIn")
            cboPmsiType.Items.Add("CheckOut")
            cboPmsiType.Items.Add("GuestInfo")
            cboPmsiType.Items.Add("RoomMove")
            cboPmsiType.SelectedIndex = 0

            cboPager.Items.Clear()
            cboPagerByCode.Items.Clear()
            cboPagerByCode2.Items.Clear()
            cboPagerByCode3.Items.Clear()
            cboPager3.Items.Clear()
            cboPager4.Items.Clear()
            ' One call-path query feeds all six pager combos across the tabs, so a path added to
            ' tbCallPath appears on every tab the next time the form loads.
            sSql = "select distinct sPath from tbCallPath order by sPath"
            If ExecRS(sSql, rs) Then
                If rs.EOF = False Then
                    While rs.EOF = False
                        cboPager.Items.Add(rs(0).Value)
                        cboPagerByCode.Items.Add(rs(0).Value)
                        cboPagerByCode2.Items.Add(rs(0).Value)
                        cboPagerByCode3.Items.Add(rs(0).Value)
                        cboPager3.Items.Add(rs(0).Value)
                        cboPager4.Items.Add(rs(0).Value)
                        rs.MoveNext()
                    End While
                End If
                rs.Close()
                rs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the focused row into the edit controls, but only when exactly one row is selected.
    ''' With several rows selected, for a bulk Delete, the controls keep their previous values. The
    ''' column layout in lstExt is 1 room, 2 job type, 3 path and 4 ID.
    ''' </summary>
    Private Sub lstExt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstExt.SelectedIndexChanged
        Try
            Dim n As Integer

            ' FocusedItem can be Nothing while selection changes, for example after a reload
            ' empties the list, so the handler exits early.
            If lstExt.FocusedItem Is Nothing Then Exit Sub
            n = lstExt.FocusedItem.Index
            lstExt.Items(n).Focused = True

            If lstExt.SelectedItems.Count = 1 Then
                ' lblID stores the ID that Button2_Click puts in its WHERE clause, so Update acts
                ' on the row last picked here.
                lblID.Text = lstExt.Items(n).SubItems(4).Text
                cboRoom.Text = lstExt.Items(n).SubItems(1).Text
                cboJobType.Text = lstExt.Items(n).SubItems(2).Text
                cboPager.Text = lstExt.Items(n).SubItems(3).Text
                ' Fills lstCallPathDetail with the steps of the path just selected, so the detail
                ' panel matches cboPager.
                ReloadCallPath(lstCallPathDetail, cboPager.Text)
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Sorts lstExt by the clicked column and marks its header with "&gt; " (ascending) or "&lt; "
    ''' (descending). Repeated clicks on one header go "Room" → "&gt; Room" → "&lt; Room" → "&gt;
    ''' Room". Clicking a different column always starts with ascending order.
    ''' </summary>
    Private Sub lstExt_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstExt.ColumnClick
        Try
            ' Get the new sorting column. 
            Dim new_sorting_column As ColumnHeader = lstExt.Columns(e.Column)

            ' Figure out the new sorting order.
            Dim sort_order As System.Windows.Forms.SortOrder
            ' m_SortingColumn is Nothing only before the first sort on the form. In that case,
            ' there is no old marker to strip.
            If (m_SortingColumn Is Nothing) Then
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            Else
                ' See if this is the same column.
                If (new_sorting_column.Equals(m_SortingColumn)) Then
                    ' Same column. Switch the sort order.
                    If (m_SortingColumn.Text.StartsWith("> ")) Then
                        ' A header that starts with "> " is currently ascending, so clicking it
                        ' again switches to descending. Any other marker, which can only be "< ",
                        ' switches back to ascending.
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    ' New column. Sort ascending.
                    sort_order = SortOrder.Ascending
                End If

                ' Remove the old sort indicator.
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If

            ' Display the new sort order.
            m_SortingColumn = new_sorting_column
            ' The old header lost its two-character marker above, and the new header gets one
            ' here. Because lstExtByJob_ColumnClick uses the same m_SortingColumn, the header
            ' stripped above may belong to the other list.
            If (sort_order = SortOrder.Ascending) Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create a comparer.
            lstExt.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)

            ' Sort.
            lstExt.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Sets the shared report globals, the report name and a parameter list with one empty string,
    ''' before a new frmReport is created and shown.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            sReportName = "RoomEscByRoom.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add("")

            ' Take(1) limits this to closing one already-open frmReport before the new one opens.
            For Each openForm As frmReport In Application.OpenForms.OfType(Of frmReport)().Take(1)
                openForm.Close()
            Next

            Dim frmR As New frmReport
            frmR.Show()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Works the same way as Button4_Click; only the report file name differs.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            sReportName = "RoomEscByJobType.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add("")

            For Each openForm As frmReport In Application.OpenForms.OfType(Of frmReport)().Take(1)
                openForm.Close()
            Next

            Dim frmR As New frmReport
            frmR.Show()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Adds one room/job-type/path row. A room and job-type pair that already exists is rejected
    ''' before anything is inserted.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim rs As New ADODB.Recordset
            Dim sSql As String
            Dim sErr As String

            sErr = ""

            ' Single quotes are doubled, so a value such as A'1 becomes 'A''1' in the SQL. The
            ' duplicate check uses the same escaped room and job type as the insert below, so both
            ' compare the same values.
            If RecExist("sRoom", "tbRoomEscalationDetail", "sRoom='" & cboRoom.Text.Replace("'", "''") & "' AND sJobType='" & cboJobType.Text.Replace("'", "''") & "'") Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            sSql = "Insert into tbRoomEscalationDetail (sRoom,sJobType,sPath) VALUES ('"
            sSql = sSql & cboRoom.Text.Replace("'", "''") & "','" & cboJobType.Text.Replace("'", "''")
            sSql = sSql & "','" & cboPager.Text.Replace("'", "''") & "')"

            ' On failure, the SQL text is logged rather than sErr, and the method exits without
            ' reloading the list.
            If ExecQuery(sSql, sErr) = False Then
                DisplayMessage(Me.Name & " Add : " & sSql, "Err")
                Exit Sub
            End If
            DisplayMessage("JobAssign Jobtype+Room added:" & cboRoom.Text & "," & cboJobType.Text & "," & cboPager.Text, "")
            ' The list is reloaded so the new row appears with the ID the database assigned to it.
            ReloadExtension("")

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Changes only the path of the row whose ID is in lblID. The room and job type in the combos
    ''' are written to the log message but not to the table, so a row must be picked in lstExt
    ''' first.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim rs As New ADODB.Recordset
            Dim sSql As String
            Dim sErr As String

            sErr = ""

            ' The ID is inserted unquoted as a number. If no row was ever picked, lblID is empty,
            ' the statement ends in "ID = ", and ExecQuery returns False.
            sSql = "Update tbRoomEscalationDetail Set sPath = '" & cboPager.Text.Replace("'", "''") & "' where ID = " & Trim(lblID.Text)

            If ExecQuery(sSql, sErr) = False Then
                DisplayMessage(Me.Name & " Update : " & sSql, "Err")
                Exit Sub
            End If
            DisplayMessage("JobAssign Jobtype+Room updated:" & cboRoom.Text & "," & cboJobType.Text & "," & cboPager.Text, "")
            ReloadExtension("")

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every selected lstExt row in one statement, using the IDs from column 4.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim sSql As String = ""
        Dim sExt As String = ""
        Dim sErr As String = ""
        Dim nCount As Short = 0
        Try

            ' The ID list is built in selection order, e.g. IDs 12 and 15 give "(12" then
            ' "(12,15". nCount indexes SelectedItems in the same order as the loop visits them.
            For Each Item As ListViewItem In lstExt.SelectedItems
                If nCount = 0 Then
                    sExt = "(" & lstExt.SelectedItems(nCount).SubItems(4).Text
                Else
                    sExt = sExt & "," & lstExt.SelectedItems(nCount).SubItems(4).Text
                End If
                nCount += 1
            Next Item
            ' Closing the bracket gives "(12,15)". With nothing selected, sExt is just ")", so the
            ' statement is invalid and ExecQuery returns False.
            sExt = sExt + ")"

            sSql = "delete from tbRoomEscalationDetail where ID in " & sExt
            ' A failure shows the sErr text from ExecQuery. After this check, the log message and
            ' the reload run in either case.
            If ExecQuery(sSql, sErr) = False Then
                DisplayMessage("tbRoomEscalationDetail Delete function : " & sErr, "")
            End If
            DisplayMessage("JobAssign Jobtype+Room deleted " & sSql, "")
            ReloadExtension("")
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the selected tab's list every time that tab is selected, each time with an empty
    ''' filter. Index 0 has no case because Load already fills lstExt. There is no Try here, so an
    ''' exception from a reload method leaves this handler unhandled.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        Select Case TabControl1.SelectedIndex

            Case 1 : ReloadExtensionByJob("")

            Case 2 : ReloadByJob("")

            Case 3 : ReloadExtensionByLocation("")

            Case 4 : ReloadPmsiNotify("")

            Case 5 : ReloadLocationByJobType("")

        End Select
    End Sub


    ''' <summary>
    ''' Works like lstExt_SelectedIndexChanged, but lstExtByJob uses a different column layout: 1
    ''' ID, 2 room, 3 job code and 4 path. The ID goes to lblIDExtByCode instead of lblID.
    ''' </summary>
    Private Sub lstExtByJob_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstExtByJob.SelectedIndexChanged
        Try
            Dim n As Integer

            If lstExtByJob.FocusedItem Is Nothing Then Exit Sub
            n = lstExtByJob.FocusedItem.Index
            lstExtByJob.Items(n).Focused = True

            If lstExtByJob.SelectedItems.Count = 1 Then
                lblIDExtByCode.Text = lstExtByJob.Items(n).SubItems(1).Text
                cboRoomByCode.Text = lstExtByJob.Items(n).SubItems(2).Text
                cboJobCodeByCode.Text = lstExtByJob.Items(n).SubItems(3).Text
                cboPagerByCode.Text = lstExtByJob.Items(n).SubItems(4).Text
                ' Fills lstCallPathDetail2, the detail list on this tab, with the steps of the
                ' selected path.
                ReloadCallPath(lstCallPathDetail2, cboPagerByCode.Text)
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Same sorting logic as lstExt_ColumnClick, applied to lstExtByJob, and sharing the
    ''' m_SortingColumn field with it.
    ''' </summary>
    Private Sub lstExtByJob_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstExtByJob.ColumnClick
        Try
            ' Get the new sorting column. 
            Dim new_sorting_column As ColumnHeader = lstExtByJob.Columns(e.Column)

            ' Figure out the new sorting order.
            Dim sort_order As System.Windows.Forms.SortOrder
            ' If the last sort was done in lstExt, Equals fails for any header here. The click
            ' then sorts ascending, and the marker is stripped from the lstExt header.
            If (m_SortingColumn Is Nothing) Then
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            Else
                ' See if this is the same column.
                If (new_sorting_column.Equals(m_SortingColumn)) Then
                    ' Same column. Switch the sort order.
                    If (m_SortingColumn.Text.StartsWith("> ")) Then
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    ' New column. Sort ascending.
                    sort_order = SortOrder.Ascending
                End If

                ' Remove the old sort indicator.
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If

            ' Display the new sort order.
            m_SortingColumn = new_sorting_column
            If (sort_order = SortOrder.Ascending) Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create a comparer.
            lstExtByJob.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)

            ' Sort.
            lstExtByJob.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub


End Class
