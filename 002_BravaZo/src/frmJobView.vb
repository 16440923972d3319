Imports System.Reflection

Public Class frmJobView
    Private Sub ReloadJob()
        Dim Sql As String
        Dim RS As ADODB.Recordset
        RS = New ADODB.Recordset
        Try
            ' The join on sJobType drops jobs whose type has no tbJobDetail row, and rows come
            ' newest nJobID first.
            Sql = "Select a.sAddedBy,a.nStatus,a.nJobID,a.sRoomNo,a.sGuestName,a.sAssignToUser,a.sAssignToDept,a.sRemarks,a.dtAddedDate,a.nCount,a.sMobileNo,a.Duration,a.dtNextExpire,a.nIsNew,a.sCourtesy,b.Description,a.sExtNo,a.nPicture,a.nAssignType,a.dtSettledDate FROM tbJobMaster As a, tbJobDetail As b where a.sJobType=b.sJobType And a.dtAddedDate between '2020-05-26 00:00:00.000' and '2020-05-26 23:59:59.000' and (a.sJobType = '001' OR a.sJobType = '002' OR a.sJobType = '003' OR a.sJobType = '004' OR a.sJobType = '005' OR a.sJobType = '006' OR a.sJobType = '007' OR a.sJobType = '008' OR a.sJobType = '009')  order by nJobID desc"
            If ExecRS(Sql, RS) Then
                If Not RS.EOF Then
                    PortToListViewNew(ListView1, RS, True, 1)
                    RS.Close()
                Else
                    ' With no rows the grid is cleared here; otherwise rows from an earlier load
                    ' would stay on screen.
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

    Private Sub frmJobView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ReloadJob()
    End Sub
End Class
