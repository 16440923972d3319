<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmReportMenu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportMenu))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DTStartDate = New System.Windows.Forms.DateTimePicker()
        Me.DTStartTime = New System.Windows.Forms.DateTimePicker()
        Me.DTEndDate = New System.Windows.Forms.DateTimePicker()
        Me.DTEndTime = New System.Windows.Forms.DateTimePicker()
        Me.cboReport = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Start Date"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "End Date"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Report"
        Me.DTStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DTStartDate.Location = New System.Drawing.Point(90, 12)
        Me.DTStartDate.Name = "DTStartDate"
        Me.DTStartDate.Size = New System.Drawing.Size(120, 20)
        Me.DTStartTime.Location = New System.Drawing.Point(220, 12)
        Me.DTStartTime.Name = "DTStartTime"
        Me.DTStartTime.Size = New System.Drawing.Size(100, 20)
        Me.DTEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DTEndDate.Location = New System.Drawing.Point(90, 44)
        Me.DTEndDate.Name = "DTEndDate"
        Me.DTEndDate.Size = New System.Drawing.Size(120, 20)
        Me.DTEndTime.Location = New System.Drawing.Point(220, 44)
        Me.DTEndTime.Name = "DTEndTime"
        Me.DTEndTime.Size = New System.Drawing.Size(100, 20)
        Me.cboReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReport.Location = New System.Drawing.Point(90, 76)
        Me.cboReport.Name = "cboReport"
        Me.cboReport.Size = New System.Drawing.Size(230, 21)
        Me.Button1.Location = New System.Drawing.Point(245, 110)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 26)
        Me.Button1.Text = "Print"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmReportMenu
        '
        Me.ClientSize = New System.Drawing.Size(336, 148)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.Label2, Me.Label3, Me.DTStartDate, Me.DTStartTime, Me.DTEndDate, Me.DTEndTime, Me.cboReport, Me.Button1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmReportMenu"
        Me.Text = "Print Report"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DTStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTEndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboReport As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
