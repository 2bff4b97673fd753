' Builds output row by row for k0 = 1 to CkpIndex. With RevIndex 0 it appends LISP (command ...)
' text to _pendingCommands: circles and hatching from BxTable/ByTable, a contour with corner arcs,
' corner diagonals for layouts where a count is 5, and interior lines at pitches _shiftValueA and
' _shiftValueB. With RevIndex 1 it appends comma-separated "arm" records to ToRevString instead.
' In RevIndex 0, shape keys go through the Combo5 list: each is either matched to an existing item
' or given a new number from the Text1(16) counter, and the number is stored in CarTable2. Labels
' and GoTo decide which sections run, so the order of swaps, loop passes and jumps controls what
' is emitted. Form fields such as _drawWidth, _baseOffset and _quantityX are shared by every
' section, and some are changed late in a pass.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class MainForm2
	Inherits Form

	''' <summary>
	''' The routine takes no parameters; every input comes from form fields, tables and controls,
	''' and every result goes to _pendingCommands, ToRevString, Combo5, CarTable2 or the Text1(16)
	''' counter. The two Exit Sub checks inside the row loop leave without the closing
	''' karkas()/_fontSetting step and without the RevIndex 1 restore. In that case callers see
	''' whatever text was appended before the exit.
	''' </summary>
	Private Sub risog()
		' jj alternates between 0 and 1 so the interior loops skip every other position. ghk makes
		' the once-per-loop shape key and leader call happen only for the first line drawn. ikarn1
		' switches which CarTable2 slot, 6 or 7, receives the per-line count after a cross-match
		' in Combo5.
		Dim ikarn1, ghk, jrf, jjr, jj As Short
		Dim ktt, kps1 As Single
		' vsio and isog hold _columnX and CkpIndex while a RevIndex 1 run overrides them; both are
		' written back after the row loop ends.
		Dim vsio, isog As Short
		Dim qkp1, qkp2, qkp3, qkp4, mnpod, mnpodr1 As Integer
		' isogFlag becomes 1 only for rows whose code in sros(ipoi, 93) is 1 or 2. It makes the
		' second interior loop jump past its drawing and go straight to the counting step.
		Dim isogFlag As Short = 0
		Dim kp As Short
		Dim telg As String
		Dim ugol2, ugol As Single
		Dim isog0, btor As Short
		' jrt is Long, so the sum of the four contour sides plus 6·_quantityX can exceed 32767,
		' which a Short could not hold.
		Dim jrt As Long
		Dim ikp As Short
		Dim grt1 As String
		Dim dlinpal, isog1, kk As Short
		Dim bk1 As Single
		Dim k0 As Short
		Dim ugg As Integer
		' RevIndex 0 begins with risog1(). The RevIndex 1 setup below instead reads its sizes and
		' counts from Form1 controls and from other form fields.
		If RevIndex = 0 Then risog1()
		If RevIndex = 1 Then
			' The row count comes from the text of Form1._Command30_1 through Val. Non-numeric
			' text gives 0, and then the row loop does not run at all; the restore step at the end
			' still puts isog back.
			isog = CkpIndex
			CkpIndex = Val(Form1._Command30_1.Text)
			' Sizes typed into Form1 are multiplied by 1000, so an entry of 1.5 gives _drawWidth
			' 1500 and 0.8 gives _drawHeight 800.
			_drawWidth = Val(Form1._Text2_20.Text) * 1000
			_drawHeight = Val(Form1._Text2_21.Text) * 1000
			_quantityB = DbIndex
			_quantityA = DaIndex
			_keyIndexA = idak
			_keyIndexB = DbkIndex
			' _columnX is saved and forced to 0, so this mode never takes the swapped X/Y branches
			' or the obmen3() calls. The saved value is restored after the loop.
			vsio = _columnX
			_columnX = 0
		End If
		' Each pass handles one row k0 of the CfIndex tables. Most paths reach metka17 at the
		' bottom, while several Exit For statements end all remaining rows at once.
		For k0 = 1 To CkpIndex
			' _channelIndex restarts at 0 for each row, so the shape numbers recorded below fill
			' CarTable2(CfIndex, k0, …) from index 1 upward.
			ii_trans = k0
			_channelIndex = 0
			If RevIndex = 0 Then
				' When _columnX is 1 the PxTable and PyTable values trade places. The CarTable1
				' columns read below are swapped in the same way, so width, height, quantities and
				' counts all follow one orientation.
				If _columnX = 0 Then
					_drawWidth = PxTable(CfIndex, 1)
					_drawHeight = PyTable(CfIndex, 1)
				Else
					_drawWidth = PyTable(CfIndex, 1)
					_drawHeight = PxTable(CfIndex, 1)
				End If
			End If
			' WriteFootingPromptHeader(), vin2() and poiskm() run only in RevIndex 0. irty is 1
			' only for the duration of the poiskm() call and is cleared right after it.
			If RevIndex = 0 Then WriteFootingPromptHeader()
			If RevIndex = 0 Then vin2()
			itrp1 = k0
			irty = 1
			If RevIndex = 0 Then poiskm()
			irty = 0
			' Quantities come from CarTable1 columns 4 and 5 and are swapped for _columnX 1,
			' matching the PxTable/PyTable swap above.
			If RevIndex = 0 Then
				If _columnX = 0 Then
					_quantityB = CarTable1(CfIndex, k0, 5)
					_quantityA = CarTable1(CfIndex, k0, 4)
				Else
					_quantityA = CarTable1(CfIndex, k0, 5)
					_quantityB = CarTable1(CfIndex, k0, 4)
				End If
			End If
			' After poiskm_2() ipoi must index a row of sros. A value of -1 leaves the whole
			' routine at once in RevIndex 0.
			If RevIndex = 0 Then poiskm_2()
			If ipoi = -1 And RevIndex = 0 Then Exit Sub
			' The two characters at position 67 of sros(ipoi, 93) are read as a number. Codes 1
			' and 2 end the routine when irisg is 1; otherwise they send this row through the
			' isogFlag path further down.
			If (Val(Mid(sros(ipoi, 93), 67, 2)) = 1 Or Val(Mid(sros(ipoi, 93), 67, 2)) = 2) And irisg = 1 Then Exit Sub
			' _quantityX becomes the larger of the two quantities; for _quantityA 16 and
			' _quantityB 20 it is 20. It sets the contour offset and the short end-line lengths
			' used throughout the drawing.
			_quantityX = _quantityA
			If _quantityB > _quantityA Then _quantityX = _quantityB
			bk1 = Math.Abs(_quantityA - _quantityB) / 2
			'----***************---- Размер поля всего
			_baseOffset = Val(sros(ipoi, 60)) * 10
			' _baseOffset first takes sros column 60 times 10. A non-zero HomeMenuItem value
			' replaces it with that value plus half of _quantityX; for example, 40 with a
			' _quantityX of 16 gives 48.
			If Val(HomeMenuItem.Text) = 0 Then _baseOffset = _baseOffset Else _baseOffset = Val(HomeMenuItem.Text) + _quantityX / 2
			'---- Количество холостых отверстий по осям X Y
			If RevIndex = 0 Then
				' Counts come from CarTable1 columns 6 and 7, halved, and go to _keyIndexB and
				' _keyIndexA. They are swapped when _columnX is 1.
				If _columnX = 0 Then
					_keyIndexB = CarTable1(CfIndex, k0, 6) / 2
					_keyIndexA = CarTable1(CfIndex, k0, 7) / 2
				Else
					_keyIndexA = CarTable1(CfIndex, k0, 6) / 2
					_keyIndexB = CarTable1(CfIndex, k0, 7) / 2
				End If
				' A count of 0 or 1 is raised by 2, which keeps the (count − 1) divisor used
				' for the pitch at 1 or more. Both counts are checked and raised as needed.
				If _keyIndexA = 0 Or _keyIndexA = 1 Then
					_keyIndexA = _keyIndexA + 2
					If _keyIndexB = 0 Or _keyIndexB = 1 Then _keyIndexB = _keyIndexB + 2
				ElseIf _keyIndexB = 0 Or _keyIndexB = 1 Then
					_keyIndexB = _keyIndexB + 2
				Else
					' The pitch check runs only when both counts are already 2 or more. kps1 and
					' ktt are the spans from sros columns 43 and 42 (times 1000), less twice
					' _baseOffset, divided by (count − 1).
					If _columnX = 0 Then
						kps1 = (Val(sros(ipoi, 43)) * 1000 - _baseOffset * 2) / (_keyIndexA - 1)
						ktt = (Val(sros(ipoi, 42)) * 1000 - _baseOffset * 2) / (_keyIndexB - 1)
					Else
						kps1 = (Val(sros(ipoi, 42)) * 1000 - _baseOffset * 2) / (_keyIndexA - 1)
						ktt = (Val(sros(ipoi, 43)) * 1000 - _baseOffset * 2) / (_keyIndexB - 1)
					End If
					' If a pitch exceeds its CarTable1 limit (column 9 or 10) by more than
					' limit/(count + 2), that count grows by 2. Because of the ElseIf, at most one
					' count grows per row. Example: ktt 500, limit 300 and _keyIndexB 4 give 200 >
					' 50, so _keyIndexB becomes 6.
					If _columnX = 0 Then
						If ktt - CarTable1(CfIndex, k0, 9) > CarTable1(CfIndex, k0, 9) / (_keyIndexB + 2) Then
							_keyIndexB = _keyIndexB + 2
						ElseIf kps1 - CarTable1(CfIndex, k0, 10) > CarTable1(CfIndex, k0, 10) / (_keyIndexA + 2) Then
							_keyIndexA = _keyIndexA + 2
						End If
					Else
						If ktt - CarTable1(CfIndex, k0, 10) > CarTable1(CfIndex, k0, 10) / (_keyIndexB + 2) Then
							_keyIndexB = _keyIndexB + 2
						ElseIf kps1 - CarTable1(CfIndex, k0, 9) > CarTable1(CfIndex, k0, 9) / (_keyIndexA + 2) Then
							_keyIndexA = _keyIndexA + 2
						End If
					End If
				End If
				' The final pitches come from the drawing size, not the sros spans. With
				' _drawHeight 2000, _baseOffset 100 and _keyIndexA 5, _shiftValueB = 1800 / 4 =
				' 450. kps1 and ktt then take these pitches for every later test against 200.
				_shiftValueB = (_drawHeight - _baseOffset * 2) / (_keyIndexA - 1)
				_shiftValueA = (_drawWidth - _baseOffset * 2) / (_keyIndexB - 1)
				kps1 = _shiftValueB
				ktt = _shiftValueA
				' A zero pitch, for instance when _drawWidth equals 2·_baseOffset, ends the row
				' loop. karkas() and the _fontSetting copy still run after the loop.
				If _shiftValueB = 0 Or _shiftValueA = 0 Then Exit For
			End If
			' RevIndex 1 skips the circle, hatch, risshpor() and risst() text and resumes at the
			' _deltaPop choice.
			If RevIndex = 1 Then GoTo Metka21
			'Пишем картинку rsmrk
			If _columnX = 1 Then
				iobm = 1
				obmen3()
			End If
			' usselt4 and then a line-weight 0 command open this row's command text. Every command
			' appended anywhere in the routine ends with UkString.
			_pendingCommands = _pendingCommands & usselt4 & UkString
			'ФОРМИРОВАНИЕ текста финального файла _fontSetting - обрез по основанию
			_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & ")" & UkString
			' This loop runs once, with kk equal to k0. When it finishes kk holds k0 + 1, and that
			' is the value ii_trans1 receives before risshpor() is called.
			For kk = k0 To k0
				'болты
				For jj = 1 To 48
					i1_trans = jj
					ii_trans = k0
					umbii()
					If Val(_memoText) <> 0 Then
						If BxTable(CfIndex, kk, jj) = 33000 Then Exit For
						' Each entry produces three commands: a circle centred at half the field
						' plus the table offset, a zoom window from (0,0) to the unscaled field
						' size, and a hatch. With _drawWidth 1500, Bx 210 and VscValue 20, the
						' centre x is (750 + 210) / 20 = 48. Every drawn coordinate is divided by
						' VscValue and rounded to a whole number by Format "0".
						_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_circle" & Chr(34)
						_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth / 2 + BxTable(CfIndex, kk, jj)) / VscValue), "0") & ")"
						_pendingCommands = _pendingCommands & " (+ y1 " & Format((_drawHeight / 2 + ByTable(CfIndex, kk, jj)) / VscValue, "0") & "))"
						' The radius is _memoText / VscValue / 2. A _memoText of 24 at VscValue 20
						' gives 0.6, which Format "0" writes as 1.
						_pendingCommands = _pendingCommands & " " & Format(Val(_memoText) / VscValue / 2, "0") & UkString
						_pendingCommands = _pendingCommands & Chr(34) & "_zoom" & Chr(34) & " " & Chr(34) & "_w" & Chr(34)
						_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(0, "0") & ")"
						_pendingCommands = _pendingCommands & " (+ y1 " & Format(0, "0") & "))"
						_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(_drawWidth, "0") & ")"
						_pendingCommands = _pendingCommands & " (+ y1 " & Format(_drawHeight, "0") & ")))" & UkString
						' The hatch takes its pattern name from acad.Text4.Text with "0.1" and "0"
						' as the next two answers. Its point is the circle's leftmost point:
						' centre x minus radius, at the centre's y.
						_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_hatch" & Chr(34)
						_pendingCommands = _pendingCommands & " " & Chr(34) & acad.Text4.Text & Chr(34)
						_pendingCommands = _pendingCommands & " " & Chr(34) & "0.1" & Chr(34)
						_pendingCommands = _pendingCommands & " " & Chr(34) & "0" & Chr(34)
						_pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_drawWidth / 2 + BxTable(CfIndex, kk, jj)) / VscValue - Val(_memoText) / VscValue / 2, "0") & ")"
						_pendingCommands = _pendingCommands & " (+ y1 " & Format((_drawHeight / 2 + ByTable(CfIndex, kk, jj)) / VscValue, "0") & "))"
						_pendingCommands = _pendingCommands & " " & Chr(34) & Chr(34) & ")" & UkString
					End If
				Next jj
			Next kk
			'ФОРМИРОВАНИЕ текста финального файла _fontSetting - обрез по основанию
			_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & "0.4" & Chr(34) & " " & ")" & UkString
			ii_trans1 = kk
			ii_trans = k0
			' risshpor() uses the ii_trans1 and ii_trans values set just above. It is called after
			' the 0.4 line-weight command, so its commands follow that setting; the weight drops
			' back to 0 before risst().
			risshpor()
			If _columnX = 1 Then
				iobm = 2
				obmen3()
			End If
			_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & ")" & UkString
			risst()
Metka21:
			' _deltaPop comes from _quantityX in three bands: up to 22 gives 6, up to 32 gives 8,
			' anything larger gives 10; _quantityX 25 gives 8. Any checked XomItem overrides this,
			' and because the checks run in order, the last checked item in the list wins.
			If _quantityX <= 22 Then
				_deltaPop = 6
			ElseIf _quantityX <= 32 Then
				_deltaPop = 8
			Else
				_deltaPop = 10
			End If

			If XomItem1.Checked = True Then _deltaPop = 6
			If XomItem2.Checked = True Then _deltaPop = 8
			If XomItem3.Checked = True Then _deltaPop = 10
			If XomItem4.Checked = True Then _deltaPop = 12

			' The line weight is _deltaPop / _arrowSize, formatted "0.0#"; 8 / 10 gives 0.8. Under
			' a culture whose decimal separator is a comma the text reads "0,8", so the first
			' comma becomes a period before the value goes into the command and into udpop.
			grt1 = Format(_deltaPop / _arrowSize, "0.0#")
			ikp = InStr(1, grt1, ",", CompareMethod.Text)
			If ikp > 0 Then grt1 = Strings.Left(grt1, ikp - 1) & "." & Strings.Right(grt1, Len(grt1) - ikp)
			_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & grt1 & Chr(34) & " " & ")" & UkString
			udpop = grt1
			' jrt adds the four contour sides and 6·_quantityX. With _drawHeight 2000, _drawWidth
			' 1500, _baseOffset 100, _quantityX 20 and _deltaPop 8, that is 3656 + 2656 + 120 =
			' 6432. This stays under 11700, so btor and isog0 both stay 0.
			jrt = 2 * (_drawHeight - 2 * _baseOffset + _quantityX + _deltaPop) + 2 * (_drawWidth - 2 * _baseOffset + _quantityX + _deltaPop) + 6 * _quantityX
			btor = 0
			isog0 = 0
			' btor needs width ≤ height and isog0 needs height < width, so at most one of them is
			' 1. Each also needs its count above 7 and jrt above 11700.
			If _drawWidth <= _drawHeight And _keyIndexA > 7 And jrt > 11700 Then btor = 1
			If _drawHeight < _drawWidth And _keyIndexB > 7 And jrt > 11700 Then isog0 = 1
			' For RevIndex 1 the pitches come from IsogsX1Index and isogsy1_ less 20 times
			' Form1._Text1_20. With isogsy1_ 2000, a text of 5 and _keyIndexB 5, kps1 = 1900 / 4 =
			' 475.
			If RevIndex = 1 Then
				kps1 = (isogsy1_ - Val(Form1._Text1_20.Text) * 20) / (_keyIndexB - 1)
				ktt = (IsogsX1Index - Val(Form1._Text1_20.Text) * 20) / (_keyIndexA - 1)
				' The empty first branch only keeps the 5-by-5 case out of the ElseIf. That case
				' writes the contour record below and then, because one side is always ≤ the
				' other, takes the GoTo metka0 after it. Other qualifying 5-to-7 layouts jump to
				' metka0 at once, without the contour record.
				If kps1 <= 200 And ktt <= 200 And _keyIndexA = 5 And _keyIndexB = 5 Then
				ElseIf kps1 <= 200 And ktt <= 200 And (_keyIndexA = 5 And _keyIndexB <= 7 And _keyIndexB >= 5 And _drawWidth <= _drawHeight Or _keyIndexB = 5 And _keyIndexA <= 7 And _keyIndexA >= 5 And _drawHeight <= _drawWidth) Then
					GoTo metka0
				End If
				' qkp1..qkp4 are the left, right, bottom and top limits, pulled inward by 10 times
				' Form1._Text1_20. Note that isogsy_ is subtracted on Y. With IsogsX1Index 2000,
				' IsogsXIndex 0 and a text of 5, qkp1 = −950 and qkp2 = 950.
				qkp1 = -IsogsX1Index / 2 + IsogsXIndex + Val(Form1._Text1_20.Text) * 10
				qkp2 = IsogsX1Index / 2 + IsogsXIndex - Val(Form1._Text1_20.Text) * 10
				qkp3 = -isogsy1_ / 2 - isogsy_ + Val(Form1._Text1_20.Text) * 10
				qkp4 = isogsy1_ / 2 - isogsy_ - Val(Form1._Text1_20.Text) * 10
				' Here _quantityX and bk1 are redefined as the excess of DaIndex over DbIndex and
				' the reverse, so at most one is non-zero. DaIndex 20 and DbIndex 16 give
				' _quantityX 4 and bk1 0. The old value of _quantityX is lost for the rest of the
				' row.
				_quantityX = 0
				bk1 = 0
				If DaIndex > DbIndex Then _quantityX = DaIndex - DbIndex
				If DbIndex > DaIndex Then bk1 = DbIndex - DaIndex
				' ugg is at least 40. With ShrString 0.6 and ugg 40, mnpod = 600 − 40 − 50 = 510;
				' with Form1._Text2_22 at 0.5, mnpodr1 = 600 − 500 + 50 = 150.
				ugg = Val(StraightBarLengthItem.Text)
				If ugg < 40 Then ugg = 40
				mnpod = Val(ShrString) * 1000 - ugg - 50
				mnpodr1 = Val(ShrString) * 1000 - Val(Form1._Text2_22.Text) * 1000 + 50
				' Each record is "arm", a type number, _deltaPop, the m_shhom value, a start Z, a
				' list of X,Y points, and an end Z, followed by CRLF. All values are offsets added
				' to CoordX, CoordY and CoordZ.
				ToRevString = ToRevString & """arm"",""8"""
				ToRevString = ToRevString & "," & Format(_deltaPop, "0")
				ToRevString = ToRevString & "," & Format(Val(m_shhom.Text), "0")
				ToRevString = ToRevString & "," & Format(CoordZ + mnpodr1, "0")
				' The four points trace a closed rectangle: left-top, left-bottom, right-bottom,
				' right-top. Each point is pushed outward by half of DaIndex or DbIndex, half of
				' _deltaPop, and the _quantityX or bk1 excess.
				ToRevString = ToRevString & "," & Format(CoordX + qkp1 - DbIndex / 2 - _deltaPop / 2 - _quantityX, "0")
				ToRevString = ToRevString & "," & Format(CoordY + qkp4 + DaIndex / 2 + _deltaPop / 2 + bk1, "0")
				ToRevString = ToRevString & "," & Format(CoordX + qkp1 - DbIndex / 2 - _deltaPop / 2 - _quantityX, "0")
				ToRevString = ToRevString & "," & Format(CoordY + qkp3 - DaIndex / 2 - _deltaPop / 2 - bk1, "0")
				ToRevString = ToRevString & "," & Format(CoordX + qkp2 + DbIndex / 2 + _deltaPop / 2 + _quantityX, "0")
				ToRevString = ToRevString & "," & Format(CoordY + qkp3 - DaIndex / 2 - _deltaPop / 2 - bk1, "0")
				ToRevString = ToRevString & "," & Format(CoordX + qkp2 + DbIndex / 2 + _deltaPop / 2 + _quantityX, "0")
				ToRevString = ToRevString & "," & Format(CoordY + qkp4 + DaIndex / 2 + _deltaPop / 2 + bk1, "0")
				ToRevString = ToRevString & "," & Format(CoordZ + mnpod, "0")
				ToRevString = ToRevString & vbCrLf
				' After the contour record, a layout that passes the same 5-count test as the
				' ElseIf above continues to metka0 for its corner records. Any other layout goes
				' on to the interior-line checks.
				If kps1 <= 200 And ktt <= 200 And (_keyIndexA = 5 And _keyIndexB <= 7 And _keyIndexB >= 5 And _drawWidth <= _drawHeight Or _keyIndexB = 5 And _keyIndexA <= 7 And _keyIndexA >= 5 And _drawHeight <= _drawWidth) Then GoTo metka0
			Else
				' The contour is drawn in RevIndex 0. The left and right vertical lines sit
				' outside the field by r = _quantityX/2 + _deltaPop/2, and so do the bottom and
				' top lines. With _baseOffset 100, _quantityX 16 and _deltaPop 8, the left line is
				' at x = 100 − 12 = 88 before division by VscValue.
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format((_baseOffset / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & ")) _c)" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format((_baseOffset / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & ")) _c)" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_baseOffset / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format((_baseOffset / VscValue - _quantityX / 2 / VscValue - _deltaPop / 2 / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format((_baseOffset / VscValue - _quantityX / 2 / VscValue - _deltaPop / 2 / VscValue), "0") & ")) _c)" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_baseOffset / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")) _c)" & UkString
				' Corner arcs use "_c" with the inner corner point as centre and radius r, giving
				' the centre, a start point and an end point. The top-left corner always gets
				' three arcs and two short lines of length 2·_quantityX.
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_baseOffset / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_baseOffset / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & ")))" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_baseOffset / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_baseOffset / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")))" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _quantityX * 2) / VscValue), "0") & ")) _c)" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_baseOffset / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_baseOffset / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")))" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_baseOffset / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _quantityX * 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")) _c)" & UkString
				' isog0 adds the same two arcs and two short lines at the top-right corner,
				' mirrored in x.
				If isog0 = 1 Then
					_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
					_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & "))"
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & "))"
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & ")))" & UkString
					_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & "))"
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _quantityX * 2) / VscValue), "0") & ")) _c)" & UkString
					_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
					_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & "))"
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & "))"
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & ")))" & UkString
					_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & "))"
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _quantityX * 2) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")) _c)" & UkString
				End If
				' btor adds the same set at the bottom-left corner, mirrored in y.
				If btor = 1 Then
					_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
					_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset) / VscValue), "0") & "))"
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & "))"
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset) / VscValue), "0") & ")))" & UkString
					_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset) / VscValue), "0") & "))"
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _quantityX * 2) / VscValue), "0") & ")) _c)" & UkString
					_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
					_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset) / VscValue), "0") & "))"
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & "))"
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset) / VscValue), "0") & ")))" & UkString
					_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & "))"
					_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _quantityX * 2) / VscValue), "0") & ")"
					_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")) _c)" & UkString
				End If
				' The top-right, bottom-left and bottom-right corners each get one quarter arc of
				' radius r, whatever isog0 and btor are.
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")))" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format((_baseOffset / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")))" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset) / VscValue), "0") & ")))" & UkString
			End If
			' Small grids have no interior lines: counts of 3 or less, or counts of 4 or less in a
			' field at most 400 by 400, with both pitches ≤ 200. RevIndex 1 then stops all rows;
			' RevIndex 0 goes straight to the frame key at metka16.
			If kps1 <= 200 And ktt <= 200 And _keyIndexB <= 3 And _keyIndexA <= 3 Then
				If RevIndex = 1 Then Exit For
				GoTo metka16
			End If
			If kps1 <= 200 And ktt <= 200 And _keyIndexB <= 4 And _keyIndexA <= 4 And _drawWidth <= 400 And _drawHeight <= 400 Then
				If RevIndex = 1 Then Exit For
				GoTo metka16
			End If
			' The step for interior positions depends on the pitch. A pitch of 200 or less uses
			' every second position from 3; a larger pitch uses every position from 2. With
			' _keyIndexA 7, a pitch of 150 gives positions 3 and 5, while 300 gives 2 to 6.
			If _shiftValueA <= 200 Then
				isog1 = 2
				dlinpal = 3
			Else
				isog1 = 1
				dlinpal = 2
			End If
			' In RevIndex 1 the pitches are recomputed from the isogs spans with _keyIndexB for
			' _shiftValueB and _keyIndexA for _shiftValueA. The step choice is made again for each
			' direction.
			If RevIndex = 1 Then
				_shiftValueB = (isogsy1_ - Val(Form1._Text1_20.Text) * 20) / (_keyIndexB - 1)
				_shiftValueA = (IsogsX1Index - Val(Form1._Text1_20.Text) * 20) / (_keyIndexA - 1)
				If _shiftValueA <= 200 Then
					isog1 = 2
					dlinpal = 3
				Else
					isog1 = 1
					dlinpal = 2
				End If
				' Each "arm","13" record holds two points at the same X offset, _shiftValueA·(kk −
				' 1). They run from just below the bottom limit to just above the top limit, with
				' the X values moved apart by the DbIndex, _deltaPop and _quantityX allowances.
				For kk = dlinpal To _keyIndexA - 1 Step isog1
					ToRevString = ToRevString & """arm"",""13"""
					ToRevString = ToRevString & "," & Format(_deltaPop, "0")
					ToRevString = ToRevString & "," & Format(Val(m_shhom.Text), "0")
					ToRevString = ToRevString & "," & Format(CoordZ + mnpodr1, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp1 + DbIndex / 2 + _deltaPop / 2 + _quantityX + _shiftValueA * (kk - 1), "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp3 - DaIndex / 2 - _deltaPop / 2 - bk1, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp1 - DbIndex / 2 - _deltaPop / 2 - _quantityX + _shiftValueA * (kk - 1), "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp4 + DaIndex / 2 + _deltaPop / 2 + bk1, "0")
					ToRevString = ToRevString & "," & Format(CoordZ + mnpod, "0")
					ToRevString = ToRevString & vbCrLf
				Next kk
				If _shiftValueB <= 200 Then
					isog1 = 2
					dlinpal = 3
				Else
					isog1 = 1
					dlinpal = 2
				End If
				' These records run across the field in X at row offset _shiftValueB·(kk − 1) from
				' qkp3.
				For kk = dlinpal To _keyIndexB - 1 Step isog1
					ToRevString = ToRevString & """arm"",""13"""
					ToRevString = ToRevString & "," & Format(_deltaPop, "0")
					ToRevString = ToRevString & "," & Format(Val(m_shhom.Text), "0")
					ToRevString = ToRevString & "," & Format(CoordZ + mnpodr1, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp2 + DbIndex / 2 + _deltaPop / 2 + _quantityX, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp3 + DaIndex / 2 + _deltaPop / 2 + bk1 + _shiftValueB * (kk - 1), "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp1 - DbIndex / 2 - _deltaPop / 2 - _quantityX, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp3 - DaIndex / 2 - _deltaPop / 2 - bk1 + _shiftValueB * (kk - 1), "0")
					ToRevString = ToRevString & "," & Format(CoordZ + mnpod, "0")
					ToRevString = ToRevString & vbCrLf
				Next kk
				' A RevIndex 1 run that reaches this point always ends the row loop, so later rows
				' add no records.
				Exit For
			End If

			' jjr and jrf start as the two counts. Once metka1 has drawn the corner diagonals they
			' narrow the window of positions the interior loops may draw.
			jjr = _keyIndexB
			jrf = _keyIndexA
			' Rows with code 1 or 2 skip the X-direction loop, the diagonals and the special
			' layouts. They enter the Y-direction loop with its flags cleared.
			If Val(Mid(sros(ipoi, 93), 67, 2)) = 1 Or Val(Mid(sros(ipoi, 93), 67, 2)) = 2 Then
				isogFlag = 1
				jj = 0
				ghk = 0
				ikarn1 = 0
				GoTo metka14
			End If
			' Only the layouts where one count is 5 and the other is 5 to 7, with both pitches ≤
			' 200, continue to the diagonal sections. All others go straight to the interior loops
			' at metka11.
			If Not (kps1 <= 200 And ktt <= 200 And (_keyIndexB = 5 And _keyIndexA <= 7 And _keyIndexA >= 5 And _drawWidth <= _drawHeight Or _keyIndexA = 5 And _keyIndexB <= 7 And _keyIndexB >= 5 And _drawHeight <= _drawWidth)) Then GoTo metka11
			If RevIndex <> 1 Then GoTo metka1
metka0:
			' Every path into metka0 requires one of the counts to be 5. That means one of the two
			' record blocks below always runs and ends the row loop.
			qkp1 = -IsogsX1Index / 2 + IsogsXIndex + Val(Form1._Text1_20.Text) * 10
			qkp2 = IsogsX1Index / 2 + IsogsXIndex - Val(Form1._Text1_20.Text) * 10
			qkp3 = -isogsy1_ / 2 - isogsy_ + Val(Form1._Text1_20.Text) * 10
			qkp4 = isogsy1_ / 2 - isogsy_ - Val(Form1._Text1_20.Text) * 10
			' _shiftValueB divides by _keyIndexB − 1 and _shiftValueA by _keyIndexA − 1. The
			' records below use these values, not the ones computed for drawing.
			_shiftValueB = (isogsy1_ - Val(Form1._Text1_20.Text) * 20) / (_keyIndexB - 1)
			_shiftValueA = (IsogsX1Index - Val(Form1._Text1_20.Text) * 20) / (_keyIndexA - 1)
			' ugol is atan(_shiftValueB / _shiftValueA), and 1.57075 is close to π/2, so ugol2 is
			' nearly the complementary angle. _deltaX and _deltaY are computed before _quantityX
			' is redefined just below, so they use the larger quantity.
			ugol = Math.Atan(_shiftValueB / _shiftValueA)
			ugol2 = 1.57075 - ugol
			_deltaX = Math.Cos(ugol2) * (_quantityX / 2 + _deltaPop / 2)
			_deltaY = Math.Sin(ugol2) * (_quantityX / 2 + _deltaPop / 2)
			_quantityX = 0
			bk1 = 0
			If DaIndex > DbIndex Then _quantityX = DaIndex - DbIndex
			If DbIndex > DaIndex Then bk1 = DbIndex - DaIndex
			ugg = Val(StraightBarLengthItem.Text)
			If ugg < 40 Then ugg = 40
			mnpod = Val(ShrString) * 1000 - ugg - 50
			mnpodr1 = Val(ShrString) * 1000 - Val(Form1._Text2_22.Text) * 1000 + 50
			' For _keyIndexA 5 the routine writes "arm","9" and "arm","10" records of three points
			' each, meeting at CoordX + IsogsXIndex. They are placed two _shiftValueB pitches in
			' from the bottom and top limits. When _keyIndexB is above 5, two four-point "arm","8"
			' records are added, cut short by 2·_shiftValueB.
			If _keyIndexA = 5 Then
				ToRevString = ToRevString & """arm"",""9"""
				ToRevString = ToRevString & "," & Format(_deltaPop, "0")
				ToRevString = ToRevString & "," & Format(Val(m_shhom.Text), "0")
				ToRevString = ToRevString & "," & Format(CoordZ + mnpodr1, "0")
				ToRevString = ToRevString & "," & Format(CoordX + qkp1 - DbIndex / 2 - _deltaPop * 1.5 - _quantityX, "0")
				ToRevString = ToRevString & "," & Format(CoordY + qkp3 + _shiftValueB * 2, "0")
				ToRevString = ToRevString & "," & Format(CoordX + IsogsXIndex, "0")
				ToRevString = ToRevString & "," & Format(CoordY + qkp3 - DaIndex / 2 - _deltaPop - bk1, "0")
				ToRevString = ToRevString & "," & Format(CoordX + qkp2 + DbIndex / 2 + _deltaPop * 1.5 + _quantityX, "0")
				ToRevString = ToRevString & "," & Format(CoordY + qkp3 + _shiftValueB * 2, "0")
				ToRevString = ToRevString & "," & Format(CoordZ + mnpod, "0")
				ToRevString = ToRevString & vbCrLf
				ToRevString = ToRevString & """arm"",""10"""
				ToRevString = ToRevString & "," & Format(_deltaPop, "0")
				ToRevString = ToRevString & "," & Format(Val(m_shhom.Text), "0")
				ToRevString = ToRevString & "," & Format(CoordZ + mnpodr1, "0")
				ToRevString = ToRevString & "," & Format(CoordX + qkp2 + DbIndex / 2 + _deltaPop * 1.5 + _quantityX, "0")
				ToRevString = ToRevString & "," & Format(CoordY + qkp4 - _shiftValueB * 2, "0")
				ToRevString = ToRevString & "," & Format(CoordX + IsogsXIndex, "0")
				ToRevString = ToRevString & "," & Format(CoordY + qkp4 + DaIndex / 2 + _deltaPop + bk1, "0")
				ToRevString = ToRevString & "," & Format(CoordX + qkp1 - DbIndex / 2 - _deltaPop * 1.5 - _quantityX, "0")
				ToRevString = ToRevString & "," & Format(CoordY + qkp4 - _shiftValueB * 2, "0")
				ToRevString = ToRevString & "," & Format(CoordZ + mnpod, "0")
				ToRevString = ToRevString & vbCrLf
				If _keyIndexB > 5 Then
					ToRevString = ToRevString & """arm"",""8"""
					ToRevString = ToRevString & "," & Format(_deltaPop, "0")
					ToRevString = ToRevString & "," & Format(Val(m_shhom.Text), "0")
					ToRevString = ToRevString & "," & Format(CoordZ + mnpodr1, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp1 - DbIndex / 2 - _deltaPop / 2 - _quantityX, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp4 + DaIndex / 2 + _deltaPop / 2 + bk1, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp1 - DbIndex / 2 - _deltaPop / 2 - _quantityX, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp3 - DaIndex / 2 - _deltaPop / 2 - bk1 + _shiftValueB * 2, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp2 + DbIndex / 2 + _deltaPop / 2 + _quantityX, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp3 - DaIndex / 2 - _deltaPop / 2 - bk1 + _shiftValueB * 2, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp2 + DbIndex / 2 + _deltaPop / 2 + _quantityX, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp4 + DaIndex / 2 + _deltaPop / 2 + bk1, "0")
					ToRevString = ToRevString & "," & Format(CoordZ + mnpod, "0")
					ToRevString = ToRevString & vbCrLf

					ToRevString = ToRevString & """arm"",""8"""
					ToRevString = ToRevString & "," & Format(_deltaPop, "0")
					ToRevString = ToRevString & "," & Format(Val(m_shhom.Text), "0")
					ToRevString = ToRevString & "," & Format(CoordZ + mnpodr1, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp2 + DbIndex / 2 + _deltaPop / 2 + _quantityX, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp3 - DaIndex / 2 - _deltaPop / 2 - bk1, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp2 + DbIndex / 2 + _deltaPop / 2 + _quantityX, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp4 + DaIndex / 2 + _deltaPop / 2 + bk1 - _shiftValueB * 2, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp1 - DbIndex / 2 - _deltaPop / 2 - _quantityX, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp4 + DaIndex / 2 + _deltaPop / 2 + bk1 - _shiftValueB * 2, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp1 - DbIndex / 2 - _deltaPop / 2 - _quantityX, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp3 - DaIndex / 2 - _deltaPop / 2 - bk1, "0")
					ToRevString = ToRevString & "," & Format(CoordZ + mnpod, "0")
					ToRevString = ToRevString & vbCrLf
				End If
				Exit For
			End If
			' With _keyIndexB 5 and _keyIndexA not 5, the same scheme runs on the other axis.
			' "arm","11" and "arm","12" meet at CoordY + isogsy_, two _shiftValueA pitches in from
			' the left and right limits. Extra "arm","8" records are added when _keyIndexA is
			' above 5.
			If _keyIndexB = 5 And _keyIndexA <> 5 Then
				ToRevString = ToRevString & """arm"",""11"""
				ToRevString = ToRevString & "," & Format(_deltaPop, "0")
				ToRevString = ToRevString & "," & Format(Val(m_shhom.Text), "0")
				ToRevString = ToRevString & "," & Format(CoordZ + mnpodr1, "0")
				ToRevString = ToRevString & "," & Format(CoordX + qkp1 + _shiftValueA * 2, "0")
				ToRevString = ToRevString & "," & Format(CoordY + qkp4 + DaIndex / 2 + _deltaPop * 1.5 + bk1, "0")
				ToRevString = ToRevString & "," & Format(CoordX + qkp1 - DbIndex / 2 - _deltaPop - _quantityX, "0")
				ToRevString = ToRevString & "," & Format(CoordY + isogsy_, "0")
				ToRevString = ToRevString & "," & Format(CoordX + qkp1 + _shiftValueA * 2, "0")
				ToRevString = ToRevString & "," & Format(CoordY + qkp3 - DaIndex / 2 - _deltaPop * 1.5 - bk1, "0")
				ToRevString = ToRevString & "," & Format(CoordZ + mnpod, "0")
				ToRevString = ToRevString & vbCrLf
				ToRevString = ToRevString & """arm"",""12"""
				ToRevString = ToRevString & "," & Format(_deltaPop, "0")
				ToRevString = ToRevString & "," & Format(Val(m_shhom.Text), "0")
				ToRevString = ToRevString & "," & Format(CoordZ + mnpodr1, "0")
				ToRevString = ToRevString & "," & Format(CoordX + qkp2 - _shiftValueA * 2, "0")
				ToRevString = ToRevString & "," & Format(CoordY + qkp3 - DaIndex / 2 - _deltaPop * 1.5 - bk1, "0")
				ToRevString = ToRevString & "," & Format(CoordX + qkp2 + DbIndex / 2 + _deltaPop + _quantityX, "0")
				ToRevString = ToRevString & "," & Format(CoordY + isogsy_, "0")
				ToRevString = ToRevString & "," & Format(CoordX + qkp2 - _shiftValueA * 2, "0")
				ToRevString = ToRevString & "," & Format(CoordY + qkp4 + DaIndex / 2 + _deltaPop * 1.5 + bk1, "0")
				ToRevString = ToRevString & "," & Format(CoordZ + mnpod, "0")
				ToRevString = ToRevString & vbCrLf
				If _keyIndexA > 5 Then
					ToRevString = ToRevString & """arm"",""8"""
					ToRevString = ToRevString & "," & Format(_deltaPop, "0")
					ToRevString = ToRevString & "," & Format(Val(m_shhom.Text), "0")
					ToRevString = ToRevString & "," & Format(CoordZ + mnpodr1, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp1 - DbIndex / 2 - _deltaPop / 2 - _quantityX, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp4 + DaIndex / 2 + _deltaPop / 2 + bk1, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp1 - DbIndex / 2 - _deltaPop / 2 - _quantityX, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp3 - DaIndex / 2 - _deltaPop / 2 - bk1, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp2 + DbIndex / 2 + _deltaPop / 2 + _quantityX - _shiftValueA * 2, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp3 - DaIndex / 2 - _deltaPop / 2 - bk1, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp2 + DbIndex / 2 + _deltaPop / 2 + _quantityX - _shiftValueA * 2, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp4 + DaIndex / 2 + _deltaPop / 2 + bk1, "0")
					ToRevString = ToRevString & "," & Format(CoordZ + mnpod, "0")
					ToRevString = ToRevString & vbCrLf

					ToRevString = ToRevString & """arm"",""8"""
					ToRevString = ToRevString & "," & Format(_deltaPop, "0")
					ToRevString = ToRevString & "," & Format(Val(m_shhom.Text), "0")
					ToRevString = ToRevString & "," & Format(CoordZ + mnpodr1, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp2 + DbIndex / 2 + _deltaPop / 2 + _quantityX, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp4 + DaIndex / 2 + _deltaPop / 2 + bk1, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp1 - DbIndex / 2 - _deltaPop / 2 - _quantityX + _shiftValueA * 2, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp4 + DaIndex / 2 + _deltaPop / 2 + bk1, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp1 - DbIndex / 2 - _deltaPop / 2 - _quantityX + _shiftValueA * 2, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp3 - DaIndex / 2 - _deltaPop / 2 - bk1, "0")
					ToRevString = ToRevString & "," & Format(CoordX + qkp2 + DbIndex / 2 + _deltaPop / 2 + _quantityX, "0")
					ToRevString = ToRevString & "," & Format(CoordY + qkp3 - DaIndex / 2 - _deltaPop / 2 - bk1, "0")
					ToRevString = ToRevString & "," & Format(CoordZ + mnpod, "0")
					ToRevString = ToRevString & vbCrLf
				End If
				Exit For
			End If
metka1:
			'***************ЦЕНТРИРОВАНИЕ ПО Y
			ugol = Math.Atan(_shiftValueB / _shiftValueA)
			ugol2 = 1.57075 - ugol
			_deltaX = Math.Cos(ugol2) * (_quantityX / 2 + _deltaPop / 2)
			_deltaY = Math.Sin(ugol2) * (_quantityX / 2 + _deltaPop / 2)
			' Each corner diagonal spans two pitches in both directions; the bottom-left one runs
			' from (b + 2·shiftA, b) to (b, b + 2·shiftB). Every point is moved by (_deltaX,
			' _deltaY) away from the field centre, here b is _baseOffset.
			_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _shiftValueA * 2 - _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset - _deltaY) / VscValue), "0") & "))"
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset - _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2 - _deltaY) / VscValue), "0") & ")) _c)" & UkString

			_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _shiftValueA * 2 - _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset + _deltaY) / VscValue), "0") & "))"
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset - _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2 + _deltaY) / VscValue), "0") & ")) _c)" & UkString
			' When irisg is 1, AppendLeaderCommand1() appends its text after the two left
			' diagonals and before the two right ones.
			If irisg = 1 Then AppendLeaderCommand1()
			_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _shiftValueA * 2 + _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset - _deltaY) / VscValue), "0") & "))"
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset + _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2 - _deltaY) / VscValue), "0") & ")) _c)" & UkString
			_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _shiftValueA * 2 + _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset + _deltaY) / VscValue), "0") & "))"
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset + _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2 + _deltaY) / VscValue), "0") & ")) _c)" & UkString
			' The window cut depends on shape. When width ≤ height, jjr drops by 4, and jrf too
			' only when both counts are 5. When height < width, jrf drops, and jjr only when both
			' counts are 5. The trace at the X-direction loop shows the effect.
			If _drawWidth <= _drawHeight Then
				jjr = jjr - 4
				If _keyIndexB = 5 And _keyIndexA = 5 Then jrf = jrf - 4
			End If
			If _drawHeight < _drawWidth Then
				jrf = jrf - 4
				If _keyIndexB = 5 And _keyIndexA = 5 Then jjr = jjr - 4
			End If
			' With _keyIndexB 5, _drawWidth − 2b equals 4·shiftA, so W − b − 2·shiftA equals b +
			' 2·shiftA. The two bottom diagonals then meet at one centre, and this arc joins their
			' ends.
			If _drawWidth <= _drawHeight And _keyIndexB = 5 Then
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _shiftValueA * 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _shiftValueA * 2 - _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset - _deltaY) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _shiftValueA * 2 + _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset - _deltaY) / VscValue), "0") & ")))" & UkString
			End If
			' In a wide field each bottom diagonal end gets its own arc around (b + 2·shiftA, b)
			' and (W − b − 2·shiftA, b). Each arc is followed by a short line of length 2r,
			' perpendicular to (_deltaX, _deltaY).
			If _drawWidth > _drawHeight Then
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _shiftValueA * 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _shiftValueA * 2 - _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset - _deltaY) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _shiftValueA * 2 + _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _deltaY) / VscValue), "0") & ")))" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _shiftValueA * 2 + _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _deltaY) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _shiftValueA * 2 + _deltaX - _deltaY * 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _deltaY + _deltaX * 2) / VscValue), "0") & ")" & ")_c)" & UkString
			End If
			If _drawWidth > _drawHeight Then
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _shiftValueA * 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _shiftValueA * 2 - _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _deltaY) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _shiftValueA * 2 + _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset - _deltaY) / VscValue), "0") & ")))" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _shiftValueA * 2 - _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _deltaY) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _shiftValueA * 2 - _deltaX + _deltaY * 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _deltaY + _deltaX * 2) / VscValue), "0") & "))" & "_c)" & UkString
			End If
			' The top edge repeats the joining arc for width ≤ height with _keyIndexB 5, mirroring
			' the bottom case.
			If _drawWidth <= _drawHeight And _keyIndexB = 5 Then
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _shiftValueA * 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _shiftValueA * 2 + _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset + _deltaY) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _shiftValueA * 2 - _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset + _deltaY) / VscValue), "0") & ")))" & UkString
			End If
			' The top edge of a wide field repeats the two separate arcs and short lines, mirrored
			' in y.
			If _drawWidth > _drawHeight Then
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _shiftValueA * 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _shiftValueA * 2 + _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _deltaY) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _shiftValueA * 2 - _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset + _deltaY) / VscValue), "0") & ")))" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _shiftValueA * 2 + _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _deltaY) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _shiftValueA * 2 + _deltaX - _deltaY * 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _deltaY - _deltaX * 2) / VscValue), "0") & "))" & "_c)" & UkString
			End If
			If _drawWidth > _drawHeight Then
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _shiftValueA * 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _shiftValueA * 2 + _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset + _deltaY) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _shiftValueA * 2 - _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _deltaY) / VscValue), "0") & ")))" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _shiftValueA * 2 - _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _deltaY) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _shiftValueA * 2 - _deltaX + _deltaY * 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _deltaY - _deltaX * 2) / VscValue), "0") & "))" & "_c)" & UkString
			End If
			' Each of the four side ends at metka2 to metka8 picks one variant. If height ≤ width
			' with _keyIndexA 5, and the layout is not a square with both counts 5, a single arc
			' is drawn. A taller field, or a square 5-by-5 field, gets an arc plus short line. If
			' height ≤ width but _keyIndexA is not 5, nothing is drawn for that end.
			If _drawHeight <= _drawWidth And _keyIndexA = 5 Then
				If _drawWidth = _drawHeight And _keyIndexB = 5 Then GoTo metka2
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset - _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2 + _deltaY) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset - _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2 - _deltaY) / VscValue), "0") & ")))" & UkString
			End If
			If _drawHeight <= _drawWidth Then GoTo metka3
metka2:
			_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
			_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2) / VscValue), "0") & "))"
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2 + _deltaY) / VscValue), "0") & "))"
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset - _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2 - _deltaY) / VscValue), "0") & ")))" & UkString
			_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2 + _deltaY) / VscValue), "0") & "))"
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _deltaX + _deltaY * 2) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2 + _deltaY - _deltaX * 2) / VscValue), "0") & "))" & "_c)" & UkString
metka3:
			' The same choice is made for the lower-right end; it uses the mirrored x values about
			' _drawWidth.
			If _drawHeight <= _drawWidth And _keyIndexA = 5 Then
				If _drawWidth = _drawHeight And _keyIndexB = 5 Then GoTo metka4
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset + _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2 - _deltaY) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset + _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2 + _deltaY) / VscValue), "0") & ")))" & UkString
			End If
			If _drawHeight <= _drawWidth Then GoTo metka5
metka4:
			_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
			_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2) / VscValue), "0") & "))"
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset + _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2 - _deltaY) / VscValue), "0") & "))"
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2 + _deltaY) / VscValue), "0") & ")))" & UkString
			_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2 + _deltaY) / VscValue), "0") & "))"
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _deltaX - _deltaY * 2) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _shiftValueB * 2 + _deltaY - _deltaX * 2) / VscValue), "0") & "))" & "_c)" & UkString
metka5:
			' The same choice is made for the upper-left end, two _shiftValueB pitches below the
			' top inner edge.
			If _drawHeight <= _drawWidth And _keyIndexA = 5 Then
				If _drawWidth = _drawHeight And _keyIndexB = 5 Then GoTo metka6
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset - _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2 + _deltaY) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset - _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2 - _deltaY) / VscValue), "0") & ")))" & UkString
			End If
			If _drawHeight <= _drawWidth Then GoTo metka7
metka6:
			_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
			_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2) / VscValue), "0") & "))"
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset - _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2 + _deltaY) / VscValue), "0") & "))"
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2 - _deltaY) / VscValue), "0") & ")))" & UkString
			_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2 - _deltaY) / VscValue), "0") & "))"
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _deltaX + _deltaY * 2) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2 - _deltaY + _deltaX * 2) / VscValue), "0") & "))" & "_c)" & UkString
metka7:
			' The same choice is made for the upper-right end, and then the shape keys are
			' recorded.
			If _drawHeight <= _drawWidth And _keyIndexA = 5 Then
				If _drawWidth = _drawHeight And _keyIndexB = 5 Then GoTo metka8
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset + _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2 - _deltaY) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset + _deltaX) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2 + _deltaY) / VscValue), "0") & ")))" & UkString
			End If
			If _drawHeight <= _drawWidth Then GoTo metka9
metka8:
			_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
			_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2) / VscValue), "0") & "))"
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2 - _deltaY) / VscValue), "0") & "))"
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset + _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2 + _deltaY) / VscValue), "0") & ")))" & UkString
			_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _deltaX) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2 - _deltaY) / VscValue), "0") & "))"
			_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _deltaX - _deltaY * 2) / VscValue), "0") & ")"
			_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _shiftValueB * 2 - _deltaY + _deltaX * 2) / VscValue), "0") & ")" & ")_c)" & UkString
metka9:
			If _drawWidth <= _drawHeight And _keyIndexB = 5 And irisg = 0 Then
				' The "2_" key holds the inner width plus _quantityX, 2·_shiftValueB + _quantityX
				' + _deltaPop, and a length. The length is twice the hypotenuse of half the width
				' and the rise, plus 12.5·_quantityX.
				telg = "2_" & Format((_drawWidth - 2 * _baseOffset + _quantityX), "0") & "_" & Format((_shiftValueB * 2 + _quantityX + _deltaPop), "0") & "_" & Format(2 * Math.Sqrt((((_drawWidth - 2 * _baseOffset + _quantityX + _deltaPop) / 2) ^ 2) + ((_shiftValueB * 2 + _quantityX + _deltaPop) ^ 2)) + 6.25 * 2 * _quantityX, "0")
				' A key is numbered through Combo5. The key plus the counter from Text1(16)
				' formatted "_0000" is added (counter 12 gives "_0012") and okrug() is called. The
				' last item is then read back, removed and stripped of its five-character suffix,
				' so telg takes the form okrug() leaves it in.
				Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
				okrug()
				telg = VB6.GetItemString(Combo5, Combo5.Items.Count - 1)
				Combo5.Items.RemoveAt(Combo5.Items.Count - 1)
				telg = Strings.Left(telg, Len(telg) - 5)
				' Existing items are compared without their last five characters. If the For runs
				' to the end with no match, kk is Count + 1; with three items and no match, kk is
				' 4.
				For kk = 1 To Combo5.Items.Count
					If Strings.Left(VB6.GetItemString(Combo5, kk - 1), Len(VB6.GetItemString(Combo5, kk - 1)) - 5) = telg Then Exit For
				Next kk
				' A new key is added with the current counter, that number goes into CarTable2 for
				' this row, and the counter advances. Str gives a leading space, as in " 13",
				' which Val reads correctly. A match instead stores the last four characters of
				' the matched item, its existing number.
				If kk = Combo5.Items.Count + 1 Then
					Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
					okrug()
					CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Text1(16).Text)
					_channelIndex = _channelIndex + 1
					Text1(16).Text = Str(Val(Text1(16).Text) + 1)
				Else
					CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Strings.Right(VB6.GetItemString(Combo5, kk - 1), 4))
					_channelIndex = _channelIndex + 1
				End If
			End If
			If _drawHeight <= _drawWidth And _keyIndexA = 5 And irisg = 0 Then
				' A square field with both counts 5 already has its "2_" key from the block above.
				' Jumping to metka10 keeps a second identical key from being recorded.
				If _drawWidth = _drawHeight And _keyIndexB = 5 Then GoTo metka10
				telg = "2_" & Format((_drawHeight - 2 * _baseOffset + _quantityX), "0") & "_" & Format((_shiftValueA * 2 + _quantityX + _deltaPop), "0") & "_" & Format(2 * Math.Sqrt((((_drawHeight - 2 * _baseOffset + _quantityX + _deltaPop) / 2) ^ 2) + ((_shiftValueA * 2 + _quantityX + _deltaPop) ^ 2)) + 6.25 * 2 * _quantityX, "0")
				Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
				okrug()
				telg = VB6.GetItemString(Combo5, Combo5.Items.Count - 1)
				Combo5.Items.RemoveAt(Combo5.Items.Count - 1)
				telg = Strings.Left(telg, Len(telg) - 5)
				For kk = 1 To Combo5.Items.Count
					If Strings.Left(VB6.GetItemString(Combo5, kk - 1), Len(VB6.GetItemString(Combo5, kk - 1)) - 5) = telg Then Exit For
				Next kk
				If kk = Combo5.Items.Count + 1 Then
					Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
					okrug()
					CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Text1(16).Text)
					_channelIndex = _channelIndex + 1
					Text1(16).Text = Str(Val(Text1(16).Text) + 1)
				Else
					CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Strings.Right(VB6.GetItemString(Combo5, kk - 1), 4))
					_channelIndex = _channelIndex + 1
				End If
			End If
metka10:
metka11:
			' With _columnX 1 the Y-direction loop runs first, then the X-direction loop, then the
			' frame key. With _columnX 0 the order is X-direction, then Y-direction. Each loop
			' still runs once per row.
			If _columnX = 1 Then GoTo metka13
metka12:
			jj = 0
			ghk = 0
			ikarn1 = 0
			' Trace with _keyIndexB 9 and ktt ≤ 200. If jjr is 9, kk outside 2..8 is skipped and
			' jj skips every other position, so 3, 5 and 7 are drawn. If jjr is 5 after the
			' diagonals, only 4..6 stay in the window and only 5 is drawn.
			For kk = 1 To _keyIndexB
				' When ktt is above 200 the first and last positions are skipped, and every
				' position between them is drawn without the window or the toggle.
				If ktt > 200 And kk = 1 Then Continue For
				If ktt > 200 And kk = _keyIndexB Then Continue For
				If Not (ktt > 200) Then
					If kk <= (_keyIndexB - jjr) / 2 + 1 Then Continue For
					If kk >= (_keyIndexB + jjr) / 2 Then Continue For
					If jj = 0 Then
						jj = 1
						Continue For
					End If
					If jj = 1 Then jj = 0
					' Setting kk to 4 draws this line at position 4 instead of 5. Next then brings
					' kk back to 5, where jj (now 0) makes that pass skip.
					If _drawHeight < _drawWidth And _keyIndexA = 5 And kk = 5 And _keyIndexB = 6 Then
						kk = 4
					End If
				End If
				' And binds tighter than Or here, so the test is the whole 5-to-7 layout check
				' with kk at 3 or _keyIndexB − 2, or else isog0 being 1.
				If kps1 <= 200 And ktt <= 200 And (_keyIndexA = 5 And _keyIndexB <= 7 And _keyIndexB >= 5 And _drawHeight <= _drawWidth And (kk = 3 Or kk = _keyIndexB - 2)) Or isog0 = 1 Then
					' With isog0, the split lines go at the middle positions. For an even count of
					' 10 they are 5 and 6. For an odd count of 9 the tests pick 4 (4.5 − 4 = 0.5)
					' and 6 (6 − 4.5 = 1.5).
					If kk = 3 And isog0 = 0 Or isog0 = 1 And _keyIndexB Mod 2 = 0 And kk = CShort(_keyIndexB / 2) Or isog0 = 1 And _keyIndexB Mod 2 <> 0 And _keyIndexB / 2 - kk < 0.6 And _keyIndexB / 2 - kk > 0 Then
						' A split position draws one full-height straight line, offset by −r on
						' one side and +r on the other. The line extends by r beyond the top and
						' bottom inner edges, and takes the place of the slanted line with its
						' arcs.
						_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
						_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_shiftValueA * (kk - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
						_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & "))"
						_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_shiftValueA * (kk - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
						_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")) _c)" & UkString
						If irisg = 1 Then
							ii_trans1 = kk
							AppendLeaderCommand3()
						End If
						If irisg = 0 Then
							' Both orientations of the "4_" key are built: telg with width first
							' and grt1 with height first. The width is reduced by the part of the
							' field before this position, and both keys pass through okrug(). A
							' match on either reuses that number, while a new entry is stored only
							' in telg's order.
							telg = "4_" & Format((_drawWidth - 2 * _baseOffset + _quantityX - _shiftValueA * (kk - 1)), "0") & "_" & Format((_drawHeight - 2 * _baseOffset + _quantityX), "0") & "_" & Format(2 * (_drawHeight - 2 * _baseOffset + _quantityX + _deltaPop) + 2 * (_drawWidth - 2 * _baseOffset + _quantityX + _deltaPop - _shiftValueA * (kk - 1)) + 6.25 * 2 * _quantityX, "0")
							grt1 = "4_" & Format((_drawHeight - 2 * _baseOffset + _quantityX), "0") & "_" & Format((_drawWidth - 2 * _baseOffset + _quantityX - _shiftValueA * (kk - 1)), "0") & "_" & Format(2 * (_drawHeight - 2 * _baseOffset + _quantityX + _deltaPop) + 2 * (_drawWidth - 2 * _baseOffset + _quantityX + _deltaPop - _shiftValueA * (kk - 1)) + 6.25 * 2 * _quantityX, "0")
							Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
							okrug()
							telg = VB6.GetItemString(Combo5, Combo5.Items.Count - 1)
							Combo5.Items.RemoveAt(Combo5.Items.Count - 1)
							telg = Strings.Left(telg, Len(telg) - 5)
							Combo5.Items.Add(grt1 & Format(Val(Text1(16).Text), "_0000"))
							okrug()
							grt1 = VB6.GetItemString(Combo5, Combo5.Items.Count - 1)
							Combo5.Items.RemoveAt(Combo5.Items.Count - 1)
							grt1 = Strings.Left(grt1, Len(grt1) - 5)
							For kp = 1 To Combo5.Items.Count
								If Strings.Left(VB6.GetItemString(Combo5, kp - 1), Len(VB6.GetItemString(Combo5, kp - 1)) - 5) = telg Then Exit For
								If Strings.Left(VB6.GetItemString(Combo5, kp - 1), Len(VB6.GetItemString(Combo5, kp - 1)) - 5) = grt1 Then Exit For
							Next kp
							If kp = Combo5.Items.Count + 1 Then
								Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
								okrug()
								CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Text1(16).Text)
								_channelIndex = _channelIndex + 1
								Text1(16).Text = Str(Val(Text1(16).Text) + 1)
							Else
								CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Strings.Right(VB6.GetItemString(Combo5, kp - 1), 4))
								_channelIndex = _channelIndex + 1
							End If
						End If
						Continue For
					ElseIf kk = _keyIndexB - 2 And isog0 = 0 Or isog0 = 1 And _keyIndexB Mod 2 = 0 And kk = CShort(_keyIndexB / 2 + 1) Or isog0 = 1 And _keyIndexB Mod 2 <> 0 And kk - _keyIndexB / 2 < 1.6 And kk - _keyIndexB / 2 > 0.6 Then
						_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
						_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_shiftValueA * (kk - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
						_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & "))"
						_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_shiftValueA * (kk - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
						_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")) _c)" & UkString
						If irisg = 1 Then
							ii_trans1 = kk
							AppendLeaderCommand4()
						End If
						If irisg = 0 Then
							' The mirrored split line uses the part of the field after the
							' position, _keyIndexB − kk pitches, so opposite sides of the split
							' give equal keys in a symmetric layout.
							telg = "4_" & Format((_drawWidth - 2 * _baseOffset + _quantityX - _shiftValueA * (_keyIndexB - kk)), "0") & "_" & Format((_drawHeight - 2 * _baseOffset + _quantityX), "0") & "_" & Format(2 * (_drawHeight - 2 * _baseOffset + _quantityX + _deltaPop) + 2 * (_drawWidth - 2 * _baseOffset + _quantityX + _deltaPop - _shiftValueA * (_keyIndexB - kk)) + 6.25 * 2 * _quantityX, "0")
							grt1 = "4_" & Format((_drawHeight - 2 * _baseOffset + _quantityX), "0") & "_" & Format((_drawWidth - 2 * _baseOffset + _quantityX - _shiftValueA * (_keyIndexB - kk)), "0") & "_" & Format(2 * (_drawHeight - 2 * _baseOffset + _quantityX + _deltaPop) + 2 * (_drawWidth - 2 * _baseOffset + _quantityX + _deltaPop - _shiftValueA * (_keyIndexB - kk)) + 6.25 * 2 * _quantityX, "0")
							Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
							okrug()
							telg = VB6.GetItemString(Combo5, Combo5.Items.Count - 1)
							Combo5.Items.RemoveAt(Combo5.Items.Count - 1)
							telg = Strings.Left(telg, Len(telg) - 5)
							Combo5.Items.Add(grt1 & Format(Val(Text1(16).Text), "_0000"))
							okrug()
							grt1 = VB6.GetItemString(Combo5, Combo5.Items.Count - 1)
							Combo5.Items.RemoveAt(Combo5.Items.Count - 1)
							grt1 = Strings.Left(grt1, Len(grt1) - 5)
							For kp = 1 To Combo5.Items.Count
								If Strings.Left(VB6.GetItemString(Combo5, kp - 1), Len(VB6.GetItemString(Combo5, kp - 1)) - 5) = telg Then Exit For
								If Strings.Left(VB6.GetItemString(Combo5, kp - 1), Len(VB6.GetItemString(Combo5, kp - 1)) - 5) = grt1 Then Exit For
							Next kp
							If kp = Combo5.Items.Count + 1 Then
								Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
								okrug()
								CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Text1(16).Text)
								_channelIndex = _channelIndex + 1
								Text1(16).Text = Str(Val(Text1(16).Text) + 1)
							Else
								CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Strings.Right(VB6.GetItemString(Combo5, kp - 1), 4))
								_channelIndex = _channelIndex + 1
							End If
						End If
						Continue For
					End If
				End If
				' A regular interior line is drawn at x = b + _shiftValueA·(kk − 1). It runs
				' slanted from (x + r, b) to (x − r, H − b), with a short 2·_quantityX line at
				' each end and arcs centred on (x, b) and (x, H − b).
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_shiftValueA * (kk - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_shiftValueA * (kk - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & ")) _c)" & UkString

				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_shiftValueA * (kk - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_shiftValueA * (kk - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset + _quantityX * 2) / VscValue), "0") & ")) _c)" & UkString

				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_shiftValueA * (kk - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_shiftValueA * (kk - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset - _quantityX * 2) / VscValue), "0") & ")) _c)" & UkString

				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_shiftValueA * (kk - 1) + _baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_shiftValueA * (kk - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format((_baseOffset / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_shiftValueA * (kk - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format((_baseOffset / VscValue), "0") & ")))" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_shiftValueA * (kk - 1) + _baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_shiftValueA * (kk - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_shiftValueA * (kk - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_drawHeight - _baseOffset) / VscValue), "0") & ")))" & UkString

				' The leader is appended only for the first regular line in this loop, since ghk
				' stays 1 afterwards.
				If irisg = 1 And ghk = 0 Then
					ii_trans1 = kk
					AppendLeaderCommand5()
					ghk = 1
				End If
				' Every regular line adds 1 to CarTable2 slot 6, or to slot 7 once ikarn1 is set.
				' Only the first line also records a shape key.
				If irisg = 0 Then
					If ikarn1 = 0 Then
						CarTable2(CfIndex, k0, 6) = CarTable2(CfIndex, k0, 6) + 1
					Else
						CarTable2(CfIndex, k0, 7) = CarTable2(CfIndex, k0, 7) + 1
					End If
					If ghk = 1 Then Continue For
					ghk = 1
					' The "3_" key holds the inner height plus _quantityX, then that value plus
					' _deltaPop and 12.5·_quantityX. With _drawHeight 2000, b 100, _quantityX 16
					' and _deltaPop 8, the key is "3_1816_2024".
					telg = "3_" & Format((_drawHeight - 2 * _baseOffset + _quantityX), "0") & "_" & Format((_drawHeight - 2 * _baseOffset + _quantityX + _deltaPop + 6.25 * 2 * _quantityX), "0")
					Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
					okrug()
					telg = VB6.GetItemString(Combo5, Combo5.Items.Count - 1)
					Combo5.Items.RemoveAt(Combo5.Items.Count - 1)
					telg = Strings.Left(telg, Len(telg) - 5)
					For kp = 1 To Combo5.Items.Count
						' An existing "5_" item with the same sizes also counts as a match, so the
						' two directions share one number when their sizes agree.
						If Strings.Left(VB6.GetItemString(Combo5, kp - 1), Len(VB6.GetItemString(Combo5, kp - 1)) - 5) = telg Or Strings.Left(VB6.GetItemString(Combo5, kp - 1), Len(VB6.GetItemString(Combo5, kp - 1)) - 5) = "5_" & Strings.Right(telg, Len(telg) - 2) Then Exit For
					Next kp
					If kp = Combo5.Items.Count + 1 Then
						Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
						okrug()
						CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Text1(16).Text)
						_channelIndex = _channelIndex + 1
						Text1(16).Text = Str(Val(Text1(16).Text) + 1)
					Else
						CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Strings.Right(VB6.GetItemString(Combo5, kp - 1), 4))
						_channelIndex = _channelIndex + 1

						' When the match is a "5_" item, the count already added to slot 6 moves
						' to slot 7, and ikarn1 sends the rest of this loop's counts to slot 7 as
						' well.
						If Strings.Left(VB6.GetItemString(Combo5, kp - 1), 2) = "5_" Then
							CarTable2(CfIndex, k0, 6) = CarTable2(CfIndex, k0, 6) - 1
							CarTable2(CfIndex, k0, 7) = CarTable2(CfIndex, k0, 7) + 1
							ikarn1 = 1
						End If
					End If
				End If
			Next kk
			' For _columnX 1 this loop was the second one, so control skips the Y-direction loop
			' and goes to the frame key.
			If _columnX = 1 Then GoTo metka16
metka13:
			' jj, ghk and ikarn1 are reset so the Y-direction loop starts its toggle, its
			' once-only key and its slot choice fresh.
			jj = 0
			ghk = 0
			ikarn1 = 0
metka14:
			For kk = 1 To _keyIndexA
				' This loop mirrors the X-direction loop for rows at y = b + _shiftValueB·(kk −
				' 1). It uses kps1, _keyIndexA and jrf in place of ktt, _keyIndexB and jjr.
				If kps1 > 200 And kk = 1 Then Continue For
				If kps1 > 200 And kk = _keyIndexA Then Continue For
				If Not (kps1 > 200) Then
					' For a row with code 1 or 2, every position with kps1 ≤ 200 jumps to metka15
					' and is only counted, not drawn.
					If isogFlag = 1 Then GoTo metka15
					If kk <= (_keyIndexA - jrf) / 2 + 1 Then Continue For
					If kk >= (_keyIndexA + jrf) / 2 Then Continue For
					If jj = 0 Then
						jj = 1
						Continue For
					End If
					If jj = 1 Then jj = 0
					' Setting kk to 4 mirrors the X-direction case: position 4 is drawn instead of
					' 5, and the repeated pass at 5 is skipped by the toggle.
					If _drawWidth < _drawHeight And _keyIndexB = 5 And kk = 5 And _keyIndexA = 6 Then kk = 4
				End If
				' btor picks the middle positions here in the same way isog0 does in the
				' X-direction loop.
				If kps1 <= 200 And ktt <= 200 And (_keyIndexB = 5 And _keyIndexA <= 7 And _keyIndexA >= 5 And _drawWidth <= _drawHeight And (kk = 3 Or kk = _keyIndexA - 2)) Or btor = 1 Then
					If kk = 3 And btor = 0 Or btor = 1 And _keyIndexA Mod 2 = 0 And kk = CShort(_keyIndexA / 2) Or btor = 1 And _keyIndexA Mod 2 <> 0 And _keyIndexA / 2 - kk < 0.6 And _keyIndexA / 2 - kk > 0 Then
						' A split row draws one full-width horizontal line offset by ∓r that
						' extends r past the left and right inner edges. The "4_" keys shorten the
						' height by the part of the field below this row, or above it for the
						' mirrored case.
						_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
						_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
						_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_shiftValueB * (kk - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & "))"
						_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
						_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_shiftValueB * (kk - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")) _c)" & UkString
						If irisg = 1 Then
							ii_trans1 = kk
							AppendLeaderCommand6()
						End If
						If irisg = 0 Then
							telg = "4_" & Format((_drawWidth - 2 * _baseOffset + _quantityX), "0") & "_" & Format((_drawHeight - 2 * _baseOffset + _quantityX - _shiftValueB * (kk - 1)), "0") & "_" & Format(2 * (_drawHeight - 2 * _baseOffset + _quantityX + _deltaPop - _shiftValueB * (kk - 1)) + 2 * (_drawWidth - 2 * _baseOffset + _quantityX + _deltaPop) + 6.25 * 2 * _quantityX, "0")
							grt1 = "4_" & Format((_drawHeight - 2 * _baseOffset + _quantityX - _shiftValueB * (kk - 1)), "0") & "_" & Format((_drawWidth - 2 * _baseOffset + _quantityX), "0") & "_" & Format(2 * (_drawHeight - 2 * _baseOffset + _quantityX + _deltaPop - _shiftValueB * (kk - 1)) + 2 * (_drawWidth - 2 * _baseOffset + _quantityX + _deltaPop) + 6.25 * 2 * _quantityX, "0")
							Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
							okrug()
							telg = VB6.GetItemString(Combo5, Combo5.Items.Count - 1)
							Combo5.Items.RemoveAt(Combo5.Items.Count - 1)
							telg = Strings.Left(telg, Len(telg) - 5)
							Combo5.Items.Add(grt1 & Format(Val(Text1(16).Text), "_0000"))
							okrug()
							grt1 = VB6.GetItemString(Combo5, Combo5.Items.Count - 1)
							Combo5.Items.RemoveAt(Combo5.Items.Count - 1)
							grt1 = Strings.Left(grt1, Len(grt1) - 5)
							For kp = 1 To Combo5.Items.Count
								If Strings.Left(VB6.GetItemString(Combo5, kp - 1), Len(VB6.GetItemString(Combo5, kp - 1)) - 5) = telg Then Exit For
								If Strings.Left(VB6.GetItemString(Combo5, kp - 1), Len(VB6.GetItemString(Combo5, kp - 1)) - 5) = grt1 Then Exit For
							Next kp
							If kp = Combo5.Items.Count + 1 Then
								Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
								okrug()
								CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Text1(16).Text)
								_channelIndex = _channelIndex + 1
								Text1(16).Text = Str(Val(Text1(16).Text) + 1)
							Else
								CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Strings.Right(VB6.GetItemString(Combo5, kp - 1), 4))
								_channelIndex = _channelIndex + 1
							End If
						End If
						Continue For
					ElseIf kk = _keyIndexA - 2 And btor = 0 Or btor = 1 And _keyIndexA Mod 2 = 0 And kk = CShort(_keyIndexA / 2 + 1) Or btor = 1 And _keyIndexA Mod 2 <> 0 And kk - _keyIndexA / 2 < 1.6 And kk - _keyIndexA / 2 > 0.6 Then
						_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
						_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")"
						_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_shiftValueB * (kk - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & "))"
						_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")"
						_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_shiftValueB * (kk - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")) _c)" & UkString
						If irisg = 1 Then
							ii_trans1 = kk
							AppendLeaderCommand7()
						End If
						If irisg = 0 Then
							telg = "4_" & Format((_drawWidth - 2 * _baseOffset + _quantityX), "0") & "_" & Format((_drawHeight - 2 * _baseOffset + _quantityX - _shiftValueB * (_keyIndexA - kk)), "0") & "_" & Format(2 * (_drawHeight - 2 * _baseOffset + _quantityX + _deltaPop - _shiftValueB * (_keyIndexA - kk)) + 2 * (_drawWidth - 2 * _baseOffset + _quantityX + _deltaPop) + 6.25 * 2 * _quantityX, "0")
							grt1 = "4_" & Format((_drawHeight - 2 * _baseOffset + _quantityX - _shiftValueB * (_keyIndexA - kk)), "0") & "_" & Format((_drawWidth - 2 * _baseOffset + _quantityX), "0") & "_" & Format(2 * (_drawHeight - 2 * _baseOffset + _quantityX + _deltaPop - _shiftValueB * (_keyIndexA - kk)) + 2 * (_drawWidth - 2 * _baseOffset + _quantityX + _deltaPop) + 6.25 * 2 * _quantityX, "0")
							Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
							okrug()
							telg = VB6.GetItemString(Combo5, Combo5.Items.Count - 1)
							Combo5.Items.RemoveAt(Combo5.Items.Count - 1)
							telg = Strings.Left(telg, Len(telg) - 5)
							Combo5.Items.Add(grt1 & Format(Val(Text1(16).Text), "_0000"))
							okrug()
							grt1 = VB6.GetItemString(Combo5, Combo5.Items.Count - 1)
							Combo5.Items.RemoveAt(Combo5.Items.Count - 1)
							grt1 = Strings.Left(grt1, Len(grt1) - 5)
							For kp = 1 To Combo5.Items.Count
								If Strings.Left(VB6.GetItemString(Combo5, kp - 1), Len(VB6.GetItemString(Combo5, kp - 1)) - 5) = telg Then Exit For
								If Strings.Left(VB6.GetItemString(Combo5, kp - 1), Len(VB6.GetItemString(Combo5, kp - 1)) - 5) = grt1 Then Exit For
							Next kp
							If kp = Combo5.Items.Count + 1 Then
								Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
								okrug()
								CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Text1(16).Text)
								_channelIndex = _channelIndex + 1
								Text1(16).Text = Str(Val(Text1(16).Text) + 1)
							Else
								CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Strings.Right(VB6.GetItemString(Combo5, kp - 1), 4))
								_channelIndex = _channelIndex + 1
							End If
						End If
						Continue For
					End If
				End If
				' A regular row runs slanted from (b, y + r) to (W − b, y − r). It has short
				' 2·_quantityX lines at both ends and arcs centred on (b, y) and (W − b, y).
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_shiftValueB * (kk - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_shiftValueB * (kk - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")) _c)" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_shiftValueB * (kk - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset + _quantityX * 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_shiftValueB * (kk - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")) _c)" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_line" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_shiftValueB * (kk - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset - _quantityX * 2) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_shiftValueB * (kk - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")) _c)" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_shiftValueB * (kk - 1) + _baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_shiftValueB * (kk - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_shiftValueB * (kk - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & ")))" & UkString
				_pendingCommands = _pendingCommands & "(command " & Chr(34) & "_arc" & Chr(34)
				_pendingCommands = _pendingCommands & " " & Chr(34) & "_c" & Chr(34)
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_shiftValueB * (kk - 1) + _baseOffset) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_shiftValueB * (kk - 1) + _baseOffset - _quantityX / 2 - _deltaPop / 2) / VscValue), "0") & "))"
				_pendingCommands = _pendingCommands & " (list (+ x1 " & Format(((_drawWidth - _baseOffset) / VscValue), "0") & ")"
				_pendingCommands = _pendingCommands & " (+ y1 " & Format(((_shiftValueB * (kk - 1) + _baseOffset + _quantityX / 2 + _deltaPop / 2) / VscValue), "0") & ")))" & UkString
metka15:
				' metka15 is also where the code 1 or 2 rows enter, so they get the leader and
				' counts without any drawn line.
				If irisg = 1 And ghk = 0 Then
					ii_trans1 = kk
					AppendLeaderCommand8()
					ghk = 1
				End If
				' Counts go to slot 7 here and to slot 6 after a cross-match, the reverse of the
				' X-direction loop.
				If irisg = 0 Then
					If ikarn1 = 0 Then
						CarTable2(CfIndex, k0, 7) = CarTable2(CfIndex, k0, 7) + 1
					Else
						CarTable2(CfIndex, k0, 6) = CarTable2(CfIndex, k0, 6) + 1
					End If
					If ghk = 1 Then Continue For
					ghk = 1
					' A non-zero code changes _drawWidth, _baseOffset and _quantityX in place.
					' Anything run after this in the same row sees the new values, such as the
					' X-direction loop when _columnX is 1 and the frame key. They are set again
					' only when the next row starts.
					If Val(Mid(sros(ipoi, 93), 67, 2)) > 0 Then
						If _drawHeight < _drawWidth Then _drawWidth = _drawHeight
						_baseOffset = _baseOffset - Val(UmFirstMenuItem.Text) / 2 - _quantityX / 2 - Val(DistributionBarDiameterItem.Text) / 2
						_quantityX = Val(DistributionBarDiameterItem.Text)
					End If
					' The "5_" key has the same form as "3_" but uses _drawWidth. A "3_" item with
					' the same sizes also counts as a match, and then one count moves from slot 7
					' to slot 6.
					telg = "5_" & Format((_drawWidth - 2 * _baseOffset + _quantityX), "0") & "_" & Format((_drawWidth - 2 * _baseOffset + _quantityX + _deltaPop + 6.25 * 2 * _quantityX), "0")
					Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
					okrug()
					telg = VB6.GetItemString(Combo5, Combo5.Items.Count - 1)
					Combo5.Items.RemoveAt(Combo5.Items.Count - 1)
					telg = Strings.Left(telg, Len(telg) - 5)
					For kp = 1 To Combo5.Items.Count
						If Strings.Left(VB6.GetItemString(Combo5, kp - 1), Len(VB6.GetItemString(Combo5, kp - 1)) - 5) = telg Or Strings.Left(VB6.GetItemString(Combo5, kp - 1), Len(VB6.GetItemString(Combo5, kp - 1)) - 5) = "3_" & Strings.Right(telg, Len(telg) - 2) Then Exit For
					Next kp
					If kp = Combo5.Items.Count + 1 Then
						Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
						okrug()
						CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Text1(16).Text)
						_channelIndex = _channelIndex + 1
						Text1(16).Text = Str(Val(Text1(16).Text) + 1)
					Else
						CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Strings.Right(VB6.GetItemString(Combo5, kp - 1), 4))
						_channelIndex = _channelIndex + 1

						If Strings.Left(VB6.GetItemString(Combo5, kp - 1), 2) = "3_" Then
							CarTable2(CfIndex, k0, 7) = CarTable2(CfIndex, k0, 7) - 1
							CarTable2(CfIndex, k0, 6) = CarTable2(CfIndex, k0, 6) + 1
							ikarn1 = 1
						End If

					End If
				End If
			Next kk
			' For code 1 or 2 the flag is cleared for the next row, and the frame key at metka16
			' is skipped.
			If Val(Mid(sros(ipoi, 93), 67, 2)) = 1 Or Val(Mid(sros(ipoi, 93), 67, 2)) = 2 Then
				isogFlag = 0
				GoTo metka17
			End If
			If _columnX = 1 Then GoTo metka12
metka16:
			' The leader is skipped for the 5-count layouts whose other count is 6 or 7. Because
			' that test requires more than 5, a 5-by-5 layout still reaches AppendLeaderCommand9.
			If irisg = 1 And btor = 0 And isog0 = 0 Then
				If kps1 <= 200 And ktt <= 200 And (_keyIndexB = 5 And _keyIndexA <= 7 And _keyIndexA > 5 And _drawWidth <= _drawHeight Or _keyIndexA = 5 And _keyIndexB <= 7 And _keyIndexB > 5 And _drawHeight <= _drawWidth) Then
				Else
					AppendLeaderCommand9()
				End If
			End If
			If irisg = 0 And btor = 0 And isog0 = 0 Then
				If kps1 <= 200 And ktt <= 200 And (_keyIndexB = 5 And _keyIndexA <= 7 And _keyIndexA > 5 And _drawWidth <= _drawHeight Or _keyIndexA = 5 And _keyIndexB <= 7 And _keyIndexB > 5 And _drawHeight <= _drawWidth) Then
				Else
					' The "1_" frame key holds inner width and height plus _quantityX and a
					' length. With _drawWidth 1500, _drawHeight 2000, b 100, _quantityX 16 and
					' _deltaPop 8, it is "1_1316_1816_6496" (3648 + 2648 + 200).
					telg = "1_" & Format((_drawWidth - 2 * _baseOffset + _quantityX), "0") & "_" & Format((_drawHeight - 2 * _baseOffset + _quantityX), "0") & "_" & Format(2 * (_drawHeight - 2 * _baseOffset + _quantityX + _deltaPop) + 2 * (_drawWidth - 2 * _baseOffset + _quantityX + _deltaPop) + 6.25 * 2 * _quantityX, "0")
					grt1 = "1_" & Format((_drawHeight - 2 * _baseOffset + _quantityX), "0") & "_" & Format((_drawWidth - 2 * _baseOffset + _quantityX), "0") & "_" & Format(2 * (_drawHeight - 2 * _baseOffset + _quantityX + _deltaPop) + 2 * (_drawWidth - 2 * _baseOffset + _quantityX + _deltaPop) + 6.25 * 2 * _quantityX, "0")
					Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
					okrug()
					telg = VB6.GetItemString(Combo5, Combo5.Items.Count - 1)
					Combo5.Items.RemoveAt(Combo5.Items.Count - 1)
					telg = Strings.Left(telg, Len(telg) - 5)
					Combo5.Items.Add(grt1 & Format(Val(Text1(16).Text), "_0000"))
					okrug()
					grt1 = VB6.GetItemString(Combo5, Combo5.Items.Count - 1)
					Combo5.Items.RemoveAt(Combo5.Items.Count - 1)
					grt1 = Strings.Left(grt1, Len(grt1) - 5)
					For kp = 1 To Combo5.Items.Count
						If Strings.Left(VB6.GetItemString(Combo5, kp - 1), Len(VB6.GetItemString(Combo5, kp - 1)) - 5) = telg Then Exit For
						If Strings.Left(VB6.GetItemString(Combo5, kp - 1), Len(VB6.GetItemString(Combo5, kp - 1)) - 5) = grt1 Then Exit For
					Next kp
					' A new frame key is added in both orientations under the same number, so a
					' later field with width and height swapped matches it directly.
					If kp = Combo5.Items.Count + 1 Then
						Combo5.Items.Add(telg & Format(Val(Text1(16).Text), "_0000"))
						okrug()
						Combo5.Items.Add(grt1 & Format(Val(Text1(16).Text), "_0000"))
						okrug()
						CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Text1(16).Text)
						_channelIndex = _channelIndex + 1
						Text1(16).Text = Str(Val(Text1(16).Text) + 1)
					Else
						CarTable2(CfIndex, k0, _channelIndex + 1) = Val(Strings.Right(VB6.GetItemString(Combo5, kp - 1), 4))
						_channelIndex = _channelIndex + 1
					End If
				End If
			End If
metka17:
			' When irisg is 1 and CarTable1 column 8 of this row is positive, the remaining rows
			' are not processed.
			If irisg = 1 And CarTable1(CfIndex, k0, 8) > 0 Then Exit For
		Next k0
		' A RevIndex 1 run puts back _columnX and CkpIndex and sets bfrev. A RevIndex 0 run calls
		' karkas() and then copies the whole command text into _fontSetting, so karkas() must come
		' before that copy if its output is meant to be included.
		If RevIndex = 1 Then
			_columnX = vsio
			CkpIndex = isog
			bfrev = True
		Else
			karkas()
			_fontSetting = _pendingCommands
		End If
	End Sub
End Class
