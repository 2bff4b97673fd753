Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Governing settlement results over the variants of one settlement run (tutu1 keeps them,
	''' ttt900 hands them back).
	''' </summary>
	Dim _osMaxSettlement, _osMaxTilt, _osMaxCry As Single

	''' <summary>
	''' Load table of a wall (Combo14 1 and 2): kombi.MS1 gets the single load of the wall from the
	''' retaining-wall calculation, N with the wall moment and shear in Y for type 1 and in X for
	''' type 2, as the wall loads are sent to the other calculations. A wall with "Нагрузки
	''' зеркально" (RosnTable column 20 "1") takes M and Q with the opposite sign.
	''' </summary>
	Friend Sub knb()
		Dim m1 As Short
		Dim zn As Short = 1
		If RosnTable(PileGrid.Row, 20) = "1" Then zn = -1
		kombi.MS1.Rows = 2
		kombi.Text1.Text = "1"
		kombi.MS1.Row = 1
		For m1 = 0 To 6
			kombi.MS1.Col = m1
			kombi.MS1.Text = "0"
		Next m1
		kombi.MS1.Col = 0 : kombi.MS1.Text = Str(1)
		kombi.MS1.Col = 1 : kombi.MS1.Text = Replace(Format(n_nwalls, "0.0##"), ",", ".")
		If Combo14.SelectedIndex = 1 Then
			kombi.MS1.Col = 3 : kombi.MS1.Text = Replace(Format(zn * n_mwalls, "0.0##"), ",", ".")
			kombi.MS1.Col = 5 : kombi.MS1.Text = Replace(Format(zn * n_qwalls, "0.0##"), ",", ".")
		Else
			kombi.MS1.Col = 2 : kombi.MS1.Text = Replace(Format(zn * n_mwalls, "0.0##"), ",", ".")
			kombi.MS1.Col = 4 : kombi.MS1.Text = Replace(Format(zn * n_qwalls, "0.0##"), ",", ".")
		End If
	End Sub

	''' <summary>
	''' Pile tests of the current cap, from the flags in sros column 155: positions 1 to 4 say that
	''' R (pressing), N (pulling), Q and M are taken from tests; position 5 "1" means the values
	''' are already permissible loads, otherwise they are bearing capacities divided by the
	''' reliability coefficient Yc,g; position 6 "1" static tests, otherwise dynamic ones.
	''' </summary>
	Private Sub ispyitan()
		Dim s As String
		s = sros(PileGrid.Row, 155) & "000000"
		IspRFlag = (Mid(s, 1, 1) = "1")
		IspNFlag = (Mid(s, 2, 1) = "1")
		IspQFlag = (Mid(s, 3, 1) = "1")
		IspMFlag = (Mid(s, 4, 1) = "1")
		IspRFlag1 = (Mid(s, 5, 1) = "1")
		IspNFlag1 = IspRFlag1
		IspQFlag1 = IspRFlag1
		b_isp_stat = (Mid(s, 6, 1) <> "0")
		If IspRFlag1 Then
			IspRValue = 1 : IspNValue = 1 : IspQValue = 1 : IspMValue = 1
		Else
			' Static tests take Yc,g = 1.2; dynamic tests of driven piles 1.4. The pulling value is
			' refined later by the number of piles.
			If b_isp_stat Then IspRValue = 1.2 Else IspRValue = 1.4
			IspNValue = 1.2
			IspQValue = 1.2
			IspMValue = 1.2
		End If
	End Sub

	''' <summary>
	''' Anchorage of the pedestal bars in the slab, X pass: ssvaya5 and ssvaya50 are the required
	''' and the actual area of the bars (cm2), isv_d5 their diameter. The required length
	''' lan = l0,an * As,req / As,fac (at least 0.3*l0,an, 15d and 200 mm) with
	''' l0,an = Rs * d / 4 / (2.5 * eta * Rbt) is compared with the slab height less the cover;
	''' nkia_1b keeps the largest ratio lan / lfac, nkia_2b the largest As,req / As,fac.
	''' </summary>
	Private Sub ankerpodk_a()
		Call AnchorRatios(Val(ssvaya5), Val(ssvaya50), isv_d5, nkia_1b, nkia_2b, Val(Text2(10).Text) - Val(Text2(22).Text))
	End Sub

	''' <summary>
	''' As ankerpodk_a for the Y pass (ssvaya6, ssvaya60, isv_d6) into nkia_1a and nkia_2a.
	''' </summary>
	Private Sub ankerpodk_b()
		Call AnchorRatios(Val(ssvaya6), Val(ssvaya60), isv_d6, nkia_1a, nkia_2a, Val(Text2(10).Text) - Val(Text2(22).Text))
	End Sub

	''' <summary>
	''' Anchorage of the pile bars in the cap, X pass: the length available is the cap height less
	''' the cover; the largest ratio lan / lfac raises nkiarsvma.
	''' </summary>
	Private Sub ankersv_a()
		Dim r2 As Single = 0
		Call AnchorRatios(Val(ssvaya5), Val(ssvaya50), isv_d5, nkiarsvma, r2, Val(Text2(10).Text))
	End Sub

	''' <summary>
	''' As ankersv_a for the Y pass.
	''' </summary>
	Private Sub ankersv_b()
		Dim r2 As Single = 0
		Call AnchorRatios(Val(ssvaya6), Val(ssvaya60), isv_d6, nkiarsvma, r2, Val(Text2(10).Text))
	End Sub

	Private Sub AnchorRatios(ByVal asReq As Single, ByVal asFac As Single, ByVal d As Short, ByRef lenRatio As Single, ByRef areaRatio As Single, ByVal height As Single)
		Dim eta, l0, lan, lfac, rs, rbt As Single
		If d <= 0 Or asFac <= 0 Then Exit Sub
		rs = Val(Combo2.Text) 'кг/см2
		rbt = Val(Text2(25).Text) / 10 'т/м2 -> кг/см2
		If rs <= 0 Or rbt <= 0 Then Exit Sub
		If d <= 32 Then eta = 1 Else eta = 0.9
		l0 = rs * (d / 10) / 4 / (2.5 * eta * rbt) * 10 'мм
		lan = l0 * asReq / asFac
		If lan < 0.3 * l0 Then lan = 0.3 * l0
		If lan < 15 * d Then lan = 15 * d
		If lan < 200 Then lan = 200
		lfac = (height - Val(Text1(20).Text) / 100) * 1000
		If lfac > 0 And lenRatio >= 0 Then
			If lan / lfac > lenRatio Then lenRatio = lan / lfac
		End If
		If areaRatio >= 0 And asReq / asFac > areaRatio Then areaRatio = asReq / asFac
	End Sub

	''' <summary>
	''' Keeps the governing result of the top mesh in X (ssvaya1 with Text7/Text6) over the passes
	''' by the rule of the other elements: "!" first, then the larger number, then "+", then "-";
	''' the bars go to IsfmTable columns 7 and 8 and the ratio result / reference raises
	''' MLeftValue.
	''' </summary>
	Private Sub mix_45()
		ichi = 0
		If ssvaya1 = "!" Or ssvaya11 = "" Then
			s777_ = Text7.Text : s666_ = Text6.Text
			ssvaya11 = ssvaya1 : ssvaya111 = ssvaya10
			isv_d11 = isv_d1 : isv_k11 = isv_k1 : ichi = 1
		ElseIf ssvaya1 <> ssvaya11 And ssvaya1 <> "-" And Not (ssvaya1 = "+" And ssvaya11 <> "-") Then
			If ssvaya1 = "+" And ssvaya11 = "-" Then
				s777_ = Text7.Text : s666_ = Text6.Text
				ssvaya11 = ssvaya1 : ssvaya111 = ssvaya10
				isv_d11 = isv_d1 : isv_k11 = isv_k1
			ElseIf Not (Val(ssvaya1) > 0 And ssvaya11 = "!") And Val(ssvaya1) > Val(ssvaya11) Then
				s777_ = Text7.Text : s666_ = Text6.Text
				ssvaya11 = ssvaya1 : ssvaya111 = ssvaya10
				isv_d11 = isv_d1 : isv_k11 = isv_k1 : ichi = 1
			End If
		End If
		If ssvaya11 = "!" Then isv_d11 = 0 : isv_k11 = 0
		If ssvaya11 = "-" Or ssvaya11 = "+" Then isv_d11 = -1
		IsfmTable(PileGrid.Row, 7) = isv_d11 : IsfmTable(PileGrid.Row, 8) = isv_k11
		If ssvaya1 = "!" Then MLeftValue = -1
		If MLeftValue >= 0 And ichi = 1 Then
			If Val(ssvaya111) <> 0 Then
				If Val(ssvaya11) / Val(ssvaya111) > MLeftValue Then MLeftValue = Val(ssvaya11) / Val(ssvaya111)
			End If
		End If
		ichi = 0
	End Sub

	''' <summary>
	''' As mix_45 for the bottom mesh in X (ssvaya2 with Text10/Text12) into ssvaya12, isv_d21 and
	''' isv_k21; the caller stores the bars and the ratio.
	''' </summary>
	Private Sub mix_46()
		ichi = 0
		If ssvaya2 = "!" Or ssvaya12 = "" Then
			s100_ = Text10.Text : s120_ = Text12.Text
			ssvaya12 = ssvaya2 : ssvaya122 = ssvaya20
			isv_d21 = isv_d2 : isv_k21 = isv_k2 : ichi = 1
		ElseIf ssvaya2 <> ssvaya12 And ssvaya2 <> "-" And Not (ssvaya2 = "+" And ssvaya12 <> "-") Then
			If ssvaya2 = "+" And ssvaya12 = "-" Then
				s100_ = Text10.Text : s120_ = Text12.Text
				ssvaya12 = ssvaya2 : ssvaya122 = ssvaya20
				isv_d21 = isv_d2 : isv_k21 = isv_k2
			ElseIf Not (Val(ssvaya2) > 0 And ssvaya12 = "!") And Val(ssvaya2) > Val(ssvaya12) Then
				s100_ = Text10.Text : s120_ = Text12.Text
				ssvaya12 = ssvaya2 : ssvaya122 = ssvaya20
				isv_d21 = isv_d2 : isv_k21 = isv_k2 : ichi = 1
			End If
		End If
		If ssvaya12 = "-" Or ssvaya12 = "+" Then isv_d21 = -1
	End Sub

	''' <summary>
	''' One pedestal record of the reinforcement module read by Timer1 (all records but the last):
	''' a pedestal section (ssvaya5 X, ssvaya6 Y: required area against the actual one ssvaya50,
	''' ssvaya60) that is not "!" raises the utilisation nkiom (pedestal) or nkiarsvma (pile).
	''' </summary>
	Private Sub mix_455()
		Dim q As Single
		If ssvaya5 <> "!" And Val(ssvaya50) <> 0 Then
			q = Val(ssvaya5) / Val(ssvaya50)
			If iarm_sva = 0 And nkiom >= 0 And q > nkiom Then nkiom = q
			If iarm_sva <> 0 And nkiarsvma >= 0 And q > nkiarsvma Then nkiarsvma = q
		End If
		If ssvaya6 <> "!" And Val(ssvaya60) <> 0 Then
			q = Val(ssvaya6) / Val(ssvaya60)
			If iarm_sva = 0 And nkiom >= 0 And q > nkiom Then nkiom = q
			If iarm_sva <> 0 And nkiarsvma >= 0 And q > nkiarsvma Then nkiarsvma = q
		End If
	End Sub

	''' <summary>
	''' Bored pile under the force n_prn (kg): the concrete section alone carries a compression up
	''' to 0.85 * Rb * A (Rb of the pile concrete from MainForm in kg/cm2, A from the pile size).
	''' A compressed pile within it needs only the constructive bars (b_ss_plus); a pile in tension
	''' needs bars over its full length (b_ss_minus). The result is noted in HelpText once per sign.
	''' </summary>
	Private Sub procarm()
		Dim a, nb As Single
		a = (Val(Text2(3).Text) * 100) ^ 2
		If BoredPileItem.Checked Then a = a * Math.PI / 4
		nb = 0.85 * Val(MainForm.Text2(24).Text) / 10 * a
		If n_prn > 0 Then
			b_ss_plus = True
			If nb > 0 And n_prn <= nb Then
				HelpText.Text = HelpText.Text & "Сжимающая сила на буронабивную сваю " & Format(n_prn / 1000, "0.0##") & "т воспринимается бетоном (" & Format(nb / 1000, "0.0##") & "т), армирование по конструктивным требованиям." & vbCrLf
			Else
				HelpText.Text = HelpText.Text & "Сжимающая сила на буронабивную сваю " & Format(n_prn / 1000, "0.0##") & "т, армирование по расчету." & vbCrLf
			End If
		Else
			b_ss_minus = True
			HelpText.Text = HelpText.Text & "Буронабивная свая растянута (" & Format(n_prn / 1000, "0.0##") & "т), армирование на всю длину сваи." & vbCrLf
		End If
	End Sub

	''' <summary>
	''' Variants of the settlement run: with the influence of the neighbours on (os.Check11 and
	''' os.Check2) every placing of this cap on the plan (sh_f rows with its mark) is a variant,
	''' or only the one chosen in PositionPickerForm (ivibor_x); otherwise a single variant.
	''' </summary>
	Private Sub tutu()
		Dim i, n As Short
		ivi1_ = 1 : ivi2_ = 1
		_osMaxSettlement = 0 : _osMaxTilt = 0 : _osMaxCry = 0
		If os.Check11.CheckState = CheckState.Checked And os.Check2.CheckState = CheckState.Checked And sh_f.MS1.Rows > 1 Then
			n = 0
			sh_f.MS1.Col = 0
			For i = 1 To sh_f.MS1.Rows - 1
				sh_f.MS1.Row = i
				If sh_f.MS1.Text = PileGrid.Text Then n = n + 1
			Next i
			If n < 1 Then n = 1
			If ivibor_x > 0 Then
				ivi1_ = ivibor_x : ivi2_ = ivibor_x
			Else
				ivi2_ = n
			End If
		End If
	End Sub

	''' <summary>
	''' Soil under the conditional foundation for the settlement program: os.ms1 gets the layers of
	''' MS7 (the column from the pile tips, conver with iconver = 2) with an empty last row:
	''' 1 soil, 2 h, 3 E, 4 YII, 5 type, 6 e, 8 FiII, 9 CII, 10 IL, 11 Sr, 12 collapsible, 13 Esw.
	''' </summary>
	Private Sub tut1()
		Dim i, c As Short
		Dim map() As Short = {-1, 0, 1, 10, 2, 5, 15, 16, 3, 4, 12, 16, 17, 20}
		iconver = 2
		Call conver()
		os.ms1.Rows = MS7.Rows
		For i = 1 To MS7.Rows - 1
			os.ms1.Row = i
			MS7.Row = i
			For c = 0 To 13
				os.ms1.Col = c
				If c = 0 Then
					os.ms1.Text = Str(i)
				ElseIf i = MS7.Rows - 1 Then
					os.ms1.Text = ""
				Else
					MS7.Col = map(c)
					os.ms1.Text = MS7.Text
				End If
			Next c
		Next i
		MS7.Row = 1
	End Sub

	''' <summary>
	''' Result of one variant: the governing settlement, tilt and crack values are kept; with the
	''' report on, the variant's line goes to HelpText.
	''' </summary>
	Private Sub tutu1()
		If _settlement > _osMaxSettlement Then _osMaxSettlement = _settlement
		If _tiltMomentX > _osMaxTilt Then _osMaxTilt = _tiltMomentX
		If ncry > _osMaxCry Then _osMaxCry = ncry
		If Check1.CheckState = CheckState.Checked And ivi2_ > ivi1_ Then
			HelpText.Text = HelpText.Text & "Вариант " & Format(ivibor1, "0") & ": осадка S = " & Format(_settlement, "0.0##") & "см, крен i = " & Format(_tiltMomentX, "0.0####") & vbCrLf
		End If
	End Sub

	''' <summary>
	''' End of the settlement run: the governing values over the variants become the results of
	''' the cap and are stored in its row of nkif.
	''' </summary>
	Private Sub ttt900()
		If ivi2_ > ivi1_ Then
			_settlement = _osMaxSettlement
			_tiltMomentX = _osMaxTilt
			ncry = _osMaxCry
		End If
		If PileGrid.Rows > 1 And PileGrid.Row >= 1 Then
			nkif(PileGrid.Row, 1) = _settlement
			nkif(PileGrid.Row, 3) = _tiltMomentX
			nkif(PileGrid.Row, 4) = ncry
		End If
	End Sub

	''' <summary>
	''' Design resistance of the soil under the conditional foundation (SP 22.13330, formula 5.7):
	''' R = Yc1*Yc2/k * (My*kz*b*YII + Mq*d1*Y'II + Mc*cII), with k = 1.1, kz = 1 for b below 10 m
	''' and My, Mq, Mc from Fi. b is the smaller side (qarg, qbrg), d1 = qh1rg, Y'II = qy_rgru;
	''' the soil under the base is MS7 row 1, YII averaged to a depth of b/2. The result is qrrg;
	''' faults are written to _invalidDataMessage in the wording the caller looks for.
	''' </summary>
	Private Sub rgru()
		Dim b, fi, c, g, ctg, psi, my_, mq, mc, kz, z, h, gs As Single
		Dim i As Short
		b = Math.Min(qarg, qbrg)
		If b <= 0 Then b = Math.Max(qarg, qbrg)
		MS7.Row = 1
		MS7.Col = 5
		If Val(MS7.Text) = 0 Then
			_invalidDataMessage = _invalidDataMessage & vbCrLf & "Не указан тип грунта в таблице грунтовых слоев !" & vbCrLf
			Exit Sub
		End If
		MS7.Col = 3 : fi = Val(MS7.Text)
		MS7.Col = 4 : c = Val(MS7.Text)
		' Average unit weight of the layers down to b/2 under the base.
		z = 0 : gs = 0
		For i = 1 To MS7.Rows - 2
			MS7.Row = i
			MS7.Col = 1 : h = Val(MS7.Text)
			MS7.Col = 2 : g = Val(MS7.Text)
			If z + h > b / 2 Then h = b / 2 - z
			If h > 0 Then gs = gs + g * h : z = z + h
			If z >= b / 2 - 0.0001 Then Exit For
		Next i
		MS7.Row = 1
		If z < b / 2 - 0.0001 Or z <= 0 Then
			_invalidDataMessage = _invalidDataMessage & vbCrLf & "Суммарная заданная толщина слоев от подошвы недостаточна для выполнения расчета!" & vbCrLf
			Exit Sub
		End If
		g = gs / z
		If fi < 0 Or fi >= 90 Then
			_invalidDataMessage = _invalidDataMessage & vbCrLf & "По заданным значениям угла внутреннего трения невозможно определить значения My,Mq и Mc !" & vbCrLf
			Exit Sub
		End If
		If fi = 0 Then
			my_ = 0 : mq = 1 : mc = Math.PI
		Else
			ctg = 1 / Math.Tan(fi * Math.PI / 180)
			psi = Math.PI / (ctg + fi * Math.PI / 180 - Math.PI / 2)
			my_ = psi / 4 : mq = 1 + psi : mc = psi * ctg
		End If
		If b < 10 Then kz = 1 Else kz = 8 / b + 0.2
		qrrg = 1 / 1.1 * (my_ * kz * b * g + mq * qh1rg * qy_rgru + mc * c)
		If Check1.CheckState = CheckState.Checked Then
			_invalidDataMessage = _invalidDataMessage & vbCrLf & "Расчетное сопротивление грунта под подошвой условного фундамента (формула 5.7 СП 22.13330):" & vbCrLf
			_invalidDataMessage = _invalidDataMessage & "Фи = " & Format(fi, "0.0") & "град, c = " & Format(c, "0.00") & "т/м2, YII = " & Format(g, "0.000") & "т/м3, Y'II = " & Format(qy_rgru, "0.000") & "т/м3" & vbCrLf
			_invalidDataMessage = _invalidDataMessage & "My = " & Format(my_, "0.00") & ", Mq = " & Format(mq, "0.00") & ", Mc = " & Format(mc, "0.00") & ", kz = " & Format(kz, "0.00") & ", b = " & Format(b, "0.00") & "м, d1 = " & Format(qh1rg, "0.00") & "м" & vbCrLf
			_invalidDataMessage = _invalidDataMessage & "Rгр = " & Format(qrrg, "0.000") & "т/м2" & vbCrLf & vbCrLf
		End If
	End Sub

	''' <summary>
	''' Reinforcement of the piles (MainForm) for the current cap.
	''' </summary>
	Private Sub Command45_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command45.Click
		If PileGrid.Rows <= 1 Then MsgBox("Укажите марку ростверка.", MsgBoxStyle.Exclamation, "Расчет") : Exit Sub
		' The combinations of the cap, which the reinforcement runs through in both lists.
		MainForm.Combo10.Items.Clear()
		For Each it As Object In Combo10.Items : MainForm.Combo10.Items.Add(it) : Next
		MainForm.Combo10.SelectedIndex = Combo10.SelectedIndex
		MainForm.Show()
		MainForm.Activate()
	End Sub

	''' <summary>
	''' "3D": export of the current cap to Revit. A click asks for the .rtr file and runs the
	''' export of this cap alone (Timer19, as the plan window does for all caps). Called by
	''' Timer19 during an export (RevIndex = 1), it writes what the reader (002) takes after the
	''' cap's name and type: the centre on the plan (mm), the turn of its base point and the rebar
	''' flag (-1: none); the bodies (piles, bedding, slab, pedestal: corner or centre x, y, z,
	''' sizes and height in mm, z absolute); with the rebar the bottom mesh of the slab and the
	''' pedestal's ties built by the drawing constructor (MainForm2). Then it reports it done.
	''' </summary>
	Private Sub btn1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn1.Click
		Dim i, r As Short
		Dim ang As Single
		Dim iv, lx, ly, hs, lp, d, c, x, y As Integer
		If RevIndex = 1 Then
			' The centre: the base point (sh_bt) plus the offsets (sh_f), turned about the base point
			' as plan_skv does.
			CenterX = 0 : CenterY = 0 : ang = 0
			sh_f.MS1.Col = 1
			If Val(sh_f.MS1.Text) >= 1 And Val(sh_f.MS1.Text) <= sh_bt.MS1.Rows - 1 Then
				sh_bt.MS1.Row = Val(sh_f.MS1.Text)
				sh_bt.MS1.Col = 1 : CenterX = Val(sh_bt.MS1.Text)
				sh_bt.MS1.Col = 2 : CenterY = Val(sh_bt.MS1.Text)
				sh_bt.MS1.Col = 4 : ang = Val(sh_bt.MS1.Text)
			End If
			sh_f.MS1.Col = 2 : iparr(0).X = CenterX + Val(sh_f.MS1.Text)
			sh_f.MS1.Col = 3 : iparr(0).Y = CenterY + Val(sh_f.MS1.Text)
			sh_f.MS1.Col = 0
			If ang <> 0 Then
				AngleNaL = ang : BugpCount = 4 : BugpFlag = True : BugpyFlag = True
				Call ugol_povorot()
				BugpyFlag = False
			End If
			CoordX = iparr(0).X : CoordY = iparr(0).Y
			Call priss()
			r = PileGrid.Row
			CoordZ = (Val(BoreholeForm.Text1.Text) + Val(Text2(48).Text) - _grillageHeight) * 1000
			lx = Val(Text2(6).Text) * 1000 : ly = Val(Text2(5).Text) * 1000 : hs = (_grillageHeight - nh_podkol) * 1000
			lp = _grillageLength * 1000 : d = Val(Text2(3).Text) * 1000
			If i_revit < 0 Or Combo14.SelectedIndex > 2 Or IsfmTable(r, 12) <= 0 Then iv = -1 Else iv = 1
			d3mod.Show()
			d3mod.Refresh()
			FileOpen(1, RevitString, OpenMode.Append)
			WriteLine(1, CoordX, CoordY, ang, iv)
			' The piles from their table (srosk, m from the cap's centre; a pit ends in "-"), their
			' heads in the slab by Text2(23).
			For i = 1 To Val(srosk(r, 1))
				If VB.Right(srosk(r, i * 2), 1) = "-" Or VB.Right(srosk(r, i * 2 + 1), 1) = "-" Then Continue For
				x = CoordX + Val(srosk(r, i * 2)) * 1000 : y = CoordY + Val(srosk(r, i * 2 + 1)) * 1000
				c = CoordZ + Val(Text2(23).Text) * 1000 - lp
				If BoredPileItem.Checked Then WriteLine(1, "sv", "100", x, y, c, d, 0, lp) Else WriteLine(1, "sv", "1", x - d \ 2, y - d \ 2, c, d, d, lp)
			Next i
			' The bedding as the drawing constructor draws it: m_podg_tol thick, 100 mm wider.
			c = Val(MainForm2.m_podg_tol.Text)
			If MainForm2.Check3.CheckState = CheckState.Checked And c > 0 Then WriteLine(1, "podg", "1", CoordX - lx \ 2 - 100, CoordY - ly \ 2 - 100, CoordZ - c, lx + 200, ly + 200, c)
			WriteLine(1, "pl1", "1", CoordX - lx \ 2, CoordY - ly \ 2, CoordZ, lx, ly, hs)
			If nh_podkol > 0 Then WriteLine(1, "podk", "1", CoordX + _gridSpacingX - CInt(nx_podkol * 500), CoordY + isogsy - CInt(ny_podkol * 500), CoordZ + hs, CInt(nx_podkol * 1000), CInt(ny_podkol * 1000), CInt(nh_podkol * 1000))
			If iv >= 0 Then
				' The bottom mesh: bars along Y spread over X (IsfmTable 11, 12), then along X spread
				' over Y (9, 10), their middle at the cover or above the pile heads (h0 of Form1.22).
				c = Val(Text1(20).Text) * 10
				x = Math.Max(c, Val(Text2(23).Text) * 1000 + IsfmTable(r, 11) + IsfmTable(r, 9))
				WriteLine(1, "arm", "1", IsfmTable(r, 11), IsfmTable(r, 12), ly - 2 * c, CoordX - lx \ 2 + c, CoordY - ly \ 2 + c, CoordZ + x - IsfmTable(r, 11) \ 2, CoordY + ly \ 2 - c, lx - 2 * c)
				WriteLine(1, "arm", "2", IsfmTable(r, 9), IsfmTable(r, 10), lx - 2 * c, CoordX - lx \ 2 + c, CoordY - ly \ 2 + c, CoordZ + x + IsfmTable(r, 9) \ 2, CoordX + lx \ 2 - c, ly - 2 * c)
				If nh_podkol > 0 Then
					' The pedestal's ties ("8"-"13") from the drawing constructor, which takes the Y
					' offset negated.
					DaIndex = IsfmTable(r, 1) : idak = IsfmTable(r, 2) : DbIndex = IsfmTable(r, 3) : DbkIndex = IsfmTable(r, 4)
					IsogsX1Index = nx_podkol * 1000 : isogsy1_ = ny_podkol * 1000 : IsogsXIndex = _gridSpacingX : isogsy_ = -isogsy
					ShrString = Text2(10).Text
					ToRevString = ""
					MainForm2.GetType().GetMethod("risog", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(MainForm2, Nothing)
					Print(1, ToRevString)
				End If
			End If
			FileClose(1)
			RevIndex = 2
			Exit Sub
		End If
		If PileGrid.Rows <= 1 Then MsgBox("Укажите марку ростверка.", MsgBoxStyle.Exclamation, "Экспорт в Revit") : Exit Sub
		' The cap is exported at its place on the scheme (sh_f): one not placed there has none.
		i_torevitstr_sh = -1
		sh_f.MS1.Col = 0
		For i = 1 To sh_f.MS1.Rows - 1
			sh_f.MS1.Row = i
			If sh_f.MS1.Text = PileGrid.Text Then i_torevitstr_sh = i : Exit For
		Next i
		If i_torevitstr_sh = -1 Then MsgBox("Ростверк " & PileGrid.Text & " не размещен на схеме. Экспорт доступен только для ростверков, отображаемых на схеме.", MsgBoxStyle.Exclamation, "Экспорт в Revit") : Exit Sub
		getfileSave.Title = "Cохранение файла"
		getfileSave.Filter = "Фаилы (*.rtr)|*.rtr"
		If getfileSave.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
		If getfileSave.FileName = "" Then Exit Sub
		s_torevit_name = PileGrid.Text
		i_torevitstr_ms1 = PileGrid.Row
		RevitString = getfileSave.FileName
		i_revit = 0
		WrIndex = 1000
		RevIndex = 1
		Timer19.Enabled = True
		Me.Enabled = False
		Do While WrIndex = 1000
			Application.DoEvents()
		Loop
		Me.Enabled = True
		RevIndex = 0
		WrIndex = 0
		s_torevit_name = ""
		i_torevitstr_ms1 = -1
		i_torevitstr_sh = -1
		' The families the import loads, beside the file (as the plan window's export copies them).
		FileCopy(sdir_ & "torevit2019_sv.rfa", IO.Path.GetDirectoryName(RevitString) & "\torevit.rfa")
		FileCopy(sdir_ & "torevit2019_77.rfa", IO.Path.GetDirectoryName(RevitString) & "\torevit_77.rfa")
	End Sub

	''' <summary>
	''' Command29 calls it with the first digit of the reply key in dsys3 and its last in dsys2:
	''' keeps them in skey1, which the registration check reads. Nothing here registers the program.
	''' </summary>
	Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
		Timer2.Enabled = False
		skey1 = Format(dsys3, "0") & Format(dsys2, "0")
	End Sub

	''' <summary>
	''' Command29 calls it with the last two digits of the reply key in dsys2: keeps them in skey.
	''' </summary>
	Private Sub yyy()
		skey = Format(dsys2, "00")
	End Sub

	''' <summary>
	''' Start of the program: the folders of the program (sdir_) and of its work files (stempdir_,
	''' stempdir_common, in the user's temporary folder), the tables of load1, the saved colour
	''' scheme and proxy; the registration check and the licence agreement start at the end of the
	''' first activation. The field handlers work from
	''' here on (IsLoaded).
	''' </summary>
	Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		sdir_ = My.Application.Info.DirectoryPath
		If VB.Right(sdir_, 1) <> "\" And VB.Right(sdir_, 1) <> "/" Then sdir_ = sdir_ & IO.Path.DirectorySeparatorChar
		stempdir = IO.Path.Combine(IO.Path.GetTempPath(), "zenmetro_sv")
		If Not IO.Directory.Exists(stempdir) Then IO.Directory.CreateDirectory(stempdir)
		stempdir_ = stempdir & IO.Path.DirectorySeparatorChar
		stempdir_common = IO.Path.Combine(IO.Path.GetTempPath(), "zenmetro") & IO.Path.DirectorySeparatorChar
		If Not IO.Directory.Exists(stempdir_common) Then IO.Directory.CreateDirectory(stempdir_common)
		Text14.Text = stempdir_
		Call load1()
		n_kpr_text = Val(KprMenuItem.Text)
		' Settings kept between sessions: the colour scheme (written at exit) and the proxy.
		On Error Resume Next
		If IO.File.Exists(stempdir_ & "fnd_sys.sys") Then
			FileOpen(1, stempdir_ & "fnd_sys.sys", OpenMode.Input)
			Input(1, b_color_inetrface)
			FileClose(1)
			If b_color_inetrface Then Call ApplyColorScheme()
		End If
		Call LoadProxy()
		Dim b_a As Boolean
		If IO.File.Exists(stempdir_ & "astra.sys") Then
			FileOpen(1, stempdir_ & "astra.sys", OpenMode.Input)
			Input(1, b_a)
			FileClose(1)
			m_astra.Checked = b_a
		End If
		On Error GoTo 0
		m_fd_Click(Me, New System.EventArgs())
		IsLoaded = True
	End Sub
End Class

''' <summary>
''' The computer's network identity; the code reads the domain it belongs to.
''' </summary>
Friend Class NetworkInformation
	Public ReadOnly Property DomainName As String
		Get
			Try
				Return System.Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().DomainName
			Catch ex As Exception
				Return ""
			End Try
		End Get
	End Property

	Public Shared Function LocalComputer() As NetworkInformation
		Return New NetworkInformation()
	End Function
End Class
