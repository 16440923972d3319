<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewJob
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewJob))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtLang = New System.Windows.Forms.TextBox()
        Me.txtVIP = New System.Windows.Forms.TextBox()
        Me.txtCODate = New System.Windows.Forms.TextBox()
        Me.txtCIDate = New System.Windows.Forms.TextBox()
        Me.txtCustName = New System.Windows.Forms.TextBox()
        Me.txtCustID = New System.Windows.Forms.TextBox()
        Me.txtExtNo = New System.Windows.Forms.TextBox()
        Me.txtRoomNo = New System.Windows.Forms.TextBox()
        Me.cboProperty = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lblLocationID = New System.Windows.Forms.Label()
        Me.lstLocation = New System.Windows.Forms.ListView()
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtRequest = New System.Windows.Forms.TextBox()
        Me.txtLocationSelected = New System.Windows.Forms.TextBox()
        Me.cboFloor = New System.Windows.Forms.ComboBox()
        Me.cboRequest = New System.Windows.Forms.ComboBox()
        Me.cboChooseDept = New System.Windows.Forms.ComboBox()
        Me.cboChooseProperty = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtItemSelected = New System.Windows.Forms.TextBox()
        Me.cboCode = New System.Windows.Forms.ComboBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.lstJob = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtOthers = New System.Windows.Forms.TextBox()
        Me.lstJobItems = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cboFilterDept = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblDivert = New System.Windows.Forms.Label()
        Me.cboIndv = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DTTime = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DTDate = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkSchedule = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(1217, 552)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 55)
        Me.Button1.TabIndex = 29
        Me.Button1.Text = "Send Now"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(447, 478)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(439, 452)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Guest Room"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtLang)
        Me.GroupBox1.Controls.Add(Me.txtVIP)
        Me.GroupBox1.Controls.Add(Me.txtCODate)
        Me.GroupBox1.Controls.Add(Me.txtCIDate)
        Me.GroupBox1.Controls.Add(Me.txtCustName)
        Me.GroupBox1.Controls.Add(Me.txtCustID)
        Me.GroupBox1.Controls.Add(Me.txtExtNo)
        Me.GroupBox1.Controls.Add(Me.txtRoomNo)
        Me.GroupBox1.Controls.Add(Me.cboProperty)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(415, 352)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Guest Info"
        '
        'txtLang
        '
        Me.txtLang.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtLang.Enabled = False
        Me.txtLang.Location = New System.Drawing.Point(84, 283)
        Me.txtLang.Name = "txtLang"
        Me.txtLang.Size = New System.Drawing.Size(147, 20)
        Me.txtLang.TabIndex = 17
        '
        'txtVIP
        '
        Me.txtVIP.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtVIP.Enabled = False
        Me.txtVIP.Location = New System.Drawing.Point(84, 249)
        Me.txtVIP.Name = "txtVIP"
        Me.txtVIP.Size = New System.Drawing.Size(147, 20)
        Me.txtVIP.TabIndex = 16
        '
        'txtCODate
        '
        Me.txtCODate.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtCODate.Enabled = False
        Me.txtCODate.Location = New System.Drawing.Point(84, 214)
        Me.txtCODate.Name = "txtCODate"
        Me.txtCODate.Size = New System.Drawing.Size(147, 20)
        Me.txtCODate.TabIndex = 15
        '
        'txtCIDate
        '
        Me.txtCIDate.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtCIDate.Enabled = False
        Me.txtCIDate.Location = New System.Drawing.Point(84, 184)
        Me.txtCIDate.Name = "txtCIDate"
        Me.txtCIDate.Size = New System.Drawing.Size(147, 20)
        Me.txtCIDate.TabIndex = 14
        '
        'txtCustName
        '
        Me.txtCustName.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustName.Location = New System.Drawing.Point(84, 136)
        Me.txtCustName.Name = "txtCustName"
        Me.txtCustName.Size = New System.Drawing.Size(312, 20)
        Me.txtCustName.TabIndex = 13
        '
        'txtCustID
        '
        Me.txtCustID.Location = New System.Drawing.Point(84, 106)
        Me.txtCustID.Name = "txtCustID"
        Me.txtCustID.Size = New System.Drawing.Size(147, 20)
        Me.txtCustID.TabIndex = 12
        '
        'txtExtNo
        '
        Me.txtExtNo.Location = New System.Drawing.Point(84, 75)
        Me.txtExtNo.Name = "txtExtNo"
        Me.txtExtNo.Size = New System.Drawing.Size(147, 20)
        Me.txtExtNo.TabIndex = 11
        '
        'txtRoomNo
        '
        Me.txtRoomNo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtRoomNo.Location = New System.Drawing.Point(84, 46)
        Me.txtRoomNo.Multiline = True
        Me.txtRoomNo.Name = "txtRoomNo"
        Me.txtRoomNo.Size = New System.Drawing.Size(147, 20)
        Me.txtRoomNo.TabIndex = 0
        '
        'cboProperty
        '
        Me.cboProperty.FormattingEnabled = True
        Me.cboProperty.Location = New System.Drawing.Point(84, 17)
        Me.cboProperty.Name = "cboProperty"
        Me.cboProperty.Size = New System.Drawing.Size(312, 21)
        Me.cboProperty.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 286)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Language"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 252)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "VIP"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 217)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Exp. Departure"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 187)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "CheckIn Date"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 139)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Guest Name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Guest No"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Ext No"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Room No"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Property"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(439, 452)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Common Area"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblLocationID)
        Me.GroupBox6.Controls.Add(Me.lstLocation)
        Me.GroupBox6.Controls.Add(Me.txtRequest)
        Me.GroupBox6.Controls.Add(Me.txtLocationSelected)
        Me.GroupBox6.Controls.Add(Me.cboFloor)
        Me.GroupBox6.Controls.Add(Me.cboRequest)
        Me.GroupBox6.Controls.Add(Me.cboChooseDept)
        Me.GroupBox6.Controls.Add(Me.cboChooseProperty)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Location = New System.Drawing.Point(7, 7)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(415, 439)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Internal Job"
        '
        'lblLocationID
        '
        Me.lblLocationID.AutoSize = True
        Me.lblLocationID.Location = New System.Drawing.Point(254, 55)
        Me.lblLocationID.Name = "lblLocationID"
        Me.lblLocationID.Size = New System.Drawing.Size(69, 13)
        Me.lblLocationID.TabIndex = 13
        Me.lblLocationID.Text = "lblLocationID"
        Me.lblLocationID.Visible = False
        '
        'lstLocation
        '
        Me.lstLocation.CheckBoxes = True
        Me.lstLocation.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16})
        Me.lstLocation.FullRowSelect = True
        Me.lstLocation.GridLines = True
        Me.lstLocation.HideSelection = False
        Me.lstLocation.Location = New System.Drawing.Point(6, 198)
        Me.lstLocation.Name = "lstLocation"
        Me.lstLocation.Size = New System.Drawing.Size(392, 231)
        Me.lstLocation.TabIndex = 12
        Me.lstLocation.UseCompatibleStateImageBehavior = False
        Me.lstLocation.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "idx"
        Me.ColumnHeader13.Width = 1
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "ID"
        Me.ColumnHeader14.Width = 1
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Floor"
        Me.ColumnHeader15.Width = 0
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Location"
        Me.ColumnHeader16.Width = 376
        '
        'txtRequest
        '
        Me.txtRequest.Location = New System.Drawing.Point(78, 169)
        Me.txtRequest.Name = "txtRequest"
        Me.txtRequest.Size = New System.Drawing.Size(320, 20)
        Me.txtRequest.TabIndex = 10
        '
        'txtLocationSelected
        '
        Me.txtLocationSelected.Location = New System.Drawing.Point(78, 80)
        Me.txtLocationSelected.Name = "txtLocationSelected"
        Me.txtLocationSelected.Size = New System.Drawing.Size(320, 20)
        Me.txtLocationSelected.TabIndex = 11
        '
        'cboFloor
        '
        Me.cboFloor.FormattingEnabled = True
        Me.cboFloor.Location = New System.Drawing.Point(78, 52)
        Me.cboFloor.Name = "cboFloor"
        Me.cboFloor.Size = New System.Drawing.Size(149, 21)
        Me.cboFloor.TabIndex = 9
        '
        'cboRequest
        '
        Me.cboRequest.FormattingEnabled = True
        Me.cboRequest.Location = New System.Drawing.Point(78, 142)
        Me.cboRequest.Name = "cboRequest"
        Me.cboRequest.Size = New System.Drawing.Size(320, 21)
        Me.cboRequest.TabIndex = 8
        '
        'cboChooseDept
        '
        Me.cboChooseDept.FormattingEnabled = True
        Me.cboChooseDept.Location = New System.Drawing.Point(78, 107)
        Me.cboChooseDept.Name = "cboChooseDept"
        Me.cboChooseDept.Size = New System.Drawing.Size(320, 21)
        Me.cboChooseDept.TabIndex = 7
        '
        'cboChooseProperty
        '
        Me.cboChooseProperty.FormattingEnabled = True
        Me.cboChooseProperty.Location = New System.Drawing.Point(78, 25)
        Me.cboChooseProperty.Name = "cboChooseProperty"
        Me.cboChooseProperty.Size = New System.Drawing.Size(320, 21)
        Me.cboChooseProperty.TabIndex = 6
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(15, 142)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(62, 13)
        Me.Label21.TabIndex = 5
        Me.Label21.Text = "Request By"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(15, 110)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(62, 13)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Department"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(15, 80)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 13)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Location"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(15, 55)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Floor"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(15, 28)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(46, 13)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Property"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtQuantity)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.txtItemSelected)
        Me.GroupBox3.Controls.Add(Me.cboCode)
        Me.GroupBox3.Controls.Add(Me.txtSearch)
        Me.GroupBox3.Controls.Add(Me.lstJob)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Location = New System.Drawing.Point(485, 14)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(807, 241)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Service Request"
        '
        'txtQuantity
        '
        Me.txtQuantity.Location = New System.Drawing.Point(700, 214)
        Me.txtQuantity.MaxLength = 2
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(54, 20)
        Me.txtQuantity.TabIndex = 24
        Me.txtQuantity.Text = "1"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(652, 215)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(42, 16)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "x Qty"
        '
        'txtItemSelected
        '
        Me.txtItemSelected.BackColor = System.Drawing.SystemColors.Info
        Me.txtItemSelected.Location = New System.Drawing.Point(31, 212)
        Me.txtItemSelected.Name = "txtItemSelected"
        Me.txtItemSelected.Size = New System.Drawing.Size(585, 20)
        Me.txtItemSelected.TabIndex = 23
        '
        'cboCode
        '
        Me.cboCode.FormattingEnabled = True
        Me.cboCode.Location = New System.Drawing.Point(103, 21)
        Me.cboCode.Name = "cboCode"
        Me.cboCode.Size = New System.Drawing.Size(590, 21)
        Me.cboCode.TabIndex = 18
        Me.cboCode.Visible = False
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(103, 38)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(303, 20)
        Me.txtSearch.TabIndex = 1
        '
        'lstJob
        '
        Me.lstJob.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lstJob.FullRowSelect = True
        Me.lstJob.GridLines = True
        Me.lstJob.HideSelection = False
        Me.lstJob.Location = New System.Drawing.Point(31, 74)
        Me.lstJob.Name = "lstJob"
        Me.lstJob.Size = New System.Drawing.Size(765, 132)
        Me.lstJob.TabIndex = 22
        Me.lstJob.UseCompatibleStateImageBehavior = False
        Me.lstJob.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Sno"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Dept"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Group"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Description"
        Me.ColumnHeader4.Width = 528
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Code"
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Dept"
        Me.ColumnHeader6.Width = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(28, 41)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 13)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Search"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(28, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Code"
        Me.Label12.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtOthers)
        Me.GroupBox4.Location = New System.Drawing.Point(485, 261)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(311, 132)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Other Service Detail"
        '
        'txtOthers
        '
        Me.txtOthers.Location = New System.Drawing.Point(6, 19)
        Me.txtOthers.Multiline = True
        Me.txtOthers.Name = "txtOthers"
        Me.txtOthers.Size = New System.Drawing.Size(289, 94)
        Me.txtOthers.TabIndex = 25
        '
        'lstJobItems
        '
        Me.lstJobItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader17})
        Me.lstJobItems.FullRowSelect = True
        Me.lstJobItems.GridLines = True
        Me.lstJobItems.HideSelection = False
        Me.lstJobItems.Location = New System.Drawing.Point(538, 399)
        Me.lstJobItems.Name = "lstJobItems"
        Me.lstJobItems.Size = New System.Drawing.Size(754, 132)
        Me.lstJobItems.TabIndex = 28
        Me.lstJobItems.UseCompatibleStateImageBehavior = False
        Me.lstJobItems.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Sno"
        Me.ColumnHeader7.Width = 0
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Code"
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Description"
        Me.ColumnHeader9.Width = 429
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Qty"
        Me.ColumnHeader10.Width = 46
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "ToPage"
        Me.ColumnHeader11.Width = 108
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Others"
        Me.ColumnHeader12.Width = 74
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "LocID"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(465, 438)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(67, 42)
        Me.Button2.TabIndex = 26
        Me.Button2.Text = "< = Del"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cboFilterDept)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.lblDivert)
        Me.GroupBox5.Controls.Add(Me.cboIndv)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Location = New System.Drawing.Point(802, 261)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(490, 132)
        Me.GroupBox5.TabIndex = 27
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Assign To"
        '
        'cboFilterDept
        '
        Me.cboFilterDept.FormattingEnabled = True
        Me.cboFilterDept.Location = New System.Drawing.Point(98, 60)
        Me.cboFilterDept.Name = "cboFilterDept"
        Me.cboFilterDept.Size = New System.Drawing.Size(161, 21)
        Me.cboFilterDept.TabIndex = 27
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(22, 63)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Filter By Dept"
        '
        'lblDivert
        '
        Me.lblDivert.AutoSize = True
        Me.lblDivert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDivert.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.lblDivert.Location = New System.Drawing.Point(22, 100)
        Me.lblDivert.Name = "lblDivert"
        Me.lblDivert.Size = New System.Drawing.Size(44, 15)
        Me.lblDivert.TabIndex = 2
        Me.lblDivert.Text = "Divert"
        '
        'cboIndv
        '
        Me.cboIndv.FormattingEnabled = True
        Me.cboIndv.Location = New System.Drawing.Point(97, 19)
        Me.cboIndv.Name = "cboIndv"
        Me.cboIndv.Size = New System.Drawing.Size(368, 21)
        Me.cboIndv.TabIndex = 26
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(22, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Pre-Assign"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DTTime)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.DTDate)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Location = New System.Drawing.Point(23, 516)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(247, 100)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Schedule Time"
        Me.GroupBox2.Visible = False
        '
        'DTTime
        '
        Me.DTTime.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTTime.Location = New System.Drawing.Point(84, 58)
        Me.DTTime.Name = "DTTime"
        Me.DTTime.Size = New System.Drawing.Size(126, 24)
        Me.DTTime.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(18, 65)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Time"
        '
        'DTDate
        '
        Me.DTDate.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTDate.Location = New System.Drawing.Point(84, 20)
        Me.DTDate.Name = "DTDate"
        Me.DTDate.Size = New System.Drawing.Size(126, 24)
        Me.DTDate.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Date"
        '
        'chkSchedule
        '
        Me.chkSchedule.AutoSize = True
        Me.chkSchedule.Location = New System.Drawing.Point(23, 492)
        Me.chkSchedule.Name = "chkSchedule"
        Me.chkSchedule.Size = New System.Drawing.Size(91, 17)
        Me.chkSchedule.TabIndex = 28
        Me.chkSchedule.Text = "Schedule Job"
        Me.chkSchedule.UseVisualStyleBackColor = True
        '
        'frmNewJob
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1304, 631)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.chkSchedule)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.lstJobItems)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmNewJob"
        Me.Text = "Create Jobs"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLang As System.Windows.Forms.TextBox
    Friend WithEvents txtVIP As System.Windows.Forms.TextBox
    Friend WithEvents txtCODate As System.Windows.Forms.TextBox
    Friend WithEvents txtCIDate As System.Windows.Forms.TextBox
    Friend WithEvents txtCustName As System.Windows.Forms.TextBox
    Friend WithEvents txtCustID As System.Windows.Forms.TextBox
    Friend WithEvents txtExtNo As System.Windows.Forms.TextBox
    Friend WithEvents txtRoomNo As System.Windows.Forms.TextBox
    Friend WithEvents cboProperty As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cboCode As System.Windows.Forms.ComboBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents lstJob As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtItemSelected As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtOthers As System.Windows.Forms.TextBox
    Friend WithEvents lstJobItems As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cboFilterDept As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblDivert As System.Windows.Forms.Label
    Friend WithEvents cboIndv As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lstLocation As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtLocationSelected As System.Windows.Forms.TextBox
    Friend WithEvents txtRequest As System.Windows.Forms.TextBox
    Friend WithEvents cboFloor As System.Windows.Forms.ComboBox
    Friend WithEvents cboRequest As System.Windows.Forms.ComboBox
    Friend WithEvents cboChooseDept As System.Windows.Forms.ComboBox
    Friend WithEvents cboChooseProperty As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DTTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DTDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkSchedule As System.Windows.Forms.CheckBox
    Friend WithEvents lblLocationID As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
End Class
