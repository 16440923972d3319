''' <summary>
''' Shows and edits a table of pager diverts, where each row pairs a source pager name and calling
''' number with a target name and number. On load, the form localises its captions, fills the list
''' from tbPagingGroupDivert and fills four combo boxes from tbPagingGroup. Picking a list row
''' copies its cells into the edit fields, and the Add, Update and Delete buttons write SQL built
''' from those fields and then reload the list. Each name combo and its matching number combo fill
''' each other through lookups on tbPagingGroup. Clicking a column header sorts the list and marks
''' the column caption with a direction prefix.
''' </summary>
Public Class frmDivert
    ''' <summary>
    ''' Only Traditional and Simplified Chinese are handled; any other language keeps the designer
    ''' captions. Columns 0 and 1 are not renamed, so those headers keep their designer text in
    ''' every language.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.ChineseTraditional Then
                Me.Text = "轉寄"
                GroupBox1.Text = "轉寄"
                GroupBox2.Text = "清單"
                GroupBox3.Text = "來源"
                GroupBox4.Text = "目標"

                Label2.Text = "系統名稱"
                Label3.Text = "系統名稱"
                Label4.Text = "手機名稱"
                Label5.Text = "手機名稱"

                ' Columns 2 to 6 follow the same order as the sub-items read back in
                ' lstDivert_SelectedIndexChanged: source name, source number, target name, target
                ' number and modified date.
                lstDivert.Columns(2).Text = "系統名稱"
                lstDivert.Columns(3).Text = "手機名稱"
                lstDivert.Columns(4).Text = "目標系統名稱"
                lstDivert.Columns(5).Text = "目標手機名稱"
                lstDivert.Columns(6).Text = "修改日期"

                Button1.Text = "新增"
                Button2.Text = "更新"
                Button3.Text = "刪除"

            ElseIf iLanguage = language.Chinese Then
                Me.Text = "转发"
                GroupBox1.Text = "转发"
                GroupBox2.Text = "列表"
                GroupBox3.Text = "来源"
                GroupBox4.Text = "目标"

                Label2.Text = "系统名称"
                Label3.Text = "系统名称"
                Label4.Text = "手机名称"
                Label5.Text = "手机名称"

                lstDivert.Columns(2).Text = "系统名称"
                lstDivert.Columns(3).Text = "手机名称"
                lstDivert.Columns(4).Text = "目标系统名称"
                lstDivert.Columns(5).Text = "目标手机名称"
                lstDivert.Columns(6).Text = "修改日期"

                Button1.Text = "添加"
                Button2.Text = "更新"
                Button3.Text = "删除"
            End If

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub frmDivert_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Each called method catches and reports its own errors, so a failure in one step
            ' still lets the later steps run.
            ApplyLanguage()
            ReloadDivert("")
            LoadPager()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal; for example A'B
    ''' becomes A''B.
    ''' </summary>
    Private Function SqlQuote(ByVal sValue As String) As String
        Return Replace(sValue, "'", "''")
    End Function

    ''' <summary>
    ''' Fills the name combos from one query sorted by name and the number combos from a second
    ''' query sorted by number, so each pair lists its values in its own order.
    ''' </summary>
    Private Sub LoadPager()
        Dim rsTemp As New ADODB.Recordset
        Dim sSQL As String
        Try
            cboPagerName.Items.Clear()
            cboDivertPagerName.Items.Clear()
            sSQL = "select sPagerNo,sCallingNo from tbPagingGroup order by sPagerNo"
            If ExecRS(sSQL, rsTemp) = True Then
                ' An empty tbPagingGroup leaves the sub here, so the number combos are cleared and
                ' not refilled.
                If rsTemp.EOF Then Exit Sub
                While Not rsTemp.EOF
                    cboPagerName.Items.Add(rsTemp.Fields(0).Value)
                    cboDivertPagerName.Items.Add(rsTemp.Fields(0).Value)
                    rsTemp.MoveNext()
                End While
                rsTemp.Close()
            End If
            ' The recordset variable is reused for the second query, so it is reset between the
            ' two reads.
            rsTemp = Nothing

            cboPagerNumber.Items.Clear()
            cboDivertPagerNumber.Items.Clear()
            sSQL = "select sPagerNo,sCallingNo from tbPagingGroup order by sCallingNo"
            If ExecRS(sSQL, rsTemp) = True Then
                If rsTemp.EOF Then Exit Sub
                While Not rsTemp.EOF
                    cboPagerNumber.Items.Add(rsTemp.Fields(1).Value)
                    cboDivertPagerNumber.Items.Add(rsTemp.Fields(1).Value)
                    rsTemp.MoveNext()
                End While
                rsTemp.Close()
            End If
            rsTemp = Nothing

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' The DCode argument is not used; every call lists all rows in tbPagingGroupDivert, sorted by
    ''' source name.
    ''' </summary>
    Public Sub ReloadDivert(Optional ByVal DCode As String = "")
        Dim rsTemp As New ADODB.Recordset
        Dim sSQL As String = ""
        Try
            lstDivert.Items.Clear()
            sSQL = "select * from tbPagingGroupDivert ORDER BY sPagerNo"
            If ExecRS(sSQL, rsTemp) = True Then
                If rsTemp.EOF = False Then
                    ' The filled list is the source that the selection, update and delete handlers
                    ' read: they take the row key from SubItems(1) and the fields from SubItems(2)
                    ' to SubItems(5).
                    PortToListViewNew(lstDivert, rsTemp, True, 0)
                Else
                    lstDivert.Items.Clear()
                End If
                rsTemp.Close()
                rsTemp = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the focused row into the edit fields so that Update writes back to that row's key and
    ''' Delete can act on the selection.
    ''' </summary>
    Private Sub lstDivert_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstDivert.SelectedIndexChanged
        Try
            Dim k As Integer
            ' The event also fires when the selection is cleared, and then no item may have focus;
            ' leaving here keeps the last values in the fields.
            If lstDivert.FocusedItem Is Nothing Then Exit Sub
            k = lstDivert.FocusedItem.Index
            lstDivert.Items(k).Focused = True

            ID.Text = lstDivert.Items.Item(k).SubItems(1).Text
            cboPagerName.Text = lstDivert.Items.Item(k).SubItems(2).Text
            cboPagerNumber.Text = lstDivert.Items.Item(k).SubItems(3).Text
            cboDivertPagerName.Text = lstDivert.Items.Item(k).SubItems(4).Text
            cboDivertPagerNumber.Text = lstDivert.Items.Item(k).SubItems(5).Text
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub cboPagerName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPagerName.SelectedIndexChanged
        ' Fills in the number for the picked name; a name with no match yields an empty string.
        cboPagerNumber.Text = GetPagerNumber(CStr(cboPagerName.SelectedItem))
    End Sub

    ''' <summary>
    ''' Returns the calling number for a pager name. It yields an empty string when the query fails,
    ''' when no row matches, or when an error is raised, for example when CStr meets a null field
    ''' value.
    ''' </summary>
    Private Function GetPagerNumber(ByVal sPagerName As String) As String
        Dim rsTemp As New ADODB.Recordset
        Dim sSQL As String = ""

        Try
            GetPagerNumber = ""
            ' Only the first matching row is read, so if a name occurs twice the number comes from
            ' whichever row the database returns first.
            sSQL = "select sCallingNo from tbPagingGroup where sPagerNo ='" & SqlQuote(sPagerName) & "'"
            If ExecRS(sSQL, rsTemp) = True Then

                If rsTemp.EOF = False Then
                    GetPagerNumber = CStr(rsTemp.Fields(0).Value)
                    rsTemp.Close()
                    Exit Function
                End If
                rsTemp = Nothing
            End If

        Catch ex As Exception
            GetPagerNumber = ""
        End Try
    End Function

    ''' <summary>
    ''' Mirrors GetPagerNumber in the other direction, turning a calling number into its pager name
    ''' with the same empty-string fallbacks.
    ''' </summary>
    Private Function GetPagerName(ByVal sCallingNo As String) As String
        Dim rsTemp As New ADODB.Recordset
        Dim sSQL As String = ""

        Try
            GetPagerName = ""
            sSQL = "select sPagerNo from tbPagingGroup where sCallingNo ='" & SqlQuote(sCallingNo) & "'"
            If ExecRS(sSQL, rsTemp) = True Then

                If rsTemp.EOF = False Then
                    GetPagerName = CStr(rsTemp.Fields(0).Value)
                    rsTemp.Close()
                    Exit Function
                End If
                rsTemp = Nothing
            End If
        Catch ex As Exception
            GetPagerName = ""
        End Try
    End Function

    Private Sub cboDivertPagerName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDivertPagerName.SelectedIndexChanged
        ' Keeps the target name and number in step, just as the source pair is kept in step.
        cboDivertPagerNumber.Text = GetPagerNumber(CStr(cboDivertPagerName.SelectedItem))
    End Sub

    Private Sub cboPagerNumber_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPagerNumber.SelectedIndexChanged
        cboPagerName.Text = GetPagerName(CStr(cboPagerNumber.SelectedItem))
    End Sub

    Private Sub cboDivertPagerNumber_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDivertPagerNumber.SelectedIndexChanged
        cboDivertPagerName.Text = GetPagerName(CStr(cboDivertPagerNumber.SelectedItem))
    End Sub

    ''' <summary>
    ''' Adds a new divert row; the duplicate check looks only at the source name, so each source
    ''' pager can have just one divert.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim rsTemp As New ADODB.Recordset
            Dim sSQL As String
            Dim Message As String = ""

            ' Trimmed and quoted the same way as the value inserted below, so the check and the
            ' stored value compare alike.
            If RecExist("sPagerNo", "tbPagingGroupDivert", "sPagerNo='" & SqlQuote(Trim(cboPagerName.Text)) & "'") = True Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            sSQL = "insert into tbPagingGroupDivert (sPagerNo, sCallingNo, sDivertPagerNo, sDivertCallingNo, dtDateModified) VALUES ('"
            sSQL = sSQL & SqlQuote(Trim(cboPagerName.Text)) & "','"
            sSQL = sSQL & SqlQuote(Trim(cboPagerNumber.Text)) & "','"
            sSQL = sSQL & SqlQuote(Trim(cboDivertPagerName.Text)) & "','"
            ' The modified date is written as text in a year-first, 24-hour format, so it sorts in
            ' time order as plain text.
            sSQL = sSQL & SqlQuote(Trim(cboDivertPagerNumber.Text)) & "','" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "')"
            ' On failure the message shows the full SQL text rather than the returned Message, and
            ' the list is not reloaded.
            If ExecQuery(sSQL, Message) = False Then
                DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                Exit Sub
            End If
            DisplayMessage("Divert Added: " & Trim(cboPagerName.Text) & " to " & Trim(cboDivertPagerName.Text), "")

            ReloadDivert("")

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites all five columns of the row whose key was copied into ID.Text by the last list
    ''' selection. This path has no duplicate check.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim rsTemp As New ADODB.Recordset
            Dim sSQL As String
            Dim Message As String = ""

            sSQL = "update tbPagingGroupDivert set "
            sSQL = sSQL & "sPagerNo = '" & SqlQuote(Trim(cboPagerName.Text)) & "',"
            sSQL = sSQL & "sCallingNo = '" & SqlQuote(Trim(cboPagerNumber.Text)) & "',"
            sSQL = sSQL & "sDivertPagerNo = '" & SqlQuote(Trim(cboDivertPagerName.Text)) & "',"
            sSQL = sSQL & "sDivertCallingNo = '" & SqlQuote(Trim(cboDivertPagerNumber.Text)) & "',"
            sSQL = sSQL & "dtDateModified = '" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "'"

            ' If ID.Text is empty or not numeric, CLng throws, the Catch reports the error, and no
            ' SQL is run.
            sSQL = sSQL & " where ID = " & CLng(ID.Text)

            If ExecQuery(sSQL, Message) = False Then
                DisplayMessage(Me.Name & " Update : " & sSQL, "Err")
                Exit Sub
            End If
            DisplayMessage("Divert updated: " & Trim(cboPagerName.Text) & " to " & Trim(cboDivertPagerName.Text), "")

            ReloadDivert("")

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every selected row in one statement. The local ID string hides the form's ID control
    ''' inside this sub.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim sSQL As String = ""
        Dim ID As String = ""
        Dim Message As String = ""
        Dim i As Short = 0

        Try
            ' Builds a parenthesised key list from column 1 of each selected row; for example,
            ' keys 4 and 9 give "(4,9)", and the statement becomes "delete from
            ' tbPagingGroupDivert where ID in (4,9)".
            For Each item As ListViewItem In lstDivert.SelectedItems
                If i = 0 Then
                    ID = "(" & lstDivert.SelectedItems(i).SubItems(1).Text
                Else
                    ID = ID & "," & lstDivert.SelectedItems(i).SubItems(1).Text
                End If
                i += 1S
            Next
            ' With nothing selected the loop never runs, so the sub leaves here before it builds
            ' an invalid "where ID in" clause.
            If i = 0 Then Exit Sub
            ID += ")"

            sSQL = "delete from tbPagingGroupDivert where ID in " & ID

            If ExecQuery(sSQL, Message) = False Then
                DisplayMessage("tbDivert Delete function : " & Message, "")
                Exit Sub
            End If
            DisplayMessage("Divert Deleted " & sSQL, "")

            ReloadDivert("")

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Holds the column that carries the sort marker; its caption always starts with a
    ''' two-character prefix while it is set, which the Substring(2) below relies on.
    ''' </summary>
    Dim m_SortingColumn As ColumnHeader
    Private Sub lstDivert_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstDivert.ColumnClick
        Try
            ' Get the new sorting column.
            Dim new_sorting_column As ColumnHeader = lstDivert.Columns(e.Column)

            ' Figure out the new sorting order.
            Dim sort_order As System.Windows.Forms.SortOrder
            ' The first click on a column sorts ascending. Clicking the same column again flips
            ' the direction, shown by its "> " or "< " prefix, and clicking a different column
            ' starts over at ascending. Example: clicking column 3 three times gives "> ", then "<
            ' ", then "> ".
            If m_SortingColumn Is Nothing Then
                ' New column. Sort ascending.
                sort_order = Windows.Forms.SortOrder.Ascending
            Else
                ' See if this is the same column.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    ' Same column. Switch the sort order.
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = Windows.Forms.SortOrder.Descending
                    Else
                        sort_order = Windows.Forms.SortOrder.Ascending
                    End If
                Else
                    ' New column. Sort ascending.
                    sort_order = Windows.Forms.SortOrder.Ascending
                End If

                ' Remove the old sort indicator.
                m_SortingColumn.Text = _
                    m_SortingColumn.Text.Substring(2)
            End If

            ' Display the new sort order.
            m_SortingColumn = new_sorting_column
            ' The prefix is added after the old one was removed above, so a caption never carries
            ' two markers; ascending is shown as "> " and descending as "< ".
            If sort_order = Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create a comparer.
            lstDivert.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)

            ' Sort.
            lstDivert.Sort()

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
End Class
