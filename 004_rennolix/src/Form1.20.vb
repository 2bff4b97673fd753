' Timer handlers of the main form that run start-up, shutdown and two deferred grid operations.
' Timer15 runs the registration check and then enables Timer10. Timer10 counts down dott ticks on
' the key menu caption, then unlocks frames and menus, reports modules that failed to load, hides
' items by network domain and shows licence and update notices. Timer11 hands over to Timer12,
' which closes the other forms and ends the process. Timer13 copies a group of pile-grid rows
' under a derived name, and Timer14 runs conver once per activation. Most handlers switch their
' own timer off, so each acts as a one-shot step.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.VisualBasic.FileIO
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Public WithEvents Timer15 As System.Windows.Forms.Timer
    Public WithEvents Timer14 As System.Windows.Forms.Timer
    Public WithEvents Timer13 As System.Windows.Forms.Timer
    Public WithEvents Frame13 As System.Windows.Forms.GroupBox
    Public WithEvents Timer12 As System.Windows.Forms.Timer
    Public WithEvents Timer11 As System.Windows.Forms.Timer
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Timer10 As System.Windows.Forms.Timer
    Public WithEvents Timer2 As System.Windows.Forms.Timer
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox

    Private Sub Timer10_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer10.Tick

        ' Only its DomainName is used, in the two domain checks further down.
        Dim n As NetworkInformation = NetworkInformation.LocalComputer()

        ' While dott is nonzero, each tick only redraws the caption and decrements dott. With dott
        ' = 3 the caption shows three dashes, then two, then one, and the unlock below runs on the
        ' fourth tick.
        If dott <> 0 Then
            KeyMenuItem.Text = "Ключ...(ожидайте" & New String("-", dott) & ">" & Str(dott) & ")"
            dott = dott - 1

            Exit Sub
        End If


                ' Stopping the timer here makes the unlock, the module warnings and the licence
                ' messages run once.
                Timer10.Enabled = False
                KeyMenuItem.Text = "Ключ"
        Frame1.Enabled = True
        Frame2.Enabled = True
        Frame3.Enabled = True

        Frame1.Enabled = True
        Frame2.Enabled = True

        Frame13.Enabled = True


        file_.Visible = True
        PsMenuItem.Visible = True
        OstMenuItem.Visible = True
        DopMenuItem.Visible = True
        HkhjdMenuItem.Visible = True
        m_svai.Visible = True
        FgbrMenuItem.Visible = True

        SkvvaaMenuItem.Visible = True
        shema.Visible = True
        m_podbor.Visible = True

        erfeh1.Visible = True

        ' erfeh1 was made visible just above, so a failed module leaves it shown but disabled.
        If _osState = 0 Then
            MsgBox("Не удалось подключить модуль расчета осадки!", vbExclamation + vbOKOnly, "Загрузка модулей")
            erfeh1.Enabled = False

        End If

        ' A zero state means the reinforcement module did not load; its buttons are disabled here
        ' and on MainForm, which can no longer start that calculation.
        If _blState = 0 Then
            MsgBox("Не удалось подключить модуль расчета армирования!", vbExclamation + vbOKOnly, "Загрузка модулей")
            Command24.Enabled = False
            Command26.Enabled = False
            Command26.Visible = False
            MainForm.Command26.Enabled = False
            MainForm.Command3.Enabled = False

        End If
        
        PileCapacityForm.Timer2.Enabled = True

        Dim st As String
        st = n.DomainName
        ' The domain is compared case-insensitively against several spellings that mix Latin and
        ' Cyrillic look-alike letters, so either keyboard layout matches.
        If LCase(st) = LCase("CO1А") Or LCase(st) = LCase("CO1A") Or LCase(st) = LCase("CO1А") Or LCase(st) = LCase("СО1А") Or LCase(st) = LCase("СО1A") Or LCase(st) = LCase("CO1A") Then

            m_telegram.Visible = False
            PlanForm.ToolStripButton411.Visible = False

            ' The host name is searched as a substring of the first field read from the shared
            ' file. A match shows ToolStripButton411, so a name contained in a longer entry also
            ' matches.
            Dim Computer As String = LCase(Net.Dns.GetHostName())
            Dim all_network As String = ""
            ' If the open fails, control goes to met1, since there is no file to close. Failures
            ' after the open go to met, which closes channel 1 first. Both paths resume at met2
            ' with the button still hidden.
            On Error GoTo met1
            FileOpen(1, "\\fileserver.example\temp\temp\net.net", OpenMode.Input)
            On Error GoTo met
            Input(1, all_network)
            FileClose(1)
            If InStr(LCase(all_network), LCase(Computer)) > 0 Then
                PlanForm.ToolStripButton411.Visible = True
            End If
met2:

            ' Error trapping is switched off again so later failures in this handler are not
            ' routed to the file labels.
            On Error GoTo 0
        End If
        st = n.DomainName
        ' A match with the second group of spellings sets So1bFlag and hides a long list of items
        ' across several forms. It also hides ToolStripButton411, whatever the first check
        ' decided.
        If LCase(st) = LCase("CO1Б") Or LCase(st) = LCase("CO1B") Or LCase(st) = LCase("CO1Б") Or LCase(st) = LCase("СО1Б") Or LCase(st) = LCase("СО1B") Or LCase(st) = LCase("CO1B") Then

            So1bFlag = True
            MainForm2.Scale245MenuItem.Visible = False
            MainForm2.Scale255MenuItem.Visible = False
            MainForm2.Scale355MenuItem.Visible = False
            PlanForm.ToolStripButton49.Visible = False
            sh_kot.Button3.Visible = False
            m_ispitan.Visible = False
            fact_m.m_min_zadel.Visible = False
            fact_m.m_min_zad_check.Visible = False
            fact_m.m_ved_kust.Visible = False
            fact_m.PdbMenuItem.Visible = False
            MainForm2.m_podg_tol.Visible = False
            PlanForm.ToolStripButton471.Visible = False
            PlanForm.ToolStripButton4111.Visible = False
            PlanForm.ToolStripButton501.Visible = False
            PlanForm.ToolStripButton411.Visible = False
            PlanForm.Button1.Visible = False
            PlanForm.Button2.Visible = False
            PlanForm.Button3.Visible = False
            PlanForm.Button4.Visible = False
            PlanForm.Button5.Visible = False
            m_save_rezerv.Visible = False
            acad.Button1.Visible = False
            acad.Button2.Visible = False
            WordMenu.Visible = False
            PlanForm.ToolStripButton48.Visible = False
            m_torev19.Visible = False
            ToolStripSeparator6.Visible = False
            Button2.Visible = False
            PlanForm.ToolStripButton45.Visible = False
            sh_f.Label1.Visible = False
            sh_f.label2.Visible = False
            sh_f.Button1.Visible = False
            sh_f.Button2.Visible = False
            sh_f.TextBox1.Visible = False
            sh_bt.Button1.Visible = False
            BoreholeForm.PictureBox2.Visible = False
            BoreholeForm.PictureBox1.Visible = False
            WellCrushMenu.Visible = False
            ' Removes the item at index 5 only when at least six items exist, so a short list is
            ' left untouched.
            If Combo14.Items.Count > 5 Then
                Combo14.Items.Remove(Combo14.Items(5))
            End If
            Form4.Button1.Visible = False
            m_color.Visible = False
            m_telegram.Visible = False

        End If

        ' DateDiff counts whole days from now to d_licenz_napomin. An end date two days in the
        ' past gives -2, which shows the expiry message, reveals the key menu and enables Timer3.
        If b_licenz_napomin1 = True Then
            Dim i1 As Long = DateDiff(DateInterval.Day, Now, d_licenz_napomin)
            If i1 < 0 Then
                MsgBox("Внимание! Действие лицензии закончилось.", vbInformation, "Лицензия")
                KeyMenuItem.Visible = True
                Timer3.Enabled = True
            Else
                If b_licenz_napomin = True Then MsgBox("Внимание! Действие лицензии заканчивается " & d_licenz_napomin.ToString("d"), vbInformation, "Лицензия")
            End If
        End If

        ' The update status is shown once and then cleared, so a later run of this handler stays
        ' silent.
        If s_status <> "" Then
            MsgBox(s_status, vbInformation, "Обновление")
            s_status = ""
        End If

        ' Keeps the normal path from falling into the error labels below.
        Exit Sub
met:
        FileClose(1)
met1:
        Resume met2
    End Sub
Private Sub Timer11_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer11.Tick
        ' Errors here go to kk, which just leaves the handler without enabling Timer12.
        Timer11.Enabled = False
        On Error GoTo kk



        Timer12.Enabled = True
        Exit Sub
kk:
    End Sub
Private Sub Timer12_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer12.Tick

      
        ' The two text values are set before the forms close. After the last Close, End stops the
        ' process.
        SysText9 = SysText8
        Text18.Text = "end"
        
        Form3.Close()
        stoim.Close()
        Form4.Close()
        Form44.Close()
        Form2.Close()
        setka_.Close()

        kombi.Close()

        BoreholeForm.Close()
        os.Close()

        Form1_.Close()

        sh_bt.Close()
        sh_f.Close()
        kust.Close()
        sh_obj.Close()
        sh_os.Close()
        sh_skv.Close()
        PlanForm.Close()
        SoilWeightForm.Close()
        PileCapacityForm.Close()
        MainForm.Close()
        osad_vyravn.Close()
        kolpod.Close()
        acad.Close()
        fact_m.Close()
        MainForm2.Close()
        Form_gr.Close()
        Form5.Close()
        jest.Close()
        word_form.Close()
        ispitan.Close()

        End

    End Sub
Private Sub Timer13_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer13.Tick
        ' ikontr = 2 marks a copy in progress, so ticks arriving during the copy return at once.
        If ikontr = 2 Then Exit Sub
        Ms1ChangeIndex = 1
        ikontr = 2

        Dim imaxims1 As Short
        ' imaxims1 is the last data row of PileGrid, held at no less than 1.
        Dim imaxims1_ As Short = PileGrid.Rows - 1
        If PileGrid.Rows = 1 Or imaxims1_ < 1 Then imaxims1_ = 1
        imaxims1 = imaxims1_

        Dim istrans2 As String
        Dim irow2 As Short
        Dim ik As Short = 0
        Dim istran1 As Short

        ' First looks for a row already named source-name->strans. If one is found, nothing is
        ' copied, and that row is selected at met1.
        For istran1 = 1 To imaxims1
            If sros(istrans, 1) & "->" & strans = sros(istran1, 1) Then
                irow2 = istran1
                istrans2 = sros(istran1, 1)
                ik = imaxims1
                GoTo met2
            End If

        Next istran1
met2:
        If ik = imaxims1 Then GoTo met1


        Dim k As Short = imaxims1

        ' Copies the run of consecutive rows, starting at istrans, that share the source name. The
        ' loop stops at the first row with a different name.
        For istran1 = istrans To imaxims1

            If sros(istrans, 1) <> sros(istran1, 1) Then Exit For
            k = k + 1
            ' k starts at imaxims1 and grows by one per copy. The loop stops with a message once k
            ' + 1 would exceed 999.
            If k + 1 > 999 Then MsgBox("Слишком много марок", vbCritical, "Ввод данных") : Exit For
            If istran1 = istrans Then irow2 = imaxims1 + 1
            ' Copies go after the last data row. With imaxims1 = 3 and istrans = 2, source rows 2
            ' and 3 land in rows 4 and 5, both named source-name->strans.
            sros(imaxims1 + 1 + istran1 - istrans, 1) = sros(istrans, 1) & "->" & strans
            istrans2 = sros(imaxims1 + 1 + istran1 - istrans, 1)
            ' Timer13Index selects where strans is stored. Mode 1 puts it in SkvNames. Mode 2 puts
            ' it in column 135 and copies SkvNames from the source row below.
            If Timer13Index = 1 Then SkvNames(imaxims1 + 1 + istran1 - istrans) = strans
            If Timer13Index = 2 Then sros(imaxims1 + 1 + istran1 - istrans, 135) = strans
            Ms1ChangeIndex = 1

            Dim irow1 As Short = PileGrid.Row

            ' A grid row is appended for each copy and the cursor is restored to irow1 afterwards.
            ' Ms1ChangeIndex = 1 marks this programmatic change.
            PileGrid.Rows = PileGrid.Rows + 1
            PileGrid.Row = PileGrid.Rows - 1
            PileGrid.Col = 0
            PileGrid.Text = Str(PileGrid.Row)
            ' The two characters at position 67 of column 93 pick the row-number suffix. Zero or
            ' less gives "к", and 1 to 4 give "cx", "cy", "лx" or "лy".
            If Val(Mid(sros(istran1, 93), 67, 2)) <= 0 Then PileGrid.Text = PileGrid.Text & "к"
            If Val(Mid(sros(istran1, 93), 67, 2)) = 1 Then PileGrid.Text = PileGrid.Text & "cx"
            If Val(Mid(sros(istran1, 93), 67, 2)) = 2 Then PileGrid.Text = PileGrid.Text & "cy"
            If Val(Mid(sros(istran1, 93), 67, 2)) = 3 Then PileGrid.Text = PileGrid.Text & "лx"
            If Val(Mid(sros(istran1, 93), 67, 2)) = 4 Then PileGrid.Text = PileGrid.Text & "лy"
            PileGrid.Col = 1
            PileGrid.Text = sros(imaxims1 + 1 + istran1 - istrans, 1)
            PileGrid.Row = irow1

            Ms1ChangeIndex = 0

            PovnIndex(imaxims1 + 1 + istran1 - istrans) = PovnIndex(istran1)
            If Timer13Index = 2 Then SkvNames(imaxims1 + 1 + istran1 - istrans) = SkvNames(istran1)
            Dim j As Short

            For j = 1 To 165
                ' Column 1 is skipped because it already holds the new name. Column 135 is skipped
                ' in mode 2 so the strans written above is kept.
                If j > 1 And (j <> 135 Or Timer13Index <> 2) Then sros(imaxims1 + 1 + istran1 - istrans, j) = sros(istran1, j)
            Next j

            For j = 0 To 165
                MomentTable(imaxims1 + 1 + istran1 - istrans, j) = MomentTable(istran1, j)
            Next j

            For j = 0 To 20
                KnchTable(imaxims1 + 1 + istran1 - istrans, j, 0) = KnchTable(istran1, j, 0)
                KnchTable(imaxims1 + 1 + istran1 - istrans, j, 1) = KnchTable(istran1, j, 1)
                KnchTable(imaxims1 + 1 + istran1 - istrans, j, 2) = KnchTable(istran1, j, 2)
                KnchTable(imaxims1 + 1 + istran1 - istrans, j, 3) = KnchTable(istran1, j, 3)
                KnchTable(imaxims1 + 1 + istran1 - istrans, j, 4) = KnchTable(istran1, j, 4)
                KnchTable(imaxims1 + 1 + istran1 - istrans, j, 5) = KnchTable(istran1, j, 5)
            Next j

            For j = 1 To 121
                RosnTable(imaxims1 + 1 + istran1 - istrans, j) = RosnTable(istran1, j)
            Next j

            For j = 1 To 301
                srosk(imaxims1 + 1 + istran1 - istrans, j) = srosk(istran1, j)
            Next j

            For j = 1 To 41

                If j < 7 Then igemp(imaxims1 + 1 + istran1 - istrans, j) = igemp(istran1, j)
                If j < 3 Then likisp(imaxims1 + 1 + istran1 - istrans, j) = likisp(istran1, j)
                nkif(imaxims1 + 1 + istran1 - istrans, j) = nkif(istran1, j)
            Next j

            ' polez.MS2 is updated only for the first copied row. Each MS2 row whose column 6
            ' equals the source name is duplicated, with column 6 set to the new name.
            If k - imaxims1 = 1 Then

                Dim k2 As Short = polez.MS2.Rows - 1
                Dim k1 As Short

                For k1 = 1 To k2

                    polez.MS2.Row = k1
                    polez.MS2.Col = 6
                    If polez.MS2.Text = sros(istran1, 1) Then

                        ' k2 was fixed before the loop, so rows appended here are not scanned
                        ' again.
                        polez.MS2.Rows = polez.MS2.Rows + 1

                        Dim slov As String

                        For j = 0 To 27
                            polez.MS2.Col = j
                            polez.MS2.Row = k1
                            slov = polez.MS2.Text
                            polez.MS2.Row = polez.MS2.Rows - 1
                            polez.MS2.Text = slov
                            If j = 6 Then polez.MS2.Text = sros(istrans, 1) & "->" & strans


                        Next j

                    End If

                Next k1

            End If

        Next istran1

met1:

        ' Leaves istrans and strans on the first new row, or on the existing one found by the
        ' search.
        istrans = irow2
        strans = istrans2
        ikontr = 0
        Timer13.Enabled = False
        Ms1ChangeIndex = 0

    End Sub
Private Sub Timer14_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer14.Tick

        Timer14.Enabled = False
        ' A nonzero FisIndex is used once as the conver mode and then reset. Otherwise conver runs
        ' in mode 1, with itimer14 set while it runs. When irasfd = 0, the grid row-change handler
        ' is called first.
        If FisIndex <> 0 Then
            iconver = FisIndex
            Call conver()
            FisIndex = 0
        Else
            itimer14 = 1

            If irasfd = 0 Then Call MS1_RowColChange(PileGrid, New System.EventArgs())


            iconver = 1
            Call conver()

            Index14 = 1
            itimer14 = 0
        End If
    End Sub
''' <summary>
''' One-shot timer; itimer15 stays at 1 only while VerifyRegistration runs. The key check under
''' way, Timer10 ends the start.
''' </summary>
Private Sub Timer15_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer15.Tick
        itimer15 = 1
        Timer15.Enabled = False
        Call VerifyRegistration()
        itimer15 = 0
        Timer10.Enabled = True
    End Sub

End Class
