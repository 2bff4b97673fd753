' Shows and edits numbers held in the shared array ibaza2 through flex grids, check boxes, combo
' boxes, option buttons and text boxes. When the form is activated while icdfr is 1,
' stoim_Activated copies ibaza2 into the controls, and every change handler returns early during
' that fill so loading does not write back. Once icdfr is 0, each edit writes straight into its
' ibaza2 slot. A double-click on a grid cell asks for a new value and maps the cell to an ibaza2
' index. Closing the form re-enables Form1.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class stoim
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Starts at 1 and is set to 0 by stoim_Activated after loading. The code here never sets it
	''' back to 1, so only the first activation loads values.
	''' </summary>
	Dim icdfr As Short = 1 ' 1-форма заполняется программным образом
	
	Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
		If icdfr = 1 Then Exit Sub
		
		If Check1.CheckState = 1 Then
			' Check1 is stored as a 1/0 flag in ibaza2(112).
			ibaza2(112) = 1
		Else
			ibaza2(112) = 0
		End If
	End Sub
	
	Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
		Dim index As Short = Check2.GetIndex(eventSender)
		If icdfr = 1 Then Exit Sub
		
		If Check2(index).CheckState = 1 Then
			' Check2 indexes 0..2 map to ibaza2(115..117). For example, Check2(1) writes
			' ibaza2(116).
			ibaza2(115 + index) = 1
		Else
			ibaza2(115 + index) = 0
		End If
	End Sub
	
	Private Sub Check4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check4.CheckStateChanged
		Dim index As Short = Check4.GetIndex(eventSender)
		If icdfr = 1 Then Exit Sub
		
		If Check4(index).CheckState = 1 Then
			' Check4 indexes 0..16 map to ibaza2(118..134), the same range stoim_Activated reads
			' back.
			ibaza2(118 + index) = 1
		Else
			ibaza2(118 + index) = 0
		End If
	End Sub
	
	Private Sub Check3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3.CheckStateChanged
		If icdfr = 1 Then Exit Sub
		
		If Check3.CheckState = 1 Then
			' ibaza2(113) holds the Combo1 selection while Check3 is ticked and -1 when it is not.
			' On load, -1 unticks Check3 and resets Combo1 to item 0.
			ibaza2(113) = Combo1.SelectedIndex
		Else
			ibaza2(113) = -1
		End If
	End Sub
	
	Private Sub Check6_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check6.CheckStateChanged
		If icdfr = 1 Then Exit Sub
		
		If Check6.CheckState = 1 Then
			' Same scheme as Check3, using ibaza2(165) and Combo2.
			ibaza2(165) = Combo2.SelectedIndex
		Else
			ibaza2(165) = -1
		End If
	End Sub
	
	Private Sub Check5_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check5.CheckStateChanged
		If icdfr = 1 Then Exit Sub
		
		If Check5.CheckState = 1 Then
			ibaza2(114) = 1
		Else
			ibaza2(114) = 0
		End If
	End Sub
	
	Private Sub Check7_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check7.CheckStateChanged
		If icdfr = 1 Then Exit Sub
		
		If Check7.CheckState = 1 Then
			ibaza2(163) = 1
		Else
			ibaza2(163) = 0
		End If
	End Sub
	
	Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
		If icdfr = 1 Then Exit Sub
		
		' Re-runs the Check3 handler, so a new selection is stored only while Check3 is ticked.
		' Otherwise ibaza2(113) stays -1.
		Check3_CheckStateChanged(Check3, New System.EventArgs())
	End Sub
	
	Private Sub Combo2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo2.SelectedIndexChanged
		If icdfr = 1 Then Exit Sub
		
		Check6_CheckStateChanged(Check6, New System.EventArgs())
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		MsgBox("Учитывается для буронабивных свай", 64, "Скорость бурения")
	End Sub
	
	Private Sub Command44_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command44.Click
		MsgBox("Данное значение используется только при подборе куста, при расчете армирования ростверка для подсчета стоимости фундамента учитывается фактически расход арматуры.", 64, "Справка")
	End Sub
	
	Private Sub stoim_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		Dim r, c, n As Short
		
		' Grid colouring runs on every activation, before the check that skips reloading.
		ms_color() 
		
		If icdfr = 0 Then Exit Sub
		
		'*************************************************************************************
		'*     Вывод в форму показателей по базе                                             *
		'*************************************************************************************
		
		'Заполнение MSFlexGrid(таблицы) на форме
		For r = 1 To MS1(0).Rows - 1
			MS1(0).Row = r
			For c = 0 To 1
				MS1(0).Col = c
				If c = 0 Then MS1(0).Text = Str(r - 1)
				' Row r shows index r-1 and its value, so row 1 holds ibaza2(0).
				If c = 1 Then MS1(0).Text = Str(ibaza2(r - 1))
			Next c
		Next r
		
		'Заполнение MSFlexGrid(таблицы) на форме
		n = 8
		' n is never reset between grids. MS1(1), (3) and (5) take 4 values per row, then MS1(2),
		' (4), (6) and (7) continue the count. The start offsets used in MS1_dblClick (8, 20, 52,
		' 84, 88, 101, 106) therefore only match if these grids keep their current row counts.
		For r = 1 To MS1(1).Rows - 1
			MS1(1).Row = r
			For c = 0 To 4
				MS1(1).Col = c
				If c = 0 Then MS1(1).Text = Str(r - 1)
				If c >= 1 Then
					MS1(1).Text = Str(ibaza2(n))
					n = n + 1
				End If
			Next c
		Next r
		
		'Заполнение MSFlexGrid(таблицы) на форме
		For r = 1 To MS1(3).Rows - 1
			MS1(3).Row = r
			For c = 0 To 4
				MS1(3).Col = c
				If c = 0 Then MS1(3).Text = Str(r - 1)
				If c >= 1 Then
					MS1(3).Text = Str(ibaza2(n))
					n = n + 1
				End If
			Next c
		Next r
		
		'Заполнение MSFlexGrid(таблицы) на форме
		For r = 1 To MS1(5).Rows - 1
			MS1(5).Row = r
			For c = 0 To 4
				MS1(5).Col = c
				If c = 0 Then MS1(5).Text = Str(r - 1)
				If c >= 1 Then
					MS1(5).Text = Str(ibaza2(n))
					n = n + 1
				End If
			Next c
		Next r
		
		'Заполнение MSFlexGrid(таблицы) на форме
		For r = 1 To MS1(2).Rows - 1
			MS1(2).Row = r
			For c = 0 To 3
				MS1(2).Col = c
				' Unlike the grids above, every column here, including column 0, holds a value.
				MS1(2).Text = Str(ibaza2(n))
				n = n + 1
			Next c
		Next r
		
		'Заполнение MSFlexGrid(таблицы) на форме
		For r = 1 To MS1(4).Rows - 1
			MS1(4).Row = r
			For c = 0 To 12
				MS1(4).Col = c
				MS1(4).Text = Str(ibaza2(n))
				n = n + 1
			Next c
		Next r
		
		'Заполнение MSFlexGrid(таблицы) на форме
		For r = 1 To MS1(6).Rows - 1
			MS1(6).Row = r
			For c = 0 To 4
				MS1(6).Col = c
				MS1(6).Text = Str(ibaza2(n))
				n = n + 1
			Next c
		Next r
		
		'Заполнение MSFlexGrid(таблицы) на форме
		For r = 1 To MS1(7).Rows - 1
			MS1(7).Row = r
			For c = 0 To 5
				MS1(7).Col = c
				MS1(7).Text = Str(ibaza2(n))
				' Column 4 is kept multiplied by 100. For example, a stored 250 is shown as
				' "2.50", overwriting the plain text set just before.
				If c = 4 Then MS1(7).Text = Format(ibaza2(n) / 100, "0.00")
				n = n + 1
			Next c
		Next r
		' Column 6 lies outside the 0..5 loop and reads the fixed slot ibaza2(164) rather than the
		' running n.
		MS1(7).Col = 6
		MS1(7).Text = Str(ibaza2(164))
		
		
		If ibaza2(112) = 0 Then
			Check1.CheckState = 0
		Else 
			Check1.CheckState = 1
		End If
		
		' -1 is the "off" marker written by the Check3 handler.
		If ibaza2(113) = -1 Then
			Check3.CheckState = 0
			Combo1.SelectedIndex = 0
		Else
			Check3.CheckState = 1
			Combo1.SelectedIndex = ibaza2(113)
		End If
		
		If ibaza2(165) = -1 Then
			Check6.CheckState = 0
			Combo2.SelectedIndex = 0
		Else
			Check6.CheckState = 1
			Combo2.SelectedIndex = ibaza2(165)
		End If
		
		If ibaza2(114) = 0 Then
			Check5.CheckState = 0
		Else
			Check5.CheckState = 1
		End If
		
		If ibaza2(163) = 0 Then
			Check7.CheckState = 0
		Else
			Check7.CheckState = 1
		End If
		
		For r = 115 To 117
			If ibaza2(r) = 0 Then
				Check2(r - 115).CheckState = 0
			Else
				Check2(r - 115).CheckState = 1
			End If
		Next r
		
		For r = 118 To 134
			If ibaza2(r) = 0 Then
				Check4(r - 118).CheckState = 0
			Else
				Check4(r - 118).CheckState = 1
			End If
		Next r
		
		Text1.Text = Str(ibaza2(135))
		Text2.Text = Str(ibaza2(136))
		Text3.Text = Str(ibaza2(137))
		' ibaza2(138) = 0 selects Option1(0) and shows Frame4. Any other value selects Option1(1)
		' and shows Frame5.
		If ibaza2(138) = 0 Then
			Option1(0).Checked = True
			Frame4.Visible = True
			Frame5.Visible = False
		Else
			Option1(1).Checked = True
			Frame5.Visible = True
			Frame4.Visible = False
		End If
		
		' From here on, change handlers write edits back into ibaza2.
		icdfr = 0
		' Frame5 is placed over Frame4, so switching options swaps the two frames in the same
		' spot.
		Frame5.Top = Frame4.Top
		Frame5.Left = Frame4.Left
		
		'Заполнение MSFlexGrid(таблицы) на форме
		n = 139
		' MS1(8) starts at 139 with 3 value columns per row, matching the formula in MS1_dblClick.
		' For example, row 2, column 1 is ibaza2(142).
		For r = 1 To MS1(8).Rows - 1
			MS1(8).Row = r
			For c = 0 To 3
				MS1(8).Col = c
				If c = 0 Then MS1(8).Text = Str(r - 1)
				If c >= 1 Then
					MS1(8).Text = Str(ibaza2(n))
					n = n + 1
				End If
			Next c
		Next r
	End Sub
	
	''' <summary>
	''' Paints alternating row backgrounds: the first data row is white and the next uses the grid's
	''' own tint. Grids 0..5 are hidden while being painted and shown afterwards.
	''' </summary>
	Private Sub ms_color()
		'*************************************************************************************
		'*     Вычисление цвета                                                              *
		'*************************************************************************************
		Dim ir, ik, i, ind As Short
		
		For i = 0 To 5
			MS1(i).Visible = False
		Next 
		
		i = 0
		Do While i <= 8
			'Раскраска ms
			If i = 6 Then i = 8
			ind = 0
			For ir = 1 To MS1(i).Rows - 1
				MS1(i).Row = ir
				For ik = 0 To MS1(i).Cols - 1
					MS1(i).Col = ik
					If ind = 0 Then
						MS1(i).CellBackColor = System.Drawing.Color.White
					Else
						If i = 0 Then MS1(i).CellBackColor = System.Drawing.ColorTranslator.FromOle(&H80C0FF)
						If i = 1 Then MS1(i).CellBackColor = System.Drawing.ColorTranslator.FromOle(&H8080FF)
						If i = 2 Then MS1(i).CellBackColor = System.Drawing.ColorTranslator.FromOle(&H80C0FF)
						If i = 3 Then MS1(i).CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
						If i = 4 Then MS1(i).CellBackColor = System.Drawing.ColorTranslator.FromOle(&H80C0FF)
						If i = 5 Then MS1(i).CellBackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0)
						If i = 8 Then MS1(i).CellBackColor = System.Drawing.ColorTranslator.FromOle(&H80FF80)
					End If
				Next ik
				' Toggles between white and tinted for the next row.
				If ind = 0 Then ind = 1 Else ind = 0
			Next ir
			i = i + 1
		Loop 
		
		For i = 0 To 5
			MS1(i).Visible = True
		Next 
		
	End Sub
	
	
	Private Sub stoim_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Form1 is enabled again when this form closes.
		Form1.Enabled = True
	End Sub
	
	
	Private Sub MS1_dblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MS1.DblClick
		Dim Index As Short = MS1.GetIndex(eventSender)
		
		Dim kol, k, kcol, krow As Short
		Dim ff As String
		'проверка на: редактирование заголовка или нужно открыть другую форму
		If MS1(Index).Col = 0 And (Index = 0 Or Index = 1 Or Index = 3 Or Index = 5 Or Index = 8) Then Exit Sub
		
		kcol = MS1(Index).Col
		' The clicked cell is saved and then restored after the InputBox, so the new text and
		' index refer to the cell that was double-clicked.
		krow = MS1(Index).Row
		ff = InputBox("Задайте новое значение:", "Редактирование", "")
		' An empty answer, which is also what Cancel returns, leaves the value unchanged.
		If ff = "" Then Exit Sub
		
		MS1(Index).Col = kcol
		MS1(Index).Row = krow
		
		' Val reads only a dot as the decimal separator, so the first comma is turned into a dot.
		' For example, "2,5" becomes "2.5" and gives 2.5 instead of 2.
		k = InStr(1, ff, ",", CompareMethod.Text)
		If k > 0 Then ff = VB.Left(ff, k - 1) & "." & VB.Right(ff, Len(ff) - k)
		
		
		If Index = 0 Then
			kol = MS1(0).Row - 1
		End If
		If Index = 1 Then
			' Four values per row, starting at 8. For example, row 2, column 3 gives 8 + 4 + 2 =
			' 14.
			kol = 8 + (MS1(Index).Row - 1) * 4 + MS1(Index).Col - 1
		End If
		If Index = 3 Then
			kol = 20 + (MS1(Index).Row - 1) * 4 + MS1(Index).Col - 1
		End If
		If Index = 5 Then
			kol = 52 + (MS1(Index).Row - 1) * 4 + MS1(Index).Col - 1
		End If
		
		If Index = 2 Then
			' Grids 2, 4, 6 and 7 use only the column, starting at their base offset, and the row
			' is ignored.
			kol = 84 + MS1(Index).Col
		End If
		If Index = 4 Then
			kol = 88 + MS1(Index).Col
		End If
		If Index = 6 Then
			kol = 101 + MS1(Index).Col
		End If
		If Index = 7 Then
			kol = 106 + MS1(Index).Col
		End If
		
		If Index = 7 And MS1(Index).Col = 4 Then
			' Matches the ×100 storage of column 4. For example, "2.5" is stored as 250, while the
			' cell shows the text as typed.
			ibaza2(kol) = Val(ff) * 100
			MS1(Index).Text = ff
		Else 
			If Index = 7 And MS1(Index).Col = 6 Then
				' Column 6 is outside the running sequence and maps to the fixed slot 164.
				kol = 164
			End If
			If Index = 8 Then
				' For example, row 3, column 2 gives 139 + 6 + 1 = 146.
				kol = 139 + (MS1(Index).Row - 1) * 3 + MS1(Index).Col - 1
			End If
			
			
			ibaza2(kol) = Val(ff)
			MS1(Index).Text = ff
		End If
	End Sub
	
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
		' CheckedChanged fires for the button being cleared as well, so only the newly checked one
		' acts.
		If eventSender.Checked Then
			Dim Index As Short = Option1.GetIndex(eventSender)
			If icdfr = 1 Then Exit Sub
			
			If Option1(0).Checked = True Then
				' The option choice is stored in ibaza2(138) and toggles which frame is visible,
				' as on load.
				ibaza2(138) = 0
				Frame4.Visible = True
				Frame5.Visible = False
			Else
				ibaza2(138) = 1
				Frame5.Visible = True
				Frame4.Visible = False
			End If
		End If
	End Sub
	
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		If icdfr = 1 Then Exit Sub
		' Val returns 0 for text that does not start with a number, so clearing the box stores 0.
		ibaza2(135) = Val(Text1.Text)
	End Sub
	
	Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
		If icdfr = 1 Then Exit Sub
		ibaza2(136) = Val(Text2.Text)
	End Sub
	
	Private Sub Text3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.TextChanged
		If icdfr = 1 Then Exit Sub
		ibaza2(137) = Val(Text3.Text)
	End Sub
	
	Private Sub _MS1_7_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MS1_7.Enter
	End Sub
End Class
