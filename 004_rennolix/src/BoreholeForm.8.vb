' Event handlers for a form that edits three linked grids: BoreholeGrid lists boreholes, SoilGrid
' holds the set of soil layers, and BoreholeLayerGrid shows the layers of the borehole being
' edited. Each grid keeps row 0 as a header and a blank input row at the end, so Rows = 2 means
' the grid has no entries. Per-borehole data sits in LskvTable and NskvTable, indexed by
' BoreholeGrid row. Slot 1 of LskvTable is the layer count, slots 2..31 hold SoilGrid row numbers
' and slots 32..61 hold a whole number per layer; slot 1 of NskvTable is a signed row count and
' slots 2..151 hold five columns of 30 values. Deleting or copying rows therefore shifts these
' tables, and other borehole references, together with the grid. The i_act flag is shared with
' skvaj_Activated, which skips its grid setup while i_act is True.
Option Strict Off
Option Explicit On
Partial Friend Class BoreholeForm
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shown by Label13_Click and hidden by Label14_Click; Frame8 is moved onto Frame4's position
    ''' so the two panels take turns in the same place.
    ''' </summary>
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox

    '=====================================================================================================
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click

        MainGrid.Visible = False
        Frame3.Visible = False
        Label3.Visible = False
        Label3.Refresh()

        ' DoEvents lets the form repaint with these controls hidden before Command2_2_Click runs;
        ' they are shown again only after it returns.
        System.Windows.Forms.Application.DoEvents()

        Command2_2_Click()

        MainGrid.Visible = True
        Frame3.Visible = True
        Label3.Visible = True

    End Sub

    '=====================================================================================================
    ''' <summary>
    ''' Sets up the soil grids once. The flag set at the end makes later activations return early
    ''' until i_act is cleared again.
    ''' </summary>
    Private Sub skvaj_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' i_act is also raised around the modal confirmation boxes in Label4_Click and
        ' Label6_Click, so reactivation after such a box does not rerun this setup.
        If load_f Then Exit Sub
        If i_act Then Exit Sub

        Dim i_vis, lvis As Short

        ' MsVisibility 0 leads to showing SoilGrid directly; any other value is routed through
        ' Label16_Click further down.
        If MsVisibility = 0 Then
            i_vis = 1
        Else
            i_vis = 2
        End If
        ' Both soil grids are hidden first. SoilGrid is the fallback when neither ends up
        ' visible.
        SoilGrid.Visible = False
        SoilGridKn.Visible = False

        fundu()


        ms_color()
        ms_color_ms3()

        ' KztabIndex is reset to 0 before Label13_Click runs, so this branch fires once;
        ' Label13_Click empties MainGrid and SecondaryGrid and shows Frame4, and Graf is then
        ' cleared to white.
        If KztabIndex = 1 Then
            KztabIndex = 0
            Label13_Click(Label13, New System.EventArgs())

            Graf.Clear(System.Drawing.Color.White)

        End If
        '-----------------------------------------------------------------
        ms1_ms6()
        '-----------------------------------------------------------------

        ms2_ms7()

        If i_vis = 1 Then
            SoilGrid.Visible = True
        Else
            Label16_Click(Label16, New System.EventArgs())
        End If

        If Not SoilGrid.Visible And Not SoilGridKn.Visible Then SoilGrid.Visible = True

        ' Same fallback as for the soil grids: at least one of MainGrid and SecondaryGrid stays
        ' visible.
        If Not MainGrid.Visible And Not SecondaryGrid.Visible Then MainGrid.Visible = True

        i_act = True
    End Sub

    '=====================================================================================================
    Private Sub Label10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label10.Click
        Dim j As Short 'général
        Dim f As String 'général
        Dim c As Short 'général
        Dim i_del As Short 'général
        Dim i_r As Short 'général
        Dim i_max As Short

        ' Rows = 2 leaves only the header and the blank input row, and the last row is that blank
        ' row, so neither case has a borehole to delete.
        If BoreholeGrid.Rows = 2 Or BoreholeGrid.Row = BoreholeGrid.Rows - 1 Then Exit Sub

        BoreholeGrid.Col = 0

        ' The number of link entries checked follows Form1.PileGrid's row count, with a floor of 1
        ' so SkvNames(1) is always compared.
        i_max = Form1.PileGrid.Rows - 1
        If Form1.PileGrid.Rows = 1 Or i_max < 1 Then i_max = 1
        For i_del = 1 To i_max
            ' A match means the borehole is linked to the entry named by sros(i_del, 1) and is not
            ' deleted; Row and Col are saved before fundu and put back after it so the selection
            ' stays put.
            If SkvNames(i_del) = BoreholeGrid.Text Then
                MsgBox("Скважина " & BoreholeGrid.Text & " привязана к ростверку " & sros(i_del, 1) & ". Удаление невозможно. ", MsgBoxStyle.Critical, "Удаление скважины")
                i_r = BoreholeGrid.Row
                c = BoreholeGrid.Col
                fundu()
                BoreholeGrid.Row = i_r
                BoreholeGrid.Col = c
                Exit Sub
            End If
        Next i_del

        ' i_del is reused here to hold the dialog result before becoming the row counter again.
        i_del = MsgBox("Удалить скважину " & BoreholeGrid.Text & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Удаление скважины")
        If i_del = MsgBoxResult.No Then Exit Sub

        i_r = BoreholeGrid.Row
        ' Rows below the deleted one move up by one. Example: Rows = 5 (boreholes in rows 1..3,
        ' blank row 4), deleting row 2 copies row 3 into 2 and row 4 into 3.
        For i_del = i_r To BoreholeGrid.Rows - 2
            'Если удаляем строку, то заполняем ее данными из следующей строки
            For c = 0 To 3
                BoreholeGrid.Col = c
                BoreholeGrid.Row = i_del + 1
                f = BoreholeGrid.Text
                BoreholeGrid.Row = i_del
                BoreholeGrid.Text = f
            Next
            ' The tables are indexed by grid row, so they must shift in the same loop; 61 and 151
            ' cover every slot of each table.
            For j = 1 To 61
                LskvTable(i_del, j) = LskvTable(i_del + 1, j)
            Next
            For j = 1 To 151
                NskvTable(i_del, j) = NskvTable(i_del + 1, j)
            Next

        Next

        ' Row Rows-2 now holds a copy of the blank row; it is cleared and the grid shrinks by one,
        ' so the cleared row becomes the new blank last row.
        BoreholeGrid.Row = BoreholeGrid.Rows - 2 : BoreholeGrid.Col = 0 : BoreholeGrid.Text = "" : BoreholeGrid.Col = 1 : BoreholeGrid.Text = "" : BoreholeGrid.Col = 2 : BoreholeGrid.Text = "" : BoreholeGrid.Col = 3 : BoreholeGrid.Text = "" : BoreholeGrid.Rows = BoreholeGrid.Rows - 1
        BoreholeGrid.Row = i_r
        fundu()
        ms_color()

    End Sub

    '=====================================================================================================
    Private Sub Label11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label11.Click
        Dim f As String 'général
        Dim c As Short 'général
        Dim i_del As Short 'général
        Dim i_r As Short 'général

        ' Same guard as for boreholes: nothing to delete when the grid is empty or the cursor is
        ' on the blank input row.
        If BoreholeLayerGrid.Rows = 2 Or BoreholeLayerGrid.Row = BoreholeLayerGrid.Rows - 1 Then Exit Sub

        BoreholeLayerGrid.Col = 0

        i_del = MsgBox("Удалить слой " & BoreholeLayerGrid.Text & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Удаление слоя")

        If i_del = MsgBoxResult.No Then Exit Sub

        i_r = BoreholeLayerGrid.Row
        ' Shifts the two layer columns up exactly as Label10_Click does for boreholes; no table
        ' arrays are moved here, pris runs afterwards.
        For i_del = i_r To BoreholeLayerGrid.Rows - 2
            'Если удаляем строку, то заполняем ее данными из следующей строки
            For c = 0 To 1
                BoreholeLayerGrid.Col = c
                BoreholeLayerGrid.Row = i_del + 1
                f = BoreholeLayerGrid.Text
                BoreholeLayerGrid.Row = i_del
                BoreholeLayerGrid.Text = f
            Next
        Next
        ' b_contr_skvaj is raised only once deletion has been confirmed.
        b_contr_skvaj = True
        BoreholeLayerGrid.Row = BoreholeLayerGrid.Rows - 2 : BoreholeLayerGrid.Col = 0 : BoreholeLayerGrid.Text = "" : BoreholeLayerGrid.Col = 1 : BoreholeLayerGrid.Text = "" : BoreholeLayerGrid.Rows = BoreholeLayerGrid.Rows - 1
        BoreholeLayerGrid.Row = i_r
        pris()
        ms_color()

    End Sub

    '=====================================================================================================
    Private Sub Label12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label12.Click
        On Error GoTo 1
        My.Computer.Clipboard.Clear()
        ' If both soil grids were visible, the second SetImage would replace the first; any
        ' clipboard error jumps to label 1.
        If SoilGrid.Visible Then My.Computer.Clipboard.SetImage(SoilGrid.Picture)
        If SoilGridKn.Visible Then My.Computer.Clipboard.SetImage(SoilGridKn.Picture)
        On Error GoTo 0

        MsgBox("Изображение таблицы скопировано.", MsgBoxStyle.Information, "Таблица")

        Exit Sub
1:
        MsgBox("Ошибка копирования в буфер обмена.", MsgBoxStyle.Exclamation, "Копирование")
        On Error GoTo 0

    End Sub
    '=====================================================================================================
    Private Sub Label13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label13.Click
        ' When ichec is 1, Frame4 stays hidden.
        If ichec <> 1 Then Frame4.Visible = True
        Frame8.Visible = False
        Label3.Visible = False
        Frame3.Enabled = False
        ' Setting Rows to 1 keeps only the header row, dropping all data rows.
        MainGrid.Rows = 1 : SecondaryGrid.Rows = 1
    End Sub

    '=====================================================================================================
    Private Sub Label14_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label14.Click

        Dim c As Short 'général
        Dim g As String 'général
        Dim i As Short 'général
        Dim j As Short 'général

        If BoreholeGrid.Rows = 2 Then Exit Sub
        If BoreholeGrid.Row = BoreholeGrid.Rows - 1 Then Exit Sub

        Frame8.Top = Frame4.Top : Frame8.Left = Frame4.Left
        If ichec <> 1 Then Frame8.Visible = True
        Frame4.Visible = False
        Frame3.Enabled = True

        ' Setting Rows to 1 and then 2 discards the previous borehole's layers, leaving the header
        ' and one empty input row.
        BoreholeGrid.Col = 0 : BoreholeLayerGrid.Rows = 1 : BoreholeLayerGrid.Rows = 2
        MainGrid.Rows = 1
        Frame8.Text = "Скважина " & BoreholeGrid.Text
        ' Slot 1 is the layer count; the layer grid gets count + 2 rows (header, layers, blank
        ' input row).
        If LskvTable(BoreholeGrid.Row, 1) >= 1 Then
            BoreholeLayerGrid.Rows = LskvTable(BoreholeGrid.Row, 1) + 2

            Dim ic, ir As Short
            ' SoilGrid's cursor is saved, used to read layer names from column 1, and restored
            ' after the loop.
            ir = SoilGrid.Row : ic = SoilGrid.Col : SoilGrid.Col = 1
            For i = 1 To LskvTable(BoreholeGrid.Row, 1)
                ' For layer i, slot i+1 is the SoilGrid row whose name is shown and slot i+31 is
                ' the whole-number value. Example: with 2 layers, slots 2 and 3 give soil rows,
                ' slots 32 and 33 the values, and the grid has 4 rows.
                BoreholeLayerGrid.Row = i : BoreholeLayerGrid.Col = 0 : SoilGrid.Row = LskvTable(BoreholeGrid.Row, i + 1) : BoreholeLayerGrid.Text = SoilGrid.Text : BoreholeLayerGrid.Col = 1 : BoreholeLayerGrid.Text = Format(LskvTable(BoreholeGrid.Row, i + 31), "0")
            Next
            SoilGrid.Row = ir : SoilGrid.Col = ic
        End If

        ' The absolute value of slot 1 is the number of MainGrid rows; zero skips straight to
        ' label 8 with Text3 set to "0".
        If NskvTable(BoreholeGrid.Row, 1) = 0 Then Text3.Text = "0" : Label5.Visible = False : GoTo 8
        Text3.Text = Str(Math.Abs(NskvTable(BoreholeGrid.Row, 1)))
        MainGrid.Rows = Val(Text3.Text) + 1

        ' The sign of slot 1 selects Option1 (positive, since zero already left) or Option2
        ' (negative).
        If NskvTable(BoreholeGrid.Row, 1) >= 0 Then
            Option1.Checked = True
        Else
            Option2.Checked = True
        End If

        For i = 1 To MainGrid.Rows - 1
            MainGrid.Row = i
            For j = 0 To 5
                MainGrid.Col = j
                ' On j = 0 the row number goes into column 0 and j is advanced to 1 inside the
                ' loop, so the loop fills columns 1..5 once each; Str puts a leading space before
                ' positive numbers.
                If j = 0 Then MainGrid.Text = Str(i) : j = j + 1 : MainGrid.Col = 1
                ' Column j reads slot 1 + i + 30*(j-1): column 1 uses slots 2..31 and column 5
                ' uses slots 122..151. Example: row 3, column 2 reads slot 34.
                g = Format(NskvTable(BoreholeGrid.Row, 1 + i + 30 * j - 30), "0.00##")
                ' A comma decimal separator from Format is swapped for a dot, e.g. "2,50" becomes
                ' "2.50".
                c = InStr(1, g, ",", CompareMethod.Text)
                If c > 0 Then g = Microsoft.VisualBasic.Left(g, c - 1) & "." & Microsoft.VisualBasic.Right(g, Len(g) - c)
                MainGrid.Text = g
            Next j
        Next i

8:
        ' Label 8 is reached both after filling MainGrid and when the row count is zero.
        Call ms2_ms7()
        Call checking() : Call ms_color_ms5()
    End Sub

    '=====================================================================================================
    Private Sub Label15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label15.Click
        On Error GoTo 1
        My.Computer.Clipboard.Clear()
        ' Any clipboard failure jumps to label 1 and shows the error box instead of the success
        ' message.
        My.Computer.Clipboard.SetImage(DrawingPanel.Image)
        On Error GoTo 0

        MsgBox("Изображение скопировано.", MsgBoxStyle.Information, "Рисунок")

        Exit Sub
1:
        MsgBox("Ошибка копирования в буфер обмена.", MsgBoxStyle.Exclamation, "Копирование")
        On Error GoTo 0
    End Sub

    '=====================================================================================================
    Private Sub Label25_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label25.Click
        MsgBox("В таблицу необходимо заносить нормативные значения объемного веса (YII), угла внутреннего трения (фII) и удельного сцепления (cII) из справочных таблиц или расчетные значения, определенные непосредственными испытаниями при доверительной вероятности, принимаемой для расчетов по II предельному состоянию, равной 0.85. А также расчетные значения объемного веса (YI), угла внутреннего трения (фI) и удельного сцепления (cI), определенные при доверительной вероятности, принимаемой для расчетов по I предельному состоянию, равной 0.95. Расчетные значения YI, фI, cI используются для проверки по несущей способности при сейсмическом воздействии. Значение модуля Е используются для расчета осадки и просадки. При наличии грунтовых вод необходимо задавать в набор слои ниже УГВ с учетом взвешивающего действия воды.", MsgBoxStyle.Information, "Справка")
    End Sub

    Private Sub Label29_Click()
        MsgBox("Задайте уровень грунтовых вод. При уровне воды выше подошвы значение со знаком плюс, ниже подошвы со знаком минус. Если уровень УГВ совпадает с отметкой подошвы задайте ноль. Уровень грунтовых вод учитывается при расчете на сдвиг по подошве при сейсмическом воздействии, если УГВ выше либо равен отметке подошвы фундамента и при подсчете средневзвешенного значения удельного веса грунта выше подошвы. При УГВ выше подошвы необходимо корректно задавать вес грунта при редактировании данных по марке - влияет на суммарную вертикальную нагрузку на фундамент.", MsgBoxStyle.Information, "Справка")
    End Sub

    Private Sub Label31_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label31.Click
        vyg.Show()
    End Sub

    Private Sub Label4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label4.Click

        ' Three guards apply: a soil layer set with entries, the borehole composition panel open,
        ' and a real data row selected in SoilGrid rather than the header or the blank row.
        If SoilGrid.Rows = 2 Then MsgBox("Набор грунтовых слоев пуст.", MsgBoxStyle.Exclamation, "Состав скважины") : Exit Sub
        If Not Frame8.Visible Then MsgBox("Откройте таблицу с составом скважины (кнопка <> ).", MsgBoxStyle.Exclamation, "Состав скважины") : Exit Sub
        If SoilGrid.Row >= SoilGrid.Rows - 1 Or SoilGrid.Row <= 0 Then MsgBox("Выберите предварительно грунтовый слой из набора.", MsgBoxStyle.Exclamation, "Состав скважины") : Exit Sub
        ' 32 rows are the header, 30 layers and the blank input row; 30 is the most LskvTable holds
        ' per borehole (slots 2..31). This stops a 31st layer being added from the blank row.
        If BoreholeLayerGrid.Rows = 32 And BoreholeLayerGrid.Row = BoreholeLayerGrid.Rows - 1 Then MsgBox("Не более 30 слоев для одной скважины.", MsgBoxStyle.Exclamation, "Состав скважины") : Exit Sub

        Dim j, i_r, i_c As Short

        i_r = SoilGrid.Row
        i_c = SoilGrid.Col
        ' i_act stays True while the confirmation box is open so skvaj_Activated returns early
        ' when the form is reactivated; it is cleared on both exits.
        b_contr_skvaj = True
        i_act = True

        BoreholeLayerGrid.Col = 0
        SoilGrid.Col = 1

        ' Only an existing layer row asks for confirmation; the blank input row appends without
        ' asking.
        If BoreholeLayerGrid.Row > 0 And Not BoreholeLayerGrid.Row = BoreholeLayerGrid.Rows - 1 Then
            j = MsgBox("Заменить в текущей скважине слой " & BoreholeLayerGrid.Text & " на слой " & SoilGrid.Text & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Состав скважины")

            If j = MsgBoxResult.No Then
                i_act = False
                Exit Sub
            End If
        End If

        i_act = False
        BoreholeLayerGrid.Text = SoilGrid.Text

        ' Filling the blank row appends a new blank row and moves the cursor onto it, so the next
        ' click appends again.
        If BoreholeLayerGrid.Row = BoreholeLayerGrid.Rows - 1 Then
            BoreholeLayerGrid.Rows = BoreholeLayerGrid.Rows + 1
            BoreholeLayerGrid.Row = BoreholeLayerGrid.Rows - 1
        End If
        pris()
        ms_color()

        ' SoilGrid's cursor was moved to column 1 to read the name; the saved row and column are
        ' put back.
        SoilGrid.Row = i_r
        SoilGrid.Col = i_c

    End Sub

    Private Sub Label6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label6.Click
        Dim j As Short 'général
        Dim f As String 'général
        Dim c As Short 'général
        Dim i_del As Short 'général
        Dim j1 As Short 'général
        Dim j2 As Short
        Dim i_color As Integer

        ' An empty set or the blank input row gives nothing to delete.
        If SoilGrid.Rows = 2 Or SoilGrid.Row = SoilGrid.Rows - 1 Then Exit Sub
        SoilGrid.Col = 1
        ' Every borehole's layer slots (2..1+count) are scanned; any reference to the selected
        ' SoilGrid row blocks deletion.
        For j = 1 To BoreholeGrid.Rows - 2
            For j1 = 2 To 1 + LskvTable(j, 1)
                If LskvTable(j, j1) = SoilGrid.Row Then
                    ' j1 is reused to hold BoreholeGrid.Row so the borehole's name can be read and
                    ' the row restored; the sub exits at once, so the loop counter is not needed
                    ' again.
                    j1 = BoreholeGrid.Row : BoreholeGrid.Row = j : BoreholeGrid.Col = 0
                    MsgBox("Грунтовый слой " & SoilGrid.Text & " встречается в скважине " & BoreholeGrid.Text & ". Удаление невозможно.", MsgBoxStyle.Critical, "Набор грунтовых слоев")
                    BoreholeGrid.Row = j1
                    Exit Sub
                End If
            Next j1
        Next j
        ' i_act is raised around the confirmation box for the same reason as in Label4_Click.
        i_act = True

        j = MsgBox("Удалить слой под именем " & SoilGrid.Text & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Набор грунтовых слоев")

        If j = MsgBoxResult.No Then i_act = False : Exit Sub

        b_contr_skvaj = True

        i_act = False

        j1 = SoilGrid.Row
        j2 = j1
        ' Every column of the rows below moves up by one, as in the other delete handlers.
        For i_del = j1 To SoilGrid.Rows - 2
            'Если удаляем строку, то заполняем ее данными из следующей строки
            For c = 0 To SoilGrid.Cols - 1
                SoilGrid.Col = c
                SoilGrid.Row = i_del + 1
                f = SoilGrid.Text
                SoilGrid.Row = i_del
                SoilGrid.Text = f
                ' The background colour of column 13 is copied as well, once per row, by reading
                ' it from the lower row and writing it to the current one.
                If c = 13 Then 'обратывать один раз
                    SoilGrid.Row = i_del + 1
                    i_color = System.Drawing.ColorTranslator.ToOle(SoilGrid.CellBackColor)
                    SoilGrid.Row = i_del
                    SoilGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(i_color)
                End If
            Next
        Next
        ' The duplicated last row is cleared and dropped, leaving it as the blank input row.
        SoilGrid.Row = SoilGrid.Rows - 2 : SoilGrid.Col = 0 : SoilGrid.Text = "" : SoilGrid.Col = 1 : SoilGrid.Text = "" : SoilGrid.Rows = SoilGrid.Rows - 1
        SoilGrid.Row = j1 : SoilGrid.Col = 0

        ' Column 0 is renumbered 1..n so the numbers stay consecutive after the removal.
        For c = 1 To SoilGrid.Rows - 2
            SoilGrid.Row = c : SoilGrid.Text = Str(c)
        Next

        ' References to soil rows below the deleted one are lowered by one so they still point at
        ' the same layers. Example: deleting row 3 turns a stored 5 into 4; the deleted row itself
        ' can no longer be referenced here, as the scan above showed.
        For j = 1 To BoreholeGrid.Rows - 2
            For j1 = 2 To 1 + LskvTable(j, 1)
                If LskvTable(j, j1) > j2 Then LskvTable(j, j1) = LskvTable(j, j1) - 1
            Next j1
        Next j
        ms1_ms6()
        ms_color()
    End Sub
    '=====================================================================================================
    Private Sub Label9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label9.Click
        Dim g As String 'général
        Dim j As Short 'général
        Dim j_d As Short 'général
        Dim f As String 'général
        Dim i_c, i_r As Short 'général
        Dim k As String 'général

        ' The saved cursor is put back only on the duplicate-name exit.
        i_r = BoreholeGrid.Row : i_c = BoreholeGrid.Col
        BoreholeGrid.Col = 0

        ' Copying needs a named borehole in a data row, not the header or the blank input row.
        If BoreholeGrid.Text = "" Or BoreholeGrid.Rows = 2 Or BoreholeGrid.Row = BoreholeGrid.Rows - 1 Or BoreholeGrid.Row = 0 Then Exit Sub

        ' Copying is refused once the grid has reached 1001 rows.
        If BoreholeGrid.Rows = 1001 Then
            MsgBox("Общее количество скважин не более 1000 шт.", MsgBoxStyle.Exclamation, "Скважины")
            Exit Sub
        End If

        j = MsgBox("Копировать скважину " & BoreholeGrid.Text & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Копирование скважины")

        If j = MsgBoxResult.No Then Exit Sub

        BoreholeGrid.Col = 1 : k = BoreholeGrid.Text
        BoreholeGrid.Col = 2 : f = BoreholeGrid.Text
        BoreholeGrid.Col = 3 : g = BoreholeGrid.Text

        j_d = BoreholeGrid.Row
        ' The new name is kept in the shared SsString field.
        SsString = InputBox("Задайте номер или имя новой скважины :", "Скважина")

        BoreholeGrid.Col = 0
        ' Every row from 1 to Rows-1 is compared, the blank last row included.
        For j = 1 To BoreholeGrid.Rows - 1
            BoreholeGrid.Row = j
            If SsString = BoreholeGrid.Text Then
                MsgBox("Скважина с таким номером (именем) уже есть.", MsgBoxStyle.Critical, "Скважины")
                BoreholeGrid.Row = i_r
                BoreholeGrid.Col = i_c
                Exit Sub
            End If
        Next j

        ' The grid grows by one; the new borehole takes row Rows-2 (the former blank row) and the
        ' added row becomes the new blank last row.
        BoreholeGrid.Rows = BoreholeGrid.Rows + 1

        BoreholeGrid.Col = 0 : BoreholeGrid.Row = BoreholeGrid.Rows - 2 : BoreholeGrid.Text = SsString
        BoreholeGrid.Col = 1 : BoreholeGrid.Text = k
        BoreholeGrid.Col = 2 : BoreholeGrid.Text = f
        BoreholeGrid.Col = 3 : BoreholeGrid.Text = g
        ' All slots of both tables are copied from the source row, so the copy has the same layers
        ' and values.
        For j = 1 To 61
            LskvTable(BoreholeGrid.Row, j) = LskvTable(j_d, j)
        Next
        For j = 1 To 151
            NskvTable(BoreholeGrid.Row, j) = NskvTable(j_d, j)
        Next


        fundu()
        ms_color()


    End Sub

    Private Sub MS1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SoilGrid.ClickEvent

        Dim i_c As Short

        ' ims1row records the clicked row for use elsewhere.
        ims1row = SoilGrid.Row
        ' SoilGrid is hidden while ms_color recolours it and shown again afterwards.
        SoilGrid.Visible = False
        ms_color()
        SoilGrid.Visible = True

        i_c = SoilGrid.Col
        ' For a data row, column 9 holds a 1-based index into List1: "3" selects index 2, while 0
        ' or a non-numeric value leaves the selection unchanged. _isListSyncing is 1 only while
        ' that selection is being set.
        If SoilGrid.Row <> 0 And Not SoilGrid.Row = SoilGrid.Rows - 1 Then
            SoilGrid.Col = 9
            _isListSyncing = 1
            If Val(SoilGrid.Text) <> 0 Then List1.SelectedIndex = Val(SoilGrid.Text) - 1
            _isListSyncing = 0
        End If
        SoilGrid.Col = i_c
        ' SoilGridKn's cursor follows SoilGrid so both grids point at the same cell.
        SoilGridKn.Col = SoilGrid.Col
        SoilGridKn.Row = SoilGrid.Row
    End Sub
End Class
