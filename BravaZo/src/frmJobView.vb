' Lists jobs for a date range, each joined with its job-type description, narrowed by status,
' department and room-or-common-area choices. ReloadJob builds the SQL from the form's controls,
' taking the status and department fragments from frmMain, then fills ListView1 through ExecRS and
' PortToListViewNew. Load labels the department boxes and lists once, and every later change of a
' choice lists again. Any error is shown through DisplayMessage.
Imports System.Reflection

Public Class frmJobView
    Private Sub ReloadJob()
        Dim Sql As String
        Dim RS As ADODB.Recordset
        Dim st As String, sDept As String
        RS = New ADODB.Recordset
        Try
            ' The range runs from midnight of the start day to 23:59:59 of the end day, so equal
            ' start and end dates give that one whole day.
            Sql = "Select a.sAddedBy,a.nStatus,a.nJobID,a.sRoomNo,a.sGuestName,a.sAssignToUser,a.sAssignToDept,a.sRemarks,a.dtAddedDate,a.nCount,a.sMobileNo,a.Duration,a.dtNextExpire,a.nIsNew,a.sCourtesy,b.Description,a.sExtNo,a.nPicture,a.nAssignType,a.dtSettledDate FROM tbJobMaster As a, tbJobDetail As b where a.sJobType=b.sJobType And a.dtAddedDate between '" & DTStartDate.Value.ToString("yyyy-MM-dd") & " 00:00:00.000' and '" & DTEndDate.Value.ToString("yyyy-MM-dd") & " 23:59:59.000'"
            ' The chosen statuses, departments and location filter as in frmMain.ReloadJob; an
            ' empty fragment adds no filter.
            st = frmMain.BuildStatusFilter({chkStatus0, chkStatus1, chkStatus2, chkStatus3, chkStatus4, chkStatus5})
            sDept = frmMain.BuildDeptFilter({chkDept1, chkDept2, chkDept3, chkDept4, chkDept5, chkDept6, chkDept7, chkDept8, chkDept9})
            If st <> "" Then Sql &= " AND (" & st & ")"
            If sDept <> "" Then Sql &= " AND " & sDept
            ' A location filter is added only when exactly one of the two boxes is checked; both
            ' or neither checked lists rooms and common areas alike.
            If chkRoom.Checked = True And chkCommonArea.Checked = False Then
                Sql &= " AND a.sGuestCode <> 'CommonArea'"
            ElseIf chkRoom.Checked = False And chkCommonArea.Checked = True Then
                Sql &= " AND a.sGuestCode = 'CommonArea'"
            End If
            ' Highest job ID first, so the newest jobs head the list.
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
            ' The message is prefixed with class and method, for example "frmJobView-ReloadJob :"
            ' followed by the error text.
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name + "-" + MethodBase.GetCurrentMethod().Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    Private Sub frmJobView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The department boxes are labelled before the first listing.
        frmMain.LabelDeptBoxes({chkDept1, chkDept2, chkDept3, chkDept4, chkDept5, chkDept6, chkDept7, chkDept8, chkDept9})
        ReloadJob()
    End Sub

    ' Any change of dates, location, status or department lists the jobs again.
    Private Sub Choice_Changed(sender As Object, e As EventArgs) Handles DTStartDate.ValueChanged, DTEndDate.ValueChanged, chkRoom.CheckedChanged, chkCommonArea.CheckedChanged,
        chkStatus0.CheckedChanged, chkStatus1.CheckedChanged, chkStatus2.CheckedChanged, chkStatus3.CheckedChanged, chkStatus4.CheckedChanged, chkStatus5.CheckedChanged,
        chkDept1.CheckedChanged, chkDept2.CheckedChanged, chkDept3.CheckedChanged, chkDept4.CheckedChanged, chkDept5.CheckedChanged, chkDept6.CheckedChanged, chkDept7.CheckedChanged, chkDept8.CheckedChanged, chkDept9.CheckedChanged
        ReloadJob()
    End Sub
End Class
