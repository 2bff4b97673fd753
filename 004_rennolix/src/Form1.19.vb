Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Each exit past the guard clears itmz. Timer1 is disabled only on timeout and after a full
	''' read or a stop, so an error or an empty file leaves it running for another attempt on a
	''' later tick.
	''' </summary>
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		Dim y, x, w, v, u, t As String
		icheck = 0
		' Reentrancy guard: MsgBox runs a message loop, so further ticks can arrive while a
		' message box from this handler is open. The flag is cleared at L2 and L3, and at the
		' timeout and empty-file exits.
		If itmz = 1 Then Exit Sub
		itmz = 1
		' Both pedestal NDM items start disabled and are only ever enabled below, so after the
		' read they show whether any record of either group carried "#true#" in that field.
		Form3.PedestalNdmItem.Enabled = False
		Form3.PedestalNdmNminItem.Enabled = False
		' Each report chunk starts as an empty string, so a chunk this path never reads goes to
		' ShowDesignWarnings empty. That covers x, w, v, u and t during the first loop, and w, v,
		' u and t whenever iarm_sva is nonzero.
		y = ""
		x = ""
		w = ""
		v = ""
		u = ""
		t = ""
		Dim str_ As String
		' itm counts ticks across calls and is cleared only on timeout or after a full read.
		' Empty-file and error ticks count too, so the 60th tick without a finished read shows the
		' "no answer from the calculation module" message and stops polling.
		itm = itm + 1
		SysText9 = SysText8
		If itm = 60 Then
			Dim itt As Short
			itt = MsgBox("Не получен ответ от расчетного модуля !", MsgBoxStyle.Exclamation, "Расчет армирования")
			itmz = 0
			Timer1.Enabled = False
			itm = 0
			Exit Sub
		End If
		' From here any runtime error lands at L2, including FileLen on a file that does not exist
		' yet; Timer1 stays enabled, so the next tick tries again.
		On Error GoTo L2
		Dim ll As Double
		ll = FileLen(stempdir_ & "1.rmo")
		If ll = 0 Then
			itmz = 0
			Exit Sub
		End If
		' Reading from the copy 2.rmo leaves 1.rmo itself unopened by this handler. Handle 1 is
		' closed on every path that follows.
		FileCopy(stempdir_ & "1.rmo", stempdir_ & "2.rmo")
		FileOpen(1, stempdir_ & "2.rmo", OpenMode.Input)
		nkion1 = 0
		nkiarsvn1 = 0
		Dim j As Short
		Dim komt_1, komt_2, komt_3 As Short
		' Fields are positional, so each one is read with INPUT whichever branch is taken;
		' skipping a read would shift every later value, slab blocks included. A record has
		' sixteen fields, twenty when iarm_sva is nonzero. Nothing here resets QValue, nkiom or
		' the other maxima, so each tick folds its records into the values already held.
		For j = 1 To ikolm
			INPUT(1, str_)
			' With iarm_sva = 0 this flag is read and ignored. Otherwise it sets PileNmaxNdmItem
			' both ways, so the last record's flag wins, unlike the pedestal flags that follow.
			If iarm_sva = 0 Then GoTo L20
			If LCase(str_) = "#true#" Then
				Form3.PileNmaxNdmItem.Enabled = True
			Else
				Form3.PileNmaxNdmItem.Enabled = False
			End If
L20:
			INPUT(1, str_)
			If LCase(str_) = "#true#" Then
				Form3.PedestalNdmItem.Enabled = True
			End If
			INPUT(1, str_)
			If LCase(str_) = "#true#" Then
				Form3.PedestalNdmNminItem.Enabled = True
			End If
			INPUT(1, str_)
			If iarm_sva = 0 Then
				' Combo14 indices 1 and 3 blank this group's value, text and report chunk y;
				' indices 2 and 4 do the same for the second group.
				If str_ = "none" Or Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 3 Then
					Text3.Text = "нет расчетного усилия"
					Form3.PedestalMxItem.Enabled = False
				Else
					Text3.Text = str_
					Form3.PedestalMxItem.Enabled = True
				End If
				INPUT(1, str_)
				Text1(0).Text = str_
				If Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 3 Then Text1(0).Text = ""
				GoTo L21
			End If
			' With iarm_sva nonzero the value and text go to MainForm's Text3 and Text1(2) without
			' a Combo14 check, though y below is still blanked.
			If str_ = "none" Then
				My.Forms.MainForm.Text3.Text = "нет расчетного усилия"
			Else
				My.Forms.MainForm.Text3.Text = str_
			End If
			INPUT(1, str_)
			My.Forms.MainForm.Text1(2).Text = str_
L21:
			INPUT(1, y)
			If Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 3 Then
				y = ""
			End If
			INPUT(1, ssvaya5)
			' "!" sets nkiom and the two nkia_ values to -1. nkiom <> -1 gates ankerpodk_a and
			' nkiom >= 0 gates its update, so within this handler that -1 is never raised again.
			If ssvaya5 = "!" And iarm_sva = 0 Then
				nkiom = -1
				nkia_1b = -1
				nkia_2b = -1
			End If
			If ssvaya5 = "!" And iarm_sva <> 0 Then
				nkiarsvma = -1
			End If
			INPUT(1, ssvaya50)
			INPUT(1, isv_d5)
			INPUT(1, isv_k5)
			' ankerpodk_a runs only after ssvaya50, isv_d5 and isv_k5 of this record have been
			' read, so those globals hold this record's values during the call; a non-numeric
			' ssvaya50 gives Val 0 and skips it.
			If nkiom <> -1 And iarm_sva = 0 And Check3.CheckState = System.Windows.Forms.CheckState.Checked And Val(ssvaya50) > 0 Then Call ankerpodk_a()
			If iarm_sva <> 0 Then
				If nkiarsvma <> -1 And My.Forms.MainForm.Option1.Checked = True And My.Forms.PileCapacityForm.Check4.Checked = True Then Call ankersv_a()
			End If
			' A field starting with "-" carries no number and is skipped. Otherwise three
			' characters are dropped and the first comma becomes a dot, since Val only reads "."
			' as decimal point: "ab 12,5" becomes "12,5", then "12.5", and Val gives 12.5.
			INPUT(1, str_)
			If Microsoft.VisualBasic.Left(str_, 1) <> "-" Then
				str_ = Microsoft.VisualBasic.Right(str_, Len(str_) - 3)
				Dim nngss As Short
				nngss = InStr(1, str_, ",", CompareMethod.Text)
				If nngss > 0 Then
					str_ = Microsoft.VisualBasic.Left(str_, nngss - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - nngss)
				End If
				If iarm_sva = 0 Then
					Dim nkioqt As Single
					nkioqt = Val(str_)
					' QValue keeps the largest value over the records of both groups and, unlike
					' QaXValue below, has no guard on its current sign.
					If nkioqt > QValue Then QValue = nkioqt
				Else
					Dim nkiarsvqbt As Single
					nkiarsvqbt = Val(str_)
					If nkiarsvqbt > nkiarsvqb Then nkiarsvqb = nkiarsvqbt
				End If
			End If
			INPUT(1, str_)
			If Microsoft.VisualBasic.Left(str_, 1) <> "-" Then
				str_ = Microsoft.VisualBasic.Right(str_, Len(str_) - 3)
				Dim nngss As Short
				nngss = InStr(1, str_, ",", CompareMethod.Text)
				If nngss > 0 Then
					str_ = Microsoft.VisualBasic.Left(str_, nngss - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - nngss)
				End If
				If iarm_sva = 0 Then
					Dim nkioqxt As Single
					nkioqxt = Val(str_)
					' QaXValue only rises while non-negative: 2.1 followed by a field giving 3.4
					' becomes 3.4, but a current -1 stays -1.
					If nkioqxt > QaXValue And QaXValue >= 0 Then QaXValue = nkioqxt
				Else
					Dim nkiarsvqat As Single
					nkiarsvqat = Val(str_)
					If nkiarsvqat > nkiarsvqa Then nkiarsvqa = nkiarsvqat
				End If
			End If
			INPUT(1, str_)
			' InStr returns 0 when "М < Mcrc" is absent, so the test passes when it is absent or
			' starts the field.
			If Microsoft.VisualBasic.Left(str_, 1) <> "-" And InStr(1, str_, "М < Mcrc") <= 1 Then
				komt_1 = InStr(1, str_, "Rs,ser < Gs")
				' "Rs,ser < Gs" sets the running value to -1, and updates need it >= 0, so neither
				' this field's number nor any later one replaces it. Five characters are dropped
				' here, not three.
				If komt_1 >= 1 And iarm_sva = 0 Then qkitro = -1
				If komt_1 >= 1 And iarm_sva <> 0 Then nkiarsvtrp = -1
				str_ = Microsoft.VisualBasic.Right(str_, Len(str_) - 5)
				komt_3 = InStr(1, str_, ",", CompareMethod.Text)
				If komt_3 > 0 Then
					str_ = Microsoft.VisualBasic.Left(str_, komt_3 - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - komt_3)
				End If
				If iarm_sva = 0 Then
					Dim qkitrot As Single
					qkitrot = Val(str_)
					If qkitrot > qkitro And qkitro >= 0 Then qkitro = qkitrot
				Else
					Dim nkiarsvtrpt As Single
					nkiarsvtrpt = Val(str_)
					If nkiarsvtrpt > nkiarsvtrp And nkiarsvtrp >= 0 Then nkiarsvtrp = nkiarsvtrpt
				End If
			End If
			INPUT(1, str_)
			If Microsoft.VisualBasic.Left(str_, 1) <> "-" And InStr(1, str_, "М < Mcrc") <= 1 Then
				' Here the five characters are dropped before the "Rs,ser < Gs" search, so the
				' search runs on the shortened text.
				str_ = Microsoft.VisualBasic.Right(str_, Len(str_) - 5)
				komt_1 = InStr(1, str_, "Rs,ser < Gs")
				If komt_1 >= 1 And iarm_sva = 0 Then qkitro1 = -1
				If komt_1 >= 1 And iarm_sva <> 0 Then nkiarsvtrk = -1
				komt_2 = InStr(1, str_, ",", CompareMethod.Text)
				If komt_2 > 0 Then
					str_ = Microsoft.VisualBasic.Left(str_, komt_2 - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - komt_2)
				End If
				If iarm_sva = 0 Then
					Dim qkitro1t As Single
					qkitro1t = Val(str_)
					If qkitro1t > qkitro1 And qkitro1 >= 0 Then qkitro1 = qkitro1t
				Else
					Dim nkiarsvtrkt As Single
					nkiarsvtrkt = Val(str_)
					If nkiarsvtrkt > nkiarsvtrk And nkiarsvtrk >= 0 Then nkiarsvtrk = nkiarsvtrkt
				End If
			End If
			' A ratio outside 0..1 folds ssvaya5/ssvaya50 into nkiom or nkiarsvma and marks
			' ssvaya5 "!". With "3" and "2" the quotient is 1.5, which replaces an nkiom of 1.2;
			' the <> 0 test keeps a zero divisor out.
			INPUT(1, str_)
			Dim ngss As Short
			ngss = InStr(1, str_, ",", CompareMethod.Text)
			If ngss > 0 Then
				str_ = Microsoft.VisualBasic.Left(str_, ngss - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - ngss)
			End If
			If Val(str_) < 0 Or Val(str_) > 1 Then
				If nkiom >= 0 And iarm_sva = 0 And Val(ssvaya50) <> 0 And ssvaya5 <> "!" Then
					Dim nkiomt As Single
					nkiomt = Val(ssvaya5) / Val(ssvaya50)
					If nkiomt > nkiom Then nkiom = nkiomt
				End If
				If nkiarsvma >= 0 And iarm_sva <> 0 And Val(ssvaya50) <> 0 And ssvaya5 <> "!" Then
					Dim nkiarsvmat As Single
					nkiarsvmat = Val(ssvaya5) / Val(ssvaya50)
					If nkiarsvmat > nkiarsvma Then nkiarsvma = nkiarsvmat
				End If
				ssvaya5 = "!"
			End If
			If iarm_sva = 0 Then
				nkion1 = Val(str_)
				' And binds tighter than Or: nkion rises only while non-negative but takes any
				' negative value at once. Reading 0.4, 0.7, -1, 0.9 leaves 0.7, then -1, then -1.
				If nkion1 > nkion And nkion >= 0 Or nkion1 < 0 Then nkion = nkion1
			Else
				nkiarsvn1 = Val(str_)
				If nkiarsvn1 > nkiarsvn And nkiarsvn >= 0 Or nkiarsvn1 < 0 Then nkiarsvn = nkiarsvn1
			End If
			INPUT(1, ikolswpop1x_)
			If ikolswpop1x_ > ikolswpopx_ Then
				ikolswpopx_ = ikolswpop1x_
			End If
			' With iarm_sva nonzero, a dspop1 above dspop puts spop1 and spop2 on MainForm. A
			' dspop1 of -1 instead shows "Unsatisfactory result", and both cases store the value
			' in dspop for the next comparison.
			If iarm_sva <> 0 Then
				INPUT(1, spop1)
				INPUT(1, spop2)
				INPUT(1, dspop1)
				If dspop1 > dspop Then
					My.Forms.MainForm.Text5.Text = spop1
					My.Forms.MainForm.Text4.Text = spop2
					dspop = CStr(dspop1)
				End If
				If dspop1 = -1 Then
					My.Forms.MainForm.Text5.Text = ""
					My.Forms.MainForm.Text4.Text = "Неудовлетворительный результат"
					dspop = CStr(dspop1)
				End If
				INPUT(1, ikolswpop1)
				If ikolswpop1 > ikolswpop Then
					ikolswpop = ikolswpop1
				End If
			End If
			' Chunks for every record but the last go to ShowDesignWarnings here, followed by
			' mix_455. The last record waits for L501, by which time the slab chunks are filled
			' too.
			If j <> ikolm Then
				s1_trans = y
				s2_trans = x
				s3_trans = w
				s4_trans = v
				s5_trans = u
				s6_trans = t
				Call ShowDesignWarnings()
				Call mix_455()
			End If
		Next j
		' This loop mirrors the first for the second group, using Text5/Text4, PedestalMyItem,
		' ssvaya6/ssvaya60, QaYValue, ikolswpopy_ and the _b routines; QValue, qkitro, qkitro1,
		' nkion and nkiom stay shared with the first group.
		For j = 1 To ikolm
			INPUT(1, str_)
			If iarm_sva = 0 Then GoTo L30
			If LCase(str_) = "#true#" Then
				Form3.PileNminNdmItem.Enabled = True
			Else
				Form3.PileNminNdmItem.Enabled = False
			End If
L30:
			INPUT(1, str_)
			If LCase(str_) = "#true#" Then
				Form3.PedestalNdmItem.Enabled = True
			End If
			INPUT(1, str_)
			If LCase(str_) = "#true#" Then
				Form3.PedestalNdmNminItem.Enabled = True
			End If
			INPUT(1, str_)
			If iarm_sva = 0 Then
				If str_ = "none" Or Combo14.SelectedIndex = 2 Or Combo14.SelectedIndex = 4 Then
					Text5.Text = "нет расчетного усилия"
					Form3.PedestalMyItem.Enabled = False
				Else
					Text5.Text = str_
					Form3.PedestalMyItem.Enabled = True
				End If
				INPUT(1, str_)
				Text4.Text = str_
				If Combo14.SelectedIndex = 2 Or Combo14.SelectedIndex = 4 Then Text4.Text = ""
				GoTo L31
			End If
			If str_ = "none" Then
				My.Forms.MainForm.Text6.Text = "нет расчетного усилия"
			Else
				My.Forms.MainForm.Text6.Text = str_
			End If
			INPUT(1, str_)
			My.Forms.MainForm.Text1(5).Text = str_
L31:
			INPUT(1, x)
			If Combo14.SelectedIndex = 2 Or Combo14.SelectedIndex = 4 Then
				x = ""
			End If
			INPUT(1, ssvaya6)
			If ssvaya6 = "!" And iarm_sva = 0 Then
				nkiom = -1
				nkia_1a = -1
				nkia_2a = -1
			End If
			If ssvaya6 = "!" And iarm_sva <> 0 Then
				nkiarsvma = -1
			End If
			INPUT(1, ssvaya60)
			INPUT(1, isv_d6)
			INPUT(1, isv_k6)
			If nkiom <> -1 And iarm_sva = 0 And Check3.CheckState = System.Windows.Forms.CheckState.Checked And Val(ssvaya60) > 0 Then Call ankerpodk_b()
			If iarm_sva <> 0 Then
				If nkiarsvma <> -1 And My.Forms.MainForm.Option1.Checked = True And My.Forms.PileCapacityForm.Check4.Checked = True Then Call ankersv_b()
			End If
			INPUT(1, str_)
			If Microsoft.VisualBasic.Left(str_, 1) <> "-" Then
				str_ = Microsoft.VisualBasic.Right(str_, Len(str_) - 3)
				Dim nngss As Short
				nngss = InStr(1, str_, ",", CompareMethod.Text)
				If nngss > 0 Then
					str_ = Microsoft.VisualBasic.Left(str_, nngss - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - nngss)
				End If
				If iarm_sva = 0 Then
					Dim nkioqt As Single
					nkioqt = Val(str_)
					If nkioqt > QValue Then QValue = nkioqt
				Else
					Dim nkiarsvqbt As Single
					nkiarsvqbt = Val(str_)
					If nkiarsvqbt > nkiarsvqb Then nkiarsvqb = nkiarsvqbt
				End If
			End If
			INPUT(1, str_)
			If Microsoft.VisualBasic.Left(str_, 1) <> "-" Then
				str_ = Microsoft.VisualBasic.Right(str_, Len(str_) - 3)
				Dim nngss As Short
				nngss = InStr(1, str_, ",", CompareMethod.Text)
				If nngss > 0 Then
					str_ = Microsoft.VisualBasic.Left(str_, nngss - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - nngss)
				End If
				If iarm_sva = 0 Then
					Dim nkioqyt As Single
					nkioqyt = Val(str_)
					If nkioqyt > QaYValue And QaYValue >= 0 Then QaYValue = nkioqyt
				Else
					Dim nkiarsvqat As Single
					nkiarsvqat = Val(str_)
					If nkiarsvqat > nkiarsvqa Then nkiarsvqa = nkiarsvqat
				End If
			End If
			INPUT(1, str_)
			If Microsoft.VisualBasic.Left(str_, 1) <> "-" And InStr(1, str_, "М < Mcrc") <= 1 Then
				komt_1 = InStr(1, str_, "Rs,ser < Gs")
				If komt_1 >= 1 And iarm_sva = 0 Then qkitro = -1
				If komt_1 >= 1 And iarm_sva <> 0 Then nkiarsvtrp = -1
				str_ = Microsoft.VisualBasic.Right(str_, Len(str_) - 5)
				komt_3 = InStr(1, str_, ",", CompareMethod.Text)
				If komt_3 > 0 Then
					str_ = Microsoft.VisualBasic.Left(str_, komt_3 - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - komt_3)
				End If
				If iarm_sva = 0 Then
					Dim qkitrot As Single
					qkitrot = Val(str_)
					If qkitrot > qkitro And qkitro >= 0 Then qkitro = qkitrot
				Else
					Dim nkiarsvtrpt As Single
					nkiarsvtrpt = Val(str_)
					If nkiarsvtrpt > nkiarsvtrp And nkiarsvtrp >= 0 Then nkiarsvtrp = nkiarsvtrpt
				End If
			End If
			INPUT(1, str_)
			If Microsoft.VisualBasic.Left(str_, 1) <> "-" And InStr(1, str_, "М < Mcrc") <= 1 Then
				str_ = Microsoft.VisualBasic.Right(str_, Len(str_) - 5)
				komt_1 = InStr(1, str_, "Rs,ser < Gs")
				If komt_1 >= 1 And iarm_sva = 0 Then qkitro1 = -1
				If komt_1 >= 1 And iarm_sva <> 0 Then nkiarsvtrk = -1
				komt_2 = InStr(1, str_, ",", CompareMethod.Text)
				If komt_2 > 0 Then
					str_ = Microsoft.VisualBasic.Left(str_, komt_2 - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - komt_2)
				End If
				If iarm_sva = 0 Then
					Dim qkitro1t As Single
					qkitro1t = Val(str_)
					If qkitro1t > qkitro1 And qkitro1 >= 0 Then qkitro1 = qkitro1t
				Else
					Dim nkiarsvtrkt As Single
					nkiarsvtrkt = Val(str_)
					If nkiarsvtrkt > nkiarsvtrk And nkiarsvtrk >= 0 Then nkiarsvtrk = nkiarsvtrkt
				End If
			End If
			INPUT(1, str_)
			Dim ngss As Short
			ngss = InStr(1, str_, ",", CompareMethod.Text)
			If ngss > 0 Then
				str_ = Microsoft.VisualBasic.Left(str_, ngss - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - ngss)
			End If
			If iarm_sva = 0 Then
				nkion1 = Val(str_)
				If nkion1 > nkion And nkion >= 0 Or nkion1 < 0 Then nkion = nkion1
			Else
				nkiarsvn1 = Val(str_)
				If nkiarsvn1 > nkiarsvn And nkiarsvn >= 0 Or nkiarsvn1 < 0 Then nkiarsvn = nkiarsvn1
			End If
			INPUT(1, ikolswpop1y_)
			If ikolswpop1y_ > ikolswpopy_ Then
				ikolswpopy_ = ikolswpop1y_
			End If
			' Unlike the first loop, this check runs after nkion is updated, tests nkion1 and
			' folds only into nkiom.
			If nkion1 < 0 Or nkion1 > 1 Then
				If nkiom >= 0 And iarm_sva = 0 And Val(ssvaya60) <> 0 And ssvaya6 <> "!" Then
					Dim nkiomt As Single
					nkiomt = Val(ssvaya6) / Val(ssvaya60)
					If nkiomt > nkiom Then nkiom = nkiomt
				End If
				ssvaya6 = "!"
			End If
			If iarm_sva <> 0 Then
				INPUT(1, spop1)
				INPUT(1, spop2)
				INPUT(1, dspop1)
				If dspop1 > dspop Then
					My.Forms.MainForm.Text5.Text = spop1
					My.Forms.MainForm.Text4.Text = spop2
					dspop = CStr(dspop1)
				End If
				If dspop1 = -1 Then
					My.Forms.MainForm.Text5.Text = ""
					My.Forms.MainForm.Text4.Text = "Неудовлетворительный результат"
					dspop = CStr(dspop1)
				End If
				INPUT(1, ikolswpop1)
				If ikolswpop1 > ikolswpop Then
					ikolswpop = ikolswpop1
				End If
				' With iarm_sva nonzero, reading ends after the first record of this group. The
				' remaining records, the slab blocks, the red ReportBox prompts and the report
				' append are all skipped.
				GoTo L501
			End If
			If j <> ikolm Then
				s1_trans = y
				s2_trans = x
				s3_trans = w
				s4_trans = v
				s5_trans = u
				s6_trans = t
				Call ShowDesignWarnings()
				Call mix_455()
			End If
		Next j
		j = 0
		' Each slab block reads, in order: a value, or the sentinel "plus" for top and "minus" for
		' bottom; a text; a report chunk; ssvayaN; ssvayaN0; isv_dN; isv_kN; two discarded fields;
		' two crack fields; and rp_x, which the next block overwrites.
		INPUT(1, str_)
		Dim str_1 As String
		Dim rp_x As Double
		' str_1 keeps the value for the sentinel test, since str_ is reused for the following
		' fields.
		str_1 = str_
		If str_ = "plus" Then
			Text7.Text = "нет расчетного усилия"
			Form3.SlabMxTopItem.Enabled = False
		Else
			Text7.Text = str_
			Form3.SlabMxTopItem.Enabled = True
		End If
		INPUT(1, str_)
		Text6.Text = str_
		INPUT(1, w)
		INPUT(1, ssvaya1)
		INPUT(1, ssvaya10)
		INPUT(1, isv_d1)
		INPUT(1, isv_k1)
		INPUT(1, str_)
		INPUT(1, str_)
		INPUT(1, str_)
		' All four blocks fold their crack values into the same TpLeftValue and TkLeftValue, so
		' these end as maxima over the whole slab, with the same lasting -1 on "Rs,ser < Gs"; a
		' block without a design force adds nothing.
		If Microsoft.VisualBasic.Left(str_, 1) <> "-" And InStr(1, str_, "М < Mcrc") <= 1 And str_1 <> "plus" Then
			komt_1 = InStr(1, str_, "Rs,ser < Gs")
			If komt_1 >= 1 Then TpLeftValue = -1
			str_ = Microsoft.VisualBasic.Right(str_, Len(str_) - 5)
			komt_2 = InStr(1, str_, ",", CompareMethod.Text)
			If komt_2 > 0 Then
				str_ = Microsoft.VisualBasic.Left(str_, komt_2 - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - komt_2)
			End If
			Dim qkitrpt As Single
			qkitrpt = Val(str_)
			If qkitrpt > TpLeftValue And TpLeftValue >= 0 Then TpLeftValue = qkitrpt
		End If
		INPUT(1, str_)
		If Microsoft.VisualBasic.Left(str_, 1) <> "-" And InStr(1, str_, "М < Mcrc") <= 1 And str_1 <> "plus" Then
			str_ = Microsoft.VisualBasic.Right(str_, Len(str_) - 5)
			komt_1 = InStr(1, str_, "Rs,ser < Gs")
			If komt_1 >= 1 Then TkLeftValue = -1
			komt_2 = InStr(1, str_, ",", CompareMethod.Text)
			If komt_2 > 0 Then
				str_ = Microsoft.VisualBasic.Left(str_, komt_2 - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - komt_2)
			End If
			Dim qkitrp1t As Single
			qkitrp1t = Val(str_)
			If qkitrp1t > TkLeftValue And TkLeftValue >= 0 Then TkLeftValue = qkitrp1t
		End If
		INPUT(1, rp_x)
		' A block with no design force overwrites the ssvaya1 just read with "-".
		If Text7.Text = "нет расчетного усилия" Then
			ssvaya1 = "-"
		End If
		INPUT(1, str_)
		str_1 = str_
		If str_ = "minus" Then
			Text10.Text = "нет расчетного усилия"
			Form3.SlabMxBottomItem.Enabled = False
		Else
			Text10.Text = str_
			Form3.SlabMxBottomItem.Enabled = True
		End If
		INPUT(1, str_)
		Text12.Text = str_
		INPUT(1, v)
		INPUT(1, ssvaya2)
		INPUT(1, ssvaya20)
		INPUT(1, isv_d2)
		INPUT(1, isv_k2)
		INPUT(1, str_)
		INPUT(1, str_)
		INPUT(1, str_)
		If Microsoft.VisualBasic.Left(str_, 1) <> "-" And InStr(1, str_, "М < Mcrc") <= 1 And str_1 <> "minus" Then
			komt_1 = InStr(1, str_, "Rs,ser < Gs")
			If komt_1 >= 1 Then TpLeftValue = -1
			str_ = Microsoft.VisualBasic.Right(str_, Len(str_) - 5)
			komt_2 = InStr(1, str_, ",", CompareMethod.Text)
			If komt_2 > 0 Then
				str_ = Microsoft.VisualBasic.Left(str_, komt_2 - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - komt_2)
			End If
			Dim qkitrpt As Single
			qkitrpt = Val(str_)
			If qkitrpt > TpLeftValue And TpLeftValue >= 0 Then TpLeftValue = qkitrpt
		End If
		INPUT(1, str_)
		If Microsoft.VisualBasic.Left(str_, 1) <> "-" And InStr(1, str_, "М < Mcrc") <= 1 And str_1 <> "minus" Then
			str_ = Microsoft.VisualBasic.Right(str_, Len(str_) - 5)
			komt_1 = InStr(1, str_, "Rs,ser < Gs")
			If komt_1 >= 1 Then TkLeftValue = -1
			komt_2 = InStr(1, str_, ",", CompareMethod.Text)
			If komt_2 > 0 Then
				str_ = Microsoft.VisualBasic.Left(str_, komt_2 - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - komt_2)
			End If
			Dim qkitrp1t As Single
			qkitrp1t = Val(str_)
			If qkitrp1t > TkLeftValue And TkLeftValue >= 0 Then TkLeftValue = qkitrp1t
		End If
		INPUT(1, rp_x)
		If Text10.Text = "нет расчетного усилия" Then
			ssvaya2 = "-"
		End If
		INPUT(1, str_)
		str_1 = str_
		If str_ = "plus" Then
			Text8.Text = "нет расчетного усилия"
			Form3.SlabMyTopItem.Enabled = False
		Else
			Text8.Text = str_
			Form3.SlabMyTopItem.Enabled = True
		End If
		INPUT(1, str_)
		Text9.Text = str_
		INPUT(1, u)
		INPUT(1, ssvaya3)
		INPUT(1, ssvaya30)
		INPUT(1, isv_d3)
		INPUT(1, isv_k3)
		INPUT(1, str_)
		INPUT(1, str_)
		INPUT(1, str_)
		If Microsoft.VisualBasic.Left(str_, 1) <> "-" And InStr(1, str_, "М < Mcrc") <= 1 And str_1 <> "plus" Then
			komt_1 = InStr(1, str_, "Rs,ser < Gs")
			If komt_1 >= 1 Then TpLeftValue = -1
			str_ = Microsoft.VisualBasic.Right(str_, Len(str_) - 5)
			komt_2 = InStr(1, str_, ",", CompareMethod.Text)
			If komt_2 > 0 Then
				str_ = Microsoft.VisualBasic.Left(str_, komt_2 - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - komt_2)
			End If
			Dim qkitrpt As Single
			qkitrpt = Val(str_)
			If qkitrpt > TpLeftValue And TpLeftValue >= 0 Then TpLeftValue = qkitrpt
		End If
		INPUT(1, str_)
		If Microsoft.VisualBasic.Left(str_, 1) <> "-" And InStr(1, str_, "М < Mcrc") <= 1 And str_1 <> "plus" Then
			str_ = Microsoft.VisualBasic.Right(str_, Len(str_) - 5)
			komt_1 = InStr(1, str_, "Rs,ser < Gs")
			If komt_1 >= 1 Then TkLeftValue = -1
			komt_2 = InStr(1, str_, ",", CompareMethod.Text)
			If komt_2 > 0 Then
				str_ = Microsoft.VisualBasic.Left(str_, komt_2 - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - komt_2)
			End If
			Dim qkitrp1t As Single
			qkitrp1t = Val(str_)
			If qkitrp1t > TkLeftValue And TkLeftValue >= 0 Then TkLeftValue = qkitrp1t
		End If
		INPUT(1, rp_x)
		If Text8.Text = "нет расчетного усилия" Then
			ssvaya3 = "-"
		End If
		INPUT(1, str_)
		str_1 = str_
		If str_ = "minus" Then
			Text11.Text = "нет расчетного усилия"
			Form3.SlabMyBottomItem.Enabled = False
		Else
			Text11.Text = str_
			Form3.SlabMyBottomItem.Enabled = True
		End If
		INPUT(1, str_)
		Text13.Text = str_
		INPUT(1, t)
		INPUT(1, ssvaya4)
		INPUT(1, ssvaya40)
		INPUT(1, isv_d4)
		INPUT(1, isv_k4)
		INPUT(1, str_)
		INPUT(1, str_)
		INPUT(1, str_)
		If Microsoft.VisualBasic.Left(str_, 1) <> "-" And InStr(1, str_, "М < Mcrc") <= 1 And str_1 <> "minus" Then
			komt_1 = InStr(1, str_, "Rs,ser < Gs")
			If komt_1 >= 1 Then TpLeftValue = -1
			str_ = Microsoft.VisualBasic.Right(str_, Len(str_) - 5)
			komt_2 = InStr(1, str_, ",", CompareMethod.Text)
			If komt_2 > 0 Then
				str_ = Microsoft.VisualBasic.Left(str_, komt_2 - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - komt_2)
			End If
			Dim qkitrpt As Single
			qkitrpt = Val(str_)
			If qkitrpt > TpLeftValue And TpLeftValue >= 0 Then TpLeftValue = qkitrpt
		End If
		INPUT(1, str_)
		If Microsoft.VisualBasic.Left(str_, 1) <> "-" And InStr(1, str_, "М < Mcrc") <= 1 And str_1 <> "minus" Then
			str_ = Microsoft.VisualBasic.Right(str_, Len(str_) - 5)
			komt_1 = InStr(1, str_, "Rs,ser < Gs")
			If komt_1 >= 1 Then TkLeftValue = -1
			komt_2 = InStr(1, str_, ",", CompareMethod.Text)
			If komt_2 > 0 Then
				str_ = Microsoft.VisualBasic.Left(str_, komt_2 - 1) & "." & Microsoft.VisualBasic.Right(str_, Len(str_) - komt_2)
			End If
			Dim qkitrp1t As Single
			qkitrp1t = Val(str_)
			If qkitrp1t > TkLeftValue And TkLeftValue >= 0 Then TkLeftValue = qkitrp1t
		End If
		INPUT(1, rp_x)
		If Text11.Text = "нет расчетного усилия" Then
			ssvaya4 = "-"
		End If
		' If ReportBox's background is red, irogol picks the slab message (0) or the pedestal
		' message (1). Yes calls Command18_Click, sets icrash and jumps to lenn, skipping the
		' report append and the last ShowDesignWarnings, though the file is still closed and the
		' timer stopped.
		If ReportBox.BackColor.Equals(System.Drawing.Color.Red) = True And irogol = 0 Then
			Dim ires_sva_1 As Short
			ires_sva_1 = MsgBox("Неудовлетворительный результат по расчету плитной части ! Остановить расчет армирования ?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Расчет плитной части")
			If ires_sva_1 = MsgBoxResult.Yes Then
				Call Command18_Click(Command18, New EventArgs())
				icrash = 1
				GoTo lenn
			End If
		Else
		End If
		If ReportBox.BackColor.Equals(System.Drawing.Color.Red) = True And irogol = 1 Then
			Dim ires_sva_1 As Short
			ires_sva_1 = MsgBox("Неудовлетворительный результат по расчету косвенного армирования подколонника ! Остановить расчет армирования ?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Расчет подколонника")
			If ires_sva_1 = MsgBoxResult.Yes Then
				Call Command18_Click(Command18, New EventArgs())
				icrash = 1
				GoTo lenn
			End If
		Else
		End If
		' The six chunks are appended in the order y, x, w, v, u, t.
		If Check1.CheckState = System.Windows.Forms.CheckState.Unchecked Then ReportBox.Text = ReportBox.Text & y & x & w & v & u & t
' Unlike the loop calls, this last hand-off to ShowDesignWarnings is not followed by mix_455.
L501:
		s1_trans = y
		s2_trans = x
		s3_trans = w
		s4_trans = v
		s5_trans = u
		s6_trans = t
		Call ShowDesignWarnings()
lenn:
		FileClose(1)
		' Clearing itm lets the next run start its timeout count from zero.
		Timer1.Enabled = False
		itm = 0
		' And binds tighter than Or: sysrostv.rrr loads when Check1 is checked with iarm_sva = 0,
		' or MainForm.Check2 with iarm_sva nonzero. A load failure goes to L3, and since Timer1 is
		' already off, no retry follows.
		If Check1.CheckState = System.Windows.Forms.CheckState.Checked And iarm_sva = 0 Or My.Forms.MainForm.Check2.CheckState = System.Windows.Forms.CheckState.Checked And iarm_sva <> 0 Then
			On Error GoTo L3
			Form3.RichTextBox1.LoadFile(stempdir_ & "sysrostv.rrr")
			Form3.Frame1.Text = "Ростверк и свайный куст"
			Text14.Text = stempdir_
			Form3.armme.Enabled = True
		End If
		' Only a run that reached lenn sets iuuu; errors jump past this line.
		iuuu = 1
' The normal run falls through to this label, so it is both the error exit and the regular end
' that clears the busy flag. A read that failed on a partly written file left handle 1 open.
L2:
		FileClose(1)
		itmz = 0
		Exit Sub
L3:
		' The message says the pile cap and pile cluster calculation cannot be loaded, after
		' Err.Description; iuuu stays unset on this path.
		MsgBox(Err.Description & " Не могу загрузить расчет ростверка и свайного куста !", MsgBoxStyle.Critical, "Расчет ростверка")
		itmz = 0
		Exit Sub
	End Sub
End Class
