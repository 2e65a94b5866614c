' Declares, as fields of a Windows Forms form, its SandBar menu bar, toolbars, menu and button
' items, combo box items, status bar and panels, an image list and a color dialog, along with two
' public fields. Every control field is Friend WithEvents, so any Handles clause in the class can
' bind to its events and any code in the assembly can reach it. Besides the controls, medida and
' nomeatual are the only state, and both are Public and so writable by any code holding the form.
' Option Strict Off lets code in this class use late binding and implicit narrowing conversions,
' while Option Explicit On still requires every variable to be declared.
Option Strict Off
Option Explicit On
Imports MapObjectsLT2
Imports TD.SandBar
Imports System.Data.OleDb
Imports System.Design
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.DirectoryServices

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves its Handles
    ''' subscriptions from the old instance to the new one, so handlers keep firing after a control
    ''' is replaced; while a field is Nothing, no handler for it can run.
    ''' </summary>
    Friend WithEvents btO_191_0 As TD.SandBar.ButtonItem
    Friend WithEvents bt128_64_0 As TD.SandBar.ButtonItem
    Friend WithEvents bt221_238_255 As TD.SandBar.ButtonItem
    Friend WithEvents bt255_255_128 As TD.SandBar.ButtonItem
    Friend WithEvents mnbColorT As TD.SandBar.MenuButtonItem
    Friend WithEvents cd As System.Windows.Forms.ColorDialog
    Friend WithEvents btAllColors As TD.SandBar.ButtonItem
    Friend WithEvents tbReserva As TD.SandBar.ToolBar
    Friend WithEvents mnbApagaText As TD.SandBar.MenuButtonItem
    Friend WithEvents btThemeAnn As TD.SandBar.ButtonItem
    Friend WithEvents btClickAnnotation As TD.SandBar.ButtonItem
    Friend WithEvents cbTamanho As TD.SandBar.ComboBoxItem
    Friend WithEvents cbCampoItem As TD.SandBar.ComboBoxItem
    Friend WithEvents toolbarCampo As TD.SandBar.ToolBar
    Friend WithEvents mnbStandard As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbThemeAnn As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbClikAnnotation As TD.SandBar.MenuButtonItem
    Friend WithEvents btExtents As TD.SandBar.ButtonItem
    Friend WithEvents mnbExtents As TD.SandBar.MenuButtonItem
    Friend WithEvents btSaveExtent As TD.SandBar.ButtonItem
    Friend WithEvents mnRecoverExtent As TD.SandBar.MenuButtonItem
    ''' <summary>
    ''' Together with mnExtent11 through mnExtent0 further down, this gives twenty MenuButtonItem
    ''' fields numbered 0 to 19 with no gaps, declared in descending order.
    ''' </summary>
    Friend WithEvents mnExtent19 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent18 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent17 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent16 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnSaveExtent As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent15 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent14 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent13 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent12 As TD.SandBar.MenuButtonItem
    Friend WithEvents SandBarManager1 As TD.SandBar.SandBarManager
    Friend WithEvents leftSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents rightSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents bottomSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents topSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents MenuBar1 As TD.SandBar.MenuBar
    Friend WithEvents mnExtent11 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent10 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent9 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent8 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent7 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent6 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent5 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent4 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent3 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent2 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent1 As TD.SandBar.MenuButtonItem
    Friend WithEvents mnExtent0 As TD.SandBar.MenuButtonItem
    Friend WithEvents btOutline As TD.SandBar.ButtonItem
    Friend WithEvents btFill As TD.SandBar.ButtonItem
    ''' <summary>
    ''' StatusBar1 is declared with five StatusBarPanel fields, StatusBarPanel1 to StatusBarPanel5,
    ''' whose declaration order here (1, 3, 2, 4, 5) does not follow their numbering, so that order
    ''' should not be used to find a panel.
    ''' </summary>
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents ilColors As System.Windows.Forms.ImageList
    Friend WithEvents bt0_128_0 As TD.SandBar.ButtonItem
    Friend WithEvents bt0_255_0 As TD.SandBar.ButtonItem
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mnbView As TD.SandBar.MenuBarItem
    Friend WithEvents bt192_192_192 As TD.SandBar.ButtonItem
    Friend WithEvents bt255_255_0 As TD.SandBar.ButtonItem
    Friend WithEvents mnbRemoveLayer As TD.SandBar.MenuButtonItem
    Friend WithEvents bt255_0_0 As TD.SandBar.ButtonItem
    Friend WithEvents mnbAddLabel As TD.SandBar.MenuButtonItem
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents bt128_128_0 As TD.SandBar.ButtonItem
    Friend WithEvents mnbAddImage As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbAddLayer As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbExit As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbPrintVetorial As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbPrintMap As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbPrintPreview As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbPrintSetup As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbExport As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbCopy As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbFile As TD.SandBar.MenuBarItem
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents bt255_0_255 As TD.SandBar.ButtonItem
    Friend WithEvents bt128_0_128 As TD.SandBar.ButtonItem
    Friend WithEvents StatusBarPanel5 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents bt128_0_0 As TD.SandBar.ButtonItem

    'Requerido para el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

#End Region

#Region " Region's declarations"

    ''' <summary>
    ''' As an uninitialized Public Double, medida holds 0.0 until some code assigns it, and any code
    ''' with a reference to the form can overwrite it.
    ''' </summary>
    Public medida As Double

    ''' <summary>
    ''' As an uninitialized String, nomeatual is Nothing, not an empty string, until assigned, so
    ''' calling a String instance method on it before then throws a NullReferenceException.
    ''' </summary>
    Public nomeatual As String


    ''-------------------------------------MEnssagens de Erro dos Modulo

#End Region


End Class
