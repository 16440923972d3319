<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatabase
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDatabase))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lstJobType = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtJobDescription = New System.Windows.Forms.TextBox()
        Me.txtJobType = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtDeptDesc = New System.Windows.Forms.TextBox()
        Me.txtDeptCode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lstDept = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lblIDRm = New System.Windows.Forms.Label()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtCredit = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtGuestName = New System.Windows.Forms.TextBox()
        Me.txtExt = New System.Windows.Forms.TextBox()
        Me.txtRoom = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lstRoom = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader27 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.lblIDLocation = New System.Windows.Forms.Label()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cboProperty = New System.Windows.Forms.ComboBox()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.txtFloor = New System.Windows.Forms.TextBox()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lstLocation = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.lstSetting = New System.Windows.Forms.ListView()
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.cboSettingName = New System.Windows.Forms.ComboBox()
        Me.lblSettingID = New System.Windows.Forms.Label()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.lstSlipPrinter = New System.Windows.Forms.ListView()
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader25 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader26 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.cboProperty2 = New System.Windows.Forms.ComboBox()
        Me.cboPrinters = New System.Windows.Forms.ComboBox()
        Me.lblSlipID = New System.Windows.Forms.Label()
        Me.txtHeader = New System.Windows.Forms.TextBox()
        Me.txtJobGroup = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.txtEmailSubject = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboConnectionType = New System.Windows.Forms.ComboBox()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.txtSMTPPort = New System.Windows.Forms.TextBox()
        Me.txtAuthPassword = New System.Windows.Forms.TextBox()
        Me.txtAuthEmail = New System.Windows.Forms.TextBox()
        Me.txtAdminEmail = New System.Windows.Forms.TextBox()
        Me.txtAdminName = New System.Windows.Forms.TextBox()
        Me.txtSMTPServer = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(599, 462)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.Button7)
        Me.TabPage1.Controls.Add(Me.Button8)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(591, 436)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Job Type"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(482, 340)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 35)
        Me.Button6.TabIndex = 11
        Me.Button6.Text = "Delete"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(372, 389)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 35)
        Me.Button7.TabIndex = 10
        Me.Button7.Text = "Update"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(372, 340)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 35)
        Me.Button8.TabIndex = 9
        Me.Button8.Text = "Add"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lstJobType)
        Me.GroupBox2.Location = New System.Drawing.Point(34, 126)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(521, 208)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Listing"
        '
        'lstJobType
        '
        Me.lstJobType.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lstJobType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstJobType.FullRowSelect = True
        Me.lstJobType.GridLines = True
        Me.lstJobType.HideSelection = False
        Me.lstJobType.Location = New System.Drawing.Point(3, 16)
        Me.lstJobType.Name = "lstJobType"
        Me.lstJobType.Size = New System.Drawing.Size(515, 189)
        Me.lstJobType.TabIndex = 0
        Me.lstJobType.UseCompatibleStateImageBehavior = False
        Me.lstJobType.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "idx"
        Me.ColumnHeader1.Width = 53
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "JobType"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "JobDescription"
        Me.ColumnHeader3.Width = 375
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtJobDescription)
        Me.GroupBox1.Controls.Add(Me.txtJobType)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(34, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(521, 104)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Detail"
        '
        'txtJobDescription
        '
        Me.txtJobDescription.Location = New System.Drawing.Point(128, 62)
        Me.txtJobDescription.Name = "txtJobDescription"
        Me.txtJobDescription.Size = New System.Drawing.Size(312, 20)
        Me.txtJobDescription.TabIndex = 3
        '
        'txtJobType
        '
        Me.txtJobType.Location = New System.Drawing.Point(128, 26)
        Me.txtJobType.Name = "txtJobType"
        Me.txtJobType.Size = New System.Drawing.Size(100, 20)
        Me.txtJobType.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(29, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Job Description"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Job Type"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(591, 436)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Department"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(479, 342)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 37)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "Delete"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(384, 385)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 37)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Update"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(384, 342)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 37)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Add"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtDeptDesc)
        Me.GroupBox3.Controls.Add(Me.txtDeptCode)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(36, 18)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(518, 146)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Detail"
        '
        'txtDeptDesc
        '
        Me.txtDeptDesc.Location = New System.Drawing.Point(121, 70)
        Me.txtDeptDesc.Name = "txtDeptDesc"
        Me.txtDeptDesc.Size = New System.Drawing.Size(312, 20)
        Me.txtDeptDesc.TabIndex = 7
        '
        'txtDeptCode
        '
        Me.txtDeptCode.Location = New System.Drawing.Point(121, 34)
        Me.txtDeptCode.Name = "txtDeptCode"
        Me.txtDeptCode.Size = New System.Drawing.Size(100, 20)
        Me.txtDeptCode.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Dept Description"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Dept Code"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lstDept)
        Me.GroupBox4.Location = New System.Drawing.Point(36, 170)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(521, 166)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Listing"
        '
        'lstDept
        '
        Me.lstDept.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lstDept.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstDept.FullRowSelect = True
        Me.lstDept.GridLines = True
        Me.lstDept.HideSelection = False
        Me.lstDept.Location = New System.Drawing.Point(3, 16)
        Me.lstDept.Name = "lstDept"
        Me.lstDept.Size = New System.Drawing.Size(515, 147)
        Me.lstDept.TabIndex = 0
        Me.lstDept.UseCompatibleStateImageBehavior = False
        Me.lstDept.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "idx"
        Me.ColumnHeader4.Width = 53
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Code"
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Description"
        Me.ColumnHeader6.Width = 375
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lblIDRm)
        Me.TabPage3.Controls.Add(Me.Button10)
        Me.TabPage3.Controls.Add(Me.Button9)
        Me.TabPage3.Controls.Add(Me.Button5)
        Me.TabPage3.Controls.Add(Me.Button4)
        Me.TabPage3.Controls.Add(Me.GroupBox7)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(591, 436)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Room"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lblIDRm
        '
        Me.lblIDRm.AutoSize = True
        Me.lblIDRm.Location = New System.Drawing.Point(495, 104)
        Me.lblIDRm.Name = "lblIDRm"
        Me.lblIDRm.Size = New System.Drawing.Size(34, 13)
        Me.lblIDRm.TabIndex = 9
        Me.lblIDRm.Text = "IDRm"
        Me.lblIDRm.Visible = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(482, 383)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 33)
        Me.Button10.TabIndex = 8
        Me.Button10.Text = "Print"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(482, 334)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 33)
        Me.Button9.TabIndex = 7
        Me.Button9.Text = "Delete"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(371, 383)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 33)
        Me.Button5.TabIndex = 6
        Me.Button5.Text = "Update"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(371, 334)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 33)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Add"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtCredit)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.txtGuestName)
        Me.GroupBox7.Controls.Add(Me.txtExt)
        Me.GroupBox7.Controls.Add(Me.txtRoom)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Location = New System.Drawing.Point(42, 18)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(390, 124)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Detail"
        '
        'txtCredit
        '
        Me.txtCredit.Location = New System.Drawing.Point(106, 94)
        Me.txtCredit.Name = "txtCredit"
        Me.txtCredit.Size = New System.Drawing.Size(100, 20)
        Me.txtCredit.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(24, 97)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(34, 13)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "Credit"
        '
        'txtGuestName
        '
        Me.txtGuestName.Location = New System.Drawing.Point(106, 69)
        Me.txtGuestName.Name = "txtGuestName"
        Me.txtGuestName.Size = New System.Drawing.Size(259, 20)
        Me.txtGuestName.TabIndex = 5
        '
        'txtExt
        '
        Me.txtExt.Location = New System.Drawing.Point(106, 43)
        Me.txtExt.Name = "txtExt"
        Me.txtExt.Size = New System.Drawing.Size(100, 20)
        Me.txtExt.TabIndex = 4
        '
        'txtRoom
        '
        Me.txtRoom.Location = New System.Drawing.Point(106, 17)
        Me.txtRoom.Name = "txtRoom"
        Me.txtRoom.Size = New System.Drawing.Size(100, 20)
        Me.txtRoom.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "GuestName"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Extension"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Room"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lstRoom)
        Me.GroupBox5.Location = New System.Drawing.Point(39, 148)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(521, 166)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Listing"
        '
        'lstRoom
        '
        Me.lstRoom.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader13, Me.ColumnHeader27})
        Me.lstRoom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstRoom.FullRowSelect = True
        Me.lstRoom.GridLines = True
        Me.lstRoom.HideSelection = False
        Me.lstRoom.Location = New System.Drawing.Point(3, 16)
        Me.lstRoom.Name = "lstRoom"
        Me.lstRoom.Size = New System.Drawing.Size(515, 147)
        Me.lstRoom.TabIndex = 0
        Me.lstRoom.UseCompatibleStateImageBehavior = False
        Me.lstRoom.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "idx"
        Me.ColumnHeader7.Width = 53
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Room"
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Ext"
        Me.ColumnHeader9.Width = 65
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "GuestName"
        Me.ColumnHeader13.Width = 212
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "Credit"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.lblIDLocation)
        Me.TabPage4.Controls.Add(Me.Button14)
        Me.TabPage4.Controls.Add(Me.Button13)
        Me.TabPage4.Controls.Add(Me.Button12)
        Me.TabPage4.Controls.Add(Me.Button11)
        Me.TabPage4.Controls.Add(Me.GroupBox8)
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(591, 436)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Location"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'lblIDLocation
        '
        Me.lblIDLocation.AutoSize = True
        Me.lblIDLocation.Location = New System.Drawing.Point(538, 128)
        Me.lblIDLocation.Name = "lblIDLocation"
        Me.lblIDLocation.Size = New System.Drawing.Size(59, 13)
        Me.lblIDLocation.TabIndex = 10
        Me.lblIDLocation.Text = "IDLocation"
        Me.lblIDLocation.Visible = False
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(472, 384)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(75, 30)
        Me.Button14.TabIndex = 9
        Me.Button14.Text = "Print"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(472, 339)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(75, 30)
        Me.Button13.TabIndex = 8
        Me.Button13.Text = "Delete"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(372, 384)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 30)
        Me.Button12.TabIndex = 7
        Me.Button12.Text = "Update"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(372, 339)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 30)
        Me.Button11.TabIndex = 6
        Me.Button11.Text = "Add"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cboProperty)
        Me.GroupBox8.Controls.Add(Me.txtLocation)
        Me.GroupBox8.Controls.Add(Me.txtFloor)
        Me.GroupBox8.Controls.Add(Me.txtID)
        Me.GroupBox8.Controls.Add(Me.Label11)
        Me.GroupBox8.Controls.Add(Me.Label10)
        Me.GroupBox8.Controls.Add(Me.Label9)
        Me.GroupBox8.Controls.Add(Me.Label8)
        Me.GroupBox8.Location = New System.Drawing.Point(33, 7)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(518, 134)
        Me.GroupBox8.TabIndex = 5
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Detail"
        '
        'cboProperty
        '
        Me.cboProperty.FormattingEnabled = True
        Me.cboProperty.Location = New System.Drawing.Point(85, 100)
        Me.cboProperty.Name = "cboProperty"
        Me.cboProperty.Size = New System.Drawing.Size(186, 21)
        Me.cboProperty.TabIndex = 7
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(85, 72)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(359, 20)
        Me.txtLocation.TabIndex = 6
        '
        'txtFloor
        '
        Me.txtFloor.Location = New System.Drawing.Point(85, 47)
        Me.txtFloor.Name = "txtFloor"
        Me.txtFloor.Size = New System.Drawing.Size(100, 20)
        Me.txtFloor.TabIndex = 5
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(85, 20)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(100, 20)
        Me.txtID.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(21, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Property"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(21, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Location"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Floor"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(21, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(18, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "ID"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lstLocation)
        Me.GroupBox6.Location = New System.Drawing.Point(30, 147)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(521, 186)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Listing"
        '
        'lstLocation
        '
        Me.lstLocation.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16})
        Me.lstLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstLocation.FullRowSelect = True
        Me.lstLocation.GridLines = True
        Me.lstLocation.HideSelection = False
        Me.lstLocation.Location = New System.Drawing.Point(3, 16)
        Me.lstLocation.Name = "lstLocation"
        Me.lstLocation.Size = New System.Drawing.Size(515, 167)
        Me.lstLocation.TabIndex = 0
        Me.lstLocation.UseCompatibleStateImageBehavior = False
        Me.lstLocation.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "idx"
        Me.ColumnHeader10.Width = 35
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "ID"
        Me.ColumnHeader11.Width = 48
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Floor"
        Me.ColumnHeader12.Width = 53
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Location"
        Me.ColumnHeader14.Width = 266
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "id"
        Me.ColumnHeader15.Width = 0
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Property"
        Me.ColumnHeader16.Width = 81
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Button16)
        Me.TabPage5.Controls.Add(Me.Button15)
        Me.TabPage5.Controls.Add(Me.Button17)
        Me.TabPage5.Controls.Add(Me.GroupBox10)
        Me.TabPage5.Controls.Add(Me.GroupBox9)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(591, 436)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Settings"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(484, 384)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(75, 30)
        Me.Button16.TabIndex = 10
        Me.Button16.Text = "Update"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(385, 384)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(75, 30)
        Me.Button15.TabIndex = 11
        Me.Button15.Text = "Delete"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(281, 384)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(75, 30)
        Me.Button17.TabIndex = 9
        Me.Button17.Text = "Add"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lstSetting)
        Me.GroupBox10.Location = New System.Drawing.Point(21, 121)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(538, 257)
        Me.GroupBox10.TabIndex = 1
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Listing"
        '
        'lstSetting
        '
        Me.lstSetting.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23})
        Me.lstSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSetting.FullRowSelect = True
        Me.lstSetting.GridLines = True
        Me.lstSetting.HideSelection = False
        Me.lstSetting.Location = New System.Drawing.Point(3, 16)
        Me.lstSetting.Name = "lstSetting"
        Me.lstSetting.Size = New System.Drawing.Size(532, 238)
        Me.lstSetting.TabIndex = 1
        Me.lstSetting.UseCompatibleStateImageBehavior = False
        Me.lstSetting.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "id"
        Me.ColumnHeader20.Width = 46
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "idx"
        Me.ColumnHeader21.Width = 0
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Name"
        Me.ColumnHeader22.Width = 164
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Value"
        Me.ColumnHeader23.Width = 292
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.cboSettingName)
        Me.GroupBox9.Controls.Add(Me.lblSettingID)
        Me.GroupBox9.Controls.Add(Me.txtValue)
        Me.GroupBox9.Controls.Add(Me.Label13)
        Me.GroupBox9.Controls.Add(Me.Label12)
        Me.GroupBox9.Location = New System.Drawing.Point(21, 16)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(538, 99)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Detail"
        '
        'cboSettingName
        '
        Me.cboSettingName.FormattingEnabled = True
        Me.cboSettingName.Location = New System.Drawing.Point(87, 28)
        Me.cboSettingName.Name = "cboSettingName"
        Me.cboSettingName.Size = New System.Drawing.Size(186, 21)
        Me.cboSettingName.TabIndex = 5
        '
        'lblSettingID
        '
        Me.lblSettingID.AutoSize = True
        Me.lblSettingID.Location = New System.Drawing.Point(411, 43)
        Me.lblSettingID.Name = "lblSettingID"
        Me.lblSettingID.Size = New System.Drawing.Size(45, 13)
        Me.lblSettingID.TabIndex = 4
        Me.lblSettingID.Text = "Label14"
        Me.lblSettingID.Visible = False
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(87, 59)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(419, 20)
        Me.txtValue.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(23, 62)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Value"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(23, 31)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Name"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label18)
        Me.TabPage6.Controls.Add(Me.Button18)
        Me.TabPage6.Controls.Add(Me.Button19)
        Me.TabPage6.Controls.Add(Me.Button20)
        Me.TabPage6.Controls.Add(Me.GroupBox12)
        Me.TabPage6.Controls.Add(Me.GroupBox11)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(591, 436)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Slip Printer"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(27, 163)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(491, 13)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "To disable printing the particular jobcode, go to Configuration->Job Input, add *" & _
    "* as prefix in description."
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(492, 391)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(75, 30)
        Me.Button18.TabIndex = 13
        Me.Button18.Text = "Update"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(393, 391)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(75, 30)
        Me.Button19.TabIndex = 14
        Me.Button19.Text = "Delete"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(289, 391)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(75, 30)
        Me.Button20.TabIndex = 12
        Me.Button20.Text = "Add"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.lstSlipPrinter)
        Me.GroupBox12.Location = New System.Drawing.Point(27, 191)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(543, 194)
        Me.GroupBox12.TabIndex = 1
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Listing"
        '
        'lstSlipPrinter
        '
        Me.lstSlipPrinter.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26})
        Me.lstSlipPrinter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSlipPrinter.FullRowSelect = True
        Me.lstSlipPrinter.GridLines = True
        Me.lstSlipPrinter.HideSelection = False
        Me.lstSlipPrinter.Location = New System.Drawing.Point(3, 16)
        Me.lstSlipPrinter.Name = "lstSlipPrinter"
        Me.lstSlipPrinter.Size = New System.Drawing.Size(537, 175)
        Me.lstSlipPrinter.TabIndex = 2
        Me.lstSlipPrinter.UseCompatibleStateImageBehavior = False
        Me.lstSlipPrinter.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "id"
        Me.ColumnHeader17.Width = 31
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "idx"
        Me.ColumnHeader18.Width = 0
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "JobGroup"
        Me.ColumnHeader19.Width = 79
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Site"
        Me.ColumnHeader24.Width = 99
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "Print Server"
        Me.ColumnHeader25.Width = 158
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "Header"
        Me.ColumnHeader26.Width = 155
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.cboProperty2)
        Me.GroupBox11.Controls.Add(Me.cboPrinters)
        Me.GroupBox11.Controls.Add(Me.lblSlipID)
        Me.GroupBox11.Controls.Add(Me.txtHeader)
        Me.GroupBox11.Controls.Add(Me.txtJobGroup)
        Me.GroupBox11.Controls.Add(Me.Label17)
        Me.GroupBox11.Controls.Add(Me.Label16)
        Me.GroupBox11.Controls.Add(Me.Label15)
        Me.GroupBox11.Controls.Add(Me.Label14)
        Me.GroupBox11.Location = New System.Drawing.Point(27, 24)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(543, 136)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Detail"
        '
        'cboProperty2
        '
        Me.cboProperty2.FormattingEnabled = True
        Me.cboProperty2.Location = New System.Drawing.Point(113, 43)
        Me.cboProperty2.Name = "cboProperty2"
        Me.cboProperty2.Size = New System.Drawing.Size(224, 21)
        Me.cboProperty2.TabIndex = 9
        '
        'cboPrinters
        '
        Me.cboPrinters.FormattingEnabled = True
        Me.cboPrinters.Location = New System.Drawing.Point(113, 72)
        Me.cboPrinters.Name = "cboPrinters"
        Me.cboPrinters.Size = New System.Drawing.Size(299, 21)
        Me.cboPrinters.TabIndex = 7
        '
        'lblSlipID
        '
        Me.lblSlipID.AutoSize = True
        Me.lblSlipID.Location = New System.Drawing.Point(436, 20)
        Me.lblSlipID.Name = "lblSlipID"
        Me.lblSlipID.Size = New System.Drawing.Size(18, 13)
        Me.lblSlipID.TabIndex = 6
        Me.lblSlipID.Text = "ID"
        Me.lblSlipID.Visible = False
        '
        'txtHeader
        '
        Me.txtHeader.Location = New System.Drawing.Point(113, 100)
        Me.txtHeader.Name = "txtHeader"
        Me.txtHeader.Size = New System.Drawing.Size(369, 20)
        Me.txtHeader.TabIndex = 5
        '
        'txtJobGroup
        '
        Me.txtJobGroup.Location = New System.Drawing.Point(113, 17)
        Me.txtJobGroup.Name = "txtJobGroup"
        Me.txtJobGroup.Size = New System.Drawing.Size(100, 20)
        Me.txtJobGroup.TabIndex = 4
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(17, 103)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(42, 13)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Header"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(17, 75)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(71, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Printer Server"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(17, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(25, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Site"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(17, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Job Group"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Button21)
        Me.TabPage7.Controls.Add(Me.GroupBox13)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(591, 436)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "SMTP"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(452, 323)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(75, 30)
        Me.Button21.TabIndex = 14
        Me.Button21.Text = "Update"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.txtEmailSubject)
        Me.GroupBox13.Controls.Add(Me.Label20)
        Me.GroupBox13.Controls.Add(Me.cboConnectionType)
        Me.GroupBox13.Controls.Add(Me.Label151)
        Me.GroupBox13.Controls.Add(Me.txtSMTPPort)
        Me.GroupBox13.Controls.Add(Me.txtAuthPassword)
        Me.GroupBox13.Controls.Add(Me.txtAuthEmail)
        Me.GroupBox13.Controls.Add(Me.txtAdminEmail)
        Me.GroupBox13.Controls.Add(Me.txtAdminName)
        Me.GroupBox13.Controls.Add(Me.txtSMTPServer)
        Me.GroupBox13.Controls.Add(Me.Label103)
        Me.GroupBox13.Controls.Add(Me.Label102)
        Me.GroupBox13.Controls.Add(Me.Label101)
        Me.GroupBox13.Controls.Add(Me.Label100)
        Me.GroupBox13.Controls.Add(Me.Label99)
        Me.GroupBox13.Controls.Add(Me.Label98)
        Me.GroupBox13.Location = New System.Drawing.Point(15, 18)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(512, 290)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "SMTP"
        '
        'txtEmailSubject
        '
        Me.txtEmailSubject.Location = New System.Drawing.Point(116, 175)
        Me.txtEmailSubject.Name = "txtEmailSubject"
        Me.txtEmailSubject.Size = New System.Drawing.Size(374, 20)
        Me.txtEmailSubject.TabIndex = 16
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(19, 178)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(71, 13)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "Email Subject"
        '
        'cboConnectionType
        '
        Me.cboConnectionType.FormattingEnabled = True
        Me.cboConnectionType.Location = New System.Drawing.Point(389, 59)
        Me.cboConnectionType.Name = "cboConnectionType"
        Me.cboConnectionType.Size = New System.Drawing.Size(115, 21)
        Me.cboConnectionType.TabIndex = 14
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(295, 58)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(88, 13)
        Me.Label151.TabIndex = 13
        Me.Label151.Text = "Connection Type"
        '
        'txtSMTPPort
        '
        Me.txtSMTPPort.Location = New System.Drawing.Point(389, 26)
        Me.txtSMTPPort.Name = "txtSMTPPort"
        Me.txtSMTPPort.Size = New System.Drawing.Size(91, 20)
        Me.txtSMTPPort.TabIndex = 11
        '
        'txtAuthPassword
        '
        Me.txtAuthPassword.Location = New System.Drawing.Point(116, 141)
        Me.txtAuthPassword.Name = "txtAuthPassword"
        Me.txtAuthPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtAuthPassword.Size = New System.Drawing.Size(173, 20)
        Me.txtAuthPassword.TabIndex = 10
        '
        'txtAuthEmail
        '
        Me.txtAuthEmail.Location = New System.Drawing.Point(116, 111)
        Me.txtAuthEmail.Name = "txtAuthEmail"
        Me.txtAuthEmail.Size = New System.Drawing.Size(173, 20)
        Me.txtAuthEmail.TabIndex = 9
        '
        'txtAdminEmail
        '
        Me.txtAdminEmail.Location = New System.Drawing.Point(116, 84)
        Me.txtAdminEmail.Name = "txtAdminEmail"
        Me.txtAdminEmail.Size = New System.Drawing.Size(173, 20)
        Me.txtAdminEmail.TabIndex = 8
        '
        'txtAdminName
        '
        Me.txtAdminName.Location = New System.Drawing.Point(116, 55)
        Me.txtAdminName.Name = "txtAdminName"
        Me.txtAdminName.Size = New System.Drawing.Size(173, 20)
        Me.txtAdminName.TabIndex = 7
        '
        'txtSMTPServer
        '
        Me.txtSMTPServer.Location = New System.Drawing.Point(116, 26)
        Me.txtSMTPServer.Name = "txtSMTPServer"
        Me.txtSMTPServer.Size = New System.Drawing.Size(173, 20)
        Me.txtSMTPServer.TabIndex = 6
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(295, 26)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(59, 13)
        Me.Label103.TabIndex = 5
        Me.Label103.Text = "SMTP Port"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(19, 144)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(81, 13)
        Me.Label102.TabIndex = 4
        Me.Label102.Text = "Auth_Password"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(19, 114)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(60, 13)
        Me.Label101.TabIndex = 3
        Me.Label101.Text = "Auth_Email"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(19, 87)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(69, 13)
        Me.Label100.TabIndex = 2
        Me.Label100.Text = "Sender Email"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(19, 58)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(74, 13)
        Me.Label99.TabIndex = 1
        Me.Label99.Text = "SMTP Sender"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(19, 29)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(71, 13)
        Me.Label98.TabIndex = 0
        Me.Label98.Text = "SMTP Server"
        '
        'frmDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(618, 481)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDatabase"
        Me.Text = "Database Settings"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents lstJobType As System.Windows.Forms.ListView
    Friend WithEvents txtJobDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtJobType As System.Windows.Forms.TextBox
End Class
