Public Class frmReportMenu
    Inherits System.Windows.Forms.Form
End Class
