' Handles the Command1 button of fact_m. It can assign two kinds of marks to the rows of the
' shared sros table, then refills Grid1 with one row per run of rows that share sros column 1;
' outside mode 1 it adds totals and a pile summary. _colorIndex picks the mode: 1 lists geometry,
' 2 computes foundation bars and concrete, 3 computes pile bars and concrete, and 4 adds the two
' together. Mark assignment runs in every mode except 2, and it fills SfmTable column 2 before
' column 1 because the column 1 pass can require equal column 2 marks. Many steps set ipris, call
' priss and then read _zoneText, _dataLine, _isoX and isogsy, so those values must be copied out
' before the next priss call overwrites them.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class fact_m
	Inherits System.Windows.Forms.Form

	Friend Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

		Dim v_sv, sv_area, v_bet, smkr3, smkr, smaz, sv_sb As Single
		Dim smd1, is_11 As Short
		Dim id_dop As Integer
		Dim ss_sd, sd_ss, sd1, sd, d, id_pl1, id_pl, idpk, id_bs, id_ps, id_sch4, iss_biz, iss_piz, iss_bi, iss_pi, ishp As Short
		Dim zsl As String
		Dim ms_fix() As Short
		Dim smd, kol_sv, i111, ism_11, id_sb As Short
		Dim otm, s_zr As Single
		Dim sm_kol2, sm_kol3 As Short
		Dim sum_vsv, sum_v As Single
		Dim is_v As String
		Dim is_d, ism_d, kols As Short
		Dim sd40_5, sd36_5, sd32_5, sd28_5, sd25_5, sd22_5, sd20_5, sd18_5, sd16_5, sd14_5, sd12_5, sd10_5, sd6_5 As Single
		Dim sd21b As Single = 0
		Dim sd21 As Single = 0
		Dim sd23 As Single = 0

		' Any value below 2, including 0 or a negative one, is forced to mode 1, and only mode 1
		' resets the header text; the other modes keep whatever header Grid1 already holds.
		If _colorIndex < 2 Then
			_colorIndex = 1
			Grid1.FormatString = "Марка            |Факт. марка|hрос,м|h,м    (Отм.)  |X-Y,м      |База  |hог,мм  |hсв,мм  |Кол-во свай,шт.|Сечение d,мм|Армир.сваи|Кол./Хп-Yп,мм/dx-dy,мм      |Армир.подколоннка|Армир. плиты н.сетка|Армир. плиты в.сетка|Бетон (р./св.)"
		End If

		' The grid is hidden while many cell writes happen so it does not repaint after each one;
		' it is shown again at the very end.
		Grid1.Visible = False

		Dim sd8_5 As Single
		Dim sm_kol1b, sm_kolb, sm_kol1, sm_kol, i_k As Short
		Dim is_sb As String
		Dim ixn, id_prob, id_pred, id_bk22, id_bk12, id_b22, id_b12, id_a22, id_a12, id_bk2, id_bk1, id_b2, id_b1, id_a2, id_a1, iso_y, iso_x As Short
		Dim sb As String
		Dim i_ch, iz, i, izs As Short
		Dim s As String
		Dim ik, k_np, kss_prob, iline_end As Short
		' The selected row and the top row are saved so the view can be put back after the
		' rebuild, but only if both rows still exist then.
		Dim i_ik As Short = Grid1.Row
		iline_end = Grid1.TopRow

		' Marks are reassigned in every mode except 2, which uses the marks already stored in
		' SfmTable.
		If _colorIndex <> 2 Then
			' One progress bar serves both passes: the first pass reports 50–100% and the second
			' reports 0–50%.
			Progress1.Max = Form1.PileGrid.Rows - 1
			Progress1.Value = 1
			Label4.Text = "Выполнение вычислений: 0%"

			' Text6 is split on commas into the shared idim array, the numbers that new second
			' marks must skip. Each character, including the comma or the final character, is
			' appended before Val, which stops at the comma, so "3,7" gives idim(1)=3 and
			' idim(2)=7. Empty text leaves k_np at 0, so nothing is excluded.
			zsl = ""
			k_np = 0
			For ik = 1 To Len(Text6.Text)
				s = Mid(Text6.Text, ik, 1)
				If s <> "," And ik <> Len(Text6.Text) Then
					zsl = zsl & s
				Else
					zsl = zsl & s
					k_np = k_np + 1
					ReDim Preserve idim(k_np)
					idim(k_np) = Val(zsl)
					zsl = ""
				End If
			Next ik
			' ms_fix collects the numbers already used by fixed marks, meaning marks that contain
			' "!". Entry 0 is never read.
			kss_prob = 0
			ReDim Preserve ms_fix(kss_prob)

			For i = 1 To Form1.PileGrid.Rows - 1
				' The number is the text after the Text4 prefix, cut by the prefix length: with
				' prefix "F", the mark "F12!" yields "12!", and Val turns that into 12.
				If InStr(1, SfmTable(i, 2), "!") > 0 Then kss_prob = kss_prob + 1 : ReDim Preserve ms_fix(kss_prob) : ms_fix(kss_prob) = Val(Microsoft.VisualBasic.Right(SfmTable(i, 2), Len(SfmTable(i, 2)) - Len(Text4.Text)))
			Next i

			izs = Val(Text5.Text)
			For ik = 1 To Form1.PileGrid.Rows - 1
				' Maps row ik onto the upper half of the bar: with 20 rows, ik=10 gives 5+10=15.
				' The cap keeps the value within Progress1.Max.
				ixn = ik / 2 + (Form1.PileGrid.Rows - 1) / 2
				If ixn > Form1.PileGrid.Rows - 1 Then ixn = (Form1.PileGrid.Rows - 1)
				Progress1.Value = ixn
				Label4.Text = "Выполнение вычислений: " & Format(50 + (ik / (Form1.PileGrid.Rows - 1)) * 100 / 2, "0") & "%"
				Label4.Refresh()

				' Fixed rows keep their mark unchanged.
				If InStr(1, SfmTable(ik, 2), "!") > 0 Then GoTo gl67

' After each bump the scan restarts from the first list, so a number moved onto another reserved
' value is checked again. With izs=5, fixed marks {5,6} and excluded {7}, izs ends at 8. izs is
' only used up when a new mark is actually issued below.
izv1:			For iz = 1 To kss_prob
					If ms_fix(iz) = izs Then izs = izs + 1 : GoTo izv1
				Next iz
				For iz = 1 To k_np
					If idim(iz) = izs Then izs = izs + 1 : GoTo izv1
				Next iz

				'Пред. марка
				If ik > 1 Then
					' Consecutive rows with equal column 1 take the previous row's mark without
					' any further comparison.
					If sros(ik, 1) = sros(ik - 1, 1) Then SfmTable(ik, 2) = SfmTable(ik - 1, 2) : GoTo gl67
				End If

				' Looks for a row whose mark can be shared. A candidate is any earlier row, or a
				' later row only if its mark is fixed, since later unfixed rows have no mark yet.
				' Each failed test jumps to gl65 to try the next candidate.
				For i_ch = 1 To Form1.PileGrid.Rows - 1
					If i_ch = ik Then GoTo gl65
					If i_ch > ik And InStr(1, SfmTable(i_ch, 2), "!") = 0 Then GoTo gl65
					If sros(ik, 79) <> sros(i_ch, 79) Then GoTo gl65
					If sros(ik, 7) <> sros(i_ch, 7) Then GoTo gl65

					' The first priss call is for ik, and its outputs are copied into sb and is_sb
					' before the second call, for i_ch, overwrites them.
					ipris = (ik)
					priss()
					sb = _zoneText
					is_sb = _dataLine
					ipris = (i_ch)
					priss()
					' With Check1(13) checked, square rows (column 79 "True") compare column 129
					' directly, while the other rows compare the larger of the priss length and
					' column 129.
					If Check1(13).CheckState = System.Windows.Forms.CheckState.Checked Then
						If sros(ik, 79) = "True" Then
							is_sb = sros(ik, 129)
							_dataLine = sros(i_ch, 129)
						Else
							If Val(sros(ik, 129)) > Val(is_sb) Then is_sb = sros(ik, 129)
							If Val(sros(i_ch, 129)) > Val(_dataLine) Then _dataLine = sros(i_ch, 129)
						End If
					End If
					If Val(_dataLine) <> Val(is_sb) Then GoTo gl65

					If Check1(9).CheckState = System.Windows.Forms.CheckState.Checked Then If Val(sros(ik, 91)) <> Val(sros(i_ch, 91)) Then GoTo gl65

					' Compares column 5 minus column 32 plus column 45, in millimetres rounded to
					' whole numbers: 10.0, 1.5 and 0.1 give "8600" for both sides. Formatting
					' before comparing removes float noise.
					If Check1(8).CheckState = System.Windows.Forms.CheckState.Checked Then If Format(Val(sros(ik, 5)) * 1000 - Val(sros(ik, 32)) * 1000 + Val(sros(ik, 45)) * 1000, "0") <> Format(Val(sros(i_ch, 5)) * 1000 - Val(sros(i_ch, 32)) * 1000 + Val(sros(i_ch, 45)) * 1000, "0") Then GoTo gl65

					' The count held in entry 1 is compared, then both coordinates of each pile,
					' held at entries 2k and 2k+1.
					For i_k = 1 To Val(srosk(ik, 1)) * 2 + 1
						If srosk(ik, i_k) <> srosk(i_ch, i_k) Then GoTo gl65
					Next i_k

					' With Check1(5), both rows must agree on pile bar diameter and bar count.
					' Square rows take these from IsfmTable columns 13 and 14, where the count is
					' 2*(n-2)+2n, so n=4 gives 12. Other rows take the diameter from the
					' MainForm.Combo8 item indexed by the first two characters of column 114, and
					' the count from column 113.
					If Check1(5).CheckState = System.Windows.Forms.CheckState.Checked Then
						If sros(ik, 79) = "True" Then
							sm_kol = IsfmTable(ik, 13)
							sm_kol1 = 2 * (IsfmTable(ik, 14) - 2) + IsfmTable(ik, 14) * 2
						Else
							sm_kol = Val(VB6.GetItemString(MainForm.Combo8, Val(Microsoft.VisualBasic.Left(sros(ik, 114), 2))))
							sm_kol1 = Val(sros(ik, 113))
						End If

						If sros(i_ch, 79) = "True" Then
							sm_kolb = IsfmTable(i_ch, 13)
							sm_kol1b = 2 * (IsfmTable(i_ch, 14) - 2) + IsfmTable(ik, 14) * 2
						Else
							sm_kolb = Val(VB6.GetItemString(MainForm.Combo8, Val(Microsoft.VisualBasic.Left(sros(i_ch, 114), 2))))
							sm_kol1b = Val(sros(i_ch, 113))
						End If
						If sm_kol <> sm_kolb Then GoTo gl65
						If sm_kol1 <> sm_kol1b Then GoTo gl65
					End If
					' The candidate's mark is copied. If it holds "!" after the first character,
					' its last character is cut so the copy is not fixed itself.
					SfmTable(ik, 2) = SfmTable(i_ch, 2)
					If InStr(1, SfmTable(ik, 2), "!") > 1 Then SfmTable(ik, 2) = Microsoft.VisualBasic.Left(SfmTable(ik, 2), Len(SfmTable(ik, 2)) - 1)
					GoTo gl67
gl65:			Next i_ch

				' With no match, a new mark is built from the Text4 prefix and the current number
				' (prefix "F" and 7 give "F7"), and the number moves on by one.
				SfmTable(ik, 2) = Text4.Text & Format(izs, "")
				izs = izs + 1
gl67:		Next ik

			' The second pass repeats the same scheme for SfmTable column 1, with Text3 as the
			' excluded numbers, Text2 as the prefix and Text1 as the start number.
			zsl = ""
			k_np = 0
			For ik = 1 To Len(Text3.Text)
				s = Mid(Text3.Text, ik, 1)
				If s <> "," And ik <> Len(Text3.Text) Then
					zsl = zsl & s
				Else
					zsl = zsl & s
					k_np = k_np + 1
					ReDim Preserve idim(k_np)
					idim(k_np) = Val(zsl)
					zsl = ""
				End If
			Next ik
			kss_prob = 0
			ReDim Preserve ms_fix(kss_prob)

			For i = 1 To Form1.PileGrid.Rows - 1
				If InStr(1, SfmTable(i, 1), "!") > 0 Then kss_prob = kss_prob + 1 : ReDim Preserve ms_fix(kss_prob) : ms_fix(kss_prob) = Val(Microsoft.VisualBasic.Right(SfmTable(i, 1), Len(SfmTable(i, 1)) - Len(Text2.Text)))
			Next i

			izs = Val(Text1.Text)
			For ik = 1 To Form1.PileGrid.Rows - 1
				' This pass fills the lower half of the progress bar.
				Progress1.Value = ik / 2
				Label4.Text = "Выполнение вычислений: " & Format((ik / (Form1.PileGrid.Rows - 1)) * 100 / 2, "0") & "%"
				Label4.Refresh()
				If InStr(1, SfmTable(ik, 1), "!") > 0 Then GoTo gl70
izv2:			For iz = 1 To kss_prob
					If ms_fix(iz) = izs Then izs = izs + 1 : GoTo izv2
				Next iz
				For iz = 1 To k_np
					If idim(iz) = izs Then izs = izs + 1 : GoTo izv2
				Next iz
				If ik > 1 Then
					If sros(ik, 1) = sros(ik - 1, 1) Then SfmTable(ik, 1) = SfmTable(ik - 1, 1) : GoTo gl70
				End If
				For i_ch = 1 To Form1.PileGrid.Rows - 1
					If i_ch = ik Then GoTo gl71
					If i_ch > ik And InStr(1, SfmTable(i_ch, 1), "!") = 0 Then GoTo gl71
					' CheckBox1 also requires equal column 2 marks, which is why column 2 is
					' assigned first.
					If SfmTable(ik, 2) <> SfmTable(i_ch, 2) And CheckBox1.Checked = True Then GoTo gl71
					If Check1(0).CheckState = System.Windows.Forms.CheckState.Checked And Format(Val(sros(ik, 32)) * 1000, "0") <> Format(Val(sros(i_ch, 32)) * 1000, "0") Then GoTo gl71

					ipris = (ik)
					priss()
					sb = _zoneText
					ipris = (i_ch)
					priss()
					' Compares the priss zone values of both rows, in millimetres and rounded.
					If Check1(1).CheckState = System.Windows.Forms.CheckState.Checked And Format(Val(sb) * 1000, "0") <> Format(Val(_zoneText) * 1000, "0") Then GoTo gl71
					' Characters 55–58 of column 93 hold a code read with Val; characters 67–68
					' hold a second code, called the 67–68 code below, on which many later steps
					' branch.
					If Check1(3).CheckState = System.Windows.Forms.CheckState.Checked And Format(Val(Mid(sros(ik, 93), 55, 4)), "0") <> Format(Val(Mid(sros(i_ch, 93), 55, 4)), "0") Then GoTo gl71
					If Check1(2).CheckState = System.Windows.Forms.CheckState.Checked And Format(Val(sros(ik, 3)) * 1000, "0") <> Format(Val(sros(i_ch, 3)) * 1000, "0") Then GoTo gl71
					If Check1(2).CheckState = System.Windows.Forms.CheckState.Checked And Format(Val(sros(ik, 4)) * 1000, "0") <> Format(Val(sros(i_ch, 4)) * 1000, "0") Then GoTo gl71
					' Both rows must always have the same 67–68 code.
					If Val(Mid(sros(i_ch, 93), 67, 2)) <> Val(Mid(sros(ik, 93), 67, 2)) Then GoTo gl71
					' Check1(4) adds geometry tests: column 32, column 32 minus 44, the digit at
					' position 50 of column 93, columns 42 and 43, the priss values _isoX and
					' isogsy (copied before the second call), and columns 3 and 4.
					If Check1(4).CheckState = System.Windows.Forms.CheckState.Checked Then
						If Format(Val(sros(ik, 32)) * 1000, "0") <> Format(Val(sros(i_ch, 32)) * 1000, "0") Then GoTo gl71
						If Format((Val(sros(ik, 32)) - Val(sros(ik, 44))) * 1000, "0") <> Format((Val(sros(i_ch, 32)) - Val(sros(i_ch, 44))) * 1000, "0") Then GoTo gl71
						If Format(Val(Mid(sros(ik, 93), 50, 1)), "0") <> Format(Val(Mid(sros(i_ch, 93), 50, 1)), "0") Then GoTo gl71
						If Format(Val(sros(ik, 42)) * 1000, "0") <> Format(Val(sros(i_ch, 42)) * 1000, "0") Then GoTo gl71
						If Format(Val(sros(ik, 43)) * 1000, "0") <> Format(Val(sros(i_ch, 43)) * 1000, "0") Then GoTo gl71

						ipris = (ik)
						priss()
						iso_x = _isoX
						iso_y = isogsy
						ipris = (i_ch)
						priss()
						If iso_x <> _isoX Then GoTo gl71
						If iso_y <> isogsy Then GoTo gl71
						If Format(Val(sros(ik, 3)) * 1000, "0") <> Format(Val(sros(i_ch, 3)) * 1000, "0") Then GoTo gl71
						If Format(Val(sros(ik, 4)) * 1000, "0") <> Format(Val(sros(i_ch, 4)) * 1000, "0") Then GoTo gl71
					End If

					' When either row has 16 in column 49, columns 57, 58 and 62 to 64 are
					' compared instead; otherwise column 49 itself must match.
					If Check1(9).CheckState = System.Windows.Forms.CheckState.Checked Then
						If Val(sros(ik, 49)) = 16 Or Val(sros(i_ch, 49)) = 16 Then
							If Format(Val(sros(ik, 57)) * 1000, "0") <> Format(Val(sros(i_ch, 57)) * 1000, "0") Then GoTo gl71
							If Format(Val(sros(ik, 58)) * 1000, "0") <> Format(Val(sros(i_ch, 58)) * 1000, "0") Then GoTo gl71
							If Format(Val(sros(ik, 62)) * 1000, "0") <> Format(Val(sros(i_ch, 62)) * 1000, "0") Then GoTo gl71
							If Format(Val(sros(ik, 63)) * 1000, "0") <> Format(Val(sros(i_ch, 63)) * 1000, "0") Then GoTo gl71
							If Format(Val(sros(ik, 64)) * 1000, "0") <> Format(Val(sros(i_ch, 64)) * 1000, "0") Then GoTo gl71
						End If
						If Val(sros(ik, 49)) <> 16 And Val(sros(i_ch, 49)) <> 16 Then
							If Format(Val(sros(ik, 49)) * 1000, "0") <> Format(Val(sros(i_ch, 49)) * 1000, "0") Then GoTo gl71
						End If
					End If
					' Column 45 must match in every case.
					If Format(Val(sros(ik, 45)) * 1000, "0") <> Format(Val(sros(i_ch, 45)) * 1000, "0") Then GoTo gl71

					' The bar comparison works on IsfmTable in place. The odd columns 1 to 11 of
					' both rows are saved first, optionally made equal in pairs by Check1(6) and
					' Check1(7), compared, and then restored at gl37 whatever the result, so the
					' later grid output sees the original values.
					If Check1(5).CheckState = System.Windows.Forms.CheckState.Checked Then
						id_a1 = IsfmTable(ik, 1) : id_a2 = IsfmTable(ik, 3) : id_b1 = IsfmTable(ik, 5) : id_b2 = IsfmTable(ik, 7) : id_bk1 = IsfmTable(ik, 9) : id_bk2 = IsfmTable(ik, 11)
						id_a12 = IsfmTable(i_ch, 1) : id_a22 = IsfmTable(i_ch, 3) : id_b12 = IsfmTable(i_ch, 5) : id_b22 = IsfmTable(i_ch, 7) : id_bk12 = IsfmTable(i_ch, 9) : id_bk22 = IsfmTable(i_ch, 11)
						' Check1(6) raises the smaller of columns 1 and 3 to the larger, but only
						' when i_ch's 67–68 code is 0 or less.
						If Check1(6).CheckState = System.Windows.Forms.CheckState.Checked And Val(Mid(sros(i_ch, 93), 67, 2)) <= 0 Then
							If id_a1 > id_a2 Then IsfmTable(ik, 3) = IsfmTable(ik, 1)
							If id_a2 > id_a1 Then IsfmTable(ik, 1) = IsfmTable(ik, 3)
							If id_a12 > id_a22 Then IsfmTable(i_ch, 3) = IsfmTable(i_ch, 1)
							If id_a22 > id_a12 Then IsfmTable(i_ch, 1) = IsfmTable(i_ch, 3)
						End If
						If Check1(7).CheckState = System.Windows.Forms.CheckState.Checked Then
							If id_b1 > id_b2 Then IsfmTable(ik, 7) = IsfmTable(ik, 5)
							If id_b2 > id_b1 Then IsfmTable(ik, 5) = IsfmTable(ik, 7)
							If id_bk1 > id_bk2 Then IsfmTable(ik, 11) = IsfmTable(ik, 9)
							If id_bk2 > id_bk1 Then IsfmTable(ik, 9) = IsfmTable(ik, 11)
							If id_b12 > id_b22 Then IsfmTable(i_ch, 7) = IsfmTable(i_ch, 5)
							If id_b22 > id_b12 Then IsfmTable(i_ch, 5) = IsfmTable(i_ch, 7)
							If id_bk12 > id_bk22 Then IsfmTable(i_ch, 11) = IsfmTable(i_ch, 9)
							If id_bk22 > id_bk12 Then IsfmTable(i_ch, 9) = IsfmTable(i_ch, 11)
						End If
						' Walks IsfmTable columns 1 to 12 and stops at the first difference. Some
						' columns are skipped based on i_ch: a column 44 of 0 jumps from 1 to 5,
						' code 2 jumps from 1 to 3, and code 1 jumps from 3 to 5. For code 2 with
						' a nonzero column 44, the walk covers columns 3 to 12.
						id_pred = 0
						id_prob = 1
gl29:					If Val(sros(i_ch, 44)) = 0 And id_prob = 1 Then id_prob = 5
						If Val(Mid(sros(i_ch, 93), 67, 2)) = 1 And id_prob = 3 Then id_prob = 5
						If Val(Mid(sros(i_ch, 93), 67, 2)) = 2 And id_prob = 1 Then id_prob = 3

						If IsfmTable(ik, id_prob) <> IsfmTable(i_ch, id_prob) Then id_pred = 1 : GoTo gl37

						id_prob = id_prob + 1
						If id_prob <= 12 Then GoTo gl29
						' For 67–68 codes of 0 or less, columns 52 and 67 must also match whenever
						' i_ch's column 44 is nonzero.
						If Val(Mid(sros(i_ch, 93), 67, 2)) <= 0 Then
							If Val(sros(ik, 52)) <> Val(sros(i_ch, 52)) And Val(sros(i_ch, 44)) <> 0 Then id_pred = 1
							If Val(sros(ik, 67)) <> Val(sros(i_ch, 67)) And Val(sros(i_ch, 44)) <> 0 Then id_pred = 1
						End If
gl37:					IsfmTable(ik, 1) = id_a1 : IsfmTable(ik, 3) = id_a2 : IsfmTable(ik, 5) = id_b1 : IsfmTable(ik, 7) = id_b2 : IsfmTable(ik, 9) = id_bk1 : IsfmTable(ik, 11) = id_bk2
						IsfmTable(i_ch, 1) = id_a12 : IsfmTable(i_ch, 3) = id_a22 : IsfmTable(i_ch, 5) = id_b12 : IsfmTable(i_ch, 7) = id_b22 : IsfmTable(i_ch, 9) = id_bk12 : IsfmTable(i_ch, 11) = id_bk22
						If id_pred = 1 Then GoTo gl71
					End If
					SfmTable(ik, 1) = SfmTable(i_ch, 1)
					If InStr(1, SfmTable(ik, 1), "!") > 1 Then SfmTable(ik, 1) = Microsoft.VisualBasic.Left(SfmTable(ik, 1), Len(SfmTable(ik, 1)) - 1)
					GoTo gl70
gl71:			Next i_ch
				SfmTable(ik, 1) = Text2.Text & Format(izs, "")
				izs = izs + 1
gl70:		Next ik
		End If

		' Keeps only the header row before refilling.
		Grid1.Rows = 1

		' Each of these totals gathers the amount for one bar diameter; sd21, sd21b and sd23
		' already start at 0 in their declarations.
		sd8_5 = 0 : sd6_5 = 0 : sd10_5 = 0 : sd12_5 = 0 : sd14_5 = 0 : sd16_5 = 0 : sd18_5 = 0 : sd20_5 = 0 : sd22_5 = 0 : sd25_5 = 0 : sd28_5 = 0 : sd32_5 = 0 : sd36_5 = 0 : sd40_5 = 0
		kols = 0 : ism_d = 0 : is_d = 0
		is_v = ""
		sum_v = 0 : sum_vsv = 0

		' One grid row is written per run of rows with equal column 1. Only the row just before is
		' compared, so equal values separated by other rows give separate grid rows.
		For ik = 1 To Form1.PileGrid.Rows - 1
			If is_v = sros(ik, 1) Then GoTo gl69
			' Modes above 1 first derive the bar counts, diameters and lengths used by the columns
			' below; mode 1 does not compute them.
			If _colorIndex > 1 Then
				If Val(Mid(sros(ik, 93), 67, 2)) = 1 Or Val(Mid(sros(ik, 93), 67, 2)) = 2 Then
					' Codes 1 and 2 get a count from column 44 in steps of 0.2: a value of 0.6
					' gives 2*(3+1)=8.
					ishp = 2 * (Val(sros(ik, 44)) / 0.2 + 1)
				Else
					ishp = 0
				End If

				' Negative IsfmTable counts are clamped to 0.
				iss_pi = IsfmTable(ik, 8)
				If iss_pi < 0 Then iss_pi = 0

				iss_bi = IsfmTable(ik, 6)
				If iss_bi < 0 Then iss_bi = 0

				iss_piz = IsfmTable(ik, 12)
				If iss_piz < 0 Then iss_piz = 0

				iss_biz = IsfmTable(ik, 10)
				If iss_biz < 0 Then iss_biz = 0

				' For 67–68 codes of 0 or less, the count paired with the smaller of diameters 1
				' and 3 is cut by 2. When the diameters are equal, the column 4 count is cut
				' instead. Results below 0 become 0.
				id_a1 = IsfmTable(ik, 2)
				id_a2 = IsfmTable(ik, 4)

				If Val(Mid(sros(ik, 93), 67, 2)) <= 0 Then
					If IsfmTable(ik, 1) < IsfmTable(ik, 3) Then
						id_a1 = id_a1 - 2
					Else
						id_a2 = id_a2 - 2
					End If
				End If
				If id_a1 < 0 Then id_a1 = 0
				If id_a2 < 0 Then id_a2 = 0

				' For codes of 0 or less both counts are doubled. Code 2 copies DbkIndex into idak
				' and code 1 copies idak into DbkIndex, so one direction's count serves both. With
				' id_a2=5 and code 0, DbkIndex is 10.
				If Val(Mid(sros(ik, 93), 67, 2)) <= 0 Then DbkIndex = id_a2 * 2 Else DbkIndex = id_a2
				If Val(Mid(sros(ik, 93), 67, 2)) <= 0 Then idak = id_a1 * 2 Else idak = id_a1
				If Val(Mid(sros(ik, 93), 67, 2)) = 2 Then idak = DbkIndex
				If Val(Mid(sros(ik, 93), 67, 2)) = 1 Then DbkIndex = idak

				' id_sch4 keeps the pile bar count: 4n-4 from column 14 for square rows, and
				' column 113 for the others.
				If sros(ik, 79) = "True" Then sm_kol = 2 * (IsfmTable(ik, 14) - 2) + IsfmTable(ik, 14) * 2 Else sm_kol = Val(sros(ik, 113))

				id_sch4 = sm_kol
				id_ps = IsfmTable(ik, 9)
				id_bs = IsfmTable(ik, 11)

				'д подколоннка
				If Val(Mid(sros(ik, 93), 67, 2)) = 1 Or Val(Mid(sros(ik, 93), 67, 2)) = 2 Then idpk = Val(MainForm2.DistributionBarDiameterItem.Text) Else idpk = 0

				' Slab bar diameters come from IsfmTable columns 5 and 7, and their counts from
				' columns 6 and 8. A value of -1 marks a missing layer and zeroes both its
				' diameter and its count.
				sm_kol = IsfmTable(ik, 7)
				sm_kol1 = IsfmTable(ik, 8)
				sm_kol3 = IsfmTable(ik, 5)
				sm_kol2 = IsfmTable(ik, 6)

				If sm_kol = -1 Then sm_kol = 0 : iss_pi = 0
				If sm_kol3 = -1 Then sm_kol3 = 0 : iss_bi = 0

				id_pl = sm_kol3
				id_pl1 = sm_kol
				' With Check1(7) checked and both layers present, the smaller slab diameter is
				' raised to the larger.
				If Check1(7).CheckState = System.Windows.Forms.CheckState.Checked And id_pl > 0 And id_pl1 > 0 Then
					If id_pl > id_pl1 Then
						id_pl1 = id_pl
					Else
						id_pl = id_pl1
					End If
				End If
				' DaIndex and DbIndex are the two column-bar diameters. Codes 1 and 2 replace one
				' of them with the MainForm2.UmFirstMenuItem value, and Check1(6) raises the
				' smaller to the larger for codes of 0 or less.
				DaIndex = IsfmTable(ik, 1)
				DbIndex = IsfmTable(ik, 3)

				If Val(Mid(sros(ik, 93), 67, 2)) = 1 Then DbIndex = Val(MainForm2.UmFirstMenuItem.Text)
				If Val(Mid(sros(ik, 93), 67, 2)) = 2 Then DaIndex = Val(MainForm2.UmFirstMenuItem.Text)

				If Check1(6).CheckState = System.Windows.Forms.CheckState.Checked And DaIndex > 0 And DbIndex > 0 And Val(Mid(sros(ik, 93), 67, 2)) <= 0 Then
					If DaIndex > DbIndex Then
						DbIndex = DaIndex
					Else
						DaIndex = DbIndex
					End If
				End If

				' d is the pile bar diameter used in the pile blocks below.
				d = IsfmTable(ik, 13)

				' Bar lengths are in mm. For example, column 32 = 1.5 and MainForm2.StraightBarLengthItem = 50 give sd =
				' 1450. A zero column 44 gives no length for these bars.
				sd = Val(sros(ik, 32)) * 1000 - Val(MainForm2.StraightBarLengthItem.Text)

				If Val(sros(ik, 44)) = 0 Then sd = 0

				' sd1 is the bar length for codes 1 and 2, taken as X or Y in mm. sd_ss and ss_sd
				' are slab bar lengths: Y and X in mm minus MainForm2.StraightBarLengthItem.
				sd1 = 0

				If Val(Mid(sros(ik, 93), 67, 2)) = 1 Then sd1 = Val(sros(ik, 3)) * 1000
				If Val(Mid(sros(ik, 93), 67, 2)) = 2 Then sd1 = Val(sros(ik, 4)) * 1000

				sd_ss = Val(sros(ik, 4)) * 1000 - Val(MainForm2.StraightBarLengthItem.Text)
				ss_sd = Val(sros(ik, 3)) * 1000 - Val(MainForm2.StraightBarLengthItem.Text)

				ipris = (ik)
				priss()

				' id_dop is the pile length in millimetres, the larger of the priss length and
				' column 129; 12 and 10.5 give 12000.
				id_dop = Val(_dataLine) * 1000

				If Val(sros(ik, 129)) * 1000 > id_dop Then id_dop = Val(sros(ik, 129)) * 1000

			End If
			' A new grid row is appended and made current; each Grid1.Text below writes to the
			' cell picked by Row and Col.
			Grid1.Rows = Grid1.Rows + 1
			Grid1.Row = Grid1.Rows - 1
			Grid1.Col = 0
			Grid1.Text = sros(ik, 1)
			is_v = sros(ik, 1)
			' imss records which grid row shows the mark of row kr_publik.
			If sros(ik, 1) = sros(kr_publik, 1) Then imss = Grid1.Row
			Grid1.Col = 1
			' imtt selects whether column 1 shows both marks as "first/second", only the first, or
			' only the second.
			If imtt = 0 Then Grid1.Text = SfmTable(ik, 1) & "/" & SfmTable(ik, 2)
			If imtt = 1 Then Grid1.Text = SfmTable(ik, 1)
			If imtt = 2 Then Grid1.Text = SfmTable(ik, 2)
			Grid1.Col = 2
			Grid1.Text = Format(Val(sros(ik, 32)), "0.0##")
			Grid1.Col = 3
			ipris = (ik)
			priss()
			' Column 3 shows the priss zone value with column 5 in brackets. Positive values get
			' an explicit "+", while Format supplies the "-" for negative ones.
			s_zr = Val(_zoneText)

			otm = Val(sros(ik, 5))
			Grid1.Text = Format(s_zr, "0.0##")
			If otm > 0 Then Grid1.Text = Grid1.Text & " (+" & Format(otm, "0.0##") & ")"
			If otm <= 0 Then Grid1.Text = Grid1.Text & " (" & Format(otm, "0.0##") & ")"
			Grid1.Col = 4
			Grid1.Text = Format(Val(sros(ik, 3)), "0.0##") & "x" & Format(Val(sros(ik, 4)), "0.0##")

			Grid1.Col = 5

			If _colorIndex = 1 Then
				' Mode 1 shows the Form1.Combo12(0) item picked by characters 55–58 of column 93,
				' or "-" when the list is empty or the index is negative.
				If Form1.Combo12(0).Items.Count > 0 And Val(Mid(sros(ik, 93), 55, 4)) >= 0 Then
					Grid1.Text = VB6.GetItemString(Form1.Combo12(0), Val(Mid(sros(ik, 93), 55, 4)))
				Else
					Grid1.Text = "-"
				End If
			End If

			' is_11 counts rows of sh_f.MS1 whose column 0 equals this row's column 1 and whose
			' column 1 is not "*". The scan stops at the first row that fails to match after a
			' match, so only the first unbroken run is counted. MS1's current row is restored
			' afterwards.
			If _colorIndex > 1 Then
				id_sb = sh_f.MS1.Row
				is_11 = 0
				ism_11 = 0
				sh_f.MS1.Col = 0
				For i111 = 1 To sh_f.MS1.Rows - 1
					sh_f.MS1.Row = i111
					If sros(ik, 1) = sh_f.MS1.Text Then
						sh_f.MS1.Col = 1
						ism_11 = 1
						If sh_f.MS1.Text <> "*" Then is_11 = is_11 + 1
						sh_f.MS1.Col = 0
					End If
					If ism_11 <> 0 And sros(ik, 1) <> sh_f.MS1.Text Then GoTo gl32
				Next i111
gl32:			sh_f.MS1.Row = id_sb
				' kols totals is_11 for the summary row.
				kols = kols + is_11
				Grid1.Text = Format(is_11, "0")
				' smd1 is the number of piles in this row: pile positions in srosk where neither
				' coordinate ends in "-".
				kol_sv = 0 : smd = 0 : smd1 = 0

				For i_k = 1 To Val(srosk(ik, 1))
					If Microsoft.VisualBasic.Right(srosk(ik, i_k * 2), 1) <> "-" And Microsoft.VisualBasic.Right(srosk(ik, i_k * 2 + 1), 1) <> "-" Then kol_sv = kol_sv + 1
				Next i_k
				If sros(ik, 79) = "True" Then ism_d = ism_d + kol_sv Else is_d = is_d + kol_sv
				smd1 = kol_sv
			End If

			Grid1.Col = 6

			' Mode 1 shows column 44 in mm.
			If _colorIndex = 1 Then Grid1.Text = Format(Val(sros(ik, 44)) * 1000, "0")
			' Each weight term is a factor paired with the diameter times the bar count times the
			' length in mm, divided by 1000; 6 pairs with 0.222 and 8 with 0.395. With DaIndex=6,
			' idak=4 and sd=1450, smaz=0.222*4*1450/1000=1.2876, which is shown as 1.2876/1000
			' under "0.0##", that is "0.001".
			If _colorIndex = 2 Or _colorIndex = 4 Then
				smaz = 0 : smkr = 0

				If DaIndex = 6 Then smaz = 0.222 * idak * sd / 1000
				If DbIndex = 6 Then smaz = smaz + 0.222 * DbkIndex * sd / 1000
				If idpk = 6 Then smaz = smaz + 0.222 * ishp * sd1 / 1000
				If id_pl = 6 Then smaz = smaz + 0.222 * iss_bi * sd_ss / 1000
				If id_pl1 = 6 Then smaz = smaz + 0.222 * iss_pi * ss_sd / 1000
				If id_ps = 6 Then smaz = smaz + 0.222 * iss_biz * sd_ss / 1000
				If id_bs = 6 Then smaz = smaz + 0.222 * iss_piz * ss_sd / 1000
				If DaIndex = 8 Then smkr = 0.395 * idak * sd / 1000
				If DbIndex = 8 Then smkr = smkr + 0.395 * DbkIndex * sd / 1000
				If idpk = 8 Then smkr = smkr + 0.395 * ishp * sd1 / 1000
				If id_pl = 8 Then smkr = smkr + 0.395 * iss_bi * sd_ss / 1000
				If id_pl1 = 8 Then smkr = smkr + 0.395 * iss_pi * ss_sd / 1000
				If id_ps = 8 Then smkr = smkr + 0.395 * iss_biz * sd_ss / 1000
				If id_bs = 8 Then smkr = smkr + 0.395 * iss_piz * ss_sd / 1000
				' 67–68 codes above 2 carry no foundation bars here.
				If Val(Mid(sros(ik, 93), 67, 2)) > 2 Then smaz = 0 : smkr = 0

				' In mode 2 the totals grow here, scaled by is_11 and divided by 1000; in mode 4
				' they grow in the block below, after the pile part has been added.
				If _colorIndex = 2 Then sd6_5 = sd6_5 + is_11 * smaz / 1000 : sd8_5 = sd8_5 + is_11 * smkr / 1000
			End If
			If _colorIndex = 3 Or _colorIndex = 4 Then
				' Mode 3 starts from zero, while mode 4 keeps the foundation amounts, so mode 4
				' shows and totals the sum of both. Square piles add nothing unless Check1(12) is
				' checked. Each pile term is factor × bar count × id_dop × piles / 1000.
				If _colorIndex = 3 Then smaz = 0 : smkr = 0
				If sros(ik, 79) = "True" And Check1(12).CheckState = System.Windows.Forms.CheckState.Unchecked Then

				Else
					If d = 6 Then smaz = smaz + 0.222 * id_sch4 * id_dop * smd1 / 1000
					If d = 8 Then smkr = smkr + 0.395 * id_sch4 * id_dop * smd1 / 1000
				End If
				sd6_5 = sd6_5 + is_11 * smaz / 1000 : sd8_5 = sd8_5 + is_11 * smkr / 1000
			End If
			If _colorIndex > 1 Then
				' The cells show the per-row amounts divided by 1000; mode 2 shows "Лента" for
				' 67–68 codes 3 and 4.
				Grid1.Text = Format(smaz / 1000, "0.0##") & "/" & Format(smkr / 1000, "0.0##")
				If Val(Mid(sros(ik, 93), 67, 2)) > 2 And Val(Mid(sros(ik, 93), 67, 2)) <= 4 And _colorIndex = 2 Then Grid1.Text = "Лента"
			End If

			Grid1.Col = 7

			If _colorIndex = 1 Then
				ipris = (ik)
				priss()
				' Mode 1 shows the priss pile length in mm.
				Grid1.Text = Format(Val(_dataLine) * 1000, "0")
			End If
			' The same scheme is used for diameters 10, 12 and 14, with three sums per column;
			' from 14 upward there is no idpk term.
			If _colorIndex = 2 Or _colorIndex = 4 Then

				smaz = 0 : smkr = 0 : smkr3 = 0

				If DaIndex = 10 Then smaz = 0.617 * idak * sd / 1000
				If DbIndex = 10 Then smaz = smaz + 0.617 * DbkIndex * sd / 1000
				If idpk = 10 Then smaz = smaz + 0.617 * ishp * sd1 / 1000
				If id_pl = 10 Then smaz = smaz + 0.617 * iss_bi * sd_ss / 1000
				If id_pl1 = 10 Then smaz = smaz + 0.617 * iss_pi * ss_sd / 1000
				If id_ps = 10 Then smaz = smaz + 0.617 * iss_biz * sd_ss / 1000
				If id_bs = 10 Then smaz = smaz + 0.617 * iss_piz * ss_sd / 1000
				If DaIndex = 12 Then smkr = 0.888 * idak * sd / 1000
				If DbIndex = 12 Then smkr = smkr + 0.888 * DbkIndex * sd / 1000
				If idpk = 12 Then smkr = smkr + 0.888 * ishp * sd1 / 1000
				If id_pl = 12 Then smkr = smkr + 0.888 * iss_bi * sd_ss / 1000
				If id_pl1 = 12 Then smkr = smkr + 0.888 * iss_pi * ss_sd / 1000
				If id_ps = 12 Then smkr = smkr + 0.888 * iss_biz * sd_ss / 1000
				If id_bs = 12 Then smkr = smkr + 0.888 * iss_piz * ss_sd / 1000
				If DaIndex = 14 Then smkr3 = 1.208 * idak * sd / 1000
				If DbIndex = 14 Then smkr3 = smkr3 + 1.208 * DbkIndex * sd / 1000
				If id_pl = 14 Then smkr3 = smkr3 + 1.208 * iss_bi * sd_ss / 1000
				If id_pl1 = 14 Then smkr3 = smkr3 + 1.208 * iss_pi * ss_sd / 1000
				If id_ps = 14 Then smkr3 = smkr3 + 1.208 * iss_biz * sd_ss / 1000
				If id_bs = 14 Then smkr3 = smkr3 + 1.208 * iss_piz * ss_sd / 1000

				If Val(Mid(sros(ik, 93), 67, 2)) > 2 Then smaz = 0 : smkr = 0 : smkr3 = 0

				If _colorIndex = 2 Then sd10_5 = sd10_5 + is_11 * smaz / 1000 : sd12_5 = sd12_5 + is_11 * smkr / 1000 : sd14_5 = sd14_5 + is_11 * smkr3 / 1000
			End If
			If _colorIndex = 3 Or _colorIndex = 4 Then
				If _colorIndex = 3 Then smaz = 0 : smkr = 0 : smkr3 = 0
				If sros(ik, 79) = "True" And Check1(12).CheckState = System.Windows.Forms.CheckState.Unchecked Then

				Else
					If d = 10 Then smaz = smaz + 0.617 * id_sch4 * id_dop * smd1 / 1000
					If d = 12 Then smkr = smkr + 0.888 * id_sch4 * id_dop * smd1 / 1000
					If d = 14 Then smkr3 = smkr3 + 1.208 * id_sch4 * id_dop * smd1 / 1000
				End If
				sd10_5 = sd10_5 + is_11 * smaz / 1000 : sd12_5 = sd12_5 + is_11 * smkr / 1000 : sd14_5 = sd14_5 + is_11 * smkr3 / 1000
			End If
			If _colorIndex > 1 Then
				Grid1.Text = Format(smaz / 1000, "0.0##") & "/" & Format(smkr / 1000, "0.0##") & "/" & Format(smkr3 / 1000, "0.0##")
				If Val(Mid(sros(ik, 93), 67, 2)) > 2 And Val(Mid(sros(ik, 93), 67, 2)) <= 4 And _colorIndex = 2 Then Grid1.Text = "Лента"
			End If

			Grid1.Col = 8

			If _colorIndex = 1 Then
				' Mode 1 shows the pile count, counted in the same way as smd1.
				kol_sv = 0
				For i_k = 1 To Val(srosk(ik, 1))
					If Microsoft.VisualBasic.Right(srosk(ik, i_k * 2), 1) <> "-" And Microsoft.VisualBasic.Right(srosk(ik, i_k * 2 + 1), 1) <> "-" Then kol_sv = kol_sv + 1
				Next i_k
				Grid1.Text = Format(kol_sv, "0")
			End If
			If _colorIndex = 2 Or _colorIndex = 4 Then
				smaz = 0 : smkr = 0 : smkr3 = 0
				If DaIndex = 16 Then smaz = 1.578 * idak * sd / 1000
				If DbIndex = 16 Then smaz = smaz + 1.578 * DbkIndex * sd / 1000
				If id_pl = 16 Then smaz = smaz + 1.578 * iss_bi * sd_ss / 1000
				If id_pl1 = 16 Then smaz = smaz + 1.578 * iss_pi * ss_sd / 1000
				If id_ps = 16 Then smaz = smaz + 1.578 * iss_biz * sd_ss / 1000
				If id_bs = 16 Then smaz = smaz + 1.578 * iss_piz * ss_sd / 1000
				If DaIndex = 18 Then smkr = 1.998 * idak * sd / 1000
				If DbIndex = 18 Then smkr = smkr + 1.998 * DbkIndex * sd / 1000
				If id_pl = 18 Then smkr = smkr + 1.998 * iss_bi * sd_ss / 1000
				If id_pl1 = 18 Then smkr = smkr + 1.998 * iss_pi * ss_sd / 1000
				If id_ps = 18 Then smkr = smkr + 1.998 * iss_biz * sd_ss / 1000
				If id_bs = 18 Then smkr = smkr + 1.998 * iss_piz * ss_sd / 1000
				If DaIndex = 20 Then smkr3 = 2.466 * idak * sd / 1000
				If DbIndex = 20 Then smkr3 = smkr3 + 2.466 * DbkIndex * sd / 1000
				If id_pl = 20 Then smkr3 = smkr3 + 2.466 * iss_bi * sd_ss / 1000
				If id_pl1 = 20 Then smkr3 = smkr3 + 2.466 * iss_pi * ss_sd / 1000
				If id_ps = 20 Then smkr3 = smkr3 + 2.466 * iss_biz * sd_ss / 1000
				If id_bs = 20 Then smkr3 = smkr3 + 2.466 * iss_piz * ss_sd / 1000
				If Val(Mid(sros(ik, 93), 67, 2)) > 2 Then smaz = 0 : smkr = 0 : smkr3 = 0

				If _colorIndex = 2 Then sd16_5 = sd16_5 + is_11 * smaz / 1000 : sd18_5 = sd18_5 + is_11 * smkr / 1000 : sd20_5 = sd20_5 + is_11 * smkr3 / 1000
			End If
			If _colorIndex = 3 Or _colorIndex = 4 Then
				If _colorIndex = 3 Then smaz = 0 : smkr = 0 : smkr3 = 0
				If sros(ik, 79) = "True" And Check1(12).CheckState = System.Windows.Forms.CheckState.Unchecked Then

				Else
					' With d=16, id_sch4=8, id_dop=12000 and smd1=4, the term is
					' 1.578*8*12000*4/1000=605.952.
					If d = 16 Then smaz = smaz + 1.578 * id_sch4 * id_dop * smd1 / 1000
					If d = 18 Then smkr = smkr + 1.998 * id_sch4 * id_dop * smd1 / 1000
					If d = 20 Then smkr3 = smkr3 + 2.466 * id_sch4 * id_dop * smd1 / 1000
				End If
				sd16_5 = sd16_5 + is_11 * smaz / 1000 : sd18_5 = sd18_5 + is_11 * smkr / 1000 : sd20_5 = sd20_5 + is_11 * smkr3 / 1000
			End If
			If _colorIndex > 1 Then
				Grid1.Text = Format(smaz / 1000, "0.0##") & "/" & Format(smkr / 1000, "0.0##") & "/" & Format(smkr3 / 1000, "0.0##")
				If Val(Mid(sros(ik, 93), 67, 2)) > 2 And Val(Mid(sros(ik, 93), 67, 2)) <= 4 And _colorIndex = 2 Then Grid1.Text = "Лента"
			End If

			Grid1.Col = 9

			If _colorIndex = 1 Then
				' Square piles show the side as "AxA" in mm; round piles show "D=" followed by the
				' diameter.
				If sros(ik, 79) = "True" Then Grid1.Text = Format(Val(sros(ik, 7)) * 1000, "0") & "x" & Format(Val(sros(ik, 7)) * 1000, "0") Else Grid1.Text = "D=" & Format(Val(sros(ik, 7)) * 1000, "0")
			End If
			If _colorIndex = 2 Or _colorIndex = 4 Then
				smaz = 0 : smkr = 0 : smkr3 = 0

				If DaIndex = 22 Then smaz = 2.984 * idak * sd / 1000
				If DbIndex = 22 Then smaz = smaz + 2.984 * DbkIndex * sd / 1000
				If id_pl = 22 Then smaz = smaz + 2.984 * iss_bi * sd_ss / 1000
				If id_pl1 = 22 Then smaz = smaz + 2.984 * iss_pi * ss_sd / 1000
				If id_ps = 22 Then smaz = smaz + 2.984 * iss_biz * sd_ss / 1000
				If id_bs = 22 Then smaz = smaz + 2.984 * iss_piz * ss_sd / 1000
				If DaIndex = 25 Then smkr = 3.853 * idak * sd / 1000
				If DbIndex = 25 Then smkr = smkr + 3.853 * DbkIndex * sd / 1000
				If id_pl = 25 Then smkr = smkr + 3.853 * iss_bi * sd_ss / 1000
				If id_pl1 = 25 Then smkr = smkr + 3.853 * iss_pi * ss_sd / 1000
				If id_ps = 25 Then smkr = smkr + 3.853 * iss_biz * sd_ss / 1000
				If id_bs = 25 Then smkr = smkr + 3.853 * iss_piz * ss_sd / 1000
				If DaIndex = 28 Then smkr3 = 4.834 * idak * sd / 1000
				If DbIndex = 28 Then smkr3 = smkr3 + 4.834 * DbkIndex * sd / 1000
				If id_pl = 28 Then smkr3 = smkr3 + 4.834 * iss_bi * sd_ss / 1000
				If id_pl1 = 28 Then smkr3 = smkr3 + 4.834 * iss_pi * ss_sd / 1000
				If id_ps = 28 Then smkr3 = smkr3 + 4.834 * iss_biz * sd_ss / 1000
				If id_bs = 28 Then smkr3 = smkr3 + 4.834 * iss_piz * ss_sd / 1000
				If Val(Mid(sros(ik, 93), 67, 2)) > 2 Then smaz = 0 : smkr = 0 : smkr3 = 0

				If _colorIndex = 2 Then sd22_5 = sd22_5 + is_11 * smaz / 1000 : sd25_5 = sd25_5 + is_11 * smkr / 1000 : sd28_5 = sd28_5 + is_11 * smkr3 / 1000
			End If
			If _colorIndex = 3 Or _colorIndex = 4 Then
				If _colorIndex = 3 Then smaz = 0 : smkr = 0 : smkr3 = 0
				If sros(ik, 79) = "True" And Check1(12).CheckState = System.Windows.Forms.CheckState.Unchecked Then

				Else
					If d = 22 Then smaz = smaz + 2.984 * id_sch4 * id_dop * smd1 / 1000
					If d = 25 Then smkr = smkr + 3.853 * id_sch4 * id_dop * smd1 / 1000
					If d = 28 Then smkr3 = smkr3 + 4.834 * id_sch4 * id_dop * smd1 / 1000
				End If

				sd22_5 = sd22_5 + is_11 * smaz / 1000 : sd25_5 = sd25_5 + is_11 * smkr / 1000 : sd28_5 = sd28_5 + is_11 * smkr3 / 1000
			End If

			If _colorIndex > 1 Then
				Grid1.Text = Format(smaz / 1000, "0.0##") & "/" & Format(smkr / 1000, "0.0##") & "/" & Format(smkr3 / 1000, "0.0##")
				If Val(Mid(sros(ik, 93), 67, 2)) > 2 And Val(Mid(sros(ik, 93), 67, 2)) <= 4 And _colorIndex = 2 Then Grid1.Text = "Лента"
			End If

			Grid1.Col = 10

			' Pile bar text goes to column 10 in mode 1 and to column 12 in mode 3; L138 moves
			' back to column 10 for the weight blocks. A negative index at the start of column 114
			' skips the text.
			If _colorIndex = 1 Or _colorIndex = 3 Then
				If _colorIndex = 3 Then Grid1.Col = 12
				If sros(ik, 79) = "True" Then
					sm_kol = 2 * (IsfmTable(ik, 14) - 2) + IsfmTable(ik, 14) * 2

					Grid1.Text = "d" & Format(IsfmTable(ik, 13), "0") & "-" & Format(sm_kol, "0") & "шт"
				Else
					If Microsoft.VisualBasic.Left(sros(ik, 114), 2) < 0 Then GoTo L138
					sm_kol = Val(VB6.GetItemString(MainForm.Combo8, Val(Microsoft.VisualBasic.Left(sros(ik, 114), 2))))
					' The looked-up diameter is stored back into IsfmTable column 13.
					IsfmTable(ik, 13) = sm_kol
					Grid1.Text = "d" & Format(sm_kol, "0") & "-" & Format(Val(sros(ik, 113)), "0") & "шт"
				End If
			End If
L138:		Grid1.Col = 10

			If _colorIndex = 2 Or _colorIndex = 4 Then
				smaz = 0 : smkr = 0 : smkr3 = 0
				If DaIndex = 32 Then smaz = 6.313 * idak * sd / 1000
				If DbIndex = 32 Then smaz = smaz + 6.313 * DbkIndex * sd / 1000
				If id_pl = 32 Then smaz = smaz + 6.313 * iss_bi * sd_ss / 1000
				If id_pl1 = 32 Then smaz = smaz + 6.313 * iss_pi * ss_sd / 1000
				If id_ps = 32 Then smaz = smaz + 6.313 * iss_biz * sd_ss / 1000
				If id_bs = 32 Then smaz = smaz + 6.313 * iss_piz * ss_sd / 1000
				If DaIndex = 36 Then smkr = 7.99 * idak * sd / 1000
				If DbIndex = 36 Then smkr = smkr + 7.99 * DbkIndex * sd / 1000
				If id_pl = 36 Then smkr = smkr + 7.99 * iss_bi * sd_ss / 1000
				If id_pl1 = 36 Then smkr = smkr + 7.99 * iss_pi * ss_sd / 1000
				If id_ps = 36 Then smkr = smkr + 7.99 * iss_biz * sd_ss / 1000
				If id_bs = 36 Then smkr = smkr + 7.99 * iss_piz * ss_sd / 1000
				If DaIndex = 40 Then smkr3 = 9.865 * idak * sd / 1000
				If DbIndex = 40 Then smkr3 = smkr3 + 9.865 * DbkIndex * sd / 1000
				If id_pl = 40 Then smkr3 = smkr3 + 9.865 * iss_bi * sd_ss / 1000
				If id_pl1 = 40 Then smkr3 = smkr3 + 9.865 * iss_pi * ss_sd / 1000
				If id_ps = 40 Then smkr3 = smkr3 + 9.865 * iss_biz * sd_ss / 1000
				If id_bs = 40 Then smkr3 = smkr3 + 9.865 * iss_piz * ss_sd / 1000
				If Val(Mid(sros(ik, 93), 67, 2)) > 2 Then smaz = 0 : smkr = 0 : smkr3 = 0

				If _colorIndex = 2 Then sd32_5 = sd32_5 + is_11 * smaz / 1000 : sd36_5 = sd36_5 + is_11 * smkr / 1000 : sd40_5 = sd40_5 + is_11 * smkr3 / 1000
			End If
			If _colorIndex = 3 Or _colorIndex = 4 Then
				If _colorIndex = 3 Then smaz = 0 : smkr = 0 : smkr3 = 0
				If sros(ik, 79) = "True" And Check1(12).CheckState = System.Windows.Forms.CheckState.Unchecked Then

				Else
					If d = 32 Then smaz = smaz + 6.313 * id_sch4 * id_dop * smd1 / 1000
					If d = 36 Then smkr = smkr + 7.99 * id_sch4 * id_dop * smd1 / 1000
					If d = 40 Then smkr3 = smkr3 + 9.865 * id_sch4 * id_dop * smd1 / 1000
				End If
				sd32_5 = sd32_5 + is_11 * smaz / 1000 : sd36_5 = sd36_5 + is_11 * smkr / 1000 : sd40_5 = sd40_5 + is_11 * smkr3 / 1000
			End If
			' Mode 3 does not write column 10 here, because its pile bar text is in column 12.
			If _colorIndex > 1 And _colorIndex <> 3 Then

				Grid1.Text = Format(smaz / 1000, "0.0##") & "/" & Format(smkr / 1000, "0.0##") & "/" & Format(smkr3 / 1000, "0.0##")

				If Val(Mid(sros(ik, 93), 67, 2)) > 2 And Val(Mid(sros(ik, 93), 67, 2)) <= 4 And _colorIndex = 2 Then Grid1.Text = "Лента"
			End If

			Grid1.Col = 11

			' Mode 1 shows the step count from the digit at position 50 of column 93 (0→1, 1 or
			' 2→2, 3→4), then columns 42 by 43 in mm, then the priss values _isoX by isogsy.
			If _colorIndex = 1 Then

				If Val(Mid(sros(ik, 93), 50, 1)) = 0 Then zsl = "1"
				If Val(Mid(sros(ik, 93), 50, 1)) = 1 Or Val(Mid(sros(ik, 93), 50, 1)) = 2 Then zsl = "2"
				If Val(Mid(sros(ik, 93), 50, 1)) = 3 Then zsl = "4"
				zsl = zsl & " / "
				ipris = (ik)
				priss()
				zsl = zsl & Format(Val(sros(ik, 42)) * 1000, "0") & " x " & Format(Val(sros(ik, 43)) * 1000, "0") & " / " & Format(_isoX, "0") & " x " & Format(isogsy, "0")
				Grid1.Text = zsl
			End If
			If _colorIndex > 1 Then
				sv_area = 0
				' sv_area is the total pile cross-section: the side squared times the piles for
				' square piles, and 3.1415*d²/4 times the piles otherwise, so d=0.4 with 4 piles
				' gives 0.50264.
				If sros(ik, 79) = "True" Then sv_area = Val(sros(ik, 7)) * Val(sros(ik, 7)) * smd1 Else sv_area = 3.1415 * Val(sros(ik, 7)) * Val(sros(ik, 7)) / 4 * smd1
			End If
			If _colorIndex = 2 Or _colorIndex = 4 Then
				' Concrete volume is the base block (column 3 × column 4 × (column 32 − column
				' 44)), plus the steps (42 × 43 × 44 × step count), minus the pile ends embedded
				' to the depth in column 45. Any other digit at position 50 leaves zsl as it was.
				v_bet = Val(sros(ik, 3)) * Val(sros(ik, 4)) * (Val(sros(ik, 32)) - Val(sros(ik, 44)))

				If Val(Mid(sros(ik, 93), 50, 1)) = 0 Then zsl = "1"
				If Val(Mid(sros(ik, 93), 50, 1)) = 1 Or Val(Mid(sros(ik, 93), 50, 1)) = 2 Then zsl = "2"
				If Val(Mid(sros(ik, 93), 50, 1)) = 3 Then zsl = "4"
				v_bet = v_bet + Val(sros(ik, 42)) * Val(sros(ik, 43)) * Val(sros(ik, 44)) * Val(zsl)

				v_bet = v_bet - sv_area * Val(sros(ik, 45))
				If _colorIndex = 2 Then sum_v = sum_v + is_11 * v_bet

				If So1bFlag = False Then

					' Unless So1bFlag is set, sd21 adds an m_podl-thick layer under the steps, and
					' sd21b adds an m_podg-thick layer under the base widened by 0.2 in each
					' direction, less the pile area. X=2, Y=2 and m_podg=100 give
					' 2.2*2.2*0.1=0.484 per unit before piles.
					sd21 = sd21 + Val(m_podl.Text) / 1000 * Val(sros(ik, 42)) * Val(sros(ik, 43)) * is_11 * Val(zsl)
					sd21b = sd21b + ((Val(sros(ik, 3)) + 0.2) * (0.2 + Val(sros(ik, 4))) * Val(m_podg.Text) / 1000 - sv_area * Val(m_podg.Text) / 1000) * is_11
					ipris = (ik)
					priss()

					' sd23 is a side surface area driven by the priss zone value z and is added
					' only when z is positive. When z exceeds column 32 minus 44, it adds the base
					' sides, the step sides up to z (capped at column 44) and the top ledge;
					' otherwise it adds only the base sides up to z.
					If Val(_zoneText) > 0 Then
						If Val(_zoneText) > Val(sros(ik, 32)) - Val(sros(ik, 44)) Then
							If Val(_zoneText) >= Val(sros(ik, 32)) Then sv_sb = Val(sros(ik, 44))
							If Val(_zoneText) < Val(sros(ik, 32)) Then sv_sb = Val(_zoneText) - (Val(sros(ik, 32)) - Val(sros(ik, 44)))

							sd23 = sd23 + 2 * (Val(sros(ik, 3)) + Val(sros(ik, 4))) * (Val(sros(ik, 32)) - Val(sros(ik, 44))) * is_11
							sd23 = sd23 + 2 * (Val(sros(ik, 42)) + Val(sros(ik, 43))) * sv_sb * Val(zsl) * is_11
							sd23 = sd23 + (Val(sros(ik, 3)) * Val(sros(ik, 4)) - Val(sros(ik, 42)) * Val(sros(ik, 43)) * Val(zsl)) * is_11
						Else
							sd23 = sd23 + 2 * (Val(sros(ik, 3)) + Val(sros(ik, 4))) * Val(_zoneText) * is_11
						End If
					End If
				End If
			End If
			' Pile concrete is sv_area times the length in metres: square piles go to v_sv and the
			' second total, and round piles are added into v_bet.
			If _colorIndex = 3 Or _colorIndex = 4 Then

				v_sv = 0

				If _colorIndex = 3 Then v_bet = 0
				If sros(ik, 79) = "True" Then v_sv = sv_area * id_dop / 1000 Else v_bet = v_bet + sv_area * id_dop / 1000

				sum_v = sum_v + is_11 * v_bet
				sum_vsv = sum_vsv + is_11 * v_sv
			End If
			' Column 11 shows the concrete as "v_bet/v_sv".
			If _colorIndex > 1 Then Grid1.Text = Format(v_bet, "0.0##") & "/" & Format(v_sv, "0.0##")

			Grid1.Col = 12

			' Mode 3 leaves column 12 as it is, because it already holds the pile bar text.
			If _colorIndex = 3 Then
			Else
				If _colorIndex > 1 Then
					' Modes 2 and 4 list the column-bar diameters with the counts reduced as
					' above. Codes 1 and 2 show UmFirstMenuItem as the second diameter, with the
					' same count.
					id_a1 = IsfmTable(ik, 2)
					id_a2 = IsfmTable(ik, 4)
					If Val(Mid(sros(ik, 93), 67, 2)) <= 0 Then
						If IsfmTable(ik, 1) < IsfmTable(ik, 3) Then
							id_a1 = id_a1 - 2
						Else
							id_a2 = id_a2 - 2
						End If
					End If
					If id_a1 < 0 Then id_a1 = 0
					If id_a2 < 0 Then id_a2 = 0
					If Val(Mid(sros(ik, 93), 67, 2)) = 2 Then id_a1 = 0
					If Val(Mid(sros(ik, 93), 67, 2)) = 1 Then id_a2 = 0
					Grid1.Text = "d" & Format(IsfmTable(ik, 3), "0") & "-" & Format(id_a2, "0") & "шт/d" & Format(IsfmTable(ik, 1), "0") & "-" & Format(id_a1, "0") & "шт"
					If Val(Mid(sros(ik, 93), 67, 2)) = 2 Then Grid1.Text = "d" & Format(IsfmTable(ik, 3), "0") & "-" & Format(id_a2, "0") & "шт/d" & Format((Val(MainForm2.UmFirstMenuItem.Text)), "0") & "-" & Format(id_a2, "0") & "шт"
					If Val(Mid(sros(ik, 93), 67, 2)) = 1 Then Grid1.Text = "d" & Format(IsfmTable(ik, 1), "0") & "-" & Format(id_a1, "0") & "шт/d" & Format((Val(MainForm2.UmFirstMenuItem.Text)), "0") & "-" & Format(id_a1, "0") & "шт"
				Else
					' Mode 1 shows spacings instead. Counts of 1 or less jump to L139, which
					' avoids dividing by a count − 1 of zero or below.
					If (IsfmTable(ik, 2) <= 1 Or IsfmTable(ik, 4) <= 1) And Val(Mid(sros(ik, 93), 67, 2)) <= 0 Then GoTo L139
					If IsfmTable(ik, 4) <= 1 And Val(Mid(sros(ik, 93), 67, 2)) = 2 Then GoTo L139
					If IsfmTable(ik, 2) <= 1 And Val(Mid(sros(ik, 93), 67, 2)) = 1 Then GoTo L139
					' Spacing is (side in mm − column 60 × 20) / (count − 1): 1.2 m, a column 60
					' of 2 and 6 bars give (1200−40)/5=232.
					Grid1.Text = "d" & Format(IsfmTable(ik, 3), "0") & "-ш" & Format(((Val(sros(ik, 43)) * 1000 - Val(sros(ik, 60)) * 20) / (IsfmTable(ik, 4) - 1)), "0") & "/d" & Format(IsfmTable(ik, 1), "0") & "-ш" & Format(((Val(sros(ik, 42)) * 1000 - Val(sros(ik, 60)) * 20) / (IsfmTable(ik, 2) - 1)), "0")
					If Val(Mid(sros(ik, 93), 67, 2)) = 2 Then Grid1.Text = "d" & Format(IsfmTable(ik, 3), "0") & "-ш" & Format(((Val(sros(ik, 43)) * 1000 - Val(sros(ik, 60)) * 20) / (IsfmTable(ik, 4) - 1)), "0") & "/d" & Format((Val(MainForm2.UmFirstMenuItem.Text)), "0") & "-ш" & Format(((Val(sros(ik, 43)) * 1000 - Val(sros(ik, 60)) * 20) / (IsfmTable(ik, 4) - 1)), "0")
					If Val(Mid(sros(ik, 93), 67, 2)) = 1 Then Grid1.Text = "d" & Format(IsfmTable(ik, 1), "0") & "-ш" & Format(((Val(sros(ik, 42)) * 1000 - Val(sros(ik, 60)) * 20) / (IsfmTable(ik, 2) - 1)), "0") & "/d" & Format((Val(MainForm2.UmFirstMenuItem.Text)), "0") & "-ш" & Format(((Val(sros(ik, 42)) * 1000 - Val(sros(ik, 60)) * 20) / (IsfmTable(ik, 2) - 1)), "0")
				End If
				' A zero column 44 shows " -".
				If Val(sros(ik, 44)) = 0 Then Grid1.Text = " -"
			End If
' 67–68 codes 3 and 4 always show "Лента", whichever branch wrote the cell.
L139:		If Val(Mid(sros(ik, 93), 67, 2)) > 2 And Val(Mid(sros(ik, 93), 67, 2)) <= 4 Then Grid1.Text = "Лента"

			Grid1.Col = 13

			' Column 13 shows the IsfmTable column 9–12 pairs as counts in modes above 1, or with
			' the spacing from column 59 in mode 1.
			If _colorIndex > 1 Then Grid1.Text = "d" & Format(IsfmTable(ik, 11), "0") & "-" & Format(IsfmTable(ik, 12), "0") & "шт/d" & Format(IsfmTable(ik, 9), "0") & "-" & Format(IsfmTable(ik, 10), "0") & "шт" Else Grid1.Text = "d" & Format(IsfmTable(ik, 11), "0") & "-ш" & Format(Val(sros(ik, 59)), "0") & "/d" & Format(IsfmTable(ik, 9), "0") & "-ш" & Format(Val(sros(ik, 59)), "0")
			If Val(Mid(sros(ik, 93), 67, 2)) > 2 And Val(Mid(sros(ik, 93), 67, 2)) <= 4 Then Grid1.Text = "Лента"
			Grid1.Col = 14
			sm_kol = IsfmTable(ik, 7)
			sm_kol1 = IsfmTable(ik, 8)
			sm_kol3 = IsfmTable(ik, 5)

			sm_kol2 = IsfmTable(ik, 6)

			' Column 14 shows the slab layers only when both are present.
			If sm_kol = -1 Then sm_kol = 0 : sm_kol1 = 0
			If sm_kol3 = -1 Then sm_kol3 = 0 : sm_kol2 = 0

			If sm_kol > 0 And sm_kol3 > 0 Then
				If _colorIndex > 1 Then Grid1.Text = "d" & Format(sm_kol, "0") & "-" & Format(sm_kol1, "0") & "шт/d" & Format(sm_kol3, "0") & "-" & Format(sm_kol2, "0") & "шт" Else Grid1.Text = "d" & Format(sm_kol, "0") & "-ш" & Format(Val(sros(ik, 59)), "0") & "/d" & Format(sm_kol3, "0") & "-ш" & Format(Val(sros(ik, 59)), "0")
			Else
				Grid1.Text = " -"
			End If
			If Val(Mid(sros(ik, 93), 67, 2)) > 2 And Val(Mid(sros(ik, 93), 67, 2)) <= 4 Then Grid1.Text = "Лента"

			If _colorIndex = 1 Then
				Grid1.Col = 15
				' In mode 1, column 15 shows the Form1.Combo1 item for column 49 and the
				' Form1.Combo11 item for column 91, with "*" for 16 or negative values.
				If Val(sros(ik, 49)) = 16 Or Val(sros(ik, 49)) < 0 Then Grid1.Text = "*/" Else Grid1.Text = VB6.GetItemString(Form1.Combo1, Val(sros(ik, 49))) & "/"
				If Val(sros(ik, 91)) < 0 Then Grid1.Text = Grid1.Text & "*" Else Grid1.Text = Grid1.Text & VB6.GetItemString(Form1.Combo11, Val(sros(ik, 91)))
			End If
gl69:	Next ik
		' Modes above 1 append three total rows, one per group of diameters, then a grand total
		' row; ms_control records the first total row.
		If _colorIndex > 1 Then
			Grid1.Rows = Grid1.Rows + 1
			Grid1.Row = Grid1.Rows - 1
			Grid1.Col = 4 : Grid1.Text = "Итого:"
			Grid1.Col = 5 : Grid1.Text = Format(kols, "0")
			ms_control = Grid1.Row
			Grid1.Col = 6 : Grid1.Text = "d6: " & Format(sd6_5, "0.0##")
			Grid1.Col = 7 : Grid1.Text = "d10: " & Format(sd10_5, "0.0##")
			Grid1.Col = 8 : Grid1.Text = "d16: " & Format(sd16_5, "0.0##")
			Grid1.Col = 9 : Grid1.Text = "d22: " & Format(sd22_5, "0.0##")
			Grid1.Col = 10 : Grid1.Text = "d32: " & Format(sd32_5, "0.0##")
			Grid1.Col = 11 : Grid1.Text = "V: " & Format(sum_v, "0.0##") & " / " & Format(sum_vsv, "0.0##")
			Grid1.Col = 12 : Grid1.Text = " "
			Grid1.Col = 13 : Grid1.Text = " "
			Grid1.Col = 14 : Grid1.Text = " "
			Grid1.Rows = Grid1.Rows + 1
			Grid1.Row = Grid1.Rows - 1
			Grid1.Col = 4 : Grid1.Text = "Итого:"
			Grid1.Col = 6 : Grid1.Text = "d8: " & Format(sd8_5, "0.0##")
			Grid1.Col = 7 : Grid1.Text = "d12: " & Format(sd12_5, "0.0##")
			Grid1.Col = 8 : Grid1.Text = "d18: " & Format(sd18_5, "0.0##")
			Grid1.Col = 9 : Grid1.Text = "d25: " & Format(sd25_5, "0.0##")
			Grid1.Col = 10 : Grid1.Text = "d36: " & Format(sd36_5, "0.0##")
			Grid1.Col = 11 : Grid1.Text = " "
			If So1bFlag = False Then Grid1.Text = "Подливка: " & Format(sd21, "0.0##") & " м3 "
			Grid1.Col = 12 : Grid1.Text = " "
			Grid1.Col = 13 : Grid1.Text = " "
			Grid1.Col = 14 : Grid1.Text = " "
			Grid1.Rows = Grid1.Rows + 1
			Grid1.Row = Grid1.Rows - 1
			Grid1.Col = 4 : Grid1.Text = "Итого:"
			Grid1.Col = 7 : Grid1.Text = "d14: " & Format(sd14_5, "0.0##")
			Grid1.Col = 8 : Grid1.Text = "d20: " & Format(sd20_5, "0.0##")
			Grid1.Col = 9 : Grid1.Text = "d28: " & Format(sd28_5, "0.0##")
			Grid1.Col = 10 : Grid1.Text = "d40: " & Format(sd40_5, "0.0##")
			Grid1.Col = 11 : Grid1.Text = " "
			If So1bFlag = False Then Grid1.Text = "Подготов.: " & Format(sd21b, "0.0##") & " м3 "
			Grid1.Col = 12 : Grid1.Text = " "
			Grid1.Col = 13 : Grid1.Text = " "
			Grid1.Col = 14 : Grid1.Text = " "
			Grid1.Rows = Grid1.Rows + 1
			Grid1.Row = Grid1.Rows - 1
			Grid1.Col = 6 : Grid1.Text = "Общий"
			Grid1.Col = 7 : Grid1.Text = "тоннаж:"
			' The grand total adds up all fourteen diameter totals.
			Grid1.Col = 8 : Grid1.Text = " " & Format(sd8_5 + sd6_5 + sd10_5 + sd12_5 + sd14_5 + sd16_5 + sd18_5 + sd20_5 + sd22_5 + sd25_5 + sd28_5 + sd32_5 + sd36_5 + sd40_5, "0.0##")
			Grid1.Col = 11 : Grid1.Text = " "
			If So1bFlag = False Then Grid1.Text = "Обмазка: " & Format(sd23, "0.0##") & " м2 "
			Grid1.Col = 12 : Grid1.Text = " "
			Grid1.Col = 13 : Grid1.Text = " "
			Grid1.Col = 14 : Grid1.Text = " "

			' Combo2 and Combo3 serve as parallel lists: Combo2 holds a text key for each kind of
			' pile and Combo3 the summed pile count for it. Every PileGrid row is visited here,
			' without the run skipping used above.
			Combo2.Items.Clear()
			zsl = ""
			Combo3.Items.Clear()

			ik = 0
			For i_ch = 1 To Form1.PileGrid.Rows - 1
				' With Option Strict Off, the text in columns 79 and 80 converts to Boolean. The
				' key starts with a MainForm.Combo3 item for square rows, or with "D" plus column
				' 7 for rows flagged in column 80.
				If sros(i_ch, 79) Then zsl = MainForm.Combo3.Items(Val(Mid(sros(i_ch, 114), 5, 3))).ToString
				If sros(i_ch, 80) Then zsl = "D" & sros(i_ch, 7)
				ipris = (ik)
				priss()
				sb = _zoneText
				is_sb = _dataLine
				ipris = (i_ch)
				priss()
				' The pile length is appended as " L" plus column 129, or the larger of column 129
				' and the priss length when Check1(13) is checked.
				If sros(i_ch, 80) Then
					If Check1(13).Checked = False Then
						_dataLine = sros(i_ch, 129)
					Else
						If Val(sros(i_ch, 129)) > Val(_dataLine) Then _dataLine = sros(i_ch, 129)
					End If
					zsl = zsl & " L" & _dataLine
				End If
				If Val(sros(i_ch, 91)) < 0 Then zsl = zsl & " *" Else zsl = zsl & " " & MainForm.Combo1.Items(Val(sros(i_ch, 91))).ToString

				' Only non-square rows append their bar text to the key.
				If sros(i_ch, 79) Then
					sm_kol = 2 * (IsfmTable(i_ch, 14) - 2) + IsfmTable(i_ch, 14) * 2
				Else
					If Microsoft.VisualBasic.Left(sros(i_ch, 114), 2) < 0 Then sm_kol = 0 Else sm_kol = Val(VB6.GetItemString(MainForm.Combo8, Val(Microsoft.VisualBasic.Left(sros(i_ch, 114), 2))))
					zsl = zsl & " d" & Format(sm_kol, "0") & "-" & Format(Val(sros(i_ch, 113)), "0") & "шт"
				End If

				' is_11 is counted over sh_f.MS1 in the same way as in the grid pass, and kol_sv
				' counts this row's piles.
				id_sb = sh_f.MS1.Row
				is_11 = 0
				ism_11 = 0
				sh_f.MS1.Col = 0
				For i111 = 1 To sh_f.MS1.Rows - 1
					sh_f.MS1.Row = i111
					If sros(i_ch, 1) = sh_f.MS1.Text Then
						sh_f.MS1.Col = 1
						ism_11 = 1
						If sh_f.MS1.Text <> "*" Then is_11 = is_11 + 1
						sh_f.MS1.Col = 0
					End If
					If ism_11 <> 0 And sros(i_ch, 1) <> sh_f.MS1.Text Then GoTo L180
				Next i111
L180:			sh_f.MS1.Row = id_sb
				kol_sv = 0 : smd = 0 : smd1 = 0
				For i_k = 1 To Val(srosk(i_ch, 1))
					If Microsoft.VisualBasic.Right(srosk(i_ch, i_k * 2), 1) <> "-" And Microsoft.VisualBasic.Right(srosk(i_ch, i_k * 2 + 1), 1) <> "-" Then kol_sv = kol_sv + 1
				Next i_k

				' An existing equal key gets kol_sv × is_11 added to its count; otherwise the key
				' is appended with that count. This keeps both lists aligned by index.
				For i_k = 0 To Combo2.Items.Count - 1

					If zsl = Combo2.Items(i_k).ToString Then
						Combo3.Items(i_k) = Format(Val(Combo3.Items(i_k).ToString) + kol_sv * is_11, "0") : GoTo L182
					End If
				Next i_k

				Combo2.Items.Add(zsl)
				Combo3.Items.Add(Format(kol_sv * is_11, "0"))

L182:		Next i_ch

			' Writes the pile summary after one blank row, with one grid row per key.
			For i_k = 0 To Combo2.Items.Count - 1
				If i_k = 0 Then
					Grid1.Rows = Grid1.Rows + 2
					Grid1.Row = Grid1.Rows - 1
					Grid1.Col = 6 : Grid1.Text = "Общее"
					Grid1.Col = 7 : Grid1.Text = "количество свай"
				Else
					Grid1.Rows = Grid1.Rows + 1
					Grid1.Row = Grid1.Rows - 1
				End If
				Grid1.Col = 8 : Grid1.Text = Combo2.Items(i_k).ToString
				Grid1.Col = 9 : Grid1.Text = Combo3.Items(i_k).ToString & " шт."
				Grid1.Col = 13 : Grid1.Text = " "
				Grid1.Col = 14 : Grid1.Text = " "
			Next i_k

		End If
		' ms_color recolours the rebuilt grid before the saved view is restored.
		ms_color()
		If i_ik <= Grid1.Rows - 1 And iline_end <= Grid1.Rows - 1 Then
			Grid1.Row = i_ik
			Grid1.TopRow = iline_end
		End If
		Grid1.Visible = True
	End Sub
End Class
