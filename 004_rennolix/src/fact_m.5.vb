Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class fact_m
	Inherits System.Windows.Forms.Form

	' Строка ростверка ipris: высота/заглубление/длина из столбца 32 и смещения подколонника
	' (второе поле столбцов 42 и 43, м -> мм)
	Private Sub priss()
		Dim c, pcm As Short
		Dim sit, sx, sy As String
		_shareText = ""
		_zoneText = ""
		_dataLine = ""
		' The value in column 32 is split at each "/" into height, depth and length. Anything
		' after a third "/" is dropped, and missing parts stay empty. For example, "1.2/0.5/3.0"
		' gives "1.2", "0.5" and "3.0".
		pcm = 1
		For c = 1 To Len(sros(ipris, 32))
			sit = Mid(sros(ipris, 32), c, 1)
			If sit = "/" Then
				pcm = pcm + 1
			Else
				If pcm = 1 Then _shareText = _shareText & sit
				If pcm = 2 Then _zoneText = _zoneText & sit
				If pcm = 3 Then _dataLine = _dataLine & sit
			End If
		Next c
		sx = ""
		pcm = 1
		For c = 1 To Len(sros(ipris, 42))
			sit = Mid(sros(ipris, 42), c, 1)
			' Only the text between the first and second "/" is kept. For example, "0.2/0.35"
			' gives sx = "0.35".
			If sit = "/" Then pcm = pcm + 1 Else If pcm = 2 Then sx = sx & sit
		Next c
		sy = ""
		pcm = 1
		For c = 1 To Len(sros(ipris, 43))
			sit = Mid(sros(ipris, 43), c, 1)
			If sit = "/" Then pcm = pcm + 1 Else If pcm = 2 Then sy = sy & sit
		Next c
		' Val reads only a period as the decimal point and gives 0 for an empty string, so an
		' absent offset becomes 0 mm. For example, "0.35" gives 350.
		_isoX = Val(sx) * 1000
		isogsy = Val(sy) * 1000
	End Sub

	Private Sub fact_m_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
		' окно открывается таблицей фактических марок (режим 1), пересчет - при активации
		_colorIndex = 1
		IsActivated = False
		Label4.Text = "Выполнение вычислений: 0%"
	End Sub

	Private Sub fact_m_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Stopping the timer keeps a pending image copy from firing after the form is hidden.
		Timer1.Enabled = False
		' Настройки окна сохраняются в проекте, поэтому окно только скрывается (кроме выхода из
		' программы); при следующем показе таблица пересчитывается.
		IsActivated = False
		If Form1.Text18.Text <> "end" Then
			e.Cancel = True
			Me.Visible = False
			Form1.Activate()
		End If
	End Sub

	' Копирование изображения таблицы - после закрытия меню, чтобы оно не попало в картинку
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		Dim k As Short
		Timer1.Enabled = False
		' Any clipboard failure, on the first try or in the retries, ends at the error message.
		On Error GoTo ERR_
		My.Computer.Clipboard.Clear()
		My.Computer.Clipboard.SetImage(Grid1.Picture)
		k = 0
		' If the clipboard does not yet report an image, the copy is retried up to three more
		' times.
		Do While k < 3 And Not My.Computer.Clipboard.ContainsImage()
			My.Computer.Clipboard.SetImage(Grid1.Picture)
			k = k + 1
		Loop
		MsgBox("Таблица скопирована.", MsgBoxStyle.Information, "Таблица")
		Exit Sub
ERR_:
		MsgBox("Не удалось скопировать таблицу.", MsgBoxStyle.Exclamation, "Таблица")
	End Sub

	Private Sub m_copy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_copy.Click
		' копировать можно только заполненную таблицу
		m_copy_img.Enabled = Grid1.Rows > 1
		m_copy_txt.Enabled = Grid1.Rows > 1
	End Sub

	Private Sub m_copy_img_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_copy_img.Click
		Timer1.Enabled = True
	End Sub

	' Таблица как текст: столбцы через табуляцию, строки через перевод строки
	Private Sub m_copy_txt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_copy_txt.Click
		Dim r, c, ir, ic As Short
		Dim s As String = ""
		' Reading a cell means moving Row and Col, so the current cell is saved here and restored
		' after the loop.
		ir = Grid1.Row : ic = Grid1.Col
		For r = 0 To Grid1.Rows - 1
			Grid1.Row = r
			For c = 0 To Grid1.Cols - 1
				Grid1.Col = c
				s = s & Grid1.Text
				If c < Grid1.Cols - 1 Then s = s & vbTab
			Next c
			s = s & vbCrLf
		Next r
		Grid1.Row = ir : Grid1.Col = ic
		On Error GoTo ERR_
		My.Computer.Clipboard.Clear() : My.Computer.Clipboard.SetText(s)
		MsgBox("Таблица скопирована.", MsgBoxStyle.Information, "Таблица")
		Exit Sub
ERR_:
		MsgBox("Не удалось скопировать таблицу.", MsgBoxStyle.Exclamation, "Таблица")
	End Sub

	' Ведомость кустов: фактическая марка куста, количество кустов с ней на схеме (строки sh_f,
	' кроме "*", как в расчете расхода), свай в кусте, сечение сваи - текстом через табуляцию
	Private Sub m_ved_kust_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_ved_kust.Click
		Dim r, i, k, n, ks, id_sb As Short
		Dim s, mk As String
		' Each mark is wrapped in "|" so that "K1" does not match inside "|K10|". Every mark gets
		' only one line, taken from the first row that has it.
		Dim done As String = "|"
		If Form1.PileGrid.Rows <= 1 Then MsgBox("Нет ростверков.", MsgBoxStyle.Exclamation, "Ведомость кустов") : Exit Sub
		s = "Марка куста" & vbTab & "Кол-во, шт" & vbTab & "Свай в кусте" & vbTab & "Свая, м" & vbCrLf
		For r = 1 To Form1.PileGrid.Rows - 1
			' "!" is stripped, so "K1!" and "K1" count as one mark.
			mk = Replace(SfmTable(r, 2), "!", "")
			If mk = "" Or InStr(1, done, "|" & mk & "|") > 0 Then Continue For
			done = done & mk & "|"
			n = 0
			' The scheme grid's current row is saved because the count loop moves it; it is
			' restored after the count.
			id_sb = sh_f.MS1.Row
			For i = 1 To Form1.PileGrid.Rows - 1
				If Replace(SfmTable(i, 2), "!", "") <> mk Then Continue For
				' строки одного ростверка идут подряд, его размещения считаются один раз
				If i > 1 Then If sros(i, 1) = sros(i - 1, 1) Then Continue For
				For k = 1 To sh_f.MS1.Rows - 1
					sh_f.MS1.Row = k
					sh_f.MS1.Col = 0
					' A placement counts when column 0 of the scheme row holds the cap name and
					' column 1 is not "*".
					If sh_f.MS1.Text = sros(i, 1) Then
						sh_f.MS1.Col = 1
						If sh_f.MS1.Text <> "*" Then n = n + 1
					End If
				Next k
			Next i
			sh_f.MS1.Row = id_sb
			ks = 0
			' srosk(r, 1) holds the number of piles, and pile k uses columns 2k and 2k + 1. A pile
			' is skipped if either value ends with "-". For example, 3 piles with one "-" give ks
			' = 2.
			For k = 1 To Val(srosk(r, 1))
				If VB.Right(srosk(r, k * 2), 1) <> "-" And VB.Right(srosk(r, k * 2 + 1), 1) <> "-" Then ks = ks + 1
			Next k
			s = s & mk & vbTab & Format(n, "0") & vbTab & Format(ks, "0") & vbTab & Format(Val(sros(r, 7)), "0.0##") & vbCrLf
		Next r
		On Error GoTo ERR_
		My.Computer.Clipboard.Clear() : My.Computer.Clipboard.SetText(s)
		MsgBox("Таблица ведомости кустов скопирована.", MsgBoxStyle.Information, "Ведомость кустов")
		Exit Sub
ERR_:
		MsgBox("Не удалось скопировать таблицу.", MsgBoxStyle.Exclamation, "Ведомость кустов")
	End Sub

	Private Sub m_min_zadel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_min_zadel.Click
		Dim s As String
		' Val reads the leading number of the menu text, before " - ", as the default.
		s = InputBox("Задайте минимальную заделку сборной сваи в ростверк при жесткой заделке, мм:", "Заделка сваи", Format(Val(m_min_zadel.Text), "0"))
		' Отмена возвращает пустую строку
		If s = "" Or Val(s) <= 0 Then Exit Sub
		m_min_zadel.Text = Format(Val(s), "0") & " - Минимальная заделка сборной сваи в ростверк при жесткой заделке, мм"
	End Sub

	Private Sub m_min_zad_check_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_min_zad_check.Click
		' The click flips the tick itself.
		m_min_zad_check.Checked = Not m_min_zad_check.Checked
	End Sub

	Private Sub m_podl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_podl.Click
		Dim s As String
		s = InputBox("Задайте толщину подливки, мм:", "Подливка", Format(Val(m_podl.Text), "0"))
		If s = "" Or Val(s) < 0 Then Exit Sub
		m_podl.Text = Format(Val(s), "0") & " - Толщина подливки, мм"
	End Sub

	Private Sub m_podg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_podg.Click
		Dim s As String
		s = InputBox("Задайте толщину подготовки, мм:", "Подготовка", Format(Val(m_podg.Text), "0"))
		If s = "" Or Val(s) < 0 Then Exit Sub
		m_podg.Text = Format(Val(s), "0") & " - Толщина подготовки, мм"
	End Sub
End Class
