' Colours and refreshes a materials-consumption grid in three ways. A button picks a mode from two
' checkboxes, sets the 15 column headings and reruns the Command1_Click refresh. Activation runs
' that refresh once and places the cursor on row imss. ms_color paints each cell from the mode in
' _colorIndex, alternating row stripes and data checks on sros and IsfmTable, and sets iredd when
' a red mark has a value of 2 or less in sros(i, 93).
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class fact_m
	Inherits System.Windows.Forms.Form

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		' Box 10 alone gives mode 2, box 11 alone mode 3 and both boxes mode 4; with neither box
		' checked _colorIndex keeps its previous value.
		If Check1(10).CheckState = System.Windows.Forms.CheckState.Checked And Check1(11).CheckState = System.Windows.Forms.CheckState.Unchecked Then _colorIndex = 2
		If Check1(10).CheckState = System.Windows.Forms.CheckState.Unchecked And Check1(11).CheckState = System.Windows.Forms.CheckState.Checked Then _colorIndex = 3
		If Check1(10).CheckState = System.Windows.Forms.CheckState.Checked And Check1(11).CheckState = System.Windows.Forms.CheckState.Checked Then _colorIndex = 4
		' If no mode was chosen, both boxes are checked for display, but this refresh still runs
		' in mode 1.
		If _colorIndex = 1 Then
			Check1(10).CheckState = System.Windows.Forms.CheckState.Checked
			Check1(11).CheckState = System.Windows.Forms.CheckState.Checked
		End If
		
		Grid1.FormatString = "Марка            |Факт. марка|hрос,м|h,м    (Отм.)  |X-Y,м      |Кол-во|d6/d8,т      |d10/d12/d14,т       |d16/d18/20,т                  |d22/d25/d28,т         |d32/d36/d40,т          |Бетон (мон/сб),м3|Подколонник         |Нижняя сетка        |Верхняя сетка        "
		' Mode 3 renames column 12 from the column-base heading to a pile heading; the other 14
		' headings stay the same.
		If _colorIndex = 3 Then Grid1.FormatString = "Марка            |Факт. марка|hрос,м|h,м    (Отм.)  |X-Y,м      |Кол-во|d6/d8,т      |d10/d12/d14,т       |d16/d18/20,т                  |d22/d25/d28,т         |d32/d36/d40,т          |Бетон (мон/сб),м3|Свая                |Нижняя сетка        |Верхняя сетка        "
		Grid1.Cols = 15
		' If the refresh fails, a message is shown and the reset of _colorIndex on the next line
		' is skipped, so the chosen mode stays in effect.
		On Error GoTo L0
		Command1_Click(Command1, New System.EventArgs())
		On Error GoTo 0
		_colorIndex = 1
		Exit Sub
L0: 
		MsgBox("Ошибка исполнения !", MsgBoxStyle.Exclamation, "Расход материалов")
		On Error GoTo 0
	End Sub
	
	Private Sub fact_m_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		' The grid is filled and positioned only on the first activation, or not at all while
		' iact4 is 1.
		If IsActivated Then Exit Sub
		If iact4 = 1 Then Exit Sub
		
		Command1_Click(Command1, New System.EventArgs())
		If imss > 0 Then
			Grid1.TopRow = imss
			Grid1.Row = imss
		Else
			Grid1.TopRow = 1
			Grid1.Row = 1
		End If
		Grid1.Col = 0
		IsActivated = True
	End Sub
	Private Sub ms_color()
		Dim s5txt As String
		Dim i5c As Short
		Dim m, i, ir, ic, j As Short
		' Painting moves Row and Col to every cell, so the user's cursor is saved here and
		' restored at the end.
		ir = Grid1.Row
		ic = Grid1.Col
		' m flips after each row, so odd rows get the coloured stripe and even rows stay white.
		m = 0
		For i = 1 To Grid1.Rows - 1
			Grid1.Row = i
			j = 0
Label_14: 
			' In modes above 1 column 15 is skipped; in mode 1 j runs from 0 through 15.
			If _colorIndex > 1 And j = 15 Then GoTo Label_15
			Grid1.Col = j
			If _colorIndex = 1 Then
				If m = 0 Then
					Grid1.CellBackColor = System.Drawing.Color.White
				Else
					Grid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFC0)
				End If
			End If
			If _colorIndex > 1 And (Grid1.Col >= 5 And Grid1.Col <= 11) Then
				If m = 0 Then
					Grid1.CellBackColor = System.Drawing.Color.White
				Else
					Grid1.CellBackColor = System.Drawing.Color.Yellow
				End If
			End If
			If _colorIndex > 1 And (Grid1.Col < 5 Or Grid1.Col > 11) Then
				If m = 0 Then
					Grid1.CellBackColor = System.Drawing.Color.White
				Else
					Grid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFC0)
				End If
			End If
			' Row ims1row is painted grey over its stripe colour, though the red checks below can
			' still override single cells.
			If Grid1.Row = ims1row Then Grid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0C0)
			If Grid1.Col = 10 And IsfmTable(i, 14) = 0 And _colorIndex = 1 And sros(i, 79) = "True" Then
				Grid1.CellBackColor = System.Drawing.Color.Red
				If Val(Mid(sros(i, 93), 67, 2)) <= 2 Then iredd = 1
			End If
			If Grid1.Col = 10 And Val(VB.Left(sros(i, 114), 2)) < 0 And _colorIndex = 1 And sros(i, 79) <> "True" Then
				Grid1.CellBackColor = System.Drawing.Color.Red
				If Val(Mid(sros(i, 93), 67, 2)) <= 2 Then iredd = 1
			End If
			' In modes above 1, rows from ms_control onward skip the IsfmTable checks on columns
			' 12 to 14.
			If _colorIndex > 1 And Grid1.Row >= ms_control Then GoTo Label_86
			If Grid1.Col = 12 And _colorIndex <> 3 And (IsfmTable(i, 2) = 0 Or IsfmTable(i, 4) = 0) Then
				If Val(Mid(sros(i, 93), 67, 2)) <= 2 Then
					Grid1.CellBackColor = System.Drawing.Color.Red
					iredd = 1
				End If
			End If
			If Grid1.Col = 12 And IsfmTable(i, 14) = 0 And _colorIndex = 3 Then
				If Val(Mid(sros(i, 93), 67, 2)) <= 2 Then
					Grid1.CellBackColor = System.Drawing.Color.Red
					iredd = 1
				End If
			End If
			If Grid1.Col = 14 And (IsfmTable(i, 5) = 0 Or IsfmTable(i, 7) = 0) Then
				If Val(Mid(sros(i, 93), 67, 2)) <= 2 Then
					Grid1.CellBackColor = System.Drawing.Color.Red
					iredd = 1
				End If
			End If
			If Grid1.Col = 13 And (IsfmTable(i, 10) = 0 Or IsfmTable(i, 12) = 0) Then
				If Val(Mid(sros(i, 93), 67, 2)) <= 2 Then
					Grid1.CellBackColor = System.Drawing.Color.Red
					iredd = 1
				End If
			End If
Label_86: 
			If Grid1.Col = 1 And InStr(1, Grid1.Text, "!") >= 1 Then Grid1.CellBackColor = System.Drawing.Color.Yellow
			If _colorIndex > 1 And Grid1.Col = 5 And Val(Grid1.Text) = 0 And Grid1.Row = ms_control Then
				Grid1.CellBackColor = System.Drawing.Color.Red
				iredd = 1
			End If
			' Val reads only a period as the decimal point, so "1,25" becomes "1.25" and gives
			' 1.25 instead of 1; without this, small decimal values would still be non-zero, but
			' "0,5" would read as 0 and be marked red.
			If _colorIndex > 1 And _colorIndex <> 3 And Grid1.Row < ms_control Then
				s5txt = Grid1.Text
				i5c = InStr(1, s5txt, ",", CompareMethod.Text)
				If i5c > 0 Then s5txt = VB.Left(s5txt, i5c - 1) & "." & VB.Right(s5txt, Len(s5txt) - i5c)
				If Grid1.Col = 11 And Val(s5txt) = 0 And Val(Mid(sros(i, 93), 67, 2)) <= 2 Then
					Grid1.CellBackColor = System.Drawing.Color.Red
					iredd = 1
				End If
			End If
			j = j + 1
			If j <= 15 Then GoTo Label_14
Label_15: 
			' The stripe toggles even when the column loop left early through Label_15.
			If m = 0 Then m = 1 Else m = 0
		Next 
		Grid1.Row = ir
		Grid1.Col = ic
	End Sub
End Class
