''' <summary>
''' These tests check which report the program would print by reading the text that frmReport's
''' viewer shows: the report file, the selection formula, the parameters and any subreport formula.
''' ShownReport reads the newest open frmReport and closes them all, so the next test starts with
''' none open. Some tests set the sReportName, GetParameters and GetJobParameters globals before
''' showing a new frmReport, which builds the report from them. Others go through frmMaterialReport
''' or the main form's report menu, where a date range becomes a formula running from 00:00:00 on
''' the first day to 23:59:59 on the last.
''' </summary>
Public Class ReportTests

    ''' <summary>What the newest open frmReport's viewer shows; closes every open frmReport.</summary>
    Private Shared Function ShownReport() As String
        Dim open = Application.OpenForms.OfType(Of frmReport).ToList()
        Dim text As String = open.Last().CrystalReportViewer2.Text
        open.ForEach(Sub(f) f.Close())
        Return text
    End Function

    <Fact>
    Public Sub PrintButtonShowsReportNameFormulaAndTitle()
        UseDatabase()
        Dim f As New frmMaterialReport
        f.Show()
        f.DTStartDate.Value = New Date(2024, 3, 1) : f.DTEndDate.Value = New Date(2024, 3, 31)
        f.Button2.PerformClick()
        f.Close()
        Dim shown = ShownReport()
        Assert.Contains("Report: MaterialDetailByJobID.rpt", shown)
        Assert.Contains("Selection formula: {tbMaterial.sLastUpdate} >= datetime('2024-03-01 00:00:00') AND {tbMaterial.sLastUpdate} <= datetime('2024-03-31 23:59:59')", shown)
        Assert.Contains("Parameter ReportTitle: Date : 2024-03-01 00:00:00 To 2024-03-31 23:59:59", shown)
    End Sub

    <Fact>
    Public Sub JobMasterClientGetsFiveParametersAndFollowupFormula()
        sReportName = "JobMasterClient.rpt"
        GetParameters = New List(Of String) From {"{tbJobMaster.nJobID} = 42", "Job 42"}
        ' As frmAssignJob and frmCourtesy build it.
        GetJobParameters = New List(Of String) From {"1203", "1203", "2024-03-01", "Towels", "Completed", "0", "{tbJobFollowUp.nJobID} = 42"}
        Dim r As New frmReport
        r.Show()
        Dim shown = ShownReport()
        Assert.Contains("Selection formula: {tbJobMaster.nJobID} = 42", shown)
        Assert.Contains("Parameter Parameter1: 1203" & vbCrLf & "Parameter Parameter2: 2024-03-01" & vbCrLf & "Parameter Parameter3: Towels" & vbCrLf & "Parameter Parameter4: Completed" & vbCrLf & "Parameter Parameter5: 0" & vbCrLf & "Parameter ReportTitle: Job 42", shown)
        Assert.Contains("Subreport followup selection formula: {tbJobFollowUp.nJobID} = 42", shown)
    End Sub

    <Fact>
    Public Sub ReportMenuPrintsChosenReportForDateRange()
        Dim main As frmMain = Forms.frmMain
        main.ToolStripButton4.PerformClick()
        main.PrintReportToolStripMenuItem.PerformClick()
        Dim menus = Application.OpenForms.OfType(Of frmReportMenu).ToList()
        Assert.Equal(1, menus.Count)
        Dim m = menus(0)
        m.DTStartDate.Value = New Date(2024, 5, 2) : m.DTEndDate.Value = New Date(2024, 5, 3)
        m.cboReport.SelectedItem = "ExportJobFollowup"
        m.Button1.PerformClick()
        m.Close()
        Dim shown = ShownReport()
        Assert.Contains("Report: ExportJobFollowup.rpt", shown)
        Assert.Contains("Selection formula: {tbJobMaster.dtAddedDate} >= datetime('2024-05-02 00:00:00') AND {tbJobMaster.dtAddedDate} <= datetime('2024-05-03 23:59:59')", shown)
        Assert.Contains("Parameter ReportTitle: Date : 2024-05-02 00:00:00 To 2024-05-03 23:59:59", shown)
    End Sub

    <Fact>
    Public Sub EmptyParametersLeaveReportsOwnSelection()
        sReportName = "WakeupTaskByRoom.rpt"
        GetParameters = New List(Of String)
        Dim r As New frmReport
        r.Show()
        Assert.Equal("Report: WakeupTaskByRoom.rpt" & vbCrLf & "Selection formula: ", ShownReport())
    End Sub
End Class
