' Imports one foundation element from the open sequential file #1 into the Revit project. It
' builds the element's concrete body as a family in a temporary family document, loads and places
' that family, and writes the concrete volumes into its parameters. It then reads reinforcement
' records and creates rebar hosted by the placed instance. MakeWork reads header fields in a fixed
' order, then a stream of code pairs (skod, skod1), each followed by the fields of one bar group,
' and jumps between labels according to the next pair; "end", "next" or istatus -1 stops the
' reading. Fields of the partial class (srsm, imarka, the vb_* volumes, delev, izh, w and the
' coordinate fields ix, iy, iz, iy1) carry state between MakeWork and the Create* helpers, which
' take no coordinates as arguments.
Imports Autodesk.Revit.Attributes
Imports Autodesk.Revit.DB
Imports Autodesk.Revit.DB.[Structure]
Imports Autodesk.Revit.ApplicationServices
Imports Autodesk.Revit.UI
Imports Autodesk.Revit.UI.Selection
Imports System.Math
Imports System.IO
Partial Public Class NextSampleCommand
    Implements IExternalCommand

    ''' <summary>
    ''' Each call handles one element; if the user declines to replace an existing family, it
    ''' returns early with skod set to "end".
    ''' </summary>
    Private Sub MakeWork()

        Dim rsheck As Integer
        Dim i As Short, ic As Short, iv As Short
        Dim m As Short, s As Short, w As Short, x As Short, af As Short
        Dim K As Short, c As Short
        Dim nsv As Single

        ' The family template is opened fresh on every call and closed at the end; CreateFamily1
        ' draws this element's geometry into it inside txn.
        Dim pathpr As String = stempdir & "torevit.rfa"
        Dim doc2 As Document = app.OpenDocumentFile(pathpr)

        Dim txn As Transaction
        txn = New Transaction(doc2, "RvtCmd_CrExtrusion")

        ' A single leading "next" marker left after the previous element is skipped, so srsm holds
        ' the mark name.
        Input(1, srsm)
        If srsm = "next" Then
            Input(1, srsm)
        End If
        ' srsm1 remembers the previous mark; on the first call it is seeded with the current one,
        ' so the comparison below counts that call as a repeat of the same mark.
        If srsm1 = "" Then
            srsm1 = srsm
        End If
        Input(1, stip)
        ' The concrete grades of the cap, its grout, bedding and piles ("Бетон B25 F150"), which
        ' the model takes no material from, run up to a blank field.
        Dim sbet As String
        Do : Input(1, sbet) : Loop Until sbet = ""
        Input(1, ixbt)
        Input(1, iybt)
        Dim strpod As String
        Input(1, strpod)
        ' nug is the rotation angle in degrees used at the end; Val gives 0 for a non-numeric
        ' string, which skips the rotation.
        nug = Val(strpod)
        ' Only the "fund" type carries a mirror flag; for other types it stays empty, so no
        ' mirroring happens.
        s_zerkalo = ""
        If stip = "fund" Then
            Input(1, s_zerkalo)
        End If

        ' A negative iv skips all reinforcement reading and goes straight to the commit.
        Input(1, iv)

        ' Example: marks A, A, B give families A-1, A-2, B-1; the progress bar advances only when
        ' the mark changes.
        If srsm1 <> srsm Then
            dllForm.ProgressBar1.Value = dllForm.ProgressBar1.Value + 1
            imarka = 1
            srsm1 = srsm
        Else
            imarka = imarka + 1
        End If
        dllForm.ProgressBar1.Refresh()
        dllForm.Label1.Text = Format((dllForm.ProgressBar1.Value / dllForm.ProgressBar1.Maximum) * 100, "0") & "%"
        dllForm.Label1.Refresh()

        dllForm.Label2.Text = "Импорт : " & srsm
        dllForm.Label2.Refresh()
        ' Looks for a foundation type already in the project under the name this call will give
        ' the new family; its whole family is deleted so the fresh one can load under the same
        ' name.
        Dim vc2 As FilteredElementCollector = New FilteredElementCollector(doc)
        Dim elems2 As New List(Of Element)
        vc2.OfClass(GetType(FamilySymbol)).OfCategory(BuiltInCategory.OST_StructuralFoundation)
        level_count = vc2.OfClass(GetType(FamilySymbol)).OfCategory(BuiltInCategory.OST_StructuralFoundation).Count
        If level_count >= 1 Then
            Dim txn2 As Transaction
            txn2 = New Transaction(doc, "RvtCmd_CrExtrusion")
            elems2 = vc2.OfClass(GetType(FamilySymbol)).OfCategory(BuiltInCategory.OST_StructuralFoundation).ToElements 'edited to FamilySymbol
            For i = 0 To level_count - 1
                If elems2(i).Name = srsm & "-" & Format(imarka, "0") Then
                    id = MsgBox("В текущем проекте уже есть семейство " & srsm & "-" & Format(imarka, "0") & ". Семейство будет заменено на новое. Продолжить ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Импорт из ZENMETRO")
                    ' Declining stops the whole import: "end" is the same stop marker the
                    ' reinforcement reader uses, and the template is closed without saving.
                    If id = vbNo Then
                        MsgBox("Процесс импорта остановлен.", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Revit: импорт из ZENMETRO")
                        skod = "end"
                        doc2.Close(False)
                        Exit Sub
                    End If
                    Dim fs As FamilySymbol = TryCast(elems2(i), FamilySymbol)
                    txn2.Start()
                    doc.Delete(fs.Family.Id)
                    txn2.Commit()
                End If
            Next
        End If
        ' The volume fields are zeroed here, filled by CreateFamily1 while it builds the geometry,
        ' and written into the instance parameters further down.
        vb_f = 0 : vb_podg = 0 : vb_podb = 0 : vb_sv = 0 : vb_podl = 0
        txn.Start()
        CreateFamily1(doc2)
        txn.Commit()
        ' The temp file is deleted first so SaveAs targets a free path; an error from the delete,
        ' such as a missing file, resumes at the next line through label 9, and On Error GoTo 0
        ' limits that handling to this one statement.
        On Error GoTo 9
        File.Delete(stempdir & srsm & "-" & Format(imarka, "0") & ".rfa")
        On Error GoTo 0

        Dim pathpr1 As String = stempdir & srsm & "-" & Format(imarka, "0") & ".rfa"
        doc2.SaveAs(pathpr1)
        ' LoadFamily brings the saved family into the project; CreateColumn then places an
        ' instance inside txn_, which stays open through all rebar creation until label 1000.
        doc2.LoadFamily(doc)

        Dim txn_ As Transaction = New Transaction(doc, "RvtCmd_InsertFamily")
        txn_.Start()

        Dim column_built = CreateColumn(doc)

        ' Each volume is written only if the family has that parameter; "fund" uses the foundation
        ' and blinding names, other types use the pile-cap and bored-pile names, and grout and
        ' preparation apply to all types.
        Dim para As Parameter = Nothing
        para = column_built.LookupParameter("Подливка, м3")
        If para IsNot Nothing Then
            column_built.LookupParameter("Подливка, м3").Set(Me.vb_podl)
        End If

        para = column_built.LookupParameter("Подготовка, м3")
        If para IsNot Nothing Then
            column_built.LookupParameter("Подготовка, м3").Set(Me.vb_podg)
        End If
        If stip = "fund" Then
            para = column_built.LookupParameter("Фундамент, м3")
            If para IsNot Nothing Then
                column_built.LookupParameter("Фундамент, м3").Set(Me.vb_f)
            End If

            para = column_built.LookupParameter("Подбетонка, м3")
            If para IsNot Nothing Then
                column_built.LookupParameter("Подбетонка, м3").Set(Me.vb_podb)
            End If
        Else
            para = column_built.LookupParameter("Ростверк, м3")
            If para IsNot Nothing Then
                column_built.LookupParameter("Ростверк, м3").Set(Me.vb_f)
            End If

            para = column_built.LookupParameter("Буронабивные сваи, м3")
            If para IsNot Nothing Then
                column_built.LookupParameter("Буронабивные сваи, м3").Set(Me.vb_sv)
            End If
        End If

        ' delev1 is the running downward offset for the stirrup records (codes 8 to 13) and starts
        ' at zero for every element.
        If iv >= 0 Then
            delev1 = 0
            Dim rebarHookType As RebarHookType = Nothing
            ' The strip type ("lenta") reads no code pairs here and goes directly to the code-7
            ' loop at label 888.
            If stip = "lenta" Then
            Else
                ' The arm/100 pair lays straight bars in two crossing directions as chords of a
                ' circle of radius rsheck about (ix1, iy2); the block repeats while the following
                ' pair is again arm/100.
                If skod = "arm" And skod1 = "100" Then
59:
                    Input(1, id) : Input(1, m) : Input(1, il) : Input(1, ix1) : Input(1, iy2) : Input(1, iz1) : Input(1, ib)
                    iz1 = iz1 + delev
                    If dllForm.CheckBox1.Checked = True Then
                        ' The first two bars span the full diameter: skod1 "2" is set for the
                        ' X-direction bar at level iz1, and "1" for the Y-direction bar, which is
                        ' placed one id lower.
                        ix = ix1 - il / 2 + ib / 2 : iy1 = ix1 + il / 2 - ib / 2 : iy = iy2 : iz = iz1 : skod1 = "2"
                        Dim rebar2 As Rebar = CreateRebar3(doc, column_built, rebarcheck(id), rebarHookType)
                        ix = ix1 : iy = iy2 - il / 2 + ib / 2 : iy1 = iy2 + il / 2 - ib / 2 : iz = iz1 - id : skod1 = "1"
                        rebar2 = CreateRebar3(doc, column_built, rebarcheck(id), rebarHookType)
                        ' Example: il 1200 and ib 100 give rsheck 550; at c = 100, Sqrt(550² -
                        ' 100²) = 540.8 is stored as 541 in the Short w, so w becomes 9 and the X
                        ' bar runs from ix1-491 to ix1+491 at y = iy2 ± 100.
                        rsheck = il / 2 - ib / 2
                        For c = m To rsheck Step m
                            w = Sqrt(rsheck ^ 2 - c ^ 2)
                            w = rsheck - w
                            ix = ix1 - il / 2 + ib + w : iy1 = ix1 + il / 2 - ib - w : iy = iy2 - c
                            ' The loop stops once a chord would be shorter than two spacings,
                            ' which also covers c approaching rsheck, where the chord length turns
                            ' negative.
                            If iy1 - ix < 2 * m Then Exit For
                            iz = iz1 : skod1 = "2"
                            rebar2 = CreateRebar3(doc, column_built, rebarcheck(id), rebarHookType)
                            iy = iy2 + c
                            rebar2 = CreateRebar3(doc, column_built, rebarcheck(id), rebarHookType)
                            ix = ix1 - c : iy = iy2 - il / 2 + ib + w : iy1 = iy2 + il / 2 - ib - w : iz = iz1 - id : skod1 = "1"
                            rebar2 = CreateRebar3(doc, column_built, rebarcheck(id), rebarHookType)
                            ix = ix1 + c
                            rebar2 = CreateRebar3(doc, column_built, rebarcheck(id), rebarHookType)
                        Next c
                    End If

                    ' After the group, the next pair decides the path: stop, repeat arm/100
                    ' through label 59, or fall through to the arm/600 or two-pass handling.
                    Input(1, skod)
                    If skod = "end" Or istatus = -1 Or skod = "next" Then
                        GoTo 1000
                    End If
                    Input(1, skod1)
                    If skod1 = "100" Then GoTo 59
                End If
                ' Any pair other than arm/600 is read as two passes (K = 1 and K = 2), each made
                ' of one record before label 30 and one after it, each record laid out as m bars
                ' over the distance ib.
                If skod = "arm" And skod1 = "600" Then
                Else
                    K = 1
L2:
                    ' On the first pass the code pair is read here unless the arm/100 loop already
                    ' read one (skod is then "arm"); the second pass always reads a new pair.
                    If skod <> "arm" And K = 1 Then
                        Input(1, skod)
                        If skod = "end" Or istatus = -1 Or skod = "next" Then
                            GoTo 1000
                        End If
                        Input(1, skod1)
                    End If
                    If K = 2 Then
                        Input(1, skod)
                        If skod = "end" Or istatus = -1 Or skod = "next" Then
                            GoTo 1000
                        End If
                        Input(1, skod1)
                    End If
                    ' In the second pass only skod1 "3", or "2" for "fund", continues; any other
                    ' code goes to label 454 with that pair already consumed.
                    If K = 2 And skod1 <> "3" And stip <> "fund" Then GoTo 454
                    If K = 2 And skod1 <> "2" And stip = "fund" Then GoTo 454

                    Input(1, id) : Input(1, m) : Input(1, il) : Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, iy1) : Input(1, ib)
                    iz = iz + delev

                    If dllForm.CheckBox1.Checked = True Then
                        Dim rebar2 As Rebar = CreateRebar3(doc, column_built, rebarcheck(id), rebarHookType)
                        ' SetLayoutAsFixedNumber spreads m bars over ib divided by _foot_to_mm,
                        ' with the bars on the normal side and both the first and last bar
                        ' included.
                        rebar2.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), CDbl(ib / _foot_to_mm), True, True, True)
                    End If

30:
                    Input(1, skod)
                    If skod = "end" Or istatus = -1 Or skod = "next" Then
                        GoTo 1000
                    End If
                    Input(1, skod1)
                    Input(1, id) : Input(1, m) : Input(1, il) : Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, iy1) : Input(1, ib)
                    iz = iz + delev
                    ' izh marks a level one id plus 50 above this record; the second pass
                    ' overwrites it, so the stirrup codes later use the value from the last record
                    ' read here.
                    izh = iz + id + 50
                    If dllForm.CheckBox1.Checked = True Then
                        Dim rebar2 As Rebar = CreateRebar3(doc, column_built, rebarcheck(id), rebarHookType)
                        rebar2.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), CDbl(ib / _foot_to_mm), True, True, True)
                    End If
                    If K <> 2 Then
                        K = K + 1
                        GoTo L2
                    End If
                    GoTo 454
                End If
455:
                ' arm/600 places m bars evenly on a circle of radius ib/2 - s about (ix1, iy2),
                ' with iz and iy1 both shifted by delev; ic keeps the main bar's id for sizing the
                ' hoop that follows.
                If skod = "arm" And skod1 = "600" Then
                    Input(1, id) : ic = id : Input(1, m) : Input(1, il) : Input(1, ib) : Input(1, s) : Input(1, ix1) : Input(1, iy2) : Input(1, iz) : Input(1, iy1)
                    iz = iz + delev : iy1 = iy1 + delev
                    For K = 1 To m
                        ' nsv starts at 0 in each call and advances by 2π/m per bar, so m = 8 puts
                        ' a bar every 45°.
                        ix = ix1 + (ib / 2 - s) * Cos(nsv)
                        iy = iy2 + (ib / 2 - s) * Sin(nsv)
                        nsv = nsv + 2 * PI / m
                        If dllForm.CheckBox1.Checked = True Then
                            Dim rebar2 As Rebar = CreateRebar3(doc, column_built, rebarcheck(id), rebarHookType)
                        End If
                    Next

                    ' The hoop id follows the main bar: up to 22 gives 6, up to 32 gives 8, and
                    ' anything larger gives 10; the value read next replaces it only if it is
                    ' larger.
                    If ic <= 22 Then
                        id = 6
                    ElseIf ic <= 32 Then
                        id = 8
                    Else
                        id = 10
                    End If
436:
                    Input(1, m)
                    If m > id Then id = m
                    Input(1, m)
                    ' Example: ib 1000, s 50, ic 25 and id 8 give il = 1000 - 100 + 25 + 8 = 933,
                    ' placed with its corner offset by il/2 from (ix1, iy2).
                    il = ib - s * 2 + ic + id
                    ix = ix1 - il / 2 : iy = iy2 - il / 2
                    If dllForm.CheckBox1.Checked = True Then
                        ' A pitch m of zero means no hoop; otherwise CreateRebar5 receives the
                        ' height iy1 - iz - 100 and the pitch m, both divided by _foot_to_mm, and
                        ' starts at iz + 50.
                        If m <> 0 Then
                            Dim rebar2 As Rebar = CreateRebar5(doc, column_built, rebarchecks_(id), rShape1, CDbl((iy1 - iz - 100) / _foot_to_mm), CDbl(m / _foot_to_mm), il, ix, iy, iz + 50)
                        End If
                    End If
                End If
454:
                ' Codes 5 and 6 go straight to their handlers and codes above 6 go to label 888;
                ' any lower code resets w and is consumed by reading one more pair. w tracks the
                ' largest id seen in the code 5 and 6 groups.
                If skod1 = "5" Or skod1 = "6" Then
                Else
                    If Val(skod1) > 6 Then GoTo 888
                    w = 0

568:
                    Input(1, skod)
                    Input(1, skod1)
                End If
34:
                ' Code 5 creates a pair of bar groups that differ only in iy, with the second iy
                ' read between them; code 6 at label 345 does the same with ix. For "wall", a
                ' further such pair follows using the rebarcheck_ table.
                If skod1 = "6" Then

                ElseIf skod1 = "5" Then
                    Input(1, id)
                    If w < id Then w = id
                    Input(1, m) : Input(1, il) : Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, iy1) : Input(1, ib) : Input(1, s)
                    iz = iz + delev : iy1 = iy1 + delev
                    If dllForm.CheckBox1.Checked = True Then
                        Dim rebar2 As Rebar = CreateRebar3(doc, column_built, rebarcheck(id), rebarHookType)
                        ' With s = 1 the group holds all m bars; with s = 0 and at least 4 bars it
                        ' holds m - 2; with s = 0 and fewer than 4 bars it stays a single bar.
                        If s = 1 Then rebar2.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(m, CDbl(ib / _foot_to_mm), True, True, True)
                        If s = 0 And m >= 4 Then rebar2.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(m - 2, CDbl(ib / _foot_to_mm), True, True, True)
                    End If
                    Input(1, iy)
                    If dllForm.CheckBox1.Checked = True Then
                        Dim rebar2 As Rebar = CreateRebar3(doc, column_built, rebarcheck(id), rebarHookType)
                        If s = 1 Then rebar2.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(m, CDbl(ib / _foot_to_mm), True, True, True)
                        If s = 0 And m >= 4 Then rebar2.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(m - 2, CDbl(ib / _foot_to_mm), True, True, True)
                    End If
                    If stip = "wall" Then
                        Input(1, skod) : Input(1, skod1) : Input(1, id) : Input(1, m) : Input(1, il) : Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, iy1) : Input(1, ib) : Input(1, s)
                        iz = iz + delev : iy1 = iy1 + delev
                        If dllForm.CheckBox1.Checked = True Then
                            Dim rebar2 As Rebar = CreateRebar3(doc, column_built, rebarcheck_(id), rebarHookType)
                            rebar2.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), CDbl(ib / _foot_to_mm), True, True, True)
                        End If
                        Input(1, iy)
                        If dllForm.CheckBox1.Checked = True Then
                            Dim rebar2 As Rebar = CreateRebar3(doc, column_built, rebarcheck_(id), rebarHookType)
                            rebar2.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), CDbl(ib / _foot_to_mm), True, True, True)
                        End If
                    End If
                    Input(1, skod)
                    Input(1, skod1)
                    ' Another code 5 repeats this block, code 6 falls through to label 345, and
                    ' any other code goes to the code-7 loop.
                    If skod1 = "5" Then GoTo 34
                    If skod1 <> "6" Then GoTo 888
                Else
                    GoTo 888
                End If

345:
                Input(1, id)

                If w < id Then w = id
                Input(1, m) : Input(1, il) : Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, iy1) : Input(1, ib) : Input(1, s)
                iz = iz + delev : iy1 = iy1 + delev
                If dllForm.CheckBox1.Checked = True Then
                    Dim rebar2 As Rebar = CreateRebar3(doc, column_built, rebarcheck(id), rebarHookType)
                    If s = 1 Then rebar2.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(m, CDbl(ib / _foot_to_mm), True, True, True)
                    If s = 0 And m >= 4 Then rebar2.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(m - 2, CDbl(ib / _foot_to_mm), True, True, True)
                End If
                Input(1, ix)
                If dllForm.CheckBox1.Checked = True Then
                    Dim rebar2 As Rebar = CreateRebar3(doc, column_built, rebarcheck(id), rebarHookType)
                    If s = 1 Then rebar2.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(m, CDbl(ib / _foot_to_mm), True, True, True)
                    If s = 0 And m >= 4 Then rebar2.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(m - 2, CDbl(ib / _foot_to_mm), True, True, True)
                End If
                If stip = "wall" Then
                    Input(1, skod) : Input(1, skod1) : Input(1, id) : Input(1, m) : Input(1, il) : Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, iy1) : Input(1, ib) : Input(1, s)
                    iz = iz + delev : iy1 = iy1 + delev
                    If dllForm.CheckBox1.Checked = True Then
                        Dim rebar2 As Rebar = CreateRebar3(doc, column_built, rebarcheck_(id), rebarHookType)
                        rebar2.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), CDbl(ib / _foot_to_mm), True, True, True)
                    End If
                    Input(1, ix)
                    If dllForm.CheckBox1.Checked = True Then
                        Dim rebar2 As Rebar = CreateRebar3(doc, column_built, rebarcheck_(id), rebarHookType)
                        rebar2.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), CDbl(ib / _foot_to_mm), True, True, True)
                    End If
                End If

                Input(1, skod)
                If skod = "end" Or istatus = -1 Or skod = "next" Then
                    GoTo 1000
                Else
                    Input(1, skod1)
                End If
                ' After a code 6 group, code 5 returns to label 34, code 6 repeats, and any other
                ' code falls through to label 888.
                If skod1 = "5" Then GoTo 34
                If skod1 = "6" Then GoTo 345
            End If

888:
            ' Code 7 creates single bars from the rebarchecks table by id; each may be followed by
            ' a 77 record that adds a hoop. The loop runs while code 7 follows and otherwise drops
            ' into the hook lookup.
            Do While skod1 = "7"

                Input(1, id) : Input(1, ix) : Input(1, iy) : Input(1, iz) : Input(1, iy1)
                iz = iz + delev : iy1 = iy1 + delev

                If dllForm.CheckBox1.Checked = True Then
                    Dim rebar2 As Rebar = CreateRebar3(doc, column_built, rebarchecks(id), rebarHookType)
                End If
                Input(1, skod)
                If skod = "end" Or istatus = -1 Or skod = "next" Then
                    GoTo 1000
                Else
                    Input(1, skod1)
                End If
                If skod1 = "77" Then
                    Input(1, id) : Input(1, m) : Input(1, il) : Input(1, ix) : Input(1, iy) : Input(1, af)
                    ' The 77 hoop is made only when both check boxes are ticked and its pitch m is
                    ' non-zero; its height iy1 - iz - af - 100 uses the levels of the preceding
                    ' code-7 bar.
                    If dllForm.CheckBox2.Checked = True And dllForm.CheckBox1.Checked = True Then
                        If m <> 0 Then
                            Dim rebar2 As Rebar = CreateRebar5(doc, column_built, rebarchecks_(id), rShape1, CDbl((iy1 - iz - af - 100) / _foot_to_mm), CDbl(m / _foot_to_mm), il, ix, iy, iz + 50)
                        End If
                    End If
                    Input(1, skod)
                    If skod = "end" Or istatus = -1 Or skod = "next" Then
                        GoTo 1000
                    Else
                        Input(1, skod1)
                    End If
                End If

                If skod1 = "7" Then GoTo 888

            Loop
999:
            ' Stirrups use a hook type matched by its full name, which embeds Str(w); Str gives
            ' positive numbers a leading space, and the name created below is built the same way,
            ' so later elements with the same w reuse it.
            Dim rebarHookTypes1 As New FilteredElementCollector(doc) : Dim rebarlist1 As New List(Of Element)
            level_count = rebarHookTypes1.OfClass(GetType(RebarHookType)).Count
            rebarlist1 = rebarHookTypes1.OfClass(GetType(RebarHookType)).ToElements
            Dim rebarHookType1 As RebarHookType = Nothing
            If level_count >= 1 Then
                Me.i_count = 0
                While i_count < level_count
                    If "ZENMETRO - охват стержня диаметром " & Str(w) & "мм" = rebarlist1.Item(i_count).Name Then
                        rebarHookType1 = rebarlist1.Item(i_count)
                        GoTo 2
                    End If
                    Me.i_count = Me.i_count + 1
                End While
            End If
            ' With no match and rebar enabled, a hook type is created with angle π and the value
            ' 2π·w / _foot_to_mm; with rebar disabled the hook stays Nothing, but no stirrups are
            ' created either.
            If dllForm.CheckBox1.Checked = True Then
                rebarHookType1 = RebarHookType.Create(doc, Math.PI, 2 * Math.PI * w / _foot_to_mm)
                rebarHookType1.Name = "ZENMETRO - охват стержня диаметром " & Str(w) & "мм"
            End If
2:
            ' Stirrup records repeat until a stop code; this loop is left only through GoTo 1000.
            Do
998:
                If skod1 = "8" Then

                    Input(1, id) : Input(1, x) : Input(1, iz1) : Input(1, ix) : Input(1, iy) : Input(1, ix1) : Input(1, iy1) : Input(1, ix2) : Input(1, iy2) : Input(1, ix3) : Input(1, iy3) : Input(1, iz)
                    ' Each stirrup record is lowered by delev1, the sum of the ids of the earlier
                    ' records in this loop, as well as shifted by delev like every other level.
                    iz = iz + delev - delev1 : iz1 = iz1 + delev - delev1

                    If dllForm.CheckBox1.Checked = True Then
                        ' Count example: a span iz - iz1 of 1000 with x = 150 gives 6.67, rounded
                        ' to 7 in the Short m; 7·150 = 1050 is not below 999, so m = 8. With x =
                        ' 200 the result is 5, and 1000 is not below 999, so m = 6. A span of 1050
                        ' with x = 200 gives 5, and 1000 < 1049, so m = 7.
                        m = ((iz - iz1) / x)
                        If (m * x) < (iz - iz1 - 1) Then
                            m = m + 2
                        Else
                            m = m + 1
                        End If
                        Dim rebar21 As Rebar = CreateRebar8(doc, column_built, rebarcheck_(id), rebarHookType1)
                        ' The layout is set only for a positive span longer than one step;
                        ' otherwise the group keeps a single stirrup. A second single stirrup then
                        ' goes at izh.
                        If iz > iz1 And (iz - iz1) > x Then
                            rebar21.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), CDbl((iz - iz1) / _foot_to_mm), False, True, True)
                        End If
                        iz = izh
                        rebar21 = CreateRebar8(doc, column_built, rebarcheck_(id), rebarHookType1)
                    End If
                End If
                If skod1 = "9" Or skod1 = "10" Or skod1 = "11" Or skod1 = "12" Then

                    Input(1, id) : Input(1, x) : Input(1, iz1) : Input(1, ix) : Input(1, iy) : Input(1, ix1) : Input(1, iy1) : Input(1, ix2) : Input(1, iy2) : Input(1, iz)
                    iz = iz + delev - delev1 : iz1 = iz1 + delev - delev1

                    If dllForm.CheckBox1.Checked = True Then
                        m = ((iz - iz1) / x)
                        If (m * x) < (iz - iz1 - 1) Then
                            m = m + 2
                        Else
                            m = m + 1
                        End If
                        Dim rebar21 As Rebar = CreateRebar9(doc, column_built, rebarcheck_(id), rebarHookType1)
                        If iz > iz1 And (iz - iz1) > x Then
                            rebar21.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), CDbl((iz - iz1) / _foot_to_mm), False, True, True)
                        End If
                        ' For codes 9 to 12 the extra stirrup sits at izh minus delev1, while
                        ' codes 8 and 13 use izh unchanged.
                        iz = izh - delev1
                        rebar21 = CreateRebar9(doc, column_built, rebarcheck_(id), rebarHookType1)
                    End If
                End If
                If skod1 = "13" Then

                    Input(1, id) : Input(1, x) : Input(1, iz1) : Input(1, ix) : Input(1, iy) : Input(1, ix1) : Input(1, iy1) : Input(1, iz)
                    iz = iz + delev - delev1 : iz1 = iz1 + delev - delev1

                    If dllForm.CheckBox1.Checked = True Then
                        m = ((iz - iz1) / x)
                        If (m * x) < (iz - iz1 - 1) Then
                            m = m + 2
                        Else
                            m = m + 1
                        End If
                        Dim rebar21 As Rebar = CreateRebar13(doc, column_built, rebarcheck_(id), rebarHookType1)
                        If iz > iz1 And (iz - iz1) > x Then
                            rebar21.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), CDbl((iz - iz1) / _foot_to_mm), False, True, True)
                        End If
                        iz = izh
                        rebar21 = CreateRebar13(doc, column_built, rebarcheck_(id), rebarHookType1)
                    End If
                End If
                ' delev1 grows by this record's id after the record is handled.
                delev1 = delev1 + id
                Input(1, skod)
                If skod = "end" Or istatus = -1 Or skod = "next" Then
                    GoTo 1000
                Else
                    Input(1, skod1)
                End If
            Loop
        End If

1000:
        ' Everything from CreateColumn onwards, including all rebar, is committed in this single
        ' transaction; every stop code lands here.
        txn_.Commit()

49:
        ' Mirroring makes a mirrored copy about a vertical plane through (ixbt, iybt), divided by
        ' _foot_to_mm and offset by dxgipro and dygipro, and then deletes the original; "X" uses
        ' normal (0,1,0) and "Y" uses normal (1,0,0).
        If s_zerkalo = "X" Or s_zerkalo = "Y" Then

            Dim vc1 As New FilteredElementCollector(doc) : Dim elems1 As New List(Of Element)
            vc1.OfClass(GetType(FamilyInstance)).OfCategory(BuiltInCategory.OST_StructuralFoundation)
            level_count = vc1.OfClass(GetType(FamilyInstance)).OfCategory(BuiltInCategory.OST_StructuralFoundation).Count
            If level_count >= 1 Then
                elems1 = vc1.OfClass(GetType(FamilyInstance)).OfCategory(BuiltInCategory.OST_StructuralFoundation).ToElements
                Dim txn1 As Transaction
                txn1 = New Transaction(doc, "RvtCmd_CrExtrusion")
                Dim cc_zerkalo As New XYZ(ixbt / _foot_to_mm + dxgipro, iybt / _foot_to_mm + dygipro, 0)
                Dim line_zerkalo As Line = Line.CreateUnbound(cc_zerkalo, XYZ.BasisZ)
                ' elems1 was collected before the loop, so the copies made by the mirror are not
                ' revisited; every instance whose type name matches the current family is
                ' mirrored.
                For i = 0 To level_count - 1
                    If elems1(i).Name = srsm & "-" & Format(imarka, "0") Then
                        If s_zerkalo = "X" Then
                            txn1.Start()
                            p_zerkalo = Plane.CreateByNormalAndOrigin(New XYZ(0, 1, 0), cc_zerkalo)
                            ElementTransformUtils.MirrorElement(doc, elems1(i).Id, p_zerkalo)
                            txn1.Commit()

                            Dim txn2 As Transaction
                            txn2 = New Transaction(doc, "RvtCmd_CrExtrusion")
                            txn2.Start()
                            doc.Delete(elems1(i).Id)
                            txn2.Commit()

                        End If
                        If s_zerkalo = "Y" Then
                            txn1.Start()
                            p_zerkalo = Plane.CreateByNormalAndOrigin(New XYZ(1, 0, 0), cc_zerkalo)
                            ElementTransformUtils.MirrorElement(doc, elems1(i).Id, p_zerkalo)
                            txn1.Commit()

                            Dim txn2 As Transaction
                            txn2 = New Transaction(doc, "RvtCmd_CrExtrusion")
                            txn2.Start()
                            doc.Delete(elems1(i).Id)
                            txn2.Commit()
                        End If
                    End If
                Next
            End If
        End If

        ' The collector is rebuilt so it sees the mirrored copies; each matching instance turns by
        ' -nug degrees about the vertical axis through the same point, so nug 30 turns it 30°
        ' clockwise seen from above.
        If nug <> 0 Then
            Dim vc1 As New FilteredElementCollector(doc) : Dim elems1 As New List(Of Element)
            vc1.OfClass(GetType(FamilyInstance)).OfCategory(BuiltInCategory.OST_StructuralFoundation)
            level_count = vc1.OfClass(GetType(FamilyInstance)).OfCategory(BuiltInCategory.OST_StructuralFoundation).Count
            If level_count >= 1 Then
                elems1 = vc1.OfClass(GetType(FamilyInstance)).OfCategory(BuiltInCategory.OST_StructuralFoundation).ToElements
                Dim txn1 As Transaction
                txn1 = New Transaction(doc, "RvtCmd_CrExtrusion")
                Dim cc_rotate As New XYZ(ixbt / _foot_to_mm + dxgipro, iybt / _foot_to_mm + dygipro, 0)
                Dim line_rotate As Line = Line.CreateUnbound(cc_rotate, XYZ.BasisZ)
                For i = 0 To level_count - 1
                    If elems1(i).Name = srsm & "-" & Format(imarka, "0") Then
                        txn1.Start()
                        ElementTransformUtils.RotateElement(doc, elems1(i).Id, line_rotate, -nug * Math.PI / 180)
                        txn1.Commit()
                    End If
                Next
            End If
        End If

        ' The temp family file saved earlier is deleted after the template is closed.
        doc2.Close()
        File.Delete(pathpr1)

        Exit Sub
9:
        ' Label 9 is the error target for the temp-file delete only; Resume Next returns to the
        ' statement after it, and the Exit Sub above keeps normal flow from reaching it.
        Resume Next
    End Sub

End Class
