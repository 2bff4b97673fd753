' Handles the menu that opens the settlement options form `os` or exports a pile-cap report to a
' separate settlement program, plus two startup and helper routines of the main form. For a
' report, erfeh_Click checks the grids and option forms and runs the current calculation through
' Command39 or Command36, with b_kust, b_index and i_otch_os set only for that run. It then probes
' named mutexes to see whether the external program is running, starts it from a folder read from
' zenmetro.dat if not, and hands over the text of SoilWeightForm.Text10 by clipboard or by
' WM_SETTEXT. LoadLinetypeCombos fills five combo boxes of the acad form from linetype.txt.
' Form1_Activated does one-time startup work: a single-instance check, an optional update check,
' preloading forms and starting two timers.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Net

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A red BackColor on this label makes erfeh_Click refuse the report after the calculation has
    ''' run.
    ''' </summary>
    Public WithEvents Label52 As System.Windows.Forms.Label
    Public WithEvents Command39 As System.Windows.Forms.Button
    Public WithEvents Command36 As System.Windows.Forms.Button
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents Text10 As System.Windows.Forms.TextBox
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Command4 As System.Windows.Forms.Button
    ''' <summary>
    ''' Whether this grid is visible decides which calculation handler, Command39 or Command36,
    ''' erfeh_Click runs for a report.
    ''' </summary>
    Public WithEvents Grid1 As AxMSFlexGridLib.AxMSFlexGrid
    ''' <summary>
    ''' Menu item array: index 1 opens the options form `os`, and indexes 3 and 4 build a report,
    ''' with 4 adding extra checks and flags.
    ''' </summary>
    Public WithEvents erfeh As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray

    ''' <summary>
    ''' Whenever WrIndex is 12 on entry, each exit writes its own code into it: 13 when the program
    ''' mutex already exists, 14 when the user declines, 15 when the program is not installed, 16
    ''' after launching it, 17 for most refusals, 18 for rock and 19 for negative stress. After
    ''' label 60 the codes 21 to 23 are written only when WrIndex is 20.
    ''' </summary>
    Public Sub erfeh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles erfeh.Click

        Dim Index As Short = erfeh.GetIndex(eventSender)

        ' With MrzIndex at 1, every item of this menu is refused before any index is looked at.
        If MrzIndex = 1 Then
            If WrIndex = 12 Then WrIndex = 17
            MsgBox("Расчет по деформациям при наличии вечномерзлых грунтов не реализован.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Вечномерзлые грунты")
            Exit Sub
        End If

        If Index = 1 Then
            ' Rows counts the header row, so Rows <= 1 means no pile caps are entered, and the
            ' cap-dependent controls of `os` stay disabled.
            If PileGrid.Rows <= 1 Then
                os.Button2.Enabled = False
                os.Text3.Enabled = False
                os.Text4.Enabled = False
                os.TextBox9.Enabled = False
                os.Command4.Enabled = False
            Else
                _currentGridRow = PileGrid.Row
                prisvoenie()
                os.Button2.Enabled = True
                os.Text3.Enabled = True
                os.Text4.Enabled = True
                os.TextBox9.Enabled = True
                os.Command4.Enabled = True
            End If
            ' This form is disabled while `os` is open, so `os` has to enable it again when it
            ' closes.
            Me.Enabled = False
            os.Show()

            If os.Check11.Checked = True Then
                os.Frame7.Enabled = True
            Else
                os.Frame7.Enabled = False
            End If
        End If

        If Index = 3 Or Index = 4 Then

            If PileGrid.Rows <= 1 Then
                If WrIndex = 12 Then WrIndex = 17
                MsgBox("Не заданы ростверки.", MsgBoxStyle.Exclamation, "Отчет")
                Exit Sub
            End If

            ' Index 4 needs both soil capacity of the pile and negative friction turned on in
            ' PileCapacityForm. Index 3 skips these two checks.
            If PileCapacityForm.Check9.CheckState = CheckState.Unchecked And Index = 4 Then
                If WrIndex = 12 Then WrIndex = 17
                MsgBox("Не включен расчет несущей способности сваи по грунту при расчете свайного куста.", MsgBoxStyle.Exclamation, "Отчет")
                Exit Sub
            End If

            If Not PileCapacityForm.argreg2.Checked And Index = 4 Then
                MsgBox("Не включен учет отрицательной силы трения при планировке территории подсыпкой.", MsgBoxStyle.Exclamation, "Отчет")
                Exit Sub
            End If

            If os.Check1.CheckState = CheckState.Unchecked And os.Check2.CheckState = CheckState.Unchecked Then
                MsgBox("Расчет осадки и крена пользователем отключен.", MsgBoxStyle.Exclamation, "Отчет")
                Exit Sub
            End If

            ' iothos is set to 1 here and checked again after the calculation call. The report
            ' only goes on if that call changes it.
            iothos = 1
            Check1.CheckState = CheckState.Unchecked
            ivibor_x = -1

            PileGrid.Col = 1
            ' ivibor is reset so that, when no picker is shown, ivibor_x ends up -1 unless i_tutu
            ' holds a stored choice.
            ivibor = -1

            ' The influence check needs sh_f.MS1 to have at least as many rows as PileGrid. For
            ' example, PileGrid with 5 rows and MS1 with 3 rows is refused.
            If os.Check11.CheckState = CheckState.Checked And os.Check2.CheckState = CheckState.Checked And sh_f.MS1.Rows > 1 Then

                If sh_f.MS1.Rows < PileGrid.Rows Then
                    If WrIndex = 12 Then WrIndex = 17
                    MsgBox("Включен расчет осадки с учетом влияния, при этом схема расположения ростверков пользователем не закончена. Необходимо завершить схему или отключить учет влияния.", MsgBoxStyle.Exclamation, "Отчет по осадке")
                    Exit Sub
                End If

                ' With WrIndex 12 the variant picker is skipped, and the code jumps straight to
                ' setting the report flags.
                If WrIndex = 12 Then GoTo 94
                Ss1String = PileGrid.Text

                ' With i_tutu at -1 or 0 the user picks a variant in PositionPickerForm. When it was 0, that
                ' pick is stored in i_tutu and reused on later runs.
                If i_tutu = -1 Or i_tutu = 0 Then
                    Me.Enabled = False
                    PositionPickerForm.Show()
                    ' This loop only ends when PositionPickerForm sets this form's Enabled back to True.
                    ' PositionPickerForm must do that on every way it closes, or the menu handler never
                    ' returns.
                    While Me.Enabled = False
                        System.Windows.Forms.Application.DoEvents()
                    End While

                    If i_tutu = 0 Then i_tutu = ivibor
                End If
            End If
            ivibor_x = ivibor
            ' A stored i_tutu other than -1 or 0 overrides the pick just made.
            If i_tutu <> -1 And i_tutu <> 0 Then ivibor_x = i_tutu
94:
            If Index = 4 Then
                i_otch_os = 1
            End If

            If Index = 4 Then
                b_index = True
            End If
            ' b_kust, b_index and i_otch_os are on only for the duration of the calculation call
            ' and are cleared right after it.
            b_kust = True
            If Grid1.Visible = True Then
                Command39_Click(Command39, New System.EventArgs())
            Else
                Command36_Click(Command36, New System.EventArgs())
            End If
            b_kust = False

            b_index = False
            ivibor_x = -1
            i_otch_os = 0
            If iothos = 1 Then Exit Sub

            ' The text "<0" in SoilWeightForm.Text10 marks a negative additional stress. Only
            ' index 3 is stopped by it.
            If SoilWeightForm.Text10.Text = "<0" And Index = 3 Then
                If WrIndex = 12 Then WrIndex = 19
                MsgBox("Дополнительное напряжение меньше нуля.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Отчет")
                Exit Sub
            End If

            ' Both colours are turned into OLE values before comparing, so only an exact red
            ' BackColor matches.
            If System.Drawing.ColorTranslator.ToOle(Label52.BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red) Then
                If WrIndex = 12 Then WrIndex = 17
                MsgBox("По текущей марке ростверка не получен положительный результат.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Отчет")
                Exit Sub
            End If

            ' This rock refusal applies to index 3 only. Its message box is suppressed when
            ' WrIndex is 12.
            If ioss_ms = 1 And ioss_mss = 0 And Index = 3 Then
                If WrIndex <> 12 Then
                    MsgBox("В основании свай скала !", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Отчет")
                End If
                If WrIndex = 12 Then WrIndex = 18
                Exit Sub
            End If
            ' Any run-time error from here until the next On Error goes to label 5. There the user
            ' is asked whether to start the program, and Yes resumes at label 778.
            On Error GoTo 5
            Dim q As String = SoilWeightForm.Text10.Text
            Dim retval As Short
            ' 183 is the Win32 "already exists" code. If the mutex already exists, another process
            ' holds that name, this handle is closed, and the code moves on to the readiness check
            ' at 60. Otherwise this process now owns the mutex and must release and close it.
            mutexvalue = CreateMutex(0, 1, "ZENMETRO-OS_")
            retval = Err.LastDllError
            If Err.LastDllError = 183 Then
                retval = Err.LastDllError
                CloseHandle(mutexvalue)
                If WrIndex = 12 Then
                    WrIndex = 13
                    Exit Sub
                Else
                    GoTo 60
                End If
            End If
            ReleaseMutex(mutexvalue)
            CloseHandle(mutexvalue)
            retval = MsgBox("Для просмотра отчета необходимо приложение ZENMETRO-Осадка версии не ниже 4.9.8. Запустить программу ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Отчет")
            ' MsgBox returns 7 for No and 6 for Yes.
            If retval = 7 Then
                If WrIndex = 12 Then WrIndex = 14
                Exit Sub
            End If
778:
            Dim stemp As String
            stemp = ""
            cboHKey.SelectedIndex = 0

            Dim sPlain As String = cboHKey.Text
            Dim sCipher As String
            sCipher = ""
            ' Each character of the combo text is replaced by the character whose code is 3
            ' higher, and the shifted text is written back to cboHKey.
            For i As Short = 1 To Len(sPlain)
                sCipher = sCipher & Chr(Asc(Mid(sPlain, i, 1)) + 3)
            Next i

            cboHKey.Text = sCipher

            stemp = ""

            sPlain = "plcqt^obYjf`olplcqYtfkaltp" & Chr(29) & "kqY`roobkqsbopflk"
            For i As Short = 1 To Len(sPlain)
                stemp = stemp & Chr(Asc(Mid(sPlain, i, 1)) + 3)
            Next i

            stemp = ""

            sPlain = "rxrsdlqnns"
            ' Each character code here is raised by 1, and the result goes into txtSubkey.
            For i As Short = 1 To Len(sPlain)
                stemp = stemp & Chr(Asc(Mid(sPlain, i, 1)) + 1)
            Next i
            txtSubkey.Text = stemp

            Dim path_link As String
            Dim Tmp1 As String
            path_link = stempdir_common
            Tmp1 = ""


            On Error GoTo 59
            ' If zenmetro.dat is missing or cannot be opened, the handler goes to label 59 and
            ' stops with an error message.
            FileOpen(1, path_link & "zenmetro.dat", OpenMode.Input)

            On Error GoTo 61
            Dim s1 As String
            Dim s2 As String
44:
            ' The file is read as pairs of values. Reading past the end raises an error, and label
            ' 61 closes the file and resumes at label 100, so this loop has no other exit. If
            ' several pairs name osadka.exe, the last one wins.
            Input(1, s1) : Input(1, s2)


            If s1 = "osadka.exe" Then
                Tmp1 = s2
            End If

            GoTo 44
100:
            If Tmp1 = "" Then
                If WrIndex = 12 Then WrIndex = 15
                MsgBox("Приложение ZENMETRO-Осадка на вашем компьютере не установлено или ни разу не запускалось.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Запуск модуля")
                Exit Sub
            End If
            On Error GoTo 57
            ' Tmp1 is used directly as a folder prefix, so it has to end with a path separator.
            ' The quotes keep paths with spaces intact, and a failed start goes to label 57.
            Shell("""" & Tmp1 & "osadka.exe""", 1)
            MsgBox("Приложение ZENMETRO-Осадка стартовало. Повторите операцию после полной загрузки приложения.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Отчет")
            If WrIndex = 12 Then WrIndex = 16
            Exit Sub
60:
            ' Second-stage check. If "ZENMETRO-OS_ok" exists, execution falls through to 9494 and
            ' exports. Otherwise "ZENMETRO-OS_ok!" existing leads to the demo-mode refusal, and
            ' neither existing is reported as still loading. Every mutex created here but not
            ' pre-existing is released and closed.
            mutexvalue = CreateMutex(0, 1, "ZENMETRO-OS_ok")
            If Err.LastDllError = 183 Then
            Else
                ReleaseMutex(mutexvalue)
                CloseHandle(mutexvalue)
                mutexvalue = CreateMutex(0, 1, "ZENMETRO-OS_ok!")
                If Err.LastDllError = 183 Then
                    MsgBox("Приложение ZENMETRO-Осадка работает в деморежиме. Расчет недоступен.", MsgBoxStyle.Critical, "Отчет")
                    If WrIndex = 20 Then WrIndex = 21
                    Exit Sub
                Else
                    ReleaseMutex(mutexvalue)
                    CloseHandle(mutexvalue)
                    MsgBox("Дождитесь окончания загрузки приложения ZENMETRO-Осадка.", MsgBoxStyle.Exclamation, "Отчет")
                    If WrIndex = 20 Then WrIndex = 22
                    Exit Sub
                End If
            End If
9494:
            ' q was taken from SoilWeightForm.Text10 before the mutex steps and is written back, so the box
            ' shows exactly what is exported.
            SoilWeightForm.Text10.Text = q
            ' From here on, any run-time error leads to the general export error at label 99.
            On Error GoTo 99
            Dim pageHandle As Long
            Dim WindowClassName As String
            pageHandle = 0
            Dim Child As Long = 0
            ' With m_astra checked, the data goes to the clipboard with the prefix "2_" instead of
            ' being sent to a window.
            If m_astra.Checked Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetText("2_" & q)
                MsgBox("Данные будут экспортированы в буфер обмена компьютера. Вы сможете выполнить расчет в приложении ZENMETRO-Осадка, воспользовавшись меню программы [Помощь] - [ОС Astra Linus - Импорт расчета из ZENMETRO - Ростверк]", MsgBoxStyle.Information, "Отчет")
                Exit Sub
            End If
            WindowClassName = Nothing
            ' The receiving window is found by its exact title, and its child by the text "123".
            ' If either is missing, the export-error message follows.
            pageHandle = FindWindow(WindowClassName, "Zenmetro_os_xxx")
            If pageHandle <> 0 Then
                Child = FindWindowEx(pageHandle, 0, Nothing, "123")
                If Child <> 0 Then
                    MsgBox("Данные будут экспортированы. Вы сможете выполнить расчет в приложении ZENMETRO-Осадка.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Отчет")
                    ' &HC is WM_SETTEXT, so q is set as the text of the child window.
                    Dim lRetV As Long = SendMessageSTRING(Child, &HC, Len(q), q)
                    Exit Sub
                End If
            End If

            MsgBox("Ошибка экспорта данных. Возможно не загружена программа ZENMETRO-Осадка.", MsgBoxStyle.Exclamation, "Отчет")
            If WrIndex = 20 Then WrIndex = 23
            Exit Sub
99:
            If WrIndex = 20 Then WrIndex = 23
            MsgBox("Ошибка экспорта данных.", MsgBoxStyle.Exclamation, "Отчет")
            Exit Sub
5:
            retval = MsgBox("Для просмотра отчета необходимо приложение ZENMETRO-Осадка версии не ниже 4.9.8. Запустить программу ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Отчет")
            If retval = 7 Then
                If WrIndex = 12 Then WrIndex = 14
                Exit Sub
            ElseIf retval = 6 Then
                Resume 778
            End If
59:
            MsgBox("Ошибка чтения системного файла программы", MsgBoxStyle.Critical, "Отчет")
            If WrIndex = 12 Then WrIndex = 17
            Exit Sub
61:
            ' Reaching the end of zenmetro.dat also lands here, and this is the normal way out of
            ' the reading loop.
            FileClose(1)
56:
            Resume 100
57:
            MsgBox("Ошибка запуска приложения ZENMETRO-Осадка. Программа не найдена.", MsgBoxStyle.Critical, "Отчет")
            If WrIndex = 12 Then WrIndex = 17
        End If
    End Sub
    ''' <summary>
    ''' Reloads the list in acad.Combo1(0) from linetype.txt, then copies that list into combos 1,
    ''' 2, 3 and 6. Each combo gets its former selection back when that index still exists.
    ''' </summary>
    Private Sub LoadLinetypeCombos()
        ' Reading stops when Input fails at the end of the file, or at once if the file is
        ' missing. In that case combo 0, and so all copies, end up empty.
        On Error GoTo 434
        Dim s As String

        Dim f As Short
        f = acad.Combo1(0).SelectedIndex
        acad.Combo1(0).Items.Clear()

        FileOpen(1, stempdir_common & "linetype.txt", OpenMode.Input)

4534:
        Input(1, s)
        acad.Combo1(0).Items.Add(s)

        GoTo 4534
434:
        ' FreeFile returns 2 only while file number 1 is still open, so the file is closed only
        ' when it was actually opened.
        If FreeFile() = 2 Then FileClose(1)

        On Error GoTo 0

        ' Clear resets SelectedIndex to -1. An old index beyond the new list stays unselected: for
        ' example, an old 7 with 5 items fails the test 7 <= 4.
        If f <= acad.Combo1(0).Items.Count - 1 Then acad.Combo1(0).SelectedIndex = f


        Dim i As Short
        i = acad.Combo1(1).SelectedIndex
        acad.Combo1(1).Items.Clear()

        For f = 1 To acad.Combo1(0).Items.Count
            acad.Combo1(1).Items.Add(GetItemString(acad.Combo1(0), f - 1))
        Next


        If i <= acad.Combo1(1).Items.Count - 1 Then acad.Combo1(1).SelectedIndex = i

        i = acad.Combo1(2).SelectedIndex
        acad.Combo1(2).Items.Clear()

        For f = 1 To acad.Combo1(0).Items.Count
            acad.Combo1(2).Items.Add(GetItemString(acad.Combo1(0), f - 1))
        Next


        If i <= acad.Combo1(2).Items.Count - 1 Then acad.Combo1(2).SelectedIndex = i

        i = acad.Combo1(3).SelectedIndex
        acad.Combo1(3).Items.Clear()

        For f = 1 To acad.Combo1(0).Items.Count
            acad.Combo1(3).Items.Add(GetItemString(acad.Combo1(0), f - 1))
        Next


        If i <= acad.Combo1(3).Items.Count - 1 Then acad.Combo1(3).SelectedIndex = i


        i = acad.Combo1(6).SelectedIndex
        acad.Combo1(6).Items.Clear()

        For f = 1 To acad.Combo1(0).Items.Count
            acad.Combo1(6).Items.Add(GetItemString(acad.Combo1(0), f - 1))
        Next


        If i <= acad.Combo1(6).Items.Count - 1 Then acad.Combo1(6).SelectedIndex = i
    End Sub

    ''' <summary>
    ''' Activated fires on every activation, and kaktiv limits the startup work below to the first
    ''' one.
    ''' </summary>
    Private Sub Form1_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ProgressBar.Visible = False
        If Me.Enabled = True And BoreholeForm.Visible = True Then BoreholeForm.Visible = False
        If kaktiv = 1 Then Exit Sub

        ' If "zenmetro_sv" already exists, another copy is running and End terminates this
        ' process.
        mutexvalue = CreateMutex(0, 1, "zenmetro_sv")
        If Err.LastDllError = 183 Then
            MsgBox("Программа Zenmetro-Ростверк уже запущена !", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Zenmetro-Ростверк")
            End
        End If

        kaktiv = 1

        ' If key.key is missing, or any download or update step fails, the code resumes at label
        ' 2. The update check is skipped, but the rest of the startup still runs.
        On Error GoTo 1
        FileOpen(1, stempdir_ & "key.key", OpenMode.Input)
        FileClose(1)

        Using webClient As System.Net.WebClient = New System.Net.WebClient()
            If b_proxy = True Then
                Dim i_port As Short
                ' Val converts the stored port text, and the result is kept in a Short.
                i_port = Val(s_proxy_port)
                Dim _proxy As WebProxy
                _proxy = New WebProxy(s_proxy_adress, i_port)
                _proxy.BypassProxyOnLocal = False
                _proxy.UseDefaultCredentials = False
                _proxy.Credentials = New NetworkCredential(s_proxy_logo, s_proxy_pass)
                webClient.Proxy = _proxy


            Else
                webClient.Headers.Add("User-Agent", "MyApp")

            End If


            webClient.DownloadFile("http://updates.example/program/new_version.txt", stempdir_ & "zenmetro_new.txt")
        End Using


        ' i_status is set to 1 before CheckForUpdates runs. The value it has afterwards picks the
        ' update-menu icon and text: 2 for free updates, 1 for a new version, anything else leaves
        ' the menus unchanged. It is then reset to 0.
        i_status = 1

        Call CheckForUpdates()
        If i_status = 2 Then
            FgbrMenuItem.Image = ToolStripMenuItem1.Image
            GbfdsMenuItem10.Text = "Доступны бесплатные обновления !"
            GbfdsMenuItem10.Image = ToolStripMenuItem1.Image
            s_status = "Доступны бесплатные обновления для вашей версии программы. Рекомендуем использовать в работе актуальную версию программы."
        End If
        If i_status = 1 Then
            FgbrMenuItem.Image = ToolStripMenuItem2.Image
            GbfdsMenuItem10.Text = "Доступна новая версия программы !"
            GbfdsMenuItem10.Image = ToolStripMenuItem2.Image
            s_status = "Доступно обновление для вашей версии программы. Рекомендуем использовать в работе последнюю версию программы."
        End If

        i_status = 0
2:

        On Error GoTo 0
        ' While load_f is True, each of six forms is shown minimized, restored and closed. This
        ' makes their load code run once before this form is shown.
        load_f = True
        PileCapacityForm.WindowState = System.Windows.Forms.FormWindowState.Minimized
        PileCapacityForm.Show()
        PileCapacityForm.WindowState = System.Windows.Forms.FormWindowState.Normal
        PileCapacityForm.Close()
        Form44.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Form44.Show()
        Form44.WindowState = System.Windows.Forms.FormWindowState.Normal
        Form44.Close()
        MainForm.WindowState = System.Windows.Forms.FormWindowState.Minimized
        MainForm.Show()
        MainForm.WindowState = System.Windows.Forms.FormWindowState.Normal
        MainForm.Close()
        polez.WindowState = System.Windows.Forms.FormWindowState.Minimized
        polez.Show()
        polez.WindowState = System.Windows.Forms.FormWindowState.Normal
        polez.Close()

        Form1_.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Form1_.Show()
        Form1_.WindowState = System.Windows.Forms.FormWindowState.Normal
        Form1_.Close()

        BoreholeForm.WindowState = System.Windows.Forms.FormWindowState.Minimized
        BoreholeForm.Show()
        BoreholeForm.WindowState = System.Windows.Forms.FormWindowState.Normal
        BoreholeForm.Close()

        load_f = False
        Activate()
        Show()
        ' The start ends here: the licence agreement (Timer33) and the registration check (Timer15).
        Timer33.Enabled = True
        Timer15.Enabled = True

        SysText9 = SysText8
        Exit Sub
1:
        Resume 2
    End Sub
End Class
