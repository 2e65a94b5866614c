Partial Public Class frmStiloTematico
    Inherits System.Windows.Forms.Form

End Class
