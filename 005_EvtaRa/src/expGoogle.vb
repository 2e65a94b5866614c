''' <summary>
''' Exports one map layer to a Google Earth KML file, and can first check whether the layer is small
''' enough and lies within geographic coordinates. Callers build it from the layer, an export kind
''' and, optionally, a thematic kind, a range kind or a recordset. They may then call testarTema to
''' screen the layer before calling createKml. createKml asks for an output path and for the name
''' and description fields, writes the KML header, then writes records either all under one style
''' (NORMAL, QUERY) or class by class from the layer's group renderer (TEMATICO, by UNIQUE values or
''' RANGE breaks). For each class it turns the MapObjects symbol into a googleStyle through
''' convertColor, convertSize and convertIcon, writes that style, and writes one googlePoint,
''' googleLine or googlePolygon per record pointing at the style's Id. mRecords is shared state: the
''' constructors fill it and the RANGE branch overwrites it with each range's search result.
''' </summary>
Public Class expGoogle
    Private mName As String
    ''' <summary>
    ''' Layer being exported; its ShapeType picks the point, line or polygon writer, its Extent is
    ''' checked by testarTema, and its Symbol or Renderer supplies the styles.
    ''' </summary>
    Private mTema As MapObjectsLT2.MapLayer
    ''' <summary>
    ''' Filled only during a TEMATICO RANGE export, from the first renderer of the layer's group
    ''' renderer.
    ''' </summary>
    Private mBreakRenderer As MapObjectsLT2.ClassBreaksRenderer
    ''' <summary>
    ''' Filled only during a TEMATICO UNIQUE export, from the first renderer of the layer's group
    ''' renderer.
    ''' </summary>
    Private mValueRenderer As MapObjectsLT2.ValueMapRenderer
    Private mGroupRenderer As MapObjectsLT2.GroupRenderer
    ''' <summary>
    ''' Records walked by testarTema and by the NORMAL/QUERY export; the RANGE export replaces it
    ''' with each range's search result, so after a RANGE export it no longer holds what the
    ''' constructor stored.
    ''' </summary>
    Private mRecords As MapObjectsLT2.Recordset
    ''' <summary>
    ''' Export kind compared in createKml with "NORMAL", "QUERY" and "TEMATICO"; any other value
    ''' produces a KML with only the document header and closing tags.
    ''' </summary>
    Private mTipoPrivilia As String
    ''' <summary>
    ''' Thematic kind compared with "UNIQUE" and "RANGE" when the export kind is "TEMATICO".
    ''' </summary>
    Private mTipoTematico As String
    Private mTipoRange As String
    ''' <summary>
    ''' Prefix for each RANGE folder name, such as "Range 1"; traduz replaces it with translated
    ''' text when a translation is available, otherwise this default stays.
    ''' </summary>
    Private faixa As String = "Range"

    ''' <summary>
    ''' Loads translation set 39 and, if it loaded, takes row 0 at the column the translation
    ''' reports as column 0 as the range label.
    ''' </summary>
    Private Sub traduz()
        Dim trad As New Traducao(39)
        With trad
            If trad.ok Then
                faixa = trad.Linhas(0)(trad.coluna(0))
            End If
        End With
        trad = Nothing
    End Sub
    ''' <summary>
    ''' Each constructor also calls traduz, so the range label is fixed once per instance. This
    ''' overload exports all of the layer's records.
    ''' </summary>
    Sub New(ByVal name As String, ByVal pTema As MapObjectsLT2.MapLayer, ByVal type As String)
        mTema = pTema
        mName = name
        mTipoPrivilia = type
        mRecords = pTema.Records
        traduz()
    End Sub
    Sub New(ByVal name As String, ByVal pTema As MapObjectsLT2.MapLayer, ByVal type As String, ByVal typeTematic As String)
        mTema = pTema
        mName = name
        mTipoPrivilia = type
        mTipoTematico = typeTematic
        mRecords = pTema.Records
        traduz()
    End Sub

    Sub New(ByVal name As String, ByVal pTema As MapObjectsLT2.MapLayer, ByVal type As String, ByVal typeTematic As String, ByVal typerange As String)
        mTema = pTema
        mName = name
        mTipoPrivilia = type
        mTipoTematico = typeTematic
        mTipoRange = typerange
        mRecords = pTema.Records
        traduz()
    End Sub

    ''' <summary>
    ''' Takes an explicit recordset in place of the layer's own records, so a NORMAL or QUERY export
    ''' writes only these records, while the thematic branches still search the whole layer.
    ''' </summary>
    Sub New(ByVal name As String, ByVal pTema As MapObjectsLT2.MapLayer, ByVal type As String, ByVal records As MapObjectsLT2.Recordset)
        mTema = pTema
        mName = name
        mTipoPrivilia = type
        mRecords = records
        traduz()
    End Sub

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    ''' <summary>
    ''' Changing this after construction changes which branch createKml takes.
    ''' </summary>
    Public Property TipoPrivilia() As String
        Get
            Return mTipoPrivilia
        End Get
        Set(ByVal value As String)
            mTipoPrivilia = value
        End Set
    End Property

    Public Property TipoTematico() As String
        Get
            Return mTipoTematico
        End Get
        Set(ByVal value As String)
            mTipoTematico = value
        End Set
    End Property

    Public Property TipoRange() As String
        Get
            Return mTipoRange
        End Get
        Set(ByVal value As String)
            mTipoRange = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True only when the layer passes both checks; the ByRef type reports why it failed: 0
    ''' passed, 1 too many records, 2 extent outside geographic range, 3 both. For example, a
    ''' polygon layer with 6000 records whose extent Left is -200 first gets type 1 and then 3, and
    ''' returns False.
    ''' </summary>
    Public Function testarTema(ByRef type As Integer) As Boolean
        Dim count As String = mRecords.Count
        type = 0
        ' Record limits depend on shape type: more than 20000 points, 10000 lines or 5000 polygons
        ' sets type 1. Any other shape type skips the count check.
        Select Case mTema.ShapeType
            Case MapObjectsLT2.ShapeTypeConstants.moShapeTypePoint
                If mRecords.Count > 20000 Then
                    type = 1
                End If
            Case MapObjectsLT2.ShapeTypeConstants.moShapeTypeLine
                If mRecords.Count > 10000 Then
                    type = 1
                End If
            Case MapObjectsLT2.ShapeTypeConstants.moShapeTypePolygon
                If mRecords.Count > 5000 Then
                    type = 1
                End If
        End Select
        ' Any edge of the extent outside ±90 for Top and Bottom or ±180 for Left and Right marks
        ' the layer as not in latitude and longitude degrees, which is what KML coordinates
        ' expect.
        If mTema.Extent.Top > 90 Or _
        mTema.Extent.Top < -90 Or _
        mTema.Extent.Bottom > 90 Or _
        mTema.Extent.Bottom < -90 Or _
        mTema.Extent.Left > 180 Or _
        mTema.Extent.Left < -180 Or _
        mTema.Extent.Right > 180 Or _
        mTema.Extent.Right < -180 Then
            ' A layer failing both checks reports 3, so callers can tell the combined case apart
            ' from each single one.
            If type = 1 Then
                type = 3
            Else
                type = 2
            End If
            Return False
        End If
        If type = 1 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Nothing is written if the save dialog is cancelled. Otherwise the field dialog is shown, the
    ''' file is overwritten, and the KML body depends on TipoPrivilia and TipoTematico.
    ''' </summary>
    Public Sub createKml()
        Dim path As New SaveFileDialog
        ' DefaultExt is given the whole filter text rather than a bare extension; the Filter line
        ' is what limits the dialog to .kml files.
        path.DefaultExt = "Google Earth KML|*.kml"
        path.Filter = "Google Earth KML|*.kml"
        path.FileName = Me.Name
        If path.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The modal field list supplies three choices: the field used for each placemark name
            ' (cbNome), an optional field used for its description (cbDescricao), and whether the
            ' description is prefixed with the field name (chCampo).
            Dim frmCombos As New frmFieldList(mTema, mTipoPrivilia, mTipoTematico)
            Dim nome As String
            Dim desc As String
            Dim nameTipe As Boolean
            frmCombos.ShowDialog()
            nome = frmCombos.cbNome.Text
            desc = frmCombos.cbDescricao.Text
            nameTipe = frmCombos.chCampo.Checked
            ' The choices are copied into locals before the form is disposed, because the export
            ' below needs them after the form is gone.
            frmCombos.Dispose()
            frmCombos = Nothing
            Dim count As Integer = 0
            ' False means an existing file at that path is replaced, not appended to.
            Dim file As New IO.StreamWriter(path.FileName, False)
            ' Finally closes the writer even when an export step throws. The exception still
            ' reaches the caller, and the file is left partly written.
            Try
            ' The header declares UTF-8, which matches the StreamWriter default encoding.
            file.WriteLine("<?xml version=" + """1.0""" + " encoding=" + """UTF-8""" + "?>")
            file.WriteLine("<kml xmlns=" & """http://earth.google.com/kml/2.1""" & ">")
            file.WriteLine("<Document>")
            file.WriteLine("<name>" & IO.Path.GetFileName(path.FileName) & "</name>")
            Select Case TipoPrivilia
                ' NORMAL and QUERY write every record in mRecords under a single style built from
                ' the layer's own symbol. count grows once per record here, but the style is
                ' created before the loop.
                Case "NORMAL", "QUERY"
                    Dim newName As String
                    Dim newDesc As String
                    Dim pPointTmp As MapObjectsLT2.Point
                    Dim pLineTmp As MapObjectsLT2.Line
                    Dim pPolygonTmp As MapObjectsLT2.Polygon
                    ' Rewinds mRecords so the export starts at the first record even if testarTema
                    ' or an earlier export used it.
                    mRecords.MoveFirst()
                    Select Case mTema.ShapeType
                        Case MapObjectsLT2.ShapeTypeConstants.moShapeTypePoint
                            ' The style id argument joins newName and count. newName has not been
                            ' set yet at this point, so the id comes from the current count.
                            Dim pStylePoint As New googleStyle(newName & count, "Point")
                            pStylePoint.IconColor = convertColor(mTema.Symbol.Color)
                            pStylePoint.IconScale = convertSize(mTema.Symbol.Size)
                            pStylePoint.IconRotation = mTema.Symbol.Rotation
                            pStylePoint.IconPath = convertIcon(mTema.Symbol.Style)
                            pStylePoint.writeStylePoint(file)
                            While Not mRecords.EOF
                                ' Each record's geometry is read from the "Shape" field and cast
                                ' to the type matching the layer's ShapeType.
                                pPointTmp = CType(mRecords.Fields.Item("Shape").Value, MapObjectsLT2.Point)
                                newName = CStr(mRecords.Fields.Item(nome).Value)
                                ' With an empty description field, newDesc is never assigned and
                                ' the placemark gets no description text. With chCampo checked, a
                                ' field POP holding 1200 gives "POP = 1200", and unchecked gives
                                ' just the value.
                                If desc <> "" Then
                                    If nameTipe Then
                                        newDesc = desc & " = " & mRecords.Fields.Item(desc).Value
                                    Else
                                        newDesc = mRecords.Fields.Item(desc).Value
                                    End If
                                End If

                                Dim pGooglePoint As New googlePoint(newName, newDesc, 1, pPointTmp)
                                ' Every placemark refers to the one style written above by its Id,
                                ' so all records share the layer's symbol.
                                pGooglePoint.write(file, pStylePoint.Id)
                                pGooglePoint = Nothing
                                count += 1
                                mRecords.MoveNext()
                            End While
                            pStylePoint = Nothing
                        Case MapObjectsLT2.ShapeTypeConstants.moShapeTypeLine
                            Dim pStyleLine As New googleStyle(newName & count, "Line")
                            pStyleLine.LineColor = convertColor(mTema.Symbol.Color)
                            pStyleLine.LineWidth = convertSize(mTema.Symbol.Size)
                            pStyleLine.writeStyleLine(file)
                            While Not mRecords.EOF
                                pLineTmp = CType(mRecords.Fields.Item("Shape").Value, MapObjectsLT2.Line)
                                newName = CStr(mRecords.Fields.Item(nome).Value)
                                If desc <> "" Then
                                    If nameTipe Then
                                        newDesc = desc & " = " & mRecords.Fields.Item(desc).Value
                                    Else
                                        newDesc = mRecords.Fields.Item(desc).Value
                                    End If
                                End If

                                Dim pGoogleLine As New googleLine(newName, newDesc, 1, pLineTmp)
                                pGoogleLine.write(file, pStyleLine.Id)
                                pGoogleLine = Nothing
                                count += 1
                                mRecords.MoveNext()
                            End While
                            pStyleLine = Nothing

                        Case MapObjectsLT2.ShapeTypeConstants.moShapeTypePolygon
                            Dim pStylePolygon As New googleStyle(newName & count, "Polygon")
                            ' Outline colour comes from the symbol's OutlineColor, fill colour
                            ' from its Color, and outline width from its Size scaled by
                            ' convertSize.
                            pStylePolygon.OutlineColor = convertColor(mTema.Symbol.OutlineColor)
                            pStylePolygon.FillColor = convertColor(mTema.Symbol.Color)
                            pStylePolygon.OutlineWidth = convertSize(mTema.Symbol.Size)
                            ' A transparent fill writes fill 0, and any other style fills. The outline
                            ' follows the symbol's Outline flag.
                            pStylePolygon.Fill = IIf(mTema.Symbol.Style = MapObjectsLT2.FillStyleConstants.moTransparentFill, 0, 1)
                            pStylePolygon.Outline = IIf(mTema.Symbol.Outline, 1, 0)
                            pStylePolygon.writeStylePolygon(file)
                            While Not mRecords.EOF
                                pPolygonTmp = CType(mRecords.Fields.Item("Shape").Value, MapObjectsLT2.Polygon)
                                newName = CStr(mRecords.Fields.Item(nome).Value)
                                If desc <> "" Then
                                    If nameTipe Then
                                        newDesc = desc & " = " & mRecords.Fields.Item(desc).Value
                                    Else
                                        newDesc = mRecords.Fields.Item(desc).Value
                                    End If
                                End If

                                Dim pGooglePolygon As New googlePolygon(newName, newDesc, 1, pPolygonTmp)
                                pGooglePolygon.write(file, pStylePolygon.Id)
                                pGooglePolygon = Nothing
                                count += 1
                                mRecords.MoveNext()
                            End While
                            pStylePolygon = Nothing
                    End Select
                Case "TEMATICO"
                    ' The layer's renderer must be a GroupRenderer whose first renderer is the
                    ' value map or class breaks renderer; the CType casts throw if it is not.
                    mGroupRenderer = CType(mTema.Renderer, MapObjectsLT2.GroupRenderer)
                    Select Case mTipoTematico
                        Case "UNIQUE"
                            ' One style and one record search per distinct value: value i uses
                            ' Symbol(i), and all features whose field equals that value are
                            ' written with that style.
                            mValueRenderer = CType(mGroupRenderer.Renderer(0), MapObjectsLT2.ValueMapRenderer)
                            For i As Integer = 0 To mValueRenderer.ValueCount - 1
                                Dim pRecords As MapObjectsLT2.Recordset
                                ' typeField returns the field type code. When it is 8, the value
                                ' is wrapped in single quotes; for any other code it is inserted
                                ' bare. For example, field TIPO with value A and code 8 gives
                                ' "FeatureId > -1 and TIPO = 'A'".
                                If typeField(mValueRenderer.Field) <> 8 Then
                                    pRecords = mTema.SearchExpression("FeatureId > -1 and " & mValueRenderer.Field & " = " & mValueRenderer.Value(CShort(i)))
                                Else
                                    pRecords = mTema.SearchExpression("FeatureId > -1 and " & mValueRenderer.Field & " = '" & mValueRenderer.Value(CShort(i)) & "'")
                                End If
                                Dim newName As String
                                Dim newDesc As String
                                Dim pPointTmp As MapObjectsLT2.Point
                                Dim pLineTmp As MapObjectsLT2.Line
                                Dim pPolygonTmp As MapObjectsLT2.Polygon
                                Select Case mTema.ShapeType
                                    Case MapObjectsLT2.ShapeTypeConstants.moShapeTypePoint
                                        Dim pStylePoint As New googleStyle(newName & count, "Point")
                                        pStylePoint.IconColor = convertColor(mValueRenderer.Symbol(CShort(i)).Color)
                                        pStylePoint.IconScale = convertSize(mValueRenderer.Symbol(CShort(i)).Size)
                                        pStylePoint.IconRotation = mValueRenderer.Symbol(CShort(i)).Rotation
                                        pStylePoint.IconPath = convertIcon(mValueRenderer.Symbol(CShort(i)).Style)
                                        pStylePoint.writeStylePoint(file)
                                        While Not pRecords.EOF
                                            pPointTmp = CType(pRecords.Fields.Item("Shape").Value, MapObjectsLT2.Point)
                                            newName = CStr(pRecords.Fields.Item(nome).Value)
                                            If desc <> "" Then
                                                If nameTipe Then
                                                    newDesc = desc & " = " & pRecords.Fields.Item(desc).Value
                                                Else
                                                    newDesc = pRecords.Fields.Item(desc).Value
                                                End If
                                            End If

                                            Dim pGooglePoint As New googlePoint(newName, newDesc, 1, pPointTmp)
                                            pGooglePoint.write(file, pStylePoint.Id)
                                            pGooglePoint = Nothing
                                            pRecords.MoveNext()
                                        End While
                                        ' In the thematic branches count grows once per class
                                        ' rather than per record, so each class's style gets a
                                        ' distinct count suffix. Unlike RANGE, UNIQUE classes are
                                        ' not wrapped in folders.
                                        count += 1
                                        pStylePoint = Nothing
                                    Case MapObjectsLT2.ShapeTypeConstants.moShapeTypeLine
                                        Dim pStyleLine As New googleStyle(newName & count, "Line")
                                        pStyleLine.LineColor = convertColor(CType(mValueRenderer.Symbol(CShort(i)), MapObjectsLT2.Symbol).Color)
                                        pStyleLine.LineWidth = convertSize(CType(mValueRenderer.Symbol(CShort(i)), MapObjectsLT2.Symbol).Size)
                                        pStyleLine.writeStyleLine(file)
                                        While Not pRecords.EOF
                                            pLineTmp = CType(pRecords.Fields.Item("Shape").Value, MapObjectsLT2.Line)
                                            newName = CStr(pRecords.Fields.Item(nome).Value)
                                            If desc <> "" Then
                                                If nameTipe Then
                                                    newDesc = desc & " = " & pRecords.Fields.Item(desc).Value
                                                Else
                                                    newDesc = pRecords.Fields.Item(desc).Value
                                                End If
                                            End If

                                            Dim pGoogleLine As New googleLine(newName, newDesc, 1, pLineTmp)
                                            pGoogleLine.write(file, pStyleLine.Id)
                                            pGoogleLine = Nothing
                                            pRecords.MoveNext()
                                        End While
                                        pStyleLine = Nothing
                                        count += 1
                                    Case MapObjectsLT2.ShapeTypeConstants.moShapeTypePolygon
                                        Dim pStylePolygon As New googleStyle(newName & count, "Polygon")
                                        pStylePolygon.OutlineColor = convertColor(CType(mValueRenderer.Symbol(CShort(i)), MapObjectsLT2.Symbol).OutlineColor)
                                        pStylePolygon.FillColor = convertColor(CType(mValueRenderer.Symbol(CShort(i)), MapObjectsLT2.Symbol).Color)
                                        pStylePolygon.OutlineWidth = convertSize(CType(mValueRenderer.Symbol(CShort(i)), MapObjectsLT2.Symbol).Size)
                                        pStylePolygon.Fill = IIf(CType(mValueRenderer.Symbol(CShort(i)), MapObjectsLT2.Symbol).Style = MapObjectsLT2.FillStyleConstants.moTransparentFill, 0, 1)
                                        pStylePolygon.Outline = IIf(CType(mValueRenderer.Symbol(CShort(i)), MapObjectsLT2.Symbol).Outline, 1, 0)
                                        pStylePolygon.writeStylePolygon(file)
                                        While Not pRecords.EOF
                                            pPolygonTmp = CType(pRecords.Fields.Item("Shape").Value, MapObjectsLT2.Polygon)
                                            newName = CStr(pRecords.Fields.Item(nome).Value)
                                            If desc <> "" Then
                                                If nameTipe Then
                                                    newDesc = desc & " = " & pRecords.Fields.Item(desc).Value
                                                Else
                                                    newDesc = pRecords.Fields.Item(desc).Value
                                                End If
                                            End If

                                            Dim pGooglePolygon As New googlePolygon(newName, newDesc, 1, pPolygonTmp)
                                            pGooglePolygon.write(file, pStylePolygon.Id)
                                            pGooglePolygon = Nothing
                                            pRecords.MoveNext()
                                        End While
                                        pStylePolygon = Nothing
                                        count += 1
                                End Select

                            Next
                        Case "RANGE"
                            Dim i As Integer = 0
                            ' A class breaks renderer with n breaks yields n + 1 classes, so the
                            ' loop runs from 0 to BreakCount inclusive and reads Symbol(i) for
                            ' each class.
                            mBreakRenderer = CType(mGroupRenderer.Renderer(0), MapObjectsLT2.ClassBreaksRenderer)

                            ' With breaks 10 and 20, folder 1 gets field < 10, folder 2 gets field
                            ' >= 10 and < 20, and folder 3 gets field >= 20. Each folder is named
                            ' with faixa and i + 1.
                            For i = 0 To mBreakRenderer.BreakCount
                                file.WriteLine("<Folder>")
                                ' open 0 makes each range folder start collapsed in Google Earth.
                                file.WriteLine("<open>0</open>")
                                If i = 0 Then
                                    ' CStr formats the break with the current culture, so a
                                    ' decimal comma is replaced by a dot before it goes into the
                                    ' search expression; 2,5 becomes 2.5. The description lines
                                    ' keep the culture-formatted text.
                                    mRecords = mTema.SearchExpression("FeatureId > -1 and " & mBreakRenderer.Field & " < " & Replace(CStr(mBreakRenderer.Break(CShort(i))), ",", "."))
                                    file.WriteLine("<name>" & faixa & " " & i + 1 & "</name>")
                                    file.WriteLine("<description><![CDATA[" & mBreakRenderer.Field & " &lt  " & CStr(mBreakRenderer.Break(CShort(i))) & "]]></description>")
                                ElseIf i = mBreakRenderer.BreakCount Then
                                    mRecords = mTema.SearchExpression("FeatureId > -1 and " & mBreakRenderer.Field & " >= " & Replace(CStr(mBreakRenderer.Break(CShort(i - 1))), ",", "."))
                                    file.WriteLine("<name>" & faixa & " " & i + 1 & "</name>")
                                    file.WriteLine("<description><![CDATA[" & mBreakRenderer.Field & " &gt =  " & CStr(mBreakRenderer.Break(CShort(i - 1))) & "]]></description>")
                                Else
                                    ' Middle classes are half-open, lower break inclusive and
                                    ' upper break exclusive, so a value equal to a break falls in
                                    ' the higher class and no record lands in two folders.
                                    mRecords = mTema.SearchExpression("FeatureId > -1 and " & _
                                    mBreakRenderer.Field & " < " & Replace(CStr(mBreakRenderer.Break(CShort(i))), ",", ".") & " and " & _
                                    mBreakRenderer.Field & " >= " & Replace(CStr(mBreakRenderer.Break(CShort(i - 1))), ",", "."))
                                    file.WriteLine("<name>" & faixa & " " & i + 1 & "</name>")
                                    file.WriteLine("<description><![CDATA[" & mBreakRenderer.Field & " &gt =  " & CStr(mBreakRenderer.Break(CShort(i - 1))) & " -  &lt  " & CStr(mBreakRenderer.Break(CShort(i))) & "]]></description>")
                                End If
                                Dim newName As String
                                Dim newDesc As String
                                Dim pPointTmp As MapObjectsLT2.Point
                                Dim pLineTmp As MapObjectsLT2.Line
                                Dim pPolygonTmp As MapObjectsLT2.Polygon
                                Select Case mTema.ShapeType
                                    Case MapObjectsLT2.ShapeTypeConstants.moShapeTypePoint
                                        Dim pStylePoint As New googleStyle(newName & count, "Point")
                                        pStylePoint.IconColor = convertColor(mBreakRenderer.Symbol(CShort(i)).Color)
                                        pStylePoint.IconScale = convertSize(mBreakRenderer.Symbol(CShort(i)).Size)
                                        pStylePoint.IconRotation = mBreakRenderer.Symbol(CShort(i)).Rotation
                                        pStylePoint.IconPath = convertIcon(mBreakRenderer.Symbol(CShort(i)).Style)
                                        pStylePoint.writeStylePoint(file)
                                        ' mRecords now holds only this range's search result, so
                                        ' the loop writes just the features in the current class.
                                        While Not mRecords.EOF
                                            pPointTmp = CType(mRecords.Fields.Item("Shape").Value, MapObjectsLT2.Point)
                                            newName = CStr(mRecords.Fields.Item(nome).Value)
                                            If desc <> "" Then
                                                If nameTipe Then
                                                    newDesc = desc & " = " & mRecords.Fields.Item(desc).Value
                                                Else
                                                    newDesc = mRecords.Fields.Item(desc).Value
                                                End If
                                            End If

                                            Dim pGooglePoint As New googlePoint(newName, newDesc, 1, pPointTmp)
                                            pGooglePoint.write(file, pStylePoint.Id)
                                            pGooglePoint = Nothing
                                            mRecords.MoveNext()
                                        End While
                                        count += 1
                                        pStylePoint = Nothing
                                    Case MapObjectsLT2.ShapeTypeConstants.moShapeTypeLine
                                        Dim pStyleLine As New googleStyle(newName & count, "Line")
                                        pStyleLine.LineColor = convertColor(CType(mBreakRenderer.Symbol(CShort(i)), MapObjectsLT2.Symbol).Color)
                                        pStyleLine.LineWidth = convertSize(CType(mBreakRenderer.Symbol(CShort(i)), MapObjectsLT2.Symbol).Size)
                                        pStyleLine.writeStyleLine(file)
                                        While Not mRecords.EOF
                                            pLineTmp = CType(mRecords.Fields.Item("Shape").Value, MapObjectsLT2.Line)
                                            newName = CStr(mRecords.Fields.Item(nome).Value)
                                            If desc <> "" Then
                                                If nameTipe Then
                                                    newDesc = desc & " = " & mRecords.Fields.Item(desc).Value
                                                Else
                                                    newDesc = mRecords.Fields.Item(desc).Value
                                                End If
                                            End If

                                            Dim pGoogleLine As New googleLine(newName, newDesc, 1, pLineTmp)
                                            pGoogleLine.write(file, pStyleLine.Id)
                                            pGoogleLine = Nothing
                                            mRecords.MoveNext()
                                        End While
                                        count += 1
                                        pStyleLine = Nothing
                                    Case MapObjectsLT2.ShapeTypeConstants.moShapeTypePolygon
                                        Dim pStylePolygon As New googleStyle(newName & count, "Polygon")
                                        pStylePolygon.OutlineColor = convertColor(CType(mBreakRenderer.Symbol(CShort(i)), MapObjectsLT2.Symbol).OutlineColor)
                                        pStylePolygon.FillColor = convertColor(CType(mBreakRenderer.Symbol(CShort(i)), MapObjectsLT2.Symbol).Color)
                                        pStylePolygon.OutlineWidth = convertSize(CType(mBreakRenderer.Symbol(CShort(i)), MapObjectsLT2.Symbol).Size)
                                        pStylePolygon.Fill = IIf(CType(mBreakRenderer.Symbol(CShort(i)), MapObjectsLT2.Symbol).Style = MapObjectsLT2.FillStyleConstants.moTransparentFill, 0, 1)
                                        pStylePolygon.Outline = IIf(CType(mBreakRenderer.Symbol(CShort(i)), MapObjectsLT2.Symbol).Outline, 1, 0)
                                        pStylePolygon.writeStylePolygon(file)
                                        While Not mRecords.EOF
                                            pPolygonTmp = CType(mRecords.Fields.Item("Shape").Value, MapObjectsLT2.Polygon)
                                            newName = CStr(mRecords.Fields.Item(nome).Value)
                                            If desc <> "" Then
                                                If nameTipe Then
                                                    newDesc = desc & " = " & mRecords.Fields.Item(desc).Value
                                                Else
                                                    newDesc = mRecords.Fields.Item(desc).Value
                                                End If
                                            End If

                                            Dim pGooglePolygon As New googlePolygon(newName, newDesc, 1, pPolygonTmp)
                                            pGooglePolygon.write(file, pStylePolygon.Id)
                                            pGooglePolygon = Nothing
                                            mRecords.MoveNext()
                                        End While
                                        pStylePolygon = Nothing
                                        count += 1
                                End Select
                                ' Closes the folder opened at the top of this iteration, after
                                ' that class's style and placemarks, so each range sits in its own
                                ' folder.
                                file.WriteLine("</Folder>")
                            Next
                    End Select
            End Select
            ' The closing tags are written in every branch, including an export kind no branch
            ' matches.
            file.WriteLine("</Document>")
            file.WriteLine("</kml>")
            Finally
                file.Close()
            End Try
            file = Nothing
        End If
        ' The save dialog is disposed whether or not the user chose a file.
        path.Dispose()
        path = Nothing
    End Sub

    ''' <summary>
    ''' Builds a KML colour string in aabbggrr order: alpha fixed at FF, then blue, green and red as
    ''' two hex digits each. Pure red (R 255, G 0, B 0) gives "FF0000FF". Convert.ToInt32 throws
    ''' OverflowException for inputs above Int32.MaxValue.
    ''' </summary>
    Private Function convertColor(ByVal color As UInteger) As String
        ' FromOle reads the MapObjects colour value as an OLE colour and splits it into R, G and
        ' B.
        Dim tmp As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(Convert.ToInt32(color))
        Dim str As String = "FF"
        ' Hex drops leading zeros, so single-digit results are padded; a channel of 0 gives "0"
        ' from Hex and "00" after padding.
        str += IIf(Hex(tmp.B).Length = 1, "0" & Hex(tmp.B), Hex(tmp.B))
        str += IIf(Hex(tmp.G).Length = 1, "0" & Hex(tmp.G), Hex(tmp.G))
        str += IIf(Hex(tmp.R).Length = 1, "0" & Hex(tmp.R), Hex(tmp.R))
        Return str
    End Function

    ''' <summary>
    ''' Maps marker styles 0 to 4 to the path values pathCirculoGoogle, pathQuadradoGoogle,
    ''' pathTriaguloGoogle, pathCruzGoogle and pathOutrosGoogle. Any other style leaves s
    ''' unassigned, so Nothing is returned.
    ''' </summary>
    Private Function convertIcon(ByVal style As Integer) As String
        Dim s As String
        Select Case style
            Case 0
                s = pathCirculoGoogle
            Case 1
                s = pathQuadradoGoogle
            Case 2
                s = pathTriaguloGoogle
            Case 3
                s = pathCruzGoogle
            Case 4
                s = pathOutrosGoogle
        End Select
        Return s
    End Function

    ''' <summary>
    ''' Scales a MapObjects symbol size by 1/12 for KML icon scale or line width, so 24 becomes 2
    ''' and 6 becomes 0.5. A size of 0 returns 0.1 rather than 0.
    ''' </summary>
    Private Function convertSize(ByVal size As Double) As Double
        If size = 0 Then
            Return 0.1
        Else
            Return size / 12
        End If
    End Function

    ''' <summary>
    ''' Scans the layer's table description for a field whose name equals the argument exactly and
    ''' returns its type code. It returns -1 when no field matches, and the UNIQUE query then
    ''' inserts the value without quotes.
    ''' </summary>
    Private Function typeField(ByVal field As String) As Integer

        For i As Integer = 0 To mTema.Records.TableDesc.FieldCount - 1
            If field = mTema.Records.TableDesc.FieldName(CShort(i)) Then
                Return mTema.Records.TableDesc.FieldType(CShort(i))
            End If
        Next

        Return -1
    End Function

End Class
