''' <summary>
''' Shows one job's details and history, and records the guest's answer to a courtesy call about
''' that job. A caller passes a job ID to ShowMessageDetail, which normalizes it into m_strJobID.
''' RefreshJobDetail then fills the labels from the job row and calls RefreshtvwHistory to build the
''' follow-up and reminder tree, and only after that is the form shown. Every query and the save are
''' built from m_strJobID, so ShowMessageDetail has to run before Button1 is clicked. Saving inserts
''' a tbCourtesy row, sets sCourtesy on the job, reloads the main job list and closes the form.
''' </summary>
Public Class frmCourtesy
    Private m_strJobID As String
    Private Sub ApplyLanguage()
        Try
            ' Only the two Chinese variants are handled; for any other iLanguage value the
            ' designer's English captions stay as they are.
            If iLanguage = language.Chinese Then       'Chinese
                Me.Text = "礼节性询问"
                TabPage1.Text = "任务明细"
                TabPage2.Text = "问卷"
                GroupBox1.Text = "任务要求"
                GroupBox2.Text = "跟进"
                GroupBox5.Text = "信息"
                Label1.Text = "加入日期"
                Label2.Text = "要求者"
                Label3.Text = "任务类型"
                Label4.Text = "房间号码"
                Label5.Text = "分配给"
                Label6.Text = "完工者"
                Label7.Text = "发送者"
                Label8.Text = "状态"
                Label9.Text = "分机号码"
                Label10.Text = "完工日期"

                RadioButton1.Text = "满意"
                RadioButton2.Text = "不满意"
                RadioButton3.Text = "没有空"
                RadioButton4.Text = "在免打扰状态"
                RadioButton5.Text = "其他"

                Label11.Text = "询问日期"
                Label12.Text = "询问时间"
                Label13.Text = "询问者"
                Label14.Text = "备注"
                GroupBox3.Text = "询问明细"
                GroupBox4.Text = "客人回馈"
                Button1.Text = "储存"
            ElseIf iLanguage = language.ChineseTraditional Then   'Chinese-Traditional
                Me.Text = "禮節性詢問"
                TabPage1.Text = "工作詳細資料"
                TabPage2.Text = "問卷"
                GroupBox1.Text = "工作要求"
                GroupBox2.Text = "跟進"
                GroupBox5.Text = "訊息"
                Label1.Text = "加入日期"
                Label2.Text = "要求者"
                Label3.Text = "工作類型"
                Label4.Text = "房間號碼"
                Label5.Text = "分配給"
                Label6.Text = "完工者"
                Label7.Text = "傳送者"
                Label8.Text = "狀態"
                Label9.Text = "分機號碼"
                Label10.Text = "完工日期"

                RadioButton1.Text = "滿意"
                RadioButton2.Text = "不滿意"
                RadioButton3.Text = "沒有空"
                RadioButton4.Text = "在免打擾狀態"
                RadioButton5.Text = "其他"

                Label11.Text = "詢問日期"
                Label12.Text = "詢問時間"
                Label13.Text = "詢問者"
                Label14.Text = "備注"
                GroupBox3.Text = "詢問詳細資料"
                GroupBox4.Text = "住客回饋"
                Button1.Text = "儲存"
            End If
        Catch ex As Exception
            ' The reported text is the class and method name followed by the exception message,
            ' for example "frmCourtesy-ApplyLanguage :" plus the message; the other handlers in
            ' the class use the same pattern.
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub frmCourtesy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ApplyLanguage()
    End Sub

    Public Sub ShowMessageDetail(ByVal strJobID As String)

        Try
            ' Parsing as a Long and formatting it back means only plain digits, with an optional
            ' minus sign, are later pasted into SQL. For example " +007 " becomes "7". Non-numeric
            ' text throws here, so the catch reports it and the form is never shown.
            m_strJobID = Long.Parse(strJobID, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
            Me.Text = "View Job : " & m_strJobID
            lblTitle.Text = "Job ID : " & m_strJobID
            Call RefreshJobDetail()

            ' The form is shown only after the details have loaded, so the user never sees empty
            ' labels for this job.
            Me.Show()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub RefreshJobDetail()
        Dim strSQLQuery As String
        Dim recTmp As New ADODB.Recordset

        Try
            strSQLQuery = "SELECT * FROM tbJobMaster left outer JOIN tbPagingGroup on tbJobMaster.sSettledBy = tbPagingGroup.sCallingNo  "
            ' m_strJobID is already a parsed integer, so it is concatenated without quotes.
            strSQLQuery = strSQLQuery & "  where nJobID = " & m_strJobID
            If ExecRS(strSQLQuery, recTmp) = True Then
                If Not recTmp.EOF Then
                    ' The added-by text depends on two things: whether GetPagedName resolves
                    ' column 3, and whether column 20 is empty. With column 20 "Ops" and column 3
                    ' "123", the result is "Ops - <paged name>" when a name resolves, otherwise
                    ' "Ops - 123". An empty column 20 always shows just the raw column 3 value.
                    If String.IsNullOrEmpty(GetPagedName(recTmp(3).Value)) Then
                        If String.IsNullOrEmpty(recTmp(20).Value) Then
                            lblAddedUser.Text = recTmp(3).Value
                        Else
                            lblAddedUser.Text = recTmp(20).Value & " - " & recTmp(3).Value
                        End If
                    Else
                        If String.IsNullOrEmpty(recTmp(20).Value) Then
                            lblAddedUser.Text = recTmp(3).Value
                        Else
                            lblAddedUser.Text = recTmp(20).Value & " - " & GetPagedName(recTmp(3).Value)
                        End If
                    End If

                    ' The ordinal indexes depend on the column order of SELECT *, with
                    ' tbJobMaster's columns first and tbPagingGroup's after them. Adding or
                    ' reordering table columns shifts these mappings.
                    lblAddedDate.Text = recTmp(2).Value
                    lblRequestedBy.Text = recTmp(7).Value
                    lblJobType.Text = recTmp(8).Value & " - " & GetJobType(recTmp(8).Value)
                    lblRoomNo.Text = recTmp(5).Value
                    lblExtNo.Text = recTmp(6).Value
                    lblAssignTo.Text = recTmp(11).Value
                    lblStatus.Text = GetJobStatus(recTmp(4).Value)
                    ' Column 32 falls in the joined tbPagingGroup part, matched on sSettledBy.
                    ' When there is no match, the left outer join leaves it null.
                    lblSettledBy.Text = recTmp(14).Value & " - " & recTmp(32).Value
                    ' IIf evaluates both branches before choosing, so the ToString calls run
                    ' either way.
                    lblDateSettled.Text = IIf(String.IsNullOrEmpty(recTmp(15).Value.ToString), "", recTmp(15).Value.ToString)
                    txtMessage.Text = recTmp(13).Value

                    ' The list is rebuilt from the label text just set, so it reflects the
                    ' formatted display values rather than raw fields. The last entry is a filter
                    ' expression that selects this job's follow-up rows.
                    GetJobParameters = New List(Of String)
                    GetJobParameters.Add(lblRoomNo.Text)
                    GetJobParameters.Add(lblRoomNo.Text)
                    GetJobParameters.Add(lblDateSettled.Text)
                    GetJobParameters.Add(txtMessage.Text)
                    GetJobParameters.Add(lblStatus.Text)
                    GetJobParameters.Add(recTmp("nPicture").Value)
                    GetJobParameters.Add("{tbJobFollowUp.nJobID} = " & m_strJobID)
                End If
                recTmp = Nothing
                ' The history tree is rebuilt only when the job query itself succeeded, even if no
                ' row was found.
                Call RefreshtvwHistory()
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub RefreshtvwHistory()

        Dim recTemp As New ADODB.Recordset
        Dim strSQLQuery As String
        Dim nodTmpA As TreeNode
        Dim bFirst As Boolean = True

        Try
            tvwHistory.Nodes.Clear()
            ' Image indexes 0, 1 and 2 in ImageList1 mark the root, follow-up and reminder nodes.
            tvwHistory.ImageList = ImageList1

            ' Lookups by the key "JobID" search only the top-level collection, so they find this
            ' root node even though reminder child nodes reuse the same key.
            nodTmpA = tvwHistory.Nodes.Add("JobID", "JobID : " & m_strJobID, 0)

            ' Follow-ups are listed oldest first, showing fields 3 and 5 of each tbJobFollowUp
            ' row.
            strSQLQuery = "SELECT *  from tbJobFollowUp where nJobID = " & m_strJobID & " order by dtAddedDate"
            If ExecRS(strSQLQuery, recTemp) = True Then
                While Not recTemp.EOF
                    nodTmpA = tvwHistory.Nodes("JobID").Nodes.Add("Followup", recTemp(3).Value & " - " & recTemp(5).Value, 1)

                    ' bFirst is shared with the reminder loop below, so only the very first child
                    ' added, follow-up or reminder, is scrolled into view.
                    If bFirst = True Then
                        nodTmpA.EnsureVisible()
                    End If
                    bFirst = False
                    recTemp.MoveNext()
                End While
            End If
            recTemp = Nothing

            strSQLQuery = "SELECT tbJobReminder.JobReminderIdx, tbJobReminder.sAddedBy,tbJobReminder.dtAddedDate,tbJobReminder.nStatus,tbJobReminder.sRemarks,tbJobReminder.sPagingName,tbPagingGroup.sCallingNo"
            ' Because both joins are inner joins, a reminder whose sPagingName has no matching
            ' sPagerNo in tbPagingGroup is not listed.
            strSQLQuery = strSQLQuery & " FROM   (CallCenter.dbo.tbJobReminder tbJobReminder INNER JOIN CallCenter.dbo.tbJobMaster tbJobMaster ON tbJobReminder.nJobID=tbJobMaster.nJobID) INNER JOIN CallCenter.dbo.tbPagingGroup tbPagingGroup ON tbJobReminder.sPagingName=tbPagingGroup.sPagerNo "
            strSQLQuery = strSQLQuery & "where tbJobReminder.nJobID =" & m_strJobID & " order by tbJobReminder.dtAddedDate"
            If ExecRS(strSQLQuery, recTemp) = True Then
                While Not recTemp.EOF
                    ' Shows the added date and remarks, then the paging name and calling number
                    ' that were notified.
                    nodTmpA = tvwHistory.Nodes("JobID").Nodes.Add("JobID", recTemp(2).Value & " - " & recTemp(4).Value & " ** Notified : " & recTemp(5).Value & " - " & recTemp(6).Value, 2)

                    If bFirst = True Then
                        nodTmpA.EnsureVisible()
                    End If
                    bFirst = False
                    recTemp.MoveNext()
                End While
            End If
            recTemp = Nothing

        Catch ex As Exception
            recTemp = Nothing
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim strSQLQuery As String
        Dim strConn As String = ""
        Dim Status As Integer

        Try
            ' The radio buttons map in order to codes 1 to 5. If none is checked, Status keeps its
            ' default of 0 and 0 is stored.
            If RadioButton1.Checked = True Then
                Status = 1
            ElseIf RadioButton2.Checked = True Then
                Status = 2
            ElseIf RadioButton3.Checked = True Then
                Status = 3
            ElseIf RadioButton4.Checked = True Then
                Status = 4
            ElseIf RadioButton5.Checked = True Then
                Status = 5
            End If

            strSQLQuery = "insert into tbCourtesy (JobID,cDate,cTime,Status,Agent,Remarks) values ( "
            ' The date and time are stored as separate text values, formatted with a 24-hour
            ' clock, for example "2024-03-05" and "14:07:09".
            strSQLQuery = strSQLQuery & m_strJobID & ",'" & DTStartDate.Value.ToString("yyyy-MM-dd") & "','" & DTStartTime.Value.ToString("HH:mm:ss") & "',"
            ' Single quotes are doubled so that the agent name and comment fit inside N'...'
            ' Unicode literals. The comment is trimmed first.
            strSQLQuery = strSQLQuery & Status & ",N'" & Replace(txtAgent.Text, "'", "''") & "',N'" & Replace(Trim(txtComment.Text), "'", "''") & "')"

            ' A failed insert is reported and the save stops, so the job is not flagged and the
            ' form stays open with the answer.
            If ExecQuery(strSQLQuery, strConn) = False Then
                DisplayMessage(Me.Name & " Add : " & strSQLQuery, "Err")
                Exit Sub
            End If

            ' Setting sCourtesy to 1 marks the job as having had a courtesy call. The same
            ' connection string variable is passed to both ExecQuery calls.
            strSQLQuery = "update tbJobMaster set sCourtesy = 1 where nJobID = " & m_strJobID

            If ExecQuery(strSQLQuery, strConn) = False Then
                DisplayMessage(Me.Name & " Add : " & strSQLQuery, "Err")
            End If

            DisplayMessage("Courtesy added for JobID:" & m_strJobID, "")
            ' The main form's job list is reloaded before closing, so the change to the job
            ' appears there.
            frmMain.ReloadJob()

            Me.Close()

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod.Name & " :" & ex.Message, "Err")

        End Try
    End Sub

End Class
