' Manages the mappings from job codes, rooms, floors, sites and PMS notification types to pager
' call paths, with each kind of mapping kept in its own database table. Each list view's selection
' handler copies the chosen row into the edit controls and into a hidden ID label. The add, update
' and delete buttons then build SQL from those controls, run it through ExecQuery and reload the
' matching list. Text values pass through SqlText before they go into quoted SQL literals, and
' inserts first ask RecExist whether a row with the same key columns exists. Three list views
' share one m_SortingColumn field for their sort arrows, and other buttons open report or batch
' windows after closing any copy already open.
Imports ADODB

Partial Public Class frmJobAssignment
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each backslash and each single quote so the text can sit inside a '...' SQL literal.
    ''' For example, ab'c\d becomes ab''c\\d.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    Private Sub lstByCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstByCode.SelectedIndexChanged
        Try
            ' FocusedItem is Nothing when no row has focus, and then nothing is shown.
            If lstByCode.FocusedItem Is Nothing Then Exit Sub
            ' The focused row, not the first selected row, supplies the values.
            Dim iSelectedRw As Integer = lstByCode.FocusedItem.Index
            lstByCode.Items(iSelectedRw).Focused = True

            ' With several rows selected the edit fields keep their old values. Sub-item 1 is the
            ' row ID, which is kept in lblIDCodeOnly for Button15's update and duplicate check.
            ' Sub-items 2 to 4 are job code, pager path and site.
            If lstByCode.SelectedItems.Count = 1 Then
                lblIDCodeOnly.Text = lstByCode.Items(iSelectedRw).SubItems(1).Text
                cboJobCodeByCode3.Text = lstByCode.Items(iSelectedRw).SubItems(2).Text
                cboPagerByCode3.Text = lstByCode.Items(iSelectedRw).SubItems(3).Text
                cboProperty.Text = lstByCode.Items(iSelectedRw).SubItems(4).Text
                ' Refreshes the call-path detail for the pager path just copied in. The same
                ' reload also runs from cboPagerByCode3_SelectedIndexChanged.
                ReloadCallPath(lstCallPathDetail3, cboPagerByCode3.Text)
            End If

        Catch ex As Exception
            ' Errors are reported through DisplayMessage with the "Err" category, prefixed by
            ' class and method name.
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub lstByCode_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstByCode.ColumnClick
        Try
            ' Each click builds a fresh direction from the header's arrow prefix: "> " marks
            ' ascending and "< " marks descending.
            Dim new_sorting_column As ColumnHeader = lstByCode.Columns(e.Column)
            Dim sort_order As System.Windows.Forms.SortOrder

            ' m_SortingColumn is shared by lstByCode, lstByLocation and lstPmsi, so it may point
            ' at a header in another list. That header still loses its arrow below.
            If m_SortingColumn Is Nothing Then
                sort_order = SortOrder.Ascending
            Else
                ' Clicking the same column again flips the direction, and any other column starts
                ' ascending. Example: the first click on a header shows "> Job Code", the next
                ' shows "< Job Code", and the third shows "> Job Code" again.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    sort_order = SortOrder.Ascending
                End If

                ' Strips the two-character arrow from the previous header. This relies on every
                ' stored header having been given "> " or "< " below.
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If

            m_SortingColumn = new_sorting_column

            If sort_order = System.Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' A new comparer is built for the clicked column index and direction, and Sort applies
            ' it at once.
            lstByCode.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            lstByCode.Sort()

        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub lstByLocation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstByLocation.SelectedIndexChanged
        Try
            ' Same flow as lstByCode: the focused row fills the location edit fields only when
            ' exactly one row is selected.
            If lstByLocation.FocusedItem Is Nothing Then Exit Sub
            Dim iSelectedRw As Integer = lstByLocation.FocusedItem.Index
            lstByLocation.Items(iSelectedRw).Focused = True

            If lstByLocation.SelectedItems.Count = 1 Then
                ' Sub-item 1 is the row ID used by Button19. Sub-items 2 to 4 are floor, job code
                ' and pager path.
                lblIDByLocation.Text = lstByLocation.Items(iSelectedRw).SubItems(1).Text
                cboFloor.Text = lstByLocation.Items(iSelectedRw).SubItems(2).Text
                cboJobCodeByCode2.Text = lstByLocation.Items(iSelectedRw).SubItems(3).Text
                cboPagerByCode2.Text = lstByLocation.Items(iSelectedRw).SubItems(4).Text
                ReloadCallPath(lstCallPathDetail4, cboPagerByCode2.Text)
            End If

        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub lstByLocation_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstByLocation.ColumnClick
        Try
            ' Same direction toggle as lstByCode_ColumnClick, sharing m_SortingColumn with it.
            Dim new_sorting_column As ColumnHeader = lstByLocation.Columns(e.Column)
            Dim sort_order As System.Windows.Forms.SortOrder

            If m_SortingColumn Is Nothing Then
                sort_order = SortOrder.Ascending
            Else
                If new_sorting_column.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    sort_order = SortOrder.Ascending
                End If

                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If

            m_SortingColumn = new_sorting_column

            If sort_order = System.Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            lstByLocation.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            lstByLocation.Sort()

        Catch ex As Exception
            ' Unlike the other handlers, this message prefix uses the form's Name rather than the
            ' declaring type name.
            DisplayMessage(Me.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Each pager combo box refreshes its own detail list: cboPager fills lstCallPathDetail,
    ''' cboPagerByCode fills lstCallPathDetail2, cboPagerByCode3 fills lstCallPathDetail3, and
    ''' cboPagerByCode2 fills lstCallPathDetail4.
    ''' </summary>
    Private Sub cboPager_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPager.SelectedIndexChanged
        ReloadCallPath(lstCallPathDetail, cboPager.Text)
    End Sub

    Private Sub cboPagerByCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPagerByCode.SelectedIndexChanged
        ReloadCallPath(lstCallPathDetail2, cboPagerByCode.Text)
    End Sub

    Private Sub cboPagerByCode3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPagerByCode3.SelectedIndexChanged
        ReloadCallPath(lstCallPathDetail3, cboPagerByCode3.Text)
    End Sub

    Private Sub cboPagerByCode2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPagerByCode2.SelectedIndexChanged
        ReloadCallPath(lstCallPathDetail4, cboPagerByCode2.Text)
    End Sub


    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Try

            Me.Cursor = Cursors.WaitCursor
            ' sReportName and GetParameters are class-level values. They are filled with this
            ' report's name and a single empty parameter before the new frmReport is created and
            ' shown.
            sReportName = "PageByJob.rpt"

            GetParameters = New List(Of String)

            GetParameters.Add("")

            ' Only the first open frmReport found is closed, then a new instance is shown.
            Dim frm1 As frmReport = Application.OpenForms.OfType(Of frmReport)().FirstOrDefault
            If frm1 IsNot Nothing Then
                frm1.Close()
            End If
            Dim frmReport As New frmReport
            frmReport.Show()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset in the catch as well, so a failure does not leave the wait
            ' cursor showing.
            Me.Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as Button11_Click, for PageByJobCode.rpt.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Try

            Me.Cursor = Cursors.WaitCursor
            sReportName = "PageByJobCode.rpt"

            GetParameters = New List(Of String)

            GetParameters.Add("")

            Dim frm1 As frmReport = Application.OpenForms.OfType(Of frmReport)().FirstOrDefault
            If frm1 IsNot Nothing Then
                frm1.Close()
            End If
            Dim frmReport As New frmReport
            frmReport.Show()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as Button11_Click, for PageByLocation.rpt.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Try

            Me.Cursor = Cursors.WaitCursor
            sReportName = "PageByLocation.rpt"

            GetParameters = New List(Of String)

            GetParameters.Add("")

            Dim frm1 As frmReport = Application.OpenForms.OfType(Of frmReport)().FirstOrDefault
            If frm1 IsNot Nothing Then
                frm1.Close()
            End If
            Dim frmReport As New frmReport
            frmReport.Show()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds a room-plus-job-code to pager path row to tbRoomEscalationDetailByJob.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Try
            Dim rsData As New Recordset
            Dim sSQL As String
            Dim sError As String

            sError = ""

            ' The duplicate key is sJobCode plus sRoom. The pager path is not part of it, so the
            ' same pair with a different path is still rejected.
            If RecExist("sJobCode", "tbRoomEscalationDetailByJob", "sJobCode='" & SqlText(cboJobCodeByCode.Text) & "' AND sRoom='" & SqlText(cboRoomByCode.Text) & "'") = True Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            sSQL = "Insert into tbRoomEscalationDetailByJob (sRoom,sJobCode,sPath) VALUES ('"
            sSQL = sSQL & SqlText(cboRoomByCode.Text) & "','" & SqlText(cboJobCodeByCode.Text) & "','" & SqlText(cboPagerByCode.Text) & "')"

            ' On failure the SQL text, not sError, is logged with the "Err" category, and the list
            ' is not reloaded.
            If Not ExecQuery(sSQL, sError) Then
                DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                Exit Sub
            End If

            DisplayMessage("JobAssign Jobcode+Room added:" & cboRoomByCode.Text & "," & cboJobCodeByCode.Text & "," & cboPagerByCode.Text, "")

            ' Reloads the list so the new row appears.
            ReloadExtensionByJob("")

        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Changes only the pager path of the row whose ID is in lblIDExtByCode; room and job code stay
    ''' as stored.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Try
            Dim rsData As New Recordset
            Dim sSQL As String
            Dim sError As String

            sError = ""

            ' The ID is placed in the SQL unquoted, so lblIDExtByCode must already hold a numeric
            ' row ID.
            sSQL = "Update tbRoomEscalationDetailByJob Set sPath = '" & SqlText(Trim(cboPagerByCode.Text)) & "' Where ID = " & lblIDExtByCode.Text
            If Not ExecQuery(sSQL, sError) Then
                DisplayMessage(Me.Name & " Update : " & sSQL, "Err")
                Exit Sub
            End If

            DisplayMessage("JobAssign Jobcode+Room updated:" & cboPagerByCode.Text, "")

            ReloadExtensionByJob("")

        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every selected row of lstExtByJob in one statement, using sub-item 1 of each row as
    ''' its ID.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim sSQL As String = ""
        Dim chklist As String = ""
        Dim sError As String = ""
        Dim iCnt As Int16
        Dim item As ListViewItem

        Try
            iCnt = 0

            ' Builds a parenthesised ID list. For selected IDs 12, 15 and 20 the result is
            ' (12,15,20).
            For Each item In lstExtByJob.SelectedItems
                If iCnt = 0 Then
                    chklist = "(" & lstExtByJob.SelectedItems(iCnt).SubItems(1).Text
                Else
                    chklist = chklist & "," & lstExtByJob.SelectedItems(iCnt).SubItems(1).Text
                End If
                iCnt = iCnt + 1
            Next
            chklist = chklist & ")"
            ' With nothing selected, chklist is just ")" and the handler stops before any SQL is
            ' sent.
            If iCnt = 0 Then Exit Sub

            sSQL = "delete from tbRoomEscalationDetailByJob where ID in " & chklist
            ' A failed delete is logged with sError, but the log line and reload below still run.
            If Not ExecQuery(sSQL, sError) Then DisplayMessage("tbRoomEscalationDetailByJob Delete function : " & sError, "")

            DisplayMessage("JobAssign Jobcode+Room Delete " & sSQL, "")

            ReloadExtensionByJob("")

        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Adds a job code to pager path row for one site to tbEscalationByJobcode. The same job code
    ''' at the same site counts as a duplicate.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Try
            Dim rsData As New Recordset
            Dim sSQL As String
            Dim sError As String

            sError = ""

            If RecExist("sJobCode", "tbEscalationByJobcode", "sJobCode='" & SqlText(cboJobCodeByCode3.Text) & "' AND sSite='" & SqlText(cboProperty.Text) & "'") = True Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            sSQL = "Insert into tbEscalationByJobcode (sJobCode,sPath,sSite) VALUES ('"
            sSQL = sSQL & SqlText(cboJobCodeByCode3.Text) & "','" & SqlText(cboPagerByCode3.Text) & "','" & SqlText(cboProperty.Text) & "')"

            If Not ExecQuery(sSQL, sError) Then
                DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                Exit Sub
            End If

            DisplayMessage("JobAssign ByJobCode only added:" & cboJobCodeByCode3.Text & "," & cboPagerByCode3.Text & "," & cboProperty.Text, "")

            ' Reloads lstByCode so the new row shows up there.
            ReloadByJob("")

        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Updates pager path and site of the row whose ID lstByCode_SelectedIndexChanged put in
    ''' lblIDCodeOnly.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Try
            Dim rsData As New Recordset
            Dim sSQL As String
            Dim sError As String

            sError = ""

            ' The check skips the row's own ID, so saving a row with an unchanged key is not
            ' reported as a duplicate. It still blocks the change when another row already has
            ' this job code and site.
            If RecExist("sJobCode", "tbEscalationByJobcode", "sJobCode='" & SqlText(cboJobCodeByCode3.Text) & "' AND sSite='" & SqlText(cboProperty.Text.Trim) & "' AND ID <> " & lblIDCodeOnly.Text) = True Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' Site is trimmed both here and in the check above, so the stored value is the one
            ' that was checked.
            sSQL = "Update tbEscalationByJobcode Set sPath = '" & SqlText(Trim(cboPagerByCode3.Text)) & "',sSite='" & SqlText(cboProperty.Text.Trim) & "' Where ID = " & lblIDCodeOnly.Text
            If Not ExecQuery(sSQL, sError) Then
                DisplayMessage(Me.Name & " Update : " & sSQL, "Err")
                Exit Sub
            End If

            DisplayMessage("JobAssign ByJobCode only updated:" & cboPagerByCode3.Text & "," & cboProperty.Text, "")

            ReloadByJob("")

        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Deletes all selected lstByCode rows by ID in one IN (...) statement, built the same way as
    ''' in Button8_Click.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Dim sSQL As String = ""
        Dim chklist As String = ""
        Dim sError As String = ""
        Dim iCnt As Int16
        Dim item As ListViewItem

        Try
            iCnt = 0

            For Each item In lstByCode.SelectedItems
                If iCnt = 0 Then
                    chklist = "(" & lstByCode.SelectedItems(iCnt).SubItems(1).Text
                Else
                    chklist = chklist & "," & lstByCode.SelectedItems(iCnt).SubItems(1).Text
                End If
                iCnt = iCnt + 1
            Next
            chklist = chklist & ")"

            sSQL = "delete from tbEscalationByJobcode where ID in " & chklist
            ' A failed delete is logged with sError, while the log line and reload below still
            ' run.
            If Not ExecQuery(sSQL, sError) Then DisplayMessage("tbEscalationByJobcode Delete function : " & sError, "")

            DisplayMessage("tbEscalationByJobcode Deleted " & sSQL, "")

            ReloadByJob("")

        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Adds a floor-plus-job-code to pager path row to tbJobExpireLocationByRoom. The same job code
    ''' on the same floor counts as a duplicate.
    ''' </summary>
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        Try
            Dim rsData As New Recordset
            Dim sSQL As String
            Dim sError As String

            sError = ""

            If RecExist("sJobCode", "tbJobExpireLocationByRoom", "sJobCode='" & SqlText(cboJobCodeByCode2.Text) & "' AND sFloor='" & SqlText(cboFloor.Text) & "'") = True Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If


            sSQL = "Insert into tbJobExpireLocationByRoom (sFloor,sJobCode,sPath) VALUES ('"
            sSQL = sSQL & SqlText(cboFloor.Text) & "','" & SqlText(cboJobCodeByCode2.Text) & "','" & SqlText(cboPagerByCode2.Text) & "')"

            If Not ExecQuery(sSQL, sError) Then
                DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                Exit Sub
            End If

            DisplayMessage("JobAssign ByLocation added:" & cboFloor.Text & "," & cboJobCodeByCode2.Text & "," & cboPagerByCode2.Text, "")

            ReloadExtensionByLocation("")

        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Changes only sPath of the row whose ID lstByLocation_SelectedIndexChanged copied into
    ''' lblIDByLocation. That ID goes into the SQL unquoted.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        Try
            Dim rsData As New Recordset
            Dim sSQL As String
            Dim sError As String

            sError = ""

            sSQL = "Update tbJobExpireLocationByRoom Set sPath = '" & SqlText(Trim(cboPagerByCode2.Text)) & "' Where ID = " & lblIDByLocation.Text
            If Not ExecQuery(sSQL, sError) Then
                DisplayMessage(Me.Name & " Update : " & sSQL, "Err")
                Exit Sub
            End If

            DisplayMessage("JobAssign ByLocation updated:" & cboPagerByCode2.Text, "")

            ReloadExtensionByLocation("")

        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Deletes all selected lstByLocation rows in one statement, with IDs taken from sub-item 1 as
    ''' in Button8_Click.
    ''' </summary>
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        Dim sSQL As String = ""
        Dim chklist As String = ""
        Dim sError As String = ""
        Dim iCnt As Int16
        Dim item As ListViewItem

        Try
            iCnt = 0

            For Each item In lstByLocation.SelectedItems
                If iCnt = 0 Then
                    chklist = "(" & lstByLocation.SelectedItems(iCnt).SubItems(1).Text
                Else
                    chklist = chklist & "," & lstByLocation.SelectedItems(iCnt).SubItems(1).Text
                End If
                iCnt = iCnt + 1
            Next
            chklist = chklist & ")"

            sSQL = "delete from tbJobExpireLocationByRoom where ID in " & chklist
            If Not ExecQuery(sSQL, sError) Then DisplayMessage("tbJobExpireLocationByRoom Delete function : " & sError, "")

            DisplayMessage("tbJobExpireLocationByRoom Delete " & sSQL, "")

            ReloadExtensionByLocation("")

        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Closing the default instance first means the next My.Forms access yields a new form, so the
    ''' batch window opens fresh.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click

        If Application.OpenForms().OfType(Of frmBatchByJobCode).Any Then My.Forms.frmBatchByJobCode.Close()
        My.Forms.frmBatchByJobCode.Show()

    End Sub

    ''' <summary>
    ''' Same close-then-show pattern, for the job-type batch form.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        If Application.OpenForms().OfType(Of FrmBatchByJobType).Any Then My.Forms.FrmBatchByJobType.Close()
        My.Forms.FrmBatchByJobType.Show()

    End Sub

    ''' <summary>
    ''' Adds a PMS notification rule to tbPmsiNotify that maps room, PMS type and VIP value to a
    ''' call path.
    ''' </summary>
    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        Try
            Dim rsData As New Recordset
            Dim sSQL As String
            Dim sError As String

            sError = ""

            ' A rule is a duplicate when room, type and trimmed VIP all match; the call path is
            ' not compared.
            If RecExist("sRoom", "tbPmsiNotify", "sRoom='" & SqlText(cboRoomPmsi.Text) & "' AND sPmsType='" & SqlText(cboPmsiType.Text) & "' and sVIP='" & SqlText(txtVIP.Text.Trim) & "'") = True Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' VIP and call path are trimmed before storing. The VIP is stored in the same trimmed
            ' form used by the check above.
            sSQL = "Insert into tbpmsiNotify (sRoom,sPmsType,sVIP,sCallPath) VALUES ('"
            sSQL = sSQL & SqlText(cboRoomPmsi.Text) & "','" & SqlText(cboPmsiType.Text) & "','" & SqlText(txtVIP.Text.Trim) & "','" & SqlText(cboPager3.Text.Trim) & "')"

            If Not ExecQuery(sSQL, sError) Then
                DisplayMessage(Me.Name & " Add : " & sSQL, "Err")
                Exit Sub
            End If

            DisplayMessage("JobAssign pmsi Notify added:" & cboRoomPmsi.Text & "," & cboPager3.Text, "")

            ReloadPmsiNotify("")

        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other two selection handlers, this one copies the focused row even when several
    ''' rows are selected.
    ''' </summary>
    Private Sub lstPmsi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstPmsi.SelectedIndexChanged
        Try
            If lstPmsi.FocusedItem Is Nothing Then Exit Sub
            Dim iSelectedRw As Integer = lstPmsi.FocusedItem.Index
            lstPmsi.Items(iSelectedRw).Focused = True

            ' Sub-item 1 is the ID used by Button22_Click. Sub-items 2 to 5 are room, PMS type,
            ' VIP and call path.
            lblIDPmsi.Text = lstPmsi.Items(iSelectedRw).SubItems(1).Text
            cboRoomPmsi.Text = lstPmsi.Items(iSelectedRw).SubItems(2).Text
            cboPmsiType.Text = lstPmsi.Items(iSelectedRw).SubItems(3).Text
            txtVIP.Text = lstPmsi.Items(iSelectedRw).SubItems(4).Text
            cboPager3.Text = lstPmsi.Items(iSelectedRw).SubItems(5).Text
        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Same toggle as lstByCode_ColumnClick, sharing m_SortingColumn with both other list views.
    ''' </summary>
    Private Sub lstPmsi_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstPmsi.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader = lstPmsi.Columns(e.Column)
            Dim sort_order As System.Windows.Forms.SortOrder

            If m_SortingColumn Is Nothing Then
                sort_order = SortOrder.Ascending
            Else
                If new_sorting_column.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    sort_order = SortOrder.Ascending
                End If

                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If

            m_SortingColumn = new_sorting_column

            If sort_order = System.Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            lstPmsi.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            lstPmsi.Sort()

        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites all four columns of the rule in lblIDPmsi. Unlike Button9 and Button19, this update
    ''' can move a rule to another room, type or VIP.
    ''' </summary>
    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        Try
            Dim rsData As New Recordset
            Dim sSQL As String
            Dim sError As String

            sError = ""

            ' Skipping the row's own ID lets a rule keep its key while its call path changes. It
            ' still blocks a change that would match another existing rule.
            If RecExist("sRoom", "tbPmsiNotify", "sRoom='" & SqlText(cboRoomPmsi.Text) & "' AND sPmsType='" & SqlText(cboPmsiType.Text) & "' and sVIP='" & SqlText(txtVIP.Text.Trim) & "' AND ID <> " & lblIDPmsi.Text) = True Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            sSQL = "Update tbPmsiNotify Set sCallPath = '" & SqlText(Trim(cboPager3.Text)) & "',sPmsType='" & SqlText(cboPmsiType.Text) & "',sRoom='" & SqlText(cboRoomPmsi.Text) & "',sVIP='" & SqlText(txtVIP.Text.Trim) & "' Where ID = " & lblIDPmsi.Text
            If Not ExecQuery(sSQL, sError) Then
                DisplayMessage(Me.Name & " Update : " & sSQL, "Err")
                Exit Sub
            End If

            DisplayMessage("JobAssign pmsi Notify updated:" & cboRoomPmsi.Text & "," & cboPager3.Text, "")

            ' Reloads lstPmsi so the edited rule shows its new values.
            ReloadPmsiNotify("")

        Catch ex As Exception
            DisplayMessage(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

End Class
