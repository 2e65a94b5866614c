' Declares the designer-created controls of a Windows Forms dialog and a block of public fields
' for MapObjects LT map state: symbols, label placers, a COM font, geometry objects, colour parts,
' indices and strings. The controls include two AxMap map hosts, a tab control with two tab pages,
' colour and font dialogs, five image lists, and many panels and picture boxes in area, line,
' point and text group boxes. The fields are Public, so other forms and modules can set them
' before this form is shown and read them after it closes. Nothing in this declaration block sets
' any field, so each one starts at its type's default.
Partial Public Class frmStilo
    Inherits System.Windows.Forms.Form

#Region " Código gerado pelo Windows Form Designer "

    ''' <summary>
    ''' Every control is Friend WithEvents, so any code in the assembly can reach it. When one of
    ''' these fields is given a new object, Handles clauses move their event wiring to that object.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonStyle As System.Windows.Forms.Button
    Friend WithEvents PictureBoxcolorline As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxlt2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panelln2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxlt1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panelln1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxlt3 As System.Windows.Forms.PictureBox
    Friend WithEvents Panelln3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxlt4 As System.Windows.Forms.PictureBox
    Friend WithEvents Panelln4 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxlt5 As System.Windows.Forms.PictureBox
    Friend WithEvents Panelln5 As System.Windows.Forms.Panel
    Friend WithEvents PanelStyle As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxArea As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxLine As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxPoint As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxText As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelCaption As System.Windows.Forms.Label
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents Buttonstylepoint As System.Windows.Forms.Button
    Friend WithEvents Buttondownstylepoint As System.Windows.Forms.Button
    Friend WithEvents Panelstylepoint As System.Windows.Forms.Panel
    Friend WithEvents Panelsp1 As System.Windows.Forms.Panel
    Friend WithEvents Panelsp3 As System.Windows.Forms.Panel
    Friend WithEvents Panelsp2 As System.Windows.Forms.Panel
    Friend WithEvents Panelsp4 As System.Windows.Forms.Panel
    Friend WithEvents Buttondownfill As System.Windows.Forms.Button
    Friend WithEvents PictureBoxsp1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' ColorDialog1 and FontDialog1 give back the user's choice through their Color and Font
    ''' properties, which are only meaningful when ShowDialog returns DialogResult.OK.
    ''' </summary>
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents PictureBoxcolorarea As System.Windows.Forms.PictureBox
    Friend WithEvents Buttonfillstyle As System.Windows.Forms.Button
    Friend WithEvents PictureBoxsp2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxcolorfill As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxsp3 As System.Windows.Forms.PictureBox
    Friend WithEvents Panelfillstyle As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxsp4 As System.Windows.Forms.PictureBox
    Friend WithEvents Panelfs7 As System.Windows.Forms.Panel
    Friend WithEvents ImageList4 As System.Windows.Forms.ImageList
    Friend WithEvents PictureBoxfs7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxoutlinecolorpoint As System.Windows.Forms.PictureBox
    Friend WithEvents Panelfs6 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxcolorpoint As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxfs6 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList5 As System.Windows.Forms.ImageList
    Friend WithEvents Panelfs5 As System.Windows.Forms.Panel
    ''' <summary>
    ''' AxMap is the Windows Forms (AxHost) wrapper around the MapObjects LT ActiveX map control.
    ''' mapsample and MapText are two separate instances, each with its own layers and its own
    ''' drawing.
    ''' </summary>
    Friend WithEvents mapsample As AxMapObjectsLT2.AxMap
    Friend WithEvents PictureBoxfs5 As System.Windows.Forms.PictureBox
    Friend WithEvents Graphic As System.Windows.Forms.TabControl
    Friend WithEvents Panelfs3 As System.Windows.Forms.Panel
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBoxfs3 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panelfs1 As System.Windows.Forms.Panel
    Friend WithEvents MapText As AxMapObjectsLT2.AxMap
    Friend WithEvents PictureBoxfs1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxTexto As System.Windows.Forms.GroupBox
    Friend WithEvents Panelfs2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxfs2 As System.Windows.Forms.PictureBox
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Panelfs4 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxfs4 As System.Windows.Forms.PictureBox
    Friend WithEvents btApply As System.Windows.Forms.Button
    Friend WithEvents Panelfs8 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBoxfs8 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Buttondownstyle As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Integer fields start at 0, so a stored index of 0 looks the same as an index that was never
    ''' set unless callers always assign one first.
    ''' </summary>
    Public indice As Integer
    Public layindice As Integer
    ''' <summary>
    ''' apply stays False until some other code sets it.
    ''' </summary>
    Public apply As Boolean
    Public vindobotao As String
    ''' <summary>
    ''' These MapObjects LT fields are COM object references that start as Nothing. Using a member
    ''' on one before it is assigned throws a NullReferenceException.
    ''' </summary>
    Public simbolo As MapObjectsLT2.Symbol
    Public simbolo2 As MapObjectsLT2.Symbol
    Public label As MapObjectsLT2.LabelPlacer
    Public letra As MapObjectsLT2.LabelPlacer
    ''' <summary>
    ''' stdole.StdFont is the COM font type used by the MapObjects controls and is a different type
    ''' from System.Drawing.Font. A font chosen in FontDialog1 therefore has to be converted before
    ''' it can be stored here.
    ''' </summary>
    Public tipodeletra As stdole.StdFont
    Public linha As MapObjectsLT2.Line
    Public retangulo As MapObjectsLT2.Rectangle
    Public ponto As MapObjectsLT2.Point
    ''' <summary>
    ''' In VB.NET a single As clause types every name in its list, so r, g and b are all Single, and
    ''' each one starts at 0.
    ''' </summary>
    Public r, g, b As Single
    ''' <summary>
    ''' Color is a structure, so cor starts as Color.Empty rather than Nothing, and assigning it to
    ''' another variable copies the value.
    ''' </summary>
    Public cor As System.Drawing.Color
    Public indicedomomento As Integer
    ''' <summary>
    ''' String fields start as Nothing, so calling a member such as Length on one before it is
    ''' assigned throws.
    ''' </summary>
    Public guardafield As String
    Public originalfield As String
    Public contaload As Integer
    Public nomedafonte As String
    Public caracterindex As Integer
    ''' <summary>
    ''' Symbol fields hold references, so when two fields are assigned the same Symbol they share
    ''' one COM object, and a change made through either field shows in both.
    ''' </summary>
    Public simbolofinal As MapObjectsLT2.Symbol
    Public fraseAtual As String
#End Region

End Class
