' Shows one job's details and lets the user reassign it to a paging-group member chosen from a
' list that a department filter can narrow. ShowMessageDetail must be called first: it stores the
' job ID, fills the labels from tbJobMaster through RefreshJobDetail and then shows the form,
' which runs Load. Load applies the language, fills the member list and then the department list,
' whose selection event refills the member list. Button1 logs a follow-up row, updates the job's
' assignment, reloads the main form's jobs and queues a "New" message for the new assignee.
Imports ADODB
Public Class frmAssignJob
    Private m_strJobID As String
    ''' <summary>
    ''' Because Load runs on Me.Show after RefreshJobDetail, the Chinese captions set here replace
    ''' the window title and the Label4/Label9 captions that RefreshJobDetail chose. For any other
    ''' language the captions from RefreshJobDetail stay.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "重新分配任务"
                Me.GroupBox2.Text = "重新分配到"
                Me.GroupBox5.Text = "信息"
                Me.Job.Text = "任务"
                Me.Label1.Text = "加入日期"
                Me.Label2.Text = "任务要求者"
                Me.Label3.Text = "任务类型"
                Me.Label4.Text = "房间号码"
                Me.Label5.Text = "分配给"
                Me.Label6.Text = "完工者"
                Me.Label7.Text = "发送者"
                Me.Label8.Text = "状态"
                Me.Label9.Text = "分机号码"
                Me.Label10.Text = "完成日期"
                Me.Label11.Text = "接收者"
                Me.Label12.Text = "部门"
                Me.Button1.Text = "更新"
            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "重新分配工作"
                Me.GroupBox2.Text = "重新分配到"
                Me.GroupBox5.Text = "資訊"
                Me.Job.Text = "工作"
                Me.Label1.Text = "加入日期"
                Me.Label2.Text = "工作要求者"
                Me.Label3.Text = "工作類型"
                Me.Label4.Text = "房間號碼"
                Me.Label5.Text = "分配給"
                Me.Label6.Text = "完工者"
                Me.Label7.Text = "傳送者"
                Me.Label8.Text = "狀態"
                Me.Label9.Text = "分機號碼"
                Me.Label10.Text = "完成日期"
                Me.Label11.Text = "接收者"
                Me.Label12.Text = "部門"
                Me.Button1.Text = "更新"
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub frmAssignJob_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ApplyLanguage()
            Call ReloadMobile()
            ReloadDept()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub
    ''' <summary>
    ''' Fills cboRunner with one entry per tbPagingGroup row, in the form
    ''' "sPagingName||sCallingNo;sPagerNo". Button1_Click splits the selected entry at these
    ''' markers, so the format here and the parsing there must change together. An empty key lists
    ''' every row; otherwise only rows of that department are listed, with quotes doubled for the
    ''' SQL literal.
    ''' </summary>
    Private Sub ReloadMobile(Optional ByVal key As String = "")
        Dim strSql As String
        Dim rs As New Recordset

        Try
            cboRunner.Items.Clear()
            If key = "" Then
                strSql = "select sPagerNo,sCallingNo,sPagingName from tbPagingGroup order by sPagingName"
            Else
                strSql = "select sPagerNo,sCallingNo,sPagingName from tbPagingGroup where sDepartment ='" & Replace(key, "'", "''") & "' order by sPagingName"
            End If
            If ExecRS(strSql, rs) Then
                While Not rs.EOF
                    Me.cboRunner.Items.Add(rs(2).Value & "||" & rs(1).Value & ";" & rs(0).Value)
                    rs.MoveNext()
                End While
                rs.Close()
                rs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' The "*" entry is always added first, and "*" means no department filter. Null or empty
    ''' department values are skipped.
    ''' </summary>
    Private Sub ReloadDept()
        Dim strSql As String
        Dim rs As New Recordset
        Try
            strSql = "select distinct sDepartment from tbPagingGroup order by sDepartment"
            Me.cboDept.Items.Clear()
            Me.cboDept.Items.Add("*")
            If ExecRS(strSql, rs) Then
                If Not rs.EOF Then
                    While Not rs.EOF
                        If Not IsDBNull(rs(0).Value) AndAlso Not String.IsNullOrEmpty(rs(0).Value) Then
                            Me.cboDept.Items.Add(rs(0).Value)
                        End If

                        rs.MoveNext()
                    End While
                End If
                rs.Close()
            End If
            rs = Nothing
            ' Selecting index 0 raises SelectedIndexChanged, which reloads cboRunner unfiltered.
            ' The member list is therefore filled twice during Load.
            Me.cboDept.SelectedIndex = 0
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Entry point for callers. m_strJobID must be set here before Button1 or RefreshJobDetail can
    ''' run.
    ''' </summary>
    Public Sub ShowMessageDetail(ByVal strJobID As String)
        Try
            m_strJobID = strJobID
            Me.Text = "View Job : " & m_strJobID
            lblTitle.Text = "Job ID : " & m_strJobID
            RefreshJobDetail()
            Me.Show()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Parses the stored ID as a whole number with invariant culture and gives it back in canonical
    ''' form, so " 42 " becomes "42". Callers put this value into SQL without quotes, so only digits
    ''' with an optional sign can reach the text. Non-numeric or out-of-range input throws, and the
    ''' caller's Catch reports it before any SQL runs.
    ''' </summary>
    Private Function JobIdValue() As String
        Return Long.Parse(m_strJobID, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub RefreshJobDetail()
        Dim strSql As String
        Dim rs As New Recordset


        Try
            Dim strJobID As String = JobIdValue()
            ' Fields are read by ordinal from SELECT * over both joined tables. Changing either
            ' table's column order or the join shifts every rs(n) below.
            strSql = "SELECT * FROM tbJobMaster left outer JOIN tbPagingGroup on tbJobMaster.sSettledBy = tbPagingGroup.sCallingNo  "
            strSql = strSql & "  where nJobID = " & strJobID

            If ExecRS(strSql, rs) Then
                If Not rs.EOF Then
                    ' Four cases for the creator label. If GetPagedName finds nothing, the label
                    ' shows the raw rs(3), prefixed by rs(20) and " - " when rs(20) has text. If a
                    ' name is found and rs(20) has text, the label is rs(20) - name. If a name is
                    ' found but rs(20) is empty, the label falls back to the raw rs(3).
                    If String.IsNullOrEmpty(GetPagedName(rs(3).Value)) Then
                        If String.IsNullOrEmpty(rs(20).Value) Then
                            lblAddedUser.Text = rs(3).Value
                        Else
                            lblAddedUser.Text = rs(20).Value & " - " & rs(3).Value
                        End If
                    Else
                        If String.IsNullOrEmpty(rs(20).Value) Then
                            lblAddedUser.Text = rs(3).Value
                        Else
                            lblAddedUser.Text = rs(20).Value & " - " & GetPagedName(rs(3).Value)
                        End If
                    End If

                    ' When the requester column says "CommonArea", the room and extension fields
                    ' are captioned as location and floor instead.
                    If rs(7).Value = "CommonArea" Then
                        Me.Label4.Text = "Location ID"
                        Me.Label9.Text = "Floor"
                    Else
                        Me.Label4.Text = "Room No"
                        Me.Label9.Text = "Ext No"
                    End If


                    lblAddedDate.Text = rs(2).Value
                    lblRequestedBy.Text = rs(7).Value
                    lblJobType.Text = rs(8).Value & " - " & GetJobType(rs(8).Value)
                    lblRoomNo.Text = rs(5).Value
                    lblExtNo.Text = rs(6).Value
                    lblAssignTo.Text = rs(11).Value
                    lblStatus.Text = GetJobStatus(rs(4).Value)
                    lblSettledBy.Text = rs(14).Value & " - " & rs(32).Value
                    ' IIf evaluates both branches, which is harmless here because ToString turns a
                    ' DBNull value into an empty string.
                    lblDateSettled.Text = IIf(String.IsNullOrEmpty(rs(15).Value.ToString), "", rs(15).Value.ToString)


                    txtMessage.Text = rs(13).Value
                    lblJobCode.Text = rs("sJobCode").Value
                    lblGuestName.Text = rs("sGuestName").Value

                    ' Rebuilt on every refresh, replacing any earlier list. It holds seven entries
                    ' in a fixed order. The last entry is a filter expression on the follow-up
                    ' table, for example "{tbJobFollowUp.nJobID} = 42".
                    GetJobParameters = New List(Of String)
                    GetJobParameters.Add(lblRoomNo.Text)
                    GetJobParameters.Add(lblRoomNo.Text)
                    GetJobParameters.Add(lblDateSettled.Text)
                    GetJobParameters.Add(txtMessage.Text)
                    GetJobParameters.Add(lblStatus.Text)
                    GetJobParameters.Add(rs("nPicture").Value)
                    GetJobParameters.Add("{tbJobFollowUp.nJobID} = " & strJobID)

                End If
                rs.Close()
                rs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim strSql As String

        Dim strMobile As String


        Dim strDept As String
        Dim strResident As String
        Dim strMessage As String = ""

        Try
            Dim strJobID As String = JobIdValue()
            ' With the ReloadMobile format, the entry "Ann||5551;P7" yields strDept "Ann",
            ' strMobile "5551" (the piece between "||" and ";") and strResident "P7". If nothing
            ' is selected, all three come from an empty or typed cboRunner text.
            strDept = Before(cboRunner.Text, "||")

            strResident = After(cboRunner.Text, ";")
            strMobile = After(cboRunner.Text, "||")
            strMobile = Before(strMobile, ";")

            ' The follow-up row records who reassigned the job, from whom and to whom. Its
            ' timestamp is written with invariant culture so the literal keeps a fixed yyyy-MM-dd
            ' HH:mm:ss form on any locale.
            strSql = "INSERT into tbJobFollowUp (nJobId, sAddedBy, dtAddedDate, nStatus, sRemarks, nIsNew) values "
            strSql = strSql & "(" & strJobID & ","
            strSql = strSql & "'" & Replace(g_UserID, "'", "''") & "','"
            strSql = strSql & Now.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "',"
            strSql = strSql & "1,"
            strSql = strSql & "'ReAssign Job " & strJobID & " By:" & Replace(g_UserID, "'", "''") & " From : " & Replace(lblAssignTo.Text, "'", "''") & " To : " & Replace(strDept, "'", "''") & "',"
            strSql = strSql & "0)"

            ' A failed statement is only reported. Execution continues to the update and the
            ' notification, and the confirmation message below is shown regardless.
            If Not ExecQuery(strSql, strMessage) Then
                DisplayMessage(Me.Name & " Add : " & strSql, "Err")
            End If

            strSql = "update tbJobMaster set sAssignToUser='" & Replace(strResident, "'", "''") & "',sAssignToDept='" & Replace(strDept, "'", "''") & "'"
            strSql = strSql & ",sMobileNo ='" & Replace(strMobile, "'", "''") & "' where nJobID = " & strJobID
            If Not ExecQuery(strSql, strMessage) Then
                DisplayMessage(Me.Name & " Add : " & strSql, "Err")
            End If
            DisplayMessage("Job ReAssigned to " & strResident & " for JobID:" & m_strJobID, "")

            ' Refreshes the main form's job list so the new assignee appears there before this
            ' form closes.
            frmMain.ReloadJob()

            Dim msg As String = ""
            Dim sqlcmd As String = ""

            Dim expiryTime As Long
            expiryTime = GetExpiryTime(lblJobCode.Text)

            ' Line breaks are removed from the message body before formatting. The expiry comes
            ' from the job code shown on the form.
            msg = FormatSMS("New", m_strJobID, lblRoomNo.Text, lblGuestName.Text, "", "", "", txtMessage.Text.Replace(vbCrLf, ""), expiryTime)

            ' Picks the message store. When the setting is 0, the row goes to gcm_message through
            ' ExecQueryGCM, addressed by the calling number. Otherwise it goes to tbGCMMessage
            ' through ExecQuery, addressed by the pager value. The N'' literals keep non-ASCII
            ' text, such as the Chinese captions, intact.
            If iVELRANEXServer = 0 Then
                sqlcmd = "Insert into gcm_message (user,type,jobid,messageid,message,includePhoto) VALUES ('"
                sqlcmd = sqlcmd + Replace(strMobile.Replace(vbCrLf, ""), "'", "''") & "','New',' ','" & strJobID & "',N'" & Replace(msg, "'", "''") & "','0')"
                If Not ExecQueryGCM(sqlcmd) Then
                    DisplayMessage("Failed to insert into GCM:", "Err")
                End If

            Else
                sqlcmd = "insert into tbGCMMessage (sType,JobID,userPaged,sAddedBy,sMessage,nPicture) VALUES ("
                sqlcmd = sqlcmd + "'New'," & strJobID & ","
                sqlcmd = sqlcmd + "N'" & Replace(strResident.Replace(vbCrLf, ""), "'", "''") & "',"
                sqlcmd = sqlcmd + "N'" & Replace(g_UserID, "'", "''") & "',"
                sqlcmd = sqlcmd + "N'" & Replace(msg, "'", "''") & "',"
                sqlcmd = sqlcmd + "0)"

                If Not ExecQuery(sqlcmd, strMessage) Then
                    DisplayMessage(Me.Name & " Add : " & sqlcmd, "Err")
                End If

            End If


            ' The form closes only when no exception occurred. On an exception it stays open after
            ' the error is displayed.
            Me.Close()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub


    ''' <summary>
    ''' "*" reloads all members. Any other text filters by that department.
    ''' </summary>
    Private Sub cboDept_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDept.SelectedIndexChanged
        Try
            If cboDept.Text = "*" Then
                ReloadMobile()
            Else
                ReloadMobile(cboDept.Text)
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

End Class
