' A dialog for checking a strip foundation beam as a multi-span beam. Command1 records a choice in
' the shared flag ilenta and closes. Command2, or Timer1 on its behalf, reads the geometry, load
' combination and material choices from Form1 and kombi and packs them into one pipe-separated
' string. It then probes named mutexes to learn whether the external calculation program is
' running and ready, and starts that program if needed. Otherwise it delivers the string through
' the clipboard or by setting the text of a window found by title. Closing the form always
' re-enables Form1 and settles ilenta.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class lenta
    Inherits System.Windows.Forms.Form
    Dim IsLoaded As Boolean = False
    ''' <summary>
    ''' Opens the key with query rights and calls RegQueryValueEx twice: first with no buffer to
    ''' learn the value's length, then into a buffer of that size. It returns the text without its
    ''' last character. Each failing step shows a message, and a failed open returns with no value.
    ''' </summary>
    Function GetRegKeyValue(ByVal root As Integer, ByVal key_name As String, ByVal subkey_name As String) As String
        On Error GoTo ErrorHandler

        Dim hKey As Integer
        Dim dwType As Integer
        Dim item_value As String
        Dim item_value_length As Integer
        Dim ret_val As Integer
        Dim ERROR_SUCCESS As Object


        ' Open the key.
        ret_val = RegOpenKeyEx(root, key_name, 0, KEY_QUERY_VALUE, _
            hKey)
        If ret_val <> ERROR_SUCCESS Then
            MsgBox("Error opening key.")
            Exit Function
        End If

        ' Get the length of the item's value.
        ret_val = RegQueryValueEx(hKey, subkey_name, &O0, _
            dwType, 0, item_value_length)
        If ret_val <> ERROR_SUCCESS Then
            MsgBox("Error getting subkey length.")
        End If

        ' Get the actual value.
        item_value = VB.Space$(item_value_length)
        ret_val = RegQueryValueEx(hKey, subkey_name, &O0, _
            dwType, CLng(item_value), item_value_length)
        If ret_val <> ERROR_SUCCESS Then
            MsgBox("Error getting subkey value.")
        Else
            GetRegKeyValue = VB.Left(item_value, item_value_length - 1)
        End If

        ' Close the key.
        ret_val = RegCloseKey(hKey)
        If ret_val <> ERROR_SUCCESS Then
            MsgBox("Error closing key.")
        End If

' A runtime error anywhere above jumps here and leaves with whatever result was already assigned.
ErrorHandler:
        Exit Function

    End Function

    ''' <summary>
    ''' ilenta is set before Close so that lenta_FormClosed sees a nonzero value and keeps it.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        'Проверка нижней арматуры в ростверке
        ilenta = 1

        Close()
    End Sub
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' расчет ленточного ростверка как многопролетной балки
        If Form1.Combo1.SelectedIndex <= 3 Or Form1.Combo1.SelectedIndex = Form1.Combo1.Items.Count - 1 Then
            MsgBox("Задайте класс бетона не ниже В10.", MsgBoxStyle.Exclamation, "Экспорт в ZENMETRO-ЖБК")
            Exit Sub
        End If
        ' If more than two combinations exist and the scheme index is above 2, the first (summary)
        ' entry of Combo10 is not accepted and a specific combination must be picked.
        If Form1.Combo10.Items.Count > 2 And Form1.Combo10.SelectedIndex = 0 And Form1.Combo14.SelectedIndex > 2 Then
            MsgBox("Выберите нужную комбинацию в основном окне.", MsgBoxStyle.Exclamation, "Экспорт в ZENMETRO-ЖБК")
            Exit Sub
        End If
        Dim snz As Short
        Dim sh_bok As Integer
        'Находим количество участков
        If Form1.Combo14.SelectedIndex = 3 Or Form1.Combo14.SelectedIndex = 1 Then
            'Стена по оси 
            If Val(Form1.Text2.Item(4).Text) <> 0 Then snz = Val(Form1.Text2.Item(0).Text) / Val(Form1.Text2.Item(4).Text)
            ' At least two supports are needed for a multi-span scheme. Closing first lets
            ' lenta_FormClosed turn ilenta 0 into 2.
            If snz <= 1 Then
                MsgBox("Не определена многопролетная схема!", MsgBoxStyle.Exclamation, "Расчет")
                Close()
                Exit Sub
            End If
            ' Spacing is the length minus twice the edge offset, split over snz − 1 spans and
            ' scaled by 1000. For example, (9.6 − 2·0.3) / 3 · 1000 = 3000.
            sh_bok = (Val(Form1.Text2.Item(6).Text) - 2 * Val(Form1.Text2.Item(12).Text)) / (snz - 1) * 1000
        End If

        If Form1.Combo14.SelectedIndex = 4 Or Form1.Combo14.SelectedIndex = 2 Then
            'Стена по торцу 
            snz = Val(Form1.Text2.Item(4).Text)
            If snz <= 1 Then
                MsgBox("Не определена многопролетная схема!", MsgBoxStyle.Exclamation, "Расчет")
                Close()
                Exit Sub
            End If
            sh_bok = (Val(Form1.Text2.Item(5).Text) - 2 * Val(Form1.Text2.Item(11).Text)) / (snz - 1) * 1000
        End If
        Dim i As Short
        Dim sstr As String
        ' Fields are appended in a fixed order, each ended by "|": spans, spacing, Text2(10), edge
        ' offset, width, then the optional wall group. Each number is scaled by 1000 and rounded
        ' to a whole value.
        sstr = Format(snz - 1, "0") & "|"
        sstr = sstr & Format(sh_bok, "0") & "|"
        sstr = sstr & Format(Val(Form1.Text2.Item(10).Text) * 1000, "0") & "|"
        If Form1.Combo14.SelectedIndex = 3 Or Form1.Combo14.SelectedIndex = 1 Then
            'Стена по оси 
            sstr = sstr & Format(Val(Form1.Text2.Item(12).Text) * 1000, "0") & "|"
        End If
        If Form1.Combo14.SelectedIndex = 4 Or Form1.Combo14.SelectedIndex = 2 Then
            sstr = sstr & Format(Val(Form1.Text2.Item(11).Text) * 1000, "0") & "|"
        End If
        If Form1.Combo14.SelectedIndex = 3 Or Form1.Combo14.SelectedIndex = 1 Then
            sstr = sstr & Format(Val(Form1.Text2.Item(5).Text) * 1000, "0") & "|" 'Ширина 
        End If
        If Form1.Combo14.SelectedIndex = 4 Or Form1.Combo14.SelectedIndex = 2 Then
            sstr = sstr & Format(Val(Form1.Text2.Item(6).Text) * 1000, "0") & "|" 'Ширина
        End If
        ' The wall group is written as "1|" plus the distance, and adds a second dimension only
        ' for index 3 or 4. When the distance is zero or the layout index is 2 or less, only "0|"
        ' is written.
        If Val(Form1.Text2.Item(22).Text) > 0 And Form1.Combo14.SelectedIndex > 2 Then
            'Стена 3
            sstr = sstr & "1|"
            sstr = sstr & Format(Val(Form1.Text2.Item(22).Text) * 1000, "0") & "|" 'Расстояние от края до перекрытия 
            If Form1.Combo14.SelectedIndex = 3 Then
                sstr = sstr & Format(Val(Form1.Text2.Item(21).Text) * 1000, "0") & "|"
            End If
            If Form1.Combo14.SelectedIndex = 4 Then
                sstr = sstr & Format(Val(Form1.Text2.Item(20).Text) * 1000, "0") & "|"
            End If
        Else
            sstr = sstr & "0|"
        End If
        Dim st As String

        ' The combination text is taken from column 1 of kombi.MS1. Row 1 is used when Combo10's
        ' index is 0 or 1; otherwise the row equals that index. If no row matches, st stays empty
        ' and no suffix is produced.
        kombi.MS1.Col = 1
        For i = 1 To kombi.MS1.Rows - 1
            kombi.MS1.Row = i
            If (i = 1 And Form1.Combo10.SelectedIndex <= 1) Or (i = Form1.Combo10.SelectedIndex And Form1.Combo10.SelectedIndex > 1) Then

                st = kombi.MS1.Text
                Exit For
            End If
        Next i
        Dim rlk As String
        Dim nkp As Short
        Dim vug As Double
        Dim vp_s, pr As Single
tm7:
        ' Text of the form "value/ratio" becomes a suffix. A ratio of 1 passes through as "/1".
        ' Otherwise pr = (DnL − value·(1 − ratio)) / DnL. For example, "10/0.3" with DnL 20 gives
        ' vug 7 and pr 0.65, so the suffix is "/0.65".
        If InStr(1, st, "/") > 0 Then
            rlk = VB.Right(st, Len(st) - InStr(1, st, "/"))
            If Val(rlk) = 1 Then
                rlk = "/" & rlk
            Else
                vp_s = 1 - Val(rlk)
                vug = Val(st) * vp_s
                pr = (DnL - vug) / DnL
                rlk = "/" & Format(pr, "0.0##")
                ' Format follows the current culture. A comma decimal separator such as "0,65" is
                ' rewritten to "0.65" so the payload always uses a dot.
                nkp = InStr(1, rlk, ",", CompareMethod.Text)

                If nkp > 0 Then
                    rlk = VB.Left(rlk, nkp - 1) & "." & VB.Right(rlk, Len(rlk) - nkp)

                End If
            End If
        Else
            rlk = ""
        End If
tm6:
        ' Only layouts 3 and 4 add this field: DnL divided by the relevant length, scaled by 1000,
        ' followed by the suffix. Layouts 1 and 2 omit it entirely.
        If Form1.Combo14.SelectedIndex = 3 Then
            sstr = sstr & Format(DnL / Val(Form1.Text2.Item(6).Text) * 1000, "0") & rlk & "|"
        End If
        If Form1.Combo14.SelectedIndex = 4 Then
            sstr = sstr & Format(DnL / Val(Form1.Text2.Item(5).Text) * 1000, "0") & rlk & "|"
        End If
        ' The class index is shifted by 4 so that the first accepted class (index 4) is sent as 0.
        ' The next three list indices are sent unchanged.
        sstr = sstr & Format(Val((Form1.Combo1.SelectedIndex - 4).ToString), "0") & "|"
        sstr = sstr & Format(Val(Form1.Combo2.SelectedIndex.ToString), "0") & "|"
        sstr = sstr & Format(Val(Form1.Combo5.SelectedIndex.ToString), "0") & "|"
        sstr = sstr & Format(Val(Form1.Combo6.SelectedIndex.ToString), "0") & "|"
        ' The flag is 1 only on the Timer1 path, before Timer1_Tick changes WrIndex after the
        ' call.
        If WrIndex = 30 Then
            sstr = sstr & "1|"
        Else
            sstr = sstr & "0|"
        End If
        sstr = sstr & stempdir_ & "|"
        sstr = sstr & Form1.MksewjiMenuItem1.Text & "|"
        sstr = sstr & Form1.MksewjiMenuItem.Text & "|"
        If Form1.DetailMenuItem.Checked = True Then
            sstr = sstr & "1|"
        Else
            sstr = sstr & "0|"
        End If
        Dim ssp As String
        ssp = sstr
        ' LastDllError 183 (ERROR_ALREADY_EXISTS) means another process already owns this name, so
        ' the program is running and control goes to tm14. Otherwise the mutex just created is
        ' released and closed so that the probe leaves nothing behind.
        mutexvalue = CreateMutex(0, 1, "ZENMETRO-RJS_")

        If Err.LastDllError = 183 Then
            GoTo tm14
        End If
        Call ReleaseMutex(mutexvalue)
        Call CloseHandle(mutexvalue)
        i = MsgBox("Для просмотра отчета необходимо приложение ZENMETRO-ЖБК версии не ниже 4.2.32. Запустить программу ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Отчет")

        ' MsgBox returns 7 for No.
        If i = 7 Then
            Exit Sub
        End If
tm5:
        ' Each of the three strings below is rebuilt by adding a fixed offset to every character
        ' code (3, 3, then 1). The results fill the fields that cmdGetValue_Click reads.
        ' Form1.cboHKey is first set to item 0 so its own text is shifted in the same way.
        st = ""
        Form1.cboHKey.SelectedIndex = 0
        rlk = Form1.cboHKey.Text
        nkp = Len(rlk)

        For i = 1 To nkp
            st = st & Chr(Asc(Mid(rlk, i, 1)) + 3)
        Next i
        Form1.cboHKey.Text = st
        st = ""
        rlk = "plcqt^obYjf`olplcqYtfkaltp" & ChrW(29) & "kqY`roobkqsbopflk"
        nkp = Len(rlk)
        For i = 1 To nkp
            st = st & Chr(Asc(Mid(rlk, i, 1)) + 3)
        Next i
        MainForm.txtKey.Text = st
        st = ""
        rlk = "rxrsdlqnns"
        nkp = Len(rlk)
        For i = 1 To nkp
            st = st & Chr(Asc(Mid(rlk, i, 1)) + 1)
        Next i
        Form1.txtSubkey.Text = st
        st = stempdir_common
        rlk = ""
        Dim sname As String
        Dim spath As String
        On Error GoTo err_1
        ' zenmetro.dat is read as name and path pairs, and the last pair named for the executable
        ' wins. A missing file goes to err_1.
        FileOpen(1, st & "zenmetro.dat", OpenMode.Input)
        On Error GoTo err_2
        ' The loop has no exit test. Reading past the end raises an error, which err_2 handles by
        ' closing file 1 and resuming at tm10.
        Do

            Input(1, sname)
            Input(1, spath)
            If sname = "zenmetro-rjs.exe" Then

                rlk = spath
            End If
        Loop
tm10:

        If rlk = "" Then
            MsgBox("Приложение ZENMETRO-ЖБК на вашем компьютере не установлено или ни разу не запускалось.", MsgBoxStyle.Exclamation, "Запуск модуля")
            Close()
            Exit Sub

        End If
        On Error GoTo nwfl
        ' The stored path is joined directly to the file name, so it must end with a separator.
        ' After launch the user has to repeat the command.
        Call Shell(rlk & "zenmetro-rjs.exe", AppWinStyle.NormalFocus)

        MsgBox("Приложение ZENMETRO-ЖБК стартовало. Повторите операцию после полной загрузки приложения.", MsgBoxStyle.Information, "Отчет")
        Exit Sub
tm14:
        ' If this second name already exists, the program has finished loading and export
        ' continues. If not, a third name marks demo mode. Without either, the program is still
        ' loading.
        mutexvalue = CreateMutex(0, 1, "ZENMETRO-RJS_ok")

        If Err.LastDllError = 183 Then
        Else
            Call ReleaseMutex(mutexvalue)
            Call CloseHandle(mutexvalue)
            mutexvalue = CreateMutex(0, 1, "ZENMETRO-RJS_ok!")

            If Err.LastDllError = 183 Then
                MsgBox("Приложение ZENMETRO-ЖБК работает в деморежиме. Расчет недоступен.", MsgBoxStyle.Critical, "Отчет")

                Exit Sub
            End If
            Call ReleaseMutex(mutexvalue)
            Call CloseHandle(mutexvalue)
            MsgBox("Дождитесь окончания загрузки приложения ZENMETRO-ЖБК.", MsgBoxStyle.Exclamation, "Отчет")

            Exit Sub
        End If
        Dim st_siz As Long
        Dim hwnd As Long
        Dim hwndd As Long
        Text20.Text = ssp
        ' With this menu option checked, the payload goes to the clipboard with the prefix "2_"
        ' instead of into a window.
        If Form1.m_astra.Checked = True Then

            My.Computer.Clipboard.Clear()
            My.computer.Clipboard.SetText("2_" & ssp)

            MsgBox("Данные будут экспортированы в буфер обмена компьютера. Вы сможете выполнить расчет в приложении ZENMETRO-ЖБК, воспользовавшись меню программы [Помощь] - [ОС Astra Linus - Импорт расчета из ZENMETRO - Ростверк]", vbInformation, "Отчет")
            Exit Sub
        End If
        On Error GoTo ddde_err
        hwnd = 0
        hwndd = 0
        ' The target is a child window with caption "123" inside a top-level window found by
        ' title. WM_SETTEXT replaces its text with "2_" plus the payload, and WrIndex becomes 31
        ' to mark the send.
        hwnd = FindWindow(vbNullString, "Zenmetro_sv_xxx")
        If hwnd Then
            hwndd = FindWindowEx(hwnd, 0, vbNullString, "123")
            If hwndd Then
                MsgBox("Данные будут экспортированы. Вы сможете выполнить расчет в приложении ZENMETRO-ЖБК.", MsgBoxStyle.Information, "Отчет")

                st_siz = SendMessageSTRING(hwndd, WM_SETTEXT, Len(Text20.Text), "2_" & Text20.Text)
                WrIndex = 31
                Exit Sub
            End If
        End If
        MsgBox("Ошибка экспорта данных. Возможно не загружена программа ZENMETRO-ЖБК.", MsgBoxStyle.Exclamation, "Отчет")
        Exit Sub
ddde_err:

        MsgBox("Ошибка экспорта данных.", MsgBoxStyle.Exclamation, "Отчет")
        Exit Sub

err_1:
        MsgBox("Ошибка чтения системного файла программы", MsgBoxStyle.Critical, "Отчет")
        Exit Sub
err_2:
        ' Reaching the end of the file lands here. This is the normal way the read loop ends.
        FileClose(1)
        Resume tm10
nwfl:

        MsgBox("Ошибка запуска приложения ZENMETRO-ЖБК. Программа не найдена.", MsgBoxStyle.Critical, "Отчет")


    End Sub
    Private Sub lenta_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closed without a choice (the window's close box or an export path): the waiting
        ' calculation in Form1 ends, as after Timer1.
        If ilenta = 0 Then ilenta = 2
        Form1.Enabled = True
        Form1.Activate()
    End Sub
    ''' <summary>
    ''' The chosen hive name is mapped to its root constant and the registry value is written to
    ''' Form1.lblValue. Any runtime error is swallowed by the handler.
    ''' </summary>
    Public Sub cmdGetValue_Click()
        On Error GoTo ErrorHandler
        Dim sender As Object

        Select Case Form1.cboHKey.Text
            Case "HKEY_CLASSES_ROOT"
                Form1.lblValue.Text = GetRegKeyValue( _
                    HKEY_CLASSES_ROOT, _
                    MainForm.txtKey.Text, sender.Text)
            Case "HKEY_CURRENT_CONFIG"
                Form1.lblValue.Text = GetRegKeyValue( _
                    HKEY_CURRENT_CONFIG, _
                    MainForm.txtKey.Text, sender.Text)
            Case "HKEY_CURRENT_USER"
                Form1.lblValue.Text = GetRegKeyValue( _
                    HKEY_CURRENT_USER, _
                     MainForm.txtKey.Text, sender.Text)
            ' These two hives use Form1.txtSubkey as the value name.
            Case "HKEY_LOCAL_MACHINE"
                Form1.lblValue.Text = GetRegKeyValue( _
                    HKEY_LOCAL_MACHINE, _
                    MainForm.txtKey.Text, _
                    Form1.txtSubkey.Text)

            Case "HKEY_USERS"
                Form1.lblValue.Text = GetRegKeyValue( _
                    HKEY_USERS, _
                   MainForm.txtKey.Text, _
                    Form1.txtSubkey.Text)
        End Select
        Exit Sub

ErrorHandler:
        Exit Sub
    End Sub

    Private Sub lenta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IsLoaded = True

    End Sub

    Private Sub lenta_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first so that it fires only once, even while Command2's message
        ' boxes wait. WrIndex 30 becomes 32 only if the send did not already set 31. ilenta = 2
        ' then ends the waiting calculation.
        Timer1.Enabled = False
        Call Command2_Click(Command2, New System.EventArgs())
        If WrIndex = 30 Then WrIndex = 32
        ilenta = 2
        Close()
    End Sub
End Class
