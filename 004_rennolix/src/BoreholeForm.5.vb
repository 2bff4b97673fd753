' Imports a geology text file into the soil grid SoilGridKn, the borehole grid BoreholeGrid and
' the arrays LskvTable and NskvTable. The file is read as comma-separated tokens in three
' sections, each bounded by start and end markers: soil records, then borehole records each
' followed by its layer list, then subsidence data per borehole. Layer thicknesses become
' millimetre elevations and are split at groundwater level. Each piece is then linked to a soil
' row by soil number and by an above/below-water flag kept in a temporary extra grid column. Every
' exit after the file is opened closes file 1, removes that column and reruns the grid colouring
' helpers.
Partial Class BoreholeForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Flow is driven by GoTo labels, not nested loops: read4 repeats per soil record, read1 per
    ''' borehole and read22 per subsidence block. Validation failures jump to finish, and runtime
    ''' errors jump to err1.
    ''' </summary>
    Private Sub Label17x_Click()
        Dim i As Short, n As Short
        Dim hmin As Integer, hmax As Integer, hgw As Integer, hsave As Integer
        Dim ss As String, s1 As String, ee As String, gn As String
        Dim FF As Object, ige As Object, tsl As Object

        Dim r As Short, c As Short
        Dim n1 As Short, gx As Short, cc As Short
        Dim st, gs As String
        Dim gc, gw, bm As Single
        Dim av, bv, cv, dv As Short
        Dim soilType As String

        Dim km As Short  'km - коэффициент пересчета в мм (если в м km=1000, если в мм - km=1)
        Dim colAdded As Boolean

        ' Style 4 + 32 shows Yes/No buttons with a question icon, and a return value of 7 means
        ' No. km is reused here to hold the answer before it becomes the scale factor.
        km = MsgBox("Загрузить данные по геологии из файла ?", 4 + 32, "Геология")
        If km = 7 Then Exit Sub
        km = MsgBox("Толщины слоев заданы в мм ?", 4 + 32, "Геология")
        ' Answering No means thicknesses are in metres, so km = 1000 turns them into millimetres.
        ' For example, 2.5 becomes 2500.
        If km = 7 Then
            km = 1000
        Else
            km = 1
        End If

        Form1.getfileOpen.Title = "Открытие файла"
        Form1.getfileOpen.Filter = "Фаилы (*.txt)|*.txt|Все файлы (*.*)|*.*"


        On Error GoTo 0
        SysText9 = SysText8
        ' A ShowDialog result of 1 is DialogResult.OK, so a cancelled dialog leaves the grids
        ' untouched.
        If Not Form1.getfileOpen.ShowDialog() = 1 Then Exit Sub
        On Error GoTo 0
        ss = Form1.getfileOpen.FileName
        If ss = "" Then Exit Sub

        On Error GoTo err1

        FileOpen(1, ss, OpenMode.Input)
read11:
        ' If the end of the file comes before the marker, the read raises an error and control
        ' goes to err1.
        Input(1, FF) 'skip zenmetro_geo_rostverk_element_start
        If InStr(1, FF, "zenmetro_geo_rostverk_element_start") <= 0 Then GoTo read11

        n1 = 0
        ' The extra column receives the last field of each soil record. Its value is later
        ' compared with the 0/1 groundwater flag. colAdded ensures that fvars removes it again.
        SoilGridKn.Cols = SoilGridKn.Cols + 1
        colAdded = True
read4:
        ' c counts fields in the file, not grid columns. Fields 2 and 14 each skip one grid
        ' column, fields 3 and 4 share one cell, and field 24 writes into column 15 instead of a
        ' column of its own.
        For c = 0 To SoilGridKn.Cols + 1
            If c = 2 Then
                c = 3
                SoilGridKn.Col = SoilGridKn.Col + 1
            End If
            If c = 14 Then
                c = 15
                SoilGridKn.Col = SoilGridKn.Col + 1

                Input(1, FF)
                av = Val(FF)
                Input(1, FF)
                bv = Val(FF)


                Input(1, FF)
                cv = Val(FF)

                ' RGB accepts components 0 to 255, and FromOle turns the packed value into a Color
                ' for the cell background.
                If av < 0 Or bv < 0 Or cv < 0 Or av > 255 Or bv > 255 Or cv > 255 Then
                    MsgBox("Задан неверный номер цвета ИГЭ !", 16, "Ошибка")
                    GoTo finish
                End If

                SoilGridKn.CellBackColor = System.Drawing.ColorTranslator.FromOle(RGB(av, bv, cv))
            End If
read5:
            Input(1, FF)
            ' The end marker may appear at any field. The row appended after the last full record
            ' stays empty, which is why later loops stop at Rows - 2.
            If InStr(1, FF, "zenmetro_geo_rostverk_element_end") > 0 Then GoTo read3
            ' Only the first soil record clears the grid down to the header plus one row, so
            ' previously loaded soils are discarded.
            If n1 = 0 Then
                SoilGridKn.Rows = 1
                SoilGridKn.Rows = 2
                n1 = 1
                SoilGridKn.Row = 1
            End If

            If c = 0 Then
                SoilGridKn.Col = 0
            Else
                SoilGridKn.Col = SoilGridKn.Col + 1
            End If


            ' Field 16 yields a bracketed number followed by a second value. A zero second value
            ' drops the bracket text. The bracket text is appended to column 15 at field 24.
            If c = 16 Then
                st = " [ " & Format(Val(FF), "0") & " ]"
                Input(1, FF)
                If Val(FF) = 0 Then
                    st = ""
                End If
            End If
            If c = 17 Then
                If Val(FF) = 0 Then FF = "гравелист."
                If Val(FF) = 1 Then FF = "крупный"
                If Val(FF) = 2 Then FF = "ср.крупности"
            End If
            If c = 18 Then
                If Val(FF) = 0 Then FF = "сред.плотн."
                If Val(FF) = 1 Then FF = "плотный"
                If Val(FF) = 2 Then FF = "рыхлый"
            End If
            ' soilType was taken from column 9 earlier in the same row. Types up to 3, or type 9,
            ' get all three moisture words, while type 4 only has code 2 replaced.
            If c = 21 And (Val(soilType) <= 3 Or Val(soilType) = 9) Then
                If Val(FF) = 0 Then FF = "маловлаж."
                If Val(FF) = 1 Then FF = "влажный"
                If Val(FF) = 2 Then FF = "насыщен"
            End If

            If c = 21 And Val(soilType) = 4 Then
                If Val(FF) = 2 Then FF = "насыщен"
            End If

            If c = 22 Then
                If Val(FF) = 0 Then FF = "Нет"
                If Val(FF) = 1 Then FF = "таликовый"
                If Val(FF) = 2 Then FF = "< 0.2"
                If Val(FF) = 3 Then FF = "0.2<=Ii<=0.4"
            End If
            If c = 23 Then
                If Val(FF) = 0 Then FF = ""
            End If
            ' A zero code writes nothing. Any other code appends the weathering word and the
            ' bracket text to column 15. Either way Col is set to 22, so the next field lands in
            ' column 23.
            If c = 24 Then
                If Val(FF) = 0 Then
                    FF = ""
                    SoilGridKn.Col = 22
                Else
                    If Val(FF) = 1 Then FF = "невыветрелый"
                    If Val(FF) = 2 Then FF = "слабовыветрелый"
                    If Val(FF) = 3 Then FF = "выветрелый"
                    If Val(FF) = 4 Then FF = "сильновыветрелый"

                    SoilGridKn.Col = 15
                    SoilGridKn.Text = SoilGridKn.Text + " - (" + FF + ")" + st
                    SoilGridKn.Col = 22
                End If
            End If

            ' Fields 3 and 4 are joined into one cell as "a/b". Col is stepped back to undo the
            ' advance made for field 4.
            If c = 3 Then
                ee = FF
                c = 4
                GoTo read5
            End If
            If c = 4 Then
                SoilGridKn.Col = SoilGridKn.Col - 1
                SoilGridKn.Text = Format(Val(ee), "0") + "/" + Format(FF, "0")
                GoTo READ7
            End If
            If c <> 24 Then
                SoilGridKn.Text = FF
            End If
READ7:
            ' Only the first comma is replaced with a point, so Val can later parse the cell.
            i = InStr(1, SoilGridKn.Text, ",", 1)
            If i > 0 Then SoilGridKn.Text = Strings.Left(SoilGridKn.Text, i - 1) & "." & Strings.Right(SoilGridKn.Text, Len(SoilGridKn.Text) - i)

            If SoilGridKn.Col = 9 Then
                soilType = SoilGridKn.Text
            End If
        Next c
        ' A new empty row is appended after each record, and Row moves onto it for the next
        ' record.
        SoilGridKn.Rows = SoilGridKn.Rows + 1
        SoilGridKn.Row = SoilGridKn.Row + 1
        GoTo read4
read3:
        ' Check4 is set again below if any layer piece lies under the groundwater level.
        Check4.Checked = False

        SoilGridKn.Col = 1
        ' Each soil name in column 1 is compared with every later one, and one duplicate aborts
        ' the import.
        For r = 1 To SoilGridKn.Rows - 2
            SoilGridKn.Row = r
            FF = SoilGridKn.Text
            For n1 = r + 1 To SoilGridKn.Rows - 2
                SoilGridKn.Row = n1
                ee = SoilGridKn.Text
                If FF = ee Then
                    MsgBox("Заданы одинаковые наименования ИГЭ (" & ee & ")!", 16, "Ошибка")
                    GoTo finish
                End If
            Next n1

        Next r

        Input(1, FF) 'skip zenmetro_skvaj_start
        ' Until the borehole marker is found, the jump to read3 reruns the name check before each
        ' further token.
        If InStr(1, FF, "zenmetro_geo_skvaj_start") <= 0 Then GoTo read3

        n1 = 0
read1:
        ' Each borehole record has four fields: name, collar elevation gc, groundwater elevation
        ' gw and aquiclude elevation bm.
        For c = 0 To 3
            Input(1, FF)
            If c = 0 Then
                ' An empty first field is skipped, and the record starts over.
                If FF = vbNullString Then GoTo read1
                s1 = FF 's1 - номер скважины=номер выработки
                If InStr(1, s1, "*") > 0 Then
                    MsgBox("Символ * зарезервирован программой. Перезадайте имя (номер) скважины.",
                           vbInformation, "Скважина")
                    GoTo finish
                End If
                If InStr(1, s1, "~") > 0 Then
                    MsgBox("Символ ~ зарезервирован программой. Перезадайте имя (номер) скважины.",
                           vbInformation, "Скважина")
                    GoTo finish
                End If
            End If

            If c = 1 Then
                gs = Str(FF)
                i = InStr(1, gs, ",", 1)
                If i > 0 Then gs = Strings.Left(gs, i - 1) & "." & Strings.Right(gs, Len(gs) - i)
                gc = Val(gs)
            End If
            If c = 2 Then
                gs = Str(FF)
                i = InStr(1, gs, ",", 1)
                If i > 0 Then gs = Strings.Left(gs, i - 1) & "." & Strings.Right(gs, Len(gs) - i)
                gw = Val(gs)
            End If
            If c = 3 Then
                gs = Str(FF)
                i = InStr(1, gs, ",", 1)
                If i > 0 Then gs = Strings.Left(gs, i - 1) & "." & Strings.Right(gs, Len(gs) - i)
                bm = Val(gs)
            End If

            ' A groundwater level above the collar is clamped to the collar. FF is also replaced,
            ' so the grid shows the clamped value.
            If gw > gc And c = 2 Then
                MsgBox("Для скважины " & s1 & " задана отметка УГВ выше отметки устья. Отметка УГВ принята равной отметке устья", 16, "Ошибка")
                gw = gc
                FF = gc
            End If

            If bm > gw And c = 3 Then
                MsgBox("Для скважины " & s1 & " задана отметка водоуопора выше отметки УГВ.", 16, "Ошибка")
                GoTo finish
            End If

            If InStr(1, FF, "zenmetro_geo_skvaj_end") > 0 Then GoTo read2
            If n1 = 0 Then
                BoreholeGrid.Rows = 1
                BoreholeGrid.Rows = 2
                n1 = 1
                BoreholeGrid.Row = 1
            End If

            If c = 0 Then
                BoreholeGrid.Col = 0
            Else
                BoreholeGrid.Col = BoreholeGrid.Col + 1
            End If

            ' The new name is compared with every existing row. The grid is hidden while Row is
            ' moved through it.
            If BoreholeGrid.Col = 0 Then
                BoreholeGrid.Visible = False
                For r = 1 To BoreholeGrid.Rows - 1
                    BoreholeGrid.Row = r
                    If s1 = BoreholeGrid.Text Then
                        MsgBox("Повтор скважины с номером (именем) " & s1, vbCritical, "Скважины")
                        GoTo finish
                    End If
                Next
            End If


            BoreholeGrid.Row = BoreholeGrid.Rows - 1
            BoreholeGrid.Text = FF

            i = InStr(1, BoreholeGrid.Text, ",", 1)
            If i > 0 Then BoreholeGrid.Text = Strings.Left(BoreholeGrid.Text, i - 1) & "." & Strings.Right(BoreholeGrid.Text, Len(BoreholeGrid.Text) - i)

        Next c
        ' 1001 rows means the header plus 1000 boreholes.
        If BoreholeGrid.Rows = 1001 Then
            MsgBox("Общее количество скважин не более 1000 шт.", 48, "Скважины")
            GoTo finish
        End If

        ' After this, Row points at the new empty row, so Row - 1 is the borehole just read.
        ' LskvTable is indexed by that grid row.
        BoreholeGrid.Rows = BoreholeGrid.Rows + 1
        BoreholeGrid.Row = BoreholeGrid.Row + 1

        ' Elevations become integer millimetres. For example, a collar at 152.3 gives hmin =
        ' 152300.
        hmin = CInt(gc * 1000)

        Input(1, gx) 'Количество слоев в ведомости геологии для выработки
        If gx > 30 Then
            MsgBox("Количество слоев не более 30.", 16, "Скважины")
            GoTo finish
        End If
        ' Column 1 holds the layer count, and it grows by one for each layer split at groundwater.
        LskvTable(BoreholeGrid.Row - 1, 1) = gx

        cc = 0
        For n1 = 1 To gx
            Input(1, ige)
            Input(1, tsl)

            gn = Str(ige)
            i = InStr(1, gn, ",", 1)
            If i > 0 Then gn = Strings.Left(gn, i - 1) & "." & Strings.Right(gn, Len(gn) - i)
            gs = Str(tsl)
            i = InStr(1, gs, ",", 1)
            If i > 0 Then gs = Strings.Left(gs, i - 1) & "." & Strings.Right(gs, Len(gs) - i)

            hmax = hmin
            ' Each layer runs from hmax down to hmin. Example: 152300 minus 2.5 × 1000 gives
            ' 149800.
            hmin = hmin - Val(gs) * km
            hgw = 0

            dv = 1
            ' The split happens only when groundwater lies strictly inside the layer. With gw =
            ' 151.0, the layer from 152300 to 149800 gives pieces 152300–151000 and 151000–149800.
            If gw * 1000 - 0.01 > hmin And hmin + Val(gs) * km > CInt(gw * 1000) Then
                hgw = gw * 1000
                dv = 2
            End If
            ' On the first pass the groundwater level stands in as the bottom. On the second pass
            ' the real bottom is restored and cc shifts the storage columns by one.
            For bv = 1 To dv
                If dv = 2 And bv = 1 Then
                    hsave = hmin
                    hmin = hgw
                End If
                If dv = 2 And bv = 2 Then
                    hmin = hsave
                    cc = cc + 1
                    LskvTable(BoreholeGrid.Row - 1, 1) = LskvTable(BoreholeGrid.Row - 1, 1) + 1
                End If
                If gx + cc > 30 Then
                    MsgBox("При разбивке слоев по УГВ количество слоев более 30!", 16, "Скважины")
                    GoTo finish
                End If

                ' cv is 0 when the piece's bottom is at or above groundwater, otherwise 1. This is
                ' the flag sought in the temporary column.
                If hmin >= gw * 1000 - 0.01 Then cv = 0 Else cv = 1
                If cv = 1 Then
                    Check4.Checked = True
                End If
                ' The soil is matched by its number in column 0 and by the flag in the temporary
                ' last column; after the jump, SoilGridKn.Row is the matching row.
                For r = 1 To SoilGridKn.Rows - 2
                    SoilGridKn.Col = 0
                    SoilGridKn.Row = r
                    If Val(SoilGridKn.Text) = Val(gn) Then
                        SoilGridKn.Col = SoilGridKn.Cols - 1
                        If Val(SoilGridKn.Text) = cv Then
                            GoTo goed1
                        End If
                    End If
                Next r
                If cv = 0 Then
                    MsgBox("Для скважины " & s1 & " не заданы характеристики грунта номер " & gn & " выше УГВ.", 16, "Ошибка")
                    GoTo finish
                End If
                If cv = 1 Then
                    MsgBox("Для скважины " & s1 & " не заданы характеристики грунта номер " & gn & " ниже УГВ.", 16, "Ошибка")
                    GoTo finish
                End If
goed1:
                ' Columns from 2 upward hold the matching soil row. Columns from 32 upward hold
                ' the piece thickness in mm, for example 152300 − 151000 = 1300.
                LskvTable(BoreholeGrid.Row - 1, 1 + n1 + cc) = SoilGridKn.Row
                LskvTable(BoreholeGrid.Row - 1, 31 + n1 + cc) = hmax - hmin
                ' The bottom of this piece becomes the top of the next one.
                hmax = hmin

            Next bv
        Next n1

        GoTo read1
read2: 'Просадка
read21:
        Input(1, FF) 'skip zenmetro_prosad_start
        If InStr(1, FF, "zenmetro_geo_prosad_start") <= 0 Then GoTo read21

read22:
        Input(1, FF)
        If InStr(1, FF, "zenmetro_geo_prosad_end") > 0 Then GoTo predvar
        s1 = Format(FF, "")
        BoreholeGrid.Visible = False
        BoreholeGrid.Col = 0
        ' After the jump to read22g, r keeps the matching grid row, and NskvTable uses it as the
        ' borehole index.
        For r = 1 To BoreholeGrid.Rows - 1

            BoreholeGrid.Row = r
            If s1 = BoreholeGrid.Text Then GoTo read22g
        Next
        MsgBox("В таблице данных по просадке задана скважина " & s1 & ", не приведенная в списке скважин (таблица 2)", 16, "Данные по просадке")
        GoTo finish
read22g:
        Input(1, FF) 'Количество строк (глубин) для данных по просадке выработки
        gx = Val(FF)
        If gx > 30 Then
            MsgBox("Количество строк (глубин) не более 30.", 16, "Данные по просадке")
            GoTo finish
        End If
        NskvTable(r, 1) = gx


        Input(1, FF)
        n = Val(FF)
        If n = 2 Then NskvTable(r, 1) = -gx  'Вывод только слоев!!!
        'Условно: отрицательное число - вывод только слоев.


        For n1 = 0 To gx - 1
            Input(1, FF)
            i = InStr(1, FF, ",", 1)
            If i > 0 Then FF = Strings.Left(FF, i - 1) & "." & Strings.Right(FF, Len(FF) - i)
            NskvTable(r, 2 + n1) = Val(FF)


            Input(1, FF)
            i = InStr(1, FF, ",", 1)
            If i > 0 Then FF = Strings.Left(FF, i - 1) & "." & Strings.Right(FF, Len(FF) - i)
            NskvTable(r, 32 + n1) = Val(FF) / 9.806652     'HS

            Input(1, FF)
            i = InStr(1, FF, ",", 1)
            If i > 0 Then FF = Strings.Left(FF, i - 1) & "." & Strings.Right(FF, Len(FF) - i)
            NskvTable(r, 62 + n1) = Val(FF)   'HGR

            Input(1, FF)
            i = InStr(1, FF, ",", 1)
            If i > 0 Then FF = Strings.Left(FF, i - 1) & "." & Strings.Right(FF, Len(FF) - i)
            NskvTable(r, 92 + n1) = Val(FF)   ' HI

            Input(1, FF)
            i = InStr(1, FF, ",", 1)
            If i > 0 Then FF = Strings.Left(FF, i - 1) & "." & Strings.Right(FF, Len(FF) - i)
            NskvTable(r, 122 + n1) = Val(FF)   ' PGO

        Next n1

        GoTo read22

predvar:
        On Error GoTo 0
        BoreholeGrid.Visible = True
        ' The Command2 click handler runs only after all three sections have been read.
        Command2_Click(Command2, New EventArgs())
        GoTo finish
finish:
        ' finish is reached on success and on validation failures. Column 0 is renumbered 1, 2, 3…
        ' with Str, which adds a leading space.
        BoreholeGrid.Visible = True
        FileClose(1)

        SoilGridKn.Col = 0
        For r = 1 To SoilGridKn.Rows - 2
            SoilGridKn.Row = r
            SoilGridKn.Text = Str(r)
        Next r
fvars:
        ' The error path resumes here and skips the renumbering. The temporary column is removed
        ' only if it was added.
        If colAdded Then SoilGridKn.Cols = SoilGridKn.Cols - 1
        ms6_ms1()
        ' The grids are hidden while the colouring helpers run and shown again afterwards.
        SoilGridKn.Visible = False
        ms_color()
        SoilGridKn.Visible = True
        BoreholeGrid.Visible = False

        ms_color_ms3()

        BoreholeGrid.Visible = True
        BoreholeGrid.Visible = True
        Exit Sub

err1:
        MsgBox("Ошибка чтения файла", 16, "Чтение файла")
        FileClose(1)
        ' Resume clears the error state and continues at fvars. The file has already been closed
        ' above.
        Resume fvars
    End Sub
End Class
