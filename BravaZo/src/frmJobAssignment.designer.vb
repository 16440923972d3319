<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJobAssignment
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
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lstExt As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lstCallPathDetail As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboPager As System.Windows.Forms.ComboBox
    Friend WithEvents cboJobType As System.Windows.Forms.ComboBox
    Friend WithEvents cboRoom As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cboPagerByCode As System.Windows.Forms.ComboBox
    Friend WithEvents cboRoomByCode As System.Windows.Forms.ComboBox
    Friend WithEvents cboJobCodeByCode As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents cboPagerByCode3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboPagerByCode2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboJobCodeByCode3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboJobCodeByCode2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboProperty As System.Windows.Forms.ComboBox
    Friend WithEvents cboFloor As System.Windows.Forms.ComboBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents lstExtByJob As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstByCode As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstByLocation As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblIDExtByCode As System.Windows.Forms.Label
    Friend WithEvents lblIDCodeOnly As System.Windows.Forms.Label
    Friend WithEvents lblIDByLocation As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents lstCallPathDetail2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader29 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader30 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents lstCallPathDetail3 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader31 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader32 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader33 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader34 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader35 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents lstCallPathDetail4 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader36 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader37 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader38 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader39 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader40 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage7 As Windows.Forms.TabPage
    Friend WithEvents GroupBox14 As Windows.Forms.GroupBox
    Friend WithEvents lstPmsi As Windows.Forms.ListView
    Friend WithEvents ColumnHeader41 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader42 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader43 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader44 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader45 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader46 As Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox13 As Windows.Forms.GroupBox
    Friend WithEvents txtVIP As Windows.Forms.TextBox
    Friend WithEvents Label16 As Windows.Forms.Label
    Friend WithEvents cboPmsiType As Windows.Forms.ComboBox
    Friend WithEvents cboRoomPmsi As Windows.Forms.ComboBox
    Friend WithEvents cboPager3 As Windows.Forms.ComboBox
    Friend WithEvents Label13 As Windows.Forms.Label
    Friend WithEvents Label14 As Windows.Forms.Label
    Friend WithEvents Label15 As Windows.Forms.Label
    Friend WithEvents Button7 As Windows.Forms.Button
    Friend WithEvents Button21 As Windows.Forms.Button
    Friend WithEvents Button22 As Windows.Forms.Button
    Friend WithEvents Button23 As Windows.Forms.Button
    Friend WithEvents lblIDPmsi As Windows.Forms.Label
    Friend WithEvents TabPage5 As Windows.Forms.TabPage
    Friend WithEvents GroupBox16 As Windows.Forms.GroupBox
    Friend WithEvents lstCallPathDetail5 As Windows.Forms.ListView
    Friend WithEvents ColumnHeader47 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader48 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader49 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader50 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader51 As Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox15 As Windows.Forms.GroupBox
    Friend WithEvents cboFloor2 As Windows.Forms.ComboBox
    Friend WithEvents cboJobTypeLocation As Windows.Forms.ComboBox
    Friend WithEvents cboPager4 As Windows.Forms.ComboBox
    Friend WithEvents Label17 As Windows.Forms.Label
    Friend WithEvents Label18 As Windows.Forms.Label
    Friend WithEvents Label19 As Windows.Forms.Label
    Friend WithEvents GroupBox17 As Windows.Forms.GroupBox
    Friend WithEvents lstByLocationJobType As Windows.Forms.ListView
    Friend WithEvents ColumnHeader52 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader53 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader54 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader55 As Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader56 As Windows.Forms.ColumnHeader
    Friend WithEvents Label20 As Windows.Forms.Label
    Friend WithEvents ColumnHeader57 As Windows.Forms.ColumnHeader
    Friend WithEvents lblIDByLocationJobType As Windows.Forms.Label
    Friend WithEvents cboProperty2 As Windows.Forms.ComboBox
    Friend WithEvents Button27 As Windows.Forms.Button
    Friend WithEvents Button26 As Windows.Forms.Button
    Friend WithEvents Button25 As Windows.Forms.Button
    Friend WithEvents Button24 As Windows.Forms.Button
    Friend WithEvents Button28 As Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'Six tabs in the order TabControl1_SelectedIndexChanged reads them; each has a detail box,
    'a call path box (not the PMSi tab), a listing box, its buttons and a hidden ID label.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJobAssignment))
        Dim PathCols As String() = {"idx", "Level", "Start Time", "End Time", "Receiver"}
        Dim PathWidths As Integer() = {40, 50, 90, 90, 120}
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPage1: job type + room
        '
        Me.TabPage1 = New TabPage() : Me.GroupBox1 = New GroupBox() : Me.GroupBox2 = New GroupBox() : Me.GroupBox3 = New GroupBox() : Me.lblID = New Label()
        Me.Label1 = New Label() : Me.Label2 = New Label() : Me.Label3 = New Label()
        Me.cboRoom = New ComboBox() : Me.cboJobType = New ComboBox() : Me.cboPager = New ComboBox()
        Me.lstExt = New ListView() : Me.lstCallPathDetail = New ListView()
        Me.Button1 = New Button() : Me.Button2 = New Button() : Me.Button3 = New Button() : Me.Button4 = New Button() : Me.Button5 = New Button() : Me.Button6 = New Button()
        Me.ColumnHeader1 = New ColumnHeader() : Me.ColumnHeader2 = New ColumnHeader() : Me.ColumnHeader3 = New ColumnHeader() : Me.ColumnHeader4 = New ColumnHeader() : Me.ColumnHeader5 = New ColumnHeader()
        Me.ColumnHeader6 = New ColumnHeader() : Me.ColumnHeader7 = New ColumnHeader() : Me.ColumnHeader8 = New ColumnHeader() : Me.ColumnHeader9 = New ColumnHeader() : Me.ColumnHeader10 = New ColumnHeader()
        Page(Me.TabPage1, "(3) By JobType + Room", Me.GroupBox1, Me.GroupBox2, Me.GroupBox3, Me.lblID)
        Row(Me.GroupBox1, 0, Me.Label1, "Room", Me.cboRoom)
        Row(Me.GroupBox1, 1, Me.Label2, "Job Type", Me.cboJobType)
        Row(Me.GroupBox1, 2, Me.Label3, "Call Path", Me.cboPager)
        Cols(Me.GroupBox2, Me.lstCallPathDetail, {Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10}, PathCols, PathWidths)
        Cols(Me.GroupBox3, Me.lstExt, {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5}, {"idx", "Room", "Job Type", "Call Path", "ID"}, {40, 80, 100, 200, 0})
        Buttons(Me.TabPage1, {Me.Button1, Me.Button2, Me.Button3, Me.Button4, Me.Button5, Me.Button6}, {"Add", "Update", "Delete", "Print by Room", "Print by Job", "Batch Create/Update"})
        '
        'TabPage2: job code + room
        '
        Me.TabPage2 = New TabPage() : Me.GroupBox4 = New GroupBox() : Me.GroupBox10 = New GroupBox() : Me.GroupBox5 = New GroupBox() : Me.lblIDExtByCode = New Label()
        Me.Label5 = New Label() : Me.Label6 = New Label() : Me.Label4 = New Label()
        Me.cboJobCodeByCode = New ComboBox() : Me.cboRoomByCode = New ComboBox() : Me.cboPagerByCode = New ComboBox()
        Me.lstExtByJob = New ListView() : Me.lstCallPathDetail2 = New ListView()
        Me.Button10 = New Button() : Me.Button9 = New Button() : Me.Button8 = New Button() : Me.Button11 = New Button() : Me.Button12 = New Button()
        Me.ColumnHeader11 = New ColumnHeader() : Me.ColumnHeader12 = New ColumnHeader() : Me.ColumnHeader13 = New ColumnHeader() : Me.ColumnHeader14 = New ColumnHeader() : Me.ColumnHeader15 = New ColumnHeader()
        Me.ColumnHeader26 = New ColumnHeader() : Me.ColumnHeader27 = New ColumnHeader() : Me.ColumnHeader28 = New ColumnHeader() : Me.ColumnHeader29 = New ColumnHeader() : Me.ColumnHeader30 = New ColumnHeader()
        Page(Me.TabPage2, "(2) By JobCode + Room", Me.GroupBox4, Me.GroupBox10, Me.GroupBox5, Me.lblIDExtByCode)
        Row(Me.GroupBox4, 0, Me.Label5, "Job Code", Me.cboJobCodeByCode)
        Row(Me.GroupBox4, 1, Me.Label6, "Room", Me.cboRoomByCode)
        Row(Me.GroupBox4, 2, Me.Label4, "Call Path", Me.cboPagerByCode)
        Cols(Me.GroupBox10, Me.lstCallPathDetail2, {Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader29, Me.ColumnHeader30}, PathCols, PathWidths)
        Cols(Me.GroupBox5, Me.lstExtByJob, {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15}, {"idx", "ID", "Room", "Job Code", "Call Path"}, {40, 0, 80, 100, 200})
        Buttons(Me.TabPage2, {Me.Button10, Me.Button9, Me.Button8, Me.Button11, Me.Button12}, {"Add", "Update", "Delete", "Print", "Batch Create/Update"})
        '
        'TabPage3: job code only
        '
        Me.TabPage3 = New TabPage() : Me.GroupBox6 = New GroupBox() : Me.GroupBox11 = New GroupBox() : Me.GroupBox7 = New GroupBox() : Me.lblIDCodeOnly = New Label()
        Me.Label8 = New Label() : Me.Label7 = New Label() : Me.Label9 = New Label()
        Me.cboJobCodeByCode3 = New ComboBox() : Me.cboProperty = New ComboBox() : Me.cboPagerByCode3 = New ComboBox()
        Me.lstByCode = New ListView() : Me.lstCallPathDetail3 = New ListView()
        Me.Button16 = New Button() : Me.Button15 = New Button() : Me.Button14 = New Button() : Me.Button13 = New Button()
        Me.ColumnHeader16 = New ColumnHeader() : Me.ColumnHeader17 = New ColumnHeader() : Me.ColumnHeader18 = New ColumnHeader() : Me.ColumnHeader19 = New ColumnHeader() : Me.ColumnHeader20 = New ColumnHeader()
        Me.ColumnHeader31 = New ColumnHeader() : Me.ColumnHeader32 = New ColumnHeader() : Me.ColumnHeader33 = New ColumnHeader() : Me.ColumnHeader34 = New ColumnHeader() : Me.ColumnHeader35 = New ColumnHeader()
        Page(Me.TabPage3, "(1) By JobCode Only", Me.GroupBox6, Me.GroupBox11, Me.GroupBox7, Me.lblIDCodeOnly)
        Row(Me.GroupBox6, 0, Me.Label8, "Job Code", Me.cboJobCodeByCode3)
        Row(Me.GroupBox6, 1, Me.Label7, "Property", Me.cboProperty)
        Row(Me.GroupBox6, 2, Me.Label9, "Call Path", Me.cboPagerByCode3)
        Cols(Me.GroupBox11, Me.lstCallPathDetail3, {Me.ColumnHeader31, Me.ColumnHeader32, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35}, PathCols, PathWidths)
        Cols(Me.GroupBox7, Me.lstByCode, {Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20}, {"idx", "ID", "Job Code", "Call Path", "Property"}, {40, 0, 100, 200, 120})
        Buttons(Me.TabPage3, {Me.Button16, Me.Button15, Me.Button14, Me.Button13}, {"Add", "Update", "Delete", "Print"})
        '
        'TabPage4: floor + job code
        '
        Me.TabPage4 = New TabPage() : Me.GroupBox8 = New GroupBox() : Me.GroupBox12 = New GroupBox() : Me.GroupBox9 = New GroupBox() : Me.lblIDByLocation = New Label()
        Me.Label10 = New Label() : Me.Label11 = New Label() : Me.Label12 = New Label()
        Me.cboJobCodeByCode2 = New ComboBox() : Me.cboFloor = New ComboBox() : Me.cboPagerByCode2 = New ComboBox()
        Me.lstByLocation = New ListView() : Me.lstCallPathDetail4 = New ListView()
        Me.Button20 = New Button() : Me.Button19 = New Button() : Me.Button18 = New Button() : Me.Button17 = New Button()
        Me.ColumnHeader21 = New ColumnHeader() : Me.ColumnHeader22 = New ColumnHeader() : Me.ColumnHeader23 = New ColumnHeader() : Me.ColumnHeader24 = New ColumnHeader() : Me.ColumnHeader25 = New ColumnHeader()
        Me.ColumnHeader36 = New ColumnHeader() : Me.ColumnHeader37 = New ColumnHeader() : Me.ColumnHeader38 = New ColumnHeader() : Me.ColumnHeader39 = New ColumnHeader() : Me.ColumnHeader40 = New ColumnHeader()
        Page(Me.TabPage4, "(1) By Location", Me.GroupBox8, Me.GroupBox12, Me.GroupBox9, Me.lblIDByLocation)
        Row(Me.GroupBox8, 0, Me.Label10, "Job Code", Me.cboJobCodeByCode2)
        Row(Me.GroupBox8, 1, Me.Label11, "Floor", Me.cboFloor)
        Row(Me.GroupBox8, 2, Me.Label12, "Call Path", Me.cboPagerByCode2)
        Cols(Me.GroupBox12, Me.lstCallPathDetail4, {Me.ColumnHeader36, Me.ColumnHeader37, Me.ColumnHeader38, Me.ColumnHeader39, Me.ColumnHeader40}, PathCols, PathWidths)
        Cols(Me.GroupBox9, Me.lstByLocation, {Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25}, {"idx", "ID", "Floor", "Job Code", "Call Path"}, {40, 0, 80, 100, 200})
        Buttons(Me.TabPage4, {Me.Button20, Me.Button19, Me.Button18, Me.Button17}, {"Add", "Update", "Delete", "Print"})
        '
        'TabPage7: PMSi notify
        '
        Me.TabPage7 = New TabPage() : Me.GroupBox13 = New GroupBox() : Me.GroupBox14 = New GroupBox() : Me.lblIDPmsi = New Label()
        Me.Label15 = New Label() : Me.Label14 = New Label() : Me.Label16 = New Label() : Me.Label13 = New Label()
        Me.cboRoomPmsi = New ComboBox() : Me.cboPmsiType = New ComboBox() : Me.txtVIP = New TextBox() : Me.cboPager3 = New ComboBox()
        Me.lstPmsi = New ListView()
        Me.Button23 = New Button() : Me.Button22 = New Button() : Me.Button21 = New Button() : Me.Button7 = New Button() : Me.Button28 = New Button()
        Me.ColumnHeader41 = New ColumnHeader() : Me.ColumnHeader42 = New ColumnHeader() : Me.ColumnHeader43 = New ColumnHeader() : Me.ColumnHeader44 = New ColumnHeader() : Me.ColumnHeader45 = New ColumnHeader() : Me.ColumnHeader46 = New ColumnHeader()
        Page(Me.TabPage7, "PMSi Notify", Me.GroupBox13, Nothing, Me.GroupBox14, Me.lblIDPmsi)
        Row(Me.GroupBox13, 0, Me.Label15, "Room", Me.cboRoomPmsi)
        Row(Me.GroupBox13, 1, Me.Label14, "Type", Me.cboPmsiType)
        Row(Me.GroupBox13, 2, Me.Label16, "VIP", Me.txtVIP)
        Row(Me.GroupBox13, 3, Me.Label13, "Call Path", Me.cboPager3)
        Cols(Me.GroupBox14, Me.lstPmsi, {Me.ColumnHeader41, Me.ColumnHeader42, Me.ColumnHeader43, Me.ColumnHeader44, Me.ColumnHeader45, Me.ColumnHeader46}, {"idx", "ID", "Room", "Type", "VIP", "Call Path"}, {40, 0, 80, 100, 80, 200})
        Buttons(Me.TabPage7, {Me.Button23, Me.Button22, Me.Button21, Me.Button7, Me.Button28}, {"Add", "Update", "Delete", "Print", "Batch Create/Update"})
        '
        'TabPage5: floor + job type
        '
        Me.TabPage5 = New TabPage() : Me.GroupBox15 = New GroupBox() : Me.GroupBox16 = New GroupBox() : Me.GroupBox17 = New GroupBox() : Me.lblIDByLocationJobType = New Label()
        Me.Label20 = New Label() : Me.Label19 = New Label() : Me.Label18 = New Label() : Me.Label17 = New Label()
        Me.cboProperty2 = New ComboBox() : Me.cboJobTypeLocation = New ComboBox() : Me.cboFloor2 = New ComboBox() : Me.cboPager4 = New ComboBox()
        Me.lstByLocationJobType = New ListView() : Me.lstCallPathDetail5 = New ListView()
        Me.Button24 = New Button() : Me.Button25 = New Button() : Me.Button26 = New Button() : Me.Button27 = New Button()
        Me.ColumnHeader52 = New ColumnHeader() : Me.ColumnHeader53 = New ColumnHeader() : Me.ColumnHeader54 = New ColumnHeader() : Me.ColumnHeader55 = New ColumnHeader() : Me.ColumnHeader56 = New ColumnHeader() : Me.ColumnHeader57 = New ColumnHeader()
        Me.ColumnHeader47 = New ColumnHeader() : Me.ColumnHeader48 = New ColumnHeader() : Me.ColumnHeader49 = New ColumnHeader() : Me.ColumnHeader50 = New ColumnHeader() : Me.ColumnHeader51 = New ColumnHeader()
        Page(Me.TabPage5, "(2) By Location JobType", Me.GroupBox15, Me.GroupBox16, Me.GroupBox17, Me.lblIDByLocationJobType)
        Row(Me.GroupBox15, 0, Me.Label20, "Property", Me.cboProperty2)
        Row(Me.GroupBox15, 1, Me.Label19, "Job Type", Me.cboJobTypeLocation)
        Row(Me.GroupBox15, 2, Me.Label18, "Floor", Me.cboFloor2)
        Row(Me.GroupBox15, 3, Me.Label17, "Call Path", Me.cboPager4)
        Cols(Me.GroupBox16, Me.lstCallPathDetail5, {Me.ColumnHeader47, Me.ColumnHeader48, Me.ColumnHeader49, Me.ColumnHeader50, Me.ColumnHeader51}, PathCols, PathWidths)
        Cols(Me.GroupBox17, Me.lstByLocationJobType, {Me.ColumnHeader52, Me.ColumnHeader53, Me.ColumnHeader54, Me.ColumnHeader55, Me.ColumnHeader56, Me.ColumnHeader57}, {"idx", "ID", "Floor", "Job Type", "Call Path", "Property"}, {40, 0, 80, 100, 200, 120})
        Buttons(Me.TabPage5, {Me.Button24, Me.Button25, Me.Button26, Me.Button27}, {"Add", "Update", "Delete", "Print"})
        '
        'TabControl1
        '
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'frmJobAssignment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmJobAssignment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Job Assignment"
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>Adds a tab page with its detail box, call path box (if any), listing box and hidden ID label.</summary>
    Private Sub Page(page As TabPage, text As String, detail As GroupBox, path As GroupBox, list As GroupBox, id As Label)
        page.Text = text : page.UseVisualStyleBackColor = True
        detail.Text = "Details" : detail.SetBounds(6, 6, 330, 140)
        id.Visible = False : id.SetBounds(250, 0, 60, 13) : detail.Controls.Add(id)
        page.Controls.Add(detail)
        If path IsNot Nothing Then path.Text = "Call Path" : path.SetBounds(480, 6, 390, 190) : path.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right : page.Controls.Add(path)
        list.Text = "Listing" : list.SetBounds(6, 200, 864, 366) : list.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        page.Controls.Add(list)
        Me.TabControl1.TabPages.Add(page)
    End Sub

    ''' <summary>One caption and its input on line n of a detail box.</summary>
    Private Sub Row(box As GroupBox, n As Integer, caption As Label, text As String, input As Control)
        caption.Text = text : caption.AutoSize = True : caption.Location = New Point(12, 24 + n * 28)
        input.SetBounds(100, 20 + n * 28, 210, 21)
        box.Controls.Add(caption) : box.Controls.Add(input)
    End Sub

    ''' <summary>A details list filling its box, with the given columns.</summary>
    Private Sub Cols(box As GroupBox, lst As ListView, headers As ColumnHeader(), texts As String(), widths As Integer())
        For i As Integer = 0 To headers.Length - 1
            headers(i).Text = texts(i) : headers(i).Width = widths(i)
        Next
        lst.Columns.AddRange(headers)
        lst.View = View.Details : lst.FullRowSelect = True : lst.GridLines = True : lst.HideSelection = False
        lst.Dock = DockStyle.Fill
        box.Controls.Add(lst)
    End Sub

    ''' <summary>A column of buttons to the right of the detail box.</summary>
    Private Sub Buttons(page As TabPage, list As Button(), texts As String())
        For i As Integer = 0 To list.Length - 1
            list(i).Text = texts(i) : list(i).SetBounds(342, 10 + i * 31, 130, 27) : list(i).UseVisualStyleBackColor = True
            page.Controls.Add(list(i))
        Next
    End Sub
    Dim m_SortingColumn As ColumnHeader
End Class
