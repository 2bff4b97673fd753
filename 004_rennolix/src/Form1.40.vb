Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Switches a calculation option kept as the check mark of its menu item.
	''' </summary>
	Private Sub OptionItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chistizgib.Click, ererw.Click, m_contr_zadel.Click, m_contr_zasch.Click, m_moment_plita.Click, m_pr63.Click
		Dim it As ToolStripMenuItem = CType(eventSender, ToolStripMenuItem)
		it.Checked = Not it.Checked
	End Sub

	''' <summary>
	''' Control of the slab stiffness (m_jestk) and of Qx/Qx,ult + Qy/Qy,ult (m_q_sp63): the
	''' option menu carries the warning picture while either control is off, as MS1_RowColChange
	''' shows it for a cap.
	''' </summary>
	Private Sub m_jestk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_jestk.Click, m_q_sp63.Click
		Dim it As ToolStripMenuItem = CType(eventSender, ToolStripMenuItem)
		it.Checked = Not it.Checked
		If m_jestk.Checked Then m_jestk.Image = m_neviden1.Image Else m_jestk.Image = m_neviden.Image
		If m_jestk.Checked And m_q_sp63.Checked Then DopMenuItem.Image = Nothing Else DopMenuItem.Image = m_neviden.Image
	End Sub

	''' <summary>
	''' The karst items of the selection menu: the diameter of the karst area, the distance of the
	''' piles from it and the soil cylinder check are set in the karst form, and the option itself
	''' opens it when it is turned on, for the variants of the area; closing the form writes them
	''' back (the captions of m_karst_d and m_karst_r, b_karst_ch, skarst).
	''' </summary>
	Private Sub m_karst_d_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_karst_d.Click, m_karst_r.Click, m_karst_cil.Click, m_karst.Click
		If eventSender Is m_karst Then
			m_karst.Checked = Not m_karst.Checked
			If Not m_karst.Checked Then Exit Sub
		End If
		Me.Enabled = False
		karst.Show()
		karst.Activate()
	End Sub

	''' <summary>
	''' Number of backup copies kept when a project is saved (read by _of_3_Click from the caption).
	''' </summary>
	Private Sub rezrv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rezrv.Click
		Dim bg As String = Trim(InputBox("Задайте количество резервных копий при сохранении файлов с расчетом (0...9)", "Резервные копии"))
		If bg = "" Or Val(bg) < 0 Then Exit Sub
		bg = Format(Math.Min(Int(Val(bg)), 9), "0")
		rezrv.Text = bg & " - количество резервных копирований при сохранении файлов с расчетом (*.sv#)"
		If irezerv > Val(bg) Or irezerv < 1 Then irezerv = 1
	End Sub

	''' <summary>
	''' "Резервные копии": lists the copies .sv0 (first state of the day) to .sv9 of the open project
	''' with their dates; copies that do not exist are disabled.
	''' </summary>
	Private Sub m_save_rezerv_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_save_rezerv.DropDownOpening
		Dim items() As ToolStripMenuItem = {m_save_r0, m_save_r1, m_save_r2, m_save_r3, m_save_r4, m_save_r5, m_save_r6, m_save_r7, m_save_r8, m_save_r9}
		Dim i As Short
		Dim f As String
		For i = 0 To 9
			f = BackupName(i)
			If f <> "" And IO.File.Exists(f) Then
				items(i).Text = "Копия " & Format(i, "0") & " (" & IO.File.GetLastWriteTime(f).ToString("g") & ")"
				items(i).Enabled = True
			Else
				items(i).Text = "Копия " & Format(i, "0") & " (нет)"
				items(i).Enabled = False
			End If
		Next i
	End Sub

	Private Function BackupName(ByVal i As Short) As String
		If Len(_pendingFilter) <= 4 Or VB.Right(_pendingFilter, 1) = "$" Then Return ""
		Return VB.Left(_pendingFilter, Len(_pendingFilter) - 4) & ".sv" & Format(i, "0")
	End Function

	''' <summary>
	''' Opens a backup copy of the project in place of the project: it is read as the project is
	''' opened, and the next save writes the project file again.
	''' </summary>
	Private Sub m_save_r_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_save_r0.Click, m_save_r1.Click, m_save_r2.Click, m_save_r3.Click, m_save_r4.Click, m_save_r5.Click, m_save_r6.Click, m_save_r7.Click, m_save_r8.Click, m_save_r9.Click
		Dim items() As ToolStripMenuItem = {m_save_r0, m_save_r1, m_save_r2, m_save_r3, m_save_r4, m_save_r5, m_save_r6, m_save_r7, m_save_r8, m_save_r9}
		Dim i As Short = Array.IndexOf(items, eventSender)
		Dim f, s As String
		f = BackupName(i)
		If f = "" Or Not IO.File.Exists(f) Then
			MsgBox("Резервная копия не найдена.", MsgBoxStyle.Exclamation, "Резервные копии")
			Exit Sub
		End If
		If MsgBox("Загрузить резервную копию " & f & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Резервные копии") <> MsgBoxResult.Yes Then Exit Sub
		s = _pendingFilter
		FileCopy(f, stempdir_ & "backup.sv$")
		_pendingFilter = stempdir_ & "backup.sv$"
		_of_1_Click(OfFirstMenuItem, New System.EventArgs())
		_pendingFilter = s
	End Sub

	''' <summary>
	''' Registration by a local reply key: the key entry (Frame8) opens empty; the key is checked
	''' by the entry's own button.
	''' </summary>
	Private Sub m_kl_loc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_kl_loc.Click, m_kl_reg.Click
		Dim s As String = "локальный "
		If eventSender Is m_kl_reg Then s = "интернет-"
		If MsgBox("У вас есть ответный " & s & "ключ для регистрации ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Ключ") = MsgBoxResult.No Then Exit Sub
		Frame8.Visible = True
		Frame8.BringToFront()
		DvvValue = 0
		SysText5 = ""
		SysText6 = ""
		SysText66 = ""
		SysText7 = ""
		SysText8 = ""
		SysText9 = ""
		Text15.Focus()
	End Sub

	''' <summary>
	''' The folder with the key files (the program's work folder), in the system's file manager.
	''' </summary>
	Private Sub m_kl_dir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_kl_dir.Click, m_papka.Click
		OpenDocument(stempdir_, stempdir_)
	End Sub

	''' <summary>
	''' The common work folder of the programs.
	''' </summary>
	Private Sub m_papka1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_papka1.Click
		OpenDocument(stempdir_common, stempdir_common)
	End Sub

	''' <summary>
	''' State of the licence: the demonstration version while the key menu is shown, otherwise the
	''' date up to which the licence holds.
	''' </summary>
	Private Sub m_info_lic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_info_lic.Click
		If KeyMenuItem.Available Then
			MsgBox("Вы работаете с демонстрационной версией программы." & vbCrLf & "Размеры ростверка ограничены (не более 1.5 м).", MsgBoxStyle.Information, "Информация о лицензии")
		ElseIf b_licenz_napomin1 Then
			MsgBox("Лицензия действует до " & d_licenz_napomin.ToString("d"), MsgBoxStyle.Information, "Информация о лицензии")
		Else
			MsgBox("Программа зарегистрирована.", MsgBoxStyle.Information, "Информация о лицензии")
		End If
	End Sub

	''' <summary>
	''' Proxy server for the update check: address, port, user and password; they are kept in the
	''' work folder, each coded by Module1.proxy_to_code, and read back at start by LoadProxy.
	''' An empty address switches the proxy off.
	''' </summary>
	Private Sub m_proxy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_proxy.Click
		Dim s As String
		s = InputBox("Адрес прокси-сервера (пусто - без прокси)", "Настройки прокси-сервера", IIf(b_proxy, s_proxy_adress, ""))
		If Trim(s) = "" Then
			b_proxy = False
		Else
			s_proxy_adress = Trim(s)
			s_proxy_port = Trim(InputBox("Порт прокси-сервера", "Настройки прокси-сервера", s_proxy_port))
			s_proxy_logo = InputBox("Имя пользователя", "Настройки прокси-сервера", s_proxy_logo)
			s_proxy_pass = InputBox("Пароль", "Настройки прокси-сервера", s_proxy_pass)
			b_proxy = True
		End If
		On Error GoTo 1
		FileOpen(1, stempdir_ & "proxy.sys", OpenMode.Output)
		WriteLine(1, b_proxy)
		WriteLine(1, proxy_to_code(s_proxy_adress))
		WriteLine(1, proxy_to_code(s_proxy_port))
		WriteLine(1, proxy_to_code(s_proxy_logo))
		WriteLine(1, proxy_to_code(s_proxy_pass))
		FileClose(1)
		Exit Sub
1:
		FileClose(1)
		MsgBox("Ошибка записи настроек прокси-сервера.", MsgBoxStyle.Critical, "Настройки прокси-сервера")
	End Sub

	Private Sub LoadProxy()
		Dim s As String = ""
		If Not IO.File.Exists(stempdir_ & "proxy.sys") Then Exit Sub
		On Error GoTo 1
		FileOpen(1, stempdir_ & "proxy.sys", OpenMode.Input)
		Input(1, b_proxy)
		Input(1, s) : s_proxy_adress = proxy_out_code(s)
		Input(1, s) : s_proxy_port = proxy_out_code(s)
		Input(1, s) : s_proxy_logo = proxy_out_code(s)
		Input(1, s) : s_proxy_pass = proxy_out_code(s)
1:
		FileClose(1)
	End Sub

	''' <summary>
	''' Users' chat: the program's site, opened by the system's browser.
	''' </summary>
	Private Sub m_telegram_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_telegram.Click
		OpenDocument("http://pile-design.example", stempdir)
	End Sub

	''' <summary>
	''' Colour scheme of the main window: switches between the system colours and the light one;
	''' the choice is written at exit (fnd_sys.sys) and read at start.
	''' </summary>
	Private Sub m_color_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_color.Click
		b_color_inetrface = Not b_color_inetrface
		Call ApplyColorScheme()
	End Sub

	Private Sub ApplyColorScheme()
		Dim c As Color
		If b_color_inetrface Then c = Color.FromArgb(226, 235, 245) Else c = SystemColors.Control
		Me.BackColor = c
		For Each ctl As Control In Me.Controls
			If TypeOf ctl Is GroupBox Or TypeOf ctl Is Panel Then ctl.BackColor = c
		Next
		m_color.Checked = b_color_inetrface
	End Sub

	''' <summary>
	''' Astra Linux: the exchange with the calculation modules goes by files and the clipboard
	''' instead of windows (the item checks itself); the choice is kept for the next start.
	''' </summary>
	Private Sub m_astra_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_astra.Click
		On Error Resume Next
		FileOpen(1, stempdir_ & "astra.sys", OpenMode.Output)
		WriteLine(1, m_astra.Checked)
		FileClose(1)
	End Sub

	''' <summary>
	''' Number of pile tests: the test table gets its columns and the window opens.
	''' </summary>
	Private Sub m_ispitan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_ispitan.Click
		If PileGrid.Rows <= 1 Then MsgBox("Не заданы ростверки.", MsgBoxStyle.Exclamation, "Испытания свай") : Exit Sub
		If ispitan.dgv1.ColumnCount = 0 Then ConfigureTestGrid()
		b_open_ispit = True
		Me.Enabled = False
		ispitan.Show()
		ispitan.Activate()
	End Sub

	''' <summary>
	''' Installs the Revit plug-in (Module1.plaginrevit).
	''' </summary>
	Private Sub m_torev19_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_torev19.Click
		Call plaginrevit()
	End Sub

	''' <summary>
	''' "Таблица": the utilisation coefficients of all caps in koef_table. The first pass (i_kf = 1)
	''' builds the columns, then every cap is loaded and its row written (i_kf = 2).
	''' </summary>
	Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
		Dim r, k As Short
		If PileGrid.Rows <= 1 Then MsgBox("Укажите марку ростверка.", 48, "Расчет") : Exit Sub
		k = PileGrid.Row
		koef_table.chlb1.Items.Clear()
		koef_table.dgv1.Columns.Clear()
		koef_table.dgv1.Columns.Add("k1", "Ростверк")
		i_kf = 1
		P2_Click(PlotBox, New System.EventArgs())
		koef_table.dgv1.RowCount = PileGrid.Rows - 1 + IIf(koef_table.dgv1.AllowUserToAddRows, 1, 0)
		i_kf = 2
		PileGrid.Col = 1
		For r = 1 To PileGrid.Rows - 1
			PileGrid.Row = r
			koef_table.dgv1.Item(0, r - 1).Value = PileGrid.Text
			P2_Click(PlotBox, New System.EventArgs())
		Next r
		i_kf = 0
		PileGrid.Row = k
		Me.Enabled = False
		koef_table.Show()
	End Sub

	''' <summary>
	''' "Результаты испытаний": which values of the current cap come from pile tests (sros 155,
	''' read by ispyitan): R, N, Q, M (1 from tests), whether they are permissible loads (1) or
	''' bearing capacities, and whether the tests were static (1) or dynamic.
	''' </summary>
	Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button3.Click
		Dim s As String
		Dim i As Short
		If PileGrid.Rows <= 1 Then MsgBox("Укажите марку ростверка.", 48, "Испытания") : Exit Sub
		s = VB.Left(sros(PileGrid.Row, 155) & "000001", 6)
		s = InputBox("Результаты испытаний (6 знаков 0/1): R, N, Q, M по испытаниям; значения - допустимые нагрузки; испытания статические." & vbCrLf & "Значения R/Q/N/M задаются в поле несущей способности.", "Результаты испытаний", s)
		If s = "" Then Exit Sub
		If Len(s) <> 6 Then GoTo bad
		For i = 1 To 6
			If Mid(s, i, 1) <> "0" And Mid(s, i, 1) <> "1" Then GoTo bad
		Next i
		sros(PileGrid.Row, 155) = s
		Exit Sub
bad:
		MsgBox("Задайте шесть знаков 0 или 1.", MsgBoxStyle.Exclamation, "Результаты испытаний")
	End Sub

	''' <summary>
	''' Drawing of the current cap in the drawing constructor (MainForm2): the project's marks go
	''' there by fact_m's marks and export (the numbers asked there), and the current cap's mark is selected.
	''' </summary>
	Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
		If PileGrid.Rows <= 1 Then MsgBox("Укажите марку ростверка.", 48, "Расчет") : Exit Sub
		fact_m.Command1_Click(fact_m.Command1, New System.EventArgs())
		fact_m.m_exp_Click(fact_m.m_exp, New System.EventArgs())
		If Not MainForm2.Visible Then Exit Sub
		If MainForm2.Combo1.FindStringExact(SfmTable(PileGrid.Row, 1)) >= 0 Then MainForm2.Combo1.SelectedIndex = MainForm2.Combo1.FindStringExact(SfmTable(PileGrid.Row, 1))
		MainForm2.Activate()
	End Sub

	''' <summary>
	''' "Редактор": the text of the results (pile frame) or of the slab report (report frame) in the
	''' report window, where it can be edited and saved.
	''' </summary>
	Private Sub Command48_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command48.Click, _Command48_2.Click
		If eventSender Is _Command48_2 Then
			Form3.RichTextBox1.Text = ReportBox.Text
		Else
			Form3.RichTextBox1.Text = HelpText.Text
		End If
		Form3.Frame1.Text = "Отчет"
		' The window's title names the saved project's report as the report of the run does.
		If LCase(Strings.Right(Me.Text, 5)) = "sva )" Then Form3.Text = Strings.Left(Me.Text, Len(Me.Text) - 5) + "rtf )" Else Form3.Text = "Отчет"
		Form3.Show()
		Form3.Activate()
	End Sub

	''' <summary>
	''' "Подбор куста": the smallest regular pile group of the current cap that passes the cluster
	''' check. Pile counts from 1 upward (2 only with m_podbor1(6)) and the row counts that divide
	''' them are tried in turn, up to the limits of the selection menu (piles, rows, sides X and
	''' Y); the piles stand three sizes apart with the cap's edge distances. The first group
	''' without a failed check stays in the fields; without one the previous fields come back.
	''' </summary>
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		If PileGrid.Rows <= 1 Then MsgBox("Укажите марку ростверка.", MsgBoxStyle.Exclamation, "Подбор куста") : Exit Sub
		If Grid1.Visible Then MsgBox("Подбор куста выполняется без таблицы с координатами свай.", MsgBoxStyle.Exclamation, "Подбор куста") : Exit Sub
		If Not PodborKust(True) Then MsgBox("Куст в заданных пределах подбора не найден.", MsgBoxStyle.Exclamation, "Подбор куста")
	End Sub

	''' <summary>
	''' "Подбор куста (авт.)": the selection over all loads ("Все" in Combo10).
	''' </summary>
	Private Sub Command47_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command47.Click
		Dim iv As Short = Combo10.SelectedIndex
		If PileGrid.Rows <= 1 Then MsgBox("Укажите марку ростверка.", MsgBoxStyle.Exclamation, "Подбор куста") : Exit Sub
		If Grid1.Visible Then MsgBox("Подбор куста выполняется без таблицы с координатами свай.", MsgBoxStyle.Exclamation, "Подбор куста") : Exit Sub
		If Combo10.Items.Count > 0 Then Combo10.SelectedIndex = 0
		If Not PodborKust(True) Then MsgBox("Куст в заданных пределах подбора не найден.", MsgBoxStyle.Exclamation, "Подбор куста")
		If iv >= 0 And iv < Combo10.Items.Count Then Combo10.SelectedIndex = iv
	End Sub

	''' <summary>
	''' "Подбор всех кустов": the selection over all loads for every cap of the list in turn; the
	''' caps without a group are named at the end.
	''' </summary>
	Private Sub Command46_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command46.Click
		Dim r, k As Short
		Dim failed As String = ""
		' Only "Подбор всех кустов" (index 1); "Расчет всех марок" (index 0) is not the selection.
		If Command46.GetIndex(eventSender) <> 1 Then Exit Sub
		If PileGrid.Rows <= 1 Then MsgBox("Не заданы ростверки.", MsgBoxStyle.Exclamation, "Подбор куста") : Exit Sub
		k = PileGrid.Row
		_stopRequested = 0
		' "СТОП РАСЧЕТ" stands in the menu while the caps are gone through.
		locking()
		For r = 1 To PileGrid.Rows - 1
			PileGrid.Row = r
			If Grid1.Visible = False Then
				If Combo10.Items.Count > 0 Then Combo10.SelectedIndex = 0
				If Not PodborKust(False) Then failed = failed & " " & sros(r, 1)
			End If
			Application.DoEvents()
			If _stopRequested = 1 Then Exit For
		Next r
		unlocking()
		PileGrid.Row = k
		If failed <> "" Then MsgBox("Не подобран куст для ростверков:" & failed, MsgBoxStyle.Exclamation, "Подбор куста")
	End Sub

	Private Function PodborKust(ByVal ask As Boolean) As Boolean
		Dim n, r, nmax, rmax, nx As Short
		Dim d, sp, ex, ey, x, y, xmax, ymax As Single
		Dim sv(5) As String
		d = Val(Text2(3).Text)
		If d <= 0 Then MsgBox("Задайте размер сечения сваи !", MsgBoxStyle.Critical, "Подбор куста") : Return False
		nmax = Val(m_podbor1(1).Text) : If nmax < 1 Then nmax = 30
		xmax = Val(m_podbor1(2).Text) : If xmax <= 0 Then xmax = 100
		ymax = Val(m_podbor1(3).Text) : If ymax <= 0 Then ymax = 100
		rmax = Val(m_podbor1(4).Text) : If rmax < 1 Then rmax = 10
		ex = Val(Text2(12).Text) : If ex < d / 2 Then ex = d
		ey = Val(Text2(11).Text) : If ey < d / 2 Then ey = d
		sp = 3 * d
		sv(0) = Text2(0).Text : sv(1) = Text2(4).Text : sv(2) = Text2(6).Text
		sv(3) = Text2(5).Text : sv(4) = Text2(12).Text : sv(5) = Text2(11).Text
		_stopRequested = 0
		If ask Then locking()
		For n = 1 To nmax
			If n = 2 And m_podbor1(6).Checked = False Then GoTo nextN
			For r = 1 To Math.Min(rmax, n)
				nx = Int((n + r - 1) / r)
				If nx * r <> n Then GoTo nextR
				x = 2 * ex + (nx - 1) * sp
				y = 2 * ey + (r - 1) * sp
				If x > xmax + 0.0001 Or y > ymax + 0.0001 Then GoTo nextR
				Text2(0).Text = Format(n, "0") : Text2(4).Text = Format(r, "0")
				Text2(6).Text = Replace(Format(x, "0.0##"), ",", ".") : Text2(5).Text = Replace(Format(y, "0.0##"), ",", ".")
				Text2(12).Text = Replace(Format(ex, "0.0##"), ",", ".") : Text2(11).Text = Replace(Format(ey, "0.0##"), ",", ".")
				' The demonstration limits of the fields may cut the sides; such a group is not kept.
				If Math.Abs(Val(Text2(6).Text) - x) > 0.0001 Or Math.Abs(Val(Text2(5).Text) - y) > 0.0001 Then GoTo nextR
				ierror = 0
				HelpText.BackColor = Color.White
				icheck = 1
				Call RunCluster(1, 0)
				If ierror <> 1 And HelpText.BackColor <> Color.Red Then Call RunCluster(-1, 0)
				icheck = 0
				If ierror <> 1 And HelpText.BackColor <> Color.Red Then
					If ask Then unlocking()
					' The pile loads of the group found are shown in kust.
					If ask Then Call RunCluster(1, 1)
					If ask Then MsgBox("Подобран куст: " & Format(n, "0") & " свай в " & Format(r, "0") & " ряд(а), ростверк " & Text2(6).Text & " x " & Text2(5).Text & " м.", MsgBoxStyle.Information, "Подбор куста")
					Return True
				End If
				Application.DoEvents()
				If _stopRequested = 1 Then GoTo done
nextR:
			Next r
nextN:
		Next n
done:
		If ask Then unlocking()
		Text2(0).Text = sv(0) : Text2(4).Text = sv(1) : Text2(6).Text = sv(2)
		Text2(5).Text = sv(3) : Text2(12).Text = sv(4) : Text2(11).Text = sv(5)
		Return False
	End Function
End Class
