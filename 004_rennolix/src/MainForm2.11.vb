' Builds a CAD LISP drawing script for the section of row CfIndex by appending to UlString: a zoom
' window, the overall dimension, an optional base-layer caption, leaders and mark labels for the
' bars on two sides, an optional level marker, a title, an axis line and an offset marker. Every
' point is written as an offset from the LISP variables x1 and y1. Geometry is divided by
' VscValue, and annotation sizes are multiplied by VscValue1/VscValue; Format with "0" rounds each
' coordinate to a whole number. Mark numbers are shared state. Each bar looks through rows ilsp1
' to CfIndex of the CarTable arrays for a matching earlier bar and reuses its mark; if none
' matches, it takes the counter in Text1(16) and advances it. The chosen mark is written back to
' column 1 of the current row so later rows can find it. _columnX picks which of the two label
' sections runs first and which table pair each one fills: CarTable3/CarTable5 for the side drawn
' first, CarTable4/CarTable6 for the side drawn second.
Partial Friend Class MainForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The method only appends to UlString and never clears it, so the caller must start and send
    ''' the script. It also writes mark numbers into CarTable3 to CarTable6 and can change
    ''' Text1(16), so it does more than produce text.
    ''' </summary>
    Private Sub BuildSectionScript()

        Dim prgX As Short
        ' Opens a (command form. The zoom, dimension and leader tokens that follow are its
        ' arguments, and it stays open until the trim-and-close step after the level marker.
        UlString = UlString & "(command" & UkString

        UlString = UlString & Chr(34) & "_zoom" & Chr(34) & " " & Chr(34) & "_w" & Chr(34)
        ' Lower-left corner of the zoom window. With VscValue=25, VscValue1=1 and VshValue4=100,
        ' it becomes (x1+80, y1-20).
        UlString = UlString & " (list (+ x1 " & Format(VshValue4 - (500 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(-500 * VscValue1 / VscValue, "0") & "))"
        ' Upper-right corner of the zoom window. With SxTable(CfIndex,1)=1200 and VscValue=25, x
        ' is 1200/25*3=144 and y is 10500/25=420.
        UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / VscValue * 3, "0") & ") (+ y1 " & Format(10500 / VscValue, "0") & "))" & UkString

        ' Forces the continuous linetype for the dimension and leaders. The section linetypes from
        ' acad.Combo1 are applied only further down.
        UlString = UlString & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & "continuous" & Chr(34) & ")" & UkString

        ' The lineweight is copied verbatim from acad.Text2(8); the index into Text2 decides which
        ' configured weight applies.
        UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(8).Text & Chr(34) & " )" & UkString

        UlString = UlString & usselt1 & UkString
        UlString = UlString & Chr(34) & "_dimlinear" & Chr(34)

        ' Overall dimension across the section width. With SxTable(CfIndex,1)=1200, VscValue=25
        ' and VshValue4=100, it runs from x 100 to x 148 at y 0.
        UlString = UlString & " (list (+ x1 " & Format(VshValue4, "0") & ") (+ y1 " & Format(0, "0") & "))"
        UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(0, "0") & "))"
        ' The dimension line sits at the mid-width, x 124 in the example above. Its y is
        ' -20*VscValue1/VscValue, so -0.8 rounds to -1 with VscValue1=1 and VscValue=25.
        UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / 2 / VscValue + VshValue4, "0") & ") (+ y1 " & Format(-20 * VscValue1 / VscValue, "0") & "))"
        UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(9).Text & Chr(34) & " )" & UkString

        ' With Check3 ticked, a leader and a two-line caption are added to the left of the section
        ' start. The caption's second line carries the m_podg_tol value.
        If Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
            UlString = UlString & Chr(34) & "_leader" & Chr(34)

            ' The leader start uses -50/VscValue without VscValue1, so it scales with the
            ' geometry. The landing points below scale like annotation.
            UlString = UlString & " (list (+ x1 " & Format(-50 / VscValue + VshValue4, "0") & ") (+ y1 " & Format(-50 / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(VshValue4 - (10 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(-15 * VscValue1 / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(VshValue4 - (50 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(-15 * VscValue1 / VscValue, "0") & "))"
            UlString = UlString & " " & Chr(34) & "_f" & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & UkString

            UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(9).Text & Chr(34) & " )" & UkString
            UlString = UlString & usselt3 & UkString
            UlString = UlString & Chr(34) & "_text" & Chr(34)

            UlString = UlString & " (list (+ x1 " & Format(VshValue4 - (50 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(-13 * VscValue1 / VscValue, "0") & "))"
            ' Text height is Val(acad.Text1.Text)*VscValue1/VscValue passed through Str; for
            ' example, 3.5*1/25 gives " .14". The "0" that follows is the rotation.
            UlString = UlString & " " & Chr(34) & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & " Подготовка из" & Chr(34) & UkString

            UlString = UlString & Chr(34) & "_text" & Chr(34)

            ' The second caption line drops by 16 plus the text height. With a text height of 3.5
            ' it lands at -19.5 scaled units, so the line gap grows with the font.
            UlString = UlString & " (list (+ x1 " & Format(VshValue4 - (50 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(-(16 + Val(acad.Text1.Text)) * VscValue1 / VscValue, "0") & "))"
            ' Val reads only the leading number of m_podg_tol, so empty or non-numeric text prints
            ' 0. Format "0" rounds the thickness to a whole number.
            UlString = UlString & " " & Chr(34) & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & "бетона B7.5 б=" & Format(Val(m_podg_tol.Text), "0") & "мм" & Chr(34) & UkString
        End If

        If _columnX = 1 Then GoTo L1
' L0 section: bars at the KTable2 edge, whose length key is built from SyTable.
L0:
        UlString = UlString & Chr(34) & "_leader" & Chr(34)

        ' The two leaders start at KTable2-300 and KTable2-100 but share one landing, so a single
        ' mark label serves both bar positions.
        UlString = UlString & " (list (+ x1 " & Format((KTable2(CfIndex, 1) - 300) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(_indexSeventyFive / VscValue, "0") & "))"
        UlString = UlString & " (list (+ x1 " & Format((KTable2(CfIndex, 1) - 100) / VscValue + VshValue4 + (5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(-8 * VscValue1 / VscValue, "0") & "))"
        UlString = UlString & " (list (+ x1 " & Format((KTable2(CfIndex, 1) - 100) / VscValue + VshValue4 + (15 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(-8 * VscValue1 / VscValue, "0") & "))"
        ' The trailing option tokens answer the leader command's remaining prompts, so no prompt
        ' is left waiting in the script.
        UlString = UlString & " " & Chr(34) & "_f" & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & UkString

        UlString = UlString & Chr(34) & "_leader" & Chr(34)

        UlString = UlString & " (list (+ x1 " & Format((KTable2(CfIndex, 1) - 100) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(_indexSeventyFive / VscValue, "0") & "))"
        UlString = UlString & " (list (+ x1 " & Format((KTable2(CfIndex, 1) - 100) / VscValue + VshValue4 + (5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(-8 * VscValue1 / VscValue, "0") & "))"
        UlString = UlString & " (list (+ x1 " & Format((KTable2(CfIndex, 1) - 100) / VscValue + VshValue4 + (15 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(-8 * VscValue1 / VscValue, "0") & "))"
        UlString = UlString & " " & Chr(34) & "_f" & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & UkString

        ' p stays empty until a mark is found; the fallback to the counter depends on this empty
        ' value.
        Dim i As Short
        Dim j As Short
        Dim p As String
        p = ""
        ' Length key for this side's main bar: SyTable minus the straight bar length, so 3000-200
        ' gives 2800. CShort rounds, and it throws OverflowException outside -32768..32767.
        If _columnX = 0 Then CarTable3(CfIndex, 2) = CShort(SyTable(CfIndex, 1) - Val(StraightBarLengthItem.Text))
        ' When this side is drawn second, the key goes to CarTable4 instead of CarTable3.
        If _columnX = 1 Then CarTable4(CfIndex, 2) = CShort(SyTable(CfIndex, 1) - Val(StraightBarLengthItem.Text))
        ' Rows are scanned from ilsp1 up to and including CfIndex, and the first match wins, so
        ' the earliest row with an equal bar sets the mark.
        For prgX = ilsp1 To CfIndex
            ' Each row holds six CarTable1 slots. Each slot carries two marks (columns 1 and 2)
            ' and a shared length in column 3.
            For i = 1 To 6
                If _columnX = 0 Then
                    ' A slot matches when its mark is non-zero, its length equals the key and
                    ' column 4 (or 5 for the second mark) equals column 3 of the current row. Its
                    ' column 6 (or 7) must also be non-zero. Every test also requires column 4 of
                    ' the current row to be non-zero, so a zero there always ends in a new mark.
                    If CarTable1(prgX, i, 1) <> 0 And CarTable1(prgX, i, 3) = CarTable3(CfIndex, 2) And CarTable1(prgX, i, 4) = CarTable3(CfIndex, 3) And CarTable3(CfIndex, 4) <> 0 And CarTable1(prgX, i, 6) <> 0 Then
                        p = Str(CarTable1(prgX, i, 1))
                        ' GoTo L2 leaves both loops at once; an Exit For here would only leave the
                        ' inner loop over i.
                        GoTo L2
                    End If
                    If CarTable1(prgX, i, 2) <> 0 And CarTable1(prgX, i, 3) = CarTable3(CfIndex, 2) And CarTable1(prgX, i, 5) = CarTable3(CfIndex, 3) And CarTable3(CfIndex, 4) <> 0 And CarTable1(prgX, i, 7) <> 0 Then
                        p = Str(CarTable1(prgX, i, 2))
                        GoTo L2
                    End If
                End If
                If _columnX = 1 Then
                    If CarTable1(prgX, i, 1) <> 0 And CarTable1(prgX, i, 3) = CarTable4(CfIndex, 2) And CarTable1(prgX, i, 4) = CarTable4(CfIndex, 3) And CarTable4(CfIndex, 4) <> 0 And CarTable1(prgX, i, 6) <> 0 Then
                        p = Str(CarTable1(prgX, i, 1))
                        GoTo L2
                    End If
                    If CarTable1(prgX, i, 2) <> 0 And CarTable1(prgX, i, 3) = CarTable4(CfIndex, 2) And CarTable1(prgX, i, 5) = CarTable4(CfIndex, 3) And CarTable4(CfIndex, 4) <> 0 And CarTable1(prgX, i, 7) <> 0 Then
                        p = Str(CarTable1(prgX, i, 2))
                        GoTo L2
                    End If
                End If
            Next i
            ' After the CarTable1 slots, the flat tables are checked for the same row in the order
            ' 3, 4, 5, 6. Exit For leaves the row loop and reaches L2 with p set.
            If _columnX = 0 Then
                ' A flat-table row counts only if its own mark in column 1 and its column 4 are
                ' non-zero, and its columns 2 and 3 equal the current key.
                If CarTable3(prgX, 1) <> 0 And CarTable3(prgX, 2) = CarTable3(CfIndex, 2) And CarTable3(prgX, 3) = CarTable3(CfIndex, 3) And CarTable3(CfIndex, 4) <> 0 And CarTable3(prgX, 4) <> 0 Then
                    p = Str(CarTable3(prgX, 1))
                    Exit For

                End If
                If CarTable4(prgX, 1) <> 0 And CarTable4(prgX, 2) = CarTable3(CfIndex, 2) And CarTable4(prgX, 3) = CarTable3(CfIndex, 3) And CarTable3(CfIndex, 4) <> 0 And CarTable4(prgX, 4) <> 0 Then
                    p = Str(CarTable4(prgX, 1))
                    Exit For

                End If

                If CarTable5(prgX, 1) <> 0 And CarTable5(prgX, 2) = CarTable3(CfIndex, 2) And CarTable5(prgX, 3) = CarTable3(CfIndex, 3) And CarTable3(CfIndex, 4) <> 0 And CarTable5(prgX, 4) <> 0 Then
                    p = Str(CarTable5(prgX, 1))
                    Exit For

                End If

                If CarTable6(prgX, 1) <> 0 And CarTable6(prgX, 2) = CarTable3(CfIndex, 2) And CarTable6(prgX, 3) = CarTable3(CfIndex, 3) And CarTable3(CfIndex, 4) <> 0 And CarTable6(prgX, 4) <> 0 Then
                    p = Str(CarTable6(prgX, 1))
                    Exit For

                End If
            End If
            ' Same four checks, compared against CarTable4 because this side is drawn second when
            ' _columnX is 1.
            If _columnX = 1 Then
                If CarTable3(prgX, 1) <> 0 And CarTable3(prgX, 2) = CarTable4(CfIndex, 2) And CarTable3(prgX, 3) = CarTable4(CfIndex, 3) And CarTable4(CfIndex, 4) <> 0 And CarTable3(prgX, 4) <> 0 Then
                    p = Str(CarTable3(prgX, 1))
                    Exit For

                End If
                If CarTable4(prgX, 1) <> 0 And CarTable4(prgX, 2) = CarTable4(CfIndex, 2) And CarTable4(prgX, 3) = CarTable4(CfIndex, 3) And CarTable4(CfIndex, 4) <> 0 And CarTable4(prgX, 4) <> 0 Then
                    p = Str(CarTable4(prgX, 1))
                    Exit For

                End If

                If CarTable5(prgX, 1) <> 0 And CarTable5(prgX, 2) = CarTable4(CfIndex, 2) And CarTable5(prgX, 3) = CarTable4(CfIndex, 3) And CarTable4(CfIndex, 4) <> 0 And CarTable5(prgX, 4) <> 0 Then
                    p = Str(CarTable5(prgX, 1))
                    Exit For

                End If

                If CarTable6(prgX, 1) <> 0 And CarTable6(prgX, 2) = CarTable4(CfIndex, 2) And CarTable6(prgX, 3) = CarTable4(CfIndex, 3) And CarTable4(CfIndex, 4) <> 0 And CarTable6(prgX, 4) <> 0 Then
                    p = Str(CarTable6(prgX, 1))
                    Exit For

                End If
            End If
        Next prgX
L2:
        ' Fallback when nothing matched: the counter text in Text1(16) becomes the mark. For
        ' example, " 12" is printed as is.
        If p = "" Then p = Text1(16).Text

        UlString = UlString & usselt3 & UkString
        UlString = UlString & Chr(34) & "_text" & Chr(34)

        ' The mark label sits 7 scaled units right of the landing start and 6 below the base line.
        ' With VscValue1=1 and VscValue=25, the y offset is -0.24, which rounds to 0.
        UlString = UlString & " (list (+ x1 " & Format((KTable2(CfIndex, 1) - 100) / VscValue + VshValue4 + (7 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(-6 * VscValue1 / VscValue, "0") & "))"

        ' p keeps the leading space Str adds, so the label text starts with a space whenever the
        ' mark is positive.
        UlString = UlString & " " & Chr(34) & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & p & Chr(34) & UkString

        ' Stores the mark in column 1 so searches for later rows can reuse it; CShort(Val(" 12"))
        ' stores 12.
        If _columnX = 0 Then CarTable3(CfIndex, 1) = CShort(Val(p))
        If _columnX = 1 Then CarTable4(CfIndex, 1) = CShort(Val(p))
        ' The counter advances whenever p's text equals the counter's text. For example, " 12"
        ' becomes " 13", so the next new bar gets 13.
        If p = Text1(16).Text Then Text1(16).Text = Str(1 + Val(Text1(16).Text))

        ' The second bar on this side is drawn only when its own column 4 is positive: CarTable5
        ' when this side is drawn first, CarTable6 when it is drawn second.
        If (_columnX = 0 And CarTable5(CfIndex, 4) > 0) Or (_columnX = 1 And CarTable6(CfIndex, 4) > 0) Then

            UlString = UlString & Chr(34) & "_leader" & Chr(34)

            ' The second bar's leaders start HcTable-_indexSeventyFive scaled and land at
            ' HcTable+200 scaled, above the section rather than below it.
            UlString = UlString & " (list (+ x1 " & Format(((KTable2(CfIndex, 1) - 300) / VscValue) + VshValue4, "0") & ") (+ y1 " & Format((HcTable(CfIndex, 1) - _indexSeventyFive) / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(((KTable2(CfIndex, 1) - 100) / VscValue) + VshValue4 + (5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((HcTable(CfIndex, 1) + 200) / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(((KTable2(CfIndex, 1) - 100) / VscValue) + VshValue4 + (15 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((HcTable(CfIndex, 1) + 200) / VscValue, "0") & "))"
            UlString = UlString & " " & Chr(34) & "_f" & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & UkString

            UlString = UlString & Chr(34) & "_leader" & Chr(34)

            UlString = UlString & " (list (+ x1 " & Format(((KTable2(CfIndex, 1) - 100) / VscValue) + VshValue4, "0") & ") (+ y1 " & Format((HcTable(CfIndex, 1) - _indexSeventyFive) / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(((KTable2(CfIndex, 1) - 100) / VscValue) + VshValue4 + (5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((HcTable(CfIndex, 1) + 200) / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(((KTable2(CfIndex, 1) - 100) / VscValue) + VshValue4 + (15 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((HcTable(CfIndex, 1) + 200) / VscValue, "0") & "))"
            UlString = UlString & " " & Chr(34) & "_f" & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & UkString
            ' p is reset so the second bar does its own search. Its length key uses the same
            ' SyTable minus straight-length formula, stored in CarTable5 or CarTable6.
            p = ""
            If _columnX = 0 Then CarTable5(CfIndex, 2) = CShort(SyTable(CfIndex, 1) - Val(StraightBarLengthItem.Text))
            If _columnX = 1 Then CarTable6(CfIndex, 2) = CShort(SyTable(CfIndex, 1) - Val(StraightBarLengthItem.Text))
            ' The second bar's search skips the CarTable1 slots and checks only the four flat
            ' tables, with the first hit leaving the loop.
            For prgX = ilsp1 To CfIndex
                If _columnX = 0 Then
                    ' Matches require the same key in columns 2 and 3 and non-zero column 4 on
                    ' both the candidate row and the current second-bar row.
                    If CarTable3(prgX, 1) <> 0 And CarTable3(prgX, 2) = CarTable5(CfIndex, 2) And CarTable3(prgX, 3) = CarTable5(CfIndex, 3) And CarTable5(CfIndex, 4) <> 0 And CarTable3(prgX, 4) <> 0 Then
                        p = Str(CarTable3(prgX, 1))
                        Exit For

                    End If

                    If CarTable4(prgX, 1) <> 0 And CarTable4(prgX, 2) = CarTable5(CfIndex, 2) And CarTable4(prgX, 3) = CarTable5(CfIndex, 3) And CarTable5(CfIndex, 4) <> 0 And CarTable4(prgX, 4) <> 0 Then
                        p = Str(CarTable4(prgX, 1))
                        Exit For

                    End If

                    If CarTable5(prgX, 1) <> 0 And CarTable5(prgX, 2) = CarTable5(CfIndex, 2) And CarTable5(prgX, 3) = CarTable5(CfIndex, 3) And CarTable5(CfIndex, 4) <> 0 And CarTable5(prgX, 4) <> 0 Then
                        p = Str(CarTable5(prgX, 1))
                        Exit For

                    End If

                    If CarTable6(prgX, 1) <> 0 And CarTable6(prgX, 2) = CarTable5(CfIndex, 2) And CarTable6(prgX, 3) = CarTable5(CfIndex, 3) And CarTable5(CfIndex, 4) <> 0 And CarTable6(prgX, 4) <> 0 Then
                        p = Str(CarTable6(prgX, 1))
                        Exit For

                    End If
                End If
                If _columnX = 1 Then
                    If CarTable3(prgX, 1) <> 0 And CarTable3(prgX, 2) = CarTable6(CfIndex, 2) And CarTable3(prgX, 3) = CarTable6(CfIndex, 3) And CarTable6(CfIndex, 4) <> 0 And CarTable3(prgX, 4) <> 0 Then
                        p = Str(CarTable3(prgX, 1))
                        Exit For

                    End If

                    If CarTable4(prgX, 1) <> 0 And CarTable4(prgX, 2) = CarTable6(CfIndex, 2) And CarTable4(prgX, 3) = CarTable6(CfIndex, 3) And CarTable6(CfIndex, 4) <> 0 And CarTable4(prgX, 4) <> 0 Then
                        p = Str(CarTable4(prgX, 1))
                        Exit For

                    End If

                    If CarTable5(prgX, 1) <> 0 And CarTable5(prgX, 2) = CarTable6(CfIndex, 2) And CarTable5(prgX, 3) = CarTable6(CfIndex, 3) And CarTable6(CfIndex, 4) <> 0 And CarTable5(prgX, 4) <> 0 Then
                        p = Str(CarTable5(prgX, 1))
                        Exit For

                    End If

                    If CarTable6(prgX, 1) <> 0 And CarTable6(prgX, 2) = CarTable6(CfIndex, 2) And CarTable6(prgX, 3) = CarTable6(CfIndex, 3) And CarTable6(CfIndex, 4) <> 0 And CarTable6(prgX, 4) <> 0 Then
                        p = Str(CarTable6(prgX, 1))
                        Exit For

                    End If
                End If
            Next prgX
            ' The same counter fallback as for the main bar; the counter is shared, so numbering
            ' continues across both bars.
            If p = "" Then p = Text1(16).Text

            UlString = UlString & usselt3 & UkString
            UlString = UlString & Chr(34) & "_text" & Chr(34)

            ' The label sits 2 scaled units above the landing height HcTable+200.
            UlString = UlString & " (list (+ x1 " & Format(((KTable2(CfIndex, 1) - 100) / VscValue) + VshValue4 + (7 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((HcTable(CfIndex, 1) + 200) / VscValue) + (2 * VscValue1 / VscValue), "0") & "))"

            UlString = UlString & " " & Chr(34) & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & p & Chr(34) & UkString

            ' Stores the second bar's mark in column 1 of CarTable5 or CarTable6, matching the
            ' table that holds its key.
            If _columnX = 0 Then CarTable5(CfIndex, 1) = CShort(Val(p))
            If _columnX = 1 Then CarTable6(CfIndex, 1) = CShort(Val(p))
            If p = Text1(16).Text Then Text1(16).Text = Str(1 + Val(Text1(16).Text))
        End If

        ' When _columnX is 1, this is the second pass through L0, so L1 is skipped and the script
        ' goes on to the finishing part.
        If _columnX = 1 Then GoTo L3
' L1 section: a single leader at KTable1+100, with the length key built from SxTable instead of
' SyTable.
L1:
        UlString = UlString & Chr(34) & "_leader" & Chr(34)

        UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, 1) + 100) / VscValue) + VshValue4, "0") & ") (+ y1 " & Format(_indexFifty / VscValue, "0") & "))"
        UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, 1) + 100) / VscValue) + VshValue4 + (5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(-8 * VscValue1 / VscValue, "0") & "))"
        UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, 1) + 100) / VscValue) + VshValue4 + (15 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(-8 * VscValue1 / VscValue, "0") & "))"
        UlString = UlString & " " & Chr(34) & "_f" & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & UkString
        p = ""
        ' Roles are swapped here: with _columnX 0 this side is drawn second and fills CarTable4,
        ' with _columnX 1 it is drawn first and fills CarTable3.
        If _columnX = 0 Then CarTable4(CfIndex, 2) = CShort(SxTable(CfIndex, 1) - Val(StraightBarLengthItem.Text))
        If _columnX = 1 Then CarTable3(CfIndex, 2) = CShort(SxTable(CfIndex, 1) - Val(StraightBarLengthItem.Text))
        For prgX = ilsp1 To CfIndex
            For i = 1 To 6
                ' The CarTable1 scan is the same as in L0, but the branch order is reversed
                ' because the table that holds the key depends on which side is drawn first.
                If _columnX = 1 Then
                    If CarTable1(prgX, i, 1) <> 0 And CarTable1(prgX, i, 3) = CarTable3(CfIndex, 2) And CarTable1(prgX, i, 4) = CarTable3(CfIndex, 3) And CarTable3(CfIndex, 4) <> 0 And CarTable1(prgX, i, 6) <> 0 Then
                        p = Str(CarTable1(prgX, i, 1))
                        ' GoTo L4 leaves both loops at once, as L2 does for the other side.
                        GoTo L4
                    End If
                    If CarTable1(prgX, i, 2) <> 0 And CarTable1(prgX, i, 3) = CarTable3(CfIndex, 2) And CarTable1(prgX, i, 5) = CarTable3(CfIndex, 3) And CarTable3(CfIndex, 4) <> 0 And CarTable1(prgX, i, 7) <> 0 Then
                        p = Str(CarTable1(prgX, i, 2))
                        GoTo L4
                    End If
                End If
                If _columnX = 0 Then
                    If CarTable1(prgX, i, 1) <> 0 And CarTable1(prgX, i, 3) = CarTable4(CfIndex, 2) And CarTable1(prgX, i, 4) = CarTable4(CfIndex, 3) And CarTable4(CfIndex, 4) <> 0 And CarTable1(prgX, i, 6) <> 0 Then
                        p = Str(CarTable1(prgX, i, 1))
                        GoTo L4
                    End If
                    If CarTable1(prgX, i, 2) <> 0 And CarTable1(prgX, i, 3) = CarTable4(CfIndex, 2) And CarTable1(prgX, i, 5) = CarTable4(CfIndex, 3) And CarTable4(CfIndex, 4) <> 0 And CarTable1(prgX, i, 7) <> 0 Then
                        p = Str(CarTable1(prgX, i, 2))
                        GoTo L4
                    End If
                End If
            Next i
            If _columnX = 1 Then
                If CarTable3(prgX, 1) <> 0 And CarTable3(prgX, 2) = CarTable3(CfIndex, 2) And CarTable3(prgX, 3) = CarTable3(CfIndex, 3) And CarTable3(CfIndex, 4) <> 0 And CarTable3(prgX, 4) <> 0 Then
                    p = Str(CarTable3(prgX, 1))
                    Exit For

                End If
                If CarTable4(prgX, 1) <> 0 And CarTable4(prgX, 2) = CarTable3(CfIndex, 2) And CarTable4(prgX, 3) = CarTable3(CfIndex, 3) And CarTable3(CfIndex, 4) <> 0 And CarTable4(prgX, 4) <> 0 Then
                    p = Str(CarTable4(prgX, 1))
                    Exit For

                End If
                If CarTable5(prgX, 1) <> 0 And CarTable5(prgX, 2) = CarTable3(CfIndex, 2) And CarTable5(prgX, 3) = CarTable3(CfIndex, 3) And CarTable3(CfIndex, 4) <> 0 And CarTable5(prgX, 4) <> 0 Then
                    p = Str(CarTable5(prgX, 1))
                    Exit For

                End If
                If CarTable6(prgX, 1) <> 0 And CarTable6(prgX, 2) = CarTable3(CfIndex, 2) And CarTable6(prgX, 3) = CarTable3(CfIndex, 3) And CarTable3(CfIndex, 4) <> 0 And CarTable6(prgX, 4) <> 0 Then
                    p = Str(CarTable6(prgX, 1))
                    Exit For

                End If
            End If
            If _columnX = 0 Then
                If CarTable3(prgX, 1) <> 0 And CarTable3(prgX, 2) = CarTable4(CfIndex, 2) And CarTable3(prgX, 3) = CarTable4(CfIndex, 3) And CarTable4(CfIndex, 4) <> 0 And CarTable3(prgX, 4) <> 0 Then
                    p = Str(CarTable3(prgX, 1))
                    Exit For

                End If
                If CarTable4(prgX, 1) <> 0 And CarTable4(prgX, 2) = CarTable4(CfIndex, 2) And CarTable4(prgX, 3) = CarTable4(CfIndex, 3) And CarTable4(CfIndex, 4) <> 0 And CarTable4(prgX, 4) <> 0 Then
                    p = Str(CarTable4(prgX, 1))
                    Exit For

                End If
                If CarTable5(prgX, 1) <> 0 And CarTable5(prgX, 2) = CarTable4(CfIndex, 2) And CarTable5(prgX, 3) = CarTable4(CfIndex, 3) And CarTable4(CfIndex, 4) <> 0 And CarTable5(prgX, 4) <> 0 Then
                    p = Str(CarTable5(prgX, 1))
                    Exit For

                End If
                If CarTable6(prgX, 1) <> 0 And CarTable6(prgX, 2) = CarTable4(CfIndex, 2) And CarTable6(prgX, 3) = CarTable4(CfIndex, 3) And CarTable4(CfIndex, 4) <> 0 And CarTable6(prgX, 4) <> 0 Then
                    p = Str(CarTable6(prgX, 1))
                    Exit For

                End If
            End If
        Next prgX
L4:
        ' Counter fallback for this side's main bar.
        If p = "" Then p = Text1(16).Text

        UlString = UlString & Chr(34) & "_text" & Chr(34)

        ' Label position: 7 scaled units right of KTable1+100 and 6 below the base line.
        UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, 1) + 100) / VscValue) + VshValue4 + (7 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(-6 * VscValue1 / VscValue, "0") & "))"
        UlString = UlString & " " & Chr(34) & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & p & Chr(34) & UkString

        ' Writes the mark to whichever of CarTable3/CarTable4 received this side's length key.
        If _columnX = 1 Then CarTable3(CfIndex, 1) = CShort(Val(p))
        If _columnX = 0 Then CarTable4(CfIndex, 1) = CShort(Val(p))
        If p = Text1(16).Text Then Text1(16).Text = Str(1 + Val(Text1(16).Text))

        ' The second bar on this side is checked in CarTable6 when drawn second and CarTable5 when
        ' drawn first, the mirror of the L0 test.
        If (_columnX = 0 And CarTable6(CfIndex, 4) > 0) Or (_columnX = 1 And CarTable5(CfIndex, 4) > 0) Then

            UlString = UlString & Chr(34) & "_leader" & Chr(34)

            ' This leader rises from HcTable-_indexFifty to HcTable+125 and its landing runs
            ' leftward by 5 and 15 scaled units. The label at -13 therefore sits left of the
            ' leader.
            UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, 1) + 100) / VscValue) + VshValue4 + (5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((HcTable(CfIndex, 1) - _indexFifty) / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, 1) + 100) / VscValue) + VshValue4 - (5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((HcTable(CfIndex, 1) + 125) / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, 1) + 100) / VscValue) + VshValue4 - (15 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((HcTable(CfIndex, 1) + 125) / VscValue, "0") & "))"
            UlString = UlString & " " & Chr(34) & "_f" & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & "_n" & Chr(34) & UkString
            p = ""
            ' Second-bar length key on this side, again SxTable minus the straight bar length.
            If _columnX = 0 Then CarTable6(CfIndex, 2) = CShort(SxTable(CfIndex, 1) - Val(StraightBarLengthItem.Text))
            If _columnX = 1 Then CarTable5(CfIndex, 2) = CShort(SxTable(CfIndex, 1) - Val(StraightBarLengthItem.Text))
            ' Search over the flat tables only; the first match among rows ilsp1..CfIndex sets p.
            For prgX = ilsp1 To CfIndex
                If _columnX = 1 Then
                    If CarTable3(prgX, 1) <> 0 And CarTable3(prgX, 2) = CarTable5(CfIndex, 2) And CarTable3(prgX, 3) = CarTable5(CfIndex, 3) And CarTable5(CfIndex, 4) <> 0 And CarTable3(prgX, 4) <> 0 Then
                        p = Str(CarTable3(prgX, 1))
                        Exit For

                    End If
                    If CarTable4(prgX, 1) <> 0 And CarTable4(prgX, 2) = CarTable5(CfIndex, 2) And CarTable4(prgX, 3) = CarTable5(CfIndex, 3) And CarTable5(CfIndex, 4) <> 0 And CarTable4(prgX, 4) <> 0 Then
                        p = Str(CarTable4(prgX, 1))
                        Exit For

                    End If
                    If CarTable5(prgX, 1) <> 0 And CarTable5(prgX, 2) = CarTable5(CfIndex, 2) And CarTable5(prgX, 3) = CarTable5(CfIndex, 3) And CarTable5(CfIndex, 4) <> 0 And CarTable5(prgX, 4) <> 0 Then
                        p = Str(CarTable5(prgX, 1))
                        Exit For

                    End If

                    If CarTable6(prgX, 1) <> 0 And CarTable6(prgX, 2) = CarTable5(CfIndex, 2) And CarTable6(prgX, 3) = CarTable5(CfIndex, 3) And CarTable5(CfIndex, 4) <> 0 And CarTable6(prgX, 4) <> 0 Then
                        p = Str(CarTable6(prgX, 1))
                        Exit For

                    End If
                End If
                If _columnX = 0 Then
                    If CarTable3(prgX, 1) <> 0 And CarTable3(prgX, 2) = CarTable6(CfIndex, 2) And CarTable3(prgX, 3) = CarTable6(CfIndex, 3) And CarTable6(CfIndex, 4) <> 0 And CarTable3(prgX, 4) <> 0 Then
                        p = Str(CarTable3(prgX, 1))
                        Exit For

                    End If
                    If CarTable4(prgX, 1) <> 0 And CarTable4(prgX, 2) = CarTable6(CfIndex, 2) And CarTable4(prgX, 3) = CarTable6(CfIndex, 3) And CarTable6(CfIndex, 4) <> 0 And CarTable4(prgX, 4) <> 0 Then
                        p = Str(CarTable4(prgX, 1))
                        Exit For

                    End If

                    If CarTable5(prgX, 1) <> 0 And CarTable5(prgX, 2) = CarTable6(CfIndex, 2) And CarTable5(prgX, 3) = CarTable6(CfIndex, 3) And CarTable6(CfIndex, 4) <> 0 And CarTable5(prgX, 4) <> 0 Then
                        p = Str(CarTable5(prgX, 1))
                        Exit For

                    End If

                    If CarTable6(prgX, 1) <> 0 And CarTable6(prgX, 2) = CarTable6(CfIndex, 2) And CarTable6(prgX, 3) = CarTable6(CfIndex, 3) And CarTable6(CfIndex, 4) <> 0 And CarTable6(prgX, 4) <> 0 Then
                        p = Str(CarTable6(prgX, 1))
                        Exit For

                    End If
                End If
            Next prgX

            ' Counter fallback; a new mark here also advances the shared Text1(16) counter.
            If p = "" Then p = Text1(16).Text
            UlString = UlString & Chr(34) & "_text" & Chr(34)

            ' The label sits 13 scaled units left of the leader start and 2 above HcTable+125.
            UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, 1) + 100) / VscValue) + VshValue4 - (13 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((HcTable(CfIndex, 1) + 125) / VscValue) + (2 * VscValue1 / VscValue), "0") & "))"
            UlString = UlString & " " & Chr(34) & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & p & Chr(34) & UkString

            If _columnX = 1 Then CarTable5(CfIndex, 1) = CShort(Val(p))
            If _columnX = 0 Then CarTable6(CfIndex, 1) = CShort(Val(p))
            ' Same counter rule as for the other bars: advance only when p equals the counter
            ' text.
            If p = Text1(16).Text Then Text1(16).Text = Str(1 + Val(Text1(16).Text))
        End If

        If _columnX = 1 Then GoTo L0
' From here on both sides are drawn, and the rest of the output does not depend on the mark
' search.
L3:

        UlString = UlString & usselt5 & UkString
        ' The linetype now comes from acad.Combo1(3), replacing the continuous type set at the
        ' start.
        UlString = UlString & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(3).Text & Chr(34) & ")" & UkString
        UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(3).Text & Chr(34) & " )" & UkString

        ' With Check2 ticked, a level marker is added just past the right edge of the section.
        If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
            UlString = UlString & Chr(34) & "_line" & Chr(34)

            ' Segments run from 8 to 23 scaled units right of the edge. Strokes that meet at 18
            ' form a mark on the base line, and a shelf at height 15 runs out to 42.
            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / VscValue + VshValue4 + (8 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(0, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / VscValue + VshValue4 + (23 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(0, "0") & "))"

            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / VscValue + VshValue4 + (18 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(0, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / VscValue + VshValue4 + (13 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(5 * VscValue1 / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / VscValue + VshValue4 + (18 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(0, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / VscValue + VshValue4 + (23 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(5 * VscValue1 / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / VscValue + VshValue4 + (18 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(0, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / VscValue + VshValue4 + (18 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(15 * VscValue1 / VscValue, "0") & "))"
            ' "_c" follows the last point of the line command.
            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / VscValue + VshValue4 + (42 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(15 * VscValue1 / VscValue, "0") & ")) _c" & UkString
            UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(7).Text & Chr(34) & " )" & UkString

            UlString = UlString & Chr(34) & "_text" & Chr(34)

            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / VscValue + VshValue4 + (20 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(17 * VscValue1 / VscValue, "0") & "))"
            ' Text1(19) is borrowed: the VynTable value is put in it, tex() is run, the resulting
            ' text is printed and the old text is restored, so the box looks unchanged afterwards.
            Dim s As String
            s = Text1(19).Text
            Text1(19).Text = Str(VynTable(CfIndex))
            tex()
            ' The printed value is whatever tex() leaves in Text1(19), not the raw VynTable
            ' number.
            UlString = UlString & " " & Chr(34) & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & Text1(19).Text & Chr(34) & UkString
            Text1(19).Text = s
        End If

        ' Removes the last two characters appended and closes with " )" the (command form opened
        ' at the start, ending the line with vbCrLf.
        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
        UlString = UlString & usselt2 & UkString
        ' Linetype and weight for the title come from acad.Combo1(1) and acad.Text2(1).
        UlString = UlString & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(1).Text & Chr(34) & ")" & UkString

        UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(1).Text & Chr(34) & " )" & UkString
        UlString = UlString & "(command" & UkString
        UlString = UlString & Chr(34) & "_text" & Chr(34)

        ' The title sits 70 scaled units above HTable and is shifted 8 scaled units left of
        ' mid-width.
        UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / 2 / VscValue + VshValue4 - (8 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(HTable(CfIndex, 1) / VscValue + (70 * VscValue1 / VscValue), "0") & "))"
        ' Title text is "n -n" with n = CfIndex-ilsp1+1, so ilsp1=3 and CfIndex=5 give " 3 - 3".
        ' Its height is fixed at 7 scaled units.
        UlString = UlString & " " & Chr(34) & Str(7 * VscValue1 / VscValue) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & Str(CShort(CfIndex - ilsp1 + 1)) & " -" & Str(CShort(CfIndex - ilsp1 + 1)) & Chr(34) & UkString

        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
        UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(9).Text & Chr(34) & " )" & UkString
        UlString = UlString & usselt3 & UkString

        ' Opens the (command form for the offset leader, axis, circle and offset dimension that
        ' follow.
        UlString = UlString & "(command" & UkString

        Dim nomn As Short
        Dim nom As String
        Dim h1 As String
        Dim i1 As Short
        Dim txt As String

        ' j is reused as a parser state: 0 before the first "/", 1 collecting nom, 2 collecting h1
        ' to the end.
        j = 0
        nom = ""
        h1 = ""
        ' With _columnX 1 the offset text comes from Text1(21), otherwise from Text1(18).
        If _columnX = 1 Then
            txt = Text1(21).Text
        Else
            txt = Text1(18).Text

        End If
        ' For "-150/3/B" the loop gives nom "3" and h1 "B". Text without "/" leaves both empty,
        ' and any further "/" after the second one is kept in h1.
        For i = 1 To Len(txt)

            If j = 0 And Mid(txt, i, 1) <> "/" Then
                j = 0

            ElseIf j = 0 And Mid(txt, i, 1) = "/" Then
                j = 1
            ElseIf j = 1 And Mid(txt, i, 1) <> "/" Then

                nom = nom & Mid(txt, i, 1)
                j = 1

            ElseIf j = 1 And Mid(txt, i, 1) = "/" Then
                j = 2
            ElseIf j = 2 Then

                h1 = h1 & Mid(txt, i, 1)

            End If
        Next
        i1 = 0

        ' Val stops at the first "/", so "-150/3/B" gives -150, and with VscValue=25 vsho11
        ' becomes -6.
        If _columnX = 0 Then
            vsho11 = Val(Text1(18).Text) / VscValue

        Else
            vsho11 = Val(Text1(21).Text) / VscValue

        End If

        ' i1 sets the side of the leader landing: 1 (to the left) when the offset is zero or
        ' negative, -1 (to the right) when it is positive.
        If vsho11 <= 0 Then

            i1 = 1
            j = 1
        Else
            i1 = -1
            j = 0
        End If

        ' The h1 text is drawn as a leader annotation only when the third field is present.
        If h1 <> "" Then

            UlString = UlString & Chr(34) & "_leader" & Chr(34)

            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / 2 / VscValue + vsho11 + VshValue4, "0") & ") (+ y1 " & Format(-22 * VscValue1 / VscValue, "0") & "))"
            ' The landing is 10*i1 scaled units from the leader start; with vsho11=-6, i1=1 and
            ' VscValue1/VscValue=1/25, it lies 0.4 units further left.
            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / 2 / VscValue + vsho11 - (10 * i1) * VscValue1 / VscValue + VshValue4, "0") & ") (+ y1 " & Format(-25 * VscValue1 / VscValue, "0") & ")) " & Chr(34) & "_a" & Chr(34) & " " & Chr(34) & h1 & Chr(34) & " " & Chr(34) & Chr(34) & UkString
        End If

        ' The axis uses acad.Combo1(0) and acad.Text2(0), drawn from 5 scaled units above HTable
        ' down to -30 at mid-width.
        UlString = UlString & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(0).Text & Chr(34) & ")" & UkString
        UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(0).Text & Chr(34) & " )" & UkString
        UlString = UlString & usselt1 & UkString
        UlString = UlString & Chr(34) & "_line" & Chr(34)

        UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / 2 / VscValue + VshValue4, "0") & ") (+ y1 " & Format(HTable(CfIndex, 1) / VscValue + (5 * VscValue1 / VscValue), "0") & "))"

        UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / 2 / VscValue + VshValue4, "0") & ") (+ y1 " & Format(-30 * VscValue1 / VscValue, "0") & ")) _c" & UkString

        UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(0).Text & Chr(34) & " )" & UkString
        UlString = UlString & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(1).Text & Chr(34) & ")" & UkString

        UlString = UlString & usselt1 & UkString

        ' Only a non-empty middle field draws a circle of radius 6 scaled units with that number
        ' inside, centred on the shifted axis.
        If nom <> "" Then

            UlString = UlString & Chr(34) & "_circle" & Chr(34)

            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / 2 / VscValue + vsho11 + VshValue4, "0") & ") (+ y1 " & Format(-36 * VscValue1 / VscValue, "0") & ")) " & Format(6 * VscValue1 / VscValue, "0") & UkString

            ' Shifts the text left by 1, 3 or 5 scaled units for 1, 2 or 3+ characters, so it
            ' starts near the circle centre. nomn is always set here because nom is not empty.
            If Len(nom) = 1 Then
                nomn = 1
            End If

            If Len(nom) = 2 Then
                nomn = 3
            End If

            If Len(nom) >= 3 Then
                nomn = 5
            End If

            UlString = UlString & Chr(34) & "_text" & Chr(34)

            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / 2 / VscValue + vsho11 - (nomn * VscValue1 / VscValue) + VshValue4, "0") & ") (+ y1 " & Format(-39 * VscValue1 / VscValue, "0") & "))"

            ' The number's height is fixed at 5 scaled units, smaller than the title's 7.
            UlString = UlString & " " & Chr(34) & Str(5 * VscValue1 / VscValue) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & nom & Chr(34) & UkString
        End If

        ' A non-zero offset adds a short mark line at the shifted position and a dimension from
        ' the section centre to it. With a zero offset the circle stays on the axis and neither is
        ' drawn.
        If vsho11 <> 0 Then

            UlString = UlString & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(0).Text & Chr(34) & ")" & UkString
            UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(0).Text & Chr(34) & " )" & UkString

            UlString = UlString & usselt1 & UkString
            UlString = UlString & Chr(34) & "_line" & Chr(34)

            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / 2 / VscValue + vsho11 + VshValue4, "0") & ") (+ y1 " & Format(-20 * VscValue1 / VscValue, "0") & "))"

            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / 2 / VscValue + vsho11 + VshValue4, "0") & ") (+ y1 " & Format(-30 * VscValue1 / VscValue, "0") & ")) _c" & UkString
            UlString = UlString & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(1).Text & Chr(34) & ")" & UkString

            UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(8).Text & Chr(34) & " )" & UkString

            UlString = UlString & usselt1 & UkString

            UlString = UlString & Chr(34) & "_dimlinear" & Chr(34)

            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / 2 / VscValue + VshValue4, "0") & ") (+ y1 " & Format(-22 * VscValue1 / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / 2 / VscValue + vsho11 + VshValue4, "0") & ") (+ y1 " & Format(-22 * VscValue1 / VscValue, "0") & "))"
            ' The dimension line sits at y -25, halfway between the centre and the offset; in the
            ' -6 example that is x at mid-width minus 3.
            UlString = UlString & " (list (+ x1 " & Format(SxTable(CfIndex, 1) / 2 / VscValue + vsho11 / 2 + VshValue4, "0") & ") (+ y1 " & Format(-25 * VscValue1 / VscValue, "0") & "))" & UkString
        End If

    End Sub
End Class
