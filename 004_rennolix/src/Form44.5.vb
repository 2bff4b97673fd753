' Builds and formats the pile-capacity report in ReportRichText, and handles this window's menus,
' buttons and closing. inpic inserts content under two table headings by way of the clipboard:
' either placeholder text or the pictures of GridOne and CalcResultGrid. It then colors the << >>
' and [ ] markers in the text and, depending on PileCapacityForm, saves the rich text to a
' temporary file. Closing hides the window instead of disposing it. On close it writes the region
' table, the selected region and the pile type back to Form1 and to the arrays StzTable and sros,
' which are declared elsewhere.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Form44
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clipboard exceptions anywhere in this routine jump to lfrm0, where the user can retry the
    ''' failing statement or skip it.
    ''' </summary>
    Private Sub inpic()
        On Error GoTo lfrm0
        Dim k, l, kk1, k1, l1, XX As Integer
        Dim i1 As Short
        Dim sstr As String

        sstr = "Таблица. Результаты зондирования"
        ' InStr is 1-based and, with compare mode 0, does a binary match; a result of 0 means the
        ' heading is absent and its section is skipped.
        kk1 = InStr(1, ReportRichText.Text, sstr, 0)
        If kk1 > 0 Then
            ' InStr gives a 1-based position while SelectionStart is 0-based, so this puts the
            ' caret two characters past the heading's end. For example, a heading found at 10 with
            ' length 32 ends at index 41, and the caret goes to 43, beyond the line break that
            ' follows it.
            ReportRichText.SelectionStart = kk1 + Len(sstr) + 1
            ReportRichText.SelectionLength = 0

            If b_zond_otchet = True Then
                My.Computer.Clipboard.Clear()
                ' When b_zond_otchet is set, a text placeholder is pasted instead of the grid
                ' picture.
                My.Computer.Clipboard.SetText("$$$zond1$$$")
                k_bufer = 0
                ' If the clipboard still lacks text, the value is set up to three more times;
                ' after the third retry bufer() is called.
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsText() = False
                    My.Computer.Clipboard.SetText("$$$zond1$$$")
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                Loop

                If kk1 > 0 Then ReportRichText.Paste()

                My.Computer.Clipboard.Clear()
            Else

                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(GridOne.Picture)
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage() = False
                    My.Computer.Clipboard.SetImage(GridOne.Picture)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                Loop

                If kk1 > 0 Then ReportRichText.Paste()

                My.Computer.Clipboard.Clear()
            End If
        End If

        ' This picture is placed on the clipboard before the second heading is searched for,
        ' whether or not that heading exists.
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(CalcResultGrid.Picture)
        k_bufer = 0
        Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage() = False
            My.Computer.Clipboard.SetImage(CalcResultGrid.Picture)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then bufer()
        Loop

        sstr = "Таблица. Результаты расчета"

        kk1 = InStr(1, ReportRichText.Text, sstr, 0)
        If kk1 > 0 Then
            ReportRichText.SelectionStart = kk1 + Len(sstr) + 1
            ReportRichText.SelectionLength = 0

            If b_zond_otchet = True Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetText("$$$zond2$$$")
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsText() = False
                    My.Computer.Clipboard.SetText("$$$zond2$$$")
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                Loop

                If kk1 > 0 Then ReportRichText.Paste()

                My.Computer.Clipboard.Clear()
            Else
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(CalcResultGrid.Picture)
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage() = False
                    My.Computer.Clipboard.SetImage(CalcResultGrid.Picture)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                Loop

                If kk1 > 0 Then ReportRichText.Paste()

                My.Computer.Clipboard.Clear()
            End If
        End If

        ' This walks the text marker by marker rather than character by character. XX is
        ' reassigned to the last closing position inside the loop, so Next resumes just after it.
        ' The loop stops when no "<<" or "[" remains from XX on, or when an opening marker has no
        ' closing one.
        For XX = 1 To Len(ReportRichText.Text)
            l = InStr(XX, ReportRichText.Text, "<<", CompareMethod.Text)
            k = InStr(XX, ReportRichText.Text, "[", CompareMethod.Text)
            If l = 0 And k = 0 Then Exit For
            l1 = InStr(l + 1, ReportRichText.Text, ">>", CompareMethod.Text)
            k1 = InStr(k + 1, ReportRichText.Text, "]", CompareMethod.Text)


            ' "<<" is handled when it comes before "[" or when no "[" is left; every other case
            ' takes the bracket branch.
            If (l < k And l <> 0 And k <> 0) Or (l <> 0 And k = 0) Then
                If l1 = 0 Then l1 = XX - 1 : Exit For
                ReportRichText.SelectionStart = l - 1
                ReportRichText.SelectionLength = l1 - l + 3
                ' &HC000C0 is an OLE (BGR) color value, so it must go through FromOle rather than
                ' a direct Color conversion.
                ReportRichText.SelectionColor = System.Drawing.ColorTranslator.FromOle(&HC000C0)
                ReportRichText.SelectionFont = VB6.FontChangeBold(ReportRichText.SelectionFont, True)
            Else
                If k1 = 0 Then l1 = XX - 1 : Exit For
                ReportRichText.SelectionStart = k - 1
                ReportRichText.SelectionLength = k1 - k + 3
                ReportRichText.SelectionColor = System.Drawing.Color.Blue
                ReportRichText.SelectionFont = VB6.FontChangeBold(ReportRichText.SelectionFont, True)
                ' Copying the bracket positions into l and l1 lets the shared reset below and the
                ' XX = l1 jump treat both marker kinds the same way.
                l = k
                l1 = k1
            End If

            ' This resets the plain text between the previous marker and this one to black,
            ' non-bold. It is skipped on the first pass, when XX is 1.
            If XX <> 1 Then
                ReportRichText.SelectionStart = XX
                ReportRichText.SelectionLength = l - XX - 1
                ReportRichText.SelectionColor = System.Drawing.Color.Black
                ReportRichText.SelectionFont = VB6.FontChangeBold(ReportRichText.SelectionFont, False)
            End If
            XX = l1
        Next XX

        ' After the loop, l1 holds the end of the last marker, or XX - 1 when an opening marker
        ' was unclosed, so everything after it is reset. If no marker was found at all, l1 is
        ' still 0.
        ReportRichText.SelectionStart = l1 + 1
        ReportRichText.SelectionLength = Len(ReportRichText.Text) - l1
        ReportRichText.SelectionColor = System.Drawing.Color.Black 'неизвестный баг, редактированный текст получает цвет
        ReportRichText.SelectionFont = VB6.FontChangeBold(ReportRichText.SelectionFont, False)

        ' The caret is left collapsed just after the last formatted marker.
        ReportRichText.SelectionStart = l1 + 1
        ReportRichText.SelectionLength = 0

        ' The report is written to the temp file only while PileCapacityForm is hidden.
        If PileCapacityForm.Visible = False Then
            'UPGRADE_WARNING: Kill has a new behavior.
            On Error GoTo 001
            ' Errors from Kill, such as a missing file, go to 001, which resumes at the next line,
            ' so a stale file never blocks the save.
            Kill(stempdir_ & "z$_zenmetro_system.rrr")
            'UPGRADE_WARNING: SaveFile method was upgraded to SaveFile and has a new behavior.
            On Error GoTo 002
            ' A save failure jumps to 002, shows the message and then leaves the routine through
            ' the Exit Sub below.
            ReportRichText.SaveFile(stempdir_ & "z$_zenmetro_system.rrr")
            Exit Sub
001:
5688:
            Resume Next
002:
5:
            MsgBox("Ошибка записи файла с результатами расчета несущей способности сваи.", MsgBoxStyle.Critical, "Расчет")

        End If

        Exit Sub
lfrm0:
324:
        ' Yes re-executes the failing statement; No continues with the statement after it.
        i1 = MsgBox("Ошибка доступа к буферу обмена при формировании отчета по расчету несущей способности сваи по грунту (зондирование) . Повторить попытку ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Расчет сваи по несущей срсобности")
        If i1 = MsgBoxResult.No Then Resume Next
        If i1 = MsgBoxResult.Yes Then Resume
    End Sub
    ''' <summary>
    ''' The form is hidden rather than closed, and Form1's related controls and the shared tables
    ''' are synchronized with this form's choices.
    ''' </summary>
    Private Sub Form44_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Returning here before Cancel is set lets the close actually happen.
        If Form1.Text18.Text = "end" Then Exit Sub
        If Check9.CheckState = 1 Then Form1.Command49.Image = Image1.Image
        If Check9.CheckState = 0 Then Form1.Command49.Image = Image2.Image

        ' Under Option Strict Off, -1 converts to True. Cancelling keeps the form and its control
        ' values alive for the next time it is shown.
        eventArgs.Cancel = -1
        ' While load_f is set, the form is only hidden, and none of the synchronization below
        ' runs.
        If load_f = True Then Me.Visible = False : Exit Sub

        Combo9_DropDown(Combo9, New System.EventArgs())

        Form1.Activate()
        Form1.Enabled = True
        Me.Visible = False

        Dim I AS Short
        Dim K AS Short
        Dim XX AS Short

        IsActivated = False

        Form1.Combo13.Items.Clear()

        Combo5.Items.Clear()
        Combo6.Items.Clear()
        'строительный регион и сейсмичность
        For XX = 1 To Combo9.Items.Count
            If StzTable(XX, 1) = vbNullString Then StzTable(XX, 1) = ""
            If StzTable(XX, 2) = vbNullString Then StzTable(XX, 2) = ""
            Combo5.Items.Add(StzTable(XX, 1))
            Combo6.Items.Add(StzTable(XX, 2))
        Next XX

        For I = 1 To Combo9.Items.Count
            Form1.Combo13.Items.Add(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo9, I - 1))

            For XX = 1 To Combo9.Items.Count
                If Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo9, I - 1) = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo5, XX - 1) Then
                    StzTable(I, 1) = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo5, XX - 1)
                    StzTable(I, 2) = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo6, XX - 1)
                    Exit For
                End If
            Next XX
        Next I

        ' The row falls back to 1 when PileGrid has only one row or no row below 1 is selected.
        ' Column 135 of sros restores that pile's Combo13 text.
        K = Form1.PileGrid.Row
        If Form1.PileGrid.Rows = 1 Or K < 1 Then K = 1
        If sros(K, 135) <> "" And Form1.Combo13.Items.Count > 0 Then Form1.Combo13.Text = sros(K, 135)

        ' Option1 selects the driven-pile menu item; any other state selects the bored-pile item.
        If Option1.Checked Then
            Form1.DrivenPileItem.Checked = True
            Form1.BoredPileItem.Checked = False
        Else
            Form1.DrivenPileItem.Checked = False
            Form1.BoredPileItem.Checked = True
        End If

    End Sub
    Private Sub Form44_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        IsLoaded = True
    End Sub

    Private Sub argreg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles argreg.Click
        ' A checked item is simply cleared. Checking it requires that Combo2, when visible, is not
        ' "I", and that argreg or argreg2 is already chosen in PileCapacityForm.
        If argreg.Checked Then argreg.Checked = False : Exit Sub
        If Combo2.Visible = True And Combo2.Text = "I" Then
            MsgBox("Расчет отрицательного трения недоступен для третьего типа зонда. Расчет отрицательного трения отключен.", MsgBoxStyle.Exclamation, "Отрицательное трение")
        ElseIf PileCapacityForm.argreg.Checked = False And PileCapacityForm.argreg2.Checked = False Then
            MsgBox("Предварительно необходимо выбрать в верхнем меню в окне расчета несущей спсобности сваи по грунту способ учета отрицательной силы трения.", MsgBoxStyle.Exclamation, "Отрицательное трение")
        Else
            argreg.Checked = True
        End If

    End Sub

    Private Sub m_spr1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ParametersMenuItem.Click
        MsgBox("Подробную справку по учету отрицательного трения при расчете несущей способности по результатам статического зондирования смотрите в помощи к программе", MsgBoxStyle.Information, "Справка")
    End Sub
    Private Sub Label7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label7.Click

    End Sub
    Private Sub Label8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label8.Click

    End Sub
    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Button1, Button2 and Button4 only show explanatory messages and change no state.
    ''' </summary>
    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        MsgBox("При включенной настройке при расчете свайного куста выполнять расчет по несущей способности сваи по грунту по точкам зондирования в основном окне программы количество свай в кусте учитывается автоматически при расчете свайного куста.", MsgBoxStyle.Information, "Параметры расчета")
    End Sub
    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
        MsgBox("Коэффициент надежности по назначению (ответственности) сооружения, принимаемый равным 1,2; 1,15 и 1,10 соответственно для сооружений I, II и III уровней ответственности.", MsgBoxStyle.Information, "Параметры расчета")
    End Sub
    Private Sub _Text1_9_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Text1_9.TextChanged
        Dim tstr As String
        ' The first comma is replaced with a dot. Assigning Text raises this handler again, so any
        ' further commas are replaced one per pass; for example, "1,2,3" becomes "1.2,3" and then
        ' "1.2.3".
        tstr = Text1(9).Text
        Dim K As Short
        K = InStr(1, tstr, ",", CompareMethod.Text)
        If K > 0 Then
            tstr = Strings.Left(tstr, K - 1) & "." & Strings.Right(tstr, Len(tstr) - K)
            Text1(9).Text = tstr
        End If
    End Sub
    Private Sub Button4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button4.Click
        MsgBox("Является свая сваей-стойкой или висячей определяется программой по результатам расчета несущей способности сваи по грунту, если этот расчет включен при расчете свайного куста. Для остальных случаев расчета задайте тип сваи.", MsgBoxStyle.Information, "Тип сваи по взаимодействию с грунтовым основанием")
    End Sub
    Private Sub Command40_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command40.Click
        Dim tstr As String = "Контакт с грунтом: "
        ' Any caption other than the end-bearing one, including an initial caption, switches to
        ' end-bearing and sets isvsto to 1. The hanging-pile caption sets it to 0. Form1's
        ' Command40 mirrors the caption.
        If Command40.Text = tstr & "Сваи - стойки" Then
            Command40.Text = tstr & "Сваи висячие"
            Form1.Command40.Text = tstr & "Сваи висячие"
            isvsto = 0
        Else
            Command40.Text = tstr & "Сваи - стойки"
            Form1.Command40.Text = tstr & "Сваи - стойки"
            isvsto = 1
        End If
    End Sub
    Private Sub m_f_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FileMenuItem.Click
        ' The File menu runs the same Combo9_DropDown refresh that the closing handler calls
        ' before it synchronizes Form1.
        Combo9_DropDown(Combo9, New System.EventArgs())
    End Sub

End Class
