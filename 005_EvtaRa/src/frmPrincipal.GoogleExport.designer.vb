Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnbExportGoogle As TD.SandBar.MenuButtonItem
    Friend WithEvents btExportGoogle As TD.SandBar.ButtonItem

End Class
