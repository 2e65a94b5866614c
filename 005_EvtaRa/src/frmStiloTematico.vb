' Declares the state of a Windows form that styles MapObjectsLT2 map layers: sized-later arrays of
' text boxes, labels and buttons, seven layer references, symbol, font and geometry objects, and
' two fields of each renderer type. No field has an initialiser, so every array and object
' reference starts as Nothing and every flag as False.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports MapObjectsLT2
Partial Public Class frmStiloTematico
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Declared without bounds, these arrays stay Nothing until ReDim or an assignment sizes them.
	''' </summary>
	Private caixaMin() As System.Windows.Forms.TextBox
	Private caixaMax() As System.Windows.Forms.TextBox
	Private quantidade() As Long
	Private lab() As System.Windows.Forms.Label
	Private but() As System.Windows.Forms.Button
	''' <summary>
	''' Dim inside a class makes these fields Private.
	''' </summary>
	Dim executeMax As Boolean, executeMin As Boolean
	Dim valordaCaixa As Double
	Public inicializar As Boolean
	Public pborda As MapObjectsLT2.MapLayer
	Public plinha As MapObjectsLT2.MapLayer
	Public pponto As MapObjectsLT2.MapLayer
	Public ppontotext As MapObjectsLT2.MapLayer
	Public parea As MapObjectsLT2.MapLayer
	Public plinhatext As MapObjectsLT2.MapLayer
	Public pareatext As MapObjectsLT2.MapLayer
	Public indice As Integer
	Public layindice As Integer
	Public ok As Boolean
	Public apply As Boolean
	Public vindobotao As String
	'**************************
	Public simbolo As MapObjectsLT2.Symbol
	Public simbolo2 As MapObjectsLT2.Symbol
	Public label As MapObjectsLT2.LabelPlacer
	Public letra As MapObjectsLT2.LabelPlacer
	Public tipodeletra As stdole.StdFont
	Public linha As MapObjectsLT2.Line
	Public retangulo As MapObjectsLT2.Rectangle
	Public ponto As MapObjectsLT2.Point
	''' <summary>
	''' The single As Single clause types r, g and b alike.
	''' </summary>
	Public r, g, b As Single
	Public cor As System.Drawing.Color
	Public primeira As Boolean
	''' <summary>
	''' The As Boolean clause covers all four flags.
	''' </summary>
	Public pri1, pri2, pri3, pri4 As Boolean
	Public indicedomom As Integer
	Public guardafield As String
	Public originalfield As String
	Public contaload As Integer
	Public nomedafonte As String
	Public caracterindex As Integer
	Public simbolofinal As MapObjectsLT2.Symbol
	''' <summary>
	''' Each renderer type has a second field with the inicial suffix, and the two variables are
	''' assigned independently.
	''' </summary>
	Public uniqueinicial As MapObjectsLT2.ValueMapRenderer
	Public rangeinicial As MapObjectsLT2.ClassBreaksRenderer
	Public dotinicial As MapObjectsLT2.DotDensityRenderer
	Public unique As MapObjectsLT2.ValueMapRenderer
	Public range As MapObjectsLT2.ClassBreaksRenderer
	Public dot As MapObjectsLT2.DotDensityRenderer
	Public tipodetematico As String
	Public contacor1 As Integer
	Public contacor2 As Integer
	Public contacor3 As Integer
	Public inicio As Boolean
	Public valores() As Double
	Public msg() As String

	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' WithEvents lets Handles clauses bind event handlers to these controls.
	''' </summary>
	Friend WithEvents lbMin As System.Windows.Forms.Label
	Friend WithEvents Graphic As System.Windows.Forms.TabControl
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
End Class
