' Computes the cost of a pile foundation for the pile row selected in PileGrid and the borehole
' chosen in Combo9. It adds excavation, leader boreholes, pile installation, pile and grillage
' materials, soil removal, backfill and dewatering into the shared accumulator dsro2. Soil layers
' come from LskvTable and BoreholeForm.SoilGrid, and unit prices come from ibaza2, indexed through
' category codes held in ibaza1. The leader-borehole and pile stages both resume from the layer
' and depth where pit excavation stopped. The total is scaled by an inflation factor, shown in
' _Text71_2 and stored in nkif; when Check1 is checked, a step-by-step report is built in sdsr and
' saved through Form3. A runtime error during the calculation, including the ones raised on
' purpose for missing geology, replaces the cost with an error mark.
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing: its results are dsro2, sdsr, _Text71_2 and
    ''' nkif(PileGrid.Row, 39). Every report line is appended only while Check1 is checked, so with
    ''' it unchecked the same cost is computed without building any text.
    ''' </summary>
    Private Sub CalculateFoundationCost()
        Dim i3, i2 As Short
        Dim n_hsl As Single
        Dim s_hsl As Double
        Dim hsl, v1_dig, v99_dig, v_dig As Single
        Dim q2 As String
        Dim v1_d As Single
        Dim vsv As Double
        Dim ddl_svz$
        Dim v_bet As Double
        Dim z As Short
        Dim v1_dig1, n_hsl1, dl_kotl, n_dl_kotl As Single
        Dim st_kotl As Double
        Dim vsl, llsl, bbsl, v_of As Single
        Dim i1, rr, i, lids_skv, a1, nn3 As Short
        Dim vv_sv, s_sv As Double
        ' Any error before label 35 lands in the handler labelled 24 at the end of the method,
        ' which records an error instead of a cost.
        On Error GoTo 24
        'пересчет стоимости ростверка
        dsro2 = 0
        ' q2 is assigned a line break only when the report is on; every concatenation that uses it
        ' is guarded by the same check.
        If Check1.CheckState = 1 Then sdsr = "" : q2 = vbCrLf
        If Check1.CheckState = 1 Then sdsr = "<< Расчет стоимости строительства свайного фундамента >>" & q2 & q2

        ' A borehole grid with two rows or fewer is treated as having no boreholes.
        If BoreholeForm.BoreholeGrid.Rows <= 2 Then
            If Check1.CheckState = 1 Then sdsr = sdsr & "Не заданы скважины" & q2 & q2
            nn3 = 0
            ' Dividing 1 by a Short zero with / gives an infinite Double, and storing that in the
            ' Short a1 throws an overflow, which sends control to the error handler.
            a1 = 1 / nn3
        End If

        If BoreholeForm.Text2.Text = "0" Or BoreholeForm.Text4.Text = "0" Then
            If Check1.CheckState = 1 Then sdsr = sdsr & "Неверные исходные данные по геологии." & q2 & q2
            nn3 = 0
            ' Same forced overflow as above, here for a zero in Text2 or Text4 of BoreholeForm.
            a1 = 1 / nn3
        End If

        'определяю колличество лидерных скважин
        lids_skv = 0
        ' srosk(row, 1) holds the number of entries for the pile row, with the two values of entry
        ' i at columns 2i and 2i+1. Entries where either value ends in a minus sign are not
        ' counted. lids_skv multiplies every per-piece cost below, so 6 entries with one marked
        ' this way give 5.
        For i = 1 To Val(srosk(PileGrid.Row, 1))
            If Strings.Right(srosk(PileGrid.Row, i * 2), 1) = "-" Or Strings.Right(srosk(PileGrid.Row, i * 2 + 1), 1) = "-" Then GoTo 55323 'приямки тоже не надо
            lids_skv = lids_skv + 1
55323:  Next
        ' The borehole grid row is switched to the borehole picked in Combo9 so that .Text reads
        ' from it. The original row, kept in rr, is put back before the result is written.
        rr = BoreholeForm.BoreholeGrid.Row
        BoreholeForm.BoreholeGrid.Row = Combo9.SelectedIndex + 1
        BoreholeForm.BoreholeGrid.Col = 1
        ' Pit depth below the borehole mouth is column 1 of that row minus (Text1 + Text2(48) -
        ' Text2(10)), e.g. 100.0 - (98.5 + 0.3 - 1.2) = 2.4 m.
        dl_kotl = Val(BoreholeForm.BoreholeGrid.Text) - (Val(BoreholeForm.Text1.Text) + Val(Text2(48).Text) - Val(Text2(10).Text))
        ' With no pit, the later layer loops start at layer 1, and v1_dig and n_hsl keep their
        ' zero defaults.
        i1 = 1
        a1 = 1
        ' A depth of zero or less skips excavation, so both volume totals stay zero and so do the
        ' removal costs later on.
        If dl_kotl <= 0 Then 'мин. глубина котлована
            If Check1.CheckState = 1 Then sdsr = sdsr & "Котлован не разрабатывается" & q2 & q2
            v_dig = 0
            v99_dig = 0
        Else
            If Check1.CheckState = 1 Then sdsr = sdsr & "Глубина котлована от устья скважины: " & Format(dl_kotl, "0.0##") & "м" & q2
            ' The bottom of the pit is the grillage plan Text2(5) by Text2(6), each side enlarged
            ' by 1.6 m. Every volume below uses the same enlargement.
            If Check1.CheckState = 1 Then sdsr = sdsr & "Периметр нижнего основания котлована: " & Format(2 * (Val(Text2(5).Text) + 1.6 + Val(Text2(6).Text) + 1.6), "0.0##") & "м" & q2
            If Check1.CheckState = 1 Then sdsr = sdsr & "Откосы под углом 45 градусов" & q2
            st_kotl = 0
            v1_dig = 0
            ' In the LskvTable row for the chosen borehole, column 1 is the layer count, column
            ' a1+1 is the SoilGrid row of layer a1, and column a1+31 is its thickness, divided by
            ' 1000 to get metres.
            For a1 = 1 To LskvTable(Combo9.SelectedIndex + 1, 1)
                BoreholeForm.SoilGrid.Row = LskvTable(Combo9.SelectedIndex + 1, a1 + 1)
                BoreholeForm.SoilGrid.Col = 1
                If Check1.CheckState = 1 Then sdsr = sdsr & "Разработка грунта " & BoreholeForm.SoilGrid.Text & q2
                BoreholeForm.SoilGrid.Col = 9
                ' Column 9 of the soil row is a code into ibaza1. Column 1 of ibaza1 is the
                ' excavation category, which also serves directly as the ibaza2 price index below.
                If Check1.CheckState = 1 Then sdsr = sdsr & "Категория разработки грунта " & Str(ibaza1(Val(BoreholeForm.SoilGrid.Text), 1)) & q2
                'определяю толщину слоя грунта bs
                If v1_dig + LskvTable(Combo9.SelectedIndex + 1, a1 + 31) / 1000 >= dl_kotl Then
                    hsl = dl_kotl - v1_dig
                Else
                    hsl = LskvTable(Combo9.SelectedIndex + 1, a1 + 31) / 1000
                End If
                If Check1.CheckState = 1 Then sdsr = sdsr & "Толщина слоя hsl = " & Format(hsl, "0.0##") & "м" & q2
                'определяю объем разработки в грунте Vs
                bbsl = Val(Text2(5).Text) + 1.6 + dl_kotl * 2 - 2 * v1_dig - hsl
                llsl = Val(Text2(6).Text) + 1.6 + dl_kotl * 2 - 2 * v1_dig - hsl
                vsl = bbsl * llsl * hsl
                v_dig = v_dig + vsl
                BoreholeForm.SoilGrid.Col = 4
                ' Column 4 of the soil row turns volume into the weight that is later reported in
                ' tonnes and priced for removal.
                v99_dig = v99_dig + vsl * Val(BoreholeForm.SoilGrid.Text)
                BoreholeForm.SoilGrid.Col = 9
                If Check1.CheckState = 1 Then sdsr = sdsr & "Объем разработки Vsl = " & Format(vsl, "0.0##") & "м3" & q2
                'определяю стоимость грунта в грунтовом слое (по базе)
                s_hsl = ibaza2(ibaza1(Val(BoreholeForm.SoilGrid.Text), 1)) / 1000 * vsl
                dsro2 = dsro2 + s_hsl
                st_kotl = st_kotl + s_hsl
                If Check1.CheckState = 1 Then sdsr = sdsr & "Стоимость (в базе) разработки Сsl = " & Format(s_hsl, "0.0##") & "руб" & q2
                v1_dig = v1_dig + hsl
                ' Exit For leaves a1 at the layer that holds the pit bottom. If the layers run out
                ' first, a1 ends one past the last layer.
                If v1_dig >= dl_kotl Then Exit For
            Next
            If Check1.CheckState = 1 Then sdsr = sdsr & vbCrLf & "Итого стоимость (в базе) разработки грунта = " & Format(st_kotl, "0.0##") & "руб" & q2

            'ограничеваю кол-во грунтовых слоёв, заполняемых лидерными скважинами
            If Not (LskvTable(Combo9.SelectedIndex + 1, a1 + 31) / 1000 - hsl = 0) Then
                n_hsl = hsl
            End If
            If LskvTable(Combo9.SelectedIndex + 1, a1 + 31) / 1000 = hsl Then a1 = a1 + 1
            i1 = a1

            'продолжаю расчет стоимости позиции
        End If
        ' The leader-borehole stage changes the depth, the layer offset and the dug depth, so
        ' copies are kept here and restored at label 3425 before pile costing reuses them.
        n_dl_kotl = dl_kotl
        n_hsl1 = n_hsl
        v1_dig1 = v1_dig
        ' Leader boreholes are costed only for driven piles with PileCapacityForm.MenuItem10
        ' checked; in every other case this stage is skipped.
        If Not DrivenPileItem.Checked Or (DrivenPileItem.Checked And Not PileCapacityForm.MenuItem10.Checked) Then GoTo 3425
        If Check1.CheckState = 1 Then sdsr = sdsr & q2
        ' When MenuItem13 reads 0, leader boreholes reach the pit depth plus _grillageLength less
        ' 1 m. Otherwise they reach the pit depth plus MenuItem13 divided by 1000.
        If Val(PileCapacityForm.MenuItem13.Text) = 0 Then n_dl_kotl = n_dl_kotl + _grillageLength - 1 'устройство лидерных скважин выше сваи определяю глубину
        'привязка устройства лидерных скважин к какому грунту мне незвестно поэтому мне надо учесть их для все грунтов
        If n_dl_kotl < 0 Then GoTo 3425
        If Not Val(PileCapacityForm.MenuItem13.Text) = 0 Then n_dl_kotl = n_dl_kotl + Val(PileCapacityForm.MenuItem13.Text) / 1000
        ' The loop starts in the layer where the pit stopped. The first pass subtracts n_hsl from
        ' that layer's thickness, and n_hsl is then zeroed so later layers count in full.
        For a1 = i1 To LskvTable(Combo9.SelectedIndex + 1, 1)
            BoreholeForm.SoilGrid.Row = LskvTable(Combo9.SelectedIndex + 1, a1 + 1) 'лидерной скважины
            BoreholeForm.SoilGrid.Col = 1
            If Check1.CheckState = 1 Then sdsr = sdsr & "Устройство лидерных скважин в грунте " & BoreholeForm.SoilGrid.Text & q2
            BoreholeForm.SoilGrid.Col = 9
            If Check1.CheckState = 1 Then sdsr = sdsr & "Категория разработки грунта " & Str(ibaza1(Val(BoreholeForm.SoilGrid.Text), 5)) & q2

            'определяю толщину слоя грунта bs
            If v1_dig + LskvTable(Combo9.SelectedIndex + 1, a1 + 31) / 1000 - n_hsl >= n_dl_kotl Then
                hsl = n_dl_kotl - v1_dig
            Else
                hsl = LskvTable(Combo9.SelectedIndex + 1, a1 + 31) / 1000 - n_hsl
            End If

            If Check1.CheckState = 1 Then sdsr = sdsr & "Толщина слоя hsl = " & Format(hsl, "0.0##") & "м" & q2

            'определяю стоимость устройства лидерных скважин в грунтовом слое (по базе)
            If ibaza1(Val(BoreholeForm.SoilGrid.Text), 5) = 0 Then i2 = 139
            If ibaza1(Val(BoreholeForm.SoilGrid.Text), 5) = 1 Then i2 = 142
            If ibaza1(Val(BoreholeForm.SoilGrid.Text), 5) = 2 Then i2 = 145
            If ibaza1(Val(BoreholeForm.SoilGrid.Text), 5) = 3 Then i2 = 148
            If ibaza1(Val(BoreholeForm.SoilGrid.Text), 5) = 4 Then i2 = 151
            If ibaza1(Val(BoreholeForm.SoilGrid.Text), 5) = 5 Then i2 = 154
            If ibaza1(Val(BoreholeForm.SoilGrid.Text), 5) = 6 Then i2 = 157
            If ibaza1(Val(BoreholeForm.SoilGrid.Text), 5) = 7 Then i2 = 160

            'определяю на какую длину сваи
            If PileCapacityForm.MenuItem12.Checked = True Then
                z = 50
            Else
                z = 0
            End If
            ' The diameter Text2(3), in metres, is converted to millimetres and reduced by z. The
            ' tests run from widest to narrowest, so the last true one wins: 0.3 m gives 300 and
            ' i3 = 1, or 250 and i3 = 0 when MenuItem12 is checked. Above 500 mm, i3 keeps its
            ' earlier value.
            If Val(Text2(3).Text) * 1000 - z <= 500 Then i3 = 2
            If Val(Text2(3).Text) * 1000 - z <= 300 Then i3 = 1
            If Val(Text2(3).Text) * 1000 - z <= 250 Then i3 = 0

            ' Each layer costs its thickness times the per-metre rate times the number of
            ' boreholes. This cost goes into dsro2 only, not into st_kotl.
            s_hsl = hsl * ibaza2(i2 + i3) * lids_skv 'стоимость грунта в грунтовом слое
            dsro2 = dsro2 + s_hsl
            If Check1.CheckState = 1 Then sdsr = sdsr & "Стоимость (в базе) устройства лидерных скважин (" & Format(lids_skv, "0") & "шт.) в грунтовый слой = " & Format(s_hsl, "0.0##") & "руб" & q2

            v1_dig = v1_dig + hsl
            n_hsl = 0 'после первого слоя сваью n_hsl не учитываю
            If v1_dig >= n_dl_kotl Then Exit For
        Next
3425:   n_dl_kotl = dl_kotl
        n_hsl = n_hsl1
        v1_dig = v1_dig1
        If Check1.CheckState = 1 Then sdsr = sdsr & q2
        'устройство сваи
        'текст будет отличаться для забивки сваи и буронабивной сваи

        n_dl_kotl = n_dl_kotl + _grillageLength 'устройство сваи глубина расчитывается от нижней отметки ростверка  n_dl_kotl = глубина лидреных свдажин
        st_kotl = 0
        For a1 = i1 To LskvTable(Combo9.SelectedIndex + 1, 1)
            BoreholeForm.SoilGrid.Row = LskvTable(Combo9.SelectedIndex + 1, a1 + 1) 'лидерной скважины
            BoreholeForm.SoilGrid.Col = 1
            If Check1.CheckState = 1 And DrivenPileItem.Checked = True Then sdsr = sdsr & "Забивка сваи в грунт " & BoreholeForm.SoilGrid.Text & q2
            If Check1.CheckState = 1 And DrivenPileItem.Checked = False Then sdsr = sdsr & "Устройство буронабивной сваи в грунте " & BoreholeForm.SoilGrid.Text & q2
            BoreholeForm.SoilGrid.Col = 9
            If Check1.CheckState = 1 And DrivenPileItem.Checked = True Then sdsr = sdsr & "Категория разработки грунта " & Str(ibaza1(Val(BoreholeForm.SoilGrid.Text), 2)) & q2
            ' For bored piles, ibaza2(138) chooses the ibaza1 column that supplies the category:
            ' column 3 when it is 0 and column 4 when it is 1, matching the price groups below.
            If Check1.CheckState = 1 And DrivenPileItem.Checked = False And ibaza2(138) = 0 Then sdsr = sdsr & "Категория разработки грунта " & Str(ibaza1(Val(BoreholeForm.SoilGrid.Text), 3)) & q2
            If Check1.CheckState = 1 And DrivenPileItem.Checked = False And ibaza2(138) = 1 Then sdsr = sdsr & "Категория разработки грунта " & Str(ibaza1(Val(BoreholeForm.SoilGrid.Text), 4)) & q2
            'определяю толщину слоя грунта bs
            If v1_dig + LskvTable(Combo9.SelectedIndex + 1, a1 + 31) / 1000 - n_hsl >= n_dl_kotl Then
                hsl = n_dl_kotl - v1_dig
            Else
                hsl = LskvTable(Combo9.SelectedIndex + 1, a1 + 31) / 1000 - n_hsl
            End If
            If Check1.CheckState = 1 Then sdsr = sdsr & "Толщина слоя hsl = " & Format(hsl, "0.0##") & "м" & q2
            'определяю стоимость забивки сваи в грунтовый слой (по базе)
            If DrivenPileItem.Checked = True Then
                ' Driven-pile prices come in groups of 4 from ibaza2(8) for categories 0 to 2. i3
                ' is set by _grillageLength: up to 6 gives 0, up to 8 gives 1, up to 12 gives 2,
                ' up to 16 gives 3, and anything longer keeps the previous i3.
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 2) = 0 Then i2 = 8
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 2) = 1 Then i2 = 12
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 2) = 2 Then i2 = 16
                If _grillageLength <= 16 Then i3 = 3
                If _grillageLength <= 12 Then i3 = 2
                If _grillageLength <= 8 Then i3 = 1
                If _grillageLength <= 6 Then i3 = 0
                ' A driven pile is priced on a square section of Text2(3) squared, so 0.3 m gives
                ' 0.09 per metre of depth.
                s_hsl = hsl * ibaza2(i2 + i3) * lids_skv * (Val(Text2(3).Text) ^ 2) 'стоимость грунта в грунтовом слое, *(dtr^2) - на площадь сваи
            End If

            If DrivenPileItem.Checked = False And ibaza2(138) = 0 Then
                ' Prices come in groups of 4 from ibaza2(20) for categories 0 to 7. The diameter
                ' bands end at 750, 1000, 1200 and 1500 mm, and anything wider also gets band 3.
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 3) = 0 Then i2 = 20
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 3) = 1 Then i2 = 24
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 3) = 2 Then i2 = 28
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 3) = 3 Then i2 = 32
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 3) = 4 Then i2 = 36
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 3) = 5 Then i2 = 40
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 3) = 6 Then i2 = 44
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 3) = 7 Then i2 = 48
                If Val(Text2(3).Text) * 1000 > 1500 Then i3 = 3
                If Val(Text2(3).Text) * 1000 <= 1500 Then i3 = 3
                If Val(Text2(3).Text) * 1000 <= 1200 Then i3 = 2
                If Val(Text2(3).Text) * 1000 <= 1000 Then i3 = 1
                If Val(Text2(3).Text) * 1000 <= 750 Then i3 = 0
                ' The section is round, with pi taken as 3.1415, so a 1.0 m pile gets i3 = 1 and
                ' 0.785 m2 of section.
                s_hsl = hsl * 3.1415 * (Val(Text2(3).Text) ^ 2) / 4 * ibaza2(i2 + i3) * lids_skv 'стоимость грунта в грунтовом слое, *(dtr^2) - на площадь сваи
            End If

            If DrivenPileItem.Checked = False And ibaza2(138) = 1 Then
                ' This second bored-pile price set uses groups of 4 from ibaza2(52) and diameter
                ' bands ending at 630, 720, 820 and 1020 mm. For 0.8 m, the value 800 passes the
                ' 1020 and 820 tests but not 720, so i3 = 2.
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 4) = 0 Then i2 = 52
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 4) = 1 Then i2 = 56
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 4) = 2 Then i2 = 60
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 4) = 3 Then i2 = 64
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 4) = 4 Then i2 = 68
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 4) = 5 Then i2 = 72
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 4) = 6 Then i2 = 76
                If ibaza1(Val(BoreholeForm.SoilGrid.Text), 4) = 7 Then i2 = 80
                'на диаметр сваи
                If Val(Text2(3).Text) * 1000 > 1020 Then i3 = 3
                If Val(Text2(3).Text) * 1000 <= 1020 Then i3 = 3
                If Val(Text2(3).Text) * 1000 <= 820 Then i3 = 2
                If Val(Text2(3).Text) * 1000 <= 720 Then i3 = 1
                If Val(Text2(3).Text) * 1000 <= 630 Then i3 = 0
                s_hsl = hsl * 3.1415 * (Val(Text2(3).Text) ^ 2) / 4 * ibaza2(i2 + i3) * lids_skv 'стоимость грунта в грунтовом слое, *(dtr^2) - на площадь сваи
            End If
            dsro2 = dsro2 + s_hsl
            st_kotl = st_kotl + s_hsl
            If Check1.CheckState = 1 And DrivenPileItem.Checked = True Then sdsr = sdsr & "Стоимость (в базе) забивки сваи (" & Format(lids_skv, "0") & "шт.) в грунтовый слой = " & Format(s_hsl, "0.0##") & "руб" & q2
            If Check1.CheckState = 1 And DrivenPileItem.Checked = False Then sdsr = sdsr & "Стоимость (в базе) устройства буронабивной сваи (" & Format(lids_skv, "0") & "шт.) в грунтовый слой = " & Format(s_hsl, "0.0##") & "руб" & q2

            v1_dig = v1_dig + hsl
            n_hsl = 0 'после первого слоя сваью n_hsl не учитываю
            If v1_dig >= n_dl_kotl Then Exit For
        Next
        If Check1.CheckState = 1 And DrivenPileItem.Checked = True Then sdsr = sdsr & vbCrLf & "Итого стоимость (в базе) забивки сваи (" & Format(lids_skv, "0") & "шт.) = " & Format(st_kotl, "0.0##") & "руб" & q2
        If Check1.CheckState = 1 And DrivenPileItem.Checked = False Then sdsr = sdsr & vbCrLf & "Итого стоимость (в базе) устройства буронабивной сваи (" & Format(lids_skv, "0") & "шт.) = " & Format(st_kotl, "0.0##") & "руб" & q2
        i1 = a1
        'определяю стоимость материала свай
        v_bet = 0
        If Check1.CheckState = 1 Then sdsr = sdsr & q2
        If Check1.CheckState = 1 Then sdsr = sdsr & "Материал свай " & q2
        'определяю фактическую длину сваи которая была забита в грунт
        If _grillageLength < Val(sros(PileGrid.Row, 129)) Then
            ddl_svz$ = sros(PileGrid.Row, 129)
        Else
            ddl_svz$ = Replace(Format(_grillageLength, "0.0##"), ",", ".")
        End If
        If DrivenPileItem.Checked = True Then
            ' A driven pile's volume is its square section times its length times the count,
            ' priced per cubic metre at ibaza2(109). For example, 0.3 m, 10 m and 5 piles give 4.5
            ' m3.
            vv_sv = (Val(Text2(3).Text) ^ 2) * Val(ddl_svz$) * lids_skv
            If Check1.CheckState = 1 Then sdsr = sdsr & "Фактическая длина сваи: " & Format(Val(ddl_svz$), "0.0##") & "м" & q2
            If Check1.CheckState = 1 Then sdsr = sdsr & "Объем всех свай: " & Format(vv_sv, "0.0##") & "м3" & q2
            s_sv = vv_sv * ibaza2(109)
            If Check1.CheckState = 1 Then sdsr = sdsr & "Стоимость (в базе) материала всех сваи = " & Format(s_sv, "0.0##") & "руб" & q2
            dsro2 = dsro2 + s_sv
        End If
        If DrivenPileItem.Checked = False Then
            ' The bored-pile concrete volume is also kept in v_bet so that it can be subtracted
            ' from the backfill; driven piles leave v_bet at zero.
            vv_sv = 3.1415 * (Val(Text2(3).Text) ^ 2) / 4 * Val(ddl_svz$) * lids_skv  'объём строительных свай как призмы
            vsv = vv_sv
            v_bet = vsv
            If Check1.CheckState = 1 Then sdsr = sdsr & "Фактическая длина сваи: " & Format(Val(ddl_svz$), "0.0##") & "м" & q2
            If Check1.CheckState = 1 Then sdsr = sdsr & "Объем бетона всех свай: " & Format(vv_sv, "0.0##") & "м3" & q2
            ' The concrete rate is ibaza2 at 88 plus the Combo1 index less 4, the same lookup used
            ' for the grillage concrete.
            s_sv = vv_sv * ibaza2(88 + Combo1.SelectedIndex - 4) 'стоимость бетона сваи
            If Check1.CheckState = 1 Then sdsr = sdsr & "Стоимость (в базе) бетона всех сваи: " & Format(s_sv, "0.0##") & "руб" & q2
            dsro2 = dsro2 + s_sv
            If Check1.CheckState = 1 Then sdsr = sdsr & "Расход арматуры на 1м3: " & Format(ibaza2(136), "0.0##") & "кг" & q2
            If Check1.CheckState = 1 Then sdsr = sdsr & "Вес арматуры: " & Format(vsv * ibaza2(136) / 1000, "0.0##") & "т" & q2

            ' Rebar weight is the volume times the kg-per-m3 rate in ibaza2(136), divided by 1000
            ' for tonnes, then priced at ibaza2(108). For example, 10 m3 at 80 kg gives 0.8 t.
            s_sv = vsv * ibaza2(136) / 1000 * ibaza2(108)
            If Check1.CheckState = 1 Then sdsr = sdsr & "Стоимость (в базе) арматуры: " & Format(s_sv, "0.0##") & "руб" & q2
            dsro2 = dsro2 + s_sv
        End If
        If Check1.CheckState = 1 Then sdsr = sdsr & q2

        'определяю стоимость материала ростверка и устройства ростверка
        'определяю объем бетона ростверка
        If Check1.CheckState = 1 Then sdsr = sdsr & "Материал ростверка и его устройство" & q2
        ' The grillage is a Text2(6) by Text2(5) slab with a height of Text2(10) minus Text2(22),
        ' plus a Text2(20) by Text2(21) by Text2(22) block multiplied by the number in
        ' Command30(1). For example, 3 x 2 x (1.2 - 0.4) + 0.4 x 1 x 1 x 2 = 5.6 m3.
        s_sv = Val(Text2(6).Text) * Val(Text2(5).Text) * (Val(Text2(10).Text) - Val(Text2(22).Text)) + Val(Text2(22).Text) * Val(Text2(20).Text) * Val(Text2(21).Text) * Val(Command30(1).Text) 'объём ростверка как параллелограмм
        vsv = s_sv
        ' v_bet now holds the pile concrete plus the grillage concrete, which is the volume later
        ' taken out of the backfill.
        v_bet = v_bet + vsv
        If Check1.CheckState = 1 Then sdsr = sdsr & "Объем бетона ростверка: " & Format(s_sv, "0.0##") & "м3" & q2
        s_sv = s_sv * ibaza2(88 + Combo1.SelectedIndex - 4)
        If Check1.CheckState = 1 Then sdsr = sdsr & "Стоимость (в базе) бетона ростверка: " & Format(s_sv, "0.0##") & "руб" & q2
        dsro2 = dsro2 + s_sv

        If Check1.CheckState = 1 Then sdsr = sdsr & "Расход арматуры на 1м3: " & Format(ibaza2(135), "0.0##") & "кг" & q2
        If Check1.CheckState = 1 Then sdsr = sdsr & "Вес арматуры: " & Format(vsv * ibaza2(135) / 1000, "0.0##") & "т" & q2
        ' Grillage rebar uses its own rate, ibaza2(135), but the same steel price, ibaza2(108).
        s_sv = vsv * ibaza2(135) / 1000 * ibaza2(108)
        If Check1.CheckState = 1 Then sdsr = sdsr & "Стоимость (в базе) арматуры: " & Format(s_sv, "0.0##") & "руб" & q2
        dsro2 = dsro2 + s_sv

        ' The installation rate depends on the grillage volume: up to 3, 5, 10 and 25 m3 use
        ' ibaza2(101) to ibaza2(104), and anything above uses ibaza2(105). The 5.6 m3 example uses
        ' ibaza2(103).
        If vsv <= 3 Then
            s_sv = vsv * ibaza2(101)
        ElseIf vsv <= 5 Then
            s_sv = vsv * ibaza2(102)
        ElseIf vsv <= 10 Then
            s_sv = vsv * ibaza2(103)
        ElseIf vsv <= 25 Then
            s_sv = vsv * ibaza2(104)
        Else
            s_sv = vsv * ibaza2(105)
        End If
534:
        dsro2 = dsro2 + s_sv
        If Check1.CheckState = 1 Then sdsr = sdsr & "Стоимость (в базе) устройства ростверка: " & Format(s_sv, "0.0##") & "руб" & q2

        If Check1.CheckState = 1 Then sdsr = sdsr & q2

        'определяю обьем вывозимого грунта и обьема обратной засыпки
        If ibaza2(112) = 0 Then 'стоимость вывоза без уплотнения
            'объём вывезого грунта
            If Check1.CheckState = 1 Then sdsr = sdsr & "Объем вывозимого грунта: " & Format(v_dig, "0.0##") & "м3" & q2
            If Check1.CheckState = 1 Then sdsr = sdsr & "Вес вывозимого грунта: " & Format(v99_dig, "0.0##") & "т" & q2
            ' Removal is priced by weight at ibaza2(84 + ibaza2(113)) divided by 100. A negative
            ' ibaza2(113) leaves removal unpriced.
            If ibaza2(113) >= 0 Then
                s_sv = v99_dig * ibaza2(84 + ibaza2(113)) / 100 'стоимость вывоза грунта
                If Check1.CheckState = 1 Then sdsr = sdsr & "Стоимость (в базе) вывоза грунта: " & Format(s_sv, "0.0##") & "руб" & q2
                dsro2 = dsro2 + s_sv
            End If
            'объём обратной засыпки
            bbsl = Val(Text2(5).Text) + 1.6 + _grillageDepth
            llsl = Val(Text2(6).Text) + 1.6 + _grillageDepth
            v_of = bbsl * llsl * _grillageDepth - v_bet
            If v_of <= 0 Then v_of = 0
            If Check1.CheckState = 1 Then sdsr = sdsr & "Объем обратной засыпки: " & Format(v_of, "0.0##") & "м3" & q2
            ' With zero backfill, every backfill cost is skipped and control goes straight to
            ' dewatering.
            If v_of = 0 Then GoTo 2435
            s_sv = v_of * ibaza2(107)
            If Check1.CheckState = 1 Then sdsr = sdsr & "Стоимость (в базе) материала обратной засыпки: " & Format(s_sv, "0.0##") & "руб" & q2
            dsro2 = dsro2 + s_sv
            s_sv = v_of * ibaza2(106) / 1000
            If Check1.CheckState = 1 Then sdsr = sdsr & "Стоимость (в базе) устройства обратной засыпки: " & Format(s_sv, "0.0##") & "руб" & q2
            dsro2 = dsro2 + s_sv

            ' Imported fill is weighed as twice its volume and priced at ibaza2(84 + ibaza2(165))
            ' divided by 100. A negative ibaza2(165) skips this cost.
            If ibaza2(165) >= 0 Then
                If Check1.CheckState = 1 Then sdsr = sdsr & "Вес ввозимого грунта засыпки: " & Format(v_of * 2, "0.0##") & "т" & q2
                s_sv = v_of * 2 * ibaza2(84 + ibaza2(165)) / 100 'стоимость привозки грунта 2-это условия плотности грунта
                If Check1.CheckState = 1 Then sdsr = sdsr & "Стоимость (в базе) привозки грунта: " & Format(s_sv, "0.0##") & "руб" & q2
                dsro2 = dsro2 + s_sv
            End If

            'обратная засыпка в грунте
            If ibaza2(163) = 1 Then 'обратная засыпка с уплотнением
                ' Compaction is added only when ibaza2(163) is 1, at ibaza2(164) divided by 100
                ' per cubic metre.
                s_sv = v_of * ibaza2(164) / 100
                If Check1.CheckState = 1 Then sdsr = sdsr & "Стоимость (в базе) уплотнения обратной засыпки: " & Format(s_sv, "0.0##") & "руб" & q2
                dsro2 = dsro2 + s_sv
            End If
        Else 'стоимость вывоза грунта с уплотнением
            'объём обратной засыпки
            bbsl = Val(Text2(5).Text) + 1.6 + _grillageDepth
            llsl = Val(Text2(6).Text) + 1.6 + _grillageDepth
            v_of = bbsl * llsl * _grillageDepth - v_bet
            If v_of <= 0 Then v_of = 0
            ' In this branch, excavated soil is reused as backfill. The backfill volume comes off
            ' the removed volume, never going below zero, and the weight is scaled in the same
            ' proportion: 50 m3 and 90 t with 20 m3 of backfill leave 30 m3 and 54 t. The v1_d
            ' check avoids dividing by zero when no pit was dug.
            v1_d = v_dig
            v_dig = v_dig - v_of
            If v_dig < 0 Then v_dig = 0
            If Check1.CheckState = 1 And v_dig >= 0 Then sdsr = sdsr & "Объем вывозимого грунта: " & Format(v_dig, "0.0##") & "м3" & q2
            If v1_d <> 0 Then v99_dig = v99_dig * v_dig / v1_d
            If Check1.CheckState = 1 Then sdsr = sdsr & "Вес вывозимого грунта: " & Format(v99_dig, "0.0##") & "т" & q2
            If ibaza2(113) >= 0 Then
                s_sv = v99_dig * ibaza2(84 + ibaza2(113)) / 100 'стоимость вывоза грунта
                If Check1.CheckState = 1 Then sdsr = sdsr & "Стоимость (в базе) вывоза грунта: " & Format(s_sv, "0.0##") & "руб" & q2
                dsro2 = dsro2 + s_sv
            End If
24356:      If v_of = 0 Then GoTo 2435
            If Check1.CheckState = 1 Then sdsr = sdsr & "Объем обратной засыпки: " & Format(v_of, "0.0##") & "м3" & q2
            s_sv = v_of * ibaza2(106) / 1000
            If Check1.CheckState = 1 Then sdsr = sdsr & "Стоимость (в базе) устройства обратной засыпки: " & Format(s_sv, "0.0##") & "руб" & q2
            dsro2 = dsro2 + s_sv

            'обратная засыпка в грунте
            If ibaza2(163) = 1 Then 'обратная засыпка с уплотнением
                s_sv = v_of * ibaza2(164) / 100
                If Check1.CheckState = 1 Then sdsr = sdsr & "Стоимость (в базе) уплотнения обратной засыпки: " & Format(s_sv, "0.0##") & "руб" & q2
                dsro2 = dsro2 + s_sv
            End If
        End If
2435:
        'определяю установки водопонижения
        If BoreholeForm.Check4.CheckState = 1 And ibaza2(114) = 1 Then
            ' Column 2 of the same borehole row, still selected, goes through the pit-depth
            ' formula. The result is reported as water height above the grillage base and is
            ' stored in dl_kotl, since the pit depth is no longer needed.
            BoreholeForm.BoreholeGrid.Col = 2
            dl_kotl = Val(BoreholeForm.BoreholeGrid.Text) - (Val(BoreholeForm.Text1.Text) + Val(Text2(48).Text) - Val(Text2(10).Text))
            If dl_kotl > 0 Then 'принимаем что котлован разработан до грунтовых вод
                'определяю объем мокрого грунта
                bbsl = Val(Text2(5).Text) + 1.6 + dl_kotl
                llsl = Val(Text2(6).Text) + 1.6 + dl_kotl
                vsl = bbsl * llsl * dl_kotl
                If Check1.CheckState = 1 Then sdsr = sdsr & "Высота уровня воды от подошвы ростверка: " & Format(dl_kotl, "0.0##") & "м" & q2
                If Check1.CheckState = 1 Then sdsr = sdsr & "Объем мокрого грунта: " & Format(vsl, "0.0##") & "м3" & q2
                If Check1.CheckState = 1 Then sdsr = sdsr & "Стоимость (в базе) водопонижения: " & Format(ibaza2(111) / 100 * vsl, "0.0##") & "руб" & q2
                dsro2 = dsro2 + ibaza2(111) / 100 * vsl
            End If
        End If
        If Check1.CheckState = 1 Then sdsr = sdsr & q2 & q2
        ' The report shows totals in thousands. ibaza2(110) is the inflation factor in percent, so
        ' a value of 250 multiplies the base total by 2.5.
        If Check1.CheckState = 1 Then sdsr = sdsr & "Общая стоимость в базовых ценах Сtot = " & Format(dsro2 / 1000, "0.0##") & "тыс. руб" & q2
        dsro2 = dsro2 * ibaza2(110) / 100
        If Check1.CheckState = 1 Then sdsr = sdsr & "Коэффициент инфляции = " & Format(ibaza2(110) / 100, "0.00") & q2
        If Check1.CheckState = 1 Then sdsr = sdsr & "Общая стоимость в текущих ценах Сtot = " & Format(dsro2 / 1000, "0.0##") & "тыс. руб" & q2

        BoreholeForm.BoreholeGrid.Row = rr
        _Text71_2.Text = "C: " & Format(dsro2 / 1000, "0.0")
        ' The current-price total for this pile row is stored here; the error handler stores -1 in
        ' the same cell.
        nkif(PileGrid.Row, 39) = dsro2
35:     On Error GoTo 0
        If Check1.CheckState = 1 Then
            ' If deleting the previous report file fails, for instance because none exists,
            ' execution resumes at the next statement.
            On Error GoTo 1
            Kill(Text14.Text & "sysrostvc.rrr")
            ' From here on, a failure, as in SaveFile, shows the save error at 2.
            On Error GoTo 2
            ' Form3 is shown only when WrIndex is 0. Either way, its rich text box writes sdsr to
            ' sysrostvc.rrr in the folder given by Text14 and is then cleared.
            If WrIndex = 0 Then Form3.Show()
            Form3.RichTextBox1.Text = sdsr
            Form3.RichTextBox1.SaveFile(Text14.Text & "sysrostvc.rrr")
            Form3.RichTextBox1.Text = ""
            ' Exit Sub keeps the success path out of the two handlers below.
            Exit Sub
1:          Resume Next
2:          MsgBox("Ошибка сохранения отчета по расчету стоимости.", MsgBoxStyle.Critical, "Сохранение файла")
        End If
        ' Stops the normal path before it reaches the calculation error handler.
        Exit Sub
24:     _Text71_2.Text = "C: ОШИБКА !" : nkif(PileGrid.Row, 39) = -1
        Resume 35
    End Sub
End Class
