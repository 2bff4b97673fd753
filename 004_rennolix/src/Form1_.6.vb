Imports OpenTK
Imports System.Drawing.Drawing2D
Partial Class Form1_
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' All inputs are read with Val, so empty or non-numeric text counts as 0. Angles are entered
    ''' in degrees and converted with 3.141592654/180, so 30 becomes about 0.5236 rad.
    ''' </summary>
    Private Sub raschet()
        'расчет
        Dim w As String
        Dim delta, deltaR As Double
        Dim s, sr, z1, z1r As Double
        Dim dp1tr, dp2tr, dp44tr, db11tr, db22tr As Double
        Dim alf1, alf2, alf3, alf4, alf5, alf6 As Double
        ' DoEvents lets pending window messages run before the long computation starts.
        System.Windows.Forms.Application.DoEvents()
        ' From here on, a runtime error in any step jumps to etrr, which reports it instead of
        ' raising it.
        On Error GoTo etrr
        ' All section forces and moments are zeroed first, so a run that stops at the checks below
        ' leaves zeros rather than the previous run's results.
        iresch = 0
        _q1Sl = 0
        _q1Sp = 0
        _moment1Sl = 0
        _moment1Sp = 0
        _q2Sv = 0
        _q2Sn = 0
        _moment2Sv = 0
        _moment2Sn = 0
        _q3Sv = 0
        _q3Sn = 0
        _moment3Sv = 0
        _moment3Sn = 0
        _q4 = 0
        _moment4 = 0
        _q1SlTr = 0
        _q1SpTr = 0
        _moment1SlTr = 0
        _moment1SpTr = 0
        _q2SvTr = 0
        _q2SnTr = 0
        _moment2SvTr = 0
        _moment2SnTr = 0
        _q3SvTr = 0
        _q3SnTr = 0
        _moment3SvTr = 0
        _moment3SnTr = 0
        _q4Tr = 0
        _moment4Tr = 0
        ExtraBox.BackColor = ColorTranslator.FromOle(14737632)
        SysText9 = SysText8
        ' ikontr is 1 only while proverka and checkis run. Either check can end the method,
        ' through ierr = 1 or iresch = 1, before any result is computed.
        ikontr = 1
        ierr = 0 : proverka() : If ierr = 1 Then Exit Sub
        checkis()
        If iresch = 1 Then Exit Sub
        ikontr = 0
        ExtraBox.Text = NewLine

        ' _iterXxx records whether _iter is nonzero. _ee is read only after raschet_E has been
        ' called.
        dyndyc()
        If _iter <> 0 Then
            _iterXxx = 1
        Else
            _iterXxx = 0
        End If
        raschet_E()

        ' eeCalc keeps _ee as it was before raschet_ugol_naklona. The surcharge distances Ya1,
        ' Ya2, Yb1 and Yb2 use this copy, while K1 and K2 use _ee after that call.
        Dim eeCalc As Double = _ee
        deeg = _ee
        _fi2 = Val(InputBoxes(11).Text) * 3.141592654 / 180
        _fi22 = Val(InputBoxes(26).Text) * 3.141592654 / 180
        ' delta and deltaR come from the checked menu item: 0, half the friction angle, or the
        ' full angle. For example, фI' = 30° gives б = 15° with the second item. The three tests
        ' run in order, so if several items are checked the last one wins; if none is checked,
        ' both keep their default of 0.
        If SettingsMenuItem.Checked = True Then
            delta = 0
            deltaR = 0
            If _iter = 0 And Check1.CheckState = CheckState.Checked Then
                ExtraBox.Text = ExtraBox.Text & "Угол трения грунта на контакте с расчетной плоскостью принимаем б=0 (гладкая стена)" & NewLine
            End If
        End If
        If SettingsMenuItemOne.Checked = True Then
            delta = _fi2 / 2
            deltaR = _fi22 / 2
            If _iter = 0 And Check1.CheckState = CheckState.Checked Then
                ExtraBox.Text = ExtraBox.Text & "Угол трения грунта на контакте с расчетной плоскостью принимаем б=Ф/2 (шероховатая стена)" & NewLine
            End If
        End If
        If SettingsMenuItemTwo.Checked = True Then
            delta = _fi2
            deltaR = _fi22
            If _iter = 0 And Check1.CheckState = CheckState.Checked Then
                ExtraBox.Text = ExtraBox.Text & "Угол трения грунта на контакте с расчетной плоскостью принимаем б=Ф (ступенчатая стена)" & NewLine
            End If
        End If

        'Угол отклонения поверхности засыпки от горизонта
        If Check3.CheckState = CheckState.Checked Then
            _po = Val(InputBoxes(29).Text) * 3.141592654 / 180
        Else
            _po = 0
        End If

        ' With _ak = 0, both groups use formula 4. As a check, фI' = 30° with E = 0, p = 0 and б =
        ' 0 gives [0.866/(1+√(0.5·0.5))]^2 = (0.866/1.5)^2 ≈ 0.333.
        If (_ak = 0) Then
            'коэф горизонт давления грунта при расчете по I-ой и II-ой группам предельных состояний
            _yy = (Math.Cos(_fi2 - _ee) / (Math.Cos(_ee) * (1 + Math.Sqrt(Math.Sin(_fi2 + delta) * Math.Sin(_fi2 - _po) / Math.Cos(_ee + delta) / Math.Cos(_ee - _po))))) ^ 2
            _yyRef = (Math.Cos(_fi22 - _ee) / (Math.Cos(_ee) * (1 + Math.Sqrt(Math.Sin(_fi22 + deltaR) * Math.Sin(_fi22 - _po) / Math.Cos(_ee + deltaR) / Math.Cos(_ee - _po))))) ^ 2
            If _iter = 0 Then
                If Check1.CheckState = CheckState.Checked Then
                    ExtraBox.Text = ExtraBox.Text & "Коэффициент горизионтального давления грунта по I группе ПС (формула 4) :" & NewLine
                End If
                If Check1.CheckState = CheckState.Checked Then
                    ExtraBox.Text = ExtraBox.Text & "V(I) = [cos(фI'-E)/cos(E)*(1+" & NewLine
                End If
                If Check1.CheckState = CheckState.Checked Then
                    ExtraBox.Text = ExtraBox.Text & "+корень(sin(фI'+б)*sin(фI'-р)/cos(E+p)/cos(E-p))]^2" & " = " & Format(_yy, "0.0##") & NewLine
                End If
                If Check1.CheckState = CheckState.Checked Then
                    ExtraBox.Text = ExtraBox.Text & "Коэффициент горизонтального давления грунта по II группе ПС (формула 4) :" & NewLine
                End If
                If Check1.CheckState = CheckState.Checked Then
                    ExtraBox.Text = ExtraBox.Text & "V(II) = [cos(фII'-E)/cos(E)*(1+" & NewLine
                End If
                If Check1.CheckState = CheckState.Checked Then
                    ExtraBox.Text = ExtraBox.Text & "+корень(sin(фII'+б)*sin(фII'-р)/cos(E+p)/cos(E-p))]^2" & " = " & Format(_yyRef, "0.0##") & NewLine
                End If
                ' w marks the coefficient name in later report lines: empty for Y, or "*" for the
                ' Y* of the inclined branch.
                w = ""
            End If
        Else
            Dim w_ As Double
            Dim dz, dzr As Double
            w_ = Math.Atan(_ak)
            dz = Math.Sin(_fi2 - w_ - _po) * Math.Sin(_fi2 + delta) / Math.Cos(_ee + delta + w_) / Math.Cos(_ee - _po)
            _yy = (Math.Cos(_fi2 - _ee - w_)) ^ 2 * Math.Cos(_ee + delta) / Math.Cos(w_) / Math.Cos(_ee) / Math.Cos(_ee) / Math.Cos(_ee + delta + w_) / (1 + Math.Sqrt(dz)) / (1 + Math.Sqrt(dz))
            dzr = Math.Sin(_fi22 - w_ - _po) * Math.Sin(_fi22 + deltaR) / Math.Cos(_ee + deltaR + w_) / Math.Cos(_ee - _po)
            _yyRef = (Math.Cos(_fi22 - _ee) / (Math.Cos(_ee) * (1 + Math.Sqrt(Math.Sin(_fi22 + deltaR) * Math.Sin(_fi22 - _po) / Math.Cos(_ee + deltaR) / Math.Cos(_ee - _po))))) ^ 2
            If _iter = 0 Then
                If Check1.CheckState = CheckState.Checked Then
                    ExtraBox.Text = ExtraBox.Text & "Угол отклонения от вертикали (формула 100) :" & NewLine
                End If
                If Check1.CheckState = CheckState.Checked Then
                    ExtraBox.Text = ExtraBox.Text & "w = arctg(" & Format(w_, "0.00") & ") = " & Format(w_ * 180 / 3.141592654, "0.0##") & "градусы" & NewLine
                End If
                If Check1.CheckState = CheckState.Checked Then
                    ExtraBox.Text = ExtraBox.Text & "Параметр z по I группе ПС (формула 99) :" & NewLine
                End If
                If Check1.CheckState = CheckState.Checked Then
                    ExtraBox.Text = ExtraBox.Text & "zI = sin(фI'-p-w)*sin(фI'+б/cos(E+б+w)/cos(E-p) = " & Format(dz, "0.0##") & NewLine
                End If

                If Check1.CheckState = CheckState.Checked Then
                    ExtraBox.Text = ExtraBox.Text & "Коэффициент горизонтального давления грунта по II группе ПС (формула 98) :" & NewLine
                End If
                If Check1.CheckState = CheckState.Checked Then
                    ExtraBox.Text = ExtraBox.Text & "zII = sin(фII'-p-w)*sin(фII'+б/cos(E+б+w)/cos(E-p) = " & Format(dzr, "0.0##") & NewLine
                End If

                If Check1.CheckState = CheckState.Checked Then
                    ExtraBox.Text = ExtraBox.Text & "Коэффициент горизонтального давления грунта по I группе ПС (формула 98) :" & NewLine
                End If
                If Check1.CheckState = CheckState.Checked Then
                    ExtraBox.Text = ExtraBox.Text & "V(I)* = cos^2(фI'-E-w)*cos(E+б)/cos(w)/cos^2(E)/cos(E+б+w)/(1+корень(zI))^2 = " & Format(_yy, "0.0##") & NewLine
                End If
                If Check1.CheckState = CheckState.Checked Then
                    ExtraBox.Text = ExtraBox.Text & "Коэффициент горизонтального давления грунта по II группе ПС (формула 4) :" & NewLine
                End If
                If Check1.CheckState = CheckState.Checked Then
                    ExtraBox.Text = ExtraBox.Text & "V(II) = [cos(фII'-E)/cos(E)*(1+корень(sin(фII'+б)*sin(фII'-р)/cos(E+p)/cos(E-p))]^2 = " & Format(_yyRef, "0.0##") & NewLine
                End If
                w = "*"
            End If
        End If
        ' The slip angles _ti2 and _ti22 (Э0' and Э0'') are read only after raschet_ugol_naklona.
        Call raschet_ugol_naklona()
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & "Коэффициент, учитывающий сцепление грунта по плоскости скольжения призмы обрушения (для угла Э0') по I группе ПС (формула 2):" & NewLine
        End If
        ' K1 = 2·Y·cos(Э0')·cos(E)/sin(E+Э0'). With E = 0 this reduces to 2·Y·cot(Э0'); for
        ' example, Y = 0.333 and Э0' = 60° give 2·0.333·0.5/0.866 ≈ 0.385.
        s = (2 * _yy * Math.Cos(_ti2) * Math.Cos(_ee)) / Math.Sin(_ee + _ti2)
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & "K1 = 2*Y" & w & "*cos(Э0')*cos(E)/sin(E+Э0') = " & Format(s, "0.0##") & NewLine
        End If
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & "Коэффициент, учитывающий сцепление грунта по плоскости скольжения призмы обрушения (для угла Э0'') по II группе ПС (формула 2):" & NewLine
        End If
        sr = (2 * _yyRef * Math.Cos(_ti22) * Math.Cos(_ee)) / Math.Sin(_ee + _ti22)
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & "K1 = 2*Y" & w & "*cos(Э0'')*cos(E)/sin(E+Э0'') = " & Format(sr, "0.0##") & NewLine
        End If

        ' K2 is computed only when wall friction is nonzero. With the smooth-wall choice delta is
        ' 0, and both K2 values are set to 0.
        If delta <> 0 Then
            If _iter = 0 And Check1.CheckState = CheckState.Checked Then
                ExtraBox.Text = ExtraBox.Text & "Коэффициент, учитывающий сцепление грунта по плоскости скольжения призмы обрушения (для угла Е) по I группе ПС (формула 3):" & NewLine
            End If
            z1 = _yy * (Math.Sin(_ti2 - _ee) * Math.Cos(_ti2 + _po) / Math.Sin(_ti2) / Math.Cos(_po - _ee) / Math.Sin(_ti2 + _ee)) + Math.Tan(_ee)
            If _iter = 0 And Check1.CheckState = CheckState.Checked Then
                ExtraBox.Text = ExtraBox.Text & "K2 = Y" & w & "*[sin(Э0'-E)*cos(Э0'+p)/sin(Э0')/cos(p-E)/sin(Э0'+E)]+tg(E) = " & Format(z1, "0.0##") & NewLine
            End If
            If _iter = 0 And Check1.CheckState = CheckState.Checked Then
                ExtraBox.Text = ExtraBox.Text & "Коэффициент, учитывающий сцепление грунта по плоскости скольжения призмы обрушения (для угла Е) по II группе ПС (формула 3):" & NewLine
            End If
            z1r = _yyRef * (Math.Sin(_ti22 - _ee) * Math.Cos(_ti22 + _po) / Math.Sin(_ti22) / Math.Cos(_po - _ee) / Math.Sin(_ti22 + _ee)) + Math.Tan(_ee)
            If _iter = 0 And Check1.CheckState = CheckState.Checked Then
                ExtraBox.Text = ExtraBox.Text & "K2 = Y" & w & "*[sin(Э0''-E)*cos(Э0''+p)/sin(Э0'')/cos(p-E)/sin(Э0''+E)]+tg(E) = " & Format(z1r, "0.0##") & NewLine
            End If
        Else
            z1 = 0
            z1r = 0
            If _iter = 0 And Check1.CheckState = CheckState.Checked Then
                ExtraBox.Text = ExtraBox.Text & "При б=0 принимаем K2 = 0 " & NewLine
            End If
        End If
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & "Расстояние от поверхности до начала эпюры давления от полезной нагрузки для расчета по I группе ПС:" & NewLine
        End If
        'Ya1 = a/(tg(Э0')+tg(E))
        _ya1 = Val(Text20.Text) / (Math.Tan(_ti2) + Math.Tan(eeCalc))
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & "Ya1 = a/(tg(Э0')+tg(E)) = " & Format(_ya1, "0.0##") & "м" & NewLine
        End If

        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & "Расстояние от поверхности до начала эпюры давления от полезной нагрузки для расчета по II группе ПС:" & NewLine
        End If
        'Ya2 = a/(tg(Э0'')+tg(E))
        _ya2 = Val(Text20.Text) / (Math.Tan(_ti22) + Math.Tan(eeCalc))
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & "Ya2 = a/(tg(Э0'')+tg(E)) = " & Format(_ya2, "0.0##") & "м" & NewLine
        End If

        ' The distances are scaled by 1000 into dyas and dyas_, which are set before pereschet_q2
        ' is called.
        dyas = _ya1 * 1000
        dyas_ = _ya2 * 1000

        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & "Протяженность боковой эпюры полезной нагрузки для расчета по I группе ПС:" & NewLine
        End If
        'Yb1 = (b0+2tg(Э0')*Ya1)/(tg(Э0')+tg(E))
        _yb1 = (Val(Text21.Text) + 2 * Math.Tan(_ti2) * _ya1) / (Math.Tan(_ti2) + Math.Tan(eeCalc))
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & "Yb1 = (b0+2*tg(Э0')*Ya1)/(tg(Э0')+tg(E)) = " & Format(_yb1, "0.0##") & "м" & NewLine
        End If
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & "Протяженность боковой эпюры полезной нагрузки для расчета по II группе ПС:" & NewLine
        End If
        'Yb2 = (b0+2tg(Э0'')*Ya2)/(tg(Э0'')+tg(E))
        _yb2 = (Val(Text21.Text) + 2 * Math.Tan(_ti22) * _ya2) / (Math.Tan(_ti22) + Math.Tan(eeCalc))
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & "Yb2 = (b0+2*tg(Э0'')*Ya2)/(tg(Э0'')+tg(E)) = " & Format(_yb2, "0.0##") & "м" & NewLine
        End If
        ' The band may not reach past the height h+h2 (InputBoxes 3 and 4). With h+h2 = 3 m and
        ' Ya1 = 1 m, Yb1 = 4 is cut to 2. If Ya1 itself exceeds h+h2, the cut value is negative
        ' and the later check sets it to 0, so that check must stay after this one.
        If ((Val(InputBoxes(3).Text) + Val(InputBoxes(4).Text)) - _ya1) < _yb1 Then
            _yb1 = (Val(InputBoxes(3).Text) + Val(InputBoxes(4).Text)) - _ya1
            If _iter = 0 And Check1.CheckState = CheckState.Checked Then
                ExtraBox.Text = ExtraBox.Text & "При Yb1 > h+h2-Ya1 принимаем значение Yb1 = h+h2-Ya1 = " & Format(_yb1, "0.0##") & "м" & NewLine
            End If
        End If
        If ((Val(InputBoxes(3).Text) + Val(InputBoxes(4).Text)) - _ya2) < _yb2 Then
            _yb2 = (Val(InputBoxes(3).Text) + Val(InputBoxes(4).Text)) - _ya2
            If _iter = 0 And Check1.CheckState = CheckState.Checked Then
                ExtraBox.Text = ExtraBox.Text & "При Yb2 > h+h2-Ya2 принимаем значение Yb2 = h+h2-Ya2 = " & Format(_yb2, "0.0##") & "м" & NewLine
            End If
        End If
        If _yb1 < 0 Then
            _yb1 = 0
            If _iter = 0 And Check1.CheckState = CheckState.Checked Then
                ExtraBox.Text = ExtraBox.Text & "При Yb1 <0 принимаем значение Yb1 = 0 " & NewLine
            End If
        End If
        If _yb2 < 0 Then
            _yb2 = 0
            If _iter = 0 And Check1.CheckState = CheckState.Checked Then
                ExtraBox.Text = ExtraBox.Text & "При Yb2 <0 принимаем значение Yb2 = 0 " & NewLine
            End If
        End If

        ' dybs and dybs_ take the clamped lengths, and pereschet_q2 is called only after all four
        ' scaled distances are set.
        dybs = _yb1 * 1000
        dybs_ = _yb2 * 1000
        pereschet_q2()

        _vb = 0
        ' The p1 and p2 weights are products of two input values and LayerMenuArray(0). _p1,
        ' _p1Ref and dp1tr are equal. In p2 the variants differ by the added Text2(0): it is added
        ' as is, divided by Kpr for Ref, and also multiplied by Text2(6) for Tr.
        _p1 = Val(InputBoxes(8).Text) * Val(InputBoxes(4).Text) * Val(Form1.LayerMenuArray(0).Text)
        _p1Ref = Val(InputBoxes(8).Text) * Val(InputBoxes(4).Text) * Val(Form1.LayerMenuArray(0).Text)
        dp1tr = Val(InputBoxes(8).Text) * Val(InputBoxes(4).Text) * Val(Form1.LayerMenuArray(0).Text)
        _p2 = Val(InputBoxes(0).Text) * Val(InputBoxes(1).Text) * Val(Form1.LayerMenuArray(0).Text)
        _p2Ref = Val(InputBoxes(0).Text) * Val(InputBoxes(1).Text) * Val(Form1.LayerMenuArray(0).Text)
        dp2tr = Val(InputBoxes(0).Text) * Val(InputBoxes(1).Text) * Val(Form1.LayerMenuArray(0).Text)
        _p2 = _p2 + Val(Text2(0).Text)
        _p2Ref = _p2Ref + Val(Text2(0).Text) / Val(Form1.KprMenuItem.Text)
        dp2tr = dp2tr + Val(Text2(0).Text) * Val(Text2(6).Text) / Val(Form1.KprMenuItem.Text)

        _p3 = Val(InputBoxes(7).Text) * Val(InputBoxes(3).Text) * Val(InputBoxes(25).Text)
        _p3Ref = Val(InputBoxes(7).Text) * Val(InputBoxes(3).Text) * Val(InputBoxes(9).Text)
        Call vespolsprava()
        ' _p4 and _p44 use InputBoxes(8) minus InputBoxes(7) and InputBoxes(0) as their length.
        ' The Ref load is divided by Kpr, and the Tr load is also multiplied by InputBoxes(23).
        _p4 = Val(InputBoxes(2).Text) * (Val(InputBoxes(8).Text) - Val(InputBoxes(7).Text) - Val(InputBoxes(0).Text)) * Val(InputBoxes(25).Text)
        _p4Ref = Val(InputBoxes(2).Text) * (Val(InputBoxes(8).Text) - Val(InputBoxes(7).Text) - Val(InputBoxes(0).Text)) * Val(InputBoxes(9).Text)
        _p44 = Val(InputBoxes(5).Text) * (Val(InputBoxes(8).Text) - Val(InputBoxes(7).Text) - Val(InputBoxes(0).Text))
        _p44Ref = Val(InputBoxes(5).Text) / Val(Form1.KprMenuItem.Text) * (Val(InputBoxes(8).Text) - Val(InputBoxes(7).Text) - Val(InputBoxes(0).Text))
        dp44tr = Val(InputBoxes(5).Text) / Val(Form1.KprMenuItem.Text) * Val(InputBoxes(23).Text) * (Val(InputBoxes(8).Text) - Val(InputBoxes(7).Text) - Val(InputBoxes(0).Text))

        ' The Tr total mixes variants: plain p1, the Ref values of p3 and p4, and the Tr values of
        ' p2, p33 and p44.
        _p = _p1 + _p2 + _p3 + _p33 + _p4 + _p44
        _pRef = _p1Ref + _p2Ref + _p3Ref + _p33Ref + _p4Ref + _p44Ref
        _pTr = _p1 + dp2tr + _p3Ref + _p33Tr + _p4Ref + dp44tr
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            Call polnaya()
        End If
5588:
        ' Pressure on this side is a triangle with peak H·γ·Y·1.15, where H =
        ' InputBoxes(2)+InputBoxes(4), and resultant H·peak/2. For example, H = 3 m, γ = 18 and Y
        ' = 0.333 give a peak of about 20.7 and a resultant of about 31.0. The Ref version drops
        ' the 1.15 factor and takes γ from InputBoxes(9).
        _beta1 = (Val(InputBoxes(2).Text) + Val(InputBoxes(4).Text)) * Val(InputBoxes(25).Text) * _yy * 1.15
        _beta1 = (Val(InputBoxes(2).Text) + Val(InputBoxes(4).Text)) * _beta1 / 2
        _beta1Ref = (Val(InputBoxes(2).Text) + Val(InputBoxes(4).Text)) * Val(InputBoxes(9).Text) * _yyRef
        _beta1Ref = (Val(InputBoxes(2).Text) + Val(InputBoxes(4).Text)) * _beta1Ref / 2
        ' The uniform load InputBoxes(5) acts as a rectangle of intensity q·Y over the whole
        ' height H, with resultant q·Y·H. Ref divides it by Kpr, and Tr also multiplies it by
        ' InputBoxes(23).
        _beta11 = (Val(InputBoxes(5).Text)) * _yy
        _beta11 = (Val(InputBoxes(2).Text) + Val(InputBoxes(4).Text)) * _beta11
        _beta11Ref = Val(InputBoxes(5).Text) * _yyRef / Val(Form1.KprMenuItem.Text)
        _beta11Ref = (Val(InputBoxes(2).Text) + Val(InputBoxes(4).Text)) * _beta11Ref
        db11tr = Val(InputBoxes(5).Text) * Val(InputBoxes(23).Text) * _yyRef / Val(Form1.KprMenuItem.Text)
        db11tr = (Val(InputBoxes(2).Text) + Val(InputBoxes(4).Text)) * db11tr

        'снаружи q2
        _beta2 = (Val(InputBoxes(3).Text) + Val(InputBoxes(4).Text)) * Val(InputBoxes(25).Text) * _yy * 1.15 - (z1 + s) * Val(InputBoxes(28).Text)
        _beta2 = (Val(InputBoxes(3).Text) + Val(InputBoxes(4).Text)) * _beta2 / 2
        _beta2Ref = (Val(InputBoxes(3).Text) + Val(InputBoxes(4).Text)) * Val(InputBoxes(9).Text) * _yyRef - (z1r + sr) * Val(InputBoxes(27).Text)
        _beta2Ref = (Val(InputBoxes(3).Text) + Val(InputBoxes(4).Text)) * _beta2Ref / 2
        '   снаружи q22
        _beta22 = (_p33q * _yy)
        _beta22 = _yb1 * _beta22
        _beta22Ref = _p33qTr * _yyRef / Val(Form1.KprMenuItem.Text)
        _beta22Ref = _yb2 * _beta22Ref
        db22tr = _p33qTr * Val(InputBoxes(24).Text) * _yyRef / Val(Form1.KprMenuItem.Text)
        db22tr = _yb2 * db22tr

        ' The dimensions are read once here so that the moment formulas below work on numbers.
        _dimension4 = Val(InputBoxes(4).Text)
        _dimension0 = Val(InputBoxes(0).Text)
        _dimension8 = Val(InputBoxes(8).Text)
        _dimension7 = Val(InputBoxes(7).Text)
        _dimension2 = Val(InputBoxes(2).Text)
        _dimension3 = Val(InputBoxes(3).Text)
        _dimension1 = Val(InputBoxes(1).Text)

        ' Each side's moment starts from Text3 or Text4 plus Text5 or Text6 times the height
        ' InputBoxes(4)+InputBoxes(1). Ref divides every term by Kpr, and Tr also multiplies by a
        ' Text2 factor.
        _ml = 0
        _mr = 0
        _mrTr = 0
        _mlTr = 0
        _ml = Val(Text3.Text) + (Val(InputBoxes(4).Text) + Val(InputBoxes(1).Text)) * Val(Text5.Text)
        _mlRef = Val(Text3.Text) / Val(Form1.KprMenuItem.Text) + (Val(InputBoxes(4).Text) + Val(InputBoxes(1).Text)) * Val(Text5.Text) / Val(Form1.KprMenuItem.Text)
        _mlTr = Val(Text3.Text) * Val(Text2(9).Text) / Val(Form1.KprMenuItem.Text) + (Val(InputBoxes(4).Text) + Val(InputBoxes(1).Text)) * Val(Text5.Text) * Val(Text2(10).Text) / Val(Form1.KprMenuItem.Text)
        _mr = Val(Text4.Text) + (Val(InputBoxes(4).Text) + Val(InputBoxes(1).Text)) * Val(Text6.Text)
        _mrRef = Val(Text4.Text) / Val(Form1.KprMenuItem.Text) + (Val(InputBoxes(4).Text) + Val(InputBoxes(1).Text)) * Val(Text6.Text) / Val(Form1.KprMenuItem.Text)
        _mrTr = Val(Text4.Text) / Val(Form1.KprMenuItem.Text) * Val(Text2(7).Text) + (Val(InputBoxes(4).Text) + Val(InputBoxes(1).Text)) * Val(Text6.Text) / Val(Form1.KprMenuItem.Text) * Val(Text2(8).Text)
92386:
        alf1 = 0
        alf2 = 0
        alf3 = 0
        alf4 = 0
        alf2 = 0
        alf4 = 0
        alf3 = 0

        alf1 = alf2 / (_dimension8 - alf4 - alf3)
        alf1 = Math.Atan(alf1)
8956:
        ' alf5 is half of InputBoxes(8). Vertical loads take lever arms measured from this
        ' midpoint. Horizontal resultants take arms from the bottom of their height: H/3 for a
        ' triangle and H/2 for a rectangle.
        alf5 = _dimension8 / 2
        _ml = (_dimension4 + _dimension2) / 3 * _beta1 + (_dimension4 + _dimension2) / 2 * _beta11 + _ml
        _mlRef = (_dimension4 + _dimension2) / 3 * _beta1Ref + (_dimension4 + _dimension2) / 2 * _beta11Ref + _mlRef
        _mlTr = (_dimension4 + _dimension2) / 3 * _beta1Ref + (_dimension4 + _dimension2) / 2 * db11tr + _mlTr
        ' The arm of p3 is alf5 - d7/2. The arm of p33 also uses _rb3Temp and _rb3, or their _rb33
        ' forms for the Ref and Tr variants.
        alf6 = alf5 - _dimension7 / 2
        _ml = _ml + alf6 * _p3 + (alf5 + _rb3Temp + _rb3 / 2 - _dimension7) * _p33
        _mlRef = _mlRef + alf6 * _p3Ref + (alf5 + _rb33Temp + _rb33 / 2 - _dimension7) * _p33Ref
        _mlTr = _mlTr + alf6 * _p3Ref + (alf5 + _rb33Temp + _rb33 / 2 - _dimension7) * _p33Tr
        ' The arm of p2 is alf5 - d7 - d0/2, and its sign chooses the side. For example, d8 = 4,
        ' d7 = 0.5 and d0 = 0.6 give 2 - 0.5 - 0.3 = 1.2, which goes to the left sum; a negative
        ' arm adds its absolute value to the right sum.
        alf6 = alf5 - _dimension7 - _dimension0 / 2
        If alf6 >= 0 Then
            _ml = _ml + alf6 * _p2
            _mlRef = _mlRef + alf6 * _p2Ref
            _mlTr = _mlTr + alf6 * dp2tr
        Else
            _mr = _mr + Math.Abs(alf6) * _p2
            _mrRef = _mrRef + Math.Abs(alf6) * _p2Ref
            _mrTr = _mrTr + Math.Abs(alf6) * dp2tr
        End If
        alf6 = alf5 - _dimension8 / 2
        If alf6 >= 0 Then
            _ml = _ml + alf6 * _p1
            _mlRef = _mlRef + alf6 * _p1Ref
            _mlTr = _mlTr + alf6 * dp1tr
        Else
            _mr = _mr + Math.Abs(alf6) * _p1
            _mrRef = _mrRef + Math.Abs(alf6) * _p1Ref
            _mrTr = _mrTr + Math.Abs(alf6) * dp1tr
        End If
        ' For the band, H - Ya - Yb/2 is the height of its centroid above the bottom; for example,
        ' H = 3, Ya = 1 and Yb = 2 give 1.
        _mr = _mr + (_dimension4 + _dimension3) / 3 * _beta2 + (_dimension4 + _dimension3 - _ya1 - _yb1 / 2) * _beta22
        _mrRef = _mrRef + (_dimension4 + _dimension3) / 3 * _beta2Ref + (_dimension4 + _dimension3 - _ya2 - _yb2 / 2) * _beta22Ref
        _mrTr = _mrTr + (_dimension4 + _dimension3) / 3 * _beta2Ref + (_dimension4 + _dimension3 - _ya2 - _yb2 / 2) * db22tr
        ' This arm reduces to (d7+d0)/2. With d8 = 4, d7 = 0.5 and d0 = 0.6 it is 2 - 1.45 = 0.55.
        alf6 = _dimension8 - alf5
        alf6 = alf6 - (_dimension8 - _dimension7 - _dimension0) / 2
        _mr = _mr + alf6 * (_p4 + _p44)
        _mrRef = _mrRef + alf6 * (_p4Ref + _p44Ref)
        _mrTr = _mrTr + alf6 * (_p4Ref + dp44tr)

        _mlRef = _mlRef
        _mrRef = _mrRef
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            Call dmldmr()
        End If
        ' The net moment is the right sum minus the left, and the net horizontal force is the
        ' outer-side forces minus the inner-side ones. n_qwalls_ multiplies the Tr band and
        ' uniform forces by Kpr, which cancels their division by Kpr.
        n_mwalls = _mr - _ml
        n_mwalls_ = _mrTr - _mlTr

        n_qwalls = _beta2 + _beta22 - _beta1 - _beta11
        n_qwalls_ = _beta2 + db22tr * Val(Form1.KprMenuItem.Text) - _beta1 - db11tr * Val(Form1.KprMenuItem.Text)

        ' The outer-side totals _er, derr and dertr are set before ras1 is called.
        _er = _beta2 + _beta22
        derr = _beta2Ref + _beta22Ref
        dertr = _beta2Ref + db22tr
        Call ras1()
        ' The diagram intensities come from the resultants: force/H gives the uniform intensity of
        ' a rectangle, and 2·force/H gives the peak of a triangle. For example, 31.0 over 3 m
        ' gives back the peak of about 20.7.
        _x1 = (_beta11) / (_dimension2 + _dimension4)
        _x1Ref = (_beta11Ref) / (_dimension2 + _dimension4)
        _x1Tr = db11tr / (_dimension2 + _dimension4)
        _x2 = (_beta1 * 2) / (_dimension2 + _dimension4)
        _x2Ref = (_beta1Ref * 2) / (_dimension2 + _dimension4)

        ' The band intensity divides by Yb, and it is set to 0 when the band length was clamped to
        ' 0.
        If (_yb1 = 0) Then
            _x3 = 0
        Else
            _x3 = _beta22 / _yb1
        End If
        If (_yb2 = 0) Then
            _x3Ref = 0
        Else
            _x3Ref = _beta22Ref / _yb2
        End If
        If (_yb2 = 0) Then
            _x3Tr = 0
        Else
            _x3Tr = db22tr / _yb2
        End If

        _x4 = (_beta2 * 2) / (_dimension3 + _dimension4)
        _x4Ref = (_beta2Ref * 2) / (_dimension3 + _dimension4)
920:
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & NewLine & "Рисунок. Схема нагрузок на стену по I группе ПС" & NewLine & NewLine
        End If
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & NewLine & "Рисунок. Схема нагрузок на стену по II группе ПС" & NewLine & NewLine
        End If
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & NewLine
        End If
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & "*** Расчет усилий в сечениях ***" & NewLine & NewLine
        End If
        sech_1()
        If _iter = 0 And Check1.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & NewLine & "Рисунок. Усилия в сечениях по I группе ПС" & NewLine & NewLine
        End If
        ' The display values are stored only on the first pass. DispX2S adds the uniform intensity
        ' to the triangle peak, which gives the total intensity at the bottom.
        If _iter = 0 Then
            DispX1S = _x1
            DispX1SAlt = _x1Ref
            DispX2S = _x2 + _x1
            DispX2SAlt = _x1Ref + _x2Ref
            DispX3S = _x3
            DispX3SAlt = _x3Ref
            DispX4S = _x4
            DispX4SAlt = _x4Ref
        End If

        Exit Sub
etrr:
8456:
        ' When the slope is in use and MenuItemGroup(1) is not checked, the message also mentions
        ' the slope angle. A message box is shown only when Tm55Index is 0; when it is 1, NnWIndex
        ' is set to 9 instead.
        If Check3.CheckState = CheckState.Checked And MenuItemGroup(1).Checked <> True Then
            If Tm55Index = 0 Then
                Dim y As Short = MsgBox("Ошибка вычислений ! " & "Проверьте внимательно все ли заданы исходные данные по грунтам. Возможно завышено значение угла наклона р поверхности засыпки к горизонту.", MsgBoxStyle.Critical, "Расчет")
            End If
            If Tm55Index = 1 Then
                NnWIndex = 9
            End If
        Else
            If Tm55Index = 0 Then
                Dim y As Short = MsgBox("Ошибка вычислений ! " & "Проверьте внимательно все ли заданы исходные данные по грунтам.", MsgBoxStyle.Critical, "Расчет")
            End If
            If Tm55Index = 1 Then
                NnWIndex = 9
            End If
        End If
        ' An error during a pass with _iter = 1 sets _iter to 3.
        If _iter = 1 Then
            _iter = 3
        End If
    End Sub
End Class
