' Handles clicks on Form1's labels, menus and pile grid: it fits the subcolumn (wall) height by
' repeated calculation, fills the soil-weight form for the selected grillage, reads limits through
' input boxes, and restarts the external modules. Numbers typed or formatted with a comma are
' rewritten with a dot throughout, because Val reads only a dot as the decimal separator.
' check_tol and the height fit compute the same lower bound di_ from the selected PileGrid row of
' sros and the form's fields. Module restart and the form's load path share m_fd_Click, which
' starts osadka.exe and balka.exe and enables or disables the buttons that depend on them.
Option Strict Off
Option Explicit On

Imports System.Environment
Imports Microsoft.VisualBasic.Compatibility
Imports System.Drawing.Printing

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Leaves di_ at 0 when m_jestk is unchecked. Otherwise it takes the selected row's sros value
	''' (column 127 for "2X", 128 for "2Y"), divides it by 1000 and subtracts the matching Text2
	''' field. It then halves the result and adds Text2(23) and Text1(20)/100. Example: "1200" in
	''' column 127 with Text2(20)=0.4 gives 0.8, halved to 0.4, plus 0.05 and 5/100, so di_ = 0.5.
	''' </summary>
	Private Sub check_tol()
		
		di_ = 0
		
		If m_jestk.Checked = False Then Exit Sub
		
		If Command30(1).Text = "2X" Then di_ = Val(sros(PileGrid.Row, 127)) / 1000 - Val(Text2(20).Text)
		If Command30(1).Text = "2Y" Then di_ = Val(sros(PileGrid.Row, 128)) / 1000 - Val(Text2(21).Text)
		If Command30(1).Text = "4" Then
			di_ = Val(sros(PileGrid.Row, 127)) / 1000 - Val(Text2(20).Text)
			' For "4" the larger of the two differences wins, so the bound covers both directions.
			If Val(sros(PileGrid.Row, 128)) / 1000 - Val(Text2(21).Text) > di_ Then di_ = Val(sros(PileGrid.Row, 128)) / 1000 - Val(Text2(21).Text)
		End If
		
		' Runs whenever the box is checked, so with any other Command30(1) text di_ is just
		' Text2(23) + Text1(20)/100.
		di_ = di_ / 2 + Val(Text2(23).Text) + Val(Text1(20).Text) / 100
		
	End Sub
	
	''' <summary>
	''' Fits Text2(22) by trying heights Text2(10) - z for z = step, 2·step, … up to Text2(10). It
	''' skips any z below di_ and runs the full calculation for each height until ReportBox is no
	''' longer red.
	''' </summary>
	Private Sub Label30_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label30.Click
		
		Dim ir As Short
		Dim ir2 As Short
		Dim ir3 As Short
		
		Dim bg As String
		Dim bg0 As String
		' Saved so a failed fit can put the original value back.
		bg0 = Text2(22).Text
		
		' Indirect reinforcement is switched off during fitting. Its earlier state is restored on
		' every exit.
		ir3 = CShort(IndirectReinforcementItem.Checked)
		IndirectReinforcementItem.Checked = False
		
		' With Text2(10) at 0 the loop below would run no iteration and end in the generic failure
		' message; this check reports the cause instead.
		If Val(Text2(10).Text) = 0 Then ir = MsgBox("Не задана высота ростверка", MsgBoxStyle.Critical, "Подбор подколонника (стены)") : IndirectReinforcementItem.Checked = CBool(ir3) : Exit Sub
		If Val(Combo3.Text) = 0 Then ir = MsgBox("Не задан диаметр нижней сетки", MsgBoxStyle.Critical, "Подбор подколонника (стены)") : IndirectReinforcementItem.Checked = CBool(ir3) : Exit Sub
		
		bg = InputBox("Подбор высоты подколонника (стены) будет произведен при текущих заданных исходных данных. Задайте кратность, м", "Подбор подколонника (стены)", "0.1")
		
		' Val stops at a comma, so "0,1" would read as 0 and abort; the comma is turned into a dot
		' first. A cancelled box returns an empty string, which also gives 0 and exits at the next
		' check.
		ir2 = InStr(1, bg, ",", CompareMethod.Text)
		If ir2 > 0 Then bg = Strings.Left(bg, ir2 - 1) & "." & Strings.Right(bg, Len(bg) - ir2)
		
		If Val(bg) = 0 Then IndirectReinforcementItem.Checked = CBool(ir3) : Exit Sub
		
		' Same bound as check_tol, but computed whether or not m_jestk is checked.
		di_ = 0
		
		If Command30(1).Text = "2X" Then di_ = Val(sros(PileGrid.Row, 127)) / 1000 - Val(Text2(20).Text)
		If Command30(1).Text = "2Y" Then di_ = Val(sros(PileGrid.Row, 128)) / 1000 - Val(Text2(21).Text)
		If Command30(1).Text = "4" Then
			di_ = Val(sros(PileGrid.Row, 127)) / 1000 - Val(Text2(20).Text)
			If Val(sros(PileGrid.Row, 128)) / 1000 - Val(Text2(21).Text) > di_ Then di_ = Val(sros(PileGrid.Row, 128)) / 1000 - Val(Text2(21).Text)
		End If
		
		di_ = di_ / 2 + Val(Text2(23).Text) + Val(Text1(20).Text) / 100
		
		' ipodborog stays 1 while the calculations run and is cleared on both the success and the
		' failure exit.
		ipodborog = 1
		
		Dim z As Double
		' Example: Text2(10)=1.5, step 0.1, di_=0.5. z = 0.1 to 0.4 are skipped, then heights 1.0,
		' 0.9, … are tried in turn.
		For z = Val(bg) To Val(Text2(10).Text) Step Val(bg)
			If z < di_ Then GoTo 1
			' Format keeps one decimal, so with a 0.05 step neighbouring trials can round to the
			' same height. A comma written by Format under a comma locale is replaced as above.
			Text2(22).Text = Format(Val(Text2(10).Text) - z, "0.0")
			
			ir2 = InStr(1, Text2(22).Text, ",", CompareMethod.Text)
			If ir2 > 0 Then Text2(22).Text = Strings.Left(Text2(22).Text, ir2 - 1) & "." & Strings.Right(Text2(22).Text, Len(Text2(22).Text) - ir2)
			Text2(22).Refresh()
			
			If Val(Text2(10).Text) <= 0 Then Exit For
			' Combo10 is reset to its first entry before each calculation; the Option1 choice
			' decides whether Command37 or Command38 runs.
			Combo10.SelectedIndex = 0
			If Option1(0).Checked = True Then Command37_Click(Command37, New System.EventArgs())
			If Option1(1).Checked = True Then Command38_Click(Command38, New System.EventArgs())
			' A non-red ReportBox counts as a passing result, and the fitted height stays in
			' Text2(22).
			If ReportBox.BackColor.Equals(Color.Red) = False Then
				IndirectReinforcementItem.Checked = CBool(ir3)
				ipodborog = 0
				Exit Sub
			End If
1:
		Next z
		
		ipodborog = 0
		
		ir = MsgBox("Не удалось подобрать высоту подколонника (стены)!", MsgBoxStyle.Exclamation, "Подбор высоты подколонника (стены)")
		' No z passed, so the original Text2(22) is put back.
		Text2(22).Text = bg0
		IndirectReinforcementItem.Checked = CBool(ir3)
		
	End Sub
	
	''' <summary>
	''' All three labels act like a click on the plot box.
	''' </summary>
	Private Sub Label43_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label43.Click
		P2_Click(PlotBox, New System.EventArgs())
	End Sub
	
	Private Sub Label44_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label44.Click
		P2_Click(PlotBox, New System.EventArgs())
	End Sub
	
	Private Sub Label45_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label45.Click
		P2_Click(PlotBox, New System.EventArgs())
	End Sub
	
	''' <summary>
	''' Prepares and shows SoilWeightForm for the selected grillage: column headers and captions,
	''' then the grillage depth and the groundwater level relative to the sole.
	''' </summary>
	Private Sub Label577_Click()
		
		Dim ij As Short
		Dim gt As String
		Dim gt1 As String
		
		' A grid of one row or none has no grillage to show.
		If PileGrid.Rows <= 1 Then ij = MsgBox("Не заданы ростверки !", MsgBoxStyle.Exclamation, "Расчет значения Yч") : Exit Sub
		
		SoilWeightForm.FirstSoilGrid.Visible = True
		SoilWeightForm.SecondSoilGrid.Visible = False
		
		SoilWeightForm.FirstSoilGrid.FormatString = "№     |  Высота слоя h, м  | Удельный вес частиц грунта Ys,т/м3| Коэффициент пористости e | Значение YI', т/м3 | Грунтовые воды"
		
		SoilWeightForm.Label1.Text = "  Заглубление ростверка :"
		SoilWeightForm.Frame2.Text = "Грунтовые слои от отметки ростверка до планировки"
		
		' conver runs with iconver set to 1. ipris then picks the row for priss, and
		' _grillageDepth is read only after priss has run.
		iconver = 1
		conver()
		
		Dim ie As Short
		ie = PileGrid.Row
		' Falls back to row 1 when the selection is below 1.
		If PileGrid.Rows = 1 Or ie < 1 Then ie = 1
		
		ipris = ie
		
		priss()
		
		gt = Format(_grillageDepth, "0.0##")
		Dim ir1 As Short
		ir1 = InStr(1, gt, ",", CompareMethod.Text)
		If ir1 > 0 Then gt = Strings.Left(gt, ir1 - 1) & "." & Strings.Right(gt, Len(gt) - ir1)
		
		SoilWeightForm.Label3.Text = gt & " м"
		
		' The three checked cases split on the sign of BoreholeForm.Text9: negative, zero and
		' positive each get their own suffix. For example, -1.25 shows "-1.25 м" with the
		' below-sole suffix.
		If BoreholeForm.Check4.CheckState = System.Windows.Forms.CheckState.Unchecked Then SoilWeightForm.Label5.Text = "не представлены"
		
		gt1 = BoreholeForm.Text9.Text
		
		If BoreholeForm.Check4.CheckState = System.Windows.Forms.CheckState.Checked And Val(BoreholeForm.Text9.Text) < 0 Then
			
			gt = Format(Val(BoreholeForm.Text9.Text), "0.0##")
			ir1 = InStr(1, gt, ",", CompareMethod.Text)
			If ir1 > 0 Then gt = Strings.Left(gt, ir1 - 1) & "." & Strings.Right(gt, Len(gt) - ir1)
			
			SoilWeightForm.Label5.Text = gt & " м (ниже подошвы)"
		End If
		
		If BoreholeForm.Check4.CheckState = System.Windows.Forms.CheckState.Checked And Val(BoreholeForm.Text9.Text) = 0 Then
			
			gt = Format(Val(BoreholeForm.Text9.Text), "0.0##")
			ir1 = InStr(1, gt, ",", CompareMethod.Text)
			If ir1 > 0 Then gt = Strings.Left(gt, ir1 - 1) & "." & Strings.Right(gt, Len(gt) - ir1)
			
			SoilWeightForm.Label5.Text = gt & " м (на уровне подошвы)"
		End If
		
		If BoreholeForm.Check4.CheckState = System.Windows.Forms.CheckState.Checked And Val(BoreholeForm.Text9.Text) > 0 Then
			
			gt = Format(Val(BoreholeForm.Text9.Text), "0.0##")
			ir1 = InStr(1, gt, ",", CompareMethod.Text)
			If ir1 > 0 Then gt = Strings.Left(gt, ir1 - 1) & "." & Strings.Right(gt, Len(gt) - ir1)
			
			SoilWeightForm.Label5.Text = gt & " м (выше подошвы)"
		End If
		
		SoilWeightForm.Show()
		
	End Sub
	
	Private Sub Label57_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label57.Click
		
		Dim Index As Short = Label57.GetIndex(eventSender)
		
		' Index 0 opens the soil-weight form, index 1 only shows the note about a pile-to-edge
		' distance under 100 mm, and other indices do nothing.
		Select Case Index
			
			Case 0
				Label577_Click()
				
			Case 1
				Dim ij As Short
				ij = MsgBox("Расстояние от края сваи до края ростверка менее 100мм!", MsgBoxStyle.Information, "Конструктивные требования")
				
			Case Else
		End Select
	End Sub
	
	''' <summary>
	''' Toggles the item by hand; Label37(1) is shown exactly while the item is unchecked.
	''' </summary>
	Public Sub m_anker_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_anker.Click
		If m_anker.Checked Then
			m_anker.Checked = False
			Label37(1).Visible = True
		Else
			m_anker.Checked = True
			Label37(1).Visible = False
		End If
	End Sub
	
	Public Sub m_fd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FileMenuArray.Click
		' Form1_Load calls it with the form itself: the module is started as at its reload.
		If eventSender Is Me Then GoTo 64567
		' Indices 4 and 5 are ignored, and index 6 restarts the reinforcement module. Any other
		' index just toggles its check mark at label 0.
		Dim Index As Short = FileMenuArray.GetIndex(eventSender)
		
		If Index = 4 Or Index = 5 Then Exit Sub 'OK    р/м если актирование настроек , то пропуск блока обработки
		
		Dim ib1 As Long
		Dim ib2 As Long
		Dim ib3 As Long
		
		Dim ir As Short
		
		If Index = 6 And m_astra.Checked = True Then
			ir = MsgBox("При работе в ОС Astra Linux для перезагрузки модулей необходимо перезагрузить программу.", MsgBoxStyle.Exclamation, "Перезагрузка модулей")
		End If
		
		If Index = 6 And m_astra.Checked = False Then
			
			ir = MsgBox("Перезагрузить модуль расчета армирования ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Модули")
			If ir = MsgBoxResult.No Then Exit Sub
			
			' Any failure while signalling the running module jumps to label 1, which still goes
			' on to start the modules.
			On Error GoTo 1
			ib3 = 0
			ib2 = 0
			
			Dim caption As String
			Dim classn As String
			
			caption = vbNullString
			classn = "Zenmetro_sv_xxx1"
			' The running module is found by its window class, then by its child window captioned
			' "123". Setting that child's text to "end" through WM_SETTEXT is the signal sent to
			' it. If either window is missing, nothing is sent and the restart proceeds.
			ib3 = FindWindow(caption, classn)
			If ib3 <> 0 Then
				Dim hwndCtl As Integer
				hwndCtl = CInt(ib3)
				Dim hwndCtlAfter As Integer
				hwndCtlAfter = 0
				classn = vbNullString
				caption = "123"
				ib2 = FindWindowEx(hwndCtl, hwndCtlAfter, classn, caption)
				If ib2 <> 0 Then
					Dim wMsg As Integer
					wMsg = 12 'WM_SETTEXT (см. win32api.txt)
					Dim wParam As Integer
					wParam = 3
					ib1 = SendMessageSTRING(CInt(ib2), wMsg, wParam, "end")
				End If
			End If
			
		Else
			' Reached for every index except 4, 5 and 6, and also for 6 when m_astra is checked,
			' after its warning.
			GoTo 0
		End If
		
64567:  '-------------------- при загрузке
		' The settlement module (003) is started from the program's folder the same way; it answers
		' through the work folder (astra_os, os_tr_xxx) or its window "Zenmetro_os_xxx_r".
		On Error Resume Next
		' An end marker left for a module at the last close (Form1_FormClosing) would end the one
		' started here.
		Kill(stempdir_ & "astra_os_end")
		Kill(stempdir_ & "astra_bl_end")
		' Kill raises an error when a marker is absent and Resume Next ignores it. Err.Clear keeps
		' that error from being read as a failed start of osadka.exe.
		Err.Clear()
		' _osState becomes 1 only if Shell raised no error, and erfeh1 is enabled only then.
		_osState = 0
		' Both modules get "rennolix|" followed by the work folder as their command line.
		Shell(sdir_ & "osadka.exe rennolix|" & stempdir_, AppWinStyle.Hide)
		If Err.Number = 0 Then _osState = 1
		erfeh1.Enabled = _osState = 1
		On Error GoTo 2
		
		' _blState is set to 1 in advance. A Shell error jumps to label 2, which sets it to 0,
		' disables the dependent buttons and resumes at the next line.
		_blState = 1
		Shell(sdir_ & "balka.exe rennolix|" & stempdir_, AppWinStyle.Hide)
		' At load a failed start is reported by Timer10.
		If eventSender Is Me Then Exit Sub
		' On a manual restart a failed start is reported here; label 2 has already disabled the
		' buttons.
		If _blState = 0 Then
			ir = MsgBox("Не удалось подключить модуль расчета армирования!", MsgBoxStyle.Exclamation, "Загрузка модулей")
			Command24.Enabled = False
			Command26.Enabled = False
			MainForm.Command26.Enabled = False
			MainForm.Command3.Enabled = False
			Exit Sub
		End If
		
343:    ' сообщение и включение
		If _blState = 1 Then ir = MsgBox("Модуль расчета армирования успешно перезагружен!", MsgBoxStyle.Information, "Загрузка модулей")
		' Command24 and MainForm.Command3 are enabled only while Grid1 is visible; Command26 on
		' both forms always is.
		If Grid1.Visible = True Then
			Command24.Enabled = True
			Command24.Visible = True
		End If
		Command26.Enabled = True
		Command26.Visible = True
		If Grid1.Visible = True Then MainForm.Command3.Enabled = True
		MainForm.Command26.Enabled = True
		
		Exit Sub
		
0:
		' Plain check-mark toggle for menu items without their own action.
		If FileMenuArray(Index).Checked = False Then
			FileMenuArray(Index).Checked = True
		Else
			FileMenuArray(Index).Checked = False
		End If
		Exit Sub
		
1:      '-------------------- при ошибке
		' An error while finding or signalling the old module does not stop the restart.
		Resume 64567
		
2:      '-------------------- при ошибке при загрузке
		_blState = 0
		Command24.Enabled = False
		Command26.Enabled = False
		MainForm.Command3.Enabled = False
		MainForm.Command26.Enabled = False
		Resume Next
	End Sub
	
	''' <summary>
	''' Indices 1–4 read a limit through an input box and store it in the item's caption. Index 6
	''' toggles, 8–10 form one exclusive choice, and 12 opens stoim.
	''' </summary>
	Public Sub m_podbor1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_podbor1.Click
		Dim Index As Short = m_podbor1.GetIndex(eventSender)
		
		Dim ir As Short
		Dim ir1 As Short
		Dim bg As String
		
		If Index = 1 Then
			bg = InputBox("Задайте значение МАХ допустимого количества свай в кусте при подборе куста,шт", "Подбор куста")
			' The comma becomes a dot so Val reads it. Format then rounds and may write a comma
			' again under a comma locale, hence the second replace. Example: "3,7" becomes "3.7",
			' then "4".
			ir1 = InStr(1, bg, ",", CompareMethod.Text)
			SysText9 = SysText8
			If ir1 > 0 Then bg = Strings.Left(bg, ir1 - 1) & "." & Strings.Right(bg, Len(bg) - ir1)
			bg = Format(Val(bg), "0")
			ir1 = InStr(1, bg, ",", CompareMethod.Text)
			If ir1 > 0 Then bg = Strings.Left(bg, ir1 - 1) & "." & Strings.Right(bg, Len(bg) - ir1)
			' A zero value, including from a cancelled box, leaves the caption unchanged.
			If bg = "" Or Val(bg) = 0 Then Exit Sub
			m_podbor1(1).Text = bg & " - MAX количество свай"
		End If
		
		If Index = 2 Then
			bg = InputBox("Задайте значение МАХ допустимого размера стороны ростверка Х подборе куста,м", "Подбор куста")
			ir1 = InStr(1, bg, ",", CompareMethod.Text)
			SysText9 = SysText8
			If ir1 > 0 Then bg = Strings.Left(bg, ir1 - 1) & "." & Strings.Right(bg, Len(bg) - ir1)
			' Sizes keep one decimal, e.g. "12,34" reads as 12.34 and is stored as "12.3".
			bg = Format(Val(bg), "0.0")
			ir1 = InStr(1, bg, ",", CompareMethod.Text)
			If ir1 > 0 Then bg = Strings.Left(bg, ir1 - 1) & "." & Strings.Right(bg, Len(bg) - ir1)
			If bg = "" Or Val(bg) = 0 Then Exit Sub
			m_podbor1(2).Text = bg & " - MAX размер Х, м"
		End If
		
		If Index = 3 Then
			bg = InputBox("Задайте значение МАХ допустимого размера стороны ростверка Y подборе куста,м", "Подбор куста")
			ir1 = InStr(1, bg, ",", CompareMethod.Text)
			SysText9 = SysText8
			If ir1 > 0 Then bg = Strings.Left(bg, ir1 - 1) & "." & Strings.Right(bg, Len(bg) - ir1)
			bg = Format(Val(bg), "0.0")
			ir1 = InStr(1, bg, ",", CompareMethod.Text)
			If ir1 > 0 Then bg = Strings.Left(bg, ir1 - 1) & "." & Strings.Right(bg, Len(bg) - ir1)
			If bg = "" Or Val(bg) = 0 Then Exit Sub
			m_podbor1(3).Text = bg & " - MAX размер Y, м"
		End If
		
		If Index = 4 Then
			bg = InputBox("Задайте значение МАХ допустимого количества рядов свай в кусте при подборе куста,шт", "Подбор куста")
			ir1 = InStr(1, bg, ",", CompareMethod.Text)
			SysText9 = SysText8
			If ir1 > 0 Then bg = Strings.Left(bg, ir1 - 1) & "." & Strings.Right(bg, Len(bg) - ir1)
			bg = Format(Val(bg), "0")
			ir1 = InStr(1, bg, ",", CompareMethod.Text)
			If ir1 > 0 Then bg = Strings.Left(bg, ir1 - 1) & "." & Strings.Right(bg, Len(bg) - ir1)
			If bg = "" Or Val(bg) = 0 Then Exit Sub
			m_podbor1(4).Text = bg & " - MAX количество рядов"
		End If
		
		If Index = 6 Then
			' Only one of the two Ifs applies, since each exits.
			If m_podbor1(6).Checked = True Then
				m_podbor1(6).Checked = False
				Exit Sub
			End If
			If m_podbor1(6).Checked = False Then
				m_podbor1(6).Checked = True
				Exit Sub
			End If
		End If
		
		If Index >= 8 And Index <= 10 Then
			
			If Index = 10 Then
				' Cost selection is refused, keeping the previous choice, unless pile capacity is
				' on, the borehole fields are non-zero, at least one borehole exists and a
				' grillage is defined.
				If PileCapacityForm.Check9.CheckState = System.Windows.Forms.CheckState.Unchecked Then
					ir = MsgBox("Расчет стоимости доступен только при включенной настройке расчета несущей способности сваи при расчете свайного куста.", MsgBoxStyle.Exclamation, "Расчет стоимости")
					Exit Sub
				End If
				If BoreholeForm.Text2.Text = "0" Or BoreholeForm.Text4.Text = "0" Then
					ir = MsgBox("Неверные исходные данные по скважинам !", MsgBoxStyle.Exclamation, "Скважины")
					Exit Sub
				End If
				If Combo9.Items.Count = 0 Then
					ir = MsgBox("Не задано ни одной скважины !", MsgBoxStyle.Exclamation, "Скважины")
					Exit Sub
				End If
				If PileGrid.Rows <= 1 Then ir = MsgBox("Укажите марку ростверка.", MsgBoxStyle.Exclamation, "Расчет") : Exit Sub
			End If
			
			' The three items act as radio buttons.
			m_podbor1(8).Checked = False
			m_podbor1(9).Checked = False
			m_podbor1(10).Checked = False
			m_podbor1(Index).Checked = True
		End If
		
		If Index = 12 Then
			' Form1 is disabled before stoim appears and is not re-enabled in this handler.
			Me.Enabled = False
			stoim.Show()
		End If
		
	End Sub
	
	Public Sub m_sp1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpecialMenuArray.Click
		' The two items exclude each other, and SpMenuItem shows the chosen one's label; other
		' indices change nothing.
		Dim Index As Short = SpecialMenuArray.GetIndex(eventSender)
		
		If Index = 0 Then
			SpecialMenuArray(0).Checked = True
			SpecialMenuArray(1).Checked = False
			SpMenuItem.Text = "СП63"
		ElseIf Index = 1 Then 
			SpecialMenuArray(1).Checked = True
			SpecialMenuArray(0).Checked = False
			SpMenuItem.Text = "СП52"
		End If
	End Sub
	
	
	''' <summary>
	''' Same comma handling as the m_podbor1 limits. "0.0#" keeps up to two decimals, so "0,3" is
	''' stored as "0.3" and "0.256" as "0.26".
	''' </summary>
	Public Sub mksewji_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MksewjiMenuItem.Click
		Dim ij As Short
		Dim bg As String
		bg = InputBox("Введите значение МАХ допустимой ширины продолжительного раскрытия трещины, мм", "Трещины")
		ij = InStr(1, bg, ",", CompareMethod.Text)
		SysText9 = SysText8
		If ij > 0 Then bg = Strings.Left(bg, ij - 1) & "." & Strings.Right(bg, Len(bg) - ij)
		bg = Format(Val(bg), "0.0#")
		ij = InStr(1, bg, ",", CompareMethod.Text)
		If ij > 0 Then bg = Strings.Left(bg, ij - 1) & "." & Strings.Right(bg, Len(bg) - ij)
		If bg = "" Or Val(bg) = 0 Then Exit Sub
		MksewjiMenuItem.Text = bg & " (мм) - Допустимая ширина продолжительного раскрытия"
		
	End Sub
	
	''' <summary>
	''' Same as mksewji_Click for the non-long-term limit, shown on MksewjiMenuItem1.
	''' </summary>
	Public Sub mksewji1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MksewjiMenuItem1.Click
		Dim ij As Short
		Dim bg As String
		bg = InputBox("Введите значение МАХ допустимой ширины непродолжительного раскрытия трещины, мм", "Трещины")
		ij = InStr(1, bg, ",", CompareMethod.Text)
		SysText9 = SysText8
		If ij > 0 Then bg = Strings.Left(bg, ij - 1) & "." & Strings.Right(bg, Len(bg) - ij)
		bg = Format(Val(bg), "0.0#")
		ij = InStr(1, bg, ",", CompareMethod.Text)
		If ij > 0 Then bg = Strings.Left(bg, ij - 1) & "." & Strings.Right(bg, Len(bg) - ij)
		If bg = "" Or Val(bg) = 0 Then Exit Sub
		MksewjiMenuItem1.Text = bg & " (мм) - Допустимая ширина непродолжительного раскрытия"
		
	End Sub
	
	''' <summary>
	''' b_ms1_click is true only while the called handler runs, marking the call as coming from a
	''' grid click. Grid1's visibility picks Command6 or Command1.
	''' </summary>
	Private Sub MS1_ClickEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PileGrid.ClickEvent
		b_ms1_click = True
		If Grid1.Visible = True Then
			Command6_Click(Command6, New System.EventArgs())
		Else
			Command1_Click(Command1, New System.EventArgs())
		End If
		b_ms1_click = False
	End Sub
	
	Private Sub MS1_dblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PileGrid.DblClick
		' Check1 is cleared before Command31 runs, so the double-click action always sees it
		' unchecked.
		Check1.Checked = False
		Command31_Click(Command31, New System.EventArgs())
	End Sub
	
	
End Class
