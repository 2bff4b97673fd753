' Places adaptive component instances in a Revit document from a semicolon-delimited text file,
' then assigns materials and optionally joins geometry. Make first indexes family symbols whose
' name contains _ZENMETRO, adaptive families named Zenmetro-geo_N by their trailing point count,
' and materials by name. It then calls LoadPoints to read the file into ElemInfo records before
' opening any transaction. Each record gets an instance of the family whose count equals its
' BasePointsCount; each file point moves two placement points to a bottom and a top elevation, and
' the instance's type is switched to the matching _ZENMETRO type. A second transaction sets the
' Грунт type parameter from the name pairs in dllForm1.dgv1, and a third, run when CheckBox2 is
' checked, joins the instances of each type pairwise, with progress shown on dllForm1 throughout.
Imports Autodesk.Revit.Attributes
Imports Autodesk.Revit.DB
Imports Autodesk.Revit.UI

Partial Public Class NextSampleCommand
    Implements IExternalCommand


    ''' <summary>
    ''' Runs three transactions in a fixed order: placement, material assignment, then joining. The
    ''' later two find instances by type name, so they only see instances whose type was switched
    ''' during placement.
    ''' </summary>
    Public Sub Make(doc As Document)

        ' Store all the FamilySymbols whose names contain _ZENMETRO in a list
        Dim allFamilySymbols = New FilteredElementCollector(doc).OfClass(GetType(FamilySymbol)).Cast(Of FamilySymbol)()

        ' These are the candidates for the per-element type switch in the placement loop; an
        ' element named Wall1 is matched against a type named exactly Wall1_ZENMETRO.
        Dim typeList = allFamilySymbols.Where(Function(f) f.Name.Contains("_ZENMETRO")).ToList()
        Dim allAdaptiveComponentFamilies = New FilteredElementCollector(doc).OfClass(GetType(Family)).Cast(Of Family)()
        Dim adaptiveComponentFamilies As List(Of Family) = allAdaptiveComponentFamilies.Where(Function(f) f.Name.StartsWith("Zenmetro-geo_")).ToList()

        ' Checked before any transaction starts, so a missing family aborts without changing the
        ' document.
        If adaptiveComponentFamilies.Count = 0 Then
            Throw New ArgumentException("Загрузите семейства с именем Zenmetro-geo_4")
        End If

        ' Make a dictionary for materials. The dictionary key is the name of the material and the value is the ElementId
        Dim allMaterials = New FilteredElementCollector(doc).OfClass(GetType(Material)).Cast(Of Material)
        ' ToDictionary throws if two materials share a name.
        Dim materials As Dictionary(Of String, ElementId) = allMaterials.ToDictionary(Function(m) m.Name, Function(m) m.Id)

        'Store the adaptive component families in a dictionary where the key is the number of reference points in the adaptive component and the value is the FaimilySymbol. 
        'This assumes that there is only one such FamilySymbol for each adaptive component.

        Dim adaptiveComponentSymbolByReferencePointsCount As New Dictionary(Of Integer, FamilySymbol)()
        For Each family In adaptiveComponentFamilies
            Dim name = family.Name
            ' The point count is the text after the last underscore, e.g. "Zenmetro-geo_8" gives
            ' 8. Any suffix that is not an integer aborts the command.
            Dim countStr = name.Split("_"c).Last()
            Dim count As Integer = 3
            If Not Integer.TryParse(countStr, count) Then
                Throw New ArgumentException("Неверный формат имени семейства")
            End If

            ' If two families end in the same number, the one the collector returns first is kept.
            If Not adaptiveComponentSymbolByReferencePointsCount.ContainsKey(count) Then
                ' Only one type per family is taken, the symbol for the first id returned; the
                ' placement loop switches the type by name afterwards.
                Dim symbol = DirectCast(doc.GetElement(family.GetFamilySymbolIds().First()), FamilySymbol)
                adaptiveComponentSymbolByReferencePointsCount.Add(count, symbol)
            End If
        Next
        ' The whole file is parsed before the transaction opens, so a format error leaves the
        ' document untouched.
        Dim elemList As List(Of ElemInfo) = LoadPoints(sf)
        ' Start a transaction to place the components
        Using trans As New Transaction(doc)
            ' All placements share this transaction; an exception inside leaves it uncommitted,
            ' and Revit rolls it back when the Using block disposes it.
            trans.Start("Размещение семейств")
            For Each elem In elemList
                ' Get the number of base points in the Prizma element in the text file and get the correct family by the number of base points for the newly created instance.
                Dim basePointsCount As Integer = elem.BasePointsCount
                ' An element with BasePointsCount 4 needs a family whose name ends in _4.
                If Not adaptiveComponentSymbolByReferencePointsCount.ContainsKey(basePointsCount) Then
                    Throw New ArgumentException($"Не найдено семейство Призма_{basePointsCount}")
                End If
                Dim symbol = adaptiveComponentSymbolByReferencePointsCount(basePointsCount)

                ' Create an instance of the adaptive component family
                Dim instance As FamilyInstance = AdaptiveComponentInstanceUtils.CreateAdaptiveComponentInstance(doc, symbol)
                ' Get the placement points of the instance
                Dim placementPoints As List(Of ElementId) = AdaptiveComponentInstanceUtils.GetInstancePlacementPointElementRefIds(instance).ToList()
                ' Iterate over the points in the text file and move the corresponding placement points in the instance
                Dim poi, poi1 As Short
                ' The poi/poi1 pairs depend on s_six: for "G", points 0 to 3 map to pairs (0,1),
                ' (2,3), (6,7), (4,5); for "T", points 0 to 2 map to (0,1), (2,3), (4,5). For
                ' example, with "G" the third point (i = 2) moves placement point 6 to
                ' ZelevationBottom and placement point 7 to ZelevationTop.
                For i As Integer = 0 To elem.Points.Count - 1
                    If s_six = "G" Then
                        If i = 0 Then
                            poi = 0
                            poi1 = 1
                        End If

                        If i = 1 Then
                            poi = 2
                            poi1 = 3
                        End If

                        If i = 2 Then
                            poi = 6
                            poi1 = 7
                        End If

                        If i = 3 Then
                            poi = 4
                            poi1 = 5
                        End If

                    End If
                    If s_six = "T" Then
                        If i = 0 Then
                            poi = 0
                            poi1 = 1
                        End If
                        If i = 1 Then
                            poi = 2
                            poi1 = 3
                        End If
                        If i = 2 Then
                            poi = 4
                            poi1 = 5
                        End If
                    End If
                    Dim pointInfo = elem.Points(i)
                    ' Placement points are addressed by index into the order returned by
                    ' GetInstancePlacementPointElementRefIds.
                    MovePointToXYZ(doc, placementPoints(poi), pointInfo.X, pointInfo.Y, pointInfo.ZelevationBottom)
                    MovePointToXYZ(doc, placementPoints(poi1), pointInfo.X, pointInfo.Y, pointInfo.ZelevationTop)
                Next
                ' The Comments parameter receives the element name from the file.
                instance.Parameter(BuiltInParameter.ALL_MODEL_INSTANCE_COMMENTS).[Set](elem.ElementName)

                ' A missing material throws inside the transaction, so the whole placement is
                ' undone; the material itself is assigned later from dgv1.
                If Not materials.ContainsKey(elem.MaterialName) Then
                    Throw New ArgumentException($"Не найден материал {elem.MaterialName}")
                End If
                ' If no type is named ElementName & "_ZENMETRO", the instance keeps the first type
                ' of the adaptive family.
                For i As Integer = 0 To typeList.Count - 1

                    ' The match is exact and case-sensitive. This type change is what lets the
                    ' material and join steps find the instance, since they filter instances by a
                    ' Name containing the row value plus _ZENMETRO.
                    If typeList(i).Name = elem.ElementName & "_ZENMETRO" Then
                        instance.ChangeTypeId(typeList(i).Id)

                        Exit For
                    End If
                Next

                ' Advances one step per placed element without passing Maximum. The label is
                ' rewritten only when the percentage exceeds the number Val reads from it by more
                ' than 5: with Maximum 200 and the label at "5 %", Value 22 gives 11 - 5 = 6, so
                ' the label becomes "11 %".
                If dllForm1.ProgressBar1.Value + 1 <= dllForm1.ProgressBar1.Maximum Then
                    dllForm1.ProgressBar1.Value += 1
                    dllForm1.ProgressBar1.Refresh()
                    If dllForm1.ProgressBar1.Value / dllForm1.ProgressBar1.Maximum * 100 - Val(dllForm1.Label1.Text) > 5 Then
                        dllForm1.Label1.Text = Format(dllForm1.ProgressBar1.Value / dllForm1.ProgressBar1.Maximum * 100, "0") & " %"
                        dllForm1.Label3.Text = "Импортировано  элементов " & Format(dllForm1.ProgressBar1.Value, "0") &
                        " из " & Format(dllForm1.ProgressBar1.Maximum, "0")
                        dllForm1.Label3.Refresh()
                        System.Windows.Forms.Application.DoEvents()
                    End If
                End If
                ' istatus is read after each element; at -1 the loop stops, and the instances
                ' placed so far are still committed.
                If istatus = -1 Then
                    Exit For
                End If
            Next
            ' After the loop the labels are set to the full count and 100 %, even when the loop
            ' ended early.
            dllForm1.Label3.Text = "Импортировано  элементов " & Format(dllForm1.ProgressBar1.Maximum, "0") &
                        " из " & Format(dllForm1.ProgressBar1.Maximum, "0")
            dllForm1.Label3.Refresh()
            dllForm1.Label1.Text = Format(100, "0") & " %"
            dllForm1.Label1.Refresh()
            System.Windows.Forms.Application.DoEvents()

            trans.Commit()

        End Using
        Using tran As New Transaction(doc)
            tran.Start("Назаначение материала")
            ' Each dgv1 row pairs an element name in column 0 with a material name in column 1.
            For i = 0 To dllForm1.dgv1.RowCount - 1
                ' Change the material
                Dim ai = New FilteredElementCollector(doc).OfClass(GetType(FamilyInstance)).Cast(Of FamilyInstance).Where(Function(f) f.Name.Contains(dllForm1.dgv1(0, i).Value.ToString & "_ZENMETRO")).ToList

                ' Only the first matching instance is used to reach its type; because Грунт is set
                ' on the type, the material applies to every instance of that type.
                If ai.Count > 0 Then
                    If ai(0).Document.GetElement(ai(0).GetTypeId()).LookupParameter("Грунт") Is Nothing Then
                        MsgBox("Nothing")
                    Else
                        ' Indexing materials throws if the row's material name is not in the
                        ' document, ending the command with this transaction uncommitted.
                        ai(0).Document.GetElement(ai(0).GetTypeId()).LookupParameter("Грунт").[Set](materials(dllForm1.dgv1(1, i).Value.ToString()))
                    End If

                End If

            Next
            tran.Commit()
        End Using
        If dllForm1.CheckBox2.Checked = True Then
            ' The bar restarts at 1 for the join phase, and the label is reset to "0 %" so the
            ' 5-point threshold measures from zero.
            dllForm1.ProgressBar1.Value = 1
            dllForm1.ProgressBar1.Refresh()
            dllForm1.Label3.Text = "Соединение  элементов"
            dllForm1.Label3.Refresh()
            dllForm1.Label1.Text = "" & "0" & " %"
            dllForm1.Label1.Refresh()
            System.Windows.Forms.Application.DoEvents()
            dllForm1.Label1.Refresh()
            dllForm1.ProgressBar1.Refresh()
            dllForm1.Label3.Refresh()
            Using t As New Transaction(doc)
                dllForm1.ProgressBar1.Value = 1

                t.Start("join")
                For i = 0 To dllForm1.dgv1.RowCount - 1
                    ' Instances are regrouped per row by name, so only instances sharing that
                    ' row's type are joined with each other.
                    Dim sno = New FilteredElementCollector(doc).OfClass(GetType(FamilyInstance)).Cast(Of FamilyInstance).Where(Function(f) f.Name.Contains(dllForm1.dgv1(0, i).Value.ToString & "_ZENMETRO")).ToList

                    If sno.Count < 1 Then
                    Else

                        ' Every unordered pair is visited once because i_count_2 starts after
                        ' i_count, so 4 instances give 6 pairs; the bar advances per instance, not
                        ' per pair.
                        For i_count = 0 To sno.Count - 1

                            If dllForm1.ProgressBar1.Value + 1 <= dllForm1.ProgressBar1.Maximum Then
                                dllForm1.ProgressBar1.Value += 1
                                dllForm1.ProgressBar1.Refresh()
                                If dllForm1.ProgressBar1.Value / dllForm1.ProgressBar1.Maximum * 100 - Val(dllForm1.Label1.Text) > 5 Then
                                    dllForm1.Label1.Text = Format(dllForm1.ProgressBar1.Value / dllForm1.ProgressBar1.Maximum * 100, "0") & " %"
                                    System.Windows.Forms.Application.DoEvents()
                                End If
                            End If


                            For i_count_2 = i_count + 1 To sno.Count - 1
                                ' The check skips pairs that are already joined before calling
                                ' JoinGeometry.
                                If JoinGeometryUtils.AreElementsJoined(doc, sno(i_count), sno(i_count_2)) = False Then
                                    JoinGeometryUtils.JoinGeometry(doc, sno(i_count), sno(i_count_2))
                                End If
                            Next
                        Next
                    End If

                Next
                dllForm1.Label1.Text = Format(100, "0") & " %"
                dllForm1.Label1.Refresh()
                dllForm1.ProgressBar1.Refresh()
                System.Windows.Forms.Application.DoEvents()
                t.Commit()
            End Using


        End If
    End Sub

    ''' <summary>
    ''' Loads the elements and their points from the text file
    ''' </summary>
    ''' <param name="filePath">The full file path of the text file.</param>
    ''' <returns>List of the elements in the file, each with its material name, element name and points</returns>
    Public Function LoadPoints(filePath As String) As List(Of ElemInfo)
        If Not System.IO.File.Exists(filePath) Then
            Throw New Exception($"Не найден файл {filePath}")
        End If
        Dim elemInfoList As New List(Of ElemInfo)()
        Dim lines As String() = System.IO.File.ReadAllLines(filePath)

        ' The file is a sequence of blocks: a header line "#material;name" followed by point lines
        ' "x;y;zBottom;zTop" up to the next "#" line or the end of the file. Lines before the
        ' first header are ignored.
        For i = 0 To lines.Length - 1
            Dim line As String = lines(i)
            If line.StartsWith("#") Then
                line = line.Substring(1)
                Dim elemInfo = New ElemInfo
                Dim words As String() = line.Split(";"c)
                elemInfo.MaterialName = words(0)
                elemInfo.ElementName = words(1)
                For j = i + 1 To lines.Length - 1
                    Dim lin As String = lines(j)
                    If lin.StartsWith("#") Then
                        ' Setting i to j - 1 lets the outer loop's Next land on the next header,
                        ' skipping the point lines just read. When no header follows, the outer
                        ' loop later passes over the remaining lines, which do not start with "#".
                        i = j - 1
                        Exit For
                    End If
                    words = lin.Split(";"c)
                    Dim pointInfo = New PointInfo With {
                        .X = TryParse(words(0), j),
                        .Y = TryParse(words(1), j),
                        .ZelevationBottom = TryParse(words(2), j),
                        .ZelevationTop = TryParse(words(3), j)
                    }
                    elemInfo.Points.Add(pointInfo)
                Next
                ' A header with no point lines still adds an element, with no points added to it.
                elemInfoList.Add(elemInfo)
            End If
        Next
        Return elemInfoList
    End Function

    Private Function TryParse(s As String, lineNumber As Integer) As Double
        Dim d = 0.0
        ' Double.TryParse without a culture argument uses the current culture, so the file's
        ' decimal separator must match it. The reported line number is the zero-based index j, one
        ' less than the line number shown in an editor.
        If Not Double.TryParse(s, d) Then
            Throw New ArgumentException($"Не удалось распарсить текст {s} в строке {lineNumber}")
        End If
        Return d
    End Function

End Class
