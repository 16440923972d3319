' Event handlers for the database form that delete settings, open the room and location reports,
' edit the slip printer records, sort the slip printer list and save the SMTP values. Picking a
' row in the slip printer list copies its columns into the edit controls. The add, update and
' delete handlers build SQL text from those controls, pass it to ExecQuery and then reload the
' list. The report buttons set the shared sReportName and GetParameters before creating a new
' frmReport. Sort state lives in m_SortingColumn and in a two-character marker on the header text.
Option Explicit On

Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmDatabase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Joins the second subitem of every selected row into one OR clause, for example ids 4 and 9
    ''' give "(setting_id=4 OR setting_id=9)". The counter i indexes SelectedItems in step with the
    ''' loop, so the first pass opens the parenthesis and each later pass appends an OR term.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click 'Delete Setting
        Dim ssql As String = ""
        Dim whereclause As String = ""
        Dim sErrorMsg As String = ""
        Dim i As Short = 0
        Try
            For Each li As ListViewItem In lstSetting.SelectedItems
                If i = 0 Then
                    whereclause = "(setting_id=" & lstSetting.SelectedItems(i).SubItems(1).Text
                Else
                    whereclause += " OR setting_id=" & lstSetting.SelectedItems(i).SubItems(1).Text
                End If
                i += 1
            Next
            ' The closing parenthesis is added once, after all selected rows have been joined.
            whereclause += ")"
            ssql = "delete from tbCCSsetting where " & whereclause

            ' The setting inputs are cleared only when the delete succeeds; on failure the error
            ' text is shown instead.
            If Not ExecQuery(ssql, sErrorMsg) Then
                DisplayMessage("tbCCSsetting Delete function : " & sErrorMsg, "")
            Else
                cboSettingName.Text = ""
                txtValue.Text = ""
            End If
            ' This message and the reload run whether the delete succeeded or not.
            DisplayMessage("tbCCSsetting Deleted " & ssql, "")
            ReloadSetting("")

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click 'Print Room
        Try
            Cursor = Cursors.WaitCursor
            ' The report name and a single empty parameter are set before frmReport is created,
            ' because the new form is opened only after these shared values are in place.
            sReportName = "Room.rpt"
            GetParameters = New List(Of String)()
            GetParameters.Add("")

            'declaration ifnot already open
            Dim SetupForm As frmReport = Application.OpenForms.OfType(Of frmReport).FirstOrDefault()
            ' Closes the first open frmReport found, so the new instance opens in its place
            ' instead of beside it.
            If (SetupForm Is Nothing) = False Then
                SetupForm.Close()
            End If
            Dim opensetup As New frmReport
            opensetup.Show()
            Cursor = Cursors.Default
            DisplayMessage("Database Room printed", "")
        Catch ex As Exception
            Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Try
            Cursor = Cursors.WaitCursor
            ' Same sequence as the room report, using the location report file.
            sReportName = "Location.rpt"
            GetParameters = New List(Of String)()
            GetParameters.Add("")

            'declaration ifnot already open
            Dim SetupForm As frmReport = Application.OpenForms.OfType(Of frmReport).FirstOrDefault()
            If (SetupForm Is Nothing) = False Then
                SetupForm.Close()
            End If
            Dim opensetup As New frmReport
            opensetup.Show()
            Cursor = Cursors.Default
            DisplayMessage("Database Location printed", "")
        Catch ex As Exception
            Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub


    Private Sub TabPage4_Click(sender As Object, e As EventArgs) Handles TabPage4.Click

    End Sub

    ''' <summary>
    ''' Copies the focused row into the edit controls. Subitem 1 is the record id, 2 the job group,
    ''' 3 the site number, 4 the printer and 5 the header.
    ''' </summary>
    Private Sub lstSlipPrinter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSlipPrinter.SelectedIndexChanged
        Dim i As Integer

        Try
            ' A selection change can fire when no item has focus, for example while the list is
            ' being cleared, so the handler leaves early.
            If lstSlipPrinter.FocusedItem Is Nothing Then Exit Sub
            i = lstSlipPrinter.FocusedItem.Index
            lstSlipPrinter.Items(i).Focused = True
            lblSlipID.Text = lstSlipPrinter.Items(i).SubItems(1).Text
            txtJobGroup.Text = lstSlipPrinter.Items(i).SubItems(2).Text.Trim
            ' The site column holds a 1-based number, so "2" selects combo index 1. Text that is
            ' not numeric throws and is reported by the Catch.
            cboProperty2.SelectedIndex = CInt(CDbl(lstSlipPrinter.Items(i).SubItems(3).Text.Trim) - 1)
            cboPrinters.Text = lstSlipPrinter.Items(i).SubItems(4).Text.Trim
            txtHeader.Text = lstSlipPrinter.Items(i).SubItems(5).Text.Trim

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Each click on the same column toggles between ascending and descending. Clicking a different
    ''' column always starts ascending.
    ''' </summary>
    Private Sub lstSlipPrinter_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles lstSlipPrinter.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader = lstSlipPrinter.Columns(e.Column)

            Dim sort_order As System.Windows.Forms.SortOrder
            If m_SortingColumn Is Nothing Then
                sort_order = System.Windows.Forms.SortOrder.Ascending
            Else
                If new_sorting_column.Equals(m_SortingColumn) Then
                    ' A "> " prefix means the column is currently ascending, so a second click
                    ' switches it to descending.
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = System.Windows.Forms.SortOrder.Descending
                    Else
                        sort_order = System.Windows.Forms.SortOrder.Ascending
                    End If
                Else
                    sort_order = System.Windows.Forms.SortOrder.Ascending
                End If

                ' Strips the two-character marker from the previous header before another header
                ' gets one. This relies on every header stored in m_SortingColumn having been
                ' prefixed by this method.
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If

            m_SortingColumn = new_sorting_column

            If sort_order = System.Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' A new comparer is built from the clicked column index and the chosen order, and then
            ' the list is sorted.
            lstSlipPrinter.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            lstSlipPrinter.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub


    ''' <summary>
    ''' Adds a slip printer record unless one with the same job group and site already exists.
    ''' </summary>
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click 'Add PrintSlip
        Try
            Dim rstSetting As ADODB.Recordset = New ADODB.Recordset
            Dim str As String
            Dim errorMsg As String = ""

            ' The site is the first character of the property combo text. Single quotes are
            ' doubled so that they survive inside the SQL literals.
            If RecExist("sJobGroup", "tbPrintSlip", "sJobGroup='" & txtJobGroup.Text.Replace("'", "''") & "' AND sSite='" & Mid(cboProperty2.Text, 1, 1).Replace("'", "''") & "'") = True Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Exit Sub leaves before ReloadSlipPrinter, so a duplicate leaves the list as it
                ' is.
                Exit Sub
            Else
                str = "Insert into tbPrintSlip (sJobGroup,sSite,sPrintServer,sHeader) VALUES ('"
                ' The header is written as an N-prefixed literal so that Unicode text is kept. The
                ' other fields are plain literals.
                str = str & txtJobGroup.Text.Replace("'", "''") & "','" & Mid(cboProperty2.Text, 1, 1).Replace("'", "''") & "','" & cboPrinters.Text.Replace("'", "''") & "',N'" & txtHeader.Text.Replace("'", "''") & "')"
                If Not ExecQuery(str, errorMsg) Then
                    ' On failure the message shows the SQL text, while errorMsg is not displayed.
                    DisplayMessage(Me.Name & " Add : " & str, "Err")
                Else
                    DisplayMessage("PrintSlip Setting added:" & txtJobGroup.Text & "," & cboProperty2.Text, "")
                    txtJobGroup.Text = ""
                    ' After a successful insert the property combo returns to its first entry.
                    cboProperty2.SelectedIndex = 0
                End If
            End If
            ReloadSlipPrinter("")
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Updates the row whose id was put in lblSlipID by selecting it in the list. With no
    ''' selection, the handler does nothing.
    ''' </summary>
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click 'Update PrintSlip
        Try
            Dim rstSetting As ADODB.Recordset = New ADODB.Recordset
            Dim str As String
            Dim errorMsg As String = ""

            If lblSlipID.Text.Trim = "" Then Exit Sub
            str = "Update tbPrintSlip Set sJobGroup = '" & txtJobGroup.Text.Replace("'", "''") & "',sPrintServer='" & cboPrinters.Text.Replace("'", "''") & "',"
            ' The header is trimmed here before it is stored, whereas the add handler stores it
            ' untrimmed.
            str = str & "sHeader=N'" & txtHeader.Text.Trim.Replace("'", "''") & "',sSite='" & Mid(cboProperty2.Text, 1, 1).Replace("'", "''") & "' Where id = " & lblSlipID.Text
            If Not ExecQuery(str, errorMsg) Then
                DisplayMessage(Me.Name & " Update : " & str, "Err")
            Else
                DisplayMessage("SlipPrinter Setting updated:" & txtJobGroup.Text & "," & cboPrinters.Text & "," & txtHeader.Text.Trim, "")
                txtJobGroup.Text = ""
                txtHeader.Text = ""
            End If
            ReloadSlipPrinter("")
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same OR-clause pattern as the setting delete, with the id column of the slip
    ''' printer rows.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click 'Delete PrinterSlip
        Dim ssql As String = ""
        Dim whereclause As String = ""
        Dim sErrorMsg As String = ""
        Dim i As Short = 0
        Try
            For Each li As ListViewItem In lstSlipPrinter.SelectedItems
                If i = 0 Then
                    whereclause = "(id=" & lstSlipPrinter.SelectedItems(i).SubItems(1).Text
                Else
                    whereclause += " OR id=" & lstSlipPrinter.SelectedItems(i).SubItems(1).Text
                End If
                i += 1
            Next
            whereclause += ")"
            ssql = "delete from tbPrintSlip where " & whereclause

            If Not ExecQuery(ssql, sErrorMsg) Then
                DisplayMessage("tbPrintSlip Delete function : " & sErrorMsg, "")
            Else
                txtJobGroup.Text = ""
                txtHeader.Text = ""
            End If
            ' As with the setting delete, this message and the reload run regardless of the
            ' outcome.
            DisplayMessage("tbPrintSlip Deleted " & ssql, "")
            ReloadSlipPrinter("")

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    Private Sub TabPage3_Click(sender As Object, e As EventArgs) Handles TabPage3.Click

    End Sub

    Private Sub txtCredit_TextChanged(sender As Object, e As EventArgs) Handles txtCredit.TextChanged

    End Sub

    ''' <summary>
    ''' Lets only digits and Backspace reach the box. Any other typed key is marked handled, so it
    ''' is never entered.
    ''' </summary>
    Private Sub txtCredit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCredit.KeyPress
        If Not e.KeyChar = ChrW(Keys.Back) Then
            e.Handled = Not Char.IsDigit(e.KeyChar)
        End If
    End Sub

    ''' <summary>
    ''' Saves each SMTP field under its setting key. smtp_ssl stores the selected index of the
    ''' connection type combo, and the other keys store text. All the writes share one Try, so an
    ''' exception stops the remaining writes.
    ''' </summary>
    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        Try
            SettingField("smtp_ssl", cboConnectionType.SelectedIndex)
            SettingField("smtp_server", txtSMTPServer.Text)
            SettingField("smtp_port", txtSMTPPort.Text)
            SettingField("smtp_admin_name", txtAdminName.Text)
            SettingField("smtp_admin_email", txtAdminEmail.Text)
            SettingField("smtp_auth_email", txtAuthEmail.Text)
            SettingField("smtp_auth_password", txtAuthPassword.Text)
            SettingField("smtp_email_subject", txtEmailSubject.Text)
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub TabPage5_Click(sender As Object, e As EventArgs) Handles TabPage5.Click

    End Sub
End Class
