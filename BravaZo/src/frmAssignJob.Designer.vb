<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssignJob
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssignJob))
        Me.Job = New System.Windows.Forms.GroupBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lblDateSettled = New System.Windows.Forms.Label()
        Me.lblExtNo = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblAddedUser = New System.Windows.Forms.Label()
        Me.lblSettledBy = New System.Windows.Forms.Label()
        Me.lblAssignTo = New System.Windows.Forms.Label()
        Me.lblRoomNo = New System.Windows.Forms.Label()
        Me.lblJobType = New System.Windows.Forms.Label()
        Me.lblRequestedBy = New System.Windows.Forms.Label()
        Me.lblAddedDate = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboDept = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboRunner = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblGuestName = New System.Windows.Forms.Label()
        Me.lblJobCode = New System.Windows.Forms.Label()
        Me.Job.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Job
        '
        Me.Job.Controls.Add(Me.lblTitle)
        Me.Job.Controls.Add(Me.txtMessage)
        Me.Job.Controls.Add(Me.GroupBox5)
        Me.Job.Location = New System.Drawing.Point(12, 4)
        Me.Job.Name = "Job"
        Me.Job.Size = New System.Drawing.Size(850, 337)
        Me.Job.TabIndex = 0
        Me.Job.TabStop = False
        Me.Job.Text = "Job"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.SystemColors.GrayText
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblTitle.Location = New System.Drawing.Point(27, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(63, 24)
        Me.lblTitle.TabIndex = 11
        Me.lblTitle.Text = "JobID"
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(9, 243)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(826, 88)
        Me.txtMessage.TabIndex = 10
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblJobCode)
        Me.GroupBox5.Controls.Add(Me.lblGuestName)
        Me.GroupBox5.Controls.Add(Me.lblDateSettled)
        Me.GroupBox5.Controls.Add(Me.lblExtNo)
        Me.GroupBox5.Controls.Add(Me.lblStatus)
        Me.GroupBox5.Controls.Add(Me.lblAddedUser)
        Me.GroupBox5.Controls.Add(Me.lblSettledBy)
        Me.GroupBox5.Controls.Add(Me.lblAssignTo)
        Me.GroupBox5.Controls.Add(Me.lblRoomNo)
        Me.GroupBox5.Controls.Add(Me.lblJobType)
        Me.GroupBox5.Controls.Add(Me.lblRequestedBy)
        Me.GroupBox5.Controls.Add(Me.lblAddedDate)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(9, 49)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(830, 188)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Information"
        '
        'lblDateSettled
        '
        Me.lblDateSettled.AutoSize = True
        Me.lblDateSettled.Location = New System.Drawing.Point(582, 162)
        Me.lblDateSettled.Name = "lblDateSettled"
        Me.lblDateSettled.Size = New System.Drawing.Size(14, 16)
        Me.lblDateSettled.TabIndex = 19
        Me.lblDateSettled.Text = ".."
        '
        'lblExtNo
        '
        Me.lblExtNo.AutoSize = True
        Me.lblExtNo.Location = New System.Drawing.Point(582, 107)
        Me.lblExtNo.Name = "lblExtNo"
        Me.lblExtNo.Size = New System.Drawing.Size(14, 16)
        Me.lblExtNo.TabIndex = 18
        Me.lblExtNo.Text = ".."
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(582, 80)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(14, 16)
        Me.lblStatus.TabIndex = 17
        Me.lblStatus.Text = ".."
        '
        'lblAddedUser
        '
        Me.lblAddedUser.AutoSize = True
        Me.lblAddedUser.Location = New System.Drawing.Point(582, 26)
        Me.lblAddedUser.Name = "lblAddedUser"
        Me.lblAddedUser.Size = New System.Drawing.Size(14, 16)
        Me.lblAddedUser.TabIndex = 16
        Me.lblAddedUser.Text = ".."
        '
        'lblSettledBy
        '
        Me.lblSettledBy.AutoSize = True
        Me.lblSettledBy.Location = New System.Drawing.Point(141, 162)
        Me.lblSettledBy.Name = "lblSettledBy"
        Me.lblSettledBy.Size = New System.Drawing.Size(14, 16)
        Me.lblSettledBy.TabIndex = 15
        Me.lblSettledBy.Text = ".."
        '
        'lblAssignTo
        '
        Me.lblAssignTo.AutoSize = True
        Me.lblAssignTo.Location = New System.Drawing.Point(141, 136)
        Me.lblAssignTo.Name = "lblAssignTo"
        Me.lblAssignTo.Size = New System.Drawing.Size(14, 16)
        Me.lblAssignTo.TabIndex = 14
        Me.lblAssignTo.Text = ".."
        '
        'lblRoomNo
        '
        Me.lblRoomNo.AutoSize = True
        Me.lblRoomNo.Location = New System.Drawing.Point(141, 107)
        Me.lblRoomNo.Name = "lblRoomNo"
        Me.lblRoomNo.Size = New System.Drawing.Size(14, 16)
        Me.lblRoomNo.TabIndex = 13
        Me.lblRoomNo.Text = ".."
        '
        'lblJobType
        '
        Me.lblJobType.AutoSize = True
        Me.lblJobType.Location = New System.Drawing.Point(141, 80)
        Me.lblJobType.Name = "lblJobType"
        Me.lblJobType.Size = New System.Drawing.Size(14, 16)
        Me.lblJobType.TabIndex = 12
        Me.lblJobType.Text = ".."
        '
        'lblRequestedBy
        '
        Me.lblRequestedBy.AutoSize = True
        Me.lblRequestedBy.Location = New System.Drawing.Point(141, 52)
        Me.lblRequestedBy.Name = "lblRequestedBy"
        Me.lblRequestedBy.Size = New System.Drawing.Size(14, 16)
        Me.lblRequestedBy.TabIndex = 11
        Me.lblRequestedBy.Text = ".."
        '
        'lblAddedDate
        '
        Me.lblAddedDate.AutoSize = True
        Me.lblAddedDate.Location = New System.Drawing.Point(141, 26)
        Me.lblAddedDate.Name = "lblAddedDate"
        Me.lblAddedDate.Size = New System.Drawing.Size(14, 16)
        Me.lblAddedDate.TabIndex = 10
        Me.lblAddedDate.Text = ".."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(476, 162)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 16)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Date Settled"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(476, 107)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 16)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Ext No"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(476, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 16)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Status"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(476, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Added By"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(19, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Settled By"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(19, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Assign To"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Room No"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(19, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Job Type"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Requested By"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Date Added"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboDept)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.cboRunner)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 347)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(490, 103)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Re-Assign To"
        '
        'cboDept
        '
        Me.cboDept.FormattingEnabled = True
        Me.cboDept.Location = New System.Drawing.Point(90, 36)
        Me.cboDept.Name = "cboDept"
        Me.cboDept.Size = New System.Drawing.Size(208, 21)
        Me.cboDept.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(17, 39)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Department"
        '
        'cboRunner
        '
        Me.cboRunner.FormattingEnabled = True
        Me.cboRunner.Location = New System.Drawing.Point(90, 67)
        Me.cboRunner.Name = "cboRunner"
        Me.cboRunner.Size = New System.Drawing.Size(365, 21)
        Me.cboRunner.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 70)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Runner"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(753, 397)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(82, 53)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Update"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblGuestName
        '
        Me.lblGuestName.AutoSize = True
        Me.lblGuestName.Location = New System.Drawing.Point(275, 52)
        Me.lblGuestName.Name = "lblGuestName"
        Me.lblGuestName.Size = New System.Drawing.Size(14, 16)
        Me.lblGuestName.TabIndex = 20
        Me.lblGuestName.Text = ".."
        '
        'lblJobCode
        '
        Me.lblJobCode.AutoSize = True
        Me.lblJobCode.Location = New System.Drawing.Point(582, 136)
        Me.lblJobCode.Name = "lblJobCode"
        Me.lblJobCode.Size = New System.Drawing.Size(14, 16)
        Me.lblJobCode.TabIndex = 21
        Me.lblJobCode.Text = ".."
        Me.lblJobCode.Visible = False
        '
        'frmAssignJob
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(866, 462)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Job)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAssignJob"
        Me.Text = "Re-Assign Job"
        Me.Job.ResumeLayout(False)
        Me.Job.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Job As GroupBox
    Friend WithEvents txtMessage As TextBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents lblDateSettled As Label
    Friend WithEvents lblExtNo As Label
    Friend WithEvents lblStatus As Label
    Friend WithEvents lblAddedUser As Label
    Friend WithEvents lblSettledBy As Label
    Friend WithEvents lblAssignTo As Label
    Friend WithEvents lblRoomNo As Label
    Friend WithEvents lblJobType As Label
    Friend WithEvents lblRequestedBy As Label
    Friend WithEvents lblAddedDate As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents cboRunner As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents lblTitle As Label
    Friend WithEvents cboDept As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents lblJobCode As Label
    Friend WithEvents lblGuestName As Label
End Class
