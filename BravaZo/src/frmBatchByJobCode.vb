''' <summary>
''' Lets the user bulk-create and bulk-update rows of tbRoomEscalationDetailByJob, each of which
''' pairs a room and a job code with a call path. On load it localises the captions, fills the room,
''' job-code and call-path drop-downs from the database, and then lists the existing rows. The
''' create button walks a numeric room range and inserts a row for each existing room that does not
''' already have the chosen job code. The update button rewrites the call path of every checked row,
''' matched by ID. Both buttons finish by reloading the list and calling
''' frmJobAssignment.ReloadExtensionByJob, and clicking a column header sorts the list and shows a
''' direction marker in that header.
''' </summary>
Public Class frmBatchByJobCode
    ''' <summary>
    ''' Holds the header that currently shows the sort marker. It is Nothing until the first column
    ''' click; after that its text always starts with a two-character "&gt; " or "&lt; " prefix,
    ''' which the next click strips.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    Private Sub ApplyLanguage()
        Try
            ' Only the two Chinese variants are handled, so any other language keeps the designer
            ' captions. Columns 0 and 1 of the list are not touched; only the room, job code and
            ' call path headers are renamed.
            If iLanguage = language.Chinese Then
                Me.Text = "按任务代码+房间批量创建/更新"        'By JobCode + Room Create/Update
                TabPage1.Text = "批量创建"  ' Batch Create
                TabPage2.Text = "批量更新"  ' Batch Update
                GroupBox1.Text = "变量" 'Parameter
                Label1.Text = "开始房间"    ' Start Room
                Label2.Text = "结束房间"    ' End Room
                Label3.Text = "任务代码"    ' JobCode
                Label4.Text = "呼叫路径"    ' Call Path
                Button1.Text = "创建"   ' Create 
                GroupBox2.Text = "列表"  ' Listing
                Label5.Text = "呼叫路径"    ' Call Path
                Button2.Text = "更新"   ' Update
                lstJobCode.Columns.Item(2).Text = "房间"      'Room
                lstJobCode.Columns.Item(3).Text = "任务代码"            'JobCode
                lstJobCode.Columns.Item(4).Text = "呼叫路径"            'call path
            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "依工作編號+房間批次建立/更新"
                TabPage1.Text = "批次建立"
                TabPage2.Text = "批次更新"
                GroupBox1.Text = "變數"
                Label1.Text = "開始房間"
                Label2.Text = "結束房間"
                Label3.Text = "工作編號"
                Label4.Text = "呼喚路徑"
                Button1.Text = "建立"
                GroupBox2.Text = "清單"
                Label5.Text = "呼喚路徑"
                Button2.Text = "更新"
                lstJobCode.Columns.Item(2).Text = "房間"
                lstJobCode.Columns.Item(3).Text = "工作編號"
                lstJobCode.Columns.Item(4).Text = "呼喚路徑"
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub frmBatchByJobCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Captions are set first, then the drop-downs, then the listing. Each of these methods
            ' catches its own errors, so a failure in one does not stop the next.
            ApplyLanguage()
            ReloadCombo()
            ReloadJobCode()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub ReloadCombo()
        Dim RegRs As New ADODB.Recordset
        Dim SQLString As String
        Try
            cboStartRm.Items.Clear()
            cboEndRm.Items.Clear()
            ' One query fills both the start and end combos, so the two always offer the same room
            ' list.
            SQLString = "select distinct RoomNo from Room order by RoomNo"
            If ExecRS(SQLString, RegRs) Then
                If RegRs.EOF = False Then
                    Do While RegRs.EOF = False
                        cboStartRm.Items.Add(RegRs.Fields(0).Value)
                        cboEndRm.Items.Add(RegRs.Fields(0).Value)
                        RegRs.MoveNext()
                    Loop
                End If
                ' The same recordset variable is reused for all three queries and is reset to
                ' Nothing after each one.
                RegRs = Nothing
            End If
            cboJobCode.Items.Clear()
            SQLString = "select distinct sJobCode from tbJobInput order by sJobCode"
            If ExecRS(SQLString, RegRs) Then
                If RegRs.EOF = False Then
                    Do While RegRs.EOF = False
                        cboJobCode.Items.Add(RegRs.Fields(0).Value)
                        RegRs.MoveNext()
                    Loop
                End If
                RegRs = Nothing
            End If
            cboPager.Items.Clear()
            cboPager1.Items.Clear()
            ' Call paths go into cboPager for the create tab and into cboPager1 for the update
            ' tab.
            SQLString = "select distinct sPath from tbCallPath order by sPath"
            If ExecRS(SQLString, RegRs) Then
                If RegRs.EOF = False Then
                    Do While RegRs.EOF = False
                        cboPager.Items.Add(RegRs.Fields(0).Value)
                        cboPager1.Items.Add(RegRs.Fields(0).Value)
                        RegRs.MoveNext()
                    Loop
                End If
                RegRs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub ReloadJobCode(Optional key As String = "")
        Dim RegRs As New ADODB.Recordset
        Dim SQLstring As String
        Try
            lstJobCode.Items.Clear()
            ' Both branches build the same query, so the key argument does not change what is
            ' listed.
            If key = "" Then
                SQLstring = "select * from tbRoomEscalationDetailByJob order by sRoom,sJobCode"
            Else
                SQLstring = "select * from tbRoomEscalationDetailByJob order by sRoom,sJobCode"
            End If
            If ExecRS(SQLstring, RegRs) Then
                If RegRs.EOF = False Then
                    PortToListViewNew(lstJobCode, RegRs, True, 0)
                    RegRs.Close()
                Else
                    ' An empty table leaves the list blank. If ExecRS returns False, the list also
                    ' stays empty from the Clear above.
                    lstJobCode.Items.Clear()
                End If
                RegRs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i As Long
        Dim iCnt As Long
        Dim SQLstring As String
        Dim tmpRoom As String = ""
        Dim Admin As String = ""
        Dim TotRecCreated As Long = 0
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Both room boxes must hold numbers, because CLng throws on other text and control
            ' jumps to the Catch, which restores the cursor. If the start is greater than the end,
            ' the loop does not run and zero records are reported.
            For i = CLng(cboStartRm.Text) To CLng(cboEndRm.Text)
                ' Each room number is zero-padded to the length of the start text, using at most
                ' three zeros. For example, start "0101" with i = 105 gives "0105", while i = 1000
                ' stays "1000" because it is already four digits long.
                If Len(cboStartRm.Text) <= Len(CStr(i)) Then
                    tmpRoom = Trim(CStr(i))
                ElseIf Len(cboStartRm.Text) - Len(CStr(i)) = 1 Then
                    tmpRoom = "0" & Trim(CStr(i))
                ElseIf Len(cboStartRm.Text) - Len(CStr(i)) = 2 Then
                    tmpRoom = "00" & Trim(CStr(i))
                ElseIf Len(cboStartRm.Text) - Len(CStr(i)) = 3 Then
                    tmpRoom = "000" & Trim(CStr(i))
                End If

                ' Numbers in the range that are not real rooms are skipped without a message. A
                ' room and job code pair that already exists is reported instead of being inserted
                ' a second time.
                If CheckRoomExists(tmpRoom) Then
                    If RecExist("sRoom", "tbRoomEscalationDetailByJob", "sRoom='" & Replace(tmpRoom, "'", "''") & "' AND sJobCode='" & Replace(cboJobCode.Text, "'", "''") & "'") Then
                        DisplayMessage("Record Already Exist for Room=" & tmpRoom & " And Jobcode = " & cboJobCode.Text, "Err")
                    Else
                        SQLstring = "Insert into tbRoomEscalationDetailByJob (sRoom,sJobCode,sPath) VALUES ('"
                        ' Single quotes are doubled in each value so they stay inside the SQL
                        ' string literals.
                        SQLstring = SQLstring & Replace(tmpRoom, "'", "''") & "','" & Replace(cboJobCode.Text, "'", "''") & "','" & Replace(cboPager.Text, "'", "''") & "')"
                        If Not ExecQuery(SQLstring, Admin) Then
                            DisplayMessage(Me.Name & " Add : " & SQLstring, "Err")
                        End If
                        ' This counter feeds both the message box and the log entry after the
                        ' loop.
                        TotRecCreated = TotRecCreated + 1
                    End If
                End If
            Next
            MessageBox.Show(CStr(TotRecCreated) & " record(s) created.")
            DisplayMessage(CStr(TotRecCreated) & " Batch created by Job+Room", "")
            ReloadJobCode()
            ' After the list reloads, the job assignment form's by-job data is reloaded with an
            ' empty argument.
            frmJobAssignment.ReloadExtensionByJob("")
            ' The cursor is restored on both the success path and the error path.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim cnt As Integer = 0
        Dim tempCnt As Long = 0
        Dim Admin As String = ""
        Dim SQLstring As String
        Dim FilterString As String = ""

        Try
            ' Builds a parenthesised ID list from column 1 of each checked row; for checked IDs 5
            ' and 9 the filter becomes "(5 ,9)". cnt indexes CheckedItems and tempCnt counts the
            ' entries, and the two always advance together.
            For Each itemx As Object In lstJobCode.CheckedItems
                If tempCnt = 0 Then
                    FilterString = "(" & lstJobCode.CheckedItems(cnt).SubItems(1).Text
                Else
                    FilterString = FilterString & " ," & lstJobCode.CheckedItems(cnt).SubItems(1).Text & ""
                End If
                tempCnt = tempCnt + 1
                cnt = cnt + 1
            Next
            FilterString = FilterString & ")"
            ' Only the call path changes, so the room and job code of the checked rows stay as
            ' they were. The cboPager1 text is trimmed and its quotes are doubled before it goes
            ' into the statement.
            SQLstring = "Update tbRoomEscalationDetailByJob Set sPath = '" & Replace(Trim(cboPager1.Text), "'", "''") & "' Where ID in " & FilterString
            If Not ExecQuery(SQLstring, Admin) Then
                DisplayMessage(Me.Name & " Add : " & SQLstring, "Err")
                ' A failed update exits before the reload, so the list keeps its checks and its
                ' old values.
                Exit Sub
            End If
            DisplayMessage(CStr(tempCnt) & " Batch updated by Job+Room", "")
            ReloadJobCode()
            frmJobAssignment.ReloadExtensionByJob("")
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub lstJobCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstJobCode.SelectedIndexChanged

    End Sub

    Private Sub lstJobCode_ColumnClick(ByVal sender As Object, _
ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstJobCode.ColumnClick
        Try
            ' Get the new sorting column.
            Dim new_sorting_column As ColumnHeader = lstJobCode.Columns(e.Column)

            ' Figure out the new sorting order.
            Dim sort_order As System.Windows.Forms.SortOrder
            ' The first click on any column has no earlier marker to remove, so it simply sorts
            ' ascending.
            If m_SortingColumn Is Nothing Then
                ' New column. Sort ascending.
                sort_order = Windows.Forms.SortOrder.Ascending
            Else
                ' See if this is the same column.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    ' Same column. Switch the sort order.
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = Windows.Forms.SortOrder.Descending
                    Else
                        sort_order = Windows.Forms.SortOrder.Ascending
                    End If
                Else
                    ' New column. Sort ascending.
                    sort_order = Windows.Forms.SortOrder.Ascending
                End If

                ' Remove the old sort indicator.
                m_SortingColumn.Text = _
                    m_SortingColumn.Text.Substring(2)
            End If

            ' Display the new sort order.
            m_SortingColumn = new_sorting_column
            ' Ascending is shown as "> " and descending as "< ". The StartsWith check above reads
            ' this marker to pick the next direction, so changing one symbol means changing both
            ' places.
            If sort_order = Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create a comparer.
            lstJobCode.ListViewItemSorter = _
                New ListViewComparer(e.Column, sort_order)

            ' Sort.
            lstJobCode.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub
End Class
