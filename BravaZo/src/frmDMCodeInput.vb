' A Windows Forms screen for maintaining the tbDMCode table of service code, department and items.
' It lists the rows in lstCode, copies the focused row into the edit boxes, and adds, updates or
' deletes rows with SQL built from those boxes. On load it applies Simplified or Traditional
' Chinese captions when iLanguage selects them, then fills the list through ReloadCode, and each
' change handler calls ReloadCode again afterwards. lblID carries the ID of the last selected row
' into Update, and m_SortingColumn remembers which header carries the sort-direction marker.
' Errors are reported through DisplayMessage, tagged with the class and method name.
Imports System.Windows.Forms

Public Class frmDMCodeInput


    ''' <summary>
    ''' Captions change only for the two Chinese language values; any other iLanguage leaves the
    ''' designer text as it is. Only list columns 1 to 4 are relabelled, and these are the same
    ''' positions the selection handler reads as ID, service code, department and items.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "DM部门代码"
                GroupBox1.Text = "编辑"
                GroupBox2.Text = "明细"
                Label1.Text = "服务代码"
                Label2.Text = "部门"
                Label3.Text = "项目"
                lstCode.Columns(1).Text = "ID"
                lstCode.Columns(2).Text = "服务代码"
                lstCode.Columns(3).Text = "部门"
                lstCode.Columns(4).Text = "项目"
                Button1.Text = "添加"
                Button2.Text = "更新"
                Button3.Text = "删除"
                Button4.Text = "打印"
            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "DM部門編號"
                GroupBox1.Text = "編輯"
                GroupBox2.Text = "詳細資料"
                Label1.Text = "服務編號"
                Label2.Text = "部門"
                Label3.Text = "項目"
                lstCode.Columns(1).Text = "ID"
                lstCode.Columns(2).Text = "服務編號"
                lstCode.Columns(3).Text = "部門"
                lstCode.Columns(4).Text = "項目"
                Button1.Text = "新增"
                Button2.Text = "更新"
                Button3.Text = "刪除"
                Button4.Text = "列印"

            End If

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub


    ''' <summary>
    ''' Captions are applied first, then ReloadCode runs with no key, so the list opens showing
    ''' every tbDMCode row.
    ''' </summary>
    Private Sub frmDMCodeInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ApplyLanguage()
        ReloadCode()
    End Sub
    ''' <summary>
    ''' With an empty key, all tbDMCode rows are listed, sorted by ServiceCode, Dept and items. A
    ''' non-empty key instead lists tbJobInput rows whose JobDetail contains the key, with single
    ''' quotes doubled so that a'b is sent as N'%a''b%'. The callers in this form never pass a key.
    ''' </summary>
    Private Sub ReloadCode(Optional ByVal key As String = "")
        Try
            Dim _rs As ADODB.Recordset
            Dim _strsql As String
            _rs = New ADODB.Recordset
            ' The list is emptied before the query runs, so a query that fails or returns nothing
            ' leaves an empty list rather than the old rows.
            lstCode.Items.Clear()
            If key = "" Then
                _strsql = "Select * from tbDMCode order by ServiceCode,Dept,items"
            Else
                _strsql = "select ID,sJobCode,sJobGroup,JobDetail from tbJobInput where JobDetail  Like N'%" & Replace(key, "'", "''") & "%' ORDER BY sJobGroup,sJobCode"
            End If
            If ExecRS(_strsql, _rs) = True Then
                If _rs.EOF = False Then
                    PortToListViewNew(Me.lstCode, _rs, True, 0)
                    _rs.Close()
                Else
                    lstCode.Items.Clear()
                End If
                _rs = Nothing
            End If

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub

   
    Private Sub lstCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCode.SelectedIndexChanged
        Try
            ' This event also fires when the selection is cleared, as happens when ReloadCode
            ' empties the list, and FocusedItem can then be Nothing. When several rows are
            ' selected, the boxes show the focused row, not necessarily the last one clicked.
            If lstCode.FocusedItem Is Nothing Then Exit Sub
            Dim selectedIndex = lstCode.FocusedItem.Index
            lstCode.Items(selectedIndex).Focused = True

            ' SubItems(1) holds the row ID. Button2 later places this label text directly in its
            ' WHERE clause.
            lblID.Text = lstCode.Items(selectedIndex).SubItems(1).Text
            txtServiceCode.Text = lstCode.Items(selectedIndex).SubItems(2).Text
            txtDept.Text = lstCode.Items(selectedIndex).SubItems(3).Text
            txtItems.Text = lstCode.Items(selectedIndex).SubItems(4).Text

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' The header currently sorted on. Its Text starts with "&gt; " or "&lt; ", and it is Nothing
    ''' until the first column click.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    Private Sub lstCode_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstCode.ColumnClick
        Try

            Dim new_sorting_column As ColumnHeader = lstCode.Columns(e.Column)

            Dim sort_order As System.Windows.Forms.SortOrder
            ' The first click, or a click on a different column, sorts ascending. A repeat click
            ' on the same column flips the direction. For example, clicking Dept gives "> Dept"
            ' (ascending), clicking it again gives "< Dept" (descending), and a third click gives
            ' "> Dept" again.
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
                ' The previous header loses its two-character marker before the new one gets it,
                ' so markers never stack. This relies on every stored header having been prefixed
                ' below.
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If

            m_SortingColumn = new_sorting_column

            If (sort_order = SortOrder.Ascending) Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Sort reorders only the items already in the list. The comparer receives the clicked
            ' column index and the chosen order.
            lstCode.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            lstCode.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try

    End Sub


    ''' <summary>
    ''' sReportName and GetParameters are shared state set here before frmReport is created. Any
    ''' frmReport that is already open is closed first, so only one report window is shown at a
    ''' time.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim twin As frmReport
        Dim Grandchild As frmReport

        Try
            Me.Cursor = Cursors.WaitCursor
            sReportName = "PrintDMCode.rpt"

            GetParameters = New List(Of String)
            ' The parameters are added in order: an empty string first, then the report title.
            GetParameters.Add("")
            GetParameters.Add("DM Log Code")
            twin = Application.OpenForms().OfType(Of frmReport).FirstOrDefault()
            If Not twin Is Nothing Then
                twin.Close()
            End If

            Grandchild = New frmReport
            Grandchild.Show()

            Me.Cursor = Cursors.Default
            ' This message appears once the report window has been shown, not after any printing
            ' has finished.
            DisplayMessage("DM code printed", "")

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub

    ''' <summary>
    ''' Adds a row only if no tbDMCode row already has the same trimmed service code. Department and
    ''' items play no part in the duplicate check. All three values are trimmed and have their
    ''' quotes doubled before they go into the INSERT.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim strsql As String
        Dim errstr As String = ""
        Try
            If RecExist("ServiceCode", "tbDMCode", "ServiceCode=N'" & Replace(Trim(txtServiceCode.Text), "'", "''") & "'") Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            strsql = "Insert into tbDMCode (Servicecode,dept,items) VALUES ("
            strsql = strsql & "N'" & Replace(Trim(txtServiceCode.Text), "'", "''") & "',N'" & Replace(Trim(txtDept.Text), "'", "''") & "',N'" & Replace(Trim(txtItems.Text), "'", "''") & "')"
            If ExecQuery(strsql, errstr) = False Then
                ' On failure the built SQL text is shown rather than errstr. The list reloads
                ' whether or not the insert succeeded.
                DisplayMessage(Me.Name & " Add : " & strsql, "Err")
            Else
                DisplayMessage("DM  code Added for ID: " & Trim(txtServiceCode.Text) & "-" & Trim(txtDept.Text) & "," & Trim(txtItems.Text), "")
            End If

            ReloadCode()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub

    ''' <summary>
    ''' Overwrites all three fields of the row whose ID is in lblID, meaning the last row selected
    ''' in the list. Unlike Add, no duplicate service-code check is made here.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim strsql As String
        Dim errstr As String = ""
        Try
            strsql = "Update tbDMCode Set ServiceCode = N'" & Replace(Trim(txtServiceCode.Text), "'", "''") & "',dept= N'" & Replace(Trim(txtDept.Text), "'", "''") & "',items=N'" & Replace(Trim(txtItems.Text), "'", "''") & "' where id = " & lblID.Text
            If ExecQuery(strsql, errstr) = False Then
                DisplayMessage(Me.Name & " Update : " & strsql, "Err")
            Else
                DisplayMessage("DM  code updated for ID: " & Trim(txtServiceCode.Text) & "-" & Trim(txtDept.Text) & "," & Trim(txtItems.Text), "")
            End If

            ReloadCode()

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try

    End Sub

    ''' <summary>
    ''' Deletes every selected row in a single statement, building an IN list from each item's ID.
    ''' For example, selected IDs 3, 7 and 9 give "delete from tbDMCode where id in (3,7,9)". The
    ''' counter k walks SelectedItems in step with the loop, so the first ID opens the bracket and
    ''' each later ID adds a comma.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim strsql As String = ""
        Dim id As String = ""
        Dim errstr As String = ""
        Dim k As Int16 = 0

        Try
            For Each item As ListViewItem In lstCode.SelectedItems
                If k = 0 Then
                    id = "(" & lstCode.SelectedItems(k).SubItems(1).Text
                Else
                    id = id & "," & lstCode.SelectedItems(k).SubItems(1).Text
                End If
                k = k + 1
            Next
            id = id & ")"
            strsql = "delete from tbDMCode where id in " & id
            If Not ExecQuery(strsql, errstr) Then
                DisplayMessage("tbDMCode Delete function : " & errstr, "")
            Else
                DisplayMessage("tbDMCode Deleted " & strsql, "")
            End If
            ReloadCode()
            ' The edit boxes are cleared so that the deleted row's values are not left sitting
            ' there for Add or Update.
            txtServiceCode.Text = ""
            txtItems.Text = ""
            txtDept.Text = ""
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub
End Class
