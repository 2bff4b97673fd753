Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class MainForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes one pass over the element chain of CfIndex, reading the K, H, Px, Py, Bx, By, Hb, Vb,
    ''' Ox, Oy, Oo, Os and Oh tables at CfIndex and writing mark numbers back into CarTable1 columns
    ''' 1, 2, 3 and 8. Because numbers stored for earlier elements are looked up again, the order in
    ''' which elements are visited decides which mark each one receives.
    ''' </summary>
    Sub DrawSection()
        Dim c As Short
        Dim r, p, q, o, t As String
        Dim i, j As Integer
        Dim w, sh_um, th, x As String
        ' Of these locals, aa and ab hold the result of each search, aa2 marks a pass that only
        ' assigns numbers, i8 holds the larger x of a pair, and b serves three loops: the m_b
        ' check boxes, the BxTable entries and the OxTable entries.
        Dim b, d, f, h, m, l, aa, ab, aa2, aa3, i8, al As Short
        Dim hh As Single
        Dim am As Short = 0
        ' vs and vsh restart at 5 scaled units for each element and grow by 10 for each annotated
        ' pair or anchor entry, so later dimension lines and leader shelves step outward instead
        ' of lying on top of earlier ones.
        Dim vs, vsh As Single
        ' Opens the first command form; it stays open until the buffer is next trimmed and closed
        ' with " )".
        UlString = UlString & "(command" & UkString
        ' VshValue4 is the x of the section origin, set to the right of the plan width plus a
        ' margin. With SxTable 2400, VscValue 20 and VscValue1 2 it is 120 + 15 = 135, and every x
        ' below adds it.
        VshValue4 = SxTable(CfIndex, 1) / VscValue + 150 * VscValue1 / VscValue
        UlString = UlString & """_zoom"" ""_w"""
        ' The zoom window's lower left corner lies 50 scaled units left of and below the section
        ' origin.
        UlString = UlString & " (list (+ x1 " & Format(VshValue4 - 50 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(-50 * VscValue1 / VscValue, "0") & "))"
        ' The upper right x comes from SxTable when CrIndex is 0 and from SyTable otherwise, times
        ' 1.5; the y is always 5250 / VscValue. With SyTable 3000 and VscValue 25 the corner is
        ' (180, 210) relative to x1 and y1.
        If CrIndex = 0 Then
            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / VscValue * 1.5, "0") & ") (+ y1 " & Format(5250 / VscValue, "0") & "))" & UkString
        Else
            UlString = UlString & " (list (+ x1 " & Format(SyTable(CfIndex, 1) / VscValue * 1.5, "0") & ") (+ y1 " & Format(5250 / VscValue, "0") & "))" & UkString

        End If

        ' _columnX records whether the swap below took place, so every later choice that depends
        ' on orientation, and the final swap back, can test it after CrIndex has been forced to 0.
        _columnX = 0
        ' For CrIndex 1 the tables are swapped with iobm 1, obmen2 first and then obmen; the swap
        ' back uses iobm 2 and the reverse order, obmen then obmen2. CrIndex is set to 0 so the
        ' rest of the routine runs one code path for both orientations.
        If CrIndex = 1 Then
            iobm = 1
            obmen2()
            obmen()
            CrIndex = 0
            _columnX = 1
        End If
        ' C2Index is zeroed before BuildChainDimensionScript runs, and the value that routine
        ' leaves is copied to C22Index. Later C2Index serves as the y of the top of the stepped
        ' outline and is lowered step by step as the outline is drawn.
        C2Index = 0
        BuildChainDimensionScript()
        C22Index = C2Index
        ' When _chainIndex already differs from CkplIndex, no elements are drawn and control falls
        ' through to the outline loop, which then starts from _chainIndex.
        If Not (_chainIndex = CkplIndex) Then

        Else
            ' al is the x from which the next element may start: first the left edge KTable1 of
            ' the CkplIndex entry, then the right edge KTable6 of each element drawn.
            al = KTable1(CfIndex, CkplIndex)
            ' These five flags live for the whole pass: ckp2 counts the first and later drawn
            ' elements (0, 1, 2), ckp3 limits the height dimension to the first element, ckp4
            ' holds the previous element that got side ticks, ckp5 counts changes in CarTable1
            ' columns 3 to 7 between such elements, and ckp6 makes risog run once.
            Dim ckp3 As Short
            ckp3 = 0
            Dim ckp2 As Short
            ckp2 = 0
            Dim ckp4 As Short
            ckp4 = 0
            Dim ckp5 As Short
            ckp5 = 0
            Dim ckp6 As Short
            ckp6 = 0
            ' Each pass of i picks one element ab. CkpIndex bounds both the number of passes and
            ' the candidate indexes searched.
            For i = 1 To CkpIndex
                vsh = 5 * VscValue1 / VscValue
                vs = 5 * VscValue1 / VscValue
                ' aa and ab start at the sentinel 30000; ab still being 30000 after the search
                ' means no candidate qualified.
                aa = 30000
                ab = 30000
                aa2 = 0
                ' Searches every candidate for the one with the smallest KTable5 whose y range
                ' from KTable7 to KTable8 contains the cut line SyTable / 2 + Cr2Index and whose
                ' KTable5 is not left of al.
                For aa3 = 1 To CkpIndex
                    ' The 0.1 margin lets an element whose left edge equals the previous right
                    ' edge pass despite rounding. Because the test uses <=, the last of several
                    ' candidates with equal KTable5 wins.
                    If KTable7(CfIndex, aa3) <= SyTable(CfIndex, 1) / 2 + Cr2Index And KTable8(CfIndex, aa3) >= SyTable(CfIndex, 1) / 2 + Cr2Index And KTable5(CfIndex, aa3) <= aa And KTable5(CfIndex, aa3) + 0.1 >= al Then
                        ab = aa3
                        aa = KTable5(CfIndex, aa3)
                    End If
                Next aa3
                ' A match with an index later than the loop counter is not drawn on this pass: ab
                ' falls back to i, and aa2 = 1 sends the pass only through the numbering block and
                ' then on to the next i without changing al.
                If (ab <> 30000) And (ab > i) Then
                    aa2 = 1
                    ab = i
                Else
                    ' No match together with PxTable 33000 at index i ends the element loop:
                    ' _chainIndex is set to CkplIndex and control jumps straight to the outline.
                    If (ab = 30000) And (PxTable(CfIndex, i) = 33000) Then
                        _chainIndex = CkplIndex
                        GoTo uu_end
                    End If
                    ' No match without that sentinel behaves like a late match: element i is
                    ' numbered but not drawn.
                    If ab = 30000 Then
                        aa2 = 1
                        ab = i
                    Else

                        ' ckp2 goes 0 to 1 on the first drawn element and to 2 on every later one,
                        ' so only the first element starts a fresh outline line and gets the top
                        ' dimension.
                        If ckp2 = 1 Then ckp2 = 2
                        If ckp2 = 0 Then ckp2 = 1
                        am = ab

                        ' For the first element a vertical (_v) dimension is placed 15 scaled
                        ' units left of the origin, running from the element's left edge at
                        ' C2Index - 100 to the CkplIndex left edge at C2Index.
                        If ckp2 = 1 Then
                            UlString = UlString & """_-lweight"" """ & acad.Text2(8).Text & """" & UkString
                            UlString = UlString & """_dimlinear"""
                            UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((C2Index - 100) / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(KTable1(CfIndex, CkplIndex) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(C2Index / VscValue, "0") & "))"
                            UlString = UlString & " ""_v"" (list (+ x1 " & Format(VshValue4 - 15 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((C2Index + 100) / VscValue, "0") & "))"
                        End If
                        UlString = UlString & """_-lweight"" """ & acad.Text2(1).Text & """" & UkString
                        UlString = UlString & """_line"""
                        ' The first element's line starts at the CkplIndex left edge at height
                        ' C2Index; later ones continue from the lastpoint variable, so each
                        ' element's outline joins the previous one.
                        If ckp2 = 1 Then
                            UlString = UlString & " (list (+ x1 " & Format(KTable1(CfIndex, CkplIndex) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(C2Index / VscValue, "0") & "))"
                        Else
                            UlString = UlString & " ( getvar ""lastpoint"")"
                        End If

                        ' ab is handed to proc3 through c7_trans before poiskm_2 runs; the code
                        ' then reads ipoi, which indexes the sros rows.
                        c7_trans = ab
                        proc3()
                        poiskm_2()


                        ' An ipoi of -1 ends the routine at once; when the tables had been swapped
                        ' they are swapped back first so the caller sees the original orientation.
                        If ipoi = -1 Then
                            If _columnX = 1 Then
                                iobm = 2
                                obmen()
                                obmen2()
                                CrIndex = 1
                            End If
                            Exit Sub
                        End If


                        ' The two characters at position 67 of sros(ipoi, 93), read with Val, form
                        ' the type code that steers most choices below: 0 or less, 1, or 2. Side
                        ' ticks and letters are drawn only for elements with PaTable 1 and a type
                        ' code of 0 or less.
                        If ((PaTable(CfIndex, ab) = 1) And Val(Mid$(sros(ipoi, 93), 67, 2)) <= 0) Then

                            ' Compares CarTable1 columns 3 to 7 of this element with those of the
                            ' previous ticked element ckp4 after poiskm runs with itrp1 = ab. Any
                            ' difference raises ckp5, so the letter code below moves on by one.
                            If ckp4 <> 0 Then
                                itrp1 = ab
                                poiskm()
                                If CarTable1(CfIndex, ab, 3) = CarTable1(CfIndex, ckp4, 3) And CarTable1(CfIndex, ab, 4) = CarTable1(CfIndex, ckp4, 4) And CarTable1(CfIndex, ab, 5) = CarTable1(CfIndex, ckp4, 5) And CarTable1(CfIndex, ab, 6) = CarTable1(CfIndex, ckp4, 6) And CarTable1(CfIndex, ab, 7) = CarTable1(CfIndex, ckp4, 7) Then

                                Else
                                    ckp5 = ckp5 + 1

                                End If
                            End If
                            ' Two short horizontal ticks, each 10 scaled units long and starting 5
                            ' units outside the left and right edges, are drawn 150 / VscValue
                            ' below the element top.
                            UlString = UlString & """_line"""
                            UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + VshValue4 - 5 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue - 150 / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + VshValue4 - 15 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue - 150 / VscValue, "0") & ")) _c" & UkString
                            UlString = UlString & """_line"""
                            UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4 + 5 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue - 150 / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4 + 15 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue - 150 / VscValue, "0") & ")) _c" & UkString
                            ' The text is placed at the outer end of the left tick, 7 scaled units
                            ' lower, using text height 7 scaled units and rotation 0.
                            UlString = UlString & """_text"""
                            UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + VshValue4 - 15 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue - 150 / VscValue - 7 * VscValue1 / VscValue, "0") & "))"
                            Dim m2 As Short
                            ' m2 is a character code: 224 plus CfIndex - ilsp1 plus ckp5, capped
                            ' at 255 so Chr stays within one byte. With CfIndex 3, ilsp1 1 and
                            ' ckp5 0, m2 is 226 and CarTable1 column 8 receives 3.
                            m2 = 224 + CfIndex - ilsp1 + ckp5
                            If m2 > 255 Then m2 = 255
                            UlString = UlString & " """ & Str(7 * VscValue1 / VscValue) & """ ""0"" """ & Chr(m2) & """" & UkString
                            UlString = UlString & """_text"""
                            UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4 + 10 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue - 150 / VscValue - 7 * VscValue1 / VscValue, "0") & "))"
                            UlString = UlString & " """ & Str(7 * VscValue1 / VscValue) & """ ""0"" """ & Chr(m2) & """" & UkString
                            ' ckp4 remembers this element for the next comparison, and column 8
                            ' stores the letter's position counted from 1.
                            ckp4 = ab
                            CarTable1(CfIndex, ab, 8) = m2 - 223
                        End If

                        ' Only the first drawn element gets a height dimension, from the base
                        ' point 20 scaled units left of the origin at y 0 to its top left corner,
                        ' placed 30 units left at half the height.
                        If ckp3 = 0 Then

                            ckp3 = 1

                            UlString = UlString & """_-lweight"" """ & acad.Text2(8).Text & """" & UkString
                            UlString = UlString & """_dimlinear"""
                            UlString = UlString & " (list (+ x1 " & Format(VshValue4 - 20 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(0, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(VshValue4 - 30 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue / 2, "0") & "))" & UkString
                            ' A positive VbmTable entry 37 adds a layer on top of the element: a
                            ' dimension of its thickness, a leader and two lines of label text.
                            If VbmTable(CfIndex, ab, 37) > 0 Then
                                UlString = UlString & """_dimlinear"""
                                UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + VbmTable(CfIndex, ab, 37)) / VscValue, "0") & "))"
                                UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue, "0") & "))"
                                ' The dimension line sits 10 scaled units left of the origin, at
                                ' the middle height of the layer.
                                UlString = UlString & " (list (+ x1 " & Format(VshValue4 - 10 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) + VbmTable(CfIndex, ab, 37) / 2)) / VscValue, "0") & "))" & UkString
                                UlString = UlString & """_-lweight"" """ & acad.Text2(9).Text & """" & UkString
                                UlString = UlString & """_leader"""
                                ' The leader starts 1 scaled unit inside the left edge at mid
                                ' layer, rises 10 units while moving 10 units left, and ends on a
                                ' shelf 60 units left of the edge.
                                UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + VshValue4 + 1 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) + VbmTable(CfIndex, ab, 37) / 2)) / VscValue, "0") & "))"
                                UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + VshValue4 - 9 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) + VbmTable(CfIndex, ab, 37) / 2)) / VscValue + 10 * VscValue1 / VscValue, "0") & "))"
                                UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + VshValue4 - 60 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) + VbmTable(CfIndex, ab, 37) / 2)) / VscValue + 10 * VscValue1 / VscValue, "0") & "))"
                                ' The leader prompts end with "_f" "_n" "" "" "_n"; the form is
                                ' then closed and a new command form opened, so the text that
                                ' follows is a separate call.
                                UlString = UlString & " ""_f"" ""_n"" """" """" ""_n""" & UkString
                                UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
                                UlString = UlString & "(command" & UkString


                                ' x takes the first three characters of the text of the last
                                ' checked m_b(1..3) entry and is appended to the first label line;
                                ' when none is checked it stays empty.
                                x = ""
                                For b = 1 To 3
                                    If m_b(b).Checked = True Then
                                        x = VB.Left(m_b(b).Text, 3)
                                    End If
                                Next b
                                UlString = UlString & usselt3 & UkString
                                UlString = UlString & """_text"""
                                ' The first label line sits 11 scaled units above the shelf. The
                                ' second sits at 9 minus the text height, so the two baselines are
                                ' 2 units plus one text height apart; text height is
                                ' Val(acad.Text1.Text) scaled units.
                                UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + VshValue4 - 60 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) + VbmTable(CfIndex, ab, 37) / 2)) / VscValue + 11 * VscValue1 / VscValue, "0") & "))"
                                UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" ""Подливка из бетона " & x & """" & UkString
                                UlString = UlString & """_text"""
                                UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + VshValue4 - 60 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) + VbmTable(CfIndex, ab, 37) / 2)) / VscValue + (9 - Val(acad.Text1.Text)) * VscValue1 / VscValue, "0") & "))"
                                UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" ""на мелком заполнителе """ & UkString
                            End If
                        End If
                        ' Closes the form before the colour, linetype and lineweight change, since
                        ' these are issued as separate calls.
                        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
                        ' Maps the back colour of acad.Label1(3) to a colour number: white 7, red
                        ' 1, lime 3, yellow 2, blue 5, magenta 6, cyan 4. If none matches, w keeps
                        ' its value from an earlier pass; on the first pass it is Nothing and adds
                        ' nothing.
                        If ColorTranslator.ToOle(acad.Label1(3).BackColor) = ColorTranslator.ToOle(Color.White) Then w = "(command ""_color"" ""7"")"
                        If ColorTranslator.ToOle(acad.Label1(3).BackColor) = ColorTranslator.ToOle(Color.Red) Then w = "(command ""_color"" ""1"")"
                        If ColorTranslator.ToOle(acad.Label1(3).BackColor) = ColorTranslator.ToOle(Color.Lime) Then w = "(command ""_color"" ""3"")"
                        If ColorTranslator.ToOle(acad.Label1(3).BackColor) = ColorTranslator.ToOle(Color.Yellow) Then w = "(command ""_color"" ""2"")"
                        If ColorTranslator.ToOle(acad.Label1(3).BackColor) = ColorTranslator.ToOle(Color.Blue) Then w = "(command ""_color"" ""5"")"
                        If ColorTranslator.ToOle(acad.Label1(3).BackColor) = ColorTranslator.ToOle(Color.Magenta) Then w = "(command ""_color"" ""6"")"
                        If ColorTranslator.ToOle(acad.Label1(3).BackColor) = ColorTranslator.ToOle(Color.Cyan) Then w = "(command ""_color"" ""4"")"
                        UlString = UlString & w & UkString
                        ' The chosen colour command is also kept in sh_um and usselt5 for use
                        ' outside this pass.
                        sh_um = w
                        usselt5 = w

                        ' Linetype comes from acad.Combo1(3) and lineweight from acad.Text2(3) for
                        ' the mark drawn next.
                        UlString = UlString & "(setvar ""celtype"" """ & acad.Combo1(3).Text & """)" & UkString
                        UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(3).Text & """ )" & UkString
                        UlString = UlString & "(command" & UkString

                        ' With Check2 checked, a level mark is drawn to the right of the element
                        ' top: one closed polyline forms the marker from points 8 to 42 scaled
                        ' units right of the edge and down to 15 units below the top.
                        If Check2.CheckState = 1 Then
                            UlString = UlString & """_line"""
                            UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4 + 8 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4 + 23 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4 + 18 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4 + 13 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue - 5 * VscValue1 / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4 + 18 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4 + 23 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue - 5 * VscValue1 / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4 + 18 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4 + 18 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue - 15 * VscValue1 / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4 + 42 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue - 15 * VscValue1 / VscValue, "0") & ")) _c" & UkString
                            UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(7).Text & """ )" & UkString
                            UlString = UlString & """_text"""
                            UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4 + 20 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue - 13 * VscValue1 / VscValue, "0") & "))"
                            ' Text1(19) is borrowed: it gets the level, tex runs while it holds
                            ' that value, its text goes into the script, and the old text is put
                            ' back.
                            th = Text1(19).Text
                            ' The level is VynTable plus the top height in thousandths, truncated
                            ' to three decimals; the 0.1 guards against a product that falls just
                            ' below a whole number. VynTable 1.2 and HTable 450 give Int(1650.1) /
                            ' 1000 = 1.65, and Str returns " 1.65".
                            Text1(19).Text = Str(Int((VynTable(CfIndex) + HTable(CfIndex, ab) / 1000) * 1000 + 0.1) / 1000)
                            tex()
                            UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" """ & Text1(19).Text & """" & UkString
                            Text1(19).Text = th
                        End If
                        ' The same zoom window as at the start is issued again before the form is
                        ' closed.
                        UlString = UlString & """_zoom"" ""_w"""
                        UlString = UlString & " (list (+ x1 " & Format(VshValue4 - 50 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(-50 * VscValue1 / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / VscValue * 1.5, "0") & ") (+ y1 " & Format(5250 / VscValue, "0") & "))" & UkString
                        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
                        ' usselt4 is emitted and kept in t, which is re-emitted each time a later
                        ' block switches back to the main drawing settings.
                        UlString = UlString & usselt4 & UkString
                        t = usselt4
                        UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(10).Text & """ )" & UkString
                        ' Elements without PaTable 1 skip the inner lines, marks and labels and go
                        ' straight to drawing their BxTable entries.
                        If Not (PaTable(CfIndex, ab) = 1) Then GoTo uu_skip

                        UlString = UlString & "(command" & UkString

                        ' Two vertical lines are drawn 50 model units inside the left and right
                        ' edges, from 50 below the element top down to 25 above the base.
                        UlString = UlString & """_line"""
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - 50) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(25 / VscValue, "0") & ")) _c" & UkString

                        UlString = UlString & """_line"""
                        UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) - 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - 50) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) - 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(25 / VscValue, "0") & ")) _c" & UkString
                        ' For a type code of 0 or less, horizontal lines join the two verticals at
                        ' set heights; otherwise a column of hatched dots is drawn instead.
                        If Val(Mid$(sros(ipoi, 93), 67, 2)) <= 0 Then
                            UlString = UlString & """_line"""
                            UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - 100) / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) - 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - 100) / VscValue, "0") & ")) _c" & UkString

                            If (HTable(CfIndex, ab) - 100 - C2Index) > 300 Then
                                UlString = UlString & """_line"""
                                UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - 400) / VscValue, "0") & "))"
                                UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) - 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - 400) / VscValue, "0") & ")) _c" & UkString
                            End If

                            ' The next horizontal lies at C2Index - 100; another at C2Index + 200
                            ' is added only when the remaining gap after subtracting 200 exceeds
                            ' 300. HTable 1500 with C2Index 600 gives a gap of 800 and then 600,
                            ' so both extra lines appear.
                            UlString = UlString & """_line"""
                            UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((C2Index - 100) / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) - 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((C2Index - 100) / VscValue, "0") & ")) _c" & UkString
                            If (HTable(CfIndex, ab) - 100 - C2Index - 200) > 300 Then
                                UlString = UlString & """_line"""
                                UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((C2Index + 200) / VscValue, "0") & "))"
                                UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) - 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((C2Index + 200) / VscValue, "0") & ")) _c" & UkString
                            End If


                            ' A last horizontal lies at height 150, near the base.
                            UlString = UlString & """_line"""
                            UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(150 / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(((KTable6(CfIndex, ab)) - 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(150 / VscValue, "0") & ")) _c" & UkString

                        Else
                            ' For m of 800, 1000 and 1200 below the top, a circle of radius 0.5
                            ' scaled units is drawn in each inner corner and hatched with the
                            ' acad.Text4 pattern at scale 0.1, angle 0.
                            For m = 800 To 1200 Step 200
                                UlString = UlString & """_circle"""
                                UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + 50) / VscValue + VshValue4 + 0.5 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) - m)) / VscValue - 0.5 * VscValue1 / VscValue, "0") & ")) " & Format(0.5 * VscValue1 / VscValue, "0") & UkString
                                ' The hatch pick point lies 0.5 scaled units right of the circle
                                ' centre, on its edge; the right side mirrors this with a point to
                                ' the left.
                                UlString = UlString & """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + 50) / VscValue + VshValue4 + 0.5 * VscValue1 / VscValue + 0.5 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) - m)) / VscValue - 0.5 * VscValue1 / VscValue, "0") & ")) """"" & UkString

                                UlString = UlString & """_circle"""
                                UlString = UlString & " (list (+ x1 " & Format(((KTable6(CfIndex, ab)) - 50) / VscValue + VshValue4 - 0.5 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) - m)) / VscValue - 0.5 * VscValue1 / VscValue, "0") & ")) " & Format(0.5 * VscValue1 / VscValue, "0") & UkString
                                UlString = UlString & """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format(((KTable6(CfIndex, ab)) - 50) / VscValue + VshValue4 - 0.5 * VscValue1 / VscValue - 0.5 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) - m)) / VscValue - 0.5 * VscValue1 / VscValue, "0") & ")) """"" & UkString
                            Next m
                            ' Horizontal lines join the verticals at 800 and 1200 below the top,
                            ' the outer heights of the dot column.
                            UlString = UlString & """_line"""
                            UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) - 800)) / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(((KTable6(CfIndex, ab)) - 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) - 800)) / VscValue, "0") & ")) _c" & UkString

                            UlString = UlString & """_line"""
                            UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) - 1200)) / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(((KTable6(CfIndex, ab)) - 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) - 1200)) / VscValue, "0") & ")) _c" & UkString

                        End If

                        ' Ends the inner drawing, switches to the usselt1 settings and the
                        ' acad.Text2(9) lineweight, and opens a form for the leader.
                        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
                        UlString = UlString & usselt1 & UkString
                        UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & UkString
                        UlString = UlString & "(command" & UkString
                        UlString = UlString & """_leader"""
                        UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) - 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - 500) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) - 50) / VscValue + VshValue4 + 10 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - 400) / VscValue - 10 * VscValue1 / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) - 50) / VscValue + VshValue4 + 20 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - 400) / VscValue - 10 * VscValue1 / VscValue, "0") & "))"
                        UlString = UlString & " ""_f"" ""_n"" """" """" ""_n""" & UkString
                    End If
                End If
                ' r, q, p and o are cleared for each element: q and p collect mark numbers for
                ' CarTable1 columns 1 and 2, o an extra mark, and r the number printed.
                r = ""
                q = ""
                p = ""
                o = ""
                ' poiskm runs with itrp1 = ab, and ipoi -1 ends the routine.
                itrp1 = ab
                poiskm()
                If ipoi = -1 Then Exit Sub


                Dim ipoi2 As Short
                ' ipoi2 keeps the row found for ab, because the poiskm_2 call inside the scan
                ' below can change ipoi.
                ipoi2 = ipoi


                ' CarTable1 column 3 is set to the top height minus the length from
                ' StraightBarLengthItem, so the scan matches elements by that value.
                CarTable1(CfIndex, ab, 3) = HTable(CfIndex, ab) - Val(StraightBarLengthItem.Text)
                ' Scans rows ilsp1 to CfIndex, slots 1 to 6, for an earlier entry with the same
                ' column 3 value, to reuse its numbers.
                For m = ilsp1 To CfIndex
                    For l = 1 To 6
                        ' Type code 2 skips the search for q and type code 1 skips the search for
                        ' p; code 0 searches for both.
                        If Val(Mid$(sros(ipoi2, 93), 67, 2)) <> 2 Then

                            ' q is copied from column 1 of the first entry with a nonzero column 1
                            ' and equal columns 3 and 4, provided column 6 is nonzero in both
                            ' entries.
                            If (CarTable1(m, l, 1) <> 0 And CarTable1(m, l, 3) = CarTable1(CfIndex, ab, 3) And q = "") Then
                                If CarTable1(m, l, 4) = CarTable1(CfIndex, ab, 4) And CarTable1(m, l, 6) <> 0 And CarTable1(CfIndex, ab, 6) <> 0 Then q = Str(CarTable1(m, l, 1))
                            End If
                        End If

                        If Val(Mid$(sros(ipoi2, 93), 67, 2)) <> 1 Then

                            ' p is copied from column 2 on the same terms, using columns 5 and 7.
                            If (CarTable1(m, l, 2) <> 0 And CarTable1(m, l, 3) = CarTable1(CfIndex, ab, 3) And p = "") Then
                                If CarTable1(m, l, 5) = CarTable1(CfIndex, ab, 5) And CarTable1(m, l, 7) <> 0 And CarTable1(CfIndex, ab, 7) <> 0 Then p = Str(CarTable1(m, l, 2))
                            End If

                        End If


                        ' For type code 1 or 2, o gets the placeholder "_1" or "_2", and the side
                        ' not searched is filled with a single space so the test below counts it
                        ' as found.
                        If (Val(Mid$(sros(ipoi2, 93), 67, 2)) = 1 Or Val(Mid$(sros(ipoi2, 93), 67, 2)) = 2) Then
                            If Val(Mid$(sros(ipoi2, 93), 67, 2)) = 1 And o = "" Then o = "_1"
                            If Val(Mid$(sros(ipoi2, 93), 67, 2)) = 2 And o = "" Then o = "_2"

                            If Val(Mid$(sros(ipoi2, 93), 67, 2)) = 1 Then p = " "
                            If Val(Mid$(sros(ipoi2, 93), 67, 2)) = 2 Then q = " "


                            ' poiskm_2 runs again here and refreshes ipoi; -1 ends the routine.
                            poiskm_2()

                            If ipoi = -1 Then Exit Sub


                            If CarTable1(m, l, 2) <> 0 And Val(Mid$(sros(ipoi, 93), 67, 2)) = 1 And o = "" Then o = Str(CarTable1(m, l, 2))

                            If CarTable1(m, l, 1) <> 0 And Val(Mid$(sros(ipoi, 93), 67, 2)) = 2 And o = "" Then o = Str(CarTable1(m, l, 1))
                        End If

                        ' Once both q and p are filled, both loops end through uu_found.
                        If q <> "" And p <> "" Then GoTo uu_found
                        ' For type code 1 or 2 only slot 1 of each row is examined.
                        If (Val(Mid$(sros(ipoi2, 93), 67, 2)) = 1 Or Val(Mid$(sros(ipoi2, 93), 67, 2)) = 2) Then Exit For
                    Next l
                Next m
uu_found:

                ' A missing q for an element with column 6 set takes the next number from the
                ' Text1(16) counter. When p is also missing, column 7 is set and columns 4 and 5
                ' agree, p shares that same number.
                If (q = "" And (CarTable1(CfIndex, ab, 6) > 0)) Then
                    If (p = "" And (CarTable1(CfIndex, ab, 7) > 0)) And CarTable1(CfIndex, ab, 4) = CarTable1(CfIndex, ab, 5) Then p = Text1(16).Text
                    q = Text1(16).Text
                    ' Str gives non-negative numbers a leading space, so after the first step the
                    ' counter's text begins with a space; Val ignores it.
                    Text1(16).Text = Str(1 + Val(Text1(16).Text))
                End If

                ' A p still missing for an element with column 7 set gets its own next number.
                If (p = "" And (CarTable1(CfIndex, ab, 7) > 0)) Then
                    p = Text1(16).Text
                    Text1(16).Text = Str(1 + Val(Text1(16).Text))
                End If

                ' Placeholder "_1" becomes a real mark: q is reused when columns 4 and 5 agree,
                ' otherwise a new number is taken, and the mark is stored negated in column 2.
                If o = "_1" Then
                    If q <> "" And CarTable1(CfIndex, ab, 4) = CarTable1(CfIndex, ab, 5) Then
                        CarTable1(CfIndex, ab, 2) = -Val(q)
                        o = q
                    Else
                        o = Text1(16).Text
                        Text1(16).Text = Str(1 + Val(Text1(16).Text))
                        CarTable1(CfIndex, ab, 2) = -Val(o)
                    End If

                End If

                ' Placeholder "_2" is handled the same way, using p and storing the negated mark
                ' in column 1.
                If o = "_2" Then
                    If p <> "" And CarTable1(CfIndex, ab, 4) = CarTable1(CfIndex, ab, 5) Then
                        CarTable1(CfIndex, ab, 1) = -Val(p)
                        o = p
                    Else
                        o = Text1(16).Text
                        Text1(16).Text = Str(1 + Val(Text1(16).Text))
                        CarTable1(CfIndex, ab, 1) = -Val(o)
                    End If

                End If

                ' Without the swap, r prefers p when column 7 is set and falls back to q; with the
                ' swap, the preference is reversed.
                If _columnX = 0 And CarTable1(CfIndex, ab, 7) > 0 Then r = p
                If _columnX = 0 And CarTable1(CfIndex, ab, 7) = 0 And CarTable1(CfIndex, ab, 6) > 0 Then r = q

                If _columnX = 1 And CarTable1(CfIndex, ab, 6) > 0 Then r = q
                If _columnX = 1 And CarTable1(CfIndex, ab, 6) = 0 And CarTable1(CfIndex, ab, 7) > 0 Then r = p

                ' The single-space placeholder keeps the negated value written above; otherwise q
                ' and p are stored as numbers in columns 1 and 2.
                If q <> " " Then CarTable1(CfIndex, ab, 1) = Val(q)
                If p <> " " Then CarTable1(CfIndex, ab, 2) = Val(p)
                ' A numbering-only pass stops here, before any labels, the BxTable entries or the
                ' outline, and leaves al unchanged.
                If aa2 = 1 Then Continue For

                ' Mark text goes 10 scaled units right of and 8 above the end of the leader drawn
                ' earlier, so it sits on that leader's shelf.
                UlString = UlString & usselt3 & UkString
                UlString = UlString & """_text"""
                UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) - 50) / VscValue + VshValue4 + 10 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - 400) / VscValue - 8 * VscValue1 / VscValue, "0") & "))"

                ' Type code 0 prints r. For code 1, o is printed when _Text1_2 holds a positive
                ' value and r otherwise; code 2 makes the same choice with _Text1_3.
                If Val(Mid$(sros(ipoi, 93), 67, 2)) = 0 Then
                    UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" """ & r & """" & UkString
                End If
                If Val(Mid$(sros(ipoi, 93), 67, 2)) = 1 And Val(_Text1_2.Text) <= 0 Then
                    UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" """ & r & """" & UkString
                End If
                If Val(Mid$(sros(ipoi, 93), 67, 2)) = 1 And Val(_Text1_2.Text) > 0 Then
                    UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" """ & o & """" & UkString
                End If

                If Val(Mid$(sros(ipoi, 93), 67, 2)) = 2 And Val(_Text1_3.Text) <= 0 Then UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" """ & r & """" & UkString
                If Val(Mid$(sros(ipoi, 93), 67, 2)) = 2 And Val(_Text1_3.Text) > 0 Then UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" """ & o & """" & UkString
                ' For a nonzero type code a second leader is drawn from the left inner line, 200
                ' below the top, up to a shelf ending 20 scaled units to the left, 10 units above
                ' the level 100 above the top.
                If Val(Mid$(sros(ipoi, 93), 67, 2)) <> 0 Then


                    UlString = UlString & """_leader"""
                    UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + 50) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - 200) / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + 50) / VscValue + VshValue4 - 10 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + 100) / VscValue + 10 * VscValue1 / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + 50) / VscValue + VshValue4 - 20 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + 100) / VscValue + 10 * VscValue1 / VscValue, "0") & "))"
                    UlString = UlString & " ""_f"" ""_n"" """" """" ""_n""" & UkString
                    UlString = UlString & """_text"""
                    UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + 50) / VscValue + VshValue4 - 20 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + 100) / VscValue + 12 * VscValue1 / VscValue, "0") & "))"
                    If Val(Mid$(sros(ipoi, 93), 67, 2)) = 0 Then
                        UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" """ & r & """" & UkString
                    End If

                    ' On this left label the choice is reversed compared with the right one: code
                    ' 1 prints o when _Text1_2 is 0 or less and r when positive, and code 2 does
                    ' the same with _Text1_3.
                    If Val(Mid$(sros(ipoi, 93), 67, 2)) = 1 And Val(_Text1_2.Text) <= 0 Then UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" """ & o & """" & UkString
                    If Val(Mid$(sros(ipoi, 93), 67, 2)) = 1 And Val(_Text1_2.Text) > 0 Then UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" """ & r & """" & UkString

                    If Val(Mid$(sros(ipoi, 93), 67, 2)) = 2 And Val(_Text1_3.Text) <= 0 Then UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" """ & o & """" & UkString
                    If Val(Mid$(sros(ipoi, 93), 67, 2)) = 2 And Val(_Text1_3.Text) > 0 Then UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" """ & r & """" & UkString
                End If

                ' When o is set, a third leader runs from near the lower right, 1000 below the
                ' top, to a shelf on the right, and its text is ipoz_respr.
                If o <> "" Then

                    UlString = UlString & """_leader"""
                    UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) - 50) / VscValue + VshValue4 - 0.5 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - 1000) / VscValue - 0.5 * VscValue1 / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) - 50) / VscValue + VshValue4 + 10 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - 1000) / VscValue - 10 * VscValue1 / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) - 50) / VscValue + VshValue4 + 20 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - 1000) / VscValue - 10 * VscValue1 / VscValue, "0") & "))"
                    UlString = UlString & " ""_f"" ""_n"" """" """" ""_n""" & UkString
                    UlString = UlString & """_text"""
                    ' ipoz_respr is taken from the counter only while it is 0 and is not reset
                    ' here, so every element that prints o shows the same number.
                    If ipoz_respr = 0 Then
                        o = Text1(16).Text
                        Text1(16).Text = Str(1 + Val(Text1(16).Text))
                        ipoz_respr = Val(o)
                    End If

                    UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) - 50) / VscValue + VshValue4 + 10 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - 1000) / VscValue - 8 * VscValue1 / VscValue, "0") & "))"
                    UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" """ & Str(ipoz_respr) & """" & UkString
                End If


                ' risog runs once per pass with irisg 0. When the tables are swapped, the swap is
                ' undone around the call and redone afterwards in the same order as at the start.
                If ckp6 = 0 Then
                    If _columnX = 1 Then
                        iobm = 2
                        obmen()
                        obmen2()
                    End If
                    ckp6 = 1

                    irisg = 0
                    risog()
                    If _columnX = 1 Then
                        iobm = 1
                        obmen2()
                        obmen()
                    End If

                End If

                ' For a type code of 0 or less, a leader runs from a third of PxTable inside the
                ' right edge at height 150 to a shelf 11 scaled units below the base, between 3
                ' and 8 units right of the edge.
                If Val(Mid$(sros(ipoi, 93), 67, 2)) <= 0 Then

                    UlString = UlString & """_leader"""
                    UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) - PxTable(CfIndex, ab) / 3) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(150 / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) / VscValue + 3 * VscValue1 / VscValue) + VshValue4, "0") & ") (+ y1 " & Format(-11 * VscValue1 / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) / VscValue + 3 * VscValue1 / VscValue + 5 * VscValue1 / VscValue) + VshValue4, "0") & ") (+ y1 " & Format(-11 * VscValue1 / VscValue, "0") & "))"
                    UlString = UlString & " ""_f"" ""_n"" """" """" ""_n""" & UkString
                Else
                    ' Otherwise a leader runs to a shelf left of the element at C2Index + 100 plus
                    ' 15 units. The start point, half of PxTable inside the right edge and 1200
                    ' below the top, is written only for codes 1 and 2.
                    UlString = UlString & """_leader"""
                    If Val(Mid$(sros(ipoi, 93), 67, 2)) = 1 Or Val(Mid$(sros(ipoi, 93), 67, 2)) = 2 Then UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab) - PxTable(CfIndex, ab) / 2) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - 1200) / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue - 5 * VscValue1 / VscValue + VshValue4, "0") & ") (+ y1 " & Format(((C2Index + 100) / VscValue) + 15 * VscValue1 / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue - 5 * VscValue1 / VscValue - 15 * VscValue1 / VscValue + VshValue4, "0") & ") (+ y1 " & Format(((C2Index + 100) / VscValue) + 15 * VscValue1 / VscValue, "0") & "))"
                    UlString = UlString & " ""_f"" ""_n"" """" """" ""_n""" & UkString
                End If

                ' r is cleared and reused for the list of CarTable2 values.
                r = ""

                ' Only a type code of 0 or less gets these marks: short slanted strokes, one
                ' scaled unit each way, at a quarter of the element width from the left edge.
                If Val(Mid$(sros(ipoi, 93), 67, 2)) > 0 Then


                Else
                    UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(11).Text & """ )" & UkString
                    UlString = UlString & """_line"""
                    ' The strokes sit at the same heights as the horizontal lines drawn earlier
                    ' and use the same gap tests. With KTable5 0 and KTable6 1200 they lie 300 to
                    ' the right of the left edge.
                    UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + ((KTable6(CfIndex, ab) - KTable5(CfIndex, ab)) / 4) / VscValue + VshValue4 + 1 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) - 100) / VscValue) + 1 * VscValue1 / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + ((KTable6(CfIndex, ab) - KTable5(CfIndex, ab)) / 4) / VscValue + VshValue4 - 1 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) - 100) / VscValue) - 1 * VscValue1 / VscValue, "0") & ")) _c" & UkString

                    If (HTable(CfIndex, ab) - 100 - C2Index) > 300 Then
                        UlString = UlString & """_line"""
                        UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + ((KTable6(CfIndex, ab) - KTable5(CfIndex, ab)) / 4) / VscValue + VshValue4 + 1 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) - 400) / VscValue) + 1 * VscValue1 / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + ((KTable6(CfIndex, ab) - KTable5(CfIndex, ab)) / 4) / VscValue + VshValue4 - 1 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) - 400) / VscValue) - 1 * VscValue1 / VscValue, "0") & ")) _c" & UkString
                    End If

                    UlString = UlString & """_line"""
                    UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + ((KTable6(CfIndex, ab) - KTable5(CfIndex, ab)) / 4) / VscValue + VshValue4 + 1 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((C2Index - 100) / VscValue) + 1 * VscValue1 / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + ((KTable6(CfIndex, ab) - KTable5(CfIndex, ab)) / 4) / VscValue + VshValue4 - 1 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((C2Index - 100) / VscValue) - 1 * VscValue1 / VscValue, "0") & ")) _c" & UkString

                    If (HTable(CfIndex, ab) - 100 - C2Index - 200) > 300 Then
                        UlString = UlString & """_line"""
                        UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + ((KTable6(CfIndex, ab) - KTable5(CfIndex, ab)) / 4) / VscValue + VshValue4 + 1 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((C2Index + 200) / VscValue) + 1 * VscValue1 / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + ((KTable6(CfIndex, ab) - KTable5(CfIndex, ab)) / 4) / VscValue + VshValue4 - 1 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((C2Index + 200) / VscValue) - 1 * VscValue1 / VscValue, "0") & ")) _c" & UkString
                    End If
                    ' A vertical line at that quarter position joins the strokes from 75 below the
                    ' top to C2Index - 125, and a horizontal line links it to the left leader's
                    ' shelf.
                    UlString = UlString & """_line"""
                    UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + ((KTable6(CfIndex, ab) - KTable5(CfIndex, ab)) / 4) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) - 75) / VscValue) + 1 * VscValue1 / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + ((KTable6(CfIndex, ab) - KTable5(CfIndex, ab)) / 4) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(((C2Index - 125) / VscValue) - 1 * VscValue1 / VscValue, "0") & ")) _c" & UkString
                    UlString = UlString & """_line"""
                    UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue - 5 * VscValue1 / VscValue - 15 * VscValue1 / VscValue + VshValue4, "0") & ") (+ y1 " & Format(((C2Index + 100) / VscValue) + 15 * VscValue1 / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + ((KTable6(CfIndex, ab) - KTable5(CfIndex, ab)) / 4) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(((C2Index + 100) / VscValue) + 15 * VscValue1 / VscValue, "0") & ")) _c" & UkString
                End If
                ' Builds r as a comma-separated list of the distinct nonzero values in CarTable2
                ' entries 1 to 5, in order; a value equal to any earlier entry is skipped. Values
                ' 12, 0, 12, 14, 0 give "12,14".
                For aa3 = 1 To 5
                    For l = aa3 - 1 To 1 Step -1
                        If CarTable2(CfIndex, ab, aa3) = CarTable2(CfIndex, ab, l) Then GoTo uu_dup
                    Next l
                    If (CarTable2(CfIndex, ab, aa3) <> 0 And r = "") Then
                        r = r & Format(CarTable2(CfIndex, ab, aa3), "0")
                    Else
                        If (CarTable2(CfIndex, ab, aa3) <> 0 And r <> "") Then
                            r = r & "," & Format(CarTable2(CfIndex, ab, aa3), "0")
                        End If
                    End If
uu_dup:
                Next aa3
                ' The list text goes 2 scaled units above the left shelf; type code 0 also prints
                ' it 10 units below the base, to the right of the element.
                UlString = UlString & """_text"""
                UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue - 5 * VscValue1 / VscValue - 15 * VscValue1 / VscValue + VshValue4, "0") & ") (+ y1 " & Format(((C2Index + 100) / VscValue) + 15 * VscValue1 / VscValue + 2 * VscValue1 / VscValue, "0") & "))"

                UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" """ & r & """" & UkString
                If Val(Mid$(sros(ipoi, 93), 67, 2)) = 0 Then
                    UlString = UlString & """_text"""
                    UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + 4 * VscValue1 / VscValue + VshValue4, "0") & ") (+ y1 " & Format(-10 * VscValue1 / VscValue, "0") & "))"

                    UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" """ & r & """" & UkString
                End If
                UlString = UlString & """_text"""
                ' The spacing label sits below the shelf, 2 units plus one text height under it,
                ' and its fixed text depends on whether the type code is 0 or less, or 1 or 2.
                UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue - 5 * VscValue1 / VscValue - 15 * VscValue1 / VscValue + VshValue4, "0") & ") (+ y1 " & Format(((C2Index + 100) / VscValue) + 15 * VscValue1 / VscValue - (2 + Val(acad.Text1.Text)) * VscValue1 / VscValue, "0") & "))"
                If Val(Mid$(sros(ipoi, 93), 67, 2)) <= 0 Then UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" ""шаг 300""" & UkString
                If Val(Mid$(sros(ipoi, 93), 67, 2)) = 1 Or Val(Mid$(sros(ipoi, 93), 67, 2)) = 2 Then UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" ""шаг 400x1000""" & UkString
                UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf

' Every element, including those that skipped the marks, resumes here with the main linetype, the
' settings in t and the acad.Text2(10) lineweight.
uu_skip:
                UlString = UlString & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & UkString
                UlString = UlString & t & UkString
                UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(10).Text & """ )" & UkString
                UlString = UlString & "(command" & UkString
                ' b2 holds the last HbTable value that was dimensioned; 0 means none yet.
                Dim b2 As Long
                b2 = 0
                ' Walks up to 48 BxTable entries in pairs (1,2), (3,4) and so on; j is 1 for the
                ' even member, so both members read the VbTable length of the odd one.
                For b = 1 To 48
                    If b < 25 Then
                        If b = 2 Or b = 4 Or b = 6 Or b = 8 Or b = 10 Or b = 12 Or b = 14 Or b = 16 Or b = 18 Or b = 20 Or b = 22 Or b = 24 Then j = 1 Else j = 0
                    Else
                        If b = 26 Or b = 28 Or b = 30 Or b = 32 Or b = 34 Or b = 36 Or b = 38 Or b = 40 Or b = 42 Or b = 44 Or b = 46 Or b = 48 Then j = 1 Else j = 0
                    End If
                    ' An x of 33000 or -33000 marks the end of the list.
                    If (BxTable(CfIndex, ab, b) = 33000 Or BxTable(CfIndex, ab, b) = -33000) Then Exit For
                    ' An entry whose y, KTable7 plus half of PyTable plus ByTable, lies beyond the
                    ' cut line is not drawn; control jumps to the next entry.
                    If (KTable7(CfIndex, ab) + PyTable(CfIndex, ab) / 2 + ByTable(CfIndex, ab, b)) > (SyTable(CfIndex, 1) / 2 + Cr2Index) Then GoTo uu
                    UlString = UlString & """_line"""
                    ' The pair number is Int(b / 2 + 0.5): b 1 and 2 give 1, b 3 and 4 give 2.
                    ' Entries from 25 onward read VbmTable1 with b - 24.
                    If b < 25 Then
                        _shortCounterA = VbmTable(CfIndex, ab, CInt(Int(b / 2 + 0.5)))
                    Else
                        _shortCounterA = VbmTable1(CfIndex, ab, CInt(Int((b - 24) / 2 + 0.5)))
                    End If
                    ' A positive VbmTable value draws the end as a downward run of VbTable length,
                    ' then 2 units right and 1 unit up. Otherwise the run ends with 1 unit up,
                    ' then left and right by 1 unit.
                    If _shortCounterA > 0 Then


                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + BxTable(CfIndex, ab, b)) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b)) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + BxTable(CfIndex, ab, b)) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b) - VbTable(CfIndex, ab, b - j)) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + BxTable(CfIndex, ab, b)) / VscValue + VshValue4 + 2 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b) - VbTable(CfIndex, ab, b - j)) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + BxTable(CfIndex, ab, b)) / VscValue + VshValue4 + 2 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b) - VbTable(CfIndex, ab, b - j)) / VscValue + 1 * VscValue1 / VscValue, "0") & ")) _c" & UkString
                    Else
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + BxTable(CfIndex, ab, b)) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b)) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + BxTable(CfIndex, ab, b)) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b) - VbTable(CfIndex, ab, b - j)) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + BxTable(CfIndex, ab, b)) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b) - VbTable(CfIndex, ab, b - j)) / VscValue + 1 * VscValue1 / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + BxTable(CfIndex, ab, b)) / VscValue + VshValue4 - 1 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b) - VbTable(CfIndex, ab, b - j)) / VscValue + 1 * VscValue1 / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + BxTable(CfIndex, ab, b)) / VscValue + VshValue4 + 1 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b) - VbTable(CfIndex, ab, b - j)) / VscValue + 1 * VscValue1 / VscValue, "0") & ")) _c" & UkString
                    End If
                    UlString = UlString & """_line"""
                    ' Two short slanted strokes, each 1 scaled unit square, are drawn just below
                    ' each entry's top point.
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + BxTable(CfIndex, ab, b)) / VscValue + VshValue4 - 0.5 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b)) / VscValue - 1.5 * VscValue1 / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + BxTable(CfIndex, ab, b)) / VscValue + VshValue4 + 0.5 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b)) / VscValue - 0.5 * VscValue1 / VscValue, "0") & ")) _c" & UkString
                    UlString = UlString & """_line"""
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + BxTable(CfIndex, ab, b)) / VscValue + VshValue4 - 0.5 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b)) / VscValue - 2.5 * VscValue1 / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + BxTable(CfIndex, ab, b)) / VscValue + VshValue4 + 0.5 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b)) / VscValue - 1.5 * VscValue1 / VscValue, "0") & ")) _c" & UkString
                    ' When the even partner of an odd entry lies beyond the cut line, b is moved
                    ' to it so the pair is annotated at once; the Next then moves past the
                    ' partner, which is not drawn.
                    If b = 1 Or b = 3 Or b = 5 Or b = 7 Or b = 9 Or b = 11 Or b = 13 Or b = 15 _
                   Or b = 17 Or b = 19 Or b = 21 Or b = 23 Or b = 25 Or b = 27 Or b = 29 Or b = 31 _
                   Or b = 33 Or b = 35 Or b = 37 Or b = 39 Or b = 41 Or b = 43 Or b = 45 Or b = 47 Then
                        If (KTable7(CfIndex, ab) + PyTable(CfIndex, ab) / 2 + ByTable(CfIndex, ab, b + 1)) > (SyTable(CfIndex, 1) / 2 + Cr2Index) Then
                            b = b + 1
                            GoTo uu1
                        End If
                    End If
                    ' An even entry has drawn the second member of its pair, so the pair is
                    ' annotated; an odd entry goes on to its partner.
                    If b = 2 Or b = 4 Or b = 6 Or b = 8 Or b = 10 Or b = 12 Or b = 14 Or b = 16 _
                   Or b = 18 Or b = 20 Or b = 22 Or b = 24 Or b = 26 Or b = 28 Or b = 30 Or b = 32 _
                   Or b = 34 Or b = 36 Or b = 38 Or b = 40 Or b = 42 Or b = 44 Or b = 46 Or b = 48 Then GoTo uu1
uu:
                    GoTo uu2
' vs and vsh grow by 10 scaled units per annotated pair, so the first pair's dimension line lies
' 10 units right of the edge, the next 20, and each leader shelf is 10 units higher.
uu1:
                    vsh = vsh + 10 * VscValue1 / VscValue
                    vs = vs + 10 * VscValue1 / VscValue
                    ' i8 is the larger x of the two members, so the shared shelf starts right of
                    ' both.
                    i8 = BxTable(CfIndex, ab, b)
                    If BxTable(CfIndex, ab, b - 1) > BxTable(CfIndex, ab, b) Then i8 = BxTable(CfIndex, ab, b - 1)

                    ' The form is closed and reopened with continuous linetype, scale 1, the
                    ' acad.Text2(8) lineweight and the usselt1 settings, so dimensions and leaders
                    ' do not take the main linetype.
                    UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
                    UlString = UlString & "(setvar ""celtype"" ""continuous"")" & UkString
                    UlString = UlString & "(setvar ""celtscale"" 1 )" & UkString
                    UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(8).Text & """ )" & UkString
                    UlString = UlString & usselt1 & UkString
                    UlString = UlString & "(command" & UkString
                    ' The height of the pair above the element top is dimensioned only for the
                    ' first pair or when it differs from the last dimensioned height, so repeated
                    ' heights are shown once.
                    If b2 = 0 Or Not (b2 = HbTable(CfIndex, ab, b)) Then
                        UlString = UlString & """_dimlinear"""
                        UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + BxTable(CfIndex, ab, b)) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b)) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ab)) / VscValue + VshValue4 + vsh - 5 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b) / 2)) / VscValue, "0") & "))" & UkString
                        b2 = HbTable(CfIndex, ab, b)
                    End If
                    UlString = UlString & usselt3 & UkString
                    ' Both members get a leader to one shelf, from 10 to 20 scaled units right of
                    ' i8, at the pair's top plus vs.
                    UlString = UlString & """_leader"""
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + BxTable(CfIndex, ab, b)) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b)) / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + i8) / VscValue + VshValue4 + 10 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b)) / VscValue + vs, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + i8) / VscValue + VshValue4 + 20 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b)) / VscValue + vs, "0") & "))"
                    UlString = UlString & " ""_f"" ""_n"" """" """" ""_n""" & UkString
                    UlString = UlString & """_leader"""
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + BxTable(CfIndex, ab, b - 1)) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b)) / VscValue), "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + i8) / VscValue + VshValue4 + 10 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b)) / VscValue + vs, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + i8) / VscValue + VshValue4 + 20 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b)) / VscValue + vs, "0") & "))"
                    UlString = UlString & " ""_f"" ""_n"" """" """" ""_n""" & UkString

                    UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & UkString
                    ' The CbvTable value for the pair is written 2 scaled units above the shelf.
                    UlString = UlString & """_text"""
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ab)) + PxTable(CfIndex, ab) / 2 + i8) / VscValue + VshValue4 + 10 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + HbTable(CfIndex, ab, b - 1)) / VscValue + vs + 2 * VscValue1 / VscValue, "0") & "))"
                    UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" """ & Str(CbvTable(CfIndex, ab, CInt(Int(b / 2 + 0.5)))) & """" & UkString

                    ' The main linetype, t and the acad.Text2(10) lineweight are restored for the
                    ' next entry.
                    UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
                    UlString = UlString & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & UkString
                    UlString = UlString & t & UkString
                    UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(10).Text & """ )" & UkString
                    UlString = UlString & "(command" & UkString

uu2:
                Next b

                ' hh raises the label shelf by 10 scaled units for each of the two OxTable
                ' entries, even a skipped one, so the second label sits above the first.
                hh = 0
                For b = 1 To 2
                    ' An x of 33000 skips the entry; vsho is its OsTable shift and vsh widens by
                    ' 10 units only for entries not skipped here.
                    If OxTable(CfIndex, ab, b) = 33000 Then GoTo uuu
                    vsho = OsTable(CfIndex, ab, b) / VscValue

                    vsh = vsh + 10 * VscValue1 / VscValue
                    ' The entry is skipped when its y, with OoTable 0 or 33000 choosing which
                    ' offsets apply, lies beyond the cut line.
                    If OoTable(CfIndex, ab, b) = 0 And ((KTable7(CfIndex, ab) + PyTable(CfIndex, ab) / 2 + OyTable(CfIndex, ab, b)) > (SyTable(CfIndex, 1) / 2 + Cr2Index)) Then GoTo uuu
                    If OoTable(CfIndex, ab, b) = 33000 And ((KTable7(CfIndex, ab) + PyTable(CfIndex, ab) / 2 - OyTable(CfIndex, ab, b) + OsTable(CfIndex, ab, b)) > (SyTable(CfIndex, 1) / 2 + Cr2Index)) Then GoTo uuu
                    UlString = UlString & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & UkString
                    UlString = UlString & t & UkString
                    UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(10).Text & """ )" & UkString
                    ' d and f come from the SectionHeightMenuItem and HeightMenuItem texts divided
                    ' by VscValue, while h from EmbedDepthMenuItem stays in model units; all three
                    ' are Short, so fractions are rounded away.
                    d = Val(SectionHeightMenuItem.Text) / VscValue
                    f = Val(HeightMenuItem.Text) / VscValue
                    h = Val(EmbedDepthMenuItem.Text)
                    ' For OoTable 33000 one rectangle of width d is drawn centred on the entry's
                    ' x, from the top plus OhTable down to h below the top.
                    If OoTable(CfIndex, ab, b) = 33000 Then

                        UlString = UlString & """_line"""
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue - d / 2 + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue - d / 2 + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - h) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue + d / 2 + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - h) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue + d / 2 + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue - d / 2 + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue, "0") & ")) _c" & UkString
                        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
                        UlString = UlString & "(setvar ""celtype"" ""continuous"")" & UkString
                        UlString = UlString & "(setvar ""celtscale"" 1 )" & UkString
                        UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(8).Text & """ )" & UkString
                        UlString = UlString & usselt1 & UkString
                        UlString = UlString & "(command" & UkString
                        ' For the second entry the dimension is left out when both OhTable heights
                        ' are equal, since the first entry already shows it.
                        If (OhTable(CfIndex, ab, 2) = OhTable(CfIndex, ab, 1) And b = 2) Then

                        Else
                            UlString = UlString & """_dimlinear"""
                            UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue + VshValue4 + 2 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4 + vsh - 5 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b) / 2)) / VscValue, "0") & "))" & UkString
                        End If
                        UlString = UlString & usselt3 & UkString
                        ' The leader shelf lies 25 scaled units plus hh above the entry's top, and
                        ' the CshvTable text 2 units higher.
                        UlString = UlString & """_leader"""
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue + VshValue4 - 2 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue + VshValue4 - 10 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue + 25 * VscValue1 / VscValue + hh, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue + VshValue4 - 20 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue + 25 * VscValue1 / VscValue + hh, "0") & "))"
                        UlString = UlString & " ""_f"" ""_n"" """" """" ""_n""" & UkString
                        UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & UkString
                        UlString = UlString & """_text"""
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue + VshValue4 - 20 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue + 27 * VscValue1 / VscValue + hh, "0") & "))"
                        UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" """ & Str(CshvTable(CfIndex, ab, b)) & """" & UkString

                        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
                        UlString = UlString & "(command" & UkString
                    Else
                        UlString = UlString & """_line"""
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue - f + VshValue4 + vsho, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue - f + VshValue4 + vsho, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - h) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue + vsho + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - h) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue + vsho + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue - f + vsho + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue, "0") & ")) _c" & UkString
                        UlString = UlString & """_line"""
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 - OxTable(CfIndex, ab, b)) / VscValue + f + VshValue4 + vsho, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 - OxTable(CfIndex, ab, b)) / VscValue + f + VshValue4 + vsho, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - h) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 - OxTable(CfIndex, ab, b)) / VscValue + VshValue4 + vsho, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) - h) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 - OxTable(CfIndex, ab, b)) / VscValue + VshValue4 + vsho, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 - OxTable(CfIndex, ab, b)) / VscValue + f + vsho + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue, "0") & ")) _c" & UkString

                        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
                        UlString = UlString & "(setvar ""celtype"" ""continuous"")" & UkString
                        UlString = UlString & "(setvar ""celtscale"" 1 )" & UkString
                        UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(8).Text & """ )" & UkString
                        UlString = UlString & usselt1 & UkString
                        UlString = UlString & "(command" & UkString
                        If (OhTable(CfIndex, ab, 2) = OhTable(CfIndex, ab, 1) And b = 2) Then

                        Else
                            UlString = UlString & """_dimlinear"""
                            UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(HTable(CfIndex, ab) / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 - OxTable(CfIndex, ab, b)) / VscValue + VshValue4 + 2 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue, "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4 + vsh - 5 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b) / 2)) / VscValue, "0") & "))"
                        End If
                        UlString = UlString & usselt3 & UkString
                        UlString = UlString & """_leader"""
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue + VshValue4 - 1.5 * VscValue1 / VscValue + vsho, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue + VshValue4 - 10 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue + 25 * VscValue1 / VscValue + hh, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue + VshValue4 - 20 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue + 25 * VscValue1 / VscValue + hh, "0") & "))"
                        UlString = UlString & " ""_f"" ""_n"" """" """" ""_n""" & UkString
                        UlString = UlString & """_leader"""
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 - OxTable(CfIndex, ab, b)) / VscValue + VshValue4 + 1.5 * VscValue1 / VscValue + vsho, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue + VshValue4 - 10 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue + 25 * VscValue1 / VscValue + hh, "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue + VshValue4 - 20 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue + 25 * VscValue1 / VscValue + hh, "0") & "))"
                        UlString = UlString & " ""_f"" ""_n"" """" """" ""_n""" & UkString
                        UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & UkString
                        UlString = UlString & """_text"""
                        UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ab) + PxTable(CfIndex, ab) / 2 + OxTable(CfIndex, ab, b)) / VscValue + VshValue4 - 20 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + OhTable(CfIndex, ab, b)) / VscValue + 27 * VscValue1 / VscValue + hh, "0") & "))"
                        UlString = UlString & " """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" """ & Str(CshvTable(CfIndex, ab, b)) & """" & UkString

                        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
                        UlString = UlString & "(command" & UkString
                    End If
' hh grows on every path through this loop, including skips.
uuu:
                    hh = hh + 10 * VscValue1 / VscValue

                Next b

                ' After the entries the right edge of the element is drawn from its top, including
                ' any layer from VbmTable entry 37, down to C2Index with the usselt2 settings and
                ' the acad.Text2(1) lineweight.
                UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
                UlString = UlString & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & UkString
                UlString = UlString & "(setvar ""celtscale"" 1 )" & UkString
                UlString = UlString & usselt2 & UkString
                UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(1).Text & """ )" & UkString
                UlString = UlString & "(command" & UkString
                UlString = UlString & """_line"""
                UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, ab) + VbmTable(CfIndex, ab, 37)) / VscValue, "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(C2Index / VscValue, "0") & ")) _c" & UkString
                ' When the element's lower y exceeds KTable3 of the CkplIndex entry, a line across
                ' its width at C2Index is drawn with the acad.Combo1(6) linetype, linetype scale
                ' 10 and lineweight 0, and the outline settings are then restored.
                If KTable7(CfIndex, ab) > KTable3(CfIndex, CkplIndex) Then
                    UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
                    UlString = UlString & "(setvar ""celtype"" """ & acad.Combo1(6).Text & """)" & UkString
                    UlString = UlString & "(setvar ""celtscale"" 10 )" & UkString
                    UlString = UlString & "(command ""_-lweight"" ""0"" )" & UkString
                    UlString = UlString & "(command" & UkString

                    UlString = UlString & """_line"""
                    UlString = UlString & " (list (+ x1 " & Format(KTable5(CfIndex, ab) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(C2Index / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(KTable6(CfIndex, ab) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(C2Index / VscValue, "0") & ")) _c" & UkString
                    UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
                    UlString = UlString & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & UkString
                    UlString = UlString & "(setvar ""celtscale"" 1 )" & UkString
                    UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(1).Text & """ )" & UkString
                    UlString = UlString & "(command" & UkString
                End If
                ' The next search may only pick an element starting at or right of this one's
                ' right edge.
                al = KTable6(CfIndex, ab)
            Next i
            ' After every element has been visited, _chainIndex is set to CkplIndex so the outline
            ' below starts from that entry.
            _chainIndex = CkplIndex
        End If
uu_end:
        ' Draws the stepped outline from _chainIndex down to entry 1: each step runs from
        ' lastpoint to the entry's KTable2 at C2Index, then down by HcTable, and C2Index is
        ' lowered by the same amount. C2Index 900 with HcTable 300 draws down to 600.
        For i = _chainIndex To 1 Step -1
            UlString = UlString & """_-lweight"" """ & acad.Text2(1).Text & """" & UkString
            UlString = UlString & """_line"""
            UlString = UlString & " ( getvar ""lastpoint"")"
            UlString = UlString & " (list (+ x1 " & Format(KTable2(CfIndex, i) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(C2Index / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(KTable2(CfIndex, i) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((C2Index - HcTable(CfIndex, i)) / VscValue, "0") & ")) _c" & UkString
            C2Index = C2Index - HcTable(CfIndex, i)
            ' Entry 1 leaves the loop before the comparison with entry i - 1, which would
            ' otherwise read index 0.
            If i = 1 Then Exit For
            ' When an entry's KTable3 exceeds the next lower one's, a line from KTable1 to KTable2
            ' at the new C2Index is drawn with the Combo1(6) linetype at scale 10, and the outline
            ' settings are restored.
            If KTable3(CfIndex, i) > KTable3(CfIndex, i - 1) Then
                UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
                UlString = UlString & "(setvar ""celtype"" """ & acad.Combo1(6).Text & """)" & UkString
                UlString = UlString & "(setvar ""celtscale"" 10 )" & UkString
                UlString = UlString & "(command ""_-lweight"" ""0"" )" & UkString
                UlString = UlString & "(command" & UkString


                UlString = UlString & """_line"""
                UlString = UlString & " (list (+ x1 " & Format(KTable1(CfIndex, i) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(C2Index / VscValue, "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(KTable2(CfIndex, i) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(C2Index / VscValue, "0") & ")) _c" & UkString

                UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
                UlString = UlString & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & UkString

                UlString = UlString & "(setvar ""celtscale"" 1 )" & UkString
                UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(1).Text & """ )" & UkString
                UlString = UlString & "(command" & UkString
            End If
        Next i
        ' The outline is closed by a line from lastpoint back to the section origin at height 0.
        UlString = UlString & """_line"""
        UlString = UlString & " ( getvar ""lastpoint"")"
        UlString = UlString & " (list (+ x1 " & Format(VshValue4, "0") & ") (+ y1 " & Format(0, "0") & ")) _c" & UkString
        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf

        ' The main linetype, t and the acad.Text2(10) lineweight are set again, and a zoom window
        ' covering the base strip follows.
        UlString = UlString & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & UkString
        UlString = UlString & t & UkString
        UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(10).Text & """ )" & UkString
        UlString = UlString & "(command" & UkString
        UlString = UlString & """_zoom"" ""_w"""
        UlString = UlString & " (list (+ x1 " & Format(VshValue4 - 150 / VscValue, "0") & ") (+ y1 " & Format(-150 / VscValue, "0") & "))"
        UlString = UlString & " (list (+ x1 " & Format((SxTable(CfIndex, 1) + 100) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(-150 / VscValue, "0") & "))" & UkString

        ' The heights of the base line and of the dots trade places with orientation: 50 and 75
        ' when SxTable does not exceed SyTable, 75 and 50 otherwise; a square plan with the swap
        ' forces 75 and 50.
        If SxTable(CfIndex, 1) <= SyTable(CfIndex, 1) Then
            _indexFifty = 50
            _indexSeventyFive = 75
        Else
            _indexFifty = 75
            _indexSeventyFive = 50
        End If
        If (SxTable(CfIndex, 1) = SyTable(CfIndex, 1) And _columnX = 1) Then
            _indexFifty = 75
            _indexSeventyFive = 50
        End If
        ' A line from 25 inside the origin to 25 inside KTable2 of entry 1 is drawn at the first
        ' height.
        UlString = UlString & """_line"""
        UlString = UlString & " (list (+ x1 " & Format(25 / VscValue + VshValue4, "0") & ") (+ y1 " & Format(_indexFifty / VscValue, "0") & "))"
        UlString = UlString & " (list (+ x1 " & Format((KTable2(CfIndex, 1) - 25) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(_indexFifty / VscValue, "0") & ")) _c" & UkString
        ' Two dots of radius 0.5 scaled units, at 100 and 300 inside KTable2 of entry 1, are drawn
        ' at the second height and hatched. The pick point lies 0.35355 units left and up of each
        ' centre, 0.5 units away along the diagonal.
        UlString = UlString & """_circle"""
        UlString = UlString & " (list (+ x1 " & Format((KTable2(CfIndex, 1) - 100) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(_indexSeventyFive / VscValue, "0") & ")) " & Format(0.5 * VscValue1 / VscValue, "0") & UkString
        UlString = UlString & """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format((KTable2(CfIndex, 1) - 100) / VscValue + VshValue4 - 0.35355 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(_indexSeventyFive / VscValue + 0.35355 * VscValue1 / VscValue, "0") & ")) """"" & UkString
        UlString = UlString & """_circle"""
        UlString = UlString & " (list (+ x1 " & Format((KTable2(CfIndex, 1) - 300) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(_indexSeventyFive / VscValue, "0") & ")) " & Format(0.5 * VscValue1 / VscValue, "0") & UkString
        UlString = UlString & """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format((KTable2(CfIndex, 1) - 300) / VscValue + VshValue4 - 0.35355 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(_indexSeventyFive / VscValue + 0.35355 * VscValue1 / VscValue, "0") & ")) """"" & UkString
        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
        ' razrez3 appends its part after the form is closed, so it starts on a fresh line.
        razrez3()

        ' With Check3 checked, an outline is drawn from the origin out 100 to the left, down to
        ' depth m_podg_tol, across to 100 beyond SxTable and back up to height 0.
        If Check3.CheckState = 1 Then
            c = Val(m_podg_tol.Text)
            UlString = UlString & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & UkString
            UlString = UlString & usselt2 & UkString
            UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(1).Text & """ )" & UkString
            UlString = UlString & "(command" & UkString

            UlString = UlString & """_line"""
            UlString = UlString & " (list (+ x1 " & Format(VshValue4, "0") & ") (+ y1 " & Format(0, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(VshValue4 - 100 / VscValue, "0") & ") (+ y1 " & Format(0, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(VshValue4 - 100 / VscValue, "0") & ") (+ y1 " & Format(-c / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format((SxTable(CfIndex, 1) + 100) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(-c / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format((SxTable(CfIndex, 1) + 100) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(-c / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format((SxTable(CfIndex, 1) + 100) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(0, "0") & "))" & UkString
            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(0, "0") & ")) _c" & UkString
            UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
        End If

        ' BuildSectionScript appends its part while the tables may still be swapped.
        BuildSectionScript()

        ' The swap made at the start is undone and CrIndex is set back to 1, leaving both as the
        ' caller had them.
        If _columnX = 1 Then
            iobm = 2
            obmen()
            obmen2()
            CrIndex = 1
        End If

    End Sub

End Class
