' Dialog for editing the minimum and maximum scale limits and an on/off flag of one layer entry,
' found as mdlGlobal.frmMapa(indice).ptema(indicedomomento). The caller sets indice,
' indicedomomento, atualmin and atualmax before showing it, and Load copies those into the
' controls. aplicar parses and checks the two values, writes them and the flag back to the layer,
' redraws the map and legend, and marks the file as unsaved. OK applies and then closes, while
' Apply writes without closing.
Option Strict Off
Option Explicit On
Public Class frmEscala
    Inherits System.Windows.Forms.Form
    Public indice As Integer
    Public atualmax As Long
    Public atualmin As Long
    Public EscalaMin As Long
    Public EscalaMax As Long
    Public indicedomomento As Integer
    Public contaload As Integer
    ''' <summary>
    ''' Set to True only when OK passes validation, so after the dialog closes the caller can tell a
    ''' real change from Cancel.
    ''' </summary>
    Public ok As Boolean = False
    ''' <summary>
    ''' Index 0 is the message box title, 1 is the parse error and 2 is the range error; English
    ''' defaults may be replaced by traduz.
    ''' </summary>
    Public msg(2) As String
    ' ----------------------------------------------------------------------
    ' frmEscala             Scale Form
    ' ----------------------------------------------------------------------
	'CHANGES : contaload checking at CheckBoxDisplay_CheckedChanged


	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		Me.Close()

	End Sub

	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If aplicar() Then
            ok = True
            Me.Close()
        End If


    End Sub

	Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
		Dim keycode As Integer
		keycode = System.Convert.ToInt16(e.KeyChar)
		' Only codes 46 to 57 ('.', '/' and the digits) and backspace get through; anything else
		' beeps and is dropped. Pasted text is not filtered, so aplicar still has to validate.
		If ((keycode < 46) Or (keycode > 57)) And keycode <> 8 Then
			Beep()
			e.Handled = True
		End If
	End Sub

    Private Sub ComboBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox2.KeyPress
        Dim keycode As Integer
        keycode = System.Convert.ToInt16(e.KeyChar)
        If ((keycode < 46) Or (keycode > 57)) And keycode <> 8 Then
            Beep()
            e.Handled = True
        End If
    End Sub

	Private Sub frmEscala_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		ComboBox1.Text = CStr(atualmin)
		ComboBox2.Text = CStr(atualmax)
		' This comes after the two text assignments because they fire TextChanged, which would
		' otherwise leave Apply enabled.
		ButtonApply.Enabled = False
		' While contaload is 0, setting the check box from the layer does not enable Apply in
		' CheckBoxDisplay_CheckedChanged.
		contaload = 0
		If mdlGlobal.frmMapa(indice).ptema(indicedomomento).blnTemaE = True Then
			CheckBoxDisplay.Checked = True
		Else
			CheckBoxDisplay.Checked = False
		End If
		contaload = 1
	End Sub

	Private Sub ComboBox1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
		ButtonApply.Enabled = True
	End Sub

	Private Sub ComboBox2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
		ButtonApply.Enabled = True
	End Sub

    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        ' The result is ignored, so Apply is disabled even after a failed validation until the
        ' user edits again.
        aplicar()
        ButtonApply.Enabled = False
    End Sub
    Private Function aplicar() As Boolean
        Dim er1, er2 As Long
        Try
            ' Dots are removed as thousands separators, and then Option Strict Off converts the
            ' string to Long; "1.000.000" becomes 1000000. Empty or non-numeric text throws and
            ' lands in the Catch.
            er1 = CStr(ComboBox1.Text).Replace(".", "")
            er2 = CStr(ComboBox2.Text).Replace(".", "")
        Catch ex As Exception
            MsgBox(msg(1), MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, msg(0))
            Return False
        End Try


        ' Equal values are rejected too, so min 5000 with max 5000 fails.
        If er1 >= er2 Then
            MsgBox(msg(2), MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, msg(0))
            Return False
        End If


		EscalaMin = er1
		EscalaMax = er2

		'seta as escalas
		mdlGlobal.frmMapa(indice).ptema(indicedomomento).EscalaMin = EscalaMin
		mdlGlobal.frmMapa(indice).ptema(indicedomomento).EscalaMax = EscalaMax
		'seta se esta ativado ou nao
		mdlGlobal.frmMapa(indice).ptema(indicedomomento).blnTemaE = CheckBoxDisplay.Checked


		mdlGlobal.frmMapa(indice).Map1.CtlRefresh()
		mdlGlobal.frmMapa(indice).Legenda1.iniciar2()

		mdlGlobal.frmMapa(indice).checarActive()
		' Flags unsaved changes for the file before the map window's save option is refreshed.
		mdlGlobal.Arquivo.salvarsimnao = True
		mdlGlobal.frmMapa(indice).habilitaSalvar()
        Return True

	End Function

	Private Sub CheckBoxDisplay_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBoxDisplay.CheckedChanged
        ' contaload is an Integer used as a condition, and any nonzero value counts as True.
        If contaload Then ButtonApply.Enabled = True
	End Sub

	Private Sub ComboBox1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox1.TextChanged
		ButtonApply.Enabled = True
	End Sub

	Private Sub ComboBox2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox2.TextChanged
		ButtonApply.Enabled = True
	End Sub

	Private Sub btDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDefault.Click
		ComboBox1.Text = "1"
		' Only fills in the default range. The resulting TextChanged enables Apply, but nothing is
		' written until Apply or OK.
		ComboBox2.Text = "250000000"

	End Sub
    Sub iniciaMensagens()
        msg(0) = "Error"
        msg(1) = "The scale range value is not correct"
        msg(2) = "Minimum Scale value cannot be larger or equal then Maximum Scale Value"
    End Sub
    Sub traduz()
        Dim t As New Traducao(31)
        With t
            ' If the translation table fails to load, the English texts from iniciaMensagens stay.
            If .ok Then
                msg(0) = t.Linhas(0).Item(t.coluna(0))
                msg(1) = t.Linhas(1).Item(t.coluna(0))
                msg(2) = t.Linhas(2).Item(t.coluna(0))
                Label2.Text = t.Linhas(3).Item(t.coluna(0))
                Label1.Text = t.Linhas(4).Item(t.coluna(0))
                Button1.Text = t.Linhas(5).Item(t.coluna(0))
                Button2.Text = t.Linhas(6).Item(t.coluna(0))
                CheckBoxDisplay.Text = t.Linhas(7).Item(t.coluna(0))
                ButtonApply.Text = t.Linhas(8).Item(t.coluna(0))
                btDefault.Text = t.Linhas(9).Item(t.coluna(0))
                Me.Text = t.Linhas(10).Item(t.coluna(0))
            End If
        End With
        t = Nothing
    End Sub
    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        iniciaMensagens()
        ' Runs after iniciaMensagens so that translated texts replace the defaults.
        traduz()

    End Sub

End Class
