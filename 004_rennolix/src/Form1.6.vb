' Runs the pile-cluster check for the selected cap when Command2 is clicked. It checks the inputs,
' spreads the cap loads onto one pile and has other routines work out negative friction and ground
' capacity. It then compares the extreme pile loads with the ground capacity, sounding results,
' test limits and the swelling condition, and writes the results into HelpText. When report output
' is on, it builds the report in Form3 with pasted images and saves it. State is shared through
' form-level variables: ierror stops further runs, zapom1 carries the supplementary loads into a
' control recompute (b_contr_rasch_plita), and *_fom values saved on a pass with idoppol_nagr = 1
' are reused when idoppol_nagr = 2.
Option Strict Off
Option Explicit On

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Click handler that does one calculation pass. Failed input checks set ierror to 1 and leave.
	''' Results stay in form-level variables (nsvanmax, nsvanmin, nsvam, nkifd, FduValue and others)
	''' and in HelpText. Whenever a limit is exceeded, HelpText.BackColor is set to red.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		
		Dim i As Single
		Dim j, k As Single
		Dim n1 As Single
		Dim d, snagx As String
		Dim snag1 As String
		Dim yg As Single
		Dim d1 As Single
		Dim s As String
		Dim fqmax As Single
		Dim dqmax1 As Double
		Dim z As Double
		Dim snag_ As String
		Dim izagolovok As Short
		Dim i2 As Short
		Dim i3 As Short
		Dim i4 As Short
		Dim istrloss As Short
		Dim iksv1 As Short
		Dim ibeg2 As Short
		' In this declaration i9 is Short, while i10 and i11 both take the trailing As Integer;
		' they hold RichTextBox positions.
		Dim i9 As Short, i10, i11 As Integer
		Dim idoppol_nagr As Short
		' Utilization ratios for this pass only. Each one is compared with a running maximum that
		' lives outside this method (nkifd, FduValue, nkirn, nkirr, QAltValue, nkirm), so a
		' maximum only grows across calls until it is reset elsewhere.
		Dim nk_fd, nk_fdu, nk_r, nk_n, nk_q, nk_m As Single
		' During the validation and set-up steps, errors are not trapped here and go up to the
		' caller; the L18 handler is armed later, once the pile data are loaded.
		On Error GoTo 0
		' A failure left by an earlier step or pass stops this one at once; ierror is not cleared
		' anywhere in this method.
		If ierror = 1 Then Exit Sub
		' All input checks are skipped on a control recompute (b_contr_rasch_plita), which trusts
		' the inputs checked on the first pass.
		If Not b_contr_rasch_plita Then
			' Stops when compression capacity has no source. That is the case when the ground
			' calculation is off (FdMenuOne checked or PileCapacityForm.Check9 unchecked), the
			' first character of column 155 of the selected cap row is "0", and sounding
			' (Form44.Check9) is also off.
			If (FdMenuOne.Checked Or PileCapacityForm.Check9.CheckState = System.Windows.Forms.CheckState.Unchecked) And Mid(sros(PileGrid.Row, 155), 1, 1) = "0" And Form44.Check9.CheckState = System.Windows.Forms.CheckState.Unchecked Then
				MsgBox("Отключен расчет несущей способности по грунту на прижим, включая зондирование, отключен учет испытаний. Для расчета свайного куста необходимо включить расчеты или учет испытаний.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Исходные данные")
				ierror = 1
				Exit Sub
			End If
			' Same test for pull-out capacity, using FdMenuTwo and the second character of column
			' 155.
			If (FdMenuTwo.Checked Or PileCapacityForm.Check9.CheckState = System.Windows.Forms.CheckState.Unchecked) And Mid(sros(PileGrid.Row, 155), 2, 1) = "0" And Form44.Check9.CheckState = System.Windows.Forms.CheckState.Unchecked Then
				MsgBox("Отключен расчет несущей способности по грунту на выдергивание, включая зондирование, отключен учет испытаний. Для расчета свайного куста необходимо включить расчеты или учет испытаний.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Исходные данные")
				ierror = 1
				Exit Sub
			End If
            ' With pile coordinates entered by hand (bpole), the pile count in Text2(0) must match
            ' the data rows of Grid1, whose first row is the header. For example, 6 piles need
            ' Grid1.Rows = 7.
            If bpole Then
                If Val(Text2(0).Text) <> Grid1.Rows - 1 Then
                    izagolovok = MsgBox("Указанное общее количество свай и рядов должно соответствовать данным в таблице с координатами свай !", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Исходные данные")
                    ierror = 1
                    Exit Sub
                End If
            End If
			' PileGrid needs at least one cap row under its header before anything can be read
			' from sros.
			If PileGrid.Rows <= 1 Then
				izagolovok = MsgBox("Укажите марку ростверка.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Расчет")
				ierror = 1
				Exit Sub
			End If
			' ireg picks which load fields are used. -1 becomes 0 and any other value becomes 1.
			' With 1, the loads come from Text2(1), (2), (7), (8), (9); with 0, from Text2(14),
			' (15), (16), (17), (18).
			If ireg = -1 Then
				ireg = 0
			Else
				ireg = 1
			End If
			' Text2(5) and Text2(6) are the cap's Y and X plan sizes. A zero in either one stops
			' the run.
			If Val(Text2(5).Text) = 0 Or Val(Text2(6).Text) = 0 Then
				izagolovok = MsgBox("Задайте значение X,Y !", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Исходные данные")
				ierror = 1
				Exit Sub
			End If
			' Text2(3) is the pile section size (later read into dss). Half of it must fit inside
			' the edge-to-axis distances Text2(11) and Text2(12). For example, a 0.35 m pile with
			' an edge distance of 0.15 gives 0.175 > 0.15, and the run is rejected.
			If Val(Text2(3).Text) / 2 > Val(Text2(11).Text) Then
				izagolovok = MsgBox("Неправильно задано расстояние от края ростверка до оси крайней сваи Yк - сваи вышли за габарит ростверка !", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Исходные данные")
				ierror = 1
				Exit Sub
			End If
			If Val(Text2(3).Text) / 2 > Val(Text2(12).Text) Then
				izagolovok = MsgBox("Неправильно задано расстояние от края ростверка до оси крайней сваи Xк - сваи вышли за габарит ростверка !", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Исходные данные")
				ierror = 1
				Exit Sub
			End If
			' checking1 runs further checks and can set ierror, which is tested right after it.
			checking1()
			If ierror = 1 Then
				Exit Sub
			End If
		End If
		' The allowable-load string snag is only refilled on the design-load pass (ireg = 1)
		' outside a search (ipoisk = 0). Check4 picks Text2(47) over Text2(13). In every other
		' case snag keeps whatever the last run left in it.
		If ireg = 1 And ipoisk = 0 Then
			If Check4.CheckState = System.Windows.Forms.CheckState.Unchecked Then
				snag = Text2(13).Text
			Else
				snag = Text2(47).Text
			End If
		End If
		' With handling suspended (1), the supplementary loads are neither rebuilt nor restored,
		' and the method returns after the pile set-up further down.
		If _handlingSuspended = 0 Then
            If Not b_contr_rasch_plita Then
                ' The first pass clears every supplementary load and coefficient, so values from
                ' an earlier cap cannot carry into this one when idoppol_ reports no supplementary
                ' loads.
                ExtraQa = 0
                ExtraQb = 0
                ExtraForceXSv = 0
                ExtraForceYSv = 0
                fndop = 0
                ExtraFqa = 0
                ExtraFqb = 0
                fmadop = 0
                ExtraFmb = 0
                fndop_g = 0
                ExtraFqaG = 0
                ExtraFqbG = 0
                fmadop_g = 0
                ExtraFmbG = 0
                _coefficientN = 0
                _coefficientMa = 0
                _coefficientMb = 0
                ExtraMomentXUsf = 0
                ExtraMomentYUsf = 0
                _coefficientTa = 0
                _coefficientTb = 0
                idoppol_()
                If idoppol = 1 Then
                    ' qh_dop is Text2(48) minus the cap height Text2(10); for example, 2.4 − 1.5 =
                    ' 0.9.
                    qh_dop = Val(Text2(48).Text) - Val(Text2(10).Text)
                    ExtraQa = Val(Text2(6).Text)
                    ExtraQb = Val(Text2(5).Text)
                    ' ipoisk1 follows ireg, so ustup works on the same load set as this pass.
                    If ireg = 0 Then
                        ipoisk1 = 0
                    Else
                        ipoisk1 = 1
                    End If
                    ' UsIndex is 1 only while ustup runs. The cap sizes in ExtraQa and ExtraQb are
                    ' likewise set only for that call and cleared after it, so zapom1 slots 0, 1,
                    ' 22 and 23 hold 0 once a supplementary pass is done.
                    UsIndex = 1
                    ustup()
                    UsIndex = 0
                    ExtraQa = 0
                    ExtraQb = 0
                End If
                ' Snapshot of 24 values. A later control recompute puts them back in the same slot
                ' order instead of running idoppol_ and ustup again, so the save list and the
                ' restore list must be kept in step.
                zapom1(0) = ExtraQa
                zapom1(1) = ExtraQb
                zapom1(2) = ExtraForceXSv
                zapom1(3) = ExtraForceYSv
                zapom1(4) = fndop
                zapom1(5) = ExtraFqa
                zapom1(6) = ExtraFqb
                zapom1(7) = fmadop
                zapom1(8) = ExtraFmb
                zapom1(9) = fndop_g
                zapom1(10) = ExtraFqaG
                zapom1(11) = ExtraFqbG
                zapom1(12) = fmadop_g
                zapom1(13) = ExtraFmbG
                zapom1(14) = _coefficientN
                zapom1(15) = _coefficientMa
                zapom1(16) = _coefficientMb
                zapom1(17) = ExtraMomentXUsf
                zapom1(18) = ExtraMomentYUsf
                zapom1(19) = _coefficientTa
                zapom1(20) = _coefficientTb
                zapom1(21) = qh_dop
                zapom1(22) = ExtraQa
                zapom1(23) = ExtraQb
                ' ispyitan is called only on a first pass, after the snapshot, and is not repeated
                ' on a control recompute.
                ispyitan()
            Else 'b_contr_rasch_plita

                ' Restore for the control recompute; each slot index must match the save list
                ' above.
                ExtraQa = zapom1(0)
                ExtraQb = zapom1(1)
                ExtraForceXSv = zapom1(2)
                ExtraForceYSv = zapom1(3)
                fndop = zapom1(4)
                ExtraFqa = zapom1(5)
                ExtraFqb = zapom1(6)
                fmadop = zapom1(7)
                ExtraFmb = zapom1(8)
                fndop_g = zapom1(9)
                ExtraFqaG = zapom1(10)
                ExtraFqbG = zapom1(11)
                fmadop_g = zapom1(12)
                ExtraFmbG = zapom1(13)
                _coefficientN = zapom1(14)
                _coefficientMa = zapom1(15)
                _coefficientMb = zapom1(16)
                ExtraMomentXUsf = zapom1(17)
                ExtraMomentYUsf = zapom1(18)
                _coefficientTa = zapom1(19)
                _coefficientTb = zapom1(20)
                qh_dop = zapom1(21)
                ExtraQa = zapom1(22)
                ExtraQb = zapom1(23)

            End If
        End If
        ' Groundwater uplift is worked out on the first pass only, and both results are cleared
        ' first so that a dry borehole leaves 0. conver runs with iconver = 1, and priss then
        ' reloads the row data before the water level in BoreholeForm.Text9 is read.
        If Not b_contr_rasch_plita Then
			n_davlen_vody = 0
			n_davlen_vody_na_m2 = 0
			If BoreholeForm.Check4.Checked Then
                iconver = 1
                conver()
                priss()
				yg = Val(BoreholeForm.Text9.Text)
				If yg > 0 Then
					' The water height yg is capped at the cap height, because water above the cap
					' adds no displaced volume here.
					If yg > _grillageHeight Then
						yg = _grillageHeight
					End If
					' When the water reaches the pedestal zone, the slab part takes its full
					' height over the whole plan, and only the submerged pedestal part is scaled
					' by Command30(1). For example, with cap height 2.0, pedestal 1.2, yg 1.5, a
					' 3×3 plan, a 1×1 pedestal and a factor of 1: 0.8×9 + 0.7×1 = 7.9.
					If yg >= _grillageHeight - nh_podkol Then
						n_davlen_vody = (_grillageHeight - nh_podkol) * nx_storona * ny_storona
						n_davlen_vody = n_davlen_vody + (yg - (_grillageHeight - nh_podkol)) * nx_podkol * ny_podkol * Val(Command30(1).Text)
					Else
						n_davlen_vody = yg * nx_storona * ny_storona
					End If
					' Spread over the full plan area: 7.9 / 9 ≈ 0.878 per m².
					n_davlen_vody_na_m2 = n_davlen_vody / nx_storona / ny_storona
					' Warns once while ichsoob stays 1. The warning needs a backfill unit weight
					' (Text2(30)) of at least 2 with Check4_4 checked.
					If ichsoob <> 1 And Val(Text2(30).Text) >= 2 And Check4_4.CheckState = System.Windows.Forms.CheckState.Checked Then
						MsgBox("При УГВ выше уровня верха плиты ростверка вес грунта на свесах плитной части ростверка должен быть задан с учетом взвешивающего действия воды. Проверьте правильность исходных данных.", MsgBoxStyle.Information, "Вес грунта на свесах плиной части ростверка")
						ichsoob = 1
					End If
					' Combo14 index 1 with any water level, or index 2 with water above
					' _grillageDepth, cannot be calculated, so the run stops with ierror set.
					If Combo14.SelectedIndex = 1 Or (Combo14.SelectedIndex = 2 And yg > _grillageDepth) Then
						izagolovok = MsgBox("В данной версии программы не реализован расчет подпорной стены с высоким уровнем УГВ.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Расчет")
						ierror = 1
						Exit Sub
					End If
				End If
			End If
		End If
		setka()
		dss = Val(Text2(3).Text)

        ' From here on, any runtime error jumps to L18, which shows the error text and leaves
        ' ierror unchanged.
        On Error GoTo L18

        ' The current cap row is handed to priss through ipris. The row falls back to 1 when the
        ' grid has only its header or no row is selected.
        ibeg2 = PileGrid.Row
        If PileGrid.Rows = 1 Or ibeg2 < 1 Then ibeg2 = 1
        ipris = ibeg2 : priss() ' забиваем переменные из таблицы
        ' Pile self-weight: the section area times _grillageLength times the pile unit weight
        ' LayerMenuArray(1). A driven pile has a square section, a bored pile a circle. For
        ' example, 0.3² × 8 × 2.5 = 1.8 t.
        If DrivenPileItem.Checked Then nvessv = Val(Text2(3).Text) ^ 2 * _grillageLength * Val(LayerMenuArray(1).Text) Else nvessv = 3.1415 * Val(Text2(3).Text) ^ 2 / 4 * _grillageLength * Val(LayerMenuArray(1).Text)

        dmtecx = 0 : dmtecy = 0
        ' For a regular layout, the count and the cap moments are copied into iksv1 and
        ' dmx_smk/dmy_smk. With hand-entered coordinates, iksv and the dmx_smk values already set
        ' elsewhere are used.
        If Not bpole Then iksv1 = iks1 : dmx_smk = dmx : dmy_smk = dmy Else iksv1 = iksv
        ' A moment is shared out evenly as pile-head moment when the piles cannot take it as an
        ' axial couple. That happens when the sum of squared abscissae is near zero, when there is
        ' one pile, or when the largest spread is no more than the pile size. For example, a
        ' single row along Y has all x = 0, so Mx goes to the pile heads.
        If (dsumx < 10 ^ -7 Or iksv1 = 1 Or (dsumx_max <= Val(_Text2_3.Text))) And dmx_smk > 0 Then irasodmx = 1 Else irasodmx = 0
        If (dsumy < 10 ^ -7 Or iksv1 = 1 Or (dsumy_max <= Val(_Text2_3.Text))) And dmy_smk > 0 Then irasodmy = 1 Else irasodmy = 0
        If Not b_contr_rasch_plita Then
            ' When a test-based pull-out factor above 1 is active, it is replaced by a value set
            ' by pile count: 21 or more gives 1.25, 11–20 gives 1.4, 6–10 gives 1.5, 5 or fewer
            ' gives 1.6. For example, 8 piles give 1.5.
            If IspNFlag And IspNValue > 1.00001 Then
                If iksv1 >= 21 Then IspNValue = 1.25
                If iksv1 <= 20 And iksv1 >= 11 Then IspNValue = 1.4
                If iksv1 <= 10 And iksv1 >= 6 Then IspNValue = 1.5
                If iksv1 <= 5 Then IspNValue = 1.6
            End If
        End If
        '
        ' приведение нагрузок на сваю
        '
        If Not bpole And ireg = 1 Then
            ' Horizontal force per pile for a regular layout on design loads. Wall types (Combo14
            ' 1 or 2) take the whole wall force n_qwalls along Y for type 1 or along X for type 2.
            ' Other types add the supplementary forces to Tx and Ty. For example, Tx = 12 over 6
            ' piles gives 2 t per pile.
            If Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2 Then
                If Combo14.SelectedIndex = 1 Then
                    dqtecx = 0
                    dqtecy = n_qwalls / iks1
                Else
                    dqtecy = 0
                    dqtecx = n_qwalls / iks1
                End If
            Else
                '       горизонтальная сила вдоль стороны X
                dqtecx = (Val(Text2(8).Text) + ExtraFqa) / iks1
                '        горизонтальная сила  вдоль стороны Y
                dqtecy = (Val(Text2(9).Text) + ExtraFqb) / iks1
            End If
            ' Head moments are only set when the matching irasod flag chose an even share;
            ' otherwise they stay 0.
            If irasodmx = 1 Then dmtecx = dmx_smk / iks1
            If irasodmy = 1 Then dmtecy = dmy_smk / iks1
        End If
        If Not bpole And ireg = 0 Then
            ' Same distribution with the fields that go with ireg = 0, Text2(17) and Text2(18).
            If Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2 Then
                If Combo14.SelectedIndex = 1 Then
                    dqtecx = 0
                    dqtecy = n_qwalls / iks1
                Else
                    dqtecy = 0
                    dqtecx = n_qwalls / iks1
                End If
            Else
                '       горизонтальная сила вдоль стороны X
                dqtecx = (Val(Text2(17).Text) + ExtraFqa) / iks1
                '        горизонтальная сила  вдоль стороны Y
                dqtecy = (Val(Text2(18).Text) + ExtraFqb) / iks1
            End If
            If irasodmx = 1 Then dmtecx = dmx_smk / iks1
            If irasodmy = 1 Then dmtecy = dmy_smk / iks1
        End If
        '
        If bpole And ireg = 1 Then
            ' Same distribution for hand-entered coordinates, divided by iksv.
            If Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2 Then
                If Combo14.SelectedIndex = 1 Then
                    dqtecx = 0
                    dqtecy = n_qwalls / iksv
                Else
                    dqtecy = 0
                    dqtecx = n_qwalls / iksv
                End If
            Else
                '       горизонтальная сила вдоль стороны X
                dqtecx = (Val(Text2(8).Text) + ExtraFqa) / iksv
                '        горизонтальная сила  вдоль стороны Y
                dqtecy = (Val(Text2(9).Text) + ExtraFqb) / iksv
            End If
            If irasodmx = 1 Then dmtecx = dmx_smk / iksv
            If irasodmy = 1 Then dmtecy = dmy_smk / iksv
        End If
        If bpole And ireg = 0 Then
            ' Hand-entered coordinates with the ireg = 0 fields.
            If Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2 Then
                If Combo14.SelectedIndex = 1 Then
                    dqtecx = 0
                    dqtecy = n_qwalls / iksv
                Else
                    dqtecy = 0
                    dqtecx = n_qwalls / iksv
                End If
            Else
                '       горизонтальная сила вдоль стороны X
                dqtecx = (Val(Text2(17).Text) + ExtraFqa) / iksv
                '        горизонтальная сила  вдоль стороны Y
                dqtecy = (Val(Text2(18).Text) + ExtraFqb) / iksv
            End If
            If irasodmx = 1 Then dmtecx = dmx_smk / iksv
            If irasodmy = 1 Then dmtecy = dmy_smk / iksv
        End If
        ' A single pile in a regular layout also takes the axial force times its offset as a head
        ' moment. For example, dn = 50 with an x offset of 0.1 gives dsumx = 0.01, sqrt = 0.1, so
        ' dmtecx gains 5 tm.
        If iksv1 = 1 And Not bpole Then
            If irasodmx = 1 Then dmtecx = dmtecx + dn * Math.Sqrt(dsumx)
            If irasodmy = 1 Then dmtecy = dmtecy + dn * Math.Sqrt(dsumy)
        End If

        ' разбор строки допустимых нагрузок Q/N/M
        snagx = ""
        ' snag is read as R/Q/N/M, where the text after a slash is read by Val, which stops at the
        ' next slash. For "100/5/40/3", the first slash gives dqmax = 5. The second slash leaves
        ' "40/3", so dnv = 40 and dmmax = 3. With fewer slashes, the missing parts stay 0.
        dqmax = 0
        dnv = 0
        dmmax = 0
        For i2 = 1 To Len(snag)
            snag1 = Mid(snag, i2, 1)
            If snagx = "" And snag1 = "/" Then
                snag1 = Strings.Right(snag, Len(snag) - i2)
                dqmax = Val(snag1)
                snagx = ":"
                snag1 = ""
            End If
            If snagx = ":" And snag1 = "/" Then
                snag1 = Strings.Right(snag, Len(snag) - i2)
                Exit For
            End If
            ' snag1 is cleared on every character that is not a delimiter, so after a string
            ' without a second slash it is empty, and dnv and dmmax both come out as 0.
            snag1 = ""
        Next
        dnv = Math.Abs(Val(snag1))
        If InStr(1, snag1, "/") > 1 And Len(snag1) > InStr(1, snag1, "/") Then
            dmmax = Val(Mid(snag1, InStr(1, snag1, "/") + 1, Len(snag1) - InStr(1, snag1, "/")))
        Else
            dmmax = 0
        End If
        ' Extreme axial pile loads are found in coorp(1) to coorp(iksvcoor). With one pile, the
        ' loop does not run and both extremes are that pile's value.
        dnmax = coorp(1)
        dnmin = coorp(1)
        For i2 = 2 To iksvcoor
            If dnmax < coorp(i2) Then dnmax = coorp(i2)
            If dnmin > coorp(i2) Then dnmin = coorp(i2)
        Next

        SysText9 = SysText8
        ' dhsv - высота сваи
        If DrivenPileItem.Checked And Not bpole Then z = dss * dss * dhsv * iks1 'объем квадратной сваи
        ' Total concrete volume of all piles for the report. For example, 0.3² × 8 m × 10 piles =
        ' 7.2 m³.
        If DrivenPileItem.Checked And bpole Then z = dss * dss * dhsv * iksv 'объем квадратной сваи
        If BoredPileItem.Checked And Not bpole Then z = 3.1416 * dss ^ 2 / 4 * dhsv * iks1 'объем круглой сваи
        If BoredPileItem.Checked And bpole Then z = 3.1416 * dss ^ 2 / 4 * dhsv * iksv 'объем круглой сваи

        qp = dn
        nmaxos = dnmax
        nmaxos_otr = 0
        nmaxos_otr1 = 0
        ' Extra negative force per pile, enabled by character 74 or 75 of column 93. Column 154 is
        ' multiplied by the cap perimeter 2(X+Y). Characters 72 and 73 also scale it by the depth
        ' and by the slab height without the pedestal. For example, 0.5 × 10 × 1.5 / 6 = 1.25.
        If Val(Mid(sros(PileGrid.Row, 93), 74, 1)) = 1 Or Val(Mid(sros(PileGrid.Row, 93), 75, 1)) = 1 Then
            nmaxos_otr1 = Val(sros(PileGrid.Row, 154)) * 2 * (Val(_Text2_6.Text) + Val(_Text2_5.Text))
            If Val(Mid(sros(PileGrid.Row, 93), 72, 1)) = 1 Then nmaxos_otr1 = nmaxos_otr1 * _grillageDepth
            If Val(Mid(sros(PileGrid.Row, 93), 73, 1)) = 1 Then nmaxos_otr1 = nmaxos_otr1 * (_grillageHeight - Val(_Text2_22.Text))
            If nmaxos_otr1 < 0 Then nmaxos_otr1 = 0
            If Not bpole Then
                nmaxos_otr1 = nmaxos_otr1 / iks1
            Else
                nmaxos_otr1 = nmaxos_otr1 / iksv
            End If
        End If

        ' A suspended pass stops here, after loads and pile data are set up but before capacities,
        ' checks and the report.
        If _handlingSuspended = 1 Then Exit Sub
        ' Missing limits are replaced by 0.001 so that the ratios below never divide by zero. A
        ' result is that any positive load then exceeds a limit that was left out.
        If dqmax = 0 Then dqmax = 0.001
        If dnmin = 0 Then dnmin = 0.001
        If dmmax = 0 Then dmmax = 0.001

        ' idoppol_nagr is 0 for an ordinary pass. It is 1 for the static pass (Combo14 5, Combo10
        ' index 1), whose friction results are stored in the *_fom variables. It is 2 for later
        ' load cases, which run only nesush and reuse those stored results.
        idoppol_nagr = 0
        If Combo14.SelectedIndex = 5 And Combo10.SelectedIndex = 1 Then idoppol_nagr = 1
        If Combo14.SelectedIndex = 5 And Combo10.SelectedIndex > 1 Then
            idoppol_nagr = 2
            If PileCapacityForm.Check9.CheckState = System.Windows.Forms.CheckState.Checked Then Call nesush()
        Else

            ' определяем силу трения - отрицательное трение
            fpn = 0
            _slopeHeight = 0
            fhsl_ = 0
            FiOtr = 0
            If ipoisk = 0 Then
                _foundationDepth = 0
                If PileCapacityForm.argreg1.Checked Then Call otric_uchet()
                If PileCapacityForm.FlagThreeMenuItem.Checked And PileCapacityForm.argreg2.Checked Then
                    iconver = 2
                    conver()
                    itsv_os = 0
                    MS7.Row = 1 : Call itsv_os_sss()
                    If itsv_os > 0 Then
                        fhsl_ = _grillageLength
                    Else
                        Call ossad()
                    End If
                Else
                    Call ossad()
                End If
            End If
5:

            ' The karst calculation needs all four karst flags. conver is switched to mode 2 first
            ' if it is still in mode 1, and the report menu m_rcil is only enabled when the karst
            ' calculation ran.
            If b_karst_ch(2) And os.Check2.Checked And b_karst And b_karst_ch(1) Then
                If iconver = 1 Then
                    iconver = 2
                    conver()
                End If
                Call karst_cilindr()
                If Check1.Checked Then Form3.m_rcil.Enabled = True
            Else
                If Check1.Checked Then Form3.m_rcil.Enabled = False
            End If

            If PileCapacityForm.Check9.CheckState = System.Windows.Forms.CheckState.Checked Or Form44.Check9.CheckState = System.Windows.Forms.CheckState.Checked Then
                i4 = 0
                ' The PileCapacityForm switches and depth text are changed only for the nesush() call and put
                ' back after it. i4 tells the restore block which set to undo. snag_ and i3 hold
                ' the saved text and ererea state. The depth is capped at pile length minus field
                ' 10 and written in millimetres, so 4.2 m gives "4200".
                If _slopeHeight > 0 And PileCapacityForm.rgeg54.Checked Then
                    i4 = 1
                    PileCapacityForm.rgeg54.Checked = False
                    PileCapacityForm.argreg.Checked = True
                    i3 = 0
                    If PileCapacityForm.ererea.Checked Then i3 = 1
                    PileCapacityForm.ererea.Checked = True
                    PileCapacityForm.erffef.Checked = False
                    snag_ = PileCapacityForm.MenuItem22.Text
                    n1 = _slopeHeight
                    If n1 > _grillageLength - Val(BoreholeForm.Text10.Text) Then n1 = _grillageLength - Val(BoreholeForm.Text10.Text)
                    PileCapacityForm.MenuItem22.Text = Format(n1 * 1000, "0")
                End If
                ' Second swap case, for a friction depth from ossad: i4 = 3, ererea off and erffef
                ' on, the opposite of the first case. For example, fhsl_ = 12 with a pile length
                ' of 10 and Text10 = 1 is capped at 9 and written as "9000".
                If fhsl_ > 0 And PileCapacityForm.argreg2.Checked Then
                    i4 = 3
                    PileCapacityForm.argreg2.Checked = False
                    PileCapacityForm.argreg.Checked = True
                    i3 = 0
                    If PileCapacityForm.ererea.Checked Then i3 = 1
                    PileCapacityForm.ererea.Checked = False
                    PileCapacityForm.erffef.Checked = True
                    snag_ = PileCapacityForm.MenuItem22.Text
                    n1 = fhsl_
                    If n1 > _grillageLength - Val(BoreholeForm.Text10.Text) Then n1 = _grillageLength - Val(BoreholeForm.Text10.Text)
                    PileCapacityForm.MenuItem22.Text = Format(n1 * 1000, "0")
                End If

                ' The friction and swelling outputs are zeroed before nesush and nesush_z, so if a
                ' routine does not run, its values stay 0 instead of carrying over from an earlier
                ' pass.
                FiOtr = 0
                FiOtrZ = 0
                SwellRadius = 0
                SwellFd = 0
                FiOtrSwell = 0
                SwellV = 0
                If PileCapacityForm.Check9.CheckState = System.Windows.Forms.CheckState.Checked Then Call nesush()
                If Form44.Check9.CheckState = System.Windows.Forms.CheckState.Checked Then Call nesush_z()
                ' The magnitudes are compared because both values can be negative. For example,
                ' FiOtr = −3 and FiOtrZ = −5 give −5.
                If Math.Abs(FiOtrZ) > Math.Abs(FiOtr) Then FiOtr = FiOtrZ 'принимаем наибольшее отрицательное трение
                ' Undoes the first swap. ererea and erffef are only put back when ererea had been
                ' off before.
                If i4 = 1 Then
                    PileCapacityForm.rgeg54.Checked = True
                    PileCapacityForm.argreg.Checked = False
                    If i3 = 0 Then PileCapacityForm.ererea.Checked = False : PileCapacityForm.erffef.Checked = True
                    PileCapacityForm.MenuItem22.Text = snag_
                End If
                If i4 = 3 Then
                    ' ossad() is rerun with b_ioch1 and b_rasosa set. fhsl_ and SoilWeightForm.Text10 are
                    ' saved first and restored after, so the rerun does not change them.
                    If Math.Abs(FiOtr) > 0 And os.Option6.Checked And (os.CheckBox8.Checked Or os.CheckBox6.Checked) Then
                        b_ioch1 = True
                        n1 = fhsl_
                        b_rasosa = True
                        If b_index Then snag1 = SoilWeightForm.Text10.Text
                        Call ossad()
                        fhsl_ = n1
                        If b_index Then SoilWeightForm.Text10.Text = snag1
                        b_rasosa = False
                        b_ioch1 = False
                    End If
                    ' Undoes the second swap and gives ererea back its saved state from i3.
                    PileCapacityForm.argreg2.Checked = True
                    PileCapacityForm.argreg.Checked = False
                    If i3 = 1 Then PileCapacityForm.ererea.Checked = True : PileCapacityForm.erffef.Checked = False
                    PileCapacityForm.MenuItem22.Text = snag_
                End If

                ' FiOtr is kept as a positive load, but it is zeroed while rgeg54 is checked,
                ' which includes the case where the first swap has just turned it back on.
                If Not PileCapacityForm.rgeg54.Checked Then FiOtr = Math.Abs(FiOtr) Else FiOtr = 0
            End If
        End If
403:

        ' The static pass stores the 15 friction, swelling and capacity results. Later load cases
        ' skip the friction calculation and take these stored values back, so both blocks must
        ' list the same variables.
        If idoppol_nagr = 1 Then
            fpn_fom = fpn
            fhslfom = _slopeHeight
            fhsl_fom = fhsl_
            nfi_otr_fom = FiOtr
            n_nabuh_v_fom = SwellV
            nkiuo1_fom = UValue
            sfd_fom = sfd
            sfdu_fom = sfdu
            nfi_otrz_fom = FiOtrZ
            n_nabuh_r_fom = SwellRadius
            n_nabuh_fd_fom = SwellFd
            nfi_otr_nabuh_fom = FiOtrSwell
            nabuh_hgl_fom = SwellHgl
            nn_z_fom = NnZ
            nn_zv_fom = NnZv
        End If
        If idoppol_nagr = 2 Then
            fpn = fpn_fom
            _slopeHeight = fhslfom
            fhsl_ = fhsl_fom
            FiOtr = nfi_otr_fom
            SwellV = n_nabuh_v_fom
            UValue = nkiuo1_fom
            sfd = sfd_fom
            sfdu = sfdu_fom
            FiOtrZ = nfi_otrz_fom
            SwellRadius = n_nabuh_r_fom
            SwellFd = n_nabuh_fd_fom
            FiOtrSwell = nfi_otr_nabuh_fom
            SwellHgl = nabuh_hgl_fom
            NnZ = nn_z_fom
            NnZv = nn_zv_fom
        End If

        ' koleb runs only on the static pass with the ground calculation on; KRatio and sgrup are
        ' cleared first, and sgrup is added to the report text later.
        If PileCapacityForm.Check9.CheckState = System.Windows.Forms.CheckState.Checked And idoppol_nagr = 1 Then
            KRatio = -1
            sgrup = ""
            Call koleb()
        End If

        ' The loss taken off the allowable load is (fpn + FiOtr) when m_vich is on, plus SwellV
        ' when m_vich1 is on, divided by 1.2. For example, fpn = 6 gives 5, so "100/5/40/3"
        ' becomes "95.000". The Q/N/M parts are dropped, as they are already parsed.
        If m_vich.Checked Then fqmax = fpn + FiOtr Else fqmax = 0
        If m_vich1.Checked Then fqmax = fqmax + SwellV
        fqmax = fqmax / 1.2
        snag = Format(Val(snag) - fqmax, "0.000")
        ' Format writes the culture's decimal separator, while Val reads only ".", so a comma is
        ' turned into a dot: "95,000" becomes "95.000".
        istrloss = InStr(1, snag, ",", CompareMethod.Text)
        If istrloss > 0 Then snag = Strings.Left(snag, istrloss - 1) + "." + Strings.Right(snag, Len(snag) - istrloss)
        ' A loss as large as the allowable load leaves 0.001 instead of zero or a negative value.
        If Val(snag) <= 0 Then snag = "0.001"
        If bindxx Then
            HelpText.Text = HelpText.Text + "---------------------------------------" & vbCrLf
        End If


        If PileCapacityForm.Check9.CheckState = System.Windows.Forms.CheckState.Checked Then
            ' Loss of base stability (UValue above 1) sets the red state. Because the colour was
            ' just set, the inner block always runs, and the message is written even when bindxx
            ' is off. Str puts a leading space before the index.
            If UValue > 1.0# Then
                HelpText.BackColor = System.Drawing.Color.Red
                If bindxx Or HelpText.BackColor = System.Drawing.Color.Red Then
                    If HelpText.BackColor = System.Drawing.Color.Red Then
                        If idoppol_nagr < 2 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку " + Str(Combo10.SelectedIndex) + vbCrLf
                        If idoppol_nagr >= 2 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку 1" + vbCrLf
                    End If
                    HelpText.Text = HelpText.Text + "Потеря устойчивости основания !" + vbCrLf
                    HelpText.Text = HelpText.Text + vbCrLf
                End If
            End If
        End If

        ' Largest pile load: dnmax gains fpn and the kombi.Text2 value, and nsvanmax adds the pile
        ' weight ×1.1 and any positive FiOtr. For example, 40 + 2 = 42, then 42 + 1.98 + 3 =
        ' 46.98.
        dnmax = dnmax + fpn + Val(kombi.Text2.Text)
        nsvanmax = dnmax + nvessv * 1.1
        If FiOtr > 0 Then nsvanmax = nsvanmax + FiOtr
        nmaxos_otr = 0
        ' Under character 75 the per-pile extra force is only added when some negative force
        ' exists; under character 74 it is always added.
        If (fpn > 0 Or Val(kombi.Text2.Text) > 0 Or FiOtr > 0) And Val(Mid(sros(PileGrid.Row, 93), 75, 1)) = 1 Then
            nsvanmax = nsvanmax + nmaxos_otr1
            dnmax = dnmax + nmaxos_otr1
            nmaxos_otr = nmaxos_otr1
        End If
        If Val(Mid(sros(PileGrid.Row, 93), 74, 1)) = 1 Then
            nsvanmax = nsvanmax + nmaxos_otr1
            dnmax = dnmax + nmaxos_otr1
            nmaxos_otr = nmaxos_otr1
        End If
        ' When idlit is 1, copies of the extremes are kept in the *dl variables.
        If idlit = 1 Then nsvanmaxdl = nsvanmax
        If fpn > 0 Or Val(kombi.Text2.Text) > 0 Or nmaxos_otr > 0 Then
            s = " и отрицательной силы"
        Else
            s = ""
        End If

        ' The reliability factor Yn is at least 1 and is forced to 1 when ur7 is off. For example,
        ' 0.95 becomes 1.
        If nycrryn < 1 Or PileCapacityForm.ur7.Checked = False Then nycrryn = 1
        ' The report shows Yn × (nsvanmax − FiOtr). For example, 1.1 × (46.98 − 3) = 48.378. The
        ' static pass stores this in nk1_fom for the later load cases.
        If idoppol_nagr = 1 Then nk1_fom = nycrryn * (nsvanmax - FiOtr)
        If bindxx Then
            If PileCapacityForm.ur7.Checked Then HelpText.Text = HelpText.Text + "Коэффициент надежности Yn = " + Format(nycrryn, "0.00#") + vbCrLf
            If idoppol_nagr = 0 Then
                HelpText.Text = HelpText.Text + "Yn*Nmax на крайнюю сваю (с учетом Psv*1.1" + s + ") : " + Format(nycrryn * (nsvanmax - FiOtr), "0.000") + "т" & vbCrLf
            Else
                HelpText.Text = HelpText.Text + "От расчетной статической нагрузки : " & vbCrLf
                If idoppol_nagr = 1 Then
                    HelpText.Text = HelpText.Text + "Yn*Nmax на крайнюю сваю (с учетом Psv*1.1" + s + ") : " + Format(nycrryn * (nsvanmax - FiOtr), "0.000") + "т" & vbCrLf
                Else
                    HelpText.Text = HelpText.Text + "Yn*Nmax на крайнюю сваю (с учетом Psv*1.1" + s + ") : " + Format(nk1_fom, "0.000") + "т" & vbCrLf
                End If
                If idoppol_nagr > 1 Then
                    HelpText.Text = HelpText.Text + "От расчетной эквивалентной статической нагрузки : " & vbCrLf
                    HelpText.Text = HelpText.Text + "Yn*Nmax на крайнюю сваю (с учетом Psv*1.1" + s + ") : " + Format(nycrryn * (nsvanmax - FiOtr), "0.000") + "т" & vbCrLf
                End If
            End If
        End If
        ' nmax_polot1 keeps the largest value over all calls until it is reset elsewhere.
        nmax_polot = nycrryn * (nsvanmax - FiOtr)
        If nmax_polot1 < nmax_polot Then nmax_polot1 = nmax_polot
        If bindxx Then
            If fpn > 0 Then HelpText.Text = HelpText.Text + "Отрицательная сила трения от просадки грунта Pn*1.5(Yc) = " + Format(fpn, "0.000") + "т" & vbCrLf
            If FiOtr > 0 Then HelpText.Text = HelpText.Text + "Отрицательная сила трения от осадки грунта Pn = " + Format(Math.Abs(FiOtr), "0.000") + "т" & vbCrLf
            If fhsl_ > 0 Then HelpText.Text = HelpText.Text + "Глубина учета отрицательной силы hsl = " + Format(Math.Abs(fhsl_), "0.000") + "м" & vbCrLf
            If fhsl_ > 0 And fpn = 0 And FiOtr = 0 Then HelpText.Text = HelpText.Text + "Отрицательная сила трения Pn = 0" & vbCrLf
            If Val(kombi.Text2.Text) > 0 Then HelpText.Text = HelpText.Text + "Отрицательная сила трения Pnd = " + Format(Val(kombi.Text2.Text), "0.000") + "т" & vbCrLf
            If (fpn > 0 Or Val(kombi.Text2.Text) > 0 Or FiOtr > 0) And Val(Mid(sros(PileGrid.Row, 93), 75, 1)) = 1 Or Val(Mid(sros(PileGrid.Row, 93), 74, 1)) = 1 Then HelpText.Text = HelpText.Text + "Отрицательная сила трения на сваю Pnr = " + Format(nmaxos_otr1, "0.000") + "т" & vbCrLf
        End If
        n_polot_otric = fpn + FiOtr + Val(kombi.Text2.Text) + nmaxos_otr1
        ' The test-limit ratio is Yn × nsvanmax / (R / IspRValue). For example, 46.98 / (95 / 1.2)
        ' ≈ 0.59. It only updates nkirn when iproc ≥ 2, on a pass that is not a later load case.
        If iproc >= 2 And idoppol_nagr < 2 And IspRFlag Then
            If Val(snag) <> 0 Then nk_r = nycrryn * nsvanmax / (Val(snag) / IspRValue) Else nk_r = nycrryn * nsvanmax / (0.001 / IspRValue)
            If nk_r > nkirn Then nkirn = nk_r
        End If
        If PileCapacityForm.Check9.CheckState = System.Windows.Forms.CheckState.Checked Then
            ' The compression ratio uses (nsvanmax − FiOtr) against Fd / nycrr. Only the non-SNiP
            ' branch multiplies by Yn. For example, Fd = 60 and nycrr = 1.4 give 42.86, and 43.98
            ' / 42.86 ≈ 1.03, which makes K(Fd) exceed 1.
            If Val(sfd) <> 0 And iproc >= 2 And idoppol_nagr < 2 Then
                If PileCapacityForm.SnipStandardItem.Checked = False Then
                    nk_fd = (nsvanmax - FiOtr) * nycrryn / (Val(sfd) / nycrr)
                    If nk_fd > nkifd Then nkifd = nk_fd
                Else
                    nk_fd = (nsvanmax - FiOtr) / (Val(sfd) / nycrr)
                    If nk_fd > nkifd Then nkifd = nk_fd
                End If
            End If
            '
            If ssesm = "6" Then s = "" Else s = ",eq"
            ssem_polot = s 'сохраняем 
            If PileCapacityForm.SnipStandardItem.Checked = True Then d = "Fd" + s + "/Yk = " Else d = "Fd" + s + "/Yc,g = "
            ' The allowable compression shown is Fd / nycrr × nycrry0. For example, 60 / 1.4 × 1 =
            ' 42.86.
            nfd_polot = Val(sfd) / nycrr * nycrry0
            If bindxx Then
                HelpText.Text = HelpText.Text + "Допустимая нагрузка на сваю на прижим " + d + Format(nfd_polot, "0.0##") + "т" & vbCrLf
                If PileCapacityForm.SnipStandardItem.Checked = True Then HelpText.Text = HelpText.Text + "Коэффициент надежности Yk = " + Format(nycrr, "0.00#") + vbCrLf
                If PileCapacityForm.SnipStandardItem.Checked = False Then HelpText.Text = HelpText.Text + "Коэффициент надежности Yc,g = " + Format(nycrr, "0.00#") + vbCrLf
                If PileCapacityForm.SnipStandardItem.Checked = False Then HelpText.Text = HelpText.Text + PileCapacityForm.otvetsoor.Text + " уровень ответственности" + vbCrLf
            End If
            ' The test reads the running maximum nkifd, so an earlier pass over 1 keeps the red
            ' state. FileMenuArray(1) turns the flag off.
            If nkifd > 1 And FileMenuArray(1).Checked = False Then
                HelpText.BackColor = System.Drawing.Color.Red
                If bindxx Or HelpText.BackColor = System.Drawing.Color.Red Then
                    If HelpText.BackColor = System.Drawing.Color.Red Then
                        If idoppol_nagr < 2 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку " + Str(Combo10.SelectedIndex) + vbCrLf
                        If idoppol_nagr = 2 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку 1" + vbCrLf
                    End If
                    HelpText.Text = HelpText.Text + "Коэффициент использования К(Fd) = " + Format(nkifd, "0.00") + " !" + vbCrLf
                    HelpText.Text = HelpText.Text + vbCrLf
                End If
            End If
        End If
        ' i is the factored maximum for the sounding and test checks; it keeps FiOtr in. Later
        ' load cases use the value stored on the static pass.
        If idoppol_nagr = 1 Then nsvanmax_fom = nycrryn * nsvanmax
        i = nycrryn * nsvanmax
        If idoppol_nagr = 2 Then i = nsvanmax_fom
        If Form44.Check9.CheckState = System.Windows.Forms.CheckState.Checked Then
            ' With "стойк" in Command40's caption, a zero sounding capacity and the ground
            ' calculation on, the whole sounding compression block is skipped.
            If InStr(1, Command40.Text, "стойк", CompareMethod.Binary) >= 1 And NnZ = 0 And PileCapacityForm.Check9.Checked Then GoTo 48762
            ' The sounding ratio i / NnZ only updates nkifd when iproc ≥ 2. The red test below
            ' compares i with NnZ directly.
            If NnZ <> 0 And iproc >= 2 Then
                nk_fd = i / NnZ
                If nk_fd > nkifd Then nkifd = nk_fd
            End If
            If ssesm = "6" Then s = " = " Else s = "eq = "
            ssem_polot = s
            If bindxx Then HelpText.Text = HelpText.Text + "Несущая способность сваи по грунту (зондирование) на прижим F" + s + Format(NnZ, "0.0##") + "т" & vbCrLf
            nfdz_polot = NnZ
            If i > NnZ Then
                HelpText.BackColor = System.Drawing.Color.Red
                If bindxx Or HelpText.BackColor = System.Drawing.Color.Red Then
                    If HelpText.BackColor = System.Drawing.Color.Red Then
                        If idoppol_nagr < 2 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку " + Str(Combo10.SelectedIndex) + vbCrLf
                        If idoppol_nagr = 2 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку 1" + vbCrLf
                    End If
                    HelpText.Text = HelpText.Text + "Коэффициент использования К(Fd[зондирование]) = " + Format(nk_fd, "0.00") + " !" + vbCrLf
                    HelpText.Text = HelpText.Text + vbCrLf
                End If
            End If
        End If
48762:
        ' The allowable load after the deduction, the deduction itself and fpn are copied into
        ' form-level variables.
        snag_p = snag
        n_vich_p = fqmax
        FpnP = fpn
        ' When R is given directly (IspRFlag1), it is shown as snag + fqmax, which puts the
        ' deduction back. For example, 95 + 5 = 100. Otherwise the value is treated as Fd and
        ' divided by IspRValue.
        If IspRFlag = True Then
            If bindxx Then
                If IspRFlag1 Then
                    If b_isp_stat Then HelpText.Text = HelpText.Text + "Допустимая нагрузка на сваю по результатам испытаний статической нагрузкой R = " + Format(Val(snag) + fqmax, "0.0##") + "т" & vbCrLf
                    If b_isp_stat = False Then HelpText.Text = HelpText.Text + "Допустимая нагрузка на сваю по результатам динамических испытаний R = " + Format(Val(snag) + fqmax, "0.0##") + "т" & vbCrLf
                    If fqmax > 0 And (m_vich.Checked = True Or m_vich1.Checked = True) Then
                        HelpText.Text = HelpText.Text + "Допустимая нагрузка на сваю R (с учетом потерь) = " + Format(Val(snag), "0.0##") + "т" & vbCrLf
                        If m_vich.Checked Then HelpText.Text = HelpText.Text + "Вычитаемая отрицательная сила Pn/1.2 = " + Format((fpn + FiOtr) / 1.2, "0.0##") + "т" & vbCrLf
                        If m_vich1.Checked = True Then HelpText.Text = HelpText.Text + "Потеря от набухающих слоев fi*0.5/1.2 = " + Format(SwellV / 1.2, "0.0##") + "т" & vbCrLf
                    End If
                Else
                    If b_isp_stat Then HelpText.Text = HelpText.Text + "Несущая способность сваи по результатам испытаний статической нагрузкой Fd = " + Format(Val(snag) + fqmax, "0.0##") + "т" & vbCrLf
                    If b_isp_stat = False Then HelpText.Text = HelpText.Text + "Несущая способность сваи по результатам динамических испытаний Fd = " + Format(Val(snag) + fqmax, "0.0##") + "т" & vbCrLf
                    HelpText.Text = HelpText.Text + "Допустимая нагрузка на сваю R = Fd/Yc,g = " + Format(Val(snag) / IspRValue + fqmax, "0.0##") + "т" & vbCrLf
                    HelpText.Text = HelpText.Text + "Коэффициент надежности по грунту Yc,g = " + Format(IspRValue, "0.0##") + vbCrLf
                    If fqmax > 0 And (m_vich.Checked = True Or m_vich1.Checked = True) Then
                        If b_isp_stat Then HelpText.Text = HelpText.Text + "Допустимая нагрузка на сваю R (с учетом потерь) = " + Format(Val(snag) / IspRValue, "0.0##") + "т" & vbCrLf
                        If m_vich.Checked Then HelpText.Text = HelpText.Text + "Вычитаемая отрицательная сила Pn/1.2 = " + Format((fpn + FiOtr) / 1.2, "0.0##") + "т" & vbCrLf
                        If m_vich1.Checked = True Then HelpText.Text = HelpText.Text + "Потеря от набухающих слоев fi*0.5/1.2 = " + Format(SwellV / 1.2, "0.0##") + "т" & vbCrLf
                    End If
                End If
            End If
            ' The limit is the reduced allowable load divided by IspRValue. For example, 46.98
            ' against 95 / 1.2 = 79.17 passes.
            If i > Val(snag) / IspRValue Then
                HelpText.BackColor = System.Drawing.Color.Red
                If bindxx Or HelpText.BackColor = System.Drawing.Color.Red Then
                    If HelpText.BackColor = System.Drawing.Color.Red Then
                        If idoppol_nagr < 2 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку " + Str(Combo10.SelectedIndex) + vbCrLf
                        If idoppol_nagr = 2 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку 1" + vbCrLf
                    End If
                    HelpText.Text = HelpText.Text + "Превышена допустимая нагрузка на сваю по R !" + vbCrLf
                    HelpText.Text = HelpText.Text + vbCrLf
                End If
            End If
        End If
        ' The smallest pile load adds the pile weight without a factor or Yn. For example, 1.1 ×
        ' (−10) + 1.8 = −9.2, and a negative result means pull-out.
        nsvanmin = nycrryn * dnmin + nvessv
        If idlit = 1 Then nsvanmindl = nsvanmin
        If idoppol_nagr = 1 Then nk2_fom = nsvanmin
        If bindxx Then
            If idoppol_nagr = 0 Then
                HelpText.Text = HelpText.Text + "Yn*Nmin на крайнюю сваю (с учетом Psv) : " + Format(nsvanmin, "0.000") + "т" & vbCrLf
            Else
                HelpText.Text = HelpText.Text + "От расчетной статической нагрузки : " & vbCrLf
                If idoppol_nagr = 1 Then
                    HelpText.Text = HelpText.Text + "Yn*Nmin на крайнюю сваю (с учетом Psv) : " + Format(nsvanmin, "0.000") + "т" & vbCrLf
                Else
                    HelpText.Text = HelpText.Text + "Yn*Nmin на крайнюю сваю (с учетом Psv) : " + Format(nk2_fom, "0.000") + "т" & vbCrLf
                End If
                If idoppol_nagr > 1 Then
                    HelpText.Text = HelpText.Text + "От расчетной эквивалентной статической нагрузки : " & vbCrLf
                    HelpText.Text = HelpText.Text + "Yn*Nmin на крайнюю сваю (с учетом Psv) : " + Format(nsvanmin, "0.000") + "т" & vbCrLf
                End If
            End If
        End If
        nmin_polot = nsvanmin
        ' nmin_polot1 keeps the smallest value over all calls until it is reset elsewhere.
        If nmin_polot1 > nmin_polot Then nmin_polot1 = nmin_polot
        ' The pull-out test ratio is only worked out when the pile is in net tension (dnmin +
        ' nvessv < 0). For example, 9.2 / (40 / 1.5) ≈ 0.35.
        If iproc >= 2 And dnmin + nvessv < 0 And idoppol_nagr < 2 And IspNFlag Then
            If dnv <> 0 Then
                nk_n = Math.Abs(nsvanmin) / (Math.Abs(dnv) / IspNValue)
            Else
                nk_n = Math.Abs(nsvanmin) / (0.001 / IspNValue)
            End If
            If nk_n > nkirr Then nkirr = nk_n
        End If
        ' Later load cases check the Nmin stored on the static pass.
        j = nsvanmin
        If idoppol_nagr > 1 Then j = nk2_fom
        If PileCapacityForm.Check9.CheckState = System.Windows.Forms.CheckState.Checked Then
            ' The pull-out ratio is |Nmin| × Yn / (Fdu × nycrry0 / nycrr_fdu). For example, Fdu =
            ' 20 and nycrr_fdu = 1.4 give 14.29, and 9.2 × 1.1 / 14.29 ≈ 0.71.
            If Val(sfdu) <> 0 And iproc >= 2 And dnmin + nvessv < 0 And idoppol_nagr < 2 Then
                nk_fdu = Math.Abs(nsvanmin) * nycrryn / (Val(sfdu) * nycrry0 / nycrr_fdu)
                If nk_fdu > FduValue Then FduValue = nk_fdu
            End If
            If ssesm = "6" Then s = "" Else s = ",eq"
            If PileCapacityForm.SnipStandardItem.Checked = True Then d = "Fdu" + s + "/Yk = " Else d = "Fdu" + s + "/Yc,g = "
            nfdu_polot = Val(sfdu) / nycrr_fdu * nycrry0
            If bindxx Then
                HelpText.Text = HelpText.Text + "Допустимая нагрузка на сваю на выдергивание " + d + Format(nfdu_polot, "0.0##") + "т" & vbCrLf
                If PileCapacityForm.SnipStandardItem.Checked = True Then HelpText.Text = HelpText.Text + "Коэффициент надежности Yk = " + Format(nycrr_fdu, "0.00#") + vbCrLf
                If PileCapacityForm.SnipStandardItem.Checked = False Then HelpText.Text = HelpText.Text + "Коэффициент надежности Yc,g = " + Format(nycrr_fdu, "0.00#") + vbCrLf
            End If
            ' Red when the factored minimum is below the negative allowable pull-out. For example,
            ' −10.12 against −14.29 passes. FileMenuArray(2) turns this flag off.
            If nsvanmin * nycrryn < -Val(sfdu) / nycrr_fdu * nycrry0 And FileMenuArray(2).Checked = False Then
                HelpText.BackColor = System.Drawing.Color.Red
                If bindxx Or HelpText.BackColor = System.Drawing.Color.Red Then
                    If HelpText.BackColor = System.Drawing.Color.Red Then
                        If idoppol_nagr < 2 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку " + Str(Combo10.SelectedIndex) + vbCrLf
                        If idoppol_nagr = 2 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку 1" + vbCrLf
                    End If
                    HelpText.Text = HelpText.Text + "Превышена предельно допустимая нагрузка по Fdu на выдергивание !" + vbCrLf
                    HelpText.Text = HelpText.Text + vbCrLf
                End If
            End If
            j = nsvanmin
            ' k is the design-to-normative load factor Yf: n_kpr_text normally, or column 5 of
            ' MomentTable for the current row on later load cases.
            k = n_kpr_text
            If idoppol_nagr > 1 Then
                j = nk2_fom
                k = MomentTable(PileGrid.Row, 5)
            End If
            ' выполнение условия 10.2
            If SwellRadius > 0 Then
                '       коэффициент приведения нагрузки выводить в отчеты
                If bindxx Then
                    HelpText.Text = HelpText.Text + vbCrLf
                    HelpText.Text = HelpText.Text + "Коэффициент приведения расчетной нагрузки к нормативной Yf = " + Format(k, "0.0##") + vbCrLf
                End If
                ' Yf divides the load below, so a zero value shows a message and stops without
                ' setting ierror or building a report.
                If k = 0 Then
                    MsgBox("Задано некорректное значения коэффициент приведения расчетной нагрузки к нормативной!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Исходные данные")
                    Exit Sub
                End If
                If bindxx Then
                    ' The normative Nmin' takes out Yf, Yn and the pile weight: j / k / Yn −
                    ' nvessv. For example, 30 / 1.2 / 1 − 1.8 = 23.2.
                    HelpText.Text = HelpText.Text + "Нормативное значение Nmin' на крайнюю сваю (без учета Psv) : " + Format(j / k / nycrryn - nvessv, "0.000") + "т" & vbCrLf
                    HelpText.Text = HelpText.Text + "Расстояние от подошвы ростверка до нижней границы набухания = " + Format(SwellHgl, "0.000") + "м" & vbCrLf
                    HelpText.Text = HelpText.Text + "Равнодействующая расчетных сил подъема Fsw (Yf=1.2) = " + Format(SwellRadius * 1.2, "0.000") + "т" & vbCrLf
                End If
                d = "Fdu'" + s + "/Yn/Yc,g"
                Dim Fdu_ As Single
                ' Pull-out capacity of the pile part outside the swelling layer: SwellFd /
                ' nycrr_fdu × nycrry0 / Yn. For example, 14 / 1.4 = 10.
                Fdu_ = SwellFd / nycrr_fdu * nycrry0 / nycrryn
                If bindxx Then HelpText.Text = HelpText.Text + "Несущая способность участка сваи, расположенного в ненабухающем грунте : " + d + " = " + Format(Fdu_, "0.0##") + "т" & vbCrLf
93:
                ' When Nmin' minus 1.2 × Fsw is negative, the shortfall divided by Fdu_ updates
                ' FduValue. For example, 23.2 − 30 = −6.8 gives 0.68. When Fdu_ ≤ 0, it is set to
                ' 10 and nk_fdu keeps its earlier value.
                If j / k / nycrryn - nvessv - SwellRadius * 1.2 < 0 Then
                    If Fdu_ > 0 Then nk_fdu = Math.Abs(j / k / nycrryn - nvessv - SwellRadius * 1.2) / Fdu_ Else Fdu_ = 10
                    If nk_fdu > FduValue Then FduValue = nk_fdu
                End If
                If bindxx Then HelpText.Text = HelpText.Text + "Значение Fsw - " + d + " = " + Format(SwellRadius * 1.2 - Fdu_, "0.0##") + "т" & vbCrLf
                ' Condition 10.2 holds when Nmin' ≥ 1.2 × Fsw − Fdu_. For example, 23.2 ≥ 30 − 10
                ' = 20 holds.
                If j / k / nycrryn - nvessv >= SwellRadius * 1.2 - Fdu_ Then
                    If bindxx Then HelpText.Text = HelpText.Text + "Условие 10.2 (Nmin' >= Fsw - " + d + ") выполняется" + vbCrLf
                Else
                    HelpText.BackColor = System.Drawing.Color.Red
                    If bindxx Or HelpText.BackColor = System.Drawing.Color.Red Then
                        If HelpText.BackColor = System.Drawing.Color.Red Then
                            If idoppol_nagr < 2 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку " + Str(Combo10.SelectedIndex) + vbCrLf
                            If idoppol_nagr = 2 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку 1" + vbCrLf
                        End If
                        HelpText.Text = HelpText.Text + "Условие 10.2 ( Nmin' >= Fsw - " + d + " ) не выполняется !" + vbCrLf
                        HelpText.Text = HelpText.Text + vbCrLf
                    End If
                End If
                If bindxx Then HelpText.Text = HelpText.Text + vbCrLf
            End If
        End If
        If Form44.Check9.CheckState = System.Windows.Forms.CheckState.Checked Then
            ' The sounding pull-out ratio |j| / NnZv only applies to tension (j < 0). The red test
            ' compares j with −NnZv whatever iproc is.
            If Not NnZv = 0 And iproc >= 2 And j < 0 Then
                nk_fdu = Math.Abs(j) / NnZv
                If nk_fdu > FduValue Then FduValue = nk_fdu
            End If
            If ssesm = "6" Then s = " = " Else s = ",eq = "
            If bindxx Then HelpText.Text = HelpText.Text + "Несущая способность сваи по грунту (зондирование) на выдергивание Fdu" + s + Format(NnZv, "0.0##") + "т" & vbCrLf
            nfduz_polot = NnZv
            If j < -NnZv Then
                HelpText.BackColor = System.Drawing.Color.Red
                If bindxx Or HelpText.BackColor = System.Drawing.Color.Red Then
                    If HelpText.BackColor = System.Drawing.Color.Red Then
                        If idoppol_nagr < 2 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку " + Str(Combo10.SelectedIndex) + vbCrLf
                        If idoppol_nagr = 2 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку 1" + vbCrLf
                    End If
                    HelpText.Text = HelpText.Text + "Коэффициент использования К(Fdu[зондирование]) = " + Format(nk_fdu, "0.00") + " !" + vbCrLf
                    HelpText.Text = HelpText.Text + vbCrLf
                End If
            End If
        End If
        DnvPressure = dnv
        ' When N is given directly (IspNFlag1), it is shown as is; otherwise it is Fdu /
        ' IspNValue. The red test uses dnv / IspNValue. For example, 40 / 1.5 = 26.67, so j = −9.2
        ' passes. With dnv = 0, any tension fails.
        If IspNFlag = True Then
            If bindxx Then
                If IspNFlag1 Then
                    HelpText.Text = HelpText.Text + "Допустимая выдергивающая нагрузка на сваю по результатам испытаний статической нагрузкой N = " + Format(dnv, "0.0##") + "т" & vbCrLf
                Else
                    HelpText.Text = HelpText.Text + "Несущая способность сваи на выдергивание по результатам испытаний статической нагрузкой Fdu = " + Format(dnv, "0.0##") + "т" & vbCrLf
                    HelpText.Text = HelpText.Text + "Допустимая нагрузка на сваю по результатам испытаний статической нагрузкой N = Fdu/Yc,g =" + Format(dnv / IspNValue, "0.0##") + "т" & vbCrLf
                    HelpText.Text = HelpText.Text + "Коэффициент надежности по грунту Yc,g = " + Format(IspNValue, "0.0##") + vbCrLf
                End If
            End If
            If j < -dnv / IspNValue Then
                HelpText.BackColor = System.Drawing.Color.Red
                If bindxx Or HelpText.BackColor = System.Drawing.Color.Red Then
                    If HelpText.BackColor = System.Drawing.Color.Red Then
                        If idoppol_nagr < 2 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку " + Str(Combo10.SelectedIndex) + vbCrLf
                        If idoppol_nagr = 2 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку 1" + vbCrLf
                    End If
                    HelpText.Text = HelpText.Text + "Превышена заданная предельно допустимая нагрузка N на выдергивание !" + vbCrLf
                    HelpText.Text = HelpText.Text + vbCrLf
                End If
            End If
        End If
        ' боковая сила
        dqmax1 = Math.Sqrt(dqtecx ^ 2 + dqtecy ^ 2)
        ' The resultant head shear is sqrt(Qx² + Qy²). For example, 2 and 1.5 give 2.5. With the
        ' ground calculation on, nsvaq takes the larger of this and the ground's largest shear on
        ' the pile, nqmax_sv.
        nsvaq = dqmax1
        If PileCapacityForm.Check9.CheckState = System.Windows.Forms.CheckState.Checked Then
            If dqmax1 < nqmax_sv Then nsvaq = nqmax_sv
        End If
        If bindxx Then
            HelpText.Text = HelpText.Text + "Боковая сила Yn*Qx на оголовок сваи : " + Format(Math.Abs(nycrryn * dqtecx), "0.000") + "т" & vbCrLf
            HelpText.Text = HelpText.Text + "Боковая сила Yn*Qy на оголовок сваи : " + Format(Math.Abs(nycrryn * dqtecy), "0.000") + "т" & vbCrLf
            HelpText.Text = HelpText.Text + "Суммарная боковая сила Yn*Qt на оголовок сваи : " + Format(Math.Abs(nycrryn * dqmax1), "0.000") + "т" & vbCrLf
            If PileCapacityForm.Check9.CheckState = System.Windows.Forms.CheckState.Checked Then
                HelpText.Text = HelpText.Text + "MAX боковая сила Yn*Qг на тело сваи от грунта : " + Format(nycrryn * nqmax_sv, "0.000") + "т" & vbCrLf
            End If
        End If
        ' When Q is given directly (IspQFlag1), it is used as is; otherwise it is Qd / IspQValue.
        ' For example, Yn × 2.5 / 5 = 0.5 with IspQValue = 1. Without a Q part, dqmax is 0.001 and
        ' any shear fails.
        If IspQFlag = True Then
            If bindxx Then
                If IspQFlag1 Then
                    HelpText.Text = HelpText.Text + "Допустимая горизонтальная сила на сваю по результатам испытаний Q = " + Format(dqmax, "0.0##") + "т" & vbCrLf
                Else
                    HelpText.Text = HelpText.Text + "Несущая способность сваи на восприятие горизонтальной силы по результатам испытаний Qd = " + Format(dqmax, "0.0##") + "т" & vbCrLf
                    HelpText.Text = HelpText.Text + "Допустимая горизонтальная сила на сваю по результатам испытаний Q = Qd/Yc,g =" + Format(dqmax / IspQValue, "0.0##") + "т" & vbCrLf
                    HelpText.Text = HelpText.Text + "Коэффициент надежности по грунту Yc,g = " + Format(IspQValue, "0.0##") + vbCrLf
                End If
            End If
            If dqmax <> 0 And iproc >= 2 Then
                nk_q = nycrryn * dqmax1 / (dqmax / IspQValue)
                If nk_q > QAltValue Then QAltValue = nk_q
            End If
            If nycrryn * dqmax1 > dqmax / IspQValue Then
                HelpText.BackColor = System.Drawing.Color.Red
                If bindxx Or HelpText.BackColor = System.Drawing.Color.Red Then
                    If HelpText.BackColor = System.Drawing.Color.Red Then
                        HelpText.Text = HelpText.Text + "Расчет на нагрузку " + Str(Combo10.SelectedIndex) + vbCrLf
                    End If
                    HelpText.Text = HelpText.Text + "Превышена заданная предельно допустимая нагрузка Q !" + vbCrLf
                    HelpText.Text = HelpText.Text + vbCrLf
                End If
            End If
        End If
46:
        If PileCapacityForm.Check9.CheckState = System.Windows.Forms.CheckState.Checked Then
            nsvam = nmmax_sv
            If bindxx Then HelpText.Text = HelpText.Text + "Yn*Mmax на тело сваи от грунта : " + Format(nycrryn * nmmax_sv, "0.000") + "тм" & vbCrLf
        Else
            nsvam = 0
        End If
        If bindxx Then
            HelpText.Text = HelpText.Text + "Момент Yn*Mx на оголовок сваи : " + Format(nycrryn * dmtecx, "0.000") + "тм" & vbCrLf
            HelpText.Text = HelpText.Text + "Момент Yn*My на оголовок сваи : " + Format(nycrryn * dmtecy, "0.000") + "тм" & vbCrLf
        End If
        ' nsvam is this pass's pile moment: the ground's Mmax (0 without the ground calculation),
        ' raised to the head moments.
        If nsvam < dmtecx Then nsvam = dmtecx
        If nsvam < dmtecy Then nsvam = dmtecy
        ' The moment ratio is Yn × nsvam / (M / IspMValue). For example, 1.1 × 3 / 3 = 1.1, which
        ' turns the red state on.
        If IspMFlag = True Then
            If bindxx Then HelpText.Text = HelpText.Text + "Допустимый изгибающий момент M = " + Format(dmmax / IspMValue, "0.0##") + "тм" & vbCrLf
            If dmmax <> 0 And iproc >= 2 Then
                nk_m = nycrryn * (nsvam) / (dmmax / IspMValue)
                If nk_m > nkirm Then nkirm = nk_m
            End If
            If nycrryn * (nsvam) > dmmax / IspMValue Then
                HelpText.BackColor = System.Drawing.Color.Red
                If bindxx Or HelpText.BackColor = System.Drawing.Color.Red Then
                    If HelpText.BackColor = System.Drawing.Color.Red Then
                        HelpText.Text = HelpText.Text + "Расчет на нагрузку " + Str(Combo10.SelectedIndex) + vbCrLf
                    End If
                    HelpText.Text = HelpText.Text + "Превышена заданная предельно допустимая нагрузка M !" + vbCrLf
                    HelpText.Text = HelpText.Text + vbCrLf
                End If
            End If
        End If
478:
        ' Head moments with a hinged pile–cap joint (Check4 off) under the ground calculation stop
        ' the run in the red state, before the report is built.
        If dmtecx <> 0 Or dmtecy <> 0 Then
            If PileCapacityForm.Check9.Checked And Not PileCapacityForm.Check4.Checked Then MsgBox("Задано шарнирное сопряжение сваи с ростверком. При однорядном расположении свай или одиночной свае необходимо задать жесткое сопряжение сваи с ростверком.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Сообщение") : HelpText.BackColor = System.Drawing.Color.Red : Exit Sub
        End If
        If idlit = 1 Then nsvamdl = nsvam
        ' Intermediate results: pile concrete z from above and cap concrete dsro.
        If bindxx Then
            HelpText.Text = HelpText.Text + "---------------------------------------" & vbCrLf
            HelpText.Text = HelpText.Text + "Промежуточные результаты :" & vbCrLf
            HelpText.Text = HelpText.Text + "Расход бетона (сваи) : " + Format(z, "0.0##") + "м3" & vbCrLf
            HelpText.Text = HelpText.Text + "Расход бетона (ростверк) : " + Format(dsro, "0.0##") + "м3" & vbCrLf
            HelpText.Text = HelpText.Text + "---------------------------------------" & vbCrLf & vbCrLf
            HelpText.Text = HelpText.Text + "Рисунок. Схема нагрузок" & vbCrLf & vbCrLf
            HelpText.Text = HelpText.Text + "Сторона X ростверка, м : " + Format(_capSideX, "0.0##") & vbCrLf
            HelpText.Text = HelpText.Text + "Сторона Y ростверка, м : " + Format(_capSideY, "0.0##") & vbCrLf
            HelpText.Text = HelpText.Text + "Высота ростверка hрос, м : " + Format(Val(Text2(10).Text), "0.0##") & vbCrLf
        End If
        ' Combo14 picks the wording. Indexes 0 or below and 5 give a column pedestal, 1 and 2 a
        ' retaining wall, 3 and 4 a strip footing. A zero pedestal height in Text2(22) switches to
        ' the support-section wording.
        If Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex = 5 Then
            If Val(Text2(22).Text) = 0 Then s = "опорного элемента колонны" Else s = "подколонника"
            If bindxx Then
                HelpText.Text = HelpText.Text + "Сторона X " + s + ", м : " + Format(dxog, "0.0##") & vbCrLf
                HelpText.Text = HelpText.Text + "Сторона Y " + s + ", м : " + Format(dyog, "0.0##") & vbCrLf
                HelpText.Text = HelpText.Text + "Смещение X " + s + ", м : " + Format(dxogx, "0.0##") & vbCrLf
                HelpText.Text = HelpText.Text + "Смещение Y " + s + ", м : " + Format(dyogy, "0.0##") & vbCrLf
                HelpText.Text = HelpText.Text + "Высота подколонника hог, м : " + Format(Val(Text2(22).Text), "0.0##") & vbCrLf
            End If
        End If
        If Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2 Then
            If bindxx Then
                HelpText.Text = HelpText.Text + "Грань X вертикальной стены, м : " + Format(dxog, "0.0##") & vbCrLf
                HelpText.Text = HelpText.Text + "Грань Y вертикальной стены, м : " + Format(dyog, "0.0##") & vbCrLf
                HelpText.Text = HelpText.Text + "Смещение по X вертикальной стены, м : " + Format(dxogx, "0.0##") & vbCrLf
                HelpText.Text = HelpText.Text + "Смещение по Y вертикальной стены, м : " + Format(dyogy, "0.0##") & vbCrLf
                HelpText.Text = HelpText.Text + "Высота от плитной части вертикальной стены hог, м : " + Format(Val(Text2(22).Text), "0.0##") & vbCrLf
            End If
        End If
        If Combo14.SelectedIndex = 3 Or Combo14.SelectedIndex = 4 Then
            If Val(Text2(22).Text) = 0 Then s = "опорного сечения стены" Else s = "вертикальной стены ленточного ростверка"
            If bindxx Then
                HelpText.Text = HelpText.Text + "Грань X " + s + ", м : " + Format(dxog, "0.0##") & vbCrLf
                HelpText.Text = HelpText.Text + "Грань Y " + s + ", м : " + Format(dyog, "0.0##") & vbCrLf
                HelpText.Text = HelpText.Text + "Смещение по X " + s + ", м : " + Format(dxogx, "0.0##") & vbCrLf
                HelpText.Text = HelpText.Text + "Смещение по Y " + s + ", м : " + Format(dyogy, "0.0##") & vbCrLf
                HelpText.Text = HelpText.Text + "Высота от плитной части вертикальной стены ленточного ростверка hог, м : " + Format(Val(Text2(22).Text), "0.0##") & vbCrLf
            End If
        End If
        If bindxx Then
            HelpText.Text = HelpText.Text + "Заглубление ростверка h, м : " + Str(dgl) + vbCrLf
            If bpole Then HelpText.Text = HelpText.Text + "Количество свай, шт. : " + Str(iksv) + vbCrLf
            If Not bpole Then HelpText.Text = HelpText.Text + "Количество свай, шт. : " + Str(iks1) + vbCrLf
            If DrivenPileItem.Checked Then HelpText.Text = HelpText.Text + "Сваи c квадратным сечением " + Format(dss, "0.0##") + "x" + Format(dss, "0.0##") + " м" & vbCrLf
            If BoredPileItem.Checked Then HelpText.Text = HelpText.Text + "Сваи с круглым сечением диаметром " + Format(dss, "0.0##") + " м" & vbCrLf
            If BoredPileItem.Checked Then HelpText.Text = HelpText.Text + "Условная свая c квадратным сечением (0.89d) " + Format(0.89 * dss, "0.0##") + "x" + Format(0.89 * dss, "0.0##") + " м" & vbCrLf
            HelpText.Text = HelpText.Text + "Объемный вес ж/б ростверка, т/м3 : " + Str(Val(LayerMenuArray(0).Text)) & vbCrLf
            HelpText.Text = HelpText.Text + "Объемный вес ж/б сваи, т/м3 : " + Str(Val(LayerMenuArray(1).Text)) & vbCrLf
            HelpText.Text = HelpText.Text + "Объемный вес грунта засыпки, т/м3 : " + Format(Val(Text2(30).Text), "0.0##") & vbCrLf
            If Combo14.SelectedIndex <> 1 And Combo14.SelectedIndex <> 2 Then HelpText.Text = HelpText.Text + "Расчетная полезная нагрузка на поверхности, т/м2 : " + Text2(31).Text & vbCrLf
            If PileCapacityForm.Check9.CheckState = System.Windows.Forms.CheckState.Checked Then
                If ssesm = "6" Then s = "" Else s = ",eq"
                HelpText.Text = HelpText.Text + "Несущая способность сваи по грунту на прижим (Fd" + s + "), т : " + Format(Val(sfd), "0.0##") + vbCrLf
                HelpText.Text = HelpText.Text + "Несущая способность сваи по грунту на выдергивание (Fdu" + s + "), т : " + Format(Val(sfdu), "0.0##") + vbCrLf
            End If
            If PileCapacityForm.Check9.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                HelpText.Text = HelpText.Text + "Несущая способность по поперечной силе (материал сваи) (Qmax), т : " + Format(dqmax, "0.0##") + vbCrLf
            End If
            If Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex = 5 Then
                If ireg = 1 Then HelpText.Text = HelpText.Text + "Вертикальная сила (N), т : " + Text2(1).Text + vbCrLf
                If ireg = 0 Then HelpText.Text = HelpText.Text + "Вертикальная сила (N), т : " + Text2(14).Text + vbCrLf
            Else
                ' Walls and strips report the vertical force per metre. It is divided by Text2(6)
                ' for type 3 and by Text2(5) otherwise. For example, N = 120 over 6 m gives 20.0.
                If Combo14.SelectedIndex = 3 Then
                    d1 = Val(Text2(6).Text)
                Else
                    d1 = Val(Text2(5).Text)
                End If
                If ireg = 1 Then HelpText.Text = HelpText.Text + "Вертикальная сила (q), т/м : " + Format(Val(Text2(1).Text) / d1, "0.0") + vbCrLf
                If ireg = 0 Then HelpText.Text = HelpText.Text + "Вертикальная сила (q), т/м : " + Format(Val(Text2(14).Text) / d1, "0.0") + vbLf
            End If
            If Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex = 5 Then
                If ireg = 1 Then HelpText.Text = HelpText.Text + "Момент вдоль стороны X (Mx), тм : " + Text2(2).Text + vbCrLf
                If ireg = 0 Then HelpText.Text = HelpText.Text + "Момент вдоль стороны X (Mx), тм : " + Text2(15).Text + vbCrLf
                If ireg = 1 Then HelpText.Text = HelpText.Text + "Момент вдоль стороны Y (My), тм : " + Text2(7).Text + vbCrLf
                If ireg = 0 Then HelpText.Text = HelpText.Text + "Момент вдоль стороны Y (My), тм : " + Text2(16).Text + vbCrLf
                If ireg = 1 Then HelpText.Text = HelpText.Text + "Сила в уровне верха подколонника вдоль стороны X (Tx), т : " + Text2(8).Text + vbCrLf
                If ireg = 0 Then HelpText.Text = HelpText.Text + "Сила в уровне верха подколонника вдоль стороны X (Tx), т : " + Text2(17).Text + vbCrLf
                If ireg = 1 Then HelpText.Text = HelpText.Text + "Сила в уровне верха подколонника вдоль стороны Y (Ty), т : " + Text2(9).Text + vbCrLf
                If ireg = 0 Then HelpText.Text = HelpText.Text + "Сила в уровне верха подколонника вдоль стороны Y (Ty), т : " + Text2(18).Text + vbCrLf
            End If
            HelpText.Text = HelpText.Text + vbCrLf
            HelpText.Text = HelpText.Text + "Результаты расчета : " & vbCrLf
            ' Cap, pile and backfill weights are shown with the 1.1 factor; the backfill and
            ' surface-load lines are left out for wall types 1 and 2.
            HelpText.Text = HelpText.Text + "Вес ростверка (x 1.1), т : " + Format(dsro * Val(LayerMenuArray(0).Text) * 1.1, "0.000") & vbCrLf
            HelpText.Text = HelpText.Text + "Вес сваи (Psv x 1.1), т : " + Format(nvessv * 1.1, "0.000") & vbCrLf
            If Combo14.SelectedIndex <> 1 And Combo14.SelectedIndex <> 2 Then
                HelpText.Text = HelpText.Text + "Вес грунта на свесах (x 1.1), т : " + Format(dsrog * Val(Text2(30).Text) * 1.1, "0.000") & vbCrLf
                HelpText.Text = HelpText.Text + "Вертикальная сила от полезной, т : " + Format(dsrop, "0.000") & vbCrLf
            End If
            HelpText.Text = HelpText.Text + "Полная вертикальна сила на отм. низа подошвы ростверка, т : " + Format(dn, "0.0##") & vbCrLf
            If n_davlen_vody > 0 Then HelpText.Text = HelpText.Text + "Давление вытесненной воды телом ростверка на подошву ростверка, т : " + Format(n_davlen_vody, "0.000") & vbCrLf
        End If
        ' dn is also copied into qp and DnL.
        qp = dn
        DnL = dn
        If bindxx Then
            HelpText.Text = HelpText.Text + "Полный момент Мх, тм : " + Format(dmx_, "0.0##") & vbCrLf
            HelpText.Text = HelpText.Text + "Полный момент Мy, тм : " + Format(dmy_, "0.0##") & vbCrLf
            If nsmx <> 0 Then HelpText.Text = HelpText.Text + "Полный момент с учетом смещения оси куста Мх, тм : " + Format(dmx_smk_, "0.0##") & vbCrLf
            If nsmy <> 0 Then HelpText.Text = HelpText.Text + "Полный момент с учетом смещения оси куста Мy, тм : " + Format(dmy_smk_, "0.0##") & vbCrLf
            If Not bpole Then HelpText.Text = HelpText.Text + "Расстояние (x) до крайней сваи, м : " + Format(dxk, "0.000") & vbCrLf
            If Not bpole Then HelpText.Text = HelpText.Text + "Расстояние (y) до крайней сваи, м : " + Format(dyk, "0.000") & vbCrLf
            HelpText.Text = HelpText.Text + "Сумма квадратов абцисс, м2 : " + Format(dsumx, "0.0##") & vbCrLf
            HelpText.Text = HelpText.Text + "Сумма квадратов ординат, м2 : " + Format(dsumy, "0.0##") & vbCrLf
            If nsmx <> 0 Then
                HelpText.Text = HelpText.Text + "Смещение главной оси свайного куста по Х" & vbCrLf
                HelpText.Text = HelpText.Text + "относительно главной оси подошвы ростверка, мм : " + Format(nsmx * 1000, "0") & vbCrLf
            End If
            If nsmy <> 0 Then
                HelpText.Text = HelpText.Text + "Смещение главной оси свайного куста по Y" & vbCrLf
                HelpText.Text = HelpText.Text + "относительно главной оси подошвы ростверка, мм : " + Format(nsmy * 1000, "0") & vbCrLf
            End If
        End If
        ' A zero in any of ifns1–ifns4 means a pedestal lies outside the pile cluster. The run
        ' stops there without building the Form3 report, though HelpText is already filled.
        If So1bFlag Or (Combo14.SelectedIndex > 0 And Combo14.SelectedIndex < 5) Then
            If ifns1 = 0 Or ifns2 = 0 Or ifns3 = 0 Or ifns4 = 0 Then
                MsgBox("Внимание! Подколонник(и) за пределами свайного куста! Измените расположение свай (подколонников) для выполнения расчета.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Расположение свай")
                Exit Sub
            End If
        End If
        ' Supplementary-load passes need every pedestal inside the cluster as well.
        If idoppol = 1 Then
            If ifns1 = 0 Or ifns2 = 0 Or ifns3 = 0 Or ifns4 = 0 Then
                MsgBox("Внимание! Подколонник(и) за пределами свайного куста! В програме не предусмотрен расчет этого случая с заданными дополнительными нагрузками.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Расположение свай")
                Exit Sub
            End If
        End If
        If bindxx Then
            HelpText.Text = HelpText.Text + "Расчетная вертикальная нагрузка на сваю определена по формуле (7.3) СП 24.13330.2021 'Свайные фундаменты'" + vbCrLf
            HelpText.Text = HelpText.Text + "Расчетная суммарная горизонтальная нагрузка на сваю определена по формуле Q=корень(Тх*Тх+Тy*Ty)/кол-во свай" + vbCrLf
        End If
        ' The report is built when Check1 is on, or when pile reinforcement is active (iarm_sva 1
        ' or 2) with MainForm.Check2, unless icheck is 1. The heading uses column 1 of the current
        ' cap row, and visible coordinates add a table caption with blank lines for its image.
        If (Check1.CheckState = System.Windows.Forms.CheckState.Checked Or ((iarm_sva = 1 Or iarm_sva = 2) And MainForm.Check2.Checked)) And icheck <> 1 Then
            If PileGrid.Rows > 1 Then d = sros(_currentGridRow, 1) Else d = ""
            If Grid1.Visible = False Then
                Form3.RichTextBox1.Text = vbCrLf & vbCrLf & "Рисунок. Схема ростверка (" + d + ")" + vbCrLf + HelpText.Text + ReportBox.Text + sgrup
            Else
                Form3.RichTextBox1.Text = vbCrLf & vbCrLf & "Рисунок. Схема ростверка (" + d + ")" + vbCrLf + vbCrLf + "Таблица. Координаты свай" + vbCrLf + vbCrLf + vbCrLf + HelpText.Text + ReportBox.Text + sgrup
            End If
            If HelpText.BackColor = System.Drawing.Color.Red Then
                ' In the red state, each failure message found in the report is made bold red. The
                ' selection runs from the match to the next "!" inclusive, for example through "…
                ' Q !". Messages not present (Find ≤ 0) are skipped.
                For i9 = 1 To 12
                    If i9 = 1 Then snag1 = "Потеря устойчивости основания !"
                    If i9 = 2 Then snag1 = "Коэффициент использования К(Fd) ="
                    If i9 = 3 Then snag1 = "Коэффициент использования К(Fd[зондирование]) = "
                    If i9 = 4 Then snag1 = "Превышена допустимая нагрузка на сваю по R !"
                    If i9 = 5 Then snag1 = "Превышена предельно допустимая нагрузка по Fdu на выдергивание !"
                    If i9 = 6 Then snag1 = "Условие 10.2 не выполняется : Nmin' < Fsw-Nmin' !"
                    If i9 = 7 Then snag1 = "Условие 10.2 не выполняется : "
                    If i9 = 8 Then snag1 = "Условие 10.2 ( Nmin' >= Fsw - "
                    If i9 = 9 Then snag1 = "Коэффициент использования К(Fdu[зондирование]) = "
                    If i9 = 10 Then snag1 = "Превышена заданная предельно допустимая нагрузка N на выдергивание !"
                    If i9 = 11 Then snag1 = "Превышена заданная предельно допустимая нагрузка Q !"
                    If i9 = 12 Then snag1 = "Превышена заданная предельно допустимая нагрузка M !"
                    i10 = Form3.RichTextBox1.Find(snag1)
                    If i10 <= 0 Then GoTo 4
                    i11 = Form3.RichTextBox1.Find("!", i10, RichTextBoxFinds.MatchCase)
                    Form3.RichTextBox1.SelectionStart = i10
                    Form3.RichTextBox1.SelectionLength = i11 - i10 + 1
                    Form3.RichTextBox1.SelectionColor = System.Drawing.Color.Red
                    Dim nfont As Font
                    nfont = Form3.RichTextBox1.SelectionFont
                    Form3.RichTextBox1.SelectionFont = New Font(nfont.FontFamily, nfont.Size, FontStyle.Bold)
                    Form3.RichTextBox1.SelectionLength = 0
4:              Next
            End If
            ' From here, clipboard failures jump to L21.
            On Error GoTo L21

            Form3.RichTextBox1.SelectionStart = 0
            Form3.RichTextBox1.SelectionLength = 0
            ' The clipboard is cleared and loaded with the image, then reloaded up to three more
            ' times while it holds no image, with bufer() called on the third retry. Paste then
            ' inserts the cluster drawing at the very start, ahead of the two leading line breaks.
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(Picture1.Image)
            k_bufer = 0
            Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                My.Computer.Clipboard.SetImage(Picture1.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then bufer()
            Loop

            Form3.RichTextBox1.Paste()
            ' InStr is 1-based, so i10 + 16 puts the caret just past the 15-character caption
            ' "Координаты свай", among the blank lines written after it.
            If Grid1.Visible Then
                i10 = InStr(1, Form3.RichTextBox1.Text, "Координаты свай", CompareMethod.Binary)
                Form3.RichTextBox1.SelectionStart = i10 + 16
                Form3.RichTextBox1.SelectionLength = 0
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Grid1.Picture)
                k_bufer = 0
                Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(Grid1.Picture)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                Loop
                ' The table image goes in by sending message &H302 to the box's window handle,
                ' with the caret already placed.
                Call SendMessage(Form3.RichTextBox1.Handle.ToInt32, &H302, 0, 0)
            End If
            i10 = 0
            ' Each marker string already in the report text gets its image just after it. A marker
            ' that is not found leaves that image out.
            i10 = InStr(1, Form3.RichTextBox1.Text, "(b01+c01/2)]", CompareMethod.Binary)
            If i10 <> 0 Then
                Form3.RichTextBox1.SelectionStart = i10 + 14 - 2
                Form3.RichTextBox1.SelectionLength = 0
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Image4(0).Image)
                k_bufer = 0
                Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(Image4(0).Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                Loop
                Call SendMessage(Form3.RichTextBox1.Handle.ToInt32, &H302, 0, 0)
            End If
            i10 = 0
            ' The load scheme goes two characters before its caption. Image4(3) is used for types
            ' up to 2 and type 5, and Image4(5) for the strip types 3 and 4.
            i10 = InStr(1, Form3.RichTextBox1.Text, "Рисунок. Схема нагрузок", CompareMethod.Binary)
            If i10 <> 0 Then
                Form3.RichTextBox1.SelectionStart = i10 - 2
                Form3.RichTextBox1.SelectionLength = 0
                If Combo14.SelectedIndex <= 2 Or Combo14.SelectedIndex = 5 Then
                    My.Computer.Clipboard.Clear()
                    My.Computer.Clipboard.SetImage(Image4(3).Image)
                    k_bufer = 0
                    Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                        My.Computer.Clipboard.SetImage(Image4(3).Image)
                        k_bufer = k_bufer + 1
                        If k_bufer = 3 Then bufer()
                    Loop
                End If
                If Combo14.SelectedIndex > 2 And Combo14.SelectedIndex < 5 Then
                    My.Computer.Clipboard.Clear()
                    My.Computer.Clipboard.SetImage(Image4(5).Image)
                    k_bufer = 0
                    Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                        My.Computer.Clipboard.SetImage(Image4(5).Image)
                        k_bufer = k_bufer + 1
                        If k_bufer = 3 Then bufer()
                    Loop
                End If

                Call SendMessage(Form3.RichTextBox1.Handle.ToInt32, &H302, 0, 0)
            End If
            i10 = 0
            i10 = InStr(1, Form3.RichTextBox1.Text, "й силы )", CompareMethod.Binary)
            If i10 <> 0 Then
                Form3.RichTextBox1.SelectionStart = i10 + 10 - 1
                Form3.RichTextBox1.SelectionLength = 0
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Image4(1).Image)
                k_bufer = 0
                Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(Image4(1).Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                Loop
                Call SendMessage(Form3.RichTextBox1.Handle.ToInt32, &H302, 0, 0)
            End If
            i10 = 0
            i10 = InStr(1, Form3.RichTextBox1.Text, "гол+С1)]", CompareMethod.Binary)
            If i10 <> 0 Then
                Form3.RichTextBox1.SelectionStart = i10 + 10 - 2
                Form3.RichTextBox1.SelectionLength = 0
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Image4(2).Image)
                k_bufer = 0
                Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(Image4(2).Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                Loop
                Call SendMessage(Form3.RichTextBox1.Handle.ToInt32, &H302, 0, 0)
            End If
            i10 = 0
            ' The text "81, 3.82" is only searched for as a marker; Image4(4) is inserted after it
            ' when it is present.
            i10 = InStr(1, Form3.RichTextBox1.Text, "81, 3.82", CompareMethod.Binary)
            If i10 <> 0 Then
                Form3.RichTextBox1.SelectionStart = i10 + 10 - 2
                Form3.RichTextBox1.SelectionLength = 0
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Image4(4).Image)
                k_bufer = 0
                Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(Image4(4).Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                Loop
                Call SendMessage(Form3.RichTextBox1.Handle.ToInt32, &H302, 0, 0)
            End If
            ' A form title ending in "sva )" (any case) gives Form3 the same title ending in "rtf
            ' )"; any other title gives "Отчет".
            If LCase(Strings.Right(Me.Text, 5)) = "sva )" Then Form3.Text = Strings.Left(Me.Text, Len(Me.Text) - 5) + "rtf )" Else Form3.Text = "Отчет"
            If iarm_sva = 0 Then Form3.PileReinforcementMenu.Enabled = False : Form3.armme.Enabled = True Else Form3.PileReinforcementMenu.Enabled = True : Form3.armme.Enabled = False
            If PileCapacityForm.Check9.CheckState = System.Windows.Forms.CheckState.Checked Then Form3.PileCapacityMenu.Enabled = True : Form3.PlaneMxTxItem.Enabled = True Else Form3.PileCapacityMenu.Enabled = False : Form3.PlaneMxTxItem.Enabled = False
            If Form44.Check9.CheckState = System.Windows.Forms.CheckState.Checked Then Form3.m_zondo.Enabled = True Else Form3.m_zondo.Enabled = False

            ' Pedestal menus need a pedestal height. Types 1 and 3 lose the Mx item, and types 2
            ' and 4 lose the My item.
            If Val(Text2(22).Text) > 0 Then
                Form3.PedestalMxItem.Enabled = True
                Form3.PedestalMyItem.Enabled = True
                If Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 3 Then Form3.PedestalMxItem.Enabled = False
                If Combo14.SelectedIndex = 2 Or Combo14.SelectedIndex = 4 Then Form3.PedestalMyItem.Enabled = False
            Else
                Form3.PedestalMxItem.Enabled = False
                Form3.PedestalMyItem.Enabled = False
            End If
            If Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex > 2 Then Form3.m_podp.Enabled = False
            If Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2 Then Form3.m_podp.Enabled = True
            ' Form3 is only shown when WrIndex is 0; the file is saved either way.
            If WrIndex = 0 Then Form3.Show()
            ' A failed save of sysrostv.rrr in stempdir_ goes to L19. On supplementary-load
            ' passes, the loads report is then pasted and saved separately, and its failures go to
            ' L20.
            On Error GoTo L19
            Form3.RichTextBox1.SaveFile(stempdir_ & "sysrostv.rrr")
            Form3.Frame1.Text = "Ростверк и свайный куст"
            Form3.armme.Enabled = False
            Form3.CapLoadsItem.Enabled = False
            If idoppol = 1 Then
                On Error GoTo L20
                Call PasteReportImages()
                polez.Text13.SaveFile(stempdir_ & "sysdopnagruzki.rrr")
                Form3.CapLoadsItem.Enabled = True
            End If
        End If
        ' Leaves before the error handlers below.
        Exit Sub
L18:
954:
        ' Runtime errors after the pile set-up end here with the error text; ierror is not set, so
        ' later passes still run.
        izagolovok = MsgBox("Ошибка вычислений ! " & Err.Description, MsgBoxStyle.Critical, "Расчет")
        Exit Sub
L19:
622:
        ' Only a failure to save the main report lands here.
        MsgBox("Не могу сохранить расчет ростверка и свайного куста !", MsgBoxStyle.Critical, "Расчет ростверка")
        Exit Sub
L20:
623:
        ' Only a failure while pasting or saving the supplementary-loads report lands here.
        MsgBox("Не могу сохранить расчет нагрузок !", MsgBoxStyle.Critical, "Расчет ростверка")
        Exit Sub
L21:
1:
        ' Clipboard failures end the method here with a message; the report is left as far as it
        ' got.
        MsgBox("Ошибка доступа у буферу обмена.", MsgBoxStyle.Critical, "Ошибка")
    End Sub
End Class
