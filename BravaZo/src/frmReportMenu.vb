''' <summary>
''' Lets the user choose one of four job reports and a date-time window, then opens a new frmReport
''' for it. Load makes the time pickers span a whole day and selects the first report. The button
''' joins each date picker with its time picker, puts the report file name in sReportName and a
''' selection formula plus a caption in GetParameters, and only then creates frmReport. A frmReport
''' that is already open is closed first.
''' </summary>
Public Class frmReportMenu

    Private Sub frmReportMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Same pickers as frmMaterialReport: the whole day, 00:00:00 to 23:59:59.
            DTStartTime.Format = DateTimePickerFormat.Custom
            DTStartTime.CustomFormat = "HH:mm:ss"
            DTStartTime.Value = New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, 0, 0, 0)
            DTStartTime.ShowUpDown = True
            DTEndTime.Format = DateTimePickerFormat.Custom
            DTEndTime.CustomFormat = "HH:mm:ss"
            ' 23:59:59 lets a one-day range include its last second, because the upper bound in
            ' the formula is inclusive.
            DTEndTime.Value = New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, 23, 59, 59)
            DTEndTime.ShowUpDown = True

            ' The job reports frmScheduleReport names; each is report_SQL\<name>.rpt.
            cboReport.Items.AddRange(New Object() {"ServiceRequestDetail", "ServiceRequestSummary", "ExportJobDetail", "ExportJobFollowup"})
            ' Selecting index 0 means cboReport.Text starts with a report name, so the file name
            ' built by the button is not just ".rpt".
            cboReport.SelectedIndex = 0
        Catch ex As Exception
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name + "-" + Reflection.MethodInfo.GetCurrentMethod.Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The date comes from the date picker and the time from the time picker. For example,
            ' a start date with 00:00:00 gives "yyyy-MM-dd 00:00:00".
            Dim sFrom As String = Me.DTStartDate.Value.ToString("yyyy-MM-dd") + " " + DTStartTime.Value.ToString("HH:mm:ss")
            Dim sTo As String = Me.DTEndDate.Value.ToString("yyyy-MM-dd") + " " + DTEndTime.Value.ToString("HH:mm:ss")
            sReportName = cboReport.Text + ".rpt"
            GetParameters = New List(Of String)
            ' Entry 0 is a selection formula that bounds dtAddedDate at both ends. Entry 1 is the
            ' caption line.
            GetParameters.Add("{tbJobMaster.dtAddedDate} >= datetime('" + sFrom + "') AND {tbJobMaster.dtAddedDate} <= datetime('" + sTo + "')")
            GetParameters.Add("Date : " + sFrom + " To " + sTo)
            ' Only the first open frmReport found is closed. A new one is always created and shown
            ' afterwards.
            Dim oForm As frmReport = Application.OpenForms.OfType(Of frmReport).FirstOrDefault
            If oForm IsNot Nothing Then
                oForm.Close()
            End If
            Dim frm As New frmReport
            frm.Show()
            Me.Cursor = Cursors.Default
            DisplayMessage(cboReport.Text + " printed", "")
        Catch ex As Exception
            ' The cursor is reset here as well, because the Try path resets it only after Show has
            ' succeeded.
            Me.Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name + "-" + Reflection.MethodInfo.GetCurrentMethod.Name + " :" + ex.Message, "Err")
        End Try
    End Sub
End Class
