' Runs a report and exchange workflow one step at a time on timer ticks. A caller sets WrIndex to
' a step number and enables Timer19. The tick runs that step's commands, clipboard copies or file
' writes, then moves WrIndex on or resets it, which releases the caller's DoEvents wait loop. Step
' 1000 writes a text exchange file block by block for the grid rows, waits on RevIndex after each
' block, and finally shifts every byte of the file. Timer20 polls a temporary result file, and
' Timer33 checks a key file tied to the processor ID, opening the sogl form when the check fails.
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
#Region "Обмен"
    ''' <summary>
    ''' The timer disables itself first, so each enabling runs exactly one step. Some steps wait in
    ''' DoEvents loops until other handlers change WrIndex.
    ''' </summary>
    Private Sub Timer19_Tick(sender As Object, e As EventArgs) Handles Timer19.Tick
        Dim s1, s2, s23 As String
        Timer19.Enabled = False
        If WrIndex = 1000 Then 'word
            '                                                                1 шаг файл-инфо
            FileOpen(1, RevitString, OpenMode.Output)
            ' Keeps the text from the first "(" to the end, so "B25 (М350)" gives "(М350)".
            s1 = Combo2.Text : s1 = Mid(s1, InStr(s1, "("), Len(s1) - InStr(s1, "(") + 1) : WriteLine(1, s1)

            s1 = Combo5.Text : s1 = Mid(s1, InStr(s1, "("), Len(s1) - InStr(s1, "(") + 1) : WriteLine(1, s1)

            s1 = MainForm.Combo2.Text : s1 = Mid(s1, InStr(s1, "("), Len(s1) - InStr(s1, "(") + 1) : WriteLine(1, s1)
            s1 = MainForm.Combo5.Text : s1 = Mid(s1, InStr(s1, "("), Len(s1) - InStr(s1, "(") + 1) : WriteLine(1, s1)
            ' s1 is cleared so that the first block is written without the "next" separator.
            s1 = "" : FileClose(1)

            FileOpen(1, RevitString, OpenMode.Append)
            ' The record count is the number of grid data rows, or 1 when only the single element
            ' s_torevit_name is exported.
            If s_torevit_name = "" Then WriteLine(1, CInt(PileGrid.Rows - 1))
            If s_torevit_name <> "" Then WriteLine(1, 1)
            FileClose(1)
            Dim k As Short, li As Short, vs As Short, l As Short

            ' Both grids' current rows are saved in vs and lt and restored after the loop. li
            ' walks sh_f.MS1 upward from row 1.
            li = 1 : vs = sh_f.MS1.Row : sh_f.MS1.Row = CInt(li) : Dim lt As Short = PileGrid.Row
            ' Max is at least 2, so the bar still has a range when there is only one data row.
            PlanForm.ProgressBar.Min = 1 : PlanForm.ProgressBar.Value = 1 : If PileGrid.Rows > 2 Then PlanForm.ProgressBar.Max = CSng(PileGrid.Rows - 1) Else PlanForm.ProgressBar.Max = 2
            PlanForm.ProgressBar.Visible = True : PileGrid.Col = 1

            For k = 1 To PileGrid.Rows - 1
                If s_torevit_name = "" Then PileGrid.Row = CInt(k)
                ' For a single named element, both grids jump to stored rows, and the loop exits
                ' after the first block it writes.
                If s_torevit_name <> "" Then PileGrid.Row = CInt(i_torevitstr_ms1) : sh_f.MS1.Row = CInt(i_torevitstr_sh)

sh_:            sh_f.MS1.Col = 1
                ' A row is skipped without output when its first column starts with "*" or has a
                ' zero numeric value.
                If Microsoft.VisualBasic.Left(sh_f.MS1.Text, 1) = "*" Or Val(sh_f.MS1.Text) = 0 Then GoTo next_strok
                RevIndex = 1

                FileOpen(1, RevitString, OpenMode.Append)
                If s1 <> "" Then WriteLine(1, s1)
                ' The element name comes from the grid, or from SfmTable when fact_m.Check2 is
                ' checked.
                If fact_m.Check2.Checked = False Then WriteLine(1, PileGrid.Text) Else WriteLine(1, SfmTable(PileGrid.Row, 1))
                If Combo14.SelectedIndex = 0 Or Combo14.SelectedIndex = 5 Then WriteLine(1, "kol")
                If Combo14.SelectedIndex = 1 Then WriteLine(1, "wall")
                If Combo14.SelectedIndex = 2 Then WriteLine(1, "wall")
                If Combo14.SelectedIndex > 2 Then WriteLine(1, "lenta")

                s2 = ""
                ' The concrete class index in column 49 picks a Combo1 item only when it is
                ' between 1 and 15. Otherwise the line holds just "Бетон" plus any F/W suffix.
                If Val(sros(PileGrid.Row, 49)) > 0 And Val(sros(PileGrid.Row, 49)) < 16 Then s2 = VB6.GetItemString(Combo1, CInt(Val(sros(PileGrid.Row, 49))))
                s2 = "Бетон " & s2
                ' Right(text, Len-1) drops the first character of the menu text, so "F150" gives
                ' "150", which is appended as " F150" when positive.
                s23 = Microsoft.VisualBasic.Right(MainForm2.F1Item.Text, Len(MainForm2.F1Item.Text) - 1)
                If Val(s23) > 0 Then s2 = s2 & " F" & Format(Val(s23), "0")
                s23 = Microsoft.VisualBasic.Right(MainForm2.W1Item.Text, Len(MainForm2.W1Item.Text) - 1)
                If Val(s23) > 0 Then s2 = s2 & " W" & Format(Val(s23), "0")
                WriteLine(1, s2)

                s2 = ""
                ' When several m_b options are checked, the last one wins.
                For l = 1 To 3
                    If MainForm2.m_b(l).Checked = True Then s2 = MainForm2.m_b(l).Text
                Next
                s23 = Microsoft.VisualBasic.Right(MainForm2.F0Item.Text, Len(MainForm2.F0Item.Text) - 1)
                If Val(s23) > 0 Then s2 = s2 & " F" & Format(Val(s23), "0")
                s23 = Microsoft.VisualBasic.Right(MainForm2.W0Item.Text, Len(MainForm2.W0Item.Text) - 1)
                If Val(s23) > 0 Then s2 = s2 & " W" & Format(Val(s23), "0")
                WriteLine(1, "Бетон " & s2)

                s2 = "" : s23 = Microsoft.VisualBasic.Right(MainForm2.F2Item.Text, Len(MainForm2.F2Item.Text) - 1)
                If Val(s23) > 0 Then s2 = s2 & " F" & Format(Val(s23), "0")
                s23 = Microsoft.VisualBasic.Right(MainForm2.W2Item.Text, Len(MainForm2.W2Item.Text) - 1)
                If Val(s23) > 0 Then s2 = s2 & " W" & Format(Val(s23), "0")
                WriteLine(1, "Бетон B7.5" & s2)

                s2 = ""
                If Val(sros(PileGrid.Row, 91)) > 0 And Val(sros(PileGrid.Row, 91)) < 16 Then s2 = Combo1.Items(CInt(Val(sros(PileGrid.Row, 91)))).ToString
                WriteLine(1, "Бетон " & s2)

                WriteLine(1, "")
                FileClose(1)

                ' btn1_Click handles the block just written. The loop then spins until other code
                ' moves RevIndex off 1.
                btn1_Click(btn1, New System.EventArgs())

                Do While RevIndex = 1
                    Application.DoEvents()
                Loop
                ' Every later block starts with a "next" line.
                s1 = "next"
                RevIndex = 1

                If s_torevit_name <> "" Then Exit For

next_strok:
                ' After each row, li advances once. If the next sh_f row has the same column-0
                ' text as the current PileGrid row, control jumps back to sh_ and writes another
                ' block. li never moves back, so matches are found only when sh_f rows follow
                ' PileGrid order.
                If li + 1 <= sh_f.MS1.Rows - 1 Then
                    li += 1
                    sh_f.MS1.Row = CInt(li) : sh_f.MS1.Col = 0
                    If sh_f.MS1.Text = PileGrid.Text Then GoTo sh_
                End If
                PlanForm.ProgressBar.Value = CSng(k)
                PlanForm.ProgressBar.Refresh()
            Next

            d3mod.Close()
            PlanForm.ProgressBar.Visible = False : PileGrid.Row = CInt(lt) : sh_f.MS1.Row = CInt(vs)
            RevIndex = 0
            FileOpen(1, RevitString, OpenMode.Append)
            WriteLine(1, "end")
            FileClose(1)

            ' The file is read back and each byte is shifted by +3, -3, +3 and so on, wrapping
            ' modulo 256. For example, 10, 20 becomes 13, 17, and 254 at an even position becomes
            ' 1.
            Dim bytes() As Byte = My.Computer.FileSystem.ReadAllBytes(RevitString)
            Dim c As Long = bytes.GetUpperBound(0)
            Dim d, de As Short, ff As Long

            de = 3
            For ff = 0 To c
                d = bytes(ff) : d += de
                If d > 255 Then d -= 256
                If d < 0 Then d += 256
                If de = 3 Then de = -3 Else de = 3
                bytes(ff) = d
            Next
            My.Computer.FileSystem.WriteAllBytes(RevitString, bytes, False)
            ' 1001 tells the waiting caller that the export finished.
            WrIndex = 1001

        Else
            If WrIndex = 1 Then    '1 Рамка комбинаций  нагрузки
                Command31_Click(Command31, New System.EventArgs())
                ' The picture is copied up to three more times until the clipboard holds an image;
                ' on the third retry bufer is called.
                My.Computer.Clipboard.SetImage(kombi.MS1.Picture)
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage() = False
                    My.Computer.Clipboard.SetImage(kombi.MS1.Picture)
                    k_bufer += 1 : If k_bufer = 3 Then bufer()
                Loop
                kombi.Close()
                WrIndex = 2
            End If

            If WrIndex = 3 Then    '3   'фасад комблист
                Check1.Checked = True
                If sros(PileGrid.Row, 68) = True Then Command38_Click(Command38, New System.EventArgs())
                If sros(PileGrid.Row, 68) = False Then Command37_Click(Command37, New System.EventArgs())
                ' ReportNcr takes _tiltMomentX, but a positive value below ncry is raised to it.
                ' For example, 40 with ncry 55 gives 55, while 0 stays 0.
                ReportNos = _settlement : ReportNcr = _tiltMomentX : If ReportNcr > 0 And _tiltMomentX < ncry Then ReportNcr = ncry
                WrIndex = 4
            End If

            If WrIndex = 5 Then    '5 фасад коэф
                ' "$" is appended to the filter only for this call; the saved value is put back
                ' afterwards.
                s1 = _pendingFilter : _pendingFilter = _pendingFilter & "$"
                _of_3_Click(FilterMenuItem, New System.EventArgs())
                WrIndex = 6 : _pendingFilter = s1
            End If

            If WrIndex = 7 Then    '7 остальные ф1
                s1 = _pendingFilter : _pendingFilter = _pendingFilter & "$"
                _of_1_Click(OfFirstMenuItem, New System.EventArgs())
                WrIndex = 8 : _pendingFilter = s1
            End If

            If WrIndex = 9 Then    '9 остальные арматура
                Check1.Checked = True
                If sros(PileGrid.Row, 68) = True Then Command24_Click(Command24, New System.EventArgs()) 'с прогоном и бетон по удельным
                If sros(PileGrid.Row, 68) = False Then Command26_Click(Command26, New System.EventArgs())
                WrIndex = 10
            End If

            If WrIndex = 11 Then    '11 арматура итоги
                Command45_Click(Command45, New System.EventArgs()) : MainForm.Check2.Checked = True : MainForm.Timer2.Enabled = True
                ' The wait lasts until MainForm's Timer2 moves WrIndex off 11. WrIndex is then
                ' reset to 0.
                Do While WrIndex = 11 : Application.DoEvents() : Loop : MainForm.Close() : WrIndex = 0
            End If

            If WrIndex = 12 Then    '12 сечения
                erfeh_Click(erfeh(3), New System.EventArgs())
            End If

            If WrIndex = 20 Then    '20 схема раскладки свай
                ' Missing temp files are ignored, because er_next resumes at the next statement.
                On Error GoTo er_next
                Kill(stempdir_ & "os$$$.rrr")
                Kill(stempdir_ & "ost$$$.rrr")
                On Error GoTo 0
                erfeh_Click(erfeh(3), New System.EventArgs())
                WrIndex = 0
            End If

            If WrIndex = 25 Then    '25 разрезы
                Combo10.SelectedIndex = 0
                If sros(PileGrid.Row, 68) = True Then Command38_Click(Command38, New System.EventArgs())
                If sros(PileGrid.Row, 68) = False Then Command37_Click(Command37, New System.EventArgs())
                shema_Click(shema, New System.EventArgs())
                Do While WrIndex = 25 : Application.DoEvents() : Loop
                PlanForm.Close()
            End If

            If WrIndex = 26 Then    '26 бетон по удельным
                If barr_polot = False Then
                    If sros(PileGrid.Row, 68) = True Then Command38_Click(Command38, New System.EventArgs())
                    If sros(PileGrid.Row, 68) = False Then Command37_Click(Command37, New System.EventArgs())
                Else
                    If sros(PileGrid.Row, 68) = True Then Command24_Click(Command24, New System.EventArgs())
                    If sros(PileGrid.Row, 68) = False Then Command26_Click(Command26, New System.EventArgs())
                End If
                P2_Click(PlotBox, New System.EventArgs())
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(CoefficientsForm.ResultGrid.Picture)
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage() = False
                    My.Computer.Clipboard.SetImage(CoefficientsForm.ResultGrid.Picture)
                    k_bufer += 1 : If k_bufer = 3 Then bufer()
                Loop

                ReportNos = _settlement : ReportNcr = _tiltMomentX : If ReportNcr > 0 And _tiltMomentX < ncry Then ReportNcr = ncry
                WrIndex = 0
            End If

            If WrIndex = 27 Then
                ' Working limits start from zero and nmin_polot. They are copied back into
                ' nmax_polot and nmin_polot after the plot.
                nmax_polot1 = 0 : nmin_polot1 = nmin_polot
                Check1.Checked = False
                Combo10.SelectedIndex = 0
                If barr_polot = False Then
                    If sros(PileGrid.Row, 68) = True Then Command38_Click(Command38, New System.EventArgs())
                    If sros(PileGrid.Row, 68) = False Then Command37_Click(Command37, New System.EventArgs())
                Else
                    If sros(PileGrid.Row, 68) = True Then Command24_Click(Command24, New System.EventArgs())
                    If sros(PileGrid.Row, 68) = False Then Command26_Click(Command26, New System.EventArgs())
                End If

                If barsv_polot = False Then GoTo lp1
                ' When barsv_polot is set, the reinforcement summary runs nested under WrIndex 11.
                ' After it finishes, WrIndex is restored to 27.
                WrIndex = 11 : Command45_Click(Command45, New System.EventArgs()) : MainForm.Check2.Checked = False : MainForm.Timer2.Enabled = True
                Do While WrIndex = 11 : Application.DoEvents() : Loop : MainForm.Close() : WrIndex = 27
lp1:
                P2_Click(PlotBox, New System.EventArgs())
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(CoefficientsForm.ResultGrid.Picture)
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage() = False
                    My.Computer.Clipboard.SetImage(CoefficientsForm.ResultGrid.Picture)
                    k_bufer += 1 : If k_bufer = 3 Then bufer()
                Loop
                nmax_polot = nmax_polot1 : nmin_polot = nmin_polot1

                ReportNos = _settlement : ReportNcr = _tiltMomentX : If ReportNcr > 0 And _tiltMomentX < ncry Then ReportNcr = ncry
                WrIndex = 0
            End If

            If WrIndex = 28 Then   'ф1 задать габариты
                Call Command31_Click(Command31, New System.EventArgs())
                ' Two waits: the first for the Command31 step to finish, the second for
                ' Form1_.Timer2 to move WrIndex off 28.
                Do While WrIndex = 28 : Application.DoEvents() : Loop
                WrIndex = 28 : Form1_.Timer2.Enabled = True
                Do While WrIndex = 28 : Application.DoEvents() : Loop
                Form1_.Close() : WrIndex = 0
            End If

            If WrIndex = 30 Then    '30 усл об расчете элемента
                Dim l As Integer, v As Integer, dt As Date '30 обертка
                ' The old result file is deleted first, so the poll below cannot pick up a stale
                ' result.
                On Error GoTo er_next : Kill(stempdir_ & "bl$$$.rrr")
                On Error GoTo 0
                ' Command26 may set WrIndex to 32, ending the step, or to 31, which starts polling
                ' for the result file.
                If sros(PileGrid.Row, 68) = False Then Command26_Click(Command26, New System.EventArgs())
                If WrIndex = 32 Then Exit Sub
                If WrIndex = 31 Then
                    l = 0 : v = 1 : dt = Now
                    ' Once per elapsed second, for up to 15 seconds, the code checks for a
                    ' non-empty result file. A file that loads gives WrIndex 33; a timeout or load
                    ' error gives 32. A FileLen error resumes at bl_next to keep polling.
                    Do Until DateDiff(DateInterval.Second, dt, Now) > 15
                        If v < DateDiff(DateInterval.Second, dt, Now) Then
                            v += 1
                            On Error GoTo er_bl2 : l = FileLen(stempdir_ & "bl$$$.rrr")
                            If l > 0 Then On Error GoTo er_bl3 : Form3.RichTextBox1.LoadFile(stempdir_ & "bl$$$.rrr") : WrIndex = 33 : On Error GoTo 0 : Exit Sub
                        End If
bl_next:            Loop
bl_end:             WrIndex = 32 : On Error GoTo 0 : Exit Sub
                End If
            End If
            ' Every step that does not exit early ends by activating word_form.
            word_form.Activate()
        End If
        Exit Sub
er_next:
        Resume Next
er_bl2:
        Resume bl_next
er_bl3:
        Resume bl_end
    End Sub
    ''' <summary>
    ''' For step 21, WrIndex 23 means the result was loaded, 22 means the file is missing or empty,
    ''' and 24 means loading failed. Any other WrIndex does nothing.
    ''' </summary>
    Private Sub Timer20_Tick(sender As Object, e As EventArgs) Handles Timer20.Tick
        Dim l As Integer = 0 : Timer20.Enabled = False
        If WrIndex = 21 Then
            On Error GoTo er_os1
            l = FileLen(stempdir_ & "os$$$.rrr")
            If l > 0 Then
                On Error GoTo er_os2
                Form3.RichTextBox1.LoadFile(stempdir_ & "os$$$.rrr") : WrIndex = 23
                word_form.Activate() : Exit Sub
            End If
os_none:    On Error GoTo 0 : WrIndex = 22
            Exit Sub
        End If
        Exit Sub
er_os1:
        Resume os_none
er_os2:
        On Error GoTo 0 : WrIndex = 24
    End Sub
#End Region
    Private Sub Check1_CheckedChanged(sender As Object, e As EventArgs) Handles Check1.CheckedChanged
    End Sub
    Private Sub m_wrd_Click(sender As Object, e As EventArgs) Handles WordMenu.Click
        ' Disabling the form blocks re-entry while it runs.
        If Me.Enabled = False Then Exit Sub
        Me.Enabled = False
        word_form.chlist1.Items.Clear() : word_form.TreeV1.Nodes.Clear()
        ' The grid is hidden and Ms1ChangeIndex is raised while rows are walked to collect their
        ' texts, then the row and both settings are restored.
        PileGrid.Visible = False : Ms1ChangeIndex = 1
        Dim i, m As Short : m = PileGrid.Row : For i = 1 To PileGrid.Rows - 1
            PileGrid.Row = i
            word_form.chlist1.Items.Add(PileGrid.Text)
        Next : PileGrid.Row = m : Ms1ChangeIndex = 0 : PileGrid.Visible = True : WrIndex = 5
        Timer19.Enabled = True
        Do While WrIndex = 5 : Application.DoEvents() : Loop
        Me.Enabled = False : word_form.Show()
    End Sub

    Private Sub file__Click(sender As Object, e As EventArgs) Handles file_.Click
        ' The Word menu is enabled only when the grid has at least one row beyond the header.
        If PileGrid.Rows > 1 Then WordMenu.Enabled = True Else WordMenu.Enabled = False
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        Me.Enabled = False : sogl.Show()
    End Sub

    ''' <summary>
    ''' The check is skipped when KeyMenuItem is available. Two values are read from a file named
    ''' after the processor ID. The codes of the first value's characters are summed, each added to
    ''' the next character of c1, which wraps around. A sum equal to the second value passes. A
    ''' mismatch, a missing file or a read error opens the sogl form.
    ''' </summary>
    Private Sub Timer33_Tick(sender As Object, e As EventArgs) Handles Timer33.Tick
        Dim a, b As Integer, c1, c2 As String, c3 As Integer = 0, c As String = ""
        Timer33.Enabled = False
        If KeyMenuItem.Available = True Then Exit Sub
        c2 = GetProcessorID() : c1 = c2 & "SV_6.20.1" & stempdir_
        On Error GoTo e1
        a = FileLen(stempdir_ & c2 & ".txt")
        FileOpen(1, stempdir_ & c2 & ".txt", OpenMode.Input)
        On Error GoTo er2
        Input(1, c) : Input(1, c2) : b = 1
        For a = 1 To Len(c)
            If b > Len(c1) Then b = 1
            c3 += Asc(Mid(c, 1, 1)) + Asc(Mid(c1, b, 1)) : b += 1
        Next : FileClose(1)
        If c3 = Val(c2) Then On Error GoTo 0 : Exit Sub
e1:     On Error GoTo 0
        ToolStripMenuItem3_Click(ToolStripMenuItem3, New System.EventArgs)
        Exit Sub
er2:
        ' The file is closed before falling through to the failure path, so channel 1 is not left
        ' open.
        FileClose(1) : GoTo e1
    End Sub

End Class
