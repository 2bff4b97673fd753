' Computes the forced horizontal-rotational vibration amplitude of a machine foundation on piles
' and compares it with a limit that depends on the machine's rotation speed, writing each step
' into a Russian-language report. The single routine works in stages: pile and soil stiffnesses,
' reduced masses, the centre of gravity and mass moment of inertia of the whole installation, the
' two natural frequencies, and finally the amplitude for each of two load combinations. Its inputs
' come from shared form fields, the selected PileGrid row of MomentTable and RosnTable, the pile
' coordinate arrays and the borehole form. Its outputs are KRatio, np_koleb and the text held in
' sgrup.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Management
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Every report line is added only when bindxx is True, while the arithmetic runs either way,
	''' so KRatio and np_koleb are set whether or not a report is wanted. KRatio ends as 0 when the
	''' speed exceeds 1000 rpm and as 100 when the governing amplitude is not positive. Otherwise it
	''' is the amplitude in mm divided by the permitted one.
	''' </summary>
	Private Sub koleb()

        Dim b, gg, ng As Short
        Dim alk As String

        ' All intermediate quantities are Single, so results carry about seven significant digits.
        ' Several names (x1, Szu, dv, b) are reused for different quantities in later stages, so
        ' check which stage a value belongs to before changing it.
        Dim nu, bet, n, g, nh As Single
        Dim nf, pg, pf, th1c, gnu As Single
        Dim Ar, Xr2, Asy, na, Lx, hib As Single
        Dim puckp, Ups, Bet1, Bet2, Kz, Kzred, sumr, Kfired, Bz, Bx As Single
        Dim dv, dvizg, sm1, sm12, gruntv1, sm22, mz As Single
        Dim x1, h4, Szu, ho, zet_ksi, Zuf, Zpf, Szf, hi_koleb, Szf0, Nyo As Single
        Dim k, iksy, w, v, ah, s3k, s4k, ahf, akf, alet_ty, alet_tx As Single
        Dim dmpz, dmpx, dmpf As Single
        Dim akm, mad1, g_opr_max As Single
        ' itek drives the loop over the two load combinations, and itek2 records which one
        ' governed, 1 or 2, for the report.
        Dim itek, itek2, nsk As Short
        ' koleb_vybor marks that the governing combination has been fixed. koleb_arsel_sxema and
        ' its saved copy mmn flag whether the moment-only formula (53) was used instead of (36).
        Dim koleb_arsel_sxema, mmn, koleb_vybor As Boolean

        ' sgrup is assigned here rather than appended to, so any earlier report text is discarded
        ' when reporting is on.
        If bindxx = True Then sgrup = vbCrLf & "----------------------------------" & vbCrLf & "Расчет колебаний фундамента машины с периодическими нагрузками" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "согласно требований СП 26.13330.2012 (раздел 6)" & vbCrLf & vbCrLf

        ' Column 136 of the selected MomentTable row is the machine speed in rpm, as the report
        ' prints it. Above 1000 the check is skipped with KRatio 0, and np_koleb keeps whatever
        ' value it had. CShort rounds first, so 1000.4 still proceeds.
        If CShort(MomentTable(PileGrid.Row, 136)) > 1000 Then
            KRatio = 0
            If bindxx = True Then sgrup = sgrup & "Согласно требований СП 26.13330.2012 п.7.1.15 для массивных фундаментов машин с вращающимися" & vbCrLf & vbCrLf
            If bindxx = True Then sgrup = sgrup & "частями с частотой вращения более 1000 об/мин расчет колебаний допускается не производить." & vbCrLf & vbCrLf
            Exit Sub
        End If

        ' Multiplying by 9.80665 converts the deformation modulus from tonne-force units to the kN
        ' units printed as kPa.
        n = ne_public * 9.80665 'модуль деформации грунта в основании
        If bindxx = True Then sgrup = sgrup & "Значение модуля деформации грунта в основании свай:" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "E = " & VB.Format(n, "0.0###") & "кПа" & vbCrLf

        g = nb0_public

        ' Bored piles take a circular section of diameter d from _Text2_3, and all others a square
        ' of side d with b0 doubled. For d = 0.3 m the circle gives S ≈ 0.0707 m2 and the square
        ' 0.09 m2.
        If BoredPileItem.Checked = True Then
            Xr2 = 3.141592653589793# * (VB.Val(_Text2_3.Text) ^ 2) / 4
            Asy = Xr2
        Else
            Xr2 = VB.Val(_Text2_3.Text) ^ 2
            g = g * 2
            Asy = Xr2
        End If

        If bindxx = True Then sgrup = sgrup & "Коэффициент b0 = " & VB.Format(g, "0.0###") & "м^(-1)" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Площадь сечения сваи S = " & VB.Format(Xr2, "0.0###") & "м2" & vbCrLf

        ' With S = 0.09 m2 the factor 1+sqrt(10/0.09) is about 11.5, so Cz is roughly 11.5·b0·E. A
        ' zero diameter makes S zero and 10/S infinite.
        Ar = g * n * (1 + Math.Sqrt(10 / Xr2)) 'коэф. упругого равномерного сжатия по формуле (5)
        If bindxx = True Then sgrup = sgrup & "Коэффициент упругого равномерного сжатия по формуле (5):" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Cz = b0*E*(1+корень(10/S)) = " & VB.Format(Ar, "0.0###") & "kH/м3" & vbCrLf

        If bindxx = True Then sgrup = sgrup & "Количество свай в кусте N = " & VB.Format(ikolsvv_, "0") & "шт" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Коэффициент деформации (при Yc=3) Ae,yc = " & VB.Format(nae_public, "0.0#####") & "1/м" & vbCrLf

        na = nae_public * 2

        If bindxx = True Then sgrup = sgrup & "Коэффициент упругой деформации по формуле (91):" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "A = 2*Ae,yc = " & VB.Format(na, "0.0#####") & "(1/м)" & vbCrLf

        If bindxx = True Then sgrup = sgrup & "Модуль упругости материала свай Eb = " & VB.Format(ieb_public, "0") & "кПа" & vbCrLf

        If bindxx = True Then sgrup = sgrup & "Момент инерции поперечного сечения сваи I = " & VB.Format(ni_public, "0.0#######") & "м4" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Расчет значений Ae,yc и I смотрите в разделе отчета по расчету несущей способноти сваи по грунту" & vbCrLf



        ' Saves the grid's current row and restores it afterwards, so reading the selected combo
        ' row leaves BoreholeForm.BoreholeGrid on the row it was on.
        gg = BoreholeForm.BoreholeGrid.Row
        ' Combo9's zero-based index is shifted by one to address the BoreholeGrid data rows.
        ' Column 1 of that row supplies the level that is compared with the cap position.
        BoreholeForm.BoreholeGrid.Row = Combo9.SelectedIndex + 1
        BoreholeForm.BoreholeGrid.Col = 1
        Lx = VB.Val(BoreholeForm.BoreholeGrid.Text) - (VB.Val(BoreholeForm.Text1.Text) + VB.Val(Text2(48).Text) - VB.Val(Text2(10).Text))
        BoreholeForm.BoreholeGrid.Row = gg

        ' A positive difference means the cap is not raised above the surface, so the free length
        ' l0 is zero; a negative one is flipped into a positive free length. Everything below uses
        ' l = _grillageLength - Lx as the embedded length, which must stay positive for the
        ' divisions and Tanh calls.
        If Lx > 0 Then
            Lx = 0
        Else
            Lx = -Lx
        End If

        If Lx = 0 Then
            If bindxx = True Then sgrup = sgrup & "Ростверк не является высоким. Принимаем l0 = " & VB.Format(Lx, "0.0##") & "м" & vbCrLf
        Else
            If bindxx = True Then sgrup = sgrup & "Расстояние от подошвы ростверка до поверхности l0 = " & VB.Format(Lx, "0.0##") & "м" & vbCrLf
        End If
        If bindxx = True Then sgrup = sgrup & "Глубина погружения сваи l = " & VB.Format(_grillageLength - Lx, "0.0##") & "м" & vbCrLf

        ' For short piles th(10/l) approaches 1 and l' approaches l. For long piles it approaches
        ' 0 and l' tends to 0.2·l.
        hib = 0.2 * (1 + 4 * Math.Tanh(10 / (_grillageLength - Lx))) * (_grillageLength - Lx)
        If bindxx = True Then sgrup = sgrup & "Глубина l' = 0.2*(1+4*th(10/l))*l = " & VB.Format(hib, "0.0##") & "м" & vbCrLf

        nu = na * (_grillageLength - Lx)
        If bindxx = True Then sgrup = sgrup & "Приведенная глубина погружения сваи lпр = A*l = " & VB.Format(nu, "0.0##") & vbCrLf

        If itsv_public_fom = 0 Then
            If bindxx = True Then sgrup = sgrup & "Свая опирается на нескальный грунт" & vbCrLf
        End If

        If itsv_public_fom = 1 Then
            If bindxx = True Then sgrup = sgrup & "Свая опирается на скалу" & vbCrLf
        End If

        If itsv_public_fom = 2 Then
            If bindxx = True Then sgrup = sgrup & "Свая заделана в скалу" & vbCrLf
        End If

        ' _nodeForceGrid is the table of A0, B0 and C0 for horizontally loaded piles by the reduced
        ' depth (SNiP 2.02.03-85 appendix 1 table 5, SP 24.13330 appendix В, "таблица 8а" of the
        ' report), shipped beside the program in a0b0c0.txt: row 0 the reduced depth 0.5 to 4, rows
        ' 1-3 A0, B0, C0 of a pile on soil, 4-6 on rock, 7-9 embedded in rock. Each value is checked
        ' against the solution of the pile on a base whose stiffness grows with depth (free, pinned
        ' and fixed lower end) to three decimals. It is read once, on the first check.
        If _nodeForceGrid Is Nothing Then
            Dim ff As Short = FreeFile()
            FileOpen(ff, sdir_ & "a0b0c0.txt", OpenMode.Input)
            ' The array is 10 rows by 23 columns and Input fills it row by row, so the file must
            ' hold 230 values in that order, starting with the depth row.
            ReDim _nodeForceGrid(9, 22)
            For ng = 0 To 9
                For b = 0 To 22
                    Input(ff, _nodeForceGrid(ng, b))
                Next
            Next
            FileClose(ff)
        End If

        ' Below 0.5 the first column is used as is, and at 4 or above, b = 21 with bet = 1 lands
        ' exactly on column 22. Otherwise the loop finds the bracketing pair in row 0 and bet is
        ' the fraction between them: with neighbours 1.0 and 1.5 and nu = 1.2, bet = 0.2/0.5 =
        ' 0.4.
        If nu <= 0.5 Then
            bet = 0
            b = 0
        ElseIf nu >= 4 Then
            bet = 1
            b = 21
        Else
            For b = 0 To 21
                If nu >= _nodeForceGrid(0, b) And nu <= _nodeForceGrid(0, b + 1) Then bet = (nu - _nodeForceGrid(0, b)) / (_nodeForceGrid(0, b + 1) - _nodeForceGrid(0, b)) : Exit For
            Next
            ' If no bracket matches, the For loop finishes with b at 22, and only a message box
            ' signals it.
            If b > 21 Then MsgBox("Ошибка вычисления 0248302", MsgBoxStyle.Critical, "")
        End If

        ' Support condition 0, 1 or 2 maps ng to row 1, 4 or 7. The next two rows give B0 and C0,
        ' and all three are interpolated with the same b and bet.
        ng = itsv_public_fom * 3 + 1
        nf = _nodeForceGrid(ng, b) + bet * (_nodeForceGrid(ng, b + 1) - _nodeForceGrid(ng, b))
        pg = _nodeForceGrid(ng + 1, b) + bet * (_nodeForceGrid(ng + 1, b + 1) - _nodeForceGrid(ng + 1, b))
        pf = _nodeForceGrid(ng + 2, b) + bet * (_nodeForceGrid(ng + 2, b + 1) - _nodeForceGrid(ng + 2, b))

        ' Check4 on the capacity form chooses between the two expressions for p, reported as
        ' formulas (92) and (93). With l0 = 0, (92) reduces to A0 and (93) to A0 - B0^2/C0.
        If rennolix.PileCapacityForm.Check4.Checked = False Then
            th1c = nf + 2 * pg * Lx * na + pf * ((Lx * na) ^ 2) + ((Lx * na) ^ 3) / 3
        Else
            th1c = nf + 1 / (pf + Lx * na) * (pg * (((Lx * na) ^ 2) - pg) + ((Lx * na) ^ 3) / 3 * (pf + Lx * na / 4))
        End If

        ' gnu is the group's horizontal stiffness Kx,red. It later divides the load amplitudes and
        ' sets the horizontal frequency, so p must not be zero.
        gnu = ikolsvv_ * (na ^ 3) * ieb_public * ni_public / th1c
        If bindxx = True Then sgrup = sgrup & "По таблице 8а значение коэффициента A0 = " & VB.Format(nf, "0.0##") & vbCrLf
        If bindxx = True Then sgrup = sgrup & "По таблице 8а значение коэффициента B0 = " & VB.Format(pg, "0.0##") & vbCrLf
        If bindxx = True Then sgrup = sgrup & "По таблице 8а значение коэффициента C0 = " & VB.Format(pf, "0.0##") & vbCrLf

        If Not rennolix.PileCapacityForm.Check4.Checked Then
            If bindxx = True Then sgrup = sgrup & "По формуле (92):" & vbCrLf
            If bindxx = True Then sgrup = sgrup & "p = A0+2*B0*l0*A+C0*(l0*A)^2+(l0*A)^3/3 = " & VB.Format(th1c, "0.0#####") & vbCrLf
        Else
            If bindxx = True Then sgrup = sgrup & "По формуле (93):" & vbCrLf
            If bindxx = True Then sgrup = sgrup & "p = A0+1/(C0+l0*A)*(B0*((l0*A)^2-B0)+(l0*A)^3/3*(C0+l0*A/4)) = " & VB.Format(th1c, "0.0#####") & vbCrLf
        End If

        If bindxx = True Then sgrup = sgrup & "Коэффициент жесткости основания по формуле (90):" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Kx,red = N*A^3*Eb*I/p = " & VB.Format(gnu, "0.0###") & "кH/м" & vbCrLf


        ' Cp,m averages the side resistance sum over the embedded length l.
        puckp = ncpk_total / (_grillageLength - Lx)
        If bindxx = True Then sgrup = sgrup & "По таблицам 7 и 8 сумарное значение упругого сопротивления грунта на боковой поверхности сваи:" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Сумма(Cp,k*lk) = " & VB.Format(ncpk_total, "0.0##") & "кПа" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "До глубины l' Сумма(Cp,k*lk)' = " & VB.Format(ncpk_total_ll, "0.0##") & "кПа" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Значение Cp,m = Сумма(Cp,k*lk)/l = " & VB.Format(puckp, "0.0##") & "кH/м3" & vbCrLf

        ' Driven piles take a square perimeter of 4d and all others a circular one of πd.
        If DrivenPileItem.Checked Then
            Ups = VB.Val(_Text2_3.Text) * 4
        Else
            Ups = VB.Val(_Text2_3.Text) * 3.141592653589793#
        End If
        If bindxx = True Then sgrup = sgrup & "Периметр сечения сваи u = " & VB.Format(Ups, "0.0##") & "м" & vbCrLf

        If bindxx = True Then sgrup = sgrup & "Площадь сечения сваи Ap = " & VB.Format(Asy, "0.0##") & "м2" & vbCrLf


        ' As tanh(B·l) approaches 1 for long piles, formula (87) tends to N·Eb·Ap·B, and the tip
        ' term A1 drops out.
        Bet1 = Math.Sqrt(puckp * Ups / ieb_public / Asy)

        If bindxx = True Then sgrup = sgrup & "Значение B = корень(Cp,m*u/Eb/Ap) = " & VB.Format(Bet1, "0.0#####") & "(1/м)" & vbCrLf

        Bet2 = Ar / ieb_public
        If bindxx = True Then sgrup = sgrup & "Значение A1 = Cz/Eb = " & VB.Format(Bet2, "0.0#####") & "(1/м)" & vbCrLf

        Kz = ikolsvv_ * ieb_public * Asy * Bet1 * (Bet1 * Math.Tanh(Bet1 * (_grillageLength - Lx)) + Bet2) / (Bet1 + Bet2 * Math.Tanh(Bet1 * (_grillageLength - Lx)))
        If bindxx = True Then sgrup = sgrup & "По формуле (87):" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "K'z,red = N*Eb*Ap*B*(B*th(B*l)+A1)/(B+A1*th(B*l)) = " & VB.Format(Kz, "0.0#####") & "кH/м" & vbCrLf

        ' The free length l0 acts in series with the embedded stiffness, so when l0 = 0 Kzred
        ' equals Kz.
        Kzred = Kz / (1 + Kz * Lx / ikolsvv_ / ieb_public / Asy)
        If bindxx = True Then sgrup = sgrup & "По формуле (86):" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Kz,red = K'z,red/(1+K'z,red*l0/N/Eb/Ap) = " & VB.Format(Kzred, "0.0#####") & "кH/м" & vbCrLf

        sumr = 0
        If bindxx = True Then sgrup = sgrup & "Сумма квадратов расстояний от оси свай до горизонтальной оси, проходящей через" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "центр тяжести подошвы фундамента перпендикулярно плоскости колебаний:" & vbCrLf
        ' Column 139 picks the plane of vibration: 0 uses the piles' Y coordinates and the My/Ty
        ' loads, and most later branches treat any other value as the X plane.
        If CShort(MomentTable(PileGrid.Row, 139)) = 0 Then
            ' coory1 and coorx1 are read from index 1 to ikolsvv_, so they must hold at least that
            ' many pile offsets from the axis through the base centroid.
            For b = 1 To ikolsvv_
                sumr = sumr + (coory1(b) ^ 2)
            Next
        Else
            For b = 1 To ikolsvv_
                sumr = sumr + (coorx1(b) ^ 2)
            Next
        End If

        ' Four piles at ±1 m give sumr = 4 m2 and Kф,red = Kzred·4/4 = Kzred.
        Kfired = Kzred * sumr / ikolsvv_

        If bindxx = True Then sgrup = sgrup & "Сумма(rh,i^2) = " & VB.Format(sumr, "0.0#####") & "м2" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Коэффициент жесткости основания по формуле (97):" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Kф,red = Kz,red*Сумма(rh,i^2)/N = " & VB.Format(Kfired, "0.0###") & "кН*м" & vbCrLf

        ' A side resistance sum of 50000 to depth l' over l = 10 m gives Bz = 2·50000/10/10000 = 1
        ' and Bx = 0.25.
        Bz = 2 * ncpk_total_ll / (_grillageLength - Lx) / 10000
        If bindxx = True Then sgrup = sgrup & "Bz = 2*Сумма(Cp,k*lk)'/l/10000 = " & VB.Format(Bz, "0.0#####") & vbCrLf
        Bx = 0.25 * Bz
        If bindxx = True Then sgrup = sgrup & "По формуле (89):" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Bx = 0.25*Bz = " & VB.Format(Bx, "0.0#####") & vbCrLf


        dvizg = 0
        dv = 0

        ' A protruding block is considered only when the cap height exceeds its depth. Its height
        ' dv, plan nx_podkol by ny_podkol, and the unit mass from LayerFirstMenuItem give dvizg;
        ' otherwise dvizg and dv stay 0.
        If _grillageHeight > _grillageDepth Then
            dv = _grillageHeight - _grillageDepth
            dvizg = nx_podkol * ny_podkol * dv * VB.Val(LayerFirstMenuItem.Text)
        End If

        ' sm1 is one pile's embedded mass and gruntv1 its free-length mass, both using the unit
        ' mass in LayerSecondMenuItem. With l0 = 0 the free part is zero.
        sm1 = Asy * (_grillageLength - Lx) * VB.Val(LayerSecondMenuItem.Text)
        sm12 = ikolsvv_ * sm1

        gruntv1 = Asy * Lx * VB.Val(LayerSecondMenuItem.Text)
        sm22 = ikolsvv_ * gruntv1


        ' np_koleb is not a local, so mx,red stays shared after the call. Only the embedded pile
        ' mass is scaled by Bx, while the free part counts in full.
        np_koleb = _totalLoadN + Bx * sm12 + sm22

        ' mz is what remains of _totalLoadN1 after removing the protruding block. It is placed
        ' below as the main cap body.
        mz = _totalLoadN1 - dvizg


        ' kN/m divided by tonnes gives s^-2, so Yx comes out in rad/s.
        nh = Math.Sqrt(gnu / np_koleb)
        If bindxx = True Then sgrup = sgrup & "Масса всех свай на участке выше поверхности:" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Sm2 = " & VB.Format(sm22, "0.0###") & "т" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Масса всех свай в грунте:" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Sm1 = " & VB.Format(sm12, "0.0###") & "т" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Масса всей установки (ростверка с засыпкой грунта на его обрезах и выступах и машины):" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "mr = " & VB.Format(_totalLoadN, "0.0###") & "т" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "По формуле (88):" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "mx,red = mr+Bx*Sm1+Sm2 = " & VB.Format(np_koleb, "0.0###") & "т" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Угловая частота горизонтальных колебаний по формуле (47):" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Yx = корень(Kx,red/mx,red) = " & VB.Format(nh, "0.0###") & "c^(-1)" & vbCrLf

        x1 = 0
        h4 = 0
        Szu = 0

        ' Columns 141, 145, 149, 153 and 157 each start a four-column item. The first column is a
        ' mass, offsets 1 and 2 give the plan coordinate chosen by column 139, and offset 3 gives
        ' Z. This pass sums first moments to locate the common centre of gravity.
        For b = 141 To 157 Step 4

            x1 = x1 + MomentTable(PileGrid.Row, b) * MomentTable(PileGrid.Row, b + 3)
            h4 = h4 + MomentTable(PileGrid.Row, b)


            If CShort(MomentTable(PileGrid.Row, 139)) = 0 Then
                Szu = Szu + MomentTable(PileGrid.Row, b) * MomentTable(PileGrid.Row, b + 2)
            Else
                Szu = Szu + MomentTable(PileGrid.Row, b) * MomentTable(PileGrid.Row, b + 1)
            End If

        Next

        dv = 0

        If _grillageHeight > _grillageDepth Then
            dv = _grillageHeight - _grillageDepth
            ' Z is zero at the foundation top and negative downward. The protrusion's centre sits
            ' at -dv/2 and the main body's at -depth/2 - dv, directly below it.
            x1 = x1 + dvizg * -dv / 2
            h4 = h4 + dvizg
        End If

        x1 = x1 + mz * (-_grillageDepth / 2 - dv)
        h4 = h4 + mz

        If CShort(MomentTable(PileGrid.Row, 139)) = 0 Then
            Szu = Szu + mz * -isogsy / 1000
        Else
            Szu = Szu + mz * -_gridSpacingX / 1000
        End If

        ' The centroid coordinates are total first moment over total mass h4, which must be
        ' nonzero. For example, 10 t at z = -1 and 30 t at z = -3 give Zu = -100/40 = -2.5.
        ho = Szu / h4


        zet_ksi = x1 / h4
        If CShort(MomentTable(PileGrid.Row, 139)) = 0 Then
            If bindxx = True Then sgrup = sgrup & "Расстояния (вдоль Y) в плане от общего центра тяжести установки до центра верхней грани фундамента:" & vbCrLf
        Else
            If bindxx = True Then sgrup = sgrup & "Расстояния (вдоль X) в плане от общего центра тяжести установки до центра верхней грани фундамента:" & vbCrLf
        End If
        If bindxx = True Then sgrup = sgrup & "hl = " & VB.Format(ho, "0.0###") & "м" & vbCrLf

        Zuf = zet_ksi

        ' h2 = Zu + cap height is the distance from the centroid down to the base: Zu = -2.5 with
        ' height 4 gives 1.5. zet_ksi is then replaced by |Zu| as h1.
        Zpf = zet_ksi + _grillageHeight
        zet_ksi = Math.Abs(zet_ksi)
        If bindxx = True Then sgrup = sgrup & "Расстояния от общего центра тяжести установки до верхней грани фундамента:" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "h1 = " & VB.Format(zet_ksi, "0.0###") & "м" & vbCrLf

        If bindxx = True Then sgrup = sgrup & "Расстояния от общего центра тяжести установки до подошвы фундамента:" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "h2 = " & VB.Format(Zpf, "0.0###") & "м" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Координата Z центра тяжести установки относительно нулевой точки (верх фундамента):" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Zu = " & VB.Format(Zuf, "0.0###") & "м" & vbCrLf
        x1 = 0


        ' In this second pass each item adds mass times squared distance to the centroid axis in
        ' the vibration plane. Squaring the square root simply returns the sum of squares.
        For b = 141 To 157 Step 4


            If CShort(MomentTable(PileGrid.Row, 139)) = 0 Then
                x1 = x1 + MomentTable(PileGrid.Row, b) * Math.Sqrt((MomentTable(PileGrid.Row, b + 3) - Zuf) ^ 2 + (MomentTable(PileGrid.Row, b + 2) - ho) ^ 2) ^ 2
            Else
                x1 = x1 + MomentTable(PileGrid.Row, b) * Math.Sqrt((MomentTable(PileGrid.Row, b + 3) - Zuf) ^ 2 + (MomentTable(PileGrid.Row, b + 1) - ho) ^ 2) ^ 2
            End If
        Next

        ' Columns 161 to 165 are added to the inertia total without any distance term.
        For b = 161 To 165
            x1 = x1 + MomentTable(PileGrid.Row, b)
        Next

        ' The protrusion is placed at plan offset 0 and also gets its own rectangular inertia,
        ' (a^2 + h^2)/12 times its mass, where a is its plan side in the vibration plane.
        If _grillageHeight > _grillageDepth Then
            x1 = x1 + dvizg * Math.Sqrt((-dv / 2 - Zuf) ^ 2 + ho ^ 2) ^ 2
            If CShort(MomentTable(PileGrid.Row, 139)) = 0 Then
                x1 = x1 + dvizg * (ny_podkol ^ 2 + dv ^ 2) / 12
            Else
                x1 = x1 + dvizg * (nx_podkol ^ 2 + dv ^ 2) / 12
            End If
        End If
        ' The main body is at plan offset -isogsy/1000 (or -_gridSpacingX/1000). Its gap to ho
        ' squared equals (offset/1000 + ho)^2, so the sign flip here does not change the result.
        If CShort(MomentTable(PileGrid.Row, 139)) = 0 Then
            x1 = x1 + mz * Math.Sqrt((-_grillageDepth / 2 - dv - Zuf) ^ 2 + (isogsy / 1000 + ho) ^ 2) ^ 2
        Else
            x1 = x1 + mz * Math.Sqrt((-_grillageDepth / 2 - dv - Zuf) ^ 2 + (_gridSpacingX / 1000 + ho) ^ 2) ^ 2
        End If
        If CShort(MomentTable(PileGrid.Row, 139)) = 0 Then
            x1 = x1 + mz * (_transverseLoadB ^ 2 + _grillageDepth ^ 2) / 12
        Else
            x1 = x1 + mz * (_transverseLoadA ^ 2 + _grillageDepth ^ 2) / 12
        End If

        ' Szf keeps Sф,r. Szu and hi_koleb are then reused for the pile mass moments about the
        ' same axis, embedded and free.
        Szf = x1
        Szu = 0
        hi_koleb = 0
        If CShort(MomentTable(PileGrid.Row, 139)) = 0 Then
            For b = 1 To ikolsvv_
                Szu = Szu + (sm1 * coory1(b) ^ 2)
                hi_koleb = hi_koleb + (gruntv1 * coory1(b) ^ 2)
            Next
        Else
            For b = 1 To ikolsvv_
                Szu = Szu + (sm1 * coorx1(b) ^ 2)
                hi_koleb = hi_koleb + (gruntv1 * coorx1(b) ^ 2)
            Next
        End If


        ' Sф,red = 100 t·m2, mx,red = 50 t and h2 = 1 m give Sф0,red = 150 t·m2.
        x1 = Szf + Bz * Szu + hi_koleb
        Szf0 = x1 + np_koleb * (Zpf ^ 2)

        ' The gravity term 9.806652·mx,red·h2 lowers the rocking stiffness, and the radicand must
        ' stay positive for Yф to be a real number.
        Nyo = Math.Sqrt((Kfired - np_koleb * 9.806652 * Zpf) / Szf0)
        If bindxx = True Then sgrup = sgrup & "Момент инерции массы всей установки (ростверка с засыпкой грунта на его обрезах и выступах и машины) относительно оси, проходящей через общий центр тяжести перпендикулярно плоскости колебаний:" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Sф,r = " & VB.Format(Szf, "0.0###") & "т*м2" & vbCrLf
        If bindxx = True And dv > 0 Then sgrup = sgrup & "Значение Sф,r высчислено с учетом веса выступающей части ростверка выше планировки по габариту заданного подколонника" & vbCrLf

        If bindxx = True Then sgrup = sgrup & "Значение суммы(mi,p*rh,i^2) = " & VB.Format(Szu, "0.0#####") & "т*м2" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Значение суммы(mi,0*rh,i^2) = " & VB.Format(hi_koleb, "0.0#####") & "т*м2" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "По формуле (95):" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Sф,red = Sф,r+Bz*Cумма(mi,p*rh,i^2)+Cумма(mi,0*rh,i^2) = " & VB.Format(x1, "0.0###") & "т*м2" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Момент инерции массы всей установки относительно оси, проходящей через центр тяжести подошвы фундамента перпендикулярно плоскости колебаний по формуле (96):" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Sф0,red = Sф,red+mx,red*h2*h2 = " & VB.Format(Szf0, "0.0###") & "т*м2" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Угловая частота вращательных колебаний по формуле (48):" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Yф = корень((Kф,red-9.806652*mx,red*h2)/Sф0,red) = " & VB.Format(Nyo, "0.0###") & "c^(-1)" & vbCrLf

        koleb_vybor = False

        ' Each pass evaluates one load combination: nsk = 0 or 6 shifts the RosnTable columns,
        ' where nsk+9 to nsk+12 hold Mx, My, Tx and Ty as the report prints them.
        For itek = 1 To 2

            nsk = (itek - 1) * 6

            If CShort(MomentTable(PileGrid.Row, 139)) = 0 Then
                ' When both the moment and the force of the chosen plane are zero, the amplitude
                ' is set to -1 and the formulas are skipped. That combination then loses against
                ' any amplitude above -1.
                If VB.Val(RosnTable(PileGrid.Row, nsk + 12)) = 0 And VB.Val(RosnTable(PileGrid.Row, nsk + 10)) = 0 Then akm = -1 : GoTo metka444
                If VB.Val(RosnTable(PileGrid.Row, nsk + 12)) = 0 Then
                    k = 0
                Else
                    ' With M = 2, T = 1, |Zu| = 2.5 and h2 = 1.5, k = |2 + 2.5| / 1.5 = 3.
                    k = Math.Abs(VB.Val(RosnTable(PileGrid.Row, nsk + 10)) + VB.Val(RosnTable(PileGrid.Row, nsk + 12)) * Math.Abs(Zuf)) / Math.Abs(VB.Val(RosnTable(PileGrid.Row, nsk + 12)) * Zpf)
                End If
            Else
                If VB.Val(RosnTable(PileGrid.Row, nsk + 11)) = 0 And VB.Val(RosnTable(PileGrid.Row, nsk + 9)) = 0 Then akm = -1 : GoTo metka444
                If VB.Val(RosnTable(PileGrid.Row, nsk + 11)) = 0 Then
                    k = 0
                Else
                    k = Math.Abs(VB.Val(RosnTable(PileGrid.Row, nsk + 9)) + VB.Val(RosnTable(PileGrid.Row, nsk + 11)) * Math.Abs(Zuf)) / Math.Abs(VB.Val(RosnTable(PileGrid.Row, nsk + 11)) * Zpf)
                End If
            End If

            ' x1 still holds Sф,red from formula (95) at this point, which is why B is computed
            ' from it.
            iksy = (Zpf ^ 2) * np_koleb / x1
            dmpz = 0.2
            dmpx = dmpz * 0.6
            dmpf = dmpz * 0.5
            ' 0.105 approximates 2π/60, turning rpm into rad/s: 600 rpm gives w = 63.
            w = MomentTable(PileGrid.Row, 136) * 0.105

            ' Every frequency enters as a ratio to Yx, so nh must be nonzero.
            v = (1 + iksy) * ((Nyo / nh) ^ 2 + Nyo * dmpf / nh / dmpx - ((w / nh) ^ 2) * (1 + Nyo * dmpf / nh / dmpx))
            ah = ((w / nh) ^ 4) + (1 + iksy) * ((Nyo / nh) ^ 2 - ((w / nh) ^ 2) * (1 + ((Nyo / nh) ^ 2) + 4 * dmpx * dmpf * Nyo / nh))
            ' S3 and S4 are fixed at zero, so W1 and W2 equal S1 and S2.
            s4k = 0
            s3k = 0
            ahf = (1 + iksy) * Nyo * dmpf / nh / dmpx + iksy * (1 + k)
            akf = (1 + iksy) * ((Nyo / nh) ^ 2) + iksy * (1 + k) - ((w / nh) ^ 2)
            alet_ty = ahf + iksy * zet_ksi / Zpf * s4k
            alet_tx = akf + iksy * zet_ksi / Zpf * s3k

            koleb_arsel_sxema = False
            ' With zero horizontal force, the moment-only formula (53) is used and flagged for the
            ' report; otherwise formula (36) uses the force. The load (t, t*m) is taken in kN (kN*m)
            ' against Kx,red in kN/m. The amplitude comes out in metres and is printed times 1000
            ' as millimetres.
            If CShort(MomentTable(PileGrid.Row, 139)) = 0 Then akm = VB.Val(RosnTable(PileGrid.Row, nsk + 12)) Else akm = VB.Val(RosnTable(PileGrid.Row, nsk + 11))
            If akm = 0 Then
                If CShort(MomentTable(PileGrid.Row, 139)) = 0 Then akm = VB.Val(RosnTable(PileGrid.Row, nsk + 10)) Else akm = VB.Val(RosnTable(PileGrid.Row, nsk + 9))
                koleb_arsel_sxema = True
                akm = akm * 9.80665 * iksy / gnu / Zpf * Math.Sqrt(((1 + zet_ksi / Zpf * (1 - (w / nh) ^ 2)) ^ 2 + 4 * dmpx ^ 2 * (w / nh) ^ 2 * (1 + zet_ksi / Zpf) ^ 2) / (ah ^ 2 + 4 * dmpx ^ 2 * (w / nh) ^ 2 * v ^ 2))
            Else
                akm = akm * 9.80665 / gnu * Math.Sqrt((alet_tx ^ 2 + 4 * dmpx ^ 2 * (w / nh) ^ 2 * alet_ty ^ 2) / (ah ^ 2 + 4 * dmpx ^ 2 * (w / nh) ^ 2 * v ^ 2))
            End If

metka444:

            If Not koleb_vybor Then
                ' The first pass stores its amplitude and formula flag. On the second pass the
                ' larger amplitude wins, and a tie goes to combination 1.
                If itek = 1 Then mad1 = akm : mmn = koleb_arsel_sxema
                If itek = 2 Then
                    If mad1 < akm Then 'выбираем наибольшее значение амплитуды
                        mad1 = akm
                        mmn = koleb_arsel_sxema
                        ' When combination 2 governs, the loop simply ends and its intermediates
                        ' stay in place for the report.
                        itek2 = 2
                    Else
                        ' When combination 1 governs, pass 2 has overwritten k, iksy, v, ah, ahf,
                        ' akf and the rest. itek is set to 0 so that Next raises it to 1 and
                        ' combination 1 is rerun only to restore them; with koleb_vybor set, mad1
                        ' is untouched and that pass exits the loop.
                        itek2 = 1
                        koleb_vybor = True
                        'повторный расчет для первого сочетания нагрузок
                        itek = 0
                        Continue For
                    End If
                End If
            End If
            If koleb_vybor Then Exit For
        Next

        ' nsk is pointed back at the governing combination so the printed loads match mad1.
        If bindxx = True Then nsk = 6 * (itek2 - 1)
        If bindxx = True Then sgrup = sgrup & "Наибольшее значение амплитуды колебаний получено при расчете на нормативную динамическую нагрузку (сечатание " & VB.Format(itek2, "0") & ")" & vbCrLf
        If CShort(MomentTable(PileGrid.Row, 139)) = 0 Then
            If bindxx = True Then sgrup = sgrup & "Значение Мy = " & VB.Format(VB.Val(RosnTable(PileGrid.Row, nsk + 10)), "0.0###") & "т*м" & vbCrLf
            If bindxx = True Then sgrup = sgrup & "Значение Ty = " & VB.Format(VB.Val(RosnTable(PileGrid.Row, nsk + 12)), "0.0###") & "т" & vbCrLf
        Else
            If bindxx = True Then sgrup = sgrup & "Значение Мx = " & VB.Format(VB.Val(RosnTable(PileGrid.Row, nsk + 9)), "0.0###") & "т*м" & vbCrLf
            If bindxx = True Then sgrup = sgrup & "Значение Tx = " & VB.Format(VB.Val(RosnTable(PileGrid.Row, nsk + 11)), "0.0###") & "т" & vbCrLf
        End If

        ' k is printed only for formula (36), because the (53) amplitude does not use it.
        If Not mmn Then
            If CShort(MomentTable(PileGrid.Row, 139)) = 0 Then
                If bindxx = True Then sgrup = sgrup & "По формуле (46) значение k = (|Mb+Tb*|Zu||)/|Tb|/h2 = " & VB.Format(k, "0.0###") & vbCrLf
            End If
            If CShort(MomentTable(PileGrid.Row, 139)) = 1 Then
                If bindxx = True Then sgrup = sgrup & "По формуле (46) значение k = (|Ma+Ta*|Zu||)/|Ta|/h2 = " & VB.Format(k, "0.0###") & vbCrLf
            End If
        End If

        If bindxx = True Then sgrup = sgrup & "По формуле (45) значение B = h2*h2*mx,red/Sф,red = " & VB.Format(iksy, "0.0###") & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Относительное демпфирование для вертикальных колебаний по СП26.13330.2012 п.6.6.4:" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Sz = 0.2" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Относительное демпфирование для горизонтальных и вращательных колебаний по формулам (15-16):" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Sx = 0.6*Sz = " & VB.Format(dmpx, "0.0###") & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Sф = 0.5*Sz = " & VB.Format(dmpf, "0.0###") & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Частота вращения машины nr = " & VB.Format(MomentTable(PileGrid.Row, 136), "0.0###") & "об/мин" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "Частота вращения машины w = 0.105*nr = " & VB.Format(w, "0.0###") & "c^(-1)" & vbCrLf

        If bindxx = True Then sgrup = sgrup & "По формуле (44) T2 = (1+В)*((Yф/Yx)^2+Yф*Sф/Yx/Sx-(w/Yx)^2*(1+Yф*Sф/Yx/Sx))" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "T2 = " & VB.Format(v, "0.0###") & vbCrLf
        If bindxx = True Then sgrup = sgrup & "По формуле (43) T1 = (w/Yx)^4+(1+В)*((Yф/Yx)^2-(w/Yx)^2*(1+(Yф/Yx)^2+4*Sx*Sф*Yф/Yx))" & vbCrLf
        If bindxx = True Then sgrup = sgrup & "T1 = " & VB.Format(ah, "0.0###") & vbCrLf

        If Not mmn Then
            If bindxx = True Then sgrup = sgrup & "Согласно п.6.2.7 для расчета ah принимаем S3 = S4 = 0" & vbCrLf
            If bindxx = True Then sgrup = sgrup & "По формуле (40) S2 = (1+B)*Yф*Sф/Yx/Sx+B*(1+k) = " & VB.Format(ahf, "0.0###") & vbCrLf
            If bindxx = True Then sgrup = sgrup & "По формуле (39) S1 = (1+B)*(Yф/Yx)^2+B*(1+k)-(w/Yx)^2 = " & VB.Format(akf, "0.0###") & vbCrLf
            If bindxx = True Then sgrup = sgrup & "По формуле (38) W2 = S2+B*h1/h2*S4 = " & VB.Format(alet_ty, "0.0###") & vbCrLf
            If bindxx = True Then sgrup = sgrup & "По формуле (37) W1 = S1+B*h1/h2*S3 = " & VB.Format(alet_tx, "0.0###") & vbCrLf
        End If

        If Not mmn Then
            If bindxx = True Then sgrup = sgrup & "Амплитуда горизонтальных колебаний верхней грани массивного фундамента относительно горизонтальной оси по формуле (36):" & vbCrLf
            If CShort(MomentTable(PileGrid.Row, 139)) = 0 Then alk = "Tb" Else alk = "Ta"
            If bindxx = True Then sgrup = sgrup & "ah = " & alk & "/Kx*корень((W1^2+4*Sx^2*(w/Yx)^2*W2^2)/(T1^2+4*Sx^2*(w/Yx)^2*T2^2)) = " & VB.Format(mad1 * 1000, "0.0####") & "мм" & vbCrLf
        Else
            If bindxx = True Then sgrup = sgrup & "Амплитуда горизонтальных колебаний верхней грани массивного фундамента относительно горизонтальной оси по формуле (53):" & vbCrLf
            If CShort(MomentTable(PileGrid.Row, 139)) = 0 Then alk = "Mb" Else alk = "Ma"
            If bindxx = True Then sgrup = sgrup & "ah = " & alk & "*B/Kx/h2*корень({1+(h1/h2)*[1-(w/Yx)^2]}^2+4*Sx^2*(w/Yx)^2*[1+(h1/h2)]^2/(T1^2+4*Sx^2*(w/Yx)^2*T2^2)) = " & VB.Format(mad1 * 1000, "0.0####") & "мм" & vbCrLf
        End If

        ' The limit au falls with speed: 0.2 mm below 500 rpm, then linearly to 0.15 mm at 750 and
        ' to 0.1 mm at 1000. For example, 600 rpm gives 0.2 - 0.05·100/250 = 0.18 mm.
        g_opr_max = 0.1
        If CShort(MomentTable(PileGrid.Row, 136)) < 500 Then g_opr_max = 0.2
        If CShort(MomentTable(PileGrid.Row, 136)) >= 500 And CShort(MomentTable(PileGrid.Row, 136)) < 750 Then g_opr_max = 0.2 - 0.05 * (MomentTable(PileGrid.Row, 136) - 500) / (750 - 500)
        If CShort(MomentTable(PileGrid.Row, 136)) >= 750 And CShort(MomentTable(PileGrid.Row, 136)) <= 1000 Then g_opr_max = 0.15 - 0.05 * (MomentTable(PileGrid.Row, 136) - 750) / (1000 - 750)
        ' For a positive amplitude, 0.09 mm against a 0.18 mm limit gives KRatio 0.5, and values
        ' above 1 match the failed condition reported below. A non-positive mad1, including the -1
        ' of a combination without loads, gives 100.
        If mad1 > 0 Then KRatio = mad1 * 1000 / g_opr_max Else KRatio = 100
        If bindxx = True Then sgrup = sgrup & "По таблице (5) предельная амлитуда горизонтальных колебаний  au = " & VB.Format(g_opr_max, "0.0####") & "мм" & vbCrLf
        If mad1 * 1000 <= g_opr_max Then
            If bindxx = True Then sgrup = sgrup & "Условие (4) ah,ф <= au выполняется" & vbCrLf & vbCrLf
        Else
            If bindxx = True Then sgrup = sgrup & "Условие (4) ah,ф <= au не выполняется" & vbCrLf & vbCrLf
        End If


    End Sub
End Class
