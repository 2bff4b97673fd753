' Checks pile spacing on the drawn pile plan, stripes two result grids, sets a Module1 flag from
' matches in the MS2 grid, and rescales load coefficients for added surface loads before writing a
' Russian-language report. drawline reads pile coordinates coorx1/coory1 and the diameter d from
' Text2(3), appends warnings to HelpText and overdraws offending pile pairs on Module2.Graf_.
' ustup reads forces from the Text2 array and the Module1 extra values. It passes each
' base-plus-extra pair through the shared fields _halfSpan, _lengthRatio and _crossRatio into
' naznach_k_dop, which must be called only after all three are set. The other two routines work on
' grids of the polez form.
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	Public WithEvents Check3 As System.Windows.Forms.CheckBox
	Public WithEvents Text13 As System.Windows.Forms.TextBox
	Public WithEvents Text8 As System.Windows.Forms.TextBox
	Public WithEvents Text6 As System.Windows.Forms.TextBox
	Public WithEvents Text5 As System.Windows.Forms.TextBox
	Public WithEvents Check4 As System.Windows.Forms.CheckBox

	''' <summary>
	''' Runs up to four independent spacing checks against d. Each failing check appends one line to
	''' HelpText, keeping existing text, and turns it red. It then redraws every offending pile pair
	''' in one pen colour and the _spacingStart to _spacingEnd segment in another. Checks are not
	''' exclusive: with isvsto = 1 and rfefwe unchecked, a spacing below 1.5d trips both the 1.5d
	''' and the 3d check.
	''' </summary>
	Private Sub drawline()
		Dim y2, y1, x2, x1, distance, deltaY, deltaX As Double
		Dim i, j As Short
		' The 10d maximum check applies only when Combo14 has index 5. The 0.000001 margin keeps
		' borderline values from warning: with d = 0.4, ddmr_max = 4.0000005 gives 3.9999995 > 4,
		' which is false, so no warning.
		If ddmr_max - 0.000001 > 10 * Val(Text2(3).Text) And Combo14.SelectedIndex = 5 Then
			HelpText.Text = HelpText.Text & "Расстояние между осями свай больше 10d ! = " & Format(ddmr_max, "0.000") & vbCrLf
			HelpText.BackColor = Color.Red
			_linePen.Color = ColorTranslator.FromOle(12583104)
			' Visits each unordered pair once, since i starts at j + 1; with iksvcoor of 0 or 1 no
			' pair is drawn, only the summary segment.
			For j = 1 To iksvcoor
				For i = j + 1 To iksvcoor
					deltaX = Math.Abs(coorx1(j) - coorx1(i))
					deltaY = Math.Abs(coory1(j) - coory1(i))
					distance = Math.Sqrt(deltaX ^ 2 + deltaY ^ 2)
					' Applies the summary test to this pair, so only pairs farther apart than 10d
					' are drawn.
					If distance - 0.000001 > 10 * Val(Text2(3).Text) Then
						x1 = coorx1(j)
						x2 = coorx1(i)
						y1 = coory1(j)
						y2 = coory1(i)
						' Plan to screen: shift by half the cap side, scale, then flip Y against
						' _canvasHeight, because screen Y grows downward.
						Module2.Graf_.DrawLine(_linePen, CInt((x1 + _capSideX / 2) * _drawScale), _canvasHeight - CInt((y1 + _capSideY / 2) * _drawScale), CInt((x2 + _capSideX / 2) * _drawScale), _canvasHeight - CInt((y2 + _capSideY / 2) * _drawScale))
					End If
				Next
			Next
			' The pen is left at this second colour, so each block sets the first colour again
			' before its pair loop.
			_linePen.Color = ColorTranslator.FromOle(16744703)
			Module2.Graf_.DrawLine(_linePen, CInt((_spacingStartX + _capSideX / 2) * _drawScale), _canvasHeight - CInt((_spacingStartY + _capSideY / 2) * _drawScale), CInt((_spacingEndX + _capSideX / 2) * _drawScale), _canvasHeight - CInt((_spacingEndY + _capSideY / 2) * _drawScale))
		End If
		' The 1.5d minimum applies to driven piles only when Module1.isvsto is 1 and rfefwe is
		' unchecked. Here the margin is added: with d = 0.4, 1.5d = 0.6, and an exact 0.6 spacing
		' gives 0.600001 < 0.6, which is false, so equality passes.
		If _pileAxisSpacing + 0.000001 < 1.5 * Val(Text2(3).Text) And DrivenPileItem.Checked And Module1.isvsto = 1 And Not rfefwe.Checked Then
			HelpText.Text = HelpText.Text & "Расстояние между осями свай меньше 1.5d ! = " & Format(_pileAxisSpacing, "0.000") & vbCrLf
			HelpText.BackColor = Color.Red
			_linePen.Color = ColorTranslator.FromOle(12583104)
			For j = 1 To iksvcoor
				For i = j + 1 To iksvcoor
					deltaX = Math.Abs(coorx1(j) - coorx1(i))
					deltaY = Math.Abs(coory1(j) - coory1(i))
					distance = Math.Sqrt(deltaX ^ 2 + deltaY ^ 2)
					If distance + 0.000001 < 1.5 * Val(Text2(3).Text) Then
						x1 = coorx1(j)
						x2 = coorx1(i)
						y1 = coory1(j)
						y2 = coory1(i)
						Module2.Graf_.DrawLine(_linePen, CInt((x1 + _capSideX / 2) * _drawScale), _canvasHeight - CInt((y1 + _capSideY / 2) * _drawScale), CInt((x2 + _capSideX / 2) * _drawScale), _canvasHeight - CInt((y2 + _capSideY / 2) * _drawScale))
					End If
				Next
			Next
			_linePen.Color = ColorTranslator.FromOle(16744703)
			Module2.Graf_.DrawLine(_linePen, CInt((_spacingStartX + _capSideX / 2) * _drawScale), _canvasHeight - CInt((_spacingStartY + _capSideY / 2) * _drawScale), CInt((_spacingEndX + _capSideX / 2) * _drawScale), _canvasHeight - CInt((_spacingEndY + _capSideY / 2) * _drawScale))
		End If
		' And binds tighter than Or, so this reads isvsto = 0, or isvsto = 1 with rfefwe
		' unchecked; both cases need DrivenPileItem checked.
		If _pileAxisSpacing + 0.000001 < 3 * Val(Text2(3).Text) And DrivenPileItem.Checked And (Module1.isvsto = 0 Or Module1.isvsto = 1 And Not rfefwe.Checked) Then
			HelpText.Text = HelpText.Text & "Расстояние между осями свай меньше 3d ! = " & Format(_pileAxisSpacing, "0.000") & vbCrLf
			HelpText.BackColor = Color.Red
			_linePen.Color = ColorTranslator.FromOle(12583104)
			For j = 1 To iksvcoor
				For i = j + 1 To iksvcoor
					deltaX = Math.Abs(coorx1(j) - coorx1(i))
					deltaY = Math.Abs(coory1(j) - coory1(i))
					distance = Math.Sqrt(deltaX ^ 2 + deltaY ^ 2)
					If distance + 0.000001 < 3 * Val(Text2(3).Text) Then
						x1 = coorx1(j)
						x2 = coorx1(i)
						y1 = coory1(j)
						y2 = coory1(i)
						Module2.Graf_.DrawLine(_linePen, CInt((x1 + _capSideX / 2) * _drawScale), _canvasHeight - CInt((y1 + _capSideY / 2) * _drawScale), CInt((x2 + _capSideX / 2) * _drawScale), _canvasHeight - CInt((y2 + _capSideY / 2) * _drawScale))
					End If
				Next
			Next
			_linePen.Color = ColorTranslator.FromOle(16744703)
			Module2.Graf_.DrawLine(_linePen, CInt((_spacingStartX + _capSideX / 2) * _drawScale), _canvasHeight - CInt((_spacingStartY + _capSideY / 2) * _drawScale), CInt((_spacingEndX + _capSideX / 2) * _drawScale), _canvasHeight - CInt((_spacingEndY + _capSideY / 2) * _drawScale))
		End If
		' For bored piles the clear gap (axis spacing minus d) must be at least 1, reported in
		' metres. Example: spacing 1.3 with d = 0.4 gives 0.9 + 0.000001 < 1, so the warning fires
		' showing 0.900.
		If _pileAxisSpacing - Val(Text2(3).Text) + 0.000001 < 1 And BoredPileItem.Checked Then
			HelpText.Text = HelpText.Text & "Расстояние между сваями в свету меньше 1м ! = " & Format(_pileAxisSpacing - Val(Text2(3).Text), "0.000") & vbCrLf
			HelpText.BackColor = Color.Red
			_linePen.Color = ColorTranslator.FromOle(12583104)
			For j = 1 To iksvcoor
				For i = j + 1 To iksvcoor
					deltaX = Math.Abs(coorx1(j) - coorx1(i))
					deltaY = Math.Abs(coory1(j) - coory1(i))
					distance = Math.Sqrt(deltaX ^ 2 + deltaY ^ 2)
					' The per-pair clear gap uses the same formula as the summary test.
					If distance - Val(Text2(3).Text) + 0.000001 < 1 Then
						x1 = coorx1(j)
						x2 = coorx1(i)
						y1 = coory1(j)
						y2 = coory1(i)
						Module2.Graf_.DrawLine(_linePen, CInt((x1 + _capSideX / 2) * _drawScale), _canvasHeight - CInt((y1 + _capSideY / 2) * _drawScale), CInt((x2 + _capSideX / 2) * _drawScale), _canvasHeight - CInt((y2 + _capSideY / 2) * _drawScale))
					End If
				Next
			Next
			_linePen.Color = ColorTranslator.FromOle(16744703)
			Module2.Graf_.DrawLine(_linePen, CInt((_spacingStartX + _capSideX / 2) * _drawScale), _canvasHeight - CInt((_spacingStartY + _capSideY / 2) * _drawScale), CInt((_spacingEndX + _capSideX / 2) * _drawScale), _canvasHeight - CInt((_spacingEndY + _capSideY / 2) * _drawScale))
		End If
	End Sub

	''' <summary>
	''' Stripes data rows of the polez grids MS4 and MS5 over columns 0 to 9, starting white at row
	''' 1 and alternating with a second colour; row 0 is skipped. The grid colours its current cell,
	''' so Row and Col are set before each CellBackColor write.
	''' </summary>
	Private Sub ms_color_ms4_5()
		Dim colIndex, rowIndex As Short
		Dim alternate As Short = 0
		For rowIndex = 1 To My.Forms.polez.MS4.Rows - 1
			My.Forms.polez.MS4.Row = rowIndex
			For colIndex = 0 To 9
				My.Forms.polez.MS4.Col = colIndex
				If alternate = 0 Then
					My.Forms.polez.MS4.CellBackColor = Color.White
				Else
					My.Forms.polez.MS4.CellBackColor = ColorTranslator.FromOle(16761087)
				End If
			Next
			If alternate = 0 Then
				alternate = 1
			Else
				alternate = 0
			End If
		Next
		' Reset so MS5 also starts with a white first row, whatever number of rows MS4 had.
		alternate = 0
		For rowIndex = 1 To My.Forms.polez.MS5.Rows - 1
			My.Forms.polez.MS5.Row = rowIndex
			For colIndex = 0 To 9
				My.Forms.polez.MS5.Col = colIndex
				If alternate = 0 Then
					My.Forms.polez.MS5.CellBackColor = Color.White
				Else
					My.Forms.polez.MS5.CellBackColor = ColorTranslator.FromOle(16761087)
				End If
			Next
			If alternate = 0 Then
				alternate = 1
			Else
				alternate = 0
			End If
		Next
	End Sub

	''' <summary>
	''' Sets Module1.idoppol to 1 when PileGrid's text appears twice in column 6 of MS2. It is also
	''' set when the first matching row has a value other than "0000" in column 7 or 8. Otherwise it
	''' stays 0, including when the grid has only its header row.
	''' </summary>
	Private Sub idoppol_()
		Module1.idoppol = 0
		If My.Forms.polez.MS2.Rows > 1 Then
			My.Forms.polez.MS2.Col = 6
			Dim rowIndex As Short
			Dim matchCount As Short = 0
			For rowIndex = 1 To My.Forms.polez.MS2.Rows - 1
				My.Forms.polez.MS2.Row = rowIndex
				If PileGrid.Text = My.Forms.polez.MS2.Text Then
					matchCount = matchCount + 1
					' A second match ends the scan at once, before that row's columns 7 and 8 are
					' read.
					If matchCount = 2 Then
						Module1.idoppol = 1
						Exit For
					End If
					My.Forms.polez.MS2.Col = 7
					If My.Forms.polez.MS2.Text <> "0000" Then
						Module1.idoppol = 1
						Exit For
					End If
					My.Forms.polez.MS2.Col = 8
					If My.Forms.polez.MS2.Text <> "0000" Then
						Module1.idoppol = 1
						Exit For
					End If
					' Restores the compared column; without it the following rows would be tested
					' against column 8.
					My.Forms.polez.MS2.Col = 6
				End If
			Next
		End If
	End Sub

	''' <summary>
	''' Returns a coefficient from _lengthRatio, _halfSpan and _crossRatio, which ustup sets just
	''' before each call. Same signs give _lengthRatio / _halfSpan, capped at 1. Opposite signs give
	''' 1 when _lengthRatio is larger in magnitude, and 0.0000001 otherwise. Example: base 100,
	''' coefficient 0.6 and extra 20 give 120, 80 and 40, so 0.667. With extra -150 they give -50,
	''' -90 and 40, and |-90| &gt; |40| returns 1.
	''' </summary>
	Private Function naznach_k_dop() As Single
		Dim factor As Single
		' Math.Sign returns 0 for zero, so a zero _lengthRatio lands here only when _crossRatio is
		' also zero. A zero _lengthRatio with nonzero _crossRatio takes the Else branch and yields
		' 0.0000001.
		If Math.Sign(_lengthRatio) = Math.Sign(_crossRatio) Then
			' Or does not short-circuit, so the division also runs when _halfSpan is 0. Single
			' division then yields Infinity or NaN rather than throwing, and the first operand
			' already makes the result 1.
			If _halfSpan = 0 Or Math.Abs(_lengthRatio / _halfSpan) > 1 Then
				factor = 1
			Else
				factor = _lengthRatio / _halfSpan
				' A zero quotient is replaced with 0.0000001, so this branch never returns exactly
				' 0.
				If factor = 0 Then factor = 0.0000001F
			End If
		Else
			If Math.Abs(_lengthRatio) > Math.Abs(_crossRatio) Then
				factor = 1
			Else
				factor = 0.0000001F
			End If
		End If
		Return factor
	End Function

	''' <summary>
	''' Syncs polez.Check6 with Check1 and KrkfIndex, then clears polez.Text13 and s_pol_uchet
	''' before polez_na runs. When any Module1 extra load is nonzero it rescales the five
	''' coefficients. If Check1 is also checked with KrkfIndex 0, it rebuilds the report text in
	''' polez.Text13.
	''' </summary>
	Private Sub ustup()
		' Starts as Nothing; the & operator treats Nothing as an empty string, so the first append
		' needs no initialisation.
		Dim report As String = Nothing
		If Check1.CheckState = CheckState.Checked And Module1.KrkfIndex = 0 Then
			My.Forms.polez.Check6.CheckState = CheckState.Checked
		Else
			My.Forms.polez.Check6.CheckState = CheckState.Unchecked
		End If
		My.Forms.polez.Text13.Text = ""
		s_pol_uchet = ""
		' Runs after both clears, so whatever polez.Text13 and s_pol_uchet hold when read further
		' down is what remains after this call.
		polez_na()
		If Module1.fndop <> 0 Or Module1.ExtraFqa <> 0 Or Module1.ExtraFqb <> 0 Or Module1.fmadop <> 0 Or Module1.ExtraFmb <> 0 Then
			' Coefficients start from Text2(35) to Text2(39), in the order N, Ma, Mb, Ta, Tb. They
			' stay unadjusted when ipoisk1 is neither 0 nor 1.
			_coefficientN = CSng(Val(Text2(35).Text))
			_coefficientMa = CSng(Val(Text2(36).Text))
			_coefficientMb = CSng(Val(Text2(37).Text))
			_coefficientTa = CSng(Val(Text2(38).Text))
			_coefficientTb = CSng(Val(Text2(39).Text))
			' Each nonzero extra is paired with its base: fndop with Text2(1), fmadop with
			' Text2(2), ExtraFmb with Text2(7), ExtraFqa with Text2(8) and ExtraFqb with Text2(9).
			' The three fields are set in this order because _crossRatio uses the other two, and
			' naznach_k_dop reads all three.
			If ipoisk1 = 1 Then
				If Module1.fndop <> 0 Then
					_halfSpan = CSng(Val(Text2(1).Text) + Module1.fndop)
					_lengthRatio = CSng(Val(Text2(1).Text) * _coefficientN + Module1.fndop)
					_crossRatio = _halfSpan - _lengthRatio
					_coefficientN = naznach_k_dop()
				End If
				If Module1.fmadop <> 0 Then
					_halfSpan = CSng(Val(Text2(2).Text) + Module1.fmadop)
					_lengthRatio = CSng(Val(Text2(2).Text) * _coefficientMa + Module1.fmadop)
					_crossRatio = _halfSpan - _lengthRatio
					_coefficientMa = naznach_k_dop()
				End If
				If Module1.ExtraFmb <> 0 Then
					_halfSpan = CSng(Val(Text2(7).Text) + Module1.ExtraFmb)
					_lengthRatio = CSng(Val(Text2(7).Text) * _coefficientMb + Module1.ExtraFmb)
					_crossRatio = _halfSpan - _lengthRatio
					_coefficientMb = naznach_k_dop()
				End If
				If Module1.ExtraFqa <> 0 Then
					_halfSpan = CSng(Val(Text2(8).Text) + Module1.ExtraFqa)
					_lengthRatio = CSng(Val(Text2(8).Text) * _coefficientTa + Module1.ExtraFqa)
					_crossRatio = _halfSpan - _lengthRatio
					_coefficientTa = naznach_k_dop()
				End If
				If Module1.ExtraFqb <> 0 Then
					_halfSpan = CSng(Val(Text2(9).Text) + Module1.ExtraFqb)
					_lengthRatio = CSng(Val(Text2(9).Text) * _coefficientTb + Module1.ExtraFqb)
					_crossRatio = _halfSpan - _lengthRatio
					_coefficientTb = naznach_k_dop()
				End If
			End If
			' For ipoisk1 = 0 the coefficients are reread from Text2(40) to Text2(44), replacing
			' the earlier values, and the bases come from Text2(14) to Text2(18).
			If ipoisk1 = 0 Then
				_coefficientN = CSng(Val(Text2(40).Text))
				_coefficientMa = CSng(Val(Text2(41).Text))
				_coefficientMb = CSng(Val(Text2(42).Text))
				_coefficientTa = CSng(Val(Text2(43).Text))
				_coefficientTb = CSng(Val(Text2(44).Text))
				If Module1.fndop <> 0 Then
					_halfSpan = CSng(Val(Text2(14).Text) + Module1.fndop)
					_lengthRatio = CSng(Val(Text2(14).Text) * _coefficientN + Module1.fndop)
					_crossRatio = _halfSpan - _lengthRatio
					_coefficientN = naznach_k_dop()
				End If
				If Module1.fmadop <> 0 Then
					_halfSpan = CSng(Val(Text2(15).Text) + Module1.fmadop)
					_lengthRatio = CSng(Val(Text2(15).Text) * _coefficientMa + Module1.fmadop)
					_crossRatio = _halfSpan - _lengthRatio
					_coefficientMa = naznach_k_dop()
				End If
				If Module1.ExtraFmb <> 0 Then
					_halfSpan = CSng(Val(Text2(16).Text) + Module1.ExtraFmb)
					_lengthRatio = CSng(Val(Text2(16).Text) * _coefficientMb + Module1.ExtraFmb)
					_crossRatio = _halfSpan - _lengthRatio
					_coefficientMb = naznach_k_dop()
				End If
				If Module1.ExtraFqa <> 0 Then
					_halfSpan = CSng(Val(Text2(17).Text) + Module1.ExtraFqa)
					_lengthRatio = CSng(Val(Text2(17).Text) * _coefficientTa + Module1.ExtraFqa)
					_crossRatio = _halfSpan - _lengthRatio
					_coefficientTa = naznach_k_dop()
				End If
				If Module1.ExtraFqb <> 0 Then
					_halfSpan = CSng(Val(Text2(18).Text) + Module1.ExtraFqb)
					_lengthRatio = CSng(Val(Text2(18).Text) * _coefficientTb + Module1.ExtraFqb)
					_crossRatio = _halfSpan - _lengthRatio
					_coefficientTb = naznach_k_dop()
				End If
			End If
			' This repeats the condition that checked polez.Check6 above, so the report is built
			' only when that box was set.
			If Check1.CheckState = CheckState.Checked And Module1.KrkfIndex = 0 Then
				If My.Forms.polez.ToolStripButton1.Checked Or My.Forms.polez.ToolStripButton2.Checked Or My.Forms.polez.ToolStripButton3.Checked Or My.Forms.polez.ToolStripButton4.Checked Then
					' Figure captions and the legend are skipped when Text2(31) is 0 and polez
					' Option2 is checked.
					If Not (Val(Text2(31).Text) = 0 And My.Forms.polez.Option2.Checked) Then
						report = report & vbCrLf & "Рисунок. Схема полезных нагрузок на поверхности" & vbCrLf & vbCrLf & vbCrLf
						If My.Forms.polez.Check1.CheckState = CheckState.Checked Or My.Forms.polez.Check2.CheckState = CheckState.Checked Or My.Forms.polez.Check3.CheckState = CheckState.Checked Or My.Forms.polez.Check4.CheckState = CheckState.Checked Then
							report = report & "Легенда :" & vbCrLf & vbCrLf & vbCrLf
							If My.Forms.polez.Check1.CheckState = CheckState.Checked Then
								report = report & "da = " & My.Forms.polez.Text7.Text & "мм" & vbCrLf
								report = report & "A = " & My.Forms.polez.Text8.Text & "мм" & vbCrLf
							End If
							If My.Forms.polez.Check2.CheckState = CheckState.Checked Then
								report = report & "db = " & My.Forms.polez.Text3.Text & "мм" & vbCrLf
								report = report & "B = " & My.Forms.polez.Text4.Text & "мм" & vbCrLf
							End If
							If My.Forms.polez.Check3.CheckState = CheckState.Checked Then
								report = report & "da = " & My.Forms.polez.Text5.Text & "мм" & vbCrLf
								report = report & "A = " & My.Forms.polez.Text6.Text & "мм" & vbCrLf
							End If
							If My.Forms.polez.Check4.CheckState = CheckState.Checked Then
								report = report & "db = " & My.Forms.polez.Text1.Text & "мм" & vbCrLf
								report = report & "B = " & My.Forms.polez.Text2.Text & "мм" & vbCrLf
							End If
						End If
						report = report & vbCrLf & "Рисунок. Схема нагрузок на уступы от полезной на поверхности" & vbCrLf & vbCrLf & vbCrLf
						report = report & Module1.SotPol & vbCrLf
					End If
				End If
				' The earlier text of polez.Text13 is embedded here, after the figure section,
				' before the box is overwritten at the end.
				report = report & My.Forms.polez.Text13.Text
				report = report & vbCrLf & vbCrLf & "Рисунок. Схема нагрузок на уступы ростверка" & vbCrLf & vbCrLf & vbCrLf
				report = report & "Легенда:" & vbCrLf & vbCrLf & vbCrLf
				report = report & "Таблица. Нагрузки на уступы ростверка" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
				report = report & "Таблица. Дополнительные нагрузки на ростверк, приведенные к осям симметрии подошвы в уровне подошвы" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
				If s_pol_uchet <> "" Then report = report & "Заданные полезные нагрузки " & s_pol_uchet & " в данном загружении не учитываются." & vbCrLf & vbCrLf
				report = report & "Корректирем расчетные нагрузки для расчета размеров ростверка и свайного куста:" & vbCrLf
				' The report lists only N, Mx and My with their coefficients; the Ta and Tb
				' results computed above are not written. The Else branch covers every ipoisk1
				' other than 1 and reads its bases from Text2(14) to Text2(16).
				If ipoisk1 = 1 Then
					If Module1.fndop <> 0 Then
						report = report & "Вертикальная сила N = " & Format(Module1.fndop, "0.000") & "+ N =" & Format(Val(Text2(1).Text) + Module1.fndop, "0.000") & "т" & vbCrLf
						report = report & "Коэффициент длительной части Kn = " & Format(_coefficientN, "0.00") & vbCrLf
					End If
					If Module1.fmadop <> 0 Then
						' When CombinedModeItem is unchecked, the extra moment is shown between
						' bars; the printed total is the plain signed sum either way.
						If Not CombinedModeItem.Checked Then
							report = report & "Момент Мx = Мx+|" & Format(Module1.fmadop, "0.000") & "| =" & Format(Val(Text2(2).Text) + Module1.fmadop, "0.000") & "тм" & vbCrLf
						Else
							report = report & "Момент Мx = Мx+" & Format(Module1.fmadop, "0.000") & " =" & Format(Val(Text2(2).Text) + Module1.fmadop, "0.000") & "тм" & vbCrLf
						End If
						report = report & "Коэффициент длительной части Kma = " & Format(_coefficientMa, "0.00") & vbCrLf
					End If
					If Module1.ExtraFmb <> 0 Then
						If Not CombinedModeItem.Checked Then
							report = report & "Момент Мy = Мy+|" & Format(Module1.ExtraFmb, "0.000") & "| =" & Format(Val(Text2(7).Text) + Module1.ExtraFmb, "0.000") & "тм" & vbCrLf
						Else
							report = report & "Момент Мy = Мy+" & Format(Module1.ExtraFmb, "0.000") & " =" & Format(Val(Text2(7).Text) + Module1.ExtraFmb, "0.000") & "тм" & vbCrLf
						End If
						report = report & "Коэффициент длительной части Kmb = " & Format(_coefficientMb, "0.00") & vbCrLf
					End If
				Else
					If Module1.fndop <> 0 Then
						report = report & "Вертикальная сила N = " & Format(Module1.fndop, "0.000") & "+ N =" & Format(Val(Text2(14).Text) + Module1.fndop, "0.000") & "т" & vbCrLf
						report = report & "Коэффициент длительной части Kn = " & Format(_coefficientN, "0.00") & vbCrLf
					End If
					If Module1.fmadop <> 0 Then
						If Not CombinedModeItem.Checked Then
							report = report & "Момент Мx = Мx+|" & Format(Module1.fmadop, "0.000") & "| =" & Format(Val(Text2(15).Text) + Module1.fmadop, "0.000") & "тм" & vbCrLf
						Else
							report = report & "Момент Мx = Мx+" & Format(Module1.fmadop, "0.000") & " =" & Format(Val(Text2(15).Text) + Module1.fmadop, "0.000") & "тм" & vbCrLf
						End If
						report = report & "Коэффициент длительной части Kma = " & Format(_coefficientMa, "0.00") & vbCrLf
					End If
					If Module1.ExtraFmb <> 0 Then
						If Not CombinedModeItem.Checked Then
							report = report & "Момент Мy = Мy+|" & Format(Module1.ExtraFmb, "0.000") & "| =" & Format(Val(Text2(16).Text) + Module1.ExtraFmb, "0.000") & "тм" & vbCrLf
						Else
							report = report & "Момент Мy = Мy+" & Format(Module1.ExtraFmb, "0.000") & " =" & Format(Val(Text2(16).Text) + Module1.ExtraFmb, "0.000") & "тм" & vbCrLf
						End If
						report = report & "Коэффициент длительной части Kmb = " & Format(_coefficientMb, "0.00") & vbCrLf
					End If
				End If
				' The subcolumn table caption is added only when MS5 has more than four rows.
				If My.Forms.polez.MS5.Rows > 4 Then report = report & vbCrLf & "Таблица. Дополнительные нагрузки на подколонник (для расчета самого подколонника), приведенные к осям симметрии подколонника в уровне низа подколонника" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
				report = report & vbCrLf & vbCrLf
				' Replaces the box content with the full report, which already contains the box's
				' earlier text.
				My.Forms.polez.Text13.Text = report
			End If
		End If
	End Sub

End Class
