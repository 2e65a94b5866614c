' Lists the named rectangles stored by one map window, chosen by indice, shows the selected one's
' bounds, and lets the user delete it or set that map's extent to it. The list is rebuilt from the
' window's controleEnvolvente count and arrayRect on load and after each removal. Changing the
' selection fills the four text boxes. indice must be set before the form loads, because every
' handler reads it.
Option Strict Off
Option Explicit On
Imports MapObjectsLT2
Imports stdole
Public Class frmExtents
    Inherits System.Windows.Forms.Form

    Public indice As Integer

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because it sets the texts of controls that must already
        ' exist.
        traduz()
    End Sub

    Private Sub frmExtents_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        atualizaListExtents()
    End Sub

    Private Sub atualizaListExtents()
        listExtents.Items.Clear()
        ' List position equals array index, which the selection, remove and view handlers rely on.
        For x As Integer = 0 To mdlGlobal.frmMapa(indice).controleEnvolvente - 1
            listExtents.Items.Add(mdlGlobal.frmMapa(indice).arrayRect(x).nome)
        Next
        If listExtents.Items.Count > 0 Then
            ' After Clear the index is -1, so this raises SelectedIndexChanged and fills the boxes
            ' with the first entry.
            listExtents.SelectedIndex = 0
            btRemove.Enabled = True
            btVisualizare.Enabled = True

        Else
            btRemove.Enabled = False
            btVisualizare.Enabled = False
            txtTop.Text = ""
            txtBottom.Text = ""
            txtLeft.Text = ""
            txtRight.Text = ""

        End If
    End Sub


    Private Sub btRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRemove.Click
        mdlGlobal.frmMapa(indice).rearranjarExtents(listExtents.SelectedIndex)
        ' Rebuilt so the list matches the map window's array again.
        atualizaListExtents()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub listExtents_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listExtents.SelectedIndexChanged
        ' Clear fires this event with -1.
        If listExtents.SelectedIndex < 0 Then Exit Sub
        ' "##0.00" keeps two decimals, so 5.678 shows as "5.68".
        txtTop.Text = Format(mdlGlobal.frmMapa(indice).arrayRect(listExtents.SelectedIndex).rect.Top, "##0.00")
        txtBottom.Text = Format(mdlGlobal.frmMapa(indice).arrayRect(listExtents.SelectedIndex).rect.Bottom, "##0.00")
        txtLeft.Text = Format(mdlGlobal.frmMapa(indice).arrayRect(listExtents.SelectedIndex).rect.Left, "##0.00")
        txtRight.Text = Format(mdlGlobal.frmMapa(indice).arrayRect(listExtents.SelectedIndex).rect.Right, "##0.00")
    End Sub

    Private Sub btVisualizare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVisualizare.Click
        mdlGlobal.frmMapa(indice).Redoview()
        mdlGlobal.frmMapa(indice).Map1.Extent = mdlGlobal.frmMapa(indice).arrayRect(listExtents.SelectedIndex).rect
    End Sub
    Public Sub traduz()
        Dim t As Traducao = New Traducao(37)
        With t
            ' When not ok, the designer texts stay.
            If .ok Then
                Me.Text = .Linhas(0)(.coluna(0))
                btRemove.Text = .Linhas(1)(.coluna(0))
                btVisualizare.Text = .Linhas(2)(.coluna(0))
                Button1.Text = .Linhas(3)(.coluna(0))
                lbList.Text = .Linhas(4)(.coluna(0))
                gbValues.Text = .Linhas(5)(.coluna(0))
                lbDegrees.Text = .Linhas(6)(.coluna(0))

            End If
        End With
    End Sub
End Class
