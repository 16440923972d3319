''' <summary>
''' The job detail view: frmCourtesy's "Job Detail" tab without its courtesy survey tab.
''' ShowMessageDetail (from frmCourtesy) loads the job and shows the form.
''' </summary>
Public Class frmViewMessage
    Inherits frmCourtesy

    Public Sub New()
        TabControl1.TabPages.Remove(TabPage2)
    End Sub
End Class
