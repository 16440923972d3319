' Lets a user assign rooms for a chosen work date either to RA staff (RadioButton1) or to
' supervisors (RadioButton2), and opens reports filtered to that date. Rooms that can still be
' assigned load into lstRoom, and the chosen person's current rooms load into lstRoomSelected. The
' Add and Remove buttons move checked rows between the two lists, while running credit totals are
' kept in the iCredit and Credit fields and shown in labels. RA assignments are written only on
' Save, which rewrites that person's unstarted tbDutyRoster rows for the date; supervisor removals
' are written at once. The mode, the date, the property combo and the floor combo feed every
' query, so changing any of them reloads the lists.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports ADODB
Imports System.Reflection

Public Class frmRoomAssignment
    ''' <summary>
    ''' Header that currently carries a sort prefix. Both list views' column-click handlers share
    ''' this one field, so the header last clicked in either list is the one whose prefix is
    ''' stripped next.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Sum of sub-item 5 over all rows in lstRoomSelected, which is the credit the chosen person
    ''' already holds. GetCredit recomputes it from scratch.
    ''' </summary>
    Dim iCredit As Integer = 0
    ''' <summary>
    ''' Sum of sub-item 5 over the checked rows of lstRoom, which is the credit about to be added.
    ''' lstRoom_ItemCheck sets it, and it is reset to 0 after an add or when the assignee changes.
    ''' </summary>
    Dim Credit As Integer = 0

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a single-quoted SQL literal. For
    ''' example, ab'c becomes ab''c. No other character is changed.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(sValue, "'", "''")
    End Function

    ''' <summary>
    ''' Each report button follows the same steps: close any open report form, set the shared report
    ''' name and parameter list, then create and show a new frmReport. Parameter 0 is a selection
    ''' formula that matches one work date at midnight, and parameter 1 is a caption line. This
    ''' button filters tbDutyRoster with the by-RA layout.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim strWhere As String = ""

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Only the first open frmReport found is closed, so one report window is replaced
            ' rather than stacked.
            Dim formToClose As frmReport = Application.OpenForms.OfType(Of frmReport)().FirstOrDefault()
            If Not (formToClose Is Nothing) Then formToClose.Close()

            ' The picker value is formatted as yyyy-MM-dd and wrapped as datetime('yyyy-MM-dd
            ' 00:00:00'), so it matches rows stored at midnight. The picker's time part is
            ' dropped.
            strWhere = "{tbDutyRoster.workDate} = datetime('" + DTDate.Value.ToString("yyyy-MM-dd") + " 00:00:00')"
            sReportName = "AssignRoomByRA.rpt"
            ' A fresh list is built each time so parameters from an earlier report do not carry
            ' over. It is filled before frmReport is created.
            GetParameters = New List(Of String)
            GetParameters.Add(strWhere)
            GetParameters.Add("Date : " + DTDate.Value.ToString("yyyy-MM-dd"))
            Dim fReport As New frmReport
            fReport.Show()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' The cursor is reset here as well, because an exception skips the reset at the end of
            ' the Try block.
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as Button2_Click against tbDutyRoster, using the by-room layout.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim strWhere As String = ""
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim formToClose As frmReport = Application.OpenForms.OfType(Of frmReport)().FirstOrDefault()
            If Not (formToClose Is Nothing) Then formToClose.Close()

            strWhere = "{tbDutyRoster.workDate} = datetime('" + DTDate.Value.ToString("yyyy-MM-dd") + " 00:00:00')"
            sReportName = "AssignRoomByRoom.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(strWhere)
            GetParameters.Add("Date : " + DTDate.Value.ToString("yyyy-MM-dd"))
            Dim fReport As New frmReport
            fReport.Show()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Filters tbDutyRosterReport rather than tbDutyRoster, for the completed-work layout grouped
    ''' by RA.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim strWhere As String = ""
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim formToClose As frmReport = Application.OpenForms.OfType(Of frmReport)().FirstOrDefault()
            If Not (formToClose Is Nothing) Then formToClose.Close()

            strWhere = "{tbDutyRosterReport.workDate}  = datetime('" + DTDate.Value.ToString("yyyy-MM-dd") + " 00:00:00')"
            sReportName = "AssignRoomCompletedByRA.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(strWhere)
            GetParameters.Add("Date : " + DTDate.Value.ToString("yyyy-MM-dd"))
            Dim fReport As New frmReport
            fReport.Show()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps against tbDutyRosterReport, using the completed-work layout grouped by room.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim strWhere As String = ""
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim formToClose As frmReport = Application.OpenForms.OfType(Of frmReport)().FirstOrDefault()
            If Not (formToClose Is Nothing) Then formToClose.Close()

            strWhere = "{tbDutyRosterReport.workDate}  = datetime('" + DTDate.Value.ToString("yyyy-MM-dd") + " 00:00:00')"
            sReportName = "AssignRoomCompletedByRoom.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(strWhere)
            GetParameters.Add("Date : " + DTDate.Value.ToString("yyyy-MM-dd"))
            Dim fReport As New frmReport
            fReport.Show()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps against tbDutyRosterReport, using the in/out layout grouped by room.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim strWhere As String = ""
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim formToClose As frmReport = Application.OpenForms.OfType(Of frmReport)().FirstOrDefault()
            If Not (formToClose Is Nothing) Then formToClose.Close()

            strWhere = "{tbDutyRosterReport.workDate}  = datetime('" + DTDate.Value.ToString("yyyy-MM-dd") + " 00:00:00')"
            sReportName = "AssignRoomInOutByRoom.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(strWhere)
            GetParameters.Add("Date : " + DTDate.Value.ToString("yyyy-MM-dd"))
            Dim fReport As New frmReport
            fReport.Show()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps against tbDutyRosterReport, using the in/out layout grouped by RA.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim strWhere As String = ""
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim formToClose As frmReport = Application.OpenForms.OfType(Of frmReport)().FirstOrDefault()
            If Not (formToClose Is Nothing) Then formToClose.Close()

            strWhere = "{tbDutyRosterReport.workDate}  = datetime('" + DTDate.Value.ToString("yyyy-MM-dd") + " 00:00:00')"
            sReportName = "AssignRoomInOutByRA.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(strWhere)
            GetParameters.Add("Date : " + DTDate.Value.ToString("yyyy-MM-dd"))
            Dim fReport As New frmReport
            fReport.Show()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps against tbDutyRosterReport, using the completed-work layout for supervisors.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim strWhere As String = ""
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim formToClose As frmReport = Application.OpenForms.OfType(Of frmReport)().FirstOrDefault()
            If Not (formToClose Is Nothing) Then formToClose.Close()

            strWhere = "{tbDutyRosterReport.workDate}  = datetime('" + DTDate.Value.ToString("yyyy-MM-dd") + " 00:00:00')"
            sReportName = "AssignRoomCompletedBySupervisor.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(strWhere)
            GetParameters.Add("Date : " + DTDate.Value.ToString("yyyy-MM-dd"))
            Dim fReport As New frmReport
            fReport.Show()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps against tbDutyRosterReport, using the in/out layout for supervisors.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim strWhere As String = ""
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim formToClose As frmReport = Application.OpenForms.OfType(Of frmReport)().FirstOrDefault()
            If Not (formToClose Is Nothing) Then formToClose.Close()

            strWhere = "{tbDutyRosterReport.workDate}  = datetime('" + DTDate.Value.ToString("yyyy-MM-dd") + " 00:00:00')"
            sReportName = "AssignRoomInOutBySupervisor.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(strWhere)
            GetParameters.Add("Date : " + DTDate.Value.ToString("yyyy-MM-dd"))
            Dim fReport As New frmReport
            fReport.Show()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Same steps against the live tbDutyRoster table, using the supervisor assignment layout.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim strWhere As String = ""
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim formToClose As frmReport = Application.OpenForms.OfType(Of frmReport)().FirstOrDefault()
            If Not (formToClose Is Nothing) Then formToClose.Close()

            strWhere = "{tbDutyRoster.workDate} = datetime('" + DTDate.Value.ToString("yyyy-MM-dd") + " 00:00:00')"
            sReportName = "AssignRoomBySupervisor.rpt"
            GetParameters = New List(Of String)
            GetParameters.Add(strWhere)
            GetParameters.Add("Date : " + DTDate.Value.ToString("yyyy-MM-dd"))
            Dim fReport As New frmReport
            fReport.Show()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Changes captions only when iLanguage is one of the two Chinese variants; for any other value
    ''' the designer captions stay. Column 0 of both lists keeps its text. A list with fewer than
    ''' five columns makes the indexing throw, and the error is then shown.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "房间分配"
                GroupBox1.Text = "选项"
                GroupBox2.Text = "报表"
                GroupBox3.Text = "分配房间"
                Label1.Text = "物业"
                Label2.text = "日期"
                Label3.text = "楼层/分区"
                RadioButton1.Text = "RA"
                RadioButton2.Text = "主管"
                Button1.Text = "储存"
                Button2.Text = "房间分配（按RA）"
                Button3.Text = "房间分配（按房间）"
                Button4.Text = "房间完工（按RA）"
                Button5.Text = "房间完工（按房间）"
                Button6.Text = "RA进出时间（按房间）"
                Button7.Text = "RA进出时间（按RA）"

                Button10.Text = "主管分配"
                Button11.Text = "主管完工"
                Button12.Text = "主管进出"
                Button8.Text = "添加"
                Button9.Text = "删除"

                ' Columns 1 to 4 line up with sub-items 1 to 4, which AddItemToSelectedUser and
                ' RemoveItemInSelectedUser read by index.
                lstRoom.Columns(1).Text = "房间"
                lstRoom.Columns(2).Text = "客人名字"
                lstRoom.Columns(3).Text = "RA"
                lstRoom.Columns(4).Text = "退房时间"

                lstRoomSelected.Columns(1).Text = "房间"
                lstRoomSelected.Columns(2).Text = "客人名字"
                lstRoomSelected.Columns(3).Text = "RA"
                lstRoomSelected.Columns(4).Text = "优先"

            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "房間分配"
                GroupBox1.Text = "選項"
                GroupBox2.Text = "報表"
                GroupBox3.Text = "分配房間"
                Label1.Text = "物業"
                Label2.text = "日期"
                Label3.text = "樓層/分區"
                RadioButton1.Text = "RA"
                RadioButton2.Text = "主管"
                Button1.Text = "儲存"
                Button2.Text = "房間分配（依RA排序）"
                Button3.Text = "房間分配（依房間排序）"
                Button4.Text = "房間完工（依RA排序）"
                Button5.Text = "房間完工（依房間排序）"
                Button6.Text = "RA進出時間（依房間排序）"
                Button7.Text = "RA進出時間（依RA排序）"

                Button10.Text = "主管分配"
                Button11.Text = "主管完工"
                Button12.Text = "主管進出"
                Button8.Text = "新增"
                Button9.Text = "刪除"

                lstRoom.Columns(1).Text = "房間"
                lstRoom.Columns(2).Text = "住客名稱"
                lstRoom.Columns(3).Text = "RA"
                lstRoom.Columns(4).Text = "退房時間"

                lstRoomSelected.Columns(1).Text = "房間"
                lstRoomSelected.Columns(2).Text = "住客名稱"
                lstRoomSelected.Columns(3).Text = "RA"
                lstRoomSelected.Columns(4).Text = "優先"

            End If



        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")

        End Try

    End Sub

    ''' <summary>
    ''' The order matters: captions first, then the property combo, floor, assignees, and finally
    ''' rooms. ReloadRA and ReloadRoom read the property and floor combos, so those must be filled
    ''' first.
    ''' </summary>
    Private Sub frmRoomAssignment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strSQL As String
        Dim RS As New Recordset
        Try
            ApplyLanguage()

            strSQL = "select nBlock,BlockDesc from BlockNo order by nBlock"
            ' "*" at position 0 means all properties. Block descriptions follow in nBlock order,
            ' so position n is the n-th row of this query.
            cboAssignRoomProperty.Items.Add("*")
            If ExecRS(strSQL, RS) = True Then
                If RS.EOF = False Then
                    While RS.EOF = False
                        ' Only BlockDesc (column 1) is added; the nBlock value is not kept.
                        cboAssignRoomProperty.Items.Add(RS(1).Value)
                        RS.MoveNext()
                    End While
                    RS.Close()
                End If
                ' The recordset is released whether or not rows came back. When ExecRS fails, the
                ' combo holds only "*".
                RS = Nothing
            End If

            ' Position 0 selects "*", so the first loads are not filtered by property.
            cboAssignRoomProperty.SelectedIndex = 0
            ReloadFloorCombo()
            ReloadRA()
            ReloadRoom()


        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds cboFloor from the distinct Room.StatusID values, with "*" first to mean no floor
    ''' filter.
    ''' </summary>
    Private Sub ReloadFloorCombo()
        Dim strSQL As String
        Dim rs As New ADODB.Recordset
        Try
            cboFloor.Items.Clear()
            cboFloor.Items.Add("*")
            strSQL = "select distinct StatusID from Room order by StatusID"
            If ExecRS(strSQL, rs) = True Then
                ' With no rows the method returns here, leaving only "*" in the list and nothing
                ' selected. cboFloor.Text is then empty, so ReloadRoom adds a StatusID='' filter.
                If rs.EOF Then Exit Sub
                While rs.EOF = False
                    ' Blank and whitespace-only StatusID values are not offered as choices.
                    If Not rs(0).Value.ToString.Trim = "" Then cboFloor.Items.Add(rs(0).Value)
                    rs.MoveNext()
                End While
                rs.Close()
            End If
            rs = Nothing

            cboFloor.SelectedIndex = 0


        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Works in two passes. The first collects the rooms already taken for the date, and the second
    ''' loads lstRoom with rooms outside that set. In RA mode the candidates come from Room,
    ''' excluding the CommonArea group. In supervisor mode they come from the date's tbDutyRoster
    ''' rows joined to Room, so only rooms already on the roster can get a supervisor.
    ''' </summary>
    Private Sub ReloadRoom()
        Dim strSQL As String
        Dim rs As New ADODB.Recordset
        Dim strExclude As String = ""
        Dim bIsFirst As Boolean = True
        Try

            ' In RA mode a room counts as taken when its maid is non-empty; in supervisor mode,
            ' when its supervisor is non-empty.
            If RadioButton1.Checked = True Then
                strSQL = "select roomnumber from tbDutyRoster where workDate ='" + DTDate.Value.ToString("yyyy-MM-dd") + " 00:00:00' AND maid <>''"
            Else
                strSQL = "select roomnumber from tbDutyRoster where workDate ='" + DTDate.Value.ToString("yyyy-MM-dd") + " 00:00:00' AND (supervisor <>'')"
            End If

            If ExecRS(strSQL, rs) = True Then
                While rs.EOF = False
                    ' Builds an IN list without its closing characters. For rooms 101 and 102,
                    ' strExclude becomes ('101','102, and the queries below append ') to give
                    ' ('101','102').
                    If bIsFirst = True Then
                        strExclude = "('" & rs(0).Value
                        bIsFirst = False
                    Else
                        strExclude = strExclude & "','" & rs(0).Value
                    End If
                    rs.MoveNext()
                End While
                rs.Close()
            End If

            rs = Nothing
            lstRoom.Items.Clear()

            If RadioButton1.Checked = True Then
                ' When no room is taken, strExclude stays empty and the NOT IN clause is left out.
                If Not strExclude = "" Then
                    strSQL = "select Roomno,Guestname,BlockNo,CheckOutTime,Channel from Room where GroupId<>'CommonArea' AND Roomno NOT IN " & strExclude & "')"
                Else
                    strSQL = "select Roomno,Guestname,BlockNo,CheckOutTime,Channel from Room where GroupId<>'CommonArea'"
                End If


                ' BlockNo is compared with the combo position, not its text. Position 1 is the
                ' first row of the Load query, because "*" holds position 0.
                If cboAssignRoomProperty.SelectedIndex > 0 Then strSQL = strSQL & " AND BlockNo='" & cboAssignRoomProperty.SelectedIndex & "'"
                ' The floor text sits inside quotes, so it goes through SqlText first.
                If Not cboFloor.Text = "*" Then strSQL = strSQL & " AND StatusID='" & SqlText(cboFloor.Text) & "'"
                strSQL = strSQL & " order by Roomno"
            Else
                If Not strExclude = "" Then
                    ' Supervisor-mode rows carry maid in the third column, so the RA already
                    ' assigned shows beside each room.
                    strSQL = "select RoomNumber,Guestname,maid,CheckOutTime,Channel from tbDutyRoster LEFT OUTER JOIN Room ON roomno=RoomNumber where RoomNumber NOT IN " & strExclude & "') AND workDate='" + DTDate.Value.ToString("yyyy-MM-dd") + " 00:00:00'  order by RoomNumber"
                Else
                    strSQL = "select RoomNumber,Guestname,maid,CheckOutTime,Channel from tbDutyRoster LEFT OUTER JOIN Room ON roomno=RoomNumber where workDate='" + DTDate.Value.ToString("yyyy-MM-dd") + " 00:00:00' order by RoomNumber"
                End If

            End If

            If ExecRS(strSQL, rs) = True Then
                If rs.EOF = False Then
                    ' Both query shapes put Channel fifth. GetCredit and lstRoom_ItemCheck read
                    ' sub-item 5 as a room's credit.
                    PortToListViewNew(lstRoom, rs, True, 0)
                    rs.Close()
                Else
                    ' An empty result leaves lstRoom empty instead of showing rows from the
                    ' previous load.
                    lstRoom.Items.Clear()
                End If
            End If

            rs = Nothing

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Fills cboAssignTo with distinct names from tbDutyRosterRA. RA mode takes bSupervisor=0 rows
    ''' and supervisor mode takes bSupervisor=1 rows; both are limited to the selected property's
    ''' text unless "*" is chosen.
    ''' </summary>
    Private Sub ReloadRA()
        Dim strSQL As String
        Dim rs As New ADODB.Recordset

        ' The combo is cleared before the Try, so it is empty even when the query fails.
        cboAssignTo.Items.Clear()
        Try
            If cboAssignRoomProperty.Text = "*" Then
                If RadioButton1.Checked = True Then
                    strSQL = "select distinct RA from tbDutyRosterRA where bSupervisor=0 order by RA"
                Else
                    strSQL = "select distinct RA from tbDutyRosterRA where bSupervisor=1 order by RA"
                End If

            Else
                If RadioButton1.Checked = True Then
                    strSQL = "select distinct RA from tbDutyRosterRA where Property='" & SqlText(Trim(cboAssignRoomProperty.Text)) & "' And bSupervisor=0 order by RA"
                Else
                    strSQL = "select distinct RA from tbDutyRosterRA where Property='" & SqlText(Trim(cboAssignRoomProperty.Text)) & "' And bSupervisor=1 order by RA"
                End If


            End If

            If ExecRS(strSQL, rs) = True Then
                ' With no rows the method exits early and the combo stays empty.
                If rs.EOF Then Exit Sub
                While rs.EOF = False
                    cboAssignTo.Items.Add(rs(0).Value)
                    rs.MoveNext()
                End While
                rs.Close()
            End If

            rs = Nothing

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Switching modes raises CheckedChanged on both radio buttons, so this sequence runs once per
    ''' button. The floor and assignee lists are rebuilt before ReloadRoom. The selected list is
    ''' cleared because its rows belong to the previous mode.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        Call ReloadFloorCombo()
        Call ReloadRA()
        lstRoomSelected.Items.Clear()
        Call ReloadRoom()

    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        Call ReloadFloorCombo()
        Call ReloadRA()
        lstRoomSelected.Items.Clear()
        Call ReloadRoom()

    End Sub

    ''' <summary>
    ''' Every roster query filters on workDate, so a new date rebuilds both lists and drops the
    ''' selected rows.
    ''' </summary>
    Private Sub DTDate_ValueChanged(sender As Object, e As EventArgs) Handles DTDate.ValueChanged
        Call ReloadFloorCombo()
        Call ReloadRA()
        lstRoomSelected.Items.Clear()
        Call ReloadRoom()

    End Sub

    ''' <summary>
    ''' Only the candidate list depends on the floor filter.
    ''' </summary>
    Private Sub cboFloor_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboFloor.SelectedValueChanged
        Call ReloadRoom()

    End Sub


    ''' <summary>
    ''' Loads the chosen person's current rooms for the date, their credit limit and the credit
    ''' totals.
    ''' </summary>
    Private Sub cboAssignTo_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboAssignTo.SelectedValueChanged
        Dim strSQL As String
        Dim RS As New Recordset
        Try
            lstRoomSelected.Items.Clear()
            ' Resets the pending-check summary; the rebuilt lstRoom below starts a new set of
            ' checks.
            lblCredit.Text = "Room selected:0 Credit :0"

            If RadioButton1.Checked = True Then
                ' In RA mode only rooms whose maidInTime is still null are loaded. Started rooms
                ' stay out of the list, and Button1_Click's clearing step also skips them, so they
                ' keep their RA.
                strSQL = "Select roomnumber,Guestname,maid,priority,Channel from tbDutyRoster left outer join room On roomnumber=roomno  where workDate ='" + DTDate.Value.ToString("yyyy-MM-dd") + " 00:00:00' AND maid='" & SqlText(cboAssignTo.Text) & "' and maidInTime is null"
            Else
                strSQL = "select roomnumber,Guestname,maid,priority,Channel from tbDutyRoster left outer join room on roomnumber=roomno  where workDate ='" + DTDate.Value.ToString("yyyy-MM-dd") + " 00:00:00'  AND supervisor='" & SqlText(cboAssignTo.Text) & "'"
            End If
            ' Ordering by priority and then room number follows the values Button1_Click writes:
            ' 10, 20, 30 and so on.
            strSQL = strSQL & " order by priority,roomnumber"
            If ExecRS(strSQL, RS) = True Then
                If RS.EOF = False Then
                    PortToListViewNew(lstRoomSelected, RS, True, 0)
                    RS.Close()
                Else
                    lstRoomSelected.Items.Clear()
                End If
                RS = Nothing
            End If


            ' Reads the credit limit from tbDutyRosterRA. With no matching row the label shows "0"
            ' and is hidden; a "0" label turns off the limit check in Button8_Click and
            ' lstRoom_ItemCheck.
            strSQL = "Select credit from tbDutyRosterRA where RA='" & SqlText(cboAssignTo.Text) & "'"
            If ExecRS(strSQL, RS) = True Then
                If RS.EOF = False Then
                    lblRACredit.Text = RS(0).Value
                    lblRACredit.Visible = True
                    RS.Close()
                Else
                    lblRACredit.Text = "0"
                    lblRACredit.Visible = False
                End If
                RS = Nothing
            End If
            ' ReloadRoom rebuilds lstRoom, and Credit is set to 0 to match.
            Call ReloadRoom()
            Credit = 0

            Call GetCredit()
            ' For example, selected rooms worth 3 and 4 give an iCredit of 7; with Credit at 0 the
            ' total shows 7.
            lblTotalCredit.Text = (iCredit + Credit)

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Copies each checked lstRoom row into lstRoomSelected, then removes the checked rows from
    ''' lstRoom. Nothing is written to the database here. count1 walks CheckedItems by position, in
    ''' step with the For Each loop.
    ''' </summary>
    Private Sub AddItemToSelectedUser()
        Dim number As Int16 = 0
        Dim count, count1 As Int16
        Dim vItem As ListViewItem
        Try
            For Each item In lstRoom.CheckedItems
                For Each sub_item In lstRoom.CheckedItems(count1).SubItems
                    count = count + 1
                Next
                count = 0
                ' New rows are numbered after the current count. With 3 rows present, the next
                ' copied row gets 4 and the one after it gets 5.
                number = lstRoomSelected.Items.Count
                number = number + 1

                vItem = New ListViewItem(number.ToString)
                vItem.SubItems.Add(lstRoom.CheckedItems(count1).SubItems(1).Text)
                vItem.SubItems.Add(lstRoom.CheckedItems(count1).SubItems(2).Text)
                ' In RA mode column 3 shows the chosen assignee; in supervisor mode it keeps the
                ' maid from the candidate row.
                If RadioButton1.Checked = True Then
                    vItem.SubItems.Add(cboAssignTo.Text)
                Else
                    vItem.SubItems.Add(lstRoom.CheckedItems(count1).SubItems(3).Text)
                End If

                ' Sub-items 4 and 5 are copied unchanged; sub-item 5 carries the credit that
                ' GetCredit sums.
                vItem.SubItems.Add(lstRoom.CheckedItems(count1).SubItems(4).Text)
                vItem.SubItems.Add(lstRoom.CheckedItems(count1).SubItems(5).Text)
                lstRoomSelected.Items.Add(vItem)

                count1 = count1 + 1
            Next
            lstRoomSelected.Sorting = SortOrder.Ascending

            ' Removal runs after the copy loop so the positions used by count1 above are not
            ' shifted while copying.
            For Each item In lstRoom.CheckedItems
                lstRoom.Items.Remove(item)
            Next


        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try


    End Sub

    ''' <summary>
    ''' Does the reverse of AddItemToSelectedUser: checked rows in lstRoomSelected go back to
    ''' lstRoom and are then removed. In supervisor mode the room's supervisor is cleared in
    ''' tbDutyRoster right away. In RA mode the database is left alone; Save's clearing step
    ''' unassigns any room no longer listed.
    ''' </summary>
    Private Sub RemoveItemInSelectedUser()
        Dim strSQL As String
        Dim sUser As String = ""
        Dim number As Int16 = 0
        Dim count, count1 As Int16
        Dim vItem As ListViewItem
        Try
            For Each item In lstRoomSelected.CheckedItems
                For Each sub_item In lstRoomSelected.CheckedItems(count1).SubItems
                    count = count + 1
                Next
                count = 0
                number = lstRoom.Items.Count
                number = number + 1

                vItem = New ListViewItem(number.ToString)
                vItem.SubItems.Add(lstRoomSelected.CheckedItems(count1).SubItems(1).Text)
                vItem.SubItems.Add(lstRoomSelected.CheckedItems(count1).SubItems(2).Text)
                vItem.SubItems.Add("1")
                vItem.SubItems.Add(lstRoomSelected.CheckedItems(count1).SubItems(4).Text)
                vItem.SubItems.Add(lstRoomSelected.CheckedItems(count1).SubItems(5).Text)
                lstRoom.Items.Add(vItem)
                If RadioButton2.Checked = True Then
                    strSQL = "Update tbDutyRoster set supervisor = '' where roomNumber='"
                    ' The date literal takes the form yyyy-MM-dd 00:00:00.000 to match the stored
                    ' midnight workDate.
                    strSQL = strSQL & SqlText(lstRoomSelected.CheckedItems(count1).SubItems(1).Text) & "' AND workDate='" + DTDate.Value.ToString("yyyy-MM-dd 00:00:00") & ".000'"
                    ' A failed update only shows the SQL text; the row still moves back to
                    ' lstRoom.
                    If ExecQuery(strSQL, sUser) = False Then
                        DisplayMessage(Me.Name & " Add : " & strSQL, "Err")
                    End If
                End If


                count1 = count1 + 1

            Next
            lstRoom.Sorting = SortOrder.Ascending

            For Each item In lstRoomSelected.CheckedItems
                lstRoomSelected.Items.Remove(item)
            Next


        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    Private Sub lstRoom_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lstRoom.MouseDoubleClick
    End Sub

    Private Sub lstRoomSelected_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lstRoomSelected.MouseDoubleClick

    End Sub


    ''' <summary>
    ''' GetCredit recomputes iCredit after rows leave lstRoomSelected; Credit is left as it is.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Call RemoveItemInSelectedUser()
        Call GetCredit()

    End Sub

    ''' <summary>
    ''' Refuses the add when a limit is set and the shown total is above it. The total is the label
    ''' last written by lstRoom_ItemCheck or GetCredit, which is assigned credit plus checked
    ''' credit. For example, with a limit of 10, assigned 6 and checked 5, the total is 11, so
    ''' nothing moves.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Try
            If Not lblRACredit.Text = "0" Then
                If CInt(lblTotalCredit.Text) > CInt(lblRACredit.Text) Then
                    MessageBox.Show("Credit Exceeded! Please remove some of the assignment")
                    Exit Sub
                End If
            End If
            Call AddItemToSelectedUser()
            ' The checked rows have now left lstRoom, so the pending summary and Credit are zeroed
            ' before GetCredit recomputes iCredit and the total.
            lblCredit.Text = "Room selected:0 Credit :0"
            Credit = 0
            Call GetCredit()

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub


    ''' <summary>
    ''' Clicking the header marked "&gt; " switches to descending; clicking any other header, or one
    ''' marked "&lt; ", sorts ascending. The old header loses its two-character prefix before the
    ''' new one gains "&gt; " or "&lt; ", so only the current header shows a prefix.
    ''' </summary>
    Private Sub lstRoom_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstRoom.ColumnClick
        Try

            Dim new_sorting_column As ColumnHeader = lstRoom.Columns(e.Column)
            Dim sort_order As System.Windows.Forms.SortOrder
            ' Before any sort, Equals(Nothing) returns False, so the Else branch also picks
            ' ascending.
            If m_SortingColumn Is Nothing Then sort_order = SortOrder.Ascending
            If new_sorting_column.Equals(m_SortingColumn) Then
                If m_SortingColumn.Text.StartsWith("> ") Then
                    sort_order = SortOrder.Descending
                Else
                    sort_order = SortOrder.Ascending
                End If
            Else
                sort_order = SortOrder.Ascending
            End If

            ' Substring(2) removes the prefix added on the previous click, which may sit on a
            ' header in lstRoomSelected because the field is shared.
            If Not m_SortingColumn Is Nothing Then m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)


            m_SortingColumn = new_sorting_column
            If sort_order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " + m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " + m_SortingColumn.Text
            End If

            ' ListViewComparer is given the column index and order, and Sort applies it at once.
            lstRoom.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            lstRoom.Sort()

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ' Sort by the clicked column.
    Private Sub lstRoomSelected_ColumnClick( _
      ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) _
      Handles lstRoomSelected.ColumnClick
        Try
            Dim new_sorting_column As ColumnHeader = lstRoomSelected.Columns(e.Column)
            Dim sort_order As System.Windows.Forms.SortOrder
            ' Here the old prefix is stripped only inside the Else branch, so it runs only when
            ' some header was marked before.
            If m_SortingColumn Is Nothing Then
                sort_order = SortOrder.Ascending
            Else
                If new_sorting_column.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = SortOrder.Descending
                    Else
                        sort_order = SortOrder.Ascending
                    End If
                Else
                    sort_order = SortOrder.Ascending
                End If

                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If
            m_SortingColumn = new_sorting_column
            If sort_order = SortOrder.Ascending Then
                m_SortingColumn.Text = "> " + m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " + m_SortingColumn.Text
            End If
            lstRoomSelected.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)

            lstRoomSelected.Sort()
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub


    ''' <summary>
    ''' Saves lstRoomSelected for the chosen person and date. In RA mode it first clears maid on
    ''' that person's unstarted rows, then updates each listed room's roster row or inserts a new
    ''' one with status '2' and an empty supervisor. In supervisor mode it only sets supervisor on
    ''' existing rows, so a room with no roster row gets nothing. Priorities rise by 10 in list
    ''' order: 10, 20, 30.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim strSQL As String = ""
        Dim sUser As String = ""
        Dim nPriority As Integer = 10
        Try

            ' An empty assignee stops the save before any write.
            If cboAssignTo.Text = "" Then
                MessageBox.Show("Please choose the RA for the job", "Input Value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                cboAssignTo.Focus()
                Exit Sub
            End If

            If RadioButton1.Checked = True Then
                strSQL = "Update tbDutyRoster set maid='' where workdate='" + DTDate.Value.ToString("yyyy-MM-dd 00:00:00") & ".000' AND maid='" & SqlText(cboAssignTo.Text) & "' AND maidInTime is null"
            End If

            ' strSQL stays empty in supervisor mode, so the clearing step is skipped there.
            If strSQL <> "" AndAlso ExecQuery(strSQL, sUser) = False Then
                DisplayMessage(Me.Name & " Add : " & strSQL, "Err")
            End If

            For Each item As ListViewItem In lstRoomSelected.Items
                If RadioButton1.Checked = True Then
                    ' RecExist chooses between update and insert, using the same escaped room and
                    ' midnight date literal as the write that follows.
                    If RecExist("roomNumber", "tbDutyRoster", "roomNumber='" & SqlText(item.SubItems(1).Text) & "' AND workdate='" + DTDate.Value.ToString("yyyy-MM-dd 00:00:00") & ".000'") Then
                        strSQL = "Update tbDutyRoster set priority =" & nPriority & ",maid='" & SqlText(cboAssignTo.Text) & "' Where workdate='" + DTDate.Value.ToString("yyyy-MM-dd 00:00:00") & ".000' AND " & " roomNumber ='" & SqlText(item.SubItems(1).Text) & "'"
                    Else
                        strSQL = "Insert into tbDutyRoster(roomNumber,status,maid,supervisor,workDate,priority) VALUES ('" & SqlText(item.SubItems(1).Text) & "','2','" & SqlText(cboAssignTo.Text) & "','','" + DTDate.Value.ToString("yyyy-MM-dd 00:00:00") & ".000'," & nPriority & ")"
                    End If
                Else
                    strSQL = "Update tbDutyRoster set supervisor = '" & SqlText(cboAssignTo.Text) & "' where roomNumber='"
                    strSQL = strSQL & SqlText(item.SubItems(1).Text) & "' AND workDate='" + DTDate.Value.ToString("yyyy-MM-dd 00:00:00") & ".000'"
                End If
                ' A failed write shows its SQL, and the loop carries on with the next room;
                ' earlier writes stay in place.
                If ExecQuery(strSQL, sUser) = False Then
                    DisplayMessage(Me.Name & " Add : " & strSQL, "Err")
                End If
                ' The priority rises even after a failed write.
                nPriority = nPriority + 10

            Next

            ' The lists and labels are reset so the next assignee starts from zero. ReloadRoom
            ' drops the rooms that have just been taken.
            lstRoomSelected.Items.Clear()
            ReloadRoom()
            cboAssignTo.Text = ""
            AssignedCredit.Text = "Assigned Credit"
            lblRACredit.Text = "0"
            lblTotalCredit.Text = "0"

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub

    ''' <summary>
    ''' Recomputes iCredit by summing the sub-item 5 text over every lstRoomSelected row, then shows
    ''' it and the total with the pending Credit. Rows worth 2, 3 and 5 give "Assigned Room:3
    ''' Assigned Credit :10". The text is converted implicitly, so a non-numeric value raises an
    ''' error that is displayed, leaving iCredit with the partial sum.
    ''' </summary>
    Private Sub GetCredit()
        Dim i As Integer

        Try

            iCredit = 0
            For i = 0 To lstRoomSelected.Items.Count - 1
                iCredit += lstRoomSelected.Items(i).SubItems(5).Text
            Next

            AssignedCredit.Text = "Assigned Room:" & lstRoomSelected.Items.Count & " Assigned Credit :" & iCredit
            lblTotalCredit.Text = (iCredit + Credit)


        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try


    End Sub

    Private Sub lstRoom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstRoom.SelectedIndexChanged

    End Sub

    Private Sub lstRoom_Click(sender As Object, e As EventArgs) Handles lstRoom.Click

    End Sub

    ''' <summary>
    ''' ItemCheck fires before the check state changes, so CheckedItems still shows the old set. The
    ''' loop sums that set, and the clicked row is then added or taken away according to its current
    ''' value. For example, with rooms worth 3 and 5 checked and a third worth 2 being checked, the
    ''' loop gives 8 and a count of 2; CurrentValue is Unchecked, so the result is 10 and a count of
    ''' 3.
    ''' </summary>
    Private Sub lstRoom_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles lstRoom.ItemCheck
        Dim count As Integer
        Try
            count = 0
            Credit = 0

            Dim listViewItem As Windows.Forms.ListView.CheckedListViewItemCollection
            listViewItem = lstRoom.CheckedItems()
            For Each itm As ListViewItem In listViewItem
                Credit += itm.SubItems(5).Text
                count += 1
            Next
            If e.CurrentValue = CheckState.Unchecked Then
                Credit += lstRoom.Items(e.Index).SubItems(5).Text
                count = count + 1
            Else
                ' Unchecking a checked row takes it back out. With 3, 5 and 2 checked, unchecking
                ' the 2 gives 10 − 2 = 8 and a count of 2.
                If e.CurrentValue = System.Windows.Forms.CheckState.Checked Then
                    Credit -= lstRoom.Items(e.Index).SubItems(5).Text
                    count = count - 1
                End If
            End If

            lblCredit.Text = "Room selected:" & count & " Credit :" & Credit
            lblTotalCredit.Text = Credit + iCredit

            ' This only warns; the check still goes through. Button8_Click is where the limit is
            ' enforced.
            If Not lblRACredit.Text = "0" Then
                If CInt(lblTotalCredit.Text) > CInt(lblRACredit.Text) Then
                    MessageBox.Show("Credit Exceeded! Please remove some of the assignment")
                End If
            End If
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub


End Class
