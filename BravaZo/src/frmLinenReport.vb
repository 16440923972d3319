''' <summary>
''' Lets the user pick a date-time range and view linen transactions in a list, or open one of six
''' linen reports over the same range. The list is filled by ReloadLinen, which runs on load, on
''' Button1, and on each Timer1 tick, always reading the current picker values. Each report button
''' puts a report file name in sReportName and a two-item list in GetParameters, then opens a
''' frmReport, so these shared values must be set before that form is created. Column-header clicks
''' sort the list, and m_SortingColumn remembers which header carries the sort marker.
''' </summary>
Public Class frmLinenReport
    ''' <summary>
    ''' Opens the room-detail report. The filter is built from four pickers: the date comes from the
    ''' date picker and the time-of-day from the separate time picker, whose own date part is
    ''' ignored.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ssql As String
        Try
            ' The cursor is restored on both the success and the Catch path, so any exception
            ' still leaves the form usable.
            Me.Cursor = Cursors.WaitCursor
            ' The "yyyy-MM-dd" plus "HH:mm:ss" text is 24-hour, so 1 PM is written as 13:00:00.
            ' Both bounds are inclusive, and with the load-time defaults of 00:00:00 and 23:59:59
            ' the range covers whole days.
            ssql = "{tbLinen.txnDate} >= datetime('" & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss") & "')"
            ssql = ssql & " AND {tbLinen.txnDate} <= datetime('" & DTEndDate.Value.ToString("yyyy-MM-dd") & " " & DTEndTime.Value.ToString("HH:mm:ss") & "')"
            ' sReportName and GetParameters are shared state, replaced rather than appended on
            ' each click, so a later click never carries over the previous report's filter or
            ' caption.
            sReportName = "LinenDetailByRoom.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(ssql)
            ' The second parameter is a readable caption built from the same picker values as the
            ' filter, so the printed range always matches the filtered range.
            GetParameters.Add("Date : " & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss") & " To " & DTEndDate.Value.ToString("yyyy-MM-dd") & " " & DTEndTime.Value.ToString("HH:mm:ss"))
            ' A new frmReport is opened on every click and shown without blocking, so several
            ' reports can be open at once.
            Dim newForm = New frmReport
            newForm.Show()
            Me.Cursor = Cursors.Default
            ' This message is shown as soon as the report form has been shown, not when any
            ' printing finishes.
            DisplayMessage("LinenDetailByRoom printed", "")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' The message is prefixed with the class and handler name found by reflection, for
            ' example "frmLinenReport-Button2_Click :" followed by the exception text.
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Same filter and caption as the room-detail report; only the report file and the status
    ''' message differ.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim ssql As String
        Try
            Me.Cursor = Cursors.WaitCursor
            ssql = "{tbLinen.txnDate} >= datetime('" & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss") & "')"
            ssql = ssql & " AND {tbLinen.txnDate} <= datetime('" & DTEndDate.Value.ToString("yyyy-MM-dd") & " " & DTEndTime.Value.ToString("HH:mm:ss") & "')"
            sReportName = "LinenSummaryByRoom.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(ssql)
            GetParameters.Add("Date : " & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss") & " To " & DTEndDate.Value.ToString("yyyy-MM-dd") & " " & DTEndTime.Value.ToString("HH:mm:ss"))
            Dim newForm = New frmReport
            newForm.Show()
            Me.Cursor = Cursors.Default
            DisplayMessage("LinenSummaryByRoom printed", "")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Item-detail variant. Only the report file name and the status message change, so any change
    ''' to the filter format must be repeated in all six handlers.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim ssql As String
        Try
            Me.Cursor = Cursors.WaitCursor
            ssql = "{tbLinen.txnDate} >= datetime('" & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss") & "')"
            ssql = ssql & " AND {tbLinen.txnDate} <= datetime('" & DTEndDate.Value.ToString("yyyy-MM-dd") & " " & DTEndTime.Value.ToString("HH:mm:ss") & "')"
            sReportName = "LinenDetailByItem.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(ssql)
            GetParameters.Add("Date : " & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss") & " To " & DTEndDate.Value.ToString("yyyy-MM-dd") & " " & DTEndTime.Value.ToString("HH:mm:ss"))
            Dim newForm = New frmReport
            newForm.Show()
            Me.Cursor = Cursors.Default
            DisplayMessage("LinenDetailByItem printed", "")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Item-summary variant with the same date-time filter.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim ssql As String
        Try
            Me.Cursor = Cursors.WaitCursor
            ssql = "{tbLinen.txnDate} >= datetime('" & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss") & "')"
            ssql = ssql & " AND {tbLinen.txnDate} <= datetime('" & DTEndDate.Value.ToString("yyyy-MM-dd") & " " & DTEndTime.Value.ToString("HH:mm:ss") & "')"
            sReportName = "LinenSummaryByItem.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(ssql)
            GetParameters.Add("Date : " & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss") & " To " & DTEndDate.Value.ToString("yyyy-MM-dd") & " " & DTEndTime.Value.ToString("HH:mm:ss"))
            Dim newForm = New frmReport
            newForm.Show()
            Me.Cursor = Cursors.Default
            DisplayMessage("LinenSummaryByItem printed", "")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' RA-detail variant with the same date-time filter.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim ssql As String
        Try
            Me.Cursor = Cursors.WaitCursor
            ssql = "{tbLinen.txnDate} >= datetime('" & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss") & "')"
            ssql = ssql & " AND {tbLinen.txnDate} <= datetime('" & DTEndDate.Value.ToString("yyyy-MM-dd") & " " & DTEndTime.Value.ToString("HH:mm:ss") & "')"
            sReportName = "LinenDetailByRA.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(ssql)
            GetParameters.Add("Date : " & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss") & " To " & DTEndDate.Value.ToString("yyyy-MM-dd") & " " & DTEndTime.Value.ToString("HH:mm:ss"))
            Dim newForm = New frmReport
            newForm.Show()
            Me.Cursor = Cursors.Default
            DisplayMessage("LinenDetailByRA printed", "")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' RA-summary variant with the same date-time filter.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim ssql As String
        Try
            Me.Cursor = Cursors.WaitCursor
            ssql = "{tbLinen.txnDate} >= datetime('" & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss") & "')"
            ssql = ssql & " AND {tbLinen.txnDate} <= datetime('" & DTEndDate.Value.ToString("yyyy-MM-dd") & " " & DTEndTime.Value.ToString("HH:mm:ss") & "')"
            sReportName = "LinenSummaryByRA.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(ssql)
            GetParameters.Add("Date : " & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss") & " To " & DTEndDate.Value.ToString("yyyy-MM-dd") & " " & DTEndTime.Value.ToString("HH:mm:ss"))
            Dim newForm = New frmReport
            newForm.Show()
            Me.Cursor = Cursors.Default
            DisplayMessage("LinenSummaryByRA printed", "")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Relabels the form only for the two Chinese settings. Any other language keeps the designer
    ''' text.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "布草报表"
                GroupBox1.Text = "明细"
                GroupBox2.Text = "日期范围"
                GroupBox3.Text = "报表"
                Label1.Text = "开始日期"
                Label2.Text = "结束日期"
                Label3.Text = "物业"
                ' Column indexes 1 to 5 are relabelled and column 0 is left as it is, so changing
                ' the column order in the designer would put these labels on the wrong columns.
                lstLinen.Columns.Item(1).Text = "房间"
                lstLinen.Columns.Item(2).Text = "项目"
                lstLinen.Columns.Item(3).Text = "数量"
                lstLinen.Columns.Item(4).Text = "日期/时间"
                lstLinen.Columns.Item(5).Text = "RA"
                Button1.Text = "刷新"
                Button2.Text = "按房间"
                Button3.Text = "房间总结"
                Button4.Text = "按项目"
                Button5.Text = "项目总结"
                Button6.Text = "按RA"
                Button7.Text = "RA总结"
            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "布草報表"
                GroupBox1.Text = "詳細資料"
                GroupBox2.Text = "日期範圍"
                GroupBox3.Text = "報表"
                Label1.Text = "開始日期"
                Label2.Text = "結束日期"
                Label3.Text = "物業"
                lstLinen.Columns.Item(1).Text = "房間"
                lstLinen.Columns.Item(2).Text = "單項"
                lstLinen.Columns.Item(3).Text = "數量"
                lstLinen.Columns.Item(4).Text = "日期/時間"
                lstLinen.Columns.Item(5).Text = "RA"
                Button1.Text = "重新整理"
                Button2.Text = "依房間"
                Button3.Text = "房間彙總"
                Button4.Text = "依單項"
                Button5.Text = "單項彙總"
                Button6.Text = "依RA"
                Button7.Text = "RA彙總"
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Load order matters: the pickers and the property combo must be set before ReloadLinen,
    ''' because that query reads them.
    ''' </summary>
    Private Sub frmLinenReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Runs before the time pickers are configured.
            ApplyLanguage()
            DTStartTime.Format = DateTimePickerFormat.Custom
            DTStartTime.CustomFormat = "HH:mm:ss"
            ' Start time is midnight of today.
            DTStartTime.Value = New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, 0, 0, 0)
            DTStartTime.ShowUpDown = True
            DTEndTime.Format = DateTimePickerFormat.Custom
            DTEndTime.CustomFormat = "HH:mm:ss"
            ' End time is 23:59:59 of today, so the default inclusive range covers the whole day.
            DTEndTime.Value = New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, 23, 59, 59)
            DTEndTime.ShowUpDown = True
            ' Only "*" is added here, so index 0 is the only choice and the unfiltered branch of
            ' ReloadLinen is the one taken.
            cboProperty.Items.Add("*")
            cboProperty.SelectedIndex = 0
            ReloadLinen()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Public, so other code can refresh the list. It builds one SQL string from the pickers and
    ''' the property choice, runs it through ExecRS, and fills lstLinen with the newest rows first.
    ''' </summary>
    Public Sub ReloadLinen()
        Dim ssql As String
        Dim rs = New ADODB.Recordset
        Try
            ' Index 0 ("*") means all properties, so no Room join or block filter is added.
            If cboProperty.SelectedIndex = 0 Then
                ssql = "Select room,itemDesc,qty,txnDate,maid from tbLinen INNER JOIN tbLinenItem ON tbLinen.ItemID = tbLinenItem.ItemId"
                ' Between is inclusive at both ends. Both bounds use "yyyy-MM-dd HH:mm:ss", whose
                ' text order matches time order.
                ssql = ssql & " AND (txnDate Between '" & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss") & "' AND '" & DTEndDate.Value.ToString("yyyy-MM-dd") & " " & DTEndTime.Value.ToString("HH:mm:ss") & "') "
            Else
                ' Other properties also join Room on the room number, so linen rows whose room has
                ' no matching Room row drop out.
                ssql = "Select room,itemDesc,qty,txnDate,maid from tbLinen INNER JOIN tbLinenItem ON tbLinen.ItemID = tbLinenItem.ItemId INNER JOIN Room ON tbLinen.room=Room.Roomno"
                ssql = ssql & " AND (txnDate Between '" & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss") & "' AND '" & DTEndDate.Value.ToString("yyyy-MM-dd") & " " & DTEndTime.Value.ToString("HH:mm:ss") & "') "
                ' The combo's index, not its text, is placed in the BlockNo comparison.
                ssql = ssql & " AND Room.BlockNo='" & cboProperty.SelectedIndex & "'"
            End If
            ' Newest transactions come first until the user sorts by a column.
            ssql = ssql & " order by txndate desc"
            ' The timestamp is updated before the query runs, so it changes even when ExecRS
            ' fails.
            lblUpdated.Text = "Last updated on :" & Now
            ' When ExecRS returns False the existing list contents are left untouched.
            If ExecRS(ssql, rs) Then
                ' Only a non-empty recordset is ported to the list.
                If rs.EOF = False Then
                    PortToListViewNew(lstLinen, rs, True, 0)
                    rs.Close()
                Else
                    ' An empty result clears the list, so rows from an earlier range don't linger.
                    lstLinen.Items.Clear()
                End If
                rs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Manual refresh that uses whatever range and property are currently chosen.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ReloadLinen()
    End Sub
    ''' <summary>
    ''' Each click sorts by the clicked column. A repeat click on the same column flips the order,
    ''' and a click on a different column always starts ascending.
    ''' </summary>
    Private Sub lstLinen_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles lstLinen.ColumnClick
        Try
            ' get the new sorting column:
            Dim new_sorting_column As ColumnHeader = lstLinen.Columns(e.Column)
            ' figure out the new sorting order
            Dim sort_order As System.Windows.Forms.SortOrder
            ' Nothing has been sorted yet, so there is no old marker to strip.
            If m_SortingColumn Is Nothing Then
                ' new column, sort ascending
                sort_order = Windows.Forms.SortOrder.Ascending
            Else
                ' see if this is the same column
                If new_sorting_column.Equals(m_SortingColumn) Then
                    ' same column, toggle sort order
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        ' The "> " prefix marks ascending, so a second click on "> Qty" gives
                        ' descending.
                        sort_order = Windows.Forms.SortOrder.Descending
                    Else
                        ' The "< " prefix means the column was descending, so a third click on "<
                        ' Qty" returns it to ascending.
                        sort_order = Windows.Forms.SortOrder.Ascending
                    End If
                Else
                    ' new column, sort ascending
                    sort_order = Windows.Forms.SortOrder.Ascending
                End If

                ' remove the old sort indicator
                m_SortingColumn.Text = _
                    m_SortingColumn.Text.Substring(2)
            End If

            ' display the new sort order
            m_SortingColumn = new_sorting_column
            ' The marker is added as a two-character prefix, which the Substring(2) step relies on
            ' to strip it on the next click: "Qty" becomes "> Qty", then "< Qty".
            If sort_order = Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' create a comparer to sort the column
            lstLinen.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)

            ' sort
            lstLinen.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Holds the header currently carrying the sort marker, or Nothing before the first sort.
    ''' Whenever it is set, its text begins with "&gt; " or "&lt; ".
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Each tick reruns the query with the current pickers, so new transactions appear without a
    ''' manual refresh.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ReloadLinen()
    End Sub
End Class
