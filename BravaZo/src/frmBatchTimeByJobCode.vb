' Creates and bulk-updates per-job-code expiry timer rows in tbJobExpireByJob, one row per job
' code and level. On load, the form sets localized captions, fills the job-type and level combos
' from distinct table values, and lists the existing rows. The create button inserts rows only for
' job codes of the chosen type that have no row at the chosen level yet. The update button writes
' a new timer value to every checked row by ID. Both actions then reload this list and call
' frmExpiryTime.ReloadExpireByJob so the other form shows the same data.
Imports MySql.Data.MySqlClient
Public Class frmBatchTimeByJobCode
    Private Sub ApplyLanguage()
        Try
            ' Only the two Chinese variants are handled; any other language keeps the designer
            ' captions. Only list columns 2 to 5 are renamed, so columns 0 and 1 keep their
            ' designer headers.
            If (iLanguage = language.Chinese) Then
                Me.Text = "基于任务代码创建/更新升级时间"
                Me.TabPage1.Text = "创建"
                Me.TabPage2.Text = "更新"
                Me.Label1.Text = "任务类型"
                Me.Label2.Text = "层级"
                Me.Label3.Text = "升级时间"
                Me.Button1.Text = "创建"
                Me.lstJobCode.Columns(2).Text = "项目代码"
                Me.lstJobCode.Columns(3).Text = "描述"
                Me.lstJobCode.Columns(4).Text = "层级"
                Me.lstJobCode.Columns(5).Text = "时间"
                Me.Label4.Text = "升级时间（分钟）"
                Me.Button2.Text = "更新"
            ElseIf (iLanguage = language.ChineseTraditional) Then
                Me.Text = "基於工作編號建立/更新升級時間"
                Me.TabPage1.Text = "建立"
                Me.TabPage2.Text = "更新"
                Me.Label1.Text = "工作類型"
                Me.Label2.Text = "層級"
                Me.Label3.Text = "升級時間"
                Me.Button1.Text = "建立"
                Me.lstJobCode.Columns(2).Text = "項目編號"
                Me.lstJobCode.Columns(3).Text = "描述"
                Me.lstJobCode.Columns(4).Text = "層級"
                Me.lstJobCode.Columns(5).Text = "時間"
                Me.Label4.Text = "升級時間（分鐘）"
                Me.Button2.Text = "更新"
            End If
        Catch ex As Exception
            DisplayMessage(Me.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub frmBatchTimeByJobCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ApplyLanguage()
            ReloadCombo()
            ReloadJobCode()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Both combos are cleared first and filled in SQL order with distinct values, so they stay
    ''' empty when ExecRS returns False.
    ''' </summary>
    Private Sub ReloadCombo()
        Dim sSQL As String
        Dim rs As New ADODB.Recordset
        Try
            Me.cboJobType.Items.Clear()
            sSQL = "select distinct sJobType from tbJobDetail order by sJobType"
            If Common.ExecRS(sSQL, rs) = True Then
                If rs.EOF = False Then
                    While rs.EOF = False
                        Me.cboJobType.Items.Add(rs.Fields(0).Value)
                        rs.MoveNext()
                    End While
                End If
                rs = Nothing
            End If
            Me.cboLevel.Items.Clear()
            ' Levels come from tbExpirylevel, not from rows already in tbJobExpireByJob, so a
            ' level can be offered before any job code uses it.
            sSQL = "select distinct nExpireLevel from tbExpirylevel order by nExpireLevel"
            If Common.ExecRS(sSQL, rs) = True Then
                If rs.EOF = False Then
                    While rs.EOF = False
                        Me.cboLevel.Items.Add(rs.Fields(0).Value)
                        rs.MoveNext()
                    End While
                End If
                rs = Nothing
            End If

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub ReloadJobCode(Optional key As String = "")
        Dim sSQL As String
        Dim rs As New ADODB.Recordset
        Try
            Me.lstJobCode.Items.Clear()
            If (key = "") Then
                ' Because of the INNER JOIN, rows whose sJobCode is not in tbJobInput are not
                ' listed. Rows are sorted by code, then by level.
                sSQL = "select tbJobExpireByJob.ID,tbJobExpireByJob.sJobCode,tbJobInput.JobDetail,tbJobExpireByJob.nExpireLevel,tbJobExpireByJob.nExpireTimer "
                sSQL = sSQL & " from tbJobExpireByJob INNER JOIN tbJobInput ON tbJobExpireByJob.sJobCode = tbJobInput.sJobCode order by tbJobExpireByJob.sJobCode,tbJobExpireByJob.nExpireLevel"
            Else
                sSQL = "select tbJobExpireByJob.ID,tbJobExpireByJob.sJobCode,tbJobInput.JobDetail,tbJobExpireByJob.nExpireLevel,tbJobExpireByJob.nExpireTimer "
                sSQL = sSQL & " from tbJobExpireByJob INNER JOIN tbJobInput ON tbJobExpireByJob.sJobCode = tbJobInput.sJobCode order by tbJobExpireByJob.sJobCode,tbJobExpireByJob.nExpireLevel"
            End If
            If Common.ExecRS(sSQL, rs) = True Then
                If rs.EOF = False Then
                    ' The ID selected first is expected in SubItems(1); Button2_Click reads the
                    ' row IDs from there.
                    Call PortToListViewNew(Me.lstJobCode, rs, True, 0)
                    rs.Close()
                Else
                    Me.lstJobCode.Items.Clear()
                End If
                rs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim ret As Boolean
        Dim i As Integer = 0
        Dim iCount As Long = 0
        Dim sInputID As String = ""
        Dim sTemp As String = ""
        Dim sSql As String = ""
        Dim j As Object
        Try
            ' i advances in step with the For Each loop and is used as the index into
            ' CheckedItems. For example, checked IDs 5, 9 and 12 give "(5 ,9 ,12)". With nothing
            ' checked, the list becomes "()".
            For Each j In lstJobCode.CheckedItems
                If iCount = 0 Then
                    sInputID = "(" & lstJobCode.CheckedItems(i).SubItems(1).Text
                Else
                    sInputID = sInputID & " ," & lstJobCode.CheckedItems(i).SubItems(1).Text & ""
                End If
                iCount = iCount + 1
                i = i + 1
            Next
            sInputID = sInputID & ")"

            ' Val reads the leading number of the text ("15min" gives 15, "abc" gives 0), and CLng
            ' turns it into a whole number. The label marks the value as minutes.
            sSql = "Update tbJobExpireByJob Set nExpireTimer = " & CLng(Val(Me.txtExpireTime1.Text)) & " Where ID in " & sInputID
            ret = Common.ExecQuery(sSql, sTemp)
            ' A failed ExecQuery logs the full SQL text as an error, but the code goes on to the
            ' summary and the reloads.
            If (ret = False) Then
                DisplayMessage(Me.Name & " Add : " & sSql, "Err")
            End If
            ' iCount is the number of checked items, not the number of rows the database changed.
            DisplayMessage(iCount & " Batch updated for Job expiry by Job Duration:" & Me.txtExpireTime1.Text, "")
            ReloadJobCode()
            ' Refreshes the other form so it shows the new timers.
            frmExpiryTime.ReloadExpireByJob("")
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sSQL As String
        Dim rs As ADODB.Recordset
        Dim iCount As Integer
        Try
            rs = New ADODB.Recordset
            Dim sTemp As String = ""
            ' CInt throws on a non-numeric job type, which lands in the Catch so nothing is
            ' inserted. Only the first character of sJobCode is compared, so only single-digit job
            ' types can match.
            ' The codes of the type come from tbJobInput; those that already have a row at this
            ' level are left out, so only the missing rows are created.
            sSQL = "select distinct sJobCode from tbJobInput where LEFT(sJobCode,1) = '" & CInt(Me.cboJobType.Text) & "' AND sJobCode not in (select sJobCode from tbJobExpireByJob where nExpireLevel = " & CLng(Val(Me.cboLevel.Text)) & ") order by sJobCode"
            ' The select finds only the missing codes, so running the create again with the same
            ' type and level inserts nothing and reports 0.
            If Common.ExecRS(sSQL, rs) = True Then
                If rs.EOF() = False Then
                    While rs.EOF = False
                        ' Each code gets its own INSERT. The level and timer are parsed with Val
                        ' and CLng in the same way as in the update, so blank inputs store 0.
                        sSQL = "Insert into tbJobExpireByJob (sJobCode,nExpireLevel,nExpireTimer) VALUES ('"
                        ' Single quotes in the code are doubled and surrounding spaces trimmed
                        ' before the code is placed in the SQL literal.
                        sSQL = sSQL & Replace(Trim(rs.Fields(0).Value), "'", "''") & "'," & CLng(Val(Me.cboLevel.Text)) & ","
                        sSQL = sSQL & CLng(Val(Me.txtExpireTime.Text)) & ")"
                        ' Only inserts that ExecQuery reports as successful are counted, so a
                        ' partial failure shows a smaller total.
                        If (ExecQuery(sSQL, sTemp) = True) Then
                            iCount = iCount + 1
                        End If
                        rs.MoveNext()
                    End While
                End If
                rs = Nothing
                ' The count is shown in a message box and also passed to DisplayMessage, and both
                ' reloads happen only when the select itself succeeded.
                MsgBox(iCount & " records created")
                DisplayMessage(iCount & " Batch created for Job expiry by Job", "")
                ReloadJobCode()
                frmExpiryTime.ReloadExpireByJob("")
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
End Class
