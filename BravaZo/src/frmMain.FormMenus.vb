Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Captions up to nine department check boxes from tbJobDetail rows in sJobType order, joining
    ''' the first two columns with a hyphen. Boxes beyond the number of rows keep their existing
    ''' text, and rows past the ninth are read but not shown.
    ''' </summary>
    Friend Shared Sub LabelDeptBoxes(ByVal arDept() As CheckBox)
        Try
            Dim sql As String
            Dim rs As ADODB.Recordset
            Dim iCount As Integer
            rs = New ADODB.Recordset
            sql = "select * from tbJobDetail order by sJobType"
            ' When ExecRS returns False, no box is changed.
            If ExecRS(sql, rs) Then
                If Not rs.EOF Then
                    iCount = 1
                    Do While Not rs.EOF
                        ' The ampersand is doubled because a single & in a CheckBox caption marks
                        ' the mnemonic key. For example, fields "X" and "A & B" give the text "X-A
                        ' && B", which displays as "X-A & B". The iCount <= 9 guard keeps the
                        ' index inside the nine boxes that BuildDeptFilter reads.
                        If iCount <= 9 Then arDept(iCount - 1).Text = rs.Fields(0).Value & "-" & Replace(rs.Fields(1).Value, "&", "&&")
                        iCount = iCount + 1
                        rs.MoveNext()
                    Loop
                    ' The recordset is closed only when it returned rows; an empty result goes
                    ' straight to releasing the reference.
                    rs.Close()
                End If
                rs = Nothing
            End If
        Catch ex As Exception
            ' Any error, including an array with fewer boxes than the rows read, is reported
            ' rather than thrown. The text is prefixed with the declaring type and method name, as
            ' in "frmMain-LabelDeptBoxes :" followed by the exception message.
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Try
            Dim messageviewer As New frmViewMessage
            ' The detail form gets the job ID currently held in lblJobID, not a value read from
            ' the double-clicked item.
            messageviewer.ShowMessageDetail(lblJobID.Text)
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Try
            Dim messagereplier As New frmReplyJob
            ' Passes both the job ID and the status text from the main form's labels.
            ' ToolStripButton3 below runs the same code, so the menu item and the button behave
            ' alike.
            messagereplier.ShowMessageDetail(lblJobID.Text, lblStatus.Text)
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Try
            Dim messagereplier As New frmReplyJob
            ' Same body as ToolStripMenuItem1_Click, so a change to one should be mirrored in the
            ' other.
            messagereplier.ShowMessageDetail(lblJobID.Text, lblStatus.Text)
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' Any is true when an instance of the type is open, whether it is the default instance or
        ' one created with New.
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmReportMenu) Select fr).Any
        If frmOpen = True Then
            ' Close acts on the default instance named by the type, and the report menu shown next
            ' is a separate new instance, not the default one.
            frmReportMenu.Close()
        End If
        Dim NewMDIchild1 As New frmReportMenu()
        NewMDIchild1.Show()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmJobView) Select fr).Any
        If frmOpen = True Then
            ' Closing disposes the default instance, so the next reference to frmJobView creates a
            ' fresh one. This close-then-show pattern, used by most handlers here, reopens each
            ' tool form in its initial state instead of bringing the old one forward.
            frmJobView.Close()
        End If
        frmJobView.Show()
    End Sub

    Private Sub AdhocMessagingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdhocMessagingToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmAdhoc) Select fr).Any
        If frmOpen = True Then
            frmAdhoc.Close()
        End If
        ' The wait cursor is set on the main form only, while the child form loads, and is
        ' restored once Show returns.
        Me.Cursor = Cursors.WaitCursor
        frmAdhoc.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PrintReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintReportToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmReportMenu) Select fr).Any
        ' Unlike ToolStripButton4_Click, an already open report menu is left alone here and no
        ' second one is shown.
        If frmOpen = False Then
            Dim NewMDIchild1 As New frmReportMenu()
            NewMDIchild1.Show()
        End If
    End Sub

    Private Sub JobInputToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JobInputToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmEditJob) Select fr).Any
        If frmOpen = True Then
            frmEditJob.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmEditJob.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemsToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmMaterialItem) Select fr).Any
        If frmOpen = True Then
            frmMaterialItem.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmMaterialItem.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ItemReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemReportToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmMaterialReport) Select fr).Any
        If frmOpen = True Then
            frmMaterialReport.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmMaterialReport.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub LinenItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinenItemsToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmLinenItem) Select fr).Any
        If frmOpen = True Then
            frmLinenItem.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmLinenItem.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub LineReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineReportToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmLinenReport) Select fr).Any
        If frmOpen = True Then
            frmLinenReport.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmLinenReport.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub LostAndFoundToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LostAndFoundToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmLostAndFound) Select fr).Any
        If frmOpen = True Then
            frmLostAndFound.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmLostAndFound.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub AdhocSpeedDialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdhocSpeedDialToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmAdhocSpeedDial) Select fr).Any
        If frmOpen = True Then
            frmAdhocSpeedDial.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmAdhocSpeedDial.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub DivertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DivertToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmDivert) Select fr).Any
        If frmOpen = True Then
            frmDivert.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmDivert.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MobileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MobileToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmMobile) Select fr).Any
        If frmOpen = True Then
            frmMobile.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmMobile.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ScheduleJobToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScheduleJobToolStripMenuItem1.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmScheduleJob) Select fr).Any
        If frmOpen = True Then
            frmScheduleJob.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmScheduleJob.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub NewJobToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewJobToolStripMenuItem.Click
        ' Of the handlers that close and reshow a form, only this one wraps the steps in a Try, so
        ' a failure while loading the new job form is reported instead of thrown.
        Try
            Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmNewJob) Select fr).Any
            If frmOpen = True Then
                frmNewJob.Close()
            End If
            Me.Cursor = Cursors.WaitCursor
            frmNewJob.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub QueryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QueryToolStripMenuItem.Click
        ' Opens the same job view as ToolStripButton5_Click, but under a wait cursor.
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmJobView) Select fr).Any
        If frmOpen = True Then
            frmJobView.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmJobView.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Try
            Dim messageviewer As New frmCourtesy
            ' Like the other message forms opened from here, frmCourtesy receives only the job ID
            ' taken from lblJobID.
            messageviewer.ShowMessageDetail(lblJobID.Text)
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Try
            Dim messageviewer As New frmAssignJob
            messageviewer.ShowMessageDetail(lblJobID.Text)
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub AssignRoomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssignRoomToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmAssignRoom) Select fr).Any
        If frmOpen = True Then
            frmAssignRoom.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmAssignRoom.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub RADatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RADatabaseToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmRADatabase) Select fr).Any
        If frmOpen = True Then
            frmRADatabase.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmRADatabase.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub RAAssignmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RAAssignmentToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmRoomAssignment) Select fr).Any
        If frmOpen = True Then
            frmRoomAssignment.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmRoomAssignment.Show()
        Me.Cursor = Cursors.Default
    End Sub

    'dminput
    Private Sub DMCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DMCodeToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmDMCodeInput) Select fr).Any
        If frmOpen = True Then
            frmDMCodeInput.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmDMCodeInput.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub DMLogToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DMLogToolStripMenuItem1.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmDM) Select fr).Any
        If frmOpen = True Then
            frmDM.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmDM.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        ' Same as AdhocMessagingToolStripMenuItem_Click apart from the wait cursor.
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmAdhoc) Select fr).Any
        If frmOpen = True Then
            frmAdhoc.Close()
        End If
        frmAdhoc.Show()
    End Sub

    ''' <summary>
    ''' Builds the status part of a WHERE clause, joining its conditions with OR. Boxes 0 to 3 stand
    ''' for a.nstatus values 0 to 3 and box 5 for value 7. Box 4 stands for turnaround jobs not yet
    ''' settled, and an optional box 6 for turnaround jobs already settled.
    ''' </summary>
    Friend Shared Function BuildStatusFilter(ByVal ar() As CheckBox) As String
        Dim first As Boolean = True
        Dim value As Integer
        Dim count As Integer = 0
        Dim sStatus As String = ""
        Try
            'message Status
            For value = 0 To 3
                ' count tracks how many boxes are ticked, so the final test can compare it with
                ' the array length.
                If ar(value).Checked Then
                    If first Then
                        ' The first ticked status opens the IN list and later ones append to it.
                        ' For example, boxes 1 and 5 ticked give "a.nstatus in (1,7)".
                        sStatus = "a.nstatus in (" & value.ToString
                        count += 1
                        first = False
                    Else
                        sStatus &= "," & value.ToString
                        count += 1
                    End If
                End If
            Next
            If ar(5).Checked = True Then
                If first Then
                    sStatus = "a.nstatus in (" & "7"
                    count += 1
                    first = False
                Else
                    sStatus &= "," & "7"
                    count += 1
                End If
            End If
            ' When no status box was ticked this leaves just ")", which the next blocks or the
            ' final empty-result check replace.
            sStatus &= ")"

            If ar(4).Checked = True Then
                If first Then
                    ' With no IN list started, the turnaround condition replaces the lone ")"
                    ' rather than being appended. With boxes 0 and 4 ticked, the result is
                    ' "a.nstatus in (0) OR (a.nTurnAroundTime > 0 AND a.dtSettledDate is null) ".
                    sStatus = "(a.nTurnAroundTime > 0 AND a.dtSettledDate is null) "
                    count += 1
                    first = False
                Else
                    sStatus &= " OR (a.nTurnAroundTime > 0 AND a.dtSettledDate is null) "
                    count += 1
                End If
            End If
            ' The length check lets callers pass only six boxes. With six, count can reach 6, so
            ' all six ticked also returns an empty string.
            If ar.Length > 6 AndAlso ar(6).Checked = True Then
                If first Then
                    sStatus = "(a.nTurnAroundTime > 0 AND NOT(a.dtSettledDate is null)) "
                    count += 1
                    first = False
                Else
                    sStatus &= " or (a.nTurnAroundTime > 0 AND not(a.dtSettledDate is null)) "
                    count += 1
                End If
            End If

            ' Ticking all the boxes is treated the same as ticking none, and no status condition
            ' is returned.
            If count = ar.Length Or count = 0 Then
                Return ""
            Else
                Return sStatus
            End If
        Catch ex As Exception
            ' On an exception, such as an array shorter than six, the string built so far is
            ' returned as it stands.
            Return sStatus
        End Try
    End Function

    ''' <summary>
    ''' Builds the department part of the WHERE clause. The nth box maps to job type "00n" by its
    ''' position, not by the label text set in LabelDeptBoxes.
    ''' </summary>
    Friend Shared Function BuildDeptFilter(ByVal arDept() As CheckBox) As String
        Dim first As Boolean = True
        Dim value As Integer
        Dim count As Integer = 0
        Dim sDept As String = ""
        Try
            'dept
            For value = 0 To 8
                ' Box value maps to job type '00' followed by value + 1. For example, boxes 0 and
                ' 2 ticked give "(a.sJobType in ('001','003'))".
                If arDept(value).Checked Then
                    If first Then
                        sDept = "(a.sJobType in ('00" & (value + 1).ToString
                        count += 1
                        first = False
                    Else
                        sDept &= "','00" & (value + 1).ToString
                        count += 1
                    End If
                End If
            Next
            ' With nothing ticked this leaves "'))", which the count = 0 test below discards.
            sDept &= "'))"

            ' Nine is the fixed number of boxes read above, so ticking all of them means no
            ' department restriction, the same as ticking none.
            If count = 9 Or count = 0 Then
                Return ""
            Else
                Return sDept
            End If
        Catch ex As Exception
            ' An array with fewer than nine boxes throws on the index and returns the partial
            ' fragment.
            Return sDept
        End Try
    End Function

    Private Sub CallPathToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CallPathToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmCallPath) Select fr).Any
        If frmOpen = True Then
            frmCallPath.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmCallPath.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ExpiryTimeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpiryTimeToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmExpiryTime) Select fr).Any
        If frmOpen = True Then
            frmExpiryTime.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmExpiryTime.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RunnerAssignmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunnerAssignmentToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmJobAssignment) Select fr).Any
        If frmOpen = True Then
            frmJobAssignment.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmJobAssignment.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub DatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatabaseToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmDatabase) Select fr).Any
        If frmOpen = True Then
            frmDatabase.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmDatabase.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PmsOptionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PmsOptionToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmPmsiOption) Select fr).Any
        If frmOpen = True Then
            frmPmsiOption.Close()
        End If
        ' No wait cursor is shown for this options form.
        frmPmsiOption.Show()
    End Sub

    Private Sub UserLoginToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserLoginToolStripMenuItem.Click
        Dim frmOpen = (From fr In Application.OpenForms.OfType(Of frmUserLogin) Select fr).Any
        If frmOpen = True Then
            frmUserLogin.Close()
        End If
        Me.Cursor = Cursors.WaitCursor
        frmUserLogin.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sends a logout message to the server before the form closes, then saves the options.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim sXml As String
        Dim infos As List(Of String)
        sXml = ""
        infos = New List(Of String)
        Try
            ' The list carries the user ID followed by this machine's IP address, which
            ' GenerateXml packs into a "Logout" message.
            infos.Add(g_UserID)
            infos.Add(sMyIPAddress)
            sXml = GenerateXml(infos, "Logout")
            ' send and SaveOptions share one Try, so if sending throws, the options are not saved.
            ' The close itself goes ahead either way, since e.Cancel is never set.
            frmLogin.send(sXml)

            SaveOptions()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Counts ticks in iCurrentTime and reloads jobs once the count passes iRefreshTime. Because
    ''' the reload waits until the count exceeds the limit and then resets it to 0, a cycle lasts
    ''' iRefreshTime + 2 ticks. With iRefreshTime 3, the label shows 0/3, 1/3, 2/3, 3/3 and 4/3, and
    ''' that fifth tick reloads.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ToolStripStatusLabel6.Text = "Refresh:" & iCurrentTime & "/" & iRefreshTime
            If iCurrentTime > iRefreshTime Then
                ReloadJob()
                ' bServerConnection is read after ReloadJob, so it reflects the link state at the
                ' end of that reload.
                If bServerConnection = False Then
                    ' Only the first failed cycle writes the message, so its timestamp keeps the
                    ' time the disconnect was first seen. bFirstTime starts True, so a disconnect
                    ' seen on the very first cycle is reported too.
                    If bFirstTime Then
                        ToolStripStatusLabel4.Text = "Disconnected from iConnect VELRANEX Server! At IP :" & sServerIP & ":2288" & " at " & Now
                    End If
                    bFirstTime = False
                    ' A reconnect is attempted on every failed cycle, not only the first one.
                    frmLogin.TCPConnectServer()
                Else
                    ' Setting bFirstTime back to True on success lets the next disconnect record
                    ' its own time.
                    bFirstTime = True
                    ToolStripStatusLabel4.Text = "Connected to VELRANEX Server! At IP :" & sServerIP & ":2288"
                End If
                ' The count restarts whether or not the server was reachable.
                iCurrentTime = 0
            Else
                iCurrentTime = iCurrentTime + 1
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

End Class
