''' <summary>
''' A two-tab form for managing rows of tbRoomEscalationDetail, each of which ties a room and a job
''' type to a call path. On load it sets captions, fills the room, job-type and path combos from the
''' database, and lists the existing rows. The Create tab inserts one row per room in a chosen
''' range, and the Update tab sets a new path on every checked row. Picking a path in either tab's
''' combo, or picking a row, reloads that tab's call-path detail list through ReloadCallPath. Both
''' list views' column-click handlers share m_SortingColumn. After each batch the job list and
''' frmJobAssignment's extension list are reloaded.
''' </summary>
Public Class FrmBatchByJobType
    ''' <summary>
    ''' Only the Chinese and Traditional Chinese settings change any caption; for any other language
    ''' the designer text stays. Column 0 of each list view, and column 1 of lstJobCode, keep their
    ''' designer captions in every language.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "按任务类型+房间批量创建/更新"
                Me.TabPage1.Text = "创建"
                Me.TabPage2.Text = "更新"
                Me.GroupBox1.Text = "变量"
                Me.GroupBox3.Text = "呼叫路径"
                Me.Label1.Text = "开始房间"
                Me.Label2.Text = "结束房间"
                Me.Label3.Text = "任务类型"
                Me.Label4.Text = "呼叫路径"
                Me.lstCallPathDetail.Columns(1).Text = "层级"
                Me.lstCallPathDetail.Columns(2).Text = "开始时间"
                Me.lstCallPathDetail.Columns(3).Text = "结束时间"
                Me.lstCallPathDetail.Columns(4).Text = "接收者"
                Me.Button1.Text = "创建"
                Me.GroupBox2.Text = "列表"
                Me.GroupBox4.Text = "呼叫路径"
                Me.Label5.Text = "呼叫路径"
                Me.lstJobCode.Columns(2).Text = "房间"
                Me.lstJobCode.Columns(3).Text = "任务代码"
                Me.lstJobCode.Columns(4).Text = "呼叫路径"
                Me.lstCallPathDetail2.Columns(1).Text = "层级"
                Me.lstCallPathDetail2.Columns(2).Text = "开始时间"
                Me.lstCallPathDetail2.Columns(3).Text = "结束时间"
                Me.lstCallPathDetail2.Columns(4).Text = "接收者"
                Me.Button2.Text = "更新"

            ElseIf iLanguage = language.ChineseTraditional Then

                Me.Text = "依工作類型+房間批次建立/更新"
                Me.TabPage1.Text = "建立"
                Me.TabPage2.Text = "更新"
                Me.GroupBox1.Text = "變數"
                Me.GroupBox3.Text = "呼喚路徑"
                Me.Label1.Text = "開始房間"
                Me.Label2.Text = "結束房間"
                Me.Label3.Text = "工作類型"
                Me.Label4.Text = "呼喚路徑"
                Me.lstCallPathDetail.Columns(1).Text = "層級"
                Me.lstCallPathDetail.Columns(2).Text = "開始時間"
                Me.lstCallPathDetail.Columns(3).Text = "結束時間"
                Me.lstCallPathDetail.Columns(4).Text = "接收者"
                Me.Button1.Text = "建立"
                Me.GroupBox2.Text = "清單"
                Me.GroupBox4.Text = "呼喚路徑"
                Me.Label5.Text = "呼喚路徑"
                Me.lstJobCode.Columns(2).Text = "房間"
                Me.lstJobCode.Columns(3).Text = "工作編號"
                Me.lstJobCode.Columns(4).Text = "呼喚路徑"
                Me.lstCallPathDetail2.Columns(1).Text = "層級"
                Me.lstCallPathDetail2.Columns(2).Text = "開始時間"
                Me.lstCallPathDetail2.Columns(3).Text = "結束時間"
                Me.lstCallPathDetail2.Columns(4).Text = "接收者"
                Me.Button2.Text = "更新"

            End If
        Catch ex As Exception
            ' Each handler in this form reports errors the same way, prefixing the message with
            ' the class and method name, for example "FrmBatchByJobType-ApplyLanguage :" followed
            ' by the exception text.
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Captions are set first, then the combos, then the job list. Each callee catches its own
    ''' errors, so a failed query still lets the later steps run.
    ''' </summary>
    Private Sub FrmBatchByJobType_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            ApplyLanguage()
            Call ReloadCombo()
            Call ReloadJobCode()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the given list with call-path steps ordered by level and start time. An empty key
    ''' lists the steps of every path, and any other key lists only the steps whose sPath matches it
    ''' exactly. The list is cleared first, so a failed or empty query leaves it empty rather than
    ''' stale.
    ''' </summary>
    Private Sub ReloadCallPath(table As ListView, Optional ByVal key As String = "")
        Dim xSqlStr As String
        Dim rs As New ADODB.Recordset
        Try
            table.Items.Clear()

            If key = "" Then
                xSqlStr = "select nLevel, dtStartTime, dtEndTime, sPagerNo FROM tbCallPath order by nLevel,dtStartTime"
            Else
                ' Single quotes in the key are doubled so that a path name containing an
                ' apostrophe stays inside the SQL string literal.
                xSqlStr = "select nLevel, dtStartTime, dtEndTime, sPagerNo FROM tbCallPath where sPath='" & Replace(key, "'", "''") & "' order by nLevel,dtStartTime"
            End If

            If ExecRS(xSqlStr, rs) Then
                If Not rs.EOF Then
                    ' The recordset is closed only after PortToListViewNew has copied it into the
                    ' list.
                    Call PortToListViewNew(table, rs, True, 0)
                    rs.Close()
                Else
                    table.Items.Clear()
                End If
                rs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Fills five combos from three distinct-value queries. The start-room and end-room combos get
    ''' the same room list, and both path combos (cboPager for Create, cboPager1 for Update) get the
    ''' same path list. One recordset variable serves all three queries in turn.
    ''' </summary>
    Private Sub ReloadCombo()
        Dim xSqlStr As String
        Dim rs As New ADODB.Recordset
        Try
            cboStartRm.Items.Clear()
            cboEndRm.Items.Clear()

            xSqlStr = "select distinct RoomNo from Room order by RoomNo"
            If ExecRS(xSqlStr, rs) Then
                If Not rs.EOF Then
                    While Not rs.EOF
                        cboStartRm.Items.Add(rs.Fields(0).Value)
                        cboEndRm.Items.Add(rs.Fields(0).Value)
                        rs.MoveNext()
                    End While
                End If
                rs = Nothing
            End If

            cboJobType.Items.Clear()
            xSqlStr = "select distinct sJobType from tbJobDetail order by sJobType"
            If ExecRS(xSqlStr, rs) Then
                If Not rs.EOF Then
                    While Not rs.EOF
                        cboJobType.Items.Add(rs.Fields(0).Value)
                        rs.MoveNext()
                    End While
                End If
                rs = Nothing
            End If

            cboPager.Items.Clear()
            cboPager1.Items.Clear()
            xSqlStr = "select distinct sPath from tbCallPath order by sPath"
            If ExecRS(xSqlStr, rs) Then
                If Not rs.EOF Then
                    While Not rs.EOF
                        cboPager.Items.Add(rs.Fields(0).Value)
                        cboPager1.Items.Add(rs.Fields(0).Value)
                        rs.MoveNext()
                    End While
                End If
                rs = Nothing
            End If

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Lists every escalation row ordered by room and then job type. The update handlers read
    ''' subitem 1 of each row as its ID and subitem 4 as its path, so those positions follow the
    ''' column order that select * returns.
    ''' </summary>
    Private Sub ReloadJobCode(Optional ByVal key As String = "")
        Dim xSqlStr As String
        Dim rs As New ADODB.Recordset
        Try
            lstJobCode.Items.Clear()

            If key = "" Then
                xSqlStr = "select * from tbRoomEscalationDetail order by sRoom,sJobType"
            Else
                xSqlStr = "select * from tbRoomEscalationDetail order by sRoom,sJobType"
            End If

            If ExecRS(xSqlStr, rs) Then
                If Not rs.EOF Then
                    Call PortToListViewNew(lstJobCode, rs, True, 0)
                    rs.Close()
                Else
                    lstJobCode.Items.Clear()
                End If
                rs = Nothing
            End If

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Holds the header that currently shows a sort prefix, "&gt; " for ascending or "&lt; " for
    ''' descending. Both column-click handlers share it, so clicking a header in one list strips the
    ''' prefix from whichever header was marked before, even one in the other list.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Clicking the same header again flips the order. For example, the first click on Level shows
    ''' "&gt; Level" and sorts ascending, the second shows "&lt; Level" and sorts descending, and a
    ''' third goes back to ascending.
    ''' </summary>
    Private Sub lstCallPathDetail_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstCallPathDetail.ColumnClick
        Try
            ' Get the new sorting column.
            Dim new_sorting_column As ColumnHeader = Me.lstCallPathDetail.Columns(e.Column)

            ' Figure out the new sorting order.
            Dim sort_order As System.Windows.Forms.SortOrder
            If m_SortingColumn Is Nothing Then
                sort_order = System.Windows.Forms.SortOrder.Ascending
            Else
                ' See if this is the same column.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    ' Same column. Switch the sort order.
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = System.Windows.Forms.SortOrder.Descending
                    Else
                        sort_order = System.Windows.Forms.SortOrder.Ascending
                    End If
                Else
                    ' New column. Sort ascending.
                    sort_order = System.Windows.Forms.SortOrder.Ascending
                End If

                ' Remove the old sort indicator.
                m_SortingColumn.Text =
                    m_SortingColumn.Text.Substring(2)
            End If

            ' Display the new sort order.
            m_SortingColumn = new_sorting_column
            If sort_order = System.Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create a comparer.
            lstCallPathDetail.ListViewItemSorter =
                New ListViewComparer(e.Column, sort_order)

            ' Sort.
            lstCallPathDetail.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Selecting a job row copies its path into the Update tab's combo and shows that path's steps
    ''' below it.
    ''' </summary>
    Private Sub lstJobCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstJobCode.SelectedIndexChanged
        Dim index As Integer
        Try
            ' With no focused row, FocusedItem is Nothing and the call path list is not refreshed.
            If Me.lstJobCode.FocusedItem Is Nothing Then Exit Sub
            ' The focused item is used rather than the selected items, so with several rows
            ' selected the one that has keyboard focus decides the path.
            index = Me.lstJobCode.FocusedItem.Index

            Me.lstJobCode.Items(index).Focused = True

            Me.cboPager1.Text = Me.lstJobCode.Items(index).SubItems(4).Text
            ' The reload is called directly with the copied text rather than relying on a combo
            ' event.
            Call ReloadCallPath(Me.lstCallPathDetail2, Me.cboPager1.Text)
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Works the same way as the handler for lstCallPathDetail and shares the same header state.
    ''' </summary>
    Private Sub lstJobCode_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstJobCode.ColumnClick
        Try
            ' Get the new sorting column.
            Dim new_sorting_column As ColumnHeader = Me.lstJobCode.Columns(e.Column)

            ' Figure out the new sorting order.
            Dim sort_order As System.Windows.Forms.SortOrder
            If m_SortingColumn Is Nothing Then
                sort_order = System.Windows.Forms.SortOrder.Ascending
            Else
                ' See if this is the same column.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    ' Same column. Switch the sort order.
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = System.Windows.Forms.SortOrder.Descending
                    Else
                        sort_order = System.Windows.Forms.SortOrder.Ascending
                    End If
                Else
                    ' New column. Sort ascending.
                    sort_order = System.Windows.Forms.SortOrder.Ascending
                End If

                ' Remove the old sort indicator.
                m_SortingColumn.Text =
                    m_SortingColumn.Text.Substring(2)
            End If

            ' Display the new sort order.
            m_SortingColumn = new_sorting_column
            If sort_order = System.Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create a comparer.
            lstJobCode.ListViewItemSorter =
                New ListViewComparer(e.Column, sort_order)

            ' Sort.
            lstJobCode.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the steps of the path just chosen in the Update tab's combo.
    ''' </summary>
    Private Sub cboPager1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPager1.SelectedIndexChanged
        Dim index As Integer
        Try
            ' A job row must have focus before the Update tab's call path detail reloads. Without
            ' one, the list keeps its old rows.
            If Me.lstJobCode.FocusedItem Is Nothing Then Exit Sub
            index = Me.lstJobCode.FocusedItem.Index
            Me.lstJobCode.Items(index).Focused = True

            ' If the selection is cleared, SelectedItem is Nothing and the key compares equal to
            ' an empty string, so every path's steps are listed.
            Call ReloadCallPath(Me.lstCallPathDetail2, CStr(Me.cboPager1.SelectedItem))
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the steps of the path chosen in the Create tab's combo.
    ''' </summary>
    Private Sub cboPager_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPager.SelectedIndexChanged
        Try

            ' If SelectedItem is Nothing, the late-bound Trim call throws, the catch reports the
            ' error and the list keeps its previous rows.
            Call ReloadCallPath(Me.lstCallPathDetail, CStr(Me.cboPager.SelectedItem.trim))
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Sets one path on every checked job row in a single UPDATE statement, keyed by the IDs held
    ''' in subitem 1.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        Dim xCnt As Integer = 0
        Dim xCntSuccess As Long = 0
        Dim xFilter As String = ""
        Dim xStrList As String = ""
        Dim xSqlStr As String

        Try

            ' xCnt indexes CheckedItems in step with the loop. For example, checked IDs 5 and 9
            ' give "(5 ,9)". The IDs are joined without quotes, so they are used as numeric
            ' literals.
            For Each thiItem In lstJobCode.CheckedItems
                If xCntSuccess = 0 Then
                    xStrList = "(" & lstJobCode.CheckedItems(xCnt).SubItems(1).Text
                Else
                    xStrList = xStrList & " ," & lstJobCode.CheckedItems(xCnt).SubItems(1).Text & ""
                End If
                xCntSuccess = xCntSuccess + 1
                xCnt = xCnt + 1
            Next
            ' With nothing checked, the list is only ")", so the statement ends "in )" and fails.
            ' The failure is reported and the count shown is 0.
            xStrList = xStrList & ")"

            ' The path is trimmed and its quotes doubled. Every checked row gets the same value.
            xSqlStr = "Update tbRoomEscalationDetail Set sPath = '" & Replace(Trim(cboPager1.Text), "'", "''") & "' Where ID in " & xStrList
            If Not ExecQuery(xSqlStr, xFilter) Then DisplayMessage(Me.Name & " Add : " & xSqlStr, "Err")

            ' The count is the number of checked rows, not the number the database changed, and
            ' this message is shown even when the update was reported as failed.
            DisplayMessage(CStr(xCntSuccess) & " Batch updated by Jobtype+Room", "")
            Call ReloadJobCode()

            ' Refreshes the other form's extension list so it reflects the changed paths.
            Call My.Forms.frmJobAssignment.ReloadExtension("")
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one row per room in the start-to-end range for the selected job type and Create-tab
    ''' path. Rooms that CheckRoomExists rejects are skipped without a message, and rooms that
    ''' already have a row for that job type are reported and skipped.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        Try
            Dim xRm As Long
            Dim xStartRoom, xEndRoom As Long
            Dim xRoom As String = ""
            Dim xSqlStr As String
            Dim xStrList As String = ""
            Dim xCntSuccess As Long = 0

            Me.Cursor = Cursors.WaitCursor

            ' The first character of the start room decides the format. If it is a digit, both
            ' combo texts are parsed whole. Otherwise the first character is dropped from both as
            ' a prefix; the end room's prefix is never compared with the start's. An empty start
            ' text makes Substring throw, and non-numeric text makes CLng throw, and either way
            ' the catch reports it.
            If IsNumeric(Me.cboStartRm.Text.Substring(0, 1)) Then
                xStartRoom = CLng(Me.cboStartRm.Text)
                xEndRoom = CLng(Me.cboEndRm.Text)
            Else
                xStartRoom = CLng(Me.cboStartRm.Text.Substring(1))
                xEndRoom = CLng(Me.cboEndRm.Text.Substring(1))
            End If

            ' If the start is greater than the end, the loop runs zero times and "0 record(s)
            ' created" is shown.
            For xRm = xStartRoom To xEndRoom

                If IsNumeric(Me.cboStartRm.Text.Substring(0, 1)) Then

                    ' Numeric room names are left-padded with zeros to the start room's length.
                    ' For example, "0101" to "0105" loops over 101 to 105 and builds "0101" to
                    ' "0105". Only a difference of one to three digits is padded; for a larger
                    ' difference xRoom keeps its value from the previous pass.
                    If Len(Me.cboStartRm.Text) <= Len(CStr(xRm)) Then
                        xRoom = Trim(CStr(xRm))
                    ElseIf (Len(Me.cboStartRm.Text) - Len(CStr(xRm))) = 1 Then
                        xRoom = "0" & Trim(CStr(xRm))
                    ElseIf (Len(Me.cboStartRm.Text) - Len(CStr(xRm))) = 2 Then
                        xRoom = "00" & Trim(CStr(xRm))
                    ElseIf (Len(Me.cboStartRm.Text) - Len(CStr(xRm))) = 3 Then
                        xRoom = "000" & Trim(CStr(xRm))
                    End If
                Else
                    ' A prefixed room keeps the start room's first character with no padding. For
                    ' example, "A101" to "A105" builds "A101" to "A105", but "A099" to "A101"
                    ' builds "A99", "A100" and "A101".
                    xRoom = Me.cboStartRm.Text.Substring(0, 1) & Trim(CStr(xRm))
                End If

                If CheckRoomExists(xRoom) Then
                    ' The duplicate check matches on both room and job type, so the same room can
                    ' hold one row for each job type.
                    If RecExist("sRoom", "tbRoomEscalationDetail", "sRoom='" & Replace(xRoom, "'", "''") & "' AND sJobType='" & Replace(Me.cboJobType.Text, "'", "''") & "'") Then
                        DisplayMessage("Record Already Exist for Room=" & xRoom & " And sJobType = " & Me.cboJobType.Text, "Err")
                    Else
                        xSqlStr = "Insert into tbRoomEscalationDetail (sRoom,sJobType,sPath) VALUES ('"
                        ' The Create-tab path text is used as typed, without the trimming the
                        ' Update tab applies.
                        xSqlStr = xSqlStr & Replace(xRoom, "'", "''") & "','" & Replace(Me.cboJobType.Text, "'", "''") & "','" & Replace(Me.cboPager.Text, "'", "''") & "')"
                        If Not ExecQuery(xSqlStr, xStrList) Then DisplayMessage(Me.Name & " Add : " & xSqlStr, "Err")
                        ' The counter grows even when ExecQuery reports a failed insert.
                        xCntSuccess = xCntSuccess + 1
                    End If
                End If
            Next

            ' The total is shown both in a message box and through DisplayMessage.
            MessageBox.Show(CStr(xCntSuccess) & " record(s) created.")
            DisplayMessage(CStr(xCntSuccess) & " Batch created by Jobtype+Room", "")
            Call ReloadJobCode()
            ' Both lists are refreshed only after the whole range has been processed.
            Call My.Forms.frmJobAssignment.ReloadExtension("")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' With no Finally block, the cursor is also reset here, so a parse error or a failed
            ' query never leaves the wait cursor showing.
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

End Class
