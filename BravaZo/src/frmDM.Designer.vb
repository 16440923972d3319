<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDM))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.LogID = New System.Windows.Forms.Label()
        Me.DTIncidentTime = New System.Windows.Forms.DateTimePicker()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtAttachment = New System.Windows.Forms.TextBox()
        Me.txtCaseDepartment = New System.Windows.Forms.TextBox()
        Me.DTIncidentDate = New System.Windows.Forms.DateTimePicker()
        Me.cboCaseGroup = New System.Windows.Forms.ComboBox()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.lstviewFile = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboRequest = New System.Windows.Forms.ComboBox()
        Me.cboChooseDept = New System.Windows.Forms.ComboBox()
        Me.cboProperty1 = New System.Windows.Forms.ComboBox()
        Me.txtLocation1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DTCODate = New System.Windows.Forms.DateTimePicker()
        Me.DTCIDate = New System.Windows.Forms.DateTimePicker()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.txtLanguage = New System.Windows.Forms.TextBox()
        Me.txtCheckedIn = New System.Windows.Forms.TextBox()
        Me.cboProperty = New System.Windows.Forms.ComboBox()
        Me.txtGuestName = New System.Windows.Forms.TextBox()
        Me.txtRoomNo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.txtFinding = New System.Windows.Forms.TextBox()
        Me.txtIncident = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lstDM = New System.Windows.Forms.ListView()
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
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader25 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtChooseGuestName = New System.Windows.Forms.TextBox()
        Me.txtChooseIncidentDetail = New System.Windows.Forms.TextBox()
        Me.txtChooseRoom = New System.Windows.Forms.TextBox()
        Me.cboChooseStatus = New System.Windows.Forms.ComboBox()
        Me.cboChooseCreatedBy = New System.Windows.Forms.ComboBox()
        Me.cboChooseCaseDept = New System.Windows.Forms.ComboBox()
        Me.cboChooseCaseGroup = New System.Windows.Forms.ComboBox()
        Me.cboChooseProperty = New System.Windows.Forms.ComboBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.DTEndDate = New System.Windows.Forms.DateTimePicker()
        Me.DTStartDate = New System.Windows.Forms.DateTimePicker()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1170, 748)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button9)
        Me.TabPage1.Controls.Add(Me.LogID)
        Me.TabPage1.Controls.Add(Me.DTIncidentTime)
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.Button5)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.txtAttachment)
        Me.TabPage1.Controls.Add(Me.txtCaseDepartment)
        Me.TabPage1.Controls.Add(Me.DTIncidentDate)
        Me.TabPage1.Controls.Add(Me.cboCaseGroup)
        Me.TabPage1.Controls.Add(Me.cboStatus)
        Me.TabPage1.Controls.Add(Me.lstviewFile)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.RadioButton2)
        Me.TabPage1.Controls.Add(Me.RadioButton1)
        Me.TabPage1.Controls.Add(Me.txtFinding)
        Me.TabPage1.Controls.Add(Me.txtIncident)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1162, 722)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Create / Edit"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(627, 180)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(59, 29)
        Me.Button9.TabIndex = 35
        Me.Button9.Text = "upload Test"
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'LogID
        '
        Me.LogID.AutoSize = True
        Me.LogID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogID.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LogID.Location = New System.Drawing.Point(282, 17)
        Me.LogID.Name = "LogID"
        Me.LogID.Size = New System.Drawing.Size(0, 15)
        Me.LogID.TabIndex = 34
        '
        'DTIncidentTime
        '
        Me.DTIncidentTime.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTIncidentTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTIncidentTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTIncidentTime.Location = New System.Drawing.Point(671, 97)
        Me.DTIncidentTime.Name = "DTIncidentTime"
        Me.DTIncidentTime.Size = New System.Drawing.Size(110, 21)
        Me.DTIncidentTime.TabIndex = 33
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(803, 64)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 29)
        Me.Button6.TabIndex = 32
        Me.Button6.Text = "Find"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(1063, 231)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 32)
        Me.Button5.TabIndex = 31
        Me.Button5.Text = "Delete File"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(631, 127)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 32)
        Me.Button4.TabIndex = 30
        Me.Button4.Text = "Browse"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtAttachment
        '
        Me.txtAttachment.Location = New System.Drawing.Point(562, 125)
        Me.txtAttachment.Name = "txtAttachment"
        Me.txtAttachment.Size = New System.Drawing.Size(50, 20)
        Me.txtAttachment.TabIndex = 29
        '
        'txtCaseDepartment
        '
        Me.txtCaseDepartment.Location = New System.Drawing.Point(562, 72)
        Me.txtCaseDepartment.Name = "txtCaseDepartment"
        Me.txtCaseDepartment.Size = New System.Drawing.Size(235, 20)
        Me.txtCaseDepartment.TabIndex = 28
        '
        'DTIncidentDate
        '
        Me.DTIncidentDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTIncidentDate.Location = New System.Drawing.Point(562, 98)
        Me.DTIncidentDate.Name = "DTIncidentDate"
        Me.DTIncidentDate.Size = New System.Drawing.Size(103, 20)
        Me.DTIncidentDate.TabIndex = 28
        '
        'cboCaseGroup
        '
        Me.cboCaseGroup.FormattingEnabled = True
        Me.cboCaseGroup.Location = New System.Drawing.Point(562, 44)
        Me.cboCaseGroup.Name = "cboCaseGroup"
        Me.cboCaseGroup.Size = New System.Drawing.Size(235, 21)
        Me.cboCaseGroup.TabIndex = 25
        '
        'cboStatus
        '
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Location = New System.Drawing.Point(562, 17)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(235, 21)
        Me.cboStatus.TabIndex = 16
        '
        'lstviewFile
        '
        Me.lstviewFile.CheckBoxes = True
        Me.lstviewFile.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lstviewFile.FullRowSelect = True
        Me.lstviewFile.GridLines = True
        Me.lstviewFile.HideSelection = False
        Me.lstviewFile.Location = New System.Drawing.Point(797, 98)
        Me.lstviewFile.Name = "lstviewFile"
        Me.lstviewFile.Size = New System.Drawing.Size(341, 127)
        Me.lstviewFile.TabIndex = 14
        Me.lstviewFile.UseCompatibleStateImageBehavior = False
        Me.lstviewFile.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "File"
        Me.ColumnHeader1.Width = 500
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(985, 658)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(76, 48)
        Me.Button3.TabIndex = 24
        Me.Button3.Text = "Print"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(886, 658)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(76, 48)
        Me.Button2.TabIndex = 23
        Me.Button2.Text = "Cancel / New"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(782, 658)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(76, 48)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(446, 125)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(61, 13)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "Attachment"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(446, 98)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 13)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "Incident Date"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(446, 74)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(89, 13)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "Case Department"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(446, 45)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(63, 13)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Case Group"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(446, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(37, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Status"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboRequest)
        Me.GroupBox2.Controls.Add(Me.cboChooseDept)
        Me.GroupBox2.Controls.Add(Me.cboProperty1)
        Me.GroupBox2.Controls.Add(Me.txtLocation1)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Location = New System.Drawing.Point(428, 237)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(377, 214)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Inter-Department"
        '
        'cboRequest
        '
        Me.cboRequest.FormattingEnabled = True
        Me.cboRequest.Location = New System.Drawing.Point(95, 87)
        Me.cboRequest.Name = "cboRequest"
        Me.cboRequest.Size = New System.Drawing.Size(235, 21)
        Me.cboRequest.TabIndex = 15
        '
        'cboChooseDept
        '
        Me.cboChooseDept.FormattingEnabled = True
        Me.cboChooseDept.Location = New System.Drawing.Point(95, 59)
        Me.cboChooseDept.Name = "cboChooseDept"
        Me.cboChooseDept.Size = New System.Drawing.Size(183, 21)
        Me.cboChooseDept.TabIndex = 14
        '
        'cboProperty1
        '
        Me.cboProperty1.FormattingEnabled = True
        Me.cboProperty1.Location = New System.Drawing.Point(95, 30)
        Me.cboProperty1.Name = "cboProperty1"
        Me.cboProperty1.Size = New System.Drawing.Size(235, 21)
        Me.cboProperty1.TabIndex = 11
        '
        'txtLocation1
        '
        Me.txtLocation1.Location = New System.Drawing.Point(95, 114)
        Me.txtLocation1.MaxLength = 50
        Me.txtLocation1.Multiline = True
        Me.txtLocation1.Name = "txtLocation1"
        Me.txtLocation1.Size = New System.Drawing.Size(235, 84)
        Me.txtLocation1.TabIndex = 10
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(18, 117)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 13)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Location"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(18, 90)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Requested By"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(18, 62)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Department"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 33)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Property"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DTCODate)
        Me.GroupBox1.Controls.Add(Me.DTCIDate)
        Me.GroupBox1.Controls.Add(Me.txtLocation)
        Me.GroupBox1.Controls.Add(Me.txtLanguage)
        Me.GroupBox1.Controls.Add(Me.txtCheckedIn)
        Me.GroupBox1.Controls.Add(Me.cboProperty)
        Me.GroupBox1.Controls.Add(Me.txtGuestName)
        Me.GroupBox1.Controls.Add(Me.txtRoomNo)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(390, 214)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Guest"
        '
        'DTCODate
        '
        Me.DTCODate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTCODate.Location = New System.Drawing.Point(107, 167)
        Me.DTCODate.Name = "DTCODate"
        Me.DTCODate.Size = New System.Drawing.Size(103, 20)
        Me.DTCODate.TabIndex = 27
        '
        'DTCIDate
        '
        Me.DTCIDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTCIDate.Location = New System.Drawing.Point(107, 140)
        Me.DTCIDate.Name = "DTCIDate"
        Me.DTCIDate.Size = New System.Drawing.Size(103, 20)
        Me.DTCIDate.TabIndex = 26
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(271, 140)
        Me.txtLocation.MaxLength = 50
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(100, 20)
        Me.txtLocation.TabIndex = 13
        '
        'txtLanguage
        '
        Me.txtLanguage.Location = New System.Drawing.Point(271, 108)
        Me.txtLanguage.Name = "txtLanguage"
        Me.txtLanguage.Size = New System.Drawing.Size(100, 20)
        Me.txtLanguage.TabIndex = 12
        '
        'txtCheckedIn
        '
        Me.txtCheckedIn.Location = New System.Drawing.Point(107, 108)
        Me.txtCheckedIn.Name = "txtCheckedIn"
        Me.txtCheckedIn.Size = New System.Drawing.Size(100, 20)
        Me.txtCheckedIn.TabIndex = 11
        '
        'cboProperty
        '
        Me.cboProperty.FormattingEnabled = True
        Me.cboProperty.Location = New System.Drawing.Point(108, 27)
        Me.cboProperty.Name = "cboProperty"
        Me.cboProperty.Size = New System.Drawing.Size(235, 21)
        Me.cboProperty.TabIndex = 10
        '
        'txtGuestName
        '
        Me.txtGuestName.Location = New System.Drawing.Point(108, 83)
        Me.txtGuestName.Name = "txtGuestName"
        Me.txtGuestName.Size = New System.Drawing.Size(235, 20)
        Me.txtGuestName.TabIndex = 9
        '
        'txtRoomNo
        '
        Me.txtRoomNo.Location = New System.Drawing.Point(108, 56)
        Me.txtRoomNo.Name = "txtRoomNo"
        Me.txtRoomNo.Size = New System.Drawing.Size(100, 20)
        Me.txtRoomNo.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(213, 143)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Location"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 173)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Departure Date"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 143)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Arrival Date"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(213, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Language"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 111)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Checked In"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Guest Name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Room No"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Property"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(138, 16)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(104, 17)
        Me.RadioButton2.TabIndex = 15
        Me.RadioButton2.Text = "Inter-Department"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(21, 16)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(53, 17)
        Me.RadioButton1.TabIndex = 14
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Guest"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'txtFinding
        '
        Me.txtFinding.Location = New System.Drawing.Point(18, 502)
        Me.txtFinding.Multiline = True
        Me.txtFinding.Name = "txtFinding"
        Me.txtFinding.Size = New System.Drawing.Size(1120, 135)
        Me.txtFinding.TabIndex = 13
        '
        'txtIncident
        '
        Me.txtIncident.Location = New System.Drawing.Point(21, 325)
        Me.txtIncident.Multiline = True
        Me.txtIncident.Name = "txtIncident"
        Me.txtIncident.Size = New System.Drawing.Size(1117, 135)
        Me.txtIncident.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label2.Location = New System.Drawing.Point(18, 483)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(182, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Finding And Investigation"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(18, 305)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Incident Detail"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1162, 722)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Enquiry"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(1029, 641)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(91, 47)
        Me.Button7.TabIndex = 2
        Me.Button7.Text = "Print Results"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lstDM)
        Me.GroupBox4.Location = New System.Drawing.Point(17, 308)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1103, 311)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Listing"
        '
        'lstDM
        '
        Me.lstDM.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25})
        Me.lstDM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstDM.FullRowSelect = True
        Me.lstDM.GridLines = True
        Me.lstDM.HideSelection = False
        Me.lstDM.Location = New System.Drawing.Point(3, 16)
        Me.lstDM.Name = "lstDM"
        Me.lstDM.Size = New System.Drawing.Size(1097, 292)
        Me.lstDM.TabIndex = 0
        Me.lstDM.UseCompatibleStateImageBehavior = False
        Me.lstDM.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "idx"
        Me.ColumnHeader2.Width = 41
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "LogID"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Property"
        Me.ColumnHeader4.Width = 65
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "CreatedDate"
        Me.ColumnHeader5.Width = 85
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "CreatedBy"
        Me.ColumnHeader6.Width = 78
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Room"
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "GuestName"
        Me.ColumnHeader8.Width = 99
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "CheckedIn"
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Lang"
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Location"
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Arrival"
        Me.ColumnHeader12.Width = 73
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Departure"
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Status"
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "caseGroup"
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "CaseDept"
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "IncidentDate"
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Attachment"
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Incident Detail"
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Incident Findings"
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "ClosedDate"
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "ClosedBy"
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "CancelledDate"
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "CancelledBy"
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "Room"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtChooseGuestName)
        Me.GroupBox3.Controls.Add(Me.txtChooseIncidentDetail)
        Me.GroupBox3.Controls.Add(Me.txtChooseRoom)
        Me.GroupBox3.Controls.Add(Me.cboChooseStatus)
        Me.GroupBox3.Controls.Add(Me.cboChooseCreatedBy)
        Me.GroupBox3.Controls.Add(Me.cboChooseCaseDept)
        Me.GroupBox3.Controls.Add(Me.cboChooseCaseGroup)
        Me.GroupBox3.Controls.Add(Me.cboChooseProperty)
        Me.GroupBox3.Controls.Add(Me.Button8)
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.CheckBox1)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Location = New System.Drawing.Point(17, 17)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1103, 272)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Filter"
        '
        'txtChooseGuestName
        '
        Me.txtChooseGuestName.Location = New System.Drawing.Point(618, 176)
        Me.txtChooseGuestName.Name = "txtChooseGuestName"
        Me.txtChooseGuestName.Size = New System.Drawing.Size(217, 20)
        Me.txtChooseGuestName.TabIndex = 18
        '
        'txtChooseIncidentDetail
        '
        Me.txtChooseIncidentDetail.Location = New System.Drawing.Point(618, 142)
        Me.txtChooseIncidentDetail.Name = "txtChooseIncidentDetail"
        Me.txtChooseIncidentDetail.Size = New System.Drawing.Size(217, 20)
        Me.txtChooseIncidentDetail.TabIndex = 17
        '
        'txtChooseRoom
        '
        Me.txtChooseRoom.Location = New System.Drawing.Point(618, 67)
        Me.txtChooseRoom.Name = "txtChooseRoom"
        Me.txtChooseRoom.Size = New System.Drawing.Size(217, 20)
        Me.txtChooseRoom.TabIndex = 16
        '
        'cboChooseStatus
        '
        Me.cboChooseStatus.FormattingEnabled = True
        Me.cboChooseStatus.Location = New System.Drawing.Point(618, 106)
        Me.cboChooseStatus.Name = "cboChooseStatus"
        Me.cboChooseStatus.Size = New System.Drawing.Size(217, 21)
        Me.cboChooseStatus.TabIndex = 15
        '
        'cboChooseCreatedBy
        '
        Me.cboChooseCreatedBy.FormattingEnabled = True
        Me.cboChooseCreatedBy.Location = New System.Drawing.Point(618, 30)
        Me.cboChooseCreatedBy.Name = "cboChooseCreatedBy"
        Me.cboChooseCreatedBy.Size = New System.Drawing.Size(217, 21)
        Me.cboChooseCreatedBy.TabIndex = 14
        '
        'cboChooseCaseDept
        '
        Me.cboChooseCaseDept.FormattingEnabled = True
        Me.cboChooseCaseDept.Location = New System.Drawing.Point(123, 106)
        Me.cboChooseCaseDept.Name = "cboChooseCaseDept"
        Me.cboChooseCaseDept.Size = New System.Drawing.Size(273, 21)
        Me.cboChooseCaseDept.TabIndex = 13
        '
        'cboChooseCaseGroup
        '
        Me.cboChooseCaseGroup.FormattingEnabled = True
        Me.cboChooseCaseGroup.Location = New System.Drawing.Point(123, 67)
        Me.cboChooseCaseGroup.Name = "cboChooseCaseGroup"
        Me.cboChooseCaseGroup.Size = New System.Drawing.Size(273, 21)
        Me.cboChooseCaseGroup.TabIndex = 12
        '
        'cboChooseProperty
        '
        Me.cboChooseProperty.FormattingEnabled = True
        Me.cboChooseProperty.Location = New System.Drawing.Point(123, 33)
        Me.cboChooseProperty.Name = "cboChooseProperty"
        Me.cboChooseProperty.Size = New System.Drawing.Size(273, 21)
        Me.cboChooseProperty.TabIndex = 11
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(645, 221)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(95, 33)
        Me.Button8.TabIndex = 10
        Me.Button8.Text = "Search"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.DTEndDate)
        Me.GroupBox5.Controls.Add(Me.DTStartDate)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Location = New System.Drawing.Point(30, 161)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(231, 93)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Incident Date Range"
        '
        'DTEndDate
        '
        Me.DTEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTEndDate.Location = New System.Drawing.Point(80, 53)
        Me.DTEndDate.Name = "DTEndDate"
        Me.DTEndDate.Size = New System.Drawing.Size(121, 20)
        Me.DTEndDate.TabIndex = 13
        '
        'DTStartDate
        '
        Me.DTStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTStartDate.Location = New System.Drawing.Point(80, 24)
        Me.DTStartDate.Name = "DTStartDate"
        Me.DTStartDate.Size = New System.Drawing.Size(121, 20)
        Me.DTStartDate.TabIndex = 12
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(23, 60)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(26, 13)
        Me.Label29.TabIndex = 11
        Me.Label29.Text = "End"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(23, 30)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 13)
        Me.Label28.TabIndex = 10
        Me.Label28.Text = "Start"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(30, 137)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(125, 17)
        Me.CheckBox1.TabIndex = 8
        Me.CheckBox1.Text = "Exclude Date Range"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(517, 176)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(66, 13)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "Guest Name"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(517, 142)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(75, 13)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Incident Detail"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(517, 109)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(37, 13)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Status"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(517, 70)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(81, 13)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Room/Location"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(517, 33)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 13)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Created By"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(27, 109)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(89, 13)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "Case Department"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(27, 70)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(63, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Case Group"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(27, 33)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(46, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Property"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmDM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1190, 772)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDM"
        Me.Text = "Duty Manager Log"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtFinding As System.Windows.Forms.TextBox
    Friend WithEvents txtIncident As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtGuestName As System.Windows.Forms.TextBox
    Friend WithEvents txtRoomNo As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLocation1 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lstviewFile As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cboCaseGroup As System.Windows.Forms.ComboBox
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboRequest As System.Windows.Forms.ComboBox
    Friend WithEvents cboChooseDept As System.Windows.Forms.ComboBox
    Friend WithEvents cboProperty1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtLanguage As System.Windows.Forms.TextBox
    Friend WithEvents txtCheckedIn As System.Windows.Forms.TextBox
    Friend WithEvents cboProperty As System.Windows.Forms.ComboBox
    Friend WithEvents txtCaseDepartment As System.Windows.Forms.TextBox
    Friend WithEvents DTIncidentDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTCODate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTCIDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents txtAttachment As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents DTIncidentTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents DTEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lstDM As System.Windows.Forms.ListView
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
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtChooseGuestName As System.Windows.Forms.TextBox
    Friend WithEvents txtChooseIncidentDetail As System.Windows.Forms.TextBox
    Friend WithEvents txtChooseRoom As System.Windows.Forms.TextBox
    Friend WithEvents cboChooseStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboChooseCreatedBy As System.Windows.Forms.ComboBox
    Friend WithEvents cboChooseCaseDept As System.Windows.Forms.ComboBox
    Friend WithEvents cboChooseCaseGroup As System.Windows.Forms.ComboBox
    Friend WithEvents cboChooseProperty As System.Windows.Forms.ComboBox
    Friend WithEvents LogID As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button9 As System.Windows.Forms.Button
End Class
