<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJobView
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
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
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1207, 664)
        Me.SplitContainer1.SplitterDistance = 200
        Me.SplitContainer1.TabIndex = 0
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
        Me.GroupBox4.Location = New System.Drawing.Point(678, 13)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(491, 129)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Dept"
        '
        'chkDept9
        '
        Me.chkDept9.AutoSize = True
        Me.chkDept9.Location = New System.Drawing.Point(261, 85)
        Me.chkDept9.Name = "chkDept9"
        Me.chkDept9.Size = New System.Drawing.Size(44, 17)
        Me.chkDept9.TabIndex = 8
        Me.chkDept9.Text = "009"
        Me.chkDept9.UseVisualStyleBackColor = True
        '
        'chkDept8
        '
        Me.chkDept8.AutoSize = True
        Me.chkDept8.Location = New System.Drawing.Point(261, 62)
        Me.chkDept8.Name = "chkDept8"
        Me.chkDept8.Size = New System.Drawing.Size(44, 17)
        Me.chkDept8.TabIndex = 7
        Me.chkDept8.Text = "008"
        Me.chkDept8.UseVisualStyleBackColor = True
        '
        'chkDept7
        '
        Me.chkDept7.AutoSize = True
        Me.chkDept7.Location = New System.Drawing.Point(261, 43)
        Me.chkDept7.Name = "chkDept7"
        Me.chkDept7.Size = New System.Drawing.Size(44, 17)
        Me.chkDept7.TabIndex = 6
        Me.chkDept7.Text = "007"
        Me.chkDept7.UseVisualStyleBackColor = True
        '
        'chkDept6
        '
        Me.chkDept6.AutoSize = True
        Me.chkDept6.Location = New System.Drawing.Point(261, 19)
        Me.chkDept6.Name = "chkDept6"
        Me.chkDept6.Size = New System.Drawing.Size(44, 17)
        Me.chkDept6.TabIndex = 5
        Me.chkDept6.Text = "006"
        Me.chkDept6.UseVisualStyleBackColor = True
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
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkStatus5)
        Me.GroupBox3.Controls.Add(Me.chkStatus4)
        Me.GroupBox3.Controls.Add(Me.chkStatus3)
        Me.GroupBox3.Controls.Add(Me.chkStatus2)
        Me.GroupBox3.Controls.Add(Me.chkStatus1)
        Me.GroupBox3.Controls.Add(Me.chkStatus0)
        Me.GroupBox3.Location = New System.Drawing.Point(410, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(252, 130)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Job Status"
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
        Me.GroupBox2.Location = New System.Drawing.Point(260, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(144, 130)
        Me.GroupBox2.TabIndex = 2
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
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(233, 130)
        Me.GroupBox1.TabIndex = 1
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
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader18})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(1207, 460)
        Me.ListView1.TabIndex = 1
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
        'frmJobView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1207, 664)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmJobView"
        Me.Text = "Query"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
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
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
    Friend WithEvents DTEndDate As Windows.Forms.DateTimePicker
    Friend WithEvents DTStartDate As Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents GroupBox2 As Windows.Forms.GroupBox
    Friend WithEvents chkCommonArea As Windows.Forms.CheckBox
    Friend WithEvents chkRoom As Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As Windows.Forms.GroupBox
    Friend WithEvents chkStatus5 As Windows.Forms.CheckBox
    Friend WithEvents chkStatus4 As Windows.Forms.CheckBox
    Friend WithEvents chkStatus3 As Windows.Forms.CheckBox
    Friend WithEvents chkStatus2 As Windows.Forms.CheckBox
    Friend WithEvents chkStatus1 As Windows.Forms.CheckBox
    Friend WithEvents chkStatus0 As Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As Windows.Forms.GroupBox
    Friend WithEvents chkDept9 As Windows.Forms.CheckBox
    Friend WithEvents chkDept8 As Windows.Forms.CheckBox
    Friend WithEvents chkDept7 As Windows.Forms.CheckBox
    Friend WithEvents chkDept6 As Windows.Forms.CheckBox
    Friend WithEvents chkDept5 As Windows.Forms.CheckBox
    Friend WithEvents chkDept4 As Windows.Forms.CheckBox
    Friend WithEvents chkDept3 As Windows.Forms.CheckBox
    Friend WithEvents chkDept2 As Windows.Forms.CheckBox
    Friend WithEvents chkDept1 As Windows.Forms.CheckBox
    Friend WithEvents ListView1 As Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As Windows.Forms.ColumnHeader
End Class
