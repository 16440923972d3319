' Runs a window for recording the materials used on one job. The caller passes a job ID to
' ShowMessageDetail and then shows the form. On the first show, Load fills the item dropdown from
' tbMaterialItem and fills the list with that job's tbMaterial rows. Add and Delete change
' tbMaterial and then reload the list. Clicking a column header sorts the list. Each handler sends
' any exception to DisplayMessage, prefixed with the class and method name, and the form stays
' open.
Imports System.Reflection

Public Class frmMaterialInput
    ''' <summary>
    ''' Holds the job ID text that every tbMaterial query and insert filters on. ShowMessageDetail
    ''' sets it before the form first loads.
    ''' </summary>
    Private m_strJobID As String
    ''' <summary>
    ''' Holds the header that currently shows a sort marker. It is Nothing until the first column
    ''' click.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Turns text into digits so it can be placed in SQL without quotes. Surrounding spaces and a
    ''' leading sign are accepted, so " 42 " becomes "42". Text that is not a number raises
    ''' FormatException, and a value outside the Long range raises OverflowException, so the
    ''' statement is never built.
    ''' </summary>
    Private Shared Function ToSqlInteger(ByVal value As String) As String
        Return Long.Parse(value, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
    ''' <summary>
    ''' Only Simplified and Traditional Chinese get new captions; any other language keeps the
    ''' designer text. Columns 0 and 1 are never renamed.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "物料录入"
                GroupBox1.Text = "输入"
                GroupBox2.Text = "物料列表"
                Label1.Text = "项目"
                Label2.Text = "数量"
                lstMaterial.Columns(2).Text = "任务ID"
                lstMaterial.Columns(3).Text = "项目描述"
                lstMaterial.Columns(4).Text = "项目ID"
                lstMaterial.Columns(5).Text = "数量"
                lstMaterial.Columns(6).Text = "已更新"
                lstMaterial.Columns(7).Text = "提交者"
                Button1.Text = "添加"
                Button2.Text = "删除"
            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "物料寫入"
                GroupBox1.Text = "輸入"
                GroupBox2.Text = "物料清單"
                Label1.Text = "單項"
                Label2.Text = "數量"
                lstMaterial.Columns(2).Text = "工作ID"
                lstMaterial.Columns(3).Text = "單項描述"
                lstMaterial.Columns(4).Text = "單項ID"
                lstMaterial.Columns(5).Text = "數量"
                lstMaterial.Columns(6).Text = "已更新"
                lstMaterial.Columns(7).Text = "送出者"
                Button1.Text = "新增"
                Button2.Text = "刪除"
            End If
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Load runs on the first Show, so m_strJobID must already be set. If it is still Nothing,
    ''' ToSqlInteger throws and the error handler reports it.
    ''' </summary>
    Private Sub frmMaterialInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ApplyLanguage()
        Call Me.LoadMaterialCombo()
        Call RefreshMaterial()
    End Sub
    ''' <summary>
    ''' With no key, lists the job's materials by joining each item ID to its description. With a
    ''' key, it instead searches tbJobInput for JobDetail containing that text, doubling single
    ''' quotes so a key like O'Neil stays inside the literal.
    ''' </summary>
    Private Sub RefreshMaterial(Optional key As String = "")
        Dim rsDataSet As New ADODB.Recordset
        Dim strSQL As String
        Try
            lstMaterial.Items.Clear()
            If key = "" Then
                strSQL = "SELECT tbMaterial.idx, tbMaterial.nJobID, tbMaterialItem.Itemdesc, tbMaterial.sItemId, tbMaterial.sItemQty, tbMaterial.sLastUpdate, tbMaterial.postBy FROM tbMaterial INNER JOIN "
                strSQL = strSQL + " tbMaterialItem ON tbMaterial.sItemId = tbMaterialItem.itemId where tbMaterial.nJobID=" + ToSqlInteger(m_strJobID)
            Else
                strSQL = "select ID,sJobCode,sJobGroup,JobDetail from tbJobInput where JobDetail  Like N'%" & Replace(key, "'", "''") & "%' ORDER BY sJobGroup,sJobCode"
            End If

            ' If ExecRS fails, the list stays empty because it was cleared above.
            If ExecRS(strSQL, rsDataSet) Then
                If rsDataSet.EOF = False Then
                    Call PortToListViewNew(lstMaterial, rsDataSet, True, 0)
                    rsDataSet.Close()
                Else
                    lstMaterial.Items.Clear()
                End If
                rsDataSet = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Each entry is stored as "description||id", for example "Cable||C01". Button1 later takes the
    ''' part after "||" as the item ID, so that separator must not change.
    ''' </summary>
    Public Sub LoadMaterialCombo()
        'Load All Material
        Dim rsDataSet As New ADODB.Recordset
        Dim strSQL As String
        Try
            cboMaterial.Items.Clear()
            strSQL = "select itemDesc,itemId from tbMaterialItem order by itemDesc"
            If ExecRS(strSQL, rsDataSet) Then
                Do While rsDataSet.EOF = False
                    cboMaterial.Items.Add(rsDataSet.Fields(0).Value.trim & "||" & rsDataSet.Fields(1).Value)
                    rsDataSet.MoveNext()
                Loop
                rsDataSet.Close()
            End If
            rsDataSet = Nothing
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Only sets the job and shows the form. Because Load runs only once, calling this again on a
    ''' form that is already loaded does not reload the list.
    ''' </summary>
    Public Sub ShowMessageDetail(ByVal strJobID As String)
        Try
            m_strJobID = strJobID
            lblTitle.Text = "Job ID : " + m_strJobID
            Me.Show()
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim strSQL As String
        Dim strItemID As String
        Dim strErrMsg As String = ""
        Dim strLastUpdate As String
        Try
            ' If the dropdown text has no "||", the item ID comes from whatever After returns for
            ' that case.
            strItemID = After(cboMaterial.Text, "||")
            strLastUpdate = Now.ToString("yyyy-MM-dd HH:mm:ss")
            ' The quantity is stored as quoted text with quotes doubled and is not checked as a
            ' number. The job ID goes through ToSqlInteger, so a non-numeric job aborts the insert
            ' before it runs.
            strSQL = "Insert into tbMaterial (nJobID,sItemId,sItemQty,sLastUpdate,PostBy) VALUES (" + ToSqlInteger(m_strJobID) + ",'" + Replace(strItemID, "'", "''") + "','" + Replace(txtQty.Text, "'", "''") + "','" + strLastUpdate + "','" + Replace(g_UserID, "'", "''") + "')"
            If Not ExecQuery(strSQL, strErrMsg) Then
                ' On failure the full SQL text is shown rather than strErrMsg.
                DisplayMessage(Me.Name + " Add : " + strSQL, "Err")
            Else
                DisplayMessage("Material Item added:" + m_strJobID + "-" + strItemID, "")
            End If
            ' Reloads after both success and failure so the list matches the table.
            Call RefreshMaterial()
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim strSQL As String = ""
        Dim strIndex As String = ""
        Dim strErrMsg As String = ""
        Dim Item As ListViewItem
        Dim i As Int16 = 0
        Try
            ' Builds a parenthesised idx list from sub-item 1 of each selected row. For example,
            ' rows with idx 5 and 9 give "delete from tbMaterial where idx in (5,9)". Rows are
            ' read by counter position in SelectedItems, which follows the same order as the loop.
            For Each Item In lstMaterial.SelectedItems
                If i = 0 Then
                    strIndex = "(" + ToSqlInteger(lstMaterial.SelectedItems(i).SubItems(1).Text)
                Else
                    strIndex = strIndex + "," + ToSqlInteger(lstMaterial.SelectedItems(i).SubItems(1).Text)
                End If
                i += 1
            Next
            ' With nothing selected, the counter stays 0 and no statement is sent, since "in ()"
            ' would not be valid SQL.
            If i = 0 Then Exit Sub
            strIndex = strIndex + ")"
            strSQL = "delete from tbMaterial where idx in " + strIndex
            If Not ExecQuery(strSQL, strErrMsg) Then
                DisplayMessage("tbMaterial Delete function : " + strErrMsg, "")
            Else
                DisplayMessage("tbMaterial Deleted " + strSQL, "")
            End If
            Call RefreshMaterial()
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' The sort direction is kept only in the header text. A "&gt; " prefix means ascending and
    ''' "&lt; " means descending. Clicking the same column again flips the direction, and clicking a
    ''' different column starts ascending.
    ''' </summary>
    Private Sub lstMaterial_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstMaterial.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader = lstMaterial.Columns(e.Column)

            ' Figure out the new sorting order.
            Dim sort_order As System.Windows.Forms.SortOrder
            ' The first click has no marker to strip, so this branch skips the Substring(2) below.
            If m_SortingColumn Is Nothing Then
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            Else
                ' See if this is the same column.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    ' Same column. Switch the sort order.
                    If (m_SortingColumn.Text.StartsWith("> ")) Then
                        ' The column was ascending, so the next click makes it descending.
                        sort_order = SortOrder.Descending
                    Else
                        ' Reached when the same column currently shows "< ", so it flips back to
                        ' ascending.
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
                ' Every header that passes through here gets exactly two marker characters. The
                ' Substring(2) in the branch above relies on that on the next click.
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create a comparer.
            lstMaterial.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)

            ' Sort.
            lstMaterial.Sort()
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

End Class
