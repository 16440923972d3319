' Windows form for maintaining the linen items kept in tbLinenItem. On load it sets Chinese
' captions where needed and fills the list view from the table. Selecting a row copies its ID and
' description into lblID and txtItemDescription, which the add and update buttons read to build
' their SQL; after each successful add, update or delete the list is reloaded. Clicking a column
' header sorts the list and marks that header with a "> " or "< " prefix. Other buttons open the
' linen report and pass text through Crypto between two text boxes.
Imports System.Reflection

Public Class frmLinenItem

    ''' <summary>
    ''' The header currently sorted on; its caption carries a two-character "&gt; " or "&lt; "
    ''' prefix that ColumnClick strips before marking another header.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Only simplified and traditional Chinese get new captions; any other language keeps the
    ''' designer text. Column 2 is the description column, the same one selection reads as
    ''' SubItems(2).
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "布草项目"
                GroupBox1.Text = "布草项目"
                GroupBox2.Text = "明细"
                Label1.Text = "项目描述"
                lstLinen.Columns(2).Text = "描述"
                Button1.Text = "添加"
                Button2.Text = "更新"
                Button3.Text = "删除"
                Button4.Text = "打印"
            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "布草單項"
                GroupBox1.Text = "布草單項"
                GroupBox2.Text = "詳細資料"
                Label1.Text = "單項描述"
                lstLinen.Columns(2).Text = "描述"
                Button1.Text = "新增"
                Button2.Text = "更新"
                Button3.Text = "刪除"
                Button4.Text = "列印"
            End If
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub frmLinenItem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ApplyLanguage()
        ReloadLinen()
    End Sub
    Private Sub ReloadLinen(Optional key As String = "")
        Dim sSQL As String
        Dim rs1 As ADODB.Recordset = New ADODB.Recordset
        Try

            ' The list is cleared first, so a failed or empty query leaves it empty rather than
            ' showing stale rows.
            lstLinen.Items.Clear()
            If key = "" Then
                sSQL = "Select * from tbLinenItem"
            Else
                ' Single quotes are doubled so the search text stays inside the N'...' literal,
                ' e.g. O'Neil becomes O''Neil.
                sSQL = "select ID,sJobCode,sJobGroup,JobDetail from tbJobInput where JobDetail  Like N'%" + key.Replace("'", "''") + "%' ORDER BY sJobGroup,sJobCode"
            End If
            If ExecRS(sSQL, rs1) = True Then

                If Not rs1.EOF Then
                    Call PortToListViewNew(lstLinen, rs1, True, 0)

                    rs1.Close()
                    rs1 = Nothing
                Else
                    lstLinen.Items.Clear()

                    rs1 = Nothing
                End If
            End If
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub lstLinen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstLinen.SelectedIndexChanged
        Dim i As Integer
        Try
            ' With no focused item there is nothing to copy into the edit fields.
            If lstLinen.FocusedItem Is Nothing Then Exit Sub
            i = lstLinen.FocusedItem.Index

            lstLinen.Items(i).Focused = True
            ' SubItems(1) holds the item ID that Update uses in its where clause; SubItems(2)
            ' holds the description.
            lblID.Text = lstLinen.Items(i).SubItems(1).Text
            txtItemDescription.Text = lstLinen.Items(i).SubItems(2).Text

        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub lstLinen_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstLinen.ColumnClick
        Try
            Dim clickedCol As ColumnHeader = CType(Me.lstLinen.Columns(e.Column), ColumnHeader)
            Dim SortOrder As SortOrder
            ' Direction rule: the first click, or a click on a different column, sorts ascending;
            ' a repeat click on the same column flips it, which is read from whether the caption
            ' starts with "> ".
            If m_SortingColumn Is Nothing Then
                SortOrder = System.Windows.Forms.SortOrder.Ascending
            Else
                If clickedCol.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        SortOrder = System.Windows.Forms.SortOrder.Descending
                    Else
                        SortOrder = System.Windows.Forms.SortOrder.Ascending
                    End If
                Else
                    SortOrder = System.Windows.Forms.SortOrder.Ascending
                End If
                ' Strip the two-character prefix from the previous header before marking the new
                ' one. This relies on every marked caption having exactly that prefix.
                m_SortingColumn.Text = _
                  m_SortingColumn.Text.Substring(2)
            End If
            m_SortingColumn = clickedCol
            If SortOrder = System.Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If
            ' A new comparer is set on each click so the chosen column and direction apply when
            ' Sort runs.
            Me.lstLinen.ListViewItemSorter = New ListViewComparer(e.Column, SortOrder)
            Me.lstLinen.Sort()
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sSQL As String
        Dim Err_desc As String = ""
        Try

            sSQL = "Insert into tbLinenItem (itemDesc) VALUES ("
            ' The trimmed description becomes a Unicode literal with single quotes doubled, so
            ' Chinese text and apostrophes are stored as typed.
            sSQL = sSQL & "N'" & Trim(txtItemDescription.Text).Replace("'", "''") & "')"
            ' On failure the SQL text is shown rather than Err_desc, and the list is not reloaded.
            If ExecQuery(sSQL, Err_desc) = False Then

                DisplayMessage(Name & " Add : " & sSQL, "Err")
                Exit Sub
            End If

            DisplayMessage("Linen Item added:" & txtItemDescription.Text, "")
            ReloadLinen()
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim sSQL As String
        Dim Err_desc As String = ""
        Try

            sSQL = "Update tbLinenItem Set "
            sSQL = sSQL & "itemDesc = N'" & txtItemDescription.Text.Trim.Replace("'", "''") & "'"
            ' CLng throws when lblID is empty or not numeric, e.g. before any row is selected; the
            ' Catch then reports it and no update is sent.
            sSQL = sSQL & " where itemID = " & CLng(lblID.Text)
            If ExecQuery(sSQL, Err_desc) = False Then

                DisplayMessage(Name & " Update : " & sSQL, "Err")
                Exit Sub
            End If

            DisplayMessage("Linen Item updated:" & txtItemDescription.Text, "")
            ReloadLinen()
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim sSQL As String = ""
        Dim Err_desc As String = ""
        Dim sdocID As String = ""
        Dim J As Short = 0
        'delete
        Try

            ' Builds an IN list from column 1 of every selected row: IDs 3, 7 and 9 give
            ' "(3,7,9)". J counts the rows and also indexes SelectedItems, in the same order as
            ' the loop.
            For Each lst As ListViewItem In lstLinen.SelectedItems
                If J = 0 Then
                    sdocID = "(" & lstLinen.SelectedItems(J).SubItems(1).Text
                Else
                    sdocID = sdocID & "," & lstLinen.SelectedItems(J).SubItems(1).Text
                End If
                J = J + 1
            Next
            ' With no selected rows no statement is sent.
            If J = 0 Then Exit Sub
            sdocID = sdocID & ")"

            sSQL = "delete from tbLinenItem where itemId in " & sdocID

            If ExecQuery(sSQL, Err_desc) = False Then

                DisplayMessage("tbLinen Delete function : " & Err_desc, "")
                Exit Sub
            End If
            DisplayMessage("tbLinen Deleted " & sSQL, "")
            ReloadLinen()
            ' Only the description box is cleared; lblID keeps the last selected ID.
            txtItemDescription.Text = ""

        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim oForm As frmReport
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The report name and a parameter list holding one empty string are set before the
            ' report form is constructed.
            sReportName = "PrintLinenItem.rpt"
            GetParameters = New List(Of String)

            GetParameters.Add("")

            ' The first open report form, if any, is closed before a new one is shown.
            oForm = Application.OpenForms.OfType(Of frmReport).FirstOrDefault
            If oForm IsNot Nothing Then
                oForm.Close()
            End If
            oForm = New frmReport
            oForm.Show()
            Me.Cursor = Cursors.Default
            DisplayMessage("Linen Item printed", "")
        Catch ex As Exception
            ' The cursor is restored on the error path as well as on success.
            Me.Cursor = Cursors.Default
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Encrypts TextBox1 into TextBox2; Button6 decrypts TextBox2 back into TextBox1 with the
        ' same key string, so the two keys must stay identical.
        TextBox2.Text = Crypto.Encrypt(TextBox1.Text, "YOUR_ENCRYPTION_KEY")
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        TextBox1.Text = Crypto.Decrypt(TextBox2.Text, "YOUR_ENCRYPTION_KEY")

    End Sub
End Class
