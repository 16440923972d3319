' Maintains the job system's lookup tables and settings from one tabbed form, covering job types,
' departments, rooms, locations, general settings, slip printers and SMTP mail options. On load it
' localizes captions, fills the property combos from BlockNo, and then calls each Reload method;
' each one clears its ListView, queries one table through ExecRS and hands the recordset to
' PortToListViewNew. The job-type buttons read txtJobType and txtJobDescription, which selecting a
' list row fills, run SQL through ExecQuery, and then reload the job-type list. Column sorting
' remembers the sorted header in m_SortingColumn and marks its caption with a direction prefix.
Imports ADODB
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmDatabase
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button21 As Button
    ''' <summary>
    ''' Filled by ReloadSMTP from the smtp_email_subject setting; an empty stored value leaves
    ''' whatever text the box already had.
    ''' </summary>
    Friend WithEvents txtEmailSubject As TextBox
    Friend WithEvents Label20 As Label
    ''' <summary>
    ''' Offers a fixed list of tbCCSsetting names, added in frmDatabase_Load after ReloadSetting has
    ''' filled lstSetting.
    ''' </summary>
    Friend WithEvents cboSettingName As ComboBox

    ''' <summary>
    ''' Relabels the form, tab pages, group boxes, buttons and ListView column headers for
    ''' simplified or traditional Chinese; any other iLanguage value keeps the designer text. The
    ''' headers start at column 1, and lstLocation skips column 4, which keeps its designer caption.
    ''' Assignments run in order, so if one throws, for example on a Columns index beyond a list's
    ''' column count, every caption after it stays untranslated.
    ''' </summary>
    Private Sub ApplyLanguage()
        Try
            If iLanguage = language.Chinese Then
                Me.Text = "数据库设置"
                TabPage1.Text = "任务类型"
                TabPage2.Text = "部门"
                TabPage3.Text = "房间"
                TabPage4.Text = "位置"
                GroupBox1.Text = "明细"
                GroupBox2.Text = "列表"
                GroupBox3.Text = "明细"
                GroupBox4.Text = "列表"
                GroupBox5.Text = "明细"
                GroupBox6.Text = "列表"
                GroupBox7.Text = "明细"
                GroupBox8.Text = "列表"
                Label1.Text = "任务类型"
                Label2.Text = "任务描述"
                ' Columns 1 and 2 are the ones lstJobType_SelectedIndexChanged reads as
                ' SubItems(1) and SubItems(2), so these headers name the values copied into
                ' txtJobType and txtJobDescription.
                lstJobType.Columns(1).Text = "任务类型"
                lstJobType.Columns(2).Text = "任务描述"
                Button6.Text = "删除"
                Button7.Text = "更新"
                Button8.Text = "添加"
                Label3.Text = "部门代码"
                Label4.Text = "任务描述"
                lstDept.Columns(1).Text = "代码"
                lstDept.Columns(2).Text = "描述"
                Button1.Text = "添加"
                Button2.Text = "更新"
                Button3.Text = "删除"
                Label5.Text = "房间"
                Label6.Text = "分机"
                Label7.Text = "客人名称"
                lstRoom.Columns(1).Text = "房间"
                lstRoom.Columns(2).Text = "分机"
                lstRoom.Columns(3).Text = "客人名称"
                Button4.Text = "添加"
                Button5.Text = "更新"
                Button9.Text = "删除"
                Button10.Text = "打印"
                Label8.Text = "ID"
                Label9.Text = "楼层"
                Label10.Text = "位置"
                Label11.Text = "物业"
                lstLocation.Columns(1).Text = "ID"
                lstLocation.Columns(2).Text = "楼层"
                lstLocation.Columns(3).Text = "位置"
                lstLocation.Columns(5).Text = "物业"
                Button11.Text = "添加"
                Button12.Text = "更新"
                Button13.Text = "删除"
                Button14.Text = "打印"

            ElseIf iLanguage = language.ChineseTraditional Then
                Me.Text = "資料庫設定"
                TabPage1.Text = "工作類型"
                TabPage2.Text = "部門"
                TabPage3.Text = "房間"
                TabPage4.Text = "位置"
                GroupBox1.Text = "詳細資料"
                GroupBox2.Text = "清單"
                GroupBox3.Text = "詳細資料"
                GroupBox4.Text = "清單"
                GroupBox5.Text = "詳細資料"
                GroupBox6.Text = "清單"
                GroupBox7.Text = "詳細資料"
                GroupBox8.Text = "清單"
                Label1.Text = "工作類型"
                Label2.Text = "工作描述"
                lstJobType.Columns(1).Text = "工作類型"
                lstJobType.Columns(2).Text = "工作描述"
                Button6.Text = "刪除"
                Button7.Text = "更新"
                Button8.Text = "新增"
                Label3.Text = "部門編號"
                Label4.Text = "工作描述"
                lstDept.Columns(1).Text = "編號"
                lstDept.Columns(2).Text = "描述"
                Button1.Text = "新增"
                Button2.Text = "更新"
                Button3.Text = "刪除"
                Label5.Text = "房間"
                Label6.Text = "分機"
                Label7.Text = "住客名稱"
                lstRoom.Columns(1).Text = "房間"
                lstRoom.Columns(2).Text = "分機"
                lstRoom.Columns(3).Text = "住客名稱"
                Button4.Text = "新增"
                Button5.Text = "更新"
                Button9.Text = "刪除"
                Button10.Text = "列印"
                Label8.Text = "ID"
                Label9.Text = "樓層"
                Label10.Text = "位置"
                Label11.Text = "物業"
                lstLocation.Columns(1).Text = "ID"
                lstLocation.Columns(2).Text = "樓層"
                lstLocation.Columns(3).Text = "位置"
                lstLocation.Columns(5).Text = "物業"
                Button11.Text = "新增"
                Button12.Text = "更新"
                Button13.Text = "刪除"
                Button14.Text = "列印"

            End If

        Catch ex As Exception
            ' Reports the failure as class name, a dash, method name, then the message, for
            ' example frmDatabase-ApplyLanguage :..., and returns normally so the form keeps
            ' opening.
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Runs once when the form opens: captions are localized first, then the combos and lists are
    ''' filled, and the SMTP values are read last.
    ''' </summary>
    Private Sub frmDatabase_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim sSql As String
        Dim RS As ADODB.Recordset

        Try
            Call ApplyLanguage()
            ' These three entries must exist before ReloadSMTP runs, because it accepts a stored
            ' smtp_ssl index only if the index is below Items.Count; with an empty combo every
            ' stored value would be rejected. The order of adding fixes the mapping: 0 is the No
            ' SSL/TLS entry, 1 is SSL and 2 is TLS.
            cboConnectionType.Items.Add("No SSL/TLS")
            cboConnectionType.Items.Add("SSL")
            cboConnectionType.Items.Add("TLS")

            RS = New ADODB.Recordset
            ' Each BlockNo row feeds both property combos in the same pass, so the two lists get
            ' the same count in the same nBlock order, and one index names the same block in each.
            ' For nBlock 3 with BlockDesc Tower, cboProperty gets Tower and cboProperty2 gets
            ' 3-Tower.
            sSql = "select nBlock,BlockDesc from BlockNo order by nBlock"
            If ExecRS(sSql, RS) = True Then
                If Not RS.EOF = True Then
                    While Not RS.EOF = True
                        cboProperty.Items.Add(RS.Fields(1).Value)
                        cboProperty2.Items.Add(RS.Fields(0).Value & "-" & RS.Fields(1).Value)
                        RS.MoveNext()
                    End While
                    ' The recordset is closed only when rows were read; with no rows it is just
                    ' released.
                    RS.Close()
                Else
                End If
                RS = Nothing
            End If

            ' If BlockNo returned no rows or the query failed, the combos are empty and are left
            ' with no selection, and the rest of the form still loads.
            If cboProperty.Items.Count > 0 Then
                cboProperty.SelectedIndex = 0
                cboProperty2.SelectedIndex = 0
            End If
            ' Each Reload call clears its own ListView and refills it from one table; none of them
            ' reads another's list, so their order only decides which list fills first.
            Call ReloadJobType()
            Call ReloadDept()
            Call ReloadRoom()
            Call ReloadLocation()
            Call ReloadSetting()
            ' Lists the printers installed on this machine by name; these come from the local PC,
            ' not from the database.
            For Each sPrinters As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                cboPrinters.Items.Add(sPrinters)
            Next sPrinters
            Call ReloadSlipPrinter()

            ' The names are fixed strings and are not read from tbCCSsetting, so a name offered
            ' here may or may not already have a row in that table.
            cboSettingName.Items.Add("Company_Name")
            cboSettingName.Items.Add("ConnectingString")
            cboSettingName.Items.Add("DatabaseUpdated")
            cboSettingName.Items.Add("EncryptPassword")
            cboSettingName.Items.Add("FormatMsg_NEW")
            cboSettingName.Items.Add("FTP_Login")
            cboSettingName.Items.Add("FTP_Password")
            cboSettingName.Items.Add("Server_URL")
            cboSettingName.Items.Add("SmartoneApp")


            cboSettingName.Items.Add("EmailGuest_NewJob")
            cboSettingName.Items.Add("EmailGuest_CompletedJob")
            cboSettingName.Items.Add("EmailBCC_NewJob")
            cboSettingName.Items.Add("EmailBCC_CompletedJob")
            cboSettingName.Items.Add("EmailBCC_Address")
            cboSettingName.Items.Add("HandOverFormEmailBCC_Address")

            ' Runs after the combos are filled; it only overwrites controls whose stored value is
            ' non-empty.
            Call ReloadSMTP()

        Catch ex As Exception
            Call DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Copies each known SMTP setting from tbCCSsetting into its control. Field 1 is taken as the
    ''' setting name and field 2 as its value, so the code relies on the column order that SELECT *
    ''' returns for tbCCSsetting. A row whose name matches none of the checks is skipped, and if two
    ''' rows share a name, the one with the later setting_id wins because it is applied last.
    ''' </summary>
    Private Sub ReloadSMTP()
        Dim sSql As String
        Dim RS As New ADODB.Recordset

        Try
            ' left(setting_name,5) = 'smtp_' keeps only names with that prefix, such as smtp_port
            ' but not EmailBCC_Address; ordering by setting_id fixes which duplicate is applied
            ' last.
            sSql = "SELECT * from tbCCSsetting where left(setting_name,5) ='smtp_' order by setting_id"
            If ExecRS(sSql, RS) = True Then
                If Not RS.EOF = True Then
                    While Not RS.EOF = True

                        If Trim(RS.Fields(1).Value) = "smtp_ssl" Then
                            ' The stored text is converted to an index. An empty, non-numeric or
                            ' out-of-range value (anything but 0 to 2) leaves the selection as it
                            ' was, and the loop goes on to read the remaining smtp_ rows.
                            Dim sSSL As String = Trim(RS.Fields(2).Value & "")
                            If IsNumeric(sSSL) AndAlso CInt(sSSL) >= 0 AndAlso CInt(sSSL) < cboConnectionType.Items.Count Then
                                cboConnectionType.SelectedIndex = CInt(sSSL)
                            End If
                        End If

                        ' Each check trims both the name and the value; an empty or
                        ' whitespace-only value keeps the control's current text, so this method
                        ' never blanks a field.
                        If Trim(RS.Fields(1).Value) = "smtp_server" Then
                            If String.IsNullOrEmpty(Trim(RS.Fields(2).Value)) = False Then
                                txtSMTPServer.Text = Trim(RS.Fields(2).Value)
                            End If
                        End If

                        If Trim(RS.Fields(1).Value) = "smtp_port" Then
                            If String.IsNullOrEmpty(Trim(RS.Fields(2).Value)) = False Then
                                txtSMTPPort.Text = Trim(RS.Fields(2).Value)
                            End If

                        End If

                        If Trim(RS.Fields(1).Value) = "smtp_admin_name" Then
                            If String.IsNullOrEmpty(Trim(RS.Fields(2).Value)) = False Then
                                txtAdminName.Text = Trim(RS.Fields(2).Value)
                            End If
                        End If

                        If Trim(RS.Fields(1).Value) = "smtp_admin_email" Then
                            If String.IsNullOrEmpty(Trim(RS.Fields(2).Value)) = False Then
                                txtAdminEmail.Text = Trim(RS.Fields(2).Value)
                            End If
                        End If

                        If Trim(RS.Fields(1).Value) = "smtp_auth_email" Then
                            If String.IsNullOrEmpty(Trim(RS.Fields(2).Value)) = False Then
                                txtAuthEmail.Text = Trim(RS.Fields(2).Value)
                            End If
                        End If

                        If Trim(RS.Fields(1).Value) = "smtp_auth_password" Then
                            If String.IsNullOrEmpty(Trim(RS.Fields(2).Value)) = False Then
                                txtAuthPassword.Text = Trim(RS.Fields(2).Value)
                            End If
                        End If

                        If Trim(RS.Fields(1).Value) = "smtp_email_subject" Then
                            If String.IsNullOrEmpty(Trim(RS.Fields(2).Value)) = False Then
                                txtEmailSubject.Text = Trim(RS.Fields(2).Value)
                            End If
                        End If


                        RS.MoveNext()
                    End While

                Else

                End If
                ' Close runs whenever ExecRS succeeded, with rows or without, unlike the Reload
                ' methods below, which close only after reading rows.
                RS.Close()
                RS = Nothing
            End If

        Catch ex As Exception
            Call DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Reloads lstLocation from tbLocation, sorted by floor and then location. The list is cleared
    ''' before the query, so a failed query leaves it empty rather than showing old rows; the other
    ''' Reload methods follow the same clear-then-fill pattern.
    ''' </summary>
    Private Sub ReloadLocation(Optional key As String = "")
        Dim sSql As String
        Dim RS As New ADODB.Recordset

        Try
            lstLocation.Items.Clear()
            If key = "" Then
                sSql = "select LocationID,Floor,Location,ID,sProperty from tbLocation order by Floor,Location"
            Else
                sSql = "select LocationID,Floor,Location,ID,sProperty from tbLocation order by Floor,Location"
            End If
            If ExecRS(sSql, RS) = True Then
                If Not RS.EOF = True Then
                    Call PortToListViewNew(lstLocation, RS, True, 0)
                    RS.Close()
                Else
                    lstLocation.Items.Clear()
                End If
                RS = Nothing
            End If
        Catch ex As Exception
            Call DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    Private Sub ReloadRoom(Optional key As String = "")
        Dim sSql As String
        Dim RS As New ADODB.Recordset

        Try
            lstRoom.Items.Clear()
            If key = "" Then
                ' Rows whose GroupID is CommonArea are left out; under SQL comparison rules a NULL
                ' GroupID also fails the <> test and is left out.
                sSql = "select RoomNo,ExtNo,GuestName,Channel from Room where GroupID <> 'CommonArea' order by RoomNo"
            Else
                sSql = "select RoomNo,ExtNo,GuestName,Channel from Room where GroupID <> 'CommonArea' order by RoomNo"
            End If
            If ExecRS(sSql, RS) = True Then
                If Not RS.EOF = True Then
                    Call PortToListViewNew(lstRoom, RS, True, 0)
                    RS.Close()
                Else
                    lstRoom.Items.Clear()
                End If
                RS = Nothing
            End If
        Catch ex As Exception
            Call DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Reloads lstDept from tbDivision ordered by divisioncode; SELECT * passes every column of the
    ''' table, in table order, to PortToListViewNew.
    ''' </summary>
    Private Sub ReloadDept(Optional key As String = "")
        Dim sSql As String
        Dim RS As New ADODB.Recordset

        Try
            lstDept.Items.Clear()
            If key = "" Then
                sSql = "select * from tbDivision order by divisioncode"
            Else
                sSql = "select * from tbDivision order by divisioncode"
            End If
            If ExecRS(sSql, RS) = True Then
                If Not RS.EOF = True Then
                    Call PortToListViewNew(lstDept, RS, True, 0)
                    RS.Close()
                Else
                    lstDept.Items.Clear()
                End If
                RS = Nothing
            End If
        Catch ex As Exception
            Call DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Reloads lstJobType from tbJobDetail ordered by sJobType; it is called after each add, update
    ''' and delete so the list matches the table.
    ''' </summary>
    Private Sub ReloadJobType(Optional key As String = "")
        Dim sSql As String
        Dim RS As New ADODB.Recordset

        Try
            lstJobType.Items.Clear()
            If key = "" Then
                sSql = "select * from tbJobDetail order by sJobType"
            Else
                sSql = "select * from tbJobDetail order by sJobType"
            End If
            If ExecRS(sSql, RS) = True Then
                If Not RS.EOF = True Then
                    Call PortToListViewNew(lstJobType, RS, True, 0)
                    RS.Close()
                Else
                    lstJobType.Items.Clear()
                End If
                RS = Nothing
            End If
        Catch ex As Exception
            Call DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Fills lstSetting with every tbCCSsetting row, smtp_ rows included, ordered by setting_name.
    ''' </summary>
    Private Sub ReloadSetting(Optional key As String = "")
        Dim sSql As String
        Dim RS As New ADODB.Recordset

        Try
            lstSetting.Items.Clear()
            If key = "" Then
                sSql = "select * from tbCCSsetting order by setting_name"
            Else
                sSql = "select * from tbCCSsetting order by setting_name"
            End If
            If ExecRS(sSql, RS) = True Then
                If Not RS.EOF = True Then
                    Call PortToListViewNew(lstSetting, RS, True, 0)
                    RS.Close()
                Else
                    lstSetting.Items.Clear()
                End If
                RS = Nothing
            End If
        Catch ex As Exception
            Call DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Fills lstSlipPrinter from tbPrintSlip, ordered by sSite and then sJobGroup.
    ''' </summary>
    Private Sub ReloadSlipPrinter(Optional key As String = "")
        Dim sSql As String
        Dim RS As New ADODB.Recordset

        Try
            lstSlipPrinter.Items.Clear()
            If key = "" Then
                sSql = "select * from tbPrintSlip order by sSite,sJobGroup"
            Else
                sSql = "select * from tbPrintSlip order by sSite,sJobGroup"
            End If
            If ExecRS(sSql, RS) = True Then
                If Not RS.EOF = True Then
                    Call PortToListViewNew(lstSlipPrinter, RS, True, 0)
                    RS.Close()
                Else
                    lstSlipPrinter.Items.Clear()
                End If
                RS = Nothing
            End If
        Catch ex As Exception
            Call DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Copies the focused row's job type and description into the edit boxes, which Button7 and
    ''' Button8 then read.
    ''' </summary>
    Private Sub lstJobType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstJobType.SelectedIndexChanged
        Dim i As Integer
        Try
            ' The row is taken from FocusedItem, not SelectedItems. If no item has focus, for
            ' example after the list is reloaded, there is nothing to show.
            If lstJobType.FocusedItem Is Nothing Then Exit Sub
            i = lstJobType.FocusedItem.Index
            lstJobType.Items(i).Focused = True
            ' SubItems(1) and SubItems(2) hold the type and the description; SubItems(0) is the
            ' item's own first column and is not read here.
            txtJobType.Text = lstJobType.Items.Item(i).SubItems(1).Text
            txtJobDescription.Text = lstJobType.Items.Item(i).SubItems(2).Text
        Catch ex As Exception
            Call DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Sorts lstJobType by the clicked column and flips the direction on repeated clicks.
    ''' m_SortingColumn holds the header last sorted on, and its caption carries a two-character
    ''' marker, "&gt; " for ascending and "&lt; " for descending; the next click reads that marker
    ''' to learn the current direction.
    ''' </summary>
    Private Sub lstJobType_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstJobType.ColumnClick
        Dim new_sorting_column As ColumnHeader

        Try
            new_sorting_column = CType(lstJobType.Columns(e.Column), ColumnHeader)
            Dim sort_order As System.Windows.Forms.SortOrder
            If m_SortingColumn Is Nothing Then
                sort_order = System.Windows.Forms.SortOrder.Ascending
            Else
                ' Clicking Type three times gives "> Type", then "< Type", then "> Type" again;
                ' clicking another column first restores the old header and starts the new one
                ' ascending.
                If new_sorting_column.Equals(m_SortingColumn) Then
                    If m_SortingColumn.Text.StartsWith("> ") Then
                        sort_order = System.Windows.Forms.SortOrder.Descending
                    Else
                        sort_order = System.Windows.Forms.SortOrder.Ascending
                    End If
                Else
                    sort_order = System.Windows.Forms.SortOrder.Ascending
                End If
                ' The remembered header must still start with the marker set below, because
                ' Substring(2) removes its first two characters whatever they are.
                m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
            End If
            m_SortingColumn = new_sorting_column
            If sort_order = System.Windows.Forms.SortOrder.Ascending Then
                m_SortingColumn.Text = "> " & m_SortingColumn.Text
            Else
                m_SortingColumn.Text = "< " & m_SortingColumn.Text
            End If
            ' A new comparer with the column index and direction is set on each click; Sort
            ' reorders the items already in the ListView and does not query the database.
            lstJobType.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
            lstJobType.Sort()
        Catch ex As Exception
            Call DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a job type from txtJobType and txtJobDescription. RecExist is asked first whether
    ''' sJobType already holds that exact text, and if it does the insert is skipped with a warning.
    ''' Single quotes are doubled in each literal, so O'Neil is sent as 'O''Neil'. On failure the
    ''' SQL text is reported and the list is not reloaded.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim RS As ADODB.Recordset
        Dim sSql As String
        Dim sConString As String

        Try
            RS = New ADODB.Recordset
            sConString = ""

            If RecExist("sJobType", "tbJobDetail", "sJobType='" & txtJobType.Text.Replace("'", "''") & "'") = True Then
                MessageBox.Show("Record Already Exist", "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            sSql = "Insert into tbJobDetail (sJobType,description) VALUES ('"
            sSql = sSql & txtJobType.Text.Replace("'", "''") & "','" & txtJobDescription.Text.Replace("'", "''") & "')"

            If ExecQuery(sSql, sConString) = False Then
                Call DisplayMessage(Me.Name & " Add : " & sSql, "Err")
                Exit Sub
            End If
            Call DisplayMessage("Database Jobtype added:" & txtJobType.Text & "," & txtJobDescription.Text)
            Call ReloadJobType()
        Catch ex As Exception
            Call DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Changes only the description of the job type typed in txtJobType. Because sJobType is the
    ''' Where key, the type itself cannot be renamed here, and a typed type that matches no row
    ''' updates no rows.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim RS As ADODB.Recordset
        Dim sSql As String
        Dim sConString As String

        Try
            RS = New ADODB.Recordset
            sConString = ""

            sSql = "Update tbJobDetail Set " &
                    "description = '" & txtJobDescription.Text.Replace("'", "''") & "' " &
                    "Where sJobType = '" & txtJobType.Text.Replace("'", "''") & "'"
            If ExecQuery(sSql, sConString) = False Then
                Call DisplayMessage(Me.Name & " Update : " & sSql, "Err")
                Exit Sub
            End If
            Call DisplayMessage("Database Jobtype updated:" & txtJobType.Text & "," & txtJobDescription.Text)
            Call ReloadJobType()
        Catch ex As Exception
            Call DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub
    ''' <summary>
    ''' Deletes all selected job types in one statement built as an OR chain. With A and B selected,
    ''' the SQL is delete from tbJobDetail where (sJobType='A' OR sJobType='B').
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim sSql As String
        Dim sCriteria As String
        Dim sConnectionString As String
        Dim LI As ListViewItem
        Dim lb As Short

        Try
            sSql = ""
            sCriteria = ""
            sConnectionString = ""
            lb = 0

            ' With nothing selected no SQL is built; otherwise lb counts the rows, so only the
            ' first row opens the bracket.
            If lstJobType.SelectedItems.Count = 0 Then Exit Sub
            For Each LI In lstJobType.SelectedItems
                If lb = 0 Then
                    ' lb advances in step with the loop, so SelectedItems(lb) is the same row as
                    ' LI.
                    sCriteria = "(sJobType='" & lstJobType.SelectedItems(lb).SubItems(1).Text.Replace("'", "''") & "'"
                Else
                    sCriteria = sCriteria & " OR sJobType='" & lstJobType.SelectedItems(lb).SubItems(1).Text.Replace("'", "''") & "'"
                End If
                lb = lb + 1
            Next LI

            ' Closes the bracket opened for the first selected row.
            sCriteria = sCriteria & ")"

            sSql = "delete from tbJobDetail where " & sCriteria
            If ExecQuery(sSql, sConnectionString) = False Then
                Call DisplayMessage("tbRoomEscalationDetail Delete function : " & sConnectionString, "")
                Exit Sub
            End If
            Call DisplayMessage("Datasbase Jobtype Deleted " & sSql)
            Call ReloadJobType()

        Catch ex As Exception
            Call DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

End Class
