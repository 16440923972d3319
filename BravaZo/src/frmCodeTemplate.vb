''' <summary>
''' Lets the user search the tbEmergency table by message text, list the matches, and send a chosen
''' code back to frmAdhoc's emergency text box. On load the captions are localized and the list is
''' filled with every row. The Enter key in the search box and the button both rerun the query with
''' the trimmed keyword. Double-clicking a row copies its code and closes the form. Clicking a
''' header sorts by that column, and m_SortingColumn tracks which header carries the direction
''' marker.
''' </summary>
Public Class frmCodeTemplate

    ''' <summary>
    ''' The header that now shows the "&gt; " or "&lt; " marker, with the marker included in its
    ''' Text. It stays Nothing until the first column click.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader

    'Language Apply
    Private Sub ApplyLanguage()
        Try
            ' Only these two languages get new captions; any other value keeps the designer text.
            ' Columns 0 and 1 are never renamed.
            If iLanguage = language.Chinese Then
                Me.Text = "查找紧急代码"
                GroupBox1.Text = "搜索"
                GroupBox2.Text = "明细"
                Label1.Text = "关键字"
                Button1.Text = "查找"
                lstMessage.Columns(2).Text = "代码"
                lstMessage.Columns(3).Text = "消息"
                lstMessage.Columns(4).Text = "物业"
                lstMessage.Columns(5).Text = "群组"

            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "尋找緊急編號"
                GroupBox1.Text = "搜尋"
                GroupBox2.Text = "詳細資料"
                Label1.Text = "關鍵字"
                Button1.Text = "尋找"
                lstMessage.Columns(2).Text = "編號"
                lstMessage.Columns(3).Text = "訊息"
                lstMessage.Columns(4).Text = "物業"
                lstMessage.Columns(5).Text = "群組"
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub frmCodeTemplate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplyLanguage()
        ReloadMessage("")
    End Sub
    Private Sub ReloadMessage(Optional ByVal key As String = "")
        Dim sql As String = ""

        Dim rsMessage As New ADODB.Recordset
        Try
            lstMessage.Items.Clear()

            ' An empty key lists every row.
            If key = "" Then
                sql = "select * from tbEmergency"
            Else
                ' Doubling single quotes keeps the keyword inside the N'...' literal, so O'Neil
                ' becomes N'%O''Neil%'. The surrounding % makes this a substring match.
                sql = "select * from tbEmergency where sMessage Like N'%" & key.Replace("'", "''") & "%'"
            End If
            ' This is appended after either branch, so both queries come back ordered by code.
            sql &= " ORDER BY code"

            If ExecRS(sql, rsMessage) = True Then
                If Not rsMessage.EOF Then
                    PortToListViewNew(lstMessage, rsMessage, True, 0)
                    rsMessage.Close()
                Else
                    Me.lstMessage.Items.Clear()
                End If
                rsMessage = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            ReloadMessage(txtSearch.Text.Trim())
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ReloadMessage(txtSearch.Text.Trim())
    End Sub

    Private Sub lstMessage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMessage.DoubleClick
        Dim idx As Integer
        ' This is read outside the Try, so a failure here is not reported through DisplayMessage.
        idx = lstMessage.FocusedItem.Index
        Try
            lstMessage.Items(idx).Focused = True
            ' SubItems(2) is the column captioned as the code in ApplyLanguage.
            frmAdhoc.txtEmergency.Text = lstMessage.Items(idx).SubItems(2).Text.Trim()
            Me.Close()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub lstMessage_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles lstMessage.ColumnClick
        Try
            Dim clickedCol As ColumnHeader = Me.lstMessage.Columns(e.Column)
            Dim sort_order As SortOrder
            ' The first click sorts ascending. A repeat click on the marked column flips its
            ' direction, and a click on a different column starts again at ascending.
            If m_SortingColumn Is Nothing Then
                sort_order = SortOrder.Ascending
            Else
                If clickedCol.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    sort_order = SortOrder.Ascending
                End If
                ' The two-character marker is stripped from the previous header before the new one
                ' is prefixed, so only one header is marked. Clicking "Code" three times shows ">
                ' Code", then "< Code", then "> Code".
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If
            m_SortingColumn = clickedCol
            If sort_order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' A new comparer is built from the clicked column index and the chosen order each
            ' time, and Sort applies it at once.
            Me.lstMessage.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            Me.lstMessage.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
End Class
