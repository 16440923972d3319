<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConcierge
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConcierge))
    Me.TabControl1 = New System.Windows.Forms.TabControl()
    Me.TabPage1 = New System.Windows.Forms.TabPage()
    Me.Button3 = New System.Windows.Forms.Button()
    Me.Button2 = New System.Windows.Forms.Button()
    Me.Button1 = New System.Windows.Forms.Button()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.lblCan = New System.Windows.Forms.Label()
    Me.lblEng = New System.Windows.Forms.Label()
    Me.cboCategory = New System.Windows.Forms.ComboBox()
    Me.cboJobCode = New System.Windows.Forms.ComboBox()
    Me.cboAvailability = New System.Windows.Forms.ComboBox()
    Me.txtGuestCharge = New System.Windows.Forms.TextBox()
    Me.txtAptCharge = New System.Windows.Forms.TextBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.lblID = New System.Windows.Forms.Label()
    Me.txtGroup = New System.Windows.Forms.TextBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.lstJob = New System.Windows.Forms.ListView()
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
    Me.TabPage2 = New System.Windows.Forms.TabPage()
    Me.Button6 = New System.Windows.Forms.Button()
    Me.Button5 = New System.Windows.Forms.Button()
    Me.Button4 = New System.Windows.Forms.Button()
    Me.lblCatID = New System.Windows.Forms.Label()
    Me.GroupBox4 = New System.Windows.Forms.GroupBox()
    Me.lstCategory = New System.Windows.Forms.ListView()
    Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.GroupBox3 = New System.Windows.Forms.GroupBox()
    Me.txtCatDesc = New System.Windows.Forms.TextBox()
    Me.txtCatItem = New System.Windows.Forms.TextBox()
    Me.cboLang = New System.Windows.Forms.ComboBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.TabPage3 = New System.Windows.Forms.TabPage()
    Me.Button7 = New System.Windows.Forms.Button()
    Me.Button8 = New System.Windows.Forms.Button()
    Me.Button9 = New System.Windows.Forms.Button()
    Me.lblJobID = New System.Windows.Forms.Label()
    Me.GroupBox5 = New System.Windows.Forms.GroupBox()
    Me.lstJobCode = New System.Windows.Forms.ListView()
    Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.GroupBox6 = New System.Windows.Forms.GroupBox()
    Me.cboJobCode2 = New System.Windows.Forms.ComboBox()
    Me.txtJobDesc = New System.Windows.Forms.TextBox()
    Me.cboLang2 = New System.Windows.Forms.ComboBox()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.Button10 = New System.Windows.Forms.Button()
    Me.TabControl1.SuspendLayout()
    Me.TabPage1.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.TabPage2.SuspendLayout()
    Me.GroupBox4.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    Me.TabPage3.SuspendLayout()
    Me.GroupBox5.SuspendLayout()
    Me.GroupBox6.SuspendLayout()
    Me.SuspendLayout()
    '
    'TabControl1
    '
    Me.TabControl1.Controls.Add(Me.TabPage1)
    Me.TabControl1.Controls.Add(Me.TabPage2)
    Me.TabControl1.Controls.Add(Me.TabPage3)
    Me.TabControl1.Location = New System.Drawing.Point(13, 13)
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.SelectedIndex = 0
    Me.TabControl1.Size = New System.Drawing.Size(797, 477)
    Me.TabControl1.TabIndex = 0
    '
    'TabPage1
    '
    Me.TabPage1.Controls.Add(Me.Button10)
    Me.TabPage1.Controls.Add(Me.Button3)
    Me.TabPage1.Controls.Add(Me.Button2)
    Me.TabPage1.Controls.Add(Me.Button1)
    Me.TabPage1.Controls.Add(Me.GroupBox1)
    Me.TabPage1.Controls.Add(Me.GroupBox2)
    Me.TabPage1.Location = New System.Drawing.Point(4, 22)
    Me.TabPage1.Name = "TabPage1"
    Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage1.Size = New System.Drawing.Size(789, 451)
    Me.TabPage1.TabIndex = 0
    Me.TabPage1.Text = "Concierge"
    Me.TabPage1.UseVisualStyleBackColor = True
    '
    'Button3
    '
    Me.Button3.Location = New System.Drawing.Point(582, 409)
    Me.Button3.Name = "Button3"
    Me.Button3.Size = New System.Drawing.Size(75, 36)
    Me.Button3.TabIndex = 8
    Me.Button3.Text = "Delete"
    Me.Button3.UseVisualStyleBackColor = True
    '
    'Button2
    '
    Me.Button2.Location = New System.Drawing.Point(489, 409)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(75, 36)
    Me.Button2.TabIndex = 7
    Me.Button2.Text = "Update"
    Me.Button2.UseVisualStyleBackColor = True
    '
    'Button1
    '
    Me.Button1.Location = New System.Drawing.Point(392, 409)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(75, 36)
    Me.Button1.TabIndex = 6
    Me.Button1.Text = "Add"
    Me.Button1.UseVisualStyleBackColor = True
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.lblCan)
    Me.GroupBox1.Controls.Add(Me.lblEng)
    Me.GroupBox1.Controls.Add(Me.cboCategory)
    Me.GroupBox1.Controls.Add(Me.cboJobCode)
    Me.GroupBox1.Controls.Add(Me.cboAvailability)
    Me.GroupBox1.Controls.Add(Me.txtGuestCharge)
    Me.GroupBox1.Controls.Add(Me.txtAptCharge)
    Me.GroupBox1.Controls.Add(Me.Label6)
    Me.GroupBox1.Controls.Add(Me.Label5)
    Me.GroupBox1.Controls.Add(Me.Label4)
    Me.GroupBox1.Controls.Add(Me.lblID)
    Me.GroupBox1.Controls.Add(Me.txtGroup)
    Me.GroupBox1.Controls.Add(Me.Label3)
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Location = New System.Drawing.Point(9, 6)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(764, 153)
    Me.GroupBox1.TabIndex = 3
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Job"
    '
    'lblCan
    '
    Me.lblCan.AutoSize = True
    Me.lblCan.Location = New System.Drawing.Point(130, 127)
    Me.lblCan.Name = "lblCan"
    Me.lblCan.Size = New System.Drawing.Size(10, 13)
    Me.lblCan.TabIndex = 24
    Me.lblCan.Text = "."
    '
    'lblEng
    '
    Me.lblEng.AutoSize = True
    Me.lblEng.Location = New System.Drawing.Point(130, 100)
    Me.lblEng.Name = "lblEng"
    Me.lblEng.Size = New System.Drawing.Size(10, 13)
    Me.lblEng.TabIndex = 23
    Me.lblEng.Text = "."
    '
    'cboCategory
    '
    Me.cboCategory.FormattingEnabled = True
    Me.cboCategory.Location = New System.Drawing.Point(130, 46)
    Me.cboCategory.Name = "cboCategory"
    Me.cboCategory.Size = New System.Drawing.Size(143, 21)
    Me.cboCategory.TabIndex = 22
    '
    'cboJobCode
    '
    Me.cboJobCode.FormattingEnabled = True
    Me.cboJobCode.Location = New System.Drawing.Point(130, 72)
    Me.cboJobCode.Name = "cboJobCode"
    Me.cboJobCode.Size = New System.Drawing.Size(143, 21)
    Me.cboJobCode.TabIndex = 21
    '
    'cboAvailability
    '
    Me.cboAvailability.FormattingEnabled = True
    Me.cboAvailability.Location = New System.Drawing.Point(408, 70)
    Me.cboAvailability.Name = "cboAvailability"
    Me.cboAvailability.Size = New System.Drawing.Size(131, 21)
    Me.cboAvailability.TabIndex = 20
    '
    'txtGuestCharge
    '
    Me.txtGuestCharge.Location = New System.Drawing.Point(408, 46)
    Me.txtGuestCharge.Name = "txtGuestCharge"
    Me.txtGuestCharge.Size = New System.Drawing.Size(100, 20)
    Me.txtGuestCharge.TabIndex = 19
    '
    'txtAptCharge
    '
    Me.txtAptCharge.Location = New System.Drawing.Point(408, 20)
    Me.txtAptCharge.Name = "txtAptCharge"
    Me.txtAptCharge.Size = New System.Drawing.Size(100, 20)
    Me.txtAptCharge.TabIndex = 18
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(312, 72)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(56, 13)
    Me.Label6.TabIndex = 17
    Me.Label6.Text = "Availability"
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(312, 46)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(72, 13)
    Me.Label5.TabIndex = 16
    Me.Label5.Text = "Guest Charge"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(312, 23)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(60, 13)
    Me.Label4.TabIndex = 15
    Me.Label4.Text = "Apt Charge"
    '
    'lblID
    '
    Me.lblID.AutoSize = True
    Me.lblID.Location = New System.Drawing.Point(709, 23)
    Me.lblID.Name = "lblID"
    Me.lblID.Size = New System.Drawing.Size(28, 13)
    Me.lblID.TabIndex = 6
    Me.lblID.Text = "lblID"
    Me.lblID.Visible = False
    '
    'txtGroup
    '
    Me.txtGroup.Location = New System.Drawing.Point(130, 20)
    Me.txtGroup.Name = "txtGroup"
    Me.txtGroup.Size = New System.Drawing.Size(143, 20)
    Me.txtGroup.TabIndex = 3
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(30, 70)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(49, 13)
    Me.Label3.TabIndex = 2
    Me.Label3.Text = "JobCode"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(30, 46)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(49, 13)
    Me.Label2.TabIndex = 1
    Me.Label2.Text = "Category"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(30, 20)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(36, 13)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Group"
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.lstJob)
    Me.GroupBox2.Location = New System.Drawing.Point(9, 176)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(764, 215)
    Me.GroupBox2.TabIndex = 2
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "Detail"
    '
    'lstJob
    '
    Me.lstJob.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10})
    Me.lstJob.Dock = System.Windows.Forms.DockStyle.Fill
    Me.lstJob.FullRowSelect = True
    Me.lstJob.GridLines = True
    Me.lstJob.HideSelection = False
    Me.lstJob.Location = New System.Drawing.Point(3, 16)
    Me.lstJob.Name = "lstJob"
    Me.lstJob.Size = New System.Drawing.Size(758, 196)
    Me.lstJob.TabIndex = 0
    Me.lstJob.UseCompatibleStateImageBehavior = False
    Me.lstJob.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader1
    '
    Me.ColumnHeader1.Text = "idx"
    Me.ColumnHeader1.Width = 2
    '
    'ColumnHeader2
    '
    Me.ColumnHeader2.Text = "ID"
    Me.ColumnHeader2.Width = 3
    '
    'ColumnHeader3
    '
    Me.ColumnHeader3.Text = "Group"
    Me.ColumnHeader3.Width = 110
    '
    'ColumnHeader4
    '
    Me.ColumnHeader4.Text = "Category"
    Me.ColumnHeader4.Width = 121
    '
    'ColumnHeader5
    '
    Me.ColumnHeader5.Text = "JobCode"
    Me.ColumnHeader5.Width = 90
    '
    'ColumnHeader6
    '
    Me.ColumnHeader6.Text = "Apt Charge"
    Me.ColumnHeader6.Width = 68
    '
    'ColumnHeader7
    '
    Me.ColumnHeader7.Text = "Guest Charge"
    Me.ColumnHeader7.Width = 79
    '
    'ColumnHeader8
    '
    Me.ColumnHeader8.Text = "CurrentStock"
    Me.ColumnHeader8.Width = 75
    '
    'ColumnHeader9
    '
    Me.ColumnHeader9.Text = "ReserveStock"
    Me.ColumnHeader9.Width = 84
    '
    'ColumnHeader10
    '
    Me.ColumnHeader10.Text = "Availability"
    Me.ColumnHeader10.Width = 84
    '
    'TabPage2
    '
    Me.TabPage2.Controls.Add(Me.Button6)
    Me.TabPage2.Controls.Add(Me.Button5)
    Me.TabPage2.Controls.Add(Me.Button4)
    Me.TabPage2.Controls.Add(Me.lblCatID)
    Me.TabPage2.Controls.Add(Me.GroupBox4)
    Me.TabPage2.Controls.Add(Me.GroupBox3)
    Me.TabPage2.Location = New System.Drawing.Point(4, 22)
    Me.TabPage2.Name = "TabPage2"
    Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage2.Size = New System.Drawing.Size(789, 451)
    Me.TabPage2.TabIndex = 1
    Me.TabPage2.Text = "Category"
    Me.TabPage2.UseVisualStyleBackColor = True
    '
    'Button6
    '
    Me.Button6.Location = New System.Drawing.Point(674, 330)
    Me.Button6.Name = "Button6"
    Me.Button6.Size = New System.Drawing.Size(75, 36)
    Me.Button6.TabIndex = 10
    Me.Button6.Text = "Delete"
    Me.Button6.UseVisualStyleBackColor = True
    '
    'Button5
    '
    Me.Button5.Location = New System.Drawing.Point(674, 274)
    Me.Button5.Name = "Button5"
    Me.Button5.Size = New System.Drawing.Size(75, 36)
    Me.Button5.TabIndex = 9
    Me.Button5.Text = "Update"
    Me.Button5.UseVisualStyleBackColor = True
    '
    'Button4
    '
    Me.Button4.Location = New System.Drawing.Point(674, 222)
    Me.Button4.Name = "Button4"
    Me.Button4.Size = New System.Drawing.Size(75, 36)
    Me.Button4.TabIndex = 8
    Me.Button4.Text = "Add"
    Me.Button4.UseVisualStyleBackColor = True
    '
    'lblCatID
    '
    Me.lblCatID.AutoSize = True
    Me.lblCatID.Location = New System.Drawing.Point(633, 90)
    Me.lblCatID.Name = "lblCatID"
    Me.lblCatID.Size = New System.Drawing.Size(44, 13)
    Me.lblCatID.TabIndex = 7
    Me.lblCatID.Text = "lblCatID"
    Me.lblCatID.Visible = False
    '
    'GroupBox4
    '
    Me.GroupBox4.Controls.Add(Me.lstCategory)
    Me.GroupBox4.Location = New System.Drawing.Point(24, 180)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(580, 256)
    Me.GroupBox4.TabIndex = 1
    Me.GroupBox4.TabStop = False
    Me.GroupBox4.Text = "Detail"
    '
    'lstCategory
    '
    Me.lstCategory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15})
    Me.lstCategory.Dock = System.Windows.Forms.DockStyle.Fill
    Me.lstCategory.FullRowSelect = True
    Me.lstCategory.GridLines = True
    Me.lstCategory.HideSelection = False
    Me.lstCategory.Location = New System.Drawing.Point(3, 16)
    Me.lstCategory.Name = "lstCategory"
    Me.lstCategory.Size = New System.Drawing.Size(574, 237)
    Me.lstCategory.TabIndex = 1
    Me.lstCategory.UseCompatibleStateImageBehavior = False
    Me.lstCategory.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader11
    '
    Me.ColumnHeader11.Text = "idx"
    Me.ColumnHeader11.Width = 2
    '
    'ColumnHeader12
    '
    Me.ColumnHeader12.Text = "ID"
    Me.ColumnHeader12.Width = 3
    '
    'ColumnHeader13
    '
    Me.ColumnHeader13.Text = "Language"
    Me.ColumnHeader13.Width = 110
    '
    'ColumnHeader14
    '
    Me.ColumnHeader14.Text = "Item"
    Me.ColumnHeader14.Width = 121
    '
    'ColumnHeader15
    '
    Me.ColumnHeader15.Text = "Description"
    Me.ColumnHeader15.Width = 277
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.txtCatDesc)
    Me.GroupBox3.Controls.Add(Me.txtCatItem)
    Me.GroupBox3.Controls.Add(Me.cboLang)
    Me.GroupBox3.Controls.Add(Me.Label9)
    Me.GroupBox3.Controls.Add(Me.Label8)
    Me.GroupBox3.Controls.Add(Me.Label7)
    Me.GroupBox3.Location = New System.Drawing.Point(24, 24)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(577, 138)
    Me.GroupBox3.TabIndex = 0
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "Category"
    '
    'txtCatDesc
    '
    Me.txtCatDesc.Location = New System.Drawing.Point(166, 91)
    Me.txtCatDesc.MaxLength = 255
    Me.txtCatDesc.Name = "txtCatDesc"
    Me.txtCatDesc.Size = New System.Drawing.Size(325, 20)
    Me.txtCatDesc.TabIndex = 5
    '
    'txtCatItem
    '
    Me.txtCatItem.Location = New System.Drawing.Point(166, 59)
    Me.txtCatItem.MaxLength = 20
    Me.txtCatItem.Name = "txtCatItem"
    Me.txtCatItem.Size = New System.Drawing.Size(178, 20)
    Me.txtCatItem.TabIndex = 4
    '
    'cboLang
    '
    Me.cboLang.FormattingEnabled = True
    Me.cboLang.Location = New System.Drawing.Point(166, 30)
    Me.cboLang.Name = "cboLang"
    Me.cboLang.Size = New System.Drawing.Size(121, 21)
    Me.cboLang.TabIndex = 3
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Location = New System.Drawing.Point(30, 94)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(105, 13)
    Me.Label9.TabIndex = 2
    Me.Label9.Text = "Category Description"
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Location = New System.Drawing.Point(30, 62)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(72, 13)
    Me.Label8.TabIndex = 1
    Me.Label8.Text = "Category Item"
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(30, 33)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(55, 13)
    Me.Label7.TabIndex = 0
    Me.Label7.Text = "Language"
    '
    'TabPage3
    '
    Me.TabPage3.Controls.Add(Me.Button7)
    Me.TabPage3.Controls.Add(Me.Button8)
    Me.TabPage3.Controls.Add(Me.Button9)
    Me.TabPage3.Controls.Add(Me.lblJobID)
    Me.TabPage3.Controls.Add(Me.GroupBox5)
    Me.TabPage3.Controls.Add(Me.GroupBox6)
    Me.TabPage3.Location = New System.Drawing.Point(4, 22)
    Me.TabPage3.Name = "TabPage3"
    Me.TabPage3.Size = New System.Drawing.Size(789, 451)
    Me.TabPage3.TabIndex = 2
    Me.TabPage3.Text = "Job Code Description"
    Me.TabPage3.UseVisualStyleBackColor = True
    '
    'Button7
    '
    Me.Button7.Location = New System.Drawing.Point(672, 317)
    Me.Button7.Name = "Button7"
    Me.Button7.Size = New System.Drawing.Size(75, 36)
    Me.Button7.TabIndex = 13
    Me.Button7.Text = "Delete"
    Me.Button7.UseVisualStyleBackColor = True
    '
    'Button8
    '
    Me.Button8.Location = New System.Drawing.Point(672, 261)
    Me.Button8.Name = "Button8"
    Me.Button8.Size = New System.Drawing.Size(75, 36)
    Me.Button8.TabIndex = 12
    Me.Button8.Text = "Update"
    Me.Button8.UseVisualStyleBackColor = True
    '
    'Button9
    '
    Me.Button9.Location = New System.Drawing.Point(672, 209)
    Me.Button9.Name = "Button9"
    Me.Button9.Size = New System.Drawing.Size(75, 36)
    Me.Button9.TabIndex = 11
    Me.Button9.Text = "Add"
    Me.Button9.UseVisualStyleBackColor = True
    '
    'lblJobID
    '
    Me.lblJobID.AutoSize = True
    Me.lblJobID.Location = New System.Drawing.Point(629, 77)
    Me.lblJobID.Name = "lblJobID"
    Me.lblJobID.Size = New System.Drawing.Size(45, 13)
    Me.lblJobID.TabIndex = 8
    Me.lblJobID.Text = "lblJobID"
    Me.lblJobID.Visible = False
    '
    'GroupBox5
    '
    Me.GroupBox5.Controls.Add(Me.lstJobCode)
    Me.GroupBox5.Location = New System.Drawing.Point(22, 171)
    Me.GroupBox5.Name = "GroupBox5"
    Me.GroupBox5.Size = New System.Drawing.Size(586, 259)
    Me.GroupBox5.TabIndex = 3
    Me.GroupBox5.TabStop = False
    Me.GroupBox5.Text = "Detail"
    '
    'lstJobCode
    '
    Me.lstJobCode.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20})
    Me.lstJobCode.Dock = System.Windows.Forms.DockStyle.Fill
    Me.lstJobCode.FullRowSelect = True
    Me.lstJobCode.GridLines = True
    Me.lstJobCode.HideSelection = False
    Me.lstJobCode.Location = New System.Drawing.Point(3, 16)
    Me.lstJobCode.Name = "lstJobCode"
    Me.lstJobCode.Size = New System.Drawing.Size(580, 240)
    Me.lstJobCode.TabIndex = 1
    Me.lstJobCode.UseCompatibleStateImageBehavior = False
    Me.lstJobCode.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader16
    '
    Me.ColumnHeader16.Text = "idx"
    Me.ColumnHeader16.Width = 2
    '
    'ColumnHeader17
    '
    Me.ColumnHeader17.Text = "ID"
    Me.ColumnHeader17.Width = 3
    '
    'ColumnHeader18
    '
    Me.ColumnHeader18.Text = "Language"
    Me.ColumnHeader18.Width = 110
    '
    'ColumnHeader19
    '
    Me.ColumnHeader19.Text = "Code"
    Me.ColumnHeader19.Width = 121
    '
    'ColumnHeader20
    '
    Me.ColumnHeader20.Text = "Description"
    Me.ColumnHeader20.Width = 277
    '
    'GroupBox6
    '
    Me.GroupBox6.Controls.Add(Me.cboJobCode2)
    Me.GroupBox6.Controls.Add(Me.txtJobDesc)
    Me.GroupBox6.Controls.Add(Me.cboLang2)
    Me.GroupBox6.Controls.Add(Me.Label10)
    Me.GroupBox6.Controls.Add(Me.Label11)
    Me.GroupBox6.Controls.Add(Me.Label12)
    Me.GroupBox6.Location = New System.Drawing.Point(22, 15)
    Me.GroupBox6.Name = "GroupBox6"
    Me.GroupBox6.Size = New System.Drawing.Size(586, 138)
    Me.GroupBox6.TabIndex = 2
    Me.GroupBox6.TabStop = False
    Me.GroupBox6.Text = "Category"
    '
    'cboJobCode2
    '
    Me.cboJobCode2.FormattingEnabled = True
    Me.cboJobCode2.Location = New System.Drawing.Point(166, 59)
    Me.cboJobCode2.Name = "cboJobCode2"
    Me.cboJobCode2.Size = New System.Drawing.Size(143, 21)
    Me.cboJobCode2.TabIndex = 22
    '
    'txtJobDesc
    '
    Me.txtJobDesc.Location = New System.Drawing.Point(166, 91)
    Me.txtJobDesc.MaxLength = 255
    Me.txtJobDesc.Name = "txtJobDesc"
    Me.txtJobDesc.Size = New System.Drawing.Size(325, 20)
    Me.txtJobDesc.TabIndex = 5
    '
    'cboLang2
    '
    Me.cboLang2.FormattingEnabled = True
    Me.cboLang2.Location = New System.Drawing.Point(166, 30)
    Me.cboLang2.Name = "cboLang2"
    Me.cboLang2.Size = New System.Drawing.Size(121, 21)
    Me.cboLang2.TabIndex = 3
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Location = New System.Drawing.Point(30, 94)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(80, 13)
    Me.Label10.TabIndex = 2
    Me.Label10.Text = "Job Description"
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.Location = New System.Drawing.Point(30, 62)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(52, 13)
    Me.Label11.TabIndex = 1
    Me.Label11.Text = "Job Code"
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.Location = New System.Drawing.Point(30, 33)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(55, 13)
    Me.Label12.TabIndex = 0
    Me.Label12.Text = "Language"
    '
    'Button10
    '
    Me.Button10.Location = New System.Drawing.Point(680, 409)
    Me.Button10.Name = "Button10"
    Me.Button10.Size = New System.Drawing.Size(75, 36)
    Me.Button10.TabIndex = 9
    Me.Button10.Text = "Print"
    Me.Button10.UseVisualStyleBackColor = True
    '
    'frmConcierge
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(822, 502)
    Me.Controls.Add(Me.TabControl1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmConcierge"
    Me.Text = "Concierge Settings"
    Me.TabControl1.ResumeLayout(False)
    Me.TabPage1.ResumeLayout(False)
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.GroupBox2.ResumeLayout(False)
    Me.TabPage2.ResumeLayout(False)
    Me.TabPage2.PerformLayout()
    Me.GroupBox4.ResumeLayout(False)
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox3.PerformLayout()
    Me.TabPage3.ResumeLayout(False)
    Me.TabPage3.PerformLayout()
    Me.GroupBox5.ResumeLayout(False)
    Me.GroupBox6.ResumeLayout(False)
    Me.GroupBox6.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
  Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
  Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
  Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents lstJob As System.Windows.Forms.ListView
  Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents lblID As System.Windows.Forms.Label
  Friend WithEvents txtGroup As System.Windows.Forms.TextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Button3 As System.Windows.Forms.Button
  Friend WithEvents Button2 As System.Windows.Forms.Button
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
  Friend WithEvents cboAvailability As System.Windows.Forms.ComboBox
  Friend WithEvents txtGuestCharge As System.Windows.Forms.TextBox
  Friend WithEvents txtAptCharge As System.Windows.Forms.TextBox
  Friend WithEvents cboJobCode As System.Windows.Forms.ComboBox
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents lstCategory As System.Windows.Forms.ListView
  Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents txtCatDesc As System.Windows.Forms.TextBox
  Friend WithEvents txtCatItem As System.Windows.Forms.TextBox
  Friend WithEvents cboLang As System.Windows.Forms.ComboBox
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
  Friend WithEvents lstJobCode As System.Windows.Forms.ListView
  Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
  Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
  Friend WithEvents txtJobDesc As System.Windows.Forms.TextBox
  Friend WithEvents cboLang2 As System.Windows.Forms.ComboBox
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents lblCatID As System.Windows.Forms.Label
  Friend WithEvents lblJobID As System.Windows.Forms.Label
  Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
  Friend WithEvents Button6 As System.Windows.Forms.Button
  Friend WithEvents Button5 As System.Windows.Forms.Button
  Friend WithEvents Button4 As System.Windows.Forms.Button
  Friend WithEvents Button7 As System.Windows.Forms.Button
  Friend WithEvents Button8 As System.Windows.Forms.Button
  Friend WithEvents Button9 As System.Windows.Forms.Button
  Friend WithEvents cboJobCode2 As System.Windows.Forms.ComboBox
  Friend WithEvents lblCan As System.Windows.Forms.Label
  Friend WithEvents lblEng As System.Windows.Forms.Label
  Friend WithEvents Button10 As System.Windows.Forms.Button
End Class
