' Creates and reassigns batch PMS notification rows in tbPmsiNotify. On load it fills the
' room-range combos from Room (CommonArea rooms excluded), the notification-type combo and two
' call-path combos from tbCallPath, then lists the existing tbPmsiNotify rows in lstJobCode.
' Button1 inserts one row per existing room in a numeric range, and Button2 sets a new call path
' on the checked rows. After each change the list is reloaded and frmJobAssignment is told to
' refresh its own notification view.
Imports System.Reflection

Public Class frmBatchPmsiNotify
    Private Sub frmBatchPmsiNotify_Load(sender As Object, e As EventArgs) Handles Me.Load
        ReloadCombo()
        ReloadJobCode()
    End Sub
    Private Sub ReloadCombo()
        Dim sSql As String
        Dim oRs As New ADODB.Recordset
        Try

            cboStartRm.Items.Clear()
            cboEndRm.Items.Clear()
            ' Room numbers are added as stored, so any leading zeros stay in the combo text;
            ' Button1 relies on the start room's text length to rebuild that padding.
            sSql = "select distinct RoomNo from Room where GroupID <> 'CommonArea' order by RoomNo"
            If ExecRS(sSql, oRs) Then
                If Not oRs.EOF Then
                    Do While Not oRs.EOF
                        cboStartRm.Items.Add(oRs.Fields(0).Value)
                        cboEndRm.Items.Add(oRs.Fields(0).Value)
                        oRs.MoveNext()
                    Loop
                End If
                oRs = Nothing
            End If
            cboPmsiType.Items.Add("CheckIn")
            cboPmsiType.Items.Add("CheckOut")
            cboPmsiType.Items.Add("GuestInfo")
            cboPmsiType.Items.Add("RoomMove")
            cboPmsiType.SelectedIndex = 0
            cboPager.Items.Clear()
            cboPager1.Items.Clear()
            sSql = "select distinct sPath from tbCallPath order by sPath"
            If ExecRS(sSql, oRs) Then
                If Not oRs.EOF Then
                    Do While Not oRs.EOF
                        cboPager.Items.Add(oRs.Fields(0).Value)
                        cboPager1.Items.Add(oRs.Fields(0).Value)
                        oRs.MoveNext()
                    Loop
                End If
                oRs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a '...' literal in the SQL strings this form
    ''' builds.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(sValue, "'", "''")
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i, z As Long
        Dim sRoom As String = ""
        Dim sSql As String
        Dim sComments As String = ""
        Dim iCount As Long = 0

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Start and end come from converting the combo text to Long, so "0098" becomes 98;
            ' text that is not numeric throws and is reported by the Catch.
            Dim s As Long = cboStartRm.Text
            z = cboEndRm.Text
            For i = s To z
                ' Zero padding follows the width of the start room text, up to three zeros.
                ' Example: start "0098", end "0102": 98 has length 2, a difference of 2, giving
                ' "0098"; 100 has a difference of 1, giving "0100".
                If Len(cboStartRm.Text) <= Len(CStr(i)) Then
                    sRoom = Trim(CStr(i))
                ElseIf (Len(cboStartRm.Text) - Len(CStr(i))) = 1 Then
                    sRoom = "0" & Trim(CStr(i))
                ElseIf (Len(cboStartRm.Text) - Len(CStr(i))) = 2 Then
                    sRoom = "00" & Trim(CStr(i))
                ElseIf (Len(cboStartRm.Text) - Len(CStr(i))) = 3 Then
                    sRoom = "000" & Trim(CStr(i))
                End If
                ' Numbers in the range with no matching room are skipped without a message and are
                ' not counted.
                If CheckRoomExists(sRoom) Then
                    ' A duplicate is the same room, type and VIP text; the call path is not part
                    ' of the key. A duplicate is reported and skipped.
                    If RecExist("sRoom", "tbPmsiNotify", "sRoom='" & SqlText(sRoom) & "' AND sPmsType='" & SqlText(cboPmsiType.Text) & "' and sVIP='" & SqlText(txtVIP.Text.Trim) & "'") Then
                        DisplayMessage("Record Already Exist for Room=" & sRoom & " And sPmsType = " & cboPmsiType.Text, "Err")
                        Continue For
                    End If
                    sSql = "Insert into tbpmsiNotify (sRoom,sPmsType,sVIP,sCallPath) VALUES ('"
                    sSql &= SqlText(sRoom) & "','" & SqlText(cboPmsiType.Text) & "','" & SqlText(txtVIP.Text.Trim) & "','" & SqlText(cboPager.Text.Trim) & "')"
                    If Not ExecQuery(sSql, sComments) Then
                        DisplayMessage(Me.Name & " Add : " & sSql, "Err")
                    End If
                    iCount = iCount + 1
                End If
            Next
            MessageBox.Show(CStr(iCount) & " record(s) created.")
            DisplayMessage(CStr(iCount) & " Batch created for PMS notification", "")
            ReloadJobCode()
            ' Refreshes the other form so its list of PMS notifications matches the rows just
            ' inserted.
            frmJobAssignment.ReloadPmsiNotify("")
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim i As Integer = 0
        Dim z As Long = 0
        Dim sComments As String = ""
        Dim sIn As String = ""
        Dim sSql As String
        Try

            ' Builds an SQL IN list from column 1 of each checked item, e.g. IDs 5 and 9 give "(5
            ' ,9)". The values are not quoted, so that column must hold the numeric ID. z counts
            ' the checked items for the status message.
            For Each aItem In lstJobCode.CheckedItems
                If z = 0 Then
                    sIn = "(" & lstJobCode.CheckedItems(i).SubItems(1).Text
                Else
                    sIn &= " ," & lstJobCode.CheckedItems(i).SubItems(1).Text & ""
                End If
                z = z + 1
                i = i + 1
            Next
            sIn = sIn & ")"

            ' Every checked row gets the call path chosen in cboPager1, replacing whatever path it
            ' had.
            sSql = "Update tbPmsiNotify Set sCallPath = '" & SqlText(Trim(cboPager1.Text)) & "'" & " Where ID in " & sIn
            If Not ExecQuery(sSql, sComments) Then
                DisplayMessage(Me.Name & " Add : " & sSql, "Err")
                Exit Sub
            End If

            DisplayMessage(CStr(z) & " Batch updated for PMS notification", "")
            ReloadJobCode()
            frmJobAssignment.ReloadPmsiNotify("")
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub
    ''' <summary>
    ''' Both branches issue the same query, so key does not change which rows are loaded; the list
    ''' always shows every tbPmsiNotify row ordered by room, then type.
    ''' </summary>
    Private Sub ReloadJobCode(Optional ByVal key As String = "")
        Dim sSql As String
        Dim oRs As New ADODB.Recordset
        Try
            lstJobCode.Items.Clear()
            If key = "" Then
                sSql = "select * from tbPmsiNotify order by sRoom,sPmsType"
            Else
                sSql = "select * from tbPmsiNotify order by sRoom,sPmsType"
            End If
            If ExecRS(sSql, oRs) Then
                If Not oRs.EOF Then
                    PortToListViewNew(lstJobCode, oRs, True, 0)
                    oRs.Close()
                Else
                    lstJobCode.Items.Clear()
                End If
                oRs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    Private Sub lstJobCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstJobCode.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Remembers the last sorted header so the next click can toggle its direction and strip its
    ''' "&gt; " or "&lt; " prefix.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader

    ''' <summary>
    ''' The first click on any column sorts ascending. A repeat click on the same column flips
    ''' direction, judged by the "&gt; " prefix that marks ascending. Example: clicking "Room" gives
    ''' "&gt; Room"; clicking it again gives "&lt; Room", sorted descending; clicking another column
    ''' restores "Room" and marks the new header "&gt; ".
    ''' </summary>
    Private Sub lstJobCode_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstJobCode.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader = lstJobCode.Columns(e.Column)
            Dim Order As SortOrder

            If m_SortingColumn Is Nothing Then
                Order = SortOrder.Ascending
            Else
                If new_sorting_column.Equals(m_SortingColumn) Then

                    If m_SortingColumn.Text.StartsWith("> ") Then
                        Order = SortOrder.Descending
                    Else
                        Order = SortOrder.Ascending
                    End If
                Else

                    Order = SortOrder.Ascending
                End If

                ' Drops the two-character marker from the previous header before the new marker is
                ' added, so markers never pile up on one header.
                m_SortingColumn.Text = _
                    m_SortingColumn.Text.Substring(2)
            End If

            m_SortingColumn = new_sorting_column

            If Order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If
            ' A new comparer holding the clicked column and direction is assigned, then Sort
            ' applies it to the current items.
            lstJobCode.ListViewItemSorter = New ListViewComparer(e.Column, _
    Order)
            ' Sort.
            lstJobCode.Sort()
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub
End Class
