Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' "К_№": the pile cluster of the current cap for the load chosen in Combo10 (taken from
	''' kombi by indxx) with the maximum load set (ireg = 1) on the regular layout, without the
	''' pile-load picture (iregs = 0). iothos is
	''' cleared when the run ends without an input error, which the settlement report waits for.
	''' </summary>
	Private Sub Command36_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command36.Click
		Dim sv As Boolean = bpole
		bpole = False
		Call RunCluster(1, 0)
		bpole = sv
	End Sub

	''' <summary>
	''' "Сваи МАХ": the maximum load set on the regular layout with the pile loads shown in kust
	''' (iregs = 1).
	''' </summary>
	Private Sub Command13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command13.Click
		Dim sv As Boolean = bpole
		bpole = False
		Call RunCluster(1, 1)
		bpole = sv
	End Sub

	''' <summary>
	''' "Сваи MIN": as Command13 with the minimum load set (fields 14 to 18, ireg = -1, iregs = 2).
	''' </summary>
	Private Sub Command14_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command14.Click
		Dim sv As Boolean = bpole
		bpole = False
		Call RunCluster(-1, 2)
		bpole = sv
	End Sub

	''' <summary>
	''' "К_№ XY": as Command36 with the pile coordinates from Grid1 (bpole).
	''' </summary>
	Private Sub Command39_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command39.Click
		Dim sv As Boolean = bpole
		bpole = True
		Call RunCluster(1, 0)
		bpole = sv
	End Sub

	''' <summary>
	''' "СваиXY МАХ": the maximum load set with the pile coordinates from Grid1, pile loads shown
	''' in kust (iregs = 3).
	''' </summary>
	Private Sub Command15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command15.Click
		Dim sv As Boolean = bpole
		bpole = True
		Call RunCluster(1, 3)
		bpole = sv
	End Sub

	''' <summary>
	''' "СваиXY MIN": the minimum load set with the pile coordinates from Grid1 (iregs = 4).
	''' </summary>
	Private Sub Command16_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command16.Click
		Dim sv As Boolean = bpole
		bpole = True
		Call RunCluster(-1, 4)
		bpole = sv
	End Sub

	Private _kustRegs As Short

	''' <summary>
	''' Shared body of Command36/14/39/16. For a chosen load (Combo10 above 0) its values are put
	''' into the load fields first; Command2_Click then lays out the piles, shares the loads and
	''' checks the cluster. ireg = -1 selects the minimum set there; iregs 1 to 4 (Сваи МАХ/MIN,
	''' СваиXY МАХ/MIN) also draw the pile loads into kust, 0 does not.
	''' </summary>
	Private Sub RunCluster(ByVal isReg As Short, ByVal regs As Short)
		' The last pile-load picture asked for (iregs 1 to 4), which Timer18 draws again when kust is resized.
		If regs > 0 Then _kustRegs = regs
		ierror = 0
		If PileGrid.Rows <= 1 Then
			MsgBox("Укажите марку ростверка.", MsgBoxStyle.Exclamation, "Расчет")
			ierror = 1
			Exit Sub
		End If
		If Combo10.SelectedIndex > 0 And Not b_control_zapusk Then
			Call indxx()
			If CombinedModeItem.Checked = False Then Call minus_()
		End If
		If isReg = -1 Then ireg = -1 Else ireg = 1
		iregs = regs
		' A check the user runs writes the full text of the run (bindxx); the runs of the
		' reinforcement (b_control_zapusk) and of the group selection (icheck) do not.
		Dim sb As Boolean = bindxx
		bindxx = Not b_control_zapusk And icheck <> 1
		Call Command2_Click(Command2, New System.EventArgs())
		bindxx = sb
		iregs = 0
		If ierror <> 1 Then iothos = 0
	End Sub

	''' <summary>
	''' "Куст": the pile cluster of the current cap on the regular layout, both load sets: the
	''' minimum set is checked alone, the maximum set as "Сваи МАХ" does, with its pile loads in
	''' kust (iregs 1, or 3 with the coordinates) and the cluster report.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Call RunKust(False)
	End Sub

	''' <summary>
	''' "Куст X-Y": as Command1 with the pile coordinates from Grid1.
	''' </summary>
	Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
		Call RunKust(True)
	End Sub

	Private Sub RunKust(ByVal xy As Boolean)
		If Form11.Visible = True Then Exit Sub
		If PileGrid.Rows <= 1 Then MsgBox("Укажите марку ростверка.", vbExclamation, "Расчет") : Exit Sub
		If Combo10.Items.Count <= 1 And Not (Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2) Then MsgBox("Не заданы нагрузки.", vbExclamation, "Нагрузки") : Exit Sub
		If Combo9.Items.Count <> 0 And Combo9.SelectedIndex = -1 And PileCapacityForm.Check9.Checked = True Then
			MsgBox("Выберите из списка скважину для присвоения текущему ростверку!", vbExclamation, "Скважины")
			Exit Sub
		End If
		If xy And Grid1.Visible = False Then
			MsgBox("Не задана таблица с координатами свай.", vbExclamation, "Сваи")
			Exit Sub
		End If
		b_cmd1_press = True
		icheck = 0
		HelpText.BackColor = Color.White
		HelpText.Text = ""
		ReportBox.Text = ""
		Dim sv As Boolean = bpole
		bpole = xy
		' The minimum set is checked first and makes no report; the maximum set runs only when it
		' passed, and last, because every run clears the text and Form3 (the cost report of setka),
		' so the text and the report of the maximum set stay. R is loaded as the maximum set loads it.
		If Not b_ms1_click Then
			If Check4.CheckState = CheckState.Unchecked Then snag = Text2(13).Text Else snag = Text2(47).Text
			icheck = 1
			Call RunCluster(-1, 0)
			icheck = 0
		End If
		' The maximum set runs as "Сваи МАХ" does (b_cmd1_press off), which draws its pile loads.
		b_cmd1_press = False
		If ierror <> 1 And HelpText.BackColor <> Color.Red Then Call RunCluster(1, If(xy, 3, 1))
		bpole = sv
		If ierror <> 1 And iarm_sva = 0 Then Call RefreshDisplay()
	End Sub

	''' <summary>
	''' "Проверить плиту": the cap slab by material (punching, inclined sections, anchorage) with
	''' the report in ReportBox. With Combo10 at "Все" every load is checked in turn, and the run
	''' stops at the first load that fails; the selection goes back to "Все".
	''' </summary>
	Private Sub Command37_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command37.Click
		Call CheckSlab(False)
	End Sub

	''' <summary>
	''' "Проверить плиту XY": as Command37 with the pile coordinates from Grid1.
	''' </summary>
	Private Sub Command38_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command38.Click
		Call CheckSlab(True)
	End Sub

	Private Sub CheckSlab(ByVal xy As Boolean)
		Dim iv, k, k1, k2 As Short
		If PileGrid.Rows <= 1 Then MsgBox("Укажите марку ростверка.", vbExclamation, "Расчет") : Exit Sub
		iv = Combo10.SelectedIndex
		If iv <= 0 And Combo10.Items.Count > 1 Then
			k1 = 1 : k2 = Combo10.Items.Count - 1
		Else
			k1 = iv : k2 = iv
		End If
		b_cmd1_press = False
		ReportBox.BackColor = Color.White
		For k = k1 To k2
			If k >= 0 And k < Combo10.Items.Count Then Combo10.SelectedIndex = k
			If xy Then
				Command39_Click(Command39, New System.EventArgs())
			Else
				Command36_Click(Command36, New System.EventArgs())
			End If
			If ierror = 1 Or ReportBox.BackColor.Equals(Color.Red) Then Exit For
		Next k
		If iv >= 0 And iv < Combo10.Items.Count And iv <> Combo10.SelectedIndex Then
			If ReportBox.BackColor.Equals(Color.Red) = False Then Combo10.SelectedIndex = iv
		End If
		If ReportBox.Visible = False And ierror <> 1 Then Call Command18_Click(Command18, New System.EventArgs())
	End Sub

	''' <summary>
	''' Puts the load chosen in Combo10 (its number is the leading digits of the item, "3к" is
	''' load 3) from kombi.MS1 into both load sets: N, Mx, My, Tx, Ty into fields 1, 2, 7, 8, 9 and
	''' 14 to 18. Wall types (Combo14 1 and 2) take their loads from Form1_ and are left alone.
	''' </summary>
	Private Sub indxx()
		Dim r, sr, sc As Short
		If Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2 Then Exit Sub
		If Combo10.SelectedIndex <= 0 Then Exit Sub
		r = Val(Combo10.Text)
		If r < 1 Or r > kombi.MS1.Rows - 1 Then Exit Sub
		sr = kombi.MS1.Row : sc = kombi.MS1.Col
		kombi.MS1.Row = r
		kombi.MS1.Col = 1 : Text2(1).Text = DotText(kombi.MS1.Text) : Text2(14).Text = Text2(1).Text
		kombi.MS1.Col = 2 : Text2(2).Text = DotText(kombi.MS1.Text) : Text2(15).Text = Text2(2).Text
		kombi.MS1.Col = 3 : Text2(7).Text = DotText(kombi.MS1.Text) : Text2(16).Text = Text2(7).Text
		kombi.MS1.Col = 4 : Text2(8).Text = DotText(kombi.MS1.Text) : Text2(17).Text = Text2(8).Text
		kombi.MS1.Col = 5 : Text2(9).Text = DotText(kombi.MS1.Text) : Text2(18).Text = Text2(9).Text
		kombi.MS1.Row = sr : kombi.MS1.Col = sc
	End Sub

	''' <summary>
	''' kombi hands the combinations typed into it to the current cap when it closes: they are
	''' stored (prisvoenie) and the cap is shown again, so that Combo10 lists them, as on a change
	''' of cap.
	''' </summary>
	Friend Sub TakeLoads()
		If PileGrid.Rows <= 1 Or Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2 Then Exit Sub
		prisvoenie()
		_currentGridRow = 0
		Ms1ChangeIndex = 2
		Call MS1_RowColChange(PileGrid, New System.EventArgs())
		Ms1ChangeIndex = 0
	End Sub

	''' <summary>
	''' The loads are given with their signs, but without the combined mode the cap takes them as
	''' magnitudes with the direction buttons: a negative Mx turns Command11 to the left, a
	''' negative My turns Command12 towards the viewer, and the fields keep the absolute values.
	''' </summary>
	Private Sub minus_()
		Dim i As Short
		If Val(Text2(2).Text) < 0 Then
			Command11.Image = Command23.Image : Command11.Text = "Направление Мх (влево)"
		ElseIf Val(Text2(2).Text) > 0 Then
			Command11.Image = Command22.Image : Command11.Text = "Направление Мх (вправо)"
		End If
		If Val(Text2(7).Text) < 0 Then
			Command12.Image = Command20.Image : Command12.Text = "Направление Мy (на себя)"
		ElseIf Val(Text2(7).Text) > 0 Then
			Command12.Image = Command21.Image : Command12.Text = "Направление Мy (от себя)"
		End If
		For Each i In New Short() {2, 7, 8, 9, 15, 16, 17, 18}
			If Val(Text2(i).Text) < 0 Then Text2(i).Text = DotText(Str(Math.Abs(Val(Text2(i).Text))))
		Next
	End Sub

	''' <summary>
	''' Number text with a point as the decimal separator and no leading blank, as Val reads it.
	''' </summary>
	Private Function DotText(ByVal s As String) As String
		Return Trim(Replace(s, ",", "."))
	End Function

	''' <summary>
	''' "Переключатель окон": swaps the results text (HelpText) and the report of the slab check
	''' (ReportBox) in the results frame.
	''' </summary>
	Private Sub Command18_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command18.Click
		If ReportBox.Visible Then
			ReportBox.Visible = False
			HelpText.Visible = True
			HelpText.BringToFront()
		Else
			ReportBox.Visible = True
			HelpText.Visible = False
			ReportBox.BringToFront()
		End If
	End Sub

	''' <summary>
	''' "Нагрузки": the load table of the current cap. Retaining walls (Combo14 1 and 2) take
	''' their loads in Form1_, every other type the combinations in kombi.
	''' </summary>
	Private Sub Command31_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command31.Click
		If PileGrid.Rows <= 1 Then
			MsgBox("Укажите марку ростверка.", MsgBoxStyle.Exclamation, "Нагрузки")
			If WrIndex = 28 Then WrIndex = 29
			Exit Sub
		End If
		If Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2 Then
			Form1_.Show()
			Form1_.Activate()
		Else
			kombi.Show()
			kombi.Activate()
			If WrIndex = 28 Then WrIndex = 29
		End If
	End Sub

	''' <summary>
	''' Type of contact with the soil: switches between piles-columns and friction piles (isvsto 1
	''' and 0) and keeps Form44's button in step, as Form44's own handler does.
	''' </summary>
	Private Sub Command40_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command40.Click
		Dim tstr As String = "Контакт с грунтом: "
		If Command40.Text = tstr & "Сваи - стойки" Then
			Command40.Text = tstr & "Сваи висячие"
			Form44.Command40.Text = tstr & "Сваи висячие"
			isvsto = 0
		Else
			Command40.Text = tstr & "Сваи - стойки"
			Form44.Command40.Text = tstr & "Сваи - стойки"
			isvsto = 1
		End If
	End Sub

	''' <summary>
	''' Pile bearing capacity by soil: hands the pile of the current cap to PileCapacityForm (the
	''' reverse of its CopyInputsToMainForm: top mark, section in mm, length, type, borehole and
	''' pile concrete). From nesush (irasfd = 1) only the data go over; a click opens the form.
	''' </summary>
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		Dim sh As Short
		PileCapacityForm.Text2(48).Text = Text2(48).Text
		PileCapacityForm.Text2(3).Text = Format(Val(Text2(3).Text) * 1000, "0")
		PileCapacityForm.Text2(10).Text = Text2(10).Text
		PileCapacityForm.Option2.Checked = DrivenPileItem.Checked
		PileCapacityForm.Combo9.Items.Clear()
		For sh = 1 To Combo9.Items.Count
			PileCapacityForm.Combo9.Items.Add(VB6.GetItemString(Combo9, sh - 1))
		Next sh
		If Combo9.SelectedIndex < PileCapacityForm.Combo9.Items.Count Then PileCapacityForm.Combo9.SelectedIndex = Combo9.SelectedIndex
		If Combo11.SelectedIndex < PileCapacityForm.Combo11.Items.Count Then PileCapacityForm.Combo11.SelectedIndex = Combo11.SelectedIndex
		If irasfd = 1 Then Exit Sub
		If PileGrid.Rows <= 1 Then MsgBox("Укажите марку ростверка.", MsgBoxStyle.Exclamation, "Расчет") : Exit Sub
		Me.Enabled = False
		PileCapacityForm.Show()
		PileCapacityForm.Activate()
	End Sub

	''' <summary>
	''' Pile bearing capacity by static sounding: Form44 with the pile type of the current cap;
	''' Form44 gives the form back and the results when it closes.
	''' </summary>
	Private Sub Command49_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command49.Click
		If PileGrid.Rows <= 1 Then MsgBox("Укажите марку ростверка.", MsgBoxStyle.Exclamation, "Расчет") : Exit Sub
		Form44.Option1.Checked = DrivenPileItem.Checked
		Me.Enabled = False
		Form44.Show()
		Form44.Activate()
	End Sub

	''' <summary>
	''' "Выполнять расчет на трещинообразование": switches the crack check; the detailed crack
	''' option (RfweMenuItem) needs it and goes off with it.
	''' </summary>
	Public Sub tyjt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DetailMenuItem.Click
		If DetailMenuItem.Checked Then
			DetailMenuItem.Checked = False
			RfweMenuItem.Checked = False
		Else
			DetailMenuItem.Checked = True
		End If
	End Sub
End Class
