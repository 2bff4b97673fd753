' Collects inputs for a pile-cap (retaining wall) load calculation from soil and live load, which
' the report captions name. The load class and the wall-type checkbox fill in default values.
' Command3 runs raschet and, when a report is requested, builds it in Form3 by pasting a legend
' picture and four Form_gr diagrams under their captions through the clipboard. It waits on
' GraIndex while each diagram is drawn, then saves and reloads the report through a temporary
' file. Closing the form writes the inputs into the current PileGrid row of RosnTable as strings.
' The handlers share module state: IsLoaded, _combo3Flag, stext20/stext21 and _factorK.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class Form1_
	Inherits System.Windows.Forms.Form

	Public WithEvents Timer2 As Timer
	Private Sub Check3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3.CheckStateChanged
		' Checking hides Text20/Text21, saving their text in stext20/stext21 for the uncheck
		' branch. It then forces load class 4 and locks the combo. Combo3.SelectedIndex is set
		' before Text20/Text21 get "0"/"100" because class 4 blanks Text21 in
		' Combo3_SelectedIndexChanged; the other order would leave Text21 empty.
		If Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
			Text20.Visible = False
			Text21.Visible = False
			stext20 = Text20.Text
			stext21 = Text21.Text
			Combo3.SelectedIndex = 4
			InputBoxes(29).Visible = True
			Label35.Visible = True
			Image1.Image = Image4.Image
			Text20.Text = "0"
			Text21.Text = "100"
			Combo3.Enabled = False
		Else
			' The restored values are whatever stext20/stext21 held from the last check, so
			' unchecking without an earlier check writes their current contents back.
			Text20.Visible = True
			Text21.Visible = True
			InputBoxes(29).Visible = False
			Label35.Visible = False
			Image1.Image = Image3.Image
			Text20.Text = stext20
			Text21.Text = stext21
			Combo3.Enabled = True
		End If
	End Sub
	
	Private Sub Combo3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.SelectedIndexChanged
		Dim iCur1 As Short
		' IsLoaded is set True in Load, so index changes made while the form is being built
		' do nothing.
		If Not IsLoaded Then Exit Sub
		' FreeFile above 1 means file number 1 is open, and _combo3Flag marks a change made by
		' this handler itself. Either way the event is ignored, and the flag is cleared so the
		' next change is handled.
		If FreeFile > 1 Or _combo3Flag Then
			_combo3Flag = False
			
			Exit Sub
		End If
		' Classes 0–3 fix Text21 and the InputBoxes(6) name and make both read-only; class 4
		' blanks them for free entry.
		If Combo3.SelectedIndex = 0 Then
			Text21.ReadOnly = True
			InputBoxes(6).ReadOnly = True
			Text21.Text = "2.7"
			InputBoxes(6).Text = "8.94"
			
		End If
		If Combo3.SelectedIndex = 1 Then
			Text21.ReadOnly = True
			InputBoxes(6).ReadOnly = True
			Text21.Text = "2.5"
			' The typed K is normalised to a dot decimal twice. First so Val parses it, then again
			' because Format uses the current culture's separator. For example, "8,5" becomes
			' "8.5", Val gives 8.5, and the result is _factorK = 8.5 and "АК K=8.5". Empty or
			' non-numeric input gives Val = 0, so K becomes "0.0".
			SsString = InputBox("Задайте значение коэффициента К. Согласно пособия по проектированию подпорных стен К=11 для основных магистральных дорог, К=8 для внутренних хозяйственных дорог",  _
				"Коэффициент К")
			iCur1 = InStr(1, SsString, ",", CompareMethod.Text)
			If iCur1 > 0 Then
				SsString = Microsoft.VisualBasic.Left(SsString, iCur1 - 1) & "." & Microsoft.VisualBasic.Right(SsString, Len(SsString) - iCur1)
			End If
			SsString = Format(Val(SsString), "0.0##")
			iCur1 = InStr(1, SsString, ",", CompareMethod.Text)
			If iCur1 > 0 Then
				SsString = Microsoft.VisualBasic.Left(SsString, iCur1 - 1) & "." & Microsoft.VisualBasic.Right(SsString, Len(SsString) - iCur1)
			End If
			_factorK = Val(SsString)
			InputBoxes(6).Text = "АК K=" & SsString
			' Set before rewriting Items(1) so that a SelectedIndexChanged raised by the item
			' change exits at the flag check instead of prompting again.
			_combo3Flag = True
			Combo3.Items.Item(1) = InputBoxes(6).Text
		End If
		If Combo3.SelectedIndex = 2 Then
			Text21.ReadOnly = True
			InputBoxes(6).ReadOnly = True
			Text21.Text = "3.5"
			InputBoxes(6).Text = "НК-80"
		End If
		If Combo3.SelectedIndex = 3 Then
			Text21.ReadOnly = True
			InputBoxes(6).ReadOnly = True
			Text21.Text = "3.3"
			InputBoxes(6).Text = "НГ-60"
		End If
		If Combo3.SelectedIndex = 4 Then
			Text21.ReadOnly = False
			InputBoxes(6).ReadOnly = False
			Text21.Text = ""
			InputBoxes(6).Text = ""
		End If
		
		
		
	End Sub
	
	Private Sub Command14_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command14.Click
		' Disables this form while Form_gr is shown.
		Me.Enabled = False
		Form_gr.Show()
	End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim iii As Short
        ' _iter = 0 marks a fresh run: _factorIndex(0..8) is zeroed and, if a report is wanted
        ' (Check1), Form3's text is cleared before raschet fills ExtraBox.
        If _iter = 0 Then
            For iii = 0 To 8
                _factorIndex(iii) = 0
            Next
        End If
        If _iter = 0 And Check1.CheckState = System.Windows.Forms.CheckState.Checked Then Form3.RichTextBox1.Text = ""
		raschet()
        ' With a report requested, the reset and raschet run a second time, so the report uses the
        ' second pass's results.
        If _iter = 0 And Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
            If _iter = 0 Then
                For iii = 0 To 8
                    _factorIndex(iii) = 0
                Next
            End If
            If _iter = 0 And Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
                Form3.RichTextBox1.Text = ""
            End If
            Call raschet()
        End If
        If (_iter = 0) Then
            ' Colours are compared as OLE values so only the RGB counts; Color equality would also
            ' compare names. A red ExtraBox disables the diagrams button and hides Form_gr.
            If (ColorTranslator.ToOle(ExtraBox.BackColor) <> ColorTranslator.ToOle(Color.Red)) Then
                Command14.Enabled = True
            Else
                Command14.Enabled = False
                Form_gr.Visible = False
            End If
        End If
        Dim ccc As Short

4443:

        ' Label 4443 just above is where the clipboard error handler resumes on a retry, so a
        ' retry rebuilds the whole report from ExtraBox again.
        If _iter = 0 And Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
            Form3.RichTextBox1.Text = ExtraBox.Text

            Call redss()

            ' A missing legend picture jumps to 432, which reports it and resumes at 444, skipping
            ' the whole report build. From here on clipboard errors go to 33.
            On Error GoTo 432

            If Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
                Image5.Image = System.Drawing.Image.FromFile(sdir_ & "ps1_uk.png")
            Else
                Image5.Image = System.Drawing.Image.FromFile(sdir_ & "ps2.png")
            End If

            On Error GoTo 33

            Dim l As Short
            ' InStr is 1-based and SelectionStart 0-based, so a caption found at l = 101 starts at
            ' index 100. l - 2 puts the caret at 99, one character before the caption. Message 770
            ' is then sent to the box with the image on the clipboard.
            l = InStr(1, Form3.RichTextBox1.Text, "Рисунок. Условные обозначения, принятые в расчете", CompareMethod.Binary)
            If l > 0 Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Image5.Image)
                k_bufer = 0
                ' If the clipboard still lacks the image after setting, it is set up to three more
                ' times, and bufer is called on the third.
                Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(Image5.Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                Loop

                Form3.RichTextBox1.SelectionStart = l - 2
                Form3.RichTextBox1.SelectionLength = 0
                SendMessage(Form3.RichTextBox1.Handle.ToInt32(), 770, 0, 0)
            End If

            ' The Form_gr toggle states are stored (True as -1) because drawing the diagrams may
            ' change them. They are restored at label 445 on both the normal and the save-error
            ' path.
            Dim q10 As Short, q9 As Short, q8 As Short, q7 As Short, q6 As Short, q5 As Short, q4 As Short
            q10 = Form_gr.ToolStripButton1.Checked
            q9 = Form_gr.ToolStripButton3.Checked
            q8 = Form_gr.ToolStripButton4.Checked
            q7 = Form_gr.ToolStripButton5.Checked
            q6 = Form_gr.ToolStripButton6.Checked
            q5 = Form_gr.ToolStripButton7.Checked
            q4 = Form_gr.Option1.Checked


            ' For each of the four diagrams, GraIndex selects what Form_gr.Timer1 draws into
            ' DiagramBox. The wait loop pumps messages and ends only once GraIndex reads 0 again.
            ' Each caption is searched anew after earlier insertions, so shifted offsets do not
            ' matter.
            For ccc = 1 To 4
                GraIndex = ccc
                Form_gr.Timer1.Enabled = True
                Do While GraIndex <> 0
                    Application.DoEvents()
                Loop

                ' 1: design scheme; 2: loads on the wall, limit-state group I; 3: the same for
                ' group II; 4: section forces for group I.
                If ccc = 1 Then
                    l = InStr(1, Form3.RichTextBox1.Text, "Рисунок. Расчетная схема", CompareMethod.Binary)
                    If l > 0 Then
                        My.Computer.Clipboard.Clear()
                        My.Computer.Clipboard.SetImage(Form_gr.DiagramBox.Image)

                        k_bufer = 0
                        Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                            My.Computer.Clipboard.SetImage(Form_gr.DiagramBox.Image)
                            k_bufer = k_bufer + 1
                            If k_bufer = 3 Then bufer()
                        Loop

                        Form3.RichTextBox1.SelectionStart = l - 2
                        Form3.RichTextBox1.SelectionLength = 0
                        SendMessage(Form3.RichTextBox1.Handle.ToInt32(), 770, 0, 0)
                    End If

                End If

                If ccc = 2 Then
                    l = InStr(1, Form3.RichTextBox1.Text, "Рисунок. Схема нагрузок на стену по I группе ПС", CompareMethod.Binary)
                    If l > 0 Then
                        My.Computer.Clipboard.Clear()
                        My.Computer.Clipboard.SetImage(Form_gr.DiagramBox.Image)

                        k_bufer = 0
                        Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                            My.Computer.Clipboard.SetImage(Form_gr.DiagramBox.Image)
                            k_bufer = k_bufer + 1
                            If k_bufer = 3 Then bufer()
                        Loop

                        Form3.RichTextBox1.SelectionStart = l - 2
                        Form3.RichTextBox1.SelectionLength = 0
                        SendMessage(Form3.RichTextBox1.Handle.ToInt32(), 770, 0, 0)

                    End If
                End If


                If ccc = 3 Then
                    l = InStr(1, Form3.RichTextBox1.Text, "Рисунок. Схема нагрузок на стену по II группе ПС", CompareMethod.Binary)
                    If l > 0 Then
                        My.Computer.Clipboard.Clear()
                        My.Computer.Clipboard.SetImage(Form_gr.DiagramBox.Image)

                        k_bufer = 0
                        Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                            My.Computer.Clipboard.SetImage(Form_gr.DiagramBox.Image)
                            k_bufer = k_bufer + 1
                            If k_bufer = 3 Then bufer()
                        Loop

                        Form3.RichTextBox1.SelectionStart = l - 2
                        Form3.RichTextBox1.SelectionLength = 0
                        SendMessage(Form3.RichTextBox1.Handle.ToInt32(), 770, 0, 0)

                    End If
                End If

                If ccc = 4 Then
                    l = InStr(1, Form3.RichTextBox1.Text, "Рисунок. Усилия в сечениях по I группе ПС", CompareMethod.Binary)
                    If l > 0 Then

                        My.Computer.Clipboard.Clear()
                        My.Computer.Clipboard.SetImage(Form_gr.DiagramBox.Image)

                        k_bufer = 0
                        Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                            My.Computer.Clipboard.SetImage(Form_gr.DiagramBox.Image)
                            k_bufer = k_bufer + 1
                            If k_bufer = 3 Then bufer()
                        Loop

                        Form3.RichTextBox1.SelectionStart = l - 2
                        Form3.RichTextBox1.SelectionLength = 0
                        SendMessage(Form3.RichTextBox1.Handle.ToInt32(), 770, 0, 0)

                    End If
                End If

            Next

            ' A save failure jumps to 546, which reports it and resumes at 445. That skips showing
            ' Form3 but still restores the toggles.
            On Error GoTo 546

            Form3.RichTextBox1.SaveFile(stempdir_ & "sys$$$.rrr")
            b_wall = 1
            Form3.Show()

            On Error GoTo 5461

            ' The file is saved under stempdir_ but reloaded from the folder in Form1.Text14, so
            ' the reload works only when both name the same folder. A load failure shows a message
            ' and continues at 34.
            Form3.RichTextBox1.LoadFile(Form1.Text14.Text & "sys$$$.rrr")

            Form3.Frame1.Text = "Расчет нагрузок на ростверк (подпо" &
                                "рная стена) о грунта и полезной"

            On Error GoTo 0

            GoTo 34

5461:
            MsgBox("Не могу загрузить расчет нагрузок на ростверк (подпорная стена) о грунта" &
                   " и полезной!", MsgBoxStyle.Critical, "Расчет")

34:

            Form3.Show()

445:

            My.Computer.Clipboard.Clear()

            Form_gr.ToolStripButton1.Checked = q10
            Form_gr.ToolStripButton3.Checked = q9
            Form_gr.ToolStripButton4.Checked = q8
            Form_gr.ToolStripButton5.Checked = q7
            Form_gr.ToolStripButton6.Checked = q6
            Form_gr.ToolStripButton7.Checked = q5
            Form_gr.Option1.Checked = q4

            On Error GoTo 0

            Form3.RichTextBox1.SelectionStart = 1
            Form3.RichTextBox1.SelectionLength = 0
444:
        End If
        Exit Sub

33:

        ' A reply of 7 resumes after the failing statement, leaving the image out. Any other reply
        ' goes back to label 4443 and repeats the report build.
        ccc = MsgBox("Ошибка доступа к буферу обмена. Повторить попытку ?", 4 + 16, "Ошибка")
        If ccc = 7 Then
            Resume Next
        End If
        Resume 4443

432:
        If Check3.Checked Then
            ccc = MsgBox("Ошибка чтения файла ps1_uk.png.", MsgBoxStyle.Critical, "Ошибка")
        End If
        If Not Check3.Checked Then
            ccc = MsgBox("Ошибка чтения файла ps2.png.", MsgBoxStyle.Critical, "Ошибка")
        End If
        Resume 444

546:
        ccc = MsgBox("Ошибка сохранения отчета.", MsgBoxStyle.Critical, "Ошибка")

        Resume 445

	End Sub
	
	Private Sub fki_make()
		
	End Sub
	
	Private Sub checkis()
		Dim ss As Short
		' The depth is InputBoxes(3) + InputBoxes(4). Only the first failing rule is reported, and
		' each failure sets iresch = 1; nothing here resets it to 0. For example, depth 2.0 with
		' CI' = 0.6 skips the first rule (not below 1.5) and fails the second.
		If Val(InputBoxes(3).Text) + Val(InputBoxes(4).Text) < 1.5 And Val(InputBoxes(28).Text) > 0 Then
			ss = MsgBox("При заглублении менее 1.5м значение СI' следует принимать равным нулю !", MsgBoxStyle.Critical, "Ошибка")
			iresch = 1
		ElseIf Val(InputBoxes(3).Text) + Val(InputBoxes(4).Text) <= 3 And Val(InputBoxes(28).Text) > 0.5 Then 
            ss = MsgBox("При заглублении 3м и менее значение СI' следует принимать не более 0." &
                        "5т/м2 !", MsgBoxStyle.Critical, "Ошибка")
			iresch = 1
		ElseIf Val(InputBoxes(3).Text) + Val(InputBoxes(4).Text) <= 3 And Val(InputBoxes(27).Text) > 0.7 Then 
            ss = MsgBox("При заглублении 3м и менее значение СII' следует принимать не более 0" &
                        ".7т/м2 !", MsgBoxStyle.Critical, "Ошибка")
			iresch = 1
		Else
		End If
	End Sub
	
	Public Sub ekdid1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ekdid1.Click
		' ekdid1 and ekdid2 act as a pair of radio items: checking one unchecks the other.
		ekdid1.Checked = True
		ekdid2.Checked = False
	End Sub
	
	Public Sub ekdid2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ekdid2.Click
		ekdid2.Checked = True
		ekdid1.Checked = False
	End Sub
	
	Private Sub erfer_Click()
		
	End Sub
	
	Private Sub Form1__Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
		If WrIndex = 28 Then WrIndex = 29
	End Sub
	
	Private Sub Form1__FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' With load_f set, closing only hides the form and keeps its inputs on screen, without
		' saving them.
		If load_f Then
			e.Cancel = True
			Me.Visible = False
		Else
			' The inputs go into fixed columns 2 to 36 of the current PileGrid row. Flags are stored as
			' the strings "0" or "1".
			RosnTable(Form1.PileGrid.Row, 2) = Text2(0).Text
			RosnTable(Form1.PileGrid.Row, 3) = Text3.Text
			RosnTable(Form1.PileGrid.Row, 4) = Text4.Text
			RosnTable(Form1.PileGrid.Row, 5) = Text5.Text
			RosnTable(Form1.PileGrid.Row, 6) = Text6.Text
			If Check3.CheckState = System.Windows.Forms.CheckState.Unchecked Then
				RosnTable(Form1.PileGrid.Row, 7) = "0"
			Else
				RosnTable(Form1.PileGrid.Row, 7) = "1"
			End If
			RosnTable(Form1.PileGrid.Row, 8) = InputBoxes(29).Text
			RosnTable(Form1.PileGrid.Row, 9) = InputBoxes(23).Text
			RosnTable(Form1.PileGrid.Row, 10) = InputBoxes(5).Text
			RosnTable(Form1.PileGrid.Row, 11) = Text20.Text
			RosnTable(Form1.PileGrid.Row, 12) = Text21.Text
			RosnTable(Form1.PileGrid.Row, 13) = InputBoxes(24).Text
			RosnTable(Form1.PileGrid.Row, 14) = InputBoxes(6).Text
			RosnTable(Form1.PileGrid.Row, 15) = Str(Combo3.SelectedIndex)
			RosnTable(Form1.PileGrid.Row, 16) = InputBoxes(9).Text
			RosnTable(Form1.PileGrid.Row, 17) = InputBoxes(28).Text
			RosnTable(Form1.PileGrid.Row, 18) = InputBoxes(27).Text
			RosnTable(Form1.PileGrid.Row, 19) = InputBoxes(26).Text
			
			If Check2.CheckState = System.Windows.Forms.CheckState.Unchecked Then
				RosnTable(Form1.PileGrid.Row, 20) = "0"
			Else
				RosnTable(Form1.PileGrid.Row, 20) = "1"
			End If
			
			RosnTable(Form1.PileGrid.Row, 21) = Text2(6).Text
			RosnTable(Form1.PileGrid.Row, 22) = Text2(7).Text
			RosnTable(Form1.PileGrid.Row, 23) = Text2(8).Text
			RosnTable(Form1.PileGrid.Row, 24) = Text2(9).Text
			RosnTable(Form1.PileGrid.Row, 25) = Text2(10).Text
			If Not rferfr.Checked Then
				RosnTable(Form1.PileGrid.Row, 26) = "0"
			Else
				RosnTable(Form1.PileGrid.Row, 26) = "1"
			End If
			If Not SettingsMenuItem.Checked Then
				RosnTable(Form1.PileGrid.Row, 27) = "0"
			Else
				RosnTable(Form1.PileGrid.Row, 27) = "1"
			End If
			If Not ekdid1.Checked Then
				RosnTable(Form1.PileGrid.Row, 28) = "0"
			Else
				RosnTable(Form1.PileGrid.Row, 28) = "1"
			End If
			If Not ekdid2.Checked Then
				RosnTable(Form1.PileGrid.Row, 29) = "0"
			Else
				RosnTable(Form1.PileGrid.Row, 29) = "1"
			End If
			If Not SettingsMenuItemOne.Checked Then
				RosnTable(Form1.PileGrid.Row, 30) = "0"
			Else
				RosnTable(Form1.PileGrid.Row, 30) = "1"
			End If
			If Not SettingsMenuItemTwo.Checked Then
				RosnTable(Form1.PileGrid.Row, 31) = "0"
			Else
				RosnTable(Form1.PileGrid.Row, 31) = "1"
			End If
			If Not MenuItemGroup(1).Checked Then
				RosnTable(Form1.PileGrid.Row, 32) = "0"
			Else
				RosnTable(Form1.PileGrid.Row, 32) = "1"
			End If
			If Not MenuItemGroup(2).Checked Then
				RosnTable(Form1.PileGrid.Row, 33) = "0"
			Else
				RosnTable(Form1.PileGrid.Row, 33) = "1"
			End If
			If Not MenuItemGroup(3).Checked Then
				RosnTable(Form1.PileGrid.Row, 34) = "0"
			Else
				RosnTable(Form1.PileGrid.Row, 34) = "1"
			End If
			If Not MenuItemGroup(4).Checked Then
				RosnTable(Form1.PileGrid.Row, 35) = "0"
			Else
				RosnTable(Form1.PileGrid.Row, 35) = "1"
			End If
			RosnTable(Form1.PileGrid.Row, 36) = InputBoxes(3).Text
			Form1.Enabled = True
			Form1.Activate()
			Me.Visible = False
			Form1.Combo10.Items.Clear()
			Form1.Combo10.Items.Add("Все")
			Form1.Combo10.Items.Add("1")
			
			Form1.Combo10.SelectedIndex = 0
			' The combination list is reset to "Все" plus a single combination "1", and kombi.MS1
			' to two rows, so combinations from the earlier inputs do not carry over.
			kombi.MS1.Rows = 2
			Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
			' The close is cancelled unless Form1.Text18 reads "end", so a normal close saves, hides
			' the form and hands the loads of the stored inputs to the main window (Timer1).
			If Form1.Text18.Text <> "end" Then
				e.Cancel = True
				Timer1.Enabled = True
			End If
		End If
	End Sub
	
	Private Sub Form1__Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Load sets IsLoaded, which releases the early exits in Combo3_SelectedIndexChanged and
		' Resize, and resets both _iterM counters.
		IsLoaded = true
		_iterM = 0
		_iterMz = 0
		NewLine = Chr(13) & Chr(10)
	End Sub
	
	Private Sub Form1__Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
		Dim ss, ss1 As String
    If Not IsLoaded Then Exit Sub
    ' A minimized or maximized form can't be sized (VB6 raised error 384 here, which skipped the
    ' resize); a hidden form reads as minimized under Mono.
    If Me.WindowState <> System.Windows.Forms.FormWindowState.Normal Then Exit Sub
   On Error GoTo 4
    ' Each line converts the screen size to twips and integer-divides by twips per pixel, giving
    ' pixels. Str adds a leading space for positives, hence " 800" and " 600". Because of And, the
    ' fixed size is applied only when the width is not 800 and the height is not 600. A 1024×768
    ' screen gets it; an 800-wide one does not.
    ss = Str(VB6.PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) \ CDbl(VB6.TwipsPerPixelX))
    SysText9 = SysText8
    ss1 = Str(VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) \ CDbl(VB6.TwipsPerPixelY))
        If ss <> " 800" And ss1 <> " 600" Then
			Me.Height = VB6.TwipsToPixelsY(7230)
			Me.Width = VB6.TwipsToPixelsX(12840)
        End If
4:
	End Sub
	
	Private Sub kprklkf_Click()
		
	End Sub
	
	Private Sub kprklkf1_Click()
		
	End Sub
	
	Public Sub rferfr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rferfr.Click
		' Flips the check on each click; its state is saved as column 26 on close.
		If rferfr.Checked Then
			rferfr.Checked = False 
		Else
			rferfr.Checked = True
		End If
	End Sub
	
	Private Sub sdgt_Click()
		
	End Sub
	
	Private Sub sdgt2_Click()
		
	End Sub
	
	Private Sub sdgt3_Click()
		
	End Sub
	
	Private Sub sdgt4_Click()
		
	End Sub
	
	Private Sub sdgt5_Click()
		
	End Sub
	
	Private Sub sdgt6_Click()
		
	End Sub
	
	Private Sub sdgt7_Click()
		
	End Sub
	
	Public Sub sem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItemGroup.Click
		Dim Index As Short = MenuItemGroup.GetIndex(eventSender)
		Dim ipol As Short
		' Makes MenuItemGroup(1..4) exclusive: only the clicked index stays checked. Index 0, if
		' any, is not touched.
		For ipol = 1 To 4
			If Index = ipol Then
				MenuItemGroup(ipol).Checked = True
			Else
				MenuItemGroup(ipol).Checked = False
			End If
		Next 
	End Sub
	
	Private Sub sfg_Click()
		
	End Sub
	
	Public Sub stgl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SettingsMenuItem.Click
		' The three settings items are exclusive; each click handler checks its own item and
		' clears the other two.
		SettingsMenuItem.Checked = True
		SettingsMenuItemOne.Checked = False
		SettingsMenuItemTwo.Checked = False
	End Sub
	
	Public Sub stgl1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SettingsMenuItemOne.Click
		SettingsMenuItemOne.Checked = True
		SettingsMenuItem.Checked = False
		SettingsMenuItemTwo.Checked = False
	End Sub
	
	Public Sub stgl2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SettingsMenuItemTwo.Click
		SettingsMenuItemTwo.Checked = True
		SettingsMenuItemOne.Checked = False
		SettingsMenuItem.Checked = False
	End Sub
	
	Private Sub t1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles InputBoxes.TextChanged
		Dim Index As Short = InputBoxes.GetIndex(eventSender)
		Dim iCur1 As Short
		SysText9 = SysText8
		SsString = InputBoxes(Index).Text
		' Only the first comma is replaced, but writing Text raises this handler again, so commas
		' go one per pass. For example, "1,2,3" becomes "1.2,3" and then "1.2.3". Text without a
		' comma is left untouched, which ends the recursion.
		iCur1 = InStr(1, SsString, ",", CompareMethod.Text)
		If iCur1 > 0 Then
			SsString = Microsoft.VisualBasic.Left(SsString, iCur1 - 1) & "." & Microsoft.VisualBasic.Right(SsString, Len(SsString) - iCur1)
			InputBoxes(Index).Text = SsString
		End If
	End Sub
End Class
