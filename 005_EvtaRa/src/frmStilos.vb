' Builds a style editor for a MapObjects LT symbol. The constructor copies the given symbol into a
' new Symbol held in simbolo, so edits made there leave the caller's object untouched. It then
' shows only the group box for that symbol's type and loads its controls from the source symbol,
' turning OLE colour integers into .NET colours along the way. Option Strict Off lets the code
' assign symbol properties to control values without explicit casts. Dispose releases the
' component container when the form is closed.
Option Strict Off
Option Explicit On

Imports System.Drawing.Imaging
Imports System
Imports System.Drawing
Imports Microsoft.VisualBasic
Imports MapObjectsLT2
Imports System.Data.OleDb
Imports System.Math
Partial Public Class frmStilos
    Inherits System.Windows.Forms.Form

    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxfs3 As System.Windows.Forms.PictureBox
    Friend WithEvents Panelstylepoint As System.Windows.Forms.Panel
    Friend WithEvents Panelsp1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panelsp3 As System.Windows.Forms.Panel
    Friend WithEvents Panelfs5 As System.Windows.Forms.Panel
    Friend WithEvents Panelsp2 As System.Windows.Forms.Panel
    Friend WithEvents Panelsp4 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panelfs1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxfs1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panelfs2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxfs2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panelfs4 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxfs4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxfs6 As System.Windows.Forms.PictureBox
    Friend WithEvents Panelfs8 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxfs8 As System.Windows.Forms.PictureBox
    Friend WithEvents Panelfs3 As System.Windows.Forms.Panel
    Friend WithEvents cbOutline As System.Windows.Forms.CheckBox
    Friend WithEvents Panelfs6 As System.Windows.Forms.Panel
    Friend WithEvents nudWeightArea As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxcolorarea As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxfs7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxsp1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxsp2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxsp3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxsp4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Panelfs7 As System.Windows.Forms.Panel
    Friend WithEvents PanelStyle As System.Windows.Forms.Panel
    Friend WithEvents Panelln5 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxlt5 As System.Windows.Forms.PictureBox
    Friend WithEvents Panelln4 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxlt4 As System.Windows.Forms.PictureBox
    Friend WithEvents Panelln3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxlt3 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panelln1 As System.Windows.Forms.Panel
    Friend WithEvents Panelfillstyle As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxcolorfill As System.Windows.Forms.PictureBox
    Friend WithEvents Buttonfillstyle As System.Windows.Forms.Button
    Friend WithEvents Buttondownfill As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents gbArea As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxlt1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panelln2 As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxlt2 As System.Windows.Forms.PictureBox
    Friend WithEvents txtboxRotation As System.Windows.Forms.TextBox
    Friend WithEvents nudWeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbOutlinePoint As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBoxcolorline As System.Windows.Forms.PictureBox
    Friend WithEvents Panelsp5 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxsp5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ButtonStyle As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxfs5 As System.Windows.Forms.PictureBox
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents Buttondownstyle As System.Windows.Forms.Button

    ''' <summary>
    ''' Container for designer-created components; Dispose releases it only when disposing is True.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Public indice As Integer
    Public layindice As Integer
    ''' <summary>
    ''' Starts False; nothing in the constructor changes it.
    ''' </summary>
    Public ok As Boolean = False
    Public apply As Boolean
    Public vindobotao As String
    Public simbolo As MapObjectsLT2.Symbol
    Public simbolo2 As MapObjectsLT2.Symbol
    Public linha As MapObjectsLT2.Line
    Public retangulo As MapObjectsLT2.Rectangle
    Public ponto As MapObjectsLT2.Point
    Public r, g, b As Single
    Public cor As System.Drawing.Color
    ''' <summary>
    ''' These flags all start True and the constructor leaves them unchanged.
    ''' </summary>
    Public primeira As Boolean = True
    Public pri1 As Boolean = True
    Public pri2 As Boolean = True
    Public pri3 As Boolean = True
    Public pri4 As Boolean = True
    Public pri5 As Boolean = True
    Public indicedomomento As Integer
    Public contaload As Integer
    Public nomedafonte As String
    Public caracterindex As Integer
    Public simbolofinal As MapObjectsLT2.Symbol
    ''' <summary>
    ''' VB array bounds are upper indices, so this holds four slots, 0 to 3. The constructor reads
    ''' slots 1 to 3 as window titles, one per symbol type, after iniciaMensagens has run.
    ''' </summary>
    Public msg(3) As String

    ''' <summary>
    ''' Only the properties that fit the symbol's type are copied, so the clone never takes
    ''' point-only or outline settings it does not use.
    ''' </summary>
    Public Sub New(ByVal Symbol As MapObjectsLT2.Symbol)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        iniciaMensagens()
        Me.traduz()
        simbolo = New MapObjectsLT2.Symbol
        simbolo.SymbolType = Symbol.SymbolType
        simbolo.Color = Symbol.Color
        simbolo.Size = Symbol.Size
        simbolo.Style = Symbol.Style
        ' Line symbols skip Outline and OutlineColor; fill and point symbols both get them.
        If simbolo.SymbolType <> MapObjectsLT2.SymbolTypeConstants.moLineSymbol Then
            simbolo.Outline = Symbol.Outline
            simbolo.OutlineColor = Symbol.OutlineColor
        End If
        ' Only point symbols carry a font character and rotation, so CharacterIndex, Font and
        ' Rotation are copied just in this case.
        If simbolo.SymbolType = MapObjectsLT2.SymbolTypeConstants.moPointSymbol Then
            simbolo.CharacterIndex = Symbol.CharacterIndex
            simbolo.Font = Symbol.Font
            simbolo.Rotation = Symbol.Rotation
        End If
        ' Each case hides the other two group boxes, picks the title from msg and fills only the
        ' controls of the visible box.
        Select Case Symbol.SymbolType
            Case MapObjectsLT2.SymbolTypeConstants.moFillSymbol
                gbLine.Visible() = False
                gbPoint.Visible() = False

                Me.Text = msg(1)
                ' Size goes straight into the NumericUpDown. A value outside the control's Minimum
                ' and Maximum makes the setter throw ArgumentOutOfRangeException.
                nudWeightArea.Value = Symbol.Size
                cbOutline.Checked = Symbol.Outline
                ' Style n selects image n. Styles above 9 have no case, so the button keeps the
                ' image set in the designer.
                Select Case Symbol.Style
                    Case 0
                        Buttonfillstyle.ImageIndex = 0
                    Case 1
                        Buttonfillstyle.ImageIndex = 1
                    Case 2
                        Buttonfillstyle.ImageIndex = 2
                    Case 3
                        Buttonfillstyle.ImageIndex = 3
                    Case 4
                        Buttonfillstyle.ImageIndex = 4
                    Case 5
                        Buttonfillstyle.ImageIndex = 5
                    Case 6
                        Buttonfillstyle.ImageIndex = 6
                    Case 7
                        Buttonfillstyle.ImageIndex = 7
                    Case 8
                        Buttonfillstyle.ImageIndex = 8
                    Case 9
                        Buttonfillstyle.ImageIndex = 9
                End Select
                Dim i As Integer
                ' MapObjects colours are OLE integers in BGR order. For example, 255 converts
                ' through FromOle to pure red.
                i = Convert.ToInt32(Symbol.Color)
                cor = ColorTranslator.FromOle(i)
                PictureBoxcolorfill.BackColor = cor
                i = Convert.ToInt32(Symbol.OutlineColor)
                cor = ColorTranslator.FromOle(i)
                PictureBoxcolorarea.BackColor = cor
                ' The sample shows the same image the style button got from the switch above. For
                ' styles above 9 that is the designer's image.
                PictureBoxSampleFill.Image = Buttonfillstyle.Image
            Case MapObjectsLT2.SymbolTypeConstants.moLineSymbol
                gbArea.Visible() = False
                gbPoint.Visible() = False

                Me.Text = msg(2)
                nudWeight.Value = Symbol.Size
                ' Unlike the fill case, the line style is used directly as the image index, with
                ' no per-style cases.
                ButtonStyle.ImageIndex = Symbol.Style
                Dim i As Integer
                i = Convert.ToInt32(Symbol.Color)
                cor = ColorTranslator.FromOle(i)
                PictureBoxcolorline.BackColor = cor
                ' Only the line case shrinks the form; the fill and point cases keep the designer
                ' height.
                Me.Height = 270
            Case MapObjectsLT2.SymbolTypeConstants.moPointSymbol
                gbArea.Visible() = False
                gbLine.Visible() = False

                Me.Text = msg(3)
                ' As with the fill size, the point size must lie within the NumericUpDown range or
                ' the assignment throws.
                nudSizePoint.Value = Symbol.Size
                Buttonstylepoint.ImageIndex = Symbol.Style
                Dim i As Integer
                i = Convert.ToInt32(Symbol.Color)
                cor = ColorTranslator.FromOle(i)
                PictureBoxcolorpoint.BackColor = cor
                i = Convert.ToInt32(Symbol.OutlineColor)
                cor = ColorTranslator.FromOle(i)
                PictureBoxoutlinecolorpoint.BackColor = cor
                ' Rotation is set on the trackbar first. The text box then copies the trackbar's
                ' value, converted to text implicitly because Option Strict is off.
                tbRotation.Value = Symbol.Rotation
                txtboxRotation.Text = tbRotation.Value
                ' Font name and character index go into fields rather than controls, so they are
                ' kept without being shown.
                nomedafonte = Symbol.Font.Name
                caracterindex = Symbol.CharacterIndex
                cbOutlinePoint.Checked = Symbol.Outline
        End Select
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on an explicit Dispose. When disposing is False, this step
        ' is skipped.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs in both cases, so the base Form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
