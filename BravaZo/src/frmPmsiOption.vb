''' <summary>
''' Lets the user set three PMSi options kept as name/value rows in tbCCSsetting: which check-out
''' notification is used, escalation alerts, and replying OK to finished jobs. On load, the form
''' localises its captions, fills the notification list, then reads every settings row and sets the
''' controls from the three names it recognises. On save, it writes each option separately, updating
''' an existing row or inserting a new one. It then warns that a service restart is needed, logs the
''' change and closes.
''' </summary>
Public Class frmPmsiOption
    Private Sub ApplyLanguage()
        Try
            ' Only the two Chinese variants are translated; for any other language value the
            ' designer captions stay as they are.
            If iLanguage = Common.language.Chinese Then
                Me.Text = "PMSi选项"
                GroupBox1.Text = "发送入住或退房"
                GroupBox2.Text = "PMSi按房间分配"
                CheckBox1.Text = "通知入住"
                CheckBox2.Text = "通知退房"
                CheckBox3.Text = "通知客人资料更改"
                CheckBox4.Text = "通知换房"
                CheckBox5.Text = "基於VIP发送消息"
                chkAlert.Text = "升级提示给发送者（屏幕弹出）"
                chkReplyOK.Text = "传回消息给完成的任务OK#jodID"
                Label1.Text = "VIP代码"
                Label2.Text = "VIP代码"
                Label3.Text = "VIP代码"
                Label4.Text = "VIP代码"
                Label5.Text = "退房通知"
                Button1.Text = "储存"
            ElseIf iLanguage = Common.language.ChineseTraditional Then
                Me.Text = "PMSi選項"
                GroupBox1.Text = "傳送入住或退房"
                GroupBox2.Text = "PMSi依房間分配"
                CheckBox1.Text = "通知入住"
                CheckBox2.Text = "通知退房"
                CheckBox3.Text = "通知住客資料更改"
                CheckBox4.Text = "通知換房"
                CheckBox5.Text = "基於VIP發送訊息"
                chkAlert.Text = "升級提示給傳送者（螢幕彈出）"
                chkReplyOK.Text = "傳回消息給完成的工作OK#jodID"
                Label1.Text = "VIP編號"
                Label2.Text = "VIP編號"
                Label3.Text = "VIP編號"
                Label4.Text = "VIP編號"
                Label5.Text = "退房通知"
                Button1.Text = "儲存"
            End If
        Catch ex As Exception
            ' The error text is prefixed with the class and method names so the source of a
            ' failure can be found from the message alone.
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name _
          & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub frmPmsiOption_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim rs As New ADODB.Recordset
            Dim strSQL As String
            ApplyLanguage()
            ' The items are added before the settings are read because the stored
            ' Send_CheckoutAssignRoom value is used as a list index: 0 selects AssignRoom and 1
            ' selects DutyRoster.
            cboCONotification.Items.Add("AssignRoom")
            cboCONotification.Items.Add("DutyRoster")
            strSQL = "select * from tbCCSsetting"
            If ExecRS(strSQL, rs) Then
                Try
                If Not rs.EOF Then
                    Do While Not rs.EOF
                        ' Field 1 holds the setting name and field 2 its value. Rows with any
                        ' other name are ignored.
                        If rs.Fields(1).Value.trim = "EscalationAlert" Then
                            ' The stored value converts straight to the CheckState enum, so 0
                            ' gives Unchecked, 1 gives Checked and 2 gives Indeterminate.
                            chkAlert.CheckState = rs.Fields(2).Value
                        ElseIf Trim(rs.Fields(1).Value) = "Send_CheckoutAssignRoom" Then
                            cboCONotification.SelectedIndex = rs.Fields(2).Value

                        ElseIf rs.Fields(1).Value.trim = "ReplyJobOK" Then
                            chkReplyOK.CheckState = rs.Fields(2).Value
                        End If
                        rs.MoveNext()

                    Loop
                End If
                Finally
                    ' This runs only when ExecRS succeeded, and it closes the recordset even if
                    ' reading a row throws. The outer Catch then reports the error.
                    rs.Close()
                End Try
                rs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name _
          & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim strSQL As String = ""
            Dim xstr As String = ""
            If RecExist("setting_name", "tbCCSsetting", "setting_name='Send_CheckoutAssignRoom'") Then
                ' An existing row stores index 0 as '0' and any other index as '1'.
                If cboCONotification.SelectedIndex = 0 Then
                    strSQL = "Update tbCCSsetting set setting_value='0' " _
                    & "where setting_name='Send_CheckoutAssignRoom'"
                Else
                    strSQL = "Update tbCCSsetting set setting_value='1' " _
                    & "where setting_name='Send_CheckoutAssignRoom'"
                End If

            Else
                strSQL = "Insert into tbCCSsetting (setting_name,setting_value) VALUES ('"
                ' A new row stores the raw SelectedIndex, so the value depends on the selection.
                ' For example, nothing selected gives '-1'.
                strSQL = strSQL & "Send_CheckoutAssignRoom','" & cboCONotification.SelectedIndex & "')"
            End If
            If Not ExecQuery(strSQL, xstr) Then
                ' A failed write is only reported, with its SQL, and the next setting is still
                ' saved.
                DisplayMessage(Me.Name & " Add : " & strSQL, "Err")
            End If

            If RecExist("setting_name", "tbCCSsetting", "setting_name='EscalationAlert'") Then
                If chkAlert.CheckState = CheckState.Unchecked Then
                    strSQL = "Update tbCCSsetting set setting_value='0' " _
                    & "where setting_name='EscalationAlert'"
                Else
                    strSQL = "Update tbCCSsetting set setting_value='1' " _
                    & "where setting_name='EscalationAlert'"
                End If

            Else
                strSQL = "Insert into tbCCSsetting (setting_name,setting_value) VALUES ('"
                ' As with the notification, an insert stores the numeric CheckState as it is,
                ' while the update above maps any state other than Unchecked to '1'.
                strSQL = strSQL & "EscalationAlert','" & chkAlert.CheckState & "')"
            End If
            If Not ExecQuery(strSQL, xstr) Then
                DisplayMessage(Me.Name & " Add : " & strSQL, "Err")
            End If
            If RecExist("setting_name", "tbCCSsetting", "setting_name='ReplyJobOK'") Then
                If chkReplyOK.CheckState = CheckState.Unchecked Then
                    strSQL = "Update tbCCSsetting set setting_value='0' " _
                    & "where setting_name='ReplyJobOK'"
                Else
                    strSQL = "Update tbCCSsetting set setting_value='1' " _
                    & "where setting_name='ReplyJobOK'"
                End If

            Else
                strSQL = "Insert into tbCCSsetting (setting_name,setting_value) VALUES ('"
                strSQL = strSQL & "ReplyJobOK','" & chkReplyOK.CheckState & "')"
            End If
            If Not ExecQuery(strSQL, xstr) Then
                DisplayMessage(Me.Name & " Add : " & strSQL, "Err")
            End If
            ' This warning is shown whether or not the individual writes succeeded.
            MessageBox.Show("You are required to restart the VelranexServer service in order to take effect for some of the changes you made.", "Restart Service", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The log records the selected list text and the two checkbox captions.
            DisplayMessage("PMSi Option modified:" & cboCONotification.Text & "-" & Trim(chkAlert.Text) & "," & Trim(chkReplyOK.Text), "")
            ' If an exception occurs earlier, the Catch below runs instead, the remaining settings
            ' are not saved and the form stays open.
            Me.Close()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name _
          & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
End Class
