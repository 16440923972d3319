' Loads escalation, job-expiry, notification and call-path data from database tables into the
' form's list views, with one loader method per list. Each loader clears its list, builds a select
' statement and runs it through ExecRS into an ADODB recordset. A recordset with at least one row
' is passed to PortToListViewNew; an empty one leaves the list cleared. Every loader except
' ReloadExtension shows a wait cursor and resets it to the default whether the query succeeds,
' fails or throws. Exceptions are caught and reported through DisplayMessage, prefixed with the
' class and method name. ReloadCallPath alone fills a ListView chosen by the caller and can filter
' its rows by path.
Partial Class frmJobAssignment
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Fills lstExt with the room, job type, path and id columns of tbRoomEscalationDetail, sorted
    ''' by room and then job type; unlike the other loaders, it leaves the cursor unchanged.
    ''' </summary>
    Public Sub ReloadExtension(Optional ByVal key As String = "")
        Dim sSQL As String
        Dim rs As New ADODB.Recordset
        Try
            ' The list is cleared before the query runs, so if the query fails or throws, no stale
            ' rows are left on screen.
            lstExt.Items.Clear()
            If key = "" Then
                sSQL = "select sRoom, sJobType, sPath,id from tbRoomEscalationDetail order by sRoom, sJobType "
            Else

                sSQL = "select sRoom, sJobType, sPath,id from tbRoomEscalationDetail order by sRoom, sJobType "
            End If
            ' The recordset is read only when ExecRS reports success; otherwise nothing else
            ' happens, and the list stays empty.
            If ExecRS(sSQL, rs) Then
                If Not rs.EOF Then
                    ' Rows are copied only when the recordset is not at EOF; with no rows, the
                    ' list is cleared again, so an empty table gives an empty list.
                    PortToListViewNew(lstExt, rs, True, 0)
                    rs.Close()
                Else
                    lstExt.Items.Clear()
                End If
                rs = Nothing
            End If
        Catch ex As Exception
            ' The message reads like "frmJobAssignment-ReloadExtension :" followed by the
            ' exception text, and "Err" is passed as the second argument.
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Fills lstExtByJob with every column of tbRoomEscalationDetailByJob, sorted by room and then
    ''' job code.
    ''' </summary>
    Public Sub ReloadExtensionByJob(Optional ByVal key As String = "")
        Dim sSQL As String
        Dim rs As New ADODB.Recordset
        Try
            ' From here on, every exit path, including the failure branch and the Catch block,
            ' sets the cursor back to the default.
            Me.Cursor = Cursors.WaitCursor
            lstExtByJob.Items.Clear()
            If key = "" Then
                sSQL = "select * from tbRoomEscalationDetailByJob order by sRoom,sJobCode"
            Else
                sSQL = "select * from tbRoomEscalationDetailByJob order by sRoom,sJobCode"
            End If
            If ExecRS(sSQL, rs) Then
                If Not rs.EOF Then
                    PortToListViewNew(lstExtByJob, rs, True, 0)
                    rs.Close()
                Else
                    lstExtByJob.Items.Clear()
                End If
                rs = Nothing
                Me.Cursor = Cursors.Default
            Else
                ' This branch is needed because a failed ExecRS skips the success branch, and the
                ' wait cursor would otherwise stay on.
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Fills lstByCode with every column of tbEscalationByJobcode, sorted by job code.
    ''' </summary>
    Private Sub ReloadByJob(Optional ByVal key As String = "")
        Dim sSQL As String
        Dim rs As New ADODB.Recordset
        Try
            Me.Cursor = Cursors.WaitCursor
            lstByCode.Items.Clear()
            If key = "" Then
                sSQL = "select * from tbEscalationByJobcode order by sJobCode"
            Else
                sSQL = "select * from tbEscalationByJobcode order by sJobCode"
            End If
            If ExecRS(sSQL, rs) Then
                If Not rs.EOF Then
                    PortToListViewNew(lstByCode, rs, True, 0)
                    rs.Close()
                Else
                    lstByCode.Items.Clear()
                End If
                rs = Nothing
                Me.Cursor = Cursors.Default
            Else
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Fills lstByLocation with every column of tbJobExpireLocationByRoom, sorted by floor and then
    ''' job code.
    ''' </summary>
    Private Sub ReloadExtensionByLocation(Optional ByVal key As String = "")
        Dim sSQL As String
        Dim rs As New ADODB.Recordset
        Try
            Me.Cursor = Cursors.WaitCursor
            lstByLocation.Items.Clear()
            If key = "" Then
                sSQL = "select * from tbJobExpireLocationByRoom order by sFloor,sJobCode"
            Else
                sSQL = "select * from tbJobExpireLocationByRoom order by sFloor,sJobCode"
            End If
            If ExecRS(sSQL, rs) Then
                If Not rs.EOF Then
                    PortToListViewNew(lstByLocation, rs, True, 0)
                    rs.Close()
                Else
                    lstByLocation.Items.Clear()
                End If
                rs = Nothing
                Me.Cursor = Cursors.Default
            Else
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Fills lstByLocationJobType with every column of tbJobExpireLocation, sorted by floor and
    ''' then job type.
    ''' </summary>
    Private Sub ReloadLocationByJobType(Optional ByVal key As String = "")
        Dim sSQL As String
        Dim rs As New ADODB.Recordset
        Try
            Me.Cursor = Cursors.WaitCursor
            lstByLocationJobType.Items.Clear()
            If key = "" Then
                sSQL = "select * from tbJobExpireLocation order by sFloor,sJobType"
            Else
                sSQL = "select * from tbJobExpireLocation order by sFloor,sJobType"
            End If
            If ExecRS(sSQL, rs) Then
                If Not rs.EOF Then
                    PortToListViewNew(lstByLocationJobType, rs, True, 0)
                    rs.Close()
                Else
                    lstByLocationJobType.Items.Clear()
                End If
                rs = Nothing
                Me.Cursor = Cursors.Default
            Else
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Fills lstPmsi with every column of tbPmsiNotify, sorted by room.
    ''' </summary>
    Public Sub ReloadPmsiNotify(Optional ByVal key As String = "")
        Dim sSQL As String
        Dim rs As New ADODB.Recordset
        Try
            Me.Cursor = Cursors.WaitCursor
            lstPmsi.Items.Clear()
            If key = "" Then
                sSQL = "select * from tbPmsiNotify order by sRoom"
            Else
                sSQL = "select * from tbPmsiNotify order by sRoom"
            End If
            If ExecRS(sSQL, rs) Then
                If Not rs.EOF Then
                    PortToListViewNew(lstPmsi, rs, True, 0)
                    rs.Close()
                Else
                    lstPmsi.Items.Clear()
                End If
                rs = Nothing
                Me.Cursor = Cursors.Default
            Else
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the ListView passed in as table with the level, start time, end time and pager number
    ''' from tbCallPath, so one method can serve more than one list. An empty key lists every path,
    ''' and any other key lists only the rows whose sPath equals it.
    ''' </summary>
    Private Sub ReloadCallPath(ByVal table As ListView, Optional ByVal key As String = "")
        Dim sSQL As String
        Dim rs As New ADODB.Recordset
        Try
            Me.Cursor = Cursors.WaitCursor
            table.Items.Clear()
            If key = "" Then
                ' Rows are sorted by level and then start time, so the entries for each level
                ' appear together in time order.
                sSQL = "select nLevel, dtStartTime, dtEndTime, sPagerNo FROM tbCallPath order by nLevel,dtStartTime"
            Else
                ' Each single quote in the key is doubled, so a key such as A'B becomes 'A''B' and
                ' stays inside the string literal instead of ending it.
                sSQL = "select nLevel, dtStartTime, dtEndTime, sPagerNo FROM tbCallPath where sPath='" & key.Replace("'", "''") & "' order by nLevel,dtStartTime"
            End If
            If ExecRS(sSQL, rs) Then
                If Not rs.EOF Then
                    PortToListViewNew(table, rs, True, 0)
                    rs.Close()
                Else
                    table.Items.Clear()
                End If
                rs = Nothing
                Me.Cursor = Cursors.Default
            Else
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            ' The cursor is reset before the message is shown, so the wait cursor does not stay on
            ' while the error is displayed.
            Me.Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
#End Region
End Class
