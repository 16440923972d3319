' Lets the user maintain two lists on the job assignment form: PMSI notification rows in lstPmsi,
' and tbJobExpireLocation rows that tie a floor and job type to a path and site in
' lstByLocationJobType. Every delete or write runs one SQL statement through ExecQuery and then
' reloads the matching list, so the grid always reflects the table. Selecting a single location
' row copies its columns into the editing combos and the ID label, and the update button reads
' that label. Column clicks share the form-level m_SortingColumn to track which header carries the
' sort marker.
Imports ADODB

Partial Public Class frmJobAssignment
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Joins column 1 (the ID) of each selected row into one IN list and deletes them all in one
    ''' statement, e.g. selected IDs 4 and 9 give "delete from tbPmsiNotify where ID in (4,9)".
    ''' </summary>
    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        Dim sql, sCriteria, sErr As String
        Dim j As Short = 0
        sql = ""
        sErr = ""
        sCriteria = ""
        Try
            ' With nothing selected the list would be just ")", so the handler returns before
            ' building SQL.
            If lstPmsi.SelectedItems.Count = 0 Then Exit Sub
            For Each Item As ListViewItem In lstPmsi.SelectedItems
                ' j indexes SelectedItems in step with the loop: the first item opens the
                ' parenthesis and each later one adds a comma before its ID.
                If j = 0 Then
                    sCriteria = "(" & lstPmsi.SelectedItems.Item(j).SubItems(1).Text
                Else
                    sCriteria = sCriteria & "," & lstPmsi.SelectedItems.Item(j).SubItems(1).Text
                End If
                j = j + 1
            Next
            sCriteria = sCriteria & ")"
            sql = "delete from tbPmsiNotify where ID in " & sCriteria

            ' On failure the ExecQuery error text is shown and the list is left as it was.
            If Not ExecQuery(sql, sErr) Then
                DisplayMessage("tbPmsiNotify Delete function : " & sErr, "")
                Exit Sub
            End If

            DisplayMessage("tbPmsiNotify Deleted " & sql, "")

            ' Reloading drops the deleted rows from lstPmsi.
            ReloadPmsiNotify("")

        Catch ex As Exception
            ' Errors are reported as "TypeName-MethodName :message" with the "Err" tag, the same
            ' pattern every handler here uses.
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Label19_Click(sender As Object, e As EventArgs) Handles Label19.Click

    End Sub

    ''' <summary>
    ''' Copies the focused row into the editors: column 1 to the ID label, 2 to floor, 3 to job
    ''' type, 4 to pager and 5 to property, then loads the call path for that pager.
    ''' </summary>
    Private Sub lstByLocationJobType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstByLocationJobType.SelectedIndexChanged
        Try
            ' If no item has focus, there is nothing to show.
            If lstByLocationJobType.FocusedItem Is Nothing Then Exit Sub
            Dim i As Integer = lstByLocationJobType.FocusedItem.Index
            lstByLocationJobType.Items(i).Focused = True
            ' With several rows selected the editors keep their values, so they never mix data
            ' from different rows.
            If lstByLocationJobType.SelectedItems.Count = 1 Then
                lblIDByLocationJobType.Text = lstByLocationJobType.Items(i).SubItems(1).Text
                cboFloor2.Text = lstByLocationJobType.Items(i).SubItems(2).Text
                cboJobTypeLocation.Text = lstByLocationJobType.Items(i).SubItems(3).Text
                cboProperty2.Text = lstByLocationJobType.Items(i).SubItems(5).Text.Trim
                cboPager4.Text = lstByLocationJobType.Items(i).SubItems(4).Text.Trim
                ' cboPager4 is filled first because its text is the key passed to ReloadCallPath.
                ReloadCallPath(lstCallPathDetail5, cboPager4.Text)
            End If

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' The header text carries the sort state: "&gt; " means ascending and "&lt; " descending. For
    ''' a header "Floor", the first click gives "&gt; Floor" (ascending), the second finds "&gt; "
    ''' and gives "&lt; Floor" (descending), and the third goes back to ascending.
    ''' </summary>
    Private Sub lstByLocationJobType_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstByLocationJobType.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader = lstByLocationJobType.Columns(e.Column)
            ' Figure out the new sorting order.
            Dim sort_order As System.Windows.Forms.SortOrder
            ' When no column has been sorted yet there is no marker to strip.
            If m_SortingColumn Is Nothing Then
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            Else
                ' See if this is the same column.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    ' Same column. Switch the sort order.
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = System.Windows.Forms.SortOrder.Descending
                    Else
                        sort_order = System.Windows.Forms.SortOrder.Ascending
                    End If
                Else
                    ' New column. Sort ascending.
                    sort_order = System.Windows.Forms.SortOrder.Ascending
                End If
                ' Remove the old sort indicator.
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If
            ' Display the new sort order.
            m_SortingColumn = new_sorting_column
            If sort_order = System.Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If
            ' Create a comparer.
            lstByLocationJobType.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            ' Sort.
            lstByLocationJobType.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the shared report name and a parameter list holding one empty string, closes an
    ''' open frmReport if one is found, and shows a new one.
    ''' </summary>
    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click

        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            sReportName = "PageByLocationJobtype.rpt"
            GetParameters = New List(Of String)

            GetParameters.Add("")
            Dim f As frmReport = Application.OpenForms().OfType(Of frmReport)().FirstOrDefault()
            If f IsNot Nothing Then
                f.Close()
            End If

            Dim frm As New frmReport
            frm.Show()
            ' The cursor is reset on both the success path and the error path, so it is never left
            ' as a wait cursor.
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a floor, job type, path (pager) and site (property) row unless RecExist finds a row
    ''' with the same job type and floor. Single quotes are doubled so the values fit inside SQL
    ''' string literals.
    ''' </summary>
    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        Try
            Dim rs As New Recordset
            Dim sql As String
            Dim sError As String = ""
            ' The duplicate check uses the combo texts untrimmed, while the insert trims the job
            ' type and property.
            If RecExist("sJobType", "tbJobExpireLocation", "sJobtype='" & cboJobTypeLocation.Text.Replace("'", "''") & "' AND sFloor='" & cboFloor2.Text.Replace("'", "''") & "'") Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Else
                sql = "Insert into tbJobExpireLocation (sFloor,sJobType,sPath,sSite) " _
                    & "VALUES ('"

                sql = sql & cboFloor2.Text.Replace("'", "''") & "','" & cboJobTypeLocation.Text.Trim.Replace("'", "''") & "','" & cboPager4.Text.Replace("'", "''") & "','" & cboProperty2.Text.Trim.Replace("'", "''") & "')"

                If Not ExecQuery(sql, sError) Then
                    DisplayMessage(Me.Name & " Add : " & sql, "Err")
                Else
                    DisplayMessage("JobAssign ByLocation Jobtype added:" & cboFloor2.Text & "," & cboJobTypeLocation.Text & "," & cboPager4.Text, "")
                End If
                ' The list is reloaded whether or not the insert succeeded.
                ReloadLocationByJobType("")

            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Writes only sPath for the row whose ID is in lblIDByLocationJobType, which the selection
    ''' handler sets. Changes to floor, job type or site are not saved here.
    ''' </summary>
    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        Try
            Dim rs As New Recordset
            Dim sql As String
            Dim sError As String = ""


            ' The ID is placed unquoted, so the label must hold a numeric ID from a selected row.
            sql = "Update tbJobExpireLocation Set " _
                  & "sPath = '" & Trim(cboPager4.Text).Replace("'", "''") & "' " _
                  & "Where ID = " & lblIDByLocationJobType.Text

            If Not ExecQuery(sql, sError) Then
                DisplayMessage(Me.Name & " Update : " & sql, "Err")
                Exit Sub
            End If

            DisplayMessage("JobAssign ByLocation Jobtype updated:" & lblIDByLocationJobType.Text & "," & cboPager4.Text, "")
            ReloadLocationByJobType("")
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Same IN-list delete as the PMSI handler, applied to tbJobExpireLocation rows chosen in
    ''' lstByLocationJobType.
    ''' </summary>
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        Dim sql, sCriteria, sErr As String
        Dim j As Short = 0
        sql = ""
        sErr = ""
        sCriteria = ""
        Try
            ' An empty selection returns early, before an empty IN list can be built.
            If lstByLocationJobType.SelectedItems.Count = 0 Then Exit Sub
            For Each Item As ListViewItem In lstByLocationJobType.SelectedItems
                If j = 0 Then
                    sCriteria = "(" & lstByLocationJobType.SelectedItems.Item(j).SubItems(1).Text
                Else
                    sCriteria = sCriteria & "," & lstByLocationJobType.SelectedItems.Item(j).SubItems(1).Text
                End If
                j = j + 1
            Next
            sCriteria = sCriteria & ")"
            sql = "delete from tbJobExpireLocation where ID in " & sCriteria

            If Not ExecQuery(sql, sErr) Then
                DisplayMessage("ReloadLocationByJobType Delete function : " & sErr, "")
                Exit Sub
            End If

            DisplayMessage("ReloadLocationByJobType Deleted " & sql, "")

            ' Reloading removes the deleted rows from lstByLocationJobType.
            ReloadLocationByJobType("")

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Closes the default instance of frmBatchPmsiNotify if it is open, then shows it, so the user
    ''' always gets a freshly opened form.
    ''' </summary>
    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        If Application.OpenForms().OfType(Of frmBatchPmsiNotify)().Any() Then
            frmBatchPmsiNotify.Close()
        End If
        frmBatchPmsiNotify.Show()

    End Sub

    Private Sub TabPage7_Click(sender As Object, e As EventArgs) Handles TabPage7.Click

    End Sub

    Private Sub TabPage5_Click(sender As Object, e As EventArgs) Handles TabPage5.Click

    End Sub

    Private Sub TabPage2_Click(sender As Object, e As EventArgs) Handles TabPage2.Click

    End Sub

End Class
