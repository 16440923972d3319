' Loads application settings from the tbCCSsetting table, restores the signed-in user's filter
' preferences from tbSecurityUser, and fills the main job list from a query built from those
' filters. ReloadOptions sets the room and common-area, department and status checkboxes, plus
' strShowAddedBy. ReloadJob reads exactly those controls and that field when it assembles its SQL,
' so the list reflects stored preferences once ReloadOptions has run. Every query goes through
' ExecRS using the same recTemp pattern, and user IDs and departments are put into SQL through
' SqlText. Header clicks sort the list, marked with a two-character arrow prefix, and the toolbar
' buttons reload the list or open a fresh new-job form.
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Threading.Timer

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal; for example it's
    ''' becomes it''s, which SQL Server reads back as it's.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Reads each setting by name, one query at a time, into shared fields. After a lookup the
    ''' recordset is closed only when a row was found, and recTemp is set to Nothing before the next
    ''' query reuses it. A single Try covers all lookups, so an exception in one stops every later
    ''' setting from loading and leaves those fields as they were.
    ''' </summary>
    Private Sub LoadServerConfigFromDB()
        Try
            Dim res As Boolean
            Dim recTemp As New ADODB.Recordset
            Dim sSQL As String

            sSQL = "Select setting_value from tbCCSsetting where setting_name='ConnectingString'"
            res = ExecRS(sSQL, recTemp)
            If res Then
                If Not recTemp.EOF Then
                    ' Only the server name comes from the setting; catalog, network library and
                    ' login are fixed in the string.
                    myConnString = "Data Source=" & recTemp.Fields(0).Value.trim & "; Network Library=DBMSSOCN;" & "Initial Catalog=CallCenter;" & "User Id=sa; " & "Password=<db_password>"
                    recTemp.Close()
                End If
                recTemp = Nothing
            Else
                ' The local SQL Express fallback applies only when the lookup query fails; a
                ' successful query with no matching row sets neither value and shows no message.
                DisplayMessage("myConnString not defined in tbCCSsetting!", "Err")
                myConnString = "Data Source=127.0.0.1\SQLEXPRESS; Network Library=DBMSSOCN;" + "Initial Catalog=CallCenter;" + "User Id=sa; " + "Password=<db_password>"
            End If

            sSQL = "Select setting_value from tbCCSsetting where setting_name='Server_URL'"
            res = ExecRS(sSQL, recTemp)
            If res Then
                If Not recTemp.EOF Then
                    sServerUrl = recTemp.Fields(0).Value.trim
                    recTemp.Close()
                End If
                recTemp = Nothing
            End If
            ' The URL is checked after the lookup rather than by query result, so a failed query,
            ' a missing row and a stored blank value all lead to the same error while the field is
            ' empty.
            If sServerUrl = "" Then
                DisplayMessage("sServerUrl not defined in tbCCSsetting!", "Err")
            Else
                DisplayMessage("sServerUrl:" & sServerUrl, "")
            End If

            sSQL = "Select setting_value from tbCCSsetting where setting_name='FormatMsg_New'"
            res = ExecRS(sSQL, recTemp)
            If res Then
                If Not recTemp.EOF Then
                    sFormatNewMessage = recTemp.Fields(0).Value.trim
                    recTemp.Close()
                End If
                recTemp = Nothing
            End If
            ' An empty format after the lookup means no usable setting, so the built-in template
            ' with its angle-bracket placeholders is used and the problem is reported.
            If sFormatNewMessage = "" Then
                sFormatNewMessage = "#<JobID>#R<Room> <GuestName> <Content> (<JobDuration>min)"
                DisplayMessage("sFormatNewMessage not found in tbCCSsetting!  Default value used.", "Err")
            End If

            sSQL = "Select setting_value from tbCCSsetting where setting_name='FTP_Login'"
            res = ExecRS(sSQL, recTemp)
            If res Then
                If Not recTemp.EOF Then
                    sFTP_Login = recTemp.Fields(0).Value.Trim
                    recTemp.Close()
                End If
                recTemp = Nothing
            End If
            If sFTP_Login = "" Then
                DisplayMessage("FTP Login not defined in tbCCSsetting!", "Err")
            End If

            sSQL = "Select setting_value from tbCCSsetting where setting_name='FTP_Password'"
            res = ExecRS(sSQL, recTemp)
            If res Then
                If Not recTemp.EOF Then
                    sFTP_Password = recTemp.Fields(0).Value.Trim
                    recTemp.Close()
                End If
                recTemp = Nothing
            End If
            If sFTP_Password = "" Then
                DisplayMessage("FTP Password not defined!", "Err")
            End If

            sSQL = "Select setting_value from tbCCSsetting where setting_name='Company_Name'"
            res = ExecRS(sSQL, recTemp)
            If res Then
                If Not recTemp.EOF Then
                    sCompanyName = recTemp.Fields(0).Value.Trim
                    recTemp.Close()
                End If
                recTemp = Nothing
            Else
                DisplayMessage("Company_Name not defined in tbCCSsetting!", "Err")
            End If

            ' For this and the following settings the default row is written back only when ExecRS
            ' reports failure; a successful query that returns no row leaves the field unchanged
            ' and inserts nothing.
            sSQL = "Select setting_value from tbCCSsetting where setting_name='DatabaseUpdated'"
            res = ExecRS(sSQL, recTemp)
            If res Then
                If Not recTemp.EOF Then
                    bDatabaseUpdated = recTemp.Fields(0).Value.Trim
                    recTemp.Close()
                End If
                recTemp = Nothing
            Else
                DisplayMessage("DatabaseUpdated not defined in tbCCSsetting!", "Err")
                Dim sSQL2 As String = "insert into tbCCSsetting(setting_name,setting_value) VALUES('DatabaseUpdated','0')"
                ExecQuery(sSQL2, "")
            End If

            sSQL = "Select setting_value from tbCCSsetting where setting_name='EncryptPassword'"
            res = ExecRS(sSQL, recTemp)
            If res Then
                If Not recTemp.EOF Then
                    iEncryptPassword = recTemp.Fields(0).Value.Trim
                    recTemp.Close()
                End If
                recTemp = Nothing
            Else
                DisplayMessage("EncryptPassword not defined in tbCCSsetting!", "Err")
                ' The in-memory default matches the value inserted, so this run and later runs use
                ' the same setting.
                iEncryptPassword = 1
                Dim sSQL2 As String = "insert into tbCCSsetting(setting_name,setting_value) VALUES('EncryptPassword','1')"
                ExecQuery(sSQL2, "")
            End If

            ' The setting named SmartoneApp feeds the field iGallazoApp; the names differ, so
            ' trace it by the setting string.
            sSQL = "Select setting_value from tbCCSsetting where setting_name='SmartoneApp'"
            res = ExecRS(sSQL, recTemp)
            If res Then
                If Not recTemp.EOF Then
                    iGallazoApp = recTemp.Fields(0).Value.Trim
                    recTemp.Close()
                End If
                recTemp = Nothing
            Else
                DisplayMessage("SmartoneApp not defined in tbCCSsetting!", "Err")
                iGallazoApp = 0
                Dim sSQL2 As String = "insert into tbCCSsetting(setting_name,setting_value) VALUES('SmartoneApp','0')"
                ExecQuery(sSQL2, "")
            End If


            sSQL = "Select setting_value from tbCCSsetting where setting_name='EmailGuest_NewJob'"
            res = ExecRS(sSQL, recTemp)
            If res Then
                If Not recTemp.EOF Then
                    iEmail_NewJob = recTemp.Fields(0).Value.Trim
                    recTemp.Close()
                End If
                recTemp = Nothing
            Else
                DisplayMessage("EmailGuest_NewJob not defined in tbCCSsetting!", "Err")
                iEmail_NewJob = 0
                Dim sSQL2 As String = "insert into tbCCSsetting(setting_name,setting_value) VALUES('EmailGuest_NewJob','0')"
                ExecQuery(sSQL2, "")
            End If

            sSQL = "Select setting_value from tbCCSsetting where setting_name='EmailGuest_CompletedJob'"
            res = ExecRS(sSQL, recTemp)
            If res Then
                If Not recTemp.EOF Then
                    iEmail_CompletedJob = recTemp.Fields(0).Value.Trim
                    recTemp.Close()
                End If
                recTemp = Nothing
            Else
                DisplayMessage("EmailGuest_CompletedJob not defined in tbCCSsetting!", "Err")
                iEmail_CompletedJob = 0
                Dim sSQL2 As String = "insert into tbCCSsetting(setting_name,setting_value) VALUES('EmailGuest_CompletedJob','0')"
                ExecQuery(sSQL2, "")
            End If

            sSQL = "Select setting_value from tbCCSsetting where setting_name='EmailBCC_Address'"
            res = ExecRS(sSQL, recTemp)
            If res Then
                If Not recTemp.EOF Then
                    sEmailBcc = recTemp.Fields(0).Value.Trim
                    recTemp.Close()
                End If
                recTemp = Nothing
            Else
                DisplayMessage("EmailBcc_Address not defined in tbCCSsetting!", "Err")
                sEmailBcc = ""
                Dim sSQL2 As String = "insert into tbCCSsetting(setting_name,setting_value) VALUES('EmailBCC_Address','')"
                ExecQuery(sSQL2, "")
            End If

            sSQL = "Select setting_value from tbCCSsetting where setting_name='BravaZo_version'"
            res = ExecRS(sSQL, recTemp)
            If res Then
                If Not recTemp.EOF Then
                    sBravaZoVersion = recTemp.Fields(0).Value.Trim
                    recTemp.Close()
                End If
                recTemp = Nothing
            Else
                DisplayMessage("sBravaZoVersion not defined in tbCCSsetting!", "Err")
                sBravaZoVersion = ""
                Dim sSQL2 As String = "insert into tbCCSsetting(setting_name,setting_value) VALUES('BravaZo_version','')"
                ExecQuery(sSQL2, "")
            End If

        Catch ex As Exception
            ' The class and method name are prefixed so the message shows where the load stopped.
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from one SELECT over tbJobMaster with date, status, department, area and
    ''' added-by filters, joined by UNION ALL to a SELECT over tbJobMasterSchedule. That second
    ''' SELECT is filtered only by the user's involvement and the added-by rule. The wait cursor is
    ''' restored on both the normal and the exception path.
    ''' </summary>
    Public Sub ReloadJob()
        Dim sSQL1 As String
        Dim recTemp As New ADODB.Recordset
        Dim res As Boolean
        Dim st As String
        Dim sDept As String = ""

        Try
            Me.Cursor = Cursors.WaitCursor

            'status
            st = BuildStatusFilter({chkStatus0, chkStatus1, chkStatus2, chkStatus3, chkStatus4, chkStatus5, chkStatus6})
            'dept
            sDept = BuildDeptFilter({chkDept1, chkDept2, chkDept3, chkDept4, chkDept5, chkDept6, chkDept7, chkDept8, chkDept9})

            ' Both halves of the UNION ALL list the same 21 columns in the same order; SQL
            ' requires matching column counts, so a column added here must be added to the second
            ' SELECT at the same position. The range runs from midnight of the start picker's day
            ' to 23:59:59.000 of the end picker's day, so equal pickers cover that whole day.
            sSQL1 = "Select a.sAddedBy,a.nStatus,a.nJobID,a.sRoomNo,a.sGuestName,a.sAssignToUser,a.sAssignToDept,a.sRemarks,a.dtAddedDate,a.nCount," & "a.sMobileNo,a.Duration,a.dtNextExpire,a.nIsNew,a.sCourtesy,b.Description,a.sExtNo,a.nPicture,a.nAssignType,a.dtSettledDate,a.sAddedUserDept " & _
                "FROM tbJobMaster As a, tbJobDetail As b where a.sJobType=b.sJobType " & _
                "And a.dtAddedDate between '" & DTStartDate.Value.ToString("yyyy-MM-dd") & " 00:00:00.000' and '" & DTEndDate.Value.ToString("yyyy-MM-dd") & " 23:59:59.000'"

            ' When a filter builder returns an empty string, no condition is added for that
            ' column.
            If st <> "" Then sSQL1 &= " AND (" & st & ")"
            If sDept <> "" Then sSQL1 &= " AND " & sDept

            ' Exactly one of the two boxes checked picks rooms or common areas; both checked or
            ' both unchecked add no area condition.
            If chkRoom.Checked = True And chkCommonArea.Checked = False Then
                sSQL1 &= " AND a.sGuestCode <> 'CommonArea'"
            ElseIf chkRoom.Checked = False And chkCommonArea.Checked = True Then
                sSQL1 &= " AND a.sGuestCode = 'CommonArea'"

            End If

            ' strShowAddedBy "1" limits rows to the user's own or system-added jobs, "2" to jobs
            ' added by the user's department or by the system; any other value adds no condition.
            If strShowAddedBy = "1" Then
                sSQL1 &= " And (a.sAddedBy = '" & SqlText(g_UserID) & "' OR a.sAddedBy='[System]')"
            ElseIf strShowAddedBy = "2" Then
                sSQL1 &= " And (a.sAddedUserDept = '" & SqlText(g_UserDept) & "' OR a.sAddedBy='[System]')"
            End If

            'union all with jobschedule
            sSQL1 &= " UNION ALL "

            sSQL1 &= "SELECT a.sAddedBy,a.nStatus,a.nJobID,a.sRoomNo,a.sGuestName,a.sAssignToUser,a.sAssignToDept,a.sRemarks,a.dtAddedDate,a.nCount,a.sMobileNo,a.Duration,a.dtNextExpire,a.nIsNew,a.sCourtesy,b.Description,a.sExtNo,a.nPicture,a.nAssignType,a.dtSettledDate,a.sAddedUserDept"
            sSQL1 &= " FROM tbJobMasterSchedule AS a, tbJobDetail AS b where a.sJobType=b.sJobType"
            ' Scheduled jobs are not limited by date, status, department or area. They appear when
            ' the user is the assignee, the assigned department, the adder or in the adding
            ' department, or is listed in sNotifyUsers. There each ID is matched between caret
            ' delimiters, so ^ab^ does not match inside ^abc^.
            sSQL1 &= " and (a.sAssignToUser = '" & SqlText(g_UserID) & "' or a.sAssignToDept = '" & SqlText(g_UserDept) & "' or a.sAddedBy = '" & SqlText(g_UserID) & "' or a.sAddedUserDept = '" & SqlText(g_UserDept) & "' or sNotifyUsers like '%^" & SqlText(g_UserID) & "^%' )"

            ' The added-by rule is repeated because each SELECT in a UNION keeps its own WHERE
            ' clause.
            If strShowAddedBy = "1" Then
                sSQL1 &= " And (a.sAddedBy = '" & SqlText(g_UserID) & "' OR a.sAddedBy='[System]')"
            ElseIf strShowAddedBy = "2" Then
                sSQL1 &= " And (a.sAddedUserDept = '" & SqlText(g_UserDept) & "' OR a.sAddedBy='[System]')"
            End If

            ' In a UNION the ORDER BY applies to the combined result, so the highest job IDs from
            ' both tables come first.
            sSQL1 &= " order by nJobID desc"

            ' The list is cleared before the query runs, so a failed query leaves it empty rather
            ' than showing the previous rows.
            ListView1.Items.Clear()
            res = ExecRS(sSQL1, recTemp)
            If res Then
                If Not recTemp.EOF Then
                    ' PortToListViewNew is only called with a non-empty recordset, which is closed
                    ' afterwards.
                    PortToListViewNew(ListView1, recTemp, True, 1)
                    recTemp.Close()
                Else
                    ListView1.Items.Clear()
                End If
                recTemp = Nothing
            End If

            ' The totals shown are whatever iTotalJobs and iCompletedJob hold at this point.
            ToolStripStatusLabel1.Text = "Total Jobs: " & iTotalJobs & ", Completed:" & iCompletedJob
            ToolStripStatusLabel3.Text = "Refresh on :" & Now

            ' iCurrentTime is reset to zero after every successful reload, including manual ones
            ' from the toolbar.
            iCurrentTime = 0
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the job ID and status of the focused row into the labels. FocusedItem can be Nothing
    ''' while the selection changes, so the handler exits instead of indexing. The labels read
    ''' SubItems(3) and SubItems(2), so they follow the column order PortToListViewNew produces.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
        Try
            Dim i As Integer

            If ListView1.FocusedItem Is Nothing Then Exit Sub
            i = ListView1.FocusedItem.Index
            ListView1.Items(i).Focused = True
            lblJobID.Text = ListView1.Items(i).SubItems(3).Text
            lblStatus.Text = ListView1.Items(i).SubItems(2).Text

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ReloadJob()
    End Sub

    ''' <summary>
    ''' Sorts by the clicked column and marks its header with a two-character prefix, "&gt; " for
    ''' ascending and "&lt; " for descending. Clicking a Room header gives "&gt; Room"; clicking it
    ''' again sees "&gt; " and switches to "&lt; Room"; a third click returns to "&gt; Room".
    ''' Another column always starts ascending. The old prefix is removed with Substring(2) before
    ''' the new one is added, so a header carries at most one prefix.
    ''' </summary>
    Private Sub ListView1_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        Try
            Dim clickedCol As ColumnHeader = DirectCast(Me.ListView1.Columns(e.Column), ColumnHeader)
            Dim newSortingOrder As SortOrder

            If m_SortingColumn Is Nothing Then
                ' New column clicked - select ascending
                newSortingOrder = SortOrder.Ascending
            Else
                If clickedCol.Equals(m_SortingColumn) Then
                    ' Previously clicked column clicked - flip sorting direction
                    If (m_SortingColumn.Text.StartsWith("> ")) Then
                        newSortingOrder = SortOrder.Descending
                    Else
                        newSortingOrder = SortOrder.Ascending
                    End If
                Else
                    ' Different column clicked - select ascending
                    newSortingOrder = SortOrder.Ascending
                End If

                ' Remove arrow in previously clicked column
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If

            ' Show new sorting column by putting an arrow in the column
            ' header. Arrow looks like a greater-than sign
            ' pointing in the direction of the sort
            m_SortingColumn = clickedCol

            If (newSortingOrder = SortOrder.Ascending) Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create comparer to sort by selected column and sorting order
            ' and let the ListView do the sorting
            Me.ListView1.ListViewItemSorter = New ListViewComparer(e.Column, newSortingOrder)
            Me.ListView1.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Opens a fresh new-job form through the default form instance. If one is already open it is
    ''' closed first; closing a shown default-instance form disposes it, so the next reference to
    ''' frmNewJob creates a new instance with empty fields.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            Dim formsCount As Integer = (From frm In Application.OpenForms.OfType(Of frmNewJob)()
                                                     Select frm).Count()

            If formsCount > 0 Then
                frmNewJob.Close()
            End If

            Me.Cursor = Cursors.WaitCursor
            frmNewJob.Show()
            frmNewJob.txtRoomNo.Focus()
            ' Timer1 is switched off once the new-job form is shown, and this handler does not
            ' turn it back on.
            Timer1.Enabled = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Restores the signed-in user's list preferences from tbSecurityUser in three queries: area
    ''' type and added-by mode, department boxes, then status boxes and refresh interval. ReloadJob
    ''' reads these controls and strShowAddedBy, so this must run before the list is loaded for the
    ''' filters to match the stored preferences.
    ''' </summary>
    Private Sub ReloadOptions()
        Try
            Dim res As Boolean
            Dim recTemp As New ADODB.Recordset
            Dim sSQL As String

            sSQL = "select sShowByType,sShowAddedBy from tbSecurityUser where sUserID ='" & SqlText(g_UserID) & "'"
            res = ExecRS(sSQL, recTemp)
            If res Then
                If Not recTemp.EOF Then
                    ' sShowByType "1" shows rooms only, "2" common areas only, and any other value
                    ' shows both.
                    If recTemp.Fields(0).Value = "1" Then
                        chkRoom.Checked = True
                        chkCommonArea.Checked = False
                    ElseIf recTemp.Fields(0).Value = "2" Then
                        chkRoom.Checked = False
                        chkCommonArea.Checked = True
                    Else
                        chkRoom.Checked = True
                        chkCommonArea.Checked = True
                    End If

                    ' strShowAddedBy keeps the raw field value; ReloadJob compares it with the
                    ' strings "1" and "2".
                    strShowAddedBy = recTemp.Fields(1).Value
                    recTemp.Close()
                End If
                recTemp = Nothing
            End If

            'Dept buttons
            sSQL = "select JobType1,JobType2,JobType3,JobType4,JobType5,JobType6,JobType7,JobType8,JobType9,UseSystemDate,StartDate,Enddate from tbSecurityUser where sUserID ='" & SqlText(g_UserID) & "'"
            res = ExecRS(sSQL, recTemp)
            If res Then
                If Not recTemp.EOF Then
                    ' A department box is shown and checked only when its JobType flag equals 1.
                    ' Other values leave the box's visibility and check state as they already
                    ' were, so this method never hides or clears a department box.
                    If recTemp.Fields("JobType1").Value = 1 Then
                        chkDept1.Visible = True
                        chkDept1.Checked = True
                    End If
                    If recTemp.Fields("JobType2").Value = 1 Then
                        chkDept2.Visible = True
                        chkDept2.Checked = True
                    End If
                    If recTemp.Fields("JobType3").Value = 1 Then
                        chkDept3.Visible = True
                        chkDept3.Checked = True
                    End If
                    If recTemp.Fields("JobType4").Value = 1 Then
                        chkDept4.Visible = True
                        chkDept4.Checked = True
                    End If
                    If recTemp.Fields("JobType5").Value = 1 Then
                        chkDept5.Visible = True
                        chkDept5.Checked = True
                    End If
                    If recTemp.Fields("JobType6").Value = 1 Then
                        chkDept6.Visible = True
                        chkDept6.Checked = True
                    End If
                    If recTemp.Fields("JobType7").Value = 1 Then
                        chkDept7.Visible = True
                        chkDept7.Checked = True
                    End If
                    If recTemp.Fields("JobType8").Value = 1 Then
                        chkDept8.Visible = True
                        chkDept8.Checked = True
                    End If
                    If recTemp.Fields("JobType9").Value = 1 Then
                        chkDept9.Visible = True
                        chkDept9.Checked = True
                    End If

                    recTemp.Close()
                End If
                recTemp = Nothing
            End If

            'Statues buttons
            sSQL = "select nStatus0,nStatus1,nStatus2,nStatus3,nStatus4,nStatus5,RefreshTime from tbSecurityUser where sUserID ='" & SqlText(g_UserID) & "'"
            res = ExecRS(sSQL, recTemp)
            If res Then
                If Not recTemp.EOF Then
                    ' An empty or null status flag unchecks the box; any other value is converted
                    ' to Boolean by the assignment. Only chkStatus0 to chkStatus5 are read here,
                    ' while ReloadJob also uses chkStatus6.
                    If String.IsNullOrEmpty(recTemp.Fields("nStatus0").Value) Then
                        chkStatus0.Checked = False
                    Else
                        chkStatus0.Checked = recTemp.Fields("nStatus0").Value
                    End If

                    If String.IsNullOrEmpty(recTemp.Fields("nStatus1").Value) Then
                        chkStatus1.Checked = False
                    Else
                        chkStatus1.Checked = recTemp.Fields("nStatus1").Value
                    End If

                    If String.IsNullOrEmpty(recTemp.Fields("nStatus2").Value) Then
                        chkStatus2.Checked = False
                    Else
                        chkStatus2.Checked = recTemp.Fields("nStatus2").Value
                    End If

                    If String.IsNullOrEmpty(recTemp.Fields("nStatus3").Value) Then
                        chkStatus3.Checked = False
                    Else
                        chkStatus3.Checked = recTemp.Fields("nStatus3").Value
                    End If

                    If String.IsNullOrEmpty(recTemp.Fields("nStatus4").Value) Then
                        chkStatus4.Checked = False
                    Else
                        chkStatus4.Checked = recTemp.Fields("nStatus4").Value
                    End If

                    If String.IsNullOrEmpty(recTemp.Fields("nStatus5").Value) Then
                        chkStatus5.Checked = False
                    Else
                        chkStatus5.Checked = recTemp.Fields("nStatus5").Value
                    End If

                    ' A missing refresh interval falls back to "60"; otherwise the stored value is
                    ' taken unchanged.
                    If String.IsNullOrEmpty(recTemp.Fields("RefreshTime").Value) Then
                        iRefreshTime = "60"
                    Else
                        iRefreshTime = recTemp.Fields("RefreshTime").Value
                    End If

                    recTemp.Close()
                End If
                recTemp = Nothing
            End If

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

End Class
