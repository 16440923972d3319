Public Class frmCallPath
    Inherits System.Windows.Forms.Form
End Class
