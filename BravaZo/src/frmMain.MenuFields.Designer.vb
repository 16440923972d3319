Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents QueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdhocMessagingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JobInputToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DivertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MobileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AssignRoomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdhocSpeedDialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScheduleJobToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DMLogToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DMCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RAAssignmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RADatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinenItemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LostAndFoundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblJobID As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserLoginToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PmsOptionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EscalationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CallPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpiryTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunnerAssignmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
End Class
