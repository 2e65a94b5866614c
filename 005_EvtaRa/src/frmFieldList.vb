' Shows a map layer's record-table field names in two combo boxes and, for thematic layers,
' preselects the description box with the field of the first renderer inside the layer's group
' renderer. The constructor stores the layer and mode strings that the Load handler reads, after
' it has set the caption texts. Mode "TEMATICO" with "RANGE" reads a class-breaks renderer; any
' other thematic type reads a value-map renderer. OK shows a wait cursor and closes the form.
Imports MapObjectsLT2
Imports System.Windows.Forms

Public Class frmFieldList
    Dim mTema As MapLayer
    Dim mTipoPrivilia As String
    Dim mTipoTematico As String

    Dim mGroup As GroupRenderer
    Dim mValue As ValueMapRenderer
    Dim mRange As ClassBreaksRenderer

    Public Sub New(ByVal tema As MapLayer, ByVal tipoPrivilia As String, ByVal tipoTematico As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        traduz()

        mTema = tema
        mTipoPrivilia = tipoPrivilia
        mTipoTematico = tipoTematico

    End Sub

    Private Sub frmFieldList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cbNome.Items.Clear()
        cbDescricao.Items.Clear()

        For i As Integer = 0 To mTema.Records.TableDesc.FieldCount - 1

            cbNome.Items.Add(mTema.Records.TableDesc.FieldName(CShort(i)))
            cbDescricao.Items.Add(mTema.Records.TableDesc.FieldName(CShort(i)))

        Next

        ' The empty entry goes last, after the field names, so the description box can be left
        ' without a field.
        cbDescricao.Items.Add("")

        ' Needs at least one field, since with an empty field list index 0 is out of range.
        cbNome.SelectedIndex = 0

        If mTipoPrivilia = "TEMATICO" Then

            ' Both casts need a group renderer whose first child matches mTipoTematico, or they
            ' fail.
            mGroup = CType(mTema.Renderer, GroupRenderer)

            If mTipoTematico = "RANGE" Then

                mRange = CType(mGroup.Renderer(0), ClassBreaksRenderer)
                cbDescricao.Text = mRange.Field

            Else

                mValue = CType(mGroup.Renderer(0), ValueMapRenderer)
                cbDescricao.Text = mValue.Field

            End If
        Else

            cbDescricao.SelectedIndex = 0

        End If
    End Sub

    Private Sub btOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btOK.Click
        Me.Cursor = Cursors.WaitCursor
        Me.Close()
    End Sub

    Sub traduz()
        ' Captions are replaced only when .ok is true; otherwise the designer texts stay.
        Dim trad As New Traducao(38)
        With trad
            If .ok Then
                Me.Text = CStr(.Linhas(0)(.coluna(0)))
                lbNome.Text = CStr(.Linhas(1)(.coluna(0)))
                lbDescricao.Text = CStr(.Linhas(2)(.coluna(0)))
                chCampo.Text = CStr(.Linhas(3)(.coluna(0)))
            End If
        End With
        trad = Nothing
    End Sub

End Class
