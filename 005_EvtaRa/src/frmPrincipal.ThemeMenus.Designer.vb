Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents mnbByScale As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbLabel As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbScaleRange As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbPropertiesLeg As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbMoveTop As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbMoveUp As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbMoveDown As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbMoveBottom As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbZoomActive As TD.SandBar.MenuButtonItem
    Friend WithEvents sbpMapa As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpTema As System.Windows.Forms.StatusBarPanel
    Friend WithEvents btPropertiesLeg As TD.SandBar.ButtonItem
    Friend WithEvents btScaleRange As TD.SandBar.ButtonItem
    Friend WithEvents btLabel As TD.SandBar.ButtonItem
    Friend WithEvents btByScale As TD.SandBar.ButtonItem
    Friend WithEvents btDisplay As TD.SandBar.ButtonItem
    Friend WithEvents btSee As TD.SandBar.ButtonItem
    Friend WithEvents btMoveTheme As TD.SandBar.DropDownMenuItem
    Friend WithEvents mnbMoveTopB As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbMoveUpB As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbMoveDownB As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbMoveBottomB As TD.SandBar.MenuButtonItem
    Friend WithEvents btZoomActive As TD.SandBar.ButtonItem
    Friend WithEvents mnbRename As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbStandartT As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbConnectionT As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbInsertT As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbViewT As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbWindowT As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbStatusBarT As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbCustomT As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbPrintT As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbAnnotationT As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbActiveThemeT As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbHeplT As TD.SandBar.MenuButtonItem
    Friend WithEvents hp As System.Windows.Forms.HelpProvider
    Friend WithEvents mnbPainel As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbSetMaximum As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbSetMinimum As TD.SandBar.MenuButtonItem
    Friend WithEvents btSetMaximum As TD.SandBar.ButtonItem
    Friend WithEvents btSetMinimum As TD.SandBar.ButtonItem
    Friend WithEvents mnLanguage As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbOptions As TD.SandBar.MenuBarItem
    Friend WithEvents mnbDataWindow As TD.SandBar.MenuButtonItem
    Friend WithEvents btDataWindow As TD.SandBar.ButtonItem
    Friend WithEvents mnbRedoView As TD.SandBar.MenuButtonItem
    Friend WithEvents btRedo As TD.SandBar.ButtonItem
    Friend WithEvents toolbarPalleteColor As TD.SandBar.ToolBar
    Friend WithEvents bt0_0_0 As TD.SandBar.ButtonItem
    Friend WithEvents bt0_0_255 As TD.SandBar.ButtonItem
    Friend WithEvents bt0_255_255 As TD.SandBar.ButtonItem
    Friend WithEvents bt255_255_255 As TD.SandBar.ButtonItem
    Friend WithEvents bt0_0_128 As TD.SandBar.ButtonItem
    Friend WithEvents bt0_128_128 As TD.SandBar.ButtonItem
    Friend WithEvents bt128_128_128 As TD.SandBar.ButtonItem

#End Region

End Class
