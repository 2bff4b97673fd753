' Builds the pile bearing-capacity report in HelpTextBox and shows two hint messages. inpic copies
' each picture or grid snapshot to the clipboard, searches the report text for a caption and
' pastes at an offset from it with the Windows WM_PASTE message (&H302), so each caption string
' must match the report text exactly. To split the soil table into several images, it snapshots
' every cell of Form1.MS7, narrows and refills the grid for each image, then restores the full
' layout. It then colours the spans marked with << >> and [ ] and the condition (35) verdict. When
' the form is hidden, it saves the report to a temp file chosen by FdIndex.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class PileCapacityForm
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Grid whose Picture is scaled and pasted under the side-surface bearing results caption.
    ''' </summary>
    Public WithEvents MS1 As AxMSFlexGridLib.AxMSFlexGrid
    ''' <summary>
    ''' When checked, inpic first pastes DiagramPicture under the soil-layer table caption.
    ''' </summary>
    Public WithEvents Check11 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Rich text report that inpic fills with images and recolours, and saves to disk when the form
    ''' is hidden.
    ''' </summary>
    Public WithEvents HelpTextBox As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' Its checked state picks which building code's wording Command11_Click shows.
    ''' </summary>
    Public WithEvents SnipStandardItem As System.Windows.Forms.ToolStripMenuItem
#End Region

    ''' <summary>
    ''' Pastes every report image into HelpTextBox, formats the marked text and saves the result
    ''' when the form is not visible; any error not handled locally jumps to the retry prompt at
    ''' label 324.
    ''' </summary>
    Private Sub inpic()
        Dim i, k, j As Short
        Dim m, ik As Integer
        Dim i1, i2 As Integer
        Dim regim As Short
        Dim msstr1 As String
        On Error GoTo 324
        If Check11.CheckState = System.Windows.Forms.CheckState.Checked Then
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(DiagramPicture.Image)
            k_bufer = 0
            ' Retries the copy up to three more times while the clipboard reports no image,
            ' calling bufer on the third retry; every image below uses the same pattern.
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(DiagramPicture.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then bufer()
            Loop
            '"Таблица. Грунтовые слои под подошвой ростверка"
            msstr1 = "Таблица. Грунтовые слои под подошвой ростверка"
            ' InStr is 1-based and SelectionStart is 0-based, so Len + m + 2 puts the caret three
            ' characters past the caption's end; the table images below use + 1, two characters
            ' past, so they land ahead of this diagram.
            m = InStr(1, HelpTextBox.Text, msstr1, CompareMethod.Binary)
            If m <> 0 Then
                If m > 0 Then HelpTextBox.SelectionStart = Len(msstr1) + m + 2 : HelpTextBox.SelectionLength = 0
                ' &H302 is WM_PASTE, which inserts the clipboard image at the caret; the clipboard
                ' is then cleared before the next image is copied.
                If m > 0 Then SendMessage(HelpTextBox.Handle.ToInt32, &H302, 0, 0)
                My.Computer.Clipboard.Clear()
            End If
        End If

        ' Snapshot of every MS7 cell, taken before the grid is narrowed so the full layout can be
        ' refilled afterwards; the column remapping below reads snapshot indices up to 22, so the
        ' grid needs at least 23 columns.
        Dim MS7mm(,) As String
        ReDim MS7mm(Form1.MS7.Rows - 1, Form1.MS7.Cols - 1)
        For i = 0 To Form1.MS7.Rows - 1
            For k = 0 To Form1.MS7.Cols - 1
                Form1.MS7.Row = i : Form1.MS7.Col = k
                MS7mm(i, k) = Form1.MS7.Text
            Next k
        Next i

        Dim msgbb As Short

        ' regim is 1 while MS7 shows a reduced column layout and returns to 0 once the full layout
        ' is restored.
        regim = 1
        ' j keeps the original column count for the final restore.
        j = Form1.MS7.Cols
        ' Cutting the grid to 12 columns leaves the layer number and the next eleven property
        ' columns for the first table image.
        Form1.MS7.Cols = 12

        i1 = Form1.MS7.Picture.Width
        i2 = Form1.MS7.Picture.Height
        Dim k3 As Single
        Dim m_image As System.Drawing.Bitmap
        Dim g As System.Drawing.Graphics
        k3 = 1
        ' Pictures wider than 650 px are shrunk proportionally: a 1300 x 400 picture gives k3 = 2
        ' and a 650 x 200 bitmap, while narrower ones keep k3 = 1 and their size.
        If i1 > 650 Then k3 = i1 / 650
        i1 = i1 / k3 : i2 = i2 / k3
        m_image = New System.Drawing.Bitmap(i1, i2)
        g = System.Drawing.Graphics.FromImage(m_image)

        g.DrawImage(Form1.MS7.Picture, New Rectangle(0, 0, i1, i2), New Rectangle(0, 0, Form1.MS7.Picture.Width, Form1.MS7.Picture.Height), GraphicsUnit.Pixel)
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(m_image)
        k_bufer = 0
        Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
            My.Computer.Clipboard.SetImage(m_image)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then bufer()
        Loop
        '"Таблица. Грунтовые слои под подошвой ростверка"
        msstr1 = "Таблица. Грунтовые слои под подошвой ростверка"
        m = InStr(1, HelpTextBox.Text, msstr1, CompareMethod.Binary)
        If m <> 0 Then
            ' Each table is pasted at the same offset after the caption, which does not move, so
            ' each later table lands ahead of the earlier ones and the tables appear in reverse
            ' order of pasting.
            If m > 0 Then HelpTextBox.SelectionStart = Len(msstr1) + m + 1 : HelpTextBox.SelectionLength = 0
            If m > 0 Then SendMessage(HelpTextBox.Handle.ToInt32, &H302, 0, 0)
            My.Computer.Clipboard.Clear()
        End If
        g.Dispose()
        m_image.Dispose()

        ' Second table: the header defines ten columns, and from row 1 column c is refilled from
        ' snapshot column c + 11 for c = 1 to 6 and c + 13 for c = 7 to 9, which skips snapshot
        ' columns 18 and 19.
        Form1.MS7.FormatString = "№ [ ИГЭ ]                      |IL    |Плотность песчаных грунтов|Число пластич. Lp|Кф. пористости|Влажность (Sr)|Просадочность| Набухание (Esw) | Усадка (Esh) | Давление набухания (psw), т/м2"
        Form1.MS7.Cols = 10
        For i = 1 To Form1.MS7.Rows - 1
            For k = 12 To 20
                Form1.MS7.Row = i : Form1.MS7.Col = k - 11
                If k >= 18 Then Form1.MS7.Text = MS7mm(i, 20 + k - 18) Else Form1.MS7.Text = MS7mm(i, k)
            Next k
        Next i

        i1 = Form1.MS7.Picture.Width
        i2 = Form1.MS7.Picture.Height
        k3 = 1
        If i1 > 650 Then k3 = i1 / 650
        i1 = i1 / k3 : i2 = i2 / k3
        m_image = New System.Drawing.Bitmap(i1, i2)
        g = System.Drawing.Graphics.FromImage(m_image)

        g.DrawImage(Form1.MS7.Picture, New Rectangle(0, 0, i1, i2), New Rectangle(0, 0, Form1.MS7.Picture.Width, Form1.MS7.Picture.Height), GraphicsUnit.Pixel)
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(m_image)
        k_bufer = 0
        Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
            My.Computer.Clipboard.SetImage(m_image)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then bufer()
        Loop
        '"Таблица. Грунтовые слои под подошвой ростверка"
        msstr1 = "Таблица. Грунтовые слои под подошвой ростверка"
        m = InStr(1, HelpTextBox.Text, msstr1, CompareMethod.Binary)
        If m <> 0 Then
            If m > 0 Then HelpTextBox.SelectionStart = Len(msstr1) + m + 1 : HelpTextBox.SelectionLength = 0
            If m > 0 Then SendMessage(HelpTextBox.Handle.ToInt32, &H302, 0, 0)
            My.Computer.Clipboard.Clear()
        End If
        g.Dispose()
        m_image.Dispose()

        ' Only when MrzIndex is 1 is a third, two-column table built from snapshot columns 18 and
        ' 19; row 0 is included, so those columns' original headers fill the header row, and
        ' MS7.Picture is copied without scaling.
        If MrzIndex = 1 Then
            Form1.MS7.FormatString = "№ [ ИГЭ ]                      |Льдистость (Ii)| T, градусы"
            Form1.MS7.Cols = 3
            For i = 0 To Form1.MS7.Rows - 1
                For k = 18 To 19
                    Form1.MS7.Row = i : Form1.MS7.Col = k - 17
                    Form1.MS7.Text = MS7mm(i, k)
                Next k
            Next i

            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(Form1.MS7.Picture)
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(Form1.MS7.Picture)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then bufer()
            Loop
            '"Таблица. Грунтовые слои под подошвой ростверка"
            msstr1 = "Таблица. Грунтовые слои под подошвой ростверка"
            m = InStr(1, HelpTextBox.Text, msstr1, CompareMethod.Binary)
            If m <> 0 Then
                If m > 0 Then HelpTextBox.SelectionStart = Len(msstr1) + m + 1 : HelpTextBox.SelectionLength = 0
                If m > 0 Then SendMessage(HelpTextBox.Handle.ToInt32, &H302, 0, 0)
                My.Computer.Clipboard.Clear()
            End If
        End If

        ' Restores the original column count, the full header and every cell from the snapshot.
        Form1.MS7.Cols = j
        Form1.MS7.FormatString = "№ [ ИГЭ ]                      |  h, м  |YII,т/м3|ФII,градус|СII,т/м2|Тип|YI,т/м3|ФI,градус|СI,т/м2|Rc,n, т/м2| Модуль E, т/м2| Крупность песчаных грунтов|IL    |Плотность песчаных грунтов|Число пластич. Lp|Кф. пористости|Влажность (Sr)|Просадочность|Льдистость (Ii)| T, градусы| Набухание (Esw) | Усадка (Esh) | Давление набухания (psw), т/м2"
        For i = 0 To Form1.MS7.Rows - 1
            For k = 0 To Form1.MS7.Cols - 1
                Form1.MS7.Row = i : Form1.MS7.Col = k
                Form1.MS7.Text = MS7mm(i, k)
            Next k
        Next i
        regim = 0

        ' Side-surface bearing results from MS1, scaled by the same 650 px rule.
        i1 = MS1.Picture.Width
        i2 = MS1.Picture.Height
        k3 = 1
        If i1 > 650 Then k3 = i1 / 650
        i1 = i1 / k3 : i2 = i2 / k3
        m_image = New System.Drawing.Bitmap(i1, i2)
        g = System.Drawing.Graphics.FromImage(m_image)

        g.DrawImage(MS1.Picture, New Rectangle(0, 0, i1, i2), New Rectangle(0, 0, MS1.Picture.Width, MS1.Picture.Height), GraphicsUnit.Pixel)
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(m_image)
        k_bufer = 0
        Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
            My.Computer.Clipboard.SetImage(m_image)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then bufer()
        Loop
        '"Результаты расчета несущей способности сваи по боковой поверхности"
        msstr1 = "Результаты расчета несущей способности сваи по боковой поверхности"
        m = InStr(1, HelpTextBox.Text, msstr1, CompareMethod.Binary)
        If m <> 0 Then
            If m > 0 Then HelpTextBox.SelectionStart = m + Len(msstr1) + 1 : HelpTextBox.SelectionLength = 0
            If m > 0 Then SendMessage(HelpTextBox.Handle.ToInt32, &H302, 0, 0)
            My.Computer.Clipboard.Clear()
        End If
        g.Dispose()
        m_image.Dispose()

        ' The four plots are pasted just before their captions, because m - 2 is the 0-based index
        ' of the character preceding the caption; the caption is searched again after each paste,
        ' so the second image of a pair lands after the first and paste order is kept.
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(_Pic1_0.Image)
        k_bufer = 0
        Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
            My.Computer.Clipboard.SetImage(_Pic1_0.Image)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then bufer()
        Loop
        m = InStr(1, HelpTextBox.Text, "Рисунок. Эпюры Qz и Mz", CompareMethod.Binary)
        If m <> 0 Then
            If m > 0 Then HelpTextBox.SelectionStart = m - 2 : HelpTextBox.SelectionLength = 0
            If m > 0 Then SendMessage(HelpTextBox.Handle.ToInt32, &H302, 0, 0)
            My.Computer.Clipboard.Clear()
        End If
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(_Pic1_1.Image)
        k_bufer = 0
        Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
            My.Computer.Clipboard.SetImage(_Pic1_1.Image)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then bufer()
        Loop
        m = InStr(1, HelpTextBox.Text, "Рисунок. Эпюры Qz и Mz", CompareMethod.Binary)
        If m <> 0 Then
            If m > 0 Then HelpTextBox.SelectionStart = m - 2 : HelpTextBox.SelectionLength = 0
            If m > 0 Then SendMessage(HelpTextBox.Handle.ToInt32, &H302, 0, 0)
            My.Computer.Clipboard.Clear()

        End If

        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(_Pic1_3.Image)
        k_bufer = 0
        Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
            My.Computer.Clipboard.SetImage(_Pic1_3.Image)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then bufer()
        Loop
        m = InStr(1, HelpTextBox.Text, "Рисунок. Эпюры Qz,eq и Mz,eq", CompareMethod.Binary)
        If m <> 0 Then
            If m > 0 Then HelpTextBox.SelectionStart = m - 2 : HelpTextBox.SelectionLength = 0
            If m > 0 Then SendMessage(HelpTextBox.Handle.ToInt32, &H302, 0, 0)
            My.Computer.Clipboard.Clear()

        End If
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(DiagramPicture2.Image)
        k_bufer = 0
        Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
            My.Computer.Clipboard.SetImage(DiagramPicture2.Image)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then bufer()
        Loop
        m = InStr(1, HelpTextBox.Text, "Рисунок. Эпюры Qz,eq и Mz,eq", CompareMethod.Binary)
        If m <> 0 Then
            If m > 0 Then HelpTextBox.SelectionStart = m - 2 : HelpTextBox.SelectionLength = 0
            If m > 0 Then SendMessage(HelpTextBox.Handle.ToInt32, &H302, 0, 0)
            My.Computer.Clipboard.Clear()
        End If

        ' Marker scan: from position ii it finds the next << and [, lets whichever comes first
        ' decide the style, and stops when neither is found.
        Dim ip_, ii As Integer
        ip_ = Len(HelpTextBox.Text)
        For ii = 1 To ip_
            i1 = InStr(ii, HelpTextBox.Text, "<<", CompareMethod.Text)
            i2 = InStr(ii, HelpTextBox.Text, "[", CompareMethod.Text)
            If i1 = 0 And i2 = 0 Then Exit For
            ik = InStr(i1 + 1, HelpTextBox.Text, ">>", CompareMethod.Text)
            m = InStr(i2 + 1, HelpTextBox.Text, "]", CompareMethod.Text)
            ' And binds tighter than Or, so this reads as (i1 < i2 with both found) or (only <<
            ' found).
            If i1 < i2 And i1 <> 0 And i2 <> 0 Or i1 <> 0 And i2 = 0 Then
                ' A << >> span gets the OLE colour &HC000C0 in bold, selected from the opening <<
                ' to past the closing >>.
                HelpTextBox.SelectionStart = i1 - 1
                HelpTextBox.SelectionLength = ik - i1 + 3
                HelpTextBox.SelectionColor = System.Drawing.ColorTranslator.FromOle(&HC000C0)
                HelpTextBox.SelectionFont = VB6.FontChangeBold(HelpTextBox.SelectionFont, True)
            Else
                ' A [ ] span becomes blue and bold; i1 and ik are then pointed at the bracket pair
                ' so the rest of the loop treats both kinds alike.
                HelpTextBox.SelectionStart = i2 - 1
                HelpTextBox.SelectionLength = m - i2 + 3
                HelpTextBox.SelectionColor = System.Drawing.Color.Blue
                HelpTextBox.SelectionFont = VB6.FontChangeBold(HelpTextBox.SelectionFont, True)
                i1 = i2 : ik = m
            End If
            ' After the first span, the plain text between the previous closer and this opener is
            ' reset to black, non-bold.
            If ii <> 1 Then
                HelpTextBox.SelectionStart = ii
                HelpTextBox.SelectionLength = i1 - ii - 1
                HelpTextBox.SelectionColor = System.Drawing.Color.Black
                HelpTextBox.SelectionFont = VB6.FontChangeBold(HelpTextBox.SelectionFont, False)
            End If
            ' Setting ii to the closer's position lets Next step one past it, so the search
            ' resumes after the span just styled.
            ii = ik
        Next
        ' Everything after the last closer is reset to black, non-bold, and the caret is left
        ' there.
        HelpTextBox.SelectionStart = ik + 1
        HelpTextBox.SelectionLength = Len(HelpTextBox.Text) - ik
        HelpTextBox.SelectionColor = System.Drawing.Color.Black
        HelpTextBox.SelectionFont = VB6.FontChangeBold(HelpTextBox.SelectionFont, False)
        HelpTextBox.SelectionStart = ik + 1
        HelpTextBox.SelectionLength = 0
        ' The condition (35) verdict is searched from where the marker scan stopped and made bold,
        ' black when the condition holds and red when it does not.
        i1 = InStr(ii, HelpTextBox.Text, "Проверяем выполнимость условия (35) Gz <= Gzd - условие выполняется.", CompareMethod.Text)
        If i1 > 0 Then
            HelpTextBox.SelectionStart = i1 - 1
            HelpTextBox.SelectionLength = Len("Проверяем выполнимость условия (35) Gz <= Gzd - условие выполняется.")
            HelpTextBox.SelectionColor = System.Drawing.Color.Black
            HelpTextBox.SelectionFont = VB6.FontChangeBold(HelpTextBox.SelectionFont, True)
        End If
        i1 = InStr(ii, HelpTextBox.Text, "Проверяем выполнимость условия (35) Gz <= Gzd - условие не выполняется.", CompareMethod.Text)
        If i1 > 0 Then
            HelpTextBox.SelectionStart = i1 - 1
            HelpTextBox.SelectionLength = Len("Проверяем выполнимость условия (35) Gz <= Gzd - условие не выполняется.")
            HelpTextBox.SelectionColor = System.Drawing.Color.Red
            HelpTextBox.SelectionFont = VB6.FontChangeBold(HelpTextBox.SelectionFont, True)
        End If

        ' When the form is hidden, the report goes to a temp file whose name depends on FdIndex
        ' being 1 or 2; any other value writes nothing.
        If Not Me.Visible Then
            ' Errors from deleting an old report file, such as a missing file, are skipped by the
            ' Resume Next at label 5688.
            On Error GoTo 5688
            If FdIndex = 1 Then Kill(stempdir_ + "fdx$_zenmetro_system.rrr")
            If FdIndex = 2 Then Kill(stempdir_ + "fdy$_zenmetro_system.rrr")

            ' A save error goes to label 5, which shows the failure message and leaves.
            On Error GoTo 5

            If FdIndex = 1 Then
                HelpTextBox.SaveFile(stempdir_ + "fdx$_zenmetro_system.rrr")
            End If
            If FdIndex = 2 Then
                HelpTextBox.SaveFile(stempdir_ + "fdy$_zenmetro_system.rrr")
            End If
            Exit Sub
5688:       Resume Next
5:          MsgBox("Ошибка записи файла с результатами расчета несущей способности сваи.", MsgBoxStyle.Critical, "Расчет")
            Exit Sub
        End If

        Exit Sub
324:    msgbb = MsgBox("Ошибка доступа к буферу обмена при формировании отчета по расчету несущей способности сваи по грунту. Повторить попытку ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Расчет сваи по несущей срсобности")
        If msgbb = vbNo Then
            Resume Next
            If regim = 1 Then
                Form1.MS7.Cols = j
                Form1.MS7.FormatString = "№ [ ИГЭ ]                      |  h, м  |YII,т/м3|ФII,градус|СII,т/м2|Тип|YI,т/м3|ФI,градус|СI,т/м2|Rc,n, т/м2| Модуль E, т/м2| Крупность песчаных грунтов|IL    |Плотность песчаных грунтов|Число пластич. Lp|Кф. пористости|Влажность (Sr)|Просадочность|Льдистость (Ii)| T, градусы| Набухание (Esw) | Усадка (Esh) | Давление набухания (psw), т/м2"
                For i = 0 To Form1.MS7.Rows - 1
                    For k = 0 To Form1.MS7.Cols - 1
                        Form1.MS7.Row = i : Form1.MS7.Col = k
                        Form1.MS7.Text = MS7mm(i, k)
                    Next k
                Next i

            End If
        Else
            If msgbb = vbYes Then Resume
        End If

    End Sub

    ''' <summary>
    ''' Explains that when a pile group is checked for pile bearing capacity and base stability, the
    ''' seismic intensity is set automatically from the load combinations, while the recurrence must
    ''' be entered by the user.
    ''' </summary>
    Private Sub Command10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command10.Click
        MsgBox("При включенной настройке выполнения расчета по несущей способности сваи по грунту и устойчивости основания при расчете свайного куста количество баллов выставляется программой автоматически (по заданным комбинации нагрузок), а повторямость должна быть задана пользователем.", MsgBoxStyle.Information, "Сейсмика")
    End Sub

    ''' <summary>
    ''' Shows the embedment requirement for hanging bored piles: at least the pile diameter and no
    ''' less than 2 m; SnipStandardItem.Checked selects which building code the text cites.
    ''' </summary>
    Private Sub Command11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command11.Click
        If SnipStandardItem.Checked Then
            MsgBox("При  отключенной настройке проверяются требования примечания к п.4.7 СНиП 2.02.03-85: заглубление виясячих буровых (буронабивных) свай в грунт, принятый за основание их нижних концов, не менее чем на диаметр сваи (или уширения для сваи с уширением), но не менее чем на 2м.", MsgBoxStyle.Exclamation, "Требования СНиП")
        Else
            MsgBox("При  отключенной настройке проверяются требования примечания 1 к п.7.2.11 СП 24.13330.2021: заглубление виясячих буровых (буронабивных) свай в грунт, принятый за основание их нижних концов, не менее чем на диаметр сваи, но не менее чем на 2м.", MsgBoxStyle.Exclamation, "Требования СП")
        End If
    End Sub

End Class
