' Declares part of the main window form: two state fields, a set of menu, check box and status bar
' controls, and a constructor that builds the designer layout.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds a list-view column header and stays Nothing until something assigns it.
    ''' </summary>
    Dim m_SortingColumn As ColumnHeader
    Dim bFirstTime As Boolean = True

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these controls WithEvents lets Handles clauses in the class bind handlers to them,
    ''' and assigning a new control to one of these fields moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LanguageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ChineseSimplifiedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ChineseTraditionalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ChangePasswordToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteScheduleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LogToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents chkStatus6 As CheckBox
    Friend WithEvents ScheduleReportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents ConciergeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InventoryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel6 As ToolStripStatusLabel

    ''' <summary>
    ''' InitializeComponent creates these controls, so it must run before any code touches the
    ''' control fields, which are Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
