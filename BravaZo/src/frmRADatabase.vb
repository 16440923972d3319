''' <summary>
''' Maintains the RA duty roster table (tbDutyRosterRA) through a form with a property picker, an RA
''' picker, a supervisor flag, a credit box and a list of existing rows. On load, the property and
''' RA pickers are filled from the block and paging-group tables, and then every roster row is
''' copied into the list. Selecting a row copies its values back into the edit controls. The add,
''' update and delete buttons build SQL from those controls, and each one ends by reloading the list
''' so it matches the table. Clicking a column header sorts the list and marks that header with
''' "&gt; " or "&lt; ".
''' </summary>
Public Class frmRADatabase
    ''' <summary>
    ''' The header that currently carries the sort marker, or Nothing before the first header click;
    ''' the click handler reads it to decide the sort direction and to strip the old marker.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader

    ''' <summary>
    ''' Relabels the form only for simplified or traditional Chinese; for any other language the
    ''' designer text stays as it is.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "RA设置"
                GroupBox1.Text = "RA"
                GroupBox2.Text = "RA列表"
                Label1.Text = "物业"
                Label2.Text = "RA"
                Label3.Text = "主管"
                ' List columns 2 to 4 hold property, RA and supervisor, matching the sub-items
                ' that the selection handler reads back.
                lstRA.Columns(2).Text = "物业"
                lstRA.Columns(3).Text = "RA"
                lstRA.Columns(4).Text = "主管"
                Button1.Text = "添加"
                Button2.Text = "更新"
                Button3.Text = "删除"
                Button4.Text = "打印"
            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "RA設定"
                GroupBox1.Text = "RA"
                GroupBox2.Text = "RA清單"
                Label1.Text = "物業"
                Label2.Text = "RA"
                Label3.Text = "主管"
                lstRA.Columns(2).Text = "物業"
                lstRA.Columns(3).Text = "RA"
                lstRA.Columns(4).Text = "主管"
                Button1.Text = "新增"
                Button2.Text = "更新"
                Button3.Text = "刪除"
                Button4.Text = "列印"
            End If
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub
    Private Sub frmRADatabase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strSQL As String
        Dim rst As New ADODB.Recordset
        Try
            ' Labels are set before any data is loaded, so the list headers are already translated
            ' when rows arrive.
            ApplyLanguage()
            strSQL = "select nBlock,BlockDesc from BlockNo order by nBlock"
            ' "*" goes in first so it stays at index 0 and becomes the default selection below,
            ' even when the block query returns nothing.
            cboProperty.Items.Add("*")
            If ExecRS(strSQL, rst) Then
                If Not rst.EOF Then
                    Do Until rst.EOF
                        ' The picker shows the block description in field 1, not the block number,
                        ' so that text is what gets saved as the property.
                        cboProperty.Items.Add(rst.Fields(1).Value)
                        rst.MoveNext()
                    Loop
                    rst.Close()
                End If
                rst = Nothing
            End If
            cboProperty.SelectedIndex = 0

            LoadRACombo()
            ' The RA picker is filled before the roster list, so later row selections can set RA
            ' values that the picker already offers.
            ReloadRA()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub LoadRACombo()
        Dim strSQL As String
        Dim rst As New ADODB.Recordset
        Try
            ' Only the RA picker is cleared, so calling this method again would add the False/True
            ' supervisor choices a second time.
            cboRA.Items.Clear()
            strSQL = "select distinct sPagerNo from tbPagingGroup order by sPagerNo"
            If ExecRS(strSQL, rst) Then
                If rst.EOF Then
                    ' If no paging groups exist, the method returns here, before the supervisor
                    ' choices are added, and that picker stays empty.
                    Exit Sub
                End If
                Do Until rst.EOF
                    cboRA.Items.Add(rst.Fields(0).Value)
                    rst.MoveNext()
                Loop
                rst.Close()
            End If
            rst = Nothing
            ' The supervisor choices are the strings "False" and "True"; the add and update
            ' handlers compare the text against "True" to write 1 or 0.
            cboSupervisor.Items.Add("False")
            cboSupervisor.Items.Add("True")
            cboSupervisor.SelectedIndex = 0
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Clears the list and refills it with every roster row sorted by property and then RA; when
    ''' the query returns no rows, the list is left empty.
    ''' </summary>
    Private Sub ReloadRA(Optional ByVal key As String = "")
        Dim strSQL As String
        Dim rst As New ADODB.Recordset
        Try
            lstRA.Items.Clear()
            If key = "" Then
                strSQL = "Select * from tbDutyRosterRA order by property,RA"
            Else
                strSQL = "Select * from tbDutyRosterRA order by property,RA"
            End If
            If ExecRS(strSQL, rst) Then
                If Not rst.EOF Then
                    PortToListViewNew(lstRA, rst, True, 0)
                    rst.Close()
                Else
                    lstRA.Items.Clear()
                End If
                rst = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub lstRA_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRA.SelectedIndexChanged
        Dim nIdx As Integer
        Try
            ' A change can fire with no focused item, for example while the list is being cleared,
            ' so the handler stops here instead of indexing a missing item.
            If lstRA.FocusedItem Is Nothing Then Exit Sub
            nIdx = lstRA.FocusedItem.Index
            lstRA.Items.Item(nIdx).Focused = True
            ' Sub-items 1 to 5 are read as ID, property, RA, supervisor and credit; the hidden ID
            ' in lblID is what the update handler uses in its WHERE clause.
            lblID.Text = lstRA.Items.Item(nIdx).SubItems(1).Text
            cboProperty.Text = lstRA.Items.Item(nIdx).SubItems(2).Text
            cboRA.Text = lstRA.Items.Item(nIdx).SubItems(3).Text
            cboSupervisor.Text = lstRA.Items.Item(nIdx).SubItems(4).Text
            txtCredit.Text = lstRA.Items.Item(nIdx).SubItems(5).Text
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub lstRA_ColumnClick(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstRA.ColumnClick
        Try
            Dim clicked_column As ColumnHeader = _
                lstRA.Columns(e.Column)

            Dim sort_order As SortOrder

            ' The marker prefix on the header text records the current direction: "> " means
            ' ascending and "< " means descending.
            If m_SortingColumn Is Nothing Then
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            Else
                ' See if this is the same column.
                If clicked_column.Equals(m_SortingColumn) Then
                    ' Same column. Switch the sort order.
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        ' Example with a header named RA: the first click gives "> RA" and sorts
                        ' ascending, the second click sees "> ", strips it and shows "< RA"
                        ' descending, and the third click sees "< " and goes back to ascending.
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    ' New column. Sort ascending.
                    sort_order = SortOrder.Ascending
                End If

                ' Remove the old sort indicator.
                m_SortingColumn.Text =
                    m_SortingColumn.Text.Substring(2)
            End If

            ' Display the new sort order.
            m_SortingColumn = clicked_column
            If sort_order = SortOrder.Ascending Then
                ' The marker is added after the old one was removed, so a header never carries two
                ' prefixes.
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create a comparer.
            lstRA.ListViewItemSorter =
                New ListViewComparer(e.Column, sort_order)

            ' Sort.
            lstRA.Sort()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sSQL As String
        Dim sError As String = ""
        Try
            ' An empty credit becomes "0" so the numeric literal in the SQL is never blank; the
            ' key filter below keeps the box to digits.
            If txtCredit.Text = "" Then
                txtCredit.Text = "0"
            End If
            If cboSupervisor.Text = "True" Then

                ' Single quotes are doubled so text like O'Neil becomes O''Neil inside the
                ' literal; the property has an N prefix so non-Latin block descriptions keep their
                ' characters.
                sSQL = "Insert into tbDutyRosterRA (Property,RA,bSupervisor,credit) VALUES (N'" & Replace(Trim(cboProperty.Text), "'", "''") & "','" & Replace(Trim(cboRA.Text), "'", "''") & "',1," & CStr(Val(txtCredit.Text)) & ")"
            Else
                sSQL = "Insert into tbDutyRosterRA (Property,RA,bSupervisor,credit) VALUES (N'" & Replace(Trim(cboProperty.Text), "'", "''") & "','" & Replace(Trim(cboRA.Text), "'", "''") & "',0," & CStr(Val(txtCredit.Text)) & ")"
            End If
            If Not ExecQuery(sSQL, sError) Then
                DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
            Else
                DisplayMessage("RA Database added" & ":" & Trim(cboProperty.Text) & "-" & Trim(cboRA.Text), "")
            End If
            ' The list is reloaded whether the insert succeeded or not, so it always shows what
            ' the table now holds.
            ReloadRA()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim sSQL As String = ""
        Dim sWhere As String = ""
        Dim sError As String = ""
        Dim cn As Short = 0
        Try
            ' Nothing is deleted unless at least one row is selected, which also avoids building
            ' an empty "()" list.
            If lstRA.SelectedItems.Count = 0 Then Exit Sub
            For Each lvi As ListViewItem In lstRA.SelectedItems
                If cn = 0 Then
                    ' The ID in sub-item 1 of each selected row goes into one comma list; for
                    ' example, selected IDs 3 and 7 give "delete from tbDutyRosterRA where ID in
                    ' (3,7)".
                    sWhere = "(" & lstRA.SelectedItems(cn).SubItems(1).Text
                Else
                    sWhere = sWhere & "," & lstRA.SelectedItems(cn).SubItems(1).Text
                End If
                cn = cn + 1
            Next
            sWhere = sWhere & ")"
            sSQL = "delete from tbDutyRosterRA where ID in " & sWhere
            If Not ExecQuery(sSQL, sError) Then
                DisplayMessage("tbMaterialItem Delete function : " & sError, "")
            Else
                DisplayMessage("RaDatabase Deleted " & sSQL, "")
            End If
            ReloadRA()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim sSQL As String
        Dim sError As String = ""
        Try
            If txtCredit.Text = "" Then
                txtCredit.Text = "0"
            End If
            If cboSupervisor.Text = "True" Then
                ' Relies on lblID holding the ID of the row last selected in the list; the row is
                ' matched only by that ID, and property and RA are rewritten from the pickers.
                sSQL = "Update tbDutyRosterRA Set bSupervisor = 1,Property=N'" & Replace(cboProperty.Text, "'", "''") & "',RA='" & Replace(cboRA.Text, "'", "''") & "',credit=" & CStr(Val(txtCredit.Text)) & " where ID = " & lblID.Text
            Else
                sSQL = "Update tbDutyRosterRA Set bSupervisor = 0,Property=N'" & Replace(cboProperty.Text, "'", "''") & "',RA='" & Replace(cboRA.Text, "'", "''") & "',credit=" & CStr(Val(txtCredit.Text)) & " where ID = " & lblID.Text
            End If
            If Not ExecQuery(sSQL, sError) Then
                DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
            Else
                DisplayMessage("RA Database updated" & ":" & Trim(cboProperty.Text) & "-" & Trim(cboRA.Text), "")
            End If
            ReloadRA()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The shared report name and parameter list are set before the report form is created
            ' and shown.
            sReportName = "PrintRA.rpt"
            GetParameters = New List(Of String)()
            GetParameters.Add("")

            ' The first report form that is already open is closed, so the printout opens in a
            ' fresh report window.
            Dim fc As frmReport = Application.OpenForms().OfType(Of frmReport)().FirstOrDefault()
            If fc IsNot Nothing Then
                fc.Close()
            End If
            Dim objfrm As frmReport = New frmReport()
            objfrm.Show()

            Me.Cursor = Cursors.Default
            DisplayMessage("RA Database printed", "")
        Catch ex As Exception
            ' The cursor is reset on failure as well, so the form is not left showing the wait
            ' cursor.
            Me.Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub txtCredit_TextChanged(sender As Object, e As EventArgs) Handles txtCredit.TextChanged

    End Sub

    Private Sub txtCredit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCredit.KeyPress
        ' Typed keys other than digits and backspace are discarded, so Val on this box reads a
        ' whole number, for example "25" gives 25.
        If e.KeyChar <> ControlChars.Back Then e.Handled = Not Char.IsDigit(e.KeyChar)
    End Sub
End Class
