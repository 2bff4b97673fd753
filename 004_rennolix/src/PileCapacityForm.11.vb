Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class PileCapacityForm
    Inherits System.Windows.Forms.Form

    ' True while Command1_Click runs the common Fd/Fdu procedure for СП 24.13330.2021.
    Private _spCalc As Boolean

    ''' <summary>
    ''' Расчет по СП 24.13330.2021 (СП 25.13330.2020): раздел 7 СП сохраняет формулы и таблицы
    ''' раздела 4 СНиП 2.02.03-85 для Fd и Fdu, поэтому общий расчет Command1_Click выполняется
    ''' с коэффициентами СП (sessugl_sp, CalculateSpecialCoefficient) и заголовком отчета по СП.
    ''' </summary>
    Private Sub CalculatePileCapacity()
        _spCalc = True
        Command1_Click(Command1, New System.EventArgs())
        _spCalc = False
    End Sub

    Public Sub argreg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles argreg.Click
        ' Отрицательное трение по заданной глубине: доступны глубина учета и выбор значений fi.
        If argreg.Checked Then argreg.Checked = False Else argreg.Checked = True
        rgeg54.Checked = False
        argreg1.Checked = False
        argreg2.Checked = False
        MenuItem22.Enabled = argreg.Checked
        erffef.Enabled = argreg.Checked
        ererea.Enabled = argreg.Checked
        ererea1.Enabled = argreg.Checked
        ererea2.Enabled = argreg.Checked
        m_tolsh_podsip.Enabled = False
    End Sub

    Public Sub argreg1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles argreg1.Click
        ' Автоматический учет от подсыпки и слоя торфа: задается толщина подсыпки.
        If argreg1.Checked Then argreg1.Checked = False Else argreg1.Checked = True
        argreg.Checked = False
        rgeg54.Checked = False
        argreg2.Checked = False
        MenuItem22.Enabled = False
        erffef.Enabled = False
        ererea.Enabled = False
        ererea1.Enabled = False
        ererea2.Enabled = False
        m_tolsh_podsip.Enabled = argreg1.Checked
    End Sub

    Public Sub argreg2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles argreg2.Click
        ' Автоматический учет при расчете свайного куста (подсыпка и равномерная нагрузка).
        If argreg2.Checked Then argreg2.Checked = False Else argreg2.Checked = True
        argreg.Checked = False
        rgeg54.Checked = False
        argreg1.Checked = False
        MenuItem22.Enabled = False
        erffef.Enabled = False
        ererea.Enabled = False
        ererea1.Enabled = False
        ererea2.Enabled = False
        m_tolsh_podsip.Enabled = False
        If argreg2.Checked And os.Check2.CheckState = 0 Then
            MsgBox("Внимание! Не включен расчет осадки.", MsgBoxStyle.Critical, "Отрицательное трение")
            b_red_anser = True
        End If
        If argreg2.Checked And Check9.CheckState = 0 Then
            MsgBox("Внимание! Не включен расчет несущей способности сваи по грунту при расчете свайного куста.", MsgBoxStyle.Critical, "Отрицательное трение")
            b_red_anser = True
        End If
    End Sub

    ''' <summary>
    ''' Проверка исходных данных сваи и скважины перед расчетом; определяет глубину УГВ от головы
    ''' сваи (_groundwaterLevel, -1 при отсутствии грунтовых вод). Отказы оставляют код в info.
    ''' </summary>
    Private Sub prov_ugv()
        Dim i_r, i_c As Integer
        Dim n_top, n_ugv, n_head As Single
        _groundwaterLevel = -1
        If Option4.Checked Then
            If Combo1.SelectedIndex < 0 Then
                If irasfd = 0 Then MsgBox("Не задан тип буронабивной сваи.", MsgBoxStyle.Critical, "Ошибка")
                info = 4
                Exit Sub
            End If
            If Combo1.SelectedIndex >= 2 And (Combo2.SelectedIndex < 0 Or Combo3.SelectedIndex < 0) Then
                If irasfd = 0 Then MsgBox("Не задан способ бетонирования буронабивной сваи.", MsgBoxStyle.Critical, "Ошибка")
                info = 5
                Exit Sub
            End If
        End If
        If Option2.Checked And MenuItem10.Checked And Val(MenuItem13.Text) > (_designLoad - n_skvaj_Text10_Text) * 1000 - 1000 Then
            If irasfd = 0 Then MsgBox("Неверное значение глубины лидерной скважины.", MsgBoxStyle.Critical, "Лидерные скважины")
            info = 26
            Exit Sub
        End If
        ' Глубины (м от подошвы ростверка), по которым делятся слои: низ лидерной скважины (0 в
        ' меню - hсв-1м) и заданная глубина учета отрицательного трения (argreg). Зону от
        ' подсыпки и торфа (argreg1) задает otric_uchet позже.
        _hldrValue = 0
        If Option2.Checked And MenuItem10.Checked Then
            _hldrValue = Val(MenuItem13.Text) / 1000
            If _hldrValue = 0 Then _hldrValue = _designLoad - n_skvaj_Text10_Text - 1
        End If
        nhotri = 0
        If argreg.Checked Then nhotri = Val(MenuItem22.Text) / 1000
        ' Отметки скважины: столбец 1 - устье, столбец 2 - УГВ; голова сваи - низ ростверка.
        i_r = BoreholeForm.BoreholeGrid.Row
        i_c = BoreholeForm.BoreholeGrid.Col
        BoreholeForm.BoreholeGrid.Row = Combo9.SelectedIndex + 1
        BoreholeForm.BoreholeGrid.Col = 1
        n_top = Val(BoreholeForm.BoreholeGrid.Text)
        BoreholeForm.BoreholeGrid.Col = 2
        n_ugv = Val(BoreholeForm.BoreholeGrid.Text)
        BoreholeForm.BoreholeGrid.Row = i_r
        BoreholeForm.BoreholeGrid.Col = i_c
        n_head = Val(Text2(48).Text) + Val(BoreholeForm.Text1.Text) - Val(_hrText)
        If n_head - _designLoad > n_top Then
            If irasfd = 0 Then MsgBox("Низ свай выше устья скважины.", MsgBoxStyle.Critical, "Ошибка")
            info = 2
            Exit Sub
        End If
        If BoreholeForm.Check4.CheckState = CheckState.Checked Then
            _groundwaterLevel = n_head - n_ugv
            If _groundwaterLevel < 0 Then _groundwaterLevel = 0
        End If
    End Sub

    ''' <summary>
    ''' Yeq1 для пылевато-глинистых грунтов под нижним концом сваи по IL (столбец 12), по тем же
    ''' строкам таблицы, что и sessugl_sp. Оставляет MS7.Col = 12 для проверки IL > 0.5 у вызова.
    ''' </summary>
    Private Sub pses2()
        Dim b_bur As Boolean = Option4.Checked And Combo1.SelectedIndex >= 2
        Form1.MS7.Col = 12
        If Val(Form1.MS7.Text) < 0 Then
            If ises1 = 7 Then If b_bur Then _seismicFactor1 = 0.9 Else _seismicFactor1 = 0.95
            If ises1 = 8 Then If b_bur Then _seismicFactor1 = 0.8 Else _seismicFactor1 = 0.9
            If ises1 = 9 Then If b_bur Then _seismicFactor1 = 0.65 Else _seismicFactor1 = 0.85
        Else
            If ises1 = 7 Then If b_bur Then _seismicFactor1 = 0.8 Else _seismicFactor1 = 0.85
            If ises1 = 8 Then If b_bur Then _seismicFactor1 = 0.7 Else _seismicFactor1 = 0.8
            If ises1 = 9 Then If b_bur Then _seismicFactor1 = 0.6 Else _seismicFactor1 = 0.7
        End If
    End Sub

    ''' <summary>
    ''' R под нижним концом буровых (набивных) свай: пылевато-глинистые грунты по таблице 7
    ''' (NdsvTable5, IL между столбцами _iValue1 и _iValue2 с долей _i33Value), песчаные по
    ''' формуле (12) R = 0.75*a4*(a1*YI'*d + a2*a3*YI*h) с коэффициентами таблицы 6 (NdsvTable4).
    ''' </summary>
    Private Sub rasbur()
        Dim i As Short
        Dim n1, n2, nf, nd, nh, na1, na2, na3, na4 As Single
        If Not Option4.Checked Then Exit Sub
        nh = _hrValue
        If _pileIndex2 = 2 Then
            For i = 1 To 9
                If NdsvTable5(i + 1, 1) >= nh Then Exit For
            Next i
            If i > 9 Then i = 9
            nf = (nh - NdsvTable5(i, 1)) / (NdsvTable5(i + 1, 1) - NdsvTable5(i, 1))
            If nf < 0 Then nf = 0
            If nf > 1 Then nf = 1
            n1 = NdsvTable5(i, CInt(_iValue1)) + nf * (NdsvTable5(i + 1, CInt(_iValue1)) - NdsvTable5(i, CInt(_iValue1)))
            n2 = NdsvTable5(i, CInt(_iValue2)) + nf * (NdsvTable5(i + 1, CInt(_iValue2)) - NdsvTable5(i, CInt(_iValue2)))
            _kfValue = n1 + (n2 - n1) * _i33Value
            If irasfd = 0 Then ReportText = ReportText & "Для набивных и буровых свай по таблице 7 R = " & Format(_kfValue, "0.0##") & "т/м2" & NewLine
        Else
            nd = Val(Text2(3).Text) / 1000
            ' Столбцы 2..10 - ФI = 23..39 градусов через 2.
            nf = (_srfF1Value - 23) / 2
            If nf < 0 Then nf = 0
            If nf > 8 Then nf = 8
            i = Int(nf)
            If i > 7 Then i = 7
            nf = nf - i
            na1 = NdsvTable4(1, i + 2) + nf * (NdsvTable4(1, i + 3) - NdsvTable4(1, i + 2))
            na2 = NdsvTable4(2, i + 2) + nf * (NdsvTable4(2, i + 3) - NdsvTable4(2, i + 2))
            ' a3 по h/d в строках 3..12 (столбец 1 - h/d).
            n1 = 0
            If nd > 0 Then n1 = nh / nd
            Dim j As Short
            For j = 3 To 11
                If NdsvTable4(j + 1, 1) >= n1 Then Exit For
            Next j
            If j > 11 Then j = 11
            n2 = (n1 - NdsvTable4(j, 1)) / (NdsvTable4(j + 1, 1) - NdsvTable4(j, 1))
            If n2 < 0 Then n2 = 0
            If n2 > 1 Then n2 = 1
            na3 = (NdsvTable4(j, i + 2) + nf * (NdsvTable4(j, i + 3) - NdsvTable4(j, i + 2))) * (1 - n2) + (NdsvTable4(j + 1, i + 2) + nf * (NdsvTable4(j + 1, i + 3) - NdsvTable4(j + 1, i + 2))) * n2
            ' a4: строка 13 - d <= 0.8м, строка 14 - d = 4м.
            n2 = (nd - 0.8) / (4 - 0.8)
            If n2 < 0 Then n2 = 0
            If n2 > 1 Then n2 = 1
            na4 = (NdsvTable4(13, i + 2) + nf * (NdsvTable4(13, i + 3) - NdsvTable4(13, i + 2))) * (1 - n2) + (NdsvTable4(14, i + 2) + nf * (NdsvTable4(14, i + 3) - NdsvTable4(14, i + 2))) * n2
            _kfValue = 0.75 * na4 * (na1 * nsry_y1 * nd + na2 * na3 * nsry_y * nh)
            If irasfd = 0 Then
                ReportText = ReportText & "Для набивных и буровых свай в песчаных грунтах по формуле (12):" & NewLine
                ReportText = ReportText & "a1 = " & Format(na1, "0.0##") & ", a2 = " & Format(na2, "0.0##") & ", a3 = " & Format(na3, "0.0##") & ", a4 = " & Format(na4, "0.0##") & " (таблица 6)" & NewLine
                ReportText = ReportText & "R = 0.75*a4*(a1*YI'*d + a2*a3*YI*h) = " & Format(_kfValue, "0.0##") & "т/м2" & NewLine
            End If
        End If
    End Sub

    ''' <summary>
    ''' Один шаг эпюры _typeCode (0 Q, 1 M, 2 Q,eq, 3 M,eq) от глубины liepl (значение _xLength)
    ''' до liep (_xValue). Пока масштаб nxmas не найден (первый проход), ничего не рисуется.
    ''' </summary>
    Private Sub ris2()
        Dim g As Graphics
        Dim x0, y1, y2 As Single
        If nxmas <= 0 Then Exit Sub
        Select Case _typeCode
            Case 0 : g = Graf0
            Case 1 : g = Graf1
            Case 2 : g = Graf2
            Case Else : g = Graf3
        End Select
        x0 = _clientWidthPic2 / 2
        y1 = 30 + liepl * nymas
        y2 = 30 + liep * nymas
        g.DrawLine(_graphPen, x0 - _xLength * nxmas, y1, x0 - _xValue * nxmas, y2)
        g.DrawLine(_graphPen, x0, y2, x0 - _xValue * nxmas, y2)
    End Sub

    ''' <summary>
    ''' Момент заделки Mf при жестком сопряжении сваи с ростверком (Check4); при шарнирном Mf = 0.
    ''' Результат хранится для обычного (_mfOutValue) или особого (_mfEqValue) сочетания.
    ''' </summary>
    Private Sub mffff()
        Dim n_ei, n_l0 As Single
        _mfValue = 0
        If Check4.CheckState = Windows.Forms.CheckState.Checked Then
            n_ei = i_Text2_32_Text * _iValue
            n_l0 = Val(BoreholeForm.Text10.Text)
            If n_l0 = 0 Then
                _mfValue = -nemn * nqras / nemm
            Else
                _mfValue = -(nemn + n_l0 * nemm + n_l0 * n_l0 / 2 / n_ei) * nqras / (nemm + n_l0 / n_ei)
            End If
        End If
        If itypr = 0 Then _mfEqValue = _mfValue Else _mfOutValue = _mfValue
    End Sub

    ''' <summary>
    ''' Горизонтальное перемещение и угол поворота головы сваи (на уровне подошвы ростверка) по
    ''' U0 и W0 с учетом свободной длины L0.
    ''' </summary>
    Private Sub uuur()
        Dim n_ei, n_l0, n_m, n_up, n_wp As Single
        If Not (CalculationMode = 0 And irasfd = 0) Then Exit Sub
        n_ei = i_Text2_32_Text * _iValue
        n_l0 = Val(BoreholeForm.Text10.Text)
        n_m = nmras + _mfValue
        n_up = _uValue0 + _wValue0 * n_l0 + nqras * n_l0 ^ 3 / 3 / n_ei + n_m * n_l0 ^ 2 / 2 / n_ei
        n_wp = _wValue0 + nqras * n_l0 ^ 2 / 2 / n_ei + n_m * n_l0 / n_ei
        ReportText = ReportText & "Горизонтальное перемещение головы сваи:" & NewLine
        ReportText = ReportText & "Up = U0 + W0*L0 + Q" & _emText & "*L0^3/3/E/I + (M" & _emText & "+Mf)*L0^2/2/E/I = " & Format(n_up * 1000, "0.0#####") & "мм" & NewLine
        ReportText = ReportText & "Угол поворота головы сваи:" & NewLine
        ReportText = ReportText & "Wp = W0 + Q" & _emText & "*L0^2/2/E/I + (M" & _emText & "+Mf)*L0/E/I = " & Format(n_wp, "0.0#########") & "рад" & NewLine & NewLine
    End Sub

    ''' <summary>
    ''' Коэффициенты таблицы 4 приложения 1 на глубине nzpr_trans линейной интерполяцией между
    ''' строками i3_trans - 1 и i3_trans таблицы nabc.
    ''' </summary>
    Private Sub jjjj()
        Dim n As Single
        Dim i As Short = i3_trans
        n = (nzpr_trans - nabc(i - 1, 1)) / (nabc(i, 1) - nabc(i - 1, 1))
        na11_trans = nabc(i - 1, 2) + n * (nabc(i, 2) - nabc(i - 1, 2))
        nb11_trans = nabc(i - 1, 3) + n * (nabc(i, 3) - nabc(i - 1, 3))
        nc11_trans = nabc(i - 1, 4) + n * (nabc(i, 4) - nabc(i - 1, 4))
        nd11_trans = nabc(i - 1, 5) + n * (nabc(i, 5) - nabc(i - 1, 5))
        na13_trans = nabc(i - 1, 6) + n * (nabc(i, 6) - nabc(i - 1, 6))
        nb13_trans = nabc(i - 1, 7) + n * (nabc(i, 7) - nabc(i - 1, 7))
        nc13_trans = nabc(i - 1, 8) + n * (nabc(i, 8) - nabc(i - 1, 8))
        nd13_trans = nabc(i - 1, 9) + n * (nabc(i, 9) - nabc(i - 1, 9))
        na14_trans = nabc(i - 1, 10) + n * (nabc(i, 10) - nabc(i - 1, 10))
        nb14_trans = nabc(i - 1, 11) + n * (nabc(i, 11) - nabc(i - 1, 11))
        nc14_trans = nabc(i - 1, 12) + n * (nabc(i, 12) - nabc(i - 1, 12))
        nd14_trans = nabc(i - 1, 13) + n * (nabc(i, 13) - nabc(i - 1, 13))
    End Sub

    ''' <summary>
    ''' Таблицы СНиП 2.02.03-85 (кПа переводятся в т/м2): NdsvTable1/2 - таблица 1 (R, пески и
    ''' пылевато-глинистые), NdsvTable3 - таблица 2 (fi), NdsvTable4 - таблица 6 (a1..a4),
    ''' NdsvTable5 - таблица 7 (R буровых свай); nabc и nabc1 - таблицы 4 и 5 приложения 1,
    ''' вычисляемые по решению для сваи в упругой среде с коэффициентом постели K*z.
    ''' </summary>
    Private Sub ndsv_tabl()
        Const kpa As Single = 9.80665F
        Dim i, j As Short
        Dim h1() As Single = {3, 4, 5, 7, 10, 15, 20, 25, 30, 35}
        Dim r1(,) As Single = {{7500, 6600, 3100, 2000, 1100}, {8300, 6800, 3200, 2100, 1250}, {8800, 7000, 3400, 2200, 1300}, {9700, 7300, 3700, 2400, 1400}, {10500, 7700, 4000, 2600, 1500}, {11700, 8200, 4400, 2900, 1650}, {12600, 8500, 4800, 3200, 1800}, {13400, 9000, 5200, 3500, 1950}, {14200, 9500, 5600, 3800, 2100}, {15000, 10000, 6000, 4100, 2250}}
        Dim r2(,) As Single = {{7500, 4000, 3000, 2000, 1200, 1100, 600}, {8300, 5100, 3800, 2500, 1600, 1250, 700}, {8800, 6200, 4000, 2800, 2000, 1300, 800}, {9700, 6900, 4300, 3300, 2200, 1400, 850}, {10500, 7300, 5000, 3500, 2400, 1500, 900}, {11700, 7500, 5600, 4000, 2900, 1650, 1000}, {12600, 8500, 6200, 4500, 3200, 1800, 1100}, {13400, 9000, 6800, 5200, 3500, 1950, 1200}, {14200, 9500, 7400, 5600, 3800, 2100, 1300}, {15000, 10000, 8000, 6000, 4100, 2250, 1400}}
        Dim h3() As Single = {1, 2, 3, 4, 5, 6, 8, 10, 15, 20, 25, 30, 35}
        Dim f3(,) As Single = {{35, 23, 15, 12, 8, 4, 4, 3, 2}, {42, 30, 21, 17, 12, 7, 5, 4, 4}, {48, 35, 25, 20, 14, 8, 7, 6, 5}, {53, 38, 27, 22, 16, 9, 8, 7, 5}, {56, 40, 29, 24, 17, 10, 8, 7, 6}, {58, 42, 31, 25, 18, 10, 8, 7, 6}, {62, 44, 33, 26, 19, 10, 8, 7, 6}, {65, 46, 34, 27, 19, 10, 8, 7, 6}, {72, 51, 38, 28, 20, 11, 8, 7, 6}, {79, 56, 41, 30, 20, 12, 8, 7, 6}, {86, 61, 44, 32, 20, 12, 8, 7, 6}, {93, 66, 47, 34, 21, 12, 9, 8, 7}, {100, 70, 50, 36, 22, 13, 9, 8, 7}}
        Dim hd4() As Single = {4, 5, 7.5, 10, 12.5, 15, 17.5, 20, 22.5, 25}
        Dim a4(,) As Single = {{9.5, 12.6, 17.3, 24.4, 34.6, 48.6, 71.3, 108, 163}, {18.6, 24.8, 32.8, 45.5, 64, 87.6, 127, 185, 260}, {0.78, 0.79, 0.8, 0.82, 0.84, 0.85, 0.85, 0.86, 0.87}, {0.75, 0.76, 0.77, 0.79, 0.81, 0.82, 0.83, 0.84, 0.85}, {0.68, 0.7, 0.71, 0.74, 0.76, 0.78, 0.8, 0.82, 0.84}, {0.62, 0.65, 0.67, 0.7, 0.73, 0.75, 0.77, 0.79, 0.81}, {0.58, 0.61, 0.63, 0.67, 0.7, 0.73, 0.75, 0.78, 0.8}, {0.55, 0.58, 0.61, 0.65, 0.68, 0.71, 0.73, 0.76, 0.79}, {0.51, 0.55, 0.58, 0.62, 0.66, 0.69, 0.72, 0.75, 0.78}, {0.49, 0.53, 0.57, 0.61, 0.65, 0.68, 0.72, 0.75, 0.78}, {0.46, 0.51, 0.55, 0.6, 0.64, 0.67, 0.71, 0.74, 0.77}, {0.44, 0.49, 0.54, 0.59, 0.63, 0.67, 0.7, 0.74, 0.77}, {0.34, 0.31, 0.29, 0.27, 0.26, 0.25, 0.24, 0.23, 0.22}, {0.25, 0.24, 0.23, 0.22, 0.21, 0.2, 0.19, 0.18, 0.17}}
        Dim h5() As Single = {3, 5, 7, 10, 12, 15, 18, 20, 30, 40}
        Dim r5(,) As Single = {{850, 750, 650, 500, 400, 300, 250}, {1000, 850, 750, 650, 500, 400, 350}, {1150, 1000, 850, 750, 600, 500, 450}, {1350, 1200, 1050, 950, 800, 700, 600}, {1550, 1400, 1250, 1100, 950, 800, 700}, {1800, 1650, 1500, 1300, 1100, 1000, 800}, {2100, 1900, 1700, 1500, 1300, 1150, 950}, {2300, 2100, 1900, 1650, 1450, 1250, 1050}, {3300, 3000, 2600, 2300, 2000, 1250, 1050}, {4500, 4000, 3500, 3000, 2500, 1250, 1050}}
        For i = 1 To 10
            NdsvTable1(i, 1) = h1(i - 1) : NdsvTable2(i, 1) = h1(i - 1) : NdsvTable5(i, 1) = h5(i - 1)
            For j = 2 To 6 : NdsvTable1(i, j) = r1(i - 1, j - 2) / kpa : Next j
            For j = 2 To 8 : NdsvTable2(i, j) = r2(i - 1, j - 2) / kpa : NdsvTable5(i, j) = r5(i - 1, j - 2) / kpa : Next j
        Next i
        For j = 2 To 6 : NdsvTable1(0, j) = NdsvTable1(1, j) : Next j
        For j = 2 To 8 : NdsvTable2(0, j) = NdsvTable2(1, j) : NdsvTable5(0, j) = NdsvTable5(1, j) : Next j
        For i = 1 To 13
            NdsvTable3(i, 1) = h3(i - 1)
            For j = 2 To 10 : NdsvTable3(i, j) = f3(i - 1, j - 2) / kpa : Next j
        Next i
        For j = 2 To 10 : NdsvTable3(0, j) = NdsvTable3(1, j) : Next j
        For j = 2 To 10 : NdsvTable4(0, j) = 23 + (j - 2) * 2 : Next j
        For i = 1 To 14
            If i >= 3 And i <= 12 Then NdsvTable4(i, 1) = hd4(i - 3)
            For j = 2 To 10 : NdsvTable4(i, j) = a4(i - 1, j - 2) : Next j
        Next i
        ' Таблица 4: строки z = 0..2 через 0.1, 2.2..3 через 0.2, 3.5 и 4.
        Dim z As Single
        For i = 1 To 28
            If i <= 21 Then z = (i - 1) / 10 Else If i <= 26 Then z = 2 + (i - 21) * 0.2 Else z = 3.5 + (i - 27) * 0.5
            nabc(i, 1) = z
            For j = 0 To 3
                nabc(i, 2 + j) = abcd_z(j, 0, z)
                nabc(i, 6 + j) = abcd_z(j, 2, z)
                nabc(i, 10 + j) = abcd_z(j, 3, z)
            Next j
        Next i
        ' Таблица 5: l = 0.5..2 через 0.1, 2.2..3 через 0.2, 3.5 и 4; столбцы 2-4 нескальный грунт,
        ' 5-7 опирание на скалу, 8-10 заделка в скалу.
        Dim a(3, 3) As Double, d As Double
        For i = 1 To 23
            If i <= 16 Then z = 0.5 + (i - 1) / 10 Else If i <= 21 Then z = 2 + (i - 16) * 0.2 Else z = 3.5 + (i - 22) * 0.5
            nabc1(i, 1) = z
            For j = 0 To 3
                a(0, j) = abcd_z(j, 0, z) : a(1, j) = abcd_z(j, 1, z) : a(2, j) = abcd_z(j, 2, z) : a(3, j) = abcd_z(j, 3, z)
            Next j
            d = a(2, 0) * a(3, 1) - a(3, 0) * a(2, 1)
            nabc1(i, 2) = (a(2, 1) * a(3, 3) - a(3, 1) * a(2, 3)) / d
            nabc1(i, 3) = (a(2, 0) * a(3, 3) - a(3, 0) * a(2, 3)) / d
            nabc1(i, 4) = (a(2, 0) * a(3, 2) - a(3, 0) * a(2, 2)) / d
            d = a(0, 0) * a(2, 1) - a(2, 0) * a(0, 1)
            nabc1(i, 5) = (a(0, 1) * a(2, 3) - a(0, 3) * a(2, 1)) / d
            nabc1(i, 6) = (a(0, 0) * a(2, 3) - a(2, 0) * a(0, 3)) / d
            nabc1(i, 7) = (a(0, 0) * a(2, 2) - a(2, 0) * a(0, 2)) / d
            d = a(0, 0) * a(1, 1) - a(1, 0) * a(0, 1)
            nabc1(i, 8) = (a(0, 1) * a(1, 3) - a(0, 3) * a(1, 1)) / d
            nabc1(i, 9) = (a(0, 0) * a(1, 3) - a(1, 0) * a(0, 3)) / d
            nabc1(i, 10) = (a(0, 0) * a(1, 2) - a(1, 0) * a(0, 2)) / d
        Next i
    End Sub

    ''' <summary>
    ''' Функции A (k = 0), B (1), C (2), D (3) и их производная порядка nd по приведенной глубине z:
    ''' ряд с членами (-1)^n * П(5i-4+k) * z^(5n+k-nd) / (5n+k-nd)!.
    ''' </summary>
    Private Function abcd_z(ByVal k As Short, ByVal nd As Short, ByVal z As Double) As Double
        Dim n, i, p As Short
        Dim c, t, s As Double
        For n = 0 To 25
            c = 1
            For i = 1 To n : c = -c * (5 * i - 4 + k) : Next i
            p = 5 * n + k - nd
            If p >= 0 Then
                t = c
                For i = 1 To p : t = t * z / i : Next i
                s = s + t
            End If
        Next n
        abcd_z = s
    End Function
End Class
