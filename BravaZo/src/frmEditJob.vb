' Maintains the job list in tbJobInput and up to six escalation timers per job in
' tbJobExpireByJob, and can also add or remove matching rows in the concierge tables. Loading the
' form sets the captions and fills lstJob. Selecting a row copies its ID, code, group and
' description into the edit boxes and reads that code's timers into txtTimer1 to txtTimer6. Add,
' Update and Delete build SQL from those boxes, rewrite or remove the timer rows, clear the timer
' boxes and reload the list with the current filter text. m_SelectedCode holds the code of the
' last selected row, and Update and Delete key their timer and concierge statements on it.
Imports System.Security
Imports System.Security.Permissions
Public Class frmEditJob
    ''' <summary>
    ''' The header currently showing a "&gt; " or "&lt; " sort prefix in its caption, or Nothing
    ''' before the first column click. Its caption text is how the next click on the same column
    ''' knows the current direction.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' The job code of the row last selected in lstJob, as loaded into txtCode.
    ''' </summary>
    Private m_SelectedCode As String = ""
    ''' <summary>
    ''' Replaces the captions of the group boxes, labels, list columns 2 to 4 and buttons with
    ''' Simplified or Traditional Chinese text, chosen by iLanguage. For any other language the
    ''' designer captions stay. It runs once, on load, before any sort prefix is added to a column
    ''' caption.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                '"SChinese"
                Me.Text = "编辑任务"
                Me.GroupBox1.Text = "任务"
                Me.GroupBox2.Text = "明细"
                Me.GroupBox3.Text = "升级时间（以分钟计算）"

                Me.Label1.Text = "代码"
                Me.Label2.Text = "群组"
                Me.Label3.Text = "描述"
                Me.Label10.Text = "筛选"
                Me.Label4.Text = "层级1"
                Me.Label5.Text = "层级2"
                Me.Label6.Text = "层级3"
                Me.Label7.Text = "层级4"
                Me.Label8.Text = "层级5"
                Me.Label9.Text = "层级6"

                ' Only columns 2 to 4 get captions here, which are the code, group and description
                ' columns read by the selection handler. Columns 0 and 1 keep their designer text.
                Me.lstJob.Columns(2).Text = "代码"
                Me.lstJob.Columns(3).Text = "群组"
                Me.lstJob.Columns(4).Text = "描述"

                Me.Button1.Text = "添加"
                Me.Button2.Text = "更新"
                Me.Button3.Text = "删除"
                Me.Button4.Text = "打印"

            ElseIf iLanguage = language.ChineseTraditional Then
                '"TChinese"
                Me.Text = "編輯工作"
                Me.GroupBox1.Text = "工作"
                Me.GroupBox2.Text = "詳細資料"
                Me.GroupBox3.Text = "升級時間（以分鐘計算）"

                Me.Label1.Text = "編號"
                Me.Label2.Text = "群組"
                Me.Label3.Text = "描述"
                Me.Label10.Text = "篩選"
                Me.Label4.Text = "層級1"
                Me.Label5.Text = "層級2"
                Me.Label6.Text = "層級3"
                Me.Label7.Text = "層級4"
                Me.Label8.Text = "層級5"
                Me.Label9.Text = "層級6"

                Me.lstJob.Columns(2).Text = "編號"
                Me.lstJob.Columns(3).Text = "群組"
                Me.lstJob.Columns(4).Text = "描述"

                Me.Button1.Text = "新增"
                Me.Button2.Text = "更新"
                Me.Button3.Text = "刪除"
                Me.Button4.Text = "列印"

            End If

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Captions are set before the list is filled, so any later sort prefix is added to the
    ''' translated text.
    ''' </summary>
    Private Sub frmEditJob_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ApplyLanguage()
        ReloadJob()
    End Sub
    ''' <summary>
    ''' Refills lstJob from tbJobInput, ordered by group and then code. An empty key lists every
    ''' job. Any other key keeps only rows whose JobDetail contains it, matched as a Unicode LIKE
    ''' pattern.
    ''' </summary>
    Private Sub ReloadJob(Optional key As String = "")
        Dim sSQL As String
        Dim RS As ADODB.Recordset
        RS = New ADODB.Recordset

        Try
            Me.Cursor = Cursors.WaitCursor

            ' The list is cleared first, so a failed query or an empty result leaves it empty
            ' rather than stale.
            Me.lstJob.Items.Clear()

            'Job By Code
            If key = "" Then
                sSQL = "select ID,sJobCode,sJobGroup,JobDetail from tbJobInput ORDER BY sJobGroup,sJobCode"
            Else
                ' Single quotes in the key are doubled so the literal stays closed. For example,
                ' O'Neil becomes N'%O''Neil%'.
                sSQL = "select ID,sJobCode,sJobGroup,JobDetail from tbJobInput where JobDetail  Like N'%" + Replace(key, "'", "''") + "%' ORDER BY sJobGroup,sJobCode"
            End If
            If ExecRS(sSQL, RS) Then
                If Not RS.EOF Then
                    ' The selection handler expects ID, code, group and description in subitems 1
                    ' to 4, so this call's layout and that handler must stay in step.
                    PortToListViewNew(lstJob, RS, True, 0)
                    RS.Close()
                Else
                    lstJob.Items.Clear()
                End If
                RS = Nothing
                ' The wait cursor is reset on every path, including the Catch below, so a failed
                ' load does not leave the form busy.
                Me.Cursor = Cursors.Default
            Else
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub

    ''' <summary>
    ''' Copies the focused row into the edit boxes and reloads its timers. FocusedItem is used
    ''' rather than SelectedItems, and the handler exits when nothing has focus.
    ''' </summary>
    Private Sub lstJob_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstJob.SelectedIndexChanged
        Try
            Dim sSQL As String
            Dim RS As ADODB.Recordset
            RS = New ADODB.Recordset

            If Me.lstJob.FocusedItem Is Nothing Then Exit Sub
            Dim intSelected As Integer = Me.lstJob.FocusedItem.Index

            Me.lstJob.Items.Item(intSelected).Focused = True

            Me.lblID.Text = Me.lstJob.Items(intSelected).SubItems(1).Text
            Me.txtCode.Text = Me.lstJob.Items(intSelected).SubItems(2).Text
            m_SelectedCode = Me.txtCode.Text
            Me.txtGroup.Text = Me.lstJob.Items(intSelected).SubItems(3).Text
            Me.txtDesc.Text = Me.lstJob.Items(intSelected).SubItems(4).Text

            ' All six boxes are cleared before reading, so a level with no stored row shows blank
            ' instead of the previous job's value.
            Me.txtTimer1.Text = ""
            Me.txtTimer2.Text = ""
            Me.txtTimer3.Text = ""
            Me.txtTimer4.Text = ""
            Me.txtTimer5.Text = ""
            Me.txtTimer6.Text = ""

            ' The lookup uses the trimmed code just loaded from the row.
            sSQL = "select * from tbJobExpireByJob where sJobCode='" & Replace(Trim(txtCode.Text), "'", "''") & "'"
            If ExecRS(sSQL, RS) Then
                While Not RS.EOF
                    ' Fields are read by position from select *: field 2 is taken as the level and
                    ' field 3 as the minutes. Levels outside 1 to 6 are skipped, and a reordered
                    ' table would break this mapping.
                    Select Case RS.Fields(2).Value
                        Case 1
                            Me.txtTimer1.Text = RS.Fields(3).Value
                        Case 2
                            Me.txtTimer2.Text = RS.Fields(3).Value
                        Case 3
                            Me.txtTimer3.Text = RS.Fields(3).Value
                        Case 4
                            Me.txtTimer4.Text = RS.Fields(3).Value
                        Case 5
                            Me.txtTimer5.Text = RS.Fields(3).Value
                        Case 6
                            Me.txtTimer6.Text = RS.Fields(3).Value
                    End Select
                    RS.MoveNext()
                End While
                RS.Close()
                RS = Nothing
            End If


        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Sorts lstJob by the clicked column and keeps a direction marker in that column's caption.
    ''' </summary>
    Private Sub lstJob_ColumnClick(ByVal sender As Object, _
    ByVal e As ColumnClickEventArgs) Handles lstJob.ColumnClick
        Try
            ' Get the new sorting column.
            Dim new_sorting_column As ColumnHeader = lstJob.Columns(e.Column)

            ' Figure out the new sorting order.
            Dim sort_order As System.Windows.Forms.SortOrder
            ' A first click, or a click on a different column, sorts ascending. A repeat click
            ' flips the direction. For example, clicking Code gives "> Code" (ascending). Clicking
            ' it again finds "> ", so it sorts descending and shows "< Code". A third click finds
            ' "< " and goes back to ascending.
            If m_SortingColumn Is Nothing Then
                ' New column. Sort ascending.
                sort_order = Windows.Forms.SortOrder.Ascending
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
                m_SortingColumn.Text = _
                    m_SortingColumn.Text.Substring(2)
            End If
            ' Display the new sort order.
            m_SortingColumn = new_sorting_column
            If sort_order = Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create a comparer.
            lstJob.ListViewItemSorter = New  _
                ListViewComparer(e.Column, sort_order)

            ' Sort.
            lstJob.Sort()
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' The filter is applied only when Enter is pressed. An empty box reloads the full list.
    ''' </summary>
    Private Sub txtFilter_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFilter.KeyDown
        If e.KeyCode = Keys.Enter Then
            ReloadJob(txtFilter.Text)
        End If
    End Sub
    ''' <summary>
    ''' Adds a new job. Both code and group must be numeric, and the code must not already exist in
    ''' tbJobInput. Then the job row is inserted, the concierge row is optionally inserted, and the
    ''' timers are written.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim sSQL As String
            Dim fdbString As String = ""
            Dim RecAffected As String = ""
            Dim RS As ADODB.Recordset
            RS = New ADODB.Recordset

            If Not IsNumeric(txtCode.Text) Then
                MsgBox("Please ensure that the item code is a numeric code !!")
                txtCode.Focus()
                Exit Sub
            End If

            If Not IsNumeric(txtGroup.Text) Then
                MsgBox("Please ensure that the item price is a numeric code !!")
                txtGroup.Focus()
                Exit Sub
            End If

            ' The duplicate check uses the trimmed code, matching the value inserted below.
            If RecExist("sJobCode", "tbJobInput", "sJobCode='" + Replace(Trim(txtCode.Text), "'", "''") + "'") Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            sSQL = "insert into tbJobInput (sJobGroup,JobDetail,sJobCode) VALUES ("
            sSQL += "'" & Replace(Trim(txtGroup.Text), "'", "''") & "',"
            ' The description is written as an N'' literal so non-Latin text is kept. Group and
            ' code are plain literals.
            sSQL += "N'" & Replace(Trim(txtDesc.Text), "'", "''") & "',"
            sSQL += "'" & Replace(Trim(txtCode.Text), "'", "''") & "')"

            ' If the job insert fails, the method returns before any concierge or timer rows are
            ' written.
            If Not ExecQuery(sSQL, RecAffected) Then
                Common.DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                Exit Sub
            Else
                Common.DisplayMessage("Edit Job Added for: " & Trim(txtGroup.Text) & "-" & Replace(Trim(txtDesc.Text), "'", "''") & "," & Trim(txtCode.Text), "")
            End If

            If MessageBox.Show("Do you want to Add the records in the Concierge as well? ", "Question", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' The concierge row is always given the language 'eng' and the same description.
                sSQL = "insert into tbConciergeJobCode (sJobCode,Language,Description) VALUES ("
                sSQL += "'" & Replace(Trim(txtCode.Text), "'", "''") & "',"
                sSQL += "'eng',"
                sSQL += "N'" & Replace(Trim(txtDesc.Text), "'", "''") & "')"
                If Not ExecQuery(sSQL, RecAffected) Then
                    Common.DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                Else
                    Common.DisplayMessage(" tbConciergeJobCode Added for: " & Trim(txtGroup.Text) & "-" & Replace(Trim(txtDesc.Text), "'", "''") & "," & Trim(txtCode.Text), "")
                End If
            End If
            ' The timers are inserted for the new code without deleting first, then the boxes are
            ' cleared and the list reloads with the current filter.
            UpdateTimerTable()
            ResetTimer()
            ReloadJob(txtFilter.Text)

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one tbJobExpirebyJob row for each timer box holding a numeric value. Box index i
    ''' becomes level i+1, so txtTimer3 with 15 gives level 3 and timer 15. Blank or non-numeric
    ''' boxes are skipped. The value is placed into the SQL unquoted.
    ''' </summary>
    Private Sub UpdateTimerTable()
        Dim strSql As String
        Dim fdbString As String = ""
        Dim i As Integer

        Dim arrTextbox() As TextBox = {txtTimer1, txtTimer2, txtTimer3, txtTimer4, txtTimer5, txtTimer6}
        Try
            For i = 0 To 5
                If arrTextbox(i).Text.Trim <> "" AndAlso IsNumeric(arrTextbox(i).Text.Trim) Then
                    strSql = "Insert into tbJobExpirebyJob (sJobCode,nExpireLevel,nExpireTimer) values ('" & Replace(Trim(txtCode.Text), "'", "''") & "'," & i + 1 & "," & arrTextbox(i).Text.Trim & ")"
                    ' A failed insert is reported and the loop moves on to the next level.
                    If Not ExecQuery(strSql, fdbString) Then
                        Common.DisplayMessage(Me.Name & " UpdateTimerTable : " & fdbString, "Err")
                    End If
                End If
            Next
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Clears the six timer boxes after a save or delete, so the next selection starts blank.
    ''' </summary>
    Private Sub ResetTimer()
        Me.txtTimer1.Text = ""
        Me.txtTimer2.Text = ""
        Me.txtTimer3.Text = ""
        Me.txtTimer4.Text = ""
        Me.txtTimer5.Text = ""
        Me.txtTimer6.Text = ""
    End Sub
    ''' <summary>
    ''' Updates the selected job's description and replaces all of its timer rows with the current
    ''' box values.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim sSQL As String
            Dim fdbString As String = ""
            Dim RS As ADODB.Recordset
            RS = New ADODB.Recordset

            If Not IsNumeric(txtCode.Text) Then
                MsgBox("Please ensure that the item code is a numeric code !!")
                txtCode.Focus()
                Exit Sub
            End If

            If Not IsNumeric(txtGroup.Text) Then
                MsgBox("Please ensure that the item price is a numeric code !!")
                txtGroup.Focus()
                Exit Sub
            End If

            sSQL = "update tbJobInput set "
            sSQL += "JobDetail = N'" & Replace(Trim(txtDesc.Text), "'", "''") & "'"
            ' Only the description is saved to tbJobInput. Edits to code or group in the boxes are
            ' not stored here, and txtCode is reset to the selected code before it keys the timer
            ' delete and re-insert below. With nothing selected, lblID holds its designer text
            ' "lblID", so CLng throws and the Catch reports it before any SQL runs.
            sSQL += " where ID = " & CLng(Me.lblID.Text)
            txtCode.Text = m_SelectedCode

            ' If the update fails, the method returns and the existing timer rows are left
            ' untouched.
            If Not ExecQuery(sSQL, fdbString) Then
                Common.DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                Exit Sub
            End If

            ' All timer rows for the code are deleted before UpdateTimerTable re-inserts them, so
            ' a box cleared by the user drops that level. If this delete fails, the inserts still
            ' run.
            sSQL = "Delete from tbJobExpirebyJob where sJobCode ='" & Replace(Trim(txtCode.Text), "'", "''") & "'"

            If Not ExecQuery(sSQL, fdbString) Then
                Common.DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
            End If

            Common.DisplayMessage("Edit Job updated for: " & Trim(txtGroup.Text) & "-" & Replace(Trim(txtDesc.Text), "'", "''") & "," & Trim(txtCode.Text), "")

            UpdateTimerTable()
            ResetTimer()
            ReloadJob(txtFilter.Text)
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected job by ID, then its timers by code, and optionally its concierge rows,
    ''' with no confirmation for the job itself. If lblID is not a number, CLng throws and the Catch
    ''' reports it before any delete runs.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Dim sSQL As String
            Dim fdbString As String = ""


            sSQL = "delete from tbJobInput where ID =" & CLng(lblID.Text)
            txtCode.Text = m_SelectedCode

            ' Failures here and below are reported, but the method carries on to the next
            ' statement.
            If Not ExecQuery(sSQL, fdbString) Then
                Common.DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
            End If

            sSQL = "Delete from tbJobExpirebyJob where sJobCode ='" & Replace(Trim(txtCode.Text), "'", "''") & "'"

            If Not ExecQuery(sSQL, fdbString) Then
                Common.DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
            End If

            'Concierge
            If MessageBox.Show("Do you want to delete the records in the Concierge as well? ", "Question", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                sSQL = "Delete from tbConcierge where sJobCode ='" & Replace(Trim(txtCode.Text), "'", "''") & "'"
                If Not ExecQuery(sSQL, fdbString) Then
                    Common.DisplayMessage(Me.Name & " Delete : " & sSQL, "Err")
                End If
                sSQL = "Delete from tbConciergeJobcode where sJobCode ='" & Replace(Trim(txtCode.Text), "'", "''") & "'"
                If Not ExecQuery(sSQL, fdbString) Then
                    Common.DisplayMessage(Me.Name & " Delete : " & sSQL, "Err")
                End If

            End If

            ResetTimer()
            ReloadJob(txtFilter.Text)

            ' txtCode still holds m_SelectedCode here, so the message names the deleted job.
            Common.DisplayMessage("Edit Job Deleted for: " & Trim(txtCode.Text), "")

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the JobInput.rpt report. The shared report name and a parameter list holding one empty
    ''' string are set before the report form is created and shown.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        Try
            Me.Cursor = Cursors.WaitCursor
            sReportName = "JobInput.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add("")
            ' Any open frmReport is closed first, so each print opens a fresh form.
            Dim openForma As frmReport = Application.OpenForms.OfType(Of frmReport).FirstOrDefault()
            If openForma Is Nothing Then
                'child form is not open so display it
            Else
                openForma.Close()
            End If


            Dim oForm As New frmReport
            oForm.Show()
            Me.Cursor = Cursors.Default

            Common.DisplayMessage("Edit Job printed", "")


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

End Class
