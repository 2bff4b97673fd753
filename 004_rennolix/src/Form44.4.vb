' Keeps a list of sounding points in Combo9, with StzTable as a 1-based parallel table, and loads
' one point's settings and grids from a text data file. Deletion is refused while any pile cap row
' in sros has the point in column 135. fundu rebuilds GridFour from those linked rows, and priss
' splits column 32 of each row into parts. m_of_Click branches on the shared _dropDownState flag,
' and the add and delete handlers set that flag around their calls to m_sf_Click and then reset it
' to 0.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class Form44
	Inherits System.Windows.Forms.Form

	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		MsgBox("При включенной настройке при расчете (подборе) свайного куста программа производит расчет несущей способности сваи по грунту по точкам зондирования. Куст подбирается с учетом выполненных расчетов и проверок.", MsgBoxStyle.Information, "Параметры расчета")
	End Sub
	
	''' <summary>
	''' Removes the selected point only if at least two points exist, no pile cap row references it,
	''' and the user confirms.
	''' </summary>
	Private Sub Command32_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command32.Click
		Dim ik, i As Short
		Dim ksf As Short
		If Combo9.Items.Count = 0 Then
			MsgBox("Не задано ни одной точки зондирования.", MsgBoxStyle.Exclamation, "Зондирование")
			Exit Sub
		End If
		If Combo9.Items.Count = 1 Then
			MsgBox("В списке всего одна точка.", MsgBoxStyle.Exclamation, "Зондирование")
			Exit Sub
		End If
		ksf = Form1.PileGrid.Rows - 1
		' ksf is at least 1, so row 1 is checked even when PileGrid has only its header.
		If Form1.PileGrid.Rows = 1 Or ksf < 1 Then ksf = 1
		' The match ignores case through LCase. On a hit, the message names the cap from sros(ik,
		' 1), and fundu refreshes GridFour before the handler exits.
		For ik = 1 To ksf
			If LCase(Combo9.Text) = LCase(sros(ik, 135)) Then
				MsgBox("Точка зондирования " & Combo9.Text & " привязана к ростверку " & sros(ik, 1) & ". Удаление невозможно. ", MsgBoxStyle.Critical, "Удаление точки")
				fundu()
				Exit Sub
			End If
		Next ik
		ik = MsgBox("Удалить текущую точку из списка ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Удаление")
		' MsgBox returns 7 when the user answers No.
		If ik = 7 Then Exit Sub
		' State 2 is active only during this m_sf_Click call and is cleared before the list is
		' changed.
		_dropDownState = 2
		m_sf_Click(SaveMenuItem, New System.EventArgs())
		_dropDownState = 0
		' ik now serves as a flag: from the matching entry onward, each StzTable row takes the
		' next row's values. With 4 points and the 2nd removed, rows 2 and 3 receive rows 3 and 4,
		' and row 4 keeps its old contents. The loop stops at Count - 1, so i + 1 stays inside the
		' list.
		ik = 0
		For i = 1 To Combo9.Items.Count - 1
			If StzTable(i, 1) = Combo9.Text Then
				ik = 1
			End If
			If ik = 1 Then
				StzTable(i, 1) = StzTable(i + 1, 1)
				StzTable(i, 2) = StzTable(i + 1, 2)
			End If
		Next i
        Combo9.Items.RemoveAt(Combo9.SelectedIndex)
        ' At least one item remains, because a point can only be deleted when two or more exist.
        Combo9.SelectedIndex = 0
	End Sub
	''' <summary>
	''' Stripes GridFour data rows across columns 0–4, alternating between white and a second colour
	''' and starting with white on row 1. CellBackColor acts on the current cell, so the caller's
	''' Row and Col are saved first and restored at the end.
	''' </summary>
	Private Sub ms_color1()
		Dim ist As Short
		Dim j, i, ik, ix, iy As Short
		Dim iRow, iCol As Short
		iRow = GridFour.Row
		iCol = GridFour.Col
		ist = 0
		For i = 1 To GridFour.Rows - 1
			GridFour.Row = i
			For j = 0 To 4
				GridFour.Col = j
				If ist = 0 Then
					GridFour.CellBackColor = System.Drawing.Color.White
				Else
					GridFour.CellBackColor = System.Drawing.ColorTranslator.FromOle(9100008)
				End If
				If GridFour.Row = ik Then GridFour.CellBackColor = System.Drawing.ColorTranslator.FromOle(12632256)
			Next j
			If ist = 0 Then
				ist = 1
			Else
				ist = 0
			End If
		Next i
		GridFour.Row = iRow
		GridFour.Col = iCol
	End Sub
    ''' <summary>
    ''' Clears GridFour down to its header row. It then adds one row for each pile cap whose column
    ''' 135 matches the current point, ignoring case, showing the cap name, the three parts of
    ''' column 32 and column 5.
    ''' </summary>
    Private Sub fundu()
        Dim i, iy, ix As Short
        Dim ir, ic As Short
        ir = GridFour.Row
        ic = GridFour.Col
        GridFour.Rows = 1
        If Combo9.Items.Count = 0 Then Exit Sub
        For i = 1 To Form1.PileGrid.Rows - 1
            If LCase(Combo9.Text) = LCase(sros(i, 135)) Then
                GridFour.Rows = GridFour.Rows + 1
                GridFour.Row = GridFour.Rows - 1
                GridFour.Col = 0
                GridFour.Text = sros(i, 1)
                GridFour.Col = 1
                ' ipris is the shared input that priss reads. priss writes its results to
                ' _depthText, _diameterText and _downloadLink, which are copied into columns 1, 2
                ' and 4.
                ipris = i
                priss()
                GridFour.Text = _depthText
                GridFour.Col = 2
                GridFour.Text = _diameterText
                GridFour.Col = 3
                GridFour.Text = sros(i, 5)
                GridFour.Col = 4
                GridFour.Text = _downloadLink
            End If
        Next i
        ' The previous row is restored only if it still exists after the rebuild. For example, row
        ' 3 is restored only when there are at least 4 rows.
        If GridFour.Rows >= ir + 1 Then GridFour.Row = ir
        GridFour.Col = ic
        ix = GridFour.Row
        ms_color1()
    End Sub
    ''' <summary>
    ''' Splits sros(ipris, 32) on "/" into up to three parts. For example, "12/0.4/x" gives "12",
    ''' "0.4" and "x". Text after a third slash is dropped, and any missing parts stay empty.
    ''' </summary>
    Private Sub priss()
        Dim s, s2, s3, pri As String
        Dim i1, i, is1 As Short
        pri = ""
        s2 = ""
        s3 = ""
        is1 = 1
        For i1 = 1 To Len(sros(ipris, 32))
            s = Mid(sros(ipris, 32), i1, 1)
            If s = "/" Then
                is1 = is1 + 1
            Else
                If is1 = 1 Then
                    pri = pri & s
                End If
                If is1 = 2 Then
                    s2 = s2 & s
                End If
                If is1 = 3 Then
                    s3 = s3 & s
                End If
            End If
        Next i1
        _depthText = pri
        _diameterText = s2
        _downloadLink = s3
    End Sub

	''' <summary>
	''' Adds a named point. An empty answer exits, and a Cancel also returns "". Duplicate names are
	''' rejected without regard to case, and the list is capped at 1000 entries.
	''' </summary>
	Private Sub Command33_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command33.Click
		Dim i As Short
		Dim sss As String
		sss = InputBox("Задайте номер (имя) точки зондирования:", "Список точек")
		If sss = "" Then Exit Sub
		For i = 0 To Combo9.Items.Count - 1
			If LCase(sss) = LCase(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo9, i)) Then
				MsgBox("Точка с таким номером (именем) уже есть.", MsgBoxStyle.Exclamation, "Точки зондирования")
				Exit Sub
			End If
		Next i
		If Combo9.Items.Count = 1000 Then
			MsgBox("Исчерпан лимит (1000 точек).", MsgBoxStyle.Exclamation, "Точки зондирования")
			Exit Sub
		End If
		' With existing points, m_sf_Click runs under state 1 before the new name is added. For an
		' empty list, state 5 is set and Cmb9Index is set to 1 instead.
		_dropDownState = 1
		If Combo9.Items.Count <> 0 Then m_sf_Click(SaveMenuItem, New System.EventArgs())
		If Combo9.Items.Count = 0 Then
            _dropDownState = 5
            Cmb9Index = 1
		End If
		Combo9.Items.Add(sss)
		' The new row's index equals the new Count, so StzTable row n matches Combo9 index n - 1.
		' Column 2 is taken from Text1(3).
		StzTable(Combo9.Items.Count, 1) = sss
		StzTable(Combo9.Items.Count, 2) = Text1.Item(3).Text
		' The new item is selected by searching for its name. m_sf_Click then runs again while
		' state 1 or 5 is still set.
		For i = 0 To Combo9.Items.Count - 1
			If LCase(sss) = LCase(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo9, i)) Then
				Combo9.SelectedIndex = i
				Exit For
			End If
		Next i
		m_sf_Click(SaveMenuItem, New System.EventArgs())
		_dropDownState = 0
	End Sub
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		MsgBox("Укажите отметку поверхности, с которой производилось зондирование.", MsgBoxStyle.Information, "Параметры расчета")
	End Sub
	
	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
		MsgBox("При включенной настройке при расчете свайного куста выполнять расчет по несущей способности сваи по грунту по точкам зондирования в основном окне программы заглубление сваи от поверхности определяется автоматически.", MsgBoxStyle.Information, "Параметры расчета")
	End Sub
	
	Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
		MsgBox("При включенной настройке при расчете свайного куста выполнять расчет по несущей способности сваи по грунту по точкам зондирования и по грунту (по скважинам) в основном окне программы коэффициент keq вычисляется автоматически при расчете свайного куста.", MsgBoxStyle.Information, "Параметры расчета")
	End Sub
	
	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
		MsgBox("При включенной настройке при расчете свайного куста выполнять расчет по несущей способности сваи по грунту по точкам зондирования в основном окне программы размер сечения сваи определяется автоматически.", MsgBoxStyle.Information, "Параметры расчета")
	End Sub
	
	Private Sub Command8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command8.Click
		MsgBox("При включенной настройке при расчете свайного куста выполнять расчет по несущей способности сваи по грунту по точкам зондирования в основном окне программы отметка верха сваи определяется автоматически.", MsgBoxStyle.Information, "Параметры расчета")
	End Sub
	
	
    Private Sub Form44_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' IsActivated is set at the end, so the load and refresh below run only while it is
        ' still false.
        If IsActivated Then Exit Sub
        If load_f Then Exit Sub
        ' Cmb9Index 0 means the list has not been loaded yet. State 4 makes m_of_Click read the
        ' names from the working file without showing a dialog.
        If Cmb9Index = 0 Then
            _dropDownState = 4
            m_of_Click(OpenMenuItem, New System.EventArgs())
            Cmb9Index = 1
        End If
        fundu()
		IsActivated = True
    End Sub
	
	''' <summary>
	''' Inserts an empty row at the current GridOne row. Nothing happens when the grid has only 2
	''' rows or the current row is the last one.
	''' </summary>
	Private Sub Image9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image9.Click
		Dim sk, ik, iz1, iz2 As Short
		Dim sss As String
		If GridOne.Rows = 2 Or GridOne.Row = GridOne.Rows - 1 Then Exit Sub
		GridOne.Col = 0
		ik = MsgBox("Вставить строку ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Таблица")
		If ik = 7 Then Exit Sub
		' For a 3-column grid, List1 is kept in step with the grid, with item index equal to grid
		' row minus 1. A blank item is appended, items from Row - 1 onward move down one place,
		' and item Row - 1 is cleared.
		If GridOne.Cols = 3 Then
			List1.Items.Add(" ")
			iz1 = List1.Items.Count - 1
			iz2 = GridOne.Row - 1
			For ik = iz1 To iz2 + 1 Step -1
				Microsoft.VisualBasic.Compatibility.VB6.SetItemString(List1, ik, Microsoft.VisualBasic.Compatibility.VB6.GetItemString(List1, ik - 1))
			Next ik
			Microsoft.VisualBasic.Compatibility.VB6.SetItemString(List1, iz2, "")
		End If
		sk = GridOne.Row
		GridOne.Rows = GridOne.Rows + 1
		' Rows are copied from the bottom up, so each row is read before it is overwritten. For
		' example, when Rows grows from 5 to 6 with sk = 2, the copies are 5←4, 4←3 and 3←2.
		For ik = GridOne.Rows - 1 To sk + 1 Step -1
			For iz1 = 0 To GridOne.Cols - 1
				GridOne.Col = iz1
				GridOne.Row = ik - 1
				sss = GridOne.Text
				GridOne.Row = ik
				GridOne.Text = sss
			Next iz1
		Next ik
		GridOne.Row = sk
		GridOne.Col = 1
		GridOne.Text = ""
		GridOne.Col = 2
		GridOne.Text = ""
		GridOne.Col = 0
		GridOne.Text = ""
		' The fourth cell is cleared only when that column exists.
		If GridOne.Cols = 4 Then
			GridOne.Row = sk
			GridOne.Col = 3
			GridOne.Text = ""
		End If
		ms_color()
	End Sub
	
	''' <summary>
	''' Deletes the current GridOne row by moving later rows up one place and then dropping the last
	''' row. It uses the same 2-row and last-row limits as the insert handler.
	''' </summary>
	Private Sub Label4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label4.Click
		Dim ik, iz1, iz2, sk, ki As Short
		Dim iBack As Integer
		Dim sss As String
		If GridOne.Rows = 2 Or GridOne.Row = GridOne.Rows - 1 Then Exit Sub
		iz1 = MsgBox("Удалить текущую строку ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Удаление")
		If iz1 = 7 Then Exit Sub
		' The List1 item is removed only when the list holds exactly one item per data row.
		If GridOne.Cols = 3 And List1.Items.Count = GridOne.Rows - 1 Then List1.Items.RemoveAt(GridOne.Row - 1)
		sk = GridOne.Row
		For ik = sk To GridOne.Rows - 2
			For iz1 = 0 To GridOne.Cols - 1
				GridOne.Col = iz1
				GridOne.Row = ik + 1
				sss = GridOne.Text
				GridOne.Row = ik
				GridOne.Text = sss
				' For column 13, the background colour is copied up along with the text.
				If iz1 = 13 Then
					GridOne.Row = ik + 1
					iBack = ColorTranslator.ToOle(GridOne.CellBackColor)
					GridOne.Row = ik
					GridOne.CellBackColor = ColorTranslator.FromOle(iBack)
				End If
			Next iz1
		Next ik
		GridOne.Row = GridOne.Rows - 2
		GridOne.Col = 0
		GridOne.Text = ""
		GridOne.Col = 1
		GridOne.Text = ""
		' Shrinking Rows discards the last row, and the cursor then returns to the deleted row's
		' position.
		GridOne.Rows = GridOne.Rows - 1
		GridOne.Row = sk
	End Sub
	
	''' <summary>
	''' Error handler 248 covers the dialog section, and any error there ends the method. Only state
	''' 0 shows the open dialog and sets the file name and window title.
	''' </summary>
	Public Sub m_of_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OpenMenuItem.Click
		Dim k2, kod1, k1 As Short
		Dim ss As String
		Dim stjj As String
		Dim i1, k11 As Short
		Dim k12 As Short
		Dim is5 As Object
		On Error GoTo 248
		If _dropDownState = 0 Then
			Form1.getfileOpen.Title = "Открытие файла"
			Form1.getfileSave.Title = "Открытие файла"
			Form1.getfileOpen.Filter = "Фаилы (*.sta)|*.sta"
			Form1.getfileSave.Filter = "Фаилы (*.sta)|*.sta"
			
			If Form1.getfileOpen.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
				Exit Sub
			End If
			Form1.getfileSave.FileName = Form1.getfileOpen.FileName
			Sf44String = Form1.getfileOpen.FileName
			If Sf44String = "" Then Exit Sub
			Me.Text = "ZENMETRO - " & "зондирование (" & Sf44String & ")"
		End If
		On Error GoTo 0
		' From here on, errors jump to label 1.
		On Error GoTo 1
		Dim i, j, k, k7 As Short
		Dim ks As String
		Dim ik2, ik3 As Short
		' States 0, 3 and 4 all read the working copy zond_sys.dat in stempdir_. State 0 first
		' copies the chosen file over it.
		If _dropDownState = 3 Or _dropDownState = 0 Or _dropDownState = 4 Then
			ks = stempdir_
			If _dropDownState = 0 Then
				FileCopy(Sf44String, ks & "zond_sys.dat")
				Cmb9Index = 1
			End If
			FileOpen(1, ks & "zond_sys.dat", OpenMode.Input)
			' State 4 is turned into 0 with ik3 = 1. The names are reloaded into Combo9, but
			' StzTable is left unchanged and the message assigning the first point to every cap is
			' skipped.
			If _dropDownState = 4 Then _dropDownState = 0 : ik3 = 1 Else ik3 = 0
678:        Input(1, k12)
			If _dropDownState = 0 Then Combo9.Items.Clear()
			For i1 = 1 To k12
				Input(1, is5)
				If _dropDownState = 0 Then Combo9.Items.Add(is5)
				If _dropDownState = 0 And ik3 <> 1 Then StzTable(Combo9.Items.Count, 1) = is5
				' In state 3, reaching the record whose name equals the selected point jumps to
				' label 24 to read its fields.
				If is5 = Combo9.Text And _dropDownState = 3 Then GoTo 24
6:              Input(1, is5)
				' A "metka" token is followed by a value, which goes into StzTable column 2 only
				' when a newly chosen file is loaded.
				If is5 = "metka" Then ik2 = 1 Else ik2 = 0
				If ik2 = 1 And ik3 <> 1 And _dropDownState = 0 Then
					Input(1, is5)
					StzTable(Combo9.Items.Count, 2) = is5
				End If
				If is5 = "stop" Then GoTo 342
				GoTo 6
342:        Next i1
			If k1 = 3 Then
				MsgBox("Ошибка в базе данных, не найдена выбранная точка зондирования!", MsgBoxStyle.Critical, "Ошибка базы данных")
				FileClose(1)
				On Error GoTo 0
				Exit Sub
			End If
		End If
		FileClose(1)
		On Error GoTo 0
        Combo9.SelectedIndex = 0
        ' After a new file is loaded, every pile cap row is linked to the first point in the list.
        If _dropDownState = 0 And ik3 <> 1 Then
            MsgBox("Всем ростверкам присвоены первая из списка точка зондирования", MsgBoxStyle.Information, "Загрузка точек зондирования")
			For k1 = 1 To Form1.PileGrid.Rows - 1
				sros(k1, 135) = StzTable(1, 1)
			Next k1
		End If
		Exit Sub
24:
		' Fields are read in a fixed order that must match the file layout. With Option Strict
		' Off, the text tokens convert directly into Checked, Visible and Enabled values.
		Input(1, is5)
		Option1.Checked = is5
		Input(1, is5)
		Option2.Checked = is5

		Input(1, is5)
		Combo2.SelectedIndex = Val(is5)
		Input(1, is5)
		Text1(0).Text = is5
		Input(1, is5)
		Text1(1).Text = is5
		Input(1, is5)
		Combo1.SelectedIndex = Val(is5)
		Input(1, is5)
		Text1(8).Text = is5
		Input(1, is5)
		Text1(9).Text = is5
		Input(1, is5)
		' The grid dimensions come first, followed by every cell row by row, including header row
		' 0.
		GridOne.Rows = Val(is5)
		Input(1, is5)
		GridOne.Cols = Val(is5)
		For k1 = 0 To GridOne.Rows - 1
			GridOne.Row = k1
			For k11 = 0 To GridOne.Cols - 1
				GridOne.Col = k11
				Input(1, is5)
				GridOne.Text = is5
			Next k11
		Next k1
		Input(1, is5)
		CalcResultGrid.Rows = Val(is5)
		Input(1, is5)
		CalcResultGrid.Cols = Val(is5)
		For k1 = 0 To CalcResultGrid.Rows - 1
			CalcResultGrid.Row = k1
			For k11 = 0 To CalcResultGrid.Cols - 1
				CalcResultGrid.Col = k11
				Input(1, is5)
				CalcResultGrid.Text = is5
			Next k11
		Next k1
		Input(1, is5)
		Label10.Text = is5
		Input(1, is5)
		Label13.Text = is5
		Input(1, is5)
		Text1(2).Text = is5
		Input(1, is5)
		Label7.Text = is5
		Input(1, is5)
		Label7.Text = is5
		' ss holds the number of List1 items that follow.
		Input(1, ss)
		List1.Items.Clear()
		For k11 = 1 To Val(ss)
			Input(1, is5)
			List1.Items.Add(is5)
		Next k11
		Input(1, is5)
		Combo3.SelectedIndex = Val(is5)
		Input(1, is5)
		Label6.Visible = is5
		Input(1, is5)
		Combo2.Visible = is5
		Input(1, is5)
		Option3.Checked = is5
		Input(1, is5)
		Option4.Checked = is5
		Input(1, is5)
		Combo4.SelectedIndex = Val(is5)
		Input(1, is5)
		Combo4.Enabled = is5
		' This token is read and discarded so that the following reads stay aligned with the file.
		Input(1, is5)
		Input(1, is5)
		Text1(3).Text = is5
		Input(1, is5)
		Text1(2).Text = is5
		Input(1, is5)
		Text1(4).Text = is5
		Input(1, is5)
		Text1(5).Text = is5
		Input(1, is5)
		' An optional caption for Command40: if the next token is not "stop", it becomes the
		' caption and one more token is read.
		If is5 <> "stop" Then
			Command40.Text = is5
			Input(1, is5)
		End If
		Label10.Text = ""
		Label13.Text = ""
		Label18.Text = ""
		Label100.Text = ""
		Label130.Text = ""
		Label180.Text = ""
		On Error GoTo 0
		FileClose(1)
		ms_color()
		' The Combo2 handler is rerun only when Option1 is checked.
		If Option1.Checked Then Combo2_SelectedIndexChanged(Combo2, New System.EventArgs())
		Exit Sub
1:
		' When Tm44Index is 1, the message is suppressed and NnZIndex is set to 10. If FreeFile
		' returns 2, handle 1 is still open, so it is closed.
		If Tm44Index = 1 Then NnZIndex = 10
		If Tm44Index = 0 Then MsgBox("Ошибка открытия файла.", MsgBoxStyle.Critical, "Ошибка")
		If FreeFile = 2 Then
			FileClose(1)
		End If
		Exit Sub
2:
		If Tm44Index = 1 Then NnZIndex = 10
		If Tm44Index = 0 Then MsgBox("Ошибка чтения файла.", MsgBoxStyle.Critical, "Ошибка")
		If FreeFile = 2 Then
			FileClose(1)
		End If
248:
	End Sub
End Class
