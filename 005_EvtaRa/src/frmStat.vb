' Opens a map layer from a file path and shows summary statistics for its numeric fields. Load
' builds the layer into tema, lists its numeric fields in the combo box and selects the first.
' Each later selection recomputes count, maximum, mean, minimum, standard deviation and sum for
' the chosen field.
Option Strict Off
Option Explicit On

Imports MapObjectsLT2

Public Class frmStat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' File path of the layer, which must be set before the form is shown because Load opens it.
    ''' </summary>
    Public Layer As String
    Public stat As MapObjectsLT2.Statistics

    Public tema As MapObjectsLT2.MapLayer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmStat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        tema = New MapObjectsLT2.MapLayer
        tema.File = Layer
        lbNome.Text = tema.Name
        With tema.Records.TableDesc
            For i = 0 To .FieldCount - 1
                ' Only long and double fields are listed, so every combo entry is numeric.
                If .FieldType(i) = MapObjectsLT2.FieldTypeConstants.moLong Or .FieldType(i) = MapObjectsLT2.FieldTypeConstants.moDouble Then
                    cbFields.Items.Add(.FieldName(i))
                End If
            Next
        End With
        ' With no numeric fields, the combo stays empty and the labels keep their designer text.
        If cbFields.Items.Count > 0 Then
            cbFields.SelectedIndex = 0
            stat = tema.Records.CalculateStatistics(CStr(cbFields.SelectedItem))
            lbConta.Text = stat.Count
            lbMaximo.Text = stat.Max
            lbMedia.Text = stat.Mean
            lbMinimo.Text = stat.Min
            lbDesvio.Text = stat.StdDev
            lbSoma.Text = stat.Sum
        End If
    End Sub

    Private Sub cbFields_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFields.SelectedIndexChanged
        ' Relies on tema from Load and recomputes over the layer's records by field name.
        stat = tema.Records.CalculateStatistics(CStr(cbFields.SelectedItem))
        lbConta.Text = stat.Count
        lbMaximo.Text = stat.Max
        lbMedia.Text = stat.Mean
        lbMinimo.Text = stat.Min
        lbDesvio.Text = stat.StdDev
        lbSoma.Text = stat.Sum
    End Sub
End Class
