Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Fills MS7 with the soil column of the current cap's borehole (SkvNames, else the one
	''' selected in Combo9): one row per layer of LskvTable with the properties of its soil from
	''' the borehole form's soil table, and an empty last row. The columns follow MS7's header:
	''' 0 number [soil], 1 h m, 2 YII, 3 FiII, 4 CII, 5 type, 6 YI, 7 FiI, 8 CI, 9 Rc,n, 10 E,
	''' 11 sand size, 12 IL, 13 sand density, 14 Lp, 15 e, 16 Sr, 17 collapsible, 18 Ii, 19 T,
	''' 20 Esw, 21 Esh, 22 psw. iconver = 1 starts at the base of the cap, iconver = 2 at the pile
	''' tips (the base of the conditional foundation); the layers above are cut off.
	''' </summary>
	Private Sub conver()
		Dim r, n, nl, k, c As Short
		Dim sv As Short
		Dim top, cut, h, z As Single
		Dim map() As Short = {-1, -1, 4, 5, 6, 9, 10, 11, 12, 15, 3, 16, 14, 17, 18, 19, 20, 8, 2, 22, 23, 24, 25}

		MS7.Cols = 23
		MS7.Rows = 2
		For c = 0 To 22
			MS7.Row = 1 : MS7.Col = c : MS7.Text = ""
		Next c
		r = 0
		With BoreholeForm.BoreholeGrid
			sv = .Row
			.Col = 0
			For k = 1 To .Rows - 1
				.Row = k
				If PileGrid.Rows > 1 And .Text <> "" And .Text = SkvNames(PileGrid.Row) Then r = k : Exit For
			Next k
			If r = 0 And Combo9.SelectedIndex >= 0 And Combo9.SelectedIndex + 1 <= .Rows - 1 Then r = Combo9.SelectedIndex + 1
			If r = 0 Then .Row = sv : Exit Sub
			.Row = r : .Col = 1
			top = Val(.Text)
			.Row = sv
		End With
		nl = LskvTable(r, 1)
		If nl <= 0 Then Exit Sub
		' The base of the cap as a depth below the borehole top: top mark minus (zero mark +
		' top of the cap - cap height).
		Call priss()
		cut = top - (Val(BoreholeForm.Text1.Text) + Val(Text2(48).Text) - Val(Text2(10).Text))
		If iconver = 2 Then cut = cut + _grillageLength
		If cut < 0 Then cut = 0
		If iconver = 2 Then Call SoilAboveBase(r, cut)
		z = 0
		For n = 1 To nl
			h = LskvTable(r, 31 + n) / 1000
			If z + h <= cut + 0.0001 Then z = z + h : GoTo nextLayer
			If z < cut Then h = z + h - cut
			z = z + LskvTable(r, 31 + n) / 1000
			MS7.Rows = MS7.Rows + 1
			MS7.Row = MS7.Rows - 2
			BoreholeForm.SoilGrid.Row = LskvTable(r, 1 + n)
			For c = 0 To 22
				MS7.Col = c
				If c = 0 Then
					BoreholeForm.SoilGrid.Col = 1
					MS7.Text = Format(MS7.Row, "0") & " [" & BoreholeForm.SoilGrid.Text & "]"
				ElseIf c = 1 Then
					MS7.Text = Replace(Format(h, "0.0##"), ",", ".")
				Else
					BoreholeForm.SoilGrid.Col = map(c)
					MS7.Text = BoreholeForm.SoilGrid.Text
				End If
			Next c
nextLayer:
		Next n
		MS7.Row = MS7.Rows - 1
		For c = 0 To 22
			MS7.Col = c : MS7.Text = ""
		Next c
		MS7.Row = 1
	End Sub

	''' <summary>
	''' Sets itsv_os to 1 when the soil at the pile tips (the MS7 row set by the caller, the column
	''' from conver with iconver = 2) is rock, type 8, so the piles rest on rock; 0 otherwise.
	''' </summary>
	Private Sub itsv_os_sss()
		itsv_os = 0
		If MS7.Row < 1 Or MS7.Row > MS7.Rows - 2 Then Exit Sub
		MS7.Col = 5
		If Val(MS7.Text) = 8 Then itsv_os = 1
	End Sub

	''' <summary>
	''' Negative friction from fill: the column under the cap is scanned from its base for the
	''' lowest layer of type 15 (fill) that the pile crosses by more than 0.3 m; _slopeHeight is
	''' the depth of its bottom, at most the pile length. Without such a layer it stays 0.
	''' </summary>
	Private Sub otric_uchet()
		Dim i As Short
		Dim z, h As Single
		iconver = 1
		Call conver()
		z = 0
		For i = 1 To MS7.Rows - 2
			MS7.Row = i
			MS7.Col = 1
			h = Val(MS7.Text)
			If z >= _grillageLength Then Exit For
			MS7.Col = 5
			If Val(MS7.Text) = 15 Then
				If z + h > _grillageLength Then h = _grillageLength - z
				If h > 0.3 Then _slopeHeight = z + h
			End If
			MS7.Col = 1
			z = z + Val(MS7.Text)
		Next i
		If _slopeHeight > _grillageLength Then _slopeHeight = _grillageLength
		MS7.Row = 1
	End Sub

	''' <summary>
	''' Stability of the soil cylinder between the pile tips and rock over a karst cavity (MS7
	''' from conver with iconver = 2). The
	''' cylinder of diameter d carries its own weight and the cap load N by the resistance of its
	''' side, S = sum (c + (1 - sin Fi) * Y * z * tg Fi) * h over the layers:
	''' Y * H * pi * d^2 / 4 + N = pi * d * S. nkarst_cilindr is the largest d that satisfies it
	''' (0 when none does); a cavity of that diameter or more is not bridged.
	''' </summary>
	Private Sub karst_cilindr()
		Dim i As Short
		Dim h, g, fi, c, z, s, gH, hh, disc As Single
		z = 0 : s = 0 : gH = 0
		For i = 1 To MS7.Rows - 2
			MS7.Row = i
			MS7.Col = 5
			If Val(MS7.Text) = 8 Then Exit For
			MS7.Col = 1 : h = Val(MS7.Text)
			MS7.Col = 2 : g = Val(MS7.Text)
			MS7.Col = 3 : fi = Val(MS7.Text) * Math.PI / 180
			MS7.Col = 4 : c = Val(MS7.Text)
			s = s + (c + (1 - Math.Sin(fi)) * (gH + g * h / 2) * Math.Tan(fi)) * h
			gH = gH + g * h
			z = z + h
		Next i
		MS7.Row = 1
		hh = gH
		If hh <= 0 Then nkarst_cilindr = 0 : Exit Sub
		' pi*gH/4 * d^2 - pi*S * d + N = 0, the larger root.
		disc = (Math.PI * s) ^ 2 - Math.PI * hh * Math.Abs(dn)
		If disc < 0 Then
			nkarst_cilindr = 0
		Else
			nkarst_cilindr = (Math.PI * s + Math.Sqrt(disc)) / (Math.PI * hh / 2)
		End If
		If Check1.Checked Then
			ReportBox.Text = ReportBox.Text & "Устойчивость цилиндра грунта над карстовой полостью:" & vbCrLf
			ReportBox.Text = ReportBox.Text & "Высота цилиндра H = " & Format(z, "0.00") & "м, вес столба Y*H = " & Format(hh, "0.00") & "т/м2" & vbCrLf
			ReportBox.Text = ReportBox.Text & "Удерживающая сила по боковой поверхности S = " & Format(s, "0.00") & "т/м" & vbCrLf
			ReportBox.Text = ReportBox.Text & "Предельный диаметр провала dкр = " & Format(nkarst_cilindr, "0.00") & "м (расчетный " & Format(Val(m_karst_d.Text), "0.00") & "м)" & vbCrLf
		End If
	End Sub

	''' <summary>
	''' Pile bearing capacity by static sounding for the current cap: Form44 is set to the
	''' sounding point of the cap (Combo13) and its calculation runs quietly (Tm44Index = 1);
	''' it leaves NnZ, the negative friction FiOtrZ and a code in NnZIndex.
	''' </summary>
	Private Sub nesush_z()
		NnZ = 0
		NnZIndex = 0
		FiOtrZ = 0
		If Combo13.Text <> "" Then Form44.Combo9.Text = Combo13.Text
		Form44.Option1.Checked = DrivenPileItem.Checked
		Tm44Index = 1
		Form44.Timer1.Enabled = True
		Do While Form44.Timer1.Enabled = True
			Application.DoEvents()
		Loop
		Tm44Index = 0
	End Sub

	''' <summary>
	''' Input check of the pile field before the layout: pile size, count and rows, edge distances
	''' and, with the coordinate table, its rows. Any fault shows the message and sets ierror.
	''' </summary>
	Private Sub checking1()
		Dim i As Short
		If Val(Text2(3).Text) <= 0 Then
			MsgBox("Задайте размер сечения сваи !", MsgBoxStyle.Critical, "Исходные данные")
			ierror = 1 : Exit Sub
		End If
		If Val(Text2(0).Text) < 1 Then
			MsgBox("Задайте количество свай !", MsgBoxStyle.Critical, "Исходные данные")
			ierror = 1 : Exit Sub
		End If
		If Grid1.Visible = False And Val(Text2(4).Text) < 1 Then
			MsgBox("Укажите количество рядов !", MsgBoxStyle.Critical, "Исходные данные")
			ierror = 1 : Exit Sub
		End If
		If Val(Text2(10).Text) <= 0 Then
			MsgBox("Задайте высоту ростверка !", MsgBoxStyle.Critical, "Исходные данные")
			ierror = 1 : Exit Sub
		End If
		If Grid1.Visible Then
			For i = 1 To Grid1.Rows - 1
				Grid1.Row = i
				Grid1.Col = 0
				If Grid1.Text = "" Then GoTo bad
				Grid1.Col = 1
				If Grid1.Text = "" Then GoTo bad
			Next i
		End If
		Exit Sub
bad:
		MsgBox("В таблице с координатами свай не заданы координаты сваи №" & Str(i) & " !", MsgBoxStyle.Critical, "Исходные данные")
		ierror = 1
	End Sub

	''' <summary>
	''' Offset of the pedestal: priss reads the pedestal fields "size/offset", so dxog, dyog are the
	''' pedestal sizes and dxogx, dyogy its offsets from the cap axes in metres (ixog_f, iyog_f in
	''' millimetres). ikolp is the number of pedestals from Command30(1) ("1", "2X", "2Y", "4").
	''' </summary>
	Private Sub smeshen()
		Call priss()
		dxog = Val(Text2(20).Text)
		dyog = Val(Text2(21).Text)
		dxogx = _gridSpacingX / 1000
		dyogy = isogsy / 1000
		ixog_f = _gridSpacingX
		iyog_f = isogsy
		ikolp = Val(Command30(1).Text)
		If ikolp < 1 Then ikolp = 1
	End Sub

	''' <summary>
	''' Offset of the pile field's centre from the cap axes (nsmx, nsmy): the mean of the pile
	''' coordinates with the coordinate table, otherwise of the regular layout, where the
	''' staggered even rows have one pile less and are shifted half a spacing.
	''' </summary>
	Private Sub pr_smesh()
		Dim i, sr, sc, nx, nr, nrow As Short
		Dim sx, sy, drs, drr As Single
		nsmx = 0 : nsmy = 0
		If bpole Or Grid1.Visible Then
			If Grid1.Rows <= 1 Then Exit Sub
			sr = Grid1.Row : sc = Grid1.Col
			sx = 0 : sy = 0
			For i = 1 To Grid1.Rows - 1
				Grid1.Row = i
				Grid1.Col = 0 : sx = sx + Val(Grid1.Text)
				Grid1.Col = 1 : sy = sy + Val(Grid1.Text)
			Next i
			nsmx = sx / (Grid1.Rows - 1)
			nsmy = sy / (Grid1.Rows - 1)
			Grid1.Row = sr : Grid1.Col = sc
		Else
			nrow = Val(Text2(4).Text)
			If nrow < 1 Or Val(Text2(0).Text) < 1 Then Exit Sub
			nx = Int(Val(Text2(0).Text) / nrow + 0.5)
			If nx < 1 Then nx = 1
			If ArrangementMenuItems(1).Checked = True And nrow > 1 Then
				If nx > 1 Then drs = (Val(Text2(6).Text) - 2 * Val(Text2(12).Text)) / (nx - 1) Else drs = 0
				drr = (Val(Text2(5).Text) - 2 * Val(Text2(11).Text)) / (nrow - 1)
				' Odd rows are full and centred; the even rows, shifted by half a spacing with one
				' pile less, are centred too, so only the row sums move the centre in Y.
				sx = 0 : sy = 0 : nr = 0
				For i = 1 To nrow
					If i / 2 = Fix(i / 2) Then
						sy = sy + (nx - 1) * (-Val(Text2(5).Text) / 2 + Val(Text2(11).Text) + (i - 1) * drr)
						nr = nr + nx - 1
					Else
						sy = sy + nx * (-Val(Text2(5).Text) / 2 + Val(Text2(11).Text) + (i - 1) * drr)
						nr = nr + nx
					End If
				Next i
				If nr > 0 Then nsmy = sy / nr
			End If
		End If
		If Math.Abs(nsmx) < 0.0005 Then nsmx = 0
		If Math.Abs(nsmy) < 0.0005 Then nsmy = 0
	End Sub

	''' <summary>
	''' Input check of the cap before a full run: sizes, heights, pedestal inside the cap and the
	''' pile concrete. ierror = 1 stops the run; 382 means the run is only left quietly (no data
	''' to lay out).
	''' </summary>
	Private Sub prov1_()
		If Val(Text2(0).Text) = 0 And Val(Text2(4).Text) = 0 Then ierror = 382 : Exit Sub
		If Val(Text2(6).Text) <= 0 Or Val(Text2(5).Text) <= 0 Then
			MsgBox("Укажите размеры ростверка !", MsgBoxStyle.Critical, "Исходные данные")
			ierror = 1 : Exit Sub
		End If
		If Val(Text2(22).Text) >= Val(Text2(10).Text) And Val(Text2(22).Text) > 0 Then
			MsgBox("Высота подколонника должна быть меньше высоты ростверка !", MsgBoxStyle.Critical, "Исходные данные")
			ierror = 1 : Exit Sub
		End If
		If (Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex = 5) And (Math.Abs(dxogx) + dxog / 2 > Val(Text2(6).Text) / 2 + 0.0001 Or Math.Abs(dyogy) + dyog / 2 > Val(Text2(5).Text) / 2 + 0.0001) Then
			MsgBox("Подколонник выходит за пределы ростверка !", MsgBoxStyle.Critical, "Исходные данные")
			ierror = 1 : Exit Sub
		End If
		If Val(Text2(12).Text) <= 0 Or Val(Text2(11).Text) <= 0 Then
			MsgBox("Задайте расстояние от края ростверка до оси крайней сваи !", MsgBoxStyle.Critical, "Исходные данные")
			ierror = 1 : Exit Sub
		End If
	End Sub

	''' <summary>
	''' Wall loads: for the wall types (Combo14 1 and 2) the moment and shear of the wall come from
	''' the retaining-wall calculation (n_mwalls, n_qwalls, n_mwalls_); for all other types they
	''' are zero.
	''' </summary>
	Private Sub cmb14_w()
		If Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2 Then
			n_mwall = n_mwalls
			n_qwall = n_qwalls
			n_mwall_ = n_mwalls_
			n_qwall_ = n_qwalls
		Else
			n_mwall = 0 : n_qwall = 0 : n_mwall_ = 0 : n_qwall_ = 0
		End If
	End Sub

	''' <summary>
	''' X pass of the layout: for a wall along Y (Combo14 2) the wall moment acts in X and the
	''' load fields of X show it; the other types keep their fields.
	''' </summary>
	Private Sub cmb14_w1()
		Call cmb14_w()
		If Combo14.SelectedIndex = 2 Then
			b_text2_change = True
			Text2(2).Text = Replace(Format(n_mwall, "0.0##"), ",", ".")
			Text2(8).Text = Replace(Format(n_qwall, "0.0##"), ",", ".")
			b_text2_change = False
		End If
	End Sub

	''' <summary>
	''' Y pass of the layout: for a wall along X (Combo14 1) the wall moment acts in Y.
	''' </summary>
	Private Sub cmb14_w2()
		Call cmb14_w()
		If Combo14.SelectedIndex = 1 Then
			b_text2_change = True
			Text2(7).Text = Replace(Format(n_mwall, "0.0##"), ",", ".")
			Text2(9).Text = Replace(Format(n_qwall, "0.0##"), ",", ".")
			b_text2_change = False
		End If
	End Sub

	''' <summary>
	''' Coefficient beta of the corner-pile punching check for h01/c between 1 and 2.5 (the callers
	''' take 0.6 below 1 and 1.0 above 2.5): linear between those ends, in dbi.
	''' </summary>
	Private Sub oprbi()
		If dbi <= 1 Then dbi = 0.6 : Exit Sub
		If dbi >= 2.5 Then dbi = 1 : Exit Sub
		dbi = 0.6 + (dbi - 1) / 1.5 * 0.4
	End Sub

	''' <summary>
	''' Loads on the slab ledges from the fill over the slab, the slab itself and the live load:
	''' nq_na_m2 = 1.1 * (Ysoil * (dgl - slab) + Yconcrete * slab) + q. For the ledge on each side
	''' of the pedestal (upper/lower in Y, left/right in X) the force over the full width (dsvn*)
	''' and its moment at the pedestal face (dsvm*) follow.
	''' </summary>
	Private Sub nagrsv()
		Dim slab, lu, ld, ll, lr As Single
		slab = Val(Text2(10).Text) - Val(Text2(22).Text)
		nq_na_m2 = 0
		If dgl - slab > 0 Then nq_na_m2 = nq_na_m2 + Val(Text2(30).Text) * (dgl - slab) * 1.1
		nq_na_m2 = nq_na_m2 + Val(LayerMenuArray(0).Text) * slab * 1.1 + Val(Text2(31).Text)
		' Ledge widths from the pedestal faces (with its offset) to the cap edges.
		lu = _capSideY / 2 - (dyog / 2 + dyogy)
		ld = _capSideY / 2 - (dyog / 2 - dyogy)
		lr = _capSideX / 2 - (dxog / 2 + dxogx)
		ll = _capSideX / 2 - (dxog / 2 - dxogx)
		If lu < 0 Then lu = 0
		If ld < 0 Then ld = 0
		If lr < 0 Then lr = 0
		If ll < 0 Then ll = 0
		dsvnv = nq_na_m2 * lu * _capSideX
		dsvmv = dsvnv * lu / 2
		dsvnn = nq_na_m2 * ld * _capSideX
		dsvmn = dsvnn * ld / 2
		dsvnl = nq_na_m2 * ll * _capSideY
		dsvml = dsvnl * ll / 2
		dsvnr = nq_na_m2 * lr * _capSideY
		dsvmr = dsvnr * lr / 2
	End Sub

	''' <summary>
	''' Prepares the plan drawing of the cap: scale of Picture1 (_drawScale, _canvasHeight, with
	''' the cap's lower left corner at the picture's lower left) and of the pile-load picture kust
	''' (ds1, i_zh1), the pens, brush and font, then draws the cap outline and the pedestals.
	''' </summary>
	Private Sub risog()
		Dim w, h, x0, y0, i As Single
		Dim np As Short
		If _capSideX <= 0 Or _capSideY <= 0 Then Exit Sub
		w = Picture1.ClientRectangle.Width - 2
		h = Picture1.ClientRectangle.Height - 2
		_drawScale = Math.Min(w / _capSideX, h / _capSideY)
		_canvasHeight = CInt(_capSideY * _drawScale)
		w = kust.SchemePicture.ClientRectangle.Width - 2
		h = kust.SchemePicture.ClientRectangle.Height - 2
		ds1 = Math.Min(w / _capSideX, h / _capSideY)
		i_zh1 = _capSideY * ds1
		_linePen = New Pen(Color.Black, 1)
		OutlinePen = New Pen(Color.Blue, 2)
		FillBrush = New SolidBrush(Color.LightGray)
		drawFont1 = New Font("Arial", 7, FontStyle.Regular)
		Module2.Graf_.DrawRectangle(OutlinePen, 0, CInt(Module2.img_.Height - _canvasHeight), CInt(_capSideX * _drawScale), CInt(_canvasHeight) - 1)
		If Val(Text2(22).Text) > 0 And dxog > 0 And dyog > 0 Then
			np = Val(Command30(1).Text)
			If np < 1 Then np = 1
			For i = 1 To np
				x0 = dxogx - dxog / 2 : y0 = dyogy - dyog / 2
				If (Command30(1).Text = "2X" Or Command30(1).Text = "4") Then x0 = x0 + IIf(i Mod 2 = 1, -1, 1) * Val(sros(PileGrid.Row, 127)) / 2000
				If (Command30(1).Text = "2Y") Then y0 = y0 + IIf(i = 1, -1, 1) * Val(sros(PileGrid.Row, 128)) / 2000
				If Command30(1).Text = "4" Then y0 = y0 + IIf(i <= 2, -1, 1) * Val(sros(PileGrid.Row, 128)) / 2000
				Module2.Graf_.DrawRectangle(_linePen, CInt((x0 + _capSideX / 2) * _drawScale), CInt(Module2.img_.Height - (y0 + dyog + _capSideY / 2) * _drawScale), CInt(dxog * _drawScale), CInt(dyog * _drawScale))
			Next i
		End If
	End Sub

	''' <summary>
	''' Extra loads of the cap from the live-load table (polez.MS2 rows of this cap, column 6 the
	''' mark): columns 0 to 4 give N, Mx, My, Qx, Qy at the base; a row whose qп flags (column 7)
	''' are all "0" is not counted and its number goes to s_pol_uchet.
	''' </summary>
	Private Sub polez_na()
		Dim i, sr, sc As Short
		Module1.fndop = 0 : Module1.fmadop = 0 : Module1.ExtraFmb = 0 : Module1.ExtraFqa = 0 : Module1.ExtraFqb = 0
		If polez.MS2.Rows <= 1 Then Exit Sub
		sr = polez.MS2.Row : sc = polez.MS2.Col
		For i = 1 To polez.MS2.Rows - 1
			polez.MS2.Row = i
			polez.MS2.Col = 6
			If polez.MS2.Text = PileGrid.Text Then
				polez.MS2.Col = 7
				If InStr(1, polez.MS2.Text, "1") = 0 And polez.MS2.Text <> "" Then
					If s_pol_uchet <> "" Then s_pol_uchet = s_pol_uchet & ", "
					s_pol_uchet = s_pol_uchet & Format(i, "0")
				Else
					polez.MS2.Col = 0 : Module1.fndop = Module1.fndop + Val(polez.MS2.Text)
					polez.MS2.Col = 1 : Module1.fmadop = Module1.fmadop + Val(polez.MS2.Text)
					polez.MS2.Col = 2 : Module1.ExtraFmb = Module1.ExtraFmb + Val(polez.MS2.Text)
					polez.MS2.Col = 3 : Module1.ExtraFqa = Module1.ExtraFqa + Val(polez.MS2.Text)
					polez.MS2.Col = 4 : Module1.ExtraFqb = Module1.ExtraFqb + Val(polez.MS2.Text)
				End If
			End If
		Next i
		polez.MS2.Row = sr : polez.MS2.Col = sc
	End Sub

	''' <summary>
	''' Live load on the ledges for the slab checks: the load per square metre (field 31) over the
	''' ledge widths nla1010_l/_r, nlb1010_d/_u gives the force on each ledge (fndop_*) and its
	''' moment at the pedestal face (fmadop_*, fmbdop_*); the doubled names hold the loads of the
	''' ledges measured over the other side of the cap.
	''' </summary>
	Private Sub polez_ustup1()
		Dim q As Single
		q = Val(Text2(31).Text)
		If q = 0 Then Exit Sub
		fndop_left = q * Math.Max(0, nla1010_l) * ExtraQb
		fndop_right = q * Math.Max(0, nla1010_r) * ExtraQb
		fndop_down = q * Math.Max(0, nlb1010_d) * ExtraQa
		fndop_up = q * Math.Max(0, nlb1010_u) * ExtraQa
		fmadop_l = fndop_left * Math.Max(0, nla1010_l) / 2
		fmadop_r = fndop_right * Math.Max(0, nla1010_r) / 2
		fmbdop_d = fndop_down * Math.Max(0, nlb1010_d) / 2
		fmbdop_u = fndop_up * Math.Max(0, nlb1010_u) / 2
		fndop_left1 = fndop_left : fndop_right1 = fndop_right
		fndop_down1 = fndop_down : fndop_up1 = fndop_up
		fmadop_ll = fmadop_l : fmadop_rr = fmadop_r
		fmbdop_dd = fmbdop_d : fmbdop_uu = fmbdop_u
	End Sub
End Class
