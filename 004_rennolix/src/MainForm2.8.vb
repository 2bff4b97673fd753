' Generates an AutoLISP script, appended to UlString, that has AutoCAD draw a pile-cap (ростверк)
' specification table and then a steel consumption table. The header is written once, followed by
' one 8-unit row per item: embedded items, bolts, sheets, main, distribution and temporary bars,
' concrete, grout, preparation and coating. Each row is a run of _text arguments inside an open
' (command form; the form is closed and then followed by ul1, which rules the row and opens the
' next form. Bar masses are summed per diameter into _quantityValues as rows are built, and those
' sums fill the second table. poiskm_2 must set ipoi and priss must set _secondSegment before the
' sections that read sros for them.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support

Partial Friend Class MainForm2
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Builds the whole script in one pass and appends it to UlString without clearing it first, so
    ''' whatever the caller left in the buffer stays in front. Along the way it clears and refills
    ''' Combo6, sets consumed CarTable2 entries to zero and uses _pendingCommands as a scratch row
    ''' buffer. It returns early whenever poiskm_2 leaves ipoi at -1, and UlString then holds only
    ''' the part built so far.
    ''' </summary>
    Private Sub rashod()
        Dim d As Single
        Dim kod1, kod2 As Short
        Dim k4 As Short
        Dim t_ As String
        Dim diametr As String
        Dim cold_ As Single
        Dim rassst As Single
        Dim mark38 As String
        Dim dl3, dl4 As Single
        Dim dli_f As Short
        Dim dlin_f As Single
        Dim pom, pom1, pom2, pom3, pom4, pom5 As Short
        Dim obozn, obozn1 As String
        Dim ul1 As String
        Dim p_kp As Single
        Dim y, y1 As Single
        Dim i, i1 As Short
        Dim ikol As Short
        Dim dlina As Single
        Dim num As String
        Dim m_st, m_st1 As String
        Dim k, k1 As Short
        Dim z, z1 As Short
        Dim sht As Short
        Dim pom11 As Short
        Dim dlinatek As Short
        ' Six slots, one per bar mark group, each hold a finished row text (vybm37 for slot 1,
        ' mk_2 to mk_6 for the rest), its summed count (kol_vo_st_n), its position number
        ' (kol_vo_mar_n) and its total mass (dl_n). Later groups read earlier slots to merge rows
        ' that share a position, and the output stage prints each slot at most once.
        Dim vybm37, mk_2, mk_3, mk_4, mk_5, mk_6 As String
        Dim kol_vo_st_1, kol_vo_st_2, kol_vo_st_3, kol_vo_st_4, kol_vo_st_5, kol_vo_st_6 As Short
        Dim kol_vo_mar_1, kol_vo_mar_2, kol_vo_mar_3, kol_vo_mar_4, kol_vo_mar_5, kol_vo_mar_6 As Short
        Dim dl_1, dl_2, dl_3, dl_4, dl_5, dl_6 As Single
        ' _quantityValues accumulates mass per diameter for the steel table. Slots 1 to 14 hold
        ' the class chosen in m_ar1 for diameters 6 to 40, and slots 15 to 18 hold A240 for
        ' diameters 6, 8, 10 and 12. Index 0 is not reset here, and the table never prints it.
        For k = 1 To 18
            _quantityValues(k) = 0
        Next k
        ' Combo6 receives the position of each temporary bar row written later in this call.
        Combo6.Items.Clear()

        '--- рисовка шапки спецификации ---
        ul1 = ul1 + "(command ""_-lweight"" """ + acad.Text2(12).Text + """ )" + UkString
        ' ul1 is the row-closing snippet appended after every row. Starting at the right edge, it
        ' draws seven 8-unit verticals and steps x1 left by 20, 15, 10, 65, 60 and 15 (185 in all,
        ' the header's column widths). It then lowers y1 by 8, draws the 185-long bottom rule back
        ' to the right and restores x1.
        ul1 = ul1 + "(command ""_line"" xy1 ""@0,-8"" _c)" + UkString
        ul1 = ul1 + "( setq x1  (- x1 20))" + UkString
        ul1 = ul1 + "(setq xy1 (list x1 y1))" + UkString

        ul1 = ul1 + "(command ""_line"" xy1 ""@0,-8"" _c)" + UkString
        ul1 = ul1 + "( setq x1  (- x1 15))" + UkString
        ul1 = ul1 + "(setq xy1 (list x1 y1))" + UkString

        ul1 = ul1 + "(command ""_line"" xy1 ""@0,-8"" _c)" + UkString
        ul1 = ul1 + "( setq x1  (- x1 10))" + UkString
        ul1 = ul1 + "(setq xy1 (list x1 y1))" + UkString

        ul1 = ul1 + "(command ""_line"" xy1 ""@0,-8"" _c)" + UkString
        ul1 = ul1 + "( setq x1  (- x1 65))" + UkString
        ul1 = ul1 + "(setq xy1 (list x1 y1))" + UkString

        ul1 = ul1 + "(command ""_line"" xy1 ""@0,-8"" _c)" + UkString
        ul1 = ul1 + "( setq x1  (- x1 60))" + UkString
        ul1 = ul1 + "(setq xy1 (list x1 y1))" + UkString

        ul1 = ul1 + "(command ""_line"" xy1 ""@0,-8"" _c)" + UkString
        ul1 = ul1 + "( setq x1  (- x1 15))" + UkString
        ul1 = ul1 + "(setq xy1 (list x1 y1))" + UkString

        ul1 = ul1 + "(command ""_line"" xy1 ""@0,-8"" _c)" + UkString

        ul1 = ul1 + "(command ""_-lweight"" """ + acad.Text2(13).Text + """ )" + UkString
        ul1 = ul1 + "( setq y1  (- y1 8))" + UkString
        ul1 = ul1 + "(setq xy1 (list x1 y1))" + UkString
        ul1 = ul1 + "(command ""_line"" xy1 ""@185,0"" _c)" + UkString
        ul1 = ul1 + "( setq x1  (+ x1 185))" + UkString
        ul1 = ul1 + "(setq xy1 (list x1 y1))" + UkString

        ul1 = ul1 + "(command ""_-lweight"" """ + acad.Text2(14).Text + """ )" + UkString
        ' ul1 ends inside an open (command, so the next row's _text arguments are appended
        ' straight after it. Every row must therefore be closed with the trim-and-" )" step before
        ' ul1 is appended again.
        ul1 = ul1 + "(command" + UkString

        ' The header asks the user for the table's top-right corner. Every later coordinate in the
        ' specification is an offset from the x1 and y1 read from that point.
        UlString = UlString + "(command ""_-lweight"" """ + acad.Text2(5).Text + """ )" + UkString
        UlString = UlString + usselt3 + UkString
        UlString = UlString + "(setvar ""pickbox"" x2 )" + UkString
        UlString = UlString + "( setq xy1 ( getpoint ""Укажите правый верхний угол таблицы спецификации :"" ))" + UkString
        UlString = UlString + "( setq x1  ( car xy1))" + UkString
        UlString = UlString + "( setq y1  ( cadr xy1))" + UkString
        ' The title is 15 above the corner at height 7. The column headings sit 9 below it, with
        ' two-line headings at 6 and 12. Body rows later use the x offsets -182, -165, -106, -42,
        ' -35 and -18 for position, designation, name, quantity, unit mass and total.
        UlString = UlString + "(command ""_text"" (list (- x1 113) (+ y1 15)) ""7"" ""0"" ""Спецификация"")" + UkString
        UlString = UlString + "(command ""_-lweight"" """ + acad.Text2(14).Text + """ )" + UkString
        UlString = UlString + "(command ""_text"" (list (- x1 182) (- y1 9)) ""3.5"" ""0"" ""Поз."")" + UkString
        UlString = UlString + "(command ""_text"" (list (- x1 155) (- y1 9)) ""3.5"" ""0"" ""Обозначение"")" + UkString
        UlString = UlString + "(command ""_text"" (list (- x1 97) (- y1 9)) ""3.5"" ""0"" ""Наименование"")" + UkString
        UlString = UlString + "(command ""_text"" (list (- x1 44) (- y1 9)) ""3.5"" ""0"" ""Кол."")" + UkString
        UlString = UlString + "(command ""_text"" (list (- x1 34) (- y1 6)) ""3.5"" ""0"" ""Масса"")" + UkString
        UlString = UlString + "(command ""_text"" (list (- x1 34) (- y1 12)) ""3.5"" ""0"" ""ед.,кг"")" + UkString
        UlString = UlString + "(command ""_text"" (list (- x1 17) (- y1 6)) ""3.5"" ""0"" ""Приме-"")" + UkString
        UlString = UlString + "(command ""_text"" (list (- x1 17) (- y1 12)) ""3.5"" ""0"" ""чание"")" + UkString
        UlString = UlString + "(command ""_-lweight"" """ + acad.Text2(12).Text + """ )" + UkString
        ' One _line call draws the 15-unit-high header. It runs along the top edge to the left,
        ' then, for each column width (15, 60, 65, 10, 15, 20), draws a vertical down, across and
        ' back up. y1 then moves 15 down so the first body row starts under the header.
        UlString = UlString + "(command ""_line"" xy1 ""@-185,0"" ""@0,-15"" ""@15,0"" ""@0,15"" ""@0,-15"" ""@60,0"" ""@0,15"" ""@0,-15""" +
            "  ""@65,0"" ""@0,15"" ""@0,-15""  ""@10,0"" ""@0,15"" ""@0,-15""  ""@15,0"" ""@0,15"" ""@0,-15""  ""@20,0"" ""@0,15"" ""@0,-15"" _c)" + UkString
        UlString = UlString + "( setq y1  (- y1 15))" + UkString
        UlString = UlString + "(setq xy1 (list x1 y1))" + UkString
        ' Opens the form that the first body row's arguments go into.
        UlString = UlString + "(command" + UkString
        '--- КОНЕЦ рисовки шапки спецификации ---

        '--- рисовка изделий закладных ---
        UlString = UlString + "(setvar ""celtype"" """ + acad.Combo1(1).Text + """)" + UkString
        ' The first body row is the mark name from Combo1, underlined by a line from -100 to -55,
        ' 6 below the row top.
        UlString = UlString + "(command ""_-lweight"" """ + acad.Text2(1).Text + """ )" + UkString
        UlString = UlString + """_line"""
        UlString = UlString + " (list (+ x1 " + Format(-100, "0") + ") (+ y1 " + Format(-6, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(-55, "0") + ") (+ y1 " + Format(-6, "0") + ")) _c" + UkString
        UlString = UlString + """_text"""
        UlString = UlString + " (list (+ x1 " + Format(-83, "0") + ") (+ y1 " + Format(-5, "0") + "))"
        UlString = UlString + " ""3.5"" ""0"" """ + Combo1.Text + """" + UkString

        UlString = UlString + "(command ""_-lweight"" """ + acad.Text2(12).Text + """ )" + UkString

        ' Closing pattern used for every row. The last two characters of the buffer are cut off, "
        ' )" plus vbCrLf closes the open (command, and ul1 rules the row and opens the next one.
        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) + " )" + vbCrLf
        UlString = UlString + ul1
        ' "Изделия закладные" gets its own row directly under the mark row.
        UlString = UlString + """_text"""
        UlString = UlString + " (list (+ x1 " + Format(-100, "0") + ") (+ y1 " + Format(-5, "0") + "))"
        UlString = UlString + " ""3.5"" ""0"" ""Изделия закладные""" + UkString
        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) + " )" + vbCrLf
        UlString = UlString + ul1

        ' obozn takes its text from whichever m_ar1 item (1 to 5) is checked. If several are
        ' checked, the highest index wins; if none is, obozn stays empty. It appears in the main
        ' bar names and in the steel table's class header.
        For k = 1 To 5
            If m_ar1(k).Checked = True Then obozn = m_ar1(k).Text
        Next k

        ' obozn1 collects a separate block for the embedded item: its underlined "КР" row, a hook
        ' row and a plate row. It is appended to UlString only after the material rows, so these
        ' rows end the specification.
        obozn1 = ""
        ' CarTable7(CfIndex, 1) is the embedded item's position number. A value of zero or less
        ' skips both embedded sections.
        If CarTable7(CfIndex, 1) > 0 Then
            ' Looks for the Combo8 item whose last four characters read as that position. Exit For
            ' leaves k at the 1-based match, which becomes the number after "КР"; with no match, k
            ' ends at Items.Count + 1.
            For k = 1 To Combo8.Items.Count
                If CarTable7(CfIndex, 1) = Val(Microsoft.VisualBasic.Right(VB6.GetItemString(Combo8, k - 1), 4)) Then Exit For
            Next k

            obozn1 = obozn1 + "(setvar ""celtype"" """ + acad.Combo1(1).Text + """)" + UkString
            obozn1 = obozn1 + "(command ""_-lweight"" """ + acad.Text2(1).Text + """ )" + UkString
            obozn1 = obozn1 + """_line"""
            obozn1 = obozn1 + " (list (+ x1 " + Format(-100, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            obozn1 = obozn1 + " (list (+ x1 " + Format(-55, "0") + ") (+ y1 " + Format(-6, "0") + ")) _c" + UkString
            obozn1 = obozn1 + """_text"""
            obozn1 = obozn1 + " (list (+ x1 " + Format(-83, "0") + ") (+ y1 " + Format(-5, "0") + "))"
            obozn1 = obozn1 + " ""3.5"" ""0"" ""КР" + Format(k, "0") + """" + UkString

            obozn1 = obozn1 + "(command ""_-lweight"" ""0"" )" + UkString

            obozn1 = Microsoft.VisualBasic.Left(obozn1, Len(obozn1) - 2) + " )" + vbCrLf
            obozn1 = obozn1 + ul1


            '--- рисовка Горки ---
            pom11 = CarTable7(CfIndex, 5)
            ' Hook row: the quantity is CarTable7(..., 5) and the position is the item position +
            ' 2. The length is CarTable7(..., 4) cut down to tens, plus 40. For example, 1234
            ' gives Int(123.4) = 123, so 1230 + 40 = 1270.
            dlinatek = Int(CarTable7(CfIndex, 4) / 10) * 10 + 40
            pom2 = CarTable7(CfIndex, 1) + 2

            obozn1 = obozn1 + """_text"""
            obozn1 = obozn1 + " (list (+ x1 " + Format(-182, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            ' Str$ puts a leading space before a positive number, so position texts written this
            ' way start with a blank.
            obozn1 = obozn1 + " ""3.5"" ""0"" """ + Str$(pom2) + """" + UkString
            obozn1 = obozn1 + """_text"""
            obozn1 = obozn1 + " (list (+ x1 " + Format(-165, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            obozn1 = obozn1 + " ""3.5"" ""0"" ""ГОСТ 34028-2016""" + UkString
            obozn1 = obozn1 + """_text"""
            obozn1 = obozn1 + " (list (+ x1 " + Format(-106, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            ' The name reads diameter, "-", obozn, then "  l=" and the length, e.g. "12-" + obozn
            ' + "  l=1270".
            obozn1 = obozn1 + " ""3.5"" ""0"" """ + Format(CarTable7(CfIndex, 6), "0") + "-" + obozn + "  l=" + Format(dlinatek, "0") + """" + UkString
            obozn1 = obozn1 + """_text"""
            obozn1 = obozn1 + " (list (+ x1 " + Format(-42, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            obozn1 = obozn1 + " ""3.5"" ""0"" """ + Format(pom11, "0") + """" + UkString

            obozn1 = obozn1 + """_text"""
            obozn1 = obozn1 + " (list (+ x1 " + Format(-35, "0") + ") (+ y1 " + Format(-6, "0") + "))"

            ' dlin_f is the mass per metre of bar for the diameter in CarTable7(..., 6). dli_f is
            ' its _quantityValues slot: 4 for diameter 12, 6 for 16. Any other diameter leaves
            ' both at 0 here.
            If CarTable7(CfIndex, 6) = 12 Then dlin_f = 0.888 : dli_f = 4
            If CarTable7(CfIndex, 6) = 16 Then dlin_f = 1.578 : dli_f = 6

            ' Unit mass is dlin_f × length / 1000. For diameter 12 and length 1270 that is 0.888 ×
            ' 1.27 = 1.12776, shown as 1.128 under "0.00#". With 4 pieces, the total of 4.51104
            ' shows as 4.51 under "0.0#".
            obozn1 = obozn1 + " ""3.5"" ""0"" "" " + Format(dlin_f * dlinatek / 1000, "0.00#") + """" + UkString
            obozn1 = obozn1 + """_text"""
            obozn1 = obozn1 + " (list (+ x1 " + Format(-18, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            obozn1 = obozn1 + " ""3.5"" ""0"" "" " + Format(pom11 * dlin_f * dlinatek / 1000, "0.0#") + """" + UkString
            ' dl4 starts the mass of one embedded item. The plate row adds to it, and it is
            ' printed later as the unit mass of the "КР" row.
            dl3 = pom11 * dlin_f * dlinatek / 1000
            dl4 = dl3

            obozn1 = Microsoft.VisualBasic.Left(obozn1, Len(obozn1) - 2) + " )" + vbCrLf
            obozn1 = obozn1 + ul1

            ' The steel table counts the hook mass for every embedded item, so dl3 is multiplied
            ' by the item count CarTable7(..., 7).
            _quantityValues(dli_f) = _quantityValues(dli_f) + dl3 * CarTable7(CfIndex, 7)

            '--- рисовка Пластины
            pom11 = CarTable7(CfIndex, 3)
            ' Plate row: the bar is fixed as 8-A240 at 0.395 per metre and counted in slot 16
            ' (A240, diameter 8). The quantity is CarTable7(..., 3), the length CarTable7(..., 2),
            ' and the position the item position + 3.
            pom2 = CarTable7(CfIndex, 1) + 3
            obozn1 = obozn1 + """_text"""
            obozn1 = obozn1 + " (list (+ x1 " + Format(-182, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            obozn1 = obozn1 + " ""3.5"" ""0"" """ + Str$(pom2) + """" + UkString
            obozn1 = obozn1 + """_text"""
            obozn1 = obozn1 + " (list (+ x1 " + Format(-165, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            obozn1 = obozn1 + " ""3.5"" ""0"" ""ГОСТ 34028-2016""" + UkString
            obozn1 = obozn1 + """_text"""
            obozn1 = obozn1 + " (list (+ x1 " + Format(-106, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            obozn1 = obozn1 + " ""3.5"" ""0"" ""8-A240  l=" + Format(CarTable7(CfIndex, 2), "0") + """" + UkString
            obozn1 = obozn1 + """_text"""
            obozn1 = obozn1 + " (list (+ x1 " + Format(-42, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            obozn1 = obozn1 + " ""3.5"" ""0"" """ + Format(pom11, "0") + """" + UkString
            obozn1 = obozn1 + """_text"""
            obozn1 = obozn1 + " (list (+ x1 " + Format(-35, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            dlin_f = 0.395 : dli_f = 16

            obozn1 = obozn1 + " ""3.5"" ""0"" "" " + Format(dlin_f * CarTable7(CfIndex, 2) / 1000, "0.00#") + """" + UkString
            obozn1 = obozn1 + """_text"""
            obozn1 = obozn1 + " (list (+ x1 " + Format(-18, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            obozn1 = obozn1 + " ""3.5"" ""0"" "" " + Format(pom11 * dlin_f * CarTable7(CfIndex, 2) / 1000, "0.0#") + """" + UkString
            dl3 = pom11 * dlin_f * CarTable7(CfIndex, 2) / 1000
            ' dl4 now holds the hooks plus the plates of one embedded item.
            dl4 = dl4 + dl3

            obozn1 = Microsoft.VisualBasic.Left(obozn1, Len(obozn1) - 2) + " )" + vbCrLf
            obozn1 = obozn1 + ul1

            _quantityValues(dli_f) = _quantityValues(dli_f) + dl3 * CarTable7(CfIndex, 7)
            '--- КОНЕЦ рисовки Пластины

        End If
        '--- КОНЕЦ рисовки изделий закладных

        sht = 0
        ' Bolt rows. Each of the 6 × 24 CbvTable entries for this configuration is a position
        ' number. Consecutive equal positions merge into one row whose count grows by 2 per entry.
        ' sht is the running count and pom the position of the current run.
        pom = 0
        _pendingCommands = ""
        For z = 1 To 6
            For k = 1 To 48 Step 2
                ' On the very first entry, pom is seeded with that entry's position, so it is not
                ' seen as a change. k / 2 + 0.5 maps the odd k values 1, 3, ..., 47 to indices 1
                ' to 24.
                If z = 1 And k = 1 Then pom = CbvTable(CfIndex, z, k / 2 + 0.5)
                ' A zero entry jumps to the loop end and leaves sht, pom and the pending row
                ' untouched, so a zero between two equal positions does not split their run.
                If CbvTable(CfIndex, z, k / 2 + 0.5) = 0 Then GoTo 1001
                If z = 1 And k = 1 Then
                    sht = 2
                Else
                    ' Same position as the current run: the count rises by 2 and the half-built
                    ' row is discarded so it is rebuilt below with the new count. Example:
                    ' positions 5, 5, 7 give a row "5" with 4 pieces, flushed when 7 arrives, then
                    ' a row "7" with 2.
                    If pom = CbvTable(CfIndex, z, k / 2 + 0.5) Then
                        sht = sht + 2
                        _pendingCommands = ""
                    End If
                    ' A new position flushes the finished row of the previous run into UlString
                    ' and starts a new run of 2.
                    If pom <> CbvTable(CfIndex, z, k / 2 + 0.5) Then
                        sht = 2
                        pom = CbvTable(CfIndex, z, k / 2 + 0.5)
                        UlString = UlString + _pendingCommands
                        _pendingCommands = ""
                    End If
                End If
                '--- рисование ШПИЛЬКИ ---
                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-182, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Str$(CbvTable(CfIndex, z, k / 2 + 0.5)) + """" + UkString
                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-165, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" ""ГОСТ 24379.1-2012""" + UkString

                ' The position and standard texts are closed into their own (command call, and a
                ' new (command is opened for the name and numbers of the same row. ul1 follows
                ' only after the masses.
                _pendingCommands = Microsoft.VisualBasic.Left(_pendingCommands, Len(_pendingCommands) - 2) + " )" + vbCrLf


                _pendingCommands = _pendingCommands + "(command" + UkString

                ' The bolt's size code comes from VbmTable for k up to 23. Beyond that it comes
                ' from VbmTable1, where (k - 24) / 2 + 0.5 maps k 25 to 47 to indices 1 to 12. A
                ' code of 0 or more selects type 1.1; a negative code selects type 2.x by its
                ' absolute value.
                If k < 25 Then _shortCounterA = VbmTable(CfIndex, z, k / 2 + 0.5) Else _shortCounterA = VbmTable1(CfIndex, z, (k - 24) / 2 + 0.5)
                If _shortCounterA >= 0 Then
                    ' Codes 1 to 8 give thread diameters 12 to 48 and code 0 gives "?". A code
                    ' outside these cases leaves _memoText from the previous bolt.
                    Select Case _shortCounterA
                        Case 0
                            _memoText = "?"
                        Case 1
                            _memoText = "12"
                        Case 2
                            _memoText = "16"
                        Case 3
                            _memoText = "20"
                        Case 4
                            _memoText = "24"
                        Case 5
                            _memoText = "30"
                        Case 6
                            _memoText = "36"
                        Case 7
                            _memoText = "42"
                        Case 8
                            _memoText = "48"
                    End Select

                    mark38 = ""
                    If _memoText <> "?" Then
                        ' The steel grade code is stored 12 entries after the size code. Codes up
                        ' to 6 use the text of BarMenuItems(code) up to its first "(", with a
                        ' leading space. Codes 7, 8 and 9 give C245, C255 and C355, followed by
                        ' "-" and the m_kategor value when that is above zero, then a space.
                        If k < 25 Then _boltCode = VbmTable(CfIndex, z, Fix(k / 2 + 0.5) + 12) Else _boltCode = VbmTable1(CfIndex, z, Fix((k - 24) / 2 + 0.5) + 12)
                        If _boltCode <= 6 Then
                            mark38 = BarMenuItems(_boltCode).Text : mark38 = " " + Microsoft.VisualBasic.Left(mark38, InStr(1, mark38, "(") - 1)
                        Else
                            If _boltCode = 7 Then mark38 = " C245"
                            If _boltCode = 8 Then mark38 = " C255"
                            If _boltCode = 9 Then mark38 = " C355"
                            If Val(m_kategor.Text) > 0 Then mark38 = mark38 + "-" + Format(Val(m_kategor.Text), "0") + " " Else mark38 = mark38 + " "
                        End If

                    End If
                    _pendingCommands = _pendingCommands + """_text"""
                    _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-109, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                    ' VbTable stores two entries per bolt: entry k is the length used in the name,
                    ' and entry k + 1 is the unit mass used below.
                    _pendingCommands = _pendingCommands + " ""3.5"" ""0"" ""Болт 1.1.М" + _memoText + "x" + Format(VbTable(CfIndex, z, k), "0") + mark38 + """" + UkString
                Else

                    If k < 25 Then _shortCounterA = VbmTable(CfIndex, z, k / 2 + 0.5) Else _shortCounterA = VbmTable1(CfIndex, z, (k - 24) / 2 + 0.5)
                    ' Negative codes use the wider 2.x list, where absolute values 1 to 16 map to
                    ' diameters 16 to 140.
                    Select Case Math.Abs(_shortCounterA)
                        Case 0
                            _memoText = "?"
                        Case 1
                            _memoText = "16"
                        Case 2
                            _memoText = "20"
                        Case 3
                            _memoText = "24"
                        Case 4
                            _memoText = "30"
                        Case 5
                            _memoText = "36"
                        Case 6
                            _memoText = "42"
                        Case 7
                            _memoText = "48"
                        Case 8
                            _memoText = "56"
                        Case 9
                            _memoText = "64"
                        Case 10
                            _memoText = "72"
                        Case 11
                            _memoText = "80"
                        Case 12
                            _memoText = "90"
                        Case 13
                            _memoText = "100"
                        Case 14
                            _memoText = "110"
                        Case 15
                            _memoText = "125"
                        Case 16
                            _memoText = "140"
                    End Select
                    If _memoText <> "?" Then
                        If k < 25 Then _boltCode = VbmTable(CfIndex, z, Fix(k / 2 + 0.5) + 12) Else _boltCode = VbmTable1(CfIndex, z, Fix((k - 24) / 2 + 0.5) + 12)

                        If _boltCode <= 6 Then
                            mark38 = BarMenuItems(_boltCode).Text : mark38 = " " + Microsoft.VisualBasic.Left(mark38, InStr(1, mark38, "(") - 1)
                        Else
                            If _boltCode = 7 Then mark38 = " C245"
                            If _boltCode = 8 Then mark38 = " C255"
                            If _boltCode = 9 Then mark38 = " C355"
                            If Val(m_kategor.Text) > 0 Then mark38 = mark38 + "-" + Format(Val(m_kategor.Text), "0") + " " Else mark38 = mark38 + " "
                        End If

                    End If

                    _pendingCommands = _pendingCommands + """_text"""
                    _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-109, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                    If k < 25 Then _shortCounterA = VbmTable(CfIndex, z, k / 2 + 0.5) Else _shortCounterA = VbmTable1(CfIndex, z, (k - 24) / 2 + 0.5)

                    ' The subtype follows the absolute code: up to 7 (M16 to M48) is 2.1, and 8 to
                    ' 12 (M56 to M90) is 2.2. Higher codes give 2.3, which carries the fixed grade
                    ' "Вст3пс2" instead of mark38.
                    If Math.Abs(_shortCounterA) <= 7 Then
                        _pendingCommands = _pendingCommands + " ""3.5"" ""0"" ""Болт 2.1.М" + _memoText + "x" + Format(VbTable(CfIndex, z, k), "0") + mark38 + """" + UkString
                    Else
                        If Math.Abs(_shortCounterA) <= 12 Then
                            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" ""Болт 2.2.М" + _memoText + "x" + Format(VbTable(CfIndex, z, k), "0") + mark38 + """" + UkString
                        Else
                            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" ""Болт 2.3.М" + _memoText + "x" + Format(VbTable(CfIndex, z, k), "0") + " Вст3пс2""" + UkString
                        End If
                    End If
                End If


                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-42, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                ' Count, unit mass and total mass, where total = VbTable(k + 1) × sht; for example
                ' 0.85 × 4 = 3.4. Bolt masses are not added to _quantityValues, so they do not
                ' appear in the steel table.
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Format(sht, "0") + """" + UkString
                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-34, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Format(VbTable(CfIndex, z, k + 1), "0.0##") + """" + UkString
                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-18, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Format(VbTable(CfIndex, z, k + 1) * sht, "0.0##") + """" + UkString
                _pendingCommands = Microsoft.VisualBasic.Left(_pendingCommands, Len(_pendingCommands) - 2) + " )" + vbCrLf
                _pendingCommands = _pendingCommands + ul1

1001:
            Next k
        Next z
        ' Flushes the last run, which no later change of position would have written.
        UlString = UlString + _pendingCommands
        _pendingCommands = ""

        ' Sheet rows: each non-zero CshvTable entry (6 × 2) becomes its own row named "Лист", with
        ' quantity 1 and mass "?". Equal positions are not merged here.
        For k = 1 To 6
            For z1 = 1 To 2
                If CshvTable(CfIndex, k, z1) <> 0 Then
                    rassst = rassst - 9

                    UlString = UlString + """_text"""
                    UlString = UlString + " (list (+ x1 " + Format(-182, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                    UlString = UlString + " ""3.5"" ""0"" """ + Str$(CshvTable(CfIndex, k, z1)) + """" + UkString
                    UlString = UlString + """_text"""
                    UlString = UlString + " (list (+ x1 " + Format(-165, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                    UlString = UlString + " ""3.5"" ""0"" ""Лист""" + UkString
                    UlString = UlString + """_text"""
                    UlString = UlString + " (list (+ x1 " + Format(-106, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                    UlString = UlString + " ""3.5"" ""0"" ""МН""" + UkString
                    UlString = UlString + """_text"""
                    UlString = UlString + " (list (+ x1 " + Format(-42, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                    UlString = UlString + " ""3.5"" ""0"" ""1""" + UkString
                    UlString = UlString + """_text"""
                    UlString = UlString + " (list (+ x1 " + Format(-32, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                    UlString = UlString + " ""3.5"" ""0"" ""?""" + UkString

                    UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) + " )" + vbCrLf
                    UlString = UlString + ul1
                End If
            Next z1
        Next k
        ' "Детали" gets a row of its own, after the bolt and sheet rows and before the bar rows
        ' that follow.
        UlString = UlString + """_text"""
        UlString = UlString + " (list (+ x1 " + Format(-88, "0") + ") (+ y1 " + Format(-5, "0") + "))"
        UlString = UlString + " ""3.5"" ""0"" ""Детали""" + UkString

        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) + " )" + vbCrLf
        UlString = UlString + ul1
        '--- КОНЕЦ рисовка деталей ---

        '--- рисовка грам ---
        vybm37 = "" : kol_vo_st_1 = 0 : kol_vo_mar_1 = 0 : dl_1 = 0.0#
        ' Clears the six merge slots. A group that writes nothing therefore compares as position 0
        ' with count 0 and mass 0.
        mk_2 = "" : kol_vo_st_2 = 0 : kol_vo_mar_2 = 0 : dl_2 = 0.0#
        mk_3 = "" : kol_vo_st_3 = 0 : kol_vo_mar_3 = 0 : dl_3 = 0.0#
        mk_5 = "" : kol_vo_st_5 = 0 : kol_vo_mar_5 = 0 : dl_5 = 0.0#
        mk_4 = "" : kol_vo_st_4 = 0 : kol_vo_mar_4 = 0 : dl_4 = 0.0#
        mk_6 = "" : kol_vo_st_6 = 0 : kol_vo_mar_6 = 0 : dl_6 = 0.0#
        dl3 = 0.0#

        ' Row for the embedded item itself. The position is CarTable7(..., 1) and the quantity
        ' CarTable7(..., 7), with dl4 from the hook and plate rows as the unit mass.
        If CarTable7(CfIndex, 1) > 0 Then
            For k = 1 To Combo8.Items.Count
                If CarTable7(CfIndex, 1) = Val(Microsoft.VisualBasic.Right(VB6.GetItemString(Combo8, k - 1), 4)) Then Exit For
            Next k

            '--- Номер марки ---
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-182, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" """ + Str$(CarTable7(CfIndex, 1)) + """" + UkString
            '--- Номер марки ---

            '--- Обозначение ---
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-106, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            ' k comes from the repeated Combo8 search just above, so it matches the "КР" number
            ' used in the embedded block.
            UlString = UlString + " ""3.5"" ""0"" ""КР" + Format(k, "0") + """" + UkString
            '--- Обозначение ---


            '--- Количество ---
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-42, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" """ + Format(CarTable7(CfIndex, 7), "0") + """" + UkString
            '--- Количество ---

            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-35, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" """ + Format(dl4, "0.0##") + """" + UkString

            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-18, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" """ + Format(dl4 * CarTable7(CfIndex, 7), "0.0#") + """" + UkString

            UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) + " )" + vbCrLf
            UlString = UlString + ul1

            ' Bar row at the item position + 1. The count is CarTable7(..., 9) and the length
            ' CarTable7(..., 8), with the diameter mapped as for the hook. Unlike the hook and
            ' plate masses, this dl3 is added once and is not multiplied by the item count.
            pom11 = CarTable7(CfIndex, 9)
            pom2 = CarTable7(CfIndex, 1) + 1
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-182, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" """ + Str$(pom2) + """" + UkString
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-165, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" ""ГОСТ 34028-2016""" + UkString
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-106, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" """ + Format(CarTable7(CfIndex, 6), "0") + "-" + obozn + "  l=" + Format(CarTable7(CfIndex, 8), "0") + """" + UkString
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-42, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" """ + Format(pom11, "0") + """" + UkString
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-35, "0") + ") (+ y1 " + Format(-6, "0") + "))"

            If CarTable7(CfIndex, 6) = 12 Then dlin_f = 0.888 : dli_f = 4
            If CarTable7(CfIndex, 6) = 16 Then dlin_f = 1.578 : dli_f = 6

            UlString = UlString + " ""3.5"" ""0"" "" " + Format(dlin_f * CarTable7(CfIndex, 8) / 1000, "0.00#") + """" + UkString
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-18, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" "" " + Format(pom11 * dlin_f * CarTable7(CfIndex, 8) / 1000, "0.0#") + """" + UkString
            dl3 = pom11 * dlin_f * CarTable7(CfIndex, 8) / 1000

            UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) + " )" + vbCrLf
            UlString = UlString + ul1

            _quantityValues(dli_f) = _quantityValues(dli_f) + dl3
        End If

        ' K1 group: column 1 of CarTable1 for each k from 1 to 6 whose PaTable entry is non-zero.
        ' _pendingCommands is reassigned on each pass, so the surviving row carries the last k's
        ' position, diameter and length, while pom11 sums counts over all k. After the loop, the
        ' row is parked in slot 1 instead of being written, and its mass is added to the totals.
        pom11 = 0
        _pendingCommands = ""
        For k = 1 To 6
            For z1 = 1 To 1
                If (CarTable1(CfIndex, k, z1) = 0) Or (PaTable(CfIndex, k) = 0) Then GoTo 678
                pom2 = CarTable1(CfIndex, k, z1)

                _pendingCommands = """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-182, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                ' The sign of the position only selects the count column. The printed position is
                ' its absolute value with a leading space, like Str$ output.
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Format(Math.Abs(pom2), " 0") + """" + UkString
                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-165, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" ""ГОСТ 34028-2016""" + UkString
                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-106, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Format(CarTable1(CfIndex, k, z1 + 3), "0") + "-" + obozn + "  l=" + Format(CarTable1(CfIndex, k, 3), "0") + """" + UkString
                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-42, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                ' A positive position takes its count from column 6, with 0.5 added before CShort
                ' (2.6 becomes 3). A negative position takes column 7 as it is.
                If pom2 > 0 Then pom11 = pom11 + CShort(CarTable1(CfIndex, k, z1 + 5) + 0.5)
                If pom2 < 0 Then pom11 = pom11 + CarTable1(CfIndex, k, z1 + 6)
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Format(pom11, "0") + """" + UkString
                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-35, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                ' Diameter table used for the main bars: dlin_f is the mass per metre for
                ' diameters 6 to 40, and dli_f is the matching slot 1 to 14. A diameter not in the
                ' list keeps the previous dlin_f and dli_f.
                If CarTable1(CfIndex, k, z1 + 3) = 6 Then dlin_f = 0.222 : dli_f = 1
                If CarTable1(CfIndex, k, z1 + 3) = 8 Then dlin_f = 0.395 : dli_f = 2
                If CarTable1(CfIndex, k, z1 + 3) = 10 Then dlin_f = 0.617 : dli_f = 3
                If CarTable1(CfIndex, k, z1 + 3) = 12 Then dlin_f = 0.888 : dli_f = 4
                If CarTable1(CfIndex, k, z1 + 3) = 14 Then dlin_f = 1.208 : dli_f = 5
                If CarTable1(CfIndex, k, z1 + 3) = 16 Then dlin_f = 1.578 : dli_f = 6
                If CarTable1(CfIndex, k, z1 + 3) = 18 Then dlin_f = 1.998 : dli_f = 7
                If CarTable1(CfIndex, k, z1 + 3) = 20 Then dlin_f = 2.466 : dli_f = 8
                If CarTable1(CfIndex, k, z1 + 3) = 22 Then dlin_f = 2.984 : dli_f = 9
                If CarTable1(CfIndex, k, z1 + 3) = 25 Then dlin_f = 3.853 : dli_f = 10
                If CarTable1(CfIndex, k, z1 + 3) = 28 Then dlin_f = 4.834 : dli_f = 11
                If CarTable1(CfIndex, k, z1 + 3) = 32 Then dlin_f = 6.313 : dli_f = 12
                If CarTable1(CfIndex, k, z1 + 3) = 36 Then dlin_f = 7.99 : dli_f = 13
                If CarTable1(CfIndex, k, z1 + 3) = 40 Then dlin_f = 9.865 : dli_f = 14

                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" "" " + Format(dlin_f * CarTable1(CfIndex, k, 3) / 1000, "0.00#") + """" + UkString
                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-18, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" "" " + Format(pom11 * dlin_f * CarTable1(CfIndex, k, 3) / 1000, "0.0#") + """" + UkString
                dl3 = pom11 * dlin_f * CarTable1(CfIndex, k, 3) / 1000

                _pendingCommands = Microsoft.VisualBasic.Left(_pendingCommands, Len(_pendingCommands) - 2) + " )" + vbCrLf
                _pendingCommands = _pendingCommands + ul1

678:
            Next z1
        Next k
        '-- запомнил количество марки "К1"
        If dli_f <> 0 AndAlso _pendingCommands <> "" Then vybm37 = _pendingCommands : kol_vo_st_1 = pom11 : kol_vo_mar_1 = Math.Abs(pom2) : _quantityValues(dli_f) = _quantityValues(dli_f) + dl3 : dl_1 = dl3

        ' Distribution-bar row, built only when the first or second CarTable1 entry of k = 1 is
        ' negative. Its quantity is in running metres, so the unit mass column shows dlin_f itself
        ' and the total is count × dlin_f. For diameter 8 and 20 m, that gives 0.395 and 7.9.
        m_st1 = ""
        k = 1
        If CarTable1(CfIndex, 1, 1) < 0 Or CarTable1(CfIndex, 1, 2) < 0 Then
            If CarTable1(CfIndex, 1, 1) < 0 Then z1 = 1 Else z1 = 2
            pom2 = CarTable1(CfIndex, k, z1)

            _pendingCommands = """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-182, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Format(Math.Abs(ipoz_respr), " 0") + """" + UkString
            _pendingCommands = _pendingCommands + """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-165, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" ""ГОСТ 34028-2016""" + UkString
            _pendingCommands = _pendingCommands + """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-106, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Format(Val(DistributionBarDiameterItem.Text), "0") + "-A240, м.п.""" + UkString
            _pendingCommands = _pendingCommands + """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-42, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            ' When both entries are negative, column 7's count replaces column 6's.
            If CarTable1(CfIndex, 1, 1) < 0 Then pom11 = CarTable1(CfIndex, k, 6)
            If CarTable1(CfIndex, 1, 2) < 0 Then pom11 = CarTable1(CfIndex, k, 7)
            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Format(pom11, "0") + """" + UkString
            _pendingCommands = _pendingCommands + """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-35, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            If Val(DistributionBarDiameterItem.Text) = 6 Then dlin_f = 0.222 : dli_f = 1
            If Val(DistributionBarDiameterItem.Text) = 8 Then dlin_f = 0.395 : dli_f = 2
            If Val(DistributionBarDiameterItem.Text) = 10 Then dlin_f = 0.617 : dli_f = 3
            If Val(DistributionBarDiameterItem.Text) = 12 Then dlin_f = 0.888 : dli_f = 4
            If Val(DistributionBarDiameterItem.Text) = 14 Then dlin_f = 1.208 : dli_f = 5
            If Val(DistributionBarDiameterItem.Text) = 16 Then dlin_f = 1.578 : dli_f = 6
            If Val(DistributionBarDiameterItem.Text) = 18 Then dlin_f = 1.998 : dli_f = 7
            If Val(DistributionBarDiameterItem.Text) = 20 Then dlin_f = 2.466 : dli_f = 8
            If Val(DistributionBarDiameterItem.Text) = 22 Then dlin_f = 2.984 : dli_f = 9
            If Val(DistributionBarDiameterItem.Text) = 25 Then dlin_f = 3.853 : dli_f = 10
            If Val(DistributionBarDiameterItem.Text) = 28 Then dlin_f = 4.834 : dli_f = 11
            If Val(DistributionBarDiameterItem.Text) = 32 Then dlin_f = 6.313 : dli_f = 12
            If Val(DistributionBarDiameterItem.Text) = 36 Then dlin_f = 7.99 : dli_f = 13
            If Val(DistributionBarDiameterItem.Text) = 40 Then dlin_f = 9.865 : dli_f = 14
            ' Shifts the slot by 14 into the A240 range, so diameter 8 goes to slot 16. The table
            ' prints only slots 15 to 18.
            dli_f = dli_f + 14

            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" "" " + Format(dlin_f, "0.00#") + """" + UkString
            _pendingCommands = _pendingCommands + """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-18, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" "" " + Format(pom11 * dlin_f, "0.0#") + """" + UkString
            dl3 = pom11 * dlin_f

            _pendingCommands = Microsoft.VisualBasic.Left(_pendingCommands, Len(_pendingCommands) - 2) + " )" + vbCrLf
            _pendingCommands = _pendingCommands + ul1

            ' m_st1 is printed right after the K1 group at the output stage, not here.
            If dli_f <> 0 Then m_st1 = _pendingCommands : _quantityValues(dli_f) = _quantityValues(dli_f) + dl3
        End If

        ' K2 group: column 2 of CarTable1, built like K1 but with the count columns swapped. A
        ' positive position takes column 7; a negative one takes column 6, rounded.
        _pendingCommands = ""
        dl3 = 0.0#
        For k = 1 To 6
            For z1 = 2 To 2
                ' The reset happens at k = 1 before the skip test, so K1's pom11 and dl3 do not
                ' carry into K2.
                If k = 1 Then pom11 = 0 : cold_ = 0.0# : dl3 = 0.0#
                If (CarTable1(CfIndex, k, z1) = 0) Or (PaTable(CfIndex, k) = 0) Then GoTo 679
                pom2 = CarTable1(CfIndex, k, z1)
                ' When the position at k = 1 equals K1's, the count starts from K1's and cold_
                ' holds K1's mass. The combined row then replaces the K1 row at output. The merge
                ' is tested only at k = 1, so if that entry is skipped, K2 starts from zero.
                If kol_vo_mar_1 = Math.Abs(CarTable1(CfIndex, k, z1)) And k = 1 Then pom11 = kol_vo_st_1 : cold_ = dl_1

                _pendingCommands = """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-182, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Format(Math.Abs(pom2), " 0") + """" + UkString
                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-165, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" ""ГОСТ 34028-2016""" + UkString
                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-106, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Format(CarTable1(CfIndex, k, z1 + 3), "0") + "-" + obozn + "  l=" + Format(CarTable1(CfIndex, k, 3), "0") + """" + UkString
                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-42, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                If pom2 > 0 Then pom11 = pom11 + CarTable1(CfIndex, k, z1 + 5)
                If pom2 < 0 Then pom11 = pom11 + CShort(CarTable1(CfIndex, k, z1 + 4) + 0.5)
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Format(pom11, "0") + """" + UkString
                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-35, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                If CarTable1(CfIndex, k, z1 + 3) = 6 Then dlin_f = 0.222 : dli_f = 1
                If CarTable1(CfIndex, k, z1 + 3) = 8 Then dlin_f = 0.395 : dli_f = 2
                If CarTable1(CfIndex, k, z1 + 3) = 10 Then dlin_f = 0.617 : dli_f = 3
                If CarTable1(CfIndex, k, z1 + 3) = 12 Then dlin_f = 0.888 : dli_f = 4
                If CarTable1(CfIndex, k, z1 + 3) = 14 Then dlin_f = 1.208 : dli_f = 5
                If CarTable1(CfIndex, k, z1 + 3) = 16 Then dlin_f = 1.578 : dli_f = 6
                If CarTable1(CfIndex, k, z1 + 3) = 18 Then dlin_f = 1.998 : dli_f = 7
                If CarTable1(CfIndex, k, z1 + 3) = 20 Then dlin_f = 2.466 : dli_f = 8
                If CarTable1(CfIndex, k, z1 + 3) = 22 Then dlin_f = 2.984 : dli_f = 9
                If CarTable1(CfIndex, k, z1 + 3) = 25 Then dlin_f = 3.853 : dli_f = 10
                If CarTable1(CfIndex, k, z1 + 3) = 28 Then dlin_f = 4.834 : dli_f = 11
                If CarTable1(CfIndex, k, z1 + 3) = 32 Then dlin_f = 6.313 : dli_f = 12
                If CarTable1(CfIndex, k, z1 + 3) = 36 Then dlin_f = 7.99 : dli_f = 13
                If CarTable1(CfIndex, k, z1 + 3) = 40 Then dlin_f = 9.865 : dli_f = 14

                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" "" " + Format(dlin_f * CarTable1(CfIndex, k, 3) / 1000, "0.00#") + """" + UkString
                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-18, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" "" " + Format(pom11 * dlin_f * CarTable1(CfIndex, k, 3) / 1000, "0.0#") + """" + UkString
                dl3 = pom11 * dlin_f * CarTable1(CfIndex, k, 3) / 1000

                _pendingCommands = Microsoft.VisualBasic.Left(_pendingCommands, Len(_pendingCommands) - 2) + " )" + vbCrLf
                _pendingCommands = _pendingCommands + ul1

679:
            Next z1
        Next k
        ' Only the mass beyond K1's is added. Example: K1 at position 3 holds 10 bars totalling
        ' 8.88, and K2 adds 12 more of the same bar. dl3 becomes 22 × 0.888 = 19.536, and the
        ' totals grow by 19.536 - 8.88 = 10.656.
        If dli_f <> 0 AndAlso _pendingCommands <> "" Then mk_2 = _pendingCommands : kol_vo_st_2 = pom11 : kol_vo_mar_2 = Math.Abs(pom2) : _quantityValues(dli_f) = _quantityValues(dli_f) + dl3 - cold_ : dl_2 = dl3


        '--- рисовка временных стержннй ---
        For k = 1 To 6
            ' Temporary bar rows: one per non-zero CarTable2 entry (6 × 5), with the position
            ' marked by "*". The buffer is reset for each entry, and a built row is written at the
            ' end of the same pass.
            For z1 = 1 To 5
                _pendingCommands = ""
                If (CarTable2(CfIndex, k, z1) = 0) Or (PaTable(CfIndex, k) = 0) Then GoTo 681

                _pendingCommands = """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-182, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Str$(CarTable2(CfIndex, k, z1)) + "*" + """" + UkString
                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-165, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" ""ГОСТ 34028-2016""" + UkString

                ' Automatic diameter: the smallest of A240 6, 8 or 10 is picked to suit both main
                ' bar diameters in columns 4 and 5 (up to 22, 32 or 40 respectively; later tests
                ' override earlier ones). ExtraMenuItems(1) to (4) then force 6, 8, 10 or 12, and
                ' dli_f becomes the matching slot 15 to 18.
                If ExtraMenuItems(0).Checked = True Then
                    poiskm_2()
                    ' ipoi from poiskm_2 is also read by the count rule below. A value of -1 ends
                    ' the whole method.
                    If ipoi = -1 Then Exit Sub
                    If CarTable1(CfIndex, k, 4) <= 40 And CarTable1(CfIndex, k, 5) <= 40 Then diametr = "10-A240" : dlin_f = 0.617 : dli_f = 17
                    If CarTable1(CfIndex, k, 4) <= 32 And CarTable1(CfIndex, k, 5) <= 32 Then diametr = "8-A240" : dlin_f = 0.395 : dli_f = 16
                    If CarTable1(CfIndex, k, 4) <= 22 And CarTable1(CfIndex, k, 5) <= 22 Then diametr = "6-A240" : dlin_f = 0.222 : dli_f = 15

                    ' When sros field 52 is 1, an automatic diameter of 6 is raised to 8.
                    If Val(sros(ipoi, 52)) = 1 And diametr = "6-A240" Then diametr = "8-A240" : dlin_f = 0.395 : dli_f = 16
                End If
                If ExtraMenuItems(1).Checked = True Then diametr = "6-A240" : dlin_f = 0.222 : dli_f = 15
                If ExtraMenuItems(2).Checked = True Then diametr = "8-A240" : dlin_f = 0.395 : dli_f = 16
                If ExtraMenuItems(3).Checked = True Then diametr = "10-A240" : dlin_f = 0.617 : dli_f = 17
                If ExtraMenuItems(4).Checked = True Then diametr = "12-A240" : dlin_f = 0.888 : dli_f = 18

                ' Finds the Combo5 item whose last four characters read as this position, and
                ' takes its leading number as kod1. After the first two characters are cut, the
                ' text through the first "_" is dropped. One more "_" field is dropped unless the
                ' item starts with "3" or "5", and what remains is read as the length k4.
                For z = 0 To Combo5.Items.Count - 1
                    If Val(Microsoft.VisualBasic.Right(VB6.GetItemString(Combo5, z), 4)) = CarTable2(CfIndex, k, z1) Then
                        kod1 = Val(VB6.GetItemString(Combo5, z))
                        t_ = Microsoft.VisualBasic.Right(VB6.GetItemString(Combo5, z), Len(VB6.GetItemString(Combo5, z)) - 2)
                        k1 = InStr(1, t_, "_")
                        t_ = Microsoft.VisualBasic.Right(t_, Len(t_) - k1)
                        If Not (Microsoft.VisualBasic.Left(VB6.GetItemString(Combo5, z), 1) = "3" Or Microsoft.VisualBasic.Left(VB6.GetItemString(Combo5, z), 1) = "5") Then
                            k1 = InStr(1, t_, "_")
                            t_ = Microsoft.VisualBasic.Right(t_, Len(t_) - k1)
                        End If
                        k4 = Val(t_)
                    End If
                Next z

                ' Without HomMenuItem checked, the length goes up to the next ten and always gains
                ' at least 10: both 583 and 580 become 590.
                If HomMenuItem.Checked = False Then k4 = Int(k4 / 10) * 10 + 10

                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-106, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + diametr + "  l=" + Format(k4, "0") + """" + UkString

                pom11 = 0
                ' kod2 multiplies the count: kind 1 gives 1, kinds 2 and 4 give 2, and kinds 3 and
                ' 5 read it from CarTable2 columns 6 and 7.
                If kod1 = 1 Then kod2 = 1
                If kod1 = 2 Then kod2 = 2
                If kod1 = 4 Then kod2 = 2
                If kod1 = 3 Then kod2 = CarTable2(CfIndex, k, 6)
                If kod1 = 5 Then kod2 = CarTable2(CfIndex, k, 7)

                ' pom5 sums HcTable over the entries whose SxTable value is not 33000. That sum is
                ' taken off HTable before counting.
                pom5 = 0
                For z = 1 To 5
                    If SxTable(CfIndex, z) <> 33000 Then pom5 = pom5 + HcTable(CfIndex, z)
                Next z

                ' Characters 67 to 68 of sros field 93 choose the rule. For 1 or 2, the count is
                ' (H - pom5) / 400 rounded, multiplied by Px / 1000 + 0.5 or Py / 1000 + 0.5 and
                ' rounded again when stored in the Short pom11. Otherwise it is kod2 × (Int((H -
                ' pom5 + 100) / m_shhom + 0.5) + 2). Example: H 1500, pom5 600, step 200 and kod2
                ' 2 give (5 + 2) × 2 = 14.
                If Val(Mid$(sros(ipoi, 93), 67, 2)) = 1 Or Val(Mid$(sros(ipoi, 93), 67, 2)) = 2 Then
                    pom11 = Int((HTable(CfIndex, k) - pom5) / 400 + 0.5)
                    If Val(Mid$(sros(ipoi, 93), 67, 2)) = 1 Then pom11 = pom11 * (PxTable(CfIndex, k) / 1000 + 0.5)
                    If Val(Mid$(sros(ipoi, 93), 67, 2)) = 2 Then pom11 = pom11 * (PyTable(CfIndex, k) / 1000 + 0.5)
                Else
                    pom11 = kod2 * (Int((HTable(CfIndex, k) - pom5 + 100) / Val(m_shhom.Text) + 0.5) + 2)
                End If


                ' Later k values holding the same position are folded into this row. Their counts,
                ' from the step formula with this row's kod2, are added to pom11. Their CarTable2
                ' entries, plus an equal entry in the next slot, are set to 0 so the outer loop
                ' skips them.
                For z = k + 1 To 6
                    For k1 = 1 To 5
                        If CarTable2(CfIndex, z, k1) = CarTable2(CfIndex, k, z1) Then

                            pom5 = 0
                            For kod1 = 1 To 5
                                If SxTable(CfIndex, kod1) <> 33000 Then pom5 = pom5 + HcTable(CfIndex, kod1)
                            Next kod1

                            pom11 = pom11 + kod2 * (Int((HTable(CfIndex, z) - pom5 + 100) / Val(m_shhom.Text) + 0.5) + 2)

                            If k1 < 5 Then
                                If CarTable2(CfIndex, z, k1) = CarTable2(CfIndex, z, k1 + 1) Then CarTable2(CfIndex, z, k1 + 1) = 0
                            End If
                            CarTable2(CfIndex, z, k1) = 0

                        End If
                    Next k1
                Next z

                ' The emitted position goes to Combo6 as four digits, so 12 becomes "0012".
                ' Clearing the entry leaves zeros in CarTable2 for every written position, and a
                ' repeated call sees those entries as empty.
                Combo6.Items.Add(Format(CarTable2(CfIndex, k, z1), "0000"))

                If z1 < 5 Then
                    If CarTable2(CfIndex, k, z1) = CarTable2(CfIndex, k, z1 + 1) Then CarTable2(CfIndex, k, z1 + 1) = 0
                End If
                CarTable2(CfIndex, k, z1) = 0



                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-42, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Format(pom11, "0") + """" + UkString

                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-35, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" "" " + Format(dlin_f * k4 / 1000, "0.00#") + """" + UkString
                _pendingCommands = _pendingCommands + """_text"""
                _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-18, "0") + ") (+ y1 " + Format(-6, "0") + "))"
                _pendingCommands = _pendingCommands + " ""3.5"" ""0"" "" " + Format(pom11 * dlin_f * k4 / 1000, "0.0#") + """" + UkString
                ' Temporary bar mass goes straight into the A240 slot chosen above.
                _quantityValues(dli_f) = _quantityValues(dli_f) + pom11 * dlin_f * k4 / 1000

                _pendingCommands = Microsoft.VisualBasic.Left(_pendingCommands, Len(_pendingCommands) - 2) + " )" + vbCrLf
                _pendingCommands = _pendingCommands + ul1

681:            If _pendingCommands <> "" Then UlString = UlString + _pendingCommands : pom11 = 0

            Next z1
        Next k


        ' K3 and K5 groups (CarTable3, then CarTable5), one row each. The count starts from an
        ' earlier slot with the same position: K1 or K2, and for K5 also K3, with the later match
        ' winning. cold_ holds that slot's mass so it is not counted twice. A zero position jumps
        ' straight to storing an empty slot.
        For z = 1 To 2
            _pendingCommands = ""
            dl3 = 0.0#
            If z = 1 Then pom2 = CarTable3(CfIndex, 1) Else pom2 = CarTable5(CfIndex, 1)
            pom11 = 0
            cold_ = 0.0#
            dl3 = 0.0#
            If pom2 = 0 Then GoTo 680
            If kol_vo_mar_1 = pom2 Then pom11 = kol_vo_st_1 : cold_ = dl_1
            If kol_vo_mar_2 = pom2 Then pom11 = kol_vo_st_2 : cold_ = dl_2
            If z = 2 Then
                If kol_vo_mar_3 = pom2 Then pom11 = kol_vo_st_3 : cold_ = dl_3
            End If

            ' Columns 2, 3 and 4 hold length, diameter and count; column 1 is the position.
            If z = 1 Then pom4 = CarTable3(CfIndex, 2) : pom3 = CarTable3(CfIndex, 3) Else pom4 = CarTable5(CfIndex, 2) : pom3 = CarTable5(CfIndex, 3)

            _pendingCommands = """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-182, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Str$(pom2) + """" + UkString
            _pendingCommands = _pendingCommands + """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-165, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" ""ГОСТ 34028-2016""" + UkString
            _pendingCommands = _pendingCommands + """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-106, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Format(pom3, "0") + "-" + obozn + "  l=" + Format(pom4, "0") + """" + UkString
            _pendingCommands = _pendingCommands + """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-42, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            If z = 1 Then pom11 = pom11 + CarTable3(CfIndex, 4) Else pom11 = pom11 + CarTable5(CfIndex, 4)
            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Format(pom11, "0") + """" + UkString
            _pendingCommands = _pendingCommands + """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-35, "0") + ") (+ y1 " + Format(-6, "0") + "))"

            If pom3 = 6 Then dlin_f = 0.222 : dli_f = 1
            If pom3 = 8 Then dlin_f = 0.395 : dli_f = 2
            If pom3 = 10 Then dlin_f = 0.617 : dli_f = 3
            If pom3 = 12 Then dlin_f = 0.888 : dli_f = 4
            If pom3 = 14 Then dlin_f = 1.208 : dli_f = 5
            If pom3 = 16 Then dlin_f = 1.578 : dli_f = 6
            If pom3 = 18 Then dlin_f = 1.998 : dli_f = 7
            If pom3 = 20 Then dlin_f = 2.466 : dli_f = 8
            If pom3 = 22 Then dlin_f = 2.984 : dli_f = 9
            If pom3 = 25 Then dlin_f = 3.853 : dli_f = 10
            If pom3 = 28 Then dlin_f = 4.834 : dli_f = 11
            If pom3 = 32 Then dlin_f = 6.313 : dli_f = 12
            If pom3 = 36 Then dlin_f = 7.99 : dli_f = 13
            If pom3 = 40 Then dlin_f = 9.865 : dli_f = 14

            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" "" " + Format(dlin_f * pom4 / 1000, "0.00#") + """" + UkString

            _pendingCommands = _pendingCommands + """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-18, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" "" " + Format(pom11 * dlin_f * pom4 / 1000, "0.0#") + """" + UkString
            dl3 = pom11 * dlin_f * pom4 / 1000

            _pendingCommands = Microsoft.VisualBasic.Left(_pendingCommands, Len(_pendingCommands) - 2) + " )" + vbCrLf
            _pendingCommands = _pendingCommands + ul1

680:
            '-- запомнил количество марки "К3" "5"
            If z = 1 Then
                ' dl_3 and dl_5 keep the merged total mass, so a later group that merges with them
                ' subtracts the right amount. With a zero position, dl3 and cold_ are both 0 and
                ' the totals stay unchanged.
                mk_3 = _pendingCommands : kol_vo_st_3 = pom11 : kol_vo_mar_3 = pom2 : _quantityValues(dli_f) = _quantityValues(dli_f) + dl3 - cold_ : dl_3 = dl3
            Else
                mk_5 = _pendingCommands : kol_vo_st_5 = pom11 : kol_vo_mar_5 = pom2 : _quantityValues(dli_f) = _quantityValues(dli_f) + dl3 - cold_ : dl_5 = dl3
            End If

        Next z

        ' K4 and K6 groups (CarTable4, CarTable6) work the same way. They check K1, K2, K3 and K5
        ' in that order, and K6 also checks K4 last. Groups run in the order K1, K2, K3, K5, K4,
        ' K6, so the latest matching group carries the combined count.
        For z = 1 To 2
            _pendingCommands = ""
            dl3 = 0.0#
            If z = 1 Then pom2 = CarTable4(CfIndex, 1) Else pom2 = CarTable6(CfIndex, 1)
            pom11 = 0
            cold_ = 0.0#
            dl3 = 0.0#
            If pom2 = 0 Then GoTo 682
            If kol_vo_mar_1 = pom2 Then pom11 = kol_vo_st_1 : cold_ = dl_1
            If kol_vo_mar_2 = pom2 Then pom11 = kol_vo_st_2 : cold_ = dl_2
            If kol_vo_mar_3 = pom2 Then pom11 = kol_vo_st_3 : cold_ = dl_3
            If kol_vo_mar_5 = pom2 Then pom11 = kol_vo_st_5 : cold_ = dl_5
            If z = 2 Then
                If kol_vo_mar_4 = pom2 Then pom11 = kol_vo_st_4 : cold_ = dl_4
            End If
            If z = 1 Then pom4 = CarTable4(CfIndex, 2) : pom3 = CarTable4(CfIndex, 3) Else pom4 = CarTable6(CfIndex, 2) : pom3 = CarTable6(CfIndex, 3)

            _pendingCommands = """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-182, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Str$(pom2) + """" + UkString
            _pendingCommands = _pendingCommands + """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-165, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" ""ГОСТ 34028-2016""" + UkString
            _pendingCommands = _pendingCommands + """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-106, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Format(pom3, "0") + "-" + obozn + "  l=" + Format(pom4, "0") + """" + UkString
            _pendingCommands = _pendingCommands + """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-42, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            If z = 1 Then pom11 = pom11 + CarTable4(CfIndex, 4) Else pom11 = pom11 + CarTable6(CfIndex, 4)
            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" """ + Format(pom11, "0") + """" + UkString
            _pendingCommands = _pendingCommands + """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-35, "0") + ") (+ y1 " + Format(-6, "0") + "))"

            If pom3 = 6 Then dlin_f = 0.222 : dli_f = 1
            If pom3 = 8 Then dlin_f = 0.395 : dli_f = 2
            If pom3 = 10 Then dlin_f = 0.617 : dli_f = 3
            If pom3 = 12 Then dlin_f = 0.888 : dli_f = 4
            If pom3 = 14 Then dlin_f = 1.208 : dli_f = 5
            If pom3 = 16 Then dlin_f = 1.578 : dli_f = 6
            If pom3 = 18 Then dlin_f = 1.998 : dli_f = 7
            If pom3 = 20 Then dlin_f = 2.466 : dli_f = 8
            If pom3 = 22 Then dlin_f = 2.984 : dli_f = 9
            If pom3 = 25 Then dlin_f = 3.853 : dli_f = 10
            If pom3 = 28 Then dlin_f = 4.834 : dli_f = 11
            If pom3 = 32 Then dlin_f = 6.313 : dli_f = 12
            If pom3 = 36 Then dlin_f = 7.99 : dli_f = 13
            If pom3 = 40 Then dlin_f = 9.865 : dli_f = 14

            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" "" " + Format(dlin_f * pom4 / 1000, "0.00#") + """" + UkString

            _pendingCommands = _pendingCommands + """_text"""
            _pendingCommands = _pendingCommands + " (list (+ x1 " + Format(-18, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            _pendingCommands = _pendingCommands + " ""3.5"" ""0"" "" " + Format(pom11 * dlin_f * pom4 / 1000, "0.0#") + """" + UkString
            dl3 = pom11 * dlin_f * pom4 / 1000

            _pendingCommands = Microsoft.VisualBasic.Left(_pendingCommands, Len(_pendingCommands) - 2) + " )" + vbCrLf
            _pendingCommands = _pendingCommands + ul1

682:
            '--- запомнил количество марки "К4" "6"
            If z = 1 Then
                mk_4 = _pendingCommands : kol_vo_st_4 = pom11 : kol_vo_mar_4 = pom2 : _quantityValues(dli_f) = _quantityValues(dli_f) + dl3 - cold_ : dl_4 = dl3
            Else
                mk_6 = _pendingCommands : kol_vo_st_6 = pom11 : kol_vo_mar_6 = pom2 : _quantityValues(dli_f) = _quantityValues(dli_f) + dl3 - cold_ : dl_6 = dl3
            End If

        Next z

        ' Output stage in group order. Each group prints one row, but a later slot with the same
        ' position replaces it and is cleared so it is not printed again. The last match, checked
        ' in run order, wins because it holds the combined count. m_st1 follows the K1 group.
        _pendingCommands = vybm37 : vybm37 = ""
        If kol_vo_mar_2 = kol_vo_mar_1 And mk_2 <> "" Then _pendingCommands = mk_2 : mk_2 = ""
        If kol_vo_mar_3 = kol_vo_mar_1 Then _pendingCommands = mk_3 : mk_3 = ""
        If kol_vo_mar_5 = kol_vo_mar_1 Then _pendingCommands = mk_5 : mk_5 = ""
        If kol_vo_mar_4 = kol_vo_mar_1 Then _pendingCommands = mk_4 : mk_4 = ""
        If kol_vo_mar_6 = kol_vo_mar_1 Then _pendingCommands = mk_6 : mk_6 = ""
        UlString = UlString + _pendingCommands + m_st1

        ' K2's row is printed unless the K1 step took it. Each later block repeats this and checks
        ' only the groups that come after it.
        If mk_2 <> "" Then
            _pendingCommands = mk_2 : mk_2 = ""
            If kol_vo_mar_3 = kol_vo_mar_2 Then _pendingCommands = mk_3 : mk_3 = ""
            If kol_vo_mar_5 = kol_vo_mar_2 Then _pendingCommands = mk_5 : mk_5 = ""
            If kol_vo_mar_4 = kol_vo_mar_2 Then _pendingCommands = mk_4 : mk_4 = ""
            If kol_vo_mar_6 = kol_vo_mar_2 Then _pendingCommands = mk_6 : mk_6 = ""
            UlString = UlString + _pendingCommands
        End If

        If mk_3 <> "" Then
            _pendingCommands = mk_3 : mk_3 = ""
            If kol_vo_mar_5 = kol_vo_mar_3 Then _pendingCommands = mk_5 : mk_5 = ""
            If kol_vo_mar_4 = kol_vo_mar_3 Then _pendingCommands = mk_4 : mk_4 = ""
            If kol_vo_mar_6 = kol_vo_mar_3 Then _pendingCommands = mk_6 : mk_6 = ""
            UlString = UlString + _pendingCommands
        End If

        If mk_5 <> "" Then
            _pendingCommands = mk_5 : mk_5 = ""
            If kol_vo_mar_4 = kol_vo_mar_5 Then _pendingCommands = mk_4 : mk_4 = ""
            If kol_vo_mar_6 = kol_vo_mar_5 Then _pendingCommands = mk_6 : mk_6 = ""
            UlString = UlString + _pendingCommands
        End If

        If mk_4 <> "" Then
            _pendingCommands = mk_4 : mk_4 = ""
            If kol_vo_mar_6 = kol_vo_mar_4 Then _pendingCommands = mk_6 : mk_6 = ""
            UlString = UlString + _pendingCommands
        End If

        If mk_6 <> "" Then
            _pendingCommands = mk_6 : mk_6 = ""
            UlString = UlString + _pendingCommands
        End If
        '--- КОНЕЦ рисовка грам ---

        poiskm_2()
        ' Refreshes ipoi before the material rows, which read sros and srosk for it.
        If ipoi = -1 Then Exit Sub

        '--- заполнение таблицы ---
        m_st = ""
        ' The concrete class comes from Form1.Combo1 at the index in sros field 49, but only for
        ' values 1 to 15. Otherwise the class part is empty.
        If Val(sros(ipoi, 49)) > 0 And Val(sros(ipoi, 49)) < 16 Then m_st = VB6.GetItemString(Form1.Combo1, Val(sros(ipoi, 49)))


        '--- поиск конструкций 1-го ростверка
        ikol = 0
        ' ikol counts the srosk entries (their number is in field 1, their pairs start at field 2)
        ' where neither text ends in "-". It multiplies the volumes subtracted below.
        For i1 = 1 To Val(srosk(ipoi, 1))

            If Microsoft.VisualBasic.Right(srosk(ipoi, i1 * 2), 1) = "-" Or Microsoft.VisualBasic.Right(srosk(ipoi, i1 * 2 + 1), 1) = "-" Then GoTo 785

            ikol = ikol + 1
785:    Next i1
        '--- КОНЕЦ поиск конструкций 1-го ростверка

        '--- бетон ростверка
        m_st = "Бетон класса " + m_st
        ' Frost and water grades come from the F1Item and W1Item texts with their first character
        ' removed. A value of 0 or less adds nothing, while 150 would add " F150".
        num = Microsoft.VisualBasic.Right(F1Item.Text, Len(F1Item.Text) - 1)
        If Val(num) > 0 Then m_st = m_st + " F" + Format(Val(num), "0")
        num = Microsoft.VisualBasic.Right(W1Item.Text, Len(W1Item.Text) - 1)
        If Val(num) > 0 Then m_st = m_st + " W" + Format(Val(num), "0")

        '--- рисовка таблицы материалов, бетона подготовки и обмазки для ROSTVERK
        UlString = UlString + """_text"""
        ' "Материал" is a heading row of its own; the concrete text goes into the next row at the
        ' name column.
        UlString = UlString + " (list (+ x1 " + Format(-88, "0") + ") (+ y1 " + Format(-6, "0") + "))"
        UlString = UlString + " ""3.5"" ""0"" ""Материал""" + UkString
        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) + " )" + vbCrLf
        UlString = UlString + ul1
        UlString = UlString + """_text"""
        UlString = UlString + " (list (+ x1 " + Format(-108, "0") + ") (+ y1 " + Format(-6, "0") + "))"
        UlString = UlString + " ""3.5"" ""0"" """ + m_st + """" + UkString

        '-- объем бетона ростверка по сборной форме
        y = 0.0#
        pom1 = 0
        dlina = 0.0#
        For k = 1 To CkplIndex
            y = y + SxTable(CfIndex, k) / 1000 * SyTable(CfIndex, k) / 1000 * HcTable(CfIndex, k) / 1000
            pom1 = pom1 + HcTable(CfIndex, k)
        Next k

        For k = 1 To CkpIndex
            y = y + (HTable(CfIndex, k) - pom1) / 1000 * PxTable(CfIndex, k) / 1000 * PyTable(CfIndex, k) / 1000
        Next k

        ' Unless So1bFlag is set, ikol × sros field 45 × the cross-section is subtracted. The
        ' section is side² when sros field 79 is "True", otherwise π d² / 4, using sros field 7.
        ' The concrete row is closed only inside this branch.
        If So1bFlag = False Then
            If sros(ipoi, 79) = "True" Then
                y = y - ikol * Val(sros(ipoi, 45)) * Val(sros(ipoi, 7)) ^ 2
            Else
                y = y - ikol * Val(sros(ipoi, 45)) * 3.141592653589793 * Val(sros(ipoi, 7)) ^ 2 / 4
            End If

            '--- бетон ростверка
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-18, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" """ + Format(y, "0.0#") + "м3""" + UkString
            UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) + " )" + vbCrLf
            UlString = UlString + ul1
            ' The second trim with ul1 leaves an empty ruled row under the concrete row.
            UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) + " )" + vbCrLf
            UlString = UlString + ul1

        End If
        '--- КОНЕЦ рисовка таблицы материалов, бетона подготовки и обмазки для ROSTVERK (1-го)

        '--- poiskm_2** подливка
        y = 0.0#
        ' Grout volume sums VbmTable entry 37 × Px × Py (each divided by 1000) over the CkpIndex
        ' entries. A zero total skips all the grout rows.
        For k = 1 To CkpIndex
            y = y + VbmTable(CfIndex, k, 37) / 1000 * PxTable(CfIndex, k) / 1000 * PyTable(CfIndex, k) / 1000 '-- объем бетона подливка
        Next k
        If y = 0.0# Then GoTo 783

        UlString = UlString + """_text"""
        UlString = UlString + " (list (+ x1 " + Format(-88, "0") + ") (+ y1 " + Format(-6, "0") + "))"
        UlString = UlString + " ""3.5"" ""0"" ""Подливка""" + UkString
        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) + " )" + vbCrLf
        UlString = UlString + ul1

        m_st = ""
        ' The grout class is the first three characters of the checked m_b(1..3) item, with the
        ' last checked one winning. It gets its own F0 and W0 grades.
        For k = 1 To 3
            If m_b(k).Checked = True Then m_st = Microsoft.VisualBasic.Left(m_b(k).Text, 3)
        Next k

        num = Microsoft.VisualBasic.Right(F0Item.Text, Len(F0Item.Text) - 1)
        If Val(num) > 0 Then m_st = m_st + " F" + Format(Val(num), "0")
        num = Microsoft.VisualBasic.Right(W0Item.Text, Len(W0Item.Text) - 1)
        If Val(num) > 0 Then m_st = m_st + " W" + Format(Val(num), "0")

        UlString = UlString + """_text"""
        UlString = UlString + " (list (+ x1 " + Format(-108, "0") + ") (+ y1 " + Format(-6, "0") + "))"
        UlString = UlString + " ""3.5"" ""0"" ""Бетон класса " + m_st + """" + UkString


        '--- рисовка объёма подливки
        UlString = UlString + """_text"""
        UlString = UlString + " (list (+ x1 " + Format(-18, "0") + ") (+ y1 " + Format(-6, "0") + "))"
        UlString = UlString + " ""3.5"" ""0"" """ + Format(y, "0.0##") + "м3""" + UkString
        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) + " )" + vbCrLf
        UlString = UlString + ul1
        '--- poiskm_2** КОНЕЦ подливка


783:    '--- 2()
        ' Preparation is drawn only when Check3 is checked. Its volume is the m_podg_tol thickness
        ' over the first Sx/Sy entry widened by 200 each way, minus ikol × thickness × the section
        ' used above. Example: thickness 100 on 2000 × 2000 gives 0.1 × 2.2 × 2.2 = 0.484 before
        ' the subtraction.
        If Check3.CheckState = CheckState.Checked Then
            i = Val(m_podg_tol.Text)
            y = (i / 1000 * (SxTable(CfIndex, 1) + 200) / 1000 * (SyTable(CfIndex, 1) + 200)) / 1000
            If So1bFlag = False Then
                If sros(ipoi, 79) = "True" Then
                    y = y - (ikol * i) / 1000 * Val(sros(ipoi, 7)) ^ 2
                Else
                    y = y - (ikol * i) / 1000 * 3.141592653589793 * Val(sros(ipoi, 7)) ^ 2 / 4
                End If
            End If


            '--- рисовка бетона подготовки1
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-88, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" ""Подготовка""" + UkString
            UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) + " )" + vbCrLf
            UlString = UlString + ul1


            m_st = ""
            num = Microsoft.VisualBasic.Right(F2Item.Text, Len(F2Item.Text) - 1)
            If Val(num) > 0 Then m_st = m_st + " F" + Format(Val(num), "0")
            num = Microsoft.VisualBasic.Right(W2Item.Text, Len(W2Item.Text) - 1)
            If Val(num) > 0 Then m_st = m_st + " W" + Format(Val(num), "0")

            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-108, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            ' The class is fixed at В7.5; only the F2 and W2 grades vary.
            UlString = UlString + " ""3.5"" ""0"" ""Бетон класса В7.5" + m_st + """" + UkString

            '--- рисовка объёма бетона подготовки
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-18, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" """ + Format(y, "0.0##") + "м3""" + UkString
            UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) + " )" + vbCrLf
            UlString = UlString + ul1

        End If
        '--- КОНЕЦ 2()

        '--- 3()
        ipris = ipoi
        ' priss reads ipris and sets _secondSegment. Coating is drawn only when that value is
        ' positive and So1bFlag is off.
        priss()
        If Val(_secondSegment) > 0 And So1bFlag = False Then
            ' Here fN means sros(ipoi, N). Above f32 - f44, the area is 2 × (f3 + f4) × (f32 -
            ' f44), plus 2 × (f42 + f43) × d × t_, plus f3 × f4 - f42 × f43 × t_. t_ is 1, 2 or 4
            ' for character 50 of f93 being 0, 1 or 2, or 3. Example: f3 = f4 = 2, f32 = 2, f44 =
            ' 0.6, segment 1.8, f42 = f43 = 0.8, t_ = 1 gives d = 0.4 and 11.2 + 1.28 + 3.36 =
            ' 15.84.
            If Val(_secondSegment) > Val(sros(ipoi, 32)) - Val(sros(ipoi, 44)) Then
                If Val(_secondSegment) >= Val(sros(ipoi, 32)) Then d = Val(sros(ipoi, 44))
                If Val(_secondSegment) < Val(sros(ipoi, 32)) Then d = Val(_secondSegment) - (Val(sros(ipoi, 32)) - Val(sros(ipoi, 44)))
                dlina = 2 * (Val(sros(ipoi, 3)) + Val(sros(ipoi, 4))) * (Val(sros(ipoi, 32)) - Val(sros(ipoi, 44)))
                If Val(Mid$(sros(ipoi, 93), 50, 1)) = 0 Then t_ = "1"
                If Val(Mid$(sros(ipoi, 93), 50, 1)) = 1 Or Val(Mid$(sros(ipoi, 93), 50, 1)) = 2 Then t_ = "2"
                If Val(Mid$(sros(ipoi, 93), 50, 1)) = 3 Then t_ = "4"
                dlina = dlina + 2 * (Val(sros(ipoi, 42)) + Val(sros(ipoi, 43))) * d * Val(t_)
                dlina = dlina + Val(sros(ipoi, 3)) * Val(sros(ipoi, 4)) - Val(sros(ipoi, 42)) * Val(sros(ipoi, 43)) * Val(t_)

            Else
                ' Otherwise only the side area up to the segment height counts: 2 × (f3 + f4) ×
                ' segment.
                dlina = 2 * (Val(sros(ipoi, 3)) + Val(sros(ipoi, 4))) * Val(_secondSegment)
            End If

            m_st = ""
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-108, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" ""Обмазка" + m_st + """" + UkString
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-18, "0") + ") (+ y1 " + Format(-6, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" """ + Format(dlina, "0.0#") + "м2""" + UkString
            UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) + " )" + vbCrLf
            UlString = UlString + ul1
        End If
        '--- КОНЕЦ 3()

        If obozn1 <> "" Then
            ' The embedded item block built at the start is attached here, after the open row is
            ' closed, so its rows end the specification.
            UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) + " )" + vbCrLf
            UlString = UlString + ul1 + obozn1
        End If

        '-------------- рисование таблицы ---------------
        z = 0 : k1 = 0
        ' Steel table width. z counts the main-class slots with mass and k1 the A240 slots with
        ' mass, each plus one for its "Итого" column if there are any. Width k4 = 15 × (z + k1) +
        ' 55. Example: two main diameters and one A240 give z = 3, k1 = 2 and k4 = 130.
        For k = 1 To 14
            If _quantityValues(k) > 0 Then z = z + 1
        Next k
        If z > 0 Then z = z + 1

        For k = 15 To 18
            If _quantityValues(k) > 0 Then k1 = k1 + 1
        Next k
        If k1 > 0 Then k1 = k1 + 1
        k4 = 15 * (z + k1) + 55
        ' Closes the last specification row's command before asking for the second table's corner.
        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) + " )" + vbCrLf

        ' x1 and y1 are reset from a new point, so the second table does not depend on where the
        ' specification ended.
        UlString = UlString + "( setq xy1 ( getpoint ""Укажите правый верхний угол таблицы ведомости расхода стали :"" ))" + UkString
        UlString = UlString + "( setq x1  ( car xy1))" + UkString
        UlString = UlString + "( setq y1  ( cadr xy1))" + UkString

        UlString = UlString + "(command ""_-lweight"" """ + acad.Text2(12).Text + """ )" + UkString

        UlString = UlString + "(command" + UkString
        ' One _line path draws the frame and the 40-wide mark column. It adds full-width rules 8
        ' and 40 below the top, and rules at 16, 24 and 32 that stop short of the "Всего" column.
        ' A divider k1 × 15 right of the mark column separates the A240 group from the main group
        ' between 16 and 32.
        UlString = UlString + """_line""" '------------ 1
        UlString = UlString + " (list (+ x1 " + Format(0, "0") + ") (+ y1 " + Format(0, "0") + "))"   '---- 1
        UlString = UlString + " (list (+ x1 " + Format(-k4, "0") + ") (+ y1 " + Format(0, "0") + "))"   '----- 2
        UlString = UlString + " (list (+ x1 " + Format(-k4, "0") + ") (+ y1 " + Format(-40, "0") + "))"   '----- 3
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 40, "0") + ") (+ y1 " + Format(-40, "0") + "))"   '----- 4
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 40, "0") + ") (+ y1 " + Format(0, "0") + "))"   '----- 5
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 40, "0") + ") (+ y1 " + Format(-8, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(0, "0") + ") (+ y1 " + Format(-8, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 40, "0") + ") (+ y1 " + Format(-8, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 40, "0") + ") (+ y1 " + Format(-16, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 40 + k1 * 15, "0") + ") (+ y1 " + Format(-16, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 40 + k1 * 15, "0") + ") (+ y1 " + Format(-32, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 40 + k1 * 15, "0") + ") (+ y1 " + Format(-16, "0") + "))"

        UlString = UlString + " (list (+ x1 " + Format(-15, "0") + ") (+ y1 " + Format(-16, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 40, "0") + ") (+ y1 " + Format(-16, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 40, "0") + ") (+ y1 " + Format(-24, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(-15, "0") + ") (+ y1 " + Format(-24, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 40, "0") + ") (+ y1 " + Format(-24, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 40, "0") + ") (+ y1 " + Format(-32, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(-15, "0") + ") (+ y1 " + Format(-32, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 40, "0") + ") (+ y1 " + Format(-32, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 40, "0") + ") (+ y1 " + Format(-40, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(0, "0") + ") (+ y1 " + Format(-40, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 40, "0") + ") (+ y1 " + Format(-40, "0") + ")) _c" + UkString

        ' Separate lines add the right edge down to 48, the "Всего" divider from 8 to 40, and the
        ' bottom row from 40 to 48 across the full width.
        UlString = UlString + """_line""" '------------ 2
        UlString = UlString + " (list (+ x1 " + Format(0, "0") + ") (+ y1 " + Format(0, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(0, "0") + ") (+ y1 " + Format(-48, "0") + ")) _c" + UkString

        UlString = UlString + """_line"""
        UlString = UlString + " (list (+ x1 " + Format(-15, "0") + ") (+ y1 " + Format(-8, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(-15, "0") + ") (+ y1 " + Format(-40, "0") + ")) _c" + UkString
        UlString = UlString + """_line"""
        UlString = UlString + " (list (+ x1 " + Format(-k4, "0") + ") (+ y1 " + Format(-40, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(-k4, "0") + ") (+ y1 " + Format(-48, "0") + "))"
        UlString = UlString + " (list (+ x1 " + Format(0, "0") + ") (+ y1 " + Format(-48, "0") + ")) _c" + UkString

        ' Column dividers for the two bottom rows: k runs from k4 - 40 down to 0 in steps of 15.
        ' With k4 = 130, that gives seven lines at 90, 75, ..., 0 left of x1.
        For k = k4 - 40 To 0 Step -15
            UlString = UlString + """_line""" '------------ 3
            UlString = UlString + " (list (+ x1 " + Format(-k, "0") + ") (+ y1 " + Format(-48, "0") + "))"
            UlString = UlString + " (list (+ x1 " + Format(-k, "0") + ") (+ y1 " + Format(-32, "0") + ")) _c" + UkString
        Next k

        '---- написание таблицы ведомости металла
        UlString = UlString + "(command ""_-lweight"" """ + acad.Text2(5).Text + """ )" + UkString
        UlString = UlString + """_text"""
        ' The title sits 8 above the corner at height 7, with its own lineweight.
        UlString = UlString + " (list (+ x1 " + Format(-k4, "0") + ") (+ y1 " + Format(8, "0") + "))"
        UlString = UlString + " ""7"" ""0"" ""Ведомость расхода стали, кг""" + UkString
        UlString = UlString + "(command ""_-lweight"" """ + acad.Text2(14).Text + """ )" + UkString
        UlString = UlString + """_text"""
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 50, "0") + ") (+ y1 " + Format(-6, "0") + "))"
        UlString = UlString + " ""3.5"" ""0"" ""Изделия арматурные""" + UkString
        UlString = UlString + """_text"""
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 50, "0") + ") (+ y1 " + Format(-14, "0") + "))"
        UlString = UlString + " ""3.5"" ""0"" ""Арматура класса""" + UkString

        ' A group title appears only when that group has mass: "A240" over the first k1 columns
        ' and obozn over the columns after them.
        If k1 > 0 Then
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-k4 + 50, "0") + ") (+ y1 " + Format(-22, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" ""A240""" + UkString
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-k4 + 43, "0") + ") (+ y1 " + Format(-30, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" ""ГОСТ 34028-2016""" + UkString
        End If

        If z > 0 Then
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-k4 + 50 + k1 * 15, "0") + ") (+ y1 " + Format(-22, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" """ + obozn + """" + UkString
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(-k4 + 43 + k1 * 15, "0") + ") (+ y1 " + Format(-30, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" ""ГОСТ 34028-2016""" + UkString
        End If

        '---- написание таблицы марка ростверка
        UlString = UlString + """_text"""
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 5, "0") + ") (+ y1 " + Format(-14, "0") + "))"
        UlString = UlString + " ""3.5"" ""0"" ""Марка""" + UkString
        UlString = UlString + """_text"""
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 5, "0") + ") (+ y1 " + Format(-22, "0") + "))"
        UlString = UlString + " ""3.5"" ""0"" ""ростверка""" + UkString

        ' The mark name goes into the bottom row of the mark column.
        UlString = UlString + """_text"""
        UlString = UlString + " (list (+ x1 " + Format(-k4 + 5, "0") + ") (+ y1 " + Format(-46, "0") + "))"
        UlString = UlString + " ""3.5"" ""0"" """ + Combo1.Text + """" + UkString

        '---- написание таблицы Всего
        UlString = UlString + """_text"""
        UlString = UlString + " (list (+ x1 " + Format(-13, "0") + ") (+ y1 " + Format(-22, "0") + "))"
        UlString = UlString + " ""3.5"" ""0"" ""Всего""" + UkString

        ' kod1 starts 1 unit inside the first value column and moves 15 per printed column. %%c is
        ' AutoCAD's code for the diameter sign, so slot 15 prints as the diameter sign followed by
        ' 6.
        y1 = 0.0#
        kod1 = -k4 + 40 + 1
        For k = 15 To 18
            If _quantityValues(k) > 0 Then
                If k = 15 Then t_ = "%%c6"
                If k = 16 Then t_ = "%%c8"
                If k = 17 Then t_ = "%%c10"
                If k = 18 Then t_ = "%%c12"

                UlString = UlString + """_text"""
                UlString = UlString + " (list (+ x1 " + Format(kod1, "0") + ") (+ y1 " + Format(-38, "0") + "))"
                UlString = UlString + " ""3.5"" ""0"" """ + t_ + """" + UkString
                UlString = UlString + """_text"""
                UlString = UlString + " (list (+ x1 " + Format(kod1, "0") + ") (+ y1 " + Format(-46, "0") + "))"
                UlString = UlString + " ""3.5"" ""0"" """ + Format(_quantityValues(k), "0.0") + """" + UkString

                kod1 = kod1 + 15
                y1 = y1 + _quantityValues(k)
            End If
        Next k
        ' The A240 subtotal; at this point y1 holds only A240 masses.
        If y1 > 0 Then
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(kod1, "0") + ") (+ y1 " + Format(-38, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" ""Итого""" + UkString
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(kod1, "0") + ") (+ y1 " + Format(-46, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" """ + Format(y1, "0.0") + """" + UkString

            kod1 = kod1 + 15
        End If
        '-----------------------------------
        p_kp = 0.0#
        ' Each main-class slot adds to both p_kp, the class subtotal, and y1, the grand total.
        For k = 1 To 14
            If _quantityValues(k) > 0 Then
                If k = 1 Then t_ = "%%c6"
                If k = 2 Then t_ = "%%c8"
                If k = 3 Then t_ = "%%c10"
                If k = 4 Then t_ = "%%c12"
                If k = 5 Then t_ = "%%c14"
                If k = 6 Then t_ = "%%c16"
                If k = 7 Then t_ = "%%c18"
                If k = 8 Then t_ = "%%c20"
                If k = 9 Then t_ = "%%c22"
                If k = 10 Then t_ = "%%c25"
                If k = 11 Then t_ = "%%c28"
                If k = 12 Then t_ = "%%c32"
                If k = 13 Then t_ = "%%c36"
                If k = 14 Then t_ = "%%c40"

                UlString = UlString + """_text"""
                UlString = UlString + " (list (+ x1 " + Format(kod1, "0") + ") (+ y1 " + Format(-38, "0") + "))"
                UlString = UlString + " ""3.5"" ""0"" """ + t_ + """" + UkString
                UlString = UlString + """_text"""
                UlString = UlString + " (list (+ x1 " + Format(kod1, "0") + ") (+ y1 " + Format(-46, "0") + "))"
                UlString = UlString + " ""3.5"" ""0"" """ + Format(_quantityValues(k), "0.0") + """" + UkString

                kod1 = kod1 + 15
                y1 = y1 + _quantityValues(k)
                p_kp = p_kp + _quantityValues(k)
            End If
        Next k
        ' The main-class subtotal column is printed only when some main diameter has mass.
        If p_kp > 0 Then
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(kod1, "0") + ") (+ y1 " + Format(-38, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" ""Итого""" + UkString
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(kod1, "0") + ") (+ y1 " + Format(-46, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" """ + Format(p_kp, "0.0") + """" + UkString

            kod1 = kod1 + 15
        End If

        ' Grand total in the "Всего" column. z and k1 each include their "Итого" column, so kod1
        ' has moved 15 × (z + k1) from -k4 + 41. It lands at -14, inside the rightmost 15-wide
        ' column.
        If y1 > 0 Then
            UlString = UlString + """_text"""
            UlString = UlString + " (list (+ x1 " + Format(kod1, "0") + ") (+ y1 " + Format(-46, "0") + "))"
            UlString = UlString + " ""3.5"" ""0"" """ + Format(y1, "0.0") + """" + UkString
            kod1 = kod1 + 15
        End If

    End Sub

End Class
