Imports System.Drawing.Printing
Imports System.Data.OleDb


Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "Menus e Toolbars"

#Region "Botões de Propriedades"

#End Region


#End Region


End Class
