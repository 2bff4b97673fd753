' Normalises numeric input on the form and builds the heading and input-data part of a report. The
' KeyPress handlers warn when a comma is typed but still let it through. The TextChanged handlers
' then swap the first comma for a period and, for most boxes, reformat the value, because Val
' reads only a period as a decimal point. Every handler copies SysText8 into SysText9.
' UpdateMaxValues normalises eight shared result strings the same way and keeps the larger of each
' Max/Alt pair. BuildReport appends the input values to ExtraBox, ending with a heading for the
' calculation text that follows.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class Form1_
    Inherits System.Windows.Forms.Form

    '------- 6.07.2020 -----------

    Private Sub t1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles InputBoxes.Enter
        ' Selecting the whole text on focus means the first keystroke replaces the old value
        ' instead of inserting into it.
        Dim Index As Short = InputBoxes.GetIndex(eventSender)
        SysText9 = SysText8
        InputBoxes(Index).SelectionStart() = 0
        InputBoxes(Index).SelectionLength() = Len(InputBoxes(Index).Text)
    End Sub
    Private Sub t1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles InputBoxes.KeyPress
        ' A typed comma (code 44) shows a warning but is not suppressed. It reaches the box, and
        ' that box's TextChanged handler, where one exists, turns it into a period.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = InputBoxes.GetIndex(eventSender)
        If KeyAscii = 44 Then MsgBox("Используйте в качестве разделителя точку !", MsgBoxStyle.Exclamation, "Ввод данных")
        SysText9 = SysText8
        eventArgs.KeyChar = Chr(KeyAscii)
        ' Only a zero code marks the key as handled, so every other character, including the
        ' comma, is passed to the box unchanged.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same keystroke rule as the InputBoxes handler, applied to the Text1 control array.
    ''' </summary>
    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = Text1.GetIndex(eventSender)
        If KeyAscii = 44 Then MsgBox("Используйте в качестве разделителя точку !", MsgBoxStyle.Exclamation, "Ввод данных")
        SysText9 = SysText8
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
        ' Until IsLoaded is set, text assigned to the box passes through unchanged, so the
        ' conversion runs only once the form is loaded.
        If Not IsLoaded Then Exit Sub
        Dim Index As Short = Text2.GetIndex(eventSender)
        Dim i As Short
        SsString = Text2(Index).Text
        SysText9 = SysText8
        ' InStr is 1-based, so i is the comma's position. Left takes the i-1 characters before it
        ' and Right takes the Len-i characters after it.
        i = InStr(1, SsString, ",", CompareMethod.Text)
        If i > 0 Then
            SsString = VB.Left(SsString, i - 1) & "." & VB.Right(SsString, Len(SsString) - i)
            ' Val stops at the first character it cannot read as part of a number. For example,
            ' "1,2,3" becomes "1.2,3", Val gives 1.2, and Format gives "1.2". For "2,5", Val gives
            ' 2.5 and "0.0##" keeps at least one and at most three decimals.
            SsString = Format(Val(SsString), "0.0##")
            ' Format uses the current culture's decimal separator, so on a comma culture "2.5"
            ' comes back as "2,5". This second replacement turns it into a period again.
            i = InStr(1, SsString, ",", CompareMethod.Text)
            If i > 0 Then SsString = VB.Left(SsString, i - 1) & "." & VB.Right(SsString, Len(SsString) - i)
            ' Assigning Text raises TextChanged again, but the new text has no comma, so the
            ' second pass changes nothing and the handler stops.
            Text2(Index).Text = SsString
        End If
    End Sub
    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = Text2.GetIndex(eventSender)
        If KeyAscii = 44 Then MsgBox("Используйте в качестве разделителя точку !", MsgBoxStyle.Exclamation, "Ввод данных")
        SysText9 = SysText8
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub Text20_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text20.TextChanged
        If Not IsLoaded Then Exit Sub
        Dim i As Short
        SsString = Text20.Text
        i = InStr(1, SsString, ",", CompareMethod.Text)
        If i > 0 Then
            ' No reformatting here, so "0,75" becomes just "0.75". Because each assignment
            ' re-raises TextChanged, a later comma is replaced on the next pass, e.g. "1,2,3" goes
            ' to "1.2,3" and then to "1.2.3".
            SsString = VB.Left(SsString, i - 1) & "." & VB.Right(SsString, Len(SsString) - i)
            Text20.Text = SsString
        End If
    End Sub
    Private Sub Text21_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text21.TextChanged
        If Not IsLoaded Then Exit Sub
        Dim i As Short
        SsString = Text21.Text
        i = InStr(1, SsString, ",", CompareMethod.Text)
        If i > 0 Then
            SsString = VB.Left(SsString, i - 1) & "." & VB.Right(SsString, Len(SsString) - i)
            Text21.Text = SsString
        End If
    End Sub
    ''' <summary>
    ''' Same comma-to-period and reformat sequence as Text2, applied to the single Text3 box. Text4,
    ''' Text5 and Text6 below repeat it for their own boxes.
    ''' </summary>
    Private Sub Text3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.TextChanged
        If Not IsLoaded Then Exit Sub
        Dim i As Short
        SsString = Text3.Text
        SysText9 = SysText8
        i = InStr(1, SsString, ",", CompareMethod.Text)
        If i > 0 Then
            SsString = VB.Left(SsString, i - 1) & "." & VB.Right(SsString, Len(SsString) - i)
            SsString = Format(Val(SsString), "0.0##")
            i = InStr(1, SsString, ",", CompareMethod.Text)
            If i > 0 Then SsString = VB.Left(SsString, i - 1) & "." & VB.Right(SsString, Len(SsString) - i)
            Text3.Text = SsString
        End If
    End Sub
    ''' <summary>
    ''' Unlike the control-array handlers, these single-box handlers need no index lookup. The
    ''' keystroke rule is the same.
    ''' </summary>
    Private Sub Text3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 44 Then MsgBox("Используйте в качестве разделителя точку !", MsgBoxStyle.Exclamation, "Ввод данных")
        SysText9 = SysText8
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub Text4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.TextChanged
        If Not IsLoaded Then Exit Sub
        Dim i As Short
        SsString = Text4.Text
        SysText9 = SysText8
        i = InStr(1, SsString, ",", CompareMethod.Text)
        If i > 0 Then
            SsString = VB.Left(SsString, i - 1) & "." & VB.Right(SsString, Len(SsString) - i)
            SsString = Format(Val(SsString), "0.0##")
            i = InStr(1, SsString, ",", CompareMethod.Text)
            If i > 0 Then SsString = VB.Left(SsString, i - 1) & "." & VB.Right(SsString, Len(SsString) - i)
            Text4.Text = SsString
        End If
    End Sub
    Private Sub Text4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 44 Then MsgBox("Используйте в качестве разделителя точку !", MsgBoxStyle.Exclamation, "Ввод данных")
        SysText9 = SysText8
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub Text5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.TextChanged
        If Not IsLoaded Then Exit Sub
        Dim i As Short
        SsString = Text5.Text
        SysText9 = SysText8
        i = InStr(1, SsString, ",", CompareMethod.Text)
        If i > 0 Then
            SsString = VB.Left(SsString, i - 1) & "." & VB.Right(SsString, Len(SsString) - i)
            SsString = Format(Val(SsString), "0.0##")
            i = InStr(1, SsString, ",", CompareMethod.Text)
            If i > 0 Then SsString = VB.Left(SsString, i - 1) & "." & VB.Right(SsString, Len(SsString) - i)
            Text5.Text = SsString
        End If
    End Sub
    Private Sub Text5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 44 Then MsgBox("Используйте в качестве разделителя точку !", MsgBoxStyle.Exclamation, "Ввод данных")
        SysText9 = SysText8
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub Text6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.TextChanged
        If Not IsLoaded Then Exit Sub
        Dim i As Short
        SsString = Text6.Text
        i = InStr(1, SsString, ",", CompareMethod.Text)
        SysText9 = SysText8
        If i > 0 Then
            SsString = VB.Left(SsString, i - 1) & "." & VB.Right(SsString, Len(SsString) - i)
            SsString = Format(Val(SsString), "0.0##")
            i = InStr(1, SsString, ",", CompareMethod.Text)
            If i > 0 Then SsString = VB.Left(SsString, i - 1) & "." & VB.Right(SsString, Len(SsString) - i)
            Text6.Text = SsString
        End If
    End Sub
    Private Sub Text6_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text6.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 44 Then MsgBox("Используйте в качестве разделителя точку !", MsgBoxStyle.Exclamation, "Ввод данных")
        SysText9 = SysText8
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    'module 20-x----
    Private Sub UpdateMaxValues()
        Dim i As Short
        ' Each of the eight strings has its first comma replaced so the Val comparisons below read
        ' the decimals. "2,5" would otherwise read as 2.
        i = InStr(1, Group1Max, ",", CompareMethod.Text)
        If i > 0 Then Group1Max = VB.Left(Group1Max, i - 1) & "." & VB.Right(Group1Max, Len(Group1Max) - i)
        i = InStr(1, Group2Max, ",", CompareMethod.Text)
        If i > 0 Then Group2Max = VB.Left(Group2Max, i - 1) & "." & VB.Right(Group2Max, Len(Group2Max) - i)
        i = InStr(1, Group3Max, ",", CompareMethod.Text)
        If i > 0 Then Group3Max = VB.Left(Group3Max, i - 1) & "." & VB.Right(Group3Max, Len(Group3Max) - i)
        i = InStr(1, Group4Max, ",", CompareMethod.Text)
        If i > 0 Then Group4Max = VB.Left(Group4Max, i - 1) & "." & VB.Right(Group4Max, Len(Group4Max) - i)
        i = InStr(1, Group1Alt, ",", CompareMethod.Text)
        If i > 0 Then Group1Alt = VB.Left(Group1Alt, i - 1) & "." & VB.Right(Group1Alt, Len(Group1Alt) - i)
        i = InStr(1, Group2Alt, ",", CompareMethod.Text)
        If i > 0 Then Group2Alt = VB.Left(Group2Alt, i - 1) & "." & VB.Right(Group2Alt, Len(Group2Alt) - i)
        i = InStr(1, Group3Alt, ",", CompareMethod.Text)
        If i > 0 Then Group3Alt = VB.Left(Group3Alt, i - 1) & "." & VB.Right(Group3Alt, Len(Group3Alt) - i)
        i = InStr(1, Group4Alt, ",", CompareMethod.Text)
        If i > 0 Then Group4Alt = VB.Left(Group4Alt, i - 1) & "." & VB.Right(Group4Alt, Len(Group4Alt) - i)
        ' For groups 3 and 4 the numeric tail is taken after five characters. Right with a
        ' negative length raises an error, so "---" is padded to five dashes. The tail is then
        ' empty and Val reads it as 0.
        If Group3Alt = "---" Then Group3Alt = "-----"
        If Group4Alt = "---" Then Group4Alt = "-----"
        If Group3Max = "---" Then Group3Max = "-----"
        If Group4Max = "---" Then Group4Max = "-----"

        ' The first three characters are skipped and the rest is compared as a number. If the Alt
        ' tail is "3.4" and the Max tail is "2.9", Max takes the whole Alt string, prefix
        ' included. Equal values keep Max. Groups 1 and 2 need at least three characters, or Right
        ' fails.
        If Val(VB.Right(Group1Alt, Len(Group1Alt) - 3)) > Val(VB.Right(Group1Max, Len(Group1Max) - 3)) Then Group1Max = Group1Alt
        If Val(VB.Right(Group2Alt, Len(Group2Alt) - 3)) > Val(VB.Right(Group2Max, Len(Group2Max) - 3)) Then Group2Max = Group2Alt
        ' Same comparison for groups 3 and 4 with a five-character prefix. A dashed string
        ' compares as 0, so any positive Alt value replaces a dashed Max.
        If Val(VB.Right(Group3Alt, Len(Group3Alt) - 5)) > Val(VB.Right(Group3Max, Len(Group3Max) - 5)) Then Group3Max = Group3Alt
        If Val(VB.Right(Group4Alt, Len(Group4Alt) - 5)) > Val(VB.Right(Group4Max, Len(Group4Max) - 5)) Then Group4Max = Group4Alt
    End Sub
    Private Sub BuildReport()
        ' Text is appended, never cleared, so a caller that wants a fresh report must empty
        ' ExtraBox first.
        ExtraBox.Text = ExtraBox.Text & "{Расчет подпорной стены согласно требований СПРАВОЧНОГО ПОСОБИЯ ПО ПРОЕКТИРОВАНИЮ ПОДПОРНЫХ СТЕН И СТЕН ПОДВАЛОВ К СНиП 2.09.03-85 и СП43.13330.2012 СООРУЖЕНИЯ ПРОМЫШЛЕННЫХ ПРЕДПРИЯТИЙ.}" & NewLine & NewLine

        ExtraBox.Text = ExtraBox.Text & "Исходные данные :" & NewLine & NewLine
        ExtraBox.Text = ExtraBox.Text & "Ответственность сооружения :" & StructureResponsibility & NewLine
        ExtraBox.Text = ExtraBox.Text & "Сейсмичность : " & Seismicity & NewLine

        ' Densities, friction angles and the slope angle are copied as typed. Only the cohesion
        ' and geometry values below go through Format.
        ExtraBox.Text = ExtraBox.Text & "Плотность грунта засыпки YI', т/м3 :" & InputBoxes(25).Text & NewLine
        ExtraBox.Text = ExtraBox.Text & "Плотность грунта засыпки YII', т/м3 :" & InputBoxes(9).Text & NewLine
        ' The fill-surface slope from InputBoxes(29) is reported only while Check3 is checked.
        ' Otherwise the slope is written as 0 whatever the box holds.
        If Check3.CheckState = CheckState.Checked Then
            ExtraBox.Text = ExtraBox.Text & "Угол наклона поверхности засыпки р,градус:" & InputBoxes(29).Text & NewLine
        Else
            ExtraBox.Text = ExtraBox.Text & "Угол наклона поверхности засыпки р,градус: 0" & NewLine
        End If

        ExtraBox.Text = ExtraBox.Text & "Угол внутреннего трения грунта засыпки ФI', градус : " & InputBoxes(11).Text & NewLine
        ExtraBox.Text = ExtraBox.Text & "Угол внутреннего трения грунта засыпки ФII', градус : " & InputBoxes(26).Text & NewLine
        ExtraBox.Text = ExtraBox.Text & "Удельное сцепление грунта засыпки CI', т/м2 : " _
            & Format(Val(InputBoxes(28).Text), "0.0##") & NewLine
        ExtraBox.Text = ExtraBox.Text & "Удельное сцепление грунта засыпки CII', т/м2 : " _
            & Format(Val(InputBoxes(27).Text), "0.0##") & NewLine

        ExtraBox.Text = ExtraBox.Text & NewLine & NewLine & "Рисунок. Условные обозначения, принятые в расчете" & NewLine
        ' Val of an empty or non-numeric box is 0, which prints as "0.0". For example, "3" prints
        ' as "3.0" and "1.23456" as "1.235".
        ExtraBox.Text = ExtraBox.Text & NewLine & "Толщина стены (b), м: " & Format(Val(InputBoxes(0).Text), "0.0##") & NewLine
        ExtraBox.Text = ExtraBox.Text & "Высота стены (H), м: " & Format(Val(InputBoxes(1).Text), "0.0##") & NewLine
        ExtraBox.Text = ExtraBox.Text & "Толщина подошвы (h), м: " & Format(Val(InputBoxes(4).Text), "0.0##") & NewLine
        ExtraBox.Text = ExtraBox.Text & "Ширина подошвы (B), м: " & Format(Val(InputBoxes(8).Text), "0.0##") & NewLine
        ExtraBox.Text = ExtraBox.Text & "Вылет справа (B1), м: " & Format(Val(InputBoxes(7).Text), "0.0##") & NewLine
        ExtraBox.Text = ExtraBox.Text & "Грунт слева (h1), м: " & Format(Val(InputBoxes(2).Text), "0.0##") & NewLine
        ExtraBox.Text = ExtraBox.Text & "Грунт справа (h2), м: " & Format(Val(InputBoxes(3).Text), "0.0##") & NewLine
        ' The distributed loads Q1 and Q2 get lines only when non-zero, so an empty load box
        ' leaves no line in the report.
        If Val(InputBoxes(5).Text) <> 0 Then ExtraBox.Text = ExtraBox.Text & "Полезная (Q1), т/м2: " & Format(Val(InputBoxes(5).Text), "0.0##") & NewLine
        If Val(InputBoxes(6).Text) <> 0 Then ExtraBox.Text = ExtraBox.Text & "Полезная (Q2), т/м2: " & Format(Val(InputBoxes(6).Text), "0.0##") & NewLine
        ' The Q2 offset from Text20 is shown only when Q2 is non-zero and the offset is positive.
        ' The Q2 width from Text21 on the next line depends only on Q2.
        If Val(InputBoxes(6).Text) <> 0 And Val(Text20.Text) > 0 Then ExtraBox.Text = ExtraBox.Text & "Привязка нагрузки Q2 к стене а, м: " & Format(Val(Text20.Text), "0.0##") & NewLine
        If Val(InputBoxes(6).Text) <> 0 Then ExtraBox.Text = ExtraBox.Text & "Ширина нагрузки Q2 (b0), м: " & Format(Val(Text21.Text), "0.0##") & NewLine
        ' Forces and moments come from Text2(0) and Text3 to Text6, the boxes whose TextChanged
        ' handlers normalise the separator.
        ExtraBox.Text = ExtraBox.Text & "Сила Pв , т: " & Format(Val(Text2(0).Text), "0.0##") & NewLine
        ExtraBox.Text = ExtraBox.Text & "Момент Мл , тм: " & Format(Val(Text3.Text), "0.0##") & NewLine
        ExtraBox.Text = ExtraBox.Text & "Момент Мп , тм: " & Format(Val(Text4.Text), "0.0##") & NewLine
        ExtraBox.Text = ExtraBox.Text & "Сила Qл , т: " & Format(Val(Text5.Text), "0.0##") & NewLine
        ExtraBox.Text = ExtraBox.Text & "Сила Qп , т: " & Format(Val(Text6.Text), "0.0##") & NewLine
        ' The coefficient is read from KprMenuItem on the default Form1 instance, not from this
        ' form.
        ExtraBox.Text = ExtraBox.Text & "Коэффициент приведения расчетной нагрузки к нормативной Кн = " & Format(Val(My.Forms.Form1.KprMenuItem.Text), "0.0##") & NewLine & NewLine
        ExtraBox.Text = ExtraBox.Text & NewLine & "Рисунок. Расчетная схема" & NewLine & NewLine

        ' The report ends at this heading. The calculation text is expected to be appended after
        ' it.
        ExtraBox.Text = ExtraBox.Text & "*** Расчет ***" & NewLine
    End Sub
End Class
