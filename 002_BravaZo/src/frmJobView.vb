Imports System.Reflection

Public Class frmJobView
    Private Sub ReloadJob()
        Dim Sql As String
        Dim RS As ADODB.Recordset
        Dim st As String, sDept As String
        RS = New ADODB.Recordset
        Try
            ' The join on sJobType drops jobs whose type has no tbJobDetail row, and rows come
            ' newest nJobID first.
            Sql = "Select a.sAddedBy,a.nStatus,a.nJobID,a.sRoomNo,a.sGuestName,a.sAssignToUser,a.sAssignToDept,a.sRemarks,a.dtAddedDate,a.nCount,a.sMobileNo,a.Duration,a.dtNextExpire,a.nIsNew,a.sCourtesy,b.Description,a.sExtNo,a.nPicture,a.nAssignType,a.dtSettledDate FROM tbJobMaster As a, tbJobDetail As b where a.sJobType=b.sJobType And a.dtAddedDate between '" & DTStartDate.Value.ToString("yyyy-MM-dd") & " 00:00:00.000' and '" & DTEndDate.Value.ToString("yyyy-MM-dd") & " 23:59:59.000'"
            ' The chosen statuses, departments and location filter as in frmMain.ReloadJob; an
            ' empty fragment adds no filter.
            st = GetJobStatus()
            sDept = frmMain.GetDeptCode({chkDept1, chkDept2, chkDept3, chkDept4, chkDept5, chkDept6, chkDept7, chkDept8, chkDept9})
            If st <> "" Then Sql &= " AND (" & st & ")"
            If sDept <> "" Then Sql &= " AND " & sDept
            If chkRoom.Checked = True And chkCommonArea.Checked = False Then
                Sql &= " AND a.sGuestCode <> 'CommonArea'"
            ElseIf chkRoom.Checked = False And chkCommonArea.Checked = True Then
                Sql &= " AND a.sGuestCode = 'CommonArea'"
            End If
            Sql &= " order by nJobID desc"
            ' ExecRS gives False when no row matches, so the grid is cleared first; otherwise rows
            ' from an earlier choice would stay on screen.
            ListView1.Items.Clear()
            If ExecRS(Sql, RS) Then
                If Not RS.EOF Then
                    PortToListViewNew(ListView1, RS, True, 1)
                    RS.Close()
                Else
                    ListView1.Items.Clear()
                End If
                RS = Nothing
            End If
        Catch ex As Exception
            ' The message is prefixed with the class and method name, e.g. "frmJobView-ReloadJob
            ' :".
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Boxes 0-3 are those nStatus codes, TimeOut is code 7 and Extended is a job with a turnaround
    ''' time not yet settled, as in frmMain.GetJobStatus. All boxes or none means no status filter.
    ''' </summary>
    Private Function GetJobStatus() As String
        Dim ar() As CheckBox = {chkStatus0, chkStatus1, chkStatus2, chkStatus3, chkStatus4, chkStatus5}
        Dim sIn As String = "", sStatus As String = ""
        If ar.All(Function(c) c.Checked) Then Return ""
        For i As Integer = 0 To 5
            If ar(i).Checked And i <> 4 Then sIn &= "," & If(i = 5, 7, i)
        Next
        If sIn <> "" Then sStatus = "a.nStatus in (" & sIn.Substring(1) & ")"
        If chkStatus4.Checked Then sStatus &= If(sStatus = "", "", " OR ") & "(a.nTurnAroundTime > 0 AND a.dtSettledDate is null)"
        Return sStatus
    End Function

    Private Sub frmJobView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rs As New ADODB.Recordset
        Dim arDept() As CheckBox = {chkDept1, chkDept2, chkDept3, chkDept4, chkDept5, chkDept6, chkDept7, chkDept8, chkDept9}
        ' Labels the department boxes from tbJobDetail as frmMain.LoadDeptCombo does.
        If ExecRS("select sJobType, Description from tbJobDetail order by sJobType", rs) Then
            For i As Integer = 0 To 8
                If rs.EOF Then Exit For
                arDept(i).Text = rs.Fields(0).Value & "-" & Replace(rs.Fields(1).Value, "&", "&&")
                rs.MoveNext()
            Next
        End If
        ReloadJob()
    End Sub

    ' Any change of dates, location, status or department lists the jobs again.
    Private Sub Choice_Changed(sender As Object, e As EventArgs) Handles DTStartDate.ValueChanged, DTEndDate.ValueChanged, chkRoom.CheckedChanged, chkCommonArea.CheckedChanged,
        chkStatus0.CheckedChanged, chkStatus1.CheckedChanged, chkStatus2.CheckedChanged, chkStatus3.CheckedChanged, chkStatus4.CheckedChanged, chkStatus5.CheckedChanged,
        chkDept1.CheckedChanged, chkDept2.CheckedChanged, chkDept3.CheckedChanged, chkDept4.CheckedChanged, chkDept5.CheckedChanged, chkDept6.CheckedChanged, chkDept7.CheckedChanged, chkDept8.CheckedChanged, chkDept9.CheckedChanged
        ReloadJob()
    End Sub
End Class
