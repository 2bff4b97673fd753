' Part of the pile-capacity form that builds report text and result fields, and handles the form's
' menus, inputs and lifetime. The calculation routines read shared form state and append to
' ReportText or sr_nemm only when CalculationMode and irasfd are 0, so a silent pass still updates
' the values and text boxes. CalculateTipCapacity and UpdateMomentValues write their results into
' the Text2 array, and later steps read them back with Val. The menu handlers keep most user
' settings in menu captions and Checked flags rather than in variables. Closing hides the form
' instead of disposing it unless Form1.Text18 says "end".
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class PileCapacityForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When the form is hidden on closing, its state picks whether Image1 or Image2 is copied onto
    ''' Form1.Command4.
    ''' </summary>
    Public WithEvents Check9 As System.Windows.Forms.CheckBox
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Image2 As System.Windows.Forms.PictureBox
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Hidden by Command9_Click, which shows Frame2 in its place.
    ''' </summary>
    Public WithEvents Frame21 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Turns the info and info2 codes left by the calculation into message boxes, only when irasfd
    ''' is 0. Code 23 gives the depth warning, code 24 gives the zero-coefficient notice, and code
    ''' 25 gives both in that order. info2 is checked only for 24 and 25.
    ''' </summary>
    Private Sub ShowWarnings()
        If irasfd = 0 And info = 23 Then MsgBox("Внимание! Приведенная глубина погружения сваи меньше 0.5. Значения коэффициентов А0, В0 и С0 приняты по таблице 5 приложения 1 к СНиП 2.02.03-85 для глубины 0.5.", MsgBoxStyle.Critical, "Расчет")
        If irasfd = 0 And (info = 24 Or info2 = 24) Then MsgBox("Внимание! Расчетом получено нулевое значение коэффициента пропорциональности.", MsgBoxStyle.Information, "Расчет")
        If irasfd = 0 And (info = 25 Or info2 = 25) Then
            MsgBox("Внимание! Расчетом получено нулевое значение коэффициента пропорциональности.", MsgBoxStyle.Information, "Расчет")
            MsgBox("Внимание! Приведенная глубина погружения сваи меньше 0.5. Значения коэффициентов А0, В0 и С0 приняты по таблице 5 приложения 1 к СНиП 2.02.03-85 для глубины 0.5.", MsgBoxStyle.Critical, "Расчет")
        End If
    End Sub
    Private Sub nemmm()
        If CalculationMode = 0 And irasfd = 0 Then sr_nemm = sr_nemm & "По таблице 5 приложения 1 коэффициент C0 = " & Format(_cValue0, "0.0##") & NewLine & NewLine
        If CalculationMode = 0 And irasfd = 0 Then sr_nemm = sr_nemm & "Горизонтальное перемещение сечения от действия силы 1т, приложенной" & NewLine
        If CalculationMode = 0 And irasfd = 0 Then sr_nemm = sr_nemm & "в уровне подошвы ростверка вычисляем по формуле (32) приложения 1:" & NewLine
        nenn = _aValue0 / (i_Text2_32_Text * _iValue * System.Math.Pow(_aeValue, 3))

        If CalculationMode = 0 And irasfd = 0 Then sr_nemm = sr_nemm & "Енн = A0 / (E*I*Ae^3) = " & Format(nenn, "0.0################") & "м/т" & NewLine
        If CalculationMode = 0 And irasfd = 0 Then sr_nemm = sr_nemm & "Горизонтальное перемещение сечения от действия момента 1тм, действующего" & NewLine
        If CalculationMode = 0 And irasfd = 0 Then sr_nemm = sr_nemm & "в уровне подошвы ростверка вычисляем по формуле (33) приложения 1:" & NewLine
        nenm = _bValue0 / (i_Text2_32_Text * _iValue * System.Math.Pow(_aeValue, 2))
        If CalculationMode = 0 And irasfd = 0 Then sr_nemm = sr_nemm & "Енм = B0 / (E*I*Ae^2) = " & Format(nenm, "0.0###################") & " (1/т)" & NewLine
        If CalculationMode = 0 And irasfd = 0 Then sr_nemm = sr_nemm & "Угол поворота сечения от действия силы 1т, приложенной" & NewLine
        If CalculationMode = 0 And irasfd = 0 Then sr_nemm = sr_nemm & "в уровне подошвы ростверка вычисляем по формуле (33) приложения 1:" & NewLine


        ' nemn uses the same B0 / (E*I*Ae^2) expression as nenm, so the two values are always
        ' equal.
        nemn = _bValue0 / (i_Text2_32_Text * _iValue * System.Math.Pow(_aeValue, 2))
        If CalculationMode = 0 And irasfd = 0 Then sr_nemm = sr_nemm & "Емн = B0 / (E*I*Ae^2) = " & Format(nemn, "0.0###################") & " (1/т)" & NewLine
        If CalculationMode = 0 And irasfd = 0 Then sr_nemm = sr_nemm & "Угол поворота сечения от действия момента 1тм, действующего" & NewLine
        If CalculationMode = 0 And irasfd = 0 Then sr_nemm = sr_nemm & "в уровне подошвы ростверка вычисляем по формуле (34) приложения 1:" & NewLine
        nemm = _cValue0 / (i_Text2_32_Text * _iValue * _aeValue)
        If CalculationMode = 0 And irasfd = 0 Then sr_nemm = sr_nemm & "Емм = C0 / (E*I*Ae) = " & Format(nemm, "0.0###################") & " (1/тм)" & NewLine & NewLine
    End Sub
    ''' <summary>
    ''' Works out the permanent (nmras1) and temporary (nmras1t) moments at the pile fixing depth
    ''' and stores their absolute values. When RqnXy is 1 or 2, each moment is M + (PrissZ + ume)*Q,
    ''' using the X or Y set of moments and shears. When RqnXy is 0, the values are read from the
    ''' text boxes the user filled in.
    ''' </summary>
    Private Sub UpdateMomentValues()
        Dim ume As Single
        ume = Val(Text2(10).Text)
        ' For Combo14 choices 1 and 2 the extra depth from Text2(10) is dropped, so only PrissZ is
        ' used as the lever arm.
        If Form1.Combo14.SelectedIndex = 1 Or Form1.Combo14.SelectedIndex = 2 Then ume = 0
        If RqnXy = 1 Then
            nmras1 = RqnMcMomentX + (PrissZ + ume) * RqnMcShearX
            nmras1t = RqnMcMomentX1 + (PrissZ + ume) * RqnMcShearX1
            ' With equal signs, the temporary moment keeps only its excess over the permanent one.
            ' Permanent 10 and temporary 14 give 4, while temporary 8 gives 0. With opposite signs
            ' the permanent moment is set to 0 and the temporary one is left whole, so 10 and -6
            ' end as 0 and 6.
            If System.Math.Sign(nmras1) = System.Math.Sign(nmras1t) Then
                If System.Math.Abs(nmras1t) < System.Math.Abs(nmras1) Then nmras1t = 0
                If System.Math.Abs(nmras1t) >= System.Math.Abs(nmras1) Then nmras1t = nmras1t - nmras1
            Else
                nmras1 = 0
            End If
        End If
        If RqnXy = 2 Then
            nmras1 = RqnMcMomentY + (PrissZ + ume) * RqnMcShearY
            nmras1t = RqnMcMomentY1 + (PrissZ + ume) * RqnMcShearY1
            If System.Math.Sign(nmras1) = System.Math.Sign(nmras1t) Then
                If System.Math.Abs(nmras1t) < System.Math.Abs(nmras1) Then nmras1t = 0
                If System.Math.Abs(nmras1t) >= System.Math.Abs(nmras1) Then nmras1t = nmras1t - nmras1
            Else
                nmras1 = 0
            End If
        End If
        nmras1 = System.Math.Abs(nmras1)
        nmras1t = System.Math.Abs(nmras1t)

        ' In this single-line form the Else belongs to the inner If. When RqnXy is nonzero, itypr
        ' <> 0 fills Text2(12)/(13) and itypr = 0 fills Text2(11)/(35). When RqnXy is 0 nothing is
        ' written.
        If RqnXy <> 0 Then If itypr <> 0 Then Text2(12).Text = Format(nmras1, "0.00##") : Text2(13).Text = Format(nmras1t, "0.00##") Else Text2(11).Text = Format(nmras1, "0.00##") : Text2(35).Text = Format(nmras1t, "0.00##")

        ' The text-box pair read here when RqnXy is 0 matches the pair written above, so both
        ' paths report from the same fields for a given itypr.
        If itypr = 0 Then
            If RqnXy = 0 Then nmras1 = Val(Text2(11).Text)
            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "Момент от постоянных внешних нагрузок в сечении фундамента" & NewLine
            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "на уровне условной заделки свай на глубине L1' Мс,eq = " & Format(nmras1, "0.0##") & "тм" & NewLine
            If RqnXy = 0 Then nmras1t = Val(Text2(35).Text)
            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & NewLine & "Момент от временных внешних нагрузок в сечении фундамента" & NewLine
            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "на уровне условной заделки свай на глубине L1' M1,eq = " & Format(nmras1t, "0.0##") & "тм" & NewLine & NewLine
        Else
            If RqnXy = 0 Then nmras1 = Val(Text2(12).Text)
            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "Момент от постоянных внешних нагрузок в сечении фундамента" & NewLine
            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "на уровне условной заделки свай на глубине L1' Мс = " & Format(nmras1, "0.0##") & "тм" & NewLine
            If RqnXy = 0 Then nmras1t = Val(Text2(13).Text)
            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & NewLine & "Момент от временных внешних нагрузок в сечении фундамента" & NewLine
            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "на уровне условной заделки свай на глубине L1' M1 = " & Format(nmras1t, "0.0##") & "тм" & NewLine & NewLine
        End If
    End Sub
    ''' <summary>
    ''' Computes the tip capacity Fd2 = _kfValue*naplo and its seismic form, then the total Fd into
    ''' Text2(1) and Fd,eq into Text2(6). The totals are multiplied by _temperatureCoefficient and
    ''' the number parsed from the MenuItem30 caption. ises1 = 6 suppresses the seismic report lines
    ''' and makes Fd,eq copy Fd.
    ''' </summary>
    Private Sub CalculateTipCapacity()
        Dim nfd2, nfd2eq As Single
        Dim nfd2_lest As Single
        nfd2 = _kfValue * naplo
        If irasfd = 0 Then ReportText = ReportText & "Несущая способность сваи под нижним концом по формуле (7.2) СП25.13330.2020 :" & NewLine
        If irasfd = 0 Then ReportText = ReportText & "Fd2 = A*R = " & Format(nfd2, "0.0##") & "т" & NewLine
        nfd2_lest = nfd2
        If ises1 <> 6 Then If irasfd = 0 Then ReportText = ReportText & "Fd2,eq = A*R*Yeq1*Yeq3 = " & Format(nfd2 * _seismicFactor1 * _seismicFactor3, "0.0##") & "т (сейсмика)" & NewLine
        nfd2eq = nfd2 * _seismicFactor1 * _seismicFactor3
        ' The seismic tip value may not exceed the static one, so factors whose product is above 1
        ' are cut back to Fd2.
        If nfd2eq > nfd2_lest Then
            If ises1 <> 6 Then If irasfd = 0 Then ReportText = ReportText & "При Fd2,eq > Fd2 принимаем Fd2,eq = Fd2" & NewLine
            nfd2eq = nfd2_lest
        End If
        ' The side values come from _fiValue and _fiSValue, which must already be set by an
        ' earlier step. _fdEqValue may be overwritten below.
        _fdValue1 = _fiValue
        _fdEqValue = _fiSValue
        If irasfd = 0 Then ReportText = ReportText & NewLine & "Итого несущая способность по грунту висячей сваи:" & NewLine
        If irasfd = 0 Then ReportText = ReportText & "Fd = Yt*Yc*(Fd1+Fd2) = " & Format(((_fdValue1 + nfd2_lest) * _temperatureCoefficient * Val(MenuItem30.Text)), "0.0##") & "т" & NewLine
        If irasfd = 0 Then ReportText = ReportText & "где, температурный коэффициент Yt = " & Format(Val(MenuItem30.Text), "0.0##") & NewLine
        ' Example: Fd1 = 20, Fd2 = 30, _temperatureCoefficient = 1 and caption value 0.9 give Fd =
        ' 45.0.
        Text2(1).Text = Format((_fdValue1 + nfd2_lest) * _temperatureCoefficient * Val(MenuItem30.Text), "0.0##")
        ' The zero floor is tested on the formatted text, after Text2(1) has been written.
        If Val(Text2(1).Text) < 0 Then
            If irasfd = 0 Then ReportText = ReportText & NewLine & "При Fd < 0 принимаем Fd = 0" & NewLine
            Text2(1).Text = "0"
        End If
        If ises1 <> 6 Then If irasfd = 0 Then ReportText = ReportText & "Fd,eq = Yt*Yc*(Fd1,eq + Fd2,eq) = " & Format(((_fdEqValue + nfd2eq) * _temperatureCoefficient * Val(MenuItem30.Text)), "0.0##") & "т" & NewLine
        ' This comparison leaves out the MenuItem30 factor, which scales both sides by the same
        ' number. When Fd,eq would exceed Fd, Text2(6) takes Fd and _fdEqValue is reset to the
        ' non-seismic side value.
        If (_fdEqValue + nfd2eq) * _temperatureCoefficient <= (_fiValue + nfd2_lest) * _temperatureCoefficient Then
            Text2(6).Text = Format((_fdEqValue + nfd2eq) * _temperatureCoefficient * Val(MenuItem30.Text), "0.0##")
            If ises1 = 6 Then Text2(6).Text = Text2(1).Text

        Else
            If ises1 <> 6 Then If irasfd = 0 Then ReportText = ReportText & "При Fd,eq > Fd принимаем Fd,eq = Fd" & NewLine
            Text2(6).Text = Text2(1).Text
            _fdEqValue = _fdValue1
        End If
        ' Fd,eq is floored at zero only in the seismic case, because for ises1 = 6 it is already a
        ' copy of the floored Fd.
        If ises1 <> 6 Then
            If Val(Text2(6).Text) < 0 Then
                If irasfd = 0 Then ReportText = ReportText & NewLine & "При Fd,eq < 0 принимаем Fd,eq = 0" & NewLine
                Text2(6).Text = "0"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Multiplies _soilFactor by 0.9 or 0.8 according to the code in column 5 of the current row of
    ''' Form1.MS7 and the text in column 16. The row is whatever MS7.Row is set to before the call.
    ''' Each call compounds the factor, so the caller must start from a reset value. An empty code
    ''' cell reads as 0 and falls in the "&lt;= 3" case.
    ''' </summary>
    Private Sub ycf_forv()
        Dim na As String
        Dim nc As String
        Form1.MS7.Col = 5 : nc = Form1.MS7.Text : Form1.MS7.Col = 16 : na = Form1.MS7.Text
        If Val(nc) <= 3 And na = "насыщен" Then _soilFactor = _soilFactor * 0.9
        If Val(nc) = 4 Then _soilFactor = _soilFactor * 0.9
        ' And binds tighter than Or, so the test means codes 10–14 or 5–7.
        If Val(nc) >= 10 And Val(nc) <= 14 Or Val(nc) >= 5 And Val(nc) <= 7 Then _soilFactor = _soilFactor * 0.8
    End Sub

    ''' <summary>
    ''' Unless Form1.Text18 holds "end", the close is cancelled and the form only hides, so its
    ''' state survives for the next showing. On that path, while load_f is True, the handler exits
    ''' before CopyInputsToMainForm runs.
    ''' </summary>
    Private Sub rqn_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Visible = False

        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            If load_f = True Then Exit Sub
            If Check9.CheckState = 1 Then
                Form1.Command4.Image = Image1.Image
            Else
                Form1.Command4.Image = Image2.Image
            End If
            Form1.Activate()
        End If
        CopyInputsToMainForm()
    End Sub

    ''' <summary>
    ''' Records the client sizes of both diagram boxes before ndsv_tabl runs. IsLoaded is set last,
    ''' so code that checks it sees the form only after the table setup is done.
    ''' </summary>
    Private Sub rqn_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _clientWidthPic1 = DiagramPicture.ClientRectangle.Width
        _clientHeightPic1 = DiagramPicture.ClientRectangle.Height
        _clientWidthPic2 = DiagramPicture2.ClientRectangle.Width
        _clientHeightPic2 = DiagramPicture2.ClientRectangle.Height
        ndsv_tabl()
        IsLoaded = True
    End Sub

    Private Sub Command9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command9.Click
        Frame21.Visible = False
        Frame2.Visible = True
    End Sub
    Private Sub m_ush1_Click(sender As Object, e As EventArgs) Handles FlagThreeMenuItem.Click
        If FlagThreeMenuItem.Checked = True Then FlagThreeMenuItem.Checked = False Else FlagThreeMenuItem.Checked = True
    End Sub
    Private Sub m_ush_Click(sender As Object, e As EventArgs) Handles FlagOneMenuItem.Click
        If FlagOneMenuItem.Checked = True Then FlagOneMenuItem.Checked = False Else FlagOneMenuItem.Checked = True
    End Sub
    Private Sub m_uchb_Click(sender As Object, e As EventArgs) Handles FlagTwoMenuItem.Click
        If FlagTwoMenuItem.Checked = True Then FlagTwoMenuItem.Checked = False Else FlagTwoMenuItem.Checked = True
    End Sub
    Private Sub m_vmr1_Click(sender As Object, e As EventArgs) Handles MenuItem31.Click
        ' While Form1.KeyMenuItem is available the temperature window is refused with a message.
        ' Otherwise r_temp is shown and brought to the front.
        If Form1.KeyMenuItem.Available = True Then MsgBox("В демо-режиме недоступно.", MsgBoxStyle.Exclamation, "Расчет температурного коэффициента") : Exit Sub
        r_temp.Show()
        r_temp.Activate()
    End Sub
    Private Sub _Text2_13_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Text2_13.TextChanged
    End Sub

    ''' <summary>
    ''' A cancelled, empty or non-numeric entry gives Val 0 and leaves the caption unchanged. The
    ''' count is kept only as the caption text, rounded by Format, so 12.6 becomes 13.
    ''' </summary>
    Private Sub kolsvvkuste_Click(sender As Object, e As EventArgs) Handles PileCountItem.Click
        Dim nkol As String
        nkol = InputBox("Задайте количество свай в свайном кусте :" & vbCrLf & "P.S. При расчете свайного куста определяется автоматически.", "Сваи в кусте", "")
        If Val(nkol) = 0 Then Exit Sub
        PileCountItem.Text = Format(Val(nkol), "0") & " - количество свай в кусте, шт."
    End Sub

    ''' <summary>
    ''' Same pattern as the pile count: a zero or non-numeric entry is ignored, and the step in mm
    ''' is stored in the menu caption.
    ''' </summary>
    Private Sub m_shagsv_Click(sender As Object, e As EventArgs) Handles m_shagsv.Click
        Dim nshag As String
        nshag = InputBox("Задайте шаг свай в свайном кусте, мм :" & vbCrLf & "P.S. При расчете свайного куста определяется автоматически.", "Сваи в кусте", "")
        If Val(nshag) = 0 Then Exit Sub
        m_shagsv.Text = Format(Val(nshag), "0") & " - шаг свай в кусте, мм"
    End Sub
    ''' <summary>
    ''' Preset coefficients 1.2 / 1.15 / 1.1. The three captions are refreshed only while
    ''' AltHelpMenuItem is checked.
    ''' </summary>
    Private Sub ur4_Click(sender As Object, e As EventArgs) Handles ur4.Click
        NynCoef1 = 1.2
        NynCoef2 = 1.15
        NynCoef3 = 1.1
        If AltHelpMenuItem.Checked = True Then MenuItem5.Text = "Ур. ответственности - Повышенный, Yn = " & Format(NynCoef1, "0.0##") : MenuItem6.Text = "Ур. ответственности - Нормальный, Yn = " & Format(NynCoef2, "0.0##") : MenuItem7.Text = "Ур. ответственности - Пониженный, Yn = " & Format(NynCoef3, "0.0##")
    End Sub

    ''' <summary>
    ''' Asks for the three coefficients in turn. The first comma is swapped for a dot because Val
    ''' stops at a comma. Each value is checked against its minimum (1.1, 1.0, 0.8). A failed or
    ''' cancelled prompt exits at once, keeping the coefficients already accepted in this run and
    ''' the old values of the rest. SysText9 is copied from SysText8 after each accepted value.
    ''' </summary>
    Private Sub ur5_Click(sender As Object, e As EventArgs) Handles ur5.Click
        Dim ni As Short
        Dim ns As String
        ns = InputBox("Введите для повышенного уровня ответсвенности значение коэффициента надежности по ответственности Yn:", "Коэффициент Yn")
        ni = InStr(1, ns, ",", CompareMethod.Text)
        If ni > 0 Then
            ns = Microsoft.VisualBasic.Left(ns, ni - 1) + "." + Microsoft.VisualBasic.Right(ns, Len(ns) - ni)
        End If
        If Val(ns) < 1.1 Then MsgBox("Согласно требований ГОСТ 27751-2014 значение не может быть меньше 1.1.", MsgBoxStyle.Exclamation, "Коэффициент Yn") : Exit Sub
        SysText9 = SysText8
        NynCoef1 = Val(ns)
        If AltHelpMenuItem.Checked = True Then MenuItem5.Text = "Ур. ответственности - Повышенный, Yn = " & Format(NynCoef1, "0.0##")
        ns = InputBox("Введите для нормального уровня ответсвенности значение коэффициента надежности по ответственности Yn:", "Коэффициент Yn")
        ni = InStr(1, ns, ",", CompareMethod.Text)
        If ni > 0 Then
            ns = Microsoft.VisualBasic.Left(ns, ni - 1) + "." + Microsoft.VisualBasic.Right(ns, Len(ns) - ni)
        End If
        If Val(ns) < 1 Then MsgBox("Согласно требований ГОСТ 27751-2014 значение не может быть меньше 1.0.", MsgBoxStyle.Exclamation, "Коэффициент Yn") : Exit Sub
        SysText9 = SysText8
        NynCoef2 = Val(ns)
        If AltHelpMenuItem.Checked = True Then MenuItem6.Text = "Ур. ответственности - Нормальный, Yn = " & Format(NynCoef2, "0.0##")
        ns = InputBox("Введите для пониженного уровня ответсвенности значение коэффициента надежности по ответственности Yn:", "Коэффициент Yn")
        ni = InStr(1, ns, ",", CompareMethod.Text)
        If ni > 0 Then
            ns = Microsoft.VisualBasic.Left(ns, ni - 1) + "." + Microsoft.VisualBasic.Right(ns, Len(ns) - ni)
        End If
        If Val(ns) < 0.8 Then MsgBox("Согласно требований ГОСТ 27751-2014 значение не может быть меньше 0.8.", MsgBoxStyle.Exclamation, "Коэффициент Yn") : Exit Sub
        SysText9 = SysText8
        NynCoef3 = Val(ns)
        If AltHelpMenuItem.Checked = True Then MenuItem7.Text = "Ур. ответственности - Пониженный, Yn = " & Format(NynCoef3, "0.0##")
    End Sub


    ''' <summary>
    ''' Preset coefficients 1.1 / 1.0 / 0.8, equal to the minimums enforced in ur5_Click.
    ''' </summary>
    Private Sub ur6_Click(sender As Object, e As EventArgs) Handles ur6.Click
        NynCoef1 = 1.1
        NynCoef2 = 1
        NynCoef3 = 0.8
        If AltHelpMenuItem.Checked = True Then MenuItem5.Text = "Ур. ответственности - Повышенный, Yn = " & Format(NynCoef1, "0.0##") : MenuItem6.Text = "Ур. ответственности - Нормальный, Yn = " & Format(NynCoef2, "0.0##") : MenuItem7.Text = "Ур. ответственности - Пониженный, Yn = " & Format(NynCoef3, "0.0##")
    End Sub


    Private Sub Check1_CheckedChanged(sender As Object, e As EventArgs) Handles Check1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Any keystroke in TextBox1 unticks Check1, so a typed value replaces the checkbox option.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        Check1.CheckState = 0
    End Sub

    ''' <summary>
    ''' Turns the first comma into a dot and moves the caret to the end. Setting Text raises this
    ''' handler again, and the second pass finds no comma. Any nonzero value below 1, negatives
    ''' included, becomes "1", while 0 or empty text is left as is.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Dim nsr As String
        Dim na As Short
        nsr = TextBox1.Text
        na = InStr(1, nsr, ",", CompareMethod.Text)
        If na > 0 Then
            nsr = Microsoft.VisualBasic.Left(nsr, na - 1) + "." + Microsoft.VisualBasic.Right(nsr, Len(nsr) - na)
            TextBox1.Text = nsr : TextBox1.SelectionLength = 0 : TextBox1.SelectionStart = Len(TextBox1.Text)
        End If
        If Val(TextBox1.Text) < 1 And Val(TextBox1.Text) <> 0 Then TextBox1.Text = "1"
    End Sub

    Private Sub teoria_Click(sender As Object, e As EventArgs) Handles teoria.Click

    End Sub

    ''' <summary>
    ''' A zero or non-numeric entry is ignored, and the minimum spacing in mm is kept in the menu
    ''' caption.
    ''' </summary>
    Private Sub m_minrast_Click(sender As Object, e As EventArgs) Handles m_minrast.Click
        Dim nmrast As String
        nmrast = InputBox("Задайте минимальное расстояние между осями свай в свайном кусте, мм :" & vbCrLf & "P.S. При расчете свайного куста определяется автоматически.", "Сваи в кусте", "")
        If Val(nmrast) = 0 Then Exit Sub
        m_minrast.Text = Format(Val(nmrast), "0") & " - минимальное расстояние между осями свай, мм"
    End Sub


    Private Sub m_raschet_ai_Click(sender As Object, e As EventArgs) Handles m_raschet_ai.Click
        If m_raschet_ai.Checked = True Then m_raschet_ai.Checked = False Else m_raschet_ai.Checked = True
    End Sub

    Private Sub m_raschet_ai1_Click(sender As Object, e As EventArgs) Handles m_raschet_ai1.Click
        If m_raschet_ai1.Checked = True Then m_raschet_ai1.Checked = False Else m_raschet_ai1.Checked = True
    End Sub

    ''' <summary>
    ''' Any clipboard failure, such as picbox1 having no image, jumps to label 1 and shows a message
    ''' instead of raising an error.
    ''' </summary>
    Private Sub Label29_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label29.Click
        On Error GoTo 1
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(picbox1.Image)
        On Error GoTo 0
        Exit Sub
1:      MsgBox("Ошибка копирования в буфер обмена.", MsgBoxStyle.Exclamation, "Копирование")
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Sets isvsto to 0 and updates the Form1.Command40 caption. The handler runs on every
    ''' CheckedChanged and does not read Checked.
    ''' </summary>
    Private Sub _Option1_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Option1_0.CheckedChanged
        Dim nsmess As String
        nsmess = "Контакт с грунтом: "
        Form1.Command40.Text = nsmess & "Сваи висячие"
        isvsto = 0
    End Sub

    ''' <summary>
    ''' The matching handler sets isvsto to 1, again without reading Checked.
    ''' </summary>
    Private Sub _Option1_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Option1_1.CheckedChanged
        Dim nsmess As String
        nsmess = "Контакт с грунтом: "
        Form1.Command40.Text = nsmess & "Сваи - стойки"
        isvsto = 1
    End Sub

    Private Sub _Text2_4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Text2_4.TextChanged
    End Sub

    ''' <summary>
    ''' Flips the flag and warns that it applies to every pile cap at once, not only to the current
    ''' one.
    ''' </summary>
    Private Sub m_yk_fdu_Click(sender As Object, e As EventArgs) Handles PileCapGlobalItem.Click
        If PileCapGlobalItem.Checked = True Then PileCapGlobalItem.Checked = False Else PileCapGlobalItem.Checked = True
        MsgBox("Внимание! Заданный параметр действует для всех ростверков одновременно.", vbInformation, "Коэффициент")
    End Sub
End Class
