' Handles editing and checking of a subsidence property table and draws a column profile of the
' selected borehole. A double-click edit normalizes the entered number and writes it to whichever
' of MainGrid or SecondaryGrid is visible. It then runs checking, which sets Text2 to "1" or "0",
' and the edit handlers also set Text4 to "0". DrawProfile reads both flags first and draws only a
' prompt while either is "0". Otherwise it scales the LskvTable layer thicknesses to the panel and
' draws layers, elevations, soil patterns and optionally pile lines, reading SoilGrid,
' BoreholeGrid and PileBaseGrid.
Partial Friend Class BoreholeForm
	Inherits System.Windows.Forms.Form

	Public WithEvents Text9 As System.Windows.Forms.TextBox
	Public WithEvents Text7 As System.Windows.Forms.TextBox
	''' <summary>
	''' When checked, DrawProfile labels layer tops that match the elevations in BoreholeGrid
	''' columns 2 and 3.
	''' </summary>
	Public WithEvents Check4 As System.Windows.Forms.CheckBox
	''' <summary>
	''' Its value is subtracted from elevation labels when Option5 is checked, and the pile base
	''' elevation in DrawProfile starts from it.
	''' </summary>
	Public WithEvents Text1 As System.Windows.Forms.TextBox

	''' <summary>
	''' Edits the current cell of the visible grid through an input box. Column 2 accepts zero,
	''' stored as "-", while other columns silently ignore zero or negative input. After the value
	''' is written, ms2_ms7 or ms7_ms2 is called, the table is rechecked and the profile is redrawn.
	''' </summary>
	Private Sub MS2_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MainGrid.DblClick
		' Set before any input is read, so it stays True even when the edit is cancelled or
		' rejected.
		b_contr_skvaj = True

		Dim s2 As String
		Dim i1 As Short
		Dim st As String

		If MainGrid.Visible Then

			' Column 2 gets its own prompt; the column is taken from the grid that is visible.
			If MainGrid.Col <> 2 Then

				st = InputBox("Задайте новое значение", "Просадка", "", -1, -1)

			Else

				st = InputBox("Задайте новое значение начального просадочного давления.", "Просадка", "", -1, -1)

			End If

		Else

			If SecondaryGrid.Col <> 2 Then

				st = InputBox("Задайте новое значение", "Просадка", "", -1, -1)

			Else

				st = InputBox("Задайте новое значение начального просадочного давления.", "Просадка", "", -1, -1)

			End If

		End If

		Dim aa As Short

		' Val stops at a comma, so the first comma becomes a dot before parsing: "1,5" becomes
		' "1.5" and parses to 1.5 rather than 1.
		aa = InStr(1, st, ",", CompareMethod.Text)
		If aa > 0 Then st = Strings.Left(st, aa - 1) & "." & Strings.Right(st, Len(st) - aa)

		' This branch tests MainGrid.Col even when SecondaryGrid is shown. In column 2 the main
		' grid keeps one decimal and the secondary grid none; other columns keep two to four
		' decimals, so "1.5" becomes "1.50".
		If MainGrid.Col = 2 Then
			If MainGrid.Visible Then st = Format(Val(st), "0.0")
			If SecondaryGrid.Visible Then st = Format(Val(st), "0")
		Else
			st = Format(Val(st), "0.00##")
		End If

		' Format follows the current culture and can produce a decimal comma again, so the
		' replacement is repeated.
		aa = InStr(1, st, ",", CompareMethod.Text)
		If aa > 0 Then st = Strings.Left(st, aa - 1) & "." & Strings.Right(st, Len(st) - aa)

		' Cancelled or empty input gives Val 0 and leaves the cell unchanged outside column 2. In
		' column 2 an empty input formats to "0.0" and goes on to be stored as "-".
		If Val(st) <= 0 And MainGrid.Col <> 2 Then Exit Sub

		' Every character must be a digit, a dot or a comma (codes 44, 46, 48 to 57). A negative
		' column 2 value such as "-5.0" fails here because of its minus sign. The test is skipped
		' while MainGrid.Col is 1.
		For i1 = 1 To Len(st)
			s2 = Mid(st, i1, 1)
			If MainGrid.Col <> 1 And Asc(s2) <> 44 And Asc(s2) <> 46 And Asc(s2) <> 48 And Asc(s2) <> 49 And Asc(s2) <> 50 And Asc(s2) <> 51 And Asc(s2) <> 52 And Asc(s2) <> 53 And Asc(s2) <> 54 And Asc(s2) <> 55 And Asc(s2) <> 56 And Asc(s2) <> 57 Then
				MsgBox("Задано некорректное значение !", MsgBoxStyle.Critical, "Просадка")
				Exit Sub
			End If
		Next i1

		If MainGrid.Visible Then
			MainGrid.Text = st
			' Zero in column 2 is shown as "-". The checking step reads it as 0 and flags it.
			If MainGrid.Col = 2 And Val(st) = 0 Then MainGrid.Text = "-"
			ms2_ms7()
		Else
			SecondaryGrid.Text = st
			If SecondaryGrid.Col = 2 And Val(st) = 0 Then SecondaryGrid.Text = "-"
			ms7_ms2()
		End If

		' The grids are rechecked before ms_color and DrawProfile run. Text4 is set to "0" last,
		' so DrawProfile shows the check prompt instead of the profile.
		checking()
		Call pris()
		ms_color()
		Text4.Text = "0"
		DrawProfile()
	End Sub

	''' <summary>
	''' Validates every data row of MainGrid and stops at the first bad cell, painting it red in
	''' both grids and putting the reason in Label5. Cells already passed are reset to white; later
	''' cells are left as they were. Text2 ends as "1" only when all rows pass, and DrawProfile
	''' refuses to draw while it is "0". The grids' Row and Col are left on the last cell visited.
	''' </summary>
	Private Sub checking()
		'сюда заподает переменна для проверки заполнения таблицы

		Dim e_e1, e_e2, e_e3 As Single
		Dim e_z, e_hsl As Single
		Dim i, j As Short

		' When Text3 is zero the table counts as valid without being read.
		If Val(Text3.Text) = 0 Then
			Label5.Visible = False
			Text2.Text = "1"
			Exit Sub
		End If

		On Error GoTo 1010

		' Text2 stays "0" on any early exit, including the error path.
		Text2.Text = "0"

		e_z = 0
		e_hsl = 0

		' Row 0 is the header. Depths in column 1 must rise strictly, and because e_z starts at 0
		' the first depth must also be above 0.
		For i = 1 To MainGrid.Rows - 1
			MainGrid.Row = i
			MainGrid.Col = 1
			SecondaryGrid.Row = i
			SecondaryGrid.Col = 1
			If Val(MainGrid.Text) <= e_z Then
				Label5.Visible = True
				Label5.Text = "Значения глубины по возрастанию !"
				MainGrid.CellBackColor = System.Drawing.Color.Red
				SecondaryGrid.CellBackColor = System.Drawing.Color.Red
				Exit Sub
			Else
				MainGrid.CellBackColor = System.Drawing.Color.White
				SecondaryGrid.CellBackColor = System.Drawing.Color.White
			End If

			e_z = Val(MainGrid.Text)

			MainGrid.Col = 2
			SecondaryGrid.Col = 2

			' Psl in column 2 must be above 0; the "-" stored for zero fails here.
			If Val(MainGrid.Text) <= 0 Then
				Label5.Visible = True
				Label5.Text = "Некорректное значение Рsl !"
				MainGrid.CellBackColor = System.Drawing.Color.Red
				SecondaryGrid.CellBackColor = System.Drawing.Color.Red
				Exit Sub
			Else
				e_hsl = Val(MainGrid.Text)
				MainGrid.CellBackColor = System.Drawing.Color.White
				SecondaryGrid.CellBackColor = System.Drawing.Color.White
			End If

			' Columns 3 to 5 hold Esl at 10, 20 and 30, as the messages name them. Each must lie
			' strictly between 0 and 1 and must not fall from one column to the next.
			For j = 3 To 5
				MainGrid.Col = j
				SecondaryGrid.Col = j
				If j = 3 Then
					e_e1 = Val(MainGrid.Text)
				End If
				If j = 4 Then
					e_e2 = Val(MainGrid.Text)
				End If
				If j = 5 Then
					e_e3 = Val(MainGrid.Text)
				End If
				If Val(MainGrid.Text) <= 0 Or Val(MainGrid.Text) >= 1 Then
					Label5.Visible = True
					Label5.Text = "Некорректное значение Esl !"
					MainGrid.CellBackColor = System.Drawing.Color.Red
					SecondaryGrid.CellBackColor = System.Drawing.Color.Red
					Exit Sub
				Else
					MainGrid.CellBackColor = System.Drawing.Color.White
					SecondaryGrid.CellBackColor = System.Drawing.Color.White
				End If
				' Each Esl must be at least 0.01 when Psl is below that column's level. Example:
				' Psl 15 allows Esl(10) = 0.005, but Esl(20) = 0.005 fails because 15 < 20.
				If j = 3 And e_hsl < 10 And Val(MainGrid.Text) < 0.01 Then
					Label5.Text = "При Psl<10 Esl(10) должно быть >=0.01 !"
					Label5.Visible = True
					MainGrid.CellBackColor = System.Drawing.Color.Red
					SecondaryGrid.CellBackColor = System.Drawing.Color.Red
					Exit Sub
				End If
				If j = 4 And e_hsl < 20 And Val(MainGrid.Text) < 0.01 Then
					Label5.Text = "При Psl<20 Esl(20) должно быть >=0.01 !"
					Label5.Visible = True
					MainGrid.CellBackColor = System.Drawing.Color.Red
					SecondaryGrid.CellBackColor = System.Drawing.Color.Red
					Exit Sub
				End If
				If j = 5 And e_hsl < 30 And Val(MainGrid.Text) < 0.01 Then
					Label5.Text = "При Psl<30 Esl(30) должно быть >=0.01 !"
					Label5.Visible = True
					MainGrid.CellBackColor = System.Drawing.Color.Red
					SecondaryGrid.CellBackColor = System.Drawing.Color.Red
					Exit Sub
				End If
				' e_e1 and e_e2 are set earlier in the same row, so these order comparisons use
				' only this row's values.
				If e_e2 < e_e1 And j = 4 Then
					Label5.Text = "Не выполняется Esl(10) <= Esl(20) !"
					Label5.Visible = True
					MainGrid.CellBackColor = System.Drawing.Color.Red
					SecondaryGrid.CellBackColor = System.Drawing.Color.Red
					Exit Sub
				End If
				If e_e3 < e_e2 And j = 5 Then
					Label5.Text = "Не выполняется Esl(20) <= Esl(30) !"
					Label5.Visible = True
					MainGrid.CellBackColor = System.Drawing.Color.Red
					SecondaryGrid.CellBackColor = System.Drawing.Color.Red
					Exit Sub
				End If
			Next j
		Next i

		Label5.Visible = False
		Text2.Text = "1"

		Exit Sub

1010:
		' Any runtime error in the loop lands here with Text2 still "0" and Label5 as last set.
		MsgBox("Во время проверки возникли ошибки. Возможно выполнен экспорт данных по геологии не по всем таблицам.", MsgBoxStyle.Critical, "Проверка данных")

	End Sub

	Private Sub Option5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option5.CheckedChanged
		' These handlers act only while IsLoaded is True. CheckedChanged fires on both check
		' and uncheck, and only the newly checked button redraws.
		If Not IsLoaded Then Exit Sub

		' eventSender is typed Object, so Checked is resolved at run time.
		If eventSender.Checked Then
			Call DrawProfile()
		End If

	End Sub

	''' <summary>
	''' Only a comma typed as the last character is turned into a dot. Assigning Text1.Text raises
	''' this handler again; the second pass finds no trailing comma and simply repeats the reset and
	''' redraw.
	''' </summary>
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		If Not IsLoaded Then Exit Sub
		If Strings.Right(Text1.Text, 1) = "," Then Text1.Text = Strings.Left(Text1.Text, Len(Text1.Text) - 1) & "."
		' Resetting Text4 to "0" makes DrawProfile show the check prompt rather than a profile.
		Text4.Text = "0"
		DrawProfile()
		b_contr_skvaj = True
	End Sub

	''' <summary>
	''' Created once and shared by every DrawProfile call, so no font is built or disposed per
	''' redraw.
	''' </summary>
	Private Shared ReadOnly _profileLabelFont As New System.Drawing.Font("Arial", 7, System.Drawing.FontStyle.Regular)

	''' <summary>
	''' Draws the selected borehole as a vertical column. Layer thicknesses are scaled so the column
	''' fills 90% of the panel height, and each layer is patterned by its soil type. Elevations are
	''' written to the left, and pile base and tip are added as dashed lines when Check2 is on.
	''' </summary>
	Private Sub DrawProfile()
		Dim h_zv, hwat, hyst As Single
		Dim y0, y1 As Integer
		Dim y2 As Integer
		Dim hskv As Single
		Dim hv_nitk As Single
		Dim j As Integer
		Dim l1 As Short
		Dim k_sv, k_sl, y_c, k_reszr As Integer
		Dim l_ir As Short
		Dim k_ir As Integer
		Dim i_nras As Short
		Dim irow, jcol, irow0, jcol0 As Short
		Dim Shrift As System.Drawing.Font = _profileLabelFont
		Dim hatsl As System.Drawing.Drawing2D.HatchBrush

		' Drawing moves the Row/Col of SoilGrid and BoreholeGrid. Their cursor is saved here
		' and restored at the end. PileBaseGrid is not restored.
		irow = SoilGrid.Row
		jcol = SoilGrid.Col
		irow0 = BoreholeGrid.Row
		jcol0 = BoreholeGrid.Col

		Graf.Clear(BackColor.White)

		' The prompt appears whenever the last check failed (Text2 "0") or an edit has reset
		' Text4.
		If Text2.Text = "0" Or Text4.Text = "0" Then
			Graf.DrawString("Выполните", drawFont, System.Drawing.Brushes.Black, 50, 250)
			Graf.DrawString("проверку", drawFont, System.Drawing.Brushes.Black, 55, 270)
			Graf.DrawString("данных !", drawFont, System.Drawing.Brushes.Black, 58, 290)
			Graf.DrawRectangle(_borderPen, 45, 245, 60, 70)
			DrawingPanel.Image = Module2.BackgroundImage
			Exit Sub
		End If

		' With the last BoreholeGrid row selected, the method returns before any drawing and
		' before the image is reassigned.
		If BoreholeGrid.Row = BoreholeGrid.Rows - 1 Then Exit Sub

		_clientWidth = DrawingPanel.ClientRectangle.Width
		_clientHeight = DrawingPanel.ClientRectangle.Height

		k_reszr = _clientWidth
		k_ir = _clientHeight

		' The column is 20% of the panel width and 90% of its height, centred. Example: a 200 ×
		' 400 panel gives k_sv 40 and k_sl 360, so the column rectangle starts at (80, 20).
		k_sv = k_reszr * 0.2
		k_sl = k_ir * 0.9


		'рамки
		_borderPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
		' _borderPen is shared and changed further down, including a dashed style for the pile
		' lines, so its style, width and colour are reset here before each drawing.
		_borderPen.Width = 2
		_borderPen.Color = Color.Black

		Graf.DrawRectangle(_borderPen, CSng((k_reszr - k_sv) / 2), CSng((k_ir - k_sl) / 2), k_sv, k_sl)

		BoreholeGrid.Col = 0
		Graf.DrawString("Скв. " & BoreholeGrid.Text, Shrift, System.Drawing.Brushes.Black, 10, k_ir - 20)

		'определение glubiny
		y0 = 0
		y2 = 0
		' Column 1 of LskvTable gives the layer count. Columns from 32 give layer thicknesses, and
		' columns from 2 give SoilGrid rows. If the thicknesses sum to 0, hskv is not finite.
		For l1 = 1 To LskvTable(BoreholeGrid.Row, 1)
			y0 = y0 + LskvTable(BoreholeGrid.Row, l1 + 31)
			If y2 < LskvTable(BoreholeGrid.Row, l1 + 31) And l1 <> LskvTable(BoreholeGrid.Row, 1) Then y2 = LskvTable(BoreholeGrid.Row, l1 + 31)
		Next l1

		y_c = y0
		' hskv is pixels per thickness unit. Example: layers of 2000 and 3000 give y_c 5000, and
		' with k_sl 360 hskv is 0.072, so the boundary between them sits 144 px below the column
		' top.
		hskv = k_sl / y0

		y0 = 0
		' y0 accumulates each layer's bottom, and the last bottom is pinned to the total y_c. The
		' soil name comes from SoilGrid column 1 of the row in LskvTable column l1 + 1. It is
		' drawn just right of the column, 10 px above the line.
		For l1 = 1 To LskvTable(BoreholeGrid.Row, 1)
			y0 = y0 + LskvTable(BoreholeGrid.Row, l1 + 31)
			If l1 = LskvTable(BoreholeGrid.Row, 1) Then y0 = y_c
			Graf.DrawLine(_borderPen, CSng((k_reszr - k_sv) / 2), CSng((k_ir - k_sl) / 2 + y0 * hskv), CSng((k_reszr - k_sv) / 2 + k_sv), CSng((k_ir - k_sl) / 2 + y0 * hskv))
			SoilGrid.Col = 1
			SoilGrid.Row = LskvTable(BoreholeGrid.Row, l1 + 1)
			Graf.DrawString(" " & SoilGrid.Text, Shrift, Brushes.Black, (k_reszr - k_sv) / 2 + k_sv, (k_ir - k_sl) / 2 + y0 * hskv - 10)
		Next l1
		_borderPen.Width = 1

		'dlya hatriixov
		l_ir = 0
		' Column 1 is the borehole top elevation. Columns 2 and 3 are compared with each layer top
		' to place the УГВ and ВУ labels.
		BoreholeGrid.Col = 1
		hwat = Val(BoreholeGrid.Text)
		BoreholeGrid.Col = 2
		hyst = Val(BoreholeGrid.Text)
		BoreholeGrid.Col = 3
		h_zv = Val(BoreholeGrid.Text)

		' Layer tops are labelled down the left edge. hwat drops by thickness/1000 per layer, so a
		' top at 150.0 over a 2000-unit layer gives 148.0 for the next top. The 0.001 tolerance
		' absorbs float rounding in the label match.
		y0 = 0
		For l1 = 1 To LskvTable(BoreholeGrid.Row, 1)
			Graf.DrawLine(_borderPen, 0, CSng((k_ir - k_sl) / 2 + y0 * hskv), 10, CSng((k_ir - k_sl) / 2 + y0 * hskv))
			If Option3.Checked Then
				Graf.DrawString(Format(hwat, "0.0##"), Shrift, Brushes.Black, 23, (k_ir - k_sl) / 2 + y0 * hskv - 10)
			End If
			If Option5.Checked Then
				Graf.DrawString(Format(hwat - Val(Text1.Text), "0.0##"), Shrift, Brushes.Black, 23, (k_ir - k_sl) / 2 + y0 * hskv - 10)
			End If
			If System.Math.Abs(hyst - hwat) < 0.001 And Check4.CheckState = System.Windows.Forms.CheckState.Checked Then
				Graf.DrawString("УГВ", Shrift, Brushes.Black, 0, (k_ir - k_sl) / 2 + y0 * hskv - 10)
			End If
			If System.Math.Abs(h_zv - hwat) < 0.001 And Check4.CheckState = System.Windows.Forms.CheckState.Checked Then
				Graf.DrawString("ВУ", Shrift, Brushes.Black, 0, (k_ir - k_sl) / 2 + y0 * hskv - 10)
			End If
			y0 = y0 + LskvTable(BoreholeGrid.Row, l1 + 31)
			hwat = hwat - LskvTable(BoreholeGrid.Row, l1 + 31) / 1000
		Next l1
		y0 = 0
		y1 = 0
		_borderPen.Width = 1
		' The colour for each layer is set from SoilGrid flags in order: column 8 "Да" gives red,
		' column 21 not "Нет" gives cyan, and any positive value in columns 23 to 25 gives spring
		' green. A later match overrides an earlier one, and column 9 then picks the pattern.
		For l1 = 1 To LskvTable(BoreholeGrid.Row, 1)
			y0 = y0 + LskvTable(BoreholeGrid.Row, l1 + 31)
			If l1 = LskvTable(BoreholeGrid.Row, 1) Then y0 = y_c
			SoilGrid.Col = 9
			SoilGrid.Row = LskvTable(BoreholeGrid.Row, l1 + 1)
			i_nras = Val(SoilGrid.Text)
			SoilGrid.Col = 8
			If SoilGrid.Text = "Да" Then
				_fillBrush.Color = Drawing.Color.Red
				DrawingPanel.ForeColor = Drawing.Color.MediumOrchid
				_borderPen.Color = Drawing.Color.Red
			End If
			SoilGrid.Col = 21
			If SoilGrid.Text <> "Нет" Then
				DrawingPanel.ForeColor = Drawing.Color.Cyan
				_fillBrush.Color = Drawing.Color.Cyan
				_borderPen.Color = Drawing.Color.Cyan
			End If
			SoilGrid.Col = 23
			If Val(SoilGrid.Text) > 0 Then
				DrawingPanel.ForeColor = Drawing.Color.Orange
				_fillBrush.Color = Drawing.Color.SpringGreen
				_borderPen.Color = Drawing.Color.SpringGreen
			End If
			SoilGrid.Col = 24
			If Val(SoilGrid.Text) > 0 Then
				DrawingPanel.ForeColor = Drawing.Color.Orange
				_fillBrush.Color = Drawing.Color.SpringGreen
				_borderPen.Color = Drawing.Color.SpringGreen
			End If
			SoilGrid.Col = 25
			If Val(SoilGrid.Text) > 0 Then
				DrawingPanel.ForeColor = Drawing.Color.Orange
				_fillBrush.Color = Drawing.Color.SpringGreen
				_borderPen.Color = Drawing.Color.SpringGreen
			End If
			' Marker rows repeat every 300 thickness units from just below the layer top, three
			' per row at 1/6, 1/2 and 5/6 of the width. Example: a layer from 0 to 2000 gets rows
			' at 25, 325 … 1825. A layer thinner than the offsets gets none.
			If i_nras = 1 Then
				For j = y1 + 25 To y0 - 15 Step 300
					Graf.DrawRectangle(_borderPen, CSng((k_reszr - k_sv) / 2 + k_sv / 6), CInt((k_ir - k_sl) / 2 + j * hskv) + 2, 5, 5)
					Graf.DrawRectangle(_borderPen, CSng((k_reszr - k_sv) / 2 + k_sv / 2 - 2), CInt((k_ir - k_sl) / 2 + j * hskv) + 2, 4, 5)
					Graf.DrawRectangle(_borderPen, CSng((k_reszr - k_sv) / 2 + k_sv - k_sv / 6 - 5), CInt((k_ir - k_sl) / 2 + j * hskv) + 2, 5, 5)
				Next j
			End If
			If i_nras = 2 Then
				For j = y1 + 25 To y0 - 250 Step 300
					Graf.DrawEllipse(_borderPen, CSng((k_reszr - k_sv) / 2 + k_sv / 6), CInt((k_ir - k_sl) / 2 + j * hskv) + 2, 4, 4)
					Graf.DrawEllipse(_borderPen, CSng((k_reszr - k_sv) / 2 + k_sv / 2 - 2), CInt((k_ir - k_sl) / 2 + j * hskv) + 2, 4, 4)
					Graf.DrawEllipse(_borderPen, CSng((k_reszr - k_sv) / 2 + k_sv - k_sv / 6 - 5), CInt((k_ir - k_sl) / 2 + j * hskv) + 2, 4, 4)
				Next j
			End If
			If i_nras = 3 Or i_nras = 4 Then
				For j = y1 + 5 To y0 - 5 Step 300
					Graf.DrawEllipse(_borderPen, CSng((k_reszr - k_sv) / 2 + k_sv / 6), CInt((k_ir - k_sl) / 2 + j * hskv) + 4, 2, 2)
					Graf.DrawEllipse(_borderPen, CSng((k_reszr - k_sv) / 2 + k_sv / 2 - 1), CInt((k_ir - k_sl) / 2 + j * hskv) + 4, 2, 2)
					Graf.DrawEllipse(_borderPen, CSng((k_reszr - k_sv) / 2 + k_sv - k_sv / 6 - 2), CInt((k_ir - k_sl) / 2 + j * hskv) + 4, 2, 2)
				Next j
			End If
			' Hatched types fill the whole layer band with a brush in the current colour, dispose
			' it at once, then outline the band at width 2.
			If i_nras = 5 Or i_nras = 10 Then
				hatsl = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.Vertical, _borderPen.Color, Color.White)
				Graf.FillRectangle(hatsl, CInt((k_reszr - k_sv) / 2), CInt((k_ir - k_sl) / 2 + y1 * hskv), k_sv, (y0 - y1) * hskv)
				hatsl.Dispose()
				_borderPen.Width = 2
				Graf.DrawRectangle(_borderPen, CInt((k_reszr - k_sv) / 2), CInt((k_ir - k_sl) / 2 + y1 * hskv), k_sv, (y0 - y1) * hskv)
				_borderPen.Width = 1
			End If
			If i_nras = 6 Or i_nras = 13 Or i_nras = 14 Then
				hatsl = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.DarkUpwardDiagonal, _borderPen.Color, Color.White)
				Graf.FillRectangle(hatsl, CInt((k_reszr - k_sv) / 2), CInt((k_ir - k_sl) / 2 + y1 * hskv), k_sv, (y0 - y1) * hskv)
				hatsl.Dispose()
				_borderPen.Width = 2
				Graf.DrawRectangle(_borderPen, CInt((k_reszr - k_sv) / 2), CInt((k_ir - k_sl) / 2 + y1 * hskv), k_sv, (y0 - y1) * hskv)
				_borderPen.Width = 1
			End If
			If i_nras = 7 Or i_nras = 11 Or i_nras = 12 Then
				hatsl = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.DarkHorizontal, _borderPen.Color, Color.White)
				Graf.FillRectangle(hatsl, CInt((k_reszr - k_sv) / 2), CInt((k_ir - k_sl) / 2 + y1 * hskv), k_sv, (y0 - y1) * hskv)
				hatsl.Dispose()
				_borderPen.Width = 2
				Graf.DrawRectangle(_borderPen, CInt((k_reszr - k_sv) / 2), CInt((k_ir - k_sl) / 2 + y1 * hskv), k_sv, (y0 - y1) * hskv)
				_borderPen.Width = 1
			End If
			' Types 8 and 15 use a solid fill. _fillBrush gets its colour here, since the flag
			' checks above may have changed it.
			If i_nras = 8 Then
				_fillBrush.Color = ColorTranslator.FromOle(&HE0E0E0)
				Graf.FillRectangle(_fillBrush, CInt((k_reszr - k_sv) / 2), CInt((k_ir - k_sl) / 2 + y1 * hskv), k_sv, (y0 - y1) * hskv)
				_borderPen.Width = 2
				Graf.DrawRectangle(_borderPen, CInt((k_reszr - k_sv) / 2), CInt((k_ir - k_sl) / 2 + y1 * hskv), k_sv, (y0 - y1) * hskv)
				_borderPen.Width = 1
			End If
			' Draws the same squares as type 1 but always in fuchsia, then returns the pen to
			' black.
			If i_nras = 9 Then
				_borderPen.Color = Drawing.Color.Fuchsia
				For j = y1 + 25 To y0 - 15 Step 300
					Graf.DrawRectangle(_borderPen, CSng((k_reszr - k_sv) / 2 + k_sv / 6), CInt((k_ir - k_sl) / 2 + j * hskv) + 2, 5, 5)
					Graf.DrawRectangle(_borderPen, CSng((k_reszr - k_sv) / 2 + k_sv / 2 - 2), CInt((k_ir - k_sl) / 2 + j * hskv) + 2, 4, 5)
					Graf.DrawRectangle(_borderPen, CSng((k_reszr - k_sv) / 2 + k_sv - k_sv / 6 - 5), CInt((k_ir - k_sl) / 2 + j * hskv) + 2, 5, 5)
				Next j
				_borderPen.Color = Drawing.Color.Black
			End If
			If i_nras = 15 Then
				_fillBrush.Color = ColorTranslator.FromOle(&H7FEF8)
				Graf.FillRectangle(_fillBrush, CInt((k_reszr - k_sv) / 2), CInt((k_ir - k_sl) / 2 + y1 * hskv), k_sv, (y0 - y1) * hskv)
				_borderPen.Width = 2
				Graf.DrawRectangle(_borderPen, CInt((k_reszr - k_sv) / 2), CInt((k_ir - k_sl) / 2 + y1 * hskv), k_sv, (y0 - y1) * hskv)
				_borderPen.Width = 1
			End If
			' Colours go back to black, and y1 takes this layer's bottom as the next layer's top.
			DrawingPanel.ForeColor = Drawing.Color.Black
			_borderPen.Color = Drawing.Color.Black
			y1 = y0
		Next l1

		' The pile lines use PileBaseGrid at whatever row is current; this method never sets that
		' row.
		If Check2.CheckState = System.Windows.Forms.CheckState.Checked And PileBaseGrid.Rows > 1 Then
			l_ir = 0
			PileBaseGrid.Col = 1
			hwat = Val(PileBaseGrid.Text)
			PileBaseGrid.Col = 3
			hyst = Val(PileBaseGrid.Text)
			BoreholeGrid.Col = 1
			h_zv = Val(BoreholeGrid.Text)
			PileBaseGrid.Col = 4
			hv_nitk = Val(PileBaseGrid.Text)

			' Base elevation is Text1 + column 3 − column 1, and the tip lies column 4 lower. Both
			' become depths in thickness units below the borehole top. Example: Text1 100, column
			' 3 2, column 1 1.5, column 4 6 and top 101 give base 100.5 → 500 and tip 94.5 → 6500.
			hv_nitk = Val(Text1.Text) + hyst - hwat - hv_nitk
			hv_nitk = 1000 * (h_zv - hv_nitk)

			hwat = Val(Text1.Text) + hyst - hwat
			hwat = 1000 * (h_zv - hwat)

			'печать некотордых размеров НГ
			y0 = 0
			_borderPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash

			' A base above the borehole top gives a negative depth. Its line is then drawn 20 px
			' from the top with the label at y 0.
			If hwat >= 0 Then
				Graf.DrawLine(_borderPen, 0, CSng((k_ir - k_sl) / 2 + hwat * hskv), k_reszr, CSng((k_ir - k_sl) / 2 + hwat * hskv))
				If Option3.Checked Then
					' BoreholeGrid.Col is 1 here, so the label turns the depth back into an
					' elevation from the top. Option5 subtracts Text1 as on the left scale.
					Graf.DrawString("Подошва                  " & Format(Val(BoreholeGrid.Text) - hwat / 1000, "0.0##"), Shrift, Brushes.Black, 10, CInt((k_ir - k_sl) / 2 + hwat * hskv) - 10)
				End If
				If Option5.Checked Then
					Graf.DrawString("Подошва                  " & Format(Val(BoreholeGrid.Text) - hwat / 1000 - Val(Text1.Text), "0.0##"), Shrift, Brushes.Black, 10, CInt((k_ir - k_sl) / 2 + hwat * hskv) - 10)
				End If
			End If
			If hwat < 0 Then
				Graf.DrawLine(_borderPen, 0, 20, k_reszr, 20)
				If Option3.Checked Then
					Graf.DrawString("Подошва                  " & Format(Val(BoreholeGrid.Text) - hwat / 1000, "0.0##"), Shrift, Brushes.Black, 10, 0)
				End If
				If Option5.Checked Then
					Graf.DrawString("Подошва                  " & Format(Val(BoreholeGrid.Text) - hwat / 1000 - Val(Text1.Text), "0.0##"), Shrift, Brushes.Black, 10, 0)
				End If
			End If

			Graf.DrawLine(_borderPen, 0, CSng((k_ir - k_sl) / 2 + hv_nitk * hskv), k_reszr, CSng((k_ir - k_sl) / 2 + hv_nitk * hskv))
			If Option3.Checked Then
				Graf.DrawString("Низ сваи                 " & Format(Val(BoreholeGrid.Text) - hv_nitk / 1000, "0.0##"), Shrift, Brushes.Black, 10, CInt((k_ir - k_sl) / 2 + hv_nitk * hskv) - 10)
			End If
			If Option5.Checked Then
				Graf.DrawString("Низ сваи                 " & Format(Val(BoreholeGrid.Text) - hv_nitk / 1000 - Val(Text1.Text), "0.0##"), Shrift, Brushes.Black, 10, CInt((k_ir - k_sl) / 2 + hv_nitk * hskv) - 10)
			End If

		End If

		' Restoring the saved cursors leaves the user's selected cells where they were before the
		' redraw.
		SoilGrid.Row = irow
		SoilGrid.Col = jcol
		BoreholeGrid.Row = irow0
		BoreholeGrid.Col = jcol0

		DrawingPanel.Image = Module2.BackgroundImage
	End Sub


	''' <summary>
	''' Replaces the first comma with a dot. Assigning Text7.Text raises this handler again, but it
	''' finds no comma and stops, so it does not loop.
	''' </summary>
	Private Sub Text7_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.TextChanged
		If Not IsLoaded Then Exit Sub
		Dim s3 As String
		Dim a As Short
		s3 = Text7.Text

		a = InStr(1, s3, ",", CompareMethod.Text)
		If a > 0 Then
			s3 = Strings.Left(s3, a - 1) & "." & Strings.Right(s3, Len(s3) - a)
			Text7.Text = s3
		End If
	End Sub

	''' <summary>
	''' Same comma handling as Text7_TextChanged, applied to Text9.
	''' </summary>
	Private Sub Text9_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text9.TextChanged
		If Not IsLoaded Then Exit Sub
		Dim s3 As String
		Dim a As Short
		s3 = Text9.Text

		a = InStr(1, s3, ",", CompareMethod.Text)
		If a > 0 Then
			s3 = Strings.Left(s3, a - 1) & "." & Strings.Right(s3, Len(s3) - a)
			Text9.Text = s3
		End If
	End Sub
End Class
