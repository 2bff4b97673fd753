' Handles the export menu click for foundation marks whose names in SfmTable start with the prefix
' typed in Text2. It collects the distinct mark numbers into Combo1 and asks the user which to
' export. It then fills the shared geometry tables (SxTable through KTable8), indexed by position
' in MainForm2.Combo1, and opens MainForm2, or reports a Revit export when RevIndex is 1. Checks
' run in a fixed order: prefix match, red cells left after Command1_Click, "!" markers in PileGrid
' column 0, and the 100-mark limit. A failed check exits before MainForm2's lists and the tables
' are filled. GoTo labels are used to skip rows and to leave loops early.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class fact_m
	Inherits System.Windows.Forms.Form
	'- 24.04.2023
	Public Sub m_exp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_exp.Click
		Dim q2s, i As Short
		Dim sj As String
		Dim nzz As String
		Dim otv_c As Boolean
        Dim jj, zc1, i01, ii, dim_m, ikolf, kzs As Short
        Dim sk, ss_ As String
        Dim b, j2r, ic, ir, i_d As Short
        Dim c, d As String
        Dim r, x, y As Short
        ' otv_c becomes True when a "!" marker is found in PileGrid column 0 for the rows being
        ' exported.
        otv_c = False

        ' 30.06.2021
        If Form1.Combo12(0).Items.Count <= 0 And RevIndex = 0 Then
            MsgBox("Для экспорта марок в DWG Конструктор следует задать как минимум одну анкерную базу.", vbExclamation + vbOKOnly, "DWG Конструктор")
        Else
            ' 02.03.2023
            Call Form1.InitializeTables()

            ' Every counted row's SfmTable(r, 1) must begin with the prefix, or the whole export
            ' stops. j2r keeps the highest number found.
            j2r = 0
            For r = 1 To Form1.PileGrid.Rows - 1
                ' Rows where characters 67–68 of sros(r, 93) give a value above 2 are left out of
                ' this check and of every later list.
                If Val(Mid(sros(r, 93), 67, 2)) > 2 Then GoTo pm
                ' A binary InStr is case-sensitive and returns 1 only when the prefix is at the
                ' very start. For example, with prefix "Ф" and name "Ф12", zc1 becomes 12.
                b = InStr(1, SfmTable(r, 1), Text2.Text, CompareMethod.Binary)
                If b = 1 Then
                    zc1 = Val(VB.Right(SfmTable(r, 1), Len(SfmTable(r, 1)) - Len(Text2.Text)))
                Else
                    MsgBox("В списке присутствуют ростверки с маркировкой, не совпадающей с заданной " + Text2.Text, vbExclamation + vbOKOnly, "DWG Конструктор")
                    Exit Sub
                End If
                If zc1 > j2r Then j2r = zc1
pm:         Next

            ' Combo1 is rebuilt with unique mark numbers formatted to five digits (12 becomes
            ' "00012"), so duplicates are caught by plain text comparison. Row 1 is added before
            ' the loop so the inner search has a list to compare against.
            Combo1.Items.Clear()
            b = InStr(1, SfmTable(1, 1), Text2.Text, CompareMethod.Binary) : zc1 = Val(VB.Right(SfmTable(1, 1), Len(SfmTable(1, 1)) - Len(Text2.Text)))
            If Val(Mid(sros(1, 93), 67, 2)) <= 2 Then Me.Combo1.Items.Add(VB.Format(zc1, "00000"))
            For r = 2 To Form1.PileGrid.Rows - 1
                If Val(Mid(sros(r, 93), 67, 2)) > 2 Then GoTo pm3
                b = InStr(1, SfmTable(r, 1), Text2.Text, CompareMethod.Binary) : zc1 = Val(VB.Right(SfmTable(r, 1), Len(SfmTable(r, 1)) - Len(Text2.Text)))
                For ic = 1 To Combo1.Items.Count
                    ' Jumping to pm3 skips the Add when the formatted number is already listed.
                    If VB.Format(zc1, "00000") = VB.Compatibility.VB6.Support.GetItemString(Combo1, ic - 1) Then GoTo pm3
                Next ic
                Combo1.Items.Add(VB.Format(zc1, "00000"))
pm3:        Next

            ' The answer is a comma-separated list of numbers, or 0 for all marks. An empty reply,
            ' including Cancel, ends the export.
            nzz = InputBox("Укажите цифрофой индекс фактической марки [" & Text2.Text & "] для экспорта в DWG Конструктор, например:" & vbCrLf & vbCrLf & " 1,2,4,5 - вывод четырех марок" & vbCrLf & " 0 - вывод всех марок", "Марки", "")
            If nzz = "" Then Exit Sub
            ' iredd is cleared before Command1_Click runs and read right after. A value of 1
            ' blocks exporting several marks or all marks.
            iredd = 0 : Call Command1_Click(Command1, New System.EventArgs)
            ' A comma at position 2 or later marks a list of numbers, and Val = 0 means all marks;
            ' both count as a multi-mark export here.
            If iredd = 1 And (InStr(nzz, ",", CompareMethod.Binary) > 1 Or Val(nzz) = 0) Then
                MsgBox("В списке присутствуют фундаменты, по которым не выполнены все расчеты.", vbExclamation + vbOKOnly, "DWG Конструктор")
                Exit Sub
            End If
            If InStr(nzz, ",", CompareMethod.Binary) <= 0 And Val(nzz) <> 0 Then
                iredd = 0
                ' The grid's current cell is moved to read CellBackColor, so the position is saved
                ' and restored. Red in any of columns 0–14 of the matching row means that mark is
                ' unfinished. ss_ keeps column 0 of that row so the row can be found in PileGrid below.
                x = Grid1.Row : y = Grid1.Col
                Grid1.Visible = False
                ' The mark number is read from column 1 after the prefix's length is cut off, so
                ' it compares numerically with the single number entered.
                For r = 1 To Grid1.Rows - 1
                    Grid1.Row = r : Grid1.Col = 1
                    ' Доработка для шифров "Фундамент  М-10"
                    If Val(VB.Right(Grid1.Text, Len(Grid1.Text) - Len(Text2.Text))) = Val(nzz) Then
                        For ic = 0 To 14
                            Grid1.Col = ic : If Grid1.Col = 0 Then ss_ = Grid1.Text
                            ' GoTo pm4 leaves both loops at the first red cell. The grid position
                            ' and visibility are restored at pm4 on either path.
                            If Grid1.CellBackColor = Color.Red Then iredd = 1 : GoTo pm4
                        Next ic
                    End If
                Next
pm4:            Grid1.Row = x : Grid1.Col = y
                Grid1.Visible = True
                If iredd = 1 Then
                    MsgBox("По указанной марке не выполнены все расчеты.", vbExclamation + vbOKOnly, "DWG Конструктор")
                    Exit Sub
                End If
            End If

            ' Ms1ChangeIndex stays at 1 only while PileGrid's current cell is moved. The row is
            ' restored afterwards if it was above 0.
            Ms1ChangeIndex = 1
            ii = Form1.PileGrid.Row
            ' For a multi-mark or all-marks export, column 0 of every row is scanned, and any "!"
            ' halts the export.
            If InStr(nzz, ",", CompareMethod.Binary) > 1 Or Val(nzz) = 0 Then Form1.PileGrid.Col = 0
            For r = 1 To Form1.PileGrid.Rows - 1
                Form1.PileGrid.Row = r
                If InStr(Form1.PileGrid.Text, "!") > 0 And (InStr(nzz, ",", CompareMethod.Binary) > 1 Or Val(nzz) = 0) Then otv_c = True : GoTo exxp
                ' For a single mark, only the row whose column 1 text equals ss_ (saved from Grid1
                ' above) is tested for "!".
                If InStr(nzz, ",", CompareMethod.Binary) <= 0 And Val(nzz) <> 0 Then Form1.PileGrid.Col = 1 : sk = Form1.PileGrid.Text : Form1.PileGrid.Col = 0 : If InStr(Form1.PileGrid.Text, "!") > 0 And InStr(nzz, ",", CompareMethod.Binary) <= 0 And Val(nzz) <> 0 And sk = ss_ Then otv_c = True : GoTo exxp
            Next r
' Column 1 is reselected and the flag cleared whether the loop ran to the end or jumped here.
exxp:       Form1.PileGrid.Col = 1 : Ms1ChangeIndex = 0 : If ii > 0 Then Form1.PileGrid.Row = ii

            If otv_c = True And (InStr(nzz, ",", CompareMethod.Binary) > 1 Or Val(nzz) = 0) Then
                MsgBox("Внимание! В списке присутствую ростверки, расчет которых не выполнен на все комбинации нагрузок.", vbExclamation + vbOKOnly, "DWG Конструктор")
                Exit Sub
            ElseIf otv_c = True And InStr(nzz, ",", CompareMethod.Binary) <= 0 And Val(nzz) Then
                MsgBox("Внимание! По указанной марке не выполнены расчеты на все комбинации нагрузок.", vbExclamation + vbOKOnly, "DWG Конструктор")
                Exit Sub
            End If

            ' The limit of 100 applies only to the all-marks export when RevIndex is 0.
            If Val(nzz) = 0 And Combo1.Items.Count > 100 And RevIndex = 0 Then
                MsgBox("Вывод всех марок возможен при общем количестве 100 и менее.", vbExclamation + vbOKOnly, "DWG Конструктор")
                Exit Sub
            End If

            ' This splits the entered list into idim(1..dim_m). For "1,2,4", each comma closes a
            ' token, so Val("1,") = 1 and Val("2,") = 2. The last character closes the final
            ' token, giving Val("4") = 4 and dim_m = 3. For input "0", dim_m stays 0, which
            ' selects every mark.
            dim_m = 0
            If Val(nzz) > 0 Then
                d = nzz : nzz = ""
                For i = 1 To Len(d)
                    c = Mid(d, i, 1)
                    If c <> "," And i <> Len(d) Then
                        nzz = nzz + c
                    Else
                        nzz = nzz + c : dim_m = dim_m + 1
                        ReDim Preserve idim(dim_m)
                        idim(dim_m) = Val(nzz)
                        nzz = ""
                    End If
                Next i
            End If

            ' 05.07.2021
            If RevIndex = 0 Then MainForm2.Combo1.Items.Clear()
            If RevIndex = 0 Then MainForm2.Combo4.Items.Clear()
            ' When dim_m > 0, marks not in idim jump to pm6 and are skipped. When dim_m is 0,
            ' control falls through to pm5 and every mark in Combo1 is exported.
            For ic = 1 To Combo1.Items.Count
                If dim_m > 0 Then
                    For ir = 1 To dim_m
                        If idim(ir) = Val(VB.Compatibility.VB6.Support.GetItemString(Combo1, ic - 1)) Then GoTo pm5
                    Next
                    GoTo pm6
                End If
pm5:
                ' With RevIndex of 1 or more, each mark skips the table filling below.
                If RevIndex >= 1 Then GoTo pm6
                MainForm2.Combo1.Items.Add(Text2.Text + VB.Format(Val(VB.Compatibility.VB6.Support.GetItemString(Combo1, ic - 1)), "0"))
                ' The first PileGrid row with this mark number supplies all the geometry.
                For i01 = 1 To Form1.PileGrid.Rows - 1
                    zc1 = Val(VB.Right(SfmTable(i01, 1), Len(SfmTable(i01, 1)) - Len(Text2.Text)))
                    If zc1 = Val(VB.Compatibility.VB6.Support.GetItemString(Combo1, ic - 1)) Then jj = i01 : GoTo pm7
                Next
                GoTo pm6
' Combo4 gets the value of characters 55–58 of sros(jj, 93), in step with Combo1.
pm7:            MainForm2.Combo4.Items.Add(Str(Val(Mid(sros(jj, 93), 55, 4))))
                ' Tables are indexed by position in MainForm2.Combo1, starting at 1, so adding the item
                ' must come first.
                i = MainForm2.Combo1.Items.Count

                ' Sizes come from sros columns 3, 4, 32 and 44, multiplied by 1000.
                ' KTable1–KTable4 frame the outline from 0 to Sx along X and from 0 to Sy along Y.
                SxTable(i, 1) = Val(sros(jj, 3)) * 1000
                SyTable(i, 1) = CStr(Val(sros(jj, 4)) * 1000)
                HcTable(i, 1) = Val(sros(jj, 32)) * 1000 - Val(sros(jj, 44)) * 1000
                KTable1(i, 1) = 0
                KTable2(i, 1) = Val(sros(jj, 3)) * 1000
                KTable3(i, 1) = 0
                KTable4(i, 1) = Val(sros(jj, 4)) * 1000
                VynTable(i) = Val(sros(jj, 5)) - Val(sros(jj, 32))
                ' A PaTable slot is 0 if IsfmTable entries 1 and 3 are both ≤ 0, or entries 2 and
                ' 4 are both ≤ 0, or sros(jj, 44) is zero. Otherwise it is 1. Slot 1 is always
                ' set.
                If (IsfmTable(jj, 1) <= 0 And IsfmTable(jj, 3) <= 0) Or (IsfmTable(jj, 2) <= 0 And IsfmTable(jj, 4) <= 0) Or Val(sros(jj, 44)) = 0 Then
                    PaTable(i, 1) = 0
                Else
                    PaTable(i, 1) = 1
                End If
                ' Character 50 of sros(jj, 93) selects how many slots are set. "1" or "2" also
                ' fills slot 2, "3" fills slots 2–4, and "0" leaves only slot 1.
                If Mid(sros(jj, 93), 50, 1) = "1" Or Mid(sros(jj, 93), 50, 1) = "2" Then
                    If (IsfmTable(jj, 1) <= 0 And IsfmTable(jj, 3) <= 0) Or (IsfmTable(jj, 2) <= 0 And IsfmTable(jj, 4) <= 0) Or Val(sros(jj, 44)) = 0 Then
                        PaTable(i, 2) = 0
                    Else
                        PaTable(i, 2) = 1
                    End If
                End If
                If Mid(sros(jj, 93), 50, 1) = "3" Then
                    If (IsfmTable(jj, 1) <= 0 And IsfmTable(jj, 3) <= 0) Or (IsfmTable(jj, 2) <= 0 And IsfmTable(jj, 4) <= 0) Or Val(sros(jj, 44)) = 0 Then
                        PaTable(i, 2) = 0
                    Else
                        PaTable(i, 2) = 1
                    End If
                    If (IsfmTable(jj, 1) <= 0 And IsfmTable(jj, 3) <= 0) Or (IsfmTable(jj, 2) <= 0 And IsfmTable(jj, 4) <= 0) Or Val(sros(jj, 44)) = 0 Then
                        PaTable(i, 3) = 0
                    Else
                        PaTable(i, 3) = 1
                    End If
                    If (IsfmTable(jj, 1) <= 0 And IsfmTable(jj, 3) <= 0) Or (IsfmTable(jj, 2) <= 0 And IsfmTable(jj, 4) <= 0) Or Val(sros(jj, 44)) = 0 Then
                        PaTable(i, 4) = 0
                    Else
                        PaTable(i, 4) = 1
                    End If
                End If
                ' Val reads only the leading number, so for sros(jj, 42) = "0.9/0.15", PxTable
                ' gets 0.9 × 1000 = 900.
                PxTable(i, 1) = Val(sros(jj, 42)) * 1000
                PyTable(i, 1) = Val(sros(jj, 43)) * 1000
                ' 15.02.2023
                sk = "" : sj = "" : q2s = 1
                ' This collects the text between the first and second "/" of sros(jj, 42). For
                ' "0.9/0.15", sk becomes "0.15", so _isoX below is 150. The same is done for
                ' sros(jj, 43) into sj.
                For i01 = 1 To Len(sros(jj, 42))
                    ss_ = Mid(sros(jj, 42), i01, 1)
                    If ss_ = "/" Then
                        q2s = q2s + 1
                    ElseIf q2s = 2 Then
                        sk = sk + ss_
                    End If
                Next
                q2s = 1
                For i01 = 1 To Len(sros(jj, 43))
                    ss_ = Mid(sros(jj, 43), i01, 1)
                    If ss_ = "/" Then
                        q2s = q2s + 1
                    ElseIf q2s = 2 Then
                        sj = sj + ss_
                    End If
                Next
                _isoX = Val(sk) * 1000
                isogsy = Val(sj) * 1000
                DxTable(i, 1) = _isoX
                DyTable(i, 1) = isogsy
                HTable(i, 1) = Val(sros(jj, 32)) * 1000
                ' KTable5/KTable6 are the X bounds of a Px-wide piece centred in Sx and shifted by
                ' _isoX. With Sx = 2.4, Px = 0.9 and _isoX = 150, they are 1200 − 450 + 150 = 900
                ' and 1200 + 450 + 150 = 1800. KTable7/KTable8 do the same along Y.
                KTable5(i, 1) = (Val(sros(jj, 3)) * 1000 / 2) - (Val(sros(jj, 42)) * 1000 / 2) + _isoX
                KTable6(i, 1) = (Val(sros(jj, 3)) * 1000 / 2) + (Val(sros(jj, 42)) * 1000 / 2) + _isoX
                KTable7(i, 1) = (Val(sros(jj, 4)) * 1000 / 2) - (Val(sros(jj, 43)) * 1000 / 2) + isogsy
                KTable8(i, 1) = (Val(sros(jj, 4)) * 1000 / 2) + (Val(sros(jj, 43)) * 1000 / 2) + isogsy

                ' 23.06.2023
                If Mid(sros(jj, 93), 50, 1) = "1" Or Mid(sros(jj, 93), 50, 1) = "3" Then
                    KTable5(i, 1) = KTable5(i, 1) - Val(sros(jj, 127)) / 2
                    KTable6(i, 1) = KTable6(i, 1) - Val(sros(jj, 127)) / 2
                    DxTable(i, 1) = _isoX - Val(sros(jj, 127)) / 2
                    ' Layout "3" also moves pieces 1 and 2 up by half of Val(sros(jj, 128)).
                    If Mid(sros(jj, 93), 50, 1) = "3" Then
                        KTable7(i, 1) = KTable7(i, 1) + Val(sros(jj, 128)) / 2
                        KTable8(i, 1) = KTable8(i, 1) + Val(sros(jj, 128)) / 2
                        DyTable(i, 1) = isogsy + Val(sros(jj, 128)) / 2
                    End If
                    PxTable(i, 2) = Val(sros(jj, 42)) * 1000
                    PyTable(i, 2) = Val(sros(jj, 43)) * 1000
                    DxTable(i, 2) = _isoX + Val(sros(jj, 127)) / 2
                    DyTable(i, 2) = isogsy
                    HTable(i, 2) = Val(sros(jj, 32)) * 1000
                    KTable5(i, 2) = (Val(sros(jj, 3)) * 1000 / 2) - (Val(sros(jj, 42)) * 1000 / 2) + _isoX + Val(sros(jj, 127)) / 2
                    KTable6(i, 2) = (Val(sros(jj, 3)) * 1000 / 2) + (Val(sros(jj, 42)) * 1000 / 2) + _isoX + Val(sros(jj, 127)) / 2
                    KTable7(i, 2) = (Val(sros(jj, 4)) * 1000 / 2) - (Val(sros(jj, 43)) * 1000 / 2) + isogsy
                    KTable8(i, 2) = (Val(sros(jj, 4)) * 1000 / 2) + (Val(sros(jj, 43)) * 1000 / 2) + isogsy
                    If Mid(sros(jj, 93), 50, 1) = "3" Then
                        KTable7(i, 2) = KTable7(i, 2) + Val(sros(jj, 128)) / 2
                        DyTable(i, 2) = isogsy + Val(sros(jj, 128)) / 2
                        KTable8(i, 2) = KTable8(i, 2) + Val(sros(jj, 128)) / 2
                        ' Pieces 3 and 4 repeat the X split at minus half of sros(jj, 128),
                        ' completing a 2×2 arrangement.
                        PxTable(i, 3) = Val(sros(jj, 42)) * 1000
                        PyTable(i, 3) = Val(sros(jj, 43)) * 1000
                        DxTable(i, 3) = _isoX - Val(sros(jj, 127)) / 2
                        DyTable(i, 3) = isogsy - Val(sros(jj, 128)) / 2
                        HTable(i, 3) = Val(sros(jj, 32)) * 1000
                        KTable5(i, 3) = (Val(sros(jj, 3)) * 1000 / 2) - (Val(sros(jj, 42)) * 1000 / 2) + _isoX - Val(sros(jj, 127)) / 2
                        KTable6(i, 3) = (Val(sros(jj, 3)) * 1000 / 2) + (Val(sros(jj, 42)) * 1000 / 2) + _isoX - Val(sros(jj, 127)) / 2
                        KTable7(i, 3) = (Val(sros(jj, 4)) * 1000 / 2) - (Val(sros(jj, 43)) * 1000 / 2) + isogsy - Val(sros(jj, 128)) / 2
                        KTable8(i, 3) = (Val(sros(jj, 4)) * 1000 / 2) + (Val(sros(jj, 43)) * 1000 / 2) + isogsy - Val(sros(jj, 128)) / 2
                        PxTable(i, 4) = Val(sros(jj, 42)) * 1000
                        PyTable(i, 4) = Val(sros(jj, 43)) * 1000
                        DxTable(i, 4) = _isoX + Val(sros(jj, 127)) / 2
                        DyTable(i, 4) = isogsy - Val(sros(jj, 128)) / 2
                        HTable(i, 4) = Val(sros(jj, 32)) * 1000
                        KTable5(i, 4) = (Val(sros(jj, 3)) * 1000 / 2) - (Val(sros(jj, 42)) * 1000 / 2) + _isoX + Val(sros(jj, 127)) / 2
                        KTable6(i, 4) = (Val(sros(jj, 3)) * 1000 / 2) + (Val(sros(jj, 42)) * 1000 / 2) + _isoX + Val(sros(jj, 127)) / 2
                        KTable7(i, 4) = (Val(sros(jj, 4)) * 1000 / 2) - (Val(sros(jj, 43)) * 1000 / 2) + isogsy - Val(sros(jj, 128)) / 2
                        KTable8(i, 4) = (Val(sros(jj, 4)) * 1000 / 2) + (Val(sros(jj, 43)) * 1000 / 2) + isogsy - Val(sros(jj, 128)) / 2
                    End If
                End If

                ' Layout "2" splits along Y only. Piece 1 moves by plus half of Val(sros(jj,
                ' 128)), and piece 2 keeps X and moves by minus half.
                If Mid(sros(jj, 93), 50, 1) = "2" Then
                    KTable7(i, 1) = KTable7(i, 1) + Val(sros(jj, 128)) / 2
                    KTable8(i, 1) = KTable8(i, 1) + Val(sros(jj, 128)) / 2
                    DyTable(i, 1) = isogsy + Val(sros(jj, 128)) / 2
                    PxTable(i, 2) = Val(sros(jj, 42)) * 1000
                    PyTable(i, 2) = Val(sros(jj, 43)) * 1000
                    DxTable(i, 2) = _isoX
                    DyTable(i, 2) = isogsy - Val(sros(jj, 128)) / 2
                    HTable(i, 2) = Val(sros(jj, 32)) * 1000
                    KTable5(i, 2) = (Val(sros(jj, 3)) * 1000 / 2) - (Val(sros(jj, 42)) * 1000 / 2) + _isoX
                    KTable6(i, 2) = (Val(sros(jj, 3)) * 1000 / 2) + (Val(sros(jj, 42)) * 1000 / 2) + _isoX
                    KTable7(i, 2) = (Val(sros(jj, 4)) * 1000 / 2) - (Val(sros(jj, 43)) * 1000 / 2) + isogsy - Val(sros(jj, 128)) / 2
                    KTable8(i, 2) = (Val(sros(jj, 4)) * 1000 / 2) + (Val(sros(jj, 43)) * 1000 / 2) + isogsy - Val(sros(jj, 128)) / 2
                End If

                '   23.06.2023
                If Mid(sros(jj, 93), 50, 1) = "0" Then
                    kzs = 2
                    i_d = 6
                End If
                If Mid(sros(jj, 93), 50, 1) = "1" Or Mid(sros(jj, 93), 50, 1) = "2" Then
                    kzs = 3
                    i_d = 6
                End If
                If Mid(sros(jj, 93), 50, 1) = "3" Then
                    kzs = 5
                    i_d = 6
                End If
                For ikolf = kzs To i_d
                Next

pm6:        Next ic
            ' The Revit path ends with the success message only. Otherwise, MainForm2 is prepared
            ' and shown.
            If RevIndex = 1 Then
                MsgBox("Экспорт выполнен успешно.", vbInformation, "Экспорт в Revit")
            Else
                ' 05.07.2021
                CplIndex = 11
                ' The old button image is disposed only after the new one is assigned, so the
                ' button never holds a disposed image. Image.FromFile keeps its file open until
                ' the image is disposed.
                Dim oldImage As System.Drawing.Image = MainForm2.Command11.Image
                MainForm2.Command11.Image = System.Drawing.Image.FromFile(sdir_ + "arw05rt.ico")
                If oldImage IsNot Nothing Then oldImage.Dispose()

                ' 06.03.2023
                MainForm2.Combo3.Items.Clear()
                ' MainForm2.Combo3 is refilled from Form1.Combo12(0) in the same order.
                i = Form1.Combo12(0).Items.Count

                ' GetItemString uses zero-based indexes, hence r − 1 while r runs from 1.
                For r = 1 To i
                    MainForm2.Combo3.Items.Add(VB.Compatibility.VB6.Support.GetItemString(Form1.Combo12(0), r - 1))
                Next

                ' 05.07.2021
                If MainForm2.Combo1.Items.Count = 0 Then
                    MsgBox("Неверно заданы номера марок.", vbExclamation + vbOKOnly, "DWG Конструктор")
                Else
                    MainForm2.Show()
                    ' This form is hidden, not closed, while MainForm2 is open.
                    Me.Visible = False
                    ' The frame title shows how many marks were exported.
                    MainForm2.Frame1.Text = "Марки фундаментов - " & Str(MainForm2.Combo1.Items.Count)
                End If
            End If
        End If
    End Sub

End Class
