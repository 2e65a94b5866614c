''' <summary>
''' Shows a print dialog. On load, lsbPrinter is filled with the installed printer names and the
''' first is selected. The caller reads the public ok flag after the form closes. Checking
''' cbPrinttoFile enables tbFile and the browse button, and the save dialog writes the chosen path
''' into tbFile. The constructor calls traduz after InitializeComponent so the controls exist before
''' their captions are replaced.
''' </summary>
Public Class frmPrint
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Only Button1 sets this True, so closing by any other means leaves it False.
    ''' </summary>
    Public ok As Boolean = False
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Call traduz()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ok = False
        Me.Close()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ok = True
        Me.Close()
    End Sub


    Private Sub cbPrinttoFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPrinttoFile.CheckedChanged
        If cbPrinttoFile.Checked = True Then
            tbFile.Enabled = True
            btBrowse.Enabled = True
        Else
            tbFile.Enabled = False
            btBrowse.Enabled = False
        End If
    End Sub


    Private Sub btBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBrowse.Click
        If sfd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            tbFile.Text = sfd.FileName
        End If
    End Sub


    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsbPrinter.SelectedIndexChanged

    End Sub

    Private Sub frmPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim printer As String
        For Each printer In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            lsbPrinter.Items.Add(printer)
        Next
        ' With no printers installed the list stays empty and SelectedIndex remains -1.
        If lsbPrinter.Items.Count > 0 Then
            lsbPrinter.SelectedIndex = 0
        End If
    End Sub
    'coloca na lingua correcta todos os texto do form
    Public Sub traduz()
        Dim tradu As New Traducao(19) 'cria uma instancia da classe traducao passando o numero de form
        With tradu
            ' If the Traducao lookup fails, the designer captions are kept.
            If .ok = True Then
                ' Row n holds the caption for one control, rows 0 to 7 in this order, read at
                ' column .coluna(0).
                Button1.Text = .Linhas(0)(.coluna(0))
                Button2.Text = .Linhas(1)(.coluna(0))
                GroupBox1.Text = .Linhas(2)(.coluna(0))
                cbPrinttoFile.Text = .Linhas(3)(.coluna(0))
                ' tbFile holds this translated text until a browsed path replaces it.
                tbFile.Text = .Linhas(4)(.coluna(0))
                btBrowse.Text = .Linhas(5)(.coluna(0))
                lbPrinter.Text = .Linhas(6)(.coluna(0))
                Me.Text = .Linhas(7)(.coluna(0))
            End If
        End With
        tradu = Nothing
    End Sub
End Class
