' Shows rows of the Log table for a date range, optionally narrowed to one user, with 'Log' and
' 'Err' type rows left out unless their checkboxes are ticked. On load, ReloadcboUser fills the
' user combo with the distinct users in the range, and then ReloadLog fills the list view.
' Changing either date picker calls ReloadcboUser, and Button4 reruns ReloadLog. Clicking a column
' header sorts the list and marks that header with a "> " or "< " prefix. Selecting a row copies
' its seventh column into TextBox1.
Imports System.Data.SqlClient
Imports ADODB
Imports MySql.Data.MySqlClient


Public Class frmLog

    ''' <summary>
    ''' Header that currently carries the two-character sort prefix; it is Nothing until the first
    ''' header click, so there is no earlier prefix to strip.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader

    ''' <summary>
    ''' Rebuilds the user combo with "*" (all users) first, then each distinct sUser logged between
    ''' 00:00:00 of the start date and 23:59:59 of the end date, in name order.
    ''' </summary>
    Private Sub ReloadcboUser()
        Dim mySQL As String
        Dim rs As Recordset = New Recordset

        Try
            cboUserID.Items.Clear()
            cboUserID.Items.Add("*")

            mySQL = "Select distinct sUser from Log where dtDateTime between '" + DTStartDate.Value.ToString("yyyy-MM-dd") & " 00:00:00" & "' AND '" + DTEndDate.Value.ToString("yyyy-MM-dd") & " 23:59:59" + "' order by sUser"
            If ExecRS(mySQL, rs) = True Then
                While rs.EOF = False
                    ' Blank or whitespace-only user names are skipped, so no empty entries follow
                    ' "*".
                    If Convert.ToString(rs.Fields(0).Value).Trim <> "" Then cboUserID.Items.Add(rs.Fields(0).Value)
                    rs.MoveNext()
                End While
            End If
            ' Index 0 always exists because "*" is added before the query, so a failed or empty
            ' query still leaves "*" selected.
            cboUserID.SelectedIndex = 0
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub frmLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ReloadcboUser()
            ReloadLog()
            ' Records that the current user opened the log viewer.
            DisplayMessage(g_UserID, "Access Log File")
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    Private Sub lstAuditTrail_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstAuditTrail.ColumnClick
        Try
            Dim clicked_column As ColumnHeader = lstAuditTrail.Columns(e.Column)

            Dim sort_order As SortOrder
            If m_SortingColumn Is Nothing Then
                sort_order = SortOrder.Ascending
            Else
                ' See if this is the same column.
                If clicked_column.Equals(m_SortingColumn) Then
                    ' Same column. Switch the sort order.
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        ' The header already starts with "> ", so it is sorted ascending now and
                        ' this click flips it to descending. Otherwise it goes back to ascending.
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    ' New column. Sort ascending.
                    sort_order = SortOrder.Ascending
                End If

                ' Remove the old sort indicator.
                m_SortingColumn.Text = _
                    m_SortingColumn.Text.Substring(2)
            End If

            ' Display the new sort order.
            m_SortingColumn = clicked_column
            ' Any old prefix was stripped above, so the new one is added to the bare header text.
            If sort_order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create a comparer.
            lstAuditTrail.ListViewItemSorter = New _
                ListViewComparer(e.Column, sort_order)


            ' Sort.
            lstAuditTrail.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub
    ''' <summary>
    ''' Builds the Log query from the same full-day range as ReloadcboUser, adds a user filter
    ''' unless "*" is chosen, excludes unticked types, and loads the matching rows into the list
    ''' view in id order.
    ''' </summary>
    Sub ReloadLog()
        Dim mySQL As String
        Dim rs As Recordset = New Recordset
        Try
            If cboUserID.Text = "*" Then
                mySQL = "select * from Log where dtDateTime between '" + DTStartDate.Value.ToString("yyyy-MM-dd") & " 00:00:00" & "' AND '" + DTEndDate.Value.ToString("yyyy-MM-dd") & " 23:59:59" + "'"
            Else
                ' In the user name, backslashes are doubled first and quotes second, so the name
                ' stays inside the SQL string literal.
                mySQL = "select * from Log where dtDateTime between '" + DTStartDate.Value.ToString("yyyy-MM-dd") & " 00:00:00" & "' AND '" + DTEndDate.Value.ToString("yyyy-MM-dd") & " 23:59:59" + "' AND sUser='" + cboUserID.Text.Trim.Replace("\", "\\").Replace("'", "''") + "'"
            End If

            ' Each unticked box adds one exclusion. With both unticked, only rows of other types
            ' remain.
            If chkLog.Checked = False Then mySQL = mySQL + " AND sType <>'Log'"
            If chkError.Checked = False Then mySQL = mySQL + " AND sType <>'Err'"

            mySQL = mySQL + " order by id"
            ' The list is cleared before the query runs, so a failed query leaves it empty rather
            ' than showing earlier results.
            lstAuditTrail.Items.Clear()

            If ExecRS(mySQL, rs) = True Then PortToListViewNew(lstAuditTrail, rs, True, 0)
            rs = Nothing
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ReloadLog()
    End Sub

    Private Sub lstAuditTrail_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstAuditTrail.SelectedIndexChanged
        Try
            ' The handler exits when no item has focus, for example after the selection is
            ' cleared.
            If lstAuditTrail.FocusedItem Is Nothing Then Exit Sub
            Dim lngCount As Integer = lstAuditTrail.FocusedItem.Index
            lstAuditTrail.Items.Item(lngCount).Focused = True
            TextBox1.Text = ""
            ' SubItems(6) is the seventh column. A row with fewer columns throws, and the Catch
            ' below reports it.
            TextBox1.Text = lstAuditTrail.Items(lngCount).SubItems(6).Text
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    Private Sub DTEndDate_ValueChanged(sender As Object, e As EventArgs) Handles DTEndDate.ValueChanged
        ' A date change refreshes only the user list. The log rows stay as they are until
        ' ReloadLog runs again.
        ReloadcboUser()
    End Sub

    Private Sub DTStartDate_ValueChanged(sender As Object, e As EventArgs) Handles DTStartDate.ValueChanged
        ReloadcboUser()
    End Sub
End Class
