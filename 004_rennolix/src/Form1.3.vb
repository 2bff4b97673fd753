' Validates the pile-cap input on this form, then runs the reinforcement calculation once for each
' live-load pass, selected load combination, karst sub-case and bar-layout variant, keeping the
' governing result of all runs. Command17_Click starts each run, and the method pumps events until
' Timer1 stops or iuuu is set. A forced CShort overflow then sends control to the L1 handler. The
' handler merges that run's ssvaya results into the res accumulators, the saved result texts and
' IsfmTable for PileGrid.Row, and Resume Next returns into the loops. With iarm_sva set, the
' per-pile mode merges one result group into MainForm; otherwise the cap mode merges four groups
' into this form's fields. Text2(31), Combo10, Command11 and Command12 change inside the loops and
' are restored both at the normal end and when a run stops.
Partial Friend Class Form1
    Inherits Form

    Private Sub RunReinforcementCalculation()

        Dim i As Short, har As Short
        Dim ioxot As Short, ioxot1 As Short, ioxot_max As Short
        Dim iprkarst As Short, ipr As Short, iam As Short
        Dim aaaa As Short, kkk1 As Short
        Dim q As Single, qo As Single, qa As Single
        Dim res3, res30, res4, res40, res5, res50, res6, res60 As String
        Dim txt8, txt9, txt11, txt13, txt3, txt1, txt5, txt4 As String

        If bpole = True Then
            ' When bpole is set, the pile count in Text2(0) must equal Grid1.Rows less one, or
            ' nothing runs.
            If Val(Text2(0).Text) <> Grid1.Rows - 1 Then
                i = MsgBox("Указанное общее количество свай и рядов должно соответствовать данным в таблице с координатами свай !", MsgBoxStyle.Exclamation, "Исходные данные")
                Exit Sub
            End If
        End If


        ' Cap mode only: Text2(10) less Text2(22) less Text1(20) scaled by 0.01 must not be
        ' negative; e.g. 0.6 - 0.5 - 15 × 0.01 = -0.05 stops here.
        If Val(Text2(10).Text) - Val(Text2(22).Text) - Val(Text1(20).Text) * 0.01 < 0 And iarm_sva = 0 Then
            i = MsgBox("Толщина плитной части ростверка мала !", MsgBoxStyle.Exclamation, "Расчет армирования")
            Exit Sub
        End If


        ' With DetailMenuItem checked in cap mode, all four values named in the messages must be
        ' positive before any run starts.
        If DetailMenuItem.Checked = True And iarm_sva = 0 Then
            If Val(Text2(33).Text) <= 0 Then
                MsgBox("Задайте значение Rb,ser", MsgBoxStyle.Exclamation, "Расчет на трещинообразование")
                Exit Sub
            End If
            If Val(Text2(34).Text) <= 0 Then
                MsgBox("Задайте значение Rbt,ser", MsgBoxStyle.Exclamation, "Расчет на трещинообразование")
                Exit Sub
            End If
            If Val(Text2(32).Text) <= 0 Then
                MsgBox("Задайте значение Eb", MsgBoxStyle.Exclamation, "Расчет на трещинообразование")
                Exit Sub
            End If
            If Val(Combo6.Text) <= 0 Then
                MsgBox("Задайте значение Rs,ser", MsgBoxStyle.Exclamation, "Расчет на трещинообразование")
                Exit Sub
            End If
        End If

        ' Both sides must be nonzero, which also keeps the side-ratio division below from dividing
        ' by zero.
        If Val(Text2(5).Text) = 0 Or Val(Text2(6).Text) = 0 Then
            i = MsgBox("Задайте значение X,Y !", MsgBoxStyle.Critical, "Исходные данные")
            Exit Sub
        End If

        ' Half of Text2(3) must fit inside both edge distances, Text2(11) here and Text2(12) next;
        ' e.g. 0.4 gives 0.2, so an edge distance of 0.15 is rejected.
        If Val(Text2(3).Text) / 2 > Val(Text2(11).Text) Then
            i = MsgBox("Неправильно задано расстояние от края ростверка до оси крайней сваи Yк - сваи вышли за габарит ростверка !", MsgBoxStyle.Critical, "Исходные данные")
            Exit Sub
        End If

        If Val(Text2(3).Text) / 2 > Val(Text2(12).Text) Then
            i = MsgBox("Неправильно задано расстояние от края ростверка до оси крайней сваи Xк - сваи вышли за габарит ростверка !", MsgBoxStyle.Critical, "Исходные данные")
            Exit Sub
        End If

        _capSideX = Val(Text2(6).Text)
        _capSideY = Val(Text2(5).Text)

        ' MenuItems(1), (2) and (3) cap the side ratio at 1, 1.5 and 2, each with a small
        ' tolerance; a ratio of 1.25 fails item 1 and passes items 2 and 3.
        If MenuItems(1).Checked = True And Math.Abs(_capSideX - _capSideY) > 0.00001 Then
            i = MsgBox("Измените значение отношения сторон в верхнем меню программы сторон !", MsgBoxStyle.Critical, "Исходные данные")
            Exit Sub
        End If
        ' dot is the larger side over the smaller, so it is never below 1; e.g. sides 3.0 and 2.4
        ' give 3.0 / 2.4 = 1.25.
        If _capSideX > _capSideY Or _capSideX = _capSideY Then
            dot = _capSideX / _capSideY
        Else
            dot = _capSideY / _capSideX
        End If
        If MenuItems(2).Checked = True And dot > 1.5000001 Then
            i = MsgBox("Измените значение отношения сторон в верхнем меню программы сторон !", MsgBoxStyle.Critical, "Исходные данные")
            Exit Sub
        End If
        If MenuItems(3).Checked = True And dot > 2.000001 Then
            i = MsgBox("Измените значение отношения сторон в верхнем меню программы сторон !", MsgBoxStyle.Critical, "Исходные данные")
            Exit Sub
        End If

        If Val(Text2(0).Text) < Val(Text2(4).Text) Then
            i = MsgBox("Количество рядов не должно превышать количество свай !", MsgBoxStyle.Critical, "Исходные данные")
            Exit Sub
        End If


        ' The bar step must be positive because it is the divisor of the default bar count that
        ' the L1 handler computes.
        If Val(Text1(2).Text) <= 0 Then
            i = MsgBox("Задайте шаг арматуры в плитной части ростверка !", MsgBoxStyle.Critical, "Исходные данные")
            Exit Sub
        End If
        If Val(Combo4.Text) = 0 And iarm_sva = 0 And (Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex = 5) Then
            i = MsgBox("Задайте диаметр хомутов в подколоннике !", MsgBoxStyle.Critical, "Исходные данные")
            Exit Sub
        End If

        ' Each of Text2(35) to Text2(39) must lie in 0..1. i is reused here as a counter and later
        ' as the variant counter.
        For i = 35 To 39
            If Val(Text2(i).Text) > 1 Or Val(Text2(i).Text) < 0 Then
                MsgBox("Коэффициент длительной части должен быть больше либо равен нулю и не превышать единицу !", MsgBoxStyle.Critical, "Коэффициент длительной части")
                ierror = 1 : Exit Sub
            End If
        Next

        ' With Check3 checked in cap mode, the diameters and step that the Combo14 layout needs
        ' must be given; which checks apply depends on Combo14.SelectedIndex.
        If Check3.CheckState = 1 And iarm_sva = 0 Then
            If Val(Combo7.Text) <= 0 And (Combo14.SelectedIndex <= 2 Or Combo14.SelectedIndex = 5) Then
                MsgBox("Задайте диаметр верхней сетки в плитной части. При отсутствии расчетного усилия (обратного момента) сетка учитываться не будет", MsgBoxStyle.Exclamation, "Расчет")
                Exit Sub
            End If
            If Val(Combo8.Text) <= 0 And (Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex = 5) Then
                MsgBox("Задайте диаметр продольных стержней в подколоннике", MsgBoxStyle.Exclamation, "Расчет")
                Exit Sub
            End If

            If Val(Combo8.Text) <= 0 And (Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2) Then
                MsgBox("Задайте диаметр продольных вертикальных стержней в подпорной стене", MsgBoxStyle.Exclamation, "Расчет")
                Exit Sub
            End If
            If Val(Combo4.Text) <= 0 And (Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex = 5) Then
                MsgBox("Задайте шаг поперечных стержней в подколоннике", MsgBoxStyle.Exclamation, "Расчет")
                Exit Sub
            End If
        End If

        ' Combo3 must be nonzero because the handler converts it with CType to Short as the
        ' default bar diameter.
        If Val(Combo3.Text) = 0 Then
            i = MsgBox("Не задан принятый диаметр нижней сетки", MsgBoxStyle.Critical, "Армирование")
            Exit Sub
        End If

        ' Clears the accumulators the handler compares against. With res3 to res6 empty, the first
        ' merged result of each group is always taken.
        s777_ = "" : s666_ = "" : s100_ = "" : s120_ = "" 'обнуление переменных в данной процедуре (начало)
        txt8 = "" : txt9 = "" : txt11 = "" : txt13 = "" : txt3 = "" : txt1 = ""
        txt5 = "" : txt4 = ""
        ssvaya11 = "" : ssvaya12 = "" : res3 = "" : res4 = ""
        res5 = "" : res6 = "" : ssvaya15_s = "" : dspop = Nothing
        _pileMomentX = 0 : _pileMomentY = 0
        isv_d11 = 0 : isv_k11 = 0 : isv_d21 = 0 : isv_k21 = 0
        isv_d31 = 0 : isv_k31 = 0 : isv_d41 = 0 : isv_k41 = 0
        isv_d51 = 0 : isv_k51 = 0 : isv_d61 = 0 : isv_k61 = 0
        ' Only the IsfmTable columns of the current PileGrid row that this mode fills are cleared:
        ' 13 and 14 in per-pile mode, 1 to 12 in cap mode.
        If iarm_sva <> 0 Then
            IsfmTable(PileGrid.Row, 13) = 0
            IsfmTable(PileGrid.Row, 14) = 0
        Else
            For i = 1 To 12
                IsfmTable(PileGrid.Row, i) = 0
            Next
        End If

        ' iv and pro1 keep the selected combination and the live-load text, so every exit can put
        ' them back.
        Dim iv As Short : iv = Combo10.SelectedIndex
        Dim pro1 As String : pro1 = Text2(31).Text
        b_contr_rasch_plita = False : b_contr_moment = False : b_contr_rqn_epuri = False
        Dim idd As Short
        For idd = 1 To 2
            ' Up to two passes: the first with the live load in Text2(31), the second with it set
            ' to "0". Setting idd to 2 inside the loop leaves just one pass. Text2(31) is restored
            ' from pro1 at the end, and when the run stops.
            If Not CheckedMenuItem.Checked Or Val(Text2(31).Text) = 0 Then
                idd = 2
            Else
                If idd = 2 Then
                    Text2(31).Text = "0"
                    Label48.Visible = True : Label48.Refresh()
                End If

                If idd = 2 And iarm_sva <> 0 Then
                    MainForm.Label48.Visible = True : MainForm.Label48.Refresh()
                End If
            End If

            ' On the first pass the user may choose. Answer 7 is No and zeroes the live load. idd
            ' becomes 2 either way, so the answer picks one pass with or without the load.
            If Val(Text2(31).Text) > 0 And CheckedMenuItem.Checked = True And (Check1.CheckState = 1 Or (MainForm.Check2.CheckState = 1 And iarm_sva <> 0)) And idd = 1 Then
                i = MsgBox("Выполнить расчет на выбранную комбинацию с учетом полезной нагрузки ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Нагрузки")
                If i = 7 Then
                    Label48.Visible = True
                    If iarm_sva <> 0 Then MainForm.Label48.Visible = True : MainForm.Label48.Refresh()
                    Text2(31).Text = "0"
                End If
                idd = 2
            End If

            ' Resetting to iv at the start of each pass makes the second pass cover the same
            ' combinations as the first.
            Combo10.SelectedIndex = iv

            Dim ill As Boolean : ill = False
            If iarm_sva <> 0 Then MainForm.Combo10.SelectedIndex = iv
            ' Index 0 means all combinations, rows 1 to kombi.MS1.Rows - 1, and Combo14 index 1 or
            ' 2 narrows that to combination 1. Otherwise only the selected one runs, except that
            ' Combo14 index 5 with a selection above 1 sets ill and starts from 1.
            If Combo10.SelectedIndex = 0 Then
                ioxot = 1 : ioxot_max = kombi.MS1.Rows - 1
                If Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2 Then
                    ioxot = 1 : ioxot_max = 1
                End If
            Else
                ioxot = Combo10.SelectedIndex : ioxot_max = ioxot
                If Combo14.SelectedIndex = 5 And ioxot > 1 Then ill = True : ioxot = 1
            End If
            ' When more than one combination will run, the progress bar starts at the first one
            ' instead of 0.
            If iarm_sva = 0 Then
                pb1.Min = 0 : pb1.Max = ioxot_max : If ioxot < ioxot_max Then pb1.Min = ioxot
            End If

            If iarm_sva <> 0 Then
                MainForm.ProgressBar1.Min = 0 : MainForm.ProgressBar1.Max = ioxot_max : If ioxot < ioxot_max Then MainForm.ProgressBar1.Min = ioxot
            End If

            ' With b_karst_is set, conver runs with iconver = 2. A value of 8 in MS7 row 1, column
            ' 5 then sets nkarst_cilindr to -2, which the karst case choice below reads.
            If b_karst_is = True Then
                iconver = 2 : conver() : MS7.Row = 1 : MS7.Col = 5 : If Val(MS7.Text) = 8 Then nkarst_cilindr = -2
            End If

            For ioxot1 = ioxot To ioxot_max
                ' With ill set, combination 1 runs and the next step jumps straight to ioxot_max.
                ' With Combo14 index 5, step 2 becomes 4, so the all-combinations case skips 2 and
                ' 3.
                If ill And ioxot1 > 1 Then ioxot1 = ioxot_max
                If Combo14.SelectedIndex = 5 And ioxot1 = 2 Then ioxot1 = 4
                Combo10.SelectedIndex = ioxot1
                If iarm_sva <> 0 Then MainForm.Combo10.SelectedIndex = ioxot1
                ' The pass runs on its own combination: its loads go into the fields here, as the
                ' reinforcement's own runs of the cluster (b_control_zapusk) take the fields as they are.
                Call indxx() : If CombinedModeItem.Checked = False Then Call minus_()

                ' A combination whose text ends in the Cyrillic letter к is a karst combination,
                ' unless ityparm is 2.
                If Microsoft.VisualBasic.Right(Combo10.Text, 1) = "к" And ityparm <> 2 Then
                    b_karst = True
                Else
                    b_karst = False
                End If

                ' iprkarst is the number of sub-cases to run. It is 9 for b_karst_ch(0), or for
                ' b_karst_ch(1) with nkarst_cilindr = -2. It is 1 for b_karst_ch(1) and (2)
                ' without -2, and 1 for a non-karst combination. Any other karst setting leaves 0,
                ' and nothing runs for that combination.
                If b_karst = True And (b_karst_ch(0) = True Or (b_karst_ch(1) = True And nkarst_cilindr = -2)) Then
                    iprkarst = 9
                Else
                    iprkarst = 0
                End If

                If iprkarst = 0 Then
                    If b_karst = True Then
                        If b_karst_ch(1) = True And b_karst_ch(2) = True And nkarst_cilindr <> -2 Then iprkarst = 1
                    End If
                End If

                If b_karst = False Then
                    iprkarst = 1

                End If

                For ipr = 1 To iprkarst
                    ' A karst sub-case is skipped (GoTo 38 reaches Next ipr) when per-pile mode
                    ' has m_karst unchecked, when its character in skarst is "0", or when Check1
                    ' limits the run to sub-case i_skarst + 1. For a kept sub-case, i_trans_karst
                    ' is set, Command1 and karst.Timer1 are started, and events are pumped until
                    ' i_trans_karst reads 0 again.
                    If iprkarst = 9 Then
                        If ipodarmsva = 1 And m_karst.Checked = False Then GoTo 38
                        If Mid(skarst, ipr, 1) = "0" Then GoTo 38
                        If Check1.Checked = True And (i_skarst + 1) <> ipr Then GoTo 38
                        If Mid(skarst, ipr, 1) <> "0" Then
                            i_trans_karst = ipr
                        End If
                        Command1_Click(Command1, New System.EventArgs)
                        b_karst_act = True
                        karst.Timer1.Enabled = True
                        Do While i_trans_karst <> 0
                            Application.DoEvents()
                        Loop
                        b_karst_act = False

                    End If
                    ' ityparm is forced to 2 for all karst sub-cases, from the first one that runs
                    ' (b_karst needs ityparm <> 2). It is saved in har and restored after the ipr
                    ' loop if it was forced.
                    If iprkarst = 9 And ityparm <> 2 Then
                        har = ityparm : ityparm = 2
                    End If

                    ' Command11 and Command12 are saved in Command27 and Command28 because the
                    ' variants below overwrite them. They are restored after the variants, so the
                    ' next pass saves them as they were, and when the run ends or stops.
                    SysText9 = SysText8
                    Command27.Text = Command11.Text
                    Command27.Image = Command11.Image
                    Command28.Text = Command12.Text
                    Command28.Image = Command12.Image
                    ' Check2 gives four variants. Each step changes only one button, so the
                    ' (Command11, Command12) sources are (22, 20), (23, 20), (23, 21), then (22,
                    ' 21). Without Check2, one run uses the buttons as they are.
                    If Check2.CheckState <> 0 Then iam = 4 Else iam = 1
                    For i = 1 To iam
                        If Check2.CheckState <> 0 Then
                            If i = 1 Then
                                Command11.Text = Command22.Text
                                Command11.Image = Command22.Image
                                Command12.Text = Command20.Text
                                Command12.Image = Command20.Image
                            End If
                            If i = 2 Then
                                Command11.Text = Command23.Text
                                Command11.Image = Command23.Image
                            End If
                            If i = 3 Then
                                Command12.Text = Command21.Text
                                Command12.Image = Command21.Image
                            End If
                            If i = 4 Then
                                Command11.Text = Command22.Text
                                Command11.Image = Command22.Image
                            End If
                        End If

                        ' Check2 stays hidden while the variant loop runs and is shown again on
                        ' both exits.
                        Check2.Visible = False

                        If ioxot < ioxot_max And iarm_sva = 0 Then pb1.Visible = True
                        If ioxot < ioxot_max And iarm_sva <> 0 Then MainForm.ProgressBar1.Visible = True
                        If iarm_sva = 0 Then pb1.Value = ioxot1
                        If iarm_sva <> 0 Then MainForm.ProgressBar1.Value = ioxot1
                        ' iuuu is cleared so the wait below ends only on this run's signal. ierror
                        ' is cleared so an earlier error does not stop this run. inza takes the
                        ' combination number.
                        iuuu = 0
                        inza = ioxot1
                        ierror = 0

                        Form11.Label3.Text = Format(Val(Combo10.SelectedIndex), "0") : Form11.Label3.Refresh() : Form11.Show()
                        FileMenuArray(6).Enabled = False
                        HelpText.Visible = False
                        ' Command17_Click starts the run. If it sets ierror to 1, there is no
                        ' wait. Otherwise events are pumped while Timer1 is enabled and iuuu is
                        ' still 0, so the run ends before its results are read.
                        Command17_Click(Command17, New System.EventArgs)

                        If c_arm = Color.White Then c_arm = HelpText.BackColor
                        If ierror <> 1 Then
                            Do While Timer1.Enabled = True And iuuu = 0
                                Application.DoEvents()
                            Loop
                        End If
5422:
                        ' The run stops on a crash, an error, a user stop, or, in per-pile mode,
                        ' when any of the listed MainForm fields is red. Colors are compared by their
                        ' OLE value.
                        If icrash = 1 Or ierror = 1 Or _stopRequested = 1 Or (ipodarmsva = 1 And (i_neud = 1 Or ColorTranslator.ToOle(MainForm.Text8(1).BackColor) = ColorTranslator.ToOle(Color.Red) Or ColorTranslator.ToOle(MainForm.Text8(0).BackColor) = ColorTranslator.ToOle(Color.Red) Or ColorTranslator.ToOle(MainForm.Text8(2).BackColor) = ColorTranslator.ToOle(Color.Red) Or ColorTranslator.ToOle(MainForm.Text23.BackColor) = ColorTranslator.ToOle(Color.Red) Or ColorTranslator.ToOle(MainForm.Text24.BackColor) = ColorTranslator.ToOle(Color.Red))) Then
                            If _stopRequested = 1 Then
                                MsgBox("Расчет прерван пользователем.", MsgBoxStyle.Exclamation, "Расчет армирования")
                            End If
                            ' Stop path: unlocking runs and the result fields Text6 to Text13 are
                            ' cleared; the saved state is then put back as the comments above
                            ' describe.
                            unlocking()
                            Text7.Text = ""
                            Text6.Text = ""
                            Text10.Text = ""
                            Text6.Text = ""
                            Text8.Text = ""
                            Text9.Text = ""
                            Text11.Text = ""
                            Text12.Text = ""
                            Text13.Text = ""
                            Text9.Text = ""
                            Check2.Visible = True
                            pb1.Visible = False : Form11.Close() : HelpText.Visible = True : FileMenuArray(6).Enabled = True
                            MainForm.ProgressBar1.Visible = False
                            Combo10.SelectedIndex = iv
                            If iarm_sva <> 0 Then MainForm.Combo10.SelectedIndex = iv
                            If iprkarst = 9 And Grid1.Visible = True Then Picture1_Click(Picture1, New System.EventArgs)
                            b_contr_rasch_plita = False : b_contr_moment = False : b_contr_rqn_epuri = False
                            Command11.Text = Command27.Text : Command11.Image = Command27.Image
                            Command12.Text = Command28.Text : Command12.Image = Command28.Image
                            Label48.Visible = False : If iarm_sva <> 0 Then MainForm.Label48.Visible = False
                            Text2(31).Text = pro1 : Exit Sub
                        End If
                        ' 1 / aaaa is a Double division that gives infinity, and CShort of it
                        ' raises an overflow, so control reaches L1 after every run. Resume Next
                        ' at the end of the handler returns to On Error GoTo 0 here, which turns
                        ' error handling off again.
                        On Error GoTo L1 : aaaa = 0 : kkk1 = CShort(1 / aaaa) : On Error GoTo 0
                    Next i
                    Command11.Text = Command27.Text : Command11.Image = Command27.Image
                    Command12.Text = Command28.Text : Command12.Image = Command28.Image
38:
                Next ipr

                If iprkarst = 9 And ityparm = 2 Then
                    ityparm = har
                End If
                ' After the karst sub-cases, Picture1_Click runs when Grid1 is shown, as it does
                ' on the stop path.
                If iprkarst = 9 And Grid1.Visible = True Then Picture1_Click(Picture1, New System.EventArgs)

            Next ioxot1

        Next idd

        ' Normal end: clears the control flags and ispovt, and brings back the controls and
        ' progress display the loops changed.
        b_contr_rasch_plita = False : b_contr_moment = False
        b_contr_rqn_epuri = False
        ispovt = 0
        Check2.Visible = True
        pb1.Visible = False : MainForm.ProgressBar1.Visible = False : Form11.Close() : HelpText.Visible = True : FileMenuArray(6).Enabled = True
        unlocking()
        Command11.Text = Command27.Text : Command11.Image = Command27.Image
        Command12.Text = Command28.Text : Command12.Image = Command28.Image
        ' Cap mode writes the governing texts kept by the handler into the result fields and
        ' clears ReportBox. Per-pile mode writes only the group-5 texts to MainForm.
        If iarm_sva = 0 Then
            Text7.Text = s777_
            Text6.Text = s666_
            Text10.Text = s100_
            Text12.Text = s120_
            Text8.Text = txt8
            Text9.Text = txt9
            Text11.Text = txt11
            Text13.Text = txt13
            Text3.Text = txt3
            Text1(0).Text = txt1
            Text5.Text = txt5
            Text4.Text = txt4
            ReportBox.Text = ""
        Else
            MainForm.Text3.Text = txt3
            MainForm.Text1(2).Text = txt1
        End If
        Combo10.SelectedIndex = iv
        If iarm_sva <> 0 Then MainForm.Combo10.SelectedIndex = iv
        Label48.Visible = False
        If iarm_sva <> 0 Then MainForm.Label48.Visible = False
        ' Exit Sub keeps the normal path out of the handler below, which only the overflow
        ' reaches.
        Text2(31).Text = pro1 : Exit Sub
' Handler for each finished run: it compares the run's ssvaya strings with the res accumulators
' and stores the governing bar pairs in IsfmTable. Per-pile mode goes to 3933.
L1:
45: If iarm_sva <> 0 Then GoTo 3933
        ' Cap mode calls mix_45 and mix_46, then puts the group-12 pair into columns 11 and 12,
        ' with zeros when ssvaya12 is "!".
        mix_45()
46: mix_46()
47: If ssvaya12 = "!" Then isv_d21 = 0 : isv_k21 = 0
        IsfmTable(PileGrid.Row, 11) = isv_d21 : IsfmTable(PileGrid.Row, 12) = isv_k21
        ' MLeftValue drops to -1 on any "!" result and, with no reset here, stays below 0 from
        ' then on. Otherwise it keeps the largest res / res0 ratio of newly taken values; e.g. 1.2
        ' over 1.5 gives 0.8.
        If ssvaya2 = "!" Then MLeftValue = -1
        If MLeftValue >= 0 And ichi = 1 Then
            If Val(ssvaya122) <> 0 Then
                q = Val(ssvaya12) / Val(ssvaya122) : If q > MLeftValue Then MLeftValue = q
            End If
        End If
        ichi = 0
        ' Merge rule, the same for groups 3 to 6. A "!" result or the group's first result is
        ' always taken. Otherwise the new result is dropped if it is equal, is "-", or is "+"
        ' while the kept one is not "-". "+" replaces "-", and a positive number never replaces
        ' "!". Else the larger Val wins; Val of "-" or "+" is 0, so 0.9 replaces "+" and 1.2
        ' replaces 0.9. A taken result also keeps its texts and bar pair.
        If ssvaya3 = "!" Or res3 = "" Then
            txt8 = Text8.Text
            txt9 = Text9.Text
            res3 = ssvaya3
            res30 = ssvaya30
            ichi = 1
            isv_d31 = isv_d3
            isv_k31 = isv_k3
        Else
            If ssvaya3 = res3 Then GoTo 48
            If ssvaya3 = "-" Then GoTo 48
            If ssvaya3 = "+" And res3 <> "-" Then GoTo 48
            If ssvaya3 = "+" And res3 = "-" Then
                txt8 = Text8.Text
                txt9 = Text9.Text
                res3 = ssvaya3
                res30 = ssvaya30
                isv_d31 = isv_d3
                isv_k31 = isv_k3
            Else
                If Val(ssvaya3) > 0 And res3 = "!" Then GoTo 48
                If Val(ssvaya3) > Val(res3) Then
                    txt8 = Text8.Text
                    txt9 = Text9.Text
                    res3 = ssvaya3
                    res30 = ssvaya30
                    ichi = 1
                    isv_d31 = isv_d3
                    isv_k31 = isv_k3
                End If
            End If
        End If
48: If res3 = "!" Then isv_d31 = 0 : isv_k31 = 0
        ' A "-" or "+" result sets the group-3 diameter to -1. That diameter then borrows isv_d11
        ' when isv_d11 is positive. A -1 in isv_d11 borrows the group-3 diameter back and writes
        ' it to column 7.
        If res3 = "-" Or res3 = "+" Then isv_d31 = -1
        If isv_d31 = -1 And isv_d11 > 0 Then isv_d31 = isv_d11
        If isv_d11 = -1 And isv_d31 > 0 Then isv_d11 = isv_d31 : IsfmTable(PileGrid.Row, 7) = isv_d11
        IsfmTable(PileGrid.Row, 5) = isv_d31 : IsfmTable(PileGrid.Row, 6) = isv_k31
        If ssvaya3 = "!" Then MLeftValue = -1
        If MLeftValue >= 0 And ichi = 1 Then
            If Val(res30) <> 0 Then
                q = Val(res3) / Val(res30) : If q > MLeftValue Then MLeftValue = q
            End If
        End If
        ichi = 0
        If ssvaya4 = "!" Or res4 = "" Then
            txt11 = Text11.Text
            txt13 = Text13.Text
            res4 = ssvaya4
            res40 = ssvaya40
            ichi = 1
            isv_d41 = isv_d4
            isv_k41 = isv_k4
        Else
            If ssvaya4 = res4 Then GoTo 49
            If ssvaya4 = "-" Then GoTo 49
            If ssvaya4 = "+" And res4 <> "-" Then GoTo 49
            If ssvaya4 = "+" And res4 = "-" Then
                txt11 = Text11.Text
                txt13 = Text13.Text
                res4 = ssvaya4
                res40 = ssvaya40
                isv_d41 = isv_d4
                isv_k41 = isv_k4
            Else
                If Val(ssvaya4) > 0 And res4 = "!" Then GoTo 49
                If Val(ssvaya4) > Val(res4) Then
                    txt11 = Text11.Text
                    txt13 = Text13.Text
                    res4 = ssvaya4
                    res40 = ssvaya40
                    ichi = 1
                    isv_d41 = isv_d4
                    isv_k41 = isv_k4
                End If
            End If
        End If
49: If res4 = "!" Then isv_d41 = 0 : isv_k41 = 0
        IsfmTable(PileGrid.Row, 9) = isv_d41 : IsfmTable(PileGrid.Row, 10) = isv_k41
        ' Group 12 (columns 11 and 12, side Text2(6)) and group 4 (columns 9 and 10, side
        ' Text2(5)) get the Combo3 diameter when they have none yet. Their count is Int(side ×
        ' 1000 / step + 0.5) + 1; e.g. side 2.4 with step 200 gives Int(12 + 0.5) + 1 = 13.
        If Not ssvaya12 = "!" And IsfmTable(PileGrid.Row, 11) = 0 Then
            IsfmTable(PileGrid.Row, 11) = CType(Combo3.Text, Short) : IsfmTable(PileGrid.Row, 12) = CType(Int(Val(Text2(6).Text) * 1000 / Val(Text1(2).Text) + 0.5) + 1, Short)
        End If
        If Not res4 = "!" And IsfmTable(PileGrid.Row, 9) = 0 Then
            IsfmTable(PileGrid.Row, 9) = CType(Combo3.Text, Short) : IsfmTable(PileGrid.Row, 10) = CType(Int(Val(Text2(5).Text) * 1000 / Val(Text1(2).Text) + 0.5) + 1, Short)
        End If
        If ssvaya4 = "!" Then MLeftValue = -1
        If MLeftValue >= 0 And ichi = 1 Then
            If Val(res40) <> 0 Then
                q = Val(res4) / Val(res40) : If q > MLeftValue Then MLeftValue = q
            End If
        End If

        ichi = 0
        If ssvaya5 = "!" Or res5 = "" Then
            txt3 = Text3.Text
            txt1 = Text1(0).Text
            res5 = ssvaya5
            res50 = ssvaya50
            ichi = 1
            isv_d51 = isv_d5
            isv_k51 = isv_k5
        Else
            If ssvaya5 = res5 Then GoTo 50
            If ssvaya5 = "-" Then GoTo 50
            If ssvaya5 = "+" And res5 <> "-" Then GoTo 50
            If ssvaya5 = "+" And res5 = "-" Then
                txt3 = Text3.Text
                txt1 = Text1(0).Text
                res5 = ssvaya5
                res50 = ssvaya50
                isv_d51 = isv_d5
                isv_k51 = isv_k5
            Else
                If Val(ssvaya5) > 0 And res5 = "!" Then GoTo 50
                If Val(ssvaya5) > Val(res5) Then
                    txt3 = Text3.Text
                    txt1 = Text1(0).Text
                    res5 = ssvaya5
                    res50 = ssvaya50
                    ichi = 1
                    isv_d51 = isv_d5
                    isv_k51 = isv_k5
                End If
            End If
        End If
50: If res5 = "!" Then isv_d51 = 0 : isv_k51 = 0
        IsfmTable(PileGrid.Row, 3) = isv_d51 : IsfmTable(PileGrid.Row, 4) = isv_k51
        ' nkiom drops to -1 on a "!" result only when nkion1 lies in 0..1. Otherwise it keeps the
        ' largest res / res0 ratio of taken values, the same way MLeftValue does.
        If ssvaya5 = "!" And nkion1 >= 0 And nkion1 <= 1 Then nkiom = -1
        If nkiom >= 0 And ichi = 1 Then
            If Val(res50) <> 0 Then
                qo = Val(res5) / Val(res50) : If qo > nkiom Then nkiom = qo
            End If
        End If
        ichi = 0
        If ssvaya6 = "!" Or res6 = "" Then
            txt5 = Text5.Text
            txt4 = Text4.Text
            res6 = ssvaya6
            res60 = ssvaya60
            ichi = 1
            isv_d61 = isv_d6
            isv_k61 = isv_k6
        Else
            If ssvaya6 = res6 Then GoTo 51
            If ssvaya6 = "-" Then GoTo 51
            If ssvaya6 = "+" And res6 <> "-" Then GoTo 51
            If ssvaya6 = "+" And res6 = "-" Then
                txt5 = Text5.Text
                txt4 = Text4.Text
                res6 = ssvaya6
                res60 = ssvaya60
                isv_d61 = isv_d6
                isv_k61 = isv_k6
            Else
                If Val(ssvaya6) > 0 And res6 = "!" Then GoTo 51
                If Val(ssvaya6) > Val(res6) Then
                    txt5 = Text5.Text
                    txt4 = Text4.Text
                    res6 = ssvaya6
                    res60 = ssvaya60
                    ichi = 1
                    isv_d61 = isv_d6
                    isv_k61 = isv_k6
                End If
            End If
        End If
51: If res6 = "!" Then isv_d61 = 0 : isv_k61 = 0
        IsfmTable(PileGrid.Row, 1) = isv_d61 : IsfmTable(PileGrid.Row, 2) = isv_k61
        If ssvaya6 = "!" And nkion1 >= 0 And nkion1 <= 1 Then nkiom = -1
        If nkiom >= 0 And ichi = 1 Then
            If Val(res60) <> 0 Then
                qo = Val(res6) / Val(res60) : If qo > nkiom Then nkiom = qo
            End If
        End If
        ' Skips the per-pile merge and goes straight to Resume Next.
        GoTo 5896
3933:
        ' Per-pile mode first folds group 6 into group 5. A "!" in group 6, or a larger value
        ' while group 5 is not "!", copies MainForm.Text6 and Text1(5) into Text3 and Text1(2).
        ' Only the larger-value case also moves ssvaya60 and the bar pair.
        If ssvaya6 = "!" Then ssvaya5 = ssvaya6 : MainForm.Text3.Text = MainForm.Text6.Text : MainForm.Text1(2).Text = MainForm.Text1(5).Text
        If ssvaya5 <> "!" And Val(ssvaya6) > Val(ssvaya5) Then ssvaya5 = ssvaya6 : ssvaya50 = ssvaya60 : MainForm.Text3.Text = MainForm.Text6.Text : MainForm.Text1(2).Text = MainForm.Text1(5).Text : isv_d5 = isv_d6 : isv_k5 = isv_k6
        ichi = 0
        ' Group 5 is then merged with the same rule as in cap mode, taking its texts from
        ' MainForm.
        If ssvaya5 = "!" Or res5 = "" Then
            txt3 = MainForm.Text3.Text
            txt1 = MainForm.Text1(2).Text
            res5 = ssvaya5
            res50 = ssvaya50
            ichi = 1
            isv_d51 = isv_d5
            isv_k51 = isv_k5
        Else
            If ssvaya5 = res5 Then GoTo 5055
            If ssvaya5 = "-" Then GoTo 5055
            If ssvaya5 = "+" And res5 <> "-" Then GoTo 5055
            If ssvaya5 = "+" And res5 = "-" Then
                txt3 = MainForm.Text3.Text
                txt1 = MainForm.Text1(2).Text
                res5 = ssvaya5
                res50 = ssvaya50
                isv_d51 = isv_d5
                isv_k51 = isv_k5
            Else
                If Val(ssvaya5) > 0 And res5 = "!" Then GoTo 5055
                If Val(ssvaya5) > Val(res5) Then
                    txt3 = MainForm.Text3.Text
                    txt1 = MainForm.Text1(2).Text
                    res5 = ssvaya5
                    res50 = ssvaya50
                    ichi = 1
                    isv_d51 = isv_d5
                    isv_k51 = isv_k5
                End If
            End If
        End If
5055:
        If res5 = "!" Then isv_d51 = 0 : isv_k51 = 0
        ' Per-pile results go to columns 13 and 14, and ssvaya15_s keeps this run's folded group-5
        ' result.
        IsfmTable(PileGrid.Row, 13) = isv_d51
        IsfmTable(PileGrid.Row, 14) = isv_k51
        ssvaya15_s = ssvaya5
        ' nkiarsvma follows the nkiom rule, using nkiarsvn1 as the range check.
        If ssvaya5 = "!" And nkiarsvn1 >= 0 And nkiarsvn1 <= 1 Then nkiarsvma = -1
        If nkiarsvma >= 0 And ichi = 1 Then
            If Val(res50) <> 0 Then
                qa = Val(res5) / Val(res50) : If qa > nkiarsvma Then nkiarsvma = qa
            End If
        End If
5896:
        ' Returns to the statement after the overflow, so the variant loop carries on with the
        ' next run.
        Resume Next
    End Sub
End Class
