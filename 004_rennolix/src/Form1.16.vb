' Fills the three-column CoefficientsForm.ResultGrid with utilisation checks for the cap on the
' selected PileGrid row. Depending on the shared mode value i_kf, it also builds or fills the
' koef_table summary. Each check follows one pattern: column 0 gets the label, column 1 the
' formatted value from nkif, SvKfiTable or the Q fields, and column 2 a colour band that is green
' up to 0.9, yellow above 0.9 up to 1 and red above 1. Rows have fixed numbers, and mode 2 writes
' each shown text into a fixed koef_table.dgv1 column index, so the grid rows and the column order
' that mode 1 adds must stay in step. Mode 2 relies on mode 1 having already added those columns
' and on dgv1 having at least zi rows.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills CoefficientsForm.ResultGrid for the cap on the current PileGrid row. It runs in three modes set by i_kf.
    ''' Mode 0 writes the grid and shows CoefficientsForm. Mode 1 also adds a checklist item and a
    ''' non-sortable column to koef_table for each check. Mode 2 copies each shown text and its
    ''' colour into row zi - 1 of koef_table.dgv1.
    ''' </summary>
    Private Sub P2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PlotBox.Click
        ' a holds "^" when a check has no value for this row, and the colour step then resets
        ' column 2 to the row background. sna carries the column 1 text over to the mode 2 summary
        ' write. elemName is spliced into the strength labels and an into the crack labels.
        Dim a, an, sna, elemName As String
        Dim i As Short

        ' A grid with one row has only its header, so no cap is selected. Style 48 shows the
        ' exclamation icon with an OK button, and nothing on the forms changes.
        If PileGrid.Rows <= 1 Then
            MsgBox("Укажите марку ростверка.", 48, "Расчет")
            Exit Sub
        End If

        ' zi is the row into nkif and SvKfiTable. Minus one, it is also the row in
        ' koef_table.dgv1, so PileGrid row 1 lands in summary row 0.
        Dim zi As Short = PileGrid.Row


        ' Only mode 0 records the grid row and calls prisvoenie first. Modes 1 and 2 read nkif and
        ' the other fields as they already stand, so those must hold results for row zi when these
        ' modes run.
        If i_kf = 0 Then
            _currentGridRow = PileGrid.Row
            prisvoenie()
        End If


        ' Index 0, index 5 or no selection (-1) picks the подколонник wording; only indices 1
        ' through 4 pick the wall wording in the next block.
        If Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex = 5 Then
            elemName = "подколонника"
            an = "подколоннике"
        End If
        If Combo14.SelectedIndex > 0 And Combo14.SelectedIndex < 5 Then
            elemName = "стены"
            an = "стене"
        End If

        ' ispyitan is called before the first cell is written; every later read of nkif and of the
        ' Isp flags happens after this call.
        ispyitan()
        With CoefficientsForm.ResultGrid
            ' Every block sets .Col and .Row before touching .Text or .CellBackColor, because the
            ' grid works on one current cell and each property write lands on whichever cell was
            ' selected last.
            .Col = 0
            .Row = 1 : .Text = "Местная прочность " & elemName & " (С)"
            If i_kf = 1 Then
                ' In mode 1 the label just written is added to chlb1 and a column is appended to
                ' dgv1. The order of these Add calls fixes the dgv1 column indexes that mode 2
                ' uses: C at 1, N at 2, Q at 3 and so on.
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k2", "C")
                koef_table.dgv1.Columns("k2").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            ' Row backgrounds alternate between light grey and white. ColorTranslator.FromOle
            ' reads the number as an OLE BGR value, so &HE0E0E0 is light grey, &HFF red, &HFFFF
            ' yellow and &H80FF80 light green.
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            .Col = 1
            ' nkif(zi, 25) acts as a level gate, and this check needs at least 2. In a single-line
            ' If, both statements after Else belong to the Else branch, so a is set to "^" only
            ' when "-" is shown.
            If nkif(zi, 25) >= 2 Then .Text = Format(nkif(zi, 9), "0.00") Else .Text = "-" : a = "^"
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            ' sna is taken before the move to column 2, so it holds the shown text, e.g. "0.87",
            ' and not the empty indicator cell.
            sna = .Text
            .Col = 2
            ' The colour is chosen from the raw nkif value even when "-" is shown; the "^" line
            ' below then replaces it with the row background. Example: 0.87 gives green, 0.95
            ' yellow and 1.12 red.
            If nkif(zi, 9) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 9) > 0.9 And nkif(zi, 9) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 9) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            ' After .Col = 2, CellBackColor reads the indicator colour just set, so dgv1 gets the
            ' same text and colour as the visible row.
            If i_kf = 2 Then koef_table.dgv1.Item(1, zi - 1).Value = sna : koef_table.dgv1.Item(1, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With

        With CoefficientsForm.ResultGrid
            .Col = 0
            ' a is cleared at the start of each later block so that a "^" from the previous check
            ' does not blank this check's colour.
            a = ""
            .Row = 2 : .Text = "Прочность " & elemName & " на внецентренное сжатие (растяжение) (N)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k3", "N")
                koef_table.dgv1.Columns("k3").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .CellBackColor = Color.White
            .Col = 1
            ' The nested If belongs to the Then part, so a negative value is replaced by " !" only
            ' when the level is at least 3. With a lower level, the next line shows "-".
            If nkif(zi, 25) >= 3 Then .Text = Format(nkif(zi, 10), "0.00") : If nkif(zi, 10) < 0 Then .Text = " !"
            If nkif(zi, 25) < 3 Then .Text = "-" : a = "^"

            .CellBackColor = Color.White

            sna = .Text
            .Col = 2
            If nkif(zi, 10) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 10) > 0.9 And nkif(zi, 10) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            ' A negative value also turns red here, as does anything above 1, to match the " !"
            ' text.
            If nkif(zi, 10) > 1 Or nkif(zi, 10) < 0 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = Color.White
            If i_kf = 2 Then koef_table.dgv1.Item(2, zi - 1).Value = sna : koef_table.dgv1.Item(2, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With

        With CoefficientsForm.ResultGrid
            .Col = 0
            a = ""
            .Row = 3 : .Text = "Прочность " & elemName & " на поперечную силу без учета поперечной арматуры (Q)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k4", "Q")
                koef_table.dgv1.Columns("k4").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            .Col = 1
            ' Q needs level 3. Its value in nkif(zi, 12) also decides below whether the Qx and Qy
            ' rows are filled.
            If nkif(zi, 25) >= 3 Then .Text = Format(nkif(zi, 12), "0.00") Else .Text = "-" : a = "^"

            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            sna = .Text
            .Col = 2
            If nkif(zi, 12) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 12) > 0.9 And nkif(zi, 12) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 12) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            If i_kf = 2 Then koef_table.dgv1.Item(3, zi - 1).Value = sna : koef_table.dgv1.Item(3, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
            .Col = 0
            a = ""
        End With

        ' The Qx and Qy rows are filled only in mode 0 and only when Q exceeds 1. Modes 1 and 2
        ' always jump to m111, so no Qx or Qy column is added to dgv1, and As takes index 4 right
        ' after Q.
        If nkif(zi, 12) <= 1 Or i_kf >= 1 Then GoTo m111

        ' Rows 4 and 5 take no sna and have no mode 2 write; they appear only on the visible grid.
        With CoefficientsForm.ResultGrid
            .Row = 4 : .Text = "Прочность " & elemName & " на поперечную силу с учетом поперечной арматуры (Qx)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k5", "Qx")
                koef_table.dgv1.Columns("k5").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            .Col = 1
            ' When the level allows a value, a QaXValue of 0 or less together with a QValue above
            ' 1 is shown as "!" instead of the number.
            If nkif(zi, 25) >= 3 Then .Text = Format(QaXValue, "0.00") : If QaXValue <= 0 And QValue > 1 Then .Text = "!"
            If nkif(zi, 25) < 3 Then .Text = "-" : a = "^"

            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            .Col = 2
            If QaXValue <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If QaXValue > 0.9 And QaXValue <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            ' And binds tighter than Or. With this line and the next, the cell turns red when
            ' QaXValue is above 1, below 0, or exactly 0 while QValue exceeds 1. Example: QaXValue
            ' 0 with QValue 1.3 gives red, while QaXValue 0 with QValue 0.8 keeps the green from
            ' the first line.
            If QaXValue > 1 Or QaXValue = 0 And QaYValue = 0 And QValue > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If QaXValue < 0 Or QaXValue > 1 Or QaXValue = 0 And QValue > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            .Col = 0
            a = ""
            .Row = 5 : .Text = "Прочность " & elemName & " на поперечную силу с учетом поперечной арматуры (Qy)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k6", "Qy")
                koef_table.dgv1.Columns("k6").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            .Col = 1
            If nkif(zi, 25) >= 3 Then .Text = Format(QaYValue, "0.00") : If QaYValue <= 0 And QValue > 1 Then .Text = "!"
            If nkif(zi, 25) < 3 Then .Text = "-" : a = "^"

            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            .Col = 2
            If QaYValue <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If QaYValue > 0.9 And QaYValue <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If QaYValue < 0 Or QaYValue > 1 Or QaYValue = 0 And QValue > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            .Col = 0
            a = ""
        End With
' m111 is reached either after the Qx/Qy rows or straight from the skip above. From here on, every
' mode runs the same blocks.
m111:
        With CoefficientsForm.ResultGrid
            .Row = 6 : .Text = "Площадь сечения арматуры (As)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k7", "As")
                koef_table.dgv1.Columns("k7").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .CellBackColor = Color.White
            .Col = 1
            If nkif(zi, 25) >= 3 Then
                If nkif(zi, 11) >= 0 Then .Text = Format(nkif(zi, 11), "0.00")
                If nkif(zi, 11) < 0 Then .Text = " !"
            End If
            If nkif(zi, 25) < 3 Then .Text = "-" : a = "^"

            .CellBackColor = Color.White

            sna = .Text
            .Col = 2
            If nkif(zi, 11) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 11) > 0.9 And nkif(zi, 11) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 11) > 1 Or nkif(zi, 11) < 0 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = Color.White
            If i_kf = 2 Then koef_table.dgv1.Item(4, zi - 1).Value = sna : koef_table.dgv1.Item(4, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With
        With CoefficientsForm.ResultGrid
            .Col = 0
            a = ""
            ' Crack-opening rows use sentinel values in nkif. A 0 shows "M < Mcrc" with green, -1
            ' shows "Gs > Rs,ser" with red, and a positive value is shown and banded like the
            ' other checks.
            .Row = 7 : .Text = "Продолжительное раскрытие трещин в " & an & " (Тп)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k8", "Тп")
                koef_table.dgv1.Columns("k8").SortMode = DataGridViewColumnSortMode.NotSortable
            End If

            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            .Col = 1
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            ' Example: nkif(zi, 21) = 0.45 passes both sentinel tests, is shown as "0.45" and is
            ' banded green below. A 0 or -1 leaves the block early.
            If nkif(zi, 25) >= 3 Then
                If nkif(zi, 21) = 0 Then
                    .Text = "M < Mcrc"
                    sna = .Text
                    .Col = 2
                    .CellBackColor = ColorTranslator.FromOle(&H80FF80)
                    ' GoTo m1 lands on End With and skips the generic banding, so the sentinel
                    ' colour set here is kept. sna already holds the sentinel text for the
                    ' summary.
                    GoTo m1
                End If

                If nkif(zi, 21) = -1 Then
                    .Text = "Gs > Rs,ser"
                    sna = .Text
                    .Col = 2 : .CellBackColor = ColorTranslator.FromOle(&HFF) : GoTo m1
                End If

                If nkif(zi, 21) > 0 Then
                    .Text = Format(nkif(zi, 21), "0.00")
                End If
            End If
            ' A level below 3 falls through to "-". Banding then runs on the raw value, and the
            ' "^" marker resets it to grey.
            If nkif(zi, 25) < 3 Then .Text = "-" : a = "^"

            sna = .Text
            .Col = 2
            If nkif(zi, 21) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 21) > 0.9 And nkif(zi, 21) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 21) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
m1:     End With

        ' With DetailMenuItem cleared, the current cell is set to white; that cell is column 2 on
        ' every path above. Column 1 then shows "отключено" over the value.
        If DetailMenuItem.Checked = False Then
            With CoefficientsForm.ResultGrid
                .CellBackColor = Color.White
                .Col = 1
                .Text = "отключено"
            End With
        End If
        With CoefficientsForm.ResultGrid
            ' In mode 2 this writes the sna taken before any "отключено" override, with the colour
            ' of the current cell. After an override that cell is column 1; otherwise it is column
            ' 2.
            If i_kf = 2 Then koef_table.dgv1.Item(5, zi - 1).Value = sna : koef_table.dgv1.Item(5, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
            .Col = 0
            a = ""
            .Row = 8
            .CellBackColor = Color.White
            ' Row 8 follows row 7 for the short-term value in nkif(zi, 22).
            .Text = "Кратковременное раскрытие трещин в " & an & " (Тк)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k9", "Тк")
                koef_table.dgv1.Columns("k9").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .Col = 1
            .CellBackColor = Color.White
            If nkif(zi, 25) >= 3 Then
                If nkif(zi, 22) = 0 And qkitro = 0 Then
                    .Text = "M < Mcrc"
                    sna = .Text
                    .Col = 2
                    .CellBackColor = ColorTranslator.FromOle(&H80FF80)
                    GoTo m2
                End If

                If nkif(zi, 22) = -1 Then
                    .Text = "Gs > Rs,ser"
                    sna = .Text
                    .Col = 2
                    .CellBackColor = ColorTranslator.FromOle(&HFF)
                    GoTo m2
                End If

                ' Unlike row 7, zero is also formatted here (>= 0), which the qkitro case above
                ' relies on.
                If nkif(zi, 22) >= 0 Then .Text = Format(nkif(zi, 22), "0.00")
            End If

            If nkif(zi, 25) < 3 Then .Text = "-" : a = "^"

            sna = .Text
            .Col = 2
            If nkif(zi, 22) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 22) > 0.9 And nkif(zi, 22) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 22) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            ' Row 8 is a white row, so the "^" reset uses white rather than grey.
            If a = "^" Then .CellBackColor = Color.White
m2:     End With

        If DetailMenuItem.Checked = False Then
            With CoefficientsForm.ResultGrid
                .CellBackColor = Color.White
                .Col = 1
                .Text = "отключено"
            End With
        End If
        With CoefficientsForm.ResultGrid
            ' This is the same write as for row 7, but into dgv1 column 6.
            If i_kf = 2 Then koef_table.dgv1.Item(6, zi - 1).Value = sna : koef_table.dgv1.Item(6, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
            .Col = 0
            a = ""
            ' Row 9 is a blank separator: all three cells get grey and column 0 is emptied. It has
            ' no mode 1 or mode 2 entry.
            .Row = 9 : .Text = ""
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            .Col = 1
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            .Col = 2
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            .Col = 0
            a = ""
            .Row = 10
            .CellBackColor = Color.White
            .Text = "Прочность плиты на поперечную силу без поперечной арматуры (Qп)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k10", "Qп")
                koef_table.dgv1.Columns("k10").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .Col = 1
            ' The slab checks at rows 10, 12, 13 and 14 need only level 2, while the moment check
            ' at row 11 needs level 3.
            If nkif(zi, 25) >= 2 Then .Text = Format(nkif(zi, 14), "0.00") Else .Text = "-" : a = "^"

            .CellBackColor = Color.White

            sna = .Text
            .Col = 2
            If nkif(zi, 14) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 14) > 0.9 And nkif(zi, 14) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 14) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = Color.White
            If i_kf = 2 Then koef_table.dgv1.Item(7, zi - 1).Value = sna : koef_table.dgv1.Item(7, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With
        With CoefficientsForm.ResultGrid
            .Col = 0
            a = ""
            ' nkif indexes do not follow row order: row 10 read index 14, and row 11 reads index
            ' 13.
            .Row = 11 : .Text = "Прочность плиты на действие изгибающего момента (М)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k11", "M")
                koef_table.dgv1.Columns("k11").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            .Col = 1
            If nkif(zi, 25) >= 3 Then .Text = Format(nkif(zi, 13), "0.00") Else .Text = "-" : a = "^"

            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            sna = .Text
            .Col = 2
            If nkif(zi, 13) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 13) > 0.9 And nkif(zi, 13) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 13) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            If i_kf = 2 Then koef_table.dgv1.Item(8, zi - 1).Value = sna : koef_table.dgv1.Item(8, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With
        With CoefficientsForm.ResultGrid
            .Col = 0
            a = ""
            .Row = 12
            .CellBackColor = Color.White
            .Text = "Прочность плиты на продавливание подколонником (ПРо)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k12", "ПРо")
                koef_table.dgv1.Columns("k12").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .Col = 1
            ' Rows 12 to 14 read nkif(zi, 15), 16 and 17 and go to dgv1 columns 9, 10 and 11.
            If nkif(zi, 25) >= 2 Then .Text = Format(nkif(zi, 15), "0.00") Else .Text = "-" : a = "^"

            .CellBackColor = Color.White

            sna = .Text
            .Col = 2
            If nkif(zi, 15) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 15) > 0.9 And nkif(zi, 15) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 15) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = Color.White
            If i_kf = 2 Then koef_table.dgv1.Item(9, zi - 1).Value = sna : koef_table.dgv1.Item(9, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With
        With CoefficientsForm.ResultGrid
            .Col = 0
            a = ""
            .Row = 13
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            .Text = "Прочность плиты на продавливание угловой сваей (ПРс)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k13", "ПРс")
                koef_table.dgv1.Columns("k13").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .Col = 1
            If nkif(zi, 25) >= 2 Then .Text = Format(nkif(zi, 16), "0.00") Else .Text = "-" : a = "^"

            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            sna = .Text
            .Col = 2
            If nkif(zi, 16) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 16) > 0.9 And nkif(zi, 16) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 16) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            If i_kf = 2 Then koef_table.dgv1.Item(10, zi - 1).Value = sna : koef_table.dgv1.Item(10, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With
        With CoefficientsForm.ResultGrid
            .Col = 0
            a = ""
            .Row = 14
            .CellBackColor = Color.White
            .Text = "Достаточность анкеровки арматуры в плите (А)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k14", "А")
                koef_table.dgv1.Columns("k14").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .Col = 1
            If nkif(zi, 25) >= 2 Then .Text = Format(nkif(zi, 17), "0.00") Else .Text = "-" : a = "^"

            .CellBackColor = Color.White

            sna = .Text
            .Col = 2
            If nkif(zi, 17) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 17) > 0.9 And nkif(zi, 17) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 17) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = Color.White
            If i_kf = 2 Then koef_table.dgv1.Item(11, zi - 1).Value = sna : koef_table.dgv1.Item(11, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor

        End With
        With CoefficientsForm.ResultGrid
            .Col = 0
            a = ""
            ' Rows 15 and 16 repeat the crack logic of rows 7 and 8 for nkif(zi, 23) and 24, with
            ' m3 and m4 as jump targets.
            .Row = 15 : .Text = "Продолжительное раскрытие трещин в плите (Тпп)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k15", "Тпп")
                koef_table.dgv1.Columns("k15").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            .Col = 1
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            If nkif(zi, 25) >= 3 Then
                If nkif(zi, 23) = 0 Then
                    .Text = "M < Mcrc"
                    sna = .Text
                    .Col = 2
                    .CellBackColor = ColorTranslator.FromOle(&H80FF80)
                    GoTo m3
                End If

                If nkif(zi, 23) = -1 Then
                    .Text = "Gs > Rs,ser"
                    sna = .Text
                    .Col = 2
                    .CellBackColor = ColorTranslator.FromOle(&HFF)
                    GoTo m3
                End If

                If nkif(zi, 23) > 0 Then .Text = Format(nkif(zi, 23), "0.00")
            End If
            If nkif(zi, 25) < 3 Then .Text = "-" : a = "^"

            sna = .Text
            .Col = 2
            If nkif(zi, 23) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 23) > 0.9 And nkif(zi, 23) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 23) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
m3:     End With

        If DetailMenuItem.Checked = False Then
            With CoefficientsForm.ResultGrid
                .CellBackColor = Color.White
                .Col = 1
                .Text = "отключено"
            End With
        End If
        With CoefficientsForm.ResultGrid
            If i_kf = 2 Then koef_table.dgv1.Item(12, zi - 1).Value = sna : koef_table.dgv1.Item(12, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
            .Col = 0
            a = ""
            .Row = 16
            .CellBackColor = Color.White
            .Text = "Кратковременное раскрытие трещин в плите (Ткп)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k16", "Ткп")
                koef_table.dgv1.Columns("k16").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .Col = 1
            .CellBackColor = Color.White
            If nkif(zi, 25) >= 3 Then
                If nkif(zi, 24) = 0 And TpLeftValue = 0 Then
                    .Text = "M < Mcrc"
                    sna = .Text
                    .Col = 2
                    .CellBackColor = ColorTranslator.FromOle(&H80FF80)
                    GoTo m4
                End If

                If nkif(zi, 24) = -1 Then
                    .Text = "Gs > Rs,ser"
                    sna = .Text
                    .Col = 2
                    .CellBackColor = ColorTranslator.FromOle(&HFF)
                    GoTo m4
                End If
                If nkif(zi, 24) >= 0 Then .Text = Format(nkif(zi, 24), "0.00")
            End If
            If nkif(zi, 25) < 3 Then .Text = "-" : a = "^"
            sna = .Text
            .Col = 2
            If nkif(zi, 24) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 24) > 0.9 And nkif(zi, 24) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 24) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = Color.White
m4:     End With

        If DetailMenuItem.Checked = False Then
            With CoefficientsForm.ResultGrid
                .CellBackColor = Color.White
                .Col = 1
                .Text = "отключено"
            End With
        End If
        With CoefficientsForm.ResultGrid
            ' Row 17 is never written here; the next block starts at row 18.
            If i_kf = 2 Then koef_table.dgv1.Item(13, zi - 1).Value = sna : koef_table.dgv1.Item(13, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
            .Col = 0
            a = ""
            .Row = 18
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            .Text = "MAX допустимая нагрузка на сваю (Rсв, по испытаниям)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k17", "Rсв")
                koef_table.dgv1.Columns("k17").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .Col = 1

            ' Rows 18 to 21 are governed by IspRFlag, IspQFlag, IspNFlag and IspMFlag instead of
            ' the nkif level. A False flag shows "-" and resets the colour to the row background.
            If IspRFlag = True Then .Text = Format(nkif(zi, 18), "0.00")
            If IspRFlag = False Then .Text = "-" : a = "^"

            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            sna = .Text
            .Col = 2
            If nkif(zi, 18) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 18) > 0.9 And nkif(zi, 18) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 18) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            If i_kf = 2 Then koef_table.dgv1.Item(14, zi - 1).Value = sna : koef_table.dgv1.Item(14, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With
        With CoefficientsForm.ResultGrid

            .Col = 0
            a = ""
            .Row = 19
            .CellBackColor = Color.White
            .Text = "MAX допустимая нагрузка на сваю (Qсв, по испытаниям)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k18", "Qсв")
                koef_table.dgv1.Columns("k18").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .Col = 1

            If IspQFlag = True Then .Text = Format(nkif(zi, 19), "0.00")
            If IspQFlag = False Then .Text = "-" : a = "^"

            .CellBackColor = Color.White

            sna = .Text
            .Col = 2
            If nkif(zi, 19) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 19) > 0.9 And nkif(zi, 19) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 19) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = Color.White
            If i_kf = 2 Then koef_table.dgv1.Item(15, zi - 1).Value = sna : koef_table.dgv1.Item(15, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With
        With CoefficientsForm.ResultGrid
            .Col = 0
            a = ""
            .Row = 20
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            .Text = "MAX допустимая нагрузка (выдергивание) на сваю (Nсв, по испытаниям)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k19", "Nсв")
                koef_table.dgv1.Columns("k19").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .Col = 1

            If IspNFlag = True Then .Text = Format(nkif(zi, 20), "0.00")
            If IspNFlag = False Then .Text = "-" : a = "^"

            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            sna = .Text
            .Col = 2
            If nkif(zi, 20) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 20) > 0.9 And nkif(zi, 20) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 20) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            If i_kf = 2 Then koef_table.dgv1.Item(16, zi - 1).Value = sna : koef_table.dgv1.Item(16, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With
        With CoefficientsForm.ResultGrid
            .Col = 0
            a = ""
            .Row = 21
            .CellBackColor = Color.White
            .Text = "MAX допустимая нагрузка на сваю (Mсв, по испытаниям)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k20", "Mсв")
                koef_table.dgv1.Columns("k20").SortMode = DataGridViewColumnSortMode.NotSortable
            End If


            .Col = 1

            ' Mсв reads nkif(zi, 29) rather than the next index after 20, because indexes 21 to 24
            ' belong to the crack rows.
            If IspMFlag = True Then .Text = Format(nkif(zi, 29), "0.00")
            If IspMFlag = False Then .Text = "-" : a = "^"

            .CellBackColor = Color.White

            sna = .Text
            .Col = 2
            If nkif(zi, 29) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 29) > 0.9 And nkif(zi, 29) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 29) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = Color.White

            If i_kf = 2 Then koef_table.dgv1.Item(17, zi - 1).Value = sna : koef_table.dgv1.Item(17, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With
        With CoefficientsForm.ResultGrid
            .Col = 0
            a = ""
            ' Row 22 is skipped. Rows 23 to 25 use -1 in nkif to mean no value, which shows "-" on
            ' the row background.
            .Row = 23
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            .Text = "Устойчивость основания (У)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k21", "У")
                koef_table.dgv1.Columns("k21").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .Col = 1
            If nkif(zi, 26) <> -1 Then .Text = Format(nkif(zi, 26), "0.00")
            If nkif(zi, 26) = -1 Then .Text = "-"

            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            sna = .Text
            .Col = 2
            If nkif(zi, 26) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 26) > 0.9 And nkif(zi, 26) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 26) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If nkif(zi, 26) = -1 Then .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            If i_kf = 2 Then koef_table.dgv1.Item(18, zi - 1).Value = sna : koef_table.dgv1.Item(18, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With
        With CoefficientsForm.ResultGrid
            .Col = 0
            .Row = 24
            .CellBackColor = Color.White
            .Text = "Несущая способность сваи по грунту на прижим с учетом Yк (Fd)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k22", "Fd")
                koef_table.dgv1.Columns("k22").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .Col = 1
            If nkif(zi, 27) <> -1 Then .Text = Format(nkif(zi, 27), "0.00")
            If nkif(zi, 27) = -1 Or FdMenuOne.Checked = True Then .Text = "-"

            .CellBackColor = Color.White

            sna = .Text
            .Col = 2
            If nkif(zi, 27) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 27) > 0.9 And nkif(zi, 27) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 27) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If nkif(zi, 27) = -1 Or FdMenuOne.Checked = True Then .CellBackColor = Color.White
            If i_kf = 2 Then koef_table.dgv1.Item(19, zi - 1).Value = sna : koef_table.dgv1.Item(19, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With
        With CoefficientsForm.ResultGrid
            .Col = 0
            .Row = 25
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            .Text = "Несущая способность сваи по грунту на выдергивание с учетом Yк (Fdu)"
            If i_kf = 1 Then
                koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                koef_table.dgv1.Columns.Add("k23", "Fdu")
                koef_table.dgv1.Columns("k23").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            .Col = 1
            If nkif(zi, 28) <> -1 Then .Text = Format(nkif(zi, 28), "0.00")
            If nkif(zi, 28) = -1 Or FdMenuTwo.Checked = True Then .Text = "-"

            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            sna = .Text
            .Col = 2
            If nkif(zi, 28) <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkif(zi, 28) > 0.9 And nkif(zi, 28) <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkif(zi, 28) > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If nkif(zi, 28) = -1 Or FdMenuTwo.Checked = True Then .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            If i_kf = 2 Then koef_table.dgv1.Item(20, zi - 1).Value = sna : koef_table.dgv1.Item(20, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With
        With CoefficientsForm.ResultGrid
            .Col = 0
            ' The pile rows 27 to 32 get their labels and backgrounds in one loop. Their values
            ' come later, either as "не выполнено" or parsed from SvKfiTable.
            For i = 27 To 32
                .Row = i
                If i = 27 Then .Text = "Прочность сваи на внецентренное сжатие (растяжение) (Nc)"
                If i = 28 Then .Text = "Площадь сечения арматуры сваи (Asc)"
                If i = 29 Then .Text = "Прочность сваи на поперечную силу без учета поперечной арматуры (Qb)"
                If i = 30 Then .Text = "Прочность сваи на поперечную силу с учетом поперечной арматуры (Qa)"
                If i = 31 Then .Text = "Продолжительное раскрытие трещин в свае (Тпc)"
                If i = 32 Then .Text = "Кратковременное раскрытие трещин в свае (Ткc)"

                ' Odd pile rows are white and even ones grey, which continues the alternating
                ' bands.
                If i = 27 Or i = 29 Or i = 31 Then
                    .CellBackColor = Color.White
                Else
                    .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
                End If
                ' Each pile row adds its own column, k24 to k29. These get dgv1 indexes 21 to 26,
                ' which the value code below reaches as i - 6 or as k + 21.
                If i_kf = 1 Then
                    If i = 27 Then
                        koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                        koef_table.dgv1.Columns.Add("k24", "Nc")
                        koef_table.dgv1.Columns("k24").SortMode = DataGridViewColumnSortMode.NotSortable
                    End If
                    If i = 28 Then
                        koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                        koef_table.dgv1.Columns.Add("k25", "Asc")
                        koef_table.dgv1.Columns("k25").SortMode = DataGridViewColumnSortMode.NotSortable
                    End If
                    If i = 29 Then
                        koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                        koef_table.dgv1.Columns.Add("k26", "Qb")
                        koef_table.dgv1.Columns("k26").SortMode = DataGridViewColumnSortMode.NotSortable
                    End If
                    If i = 30 Then
                        koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                        koef_table.dgv1.Columns.Add("k27", "Qa")
                        koef_table.dgv1.Columns("k27").SortMode = DataGridViewColumnSortMode.NotSortable
                    End If
                    If i = 31 Then
                        koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                        koef_table.dgv1.Columns.Add("k28", "Тпс")
                        koef_table.dgv1.Columns("k28").SortMode = DataGridViewColumnSortMode.NotSortable
                    End If
                    If i = 32 Then
                        koef_table.chlb1.Items.Add(CoefficientsForm.ResultGrid.Text)
                        koef_table.dgv1.Columns.Add("k29", "Ткс")
                        koef_table.dgv1.Columns("k29").SortMode = DataGridViewColumnSortMode.NotSortable
                    End If
                End If
            Next i
        End With

        ' For WrIndex other than 26 or 27, all six pile colour entries for this row are compared
        ' with MainForm.TextBox1.BackColor. If they all match, the pile checks are marked "не
        ' выполнено" and the parsing below is skipped. Any differing entry, or WrIndex 26 or 27,
        ' leads to the parsing at m22.
        If WrIndex <> 26 And WrIndex <> 27 Then
            For i = 0 To 5
                If sv_kfi_color(PileGrid.Row, i) <> MainForm.TextBox1.BackColor Then GoTo m22
            Next i
            With CoefficientsForm.ResultGrid
                For i = 27 To 32
                    .Row = i
                    If i = 27 Or i = 29 Or i = 31 Then .CellBackColor = Color.White Else .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

                    .Col = 1
                    ' Column 1 of every pile row shows "не выполнено", and column 2 is emptied and
                    ' given the row background.
                    .Text = "не выполнено"
                    .Col = 2
                    If i = 27 Or i = 29 Or i = 31 Then .CellBackColor = Color.White Else .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

                    .Text = ""
                    .Col = 0
                    If i_kf = 2 Then
                        koef_table.dgv1.Item(i - 6, zi - 1).Value = "не выполнено"
                        koef_table.dgv1.Item(i - 6, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
                    End If
                Next i
            End With
            ' GoTo m0 skips all SvKfiTable parsing and the pile value rows.
            GoTo m0
        End If
m22:

        ' SvKfiTable cells are strings. Commas become dots because Val only accepts a period as
        ' the decimal separator, and the next line drops everything up to the first colon.
        ' Example: "X:0,85" becomes "0.85" and Val gives 0.85. Text with no colon is kept whole,
        ' since InStr returns 0, and Val gives 0 for text that does not start with a number.
        sna = VB.Replace(SvKfiTable(zi, 0), ",", ".")
        sna = VB.Right(sna, Len(sna) - InStr(sna, ":"))
        nkiarsvn = Val(sna)
        With CoefficientsForm.ResultGrid
            .Row = 27
            .CellBackColor = Color.White
            .Col = 1
            If nkiarsvn >= 0 Then .Text = Format(nkiarsvn, "0.0###")
            If nkiarsvn < 0 Then .Text = " !"

            .CellBackColor = Color.White

            sna = .Text
            .Col = 2
            If nkiarsvn <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkiarsvn > 0.9 And nkiarsvn <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkiarsvn > 1 Or nkiarsvn < 0 Then .CellBackColor = ColorTranslator.FromOle(&HFF)

            ' 0 + 21 follows the k + 21 mapping: SvKfiTable column 0 and grid row 27 go to dgv1
            ' column 21.
            If i_kf = 2 Then koef_table.dgv1.Item(0 + 21, zi - 1).Value = sna : koef_table.dgv1.Item(0 + 21, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With
        sna = VB.Replace(SvKfiTable(zi, 1), ",", ".")
        sna = VB.Right(sna, Len(sna) - InStr(sna, ":"))
        nkiarsvma = Val(sna)
        With CoefficientsForm.ResultGrid
            .Col = 0
            .Row = 28
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            .Col = 1
            If nkiarsvma <> 0 Then
                If nkiarsvma >= 0 Then .Text = Format(nkiarsvma, "0.0#")
                If nkiarsvma < 0 Then .Text = " !"
            Else
                .Text = "-" : a = "^"
            End If
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            sna = .Text
            .Col = 2
            If nkiarsvma <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkiarsvma > 0.9 And nkiarsvma <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkiarsvma > 1 Or nkiarsvma < 0 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = Color.White
            If i_kf = 2 Then koef_table.dgv1.Item(1 + 21, zi - 1).Value = sna : koef_table.dgv1.Item(1 + 21, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With
        sna = VB.Replace(SvKfiTable(zi, 2), ",", ".")
        sna = VB.Right(sna, Len(sna) - InStr(sna, ":"))
        a = ""
        ' a is cleared before Qb so that a "^" from Asc does not carry over.
        nkiarsvqb = Val(sna)
        With CoefficientsForm.ResultGrid
            .Col = 0
            .Row = 29
            .CellBackColor = Color.White
            .Col = 1
            ' With MainForm.Check4 cleared, Qb reads "отключено" and its check cell is reset to grey.
            If MainForm.Check4.CheckState = CheckState.Checked Then .Text = Format(nkiarsvqb, "0.00") Else .Text = "отключено" : a = "^"
            .CellBackColor = Color.White
            sna = .Text
            .Col = 2
            If nkiarsvqb <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkiarsvqb > 0.9 And nkiarsvqb <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkiarsvqb > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            If i_kf = 2 Then koef_table.dgv1.Item(2 + 21, zi - 1).Value = sna : koef_table.dgv1.Item(2 + 21, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With
        a = ""
        sna = VB.Replace(SvKfiTable(zi, 3), ",", ".")
        sna = VB.Right(sna, Len(sna) - InStr(sna, ":"))
        nkiarsvqa = Val(sna)
        With CoefficientsForm.ResultGrid
            .Col = 0
            .Row = 30
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            .Col = 1
            If MainForm.Check4.CheckState = CheckState.Checked Then
                .Text = Format(nkiarsvqa, "0.00")
                If MainForm.Text8(2).Text = "Qa:!" Then .Text = " !"
            Else
                .Text = "отключено" : a = "^"
            End If
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            sna = .Text
            .Col = 2
            If nkiarsvqa <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
            If nkiarsvqa > 0.9 And nkiarsvqa <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
            If nkiarsvqa > 1 Or MainForm.Text8(2).Text = "Qa:!" Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            If a = "^" Then .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)

            If i_kf = 2 Then koef_table.dgv1.Item(3 + 21, zi - 1).Value = sna : koef_table.dgv1.Item(3 + 21, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        End With
        ' Row 31 reads SvKfiTable column 5 and row 32 reads column 4, so these two are crossed
        ' relative to the row order. Their dgv1 columns still follow the rows, at 25 and 26.
        sna = VB.Replace(SvKfiTable(zi, 5), ",", ".")
        sna = VB.Right(sna, Len(sna) - InStr(sna, ":"))

        nkiarsvtrp = Val(sna)

        With CoefficientsForm.ResultGrid
            .Col = 0
            .Row = 31
            .CellBackColor = Color.White
            .Col = 1
            .CellBackColor = Color.White
            ' Unlike the cap crack rows, any negative value means "Gs > Rs,ser" here, and exactly
            ' 0 means "M < Mcrc". The If/ElseIf chain keeps the generic banding out of those cases
            ' without a GoTo.
            If nkiarsvtrp = 0 Then
                .Text = "M < Mcrc"
                sna = .Text
                .Col = 2
                .CellBackColor = ColorTranslator.FromOle(&H80FF80)

            ElseIf nkiarsvtrp < 0 Then
                .Text = "Gs > Rs,ser"
                sna = .Text
                .Col = 2
                .CellBackColor = ColorTranslator.FromOle(&HFF)

            Else
                ' In this branch the value is positive, so the text is always set before banding.
                If nkiarsvtrp > 0 Then
                    .Text = Format(nkiarsvtrp, "0.00")
                End If
                sna = .Text
                .Col = 2
                If nkiarsvtrp <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
                If nkiarsvtrp > 0.9 And nkiarsvtrp <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
                If nkiarsvtrp > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            End If
            ' A cleared MainForm.Check3 overrides whatever was shown with "отключено" on white. The
            ' summary write after this With runs later, so it takes the white colour.
            If MainForm.Check3.Checked = False Then
                .CellBackColor = Color.White
                .Col = 1
                .Text = "отключено"
            End If
        End With
        ' The mode 2 write comes after the With, so it sees the white left by a Check3 override
        ' when there is one. sna still holds the value text, not "отключено".
        If i_kf = 2 Then koef_table.dgv1.Item(4 + 21, zi - 1).Value = sna : koef_table.dgv1.Item(4 + 21, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        a = ""
        sna = VB.Replace(SvKfiTable(zi, 4), ",", ".")
        sna = VB.Right(sna, Len(sna) - InStr(sna, ":"))

        nkiarsvtrk = Val(sna)

        With CoefficientsForm.ResultGrid
            .Col = 0
            .Row = 32
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            .Col = 1
            .CellBackColor = ColorTranslator.FromOle(&HE0E0E0)
            ' Row 32 repeats row 31 for SvKfiTable column 4, on a grey background.
            If nkiarsvtrk = 0 Then
                .Text = "M < Mcrc"
                sna = .Text
                .Col = 2
                .CellBackColor = ColorTranslator.FromOle(&H80FF80)

            ElseIf nkiarsvtrk < 0 Then
                .Text = "Gs > Rs,ser"
                sna = .Text
                .Col = 2
                .CellBackColor = ColorTranslator.FromOle(&HFF)

            Else
                If nkiarsvtrk > 0 Then
                    .Text = Format(nkiarsvtrk, "0.00")
                End If
                sna = .Text
                .Col = 2
                If nkiarsvtrk <= 0.9 Then .CellBackColor = ColorTranslator.FromOle(&H80FF80)
                If nkiarsvtrk > 0.9 And nkiarsvtrk <= 1 Then .CellBackColor = ColorTranslator.FromOle(&HFFFF)
                If nkiarsvtrk > 1 Then .CellBackColor = ColorTranslator.FromOle(&HFF)
            End If
            If MainForm.Check3.Checked = False Then
                .CellBackColor = Color.White
                .Col = 1
                .Text = "отключено"
            End If
        End With
        If i_kf = 2 Then koef_table.dgv1.Item(5 + 21, zi - 1).Value = sna : koef_table.dgv1.Item(5 + 21, zi - 1).Style.BackColor = CoefficientsForm.ResultGrid.CellBackColor
        ' Leaves column 0 current after the last pile row, as the "не выполнено" path also does.
        CoefficientsForm.ResultGrid.Col = 0
        a = ""
' m0 is the common end of both pile paths; the Label1 check and the mode 0 show run whichever path
' was taken.
m0:
        ' Label1 is hidden first and shown again only under four conditions: MainForm.Option1 and
        ' PileCapacityForm.Check4 are checked, sros(row, 152) is nonzero, and that value divided by 1000
        ' exceeds _Text2_10 minus _Text2_22 minus _Text2_23 minus 0.04.
        CoefficientsForm.Label1.Visible = False
        If MainForm.Option1.Checked Then
            ' MainForm.Label4 is cleared whenever Option1 is checked, whether or not Label1 ends
            ' up shown.
            MainForm.Label4.Text = ""
            If Val(sros(PileGrid.Row, 152)) <> 0 And PileCapacityForm.Check4.Checked = True Then
                ' Example: an sros value of 2500 gives 2.5, so Label1 shows if the right side is
                ' below it, e.g. 3.0 - 0.3 - 0.2 - 0.04 = 2.46. Val gives 0 for non-numeric text
                ' in any of these boxes.
                If Val(sros(PileGrid.Row, 152)) / 1000 > Val(_Text2_10.Text) - Val(_Text2_22.Text) - Val(_Text2_23.Text) - 0.04 Then
                    CoefficientsForm.Label1.Visible = True
                End If
            End If
        End If

        ' WrIndex 26 or 27 ends here after the grid is filled, so neither step below runs and this
        ' form stays enabled.
        If ((WrIndex = 26) Or (WrIndex = 27)) Then Exit Sub

        ' Only mode 0 disables this form and shows CoefficientsForm; the summary modes only fill koef_table.
        If i_kf = 0 Then
            ' Show is modeless, so the call returns at once. This form stays disabled afterwards,
            ' and nothing in this method enables it again.
            Enabled = False
            CoefficientsForm.Show()
        End If
    End Sub
End Class
