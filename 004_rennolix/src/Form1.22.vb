' Checks a reinforced concrete pile cap for one load case, reading sizes, strengths and pile data
' from form controls, Module1 and form-level fields. It first checks inclined sections against
' shear on the lower, upper, left and right sides of the pedestal. Each side is followed, where
' needed, by an anchorage check of the bottom mesh at the extreme pile row; then come the slab
' between pedestals, a combined two-direction shear condition, and punching by each pedestal. The
' per-side inputs are arrays of section projections and shear forces ended by a -1 sentinel,
' walked row by row until a section fails or the sentinel is reached. Explanatory lines go to
' ReportBox only when bindxx is set, but every failure message is written regardless and turns
' ReportBox red; shear and anchorage failures end the method at once, while a punching failure
' lets the remaining pedestals run.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports System
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Drawing2D 'линейная и радиальная заливка
Imports System.Math 'sqrt()
Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The sections are chained by GoTo jumps. Each side ends by jumping to the start of the next
    ''' side, reaching the sentinel in a side's loop jumps to that side's anchorage block, and an
    ''' Exit Do always lands on the failure lines placed straight after its loop. Moving a block or
    ''' a label therefore changes which checks run and in what order. QLeftValue, nkipma and nkipp
    ''' are only raised here when a larger ratio turns up, so each keeps the largest utilisation
    ''' seen since it was last set outside this method.
    ''' </summary>
    Private Sub setka2()

        Dim punchRatio, halfShiftX, halfShiftY, edgeCoord As Single
        Dim pedestalCount As Short
        Dim useRatio, firstCapacity, edgeMoment As Single
        Dim rowIndex As Short
        Dim firstShear, soilMomentDown, soilMomentUp, soilMomentLeft, soilMomentRight As Single
        Dim soilShare, bottomSum, topSum, ratio1, ratio2, ratio3, ratio4, rightSum, leftSum As Single
        Dim c2Top, c2Bottom, c1Right, c1Left, openTop, openBottom, openRight, openLeft As Single
        Dim punchForce, edgeTop, edgeBottom, edgeRight, edgeLeft, anchorRatio, auxValue, factLength As Single
        Dim savedRow, pedestalIndex, savedCol As Short
        Dim minLength15d, minLength03, anchorLength, baseLength, bondFactor, barPerimeter, factArea, reqArea As Single
        Dim concreteShear, projection, shearForce, pileSum As Single
        Dim coverText, cutText, pedestalType, pedestalMode, heightText As String
        Dim h0 As Single
        Dim counter As Short
        ' firstProjection also serves as a flag: while it is zero, the current side's first-row
        ' projection, capacity and shear have not yet been stored. That is why it is put back to
        ' zero before each later side starts.
        Dim firstProjection As Single = 0

        ' ratio1 to ratio4 keep the usage factor of the last section checked on the lower, upper,
        ' left and right sides for the combined check. A side that is skipped leaves its value at
        ' zero, so it adds nothing to the pair sums tested later.
        ratio1 = 0
        ratio2 = 0
        ratio3 = 0
        ratio4 = 0
        ' pedestalMode stays empty unless Combo14 is at index 0 or 5. Its character later decides
        ' the slab checks between pedestals: "0" skips them, "1" runs only the X direction, "2"
        ' only the Y direction, and any other value, the empty string included, runs both
        ' directions.
        pedestalMode = ""
        If Combo14.SelectedIndex = 0 Or Combo14.SelectedIndex = 5 Then
            pedestalMode = Mid(Module1.sros(PileGrid.Row, 93), 50, 1)
        End If
        ' For bored piles dss is recomputed from Text2(3) times 0.89; otherwise dss keeps whatever
        ' value it already holds. dss is used further down for pile face positions, both in the
        ' available anchorage length and in the punching contour search.
        If BoredPileItem.Checked Then
            dss = Val(Text2(3).Text) * 0.89
        End If
        ' When reporting is on, a missing bottom mesh diameter stops the method before any output
        ' is written. With reporting off, the same test only happens once an anchorage check is
        ' actually reached.
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "---------------------------------------" & vbCrLf
            ReportBox.Text = ReportBox.Text & "---------------------------------------" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Расчет по прочности наклонных сечений" & vbCrLf
            ReportBox.Text = ReportBox.Text & "на действие поперечной силы" & vbCrLf
            ReportBox.Text = ReportBox.Text & "(с учетом направления момента и боковой силы )." & vbCrLf & vbCrLf
            ReportBox.Text = ReportBox.Text & "Рисунок. Расчетная схема при проверке прочности наклонных сечений ростверка на действие изгибающего момента" & vbCrLf & vbCrLf
            If Val(Combo3.Text) = 0 Then
                counter = MsgBox("Не задан диаметр нижней сетки !", MsgBoxStyle.Critical, "Проверка анкеровки")
                ReportBox.BackColor = Color.Red
                Exit Sub
            End If
        End If
        ' h0 is the height in Text2(10) less Text2(22) less the larger of two offsets: the cover
        ' from Text1(20) in centimetres, or Text2(23) plus two bar diameters from Combo3 in
        ' millimetres. Example: height 1.2, Text2(22) 0.05, cover 5 cm, Text2(23) 0.03 and d 16 mm
        ' give an offset of 0.062 against 0.05, so h0 = 1.2 − 0.05 − 0.062 = 1.088 m. With
        ' Text2(23) 0.01 the offset 0.042 is below 0.05, and h0 = 1.10 m.
        If Val(Text2(23).Text) <> 0 Then
            If Val(Text2(23).Text) + Val(Combo3.Text) * 2 / 1000 < Val(Text1(20).Text) / 100 Then
                h0 = Val(Text2(10).Text) - Val(Text2(22).Text) - Val(Text1(20).Text) / 100
            Else
                h0 = Val(Text2(10).Text) - Val(Text2(22).Text) - (Val(Text2(23).Text) + Val(Combo3.Text) * 2 / 1000)
            End If
        Else
            On Error GoTo 0
            heightText = Text2(10).Text
            cutText = Text2(22).Text
            coverText = Text1(20).Text
            ' With Text2(23) zero only the cover is subtracted, which gives the same result as the
            ' first branch when the bar offset is the smaller of the two.
            h0 = Val(Text2(10).Text) - Val(Text2(22).Text) - Val(Text1(20).Text) / 100
        End If
        ' All extra-load moments and shear forces are cleared before idoppol_ and the optional
        ' polez_ustup1 call. Any value not filled in during this run stays zero, so each later "<>
        ' 0" test skips its addition and its report line.
        fmadop_l = 0
        fmbdop_u = 0
        fndop_down = 0
        fndop_up = 0
        fmadop_r = 0
        fmbdop_d = 0
        fndop_left = 0
        fndop_right = 0
        fmadop_ll = 0
        fmbdop_uu = 0
        fmadop_rr = 0
        fmbdop_dd = 0
        fndop_down1 = 0
        fndop_up1 = 0
        fndop_left1 = 0
        fndop_right1 = 0
        idoppol_()
        ' The extra-load geometry is prepared only when Module1.idoppol is 1 after idoppol_ and
        ' Check7 on the polez form is ticked; both conditions must hold.
        If Module1.idoppol = 1 And My.Forms.polez.Check7.CheckState = CheckState.Checked Then
            ' Each of these four values is half of Text2(6) or Text2(5) less half of Text2(20) or
            ' Text2(21), moved either way by a grid spacing scaled by 1/1000. The two values of
            ' each pair differ only in the sign of that shift.
            nla1010_l = Val(Text2(6).Text) / 2 - Val(Text2(20).Text) / 2 + _gridSpacingX / 1000
            nla1010_r = Val(Text2(6).Text) / 2 - Val(Text2(20).Text) / 2 - _gridSpacingX / 1000
            nlb1010_d = Val(Text2(5).Text) / 2 - Val(Text2(21).Text) / 2 + isogsy / 1000
            nlb1010_u = Val(Text2(5).Text) / 2 - Val(Text2(21).Text) / 2 - isogsy / 1000
            ' qh_dop is Text2(48) minus the height in Text2(10) that h0 was taken from. ExtraQa
            ' and ExtraQb copy Text2(6) and Text2(5) into Module1 just before polez_ustup1 runs.
            qh_dop = Val(Text2(48).Text) - Val(Text2(10).Text)
            Module1.ExtraQa = Val(Text2(6).Text)
            Module1.ExtraQb = Val(Text2(5).Text)
            polez_ustup1()
        End If
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "Рабочая высота сечения h0=" & Format(h0, "0.000") & "м" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Расчет нижней ступени :" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Расчетный момент от реакции свай М=" & Format(dsvpm, "0.000") & "тм" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Расчетный момент от грунта, полезной и плиты Mгп =" & Format(-dsvmv, "0.000") & "тм" & vbCrLf
        End If
        ' pileSum only feeds the report here; the lower-step checks that follow work from dsvmv,
        ' dsvnn and the dcv1 and dcvp1 arrays.
        pileSum = dsvp
        ' An extra-load moment on this side is added into dsvmv, so the later edge moment Msec =
        ' Msec1 − dsvmv already allows for it. The moment at the extreme pile boundary, fmbdop_dd,
        ' is only reported and changes no result.
        If fmbdop_d <> 0 Then
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "Расчетный момент от дополнительных нагрузок Mд = " & Format(-fmbdop_d, "0.000") & "тм" & vbCrLf
            End If
            dsvmv += fmbdop_d
        End If
        If fmbdop_dd <> 0 Then
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "Расчетный момент по обрезу плиты на границе крайней сваи от дополнительных нагрузок Mд1 = " & Format(-fmbdop_dd, "0.000") & "тм" & vbCrLf
            End If
        End If
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "Суммарная реакция свай Qc = " & Format(pileSum, "0.000") & "т" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Сила от грунта, полезной и веса плиты Qгп = " & Format(dsvnn, "0.000") & "т" & vbCrLf
        End If
        ' dsn_kp is cleared on every call. The branch below runs only when ifns1 or ifns2 is zero
        ' while ifns3 and ifns4 are both 1, and only for a positive distance nly_d to the nearest
        ' pile.
        dsn_kp = 0
        If (ifns1 = 0 Or ifns2 = 0) And (ifns3 = 1 And ifns4 = 1) Then
            If nly_d > 0 Then
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Подколонник расположен за пределами свайного куста" & vbCrLf
                End If
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Расстояние от оси колонны до оси ближайшей сваи (за пределами подколонника) Ld = " & Format(nly_d, "0.000") & "м" & vbCrLf
                End If
                ' With nyg zero the moment is Ld·N plus a soil term: with a = Y/2 − dyogy + Ld,
                ' the expression a/2·q·X·a equals a²/2·q·X. Example: Ld 1.2, N 100, Y 3.0, dyogy
                ' 0.2, q 3 t/m² and X 2.0 give a = 2.5 and 120 + 2.5²/2·3·2 = 138.75 t·m.
                If nyg = 0 Then
                    dsn_kp = nly_d * Val(_Text2_1.Text) + (Val(_Text2_5.Text) / 2 - dyogy + nly_d) / 2 * nq_na_m2 * Val(_Text2_6.Text) * (Val(_Text2_5.Text) / 2 - dyogy + nly_d)
                Else
                    ' Within twice nyg of the axis, the moment takes half of Ld·N, plus half of
                    ' _Text2_7 divided by nyg, plus half of _Text2_10·_Text2_9. It then adds the
                    ' soil term with the arm shortened by nyg. soilMomentDown is kept separately
                    ' because the report prints it on its own line.
                    If nly_d <= nyg * 2 Then
                        dsn_kp = nly_d * Val(_Text2_1.Text) / 2 + Val(_Text2_7.Text) / nyg / 2 + Val(_Text2_10.Text) * Val(_Text2_9.Text) / 2
                        auxValue = Val(_Text2_5.Text) / 2 - dyogy - nyg + nly_d
                        soilMomentDown = auxValue ^ 2 / 2 * nq_na_m2 * Val(_Text2_6.Text)
                        dsn_kp += soilMomentDown
                    End If
                    ' Beyond twice nyg, the nyg = 0 formula is reused with Ld replaced by Ld −
                    ' nyg, both in the Ld·N term and inside the arm. For Ld 2.0 and nyg 0.5 the
                    ' arm becomes 1.5.
                    If nly_d > nyg * 2 Then
                        auxValue = nly_d - nyg
                        dsn_kp = auxValue * Val(_Text2_1.Text) + (Val(_Text2_5.Text) / 2 - dyogy + auxValue) / 2 * nq_na_m2 * Val(_Text2_6.Text) * (Val(_Text2_5.Text) / 2 - dyogy + auxValue)
                    End If
                End If
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Общая нагрузка от веса засыпки, плиты и полезной q,tot = " & Format(nq_na_m2, "0.000") & "т/м2" & vbCrLf
                End If
                ' The nyg = 0 path is also reached by a jump from the far case. It adds the given
                ' bottom moment, auxValue = _Text2_10·_Text2_9 + _Text2_7, to dsn_kp before the
                ' comparison; the printed Mк is the negated sum.
                If nyg = 0 Then
45:
                    auxValue = Val(_Text2_10.Text) * Val(_Text2_9.Text) + Val(_Text2_7.Text)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Заданный суммарный момент по низу плиты Myз = " & Format(auxValue, "0.000") & "тм" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Расчетный момент по обрезу плиты по оси ближайшей сваи:" & vbCrLf
                        If nyg = 0 Then
                            ReportBox.Text = ReportBox.Text & " Mк = Ld*N+0.5*(Y/2-dy+Ld)^2*q,tot*X+Myз = " & Format(-dsn_kp - auxValue, "0.000") & "тм" & vbCrLf
                        End If
                        If nyg > 0 Then
                            ReportBox.Text = ReportBox.Text & " Mк = (Ld-Yn/2)*N+0.5*(Y/2-dy+(Ld-Yn/2))^2*q,tot*X+Myз = " & Format(-dsn_kp - auxValue, "0.000") & "тм" & vbCrLf
                        End If
                    End If
                    ' The comparison only raises dsvmv, keeping the larger of the moment already
                    ' there and the moment at the nearest pile axis.
                    If dsn_kp + auxValue > dsvmv Then
                        dsvmv = dsn_kp + auxValue
                    End If
                Else
                    ' In the close case auxValue holds the soil arm, not a given moment, so dsn_kp
                    ' is compared on its own.
                    If nly_d <= nyg * 2 Then
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Момент от грунта, полезной и веса плиты Мгп1 = " & Format(-soilMomentDown, "0.000") & "т" & vbCrLf
                            ReportBox.Text = ReportBox.Text & "Расчетный момент по обрезу плиты по оси ближайшей сваи:" & vbCrLf
                            ReportBox.Text = ReportBox.Text & " Mк = Ld*(N/2+My/Yп)+Ty*hрос/2+Мгп1 = " & Format(-dsn_kp, "0.000") & "тм" & vbCrLf
                        End If
                        If dsn_kp > dsvmv Then
                            dsvmv = dsn_kp
                        End If
                    Else
                        ' For Ld beyond twice nyg, control goes back into the nyg = 0 block above,
                        ' so the given bottom moment is added there too.
                        GoTo 45
                    End If
                End If
                ' Inside this branch a negative result is floored at zero, so the later Msec =
                ' Msec1 − dsvmv cannot exceed Msec1.
                If dsvmv < 0 Then
                    dsvmv = 0
                End If
            End If
        End If
        ' The extra shear forces are only reported here. Of them, only fndop_down enters a
        ' calculation, in the single-section case below.
        If bindxx Then
            If fndop_down <> 0 Then
                ReportBox.Text = ReportBox.Text & "Расчетная поперечная сила от дополнительных нагрузок Qд = " & Format(fndop_down, "0.000") & "тм" & vbCrLf
            End If
            If fndop_down1 <> 0 Then
                ReportBox.Text = ReportBox.Text & "Расчетная поперечная сила от дополнительных нагрузок на границе крайней сваи Qд1 = " & Format(fndop_down1, "0.000") & "тм" & vbCrLf
            End If
        End If
        ' Three cases are separated here. With dcv1(1) ≥ 0 the loop walks the pile rows from row
        ' 1. With dcv1(1) < 0 and no net extra force, the side is reported as piles under the
        ' pedestal and skipped. With dcv1(1) < 0 but a non-zero fndop_down + dsvnn, rowIndex is
        ' left alone and the loop checks one section built from that force.
        If Not (dcv1(1) < 0 And fndop_down + dsvnn <> 0) Then
            If dcv1(1) < 0 Then
                If bindxx Then
                    If Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex = 5 Then
                        ReportBox.Text = ReportBox.Text & "сваи заходят под подколонник" & vbCrLf
                    End If
                    If Combo14.SelectedIndex > 0 And Combo14.SelectedIndex < 5 Then
                        ReportBox.Text = ReportBox.Text & "сваи заходят под вертикальную стену" & vbCrLf
                    End If
                    ReportBox.Text = ReportBox.Text & "(расчет не производится)" & vbCrLf
                End If
                GoTo 8374
            End If
            rowIndex = 1
        End If
        ' Each pass checks one inclined section. A passing section continues to the next row, a
        ' failing one leaves by Exit Do onto the failure lines, and the -1 sentinel sends control
        ' to the anchorage block. The loop relies on a -1 after the last used entry of dcv1 to
        ' end.
        Do
3561:
            If dcv1(1) < 0 And fndop_down + dsvnn <> 0 Then
                ' In the single-section case, the force is the absolute sum of the extra shear and
                ' dsvnn. The projection is the whole distance from the pedestal face to the cap
                ' edge, _capSideY/2 − dyog/2 + dyogy. For a 3.0 m cap, a 0.9 m pedestal and dyogy
                ' 0.1 this is 1.5 − 0.45 + 0.1 = 1.15 m.
                shearForce = Abs(fndop_down + dsvnn)
                projection = _capSideY / 2 - dyog / 2 + dyogy
            Else
                shearForce = dcvp1(rowIndex)
                projection = dcv1(rowIndex)
            End If
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "Расчетное значение поперечной силы Q = " & Format(shearForce, "0.000") & "т" & vbCrLf
                ReportBox.Text = ReportBox.Text & "Длина проекции наклонного сечения с = " & Format(projection, "0.000") & "м" & vbCrLf
            End If
            ' On this side Msec1 comes from row 1: the reaction times its projection plus half of
            ' Text2(3). With 120 t at 0.6 m and Text2(3) 0.3, this gives 120·0.75 = 90 t·m. The
            ' upper and right sides take their last row instead.
            If rowIndex = 1 And dcv1(1) >= 0 Then
                edgeMoment = dcvp1(rowIndex) * (dcv1(rowIndex) + Val(Text2(3).Text) / 2)
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Расчетный момент от реакций свай крайнего ряда Мsec1 = " & Format(edgeMoment, "0.000") & "тм" & vbCrLf
                End If
            End If
            ' Before the capacity is found, the projection is held between 0.6·h0 and 3·h0. With
            ' h0 1.088 the limits are 0.653 and 3.264 m, so a row at 0.4 m is checked at 0.653 m
            ' and one at 4 m at 3.264 m.
            If projection > 3 * h0 Then
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Так как с>3*h0 Принимаем с=3*h0=" & Format(3 * h0, "0.000") & "м" & vbCrLf
                End If
                projection = 3 * h0
            End If
            If projection < 0.6 * h0 Then
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Так как с<0.6*h0 Принимаем с=0.6*h0=" & Format(0.6 * h0, "0.000") & "м" & vbCrLf
                End If
                projection = 0.6 * h0
            End If
            ' This is in tonnes with metre lengths and Rbt in t/m². Sections across Y use the cap
            ' width _capSideX; the left and right sides use _capSideY. Example: 1.5·105·2·1.08²/0.8
            ' ≈ 459 t.
            concreteShear = 1.5 * Val(Text2(25).Text) * _capSideX * h0 ^ 2 / projection
            ' Only the first row's projection, capacity and shear are kept here, because the
            ' anchorage block compares the capacity of that row's section with its own shear.
            If firstProjection = 0 Then
                firstProjection = projection
                firstCapacity = concreteShear
                firstShear = shearForce
            End If
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "По формуле (8.57) СП63.13330.2018:" & vbCrLf
                ReportBox.Text = ReportBox.Text & "Бетон несет (1.5*Rbt*X*h0^2/c) =" & Format(concreteShear, "0.000") & "т" & vbCrLf
            End If
            ' The usage factor is |Q| divided by the concrete capacity. ratio1 is overwritten on
            ' every row, so after the loop it holds the last row checked. A zero capacity skips
            ' the division and leaves useRatio and ratio1 as they were.
            If concreteShear <> 0 Then
                useRatio = Abs(shearForce) / concreteShear
                ratio1 = useRatio
                If useRatio > QLeftValue Then
                    QLeftValue = useRatio
                End If
            End If
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "Коэфф. использования К1 = " & Format(useRatio, "0.000") & vbCrLf
            End If
            ' Equality counts as failure: a section passes only while the capacity is strictly
            ' greater than |Q|.
            If Not (concreteShear > Abs(shearForce)) Then
                Exit Do
            End If
            ' In the single-section case one pass is enough, and control moves on to the upper
            ' step.
            If dcv1(1) < 0 Then
                GoTo 8374
            End If
            ' Reaching the -1 sentinel means every row on this side passed, so control goes to the
            ' anchorage check.
            rowIndex = rowIndex + 1
            If dcv1(rowIndex) = -1 Then
                GoTo 3562
            End If
        Loop
        ' These lines run only after Exit Do. The message is written even with reporting off and
        ' carries the load case index from Combo10; the method then ends without checking the
        ' remaining sides or punching.
        ReportBox.BackColor = Color.Red
        ReportBox.Text = ReportBox.Text & "Не обеспечена прочность бетона на действие поперечной силы на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
        Exit Sub
3562:
        ' The anchorage block works from the row-1 values stored during the loop, not from the
        ' last row checked.
        shearForce = firstShear
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "Проверка наклонных сечений по изгибающему моменту:" & vbCrLf
            ReportBox.Text = ReportBox.Text & "При c = " & Format(firstProjection, "0.0##") & "м бетон несет Q1=" & Format(firstCapacity, "0.000") & "т" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Расчетное значение поперечной силы Qc = " & Format(shearForce, "0.000") & "т" & vbCrLf
        End If
        ' When the first section's capacity exceeds its shear by more than a factor of 1.25, the
        ' anchorage is not checked. Example: Q1 459 t against Qc 300 t gives 1.53, so the block
        ' only reports. Q1 350 t gives 1.17, and the bottom mesh is checked.
        If firstCapacity / Abs(shearForce) > 1.25 Then
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "(Q1/Qc>1.25) Q1/Qc=" & Format(firstCapacity / Abs(shearForce), "0.000") & vbCrLf
            End If
        Else
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "(Q1/Qc>1.25) Q1/Qc=" & Format(firstCapacity / Abs(shearForce), "0.000") & vbCrLf
                ReportBox.Text = ReportBox.Text & "Выполняем проверку на анкеровку арматуры в зоне крайней сваи" & vbCrLf
                ReportBox.Text = ReportBox.Text & "Изгибающий момент Msec=Msec1-|Mгп|=" & Format(edgeMoment - dsvmv, "0.000") & "тм" & vbCrLf
            End If
            ' Msec is Msec1 less the soil, slab and extra-load moment in dsvmv. A non-positive
            ' result ends the check for this side without touching nkipma.
            If edgeMoment - dsvmv <= 0 Then
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Msec<=0 - расчет не производим" & vbCrLf
                End If
            Else
                ' The m_anker item can switch the anchorage check off; Msec has already been
                ' reported above.
                If Not m_anker.Checked Then
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Расчет анкеровки не производим - расчет отключен" & vbCrLf
                    End If
                Else
                    ' Msec in t·m times 100000 is kg·cm, dh01 times 100 is centimetres, and Combo2
                    ' holds Rs in kg/cm², so the result is in cm² with the 0.9 factor the report
                    ' formula prints. Example: Msec 20 t·m, dh01 1.0 m and Rs 3650 give 2 000 000
                    ' / 0.9 / 100 / 3650 ≈ 6.09 cm².
                    reqArea = (edgeMoment - dsvmv) * 100000 / 0.9 / dh01 / 100 / Val(Combo2.Text)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Требуемая площадь арматуры Аs,sec=Msec/0.9/h01/Rs=" & Format(reqArea, "0.000") & "см2" & vbCrLf
                    End If
                    ' The mesh area, the perimeter and the bond factor all depend on the diameter,
                    ' so a zero diameter stops the method with a message box and a red report.
                    If Val(Combo3.Text) = 0 Then
                        counter = MsgBox("Не задан диаметр нижней сетки !", MsgBoxStyle.Critical, "Проверка анкеровки")
                        ReportBox.BackColor = Color.Red
                        Exit Sub
                    End If
                    ' The bar count is the integer part of the width inside both covers divided by
                    ' the spacing, plus one. Example: a 2.0 m width, 5 cm cover and 200 mm spacing
                    ' give (2.0 − 0.1)/200·1000 + 1 = 10.5, so 10 bars. With d 16 mm each bar is
                    ' 1.6²·π/4 ≈ 2.01 cm², about 20.1 cm² in all. The lower and upper sides count
                    ' bars across _capSideX.
                    factArea = (Val(Combo3.Text) / 10) ^ 2 * 3.14159265 / 4 * Int((_capSideX - Val(Text1(20).Text) * 2 / 100) / Val(Text1(2).Text) * 1000 + 1)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Фактическая площадь арматуры Аs,fac=" & Format(factArea, "0.000") & "см2 (сетка d=" & Combo3.Text & "мм, шаг " & Text1(2).Text & "мм  Rs=" & Str(Val(Combo2.Text)) & "кг/см2)" & vbCrLf
                    End If
                    ' The perimeter uses the same bar count, at d/10·π centimetres per bar:
                    ' 1.6·π·10 ≈ 50.3 cm in the example above.
                    barPerimeter = Val(Combo3.Text) / 10 * 3.14159265 * Int((_capSideX - Val(Text1(20).Text) * 2 / 100) / Val(Text1(2).Text) * 1000 + 1)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Периметр сечений арматуры Us = " & Format(barPerimeter, "0.0##") & "см" & vbCrLf
                    End If
                    ' When the mesh area is below the required area, the ratio still goes into
                    ' nkipma before the method ends. A zero area is left out so that the ratio is
                    ' never divided by it.
                    If factArea < reqArea Then
                        If factArea <> 0 Then
                            anchorRatio = reqArea / factArea
                            If anchorRatio > nkipma Then
                                nkipma = anchorRatio
                            End If
                        End If
                        ReportBox.BackColor = Color.Red
                        ReportBox.Text = ReportBox.Text & "Не обеспечена анкеровка нижней сетки в зоне крайней сваи на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Площадь Аs,fac < Аs,sec" & vbCrLf
                        Exit Sub
                    End If
                    ' Bars up to 32 mm use a bond factor of 1, larger bars 0.9. The factor divides
                    ' the base length, so thicker bars need a longer anchorage.
                    If Val(Combo3.Text) <= 32 Then
                        bondFactor = 1
                    Else
                        bondFactor = 0.9
                    End If
                    ' The result is in millimetres. 10·Rs turns kg/cm² into t/m² to match Rbt,
                    ' area over perimeter gives centimetres, and the last ×10 gives millimetres.
                    ' Area over perimeter equals d/4, so this reduces to Rs·d/(10·η·Rbt), with Rbt
                    ' in kg/cm². Example: Rs 3650, d 16 mm, η 1 and Rbt 105 t/m² give
                    ' 10·3650·20.1/2.5/105·10/50.3 ≈ 556 mm.
                    baseLength = 10 * Val(Combo2.Text) * factArea / 2.5 / bondFactor / Val(Text2(25).Text) * 10 / barPerimeter
                    ' The required length scales the base length by the share of the mesh area
                    ' actually needed: 556·6.09/20.1 ≈ 168 mm in the running example.
                    anchorLength = baseLength * reqArea / factArea
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "По формуле (10.1) СП63.13330.2018 базовая длина анкеровки:" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "l0,an = Rs*As,sec/2.5/" & Format(bondFactor, "0.0") & "/Rbt/Us = " & Format(baseLength, "0") & "мм" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "По формуле (10.3) СП63.13330.2018 требуемая длина анкеровки:" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "lan = l0,an*As,sec/As,fac = " & Format(anchorLength, "0") & "мм" & vbCrLf
                    End If
                    ' Three minimums apply: 15 bar diameters, 0.3 of the base length, and 200 mm.
                    ' In the running example these are 240, 167 and 200 mm.
                    minLength15d = 15 * Val(Combo3.Text)
                    minLength03 = 0.3 * baseLength
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Минимальное значение lan = 0.3*l0,an = " & Format(minLength03, "0") & "мм" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Минимальное значение lan = 15*d = " & Format(minLength15d, "0") & "мм" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Минимальное значение lan = " & Format(200, "0") & "мм" & vbCrLf
                    End If
                    ' Each of the three comparisons can only raise anchorLength, so the largest
                    ' bound wins whatever their order. The 168 mm of the example becomes 240 mm.
                    If anchorLength < 200 Then
                        anchorLength = 200
                    End If
                    If anchorLength < minLength03 Then
                        anchorLength = minLength03
                    End If
                    If anchorLength < minLength15d Then
                        anchorLength = minLength15d
                    End If
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Окончательно принимаем lan = " & Format(anchorLength, "0") & "мм" & vbCrLf
                    End If
                    ' With bpole set, the extreme pile is found in Grid1 rather than taken from
                    ' Text2(11), scanning column 1 for its smallest value. Grid1.Text reads the
                    ' current cell, so the cursor is moved row by row; its old row and column are
                    ' restored afterwards so the grid is left where it was.
                    If bpole Then
                        savedCol = Grid1.Col
                        savedRow = Grid1.Row
                        Grid1.Col = 1
                        For counter = 1 To Grid1.Rows - 1
                            Grid1.Row = counter
                            If counter = 1 Then
                                edgeCoord = Val(Grid1.Text)
                            Else
                                If edgeCoord > Val(Grid1.Text) Then
                                    edgeCoord = Val(Grid1.Text)
                                End If
                            End If
5678:
                        Next
                        Grid1.Row = savedRow
                        Grid1.Col = savedCol
                        ' The available length is the distance from the extreme pile axis to the
                        ' cap edge, plus half the pile width dss, less the cover, in millimetres.
                        ' Example: a 3.0 m cap, extreme pile at −1.2 m, dss 0.3 and 5 cm cover
                        ' give (1.5 − 1.2 + 0.15 − 0.05)·1000 = 400 mm.
                        edgeCoord = _capSideY / 2 - Abs(edgeCoord)
                        factLength = (edgeCoord + dss / 2 - Val(Text1(20).Text) / 100) * 1000
                    Else
                        ' Without bpole, Text2(11) is used as the axis-to-edge distance on the
                        ' lower and upper sides; the left and right sides use Text2(12).
                        factLength = (Val(Text2(11).Text) + dss / 2 - Val(Text1(20).Text) / 100) * 1000
                    End If
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Фактическая длина анкеровки lfac = " & Format(factLength, "0") & "мм" & vbCrLf
                    End If
                    ' The ratio of required to available length feeds nkipma whether or not the
                    ' check passes; 240 against 400 mm gives 0.6. A zero available length is left
                    ' out of the ratio.
                    If factLength <> 0 Then
                        anchorRatio = anchorLength / factLength
                        If anchorRatio > nkipma Then
                            nkipma = anchorRatio
                        End If
                    End If
                    ' The available length must be at least the required one; otherwise the method
                    ' ends with a red report.
                    If factLength < anchorLength Then
                        ReportBox.BackColor = Color.Red
                        ReportBox.Text = ReportBox.Text & "Не обеспечена анкеровка нижней сетки в зоне крайней сваи на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Длина анкеровки lfac<lan" & vbCrLf
                        Exit Sub
                    End If
                End If
            End If
        End If
8374:
        ' The upper step repeats the lower-step checks with dsnp, dsvmn, dsvnv, the dcn1 and dcnp1
        ' arrays and fmbdop_u, mirrored so that dyogy enters with the opposite sign.
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "---------------------------------------" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Расчет верхней ступени :" & vbCrLf
        End If
        ' firstProjection and firstShear are cleared so that the upper side stores its own values.
        ' edgeMoment and firstCapacity are not cleared; they keep the lower-step values until this
        ' side sets them.
        firstProjection = 0
        firstShear = 0
        pileSum = dsnp
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "Расчетный момент от реакции свай М=" & Format(dsnpm, "0.000") & "тм" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Расчетный момент от грунта, полезной и плиты Mгп =" & Format(-dsvmn, "0.000") & "тм" & vbCrLf
        End If
        If fmbdop_u <> 0 Then
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "Расчетный момент от дополнительных нагрузок Mд = " & Format(-fmbdop_u, "0.000") & "тм" & vbCrLf
            End If
            ' As on the lower side, only the moment fmbdop_u at the pedestal face is added into
            ' dsvmn; fmbdop_uu is only reported.
            dsvmn += fmbdop_u
        End If
        If fmbdop_uu <> 0 Then
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "Расчетный момент по обрезу плиты на границе крайней сваи от дополнительных нагрузок Mд1 = " & Format(-fmbdop_uu, "0.000") & "тм" & vbCrLf
            End If
        End If
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "Суммарная реакция свай Qc=" & Format(pileSum, "0.000") & "т" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Сила от грунта, полезной и веса плиты Qгп=" & Format(dsvnv, "0.000") & "т" & vbCrLf
        End If
        dsv_kp = 0
        ' This condition mirrors the lower one: ifns3 or ifns4 is zero while ifns1 and ifns2 are
        ' both 1, and the distance used is nly_u.
        If (ifns3 = 0 Or ifns4 = 0) And (ifns1 = 1 And ifns2 = 1) Then
            If nly_u > 0 Then
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Подколонник расположен за пределами свайного куста" & vbCrLf
                    ReportBox.Text = ReportBox.Text & "Расстояние от оси колонны до оси ближайшей сваи (за пределами подколонника) Ld = " & Format(nly_u, "0.000") & "м" & vbCrLf
                End If
                If nyg = 0 Then
                    ' On this side the pedestal offset is added to the arm, a = Y/2 + dyogy + Ld.
                    ' A positive dyogy therefore lengthens the upper arm and shortens the lower
                    ' one.
                    dsv_kp = nly_u * Val(_Text2_1.Text) + (Val(_Text2_5.Text) / 2 + dyogy + nly_u) / 2 * nq_na_m2 * Val(_Text2_6.Text) * (Val(_Text2_5.Text) / 2 + dyogy + nly_u)
                Else
                    If nly_u <= nyg * 2 Then
                        ' In the close case the _Text2_7 and _Text2_10·_Text2_9 terms are
                        ' subtracted instead of added, the mirror of the lower side.
                        dsv_kp = nly_u * Val(_Text2_1.Text) / 2 - Val(_Text2_7.Text) / nyg / 2 - Val(_Text2_10.Text) * Val(_Text2_9.Text) / 2
                        auxValue = Val(_Text2_5.Text) / 2 + dyogy - nyg + nly_u
                        soilMomentUp = auxValue ^ 2 / 2 * nq_na_m2 * Val(_Text2_6.Text)
                        dsv_kp += soilMomentUp
                    End If
                    If nly_u > nyg * 2 Then
                        auxValue = nly_u - nyg
                        dsv_kp = auxValue * Val(_Text2_1.Text) + (Val(_Text2_5.Text) / 2 + dyogy + auxValue) / 2 * nq_na_m2 * Val(_Text2_6.Text) * (Val(_Text2_5.Text) / 2 + dyogy + auxValue)
                    End If
                End If
                ' Here the given bottom moment is subtracted from dsv_kp before the comparison
                ' with dsvmn, whereas the lower side adds it.
                If nyg = 0 Then
451:
                    auxValue = Val(_Text2_10.Text) * Val(_Text2_9.Text) + Val(_Text2_7.Text)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Заданный момент по низу плиты Myз = " & Format(auxValue, "0.000") & "тм" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Общая нагрузка от веса засыпки, плиты и полезной q,tot = " & Format(nq_na_m2, "0.000") & "т/м2" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Расчетный момент по обрезу плиты по оси ближайшей сваи:" & vbCrLf
                        If nyg = 0 Then
                            ReportBox.Text = ReportBox.Text & " Mк = Ld*N+0.5*(Y/2+dy+Ld)^2*q,tot*X+Myз = " & Format(-(dsv_kp - auxValue), "0.000") & "тм" & vbCrLf
                        End If
                        If nyg > 0 Then
                            ReportBox.Text = ReportBox.Text & " Mк = (Ld-Yn/2)*N+0.5*(Y/2+dy+(Ld-Yn/2))^2*q,tot*X+Myз = " & Format(-(dsv_kp - auxValue), "0.000") & "тм" & vbCrLf
                        End If
                    End If
                    ' With dsv_kp 150 and auxValue 30 the candidate is 120 t·m. It replaces dsvmn
                    ' only if it is larger.
                    If dsv_kp - auxValue > dsvmn Then
                        dsvmn = dsv_kp - auxValue
                    End If
                Else
                    If nly_u <= nyg * 2 Then
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Момент от грунта, полезной и веса плиты Мгп1 = " & Format(-soilMomentUp, "0.000") & "т" & vbCrLf
                            ReportBox.Text = ReportBox.Text & "Расчетный момент по обрезу плиты по оси ближайшей сваи:" & vbCrLf
                            ReportBox.Text = ReportBox.Text & " Mк = Ld*(N/2-My/Yп)-Ty*hрос/2+Мгп1 = " & Format(-dsv_kp, "0.000") & "тм" & vbCrLf
                        End If
                        If dsv_kp > dsvmn Then
                            dsvmn = dsv_kp
                        End If
                    Else
                        ' As on the lower side, the far case jumps back into the nyg = 0 block
                        ' above.
                        GoTo 451
                    End If
                End If
                If dsvmn < 0 Then
                    dsvmn = 0
                End If
            End If
        End If
        If bindxx Then
            If fndop_up <> 0 Then
                ReportBox.Text = ReportBox.Text & "Расчетная поперечная сила от дополнительных нагрузок Qд = " & Format(fndop_up, "0.000") & "тм" & vbCrLf
            End If
            If fndop_up1 <> 0 Then
                ReportBox.Text = ReportBox.Text & "Расчетная поперечная сила от дополнительных нагрузок на границе крайней сваи Qд1 = " & Format(fndop_up1, "0.000") & "тм" & vbCrLf
            End If
        End If
        ' The same three cases as on the lower side apply, driven by dcn1(1) and fndop_up + dsvnv.
        If Not (dcn1(1) < 0 And fndop_up + dsvnv <> 0) Then
            If dcn1(1) < 0 Then
                If bindxx Then
                    If Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex = 5 Then
                        ReportBox.Text = ReportBox.Text & "сваи заходят под подколонник" & vbCrLf
                    End If
                    If Combo14.SelectedIndex > 0 And Combo14.SelectedIndex < 5 Then
                        ReportBox.Text = ReportBox.Text & "сваи заходят под вертикальную стену" & vbCrLf
                    End If
                    ReportBox.Text = ReportBox.Text & "(расчет не производится)" & vbCrLf
                End If
                GoTo 8375
            End If
            rowIndex = 1
        End If
        Do
3571:
            If dcn1(1) < 0 And fndop_up + dsvnv <> 0 Then
                shearForce = Abs(fndop_up + dsvnv)
                ' For the single section, the projection runs from the upper pedestal face to the
                ' upper cap edge, _capSideY/2 − dyog/2 − dyogy. With a 3.0 m cap, a 0.9 m pedestal
                ' and dyogy 0.1 this is 0.95 m.
                projection = _capSideY / 2 - dyog / 2 - dyogy
            Else
                shearForce = dcnp1(rowIndex)
                projection = dcn1(rowIndex)
            End If
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "Расчетное значение поперечной силы Q=" & Format(shearForce, "0.000") & "т" & vbCrLf
                ReportBox.Text = ReportBox.Text & "Длина проекции наклонного сечения с=" & Format(projection, "0.000") & "м" & vbCrLf
            End If
            ' Msec1 here comes from the row whose next entry is -1, so on this side the extreme
            ' row is taken as the last entry of dcn1, not the first.
            If dcn1(rowIndex + 1) = -1 And dcn1(1) >= 0 Then
                edgeMoment = dcnp1(rowIndex) * (dcn1(rowIndex) + Val(Text2(3).Text) / 2)
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Расчетный момент от реакций свай крайнего ряда Мsec1 = " & Format(edgeMoment, "0.000") & "тм" & vbCrLf
                End If
            End If
            If projection > 3 * h0 Then
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Так как с>3*h0 Принимаем с = 3*h0 = " & Format(3 * h0, "0.000") & "м" & vbCrLf
                End If
                projection = 3 * h0
            End If
            If projection < 0.6 * h0 Then
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Так как с<0.6*h0 Принимаем с = 0.6*h0 = " & Format(0.6 * h0, "0.000") & "м" & vbCrLf
                End If
                projection = 0.6 * h0
            End If
            concreteShear = 1.5 * Val(Text2(25).Text) * _capSideX * h0 ^ 2 / projection
            ' These three values are overwritten on every pass. When the sentinel is hit they
            ' belong to the last row, the same row that gave Msec1.
            firstProjection = projection
            firstCapacity = concreteShear
            firstShear = shearForce
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "По формуле (8.57) СП63.13330.2018:" & vbCrLf
                ReportBox.Text = ReportBox.Text & "Бетон несет (1.5*Rbt*X*h0^2/c) =" & Format(concreteShear, "0.000") & "т" & vbCrLf
            End If
            If concreteShear <> 0 Then
                useRatio = Abs(shearForce) / concreteShear
                ' ratio2 holds the upper side's last factor, which is later paired with the left
                ' and right factors.
                ratio2 = useRatio
                If useRatio > QLeftValue Then
                    QLeftValue = useRatio
                End If
            End If
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "Коэфф. использования К2 = " & Format(useRatio, "0.000") & vbCrLf
            End If
            If Not (concreteShear > Abs(shearForce)) Then
                Exit Do
            End If
            If dcn1(1) < 0 Then
                GoTo 8375
            End If
            rowIndex = rowIndex + 1
            If dcn1(rowIndex) = -1 Then
                GoTo 3572
            End If
        Loop
        ReportBox.BackColor = Color.Red
        ReportBox.Text = ReportBox.Text & "Не обеспечена прочность бетона на действие поперечной силы на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
        Exit Sub
3572:
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "Проверка наклонных сечений по изгибающему моменту:" & vbCrLf
            ReportBox.Text = ReportBox.Text & "При c = " & Format(firstProjection, "0.0##") & "м бетон несет Q1=" & Format(firstCapacity, "0.000") & "т" & vbCrLf
        End If
        ' shearForce takes the value stored from the last row checked, matching the capacity
        ' printed just above.
        shearForce = firstShear
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "Расчетное значение поперечной силы Qc = " & Format(shearForce, "0.000") & "т" & vbCrLf
        End If
        If firstCapacity / Abs(shearForce) > 1.25 Then
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "(Q1/Qc>1.25) Q1/Qc = " & Format(firstCapacity / Abs(shearForce), "0.000") & vbCrLf
            End If
        Else
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "(Q1/Qc>1.25) Q1/Qc = " & Format(firstCapacity / Abs(shearForce), "0.000") & vbCrLf
                ReportBox.Text = ReportBox.Text & "Выполняем проверку на анкеровку арматуры в зоне крайней сваи" & vbCrLf
                ReportBox.Text = ReportBox.Text & "Изгибающий момент Msec=Msec1-|Mгп| = " & Format(edgeMoment - dsvmn, "0.000") & "тм" & vbCrLf
            End If
            ' On this side Msec subtracts dsvmn. With Msec1 110 t·m and dsvmn 90 t·m, the 20 t·m
            ' of the lower-side example results.
            If edgeMoment - dsvmn <= 0 Then
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Msec <= 0 - расчет не производим" & vbCrLf
                End If
            Else
                If Not m_anker.Checked Then
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Расчет анкеровки не производим - расчет отключен" & vbCrLf
                    End If
                Else
                    reqArea = (edgeMoment - dsvmn) * 100000 / 0.9 / dh01 / 100 / Val(Combo2.Text)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Требуемая площадь арматуры Аs,sec = Msec/0.9/h01/Rs = " & Format(reqArea, "0.000") & "см2" & vbCrLf
                    End If
                    If Val(Combo3.Text) = 0 Then
                        counter = MsgBox("Не задан диаметр нижней сетки !", MsgBoxStyle.Critical, "Проверка анкеровки")
                        ReportBox.BackColor = Color.Red
                        Exit Sub
                    End If
                    ' Like the lower side, the upper side counts bars across _capSideX.
                    factArea = (Val(Combo3.Text) / 10) ^ 2 * 3.14159265 / 4 * Int((_capSideX - Val(Text1(20).Text) * 2 / 100) / Val(Text1(2).Text) * 1000 + 1)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Фактическая площадь арматуры Аs,fac = " & Format(factArea, "0.000") & "см2 (сетка d=" & Combo3.Text & "мм, шаг " & Text1(2).Text & "мм  Rs=" & Str(Val(Combo2.Text)) & "кг/см2)" & vbCrLf
                    End If
                    barPerimeter = Val(Combo3.Text) / 10 * 3.14159265 * Int((_capSideX - Val(Text1(20).Text) * 2 / 100) / Val(Text1(2).Text) * 1000 + 1)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Периметр сечений арматуры Us = " & Format(barPerimeter, "0.0##") & "см" & vbCrLf
                    End If
                    If factArea < reqArea Then
                        If factArea <> 0 Then
                            anchorRatio = reqArea / factArea
                            If anchorRatio > nkipma Then
                                nkipma = anchorRatio
                            End If
                        End If
                        ReportBox.BackColor = Color.Red
                        ReportBox.Text = ReportBox.Text & "Не обеспечена анкеровка нижней сетки в зоне крайней сваи на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Площадь Аs,fac < Аs,sec" & vbCrLf
                        Exit Sub
                    End If
                    If Val(Combo3.Text) <= 32 Then
                        bondFactor = 1
                    Else
                        bondFactor = 0.9
                    End If
                    baseLength = 10 * Val(Combo2.Text) * factArea / 2.5 / bondFactor / Val(Text2(25).Text) * 10 / barPerimeter
                    anchorLength = baseLength * reqArea / factArea
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "По формуле (10.1) СП63.13330.2018 базовая длина анкеровки:" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "l0,an = Rs*As,sec/2.5/" & Format(bondFactor, "0.0") & "/Rbt/Us = " & Format(baseLength, "0") & "мм" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "По формуле (10.3) СП63.13330.2018 требуемая длина анкеровки:" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "lan = l0,an*As,sec/As,fac = " & Format(anchorLength, "0") & "мм" & vbCrLf
                    End If
                    minLength15d = 15 * Val(Combo3.Text)
                    minLength03 = 0.3 * baseLength
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Минимальное значение lan = 0.3*l0,an = " & Format(minLength03, "0") & "мм" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Минимальное значение lan = 15*d = " & Format(minLength15d, "0") & "мм" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Минимальное значение lan = " & Format(200, "0") & "мм" & vbCrLf
                    End If
                    If anchorLength < 200 Then
                        anchorLength = 200
                    End If
                    If anchorLength < minLength03 Then
                        anchorLength = minLength03
                    End If
                    If anchorLength < minLength15d Then
                        anchorLength = minLength15d
                    End If
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Окончательно принимаем lan = " & Format(anchorLength, "0") & "мм" & vbCrLf
                    End If
                    ' Here column 1 is scanned for its largest value. Abs is applied before
                    ' subtracting from half the cap, so the sign of the coordinate does not change
                    ' the distance.
                    If bpole Then
                        savedCol = Grid1.Col
                        savedRow = Grid1.Row
                        Grid1.Col = 1
                        For counter = 1 To Grid1.Rows - 1
                            Grid1.Row = counter
                            If counter = 1 Then
                                edgeCoord = Val(Grid1.Text)
                            Else
                                If edgeCoord < Val(Grid1.Text) Then
                                    edgeCoord = Val(Grid1.Text)
                                End If
                            End If
56781:
                        Next
                        Grid1.Row = savedRow
                        Grid1.Col = savedCol
                        edgeCoord = _capSideY / 2 - Abs(edgeCoord)
                        factLength = (edgeCoord + dss / 2 - Val(Text1(20).Text) / 100) * 1000
                    Else
                        factLength = (Val(Text2(11).Text) + dss / 2 - Val(Text1(20).Text) / 100) * 1000
                    End If
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Фактическая длина анкеровки lfac = " & Format(factLength, "0") & "мм" & vbCrLf
                    End If
                    If factLength <> 0 Then
                        anchorRatio = anchorLength / factLength
                        If anchorRatio > nkipma Then
                            nkipma = anchorRatio
                        End If
                    End If
                    If factLength < anchorLength Then
                        ReportBox.BackColor = Color.Red
                        ReportBox.Text = ReportBox.Text & "Не обеспечена анкеровка нижней сетки в зоне крайней сваи на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Длина анкеровки lfac<lan" & vbCrLf
                        Exit Sub
                    End If
                End If
            End If
        End If
8375:
        ' The left side repeats the checks along X, using dslp, dsvml, dsvnl, the dcl1 and dclp1
        ' arrays and fmadop_l, with nlx_l, nxg and dxogx in place of their Y counterparts.
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "---------------------------------------" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Расчет ступени слева :" & vbCrLf
        End If
        firstProjection = 0
        firstShear = 0
        pileSum = dslp
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "Расчетный момент от реакции свай М=" & Format(dslpm, "0.000") & "тм" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Расчетный момент от грунта, полезной и плиты Mгп =" & Format(-dsvml, "0.000") & "тм" & vbCrLf
        End If
        If fmadop_l <> 0 Then
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "Расчетный момент от дополнительных нагрузок Mд = " & Format(-fmadop_l, "0.000") & "тм" & vbCrLf
            End If
            dsvml += fmadop_l
        End If
        If fmadop_ll <> 0 Then
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "Расчетный момент по обрезу плиты на границе крайней сваи от дополнительных нагрузок Mд1 = " & Format(-fmadop_ll, "0.000") & "тм" & vbCrLf
            End If
        End If
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "Суммарная реакция свай Qc=" & Format(pileSum, "0.000") & "т" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Сила от грунта, полезной и веса плиты Qгп=" & Format(dsvnl, "0.000") & "т" & vbCrLf
        End If
        dsl_kp = 0
        ' For the left side, the test pairs ifns1 and ifns3 against ifns2 and ifns4.
        If (ifns1 = 0 Or ifns3 = 0) And (ifns2 = 1 And ifns4 = 1) Then
            If nlx_l > 0 Then
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Подколонник расположен за пределами свайного куста" & vbCrLf
                End If
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Расстояние от оси колонны до оси ближайшей сваи (за пределами подколонника) Ld = " & Format(nlx_l, "0.000") & "м" & vbCrLf
                End If
                If nxg = 0 Then
                    ' Along X the roles of the cap sizes swap: _Text2_6 enters the arm a = X/2 −
                    ' dxogx + Ld, and _Text2_5 multiplies the soil term. The close case uses
                    ' _Text2_2 and _Text2_8 where the Y sides use _Text2_7 and _Text2_9.
                    dsl_kp = nlx_l * Val(_Text2_1.Text) + (Val(_Text2_6.Text) / 2 - dxogx + nlx_l) / 2 * nq_na_m2 * Val(_Text2_5.Text) * (Val(_Text2_6.Text) / 2 - dxogx + nlx_l)
                Else
                    If nlx_l <= nxg * 2 Then
                        dsl_kp = nlx_l * Val(_Text2_1.Text) / 2 + Val(_Text2_2.Text) / nxg / 2 + Val(_Text2_10.Text) * Val(_Text2_8.Text) / 2
                        auxValue = Val(_Text2_6.Text) / 2 - dxogx - nxg + nlx_l
                        soilMomentLeft = auxValue ^ 2 / 2 * nq_na_m2 * Val(_Text2_5.Text)
                        dsl_kp += soilMomentLeft
                    End If
                    If nlx_l > nxg * 2 Then
                        auxValue = nlx_l - nxg
                        dsl_kp = auxValue * Val(_Text2_1.Text) + (Val(_Text2_6.Text) / 2 - dxogx + auxValue) / 2 * nq_na_m2 * Val(_Text2_5.Text) * (Val(_Text2_6.Text) / 2 - dxogx + auxValue)
                    End If
                End If
                ' This path is also reached from the far case, as on the lower side, and adds the
                ' given moment _Text2_10·_Text2_8 + _Text2_2 to dsl_kp.
                If nxg = 0 Then
452:
                    auxValue = Val(_Text2_10.Text) * Val(_Text2_8.Text) + Val(_Text2_2.Text)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Заданный момент по низу плиты Mxз = " & Format(auxValue, "0.000") & "тм" & vbCrLf
                    End If
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Общая нагрузка от веса засыпки, плиты и полезной q,tot = " & Format(nq_na_m2, "0.000") & "т/м2" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Расчетный момент по обрезу плиты по оси ближайшей сваи:" & vbCrLf
                        If nxg = 0 Then
                            ReportBox.Text = ReportBox.Text & " Mк = Ld*N+0.5*(X/2-dx+Ld)^2*q,tot*Y+Myз = " & Format(-dsl_kp - auxValue, "0.000") & "тм" & vbCrLf
                        End If
                        If nxg > 0 Then
                            ReportBox.Text = ReportBox.Text & " Mк = (Ld-Xn/2)*N+0.5*(Y/2-dx+(Ld-Xn/2))^2*q,tot*Y+Myз = " & Format(-dsl_kp - auxValue, "0.000") & "тм" & vbCrLf
                        End If
                    End If
                    If dsl_kp + auxValue > dsvml Then
                        dsvml = dsl_kp + auxValue
                    End If
                Else
                    If nlx_l <= nxg * 2 Then
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Момент от грунта, полезной и веса плиты Мгп1 = " & Format(-soilMomentLeft, "0.000") & "т" & vbCrLf
                            ReportBox.Text = ReportBox.Text & "Расчетный момент по обрезу плиты по оси ближайшей сваи:" & vbCrLf
                            ReportBox.Text = ReportBox.Text & " Mк = Ld*(N/2+Mx/Xп)+Tx*hрос/2+Мгп1 = " & Format(-dsl_kp, "0.000") & "тм" & vbCrLf
                        End If
                        If dsl_kp > dsvml Then
                            dsvml = dsl_kp
                        End If
                    Else
                        GoTo 452
                    End If
                End If
                If dsvml < 0 Then
                    dsvml = 0
                End If
            End If
        End If
        If bindxx Then
            If fndop_left <> 0 Then
                ReportBox.Text = ReportBox.Text & "Расчетная поперечная сила от дополнительных нагрузок Qд = " & Format(fndop_left, "0.000") & "тм" & vbCrLf
            End If
            If fndop_left1 <> 0 Then
                ReportBox.Text = ReportBox.Text & "Расчетная поперечная сила от дополнительных нагрузок на границе крайней сваи Qд1 = " & Format(fndop_left1, "0.000") & "тм" & vbCrLf
            End If
        End If
        ' dcl1(1) and fndop_left + dsvnl decide the three cases on the left side.
        If Not (dcl1(1) < 0 And fndop_left + dsvnl <> 0) Then
            If dcl1(1) < 0 Then
                If bindxx Then
                    If Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex = 5 Then
                        ReportBox.Text = ReportBox.Text & "сваи заходят под подколонник" & vbCrLf
                    End If
                    If Combo14.SelectedIndex > 0 And Combo14.SelectedIndex < 5 Then
                        ReportBox.Text = ReportBox.Text & "сваи заходят под вертикальную стену" & vbCrLf
                    End If
                    ReportBox.Text = ReportBox.Text & "(расчет не производится)" & vbCrLf
                End If
                GoTo 8376
            End If
            rowIndex = 1
        End If
        Do
3581:
            If dcl1(1) < 0 And fndop_left + dsvnl <> 0 Then
                shearForce = Abs(fndop_left + dsvnl)
                ' Along X, the single-section projection runs from the left pedestal face to the
                ' left cap edge, _capSideX/2 − dxog/2 + dxogx.
                projection = _capSideX / 2 - dxog / 2 + dxogx
            Else
                shearForce = dclp1(rowIndex)
                projection = dcl1(rowIndex)
            End If
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "Расчетное значение поперечной силы Q=" & Format(shearForce, "0.000") & "т" & vbCrLf
                ReportBox.Text = ReportBox.Text & "Длина проекции наклонного сечения с=" & Format(projection, "0.000") & "м" & vbCrLf
            End If
            ' As on the lower side, Msec1 for the left comes from row 1.
            If rowIndex = 1 And dcl1(1) >= 0 Then
                edgeMoment = dclp1(rowIndex) * (dcl1(rowIndex) + Val(Text2(3).Text) / 2)
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Расчетный момент от реакций свай крайнего ряда Мsec1 = " & Format(edgeMoment, "0.000") & "тм" & vbCrLf
                End If
            End If
            If projection > 3 * h0 Then
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Так как с>3*h0 Принимаем с=3*h0=" & Format(3 * h0, "0.000") & "м" & vbCrLf
                End If
                projection = 3 * h0
            End If
            If projection < 0.6 * h0 Then
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Так как с<0.6*h0 Принимаем с=0.6*h0=" & Format(0.6 * h0, "0.000") & "м" & vbCrLf
                End If
                projection = 0.6 * h0
            End If
            ' Sections on the left and right span the cap length _capSideY.
            concreteShear = 1.5 * Val(Text2(25).Text) * _capSideY * h0 ^ 2 / projection
            ' As on the lower side, only the first row's values are stored for the anchorage
            ' block.
            If firstProjection = 0 Then
                firstProjection = projection
                firstCapacity = concreteShear
                firstShear = shearForce
            End If
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "По формуле (8.57) СП63.13330.2018:" & vbCrLf
                ReportBox.Text = ReportBox.Text & "Бетон несет (1.5*Rbt*Y*h0^2/c) =" & Format(concreteShear, "0.000") & "т" & vbCrLf
            End If
            If concreteShear <> 0 Then
                useRatio = Abs(shearForce) / concreteShear
                ' ratio3 holds the left side's factor. Example: a 3.0 m _capSideY, Rbt 105, h0 1.0
                ' and c 1.5 give a capacity of 315 t, so Q 200 t gives 0.635.
                ratio3 = useRatio
                If useRatio > QLeftValue Then
                    QLeftValue = useRatio
                End If
            End If
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "Коэфф. использования К3 = " & Format(useRatio, "0.000") & vbCrLf
            End If
            If Not (concreteShear > Abs(shearForce)) Then
                Exit Do
            End If
            If dcl1(1) < 0 Then
                GoTo 8376
            End If
            rowIndex = rowIndex + 1
            If dcl1(rowIndex) = -1 Then
                GoTo 3582
            End If
        Loop
        ReportBox.BackColor = Color.Red
        ReportBox.Text = ReportBox.Text & "Не обеспечена прочность бетона на действие поперечной силы на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
        Exit Sub
3582:
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "Проверка наклонных сечений по изгибающему моменту:" & vbCrLf
            ReportBox.Text = ReportBox.Text & "При c = " & Format(firstProjection, "0.0##") & "м бетон несет Q1=" & Format(firstCapacity, "0.000") & "т" & vbCrLf
        End If
        shearForce = firstShear
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "Расчетное значение поперечной силы Qc = " & Format(shearForce, "0.000") & "т" & vbCrLf
        End If
        If firstCapacity / Abs(shearForce) > 1.25 Then
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "(Q1/Qc>1.25) Q1/Qc=" & Format(firstCapacity / Abs(shearForce), "0.000") & vbCrLf
            End If
        Else
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "(Q1/Qc>1.25) Q1/Qc=" & Format(firstCapacity / Abs(shearForce), "0.000") & vbCrLf
                ReportBox.Text = ReportBox.Text & "Выполняем проверку на анкеровку арматуры в зоне крайней сваи" & vbCrLf
                ReportBox.Text = ReportBox.Text & "Изгибающий момент Msec=Msec1-|Mгп|=" & Format(edgeMoment - dsvml, "0.000") & "тм" & vbCrLf
            End If
            If edgeMoment - dsvml <= 0 Then
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Msec<=0 - расчет не производим" & vbCrLf
                End If
            Else
                If Not m_anker.Checked Then
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Расчет анкеровки не производим - расчет отключен" & vbCrLf
                    End If
                Else
                    ' The required area here uses dsvml, the left-side moment raised above.
                    reqArea = (edgeMoment - dsvml) * 100000 / 0.9 / dh01 / 100 / Val(Combo2.Text)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Требуемая площадь арматуры Аs,sec=Msec/0.9/h01/Rs=" & Format(reqArea, "0.000") & "см2" & vbCrLf
                    End If
                    If Val(Combo3.Text) = 0 Then
                        counter = MsgBox("Не задан диаметр нижней сетки !", MsgBoxStyle.Critical, "Проверка анкеровки")
                        ReportBox.BackColor = Color.Red
                        Exit Sub
                    End If
                    ' The bar count across the left and right edges uses _capSideY.
                    factArea = (Val(Combo3.Text) / 10) ^ 2 * 3.14159265 / 4 * Int((_capSideY - Val(Text1(20).Text) * 2 / 100) / Val(Text1(2).Text) * 1000 + 1)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Фактическая площадь арматуры Аs,fac=" & Format(factArea, "0.000") & "см2 (сетка d=" & Combo3.Text & "мм, шаг " & Text1(2).Text & "мм  Rs=" & Str(Val(Combo2.Text)) & "кг/см2)" & vbCrLf
                    End If
                    barPerimeter = Val(Combo3.Text) / 10 * 3.14159265 * Int((_capSideY - Val(Text1(20).Text) * 2 / 100) / Val(Text1(2).Text) * 1000 + 1)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Периметр сечений арматуры Us = " & Format(barPerimeter, "0.0##") & "см" & vbCrLf
                    End If
                    If factArea < reqArea Then
                        If factArea <> 0 Then
                            anchorRatio = reqArea / factArea
                            If anchorRatio > nkipma Then
                                nkipma = anchorRatio
                            End If
                        End If
                        ReportBox.BackColor = Color.Red
                        ReportBox.Text = ReportBox.Text & "Не обеспечена анкеровка нижней сетки в зоне крайней сваи на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Площадь Аs,fac < Аs,sec" & vbCrLf
                        Exit Sub
                    End If
                    If Val(Combo3.Text) <= 32 Then
                        bondFactor = 1
                    Else
                        bondFactor = 0.9
                    End If
                    baseLength = 10 * Val(Combo2.Text) * factArea / 2.5 / bondFactor / Val(Text2(25).Text) * 10 / barPerimeter
                    anchorLength = baseLength * reqArea / factArea
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "По формуле (10.1) СП63.13330.2018 базовая длина анкеровки:" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "l0,an = Rs*As,sec/2.5/" & Format(bondFactor, "0.0") & "/Rbt/Us = " & Format(baseLength, "0") & "мм" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "По формуле (10.3) СП63.13330.2018 требуемая длина анкеровки:" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "lan = l0,an*As,sec/As,fac = " & Format(anchorLength, "0") & "мм" & vbCrLf
                    End If
                    minLength15d = 15 * Val(Combo3.Text)
                    minLength03 = 0.3 * baseLength
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Минимальное значение lan = 0.3*l0,an = " & Format(minLength03, "0") & "мм" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Минимальное значение lan = 15*d = " & Format(minLength15d, "0") & "мм" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Минимальное значение lan = " & Format(200, "0") & "мм" & vbCrLf
                    End If
                    If anchorLength < 200 Then
                        anchorLength = 200
                    End If
                    If anchorLength < minLength03 Then
                        anchorLength = minLength03
                    End If
                    If anchorLength < minLength15d Then
                        anchorLength = minLength15d
                    End If
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Окончательно принимаем lan = " & Format(anchorLength, "0") & "мм" & vbCrLf
                    End If
                    ' For the left side, column 0 is scanned for its smallest value, and the
                    ' distance is taken from half of _capSideX.
                    If bpole Then
                        savedCol = Grid1.Col
                        savedRow = Grid1.Row
                        Grid1.Col = 0
                        For counter = 1 To Grid1.Rows - 1
                            Grid1.Row = counter
                            If counter = 1 Then
                                edgeCoord = Val(Grid1.Text)
                            Else
                                If edgeCoord > Val(Grid1.Text) Then
                                    edgeCoord = Val(Grid1.Text)
                                End If
                            End If
56782:
                        Next
                        Grid1.Row = savedRow
                        Grid1.Col = savedCol
                        edgeCoord = _capSideX / 2 - Abs(edgeCoord)
                        factLength = (edgeCoord + dss / 2 - Val(Text1(20).Text) / 100) * 1000
                    Else
                        ' Without bpole the X sides use Text2(12) as the axis-to-edge distance.
                        factLength = (Val(Text2(12).Text) + dss / 2 - Val(Text1(20).Text) / 100) * 1000
                    End If
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Фактическая длина анкеровки lfac = " & Format(factLength, "0") & "мм" & vbCrLf
                    End If
                    If factLength <> 0 Then
                        anchorRatio = anchorLength / factLength
                        If anchorRatio > nkipma Then
                            nkipma = anchorRatio
                        End If
                    End If
                    If factLength < anchorLength Then
                        ReportBox.BackColor = Color.Red
                        ReportBox.Text = ReportBox.Text & "Не обеспечена анкеровка нижней сетки в зоне крайней сваи на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Длина анкеровки lfac<lan" & vbCrLf
                        Exit Sub
                    End If
                End If
            End If
        End If
8376:
        ' The right side mirrors the left: dspp, dsvmr, dsvnr, the dcp1 and dcpp1 arrays and
        ' fmadop_r, with dxogx entering with the opposite sign.
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "---------------------------------------" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Расчет ступени справа :" & vbCrLf
        End If
        firstProjection = 0
        firstShear = 0
        pileSum = dspp
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "Расчетный момент от реакции свай М=" & Format(dsppm, "0.000") & "тм" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Расчетный момент от грунта, полезной и плиты Mгп =" & Format(-dsvmr, "0.000") & "тм" & vbCrLf
        End If
        If fmadop_r <> 0 Then
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "Расчетный момент от дополнительных нагрузок Mд = " & Format(-fmadop_r, "0.000") & "тм" & vbCrLf
            End If
            dsvmr += fmadop_r
        End If
        If fmadop_rr <> 0 Then
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "Расчетный момент по обрезу плиты на границе крайней сваи от дополнительных нагрузок Mд1 = " & Format(-fmadop_rr, "0.000") & "тм" & vbCrLf
            End If
        End If
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "Суммарная реакция свай Qc=" & Format(pileSum, "0.000") & "т" & vbCrLf
            ReportBox.Text = ReportBox.Text & "Сила от грунта, полезной и веса плиты Qгп=" & Format(dsvnr, "0.000") & "т" & vbCrLf
        End If
        dsr_kp = 0
        ' For the right side, ifns2 or ifns4 must be zero while ifns1 and ifns3 are both 1.
        If (ifns2 = 0 Or ifns4 = 0) And (ifns1 = 1 And ifns3 = 1) Then
            If nlx_r > 0 Then
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Подколонник расположен за пределами свайного куста" & vbCrLf
                    ReportBox.Text = ReportBox.Text & "Расстояние от оси колонны до оси ближайшей сваи (за пределами подколонника) Ld = " & Format(nlx_r, "0.000") & "м" & vbCrLf
                End If
                If nxg = 0 Then
                    ' The arm here is X/2 + dxogx + Ld, so a positive dxogx lengthens the right
                    ' arm.
                    dsr_kp = nlx_r * Val(_Text2_1.Text) + (Val(_Text2_6.Text) / 2 + dxogx + nlx_r) / 2 * nq_na_m2 * Val(_Text2_5.Text) * (Val(_Text2_6.Text) / 2 + dxogx + nlx_r)
                Else
                    If nlx_r <= nxg * 2 Then
                        ' As on the upper side, the close case subtracts the given moment terms.
                        dsr_kp = nlx_r * Val(_Text2_1.Text) / 2 - Val(_Text2_2.Text) / nxg / 2 - Val(_Text2_10.Text) * Val(_Text2_8.Text) / 2
                        auxValue = Val(_Text2_6.Text) / 2 + dxogx - nxg + nlx_r
                        soilMomentRight = auxValue ^ 2 / 2 * nq_na_m2 * Val(_Text2_5.Text)
                        dsr_kp += soilMomentRight
                    End If
                    If nlx_r > nxg * 2 Then
                        auxValue = nlx_r - nxg
                        dsr_kp = auxValue * Val(_Text2_1.Text) + (Val(_Text2_6.Text) / 2 + dxogx + auxValue) / 2 * nq_na_m2 * Val(_Text2_5.Text) * (Val(_Text2_6.Text) / 2 + dxogx + auxValue)
                    End If
                End If
                If nxg = 0 Then
453:
                    auxValue = Val(_Text2_10.Text) * Val(_Text2_8.Text) + Val(_Text2_2.Text)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Заданный момент по низу плиты Mxз = " & Format(auxValue, "0.000") & "тм" & vbCrLf
                    End If
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Общая нагрузка от веса засыпки, плиты и полезной q,tot = " & Format(nq_na_m2, "0.000") & "т/м2" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Расчетный момент по обрезу плиты по оси ближайшей сваи:" & vbCrLf
                        If nxg = 0 Then
                            ReportBox.Text = ReportBox.Text & " Mк = Ld*N+0.5*(X/2+dx+Ld)^2*q,tot*Y+Myз = " & Format(-(dsr_kp - auxValue), "0.000") & "тм" & vbCrLf
                        End If
                        If nxg > 0 Then
                            ReportBox.Text = ReportBox.Text & " Mк = (Ld-Xn/2)*N+0.5*(Y/2+dx+(Ld-Xn/2))^2*q,tot*Y+Myз = " & Format(-(dsr_kp - auxValue), "0.000") & "тм" & vbCrLf
                        End If
                    End If
                    ' The given moment is subtracted before the comparison, as on the upper side.
                    If dsr_kp - auxValue > dsvmr Then
                        dsvmr = dsr_kp - auxValue
                    End If
                Else
                    If nlx_r <= nxg * 2 Then
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Момент от грунта, полезной и веса плиты Мгп1 = " & Format(-soilMomentRight, "0.000") & "т" & vbCrLf
                            ReportBox.Text = ReportBox.Text & "Расчетный момент по обрезу плиты по оси ближайшей сваи:" & vbCrLf
                            ReportBox.Text = ReportBox.Text & " Mк = Ld*(N/2-Mx/Xn)-Tx*hрос/2+Мгп1 = " & Format(-dsr_kp, "0.000") & "тм" & vbCrLf
                        End If
                        If dsr_kp > dsvmr Then
                            dsvmr = dsr_kp
                        End If
                    Else
                        GoTo 453
                    End If
                End If
                If dsvmr < 0 Then
                    dsvmr = 0
                End If
            End If
        End If
        If bindxx Then
            If fndop_right <> 0 Then
                ReportBox.Text = ReportBox.Text & "Расчетная поперечная сила от дополнительных нагрузок Qд = " & Format(fndop_right, "0.000") & "тм" & vbCrLf
            End If
            If fndop_right1 <> 0 Then
                ReportBox.Text = ReportBox.Text & "Расчетная поперечная сила от дополнительных нагрузок на границе крайней сваи Qд1 = " & Format(fndop_right1, "0.000") & "тм" & vbCrLf
            End If
        End If
        If Not (dcp1(1) < 0 And fndop_right + dsvnr <> 0) Then
            If dcp1(1) < 0 Then
                If bindxx Then
                    If Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex = 5 Then
                        ReportBox.Text = ReportBox.Text & "сваи заходят под подколонник" & vbCrLf
                    End If
                    If Combo14.SelectedIndex > 0 And Combo14.SelectedIndex < 5 Then
                        ReportBox.Text = ReportBox.Text & "сваи заходят под вертикальную стену" & vbCrLf
                    End If
                    ReportBox.Text = ReportBox.Text & "(расчет не производится)" & vbCrLf
                End If
                GoTo 8377
            End If
            rowIndex = 1
        End If
        Do
3591:
            If dcp1(1) < 0 And fndop_right + dsvnr <> 0 Then
                shearForce = Abs(fndop_right + dsvnr)
                ' The single-section projection runs from the right pedestal face to the right cap
                ' edge, _capSideX/2 − dxog/2 − dxogx.
                projection = _capSideX / 2 - dxog / 2 - dxogx
            Else
                shearForce = dcpp1(rowIndex)
                projection = dcp1(rowIndex)
            End If
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "Расчетное значение поперечной силы Q = " & Format(shearForce, "0.000") & "т" & vbCrLf
                ReportBox.Text = ReportBox.Text & "Длина проекции наклонного сечения с = " & Format(projection, "0.000") & "м" & vbCrLf
            End If
            ' As on the upper side, Msec1 comes from the last entry before the sentinel.
            If dcp1(rowIndex + 1) = -1 And dcp1(1) >= 0 Then
                edgeMoment = dcpp1(rowIndex) * (dcp1(rowIndex) + Val(Text2(3).Text) / 2)
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Расчетный момент от реакций свай крайнего ряда Мsec1 = " & Format(edgeMoment, "0.000") & "тм" & vbCrLf
                End If
            End If
            If projection > 3 * h0 Then
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Так как с>3*h0 Принимаем с=3*h0=" & Format(3 * h0, "0.000") & "м" & vbCrLf
                End If
                projection = 3 * h0
            End If
            If projection < 0.6 * h0 Then
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Так как с<0.6*h0 Принимаем с=0.6*h0=" & Format(0.6 * h0, "0.000") & "м" & vbCrLf
                End If
                projection = 0.6 * h0
            End If
            concreteShear = 1.5 * Val(Text2(25).Text) * _capSideY * h0 ^ 2 / projection
            ' These values are overwritten on every pass, so the anchorage block uses the last
            ' row's section.
            firstProjection = projection
            firstCapacity = concreteShear
            firstShear = shearForce
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "По формуле (8.57) СП63.13330.2018:" & vbCrLf
                ReportBox.Text = ReportBox.Text & "Бетон несет (1.5*Rbt*Y*h0^2/c) =" & Format(concreteShear, "0.000") & "т" & vbCrLf
            End If
            If concreteShear <> 0 Then
                useRatio = Abs(shearForce) / concreteShear
                ' ratio4 holds the right side's factor for the combined check.
                ratio4 = useRatio
                If useRatio > QLeftValue Then
                    QLeftValue = useRatio
                End If
            End If
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "Коэфф. использования К4 = " & Format(useRatio, "0.000") & vbCrLf
            End If
            If Not (concreteShear > Abs(shearForce)) Then
                Exit Do
            End If
            If dcp1(1) < 0 Then
                GoTo 8377
            End If
            rowIndex = rowIndex + 1
            If dcp1(rowIndex) = -1 Then
                GoTo 3592
            End If
        Loop
        ReportBox.BackColor = Color.Red
        ReportBox.Text = ReportBox.Text & "Не обеспечена прочность бетона на действие поперечной силы на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
        Exit Sub
3592:
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "Проверка наклонных сечений по изгибающему моменту:" & vbCrLf
            ReportBox.Text = ReportBox.Text & "При c = " & Format(firstProjection, "0.0##") & "м бетон несет Q1=" & Format(firstCapacity, "0.000") & "т" & vbCrLf
        End If
        shearForce = firstShear
        If bindxx Then
            ReportBox.Text = ReportBox.Text & "Расчетное значение поперечной силы Qc = " & Format(shearForce, "0.000") & "т" & vbCrLf
        End If
        If firstCapacity / Abs(shearForce) > 1.25 Then
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "(Q1/Qc>1.25) Q1/Qc=" & Format(firstCapacity / Abs(shearForce), "0.000") & vbCrLf
            End If
        Else
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "(Q1/Qc>1.25) Q1/Qc=" & Format(firstCapacity / Abs(shearForce), "0.000") & vbCrLf
                ReportBox.Text = ReportBox.Text & "Выполняем проверку на анкеровку арматуры в зоне крайней сваи" & vbCrLf
                ReportBox.Text = ReportBox.Text & "Изгибающий момент Msec=Msec1-|Mгп|=" & Format(edgeMoment - dsvmr, "0.000") & "тм" & vbCrLf
            End If
            If edgeMoment - dsvmr <= 0 Then
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Msec<=0 - расчет не производим" & vbCrLf
                End If
            Else
                If Not m_anker.Checked Then
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Расчет анкеровки не производим - расчет отключен" & vbCrLf
                    End If
                Else
                    reqArea = (edgeMoment - dsvmr) * 100000 / 0.9 / dh01 / 100 / Val(Combo2.Text)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Требуемая площадь арматуры Аs,sec=Msec/0.9/h01/Rs=" & Format(reqArea, "0.000") & "см2" & vbCrLf
                    End If
                    If Val(Combo3.Text) = 0 Then
                        counter = MsgBox("Не задан диаметр нижней сетки !", MsgBoxStyle.Critical, "Проверка анкеровки")
                        ReportBox.BackColor = Color.Red
                        Exit Sub
                    End If
                    factArea = (Val(Combo3.Text) / 10) ^ 2 * 3.14159265 / 4 * Int((_capSideY - Val(Text1(20).Text) * 2 / 100) / Val(Text1(2).Text) * 1000 + 1)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Фактическая площадь арматуры Аs,fac=" & Format(factArea, "0.000") & "см2 (сетка d=" & Combo3.Text & "мм, шаг " & Text1(2).Text & "мм  Rs=" & Str(Val(Combo2.Text)) & "кг/см2)" & vbCrLf
                    End If
                    barPerimeter = Val(Combo3.Text) / 10 * 3.14159265 * Int((_capSideY - Val(Text1(20).Text) * 2 / 100) / Val(Text1(2).Text) * 1000 + 1)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Периметр сечений арматуры Us = " & Format(barPerimeter, "0.0##") & "см" & vbCrLf
                    End If
                    If factArea < reqArea Then
                        If factArea <> 0 Then
                            anchorRatio = reqArea / factArea
                            If anchorRatio > nkipma Then
                                nkipma = anchorRatio
                            End If
                        End If
                        ReportBox.BackColor = Color.Red
                        ReportBox.Text = ReportBox.Text & "Не обеспечена анкеровка нижней сетки в зоне крайней сваи на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Площадь Аs,fac < Аs,sec" & vbCrLf
                        Exit Sub
                    End If
                    If Val(Combo3.Text) <= 32 Then
                        bondFactor = 1
                    Else
                        bondFactor = 0.9
                    End If
                    baseLength = 10 * Val(Combo2.Text) * factArea / 2.5 / bondFactor / Val(Text2(25).Text) * 10 / barPerimeter
                    anchorLength = baseLength * reqArea / factArea
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "По формуле (10.1) СП63.13330.2018 базовая длина анкеровки:" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "l0,an = Rs*As,sec/2.5/" & Format(bondFactor, "0.0") & "/Rbt/Us = " & Format(baseLength, "0") & "мм" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "По формуле (10.3) СП63.13330.2018 требуемая длина анкеровки:" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "lan = l0,an*As,sec/As,fac = " & Format(anchorLength, "0") & "мм" & vbCrLf
                    End If
                    minLength15d = 15 * Val(Combo3.Text)
                    minLength03 = 0.3 * baseLength
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Минимальное значение lan = 0.3*l0,an = " & Format(minLength03, "0") & "мм" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Минимальное значение lan = 15*d = " & Format(minLength15d, "0") & "мм" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Минимальное значение lan = " & Format(200, "0") & "мм" & vbCrLf
                    End If
                    If anchorLength < 200 Then
                        anchorLength = 200
                    End If
                    If anchorLength < minLength03 Then
                        anchorLength = minLength03
                    End If
                    If anchorLength < minLength15d Then
                        anchorLength = minLength15d
                    End If
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Окончательно принимаем lan = " & Format(anchorLength, "0") & "мм" & vbCrLf
                    End If
                    ' For the right side, column 0 is scanned for its largest value.
                    If bpole Then
                        savedCol = Grid1.Col
                        savedRow = Grid1.Row
                        Grid1.Col = 0
                        For counter = 1 To Grid1.Rows - 1
                            Grid1.Row = counter
                            If counter = 1 Then
                                edgeCoord = Val(Grid1.Text)
                            Else
                                If edgeCoord < Val(Grid1.Text) Then
                                    edgeCoord = Val(Grid1.Text)
                                End If
                            End If
56783:
                        Next
                        Grid1.Row = savedRow
                        Grid1.Col = savedCol
                        edgeCoord = _capSideX / 2 - Abs(edgeCoord)
                        factLength = (edgeCoord + dss / 2 - Val(Text1(20).Text) / 100) * 1000
                    Else
                        factLength = (Val(Text2(12).Text) + dss / 2 - Val(Text1(20).Text) / 100) * 1000
                    End If
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Фактическая длина анкеровки lfac = " & Format(factLength, "0") & "мм" & vbCrLf
                    End If
                    If factLength <> 0 Then
                        anchorRatio = anchorLength / factLength
                        If anchorRatio > nkipma Then
                            nkipma = anchorRatio
                        End If
                    End If
                    If factLength < anchorLength Then
                        ReportBox.BackColor = Color.Red
                        ReportBox.Text = ReportBox.Text & "Не обеспечена анкеровка нижней сетки в зоне крайней сваи на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Длина анкеровки lfac<lan" & vbCrLf
                        Exit Sub
                    End If
                End If
            End If
        End If
8377:
        ' The m_q_sp63 option adds a two-direction condition: each pair of one Y-side factor
        ' (ratio1 or ratio2) and one X-side factor (ratio3 or ratio4) must not exceed 1. Example:
        ' K1 0.6 and K3 0.5 each pass alone, but their sum of 1.1 fails the load case.
        If m_q_sp63.Checked Then
            ' The explanatory lines appear only when at least one pair has both factors positive;
            ' the sums are tested below in any case, and a zero factor adds nothing.
            If bindxx And (ratio1 > 0 And ratio3 > 0 Or ratio1 > 0 And ratio4 > 0 Or ratio2 > 0 And ratio3 > 0 Or ratio2 > 0 And ratio4 > 0) Then
                ReportBox.Text = ReportBox.Text & vbCrLf & "Проверяем по формуле 8.106 условие: Qx/Qx,ult + Qy/Qy,ult <= 1 " & vbCrLf
                If ratio1 > 0 And ratio3 > 0 Then
                    ReportBox.Text = ReportBox.Text & "К1 + К3 = " & Format(ratio1 + ratio3, "0.000") & vbCrLf
                End If
                If ratio1 > 0 And ratio4 > 0 Then
                    ReportBox.Text = ReportBox.Text & "К1 + К4 = " & Format(ratio1 + ratio4, "0.000") & vbCrLf
                End If
                If ratio2 > 0 And ratio3 > 0 Then
                    ReportBox.Text = ReportBox.Text & "К2 + К3 = " & Format(ratio2 + ratio3, "0.000") & vbCrLf
                End If
                If ratio2 > 0 And ratio4 > 0 Then
                    ReportBox.Text = ReportBox.Text & "К2 + К4 = " & Format(ratio2 + ratio4, "0.000") & vbCrLf
                End If
            End If
            ' Pair sums raise QLeftValue before the failure test, so a failing sum is recorded as
            ' well.
            If ratio1 + ratio3 > QLeftValue Then
                QLeftValue = ratio1 + ratio3
            End If
            If ratio1 + ratio4 > QLeftValue Then
                QLeftValue = ratio1 + ratio4
            End If
            If ratio2 + ratio3 > QLeftValue Then
                QLeftValue = ratio2 + ratio3
            End If
            If ratio2 + ratio4 > QLeftValue Then
                QLeftValue = ratio2 + ratio4
            End If
            ' Any pair over 1 ends the method, so the slab between pedestals and punching are not
            ' checked for this load case.
            If ratio1 + ratio3 > 1 Or ratio1 + ratio4 > 1 Or ratio2 + ratio3 > 1 Or ratio2 + ratio4 > 1 Then
                ReportBox.BackColor = Color.Red
                ReportBox.Text = ReportBox.Text & "Не обеспечена прочность бетона на действие поперечной силы на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
                Exit Sub
            End If
        End If
        ' The factors are cleared so that the second combined check sees only the slab between
        ' pedestals.
        ratio1 = 0
        ratio2 = 0
        ratio3 = 0
        ratio4 = 0
        ' pedestalMode "0" skips both directions, and "1" skips the Y direction, entering directly
        ' at the X checks.
        If pedestalMode <> "0" Then
            If pedestalMode <> "1" Then
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & vbCrLf & "Расчет плитной части между подколонниками по Y:" & vbCrLf
                End If
                ' pileSum is set but not reported in this part; only the span and support moments
                ' dc_m_pry_max and dc_m_pry_min are printed.
                pileSum = dsvp
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Расчетный пролетный МАХ момент от реакции свай М = " & Format(dc_m_pry_max, "0.000") & "тм" & vbCrLf
                    ReportBox.Text = ReportBox.Text & "Расчетный  опорный МAX момент от реакции свай М = " & Format(dc_m_pry_min, "0.000") & "тм" & vbCrLf
                End If
                ' A negative first entry of dcv1_mp skips the first Y loop. Unlike the sides,
                ' there is no single-section case and no anchorage check between pedestals.
                If Not (dcv1_mp(1) < 0) Then
                    rowIndex = 1
                    Do
35611:
                        ' Each row's force and projection are read straight from the arrays, with
                        ' the same limits and capacity formula as on the sides.
                        shearForce = dcvp1_mp(rowIndex)
                        projection = dcv1_mp(rowIndex)
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Расчетное значение поперечной силы Q = " & Format(shearForce, "0.000") & "т" & vbCrLf
                            ReportBox.Text = ReportBox.Text & "Длина проекции наклонного сечения с = " & Format(projection, "0.000") & "м" & vbCrLf
                        End If
                        If projection > 3 * h0 Then
                            If bindxx Then
                                ReportBox.Text = ReportBox.Text & "Так как с>3*h0 Принимаем с=3*h0=" & Format(3 * h0, "0.000") & "м" & vbCrLf
                            End If
                            projection = 3 * h0
                        End If
                        If projection < 0.6 * h0 Then
                            If bindxx Then
                                ReportBox.Text = ReportBox.Text & "Так как с<0.6*h0 Принимаем с=0.6*h0=" & Format(0.6 * h0, "0.000") & "м" & vbCrLf
                            End If
                            projection = 0.6 * h0
                        End If
                        ' The Y sections between pedestals span the cap width _capSideX.
                        concreteShear = 1.5 * Val(Text2(25).Text) * _capSideX * h0 ^ 2 / projection
                        If firstProjection = 0 Then
                            firstProjection = projection
                            firstCapacity = concreteShear
                            firstShear = shearForce
                        End If
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "По формуле (8.57) СП63.13330.2018:" & vbCrLf
                            ReportBox.Text = ReportBox.Text & "Бетон несет (1.5*Rbt*X*h0^2/c) =" & Format(concreteShear, "0.000") & "т" & vbCrLf
                        End If
                        If concreteShear <> 0 Then
                            useRatio = Abs(shearForce) / concreteShear
                            ' ratio1 is reused for the first Y loop between pedestals and is
                            ' reported as K5.
                            ratio1 = useRatio
                            If useRatio > QLeftValue Then
                                QLeftValue = useRatio
                            End If
                        End If
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Коэфф. использования K5 = " & Format(useRatio, "0.000") & vbCrLf
                        End If
                        ' As on the sides, equality counts as failure; Exit Do reaches a message
                        ' naming the slab between pedestals.
                        If Not (concreteShear > Abs(shearForce)) Then
                            Exit Do
                        End If
                        rowIndex = rowIndex + 1
                        ' The sentinel ends the first Y loop and passes control to the second one.
                        If dcv1_mp(rowIndex) = -1 Then
                            GoTo 35621
                        End If
                    Loop
                    ReportBox.BackColor = Color.Red
                    ReportBox.Text = ReportBox.Text & "Не обеспечена прочность бетона на действие поперечной силы между подколонниками на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
                    Exit Sub
                End If
35621:
                ' The second Y loop uses dcn1_mp and dcnp1_mp with ratio2 (K6); a negative first
                ' entry skips straight to the X direction.
                If dcn1_mp(1) < 0 Then
                    GoTo 356215
                End If
                rowIndex = 1
                Do
356115:
                    shearForce = dcnp1_mp(rowIndex)
                    projection = dcn1_mp(rowIndex)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Расчетное значение поперечной силы Q = " & Format(shearForce, "0.000") & "т" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Длина проекции наклонного сечения с = " & Format(projection, "0.000") & "м" & vbCrLf
                    End If
                    If projection > 3 * h0 Then
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Так как с>3*h0 Принимаем с=3*h0=" & Format(3 * h0, "0.000") & "м" & vbCrLf
                        End If
                        projection = 3 * h0
                    End If
                    If projection < 0.6 * h0 Then
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Так как с<0.6*h0 Принимаем с=0.6*h0=" & Format(0.6 * h0, "0.000") & "м" & vbCrLf
                        End If
                        projection = 0.6 * h0
                    End If
                    concreteShear = 1.5 * Val(Text2(25).Text) * _capSideX * h0 ^ 2 / projection
                    If firstProjection = 0 Then
                        firstProjection = projection
                        firstCapacity = concreteShear
                        firstShear = shearForce
                    End If
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "По формуле (8.57) СП63.13330.2018:" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Бетон несет (1.5*Rbt*X*h0^2/c) =" & Format(concreteShear, "0.000") & "т" & vbCrLf
                    End If
                    If concreteShear <> 0 Then
                        useRatio = Abs(shearForce) / concreteShear
                        ratio2 = useRatio
                        If useRatio > QLeftValue Then
                            QLeftValue = useRatio
                        End If
                    End If
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Коэфф. использования K6 = " & Format(useRatio, "0.000") & vbCrLf
                    End If
                    If Not (concreteShear > Abs(shearForce)) Then
                        Exit Do
                    End If
                    rowIndex = rowIndex + 1
                    If dcn1_mp(rowIndex) = -1 Then
                        GoTo 356215
                    End If
                Loop
                ReportBox.BackColor = Color.Red
                ReportBox.Text = ReportBox.Text & "Не обеспечена прочность бетона на действие поперечной силы между подколонниками на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
                Exit Sub
            End If
356215:
            ' Mode "2" stops after the Y direction and goes to the combined check.
            If pedestalMode = "2" Then
                GoTo 3562157
            End If
            If bindxx Then
                ReportBox.Text = ReportBox.Text & vbCrLf & "Расчет плитной части между подколонниками по X:" & vbCrLf
            End If
            pileSum = dsvp
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "Расчетный пролетный МАХ момент от реакции свай М = " & Format(dc_m_prx_max, "0.000") & "тм" & vbCrLf
                ReportBox.Text = ReportBox.Text & "Расчетный опорный МAX момент от реакции свай М = " & Format(dc_m_prx_min, "0.000") & "тм" & vbCrLf
            End If
            ' The X loops use dcl1_mp into ratio3 (K7) and dcp1_mp into ratio4 (K8), both with
            ' capacity across _capSideY.
            If Not (dcl1_mp(1) < 0) Then
                rowIndex = 1
                Do
356116:
                    shearForce = dclp1_mp(rowIndex)
                    projection = dcl1_mp(rowIndex)
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Расчетное значение поперечной силы Q = " & Format(shearForce, "0.000") & "т" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Длина проекции наклонного сечения с = " & Format(projection, "0.000") & "м" & vbCrLf
                    End If
                    If projection > 3 * h0 Then
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Так как с>3*h0 Принимаем с=3*h0=" & Format(3 * h0, "0.000") & "м" & vbCrLf
                        End If
                        projection = 3 * h0
                    End If
                    If projection < 0.6 * h0 Then
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Так как с<0.6*h0 Принимаем с=0.6*h0=" & Format(0.6 * h0, "0.000") & "м" & vbCrLf
                        End If
                        projection = 0.6 * h0
                    End If
                    ' The X sections between pedestals span _capSideY, as on the left and right
                    ' sides.
                    concreteShear = 1.5 * Val(Text2(25).Text) * _capSideY * h0 ^ 2 / projection
                    If firstProjection = 0 Then
                        firstProjection = projection
                        firstCapacity = concreteShear
                        firstShear = shearForce
                    End If
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "По формуле (8.57) СП63.13330.2018:" & vbCrLf
                        ReportBox.Text = ReportBox.Text & "Бетон несет (1.5*Rbt*X*h0^2/c) =" & Format(concreteShear, "0.000") & "т" & vbCrLf
                    End If
                    If concreteShear <> 0 Then
                        useRatio = Abs(shearForce) / concreteShear
                        ratio3 = useRatio
                        If useRatio > QLeftValue Then
                            QLeftValue = useRatio
                        End If
                    End If
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Коэфф. использования K7 = " & Format(useRatio, "0.000") & vbCrLf
                    End If
                    If Not (concreteShear > Abs(shearForce)) Then
                        Exit Do
                    End If
                    rowIndex = rowIndex + 1
                    If dcl1_mp(rowIndex) = -1 Then
                        GoTo 356216
                    End If
                Loop
                ReportBox.BackColor = Color.Red
                ReportBox.Text = ReportBox.Text & "Не обеспечена прочность бетона на действие поперечной силы между подколонниками на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
                Exit Sub
            End If
356216:
            If dcp1_mp(1) < 0 Then
                GoTo 3562157
            End If
            rowIndex = 1
            Do
3561157:
                shearForce = dcpp1_mp(rowIndex)
                projection = dcp1_mp(rowIndex)
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Расчетное значение поперечной силы Q = " & Format(shearForce, "0.000") & "т" & vbCrLf
                    ReportBox.Text = ReportBox.Text & "Длина проекции наклонного сечения с = " & Format(projection, "0.000") & "м" & vbCrLf
                End If
                If projection > 3 * h0 Then
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Так как с>3*h0 Принимаем с=3*h0=" & Format(3 * h0, "0.000") & "м" & vbCrLf
                    End If
                    projection = 3 * h0
                End If
                If projection < 0.6 * h0 Then
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "Так как с<0.6*h0 Принимаем с=0.6*h0=" & Format(0.6 * h0, "0.000") & "м" & vbCrLf
                    End If
                    projection = 0.6 * h0
                End If
                concreteShear = 1.5 * Val(Text2(25).Text) * _capSideY * h0 ^ 2 / projection
                If firstProjection = 0 Then
                    firstProjection = projection
                    firstCapacity = concreteShear
                    firstShear = shearForce
                End If
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "По формуле (8.57) СП63.13330.2018:" & vbCrLf
                    ReportBox.Text = ReportBox.Text & "Бетон несет (1.5*Rbt*X*h0^2/c) =" & Format(concreteShear, "0.000") & "т" & vbCrLf
                End If
                If concreteShear <> 0 Then
                    useRatio = Abs(shearForce) / concreteShear
                    ratio4 = useRatio
                    If useRatio > QLeftValue Then
                        QLeftValue = useRatio
                    End If
                End If
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Коэфф. использования K8 = " & Format(useRatio, "0.000") & vbCrLf
                End If
                If Not (concreteShear > Abs(shearForce)) Then
                    Exit Do
                End If
                rowIndex = rowIndex + 1
                ' Passing every X row between pedestals leads on to the combined check.
                If dcp1_mp(rowIndex) = -1 Then
                    GoTo 3562157
                End If
            Loop
            ReportBox.BackColor = Color.Red
            ReportBox.Text = ReportBox.Text & "Не обеспечена прочность бетона на действие поперечной силы между подколонниками на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
            Exit Sub
        End If
3562157:
        ' The same pair rule now applies to K5 to K8. When only one direction ran, the other
        ' factors stay zero, and the sums reduce to single factors that have already passed.
        If m_q_sp63.Checked Then
            If bindxx And (ratio1 > 0 And ratio3 > 0 Or ratio1 > 0 And ratio4 > 0 Or ratio2 > 0 And ratio3 > 0 Or ratio2 > 0 And ratio4 > 0) Then
                ReportBox.Text = ReportBox.Text & vbCrLf & "Проверяем по формуле 8.106 условие: Qx/Qx,ult + Qy/Qy,ult <= 1 " & vbCrLf
                If ratio1 > 0 And ratio3 > 0 Then
                    ReportBox.Text = ReportBox.Text & "К5 + К7 = " & Format(ratio1 + ratio3, "0.000") & vbCrLf
                End If
                If ratio1 > 0 And ratio4 > 0 Then
                    ReportBox.Text = ReportBox.Text & "К5 + К8 = " & Format(ratio1 + ratio4, "0.000") & vbCrLf
                End If
                If ratio2 > 0 And ratio3 > 0 Then
                    ReportBox.Text = ReportBox.Text & "К6 + К7 = " & Format(ratio2 + ratio3, "0.000") & vbCrLf
                End If
                If ratio2 > 0 And ratio4 > 0 Then
                    ReportBox.Text = ReportBox.Text & "К6 + К8 = " & Format(ratio2 + ratio4, "0.000") & vbCrLf
                End If
            End If
            If ratio1 + ratio3 > QLeftValue Then
                QLeftValue = ratio1 + ratio3
            End If
            If ratio1 + ratio4 > QLeftValue Then
                QLeftValue = ratio1 + ratio4
            End If
            If ratio2 + ratio3 > QLeftValue Then
                QLeftValue = ratio2 + ratio3
            End If
            If ratio2 + ratio4 > QLeftValue Then
                QLeftValue = ratio2 + ratio4
            End If
            If ratio1 + ratio3 > 1 Or ratio1 + ratio4 > 1 Or ratio2 + ratio3 > 1 Or ratio2 + ratio4 > 1 Then
                ReportBox.BackColor = Color.Red
                ReportBox.Text = ReportBox.Text & "Не обеспечена прочность бетона на действие поперечной силы на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
                Exit Sub
            End If
        End If
        ' Punching is checked only when Combo14 lies outside indices 1 to 4, the same indices for
        ' which the report speaks of a vertical wall instead of a pedestal.
        If Not (Combo14.SelectedIndex > 0 And Combo14.SelectedIndex < 5) Then
            If bindxx Then
                ReportBox.Text = ReportBox.Text & "---------------------------------------" & vbCrLf
                ReportBox.Text = ReportBox.Text & "---------------------------------------" & vbCrLf
                ReportBox.Text = ReportBox.Text & "Расчет на продавливание колонной" & vbCrLf
                ReportBox.Text = ReportBox.Text & "согласно требований СП63.13330.2018 пункты 8.1.46...8.1.52" & vbCrLf
                ReportBox.Text = ReportBox.Text & "По формуле (8.87): F <= Fb,ult, где Fb,ult = Rbt*h0*u," & vbCrLf
                ReportBox.Text = ReportBox.Text & "Формула (8.87) в преобразованном виде: " & vbCrLf
                ReportBox.Text = ReportBox.Text & "F <= 2*h0*Rbt*[h0/C1*(Yогол+С2)+h0/c2*(Хогол+С1)]" & vbCrLf & vbCrLf
                ReportBox.Text = ReportBox.Text & "Рисунок. Схема образования пирамиды продавливания"
            End If
            ' The same character of sros that gave pedestalMode sets the number of pedestals: 0
            ' gives 1, 1 and 2 give 2, and 3 gives 4. An empty or non-numeric character counts as
            ' 0, and a digit above 3 leaves pedestalCount at zero, so the loop below does not run.
            pedestalType = Mid(Module1.sros(PileGrid.Row, 93), 50, 1)
            If Val(pedestalType) = 0 Then
                pedestalCount = 1
            End If
            If Val(pedestalType) = 1 Then
                pedestalCount = 2
            End If
            If Val(pedestalType) = 2 Then
                pedestalCount = 2
            End If
            If Val(pedestalType) = 3 Then
                pedestalCount = 4
            End If
            ' halfShiftX and halfShiftY are half of sros entries 127 and 128 scaled by 1/1000.
            ' They are read only when there is more than one pedestal.
            If pedestalCount <> 1 Then
                halfShiftX = Val(Module1.sros(PileGrid.Row, 127)) / 2000
                halfShiftY = Val(Module1.sros(PileGrid.Row, 128)) / 2000
            End If
            For pedestalIndex = 1 To pedestalCount
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & vbCrLf & vbCrLf & "Подколонник № " & Str(pedestalIndex) & vbCrLf
                End If
                If pedestalCount <> 1 Then
                    ' With several pedestals, smeshen runs before each shift, and the shift is
                    ' added to or subtracted from the dxogx and dyogy values it leaves. For type
                    ' 1, pedestal 1 therefore sits halfShiftX left and pedestal 2 halfShiftX right
                    ' of that position.
                    smeshen()
                    If Val(pedestalType) = 1 And pedestalIndex = 1 Then
                        dxogx -= halfShiftX
                    End If
                    If Val(pedestalType) = 1 And pedestalIndex = 2 Then
                        dxogx += halfShiftX
                    End If
                    If Val(pedestalType) = 2 And pedestalIndex = 1 Then
                        dyogy -= halfShiftY
                    End If
                    If Val(pedestalType) = 2 And pedestalIndex = 2 Then
                        dyogy += halfShiftY
                    End If
                    ' For four pedestals the quadrants are: 1 left and below, 2 left and above, 3
                    ' right and above, 4 right and below.
                    If Val(pedestalType) = 3 And pedestalIndex = 1 Then
                        dxogx -= halfShiftX
                        dyogy -= halfShiftY
                    End If
                    If Val(pedestalType) = 3 And pedestalIndex = 2 Then
                        dxogx -= halfShiftX
                        dyogy += halfShiftY
                    End If
                    If Val(pedestalType) = 3 And pedestalIndex = 3 Then
                        dxogx += halfShiftX
                        dyogy += halfShiftY
                    End If
                    If Val(pedestalType) = 3 And pedestalIndex = 4 Then
                        dxogx += halfShiftX
                        dyogy -= halfShiftY
                    End If
                End If
                ' The contour search starts from the cap edges. A side with no pile outside the
                ' pedestal keeps its edge on the cap boundary.
                edgeLeft = -_capSideX / 2
                edgeRight = _capSideX / 2
                edgeBottom = -_capSideY / 2
                edgeTop = _capSideY / 2
                punchForce = 0
                ' For each side the nearest pile face beyond the pedestal face is kept. On the
                ' left this is the largest x + dss/2 still left of the face by more than 0.0001 m,
                ' on the right the smallest x − dss/2 right of it, and likewise in y. Piles whose
                ' face reaches the pedestal face are ignored.
                For counter = 1 To iksvcoor
                    If coorx1(counter) + dss / 2 > edgeLeft And coorx1(counter) + dss / 2 < -dxog / 2 + dxogx - 0.0001 Then
                        edgeLeft = coorx1(counter) + dss / 2
                    End If
                    If coorx1(counter) - dss / 2 < edgeRight And coorx1(counter) - dss / 2 > dxog / 2 + dxogx + 0.0001 Then
                        edgeRight = coorx1(counter) - dss / 2
                    End If
                    If coory1(counter) + dss / 2 > edgeBottom And coory1(counter) + dss / 2 < -dyog / 2 + dyogy - 0.0001 Then
                        edgeBottom = coory1(counter) + dss / 2
                    End If
                    If coory1(counter) - dss / 2 < edgeTop And coory1(counter) - dss / 2 > dyog / 2 + dyogy + 0.0001 Then
                        edgeTop = coory1(counter) - dss / 2
                    End If
                Next
                openLeft = 0
                openRight = 0
                openBottom = 0
                openTop = 0
                ' c1 and c2 are the gaps between each pedestal face and the pile face found.
                ' Example: a 0.9 m pedestal centred on the axis and a pile face at −1.2 m give
                ' c1Left = |−1.2 + 0.45| = 0.75 m.
                c1Left = Abs(edgeLeft - (-dxog / 2 + dxogx))
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Значение с1(слева)=" & Format(c1Left, "0.0##") & vbCrLf
                End If
                c1Right = Abs(edgeRight - (dxog / 2 + dxogx))
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Значение с1(справа)=" & Format(c1Right, "0.0##") & vbCrLf
                End If
                c2Bottom = Abs(edgeBottom - (-dyog / 2 + dyogy))
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Значение с2(снизу)=" & Format(c2Bottom, "0.0##") & vbCrLf
                End If
                c2Top = Abs(edgeTop - (dyog / 2 + dyogy))
                If bindxx Then
                    ReportBox.Text = ReportBox.Text & "Значение с2(сверху)=" & Format(c2Top, "0.0##") & vbCrLf
                End If
                ' A gap equal to the full distance from the pedestal face to the cap edge means no
                ' pile was found on that side, and the flag marks the contour as open there.
                If c2Bottom = _capSideY / 2 - dyog / 2 + dyogy Then
                    openBottom = 1
                End If
                If c2Top = _capSideY / 2 - dyog / 2 - dyogy Then
                    openTop = 1
                End If
                If c1Left = _capSideX / 2 - dxog / 2 + dxogx Then
                    openLeft = 1
                End If
                If c1Right = _capSideX / 2 - dxog / 2 - dxogx Then
                    openRight = 1
                End If
                ' If all four edges are still at the cap boundary, no pile lies outside the
                ' pedestal and this pedestal is not checked.
                If edgeLeft = -_capSideX / 2 And edgeRight = _capSideX / 2 And edgeBottom = -_capSideY / 2 And edgeTop = _capSideY / 2 Then
                    If bindxx Then
                        ReportBox.Text = ReportBox.Text & "расчет не производится -" & vbCrLf
                        If Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex = 5 Then
                            ReportBox.Text = ReportBox.Text & "отсутствуют сваи за пределами подколонника" & vbCrLf
                        End If
                        If Combo14.SelectedIndex > 0 And Combo14.SelectedIndex < 5 Then
                            ReportBox.Text = ReportBox.Text & "отсутствуют сваи за пределами вертикальной стены" & vbCrLf
                        End If
                    End If
                Else
                    ' Gaps larger than dh01 are cut to dh01 by moving the edge inwards, so the
                    ' pyramid slope is never flatter than 45°. Example: dh01 1.0 m and a gap of
                    ' 1.3 m give 1.0 m.
                    If Abs(edgeLeft - (-dxog / 2 + dxogx)) > dh01 Then
                        edgeLeft = -dxog / 2 + dxogx - dh01
                        c1Left = Abs(edgeLeft - (-dxog / 2 + dxogx))
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Так как при с1(слева) угол >45 градусов принимаем" & vbCrLf
                            ReportBox.Text = ReportBox.Text & "Значение с1(слева)=" & Format(c1Left, "0.0##") & vbCrLf
                        End If
                    End If
                    If Abs(edgeRight - (dxog / 2 + dxogx)) > dh01 Then
                        edgeRight = dxog / 2 + dxogx + dh01
                        c1Right = Abs(edgeRight - (dxog / 2 + dxogx))
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Так как при с1(справа) угол >45 градусов принимаем" & vbCrLf
                            ReportBox.Text = ReportBox.Text & "Значение с1(справа)=" & Format(c1Right, "0.0##") & vbCrLf
                        End If
                    End If
                    If Abs(edgeBottom - (-dyog / 2 + dyogy)) > dh01 Then
                        edgeBottom = -dyog / 2 + dyogy - dh01
                        c2Bottom = Abs(edgeBottom - (-dyog / 2 + dyogy))
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Так как при с2(снизу) угол >45 градусов принимаем" & vbCrLf
                            ReportBox.Text = ReportBox.Text & "Значение с2(снизу)=" & Format(c2Bottom, "0.0##") & vbCrLf
                        End If
                    End If
                    If Abs(edgeTop - (dyog / 2 + dyogy)) > dh01 Then
                        edgeTop = dyog / 2 + dyogy + dh01
                        c2Top = Abs(edgeTop - (dyog / 2 + dyogy))
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Так как при с2(сверху) угол >45 градусов принимаем" & vbCrLf
                            ReportBox.Text = ReportBox.Text & "Значение с2(сверху)=" & Format(c2Top, "0.0##") & vbCrLf
                        End If
                    End If
                    ' Gaps below 0.4·dh01 are raised to it; with dh01 1.0 m a 0.3 m gap becomes
                    ' 0.4 m. This runs after the upper limit, so for a positive dh01 every gap
                    ' ends between 0.4·dh01 and dh01 before the cap limits below.
                    If Abs(edgeLeft - (-dxog / 2 + dxogx)) < 0.4 * dh01 Then
                        edgeLeft = -dxog / 2 + dxogx - 0.4 * dh01
                        c1Left = Abs(edgeLeft - (-dxog / 2 + dxogx))
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Так как с1(слева)<0.4*h0 принимаем" & vbCrLf
                            ReportBox.Text = ReportBox.Text & "Значение с1(слева)=" & Format(c1Left, "0.0##") & vbCrLf
                        End If
                    End If
                    If Abs(edgeRight - (dxog / 2 + dxogx)) < 0.4 * dh01 Then
                        edgeRight = dxog / 2 + dxogx + 0.4 * dh01
                        c1Right = Abs(edgeRight - (dxog / 2 + dxogx))
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Так как с1(справа)<0.4*h0 принимаем" & vbCrLf
                            ReportBox.Text = ReportBox.Text & "Значение с1(справа)=" & Format(c1Right, "0.0##") & vbCrLf
                        End If
                    End If
                    If Abs(edgeBottom - (-dyog / 2 + dyogy)) < 0.4 * dh01 Then
                        edgeBottom = -dyog / 2 + dyogy - 0.4 * dh01
                        c2Bottom = Abs(edgeBottom - (-dyog / 2 + dyogy))
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Так как с2(снизу)<0.4*h0 принимаем" & vbCrLf
                            ReportBox.Text = ReportBox.Text & "Значение с2(снизу)=" & Format(c2Bottom, "0.0##") & vbCrLf
                        End If
                    End If
                    If Abs(edgeTop - (dyog / 2 + dyogy)) < 0.4 * dh01 Then
                        edgeTop = dyog / 2 + dyogy + 0.4 * dh01
                        c2Top = Abs(edgeTop - (dyog / 2 + dyogy))
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Так как с2(сверху)<0.4*h0 принимаем" & vbCrLf
                            ReportBox.Text = ReportBox.Text & "Значение с2(сверху)=" & Format(c2Top, "0.0##") & vbCrLf
                        End If
                    End If
                    ' Edges pushed outwards are then kept inside the cap.
                    If edgeLeft < -_capSideX / 2 Then
                        edgeLeft = -_capSideX / 2
                    End If
                    If edgeRight > _capSideX / 2 Then
                        edgeRight = _capSideX / 2
                    End If
                    If edgeBottom < -_capSideY / 2 Then
                        edgeBottom = -_capSideY / 2
                    End If
                    If edgeTop > _capSideY / 2 Then
                        edgeTop = _capSideY / 2
                    End If
                    ' If clamping puts all four edges on the cap boundary, the pyramid lies beyond
                    ' the cap and the pedestal is skipped.
                    If edgeLeft = -_capSideX / 2 And edgeRight = _capSideX / 2 And edgeBottom = -_capSideY / 2 And edgeTop = _capSideY / 2 Then
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "расчет не производится - " & vbCrLf
                            ReportBox.Text = ReportBox.Text & "пирамида продавливания вышла" & vbCrLf
                            ReportBox.Text = ReportBox.Text & "за пределы ростверка" & vbCrLf
                        End If
                    Else
                        ' The contour is drawn dashed in coordinates shifted by half the cap, so
                        ' the cap's lower-left corner maps to zero. Example: edgeLeft −0.9 on a
                        ' 3.0 m cap starts at 0.6·_drawScale. The shared pen goes back to solid
                        ' straight after.
                        Picture1_.ForeColor = ColorTranslator.FromOle(8421631)
                        _linePen.Width = 1
                        _linePen.DashStyle = DashStyle.Dash
                        Module2.Graf_.DrawRectangle(_linePen, CInt((_capSideX / 2 + edgeLeft) * _drawScale), CInt((_capSideY / 2 + edgeBottom) * _drawScale), CInt((edgeRight - edgeLeft) * _drawScale), CInt((edgeTop - edgeBottom) * _drawScale))
                        _linePen.DashStyle = DashStyle.Solid
                        punchForce = 0
                        leftSum = 0
                        rightSum = 0
                        topSum = 0
                        bottomSum = 0
                        ' The share taken off each pile for soil, live load and slab weight is the
                        ' total spread evenly over all iksvcoor piles. Example: 40 t over 8 piles
                        ' takes 5 t from each reaction.
                        If Combo14.SelectedIndex <> 1 And Combo14.SelectedIndex <> 2 Then
                            soilShare = (dsro * Val(LayerMenuArray(0).Text) * 1.1 + dsrog * Val(Text2(30).Text) * 1.1 + dsrop - n_davlen_vody) / iksvcoor
                        Else
                            ' For Combo14 at index 1 or 2, the total is Module1.n_nwalls less
                            ' Text2(0) of Form1_ instead.
                            soilShare = (Module1.n_nwalls - Val(My.Forms.Form1_.Text2(0).Text)) / iksvcoor
                        End If
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Минусуемая реакция каждой сваи от грунта, полезной и соб. веса ростверка" & Format(soilShare, "0.0##") & " т" & vbCrLf
                        End If
                        ' Each pile outside the contour adds its reaction less that share to the
                        ' sums for the zones it lies in; piles inside the contour add nothing.
                        For counter = 1 To iksvcoor
                            If pedestalCount <> 1 Then
                                ' With several pedestals, a pile belongs to a pedestal only if it
                                ' lies on that pedestal's side of the line where dxogx or dyogy
                                ' stood before the shift, the shifted value plus or minus the half
                                ' shift. Other piles jump to the end of the loop.
                                If Val(pedestalType) = 1 And pedestalIndex = 1 And coorx1(counter) > dxogx + halfShiftX Then
                                    GoTo 4
                                End If
                                If Val(pedestalType) = 1 And pedestalIndex = 2 And coorx1(counter) < dxogx - halfShiftX Then
                                    GoTo 4
                                End If
                                If Val(pedestalType) = 2 And pedestalIndex = 1 And coory1(counter) > dyogy + halfShiftY Then
                                    GoTo 4
                                End If
                                If Val(pedestalType) = 2 And pedestalIndex = 2 And coory1(counter) < dyogy - halfShiftY Then
                                    GoTo 4
                                End If
                                If Val(pedestalType) = 3 And pedestalIndex = 1 And (coorx1(counter) > dxogx + halfShiftX Or coory1(counter) > dyogy + halfShiftY) Then
                                    GoTo 4
                                End If
                                If Val(pedestalType) = 3 And pedestalIndex = 2 And (coorx1(counter) > dxogx + halfShiftX Or coory1(counter) < dyogy - halfShiftY) Then
                                    GoTo 4
                                End If
                                If Val(pedestalType) = 3 And pedestalIndex = 3 And (coorx1(counter) < dxogx - halfShiftX Or coory1(counter) < dyogy - halfShiftY) Then
                                    GoTo 4
                                End If
                                If Val(pedestalType) = 3 And pedestalIndex = 4 And (coorx1(counter) < dxogx - halfShiftX Or coory1(counter) > dyogy + halfShiftY) Then
                                    GoTo 4
                                End If
                            End If
                            ' With a moment in dmx or dmy, four overlapping halves are summed
                            ' separately. Without moments, all piles outside the contour are
                            ' summed together.
                            If dmx <> 0 Or dmy <> 0 Or dmx <> 0 And dmy <> 0 Then
                                ' The left half takes piles left of the contour plus piles below
                                ' or above it with x ≤ 0. The split uses the sign of the pile's
                                ' own x, not the pedestal offset, and a corner pile can count in
                                ' two halves.
                                If coorx1(counter) < edgeLeft Or coorx1(counter) <= 0 And coory1(counter) < edgeBottom Or coorx1(counter) <= 0 And coory1(counter) > edgeTop Then
                                    leftSum = leftSum + coorp(counter) - soilShare
                                End If
                                If coorx1(counter) > edgeRight Or coorx1(counter) >= 0 And coory1(counter) < edgeBottom Or coorx1(counter) >= 0 And coory1(counter) > edgeTop Then
                                    rightSum = rightSum + coorp(counter) - soilShare
                                End If
                                If coory1(counter) < edgeBottom Or coory1(counter) <= 0 And coorx1(counter) < edgeLeft Or coory1(counter) <= 0 And coorx1(counter) > edgeRight Then
                                    bottomSum = bottomSum + coorp(counter) - soilShare
                                End If
                                If coory1(counter) > edgeTop Or coory1(counter) >= 0 And coorx1(counter) < edgeLeft Or coory1(counter) >= 0 And coorx1(counter) > edgeRight Then
                                    topSum = topSum + coorp(counter) - soilShare
                                End If
                            Else
                                ' Without moments, a pile counts once if it lies outside the
                                ' contour in any direction.
                                If coorx1(counter) < edgeLeft Or coorx1(counter) > edgeRight Or coory1(counter) < edgeBottom Or coory1(counter) > edgeTop Then
                                    punchForce = punchForce + coorp(counter) - soilShare
                                End If
                            End If
4:
                        Next
                        ' In the moment case punchForce starts at zero, so the largest half-sum
                        ' becomes the force; if every half-sum is negative, it stays zero.
                        If punchForce < leftSum Then
                            punchForce = leftSum
                        End If
                        If punchForce < rightSum Then
                            punchForce = rightSum
                        End If
                        If punchForce < topSum Then
                            punchForce = topSum
                        End If
                        If punchForce < bottomSum Then
                            punchForce = bottomSum
                        End If
                        ' When any half-sum is non-zero the force is doubled. Example: half-sums
                        ' of 110, 80, 90 and 70 t give 220 t.
                        If leftSum <> 0 Or rightSum <> 0 Or topSum <> 0 Or bottomSum <> 0 Then
                            If bindxx Then
                                ReportBox.Text = ReportBox.Text & "Сумма реакций свай (левая часть)" & Format(leftSum, "0.0##") & "т" & vbCrLf
                                ReportBox.Text = ReportBox.Text & "Сумма реакций свай (правая часть)" & Format(rightSum, "0.0##") & "т" & vbCrLf
                                ReportBox.Text = ReportBox.Text & "Сумма реакций свай (верхняя часть)" & Format(topSum, "0.0##") & "т" & vbCrLf
                                ReportBox.Text = ReportBox.Text & "Сумма реакций свай (нижняя часть)" & Format(bottomSum, "0.0##") & "т" & vbCrLf
                            End If
                            punchForce *= 2
                        End If
                        ' The gaps are cleared here and recomputed below from the clamped edges.
                        c1Left = 0
                        c2Bottom = 0
                        c1Right = 0
                        c2Top = 0
                        If bindxx Then
                            ReportBox.Text = ReportBox.Text & "Расчетная продавливающая сила Fper=" & Format(punchForce, "0.0##") & "т" & vbCrLf
                        End If
                        ' A zero force means nothing is left to resist, so no capacity is
                        ' computed.
                        If punchForce = 0 Then
                            If bindxx Then
                                ReportBox.Text = ReportBox.Text & "расчет не производится" & vbCrLf
                            End If
                        Else
                            ' Clamping to the cap can make a gap equal the full face-to-edge
                            ' distance, so the open flags are checked again here. They are only
                            ' set at this point, never cleared.
                            c1Left = Abs(edgeLeft - (-dxog / 2 + dxogx))
                            If openLeft = 0 And c1Left = _capSideX / 2 - dxog / 2 + dxogx Then
                                openLeft = 1
                            End If
                            If bindxx Then
                                ReportBox.Text = ReportBox.Text & "Окончательно с1(слева)=" & Format(c1Left, "0.0##") & vbCrLf
                            End If
                            c1Right = Abs(edgeRight - (dxog / 2 + dxogx))
                            If openRight = 0 And c1Right = _capSideX / 2 - dxog / 2 - dxogx Then
                                openRight = 1
                            End If
                            If bindxx Then
                                ReportBox.Text = ReportBox.Text & "Окончательно с1'(справа)=" & Format(c1Right, "0.0##") & vbCrLf
                            End If
                            ' When both X sides are closed, c1 is their mean: 0.9 and 0.7 m give
                            ' 0.8 m. With one side open, c1Left and c1Right stay separate for the
                            ' open-contour formulas.
                            If openLeft = 0 And openRight = 0 Then
                                c1Left = (c1Left + c1Right) / 2
                                If bindxx Then
                                    ReportBox.Text = ReportBox.Text & "Значение расчетное с1=" & Format(c1Left, "0.0##") & vbCrLf
                                End If
                            End If
                            c2Bottom = Abs(edgeBottom - (-dyog / 2 + dyogy))
                            If openBottom = 0 And c2Bottom = _capSideY / 2 - dyog / 2 + dyogy Then
                                openBottom = 1
                            End If
                            If bindxx Then
                                ReportBox.Text = ReportBox.Text & "Окончательно с2(снизу)=" & Format(c2Bottom, "0.0##") & vbCrLf
                            End If
                            c2Top = Abs(edgeTop - (dyog / 2 + dyogy))
                            If openTop = 0 And c2Top = _capSideY / 2 - dyog / 2 - dyogy Then
                                openTop = 1
                            End If
                            If bindxx Then
                                ReportBox.Text = ReportBox.Text & "Окончательно с2'(сверху)=" & Format(c2Top, "0.0##") & vbCrLf
                            End If
                            If openBottom = 0 And openTop = 0 Then
                                c2Bottom = (c2Bottom + c2Top) / 2
                                If bindxx Then
                                    ReportBox.Text = ReportBox.Text & "Значение расчетное с2=" & Format(c2Bottom, "0.0##") & vbCrLf
                                End If
                            End If
                            ' A gap under 1 mm would divide the capacity by almost zero, so the
                            ' pedestal is skipped with a report line.
                            If c1Left < 0.001 Or c2Bottom < 0.001 Or c1Left < 0.001 And c2Bottom < 0.001 Then
                                If bindxx Then
                                    ReportBox.Text = ReportBox.Text & "расчет не производится" & vbCrLf
                                    ReportBox.Text = ReportBox.Text & "одно из значений С имеет нулевое значение" & vbCrLf
                                End If
                            Else
                                ' The closed-contour capacity uses Text2(21) and Text2(20) as the
                                ' pedestal sizes. Example: dh01 = h0 = 1.0, Rbt 105, c1 = c2 = 0.8
                                ' and sizes 0.6 give 2·105·(1.25·1.4 + 1.25·1.4) = 735 t. From
                                ' here on rightSum holds this capacity, no longer a reaction sum.
                                If openLeft = 0 And openBottom = 0 And openRight = 0 And openTop = 0 Then
                                    rightSum = 2 * dh01 * Val(Text2(25).Text) * (h0 / c1Left * (Val(Text2(21).Text) + c2Bottom) + h0 / c2Bottom * (Val(Text2(20).Text) + c1Left))
                                    If bindxx Then
                                        ReportBox.Text = ReportBox.Text & "Бетон несет 2*h0*Rbt*(h0/C1*(Yогол+С2)+h0/c2*(Хогол+С1))= " & Format(rightSum, "0.0##") & " т" & vbCrLf
                                    End If
                                End If
                                ' Each open side halves one term and adds half the opposite gap.
                                ' When several sides are open, each later block overwrites
                                ' rightSum, so the last match in the order left, right, bottom,
                                ' top is the one used.
                                If openLeft = 1 Then
                                    rightSum = 2 * dh01 * Val(Text2(25).Text) * (h0 / c1Left * (Val(Text2(21).Text) + c2Bottom) / 2 + h0 / c2Bottom * (Val(Text2(20).Text) + c1Left + c1Right / 2))
                                    If bindxx Then
                                        ReportBox.Text = ReportBox.Text & "Расчет выполняем по незамкнутому слева контуру:" & vbCrLf
                                        ReportBox.Text = ReportBox.Text & "Бетон несет 2*h0*Rbt*(h0/C1*(Yогол+С2)/2+h0/c2*(Хогол+С1+C1'/2))= " & Format(rightSum, "0.0##") & " т" & vbCrLf
                                    End If
                                End If
                                If openRight = 1 Then
                                    rightSum = 2 * dh01 * Val(Text2(25).Text) * (h0 / c1Left * (Val(Text2(21).Text) + c2Bottom) / 2 + h0 / c2Bottom * (Val(Text2(20).Text) + c1Left / 2 + c1Right))
                                    If bindxx Then
                                        ReportBox.Text = ReportBox.Text & "Расчет выполняем по незамкнутому справа контуру:" & vbCrLf
                                        ReportBox.Text = ReportBox.Text & "Бетон несет 2*h0*Rbt*(h0/C1*(Yогол+С2)/2+h0/c2*(Хогол+С1/2+C1'))= " & Format(rightSum, "0.0##") & " т" & vbCrLf
                                    End If
                                End If
                                If openBottom = 1 Then
                                    rightSum = 2 * dh01 * Val(Text2(25).Text) * (h0 / c1Left * (Val(Text2(21).Text) + c2Bottom + c2Top / 2) + h0 / c2Bottom * (Val(Text2(20).Text) + c1Left) / 2)
                                    If bindxx Then
                                        ReportBox.Text = ReportBox.Text & "Расчет выполняем по незамкнутому снизу контуру:" & vbCrLf
                                        ReportBox.Text = ReportBox.Text & "Бетон несет 2*h0*Rbt*(h0/C1*(Yогол+С2+C2'/2)+h0/c2*(Хогол+С1)/2)= " & Format(rightSum, "0.0##") & " т" & vbCrLf
                                    End If
                                End If
                                If openTop = 1 Then
                                    rightSum = 2 * dh01 * Val(Text2(25).Text) * (h0 / c1Left * (Val(Text2(21).Text) + c2Bottom / 2 + c2Top) + h0 / c2Bottom * (Val(Text2(20).Text) + c1Left) / 2)
                                    If bindxx Then
                                        ReportBox.Text = ReportBox.Text & "Расчет выполняем по незамкнутому сверху контуру:" & vbCrLf
                                        ReportBox.Text = ReportBox.Text & "Бетон несет 2*h0*Rbt*(h0/C1*(Yогол+С2/2+C2')+h0/c2*(Хогол+С1)/2)= " & Format(rightSum, "0.0##") & " т" & vbCrLf
                                    End If
                                End If
                                ' The force-to-capacity ratio feeds nkipp; 220 t against 735 t
                                ' gives about 0.30.
                                If rightSum <> 0 Then
                                    punchRatio = punchForce / rightSum
                                    If punchRatio > nkipp Then
                                        nkipp = punchRatio
                                    End If
                                End If
                                If rightSum >= punchForce Then
                                    If bindxx Then
                                        ReportBox.Text = ReportBox.Text & "Проверка выполняется"
                                    End If
                                Else
                                    ' A punching failure turns the report red but does not leave
                                    ' the method, so the next pedestal is still checked. The usage
                                    ' factor is printed only on this branch.
                                    If rightSum < punchForce Then
                                        If bindxx Then
                                            ReportBox.Text = ReportBox.Text & "Проверка не выполняется"
                                        End If
                                        ReportBox.BackColor = Color.Red
                                        ReportBox.Text = ReportBox.Text & "Не обеспечена прочность бетона на продавливание подколонником на нагрузку " & Str(Combo10.SelectedIndex) & vbCrLf
                                    End If
                                    If bindxx Then
                                        ReportBox.Text = ReportBox.Text & "Коэфф. использования = " & Format(punchRatio, "0.000") & vbCrLf
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
4356:
            Next
            ' The loop leaves dxogx and dyogy shifted for the last pedestal; in the multi-pedestal
            ' case, smeshen is called once more after it.
            If pedestalCount <> 1 Then
                smeshen()
            End If
        End If
54645:
    End Sub


End Class
