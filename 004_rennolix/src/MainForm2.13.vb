' Draws a scaled section of the entry chosen by CfIndex into Picture1 when it is clicked, and the
' next click calls ris() instead. The handler flips Cr1Index so that clicks alternate between the
' two outcomes. With CfIndex 0 it only resets the scale and calls setka(). Otherwise it fits
' VscValue to the picture box and calls poiskm_1() to fill the KTable arrays. CrIndex then selects
' one of two mirrored passes, each tracing the level outline, the items crossed by the cut line,
' and their measurement points. obmen1() is called before a section is drawn and again after the
' pass finishes.
Partial Friend Class MainForm2
    Inherits Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' Coordinates are converted one way throughout: x = VscValue * value and y = n_ - VscValue *
	''' height. So height 0 lies on the bottom edge (y = n_, e.g. 400) and larger heights go up.
	''' Offsets added outside the product, such as +5 or -14, are in pixels.
	''' </summary>
	Private Sub Picture1_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Picture1.Click
' All locals are Short, so each Double result stored in p, q, l, shab, blsh or sh is rounded. A
' result beyond the Short range raises an error that jumps to err_.
dim k,l,m_,n_,m as short
dim p,q as short
dim i,j,h as short
dim shab,blsh,sh as short
        Dim MyBrush As New SolidBrush(Color.AntiqueWhite)
        ' Any runtime error from here on, including an out-of-range table index, ends at err_.
        On Error GoTo err_
        ' The pixel size of the client area is what the scale is fitted to below.
        n_ = Picture1.ClientRectangle.Height
        m_ = Picture1.ClientRectangle.Width
        ' A click while Cr1Index is 1 resets it to 0 and calls ris() instead of drawing, so clicks
        ' alternate between the section and ris().
        If Cr1Index = 1 Then
            Cr1Index = 0
            ris()
            MyBrush.Dispose()
            Exit Sub
        End If
        Cr1Index = 1
        ' With no entry selected, the scale falls back to 1 and only setka() is drawn. Cr1Index
        ' stays 1, so the next click goes to ris().
        If CfIndex = 0 Then
            VscValue = 1 : setka() : MyBrush.Dispose() : Exit Sub
        End If
        obmen1()
        ' C2Index first becomes the vertical extent: the largest HTable of the entry's CkpIndex
        ' items plus a 300 margin. For example, heights 1200 and 2500 give 2800.
        C2Index = 0
        For m = 1 To CkpIndex
            If HTable(CfIndex, m) + 300 > C2Index Then C2Index = HTable(CfIndex, m) + 300
        Next m
        ' If no item gives a positive extent, the sum of the CkplIndex level heights in HcTable is
        ' used instead.
        If C2Index = 0 Then
            For m = 1 To CkplIndex
                C2Index = C2Index + HcTable(CfIndex, m)
            Next m
        End If

        ' The horizontal extent is the X size when CrIndex is 0 and the Y size otherwise, matching
        ' the pass chosen below.
        If CrIndex = 0 Then C22Index = SxTable(CfIndex, 1) Else C22Index = SyTable(CfIndex, 1)
        ' vsho is a pixel offset at the old scale. Dividing by the old VscValue and multiplying by
        ' the new one keeps the same model length across the rescale.
        vsho = vsho / VscValue
        ' The axis needing more units per pixel decides the scale, so the whole section fits. In a
        ' 600 by 400 box with C22Index 12000 and C2Index 4000, 12000/600 = 20 exceeds 4000/400 =
        ' 10, so VscValue becomes 600/12000.
        If (C22Index / m_) > (C2Index / n_) Then VscValue = m_ / C22Index Else VscValue = n_ / C2Index
        vsho = vsho * VscValue
        ' setka() runs after VscValue is final, so it is drawn at the same scale as the section.
        setka()

        Picture1.ForeColor = Color.Black
        Pen1.Color = Color.Black
        Pen1.Width = 3
        MyBrush.Color = Color.Yellow
        poiskm_1() ' получение KTable1, KTable2, KTable3, KTable4
        ' CrIndex 1 jumps to the mirrored pass at 390, which swaps the X and Y tables. What
        ' follows is the CrIndex 0 pass.
        If CrIndex = 1 Then
            GoTo 390
        End If

        ' This loop climbs the left side of the outline level by level. C2Index is the running top
        ' height of the levels drawn so far.
        C2Index = 0
        For m = 1 To CkplIndex
            ' (p, q) becomes the top of level m's vertical edge at KTable1. Every following
            ' segment starts from this pen position.
            p = VscValue * KTable1(CfIndex, m)
            q = n_ - VscValue * (HcTable(CfIndex, m) + C2Index)
            Graf111.DrawLine(Pen1, VscValue * KTable1(CfIndex, m), n_ - VscValue * C2Index, p, q)
            C2Index = C2Index + HcTable(CfIndex, m)
            ' The climb continues only while the line SyTable/2 + Cr2Index lies inside the next
            ' level's KTable3..KTable4 span. Otherwise _chainIndex records the last level reached
            ' and m is pushed to CkplIndex to end the loop. On the last level the test also fails,
            ' which leaves _chainIndex equal to CkplIndex.
            If m < CkplIndex And KTable3(CfIndex, m + 1) <= (SyTable(CfIndex, 1) / 2 + Cr2Index) And KTable4(CfIndex, m + 1) >= (SyTable(CfIndex, 1) / 2 + Cr2Index) Then
                Graf111.DrawLine(Pen1, p, q, VscValue * KTable1(CfIndex, m + 1), n_ - VscValue * C2Index)
                p = VscValue * KTable1(CfIndex, m + 1) : q = n_ - VscValue * C2Index
            Else : _chainIndex = m : m = CkplIndex ' переход на стр. 1000
            End If
        Next m
        ' A climb that stopped early skips the items and goes straight to the descent at 1000 from
        ' the current (p, q) and C2Index.
        If _chainIndex <> CkplIndex Then GoTo 1000
        ' l is the left bound of the item search. Each drawn item moves it to that item's right
        ' edge, so the next search starts where the last item ended.
        l = KTable1(CfIndex, CkplIndex)
        For k = 1 To CkpIndex
            ' 30000 marks "nothing found" in i and is the starting upper bound in j.
            j = 30000 : i = 30000 ' признак = 30000
            For m = 1 To CkpIndex ' цикл чтения координат фильтров
                ' Among items whose KTable7..KTable8 span holds the line SyTable/2 - Cr2Index,
                ' this keeps the one with the smallest KTable5 at or right of l. On equal KTable5
                ' the later index wins, because the test is <=.
                If KTable7(CfIndex, m) <= (SyTable(CfIndex, 1) / 2 - Cr2Index) And KTable8(CfIndex, m) >= (SyTable(CfIndex, 1) / 2 - Cr2Index) And KTable5(CfIndex, m) <= j And KTable5(CfIndex, m) >= l Then
                    i = m : j = KTable5(CfIndex, m)
                End If
            Next m
                ' When no further item qualifies, the item loop ends and the descent at 1000
                ' follows.
                If i = 30000 Then Exit For ' перейти на стр. 1000
            ' Draws the item's left side: along the top to KTable5, then vertically to the item's
            ' own height HTable, then across to KTable6.
            Graf111.DrawLine(Pen1, p, q, VscValue * KTable5(CfIndex, i), n_ - VscValue * C2Index)
            Graf111.DrawLine(Pen1, VscValue * KTable5(CfIndex, i), n_ - VscValue * C2Index, VscValue * KTable5(CfIndex, i), n_ - VscValue * HTable(CfIndex, i))
            Graf111.DrawLine(Pen1, VscValue * KTable5(CfIndex, i), n_ - VscValue * HTable(CfIndex, i), VscValue * KTable6(CfIndex, i), n_ - VscValue * HTable(CfIndex, i))
            Picture1.ForeColor = Color.Red
            Pen1.Color = Color.Red
            Pen1.Width = 2
            MyBrush.Color = Color.Red
            If PaTable(CfIndex, i) = 1 Then
                Graf111.DrawLine(Pen1, VscValue * KTable5(CfIndex, i) + 5, n_ - VscValue * (HTable(CfIndex, i) - 3), VscValue * KTable5(CfIndex, i) + 5, n_ - VscValue * 25)
                Graf111.DrawLine(Pen1, VscValue * KTable6(CfIndex, i) - 5, n_ - VscValue * (HTable(CfIndex, i) - 3), VscValue * KTable6(CfIndex, i) - 5, n_ - VscValue * 25)
                Graf111.DrawLine(Pen1, VscValue * KTable5(CfIndex, i) + 5, n_ - VscValue * HTable(CfIndex, i) + 5, VscValue * KTable6(CfIndex, i) - 5, n_ - VscValue * HTable(CfIndex, i) + 5)
                Graf111.DrawLine(Pen1, VscValue * KTable5(CfIndex, i) + 5, n_ - VscValue * C2Index, VscValue * KTable6(CfIndex, i) - 5, n_ - VscValue * C2Index)
                Graf111.DrawLine(Pen1, VscValue * KTable5(CfIndex, i) + 5, n_ - VscValue * 50, VscValue * KTable6(CfIndex, i) - 5, n_ - VscValue * 50)
            End If
            Picture1.ForeColor = Color.Blue
            Pen1.Color = Color.Blue
            Pen1.Width = 3
            MyBrush.Color = Color.Blue
            ' Reads up to 48 BxTable entries, ending early at the 33000 marker. Each entry whose Y
            ' position KTable7 + PyTable/2 - ByTable is at or before the cut line becomes a blue
            ' vertical. It sits at the item's X centre plus BxTable and runs from HTable + HbTable
            ' down to HTable - 600.
            For m = 1 To 48
                If BxTable(CfIndex, i, m) = 33000 Then Exit For
                If KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 - ByTable(CfIndex, i, m) <= (SyTable(CfIndex, 1) / 2 - Cr2Index) Then
                    Graf111.DrawLine(Pen1, VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + BxTable(CfIndex, i, m)), n_ - VscValue * (HTable(CfIndex, i) + HbTable(CfIndex, i, m)), VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + BxTable(CfIndex, i, m)), n_ - VscValue * (HTable(CfIndex, i) - 600))
                End If
            Next m
            ' Each item has two measurement points; the one equal to _columnShift is drawn thick
            ' red and the other thin cyan. vsho is overwritten here with the point's OsTable shift
            ' in pixels, so after the method it holds the value for h = 2 of the last item
            ' handled.
            For h = 1 To 2
                vsho = OsTable(CfIndex, i, h) * VscValue
                If _columnShift <> h Then
                    Pen1.Width = 1
                    Picture1.ForeColor = Color.Cyan
                    Pen1.Color = Color.Cyan
                    MyBrush.Color = Color.Cyan
                Else
                    Pen1.Width = 3
                    Picture1.ForeColor = Color.Red
                    Pen1.Color = Color.Red
                    MyBrush.Color = Color.Red
                End If
                ' OxTable 33000 means the point is absent. A point is also skipped when its Y
                ' position lies beyond the cut line; with OoTable 33000, vsho/VscValue is
                ' subtracted from that position first.
                If OxTable(CfIndex, i, h) = 33000 Then GoTo skipPoint1
                If OoTable(CfIndex, i, h) = 33000 And KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 - OyTable(CfIndex, i, h) - vsho / VscValue > (SyTable(CfIndex, 1) / 2 - Cr2Index) Then GoTo skipPoint1
                If OoTable(CfIndex, i, h) = 0 And KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 - OyTable(CfIndex, i, h) > (SyTable(CfIndex, 1) / 2 - Cr2Index) Then GoTo skipPoint1
                ' Section width, box width and depth are parsed from the menu captions with Val
                ' for each point, so a caption not starting with a number gives 0.
                shab = Val(SectionHeightMenuItem.Text)
                blsh = Val(HeightMenuItem.Text)
                sh = Val(EmbedDepthMenuItem.Text)
                ' A side point is a single rectangle shab wide, centred on x = KTable5 + PxTable/2
                ' + OxTable. It runs from HTable + OhTable down to HTable - sh; for example, shab
                ' 40 spans 20 units either side of x.
                If OoTable(CfIndex, i, h) = 33000 Then ' если точка замера на боковой стороне фильтра
                    Graf111.DrawLine(Pen1, VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + OxTable(CfIndex, i, h)) - shab / 2! * VscValue, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)), VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + OxTable(CfIndex, i, h)) - shab / 2! * VscValue, n_ - VscValue * (HTable(CfIndex, i) - sh))
                    Graf111.DrawLine(Pen1, VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + OxTable(CfIndex, i, h)) - shab / 2! * VscValue, n_ - VscValue * (HTable(CfIndex, i) - sh), VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + OxTable(CfIndex, i, h)) + shab / 2! * VscValue, n_ - VscValue * (HTable(CfIndex, i) - sh))
                    Graf111.DrawLine(Pen1, VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + OxTable(CfIndex, i, h)) + shab / 2! * VscValue, n_ - VscValue * (HTable(CfIndex, i) - sh), VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + OxTable(CfIndex, i, h)) + shab / 2! * VscValue, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)))
                    Graf111.DrawLine(Pen1, VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + OxTable(CfIndex, i, h)) + shab / 2! * VscValue, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)), VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + OxTable(CfIndex, i, h)) - shab / 2! * VscValue, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)))
                Else ' если точка замера на 3d
                    ' Any other OoTable value draws a mirrored pair of blsh-wide boxes shifted by
                    ' vsho pixels. The first spans x - blsh to x, and the second spans the
                    ' mirrored position KTable5 + PxTable/2 - OxTable to that position plus blsh.
                    Graf111.DrawLine(Pen1, VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + OxTable(CfIndex, i, h)) - blsh * VscValue + vsho, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)), VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + OxTable(CfIndex, i, h)) - blsh * VscValue + vsho, n_ - VscValue * (HTable(CfIndex, i) - sh))
                    Graf111.DrawLine(Pen1, VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + OxTable(CfIndex, i, h)) - blsh * VscValue + vsho, n_ - VscValue * (HTable(CfIndex, i) - sh), VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + OxTable(CfIndex, i, h)) + vsho, n_ - VscValue * (HTable(CfIndex, i) - sh))
                    Graf111.DrawLine(Pen1, VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + OxTable(CfIndex, i, h)) + vsho, n_ - VscValue * (HTable(CfIndex, i) - sh), VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + OxTable(CfIndex, i, h)) + vsho, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)))
                    Graf111.DrawLine(Pen1, VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + OxTable(CfIndex, i, h)) + vsho, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)), VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! + OxTable(CfIndex, i, h)) - blsh * VscValue + vsho, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)))
                    Graf111.DrawLine(Pen1, VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! - OxTable(CfIndex, i, h)) + blsh * VscValue + vsho, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)), VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! - OxTable(CfIndex, i, h)) + blsh * VscValue + vsho, n_ - VscValue * (HTable(CfIndex, i) - sh))
                    Graf111.DrawLine(Pen1, VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! - OxTable(CfIndex, i, h)) + blsh * VscValue + vsho, n_ - VscValue * (HTable(CfIndex, i) - sh), VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! - OxTable(CfIndex, i, h)) + vsho, n_ - VscValue * (HTable(CfIndex, i) - sh))
                    Graf111.DrawLine(Pen1, VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! - OxTable(CfIndex, i, h)) + vsho, n_ - VscValue * (HTable(CfIndex, i) - sh), VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! - OxTable(CfIndex, i, h)) + vsho, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)))
                    Graf111.DrawLine(Pen1, VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! - OxTable(CfIndex, i, h)) + vsho, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)), VscValue * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2! - OxTable(CfIndex, i, h)) + blsh * VscValue + vsho, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)))
                End If   ' конец цикла 3d
skipPoint1:
            Next h
            Picture1.ForeColor = Color.Black
            Pen1.Color = Color.Black
            Pen1.Width = 3
            MyBrush.Color = Color.Yellow
            ' Closes the item's right side from its height back to the current top. This leaves
            ' (p, q) at the item's right top corner for the next item or for the descent.
            p = VscValue * KTable6(CfIndex, i) : q = n_ - VscValue * C2Index : Graf111.DrawLine(Pen1, VscValue * KTable6(CfIndex, i), n_ - VscValue * HTable(CfIndex, i), p, q)
            l = KTable6(CfIndex, i)
        Next k
        ' Reached only when every level was climbed, so the descent starts from the top level.
        _chainIndex = CkplIndex
1000:   For m = _chainIndex To 1 Step -1
            ' Descends the right side from level _chainIndex to 1: across the top to KTable2, then
            ' down by that level's HcTable. Subtracting HcTable from C2Index brings the pen back
            ' to the summed height of the levels below.
            Graf111.DrawLine(Pen1, p, q, VscValue * KTable2(CfIndex, m), n_ - VscValue * C2Index) ' рисуе часть колеи с одной стороны
            Graf111.DrawLine(Pen1, VscValue * KTable2(CfIndex, m), n_ - VscValue * C2Index, VscValue * KTable2(CfIndex, m), n_ - VscValue * (-HcTable(CfIndex, m) + C2Index))
            C2Index = C2Index - HcTable(CfIndex, m)
        Next m

        ' Draws a baseline along the bottom pixel row, from the right edge of level 1 to x = 0.
        Graf111.DrawLine(Pen1, VscValue * KTable2(CfIndex, 1), (n_ - 1), 0, n_ - 1) 'нарисуем оси 
        Picture1.ForeColor = Color.Red
        Pen1.Color = Color.Red
        Pen1.Width = 2
        MyBrush.Color = Color.Red
        Graf111.DrawLine(Pen1, VscValue * 25, n_ - 5, VscValue * (KTable2(CfIndex, 1) - 3), n_ - 5)
        MyBrush.Color = Color.Red
        Graf111.DrawEllipse(Pen1, VscValue * KTable2(CfIndex, 1) - 14, n_ - 16, 5, 5)
        Graf111.FillEllipse(MyBrush, VscValue * KTable2(CfIndex, 1) - 14, n_ - 16, 5, 5) 'верх право
        Graf111.DrawEllipse(Pen1, VscValue * KTable2(CfIndex, 1) - 25, n_ - 16, 5, 5)
        Graf111.FillEllipse(MyBrush, VscValue * KTable2(CfIndex, 1) - 25, n_ - 16, 5, 5) 'верх лево
        ' When CarTable5 column 4 is positive, the marker line is repeated 5 pixels below the top
        ' of level 1. Its dots sit at fixed pixel x 14 and 25 rather than being measured from the
        ' edge.
        If CarTable5(CfIndex, 4) > 0 Then ' если стрела есть
            Graf111.DrawLine(Pen1, VscValue * 25, n_ - HcTable(CfIndex, 1) * VscValue + 5, VscValue * (KTable2(CfIndex, 1) - 3), n_ - HcTable(CfIndex, 1) * VscValue + 5)
            Graf111.DrawEllipse(Pen1, 14, n_ - HcTable(CfIndex, 1) * VscValue + 11, 5, 5)
            Graf111.FillEllipse(MyBrush, 14, n_ - HcTable(CfIndex, 1) * VscValue + 11, 5, 5) 'верх право
            Graf111.DrawEllipse(Pen1, 25, n_ - HcTable(CfIndex, 1) * VscValue + 11, 5, 5)
            Graf111.FillEllipse(MyBrush, 25, n_ - HcTable(CfIndex, 1) * VscValue + 11, 5, 5) 'верх лево
        End If
        ' The drawing is shown by assigning AutPictureBitmap to Picture1.Image before obmen1()
        ' runs again.
        Picture1.Image = AutPictureBitmap
        obmen1()
        MyBrush.Dispose()
        Exit Sub
390:    C2Index = 0
        ' This mirrors the first pass for CrIndex 1. KTable3 and KTable4 give the level sides, and
        ' the climb tests the line SxTable/2 + Cr2Index against the next level's KTable1..KTable2
        ' span.
        For m = 1 To CkplIndex
            p = VscValue * KTable3(CfIndex, m) : q = n_ - VscValue * (HcTable(CfIndex, m) + C2Index)
            Graf111.DrawLine(Pen1, VscValue * KTable3(CfIndex, m), n_ - VscValue * C2Index, p, q) ' рисуе часть колеи с одной стороны
            C2Index = C2Index + HcTable(CfIndex, m)
            If m < CkplIndex And KTable1(CfIndex, m + 1) <= (SxTable(CfIndex, 1) / 2 + Cr2Index) And KTable2(CfIndex, m + 1) >= (SxTable(CfIndex, 1) / 2 + Cr2Index) Then
                Graf111.DrawLine(Pen1, p, q, VscValue * KTable3(CfIndex, m + 1), n_ - VscValue * C2Index)
                p = VscValue * KTable3(CfIndex, m + 1) : q = n_ - VscValue * C2Index
            Else : _chainIndex = m : m = CkplIndex ' переход на стр. 1001
            End If
        Next m
        If _chainIndex <> CkplIndex Then GoTo 1001
        l = KTable3(CfIndex, CkplIndex)
        For k = 1 To CkpIndex
            j = 30000 : i = 30000 ' признак = 30000
            For m = 1 To CkpIndex ' цикл чтения координат фильтров
                ' The item search here tests SxTable/2 + Cr2Index against KTable5..KTable6, where
                ' the first pass used a minus. It keeps the smallest KTable7 at or right of l.
                If KTable5(CfIndex, m) <= (SxTable(CfIndex, 1) / 2 + Cr2Index) And KTable6(CfIndex, m) >= (SxTable(CfIndex, 1) / 2 + Cr2Index) And KTable7(CfIndex, m) <= j And KTable7(CfIndex, m) >= l Then
                    i = m : j = KTable7(CfIndex, m)
                End If
            Next m
                If i = 30000 Then Exit For ' перейти на стр. 1001
            Graf111.DrawLine(Pen1, p, q, VscValue * KTable7(CfIndex, i), n_ - VscValue * C2Index)
            Graf111.DrawLine(Pen1, VscValue * KTable7(CfIndex, i), n_ - VscValue * C2Index, VscValue * KTable7(CfIndex, i), n_ - VscValue * HTable(CfIndex, i))
            Graf111.DrawLine(Pen1, VscValue * KTable7(CfIndex, i), n_ - VscValue * HTable(CfIndex, i), VscValue * KTable8(CfIndex, i), n_ - VscValue * HTable(CfIndex, i))
            Picture1.ForeColor = Color.Red
            Pen1.Color = Color.Red
            Pen1.Width = 2
            MyBrush.Color = Color.Red
            If PaTable(CfIndex, i) = 1 Then
                Graf111.DrawLine(Pen1, VscValue * KTable7(CfIndex, i) + 5, n_ - VscValue * (HTable(CfIndex, i) - 3), VscValue * KTable7(CfIndex, i) + 5, n_ - VscValue * 25)
                Graf111.DrawLine(Pen1, VscValue * KTable8(CfIndex, i) - 5, n_ - VscValue * (HTable(CfIndex, i) - 3), VscValue * KTable8(CfIndex, i) - 5, n_ - VscValue * 25)
                Graf111.DrawLine(Pen1, VscValue * KTable7(CfIndex, i) + 5, n_ - VscValue * HTable(CfIndex, i) + 5, VscValue * KTable8(CfIndex, i) - 5, n_ - VscValue * HTable(CfIndex, i) + 5)
                Graf111.DrawLine(Pen1, VscValue * KTable7(CfIndex, i) + 5, n_ - VscValue * C2Index, VscValue * KTable8(CfIndex, i) - 5, n_ - VscValue * C2Index)
                Graf111.DrawLine(Pen1, VscValue * KTable7(CfIndex, i) + 5, n_ - VscValue * 50, VscValue * KTable8(CfIndex, i) - 5, n_ - VscValue * 50)
            End If
            Picture1.ForeColor = Color.Blue
            Pen1.Width = 3
            Pen1.Color = Color.Blue
            MyBrush.Color = Color.Blue
            For m = 1 To 48
                If BxTable(CfIndex, i, m) = 33000 Then Exit For
                ' The test uses the item's X position, but the line is drawn at the Y position
                ' KTable7 + PyTable/2 + ByTable.
                If KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 + BxTable(CfIndex, i, m) <= (SxTable(CfIndex, 1) / 2 + Cr2Index) Then
                    Graf111.DrawLine(Pen1, VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + ByTable(CfIndex, i, m)), n_ - VscValue * (HTable(CfIndex, i) + HbTable(CfIndex, i, m)), VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + ByTable(CfIndex, i, m)), n_ - VscValue * (HTable(CfIndex, i) - 600))
                End If
            Next m
            For h = 1 To 2
                vsho = OsTable(CfIndex, i, h) * VscValue
                If _columnShift <> h Then
                    Pen1.Width = 1
                    Picture1.ForeColor = Color.Cyan
                    Pen1.Color = Color.Cyan
                    MyBrush.Color = Color.Cyan
                Else
                    Pen1.Width = 3
                    Picture1.ForeColor = Color.Red
                    Pen1.Color = Color.Red
                    MyBrush.Color = Color.Red
                End If
                ' A point is passed over when OxTable is 33000 or -33000; the empty Then branch
                ' falls through to skipPoint2.
                If Math.Abs(OxTable(CfIndex, i, h)) = 33000 Then ' если точка замера отрицательная
                Else
                    ' The skip tests are swapped relative to the first pass. OoTable 0 includes
                    ' the shift vsho, OoTable of magnitude 33000 does not, and both compare the X
                    ' position with the cut line.
                    If OoTable(CfIndex, i, h) = 0 And KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 + OxTable(CfIndex, i, h) + vsho / VscValue > (SxTable(CfIndex, 1) / 2 + Cr2Index) Then GoTo skipPoint2
                    If Math.Abs(OoTable(CfIndex, i, h)) = 33000 And KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 + OxTable(CfIndex, i, h) > (SxTable(CfIndex, 1) / 2 + Cr2Index) Then GoTo skipPoint2
                    shab = Val(SectionHeightMenuItem.Text)
                    blsh = Val(HeightMenuItem.Text)
                    sh = Val(EmbedDepthMenuItem.Text)
                    ' Roles are swapped as well: OoTable 0 draws the single shab-wide box at
                    ' KTable7 + PyTable/2 + OyTable, and any other value draws the blsh pair.
                    If OoTable(CfIndex, i, h) = 0 Then
                        Graf111.DrawLine(Pen1, VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + OyTable(CfIndex, i, h)) - shab / 2! * VscValue, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)), VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + OyTable(CfIndex, i, h)) - shab / 2! * VscValue, n_ - VscValue * (HTable(CfIndex, i) - sh))
                        Graf111.DrawLine(Pen1, VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + OyTable(CfIndex, i, h)) - shab / 2! * VscValue, n_ - VscValue * (HTable(CfIndex, i) - sh), VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + OyTable(CfIndex, i, h)) + shab / 2! * VscValue, n_ - VscValue * (HTable(CfIndex, i) - sh))
                        Graf111.DrawLine(Pen1, VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + OyTable(CfIndex, i, h)) + shab / 2! * VscValue, n_ - VscValue * (HTable(CfIndex, i) - sh), VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + OyTable(CfIndex, i, h)) + shab / 2! * VscValue, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)))
                        Graf111.DrawLine(Pen1, VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + OyTable(CfIndex, i, h)) + shab / 2! * VscValue, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)), VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + OyTable(CfIndex, i, h)) - shab / 2! * VscValue, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)))
                    Else 'если точка замера на 3d
                        ' The pair faces the other way from the first pass. The first box spans
                        ' the point to blsh beyond it, and the mirrored box ends at the mirrored
                        ' position, both shifted by vsho pixels.
                        Graf111.DrawLine(Pen1, VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + OyTable(CfIndex, i, h)) + blsh * VscValue + vsho, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)), VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + OyTable(CfIndex, i, h)) + blsh * VscValue + vsho, n_ - VscValue * (HTable(CfIndex, i) - sh))
                        Graf111.DrawLine(Pen1, VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + OyTable(CfIndex, i, h)) + blsh * VscValue + vsho, n_ - VscValue * (HTable(CfIndex, i) - sh), VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + OyTable(CfIndex, i, h)) + vsho, n_ - VscValue * (HTable(CfIndex, i) - sh))
                        Graf111.DrawLine(Pen1, VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + OyTable(CfIndex, i, h)) + vsho, n_ - VscValue * (HTable(CfIndex, i) - sh), VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + OyTable(CfIndex, i, h)) + vsho, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)))
                        Graf111.DrawLine(Pen1, VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + OyTable(CfIndex, i, h)) + vsho, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)), VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! + OyTable(CfIndex, i, h)) + blsh * VscValue + vsho, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)))
                        Graf111.DrawLine(Pen1, VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! - OyTable(CfIndex, i, h)) - blsh * VscValue + vsho, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)), VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! - OyTable(CfIndex, i, h)) - blsh * VscValue + vsho, n_ - VscValue * (HTable(CfIndex, i) - sh))
                        Graf111.DrawLine(Pen1, VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! - OyTable(CfIndex, i, h)) - blsh * VscValue + vsho, n_ - VscValue * (HTable(CfIndex, i) - sh), VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! - OyTable(CfIndex, i, h)) + vsho, n_ - VscValue * (HTable(CfIndex, i) - sh))
                        Graf111.DrawLine(Pen1, VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! - OyTable(CfIndex, i, h)) + vsho, n_ - VscValue * (HTable(CfIndex, i) - sh), VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! - OyTable(CfIndex, i, h)) + vsho, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)))
                        Graf111.DrawLine(Pen1, VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! - OyTable(CfIndex, i, h)) + vsho, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)), VscValue * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2! - OyTable(CfIndex, i, h)) - blsh * VscValue + vsho, n_ - VscValue * (HTable(CfIndex, i) + OhTable(CfIndex, i, h)))
                    End If    ' конец цикла 3d
                End If
skipPoint2:
            Next h
            Picture1.ForeColor = Color.Black
            Pen1.Width = 3
            Pen1.Color = Color.Black
            MyBrush.Color = Color.Yellow
            p = VscValue * KTable8(CfIndex, i) : q = n_ - VscValue * C2Index : Graf111.DrawLine(Pen1, VscValue * KTable8(CfIndex, i), n_ - VscValue * HTable(CfIndex, i), p, q)
            l = KTable8(CfIndex, i)
        Next k
        _chainIndex = CkplIndex
1001:   For m = _chainIndex To 1 Step -1
            ' The descent in this pass uses KTable4 as the right side of each level.
            Graf111.DrawLine(Pen1, p, q, VscValue * KTable4(CfIndex, m), n_ - VscValue * C2Index) ' рисуе часть колеи с одной стороны
            Graf111.DrawLine(Pen1, VscValue * KTable4(CfIndex, m), n_ - VscValue * C2Index, VscValue * KTable4(CfIndex, m), n_ - VscValue * (-HcTable(CfIndex, m) + C2Index))
            C2Index = C2Index - HcTable(CfIndex, m)
        Next m

        Graf111.DrawLine(Pen1, VscValue * KTable4(CfIndex, 1), (n_ - 1), 0, n_ - 1) 'нарисуем оси 
        Picture1.ForeColor = Color.Red
        Pen1.Color = Color.Red
        Pen1.Width = 2
        MyBrush.Color = Color.Red
        Graf111.DrawLine(Pen1, VscValue * 25, n_ - 5, VscValue * (KTable4(CfIndex, 1) - 3), n_ - 5)
        Graf111.DrawEllipse(Pen1, VscValue * KTable4(CfIndex, 1) - 14, n_ - 16, 5, 5)
        Graf111.FillEllipse(MyBrush, VscValue * KTable4(CfIndex, 1) - 14, n_ - 16, 5, 5) 'верх право
        Graf111.DrawEllipse(Pen1, VscValue * KTable4(CfIndex, 1) - 25, n_ - 16, 5, 5)
        Graf111.FillEllipse(MyBrush, VscValue * KTable4(CfIndex, 1) - 25, n_ - 16, 5, 5) 'верх лево
        If CarTable5(CfIndex, 4) > 0 Then ' если стрела есть
            Graf111.DrawLine(Pen1, VscValue * 25, n_ - HcTable(CfIndex, 1) * VscValue + 5, VscValue * (KTable4(CfIndex, 1) - 3), n_ - HcTable(CfIndex, 1) * VscValue + 5)
            Graf111.DrawEllipse(Pen1, 14, n_ - HcTable(CfIndex, 1) * VscValue + 11, 5, 5)
            Graf111.FillEllipse(MyBrush, 14, n_ - HcTable(CfIndex, 1) * VscValue + 11, 5, 5) 'верх право
            Graf111.DrawEllipse(Pen1, 25, n_ - HcTable(CfIndex, 1) * VscValue + 11, 5, 5)
            Graf111.FillEllipse(MyBrush, 25, n_ - HcTable(CfIndex, 1) * VscValue + 11, 5, 5) 'верх лево
        End If
        obmen1()
        On Error GoTo 0
        MyBrush.Dispose()
        Exit Sub
' Shows an error message and frees the brush. VscValue, vsho, C2Index, _chainIndex and Cr1Index
' keep whatever values they had reached.
err_:   MsgBox("Ошибка исполнения.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Ошибка")
        MyBrush.Dispose()
    End Sub
#End Region
End Class
