Partial Public Class frmMapa
    Inherits System.Windows.Forms.Form

End Class
