''' <summary>
''' Maintains the rows of the ScheduleReport table through a list view and a set of edit controls.
''' On load, the form fills its combo boxes and time pickers and lists every row. Selecting a row
''' copies its cells into the controls by fixed subitem positions, and sets lblID to that row's ID.
''' The insert, update and delete buttons each build SQL text, run it through ExecQuery, and then
''' call ReloadSchedule and ClearFields, so the list always shows the table as it stands after the
''' write. Clicking a column header sorts through ListViewComparer and marks that header with a
''' "&gt; " or "&lt; " prefix, tracked in m_SortingColumn.
''' </summary>
Public Class frmScheduleReport

    ''' <summary>
    ''' The rows are listed before any control defaults are set. The order of the combo items
    ''' matters: cboStatus index 0 must be the "1-..." entry and index 1 the "2-..." entry, because
    ''' the selection handler picks the status by index.
    ''' </summary>
    Private Sub frmScheduleReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ReloadSchedule()

            DTStartTime.Format = DateTimePickerFormat.Custom
            DTStartTime.CustomFormat = "HH:mm:ss"
            DTStartTime.ShowUpDown = True
            ' This keeps the picker's current date and resets its time to 00:00:00. Together with
            ' the 23:59:59 expire time below, a new schedule covers whole days by default.
            DTStartTime.Value = New Date(DTStartTime.Value.Year, DTStartTime.Value.Month, DTStartTime.Value.Day, 0, 0, 0)

            DTExpireTime.Format = DateTimePickerFormat.Custom
            DTExpireTime.CustomFormat = "HH:mm:ss"
            DTExpireTime.ShowUpDown = True
            DTExpireTime.Value = New Date(DTExpireTime.Value.Year, DTExpireTime.Value.Month, DTExpireTime.Value.Day, 23, 59, 59)

            cboInterval.Items.Add("Daily")
            cboInterval.Items.Add("Weekly")
            cboInterval.Items.Add("Monthly")
            cboInterval.SelectedIndex = 0

            cboStatus.Items.Add("1-Active")
            cboStatus.Items.Add("2-InActive")
            cboStatus.SelectedIndex = 0

            cboReport.Items.Add("ServiceRequestDetail")
            cboReport.Items.Add("ServiceRequestSummary")
            cboReport.Items.Add("ExportJobDetail")
            cboReport.Items.Add("ExportJobFollowup")
            cboReport.SelectedIndex = 0

            cboReportType.Items.Add("Pdf")
            cboReportType.Items.Add("Excel")
            cboReportType.Items.Add("Excel(Data-Only)")
            cboReportType.Items.Add("Csv")
            cboReportType.SelectedIndex = 0

            Dim t As New ToolTip()
            t.ShowAlways = True
            t.UseFading = True
            t.UseAnimation = True
            t.IsBalloon = True
            t.SetToolTip(txtEmail, "Use ; as separator for multiple emails")
            t.SetToolTip(txtUsers, "Use ; as separator for dept. Use * to select all dept.")
        Catch ex As Exception
            ' The error text is the declaring class name, a dash, the method name and the
            ' exception message, the same pattern every handler here uses.
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' The whole table is read each time with no filter. If ExecRS returns False, the list simply
    ''' stays empty after the Clear above.
    ''' </summary>
    Sub ReloadSchedule(Optional ByVal DCode As String = "")
        Dim rs As New ADODB.Recordset
        Dim Filter As String = ""

        Try
            lstSchedule.Items.Clear()

            Filter = "select * from ScheduleReport"

            If ExecRS(Filter, rs) = True Then
                If rs.EOF = False Then
                    PortToListViewNew(lstSchedule, rs, True, 0)
                Else
                    lstSchedule.Items.Clear()
                End If
                ' The reference is released only on the path where ExecRS succeeded.
                rs = Nothing
            End If

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Each single quote is doubled so the text can sit inside a quoted SQL literal, for example
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal s As String) As String
        Return Replace(s, "'", "''")
    End Function
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim strSQL As String = ""
        Dim Value As String = ""

        Try
            For Each Str As String In txtEmail.Text.Trim().Split(";")
                If isValidEmailAddress(Str) = False Then
                    txtEmail.Focus()
                    MessageBox.Show("Email : " & Str & " is an invalid Email Address! ")
                    Exit Sub
                End If
            Next

            strSQL = "Insert into ScheduleReport (Interval,Commence,NextRun,Expire,Users,Email,status,reportname,reportType,SaveFileLocation) VALUES ('"
            ' Commence and NextRun both get the start date joined with the start time, for example
            ' a start time of 14:30:00 yields "yyyy-MM-dd 14:30:00.000" with the chosen day.
            ' Expire is built the same way from the expire pickers.
            strSQL = strSQL & SqlText(cboInterval.Text) & "','" & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss") & ".000','" & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss") & ".000','" & DTExpireDate.Value.ToString("yyyy-MM-dd") & " " & DTExpireTime.Value.ToString("HH:mm:ss")
            ' Status is written as the literal 1 here, whatever cboStatus shows.
            strSQL = strSQL & ".000','" & SqlText(txtUsers.Text) & "','" & SqlText(txtEmail.Text) & "',1,'" & SqlText(cboReport.Text) & "','" & SqlText(cboReportType.Text) & "','" & SqlText(Trim(txtSaveFileLocation.Text)) & "')"

            ' A failed insert shows an error, but the list is still reloaded and the text fields
            ' are still cleared.
            If ExecQuery(strSQL, Value) = False Then
                DisplayMessage(Me.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name, "Err")
            End If
            ReloadSchedule()
            ClearFields()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub
    ''' <summary>
    ''' Only the three text boxes are cleared. The combos, the date pickers and lblID keep their
    ''' values, so lblID still holds the last selected ID.
    ''' </summary>
    Sub ClearFields()
        txtSaveFileLocation.Text = ""
        txtUsers.Text = ""
        txtEmail.Text = ""
    End Sub
    ''' <summary>
    ''' The subitem indexes assume this column order: 1 ID, 2 Interval, 3 Commence, 6 Expire, 7
    ''' Users, 8 Email, 9 status, 10 reportname, 11 reportType, 12 SaveFileLocation.
    ''' </summary>
    Private Sub lstSchedule_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSchedule.SelectedIndexChanged
        Dim idx As Integer

        Try
            If lstSchedule.FocusedItem Is Nothing Then
                Exit Sub
            Else
                idx = lstSchedule.FocusedItem.Index
            End If

            lstSchedule.Items(idx).Focused = True
            ' A status of "1" selects the first entry, and any other text selects the second.
            If lstSchedule.Items(idx).SubItems(9).Text = "1" Then
                cboStatus.SelectedIndex = 0
            Else
                cboStatus.SelectedIndex = 1
            End If

            cboReport.Text = lstSchedule.Items(idx).SubItems(10).Text
            cboReportType.Text = lstSchedule.Items(idx).SubItems(11).Text

            txtUsers.Text = lstSchedule.Items(idx).SubItems(7).Text
            txtEmail.Text = lstSchedule.Items(idx).SubItems(8).Text

            cboInterval.Text = lstSchedule.Items(idx).SubItems(2).Text
            ' The same Commence value feeds both the date picker and the time picker, and each
            ' picker shows only its own part through its format.
            DTStartDate.Value = CDate(lstSchedule.Items(idx).SubItems(3).Text)
            DTStartTime.Value = CDate(lstSchedule.Items(idx).SubItems(3).Text)

            DTExpireDate.Value = CDate(lstSchedule.Items(idx).SubItems(6).Text)
            DTExpireTime.Value = CDate(lstSchedule.Items(idx).SubItems(6).Text)
            txtSaveFileLocation.Text = lstSchedule.Items(idx).SubItems(12).Text
            ' lblID supplies the ID that the update button places in its WHERE clause.
            lblID.Text = lstSchedule.Items(idx).SubItems(1).Text

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub lstSchedule_ColumnClick(ByVal sender As Object,
        ByVal e As ColumnClickEventArgs) Handles lstSchedule.ColumnClick
        Dim clicked_column As ColumnHeader
        ' Get a reference to the clicked column.
        Try
            clicked_column = lstSchedule.Columns(e.Column)

            ' Will we sort ascending or descending?
            Dim sort_order As SortOrder
            If m_SortingColumn Is Nothing Then
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            Else
                ' See if this is the same column.
                If clicked_column.Equals(m_SortingColumn) Then
                    ' Same column. Switch the sort order.
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        ' A "> " prefix means the column is currently ascending, so a repeat click
                        ' flips it to descending. A "< " prefix flips it back to ascending.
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
            If sort_order = Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create a comparer.
            lstSchedule.ListViewItemSorter =
                New ListViewComparer(e.Column, sort_order)

            ' Sort.
            lstSchedule.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Holds the header that currently carries the two-character sort prefix, or Nothing until the
    ''' first sort. The Substring(2) in the click handler relies on that prefix being present.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' The folder browser opens at the application's startup folder. Cancelling leaves the save
    ''' location unchanged.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim FBD As New System.Windows.Forms.FolderBrowserDialog

        FBD.SelectedPath = Application.StartupPath
        If FBD.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtSaveFileLocation.Text = FBD.SelectedPath
        End If


    End Sub

    ''' <summary>
    ''' Updates the row whose ID is in lblID, after the same email check that the insert uses.
    ''' Unlike the insert, it leaves NextRun alone and writes a status derived from the cboStatus
    ''' text.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim strSQL As String = ""
        Dim Value As String = ""

        Try
            For Each Str As String In txtEmail.Text.Trim().Split(";")
                If isValidEmailAddress(Str) = False Then
                    txtEmail.Focus()
                    MessageBox.Show("Email : " & Str & " is an invalid Email Address! ")
                    Exit Sub
                End If
            Next

            strSQL = "Update ScheduleReport Set Interval = '" & SqlText(Trim(cboInterval.Text)) & "',Commence='" & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss") & ".000',Expire='" & DTExpireDate.Value.ToString("yyyy-MM-dd") & " " & DTExpireTime.Value.ToString("HH:mm:ss") & ".000',status='" & SqlText(Before(cboStatus.Text, "-"))
            strSQL = strSQL & "',Users='" & SqlText(Trim(txtUsers.Text)) & "',Email='" & SqlText(Trim(txtEmail.Text)) & "',reportname='" & SqlText(cboReport.Text) & "',reportType='" & SqlText(cboReportType.Text) & "',SaveFileLocation='" & SqlText(Trim(txtSaveFileLocation.Text))
            ' The ID is appended without quotes, so a row must have been selected first so that
            ' lblID holds that row's ID.
            strSQL = strSQL & "' where ID = " & lblID.Text
            If ExecQuery(strSQL, Value) = False Then
                DisplayMessage(Me.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & Value, "Err")
            End If
            ReloadSchedule()
            ClearFields()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every selected row in one statement. It joins subitem 1 of each selected item into a
    ''' parenthesised list, so IDs 4 and 7 give "delete from ScheduleReport where id in (4,7)".
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim strSQL As String = ""
        Dim strChoosen As String = ""
        Dim Value As String = ""
        Dim i As Int16

        Try
            For Each R As ListViewItem In lstSchedule.SelectedItems
                ' i counts the items seen so far and indexes SelectedItems. Only the first item
                ' opens the list with "(", and later items are prefixed with a comma.
                If i = 0 Then
                    strChoosen = "(" & lstSchedule.SelectedItems(CInt(i)).SubItems(1).Text
                Else
                    strChoosen = strChoosen & "," & lstSchedule.SelectedItems(CInt(i)).SubItems(1).Text
                End If
                i = i + 1
            Next
            ' With nothing selected, the list is just "()".
            strChoosen = strChoosen & ")"
            strSQL = "delete from ScheduleReport where id in " & strChoosen

            If ExecQuery(strSQL, Value) = False Then
                DisplayMessage(Me.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & Value, "Err")
            End If

            ReloadSchedule()
            ClearFields()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Re-reads the table without touching the edit controls.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ReloadSchedule()
    End Sub
End Class
