' Manages room assignments for housekeeping. It lists rooms with any assignment rows, adds
' assignment rows for checked rooms, deletes the checked rows or all rows, and opens a report. On
' load it fills the property combo from BlockNo with "*" first, then the pager combo, and then the
' room list. Each insert or delete goes to tbAssignRoom through ExecQuery, and the list is then
' reloaded from the table. m_SortingColumn holds the sort state between column clicks.
Imports MySql.Data.MySqlClient
Public Class frmAssignRoom
    Inherits System.Windows.Forms.Form
   
#Region "Apply Language"
    ''' <summary>
    ''' Captions change only for the two Chinese settings; any other iLanguage keeps the designer
    ''' text. Column indexes up to 8 are written, so the list needs at least nine columns; an index
    ''' out of range throws, and every caption after it stays untranslated.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "分配已退房房间给房务员"
                GroupBox1.Text = "房间分配"
                GroupBox2.Text = "房间列表"
                Label1.Text = "物业"
                Label2.Text = "分配到"
                Label3.Text = "备注"
                lstAssignRoom.Columns.Item(2).Text = "更新日期"
                lstAssignRoom.Columns.Item(3).Text = "房间"
                lstAssignRoom.Columns.Item(4).Text = "物业"
                lstAssignRoom.Columns.Item(6).Text = "分配到"
                lstAssignRoom.Columns.Item(8).Text = "备注"
                Button1.Text = "分配"
                Button2.Text = "取消分配"
                Button3.Text = "全部取消分配"
                Button4.Text = "打印"
            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "分配已退房房間給房務員"
                GroupBox1.Text = "房間分配"
                GroupBox2.Text = "房間列表"
                Label1.Text = "物業"
                Label2.Text = "分配到"
                Label3.Text = "備注"
                lstAssignRoom.Columns.Item(2).Text = "更新日期"
                lstAssignRoom.Columns.Item(3).Text = "房間"
                lstAssignRoom.Columns.Item(4).Text = "物業"
                lstAssignRoom.Columns.Item(6).Text = "分配到"
                lstAssignRoom.Columns.Item(8).Text = "備注"
                Button1.Text = "分配"
                Button2.Text = "取消分配"
                Button3.Text = "全部取消分配"
                Button4.Text = "列印"
            End If
        Catch ex As Exception
            ' The error prefix is built by reflection from the class and method names, giving for
            ' example "frmAssignRoom-ApplyLanguage :".
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Order matters: captions are set first, then both combos are filled, and the list loads last.
    ''' </summary>
    Private Sub frmAssignRoom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sSQL As String
        Dim oRsTmp As ADODB.Recordset
        oRsTmp = New ADODB.Recordset
        Try
            ApplyLanguage()
            sSQL = "select nBlock,BlockDesc from BlockNo order by nBlock"
            ' "*" goes in before the block rows so that index 0 is always the wildcard, which
            ' Button3 reads as "every property".
            cboAssignRoomProperty.Items.Add("*")
            If ExecRS(sSQL, oRsTmp) Then
                If oRsTmp.EOF = False Then
                    Do Until oRsTmp.EOF
                        ' The combo shows BlockDesc (column 1), not nBlock, although rows are
                        ' ordered by nBlock.
                        cboAssignRoomProperty.Items.Add(oRsTmp(1).Value)
                        oRsTmp.MoveNext()
                    Loop
                End If
                oRsTmp.Close()
                ' Clearing the reference after Close makes the Finally check skip it; if ExecRS
                ' fails or something throws, Finally closes a recordset that is still open.
                oRsTmp = Nothing
            End If
            ' Index 0 always exists because "*" was added before the query ran.
            cboAssignRoomProperty.SelectedIndex = 0
            LoadPager()
            ReloadAssignRoom("")
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        Finally
            If oRsTmp IsNot Nothing AndAlso oRsTmp.State <> ADODB.ObjectStateEnum.adStateClosed Then oRsTmp.Close()
        End Try
    End Sub
    Private Sub LoadPager()
        Dim sSQL As String
        Dim oRsTmp As ADODB.Recordset
        oRsTmp = New ADODB.Recordset
        Try
            ' Clearing first keeps a repeat call from adding duplicate pager numbers.
            cboAssignTo.Items.Clear()
            sSQL = "select distinct sPagerNo from tbPagingGroup order by sPagerNo"
            If ExecRS(sSQL, oRsTmp) Then
                If oRsTmp.EOF = False Then
                    Do Until oRsTmp.EOF
                        cboAssignTo.Items.Add(oRsTmp(0).Value)
                        oRsTmp.MoveNext()
                    Loop
                End If
                oRsTmp.Close()
                oRsTmp = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        Finally
            If oRsTmp IsNot Nothing AndAlso oRsTmp.State <> ADODB.ObjectStateEnum.adStateClosed Then oRsTmp.Close()
        End Try
    End Sub
    ''' <summary>
    ''' With an empty key, rooms are left-joined to their assignments, so rooms that have no
    ''' tbAssignRoom row still appear with a blank id. CommonArea rooms are left out. A non-empty
    ''' key queries tbJobInput instead, doubling quotes inside the LIKE pattern. Every caller in
    ''' this form passes no key.
    ''' </summary>
    Private Sub ReloadAssignRoom(Optional ByVal key As String = "")
        Dim sSQL As String
        Dim oRsTmp As ADODB.Recordset
        oRsTmp = New ADODB.Recordset
        Try
            ' The list is emptied first, so a failed query leaves it blank rather than stale.
            lstAssignRoom.Items.Clear()
            If key = "" Then
                sSQL = "select tbAssignRoom.id,tbAssignRoom.Date,Room.Roomno,tbAssignRoom.Property,tbAssignRoom.Floor,tbAssignRoom.AssignTo,tbAssignRoom.sPagerNo,tbAssignRoom.Remarks,tbAssignRA.Floor,tbAssignRA.sPagerNo from Room "
                sSQL = sSQL & "LEFT OUTER JOIN tbAssignRoom ON Room.RoomNo=tbAssignRoom.Room LEFT OUTER JOIN tbAssignRA ON tbAssignRoom.AssignTo = tbAssignRA.RAName where Room.GroupID<>'CommonArea'"
            Else
                sSQL = "select ID,sJobCode,sJobGroup,JobDetail from tbJobInput where JobDetail  Like N'%" & key.Replace("'", "''") & "%' ORDER BY sJobGroup,sJobCode"
            End If
            If ExecRS(sSQL, oRsTmp) Then
                If oRsTmp.EOF = False Then
                    ' Button1 reads SubItems(3) and Button2 reads SubItems(1) from the rows placed
                    ' here, so the select's column order must stay aligned with those indexes.
                    PortToListViewNew(lstAssignRoom, oRsTmp, True, 0)
                    oRsTmp.Close()
                Else
                    lstAssignRoom.Items.Clear()
                End If
                oRsTmp = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Sets the shared sReportName and a GetParameters list holding one empty string. It closes any
    ''' open frmReport and shows a new one, so only one report form is open.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            sReportName = "AssignRoom.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add("")
            Dim frm As BravaZo.frmReport = System.Windows.Forms.Application.OpenForms().OfType(Of BravaZo.frmReport)().FirstOrDefault()
            If Not frm Is Nothing Then
                frm.Close()
            End If
            Dim oReport As New frmReport
            oReport.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is restored here as well, so a failure does not leave it busy.
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one tbAssignRoom row per checked list row. ksub advances with the For Each loop to
    ''' index CheckedItems. Each row gets today's date, the room from SubItems(3), the combo's
    ''' property text, Floor "F", and the trimmed pager text in both AssignTo and sPagerNo. For
    ''' example, three checked rooms give three inserts.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i As Integer = 0, k As Short, j As Integer = 0, ksub As Integer = 0
        Dim sSQL As String, sTrans As String = ""
        Try
            For Each oRow As Object In lstAssignRoom.CheckedItems
                For Each ochkItem As Object In lstAssignRoom.CheckedItems.Item(ksub).SubItems
                    j = j + 1
                Next
                j = 0
                i = i + 1
                sSQL = "Insert into tbAssignRoom (Date,Room,Property,Floor,AssignTo,sPagerNo,Remarks) VALUES ('"
                ' Quotes are doubled in every user value before it is concatenated into the
                ' statement.
                sSQL = sSQL & Now.ToString("yyyy-MM-dd") & "','" & lstAssignRoom.CheckedItems.Item(ksub).SubItems(3).Text.Replace("'", "''") & "','" & cboAssignRoomProperty.Text.Replace("'", "''") & "','" & "F" & "',N'"
                sSQL = sSQL & Trim(cboAssignTo.Text).Replace("'", "''") & "','" & Trim(cboAssignTo.Text).Replace("'", "''") & "',N'" & txtOtherRemark.Text.Replace("'", "''") & "')"
                ' A failed insert only shows sTrans; the loop goes on with the remaining checked
                ' rows.
                If Not ExecQuery(sSQL, sTrans) Then
                    DisplayMessage(Me.Name & " VM On function : " & sTrans, "")
                End If
                k = k + 1
                ksub = ksub + 1
            Next
            ' The confirmation is shown even if some inserts failed; the reload then shows what
            ' actually reached the table.
            DisplayMessage("Room Assignment ", "")
            Call ReloadAssignRoom()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Collects the ids of the checked rows into an IN list and deletes them in one statement. For
    ''' example, checked rows with ids 5, blank and 9 give "(5,9)" with k = 2. The ids are joined
    ''' unquoted.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer = 0, k As Short = 0, j As Integer = 0
        Dim sSQL As String, sTrans As String = ""
        Dim SearchID As String = ""
        Dim ksub As Integer = 0
        Try
            For Each oRow As Object In lstAssignRoom.CheckedItems
                For Each ochkItem As Object In lstAssignRoom.CheckedItems.Item(ksub).SubItems
                    j = j + 1
                Next
                j = 0
                i = i + 1
                If lstAssignRoom.CheckedItems.Item(ksub).SubItems(1).Text = "" Then
                    ' A room without an assignment row has no id to delete.
                ElseIf k = 0 Then
                    ' The first checked row with an id opens the list with "(" and later rows add
                    ' ",id"; k tells the first such row apart from the rest.
                    SearchID = "(" & lstAssignRoom.CheckedItems.Item(ksub).SubItems(1).Text
                    k = k + 1
                Else
                    SearchID = SearchID & "," & lstAssignRoom.CheckedItems.Item(ksub).SubItems(1).Text
                    k = k + 1
                End If
                ksub = ksub + 1
            Next
            ' k = 0 means no checked row had an id. Without this exit the statement would end in
            ' "in )".
            If k = 0 Then Exit Sub
            SearchID = SearchID & ")"
            sSQL = "delete from tbAssignRoom where id in " & SearchID
            If Not ExecQuery(sSQL, sTrans) Then
                DisplayMessage(Me.Name & " VM On function : " & sTrans, "")
                ' On failure the list is not reloaded, so it still shows the rows that were
                ' checked.
                Exit Sub
            End If
            DisplayMessage("Room Assignment Deleted", "")
            ReloadAssignRoom()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim sSQL As String, sTrans As String = ""
        Try
            ' Only an explicit No cancels; with YesNo buttons the only other result is Yes.
            If MessageBox.Show("You are going to clear all the room assignment. " & vbCrLf & "Are you sure to continue ?", "Question", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
            ' "*" deletes every assignment row; any other text deletes only rows whose Property
            ' equals that text exactly.
            If cboAssignRoomProperty.Text = "*" Then
                sSQL = "delete from tbAssignRoom"
            Else
                sSQL = "delete from tbAssignRoom where Property='" & cboAssignRoomProperty.Text.Replace("'", "''") & "'"
            End If
            If Not ExecQuery(sSQL, sTrans) Then
                DisplayMessage(Me.Name & " VM On function : " & sTrans, "")
                Exit Sub
            End If
            DisplayMessage("Room Assignment Deleted ALL", "")
            Call ReloadAssignRoom()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Marks the sorted column's header with "&gt; " for ascending or "&lt; " for descending. A
    ''' click on a new column always sorts ascending. A repeat click on the same column flips the
    ''' order, for example "&gt; Room", then "&lt; Room", then "&gt; Room".
    ''' </summary>
    Private Sub lstAssignRoom_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstAssignRoom.ColumnClick

        Try
            Dim new_sorting_column As ColumnHeader = lstAssignRoom.Columns(e.Column)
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
                ' Strips the old two-character prefix before a new one is added, so every header
                ' stored in m_SortingColumn must carry that prefix.
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If

            m_SortingColumn = new_sorting_column
            If sort_order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' The comparer gets the clicked column index and the chosen order; Sort then applies
            ' it to the current rows.
            lstAssignRoom.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            lstAssignRoom.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Nothing until the first column click; after that, the header that carries the sort prefix.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
End Class
