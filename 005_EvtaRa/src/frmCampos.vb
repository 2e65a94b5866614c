' Dialog that lists a map layer's field names in a combo box, where the layer must be passed to
' the constructor before the form loads and the caller checks ok after closing to tell OK from
' Cancel.
Option Strict Off
Option Explicit On 
Partial Public Class frmCampos
    Public indice As Integer
    Public TemaAtivo As Integer
    Public ok As Boolean = False

    Public Sub New(ByVal tema As MapObjectsLT2.MapLayer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        mTema = tema
    End Sub

    Private mTema As MapObjectsLT2.MapLayer
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ok = True
        Me.Close()
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    Private Sub frmCampos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        cbCampo.Items.Clear()
        ' Fields are added in index order, so a combo index equals the field index in TableDesc.
        For i = 0 To mTema.Records.TableDesc.FieldCount - 1
            cbCampo.Items.Add(mTema.Records.TableDesc.FieldName(i))
        Next
        ' Preselects the first field, which needs at least one field.
        cbCampo.SelectedIndex = 0
    End Sub
End Class
