' Event handlers for a borehole form that keep paired grids on the same cell, edit the main table
' and pass grid clicks on to other handlers. SecondaryGrid follows MainGrid's cell, and SoilGrid
' follows SoilGridKn's cell. Row deletion and Command10 change MainGrid's row count, then rerun
' ms2_ms7, checking, pris and ms_color, in that order where each is called. Text6, Text8 and
' Text10 swap a typed comma for a period. ReferenceGrid double-clicks cycle a code in the cell and
' store it in ibaza1.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class BoreholeForm
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Declared WithEvents so the Handles clauses on their TextChanged handlers can bind.
	''' </summary>
	Public WithEvents Text6 As System.Windows.Forms.TextBox
	Public WithEvents Text8 As System.Windows.Forms.TextBox

	Private Sub Label18_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label18.Click
		SoilGrid.Visible = True
		SoilGridKn.Visible = False
		MainGrid.Visible = True
		SecondaryGrid.Visible = False
		MsVisibility = 0

	End Sub

	Private Sub Label19_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label19.Click
		' Passes Command6 as sender, so Command6_Click runs as if that button had been clicked.
		Command6_Click(Command6, New System.EventArgs())
	End Sub

	Private Sub Label8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label8.Click
		Dim stroka As String
		Dim iii, jjj As Short
		' удаление строки из массива

		If MainGrid.Rows = 2 Or MainGrid.Rows = 1 Then Exit Sub

		MainGrid.Col = 0
		Dim otvet As Short
		otvet = MsgBox("Удалить строку " & Str(MainGrid.Row) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Удаление строки")
		' 7 is the No result of MsgBox.
		If otvet = 7 Then Exit Sub

		b_contr_skvaj = True

		' Each row from the selected one down takes columns 1 to 5 from the row below. With 4 rows
		' and row 1 selected, row 1 gets row 2's cells and row 2 gets row 3's, then Rows drops to
		' 3.
		For jjj = MainGrid.Row To MainGrid.Rows - 2

			For iii = 1 To 5
				MainGrid.Col = iii
				MainGrid.Row = jjj + 1
				stroka = MainGrid.Text
				MainGrid.Row = jjj
				MainGrid.Text = stroka
			Next iii
		Next jjj

		MainGrid.Rows = MainGrid.Rows - 1

		' Column 0 holds the row numbers, so it is rewritten after the shift.
		MainGrid.Col = 0
		For iii = 1 To MainGrid.Rows - 1
			MainGrid.Row = iii
			MainGrid.Text = Str(iii)
		Next iii

		' Text3 keeps the data-row count, without the header row, that Command10 reads back.
		Text3.Text = Str(MainGrid.Rows - 1)
		ms2_ms7()
		checking()
		pris()

		ms_color()
		Text4.Text = "0"
		DrawProfile()
	End Sub

	Private Sub MS6_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SoilGridKn.ClickEvent

		Dim y1 As Short


		ims1row = SoilGridKn.Row
		SoilGridKn.Visible = False
		ms_color()
		SoilGridKn.Visible = True
		y1 = SoilGridKn.Col

		' Row 0 and the last row are skipped.
		If (SoilGridKn.Row <> 0 And SoilGridKn.Row <> SoilGridKn.Rows - 1) Then

			SoilGridKn.Col = 9
			_isListSyncing = 1

			' Column 9 holds a 1-based List1 position: "3" selects index 2, and 0 or empty text
			' leaves the selection unchanged. _isListSyncing is 1 only while this assignment runs.
			If (Val(SoilGridKn.Text) <> 0) Then List1.SelectedIndex = Val(SoilGridKn.Text) - 1

			_isListSyncing = 0

		End If

		' Reading column 9 moved Col, so the clicked column is put back before SoilGrid
		' follows it.
		SoilGridKn.Col = y1
		SoilGrid.Col = SoilGridKn.Col
		SoilGrid.Row = SoilGridKn.Row

	End Sub

	''' <summary>
	''' The position is copied first so the SoilGrid handler works on the same cell.
	''' </summary>
	Private Sub MS6_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SoilGridKn.DblClick
		SoilGrid.Col = SoilGridKn.Col
		SoilGrid.Row = SoilGridKn.Row
		Call MS1_dblClick(SoilGrid, New System.EventArgs())
	End Sub

	Private Sub MS2_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MainGrid.ClickEvent
		SecondaryGrid.Col = MainGrid.Col
		SecondaryGrid.Row = MainGrid.Row
	End Sub

	Private Sub MS7_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SecondaryGrid.ClickEvent
		MainGrid.Col = SecondaryGrid.Col
		MainGrid.Row = SecondaryGrid.Row
	End Sub

	Private Sub MS7_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SecondaryGrid.DblClick
		MainGrid.Col = SecondaryGrid.Col
		MainGrid.Row = SecondaryGrid.Row
		Call MS2_DblClick(MainGrid, New System.EventArgs())
	End Sub


	Private Sub MS8_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ReferenceGrid.DblClick

		Dim stroka As Short

		If (ReferenceGrid.Col = 0 Or ReferenceGrid.Row = 0) Then
			Exit Sub
		End If

		' Val of an empty cell is 0, so a blank cell becomes 1.
		stroka = Val(ReferenceGrid.Text) + 1

		' Columns 1, 3, 4 and 5 cycle 0 to 7 and column 2 cycles 0 to 2. For example, 7 in column
		' 1 becomes 8 and then wraps to 0. Columns past 5 do not wrap.
		If (ReferenceGrid.Col = 1 And stroka > 7) Then stroka = 0
		If (ReferenceGrid.Col = 2 And stroka > 2) Then stroka = 0
		If (ReferenceGrid.Col = 3 And stroka > 7) Then stroka = 0
		If (ReferenceGrid.Col = 4 And stroka > 7) Then stroka = 0
		If (ReferenceGrid.Col = 5 And stroka > 7) Then stroka = 0

		ReferenceGrid.Text = Str(stroka)
		ibaza1(ReferenceGrid.Row, ReferenceGrid.Col) = stroka

	End Sub



	Private Sub Text6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.TextChanged

		' The text changes only while IsLoaded is True.
		If Not IsLoaded Then Exit Sub
		Dim s As String
		Dim pos As Short

		s = Text6.Text
		pos = InStr(1, s, ",", CompareMethod.Text)

		If pos > 0 Then
			' Only the first comma is swapped here. Setting Text raises TextChanged again, so the
			' re-entered call swaps any later comma.
			s = VB.Left(s, pos - 1) & "." & VB.Right(s, Len(s) - pos)

			Text6.Text = s
		End If
	End Sub


	Private Sub Text10_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text10.TextChanged

		If Not IsLoaded Then Exit Sub
		Dim s As String
		Dim pos As Short

		s = Text10.Text
		pos = InStr(1, s, ",", CompareMethod.Text)

		If pos > 0 Then
			s = VB.Left(s, pos - 1) & "." & VB.Right(s, Len(s) - pos)

			Text10.Text = s
		End If
	End Sub



	Private Sub Text8_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text8.TextChanged

		If Not IsLoaded Then Exit Sub
		Dim s As String
		Dim pos As Short

		s = Text8.Text
		pos = InStr(1, s, ",", CompareMethod.Text)

		If pos > 0 Then
			s = VB.Left(s, pos - 1) & "." & VB.Right(s, Len(s) - pos)

			Text8.Text = s
		End If
	End Sub

	Private Sub Check4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check4.CheckStateChanged
		If Not IsLoaded Then Exit Sub
		' Text4 is reset to "0" before each redraw, as in Label8_Click.
		Text4.Text = "0"
		DrawProfile()
	End Sub

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Show is modeless, so this form is disabled to keep input on Form_3.
		Me.Enabled = False
		Form_3.Show()
	End Sub

	Private Sub Command10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command10.Click
		Dim iii As Short

		If Val(Text3.Text) < 0 Then
			MsgBox("Число строк в таблице >= 0 !", MsgBoxStyle.Critical, "Таблица")
			Exit Sub
		End If
		' The count must be from 0 to 30. Text that Val cannot read gives 0, which leaves only the
		' header row.
		If Val(Text3.Text) > 30 Then
			MsgBox("Не боле 30 строк !", MsgBoxStyle.Critical, "Таблица")
			Exit Sub
		End If

		' One extra row holds the header. Both grids are resized to the same count so their cell
		' positions stay matched.
		MainGrid.Rows = Val(Text3.Text) + 1
		MainGrid.Col = 0
		For iii = 1 To MainGrid.Rows - 1
			MainGrid.Row = iii
			MainGrid.Text = Str(iii)
		Next iii

		SecondaryGrid.Rows = Val(Text3.Text) + 1
		SecondaryGrid.Col = 0
		For iii = 1 To SecondaryGrid.Rows - 1
			SecondaryGrid.Row = iii
			SecondaryGrid.Text = Str(iii)
		Next iii

		checking()

		pris()

		ms_color()

	End Sub

End Class
