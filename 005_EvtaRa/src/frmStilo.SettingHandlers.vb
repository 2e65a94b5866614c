' Event handlers behind the style dialog: they copy each control's value into the shared simbolo
' (map symbol) or letra (text label) objects, redraw the mapsample or MapText preview, and enable
' btApply so the edit can be saved. Colour boxes read their BackColor through the shared r, g and
' b fields, and the pri1 to pri5 flags let one BackColor change pass without touching the symbol.
' carregarfontes fills the font and character lists; cbFontes and cbCaracter then keep simbolo's
' font and character index in step. iniciaMensagens sets English defaults in msg and traduz
' replaces them when a translation loads. testeString and btEditQuery work on the filter query of
' the current layer, ptema(indicedomomento), and refreshJanelaDados pushes that query to open data
' windows.
Option Explicit On

Partial Public Class frmStilo
   Inherits System.Windows.Forms.Form

    Private Sub PictureBoxcolorpoint_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxcolorpoint.BackColorChanged
        ' A True flag skips this one change and is then cleared, so only the next change reaches
        ' simbolo. RGB packs the channels as R + G*256 + B*65536, so R=255, G=128, B=0 gives
        ' 33023.
        If pri1 = False Then
            r = PictureBoxcolorpoint.BackColor.R
            g = PictureBoxcolorpoint.BackColor.G
            b = PictureBoxcolorpoint.BackColor.B
            simbolo.Color = RGB(r, g, b)
            btApply.Enabled = True
            mapsample.CtlRefresh()
        End If
        pri1 = False
    End Sub

    Private Sub PictureBoxoutlinecolorpoint_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxoutlinecolorpoint.BackColorChanged
        ' Same pattern as the point colour box, guarded by pri2, but it writes
        ' simbolo.OutlineColor.
        If pri2 = False Then
            r = PictureBoxoutlinecolorpoint.BackColor.R
            g = PictureBoxoutlinecolorpoint.BackColor.G
            b = PictureBoxoutlinecolorpoint.BackColor.B
            simbolo.OutlineColor = RGB(r, g, b)
            btApply.Enabled = True
            mapsample.CtlRefresh()
        End If
        pri2 = False
    End Sub

    Private Sub PictureBoxcolorarea_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxcolorarea.BackColorChanged
        ' Guarded by pri3; this colour box also writes simbolo.OutlineColor, the same property the
        ' point outline box sets.
        If pri3 = False Then
            r = PictureBoxcolorarea.BackColor.R
            g = PictureBoxcolorarea.BackColor.G
            b = PictureBoxcolorarea.BackColor.B
            simbolo.OutlineColor = RGB(r, g, b)
            btApply.Enabled = True
            mapsample.CtlRefresh()
        End If
        pri3 = False
    End Sub

    Private Sub PictureBoxcolorfill_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxcolorfill.BackColorChanged
        ' Guarded by pri4; writes the fill colour into simbolo.Color.
        If pri4 = False Then
            r = PictureBoxcolorfill.BackColor.R
            g = PictureBoxcolorfill.BackColor.G
            b = PictureBoxcolorfill.BackColor.B
            simbolo.Color = RGB(r, g, b)
            btApply.Enabled = True
            mapsample.CtlRefresh()
        End If
        pri4 = False
    End Sub

    Private Sub CheckBoxPlaceAbove_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPlaceAbove.CheckedChanged
        ' The three placement boxes act as radio buttons. Checking one unchecks the other two, and
        ' each of those raises its own handler, which takes the Else branch: it turns blue and
        ' clears its own Place flag because this box is still checked.
        If CheckBoxPlaceAbove.Checked Then
            CheckBoxPlaceAbove.BackColor = System.Drawing.Color.Red
            letra.PlaceAbove = True
            CheckBoxPlaceOn.Checked = False
            CheckBoxPlaceBelow.Checked = False
            MapText.CtlRefresh()
        Else
            ' Unchecking the only checked box re-checks it, so one placement always stays
            ' selected. That re-check raises this handler again with Checked True, which repaints
            ' it red and sets PlaceAbove again.
            If CheckBoxPlaceOn.Checked = False And CheckBoxPlaceBelow.Checked = False Then
                CheckBoxPlaceAbove.Checked = True
            Else
                CheckBoxPlaceAbove.BackColor = System.Drawing.Color.Blue
                letra.PlaceAbove = False
            End If
        End If
        btApply.Enabled = True
    End Sub

    Private Sub CheckBoxPlaceOn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPlaceOn.CheckedChanged
        ' Mirror of the PlaceAbove handler for PlaceOn, with the same radio-style rules.
        If CheckBoxPlaceOn.Checked Then
            CheckBoxPlaceOn.BackColor = System.Drawing.Color.Red
            letra.PlaceOn = True
            CheckBoxPlaceAbove.Checked = False
            CheckBoxPlaceBelow.Checked = False
            MapText.CtlRefresh()
        Else
            If CheckBoxPlaceAbove.Checked = False And CheckBoxPlaceBelow.Checked = False Then
                CheckBoxPlaceOn.Checked = True
            Else
                CheckBoxPlaceOn.BackColor = System.Drawing.Color.Blue
                letra.PlaceOn = False
            End If
        End If
        btApply.Enabled = True
    End Sub

    Private Sub CheckBoxPlaceBelow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPlaceBelow.CheckedChanged
        ' Mirror of the PlaceAbove handler for PlaceBelow, with the same radio-style rules.
        If CheckBoxPlaceBelow.Checked Then
            CheckBoxPlaceBelow.BackColor = System.Drawing.Color.Red
            letra.PlaceBelow = True
            CheckBoxPlaceOn.Checked = False
            CheckBoxPlaceAbove.Checked = False
            MapText.CtlRefresh()
        Else
            If CheckBoxPlaceOn.Checked = False And CheckBoxPlaceAbove.Checked = False Then
                CheckBoxPlaceBelow.Checked = True
            Else
                CheckBoxPlaceBelow.BackColor = System.Drawing.Color.Blue
                letra.PlaceBelow = False
            End If
        End If
        btApply.Enabled = True
    End Sub

    Private Sub CheckBoxScaleDependent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxScaleDependent.CheckedChanged
        ' Turning scale dependence off resets the label height to 0 and locks nudSize. Setting
        ' nudSize.Value to 0 raises nudSize_ValueChanged when the value actually changes, and the
        ' next line sets the height to 0 anyway.
        If CheckBoxScaleDependent.Checked Then
            nudSize.Enabled = True
        Else
            nudSize.Value = 0
            letra.DefaultSymbol.Height = 0
            nudSize.Enabled = False
        End If
        btApply.Enabled = True
    End Sub

    Private Sub nudWeight_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudWeight.ValueChanged
        ' nudWeight, nudSizePoint and nudWeightArea all write the one simbolo.Size property, so
        ' the last control edited sets the size.
        simbolo.Size = nudWeight.Value
        mapsample.CtlRefresh()
        btApply.Enabled = True
    End Sub

    Private Sub nudWeight_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudWeight.KeyUp
        ' Runs the same update as ValueChanged after every key release in the box.
        simbolo.Size = nudWeight.Value
        mapsample.CtlRefresh()
        btApply.Enabled = True
    End Sub

    Private Sub nudSizePoint_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSizePoint.ValueChanged
        simbolo.Size = nudSizePoint.Value
        mapsample.CtlRefresh()
        btApply.Enabled = True
    End Sub

    Private Sub nudSizePoint_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudSizePoint.KeyUp
        simbolo.Size = nudSizePoint.Value
        mapsample.CtlRefresh()
        btApply.Enabled = True
    End Sub

    Private Sub nudWeightArea_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudWeightArea.ValueChanged
        simbolo.Size = nudWeightArea.Value
        mapsample.CtlRefresh()
        btApply.Enabled = True
    End Sub

    Private Sub nudWeightArea_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudWeightArea.KeyUp
        simbolo.Size = nudWeightArea.Value
        mapsample.CtlRefresh()
        btApply.Enabled = True
    End Sub

    Private Sub cbOutline_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOutline.CheckedChanged
        ' The outline flag follows the box first; the colour and weight controls for the outline
        ' are then shown only while it is checked.
        simbolo.Outline = cbOutline.Checked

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

        mapsample.CtlRefresh()
        btApply.Enabled = True
    End Sub

    Private Sub cbOutlinePoint_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbOutlinePoint.CheckedChanged
        ' Point version of the outline toggle; it shows or hides only the outline colour controls,
        ' with no weight box.
        simbolo.Outline = cbOutlinePoint.Checked

        If cbOutlinePoint.Checked Then
            Label14.Visible = True
            PictureBox5.Visible = True
            PictureBoxoutlinecolorpoint.Visible = True

        Else
            Label14.Visible = False
            PictureBox5.Visible = False
            PictureBoxoutlinecolorpoint.Visible = False
        End If

        mapsample.CtlRefresh()
        btApply.Enabled = True
    End Sub

    Private Sub tbRotation_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRotation.Scroll
        ' The track bar value goes to both the text box and simbolo.Rotation. Unlike the other
        ' handlers, this one leaves btApply as it is.
        txtboxRotation.Text = tbRotation.Value
        simbolo.Rotation = tbRotation.Value
        mapsample.CtlRefresh()
    End Sub

    Private Sub carregarfontes()

        Dim tamanho As Integer

        ' Every installed family name is added to cbFontes. The collection is disposed once the
        ' names are copied, and nomedafonte is then selected if it is one of them.
        Dim incfonte As System.Drawing.Text.InstalledFontCollection
        incfonte = New System.Drawing.Text.InstalledFontCollection
        Dim lacado As Integer
        With incfonte
            lacado = .Families.Length

            For celula As Integer = 0 To lacado - 1
                cbFontes.Items.Add(incfonte.Families(celula).Name)
            Next
        End With
        incfonte.Dispose()

        cbFontes.SelectedItem = nomedafonte

        Dim codigo As Integer
        ' This local letra hides the form's letra field inside this method.
        Dim letra As Char
        ' Character codes 33 through 255 skip the control codes and the space. A caracterindex
        ' outside that range leaves no character selected.
        For codigo = 33 To 255 Step 1
            letra = ChrW(codigo)
            cbCaracter.Items.Add(letra)
        Next

        ' Giving the combo box a new Font changes its height. The height is saved first and put
        ' back afterwards, both here and in carregarcaracter.
        tamanho = Me.cbCaracter.Height

        cbCaracter.Font = New Font(simbolo.Font.Name, cbCaracter.Font.Size)
        cbCaracter.Height = tamanho

        cbCaracter.SelectedItem = ChrW(caracterindex)

    End Sub

    Private Sub carregarcaracter(ByVal fonte As String)
        Dim tamanho As Integer
        ' Draws the character list in the given font. If the Font cannot be built, the message is
        ' shown and the old font is kept, and the height is restored either way.
        tamanho = Me.cbCaracter.Height
        Try
            cbCaracter.Font = New Font(fonte, cbCaracter.Font.Size)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        cbCaracter.Height = tamanho
    End Sub


    Private Sub cbCaracter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCaracter.SelectedIndexChanged
        ' AscW takes the code of the first character of the selected text, so choosing "A" stores
        ' 65.
        simbolo.CharacterIndex = AscW(cbCaracter.Text)
        mapsample.CtlRefresh()

    End Sub

    Private Sub cbFontes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFontes.SelectedIndexChanged
        ' A new StdFont gets only its Name, so its other properties keep their defaults. The same
        ' name is then used to redraw the character list.
        Dim selecionafont As New stdole.StdFont
        selecionafont.Name = cbFontes.Text
        simbolo.Font = selecionafont
        carregarcaracter(selecionafont.Name)
        mapsample.CtlRefresh()
    End Sub

    Private Sub nudSize_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSize.ValueChanged
        Try
            ' When the text box has been cleared, the height falls to 0.001 instead of being read
            ' from Value. Any exception while setting or redrawing also leaves it at 0.001, and
            ' btApply is then not enabled.
            If nudSize.Text = "" Then
                letra.DefaultSymbol.Height = 0.001
            Else
                letra.DefaultSymbol.Height() = CDbl(nudSize.Value)
            End If
            MapText.CtlRefresh()
            btApply.Enabled = True
        Catch ex As Exception
            letra.DefaultSymbol.Height = 0.001
        End Try
    End Sub

    Private Sub PictureBoxcolorline_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxcolorline.BackColorChanged
        ' Guarded by pri5; the line colour goes into simbolo.Color, the same property the point
        ' and fill boxes use.
        If pri5 = False Then
            r = PictureBoxcolorline.BackColor.R
            g = PictureBoxcolorline.BackColor.G
            b = PictureBoxcolorline.BackColor.B
            simbolo.Color = RGB(r, g, b)
            btApply.Enabled = True
            mapsample.CtlRefresh()
        End If
        pri5 = False
    End Sub

    Public Sub iniciaMensagens()
        ' Defaults for msg, used by traduz and testeString. msg(0) is the error caption and msg(4)
        ' to msg(6) are the three filter errors. Calling this before traduz keeps these texts when
        ' no translation loads.
        msg(0) = "Error"
        msg(1) = "Area Style Properties"
        msg(2) = "Line Style Properties"
        msg(3) = "Point Style Properties"
        msg(4) = "The filter expression is not defined."
        msg(5) = "The query expression you definied returned more than 32767 features. Try Again!"
        msg(6) = "The query expression you definied returned no values. Try Again!"
    End Sub

    Public Sub traduz()
        ' Each row of Linhas holds one text, read at column coluna(0). Nothing changes unless ok
        ' is True. Row 46 is not read, and rows 48 to 50 go back into msg(4) to msg(6).
        Dim traducao As Traducao = New Traducao(23)
        With traducao
            If .ok = True Then
                msg(0) = .Linhas(0)(.coluna(0))
                msg(1) = .Linhas(1)(.coluna(0))
                msg(2) = .Linhas(2)(.coluna(0))
                msg(3) = .Linhas(3)(.coluna(0))
                Button1.Text = .Linhas(4)(.coluna(0))
                Button2.Text = .Linhas(5)(.coluna(0))
                GroupBoxArea.Text = .Linhas(6)(.coluna(0))
                GroupBox1.Text = .Linhas(7)(.coluna(0))
                cbOutline.Text = .Linhas(8)(.coluna(0))
                Label5.Text = .Linhas(9)(.coluna(0))
                Label4.Text = .Linhas(10)(.coluna(0))
                GroupBox2.Text = .Linhas(11)(.coluna(0))
                Label6.Text = .Linhas(12)(.coluna(0))
                Label7.Text = .Linhas(13)(.coluna(0))
                GroupBoxLine.Text = .Linhas(14)(.coluna(0))
                GroupBoxText.Text = .Linhas(15)(.coluna(0))
                Label2.Text = .Linhas(16)(.coluna(0))
                Label1.Text = .Linhas(17)(.coluna(0))
                ComboBox1.Text = .Linhas(18)(.coluna(0))
                Label10.Text = .Linhas(19)(.coluna(0))
                Label9.Text = .Linhas(20)(.coluna(0))
                Label8.Text = .Linhas(21)(.coluna(0))
                GroupBoxPoint.Text = .Linhas(22)(.coluna(0))
                cbOutlinePoint.Text = .Linhas(23)(.coluna(0))
                Label22.Text = .Linhas(24)(.coluna(0))
                Label21.Text = .Linhas(25)(.coluna(0))
                Label20.Text = .Linhas(26)(.coluna(0))
                Label11.Text = .Linhas(27)(.coluna(0))
                Label14.Text = .Linhas(28)(.coluna(0))
                Label12.Text = .Linhas(29)(.coluna(0))
                Label13.Text = .Linhas(30)(.coluna(0))
                btApply.Text = .Linhas(31)(.coluna(0))
                TabPage1.Text = .Linhas(32)(.coluna(0))
                TabPage2.Text = .Linhas(33)(.coluna(0))
                GroupBoxTexto.Text = .Linhas(34)(.coluna(0))
                CheckBoxScaleDependent.Text = .Linhas(35)(.coluna(0))
                Label17.Text = .Linhas(36)(.coluna(0))
                Label16.Text = .Linhas(37)(.coluna(0))
                CheckBoxMask.Text = .Linhas(38)(.coluna(0))
                CheckBoxAllow.Text = .Linhas(39)(.coluna(0))
                CheckBoxDraw.Text = .Linhas(40)(.coluna(0))
                Button3.Text = .Linhas(41)(.coluna(0))
                Label3.Text = .Linhas(42)(.coluna(0))
                Label15.Text = .Linhas(43)(.coluna(0))
                Label18.Text = .Linhas(44)(.coluna(0))
                CheckBoxDisplay.Text = .Linhas(45)(.coluna(0))
                Me.Text = .Linhas(47)(.coluna(0))
                msg(4) = .Linhas(48)(.coluna(0))
                msg(5) = .Linhas(49)(.coluna(0))
                msg(6) = .Linhas(50)(.coluna(0))
                btEditQuery.Text = .Linhas(51)(.coluna(0))
                TabPage3.Text = .Linhas(52)(.coluna(0))
            End If
        End With
        traducao = Nothing
    End Sub

    Private Sub btEditQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEditQuery.Click
        ' The filter dialog gets the current layer's file and the current query text, and runs
        ' modally. Its FraseSQL is copied back only when the dialog ends with ok True.
        Dim setFilter As New frmStiloFilter
        setFilter.nomedoarquivo = mdlGlobal.frmMapa(indice).ptema(indicedomomento).pTema.File
        setFilter.RichTextBoxSQL.Text = txtString.Text
        setFilter.ShowDialog()
        If setFilter.ok = True Then

            txtString.Text = setFilter.FraseSQL
        End If

        setFilter = Nothing
    End Sub


    Public Function testeString() As Boolean
        ' Checks the query text before it is used. It fails on empty text, and otherwise runs the
        ' query on a new temporary MapLayer that opens the current layer's file.
        If txtString.Text = "" Then
            MsgBox(msg(4), MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, msg(0))
            testeString = False
        Else
            Dim tabelatemp As New MapObjectsLT2.MapLayer
            tabelatemp.File = mdlGlobal.frmMapa(indice).ptema(indicedomomento).pTema.File
            Dim Query As String
            Query = txtString.Text
            Dim rec As MapObjectsLT2.Recordset
            ' " order by FeatureID" is appended to the user's expression before the search.
            rec = tabelatemp.SearchExpression(Query + " order by FeatureID")
            If rec.Count > 0 Then
                ' A result must have between 1 and 32767 records, the largest Int16 value. 32767
                ' passes, while 40000 shows msg(5) and 0 shows msg(6).
                If rec.Count > 32767 Then
                    MsgBox(msg(5), MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, msg(0))
                    testeString = False
                Else
                    testeString = True
                End If
            Else
                ' The caption here is the fixed "EvtaRa", not msg(0).
                MsgBox(msg(6), MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "EvtaRa")
                testeString = False
            End If
        End If
    End Function
    Public Sub refreshJanelaDados()
        Dim i As Integer
        Dim p As frmDados
        ' Each open data window bound to the current layer, matched through indiceTemaGeral
        ' against the layer's indiceGeral, gets the layer's StringQuery and reruns it. Windows for
        ' other layers are left alone, so StringQuery must be updated before this runs.
        For i = 0 To pDados.Count - 1
            p = pDados.Item(i)
            If p.indiceTemaGeral = mdlGlobal.frmMapa(indice).ptema(indicedomomento).indiceGeral Then
                p.query = mdlGlobal.frmMapa(indice).ptema(indicedomomento).StringQuery
                p.refreshQuery()
            End If
            p = Nothing
        Next
    End Sub
End Class
