' Imports a geology text file into the form's grids and tables. The data lands in three places:
' soil-element records go into SoilGrid, boreholes and their layer sequences go into BoreholeGrid
' and LskvTable, and subsidence depth data goes into NskvTable. The file is read one delimited
' field at a time from channel 1, and GoTo labels move control between marker-delimited blocks.
' Those blocks must therefore come in that order, and each later block is checked against rows
' filled by an earlier one. Validation failures jump to label 64, which closes the file and
' renumbers and recolours the grids, while read errors go to err_ and resume at 97. When
' SoilGridKn is visible the whole job is handed to Label17x_Click instead.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class BoreholeForm
	Inherits System.Windows.Forms.Form
	
	Private Sub Label17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label17.Click
		
		Dim lv As Object
		
		' slsk is reused: first for the MsgBox result, then as the field index inside each record,
		' and later as a plain row counter.
		Dim slsk As Short
		Dim mlsk, lsk As Integer
		Dim tit2 As String
		Dim j As Short
		Dim schv As String
		Dim schk As String
		' dtopst, mtopst and dlinaT receive fields 1, 2 and 3 of a borehole record; the checks
		' below treat them as mouth, groundwater and aquitard elevations.
		Dim mtopst, dtopst As Single
		
		Dim j1, j2 As Short
		Dim nkol As Integer
		' l500 counts the extra layers created when a layer is split at groundwater level, and
		' l800 marks a layer part as above (0) or below (1) that level.
		Dim l500 As Short
		Dim l1, l2 As Short
		Dim l3 As Integer
		Dim l800 As Short
		Dim dlinaT As Single
		Dim i2 As Short
		Dim ltn As Short
		Dim lt1, lt2 As Object
		Dim vstr, vstr2 As String
		Dim aslsk As Short
		Dim kslsk As Short
		Dim bslsk As Short
		
		If SoilGridKn.Visible Then
			
			Label17x_Click()
			
		Else
			
			slsk = MsgBox("Загрузить данные по геологии из файла ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Геология")
			
			If slsk = MsgBoxResult.No Then
				Exit Sub
			End If
			Dim bcol As Boolean = False
			
			b_contr_skvaj = True
			
            Dim nstp As Short
            ' nstp scales each layer thickness to millimetres before it is subtracted from a depth
            ' in mm: 1 when the file already gives mm, 1000 when it gives metres, so 2.5 becomes
            ' 2500.
            nstp = MsgBox("Толщины слоев заданы в мм ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Геология")
            If nstp = MsgBoxResult.No Then
                nstp = 1000
            Else
                nstp = 1
            End If

            Form1.getfileOpen.Title = "Открытие файла"
            Form1.getfileOpen.Filter = "Фаилы (*.txt)|*.txt|Все файлы (*.*)|*.*"
            On Error GoTo 0
            SysText9 = SysText8

            If Form1.getfileOpen.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            On Error GoTo 0
            Dim strFile As String = Form1.getfileOpen.FileName

            If strFile = "" Then
                Exit Sub
            End If


            ' From here any read or conversion error goes to err_, which closes the file and
            ' resumes at 97.
            On Error GoTo err_

            FileOpen(1, strFile, OpenMode.Input)

34:         Input(1, lv)
            ' Fields are skipped until the soil-element start marker; if it never appears, reading
            ' past end of file raises an error handled by err_.
            If InStr(1, CStr(lv), "zenmetro_geo_rostverk_element_start") > 0 Then
                GoTo 346
            End If
            GoTo 34

346:        j = 0

            ' A spare column is added for the last field of each soil record, the
            ' above/below-groundwater flag matched during the layer lookup; bcol makes label 97,
            ' reached by both the success and the error paths, remove it again.
            SoilGrid.Cols = SoilGrid.Cols + 1
            bcol = True
353:        For slsk = 0 To SoilGrid.Cols + 1
                ' Field index 2 is never read: the column is stepped here and again at the normal
                ' advance below, so one grid column is left as it was.
                If slsk = 2 Then
                    slsk = 3
                    SoilGrid.Col = SoilGrid.Col + 1
                End If

                ' Field 14 is three colour components, each limited to 0..255, painted onto the
                ' stepped-over cell; the next token is then handled as field 15.
                If slsk = 14 Then
                    slsk = 15
                    SoilGrid.Col = SoilGrid.Col + 1
                    Input(1, lv)
                    aslsk = Val(lv)
                    Input(1, lv)
                    bslsk = Val(lv)
                    Input(1, lv)
                    kslsk = Val(lv)
                    If aslsk < 0 Or bslsk < 0 Or kslsk < 0 Or aslsk > 255 Or bslsk > 255 Or kslsk > 255 Then
                        MsgBox("Задан неверный номер цвета ИГЭ !", MsgBoxStyle.Critical, "Ошибка")
                        GoTo 64
                    Else
                        SoilGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(VB.RGB(aslsk, bslsk, kslsk))
                    End If
                End If

302:            Input(1, lv)
                ' The end marker is tested on every field read, not only at the first field of a
                ' record.
                If InStr(1, CStr(lv), "zenmetro_geo_rostverk_element_end") > 0 Then GoTo 347

                ' j marks the first record: the grid is cut back to a header plus one empty row,
                ' discarding earlier contents.
                If j = 0 Then
                    SoilGrid.Rows = 1
                    SoilGrid.Rows = 2
                    j = 1
                    SoilGrid.Row = 1
                End If

                If slsk = 0 Then SoilGrid.Col = 0
                If slsk > 0 Then SoilGrid.Col = SoilGrid.Col + 1

                ' Field 16 consumes two tokens: a number kept as a suffix such as " [ 5 ]" for
                ' field 24, and a second token that clears the suffix when zero and is what gets
                ' written into the cell.
                If slsk = 16 Then
                    schk = " [ " & Format(Val(lv), "0") & " ]"
                    Input(1, lv)
                    If Val(lv) = 0 Then schk = ""
                End If

                ' Fields 17, 18, 21 and 22 are numeric codes replaced by labels; codes outside the
                ' listed values are written as read.
                If slsk = 17 Then
                    If Val(lv) = 0 Then lv = "гравелист."
                    If Val(lv) = 1 Then lv = "крупный"
                    If Val(lv) = 2 Then lv = "ср.крупности"
                End If

                If slsk = 18 Then
                    If Val(lv) = 0 Then lv = "сред.плотн."
                    If Val(lv) = 1 Then lv = "плотный"
                    If Val(lv) = 2 Then lv = "рыхлый"
                End If

                'Если пылеватый песо или глинистый грунт предел насыщения 0.9
                If slsk = 21 And (Val(vstr2) <= 3 Or Val(vstr2) = 9) Then
                    ' vstr2 is the column-9 text of the same record, captured further down when
                    ' that column was filled, so column 9 must come before field 21.
                    If Val(lv) = 0 Then lv = "маловлаж."
                    If Val(lv) = 1 Then lv = "влажный"
                    If Val(lv) = 2 Then lv = "насыщен"
                End If

                'Если песок предел насыщения 1
                If slsk = 21 And Val(vstr2) = 4 Then
                    If Val(lv) = 2 Then lv = "насыщен"
                End If

                If slsk = 22 Then
                    If Val(lv) = 0 Then lv = "Нет"
                    If Val(lv) = 1 Then
                        lv = "таликовый"
                    End If
                    If Val(lv) = 2 Then
                        lv = "< 0.2"
                    End If
                    If Val(lv) = 3 Then
                        lv = "0.2<=Ii<=0.4"
                    End If
                End If

                If slsk = 23 Then
                    'Блок "Категория"
                    If Val(lv) = 0 Then lv = ""
                End If

                ' Field 24 writes nothing into its own column: a non-zero weathering code is
                ' appended to column 15 together with the field-16 suffix, e.g. " - (выветрелый) [
                ' 5 ]". Col is set to 22 in both cases, so field 25 lands in column 23.
                If slsk = 24 Then
                    If Val(lv) = 0 Then
                        lv = ""
                        SoilGrid.Col = 22
                    Else
                        If Val(lv) = 1 Then lv = "невыветрелый"
                        If Val(lv) = 2 Then lv = "слабовыветрелый"
                        If Val(lv) = 3 Then lv = "выветрелый"
                        If Val(lv) = 4 Then lv = "сильновыветрелый"
                        SoilGrid.Col = 15
                        SoilGrid.Text = SoilGrid.Text + " - (" + lv + ")" + schk
                        SoilGrid.Col = 22
                    End If
                End If

                ' Fields 3 and 4 share one cell: field 3 is held in vstr, the next token is read
                ' at once as field 4, and the column is stepped back so the cell shows both as
                ' a/b.
                If slsk = 3 Then
                    vstr = CStr(lv)
                    slsk = 4
                    GoTo 302
                End If

                If slsk = 4 Then
                    SoilGrid.Col = SoilGrid.Col - 1
                    SoilGrid.Text = Format(Val(vstr), "0") & "/" & Format(lv, "0")
                Else
                    If slsk <> 24 Then SoilGrid.Text = CStr(lv)
                End If

                'Проверка десятичного разделителя
                i2 = InStr(1, SoilGrid.Text, ",", CompareMethod.Text)
                ' Only the first comma is turned into a point, so a value written with a comma
                ' decimal separator still parses with Val; the same replacement recurs for every
                ' numeric field below.
                If i2 > 0 Then SoilGrid.Text = VB.Left(SoilGrid.Text, i2 - 1) & "." & VB.Right(SoilGrid.Text, VB.Len(SoilGrid.Text) - i2)
                If SoilGrid.Col = 9 Then
                    vstr2 = SoilGrid.Text
                End If
            Next slsk
            ' After a full record an empty row is appended and selected, which is why later scans
            ' over soil rows stop at Rows - 2.
            SoilGrid.Rows = SoilGrid.Rows + 1
            SoilGrid.Row = SoilGrid.Row + 1
            GoTo 353

347:        Check4.Checked = False
            SoilGrid.Col = 1
            ' Every pair of soil names in column 1 is compared; a duplicate aborts the import
            ' through label 64.
            For slsk = 1 To SoilGrid.Rows - 2
                SoilGrid.Row = slsk
                lv = SoilGrid.Text
                For j = slsk + 1 To SoilGrid.Rows - 2
                    SoilGrid.Row = j
                    vstr = SoilGrid.Text
                    If lv = vstr Then
                        MsgBox("Заданы одинаковые наименования ИГЭ (" & vstr & ")!", MsgBoxStyle.Critical, "Ошибка")
                        GoTo 64
                    End If
                Next j
            Next slsk

            '  ###### контроль набора болоков  "zenmetro_geo_skvaj_*"  #########################

            Input(1, lv)
            ' Any field read before the borehole start marker sends control back to 347, which
            ' repeats the duplicate check before the next read.
            If InStr(1, CStr(lv), "zenmetro_geo_skvaj_start") > 0 Then
                GoTo 3467
            Else
                GoTo 347
            End If

3467:       j = 0

3533:       For slsk = 0 To 3
3022:           Input(1, lv)
                ' Field 0 is the borehole name; an empty token restarts the four-field loop so
                ' blank entries are skipped, and names containing * or ~ are rejected.
                If slsk = 0 Then
                    If lv = Nothing Then GoTo 3533
                    schv = CStr(lv)
                    If InStr(1, schv, "*") > 0 Then
                        MsgBox("Символ * зарезервирован программой. Перезадайте имя (номер) скважины.", MsgBoxStyle.Information, "Скважина")
                        GoTo 64
                    End If
                    If InStr(1, schv, "~") > 0 Then
                        MsgBox("Символ ~ зарезервирован программой. Перезадайте имя (номер) скважины.", MsgBoxStyle.Information, "Скважина")
                        GoTo 64
                    End If

                End If


                ' Fields 1 to 3 go through Str, the first-comma replacement and Val, giving the
                ' mouth, groundwater and aquitard elevations in metres.
                If slsk = 1 Then
                    'Проверка десятичного разделителя x
                    tit2 = Str(lv)
                    i2 = InStr(1, tit2, ",", CompareMethod.Text)
                    If i2 > 0 Then tit2 = VB.Left(tit2, i2 - 1) & "." & VB.Right(tit2, VB.Len(tit2) - i2)
                    dtopst = Val(tit2)
                End If
                If slsk = 2 Then
                    'Проверка десятичного разделителя y
                    tit2 = Str(lv)
                    i2 = InStr(1, tit2, ",", CompareMethod.Text)
                    If i2 > 0 Then tit2 = VB.Left(tit2, i2 - 1) & "." & VB.Right(tit2, VB.Len(tit2) - i2)
                    mtopst = Val(tit2)
                End If
                If slsk = 3 Then
                    'Проверка десятичного разделителя z
                    tit2 = Str(lv)
                    i2 = InStr(1, tit2, ",", CompareMethod.Text)
                    If i2 > 0 Then tit2 = VB.Left(tit2, i2 - 1) & "." & VB.Right(tit2, VB.Len(tit2) - i2)
                    dlinaT = Val(tit2)
                End If

                ' A groundwater elevation above the mouth is clamped, and lv is overwritten too so
                ' the grid shows the clamped value: mouth 150.0 with water 151.2 stores 150.0 for
                ' both.
                If mtopst > dtopst And slsk = 2 Then

                    MsgBox("Для скважины " & schv & " задана отметка УГВ выше отметки устья. Отметка УГВ принята равной отметке устья", MsgBoxStyle.Critical, "Ошибка")
                    mtopst = dtopst
                    lv = dtopst
                End If

                ' dlinaT is compared with the possibly clamped groundwater value; an aquitard
                ' above it aborts the import.
                If dlinaT > mtopst And slsk = 3 Then
                    MsgBox("Для скважины " & schv & " задана отметка водоуопора выше отметки УГВ.", MsgBoxStyle.Critical, "Ошибка")
                    GoTo 64
                End If

                ' The end marker arrives as field 0, so it passes the * and ~ checks before this
                ' test ends the block.
                If InStr(1, CStr(lv), "zenmetro_geo_skvaj_end") > 0 Then GoTo 348

                If j = 0 Then
                    BoreholeGrid.Rows = 1
                    BoreholeGrid.Rows = 2
                    j = 1
                    BoreholeGrid.Row = 1
                End If

                If slsk = 0 Then
                    BoreholeGrid.Col = 0
                Else
                    BoreholeGrid.Col = BoreholeGrid.Col + 1
                End If

                'Проверка на одинаковые имена (номера) скважин
                If BoreholeGrid.Col = 0 Then
                    ' The grid stays hidden from this first scan until label 891 or 64 shows it
                    ' again; the scan also covers the empty last row being filled.
                    BoreholeGrid.Visible = False
                    For j1 = 1 To BoreholeGrid.Rows - 1
                        BoreholeGrid.Row = j1
                        If schv = BoreholeGrid.Text Then
                            MsgBox("Повтор скважины с номером (именем) " & schv, MsgBoxStyle.Critical, "Скважины")
                            GoTo 64
                        End If
                    Next j1
                End If

                ' Every field of a borehole is written into the last row, the one appended after
                ' the previous borehole.
                BoreholeGrid.Row = BoreholeGrid.Rows - 1
                BoreholeGrid.Text = lv

                'Проверка десятичного разделителя (таблица столбцы X,Y,Z2)
                i2 = InStr(1, BoreholeGrid.Text, ",", CompareMethod.Text)
                If i2 > 0 Then
                    BoreholeGrid.Text = VB.Left(BoreholeGrid.Text, i2 - 1) & "." & VB.Right(BoreholeGrid.Text, VB.Len(BoreholeGrid.Text) - i2)
                End If
            Next slsk

            ' The limit is checked after the row is filled and before a new one is added: at 1001
            ' rows the borehole just written sits in row 1000.
            If BoreholeGrid.Rows = 1001 Then
                MsgBox("Общее количество скважин не более 1000 шт.", MsgBoxStyle.Exclamation, "Скважины")
                GoTo 64
            End If

            BoreholeGrid.Rows = BoreholeGrid.Rows + 1
            BoreholeGrid.Row = BoreholeGrid.Row + 1

            ' nkol tracks the current depth as an elevation in whole millimetres, starting at the
            ' mouth: 150.0 becomes 150000.
            nkol = dtopst * 1000

            Input(1, ltn)
            If ltn > 30 Then
                MsgBox("Количество слоев не более 30.", MsgBoxStyle.Critical, "Скважины")
                GoTo 64
            End If

            ' LskvTable is indexed by the grid row of the borehole just written (Row - 1 after the
            ' advance). Column 1 holds its layer count, which grows by one for each split below.
            LskvTable(BoreholeGrid.Row - 1, 1) = ltn
            l500 = 0

            ' Each layer record is a soil number followed by a thickness, both read as raw fields.
            For slsk = 1 To ltn

                Input(1, lt2)
                Input(1, lt1)

                tit2 = Str(lt2)
                i2 = InStr(1, tit2, ",", CompareMethod.Text)
                If i2 > 0 Then tit2 = VB.Left(tit2, i2 - 1) & "." & VB.Right(tit2, VB.Len(tit2) - i2)
                vstr = tit2

                tit2 = Str(lt1)
                i2 = InStr(1, tit2, ",", CompareMethod.Text)
                If i2 > 0 Then tit2 = VB.Left(tit2, i2 - 1) & "." & VB.Right(tit2, VB.Len(tit2) - i2)
                vstr2 = tit2

                mlsk = nkol

                ' The thickness is scaled to mm and subtracted, so nkol becomes this layer's
                ' bottom elevation.
                nkol = nkol - Val(vstr2) * nstp

                l3 = 0
                l2 = 1

                ' A layer is split when groundwater lies strictly inside it, with 0.01 mm
                ' tolerance. Take mouth 150000, water 148500 and 3 m at nstp 1000: the bottom is
                ' 147000, 148499.99 > 147000 and 150000 > 148500, so l3 = 148500 and two passes
                ' follow.
                If mtopst * 1000 - 0.01 > nkol And nkol + Val(vstr2) * nstp > CInt(mtopst * 1000) Then
                    l3 = mtopst * 1000
                    l2 = 2
                End If

                For l1 = 1 To l2

                    ' The first pass ends the part at the water level and keeps the true bottom in
                    ' lsk. The second pass restores that bottom, shifts later table columns by one
                    ' through l500 and raises the stored count; in the example both parts are 1500
                    ' mm.
                    If l2 = 2 And l1 = 1 Then
                        lsk = nkol
                        nkol = l3
                    End If

                    If l2 = 2 And l1 = 2 Then
                        nkol = lsk
                        l500 = l500 + 1
                        LskvTable(BoreholeGrid.Row - 1, 1) = LskvTable(BoreholeGrid.Row - 1, 1) + 1
                    End If

                    ' Split parts count toward the 30 limit because soil indices occupy columns 2
                    ' to 31 and thicknesses columns 32 to 61.
                    If ltn + l500 > 30 Then
                        MsgBox("При разбивке слоев по УГВ количество слоев более 30!", MsgBoxStyle.Critical, "Скважины")
                        GoTo 64
                    End If

                    ' A part whose bottom is at or above groundwater (within 0.01 mm) needs the
                    ' soil variant flagged 0, otherwise the variant flagged 1; any part below
                    ' water ticks Check4.
                    If nkol >= mtopst * 1000 - 0.01 Then
                        l800 = 0
                    Else
                        l800 = 1
                        Check4.Checked = True
                    End If

                    ' A soil row matches when its column 0 equals the layer's soil number and its
                    ' last column equals l800; the SoilGrid.Row left at the match is what gets
                    ' stored.
                    For j2 = 1 To SoilGrid.Rows - 2
                        SoilGrid.Col = 0
                        SoilGrid.Row = j2
                        If Val(SoilGrid.Text) = Val(vstr) Then
                            SoilGrid.Col = SoilGrid.Cols - 1
                            If Val(SoilGrid.Text) = l800 Then
                                GoTo 3452
                            End If
                        End If
                    Next j2

                    If l800 = 0 Then
                        MsgBox("Для скважины " & schv & " не заданы характеристики грунта номер " & vstr & " выше УГВ.", MsgBoxStyle.Critical, "Ошибка")
                        GoTo 64
                    End If

                    If l800 = 1 Then
                        MsgBox("Для скважины " & schv & " не заданы характеристики грунта номер " & vstr & " ниже УГВ.", MsgBoxStyle.Critical, "Ошибка")
                        GoTo 64
                    End If

3452:               LskvTable(BoreholeGrid.Row - 1, 1 + slsk + l500) = SoilGrid.Row

                    ' The part's thickness in mm is the previous depth minus the current bottom,
                    ' and mlsk then moves down to that bottom for the next part or layer.
                    LskvTable(BoreholeGrid.Row - 1, 31 + slsk + l500) = mlsk - nkol

                    mlsk = nkol

                Next l1
            Next slsk
            ' The next borehole is read; the block ends only when the end marker is met.
            GoTo 3533

348:        Input(1, lv)
            ' Fields are skipped until the subsidence start marker; every other field loops back
            ' to 348.
            If InStr(1, CStr(lv), "zenmetro_geo_prosad_start") > 0 Then
                GoTo 34677
            Else
                GoTo 348
            End If

34677:      Input(1, lv)

            If InStr(1, CStr(lv), "zenmetro_geo_prosad_end") > 0 Then
                GoTo 891
            End If

            ' Each subsidence record starts with a borehole name that must exist in column 0 of
            ' BoreholeGrid. j1, left at the matching row, becomes the NskvTable row, so it lines
            ' up with the LskvTable row of the same borehole.
            schv = Format(lv, "")
            BoreholeGrid.Visible = False
            BoreholeGrid.Col = 0

            For j1 = 1 To BoreholeGrid.Rows - 1
                BoreholeGrid.Row = j1
                If schv = BoreholeGrid.Text Then GoTo 948

            Next j1

            MsgBox("В таблице данных по просадке задана скважина " & schv & ", не приведенная в списке скважин (таблица 2)", MsgBoxStyle.Critical, "Данные по просадке")
            GoTo 64

948:        Input(1, lv)
            ltn = Val(lv)
            If ltn > 30 Then
                MsgBox("Количество строк (глубин) не более 30.", MsgBoxStyle.Critical, "Данные по просадке")
                GoTo 64
            Else
                ' The count of depth rows goes into column 1, capped at 30.
                NskvTable(j1, 1) = ltn
            End If


            Input(1, lv)
            j2 = Val(lv)
            ' A following value of 2 is kept by storing the count negated, e.g. 12 depths become
            ' -12.
            If j2 = 2 Then NskvTable(j1, 1) = -ltn


            ' Each depth row holds five values stored in blocks of 30 columns; row 0 fills columns
            ' 2, 32, 62, 92 and 122, row 1 fills 3, 33, 63, 93 and 123.
            For l2 = 0 To ltn - 1

                Input(1, lv)
                'Проверка десятичного разделителя
                i2 = InStr(1, lv, ",", CompareMethod.Text)
                If i2 > 0 Then lv = VB.Left(lv, i2 - 1) & "." & VB.Right(lv, VB.Len(CStr(lv)) - i2)
                NskvTable(j1, 2 + l2) = Val(lv)


                Input(1, lv)
                'Проверка десятичного разделителя
                i2 = InStr(1, lv, ",", CompareMethod.Text)
                If i2 > 0 Then lv = VB.Left(lv, i2 - 1) & "." & VB.Right(lv, VB.Len(CStr(lv)) - i2)
                NskvTable(j1, 32 + l2) = Val(lv)

                Input(1, lv)
                'Проверка десятичного разделителя
                i2 = InStr(1, lv, ",", CompareMethod.Text)
                If i2 > 0 Then lv = VB.Left(lv, i2 - 1) & "." & VB.Right(lv, VB.Len(CStr(lv)) - i2)
                NskvTable(j1, 62 + l2) = Val(lv)

                Input(1, lv)
                'Проверка десятичного разделителя
                i2 = InStr(1, lv, ",", CompareMethod.Text)
                If i2 > 0 Then lv = VB.Left(lv, i2 - 1) & "." & VB.Right(lv, VB.Len(CStr(lv)) - i2)
                NskvTable(j1, 92 + l2) = Val(lv)

                Input(1, lv)
                'Проверка десятичного разделителя
                i2 = InStr(1, lv, ",", CompareMethod.Text)
                If i2 > 0 Then lv = VB.Left(lv, i2 - 1) & "." & VB.Right(lv, VB.Len(CStr(lv)) - i2)
                NskvTable(j1, 122 + l2) = Val(lv)

            Next l2
            ' The next subsidence record is read until the end marker sends control to 891.
            GoTo 34677

891:        On Error GoTo 0
            BoreholeGrid.Visible = True
            ' After a complete import Command2_Click runs, and execution then falls through into
            ' the shared cleanup.
            Command2_Click(Command2, New System.EventArgs())

64:         On Error GoTo 0
            BoreholeGrid.Visible = True
            FileClose(1)
            SoilGrid.Col = 0
            For slsk = 1 To SoilGrid.Rows - 2
                SoilGrid.Row = slsk
                ' Column 0 is renumbered with Str, which adds a leading space, replacing the soil
                ' numbers from the file; layer links already stored as row indices are unaffected.
                SoilGrid.Text = Str(slsk)
            Next slsk
97:         If bcol Then SoilGrid.Cols = SoilGrid.Cols - 1
            ' The recalculation and recolouring run on both the success and the error paths, with
            ' each grid hidden while it is recoloured.
            ms1_ms6()
            SoilGrid.Visible = False
            ms_color()
            SoilGrid.Visible = True


            BoreholeGrid.Visible = False
            ms_color_ms3()
            BoreholeGrid.Visible = True
            BoreholeGrid.Visible = True

            Exit Sub

err_:
            MsgBox("Ошибка чтения файла", MsgBoxStyle.Critical, "Чтение файла")

            FileClose(1)
            ' Resuming at 97 skips the FileClose and renumbering at 64, so after a read error
            ' column 0 keeps the soil numbers from the file.
            Resume 97

        End If

    End Sub
End Class
