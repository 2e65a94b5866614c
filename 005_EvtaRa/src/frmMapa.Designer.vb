Partial Public Class frmMapa
    Inherits System.Windows.Forms.Form
#Region " Código gerado pelo Windows Form Designer "

    Friend WithEvents Map1 As AxMapObjectsLT2.AxMap
    Friend WithEvents dlgSalvarImagem As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PrintSetup As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents btESC As System.Windows.Forms.Button
    Friend WithEvents LabelLegenda As System.Windows.Forms.Label
    Friend WithEvents MenuBar1 As TD.SandBar.MenuBar
    Friend WithEvents mnFile As TD.SandBar.MenuBarItem
    Friend WithEvents mnNewMap As TD.SandBar.MenuButtonItem
    Friend WithEvents mnOpenMap As TD.SandBar.MenuButtonItem
    Friend WithEvents mnSaveMap As TD.SandBar.MenuButtonItem
    Friend WithEvents mnCopy As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExport As TD.SandBar.MenuButtonItem
    Friend WithEvents mnPrintSetup As TD.SandBar.MenuButtonItem
    Friend WithEvents mnPrintPreview As TD.SandBar.MenuButtonItem
    Friend WithEvents mnPrintMap As TD.SandBar.MenuButtonItem
    Friend WithEvents mnPrintVetorial As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExit As TD.SandBar.MenuButtonItem
    Friend WithEvents mnConection As TD.SandBar.MenuBarItem
    Friend WithEvents mnNewConection As TD.SandBar.MenuButtonItem
    Friend WithEvents mnAddLayer As TD.SandBar.MenuButtonItem
    Friend WithEvents mnAddImage As TD.SandBar.MenuButtonItem
    Friend WithEvents mnAddLabel As TD.SandBar.MenuButtonItem
    Friend WithEvents mnRemoveLayer As TD.SandBar.MenuButtonItem
    Friend WithEvents mnView As TD.SandBar.MenuBarItem
    Friend WithEvents mnUndo As TD.SandBar.MenuButtonItem
    Friend WithEvents mnInformation As TD.SandBar.MenuButtonItem
    Friend WithEvents mnPointer As TD.SandBar.MenuButtonItem
    Friend WithEvents mnZoomIn As TD.SandBar.MenuButtonItem
    Friend WithEvents mnZoomOut As TD.SandBar.MenuButtonItem
    Friend WithEvents mnMoveMap As TD.SandBar.MenuButtonItem
    Friend WithEvents mnFullExtent As TD.SandBar.MenuButtonItem
    Friend WithEvents mnZoomByClick As TD.SandBar.MenuButtonItem
    Friend WithEvents mnLegend As TD.SandBar.MenuButtonItem
    Friend WithEvents mnScale As TD.SandBar.MenuButtonItem
    Friend WithEvents mnToolbars As TD.SandBar.MenuButtonItem
    Friend WithEvents MenuItem23 As TD.SandBar.MenuButtonItem
    Friend WithEvents MenuItem24 As TD.SandBar.MenuButtonItem
    Friend WithEvents MenuItem25 As TD.SandBar.MenuButtonItem
    Friend WithEvents MenuItem26 As TD.SandBar.MenuButtonItem
    Friend WithEvents MenuItem28 As TD.SandBar.MenuButtonItem
    Friend WithEvents MenuItem29 As TD.SandBar.MenuButtonItem
    Friend WithEvents MenuItem31 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnInsert As TD.SandBar.MenuBarItem
    Friend WithEvents mnMeasure As TD.SandBar.MenuButtonItem
    Friend WithEvents mnRadius As TD.SandBar.MenuButtonItem
    Friend WithEvents mnResetMeasure As TD.SandBar.MenuButtonItem
    Friend WithEvents mnResetRadius As TD.SandBar.MenuButtonItem
    Friend WithEvents mnText As TD.SandBar.MenuButtonItem
    Friend WithEvents mnCircle As TD.SandBar.MenuButtonItem
    Friend WithEvents mnRect As TD.SandBar.MenuButtonItem
    Friend WithEvents mnLine As TD.SandBar.MenuButtonItem
    Friend WithEvents mnPoint As TD.SandBar.MenuButtonItem
    Friend WithEvents mnClearText As TD.SandBar.MenuButtonItem
#End Region

End Class
