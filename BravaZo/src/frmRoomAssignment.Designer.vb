<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRoomAssignment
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRoomAssignment))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblRACredit = New System.Windows.Forms.Label()
        Me.DTDate = New System.Windows.Forms.DateTimePicker()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.cboAssignTo = New System.Windows.Forms.ComboBox()
        Me.cboFloor = New System.Windows.Forms.ComboBox()
        Me.cboAssignRoomProperty = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.AssignedCredit = New System.Windows.Forms.Label()
        Me.lblCredit = New System.Windows.Forms.Label()
        Me.lstRoomSelected = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstRoom = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblTotalCredit = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblRACredit)
        Me.GroupBox1.Controls.Add(Me.DTDate)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.cboAssignTo)
        Me.GroupBox1.Controls.Add(Me.cboFloor)
        Me.GroupBox1.Controls.Add(Me.cboAssignRoomProperty)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(351, 188)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Selection"
        '
        'lblRACredit
        '
        Me.lblRACredit.AutoSize = True
        Me.lblRACredit.Location = New System.Drawing.Point(98, 123)
        Me.lblRACredit.Name = "lblRACredit"
        Me.lblRACredit.Size = New System.Drawing.Size(49, 13)
        Me.lblRACredit.TabIndex = 14
        Me.lblRACredit.Text = "RACredit"
        Me.lblRACredit.Visible = False
        '
        'DTDate
        '
        Me.DTDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTDate.Location = New System.Drawing.Point(101, 61)
        Me.DTDate.Name = "DTDate"
        Me.DTDate.Size = New System.Drawing.Size(119, 20)
        Me.DTDate.TabIndex = 9
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(22, 151)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(75, 17)
        Me.RadioButton2.TabIndex = 7
        Me.RadioButton2.Text = "Supervisor"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(22, 128)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(40, 17)
        Me.RadioButton1.TabIndex = 6
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "RA"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'cboAssignTo
        '
        Me.cboAssignTo.FormattingEnabled = True
        Me.cboAssignTo.Location = New System.Drawing.Point(101, 139)
        Me.cboAssignTo.Name = "cboAssignTo"
        Me.cboAssignTo.Size = New System.Drawing.Size(224, 21)
        Me.cboAssignTo.TabIndex = 5
        '
        'cboFloor
        '
        Me.cboFloor.FormattingEnabled = True
        Me.cboFloor.Location = New System.Drawing.Point(101, 92)
        Me.cboFloor.Name = "cboFloor"
        Me.cboFloor.Size = New System.Drawing.Size(119, 21)
        Me.cboFloor.TabIndex = 4
        '
        'cboAssignRoomProperty
        '
        Me.cboAssignRoomProperty.FormattingEnabled = True
        Me.cboAssignRoomProperty.Location = New System.Drawing.Point(101, 30)
        Me.cboAssignRoomProperty.Name = "cboAssignRoomProperty"
        Me.cboAssignRoomProperty.Size = New System.Drawing.Size(224, 21)
        Me.cboAssignRoomProperty.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Floor/Section"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Date"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Property"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button12)
        Me.GroupBox2.Controls.Add(Me.Button11)
        Me.GroupBox2.Controls.Add(Me.Button10)
        Me.GroupBox2.Controls.Add(Me.Button7)
        Me.GroupBox2.Controls.Add(Me.Button6)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Location = New System.Drawing.Point(388, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(539, 188)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Reports"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(302, 125)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(114, 43)
        Me.Button12.TabIndex = 8
        Me.Button12.Text = "Supervisor In/Out"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(302, 70)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(114, 43)
        Me.Button11.TabIndex = 7
        Me.Button11.Text = "Supervisor Completion"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(302, 19)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(114, 43)
        Me.Button10.TabIndex = 6
        Me.Button10.Text = "Supervisor Assignment"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(167, 127)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(114, 43)
        Me.Button7.TabIndex = 5
        Me.Button7.Text = "RA In/Out Time By RA"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(167, 70)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(114, 43)
        Me.Button6.TabIndex = 4
        Me.Button6.Text = "RA In/Out Time By Room"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(167, 19)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(114, 43)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "Room Completion By Room"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(30, 127)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(114, 43)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "Room Completion By RA"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(30, 70)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(114, 43)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "Room Assign By Room"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(30, 19)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(114, 43)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Room Assign By RA"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.AssignedCredit)
        Me.GroupBox3.Controls.Add(Me.lblCredit)
        Me.GroupBox3.Controls.Add(Me.lstRoomSelected)
        Me.GroupBox3.Controls.Add(Me.lstRoom)
        Me.GroupBox3.Controls.Add(Me.Button9)
        Me.GroupBox3.Controls.Add(Me.Button8)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 207)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(914, 307)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Assign Room"
        '
        'AssignedCredit
        '
        Me.AssignedCredit.AutoSize = True
        Me.AssignedCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssignedCredit.Location = New System.Drawing.Point(567, 280)
        Me.AssignedCredit.Name = "AssignedCredit"
        Me.AssignedCredit.Size = New System.Drawing.Size(103, 15)
        Me.AssignedCredit.TabIndex = 14
        Me.AssignedCredit.Text = "AssignedCredit"
        '
        'lblCredit
        '
        Me.lblCredit.AutoSize = True
        Me.lblCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCredit.Location = New System.Drawing.Point(85, 280)
        Me.lblCredit.Name = "lblCredit"
        Me.lblCredit.Size = New System.Drawing.Size(45, 15)
        Me.lblCredit.TabIndex = 13
        Me.lblCredit.Text = "Credit"
        '
        'lstRoomSelected
        '
        Me.lstRoomSelected.CheckBoxes = True
        Me.lstRoomSelected.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader12})
        Me.lstRoomSelected.FullRowSelect = True
        Me.lstRoomSelected.GridLines = True
        Me.lstRoomSelected.HideSelection = False
        Me.lstRoomSelected.Location = New System.Drawing.Point(527, 19)
        Me.lstRoomSelected.Name = "lstRoomSelected"
        Me.lstRoomSelected.Size = New System.Drawing.Size(369, 255)
        Me.lstRoomSelected.TabIndex = 12
        Me.lstRoomSelected.UseCompatibleStateImageBehavior = False
        Me.lstRoomSelected.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "idx"
        Me.ColumnHeader6.Width = 32
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Room"
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "GuestName"
        Me.ColumnHeader8.Width = 126
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "RA"
        Me.ColumnHeader9.Width = 83
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Priority"
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Credit"
        '
        'lstRoom
        '
        Me.lstRoom.CheckBoxes = True
        Me.lstRoom.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader11})
        Me.lstRoom.FullRowSelect = True
        Me.lstRoom.GridLines = True
        Me.lstRoom.HideSelection = False
        Me.lstRoom.Location = New System.Drawing.Point(22, 19)
        Me.lstRoom.Name = "lstRoom"
        Me.lstRoom.Size = New System.Drawing.Size(378, 255)
        Me.lstRoom.TabIndex = 11
        Me.lstRoom.UseCompatibleStateImageBehavior = False
        Me.lstRoom.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "idx"
        Me.ColumnHeader1.Width = 42
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Room"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "GuestName"
        Me.ColumnHeader3.Width = 89
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "RA"
        Me.ColumnHeader4.Width = 67
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "CheckOut Time"
        Me.ColumnHeader5.Width = 101
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Credit"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(428, 139)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(77, 37)
        Me.Button9.TabIndex = 10
        Me.Button9.Text = "<= Del"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(428, 85)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(77, 37)
        Me.Button8.TabIndex = 9
        Me.Button8.Text = "Add =>"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(835, 521)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 29)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblTotalCredit
        '
        Me.lblTotalCredit.AutoSize = True
        Me.lblTotalCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCredit.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.lblTotalCredit.Location = New System.Drawing.Point(427, 534)
        Me.lblTotalCredit.Name = "lblTotalCredit"
        Me.lblTotalCredit.Size = New System.Drawing.Size(16, 16)
        Me.lblTotalCredit.TabIndex = 3
        Me.lblTotalCredit.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label4.Location = New System.Drawing.Point(324, 534)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Total Credit :"
        '
        'frmRoomAssignment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(939, 562)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblTotalCredit)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRoomAssignment"
        Me.Text = "RA Room Assignment"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents cboAssignTo As System.Windows.Forms.ComboBox
    Friend WithEvents cboFloor As System.Windows.Forms.ComboBox
    Friend WithEvents cboAssignRoomProperty As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lstRoomSelected As System.Windows.Forms.ListView
    Friend WithEvents lstRoom As System.Windows.Forms.ListView
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DTDate As System.Windows.Forms.DateTimePicker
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
    Friend WithEvents lblCredit As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblRACredit As System.Windows.Forms.Label
    Friend WithEvents AssignedCredit As System.Windows.Forms.Label
    Friend WithEvents lblTotalCredit As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
