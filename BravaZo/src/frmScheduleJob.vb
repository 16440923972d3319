' Maintains preventive-maintenance schedule rows in table tbPM through one form. On load it sets
' up the pickers and fixed combo lists, fills the job-code and category lists from tbJobInput and
' tbPM, and then ReloadSchedule copies every tbPM row into the list view. Selecting a list row
' copies its subitems back into the detail controls by fixed position, so the list's column order
' and the indexes read in the selection handler must stay in step. The add, update and delete
' buttons build SQL by string concatenation, quote text through SqlText and run it with ExecQuery,
' then reload the list and combo lists. The radio buttons switch the location list between rooms
' and common areas, and the picture boxes pass values to and from a search dialog through the
' shared variables iSearchItem, sSearchCode and sSearchItem.
Option Explicit On
Imports ADODB
Imports System.Windows.Forms

Public Class frmScheduleJob

    ''' <summary>
    ''' Replaces designer captions only for the two Chinese settings; any other language keeps the
    ''' designer text. Columns 0, 1 and 4 keep their captions, and the indexes used here are the
    ''' same subitem positions the selection handler reads.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "预防性维护设置"
                GroupBox1.Text = "明细"
                GroupBox2.Text = "列表"
                Label1.Text = "分类"
                Label2.Text = "任务代码"
                Label3.Text = "状态"
                Label4.Text = "位置"
                Label5.Text = "间隔类型"
                Label6.Text = "间隔"
                Label7.Text = "开始时间"
                Label8.Text = "到期时间"
                lstSchedule.Columns(2).Text = "分类"
                lstSchedule.Columns(3).Text = "任务代码"
                lstSchedule.Columns(5).Text = "位置"
                lstSchedule.Columns(6).Text = "状态"
                lstSchedule.Columns(7).Text = "已创建"
                lstSchedule.Columns(8).Text = "间隔类型"
                lstSchedule.Columns(9).Text = "间隔"
                lstSchedule.Columns(10).Text = "开始"
                lstSchedule.Columns(11).Text = "下次执行"
                lstSchedule.Columns(12).Text = "上次执行"
                lstSchedule.Columns(13).Text = "到期"
                RadioButton1.Text = "房间"
                RadioButton2.Text = "公共区域"
                Button1.Text = "添加"
                Button2.Text = "更新"
                Button3.Text = "删除"
                Button4.Text = "打印"
            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "預防性維護設定"
                GroupBox1.Text = "詳細資料"
                GroupBox2.Text = "清單"
                Label1.Text = "分類"
                Label2.Text = "工作編號"
                Label3.Text = "狀態"
                Label4.Text = "位置"
                Label5.Text = "間隔類型"
                Label6.Text = "間隔"
                Label7.Text = "開始時間"
                Label8.Text = "到期時間"
                lstSchedule.Columns(2).Text = "分類"
                lstSchedule.Columns(3).Text = "工作編號"
                lstSchedule.Columns(5).Text = "位置"
                lstSchedule.Columns(6).Text = "狀態"
                lstSchedule.Columns(7).Text = "已建立"
                lstSchedule.Columns(8).Text = "間隔類型"
                lstSchedule.Columns(9).Text = "間隔"
                lstSchedule.Columns(10).Text = "開始"
                lstSchedule.Columns(11).Text = "下次執行"
                lstSchedule.Columns(12).Text = "上次執行"
                lstSchedule.Columns(13).Text = "到期"
                RadioButton1.Text = "房間"
                RadioButton2.Text = "公共區域"
                Button1.Text = "新增"
                Button2.Text = "更新"
                Button3.Text = "刪除"
                Button4.Text = "列印"
            End If
        Catch ex As Exception
            ' Every handler in the form reports errors the same way, prefixing the class and
            ' method name, e.g. "frmScheduleJob-ApplyLanguage :" followed by the exception
            ' message.
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' The two time pickers show only hours, minutes and seconds. The date part comes from the
    ''' separate DTStartDate and DTExpireDate pickers, and the two are joined into one text value
    ''' when saving. The defaults of midnight and 23:59:59 today make a new schedule span the whole
    ''' day.
    ''' </summary>
    Private Sub frmScheduleJob_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ApplyLanguage()
            DTStartTime.Format = DateTimePickerFormat.Custom
            DTStartTime.CustomFormat = "HH:mm:ss"
            DTStartTime.Value = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 0, 0, 0)
            DTStartTime.ShowUpDown = True

            DTExpireTime.Format = DateTimePickerFormat.Custom
            DTExpireTime.CustomFormat = "HH:mm:ss"
            DTExpireTime.Value = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 23, 59, 59)
            DTExpireTime.ShowUpDown = True

            ' Whatever text the interval combo holds is stored as-is in the Interval column, and
            ' selecting a row writes the stored text back to it.
            cboInterval.Items.Add("Daily")
            cboInterval.Items.Add("Weekly")
            cboInterval.Items.Add("BiWeekly")
            cboInterval.Items.Add("Monthly")
            cboInterval.Items.Add("Quarterly")
            cboInterval.Items.Add("HalfYearly") 'half-yearly
            cboInterval.Items.Add("Yearly")

            ' Add and Update keep only the first character of this text as the status code, so "1
            ' -Active" is saved as 1. When a row is selected, "1" maps back to index 0 and any
            ' other value maps to index 1.
            cboStatus.Items.Add("1 -Active")
            cboStatus.Items.Add("2 -Inactive")
            cboStatus.SelectedIndex = 0

            ' Uses the same first-character scheme as status: 1 is Fixed and 2 is After
            ' Completion.
            cboIntervalType.Items.Add("1 -Fixed")
            cboIntervalType.Items.Add("2 -After Completion")
            cboIntervalType.SelectedIndex = 0

            LoadComboBox()
            ReloadSchedule()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' The job-code list holds the distinct codes in tbJobInput. The category list holds only
    ''' categories already used in tbPM, so a new category appears only after a row using it is
    ''' saved, because Add, Update and Delete call this method again afterwards. If a query fails,
    ''' its combo is left empty.
    ''' </summary>
    Public Sub LoadComboBox()
        Dim Sql As String
        Dim myRs As Recordset = New Recordset

        Try
            Sql = "select distinct sJobCode from tbJobInput order by sJobCode"
            cboJobCode.Items.Clear()
            If ExecRS(Sql, myRs) Then
                If myRs.EOF <> True Then
                    Do While (myRs.EOF <> True)
                        cboJobCode.Items.Add(myRs(0).Value)
                        myRs.MoveNext()
                    Loop
                End If
                myRs.Close()
                myRs = Nothing
            End If

            Sql = "select distinct Category from tbPM order by Category"
            cboCategory.Items.Clear()
            If ExecRS(Sql, myRs) Then
                If myRs.EOF <> True Then
                    Do While (myRs.EOF <> True)
                        cboCategory.Items.Add(myRs(0).Value)
                        myRs.MoveNext()
                    Loop
                End If
                myRs.Close()
                myRs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' An argument of 1 lists rooms whose GroupID is not 'CommonArea'. Any other value lists only
    ''' the 'CommonArea' rooms, so LoadLocationTable(2) runs the second query. The list is cleared
    ''' first, so it stays empty when the query fails.
    ''' </summary>
    Private Sub LoadLocationTable(ExtOrLocation As Short)
        Dim Sql As String
        Dim myRs As Recordset = New Recordset

        Try
            If ExtOrLocation = 1 Then
                Sql = "select distinct RoomNo from Room where GroupID <> 'CommonArea' order by RoomNo"
            Else
                Sql = "select distinct RoomNo from Room where GroupID = 'CommonArea' order by RoomNo"
            End If
            cboLocation.Items.Clear()
            If ExecRS(Sql, myRs) Then
                If myRs.EOF <> True Then
                    Do While (myRs.EOF <> True)
                        cboLocation.Items.Add(myRs(0).Value)
                        myRs.MoveNext()
                    Loop
                End If
                myRs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' The list is cleared before the query, so it ends up empty on a failed query or an empty
    ''' table. PortToListViewNew fills the columns from the select * result. The selection handler
    ''' expects subitem 1 to hold ID and subitems 2 to 13 to follow the insert order from Category
    ''' through Expire.
    ''' </summary>
    Private Sub ReloadSchedule(Optional key As String = "")
        Dim Sql As String
        Dim myRs As Recordset = New Recordset

        Try
            lstSchedule.Items.Clear()
            If key = "" Then
                Sql = "select * from tbPM order by Category,JobCode"
            Else
                Sql = "select * from tbPM order by Category,JobCode"
            End If
            If ExecRS(Sql, myRs) Then
                If myRs.EOF <> True Then
                    PortToListViewNew(lstSchedule, myRs, True, 0)
                    myRs.Close()
                Else
                    lstSchedule.Items.Clear()
                End If
                myRs = Nothing
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the focused item, not the selection set, so with several rows selected the details
    ''' show whichever row has focus. A LocationType of "0" checks the room button and anything else
    ''' checks common area. Checking a button fires its CheckedChanged handler, which reloads
    ''' cboLocation, and that is why the location text is assigned only afterwards. If the start or
    ''' expiry text is not a date, CDate throws and the exception is reported.
    ''' </summary>
    Private Sub lstSchedule_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSchedule.SelectedIndexChanged
        Dim itmx As Integer

        Try
            If lstSchedule.FocusedItem Is Nothing Then Exit Sub
            itmx = lstSchedule.FocusedItem.Index
            lstSchedule.Items(itmx).Focused = True
            ID.Text = lstSchedule.Items(itmx).SubItems(1).Text
            cboCategory.Text = lstSchedule.Items(itmx).SubItems(2).Text
            cboJobCode.Text = lstSchedule.Items(itmx).SubItems(3).Text
            If lstSchedule.Items(itmx).SubItems(6).Text = "1" Then
                cboStatus.SelectedIndex = 0
            Else
                cboStatus.SelectedIndex = 1
            End If
            If lstSchedule.Items(itmx).SubItems(4).Text = "0" Then
                RadioButton1.Checked = True
                RadioButton2.Checked = False
            Else
                RadioButton1.Checked = False
                RadioButton2.Checked = True
            End If
            cboLocation.Text = lstSchedule.Items(itmx).SubItems(5).Text
            If lstSchedule.Items(itmx).SubItems(8).Text = "1" Then
                cboIntervalType.SelectedIndex = 0
            Else
                cboIntervalType.SelectedIndex = 1
            End If
            cboInterval.Text = lstSchedule.Items(itmx).SubItems(9).Text
            ' The same CommenceDate value fills both pickers; each picker shows only its own part
            ' of it because of its format.
            DTStartDate.Value = CDate(lstSchedule.Items(itmx).SubItems(10).Text)
            DTStartTime.Value = CDate(lstSchedule.Items(itmx).SubItems(10).Text)
            DTExpireDate.Value = CDate(lstSchedule.Items(itmx).SubItems(13).Text)
            DTExpireTime.Value = CDate(lstSchedule.Items(itmx).SubItems(13).Text)

            ' Both labels are looked up again from their tables rather than taken from the list
            ' row.
            lblJobDetail.Text = GetJobDetail(cboJobCode.Text)
            lblLocation.Text = GetLocation(cboLocation.Text)
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Holds the header last clicked for sorting. Its caption carries a "&gt; " or "&lt; " prefix
    ''' that marks the current direction.
    ''' </summary>
    Dim m_SortingColumn As ColumnHeader
    Private Sub lstSchedule_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lstSchedule.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader = lstSchedule.Columns(e.Column)

            ' Figure out the new sorting order.
            Dim sort_order As System.Windows.Forms.SortOrder
            ' The direction is read from the existing prefix. For example, "Category" becomes ">
            ' Category" (ascending); a second click on it finds "> ", switches to descending and
            ' shows "< Category"; a third click goes back to ascending. Substring(2) removes the
            ' two-character prefix before the new one is added.
            If m_SortingColumn Is Nothing Then
                ' New column. Sort ascending.
                sort_order = Windows.Forms.SortOrder.Ascending
            Else
                ' See if this is the same column.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    ' Same column. Switch the sort order.
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = Windows.Forms.SortOrder.Descending
                    Else
                        sort_order = Windows.Forms.SortOrder.Ascending
                    End If
                Else
                    ' New column. Sort ascending.
                    sort_order = Windows.Forms.SortOrder.Ascending
                End If

                ' Remove the old sort indicator.
                m_SortingColumn.Text = _
                    m_SortingColumn.Text.Substring(2)
            End If

            ' Display the new sort order.
            m_SortingColumn = new_sorting_column
            If sort_order = Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If

            ' Create a comparer.
            lstSchedule.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)

            ' Sort.
            lstSchedule.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when the button is unchecked, so the list reloads only on the
    ''' button that has just been checked.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            LoadLocationTable(1)
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            LoadLocationTable(2)
        End If
    End Sub

    Private Sub cboLocation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLocation.SelectedIndexChanged
        lblLocation.Text = GetLocation(CType(cboJobCode.SelectedItem, String))
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a '...' SQL literal; for example, O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function SqlText(sValue As String) As String
        Return Replace(sValue, "'", "''")
    End Function

    ''' <summary>
    ''' Returns JobDetail from the first matching row. It returns an empty string when there is no
    ''' row, when ExecRS fails, or when an exception occurs. Exit Function keeps the value from the
    ''' first row.
    ''' </summary>
    Private Function GetJobDetail(sJobCode As String) As String
        Dim Sql As String
        Dim myRs As Recordset = New Recordset

        Try
            Sql = "select JobDetail from tbJobInput where sJobCode='" & SqlText(sJobCode) & "'"
            GetJobDetail = ""
            If ExecRS(Sql, myRs) Then
                If myRs.EOF <> True Then
                    GetJobDetail = myRs(0).Value
                    myRs.Close()
                    Exit Function
                End If
                myRs = Nothing
            End If
        Catch ex As Exception
            GetJobDetail = ""
        End Try
    End Function

    ''' <summary>
    ''' Queries tbLocation with the trimmed text of cboLocation and briefly shows ".." in the label.
    ''' Callers then overwrite the label with the returned value, which is empty on no match, on
    ''' query failure or on an exception.
    ''' </summary>
    Private Function GetLocation(sLocationID As String) As String
        Dim Sql As String
        Dim myRs As Recordset = New Recordset

        Try
            Sql = "select location from tbLocation where LocationID='" & SqlText(Trim(cboLocation.Text)) & "'"
            lblLocation.Text = ".."

            GetLocation = ""
            If ExecRS(Sql, myRs) Then
                If myRs.EOF <> True Then
                    GetLocation = myRs(0).Value
                    myRs.Close()
                    Exit Function
                End If
                myRs = Nothing
            End If
        Catch ex As Exception
            GetLocation = ""
        End Try
    End Function

    Private Sub cboJobCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboJobCode.SelectedIndexChanged
        lblJobDetail.Text = GetJobDetail(CType(cboJobCode.SelectedItem, String))
    End Sub

    ''' <summary>
    ''' iSearchItem must be set before the modal dialog opens. When the dialog closes, the shared
    ''' sSearchCode and sSearchItem fill the job code and its detail label.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Dim sfrm As New frmSearchItems
        iSearchItem = 1
        sfrm.ShowDialog()
        cboJobCode.Text = sSearchCode
        lblJobDetail.Text = sSearchItem
    End Sub

    ''' <summary>
    ''' The report form is driven by the shared sReportName and GetParameters, so these are set
    ''' before a new frmReport is created. Any frmReport already open is closed first, so only one
    ''' report window exists. The cursor is reset on both the success and the error path.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            sReportName = "ScheduleJob.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add("") 'p1
            Dim openForm = Application.OpenForms.OfType(Of frmReport)().FirstOrDefault()
            If openForm IsNot Nothing Then
                openForm.Close()
            End If
            Dim myfrm As New frmReport
            myfrm.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Same dialog as PictureBox1, but iSearchItem 2 sends the result to the location combo and its
    ''' label.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        Dim sfrm As New frmSearchItems
        iSearchItem = 2
        sfrm.ShowDialog()
        cboLocation.Text = sSearchCode
        lblLocation.Text = sSearchItem
    End Sub

    ''' <summary>
    ''' Rejects a row whose JobCode and Location pair already exists in tbPM. Otherwise it inserts
    ''' one row with LocationType 0 for rooms and 1 for common area, which matches the selection
    ''' handler. CreateDate is set to now. CommenceDate, NextRun and LastRun all receive the same
    ''' start value, built from the date picker text, a space and the time text, such as 08:30:00.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Sql As String
        Dim myRs As Recordset = New Recordset
        Dim sWarmMsg As String

        Try
            sWarmMsg = ""
            If RecExist("JobCode", "tbPM", "JobCode='" & SqlText(cboJobCode.Text) & "' AND Location='" & SqlText(cboLocation.Text) & "'") Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            'nextrun = commencedate. 

            Dim iLocation As Short
            If RadioButton1.Checked Then
                iLocation = 0
            Else
                iLocation = 1
            End If

            Sql = "Insert into tbPM (Category,JobCode,LocationType,Location,Jobstatus,CreateDate,IntervalType,Interval,CommenceDate,NextRun,LastRun,Expire) VALUES ('"
            Sql &= SqlText(cboCategory.Text) & "','" & SqlText(cboJobCode.Text.Trim()) & "'," & iLocation & ",'" & SqlText(cboLocation.Text) & "',"
            ' Status and interval type are inserted as bare numbers taken from the first character
            ' of each combo's text.
            Sql &= cboStatus.Text.Substring(0, 1) & ",'" & Now.ToString("yyyy-MM-dd HH:mm:ss.000") & "',"
            Sql &= cboIntervalType.Text.Substring(0, 1) & ",'"
            Sql &= SqlText(cboInterval.Text) & "','" & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss")
            Sql &= "','" & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss")
            Sql &= "','" & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss")
            Sql &= "','" & DTExpireDate.Value.ToString("yyyy-MM-dd") & " " & DTExpireTime.Value.ToString("HH:mm:ss") & "')"
            ' When ExecQuery fails, the SQL text is shown in the message. The list and combos are
            ' reloaded whether or not the insert succeeds.
            If ExecQuery(Sql, sWarmMsg) = False Then
                DisplayMessage(Me.Name & " Add : " & Sql, "Err")
            Else
                DisplayMessage("Schedule Job added:" & Trim(cboJobCode.Text) & "-" & Trim(cboLocation.Text), "")
            End If

            ReloadSchedule()
            LoadComboBox()

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Updates the row whose ID the selection handler copied into ID.Text. Unlike Add, it does no
    ''' duplicate check. CreateDate, NextRun and LastRun are left unchanged, and only the commence
    ''' and expiry values are rebuilt from the pickers.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim Sql As String
        Dim myRs As Recordset = New Recordset
        Dim sWarmMsg As String

        Try
            sWarmMsg = ""

            Dim iLocation As Short
            If RadioButton1.Checked Then
                iLocation = 0
            Else
                iLocation = 1
            End If
            Sql = "Update tbPM Set Category = '" & SqlText(Trim(cboCategory.Text)) & "',JobCode='" & SqlText(Trim(cboJobCode.Text)) & "',LocationType=" & iLocation & ",Jobstatus='" & SqlText(cboStatus.Text.Substring(0, 1)) & "',"
            Sql &= "CommenceDate='" & DTStartDate.Value.ToString("yyyy-MM-dd") & " " & DTStartTime.Value.ToString("HH:mm:ss")
            Sql &= "',Location='" & SqlText(cboLocation.Text) & "',Intervaltype=" & cboIntervalType.Text.Substring(0, 1) & ",Interval='" & SqlText(cboInterval.Text) & "',Expire='" & DTExpireDate.Value.ToString("yyyy-MM-dd") & " " & DTExpireTime.Value.ToString("HH:mm:ss") & "' where ID = " & ID.Text
            If ExecQuery(Sql, sWarmMsg) = False Then
                DisplayMessage(Me.Name & " Add : " & Sql, "Err")
            Else
                DisplayMessage("Schedule Job updated:" & Trim(cboJobCode.Text) & "-" & Trim(cboLocation.Text), "")
            End If

            ReloadSchedule()
            LoadComboBox()

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every selected row in one statement by collecting each row's ID subitem into an IN
    ''' list. For example, selected IDs 3 and 7 give "Delete From tbPM Where ID in (3,7)". The
    ''' counter i indexes SelectedItems in step with the loop.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim Sql As String
        Dim myRs As Recordset = New Recordset
        Dim sWarmMsg As String
        Dim i As Integer
        Dim sValues As String

        Try
            sWarmMsg = ""

            sValues = ""
            i = 0
            For Each item As ListViewItem In lstSchedule.SelectedItems
                If i = 0 Then
                    sValues = "(" & lstSchedule.SelectedItems(i).SubItems(1).Text
                Else
                    sValues = sValues & "," & lstSchedule.SelectedItems(i).SubItems(1).Text
                End If
                i = i + 1
            Next

            sValues = sValues & ")"

            Sql = "Delete From tbPM Where ID in " & sValues
            If ExecQuery(Sql, sWarmMsg) = False Then
                DisplayMessage(Me.Name & " Add : " & Sql, "Err")
            End If

            ' The list and combos are reloaded after the delete, so removed rows and any
            ' categories no longer in use disappear.
            ReloadSchedule()
            LoadComboBox()

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "-" & System.Reflection.MethodInfo.GetCurrentMethod.Name & " :" & ex.Message, "Err")
        End Try
    End Sub


End Class
