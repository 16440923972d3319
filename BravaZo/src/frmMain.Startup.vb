' Brings the main job-dispatch window up at launch and supplies the helpers its load handler
' calls. frmMain_Load runs a fixed sequence inside one Try: a single-instance check, a first-run
' gate, the interface language from the INI file, the database connection, server and SMTP
' settings, a one-time table migration, the login dialog, and then menus, title, timer and an
' update prompt. The three ApplyLanguage methods write the same set of captions, each in one
' language. AlreadyRunning decides whether this process should quit. ReloadSMTP copies the smtp_
' rows of tbCCSsetting into the shared SMTPvalue fields and fills in defaults for blank values.
Imports System.Net.Mail
Imports System.Data.SqlClient

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Any exception in a step jumps to the Catch, which reports it and skips every later step,
        ' so the order matters. For example, a CInt that fails on the language setting leaves the
        ' form without the login dialog, the tooltip or an enabled Timer1.
        Try


            ' AlreadyRunning returns True only in the newer of two copies, so the older window
            ' stays up and this one closes. Exit Sub is needed because Close does not stop the
            ' rest of this handler from running.
            If AlreadyRunning() Then
                MessageBox.Show("Another instance is already running.", "Already Running", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Close()
                Exit Sub
            End If
            Me.WindowState = FormWindowState.Maximized
            ' When the FirstRun.dat marker is absent beside the executable, the first-run dialog
            ' is shown modally, and End then terminates the whole application once it closes. The
            ' remaining startup therefore only happens on a later launch where the marker exists.
            If Not My.Computer.FileSystem.FileExists(Application.StartupPath & "\FirstRun.dat") Then
                frmFirstRun.ShowDialog()
                End
            End If

            ' The language code comes from the Advance section of the INI file and defaults to "1"
            ' when the key is missing. A non-numeric value makes CInt throw, which lands in the
            ' Catch and skips the rest of startup.
            iLanguage = CInt(INI.ProfileGetItem("Advance", "Language", "1", ""))

            ' Only the Chinese and ChineseTraditional codes select those captions; every other
            ' value, including unknown numbers, falls through to English. Each branch leaves
            ' exactly one of the three language menu items checked.
            If iLanguage = language.Chinese Then
                ApplyLanguageChinese()
                LanguageToolStripMenuItem.Text = "语言"
                EnglishToolStripMenuItem.Checked = False
                ChineseSimplifiedToolStripMenuItem.Checked = True
                ChineseTraditionalToolStripMenuItem.Checked = False
            ElseIf iLanguage = language.ChineseTraditional Then
                ApplyLanguageChineseTrad()
                LanguageToolStripMenuItem.Text = "語言"
                EnglishToolStripMenuItem.Checked = False
                ChineseSimplifiedToolStripMenuItem.Checked = False
                ChineseTraditionalToolStripMenuItem.Checked = True
            Else
                ApplyLanguageEnglish()
                LanguageToolStripMenuItem.Text = "Language"
                EnglishToolStripMenuItem.Checked = True
                ChineseSimplifiedToolStripMenuItem.Checked = False
                ChineseTraditionalToolStripMenuItem.Checked = False
            End If

            ToolStripStatusLabel5.Text = "My IP :" & Common.GetIPv4Address()
            sMyIPAddress = Common.GetIPv4Address()

            ' A failed connection only shows a warning. Startup carries on, so the settings reads
            ' and queries below still run.
            If Not ConnectDB() Then
                MessageBox.Show("Unable To connect SQL Database", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If


            ' Follows the same INI pattern as the language code: General/VELRANEXServer defaults
            ' to "1", and a non-numeric value aborts the remaining startup through the Catch.
            iVELRANEXServer = CInt(INI.ProfileGetItem("General", "VELRANEXServer", "1", ""))

            LoadServerConfigFromDB()

            ' ReloadSMTP reads tbCCSsetting, so it comes after ConnectDB. If its query fails,
            ' SMTPvalue keeps whatever it held before.
            ReloadSMTP()


            ' The migration runs while bDatabaseUpdated is False and ends by writing '1' to the
            ' DatabaseUpdated row of tbCCSsetting. In tbJobInput the identity column IDNew is
            ' added first, the old ID column is dropped, and IDNew is then renamed to ID. The
            ' table so keeps a column called ID, now filled by Identity(1,1).
            If Not bDatabaseUpdated Then
                ' In tbPM the column status becomes jobstatus.
                Call RenameFieldToTable("tbPM", "status", "jobstatus")

                Call AddFieldToTable("tbJobInput", "IDNew", " [int] Identity(1,1) NOT NULL", "*")


                Dim sSQL As String = "Alter Table tbJobInput DROP column ID"
                ExecQuery(sSQL, "Err")
                Call RenameFieldToTable("tbJobInput", "IDNew", "ID")


                sSQL = "update tbCCSsetting set setting_value='1' where setting_name='DatabaseUpdated'"
                ExecQuery(sSQL, "")

            End If

            Call CheckTableExists()

            ' frmLogin is modal, so the lines below run only after it closes. They show g_UserID
            ' in the status bar, save it as LastLoginUser in the INI file and set
            ' bServerConnection to True.
            frmLogin.ShowDialog()
            ' The status text names the server address from Common.sServerIP, with port 2288
            ' appended as fixed text.
            ToolStripStatusLabel4.Text = "Connected to VELRANEX Server! At IP :" & Common.sServerIP & ":2288"
            bServerConnection = True

            ToolStripStatusLabel2.Text = "Login as : " & g_UserID

            INI.ProfileSaveItem("General", "LastLoginUser", g_UserID, "")

            ' The nine department checkboxes are passed to LabelDeptBoxes in order, chkDept1 to
            ' chkDept9.
            LabelDeptBoxes({chkDept1, chkDept2, chkDept3, chkDept4, chkDept5, chkDept6, chkDept7, chkDept8, chkDept9})

            ReloadOptions()

            ReloadJob()

            ' When iGallazoApp is 0 the concierge and inventory menus are hidden. Any other value
            ' leaves their designed visibility unchanged.
            If iGallazoApp = 0 Then
                ConciergeToolStripMenuItem.Visible = False
                InventoryToolStripMenuItem.Visible = False
            End If

            ' These four toolbar buttons are hidden on every start, after the language methods
            ' have already set their captions. ToolStripButton2, 3 and 5 keep their designed
            ' visibility.
            ToolStripButton1.Visible = False
            ToolStripButton4.Visible = False
            ToolStripButton6.Visible = False
            ToolStripButton7.Visible = False

            ApplyLoginMenu()

            ' A balloon tooltip on ListView1 tells users about double-click and right-click.
            ' ShowAlways lets it appear even when the form is not the active window.
            Dim oToolTip As ToolTip = New ToolTip()

            oToolTip.ShowAlways = True
            oToolTip.UseFading = True
            oToolTip.IsBalloon = True
            oToolTip.SetToolTip(Me.ListView1, "Double click the item for detail OR right click for more options")
            ' The literal "4.0.4" appears again in the version check below, and both have to
            ' change together when the release number changes.
            Dim Cversion As String = "4.0.4"

            ' This replaces the title set by whichever ApplyLanguage method ran above. Once this
            ' line runs, the window title is this English text followed by sCompanyName.
            Me.Text = "Job Dispatch Client version " & Cversion & " --> " & sCompanyName
            ' Timer1 is enabled only when every earlier step finished without throwing.
            Timer1.Enabled = True

            ' The prompt appears only when sBravaZoVersion is non-empty and differs from "4.0.4".
            ' For example, "4.0.3" prompts and launches QuaneTra.exe if it is present, while "" or
            ' "4.0.4" skips it. Startup continues afterwards without waiting for the launched
            ' process.
            If sBravaZoVersion <> "4.0.4" And sBravaZoVersion <> "" Then
                MessageBox.Show("Please execute the QuaneTra to update application to the latest version!", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' The existence check keeps Process.Start from throwing for a missing executable,
                ' which would otherwise skip DeleteLog through the Catch.
                If My.Computer.FileSystem.FileExists(Application.StartupPath & "\QuaneTra.exe") Then
                    System.Diagnostics.Process.Start(IO.Path.Combine(Application.StartupPath, "QuaneTra.exe"))

                End If
            End If

            Call DeleteLog()

        Catch ex As Exception
            ' The message is built from the class name, a hyphen, the method name and then the
            ' exception text, e.g. "frmMain-frmMain_Load :" followed by ex.Message. It is passed
            ' to DisplayMessage with the "Err" tag.
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try

    End Sub


    ''' <summary>
    ''' Captions are written one by one inside a single Try. An exception on any control, such as a
    ''' ListView with fewer than 17 columns, leaves the controls after it with their previous text.
    ''' The caller sets LanguageToolStripMenuItem itself, so that caption is right even then.
    ''' </summary>
    Private Sub ApplyLanguageChinese()
        Try


            ' During frmMain_Load this title is overwritten by the version title set later in that
            ' handler.
            Me.Text = "任务派遣"

            MainToolStripMenuItem.Text = "主菜单"
            NewJobToolStripMenuItem.Text = "新任务"
            RefreshToolStripMenuItem.Text = "刷新"
            QueryToolStripMenuItem.Text = "查询"
            AdhocMessagingToolStripMenuItem.Text = "特设消息"
            PrintReportToolStripMenuItem.Text = "打印报表"
            ToolStripMenuItem4.Text = "退出"

            ConfigurationToolStripMenuItem.Text = "设置"
            JobInputToolStripMenuItem.Text = "任务输入"
            DivertToolStripMenuItem.Text = "转发"
            MobileToolStripMenuItem.Text = "手机"
            AssignRoomToolStripMenuItem.Text = "分配房间"
            AdhocSpeedDialToolStripMenuItem.Text = "特设快捷键"
            ScheduleJobToolStripMenuItem1.Text = "预防性维护"
            DMLogToolStripMenuItem.Text = "DM日志"
            DMLogToolStripMenuItem1.Text = "DM日志"
            DMCodeToolStripMenuItem.Text = "DM代码"
            HSKPToolStripMenuItem.Text = "HSKP"
            RAAssignmentToolStripMenuItem.Text = "RA分配"
            RADatabaseToolStripMenuItem.Text = "RA数据库"
            LinenItemsToolStripMenuItem.Text = "布草项目"
            LineReportToolStripMenuItem.Text = "布草报表"
            LostAndFoundToolStripMenuItem.Text = "失物招领"
            MaterialToolStripMenuItem.Text = "物料"
            ItemsToolStripMenuItem.Text = "项目"
            ItemReportToolStripMenuItem.Text = "报告"
            SettingsToolStripMenuItem.Text = "设置"
            UserLoginToolStripMenuItem.Text = "用户登录"
            DatabaseToolStripMenuItem.Text = "数据库"
            PmsOptionToolStripMenuItem.Text = "酒管选项"
            EscalationToolStripMenuItem.Text = "升级"
            CallPathToolStripMenuItem.Text = "通知路径"
            ExpiryTimeToolStripMenuItem.Text = "升级时间"
            RunnerAssignmentToolStripMenuItem.Text = "工作接收者分配"
            HelpToolStripMenuItem.Text = "帮助"
            ContentToolStripMenuItem.Text = "内容"
            UpdatesToolStripMenuItem.Text = "更新"
            AboutToolStripMenuItem.Text = "关于"

            ToolStripButton1.Text = "新建"
            ToolStripButton7.Text = "特设"
            ToolStripButton3.Text = "回复"
            ToolStripButton4.Text = "打印"
            ToolStripButton2.Text = "刷新"
            ToolStripButton5.Text = "查询"
            ToolStripButton6.Text = "帮助"


            GroupBox1.Text = "选择日期"
            GroupBox2.Text = "位置"
            GroupBox3.Text = "任务状态"
            GroupBox4.Text = "部门"

            Label1.Text = "开始日期"
            Label2.Text = "结束日期"

            chkRoom.Text = "房间"
            chkCommonArea.Text = "公共区域"
            chkStatus0.Text = "已完成"
            chkStatus1.Text = "已创建"
            chkStatus2.Text = "待完成"
            chkStatus3.Text = "已取消"
            chkStatus4.Text = "已延时"
            chkStatus5.Text = "已超时"
            chkStatus6.Text = "超时已完成"

            ' Column 0 is left untouched and columns 1 to 16 are renamed by index. Reordering or
            ' inserting columns in the designer therefore shifts which header gets which caption.
            ListView1.Columns(1).Text = "发送者"
            ListView1.Columns(2).Text = "状态"
            ListView1.Columns(3).Text = "任务ID"
            ListView1.Columns(4).Text = "来自"
            ListView1.Columns(5).Text = "发给"
            ListView1.Columns(6).Text = "内容"
            ListView1.Columns(7).Text = "已接收"
            ListView1.Columns(8).Text = "层级"
            ListView1.Columns(9).Text = "号码"
            ListView1.Columns(10).Text = "时长"
            ListView1.Columns(11).Text = "下次升级"
            ListView1.Columns(12).Text = "已完成"
            ListView1.Columns(13).Text = "Courtesy"
            ListView1.Columns(14).Text = "部门"
            ListView1.Columns(15).Text = "计时"
            ListView1.Columns(16).Text = "相片"
            LanguageToolStripMenuItem.Text = "语言"

        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Sets the same controls as ApplyLanguageChinese, with Traditional Chinese captions. A control
    ''' added to one language method needs adding to the other two, or switching language leaves its
    ''' old text.
    ''' </summary>
    Private Sub ApplyLanguageChineseTrad()
        Try


            ' As with the other language methods, frmMain_Load later replaces this title during
            ' startup.
            Me.Text = "工作派遣"

            MainToolStripMenuItem.Text = "主選單"
            NewJobToolStripMenuItem.Text = "新工作"
            RefreshToolStripMenuItem.Text = "重新整理"
            QueryToolStripMenuItem.Text = "查詢"
            AdhocMessagingToolStripMenuItem.Text = "特設訊息"
            PrintReportToolStripMenuItem.Text = "列印報表"
            ToolStripMenuItem4.Text = "離開"

            ConfigurationToolStripMenuItem.Text = "設定"
            JobInputToolStripMenuItem.Text = "工作輸入"
            DivertToolStripMenuItem.Text = "轉寄"
            MobileToolStripMenuItem.Text = "手機"
            AssignRoomToolStripMenuItem.Text = "分配房間"
            AdhocSpeedDialToolStripMenuItem.Text = "特設快捷鍵"
            ScheduleJobToolStripMenuItem1.Text = "預防性維護"
            DMLogToolStripMenuItem.Text = "DM日誌"
            DMLogToolStripMenuItem1.Text = "DM日誌"
            DMCodeToolStripMenuItem.Text = "DM編號"
            HSKPToolStripMenuItem.Text = "HSKP"

            RAAssignmentToolStripMenuItem.Text = "RA分配"
            RADatabaseToolStripMenuItem.Text = "RA資料庫"
            LinenItemsToolStripMenuItem.Text = "布草項目"
            LineReportToolStripMenuItem.Text = "布草報表"
            LostAndFoundToolStripMenuItem.Text = "失物招領"
            MaterialToolStripMenuItem.Text = "物料"
            ItemsToolStripMenuItem.Text = "項目"
            ItemReportToolStripMenuItem.Text = "報告"
            SettingsToolStripMenuItem.Text = "設定"
            UserLoginToolStripMenuItem.Text = "使用者登入"
            DatabaseToolStripMenuItem.Text = "資料庫"
            PmsOptionToolStripMenuItem.Text = "酒管選項"
            EscalationToolStripMenuItem.Text = "升級"
            CallPathToolStripMenuItem.Text = "通知路徑"
            ExpiryTimeToolStripMenuItem.Text = "升級時間"
            RunnerAssignmentToolStripMenuItem.Text = "工作接收者分配"
            HelpToolStripMenuItem.Text = "說明"
            ContentToolStripMenuItem.Text = "內容"
            UpdatesToolStripMenuItem.Text = "更新"
            AboutToolStripMenuItem.Text = "關於"

            ToolStripButton1.Text = "新增"
            ToolStripButton7.Text = "特設"
            ToolStripButton3.Text = "回覆"
            ToolStripButton4.Text = "列印"
            ToolStripButton2.Text = "重新整理"
            ToolStripButton5.Text = "查詢"
            ToolStripButton6.Text = "說明"


            GroupBox1.Text = "選擇日期"
            GroupBox2.Text = "位置"
            GroupBox3.Text = "工作狀態"
            GroupBox4.Text = "部門"

            Label1.Text = "開始日期"
            Label2.Text = "結束日期"

            chkRoom.Text = "房間"
            chkCommonArea.Text = "公共區域"
            chkStatus0.Text = "已完成"
            chkStatus1.Text = "已建立"
            chkStatus2.Text = "待完成"
            chkStatus3.Text = "已取消"
            chkStatus4.Text = "已延時"
            chkStatus5.Text = "已超時"
            chkStatus6.Text = "超時已完成"

            ' Columns are addressed by index 1 to 16, the same as in the other two language
            ' methods, so all three depend on the same column order.
            ListView1.Columns(1).Text = "傳送者"
            ListView1.Columns(2).Text = "狀態"
            ListView1.Columns(3).Text = "工作ID"
            ListView1.Columns(4).Text = "來自"
            ListView1.Columns(5).Text = "傳給"
            ListView1.Columns(6).Text = "內容"
            ListView1.Columns(7).Text = "已接收"
            ListView1.Columns(8).Text = "層級"
            ListView1.Columns(9).Text = "號碼"
            ListView1.Columns(10).Text = "持續時間"
            ListView1.Columns(11).Text = "下次升級"
            ListView1.Columns(12).Text = "已完成"
            ListView1.Columns(13).Text = "禮節性詢問"
            ListView1.Columns(14).Text = "部門"
            ListView1.Columns(15).Text = "計時"
            ListView1.Columns(16).Text = "相片"
            LanguageToolStripMenuItem.Text = "語言"
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ''' <summary>
    ''' Restores the English captions for the same controls. It is also the fallback for any
    ''' language code that is not one of the two Chinese values.
    ''' </summary>
    Private Sub ApplyLanguageEnglish()
        Try


            Me.Text = "Job Dispatch System"

            MainToolStripMenuItem.Text = "Main"
            NewJobToolStripMenuItem.Text = "New Job"
            RefreshToolStripMenuItem.Text = "Refresh"
            QueryToolStripMenuItem.Text = "Query"
            AdhocMessagingToolStripMenuItem.Text = "Adhoc Messaging"
            PrintReportToolStripMenuItem.Text = "Print Report"
            ToolStripMenuItem4.Text = "Exit"

            ConfigurationToolStripMenuItem.Text = "Configuration"
            JobInputToolStripMenuItem.Text = "Job Input"
            DivertToolStripMenuItem.Text = "Divert"
            MobileToolStripMenuItem.Text = "Mobile"
            AssignRoomToolStripMenuItem.Text = "Assign Room"
            AdhocSpeedDialToolStripMenuItem.Text = "Adhoc Speed Dial"
            ScheduleJobToolStripMenuItem1.Text = "Preventive Maintenance"
            DMLogToolStripMenuItem.Text = "DMLog"
            DMLogToolStripMenuItem1.Text = "DM Log"
            DMCodeToolStripMenuItem.Text = "DM Code"
            HSKPToolStripMenuItem.Text = "HSKP"
            RAAssignmentToolStripMenuItem.Text = "RA Assignment"
            RADatabaseToolStripMenuItem.Text = "RA Database"
            LinenItemsToolStripMenuItem.Text = "Linen Items"
            LineReportToolStripMenuItem.Text = "Linen Report"
            LostAndFoundToolStripMenuItem.Text = "LostAndFound"
            MaterialToolStripMenuItem.Text = "Material"
            ItemsToolStripMenuItem.Text = "Items"
            ItemReportToolStripMenuItem.Text = "Report"
            SettingsToolStripMenuItem.Text = "Settings"
            UserLoginToolStripMenuItem.Text = "User Login"
            DatabaseToolStripMenuItem.Text = "Database"
            PmsOptionToolStripMenuItem.Text = "Pms Option"
            EscalationToolStripMenuItem.Text = "Escalation"
            CallPathToolStripMenuItem.Text = "CallPath"
            ExpiryTimeToolStripMenuItem.Text = "Expiry Time"
            RunnerAssignmentToolStripMenuItem.Text = "Runner Assignment"
            HelpToolStripMenuItem.Text = "Help"
            ContentToolStripMenuItem.Text = "Content"
            UpdatesToolStripMenuItem.Text = "Updates"
            AboutToolStripMenuItem.Text = "About"

            ToolStripButton1.Text = "New"
            ToolStripButton7.Text = "Adhoc"
            ToolStripButton3.Text = "Reply"
            ToolStripButton4.Text = "Print"
            ToolStripButton2.Text = "Refresh"
            ToolStripButton5.Text = "Query"
            ToolStripButton6.Text = "Help"


            GroupBox1.Text = "Select Date"
            GroupBox2.Text = "Location"
            GroupBox3.Text = "Job Status"
            GroupBox4.Text = "Dept"

            Label1.Text = "Start Date"
            Label2.Text = "End Date"

            chkRoom.Text = "Room"
            chkCommonArea.Text = "Common Area"
            chkStatus0.Text = "Completed"
            chkStatus1.Text = "Opened"
            chkStatus2.Text = "Pending"
            chkStatus3.Text = "Cancelled"
            chkStatus4.Text = "Extended"
            chkStatus5.Text = "TimeOut"
            chkStatus6.Text = "Extended Completed"

            ' Column indices here match the Chinese methods, so switching languages relabels the
            ' same sixteen columns.
            ListView1.Columns(1).Text = "AddedBy"
            ListView1.Columns(2).Text = "Status"
            ListView1.Columns(3).Text = "JobID"
            ListView1.Columns(4).Text = "From"
            ListView1.Columns(5).Text = "To"
            ListView1.Columns(6).Text = "Content"
            ListView1.Columns(7).Text = "Received"
            ListView1.Columns(8).Text = "Level"
            ListView1.Columns(9).Text = "Number"
            ListView1.Columns(10).Text = "Dur"
            ListView1.Columns(11).Text = "NextExpire"
            ListView1.Columns(12).Text = "Done"
            ListView1.Columns(13).Text = "Courtesy"
            ListView1.Columns(14).Text = "Dept"
            ListView1.Columns(15).Text = "Timer"
            ListView1.Columns(16).Text = "Photo"
            LanguageToolStripMenuItem.Text = "Language"
        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        End Try
    End Sub

    ' Returns TRUE when 1+ instances of Application already exist.
    Private Function AlreadyRunning() As Boolean
        ' Get this Process.
        Dim current As Process = Process.GetCurrentProcess()
        ' Search all processes by this name.
        Dim processes() As Process =
            Process.GetProcessesByName(current.ProcessName)
        ' See if we get more than one.
        If processes.Length = 1 Then
            ' No other instances.
            Return False
        Else
            ' Look for an older process.
            For x As Integer = 0 To processes.Length - 1
                ' Only a process whose start time is strictly earlier counts. With copies started
                ' at 10:00:00 and 10:00:05, the later one finds the earlier and returns True,
                ' while the earlier one finds nothing older and keeps running.
                If processes(x).StartTime < current.StartTime Then
                    Return True
                End If
            Next
            ' Reaching here means no other process with this name started earlier, so this one is
            ' allowed to stay open.
            Return False
        End If
    End Function

    ''' <summary>
    ''' Each returned row is matched against seven setting names, and names not listed are ignored.
    ''' If a name appears twice, the row with the higher setting_id wins, because rows arrive in
    ''' that order. A setting with no row leaves its SMTPvalue field as it was.
    ''' </summary>
    Private Sub ReloadSMTP()
        Dim sSQL As String

        Dim RS As New ADODB.Recordset
        Try

            ' The left(setting_name,5) test selects every setting whose name starts with smtp_.
            ' Fields(1) is setting_name and Fields(2) is the COALESCEd setting_value.
            sSQL = "SELECT setting_id, setting_name, COALESCE(setting_value,'') AS setting_value from tbCCSsetting where left(setting_name,5) ='smtp_' order by setting_id"

            ' When ExecRS returns False nothing is read, and the Finally block closes RS only if
            ' it was left open.
            If ExecRS(sSQL, RS) Then
                ' An empty result closes RS without touching any SMTPvalue field.
                If Not RS.EOF Then
                    While Not RS.EOF
                        ' A Null value is read as an empty string, so the empty-value defaults
                        ' below apply to it.
                        If Trim(RS.Fields(1).Value) = "smtp_ssl" Then
                            ' "0" turns both flags off and "1" selects Ssl; any other value,
                            ' including blank or "2", selects Tls.
                            If Trim(RS.Fields(2).Value) = "0" Then
                                SMTPvalue.Ssl = 0
                                SMTPvalue.Tls = 0
                            ElseIf Trim(RS.Fields(2).Value) = "1" Then
                                SMTPvalue.Ssl = 1
                                SMTPvalue.Tls = 0
                            Else
                                SMTPvalue.Ssl = 0
                                SMTPvalue.Tls = 1

                            End If
                        End If

                        If Trim(RS.Fields(1).Value) = "smtp_server" Then
                            ' The value is trimmed before the test, so a row holding only spaces
                            ' counts as blank and takes the fallback.
                            If Not String.IsNullOrEmpty(Trim(RS.Fields(2).Value)) Then
                                SMTPvalue.Server = Trim(RS.Fields(2).Value)
                            Else
                                SMTPvalue.Server = ""
                            End If
                        End If

                        If Trim(RS.Fields(1).Value) = "smtp_port" Then
                            If Not String.IsNullOrEmpty(Trim(RS.Fields(2).Value)) Then
                                SMTPvalue.Port = Trim(RS.Fields(2).Value)
                            Else
                                ' A blank port falls back to the string "25".
                                SMTPvalue.Port = "25"
                            End If
                        End If

                        If Trim(RS.Fields(1).Value) = "smtp_admin_name" Then
                            If Not String.IsNullOrEmpty(Trim(RS.Fields(2).Value)) Then
                                SMTPvalue.AdminName = Trim(RS.Fields(2).Value)
                            Else
                                ' A blank admin name becomes "Admin", and a blank admin email
                                ' below gets the same "Admin" text.
                                SMTPvalue.AdminName = "Admin"
                            End If
                        End If

                        If Trim(RS.Fields(1).Value) = "smtp_admin_email" Then
                            If Not String.IsNullOrEmpty(Trim(RS.Fields(2).Value)) Then
                                SMTPvalue.AdminEmail = Trim(RS.Fields(2).Value)
                            Else
                                SMTPvalue.AdminEmail = "Admin"
                            End If
                        End If

                        If Trim(RS.Fields(1).Value) = "smtp_auth_email" Then
                            If Not String.IsNullOrEmpty(Trim(RS.Fields(2).Value)) Then
                                ' The smtp_auth_email row is stored in SMTPvalue.AuthName.
                                SMTPvalue.AuthName = Trim(RS.Fields(2).Value)
                            Else
                                SMTPvalue.AuthName = ""
                            End If
                        End If

                        If Trim(RS.Fields(1).Value) = "smtp_auth_password" Then
                            If Not String.IsNullOrEmpty(Trim(RS.Fields(2).Value)) Then
                                SMTPvalue.AuthPassword = Trim(RS.Fields(2).Value)
                            Else
                                SMTPvalue.AuthPassword = ""
                            End If
                        End If

                        If Trim(RS.Fields(1).Value) = "smtp_email_subject" Then
                            If Not String.IsNullOrEmpty(Trim(RS.Fields(2).Value)) Then
                                SMTPvalue.Subject = Trim(RS.Fields(2).Value)
                            Else
                                ' A blank subject becomes a single space rather than an empty
                                ' string.
                                SMTPvalue.Subject = " "
                            End If
                        End If

                        RS.MoveNext()
                    End While

                End If
                ' Setting RS to Nothing after closing makes the Finally check skip it. If an
                ' exception interrupts the loop, RS is still open and Finally closes it.
                RS.Close()
                RS = Nothing
            End If



        Catch ex As Exception
            DisplayMessage(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & "-" & System.Reflection.MethodBase.GetCurrentMethod().Name & " :" & ex.Message, "Err")
        Finally
            If RS IsNot Nothing AndAlso RS.State <> ADODB.ObjectStateEnum.adStateClosed Then RS.Close()
        End Try
    End Sub
End Class
