''' <summary>
''' Lets a user post a reply to one job: ShowMessageDetail stores the job ID and its current status
''' and then shows the form, and the Load handler fills the status, day, hour and minute lists. The
''' submit button adds a follow-up row and then updates the job master row in a way that depends on
''' the chosen status. Completion and cancellation also send a job command and, when the matching
''' global flag is 1, mail the address that GetGuestEmailAddress finds. An extension adds the chosen
''' minutes to the job's turnaround, duration and next expiry. The two fields are the only state
''' shared between the handlers, so ShowMessageDetail must set them before Me.Show raises Load.
''' </summary>
Public Class frmReplyJob
    ''' <summary>
    ''' Job ID as given by the caller. It passes through ToJobIdLiteral before it goes into SQL, and
    ''' it is used unchanged for the job command, the mail text and the material form.
    ''' </summary>
    Dim m_strJobID As String
    ''' <summary>
    ''' Status text from the caller. Only the exact value "Completed" matters: it cuts the status
    ''' list down to one entry and blocks a repeated completion.
    ''' </summary>
    Dim m_status As String

    ''' <summary>
    ''' Sets the captions to Simplified or Traditional Chinese according to the global iLanguage.
    ''' Any other value keeps the designer captions.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "回复任务"
                Label2.Text = "任务状态"
                Label3.Text = "完工者"
                Label4.Text = "延长时间"
                Label5.Text = "日"
                Label6.Text = "小时"
                Label7.Text = "分"
                ToolStripButton1.Text = "提交"
                ToolStripButton2.Text = "物料"
            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "回覆工作"
                Label2.Text = "工作狀態"
                Label3.Text = "完工者"
                Label4.Text = "延長時間"
                Label5.Text = "日"
                Label6.Text = "小時"
                Label7.Text = "分"
                ToolStripButton1.Text = "送出"
                ToolStripButton2.Text = "物料"
            End If

        Catch ex As Exception
            ' Errors are logged through DisplayMessage, prefixed with the class and method name,
            ' and are not rethrown. Every handler here does the same.
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub frmReplyJob_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ApplyLanguage()

            ' The item order is what makes SelectedIndex equal the status code written to nStatus
            ' (0 completed to 4 extended). The submit code uses the index, not the text, for that
            ' reason.
            cboStatus.Items.Add("0 - Completed")

            ' The default empty status is not "Completed", so it also gets the full list.
            If m_status <> "Completed" Then
                cboStatus.Items.Add("1 - Opened")
                cboStatus.Items.Add("2 - Pending")
                cboStatus.Items.Add("3 - Cancelled")
                cboStatus.Items.Add("4 - Extended")
            End If

            ' Moving from -1 to 0 raises SelectedIndexChanged, which hides the extension controls
            ' until index 4 is picked.
            cboStatus.SelectedIndex = 0


            ' The first item is the string "0" and the rest are integers. The extension code reads
            ' each box's Text through CInt, so both kinds convert the same way.
            cboHour.Items.Add("0")
            For i = 1 To 23
                cboHour.Items.Add(i)
            Next
            cboHour.SelectedIndex = 0

            cboMin.Items.Add("0")
            For i = 1 To 59
                cboMin.Items.Add(i)
            Next
            cboMin.SelectedIndex = 0

            ' Extensions are limited to 0–10 days, 0–23 hours and 0–59 minutes by these lists.
            cboDay.Items.Add("0")
            For i = 1 To 10
                cboDay.Items.Add(i)
            Next
            cboDay.SelectedIndex = 0

        Catch ex As Exception
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' The day, hour and minute controls and their labels are shown only for index 4 (Extended).
    ''' </summary>
    Private Sub cboStatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboStatus.SelectedIndexChanged
        Try
            If cboStatus.SelectedIndex = 4 Then
                Label4.Visible = True
                Label5.Visible = True
                Label6.Visible = True
                Label7.Visible = True

                cboDay.Visible = True
                cboHour.Visible = True
                cboMin.Visible = True
            Else
                Label4.Visible = False
                Label5.Visible = False
                Label6.Visible = False
                Label7.Visible = False

                cboDay.Visible = False
                cboHour.Visible = False
                cboMin.Visible = False
            End If

        Catch ex As Exception
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Runs in a fixed order: a completion guard, the follow-up insert, the status-specific master
    ''' updates, and then a main list reload and close. A failed ExecQuery is logged with its SQL
    ''' text and does not stop the later steps.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim sSQLstmt As String
        Dim strConnection As String = ""
        Dim sNewStatus As String
        Dim sSettledBy As String = ""
        Dim sJobID As String
        Dim sUserID As String
        Try

            ' For a completed job the list holds only index 0, so submitting always exits here.
            If m_status = "Completed" And cboStatus.SelectedIndex = 0 Then
                MsgBox("Status already updated as completed !")
                Exit Sub
            End If

            ' If the ID is not an integer, parsing throws into the Catch before any statement
            ' runs.
            sJobID = ToJobIdLiteral(m_strJobID)
            ' Single quotes are doubled so that each value fits inside a SQL string literal.
            sUserID = Replace(g_UserID, "'", "''")

            sNewStatus = Replace(cboStatus.Text, "'", "''")

            ' If no runner is chosen, the settled-by name falls back to the current user.
            If cboRunner.Text = "" Then
                sSettledBy = sUserID
            Else
                sSettledBy = Replace(cboRunner.Text, "'", "''")
            End If

            sSQLstmt = "INSERT into tbJobFollowUp (nJobId, sAddedBy, dtAddedDate, nStatus, sRemarks, nIsNew) values "
            sSQLstmt = sSQLstmt & "(" & sJobID & ","
            sSQLstmt = sSQLstmt & "'" & sUserID & "','"
            ' The timestamp is local time with the milliseconds fixed at ".000".
            sSQLstmt = sSQLstmt & Now.ToString("yyyy-MM-dd HH:mm:ss") & ".000',"

            sSQLstmt = sSQLstmt & CStr(cboStatus.SelectedIndex) & ","

            ' The N prefix marks a Unicode literal. For an extension the remark reads like "4 -
            ' Extended ** u1 ** 1 day 2 hour 30 min note".
            If cboStatus.SelectedIndex = 4 Then
                sSQLstmt = sSQLstmt & "N'" & sNewStatus & " ** " & sUserID & " ** " & Replace(cboDay.Text, "'", "''") & " day " & Replace(cboHour.Text, "'", "''") & " hour " & Replace(cboMin.Text, "'", "''") & " min " & Replace(txtMessage.Text.Trim, "'", "''") & "',"
            Else
                sSQLstmt = sSQLstmt & "N'" & sNewStatus & " ** " & sUserID & " ** " & Replace(txtMessage.Text.Trim, "'", "''") & "',"
            End If


            sSQLstmt = sSQLstmt & "0)"

            If Not ExecQuery(sSQLstmt, strConnection) Then
                Call DisplayMessage(Me.Name & " Reply Job : " & sSQLstmt, "Err")
            End If

            Select Case cboStatus.SelectedIndex
                Case 0 'Complete
                    ' The completion runs two updates with opposite status conditions. Rows
                    ' already at status 7 or 3 keep their status and get only the settled date and
                    ' settled-by. Other rows also get nStatus 0.
                    sSQLstmt = "update tbJobMaster set nIsNew = 0, dtSettledDate = '" & Now.ToString("yyyy-MM-dd HH:mm:ss") & ".000', sSettledBy = '" & sSettledBy & "' " &
                        " where nJobID = " & sJobID & " AND (nStatus = 7 or nStatus =3) "
                    If Not ExecQuery(sSQLstmt, strConnection) Then
                        Call DisplayMessage(Me.Name & " Reply Job : " & sSQLstmt, "Err")
                    End If

                    sSQLstmt = "update tbJobMaster set nStatus = " & CStr(cboStatus.SelectedIndex) & ", nIsNew = 0, dtSettledDate = '" & Now.ToString("yyyy-MM-dd HH:mm:ss") & ".000', sSettledBy = '" & sSettledBy & "' " &
                        " where nJobID = " & sJobID & " AND (nStatus <> 7 AND nStatus <> 3)"
                    If Not ExecQuery(sSQLstmt, strConnection) Then
                        Call DisplayMessage(Me.Name & " Reply Job : " & sSQLstmt, "Err")
                    End If

                    ' The job command is sent only after the database updates.
                    SendCancelCompleteJobCmd(m_strJobID, "Job Completed")

                    If iEmail_CompletedJob = 1 Then
                        Dim strMaillist As String = ""
                        Dim strCClist As String = ""
                        Dim strDescription As String = ""
                        ' The result has the form "room remarks~~~address". After and Before split
                        ' it on the separator into the mail list and the description.
                        Dim strGuestEmail As String = GetGuestEmailAddress(m_strJobID)
                        strMaillist = After(strGuestEmail, "~~~")
                        strDescription = Before(strGuestEmail, "~~~")

                        ' If no address is found, only a log line is written and no mail is sent.
                        If Not String.IsNullOrEmpty(strMaillist) Then
                            Dim sPayload As String = ""
                            Dim sTitle As String = ""

                            Call DisplayMessage("Sending Mail in ProcessConciergeJob " & m_strJobID & " to " & strMaillist, "")

                            sTitle = "Harbourview Residence Mobile App Order Delivered Notification 手機訂單完成通知"
                            sPayload = sPayload & "Your order has been delivered,  :" & vbCrLf & vbCrLf & vbCrLf
                            sPayload = sPayload & "Ordering Reference :" & m_strJobID & vbCrLf
                            sPayload = sPayload & "Description        :" & strDescription & vbCrLf & vbCrLf & vbCrLf
                            sPayload = sPayload & "Have a nice day and we hope that you enjoy your stay with us."


                            ' The SSL and TLS settings are integers, and any nonzero value turns
                            ' the option on. The CC list is always empty here, and the send result
                            ' is logged.
                            Dim strResult As String = SendMailByEASendMail(strMaillist, sTitle, SMTPvalue.AdminName, sPayload, SMTPvalue.Server, SMTPvalue.Port, SMTPvalue.AuthName, SMTPvalue.AuthPassword, strCClist, (SMTPvalue.Ssl <> 0), (SMTPvalue.Tls <> 0))
                            Call DisplayMessage("SendEA Mail in ProcessConciergeJob" & m_strJobID & " :" & strResult, "")
                        Else
                            Call DisplayMessage("Sending Mail in ProcessConciergeJob " & strDescription & " Email not found!", "")
                        End If
                    End If


                Case 3 'Cancelled

                    ' Cancellation uses the same two-update split as completion, but sets nStatus
                    ' 3.
                    sSQLstmt = "update tbJobMaster set nIsNew = 0, dtSettledDate = '" & Now.ToString("yyyy-MM-dd HH:mm:ss") & ".000', sSettledBy = '" & sSettledBy & "' " &
                        " where nJobID = " & sJobID & " AND (nStatus = 7 or nStatus =3) "
                    If Not ExecQuery(sSQLstmt, strConnection) Then
                        Call DisplayMessage(Me.Name & " Reply Job : " & sSQLstmt, "Err")
                    End If

                    sSQLstmt = "update tbJobMaster set nStatus = " & CStr(cboStatus.SelectedIndex) & ", nIsNew = 0, dtSettledDate = '" & Now.ToString("yyyy-MM-dd HH:mm:ss") & ".000', sSettledBy = '" & sSettledBy & "' " &
                        " where nJobID = " & sJobID & " AND (nStatus <> 7 AND nStatus <> 3)"
                    If Not ExecQuery(sSQLstmt, strConnection) Then
                        Call DisplayMessage(Me.Name & " Reply Job : " & sSQLstmt, "Err")
                    End If
                    SendCancelCompleteJobCmd(m_strJobID, "Job Cancelled")

                    ' The cancellation mail is gated by iEmail_NewJob, not iEmail_CompletedJob.
                    If iEmail_NewJob = 1 Then
                        Dim strMaillist As String = ""
                        Dim strCClist As String = ""
                        Dim strDescription As String = ""
                        Dim strGuestEmail As String = GetGuestEmailAddress(m_strJobID)
                        strMaillist = After(strGuestEmail, "~~~")
                        strDescription = Before(strGuestEmail, "~~~")

                        If Not String.IsNullOrEmpty(strMaillist) Then
                            Dim sPayload As String = ""
                            Dim sTitle As String = ""

                            Call DisplayMessage("Sending Mail in ProcessConciergeJob " & m_strJobID & " to " & strMaillist, "")

                            sTitle = "Harbourview Residence Mobile App Order Cancelled Notification 手機訂單取消通知"
                            sPayload = sPayload & "Your order has been Cancelled,  :" & vbCrLf & vbCrLf & vbCrLf
                            sPayload = sPayload & "Ordering Reference :" & m_strJobID & vbCrLf
                            sPayload = sPayload & "Description        :" & strDescription & vbCrLf & vbCrLf & vbCrLf
                            sPayload = sPayload & "Have a nice day and we hope that you enjoy your stay with us."


                            Dim strResult As String = SendMailByEASendMail(strMaillist, sTitle, SMTPvalue.AdminName, sPayload, SMTPvalue.Server, SMTPvalue.Port, SMTPvalue.AuthName, SMTPvalue.AuthPassword, strCClist, (SMTPvalue.Ssl <> 0), (SMTPvalue.Tls <> 0))
                            Call DisplayMessage("SendEA Mail in ProcessConciergeJob" & m_strJobID & " :" & strResult, "")
                        Else
                            Call DisplayMessage("Sending Mail in ProcessConciergeJob " & strDescription & " Email not found!", "")
                        End If
                    End If

                Case 4 'Extended

                    Dim objRSch As New ADODB.Recordset
                    Dim sCmd As String
                    Dim dtelapsed As DateTime
                    Dim iTime As Long
                    Dim lSLA As Long

                    sCmd = "Select dtNextExpire,nturnaroundtime,Duration from tbJobMaster where nJobID=" & sJobID
                    ' If the read fails or returns no row, dtelapsed stays at the default DateTime
                    ' and lSLA stays 0.
                    If ExecRS(sCmd, objRSch) Then
                        If Not objRSch.EOF Then
                            dtelapsed = objRSch(0).Value
                            lSLA = objRSch(1).Value
                        End If
                    End If

                    ' The extension is converted to total minutes. For example, 1 day 2 hours 30
                    ' minutes gives 1440 + 120 + 30 = 1590.
                    iTime = CInt(cboDay.Text) * 1440 + CInt(cboHour.Text) * 60 + CInt(cboMin.Text)


                    ' Turnaround and Duration each grow by iTime, and dtNextExpire moves forward
                    ' by iTime minutes. An expiry of 10:00 plus 1590 minutes becomes 12:30 the
                    ' next day. Rows at status 7 are left unchanged.
                    sSQLstmt = "update tbJobMaster set nStatus = " & CStr(cboStatus.SelectedIndex) & ", nIsNew = 0,nTurnAroundTime =" & CStr(iTime + lSLA) & ",Duration=" & objRSch(2).Value + iTime & _
                      ",dtNextExpire = '" & DateAdd(Microsoft.VisualBasic.DateInterval.Minute, iTime, dtelapsed).ToString("yyyy-MM-dd HH:mm:ss.000") & "'" & _
                       " where nJobID = " & sJobID & " AND nStatus <> 7"
                    ' The recordset is closed only after the statement is built, because the
                    ' statement reads field 2 from it.
                    objRSch.Close()
                    If Not ExecQuery(sSQLstmt, strConnection) Then
                        Call DisplayMessage(Me.Name & " Reply Job : " & sSQLstmt, "Err")
                    End If

                ' Opened and Pending change only the status and nIsNew.
                Case Else
                    sSQLstmt = "update tbJobMaster set nStatus = " & CStr(cboStatus.SelectedIndex) & ", nIsNew = 0" & _
                        " where nJobID = " & sJobID & " AND nStatus <> 7"
                    If Not ExecQuery(sSQLstmt, strConnection) Then
                        Call DisplayMessage(Me.Name & " Reply Job : " & sSQLstmt, "Err")
                    End If
            End Select

            DisplayMessage("Reply Job:" & m_strJobID, "")
            ' The main job list is reloaded even when one of the statements failed.
            frmMain.ReloadJob()
            Me.Close()

        Catch ex As Exception
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the material input form for the same job ID.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try
            Dim frmcomd As New frmMaterialInput
            frmcomd.ShowMessageDetail(m_strJobID)
        Catch ex As Exception
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' The entry point for this form. The fields are set before Me.Show so that the Load handler
    ''' sees the status.
    ''' </summary>
    Public Sub ShowMessageDetail(ByVal strJobID As String, Optional ByVal sStatus As String = "")
        Try
            m_strJobID = strJobID
            Me.Text = "View Job : " & m_strJobID
            lblTitle.Text = "Job ID : " & m_strJobID
            m_status = sStatus
            Me.Show()

        Catch ex As Exception
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the first row that joins the job to its room. The job's own sEmail (field 3) takes
    ''' precedence over the room's Email (field 2). Returns "roomNo remarks~~~address", or "" when
    ''' neither address exists or the query fails.
    ''' </summary>
    Private Function GetGuestEmailAddress(ByVal sJobID As String) As String
        Dim strSQL As String = ""

        Dim objRS As New ADODB.Recordset
        Try
            ' The filter on tbJobMaster.nJobID means only jobs whose room number matches a Room
            ' row are returned.
            strSQL = "Select tbJobMaster.sRoomNo,tbJobMaster.sRemarks,Room.Email,tbJobMaster.sEmail from Room LEFT OUTER Join tbJobMaster On Room.RoomNo = tbJobMaster.sRoomNo " &
                     "Where tbJobMaster.nJobID =" & ToJobIdLiteral(sJobID)

            If ExecRS(strSQL, objRS) Then
                If Not IsDBNull(objRS.Fields(3).Value) Then 'email from job scheduler
                    GetGuestEmailAddress = objRS.Fields(0).Value & " " & objRS.Fields(1).Value & "~~~" & objRS.Fields(3).Value
                ElseIf Not IsDBNull(objRS.Fields(2).Value) Then
                    GetGuestEmailAddress = objRS.Fields(0).Value & " " & objRS.Fields(1).Value & "~~~" & objRS.Fields(2).Value
                Else
                    GetGuestEmailAddress = ""
                End If
                objRS.Close()
                objRS = Nothing
                Exit Function
            Else
                GetGuestEmailAddress = ""
            End If


        Catch ex As Exception
            DisplayMessage(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        Finally
            ' Closes the recordset on the exception paths. The success path has already closed it
            ' and set it to Nothing.
            If objRS IsNot Nothing AndAlso objRS.State = ADODB.ObjectStateEnum.adStateOpen Then objRS.Close()
        End Try
    End Function

    ''' <summary>
    ''' Parses the ID as an invariant-culture Long and returns its canonical digits, so " 0042"
    ''' becomes "42". Input that is not numeric or is out of range throws.
    ''' </summary>
    Private Shared Function ToJobIdLiteral(ByVal sJobID As String) As String
        Return Long.Parse(sJobID, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
