Imports System.Data.OleDb
Imports System.Math

Partial Public Class frmStilos
    Inherits System.Windows.Forms.Form

End Class
