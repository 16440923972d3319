Public Class frmViewMessage
    Inherits frmCourtesy
End Class
