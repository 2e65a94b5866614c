Partial Public Class frmStandard
    Inherits System.Windows.Forms.Form

#Region " Código gerado pelo Windows Form Designer "

    ''' <summary>
    ''' Builds the dialog. All controls are created in InitializeComponent, so none of the fields
    ''' below can be used before that call returns.
    ''' </summary>
    Public Sub New()
        ' The base Form constructor has to run before InitializeComponent adds controls to it.
        MyBase.New()

        'Esta chamada é requerida pelo Windows Form Designer.
        InitializeComponent()

        'Adicione qualquer inicialização após a chamada InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, and other managed objects
        ' must not be touched, so only the base class cleans up.
        If disposing Then
            ' components stays Nothing when the designer places no component that needs a
            ' container, and calling Dispose on it would then throw.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call comes last, so components are released before the form frees its handle
        ' and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' This form holds two ColorDialog fields, cd and ColorDialog1. Check which one a handler uses
    ''' before changing dialog settings such as custom colours.
    ''' </summary>
    Friend WithEvents cd As System.Windows.Forms.ColorDialog
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents tpAnn As System.Windows.Forms.TabPage
    Friend WithEvents btFonteClick As System.Windows.Forms.Button
    Friend WithEvents btThemeFonte As System.Windows.Forms.Button
    Friend WithEvents gb1 As System.Windows.Forms.GroupBox
    Friend WithEvents gb2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' FontDialog returns a System.Drawing.Font, while fClick and fTheme are stdole.StdFont. A font
    ''' chosen here must be converted before it is stored in those fields.
    ''' </summary>
    Friend WithEvents fd As System.Windows.Forms.FontDialog
    Friend WithEvents rtbClick As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbTheme As System.Windows.Forms.RichTextBox
#End Region


    ''' <summary>
    ''' Public field with no initializer, so it is 0 until something assigns it.
    ''' </summary>
    Public indice As Integer
    ''' <summary>
    ''' COM font type, not System.Drawing.Font. It is Nothing until assigned, so code that reads it
    ''' must handle Nothing.
    ''' </summary>
    Public fClick As stdole.StdFont
    ''' <summary>
    ''' Same type and rules as fClick. It is Nothing until assigned, and a separate object, so the
    ''' theme font and the click font can differ.
    ''' </summary>
    Public fTheme As stdole.StdFont
    ''' <summary>
    ''' Starts False on every new instance. Reading it after the dialog closes gives False unless
    ''' something set it to True while the dialog was open.
    ''' </summary>
    Public ok As Boolean = False
    ''' <summary>
    ''' Dim at class level makes this Private to the form. It starts False.
    ''' </summary>
    Dim checado As Boolean

End Class
