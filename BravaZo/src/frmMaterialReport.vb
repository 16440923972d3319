''' <summary>
''' Shows material usage records for a chosen date-and-time range in a list and opens six
''' range-filtered reports. On load, the form localizes its captions, sets the time pickers to cover
''' the whole day, and fills the list. ReloadMaterial runs on load, on Button1 and on each Timer1
''' tick, and it always reads the four pickers at call time. Buttons 2 to 7 differ only in report
''' file name and confirmation text. Each one fills the shared sReportName and GetParameters before
''' it creates a frmReport with no arguments.
''' </summary>
Public Class frmMaterialReport

    ''' <summary>
    ''' Only the two Chinese variants are handled; for any other iLanguage value every caption keeps
    ''' its designer text.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "物料报表"
                GroupBox1.Text = "明细"
                GroupBox2.Text = "日期范围"
                GroupBox3.Text = "报表"
                Label1.Text = "开始日期"
                Label2.Text = "结束日期"

                ' Column 0 is never renamed here, so its header stays as designed; indexes 1 to 6
                ' follow the order of the columns selected in ReloadMaterial.
                lstMaterial.Columns(1).Text = "任务ID"
                lstMaterial.Columns(2).Text = "项目"
                lstMaterial.Columns(3).Text = "描述"
                lstMaterial.Columns(4).Text = "数量"
                lstMaterial.Columns(5).Text = "日期/时间"
                lstMaterial.Columns(6).Text = "提交者"

                Button1.Text = "刷新"
                Button2.Text = "按任务ID"
                Button3.Text = "任务ID总结"
                Button4.Text = "按项目"
                Button5.Text = "项目总结"
                Button6.Text = "按RA"
                Button7.Text = "RA总结"

            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "物料報表"
                GroupBox1.Text = "詳細資料"
                GroupBox2.Text = "日期範圍"
                GroupBox3.Text = "報表"
                Label1.Text = "開始日期"
                Label2.Text = "結束日期"

                lstMaterial.Columns(1).Text = "工作ID"
                lstMaterial.Columns(2).Text = "單項"
                lstMaterial.Columns(3).Text = "描述"
                lstMaterial.Columns(4).Text = "數量"
                lstMaterial.Columns(5).Text = "日期/時間"
                lstMaterial.Columns(6).Text = "送出者"

                Button1.Text = "重新整理"
                Button2.Text = "依工作ID"
                Button3.Text = "工作ID彙總"
                Button4.Text = "依單項"
                Button5.Text = "單項彙總"
                Button6.Text = "依RA"
                Button7.Text = "RA彙總"

            End If
        Catch ex As Exception
            ' The message is prefixed with class and method name, for example
            ' "frmMaterialReport-ApplyLanguage :" followed by the exception text.
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name + "-" + Reflection.MethodInfo.GetCurrentMethod.Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: the time pickers must hold their defaults before ReloadMaterial reads
    ''' them to build the query range.
    ''' </summary>
    Private Sub frmMaterialReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ApplyLanguage()
            ' The time pickers show only the time part; the matching DTStartDate and DTEndDate
            ' pickers supply the date part when the range strings are built.
            DTStartTime.Format = DateTimePickerFormat.Custom
            DTStartTime.CustomFormat = "HH:mm:ss"
            ' Midnight start and 23:59:59 end make the default range span each whole day from the
            ' start date through the end date.
            DTStartTime.Value = New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, 0, 0, 0)
            DTStartTime.ShowUpDown = True

            DTEndTime.Format = DateTimePickerFormat.Custom
            DTEndTime.CustomFormat = "HH:mm:ss"
            DTEndTime.Value = New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, 23, 59, 59)
            DTEndTime.ShowUpDown = True

            ReloadMaterial()
        Catch ex As Exception
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name + "-" + Reflection.MethodInfo.GetCurrentMethod.Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the database using the current picker range, newest first; callers
    ''' need not clear the list beforehand.
    ''' </summary>
    Public Sub ReloadMaterial()
        Dim sSQL As String
        Dim RS = New ADODB.Recordset

        Try
            ' The join keeps only material rows whose sItemID has a matching tbMaterialItem row,
            ' so rows with unknown items never appear.
            sSQL = "Select nJobID,sItemId,itemDesc,sItemQty,sLastUpdate,postby from tbMaterial INNER JOIN tbMaterialItem ON tbMaterial.sItemID = tbMaterialItem.ItemId"
            ' Each bound is the date picker formatted as yyyy-MM-dd plus a space and the time
            ' picker as HH:mm:ss, giving a 19-character literal such as "<date> 00:00:00". BETWEEN
            ' includes both ends.
            sSQL &= " where (sLastUpdate Between '" + Me.DTStartDate.Value.ToString("yyyy-MM-dd") + " " + DTStartTime.Value.ToString("HH:mm:ss") + "' AND '" + Me.DTEndDate.Value.ToString("yyyy-MM-dd") + " " + DTEndTime.Value.ToString("HH:mm:ss") + "') "
            sSQL &= " order by sLastUpdate desc"
            ' The label is stamped before the query runs, so it shows the attempt time even when
            ' the query fails or returns nothing.
            lblUpdated.Text = "Last updated on :" & Now()

            ' When ExecRS returns False, the list keeps its previous contents and nothing is
            ' cleared.
            If ExecRS(sSQL, RS) Then
                ' An empty result clears the list explicitly, so rows from an earlier range do not
                ' linger.
                If Not RS.EOF Then
                    PortToListViewNew(Me.lstMaterial, RS, True, 0)
                    RS.Close()
                Else
                    lstMaterial.Items.Clear()
                End If
                ' RS is released in both the empty and non-empty cases, but it is closed only when
                ' rows were read.
                RS = Nothing
            End If

        Catch ex As Exception
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name + "-" + Reflection.MethodInfo.GetCurrentMethod.Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Each tick repeats the same query with whatever range the pickers hold at that moment.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ReloadMaterial()
    End Sub

    ''' <summary>
    ''' Manual refresh, used after the user changes the date or time pickers.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ReloadMaterial()
    End Sub

    ''' <summary>
    ''' Detail report grouped by job ID; the steps below are repeated in Buttons 3 to 7.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The filter is a report selection formula, not SQL: field names go in braces and
            ' bounds are wrapped in datetime(), using the same yyyy-MM-dd HH:mm:ss text as
            ' ReloadMaterial.
            Dim sFilter As String = "{tbMaterial.sLastUpdate} >= datetime('" + Me.DTStartDate.Value.ToString("yyyy-MM-dd") + " " + DTStartTime.Value.ToString("HH:mm:ss") + "')"
            sFilter = sFilter + " AND {tbMaterial.sLastUpdate} <= datetime('" + Me.DTEndDate.Value.ToString("yyyy-MM-dd") + " " + DTEndTime.Value.ToString("HH:mm:ss") + "')"
            ' These shared values are set before frmReport is constructed, and the form receives
            ' nothing else, so they must be assigned first.
            sReportName = "MaterialDetailByJobID.rpt"
            ' A fresh list replaces any parameters left by an earlier report. Index 0 is the
            ' filter and index 1 is the heading text.
            GetParameters = New List(Of String)
            GetParameters.Add(sFilter)
            ' Heading text, for example "Date : <start date> 00:00:00 To <end date> 23:59:59" with
            ' the default times.
            GetParameters.Add("Date : " + Me.DTStartDate.Value.ToString("yyyy-MM-dd") + " " + DTStartTime.Value.ToString("HH:mm:ss") + " To " + Me.DTEndDate.Value.ToString("yyyy-MM-dd") + " " + DTEndTime.Value.ToString("HH:mm:ss"))
            ' Show opens the report non-modally, so the code below runs right away and does not
            ' wait for the report window to close.
            Dim frmReport = New frmReport
            frmReport.Show()
            Me.Cursor = Cursors.Default
            ' This message appears as soon as the report window opens, whether or not anything has
            ' actually been printed.
            DisplayMessage("MaterialDetailByJobID printed", "")
        Catch ex As Exception
            ' The cursor is reset on the error path too, so a failure never leaves the wait cursor
            ' showing.
            Me.Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name + "-" + Reflection.MethodInfo.GetCurrentMethod.Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Summary report grouped by job ID, with the same filter, parameters and error handling as
    ''' Button2.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim sFilter As String = "{tbMaterial.sLastUpdate} >= datetime('" + Me.DTStartDate.Value.ToString("yyyy-MM-dd") + " " + DTStartTime.Value.ToString("HH:mm:ss") + "')"
            sFilter = sFilter + " AND {tbMaterial.sLastUpdate} <= datetime('" + Me.DTEndDate.Value.ToString("yyyy-MM-dd") + " " + DTEndTime.Value.ToString("HH:mm:ss") + "')"
            sReportName = "MaterialSummaryByJobID.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(sFilter)
            GetParameters.Add("Date : " + Me.DTStartDate.Value.ToString("yyyy-MM-dd") + " " + DTStartTime.Value.ToString("HH:mm:ss") + " To " + Me.DTEndDate.Value.ToString("yyyy-MM-dd") + " " + DTEndTime.Value.ToString("HH:mm:ss"))
            Dim frmReport = New frmReport
            frmReport.Show()
            Me.Cursor = Cursors.Default
            DisplayMessage("MaterialSummaryByJobID printed", "")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name + "-" + Reflection.MethodInfo.GetCurrentMethod.Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Detail report grouped by item, built the same way as Button2.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim sFilter As String = "{tbMaterial.sLastUpdate} >= datetime('" + Me.DTStartDate.Value.ToString("yyyy-MM-dd") + " " + DTStartTime.Value.ToString("HH:mm:ss") + "')"
            sFilter = sFilter + " AND {tbMaterial.sLastUpdate} <= datetime('" + Me.DTEndDate.Value.ToString("yyyy-MM-dd") + " " + DTEndTime.Value.ToString("HH:mm:ss") + "')"
            sReportName = "MaterialDetailByItem.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(sFilter)
            GetParameters.Add("Date : " + Me.DTStartDate.Value.ToString("yyyy-MM-dd") + " " + DTStartTime.Value.ToString("HH:mm:ss") + " To " + Me.DTEndDate.Value.ToString("yyyy-MM-dd") + " " + DTEndTime.Value.ToString("HH:mm:ss"))
            Dim frmReport = New frmReport
            frmReport.Show()
            Me.Cursor = Cursors.Default
            DisplayMessage("MaterialDetailByItem printed", "")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name + "-" + Reflection.MethodInfo.GetCurrentMethod.Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Summary report grouped by item, built the same way as Button2.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim sFilter As String = "{tbMaterial.sLastUpdate} >= datetime('" + Me.DTStartDate.Value.ToString("yyyy-MM-dd") + " " + DTStartTime.Value.ToString("HH:mm:ss") + "')"
            sFilter = sFilter + " AND {tbMaterial.sLastUpdate} <= datetime('" + Me.DTEndDate.Value.ToString("yyyy-MM-dd") + " " + DTEndTime.Value.ToString("HH:mm:ss") + "')"
            sReportName = "MaterialSummaryByItem.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(sFilter)
            GetParameters.Add("Date : " + Me.DTStartDate.Value.ToString("yyyy-MM-dd") + " " + DTStartTime.Value.ToString("HH:mm:ss") + " To " + Me.DTEndDate.Value.ToString("yyyy-MM-dd") + " " + DTEndTime.Value.ToString("HH:mm:ss"))
            Dim frmReport = New frmReport
            frmReport.Show()
            Me.Cursor = Cursors.Default
            DisplayMessage("MaterialSummaryByItem printed", "")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name + "-" + Reflection.MethodInfo.GetCurrentMethod.Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Detail report grouped by RA, built the same way as Button2.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim sFilter As String = "{tbMaterial.sLastUpdate} >= datetime('" + Me.DTStartDate.Value.ToString("yyyy-MM-dd") + " " + DTStartTime.Value.ToString("HH:mm:ss") + "')"
            sFilter = sFilter + " AND {tbMaterial.sLastUpdate} <= datetime('" + Me.DTEndDate.Value.ToString("yyyy-MM-dd") + " " + DTEndTime.Value.ToString("HH:mm:ss") + "')"
            sReportName = "MaterialDetailByRA.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(sFilter)
            GetParameters.Add("Date : " + Me.DTStartDate.Value.ToString("yyyy-MM-dd") + " " + DTStartTime.Value.ToString("HH:mm:ss") + " To " + Me.DTEndDate.Value.ToString("yyyy-MM-dd") + " " + DTEndTime.Value.ToString("HH:mm:ss"))
            Dim frmReport = New frmReport
            frmReport.Show()
            Me.Cursor = Cursors.Default
            DisplayMessage("MaterialDetailByRA printed", "")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name + "-" + Reflection.MethodInfo.GetCurrentMethod.Name + " :" + ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Summary report grouped by RA, built the same way as Button2.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim sFilter As String = "{tbMaterial.sLastUpdate} >= datetime('" + Me.DTStartDate.Value.ToString("yyyy-MM-dd") + " " + DTStartTime.Value.ToString("HH:mm:ss") + "')"
            sFilter = sFilter + " AND {tbMaterial.sLastUpdate} <= datetime('" + Me.DTEndDate.Value.ToString("yyyy-MM-dd") + " " + DTEndTime.Value.ToString("HH:mm:ss") + "')"
            sReportName = "MaterialSummaryByRA.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(sFilter)
            GetParameters.Add("Date : " + Me.DTStartDate.Value.ToString("yyyy-MM-dd") + " " + DTStartTime.Value.ToString("HH:mm:ss") + " To " + Me.DTEndDate.Value.ToString("yyyy-MM-dd") + " " + DTEndTime.Value.ToString("HH:mm:ss"))
            Dim frmReport = New frmReport
            frmReport.Show()
            Me.Cursor = Cursors.Default
            ' The confirmation names the report file just opened, without the .rpt extension.
            DisplayMessage("MaterialSummaryByRA printed", "")
        Catch ex As Exception
            ' On error the cursor is restored before the message is shown, so the dialog appears
            ' with the normal cursor.
            Me.Cursor = Cursors.Default
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name + "-" + Reflection.MethodInfo.GetCurrentMethod.Name + " :" + ex.Message, "Err")
        End Try
    End Sub
End Class
