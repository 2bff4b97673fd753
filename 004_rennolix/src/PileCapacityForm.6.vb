' Handles the events of a pile-capacity form: help message boxes, menu items that toggle or prompt
' for numbers, switching captions between two design codes, copying diagram images to the
' clipboard, and cleaning up typed input. Several numeric settings entered through menu items are
' kept only as the leading text of that item's caption, followed by a " - " description. Handlers
' guarded by IsLoaded do nothing until that flag is True, so CheckedChanged and TextChanged events
' raised while the form is being filled have no effect. podbor_k runs the main calculation through
' Command1_Click many times with different Text2(16) values, then restores the saved settings and
' recalculates.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class PileCapacityForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows help on the reliability coefficient for the pile-group check, choosing the wording and
    ''' clause reference by whether SnipStandardItem is checked. Both texts give the same group-size
    ''' table: 1.75 for 1 to 5 piles, 1.65 for 6 to 10, 1.55 for 11 to 20 and 1.4 for 21 or more.
    ''' </summary>
    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
        ' Theme:  Snip Or Sp 24
        Dim otvetsoor As String
        If SnipStandardItem.Checked Then
            otvetsoor = " Используется при расчете свайного куста : N<=Fd/Yk, где N - расчетная нагрузка на сваю." & vbCrLf
            otvetsoor = otvetsoor & "При автоматическом определении принимается согласно требований п.3.10 СНиП 2.02.03-85:" & vbCrLf
            otvetsoor = otvetsoor & "при 21 свае и более ............... 1,4 " & vbCrLf
            otvetsoor = otvetsoor & "от 11 до 20 свай .................. 1,55 " & vbCrLf
            otvetsoor = otvetsoor & "от 6 до 10 свай .................. 1,65 " & vbCrLf
            otvetsoor = otvetsoor & "от 1 до 5 свай .................. 1,75 " & vbCrLf & vbCrLf
            otvetsoor = otvetsoor & "Для учета указанных коэффициентов для свай-стоек, работающих на прижим отключите настройку в верхнем меню программы (теория расчета)."
            MsgBox(otvetsoor, MsgBoxStyle.Information, "Коэффициент надежности")
        Else
            ' Only this branch tells the user that a zero input means the coefficient is chosen
            ' automatically.
            otvetsoor = " Используется при расчете свайного куста : Yn*N<=Fd/(Yc,g), где N - расчетная нагрузка на сваю." & vbCrLf
            otvetsoor = otvetsoor & "При автоматическом определении принимается согласно требований п.7.1.11 СП 24.13330.2021:" & vbCrLf
            otvetsoor = otvetsoor & "при 21 свае и более ...............Yc,g = 1,4 " & vbCrLf
            otvetsoor = otvetsoor & "от 11 до 20 свай ..................Yc,g = 1,55 " & vbCrLf
            otvetsoor = otvetsoor & "от 6 до 10 свай ..................Yc,g = 1,65 " & vbCrLf
            otvetsoor = otvetsoor & "от 1 до 5 свай ..................Yc,g = 1,75 " & vbCrLf & vbCrLf
            otvetsoor = otvetsoor & "Для учета указанных коэффициентов для свай, работающих на прижим, отключите настройки в верхнем меню программы (теория расчета)." & vbCrLf & vbCrLf
            otvetsoor = otvetsoor & "При заданном нулевом значении коэффициент будет учитываться в автоматическом режиме."
            MsgBox(otvetsoor, MsgBoxStyle.Information, "Коэффициент надежности")
        End If
    End Sub

    Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
        MsgBox("Относительная отметка верха ростверка в метрах.", MsgBoxStyle.Information, "Отметка ростверка")
    End Sub


    ''' <summary>
    ''' Help for the depth z input. A positive value gives Gz, Qz and Mz at that depth with no
    ''' stability check, while zero lets the depth be chosen automatically; the clause cited depends
    ''' on SnipStandardItem.
    ''' </summary>
    Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
        If SnipStandardItem.Checked Then
            MsgBox("При заданном значении больше нуля программа вычисляет значения Gz, Qz и Mz для заданной глубины, при этом проверка устойчивости не производиться. При нулевом значении и при расчете ростверка глубина z принимаются автоматически согласно требований п.13 приложения 1 СНиП 2.02.03-85.", MsgBoxStyle.Information, "Глубина z")
        Else
            MsgBox("При заданном значении больше нуля программа вычисляет значения Gz, Qz и Mz для заданной глубины, при этом проверка устойчивости не производиться. При нулевом значении и при расчете ростверка глубина z принимаются автоматически согласно требований пункта Б.8 приложения 'Б' СП24.13330.2021", MsgBoxStyle.Information, "Глубина z")
        End If
    End Sub

    Private Sub Command8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command8.Click
        ' When MrzIndex is 1 the panel is refused with a permafrost message; otherwise Frame21 is
        ' shown at the form's top-left corner.
        If MrzIndex = 1 Then
            MsgBox("Недоступно при наличии вечномерзлых грунтов.", MsgBoxStyle.Exclamation, "Вечномерзлые грунты")
            Exit Sub
        End If
        Frame21.Left = 0
        Frame21.Top = 0
        Frame21.Visible = True
    End Sub


    Public Sub dop_info_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dop_info.Click
        MsgBox("При расчете по СП24.13330.2021 расчет устойчивости основания и вычисление усилий в свае от давления грунта основания в программе выполняются с учетом рекомендаций приложения 'Б'. Расчет в условиях вечномерзлых грунтов реализован по СП25.13330, при этом не доступен расчет устойчивости околосвайного основания.", MsgBoxStyle.Information, "Информация")
    End Sub

    ''' <summary>
    ''' ererea, ererea2 and erffef act as one radio group: each handler checks its own item and
    ''' clears the other two, so only the clicked item stays checked.
    ''' </summary>
    Public Sub ererea_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ererea.Click
        ererea.Checked = True
        erffef.Checked = False
        ererea2.Checked = False
    End Sub

    Public Sub ererea1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ererea1.Click
        Dim i As Short
        ' Prompts for a multiplier to fi. An empty reply, which is also what a cancelled InputBox
        ' returns, leaves the caption unchanged.
        Dim transf As String = InputBox("Задайте значение множителя к значению расчетного сопротивления грунта по боковой поверхности сваи (fi):" & vbCrLf, "Отрицательное трение")
        If transf = "" Then Exit Sub
        ' Val reads only a period as the decimal point, so the first comma is turned into a period
        ' first. Without this, "1,5" would parse as 1.
        i = InStr(1, transf, ",", CompareMethod.Text)
        If i > 0 Then transf = VB.Left(transf, i - 1) & "." & VB.Right(transf, Len(transf) - i)
        ' Format gives at least one and at most three decimals, so "2" becomes "2.0" and "1.23456"
        ' becomes "1.235".
        transf = Format(Val(transf), "0.0##")
        ' Format uses the current culture and may write a comma again, so that comma is swapped
        ' back to keep a period in the caption.
        i = InStr(1, transf, ",", CompareMethod.Text)
        If i > 0 Then transf = VB.Left(transf, i - 1) & "." & VB.Right(transf, Len(transf) - i)

        ererea1.Text = transf & " - Множитель к значению fi"
    End Sub

    Public Sub ererea2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ererea2.Click
        ererea2.Checked = True
        erffef.Checked = False
        ererea.Checked = False
    End Sub

    Public Sub erffef_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles erffef.Click
        erffef.Checked = True
        ererea.Checked = False
        ererea2.Checked = False
    End Sub

    Public Sub ergewgw_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem22.Click
        Dim transf As String
        ' priss is called first so that _designLoad and n_skvaj_Text10_Text are read afterwards;
        ' their difference times 1000 is compared with depths in millimetres.
        Call priss()
        ' Example: _designLoad 12 and n_skvaj_Text10_Text 0.5 give 11500. A zero or negative
        ' result stops here, and an entered depth of 12000 is rejected below.
        If ((_designLoad - n_skvaj_Text10_Text) * 1000) <= 0 Then
            MsgBox("Слишком короткая свая.", MsgBoxStyle.Critical, "Отрицательное трение")
            Exit Sub
        End If
        transf = InputBox("Задайте глубину учета от подошвы ростверка (для высокого ростверка от поверхности грунта) ,мм:" & vbCrLf, "Отрицательное трение")
        ' Only a negative number returns silently. Any accepted value becomes the leading text of
        ' MenuItem22's caption.
        If Val(transf) < 0 Then Exit Sub
        If ((_designLoad - n_skvaj_Text10_Text) * 1000) < Val(transf) Then
            MsgBox("Заданное значение больше длины сваи.", MsgBoxStyle.Critical, "Отрицательное трение")
            Exit Sub
        End If
        MenuItem22.Text = transf & " - Заданная глубина учета, мм"
    End Sub


    Public Sub ergtwdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem20.Click
        MsgBox("При включенной настройке автоматического учета отрицательной силы трения при просадочных грунтах II типа значение глубины учета (hsl) вычисляется автоматически при расчете свайного куста. Значения fi принимаются нулевыми. Для автоматического учета должен быть включен расчет просадки (по СП50-101-2004 или СП 22.13330.2016) и заданы просадочные грунты II типа. При автоматическом учете при планировании территории подсыпкой зона учета принимается до низа нижнего слоя торфа толщиной более 30см в пределах длины сваи. Более подробную информацию смотрите помощь по работе с программой.", MsgBoxStyle.Information, "Отрицательное трение")
    End Sub

    Private Sub rqn_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Skipped while load_f is set. Otherwise the pile drawing is refreshed and Label18 gets
        ' the same caption as in Option11_CheckedChanged, matching whichever Option11 button is
        ' checked.
        If load_f Then Exit Sub
        Label4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Call DrawPile()
        If Option11(0).Checked Then Label18.Text = "Коэффициент К, т/м4 :"
        If Option11(1).Checked Then Label18.Text = "Дополнительная глубина Lk, м :"
    End Sub

    ''' <summary>
    ''' Copies this form's inputs back to Form1 and re-enables it. Text2(3) is divided by 1000 on
    ''' the way, so 350 becomes "0.35".
    ''' </summary>
    Private Sub CopyInputsToMainForm()
        Dim sh As Short
        Dim myStr As String
        Form1.Text2(48).Text = Text2(48).Text
        myStr = Format(Val(Text2(3).Text) / 1000, "0.0##")
        ' The culture may have put a comma into the formatted number, so the first comma is
        ' replaced with a period before storing it.
        sh = InStr(1, myStr, ",", CompareMethod.Text)
        If sh > 0 Then myStr = VB.Left(myStr, sh - 1) & "." & VB.Right(myStr, Len(myStr) - sh)
        Form1.Text2(3).Text = myStr
        Form1.Text2(10).Text = Text2(10).Text
        ' Option2 checked maps to DrivenPileItem; every other case maps to BoredPileItem, so
        ' exactly one of the two ends up checked.
        If Option2.Checked Then
            Form1.DrivenPileItem.Checked = True
            Form1.BoredPileItem.Checked = False
        Else
            Form1.DrivenPileItem.Checked = False
            Form1.BoredPileItem.Checked = True
        End If
        ' Form1.Combo9 is cleared and refilled item by item, and only then is SelectedIndex
        ' copied; setting the index before refilling would point past an empty list.
        Form1.Combo9.Items.Clear()
        For sh = 1 To Combo9.Items.Count
            Form1.Combo9.Items.Add(Compatibility.VB6.GetItemString(Combo9, sh - 1))
        Next sh
        Form1.Combo9.SelectedIndex = Combo9.SelectedIndex
        Form1.Enabled = True
        Form1.Combo11.SelectedIndex = Combo11.SelectedIndex
    End Sub

    Private Sub Label15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label15.Click
        ' Any exception raised while touching the clipboard jumps to Erret and shows a single
        ' error message.
        On Error GoTo Erret
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(DiagramPicture.Image)
        Dim k_bufer As Short
        k_bufer = 0
        ' SetImage is retried while the clipboard still holds no image. On the third retry k_bufer
        ' reaches 3, bufer is called, and the loop condition then ends the loop.
        Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
            My.Computer.Clipboard.SetImage(DiagramPicture.Image)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then Call bufer()
        Loop
        On Error GoTo 0
        Exit Sub
Erret:
        MsgBox("Ошибка копирования в буфер обмена.", vbExclamation, "Копирование")
        On Error GoTo 0
    End Sub
    Private Sub kolsvvkuste1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click

    End Sub

    Private Sub ur7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ur7.Click
        ' Like the other option handlers here, this one acts only while IsLoaded is True.
        If IsLoaded = False Then Exit Sub
        ' The item is toggled here by hand: Checked is flipped on each click.
        If ur7.Checked = True Then
            ur7.Checked = False
        Else
            ur7.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Searches for a Text2(16) value by rerunning the calculation. The search halves the value
    ''' after a red Label20 result and otherwise moves to the midpoint between the last two tries.
    ''' irasfd, Text2(16) and Check5 are saved first and restored on the normal exit.
    ''' </summary>
    Private Sub podbor_k()
        Dim nkprop_insert As Short
        Dim k As Short
        Dim trp As Short
        Dim din As Short
        Dim din_save As String
        Dim din_save5 As Boolean
        din = irasfd

        ' irasfd 3, Option11(0) and an unchecked Check5 set the mode for every trial run;
        ' Option11(0) is not restored afterwards.
        irasfd = 3
        din_save = Text2(16).Text
        din_save5 = Check5.Checked
        Option11(0).Checked = True
        Check5.Checked = False
        trp = nkprop_public

        ' CShort rounds half to even, so nkprop_public 25 gives 12 and nkprop_public 3 gives 2. A
        ' value of 0 or 1 gives 0, and writing "0" to Text2(16) makes Text2_TextChanged check
        ' Check5.
        nkprop_insert = CShort(nkprop_public / 2)

        Do
            Text2(16).Text = Format(nkprop_insert, "0")
            Command1_Click(Command1, New System.EventArgs())
            ' A _loadValue below 2.5 ends the search and goes to the restore step below.
            If _loadValue < 2.5 Then Exit Do
            ' Success path: a result with Label20 not red and Kiuo above 0.9 keeps the trial value
            ' in Text2(16), restores only irasfd and recalculates. Check5 and Text2(16) are not
            ' restored on this path.
            If Label20.BackColor <> System.Drawing.Color.Red And Kiuo > 0.9 Then
                irasfd = din
                Command1_Click(Command1, New System.EventArgs())
                Exit Sub
            End If

            ' Once the trial value is 2 or less, the search stops.
            If nkprop_insert > 2 Then
                If Label20.BackColor = System.Drawing.Color.Red Then
                    trp = nkprop_insert
                    nkprop_insert = CShort(nkprop_insert / 2)
                Else
                    ' k keeps the previous trial. Example: trp 50 with trial 25 not red gives (50
                    ' + 25) / 2 = 37.5, which becomes 38 when assigned to a Short.
                    k = trp
                    trp = nkprop_insert
                    nkprop_insert = (k + nkprop_insert) / 2
                    ' When the midpoint equals the last trial, the interval cannot shrink further,
                    ' so the loop stops instead of repeating the same run.
                    If nkprop_insert = trp Then Exit Do
                End If
            Else
                Exit Do
            End If
        Loop

        ' Text2(16) is restored only when Check5 was off before; when Check5 was on, it is
        ' re-checked and the last trial text stays.
        If din_save5 = True Then
            Check5.Checked = True
        Else
            Text2(16).Text = din_save
        End If
        irasfd = din
        ' One final run with the original irasfd leaves the form showing results for the user's
        ' own mode.
        Command1_Click(Command1, New System.EventArgs())
    End Sub
    Private Sub Label22_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label22.Click
        On Error GoTo Erret
        My.Computer.Clipboard.Clear()

        ' Copies whichever picture Option9 and Option10 make visible: _Pic1_0 under Option9,
        ' otherwise DiagramPicture2. Unlike Label15 there is no retry.
        If Option9.Checked Then
            My.Computer.Clipboard.SetImage(_Pic1_0.Image)
        Else
            My.Computer.Clipboard.SetImage(DiagramPicture2.Image)
        End If
        On Error GoTo 0
        Exit Sub
Erret:
        MsgBox("Ошибка копирования в буфер обмена.", vbExclamation, "Копирование")
        On Error GoTo 0
    End Sub


    Private Sub Label24_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label24.Click
        On Error GoTo Erret
        My.Computer.Clipboard.Clear()
        ' Same pairing as Label22: _Pic1_1 under Option9, otherwise _Pic1_3.
        If Option9.Checked Then
            My.Computer.Clipboard.SetImage(_Pic1_1.Image)
        Else
            My.Computer.Clipboard.SetImage(_Pic1_3.Image)
        End If
        On Error GoTo 0
        Exit Sub
Erret:
        MsgBox("Ошибка копирования в буфер обмена.", vbExclamation, "Копирование")
        On Error GoTo 0
    End Sub


    Public Sub ldr1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem10.Click
        ' Toggles the pre-drilled holes setting. The lider label and the enabled state of
        ' MenuItem11 to MenuItem13 always follow the new Checked value.
        If MenuItem10.Checked Then
            MenuItem10.Checked = False
            lider.Text = "Лидерные скважины (нет)"
            MenuItem11.Enabled = False
            MenuItem12.Enabled = False
            MenuItem13.Enabled = False
        Else
            MenuItem10.Checked = True
            lider.Text = "Лидерные скважины (есть)"
            MenuItem11.Enabled = True
            MenuItem12.Enabled = True
            MenuItem13.Enabled = True
        End If
    End Sub

    Public Sub ldr2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem11.Click
        ' MenuItem11 and MenuItem12 are a two-way exclusive pair; each handler checks itself and
        ' clears the other.
        MenuItem11.Checked = True
        MenuItem12.Checked = False
    End Sub

    Public Sub ldr3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem12.Click
        MenuItem12.Checked = True
        MenuItem11.Checked = False
    End Sub


    Public Sub ldr4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem13.Click
        Dim transf As String
        Call priss()
        ' The hole depth may be at most the pile length less 1000 mm. Example: _designLoad 8 and
        ' n_skvaj_Text10_Text 0.3 give 7700 - 1000 = 6700, so 7000 is rejected and the message
        ' shows " 6700" (Str adds a leading space for a positive number).
        If ((_designLoad - n_skvaj_Text10_Text) * 1000 - 1000) <= 0 Then
            MsgBox("Слишком короткая свая.", MsgBoxStyle.Critical, "Лидерные скважины")
            Exit Sub
        End If
        transf = InputBox("Задайте глубину лидерной скважины (не более hсв-1м),мм:" & vbCrLf, "Лидерные скважины")
        If Val(transf) < 0 Then Exit Sub
        If ((_designLoad - n_skvaj_Text10_Text) * 1000 - 1000) < Val(transf) Then
            MsgBox("Превышено максимально допустимое значение hсв-1м = " & Str(((_designLoad - n_skvaj_Text10_Text) * 1000 - 1000)) & "мм", MsgBoxStyle.Critical, "Лидерные скважины")
            Exit Sub
        End If
        ' The caption states that 0 means the depth is taken automatically as the pile length less
        ' 1 m.
        MenuItem13.Text = transf & " - Глубина лидерной скважины, мм (0 - принять автоматически (hсв-1м))"
    End Sub

    Public Sub m_l0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem28.Click
        Dim transf As String
        transf = InputBox("Задайте расстояние от поверхности грунта до подошвы ростверка,мм:" & vbCrLf, "Высокий ростверк")
        ' Only a negative entry is refused; the text is stored as typed in the caption.
        If Val(transf) < 0 Then Exit Sub
        MenuItem28.Text = transf & " - Значение l0 (мм)"
    End Sub

    Public Sub m_rhl1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComparisonItem.Click
        Dim transf As String
        transf = InputBox("Введите для рыхлых грунтов (тип 1,2,3,4 и 9) значение коэффициента пропорциональности К(т/м4):", "Исходные данные")
        ' Rounds to a whole number with no comma handling. "12.6" becomes "13", while "12,6"
        ' parses as 12 and non-numeric text becomes "0".
        transf = Format(Val(transf), "0")
        ' SysText8 is copied into SysText9 here and again in m_vmr2_Click.
        SysText9 = SysText8

        ComparisonItem.Text = transf & " - Принимать коэф. пропорциональности (т/м4)"
    End Sub

    Public Sub m_tolsh_podsip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_tolsh_podsip.Click
        Dim transf As String
        transf = InputBox("Задайте толщину подсыпки при планировании территории подсыпкой ,мм:" & vbCrLf, "Отрицательное трение")
        If Val(transf) < 0 Then Exit Sub
        m_tolsh_podsip.Text = transf & " - Толщина подсыпки при планировании территории подсыпкой, мм"
    End Sub

    Public Sub m_vmr2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem30.Click
        Dim i As Short
        Dim transf As String
        transf = InputBox("Введите значение температурного коэффициента Yt:", "Исходные данные")
        ' Only the first comma is changed to a period. The text is not checked to be numeric
        ' before it goes into the caption.
        i = InStr(1, transf, ",", CompareMethod.Text)
        If i > 0 Then transf = VB.Left(transf, i - 1) & "." & VB.Right(transf, Len(transf) - i)
        SysText9 = SysText8
        MenuItem30.Text = transf & " - значение температурного коэффициента (Yt)"
    End Sub
    Public Sub m_yk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CompressionMenu.Click
        ' Toggles CompressionMenu and then always shows a notice, whatever the new state, that the
        ' setting applies to every pile cap at once.
        If CompressionMenu.Checked Then
            CompressionMenu.Checked = False
        Else
            CompressionMenu.Checked = True
        End If
        MsgBox("Внимание! Заданный параметр действует для всех ростверков одновременно.", MsgBoxStyle.Information, "Коэффициент")
    End Sub

    Private Sub Option10_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option10.CheckedChanged
        If IsLoaded = False Then Exit Sub
        ' CheckedChanged also fires when a button is unchecked, so the test on eventSender.Checked
        ' keeps only the button being turned on.
        If eventSender.Checked Then
            If Option10.Checked Then
                ' Option10 shows the DiagramPicture2/_Pic1_3 pair and hides _Pic1_0/_Pic1_1.
                ' Option9 does the opposite, and the Label22/Label24 copy handlers follow the same
                ' pairing.
                _Pic1_0.Visible = False
                _Pic1_1.Visible = False
                DiagramPicture2.Visible = True
                _Pic1_3.Visible = True
                Label22.Text = "Copy Qz,eq,т"
                Label24.Text = "Copy Mz,eq,тм"
            End If
        End If
    End Sub

    Private Sub Option11_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option11.CheckedChanged
        If IsLoaded = False Then Exit Sub
        If eventSender.Checked Then
            ' GetIndex gives the position of the sender in the Option11 control array. Index 0
            ' labels Text2's input as coefficient K and index 1 as extra depth Lk.
            Dim Index As Short = Option11.GetIndex(eventSender)
            If Index = 0 Then Label18.Text = "Коэффициент К, т/м4 :"
            If Index = 1 Then Label18.Text = "Дополнительная глубина Lk, м :"
        End If
    End Sub

    Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
        If IsLoaded = False Then Exit Sub
        If eventSender.Checked Then
            ' Option2 disables Frame22 and Option4 enables it again.
            Frame22.Enabled = False
        End If
    End Sub

    Private Sub Option3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option3.CheckedChanged
        If IsLoaded = False Then Exit Sub
        If eventSender.Checked Then
            Call DrawPile()
        End If
    End Sub

    Private Sub Option4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option4.CheckedChanged
        If IsLoaded = False Then Exit Sub
        If eventSender.Checked Then
            Frame22.Enabled = True
        End If
    End Sub

    Private Sub Option5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option5.CheckedChanged
        If IsLoaded = False Then Exit Sub
        If eventSender.Checked Then
            Call DrawPile()
        End If
    End Sub

    Private Sub Option7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option7.CheckedChanged
        If IsLoaded = False Then Exit Sub
        If eventSender.Checked Then
            Dim Index As Short = Option7.GetIndex(eventSender)
            ' With MrzIndex 1, any choice other than Option7(0) is reverted. Checking Option7(0)
            ' raises this handler again with index 0, which passes the test, so there is no loop.
            If Option7(Index).Checked And Index <> 0 And MrzIndex = 1 Then
                MsgBox("Для вечномерзлых грунтов учет сейсмических условий более 6 баллов не реализован.", MsgBoxStyle.Exclamation, "Сейсмика")
                Option7(0).Checked = True
            End If
        End If
    End Sub


    Private Sub Option9_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option9.CheckedChanged
        If IsLoaded = False Then Exit Sub
        If eventSender.Checked Then
            If Option9.Checked Then
                _Pic1_0.Visible = True
                _Pic1_1.Visible = True
                Label22.Text = "Copy Qz,т"
                Label24.Text = "Copy Mz,тм"
                DiagramPicture2.Visible = False
                _Pic1_3.Visible = False
            End If
        End If
    End Sub

    Public Sub rgeg54_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rgeg54.Click
        ' rgeg54 toggles itself. Whatever its new state, it clears argreg, argreg1 and argreg2 and
        ' disables the manual negative-friction items and m_tolsh_podsip.
        If rgeg54.Checked = False Then
            rgeg54.Checked = True
        Else
            rgeg54.Checked = False
        End If
        argreg.Checked = False
        argreg1.Checked = False
        argreg2.Checked = False
        MenuItem22.Enabled = False
        erffef.Enabled = False
        ererea.Enabled = False
        ererea1.Enabled = False
        ererea2.Enabled = False
        ' When turned on, each missing prerequisite gets its own warning and sets b_red_anser: the
        ' os form's Check2 and Check9, and this form's Check9. The warnings do not undo the
        ' toggle.
        If rgeg54.Checked Then
            If os.Check2.CheckState = 0 Then
                MsgBox("Внимание! Не включен расчет осадки.", MsgBoxStyle.Critical, "Отрицательное трение")
                b_red_anser = True
            End If
            If os.Check9.CheckState = 0 Then
                MsgBox("Внимание! Не задан расчет просадки (меню Осадка).", MsgBoxStyle.Critical, "Отрицательное трение")
                b_red_anser = True
            End If
            If Check9.CheckState = 0 Then
                MsgBox("Внимание! Не включен расчет несущей способности сваи при расчете свайного куста.", MsgBoxStyle.Critical, "Отрицательное трение")
                b_red_anser = True
            End If
        End If
        m_tolsh_podsip.Enabled = False
    End Sub

    Public Sub snip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SnipStandardItem.Click
        ' snip_Click and sp24_Click switch every coefficient caption between Yk and Yc,g wording
        ' and mark their own menu item.
        teoria.Text = "Расчет Fd и Fdu (" & SnipStandardItem.Text & ")"
        SnipStandardItem.Checked = True
        AltHelpMenuItem.Checked = False
        otvetsoor.Visible = False
        Check13.Text = "Не проверять соблюдение требований примечания к п.4.7 СНиП 2.02.03-85"
        Frame23.Text = "Требования СНиП"
        Check1.Text = "Принимать автоматически по п.3.10"
        Check3.Text = "Принимать автоматически по п.4.1"
        Label1.Text = "Yk (прижим):"
        Label28.Text = "Yk (выдерг):"
        CompressionMenu.Text = "Для свай-стоек, работающих на прижим, принимать коэффициент надежности Yk = 1.4"
        PileCapGlobalItem.Text = "Для висячих свай, работающих на прижим, принимать коэффициент надежности Yk = 1.4"
        Label14.Text = "Mt, (тм):"
        ' The MenuItem5 to MenuItem7 captions are rebuilt from NynCoef1 to NynCoef3 in the same
        ' way under both codes.
        MenuItem5.Text = "Ур. ответственности - Повышенный, Yn = " & Format(NynCoef1, "0.0##")
        MenuItem6.Text = "Ур. ответственности - Нормальный, Yn = " & Format(NynCoef2, "0.0##")
        MenuItem7.Text = "Ур. ответственности - Пониженный, Yn = " & Format(NynCoef3, "0.0##")
        ' Frame6 is shown and Label6 reworded only here; sp24_Click hides Frame6 and leaves Label6
        ' unchanged.
        Frame6.Visible = True
        Label6.Text = "Принять для забивной сваи-стойки расчетное сопротивление под нижним концом сваи R, т/м2 :"
    End Sub

    ' Theme:  Snip Or Sp 24
    Public Sub sp24_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AltHelpMenuItem.Click
        ' Mirror of snip_Click: the SP captions are set, otvetsoor is shown and Frame6 is hidden.
        teoria.Text = "Расчет Fd и Fdu (СП24 и СП25)"
        SnipStandardItem.Checked = False
        AltHelpMenuItem.Checked = True
        otvetsoor.Visible = True
        Check13.Text = "Не проверять соблюдение требований примечания 1 к п.7.2.11 СП"
        Frame23.Text = "Требования СП"
        Check1.Text = "Принимать автоматически по п.7.1.11"
        Check3.Text = "Принимать автоматически по п.7.2.1"
        Label1.Text = "Yc,g (прижим):"
        Label28.Text = "Yc,g (выдерг):"
        CompressionMenu.Text = "Для свай-стоек, работающих на прижим принимать коэффициент надежности Yc,g = 1.4"
        PileCapGlobalItem.Text = "Для висячих свай, работающих на прижим, принимать коэффициент надежности Yc,g = 1.4"
        Label14.Text = "M1, (тм):"
        MenuItem5.Text = "Ур. ответственности - Повышенный, Yn = " & Format(NynCoef1, "0.0##")
        MenuItem6.Text = "Ур. ответственности - Нормальный, Yn = " & Format(NynCoef2, "0.0##")
        MenuItem7.Text = "Ур. ответственности - Пониженный, Yn = " & Format(NynCoef3, "0.0##")
        Frame6.Visible = False
    End Sub
    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
        ' Writing Text2(Index).Text inside this handler raises it again for the same index. The
        ' nested call runs the same checks on the already fixed text and changes nothing more.
        If IsLoaded = False Or b_rqn_text2_change Then Exit Sub
        Dim Index As Short = Text2.GetIndex(eventSender)
        Dim myStr As String
        Dim rr As Short
        Dim shr, szr, schvr As String
        Dim ch As Short
        ' A comma typed at the end becomes a period, and the caret is moved to the end so typing
        ' continues after it.
        If VB.Right(Text2(Index).Text, 1) = "," Then

            If VB.Right(Text2(Index).Text, 1) = "," Then Text2(Index).Text = VB.Left(Text2(Index).Text, Len(Text2(Index).Text) - 1) & "."
            Text2(Index).SelectionLength = 0
            Text2(Index).SelectionStart = Len(Text2(Index).Text)
        End If

        myStr = Text2(Index).Text
        ' Replaces the first comma anywhere in the text, so pasted "1,5" becomes "1.5".
        ch = InStr(1, myStr, ",", CompareMethod.Text)
        If ch > 0 Then
            myStr = VB.Left(myStr, ch - 1) & "." & VB.Right(myStr, Len(myStr) - ch)
            Text2(Index).Text = myStr
        End If
        ' Text2(5) is capped at 2; a value such as 3.4 is replaced by "2".
        If Index = 5 And Val(Text2(Index).Text) > 2 Then
            Text2(Index).Text = "2"
        End If
        ' For Text2(2), any nonzero value below 1, negatives included, is raised to "1", while 0
        ' is kept.
        If Index = 2 Then If (Val(Text2(2).Text) < 1 And Val(Text2(2).Text) <> 0) Then Text2(2).Text = "1"
        ' Text2(10) holds slash-separated parts. Text before the first slash goes to _hrText, text
        ' between the first and second slash goes to _pileTypeText, and the third part is parsed
        ' into _designLoad; anything after a third slash is dropped.
        If Index = 10 Then

            shr = ""
            szr = ""
            schvr = ""
            ch = 1
            For rr = 1 To Len(Text2(10).Text)
                myStr = Mid(Text2(10).Text, rr, 1)
                If myStr = "/" Then
                    ch = ch + 1
                Else
                    If ch = 1 Then shr = shr & myStr
                    If ch = 2 Then szr = szr & myStr
                    If ch = 3 Then schvr = schvr & myStr
                End If
            Next rr

            _hrText = shr
            _pileTypeText = szr
            _designLoad = Val(schvr)
            ' Example: "0.5/C/6" with Text1 equal to 1 gives _designLoad 6, so the text is
            ' rewritten as "0.5/C/5" and Timer3 is started. The rewrite re-enters this handler and
            ' sets _designLoad to 5.
            If _designLoad > 5 And Val(Text1.Text) = 1 Then
                Text2(10).Text = _hrText & "/" & _pileTypeText & "/5"
                Timer3.Enabled = True
            End If
        End If
        If Index = 16 Then
            ' A zero in Text2(16) checks Check5; podbor_k depends on this when it writes a trial
            ' value of 0.
            If Val(Text2(16).Text) = 0 Then
                Check5.CheckState = System.Windows.Forms.CheckState.Checked
            End If
        End If
    End Sub
End Class
