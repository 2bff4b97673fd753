' Handles the borehole form's buttons and images: it toggles a reference table, shows fixed notes,
' inserts rows, and copies or pastes grids through the clipboard as text. A copied table is a
' 13-character tag followed by cell values, with each value ending in "~". The tag names the
' layout, and a paste reads characters up to each "~" to fill cells row by row. After a change,
' handlers set b_contr_skvaj and run checking, pris and ms_color, and pastes also reset Text4 to
' "0" and call DrawProfile. Text3 holds the data-row count, and MainGrid and SecondaryGrid are
' kept in step when a row is inserted.
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Friend Class BoreholeForm
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents PictureBox2 As System.Windows.Forms.PictureBox
	Public WithEvents ProgressBar As AxComctlLib.AxProgressBar
#End Region 
	''' <summary>
	''' Redraws only once IsLoaded is set, so state changes made while the form is still loading do
	''' not trigger a drawing.
	''' </summary>
	Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
		If IsLoaded Then
			DrawProfile()
		End If
	End Sub
	
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		MsgBox("Засыпка используется при планировке территории подсыпку. Более подробно смотрите в помощи по работе с программой.", MsgBoxStyle.Information, "Искусственная засыпка")
	End Sub
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		MsgBox("Согласно требованию примечания 2 к п.7.2.4 СП24.13330.2021 для лессовых пылевато-глинистых грунтов в случае возможности их замачивания следует задавать значения показателя текучести, соответствующие полному водонасыщению грунта.", MsgBoxStyle.Information, "Лессовые грунты")
	End Sub
	
	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
		MsgBox("В программе реализован учет только незасоленных вечномерзлых грунтов типов 1...4,10...12,14 для несейсмических районов. Для вечномерзлых грунтов необходимо задавать только значения льдистости и расчетной температуры слоя грунта.", MsgBoxStyle.Information, "Вечномерзлые грунты")
	End Sub
	
	''' <summary>
	''' Each click flips Frame10's visibility, and the frame is placed at 8,16 on every click.
	''' ReferenceGrid is refilled only when the frame is being shown.
	''' </summary>
	Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
		Dim r, k As Short
		Dim bnn As Short
		Frame10.Left = 8 : Frame10.Top = 16
		If Frame10.Visible = True Then
			Frame10.Visible = False
		Else
			Frame10.Visible = True
			
			' bnn flips between 0 and 1 after each row, which stripes the rows. Row 1 is white
			' (bnn=0), row 2 gets the fixed OLE colour, row 3 is white again, and so on.
			bnn = 0
			For r = 1 To 16
				ReferenceGrid.Row = r
				
				For k = 0 To 5
					ReferenceGrid.Col = k
					
					If bnn = 1 Then
						ReferenceGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0FF)
					Else
						ReferenceGrid.CellBackColor = System.Drawing.Color.White
					End If
					
					' Column 0 shows the row number. Str puts a leading space before non-negative
					' numbers, so row 3 reads " 3".
					If k = 0 Then ReferenceGrid.Text = Str(r)
					' Columns 1 to 5 come from ibaza1(r, k), so ibaza1 must accept indices 1..16
					' by 1..5.
					If k > 0 Then ReferenceGrid.Text = Str(ibaza1(r, k))
					
				Next k
				
				bnn = Abs(bnn - 1)
			Next r
			
			
		End If
	End Sub
	
	
	Private Sub Image1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image1.Click
		Dim i, j As Short
		Dim s As String
		
		s = "Zenmetro^001_"
		
		' Row 0 is the header and is skipped. Each data row adds six values (columns 0 to 5), each
		' ending in "~", so two data rows give twelve fields after the tag.
		For i = 1 To MainGrid.Rows - 1
			MainGrid.Row = i
			
			For j = 0 To 5
				MainGrid.Col = j
				s = s & MainGrid.Text & "~"
			Next j
		Next i
		
		' The error trap covers only the clipboard calls and reports any failure there with a
		' message box.
		On Error GoTo ERR_
		My.Computer.Clipboard.Clear() : My.Computer.Clipboard.SetText(s)
		MsgBox("Таблица скопирована.", MsgBoxStyle.Information, "Таблица")
		Exit Sub
ERR_: 
		MsgBox("Ошибка работы с буфером обмена.", MsgBoxStyle.Critical, "Буфер")
	End Sub
	
	Private Sub Image10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image10.Click
		Dim k, i As Short
		Dim s As String
		Dim otv, str1 As Short
		
		' Does nothing when there is only one data row (Rows = 2) or when the current row is the
		' last one.
		If MainGrid.Rows = 2 Or MainGrid.Row = MainGrid.Rows - 1 Then Exit Sub
		MainGrid.Col = 0 : SecondaryGrid.Col = 0
		
		' Thirty data rows plus the header make 31, which is the cap.
		If MainGrid.Rows = 31 Then
			MsgBox("Не боле 30 строк !", MsgBoxStyle.Exclamation, "Таблица")
		Else
			otv = MsgBox("Вставить строку ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Таблица") : If otv = MsgBoxResult.No Then Exit Sub
			' The second assignment replaces the first, so the insert position is SecondaryGrid's
			' current row. Both grids are then edited at that same index.
			str1 = MainGrid.Row : str1 = SecondaryGrid.Row
			
			MainGrid.Rows = MainGrid.Rows + 1
			SecondaryGrid.Rows = SecondaryGrid.Rows + 1
			
			' Cells are shifted from the bottom up so that each one is copied before it is
			' overwritten. For example, with Rows going from 5 to 6 and str1 = 2, row 4 moves to
			' 5, then 3 to 4, then 2 to 3, and column 0 is renumbered with Str.
			For k = MainGrid.Rows - 1 To str1 + 1 Step -1
				For i = 0 To 5
					MainGrid.Col = i : MainGrid.Row = k - 1 : s = MainGrid.Text
					MainGrid.Row = k : MainGrid.Text = s
					If i = 0 Then MainGrid.Text = Str(MainGrid.Row)
					
					SecondaryGrid.Col = i : SecondaryGrid.Row = k - 1 : s = SecondaryGrid.Text
					SecondaryGrid.Row = k : SecondaryGrid.Text = s
					If i = 0 Then SecondaryGrid.Text = Str(SecondaryGrid.Row)
				Next i
			Next k
			
			' Only column 1 of the opened row is blanked. Its other columns keep the values that
			' were copied down from the row below.
			MainGrid.Row = str1 : MainGrid.Col = 1 : MainGrid.Text = ""
			SecondaryGrid.Row = str1 : SecondaryGrid.Col = 1 : SecondaryGrid.Text = ""
			
			b_contr_skvaj = True
			
			checking() : pris() : ms_color()
			
			' Keeps Text3 equal to the number of data rows after the insert.
			Text3.Text = Str(Val(Text3.Text) + 1)
		End If
	End Sub
	
	
	Private Sub Image2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image2.Click
		Dim text, v As String
		Dim s As String
		Dim oo As Short
		
		' The trap covers only GetText. On Error GoTo 0 then turns it off, so later errors in this
		' handler are not reported as clipboard errors.
		On Error GoTo ERR_
		v = My.Computer.Clipboard.GetText()
		On Error GoTo 0
		
		If VB.Left(v, 13) = "Zenmetro^001_" Then
			oo = MsgBox("Вставить таблицу из буфера обмена ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Вставка таблицы")
			If oo = MsgBoxResult.No Then Exit Sub
			b_contr_skvaj = True
		Else
			MsgBox("Буфер обмена не содержит таблицу.", MsgBoxStyle.Exclamation, "Вставка таблицы")
			Exit Sub
		End If
		
		' The prefix is removed by its length, and the rest is parsed one character at a time.
		v = VB.Right(v, Len(v) - 13)
		
		' The grid is cut back to the header plus one empty row, and that row is the first to be
		' filled.
		text = "" : MainGrid.Rows = 2
		MainGrid.Col = 0 : MainGrid.Row = 1
Str5: 
		' When the text runs out, any characters after the last "~" are dropped and are never
		' written to a cell.
		If v = "" Then GoTo Str7
		
		s = VB.Left(v, 1) : v = VB.Right(v, Len(v) - 1)
		If s = "~" Then GoTo Str6
		text = text & s
		GoTo Str5
Str6: 
		MainGrid.Text = text
		
		' After column 5 the write position wraps to column 0 of a newly added row. So after the
		' last full record the grid always has one extra empty row.
		If MainGrid.Col < 5 Then
			MainGrid.Col = MainGrid.Col + 1 : text = ""
		ElseIf MainGrid.Col = 5 Then 
			MainGrid.Col = 0
			MainGrid.Rows = MainGrid.Rows + 1
			MainGrid.Row = MainGrid.Row + 1
			text = ""
		Else
			GoTo Str7
		End If
		GoTo Str5
Str7: 
		' Removes that trailing empty row. Two pasted records (12 fields) leave Rows = 4 after the
		' loop, which becomes 3 here, and Text3 becomes " 2".
		MainGrid.Rows = MainGrid.Rows - 1
		
		Text3.Text = Str(MainGrid.Rows - 1)
		
		ms2_ms7()
		
		checking()
		pris()
		ms_color()
		Text4.Text = "0"
		DrawProfile()
		
		Exit Sub
ERR_: 
		MsgBox("Ошибка работы с буфером обмена.", MsgBoxStyle.Critical, "Буфер")
	End Sub
	
	
	''' <summary>
	''' Pastes into SoilGrid from several tagged layouts, and the tag decides how fields map to
	''' columns. Column 13 holds an OLE colour number, which is applied as the cell background
	''' instead of as text.
	''' </summary>
	Private Sub Image3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image3.Click
		Dim text, v, vrem As String
		Dim s As String
		Dim oo As Short
		Dim ii As String
		
		On Error GoTo ERR_
		v = My.Computer.Clipboard.GetText()
		On Error GoTo 0
		
		' vrem keeps the whole clipboard text, so the tag can be tested again at every field after
		' v has been consumed.
		vrem = v
		' Any other tag leaves SoilGrid untouched.
		If VB.Left(v, 13) = "Zenmetro^002_" Or VB.Left(v, 13) = "Zenmetro^005_" Or VB.Left(v, 13) = "Zenmetro^006_" Or VB.Left(v, 13) = "Zenmetro^007_" Or VB.Left(v, 13) = "Zenmetro^012_" Or VB.Left(v, 13) = "Zenmetro^013_" Or VB.Left(v, 13) = "Zenmetro^014_" Or VB.Left(v, 13) = "Zenmetro^015_" Then
			oo = MsgBox("Вставить таблицу из буфера обмена ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Вставка таблицы")
			If oo = MsgBoxResult.No Then Exit Sub
		Else
			MsgBox("Буфер обмена не содержит таблицу.", MsgBoxStyle.Exclamation, "Вставка таблицы")
			Exit Sub
		End If
		
		b_contr_skvaj = True
		
		v = VB.Right(v, Len(v) - 13)
		
		text = "" : SoilGrid.Rows = 2
		SoilGrid.Col = 0 : SoilGrid.Row = 1
Str5: 
		If v = "" Then GoTo Str7
		
		s = VB.Left(v, 1) : v = VB.Right(v, Len(v) - 1)
		If s = "~" Then GoTo Str6
		text = text & s
		GoTo Str5
		
Str6: 
		' The 002 layout has 14 fields per row, for columns 0 to 13. Column 13 becomes the
		' background colour, column 14 is blanked, and the next field starts a new row.
		If VB.Left(vrem, 13) = "Zenmetro^002_" Then
			If SoilGrid.Col < 13 Then
				SoilGrid.Text = text
				
			End If
			If SoilGrid.Col = 13 Then
				SoilGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(Val(text))
				SoilGrid.Col = 14 : SoilGrid.Text = ""
			End If
			If SoilGrid.Col < 14 Then
				SoilGrid.Col = SoilGrid.Col + 1 : text = ""
				GoTo Str5
			ElseIf SoilGrid.Col = 14 Then 
				SoilGrid.Col = 0
				SoilGrid.Rows = SoilGrid.Rows + 1
				SoilGrid.Row = SoilGrid.Row + 1
				text = ""
				GoTo Str5
			End If
		End If
		
		' The 005 layout has 15 fields per row, for columns 0 to 14, with column 13 as the colour.
		' Column 15 is blanked before the row wraps.
		If VB.Left(vrem, 13) = "Zenmetro^005_" Then
			If SoilGrid.Col < 13 Or SoilGrid.Col = 14 Then
				SoilGrid.Text = text
			Else
				SoilGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(Val(text))
			End If
			If SoilGrid.Col = 13 Then SoilGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(Val(text))
			If SoilGrid.Col < 14 Then
				SoilGrid.Col = SoilGrid.Col + 1 : text = ""
				GoTo Str5
			ElseIf SoilGrid.Col = 14 Then 
				SoilGrid.Col = 15 : SoilGrid.Text = ""
				SoilGrid.Col = 0
				SoilGrid.Rows = SoilGrid.Rows + 1
				SoilGrid.Row = SoilGrid.Row + 1
				text = ""
				GoTo Str5
			End If
		End If
		
		' These three layouts share one path. Columns 0 to 12 take text and column 13 takes the
		' colour, then column 14 is blanked and skipped, so the next field goes to column 15.
		If VB.Left(vrem, 13) = "Zenmetro^006_" Or VB.Left(vrem, 13) = "Zenmetro^013_" Or VB.Left(vrem, 13) = "Zenmetro^015_" Then
			
			If SoilGrid.Col < 13 Then
				SoilGrid.Text = text
				SoilGrid.Col = SoilGrid.Col + 1 : text = ""
				GoTo Str5
			ElseIf SoilGrid.Col = 13 Then 
				SoilGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(Val(text))
				SoilGrid.Col = 14 : SoilGrid.Text = "" : text = ""
				SoilGrid.Col = 15
				GoTo Str5
			End If
			
			If SoilGrid.Col = 15 Then
				SoilGrid.Text = text
				SoilGrid.Col = SoilGrid.Col + 1 : text = ""
				SoilGrid.Col = 16
				GoTo Str5
			End If
			' The column 16 field is never stored in column 16. If it contains the fixed substring
			' anywhere after its first character, it is appended to column 15 as " - (field)", so
			' "A" becomes "A - (field)". Otherwise column 16 is blanked.
			If SoilGrid.Col = 16 Then
				If InStr(text, "етрел") > 1 Then
					SoilGrid.Col = 15
					SoilGrid.Text = SoilGrid.Text & " - (" & text & ")"
					SoilGrid.Col = 16
				Else
					SoilGrid.Text = ""
				End If
				SoilGrid.Col = SoilGrid.Col + 1
				text = ""
			End If
			' With text now empty, the steps for columns 17 to 24 run in one pass, blanking them
			' and leaving Col at 25. Passing column 20 resets ii to "0", so each row starts the
			' tail sequence fresh.
			If SoilGrid.Col = 17 Then
				SoilGrid.Text = text
				SoilGrid.Col = SoilGrid.Col + 1 : text = ""
			End If
			If SoilGrid.Col = 18 Then
				SoilGrid.Text = text
				SoilGrid.Col = SoilGrid.Col + 1 : text = ""
			End If
			If SoilGrid.Col = 19 Then
				SoilGrid.Text = text
				SoilGrid.Col = SoilGrid.Col + 1 : text = ""
			End If
			If SoilGrid.Col = 20 Then
				SoilGrid.Text = text
				SoilGrid.Col = SoilGrid.Col + 1 : text = ""
				ii = "0"
			End If
			If SoilGrid.Col = 21 Then
				SoilGrid.Text = text
				SoilGrid.Col = SoilGrid.Col + 1 : text = ""
			End If
			If SoilGrid.Col = 22 Then
				SoilGrid.Text = text
				SoilGrid.Col = SoilGrid.Col + 1 : text = ""
			End If
			If SoilGrid.Col = 23 And ii = "0" Then
				SoilGrid.Text = text
				SoilGrid.Col = SoilGrid.Col + 1 : text = ""
			End If
			If SoilGrid.Col = 24 And ii = "0" Then
				SoilGrid.Text = text
				SoilGrid.Col = SoilGrid.Col + 1 : text = ""
			End If
			
			' Under the 006 tag a row is therefore 16 fields: columns 0 to 13, then 15 and 16.
			If SoilGrid.Col = 25 And VB.Left(vrem, 13) = "Zenmetro^006_" Then
				SoilGrid.Text = ""
				SoilGrid.Col = 0
				SoilGrid.Rows = SoilGrid.Rows + 1
				SoilGrid.Row = SoilGrid.Row + 1
				text = ""
				GoTo Str5
			End If
			' Under 013 or 015, reaching column 25 with ii = "0" uses no field. It only advances
			' ii so that the next three fields fill columns 23, 24 and 25.
			If SoilGrid.Col = 25 And (VB.Left(vrem, 13) = "Zenmetro^013_" Or VB.Left(vrem, 13) = "Zenmetro^015_") And ii = "0" Then
				SoilGrid.Text = ""
				text = ""
				ii = "1"
				GoTo Str5
			End If
			If SoilGrid.Col = 25 And (VB.Left(vrem, 13) = "Zenmetro^013_" Or VB.Left(vrem, 13) = "Zenmetro^015_") And ii = "1" Then
				SoilGrid.Col = 23
				SoilGrid.Text = text
				SoilGrid.Col = SoilGrid.Col + 1 : text = ""
				ii = "2"
				GoTo Str5
			End If
			If SoilGrid.Col = 24 And (VB.Left(vrem, 13) = "Zenmetro^013_" Or VB.Left(vrem, 13) = "Zenmetro^015_") And ii = "2" Then
				SoilGrid.Text = text
				SoilGrid.Col = SoilGrid.Col + 1 : text = ""
				ii = "3"
				GoTo Str5
			End If
			' Under 013 the third of those fields completes a 19-field row. Under 015, ii moves to
			' "4" and one more field is read.
			If SoilGrid.Col = 25 And (VB.Left(vrem, 13) = "Zenmetro^013_" Or VB.Left(vrem, 13) = "Zenmetro^015_") And ii = "3" Then
				SoilGrid.Text = text
				If VB.Left(vrem, 13) = "Zenmetro^013_" Then
					SoilGrid.Col = 0
					SoilGrid.Rows = SoilGrid.Rows + 1
					SoilGrid.Row = SoilGrid.Row + 1
					text = ""
					GoTo Str5
				Else
					text = ""
					ii = "4"
					GoTo Str5
				End If
			End If
			' This 20th field of a 015 row goes into column 14, which was blanked earlier in the
			' row.
			If VB.Left(vrem, 13) = "Zenmetro^015_" And ii = "4" Then
				SoilGrid.Col = 14 : SoilGrid.Text = text
				SoilGrid.Col = 0
				SoilGrid.Rows = SoilGrid.Rows + 1
				SoilGrid.Row = SoilGrid.Row + 1
				text = ""
				GoTo Str5
			End If
			
		End If
		
		
		' The 007 layout has 21 fields for columns 0 to 20, with column 13 as the colour.
		If VB.Left(vrem, 13) = "Zenmetro^007_" Then
			If SoilGrid.Col < 13 Or SoilGrid.Col > 13 Then
				SoilGrid.Text = text
			Else
				SoilGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(Val(text))
			End If
			If SoilGrid.Col = 13 Then SoilGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(Val(text))
			If SoilGrid.Col < 20 Then
				SoilGrid.Col = SoilGrid.Col + 1 : text = ""
				GoTo Str5
			ElseIf SoilGrid.Col = 20 Then 
				SoilGrid.Col = 0
				SoilGrid.Rows = SoilGrid.Rows + 1
				SoilGrid.Row = SoilGrid.Row + 1
				text = ""
				GoTo Str5
			End If
		End If
		
		' The 012 layout has 24 fields for columns 0 to 23, with column 13 as the colour.
		If VB.Left(vrem, 13) = "Zenmetro^012_" Then
			If SoilGrid.Col < 13 Or SoilGrid.Col > 13 Then
				SoilGrid.Text = text
			Else
				SoilGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(Val(text))
			End If
			If SoilGrid.Col = 13 Then SoilGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(Val(text))
			If SoilGrid.Col < 23 Then
				SoilGrid.Col = SoilGrid.Col + 1 : text = ""
				GoTo Str5
			ElseIf SoilGrid.Col = 23 Then 
				SoilGrid.Col = 0
				SoilGrid.Rows = SoilGrid.Rows + 1
				SoilGrid.Row = SoilGrid.Row + 1
				text = ""
				GoTo Str5
			End If
		End If
		
		' The 014 layout has 26 fields for columns 0 to 25, which is the form that Image4 writes.
		If VB.Left(vrem, 13) = "Zenmetro^014_" Then
			If SoilGrid.Col <> 13 Then
				SoilGrid.Text = text
			Else
				SoilGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(Val(text))
			End If
			If SoilGrid.Col < 25 Then
				SoilGrid.Col = SoilGrid.Col + 1 : text = ""
				GoTo Str5
			ElseIf SoilGrid.Col = 25 Then 
				SoilGrid.Col = 0
				SoilGrid.Rows = SoilGrid.Rows + 1
				SoilGrid.Row = SoilGrid.Row + 1
				text = ""
				GoTo Str5
			End If
		End If
Str7: 
		' As in the MainGrid paste, this drops the empty row that was added after the last full
		' record.
		SoilGrid.Rows = SoilGrid.Rows - 1
		
		ms1_ms6()
		
		' Whichever of SoilGrid and SoilGridKn is showing is hidden while ms_color runs, then
		' shown again.
		If SoilGrid.Visible = True Then
			SoilGrid.Visible = False : ms_color() : SoilGrid.Visible = True
		Else
			SoilGridKn.Visible = False : ms_color() : SoilGridKn.Visible = True
		End If
		
		Text4.Text = "0"
		DrawProfile()
		
		Exit Sub
		
ERR_: 
		MsgBox("Ошибка работы с буфером обмена.", MsgBoxStyle.Critical, "Буфер")
	End Sub
	
	
	''' <summary>
	''' Copies every SoilGrid data row as 26 "~"-terminated fields under the 014 tag. Column 13
	''' is written as the OLE number of its background colour so that a paste can restore it.
	''' </summary>
	Private Sub Image4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image4.Click
		Dim s As String
		Dim i, j As Short
		s = "Zenmetro^014_"
		
		' SoilGrid is made the visible grid before its cells are read.
		SoilGridKn.Visible = False : SoilGrid.Visible = True
		' Row 0 is the header and is not copied.
		For i = 1 To SoilGrid.Rows - 1
			SoilGrid.Row = i
			
			For j = 0 To 25
				SoilGrid.Col = j
				If Not (j = 13) Then
					s = s & SoilGrid.Text & "~"
				Else
					' Str gives a non-negative colour number a leading space. Val ignores that
					' space when the value is pasted back.
					s = s & Str(System.Drawing.ColorTranslator.ToOle(SoilGrid.CellBackColor)) & "~"
				End If
			Next j
		Next i
		On Error GoTo ERR_
		My.Computer.Clipboard.Clear() : My.Computer.Clipboard.SetText(s)
		MsgBox("Таблица скопирована.", MsgBoxStyle.Information, "Таблица")
		
		Exit Sub
ERR_: 
		MsgBox("Ошибка операции с буфером обмена!", MsgBoxStyle.Exclamation, "Буфер")
	End Sub
	
End Class
