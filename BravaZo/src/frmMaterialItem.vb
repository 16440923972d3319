' Keeps the list of material item descriptions in tbMaterialItem. On load it labels the form in
' the chosen language and fills the list view from the table, and selecting a row copies its ID
' and description into the editing fields. The add, update and delete buttons each build one SQL
' statement, run it through ExecQuery, report the result with Common.DisplayMessage and, on
' success, reload the list so it matches the table. Update takes its ID from lblID, filled by
' selection, while delete takes IDs from every selected row. The print button sets the shared
' sReportName and GetParameters before it opens a new frmReport.
Imports System.Reflection

Public Class frmMaterialItem
    ''' <summary>
    ''' Only Chinese and Traditional Chinese are handled, so any other iLanguage value keeps the
    ''' designer texts. Column 2 is the description column, the same one read as SubItems(2) when a
    ''' row is selected.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If (iLanguage = language.Chinese) Then 'CN
                Me.Text = "物料项目"
                GroupBox1.Text = "物料项目"
                GroupBox2.Text = "明细"
                Label1.Text = "项目描述"
                lstMaterial.Columns(2).Text = "描述"
                Button1.Text = "添加"
                Button2.Text = "更新"
                Button3.Text = "删除"
                Button4.Text = "打印"
            ElseIf (iLanguage = language.ChineseTraditional) Then
                Me.Text = "物料單項"
                GroupBox1.Text = "物料單項"
                GroupBox2.Text = "詳細資料"
                Label1.Text = "單項描述"
                lstMaterial.Columns(2).Text = "描述"
                Button1.Text = "新增"
                Button2.Text = "更新"
                Button3.Text = "刪除"
                Button4.Text = "列印"
            End If

        Catch ex As Exception
            Common.DisplayMessage(MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & MethodBase.GetCurrentMethod.Name & " :" & ex.Message(), "Err")
        End Try
    End Sub

    Private Sub frmMaterialItem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ApplyLanguage()
        ReloadMaterial()
    End Sub

    ''' <summary>
    ''' With no key, every row of tbMaterialItem is loaded in description order. A key switches to a
    ''' LIKE match on JobDetail, with single quotes doubled so the text stays inside the N'...'
    ''' literal: O'Brien becomes O''Brien.
    ''' </summary>
    Private Sub ReloadMaterial(Optional key As String = "")
        Dim sSQL As String
        Dim rsData As ADODB.Recordset = New ADODB.Recordset

        Try
            ' The list is cleared first, so a failed query leaves it empty rather than showing old
            ' rows.
            lstMaterial.Items.Clear()
            If key = "" Then
                sSQL = "Select * from tbMaterialItem order by itemdesc"
            Else
                sSQL = "select ID,sJobCode,sJobGroup,JobDetail from tbJobInput where JobDetail  Like N'%" & Replace(key, "'", "''") & "%' ORDER BY sJobGroup,sJobCode"
            End If
            If ExecRS(sSQL, rsData) Then
                ' The recordset is closed only on this branch, after its rows have been copied
                ' into the list.
                If Not rsData.EOF Then
                    PortToListViewNew(lstMaterial, rsData, True, 0)
                    rsData.Close()
                Else
                    lstMaterial.Items.Clear()
                End If
                rsData = Nothing
            End If
        Catch ex As Exception
            Common.DisplayMessage(MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & MethodBase.GetCurrentMethod.Name & " :" & ex.Message(), "Err")
        End Try

    End Sub

    Private Sub lstMaterial_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstMaterial.SelectedIndexChanged
        Try
            Dim index As Integer
            ' When no item has focus there is nothing to copy, so the handler returns without
            ' touching the fields.
            If lstMaterial.FocusedItem Is Nothing Then Exit Sub
            index = lstMaterial.FocusedItem.Index
            lstMaterial.Items(index).Focused = True
            ' SubItems(1) holds the item ID and SubItems(2) the description. Button2 parses this
            ' label with CLng, and Button3 reads the same subitem to choose rows to delete.
            lblID.Text = lstMaterial.Items(index).SubItems(1).Text
            txtItemDescription.Text = lstMaterial.Items(index).SubItems(2).Text
        Catch ex As Exception
            Common.DisplayMessage(MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & MethodBase.GetCurrentMethod.Name & " :" & ex.Message(), "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Holds the last header that was sorted. Its text carries a two-character prefix, "&gt; " for
    ''' ascending or "&lt; " for descending, which is stripped before the next prefix is added.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    Private Sub lstMaterial_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstMaterial.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader = lstMaterial.Columns(e.Column)
            Dim sort_order As System.Windows.Forms.SortOrder
            If m_SortingColumn Is Nothing Then
                sort_order = System.Windows.Forms.SortOrder.Ascending
            Else
                ' Clicking the same column again reverses its order, and clicking any other column
                ' starts ascending. For example, the first click shows "> Description", the second
                ' strips the prefix and shows "< Description", and the third shows "> Description"
                ' again.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = System.Windows.Forms.SortOrder.Descending
                    Else
                        sort_order = System.Windows.Forms.SortOrder.Ascending
                    End If
                Else
                    sort_order = System.Windows.Forms.SortOrder.Ascending
                End If
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If

            m_SortingColumn = new_sorting_column
            If sort_order = System.Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' A new comparer built from the clicked column index and the chosen order replaces the
            ' old one before the list is sorted.
            lstMaterial.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            lstMaterial.Sort()
        Catch ex As Exception
            Common.DisplayMessage(MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & MethodBase.GetCurrentMethod.Name & " :" & ex.Message(), "Err")
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sSQL As String
        Dim sList As String = ""
        Try
            '********************** insert function *************
            sSQL = "Insert into tbMaterialItem (itemDesc) VALUES ("
            ' Trim removes outer spaces, and doubling quotes keeps the text inside the Unicode
            ' literal: "  Steel's bar " is stored as N'Steel''s bar'.
            sSQL = sSQL & "N'" & Replace(Trim(txtItemDescription.Text), "'", "''") & "')"
            ' If the statement fails, its SQL is shown and the list is not reloaded.
            If Not ExecQuery(sSQL, sList) Then
                Common.DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                Exit Sub
            End If
            Common.DisplayMessage("Material Item added:" & txtItemDescription.Text, "")
            ReloadMaterial()
        Catch ex As Exception
            Common.DisplayMessage(MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & MethodBase.GetCurrentMethod.Name & " :" & ex.Message(), "Err")
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim sSQL As String
        Dim sList As String = ""
        Try
            '********************** update function *************
            sSQL = "update tbMaterialItem set "
            sSQL = sSQL & "itemDesc = N'" & txtItemDescription.Text.Trim().Replace("'", "''") & "'"
            ' If lblID.Text is not numeric, CLng throws. Control then goes to the Catch block, so
            ' no update is sent.
            sSQL = sSQL & " where itemID = " & CLng(lblID.Text)
            If Not ExecQuery(sSQL, sList) Then
                Common.DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                Exit Sub
            End If
            Common.DisplayMessage("Material Item updated:" & txtItemDescription.Text, "")
            ReloadMaterial()
        Catch ex As Exception
            Common.DisplayMessage(MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & MethodBase.GetCurrentMethod.Name & " :" & ex.Message(), "Err")
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim frm As frmReport

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Both shared values are set before frmReport is built and shown. Each print starts a
            ' new parameter list holding one empty entry.
            sReportName = "PrintMaterialItem.rpt"

            GetParameters = New List(Of String)
            GetParameters.Add("")

            ' The first open frmReport, if there is one, is closed before the new one is shown.
            frm = Application.OpenForms.OfType(Of frmReport).FirstOrDefault
            If frm IsNot Nothing Then
                frm.Close()
            End If
            Dim frm_report As New frmReport
            frm_report.Show()
            Me.Cursor = Cursors.Default
            Common.DisplayMessage("Material Item printed", "")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Common.DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message(), "Err")
        End Try

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim sSQL As String = ""
        Dim sAssignList As String = ""
        Dim sList As String = ""
        Dim idx As Int16 = 0

        Try
            ' Deletion acts on all selected rows, not only on the focused one.
            If lstMaterial.SelectedItems.Count = 0 Then Exit Sub
            For Each itm As ListViewItem In lstMaterial.SelectedItems
                ' idx indexes SelectedItems in step with the loop and builds a parenthesised ID
                ' list from SubItems(1). For example, selected IDs 4 and 9 give (4,9).
                If idx = 0 Then
                    sAssignList = "(" & lstMaterial.SelectedItems(idx).SubItems(1).Text
                Else
                    sAssignList = sAssignList & "," & lstMaterial.SelectedItems(idx).SubItems(1).Text
                End If
                idx = idx + 1
            Next
            sAssignList = sAssignList & ")"

            '********************** Delete function *************
            sSQL = "delete from tbMaterialItem where itemId in " & sAssignList
            If Not ExecQuery(sSQL, sList) Then
                Common.DisplayMessage("tbMaterialItem Delete function : " & sList, "")
                Exit Sub
            End If
            Common.DisplayMessage("tbMaterialItem Deleted " & sSQL, "")
            ReloadMaterial()
            ' Only the description box is cleared here, so lblID still shows the ID from the last
            ' selection.
            txtItemDescription.Text = ""
        Catch ex As Exception
            Common.DisplayMessage(MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & MethodBase.GetCurrentMethod.Name & " :" & ex.Message(), "Err")
        End Try

    End Sub
End Class
