Option Strict Off
Option Explicit On
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form

	' "Армир": расчет армирования сваи подпрограммой армирования главного окна (iarm_sva = 1)
	Private Sub Command26_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command26.Click
		' InvokeOnClick runs Form1.Command26's Click handlers before it returns, so iarm_sva is 1
		' for that whole run and goes back to 0 afterwards; code in Form1 that reads iarm_sva sees
		' 0 whenever the button is pressed there directly.
		iarm_sva = 1
		Me.InvokeOnClick(Form1.Command26, System.EventArgs.Empty)
		iarm_sva = 0
	End Sub

	' "Армир ХY": то же при заданном кусте (iarm_sva = 2)
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		' Works the same way, but with flag value 2, and it fires Form1.Command24 rather than
		' Command26.
		iarm_sva = 2
		Me.InvokeOnClick(Form1.Command24, System.EventArgs.Empty)
		iarm_sva = 0
	End Sub

	' "Серия": выбрать в Combo3 марку сваи серии 1.011.1-10 (С<длина, дм>.<сторона, см>-<вариант>)
	' с длиной Text2(10) и сечением Text2(3) сваи
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim i As Short
		Dim s As String
		For i = 0 To Combo3.Items.Count - 1
			s = Combo3.Items(i).ToString
			' Example item "С100.30-1": Mid gives "100", and 100*100 = 10000 matches a length of
			' 10 m (10*1000); the text after the point, "30-1", reads as 30 because Val stops at
			' "-", and 30*10 = 300 matches a 300 mm section. Format "0" rounds both sides to whole
			' numbers before comparing.
			If Format(Val(Mid(s, 2, InStr(1, s, ".") - 2)) * 100, "0") = Format(Val(Text2(10).Text) * 1000, "0") And Format(Val(Mid(s, InStr(1, s, ".") + 1)) * 10, "0") = Format(Val(Text2(3).Text), "0") Then
				Combo3.SelectedIndex = i
				Exit Sub
			End If
		Next i
		MsgBox("В серии 1.011.1-10 нет сваи длиной " & Text2(10).Text & " м и сечением " & Text2(3).Text & " мм.", MsgBoxStyle.Exclamation, "Сваи по ГОСТ 19804-91")
	End Sub

	' "Применить": длина и сечение сваи по выбранной марке серии
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Dim s As String
		Dim j As Short
		' With no item selected there is no mark to take sizes from.
		If Combo3.SelectedIndex < 0 Then MsgBox("Выберите марку сваи.", MsgBoxStyle.Exclamation, "Сваи по ГОСТ 19804-91") : Exit Sub
		s = Combo3.Text
		' For "С100.30-1" the length becomes 100/10 = "10.0" and the section 30*10 = "300". Format
		' follows the current culture and can put a comma in, so the next two lines turn it back
		' into a point.
		Text2(10).Text = Format(Val(Mid(s, 2, InStr(1, s, ".") - 2)) / 10, "0.0#")
		j = InStr(1, Text2(10).Text, ",")
		If j > 0 Then Text2(10).Text = Strings.Left(Text2(10).Text, j - 1) & "." & Strings.Right(Text2(10).Text, Len(Text2(10).Text) - j)
		Text2(3).Text = Format(Val(Mid(s, InStr(1, s, ".") + 1)) * 10, "0")
	End Sub

	' Form1_ (WrIndex 11): "Армир" после открытия окна; конец расчета снимает ожидание WrIndex = 11
	Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
		' Disabling the timer first makes this a single run.
		Timer2.Enabled = False
		Command26_Click(Command26, New System.EventArgs())
		WrIndex = 0
	End Sub

	Private Sub mksewji_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mksewji.Click
		Dim ij As Short
		Dim bg As String
		bg = InputBox("Введите значение МАХ допустимой ширины продолжительного раскрытия трещины, мм", "Трещины")
		' The comma is turned into a point before Val, which reads only a point. Format can bring
		' a comma back, so the swap is done again after it. Example: "0,257" becomes "0.26". An
		' empty or cancelled input gives Val 0, and the menu text is left as it was.
		ij = InStr(1, bg, ",", CompareMethod.Text)
		If ij > 0 Then bg = Strings.Left(bg, ij - 1) & "." & Strings.Right(bg, Len(bg) - ij)
		bg = Format(Val(bg), "0.0#")
		ij = InStr(1, bg, ",", CompareMethod.Text)
		If ij > 0 Then bg = Strings.Left(bg, ij - 1) & "." & Strings.Right(bg, Len(bg) - ij)
		If bg = "" Or Val(bg) = 0 Then Exit Sub
		mksewji.Text = bg & " (мм) - Допустимая ширина продолжительного раскрытия"
	End Sub

	Private Sub mksewji1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mksewji1.Click
		Dim ij As Short
		Dim bg As String
		' Same parsing as mksewji_Click, for the short-term crack width.
		bg = InputBox("Введите значение МАХ допустимой ширины непродолжительного раскрытия трещины, мм", "Трещины")
		ij = InStr(1, bg, ",", CompareMethod.Text)
		If ij > 0 Then bg = Strings.Left(bg, ij - 1) & "." & Strings.Right(bg, Len(bg) - ij)
		bg = Format(Val(bg), "0.0#")
		ij = InStr(1, bg, ",", CompareMethod.Text)
		If ij > 0 Then bg = Strings.Left(bg, ij - 1) & "." & Strings.Right(bg, Len(bg) - ij)
		If bg = "" Or Val(bg) = 0 Then Exit Sub
		mksewji1.Text = bg & " (мм) - Допустимая ширина непродолжительного раскрытия"
	End Sub
End Class
