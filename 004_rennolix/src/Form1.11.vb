' Part of the main form: it fills a fixed numeric table of defaults, resets the calculation
' tables, adapts the window size on resize, compares the built-in version against a version list
' file, and shuts the application down. Closing asks whether to save and tells the two helper
' modules to stop, through marker files or a window message depending on m_astra. It then closes
' every other form, deletes the temporary work files under stempdir_ and writes b_color_inetrface
' out before End. The update check first waits on keyhttp through i_keyform, then reads
' zenmetro_new.txt from the temp directory, and i_status decides whether results are shown or only
' recorded.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Public text box that is set to "end" while the form closes, after the helper modules have
	''' been signalled.
	''' </summary>
	Public WithEvents Text18 As System.Windows.Forms.TextBox
	''' <summary>
	''' Writes ibaza2 with fixed constants at literal indexes up to 165, taking no input, so calling
	''' it again restores the same values; the values are positional, so inserting or reordering
	''' assignments changes which number any index yields.
	''' </summary>
	Private Sub load1()
        Dim jj As Short

        'табл №1 обычное  /   ibaza2 нагрузки ж/б свай
        ibaza2(0) = 0   'Ncom
        ibaza2(1) = 4417 'N8
        ibaza2(2) = 5433 'N10
        ibaza2(3) = 7110 'N12
        ibaza2(4) = 9065 'N14
        ibaza2(5) = 11880 'N16
        ibaza2(6) = 14906 'N18
        ibaza2(7) = 30530 'N20  30 530 - N22

        ibaza2(8) = 0   ' "Nqdop"
        ibaza2(9) = 0   '"Nqdop"
        ibaza2(10) = 0   '"Nqdop"
        ibaza2(11) = 0   '"Nqdop"

        ibaza2(12) = 718  ' "Nqdop"
        ibaza2(13) = 683  ' "N8"
        ibaza2(14) = 500  ' "N10"
        ibaza2(15) = 511  ' "N12"
        ibaza2(16) = 817  ' "N14"
        ibaza2(17) = 897  ' "N16"
        ibaza2(18) = 748  ' "N18"
        ibaza2(19) = 730  ' "N20"

        ibaza2(20) = 0   ' "Nqdop"
        ibaza2(21) = 0   ' "Nqdop"
        ibaza2(22) = 0   ' "Nqdop"
        ibaza2(23) = 0   ' "Nqdop"

        ibaza2(24) = 7575   '"Nqper"
        ibaza2(25) = 4497   '"N8"
        ibaza2(26) = 3881   '"N10"
        ibaza2(27) = 2795   '"N12"
        ibaza2(28) = 9600   '"Nqper"
        ibaza2(29) = 5603   '"N8"
        ibaza2(30) = 4809   '"N10"
        ibaza2(31) = 3366   '"N12"
        ibaza2(32) = 16797   '"Nqper"
        ibaza2(33) = 9531   '"N8"
        ibaza2(34) = 8122   '"N10"
        ibaza2(35) = 5415   '"N12"
        ibaza2(36) = 22959      ' "Nqper"
        ibaza2(37) = 12975  '"N8"
        ibaza2(38) = 11021  '"N10"
        ibaza2(39) = 7394   '"N12"
        ibaza2(40) = 30564  '"Nqper"
        ibaza2(41) = 17288  '"N8"
        ibaza2(42) = 14650  '"N10"
        ibaza2(43) = 9834   '"N12"
        ibaza2(44) = 41412  '"Nqper"
        ibaza2(45) = 23469  '"N8"
        ibaza2(46) = 19806  '"N10"
        ibaza2(47) = 13593  '"N12"
        ibaza2(48) = 51731  '"Nqper"
        ibaza2(49) = 29200  '"N8"
        ibaza2(50) = 24609  '"N10"
        ibaza2(51) = 16604  '"N12"
        ibaza2(52) = 0   ' "N8"
        ibaza2(53) = 0   ' "N8"
        ibaza2(54) = 0   ' "N8"
        ibaza2(55) = 0   ' "N8"
        ibaza2(56) = 1326   '"N8"
        ibaza2(57) = 1012   '"N10"
        ibaza2(58) = 903    '"N12"
        ibaza2(59) = 785    '"N14"
        ibaza2(60) = 1326   '"N8"
        ibaza2(61) = 1012   '"N10"
        ibaza2(62) = 903    '"N12"
        ibaza2(63) = 785    '"N14"
        ibaza2(64) = 2260   '"N8"
        ibaza2(65) = 1809   '"N10"
        ibaza2(66) = 1525   '"N12"
        ibaza2(67) = 1397   '"N14"
        ibaza2(68) = 4132   '"N8"
        ibaza2(69) = 3360   '"N10"
        ibaza2(70) = 2721   '"N12"
        ibaza2(71) = 2647   '"N14"
        ibaza2(72) = 7321   '"N8"
        ibaza2(73) = 6126   '"N10"
        ibaza2(74) = 5105   '"N12"
        ibaza2(75) = 4891   '"N14"
        ibaza2(76) = 11858  '"N8"
        ibaza2(77) = 9928   '"N10"
        ibaza2(78) = 8717   '"N12"
        ibaza2(79) = 7804   '"N14"
        ibaza2(80) = 16012  '"N8"
        ibaza2(81) = 13501  '"N10"
        ibaza2(82) = 11574  '"N12"
        ibaza2(83) = 11088  '"N14"
        ibaza2(84) = 598    '"N8"
        ibaza2(85) = 833    '"N8"
        ibaza2(86) = 1421   '"N8"
        ibaza2(87) = 1666   '"N8"
        ibaza2(88) = 571     '"Lsv"
        ibaza2(89) = 592     '"Lsv"
        ibaza2(90) = 612     '"Lsv"
        ibaza2(91) = 653     '"Lsv"
        ibaza2(92) = 674     '"100"
        ibaza2(93) = 697     '"120"
        ibaza2(94) = 720     '"140"
        ibaza2(95) = 748     '"160"
        ibaza2(96) = 975     '"200"
        ibaza2(97) = 1077    '"250"
        ibaza2(98) = 1178    '"300"
        ibaza2(99) = 1280    '"400"
        'табл №2
        ibaza2(100) = 612 'D1
        ibaza2(101) = 340 'D1
        ibaza2(102) = 270
        ibaza2(103) = 214
        ibaza2(104) = 157
        ibaza2(105) = 128


        ibaza2(106) = 1000  'norm kolc

        ibaza2(107) = 40    'svarka sv mm
        ibaza2(108) = 7700  'прочность жбетона
        ibaza2(109) = 1800   '/потери при шт при дрели
        ibaza2(110) = 544   '/ 11301-003-34666810 прочность соединительной стали
        ibaza2(111) = 2500  '/прочность соедин шва и стали

        ibaza2(112) = 0
        ibaza2(113) = 0
        ibaza2(114) = 1

        ' Slots 115 through 134 are cleared in one loop instead of one assignment each.
        For jj = 115 To 134
            ibaza2(jj) = 0
        Next jj
        'antikor
        ibaza2(135) = 50 ' % zaschit
        ibaza2(136) = 50 ' % zaschit
        ibaza2(137) = 200 'тол loj
        'фвф
        ibaza2(139) = 0 ' фвф
        ibaza2(140) = 0 ' фвф
        ibaza2(141) = 0 ' фвф
        ibaza2(142) = 82
        ibaza2(143) = 88
        ibaza2(144) = 100
        ibaza2(145) = 127
        ibaza2(146) = 141
        ibaza2(147) = 160
        ibaza2(148) = 204
        ibaza2(149) = 231
        ibaza2(150) = 250
        'предельные прогибы
        ibaza2(151) = 322
        ibaza2(152) = 356
        ibaza2(153) = 400
        ibaza2(154) = 475
        ibaza2(155) = 525
        ibaza2(156) = 600
        ibaza2(157) = 737
        ibaza2(158) = 848
        ibaza2(159) = 950
        ibaza2(160) = 1068
        ibaza2(161) = 1180
        ibaza2(162) = 1250
        ibaza2(163) = 1 ' Ks
        ibaza2(164) = 460
        ibaza2(165) = 0
    End Sub
    Private Sub Form1_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Answer As Short
        Dim hWnd1 As Long
        Dim hWnd2 As Long
        Dim hWnd3 As Long
        SysText9 = SysText8
        '/если ключ - то вопрос  о сохранении
        If KeyMenuItem.Text = "Ключ" And b_soglash = True Then
            ' Style 35 is Yes/No/Cancel with a question icon; Cancel sets eventArgs.Cancel, so the
            ' form stays open and nothing below runs.
            Answer = MsgBox("Сохранить данные ?", 35, "Zenmetro - Ростверк")
            If Answer = CInt(MsgBoxResult.Cancel) Then
                eventArgs.Cancel = True
                Exit Sub
            End If
            If Answer = CInt(MsgBoxResult.Yes) Then
                ' Yes saves by running the same handler as the filter menu item, with
                ' _pendingFilter cleared first.
                _pendingFilter = ""
                _of_3_Click(FilterMenuItem, New System.EventArgs())
            End If
        End If
44:
        ' When _osState is 1 and m_astra is checked, the stop signal is a marker file astra_os_end
        ' containing "end"; errors jump to ErrorHandler, which resumes at the next statement.
        If _osState = 1 And (m_astra.Checked) Then

            On Error GoTo ErrorHandler

            FileOpen(55, stempdir_ & "astra_os_end", OpenMode.Output)
            Write(55, "end")
            FileClose(55)

            On Error GoTo 0
        End If


        ' Otherwise the signal goes through windows: the top-level window with the fixed title,
        ' then its child titled "123", receives message &HC (WM_SETTEXT in the Win32 API) with the
        ' text "end"; a zero handle at either step skips the send.
        If _osState = 1 And (m_astra.Checked = False) Then

            On Error GoTo ErrorHandler
            hWnd1 = FindWindow(vbNullString, "Zenmetro_os_xxx_r")
            If hWnd1 Then
                hWnd2 = FindWindowEx(hWnd1, 0, vbNullString, "123")
                If hWnd2 Then
                    hWnd3 = SendMessageSTRING(hWnd2, &HC, 3, "end")
                End If
            End If

            On Error GoTo 0
        End If


        ' The same two signalling paths are used for _blState, with the marker file astra_bl_end
        ' or the second window title.
        If _blState = 1 And (m_astra.Checked) Then

            On Error GoTo ErrorHandler

            FileOpen(55, stempdir_ & "astra_bl_end", OpenMode.Output)
            Write(55, "end")
            FileClose(55)

            On Error GoTo 0
        End If
        If _blState = 1 And (m_astra.Checked = False) Then

            On Error GoTo ErrorHandler
            hWnd1 = FindWindow(vbNullString, "Zenmetro_sv_xxx1")
            If hWnd1 Then
                hWnd2 = FindWindowEx(hWnd1, 0, vbNullString, "123")
                If hWnd2 Then
                    hWnd3 = SendMessageSTRING(hWnd2, &HC, 3, "end")
                End If
            End If

            On Error GoTo 0
        End If


        ' Every other form is closed before the temporary files are deleted; b_fom_close is
        ' cleared before FoundationLoadForm closes.
        Text18.Text = "end"
        Form3.Close()
        stoim.Close()
        Form4.Close()
        Form44.Close()
        setka_.Close()
        kombi.Close()
        BoreholeForm.Close()
        os.Close()
        Form1_.Close()
        Form_gr.Close()
        sh_bt.Close()
        sh_f.Close()
        kust.Close()
        sh_kot.Close()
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
        Form5.Close()
        jest.Close()
        word_form.Close()
        b_fom_close = False
        FoundationLoadForm.Close()
        ' From here a failing Kill, such as for a file that was never created, resumes at the next
        ' statement, so the deletions continue one by one past missing files.
        On Error GoTo ErrorHandler


        Kill(stempdir_ & "1.rms")
        Kill(stempdir_ & "1.rmo")
        Kill(stempdir_ & "2.rmo")
        Kill(stempdir_ & "bl_tr_xxx")
        Kill(stempdir_ & "astra_bl")
        ' An end marker written above stays for its module to read.
        If Not (_blState = 1 And m_astra.Checked) Then Kill(stempdir_ & "astra_bl_end")
        Kill(stempdir_ & "astra_os")
        If Not (_osState = 1 And m_astra.Checked) Then Kill(stempdir_ & "astra_os_end")
        Kill(stempdir_ & "os_tr_xxx")


        Kill(stempdir_ & "sysrostvc.rrr")
        Kill(stempdir_ & "sysdopnagruzki.rrr")
        Kill(stempdir_ & "usl$_zenmetro_system.rrr")
        Kill(stempdir_ & "ost$$$.rrr")
        Kill(stempdir_ & "bl$$$.rrr")
        Kill(stempdir_ & "os$$$.rrr")
        Kill(stempdir_ & "fdx$_zenmetro_system.rrr")

        Kill(stempdir_ & "sysdopnagruzki.rrr")
        Kill(stempdir_ & "sysrostv.rrr")
        Kill(stempdir_ & "sysvamax.rrr")
        Kill(stempdir_ & "sysvamin.rrr")
        Kill(stempdir_ & "ndmax_sys$$$.rtf")
        Kill(stempdir_ & "ndmin_sys$$$.rtf")

        Kill(stempdir_ & "sys$$$.rrr")
        Kill(stempdir_ & "sysrostvc.rrr")
        Kill(stempdir_ & "ndmax_sv_sys$$$.rtf")
        Kill(stempdir_ & "ndmin_sv_sys$$$.rtf")

        Kill(stempdir_ & "z$_zenmetro_system.rrr")

        Kill(stempdir_ & "sysmx.rrr")
        Kill(stempdir_ & "sysmxvpl.rrr")
        Kill(stempdir_ & "sysmxnpl.rrr")
        Kill(stempdir_ & "sysmy.rrr")
        Kill(stempdir_ & "sysmyvpl.rrr")
        Kill(stempdir_ & "sysmynpl.rrr")

        Kill(stempdir_ & "usl$_zenmetro_system.rrr")
        Kill(stempdir_ & "fdy$_zenmetro_system.rrr")

        ' After the deletions the value of b_color_inetrface is written to fnd_sys.sys in the temp
        ' directory; the End that follows stops the whole application.
        FileOpen(1, stempdir_ & "fnd_sys.sys", OpenMode.Output)
        Write(1, b_color_inetrface)
        FileClose(1)

        On Error GoTo 0
        End

' Shared by the On Error GoTo statements above: the error is skipped and execution continues after
' the failing line.
ErrorHandler:
4:
        Resume Next
    End Sub
    ''' <summary>
    ''' Resets rows 1 to 100 of the calculation tables, leaving index 0 untouched: VrazTable columns
    ''' become 0, most other entries become 33000, and the eight option menu items of MainForm2 are
    ''' unchecked at the end.
    ''' </summary>
    Sub InitializeTables()
        Dim i As Short
        Dim k As Short
        Dim l As Short
        Dim j As Short

        For j = 1 To 100

            VrazTable(j, 1) = 0
            VrazTable(j, 2) = 0

            For k = 1 To 6
                PaTable(j, k) = 33000
                HTable(j, k) = 33000
                PxTable(j, k) = 33000
                PyTable(j, k) = 33000
                DxTable(j, k) = 33000
                DyTable(j, k) = 33000
                OyTable(j, k, 1) = 33000
                OxTable(j, k, 1) = 33000
                OhTable(j, k, 1) = 33000
                OoTable(j, k, 1) = 33000
                OsTable(j, k, 1) = 33000
                OyTable(j, k, 2) = 33000
                OxTable(j, k, 2) = 33000
                OhTable(j, k, 2) = 33000
                OoTable(j, k, 2) = 33000
                OsTable(j, k, 2) = 33000

                For l = 1 To 48
                    HbTable(j, k, l) = 33000
                    BxTable(j, k, l) = 33000
                    ByTable(j, k, l) = 33000
                    ' The four conditions together cover all 48 slots: odd l gets 300 and even l
                    ' gets 0.35, e.g. l = 25 gives 300 and l = 26 gives 0.35.
                    If l = 1 Or l = 3 Or l = 5 Or l = 7 Or l = 9 Or l = 11 Or l = 13 Or l = 15 Or l = 17 Or l = 19 Or l = 21 Or l = 23 Then VbTable(j, k, l) = 300
                    If l = 2 Or l = 4 Or l = 6 Or l = 8 Or l = 10 Or l = 12 Or l = 14 Or l = 16 Or l = 18 Or l = 20 Or l = 22 Or l = 24 Then VbTable(j, k, l) = 0.35
                    If l = 25 Or l = 27 Or l = 29 Or l = 31 Or l = 33 Or l = 35 Or l = 37 Or l = 39 Or l = 41 Or l = 43 Or l = 45 Or l = 47 Then VbTable(j, k, l) = 300
                    If l = 26 Or l = 28 Or l = 30 Or l = 32 Or l = 34 Or l = 36 Or l = 38 Or l = 40 Or l = 42 Or l = 44 Or l = 46 Or l = 48 Then VbTable(j, k, l) = 0.35
                    ' VbmTable and VbmTable1 are zeroed only for l up to 37; slots 38 to 48 keep
                    ' whatever they held.
                    If l > 37 Then
                    Else
                        VbmTable(j, k, l) = 0
                        VbmTable1(j, k, l) = 0
                    End If
                Next l
            Next k
            For l = 1 To 5
                SxTable(j, l) = 33000
                SyTable(j, l) = 33000
                HcTable(j, l) = 33000
            Next l
        Next j
        For i = 1 To 8
            MainForm2.OptionMenuItems(i).Checked = False
        Next i

    End Sub

    Private Sub Form1_ImeModeChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.ImeModeChanged

    End Sub


    Private Sub Form1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Leave
    End Sub

    Private Sub Form1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged


    End Sub

    Private Sub Form1_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        Dim hor As String
        Dim ver As String
        ' Acts only once IsLoaded is true; errors jump to the label at the end and are ignored.
        If IsLoaded Then
            On Error GoTo ErrorHandler

            Dim wverr, wgorr As Integer

            ' Converting pixels to twips and back by integer division yields the screen size in
            ' pixels again, e.g. 1920 stays 1920.
            wverr = VB6.PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) \ VB6.TwipsPerPixelX
            ' Str adds a leading space for positive numbers, hence the comparisons against " 800"
            ' and " 600".
            hor = Str(wverr)
            wgorr = VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) \ VB6.TwipsPerPixelY
            ver = Str(CInt(wgorr))

            ' Because of And, the form is set to 16330 by 12030 twips unless the width is 800 or
            ' the height is 600; e.g. at 1920 by 1080 it resizes, at 800 by 1024 it does not.
            If hor <> " 800" And ver <> " 600" Then
                Me.Height = VB6.TwipsToPixelsY(12030)
                Me.Width = VB6.TwipsToPixelsX(16330)
            End If

            On Error GoTo 0
        End If
ErrorHandler:
4:

    End Sub

    ''' <summary>
    ''' Compares the built-in version string against records in zenmetro_new.txt and, depending on
    ''' i_status, either reports the result in message boxes or only records it; with i_status other
    ''' than 1 the user confirms first and the form is disabled while keyhttp is shown.
    ''' </summary>
    Public Sub CheckForUpdates()

        Dim i As Short
        Dim x, xx As String
        Dim e, OM As String
        Dim k2 As Short
        Dim versia, versia_b, ss, s, ss_N As String
        Dim s_god, s_data, s_time As String
        Dim s_ver_obn As String
        Dim historyInfo As ProcessStartInfo
        If i_status <> 1 Then
            ' Style 65 is OK/Cancel with an information icon.
            i = MsgBox("Будет выполнена проверка наличия обновлений. Требуется работающее соединение с интернет.", 65, "Проверка обновлений")

            If i = CInt(MsgBoxResult.Cancel) Then
                Exit Sub
            End If
            Me.Enabled = False
            i_keyform = 1
            keyhttp.Visible = True
            keyhttp.Focus()
467:
            ' Keeps pumping messages while i_keyform stays 1; a change to 2 ends with a failure
            ' message, and any other value continues to the version check.
            System.Windows.Forms.Application.DoEvents()
            If i_keyform = 1 Then GoTo 467
            If i_keyform = 2 Then
                MsgBox("Не получен список обновлений.", 16, "Проверка обновлений")
                Exit Sub
            End If

        End If
43:
        ' Dropping the three-character prefix leaves "6.20.1"; the loop below splits it at the
        ' dots into ss = "6", OM = "20" and ss_N = "1".
        versia = Strings.Right("SV_6.20.1", Len("SV_6.20.1") - 3)

        i = 0
        ss = ""
        ss_N = ""
        OM = ""
        For k2 = 1 To Len(versia)
            s = Mid(versia, k2, 1)
            If s = "." Then
                ' Characters after a third dot are ignored, since i then exceeds 2.
                i = i + 1
            Else


                If i = 0 Then ss = ss & s
                If i = 1 Then OM = OM & s
                If i = 2 Then ss_N = ss_N & s
            End If
5633:
        Next k2
        ' A failure to open the file goes to ErrorOpenTxt; once it is open, read errors, including
        ' running out of data before an "end" tag, go to ErrorHandler, which also closes the file.
        On Error GoTo ErrorOpenTxt
        xx = ""
        FileOpen(1, stempdir_ & "zenmetro_new.txt", OpenMode.Input)
        On Error GoTo ErrorHandler
        Do
544:
            ' Each record has seven fields: a tag, then major, minor and patch numbers, then three
            ' more fields that are read but not used here; a tag of "end" stops the scan.
            Input(1, e)
            If e = "end" Then
                GoTo 4222
            End If
            Input(1, versia_b)
            Input(1, s_god)
            Input(1, s_data)
            Input(1, s_time)
            Input(1, s_ver_obn)
            Input(1, x)
            ' A free update is a record tagged "SV" with the same major and minor and a larger
            ' patch, e.g. 6, 20, 3 against 6.20.1; it ends the scan at once, and an i_status of 1
            ' becomes 2.
            If e = "SV" And Val(ss) = Val(versia_b) And Val(OM) = Val(s_god) And Val(ss_N) < Val(s_data) Then
                xx = "2"
                If i_status = 1 Then
                    i_status = 2
                End If
                GoTo 4222
            End If
            ' A record with a larger major, or an equal major and a larger minor, marks a paid
            ' update; Val compares numerically, so a minor of 9 ranks below 20.
            If e = "SV" And (Val(ss) < Val(versia_b) Or Val(ss) = Val(versia_b) And Val(OM) < Val(s_god)) And xx = "" Then
                xx = "1"
                GoTo 4222
            End If

        Loop
ErrorOpenTxt:
5657:
        MsgBox("Ошибка открытия файла zenmetro_new.txt.", 16, "Загрузка обновлений")
        Exit Sub
4222:
        FileClose(1)
        ' With i_status non-zero nothing is shown: a scan with no finding resets i_status to 0,
        ' and a finding leaves it as set above.
        If xx = "" And i_status <> 0 Then
            i_status = 0
            Exit Sub
        End If
        If i_status <> 0 Then Exit Sub
        If xx = "" Then

            MsgBox("Текущая версия программы является самой последней.", 64, "Обновление программы")
            Exit Sub
        End If
        If xx = "1" Then

            ' Style 68 is Yes/No with an information icon.
            i = MsgBox("На текущий момент на сайте доступны только платные обновления для вашей версии программы. Открыть историю версий программы ?", 68, "Обновление программы")
            If i = CInt(MsgBoxResult.No) Then Exit Sub

            ss = stempdir

            ' Opens the version history document through the shell, with stempdir as the working
            ' directory.
            historyInfo = New ProcessStartInfo("http://updates.example/docs/program_history.pdf")
            historyInfo.WorkingDirectory = ss
            historyInfo.UseShellExecute = True
            Process.Start(historyInfo)
        End If
        If xx = "2" Then

            i = MsgBox("Текущая версия программы: SV_6.20.1" & Chr(13) & Chr(10) & "Доступно бесплатное обновление: SV_" & versia_b & "." & s_god & "." & s_data & Chr(13) & Chr(10) & "Загрузить файлы новой версии программы ?", 68, "Обновление программы")
            If i = CInt(MsgBoxResult.No) Then Exit Sub
            ' s_newver joins the three numbers without separators, e.g. 6, 20 and 3 give "6203".
            s_newver = versia_b & s_god & s_data
            Me.Enabled = False
            i_keyform = 4
            keyhttp.Show()
4676:
            ' Waits the same way as above until i_keyform leaves 4.
            System.Windows.Forms.Application.DoEvents()
            If i_keyform = 4 Then GoTo 4676

        End If

        Exit Sub

ErrorHandler:
42223:
        FileClose(1)
        MsgBox("Ошибка чтения файла zenmetro_new.txt.", 16, "Загрузка обновлений")

    End Sub
End Class
