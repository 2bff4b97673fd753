Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Stores the form's fields, the option flags, the soil and pull-out tables and the results of
	''' the cap at _currentGridRow back into sros, SkvNames, RosnTable, srosk, nkif and info_all.
	''' It is the reverse of MS1_RowColChange, which loads the same columns for the new row.
	''' </summary>
	Private Sub prisvoenie()
		Dim ns, n1, m1, j, i As Short
		Dim fl() As Char
		Dim s As String

		' Nothing is stored unless the row is in 1..1000 and the grid has a data row; every array
		' below is indexed by that row.
		ns = _currentGridRow
		If ns < 1 Or ns > 1000 Or PileGrid.Rows <= 1 Then Exit Sub

		sros(ns, 2) = Text2(0).Text
		sros(ns, 3) = Text2(6).Text
		sros(ns, 4) = Text2(5).Text
		sros(ns, 5) = Text2(48).Text
		sros(ns, 6) = Text2(4).Text
		sros(ns, 7) = Text2(3).Text
		sros(ns, 8) = Text2(12).Text
		sros(ns, 9) = Text2(19).Text
		' CShort of a CheckState gives 0, 1 or 2, which is stored as text.
		sros(ns, 10) = CStr(CShort(Check4.CheckState))
		sros(ns, 11) = CStr(CShort(Check5.CheckState))

		sros(ns, 12) = Text2(1).Text
		sros(ns, 13) = Text2(2).Text
		sros(ns, 14) = Text2(7).Text
		sros(ns, 15) = Text2(8).Text
		sros(ns, 16) = Text2(9).Text
		sros(ns, 17) = Text2(14).Text
		sros(ns, 18) = Text2(15).Text
		sros(ns, 19) = Text2(16).Text
		sros(ns, 20) = Text2(17).Text
		sros(ns, 21) = Text2(18).Text
		' Text2(35) to Text2(44) go to columns 22 to 31. Column 32 then takes Text2(10), the
		' string that BoreholeForm.priss splits at "/" into cap height, depth and pile length.
		For i = 35 To 44
			sros(ns, i - 13) = Text2(i).Text
		Next i
		sros(ns, 32) = Text2(10).Text
		sros(ns, 33) = Text2(13).Text
		sros(ns, 34) = Text2(47).Text
		sros(ns, 35) = Text2(30).Text
		sros(ns, 36) = Text2(31).Text
		' CStr of a Boolean stores "True" or "False", unlike the "1"/"0" flags of column 93.
		sros(ns, 37) = CStr(Option1(0).Checked)
		sros(ns, 38) = CStr(Option1(1).Checked)
		sros(ns, 39) = CStr(Option1(2).Checked)
		sros(ns, 40) = CStr(Option1(3).Checked)
		sros(ns, 41) = CStr(CShort(Check2.CheckState))
		sros(ns, 42) = Text2(20).Text
		sros(ns, 43) = Text2(21).Text
		sros(ns, 44) = Text2(22).Text
		sros(ns, 45) = Text2(23).Text
		sros(ns, 46) = Text2(46).Text
		sros(ns, 47) = Text2(45).Text
		sros(ns, 48) = CStr(CShort(Check3.CheckState))
		' Str puts a leading space before a non-negative number, so index 3 is stored as " 3" and
		' no selection as "-1".
		sros(ns, 49) = Str(Combo1.SelectedIndex)
		sros(ns, 50) = Str(Combo2.SelectedIndex)
		sros(ns, 51) = Str(Combo3.SelectedIndex)
		sros(ns, 52) = Str(Combo4.SelectedIndex)
		sros(ns, 53) = Str(Combo5.SelectedIndex)
		sros(ns, 54) = Str(Combo6.SelectedIndex)
		sros(ns, 55) = Str(Combo7.SelectedIndex)
		sros(ns, 56) = Str(Combo8.SelectedIndex)

		sros(ns, 57) = Text2(24).Text
		sros(ns, 58) = Text2(25).Text

		sros(ns, 59) = Text1(2).Text
		sros(ns, 60) = Text1(20).Text
		sros(ns, 61) = Text1(1).Text
		sros(ns, 62) = Text2(33).Text
		sros(ns, 63) = Text2(34).Text
		sros(ns, 64) = Text2(32).Text
		sros(ns, 65) = Text1(4).Text
		sros(ns, 66) = Text1(5).Text
		sros(ns, 67) = Text1(3).Text

		sros(ns, 68) = CStr(Grid1.Visible)
		sros(ns, 69) = CStr(ArrangementMenuItems(0).Checked)
		sros(ns, 70) = CStr(ArrangementMenuItems(1).Checked)
		sros(ns, 71) = CStr(MenuItems(0).Checked)
		sros(ns, 72) = CStr(MenuItems(1).Checked)
		sros(ns, 73) = CStr(MenuItems(2).Checked)
		sros(ns, 74) = CStr(MenuItems(3).Checked)
		sros(ns, 75) = LayerMenuArray(0).Text
		sros(ns, 76) = LayerMenuArray(6).Text
		sros(ns, 77) = CStr(IndirectReinforcementItem.Checked)
		sros(ns, 78) = CStr(CheckedMenuItem.Checked)
		sros(ns, 79) = CStr(DrivenPileItem.Checked)
		sros(ns, 80) = CStr(BoredPileItem.Checked)
		sros(ns, 81) = CStr(DetailMenuItem.Checked)
		sros(ns, 82) = Text17(0).Text
		sros(ns, 83) = Text17(1).Text
		sros(ns, 84) = Text17(2).Text
		sros(ns, 85) = Text17(3).Text

		If Image3.Visible Then sros(ns, 86) = "1" Else sros(ns, 86) = "0"
		sros(ns, 87) = Command40.Text 'номер опоры
		sros(ns, 88) = CStr(RfweMenuItem.Checked)
		sros(ns, 89) = Text2(11).Text

		' First character: Mx to the left is "1"; last character: My towards the viewer is "1".
		If Command11.Text = "Направление Мх (влево)" Then s = "1" Else s = "0"
		If Command12.Text = "Направление Мy (на себя)" Then s = s & "1" Else s = s & "0"
		sros(ns, 90) = s
		sros(ns, 91) = Str(Combo11.SelectedIndex)

		If kombi.Check2.CheckState = 1 Then sros(ns, 92) = "1" Else sros(ns, 92) = "0" 'наличие подошвы

		' Column 93: one-character flags by 1-based position. Positions that MS1_RowColChange
		' does not read (1, 28, 69, 70) keep their old characters.
		fl = (sros(ns, 93) & New String("0"c, 79)).ToCharArray()
		' fl holds the old flags padded with 79 zeros, so every index used below exists even when
		' the old string is empty or short. New String(fl, 0, 79) at the end cuts the result back
		' to exactly 79 characters.
		If Len(sros(ns, 93)) < 1 Then fl(0) = "0"c
		' Here only positions 2, 3 and 7 come from option arrays. Opt_Index's -1 (none checked)
		' leaves the old character, and any index it finds fits in one digit because it is at most
		' 9.
		For i = 2 To 7
			j = -1
			If i = 2 Then j = Opt_Index(PileCapacityForm.Option8)
			If i = 3 Then j = Opt_Index(PileCapacityForm.Option7)
			If i = 7 Then j = Opt_Index(PileCapacityForm.Option6)
			If j >= 0 Then fl(i - 1) = CChar(Format(j, "0"))
		Next i
		' Positions 4 to 6 hold the PileCapacityForm checkboxes and are filled here, after the
		' loop.
		fl(3) = Flag(PileCapacityForm.Check1.CheckState <> 0)
		fl(4) = Flag(PileCapacityForm.Check4.CheckState <> 0)
		fl(5) = Flag(PileCapacityForm.Check3.CheckState <> 0)
		fl(7) = Flag(PileCapacityForm.Frame22.Enabled)
		fl(8) = Flag(PileCapacityForm.Combo2.Visible)
		fl(9) = Flag(PileCapacityForm.Combo3.Visible)
		fl(10) = Flag(PileCapacityForm.Label25.Visible)
		fl(11) = Flag(PileCapacityForm.Label26.Visible)
		fl(12) = Flag(PileCapacityForm.Check5.CheckState <> 0)
		fl(13) = Flag(PileCapacityForm.Check8.CheckState <> 0)
		fl(14) = Flag(PileCapacityForm.Check9.CheckState <> 0)
		fl(15) = Flag(PileCapacityForm.Check6.CheckState <> 0)
		fl(16) = Flag(PileCapacityForm.Check7.CheckState <> 0)
		fl(17) = Flag(PileCapacityForm.Check10.CheckState <> 0)
		fl(18) = Flag(PileCapacityForm.Check13.CheckState <> 0)
		' Position 20 repeats the kombi.Check2 state that is also stored as column 92.
		fl(19) = Flag(kombi.Check2.CheckState <> 0)
		fl(20) = Flag(rfefwe.Checked)
		fl(21) = Flag(MainForm.Option1.Checked)
		fl(22) = Flag(MainForm.Option2.Checked)
		fl(23) = Flag(MainForm.Check1.CheckState <> 0)
		fl(24) = Flag(MainForm.Check3.CheckState <> 0)
		fl(25) = Flag(MainForm.Check4.CheckState <> 0)
		fl(26) = Flag(MainForm.rfwe.Checked)
		fl(28) = Flag(polez.Check7.CheckState <> 0)
		fl(29) = Flag(PileCapacityForm.MenuItem10.Checked)
		fl(30) = Flag(PileCapacityForm.MenuItem11.Checked)
		fl(31) = Flag(PileCapacityForm.MenuItem12.Checked)
		fl(32) = Flag(PileCapacityForm.argreg.Checked)
		fl(33) = Flag(PileCapacityForm.rgeg54.Checked)
		fl(34) = Flag(PileCapacityForm.erffef.Checked)
		fl(35) = Flag(PileCapacityForm.ererea.Checked)
		fl(36) = Flag(PileCapacityForm.MenuItem11.Enabled)
		fl(37) = Flag(PileCapacityForm.MenuItem12.Enabled)
		fl(38) = Flag(PileCapacityForm.MenuItem13.Enabled)
		fl(39) = Flag(PileCapacityForm.MenuItem22.Enabled)
		fl(40) = Flag(PileCapacityForm.erffef.Enabled)
		fl(41) = Flag(PileCapacityForm.ererea.Enabled)
		fl(42) = Flag(PileCapacityForm.ererea1.Enabled)
		' Position 44: "0" neither, "1" argreg1, "2" argreg2.
		If PileCapacityForm.argreg2.Checked Then
			fl(43) = "2"c
		Else
			fl(43) = Flag(PileCapacityForm.argreg1.Checked)
		End If
		fl(44) = Flag(PileCapacityForm.ererea2.Enabled)
		fl(45) = Flag(PileCapacityForm.ererea2.Checked)
		fl(46) = Flag(PileCapacityForm.m_tolsh_podsip.Enabled)
		fl(47) = Flag(MainForm.Check5.CheckState <> 0)
		fl(48) = Flag(Not PileCapacityForm.Option11(1).Checked)
		' Position 50 codes the layouts "1", "2X", "2Y" and "4" as 0 to 3; any other text keeps
		' the old character.
		If Command30(1).Text = "1" Then fl(49) = "0"c
		If Command30(1).Text = "2X" Then fl(49) = "1"c
		If Command30(1).Text = "2Y" Then fl(49) = "2"c
		If Command30(1).Text = "4" Then fl(49) = "3"c
		' Position 51 is "0" for Check1 only, "1" for Check2 only and "2" for both; with neither
		' checked the old character stays.
		If kolpod.Check1.CheckState <> 0 And kolpod.Check2.CheckState = 0 Then fl(50) = "0"c
		If kolpod.Check1.CheckState = 0 And kolpod.Check2.CheckState <> 0 Then fl(50) = "1"c
		If kolpod.Check1.CheckState <> 0 And kolpod.Check2.CheckState <> 0 Then fl(50) = "2"c
		fl(51) = Flag(kolpod.Option1.Checked)
		fl(52) = Flag(FileMenuArray(1).Checked) 'склад эл 2
		fl(53) = Flag(FileMenuArray(2).Checked) 'москов эл1а
		' Positions 55 to 58 take the Combo12(0) index as four digits, with no selection counted
		' as 0, so index 7 gives "0007".
		s = Format(IIf(Combo12(0).SelectedIndex < 0, 0, Combo12(0).SelectedIndex), "0000")
		For i = 0 To 3 : fl(54 + i) = s.Chars(i) : Next i
		' Read back inverted: "0" leaves m_anker unchecked after its handler has run.
		fl(58) = Flag(m_anker.Checked)
		fl(59) = Flag(os.Check13.CheckState <> 0) 'фундаменты мелкого заложения
		' Text2(49) and Text2(50) are clamped to 0..999 and written as three digits each into
		' positions 61 to 66. Format rounds, so 12.6 and 1500 give "013999".
		s = Format(Math.Min(999, Math.Max(0, Val(Text2(49).Text))), "000") & Format(Math.Min(999, Math.Max(0, Val(Text2(50).Text))), "000")
		For i = 0 To 5 : fl(60 + i) = s.Chars(i) : Next i
		' Positions 67 and 68 take the Combo14 index as two digits, with no selection written as
		' "00".
		s = Format(IIf(Combo14.SelectedIndex < 0, 0, Combo14.SelectedIndex), "00")
		fl(66) = s.Chars(0) : fl(67) = s.Chars(1)
		' Position 71 stores m_jestk inverted: it is "1" when m_jestk is unchecked.
		fl(70) = Flag(Not m_jestk.Checked)
		fl(71) = Flag(kombi.CheckBox1.Checked)
		fl(72) = Flag(kombi.CheckBox2.Checked)
		fl(73) = Flag(kombi.RadioButton1.Checked)
		fl(74) = Flag(kombi.RadioButton2.Checked)
		' Position 76 defaults to "2" when no MainForm radio button is checked. The checks run in
		' order, so the last checked button decides.
		fl(75) = "2"c
		If MainForm.RadioButton1.Checked Then fl(75) = "1"c
		If MainForm.RadioButton2.Checked Then fl(75) = "2"c
		If MainForm.RadioButton3.Checked Then fl(75) = "3"c
		If MainForm.RadioButton4.Checked Then fl(75) = "4"c
		If MainForm.RadioButton5.Checked Then fl(75) = "5"c
		fl(76) = Flag(MainForm.CheckBox1.Checked)
		fl(77) = Flag(WellCrushMenu.Checked)
		fl(78) = Flag(PileCapacityForm.CheckBox1.Checked)
		sros(ns, 93) = New String(fl, 0, 79)

		''''''' номера свай в скважинах
		sros(ns, 94) = PileCapacityForm.Text2(2).Text & "/" & PileCapacityForm.TextBox1.Text
		sros(ns, 95) = PileCapacityForm.Text2(4).Text
		sros(ns, 96) = PileCapacityForm.Text2(5).Text
		sros(ns, 97) = PileCapacityForm.Text2(15).Text
		sros(ns, 98) = PileCapacityForm.Text2(14).Text
		sros(ns, 99) = PileCapacityForm.Text2(12).Text
		sros(ns, 100) = PileCapacityForm.Text2(13).Text
		sros(ns, 101) = PileCapacityForm.Text2(8).Text
		sros(ns, 102) = PileCapacityForm.Text2(9).Text
		sros(ns, 103) = PileCapacityForm.Text2(11).Text
		sros(ns, 104) = PileCapacityForm.Text2(35).Text
		sros(ns, 105) = PileCapacityForm.Text2(16).Text
		sros(ns, 106) = PileCapacityForm.Text2(17).Text
		sros(ns, 107) = LayerMenuArray(1).Text
		' The three columns are read back into the same combo; the last one wins, so all three
		' keep its text.
		sros(ns, 108) = MainForm.Combo2.Text
		sros(ns, 109) = MainForm.Combo2.Text
		sros(ns, 110) = MainForm.Combo2.Text
		sros(ns, 111) = MainForm.Text1(20).Text
		sros(ns, 112) = MainForm.Text1(1).Text
		sros(ns, 113) = MainForm.Text1(4).Text
		' Three indexes are packed as 2 + 2 + 3 digits, with -1 raised to 0. Combo8 = 3, Combo4 =
		' 12 and Combo3 = 5 give "0312005".
		sros(ns, 114) = Format(Math.Max(0, MainForm.Combo8.SelectedIndex), "00") & Format(Math.Max(0, MainForm.Combo4.SelectedIndex), "00") & Format(Math.Max(0, MainForm.Combo3.SelectedIndex), "000")
		sros(ns, 115) = MainForm.Text1(0).Text
		sros(ns, 116) = MainForm.Text1(3).Text

		' Columns 117 and 118 are skipped and keep their values, as column 152 is further down.
		sros(ns, 119) = PileCapacityForm.PileCountItem.Text
		sros(ns, 120) = PileCapacityForm.MenuItem13.Text
		sros(ns, 121) = PileCapacityForm.MenuItem22.Text
		sros(ns, 122) = kombi.Text2.Text
		sros(ns, 123) = PileCapacityForm.ererea1.Text
		sros(ns, 124) = PileCapacityForm.m_tolsh_podsip.Text
		sros(ns, 125) = os.Text3.Text
		sros(ns, 126) = os.Text4.Text
		sros(ns, 127) = kolpod.Text1.Text
		sros(ns, 128) = kolpod.Text2.Text
		sros(ns, 129) = MainForm.Text2(0).Text
		sros(ns, 130) = os.Text6(9).Text
		sros(ns, 131) = os.Text6(8).Text
		sros(ns, 132) = os.Text6(5).Text
		sros(ns, 133) = os.Text6(6).Text
		sros(ns, 134) = os.Text6(10).Text
		' An empty Combo13 leaves column 135 as it was.
		If Combo13.Text <> "" Then sros(ns, 135) = Combo13.Text
		If os.rb1.Checked Then sros(ns, 136) = "1" Else sros(ns, 136) = "0"
		If os.rb2.Checked Then sros(ns, 137) = "1" Else sros(ns, 137) = "0"
		sros(ns, 138) = os.TextBox1.Text
		sros(ns, 139) = os.TextBox2.Text
		sros(ns, 140) = os.TextBox3.Text
		If os.CheckBox111.Checked Then sros(ns, 141) = "1" Else sros(ns, 141) = "0"
		'142: 0 - нет проверок, 1 - условный слой, 2 - ядро площ., 3 - обе проверки
		j = 0
		' Column 142 adds 1 for CheckBox3 and 2 for CheckBox4, so both checked give "3".
		If os.CheckBox3.Checked Then j = j + 1
		If os.CheckBox4.Checked Then j = j + 2
		sros(ns, 142) = Format(j, "0")
		If os.RadioButton1.Checked Then sros(ns, 143) = "0" Else sros(ns, 143) = "1"
		sros(ns, 144) = os.TextBox4.Text
		If os.CheckBox2.Checked Then sros(ns, 145) = "1" Else sros(ns, 145) = "0"
		sros(ns, 146) = os.TextBox5.Text
		sros(ns, 147) = os.TextBox6.Text
		If os.RadioButton3.Checked Then sros(ns, 148) = "1" Else sros(ns, 148) = "0"
		sros(ns, 149) = os.TextBox7.Text
		If os.CheckBox110.Checked Then sros(ns, 150) = "1" Else sros(ns, 150) = "0"
		sros(ns, 151) = os.TextBox8.Text
		sros(ns, 153) = PileCapacityForm.m_minrast.Text
		sros(ns, 154) = kombi.TextBox1.Text

		''' номер гигриго слоя
		If Combo9.SelectedIndex >= 0 Then SkvNames(ns) = VB6.GetItemString(Combo9, Combo9.SelectedIndex)

		''''' таблица ЖЕ
		If Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex > 2 Then
			' This runs only when the Combo14 index is 0, none or above 2. Element 1 holds the row
			' count of kombi.MS1, and its columns 1 to 6 follow row by row from element 2. The j
			' <= 121 check lets at most 120 cells, that is 20 rows, into the array.
			RosnTable(ns, 1) = Format(kombi.MS1.Rows - 1, "0")
			j = 2
			For n1 = 1 To kombi.MS1.Rows - 1
				kombi.MS1.Row = n1
				For m1 = 1 To 6
					kombi.MS1.Col = m1
					If j <= 121 Then RosnTable(ns, j) = kombi.MS1.Text
					j = j + 1
				Next m1
			Next n1
		End If
		'''Таблица отрыв
		If Grid1.Visible Then
			' This runs only while Grid1 is shown. Element 1 holds its row count, then columns 0
			' and 1 of each row follow in pairs from element 2, up to element 301: at most 300
			' cells, or 150 rows.
			srosk(ns, 1) = Format(Grid1.Rows - 1, "0")
			j = 2
			For n1 = 1 To Grid1.Rows - 1
				Grid1.Row = n1
				For m1 = 0 To 1
					Grid1.Col = m1
					If j <= 301 Then srosk(ns, j) = Grid1.Text
					j = j + 1
				Next m1
			Next n1
		End If

		' Results, in the slots MS1_RowColChange reads them from.
		nkif(ns, 1) = _settlement
		nkif(ns, 2) = _averageStress
		nkif(ns, 3) = _tiltMomentX
		nkif(ns, 4) = ncry
		nkif(ns, 5) = ngug
		nkif(ns, 6) = _maxStressX
		nkif(ns, 7) = _maxStressY
		nkif(ns, 8) = _bearingCheckCode
		nkif(ns, 9) = nkios
		nkif(ns, 10) = nkion
		nkif(ns, 11) = nkiom
		nkif(ns, 12) = QValue
		nkif(ns, 13) = MLeftValue
		nkif(ns, 14) = QLeftValue
		nkif(ns, 15) = nkipp
		nkif(ns, 16) = nkipps
		nkif(ns, 17) = nkipma
		nkif(ns, 18) = nkirn
		nkif(ns, 19) = QAltValue
		nkif(ns, 20) = nkirr
		nkif(ns, 21) = qkitro
		nkif(ns, 22) = qkitro1
		nkif(ns, 23) = TpLeftValue
		nkif(ns, 24) = TkLeftValue
		nkif(ns, 25) = iproc
		nkif(ns, 26) = UValue
		nkif(ns, 27) = nkifd
		nkif(ns, 28) = FduValue
		nkif(ns, 29) = nkirm
		nkif(ns, 30) = nkia_2b
		nkif(ns, 31) = nkia_1b
		nkif(ns, 32) = nkia_1a
		nkif(ns, 33) = nkia_2a
		nkif(ns, 34) = nos_hc
		nkif(ns, 35) = nos_gzg0
		nkif(ns, 36) = nos_gzp
		nkif(ns, 37) = nos_x
		nkif(ns, 38) = nos_y
		nkif(ns, 40) = nkarst_cilindr
		nkif(ns, 41) = KRatio
		' info_all keeps the twelve info values of the cap at indexes 0 to 11.
		info_all(ns, 0) = info3
		info_all(ns, 1) = info1
		info_all(ns, 2) = info4
		info_all(ns, 3) = info5
		info_all(ns, 4) = NnZIndex
		info_all(ns, 5) = NnWIndex
		info_all(ns, 6) = info6
		info_all(ns, 7) = info7
		info_all(ns, 8) = info8
		info_all(ns, 9) = info9
		info_all(ns, 10) = info10
		info_all(ns, 11) = info11
	End Sub

	''' <summary>
	''' "1" for True, "0" for False, as the flags in sros column 93 are written.
	''' </summary>
	Private Function Flag(ByVal b As Boolean) As Char
		If b Then Return "1"c Else Return "0"c
	End Function

	''' <summary>
	''' Index of the checked button of an option array, or -1 when none is checked.
	''' </summary>
	Private Function Opt_Index(ByVal arr As Object) As Short
		' arr is late-bound, so any object whose indexed items have a Checked member works; only
		' indexes 0 to 9 are tried.
		Dim k As Short
		For k = 0 To 9
			' An error in the call, such as an array with fewer than ten buttons, jumps to label 1
			' and ends the scan with -1. For example, three buttons with none checked fail at k =
			' 3.
			On Error GoTo 1
			If arr(k).Checked Then Return k
		Next k
1:
		Return -1
	End Function
End Class
