' Lets the user pick one row from either the job table or the location table, chosen by the shared
' iSearchItem value. The picked code and text go back through the shared sSearchCode and
' sSearchItem. On load the captions are localized and the full list is shown. Each edit of the
' search box, an Enter press or the button re-runs the query as a contains-match on the trimmed
' text. Picking a row stores its two columns and closes the form, so callers read the shared
' values after it is gone.
Imports System.Reflection

Public Class frmSearchItems
    ''' <summary>
    ''' Runs on every keystroke, so the list narrows as the user types; Enter and the button repeat
    ''' the same query.
    ''' </summary>
    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        ReloadJob(txtSearch.Text)
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ReloadJob(txtSearch.Text)
        End If
    End Sub
    ''' <summary>
    ''' Any iSearchItem value other than 1 or 2 leaves the list as it was, and any failure is shown
    ''' through DisplayMessage instead of being thrown.
    ''' </summary>
    Private Sub ReloadJob(Optional key As String = "")
        Dim sqls As String
        Dim objrs As New ADODB.Recordset
        Try
            If (iSearchItem = 1) Then
                If (txtSearch.Text <> "") Then
                    ' Quotes are doubled so the text stays inside the N'...' literal: typing
                    ' O'Neil gives Like N'%O''Neil%', which matches any detail containing it;
                    ' blank text takes the unfiltered branch.
                    sqls = "select sjobcode,jobdetail from tbJobInput where JobDetail Like N'%" & Replace(Trim(txtSearch.Text), "'", "''") & "%' ORDER BY sJobCode"
                Else
                    sqls = "select sjobcode,jobdetail from tbJobInput ORDER BY sJobCode"
                End If
                ' Cleared before the query runs, so old rows are gone even when ExecRS fails.
                lstJob.Items.Clear()
                If (ExecRS(sqls, objrs) = True) Then
                    If (objrs.EOF = False) Then
                        PortToListViewNew(lstJob, objrs, True, 0)
                        objrs.Close()
                    Else
                        lstJob.Items.Clear()
                    End If

                    objrs = Nothing
                    Exit Sub
                End If
            ElseIf iSearchItem = 2 Then
                If (txtSearch.Text <> "") Then
                    sqls = "select LocationID,location from tbLocation where location Like N'%" & Replace(Trim(txtSearch.Text), "'", "''") & "%' ORDER BY LocationID"
                Else
                    sqls = "select  LocationID,location from tbLocation ORDER BY LocationID"
                End If
                lstJob.Items.Clear()
                If (ExecRS(sqls, objrs) = True) Then
                    If (objrs.EOF = False) Then
                        PortToListViewNew(lstJob, objrs, True, 0)
                        objrs.Close()
                    Else
                        lstJob.Items.Clear()
                    End If

                    objrs = Nothing
                End If
            End If
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Only the two Chinese settings change captions; any other language keeps the designer text.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "搜索项目"
                GroupBox1.Text = "搜索"
                GroupBox2.Text = "列表"
                Label1.Text = "任务关键字"
                Button1.Text = "查找"

                lstJob.Columns(1).Text = "代码"
                lstJob.Columns(2).Text = "描述"
            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "搜尋項目"
                GroupBox1.Text = "搜尋"
                GroupBox2.Text = "清單"
                Label1.Text = "工作關鍵字"
                Button1.Text = "尋找"

                lstJob.Columns(1).Text = "編號"
                lstJob.Columns(2).Text = "描述"
            End If
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub
    Private Sub frmSearchItems_Load(sender As Object, e As EventArgs) Handles Me.Load
        ApplyLanguage()
        ReloadJob("")
    End Sub

    Private Sub lstJob_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstJob.SelectedIndexChanged
        Try
            Dim x As Integer
            If lstJob.FocusedItem Is Nothing Then Exit Sub
            x = lstJob.FocusedItem.Index
            lstJob.Items.Item(x).Focused = True
            ' Subitems 1 and 2 are the code and description columns labelled in ApplyLanguage;
            ' both are stored before Close because the caller reads them afterwards.
            sSearchCode = lstJob.Items(x).SubItems(1).Text
            sSearchItem = lstJob.Items(x).SubItems(2).Text
            Me.Close()
            Exit Sub
        Catch ex As Exception
            DisplayMessage(MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ReloadJob(txtSearch.Text)
    End Sub

End Class
