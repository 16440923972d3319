' Handles the main form's menu actions: choosing the display language, logging out, showing the
' menu items the user's group may use, removing a scheduled job, saving the list filter options,
' purging old error log rows, and opening secondary windows. The language handlers store the
' choice through ProfileSaveItem, tick only the chosen item and then apply that language's texts.
' Logout sends an XML message through frmLogin, saves the filter options to tbSecurityUser and
' exits. Removing a schedule writes a log row first and deletes only after that succeeds, then
' reloads the job list. Most window handlers close an open instance before showing it again.
Option Strict Off
Option Explicit On

Imports System.Net.Sockets
Imports MySql.Data.MySqlClient
Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The Finally block makes the base class dispose run even when disposing the designer
    ''' components throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
#End Region

#Region "Language Menu"
    ''' <summary>
    ''' Each language handler saves iLanguage under section "Advance", key "Language" before
    ''' touching the menu. It then sets the three Checked flags by hand so exactly one item is
    ''' ticked, like a radio group.
    ''' </summary>
    Private Sub EnglishToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.Click
        iLanguage = language.English
        Call ProfileSaveItem("Advance", "Language", iLanguage, "")
        EnglishToolStripMenuItem.Checked = True
        ChineseSimplifiedToolStripMenuItem.Checked = False
        ChineseTraditionalToolStripMenuItem.Checked = False

        ' The texts are applied last, after the choice is stored and the menu reflects it.
        ApplyLanguageEnglish()
    End Sub

    Private Sub ChineseSimplifiedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChineseSimplifiedToolStripMenuItem.Click
        iLanguage = language.Chinese
        Call ProfileSaveItem("Advance", "Language", iLanguage, "")
        EnglishToolStripMenuItem.Checked = False
        ChineseSimplifiedToolStripMenuItem.Checked = True
        ChineseTraditionalToolStripMenuItem.Checked = False

        ApplyLanguageChinese()
    End Sub

    Private Sub ChineseTraditionalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChineseTraditionalToolStripMenuItem.Click
        iLanguage = language.ChineseTraditional
        Call ProfileSaveItem("Advance", "Language", iLanguage, "")
        EnglishToolStripMenuItem.Checked = False
        ChineseSimplifiedToolStripMenuItem.Checked = False
        ChineseTraditionalToolStripMenuItem.Checked = True

        ApplyLanguageChineseTrad()
    End Sub
#End Region

    Private Sub SplitContainer1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Paint

    End Sub

    ''' <summary>
    ''' Logs the user out and closes the program. Any exception is reported through DisplayMessage,
    ''' prefixed with this class and method name, and the program then stays open.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Dim mylist As New List(Of String)
        Dim sSendData As String = ""
        Try
            'Logout the user

            mylist.Add(g_UserID)
            mylist.Add(sMyIPAddress)
            ' The logout message carries the user ID first and the IP address second, wrapped by
            ' GenerateXml under "Logout".
            sSendData = GenerateXml(mylist, "Logout")
            frmLogin.send(sSendData)


            ' The filter options are saved before Application.Exit. End then ends the process at
            ' once, so no later code in this handler runs.
            SaveOptions()
            Application.Exit()
            End
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the menu and toolbar items granted to the current user's group. It joins the
    ''' group-function table to the user table on UserGroupId and keeps only rows for g_UserID.
    ''' Single quotes are doubled so the ID stays one SQL literal.
    ''' </summary>
    Private Sub ApplyLoginMenu()
        Dim sSQL As String

        Dim rs As New ADODB.Recordset
        Dim cmd As New ADODB.Command

        Try
            sSQL = "Select FunctionID From tbSecurityUserGroupFunction, tbSecurityUser Where tbSecurityUserGroupFunction.UserGroupId = tbSecurityUser.UserGroupId"
            sSQL = sSQL & " And sUserId = '" & Replace(g_UserID, "'", "''") & "'"

            If ExecRS(sSQL, rs) = True Then
                DisplayMessage("login - " & g_UserID & "," & g_UserDept, "")

                ' Each FunctionID row unhides its matching items, and IDs with no Case are
                ' ignored. Visible is only ever set to True here, so this loop never hides an
                ' item. For example, a group holding IDs 4 and 21 shows Print Report with
                ' ToolStripButton4, and Adhoc Messaging with ToolStripButton7.
                Do While Not rs.EOF
                    Select Case rs.Fields("FunctionID").Value
                        Case 4 'View Print Report
                            PrintReportToolStripMenuItem.Visible = True
                            'button
                            ToolStripButton4.Visible = True

                        Case 9 'View Supervisor Escalation
                            EscalationToolStripMenuItem.Visible = True

                        Case 10 'View New Job
                            NewJobToolStripMenuItem.Visible = True
                            'button
                            ToolStripButton1.Visible = True

                        Case 14
                            JobInputToolStripMenuItem.Visible = True

                        Case 15
                            DivertToolStripMenuItem.Visible = True

                        Case 16
                            MobileToolStripMenuItem.Visible = True

                        Case 17
                            AssignRoomToolStripMenuItem.Visible = True

                        Case 18
                            AdhocSpeedDialToolStripMenuItem.Visible = True

                        Case 19
                            PmsOptionToolStripMenuItem.Visible = True

                        Case 20
                            UserLoginToolStripMenuItem.Visible = True

                        Case 21
                            AdhocMessagingToolStripMenuItem.Visible = True
                            ToolStripButton7.Visible = True

                        Case 22
                            ScheduleJobToolStripMenuItem1.Visible = True

                        Case 23
                            DMLogToolStripMenuItem.Visible = True

                    End Select

                    rs.MoveNext()
                Loop

                rs.Close()
                rs = Nothing

                ' Change Password is enabled only when the query ran, even if it returned no rows.
                ChangePasswordToolStripMenuItem.Enabled = True
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Closing an open default instance disposes it. The following Show then gets a new default
    ''' instance, so the window reopens with fresh state instead of only coming to the front.
    ''' </summary>
    Private Sub ChangePasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangePasswordToolStripMenuItem.Click
        Dim formExists As Boolean = Application.OpenForms.OfType(Of frmChangePassword).Any
        If formExists Then
            frmChangePassword.Close()
        End If
        frmChangePassword.Show()
    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    ''' <summary>
    ''' Removes the focused scheduled job after logging it. Errors are caught and reported by the
    ''' Catch below, including a non-numeric lblJobID.Text (converted implicitly to Long) and no
    ''' focused list item.
    ''' </summary>
    Private Sub DeleteScheduleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteScheduleToolStripMenuItem.Click
        Try

            Dim nJobID As Long
            Dim sSQL As String
            Dim sErrDesc As String = ""


            nJobID = lblJobID.Text
            Dim iIndex As Integer = ListView1.FocusedItem.Index

            ' Only rows whose status column (sub-item 2) reads "scheduled" in any letter case may
            ' be removed.
            If ListView1.Items(iIndex).SubItems(2).Text.ToUpper <> "SCHEDULED" Then
                MessageBox.Show("Only Scheduled Job is allowed for this operation!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The log row is written before the delete with nAction 1. If the insert fails the
            ' method returns, so no schedule row is removed without a log entry.
            sSQL = "insert into tbJobMasterScheduleLog (nJobID,dtAddedDate,sAddedBy,sRoomNo,sGuestName,"
            sSQL = sSQL & "sAssignToUser, sRemarks,dtCreated,nAction) values ("
            ' Column 7 holds the date as the list wrote it, in the current culture, so it is read
            ' back in that culture; a time of 2:07:09 PM is stored as 14:07:09.000.
            sSQL = sSQL & nJobID & ",'" & Date.Parse(ListView1.Items(iIndex).SubItems(7).Text).ToString("yyyy-MM-dd HH:mm:ss.000") & "','" & Replace(g_UserID, "'", "''") & "','"
            ' Sub-item 4 holds "room - guest". The text before the dash becomes sRoomNo and the
            ' text after it becomes sGuestName, both trimmed. For example, "1203 - Guest A" gives
            ' "1203" and "Guest A".
            sSQL = sSQL & Replace(Trim(Before(ListView1.Items(iIndex).SubItems(4).Text, "-")), "'", "''") & "','"
            sSQL = sSQL & Replace(Trim(After(ListView1.Items(iIndex).SubItems(4).Text, "-")), "'", "''") & "','"
            ' Sub-item 5 is the assigned user and sub-item 6 the remarks. The remarks get the N
            ' prefix so they are sent as a Unicode literal.
            sSQL = sSQL & Replace(ListView1.Items(iIndex).SubItems(5).Text, "'", "''") & "',N'" & Replace(ListView1.Items(iIndex).SubItems(6).Text, "'", "''") & "','"
            ' dtCreated is the moment of removal in the same text format as the added date.
            sSQL = sSQL & Format(Now, "yyyy-MM-dd HH:mm:ss.000") & "',1)"
            If ExecQuery(sSQL, sErrDesc) = False Then
                DisplayMessage("Insert tbJobMasterScheduleLog", "Err")
                Exit Sub
            End If

            ' Rows are matched by job ID only, so every schedule row for that job is removed.
            sSQL = "Delete from tbJobMasterSchedule where nJobID=" & nJobID
            If ExecQuery(sSQL, sErrDesc) = False Then
                DisplayMessage("Delete tbJobMasterScheduleLog", "Err")
            End If

            ' The list is reloaded even if the delete failed, so it shows what the database now
            ' holds.
            ReloadJob()

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Writes the current list filters to the user's tbSecurityUser row.
    ''' </summary>
    Private Sub SaveOptions()
        Try
            Dim sSQL As String = ""
            Dim value As String = ""
            Dim sErrDesc As String = ""

            ' Room only gives "1", common area only gives "2", and both or neither gives "3".
            If chkRoom.Checked = True And chkCommonArea.Checked = False Then
                value = "1"
            ElseIf chkRoom.Checked = False And chkCommonArea.Checked = True Then
                value = "2"
            Else
                value = "3"
            End If

            sSQL = "Update [dbo].[tbSecurityUser] "
            sSQL = sSQL & "SET sShowByType='" & value

            ' CInt of CheckState stores 0 for unchecked, 1 for checked and 2 for indeterminate.
            sSQL = sSQL & "',nStatus0=" & CInt(chkStatus0.CheckState)
            sSQL = sSQL & ",nStatus1=" & CInt(chkStatus1.CheckState)
            sSQL = sSQL & ",nStatus2=" & CInt(chkStatus2.CheckState)
            sSQL = sSQL & ",nStatus3=" & CInt(chkStatus3.CheckState)
            sSQL = sSQL & ",nStatus4=" & CInt(chkStatus4.CheckState)
            sSQL = sSQL & ",nStatus5=" & CInt(chkStatus5.CheckState)
            sSQL = sSQL & " WHERE sUserId='" & Replace(g_UserID, "'", "''") & "'"

            ExecQuery(sSQL, sErrDesc)

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Deletes "Err" log rows older than one month from now. DateAdd with "m" keeps the day where
    ''' it can and clamps it otherwise: on March 31 the cut-off becomes the last day of February at
    ''' the same time. Rows of any other sType are kept.
    ''' </summary>
    Private Sub DeleteLog()
        Dim sSQL As String = ""
        Dim sErrDesc As String = ""
        Try
            ' The literal ".000" is appended because the format string stops at whole seconds.
            sSQL = "delete from Log where sType='Err' and dtDateTime <'" & DateAdd("m", -1, Now).ToString("yyyy-MM-dd HH:mm:ss") & ".000'"
            If ExecQuery(sSQL, sErrDesc) = False Then
                DisplayMessage("DeleteLog : " & sErrDesc, "")
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub LogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogToolStripMenuItem.Click
        Dim formExists As Boolean = Application.OpenForms.OfType(Of frmLog).Any
        If formExists Then
            frmLog.Close()
        End If
        frmLog.Show()
    End Sub
    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click
        ReloadJob()
    End Sub

    ''' <summary>
    ''' The wait cursor covers only the Show call, during which the report form builds itself.
    ''' </summary>
    Private Sub ScheduleReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScheduleReportToolStripMenuItem.Click
        Dim formExists As Boolean = Application.OpenForms.OfType(Of frmScheduleReport).Any
        If formExists Then
            frmScheduleReport.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmScheduleReport.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Try
            ' Opens the address made from sServerUrl plus "/appadmin" with the system's default
            ' handler. A failure to launch it is reported instead of thrown.
            System.Diagnostics.Process.Start(sServerUrl & "/appadmin")
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Same close-and-reopen pattern as the other windows, with a wait cursor while the concierge
    ''' form loads.
    ''' </summary>
    Private Sub ConciergeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConciergeToolStripMenuItem.Click
        Dim formExists As Boolean = Application.OpenForms.OfType(Of frmConcierge).Any
        If formExists Then
            frmConcierge.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmConcierge.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same close-and-reopen pattern for the concierge stock window.
    ''' </summary>
    Private Sub InventoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InventoryToolStripMenuItem.Click
        Dim formExists As Boolean = Application.OpenForms.OfType(Of frmConciergeStock).Any
        If formExists Then
            frmConciergeStock.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmConciergeStock.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub StatusStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles StatusStrip1.ItemClicked

    End Sub

    Private Sub ContentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentToolStripMenuItem.Click

    End Sub

    Private Sub UpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatesToolStripMenuItem.Click

    End Sub
End Class
