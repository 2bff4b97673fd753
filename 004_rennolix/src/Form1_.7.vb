Option Strict Off
Option Explicit On

Partial Friend Class Form1_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Проверка исходных данных стены. Первая нарушенная проверка дает сообщение (или код
    ''' NnWIndex при пакетном расчете, Tm55Index = 1), окрашивает ExtraBox и ставит ierr = 1.
    ''' </summary>
    Private Sub proverka()
        Dim n As Short = 0
        If Check3.CheckState = CheckState.Checked And (Val(InputBoxes(29).Text) > Val(InputBoxes(11).Text) Or Val(InputBoxes(29).Text) > Val(InputBoxes(26).Text)) Then
            n = 1
        ElseIf Val(InputBoxes(3).Text) > Val(InputBoxes(1).Text) Then
            n = 2
        ElseIf Val(InputBoxes(2).Text) > Val(InputBoxes(3).Text) Then
            n = 3
        ElseIf Val(InputBoxes(6).Text) <> 0 And Val(Text21.Text) <= 0 Then
            n = 4
        ElseIf Val(InputBoxes(0).Text) <= 0 Then
            n = 5
        ElseIf Val(InputBoxes(4).Text) <= 0 Then
            n = 6
        ElseIf Val(InputBoxes(7).Text) <= 0 Then
            n = 7
        ElseIf Val(InputBoxes(0).Text) + Val(InputBoxes(7).Text) > Val(InputBoxes(8).Text) Then
            n = 8
        ElseIf Val(InputBoxes(2).Text) < 0 Then
            n = 10
        ElseIf Val(InputBoxes(9).Text) <= 0 Then
            n = 11
        ElseIf Val(InputBoxes(26).Text) <= 0 Then
            n = 12
        End If
        If n = 0 Then Exit Sub
        ierr = 1
        ExtraBox.BackColor = Color.Red
        If Tm55Index = 1 Then
            NnWIndex = n
            Exit Sub
        End If
        Select Case n
            Case 1 : MsgBox("Значения угла ро не должно превышать значение угла ф'!", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 2 : MsgBox("Значение высоты грунтового слоя справа превышает вертикальную часть стены !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 3 : MsgBox("Значение высоты грунтового слоя слева должно быть меньше чем справа !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 4 : MsgBox("Задайте ширину приложения нагрузки Q2 !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 5 : MsgBox("Задайте толщину стены !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 6 : MsgBox("Задайте толщину плитной части !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 7 : MsgBox("Задайте вылет стены !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 8 : MsgBox("Ошибка ! b+B1 > B !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 10 : MsgBox("Отрицательное значение засыпки слева !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 11 : MsgBox("Задайте значение YII' грунта засыпки !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
            Case 12 : MsgBox("Задайте значение ФII' грунта засыпки !", MsgBoxStyle.Exclamation, "Исходные данные для расчета подпорной стены")
        End Select
    End Sub

    ''' <summary>
    ''' Ответственность и сейсмичность для отчета; на проходе с отчетом пишет исходные данные.
    ''' </summary>
    Private Sub dyndyc()
        Dim i As Short
        StructureResponsibility = PileCapacityForm.otvetsoor.Text
        Seismicity = ""
        ' Коэффициент сейсмичности Kc (tg w в raschet) при 7, 8 и 9 баллах: 0.025, 0.05 и 0.1.
        _ak = 0
        For i = 1 To 4
            If MenuItemGroup(i).Checked Then Seismicity = MenuItemGroup(i).Text
            If MenuItemGroup(i).Checked And i > 1 Then _ak = 0.025 * 2 ^ (i - 2)
        Next i
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            BuildReport()
        End If
    End Sub

    ''' <summary>
    ''' Угол E наклона расчетной плоскости к вертикали по выбранному пункту меню.
    ''' </summary>
    Private Sub raschet_E()
        Dim b, b1, h2, h As Double
        b = Val(InputBoxes(0).Text)
        b1 = Val(InputBoxes(7).Text)
        h2 = Val(InputBoxes(3).Text)
        h = Val(InputBoxes(4).Text)
        If ekdid2.Checked And h2 > 0 Then
            _ee = Math.Atan(b1 / h2)
            If _iter = 0 And Check1.CheckState = CheckState.Checked Then
                ExtraBox.Text = ExtraBox.Text & "Угол наклона расчетной плоскости к вертикали E = arctg(B1/h2) = " & Format(_ee * 180 / 3.141592654, "0.0##") & "градусы" & NewLine
            End If
        Else
            _ee = Math.Atan((b1 + b) / (h2 + h))
            If _iter = 0 And Check1.CheckState = CheckState.Checked Then
                ExtraBox.Text = ExtraBox.Text & "Угол наклона расчетной плоскости к вертикали E = arctg[(B1+b)/(h2+h)] = " & Format(_ee * 180 / 3.141592654, "0.0##") & "градусы" & NewLine
            End If
        End If
    End Sub

    ''' <summary>
    ''' Угол Э0 плоскости скольжения к вертикали по I (_ti2) и II (_ti22) группам: наклон призмы
    ''' обрушения, при котором давление на расчетную плоскость (угол E, трение б, уклон р)
    ''' наибольшее. Для этих же величин коэффициент V в raschet дает то же давление.
    ''' </summary>
    Private Sub raschet_ugol_naklona()
        Dim d1, d2 As Double
        If SettingsMenuItemOne.Checked Then d1 = _fi2 / 2 : d2 = _fi22 / 2
        If SettingsMenuItemTwo.Checked Then d1 = _fi2 : d2 = _fi22
        _ti2 = ugol_E0(_fi2, d1)
        _ti22 = ugol_E0(_fi22, d2)
        deegs1 = _ti2
        deegs2 = _ti22
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & "Угол наклона плоскости скольжения к вертикали по I группе ПС Э0' = " & Format(_ti2 * 180 / 3.141592654, "0.0##") & "градусы" & NewLine
            ExtraBox.Text = ExtraBox.Text & "Угол наклона плоскости скольжения к вертикали по II группе ПС Э0'' = " & Format(_ti22 * 180 / 3.141592654, "0.0##") & "градусы" & NewLine
        End If
    End Sub

    Private Function ugol_E0(ByVal fi As Double, ByVal dl As Double) As Double
        Dim i As Integer
        Dim t, den, p, pmax As Double
        ugol_E0 = 0
        For i = 1 To 8999
            t = i / 100 * 3.141592654 / 180
            den = Math.Cos(t) - Math.Sin(t) * Math.Tan(_po)
            If den > 0 And Math.Sin(_ee + dl + t + fi) > 0 Then
                ' Вес призмы на 1 м высоты: площадь треугольника между расчетной плоскостью,
                ' плоскостью скольжения и поверхностью засыпки.
                p = (1 + Math.Tan(_ee) * Math.Tan(_po)) / den
                p = 0.5 * p * (Math.Tan(_ee) * Math.Cos(t) + Math.Sin(t))
                p = p * Math.Cos(t + fi) / Math.Sin(_ee + dl + t + fi)
                If p > pmax Then pmax = p : ugol_E0 = t
            End If
        Next i
    End Function

    ''' <summary>
    ''' Интенсивность полосовой нагрузки Q2 (_p33q, _p33qTr). Для АК, НК-80 и НГ-60 вес
    ''' транспортного средства распределяется на полосу шириной b0 и длину его опирания.
    ''' </summary>
    Private Sub pereschet_q2()
        Dim b0 As Double = Val(Text21.Text)
        _p33q = Val(InputBoxes(6).Text)
        If b0 > 0 Then
            If Combo3.SelectedIndex = 1 Then _p33q = 2 * _factorK / (b0 * 1.7)
            If Combo3.SelectedIndex = 2 Then _p33q = 80 / (b0 * 3.8)
            If Combo3.SelectedIndex = 3 Then _p33q = 60 / (b0 * 5)
        End If
        _p33qTr = _p33q
        If _iter = 0 And Check1.CheckState = CheckState.Checked And _p33q <> 0 Then
            ExtraBox.Text = ExtraBox.Text & "Интенсивность полосовой нагрузки Q2 (" & InputBoxes(6).Text & ") q2 = " & Format(_p33q, "0.0##") & "т/м2 при ширине b0 = " & Format(b0, "0.0##") & "м" & NewLine
        End If
    End Sub

    ''' <summary>
    ''' Вес полосовой нагрузки Q2 на вылете B1 справа от стены: начало полосы _rb3Temp (привязка a,
    ''' не более B1) и ее часть _rb3 на вылете. Для II группы геометрия та же.
    ''' </summary>
    Private Sub vespolsprava()
        Dim a, b0, b1 As Double
        a = Val(Text20.Text)
        b0 = Val(Text21.Text)
        b1 = Val(InputBoxes(7).Text)
        If a < 0 Then a = 0
        _rb3Temp = a
        If _rb3Temp > b1 Then _rb3Temp = b1
        _rb3 = a + b0
        If _rb3 > b1 Then _rb3 = b1
        _rb3 = _rb3 - _rb3Temp
        If _rb3 < 0 Then _rb3 = 0
        _rb33Temp = _rb3Temp
        _rb33 = _rb3
        _p33 = _p33q * _rb3
        _p33Ref = _p33q * _rb3 / Val(Form1.KprMenuItem.Text)
        _p33Tr = _p33qTr * Val(InputBoxes(24).Text) * _rb3 / Val(Form1.KprMenuItem.Text)
    End Sub

    ''' <summary>
    ''' Отчет: составляющие и сумма вертикальной нагрузки на 1 м.п.
    ''' </summary>
    Private Sub polnaya()
        ExtraBox.Text = ExtraBox.Text & NewLine & "Вертикальные нагрузки на 1 м.п. (I группа ПС / II группа ПС):" & NewLine
        ExtraBox.Text = ExtraBox.Text & "Вес плитной части P1 = " & Format(_p1, "0.0##") & " / " & Format(_p1Ref, "0.0##") & "т" & NewLine
        ExtraBox.Text = ExtraBox.Text & "Вес стены с догрузкой Pв P2 = " & Format(_p2, "0.0##") & " / " & Format(_p2Ref, "0.0##") & "т" & NewLine
        ExtraBox.Text = ExtraBox.Text & "Вес грунта справа P3 = " & Format(_p3, "0.0##") & " / " & Format(_p3Ref, "0.0##") & "т" & NewLine
        If _p33 <> 0 Then ExtraBox.Text = ExtraBox.Text & "Нагрузка Q2 на вылете справа P33 = " & Format(_p33, "0.0##") & " / " & Format(_p33Ref, "0.0##") & "т" & NewLine
        ExtraBox.Text = ExtraBox.Text & "Вес грунта слева P4 = " & Format(_p4, "0.0##") & " / " & Format(_p4Ref, "0.0##") & "т" & NewLine
        ExtraBox.Text = ExtraBox.Text & "Нагрузка Q1 слева P44 = " & Format(_p44, "0.0##") & " / " & Format(_p44Ref, "0.0##") & "т" & NewLine
        ExtraBox.Text = ExtraBox.Text & "Итого P = " & Format(_p, "0.0##") & " / " & Format(_pRef, "0.0##") & "т, с длительной частью Pдл = " & Format(_pTr, "0.0##") & "т" & NewLine & NewLine
    End Sub

    ''' <summary>
    ''' Отчет: моменты относительно середины подошвы от нагрузок слева и справа.
    ''' </summary>
    Private Sub dmldmr()
        ExtraBox.Text = ExtraBox.Text & "Моменты относительно середины подошвы (I группа ПС / II группа ПС / длительная часть):" & NewLine
        ExtraBox.Text = ExtraBox.Text & "Мл = " & Format(_ml, "0.0##") & " / " & Format(_mlRef, "0.0##") & " / " & Format(_mlTr, "0.0##") & "тм" & NewLine
        ExtraBox.Text = ExtraBox.Text & "Мп = " & Format(_mr, "0.0##") & " / " & Format(_mrRef, "0.0##") & " / " & Format(_mrTr, "0.0##") & "тм" & NewLine
    End Sub

    ''' <summary>
    ''' Нагрузки на 1 м.п. ростверка, которые читает основное окно: N (n_nwalls) и длительная
    ''' часть (n_nwalls_); M и Q вычислены в raschet. На проходе с отчетом они выводятся.
    ''' </summary>
    Private Sub ras1()
        n_nwalls = _p
        n_nwalls_ = _pTr
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & NewLine & "Горизонтальное давление грунта и полезной нагрузки справа Ea = " & Format(_er, "0.0##") & " / " & Format(derr, "0.0##") & "т" & NewLine
            ExtraBox.Text = ExtraBox.Text & "*** Нагрузки на 1 м.п. ростверка (расчетные) ***" & NewLine
            ExtraBox.Text = ExtraBox.Text & "N = " & Format(n_nwalls, "0.0##") & "т, M = Мп - Мл = " & Format(n_mwalls, "0.0##") & "тм, Q = " & Format(n_qwalls, "0.0##") & "т" & NewLine
            ExtraBox.Text = ExtraBox.Text & "Длительная часть: N = " & Format(n_nwalls_, "0.0##") & "т, M = " & Format(n_mwalls_, "0.0##") & "тм, Q = " & Format(n_qwalls_, "0.0##") & "т" & NewLine & NewLine
        End If
    End Sub

    ''' <summary>
    ''' Усилия в сечении 1 (стена у верха плитной части) от давления грунта, полезных нагрузок и
    ''' нагрузок на оголовке: слева (грунт h1, Q1, Мл, Qл) и справа (грунт h2, Q2, Мп, Qп).
    ''' </summary>
    Private Sub sech_1()
        Dim h1, h2, hh, kp, ci, cii, sg, sgr, l, lr, k1, k1r As Double
        h1 = Val(InputBoxes(2).Text)
        h2 = Val(InputBoxes(3).Text)
        hh = Val(InputBoxes(1).Text)
        kp = Val(Form1.KprMenuItem.Text)
        ci = Val(InputBoxes(28).Text)
        cii = Val(InputBoxes(27).Text)
        ' Слева: треугольник давления грунта и прямоугольник от Q1.
        sg = h1 * Val(InputBoxes(25).Text) * _yy * 1.15
        sgr = h1 * Val(InputBoxes(9).Text) * _yyRef
        ForceQ1Left = sg * h1 / 2 + Val(InputBoxes(5).Text) * _yy * h1 + Val(Text5.Text)
        MomentM1Left = sg * h1 / 2 * h1 / 3 + Val(InputBoxes(5).Text) * _yy * h1 * h1 / 2 + Val(Text3.Text) + Val(Text5.Text) * hh
        ForceQ1LeftAlt = sgr * h1 / 2 + (Val(InputBoxes(5).Text) * _yyRef * h1 + Val(Text5.Text)) / kp
        MomentM1LeftAlt = sgr * h1 / 2 * h1 / 3 + (Val(InputBoxes(5).Text) * _yyRef * h1 * h1 / 2 + Val(Text3.Text) + Val(Text5.Text) * hh) / kp
        ' Справа: треугольник давления грунта за вычетом сцепления (K1+K2)*c, как в raschet, и
        ' полоса от Q2 в пределах h2.
        k1 = 2 * _yy * Math.Cos(_ti2) * Math.Cos(_ee) / Math.Sin(_ee + _ti2)
        k1r = 2 * _yyRef * Math.Cos(_ti22) * Math.Cos(_ee) / Math.Sin(_ee + _ti22)
        If Not SettingsMenuItem.Checked Then
            k1 = k1 + _yy * (Math.Sin(_ti2 - _ee) * Math.Cos(_ti2 + _po) / Math.Sin(_ti2) / Math.Cos(_po - _ee) / Math.Sin(_ti2 + _ee)) + Math.Tan(_ee)
            k1r = k1r + _yyRef * (Math.Sin(_ti22 - _ee) * Math.Cos(_ti22 + _po) / Math.Sin(_ti22) / Math.Cos(_po - _ee) / Math.Sin(_ti22 + _ee)) + Math.Tan(_ee)
        End If
        sg = h2 * Val(InputBoxes(25).Text) * _yy * 1.15 - k1 * ci
        sgr = h2 * Val(InputBoxes(9).Text) * _yyRef - k1r * cii
        If sg < 0 Then sg = 0
        If sgr < 0 Then sgr = 0
        l = h2 - _ya1
        If l > _yb1 Then l = _yb1
        If l < 0 Then l = 0
        lr = h2 - _ya2
        If lr > _yb2 Then lr = _yb2
        If lr < 0 Then lr = 0
        ForceQ1Right = sg * h2 / 2 + _p33q * _yy * l + Val(Text6.Text)
        MomentM1Right = sg * h2 / 2 * h2 / 3 + _p33q * _yy * l * (h2 - _ya1 - l / 2) + Val(Text4.Text) + Val(Text6.Text) * hh
        ForceQ1RightAlt = sgr * h2 / 2 + (_p33qTr * _yyRef * lr + Val(Text6.Text)) / kp
        MomentM1RightAlt = sgr * h2 / 2 * h2 / 3 + (_p33qTr * _yyRef * lr * (h2 - _ya2 - lr / 2) + Val(Text4.Text) + Val(Text6.Text) * hh) / kp
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & "Сечение 1 (стена на уровне верха плитной части):" & NewLine
            ExtraBox.Text = ExtraBox.Text & "по I группе ПС M1 = |Мп - Мл| = " & Format(Math.Abs(MomentM1Right - MomentM1Left), "0.0##") & "тм, Q1 = |Qп - Qл| = " & Format(Math.Abs(ForceQ1Right - ForceQ1Left), "0.0##") & "т" & NewLine
            ExtraBox.Text = ExtraBox.Text & "по II группе ПС M1' = " & Format(Math.Abs(MomentM1RightAlt - MomentM1LeftAlt), "0.0##") & "тм, Q1' = " & Format(Math.Abs(ForceQ1RightAlt - ForceQ1LeftAlt), "0.0##") & "т" & NewLine
        End If
    End Sub

    ''' <summary>
    ''' Оформление отчета в Form3: шрифт и выделение заголовков "***" и подписей рисунков.
    ''' </summary>
    Private Sub redss()
        Dim i, k As Integer
        Dim s As String
        With Form3.RichTextBox1
            .SelectAll()
            .SelectionFont = New Font("Arial", 9, FontStyle.Regular)
            s = .Text
            i = 0
            Do While i < Len(s)
                k = InStr(i + 1, s, vbLf)
                If k = 0 Then k = Len(s) + 1
                If Mid(s, i + 1, 3) = "***" Or Mid(s, i + 1, 8) = "Рисунок." Or Mid(s, i + 1, 1) = "{" Then
                    .SelectionStart = i
                    .SelectionLength = k - 1 - i
                    .SelectionFont = New Font("Arial", 9, FontStyle.Bold)
                End If
                i = k
            Loop
            .SelectionStart = 0
            .SelectionLength = 0
        End With
    End Sub

    ''' <summary>
    ''' Пересчет нагрузок без отчета (_iter = 1) при закрытии окна: нагрузки передаются в таблицу
    ''' основного окна (knb), пока там выбрана стена (Combo14 1 и 2, как при выборе строки),
    ''' сообщения проверки - кодом NnWIndex (Tm55Index = 1).
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        If Form1.Combo14.SelectedIndex <> 1 And Form1.Combo14.SelectedIndex <> 2 Then Exit Sub
        _iter = 1
        Tm55Index = 1
        raschet()
        Tm55Index = 0
        _iter = 0
        Form1.knb()
    End Sub

    ''' <summary>
    ''' Шаг отчета Word (WrIndex 28, "задать габариты"): рисунок исходных данных стены в буфер
    ''' обмена; WrIndex = 29 сообщает ожидающему основному окну, что рисунок готов.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        Dim bmp As New Bitmap(Frame1.Width, Frame1.Height)
        Frame1.DrawToBitmap(bmp, New Rectangle(0, 0, Frame1.Width, Frame1.Height))
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(bmp)
        k_bufer = 0
        Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
            My.Computer.Clipboard.SetImage(bmp)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then bufer()
        Loop
        WrIndex = 29
    End Sub

    Private Sub Check2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckedChanged
        SysText9 = SysText8
    End Sub
End Class
