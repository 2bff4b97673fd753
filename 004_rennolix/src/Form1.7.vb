' Handles the reinforcement runs and a local-key registration step for this form.
' PasteReportImages rebuilds the report text in polez.Text13 and then pastes pictures into it. For
' each caption it finds in that text, it puts the matching picture on the clipboard and sends
' WM_PASTE to the text box. Command24_Click and Command26_Click check the inputs first, then clear
' the result fields. They set the shared flags iarm, ityparm, icheck and ivibor_uuu, call
' RunReinforcementCalculation, and refresh the display unless ierror is 1. Command29_Click hides
' most menus and rearranges and transforms the stored key digits.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Any error anywhere in this routine, including inside ustup or bufer, jumps to err_ and shows
	''' the clipboard-access message.
	''' </summary>
	Private Sub PasteReportImages()
		On Error GoTo err_
		Dim f As Integer
		Dim s As Short
		Dim sm, par1 As String
		Dim ss As String
		ss = ""
		ExtraQa = 0
		ExtraQb = 0
		fndop = 0
		ExtraFqa = 0
		ExtraFqb = 0
		fmadop = 0
		ExtraFmb = 0
		fndop_g = 0
		ExtraFqaG = 0
		ExtraFqbG = 0
		fmadop_g = 0
		ExtraFmbG = 0
		' The extra-load fields are first zeroed and then set again from the form, so values from
		' an earlier report never carry over.
		ExtraQa = Val(Text2(6).Text)
		ExtraQb = Val(Text2(5).Text)
		qh_dop = (Val(Text2(48).Text)) - Val(Text2(10).Text)
		' KrkfIndex is 1 while the report text is being built and goes back to 0 after the wait
		' loop.
		KrkfIndex = 1
		' The current report text is saved here and written back into polez.Text13 once the wait
		' loop ends.
		sm = polez.Text13.Text
		Call ustup()
		KrIndex = 0
		s = 0
		' s_pole gets the grid's current text and polez.Timer2 is started; the loop below only
		' ends when s_pole is set to "" somewhere else.
		s_pole = PileGrid.Text
		polez.Timer2.Enabled = True
		Do Until s_pole = ""
			' DoEvents keeps timers and window messages running during the busy wait; without it
			' s_pole could never be cleared and the loop would not end.
			System.Windows.Forms.Application.DoEvents()
		Loop 
		KrkfIndex = 0
		polez.Text13.Text = sm
		
222: 
		par1 = "Таблица. Нагрузки на уступы ростверка"
		' InStr is 1-based, so the caption starts at zero-based index f - 1. After a table caption
		' the caret goes two characters past its end: Len(par1) + f + 1. Each search runs again on
		' the current text because every paste moves the text that follows it.
		f = InStr(1, polez.Text13.Text, par1)
		If f > 0 Then
			polez.Text13.SelectionStart = Len(par1) + f + 1
			polez.Text13.SelectionLength = 0
		End If
		If f > 0 Then
			My.Computer.Clipboard.Clear()
			My.Computer.Clipboard.SetImage(polez.Image10.Image)
			k_bufer = 0
			' If the clipboard still holds no image, SetImage is tried again, up to three times,
			' and bufer is called on the third retry. WM_PASTE is sent whether or not the image
			' arrived.
			Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
				My.Computer.Clipboard.SetImage(polez.Image10.Image)
				k_bufer = k_bufer + 1
				If k_bufer = 3 Then Call bufer()
			Loop 
			Call SendMessage(polez.Text13.Handle.ToInt32, WM_PASTE, 0, 0)
		End If
		
		Call ms_color_ms4_5()
		
		' For figure captions the caret goes to f - 2, one character before the caption starts, so
		' the picture lands above it. For example, with f = 101 the caption starts at index 100
		' and the caret is at 99.
		par1 = "Рисунок. Схема нагрузок на уступы ростверка"
		f = InStr(1, polez.Text13.Text, par1)
		If f > 0 Then
			polez.Text13.SelectionStart = f - 2
			polez.Text13.SelectionLength = 0
		End If
		If f > 0 Then
			My.Computer.Clipboard.Clear()
			My.Computer.Clipboard.SetImage(polez.p1.Image)
			k_bufer = 0
			Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
				My.Computer.Clipboard.SetImage(polez.p1.Image)
				k_bufer = k_bufer + 1
				If k_bufer = 3 Then Call bufer()
			Loop 
			Call SendMessage(polez.Text13.Handle.ToInt32, WM_PASTE, 0, 0)
		End If
		
		' "Легенда:" has 8 characters, so f + 9 is two characters past its end, the same offset
		' used after the table captions.
		f = InStr(1, polez.Text13.Text, "Легенда:")
		If f > 0 Then
			polez.Text13.SelectionStart = f + 9
			polez.Text13.SelectionLength = 0
		End If
		If f > 0 Then
			My.Computer.Clipboard.Clear()
			My.Computer.Clipboard.SetImage(polez.Image1.Image)
			k_bufer = 0
			Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
				My.Computer.Clipboard.SetImage(polez.Image1.Image)
				k_bufer = k_bufer + 1
				If k_bufer = 3 Then Call bufer()
			Loop 
			Call SendMessage(polez.Text13.Handle.ToInt32, WM_PASTE, 0, 0)
		End If
		
		par1 = "Таблица. Дополнительные нагрузки на ростверк, приведенные к осям симметрии подошвы в уровне подошвы"
		f = InStr(1, polez.Text13.Text, par1)
		If f > 0 Then
			polez.Text13.SelectionStart = Len(par1) + f + 1
			polez.Text13.SelectionLength = 0
		End If
		If f > 0 Then
			My.Computer.Clipboard.Clear()
			My.Computer.Clipboard.SetImage(polez.MS4.Picture)
			k_bufer = 0
			Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
				My.Computer.Clipboard.SetImage(polez.MS4.Picture)
				k_bufer = k_bufer + 1
				If k_bufer = 3 Then Call bufer()
			Loop 
			Call SendMessage(polez.Text13.Handle.ToInt32, WM_PASTE, 0, 0)
		End If
		
		
		' Each paste changes the text ahead of later captions, which is why every caption is
		' searched for again after the previous paste.
		par1 = "Таблица. Дополнительные нагрузки на подколонник (для расчета самого подколонника), приведенные к осям симметрии подколонника в уровне низа подколонника"
		f = InStr(1, polez.Text13.Text, par1)
		If f > 0 Then
			polez.Text13.SelectionStart = Len(par1) + f + 1
			polez.Text13.SelectionLength = 0
		End If
		If f > 0 Then
			My.Computer.Clipboard.Clear()
			My.Computer.Clipboard.SetImage(polez.MS5.Picture)
			k_bufer = 0
			Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
				My.Computer.Clipboard.SetImage(polez.MS5.Picture)
				k_bufer = k_bufer + 1
				If k_bufer = 3 Then Call bufer()
			Loop 
			Call SendMessage(polez.Text13.Handle.ToInt32, WM_PASTE, 0, 0)
		End If
		
		' The surface-load figures and their legends are pasted only when at least one of the four
		' polez tool buttons is checked.
		If polez.ToolStripButton1.Checked = True Or polez.ToolStripButton2.Checked = True Or polez.ToolStripButton3.Checked = True Or polez.ToolStripButton4.Checked = True Then
			par1 = "Рисунок. Схема полезных нагрузок на поверхности"
			f = InStr(1, polez.Text13.Text, par1)
			If f > 0 Then
				polez.Text13.SelectionStart = f - 2
				polez.Text13.SelectionLength = 0
			End If
			If f > 0 Then
				My.Computer.Clipboard.Clear()
				My.Computer.Clipboard.SetImage(polez.Image9.Image)
				k_bufer = 0
				Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
					My.Computer.Clipboard.SetImage(polez.Image9.Image)
					k_bufer = k_bufer + 1
					If k_bufer = 3 Then Call bufer()
				Loop 
				Call SendMessage(polez.Text13.Handle.ToInt32, WM_PASTE, 0, 0)
			End If
			' This searches "Легенда :" with a space, 9 characters, so the offset is f + 10. This
			' keeps it apart from the earlier "Легенда:" match.
			f = InStr(1, polez.Text13.Text, "Легенда :")
			If f > 0 Then
				polez.Text13.SelectionStart = f + 10
				polez.Text13.SelectionLength = 0
			End If
			If f > 0 Then
				My.Computer.Clipboard.Clear()
				My.Computer.Clipboard.SetImage(polez.Image2.Image)
				k_bufer = 0
				Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
					My.Computer.Clipboard.SetImage(polez.Image2.Image)
					k_bufer = k_bufer + 1
					If k_bufer = 3 Then Call bufer()
				Loop 
				Call SendMessage(polez.Text13.Handle.ToInt32, WM_PASTE, 0, 0)
			End If
			
			par1 = "Рисунок. Схема нагрузок на уступы от полезной на поверхности"
			f = InStr(1, polez.Text13.Text, par1)
			If f > 0 Then
				polez.Text13.SelectionStart = f - 2
				polez.Text13.SelectionLength = 0
			End If
			If f > 0 Then
				My.Computer.Clipboard.Clear()
				My.Computer.Clipboard.SetImage(polez.Image11.Image)
				k_bufer = 0
				Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
					My.Computer.Clipboard.SetImage(polez.Image11.Image)
					k_bufer = k_bufer + 1
					If k_bufer = 3 Then Call bufer()
				Loop 
				Call SendMessage(polez.Text13.Handle.ToInt32, WM_PASTE, 0, 0)
			End If
			
			' "( градусы )" has 11 characters, so f + 12 again puts the caret two characters past
			' its end.
			f = InStr(1, polez.Text13.Text, "( градусы )")
			If f > 0 Then
				polez.Text13.SelectionStart = f + 12
				polez.Text13.SelectionLength = 0
			End If
			If f > 0 Then
				My.Computer.Clipboard.Clear()
				My.Computer.Clipboard.SetImage(polez.Image6.Image)
				k_bufer = 0
				Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
					My.Computer.Clipboard.SetImage(polez.Image6.Image)
					k_bufer = k_bufer + 1
					If k_bufer = 3 Then Call bufer()
				Loop 
				Call SendMessage(polez.Text13.Handle.ToInt32, WM_PASTE, 0, 0)
			End If
		End If
		
		Exit Sub
err_: 
1: 
		MsgBox("Ошибка доступа у буферу обмена.", MsgBoxStyle.Critical, "Ошибка")
	End Sub
	
	
	''' <summary>
	''' Runs the reinforcement calculation with ityparm = 2. The guards stop the run if Form11 is
	''' open, the grid has no mark, or there are no loads. They also stop it if a borehole or pile
	''' concrete class is not chosen while Check9 is set, or if load case 2, 3 or 6 is chosen for
	''' Combo14 index 5.
	''' </summary>
	Private Sub Command24_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command24.Click
		If Form11.Visible = True Then Exit Sub
		
		Dim hhhu As Single
		Dim i As Short
		If PileGrid.Rows <= 1 Then i = MsgBox("Укажите марку ростверка.", vbExclamation, "Расчет") : Exit Sub
		If Combo10.Items.Count <= 1 Then MsgBox("Не заданы нагрузки.", vbExclamation, "Нагрузки") : Exit Sub
		If Combo9.Items.Count <> 0 And Combo9.SelectedIndex = - 1 And PileCapacityForm.Check9.Checked = True Then
			
			MsgBox("Выберите из списка скважину для присвоения текущему ростверку!", vbExclamation, "Скважины")
			Exit Sub
		End If
		If Combo11.Items.Count <> 0 And Combo11.SelectedIndex = - 1 And PileCapacityForm.Check9.Checked = True Then
			
			MsgBox("Выберите из списка класс бетона сваи для присвоения текущему ростверку!", vbExclamation, "Сваи")
			Exit Sub
		End If
		
		If Combo14.SelectedIndex = 5 And (Combo10.SelectedIndex = 2 Or Combo10.SelectedIndex = 3 Or Combo10.SelectedIndex = 6) Then
			
			MsgBox("Для фундамента оборудования выберите 1, 4 или 5 загружение, 2 и 3 загружения только для расчета амплитуды колебаний.", vbExclamation, "Сваи")
			Exit Sub
		End If
		
		
		
		' Command38_Click runs when Combo10 has exactly two items or when an item other than the
		' first is selected.
		If Combo10.Items.Count = 2 Then
			Call Command38_Click(Command38, New System.EventArgs())
		ElseIf Combo10.SelectedIndex <> 0 Then 
			Call Command38_Click(Command38, New System.EventArgs())
		End If
		' indxx is called with bindxx set only when a non-first load case is selected from more
		' than two items and WrIndex is 0. bindxx is cleared again when So1bFlag is False.
		If Combo10.SelectedIndex <> 0 And Combo10.Items.Count > 2 And WrIndex = 0 Then
			bindxx = True
			Call indxx()
		End If
		If CombinedModeItem.Checked = False Then Call minus_()
		If So1bFlag = False Then bindxx = False
		' With iarm_sva = 0, the previous results are cleared: some fields to -1 and some to 0.
		' Otherwise only the nkiarsv* fields are zeroed.
		If iarm_sva = 0 Then
			ikolswpop1x_ = 0
			ikolswpopx_ = 0
			ikolswpop1y_ = 0
			ikolswpopy_ = 0
			Label46.Visible = False
			Label47.Visible = False
			Label48.Visible = False
			
			
			hhhu = 0
			_settlement = - 1
			nkarst_cilindr = - 1
			nos_hc = - 1
			nos_gzg0 = - 1
			nos_gzp = - 1
			_averageStress = - 1
			_tiltMomentX = - 1
			ncry = - 1
			ngug = - 1
			_maxStressX = - 1
			_maxStressY = - 1
			_bearingCheckCode = - 1
			nos_x = - 1
			nos_y = - 1
			nkios = 0
			nkion = 0
			nkiom = 0
			QValue = 0
			QaXValue = 0
			QaYValue = 0
			nkirn = 0
			nkifd = - 1
			info1 = 0
			info6 = 0
			info4 = 0
			info5 = 0
			info10 = 0
			NnZIndex = 0
			FduValue = - 1
			UValue = - 1
			QAltValue = 0
			nkirm = 0
			nkirr = 0
			MLeftValue = 0
			QLeftValue = 0
			nkipp = 0
			nkipps = 0
			nkipma = 0
			nkion = 0
			nkiom = 0
			QValue = 0
			MLeftValue = 0
			qkitro = 0
			qkitro1 = 0
			TpLeftValue = 0
			TkLeftValue = 0
			nkia_2b = - 1
			nkia_1b = - 1
			nkia_1a = - 1
			nkia_2a = - 1
		Else
			nkiarsvn = 0
			nkiarsvma = 0
			nkiarsvqb = 0
			nkiarsvqa = 0
			nkiarsvtrp = 0
			nkiarsvtrk = 0
		End If
		
		
		
		icheck = 1 'проверка расчета
		ityparm = 2
		SysText9 = SysText8
		iarm = 1 'армирование
		_stopRequested = 0
		ierror = 0
		' ivibor is copied into ivibor_uuu for the duration of the run and set back to -1
		' afterwards, the same as iarm goes from 1 back to 0.
		ivibor_uuu = ivibor
		
		
		
		Call RunReinforcementCalculation()
		
		
		
		ivibor_uuu = -1
		iarm = 0 'армировани
		iproc = 3
		
		' RefreshDisplay and Command18_Click are skipped when ierror is 1 or iarm_sva is nonzero.
		' MS1_RowColChange runs in every case.
		If ierror <> 1 And iarm_sva = 0 Then Call RefreshDisplay()
		
		
		
		Call MS1_RowColChange(PileGrid, New System.EventArgs())
		If ierror <> 1 And iarm_sva = 0 Then Call Command18_Click(Command18, New System.EventArgs())
		
	End Sub
	
	''' <summary>
	''' Runs the calculation with ityparm = 3 and no input checks. It also does not set iarm, clear
	''' the results or reset ierror.
	''' </summary>
	Private Sub Command25_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command25.Click
		icheck = 1 'проверка расчета
		ityparm = 3
		SysText9 = SysText8
		Call RunReinforcementCalculation()
	End Sub
	
	''' <summary>
	''' Same as Command24_Click, but it calls Command37_Click, uses ityparm = 0, sets iproc = 3
	''' before the run, and may ask for strip options first.
	''' </summary>
	Private Sub Command26_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command26.Click
		If Form11.Visible = True Then Exit Sub
		Dim hhhu As Single
		Dim i As Short
		If Combo10.Items.Count <= 1 Then MsgBox("Не заданы нагрузки.", vbExclamation, "Нагрузки") : Exit Sub
		If PileGrid.Rows <= 1 Then i = MsgBox("Укажите марку ростверка.", vbExclamation, "Расчет") : Exit Sub
		
		If Combo9.Items.Count <> 0 And Combo9.SelectedIndex = - 1 And PileCapacityForm.Check9.Checked = True Then
			
			MsgBox("Выберите из списка скважину для присвоения текущему ростверку!", vbExclamation, "Скважины")
			Exit Sub
		End If
		If Combo11.Items.Count <> 0 And Combo11.SelectedIndex = - 1 And PileCapacityForm.Check9.Checked = True Then
			
			MsgBox("Выберите из списка класс бетона сваи для присвоения текущему ростверку!", vbExclamation, "Сваи")
			Exit Sub
		End If
		
		If Combo14.SelectedIndex = 5 And (Combo10.SelectedIndex = 2 Or Combo10.SelectedIndex = 3 Or Combo10.SelectedIndex = 6) Then
			
			MsgBox("Для фундамента оборудования выберите 1, 4 или 5 загружение, 2 и 3 загружения только для расчета амплитуды колебаний.", vbExclamation, "Сваи")
			Exit Sub
		End If
		
		If Combo10.Items.Count = 2 Then
			Call Command37_Click(Command37, New System.EventArgs())
		ElseIf Combo10.SelectedIndex <> 0 Then 
			Call Command37_Click(Command37, New System.EventArgs())
		End If
		
		' When Combo14 is 1 to 4 and iarm_sva is 0, the run stops if the free-placement pile table
		' Grid1 is shown. Otherwise it picks the lenta pictures: Image4 and Image2 when Text2(22)
		' is 0 or Combo14 is 1 or 2, and Image3 and Image1 in all other cases.
		If Combo14.SelectedIndex > 0 And Combo14.SelectedIndex < 5 And iarm_sva = 0 Then
			If Grid1.Visible = True Then
				MsgBox("Расчет армирования не предусмотрен с произвольной расстановкой свай. Отключите таблицу с координатами свай.", vbExclamation, "Армирования")
				Exit Sub
			End If
			If Val(Text2(22).Text) = 0 Or Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2 Then
				
				lenta.Image5.Image = lenta.Image4.Image
				lenta.Image6.Image = lenta.Image2.Image
				
			Else
				
				lenta.Image5.Image = lenta.Image3.Image
				lenta.Image6.Image = lenta.Image1.Image
			End If
			
			' WrIndex 9 or 26 skips the lenta dialog.
			If WrIndex = 9 Or WrIndex = 26 Then GoTo ssk
			ilenta = 0
			lenta.Show()
			Me.Enabled = False
			If WrIndex = 30 Then lenta.Timer1.Enabled = True
			' The form is disabled and messages keep running until lenta sets ilenta to a nonzero
			' value. A value of 1 goes on to the calculation, and any other value exits.
			Do While ilenta = 0
				System.Windows.Forms.Application.DoEvents()
			Loop 
			If ilenta = 1 Then GoTo ssk
			Exit Sub
		End If
		
ssk: 
		If Combo10.SelectedIndex <> 0 And Combo10.Items.Count > 2 And WrIndex = 0 Then
			bindxx = True
			Call indxx()
		End If
		If CombinedModeItem.Checked = False Then Call minus_()
		If So1bFlag = False Then bindxx = False
		If iarm_sva = 0 Then
			Label46.Visible = False
			Label47.Visible = False
			Label48.Visible = False
			ikolswpop1x_ = 0
			ikolswpopx_ = 0
			ikolswpop1y_ = 0
			ikolswpopy_ = 0
			
			hhhu = 0
			_settlement = - 1
			nkarst_cilindr = - 1
			nos_hc = - 1
			nos_gzg0 = - 1
			nos_gzp = - 1
			_averageStress = - 1
			_tiltMomentX = - 1
			ncry = - 1
			ngug = - 1
			_maxStressX = - 1
			_maxStressY = - 1
			_bearingCheckCode = - 1
			nos_x = - 1
			nos_y = - 1
			nkios = 0
			nkion = 0
			nkiom = 0
			QValue = 0
			QaXValue = 0
			QaYValue = 0
			nkirn = 0
			nkifd = - 1
			info1 = 0
			info6 = 0
			info4 = 0
			info5 = 0
			info10 = 0
			NnZIndex = 0
			FduValue = - 1
			UValue = - 1
			QAltValue = 0
			nkirm = 0
			nkirr = 0
			MLeftValue = 0
			QLeftValue = 0
			nkipp = 0
			nkipps = 0
			nkipma = 0
			nkion = 0
			nkiom = 0
			QValue = 0
			MLeftValue = 0
			qkitro = 0
			qkitro1 = 0
			TpLeftValue = 0
			TkLeftValue = 0
			nkia_2b = - 1
			nkia_1b = - 1
			nkia_1a = - 1
			nkia_2a = - 1
			
		Else
			nkiarsvn = 0
			nkiarsvma = 0
			nkiarsvqb = 0
			nkiarsvqa = 0
			nkiarsvtrp = 0
			nkiarsvtrk = 0
		End If
		
		
		
		icheck = 1 'проверка расчета
		ityparm = 0
		SysText9 = SysText8
		iarm = 1 'армирование
		iproc = 3
		_stopRequested = 0
		ierror = 0
		ivibor_uuu = ivibor
		Call RunReinforcementCalculation()
		
		ivibor_uuu = -1
		iarm = 0 'армирование
		
		If ierror <> 1 And iarm_sva = 0 Then Call RefreshDisplay()
		
		Call MS1_RowColChange(PileGrid, New System.EventArgs())
		
		If ierror <> 1 And iarm_sva = 0 Then Call Command18_Click(Command18, New System.EventArgs())
		
		' When Text2(22) is 0, the four result text boxes are emptied after the run.
		If Val(Text2(22).Text) = 0 Then Text3.Text = "" : Text1(0).Text = "" : Text4.Text = "" : Text5.Text = ""
		
	End Sub
	
	
	
	
	Private Sub Command29_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command29.Click
		MsgBox("После успешной регистрации программы локальным ключом необходимо перезагрузить программу.", vbInformation, "Регистрация локальным ключом")
		S11SysText = SysText6
		' Keeps the first two and last two characters and reverses the characters between them.
		' For example, "12345678" becomes "12" & "6543" & "78", which is "12654378". The result
		' goes into both SysText6 and SysText5.
		Dim s As String = VB.Left(S11SysText, 2)
		Dim i As Short
		For i = Len(S11SysText) - 2 To 3 Step -1
			s = s & Mid(S11SysText, i, 1)
		Next 
		SysText6 = s & VB.Right(S11SysText, 2)
		SysText5 = s & VB.Right(S11SysText, 2)
		file_.Visible = False
		PsMenuItem.Visible = False
		OstMenuItem.Visible = False
		DopMenuItem.Visible = False
		m_svai.Visible = False
		HkhjdMenuItem.Visible = False
		FgbrMenuItem.Visible = False
		SkvvaaMenuItem.Visible = False
		shema.Visible = False
		m_podbor.Visible = False
		erfeh1.Visible = False
		dott = 30
		Timer10.Enabled = True
		Frame8.Visible = False
		HelpText.Visible = True
		
		SysText9 = SysText8
		Dim sh_1, deltaf As Double
		Dim s_3 As String
		Dim i_ As Short
		Dim s_1b As String
		Dim l As Short
		' SysText9 was just set equal to SysText8, so s_1b always comes from SysText6 here.
		If SysText9 = SysText8 Then s_1b = SysText6 Else s_1b = Text15.Text
		
		If s_1b = "" Then Exit Sub
		dsys3 = Val(VB.Left(s_1b,  1))
		dsys2 = Val(VB.Right(s_1b,  1))
		Call Timer2_Tick(Timer2, New System.EventArgs())
		dsys2 = Val(VB.Right(s_1b,  2))
		Call yyy()
		i_ = 0
		s_3 = ""
		' Each digit has its position index (0 to 9, then starting again at 0) subtracted from it,
		' and 10 is added if the result is negative. For example, "9021" becomes 9, 9, 0, 8, which
		' is "9908". dsys2 then takes the value of all characters after the first three.
		For l = 1 To Len(s_1b)
			If i_ > 9 Then i_ = 0
			deltaf = Val(Mid(s_1b,  l,  1))
			sh_1 = deltaf - i_
			If sh_1 < 0 Then sh_1 = sh_1 + 10
			s_3 = s_3 & Format(sh_1,  "0")
			i_ = i_ + 1
		Next l
		s_1b = s_3
		dsys2 = Val(VB.Right(s_1b,  Len(s_1b) - 3))
	End Sub
End Class
