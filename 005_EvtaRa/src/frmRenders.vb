' Shows a map layer's legend as a list: one row per unique value, or one row per class-break
' range, each with an icon drawn from that row's symbol. The constructor keeps the map-form and
' layer indexes and the group's first renderer. The Load handler uses them to read the layer's
' legend name and field statistics, fill the list and image list in the same order, and size the
' form to the row count.
Option Strict Off
Option Explicit On
Imports MapObjectsLT2

Partial Public Class frmRenders
    Public unique As ValueMapRenderer
    Public render As ClassBreaksRenderer
    Public tipos As String
    Public indice, indicedomomento As Integer

    ''' <summary>
    ''' ind and indmom pick the map form and its layer, both read again at load. A tipo of "UNIQUE"
    ''' treats the group's first renderer as a value map, and any other string treats it as class
    ''' breaks.
    ''' </summary>
    Public Sub New(ByVal ind As Integer, ByVal indmom As Integer, ByVal tipo As String, ByVal render As GroupRenderer)
        MyBase.New()
        InitializeComponent()
        indice = ind
        indicedomomento = indmom
        If tipo = "UNIQUE" Then
            unique = New ValueMapRendererClass
            unique = render.Renderer(0)
            tipos = tipo
        Else
            tipos = tipo
            range = New ClassBreaksRendererClass
            range = render.Renderer(0)

        End If
    End Sub

#Region "rotinas"
    Private Sub frmRenders_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The map form shows a wait cursor and this form stays hidden while the list fills. Both
        ' are restored at the end of this handler.
        mdlGlobal.frmMapa(indice).Cursor = Cursors.WaitCursor
        Me.Visible = False
        Me.Text = mdlGlobal.frmMapa(indice).ptema(indicedomomento).NomeLegenda
        lv.Items.Clear()
        il.Images.Clear()
        ' For Mono's ImageList: once its handle exists, it copies each icon as it is added, so the
        ' icons below can be disposed right after.
        Dim ilHandle As IntPtr = il.Handle
        If tipos = "UNIQUE" Then
            lv.Columns.Item(0).Text = unique.Field
            Dim bit As Bitmap
            ' Each value's item and image are added at the same position j, so ImageIndex j
            ' matches.
            For j As Integer = 0 To unique.ValueCount - 1

                lv.Items.Add(unique.Value(j))
                Dim symbol As New Figuras(1, 1, "ESPECIAL", unique.Symbol(j))
                bit = symbol.gerar
                symbol = Nothing
                il.Images.Add(bit)
                lv.Items.Item(j).ImageIndex = j
                bit.Dispose()
                bit = Nothing
            Next
        Else
            Dim stat As MapObjectsLT2.Statistics
            Dim Bit As Bitmap
            Dim valor As Double
            stat = mdlGlobal.frmMapa(indice).ptema(indicedomomento).pTema.Records.CalculateStatistics(range.Field)
            lv.Columns.Item(0).Text = range.Field
            ' n breaks give n+1 rows. The first row runs from the minimum to break 0 minus
            ' 0.000001, and the last from the final break to the maximum. For breaks 10 and 20
            ' with min 0 and max 30, the rows are 0.000000 - 9.999999, 10.000000 - 20.000000 and
            ' 20.000000 - 30.000000.
            For i As Integer = 0 To range.BreakCount
                If i = 0 Then
                    lv.Items.Add(Math.Round(stat.Min, 6).ToString("0.000000") & " - " & Math.Round(range.Break(i) - 0.000001, 6).ToString("0.000000"))
                ElseIf i = range.BreakCount Then
                    valor = Math.Round(range.Break(i - 1), 6)
                    lv.Items.Add(valor.ToString("0.000000") & " - " & Math.Round(stat.Max, 6).ToString("0.000000"))
                Else
                    valor = Math.Round(range.Break(i - 1), 6)
                    lv.Items.Add(valor.ToString("0.000000") & " - " & (Math.Round(range.Break(i), 6)).ToString("0.000000"))
                End If
                Dim symbol As New Figuras(1, 1, "ESPECIAL", range.Symbol(i))
                Bit = symbol.gerar
                symbol = Nothing


                il.Images.Add(Bit)
                lv.Items.Item(i).ImageIndex = i
                Bit.Dispose()
                Bit = Nothing
            Next
        End If

        Dim x As Integer
        ' Below 15 rows, the height is 18 px per row plus 44, so 3 rows give 98. From 15 rows up,
        ' the height is fixed at 299 and the column is narrowed to 143.
        If lv.Items.Count < 15 Then
            lv.Columns.Item(0).Width = 160
            x = (lv.Items.Count * 18) + 26 + 18
        Else
            x = 299
            lv.Columns.Item(0).Width = 143
        End If
        Me.Height = x
        Me.Visible = True
        mdlGlobal.frmMapa(indice).Cursor = Cursors.Default
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        Me.Close()
    End Sub
#End Region

End Class
