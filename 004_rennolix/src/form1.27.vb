' Checks the notional foundation of the selected pile cluster and exchanges data with an external
' settlement module. For each load variant it computes the eccentricities and the edge and mean
' base stresses, and compares them with the soil's design resistance. It then builds a
' '|'-separated request from the form controls and grids and sends it either as the file astra_os
' or as a message to a window found by its title. The reply is polled from os_tr_xxx in stempdir_,
' split into 13 fields and stored in the fosf31..35, fhc_ini and fpn values, which the next pass
' reads. A first pass (i_k = 1) runs only for the first variant and sends fixed values; its reply
' supplies the mean soil unit weight fmg that every stress pass (i_k = 2) needs. The method relies
' on state set by conver, priss, tutu and tut1 before the loop, keeps running maxima of settlement
' and tilt, and ends with a formatted report in Rb3 and a call to ttt900.
Imports System.Math
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub ossad()
        'Текст для передачи в расчетный модуль
        Dim t$ = "", s$, s2$, sss$, t1$, r1g$, s1_reg$, fndlz$
        Dim ts1$, ts2$, ts3$, ts4$, ts5$, tt8$, tt9$, tt10$, tt11$, tt13$, tt14$, tt15$, tt16$
        Dim hage$, w1_$, hage2$, w2_$, ig1$, w_gr1$, t0_$, t00_$
        ' krow is the number of pile rows used in the perimeter-pile estimate. It is read once
        ' from _Text2_4 and held as a Double inside an Object.
        Dim krow As Object = Val(_Text2_4.Text)
        Dim i_km_ As Single, fmg As Single, qg_ch As Single
        Dim fhc_ini As Single, fhc_ini_ As Single, fhc_ini_h As Single, fhc_ini_s As Single, fhs As Single, ssuz As Single
        Dim e_x As Single, e_y As Single, qm1_t As Single, qm2_t As Single
        Dim t3 As Single, t4 As Single, t5 As Single, t6 As Single, t7 As Single, t8 As Single, t9 As Single, t10 As Single
        Dim t11 As Single, t12 As Single, t13 As Single, t15 As Single, t32 As Single, t33_ As Single
        Dim tt3 As Single, tt4 As Single, tt5 As Single, tt6 As Single, tt7 As Single
        Dim w_txt1 As Single, w_txt2 As Single = 0, w_txt3 As Single
        Dim nosi As Single, qqqqq As Single, xi As Single, yi As Single, rij As Single, qhl1rg As Single, coef_umen As Single
        Dim b_qp_otr As Boolean = False
        Dim jjjjj As Boolean
        Dim i_ivibor_ As Int16, ioss_ts As Int16, iunos As Int16, ix_godsp As Int16, i_godsp2 As Int16
        Dim i1 As Int16, iyes As Int16, i_godsp1 As Int16, i_jjjjj As Int16, niz As Int16, i_godsp As Int16
        Dim ipz As Int16, iiiiii As Int16, ki1 As Int16, ki2 As Int16, i_jj As Int16, i_o As Int16
        Dim izn As Int16, i_sxs As Int16, i_17_01_2012 As Int16, i_os As Int16, p_ As Int16, r As Int16, i_zap As Int16
        Dim ret1 As Int16, ret2 As Int16, i_ As Int16, i_m As Int16, i As Int16, ii_ As Int16, c As Int16
        Dim ix_pic As Int16, iy_pic As Int16
        Dim p1 As Integer, p2 As Integer, r1 As Integer, r2 As Integer, p As Integer, i_y As Integer, i_rgru As Integer
        Dim ixic As Integer, iyic As Integer, ixi As Integer, iyi As Integer, dxi As Integer, dyi As Integer, sr As Integer
        Dim hssrslss As Integer
        Dim RET As Long, HwndChild As Long, pp1 As Long
        Dim s_ms(,) As String

        ' K (i_km_) brings design loads down to normative ones. It comes from n_kpr_text unless
        ' Combo14 is on index 5; in that case it is read from MomentTable for the current PileGrid
        ' row, column 5 or 85 depending on Combo10. Every load and moment below is divided by it,
        ' so N = 300 t with K = 1.2 enters as 250 t.
        If Combo14.SelectedIndex <> 5 Then
            i_km_ = n_kpr_text
        Else
            If Combo10.SelectedIndex = 1 Then
                i_km_ = Module1.MomentTable(PileGrid.Row, 5)
            Else
                i_km_ = Module1.MomentTable(PileGrid.Row, 85)
            End If
        End If
        ' i_ivibor_ stays 1 throughout this method, so the additional pressure sent to the module
        ' is always the mean stress minus the full natural pressure at the base.
        i_ivibor_ = 1
        ' The notional-foundation menu item stays disabled until a reply with two non-zero footing
        ' sides arrives.
        Form3.ConditionalFoundationItem.Enabled = False
        ' And binds tighter than Or here. The method leaves when _osState is not 1, or when
        ' neither os.Check1 nor os.Check2 is ticked. The next two tests also leave when os.Check8
        ' is unticked and the regime box is ticked: Check4 when ireg is 1, Check5 otherwise.
        If _osState <> 1 Or os.Check1.CheckState = CheckState.Unchecked And os.Check2.CheckState = CheckState.Unchecked Then Exit Sub
        If ireg = 1 And os.Check8.CheckState = CheckState.Unchecked And Check4.CheckState = CheckState.Checked Then Exit Sub
        If ireg <> 1 And os.Check8.CheckState = CheckState.Unchecked And Check5.CheckState = CheckState.Checked Then Exit Sub

        'Смещение в нужную строку в ms7
        iconver = 2
        ' iconver selects the conver mode. Mode 2 is set before every pass that reads MS7's soil
        ' rows in this method, and mode 1 before the stress pass and before the request is built.
        Call conver()
        itsv_os = 0
        MS7.Row = 1
        Call itsv_os_sss()
        ioss_ms = 0
        ioss_ts = 0
        ioss_mss = 0
        iunos = -1
        ix_godsp = 0
        MS7.Col = 5
        ' Finds the first MS7 row whose column 5 reads 8 (ioss_ms) and counts all such rows. iunos
        ' starts at -1, so it ends as that count minus one, or 0 when there are none. Example: 8
        ' in rows 3, 4 and 5 gives ioss_ms = 3 and iunos = 2. The last grid row is not scanned.
        For i_godsp2 = 1 To MS7.Rows - 2
            MS7.Row = i_godsp2
            If Val(MS7.Text) = 8 And ioss_ms = 0 Then
                ioss_ms = i_godsp2
            End If
            If Val(MS7.Text) = 8 Then iunos = iunos + 1
        Next i_godsp2
        If iunos = -1 Then iunos = 0
        ' If the very first row is a value-8 row and both PileCapacityForm.Check9 and argreg2 are
        ' ticked, ioss_ts is flagged and the full calculation runs. ioss_ts = 1 later puts regime
        ' code 3 in the request, sets ipz, and ends the method right after the first reply.
        If ioss_ms = 1 And PileCapacityForm.Check9.Checked And PileCapacityForm.argreg2.Checked Then
            ioss_ts = 1
            ioss_ms = 1
            GoTo 872672
        End If
        ' In any other case where the first row is a value-8 row, no settlement request is made.
        ' Sizes and loads are prepared, every variant is redrawn by tutu1 with its results zeroed,
        ' ttt900 runs and the method returns.
        If ioss_ms = 1 Then
            Dim temp_1 As Int16
            temp_1 = PileGrid.Row
            If PileGrid.Rows = 1 Or temp_1 < 1 Then
                temp_1 = 1
            End If
            ipris = temp_1
            Call priss()
            ' Height and embedment of the notional footing are the grillage height or depth plus
            ' pile length, e.g. 1.5 + 12 = 13.5 m.
            fhc_ini_h = _grillageHeight + _grillageLength
            fhc_ini_s = _grillageDepth + _grillageLength
            'Если расчетное сопротивление грунта задано в окне Загрузки нагрузки
            '(qr>0) то берем заданное значение иначе  задаем его равным нулю
            If Val(os.Text6(4).Text) > 0 Then
                _groundResistance = Val(os.Text6(4).Text)
            Else
                _groundResistance = 0
            End If
            ' The grillage plan sizes from Text2(6) and Text2(5) are kept for the transverse-load
            ' routines called next.
            _transverseLoadA = Val(Text2(6).Text)
            _transverseLoadB = Val(Text2(5).Text)
            Call tutu()
            Call tut1()
            Dim i_ivi1 As Int16
            i_ivi1 = 0
            ' ivibor1 tells tutu1 which variant to draw. The result fields are cleared so that
            ' each drawing shows no settlement or tilt.
            For ivi_ = ivi1_ To ivi2_
                ivibor1 = ivi_
                _settlement = 0
                t33_ = 0
                fosf33_ = 0
                fosf32_ = 0
                fosf31_ = 0
                ncry = 0
                _tiltMomentX = 0
                Call tutu1()
            Next ivi_
            Call ttt900()
            Exit Sub

        Else
            ' A later first value-8 row collapses ioss_ms to the flag 1 and sets ioss_mss. From
            ' here on, ioss_ms acts as a 0/1 term in the row arithmetic Rows - 2 - ioss_ms -
            ' iunos.
            If ioss_ms <> 0 Then
                ioss_ms = 1
                ioss_mss = 1
            End If

        End If
872672:
        Dim temp_2 As Int16
        temp_2 = PileGrid.Row
        ' priss gets the current PileGrid row. The row is clamped to 1 when the grid has only its
        ' header row or no row is selected.
        If PileGrid.Rows = 1 Or temp_2 < 1 Then
            temp_2 = 1
        End If
        ipris = temp_2
        Call priss()
        fhc_ini_h = _grillageHeight + _grillageLength
        fhc_ini_s = _grillageDepth + _grillageLength
        'Если расчетное сопротивление грунта задано в окне Загрузки нагрузки
        '(qr>0) то берем заданное значение иначе  задаем его равным нулю
        If Val(os.Text6(4).Text) > 0 Then
            _groundResistance = Val(os.Text6(4).Text)
        Else
            _groundResistance = 0
        End If
        _transverseLoadA = Val(Text2(6).Text)
        _transverseLoadB = Val(Text2(5).Text)
        ' tutu and tut1 run once before the variant loop, and the loop bounds ivi1_ and ivi2_ are
        ' read after these calls.
        Call tutu()
        Call tut1()
        ' The extremes below are taken over this run's variants only.
        _settlement = 0 : _tiltMomentX = 0 : ncry = 0
        Dim i_ivi2 As Int16, i_k As Int16
        i_ivi2 = 0
        ' Each load variant gets up to two passes. i_ivi2 records that a first pass has run, so
        ' every later variant turns its i_k = 1 into 2 at the top of the inner loop. Only the
        ' first variant therefore runs the i_k = 1 pass.
        For ivi_ = ivi1_ To ivi2_
            ivibor1 = ivi_
            ' Pass 1 skips the whole stress block and goes straight to the request with fixed
            ' values. Pass 2 needs fosf34_ from an earlier reply as the mean soil unit weight.
            For i_k = 1 To 2
                If i_ivi2 = 1 Then i_k = 2
                If i_k = 1 Then
                    i_ivi2 = 1
                Else
                    'Получаем средний удельный вес грунта 3 формулы (Справочник
                    'Свайные работы п.2.90 стр. 36)
                    fmg = fosf34_
                    qy_rgru = fmg
                    'Определяем значение расчетного сопротивления грунта
                    If i_k = 2 Then
                        iconver = 1
                        'Определяем расчетное сопротивление пирамиды прорубания при
                        'Определении расчетного сопротивления грунта под подошвой ростверка
                        _bearingCheckCode = 0
                        ' A resistance typed in os.Text6(4) is kept. Otherwise it is cleared, so
                        ' the resistance calculation further down runs again for this variant.
                        If Val(os.Text6(4).Text) <= 0 Then _groundResistance = 0
                        Call conver()
                        ' qb_karst receives the smaller notional side and ql_karst the larger.
                        ' Sides 4.2 and 3.6 give 3.6 and 4.2 whichever way round they are held.
                        qb_karst = fhc_ini_
                        ql_karst = fhc_ini
                        If fhc_ini < fhc_ini_ Then
                            qb_karst = fhc_ini
                            ql_karst = fhc_ini_
                        End If
                        ' Check1 controls the text report: s$ is built only when it is ticked, but
                        ' the stress values below are computed either way.
                        If Check1.CheckState = CheckState.Checked Then
                            s$ = ""
                            s$ = s$ & "<< Расчет напряжений под подошвой условного фундамента >>" & vbCrLf & vbCrLf
                            s$ = s$ & "Исходные данные:" & vbCrLf
                            If _groundResistance > 0 Then
                                s$ = s$ & "Расчетное сопротивление грунта под подошвой Rгр = " & Format(_groundResistance, "0.000") & "т/м2" & vbCrLf
                            End If
                            s$ = s$ & "Высота условного фундамента H = " & Format(fhc_ini_h, "0.000") & "м" & vbCrLf
                            s$ = s$ & "Заглубление условного фундамента hz = " & Format(fhc_ini_s, "0.000") & "м" & vbCrLf
                            s$ = s$ & "Длина свай Lsv = " & Format(_grillageLength, "0.000") & "м" & vbCrLf
                            s$ = s$ & "Усредненный суммарный вес грунта от отметки подошвы" & vbCrLf
                            'удельный вес грунта/поправочный коэф.
                            s$ = s$ & " ростверка до отметки подошвы условного фундамента Yh1 = " & Format(fmg, "0.000") & "т/м3" & vbCrLf
                            s$ = s$ & "(расчет значения Yh1 смотрите в отчете по расчету осадки)" & vbCrLf & vbCrLf

                            s$ = s$ & "Расчетные нагрузки:" & vbCrLf
                            s$ = s$ & "Вертикальная сила (с учетом полезной и грунта на свесах ростверка) N = " & Format(qp, "0.000") & "т" & vbCrLf
                            s$ = s$ & "Полный момент для условного фундамента Мx = " & Format(qm1, "0.000") & "тм" & vbCrLf
                            s$ = s$ & "Полный момент для условного фундамента Мy = " & Format(qm2, "0.000") & "тм" & vbCrLf
                            s$ = s$ & "Коэффициет приведения расчетной нагрузки к нормативной К = " & Format(i_km_, "0.00") & vbCrLf

                            Dim tt2$ = ""
                            Dim tt1$ = ""
                            nmaxos_otr = 0
                            w_txt3 = 0
                            ' nmaxos_otr, the extra per-pile load from friction along the grillage
                            ' perimeter, takes nmaxos_otr1 in two cases. One is character 75 of
                            ' sros column 93 being 1 while some negative friction is present; the
                            ' other is character 74 being 1.
                            If (fpn > 0 Or Val(kombi.Text2.Text) > 0 Or FiOtr > 0) And Val(Mid(sros(PileGrid.Row, 93), 75, 1)) = 1 Then
                                nmaxos_otr = nmaxos_otr1
                            End If
                            If Val(Mid(sros(PileGrid.Row, 93), 74, 1)) = 1 Then nmaxos_otr = nmaxos_otr1
                            ' The report lists Ксв, the total pile count iksvcoor, because each
                            ' friction term below is scaled by a count of piles.
                            s$ = s$ & "Общее количество свай в кусте Ксв = " & Format(iksvcoor, "0") & vbCrLf
                            If nmaxos_otr > 0 Then
                                s$ = s$ & "Дополнительная нагрузка на сваю от трения грунта по периметру ростверка Pnr = " & Format(nmaxos_otr, "0.0##") & "т" & vbCrLf
                                s$ = s$ & "Добавляем к N значение Ксв*Pnr = " & Format(nmaxos_otr * iksvcoor, "0.0##") & "т" & vbCrLf
                                w_txt3 = w_txt3 + nmaxos_otr * iksvcoor
                            End If
                            ' With os.CheckBox6, each friction term applies to every pile, so the
                            ' report adds Ксв times the term: Pn = 2.5 t on 12 piles adds 30 t.
                            If os.CheckBox6.Checked Then
                                If fpn > 0 Then
                                    s$ = s$ & "Отрицательная сила трения при просадке грунта по свае Pn = " & Format(fpn, "0.0##") & "т" & vbCrLf
                                    tt1$ = "Pn"
                                    s$ = s$ & "Добавляем к N значение Ксв*Pn = " & Format(fpn * iksvcoor, "0.0##") & "т" & vbCrLf
                                    w_txt3 = w_txt3 + fpn * iksvcoor
                                End If
                                If Val(kombi.Text2.Text) > 0 Then
                                    s$ = s$ & "Дополнительная отрицательная сила трения грунта по свае Pnd = " & Format(Val(kombi.Text2.Text), "0.0##") & "т" & vbCrLf
                                    tt2$ = "Pnd"
                                    s$ = s$ & "Добавляем к N значение Ксв*Pnd = " & Format(Val(kombi.Text2.Text) * iksvcoor, "0.0##") & "т" & vbCrLf
                                    w_txt3 = w_txt3 + Val(kombi.Text2.Text) * iksvcoor
                                End If
                                ' FiOtr enters through its absolute value wherever it is reported
                                ' or summed, so its sign does not change the added load.
                                If Abs(FiOtr) > 0 Then
                                    s$ = s$ & "Отрицательная сила трения от осадки околосвайного грунта Pn = " & Format(Abs(FiOtr), "0.0##") & "т" & vbCrLf
                                    tt1$ = "Pn"
                                    s$ = s$ & "Добавляем к N значение Ксв*Pn = " & Format(Abs(FiOtr) * iksvcoor, "0.0##") & "т" & vbCrLf
                                    w_txt3 = w_txt3 + Abs(FiOtr) * iksvcoor
                                End If
                            End If
                            ' With os.CheckBox8 only the perimeter piles carry friction. i1
                            ' estimates their count as piles per row times 2 plus (rows - 2) times
                            ' 2, capped at iksvcoor. The Int16 assignment rounds, so 12 piles in 3
                            ' rows give 4*2 + 2 = 10.
                            If os.CheckBox8.Checked Then
                                If ShowFirstMenuItem.Checked Then
                                    i1 = iksvcoor / krow
                                    i1 = i1 * 2 + (krow - 2) * 2
                                    If i1 > iksvcoor Then i1 = iksvcoor
                                Else
                                    ' This form adds (krow - 1)/2 before dividing, which can raise
                                    ' the per-row count. Example: 10 piles in 3 rows give (10 +
                                    ' 1)/3 = 3.67 → 4, then 4*2 + 2 = 10. The other form gives 3*2
                                    ' + 2 = 8.
                                    i1 = (iksvcoor + ((krow - 1) / 2)) / krow
                                    i1 = i1 * 2 + (krow - 2) * 2
                                    If i1 > iksvcoor Then i1 = iksvcoor
                                End If
                                s$ = s$ & "Количество рядов в кусте Кр = " & Format(krow, "0") & vbCrLf
                                s$ = s$ & "Количество свай по периметру куста Кс = " & Format(i1, "0") & vbCrLf
                                If fpn > 0 Then
                                    s$ = s$ & "Отрицательная сила трения при просадке грунта по свае Pn = " & Format(fpn, "0.0##") & "т" & vbCrLf
                                    tt1$ = "Pn"
                                    ' Driven piles add (Кс + 4)/4 times the friction force and
                                    ' bored piles (Кс + 2)/2. With Кс = 10 and Pn = 2 t that is 7
                                    ' t or 12 t.
                                    If DrivenPileItem.Checked Then
                                        s$ = s$ & "Добавляем к N значение (Кс+4)/4*Pn = " & Format(fpn * (i1 + 4) / 4, "0.0##") & "т" & vbCrLf
                                    End If
                                    If BoredPileItem.Checked Then
                                        s$ = s$ & "Добавляем к N значение (Кс+2)/2*Pn = " & Format(fpn * (i1 + 2) / 2, "0.0##") & "т" & vbCrLf
                                    End If
                                    If DrivenPileItem.Checked Then w_txt3 = w_txt3 + fpn * (i1 + 4) / 4
                                    If BoredPileItem.Checked Then w_txt3 = w_txt3 + fpn * (i1 + 2) / 2
                                End If
                                If Val(kombi.Text2.Text) > 0 Then
                                    s$ = s$ & "Дополнительная отрицательная сила трения грунта по свае Pnd = " & Format(Val(kombi.Text2.Text), "0.0##") & "т" & vbCrLf
                                    tt2$ = "Pnd"
                                    If DrivenPileItem.Checked Then
                                        s$ = s$ & "Добавляем к N значение (Кс+4)/4* = " & Format(Val(kombi.Text2.Text) * (i1 + 4) / 4, "0.0##") & "т" & vbCrLf
                                    End If
                                    If BoredPileItem.Checked Then
                                        s$ = s$ & "Добавляем к N значение (Кс+2)/2* = " & Format(Val(kombi.Text2.Text) * (i1 + 2) / 2, "0.0##") & "т" & vbCrLf
                                    End If
                                    If DrivenPileItem.Checked Then w_txt3 = w_txt3 + Val(kombi.Text2.Text) * (i1 + 4) / 4
                                    If BoredPileItem.Checked Then w_txt3 = w_txt3 + Val(kombi.Text2.Text) * (i1 + 2) / 2
                                End If
                                If Abs(FiOtr) > 0 Then
                                    s$ = s$ & "Отрицательная сила трения от осадки околосвайного грунта Pn = " & Format(Abs(FiOtr), "0.0##") & "т" & vbCrLf
                                    tt1$ = "Pn"
                                    If DrivenPileItem.Checked Then
                                        s$ = s$ & "Добавляем к N значение (Кс+4)*Pn/4 = " & Format(Abs(FiOtr) * (i1 + 4) / 4, "0.0##") & "т" & vbCrLf
                                    End If
                                    If BoredPileItem.Checked Then
                                        s$ = s$ & "Добавляем к N значение (Кс+2)*Pn/2 = " & Format(Abs(FiOtr) * (i1 + 2) / 2, "0.0##") & "т" & vbCrLf
                                    End If
                                    If DrivenPileItem.Checked Then w_txt3 = w_txt3 + fpn * (i1 + 4) / 4
                                    If BoredPileItem.Checked Then w_txt3 = w_txt3 + fpn * (i1 + 2) / 2
                                End If
                            End If
                        End If

                        ' w_txt2 is the soil over the part of the notional base outside the
                        ' grillage: area difference times grillage depth times the unit weight in
                        ' _Text2_30. Example: 4 × 5 = 20 m2 against 3 × 4 = 12 m2, depth 1.5 m and
                        ' 2.0 t/m3 give 8 × 1.5 × 2.0 = 24 t. It stays 0 when the notional base is
                        ' not larger.
                        w_txt2 = 0
                        If fhc_ini_ * fhc_ini > Val(_Text2_6.Text) * Val(_Text2_5.Text) Then
                            w_txt2 = fhc_ini_ * fhc_ini - Val(_Text2_6.Text) * Val(_Text2_5.Text)
                            w_txt2 = w_txt2 * _grillageDepth * Val(_Text2_30.Text)
                            s$ = s$ & vbCrLf & "При размерах подошвы условного фундамента больше размеров подошвы ростверка" & vbCrLf
                            s$ = s$ & "к значению N добавляем вес грунта за пределами подошвы ростверка" & vbCrLf
                            s$ = s$ & "на глубину равной заглублению ростверка Nд.г. = " & Format(w_txt2, "0.0##") & "т" & vbCrLf
                        End If

                        ' w_txt1 is the per-pile friction add-on that the stress formulas multiply
                        ' by iksvcoor. It is the full sum for CheckBox6, a quarter for driven
                        ' piles or a half for bored piles under CheckBox8. CheckBox8 is tested
                        ' later, so it wins when both boxes are ticked.
                        If os.CheckBox6.Checked Then
                            w_txt1 = fpn + Val(kombi.Text2.Text) + Abs(FiOtr)
                        End If
                        If os.CheckBox8.Checked And DrivenPileItem.Checked Then
                            w_txt1 = (fpn + Val(kombi.Text2.Text) + Abs(FiOtr)) / 4
                        End If
                        If os.CheckBox8.Checked And BoredPileItem.Checked Then
                            w_txt1 = (fpn + Val(kombi.Text2.Text) + Abs(FiOtr)) / 2
                        End If
                        If os.CheckBox8.Checked = False And os.CheckBox6.Checked = False Then
                            w_txt1 = 0
                        End If
                        ' The perimeter friction nmaxos_otr is added per pile on top of whichever
                        ' rule applied.
                        If nmaxos_otr > 0 Then w_txt1 = w_txt1 + nmaxos_otr
                        'Счетная нагрузка от грунтовых вод

                        w_gr1$ = ""
                        ' ig1 is kept as text and read back with Val. It stays "0" unless
                        ' groundwater is on (Check4_4) and the aquiclude level Text6 lies below
                        ' the grillage base Text10 but within the pile length. In that case it
                        ' becomes Text9 - Text6 and the formulas show the '+Nв.с.' term.
                        ig1 = "0"
                        If Check4_4.CheckState = CheckState.Unchecked Then
                            If Check1.CheckState = CheckState.Checked Then
                                s$ = s$ & "Грунтовые воды отсутствуют" & vbCrLf & vbCrLf
                            End If
                        Else

                            ' Text9 is compared with Text10 only to word the report: water at,
                            ' above or below the grillage base, by the absolute difference.
                            If Check1.CheckState = CheckState.Checked And Val(BoreholeForm.Text9.Text) - Val(BoreholeForm.Text10.Text) = 0 Then s$ = s$ & "Уровень грунтовых воды совпадет с отметкой подошвы ростверка" & vbCrLf & vbCrLf
                            If Check1.CheckState = CheckState.Checked And Val(BoreholeForm.Text9.Text) - Val(BoreholeForm.Text10.Text) > 0 Then s$ = s$ & "Грунтовые воды выше уровня подошвы ростверка на " & Format(Abs(Val(BoreholeForm.Text9.Text) - Val(BoreholeForm.Text10.Text)), "0.0##") & "м" & vbCrLf & vbCrLf
                            If Check1.CheckState = CheckState.Checked And Val(BoreholeForm.Text9.Text) - Val(BoreholeForm.Text10.Text) < 0 Then s$ = s$ & "Грунтовые воды ниже уровня подошвы ростверка на " & Format(Abs(Val(BoreholeForm.Text9.Text) - Val(BoreholeForm.Text10.Text)), "0.0##") & "м" & vbCrLf & vbCrLf
                            If Val(BoreholeForm.Text6.Text) - Val(BoreholeForm.Text10.Text) < 0 And _grillageLength + Val(BoreholeForm.Text6.Text) - Val(BoreholeForm.Text10.Text) > 0 Then
                                If Check1.CheckState = CheckState.Checked Then
                                    s$ = s$ & "Водоупор ниже подошвы ростверка на " & Format(Abs(Val(BoreholeForm.Text6.Text) - Val(BoreholeForm.Text10.Text)), "0.0##") & "м" & vbCrLf
                                End If
                                If Check1.CheckState = CheckState.Checked Then
                                    s$ = s$ & "Дополнительно учитываем вес водяного столба Nв.с. = " & Format(Val(BoreholeForm.Text9.Text) - Val(BoreholeForm.Text6.Text), "0.0##") & "т" & vbCrLf & vbCrLf
                                End If
                                w_gr1$ = "+Nв.с."
                                ig1 = Str(Val(BoreholeForm.Text9.Text) - Val(BoreholeForm.Text6.Text))
                            End If
                        End If
                        If Check1.CheckState = CheckState.Checked Then
                            s$ = s$ & "Определяем напряжение под подошвой условного фундамента:" & vbCrLf
                            s$ = s$ & "Расчет производим согласно требованиям СП 22.13330.2016 (ссылка 1)" & vbCrLf
                            s$ = s$ & "'Основания зданий и сооружений' формулам 5.11,5.12 и 5.15" & vbCrLf & vbCrLf
                        End If
                    End If

                    ' Each eccentricity divides a moment by the total normative vertical load: (qp
                    ' + w_txt2 + w_txt1·Ксв)/K + ig1 + fmg·Lsv·X·Y. Example: K = 1, a vertical
                    ' load of 200 t and 24·4·5 = 480 t of soil give 680 t, so Mx = 136 tm gives
                    ' e_x = 0.2 m.
                    e_x = qm1 / i_km_ / ((qp + w_txt2 + w_txt1 * iksvcoor) / i_km_ + Val(ig1) + fmg * _grillageLength * fhc_ini_ * fhc_ini)
                    e_y = qm2 / i_km_ / ((qp + w_txt2 + w_txt1 * iksvcoor) / i_km_ + Val(ig1) + fmg * _grillageLength * fhc_ini_ * fhc_ini)

                    ' A negative eccentricity sets code -9, and a resultant beyond the base edge
                    ' (X/2 - e < 0) sets code -10. Any negative code zeroes qg_ch and skips the
                    ' resistance checks, and the request then carries 0.01 in place of the
                    ' additional pressure.
                    If e_x < 0 Or e_y < 0 Then _bearingCheckCode = -9

                    qm1_t = qm1
                    qm2_t = qm2
                    t3 = fhc_ini / 2 - e_x
                    t4 = fhc_ini_ / 2 - e_y
                    If t3 < 0 Or t4 < 0 Then _bearingCheckCode = -10
                    qg_ch = 0
                    ' t5 and t6 are the effective lengths Xk and Yk: the full side while e/side ≤
                    ' 1/6, otherwise three times the distance from the resultant to the edge.
                    ' Example: X = 4 with e_x = 0.5 gives 0.125 and Xk = 4, while e_x = 1.0 gives
                    ' 0.25 and Xk = 3·(2 - 1) = 3.
                    If e_x / fhc_ini <= 1 / 6 Then
                        t5 = fhc_ini
                    Else
                        t5 = t3 * 3
                    End If
                    If e_y / fhc_ini_ <= 1 / 6 Then
                        t6 = fhc_ini_
                    Else
                        t6 = t4 * 3
                    End If
                    ' t7 and t8 are the corner maximum and minimum under both moments, built on Xk
                    ' and Yk. Further down they are replaced by a single-axis edge pair whenever
                    ' one moment is zero.
                    t7 = fmg * _grillageLength + Val(ig1) + (qp + w_txt2 + w_txt1 * iksvcoor) / i_km_ / fhc_ini_ / fhc_ini + qm1 * 6 / i_km_ / t6 / t5 / t5 + qm2 * 6 / i_km_ / t6 / t6 / t5
                    t8 = fmg * _grillageLength + Val(ig1) + (qp + w_txt2 + w_txt1 * iksvcoor) / i_km_ / fhc_ini_ / fhc_ini - qm1 * 6 / i_km_ / t6 / t5 / t5 - qm2 * 6 / i_km_ / t6 / t6 / t5

                    'Если заданы отриц силы трения при осадке грунтов, то
                    'если усплавное расчетное сопротивление грунта задано пользователем и расчет годной сваи не ведется, то
                    'если грунтовые воды ниже подошвы ростверка, то
                    'заданный объемный вес засыпки меньше расчетного (в расчете осадки), то
                    'выдаем соответствующее сообщение

                    If os.Check13.CheckState = CheckState.Checked And Val(os.Text6(4).Text) = 0 And ichsoob1 <> 1 And Val(os.Text6(10).Text) >= 2 And Check4_4.CheckState = CheckState.Checked Then
                        ' The fill-weight warning appears only while ichsoob1 is not 1, and it
                        ' sets ichsoob1. It also needs os.Check13 ticked, no typed resistance,
                        ' os.Text6(10) at least 2, groundwater on, and Text9 above Lsv.
                        If Val(BoreholeForm.Text9.Text) > _grillageLength Then
                            MsgBox("При УГВ выше уровня подошвы ростверка объемный вес засыпки в окне настроек по расчету осадки должен быть задан с учетом взвешивающего действия воды. Проверьте правильность исходных данных.", vbInformation, "Объемный вес засыпки")
                            ichsoob1 = 1
                        End If
                    End If
                    ' Along X, a small or negative eccentricity uses the trapezoid: t9 and t10 are
                    ' the mean ± 6·Mx/(K·X²·Y). qg_ch is their average, or t9/2 when t10 is not
                    ' positive. Example: a mean of 30 and a moment term of 10 give 40 and 20, so
                    ' qg_ch = 30.
                    If e_x / fhc_ini <= 1 / 6 Or e_x < 0 Or e_y < 0 Then
                        t9 = fmg * _grillageLength + Val(ig1) + (qp + w_txt2 + w_txt1 * iksvcoor) / i_km_ / fhc_ini_ / fhc_ini + qm1 * 6 / i_km_ / fhc_ini_ / fhc_ini / fhc_ini
                        t10 = fmg * _grillageLength + Val(ig1) + (qp + w_txt2 + w_txt1 * iksvcoor) / i_km_ / fhc_ini_ / fhc_ini - qm1 * 6 / i_km_ / fhc_ini_ / fhc_ini / fhc_ini
                        If t10 > 0 Then qg_ch = (t9 + t10) / 2
                        If t10 <= 0 Then qg_ch = t9 / 2
                    Else
                        ' Beyond 1/6 the pressure is triangular: t9 = 2·Ntot/(3·Y·Ca) and the mean
                        ' is t9/2. t10 is the negative value that the same line reaches at the far
                        ' edge. Example: Ntot = 300 t, Y = 5 m and Ca = 1 m give t9 = 40 and qg_ch
                        ' = 20.
                        t9 = 2 * ((qp + w_txt2 + w_txt1 * iksvcoor) / i_km_ + Val(ig1) + fmg * _grillageLength * fhc_ini_ * fhc_ini) / 3 / fhc_ini_ / t3
                        t10 = -t9 * (fhc_ini - 3 * t3) / 3 / t3
                        qg_ch = t9 / 2
                        t13 = t9 / 2
                    End If
                    ' The Y direction repeats this with My and the sides exchanged. qg_ch keeps
                    ' the larger of the two means, so the governing direction sets it.
                    If e_y / fhc_ini_ <= 1 / 6 Or e_y < 0 Or e_x < 0 Then
                        t11 = fmg * _grillageLength + Val(ig1) + (qp + w_txt2 + w_txt1 * iksvcoor) / i_km_ / fhc_ini_ / fhc_ini + qm2 * 6 / i_km_ / fhc_ini_ / fhc_ini_ / fhc_ini
                        t12 = fmg * _grillageLength + Val(ig1) + (qp + w_txt2 + w_txt1 * iksvcoor) / i_km_ / fhc_ini_ / fhc_ini - qm2 * 6 / i_km_ / fhc_ini_ / fhc_ini_ / fhc_ini
                        If t12 > 0 Then t13 = (t11 + t12) / 2
                        If t12 <= 0 Then t13 = t11 / 2
                        If t13 > qg_ch Then qg_ch = t13
                    Else
                        ' Triangular case along Y: t11 = 2·Ntot/(3·X·Cb). Its half, t15, replaces
                        ' qg_ch when larger.
                        t11 = 2 * ((qp + w_txt2 + w_txt1 * iksvcoor) / i_km_ + Val(ig1) + fmg * _grillageLength * fhc_ini_ * fhc_ini) / 3 / fhc_ini / t4
                        t12 = -t11 * (fhc_ini_ - 3 * t4) / 3 / t4
                        t15 = t11 / 2
                        If t15 > qg_ch Then qg_ch = t15
                    End If
                    ' When Mx is zero, or the moments sum to zero, the corner values become the
                    ' Y-edge pair; when My is zero they become the X-edge pair. If both moments
                    ' are zero, the X pair is assigned last and wins.
                    If qm1 = 0 Or qm1 + qm2 = 0 Then
                        t7 = t11
                        t8 = t12
                    End If
                    If qm2 = 0 Then
                        t7 = t9
                        t8 = t10
                    End If
                    tt3 = t7
                    tt4 = t8
                    tt5 = qp + w_txt2 + w_txt1 * iksvcoor
                    tt6 = qm1
                    tt7 = qm2
                    ' A failure code clears the mean stress. tt3 keeps the corner maximum for the
                    ' 1.5·Rгр check further down.
                    If _bearingCheckCode < 0 Then qg_ch = 0
                    If Check1.CheckState = CheckState.Checked And i_k = 2 Then
                        s$ = s$ & vbCrLf & "Размер подошвы условного фундамента X = " & Format(fhc_ini, "0.00") & "м" & vbCrLf
                        s$ = s$ & "Размер подошвы условного фундамента Y = " & Format(fhc_ini_, "0.00") & "м" & vbCrLf
                        s$ = s$ & vbCrLf
                        ' Without moments the report shows only the uniform pressure. Otherwise it
                        ' gives both eccentricities and jumps past the edge-stress text when
                        ' separation was detected.
                        If qm1 = 0 And qm2 = 0 Then
                            s$ = s$ & "Напряжение с учетом Yh1 от действия N (от нормативных нагрузок):" & vbCrLf
                            s$ = s$ & "Gmax,x = Gmax,y = Yh1*Lsv" & w_gr1$ & "+N/(К*X*Y) = " & Format(tt3, "0.000") & "т/м2" & vbCrLf
                            s$ = s$ & "Среднее напряжение с учетом Yh1 от действия N (от нормативных нагрузок):" & vbCrLf
                            s$ = s$ & "G,ср = " & Format(qg_ch, "0.000") & "т/м2" & vbCrLf
                        Else
                            s$ = s$ & "Вычисление эксцентриситетов от всех нормативных нагрузок" & vbCrLf
                            s$ = s$ & "Эксцентриситет нагрузки по подошве фундамента при действии Мx :" & vbCrLf
                            s$ = s$ & "ea = Mx/K/(N/K" & w_gr1$ & "+Yh1*Lsv*X*Y) =  " & Format(e_x, "0.000") & "м" & vbCrLf
                            s$ = s$ & "Эксцентриситет нагрузки по подошве фундамента при действии Мy :" & vbCrLf
                            s$ = s$ & "eb = My/K/(N/K" & w_gr1$ & "+Yh1*Lsv*X*Y) =  " & Format(e_y, "0.000") & "м" & vbCrLf
                            'Определим угловые напряжения при отрицательных значениях эксцентриситетов

                            If e_x < 0 Or e_y < 0 Then
                                s$ = s$ & "Отрыв подошвы условного фундамента" & vbCrLf & vbCrLf
                                GoTo 92386
                            End If
                            s$ = s$ & "Расстояние от точки приложения равнодействующей до края фундамента для Мx :" & vbCrLf
                            s$ = s$ & "Сa = X/2-ea =  " & Format(t3, "0.000") & "м" & vbCrLf
                            s$ = s$ & "Расстояние от точки приложения равнодействующей до края фундамента для Мy :" & vbCrLf
                            s$ = s$ & "Сb = Y/2-eb =  " & Format(t4, "0.000") & "м" & vbCrLf & vbCrLf
                            'Определяем угловые напряжения с учетом эксцентриситетов
                            If t3 < 0 Or t4 < 0 Then
                                s$ = s$ & "Отрыв подошвы условного фундамента" & vbCrLf & vbCrLf
                                GoTo 92386
                            End If
                            ' This report branch uses the same test as the stress calculation, so
                            ' the printed Gmax,x and Gmin,x are the trapezoid values t9 and t10.
                            If e_x / fhc_ini <= 1 / 6 Or e_x < 0 Or e_y < 0 Then
                                s$ = s$ & vbCrLf & "Значение ea/X <= 1/6" & vbCrLf & vbCrLf
                                If qm1 > 0 Then
                                    s$ = s$ & "Краевые напряжения с учетом Yh1 от действия N,Мx (от всех нормативных нагрузок):" & vbCrLf
                                End If
                                If qm1 = 0 Then
                                    s$ = s$ & "Среднее краевое напряжение с учетом Yh1 от действия N,Мy по стороне X (от всех нормативных нагрузок):" & vbCrLf
                                End If
                                s$ = s$ & "Gmax,x = Yh1*Lsv" & w_gr1$ & "+N/(К*X*Y)+Мx*6/(K*X*X*Y) = " & Format(t9, "0.000") & "т/м2" & vbCrLf
                                s$ = s$ & "Gmin,x = Yh1*Lsv" & w_gr1$ & "+N/(К*X*Y)-Мx*6/(K*X*X*Y) = " & Format(t10, "0.000") & "т/м2" & vbCrLf & vbCrLf
                                If qm1 > 0 Then
                                    s$ = s$ & "Среднее напряжение с учетом Yh1 и qпол от действия N,Мx (от всех нормативных нагрузок):" & vbCrLf
                                End If
                                If qm1 > 0 And t10 > 0 Then s$ = s$ & "G,ср = (Gmax,x+Gmin,x)/2 = " & Format((t9 + t10) / 2, "0.000") & "т/м2" & vbCrLf & vbCrLf
                                If qm1 > 0 And t10 <= 0 Then s$ = s$ & "G,ср = (Gmax,x)/2 = " & Format(t9 / 2, "0.000") & "т/м2" & vbCrLf & vbCrLf

                            Else
                                If e_x / fhc_ini <= 1 / 6 Then GoTo 4040
                                s$ = s$ & vbCrLf & "Значение ea/X > 1/6" & vbCrLf & vbCrLf
                                s$ = s$ & "Краевые напряжения с учетом Yh1 от действия N,Мx (от всех нормативных нагрузок):" & vbCrLf
                                s$ = s$ & "Gmax,x = 2*(N/K" & w_gr1$ & "+Yh1*Lsv*X*Y)/(3*Ca*Y) = " & Format(t9, "0.000") & "т/м2" & vbCrLf
                                s$ = s$ & "Среднее напряжение с учетом Yh1 от действия N,Мx (от всех нормативных нагрузок):" & vbCrLf
                                s$ = s$ & "G,ср = Gmax,x/2 = " & Format(qg_ch, "0.000") & "т/м2" & vbCrLf & vbCrLf
                            End If
                            ' And binds tighter than Or here, so whenever both original moments
                            ' are non-zero the trapezoid text for Y is printed, on either side of
                            ' 1/6. The triangular Y text that follows is reached only when this
                            ' test fails.
                            If e_y / fhc_ini_ <= 1 / 6 Or qm2_t <> 0 And qm1_t <> 0 Or e_y < 0 Or e_x < 0 Then
                                s$ = s$ & vbCrLf & "Значение eb/Y <= 1/6" & vbCrLf & vbCrLf
                                'Определяем краевые напряжения с учетом эксцентриситетов
                                'направление стороны ростверка по оси Y
                                If qm2 > 0 Then
                                    s$ = s$ & vbCrLf & "Краевые напряжения с учетом Yh1 от действия N,Мy (от всех нормативных нагрузок):" & vbCrLf
                                End If
                                If qm2 = 0 Then
                                    s$ = s$ & vbCrLf & "Среднее краевое напряжение с учетом Yh1 от действия N,Мx по стороне Y (от всех нормативных нагрузок):" & vbCrLf
                                End If
                                s$ = s$ & "Gmax,y = Yh1*Lsv" & w_gr1$ & "+N/(К*X*Y)+Мy*6/(K*X*Y*Y) = " & Format(t11, "0.000") & "т/м2" & vbCrLf
                                s$ = s$ & "Gmin,y = Yh1*Lsv" & w_gr1$ & "+N/(К*X*Y)-Мy*6/(K*X*Y*Y) = " & Format(t12, "0.000") & "т/м2" & vbCrLf & vbCrLf
                                If qm2 > 0 Then
                                    s$ = s$ & "Среднее напряжение с учетом Yh1 от действия N,Мy (от нормативных нагрузок):" & vbCrLf
                                End If
                                If qm2 > 0 And t12 > 0 Then s$ = s$ & "G,ср = (Gmax,y+Gmin,y)/2 = " & Format((t11 + t12) / 2, "0.000") & "т/м2" & vbCrLf & vbCrLf
                                If qm2 > 0 And t12 <= 0 Then s$ = s$ & "G,ср = (Gmax,y)/2 = " & Format(t11 / 2, "0.000") & "т/м2" & vbCrLf & vbCrLf
                                GoTo 5050
                            End If
4040:
                            s$ = s$ & vbCrLf & "Значение eb/Y > 1/6" & vbCrLf & vbCrLf
                            s$ = s$ & "Краевые напряжения с учетом Yh1 от действия N,Мy (от всех нормативных нагрузок):" & vbCrLf
                            s$ = s$ & "Gmax,y = 2*(N/K" & w_gr1$ & "+Yh1*Lsv*X*Y)/(3*Cb*X) = " & Format(t11, "0.000") & "т/м2" & vbCrLf
                            s$ = s$ & "Среднее напряжение с учетом Yh1 от действия N,Мy (от всех нормативных нагрузок):" & vbCrLf
                            s$ = s$ & "G,ср = Gmax,y/2 = " & Format(qg_ch, "0.000") & "т/м2" & vbCrLf & vbCrLf
5050:
                            ' With both moments positive, the report states which effective
                            ' lengths went into the corner stress t7. With one moment zero it
                            ' states which edge maximum stands as Gmax.
                            If qm1 > 0 And qm2 > 0 Then
                                s$ = s$ & vbCrLf
                                'Записываем в переменную значение Xk
                                If e_x / fhc_ini <= 1 / 6 Then
                                    s$ = s$ & "При ea/X <= 1/6 принимаем Xk = X" & vbCrLf
                                Else
                                    s$ = s$ & "При ea/X > 1/6 принимаем Xk = 3*Ca = " & Format(t5, "0.000") & "м" & vbCrLf
                                End If
                                'Записываем в переменную значение Yk
                                If e_y / fhc_ini_ <= 1 / 6 Then
                                    s$ = s$ & "При eb/Y <= 1/6 принимаем Yk = Y" & vbCrLf
                                Else
                                    s$ = s$ & "При eb/Y > 1/6 принимаем Yk = 3*Cb = " & Format(t6, "0.000") & "м" & vbCrLf
                                End If
                                s$ = s$ & "Угловое напряжение с учетом Yh1 и qпол от действия N,Мx,Тx,My,Ty (от всех нормативных нагрузок):" & vbCrLf
                                s$ = s$ & "Gmax = Yh1*Lsv" & w_gr1$ & "+N/(К*X*Y)+Мx*6/(K*Xk*Xk*Yk)+Мy*6/(K*Xk*Yk*Yk) = " & Format(t7, "0.000") & "т/м2" & vbCrLf
                            Else
                                If qm1 = 0 Then s$ = s$ & "Принимаем Gmax = Gmax,y" & vbCrLf & vbCrLf
                                If qm2 = 0 Then s$ = s$ & "Принимаем Gmax = Gmax,x" & vbCrLf & vbCrLf
                            End If
                        End If
                    End If
92386:
                    '================================================================================================
                    'Определяем расчетное сопротивление грунта под нижним концом условного фундамента

                    If i_k = 2 Then
                        ' conver returns to mode 2 before the resistance calculation reads MS7.
                        ' The borehole's mean unit weight (Text8) and height (Text7) are captured
                        ' as w1_ and hage for the natural pressure Gzg,0 = hage·w1_ + ig1.
                        iconver = 2
                        Call conver()
                        'Вычисляем среднее значение удельного веса грунта от дна воды до отметки глубины погружения сваи

                        w1_ = BoreholeForm.Text8.Text
                        hage = BoreholeForm.Text7.Text

                    End If
                    ' The design resistance is computed only when none was typed and no failure
                    ' code is set. The notional base sides and its embedment fhc_ini_s are handed
                    ' over in qarg, qbrg and qh1rg.
                    If i_k = 2 And _groundResistance = 0 And _bearingCheckCode = 0 Then
                        _invalidDataMessage = ""

                        '===========================================================
                        'Вычисляем расчетное сопротивление грунта
                        '===========================================================
                        qarg = fhc_ini_
                        qbrg = fhc_ini

                        qh1rg = fhc_ini_s
                        iyes = 0
                        qhl1rg = 0
                        ' A non-zero value in MS7 column 9, row 1 is taken directly as the
                        ' resistance of rock under the base, in place of calling rgru.
                        MS7.Col = 9
                        MS7.Row = 1
                        'прорабатываем случай на скалу
                        If Val(MS7.Text) = 0 Then
                            Call rgru()

                        Else
                            If iyes = 0 And Check1.CheckState = CheckState.Checked Then _invalidDataMessage = _invalidDataMessage & vbCrLf & "Под подошвой условного фундамента скальный грунт. Принимаем Rгр = Rc,n = " & MS7.Text & "т/м2" & vbCrLf & vbCrLf
                            qrrg = Val(MS7.Text)
                        End If
                        ' Failures from rgru are detected by searching _invalidDataMessage for
                        ' fixed message texts. They map to code -2 (layers too thin), -3 (friction
                        ' angle out of range) or -4 (soil type missing). Each jumps to the report
                        ' output and skips the module request for this pass.
                        i_rgru = InStr(1, _invalidDataMessage, "Суммарная заданная толщина слоев от подошвы недостаточна для выполнения расчета!")
                        If i_rgru <> 0 Then
                            _bearingCheckCode = -2
                            GoTo 6699
                        End If
                        i_rgru = InStr(1, _invalidDataMessage, "По заданным значениям угла внутреннего трения невозможно определить значения My,Mq и Mc !")
                        If i_rgru <> 0 Then
                            _bearingCheckCode = -3
                            GoTo 6699
                        End If
                        i_rgru = InStr(1, _invalidDataMessage, "Не указан тип грунта в таблице грунтовых слоев !")
                        If i_rgru <> 0 Then
                            _bearingCheckCode = -4
                            GoTo 6699
                        End If

                        ' A successful calculation stores qrrg as the resistance for the checks
                        ' below and for the extremes.
                        _groundResistance = qrrg
                    End If
                    If Check1.CheckState = CheckState.Checked And i_k = 2 Then
                        s$ = s$ & _invalidDataMessage
                    End If

                    ' The checks run only for an attached base with no failure code. With Text2(0)
                    ' at most 25 and os.Option6 ticked, all of them are skipped.
                    If t3 < 0 Or t4 < 0 Or e_x < 0 Or e_y < 0 Or _bearingCheckCode < 0 Then
                    Else
                        If Val(Text2(0).Text) <= 25 And os.Option6.Checked Then GoTo 4358
                        'Проверяем условия сопротивления грунта основания параллельно действию силы qp для прямоуглного фундамента
                        If os.CheckBox1.Checked = False Then
                        Else

                            ' os.CheckBox1 adds the edge checks: the corner Gmax ≤ 1.5·Rгр (only
                            ' when both moments are positive), then Gmax,x and Gmax,y ≤ 1.2·Rгр.
                            ' The first failing check sets its code (-5, -6 or -7), stores the
                            ' stresses and leaves the pass.
                            If Check1.CheckState = CheckState.Checked And qm1 > 0 And qm2 > 0 And i_k = 2 Then s$ = s$ & vbCrLf & "Проверяем требование пункта 5.6.26 (ссылка 1) (Gmax <= 1.5*Rгр)" & vbCrLf

                            If tt3 > 1.5 * _groundResistance And qm1 > 0 And qm2 > 0 Then
                                If Check1.CheckState = CheckState.Checked And i_k = 2 Then s$ = s$ & "Требование не выполняется Gmax > 1.5*Rгр = " & Format(_groundResistance * 1.5, "0.000") & "т/м2" & vbCrLf & vbCrLf
                                _bearingCheckCode = -5
                                _averageStress = qg_ch
                                ngug = t7
                                _maxStressX = t9
                                _maxStressY = t11
                                GoTo 6699
                            End If
                            If Check1.CheckState = CheckState.Checked And qm1 > 0 And qm2 > 0 And i_k = 2 Then s$ = s$ & "Требование выполняется Gmax <= 1.5*Rгр = " & Format(_groundResistance * 1.5, "0.000") & "т/м2" & vbCrLf & vbCrLf
                            If Check1.CheckState = CheckState.Checked And i_k = 2 Then s$ = s$ & "Проверяем требование пункта 5.6.26 (ссылка 1) (Gmax,x <= 1.2*Rгр)" & vbCrLf
                            ' Example: Rгр = 30 t/m2 and Gmax,x = 38 t/m2 exceed 1.2·30 = 36. The
                            ' code becomes -6, and neither the Y check nor the mean check is
                            ' reached.
                            If t9 > 1.2 * _groundResistance Then
                                If Check1.CheckState = CheckState.Checked And i_k = 2 Then s$ = s$ & "Требование не выполняется Gmax,x > 1.2*Rгр = " & Format(_groundResistance * 1.2, "0.000") & "т/м2" & vbCrLf
                                _bearingCheckCode = -6
                                _averageStress = qg_ch
                                ngug = t7
                                _maxStressX = t9
                                _maxStressY = t11
                                GoTo 6699
                            End If
                            If Check1.CheckState = CheckState.Checked And i_k = 2 Then s$ = s$ & "Требование выполняется Gmax,x <= 1.2*Rгр = " & Format(_groundResistance * 1.2, "0.000") & "т/м2" & vbCrLf
                            If Check1.CheckState = CheckState.Checked And i_k = 2 Then s$ = s$ & "Проверяем требование пункта 5.6.26 (ссылка 1) (Gmax,y <= 1.2*Rгр)" & vbCrLf
                            If t11 > 1.2 * _groundResistance Then
                                If Check1.CheckState = CheckState.Checked And i_k = 2 Then s$ = s$ & "Требование не выполняется Gmax,y > 1.2*Rгр = " & Format(_groundResistance * 1.2, "0.000") & "т/м2" & vbCrLf & vbCrLf
                                _bearingCheckCode = -7
                                _averageStress = qg_ch
                                ngug = t7
                                _maxStressX = t9
                                _maxStressY = t11
                                GoTo 6699
                            End If
                            If Check1.CheckState = CheckState.Checked And i_k = 2 Then s$ = s$ & "Требование выполняется Gmax,y <= 1.2*Rгр = " & Format(_groundResistance * 1.2, "0.000") & "т/м2" & vbCrLf & vbCrLf
                        End If
                        If Check1.CheckState = CheckState.Checked And i_k = 2 Then s$ = s$ & "Проверяем требование пункта 5.6.7 (ссылка 1) (G,ср <= Rгр)" & vbCrLf

                        ' The mean check always runs for a valid base; G,ср above Rгр gives code
                        ' -8. A pass that fails any check sends no request and keeps its stresses
                        ' in _averageStress, ngug, _maxStressX and _maxStressY.
                        If qg_ch > _groundResistance Then
                            If Check1.CheckState = CheckState.Checked And i_k = 2 Then s$ = s$ & "Требование не выполняется G,ср > Rгр = " & Format(_groundResistance, "0.000") & "т/м2" & vbCrLf & vbCrLf
                            _bearingCheckCode = -8
                            _averageStress = qg_ch
                            ngug = t7
                            _maxStressX = t9
                            _maxStressY = t11
                            GoTo 6699
                        End If
                        If Check1.CheckState = CheckState.Checked And i_k = 2 Then s$ = s$ & "Требование выполняется G,cр <= Rгр = " & Format(_groundResistance, "0.000") & "т/м2" & vbCrLf & vbCrLf
                    End If
4358:
                End If
4567:
                ' The request to the settlement module is built from here, with conver in mode 1.
                iconver = 1
                Call conver()
                'Если ioss_ms<>1(не заполнена таблица по осадкам),то пропускаем этот кусок кода
                'В этом цикле подсчитываем количество строк в таблице по осадке свай
                If ioss_ms = 1 And ix_godsp = 0 Then
                    MS7.Col = 5
                    For i_godsp1 = 1 To MS7.Rows - 2 - ioss_ms - iunos
                        MS7.Row = i_godsp1
                        If Val(MS7.Text) = 8 Then ix_godsp = ix_godsp + 1
                    Next i_godsp1
                    iunos = iunos + ix_godsp
                    ix_godsp = 1
                End If

                'Определяем количество видов грунтов в слоях по свае
                MS7.Col = 20
                ' jjjjj records whether any MS7 row has a positive value in column 20. It goes out
                ' as a 0/1 flag near the end of the request.
                jjjjj = False
                For i_jjjjj = 1 To MS7.Rows - 1
                    MS7.Row = i_jjjjj
                    If Val(MS7.Text) > 0 Then
                        jjjjj = True
                        Exit For
                    End If
                Next i_jjjjj
                ' w2_ and hage2 are read on every pass. hage2·w2_ is the natural pressure at the
                ' grillage base, used by the os.Option6 path and sent near the end.
                w2_ = BoreholeForm.Text8.Text
                hage2 = BoreholeForm.Text7.Text
                ' A request is built only when settlement or tilt is requested; otherwise the pass
                ' ends. On pass 2 the notional sides are saved in fhs and ssuz before fhc_ini and
                ' fhc_ini_ are overwritten with the grillage sizes.
                If _osState = 1 And (os.Check1.CheckState = CheckState.Checked Or os.Check2.CheckState = CheckState.Checked) Then
                    If i_k = 2 Then
                        fhs = fhc_ini_
                        ssuz = fhc_ini
                    End If
                    fhc_ini = Val(Text2(6).Text)
                    fhc_ini_ = Val(Text2(5).Text)

                    'Передаем значения размеров фундамента в зависимости от
                    '  от выбора условного или приведенного фундамента

                    If os.rb1.Checked = True Then
                        ' p1 and p2 carry the smaller and then the larger side times 1000, plus
                        ' os.TextBox1: 2.4 and 3.0 with 200 give 2600 and 3200. With os.rb1
                        ' unticked they come from TextBox2 and TextBox3 as typed.
                        If fhc_ini <= fhc_ini_ Then
                            p1 = fhc_ini * 1000 + Val(os.TextBox1.Text)
                            p2 = fhc_ini_ * 1000 + Val(os.TextBox1.Text)
                        End If

                        If fhc_ini > fhc_ini_ Then
                            p1 = fhc_ini_ * 1000 + Val(os.TextBox1.Text)
                            p2 = fhc_ini * 1000 + Val(os.TextBox1.Text)
                        End If
                    Else
                        p1 = Val(os.TextBox2.Text)
                        p2 = Val(os.TextBox3.Text)
                    End If
                    'Передаем данные условного фундамента
                    t = "SV_004"
                    ' The request is one string of fields, each closed by '|', and it starts with
                    ' the tag SV_004. The fields carry no names, so their order is the whole
                    ' format: adding, removing or reordering one shifts every field after it.
                    s2 = "|"
                    t = t & Str(os.Check2.CheckState) & s2
                    If os.Check1.Checked = False Then
                        t = t & "0" & s2
                    Else
                        t = t & "1" & s2
                    End If
                    If os.Option4.Checked = True Then
                        t = t & "1" & s2
                    End If
                    If os.Option3.Checked = True Then
                        t = t & "2" & s2
                    End If
                    If os.Option6.Checked = True Then
                        t = t & "3" & s2
                    End If
                    t = t & Str(Val(os.Text5.Text)) & s2
                    ' The os.Check6 digit is written with no separator and joins the next field,
                    ' e.g. '1' followed by '0|' gives '10|'.
                    If os.Check6.CheckState = CheckState.Checked Then
                        t = t & "1"
                    Else
                        t = t & "0"
                    End If

                    ipz = 0
                    'Если не задано расчет годных свай, то передаем ноль
                    If PileCapacityForm.Check9.Checked = False Then
                        ' The regime code is 0 without PileCapacityForm.Check9 and 1 for rgeg54.
                        ' When neither regime is ticked it is 0 or 00, depending on b_ioch1. For
                        ' argreg2 it is 2 on an ordinary run, or -2 with os.Check15.
                        t = t & "0" & s2
                    Else
                        'Если задан расчет свай по деформациям при просадке грунтов 1 типа,
                        If PileCapacityForm.rgeg54.Checked Then
                            t = t & "1" & s2
                        Else
                            If PileCapacityForm.rgeg54.Checked = False And PileCapacityForm.argreg2.Checked = False And b_ioch1 = False Then t = t & "0" & s2
                            If PileCapacityForm.rgeg54.Checked = False And PileCapacityForm.argreg2.Checked = False And b_ioch1 Then t = t & "00" & s2
                            'Если задан расчет свай по деформациям на просадочных грунтах и забивка выполняется путем подмыва свай
                            If os.Check15.Checked = True Then
                                If PileCapacityForm.argreg2.Checked = True And ioss_ts = 0 Then t = t & "-2" & s2
                            Else
                                'Если задан расчет свай по деформациям на просадочных грунтах 2 типа
                                If PileCapacityForm.argreg2.Checked = True And ioss_ts = 0 Then t = t & "2" & s2
                            End If
                            ' argreg2 together with ioss_ts sends 3 and sets ipz. ipz later
                            ' switches several fields to their 0.01 form and ends the method after
                            ' the reply.
                            If PileCapacityForm.argreg2.Checked = True And ioss_ts = 1 Then
                                t = t & "3" & s2
                                ipz = 1
                            End If
                        End If
                    End If
                    ' The soil layers come from os.ms1: first a row count, then columns 1 to 13 of
                    ' each row. Raising niz from 7 to 8 skips column 7. Column 3 sends only its
                    ' text before '/'; the text after it goes out later.
                    t = t & Str(os.ms1.Rows - 2 - ioss_ms - iunos) & s2
                    For i_godsp = 1 To os.ms1.Rows - 2 - ioss_ms - iunos
                        For niz = 1 To 13
                            If niz = 7 Then niz = 8
                            os.ms1.Row = i_godsp
                            os.ms1.Col = niz
                            If niz <> 3 Then
                                If niz = 1 Then s_test = os.ms1.Text
                                t = t & os.ms1.Text & s2
                                ' Under rgeg54, a zero in column 8 or 9 raises a message naming
                                ' the layer from column 1 (s_test), but the value is still sent.
                                If PileCapacityForm.rgeg54.Checked Then
                                    If niz = 8 And Val(os.ms1.Text) = 0 Then
                                        MsgBox("Задан расчет отрицательной силы трения при просадочных грунтах II типа. Для грунта " & s_test & " не задано расчетное значение угла внутреннего трения, определенного по методу консолидированного дренированного среза.", vbCritical, "Ошибка в исходных данных")
                                    End If
                                    If niz = 9 And Val(os.ms1.Text) = 0 Then
                                        MsgBox("Задан расчет отрицательной силы трения при просадочных грунтах II типа. Для грунта " & s_test & " не задано расчетное значение удельного сцепления, определенного по методу консолидированного дренированного среза.", vbCritical, "Ошибка в исходных данных")
                                    End If
                                End If
                            End If
                            If niz = 3 And InStr(1, os.ms1.Text, "/") >= 1 Then
                                t = t & Strings.Left(os.ms1.Text, InStr(1, os.ms1.Text, "/") - 1) & s2
                            End If
                            If niz = 3 And InStr(1, os.ms1.Text, "/") <= 0 Then
                                t = t & os.ms1.Text & s2
                            End If

                        Next niz
                    Next i_godsp
                    ' Next comes os.MS2: its data row count, then five columns for each row.
                    t = t & Str(os.MS2.Rows - 1) & s2
                    For i_godsp = 1 To os.MS2.Rows - 1
                        For niz = 1 To 5
                            os.MS2.Row = i_godsp
                            os.MS2.Col = niz
                            t1 = os.MS2.Text
                            t = t & t1 & s2
                        Next niz
                    Next i_godsp
                    If os.Option1.Checked = True Then
                        t = t & "1" & s2
                    End If
                    If os.Option2.Checked = True Then
                        t = t & "2" & s2
                    End If
                    s2 = "|"
                    iiiiii = 0
                    ' The footing sides go out larger side first, each followed by its moment:
                    ' qm1_1 goes with X and qm2_1 with Y. Equal sides put X first when qm1_1 ≥
                    ' qm2_1. iiiiii = 1 records that X went first; it later swaps the reply's
                    ' sizes back and orders the spacing fields.
                    If fhc_ini_ = fhc_ini Then
                        If qm1_1 >= qm2_1 Then
                            iiiiii = 1                 'поменялись местами
                            t = t & Format(fhc_ini, "0.0##") & s2
                            t = t & Format(qm1_1, "0.0##") & s2
                            t = t & Format(fhc_ini_, "0.0##") & s2
                            t = t & Format(qm2_1, "0.0##") & s2
                        Else
                            t = t & Format(fhc_ini_, "0.0##") & s2
                            t = t & Format(qm2_1, "0.0##") & s2
                            t = t & Format(fhc_ini, "0.0##") & s2
                            t = t & Format(qm1_1, "0.0##") & s2
                        End If
                    Else
                        If fhc_ini_ > fhc_ini Then
                            t = t & Format(fhc_ini_, "0.0##") & s2
                            t = t & Format(qm2_1, "0.0##") & s2
                            t = t & Format(fhc_ini, "0.0##") & s2
                            t = t & Format(qm1_1, "0.0##") & s2
                        Else
                            iiiiii = 1                 'поменялись местами
                            t = t & Format(fhc_ini, "0.0##") & s2
                            t = t & Format(qm1_1, "0.0##") & s2
                            t = t & Format(fhc_ini_, "0.0##") & s2
                            t = t & Format(qm2_1, "0.0##") & s2
                        End If
                    End If
                Else
                    GoTo 7899
                End If
                'Передаем допускаемую относительную разность осадок

                If i_k = 1 And PileCapacityForm.rgeg54.Checked = False And PileCapacityForm.argreg2.Checked = False Then t = t & "10.0" & s2
                If i_k = 1 And PileCapacityForm.rgeg54.Checked Then
                    t = t & "10" & "/" & Format(Val(BoreholeForm.Text7.Text) * Val(BoreholeForm.Text8.Text), "0.0##") & s2
                    t32 = Val(BoreholeForm.Text7.Text) * Val(BoreholeForm.Text8.Text)
                End If
                If i_k = 1 And PileCapacityForm.argreg2.Checked And ipz = 0 Then t = t & "10" & s2
                'Передаем значение среднего удельного веса грунта и давление под подошвой условного фундамента
                If os.Option6.Checked = False Then
                    ' On pass 2 the same slot carries the natural pressure at the notional base,
                    ' hage·w1_ + ig1 (e.g. 12 m · 1.9 t/m3 = 22.8 t/m2), followed for the
                    ' subsidence regimes by t32 or the nzasip_*01 values. As And binds tighter
                    ' than Or, the last test reads (i_k = 2 And argreg2) Or ipz = 1.
                    If i_k = 2 And PileCapacityForm.rgeg54.Checked = False And PileCapacityForm.argreg2.Checked = False Then t = t & Format(Val(hage) * Val(w1_) + Val(ig1), "0.0##") & s2
                    If i_k = 2 And PileCapacityForm.rgeg54.Checked Then t = t & Format(Val(hage) * Val(w1_) + Val(ig1), "0.0##") & "/" & Format(t32, "0.0##") & s2
                    If i_k = 2 And PileCapacityForm.argreg2.Checked Or ipz = 1 Then t = t & Format(Val(hage) * Val(w1_) + Val(ig1), "0.0##") & "/" & Format(nzasip_p01, "0.0##") & "/" & Format(nzasip_g01, "0.0##") & "/" & Format(nzasip_h01, "0.0##") & s2
                Else
                    If os.CheckBox7.Checked = True Then
                        ' With os.Option6 the grillage-base pressure hage2·w2_ is sent instead, or
                        ' 0 when os.CheckBox7 is unticked.
                        If i_k = 2 And PileCapacityForm.rgeg54.Checked = False And PileCapacityForm.argreg2.Checked = False Then t = t & Format(Val(hage2) * Val(w2_), "0.0##") & s2
                        If i_k = 2 And PileCapacityForm.rgeg54.Checked Then t = t & Format(Val(hage2) * Val(w2_), "0.0##") & "/" & Format(t32, "0.0##") & s2
                        If i_k = 2 And PileCapacityForm.argreg2.Checked Or ipz = 1 Then t = t & Format(Val(hage2) * Val(w2_), "0.0##") & "/" & Format(nzasip_p01, "0.0##") & "/" & Format(nzasip_g01, "0.0##") & "/" & Format(nzasip_h01, "0.0##") & s2
                    Else
                        If i_k = 2 And PileCapacityForm.rgeg54.Checked = False And PileCapacityForm.argreg2.Checked = False Then t = t & Format(0, "0.0##") & s2
                        If i_k = 2 And PileCapacityForm.rgeg54.Checked Then t = t & Format(0, "0.0##") & "/" & Format(t32, "0.0##") & s2
                        If i_k = 2 And PileCapacityForm.argreg2.Checked Or ipz = 1 Then t = t & Format(0, "0.0##") & "/" & Format(nzasip_p01, "0.0##") & "/" & Format(nzasip_g01, "0.0##") & "/" & Format(nzasip_h01, "0.0##") & s2
                    End If
                End If

                'Передаем удельный вес грунта засыпки

                r1g = Format(Val(hage) * Val(w1_) + Val(ig1), "0.0##") & "/" & Format(nzasip_p01, "0.0##") & "/" & Format(nzasip_g01, "0.0##") & "/" & Format(nzasip_h01, "0.0##") & s2
                ' Pass 1 sends 0.1 in the additional-pressure slot.
                If i_k = 1 And PileCapacityForm.rgeg54.Checked = False And PileCapacityForm.argreg2.Checked = False Then t = t & "0.1" & s2
                If i_k = 1 And PileCapacityForm.rgeg54.Checked Then t = t & "0.1" & "/0" & s2
                If i_k = 1 And PileCapacityForm.argreg2.Checked And ipz = 0 Then t = t & "0.1" & s2
                ' Pass 2 sends the additional pressure G,ср - Gzg,0 when the base is attached and
                ' that difference is positive. Example: G,ср = 25 and Gzg,0 = 22.8 give 2.2. In
                ' the ipz case the jump leads on to the 0.01 form as well.
                If t3 >= 0 And t4 >= 0 And (qg_ch - i_ivibor_ * (Val(hage) * Val(w1_) + Val(ig1))) > 0 And e_x >= 0 And e_y >= 0 Then
                    If i_k = 2 And PileCapacityForm.rgeg54.Checked = False And PileCapacityForm.argreg2.Checked = False Then t = t & Format(qg_ch - i_ivibor_ * (Val(hage) * Val(w1_) + Val(ig1)), "0.0##") & s2
                    If i_k = 2 And PileCapacityForm.rgeg54.Checked Then t = t & Format(qg_ch - i_ivibor_ * (Val(hage) * Val(w1_) + Val(ig1)), "0.0##") & "/0" & s2
                    If i_k = 2 And PileCapacityForm.argreg2.Checked And ipz = 0 Then t = t & Format(qg_ch - i_ivibor_ * (Val(hage) * Val(w1_) + Val(ig1)), "0.0##") & "/" & Format(nzasip_p02, "0.0##") & "/" & Format(nzasip_h02, "0.0##") & "/" & Format(Val(Text2(31).Text), "0.0##") & s2
                    If PileCapacityForm.argreg2.Checked And ipz = 1 Then GoTo 393023
                    GoTo 15
                Else
                    ' A separated base or a non-positive difference sends 0.01 in this slot.
                    If i_k = 2 And PileCapacityForm.rgeg54.Checked = False And PileCapacityForm.argreg2.Checked = False Then t = t & Format(0.01, "0.0##") & s2
                    If i_k = 2 And PileCapacityForm.rgeg54.Checked Then t = t & Format(0.01, "0.0##") & "/0" & s2
                End If
393023:
                If i_k = 2 And PileCapacityForm.argreg2.Checked Or ipz = 1 Then t = t & Format(0.01, "0.0##") & "/" & Format(nzasip_p02, "0.0##") & "/" & Format(nzasip_h02, "0.0##") & "/" & Format(Val(Text2(31).Text), "0.0##") & s2
15:
                ' s1_reg keeps the additional pressure together with the nzasip_*02 values and
                ' Text2(31), for appending at the end of the request. r1g above keeps the
                ' natural-pressure form in the same way.
                If ipz = 0 Then s1_reg = Format(qg_ch - i_ivibor_ * (Val(hage) * Val(w1_) + Val(ig1)), "0.0##") & "/" & Format(nzasip_p02, "0.0##") & "/" & Format(nzasip_h02, "0.0##") & "/" & Format(Val(Text2(31).Text), "0.0##") & s2
                If ipz = 1 Then s1_reg = Format(0.01, "0.0##") & "/" & Format(nzasip_p02, "0.0##") & "/" & Format(nzasip_h02, "0.0##") & "/" & Format(Val(Text2(31).Text), "0.0##") & s2
                If i_k = 2 Then
                    'Вычисление наибольшего значения давления под подошвой условного фундамента
                    If os.Option6.Checked = False Then
                        ' nos_gzp keeps the largest additional pressure seen, and this method
                        ' never resets it. nos_gzg0 keeps the latest natural pressure, taken at
                        ' the grillage base when os.Option6 is ticked.
                        If nos_gzp < qg_ch - i_ivibor_ * (Val(hage) * Val(w1_) + Val(ig1)) Then nos_gzp = qg_ch - i_ivibor_ * (Val(hage) * Val(w1_) + Val(ig1))
                        nos_gzg0 = Val(hage) * Val(w1_) + Val(ig1)
                    Else
                        If nos_gzp < qg_ch - i_ivibor_ * (Val(hage) * Val(w1_) + Val(ig1)) Then nos_gzp = qg_ch - i_ivibor_ * (Val(hage) * Val(w1_) + Val(ig1))
                        nos_gzg0 = Val(hage2) * Val(w2_)
                    End If
                End If
                ' The embedment below the grillage, fhc_ini_s - Lsv, follows a fixed 0.
                t = t & Format(0, "0.0##") & s2
                'Передаем высоту от подошвы ростверка до отметки подошвы условного фундамента
                t = t & Format(fhc_ini_s - _grillageLength, "0.0##") & s2
                t = t & BoreholeForm.Text9.Text & s2

                ' The pile length below Text10 is joined by '/' to sros column 125.
                t = t & Format(_grillageLength - Val(BoreholeForm.Text10.Text), "0.0##") & "/"

                ' A trailing '-' is added to that value only when FlagOneMenuItem is ticked and
                ' neither ioss_ts nor itsv_os is set.
                If PileCapacityForm.FlagOneMenuItem.Checked = False Or ioss_ts = 1 Or itsv_os > 0 Then
                    t = t & sros(PileGrid.Row, 125) & s2
                Else
                    t = t & sros(PileGrid.Row, 125) & "-" & s2
                End If

                ' Text2(3) is subtracted on both sides, so the test just picks the smaller of
                ' Text2(11) and Text2(12). By precedence the value sent is that level minus half
                ' of Text2(3): 5.0 and 4.0 with 1.0 give 3.5.
                If Val(Text2(11).Text) - Val(Text2(3).Text) <= Val(Text2(12).Text) - Val(Text2(3).Text) Then t = t & Format(Val(Text2(11).Text) - Val(Text2(3).Text) / 2, "0.0##") & s2 Else t = t & Format(Val(Text2(12).Text) - Val(Text2(3).Text) / 2, "0.0##") & s2
                'Передаем нагрузку от обвязки на свайном поле, отрицательное трение грунта и полезная нагрузка
                t = t & Format(nil, "0.0##") & s2
                ' nmaxos_otr is recomputed here from the sros column 93 flags, so it does not
                ' depend on the report block having run.
                nmaxos_otr = 0
                If nmaxos_otr1 > 0 And Val(Mid(sros(PileGrid.Row, 93), 74, 1)) = 1 Then nmaxos_otr = nmaxos_otr1
                If nmaxos_otr1 > 0 And Val(Mid(sros(PileGrid.Row, 93), 75, 1)) = 1 And (fpn > 0 Or Val(kombi.Text2.Text) > 0 Or Abs(FiOtr) > 0) Then nmaxos_otr = nmaxos_otr1


                ' The pile load adds the friction terms by the same rule as w_txt1: in full with
                ' os.CheckBox6, a quarter for driven or a half for bored piles with os.CheckBox8,
                ' none otherwise. nmaxos_otr is then added. Example: nmaxos 60 with friction 4 on
                ' a driven pile gives 61.
                If os.CheckBox6.Checked Then
                    t = t & Format(nmaxos + fpn + Val(kombi.Text2.Text) + Abs(FiOtr) + nmaxos_otr, "0.0##") & s2
                End If
                If os.CheckBox8.Checked And DrivenPileItem.Checked Then
                    t = t & Format(nmaxos + (fpn + Val(kombi.Text2.Text) + Abs(FiOtr)) / 4 + nmaxos_otr, "0.0##") & s2
                End If
                If os.CheckBox8.Checked And BoredPileItem.Checked Then
                    t = t & Format(nmaxos + (fpn + Val(kombi.Text2.Text) + Abs(FiOtr)) / 2 + nmaxos_otr, "0.0##") & s2
                End If
                If os.CheckBox8.Checked = False And os.CheckBox6.Checked = False Then
                    t = t & Format(nmaxos + nmaxos_otr, "0.0##") & s2
                End If

                ' Three flag fields follow: pile type (1 driven, 2 otherwise), the Combo11 index,
                ' and the arrangement (1 for ArrangementMenuItems(1), 2 otherwise).
                If DrivenPileItem.Checked Then t = t & "1" & s2 Else t = t & "2" & s2
                t = t & Str(Combo11.SelectedIndex) & s2
                If ArrangementMenuItems(1).Checked Then t = t & "1" & s2 Else t = t & "2" & s2
                ' Spacings go out in the same order as the sides sent earlier. Under
                ' ArrangementMenuItems(1) one of the two is the diagonal √(nrasx² + nrasy²); 1.2
                ' and 0.9 give 1.5.
                If iiiiii = 1 Then
                    If ArrangementMenuItems(1).Checked Then
                        t = t & Format(nrasx, "0.0##") & s2
                        t = t & Format(Math.Sqrt((nrasx) ^ 2 + (nrasy) ^ 2), "0.0##") & s2
                    Else
                        t = t & Format(nrasx, "0.0##") & s2
                        t = t & Format(nrasy, "0.0##") & s2
                    End If
                Else
                    If ArrangementMenuItems(1).Checked Then
                        t = t & Format(Math.Sqrt((nrasx) ^ 2 + (nrasy) ^ 2), "0.0##") & s2
                        t = t & Format(nrasx, "0.0##") & s2
                    Else
                        t = t & Format(nrasy, "0.0##") & s2
                        t = t & Format(nrasx, "0.0##") & s2

                    End If
                End If
                t = t & Str(SvvCount) & s2
                ' Command40's caption is sent without its first 19 characters.
                t = t & Strings.Right(Command40.Text, Len(Command40.Text) - 19) & s2

                t = t & Text2(3).Text & s2
                If ioss_ms = 0 Then
                    t = t & "0" & s2
                Else
                    t = t & "1" & s2
                End If
                t = t & BoreholeForm.Text6.Text & s2
                If os.Check9.CheckState = CheckState.Checked Then
                    t = t & "1" & s2
                Else
                    t = t & "0" & s2
                End If
                If os.Check10.CheckState = CheckState.Checked Then
                    t = t & "1" & s2
                Else
                    t = t & "0" & s2
                End If
                'Если в окне Загрузки нагрузки открыт условный фундамент построенный по
                'оголовкам свай и стоит галочка анализировать расстояние от оси сваи до сеч.свай, то передаем значения по осадкам на кажд.сваю
                If os.Check11.CheckState = CheckState.Checked And os.Check2.CheckState = CheckState.Checked And i_k = 2 Then
                    ' With os.Check11 and os.Check2 on pass 2, nearby footings are appended as
                    ' influence records. The current rows of sh_f and sh_bt are saved here and
                    ' restored afterwards, because the loops below move them.
                    ki1 = sh_f.MS1.Row
                    ki2 = sh_bt.MS1.Row
                    b_qp_otr = False

                    ' The current pile's absolute position: its sh_f row ivibor1 names a field row
                    ' in sh_bt, and that field's centre (columns 1 and 2) is added to the pile's
                    ' offset (columns 2 and 3).
                    sh_f.MS1.Col = 1
                    sh_f.MS1.Row = ivibor1
                    ' An empty or '*' field reference skips all influence records and sends a
                    ' single '0'.
                    If sh_f.MS1.Text = "" Or sh_f.MS1.Text = "*" Then GoTo 4585
                    sh_bt.MS1.Row = Val(sh_f.MS1.Text)
                    sh_bt.MS1.Col = 1
                    CenterX = Val(sh_bt.MS1.Text)
                    sh_bt.MS1.Col = 2
                    CenterY = Val(sh_bt.MS1.Text)
                    sh_bt.MS1.Col = 4
                    AngleNaL = 0
                    AngleNaL = Val(sh_bt.MS1.Text)
                    sh_f.MS1.Col = 2
                    ixic = Val(sh_f.MS1.Text)
                    sh_f.MS1.Col = 3
                    iyic = Val(sh_f.MS1.Text)
                    sh_f.MS1.Col = 0
                    t0_ = sh_f.MS1.Text
                    ' With a non-zero field angle, the point is placed in iparr(0), passed through
                    ' ugol_povorot with the Bugp flags set, and read back.
                    If AngleNaL <> 0 Then
                        iparr(0) = New System.Drawing.Point(CenterX + ixic, CenterY + iyic)
                        BugpCount = 1
                        BugpFlag = True
                        BugpyFlag = True
                        Call ugol_povorot()
                        BugpyFlag = False
                        ixic = iparr(0).X
                        iyic = iparr(0).Y
                    Else
                        ixic = ixic + CenterX
                        iyic = iyic + CenterY
                    End If
                    'Проверяем сваю в расчетной схеме и условном фунтаменте
                    If PlanForm.WellGrid.RowCount = 0 Then GoTo 4
                    ' First source of records: the rows of PlanForm.WellGrid. Rows with a negative
                    ' PileFloatTable column 13, or with an empty or '*' field reference, are
                    ' skipped. The others get absolute coordinates the same way as the current
                    ' pile.
                    For i_jj = 1 To PlanForm.WellGrid.RowCount
                        t00_ = PlanForm.WellGrid.Item(0, i_jj - 1).Value.ToString
                        If PileFloatTable(IshFTable1(i_jj), 13) < 0 Then GoTo 43021
                        'Проверяем свайное поле в расчетной схеме и условном фунтаменте
                        If PlanForm.WellGrid.Item(1, i_jj - 1).Value = Nothing Then GoTo 43021
                        If PlanForm.WellGrid.Item(1, i_jj - 1).Value.ToString = "" Or PlanForm.WellGrid.Item(1, i_jj - 1).Value.ToString = "*" Then GoTo 43021
                        sh_bt.MS1.Row = Val(PlanForm.WellGrid.Item(1, i_jj - 1).Value.ToString)
                        sh_bt.MS1.Col = 1
                        CenterX = Val(sh_bt.MS1.Text)
                        sh_bt.MS1.Col = 2
                        CenterY = Val(sh_bt.MS1.Text)
                        sh_bt.MS1.Col = 4
                        AngleNaL = 0
                        AngleNaL = Val(sh_bt.MS1.Text)
                        ixi = Val(PlanForm.WellGrid.Item(2, i_jj - 1).Value.ToString)
                        iyi = Val(PlanForm.WellGrid.Item(3, i_jj - 1).Value.ToString)
                        If AngleNaL <> 0 Then
                            iparr(0) = New System.Drawing.Point(CenterX + ixi, CenterY + iyi)
                            BugpCount = 1
                            BugpFlag = True
                            BugpyFlag = True
                            Call ugol_povorot()
                            BugpyFlag = False
                            ixi = iparr(0).X
                            iyi = iparr(0).Y
                        Else
                            ixi = ixi + CenterX
                            iyi = iyi + CenterY
                        End If

                        ' dxi and dyi are offsets from the current pile, and sr is their length,
                        ' rounded to an Integer. Example: 3000 and 4000 give 5000.
                        dxi = ixi - ixic
                        dyi = iyi - iyic

                        sr = Math.Sqrt(dxi ^ 2 + dyi ^ 2)
                        'Отбрасываем условный фундамент на менее чем 1*диаметр сваи
                        If os.Option5(0).Checked Then
                            ' The radius comes from os.Option5: Text6(0) times nos_hc, Text6(1)
                            ' times depth plus pile length, or Text6(2), each times 1000. Under
                            ' the third option, Text6(2) = 4 gives a radius of 4000, which
                            ' excludes sr = 5000.
                            If sr > nos_hc * 1000 * Val(os.Text6(0).Text) Then GoTo 43021
                        End If
                        'Отбрасываем условный фундамент на менее чем длина свайного поля
                        If os.Option5(1).Checked Then
                            If sr > (_grillageDepth + _grillageLength) * 1000 * Val(os.Text6(1).Text) Then GoTo 43021
                        End If
                        'Отбрасываем условный фундамент на менее чем 1 метра
                        If os.Option5(2).Checked Then
                            If sr > 1000 * Val(os.Text6(2).Text) Then GoTo 43021
                        End If

                        'Проверяем условные фундаменты находящиеся рядом с проверяемым
                        i_o = IshFTable1(i_jj)
3355:
                        ' Rows with the same sname form one group. i_o walks back to the group's
                        ' first row, then forward to its last row or to i_kol_import, and nosi
                        ' becomes the largest column 71 value in the group.
                        If i_o <> 1 Then
                            If sname(i_o - 1) = sname(i_o) Then
                                i_o = i_o - 1
                                GoTo 3355
                            End If
                        End If
                        'Определения осадки фундамента проверяемого условного фундамента
                        nosi = PileFloatTable(IshFTable1(i_jj), 71)
3356:
                        If nosi < PileFloatTable(i_o, 71) Then
                            nosi = PileFloatTable(i_o, 71)
                        End If
                        If i_o <> i_kol_import Then
                            If sname(i_o + 1) = sname(i_o) Then
                                i_o = i_o + 1
                                GoTo 3356
                            End If
                        End If
                        ' A group without a positive settlement adds no record.
                        If nosi <= 0 Then GoTo 43021
                        ' Each record is '1', the current pile's nkif columns 37 and 38, the other
                        ' pile's sizes ×1000, dxi, dyi, a level difference ×1000, the group
                        ' settlement, column 72, and then the marker 'ф' for this source.
                        b_qp_otr = True
                        t = t & "1" & s2
                        t = t & Format(nkif(PileGrid.Row, 37) * 1000, "0") & s2
                        t = t & Format(nkif(PileGrid.Row, 38) * 1000, "0") & s2
                        t = t & Format(PileFloatTable(IshFTable1(i_jj), 14) * 1000, "0") & s2
                        t = t & Format(PileFloatTable(IshFTable1(i_jj), 13) * 1000, "0") & s2
                        t = t & Format(dxi, "0") & s2
                        t = t & Format(dyi, "0") & s2
                        t = t & Format(1000 * (PileFloatTable(IshFTable1(i_jj), 38) - PileFloatTable(IshFTable1(i_jj), 3) - (Val(Text2(48).Text) - Val(Text2(10).Text) - _grillageLength)), "0") & s2       'осадка от усадки набухания из передаточной строки оценка грунтов
                        t = t & Format(nosi, "0.0##") & s2
                        t = t & Format(PileFloatTable(IshFTable1(i_jj), 72), "0.0##") & s2
                        t = t & "ф" & s2
43021:
                    Next i_jj
4:
                    'Проверяем сваю в расчете осадки и  условном фундаменте
                    For i_jj = 1 To sh_f.MS1.Rows - 1
                        ' Second source of records: other sh_f rows with a positive settlement in
                        ' nkif column 36, excluding the current pile ivibor1, filtered by the same
                        ' radius.
                        sh_f.MS1.Row = i_jj
                        sh_f.MS1.Col = 0
                        t00_ = sh_f.MS1.Text
                        If nkif(IshFTable(i_jj), 36) <= 0 Then
                            GoTo 4302
                        Else
                            If i_jj = ivibor1 Then GoTo 4302
                        End If
                        'Проверяем свайное поле в расчете осадки  и условном фунтаменте
                        sh_f.MS1.Col = 1
                        If sh_f.MS1.Text = "" Or sh_f.MS1.Text = "*" Then GoTo 4302
                        sh_bt.MS1.Row = Val(sh_f.MS1.Text)
                        sh_bt.MS1.Col = 1
                        CenterX = Val(sh_bt.MS1.Text)
                        sh_bt.MS1.Col = 2
                        CenterY = Val(sh_bt.MS1.Text)
                        sh_bt.MS1.Col = 4
                        AngleNaL = 0
                        AngleNaL = Val(sh_bt.MS1.Text)
                        sh_f.MS1.Col = 2
                        ixi = Val(sh_f.MS1.Text)
                        sh_f.MS1.Col = 3
                        iyi = Val(sh_f.MS1.Text)
                        If AngleNaL <> 0 Then
                            iparr(0) = New System.Drawing.Point(CenterX + ixi, CenterY + iyi)
                            BugpCount = 1
                            BugpFlag = True
                            BugpyFlag = True
                            Call ugol_povorot()
                            BugpyFlag = False
                            ixi = iparr(0).X
                            iyi = iparr(0).Y
                        Else
                            ixi = ixi + CenterX
                            iyi = iyi + CenterY
                        End If
                        ' Offsets are again taken from the current pile's position computed before
                        ' the first loop.
                        dxi = ixi - ixic
                        dyi = iyi - iyic
                        sr = Math.Sqrt(dxi ^ 2 + dyi ^ 2)
                        'Отбрасываем условный фундамент на менее чем 1*диаметр сваи
                        If os.Option5(0).Checked Then
                            If sr > nos_hc * 1000 * Val(os.Text6(0).Text) Then GoTo 4302
                        End If
                        'Отбрасываем условный фундамент на менее чем длина свайного поля
                        If os.Option5(1).Checked Then
                            If sr > (_grillageDepth + _grillageLength) * 1000 * Val(os.Text6(1).Text) Then GoTo 4302
                        End If
                        'Отбрасываем условный фундамент на менее чем 1 метра
                        If os.Option5(2).Checked Then
                            If sr > 1000 * Val(os.Text6(2).Text) Then GoTo 4302
                        End If

                        ' These records end with the marker 'Р'. When both rows share the same
                        ' column 0 text, the current row's sizes are reused for the other pile.
                        b_qp_otr = True
                        t = t & "1" & s2
                        t = t & Format(nkif(PileGrid.Row, 37) * 1000, "0") & s2
                        t = t & Format(nkif(PileGrid.Row, 38) * 1000, "0") & s2
                        If t0_ <> t00_ Then
                            t = t & Format(nkif(IshFTable(i_jj), 37) * 1000, "0") & s2
                            t = t & Format(nkif(IshFTable(i_jj), 38) * 1000, "0") & s2
                        Else
                            t = t & Format(nkif(PileGrid.Row, 37) * 1000, "0") & s2
                            t = t & Format(nkif(PileGrid.Row, 38) * 1000, "0") & s2
                        End If
                        t = t & Format(dxi, "0") & s2

                        t = t & Format(dyi, "0") & s2
                        ' ipris1 is set and priss1 is called before SdlSegmentThree enters the
                        ' level term of this record.
                        ipris1 = i_jj
                        Call priss1()
                        'осадка от усадки набухания из передаточной строки оценка грунтов
                        t = t & Format(1000 * (Val(sros(IshFTable(i_jj), 5)) - Val(sros(IshFTable(i_jj), 32)) - Val(SdlSegmentThree) - (Val(Text2(48).Text) - Val(Text2(10).Text) - _grillageLength)), "0") & s2
                        'Осадка условного фундамента Sf
                        qqqqq = nkif(IshFTable(i_jj), 36)
                        t = t & Format(qqqqq, "0.0##") & s2
                        'Крен условного фундамента fi
                        t = t & Format(nkif(IshFTable(i_jj), 35), "0.0##") & s2
                        t = t & "Р" & s2
4302:
                    Next i_jj
                    ' Restoring the saved rows leaves sh_f and sh_bt where the rest of the form
                    ' expects them.
                    sh_f.MS1.Row = ki1
                    sh_bt.MS1.Row = ki2
                    ' A single '0' closes the influence part when no record passed the filters.
                    ' The same '0' is sent when the block does not run at all.
                    If Not b_qp_otr Then t = t & "0" & s2
                    GoTo 19
                End If
4585:
                t = t & "0" & s2
19:
                ' izn is the index of the pile whose coorp load exactly equals nmaxos; with
                ' several matches the last one wins. With no match, the whole SV_SV part is left
                ' out.
                izn = 0
                For i_sxs = 1 To iksvcoor
                    If nmaxos = coorp(i_sxs) Then izn = i_sxs
                Next i_sxs
                If izn <> 0 Then
                    t = t & "SV_SV" & s2
                    ' For every other pile with a positive load, the request gets its distance to
                    ' pile izn and its load with the same friction add-on rule as the main pile.
                    ' Offsets 0.9 and 1.2 give 1.5.
                    For i_sxs = 1 To iksvcoor
                        If i_sxs = izn Then GoTo 3498
                        If coorp(i_sxs) <= 0 Then GoTo 3498
                        xi = Math.Abs(coorx1(izn) - coorx1(i_sxs))
                        yi = Math.Abs(coory1(izn) - coory1(i_sxs))
                        rij = Math.Sqrt(xi ^ 2 + yi ^ 2)
                        t = t & Format(rij, "0.0##") & s2
                        If os.CheckBox6.Checked Then
                            t = t & Format(coorp(i_sxs) + fpn + Val(kombi.Text2.Text) + Abs(FiOtr) + nmaxos_otr, "0.0##") & s2
                        End If
                        If os.CheckBox8.Checked And DrivenPileItem.Checked Then
                            t = t & Format(coorp(i_sxs) + (fpn + Val(kombi.Text2.Text) + Abs(FiOtr)) / 4 + nmaxos_otr, "0.0##") & s2
                        End If
                        If os.CheckBox8.Checked And BoredPileItem.Checked Then
                            t = t & Format(coorp(i_sxs) + (fpn + Val(kombi.Text2.Text) + Abs(FiOtr)) / 2 + nmaxos_otr, "0.0##") & s2
                        End If
                        If os.CheckBox8.Checked = False And os.CheckBox6.Checked = False Then
                            t = t & Format(coorp(i_sxs) + nmaxos_otr, "0.0##") & s2
                        End If
3498:
                        If i_sxs + 1 = izn Then i_sxs = i_sxs + 1
                    Next i_sxs
                End If
                ' The tail after the h_333 tag carries the foundation depth, i_otch_os, p1, p2,
                ' flags and levels. It ends with r1g, s1_reg and the temporary folder.
                t = t & "h_333" & s2
                t = t & Str(_foundationDepth) & s2
                t = t & Str(i_otch_os) & s2
                t = t & Str(p1) & s2
                t = t & Str(p2) & s2
                ' This flag is 1 only when os.Check7 is ticked and os.Option4 is not.
                If os.Check7.Checked = True And os.Option4.Checked = False Then
                    t = t & "1" & s2
                Else
                    t = t & "0" & s2
                End If
                ' The natural pressure at the grillage base, hage2·w2_, is sent here.
                t = t & Format(Val(hage2) * Val(w2_), "0.0##") & s2
                i_17_01_2012 = 0
                ' These fields count the os.ms1 rows whose column 3 text after '/' is sent: Rows -
                ' 2 when ioss_ms is 0, and iunos when ioss_ms is 1. Example: 12 rows and iunos 2
                ' give i_17_01_2012 = 8, so 2 rows are sent.
                If ioss_ms > 0 Then i_17_01_2012 = os.ms1.Rows - 2 - ioss_ms + 1 - iunos
                t = t & Str(os.ms1.Rows - 2 - i_17_01_2012) & s2
                os.ms1.Col = 3
                For i_os = 1 To os.ms1.Rows - 2 - i_17_01_2012
                    os.ms1.Row = i_os
                    ' Rows whose column 3 has no '/' send '0' in that place.
                    If InStr(1, os.ms1.Text, "/") < 1 Then

                    Else
                        t = t & Strings.Right(os.ms1.Text, Len(os.ms1.Text) - InStr(1, os.ms1.Text, "/")) & s2
                    End If
                    If InStr(1, os.ms1.Text, "/") > 0 Then
                    Else
                        t = t & "0" & s2
                    End If
                Next i_os
                t = t & sros(PileGrid.Row, 141) & s2
                t = t & sros(PileGrid.Row, 143) & s2
                ' sros column 148 chooses the level form. '1' sends minus 1000·(Text9 + column
                ' 149), rounded; any other value sends 1000·(Text2(48) - Text2(10) - column 144)
                ' via Str.
                If sros(PileGrid.Row, 148) = "1" Then
                    t = t & Format(-1000 * (Val(BoreholeForm.Text9.Text) + Val(sros(PileGrid.Row, 149))), "0") & s2
                Else
                    t = t & Str(1000 * (Val(_Text2_48.Text) - Val(_Text2_10.Text) - Val(sros(PileGrid.Row, 144)))) & s2
                End If
                t = t & sros(PileGrid.Row, 145) & s2
                t = t & sros(PileGrid.Row, 146) & s2
                t = t & sros(PileGrid.Row, 147) & s2

                ' The jjjjj flag from the MS7 column 20 scan goes out here.
                If jjjjj = True Then
                    t = t & "1" & s2
                Else
                    t = t & "0" & s2
                End If
                ' r1g and s1_reg already end with '|', so they are appended without a separator.
                t = t & r1g
                t = t & s1_reg
                If ioss_ts = 1 Then t = t & "1" & s2 Else t = t & "0" & s2
                t = t & Str(1000 * (Val(_Text2_48.Text) - Val(_Text2_10.Text) - Val(sros(PileGrid.Row, 151)))) & s2
                t = t & sros(PileGrid.Row, 150) & s2

                'Проверяем, если свая "раскосная" то
                If b_rasosa = True Then
                    t = t & "1" & s2
                Else
                    t = t & "0" & s2
                End If
                If os.CheckBox9.Checked = True Then
                    t = t & "1" & s2
                Else
                    t = t & "0" & s2
                End If
                If Module1.WrIndex = 20 Then
                    t = t & "1" & s2
                Else
                    t = t & "0" & s2
                End If
                t = t & stempdir_ & s2
                If os.CheckBox10.Checked = True Then
                    t = t & "1" & s2
                Else
                    t = t & "0" & s2
                End If
                ' s2 now holds the request exactly as sent, so the wait loop below can tell when t
                ' has been replaced by the reply.
                s2 = t
                t1 = s2
                ' SoilWeightForm.Text10 shows the request for the selected variant, or for each
                ' variant in turn when ivibor is -1.
                If ivi_ = ivi1_ + ivibor - 1 Or ivibor = -1 Then
                    SoilWeightForm.Text10.Text = t1
                End If
                ' Any old reply file os_tr_xxx is deleted before sending.
                On Error GoTo 8383
                hssrslss = -1000
                ' If FileLen fails, hssrslss stays -1000, so the error handler passes over a
                ' missing file without prompting.
                hssrslss = FileLen(stempdir_ & "os_tr_xxx")
                Kill(stempdir_ & "os_tr_xxx")
                ' With m_astra ticked, the request is written to the file astra_os. Write encloses
                ' the string in double quotes, and errors here are not trapped.
                If m_astra.Checked Then
                    On Error GoTo 0

                    FileOpen(55, stempdir_ & "astra_os", OpenMode.Output)
                    Write(55, t)
                    FileClose(55)
                Else
                    ' Otherwise the window is found by its title and its child window titled
                    ' "123"; the request is sent to that child as message 12 with its length.
                    On Error GoTo 202
                    RET = 0 : HwndChild = 0
                    RET = FindWindow(vbNullString, "Zenmetro_os_xxx_r")
                    If RET <> 0 Then
                        HwndChild = FindWindowEx(CInt(RET), 0, vbNullString, "123")
                        If HwndChild <> 0 Then
                            pp1 = SendMessageSTRING(CInt(HwndChild), 12, Len(t), t)
                        End If
                    End If
                    ' A missing window or child tells the user, clears _osState, disables erfeh1
                    ' and ends the pass.
                    If HwndChild = 0 Then
                        MsgBox("Ошибка вычислений. Потеряна связь с модулем раcчета осадки.", vbCritical, "Расчет")
                        _osState = 0
                        erfeh1.Enabled = False
                        GoTo 7899
                    End If
                End If
345:
                ' If a read of the reply file fails, file 1 is closed and control returns to the
                ' wait loop.
                On Error GoTo 8384
                GoTo 8493
8384:
                FileClose(1)
                Resume 8585
8493:
                ' os.Timer1 is started with a 10-second interval just before the wait.
                os.Timer1.Interval = 10000
                os.Timer1.Enabled = True
8585:
                ' The reply is polled while os.Timer1 stays enabled. A successful read of
                ' os_tr_xxx replaces t with the reply and leaves the loop; the loop ends with no
                ' reply only once the timer is no longer enabled.
                Do While os.Timer1.Enabled = True
                    Application.DoEvents()
                    If s2 <> t Then Exit Do
                    hssrslss = FileLen(stempdir_ & "os_tr_xxx")
                    FileOpen(1, stempdir_ & "os_tr_xxx", OpenMode.Input)
                    Input(1, s2)
                    t = s2
                    FileClose(1)
                    Exit Do
                Loop
888:
                On Error GoTo 44
                Form5.Text1.Text = "123"
                ' A still-enabled timer means the reply arrived, so the timer is disabled and the
                ' reply is parsed. A disabled timer means no reply: the user is told and the
                ' method returns without ttt900.
                If os.Timer1.Enabled = True Then
                    os.Timer1.Enabled = False
                    p_ = 1
                    ' The first 13 '|'-separated fields are copied into ts1..ts5 and tt8..tt16.
                    ' Each field is gathered one character at a time up to the next '|', and p_
                    ' then moves past it. A last field without '|' runs to the end of the text.
                    For i_ = 1 To 13
                        s2 = ""
                        For r = p_ To Len(t)
                            s2 = s2 & Mid(t, r, 1)
                            If Strings.Right(s2, 1) = "|" Then
                                s2 = Strings.Left(s2, Len(s2) - 1)
                                Exit For
                            End If
                        Next
                        p_ = r + 1
                        If i_ = 1 Then ts1 = s2
                        If i_ = 2 Then ts2 = s2
                        If i_ = 3 Then ts3 = s2
                        If i_ = 4 Then ts4 = s2
                        If i_ = 5 Then ts5 = s2
                        If i_ = 6 Then tt8 = s2
                        If i_ = 7 Then tt9 = s2
                        If i_ = 8 Then tt10 = s2
                        If i_ = 9 Then tt11 = s2
                        If i_ = 10 Then tt13 = s2
                        If i_ = 11 Then tt14 = s2
                        If i_ = 12 Then tt15 = s2
                        If i_ = 13 Then tt16 = s2
                        s2 = ""
                    Next
                    fosf31_ = Val(ts1)
                    ' Val reads only '.' as the decimal point, so a comma in a reply field is
                    ' replaced first. Only the first comma in each field is replaced.
                    i_zap = InStr(1, tt14, ",", 1)
                    If i_zap > 0 Then
                        tt14 = Strings.Left(tt14, i_zap - 1) & "." & Strings.Right(tt14, Len(tt14) - i_zap)
                    End If
                    i_zap = InStr(1, tt15, ",", 1)
                    If i_zap > 0 Then
                        tt15 = Strings.Left(tt15, i_zap - 1) & "." & Strings.Right(tt15, Len(tt15) - i_zap)
                    End If

                    ' On pass 2, a non-negative settlement gains the shrinkage value tt14 and
                    ' loses the heave value tt15, according to sros column 142 ('1' shrinkage, '2'
                    ' heave, '3' both). Example for '3': 40 + 6 - 3 = 43 mm.
                    If i_k = 2 Then
                        If fosf31_ >= 0 Then
                            If sros(PileGrid.Row, 142) = "1" Or sros(PileGrid.Row, 142) = "3" Then fosf31_ = fosf31_ + Val(tt14)
                            If sros(PileGrid.Row, 142) = "2" Or sros(PileGrid.Row, 142) = "3" Then fosf31_ = fosf31_ - Val(tt15) Else GoTo 6328
                        End If
                        ' The negative results -1 to -4, -10, -20 and -30 are moved to -1000xx
                        ' values. The report tests for exactly these values to print its
                        ' input-data error line.
                        If fosf31_ = -1 Then fosf31_ = -100001
                        If fosf31_ = -2 Then fosf31_ = -100002
                        If fosf31_ = -3 Then fosf31_ = -100003
                        If fosf31_ = -4 Then fosf31_ = -100004
                        If fosf31_ = -10 Then fosf31_ = -100010
                        If fosf31_ = -20 Then fosf31_ = -100020
                        If fosf31_ = -30 Then fosf31_ = -100030
6328:
                    End If
                    i_zap = InStr(1, tt16, ",", 1)
                    If i_zap > 0 Then
                        tt16 = Strings.Left(tt16, i_zap - 1) & "." & Strings.Right(tt16, Len(tt16) - i_zap)
                    End If
                    ' Reply fields: ts1 settlement, ts2 and ts3 tilts, ts4 the mean unit weight
                    ' that becomes fmg in the next stress pass, and ts5 and tt8 the footing sides.
                    ' Also tt9 compressible depth, tt10 _slopeHeight, tt11 the new fpn, tt13 fhsl_
                    ' and tt16 SwellHgl.
                    SwellHgl = Val(tt16)
                    _slopeHeight = Val(tt10)
                    fosf34_ = Val(ts4)
                    fosf35_ = Val(tt9)
                    fhc_ = Val(tt9)
                    fosf33_ = Val(ts2)
                    fosf32_ = Val(ts3)
                    ' The sides come back in the order they were sent, so iiiiii swaps them back
                    ' to X in fhc_ini and Y in fhc_ini_. nos_x and nos_y then keep them.
                    If iiiiii = 0 Then
                        fhc_ini_ = Val(ts5)
                        fhc_ini = Val(tt8)
                    Else
                        fhc_ini_ = Val(tt8)
                        fhc_ini = Val(ts5)
                    End If

                    nos_x = fhc_ini
                    nos_y = fhc_ini_

                    i_zap = InStr(1, tt10, ",", 1)
                    If i_zap > 0 Then
                        tt10 = Strings.Left(tt10, i_zap - 1) & "." & Strings.Right(tt10, Len(tt10) - i_zap)
                    End If
                    _slopeHeight = Val(tt10)
                    i_zap = InStr(1, tt11, ",", 1)
                    If i_zap > 0 Then
                        tt11 = Strings.Left(tt11, i_zap - 1) & "." & Strings.Right(tt11, Len(tt11) - i_zap)
                    End If
                    ' fpn is replaced by the module's value, so later passes use it in their
                    ' friction terms.
                    fpn = Val(tt11)
                    i_zap = InStr(1, tt13, ",", 1)

                    If i_zap > 0 Then
                        tt13 = Strings.Left(tt13, i_zap - 1) & "." & Strings.Right(tt13, Len(tt13) - i_zap)
                    End If
                    fhsl_ = Val(tt13)
                    ' fhsl_ of -40 sets info3 to 1 unless it is already 2, and -50 sets it to 2.
                    If fhsl_ = -40 And info3 <> 2 Then
                        info3 = 1
                    End If
                    If fhsl_ = -50 Then info3 = 2
                    ' With ipz = 1, the results are zeroed and the whole method ends after this
                    ' first reply, with no report and no ttt900.
                    If ipz = 1 Then
                        _settlement = 0
                        t33_ = 0
                        fosf33_ = 0
                        fosf32_ = 0
                        fosf31_ = 0
                        ncry = 0
                        _tiltMomentX = 0
                        Exit Sub
                    End If
                    ivi_ = ivi_
                    ' The two tilts are exchanged in the same cases where X was sent first (iiiiii
                    ' = 1), so fosf32_ and fosf33_ again refer to X and Y.
                    If i_k = 2 Then
                        If fhc_ini_ < fhc_ini Then
                            t33_ = fosf33_
                            fosf33_ = fosf32_
                            fosf32_ = t33_
                        End If
                        If fhc_ini_ = fhc_ini Then
                            If qm1_1 > qm2_1 Then
                                t33_ = fosf33_
                                fosf33_ = fosf32_
                                fosf32_ = t33_
                            End If
                            If qm1_1 = qm2_1 Then
                                t33_ = fosf33_
                                fosf33_ = fosf32_
                                fosf32_ = t33_
                            End If
                        End If
                    End If
                    ' The pass's reply becomes the results that the report and the extremes below read.
                    fosf31 = fosf31_ : fosf32 = fosf32_ : fosf33 = fosf33_ : fosf34 = fosf34_ : fosf35 = fosf35_
                    'Рисуем картинки условного фундамента и деформации сваи

                    If i_k = 2 Then tutu1()
                    ' The menu item is enabled only for a reply with two non-zero sides. Zero
                    ' sides also force i_k to 2, so no further pass runs for this variant.
                    Form3.ConditionalFoundationItem.Enabled = True
                    If fhc_ini_ = 0 Or fhc_ini = 0 Then
                        Form3.ConditionalFoundationItem.Enabled = False
                        i_k = 2
                    End If
                    ' Pass 1 ends here, having stored the reply for the stress pass.
                    If i_k = 1 Then GoTo 7899

                    'Вывод данных по осадке в текстовом виде
                    If ivi_ = ivi1_ + ivibor - 1 Or ivibor = -1 Then
                        ' The settlement text is added only for the selected variant, and only
                        ' with os.Check2, the report and two valid sides.
                        If os.Check2.CheckState = CheckState.Checked And Check1.CheckState = CheckState.Checked And i_k = 2 And fhc_ini_ > 0 And fhc_ini > 0 Then
                            ' HChangeIndex chooses whether the mean weight is described from the
                            ' borehole mouth or from the grillage base.
                            If HChangeIndex = 0 Then
                                s$ = s$ & "Средневзвешенное значение объемного веса грунта от отметки устья " & vbCrLf
                                s$ = s$ & "скважины до отметки низа свай Yч = : " & Format(Val(w1_), "0.0##") & "т/м3" & vbCrLf
                                s$ = s$ & "Высота грунтовых слоев от отметки устья " & vbCrLf
                                s$ = s$ & "скважины до отметки низа свай hч = : " & Format(Val(hage), "0.0##") & "м" & vbCrLf
                            Else
                                'иначе по новой версии с 02072018
                                s$ = s$ & "Средневзвешенное значение объемного веса грунта от отметки " & vbCrLf
                                s$ = s$ & "подошвы ростверка до отметки низа свай Yч = : " & Format(Val(w1_), "0.0##") & "т/м3" & vbCrLf
                                s$ = s$ & "Высота грунтовых слоев от отметки подошвы ростверка" & vbCrLf
                                s$ = s$ & "до отметки низа свай hч = : " & Format(Val(hage), "0.0##") & "м" & vbCrLf
                            End If
                            s$ = s$ & "Бытовое давление на отметке подошвы ростверка Gzg1,0 = " & Format(Val(hage2) * Val(w2_), "0.0##") & "т/м2" & vbCrLf
                            s$ = s$ & "Бытовое давление на отметке подошвы условного фундамента Gzg,0 = Yч*hч" & w_gr1$ & " = " & Format(Val(hage) * Val(w1_) + Val(ig1), "0.0##") & "т/м2" & vbCrLf
                            If t3 >= 0 And t4 >= 0 Then
                                s$ = s$ & "Дополнительное давление на отметке подошвы условного фундамента Gzp,0 = G,ср - Gzg,0 = " & Format(qg_ch - Val(hage) * Val(w1_) - Val(ig1), "0.0##") & "т/м2" & vbCrLf & vbCrLf
                            End If
                            If Val(ts1) >= 0 Then
                                s$ = s$ & "Осадка фундамента: " & Format(Val(ts1), "0.0") & "мм" & vbCrLf
                                If sros(PileGrid.Row, 142) = "1" Or sros(PileGrid.Row, 142) = "3" And Val(tt14) <> 0 Then s$ = s$ & "В том числе осадка от усадки набухающего грунта: " & Format(Val(tt14), "0.0") & "мм" & vbCrLf
                                If sros(PileGrid.Row, 142) = "2" Or sros(PileGrid.Row, 142) = "3" And Val(tt15) <> 0 Then s$ = s$ & "В том числе подъем основания от набухания: " & Format(Val(tt15), "0.0") & "мм" & vbCrLf
                            End If
                            If Val(tt14) <> 0 Then
                                If sros(PileGrid.Row, 142) = "0" Or sros(PileGrid.Row, 142) = "2" And Val(tt14) <> 0 Then s$ = s$ & "Осадка от усадки набухающего грунта:  " & Format(Val(tt14), "0.0") & "мм" & vbCrLf
                            End If
                            If Val(tt15) <> 0 Then
                                If sros(PileGrid.Row, 142) = "0" Or sros(PileGrid.Row, 142) = "1" And Val(tt15) <> 0 Then s$ = s$ & "Подъем основания от набухания: " & Format(Val(tt15), "0.0") & "мм" & vbCrLf

                            End If
                            ' This prints the input-data error line when the settlement is one of
                            ' the -1000xx values produced above.
                            If fosf31 < 0 And (fosf31_ = -100001 Or fosf31_ = -100002 Or fosf31_ = -100003 Or fosf31_ = -100004 Or fosf31_ = -100010 Or fosf31_ = -100020 Or fosf31_ = -100030) Then
                                s$ = s$ & "Осадка фундамента: ошибка в исходных данных" & vbCrLf
                            End If
                            ' The compressible depth is reported only when it is positive and no
                            ' failure code is set.
                            If Val(tt9) > 0 And _bearingCheckCode >= 0 Then s$ = s$ & "Сжимаемая толща от подошвы условного фундамента Hс = " & Format(Val(tt9), "0.0##") & "м" & vbCrLf
                        End If

                        If os.Check1.CheckState = CheckState.Checked And Check1.CheckState = CheckState.Checked And i_k = 2 And fhc_ini_ > 0 And fhc_ini > 0 And Val(ts1) >= 0 Then
                            s$ = s$ & "Крен фундамента вдоль стороны X: " & Format(fosf32_, "0.000##") & vbCrLf & vbCrLf
                            s$ = s$ & "Крен фундамента вдоль стороны Y: " & Format(fosf33_, "0.000##") & vbCrLf & vbCrLf
                        Else
                            If Check1.CheckState = CheckState.Checked And i_k = 2 Then
                                s$ = s$ & vbCrLf
                            End If
                        End If
                    End If
5533:
                    ' Extremes over the variants: a settlement at or below -2 is kept as it is and
                    ' skips the update. Any other negative result replaces the running value.
                    ' Otherwise _settlement and nos_hc keep their maxima and this pass's stresses
                    ' are stored.
                    If os.Check2.CheckState = CheckState.Checked And i_k = 2 Then
                        'Вычисление экстремальных значений
                        'Вычисление максимальной осадки
                        If _settlement <= -2 Then
                            GoTo 5644
                        Else
                            If fosf31 < 0 Then
                                _settlement = fosf31
                            Else
                                If _settlement < fosf31 Then _settlement = fosf31
                                If nos_hc < fosf35 Then nos_hc = fosf35
                                If fhc_ini_ > 0 And fhc_ini > 0 And fosf31 >= 0 Then
                                    _averageStress = qg_ch
                                    ngug = t7
                                    _maxStressX = t9
                                    _maxStressY = t11
                                    ' A zero _bearingCheckCode is replaced by the resistance that
                                    ' was used, so a positive code means the checks passed.
                                    If _bearingCheckCode = 0 Then _bearingCheckCode = _groundResistance
                                End If
                            End If
                        End If
                    End If
                Else
                    ' This branch runs when the timer stopped before a reply file could be read.
                    MsgBox("Не получен ответ от расчетного модуля!", vbCritical, "Расчет осадки и крена")
                    _osState = 0
                    erfeh1.Enabled = False
                    GoTo 78997
                End If
5644:
                'Определение максимального крена ростверкового фундамента
                If os.Check1.CheckState = CheckState.Checked And _tiltMomentX < fosf32 And i_k = 2 Then
                    ' ncry is raised only in passes where fosf32 exceeds _tiltMomentX, and in no
                    ' pass once _settlement is -2.
                    If _settlement <> -2 Then
                        If ncry < fosf33 Then ncry = fosf33
                        If _tiltMomentX < fosf32 Then _tiltMomentX = fosf32
                    End If
                End If
6699:
                ' Report output on pass 2 with Check1, reached also after a failed check. Any old
                ' result file is deleted, with errors ignored, and s$ goes into Rb3.
                If i_k = 2 And Check1.CheckState = CheckState.Checked Then
                    On Error GoTo 6
                    Kill(stempdir_ & "usl$_zenmetro_system.rrr")

                    On Error GoTo 44
                    'Вывод данных по осадке условного фундамента в окно Form1.rb
                    Rb3.Text = s$
                    'Изменение шрифтов

                    For i_y = 1 To Len(Rb3.Text)
                        ' Only the first '<<...>>' heading is set bold in a fixed colour, because
                        ' the loop exits after one match. Everything after it is reset to black,
                        ' regular.
                        r1 = InStr(i_y, Rb3.Text, "<<", 1)
                        r2 = InStr(r1 + 1, Rb3.Text, ">>", 1)
                        If r1 = 0 Then Exit For
                        Rb3.SelectionStart = r1 - 1
                        Rb3.SelectionLength = r2 - r1 + 3
                        Rb3.SelectionColor = System.Drawing.ColorTranslator.FromOle(&HC000C0)
                        Rb3.SelectionFont = FontChangeBold(Rb3.SelectionFont, True)
                        i_y = r2
                        Exit For
                    Next i_y
                    Rb3.SelectionStart = r2 + 1
                    Rb3.SelectionLength = Len(Rb3.Text) - r2
                    Rb3.SelectionColor = System.Drawing.Color.Black
                    Rb3.SelectionFont = FontChangeBold(Rb3.SelectionFont, False)

                    ' Every occurrence of each failure phrase is coloured red and bold. The search
                    ' restarts one character after each match until none is left.
                    For i_ = 1 To 8
                        p = 1
                        If i_ = 1 Then sss$ = "условие не выполняется"
                        If i_ = 2 Then sss$ = "проверка не выполняется"
                        If i_ = 4 Then sss$ = "Требование не выполняется Gmax > 1.5*Rгр"
                        If i_ = 5 Then sss$ = "Требование не выполняется Gmax,x > 1.2*Rгр"
                        If i_ = 6 Then sss$ = "Требование не выполняется Gmax,y > 1.2*Rгр"
                        If i_ = 7 Then sss$ = "Требование не выполняется G,ср > Rгр"
                        If i_ = 8 Then sss$ = "Требование не выполняется G,ср > Rгр"
46:
                        r1 = InStr(p, Rb3.Text, sss$, 1)
                        If r1 > 0 Then
                            Rb3.SelectionStart = r1 - 1
                            Rb3.SelectionLength = Len(sss$)
                            Rb3.SelectionColor = Color.Red
                            Rb3.SelectionFont = FontChangeBold(Rb3.SelectionFont, True)
                            p = r1 + 1
                            GoTo 46
                        End If
                    Next i_
                    iconver = 2
                    Call conver()
                    ' MS7 is copied into s_ms so it can be cut down for the pictures and then
                    ' restored in full.
                    ReDim s_ms(MS7.Rows - 1, MS7.Cols - 1)
                    For i_m = 0 To MS7.Rows - 1
                        For i = 0 To MS7.Cols - 1
                            MS7.Row = i_m
                            MS7.Col = i
                            s_ms(i_m, i) = MS7.Text
                        Next i
                    Next i_m
                    c = 1
                    niz = 6
                    ii_ = MS7.Cols
                    ' MS7 is narrowed to 12 columns before its picture is taken.
                    MS7.Cols = ii_ - niz
                    MS7.Cols = 12
                    On Error GoTo 658
                    GoTo 6588
658:
                    ' On a clipboard error the user is asked: Yes retries the failing statement,
                    ' No continues with the next one.
                    ret1 = MsgBox("Ошибка доступа к буферу обмена при формировании отчета. Повторить попытку ?", vbCritical + vbYesNo, "Расчет сваи по несущей срсобности")
                    If ret1 = vbYes Then Resume
                    Resume Next
6588:
                    ix_pic = MS7.Picture.Width
                    iy_pic = MS7.Picture.Height
                    coef_umen = 1
                    ' The picture is scaled to at most 650 pixels wide, keeping its proportions:
                    ' 975 × 300 becomes 650 × 200.
                    If ix_pic > 650 Then coef_umen = ix_pic / 650
                    ix_pic = ix_pic / coef_umen
                    iy_pic = iy_pic / coef_umen
                    Dim bmp111 As New Bitmap(ix_pic, iy_pic)
                    Dim graf111 As Graphics = Graphics.FromImage(bmp111)
                    graf111.DrawImage(MS7.Picture, _
                    New Rectangle(0, 0, ix_pic, iy_pic), _
                    New Rectangle(0, 0, MS7.Picture.Width, MS7.Picture.Height), _
                    GraphicsUnit.Pixel)
                    My.Computer.Clipboard.Clear()
                    My.Computer.Clipboard.SetImage(bmp111)
                    k_bufer = 0
                    ' If the clipboard does not report an image, it is set up to three more times,
                    ' and bufer is called on the third try.
                    Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                        My.Computer.Clipboard.SetImage(bmp111)
                        k_bufer = k_bufer + 1
                        If k_bufer = 3 Then Call bufer()
                    Loop

                    fndlz$ = "Таблица. Грунтовые слои от подошвы условного фундамента"
                    ' Message &H302 is sent to Rb3 with the caret just past the soil-layer table
                    ' heading and the picture on the clipboard. The clipboard is then cleared.
                    r1 = InStr(1, Rb3.Text, fndlz$)
                    If r1 <> 0 Then
                        If r1 > 0 Then Rb3.SelectionStart = Len(fndlz$) + r1 + 1

                        Rb3.SelectionLength = 0
                        If r1 > 0 Then SendMessage(Rb3.Handle.ToInt32(), &H302, 0, 0)
                        My.Computer.Clipboard.Clear()
                    End If
                    graf111.Dispose()
                    bmp111.Dispose()

659:
                    On Error GoTo 44
                    ' The second picture shows 10 columns. MS7 columns 1 to 9 receive s_ms columns
                    ' 12 to 17 and then 20 to 22, matching the new header.
                    MS7.FormatString = "№ [ ИГЭ ]                      |IL    |Плотность песчаных грунтов|Число пластич. Lp|Кф. пористости|Влажность (Sr)|Просадочность| Набухание (Esw) | Усадка (Esh) | Давление набухания (psw), т/м2"
                    MS7.Cols = 10
                    For i_m = 1 To MS7.Rows - 1
                        For i = 12 To 20
                            MS7.Row = i_m
                            MS7.Col = i - 11
                            If i >= 18 Then
                                MS7.Text = s_ms(i_m, 20 + i - 18)
                            Else
                                MS7.Text = s_ms(i_m, i)
                            End If
                        Next i
                    Next i_m

                    On Error GoTo 660
                    GoTo 6666
660:
                    ret1 = MsgBox("Ошибка доступа к буферу обмена при формировании отчета. Повторить попытку ?", vbCritical + vbYesNo, "Расчет сваи по несущей срсобности")
                    If ret1 = vbYes Then Resume
                    Resume Next
6666:
                    ix_pic = MS7.Picture.Width
                    iy_pic = MS7.Picture.Height
                    coef_umen = 1
                    If ix_pic > 650 Then coef_umen = ix_pic / 650
                    ix_pic = ix_pic / coef_umen
                    iy_pic = iy_pic / coef_umen
                    Dim bmp1111 As New Bitmap(ix_pic, iy_pic)
                    Dim graf1111 As Graphics = Graphics.FromImage(bmp1111)
                    graf1111.DrawImage(MS7.Picture, _
                    New Rectangle(0, 0, ix_pic, iy_pic), _
                    New Rectangle(0, 0, MS7.Picture.Width, MS7.Picture.Height), _
                    GraphicsUnit.Pixel)
                    My.Computer.Clipboard.Clear()
                    My.Computer.Clipboard.SetImage(bmp1111)
                    k_bufer = 0
                    Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                        My.Computer.Clipboard.SetImage(bmp1111)
                        k_bufer = k_bufer + 1
                        If k_bufer = 3 Then Call bufer()
                    Loop

                    fndlz$ = "Таблица. Грунтовые слои от подошвы условного фундамента"
                    r1 = InStr(1, Rb3.Text, fndlz$)
                    If r1 <> 0 Then
                        If r1 > 0 Then Rb3.SelectionStart = Len(fndlz$) + r1 + 1
                        Rb3.SelectionLength = 0
                        If r1 > 0 Then SendMessage(Rb3.Handle.ToInt32(), &H302, 0, 0)
                        My.Computer.Clipboard.Clear()
                    End If
                    graf1111.Dispose()
                    bmp1111.Dispose()
661:
                    On Error GoTo 44
                    ' The original column count, header and all cells are restored from s_ms
                    ' before graf1 runs.
                    MS7.Cols = ii_
                    MS7.FormatString = "№ [ ИГЭ ]                      |  h, м  |YII,т/м3|ФII,градус|СII,т/м2|Тип|YI,т/м3|ФI,градус|СI,т/м2|Rc,n, т/м2| Модуль E, т/м2| Крупность песчаных грунтов|IL    |Плотность песчаных грунтов|Число пластич. Lp|Кф. пористости|Влажность (Sr)|Просадочность|Льдистость (Ii)| T, градусы|Набухание, Esw"
                    For i_m = 0 To MS7.Rows - 1
                        For i = 0 To MS7.Cols - 1
                            MS7.Row = i_m
                            MS7.Col = i
                            MS7.Text = s_ms(i_m, i)
                        Next i
                    Next i_m
                    c = 0
                    Call graf1()
                    On Error GoTo 5
                    ' The report is saved to its result file in stempdir_, and Text14 records the
                    ' folder.
                    Rb3.SaveFile(stempdir_ & "usl$_zenmetro_system.rrr")
                    Text14.Text = stempdir_
                End If
7899:
            Next i_k
        Next ivi_
        ' ttt900 runs once, after all variants.
        Call ttt900()
78997:
        Exit Sub
44:
        ' Shared error exits: a calculation error and a lost module link both end the method, and
        ' the lost link also clears _osState and disables erfeh1. A failed delete of the old
        ' result file is ignored, and a failed save ends the method.
        MsgBox("Ошибка вычислений осадки. Проверьте правильность введенных исходных данных.", vbCritical, "Расчет")
        Exit Sub
202:
        MsgBox("Ошибка вычислений. Потеряна связь с модулем раcчета осадки и крена.", vbCritical, "Расчет")
        _osState = 0
        erfeh1.Enabled = False
        Exit Sub
6:
        Resume Next
5:
        MsgBox("Ошибка записи файла с результатами расчета условного фундамента.", vbCritical, "Расчет")
        Exit Sub
8383:
        ' Handler for deleting the old reply file. A missing file (hssrslss still -1000) is passed
        ' over, and error 55 shows a message and retries the delete.
        If hssrslss = -1000 Then Resume Next
        If Err.Number = 55 Then
            ret2 = MsgBox("Ошибка удаления файла " & stempdir_ & "os_tr_xxx. Файл открыт другим приложением.", vbExclamation, "Расчет осадки")
            Resume
        End If

        ' For other errors, a user without administrator rights is offered Kill_file.exe from
        ' stempdir_, started elevated on os_tr_xxx. The method waits for it to finish and then
        ' carries on after the failed statement.
        b_admin = IsAdministrator()
        If b_admin = False Then
            ret2 = MsgBox(Err.Description & " Ошибка удаления файла " & stempdir_ & "os_tr_xxx. Для расчета осадки запустить удаление файла с правами администратора ?", vbQuestion + vbYesNo, "Расчет осадки")
            If ret2 = 6 Then
                Dim pr As Process = Process.Start(New ProcessStartInfo() With {.FileName = stempdir_ & "Kill_file.exe", .Arguments = "os_tr_xxx", .Verb = "runas"})
                If pr IsNot Nothing Then pr.WaitForExit()
            End If
        End If

        Resume Next
    End Sub
End Class
