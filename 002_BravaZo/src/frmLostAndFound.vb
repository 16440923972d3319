Public Class frmLostAndFound
    Inherits System.Windows.Forms.Form
End Class
