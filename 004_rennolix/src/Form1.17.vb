' Handles part of the main form: it switches between the design-scheme view and the
' pile-coordinate grid, keeps groups of menu items mutually exclusive, and opens the soil-weight,
' borehole and plan windows with data prepared from this form. Picture1_Click uses Grid1.Visible
' as its mode flag and swaps which command and option buttons are enabled or visible. Many
' handlers copy SysText8 into SysText9 whenever a setting changes. shema_Click carries plan-window
' settings across a close and reopen, and rebuilds FiguresGrid from BoreholeForm.SoilGrid. Text15
' and its key handler accept typed input only one appended character at a time, and end the
' program otherwise.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
	
    Public WithEvents Check4_4 As System.Windows.Forms.CheckBox
    Public WithEvents Command19 As System.Windows.Forms.Button
    Public WithEvents Command24 As System.Windows.Forms.Button
    Public WithEvents Command25 As System.Windows.Forms.Button
    Public WithEvents Command26 As System.Windows.Forms.Button
    Public WithEvents Command11 As System.Windows.Forms.Button
    Public WithEvents Text9 As System.Windows.Forms.TextBox
    Public WithEvents Text7 As System.Windows.Forms.TextBox
    Public WithEvents Command16 As System.Windows.Forms.Button
    Public WithEvents Command15 As System.Windows.Forms.Button
    Public WithEvents Command14 As System.Windows.Forms.Button
    Public WithEvents Command13 As System.Windows.Forms.Button
    Public WithEvents Command7 As System.Windows.Forms.Button
    Public WithEvents Command10 As System.Windows.Forms.Button
    Public WithEvents Command38 As System.Windows.Forms.Button
    Public WithEvents Command37 As System.Windows.Forms.Button
    Public WithEvents Text15 As System.Windows.Forms.TextBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Command5 As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Restarted by every key press in Text15, so its countdown begins again after each typed
    ''' character.
    ''' </summary>
    Public WithEvents Timer5 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Control arrays indexed by Short: Option1 is used at indices 0 to 3, and Text1 indices 2 to 5
    ''' swap the picture in Image2(0).
    ''' </summary>
    Public WithEvents Label3 As VB6.LabelArray
    Public WithEvents Option1 As VB6.RadioButtonArray
    Public WithEvents Text1 As VB6.TextBoxArray

    ' расчетная схема
    Private Sub Picture1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Picture1.Click

        ' Grid visible means coordinate mode, so this branch returns to scheme mode: coordinate
        ' commands are hidden or disabled, scheme commands are shown, and only Option1(0) stays
        ' usable and is checked.
        If Grid1.Visible = True Then
            Grid1.Visible = False
            Command6.Visible = False
            Command5.Enabled = False
            Command7.Enabled = False
            Command15.Enabled = False
            Command15.Visible = False
            Command16.Enabled = False
            Command16.Visible = False
            Command8.Visible = False
            Command10.Enabled = False
            Command24.Enabled = False
            Command24.Visible = False
            Command25.Enabled = False
            Command13.Enabled = True
            Command13.Visible = True
            Command14.Enabled = True
            Command14.Visible = True
            Command36.Enabled = True
            Command36.Visible = True
            Command26.Enabled = True
            Command26.Visible = True
            Command37.Enabled = True
            Command38.Enabled = False
            Command37.Visible = True
            Command38.Visible = False
            Command39.Enabled = False
            Command39.Visible = False
            Option1(0).Enabled = True
            Option1(1).Enabled = False
            Option1(2).Enabled = False
            Option1(3).Enabled = False
            Option1(0).Checked = True
        Else
            ' Combo14 indices 3 and 4 block coordinate mode; the message says pile coordinates are
            ' not supported for strip grillages. Nothing is toggled in that case.
            If Combo14.SelectedIndex > 2 And Combo14.SelectedIndex < 5 Then
                MsgBox("Для ленточного ростверка работа с координатами свай не предусмотрена.", 48, "Координаты свай")
                Exit Sub
            End If
            ' Always true in this branch, since the outer If already found Grid1 hidden.
            If Grid1.Visible = False Then
                Grid1.Visible = True
                Command6.Visible = True
                Command5.Enabled = True
                Command7.Enabled = True
                Command15.Enabled = True
                Command15.Visible = True
                Command16.Enabled = True
                Command16.Visible = True
                Command8.Visible = True
                Command10.Enabled = True
                ' Command24 is shown only when _blState is 1; otherwise it keeps whatever state it
                ' had, which is hidden if scheme mode was entered earlier.
                If _blState = 1 Then
                    Command24.Enabled = True
                    Command24.Visible = True
                End If
                Command25.Enabled = True
                Command13.Enabled = False
                Command13.Visible = False
                Command14.Enabled = False
                Command14.Visible = False
                Command36.Enabled = False
                Command36.Visible = False
                Command26.Enabled = False
                Command26.Visible = False
                Command37.Enabled = False
                Command38.Enabled = True
                Command37.Visible = False
                Command38.Visible = True
                Command39.Enabled = True
                Command39.Visible = True
                Option1(0).Enabled = False
                Option1(1).Enabled = True
                Option1(2).Enabled = True
                Option1(3).Enabled = True
                ' Check2 is enabled only when CombinedModeItem is unchecked; the scheme-mode
                ' branch above never disables it again.
                If CombinedModeItem.Checked = False Then
                    Check2.Enabled = True
                End If
            End If
        End If

        ' Runs after either toggle; the pile coordinates are checked only when the grid ended up
        ' visible.
        SysText9 = SysText8
        If Grid1.Visible = True Then CheckPileCoordinates()

    End Sub

    ''' <summary>
    ''' Makes MenuItems 0 to 3 behave like radio items: the clicked index is checked and the other
    ''' three are cleared. An index outside 0 to 3 changes nothing.
    ''' </summary>
    Public Sub pro_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItems.Click
        Dim index As Short = MenuItems.GetIndex(eventSender)

        If index = 0 Then
            MenuItems(0).Checked = True
            MenuItems(1).Checked = False
            SysText9 = SysText8
            MenuItems(2).Checked = False
            MenuItems(3).Checked = False
        End If
        If index = 1 Then
            MenuItems(0).Checked = False
            MenuItems(1).Checked = True
            SysText9 = SysText8
            MenuItems(2).Checked = False
            MenuItems(3).Checked = False
        End If

        If index = 2 Then
            MenuItems(0).Checked = False
            MenuItems(1).Checked = False
            SysText9 = SysText8
            MenuItems(2).Checked = True
            MenuItems(3).Checked = False
        End If

        If index = 3 Then
            MenuItems(0).Checked = False
            MenuItems(1).Checked = False
            SysText9 = SysText8
            MenuItems(2).Checked = False
            MenuItems(3).Checked = True
        End If

    End Sub
    ''' <summary>
    ''' Fills SoilWeightForm with the soil layers from the footing level up to the rough ground
    ''' mark, then shows it. It refuses to run without grillage rows, with a zero hч, or when conver
    ''' reports bad borehole data.
    ''' </summary>
    Public Sub pzych_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PzychMenuItem.Click
        Dim s, s1, s13 As String
        Dim vc3, ims1_tek As Short

        If PileGrid.Rows <= 1 Then
            MsgBox("Не заданы ростверки !", MsgBoxStyle.Exclamation, "Расчет значения Yч")
            Exit Sub
        End If

        ' Cleared before conver runs, so any message found afterward comes from this run's
        ' conversion.
        _invalidDataMessage = ""
        ims1_tek = PileGrid.Row
        If PileGrid.Rows = 1 Or ims1_tek < 1 Then ims1_tek = 1
        s1 = ""
        s13 = " "
        ' conver is called with iconver set to 2. The checks that follow read BoreholeForm.Text7
        ' and _invalidDataMessage after it returns.
        iconver = 2
        conver()
        If Val(BoreholeForm.Text7.Text) = 0 Then
            MsgBox("Расстояние hч от подошвы до черновой отметки земли до момента устройства котлована равно нулю.", MsgBoxStyle.Exclamation, "Подсчет Yч")
            Exit Sub
        End If
        If _invalidDataMessage <> "" Then
            MsgBox("Неверные исходные данные по скважинам!", MsgBoxStyle.Exclamation, "Расчет значения Yч")
            Exit Sub
        End If
        SoilWeightForm.SecondSoilGrid.Visible = True
        SoilWeightForm.FirstSoilGrid.Visible = False
        SoilWeightForm.SecondSoilGrid.FormatString = "№     |  Высота слоя h, м  | Удельный вес частиц грунта Ys,т/м3| Коэффициент пористости e | Значение Y'', т/м3 | Грунтовые воды"
        SoilWeightForm.Label1.Text = " От отметки подошвы до черновой отметки hч :"
        SoilWeightForm.Frame2.Text = "Грунтовые слои от отметки подошвы условного фундамента до черновой отметки земли"
        ' "0.0##" gives one to three decimals; for example, 2.5 becomes "2.5" and 1.23456 becomes
        ' "1.235". When the culture writes a decimal comma, the first comma is swapped for a dot
        ' so the label always shows a dot.
        s = Format(Val(BoreholeForm.Text7.Text), "0.0##")
        vc3 = InStr(1, s, ",", 1)
        If vc3 > 0 Then
            s = Microsoft.VisualBasic.Left(s, vc3 - 1) & "." & Microsoft.VisualBasic.Right(s, Len(s) - vc3)
        End If
        SoilWeightForm.Label3.Text = s & " м"
        ' Check4_4 unchecked means groundwater is reported as "not presented". A CheckState other
        ' than 0 or 1 matches none of these four tests, and Label5 keeps its old text.
        If Check4_4.CheckState = 0 Then
            SoilWeightForm.Label5.Text = "не представлены"
        End If
        ' The sign of BoreholeForm.Text9 picks the suffix: negative means below the footing, zero
        ' means at it, positive means above. For example, -1.5 shows "-1.5 м (ниже подошвы)".
        If (Check4_4.CheckState = 1 And Val(BoreholeForm.Text9.Text) < 0) Then
            s = Format(Val(BoreholeForm.Text9.Text), "0.0##")
            vc3 = InStr(1, s, ",", 1)
            If vc3 > 0 Then
                s = Microsoft.VisualBasic.Left(s, vc3 - 1) & "." & Microsoft.VisualBasic.Right(s, Len(s) - vc3)
            End If
            SoilWeightForm.Label5.Text = s & " м (ниже подошвы)"
        End If
        If (Check4_4.CheckState = 1 And Val(BoreholeForm.Text9.Text) = 0) Then
            s = Format(Val(BoreholeForm.Text9.Text), "0.0##")
            vc3 = InStr(1, s, ",", 1)
            If vc3 > 0 Then
                s = Microsoft.VisualBasic.Left(s, vc3 - 1) & "." & Microsoft.VisualBasic.Right(s, Len(s) - vc3)
            End If
            SoilWeightForm.Label5.Text = s & " м (на уровне подошвы)"
        End If
        If (Check4_4.CheckState = 1 And Val(BoreholeForm.Text9.Text) > 0) Then
            s = Format(Val(BoreholeForm.Text9.Text), "0.0##")
            vc3 = InStr(1, s, ",", 1)
            If vc3 > 0 Then
                s = Microsoft.VisualBasic.Left(s, vc3 - 1) & "." & Microsoft.VisualBasic.Right(s, Len(s) - vc3)
            End If
            SoilWeightForm.Label5.Text = s & " м (выше подошвы)"
        End If
        SoilWeightForm.Show()
    End Sub


    ''' <summary>
    ''' Every mouse move over ReportBox calls UpdateButtonVisibility, but only while Command12 is
    ''' hidden.
    ''' </summary>
    Private Sub Rb2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles ReportBox.MouseMove

        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

        ' подсветка расчетной схемы
        If Command12.Visible = False Then
            UpdateButtonVisibility()
        End If


    End Sub


    ''' <summary>
    ''' Flips the item's check mark on each click; nothing else depends on it here.
    ''' </summary>
    Public Sub rfefwe_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rfefwe.Click
        If rfefwe.Checked = False Then
            rfefwe.Checked = True
        Else
            rfefwe.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Checking this item also forces DetailMenuItem on by running its handler when it is
    ''' unchecked. Unchecking this item leaves DetailMenuItem alone.
    ''' </summary>
    Public Sub rfwe_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RfweMenuItem.Click

        If RfweMenuItem.Checked = True Then
            SysText9 = SysText8
            RfweMenuItem.Checked = False
        Else
            RfweMenuItem.Checked = True
            If DetailMenuItem.Checked = False Then tyjt_Click(DetailMenuItem, New System.EventArgs())
        End If
    End Sub
    ''' <summary>
    ''' _pendingFilter is cleared before the filter menu handler runs, so that handler starts with
    ''' no pending filter.
    ''' </summary>
    Private Sub sfk_Click()
        _pendingFilter = ""
        SysText9 = SysText8
        _of_3_Click(FilterMenuItem, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Selects arrangement item 1 and clears item 0 only when item 1 is not already checked; a
    ''' repeat call changes nothing.
    ''' </summary>
    Private Sub sh1_Click()
        SysText9 = SysText8
        If ArrangementMenuItems(1).Checked = False Then
            ArrangementMenuItems(0).Checked = False
            ArrangementMenuItems(1).Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Index 0 runs o1_Click. Index 1 falls back to o1_Click for Combo14 indices 1 and 2 (retaining
    ''' wall) and 3 and 4 (strip grillage), so only other grillage types reach sh1_Click. Index 3
    ''' toggles on its own without touching 0 or 1. Index 2 does nothing.
    ''' </summary>
    Public Sub sh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ArrangementMenuItems.Click
        Dim index As Short = ArrangementMenuItems.GetIndex(eventSender)
        If index = 0 Then
            o1_Click()
            Exit Sub
        End If
        If index = 1 Then
            If Combo14.SelectedIndex > 2 And Combo14.SelectedIndex < 5 Then
                MsgBox("Для ленточного ростверка шахматная раскладка не предусмотрена.", 48, "Порядок свай")
                Call o1_Click()
                Exit Sub
            End If
            If Combo14.SelectedIndex > 0 And Combo14.SelectedIndex < 3 Then
                MsgBox("Для подпорной стены шахматная раскладка не предусмотрена.", 48, "Порядок свай")
                Call o1_Click()
                Exit Sub
            End If
            sh1_Click()
        End If
        If index = 3 Then
            If ArrangementMenuItems(index).Checked = True Then
                ArrangementMenuItems(index).Checked = False
                Exit Sub
            Else
                ArrangementMenuItems(index).Checked = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Opens the plan window. It first refreshes data through prisvoenie, then optionally saves and
    ''' restores PlanForm's settings around a Close, then fills FiguresGrid from SoilGrid.
    ''' </summary>
    Public Sub shema_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles shema.Click
        Dim CmDlg1_Text, st2 As Font
        Dim i, j, k As Short
        Dim vc3, vc4, vc5, vc6 As Short
        Dim s(,) As String
        Dim stc() As System.Drawing.Color
        Dim kk99, pg1, bsa, fr1, fr2, fr3, fr4, fr5, fr6, fr7 As Boolean
        Dim sv1, sv2, sv3, sv4, sv5 As String

        CmDlg1_Text = New Font("Arial", 8, FontStyle.Regular)
        st2 = New Font("Arial", 8, FontStyle.Bold)
        kk99 = False

        ' Needs at least one data row in PileGrid. With none, WrIndex 25 is moved to 26 and the
        ' plan is not opened.
        If PileGrid.Rows <= 1 Then
            k = MsgBox("Укажите марку ростверка.", MsgBoxStyle.Exclamation, "Расчет")
            If WrIndex = 25 Then WrIndex = 26
            Exit Sub
        End If

        _currentGridRow = PileGrid.Row
        prisvoenie()
        icallnn = 1
        ' This form is disabled before the plan window opens; nothing in this method enables it
        ' again.
        Me.Enabled = False

        ' ToolStripButton16 is usable only when os.Check11 is checked; otherwise it is also
        ' unchecked, so it cannot stay on while disabled.
        If os.Check11.CheckState = 1 Then
            PlanForm.ToolStripButton16.Enabled = True
        Else
            PlanForm.ToolStripButton16.Enabled = False
            PlanForm.ToolStripButton16.Checked = False
        End If
        ' k holds the saved FiguresGrid row count; resetting it means an empty grid is restored
        ' with zero rows.
        k = 0
        ' The plan window's settings and FiguresGrid rows are copied before Close and written back
        ' afterwards, so reopening keeps them.
        If b_3dplan = True Then
            fr1 = PlanForm.TwoWellSectionCheck.Checked
            fr2 = PlanForm.CapsOnSectionCheck.Checked
            fr3 = PlanForm.CheckBox1.Checked
            fr4 = PlanForm.CheckBox2.Checked
            fr5 = PlanForm.CheckBox3.Checked
            fr6 = PlanForm.CheckBox4.Checked
            fr7 = PlanForm.CheckBox5.Checked
            pg1 = PlanForm.CheckBox6.Checked
            bsa = PlanForm.CheckBox7.Checked

            vc3 = PlanForm.TrackBar9.Value
            vc4 = PlanForm.TrackBar11.Value
            vc5 = PlanForm.TrackBar8.Value
            vc6 = PlanForm.TrackBar10.Value
            sv1 = PlanForm.TextBox1.Text
            sv2 = PlanForm.TextBox2.Text
            sv3 = PlanForm.TextBox3.Text
            sv4 = PlanForm.TextBox4.Text
            sv5 = PlanForm.TextBox5.Text

            If PlanForm.FiguresGrid.Rows.Count > 0 Then
                ' The buffers exist only when FiguresGrid has rows. With none, k stays 0 and the restore
                ' loop runs zero times.
                ReDim s(1, PlanForm.FiguresGrid.Rows.Count - 1)
                ReDim stc(PlanForm.FiguresGrid.Rows.Count - 1)
                k = PlanForm.FiguresGrid.Rows.Count
                For i = 0 To PlanForm.FiguresGrid.Rows.Count - 1
                    s(0, i) = PlanForm.FiguresGrid.Item(0, i).Value.ToString
                    s(1, i) = PlanForm.FiguresGrid.Item(1, i).Value.ToString
                    stc(i) = PlanForm.FiguresGrid.Item(1, i).Style.BackColor
                Next
            End If
            ' b_exit is True only for the duration of this Close call and is reset right after it.
            b_exit = True
            PlanForm.Close()
            b_exit = False
            ' RowCount is set from the saved count before the loop, so the loop bounds match the
            ' buffers filled above.
            PlanForm.FiguresGrid.RowCount = k
            For i = 0 To PlanForm.FiguresGrid.Rows.Count - 1
                PlanForm.FiguresGrid.Item(0, i).Value = s(0, i)
                PlanForm.FiguresGrid.Item(1, i).Value = s(1, i)
                PlanForm.FiguresGrid.Item(1, i).Style.BackColor = stc(i)
            Next
            PlanForm.TwoWellSectionCheck.Checked = fr1
            PlanForm.CapsOnSectionCheck.Checked = fr2
            PlanForm.CheckBox1.Checked = fr3
            PlanForm.CheckBox2.Checked = fr4
            PlanForm.CheckBox3.Checked = fr5
            PlanForm.CheckBox4.Checked = fr6
            PlanForm.CheckBox5.Checked = fr7
            PlanForm.CheckBox6.Checked = pg1
            PlanForm.CheckBox7.Checked = bsa
            PlanForm.TextBox1.Text = sv1
            PlanForm.TextBox2.Text = sv2
            PlanForm.TextBox3.Text = sv3
            PlanForm.TextBox4.Text = sv4
            PlanForm.TextBox5.Text = sv5
            PlanForm.TrackBar9.Value = vc3
            PlanForm.TrackBar11.Value = vc4
            PlanForm.TrackBar8.Value = vc5
            PlanForm.TrackBar10.Value = vc6
        End If


        ' The loops move SoilGrid's cursor, so Row and Col are saved here and restored after the loop.
        i = BoreholeForm.SoilGrid.Row
        j = BoreholeForm.SoilGrid.Col
        ' SoilGrid has a header row and a trailing row that are not piles, so it has Rows - 2 data
        ' rows. Example: Rows = 5 maps SoilGrid rows 1..3 to FiguresGrid rows 0..2. When the count differs, the
        ' name comparison is skipped and kk99 stays False.
        If PlanForm.FiguresGrid.RowCount <> BoreholeForm.SoilGrid.Rows - 2 Then GoTo 10


        ' Compares names in order: SoilGrid column 1 against FiguresGrid column 0. The first
        ' mismatch jumps to 10 with kk99 still False, so kk99 is True only when every name
        ' matches.
        If PlanForm.FiguresGrid.Rows.Count > 0 Then
            BoreholeForm.SoilGrid.Col = 1
            For k = 1 To BoreholeForm.SoilGrid.Rows - 2
                BoreholeForm.SoilGrid.Row = k
                If PlanForm.FiguresGrid.Item(0, k - 1).Value.ToString <> BoreholeForm.SoilGrid.Text Then
                    GoTo 10
                End If
            Next
            kk99 = True
        End If
10:
        ' FiguresGrid is rebuilt from SoilGrid every time. Column 1 is reset to "Да" only when
        ' kk99 is False. For example, the same three names in the same order keep the user's
        ' column 1 choices, while a renamed or reordered borehole resets all of them.
        PlanForm.FiguresGrid.RowCount = BoreholeForm.SoilGrid.Rows - 2
        For k = 1 To BoreholeForm.SoilGrid.Rows - 2
            BoreholeForm.SoilGrid.Row = k
            BoreholeForm.SoilGrid.Col = 1
            PlanForm.FiguresGrid.Item(0, k - 1).Value = BoreholeForm.SoilGrid.Text
            ' SoilGrid column 13's back color is copied into FiguresGrid column 2.
            BoreholeForm.SoilGrid.Col = 13
            PlanForm.FiguresGrid.Item(2, k - 1).Style.BackColor = BoreholeForm.SoilGrid.CellBackColor
            If kk99 = False Then
                PlanForm.FiguresGrid.Item(1, k - 1).Value = "Да"
            End If
            PlanForm.FiguresGrid.Item(0, k - 1).Style.Font = CmDlg1_Text
            PlanForm.FiguresGrid.Item(1, k - 1).Style.Font = CmDlg1_Text
        Next
        BoreholeForm.SoilGrid.Row = i
        BoreholeForm.SoilGrid.Col = j

        ' b_3dplan is cleared after the rebuild, so the next call saves and restores PlanForm
        ' settings only if the flag has become True again by then.
        b_3dplan = False
        PlanForm.Show()
        PlanForm.Activate()
    End Sub

    Public Sub skvvaa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SkvvaaMenuItem.Click
        ' The row/column change handler runs first so BoreholeForm opens in step with the selected
        ' row.
        MS1_RowColChange(PileGrid, New System.EventArgs())
        ' The main form is disabled and BoreholeForm's Label3 and Label5 are hidden before it is
        ' shown. b_contr_skvaj is cleared beforehand as well.
        Me.Enabled = False
        BoreholeForm.Visible = True
        BoreholeForm.Label3.Visible = False
        BoreholeForm.Label5.Visible = False
        BoreholeForm.Refresh()
        b_contr_skvaj = False
        BoreholeForm.Show()
    End Sub


    ''' <summary>
    ''' Only sets flags; this handler does not halt anything itself. _stopConfirmed is set only when
    ''' i_cikl is 1, and _stopRequested is always set.
    ''' </summary>
    Public Sub Stop_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StopCalculationItem.Click
        If i_cikl = 1 Then _stopConfirmed = 1
        _stopRequested = 1
        StopCalculationItem.Text = "РАСЧЕТ БУДЕТ ОСТАНОВЛЕН..."
        ' DoEvents lets the new menu text paint before the item is disabled, so a second click
        ' cannot repeat the request.
        System.Windows.Forms.Application.DoEvents()
        StopCalculationItem.Enabled = False
    End Sub

    ''' <summary>
    ''' Bored and driven pile items form an exclusive pair: each click checks its own item and
    ''' clears the other.
    ''' </summary>
    Public Sub svkr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BoredPileItem.Click
        BoredPileItem.Checked = True
        SysText9 = SysText8
        DrivenPileItem.Checked = False
    End Sub

    Public Sub svkv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DrivenPileItem.Click
        DrivenPileItem.Checked = True
        SysText9 = SysText8
        BoredPileItem.Checked = False
    End Sub

    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        Dim Index As Short = Text1.GetIndex(eventSender)
        ' The handler acts only while IsLoaded is True.
        If IsLoaded = False Then Exit Sub
        Dim s As Short
        s = InStr(1, Text1(Index).Text, ",", 1)
        ' Only the first comma is replaced, but assigning Text raises TextChanged again, so each
        ' later comma is replaced on the next pass. For example, "1,5" becomes "1.5".
        If s > 0 Then
            Text1(Index).Text = Microsoft.VisualBasic.Left(Text1(Index).Text, s - 1) & "." & Microsoft.VisualBasic.Right(Text1(Index).Text, Len(Text1(Index).Text) - s)
        End If
    End Sub


    Private Sub Text1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Text1.MouseDown
        Dim Index As Short = Text1.GetIndex(eventSender)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

        ' Only boxes 2 to 5 react. They hide the listed command buttons and copy a picture into
        ' Image2(0): index 2 uses Image2(1), 3 uses 5, 4 uses 6, and 5 uses 7.
        If Index >= 2 And Index <= 5 Then
            Command11.Visible = False
            Command12.Visible = False
            Command19.Visible = False
            Command25.Visible = False
            Command24.Visible = False
            Command26.Visible = False
            Command30(1).Visible = False
            If Index = 2 Then Image2(0).Image = Image2(1).Image
            If Index = 3 Then Image2(0).Image = Image2(5).Image
            If Index = 4 Then Image2(0).Image = Image2(6).Image
            If Index = 5 Then Image2(0).Image = Image2(7).Image
        End If
    End Sub
    Private Sub Text15_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text15.TextChanged
        Dim m2 As Short

        ' Changes made while IsLoaded is False are not counted in DvvValue.
        If IsLoaded = False Then Exit Sub
        ' DvvValue counts accepted changes. It must equal the text length, so each change has to
        ' add exactly one character.
        DvvValue = DvvValue + 1

        ' An empty box ends the whole program at once through End, with no further handling.
        If Len(Text15.Text) = 0 Then
            m2 = MsgBox("Повторите ввод ключа после повторного запуска программы", MsgBoxStyle.Exclamation, "Ответный ключ")
            End
        End If
        ' A change is accepted only if the text minus its last character equals the previously
        ' accepted SysText66. For example, accepted "AB" followed by "ABC" passes when DvvValue is
        ' 3. Deleting, pasting or editing in the middle ends the program.
        If DvvValue <> Len((Text15.Text)) Or Microsoft.VisualBasic.Left(Text15.Text, (Len((Text15.Text)) - 1)) <> SysText66 Then
            m2 = MsgBox("Повторите ввод ключа после повторного запуска программы", MsgBoxStyle.Exclamation, "Ответный ключ")
            End
        Else
            SysText66 = Text15.Text
        End If
    End Sub

    Private Sub Text15_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text15.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Each typed character, including control characters such as backspace, is appended to
        ' SysText5. Both branches below copy it to SysText6, so the two always end equal.
        SysText5 = SysText5 + Chr(KeyAscii)

        If SysText5 = SysText5 Then
            SysText6 = SysText5
        Else
            SysText6 = SysText5
        End If
        ' Disabling and then enabling Timer5 restarts its interval, so it fires only after a pause
        ' in typing.
        Timer5.Enabled = False
        Timer5.Enabled = True
        eventArgs.KeyChar = Chr(KeyAscii)
        ' The key is suppressed only when its code is 0; every other key passes through unchanged.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub Text2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub
End Class
