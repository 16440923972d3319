' Backs a form that maintains four tables: departments, rooms, locations and settings. Choosing a
' row in a list copies its subitem columns into the edit fields. Clicking a column header sorts
' that list through ListViewComparer and marks the header with "> " or "< ". The add, update and
' delete buttons build SQL text from the fields, double each single quote, run it through
' ExecQuery, report through DisplayMessage and refill the list with the matching Reload call. A
' location is stored twice, as a tbLocation row and as a Room row whose RoomNo is the LocationID,
' so each location button writes both tables.
Imports System.Reflection

Partial Public Class frmDatabase
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtDeptDesc As TextBox
    Friend WithEvents txtDeptCode As TextBox
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can bind each list's SelectedIndexChanged
    ''' and ColumnClick events to these handlers.
    ''' </summary>
    Friend WithEvents lstDept As ListView
    Friend WithEvents lstRoom As ListView
    Friend WithEvents lstLocation As ListView
    Friend WithEvents txtGuestName As TextBox
    Friend WithEvents txtExt As TextBox
    Friend WithEvents txtRoom As TextBox
    Friend WithEvents cboProperty As ComboBox
    Friend WithEvents txtLocation As TextBox
    Friend WithEvents txtFloor As TextBox
    Friend WithEvents txtID As TextBox

#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' The header that currently carries the "&gt; " or "&lt; " marker. It is one field for all
    ''' four lists, so after a click on another list's header it still points at the earlier list's
    ''' header, and that header is treated as the old marked one.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
#Enable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Loads the focused department row into the edit fields: column 1 is the division code and
    ''' column 2 the description. SubItems(0) is the item's own text and is not read.
    ''' </summary>
    Private Sub lstDept_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstDept.SelectedIndexChanged
        Try
            Dim i As Integer
            ' If nothing is focused, FocusedItem is Nothing and the fields keep their values.
            If lstDept.FocusedItem Is Nothing Then Exit Sub
            ' FocusedItem, not the selection, picks the row, so with several rows selected the
            ' fields show the one last focused.
            i = lstDept.FocusedItem.Index
            lstDept.Items(i).Focused = True
            txtDeptCode.Text = lstDept.Items(i).SubItems(1).Text
            txtDeptDesc.Text = lstDept.Items(i).SubItems(2).Text
        Catch ex As Exception
            ' Error text is the class name, a dash, the method name, then the exception message,
            ' e.g. "frmDatabase-lstDept_SelectedIndexChanged :" followed by the message, shown
            ' with the "Err" kind.
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' The marker on the header text is the only record of the current direction. Trace: first
    ''' click on "Code" gives ascending and "&gt; Code". A second click sees "&gt; ", strips it to
    ''' "Code" and gives "&lt; Code" descending. A third click sees no "&gt; " and goes back to
    ''' ascending.
    ''' </summary>
    Private Sub lstDept_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstDept.ColumnClick
        Try
            ' Get the new sorting column.
            Dim new_sorting_column As ColumnHeader = lstDept.Columns(e.Column)

            ' Figure out the new sorting order.
            Dim sort_order As SortOrder

            ' Nothing only before the first header click in any of the four lists; then there is
            ' no old marker to strip.
            If m_SortingColumn Is Nothing Then
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            Else
                ' See if this is the same column.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    ' Same column. Switch the sort order.
                    If (m_SortingColumn.Text.StartsWith("> ")) Then
                        ' The header already showed ascending, so this click flips it.
                        sort_order = SortOrder.Descending
                    Else
                        ' A header showing "< " (descending) flips back to ascending.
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
            m_SortingColumn = new_sorting_column
            If sort_order = SortOrder.Ascending Then
                ' Substring(2) above and these prefixes rely on the marker being exactly two
                ' characters, "> " or "< ".
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create a comparer.
            lstDept.ListViewItemSorter =
                New ListViewComparer(e.Column, sort_order)

            ' Sort.
            lstDept.Sort()
        Catch ex As Exception
            ' Any exception from sorting or from header text handling ends here, and the list
            ' keeps its previous order.
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the focused room row: column 1 is RoomNo, column 2 the extension, column 3 the guest
    ''' name and column 4 the value shown in txtCredit.
    ''' </summary>
    Private Sub lstRoom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstRoom.SelectedIndexChanged
        Try
            Dim i As Integer
            If lstRoom.FocusedItem Is Nothing Then Exit Sub
            i = lstRoom.FocusedItem.Index
            lstRoom.Items(i).Focused = True
            txtRoom.Text = lstRoom.Items(i).SubItems(1).Text
            ' RoomNo is kept in lblIDRm as well as txtRoom. Button5 keys its update on the label,
            ' so editing txtRoom does not change which row is updated.
            lblIDRm.Text = lstRoom.Items(i).SubItems(1).Text
            txtExt.Text = lstRoom.Items(i).SubItems(2).Text
            txtGuestName.Text = lstRoom.Items(i).SubItems(3).Text
            ' Column 4 is the value that Button4 and Button5 write to the Room Channel column.
            txtCredit.Text = lstRoom.Items(i).SubItems(4).Text
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Same header-marker toggle as lstDept, sharing the same m_SortingColumn field.
    ''' </summary>
    Private Sub lstRoom_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstRoom.ColumnClick
        Try
            ' Get the new sorting column.
            Dim new_sorting_column As ColumnHeader = lstRoom.Columns(e.Column)

            ' Figure out the new sorting order.
            Dim sort_order As SortOrder

            If m_SortingColumn Is Nothing Then
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            Else
                ' See if this is the same column.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    ' Same column. Switch the sort order.
                    If (m_SortingColumn.Text.StartsWith("> ")) Then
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
            m_SortingColumn = new_sorting_column
            If sort_order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create a comparer.
            lstRoom.ListViewItemSorter =
                New ListViewComparer(e.Column, sort_order)

            ' Sort.
            lstRoom.Sort()
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the focused location row. Column 1 is the LocationID, column 2 the floor, column 3 the
    ''' location name, column 4 the row ID and column 5 the property.
    ''' </summary>
    Private Sub lstLocation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstLocation.SelectedIndexChanged
        Try
            Dim i As Integer
            If lstLocation.FocusedItem Is Nothing Then Exit Sub
            i = lstLocation.FocusedItem.Index
            lstLocation.Items(i).Focused = True

            txtID.Text = lstLocation.Items(i).SubItems(1).Text.Trim
            ' Column 4 goes to lblIDLocation. Button12 uses that label as the key for its update
            ' and Button13 builds its delete list from the same column.
            lblIDLocation.Text = lstLocation.Items(i).SubItems(4).Text.Trim
            txtFloor.Text = lstLocation.Items(i).SubItems(2).Text.Trim
            txtLocation.Text = lstLocation.Items(i).SubItems(3).Text.Trim
            ' The property is copied untrimmed into the combo text; Button11 and Button12 trim it
            ' before writing.
            cboProperty.Text = lstLocation.Items(i).SubItems(5).Text
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Same header-marker toggle as lstDept, sharing the same m_SortingColumn field.
    ''' </summary>
    Private Sub lstLocation_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstLocation.ColumnClick
        Try
            ' Get the new sorting column.
            Dim new_sorting_column As ColumnHeader = lstLocation.Columns(e.Column)

            ' Figure out the new sorting order.
            Dim sort_order As SortOrder

            If m_SortingColumn Is Nothing Then
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            Else
                ' See if this is the same column.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    ' Same column. Switch the sort order.
                    If (m_SortingColumn.Text.StartsWith("> ")) Then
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
            m_SortingColumn = new_sorting_column
            If sort_order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create a comparer.
            lstLocation.ListViewItemSorter =
                New ListViewComparer(e.Column, sort_order)

            ' Sort.
            lstLocation.Sort()
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a department from txtDeptCode and txtDeptDesc after checking that the code is not
    ''' already in tbDivision.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try

            Dim rs As New ADODB.Recordset
            Dim sqlstr As String
            Dim strWhere As String = ""
            ' The existence check uses the same quote-doubled code that the insert writes, so a
            ' code such as O'Neil is looked up as 'O''Neil'.
            If RecExist("Divisioncode", "tbDivision", "Divisioncode='" & Replace(txtDeptCode.Text, "'", "''") & "'") Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' The description is written as an N'...' literal so it is kept as Unicode text; the
            ' code column gets a plain literal.
            sqlstr = "Insert into tbDivision (Divisioncode,description) VALUES ('"
            sqlstr = sqlstr & Replace(txtDeptCode.Text, "'", "''") & "',N'" & Replace(txtDeptDesc.Text, "'", "''") & "')"
            ' A failed insert is only reported with its SQL text; the method still goes on to
            ' clear the description and reload.
            If Not ExecQuery(sqlstr, strWhere) Then
                DisplayMessage(Me.Name & " Add : " & sqlstr, "Err")
            End If
            txtDeptDesc.Text = ""
            DisplayMessage("Database Department added:" & txtDeptCode.Text & "," & txtDeptDesc.Text, "")
            ' Refills lstDept so the new row shows; the empty argument is passed the same way in
            ' every Reload call here.
            ReloadDept("")
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Updates only the description of the division whose code is in txtDeptCode, so the code
    ''' itself cannot be changed here. A code not in the table matches no row.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try


            Dim rs As New ADODB.Recordset
            Dim sqlstr As String
            Dim strWhere As String = ""
            ' Quotes are doubled in both the new description and the key, and the description is
            ' written as Unicode like the insert.
            sqlstr = "Update tbDivision Set description = N'" & Replace(txtDeptDesc.Text, "'", "''") & "' Where DivisionCode = '" & Replace(txtDeptCode.Text, "'", "''") & "'"
            If Not ExecQuery(sqlstr, strWhere) Then
                DisplayMessage(Me.Name & " Update : " & sqlstr, "Err")
            End If
            txtDeptDesc.Text = ""
            DisplayMessage("Database Department updated:" & txtDeptCode.Text & "," & txtDeptDesc.Text, "")
            ReloadDept("")
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every selected department with one statement whose condition ORs the codes together.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim sqlstr As String = ""
        Dim strWhere As String = ""
        Dim strErr As String = ""
        Dim n As Short
        Dim item As ListViewItem
        Try
            ' The loop variable is not read. Rows are taken as SelectedItems(n), with n counting
            ' up from 0 beside the loop, so both walk the selection in the same order.
            For Each item In lstDept.SelectedItems
                If n = 0 Then
                    ' The first code opens the parenthesis. With codes A and B selected the result
                    ' is "(DivisionCode='A' OR DivisionCode='B')" after the closing parenthesis is
                    ' added.
                    strWhere = "(DivisionCode='" & Replace(lstDept.SelectedItems(n).SubItems(1).Text, "'", "''") & "'"
                Else
                    strWhere = strWhere & " OR DivisionCode='" & Replace(lstDept.SelectedItems(n).SubItems(1).Text, "'", "''") & "'"
                End If
                n += 1
            Next
            strWhere = strWhere + ")"
            sqlstr = "delete from tbDivision where " & strWhere
            ' Unlike the add and update handlers, a failed delete shows the error text from
            ' ExecQuery and leaves before clearing fields or reloading.
            If Not ExecQuery(sqlstr, strErr) Then
                DisplayMessage("tbDivision Delete function : " & strErr, "")
                Exit Sub
            End If
            DisplayMessage("Datasbed Department Delete " & sqlstr, "")

            txtDeptDesc.Text = ""
            ReloadDept("")
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Adds a room after checking that its RoomNo is not already in Room.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try

            Dim rs As New ADODB.Recordset
            Dim sqlstr As String
            Dim strWhere As String = ""
            If RecExist("Roomno", "Room", "Roomno='" & Replace(txtRoom.Text, "'", "''") & "'") Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' An empty credit field is set to "0" in the text box itself before it is used, so
            ' Channel always gets a value.
            If txtCredit.Text = "" Then
                txtCredit.Text = "0"
            End If
            ' VIP, Language and GroupID each get a single space. The credit field goes to Channel,
            ' e.g. room 101 with extension 2101, guest Smith and empty credit inserts
            ' ('101','2101','Smith',' ',' ',' ','0').
            sqlstr = "Insert into Room (RoomNo,ExtNo,GuestName,VIP,Language,GroupID,Channel) VALUES ('"
            sqlstr = sqlstr & Replace(txtRoom.Text, "'", "''") & "','" & Replace(txtExt.Text, "'", "''") & "','" & Replace(txtGuestName.Text, "'", "''") & "',' ',' ',' ','" _
                & Replace(txtCredit.Text, "'", "''") & "')"
            ' A failed insert is reported with its SQL; the fields are still cleared and the list
            ' reloaded.
            If Not ExecQuery(sqlstr, strWhere) Then
                DisplayMessage(Me.Name & " Add : " & sqlstr, "Err")
            End If
            txtRoom.Text = ""
            txtExt.Text = ""
            txtGuestName.Text = ""
            txtCredit.Text = ""
            DisplayMessage("Database Room added:" & txtRoom.Text & "," & txtExt.Text, "")
            ReloadRoom("")
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Updates the extension, guest name and Channel of the room whose number was loaded into
    ''' lblIDRm. RoomNo itself is not rewritten.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Try


            Dim rs As New ADODB.Recordset
            Dim sqlstr As String
            Dim strWhere As String = ""

            ' Same empty-to-"0" default as the add, so Channel is never set to an empty string.
            If txtCredit.Text = "" Then
                txtCredit.Text = "0"
            End If
            ' Extension and guest name are trimmed before writing; the credit and the key are not.
            sqlstr = "Update Room Set ExtNo = '" & Replace(Trim(txtExt.Text), "'", "''") & "', GuestName = '" & Replace(Trim(txtGuestName.Text), "'", "''") _
                & "',Channel='" & Replace(txtCredit.Text, "'", "''") & "' Where RoomNo = '" & Replace(lblIDRm.Text, "'", "''") & "'"
            If Not ExecQuery(sqlstr, strWhere) Then
                DisplayMessage(Me.Name & " Update : " & sqlstr, "Err")
            End If
            txtRoom.Text = ""
            txtExt.Text = ""
            txtGuestName.Text = ""
            txtCredit.Text = ""
            DisplayMessage("Database Room updated:" & txtRoom.Text & "," & txtExt.Text, "")
            ReloadRoom("")
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every selected room with one statement ORing their RoomNo values, built the same way
    ''' as the department delete.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim sqlstr As String = ""
        Dim strWhere As String = ""
        Dim strErr As String = ""
        Dim n As Short
        Dim item As ListViewItem
        Try
            For Each item In lstRoom.SelectedItems
                If n = 0 Then
                    strWhere = "(RoomNo='" & Replace(lstRoom.SelectedItems(n).SubItems(1).Text, "'", "''") & "'"
                Else
                    strWhere = strWhere & " OR RoomNo='" & Replace(lstRoom.SelectedItems(n).SubItems(1).Text, "'", "''") & "'"
                End If
                n += 1
            Next
            strWhere = strWhere + ")"
            sqlstr = "delete from Room where " & strWhere
            ' A failed delete reports the ExecQuery error and leaves without clearing fields or
            ' reloading.
            If Not ExecQuery(sqlstr, strErr) Then
                DisplayMessage("Room Delete function : " & strErr, "")
                Exit Sub
            End If
            DisplayMessage("Database Room Deleted " & sqlstr, "")

            txtRoom.Text = ""
            txtExt.Text = ""
            txtGuestName.Text = ""
            ReloadRoom("")
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Adds a location as a tbLocation row and as a matching Room row, then reloads both lists.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Try

            Dim rs As New ADODB.Recordset
            Dim sqlstr As String
            Dim strWhere As String = ""
            ' The duplicate check uses the untrimmed text while both inserts below use the trimmed
            ' LocationID.
            If RecExist("LocationID", "tbLocation", "LocationID='" & Replace(txtID.Text, "'", "''") & "'") Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' Floor and Location are Unicode literals; the property is the trimmed combo text.
            sqlstr = "Insert into tbLocation (LocationID,Floor,Location,sProperty) VALUES ('"
            sqlstr = sqlstr & Replace(txtID.Text.Trim(), "'", "''") & "',N'" & Replace(txtFloor.Text.Trim(), "'", "''") & "',N'" & Replace(txtLocation.Text.Trim(), "'", "''") _
                & "','" & Replace(Trim(cboProperty.Text), "'", "''") & "')"
            If Not ExecQuery(sqlstr, strWhere) Then
                DisplayMessage(Me.Name & " Add : " & sqlstr, "Err")
            End If
            ' The Room row mirrors the location: RoomNo is the LocationID, ExtNo the floor and
            ' GuestName the location name. GroupID is 'CommonArea' and BlockNo is the property's
            ' position in the combo plus one.
            sqlstr = "Insert into Room (RoomNo,ExtNo,GuestName,VIP,Language,GroupID,BlockNo) VALUES ('"
            sqlstr = sqlstr & Replace(txtID.Text.Trim(), "'", "''") & "',N'" & Replace(txtFloor.Text.Trim(), "'", "''") & "',N'" & Replace(txtLocation.Text.Trim(), "'", "''") _
                & "',' ',' ','CommonArea','" & cboProperty.SelectedIndex + 1 & "')"
            ' This insert runs even if the tbLocation insert failed; each failure is only
            ' reported.
            If Not ExecQuery(sqlstr, strWhere) Then
                DisplayMessage(Me.Name & " Add : " & sqlstr, "Err")
            End If
            txtID.Text = ""
            txtFloor.Text = ""
            txtLocation.Text = ""
            DisplayMessage("Database Location added:" & txtID.Text & "," & txtLocation.Text, "")
            ReloadRoom("")
            ReloadLocation("")
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Updates the tbLocation row whose ID is in lblIDLocation, then replaces its Room row by
    ''' deleting the old one and inserting a new one.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Try


            Dim rs As New ADODB.Recordset
            Dim sqlstr As String
            Dim strWhere As String = ""
            ' Trim is applied twice on some fields. Any LocationID, floor, name or property can be
            ' changed because the key is the separate ID column.
            sqlstr = "Update tbLocation Set LocationID = '" & Replace(Trim(txtID.Text).Trim(), "'", "''") & "', Floor = N'" _
                & Replace(Trim(txtFloor.Text).Trim(), "'", "''") & "', Location = N'" & Replace(Trim(txtLocation.Text), "'", "''") _
                & "',sProperty ='" & Replace(Trim(cboProperty.Text).Trim(), "'", "''") & "' Where ID = '" & Replace(lblIDLocation.Text, "'", "''") & "'"
            If Not ExecQuery(sqlstr, strWhere) Then
                DisplayMessage(Me.Name & " Update : " & sqlstr, "Err")
            End If
            ' The location's Room row has the LocationID as RoomNo: the one of the row picked in the list.
            sqlstr = "Delete from Room Where RoomNo = '" & Replace(lstLocation.FocusedItem.SubItems(1).Text.Trim(), "'", "''") & "'"
            ' If no list row is focused, the FocusedItem read above throws. The Catch then reports
            ' it after the tbLocation update has already run, and the Room row is left as it was.
            If Not ExecQuery(sqlstr, strWhere) Then
                DisplayMessage(Me.Name & " Update : " & sqlstr, "Err")
            End If
            ' The new Room row is built exactly as in Button11, so a renamed LocationID becomes
            ' the new RoomNo.
            sqlstr = "Insert into Room (RoomNo,ExtNo,GuestName,VIP,Language,GroupID,BlockNo) VALUES ('"
            sqlstr = sqlstr & Replace(txtID.Text.Trim(), "'", "''") & "',N'" & Replace(txtFloor.Text.Trim(), "'", "''") & "',N'" & Replace(txtLocation.Text.Trim(), "'", "''") _
                & "',' ',' ','CommonArea','" & cboProperty.SelectedIndex + 1 & "')"
            If Not ExecQuery(sqlstr, strWhere) Then
                DisplayMessage(Me.Name & " Update : " & sqlstr, "Err")
            End If
            txtID.Text = ""
            txtFloor.Text = ""
            txtLocation.Text = ""
            DisplayMessage("Database Location updated:" & txtID.Text & "," & txtLocation.Text, "")
            ' Both lists are reloaded because the update changed tbLocation and Room.
            ReloadLocation("")
            ReloadRoom("")
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected locations from tbLocation by ID and their Room rows by RoomNo, using
    ''' two conditions built in one pass.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim sqlstr As String = ""
        Dim strWhere As String = ""
        Dim strWhere2 As String = ""
        Dim strErr As String = ""
        Dim n As Short
        Dim item As ListViewItem
        Try
            For Each item In lstLocation.SelectedItems
                If n = 0 Then
                    ' strWhere is an IN list of the IDs in column 4 and strWhere2 an OR chain of
                    ' the trimmed LocationIDs in column 1. With IDs 7 and 9 and LocationIDs L1 and
                    ' L2 they become "('7','9')" and "(Roomno='L1' Or Roomno='L2')".
                    strWhere = "('" & Replace(lstLocation.SelectedItems(n).SubItems(4).Text, "'", "''") & "'"
                    strWhere2 = "(Roomno='" & Replace(lstLocation.SelectedItems(n).SubItems(1).Text.Trim(), "'", "''") & "'"
                Else
                    strWhere = strWhere & ",'" & Replace(lstLocation.SelectedItems(n).SubItems(4).Text, "'", "''") & "'"
                    strWhere2 = strWhere2 & " Or Roomno='" & Replace(lstLocation.SelectedItems(n).SubItems(1).Text.Trim(), "'", "''") & "'"
                End If
                n += 1
            Next
            strWhere = strWhere + ")"
            strWhere2 = strWhere2 + ")"
            sqlstr = "delete from tblocation where ID in " & strWhere
            ' A failed tbLocation delete is only reported; the Room delete still runs.
            If Not ExecQuery(sqlstr, strErr) Then
                DisplayMessage("tblocation Delete function : " & strErr, "")
            End If
            sqlstr = "delete from room where " & strWhere2
            ' Only a failed Room delete stops the method before the fields are cleared and the
            ' lists reloaded.
            If Not ExecQuery(sqlstr, strErr) Then
                DisplayMessage("Datasbase location Deleted  : " & strErr, "")
                Exit Sub
            End If
            DisplayMessage("Datasbase location Deleted " & sqlstr, "")

            txtID.Text = ""
            txtFloor.Text = ""
            txtLocation.Text = ""
            ReloadLocation("")
            ReloadRoom("")
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the focused setting row. Column 1, the setting ID, goes to lblSettingID, which
    ''' Button16 uses as its key; the name and value are trimmed.
    ''' </summary>
    Private Sub lstSetting_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSetting.SelectedIndexChanged
        Try
            Dim i As Integer
            If lstSetting.FocusedItem Is Nothing Then Exit Sub
            i = lstSetting.FocusedItem.Index
            lstSetting.Items(i).Focused = True
            lblSettingID.Text = lstSetting.Items(i).SubItems(1).Text
            cboSettingName.Text = lstSetting.Items(i).SubItems(2).Text.Trim
            txtValue.Text = lstSetting.Items(i).SubItems(3).Text.Trim
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Same header-marker toggle as lstDept, sharing the same m_SortingColumn field.
    ''' </summary>
    Private Sub lstSetting_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstSetting.ColumnClick
        Try
            ' Get the new sorting column.
            Dim new_sorting_column As ColumnHeader = lstSetting.Columns(e.Column)

            ' Figure out the new sorting order.
            Dim sort_order As SortOrder

            If m_SortingColumn Is Nothing Then
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            Else
                ' See if this is the same column.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    ' Same column. Switch the sort order.
                    If (m_SortingColumn.Text.StartsWith("> ")) Then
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
            m_SortingColumn = new_sorting_column
            If sort_order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create a comparer.
            lstSetting.ListViewItemSorter =
                New ListViewComparer(e.Column, sort_order)

            ' Sort.
            lstSetting.Sort()
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a setting after checking that its name is not already in tbCCSsetting.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click ' Add Setting
        Try


            Dim rs As New ADODB.Recordset
            Dim sqlstr As String
            Dim strWhere As String = ""
            If RecExist("setting_name", "tbCCSsetting", "setting_name='" & Replace(cboSettingName.Text, "'", "''") & "'") Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            sqlstr = "Insert into tbCCSsetting (setting_name,setting_value) VALUES ('"
            sqlstr = sqlstr & Replace(cboSettingName.Text, "'", "''") & "','" & Replace(txtValue.Text, "'", "''") & "')"
            ' Unlike the other add handlers, the fields are cleared only when the insert succeeds,
            ' so a failed entry stays for another try.
            If Not ExecQuery(sqlstr, strWhere) Then
                DisplayMessage(Me.Name & " Add : " & sqlstr, "Err")
            Else
                cboSettingName.Text = ""
                txtValue.Text = ""
            End If
            DisplayMessage("Database Setting added:" & cboSettingName.Text & "," & txtValue.Text, "")
            ' The list is reloaded whether or not the insert succeeded.
            ReloadSetting("")
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Updates both the name and the value of the setting whose ID was loaded into lblSettingID, so
    ''' a setting can be renamed.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click ' Update Setting
        Try

            Dim rs As New ADODB.Recordset
            Dim sqlstr As String
            Dim strWhere As String = ""
            ' The key is written as a quoted literal like the other keys. No duplicate-name check
            ' is made here, unlike the add.
            sqlstr = "Update tbCCSsetting Set setting_name = '" & Replace(cboSettingName.Text, "'", "''") & "',setting_value='" & Replace(txtValue.Text, "'", "''") & "' Where setting_id = '" & Replace(lblSettingID.Text, "'", "''") & "'"
            ' As with the add, the fields are cleared only on success, and the list is reloaded
            ' either way.
            If Not ExecQuery(sqlstr, strWhere) Then
                DisplayMessage(Me.Name & " Update : " & sqlstr, "Err")
            Else
                cboSettingName.Text = ""
                txtValue.Text = ""
            End If
            DisplayMessage("Database Setting updated:" & cboSettingName.Text & "," & txtValue.Text, "")
            ReloadSetting("")
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub


End Class
