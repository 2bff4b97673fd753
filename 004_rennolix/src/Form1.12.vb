' Runs the main form's calculation-screen events: help-menu items, the Command30 input buttons,
' toggled menu items, the reduction coefficient and the Grid1 table of pile X/Y coordinates. A
' single-cell edit, excluding a pile ("-"), restoring it ("+") or shifting a whole row or column
' ends in CheckPileCoordinates and then Command6_Click to recalculate. Grid1_ClickEvent wraps that
' recalculation with the bpole/bpole1 flags and puts the current cell back. Most editing handlers
' copy SysText8 into SysText9 before changing anything. Another handler collects processor, board,
' drive, domain and rights details into a key text and can save it, with an encoded copy, to a
' .pkl file.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

    Public WithEvents Combo14 As System.Windows.Forms.ComboBox
	Public WithEvents Command12 As System.Windows.Forms.Button
	Public WithEvents Label39 As System.Windows.Forms.Label
	Public WithEvents Label38 As System.Windows.Forms.Label
	Public WithEvents Timer3 As System.Windows.Forms.Timer
	Public WithEvents Command8 As System.Windows.Forms.Button
	Public WithEvents Command6 As System.Windows.Forms.Button
	''' <summary>
	''' Control arrays: each handler finds the element that raised the event with
	''' GetIndex(eventSender) and branches on that index.
	''' </summary>
	Public WithEvents Command30 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents Image2 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents Text2 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents Timer17 As Microsoft.VisualBasic.Compatibility.VB6.TimerArray

	''' <summary>
	''' Menu index picks the action: 0–2 and 4 open PDFs from sdir_, 5 opens Form2, 7 and 8 open web
	''' pages with stempdir as working folder, 10 checks for updates; 3, 6, 9 and higher do nothing
	''' here.
	''' </summary>
	Public Sub gbfds_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GbfdsMenuArray.Click
		Dim Index As Short = GbfdsMenuArray.GetIndex(eventSender)
		Dim opol, o999 As String
        If Index = 0 Then
            o999 = sdir_ & "2.02.03-85.pdf"
            OpenDocument(o999, sdir_)
        End If
        If Index = 1 Then
            o999 = sdir_ & "50-102-2003.pdf"
            OpenDocument(o999, sdir_)
        End If
        If Index = 2 Then
            o999 = sdir_ & "24.13330.2011.pdf"
            OpenDocument(o999, sdir_)
        End If
        If Index = 4 Then
            o999 = sdir_ & "help_sv.pdf"
            OpenDocument(o999, sdir_)
        End If
        If Index = 5 Then
            ' SysText8 is copied into SysText9 before Form2 opens.
            SysText9 = SysText8
            Call Form2.Show()
        End If
        If Index = 7 Then
            opol = stempdir
            OpenDocument("http:\\www.pile-design.example", opol)
        End If
        If Index = 8 Then
            opol = stempdir
            OpenDocument("http://pile-design.example/Program/history.pdf", opol)
        End If
        If Index = 10 Then CheckForUpdates()
    End Sub
	''' <summary>
	''' 0: the mesh of the indirect reinforcement under the support plate (Text17(0): -1 none, 0-3,
	''' and its step Text17(1), which cosven reads); 1: the pedestals of the cap in turn "1", "2X",
	''' "2Y", "4", with several of them kolpod for their distances; 2: a new anchor base in Combo12(0);
	''' 3: the name of the selected base.
	''' </summary>
	Private Sub Command30_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command30.Click
		Dim Index As Short = Command30.GetIndex(eventSender)
		Dim s As String
		If Index = 0 Then
			s = InputBox("Сетка косвенного армирования 100x100мм: -1 - нет, 0 - 3Вр-I, 1 - 4Вр-I, 2 - 5Вр-I, 3 - 8-A240", "Косвенное армирование", Text17(0).Text)
			' Cancelling the first prompt returns an empty string and keeps both old values; the
			' step prompt appears only after a mesh value was given.
			If s = "" Then Exit Sub
			Text17(0).Text = s
			s = InputBox("Шаг сеток, мм (60...150):", "Косвенное армирование", Text17(1).Text)
			If s <> "" Then Text17(1).Text = s
		End If
		If Index = 1 Then
			Select Case Command30(1).Text
				Case "1" : Command30(1).Text = "2X"
				Case "2X" : Command30(1).Text = "2Y"
				Case "2Y" : Command30(1).Text = "4"
				Case Else : Command30(1).Text = "1"
			End Select
			' This form is disabled before kolpod is shown, so input goes to kolpod while it is
			' open.
			If Command30(1).Text <> "1" Then Me.Enabled = False : kolpod.Show()
		End If
		If Index = 2 Then
			' The suggested name counts on from the list, e.g. with two bases listed the default
			' is "Б3".
			s = InputBox("Имя анкерной базы:", "Анкерная база", "Б" & Combo12(0).Items.Count + 1)
			If s = "" Then Exit Sub
			' Items.Add returns the new item's position, so the new base becomes the selected one
			' at once.
			Combo12(0).SelectedIndex = Combo12(0).Items.Add(s)
		End If
		' Renaming works only on a selected base; an empty answer keeps the old name.
		If Index = 3 And Combo12(0).SelectedIndex >= 0 Then
			s = InputBox("Имя анкерной базы:", "Анкерная база", Combo12(0).Text)
			If s <> "" Then Combo12(0).Items(Combo12(0).SelectedIndex) = s
		End If
	End Sub
    ''' <summary>
    ''' Starts target with workDir as working folder; only Win32Exception is caught, so a failed
    ''' start gives the caller no signal while other exceptions still propagate.
    ''' </summary>
    Friend Sub OpenDocument(ByVal target As String, ByVal workDir As String)
        Try
            ' UseShellExecute makes the shell open the file or URL with its associated program.
            ' Where the shell has no opener for it (Mono opens no folder or address), explorer.exe
            ' beside the program gets it, as the settlement program's work-folder items start it; a
            ' Win32Exception of that start, e.g. on Windows for a missing file, is dropped.
            Process.Start(New ProcessStartInfo(target) With {.WorkingDirectory = workDir, .UseShellExecute = True})
        Catch ex As System.ComponentModel.Win32Exception
            Try
                ' The target is wrapped in double quotes so a path with spaces reaches
                ' explorer.exe as one argument; UseShellExecute False starts that exe directly.
                Process.Start(New ProcessStartInfo(sdir_ & "explorer.exe", Chr(34) & target & Chr(34)) With {.WorkingDirectory = workDir, .UseShellExecute = False})
            Catch ex1 As System.ComponentModel.Win32Exception
            End Try
        End Try
    End Sub
	''' <summary>
	''' Needs at least three grid rows. The current row goes into _selectedRow and the column into
	''' sv8, and both are restored after Command6_Click, so the user's cell stays selected after the
	''' recalculation.
	''' </summary>
	Private Sub Grid1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Grid1.ClickEvent
        Dim sv8 As Short
		If Grid1.Rows < 3 Then Exit Sub
        _selectedRow = Grid1.Row
        sv8 = Grid1.Col
        SysText9 = SysText8
        ' bpole and bpole1 are True only for the Command6_Click call and are reset straight after
        ' it.
        bpole = True : bpole1 = True
        Call Command6_Click(Command6, New System.EventArgs())
        bpole = False : bpole1 = False
        Grid1.Row = _selectedRow
        Grid1.Col = sv8
    End Sub
	Private Sub Grid1_dblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Grid1.DblClick
        Dim mksva As String
		Dim X As Short
        Dim nsva1 As Short
        Dim sv5 As Short
		' Only columns 0 (X) and 1 (Y) prompt; in any other column mksva stays Nothing, which
		' equals "" in VB, so the handler exits.
		If Grid1.Col = 0 Then mksva = InputBox("Задайте новую координату X (""-"" нет сваи / ""+"" вернуть сваю)", "Корректировка координат")
        If Grid1.Col = 1 Then mksva = InputBox("Задайте новую координату Y (""-"" нет сваи / ""+"" вернуть сваю)", "Корректировка координат")
        If mksva = "" Then Exit Sub
        sv5 = Grid1.Col
        ' Val reads only a leading number, so "-", "+" and text give "0.0". A comma separator in
        ' the input is turned into a dot first, e.g. "1,25" becomes "1.25".
        X = InStr(1, mksva, ",", CompareMethod.Text)
        If X > 0 Then mksva = Strings.Left(mksva, X - 1) & "." & Strings.Right(mksva, Len(mksva) - X)
        ' "0.0##" keeps one to three decimals, e.g. 2 becomes "2.0" and 1.23456 becomes "1.235"; a
        ' decimal comma from the regional format is turned back into a dot below.
        Grid1.Text = Format(Val(mksva), "0.0##")
        X = InStr(1, Grid1.Text, ",", CompareMethod.Text)
        If X > 0 Then Grid1.Text = Strings.Left(Grid1.Text, X - 1) & "." & Strings.Right(Grid1.Text, Len(Grid1.Text) - X)
        ' "-" marks both X and Y of the row, so the pile leaves the set as a whole.
        If mksva = "-" Then
            SysText9 = SysText8
            Grid1.Col = 0 : Grid1.Text = "-"
            Grid1.Col = 1 : Grid1.Text = "-"
        End If
		' Any answer other than "+" skips the restore block.
		If mksva <> "+" Then GoTo k2m18
lll1:
		' Restoring reads the stored coordinates from srosk, row = PileGrid's current row (1 when
		' PileGrid has one row or no row selected), columns Row*2 and Row*2+1, e.g. grid row 3
		' takes srosk(n, 6) and srosk(n, 7).
		nsva1 = PileGrid.Row : If PileGrid.Rows = 1 Or nsva1 < 1 Then nsva1 = 1
		Grid1.Col = 0
		Grid1.Text = Format(Val(srosk(nsva1, Grid1.Row * 2)), "0.0##")
        X = InStr(1, Grid1.Text, ",", CompareMethod.Text)
        If X > 0 Then Grid1.Text = Strings.Left(Grid1.Text, X - 1) & "." & Strings.Right(Grid1.Text, Len(Grid1.Text) - X)
        Grid1.Col = 1
        Grid1.Text = Format(Val(srosk(nsva1, Grid1.Row * 2 + 1)), "0.0##")
        X = InStr(1, Grid1.Text, ",", CompareMethod.Text)
        If X > 0 Then Grid1.Text = Strings.Left(Grid1.Text, X - 1) & "." & Strings.Right(Grid1.Text, Len(Grid1.Text) - X)
k2m18:
        ' When CheckPileCoordinates leaves HasNonDashCell False, the row's stored coordinates are
        ' put back and the check runs again; the loop ends only once the flag is True.
        HasNonDashCell = False
        Call CheckPileCoordinates()
		If HasNonDashCell = False Then GoTo lll1
		' The edited column is restored, then the click handler recalculates.
		Grid1.Col = sv5
		Call Grid1_ClickEvent(Grid1, New System.EventArgs())
    End Sub
	Private Sub Grid1_MouseDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent) Handles Grid1.MouseDownEvent
		Dim nfl1, nc2 As Short
		Dim sv9 As Short
		Dim X As Short
        Dim mksva, slch As String
        ' Acts on right-click (button 2) only, on grids with at least three rows, and not in
        ' column 2.
        If eventArgs.button <> 2 Then Exit Sub
        If Grid1.Rows < 3 Then Exit Sub
        If Grid1.Col = 2 Then Exit Sub
        If Grid1.Text = "-" Then
            sv9 = MsgBox("Свая исключена из набора !", MsgBoxStyle.Exclamation, "Корректировка координат")
        Else
            ' While KeyMenuItem is available, no shift is made; Timer3 shows the
            ' demonstration-version message instead.
            If KeyMenuItem.Available = True Then
                Timer3.Enabled = True
            Else
                nfl1 = Grid1.Col : nc2 = Grid1.Row
                ' In "Ряд" mode the clicked row's Y text (column 1) is the key, and every row with
                ' the same Y text is shifted; otherwise the X text (column 0) is the key and the
                ' matching column of piles is shifted.
                If Command8.Text = "Ряд" Then
                    Grid1.Col = 1
                    slch = Grid1.Text
                    SysText9 = SysText8
                    Grid1.Col = nfl1
                    If Grid1.Col = 0 Then
                        mksva = InputBox("Задайте смещение всего ряда по Х", "Корректировка координат")
                        If mksva = "" Then
                            Exit Sub
                        End If
                        X = InStr(1, mksva, ",", CompareMethod.Text)
                        If X > 0 Then mksva = Strings.Left(mksva, X - 1) & "." & Strings.Right(mksva, Len(mksva) - X)
                        Grid1.Col = 1
                        ' Row 0 is the header, so the scan starts at 1. Cells are compared as
                        ' text, which matches equal values because every cell is written with the
                        ' same "0.0##" format.
                        For sv9 = 1 To Grid1.Rows - 1
                            Grid1.Row = sv9
                            If Grid1.Text = slch Then
                                Grid1.Col = 0
                                If Grid1.Text = "-" Then
                                    GoTo j9
                                End If
                                ' The shift is added to the cell value, e.g. "2.5" with an input
                                ' of "0,5" (already turned into "0.5") gives "3.0".
                                Grid1.Text = Format(Val(Grid1.Text) + Val(mksva), "0.0##")
                                X = InStr(1, Grid1.Text, ",", CompareMethod.Text)
                                If X > 0 Then Grid1.Text = Strings.Left(Grid1.Text, X - 1) & "." & Strings.Right(Grid1.Text, Len(Grid1.Text) - X)
                            End If
j9:
                            ' The comparison column is set back to Y before the next row, since
                            ' the shift moved the cursor to column 0.
                            Grid1.Col = 1
                        Next
                    Else
                        mksva = InputBox("Задайте смещение всего ряда по Y", "Корректировка координат")
                        If mksva = "" Then
                            Exit Sub
                        End If
                        X = InStr(1, mksva, ",", CompareMethod.Text)
                        If X > 0 Then mksva = Strings.Left(mksva, X - 1) & "." & Strings.Right(mksva, Len(mksva) - X)
                        For sv9 = 1 To Grid1.Rows - 1
                            Grid1.Row = sv9
                            If Grid1.Text = slch Then
                                If Grid1.Text = "-" Then
                                    GoTo j91
                                End If
                                Grid1.Text = Format(Val(Grid1.Text) + Val(mksva), "0.0##")
                                X = InStr(1, Grid1.Text, ",", CompareMethod.Text)
                                If X > 0 Then Grid1.Text = Strings.Left(Grid1.Text, X - 1) & "." & Strings.Right(Grid1.Text, Len(Grid1.Text) - X)
                            End If
j91:
                        Next
                    End If
                    GoTo kaaa1
                End If
                Grid1.Col = 0
                slch = Grid1.Text
                Grid1.Col = nfl1
                If Grid1.Col = 0 Then
                    mksva = InputBox("Задайте смещение всей колонки по Х", "Корректировка координат")
                    If mksva = "" Then
                        Exit Sub
                    End If
                    X = InStr(1, mksva, ",", CompareMethod.Text)
                    If X > 0 Then mksva = Strings.Left(mksva, X - 1) & "." & Strings.Right(mksva, Len(mksva) - X)
                    Grid1.Col = 0
                    ' Column mode scans the X key in column 0 and writes into column 0 for an X
                    ' shift.
                    For sv9 = 1 To Grid1.Rows - 1
                        Grid1.Row = sv9
                        If Grid1.Text = slch Then
                            Grid1.Col = 0
                            If Grid1.Text = "-" Then
                                GoTo j911
                            End If
                            Grid1.Text = Format(Val(Grid1.Text) + Val(mksva), "0.0##")
                            X = InStr(1, Grid1.Text, ",", CompareMethod.Text)
                            If X > 0 Then Grid1.Text = Strings.Left(Grid1.Text, X - 1) & "." & Strings.Right(Grid1.Text, Len(Grid1.Text) - X)
                        End If
j911:
                        Grid1.Col = 0
                    Next
                Else
                    mksva = InputBox("Задайте смещение всей колонки по Y", "Корректировка координат")
                    If mksva = "" Then
                        Exit Sub
                    End If
                    X = InStr(1, mksva, ",", CompareMethod.Text)
                    If X > 0 Then mksva = Strings.Left(mksva, X - 1) & "." & Strings.Right(mksva, Len(mksva) - X)
                    Grid1.Col = 0
                    For sv9 = 1 To Grid1.Rows - 1
                        Grid1.Row = sv9
                        If Grid1.Text = slch Then
                            ' For a Y shift the value is written in column 1, then the cursor
                            ' returns to the key column 0.
                            Grid1.Col = 1
                            If Grid1.Text = "-" Then
                                GoTo j912
                            End If
                            Grid1.Text = Format(Val(Grid1.Text) + Val(mksva), "0.0##")
                            X = InStr(1, Grid1.Text, ",", CompareMethod.Text)
                            If X > 0 Then Grid1.Text = Strings.Left(Grid1.Text, X - 1) & "." & Strings.Right(Grid1.Text, Len(Grid1.Text) - X)
                        End If
j912:
                        Grid1.Col = 0
                    Next
                End If
kaaa1:
                ' After any shift the coordinates are checked, the calculation reruns, and the
                ' clicked cell gets the focus back.
                Call CheckPileCoordinates()
                Call Command6_Click(Command6, New System.EventArgs())
                Grid1.Row = nc2 : Grid1.Col = nfl1 : Grid1.Focus()
            End If
        End If
    End Sub
	''' <summary>
	''' Flips CheckedMenuItem.Checked on each click.
	''' </summary>
	Public Sub iejj_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckedMenuItem.Click
		If CheckedMenuItem.Checked Then
			CheckedMenuItem.Checked = False
			Exit Sub
		Else : CheckedMenuItem.Checked = True
			Exit Sub
		End If
	End Sub
	Private Sub Image2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Image2.MouseMove
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
		Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
		Dim Index As Short = Image2.GetIndex(eventSender)
		' Moving the mouse over any Image2 element calls UpdateButtonVisibility while Command12 is
		' hidden.
		If Command12.Visible = False Then
			Call UpdateButtonVisibility()
		End If
	End Sub
	Public Sub kkkaaa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles IndirectReinforcementItem.Click
        ' Switching on is refused when Combo14's index is 1 to 4 and FreeFile() returns 1;
        ' switching off is always allowed.
        If IndirectReinforcementItem.Checked = False And (Combo14.SelectedIndex > 0 And Combo14.SelectedIndex < 5) And FreeFile() = 1 Then
            MsgBox("Выполняется только для ростверков под колонны или оборудование", MsgBoxStyle.Information, "Косвенное армирование")
            Exit Sub
        End If
        ' The two labels, Text2(45), Text2(46) and Command30(0) are shown and hidden together with
        ' the check mark.
        If IndirectReinforcementItem.Checked = False Then
            IndirectReinforcementItem.Checked = True
            Label38.Visible = True : Label39.Visible = True : Text2(45).Visible = True : Text2(46).Visible = True : Command30(0).Visible = True
        Else
            IndirectReinforcementItem.Checked = False
            Label38.Visible = False : Label39.Visible = False : Text2(45).Visible = False : Text2(46).Visible = False : Command30(0).Visible = False
        End If
    End Sub
	Public Sub m_kl_ish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_kl_ish.Click
        Dim ind As Short
		Dim nregkey As String = "HARDWARE\DESCRIPTION\System\CentralProcessor"
		Dim count_kl As Integer = My.Computer.Registry.LocalMachine.OpenSubKey(nregkey, False).SubKeyCount
        Dim o_key_bios As Object = My.Computer.Registry.LocalMachine.OpenSubKey("HARDWARE\\DESCRIPTION\\SYSTEM\\CentralProcessor\\0", False)
        Dim key_text As String
        Dim ind1 As Short
        Dim ssa_code, sat, s_cu As String
        Dim ind2 As Short
        Dim At, hdSerial, atp, ssa, tx1sa As String
		Dim ijk As Short

        Dim vv As String = "E"
        Dim infoNet As NetworkInformation = NetworkInformation.LocalComputer
        ' If IsAdministrator raises an error, Resume 3 continues at label 3 with vv still "E";
        ' otherwise vv is "A" for administrator or "U".
        On Error GoTo 2
        b_admin = IsAdministrator()
        If b_admin = False Then vv = "U" Else vv = "A"
        On Error GoTo 0
3:
        KeyMenuItem.Enabled = False
        Randomize()
        ' Picks a random 1-based position in SysText3 and then that character's code, e.g. length
        ' 10 and Rnd 0.37 give position 4; an empty SysText3 leaves both at 0.
        ijk = Int(Len(SysText3) * Rnd() + 1)
        If Len(SysText3) = 0 Then ijk = 0 : ind = 0
        If ijk > Len(SysText3) Then ijk = Len(SysText3)
        If ijk <> 0 Then
            ind = ijk
            ijk = Asc(Mid(SysText3, ijk, 1))
        End If

        SysText9 = SysText8
        ssa = "" : atp = "*" : hdSerial = "*" : At = "*"
        ' Hardware and drive details are read only when the program path has a drive letter
        ' (second character ":"); otherwise the "*" placeholders stay.
        If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then Module1.DriveInfo = Module1.FileSystem.GetDrive(Module1.FileSystem.GetDriveName(Strings.Left(My.Application.Info.DirectoryPath, 2)))
        If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then ssa = GetMotherBoardID() & GetProcessorID()
        If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then
            atp = ssa
            ssa = ""
            ' Only printable ASCII 33–126 is kept, so spaces and control characters drop out
            ' before the ID is wrapped in "|".
            For ind2 = 1 To Len(atp)
                If Asc(Mid(atp, ind2, 1)) >= 33 And Asc(Mid(atp, ind2, 1)) <= 126 Then
                    ssa = ssa & Mid(atp, ind2, 1)
                End If
            Next
            atp = "|" & ssa & "|"
            hdSerial = Str(Module1.DriveInfo.SerialNumber)
        End If
        At = Str(Module1.DriveInfo.TotalSize)
        S11SysText1 = ""
        ' KeyMenuItem stays disabled while Timer17(3) runs and messages are pumped until
        ' S11SysText1 becomes non-empty.
        Timer17(3).Enabled = True
L0:     If S11SysText1 = "" Then
            System.Windows.Forms.Application.DoEvents() : GoTo L0
        End If
        KeyMenuItem.Enabled = True
        s_cu = S11SysText

        ssa_code = ""
        ' Each character's code is raised by its 1-based position: the first by 1, the second by
        ' 2, and so on.
        For ind1 = 1 To Len("SV_6.20.1")
            ssa_code = ssa_code & Chr(Asc(Mid("SV_6.20.1", ind1, 1)) + ind1)
        Next

        lblValue.Text = o_key_bios.GetValue("ProcessorNameString")

        Dim al_cx3 As String
        al_cx3 = infoNet.DomainName
        sat = "Other"
        ' The domain name is compared case-insensitively with spellings that mix Latin and
        ' Cyrillic letters; one group gives "S", another "Z", and anything else "Other".
        If LCase(al_cx3) = LCase("CO1Б") Or LCase(al_cx3) = LCase("CO1B") Or LCase(al_cx3) = LCase("CO1Б") Or LCase(al_cx3) = LCase("СО1Б") Or LCase(al_cx3) = LCase("СО1B") Or LCase(al_cx3) = LCase("CO1B") Then
            sat = "S"
        End If
        If LCase(al_cx3) = LCase("СО1а") Or LCase(al_cx3) = LCase("CO1a") Then
            sat = "Z"
        End If

        ' The saved key text adds the "code:" part, which the message box below leaves out.
        key_text = "Key: " & "SV_6.20.1* " & s_cu & "*" & Str(ind) & "*" & Str(ijk + 4566) & "*" & "code:" & ssa_code & vbNewLine & "MB+P: " & atp & vbNewLine & "HD(#): " & hdSerial & vbNewLine & "HD(s): " & At & vbNewLine & "HP: " & My.Application.Info.DirectoryPath & vbNewLine & "pr: _" & lblValue.Text & "_" & vbNewLine & "OS: " & OsString & vbNewLine & "STATUS: " & vv & vbNewLine & "NET: " & sat
        ijk = MsgBox("Key: " & "SV_6.20.1* " & s_cu & "*" & Str(ind) & "*" & Str(ijk + 4566) & vbNewLine & "MB+P: " & atp & vbNewLine & "HD(#): " & hdSerial & vbNewLine & "HD(s): " & At & vbNewLine & "HP: " & My.Application.Info.DirectoryPath & vbNewLine & "pr: _" & lblValue.Text & "_" & vbNewLine & "OS: " & OsString & vbNewLine & "STATUS: " & vv & vbNewLine & "NET: " & sat, 0 + 64, "Ключ")

        ' Style 4+32 is Yes/No with a question icon, and the result 6 means Yes.
        ijk = MsgBox("Сохранить параметры ключа в файл на диск ?", 4 + 32, "Параметры ключа")
        On Error GoTo 1
        If ijk = 6 Then
            getfileOpen.Title = "Cохранение файла"
            getfileSave.Title = "Cохранение файла"
            getfileOpen.Filter = "Фаилы (*.pkl)|*.pkl"
            getfileSave.Filter = "Фаилы (*.pkl)|*.pkl"
            getfileOpen.FileName = hdSerial & "_" & "SV_6.20.1"
            getfileSave.FileName = hdSerial & "_" & "SV_6.20.1"
            If getfileSave.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            getfileOpen.FileName = getfileSave.FileName

            tx1sa = getfileOpen.FileName
            ' ".pkl" is added when the chosen name lacks it; the check is case-sensitive.
            If Strings.Right(tx1sa, 4) <> ".pkl" Then
                tx1sa = tx1sa & ".pkl"
            End If

            ' The file holds the key text, the processor name and their total length, then one
            ' number per key character: its code plus the code of the processor-name character,
            ' cycling through the name. With a 3-character name, key character 4 pairs with name
            ' character 1. An empty name makes Asc fail and ends in the write-error message.
            FileOpen(1, tx1sa, OpenMode.Output)
            WriteLine(1, key_text)
            WriteLine(1, lblValue.Text)
            WriteLine(1, Len(key_text) + Len(lblValue.Text))
            ind = 1
            For ijk = 1 To Len(key_text)
                WriteLine(1, Format(Asc(Mid(key_text, ijk, 1)) + Asc(Mid(lblValue.Text, ind, 1)), "0"))
                ind = ind + 1
                If ind > Len(lblValue.Text) Then ind = 1
            Next
            FileClose(1)
        End If
        On Error GoTo 0
        Exit Sub
1:      MsgBox("Ошибка записи файла.", 16, "Ошибка записи") : On Error GoTo 0 : Exit Sub

2:
        Resume 3
    End Sub
	Public Sub kpr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles KprMenuItem.Click
		Dim nk As Short
		Dim skp As String
		' Empty or non-numeric input gives Val 0, formatted "0.0", which fails the check below and
		' changes nothing; 1 itself is accepted.
		skp = InputBox("Введите значение коэффициента приведения расчетных нагрузок к нормативным (>1)", "Расчет по II группе предельных состояний")
		nk = InStr(1, skp, ",", CompareMethod.Text)
		SysText9 = SysText8
		If nk > 0 Then skp = Strings.Left(skp, nk - 1) & "." & Strings.Right(skp, Len(skp) - nk)
		skp = Format(Val(skp), "0.0#####")
		nk = InStr(1, skp, ",", CompareMethod.Text)
		If nk > 0 Then skp = Strings.Left(skp, nk - 1) & "." & Strings.Right(skp, Len(skp) - nk)
		If skp = "" Or Val(skp) < 1 Then
			Exit Sub
		End If
		KprMenuItem.Text = skp & " - Коэффициент приведения расчетных нагрузок к нормативным"
        ' Val reads the leading number of the menu text, e.g. "1.15 - Коэффициент…" gives 1.15, so
        ' the menu caption also stores the value.
        n_kpr_text = Val(KprMenuItem.Text)
        ' Values above 1.4 only raise a warning and are kept.
        If n_kpr_text > 1.4 Then MsgBox("Внимание! Вы задали очень большой коэффициент! Обычно он имеет значение от 1.1 до 1.4", MsgBoxStyle.Exclamation, "Коэффициент")
    End Sub
    Private Sub kprklkf_Click()
    End Sub
    ' The unregistered program's limits (cap sides, pile length, the coordinate table) start
    ' Timer3: its tick tells the user so.
    Private Sub Timer3_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer3.Tick
        ' The timer is stopped before the modal message, so each start gives one message.
        Timer3.Enabled = False
        MsgBox("Вы работаете с демонстрационной версией программы !", 48, "Сообщение программы")
    End Sub

End Class
