Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MainToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewJobToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdhocMessagingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangePasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JobInputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DivertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MobileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssignRoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdhocSpeedDialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScheduleJobToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScheduleReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConciergeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DMLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DMLogToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DMCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HSKPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RAAssignmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RADatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinenItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LostAndFoundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserLoginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PmsOptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EscalationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CallPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpiryTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunnerAssignmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.LogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChineseSimplifiedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChineseTraditionalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteScheduleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblJobID = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkDept9 = New System.Windows.Forms.CheckBox()
        Me.chkDept8 = New System.Windows.Forms.CheckBox()
        Me.chkDept7 = New System.Windows.Forms.CheckBox()
        Me.chkDept6 = New System.Windows.Forms.CheckBox()
        Me.chkDept5 = New System.Windows.Forms.CheckBox()
        Me.chkDept4 = New System.Windows.Forms.CheckBox()
        Me.chkDept3 = New System.Windows.Forms.CheckBox()
        Me.chkDept2 = New System.Windows.Forms.CheckBox()
        Me.chkDept1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkStatus6 = New System.Windows.Forms.CheckBox()
        Me.chkStatus5 = New System.Windows.Forms.CheckBox()
        Me.chkStatus4 = New System.Windows.Forms.CheckBox()
        Me.chkStatus3 = New System.Windows.Forms.CheckBox()
        Me.chkStatus2 = New System.Windows.Forms.CheckBox()
        Me.chkStatus1 = New System.Windows.Forms.CheckBox()
        Me.chkStatus0 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkCommonArea = New System.Windows.Forms.CheckBox()
        Me.chkRoom = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DTEndDate = New System.Windows.Forms.DateTimePicker()
        Me.DTStartDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainToolStripMenuItem, Me.ConfigurationToolStripMenuItem, Me.DMLogToolStripMenuItem, Me.HSKPToolStripMenuItem, Me.MaterialToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.MdiWindowListItem = Me.MaterialToolStripMenuItem
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1497, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MainToolStripMenuItem
        '
        Me.MainToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewJobToolStripMenuItem, Me.RefreshToolStripMenuItem, Me.QueryToolStripMenuItem, Me.AdhocMessagingToolStripMenuItem, Me.ChangePasswordToolStripMenuItem, Me.ToolStripSeparator1, Me.PrintReportToolStripMenuItem, Me.ToolStripSeparator2, Me.ToolStripMenuItem4})
        Me.MainToolStripMenuItem.Name = "MainToolStripMenuItem"
        Me.MainToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.MainToolStripMenuItem.Text = "Main"
        '
        'NewJobToolStripMenuItem
        '
        Me.NewJobToolStripMenuItem.Name = "NewJobToolStripMenuItem"
        Me.NewJobToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.NewJobToolStripMenuItem.Text = "New Job"
        Me.NewJobToolStripMenuItem.Visible = False
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.RefreshToolStripMenuItem.Text = "Refresh"
        '
        'QueryToolStripMenuItem
        '
        Me.QueryToolStripMenuItem.Name = "QueryToolStripMenuItem"
        Me.QueryToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.QueryToolStripMenuItem.Text = "Query"
        '
        'AdhocMessagingToolStripMenuItem
        '
        Me.AdhocMessagingToolStripMenuItem.Name = "AdhocMessagingToolStripMenuItem"
        Me.AdhocMessagingToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.AdhocMessagingToolStripMenuItem.Text = "Adhoc Messaging"
        Me.AdhocMessagingToolStripMenuItem.Visible = False
        '
        'ChangePasswordToolStripMenuItem
        '
        Me.ChangePasswordToolStripMenuItem.Name = "ChangePasswordToolStripMenuItem"
        Me.ChangePasswordToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ChangePasswordToolStripMenuItem.Text = "ChangePassword"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(166, 6)
        '
        'PrintReportToolStripMenuItem
        '
        Me.PrintReportToolStripMenuItem.Name = "PrintReportToolStripMenuItem"
        Me.PrintReportToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.PrintReportToolStripMenuItem.Text = "Print Report"
        Me.PrintReportToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(166, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem4.Text = "Exit"
        '
        'ConfigurationToolStripMenuItem
        '
        Me.ConfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JobInputToolStripMenuItem, Me.DivertToolStripMenuItem, Me.MobileToolStripMenuItem, Me.AssignRoomToolStripMenuItem, Me.AdhocSpeedDialToolStripMenuItem, Me.ScheduleJobToolStripMenuItem1, Me.ScheduleReportToolStripMenuItem, Me.ConciergeToolStripMenuItem, Me.InventoryToolStripMenuItem})
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.ConfigurationToolStripMenuItem.Size = New System.Drawing.Size(93, 20)
        Me.ConfigurationToolStripMenuItem.Text = "Configuration"
        '
        'JobInputToolStripMenuItem
        '
        Me.JobInputToolStripMenuItem.Name = "JobInputToolStripMenuItem"
        Me.JobInputToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.JobInputToolStripMenuItem.Text = "Job Input"
        Me.JobInputToolStripMenuItem.Visible = False
        '
        'DivertToolStripMenuItem
        '
        Me.DivertToolStripMenuItem.Name = "DivertToolStripMenuItem"
        Me.DivertToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.DivertToolStripMenuItem.Text = "Divert"
        Me.DivertToolStripMenuItem.Visible = False
        '
        'MobileToolStripMenuItem
        '
        Me.MobileToolStripMenuItem.Name = "MobileToolStripMenuItem"
        Me.MobileToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.MobileToolStripMenuItem.Text = "Mobile"
        Me.MobileToolStripMenuItem.Visible = False
        '
        'AssignRoomToolStripMenuItem
        '
        Me.AssignRoomToolStripMenuItem.Name = "AssignRoomToolStripMenuItem"
        Me.AssignRoomToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.AssignRoomToolStripMenuItem.Text = "Assign Room"
        Me.AssignRoomToolStripMenuItem.Visible = False
        '
        'AdhocSpeedDialToolStripMenuItem
        '
        Me.AdhocSpeedDialToolStripMenuItem.Name = "AdhocSpeedDialToolStripMenuItem"
        Me.AdhocSpeedDialToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.AdhocSpeedDialToolStripMenuItem.Text = "Adhoc Speed Dial"
        Me.AdhocSpeedDialToolStripMenuItem.Visible = False
        '
        'ScheduleJobToolStripMenuItem1
        '
        Me.ScheduleJobToolStripMenuItem1.Name = "ScheduleJobToolStripMenuItem1"
        Me.ScheduleJobToolStripMenuItem1.Size = New System.Drawing.Size(201, 22)
        Me.ScheduleJobToolStripMenuItem1.Text = "Preventive Maintenance"
        Me.ScheduleJobToolStripMenuItem1.Visible = False
        '
        'ScheduleReportToolStripMenuItem
        '
        Me.ScheduleReportToolStripMenuItem.Name = "ScheduleReportToolStripMenuItem"
        Me.ScheduleReportToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.ScheduleReportToolStripMenuItem.Text = "Schedule Report"
        '
        'ConciergeToolStripMenuItem
        '
        Me.ConciergeToolStripMenuItem.Name = "ConciergeToolStripMenuItem"
        Me.ConciergeToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.ConciergeToolStripMenuItem.Text = "Concierge"
        '
        'InventoryToolStripMenuItem
        '
        Me.InventoryToolStripMenuItem.Name = "InventoryToolStripMenuItem"
        Me.InventoryToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.InventoryToolStripMenuItem.Text = "Inventory"
        '
        'DMLogToolStripMenuItem
        '
        Me.DMLogToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DMLogToolStripMenuItem1, Me.DMCodeToolStripMenuItem})
        Me.DMLogToolStripMenuItem.Name = "DMLogToolStripMenuItem"
        Me.DMLogToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.DMLogToolStripMenuItem.Text = "DMLog"
        Me.DMLogToolStripMenuItem.Visible = False
        '
        'DMLogToolStripMenuItem1
        '
        Me.DMLogToolStripMenuItem1.Name = "DMLogToolStripMenuItem1"
        Me.DMLogToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.DMLogToolStripMenuItem1.Text = "DM Log"
        '
        'DMCodeToolStripMenuItem
        '
        Me.DMCodeToolStripMenuItem.Name = "DMCodeToolStripMenuItem"
        Me.DMCodeToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.DMCodeToolStripMenuItem.Text = "DM Code"
        '
        'HSKPToolStripMenuItem
        '
        Me.HSKPToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RAAssignmentToolStripMenuItem, Me.RADatabaseToolStripMenuItem, Me.LinenItemsToolStripMenuItem, Me.LineReportToolStripMenuItem, Me.LostAndFoundToolStripMenuItem})
        Me.HSKPToolStripMenuItem.Name = "HSKPToolStripMenuItem"
        Me.HSKPToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.HSKPToolStripMenuItem.Text = "HSKP"
        '
        'RAAssignmentToolStripMenuItem
        '
        Me.RAAssignmentToolStripMenuItem.Name = "RAAssignmentToolStripMenuItem"
        Me.RAAssignmentToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.RAAssignmentToolStripMenuItem.Text = "RA Assignment"
        '
        'RADatabaseToolStripMenuItem
        '
        Me.RADatabaseToolStripMenuItem.Name = "RADatabaseToolStripMenuItem"
        Me.RADatabaseToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.RADatabaseToolStripMenuItem.Text = "RA Database"
        '
        'LinenItemsToolStripMenuItem
        '
        Me.LinenItemsToolStripMenuItem.Name = "LinenItemsToolStripMenuItem"
        Me.LinenItemsToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.LinenItemsToolStripMenuItem.Text = "Linen Items"
        '
        'LineReportToolStripMenuItem
        '
        Me.LineReportToolStripMenuItem.Name = "LineReportToolStripMenuItem"
        Me.LineReportToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.LineReportToolStripMenuItem.Text = "Linen Report"
        '
        'LostAndFoundToolStripMenuItem
        '
        Me.LostAndFoundToolStripMenuItem.Name = "LostAndFoundToolStripMenuItem"
        Me.LostAndFoundToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.LostAndFoundToolStripMenuItem.Text = "LostAndFound"
        '
        'MaterialToolStripMenuItem
        '
        Me.MaterialToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemsToolStripMenuItem, Me.ItemReportToolStripMenuItem})
        Me.MaterialToolStripMenuItem.Name = "MaterialToolStripMenuItem"
        Me.MaterialToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.MaterialToolStripMenuItem.Text = "Material"
        '
        'ItemsToolStripMenuItem
        '
        Me.ItemsToolStripMenuItem.Name = "ItemsToolStripMenuItem"
        Me.ItemsToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.ItemsToolStripMenuItem.Text = "Items"
        '
        'ItemReportToolStripMenuItem
        '
        Me.ItemReportToolStripMenuItem.Name = "ItemReportToolStripMenuItem"
        Me.ItemReportToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.ItemReportToolStripMenuItem.Text = "Report"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UserLoginToolStripMenuItem, Me.DatabaseToolStripMenuItem, Me.PmsOptionToolStripMenuItem, Me.EscalationToolStripMenuItem, Me.ToolStripMenuItem5, Me.ToolStripSeparator3, Me.LogToolStripMenuItem, Me.LanguageToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'UserLoginToolStripMenuItem
        '
        Me.UserLoginToolStripMenuItem.Name = "UserLoginToolStripMenuItem"
        Me.UserLoginToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.UserLoginToolStripMenuItem.Text = "User Login"
        Me.UserLoginToolStripMenuItem.Visible = False
        '
        'DatabaseToolStripMenuItem
        '
        Me.DatabaseToolStripMenuItem.Name = "DatabaseToolStripMenuItem"
        Me.DatabaseToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.DatabaseToolStripMenuItem.Text = "Database"
        '
        'PmsOptionToolStripMenuItem
        '
        Me.PmsOptionToolStripMenuItem.Name = "PmsOptionToolStripMenuItem"
        Me.PmsOptionToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.PmsOptionToolStripMenuItem.Text = "Pms Option"
        Me.PmsOptionToolStripMenuItem.Visible = False
        '
        'EscalationToolStripMenuItem
        '
        Me.EscalationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CallPathToolStripMenuItem, Me.ExpiryTimeToolStripMenuItem, Me.RunnerAssignmentToolStripMenuItem})
        Me.EscalationToolStripMenuItem.Name = "EscalationToolStripMenuItem"
        Me.EscalationToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.EscalationToolStripMenuItem.Text = "Escalation"
        Me.EscalationToolStripMenuItem.Visible = False
        '
        'CallPathToolStripMenuItem
        '
        Me.CallPathToolStripMenuItem.Name = "CallPathToolStripMenuItem"
        Me.CallPathToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.CallPathToolStripMenuItem.Text = "CallPath"
        '
        'ExpiryTimeToolStripMenuItem
        '
        Me.ExpiryTimeToolStripMenuItem.Name = "ExpiryTimeToolStripMenuItem"
        Me.ExpiryTimeToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ExpiryTimeToolStripMenuItem.Text = "Expiry Time"
        '
        'RunnerAssignmentToolStripMenuItem
        '
        Me.RunnerAssignmentToolStripMenuItem.Name = "RunnerAssignmentToolStripMenuItem"
        Me.RunnerAssignmentToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.RunnerAssignmentToolStripMenuItem.Text = "Runner Assignment"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(211, 22)
        Me.ToolStripMenuItem5.Text = "Mobile User Management"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(208, 6)
        '
        'LogToolStripMenuItem
        '
        Me.LogToolStripMenuItem.Name = "LogToolStripMenuItem"
        Me.LogToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.LogToolStripMenuItem.Text = "Log"
        '
        'LanguageToolStripMenuItem
        '
        Me.LanguageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishToolStripMenuItem, Me.ChineseSimplifiedToolStripMenuItem, Me.ChineseTraditionalToolStripMenuItem})
        Me.LanguageToolStripMenuItem.Name = "LanguageToolStripMenuItem"
        Me.LanguageToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.LanguageToolStripMenuItem.Text = "Language"
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        Me.EnglishToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.EnglishToolStripMenuItem.Text = "English"
        '
        'ChineseSimplifiedToolStripMenuItem
        '
        Me.ChineseSimplifiedToolStripMenuItem.Name = "ChineseSimplifiedToolStripMenuItem"
        Me.ChineseSimplifiedToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.ChineseSimplifiedToolStripMenuItem.Text = "Chinese Simplified"
        '
        'ChineseTraditionalToolStripMenuItem
        '
        Me.ChineseTraditionalToolStripMenuItem.Name = "ChineseTraditionalToolStripMenuItem"
        Me.ChineseTraditionalToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.ChineseTraditionalToolStripMenuItem.Text = "Chinese Traditional"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentToolStripMenuItem, Me.UpdatesToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        Me.HelpToolStripMenuItem.Visible = False
        '
        'ContentToolStripMenuItem
        '
        Me.ContentToolStripMenuItem.Name = "ContentToolStripMenuItem"
        Me.ContentToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ContentToolStripMenuItem.Text = "Content"
        '
        'UpdatesToolStripMenuItem
        '
        Me.UpdatesToolStripMenuItem.Name = "UpdatesToolStripMenuItem"
        Me.UpdatesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.UpdatesToolStripMenuItem.Text = "Updates"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton7, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripButton2, Me.ToolStripButton5, Me.ToolStripButton6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(1497, 70)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton1.Text = "New"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton7.Text = "Adhoc"
        Me.ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton3.Text = "Reply"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton4.Text = "Print"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton2.Text = "Refresh"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton5.Text = "Query"
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton6.Text = "Help"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton6.Visible = False
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader18})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(1497, 575)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "idx"
        Me.ColumnHeader1.Width = 27
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "AddedBy"
        Me.ColumnHeader2.Width = 72
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Status"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "JobID"
        Me.ColumnHeader4.Width = 67
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "From"
        Me.ColumnHeader5.Width = 200
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "To"
        Me.ColumnHeader6.Width = 200
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Content"
        Me.ColumnHeader7.Width = 350
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Received"
        Me.ColumnHeader8.Width = 150
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Level"
        Me.ColumnHeader9.Width = 58
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Number"
        Me.ColumnHeader10.Width = 125
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Dur"
        Me.ColumnHeader11.Width = 49
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "NextExpire"
        Me.ColumnHeader12.Width = 150
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Done"
        Me.ColumnHeader13.Width = 100
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Courtesy"
        Me.ColumnHeader14.Width = 54
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Dept"
        Me.ColumnHeader15.Width = 90
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Timer"
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Photo"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.DeleteScheduleToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(156, 92)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(155, 22)
        Me.ToolStripMenuItem1.Text = "Reply Job"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(155, 22)
        Me.ToolStripMenuItem2.Text = "CourtesyCall"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(155, 22)
        Me.ToolStripMenuItem3.Text = "ReAssign"
        '
        'DeleteScheduleToolStripMenuItem
        '
        Me.DeleteScheduleToolStripMenuItem.Name = "DeleteScheduleToolStripMenuItem"
        Me.DeleteScheduleToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.DeleteScheduleToolStripMenuItem.Text = "DeleteSchedule"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 94)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblStatus)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblJobID)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1MinSize = 20
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1497, 718)
        Me.SplitContainer1.SplitterDistance = 139
        Me.SplitContainer1.TabIndex = 8
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(1283, 100)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(35, 13)
        Me.lblStatus.TabIndex = 5
        Me.lblStatus.Text = "status"
        Me.lblStatus.Visible = False
        '
        'lblJobID
        '
        Me.lblJobID.AutoSize = True
        Me.lblJobID.Location = New System.Drawing.Point(1280, 76)
        Me.lblJobID.Name = "lblJobID"
        Me.lblJobID.Size = New System.Drawing.Size(35, 13)
        Me.lblJobID.TabIndex = 4
        Me.lblJobID.Text = "JobID"
        Me.lblJobID.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkDept9)
        Me.GroupBox4.Controls.Add(Me.chkDept8)
        Me.GroupBox4.Controls.Add(Me.chkDept7)
        Me.GroupBox4.Controls.Add(Me.chkDept6)
        Me.GroupBox4.Controls.Add(Me.chkDept5)
        Me.GroupBox4.Controls.Add(Me.chkDept4)
        Me.GroupBox4.Controls.Add(Me.chkDept3)
        Me.GroupBox4.Controls.Add(Me.chkDept2)
        Me.GroupBox4.Controls.Add(Me.chkDept1)
        Me.GroupBox4.Location = New System.Drawing.Point(680, 14)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(597, 129)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Dept"
        '
        'chkDept9
        '
        Me.chkDept9.AutoSize = True
        Me.chkDept9.Location = New System.Drawing.Point(255, 85)
        Me.chkDept9.Name = "chkDept9"
        Me.chkDept9.Size = New System.Drawing.Size(44, 17)
        Me.chkDept9.TabIndex = 8
        Me.chkDept9.Text = "009"
        Me.chkDept9.UseVisualStyleBackColor = True
        Me.chkDept9.Visible = False
        '
        'chkDept8
        '
        Me.chkDept8.AutoSize = True
        Me.chkDept8.Location = New System.Drawing.Point(255, 62)
        Me.chkDept8.Name = "chkDept8"
        Me.chkDept8.Size = New System.Drawing.Size(44, 17)
        Me.chkDept8.TabIndex = 7
        Me.chkDept8.Text = "008"
        Me.chkDept8.UseVisualStyleBackColor = True
        Me.chkDept8.Visible = False
        '
        'chkDept7
        '
        Me.chkDept7.AutoSize = True
        Me.chkDept7.Location = New System.Drawing.Point(255, 43)
        Me.chkDept7.Name = "chkDept7"
        Me.chkDept7.Size = New System.Drawing.Size(44, 17)
        Me.chkDept7.TabIndex = 6
        Me.chkDept7.Text = "007"
        Me.chkDept7.UseVisualStyleBackColor = True
        Me.chkDept7.Visible = False
        '
        'chkDept6
        '
        Me.chkDept6.AutoSize = True
        Me.chkDept6.Location = New System.Drawing.Point(255, 19)
        Me.chkDept6.Name = "chkDept6"
        Me.chkDept6.Size = New System.Drawing.Size(44, 17)
        Me.chkDept6.TabIndex = 5
        Me.chkDept6.Text = "006"
        Me.chkDept6.UseVisualStyleBackColor = True
        Me.chkDept6.Visible = False
        '
        'chkDept5
        '
        Me.chkDept5.AutoSize = True
        Me.chkDept5.Location = New System.Drawing.Point(16, 106)
        Me.chkDept5.Name = "chkDept5"
        Me.chkDept5.Size = New System.Drawing.Size(44, 17)
        Me.chkDept5.TabIndex = 4
        Me.chkDept5.Text = "005"
        Me.chkDept5.UseVisualStyleBackColor = True
        Me.chkDept5.Visible = False
        '
        'chkDept4
        '
        Me.chkDept4.AutoSize = True
        Me.chkDept4.Location = New System.Drawing.Point(16, 85)
        Me.chkDept4.Name = "chkDept4"
        Me.chkDept4.Size = New System.Drawing.Size(44, 17)
        Me.chkDept4.TabIndex = 3
        Me.chkDept4.Text = "004"
        Me.chkDept4.UseVisualStyleBackColor = True
        Me.chkDept4.Visible = False
        '
        'chkDept3
        '
        Me.chkDept3.AutoSize = True
        Me.chkDept3.Location = New System.Drawing.Point(16, 62)
        Me.chkDept3.Name = "chkDept3"
        Me.chkDept3.Size = New System.Drawing.Size(44, 17)
        Me.chkDept3.TabIndex = 2
        Me.chkDept3.Text = "003"
        Me.chkDept3.UseVisualStyleBackColor = True
        Me.chkDept3.Visible = False
        '
        'chkDept2
        '
        Me.chkDept2.AutoSize = True
        Me.chkDept2.Location = New System.Drawing.Point(16, 43)
        Me.chkDept2.Name = "chkDept2"
        Me.chkDept2.Size = New System.Drawing.Size(44, 17)
        Me.chkDept2.TabIndex = 1
        Me.chkDept2.Text = "002"
        Me.chkDept2.UseVisualStyleBackColor = True
        Me.chkDept2.Visible = False
        '
        'chkDept1
        '
        Me.chkDept1.AutoSize = True
        Me.chkDept1.Location = New System.Drawing.Point(16, 20)
        Me.chkDept1.Name = "chkDept1"
        Me.chkDept1.Size = New System.Drawing.Size(44, 17)
        Me.chkDept1.TabIndex = 0
        Me.chkDept1.Text = "001"
        Me.chkDept1.UseVisualStyleBackColor = True
        Me.chkDept1.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkStatus6)
        Me.GroupBox3.Controls.Add(Me.chkStatus5)
        Me.GroupBox3.Controls.Add(Me.chkStatus4)
        Me.GroupBox3.Controls.Add(Me.chkStatus3)
        Me.GroupBox3.Controls.Add(Me.chkStatus2)
        Me.GroupBox3.Controls.Add(Me.chkStatus1)
        Me.GroupBox3.Controls.Add(Me.chkStatus0)
        Me.GroupBox3.Location = New System.Drawing.Point(422, 13)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(252, 130)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Job Status"
        '
        'chkStatus6
        '
        Me.chkStatus6.AutoSize = True
        Me.chkStatus6.Checked = True
        Me.chkStatus6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStatus6.Location = New System.Drawing.Point(106, 66)
        Me.chkStatus6.Name = "chkStatus6"
        Me.chkStatus6.Size = New System.Drawing.Size(124, 17)
        Me.chkStatus6.TabIndex = 6
        Me.chkStatus6.Text = "Extended Completed"
        Me.chkStatus6.UseVisualStyleBackColor = True
        '
        'chkStatus5
        '
        Me.chkStatus5.AutoSize = True
        Me.chkStatus5.Location = New System.Drawing.Point(106, 43)
        Me.chkStatus5.Name = "chkStatus5"
        Me.chkStatus5.Size = New System.Drawing.Size(66, 17)
        Me.chkStatus5.TabIndex = 5
        Me.chkStatus5.Text = "TimeOut"
        Me.chkStatus5.UseVisualStyleBackColor = True
        '
        'chkStatus4
        '
        Me.chkStatus4.AutoSize = True
        Me.chkStatus4.Location = New System.Drawing.Point(106, 20)
        Me.chkStatus4.Name = "chkStatus4"
        Me.chkStatus4.Size = New System.Drawing.Size(71, 17)
        Me.chkStatus4.TabIndex = 4
        Me.chkStatus4.Text = "Extended"
        Me.chkStatus4.UseVisualStyleBackColor = True
        '
        'chkStatus3
        '
        Me.chkStatus3.AutoSize = True
        Me.chkStatus3.Location = New System.Drawing.Point(6, 89)
        Me.chkStatus3.Name = "chkStatus3"
        Me.chkStatus3.Size = New System.Drawing.Size(73, 17)
        Me.chkStatus3.TabIndex = 3
        Me.chkStatus3.Text = "Cancelled"
        Me.chkStatus3.UseVisualStyleBackColor = True
        '
        'chkStatus2
        '
        Me.chkStatus2.AutoSize = True
        Me.chkStatus2.Location = New System.Drawing.Point(7, 66)
        Me.chkStatus2.Name = "chkStatus2"
        Me.chkStatus2.Size = New System.Drawing.Size(65, 17)
        Me.chkStatus2.TabIndex = 2
        Me.chkStatus2.Text = "Pending"
        Me.chkStatus2.UseVisualStyleBackColor = True
        '
        'chkStatus1
        '
        Me.chkStatus1.AutoSize = True
        Me.chkStatus1.Location = New System.Drawing.Point(7, 43)
        Me.chkStatus1.Name = "chkStatus1"
        Me.chkStatus1.Size = New System.Drawing.Size(64, 17)
        Me.chkStatus1.TabIndex = 1
        Me.chkStatus1.Text = "Opened"
        Me.chkStatus1.UseVisualStyleBackColor = True
        '
        'chkStatus0
        '
        Me.chkStatus0.AutoSize = True
        Me.chkStatus0.Location = New System.Drawing.Point(7, 20)
        Me.chkStatus0.Name = "chkStatus0"
        Me.chkStatus0.Size = New System.Drawing.Size(76, 17)
        Me.chkStatus0.TabIndex = 0
        Me.chkStatus0.Text = "Completed"
        Me.chkStatus0.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkCommonArea)
        Me.GroupBox2.Controls.Add(Me.chkRoom)
        Me.GroupBox2.Location = New System.Drawing.Point(265, 14)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(144, 130)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Location"
        '
        'chkCommonArea
        '
        Me.chkCommonArea.AutoSize = True
        Me.chkCommonArea.Location = New System.Drawing.Point(17, 63)
        Me.chkCommonArea.Name = "chkCommonArea"
        Me.chkCommonArea.Size = New System.Drawing.Size(92, 17)
        Me.chkCommonArea.TabIndex = 7
        Me.chkCommonArea.Text = "Common Area"
        Me.chkCommonArea.UseVisualStyleBackColor = True
        '
        'chkRoom
        '
        Me.chkRoom.AutoSize = True
        Me.chkRoom.Location = New System.Drawing.Point(17, 34)
        Me.chkRoom.Name = "chkRoom"
        Me.chkRoom.Size = New System.Drawing.Size(54, 17)
        Me.chkRoom.TabIndex = 6
        Me.chkRoom.Text = "Room"
        Me.chkRoom.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DTEndDate)
        Me.GroupBox1.Controls.Add(Me.DTStartDate)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(233, 129)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Date"
        '
        'DTEndDate
        '
        Me.DTEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTEndDate.Location = New System.Drawing.Point(82, 57)
        Me.DTEndDate.Name = "DTEndDate"
        Me.DTEndDate.Size = New System.Drawing.Size(103, 20)
        Me.DTEndDate.TabIndex = 3
        '
        'DTStartDate
        '
        Me.DTStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTStartDate.Location = New System.Drawing.Point(82, 31)
        Me.DTStartDate.Name = "DTStartDate"
        Me.DTStartDate.Size = New System.Drawing.Size(103, 20)
        Me.DTStartDate.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "End Date"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Start Date"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel6})
        Me.StatusStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 812)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1497, 24)
        Me.StatusStrip1.TabIndex = 10
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Info
        Me.ToolStripStatusLabel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(300, 19)
        Me.ToolStripStatusLabel1.Text = "Message"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(220, 19)
        Me.ToolStripStatusLabel2.Text = "Login"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.ToolStripStatusLabel3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(200, 19)
        Me.ToolStripStatusLabel3.Text = "Refresh"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(69, 19)
        Me.ToolStripStatusLabel4.Text = "Connection"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.RightToLeftAutoMirrorImage = True
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(34, 19)
        Me.ToolStripStatusLabel5.Text = "MyIP"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(77, 19)
        Me.ToolStripStatusLabel6.Text = "RefreshTimer"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1497, 836)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.Text = "Job Dispatch client"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
