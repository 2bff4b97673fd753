' Validates this form's inputs for the reinforcement calculation and writes them to the sequential
' file 1.rms in stempdir_. It also writes the load values it obtains by running the form's
' load-calculation handler twice: once on load fields scaled to their long-term parts, and once on
' the restored originals. iarm_sva selects whether the written values come from this form's
' controls (0) or from MainForm and the nsva* globals (nonzero). Values captured between the
' scaled run and the restore are later divided by full-load values to give the long-term ratios
' written beside each load. Alternative branches write placeholders such as "1", "1.0", "plus",
' "minus" or -1000, 1, so that every branch writes the same number of lines. The module is then
' started through an astra_bl file, a WM_SETTEXT message or a launched executable, and its reply
' is awaited.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Runs the whole calculation. It returns before touching any field when Timer1 is already
	''' enabled, which the launch path at M11b does at its end. It also returns when _blState is 0,
	''' which every lost-connection branch below sets.
	''' </summary>
	Private Sub Command17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command17.Click
		Dim a As System.Int16
		Dim hFind12 As Long
		Dim hFind22 As Long
		Dim nm As String
		icrash = 0
		If Timer1.Enabled = True Then
			a = MsgBox("Расчет уже запущен !", MsgBoxStyle.Exclamation, "Расчет армирования")
			Exit Sub
		End If
		If _blState = 0 Then
			a = MsgBox("Отсутствет соединение с модулем расчета армирования. Попробуйте перезагрузить модуль через меню ДОПОЛНИТЕЛЬНО.", MsgBoxStyle.Exclamation, "Расчет армирования")
			Exit Sub
		End If
		' The plate part is Text2(10) less Text2(22) less Text1(20)·0.01. Example: 0.6 - 0.3 -
		' 40·0.01 = -0.1, which stops the run.
		Dim Text10Value As Double = Val(Text2(10).Text) - Val(Text2(22).Text) - Val(Text1(20).Text) * 0.01
		If Text10Value < 0.0 Then
			a = MsgBox("Толщина плитной части мала !", MsgBoxStyle.Exclamation, "Расчет армирования")
			Exit Sub
		End If
		' Crack-check inputs are required only with DetailMenuItem checked and the form's own
		' inputs in use. Val returns 0 for unparsable text, so blank or non-numeric entries stop
		' the run too.
		If DetailMenuItem.Checked And iarm_sva = 0 Then
			If Val(Text2(33).Text) <= 0 Then MsgBox("Задайте значение Rb,ser", MsgBoxStyle.Exclamation, "Расчет на трещинообразование") : Exit Sub
			If Val(Text2(34).Text) <= 0 Then MsgBox("Задайте значение Rbt,ser", MsgBoxStyle.Exclamation, "Расчет на трещинообразование") : Exit Sub
			If Val(Text2(32).Text) <= 0 Then MsgBox("Задайте значение Eb", MsgBoxStyle.Exclamation, "Расчет на трещинообразование") : Exit Sub
			If Val(Combo6.Text) <= 0 Then MsgBox("Задайте значение Rs,ser", MsgBoxStyle.Exclamation, "Расчет на трещинообразование") : Exit Sub
		End If
		Dim i As System.Int16
		' Text2(35)..Text2(39) are long-term part coefficients and must lie in 0..1. For example,
		' 1.2 or -0.1 sets ierror = 1 and stops the run.
		For i = 35 To 39
			If Val(Text2(i).Text) > 1 Or Val(Text2(i).Text) < 0 Then
				MsgBox("Коэффициент длительной части должен быть больше либо равен нулю " & "и не превышать единицу !", MsgBoxStyle.Critical, "Коэффициент длительной части")
				ierror = 1
				Exit Sub
			End If
		Next i
		' With Check3 checked, the Combo14 index decides which bars must be set. Indices -1, 0 and
		' 5 need the socket bar diameter and stirrup spacing. Indices 1 and 2 need the wall's
		' vertical bar diameter. Combo7 is needed in every case.
		If CType(Check3.CheckState, System.Int32) = System.Windows.Forms.CheckState.Checked And iarm_sva = 0 Then
			If Val(Combo7.Text) <= 0 Then MsgBox("Задайте диаметр верхней сетки в плитной части. При отсутствии расчетного усилия (обратного момента) сетка учитываться не будет", MsgBoxStyle.Exclamation, "Расчет") : Exit Sub
			If (Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex = 5) And Val(Combo8.Text) <= 0 Then MsgBox("Задайте диаметр продольных стержней в подколоннике", MsgBoxStyle.Exclamation, "Расчет") : Exit Sub
			If (Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2) And Val(Combo8.Text) <= 0 Then MsgBox("Задайте диаметр продольных вертикальных стержней в стене", MsgBoxStyle.Exclamation, "Расчет") : Exit Sub
			If (Val(Combo4.Text) <= 0 And (Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex = 5)) Then MsgBox("Задайте шаг поперечных стержней в подколоннике", MsgBoxStyle.Exclamation, "Расчет") : Exit Sub
		End If
		Dim tamx As Double
		Dim tbmx As Double
		' tamx and tbmx are |Text2(22)·Text2(8) + Text2(2) + fmadop_g| and |Text2(22)·Text2(9) +
		' Text2(7) + ExtraFmbG| for ityparm 0 or 2. For ityparm 1 or 3 they use fields 17/15 and
		' 18/16.
		If (ityparm = 0 Or ityparm = 2) Then
			tamx = Math.Abs(Val(Text2(22).Text) * Val(Text2(8).Text) + Val(Text2(2).Text) + fmadop_g) 'динамика от Ma - по y
			tbmx = Math.Abs(Val(Text2(22).Text) * Val(Text2(9).Text) + Val(Text2(7).Text) + ExtraFmbG) 'динамика от Mb - по x
			If tbmx = 0.0 Or tamx = 0.0 Then GoTo M1
			If tamx > tbmx And tbmx / tamx <= 0.1 Then GoTo M1
			If tbmx > tamx And tamx / tbmx <= 0.1 Then GoTo M1
		End If
		If (ityparm = 1 Or ityparm = 3) Then
			tamx = Math.Abs(Val(Text2(22).Text) * Val(Text2(17).Text) + Val(Text2(15).Text) + fmadop_g) 'динамика
			tbmx = Math.Abs(Val(Text2(22).Text) * Val(Text2(18).Text) + Val(Text2(16).Text) + ExtraFmbG) 'динамика
		End If
' For wall cases (Combo14 index 1 or 2), the wall moment n_mwall goes to one direction and the
' other direction is zeroed.
M1:
		If Combo14.SelectedIndex = 1 Then tamx = 0 : tbmx = n_mwall
		If Combo14.SelectedIndex = 2 Then tbmx = 0 : tamx = n_mwall
		' With idoppol = 1, the handler matching ityparm is run once with b_control_zapusk set: 0
		' runs Command36, 1 runs Command14, 2 runs Command39, 3 runs Command16. This happens
		' before any field is scaled. Each of the five _coefficient* values left at 0 is then set
		' to 1, so the multiplications below never zero a load.
		If idoppol = 1 Then
			b_control_zapusk = True
			If (ityparm = 0) Then Command36_Click(Command36, New System.EventArgs())
			If (ityparm = 1) Then Command14_Click(Command14, New System.EventArgs())
			If (ityparm = 2) Then Command39_Click(Command39, New System.EventArgs())
			If (ityparm = 3) Then Command16_Click(Command16, New System.EventArgs())
			If Not So1bFlag Then b_contr_rasch_plita = True
			b_control_zapusk = False
			If _coefficientN = 0 Then _coefficientN = 1
			If _coefficientMa = 0 Then _coefficientMa = 1
			If _coefficientMb = 0 Then _coefficientMb = 1
			If _coefficientTa = 0 Then _coefficientTa = 1
			If _coefficientTb = 0 Then _coefficientTb = 1
		End If
		Dim str_loc As String = ""
		Dim ind_sor As System.Int16
		Dim ind_loc As System.Int16
		ind_loc = 1
		Dim j As System.Int16
		Dim k As System.Int16
		' Visits the ten load fields k = 1, 2, 7, 8, 9, 14, 15, 16, 17, 18. Reassigning k at 3 and
		' at 10 skips 3..6 and 10..13, while ind_loc counts 1..10 alongside. Each original text is
		' kept in stext2(k) before the field is overwritten.
		For k = 1 To 18
			If k = 3 Then k = 7
			If k = 10 Then k = 14
			stext2(k) = Text2(k).Text
			' The factor depends on the position within each group of five. ind_loc 1 and 6 use
			' _coefficientN, 2 and 7 Ma, 3 and 8 Mb, 4 and 9 Ta, 5 and 10 Tb. So k = 7 is scaled
			' by _coefficientMb and k = 14 by _coefficientN.
			If (idoppol = 1) Then
				If (ind_loc = 1 Or ind_loc = 6) Then str_loc = Format(Val(Text2(k).Text) * _coefficientN, "0.0##")
				If (ind_loc = 2 Or ind_loc = 7) Then str_loc = Format(Val(Text2(k).Text) * _coefficientMa, "0.0##")
				If (ind_loc = 3 Or ind_loc = 8) Then str_loc = Format(Val(Text2(k).Text) * _coefficientMb, "0.0##")
				If (ind_loc = 4 Or ind_loc = 9) Then str_loc = Format(Val(Text2(k).Text) * _coefficientTa, "0.0##")
				If (ind_loc = 5 Or ind_loc = 10) Then str_loc = Format(Val(Text2(k).Text) * _coefficientTb, "0.0##")
			Else
				' Field k is scaled by Text2(ind_loc + 34), so k = 1 uses Text2(35) and k = 18
				' uses Text2(44). Example: Text2(1) = 250 with Text2(35) = 0.6 becomes "150.0".
				str_loc = Format(Val(Text2(k).Text) * Val(Text2(ind_loc + 34).Text), "0.0##")
			End If
			' Format follows the current culture. A comma separator is turned into a dot so that
			' Val, which only reads dots, gets the value back: "12,5" becomes "12.5".
			j = InStr(1, str_loc, ",", CompareMethod.Text)
			If j > 0 Then str_loc = VB.Left(str_loc, j - 1) & "." & VB.Right(str_loc, Len(str_loc) - j)
			Text2(k).Text = str_loc
			ind_loc = ind_loc + 1
		Next k
		' The ityparm handler runs on the scaled loads with idlit = 1. Everything read from here
		' to label1 is taken after this scaled run, including _momentMaxX and _momentMaxY from the
		' still-scaled fields and the ds* differences.
		b_control_zapusk = True
		idlit = 1
		If (ityparm = 0) Then Command36_Click(Command36, New System.EventArgs())
		If (ityparm = 1) Then Command14_Click(Command14, New System.EventArgs())
		If (ityparm = 2) Then Command39_Click(Command39, New System.EventArgs())
		If (ityparm = 3) Then Command16_Click(Command16, New System.EventArgs())
		If Not So1bFlag Then b_contr_rasch_plita = True
		b_control_zapusk = False
		idlit = 0
		If _coefficientN = 0 Then _coefficientN = 1
		If _coefficientMa = 0 Then _coefficientMa = 1
		If _coefficientMb = 0 Then _coefficientMb = 1
		If _coefficientTa = 0 Then _coefficientTa = 1
		If _coefficientTb = 0 Then _coefficientTb = 1
		' On ierror = 1, the ten fields get their saved texts back before leaving, so the form is
		' not left showing scaled loads.
		If ierror = 1 Then
			For k = 1 To 18
				If k = 3 Then k = 7
				If k = 10 Then k = 14
				Text2(k).Text = stext2(k)
			Next k
			Exit Sub
		End If
		' _momentMaxX comes from the still-scaled fields, so it is the long-term moment ·100000.
		' Note that Text2(22)·100·Text2(8)·1000 equals Text2(22)·Text2(8)·100000. For wall cases
		' it is |n_mwall_·100000| for index 2 and 0 for index 1.
		If (Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2) Then
			If Combo14.SelectedIndex = 2 Then
				' считаем, что проверка по моменту My уже выполнена
				_momentMaxX = Math.Abs(n_mwall_ * 100000)
			Else
				_momentMaxX = 0
			End If
		Else
			If (ityparm = 0 Or ityparm = 2) Then _momentMaxX = System.Math.Abs(Val(Text2(2).Text) * 100000 + Val(Text2(22).Text) * 100 * Val(Text2(8).Text) * 1000 + fmadop_g * 100000)
			If (ityparm = 1 Or ityparm = 3) Then _momentMaxX = System.Math.Abs(Val(Text2(15).Text) * 100000 + Val(Text2(22).Text) * 100 * Val(Text2(17).Text) * 1000 + fmadop_g * 100000)
		End If
		' _momentMaxY mirrors _momentMaxX. Wall index 1 takes the wall moment and index 2 gives 0;
		' other cases use fields 7/9 or 16/18 with ExtraFmbG.
		If (Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2) Then
			If Combo14.SelectedIndex = 1 Then
				_momentMaxY = Math.Abs(n_mwall_ * 100000)
			Else
				_momentMaxY = 0
			End If
		Else
			If (ityparm = 0 Or ityparm = 2) Then _momentMaxY = System.Math.Abs(Val(Text2(7).Text) * 100000 + Val(Text2(22).Text) * 100 * Val(Text2(9).Text) * 1000 + ExtraFmbG * 100000)
			If (ityparm = 1 Or ityparm = 3) Then _momentMaxY = System.Math.Abs(Val(Text2(16).Text) * 100000 + Val(Text2(22).Text) * 100 * Val(Text2(18).Text) * 1000 + ExtraFmbG * 100000)
		End If
		' dmtrmpxv keeps the magnitude ·100000 of the more negative of dslpm - dsvml and dsppm -
		' dsvmr, or 0 when neither is negative. Examples: -3 and -5 give 500000; 2 and -1 give
		' 100000.
		If (dslpm - dsvml) < 0 And (dslpm - dsvml) <= (dsppm - dsvmr) Then
			dmtrmpxv = Math.Abs(dslpm - dsvml) * 100000
		Else
			If (dsppm - dsvmr) < 0 And (dsppm - dsvmr) <= (dslpm - dsvml) Then
				dmtrmpxv = Math.Abs(dsppm - dsvmr) * 100000
			Else
				dmtrmpxv = 0
			End If
		End If
		' dmtrmpxn is the positive counterpart: the larger of the two differences when it is above
		' 0. Examples: 4 and 1 give 400000; -2 and -3 give 0.
		If (dslpm - dsvml) > 0 And (dslpm - dsvml) >= (dsppm - dsvmr) Then
			dmtrmpxn = Math.Abs(dslpm - dsvml) * 100000
		Else
			If (dsppm - dsvmr) > 0 And (dsppm - dsvmr) >= (dslpm - dsvml) Then
				dmtrmpxn = Math.Abs(dsppm - dsvmr) * 100000
			Else
				dmtrmpxn = 0
			End If
		End If
		' The same pair of selections for the second direction uses dsvpm - dsvmv and dsnpm -
		' dsvmn.
		If (dsvpm - dsvmv) < 0 And (dsvpm - dsvmv) <= (dsnpm - dsvmn) Then
			dmtrmpyv = Math.Abs(dsvpm - dsvmv) * 100000
		Else
			If (dsnpm - dsvmn) < 0 And (dsnpm - dsvmn) <= (dsvpm - dsvmv) Then
				dmtrmpyv = Math.Abs(dsnpm - dsvmn) * 100000
			Else
				dmtrmpyv = 0
			End If
		End If
		If (dsvpm - dsvmv) > 0 And (dsvpm - dsvmv) >= (dsnpm - dsvmn) Then
			dmtrmpyn = Math.Abs(dsvpm - dsvmv) * 100000
		Else
			If (dsnpm - dsvmn) > 0 And (dsnpm - dsvmn) >= (dsvpm - dsvmv) Then
				dmtrmpyn = Math.Abs(dsnpm - dsvmn) * 100000
			Else
				dmtrmpyn = 0
			End If
		End If
		' The maxima start at 0 and are filled only for Combo14 indices 0 and 5; other indices
		' jump to label1 with both maxima left at 0. Character 50 of sros(row, 93) picks the
		' arrays: "1" reads X only, "2" Y only, "3" both.
		Dim dm_prx_max As Single = 0.0
		Dim dm_pry_max As Single = 0.0
		If Combo14.SelectedIndex = 0 Or Combo14.SelectedIndex = 5 Then
			nm = Mid(sros(PileGrid.Row, 93), 50, 1)
		Else
			GoTo label1
		End If
		If nm = "3" Or nm = "2" Then
			For ind_sor = 1 To 100
				' -1 ends the filled part of the array. Since the maximum starts at 0, negative
				' entries never raise it.
				If _sectionMomentY(ind_sor) = -1 Then Exit For
				If dm_pry_max < _sectionMomentY(ind_sor) Then
					dm_pry_max = _sectionMomentY(ind_sor)
				End If
			Next ind_sor
		End If
		If nm = "3" Or nm = "1" Then
			For ind_sor = 1 To 100
				If _sectionMomentX(ind_sor) = -1 Then Exit For
				If dm_prx_max < _sectionMomentX(ind_sor) Then
					dm_prx_max = _sectionMomentX(ind_sor)
				End If
			Next ind_sor
		End If
' Restores the saved texts and reruns the ityparm handler without idlit. Every later write that
' reads Text2 therefore uses the full loads.
label1:
		' These are Single copies of dc_m_prx_min and dc_m_pry_min.
		Dim dm_prx_min As Single = dc_m_prx_min
		Dim dm_pry_min As Single = dc_m_pry_min
		For k = 1 To 18
			If k = 3 Then k = 7
			If k = 10 Then k = 14
			Text2(k).Text = stext2(k)
		Next k
		b_control_zapusk = True
		If (ityparm = 0) Then Command36_Click(Command36, New System.EventArgs())
		If (ityparm = 1) Then Command14_Click(Command14, New System.EventArgs())
		If (ityparm = 2) Then Command39_Click(Command39, New System.EventArgs())
		If (ityparm = 3) Then Command16_Click(Command16, New System.EventArgs())
		b_control_zapusk = False
		If _coefficientN = 0 Then _coefficientN = 1
		If _coefficientMa = 0 Then _coefficientMa = 1
		If _coefficientMb = 0 Then _coefficientMb = 1
		If _coefficientTa = 0 Then _coefficientTa = 1
		If _coefficientTb = 0 Then _coefficientTb = 1
		Dim hFind20021 As Long
		' With the form's own inputs, earlier results are blanked and the result frames are shown
		' again.
		If iarm_sva = 0 Then
			Text3.Text = ""
			Text1(0).Text = ""
			Text5.Text = ""
			Text4.Text = ""
			Text7.Text = ""
			SysText9 = SysText8
			Text6.Text = ""
			Text10.Text = ""
			Text8.Text = ""
			Text9.Text = ""
			Text11.Text = ""
			Text12.Text = ""
			Text13.Text = ""
			ReportBox.Visible = False
			Frame4.Visible = True
			Frame5.Visible = True
			Frame6.Visible = True
			Frame7.Visible = True
		End If
		sdir1 = stempdir_
		Dim lenf, llenf, llenf0 As Int32
		Dim lenf1 As Int32
		' -10 marks a file FileLen could not find: err6 resumes past the failing call and leaves
		' the value at -10. The delete handlers use it to ignore a failed delete of a file that
		' was not there, and to report one for a file that existed.
		lenf = -10
		llenf = -10
		llenf0 = -10
		On Error GoTo err6
		lenf = FileLen(stempdir_ & "1.rms")
		llenf = FileLen(stempdir_ & "1.rmo")
		llenf0 = FileLen(stempdir_ & "2.rmo")
		On Error GoTo iii
		' Removes the input and both output files of an earlier run before 1.rms is written anew.
		Kill(stempdir_ & "1.rms")
112:
		On Error GoTo iiii
		Kill(stempdir_ & "1.rmo")
		On Error GoTo iiiii
		Kill(stempdir_ & "2.rmo")
111:
		On Error GoTo err1
		Dim jcy As System.Int16 = 0
		' 1.rms is a VB sequential file: WriteLine quotes strings and separates values with
		' commas, so the order of the writes below is the file's layout. Any error raised while it
		' is open goes to err1, which closes it.
		FileOpen(1, stempdir_ & "1.rms", OpenMode.Output)
		' jcy is 1 when reinforcement is switched on, through Check3 in form mode or
		' MainForm.Option1 otherwise.
		If iarm_sva = 0 And Check3.Checked Then jcy = 1
		If iarm_sva <> 0 And MainForm.Option1.Checked = True Then jcy = 1
		Dim jcyi As System.Int16
		If jcy = 0 Then
			' Both branches write 14 lines. They are either the sortd(0..13) values or #TRUE#;
			' PrintLine writes that text unquoted, which is the same text WriteLine(True)
			' produces.
			For jcyi = 0 To 13
				WriteLine(1, sortd(jcyi))
			Next jcyi
		End If
		If jcy = 1 Then
			For jcyi = 0 To 13
				PrintLine(1, "#TRUE#")
			Next jcyi
		End If
		Dim kol_can As System.Int16
		' Text2(3)·1000 is rounded into an Int16, then made even by subtracting 1 when the last
		' digit is odd. Example: 0.355 gives 355, then 354, which Str writes as " .354". Values
		' above 32.767 overflow Int16 and end at err1.
		kol_can = Val(Text2(3).Text) * 1000
		If VB.Right(Str(kol_can), 1) = "1" Or VB.Right(Str(kol_can), 1) = "3" Or VB.Right(Str(kol_can), 1) = "5" Or VB.Right(Str(kol_can), 1) = "7" Or VB.Right(Str(kol_can), 1) = "9" Then
			kol_can = kol_can - 1
		End If
		Dim str_kol_can As String
		str_kol_can = Str(kol_can / 1000)
		WriteLine(1, str_kol_can)
		WriteLine(1, MainForm.Text1(4).Text)
		WriteLine(1, MainForm.Combo8.Text)
		WriteLine(1, Format(nugol * 1000, "0"))
		Dim kcf As Single
		' kcf is 1.4 when character 77 of sros(row, 93) is 1 and ikolsvv_ exceeds 25, otherwise 1.
		If Val(Mid(sros(PileGrid.Row, 93), 77, 1)) = 1 And Len(Mid(sros(PileGrid.Row, 93), 77, 1)) >= 1 And ikolsvv_ > 25 Then kcf = 1.4 Else kcf = 1
		' A larger dmtecx or dmtecy replaces the stored pile moment and resets
		' n_rast_do_max_momenta to 0. This makes the reductions in MainForm mode use the whole
		' _grillageLength.
		If dmtecx > _pileMomentX Then : _pileMomentX = dmtecx : n_rast_do_max_momenta = 0 : End If
		If dmtecy > _pileMomentY Then : _pileMomentY = dmtecy : n_rast_do_max_momenta = 0 : End If
		' The moments are written rounded to whole numbers. A zero moment is written as "1" rather
		' than 0.
		If Not _pileMomentX = 0 Then
			WriteLine(1, Format(_pileMomentX * 100000 * kcf, "0"))
		Else
			WriteLine(1, "1")
		End If
		If Not _pileMomentY = 0 Then
			WriteLine(1, Format(_pileMomentY * 100000 * kcf, "0"))
		Else
			WriteLine(1, "1")
		End If
		If iarm_sva = 0 Then
			If CType(Check1.CheckState, System.Int32) = System.Windows.Forms.CheckState.Checked Then
				WriteLine(1, CType(1, Int32))
			Else
				WriteLine(1, CType(0, Int32))
			End If
		Else
			If MainForm.Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
				WriteLine(1, CType(1, Int32))
			Else
				WriteLine(1, CType(0, Int32))
			End If
		End If
		' Writes 1 for driven piles and 2 otherwise.
		If DrivenPileItem.Checked = True Then
			WriteLine(1, CType(1, Int32))
		Else
			WriteLine(1, CType(2, Int32))
		End If
		If chistizgib.Checked = True And iarm_sva = 0 Then WriteLine(1, CType(1, Int32)) Else WriteLine(1, CType(0, Int32))
		' Writes 0 in form mode and 1 in MainForm mode.
		If iarm_sva = 0 Then WriteLine(1, CType(0, Int32)) Else WriteLine(1, CType(1, Int32))
		If MainForm.Check5.CheckState = System.Windows.Forms.CheckState.Checked Then
			WriteLine(1, CType(1, Int32))
		Else
			WriteLine(1, CType(0, Int32))
		End If
		WriteLine(1, ssvaya15_s)
		If MainForm.Check4.CheckState = System.Windows.Forms.CheckState.Checked Then
			WriteLine(1, CType(1, Int32))
		Else
			WriteLine(1, CType(0, Int32))
		End If
		If iarm_sva = 0 Then
			If ererw.Checked = True Then
				WriteLine(1, "1")
			Else
				WriteLine(1, "0")
			End If
		Else
			WriteLine(1, "1")
		End If
		WriteLine(1, ssesm)
		WriteLine(1, Str(inza))
		' Writes the N pair: (Text2(1) or Text2(14), plus fndop_g) ·1000, then its long-term
		' factor. With Text2(22) = 0 the pair is written as 1, 1.
		If iarm_sva = 0 Then
			If Not Val(Text2(22).Text) = 0 Then
				If (ityparm = 0 Or ityparm = 2) Then
					WriteLine(1, (Val(Text2(1).Text) + fndop_g) * 1000)
				End If
				If (ityparm = 1 Or ityparm = 3) Then
					WriteLine(1, (Val(Text2(14).Text) + fndop_g) * 1000)
				End If
				If idoppol = 1 Then
					WriteLine(1, _coefficientN)
				Else
					' These are the same factors the scaling loop used on the N fields: Text2(35)
					' for field 1 and Text2(40) for field 14.
					If (ityparm = 0 Or ityparm = 2) Then
						WriteLine(1, Val(Text2(35).Text))
					End If
					If (ityparm = 1 Or ityparm = 3) Then
						WriteLine(1, Val(Text2(40).Text))
					End If
				End If
			Else
				WriteLine(1, CType(1, Int32))
				WriteLine(1, CType(1, Int32))
			End If
		Else
			' PrissZ is doubled when irasodmx or irasodmy is nonzero.
			If (irasodmx = 0 And irasodmy = 0) Then
				n_prn1 = PrissZ
			Else
				n_prn1 = PrissZ * 2
			End If
			' The maximum force ·1000·kcf is reduced by 1.1·nvessv·1000 times the share of
			' _grillageLength beyond n_rast_do_max_momenta/1000. Example: nsvanmax = 100, kcf = 1,
			' nvessv = 2, _grillageLength = 4, n_rast_do_max_momenta = 1000 gives 100000 -
			' 2200·3/4 = 98350.
			n_prn = nsvanmax * 1000 * kcf
			n_prn = n_prn - nvessv * 1000 * 1.1 * (_grillageLength - n_rast_do_max_momenta / 1000) / _grillageLength
			WriteLine(1, n_prn)
			' The reduced value has already been written. For bored piles, n_prn is set back to
			' the unreduced force before procarm runs.
			If BoredPileItem.Checked = True And b_ss_plus = False Then
				n_prn = nsvanmax * 1000 * kcf
				procarm()
			End If
			' The long-term share nsvanmaxdl/nsvanmax is written with a dot separator; for
			' example, 30/100 gives "0.3". A zero force gives "1".
			If Not nsvanmax = 0 Then
				str_loc = Format(nsvanmaxdl / nsvanmax, "0.0###")
				j = InStr(1, str_loc, ",", CompareMethod.Text)
				If j > 0 Then str_loc = VB.Left(str_loc, j - 1) & "." & VB.Right(str_loc, Len(str_loc) - j)
				WriteLine(1, str_loc)
			Else
				WriteLine(1, "1")
			End If
			' kcf scales the minimum force only when that force is negative.
			If nsvanmin < 0 Then
				n_prn = nsvanmin * 1000 * kcf
			Else
				n_prn = nsvanmin * 1000
			End If
			n_prn = n_prn - nvessv * 1000 * 1.1 * (_grillageLength - n_rast_do_max_momenta / 1000) / _grillageLength
			WriteLine(1, n_prn)
			' Here procarm sees the reduced n_prn, and runs only when it is 0 or less.
			If BoredPileItem.Checked = True And n_prn <= 0 And b_ss_minus = False Then
				procarm()
			End If
			If Not nsvanmin = 0 Then
				str_loc = Format(nsvanmindl / nsvanmin, "0.0###")
				j = InStr(1, str_loc, ",", CompareMethod.Text)
				If j > 0 Then str_loc = VB.Left(str_loc, j - 1) & "." & VB.Right(str_loc, Len(str_loc) - j)
				WriteLine(1, str_loc)
			Else
				WriteLine(1, "1")
			End If
		End If
		' Exactly one Boolean precedes the crack inputs: DetailMenuItem.Checked when ssesm is "6",
		' False when details are off, and RfweMenuItem.Checked otherwise. Rb,ser, Rbt,ser and Eb
		' are divided by 10, while Rs,ser is written as entered.
		If iarm_sva = 0 Then
			If ssesm = "6" Then WriteLine(1, DetailMenuItem.Checked)
			If Not ssesm = "6" And Not DetailMenuItem.Checked Then WriteLine(1, DetailMenuItem.Checked)
			If Not ssesm = "6" And DetailMenuItem.Checked Then WriteLine(1, RfweMenuItem.Checked)
			WriteLine(1, Val(Text2(33).Text) / 10)
			WriteLine(1, Val(Text2(34).Text) / 10)
			WriteLine(1, Val(Text2(32).Text) / 10)
			WriteLine(1, Val(Combo6.Text))
		Else
			' The MainForm branch makes the same single choice from MainForm.Check3 and
			' MainForm.rfwe.
			If (ssesm = "6" And MainForm.Check3.CheckState = System.Windows.Forms.CheckState.Checked) Then WriteLine(1, "True")
			If (ssesm = "6" And MainForm.Check3.CheckState = System.Windows.Forms.CheckState.Unchecked) Then WriteLine(1, "False")
			If (Not ssesm = "6" And MainForm.Check3.CheckState = System.Windows.Forms.CheckState.Unchecked) Then WriteLine(1, "False")
			If (Not ssesm = "6" And MainForm.Check3.CheckState = System.Windows.Forms.CheckState.Checked) Then WriteLine(1, MainForm.rfwe.Checked)
			WriteLine(1, Val(MainForm.Text2(33).Text) / 10)
			WriteLine(1, Val(MainForm.Text2(34).Text) / 10)
			WriteLine(1, Val(MainForm.Text2(32).Text) / 10)
			WriteLine(1, Val(MainForm.Combo6.Text))
		End If
		' -1 stands in for the index when reinforcement is switched off.
		If CType(Check3.CheckState, System.Int32) = System.Windows.Forms.CheckState.Checked Then
			WriteLine(1, CType(Combo7.SelectedIndex, Int32))
		Else
			WriteLine(1, CType(-1, Int32))
		End If
		WriteLine(1, CType(Combo3.SelectedIndex, Int32))
		If iarm_sva = 0 Then
			If CType(Check3.CheckState, System.Int32) = System.Windows.Forms.CheckState.Checked Then
				WriteLine(1, CType(Combo8.SelectedIndex, Int32))
			Else
				WriteLine(1, CType(-1, Int32))
			End If
		Else
			If MainForm.Option1.Checked Then
				WriteLine(1, CType(MainForm.Combo8.SelectedIndex, Int32))
			Else
				WriteLine(1, CType(-1, Int32))
			End If
		End If

		' One reinforcement flag line is written in either mode: Check3's state, or 1/0 from
		' MainForm.Option1.
		If iarm_sva = 0 Then WriteLine(1, Check3.CheckState)
		If iarm_sva <> 0 And MainForm.Option1.Checked Then WriteLine(1, CType(1, Int32))
		If iarm_sva <> 0 And MainForm.Option1.Checked = False Then WriteLine(1, CType(0, Int32))
		If iarm_sva = 0 Then
			WriteLine(1, MksewjiMenuItem1.Text)
			WriteLine(1, MksewjiMenuItem.Text)
		Else
			WriteLine(1, MainForm.mksewji1.Text)
			WriteLine(1, MainForm.mksewji.Text)
		End If
		Dim n_kpprizr As Single
		' Combo14 index 5 reads MomentTable column 5 or 85 for the current PileGrid row, depending
		' on Combo10. Other indices use n_kpr_text.
		If Not Combo14.SelectedIndex = 5 Then
			n_kpprizr = n_kpr_text
		Else
			If (Combo10.SelectedIndex = 1) Then
				n_kpprizr = MomentTable(PileGrid.Row, 5)
			Else
				n_kpprizr = MomentTable(PileGrid.Row, 85)
			End If
		End If
		' Since kcf is only ever 1 or 1.4, exactly one of the two lines is written: the plain
		' value, or the value times kcf in MainForm mode.
		If iarm_sva = 0 Or (iarm_sva <> 0 And kcf = 1.0#) Then
			WriteLine(1, Format(n_kpprizr, "0.000"))
		End If
		If iarm_sva <> 0 And kcf > 1.0000000001 Then WriteLine(1, Format(kcf * n_kpprizr, "0.000")) 'толщина (диаметр) арматурного стержня в верхней плите
		' Writes a factor of 1, except for bored piles in MainForm mode. There, character 76 of
		' sros(row, 93) maps 2 to 0.9, 3 to 0.8, 4 to 0.7, and 1, 5 or anything else to 1. Each
		' match jumps to M2, so one line is written.
		If iarm_sva = 0 Then
			WriteLine(1, CType(1, Int32))
		Else
			If DrivenPileItem.Checked = True Then
				WriteLine(1, CType(1, Int32))
			Else
				If (BoredPileItem.Checked = True And Val(Mid(sros(PileGrid.Row, 93), 76, 1)) = 1) Then WriteLine(1, CType(1, Int32)) : GoTo M2
				If (BoredPileItem.Checked = True And Val(Mid(sros(PileGrid.Row, 93), 76, 1)) = 2) Then WriteLine(1, CType(0.9, Double)) : GoTo M2
				If (BoredPileItem.Checked = True And Val(Mid(sros(PileGrid.Row, 93), 76, 1)) = 3) Then WriteLine(1, CType(0.8, Double)) : GoTo M2
				If (BoredPileItem.Checked = True And Val(Mid(sros(PileGrid.Row, 93), 76, 1)) = 4) Then WriteLine(1, CType(0.7, Double)) : GoTo M2
				If (BoredPileItem.Checked = True And Val(Mid(sros(PileGrid.Row, 93), 76, 1)) = 5) Then WriteLine(1, CType(1, Int32)) : GoTo M2
				WriteLine(1, CType(1, Int32))
			End If
		End If
M2:
		If iarm_sva = 0 Then
			WriteLine(1, Combo4.Text)
			WriteLine(1, Combo5.Text)
		Else
			WriteLine(1, MainForm.Combo4.Text)
			WriteLine(1, MainForm.Combo5.Text)
		End If
		Dim c1, c2 As String
		c2 = ""
		c1 = ""
		Dim i_copy As System.Int16
		' Splits Text1(1) at its first \ or /: c2 gets the part before it and c1 the rest. "ab/cd"
		' gives c2 = "ab" and c1 = "cd"; without a separator both hold the whole text.
		For i_copy = 1 To Len(Text1(1).Text)
			If Mid(Text1(1).Text, i_copy, 1) = "\" Or Mid(Text1(1).Text, i_copy, 1) = "/" Then
				c1 = Mid(Text1(1).Text, i_copy + 1) : Exit For
			End If
			c2 = c2 & Mid(Text1(1).Text, i_copy, 1)
		Next
		If c1 = "" Then c1 = c2
		ikol_tim = 1
		' When kolpod.Check2 asks for it, kolpod.Timer1 is started and messages are pumped until
		' TimCount becomes nonzero.
		If Not Command30(1).Text = "1" And iarm_sva = 0 And Not Val(Text2(22).Text) = 0 And CType(kolpod.Check2.CheckState, System.Int32) = System.Windows.Forms.CheckState.Checked Then
			kolpod.Timer1.Enabled = True
			Do While TimCount = 0
				Application.DoEvents()
			Loop
		End If
		' ikol_tim counts load cases. It is 2 unless Command30(1) shows "1", plus kolpod.MS3.Rows
		' - 2 when Check2 is checked, and forced to 1 when Text2(22) = 0 or in MainForm mode.
		' Example: "2", Check2 checked and 5 rows give 5.
		If Not Command30(1).Text = "1" Then ikol_tim = 2
		If CType(kolpod.Check2.CheckState, System.Int32) = System.Windows.Forms.CheckState.Checked Then ikol_tim = ikol_tim + kolpod.MS3.Rows - 2
		If Val(Text2(22).Text) = 0 Or iarm_sva > 0 Then ikol_tim = 1
		WriteLine(1, CType(ikol_tim, Int32))
		WriteLine(1, Mid(sros(PileGrid.Row, 93), 51, 1))
		ikolm = ikol_tim
		' ikolm is ikol_tim less 2 when kolpod.Check1 is unchecked.
		If CType(kolpod.Check1.CheckState, System.Int32) = System.Windows.Forms.CheckState.Unchecked Then
			ikolm = ikolm - 2
		End If
		' First-direction block in form mode: Text2(20), Text2(21), Text2(22) (or 0) and
		' Text1(20), followed by the moment data.
		If iarm_sva = 0 Then
			WriteLine(1, Str(Val(Text2(20).Text)))
			WriteLine(1, Str(Val(Text2(21).Text)))
			If Not Val(Text2(22).Text) = 0 Then
				WriteLine(1, Str(Val(Text2(22).Text)))
			Else
				WriteLine(1, Str(0))
			End If
			WriteLine(1, Text1(20).Text)
			If Not Val(Text2(22).Text) = 0 Then
				' With several cases, a flag from kolpod.Option1 with Check1 and the output of
				' mx_max take the place of the single moment, ratio and shear.
				If ikol_tim > 1 Then
					If (kolpod.Option1.Checked And CType(kolpod.Check1.CheckState, System.Int32) = System.Windows.Forms.CheckState.Checked) Then
						WriteLine(1, 1)
					Else
						WriteLine(1, 0)
					End If
					mx_max()
				Else
					' Single case: the moment ·100000 comes from the restored fields, and
					' _momentMaxX is divided by it. Example: factor 0.6 on Text2(2) = 10, with
					' Text2(22) = 0 and fmadop_g = 0, gives 600000 over 1000000, written as "0.6".
					If (ityparm = 0 Or ityparm = 2) Then
						If (Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2) Then
							If Combo14.SelectedIndex = 2 Then
								WriteLine(1, Str(Math.Abs(n_mwall * 100000)))
							Else
								WriteLine(1, Str(Math.Abs(0)))
							End If
							If Not _momentMaxX = 0 Then
								WriteLine(1, Format(_momentMaxX / Math.Abs(n_mwall * 100000), "0.0#####"))
							Else
								WriteLine(1, "1.0")
							End If
						Else
							WriteLine(1, Str(Math.Abs(Val(Text2(2).Text) * 100000 + Val(Text2(22).Text) * 100 * Val(Text2(8).Text) * 1000 + fmadop_g * 100000)))
							If Not _momentMaxX = 0 Then
								WriteLine(1, Format(_momentMaxX / Math.Abs(Val(Text2(2).Text) * 100000 + Val(Text2(22).Text) * 100 * Val(Text2(8).Text) * 1000 + fmadop_g * 100000), "0.0#####"))
							Else
								WriteLine(1, "1.0")
							End If
						End If
					End If
					If (ityparm = 1 Or ityparm = 3) Then
						If (Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2) Then
							If Combo14.SelectedIndex = 2 Then
								WriteLine(1, Str(Math.Abs(n_mwall * 100000)))
							Else
								WriteLine(1, Str(Math.Abs(0)))
							End If
							If Not _momentMaxX = 0 Then
								WriteLine(1, Format(_momentMaxX / Math.Abs(n_mwall * 100000), "0.0#####"))
							Else
								WriteLine(1, "1.0")
							End If
						Else
							WriteLine(1, Str(Math.Abs(Val(Text2(15).Text) * 100000 + Val(Text2(22).Text) * 100 * Val(Text2(17).Text) * 1000 + fmadop_g * 100000)))
							If Not _momentMaxX = 0 Then
								WriteLine(1, Format(_momentMaxX / Math.Abs(Val(Text2(15).Text) * 100000 + Val(Text2(22).Text) * 100 * Val(Text2(17).Text) * 1000 + fmadop_g * 100000), "0.0#####"))
							Else
								WriteLine(1, "1.0")
							End If
						End If
					End If
					' Writes the shear ·1000. Wall index 2 uses n_qwall and index 1 writes 0;
					' other cases use Text2(8) or Text2(17) plus ExtraFqaG.
					If (Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2) Then
						If Combo14.SelectedIndex = 2 Then
							WriteLine(1, Str(Math.Abs(n_qwall) * 1000))
						Else
							WriteLine(1, Str(0))
						End If
					Else
						If (ityparm = 0 Or ityparm = 2) Then WriteLine(1, Str(Math.Abs(Val(Text2(8).Text) + ExtraFqaG) * 1000))
						If (ityparm = 1 Or ityparm = 3) Then WriteLine(1, Str(Math.Abs(Val(Text2(17).Text) + ExtraFqaG) * 1000))
					End If
				End If
			Else
				' With Text2(22) = 0, the placeholders 1, 1.0, 1 keep the three moment, ratio and
				' shear lines.
				WriteLine(1, Str(1))
				WriteLine(1, "1.0")
				WriteLine(1, Str(1))
			End If
			WriteLine(1, Combo2.Text)
			WriteLine(1, CType(Combo2.SelectedIndex, Int32))
			WriteLine(1, Str(Val(Text2(24).Text) / 10))
			WriteLine(1, Str(Val(Text2(25).Text) / 10))
			' With m_pr63 checked, -1 is written in place of the text c2.
			If Not m_pr63.Checked Then
				WriteLine(1, c2)
			End If
			If m_pr63.Checked Then
				WriteLine(1, Str(-1))
			End If
			' Writes two values on one line, separated by a comma.
			WriteLine(1, Text1(5).Text, Text1(4).Text)
			WriteLine(1, Text1(3).Text)
		Else
			' MainForm mode writes Text2(3) twice and PrissZ (doubled as above). It then writes
			' the nsvam moment and nsvaq shear scaled by kcf, with nsvamdl/nsvam as the long-term
			' ratio.
			WriteLine(1, Str(Val(Text2(3).Text)))
			WriteLine(1, Str(Val(Text2(3).Text)))
			If (irasodmx = 0 And irasodmy = 0) Then
				WriteLine(1, PrissZ)
			Else
				WriteLine(1, PrissZ * 2)
			End If
			WriteLine(1, MainForm.Text1(20).Text)
			If Not nsvam = 0 Then
				WriteLine(1, nsvam * 100000 * kcf)
			Else
				WriteLine(1, "1.0")
			End If
			If Not nsvamdl = 0 And Not nsvam = 0 Then
				WriteLine(1, Format(nsvamdl / nsvam, "0.0#####"))
			Else
				WriteLine(1, "1.0")
			End If
			WriteLine(1, Format(nsvaq * 1000 * kcf, "0"))
			WriteLine(1, MainForm.Combo2.Text)
			WriteLine(1, CType(MainForm.Combo2.SelectedIndex, System.Int32))
			WriteLine(1, Str(Val(MainForm.Text2(24).Text) / 10))
			WriteLine(1, Str(Val(MainForm.Text2(25).Text) / 10))
			If Not m_pr63.Checked Then
				WriteLine(1, MainForm.Text1(1).Text)
			End If
			If m_pr63.Checked Then
				WriteLine(1, Str(-1))
			End If
			WriteLine(1, MainForm.Text1(4).Text, MainForm.Text1(4).Text)
			WriteLine(1, MainForm.Text1(3).Text)
		End If
		' With several cases, a flag from kolpod.Option2 with Check1 is followed by mx_min and one
		' tabog1 call per extra case. i_start runs from 1 to ikol_tim - 2; for example, ikol_tim =
		' 5 calls it with 1, 2 and 3.
		If ikol_tim > 1 Then
			If (kolpod.Option2.Checked And CType(kolpod.Check1.CheckState, System.Int32) = System.Windows.Forms.CheckState.Checked) Then
				WriteLine(1, 1)
			Else
				WriteLine(1, 0)
			End If
			mx_min()
			If ikol_tim > 2 Then
				For i = 3 To ikol_tim
					i_start = i - 2
					tabog1()
				Next i
			End If
		End If
		' Second direction, always taken from this form's fields. The dimensions come in the
		' reverse order of the first block, and the moment, ratio and shear use _momentMaxY,
		' fields 7/9 or 16/18, ExtraFmbG and ExtraFqbG.
		WriteLine(1, Str(Val(Text2(21).Text)))
		WriteLine(1, Str(Val(Text2(20).Text)))
		If Not Val(Text2(22).Text) = 0 Then
			WriteLine(1, Str(Val(Text2(22).Text)))
		Else
			WriteLine(1, Str(0))
		End If
		WriteLine(1, Text1(20).Text)
		If Not Val(Text2(22).Text) = 0 Then
			If ikol_tim > 1 Then
				If (kolpod.Option1.Checked And CType(kolpod.Check1.CheckState, System.Int32) = System.Windows.Forms.CheckState.Checked) Then
					WriteLine(1, 1)
				Else
					WriteLine(1, 0)
				End If
				my_max()
			Else
				If (ityparm = 0 Or ityparm = 2) Then
					' Compared with the first direction, the wall roles swap: index 1 carries
					' n_mwall here.
					If (Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2) Then
						If Combo14.SelectedIndex = 1 Then
							WriteLine(1, Str(Math.Abs(n_mwall * 100000)))
						Else
							WriteLine(1, Str(Math.Abs(0)))
						End If
						If Not _momentMaxY = 0 Then
							WriteLine(1, Format(_momentMaxY / Math.Abs(n_mwall * 100000), "0.0#####"))
						Else
							WriteLine(1, "1.0")
						End If
					Else
						WriteLine(1, Str(Math.Abs(Val(Text2(7).Text) * 100000 + Val(Text2(22).Text) * 100 * Val(Text2(9).Text) * 1000 + ExtraFmbG * 100000)))
						If Not _momentMaxY = 0 Then
							WriteLine(1, Format(_momentMaxY / Math.Abs(Val(Text2(7).Text) * 100000 + Val(Text2(22).Text) * 100 * Val(Text2(9).Text) * 1000 + ExtraFmbG * 100000), "0.0#####"))
						Else
							WriteLine(1, "1.0")
						End If
					End If
				End If
				If (ityparm = 1 Or ityparm = 3) Then
					If (Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2) Then
						If Combo14.SelectedIndex = 1 Then
							WriteLine(1, Str(Math.Abs(n_mwall * 100000)))
						Else
							WriteLine(1, Str(Math.Abs(0)))
						End If
						If Not _momentMaxY = 0 Then
							WriteLine(1, Format(_momentMaxY / Math.Abs(n_mwall * 100000), "0.0#####"))
						Else
							WriteLine(1, "1.0")
						End If
					Else
						WriteLine(1, Str(Math.Abs(Val(Text2(16).Text) * 100000 + Val(Text2(22).Text) * 100 * Val(Text2(18).Text) * 1000 + ExtraFmbG * 100000)))
						If Not _momentMaxY = 0 Then
							WriteLine(1, Format(_momentMaxY / Math.Abs(Val(Text2(16).Text) * 100000 + Val(Text2(22).Text) * 100 * Val(Text2(18).Text) * 1000 + ExtraFmbG * 100000), "0.0#####"))
						Else
							WriteLine(1, "1.0")
						End If
					End If
				End If
				If (Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2) Then
					If Combo14.SelectedIndex = 1 Then
						WriteLine(1, Str(Math.Abs(n_qwall) * 1000))
					Else
						WriteLine(1, Str(0))
					End If
				Else
					If (ityparm = 0 Or ityparm = 2) Then WriteLine(1, Str(Math.Abs(Val(Text2(9).Text) + ExtraFqbG) * 1000))
					If (ityparm = 1 Or ityparm = 3) Then WriteLine(1, Str(Math.Abs(Val(Text2(18).Text) + ExtraFqbG) * 1000))
				End If
			End If
		Else
			WriteLine(1, Str(1))
			WriteLine(1, "1.0")
			WriteLine(1, Str(1))
		End If
		WriteLine(1, Str(Val(Text2(24).Text) / 10))
		WriteLine(1, Str(Val(Text2(25).Text) / 10))
		If Not m_pr63.Checked Then
			WriteLine(1, c2)
		End If
		If m_pr63.Checked Then
			WriteLine(1, Str(-1))
		End If
		' Writes Text1(4) and Text1(5), in the reverse order of the first block.
		WriteLine(1, Text1(4).Text, Text1(5).Text)
		If ikol_tim > 1 Then
			If (kolpod.Option2.Checked And CType(kolpod.Check1.CheckState, System.Int32) = System.Windows.Forms.CheckState.Checked) Then
				WriteLine(1, 1)
			Else
				WriteLine(1, 0)
			End If
			' Minimum set for the second direction: my_min, then tabog2 once per extra case.
			my_min()
			If ikol_tim > 2 Then
				For i = 3 To ikol_tim
					i_start = i - 2
					tabog2()
				Next i
			End If
		End If
		WriteLine(1, Text1(20).Text)
		' Top bending, first direction. The more negative difference is used only if it also
		' reaches -dc_m_prx_max. Its ratio is dmtrmpxv over the current value, written as "1.0"
		' when above 1 or when dmtrmpxv is 0. Example: -4 vs -2 with dc_m_prx_max = 3 writes
		' 400000; with dmtrmpxv = 200000 the ratio is "0.5".
		If (dslpm - dsvml) < 0 And (dslpm - dsvml) <= (dsppm - dsvmr) And (dslpm - dsvml) <= -dc_m_prx_max Then
			WriteLine(1, Math.Abs(dslpm - dsvml) * 100000)
			Dim dmax As Single = 0.0
			If Not dmtrmpxv = 0 Then dmax = dmtrmpxv / (Math.Abs(dslpm - dsvml) * 100000)
			If Not dmtrmpxv = 0 And dmax <= 1.0 Then
				WriteLine(1, Format(dmax, "0.0#######"))
			Else
				WriteLine(1, "1.0")
			End If
		Else
			If (dsppm - dsvmr) < 0 And (dsppm - dsvmr) <= (dslpm - dsvml) And (dsppm - dsvmr) <= -dc_m_prx_max Then
				WriteLine(1, Math.Abs(dsppm - dsvmr) * 100000)
				Dim dmax As Single = 0.0
				If Not dmtrmpxv = 0 Then dmax = dmtrmpxv / (Math.Abs(dsppm - dsvmr) * 100000)
				If Not dmtrmpxv = 0 And dmax <= 1.0 Then
					WriteLine(1, Format(dmax, "0.0#######"))
				Else
					WriteLine(1, "1.0")
				End If
			Else
				' Otherwise dc_m_prx_max takes the place of the difference, with
				' dm_prx_max/dc_m_prx_max as its ratio, still gated on dmtrmpxv. With no value at
				' all, "plus" and "1.0" keep the two lines.
				If Not dc_m_prx_max = 0 Then
					WriteLine(1, dc_m_prx_max * 100000)
					Dim dmax As Single = 0.0
					If Not dmtrmpxv = 0 Then dmax = dm_prx_max / dc_m_prx_max
					If Not dmtrmpxv = 0 And dmax <= 1.0 Then
						WriteLine(1, Format(dmax, "0.0#######"))
					Else
						WriteLine(1, "1.0")
					End If
				Else
					WriteLine(1, "plus")
					WriteLine(1, "1.0")
				End If
			End If
		End If
		' Writes the plate thickness: Text2(10) less Text2(22) less Text2(23).
		WriteLine(1, Str(Val(Text2(10).Text) - Val(Text2(22).Text) - Val(Text2(23).Text)))
		WriteLine(1, Text1(20).Text)
		' Exactly one pair is written. The chosen side is the one negative value among dcp1(1) and
		' dcl1(1), or the smaller of dsvnr and dsvnl when both are negative. It gives its force
		' ·1000 and (_capSideX/2 - dxog/2) minus or plus dxogx. A force of 1 or less, or no
		' negative value, writes -1000, 1 through M4.
		If dcp1(1) < 0 Or dcl1(1) < 0 Or (dcp1(1) < 0 And dcl1(1) < 0) Then
			If (dcp1(1) < 0 And dcl1(1) >= 0) Or (dcp1(1) < 0 And dcl1(1) < 0 And dsvnr <= dsvnl) Then
				If dsvnr <= 1 Then GoTo M4
				WriteLine(1, dsvnr * 1000)
				WriteLine(1, (_capSideX / 2 - dxog / 2) - dxogx)
			End If
			If (dcl1(1) < 0 And dcp1(1) >= 0) Or (dcl1(1) < 0 And dcp1(1) < 0 And dsvnl < dsvnr) Then
				If dsvnl <= 1 Then GoTo M4
				WriteLine(1, dsvnl * 1000)
				WriteLine(1, (_capSideX / 2 - dxog / 2) + dxogx)
			End If
		Else
M4:
			WriteLine(1, -1000, 1)
		End If
		WriteLine(1, Combo2.Text)
		WriteLine(1, Str(Val(Text2(24).Text) / 10))
		WriteLine(1, Str(Val(Text2(25).Text) / 10))
		WriteLine(1, Str(Val(Text2(5).Text)))
		If Not m_pr63.Checked Then
			WriteLine(1, c1)
		End If
		If m_pr63.Checked Then
			WriteLine(1, Str(-1))
		End If
		WriteLine(1, Text1(2).Text)
		' Bottom bending, first direction. The larger positive difference is used if it reaches
		' dc_m_prx_min, followed by its ratio and the flag 1. Otherwise dc_m_prx_min itself is
		' written, or "minus", "1.0", "0" when it is 0, so three lines are written every time.
		If (dslpm - dsvml) > 0 And (dslpm - dsvml) >= (dsppm - dsvmr) And (dslpm - dsvml) >= dc_m_prx_min Then
			WriteLine(1, Math.Abs(dslpm - dsvml) * 100000)
			Dim dmax As Single = 0.0
			If Not dmtrmpxn = 0 Then dmax = dmtrmpxn / (Math.Abs(dslpm - dsvml) * 100000)
			If Not dmtrmpxn = 0 And dmax <= 1.0 Then
				WriteLine(1, Format(dmax, "0.0#######"))
			Else
				WriteLine(1, "1.0")
			End If
			WriteLine(1, 1)
		Else
			If (dsppm - dsvmr) > 0 And (dsppm - dsvmr) >= (dslpm - dsvml) And (dsppm - dsvmr) >= dc_m_prx_min Then
				WriteLine(1, Math.Abs(dsppm - dsvmr) * 100000)
				Dim dmax As Single = 0.0
				If Not dmtrmpxn = 0 Then dmax = dmtrmpxn / (Math.Abs(dsppm - dsvmr) * 100000)
				If Not dmtrmpxn = 0 And dmax <= 1.0 Then
					WriteLine(1, Format(dmax, "0.0#######"))
				Else
					WriteLine(1, "1.0")
				End If
				WriteLine(1, 1)
			Else
				If Not dc_m_prx_min = 0 Then
					WriteLine(1, dc_m_prx_min * 100000)
					Dim dmax As Single = 0.0
					' dm_prx_min holds dc_m_prx_min rounded to Single. This ratio therefore comes
					' out at 1 or within rounding of it, and "1.0" is written when rounding lifts
					' it above 1.
					If Not dmtrmpxn = 0 Then dmax = dm_prx_min / dc_m_prx_min
					If Not dmtrmpxn = 0 And dmax <= 1.0 Then
						WriteLine(1, Format(dmax, "0.0#######"))
					Else
						WriteLine(1, "1.0")
					End If
					WriteLine(1, 1)
				Else
					WriteLine(1, "minus")
					WriteLine(1, "1.0")
					WriteLine(1, "0")
				End If
			End If
		End If
		WriteLine(1, Str(Val(Text2(10).Text) - Val(Text2(22).Text) - Val(Text2(23).Text)))
		WriteLine(1, Text1(20).Text)
		' Writes the larger of dspp and dslp, ·1000.
		If dspp >= dslp Then
			WriteLine(1, dspp * 1000)
		Else
			WriteLine(1, dslp * 1000)
		End If
		WriteLine(1, Combo2.Text)
		WriteLine(1, Str(Val(Text2(24).Text) / 10))
		WriteLine(1, Str(Val(Text2(25).Text) / 10))
		WriteLine(1, Str(Val(Text2(5).Text)))
		If Not m_pr63.Checked Then
			WriteLine(1, c1)
		End If
		If m_pr63.Checked Then
			WriteLine(1, Str(-1))
		End If
		WriteLine(1, Text1(2).Text)
		' The same top selection is made for the second direction, against dc_m_pry_max.
		If (dsvpm - dsvmv) < 0 And (dsvpm - dsvmv) <= (dsnpm - dsvmn) And (dsvpm - dsvmv) <= -dc_m_pry_max Then
			WriteLine(1, Math.Abs(dsvpm - dsvmv) * 100000)
			Dim dmax As Single = 0.0
			If Not dmtrmpyv = 0 Then dmax = dmtrmpyv / (Math.Abs(dsvpm - dsvmv) * 100000)
			If Not dmtrmpyv = 0 And dmax <= 1.0 Then
				WriteLine(1, Format(dmax, "0.0#######"))
			Else
				WriteLine(1, "1.0")
			End If
		Else
			If (dsnpm - dsvmn) < 0 And (dsnpm - dsvmn) <= (dsvpm - dsvmv) And (dsnpm - dsvmn) <= -dc_m_pry_max Then
				WriteLine(1, Math.Abs(dsnpm - dsvmn) * 100000)
				Dim dmax As Single = 0.0
				If Not dmtrmpyv = 0 Then dmax = dmtrmpyv / (Math.Abs(dsnpm - dsvmn) * 100000)
				If Not dmtrmpyv = 0 And dmax <= 1.0 Then
					WriteLine(1, Format(dmax, "0.0#######"))
				Else
					WriteLine(1, "1.0")
				End If
			Else
				If Not dc_m_pry_max = 0 Then
					WriteLine(1, dc_m_pry_max * 100000)
					Dim dmax As Single = 0.0
					If Not dmtrmpyv = 0 Then dmax = dm_pry_max / dc_m_pry_max
					If Not dmtrmpyv = 0 And dmax <= 1.0 Then
						WriteLine(1, Format(dmax, "0.0#######"))
					Else
						WriteLine(1, "1.0")
					End If
				Else
					WriteLine(1, "plus")
					WriteLine(1, "1.0")
				End If
			End If
		End If
		WriteLine(1, Str(Val(Text2(10).Text) - Val(Text2(22).Text) - Val(Text2(23).Text)))
		WriteLine(1, Text1(20).Text)
		' Second-direction pair from dcv1(1)/dcn1(1), dsvnv/dsvnn and _capSideY, dyog, dyogy, with
		' M7 as the -1000, 1 fallback.
		If dcv1(1) < 0 Or dcn1(1) < 0 Or (dcv1(1) < 0 And dcn1(1) < 0) Then
			If (dcv1(1) < 0 And dcn1(1) >= 0) Or (dcv1(1) < 0 And dcn1(1) < 0 And dsvnv <= dsvnn) Then
				If dsvnv <= 1 Then GoTo M7
				WriteLine(1, dsvnv * 1000)
				WriteLine(1, (_capSideY / 2 - dyog / 2) - dyogy)
			End If
			If (dcn1(1) < 0 And dcv1(1) >= 0) Or (dcn1(1) < 0 And dcv1(1) < 0 And dsvnn < dsvnv) Then
				If dsvnn <= 1 Then GoTo M7
				WriteLine(1, dsvnn * 1000)
				WriteLine(1, (_capSideY / 2 - dyog / 2) + dyogy)
			End If
		Else
M7:
			WriteLine(1, -1000, 1)
		End If
		WriteLine(1, Combo2.Text)
		WriteLine(1, Str(Val(Text2(24).Text) / 10))
		WriteLine(1, Str(Val(Text2(25).Text) / 10))
		WriteLine(1, Str(Val(Text2(6).Text)))
		If Not m_pr63.Checked Then
			WriteLine(1, c1)
		End If
		If m_pr63.Checked Then
			WriteLine(1, Str(-1))
		End If
		WriteLine(1, Text1(2).Text)
		' Bottom bending, second direction. Here the fallback needs dc_m_pry_min above 0, so a
		' negative value also leads to "minus".
		If (dsvpm - dsvmv) > 0 And (dsvpm - dsvmv) >= (dsnpm - dsvmn) And (dsvpm - dsvmv) >= dc_m_pry_min Then
			WriteLine(1, Math.Abs(dsvpm - dsvmv) * 100000)
			Dim dmax As Single = 0.0
			If Not dmtrmpyn = 0 Then dmax = dmtrmpyn / (Math.Abs(dsvpm - dsvmv) * 100000)
			If Not dmtrmpyn = 0 And dmax <= 1.0 Then
				WriteLine(1, Format(dmax, "0.0#######"))
			Else
				WriteLine(1, "1.0")
			End If
			WriteLine(1, 1)
		Else
			If (dsnpm - dsvmn) > 0 And (dsnpm - dsvmn) >= (dsvpm - dsvmv) And (dsnpm - dsvmn) >= dc_m_pry_min Then
				WriteLine(1, Math.Abs(dsnpm - dsvmn) * 100000)
				Dim dmax As Single = 0.0
				If Not dmtrmpyn = 0 Then dmax = dmtrmpyn / (Math.Abs(dsnpm - dsvmn) * 100000)
				If Not dmtrmpyn = 0 And dmax <= 1.0 Then
					WriteLine(1, Format(dmax, "0.0#######"))
				Else
					WriteLine(1, "1.0")
				End If
				WriteLine(1, 1)
			Else
				If dc_m_pry_min > 0 Then
					WriteLine(1, dc_m_pry_min * 100000)
					Dim dmax As Single = 0.0
					If Not dmtrmpyn = 0 Then dmax = dm_pry_min / dc_m_pry_min
					If Not dmtrmpyn = 0 And dmax <= 1.0 Then
						WriteLine(1, Format(dmax, "0.0#######"))
					Else
						WriteLine(1, "1.0")
					End If
					WriteLine(1, 1)
				Else
					WriteLine(1, "minus")
					WriteLine(1, "1.0")
					WriteLine(1, "0")
				End If
			End If
		End If
		WriteLine(1, Str(Val(Text2(10).Text) - Val(Text2(22).Text) - Val(Text2(23).Text)))
		WriteLine(1, Text1(20).Text)
		' Writes the larger of dsnp and dsvp, ·1000.
		If dsnp >= dsvp Then
			WriteLine(1, dsnp * 1000)
		Else
			WriteLine(1, dsvp * 1000)
		End If
		WriteLine(1, Combo2.Text)
		WriteLine(1, Str(Val(Text2(24).Text) / 10))
		WriteLine(1, Str(Val(Text2(25).Text) / 10))
		WriteLine(1, Str(Val(Text2(6).Text)))
		If Not m_pr63.Checked Then
			WriteLine(1, c1)
		End If
		If m_pr63.Checked Then
			WriteLine(1, Str(-1))
		End If
		WriteLine(1, Text1(2).Text)
		FileClose(1)
		On Error GoTo err3
		locking()
		' For m_astra, the reply file bl_tr_xxx is deleted (a missing file is ignored through
		' iii1) and astra_bl holding "start" is written. The wait at M10 then watches for
		' bl_tr_xxx to appear.
		If m_astra.Checked Then
			On Error GoTo iii1
			Kill(stempdir_ & "bl_tr_xxx")
			On Error GoTo 0
			FileOpen(55, stempdir_ & "astra_bl", OpenMode.Output)
			Write(55, "start")
			FileClose(55)
			GoTo M10
		End If
		If SpecialMenuArray(0).Checked Then
			On Error GoTo iii1
			Kill(stempdir_ & "bl_tr_xxx")
			On Error GoTo err5
			hFind12 = 0 : hFind22 = 0
			' Finds the module's top window by title and its child by caption, then sends &HC
			' (WM_SETTEXT) to set the child's text to "start". Without that child, _blState is set
			' to 0 and the run buttons here and on MainForm are disabled.
			hFind12 = FindWindow(vbNullString, "Zenmetro_sv_xxx1")
			If hFind12 <> 0 Then hFind22 = FindWindowEx(hFind12, 0&, vbNullString, "123")
			If hFind22 <> 0 Then hFind20021 = SendMessageSTRING(hFind22, &HC, 5, "start")
			If hFind22 = 0 Then
				MsgBox("Ошибка вычислений. Потеряна связь с модулем раcчета армирования. Попробуйте перезагрузить модуль через меню ДОПОЛНИТЕЛЬНО.", MsgBoxStyle.Critical, "Расчет")
				_blState = 0
				Command24.Enabled = False
				Command26.Enabled = False
				MainForm.Command3.Enabled = False
				MainForm.Command26.Enabled = False
				GoTo point20
			End If
			GoTo M10
		End If
		' Neither astra nor the window link is in use: optionally launch balka52.exe, then enable
		' Timer1. Enabling Timer1 also makes the guard at the top refuse a second start.
		GoTo M11b
M10:
		Text20.Text = "start"
		str_loc = Text20.Text
		On Error GoTo err4
		On Error GoTo err7
		' The wait is bounded by os.Timer1, started with a 30000 ms interval. The loop ends
		' without a reply only once os.Timer1.Enabled turns False.
		os.Timer1.Interval = 30000
		os.Timer1.Enabled = True
m11a:
		Do While os.Timer1.Enabled
			Application.DoEvents()
			' FileLen throws while bl_tr_xxx is missing, and err7 resumes at m11a so polling
			' continues. The first successful call jumps to M11.
			lenf1 = FileLen(stempdir_ & "bl_tr_xxx") : GoTo M11
		Loop
M11:
		' If os.Timer1 is still enabled, the reply arrived in time: the timer is stopped and the
		' results are handled through Timer1_Tick.
		If os.Timer1.Enabled Then
			os.Timer1.Enabled = False
			Timer1_Tick(Timer1, New System.EventArgs())
			Exit Sub
		End If
		' No reply came before os.Timer1 was switched off, so the connection is marked lost and
		' the run buttons are disabled.
		MsgBox("Не получен ответ от расчетного модуля!", MsgBoxStyle.Critical, "Расчет армирования")
		_blState = 0
		Command24.Enabled = False
		Command26.Enabled = False
		MainForm.Command3.Enabled = False
		MainForm.Command26.Enabled = False
		Exit Sub
M11b:
		If SpecialMenuArray(1).Checked Then
			Shell(sdir_ & "balka52.exe rennolix", AppWinStyle.NormalFocus)
		End If
		Timer1.Enabled = True
point20:
		Exit Sub
err4:
		MsgBox("Ошибка операции.", MsgBoxStyle.Critical, "Расчет")
		Exit Sub
' Reached when deleting 1.rms fails. If the file never existed (lenf = -10), the error is skipped.
' Otherwise a non-admin user may run Kill_file.exe with the runas verb, which asks for elevation;
' answer 6 is Yes. Answering No, or being an admin, ends the run.
iii:
		If Not lenf = -10 Then
			If Not b_admin Then
				a = MsgBox(Err.Description & " Ошибка удаления файла " & stempdir_ & "1.rms. Для расчета армирования запустить удаление файла с правами администратора ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Расчет армирования")
				If a = 6 Then
					Dim p As New System.Diagnostics.ProcessStartInfo
					p.FileName = stempdir_ & "Kill_file.exe"
					p.Arguments = "1.rms"
					p.Verb = "runas" ' Запрос прав администратора на UAC Windows Vista и выше
					Dim pr As System.Diagnostics.Process = System.Diagnostics.Process.Start(p)
					If pr IsNot Nothing Then pr.WaitForExit()
					' After the elevated helper finishes, the run continues at label 112 with
					' the Kill calls for 1.rmo and 2.rmo.
					Resume 112
				End If
			Else
				a = MsgBox(Err.Description & " Ошибка удаления файла " & stempdir_ & "1.rms", MsgBoxStyle.Exclamation, "Расчет армирования")
			End If
			Exit Sub
		End If
		Resume Next
iiii:
		' A failed delete of 1.rmo or 2.rmo ends the run only when that file existed.
		If Not llenf = -10 Then
			a = MsgBox(Err.Description & " Ошибка удаления файла " & stempdir_ & "1.rmo", MsgBoxStyle.Exclamation, "Расчет армирования")
			Exit Sub
		End If
		Resume Next
iiiii:
		If Not llenf0 = -10 Then
			a = MsgBox(Err.Description & " Ошибка удаления файла " & stempdir_ & "2.rmo", MsgBoxStyle.Exclamation, "Расчет армирования")
			Exit Sub
		End If
		Resume Next
' Any error while 1.rms is open, including the Int16 overflow above, closes the file before
' reporting.
err1:
		FileClose(1)
		a = MsgBox("Ошибка записи файла !", MsgBoxStyle.Exclamation, "Расчет армирования")
		Exit Sub
' Failures in locking, or in launching balka52.exe on the M11b path, land here.
err3:
		a = MsgBox("Не могу запустить расчет !", MsgBoxStyle.Exclamation, "Расчет армирования")
		Exit Sub
' A missing bl_tr_xxx is not an error, so the run goes on.
iii1:
		Resume Next
' Any error while finding or messaging the module window is treated as a lost connection.
err5:
		MsgBox("Ошибка вычислений. Потеряна связь с модулем раcчета армирования. Попробуйте перезагрузить модуль через меню ДОПОЛНИТЕЛЬНО.", MsgBoxStyle.Critical, "Расчет")
		_blState = 0
		Command24.Enabled = False
		Command26.Enabled = False
		MainForm.Command3.Enabled = False
		MainForm.Command26.Enabled = False
		Resume point20
err6:
		Resume Next
' Keeps polling while the reply file is still absent.
err7:
		Resume m11a
	End Sub
End Class
