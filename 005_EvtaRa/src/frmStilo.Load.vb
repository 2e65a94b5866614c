' Prepares the style dialog when it opens and decides how it closes. The load handler copies the
' shared label placer's settings and the current theme's field names into the label controls. It
' then builds previews on two sample maps from the area, line or point shapefile that matches the
' visible style group box, styling them from the current control values. All sample layers come
' from fixed shapefiles under ProgramPath. The close button runs aplicar only when Apply is
' enabled, and records the outcome in ok.
Imports MapObjectsLT2
Imports stdole

Partial Public Class frmStilo
    Inherits System.Windows.Forms.Form

    Private Sub frmStilo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Apply starts disabled, so Button1 closes without applying unless something later enables
        ' Apply.
        btApply.Enabled = False

        pborda.File = ProgramPath & "/System/Sysdata/border.shp"
        parea.File = ProgramPath & "/System/Sysdata/area.shp"
        plinha.File = ProgramPath & "/System/Sysdata/linha.shp"
        pponto.File = ProgramPath & "/System/Sysdata/ponto.shp"
        ppontotext.File = ProgramPath & "/System/Sysdata/ponto.shp"
        ' The text layers reuse the same shapefiles as the symbol layers but are separate layer
        ' objects, so each sample map gets its own layer and renderer.
        pareatext.File = ProgramPath & "/System/Sysdata/area.shp"
        plinhatext.File = ProgramPath & "/System/Sysdata/linha.shp"

        mapsample.Layers.Add(pborda)
        MapText.Layers.Add(pborda)

        ' label Panel
        Dim TempTablDesc As TableDesc
        Dim FieldsCount As Integer
        Dim i As Integer

        Dim InternalFont As New StdFont

        InternalFont = tipodeletra

        letra = New LabelPlacer
        letra = label
        ' The label field is saved in two variables before it is replaced by "Nome" for the
        ' preview; guardafield is the value preselected in the field list below.
        guardafield = letra.Field
        originalfield = letra.Field
        letra.Field = "Nome"
        letra.UseDefault = True

        CheckBoxDraw.Checked = letra.DrawBackground
        CheckBoxAllow.Checked = letra.AllowDuplicates

        If letra.MaskLabels = True Then
            CheckBoxMask.Checked = True
            ButtonMask.Enabled = True
        Else
            CheckBoxMask.Checked = False
            ButtonMask.Enabled = False
        End If

        Dim originalcolor As Integer
        Dim colorconvert As Color

        ' MaskColor is held as an OLE colour integer; FromOle turns it into a .NET Color, so 255
        ' becomes pure red on the button.
        originalcolor = Convert.ToInt32(letra.MaskColor)
        colorconvert = ColorTranslator.FromOle(originalcolor)
        ButtonMask.BackColor = colorconvert


        ' The Display checkbox mirrors the blnLabel flag of the theme chosen by indice and
        ' indicedomomento in the global map forms.
        If mdlGlobal.frmMapa(indice).ptema(indicedomomento).blnLabel Then
            CheckBoxDisplay.Checked = True
        Else
            CheckBoxDisplay.Checked = False
        End If

        CheckBoxPlaceAbove.Checked = letra.PlaceAbove
        CheckBoxPlaceBelow.Checked = letra.PlaceBelow
        CheckBoxPlaceOn.Checked = letra.PlaceOn

        nudSize.Value = letra.DefaultSymbol.Height


        ' A non-zero default symbol height means scale-dependent labels: a height of 12 checks the
        ' box and keeps nudSize editable, while 0 clears it and disables the size.
        If nudSize.Value > 0 Then
            CheckBoxScaleDependent.Checked = True
            nudSize.Enabled = True
        Else
            CheckBoxScaleDependent.Checked = False
            nudSize.Enabled = False
        End If

        With mdlGlobal.frmMapa(indice).ptema(indicedomomento).pTema.Records

            TempTablDesc = .TableDesc
            FieldsCount = TempTablDesc.FieldCount

            i = 0

            ' Field indexes run from 0 to FieldsCount - 1, and a table with no fields leaves the
            ' combo empty.
            While (i < FieldsCount)
                ComboBoxField.Items.Add(TempTablDesc.FieldName(i))
                i = i + 1
            End While

            ComboBoxField.SelectedItem = guardafield

        End With


        ' Only the first visible group box is used, checked in the order area, line, point; if
        ' none is visible, only the border layer is added and it is hidden below.
        If GroupBoxArea.Visible Then
            mapsample.Layers.Add(parea)
            MapText.Layers.Add(pareatext)

            simbolo = New Symbol
            simbolo = parea.Symbol

            cor = PictureBoxcolorfill.BackColor

            r = cor.R
            g = cor.G
            b = cor.B

            ' RGB packs the channels as r + g*256 + b*65536, so a blue fill of (0, 0, 255) becomes
            ' 16711680.
            simbolo.Color = RGB(r, g, b)

            cor = PictureBoxcolorarea.BackColor

            r = cor.R
            g = cor.G
            b = cor.B

            simbolo.OutlineColor = RGB(r, g, b)
            simbolo.Size = nudWeightArea.Value
            simbolo.Style = Buttonfillstyle.ImageIndex
            simbolo.Outline = cbOutline.Checked
            pareatext.Renderer = letra

            Me.GroupBoxLabelPlacer.Visible = False
            Me.Label18.Visible = False

            ' The outline colour and weight controls are shown only while outlining is on.
            If cbOutline.Checked Then
                Label4.Visible = True
                PictureBox3.Visible = True
                PictureBoxcolorarea.Visible = True
                Label5.Visible = True
                nudWeightArea.Visible = True
            Else
                Label4.Visible = False
                PictureBox3.Visible = False
                PictureBoxcolorarea.Visible = False
                Label5.Visible = False
                nudWeightArea.Visible = False
            End If

        ElseIf GroupBoxLine.Visible Then

            mapsample.Layers.Add(plinha)
            MapText.Layers.Add(plinhatext)

            simbolo = New Symbol
            simbolo = plinha.Symbol

            cor = PictureBoxcolorline.BackColor
            r = cor.R
            g = cor.G
            b = cor.B
            simbolo.Color = RGB(r, g, b)
            simbolo.Size = nudWeight.Value
            simbolo.Style = ButtonStyle.ImageIndex

            plinhatext.Renderer = letra

            ' For lines, the place-on checkbox is moved to top 30, left 27 inside its container.
            Me.CheckBoxPlaceOn.Top = 30
            Me.CheckBoxPlaceOn.Left = 27


        ElseIf GroupBoxPoint.Visible Then

            mapsample.Layers.Add(pponto)
            MapText.Layers.Add(ppontotext)

            simbolo = New Symbol
            simbolo = pponto.Symbol

            cor = PictureBoxcolorpoint.BackColor

            r = cor.R
            g = cor.G
            b = cor.B
            simbolo.Color = RGB(r, g, b)
            cor = PictureBoxoutlinecolorpoint.BackColor
            r = cor.R
            g = cor.G
            b = cor.B
            simbolo.OutlineColor = RGB(r, g, b)
            simbolo.Size = nudSizePoint.Value
            simbolo.Style = Buttonstylepoint.ImageIndex
            simbolo.Outline = cbOutlinePoint.Checked
            simbolo.Rotation = tbRotation.Value
            ppontotext.Renderer = letra

            Call carregarfontes()
            ' For marker styles above 2, the outline option is cleared and locked. This must run
            ' before the visibility check below so the outline colour controls end up hidden.
            If simbolo.Style > 2 Then
                cbOutlinePoint.Checked = False
                cbOutlinePoint.Enabled = False
            End If

            If cbOutlinePoint.Checked Then
                Me.Label14.Visible = True
                Me.PictureBox5.Visible = True
                Me.PictureBoxoutlinecolorpoint.Visible = True
            Else
                Me.Label14.Visible = False
                Me.PictureBox5.Visible = False
                Me.PictureBoxoutlinecolorpoint.Visible = False
            End If
            ' Font, character and rotation controls stay active only for TrueType markers. They
            ' are only disabled here, never enabled.
            If simbolo.Style <> MarkerStyleConstants.moTrueTypeMarker Then
                Me.cbFontes.Enabled = False
                Me.cbCaracter.Enabled = False
                Me.tbRotation.Enabled = False
                Me.txtboxRotation.Enabled = False
            End If

        End If

        ' The border layer is hidden only after both maps are set up, and then both previews are
        ' redrawn.
        pborda.Visible = False
        mapsample.CtlRefresh()
        MapText.CtlRefresh()
        ' The map window at index indice gets its default cursor back once loading is done.
        mdlGlobal.frmMapa(indice).Cursor = Cursors.Default
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' When Apply is enabled, closing runs aplicar and closes with ok True only if it returns
        ' True; otherwise the dialog stays open. When Apply is disabled, it closes with ok False.
        If btApply.Enabled = True Then
            If aplicar() = True Then
                ok = True
                Me.Close()
            End If
        Else
            ok = False
            Me.Close()
        End If
    End Sub

End Class
