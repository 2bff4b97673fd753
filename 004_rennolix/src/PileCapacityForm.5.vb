' Plots pile capacity against pile length for the borehole chosen in Combo9, and shows capacities
' reduced for a pile group. Command12_Click switches between the normal layout and a graph layout.
' When it enters the graph layout, it steps the length down the pile, calls Command1_Click at each
' step with irasfd set to 2, and reads four results back from Text2(1), Text2(0), Text2(6) and
' Text2(7). Command13_Click runs Command1_Click once and divides the same four results by
' reliability factors chosen from the pile count. Both depend on shared state such as _designLoad,
' _requestedLoad, irasfd and the grid cursors on BoreholeForm; Command12_Click saves those cursors
' and puts them back. Command2, Command3 and Command4 only show explanatory messages.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support
Partial Friend Class PileCapacityForm
	Inherits System.Windows.Forms.Form
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents _Option7_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame10 As System.Windows.Forms.GroupBox
	Public WithEvents Combo9 As System.Windows.Forms.ComboBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Command12 As System.Windows.Forms.Button
	Public WithEvents Check12 As System.Windows.Forms.CheckBox
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	''' <summary>
	''' Indexed text boxes shared with Command1_Click: entries 1, 0, 6 and 7 receive its four
	''' capacity results, entry 48 is read as a length added to BoreholeForm.Text1, and entry 2
	''' holds an optional manual compression factor.
	''' </summary>
	Public WithEvents Text2 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents TextBox1 As System.Windows.Forms.TextBox
	Public WithEvents Label29 As System.Windows.Forms.Label

	''' <summary>
	''' When picbox1 is hidden, this handler widens the frames and builds the chart. Otherwise, and
	''' after any abort or error, control reaches label 1, which restores the fixed twip layout.
	''' irasfd is reset to 0 on each normal exit.
	''' </summary>
	Private Sub Command12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command12.Click
		Dim font1 As New Font("Arial", 7, FontStyle.Regular)
		Dim font2 As New Font("Arial", 7, FontStyle.Bold)
		Dim ustim As Short = 500
		Dim ust As String

		' Any runtime error shows a message and resumes at label 1, so the layout is put back.
		' This includes an entered step too large for a Short.
		On Error GoTo 567
		If picbox1.Visible = False Then
			'===========================
			HelpTextBox.Top = VB6.TwipsToPixelsY(4830)
			HelpTextBox.Height = VB6.TwipsToPixelsY(2670)
			Frame2.Visible = False
			Frame8.Left = Frame2.Left
			Frame8.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Frame8.Width) + 2880)
			Frame10.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Frame8.Width) + 2880)
			Frame10.Left = Frame2.Left
			picbox1.Width = Frame8.Width - 25
			Check11.Visible = False
			Check12.Visible = False
			Command12.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Command12.Left) + 2880)
			HelpTextBox.Visible = False
			Label29.Visible = True
			'=============================================================================
			Dim z As Single
			Dim x_p, k_x As Single
			Dim xmn, ymn, xmx, ymx As Single
			Dim i As Short
			Dim hh, ypx, xpx As Single
			Dim no, no1, nn1, mo1, nor, gop As Integer
			Dim no9, no10, no11, no12 As Integer
			Dim sk, dl As Single
			Dim sumd As Integer
			'===========================
			Dim g As System.Drawing.Graphics
			Dim bmp As System.Drawing.Bitmap
			bmp = New System.Drawing.Bitmap(picbox1.ClientRectangle.Width, picbox1.ClientRectangle.Height)
			g = System.Drawing.Graphics.FromImage(bmp)
			g.Clear(Color.White)
			'===========================
			Dim p1, p2, p3, p4, p5, p6 As Short

			' The grid cursors are saved because the code below moves them to read cells. The
			' abort path at label 5, the zero-result check and the normal end all write them back.
			p1 = BoreholeForm.SoilGrid.Row
			p2 = BoreholeForm.SoilGrid.Col
			p3 = BoreholeForm.BoreholeGrid.Row
			p4 = BoreholeForm.BoreholeGrid.Col

			BoreholeForm.BoreholeGrid.Row = Combo9.SelectedIndex + 1
			' Selecting the grid's last row skips plotting: label 5 restores the cursors and
			' returns to the normal layout.
			If BoreholeForm.BoreholeGrid.Row = BoreholeForm.BoreholeGrid.Rows - 1 Then GoTo 5
			'=============================================================================
			xmx = picbox1.ClientRectangle.Width : ymx = picbox1.ClientRectangle.Height
			' The plot area is 90% of the width by 85% of the height, centred, with its origin at
			' the top-left margin. Depth grows downward and force grows to the right. Example: a
			' width of 500 px gives nn1 = 450 and a 25 px left margin.
			no1 = xmx : no = ymx
			nn1 = CInt(no1 * 0.9)
			mo1 = CInt(no * 0.85)
			_graphPen.DashStyle = Drawing2D.DashStyle.Solid
			_graphPen.Width = 2
			_graphPen.Color = Color.Black
			g.DrawLine(_graphPen, CInt((no1 - nn1) / 2), CInt((no - mo1) / 2), CInt((no1 - nn1) / 2), CInt((no - mo1) / 2) + mo1)
			g.DrawLine(_graphPen, CInt((no1 - nn1) / 2), CInt((no - mo1) / 2), CInt((no1 - nn1) / 2) + nn1, CInt((no - mo1) / 2))

			g.DrawString("L (мм)", font1, Brushes.Black, 5, CInt((no - mo1) / 2) + mo1 + 5)
			g.DrawString("F (т)", font1, Brushes.Black, CInt((no1 - nn1) / 2) + nn1, CInt((no - mo1) / 2) + 5)
			'================================
			_graphPen.Width = 1
			'================================
			Call priss()
			'===================
			Dim d As Single
			Dim l, skv As Single
			Dim ee As Single

			sumd = 0
			d = Val(_hrText)
			l = Val(Text2(48).Text)
			BoreholeForm.BoreholeGrid.Col = 1
			skv = Val(BoreholeForm.BoreholeGrid.Text)
			' The levels work out as follows. d becomes the upper level (Text1 + length −
			' _hrText), l the lower level d − _designLoad, and ee the plotted length in mm, which
			' is 1000·_designLoad before trimming. Example: Text1 = 100, length 0, _hrText = 2 and
			' _designLoad = 10 give d = 98, l = 88 and ee = 10000.
			ee = _designLoad
			ee = Val(BoreholeForm.Text1.Text) + l - d - ee
			d = Val(BoreholeForm.Text1.Text) + l - d
			l = ee
			ee = 1000 * (d - ee)
			' Any part above the borehole level skv is cut from the plotted span. Its height is
			' kept in Text10 and n_skvaj_Text10_Text, and later offsets the first computed length.
			' With skv = 97 in the example, ee becomes 9000 and the offset is 1.
			If d > skv Then
				ee = ee - (d - skv) * 1000
				BoreholeForm.Text10.Text = Str(d - skv)
				n_skvaj_Text10_Text = Val(BoreholeForm.Text10.Text)
			Else
				BoreholeForm.Text10.Text = "0"
				n_skvaj_Text10_Text = 0
			End If

			' A non-positive span means the pile lies wholly above the borehole level. Label 5
			' inside this block is also the shared abort target that restores the grid cursors and
			' leaves through label 1.
			If ee <= 0 Then
				MsgBox("Свая за пределами грунтового массива.", MsgBoxStyle.Critical, "График")
5:
				BoreholeForm.SoilGrid.Row = p1
				BoreholeForm.SoilGrid.Col = p2
				BoreholeForm.BoreholeGrid.Row = p3
				BoreholeForm.BoreholeGrid.Col = p4
				GoTo 1
			End If
2:
			' Cancel or a non-numeric answer gives Val = 0 and aborts. A step that is negative or
			' longer than the span repeats the prompt.
			ust = VB.InputBox("Задайте шаг (не менее 100мм) в милиметрах по длине сваи:", "График", "500")
			If Val(ust) = 0 Then GoTo 5
			ustim = Val(ust)
			If ustim <= 0 Or ustim > ee Then GoTo 2
			'===================
			dl = mo1 / ee
			_graphPen.Width = 2
			' Ticks are drawn every ustim mm. When the next step would pass the span end, i is set
			' to ee and the tick is drawn again through label 3, so the span end gets a label too.
			' Example: ee = 9000 with step 2000 gives ticks at 2000, 4000, 6000, 8000 and 9000.
			For i = ustim To CShort(ee) Step ustim
3:
				g.DrawLine(_graphPen, CInt((no1 - nn1) / 2) - 2, CInt((no - mo1) / 2 + (i * dl)), CInt((no1 - nn1) / 2) + 2, CInt((no - mo1) / 2 + (i * dl)))
				g.DrawString(Format(i, "0"), font1, Brushes.Black, 2, (no - mo1) / 2 + (i * dl) - 10)
				If i + ustim > CShort(ee) And i < CShort(ee) Then
					i = ee
					GoTo 3
				End If
			Next i

			sumd = 0
			no9 = 0

			'========================
			_graphPen.DashStyle = Drawing2D.DashStyle.Dot
			_graphPen.Width = 1

			' LskvTable(row,1) is the layer count. Column i+31 holds the layer thickness in mm,
			' and column i+1 the SoilGrid row with the layer name. sumd accumulates depth below skv.
			For i = 1 To LskvTable(BoreholeForm.BoreholeGrid.Row, 1)
				sumd = sumd + LskvTable(BoreholeForm.BoreholeGrid.Row, i + 31)
				' A layer boundary at level skv − sumd/1000 is drawn only when it lies strictly
				' inside the span from l to l + ee/1000. no9 is its distance in mm below the span
				' top. Example: skv = 97, l = 88, ee = 9000 and sumd = 3000 give a boundary at 94
				' and no9 = 3000.
				If (skv - (sumd / 1000) < l + (ee / 1000) And skv - (sumd / 1000) > l) Then
					no9 = (l * 1000 + ee - (skv * 1000 - sumd)) 'mm!
					g.DrawLine(_graphPen, CInt((no1 - nn1) / 2) + 4, CInt((no - mo1) / 2 + (no9 * dl)), CInt((no1 - nn1) / 2 + nn1), CInt((no - mo1) / 2 + (no9 * dl)))

					BoreholeForm.SoilGrid.Col = 1
					BoreholeForm.SoilGrid.Row = LskvTable(BoreholeForm.BoreholeGrid.Row, i + 1)
					g.DrawString(" " & BoreholeForm.SoilGrid.Text, font1, Brushes.Black, (no1 - nn1) / 2 + 5, (no - mo1) / 2 + (no9 * dl) - 15)
					'=============
					If i + 1 <= LskvTable(BoreholeForm.BoreholeGrid.Row, 1) Then
						If skv - (sumd + LskvTable(BoreholeForm.BoreholeGrid.Row, i + 31 + 1)) / 1000 < l Then
							BoreholeForm.SoilGrid.Col = 1
							BoreholeForm.SoilGrid.Row = LskvTable(BoreholeForm.BoreholeGrid.Row, i + 2)
							g.DrawString(" " & BoreholeForm.SoilGrid.Text, font1, Brushes.Black, (no1 - nn1) / 2 + 5, (no - mo1) / 2 + (no9 * dl) + 5)
						End If
					End If
					'=============
				End If
			Next i
			'=========================================================================================
			_graphPen.DashStyle = Drawing2D.DashStyle.Solid
			' _isDrawGrid stays True while Command1_Click is driven repeatedly below, and is
			' cleared before the final recompute.
			_isDrawGrid = True
			'--------------------------------------
			LoadProgress.Minimum = 0 : LoadProgress.Value = 0
			LoadProgress.Maximum = _designLoad * 10
			LoadProgress.Minimum = (ustim / 1000) + n_skvaj_Text10_Text * 10
			LoadProgress.Visible = True

			' The arrays have one slot per step of the full length, plus spare slots for the final
			' shorter step.
			sumd = 0 : sumd = (_designLoad * 1000) / ustim
			Dim g1(sumd + 3) As Single, g2(sumd + 3) As Single
			Dim g3(sumd + 3) As Single, g4(sumd + 3) As Single
			Dim nnk As Single
			nnk = _designLoad
			i = -1 : sumd = 0
			' Lengths run in steps of ustim/1000, from the first step past the offset up to the
			' full length nnk. Label 34 lets the last, shorter step be computed exactly at nnk.
			' _designLoad is overwritten with the Text10 offset inside the loop and restored from
			' nnk once the results prove non-zero.
			For sk = ustim / 1000 + n_skvaj_Text10_Text To Val(nnk) Step ustim / 1000
				LoadProgress.Value = (sk * 10)
34:
				_designLoad = Val(BoreholeForm.Text10.Text)
				LoadProgress.Refresh()
				i = i + 1
				'--------------------------------------
				irasfd = 2
				_requestedLoad = sk
				' The result boxes are cleared before each call, so a step for which
				' Command1_Click writes nothing reads as 0 instead of repeating the previous
				' value.
				Text2(1).Text = ""
				Text2(6).Text = ""
				Text2(0).Text = ""
				Text2(7).Text = ""
				Command1_Click(Command1, New System.EventArgs())
				'--------------------------------------
				g1(i) = Val(Text2(1).Text)
				g2(i) = Val(Text2(0).Text)
				g3(i) = Val(Text2(6).Text)
				g4(i) = Val(Text2(7).Text)
				' sumd tracks the largest of the four results over all lengths, and that value
				' sets the scale of the force axis.
				If sumd < Val(Text2(1).Text) Then sumd = Val(Text2(1).Text)
				If sumd < Val(Text2(0).Text) Then sumd = Val(Text2(0).Text)
				If sumd < Val(Text2(6).Text) Then sumd = Val(Text2(6).Text)
				If sumd < Val(Text2(7).Text) Then sumd = Val(Text2(7).Text)

				If Math.Abs(sk - nnk) > 0.0001 And sk + ustim / 1000 > Val((nnk)) Then sk = nnk : GoTo 34
			Next sk
			'--------------------------------------
			If sumd <= 0 Then
				MsgBox("Получены нулевые значения несущей способности.", MsgBoxStyle.Critical, "График")
				BoreholeForm.SoilGrid.Row = p1
				BoreholeForm.SoilGrid.Col = p2
				BoreholeForm.BoreholeGrid.Row = p3
				BoreholeForm.BoreholeGrid.Col = p4
				GoTo 1
			End If
			' The maximum is rounded to tens and a margin of 10 is added. Example: 137 →
			' CInt(13.7) = 14 → 150. CInt rounds halves to even, so 125 gives 130.
			sumd = CInt(sumd / 10) * 10 + 10

			_designLoad = nnk
			Dim qq As Single

			' qq converts force into pixels. Ticks are drawn at each tenth of the scale along the
			' top axis.
			qq = nn1 / sumd

			For i = CShort(sumd / 10) To CShort(sumd) Step CShort(sumd / 10)
				g.DrawLine(_graphPen, CInt((no1 - nn1) / 2) + i * qq, CInt((no - mo1) / 2) - 2, CInt((no1 - nn1) / 2) + i * qq, CInt((no - mo1) / 2) + 2)
				g.DrawString(Format(i, "0"), font1, Brushes.Black, CInt((no1 - nn1) / 2) + i * qq, 20)
			Next i
			If _Option7_0.Checked = False Then g.DrawString("График на особое сочетание построен для указанных значений Q,eq и M,eq", font1, Brushes.Black, 150, 5)

			'----------------------------
			i = 0 : no11 = 0 : sumd = 0 : no12 = 0
			' This loop replays the same length sequence as the computing loop, so index i lines
			' up with g1–g4. The jump to label 344 again adds a final point at _designLoad.
			For sk = ustim / 1000 + n_skvaj_Text10_Text To _designLoad Step ustim / 1000
344:
				' no11 picks the curve: 1 is black from g1, 2 is blue from g2, 3 is dark orange
				' from g3 and 4 is red from g4. With _Option7_0 checked, only the first two are
				' drawn. no10 takes the previous point's value and no12 the next point's value.
				no11 = 1
				Do
					If no11 = 1 Then
						sumd = g1(i)
						_graphPen.Color = Color.Black
						If CInt(sk * 1000) <> CInt(_designLoad * 1000) Then no12 = g1(i + 1)
						If i > 0 Then no10 = g1(i - 1)
					End If
					If no11 = 2 Then
						sumd = g2(i)
						_graphPen.Color = Color.Blue
						If CInt(sk * 1000) <> CInt(_designLoad * 1000) Then no12 = g2(i + 1)
						If i > 0 Then no10 = g2(i - 1)
					End If
					'-----------------------
					If _Option7_0.Checked And no11 > 2 Then Exit Do
					If no11 = 3 Then
						sumd = g3(i)
						_graphPen.Color = Color.DarkOrange
						If CInt(sk * 1000) <> CInt(_designLoad * 1000) Then no12 = g3(i + 1)
						If i > 0 Then no10 = g3(i - 1)
					End If
					If no11 = 4 Then
						sumd = g4(i)
						_graphPen.Color = Color.Red
						If CInt(sk * 1000) <> CInt(_designLoad * 1000) Then no12 = g4(i + 1)
						If i > 0 Then no10 = g4(i - 1)
					End If
					_graphPen.Width = 2
					If sumd <> 0 Then
						' The vertical position is (sk − offset)·1000·dl, so the first length sits
						' one step below the axis and _designLoad lands at the bottom of the axis.
						' Zero results get no marker and no label.
						g.DrawEllipse(_graphPen, CInt((no1 - nn1) / 2) + sumd * qq - 1, CInt((no - mo1) / 2 + ((sk - n_skvaj_Text10_Text) * 1000 * dl)) - 1, 3, 3)
						_graphPen.Width = 1
						g.DrawString(Format(sumd, "0"), font1, Brushes.Black, CInt((no1 - nn1) / 2) + sumd * qq + 5, CInt((no - mo1) / 2 + ((sk - n_skvaj_Text10_Text) * 1000 * dl)) - 5)
						' Curve names are written only beside the point at the full length. The
						' check compares rounded millimetres.
						If CInt(sk * 1000) = CInt(_designLoad * 1000) Or (CInt(sk * 1000) = CInt(_designLoad * 1000) And no12 = 0 And sumd <> 0) Then
							If no11 = 1 Then g.DrawString("Fd", font2, Brushes.Black, CInt((no1 - nn1) / 2) + sumd * qq, CInt((no - mo1) / 2 + ((sk - n_skvaj_Text10_Text) * 1000 * dl)) + 10)
							If no11 = 2 Then g.DrawString("Fdu", font2, Brushes.Blue, CInt((no1 - nn1) / 2) + sumd * qq, CInt((no - mo1) / 2 + ((sk - n_skvaj_Text10_Text) * 1000 * dl)) + 10)
							If no11 = 3 Then g.DrawString("Fd(eq.)", font2, Brushes.DarkOrange, CInt((no1 - nn1) / 2) + sumd * qq - 20, CInt((no - mo1) / 2 + ((sk - n_skvaj_Text10_Text) * 1000 * dl)) + 10)
							If no11 = 4 Then g.DrawString("Fdu(eq.)", font2, Brushes.Red, CInt((no1 - nn1) / 2) + sumd * qq - 25, CInt((no - mo1) / 2 + ((sk - n_skvaj_Text10_Text) * 1000 * dl)) + 10)
						End If

					End If
					_graphPen.Width = 1
					If i > 0 And no10 > 0 Then
						' Joins this point to the previous one on the same curve. sk − (sk − hh)
						' is the previous length hh, and a zero previous value leaves a gap.
						g.DrawLine(_graphPen, CInt((no1 - nn1) / 2) + sumd * qq, CInt((no - mo1) / 2 + ((sk - n_skvaj_Text10_Text) * 1000 * dl)), CInt((no1 - nn1) / 2) + no10 * qq, CInt((no - mo1) / 2 + ((sk - (sk - hh) - n_skvaj_Text10_Text) * 1000 * dl)))
					End If

					no11 = no11 + 1
					If no11 > 4 Then Exit Do
				Loop
4:
				' hh keeps this length for the joining lines drawn on the next iteration.
				hh = sk
				i = i + 1
				If Math.Abs(sk - _designLoad) > 0.0001 And sk + ustim / 1000 > _designLoad Then sk = _designLoad : GoTo 344
			Next sk
			'----------------------------
			_isDrawGrid = False
			' A final recompute at the full length leaves the form showing results for the whole
			' pile after the chart is built.
			irasfd = 2
			_requestedLoad = _designLoad
			Command1_Click(Command1, New System.EventArgs())
			picbox1.Visible = True
			LoadProgress.Visible = False
			BoreholeForm.SoilGrid.Row = p1
			BoreholeForm.SoilGrid.Col = p2
			BoreholeForm.BoreholeGrid.Row = p3
			BoreholeForm.BoreholeGrid.Col = p4
			picbox1.Image = bmp
		Else
1:
			' Restores the normal layout at fixed twip positions. This point is reached from the
			' Else branch, from each GoTo 1 abort and from the error handler.
			HelpTextBox.Top = VB6.TwipsToPixelsY(255)
			HelpTextBox.Height = VB6.TwipsToPixelsY(7245)
			picbox1.Visible = False
			Label29.Visible = False
			Frame2.Visible = True
			Frame8.Left = VB6.TwipsToPixelsX(10530)
			picbox1.Width = VB6.TwipsToPixelsX(7035)
			Frame8.Width = VB6.TwipsToPixelsX(7320)
			Frame10.Width = VB6.TwipsToPixelsX(7320)
			Frame10.Left = VB6.TwipsToPixelsX(10530)

			Check11.Visible = True
			Check12.Visible = True
			Command12.Left = VB6.TwipsToPixelsX(5670)
			HelpTextBox.Visible = True
		End If
		irasfd = 0
		Exit Sub
567:
		MsgBox("Ошибка построения графика", MsgBoxStyle.Critical, "График")
		Resume 1

	End Sub

	''' <summary>
	''' Recomputes through Command1_Click with cleared result boxes, then divides the four results
	''' by reliability factors. The two branches are chosen by AltHelpMenuItem. They differ in
	''' message wording, and only the first lets PileCapGlobalItem force 1.4. yfnm and fd end at 1,
	''' so they leave the quotients unchanged.
	''' </summary>
	Private Sub Command13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command13.Click
		Dim yfnm, ygnm As Single
		Dim fd, fdu, eq As Single
		Dim gh As Single
		If AltHelpMenuItem.Checked = True Then
			Text2(1).Text = ""
			Text2(0).Text = ""
			Text2(6).Text = ""
			Text2(7).Text = ""
			Call Command1_Click(Command1, New System.EventArgs())

			' The factor comes from the pile count: 21 or more gives 1.4, 11–20 gives 1.55, 6–10
			' gives 1.65 and 1–5 gives 1.75. gh copies it before the compression-only overrides
			' below, so pull-out keeps the count-based value unless TextBox1 replaces it.
			If Val(PileCountItem.Text) >= 21 Then ygnm = 1.4
			If Val(PileCountItem.Text) >= 11 And Val(PileCountItem.Text) <= 20 Then ygnm = 1.55
			If Val(PileCountItem.Text) >= 6 And Val(PileCountItem.Text) <= 10 Then ygnm = 1.65
			If Val(PileCountItem.Text) >= 1 And Val(PileCountItem.Text) <= 5 Then ygnm = 1.75
			gh = ygnm

			If CompressionMenu.Checked Then
				If itsv <> 0 Then ygnm = 1.4
			End If

			If PileCapGlobalItem.Checked Then
				If itsv = 0 Then ygnm = 1.4
			End If

			' With Check1 cleared, non-zero entries in Text2(2) and TextBox1 replace the
			' compression and pull-out factors.
			If Check1.Checked = False Then
				If Val(Text2(2).Text) <> 0 Then ygnm = Val(Text2(2).Text)
				If Val(TextBox1.Text) <> 0 Then gh = Val(TextBox1.Text)
			End If
			yfnm = 1

			If MenuItem5.Checked Then fd = NynCoef1
			If MenuItem6.Checked Then fd = NynCoef2
			If MenuItem7.Checked Then fd = NynCoef3
			fd = 1


			' Each result is divided by its factor. Example: 12 piles give 1.55, so a compression
			' result of 31 is shown as 20.00.
			MsgBox("Итоговая допустимая нагрузка на сваю в кусте с учетом коэффициента Yc,g:" + vbCrLf + vbCrLf + "F(прижим) = " + Format(((Val(Text2(1).Text) * yfnm) / fd) / ygnm, "0.00#") + "т" + vbCrLf + _
			                "F(выдергивание) = " + Format(((Val(Text2(0).Text) * yfnm) / fd) / gh, "0.00#") + "т" + vbCrLf + _
			                    "F,eq(прижим) = " + Format(((Val(Text2(6).Text) * yfnm) / fd) / ygnm, "0.00#") + "т" + vbCrLf + _
			                    "F,eq(выдергивание) = " + Format(((Val(Text2(7).Text) * yfnm) / fd) / gh, "0.00#") + "т" + vbCrLf + vbCrLf + _
			                    "Коэффициент надежности Yc,g(прижим) = " + Format(ygnm, "0.00#") + vbCrLf + _
			                    "Коэффициент надежности Yc,g(выдергивание) = " + Format(gh, "0.00#"), MsgBoxStyle.Information, "В кусте")
		Else
			Text2(1).Text = ""
			Text2(0).Text = ""
			Text2(6).Text = ""
			Text2(7).Text = ""
			Call Command1_Click(Command1, New System.EventArgs())

			If Val(PileCountItem.Text) >= 21 Then ygnm = 1.4
			If Val(PileCountItem.Text) >= 11 And Val(PileCountItem.Text) <= 20 Then ygnm = 1.55
			If Val(PileCountItem.Text) >= 6 And Val(PileCountItem.Text) <= 10 Then ygnm = 1.65
			If Val(PileCountItem.Text) >= 1 And Val(PileCountItem.Text) <= 5 Then ygnm = 1.75
			gh = ygnm

			If CompressionMenu.Checked Then
				If itsv <> 0 Then ygnm = 1.4
			End If

			If Check1.Checked = False Then
				If Val(Text2(2).Text) <> 0 Then ygnm = Val(Text2(2).Text)
				If Val(TextBox1.Text) <> 0 Then gh = Val(TextBox1.Text)
			End If
			yfnm = 1
			fd = 1

			' Gives the same quotients as the other branch, without the yfnm and fd terms.
			MsgBox("Итоговая несущая способность по грунту сваи в кусте с учетом коэффициента надежности Yk:" + vbCrLf + vbCrLf + "F(прижим) = " + Format(Val(Text2(1).Text) / ygnm, "0.00#") + "т" + vbCrLf + _
			                "F(выдергивание) = " + Format(Val(Text2(0).Text) / gh, "0.00#") + "т" + vbCrLf + _
			                    "F,eq(прижим) = " + Format(Val(Text2(6).Text) / ygnm, "0.00#") + "т" + vbCrLf + _
			                    "F,eq(выдергивание) = " + Format(Val(Text2(7).Text) / gh, "0.00#") + "т" + vbCrLf + vbCrLf + _
			                    "Коэффициент надежности Yk(прижим) = " + Format(ygnm, "0.00#") + vbCrLf + _
			                    "Коэффициент надежности Yk(выдергивание) = " + Format(gh, "0.00#"), MsgBoxStyle.Information, "В кусте")
		End If
	End Sub

	''' <summary>
	''' Explains that when the setting is off, base stability is checked only for thrust structures
	''' and for the special (seismic) combination.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		MsgBox("При отключенной настройке расчет устойчивости основания выполняется только для распорных сооружений и на особое сочетание (сейсмика).", MsgBoxStyle.Information, "Параметры расчета")
	End Sub


	''' <summary>
	''' Describes what the calculation settings enable when a pile group is calculated or selected.
	''' </summary>
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		MsgBox("При включенной настройке при расчете (подборе) свайного куста программа производит расчет несущей способности сваи по грунту и устойчивости основания. Расчет устойчивости основания выполняется всегда на особые нагрузки и для распорных сооружений, для остальных случаев только при включенной выше настройке. Куст подбирается с учетом выполненных расчетов и проверок.", MsgBoxStyle.Information, "Параметры расчета")
	End Sub


	''' <summary>
	''' Explains that during a pile group calculation, the setting is switched on automatically for
	''' caps with piles in a single row.
	''' </summary>
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		MsgBox("При включенной настройке выполнения расчета по несущей способности сваи по грунту и устойчивости основания при расчете свайного куста настройка включается автоматически (при расчете куста) для ростверков со сваями в один ряд.", MsgBoxStyle.Information, "Тип сооружения")
	End Sub

End Class
