' Maintains expiry timer rows in two tables: tbJobExpireAction, keyed by job type and level, and
' tbJobExpireByJob, keyed by an ID and holding a job code and level. On load the form relabels its
' controls, fills the job type, job code and level combo boxes from lookup queries, and then fills
' both list views. Selecting a row copies its values into the editing controls. The add, update
' and delete buttons build SQL from those controls or from the selected rows, run it through
' Common, and reload the affected list. Both lists share one sort-column field for header-click
' sorting.
Imports ADODB

Public Class frmExpiryTime
    ''' <summary>
    ''' Header currently marked as the sort column, with a two-character "&gt; " or "&lt; " prefix
    ''' added to its text. Both list views' column-click handlers read and replace it, so a click in
    ''' one list removes the marker from the other list's header.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader

    ''' <summary>
    ''' Only the Simplified and Traditional Chinese settings change any text; any other language
    ''' keeps the designer text. Column 0 of lstExpireTiming and columns 0 and 1 of lstExpireByJob
    ''' keep their designer headings.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If Common.iLanguage = language.Chinese Then
                Me.Text = "任务升级时间"
                TabPage1.Text = "按任务类型"
                TabPage2.Text = "按任务代码"
                GroupBox1.Text = "明细"
                GroupBox2.Text = "列表"
                Label1.Text = "任务类型"
                Label2.Text = "层级"
                Label3.Text = "升级时间"
                ' Heading indexes start at 1, which lines up with the query column order that
                ' SelectionChanged reads back: sJobType, nExpireLevel, nExpireTimer.
                lstExpireTiming.Columns.Item(1).Text = "任务类型"
                lstExpireTiming.Columns.Item(2).Text = "层级"
                lstExpireTiming.Columns.Item(3).Text = "时间（分钟）"
                GroupBox3.Text = "明细"
                GroupBox4.Text = "列表"
                Label4.Text = "任务类型"
                Label5.Text = "层级"
                Label6.Text = "时间（分钟）"
                Button1.Text = "添加"
                Button2.Text = "更新"
                Button3.Text = "删除"
                Button4.Text = "打印"
                ' Column 1 holds the ID and keeps its designer heading, so relabeling begins at
                ' column 2.
                lstExpireByJob.Columns.Item(2).Text = "任务代码"
                lstExpireByJob.Columns.Item(3).Text = "任务描述"
                lstExpireByJob.Columns.Item(4).Text = "层级"
                lstExpireByJob.Columns.Item(5).Text = "时间（分钟）"
                Button8.Text = "添加"
                Button7.Text = "更新"
                Button6.Text = "删除"
                Button5.Text = "打印"
                Button9.Text = "批量创建/更新"
            ElseIf Common.iLanguage = language.ChineseTraditional Then
                Me.Text = "工作升級時間"
                TabPage1.Text = "依工作類型"
                TabPage2.Text = "依工作編號"
                GroupBox1.Text = "詳細資料"
                GroupBox2.Text = "清單"
                Label1.Text = "工作類型"
                Label2.Text = "層級"
                Label3.Text = "升級時間"
                lstExpireTiming.Columns.Item(1).Text = "工作類型"
                lstExpireTiming.Columns.Item(2).Text = "層級"
                lstExpireTiming.Columns.Item(3).Text = "時間（分鐘）"
                GroupBox3.Text = "詳細資料"
                GroupBox4.Text = "清單"
                Label4.Text = "工作類型"
                Label5.Text = "層級"
                Label6.Text = "時間（分鐘）"
                Button1.Text = "新增"
                Button2.Text = "更新"
                Button3.Text = "刪除"
                Button4.Text = "列印"
                lstExpireByJob.Columns.Item(2).Text = "工作編號"
                lstExpireByJob.Columns.Item(3).Text = "工作描述"
                lstExpireByJob.Columns.Item(4).Text = "層級"
                lstExpireByJob.Columns.Item(5).Text = "時間（分鐘）"
                Button8.Text = "新增"
                Button7.Text = "更新"
                Button6.Text = "刪除"
                Button5.Text = "列印"
                Button9.Text = "批次建立/更新"
            End If
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    Private Sub frmExpiryTime_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Labels are set before the lists load, so headers have their final text before any sort
        ' marker is added to them.
        Call ApplyLanguage()

        'Load the ComboBox
        Call ReloadCombo()

        'Load the ListView
        Call ReloadExpireTiming()

        'Load the ListView
        Call ReloadExpireByJob()

    End Sub

    ''' <summary>
    ''' Each lookup clears its combo first, so a failed query (ExecRS returns False) leaves that
    ''' combo empty rather than holding stale items.
    ''' </summary>
    Private Sub ReloadCombo()
        Dim sSql As String
        Dim rs As Recordset = New Recordset()

        Try
            '-------------------------------
            'JobTypeCombo
            '-------------------------------
            Me.cboJobType3.Items.Clear()
            ' Job types come from tbJobDetail, not from tbJobExpireAction, so the combo offers
            ' types that have no timer row yet.
            sSql = "select distinct sJobType from tbJobDetail order by sJobType"
            If Common.ExecRS(sSql, rs) Then
                If Not rs.EOF Then
                    While Not rs.EOF
                        Me.cboJobType3.Items.Add(rs.Fields(0).Value)
                        rs.MoveNext()
                    End While
                End If
                rs.Close()
                rs = Nothing
            End If

            '-------------------------------
            'JobCodeCombo
            '-------------------------------
            Me.cboJobCode.Items.Clear()
            ' Job codes come from tbJobInput, the same table that ReloadExpireByJob joins to for
            ' the job description.
            sSql = "select distinct sJobCode from tbJobInput order by sJobCode"
            If Common.ExecRS(sSql, rs) Then
                If Not rs.EOF Then
                    While Not rs.EOF
                        Me.cboJobCode.Items.Add(rs.Fields(0).Value)
                        rs.MoveNext()
                    End While
                End If
                rs.Close()
                rs = Nothing
            End If

            '-------------------------------
            'LevelCombo
            '-------------------------------
            Me.cboLevel3.Items.Clear()
            Me.cboLevel4.Items.Clear()
            ' A single pass over the distinct expiry levels fills both level combos, so the two
            ' tabs always offer the same level list.
            sSql = "select distinct nExpireLevel from tbExpirylevel order by nExpireLevel"
            If Common.ExecRS(sSql, rs) Then
                If Not rs.EOF Then
                    While Not rs.EOF
                        Me.cboLevel3.Items.Add(rs.Fields(0).Value)
                        Me.cboLevel4.Items.Add(rs.Fields(0).Value)
                        rs.MoveNext()
                    End While
                End If
                rs.Close()
                rs = Nothing
            End If

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' The key argument is optional, and every call in this form omits it, so the unfiltered query
    ''' is the one that runs here.
    ''' </summary>
    Private Sub ReloadExpireTiming(Optional ByVal key As String = "")
        Dim sSql As String
        Dim rs As Recordset = New Recordset()

        Try
            'Need to clear the listview
            Me.lstExpireTiming.Items.Clear()

            If key = "" Then
                ' Rows are ordered by type and then level. For example, type A levels 1 and 2 come
                ' before type B level 1.
                sSql = "select sJobType,nExpireLevel,nExpireTimer from tbJobExpireAction order by sJobType,nExpireLevel"
            Else
                sSql = "select sJobType,nExpireLevel,nExpireTimer from tbJobExpireAction and sPagerNo = " & key & " order by sJobType,nExpireLevel"
            End If
            ' The list was already cleared above, so an empty result leaves no rows.
            ' PortToListViewNew runs only when at least one record exists.
            If Common.ExecRS(sSql, rs) Then
                If Not rs.EOF Then
                    Common.PortToListViewNew(Me.lstExpireTiming, rs, True, 0)
                    rs.Close()
                Else
                    Me.lstExpireTiming.Items.Clear()
                End If
                rs = Nothing
            End If

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Public, unlike the other reload methods, so code outside this form can refresh the by-job
    ''' list.
    ''' </summary>
    Public Sub ReloadExpireByJob(Optional ByVal key As String = "")
        Dim sSql As String
        Dim rs As Recordset = New Recordset()

        Try
            'Need to clear the listview
            Me.lstExpireByJob.Items.Clear()

            If key = "" Then
                ' The column order ID, sJobCode, JobDetail, nExpireLevel, nExpireTimer is what the
                ' selection handler relies on when it reads subitems 1 to 5. The INNER JOIN drops
                ' any tbJobExpireByJob row whose job code has no match in tbJobInput.
                sSql = "select tbJobExpireByJob.ID,tbJobExpireByJob.sJobCode,tbJobInput.JobDetail,tbJobExpireByJob.nExpireLevel,tbJobExpireByJob.nExpireTimer "
                sSql = sSql & " from tbJobExpireByJob INNER JOIN tbJobInput ON tbJobExpireByJob.sJobCode = tbJobInput.sJobCode "
                sSql = sSql & " order by tbJobExpireByJob.sJobCode,tbJobExpireByJob.nExpireLevel"
            Else
                sSql = "select tbJobExpireByJob.ID,tbJobExpireByJob.sJobCode,tbJobInput.JobDetail,tbJobExpireByJob.nExpireLevel,tbJobExpireByJob.nExpireTimer "
                sSql = sSql & " from tbJobExpireByJob INNER JOIN tbJobInput ON tbJobExpireByJob.sJobCode = tbJobInput.sJobCode "
                ' The key is concatenated as is, with no quotes added around it.
                sSql = sSql & " where tbJobExpireByJob.sJobCode = " & key & " order by tbJobExpireByJob.sJobCode,tbJobExpireByJob.nExpireLevel"
            End If
            If Common.ExecRS(sSql, rs) Then
                If Not rs.EOF Then
                    Common.PortToListViewNew(Me.lstExpireByJob, rs, True, 0)
                    rs.Close()
                Else
                    Me.lstExpireByJob.Items.Clear()
                End If
                rs = Nothing
            End If

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Copies the focused row into the type-tab editors so that Update and Delete work on the
    ''' values the user last picked.
    ''' </summary>
    Private Sub lstExpireTiming_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstExpireTiming.SelectedIndexChanged
        Dim index As Int32

        Try
            ' FocusedItem can be Nothing while the selection is being cleared, for example during
            ' a reload, so the handler exits instead of indexing.
            If lstExpireTiming.FocusedItem Is Nothing Then Exit Sub
            index = lstExpireTiming.FocusedItem.Index
            Me.lstExpireTiming.Items(index).Focused = True
            Me.cboJobType3.Text = lstExpireTiming.Items(index).SubItems(1).Text
            Me.cboLevel3.Text = lstExpireTiming.Items(index).SubItems(2).Text
            Me.txtExpireTime.Text = lstExpireTiming.Items(index).SubItems(3).Text

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Each click sets ascending unless the clicked column is already the sort column and its
    ''' header starts with "&gt; ". Example: the first click on Level shows "&gt; Level"
    ''' (ascending), the second shows "&lt; Level" (descending), and the third goes back to "&gt;
    ''' Level".
    ''' </summary>
    Private Sub lstExpireTiming_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles lstExpireTiming.ColumnClick
        Try
            Dim clickedCol As ColumnHeader = lstExpireTiming.Columns(e.Column)
            Dim newSortingOrder As SortOrder

            If m_SortingColumn Is Nothing Then
                newSortingOrder = SortOrder.Ascending
            Else
                If clickedCol.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        newSortingOrder = SortOrder.Descending
                    Else
                        newSortingOrder = SortOrder.Ascending
                    End If
                Else
                    newSortingOrder = SortOrder.Ascending
                End If

                ' Strips the two-character marker from the old header before another one is added.
                ' This depends on every header stored in m_SortingColumn carrying exactly that
                ' prefix.
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If

            m_SortingColumn = clickedCol

            If newSortingOrder = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " + m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " + m_SortingColumn.Text
            End If

            ' A new comparer is assigned each time, carrying the clicked column index and the
            ' chosen order, and Sort() applies it right away.
            lstExpireTiming.ListViewItemSorter = New ListViewComparer(e.Column, newSortingOrder)
            lstExpireTiming.Sort()

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Also copies the row ID into lblIDByJob. That label is the only key the by-job Update uses,
    ''' so it must reflect the row being edited.
    ''' </summary>
    Private Sub lstExpireByJob_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstExpireByJob.SelectedIndexChanged
        Dim index As Int32

        Try
            If lstExpireByJob.FocusedItem Is Nothing Then Exit Sub
            index = lstExpireByJob.FocusedItem.Index
            Me.lstExpireByJob.Items(index).Focused = True
            ' Subitem 1 is the ID, 2 the job code, 4 the level and 5 the timer. Subitem 3, the job
            ' description, is display only.
            Me.lblIDByJob.Text = lstExpireByJob.Items(index).SubItems(1).Text
            Me.cboJobCode.Text = lstExpireByJob.Items(index).SubItems(2).Text
            Me.cboLevel4.Text = lstExpireByJob.Items(index).SubItems(4).Text
            Me.txtExpireJob.Text = lstExpireByJob.Items(index).SubItems(5).Text

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Same toggle logic as the other list, and it writes the same m_SortingColumn field.
    ''' </summary>
    Private Sub lstExpireByJob_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles lstExpireByJob.ColumnClick
        Try
            Dim clickedCol As ColumnHeader = lstExpireByJob.Columns(e.Column)
            Dim newSortingOrder As SortOrder

            If m_SortingColumn Is Nothing Then
                newSortingOrder = SortOrder.Ascending
            Else
                If clickedCol.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        newSortingOrder = SortOrder.Descending
                    Else
                        newSortingOrder = SortOrder.Ascending
                    End If
                Else
                    newSortingOrder = SortOrder.Ascending
                End If

                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If

            m_SortingColumn = clickedCol

            If newSortingOrder = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " + m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " + m_SortingColumn.Text
            End If

            lstExpireByJob.ListViewItemSorter = New ListViewComparer(e.Column, newSortingOrder)
            lstExpireByJob.Sort()

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Prints the by-type report. The report name and parameter list are placed on shared Common
    ''' members, then a new frmReport window is opened.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim oFrm As frmReport

        Try
            Cursor = Cursors.WaitCursor
            BravaZo.Common.sReportName = "ExpireTiming.rpt"

            'Set Report Parameters
            BravaZo.Common.GetParameters = New System.Collections.Generic.List(Of String)
            ' One empty-string parameter is supplied, so the list has exactly one entry.
            BravaZo.Common.GetParameters.Add("")

            '=========================================
            'Open Crystal Report Viewer Window
            '=========================================
            oFrm = Application.OpenForms.OfType(Of frmReport).FirstOrDefault()
            ' Any frmReport that is already open is closed first, so only the newly created window
            ' shows this report.
            If oFrm IsNot Nothing Then oFrm.Close()

            Dim f1 As New frmReport
            f1.Show()

            Cursor = Cursors.Default

            ' The confirmation appears as soon as the report window is shown, not after any
            ' printing is done.
            Common.DisplayMessage("ExpiryTime printed", "")

        Catch ex As Exception
            Cursor = Cursors.Default
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the by-type print, but it names the by-job report.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim oFrm As frmReport

        Try
            Cursor = Cursors.WaitCursor
            BravaZo.Common.sReportName = "ExpireByJob.rpt"

            'Set Report Parameters
            BravaZo.Common.GetParameters = New System.Collections.Generic.List(Of String)
            BravaZo.Common.GetParameters.Add("")

            '=========================================
            'Open Crystal Report Viewer Window
            '=========================================
            oFrm = Application.OpenForms.OfType(Of frmReport).FirstOrDefault()
            If oFrm IsNot Nothing Then oFrm.Close()

            Dim f1 As New frmReport
            f1.Show()

            Cursor = Cursors.Default

            Common.DisplayMessage("tbJobExpireByJob printed ", "")

        Catch ex As Exception
            Cursor = Cursors.Default
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a by-job timer row. CInt throws on an empty or non-numeric level or timer, and the
    ''' Catch reports that instead of inserting anything.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Try
            Dim rs As Recordset = New Recordset()
            Dim sSql As String
            Dim sErrChk As String = ""

            'Do a Duplicate Check before Adding to the Database
            If Common.RecExist("sJobCode", "tbJobExpireByJob", "sJobCode='" & Replace(Me.cboJobCode.Text, "'", "''") & "' AND nExpireLevel=" & CInt(Me.cboLevel4.Text)) = True Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                ' ID is left out of the column list, so the database supplies it. The level and
                ' timer go in as CInt numbers, so text like 2.5 is stored rounded to 2.
                sSql = "Insert into tbJobExpireByJob (sJobCode,nExpireLevel,nExpireTimer) VALUES ('"
                sSql = sSql & Replace(Me.cboJobCode.Text, "'", "''") & "'," & CInt(Me.cboLevel4.Text) & ","
                sSql = sSql & CInt(Me.txtExpireJob.Text) & ")"
                If Not Common.ExecQuery(sSql, sErrChk) Then
                    Common.DisplayMessage(Me.Name + " Add : " + sSql, "Err")
                    Exit Sub
                End If
            End If

            Common.DisplayMessage("ExpiryTime by Job Added for: " & CInt(Me.cboLevel4.Text) & "," & Me.txtExpireJob.Text, "")
            ' The reload runs only after a successful insert, because both failure paths above
            ' exit first.
            Me.ReloadExpireByJob()

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every selected by-job row with one statement. For example, selected IDs 5, 7 and 9
    ''' build "delete from tbJobExpireByJob where ID in (5,7,9)".
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim sSql As String = ""
        Dim sId As String = ""
        Dim sErrChk As String = ""
        Dim i As Int16 = 0

        Try

            ' The loop counter i indexes SelectedItems, so it stays in step with the enumeration.
            ' It also counts the rows, so zero means nothing was selected.
            For Each item As ListViewItem In Me.lstExpireByJob.SelectedItems
                If i = 0 Then
                    sId = "(" & Me.lstExpireByJob.SelectedItems(i).SubItems(1).Text
                Else
                    sId = sId & "," & Me.lstExpireByJob.SelectedItems(i).SubItems(1).Text
                End If
                i += 1
            Next
            ' With no selection the SQL would have an empty IN clause, so the method stops here.
            If i = 0 Then Exit Sub
            sId = sId & ")"

            sSql = "delete from tbJobExpireByJob where ID in " & sId
            If Not Common.ExecQuery(sSql, sErrChk) Then
                Common.DisplayMessage("tbJobExpireByJob Delete function : " & sErrChk, "")
                Exit Sub
            End If

            Common.DisplayMessage("tbJobExpireByJob Deleted " & sSql, "")
            Me.ReloadExpireByJob()

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' The type table has no ID column in use here, so each selected row becomes its own pair
    ''' condition, joined with OR. For example: (sJobType = 'A' AND nExpireLevel = 1) OR (sJobType =
    ''' 'B' AND nExpireLevel = 2).
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim sSql As String = ""
        Dim sId As String = ""
        Dim sErrChk As String = ""
        Dim i As Int16 = 0

        Try

            For Each item As ListViewItem In Me.lstExpireTiming.SelectedItems
                If i = 0 Then
                    ' CInt on the level subitem throws if that cell does not hold a number, and
                    ' the Catch then skips the delete entirely.
                    sId = "(sJobType = '" & Replace(Me.lstExpireTiming.SelectedItems(i).SubItems(1).Text, "'", "''") & "' AND nExpireLevel = " & CInt(Me.lstExpireTiming.SelectedItems(i).SubItems(2).Text) & ")"
                Else
                    sId = sId & " OR (sJobType = '" & Replace(Me.lstExpireTiming.SelectedItems(i).SubItems(1).Text, "'", "''") & "' AND nExpireLevel = " & CInt(Me.lstExpireTiming.SelectedItems(i).SubItems(2).Text) & ")"
                End If
                i += 1
            Next

            ' Without this check the statement would end in "where " with no condition.
            If i = 0 Then Exit Sub
            sSql = "delete from tbJobExpireAction where  " & sId
            If Not Common.ExecQuery(sSql, sErrChk) Then
                Common.DisplayMessage("tbJobExpireAction Delete function : " & sErrChk, "")
                Exit Sub
            End If

            Common.DisplayMessage("tbJobExpireAction Deleted " & sSql, "")
            Me.ReloadExpireTiming()

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a by-type timer row. The duplicate test uses job type plus level, the same pair that
    ''' Update and Delete use to find a row.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim rs As Recordset = New Recordset()
            Dim sSql As String
            Dim sErrChk As String = ""

            'Do a Duplicate Check before Adding to the Database
            If Common.RecExist("sJobType", "tbJobExpireAction", "sJobType='" & Replace(Me.cboJobType3.Text, "'", "''") & "' AND nExpireLevel=" & CInt(Me.cboLevel3.Text)) = True Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                ' nActionType and nRecipientType are always written as the fixed values 2 and 1.
                ' The by-type form has no controls for them.
                sSql = "Insert into tbJobExpireAction (sJobType,nExpireLevel,nActionType,nRecipientType,nExpireTimer) VALUES ('"
                sSql = sSql & Replace(Me.cboJobType3.Text, "'", "''") & "'," & CInt(Me.cboLevel3.Text) & ",2,1,'"
                ' The timer is inserted as a quoted text literal with its quotes doubled, unlike
                ' Update, which passes it through CInt.
                sSql = sSql & Replace(Me.txtExpireTime.Text, "'", "''") & "')"
                If Not Common.ExecQuery(sSql, sErrChk) Then
                    Common.DisplayMessage(Me.Name + " Add : " + sSql, "Err")
                End If
            End If

            'Reload the ListView
            Me.ReloadExpireTiming()

            Common.DisplayMessage("ExpiryTime Added for: " & Me.cboJobType3.Text & "-" & CInt(Me.cboLevel3.Text) & "," & Me.txtExpireTime.Text, "")

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Changes only nExpireTimer for the row matched by the type and level in the combos. To change
    ''' the type or level of a row, delete it and add it again.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim rs As Recordset = New Recordset()
            Dim sSql As String
            Dim sErrChk As String = ""

            ' CInt on the timer or level text throws for empty or non-numeric input. The Catch
            ' then shows the error and no SQL runs.
            sSql = "Update tbJobExpireAction Set nExpireTimer = " & CInt(Me.txtExpireTime.Text) & " Where sJobType = '" & Replace(Me.cboJobType3.Text, "'", "''") & "' AND "
            sSql = sSql & " nExpireLevel = " & CInt(Me.cboLevel3.Text)
            If Not Common.ExecQuery(sSql, sErrChk) Then
                Common.DisplayMessage(Me.Name + " Update : " + sSql, "Err")
                Exit Sub
            End If

            Common.DisplayMessage("ExpiryTime updated for: " & Me.cboJobType3.Text & "-" & CInt(Me.cboLevel3.Text) & "," & Me.txtExpireTime.Text, "")

            'Reload the listview
            Me.ReloadExpireTiming()

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Updates the row whose ID sits in lblIDByJob, and only its timer. Edits to the job code or
    ''' level combos are not written.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Try
            Dim rs As Recordset = New Recordset()
            Dim sSql As String
            Dim sErrChk As String = ""

            ' lblIDByJob is filled only by the selection handler, so a row must be selected first
            ' for the ID to be set.
            sSql = "Update tbJobExpireByJob Set nExpireTimer = " & CInt(Me.txtExpireJob.Text) & " Where ID = " & Me.lblIDByJob.Text
            If Not Common.ExecQuery(sSql, sErrChk) Then
                Common.DisplayMessage(Me.Name + " Update : " + sSql, "Err")
                Exit Sub
            End If
            Common.DisplayMessage("ExpiryTime by Job Added for: " & Me.lblIDByJob.Text & "," & Me.txtExpireJob.Text, "")
            Me.ReloadExpireByJob()
        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Closing any open instance before Show means the batch form always starts fresh. After Close,
    ''' the My.Forms default instance is disposed, so the next access creates a new one.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Try
            'Check to see if this form is already open
            If Application.OpenForms().OfType(Of frmBatchTimeByJobCode).Any Then
                My.Forms.frmBatchTimeByJobCode.Close()
            End If
            'Open the Batch Form
            My.Forms.frmBatchTimeByJobCode.Show()

        Catch ex As Exception
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + System.Reflection.MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Empty handlers: clicking the surface of either tab page runs no code.
    ''' </summary>
    Private Sub TabPage1_Click(sender As Object, e As EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub TabPage2_Click(sender As Object, e As EventArgs) Handles TabPage2.Click

    End Sub

End Class
