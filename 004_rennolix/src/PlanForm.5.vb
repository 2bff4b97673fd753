' Writes AutoLISP commands into script file number 1 that put dimensions and a leader label on the
' current element of the plan. razmer1 takes the element's extents from _lineX1, _lineX2, _lineY1
' and _lineY2 and its options from the acad form's check boxes and text fields. It emits an
' overall dimension, then an optional leader, then chain dimensions from the element to the
' nearest position listed in the sh_os list boxes. DwgIndex and _drawMode decide which parts run,
' and GoTo labels skip whole parts. Every coordinate is written as an offset from the script
' variables x1 and y1, so those must be bound earlier in the same script.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.IO.Directory
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Win32
Imports OpenTK
Imports OpenTK.Graphics
Imports OpenTK.Graphics.OpenGL
Partial Friend Class PlanForm
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Needs file number 1 open for output, because every PrintLine writes to it. In order, it
    ''' emits the overall dimensions, the leader and the chain dimensions; the chain part may
    ''' temporarily swap the X and Y extents and puts them back before it returns.
    ''' </summary>
    Private Sub razmer1()
        ' Positions are held in Integer locals, so Val results are rounded to whole units when
        ' assigned, and the nearest-position comparisons work on those rounded values.
        Dim dxo_ac, xd, g, pring1, xo_ac, dxt, lxcz, lycz As Integer
        Dim i, j, k1 As Short
        Dim uraz, na_list, bspx, bspy, mest_st As String
        Dim d As Integer
        ' In selection mode 2 the overall dimension lines are pushed further out by half of column
        ' 7 of the selected sros row, scaled by 1000. For example, 0.4 gives xd = 200.
        If _selectionMode = 2 Then
            xd = Val(sros(IshFTable(_selectedIndex), 7)) * 1000 / 2
        Else : xd = 0 : End If
        ' With Check2 off, the overall dimensions are skipped but the leader may still be written;
        ' at r3 the same check ends the method before the chain dimensions.
        If acad.Check2.CheckState = 0 Then GoTo r2

        ' Dimensions use the lineweight from Text2(8), and the leader uses Text2(5). Each part
        ' sets its own lineweight, so the order of the parts does not matter.
        PrintLine(1, "(command ""_-lweight"" """ & acad.Text2(8).Text & """ )")
        ' Horizontal overall dimension from (X1,Y1) to (X2,Y1), placed 16 drawing units times
        ' DwgScaleIndex below the element, plus xd. With X1=0, X2=3000, scale 10 and xd=0, the
        ' text point is (1500, Y1-160).
        If DwgIndex <= 3 And _lineX1 <> _lineX2 Then PrintLine(1, "(command ""_dimlinear"" (list (+ x1 " & Format(_lineX1, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format(((_lineX1 + _lineX2) / 2), "0") & ") (+ y1 " & Format(_lineY1 - 16 * DwgScaleIndex - xd, "0") & ")))")
        ' Vertical overall dimension, only for DwgIndex 1, placed to the right of X2 by the same
        ' 16*scale+xd distance.
        If DwgIndex = 1 And _lineY1 <> _lineY2 Then PrintLine(1, "(command ""_dimlinear"" (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(_lineY2, "0") & ")) (list (+ x1 " & Format(_lineX2 + 16 * DwgScaleIndex + xd, "0") & ") (+ y1 " & Format(((_lineY1 + _lineY2) / 2), "0") & ")))")

r2:
        ' Check3 takes the label from SfmTable and Check4 alone takes it from sros column 1. If
        ' both are checked, Check3 wins.
        If acad.Check3.CheckState = 1 Or acad.Check4.CheckState = 1 Then
            If _selectionMode <> 2 Then
                If acad.Check3.CheckState = 0 Then
                    uraz = sros(KrIndex, 1)
                Else
                    uraz = SfmTable(KrIndex, 1)
                    ' A trailing "!" is removed before the text goes into the drawing; any other
                    ' characters are kept.
                    If Strings.Right(uraz, 1) = "!" Then uraz = Strings.Left(uraz, Len(uraz) - 1)
                End If
            Else
                If acad.Check3.CheckState = 0 Then
                    ' In selection mode 2 only the SfmTable text (column 2) is available, so
                    ' Check4 alone writes no leader.
                    GoTo r3
                Else
                    uraz = SfmTable(KrIndex, 2)
                    If Strings.Right(uraz, 1) = "!" Then uraz = Strings.Left(uraz, Len(uraz) - 1)
                End If
            End If
            PrintLine(1, "(command ""_-lweight"" """ & acad.Text2(5).Text & """ )")
            ' An empty label becomes "*" so that the leader still gets visible annotation text
            ' before the closing "" that ends its text input.
            If uraz = "" Then uraz = "*"
            ' For DwgIndex 1 in mode 1, the leader is drawn in a UCS rotated about Z by UcsZSuffix
            ' degrees. The start point (X1,Y2) is passed through ugol_povorot, and iparr(0) is
            ' read after that call.
            If _drawMode = 1 And DwgIndex = 1 Then
                PrintLine(1, "(command ""_ucs"" ""_z"" ""+" & UcsZSuffix & """)")
                iparr(0) = New Drawing.Point(_lineX1, _lineY2)
                iparr(1) = New Drawing.Point(_lineX1, _lineY2)
                ' CenterX and CenterY are saved, replaced by the offset-based centre for
                ' ugol_povorot, and restored right after, so other drawing code keeps its own
                ' centre. BugpyFlag is cleared again for the same reason.
                lxcz = CenterX : lycz = CenterY
                CenterX = OffsetX - AnchorOffsetX : CenterY = OffsetY - AnchorOffsetY
                BugpCount = 2 : BugpFlag = True : BugpyFlag = True : ugol_povorot() : BugpyFlag = False
                CenterX = lxcz : CenterY = lycz
                If _selectionMode <> 2 Then
                    ' Outside selection mode 2, the arrow point is lowered by half the difference
                    ' of sros columns 32 and 44, times 1000. For example, 0.5 and 0.1 lower it by
                    ' 200. The second vertex is 5*scale left and up.
                    PrintLine(1, "(command ""_leader"" (list (+ x1 " & Format(iparr(0).X + 2 * DwgScaleIndex, "0") & ") (+ y1 " & Format(iparr(0).Y - (Val(sros(KrIndex, 32)) - Val(sros(KrIndex, 44))) / 2 * 1000, "0") & ")) (list (+ x1 " & Format(iparr(0).X - 5 * DwgScaleIndex, "0") & ") (+ y1 " & Format(iparr(0).Y + 5 * DwgScaleIndex, "0") & ")) ""_a"" """ & uraz & """ """")")
                Else
                    PrintLine(1, "(command ""_leader"" (list (+ x1 " & Format(iparr(0).X, "0") & ") (+ y1 " & Format(iparr(0).Y, "0") & ")) (list (+ x1 " & Format(iparr(0).X - 5 * DwgScaleIndex, "0") & ") (+ y1 " & Format(iparr(0).Y + 5 * DwgScaleIndex, "0") & ")) ""_a"" """ & uraz & """ """")")
                End If
                ' Rotates the UCS back by the same angle. It must follow the leader, or every
                ' later command in the script would run in the rotated system.
                PrintLine(1, "(command ""_ucs"" ""_z"" ""-" & UcsZSuffix & """)")
            Else
                ' Same leader without the UCS rotation: it starts directly at (X1,Y2), or lower by
                ' the sros 32/44 amount outside selection mode 2.
                If _selectionMode <> 2 Then
                    PrintLine(1, "(command ""_leader"" (list (+ x1 " & Format(_lineX1 + 2 * DwgScaleIndex, "0") & ") (+ y1 " & Format(_lineY2 - (Val(sros(KrIndex, 32)) - Val(sros(KrIndex, 44))) / 2 * 1000, "0") & ")) (list (+ x1 " & Format(_lineX1 - 5 * DwgScaleIndex, "0") & ") (+ y1 " & Format(_lineY2 + 5 * DwgScaleIndex, "0") & ")) ""_a"" """ & uraz & """ """")")
                Else
                    PrintLine(1, "(command ""_leader"" (list (+ x1 " & Format(_lineX1, "0") & ") (+ y1 " & Format(_lineY2, "0") & ")) (list (+ x1 " & Format(_lineX1 - 5 * DwgScaleIndex, "0") & ") (+ y1 " & Format(_lineY2 + 5 * DwgScaleIndex, "0") & ")) ""_a"" """ & uraz & """ """")")
                End If
            End If
        End If
r3:

        ' The chain dimensions below are also controlled by Check2.
        If acad.Check2.CheckState = 0 Then Exit Sub
        PrintLine(1, "(command ""_-lweight"" """ & acad.Text2(8).Text & """ )")
        ' DwgIndex 3 has no horizontal chain here; it goes straight to the section that measures
        ' along X using the Y lists.
        If DwgIndex = 3 Then GoTo nizrab
        If _drawMode = 1 Then   'для полки уголка
            d = 0
            ' Items in List7 and List8 look like "5_dx100dy200R1500". The text before "_" must
            ' equal AngleNaL, and the numbers after dx and dy must equal SavedOffsetX and
            ' SavedOffsetY. The position used is then 1500 - AnchorOffsetX - 100. Each item needs
            ' "_", "dx", "dy" and "R" in that order.
            For i = 0 To sh_os.List7.Items.Count - 1
                na_list = Strings.Left(sh_os.List7.Items(i), InStr(sh_os.List7.Items(i), "_", CompareMethod.Binary) - 1)
                If AngleNaL = Val(na_list) Then
                    j = InStr(sh_os.List7.Items(i), "dx", CompareMethod.Binary)
                    k1 = InStr(sh_os.List7.Items(i), "dy", CompareMethod.Binary)
                    bspx = Mid(sh_os.List7.Items(i), j + 2, k1 - j - 2)
                    j = k1
                    k1 = InStr(sh_os.List7.Items(i), "R", CompareMethod.Binary)
                    bspy = Mid(sh_os.List7.Items(i), j + 2, k1 - j - 2)
                    If Val(bspx) = SavedOffsetX And Val(bspy) = SavedOffsetY Then    'если знач x=SavedOffsetX и y=SavedOffsetY
                        mest_st = Strings.Right(sh_os.List7.Items(i), Len(sh_os.List7.Items(i)) - InStr(sh_os.List7.Items(i), "R", CompareMethod.Binary))
                        ' d marks that a candidate has been found. The first match seeds the best
                        ' value, and later matches replace it only when they are strictly nearer
                        ' to the element's midpoint. With X1=0, X2=1000 and candidates 300 and
                        ' 800, the distances are 200 and 300, so 300 is kept.
                        If d = 0 Then
                            dxo_ac = (_lineX1 + _lineX2) / 2 - (Val(mest_st) - AnchorOffsetX - Val(bspx))
                            xo_ac = Val(mest_st) - AnchorOffsetX - Val(bspx) : d = 1
                        Else
                            dxt = (_lineX1 + _lineX2) / 2 - (Val(mest_st) - AnchorOffsetX - Val(bspx))
                            If Math.Abs(dxt) < Math.Abs(dxo_ac) Then dxo_ac = dxt : xo_ac = Val(mest_st) - AnchorOffsetX - Val(bspx)
                        End If
                    End If
                End If
            Next i
            ' d is not reset here, so the search continues over List8 and the nearest match across
            ' both lists wins.
            For i = 0 To sh_os.List8.Items.Count - 1
                na_list = Strings.Left(sh_os.List8.Items(i), InStr(sh_os.List8.Items(i), "_", CompareMethod.Binary) - 1)
                If AngleNaL = Val(na_list) Then
                    j = InStr(sh_os.List8.Items(i), "dx", CompareMethod.Binary)
                    k1 = InStr(sh_os.List8.Items(i), "dy", CompareMethod.Binary)
                    bspx = Mid(sh_os.List8.Items(i), j + 2, k1 - j - 2)
                    j = k1
                    k1 = InStr(sh_os.List8.Items(i), "R", CompareMethod.Binary)
                    bspy = Mid(sh_os.List8.Items(i), j + 2, k1 - j - 2)
                    If Val(bspx) = SavedOffsetX And Val(bspy) = SavedOffsetY Then    'если знач x=SavedOffsetX и y=SavedOffsetY
                        mest_st = Strings.Right(sh_os.List8.Items(i), Len(sh_os.List8.Items(i)) - InStr(sh_os.List8.Items(i), "R", CompareMethod.Binary))
                        If d = 0 Then
                            dxo_ac = (_lineX1 + _lineX2) / 2 - (Val(mest_st) - AnchorOffsetX - Val(bspx))
                            xo_ac = Val(mest_st) - AnchorOffsetX - Val(bspx) : d = 1
                        Else
                            dxt = (_lineX1 + _lineX2) / 2 - (Val(mest_st) - AnchorOffsetX - Val(bspx))
                            If Math.Abs(dxt) < Math.Abs(dxo_ac) Then dxo_ac = dxt : xo_ac = Val(mest_st) - AnchorOffsetX - Val(bspx)
                        End If
                    End If
                End If
            Next i
        Else   'для стенки уголка
            ' For the wall, List3 and List4 hold plain numbers. Each one minus AnchorOffsetX is a
            ' candidate, and the same nearest-to-midpoint rule applies.
            d = 0
            For i = 0 To sh_os.List3.Items.Count - 1
                If d = 0 Then
                    dxo_ac = (_lineX1 + _lineX2) / 2 - (Val(VB6.GetItemString(sh_os.List3, i)) - AnchorOffsetX)
                    xo_ac = Val(VB6.GetItemString(sh_os.List3, i)) - AnchorOffsetX : d = 1
                Else
                    dxt = (_lineX1 + _lineX2) / 2 - (Val(VB6.GetItemString(sh_os.List3, i)) - AnchorOffsetX)
                    If Math.Abs(dxt) < Math.Abs(dxo_ac) Then dxo_ac = dxt : xo_ac = Val(VB6.GetItemString(sh_os.List3, i)) - AnchorOffsetX
                End If
            Next i
            For i = 0 To sh_os.List4.Items.Count - 1
                If d = 0 Then
                    dxo_ac = (_lineX1 + _lineX2) / 2 - (Val(VB6.GetItemString(sh_os.List4, i)) - AnchorOffsetX)
                    xo_ac = Val(VB6.GetItemString(sh_os.List4, i)) - AnchorOffsetX : d = 1
                Else
                    dxt = (_lineX1 + _lineX2) / 2 - (Val(VB6.GetItemString(sh_os.List4, i)) - AnchorOffsetX)
                    If Math.Abs(dxt) < Math.Abs(dxo_ac) Then dxo_ac = dxt : xo_ac = Val(VB6.GetItemString(sh_os.List4, i)) - AnchorOffsetX
                End If
            Next i
        End If
        ' Dimensions from the chosen position to the nearer end of the element, 8*scale below it,
        ' which is inside the 16*scale overall line. On a tie the X1 end is used.
        If d Then
            If Not Math.Abs(xo_ac - _lineX1) > Math.Abs(xo_ac - _lineX2) Then
                PrintLine(1, "(command ""_dimlinear"" (list (+ x1 " & Format(xo_ac, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format(_lineX1, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format((_lineX1 + xo_ac) / 2, "0") & ") (+ y1 " & Format(_lineY1 - 8 * DwgScaleIndex, "0") & ")))")
            Else
                PrintLine(1, "(command ""_dimlinear"" (list (+ x1 " & Format(xo_ac, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format((_lineX2 + xo_ac) / 2, "0") & ") (+ y1 " & Format(_lineY1 - 8 * DwgScaleIndex, "0") & ")))")
            End If
        End If
        ' DwgIndex 2 has only horizontal dimensions, so the method ends here.
        If DwgIndex = 2 Then GoTo pgor1
nizrab:
        ' For DwgIndex 3, the X extents are copied into the Y variables so the vertical search
        ' below measures along X. The real Y values are kept in pring1 and g.
        If DwgIndex = 3 Then
            pring1 = _lineY1 : g = _lineY2
            _lineY1 = _lineX1 : _lineY2 = _lineX2
        End If
        ' The vertical search mirrors the horizontal one: List5 and List6 use the dy value and
        ' AnchorOffsetY. d is reset, so a horizontal match does not count here.
        If _drawMode = 1 Then   'для полки уголка
            d = 0
            For i = 0 To sh_os.List5.Items.Count - 1
                na_list = Strings.Left(sh_os.List5.Items(i), InStr(sh_os.List5.Items(i), "_", CompareMethod.Binary) - 1)
                If AngleNaL = Val(na_list) Then
                    j = InStr(sh_os.List5.Items(i), "dx", CompareMethod.Binary)
                    k1 = InStr(sh_os.List5.Items(i), "dy", CompareMethod.Binary)
                    bspx = Mid(sh_os.List5.Items(i), j + 2, k1 - j - 2)
                    j = k1
                    k1 = InStr(sh_os.List5.Items(i), "R", CompareMethod.Binary)
                    bspy = Mid(sh_os.List5.Items(i), j + 2, k1 - j - 2)
                    If Val(bspx) = SavedOffsetX And Val(bspy) = SavedOffsetY Then    'если знач x=SavedOffsetX и y=SavedOffsetY
                        mest_st = Strings.Right(sh_os.List5.Items(i), Len(sh_os.List5.Items(i)) - InStr(sh_os.List5.Items(i), "R", CompareMethod.Binary))
                        If d = 0 Then
                            dxo_ac = (_lineY1 + _lineY2) / 2 - (Val(mest_st) - AnchorOffsetY - Val(bspy))
                            xo_ac = Val(mest_st) - AnchorOffsetY - Val(bspy) : d = 1
                        Else
                            dxt = (_lineY1 + _lineY2) / 2 - (Val(mest_st) - AnchorOffsetY - Val(bspy))
                            If Math.Abs(dxt) < Math.Abs(dxo_ac) Then dxo_ac = dxt : xo_ac = Val(mest_st) - AnchorOffsetY - Val(bspy)
                        End If
                    End If
                End If
            Next i
            For i = 0 To sh_os.List6.Items.Count - 1
                na_list = Strings.Left(sh_os.List6.Items(i), InStr(sh_os.List6.Items(i), "_", CompareMethod.Binary) - 1)
                If AngleNaL = Val(na_list) Then
                    j = InStr(sh_os.List6.Items(i), "dx", CompareMethod.Binary)
                    k1 = InStr(sh_os.List6.Items(i), "dy", CompareMethod.Binary)
                    bspx = Mid(sh_os.List6.Items(i), j + 2, k1 - j - 2)
                    j = k1
                    k1 = InStr(sh_os.List6.Items(i), "R", CompareMethod.Binary)
                    bspy = Mid(sh_os.List6.Items(i), j + 2, k1 - j - 2)
                    If Val(bspx) = SavedOffsetX And Val(bspy) = SavedOffsetY Then    'если знач x=SavedOffsetX и y=SavedOffsetY
                        mest_st = Strings.Right(sh_os.List6.Items(i), Len(sh_os.List6.Items(i)) - InStr(sh_os.List6.Items(i), "R", CompareMethod.Binary))
                        If d = 0 Then
                            dxo_ac = (_lineY1 + _lineY2) / 2 - (Val(mest_st) - AnchorOffsetY - Val(bspy))
                            xo_ac = Val(mest_st) - AnchorOffsetY - Val(bspy) : d = 1
                        Else
                            dxt = (_lineY1 + _lineY2) / 2 - (Val(mest_st) - AnchorOffsetY - Val(bspy))
                            If Math.Abs(dxt) < Math.Abs(dxo_ac) Then dxo_ac = dxt : xo_ac = Val(mest_st) - AnchorOffsetY - Val(bspy)
                        End If
                    End If
                End If
            Next i
        Else   'для стенки уголка
            ' For the wall, List1 and List2 hold plain numbers measured from AnchorOffsetY.
            d = 0
            For i = 0 To sh_os.List1.Items.Count - 1
                If d = 0 Then
                    dxo_ac = (_lineY1 + _lineY2) / 2 - (Val(VB6.GetItemString(sh_os.List1, i)) - AnchorOffsetY)
                    xo_ac = Val(VB6.GetItemString(sh_os.List1, i)) - AnchorOffsetY : d = 1
                Else
                    dxt = (_lineY1 + _lineY2) / 2 - (Val(VB6.GetItemString(sh_os.List1, i)) - AnchorOffsetY)
                    If Math.Abs(dxt) < Math.Abs(dxo_ac) Then dxo_ac = dxt : xo_ac = Val(VB6.GetItemString(sh_os.List1, i)) - AnchorOffsetY
                End If
            Next i
            For i = 0 To sh_os.List2.Items.Count - 1
                If d = 0 Then
                    dxo_ac = (_lineY1 + _lineY2) / 2 - (Val(VB6.GetItemString(sh_os.List2, i)) - AnchorOffsetY)
                    xo_ac = Val(VB6.GetItemString(sh_os.List2, i)) - AnchorOffsetY : d = 1
                Else
                    dxt = (_lineY1 + _lineY2) / 2 - (Val(VB6.GetItemString(sh_os.List2, i)) - AnchorOffsetY)
                    If Math.Abs(dxt) < Math.Abs(dxo_ac) Then dxo_ac = dxt : xo_ac = Val(VB6.GetItemString(sh_os.List2, i)) - AnchorOffsetY
                End If
            Next i
        End If
        ' Puts the X and Y extents back after the DwgIndex 3 swap, so the dimension below and the
        ' callers see the original values.
        If DwgIndex = 3 Then _lineX1 = _lineY1 : _lineX2 = _lineY2 : _lineY1 = pring1 : _lineY2 = g
        If d Then
            If DwgIndex <> 3 Then
                ' Vertical chain dimension at X2+8*scale, from the chosen position to the nearer
                ' of Y1 and Y2. On a tie the Y1 end is used.
                If Not Math.Abs(xo_ac - _lineY1) > Math.Abs(xo_ac - _lineY2) Then
                    PrintLine(1, "(command ""_dimlinear"" (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(xo_ac, "0") & ")) (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format(_lineX2 + 8 * DwgScaleIndex, "0") & ") (+ y1 " & Format((_lineY1 + xo_ac) / 2, "0") & ")))")
                Else
                    PrintLine(1, "(command ""_dimlinear"" (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(xo_ac, "0") & ")) (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(_lineY2, "0") & ")) (list (+ x1 " & Format(_lineX2 + 8 * DwgScaleIndex, "0") & ") (+ y1 " & Format((_lineY2 + xo_ac) / 2, "0") & ")))")
                End If
            Else
                ' For DwgIndex 3 the position was found along X, so it is written as a horizontal
                ' dimension below Y1, the same way as the horizontal chain.
                If Not Math.Abs(xo_ac - _lineX1) > Math.Abs(xo_ac - _lineX2) Then
                    PrintLine(1, "(command ""_dimlinear"" (list (+ x1 " & Format(xo_ac, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format(_lineX1, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format((_lineX1 + xo_ac) / 2, "0") & ") (+ y1 " & Format(_lineY1 - 8 * DwgScaleIndex, "0") & ")))")
                Else
                    PrintLine(1, "(command ""_dimlinear"" (list (+ x1 " & Format(xo_ac, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format(_lineX2, "0") & ") (+ y1 " & Format(_lineY1, "0") & ")) (list (+ x1 " & Format((_lineX2 + xo_ac) / 2, "0") & ") (+ y1 " & Format(_lineY1 - 8 * DwgScaleIndex, "0") & ")))")
                End If
            End If
        End If
' Common exit for DwgIndex 2 after its horizontal chain dimension.
pgor1:
    End Sub
End Class
